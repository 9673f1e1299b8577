Imports ClientManager_DAL
Imports ClientManager_Shared
Imports DAC_DAL

Partial Public Class clsPSCChangeManager

#Region "PSC Logic"

    ''' <summary>
    ''' Replaces any values for fields in the change logs that are null or empty with the corresponding value from the most recent check data row.
    ''' </summary>
    ''' <param name="OfficerKey"></param>
    ''' <param name="CompanyKey"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function ReflectNewValuesToEmptyChangeLogValues(ByVal OfficerKey As Long, ByVal CompanyKey As Long) As Boolean

        Dim lReturn As Boolean = False
        Dim lSQL As String = ""
        Dim lSQLEslf As New System.Text.StringBuilder
        Dim lParams(10) As System.Data.Common.DbParameter
        Dim lBLL As New ClientStoreBLL
        Dim lDtblCheckData As DataTable
        Dim lCheckDataRow As DataRow
        Dim lLogHistoryTable As DataTable
        Dim lDoUpdate As Boolean = False
        Dim lExecuted As Integer
        Dim lCsSSADefault As DateTime = DateTime.MinValue

        ' Row 0 of this table is taken as the latest check data. Without a row nothing is filled in.
        lDtblCheckData = lBLL.bo_Get_PSCsCheckData(0, OfficerKey, CompanyKey, True)
        ' Log rows are chosen by OfficerKey alone; CompanyKey only narrows the check data.
        lLogHistoryTable = GetChangeHistory("OfficerKey", OfficerKey, PSCChangeRowType.None, Date.MinValue)

        If lDtblCheckData Is Nothing = False AndAlso lDtblCheckData.Rows.Count > 0 Then

            'So now we have a valid check data table, lets get the most recent row!
            lCheckDataRow = lDtblCheckData(0)

            If lLogHistoryTable Is Nothing = False Then

                For Each lChngRow As DataRow In lLogHistoryTable.Rows
                    lDoUpdate = False
                    Dim lLogRow As New clsPSCChangeRow(lChngRow)

                    ' Only rows never submitted (zero date and no SubmissionID), not taken
                    ' from Companies House, and with Status above 56 are filled in.
                    If lLogRow.Submitted = #12:00:00 AM# AndAlso String.IsNullOrEmpty(lLogRow.SubmissionID) AndAlso lLogRow.PSCRowType <> PSCChangeRowType.CompaniesHouseRow AndAlso lLogRow.Status > 56 Then

                        ' A field is filled only when the log value is blank and the check
                        ' value is not. Existing values are never overwritten or blanked.
                        If String.IsNullOrEmpty(lLogRow.Title.Trim) AndAlso String.IsNullOrEmpty(GlobalFunctions.NzString(lCheckDataRow.Item("Title"), "").Trim) = False Then
                            lLogRow.Title = GlobalFunctions.NzString(lCheckDataRow.Item("Title"), "").Trim
                            lDoUpdate = True
                        End If

                        If String.IsNullOrEmpty(lLogRow.Forename.Trim) AndAlso String.IsNullOrEmpty(GlobalFunctions.NzString(lCheckDataRow.Item("Forename"), "").Trim) = False Then
                            lLogRow.Forename = GlobalFunctions.NzString(lCheckDataRow.Item("Forename"), "").Trim
                            lDoUpdate = True
                        End If

                        If String.IsNullOrEmpty(lLogRow.Surname.Trim) AndAlso String.IsNullOrEmpty(GlobalFunctions.NzString(lCheckDataRow.Item("Surname"), "").Trim) = False Then
                            lLogRow.Surname = GlobalFunctions.NzString(lCheckDataRow.Item("Surname"), "").Trim
                            lDoUpdate = True
                        End If

                        If String.IsNullOrEmpty(lLogRow.Name.Trim) AndAlso String.IsNullOrEmpty(GlobalFunctions.NzString(lCheckDataRow.Item("Name"), "").Trim) = False Then
                            lLogRow.Name = GlobalFunctions.NzString(lCheckDataRow.Item("Name"), "").Trim
                            lDoUpdate = True
                        End If

                        ' DateTime.MinValue marks an unset date. NzDate maps a null source to
                        ' the same value, so a null check date is never copied.
                        If lLogRow.DateOfBirth = lCsSSADefault Then
                            If GlobalFunctions.NzDate(lCheckDataRow.Item("DateOfBirth"), Date.MinValue) <> lCsSSADefault Then
                                lLogRow.DateOfBirth = GlobalFunctions.NzDate(lCheckDataRow.Item("DateOfBirth"), Date.MinValue).Value
                                lDoUpdate = True
                            End If
                        End If

                        ' The whole service block is replaced when the log's six service
                        ' fields are blank (country blank or "UNDEF"), or when the log's
                        ' Address1 or Postcode already equals the non-blank incoming value. In
                        ' the matching case every other line is overwritten too, including
                        ' with blanks from the check data. Only the incoming side is trimmed,
                        ' and the comparison is case-sensitive, so trailing spaces in the log
                        ' prevent a match.
                        If (String.IsNullOrEmpty(lLogRow.ServiceAddress1.Trim) AndAlso _
                                        String.IsNullOrEmpty(lLogRow.ServiceAddress2.Trim) AndAlso _
                                        String.IsNullOrEmpty(lLogRow.ServiceAddress3.Trim) AndAlso _
                                        String.IsNullOrEmpty(lLogRow.ServiceAddress4.Trim) AndAlso _
                                        String.IsNullOrEmpty(lLogRow.ServicePostcode.Trim) AndAlso _
                                        (String.IsNullOrEmpty(lLogRow.ServiceCountry.Trim) _
                                        Or lLogRow.ServiceCountry.Trim = "UNDEF")) _
                                        OrElse ((Not String.IsNullOrEmpty(lLogRow.ServiceAddress1) _
                                            AndAlso String.IsNullOrEmpty(GlobalFunctions.NzString(lCheckDataRow.Item("SAddress1"), "").Trim) = False _
                                            AndAlso lLogRow.ServiceAddress1 = GlobalFunctions.NzString(lCheckDataRow.Item("SAddress1"), "").Trim) _
                                        OrElse (Not String.IsNullOrEmpty(lLogRow.ServicePostcode) _
                                            AndAlso String.IsNullOrEmpty(GlobalFunctions.NzString(lCheckDataRow.Item("SPostcode"), "").Trim) = False _
                                            AndAlso lLogRow.ServicePostcode = GlobalFunctions.NzString(lCheckDataRow.Item("SPostcode"), "").Trim)) Then
                            'This is a tiny bit complex, but basically if the services are all empty, the address1 & 2 are empty and the incoming address1 & 2 are the same, or 
                            'the postcode is the same. And THEN the source address1 & 2 or postcode is not null, then we can overwrite.
                            lLogRow.ServiceAddress1 = GlobalFunctions.NzString(lCheckDataRow.Item("SAddress1"), "").Trim
                            lLogRow.ServiceAddress2 = GlobalFunctions.NzString(lCheckDataRow.Item("SAddress2"), "").Trim
                            lLogRow.ServiceAddress3 = GlobalFunctions.NzString(lCheckDataRow.Item("SAddress3"), "").Trim
                            lLogRow.ServiceAddress4 = GlobalFunctions.NzString(lCheckDataRow.Item("SAddress4"), "").Trim
                            lLogRow.ServicePostcode = GlobalFunctions.NzString(lCheckDataRow.Item("SPostcode"), "").Trim
                            lLogRow.ServiceCountry = GlobalFunctions.NzString(lCheckDataRow.Item("SCountry"), "").Trim
                            lDoUpdate = True
                        End If


                        If (String.IsNullOrEmpty(lLogRow.ResidentialAddress1.Trim) AndAlso _
                                        String.IsNullOrEmpty(lLogRow.ResidentialAddress2.Trim) AndAlso _
                                        String.IsNullOrEmpty(lLogRow.ResidentialAddress3.Trim) AndAlso _
                                        String.IsNullOrEmpty(lLogRow.ResidentialAddress4.Trim) AndAlso _
                                        String.IsNullOrEmpty(lLogRow.ResidentialPostcode.Trim) AndAlso _
                                        (String.IsNullOrEmpty(lLogRow.ResidentialCountry.Trim) _
                                        Or lLogRow.ResidentialCountry.Trim = "UNDEF")) _
                                        OrElse ((Not String.IsNullOrEmpty(lLogRow.ResidentialAddress1) _
                                            AndAlso String.IsNullOrEmpty(GlobalFunctions.NzString(lCheckDataRow.Item("RAddress1"), "").Trim) = False _
                                            AndAlso lLogRow.ResidentialAddress1 = GlobalFunctions.NzString(lCheckDataRow.Item("RAddress1"), "").Trim) _
                                        OrElse (Not String.IsNullOrEmpty(lLogRow.ResidentialPostcode) _
                                            AndAlso String.IsNullOrEmpty(GlobalFunctions.NzString(lCheckDataRow.Item("RPostcode"), "").Trim) = False _
                                            AndAlso lLogRow.ResidentialPostcode = GlobalFunctions.NzString(lCheckDataRow.Item("RPostcode"), "").Trim)) Then
                            'This is a tiny bit complex, but basically if the residentials are all empty, the address1 & 2 are empty and the incoming address1 & 2 are the same, or 
                            'the postcode is the same. And THEN the source address1 & 2 or postcode is not null, then we can overwrite.
                            lLogRow.ResidentialAddress1 = GlobalFunctions.NzString(lCheckDataRow.Item("RAddress1"), "").Trim
                            lLogRow.ResidentialAddress2 = GlobalFunctions.NzString(lCheckDataRow.Item("RAddress2"), "").Trim
                            lLogRow.ResidentialAddress3 = GlobalFunctions.NzString(lCheckDataRow.Item("RAddress3"), "").Trim
                            lLogRow.ResidentialAddress4 = GlobalFunctions.NzString(lCheckDataRow.Item("RAddress4"), "").Trim
                            lLogRow.ResidentialPostcode = GlobalFunctions.NzString(lCheckDataRow.Item("RPostcode"), "").Trim
                            lLogRow.ResidentialCountry = GlobalFunctions.NzString(lCheckDataRow.Item("RCountry"), "").Trim
                            lDoUpdate = True
                        End If
                        If String.IsNullOrEmpty(lLogRow.Nationality.Trim) AndAlso String.IsNullOrEmpty(GlobalFunctions.NzString(lCheckDataRow.Item("Nationality"), "").Trim) = False Then
                            lLogRow.Nationality = GlobalFunctions.NzString(lCheckDataRow.Item("Nationality"), "").Trim
                            lDoUpdate = True
                        End If

                        If String.IsNullOrEmpty(lLogRow.LegalForm.Trim) AndAlso String.IsNullOrEmpty(GlobalFunctions.NzString(lCheckDataRow.Item("LegalForm"), "").Trim) = False Then
                            lLogRow.LegalForm = GlobalFunctions.NzString(lCheckDataRow.Item("LegalForm"), "").Trim
                            lDoUpdate = True
                        End If

                        If String.IsNullOrEmpty(lLogRow.GovLaw.Trim) AndAlso String.IsNullOrEmpty(GlobalFunctions.NzString(lCheckDataRow.Item("GovLaw"), "").Trim) = False Then
                            lLogRow.GovLaw = GlobalFunctions.NzString(lCheckDataRow.Item("GovLaw"), "").Trim
                            lDoUpdate = True
                        End If

                        If String.IsNullOrEmpty(lLogRow.RegisteredNumber.Trim) AndAlso String.IsNullOrEmpty(GlobalFunctions.NzString(lCheckDataRow.Item("RegisteredNumber"), "").Trim) = False Then
                            lLogRow.RegisteredNumber = GlobalFunctions.NzString(lCheckDataRow.Item("RegisteredNumber"), "").Trim
                            lDoUpdate = True
                        End If

                        If String.IsNullOrEmpty(lLogRow.PlaceOfRegistration.Trim) AndAlso String.IsNullOrEmpty(GlobalFunctions.NzString(lCheckDataRow.Item("PlaceOfReg"), "").Trim) = False Then
                            lLogRow.PlaceOfRegistration = GlobalFunctions.NzString(lCheckDataRow.Item("PlaceOfReg"), "").Trim
                            lDoUpdate = True
                        End If

                        ' A row with PersonKey 0 is never saved, so its filled values are
                        ' discarded.
                        If lDoUpdate AndAlso lLogRow.PersonKey <> 0L Then lLogRow.Save()
                    End If

                    lLogRow = Nothing
                Next
                ' True means both tables were fetched, not that any row changed.
                lReturn = True
            End If

        End If

        Return lReturn

    End Function

    ''' <summary>
    ''' Replaces the submitted values in the change log with the new value for those rows that fall between the given date
    ''' This is important for when the client sets a date of a change.
    ''' </summary>
    ''' <param name="pCompanyKey">The Key of the Company</param>
    ''' <param name="pTheDate">The date set by the caller as the minimum boundary</param>
    ''' <returns>A Boolean value indicating success status</returns>
    ''' <remarks></remarks>
    Public Shared Function ReflectDateSubmittedBackwardToUnsubmitted(ByVal pCompanyKey As Long, ByVal pTheDate As Date) As Boolean
        Dim lReturn As Boolean = False
        ' pTheDate is an exclusive upper bound on DateChanged, not a minimum. A row changed
        ' exactly at pTheDate keeps a null Submitted. This covers every officer of the
        ' company.
        Dim lSQL As String = "UPDATE [PSC_ChangeLog] SET [Submitted] = @DS WHERE [CompanyKey] = @CK AND [Submitted] Is Null AND [DateChanged] < @DS2"
        Dim lParams(2) As System.Data.Common.DbParameter
        Try
            lParams(0) = Dac.Parameter("@DS", pTheDate)
            lParams(1) = Dac.Parameter("@CK", pCompanyKey)
            lParams(2) = Dac.Parameter("@DS2", pTheDate)
            Dac.ExecNonQueryParam(lSQL, lParams)
            lReturn = True
        Catch ex As Exception
            lReturn = False
            ' The exception is rethrown, so this method either returns True or throws; False
            ' never reaches the caller.
            Throw
        End Try
        Return lReturn
    End Function

    ''' <summary>
    ''' Replaces the submitted values in the change log with the new value for those rows that fall between the given date
    ''' This is important for when the client sets a date of a change.
    ''' </summary>
    ''' <param name="pCompanyKey">The Key of the Company</param>
    ''' <param name="pOfficerKey">The Key of the Officer</param>
    ''' <param name="pTheDate">The date set by the caller as the minimum boundary</param>
    ''' <returns>A Boolean value indicating success status</returns>
    ''' <remarks></remarks>
    Public Shared Function ReflectDateSubmittedBackwardToUnsubmitted(ByVal pCompanyKey As Long, ByVal pOfficerKey As Long, ByVal pTheDate As Date) As Boolean
        Dim lReturn As Boolean = False
        ' Same as the company-wide overload, limited to one officer.
        Dim lSQL As String = "UPDATE [PSC_ChangeLog] SET [Submitted] = @DS WHERE [CompanyKey] = @CK AND [OfficerKey] = @OK AND [Submitted] Is Null AND [DateChanged] < @DS2"
        Dim lParams(3) As System.Data.Common.DbParameter
        Try
            lParams(0) = Dac.Parameter("@DS", pTheDate)
            lParams(1) = Dac.Parameter("@CK", pCompanyKey)
            lParams(2) = Dac.Parameter("@OK", pOfficerKey)
            lParams(3) = Dac.Parameter("@DS2", pTheDate)
            Dac.ExecNonQueryParam(lSQL, lParams)
            lReturn = True
        Catch ex As Exception
            lReturn = False
            Throw
        End Try
        Return lReturn
    End Function

    ''' <summary>Takes the latest accepted Company House values for this officer and propagates them back as anchors for future incoming data in case Companies House override recent data with older CH values.</summary>
    ''' <param name="pCompanyKey">This will be the key of the company - represented in csmain</param>
    ''' <param name="pOfficerKey">This will be the key of the officer to work on!</param>
    ''' <returns>True upon success, false otherwise.</returns>
    Public Shared Function ReflectTheAcceptedCHValuesDownTheChangeLog(ByVal pCompanyKey As Long, ByVal pOfficerKey As Long) As Boolean

        Dim lReturn As Boolean = False
        Dim lChangeHistoryTable As DataTable
        Dim lSpecific As DataTable


        Dim lCHRow As DataRow
        Dim lMostRecentCHRow As DataRow
        Dim lLastRegularRow As DataRow
        Dim lUpdates As New Dictionary(Of String, Object)
        Dim lCHRowDate As DateTime
        Dim lRowDate As DateTime

        Try

            lChangeHistoryTable = CompanyLevelChangeHistory(pCompanyKey, PSCChangeRowType.None)

            If lChangeHistoryTable Is Nothing = False Then

                lSpecific = GetSpecificLog(pOfficerKey, lChangeHistoryTable)

                lLastRegularRow = GetLASTEntryForPSC(lSpecific)

                If lLastRegularRow Is Nothing = False Then

                    lMostRecentCHRow = GetLastCompaniesHouseRow(lSpecific)

                    If lMostRecentCHRow Is Nothing = False Then

                        ' The updates are the fields equal on the officer's latest regular row
                        ' and latest Companies House row. A failed comparison is passed on to
                        ' the caller.
                        lUpdates = MatchesDictionary(lLastRegularRow, lMostRecentCHRow)

                        If lUpdates Is Nothing = False AndAlso lUpdates.Count > 0 Then

                            lCHRowDate = GlobalFunctions.NzDate(lMostRecentCHRow.Item("DateChanged"), Date.MinValue).Value

                            ' A Companies House row without DateChanged gives no start date,
                            ' so nothing is reflected.
                            If lCHRowDate <> #12:00:00 AM# Then

                                'Now, for the moment, each field we want to update gets an update statement on the non submitted rows between the two dates here we update.
                                For Each lKVP As KeyValuePair(Of String, Object) In lUpdates
                                    ' Each matched field is sent in its own call from the
                                    ' Companies House date onward.
                                    ReflectPSCFieldValueFromDateToUnsubmitted(pOfficerKey, lCHRowDate, lKVP.Key, lKVP.Value)
                                Next

                            End If

                        End If

                    End If

                End If

            End If

            ' True is also returned when there was nothing to reflect; failures are rethrown.
            lReturn = True

        Catch ex As Exception

            lReturn = False
            Throw
        End Try

        Return lReturn

    End Function

    ''' <summary>
    ''' Given two rows, provides a dictionary of new fields and new values for those fields, provided that those fields are equal on both rows.
    ''' </summary>
    ''' <param name="Ascendant">The newer row</param>
    ''' <param name="Descendant">The older row</param>
    ''' <returns>A dictionary containing field, value pairings</returns>
    ''' <remarks></remarks>
    Public Shared Function MatchesDictionary(ByVal Ascendant As DataRow, ByVal Descendant As DataRow) As Dictionary(Of String, Object)
        'If no match returns nothing, if partial match presence in the return indicates that those are fields that need updating further down the chain.
        'So what we first need to do is create a match-set to then return. :)
        MatchesDictionary = New Dictionary(Of String, Object)
        'GO THROUGH EACH FIELD IN THE LATER ROW, AND MULTIMATCH IT TO INDIVIDUAL FIELDS IN THE EARLIER ROW, THEN OPPOSITE!                
        Dim lNewVal As String
        Dim lOldVal As String

        ' These checks sit outside the Try, so they reach the caller instead of being turned
        ' into Nothing.
        If Ascendant Is Nothing Then Throw New ArgumentException("Ascendant is nothing.", "Ascendant")

        If Descendant Is Nothing Then Throw New ArgumentException("Descendant is nothing.", "Descendant")

        'This cycles per column in the table - if the check is good we add the result to the dictionary.
        Try

            ' Only columns of the Ascendant's table are walked. A column the Descendant's
            ' table lacks is skipped, not reported.
            For Each lAscendantColumn As DataColumn In Ascendant.Table.Columns
                ' These bookkeeping columns never take part in matching; names are compared in
                ' lower case.
                If lAscendantColumn.ColumnName.ToLower <> "refno" Then
                    If lAscendantColumn.ColumnName.ToLower <> "submitted" Then
                        If lAscendantColumn.ColumnName.ToLower <> "notificationrow" Then
                            If lAscendantColumn.ColumnName.ToLower <> "islogrow" Then
                                If lAscendantColumn.ColumnName.ToLower <> "datechanged" Then
                                    ' DBNull becomes "", so a null and an empty string on a
                                    ' String column compare equal and yield an "" entry.
                                    lNewVal = Ascendant.Item(lAscendantColumn.ColumnName).ToString()

                                    If Descendant.Table.Columns.Contains(lAscendantColumn.ColumnName) Then

                                        lOldVal = Descendant.Item(lAscendantColumn.ColumnName).ToString()

                                        'Now that we have created the values, we are going to check that the both values are empty 
                                        ' to reset the row to a default of "0" if the field is of type int.
                                        If lOldVal = "" AndAlso lAscendantColumn.DataType Is GetType(Integer) Then lOldVal = "0"
                                        If lNewVal = "" AndAlso lAscendantColumn.DataType Is GetType(Integer) Then lNewVal = "0"

                                        If lOldVal = "" AndAlso lAscendantColumn.DataType Is GetType(Boolean) Then lOldVal = "False"
                                        If lNewVal = "" AndAlso lAscendantColumn.DataType Is GetType(Boolean) Then lNewVal = "False"

                                        If lOldVal = "" AndAlso lAscendantColumn.DataType Is GetType(DateTime) Then
                                            Dim lDefault As DateTime = Date.MinValue
                                            lOldVal = lDefault.ToString()
                                        End If

                                        If lNewVal = "" AndAlso lAscendantColumn.DataType Is GetType(DateTime) Then
                                            Dim lDefault As DateTime = Date.MinValue
                                            lNewVal = lDefault.ToString()
                                        End If

                                        ' The comparison ignores case. For example, "smith" on
                                        ' one row and "Smith" on the other count as a match,
                                        ' and the Descendant's spelling is what gets returned.
                                        If lOldVal.ToLower = lNewVal.ToLower Then
                                            ' The stored value is the Descendant's text
                                            ' converted back to the column type. Only Integer,
                                            ' Boolean and DateTime blanks are normalised above.
                                            ' A blank in any other non-string column (Long,
                                            ' Decimal) makes ChangeType throw, and the catch
                                            ' then passes the error on.
                                            MatchesDictionary.Add(lAscendantColumn.ColumnName, Convert.ChangeType(lOldVal, lAscendantColumn.DataType))
                                        End If

                                    End If

                                End If
                            End If
                        End If
                    End If
                End If
            Next
        Catch ex As Exception
            ' Any failure is passed on to the caller.
            MatchesDictionary = Nothing
            Throw
        End Try


    End Function


    ''' <summary>
    ''' Determines whether a log row is the last, first or in the middle of a given dataset.
    ''' </summary>
    ''' <param name="LogRow">The log row to check</param>
    ''' <returns>A ChangeLogPosition enum - indicating the log's place in the dataset</returns>
    ''' <remarks></remarks>
    Public Shared Function DetermineChangeLogPosition(ByVal LogRow As DataRow) As ChangeLogPosition

        ' Current is returned when LogRow is Nothing, RefNo is 0, or the RefNo is not found.
        DetermineChangeLogPosition = ChangeLogPosition.Current
        Dim lCHTable As DataTable
        Dim lBasicTable As DataTable
        Dim lRefNo As Long = 0
        Dim lCmpKey As Long = 0
        Dim lOfficerKey As Long = 0
        Dim lIndex As Long = 0
        Dim lFound As Boolean = False

        If LogRow Is Nothing = False Then

            lRefNo = GlobalFunctions.NzLong(LogRow.Item("RefNo"), 0)
            lCmpKey = GlobalFunctions.NzLong(LogRow.Item("CompanyKey"), 0)
            lOfficerKey = GlobalFunctions.NzLong(LogRow.Item("OfficerKey"), 0)

            If lCmpKey = 0 Then

                ' A row without a company gives this result even if it has a RefNo.
                DetermineChangeLogPosition = ChangeLogPosition.ErrorNoCompany

            Else

                If lRefNo <> 0 Then

                    lCHTable = CompanyLevelChangeHistory(lCmpKey, PSCChangeRowType.None)

                    If lOfficerKey <> 0 Then
                        ' With no officer on the row, the position is taken across the whole
                        ' company log.
                        lBasicTable = GetSpecificLog(lOfficerKey, lCHTable)
                    Else
                        lBasicTable = lCHTable
                    End If

                    'Take the first or last row in our basic table for this officer and check whether its refno matches our row.
                    If lBasicTable.Rows(0)("RefNo") = lRefNo Then
                        DetermineChangeLogPosition = ChangeLogPosition.First
                    ElseIf lBasicTable.Rows(lBasicTable.Rows.Count - 1)("RefNo") = lRefNo Then
                        DetermineChangeLogPosition = ChangeLogPosition.Last
                    Else
                        lIndex = 1
                        While (lFound = False) And (lIndex <= lBasicTable.Rows.Count - 1)
                            If lBasicTable.Rows(CInt(lIndex))("RefNo") = lRefNo Then
                                lFound = True
                                DetermineChangeLogPosition = ChangeLogPosition.Mid
                            End If
                            lIndex += 1
                        End While
                    End If

                End If

            End If

        End If

    End Function


    ''' <summary>
    '''  Updates all rows between the dates of those being changed except for the row with the ref no provided. If we match that that field already has an accept date then we stop on that row and add that date to the maxdepth variable.
    ''' </summary>
    ''' <param name="SelfRefNo">The ref no to exclude from the update</param>
    ''' <param name="pOfficerKey">The Key of the manipulated officer</param>
    ''' <param name="pOldChangedDate">The date on the updated row</param>
    ''' <param name="pNewChangeDate">The new date that the selfrefno changed to</param>
    ''' <param name="pFieldName">The field to update</param>
    ''' <param name="pFieldValue">The value to set the field to</param>
    ''' <returns>Boolean value indicating success status.</returns>
    ''' <remarks>The function has it's limitations. But let's handle it for now.</remarks>
    Public Shared Function ReflectValueToFieldBetweenDatesExcludingSelf(ByVal SelfRefNo As Long, ByVal pOfficerKey As Long, ByVal pOldChangedDate As Date, ByVal pNewChangeDate As Date, ByVal pFieldName As String, ByVal pFieldValue As Object) As Boolean

        'Let's start with the basics.. we have a beg-date (selfrefno), an end date (pNewChangeDate), a refno and a date.
        'We can find the date by calling using the refno.
        'So all we have to do is select rows between the dates we chose and pass along the update!
        Dim lReturn As Boolean = False
        Dim lSQL As New System.Text.StringBuilder
        Dim lParams(4) As System.Data.Common.DbParameter
        Dim lGoahead As Boolean = True

        Try

            ' The listed fields are never reflected, and the method still returns True. Three
            ' names are mapped to their column names in the table.
            Select Case pFieldName.ToLower
                Case "orgname"
                    lGoahead = False
                Case "orglegalform"
                    lGoahead = False
                Case "orggovlaw"
                    lGoahead = False
                Case "orgregisteredno"
                    lGoahead = False
                Case "orgplaceofreg"
                    lGoahead = False
                Case "orgcountryorstate"
                    lGoahead = False
                Case "orgtitle"
                    lGoahead = False
                Case "orgforename"
                    lGoahead = False
                Case "orgsurname"
                    lGoahead = False
                Case "orgdateofbirth"
                    lGoahead = False
                Case "companykey"
                    lGoahead = False
                Case "officerkey"
                    lGoahead = False
                Case "personkey"
                    lGoahead = False
                Case "iscorporation"
                    lGoahead = False
                Case "countryorstate"
                    lGoahead = False
                Case "changesaswell"
                    lGoahead = False
                Case "datechanged"
                    lGoahead = False
                Case "addresstype"
                    pFieldName = "OfficerAddressType"
                Case "registeredno"
                    pFieldName = "RegisteredNumber"
                Case "resignedfiled"
                    pFieldName = "DateResignedFiled"
            End Select

            If lGoahead Then
                lSQL.Append("UPDATE [PSC_ChangeLog] SET ")
                ' A column name cannot be a parameter, so it is spliced in. Closing brackets
                ' are doubled so the name stays one bracketed identifier.
                lSQL.AppendFormat("[{0}] = @FV ", pFieldName.Replace("]", "]]"))
                ' Both date bounds are inclusive. The SelfRefNo row and already submitted rows
                ' are never touched.
                lSQL.Append("WHERE [OfficerKey] = @OK AND [DateChanged] >= @D1 AND [DateChanged] <= @D2 AND [RefNo] <> @SRef AND [Submitted] Is Null")

                ' The parameter type follows the value: Integer is widened to Long, the zero
                ' date and empty or Nothing strings become NULL, and any other type is sent as
                ' its string form.
                If TypeOf pFieldValue Is Boolean Then
                    lParams(0) = Dac.Parameter("@FV", CBool(pFieldValue))
                ElseIf TypeOf pFieldValue Is Integer OrElse TypeOf pFieldValue Is Long Then
                    lParams(0) = Dac.Parameter("@FV", CType(pFieldValue, Long))
                ElseIf TypeOf pFieldValue Is DateTime Then
                    If CDate(pFieldValue) = #12:00:00 AM# Then
                        lParams(0) = Dac.Parameter("@FV", DBNull.Value)
                    Else
                        lParams(0) = Dac.Parameter("@FV", CDate(pFieldValue))
                    End If
                Else
                    If String.IsNullOrEmpty(pFieldValue) Then
                        lParams(0) = Dac.Parameter("@FV", DBNull.Value)
                    Else
                        lParams(0) = Dac.Parameter("@FV", CStr(pFieldValue))
                    End If
                End If

                lParams(1) = Dac.Parameter("@OK", pOfficerKey)

                ' The bounds are ordered so callers may pass the dates either way round. For
                ' example, old = day 10 and new = day 3 both give the range day 3 to day 10.
                If pOldChangedDate >= pNewChangeDate Then
                    lParams(2) = Dac.Parameter("@D1", pNewChangeDate)
                    lParams(3) = Dac.Parameter("@D2", pOldChangedDate)
                Else
                    lParams(2) = Dac.Parameter("@D1", pOldChangedDate)
                    lParams(3) = Dac.Parameter("@D2", pNewChangeDate)
                End If

                lParams(4) = Dac.Parameter("@SRef", SelfRefNo)

                Dac.ExecNonQueryParam(lSQL.ToString, lParams)

            End If

            lReturn = True
        Catch ex As Exception
            lReturn = False
            Throw
        End Try

        Return lReturn
    End Function

#End Region


End Class
