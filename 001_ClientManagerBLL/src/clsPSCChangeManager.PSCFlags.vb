' Reads and clears the per-field "changed" and "filed" markers on [CVOfficers] rows for one person
' or officer, and walks PSC_ChangeLog key pairs. The two getters fetch the same change-action rows
' from ClientStoreBLL, hand each row to a row inspector that returns field names, and OR those
' names into a single CHFlags. PSCResetFlags fetches the same rows again and uses a
' caller-supplied CHFlags to decide which fields to clear: fields the caller leaves False are
' cleared, fields left True are kept. Company-wide appointment and resignation marking is done
' with single set-based UPDATEs. The change-log section collects distinct officer/company pairs
' and passes each one to ReflectNewValuesToEmptyChangeLogValues.
Imports ClientManager_DAL
Imports DAC_DAL
Imports System
Imports System.Data
Imports System.Data.Common
Imports System.Text
Imports System.Collections.Generic



Partial Public Class clsPSCChangeManager


#Region "PSC change flag management"
  ''' <summary>
  ''' Flags are only ever set, never cleared, so a field is True if any returned row reports it. For
  ''' example, if row one yields {"Name"} and row two yields {"ResAddress","name"}, Name and
  ''' ResAddress are True and every other flag stays False. A Nothing or empty table returns a
  ''' default CHFlags.
  ''' </summary>
  Public Shared Function PSCGetFlags(ByVal PersonKey As Int64, ByVal OfficerKey As Int64) As CHFlags
    Dim oClientStore As New ClientStoreBLL()
    Dim returnFlags As New CHFlags
    Dim dtChangeLogRows As DataTable
    Dim whichChanged() As String
    Try
      dtChangeLogRows = oClientStore.bo_Get_ChangeActionsForThisPSC(PersonKey, OfficerKey)

      If (dtChangeLogRows IsNot Nothing) Then
        If (dtChangeLogRows.Rows.Count > 0) Then

          For Each oRow As DataRow In dtChangeLogRows.Rows

            whichChanged = Nothing

            ' The helper returns an array of field names for this row; Nothing means the row
            ' contributes nothing.
            whichChanged = WhichDataChangedFlagsAreSet(oRow)

            If whichChanged IsNot Nothing Then
              For Each dfield As String In whichChanged
                ' Lower-casing makes this match case-insensitive, unlike the Contains checks in
                ' PSCResetFlags. Names not listed here are silently ignored.
                Select Case dfield.ToLower
                    Case "name" : returnFlags.Name = True
                    Case "serviceaddress" : returnFlags.ServiceAddress = True
                    Case "countryofres" : returnFlags.CountryOfRes = True
                    Case "placeofreg" : returnFlags.PlaceOfReg = True
                    Case "regoffice" : returnFlags.RegOffice = True
                    Case "nationality" : returnFlags.Nationality = True
                    Case "regno" : returnFlags.RegNo = True
                    Case "legalform" : returnFlags.LegalForm = True
                    Case "govlaw" : returnFlags.GovLaw = True
                    Case "resaddress" : returnFlags.ResAddress = True
                    Case "appointed" : returnFlags.Appointed = True
                    Case "resigned" : returnFlags.Resigned = True
                    ' Two names map to differently named flags: "occupation" sets Nature and
                    ' "llpmemberstat" sets PSCEvent. PSCResetFlags reads the same two flags back
                    ' for those fields.
                    Case "occupation" : returnFlags.Nature = True
                    Case "llpmemberstat" : returnFlags.PSCEvent = True
                End Select
              Next
            End If

          Next

        End If
      End If

    Catch ex As Exception
      returnFlags = New CHFlags
      ' Throw rethrows the original exception, so a caller never receives a partial result. The
      ' reassignment above cannot be observed.
      Throw
    End Try


    Return returnFlags
  End Function
  ''' <summary>
  ''' Same rows, loop and name-to-flag mapping as PSCGetFlags, but each row is inspected by
  ''' WhichDataFiledFlagsAreSet. The result therefore reports filed fields rather than changed ones,
  ''' in the same CHFlags shape, so the two results can be compared flag by flag.
  ''' </summary>
  Public Shared Function PSCGetFiledFlags(ByVal PersonKey As Int64, ByVal OfficerKey As Int64) As CHFlags
    Dim oClientStore As New ClientStoreBLL()
    Dim returnFlags As New CHFlags
    Dim dtChangeLogRows As DataTable
    Dim whichChanged() As String
    Try
      dtChangeLogRows = oClientStore.bo_Get_ChangeActionsForThisPSC(PersonKey, OfficerKey)

      If (dtChangeLogRows IsNot Nothing) Then
        If (dtChangeLogRows.Rows.Count > 0) Then

          For Each oRow As DataRow In dtChangeLogRows.Rows

            whichChanged = Nothing

            whichChanged = WhichDataFiledFlagsAreSet(oRow)

            If whichChanged IsNot Nothing Then
              For Each dfield As String In whichChanged
                Select Case dfield.ToLower
                    Case "name" : returnFlags.Name = True
                    Case "serviceaddress" : returnFlags.ServiceAddress = True
                    Case "countryofres" : returnFlags.CountryOfRes = True
                    Case "placeofreg" : returnFlags.PlaceOfReg = True
                    Case "regoffice" : returnFlags.RegOffice = True
                    Case "nationality" : returnFlags.Nationality = True
                    Case "regno" : returnFlags.RegNo = True
                    Case "legalform" : returnFlags.LegalForm = True
                    Case "govlaw" : returnFlags.GovLaw = True
                    Case "resaddress" : returnFlags.ResAddress = True
                    Case "appointed" : returnFlags.Appointed = True
                    Case "resigned" : returnFlags.Resigned = True
                    Case "occupation" : returnFlags.Nature = True
                    Case "llpmemberstat" : returnFlags.PSCEvent = True
                End Select
              Next
            End If

          Next

        End If
      End If

    Catch ex As Exception
      returnFlags = New CHFlags
      Throw
    End Try


    Return returnFlags
  End Function


  ''' <summary>
  ''' This function resets the PSC change flags
  '''   in the CVOfficers table for the officer records
  '''   of the passed personKey and officerKey whose
  '''   passed Flags are False, and sets the filed
  '''   flags to -1 and the date filed to today
  ''' </summary>
  Public Shared Function PSCResetFlags(ByVal IsHuman As Boolean,
                                ByVal PersonKey As Int64, ByVal OfficerKey As Int64, ByVal Flags As CHFlags) As Boolean
    ' Returns True only when PersonKey is non-zero, rows were found, and every row was processed
    ' without an exception. A zero PersonKey or a Nothing or empty table returns False without
    ' touching the database.
    Dim success As Boolean = False

    Dim sSQL As New StringBuilder
    Dim oParams() As DbParameter
    Dim iUpdParams As Int64 = 0
    Dim oClientStore As New ClientStoreBLL()
    Dim dtChangeLogRows As New DataTable

    ' Only Now.Date is formatted with this pattern, so the time part of every DateFiled parameter
    ' is always 00:00:00.
    Dim sDeleteDateFilter As String = "yyyy-MM-dd HH:mm:ss"

    Dim whichChanged() As String

    Dim sqlChanged As Boolean

    If (PersonKey <> 0) Then

      dtChangeLogRows = oClientStore.bo_Get_ChangeActionsForThisPSC(PersonKey, OfficerKey)
      If (dtChangeLogRows IsNot Nothing) Then

        If (dtChangeLogRows.Rows.Count > 0) Then
          ' Each row yields at most one UPDATE, keyed by that row's own CVOfficerID rather than by
          ' the OfficerKey argument.
          For Each oRow As DataRow In dtChangeLogRows.Rows

            ' sSQL and oParams are declared outside the loop, so both must be reset here.
            ' Otherwise a later row would reuse the SQL fragments and parameters of an earlier
            ' row.
            whichChanged = Nothing
            oParams = Nothing
            iUpdParams = 0
            sSQL.Clear()
            sqlChanged = False

            whichChanged = WhichDataChangedFlagsAreSet(oRow)
            If whichChanged IsNot Nothing Then

              ' An empty array skips the row entirely, so no "UPDATE ... SET" is started for it.
              If whichChanged.Count > 0 Then
                sSQL.Append("UPDATE [CVOfficers] SET ")

                ' Contains on a String array is case-sensitive, so the names returned by
                ' WhichDataChangedFlagsAreSet (the column prefixes, e.g. "LLPMemberStat") must
                ' match these spellings exactly.
                If whichChanged.Contains("Appointed") Then
                  ' Appointed and Resigned only clear their DataChanged column. Their Filed and
                  ' DateFiled columns are set by the two range functions further down this file.
                  If Not (Flags.Appointed) Then
                    sSQL.Append("[Appointed_DataChanged] = 0,")
                    sqlChanged = True
                  End If
                End If

                If whichChanged.Contains("RegOffice") Then
                  If Not (Flags.RegOffice) Then
                    sSQL.Append("[RegOffice_DataChanged] = 0, [RegOffice_Filed] = -1, [RegOffice_DateFiled] = @RegOfficeDate,")
                    ' iUpdParams counts the parameters added so far. ReDim Preserve grows the
                    ' array by one and keeps earlier entries, so the new parameter goes in slot
                    ' iUpdParams - 1. For example, after RegOffice and then Name, oParams holds
                    ' @RegOfficeDate and @NameDate.
                    iUpdParams += 1
                    ReDim Preserve oParams(iUpdParams - 1)
                    oParams(iUpdParams - 1) = Dac.Parameter("@RegOfficeDate", Format(Now.Date, sDeleteDateFilter))
                    sqlChanged = True
                  End If
                End If

                If whichChanged.Contains("Name") Then
                  If Not (Flags.Name) Then
                    sSQL.Append("[Name_DataChanged] = 0, [Name_Filed] = -1, [Name_DateFiled] = @NameDate,")
                    iUpdParams += 1
                    ReDim Preserve oParams(iUpdParams - 1)
                    oParams(iUpdParams - 1) = Dac.Parameter("@NameDate", Format(Now.Date, sDeleteDateFilter))
                    sqlChanged = True
                  End If
                End If

                If whichChanged.Contains("ServiceAddress") Then
                  If Not (Flags.ServiceAddress) Then
                    sSQL.Append("[ServiceAddress_DataChanged] = 0, [ServiceAddress_Filed] = -1, [ServiceAddress_DateFiled] = @SerAdrDate,")
                    iUpdParams += 1
                    ReDim Preserve oParams(iUpdParams - 1)
                    oParams(iUpdParams - 1) = Dac.Parameter("@SerAdrDate", Format(Now.Date, sDeleteDateFilter))
                    sqlChanged = True
                  End If
                End If

                If whichChanged.Contains("ResAddress") Then
                  If Not (Flags.ResAddress) Then
                    sSQL.Append("[ResAddress_DataChanged] = 0, [ResAddress_Filed] = -1, [ResAddress_DateFiled] = @ResAdrDate,")
                    iUpdParams += 1
                    ReDim Preserve oParams(iUpdParams - 1)
                    oParams(iUpdParams - 1) = Dac.Parameter("@ResAdrDate", Format(Now.Date, sDeleteDateFilter))
                    sqlChanged = True
                  End If
                End If

                If whichChanged.Contains("CountryOfRes") Then
                  If Not (Flags.CountryOfRes) Then
                    sSQL.Append("[CountryOfRes_DataChanged] = 0, [CountryOfRes_Filed] = -1, [CountryOfRes_DateFiled] = @CORDate,")
                    iUpdParams += 1
                    ReDim Preserve oParams(iUpdParams - 1)
                    oParams(iUpdParams - 1) = Dac.Parameter("@CORDate", Format(Now.Date, sDeleteDateFilter))
                    sqlChanged = True
                  End If
                End If

                If whichChanged.Contains("PlaceOfReg") Then
                  If Not (Flags.PlaceOfReg) Then
                    sSQL.Append("[PlaceOfReg_DataChanged] = 0, [PlaceOfReg_Filed] = -1, [PlaceOfReg_DateFiled] = @PORDate,")
                    iUpdParams += 1
                    ReDim Preserve oParams(iUpdParams - 1)
                    oParams(iUpdParams - 1) = Dac.Parameter("@PORDate", Format(Now.Date, sDeleteDateFilter))
                    sqlChanged = True
                  End If
                End If

                If whichChanged.Contains("Nationality") Then
                  If Not (Flags.Nationality) Then
                    sSQL.Append("[Nationality_DataChanged] = 0, [Nationality_Filed] = -1, [Nationality_DateFiled] = @NationalityDate,")
                    iUpdParams += 1
                    ReDim Preserve oParams(iUpdParams - 1)
                    oParams(iUpdParams - 1) = Dac.Parameter("@NationalityDate", Format(Now.Date, sDeleteDateFilter))
                    sqlChanged = True
                  End If
                End If

                If whichChanged.Contains("RegNo") Then
                  If Not (Flags.RegNo) Then
                    sSQL.Append("[RegNo_DataChanged] = 0, [RegNo_Filed] = -1, [RegNo_DateFiled] = @RegNoDate,")
                    iUpdParams += 1
                    ReDim Preserve oParams(iUpdParams - 1)
                    oParams(iUpdParams - 1) = Dac.Parameter("@RegNoDate", Format(Now.Date, sDeleteDateFilter))
                    sqlChanged = True
                  End If
                End If

                If whichChanged.Contains("LegalForm") Then
                  If Not (Flags.LegalForm) Then
                    sSQL.Append("[LegalForm_DataChanged] = 0, [LegalForm_Filed] = -1, [LegalForm_DateFiled] = @LegalFormDate,")
                    iUpdParams += 1
                    ReDim Preserve oParams(iUpdParams - 1)
                    oParams(iUpdParams - 1) = Dac.Parameter("@LegalFormDate", Format(Now.Date, sDeleteDateFilter))
                    sqlChanged = True
                  End If
                End If

                If whichChanged.Contains("GovLaw") Then
                  If Not (Flags.GovLaw) Then
                    sSQL.Append("[GovLaw_DataChanged] = 0, [GovLaw_Filed] = -1, [GovLaw_DateFiled] = @GovLawDate,")
                    iUpdParams += 1
                    ReDim Preserve oParams(iUpdParams - 1)
                    oParams(iUpdParams - 1) = Dac.Parameter("@GovLawDate", Format(Now.Date, sDeleteDateFilter))
                    sqlChanged = True
                  End If
                End If

                If whichChanged.Contains("Occupation") Then
                  ' The Occupation columns are governed by the Nature flag, matching the mapping
                  ' in the getters.
                  If Not (Flags.Nature) Then
                    sSQL.Append("[Occupation_DataChanged] = 0, [Occupation_Filed] = -1, [Occupation_DateFiled] = @OccupationDate,")
                    iUpdParams += 1
                    ReDim Preserve oParams(iUpdParams - 1)
                    oParams(iUpdParams - 1) = Dac.Parameter("@OccupationDate", Format(Now.Date, sDeleteDateFilter))
                    sqlChanged = True
                  End If
                End If

                If whichChanged.Contains("LLPMemberStat") Then
                  ' The llpmemberstat columns are governed by the PSCEvent flag.
                  If Not (Flags.PSCEvent) Then
                    sSQL.Append("[llpmemberstat_DataChanged] = 0, [llpmemberstat_Filed] = -1, [llpmemberstat_DateFiled] = @llpmemberstatdate,")
                    iUpdParams += 1
                    ReDim Preserve oParams(iUpdParams - 1)
                    oParams(iUpdParams - 1) = Dac.Parameter("@llpmemberstatdate", Format(Now.Date, sDeleteDateFilter))
                    sqlChanged = True
                  End If
                End If

                If whichChanged.Contains("Resigned") Then
                  If Not (Flags.Resigned) Then
                    sSQL.Append("[Resigned_DataChanged] = 0,")
                    sqlChanged = True
                  End If
                End If

                ' If the caller's flags keep every reported field True, only "UPDATE [CVOfficers]
                ' SET " has been built, and no statement is executed for this row.
                If sqlChanged Then
                  ' Every appended fragment ends in a comma, so dropping one character turns "...
                  ' [Resigned_DataChanged] = 0," into valid SQL before the WHERE clause is added.
                  sSQL.Length -= 1 ' remove the last ',' character.

                  ' The key parameter always comes last. When only the Appointed or Resigned
                  ' fragments were added, oParams is still Nothing here, and ReDim Preserve
                  ' creates a one-element array for it.
                  iUpdParams = iUpdParams + 1
                  ReDim Preserve oParams(iUpdParams - 1)
                  oParams(iUpdParams - 1) = Dac.Parameter("@OfficerKey", oRow.Item("CVOfficerID"))
                  sSQL.Append(" WHERE [CVOfficerID] = @OfficerKey")

                  Try
                    Dac.ExecNonQueryParam(sSQL.ToString, oParams)
                  Catch ex As Exception
                    success = False
                    Throw
                  End Try
                End If
              End If
            End If
          Next
          ' This is reached only after every row's UPDATE succeeded. Any failure has already
          ' propagated out through the inner Throw.
          success = True
        End If
      End If
    End If

    Return success
  End Function

  ''' <summary>
  ''' A single UPDATE marks as filed every matching row for the company: OfficerTypeID 9, PSCStatus
  ''' at least 57, not yet filed (0 or NULL), and appointed on or before the review date. It also
  ''' clears the changed marker and stamps the review date as the date filed. Rows already at -1 are
  ''' excluded, so a repeat call leaves them untouched. The function returns True on success; on
  ''' failure the exception is rethrown.
  ''' </summary>
  Public Shared Function MarkAppointedFiledInRange(ByVal pCompanyRefNo As Int64, ByVal pReviewDate As Date) As Boolean

    Dim success As Boolean = False
    Dim sSQL As String
    Dim pParams(1) As DbParameter
    sSQL = "UPDATE [CVOfficers] SET [Appointed_Filed] = -1, [Appointed_DataChanged] = 0, [Appointed_DateFiled] = @ReviewDate WHERE [OfficerTypeID] = 9" &
      " AND [CompanyID] = @CREF AND [PSCStatus]>=57 AND ([Appointed_Filed] = 0 OR [Appointed_Filed] Is Null) AND [DateAppointed] <= @ReviewDate"

    Try
      ' The review date is passed without its time of day, so it is compared as a plain date.
      pParams(0) = Dac.Parameter("@ReviewDate", Format(pReviewDate, "yyyy-MM-dd"))
      pParams(1) = Dac.Parameter("@CREF", pCompanyRefNo)
      Dac.ExecNonQueryParam(sSQL, pParams)
      success = True
    Catch ex As Exception
      success = False
      Throw
    End Try
    Return success

  End Function

  ''' <summary>
  ''' Mirrors MarkAppointedFiledInRange for the Resigned columns, selecting rows by DateResigned
  ''' instead of DateAppointed.
  ''' </summary>
  Public Shared Function MarkResignedFiledInRange(ByVal pCompanyRefNo As Int64, ByVal pReviewDate As Date) As Boolean

    Dim success As Boolean = False
    Dim sSQL As String
    Dim pParams(1) As DbParameter
    sSQL = "UPDATE [CVOfficers] SET [Resigned_Filed] = -1, [Resigned_DataChanged] = 0, [Resigned_DateFiled] = @ReviewDate WHERE [OfficerTypeID] = 9" &
      " AND [CompanyID] = @CREF AND [PSCStatus]>=57 AND ([Resigned_Filed] = 0 OR [Resigned_Filed] Is Null) AND [DateResigned] <= @ReviewDate"

    Try
      pParams(0) = Dac.Parameter("@ReviewDate", Format(pReviewDate, "yyyy-MM-dd"))
      pParams(1) = Dac.Parameter("@CREF", pCompanyRefNo)
      Dac.ExecNonQueryParam(sSQL, pParams)
      success = True
    Catch ex As Exception
      success = False
      Throw
    End Try
    Return success

  End Function


#End Region
#Region "PSCChangeLog revaluate support"
  ''' <summary>
  ''' The key is the officer key and the value is its company key. Pairs with a missing, zero or
  ''' negative value on either side are skipped. DISTINCT works on the whole pair, so an officer key
  ''' seen with two different company keys makes Add throw an ArgumentException, which reaches the
  ''' caller.
  ''' </summary>
  Public Shared Function GetDictionaryOfPSCChangeLogKeyPairs(ByVal iPersonKey As Int32) As Dictionary(Of Int32, Int32)
    'returns distinct KeyPairs for CVOfficerID and CompanyID values
    Dim iOfficerKey As Int32 = 0
    Dim iCompanyRefNo As Int32 = 0
    ' iPersonKey is an Int32, so the concatenated text can contain only digits and an optional
    ' minus sign.
    Dim sPSCSelPairs As String = "SELECT DISTINCT officerkey, companykey FROM PSC_ChangeLog where personkey = " & iPersonKey.ToString
    Dim oDistinctKeyValues As New Dictionary(Of Int32, Int32)
    Try
      Dim dt As DataTable = Dac.ExecDataReader(sPSCSelPairs, False)
      If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
        For i As Int32 = 0 To dt.Rows.Count - 1
          With dt.Rows(i)
            ' IIf evaluates both branches before choosing one. DBNull becomes 0 here and is then
            ' dropped by the check below.
            iOfficerKey = CInt(IIf(IsDBNull(.Item("officerkey")), 0, (.Item("officerkey"))))
            iCompanyRefNo = CInt(IIf(IsDBNull(.Item("companykey")), 0, (.Item("companykey"))))
            If iOfficerKey > 0 And iCompanyRefNo > 0 Then
              oDistinctKeyValues.Add(iOfficerKey, iCompanyRefNo)
            End If
          End With
        Next
      End If
    Catch ex As Exception
      Throw ex
    End Try
    Return oDistinctKeyValues
  End Function
#End Region

#Region "Update Change log corporate data"
  ''' <summary>
  ''' Walks the pairs returned for the person and calls ReflectNewValuesToEmptyChangeLogValues once
  ''' per officer/company pair. A person with no usable PSC_ChangeLog rows produces no calls.
  ''' </summary>
  Public Shared Sub UpdatePSCChangeLogForCorporateOfficer(ByVal iPersonKey As Int32)
    Dim iCompanyRefNo As Int32
    Dim iOfficerKey As Int32
    Dim oDistinctKeyValues As Dictionary(Of Int32, Int32)
    oDistinctKeyValues = GetDictionaryOfPSCChangeLogKeyPairs(iPersonKey)
    ' The Nothing check cannot trigger, because the helper always returns a dictionary; an empty
    ' one simply skips the loop.
    If oDistinctKeyValues IsNot Nothing AndAlso oDistinctKeyValues.Keys.Count > 0 Then
      For Each key As Int32 In oDistinctKeyValues.Keys
        iOfficerKey = key
        iCompanyRefNo = oDistinctKeyValues(key)
        ReflectNewValuesToEmptyChangeLogValues(iOfficerKey, iCompanyRefNo)
      Next
    End If
  End Sub
#End Region

End Class
