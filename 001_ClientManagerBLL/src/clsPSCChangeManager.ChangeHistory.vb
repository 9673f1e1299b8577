' Reads and adjusts the PSC change log and the CV officers table through the DAC data helpers
' imported from DAC_DAL.Dac, and builds rows and tables for PSC history views. Four update methods
' each rewrite one date for one officer, but only on rows where the stored date equals the old
' value and the row has not yet been submitted or filed. GetChangeHistory and
' GetChangeLogAsPSCHistory assemble SELECT text over PSC_ChangeLog. The second passes each log row
' to ExtractEnteredAndWithdrawnRow and FieldAndValueExistsAsLastInResults to build a condensed
' history. Transform_PersonAndOfficerRowToPSCDataRow maps a person row, and optionally an officer
' row, onto a detached PSC row. The methods share no fields; each builds its own SQL and runs it
' independently.
Imports ClientManager_DAL.ds_ClientManager
Imports ClientManager_DAL.ds_ClientManagerTableAdapters
Imports DAC_DAL.Dac
Imports System.Text

Partial Public Class clsPSCChangeManager


    ''' <summary>
    ''' Moves the Notified date of an officer's change-log rows from the old date to the new one.
    ''' Rows whose Submitted is set keep their date, because the WHERE clause requires Submitted to
    ''' be null. True comes back once ExecNonQueryParam returns, even when no row matched. Any
    ''' exception is rethrown, so a caller sees either True or the exception.
    ''' </summary>
    Public Shared Function UpdateChangeLogWithNewNotifiedDateWhereNotifiedDateIs(ByVal pOfficerKey As Long, ByVal pOldNotifiedDate As Date, ByVal pNewNotifiedDate As Date) As Boolean
        Dim bReturn As Boolean = False
        Dim strSQL As String = "UPDATE [PSC_ChangeLog] SET [Notified] = @NND " & _
                               "WHERE [OfficerKey] = @OK AND [Notified] = @OND AND [Submitted] Is Null"
        ' Declares three parameters, since the upper bound is 2. They are filled in the order
        ' their placeholders appear in the SQL text. Keep that order if the statement is edited,
        ' in case the provider binds by position.
        Dim parameters(2) As System.Data.Common.DbParameter
        Try
            parameters(0) = Parameter("@NND", pNewNotifiedDate)
            parameters(1) = Parameter("@OK", pOfficerKey)
            parameters(2) = Parameter("@OND", pOldNotifiedDate)
            ExecNonQueryParam(strSQL, parameters)
            bReturn = True
        Catch ex As Exception
            bReturn = False
            Throw
        End Try
        Return bReturn
    End Function

    ''' <summary>
    ''' Same pattern as the Notified update, applied to the Ceased date. Only unsubmitted rows whose
    ''' Ceased equals pOldCeasedDate are changed, and True does not mean any row was changed.
    ''' </summary>
    Public Shared Function UpdateChangeLogWithNewCeasedDateWhereCeasedDateIs(ByVal pOfficerKey As Long, ByVal pOldCeasedDate As Date, ByVal pNewCeasedDate As Date) As Boolean
        Dim bReturn As Boolean = False
        Dim strSQL As String = "UPDATE [PSC_ChangeLog] SET [Ceased] = @NCD " & _
                               "WHERE [OfficerKey] = @OK AND [Ceased] = @OCD AND [Submitted] Is Null"
        Dim parameters(2) As System.Data.Common.DbParameter
        Try
            parameters(0) = Parameter("@NCD", pNewCeasedDate)
            parameters(1) = Parameter("@OK", pOfficerKey)
            parameters(2) = Parameter("@OCD", pOldCeasedDate)
            ExecNonQueryParam(strSQL, parameters)
            bReturn = True
        Catch ex As Exception
            bReturn = False
            Throw
        End Try
        Return bReturn
    End Function

    ''' <summary>
    ''' Applies the Notified-date change to the CVOfficers table, where it is stored as
    ''' DateAppointed and keyed by CVOfficerID. pOfficerKey is matched against CVOfficerID. The
    ''' update is blocked once DateAppointedFiled holds a value.
    ''' </summary>
    Public Shared Function UpdateCVOfficersWithNewNotifiedDateWhereNotifiedIs(ByVal pOfficerKey As Long, ByVal pOldNotifiedDate As Date, ByVal pNewNotifiedDate As Date) As Boolean
        Dim bReturn As Boolean = False
        Dim strSQL As String = "UPDATE [CVOfficers] SET [DateAppointed] = @NND " & _
                               "WHERE [CVOfficerID] = @OK AND [DateAppointed] = @OND AND [DateAppointedFiled] Is Null"
        Dim parameters(2) As System.Data.Common.DbParameter
        Try
            parameters(0) = Parameter("@NND", pNewNotifiedDate)
            parameters(1) = Parameter("@OK", pOfficerKey)
            parameters(2) = Parameter("@OND", pOldNotifiedDate)
            ExecNonQueryParam(strSQL, parameters)
            bReturn = True
        Catch ex As Exception
            bReturn = False
            Throw
        End Try
        Return bReturn
    End Function

    ''' <summary>
    ''' Applies the Ceased-date change to CVOfficers.DateResigned for the officer given by
    ''' CVOfficerID. Rows whose DateResignedFiled is set are left unchanged.
    ''' </summary>
    Public Shared Function UpdateCVOfficersWithNewCeasedDateWhereCeasedDateIs(ByVal pOfficerKey As Long, ByVal pOldCeasedDate As Date, ByVal pNewCeasedDate As Date) As Boolean
        Dim bReturn As Boolean = False
        Dim strSQL As String = "UPDATE [CVOfficers] SET [DateResigned] = @NCD " & _
                               "WHERE [CVOfficerID] = @OK AND [DateResigned] = @OCD AND [DateResignedFiled] Is Null"
        Dim parameters(2) As System.Data.Common.DbParameter
        Try
            parameters(0) = Parameter("@NCD", pNewCeasedDate)
            parameters(1) = Parameter("@OK", pOfficerKey)
            parameters(2) = Parameter("@OCD", pOldCeasedDate)
            ExecNonQueryParam(strSQL, parameters)
            bReturn = True
        Catch ex As Exception
            bReturn = False
            Throw
        End Try
        Return bReturn
    End Function

    ''' <summary>
    ''' Returns every PSC_ChangeLog row whose column KeyFieldName equals Key, optionally restricted
    ''' to one PSCRowType. Any failure is swallowed and Nothing is returned, so callers must test
    ''' for Nothing rather than catch.
    ''' </summary>
    Public Shared Function GetChangeHistory(KeyFieldName As String, Key As Long, Optional ChangeRowType As PSCChangeRowType = PSCChangeRowType.None, Optional UpToDate As Date = Nothing) As System.Data.DataTable
        Dim strSQL As String
        Dim dt As DataTable
        Try
            strSQL = "SELECT *, "
            'Officer info is no longer included in the PSC_ChangeLog DataTable, but populating the grid needs these fields
            'to avoid an error raised by the underlying framework when accessing cells that only exist in the driving DataTable
            strSQL &= "'' as [CompanyName], '' as [CompanyRegisteredNo], "
            ' The time-only literal gives CompanyReviewDate a date-typed value, so the padding
            ' column still carries a date type.
            strSQL &= "#00:00:00# as [CompanyReviewDate], '' as [CompanyCAC], "
            ' -1 marks these rows as coming from the log.
            ' Transform_PersonAndOfficerRowToPSCDataRow sets IsLogRow to 0 for the rows it builds.
            strSQL &= "'' as [CompanyType] ,-1 AS [IsLogRow] "
            'If UpToDate is provided then set the value of the String Field Source to UPTO or AFTER to denote if the row is post or prior 
            'to the date passed (Actual date used to determine source is different according to the class of row)
            'If UpToDate is not provided (Default is Nothing) then set the value of the String Field Source to a Blank String
            If UpToDate <> Nothing Then
                ' The date that decides the flag is chosen per row. Ceased is used when present.
                ' Otherwise DateChanged is used when NotificationRow is 0, and Notified when it is
                ' not. Example: UpToDate 30 June 2017 becomes #06/30/2017#. A row with null
                ' Ceased, NotificationRow 1 and Notified 1 July 2017 gets 'AFTER'. The month-first
                ' format string matches how the literal is written between the # signs.
                strSQL &= String.Format(",iif([Ceased] Is Null, iif([NotificationRow] = 0, iif([DateChanged] <= #{0}#,'UPTO','AFTER'),iif([Notified] <= #{0}#,'UPTO','AFTER')),iif([Ceased] <= #{0}#,'UPTO','AFTER')) AS [Source] ", Format(UpToDate, "MM/dd/yyyy"))
            Else : strSQL &= ", '' As [Source] "
            End If
            strSQL &= "FROM [PSC_CHangeLog] "
            If ChangeRowType = PSCChangeRowType.None Then
                ' Doubling any ']' keeps the caller's column name inside its brackets. Key is a
                ' Long, so it formats as a plain number.
                strSQL &= String.Format("WHERE [{0}] = {1} ", KeyFieldName.Replace("]", "]]"), Key)
            Else
                ' The enum is compared by its numeric value through CLng.
                strSQL &= String.Format("WHERE [{0}] = {1} AND PSCRowType = {2} ", KeyFieldName.Replace("]", "]]"), Key, CLng(ChangeRowType))
            End If
            ' For withdrawal and statement rows, only those not yet submitted are returned.
            If ChangeRowType = PSCChangeRowType.WithdrawalRow Or ChangeRowType = PSCChangeRowType.StatementRow Then strSQL &= "AND submitted is null "
            If ChangeRowType = PSCChangeRowType.None Then
                ' With no row-type filter, rows from several officers can share a date and RefNo,
                ' so OfficerKey is added as a final tie-breaker.
                strSQL &= "ORDER BY [DateChanged] ASC,[REFNO] ASC,[OfficerKey] ASC"
            Else
                strSQL &= "ORDER BY [DateChanged] ASC, [RefNo] ASC"
            End If
            dt = ExecuteDataTable(strSQL)
        Catch ex As Exception
            ' The error is not reported anywhere; Nothing is the only signal to the caller.
            dt = Nothing
        End Try

        Return dt
    End Function

    ''' <summary>
    ''' Sets Condition4 to 0 on every log row of the officer, with no Submitted filter, so submitted
    ''' rows are cleared as well. On failure a message box is shown and the exception is still
    ''' rethrown.
    ''' </summary>
    Public Shared Sub FixThisPSCsCondition4(ByVal OfficerKey As Long)
        Dim sSQL As String = String.Format("UPDATE [PSC_ChangeLog] SET [Condition4]=0 WHERE [OfficerKey] = {0}", OfficerKey)
        Try
            ExecNonQuery(sSQL)
        Catch ex As Exception
            MsgBox("An error has occurred." & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Information, "ClsPSCChangeManager:FixThisPSCsContion4")
            Throw
        End Try
    End Sub

    'Get Rows of Item from dataTable and squash so that values entered 
    'and withdrawn are presented in a single row
    Public Shared Function GetChangeLogAsPSCHistory(pCompanyKey As Long, ByRef pErrored As Boolean) As DataTable
        ' Starts as the empty result layout. With no log rows for the company, a table with these
        ' columns and no rows is returned and pErrored is False. On any exception, Nothing is
        ' returned and pErrored is True.
        Dim dtReturn As New DataTable
        Dim dtFullHistory As DataTable
        Dim dtFullHistoryClone As DataTable
        Dim dr As DataRow
        Dim sb As New StringBuilder
        Dim parameters(0) As System.Data.Common.DbParameter
        Dim l_ii As Long
        Try
            ' These nine columns are the result layout. dtReturn is handed to both helper calls in
            ' the loop, so the helpers receive it already shaped.
            With dtReturn.Columns
                .Add("RefNo", GetType(Long))
                .Add("CVOfficerRefno", GetType(Long))
                .Add("OfficerName", GetType(String))
                .Add("StatementRefNo", GetType(Long))
                .Add("FullStatement", GetType(String))
                .Add("DateFrom", GetType(Date))
                .Add("DateTo", GetType(Date))
                .Add("DateSubmitted", GetType(Date))
                .Add("FName", GetType(String))
            End With

            'Get ALL the Detail Rows for this company
            sb.Append("SELECT [RefNo], [OfficerKey], [PSCRowType], iif([Status]=54 or [Status] = 55,'Company Statement',iif([Status] = 49,'Unidentified',[Name])) AS [PSCName], ")
            ' The PSCName expression above maps Status 54 or 55 to 'Company Statement' and Status
            ' 49 to 'Unidentified', and otherwise uses Name. The loop compares this text in lower
            ' case to decide whether to scan the conditions.
            sb.Append("[Condition1], [Condition2], [Condition3], [Condition4], [Status], [DateChanged],[Submitted],[Notified],[Ceased] ")
            sb.Append("FROM [PSC_ChangeLog] ")
            sb.Append("WHERE [CompanyKey] = @CK ")
            ' Chronological order, with RefNo breaking ties, means each
            ' FieldAndValueExistsAsLastInResults check runs against rows added from earlier log
            ' entries.
            sb.Append("ORDER BY [DateChanged] ASC, [RefNo] ASC")

            parameters(0) = Parameter("@CK", pCompanyKey)
            dtFullHistory = ExecuteDataTable(sb.ToString, parameters)

            'Now create a clone of this table to build the PSC history from
            If Not dtFullHistory Is Nothing AndAlso dtFullHistory.Rows.Count > 0 Then
                dtFullHistory.TableName = "FullHistory"
                ' Clone copies only the schema, and Merge fills it with the same rows. The loop
                ' enumerates this copy while dtFullHistory is what each
                ' ExtractEnteredAndWithdrawnRow call receives, so the helper works on a table
                ' separate from the one being enumerated.
                dtFullHistoryClone = dtFullHistory.Clone
                dtFullHistoryClone.Merge(dtFullHistory)

                For Each dr In dtFullHistoryClone.Rows
                    ' Rows of types 3, 5 and 6 bypass the condition and status scan. A null
                    ' PSCRowType reads as 0 and so is scanned.
                    If CInt(GlobalFunctions.NzLong(dr("PSCRowType"), 0)) <> 3 AndAlso CInt(GlobalFunctions.NzLong(dr("PSCRowType"), 0)) <> 6 AndAlso CInt(GlobalFunctions.NzLong(dr("PSCRowType"), 0)) <> 5 Then
                        If Not GlobalFunctions.NzString(dr("PSCName"), "").ToLower() = "company statement" AndAlso Not GlobalFunctions.NzString(dr("PSCName"), "").ToLower() = "unidentified" Then
                            ' Only Condition1 to Condition4 are examined. A condition is extracted
                            ' when it is nonzero and FieldAndValueExistsAsLastInResults returns
                            ' False for this officer, field name and value in dtReturn.
                            For l_ii = 1 To 4
                                If GlobalFunctions.NzLong(dr("Condition" & l_ii.ToString), 0) <> 0 AndAlso Not FieldAndValueExistsAsLastInResults(dr("OfficerKey"), "Condition" & l_ii.ToString, dr("Condition" & l_ii.ToString), dtReturn) Then
                                    ExtractEnteredAndWithdrawnRow("Condition" & l_ii.ToString, dtFullHistory, dr, dtReturn)
                                End If
                            Next
                        End If

                        ' Status is checked for every scanned row, including those named 'Company
                        ' Statement' or 'Unidentified'.
                        If Not FieldAndValueExistsAsLastInResults(dr("OfficerKey"), "Status", dr("Status"), dtReturn) Then
                            ' A null Ceased reads as the midnight default, so only rows with no
                            ' Ceased date and a nonzero Status are extracted.
                            If GlobalFunctions.NzDate(dr("Ceased"), #12:00:00 AM#) = #12:00:00 AM# AndAlso GlobalFunctions.NzLong(dr("Status"), 0) <> 0 Then
                                ExtractEnteredAndWithdrawnRow("Status", dtFullHistory, dr, dtReturn)
                            End If
                        End If
                    ElseIf CInt(GlobalFunctions.NzLong(dr("PSCRowType"), 0)) <> 3 Then
                        'Company Statement rows are included as they are
                        ExtractEnteredAndWithdrawnRow("CompanyStatement", dtFullHistory, dr, dtReturn)
                    End If
                Next
            End If

            ' Reached only when nothing in the try block threw, so pErrored is False only for a
            ' completed build.
            pErrored = False

        Catch ex As Exception
            dtReturn = Nothing
            pErrored = True
        End Try

        Return dtReturn
    End Function

    ''' <summary>
    ''' Builds a PSC row from a person row, taking dates, conditions and status from the officer row
    ''' when one is passed and from the person row otherwise. The row comes from NewRow, so it is
    ''' detached and not added to any table. Nothing is returned when no table is obtained or when
    ''' an error occurs.
    ''' </summary>
    Public Shared Function Transform_PersonAndOfficerRowToPSCDataRow(CompanyKey As Long, PersonKey As Long, OfficerKey As Long, IsHuman As Boolean, ByRef pPersonRow As PersonRow, Optional ByRef pOfficerRow As CVOfficersRow = Nothing) As DataRow
        Dim drNewPSCDataRow As DataRow = Nothing
        Dim dt_PSCDataTable As DataTable = Nothing
        Dim l_PSCManagerBLL As New ClientStoreBLL
        ' Stays 2 when the person row has no PSCStatus.
        Dim PSCRowType As Long = 2
        Dim l_sFullName As String = String.Empty

        Try
            ' Grab a new (Empty) PSC Row to use
            dt_PSCDataTable = l_PSCManagerBLL.bo_Get_PSCsCheckData(99999, 99999, 99999, True)

            If Not (dt_PSCDataTable Is Nothing) Then
                drNewPSCDataRow = dt_PSCDataTable.NewRow
                drNewPSCDataRow("CompanyKey") = CompanyKey
                drNewPSCDataRow("OfficerKey") = OfficerKey
                drNewPSCDataRow("PersonKey") = PersonKey

                With pPersonRow
                    If Not (.IsPSCStatusNull) Then
                        Select Case .PSCStatus
                            Case 57 ' PSCStatusEnum.WithdrawnPSC
                                PSCRowType = 1  ' Withdrawn PSC
                            Case 59 ' PSCStatusEnum.WithdrawnReplacement
                                PSCRowType = 4  ' Withdrawn Replacement
                            Case Else
                                PSCRowType = 2  ' Entered PSC
                        End Select
                    End If
                    drNewPSCDataRow("PSCRowType") = PSCRowType

                    ' List everybody's name regardless of whether they are human or not
                    If IsHuman Then
                        If Not (.IsTitleNull) Then
                            l_sFullName = .Title & " "
                            drNewPSCDataRow("Title") = .Title
                        End If

                        If Not (.IsForenamesNull) Then
                            l_sFullName &= .Forenames & " "
                            drNewPSCDataRow("Forename") = .Forenames
                        End If

                        If Not (.IsSurnameNull) Then
                            l_sFullName &= .Surname
                            drNewPSCDataRow("Surname") = .Surname
                        End If
                    Else
                        If Not (.IsSurnameNull) Then
                            l_sFullName = .Surname
                        End If
                    End If

                    ' Get rid of any spaces at the start/end of a name
                    drNewPSCDataRow("Name") = l_sFullName.Trim

                    ' Whether human or not addresses are stored the same
                    If Not (.IsAdd1Null) Then drNewPSCDataRow("RAddress1") = .Add1 Else drNewPSCDataRow("RAddress1") = DBNull.Value
                    If Not (.IsAdd2Null) Then drNewPSCDataRow("RAddress2") = .Add2 Else drNewPSCDataRow("RAddress2") = DBNull.Value
                    If Not (.IsTownNull) Then drNewPSCDataRow("RAddress3") = .Town Else drNewPSCDataRow("RAddress3") = DBNull.Value
                    If Not (.IsCountyNull) Then drNewPSCDataRow("RAddress4") = .County Else drNewPSCDataRow("RAddress4") = DBNull.Value
                    If Not (.IsPostcodeNull) Then drNewPSCDataRow("RPostcode") = .Postcode Else drNewPSCDataRow("RPostcode") = DBNull.Value
                    If Not (.IsCountryOfResidenceNull) Then drNewPSCDataRow("RCountry") = .CountryOfResidence Else drNewPSCDataRow("RCountry") = DBNull.Value

                    If Not (.IsServiceAdd1Null) Then drNewPSCDataRow("SAddress1") = .ServiceAdd1 Else drNewPSCDataRow("SAddress1") = DBNull.Value
                    If Not (.IsServiceAdd2Null) Then drNewPSCDataRow("SAddress2") = .ServiceAdd2 Else drNewPSCDataRow("SAddress2") = DBNull.Value
                    If Not (.IsServiceTownNull) Then drNewPSCDataRow("SAddress3") = .ServiceTown Else drNewPSCDataRow("SAddress3") = DBNull.Value
                    If Not (.IsServiceCountyNull) Then drNewPSCDataRow("SAddress4") = .ServiceCounty Else drNewPSCDataRow("SAddress4") = DBNull.Value
                    If Not (.IsServicePostcodeNull) Then drNewPSCDataRow("SPostcode") = .ServicePostcode Else drNewPSCDataRow("SPostcode") = DBNull.Value
                    If Not (.IsServiceCountryNull) Then drNewPSCDataRow("SCountry") = .ServiceCountry Else drNewPSCDataRow("SCountry") = DBNull.Value

                    ' Humans have a nationality
                    If Not (.IsNationalityNull) Then drNewPSCDataRow("Nationality") = .Nationality Else drNewPSCDataRow("Nationality") = DBNull.Value
                    ' Humans have a DOB
                    If Not (.IsDOBNull) AndAlso IsDate(.DOB) Then
                        drNewPSCDataRow("DateOfBirth") = CDate(.DOB)
                    Else
                        drNewPSCDataRow("DateOfBirth") = DBNull.Value
                    End If

                    ' Corporations/Entities have the rest of these fields that Human's don't
                    If Not (.IsLegalFormNull) Then drNewPSCDataRow("LegalForm") = .LegalForm Else drNewPSCDataRow("LegalForm") = DBNull.Value
                    If Not (.IsGoverningLawNull) Then drNewPSCDataRow("GovLaw") = .GoverningLaw Else drNewPSCDataRow("GovLaw") = DBNull.Value
                    If Not (.IsRegistrationNoNull) Then drNewPSCDataRow("RegisteredNumber") = .RegistrationNo Else drNewPSCDataRow("RegisteredNumber") = DBNull.Value
                    If Not (.IsPlaceOfRegistrationNull) Then drNewPSCDataRow("PlaceOfReg") = .PlaceOfRegistration Else drNewPSCDataRow("PlaceOfReg") = DBNull.Value

                    ' Is this a corporation or entity?
                    drNewPSCDataRow("IsCorporation") = Not (IsHuman)
                    ' 0 separates rows built here from log rows, which GetChangeHistory marks with
                    ' -1.
                    drNewPSCDataRow("IsLogRow") = 0

                    ' People start out not Submitted
                    drNewPSCDataRow("Submitted") = DBNull.Value
                    drNewPSCDataRow("SubmissionID") = DBNull.Value
                    ' Force upto status on all 
                    drNewPSCDataRow("Source") = "Upto"

                    'If we have an OfficerRow then use that as the source data 
                    'else use the data stored in the Person row
                    If Not (pOfficerRow Is Nothing) Then
                        With pOfficerRow
                            If Not (.IsDateAppointedNull) AndAlso IsDate(.DateAppointed) Then
                                drNewPSCDataRow("Notified") = .DateAppointed
                            Else : drNewPSCDataRow("Notified") = DBNull.Value
                            End If
                            If Not (.IsDateResignedNull) AndAlso IsDate(.DateResigned) Then
                                drNewPSCDataRow("Ceased") = .DateResigned
                            Else : drNewPSCDataRow("Ceased") = DBNull.Value
                            End If
                            If Not (.IsResigned_DateFiledNull) AndAlso IsDate(.Resigned_DateFiled) Then
                                drNewPSCDataRow("DateResignedFiled") = .Resigned_DateFiled
                            Else : drNewPSCDataRow("DateResignedFiled") = DBNull.Value
                            End If

                            If Not (.IsOfficerAddressTypeNull) Then drNewPSCDataRow("OfficerAddressType") = .OfficerAddressType Else drNewPSCDataRow("OfficerAddressType") = DBNull.Value

                            ' Null conditions and status become 0 rather than DBNull, which the
                            ' history scan's NzLong checks treat as not set. Condition5 is copied
                            ' here even though the history scan reads only Condition1 to
                            ' Condition4.
                            If Not (.IsPSCCondition1Null) Then drNewPSCDataRow("Condition1") = .PSCCondition1 Else drNewPSCDataRow("Condition1") = 0
                            If Not (.IsPSCCondition2Null) Then drNewPSCDataRow("Condition2") = .PSCCondition2 Else drNewPSCDataRow("Condition2") = 0
                            If Not (.IsPSCCondition3Null) Then drNewPSCDataRow("Condition3") = .PSCCondition3 Else drNewPSCDataRow("Condition3") = 0
                            If Not (.IsPSCCondition4Null) Then drNewPSCDataRow("Condition4") = .PSCCondition4 Else drNewPSCDataRow("Condition4") = 0
                            If Not (.IsPSCCondition5Null) Then drNewPSCDataRow("Condition5") = .PSCCondition5 Else drNewPSCDataRow("Condition5") = 0
                            If Not (.IsPSCStatusNull) Then drNewPSCDataRow("Status") = .PSCStatus Else drNewPSCDataRow("Status") = 0

                            ' A missing or non-date PSCDateChanged falls back to today's date, so
                            ' DateChanged is never left null.
                            If Not (.IsPSCDateChangedNull) AndAlso IsDate(.PSCDateChanged) Then
                                drNewPSCDataRow("DateChanged") = .PSCDateChanged
                            Else : drNewPSCDataRow("DateChanged") = Date.Today
                            End If
                        End With
                    Else
                        'Use the Person row for info and not the Officers row
                        If Not (.IsDateAppointedNull) AndAlso IsDate(.DateAppointed) Then
                            drNewPSCDataRow("Notified") = CDate(.DateAppointed)
                        Else : drNewPSCDataRow("Notified") = DBNull.Value
                        End If
                        If Not (.IsDateLeftNull) AndAlso IsDate(.DateLeft) Then
                            drNewPSCDataRow("Ceased") = CDate(.DateLeft)
                        Else : drNewPSCDataRow("Ceased") = DBNull.Value
                        End If
                        If Not (.IsResigned_DateFiledNull) AndAlso IsDate(.Resigned_DateFiled) Then
                            drNewPSCDataRow("DateResignedFiled") = CDate(.Resigned_DateFiled)
                        Else : drNewPSCDataRow("DateResignedFiled") = DBNull.Value
                        End If

                        If Not (.IsOfficerAddressTypeNull) Then drNewPSCDataRow("OfficerAddressType") = .OfficerAddressType Else drNewPSCDataRow("OfficerAddressType") = DBNull.Value

                        If Not (.IsPSCCondition1Null) Then drNewPSCDataRow("Condition1") = .PSCCondition1 Else drNewPSCDataRow("Condition1") = 0
                        If Not (.IsPSCCondition2Null) Then drNewPSCDataRow("Condition2") = .PSCCondition2 Else drNewPSCDataRow("Condition2") = 0
                        If Not (.IsPSCCondition3Null) Then drNewPSCDataRow("Condition3") = .PSCCondition3 Else drNewPSCDataRow("Condition3") = 0
                        If Not (.IsPSCCondition4Null) Then drNewPSCDataRow("Condition4") = .PSCCondition4 Else drNewPSCDataRow("Condition4") = 0
                        If Not (.IsPSCCondition5Null) Then drNewPSCDataRow("Condition5") = .PSCCondition5 Else drNewPSCDataRow("Condition5") = 0
                        If Not (.IsPSCStatusNull) Then drNewPSCDataRow("Status") = .PSCStatus Else drNewPSCDataRow("Status") = 0

                        ' Same fallback as the officer branch: today's date when no usable
                        ' PSCDateChanged exists.
                        If Not (.IsPSCDateChangedNull) AndAlso IsDate(.PSCDateChanged) Then
                            drNewPSCDataRow("DateChanged") = .PSCDateChanged
                        Else : drNewPSCDataRow("DateChanged") = Date.Today
                        End If
                    End If
                End With
            End If

        Catch ex As Exception
            ' The message box is shown and the error is not rethrown, so the caller receives
            ' Nothing, just as when no table was obtained.
            drNewPSCDataRow = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error in Transform Database Read")
        End Try

        Return drNewPSCDataRow
    End Function

End Class
