Option Explicit On

Imports System.Reflection

Partial Public Class clsProgramVAT
  Inherits absProgram
  Implements iImportable

#Region "Private Methods"

  ''' <summary>
  ''' Determines which record in the bound datatable that contains 
  ''' the given Title, Forename and Surname, within the given view 
  ''' row, contains the earliest "CreatedDateTime".
  ''' </summary>
  ''' <param name="dtRow">
  ''' a view row containing the Title, Forename and Surname to be 
  ''' examined in the given source
  ''' </param>
  ''' <param name="dtSource">
  ''' the datatable that contains the set of records to be 
  ''' examined for the entity to which the given view row refers
  ''' </param>
  ''' <returns>
  ''' the reference number (LngThePersonNo or LngTheOfficerNo) that relates to the 
  ''' entity to which the given view row refers if it already exists in the given datatable else 0
  ''' </returns>
  ''' <remarks>
  ''' ONLY for current year or prior year
  ''' This function provides for the fact that there can be multiple Officers within a company.
  ''' </remarks>
  Private Function PartnerRowOccursInDatatable(ByRef dtRow As DataRow, _
                                                   ByRef dtSource As DataTable) As Int64
    Dim lngReturnID As Int64 = 0
    Dim strLookupCriteria As String

    Try
      ' A missing row, a missing table or an empty table returns 0 without a lookup, so 0 means
      ' both "not found" and "nothing to search".
      If dtRow Is Nothing OrElse dtSource Is Nothing OrElse dtSource.Rows.Count <= 0 OrElse lngReturnID <> 0 Then Return lngReturnID

      ' Import rows hold the names in FIRST and LAST, while the source is filtered on Title,
      ' Forename and Surname; all three must be equal for a row to match, so a changed title
      ' alone gives no match.
      strLookupCriteria = "Title = '" & GlobalFunctions.EscapeSingleQuotes(GlobalFunctions.NzString(dtRow("Title"), "")) & "'"
      strLookupCriteria &= " AND Forename = '" & GlobalFunctions.EscapeSingleQuotes(GlobalFunctions.NzString(dtRow("FIRST"), "")) & "' "
      strLookupCriteria &= " AND Surname = '" & GlobalFunctions.EscapeSingleQuotes(GlobalFunctions.NzString(dtRow("LAST"), "")) & "' "

      ' CType turns a Nothing result into 0. Any other result must convert to Int64 or an
      ' exception is rethrown.
      lngReturnID = CType(GlobalFunctions.ExistsInSource(dtSource, strLookupCriteria, "RefNo"), Int64)

    Catch ex As System.Exception
      lngReturnID = 0
      ' The exception is rethrown, so a failed lookup never reaches the caller as 0.
      Throw
    End Try

    Return lngReturnID

  End Function

  ''' <summary>
  ''' Determines if the given (new) datatable contains a row with the same
  ''' Title, Forename and Surname that might be addressed in a previous Import Module.
  ''' Needed for Tax Officers.
  ''' </summary>
  ''' <param name="dtRow">a view row containing the Title, Forename and Surname of the Client</param>
  ''' <param name="dtSource">the datatable that contains the entities to be filtered</param>
  ''' <returns>True if the given (new) datatable contains a row with the same
  ''' Title, Forename and Surname</returns>
  ''' <remarks>
  ''' ONLY for current year or prior year
  ''' This function provides for the fact that there can be multiple Officers within a company.
  ''' </remarks>
  Private Function PartnerRowOccursInResultsDatatable(ByRef dtRow As DataRow, _
                                          ByRef dtSource As DataTable) As Boolean
    Dim blnReturnVal As Boolean = False
    Dim strLookupCriteria As String

    Try
      ' A missing row or an empty table gives False without a lookup.
      If dtRow Is Nothing OrElse dtSource Is Nothing OrElse dtSource.Rows.Count <= 0 OrElse blnReturnVal Then Return blnReturnVal

      strLookupCriteria = "Title = '" & GlobalFunctions.EscapeSingleQuotes(GlobalFunctions.NzString(dtRow("Title"), "")) & "'"
      strLookupCriteria &= " AND Forename = '" & GlobalFunctions.EscapeSingleQuotes(GlobalFunctions.NzString(dtRow("FIRST"), "")) & "' "
      strLookupCriteria &= " AND Surname = '" & GlobalFunctions.EscapeSingleQuotes(GlobalFunctions.NzString(dtRow("LAST"), "")) & "' "

      ' A match counts only when it yields a non-empty Surname, so a matched row whose Surname
      ' is empty is treated as no match. ExistsInSource runs twice here: once to test for
      ' Nothing and once to read the length.
      If CStr(GlobalFunctions.ExistsInSource(dtSource, strLookupCriteria, "Surname")) IsNot Nothing Then
        blnReturnVal = CStr(GlobalFunctions.ExistsInSource(dtSource, strLookupCriteria, "Surname")).Length > 0
      Else
        blnReturnVal = False
      End If

    Catch ex As System.Exception
      blnReturnVal = False
      Throw
    End Try

    Return blnReturnVal

  End Function

  ''' <summary>
  ''' Returns the CVOfficerID of the row that links this company and person with officer type 6.
  ''' Returns 0 when either key is 0 or the table is empty.
  ''' </summary>
  Private Function OfficerKeysOccurInDatatable(ByVal iCompanyKey As Int64, _
                                          ByVal iPersonKey As Int64, _
                                          ByRef dtSource As DataTable) As Int64
    Dim lngReturnID As Int64 = 0
    Dim strLookupCriteria As String

    Try
      If iCompanyKey = 0 OrElse _
        iPersonKey = 0 OrElse _
        dtSource Is Nothing OrElse _
        dtSource.Rows.Count <= 0 OrElse _
        lngReturnID <> 0 Then Return lngReturnID

      ' Both keys are Int64, so they go into the filter unquoted.
      strLookupCriteria = String.Format("CompanyID = {0} AND " & _
                                 "OfficerRefNo = {1} AND " & _
                                 "OfficerTypeID = 6 ", _
                                 iCompanyKey, _
                                 iPersonKey)

      lngReturnID = CType(GlobalFunctions.ExistsInSource(dtSource, strLookupCriteria, "CVOfficerID"), Int64)

    Catch ex As System.Exception
      lngReturnID = 0
      Throw
    End Try

    Return lngReturnID
  End Function

  ''' <summary>
  ''' Returns the first PERSONS row in the TAX database for this RepID and tax year, or Nothing
  ''' when no row matches.
  ''' </summary>
  Private Function GetPersonExtraDetail(ByVal sRepID As String, _
                                        ByVal iTaxYear As Int64) As DataRow
    Dim dtData As DataTable = Nothing
    Dim drData As DataRow = Nothing
    Dim strSQL As String = String.Empty
    Dim udtDB As LanviriaDatabase = LanviriaDatabase.TAX

    Try
      strSQL = String.Format("SELECT " & _
                                "* " & _
                             "FROM [PERSONS] " & _
                             "WHERE [RepID] = '{0}' " & _
                             "AND [TAXYEAR] = {1}", _
                             GlobalFunctions.EscapeSingleQuotes(GlobalFunctions.NzString(sRepID, "")), _
                             iTaxYear)

      dtData = clsClientM.ExecuteTable2(clsClientM.TAXConnectionString, strSQL, udtDB, Nothing)

      If (dtData IsNot Nothing) AndAlso (dtData.Rows.Count > 0) Then
        ' If RepID and TAXYEAR match more than one row, only the first is used.
        drData = dtData(0)
      End If

    Catch ex As Exception
      drData = Nothing
      Throw

    End Try

    Return drData
  End Function

  ''' <summary>
  ''' Updates the given datatable search result with the given New RefNo.
  ''' </summary>
  ''' <param name="iNewRefNo">the new RefNo</param>
  ''' <param name="sThisGUID">the Guid to be found in the current row's GUID</param>
  ''' <param name="dtResults">the Results Datatable being created</param>
  ''' <returns>True if there are no execution errors; else False</returns>
  Private Function UpdateResultset(ByVal iNewRefNo As Int64, _
                                       ByVal sThisGUID As String, _
                                       ByVal sAssessment As String, _
                                       ByRef dtResults As DataTable) As Boolean
    Dim blnReturnValue As Boolean = False
    Dim dr As DataRow
    Dim strGuidField As String = String.Empty

    Try

      ' SA900 results carry their key in GUIDTRUSTS and every other assessment uses GUIDTAX. The
      ' test ignores case, and sAssessment must not be Nothing.
      If sAssessment.ToLower = "sa900" Then
        strGuidField = "GUIDTRUSTS"
      Else
        strGuidField = "GUIDTAX"
      End If

      ' Every row whose GUID matches is updated, not just the first. RefNo and ClientNo both
      ' take the new number.
      For Each dr In dtResults.Rows
        If GlobalFunctions.NzString(dr(strGuidField), "") = sThisGUID Then
          dr("RefNo") = iNewRefNo
          dr("ClientNo") = iNewRefNo
        End If
      Next

      blnReturnValue = True

    Catch ex As System.Exception
      blnReturnValue = False
      Throw
    End Try

    Return blnReturnValue

  End Function

  ''' <summary>
  ''' if the name is not populated, get it from Page SES1 or SEF1 
  ''' </summary>
  Private Function GetSoleTraderNameFromSelfEmploymentPages(ByVal iPersonNo As Int64, ByVal iPeriod As Int64) As String

    ' The period is capped at TAXVersion, so no table newer than that is read. For example, with
    ' TAXVersion 2023 a period of 2025 reads _SES1_2023.
    If iPeriod > clsClientM.TAXVersion Then
      iPeriod = clsClientM.TAXVersion
    End If

    Dim strReturn As String = String.Empty
    ' The period is padded to four digits, so 9 gives _SES1_0009.
    Dim strSQL As String = String.Format("SELECT [BOX1] FROM [_SES1_{0}] WHERE [PERSONNO] = {1}", Format(iPeriod, "0000"), iPersonNo)
    Dim dr As DataRow

    Try
      dr = clsClientM.ExecuteFirstDataRow(clsClientM.TAXConnectionString, strSQL, Nothing)

      If dr IsNot Nothing Then
        strReturn = GlobalFunctions.NzString(dr("BOX1"), "")
      End If

      ' SEF1 is tried only when SES1 has no row for the person or an empty BOX1.
      If String.IsNullOrEmpty(strReturn) Then
        strSQL = String.Format("SELECT [BOX1] FROM [_SEF1_{0}] WHERE [PERSONNO] = {1}", Format(iPeriod, "0000"), iPersonNo)
        dr = clsClientM.ExecuteFirstDataRow(clsClientM.TAXConnectionString, strSQL, Nothing)

        If dr IsNot Nothing Then
          strReturn = GlobalFunctions.NzString(dr("BOX1"), "")
        End If

      End If

    Catch ex As Exception
      strReturn = String.Empty
      Throw
    End Try

    Return strReturn

  End Function

#End Region

  ''' <summary>
  ''' Sets OfficerRefNo, RefNo and ClientNo to iRefNo on every row whose Title, Forename and
  ''' Surname equal the given values. Returns True unless an exception is rethrown.
  ''' </summary>
  Public Function UpdateOfficerResults(ByRef dtOfficers As DataTable, _
                                        ByVal iRefNo As Int64, _
                                       ByVal sTitle As String, _
                                       ByVal sForename As String, _
                                       ByVal sSurname As String) As Boolean

    Dim blnReturnValue As Boolean = False
    Dim dr As DataRow

    Try

      If dtOfficers IsNot Nothing AndAlso dtOfficers.Rows.Count > 0 Then
        For Each dr In dtOfficers.Rows
          ' All three names must match for the row to take the reference.
          If sTitle = GlobalFunctions.NzString(dr.Item("Title"), "") AndAlso sForename = GlobalFunctions.NzString(dr.Item("Forename"), "") AndAlso sSurname = GlobalFunctions.NzString(dr.Item("Surname"), "") Then
            dr.Item("OfficerRefNo") = iRefNo
            dr.Item("RefNo") = iRefNo
            dr.Item("ClientNo") = iRefNo

            'If we find it, we don't want to create it.
            If dr.Item("CreateForOfficer") <> 0 Then dr.Item("CreateForOfficer") = iImportable.CreateForOfficer.Officer
          End If
        Next
      End If

      blnReturnValue = True

    Catch ex As System.Exception
      blnReturnValue = False
      Throw
    End Try

    Return blnReturnValue

  End Function

  ''' <summary>
  ''' Updates the current person with the given new reference number.
  ''' </summary>
  ''' <param name="iRefNo">Current RefNo from Search Result datatable</param>
  ''' <param name="sCurrentRepID">Current Client Reference (from Client Master.Persons</param>
  ''' <param name="sNewRepID">New Client Reference (from Import file)</param>
  ''' <returns>True when the update has run</returns>
  Private Function ReflectNewToCurrent_RepID(ByVal sAssessment As String, _
                                           ByVal iRefNo As Int64, _
                                           ByVal sCurrentRepID As String, _
                                           ByVal sNewRepID As String) As Boolean
    Dim blnResult As Boolean = False
    Dim strTemplate As String = "UPDATE [PERSONS] SET [RepID] = '{0}' WHERE [{1}] = '{2}'"
    Dim strSQL As String = String.Empty
    Dim strConnectionString As String = String.Empty

    Try
      ' Nothing is updated unless both the current and the new reference are present.
      If String.IsNullOrEmpty(sCurrentRepID) OrElse _
      String.IsNullOrEmpty(sNewRepID) Then Return blnResult

      ' SA900 persons are updated in the trusts database and all others in the TAX database.
      If sAssessment.ToLower = "sa900" Then
        strConnectionString = clsClientM.TRUSTSConnectionString
      Else
        strConnectionString = clsClientM.TAXConnectionString
      End If

      If String.IsNullOrEmpty(sCurrentRepID) Then
        strSQL = String.Format(strTemplate, GlobalFunctions.EscapeSingleQuotes(sNewRepID), "RefNo", iRefNo)
      Else
        ' Every PERSONS row carrying the current RepID is changed, with no tax year filter, so
        ' all years move to the new reference together.
        strSQL = String.Format(strTemplate, GlobalFunctions.EscapeSingleQuotes(sNewRepID), "RepID", GlobalFunctions.EscapeSingleQuotes(sCurrentRepID))
      End If

      clsClientM.ExecuteNonQueryWithReturnIdentity(strConnectionString, strSQL, Nothing)

      '--------------------------------------------------------------------------------------------------
      'When this gets called, the ImportModule has already been instantiated so we have all SQL needed.
      '--------------------------------------------------------------------------------------------------

      blnResult = True

    Catch ex As System.Exception
      blnResult = False
      Throw
    End Try
    Return blnResult
  End Function

End Class

''' <summary>
''' Opens modal viewers for a data source or an object. Each form is disposed once its dialog
''' closes.
''' </summary>
Public Class clsDebugInspector

  Public Shared Sub DebugInspectData(ByVal DataSource As Object, _
                                     Optional ByVal WhereICameFrom As String = "")

    If DataSource IsNot Nothing Then
      Dim frmTester As New frmDataViewer
      frmTester.Data = DataSource

      If Not String.IsNullOrEmpty(WhereICameFrom) Then
        frmTester.Text &= " - " & WhereICameFrom
      End If

      ' ShowDialog blocks until the user closes the form, so Dispose runs only afterwards.
      frmTester.ShowDialog()
      frmTester.Dispose()
      frmTester = Nothing
    Else
      MsgBox("The Datasource is nothing and cannot be inspected.", MsgBoxStyle.OkCancel + MsgBoxStyle.Information, "Data Inspection")
    End If

  End Sub

  Public Shared Sub DebugInspectObject(ByVal Obj As Object, _
                                       Optional ByVal WhereICameFrom As String = "")

    If Obj IsNot Nothing Then
      ' The object is shown as the one record of a list of its own type.
      Dim frmTester As New frmDataViewer
      Dim arrObj As Array = Array.CreateInstance(Obj.GetType, 1)
      arrObj.SetValue(Obj, 0)
      frmTester.Data = arrObj

      If Not String.IsNullOrEmpty(WhereICameFrom) Then
        frmTester.Text &= " - " & WhereICameFrom
      End If

      frmTester.ShowDialog()
      frmTester.Dispose()
      frmTester = Nothing
    Else
      MsgBox("The Object is nothing and cannot be inspected.", MsgBoxStyle.Information, "Data Inspection")
    End If

  End Sub

End Class
