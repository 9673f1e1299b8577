' Tracks the submission state of rows in PSC_ChangeLog and eLog_Header. It also reconciles them
' with Companies House results read from a History table. UpdateSubmissions drives the main path:
' GetUnsubmittedDetails collects the outstanding submission IDs, and
' GetCHHistoryRejectsErrorsAndAccepts supplies the outcomes. Each ID is then either stamped with
' its acceptance date by MakeSubmittedAccepted or cleared by RollbackRejectAndError, and
' UpdateELogHeaderDateCompleted closes the matching header. For rejected cs01 forms,
' RollBackLastARMadeUpto also restores the client's AR dates in ClientStore. The remaining shared
' functions look up officer keys, count, delete or date change-log rows, and share no state beyond
' the database. Most of them set a False or empty result in Catch and then rethrow, so callers see
' the exception rather than that value.
Imports System.Data.SqlClient
Imports ClientManager_DAL
Imports DAC_DAL
Partial Public Class clsPSCChangeManager

    ''' <summary>
    ''' Stamps today's date and SubmissionID on one company's change-log rows dated on or before
    ''' UptoDate. Only rows with no Submitted date and a null or empty SubmissionID are touched, so
    ''' a second call with a different ID does not overwrite rows already claimed by the first.
    ''' Returns True once the update runs; on failure the exception propagates.
    ''' </summary>
    Public Shared Function MarkAllSubmitted(ByVal ClientRefNo As Long, ByVal UptoDate As Date, ByVal SubmissionID As String) As Boolean
        MarkAllSubmitted = False

        Dim oParams(3) As Common.DbParameter
        Try
            Dim sSQL As String = "UPDATE [PSC_ChangeLog] SET [Submitted] = @TD, [SubmissionID] = @SD " _
                & "WHERE [DateChanged] <= @UT AND [CompanyKey] = @CREF AND [Submitted] Is Null AND ([SubmissionID] Is Null OR [SubmissionID]='')"

            oParams(0) = Dac.Parameter("@TD", Date.Today)
            oParams(1) = Dac.Parameter("@SD", SubmissionID)
            ' The cut-off is bound as a yyyy-MM-dd string, so any time of day on UptoDate is
            ' dropped before the comparison with DateChanged.
            oParams(2) = Dac.Parameter("@UT", Format(UptoDate, "yyyy-MM-dd"))
            oParams(3) = Dac.Parameter("@CREF", ClientRefNo)

            Dac.ExecNonQueryParam(sSQL, oParams)
            Return True

        Catch ex As Exception
            MarkAllSubmitted = False
            Throw
        End Try

    End Function

#Region "CH Submission Monitoring tasks"
    ''' <summary>
    ''' Matches on company, forename, surname and exact date of birth, and returns the OfficerKey of
    ''' the first row returned, or 0 when nothing matches. With no ORDER BY, which row comes first
    ''' among several matches is left to the database.
    ''' </summary>
    Public Shared Function Find_OfficerKeyInChangeLog(ByVal CompanyKey As Long, ByVal Forename As String, ByVal Surname As String, ByVal DOB As Date) As Long

        Find_OfficerKeyInChangeLog = 0

        Dim oParams(3) As Common.DbParameter
        Dim sSQL As String = "SELECT [OfficerKey] FROM [PSC_ChangeLog] WHERE [CompanyKey] = @CK AND [Forename] = @FN AND [Surname] = @SN AND [DateOfBirth] = @DB"
        oParams(0) = Dac.Parameter("@CK", CompanyKey)
        oParams(1) = Dac.Parameter("@FN", Forename)
        oParams(2) = Dac.Parameter("@SN", Surname)
        oParams(3) = Dac.Parameter("@DB", DOB)

        Dim oData As DataTable = Dac.ExecuteDataTable(sSQL, oParams)
        If Not oData Is Nothing Then
            If oData.Rows.Count > 0 Then
                ' Only the first row is read, and NzLong with a fallback of 0 handles a null
                ' OfficerKey.
                Find_OfficerKeyInChangeLog = NzLong(oData(0).Item("OfficerKey"), 0)
            End If
        End If
        oData = Nothing

    End Function

    ''' <summary>
    ''' Variant used when only the month and year of birth are known. A row matches if its full
    ''' DateOfBirth falls in that month and year, or if its separate DOBMonth and DOBYear columns
    ''' hold those values. For example, DOBMonth 3 matches a row born on any day of March in the
    ''' given year, whichever way the birth date was stored.
    ''' </summary>
    Public Shared Function Find_OfficerKeyInChangeLog(ByVal CompanyKey As Long, ByVal Forename As String, ByVal Surname As String, ByVal DOBMonth As Long, ByVal DOBYear As Long) As Long

        Find_OfficerKeyInChangeLog = 0

        Dim oParams(6) As Common.DbParameter
        Dim sSQL As String = "SELECT [OfficerKey] FROM [PSC_ChangeLog] WHERE [CompanyKey] = @CK AND [Forename] = @FN AND [Surname] = @SN " _
            & "AND ((Month([DateOfBirth]) = @DBM AND Year([DateOfBirth]) = @DBY) OR ([DOBMonth] = @DBM1 AND [DOBYear] = @DBY1))"

        oParams(0) = Dac.Parameter("@CK", CompanyKey)
        oParams(1) = Dac.Parameter("@FN", Forename)
        oParams(2) = Dac.Parameter("@SN", Surname)
        oParams(3) = Dac.Parameter("@DBM", DOBMonth)
        oParams(4) = Dac.Parameter("@DBY", DOBYear)
        ' The two OR alternatives use separate placeholders, so the same month and year are bound
        ' a second time under new names.
        oParams(5) = Dac.Parameter("@DBM1", DOBMonth)
        oParams(6) = Dac.Parameter("@DBY1", DOBYear)

        Dim oData As DataTable = Dac.ExecuteDataTable(sSQL, oParams)
        If Not oData Is Nothing Then
            If oData.Rows.Count > 0 Then
                Find_OfficerKeyInChangeLog = NzLong(oData(0).Item("OfficerKey"), 0)
            End If
        End If
        oData = Nothing

    End Function

    '==============================================================================================================================================
    'PSC\PersonsWithSignificantControl\Unidentified - These are controled in a different way
    '==============================================================================================================================================
    Public Shared Function Find_OfficerKeyInChangeLog(ByVal CompanyKey As Long, ByVal Name As String) As Long

        ' Variant for rows identified by a single Name, matched only within the given company;
        ' forename, surname and birth date play no part here.
        Find_OfficerKeyInChangeLog = 0
        Dim oParams(1) As Common.DbParameter
        Dim sSQL As String = "SELECT [OfficerKey] FROM [PSC_ChangeLog] WHERE [CompanyKey] = @CK AND [Name] = @NM"

        oParams(0) = Dac.Parameter("@CK", CompanyKey)
        oParams(1) = Dac.Parameter("@NM", Name)

        Dim oData As DataTable = Dac.ExecuteDataTable(sSQL, oParams)
        If Not oData Is Nothing Then
            If oData.Rows.Count > 0 Then
                Find_OfficerKeyInChangeLog = NzLong(oData(0).Item("OfficerKey"), 0)
            End If
        End If
        oData = Nothing

    End Function
    '==============================================================================================================================================
    'PSC\PersonsWithSignificantControl\Unidentified - These are controled in a different way END
    '==============================================================================================================================================

    Public Shared Function CountUnsubmittedUnidentifiedStatementsNowAPSC(ByVal CompanyKey As Long) As Long
        ' Counts the company's unsubmitted rows of row type 3 with PersonKey 0, status 49 and a
        ' positive OfficerKey. The next function is identical except that it requires OfficerKey =
        ' 0.
        Dim sSQL As String = "SELECT Count(*) AS [CR] FROM [PSC_ChangeLog] WHERE [CompanyKey] = @CK AND [PSCRowType] = 3 " _
            & "AND [OfficerKey] > 0 AND [PersonKey] = 0 AND [Status] = 49 AND Submitted Is Null"

        ' =================================================
        'IMPORTANT. The status of 49 and 57 definitely 
        ' the actuall meaning can be changed by the user
        ' Status 57 should remain untouched but could be 
        ' either. Issuing a 'clear down' changes the
        ' status to 49.
        ' =================================================

        Dim oParams(0) As Common.DbParameter
        oParams(0) = Dac.Parameter("@CK", CompanyKey)

        ' The scalar Count passes through NzLong with a fallback of 0.
        Return NzLong(Dac.ExecScalar(sSQL, oParams), 0)
    End Function
    ''' <summary>
    ''' Same filter as CountUnsubmittedUnidentifiedStatementsNowAPSC but restricted to rows with
    ''' OfficerKey = 0. The two counts never overlap, because the OfficerKey tests exclude each
    ''' other.
    ''' </summary>
    Public Shared Function CountUnsubmittedUnidentifiedStatementNowWithdrawn(ByVal CompanyKey As Long) As Long
        Dim sSQL As String = "SELECT Count(*) AS [CR] FROM [PSC_ChangeLog] WHERE [CompanyKey] = @CK AND [PSCRowType] = 3 " _
            & "AND [OfficerKey] = 0 AND [PersonKey] = 0 AND [Status] = 49 AND Submitted Is Null"
        ' =================================================
        'IMPORTANT. The status of 49 and 57 definitely 
        ' the actuall meaning can be changed by the user
        ' Status 57 should remain untouched but could be 
        ' either. Issuing a 'clear down' changes the
        ' status to 49.
        ' =================================================
        Dim oParams(0) As Common.DbParameter
        oParams(0) = Dac.Parameter("@CK", CompanyKey)
        Return NzLong(Dac.ExecScalar(sSQL, oParams), 0)
    End Function
    ''' <summary>
    ''' Drops the OfficerKey test used by the two counts above, so its result covers both of them.
    ''' For example, 2 rows with a positive key and 3 with key 0 give at least 5 here, plus any rows
    ''' whose OfficerKey is negative.
    ''' </summary>
    Public Shared Function CountProcessedUnidentifieds(ByVal CompanyKey As Long) As Long
        Dim bTotal As Long = 0
        Dim oParams(0) As Common.DbParameter
        Dim sSQL As String = "SELECT Count(*) AS [CR] FROM [PSC_ChangeLog] WHERE [CompanyKey] = @CK AND [PSCRowType] = 3 " _
            & "AND [PersonKey] = 0 AND [Status] = 49 AND Submitted Is Null"
        ' =================================================
        'IMPORTANT. The status of 49 and 57 definitely 
        ' the actuall meaning can be changed by the user
        ' Status 57 should remain untouched but could be 
        ' either. Issuing a 'clear down' changes the
        ' status to 49.
        ' =================================================

        oParams(0) = Dac.Parameter("@CK", CompanyKey)
        ' Zero is returned when the company has no matching rows.
        bTotal = NzLong(Dac.ExecScalar(sSQL, oParams), 0)

        '================================================
        ' Don't comment this out in the future 
        '================================================
        Return bTotal

    End Function

    ''' <summary>
    ''' Looks for a row-type-7 change-log row with the same company, officer and person keys as pRow
    ''' and a Submitted value exactly equal to pSubmittedDate. Returns its RefNo, or 0 when there is
    ''' none. pRow must contain CompanyKey, OfficerKey and PersonKey columns, since DataRow.Item
    ''' throws for an unknown column name.
    ''' </summary>
    Public Shared Function CompaniesHouseRowExistsInChangeLog(ByVal pSubmittedDate As DateTime, ByVal pRow As DataRow) As Long

        CompaniesHouseRowExistsInChangeLog = 0

        Dim oParams(4) As Common.DbParameter
        Dim sSQL As String = "SELECT [RefNo] " _
                           & "FROM [PSC_ChangeLog] " _
                           & "WHERE [CompanyKey] = @CK AND [OfficerKey] = @OK AND [PersonKey] = @PK AND [PSCRowType] = @CHRT AND [Submitted] = @SD"
        ' Null keys in pRow become 0 through NzLong, so they are compared as 0 rather than as
        ' NULL.
        oParams(0) = Dac.Parameter("@CK", NzLong(pRow.Item("CompanyKey"), 0))
        oParams(1) = Dac.Parameter("@OK", NzLong(pRow.Item("OfficerKey"), 0))
        oParams(2) = Dac.Parameter("@PK", NzLong(pRow.Item("PersonKey"), 0))
        oParams(3) = Dac.Parameter("@CHRT", 7L)
        ' Equality on the date means any time component in pSubmittedDate must match the stored
        ' value exactly.
        oParams(4) = Dac.Parameter("@SD", pSubmittedDate)

        Dim oData As DataRow = Dac.ExecuteFirstDataRow(sSQL, oParams)
        If oData IsNot Nothing Then
            CompaniesHouseRowExistsInChangeLog = NzLong(oData.Item("RefNo"), 0)
        End If
        oData = Nothing

    End Function

    ''' <summary>
    ''' Builds the list of outstanding work, one row per distinct submission ID and company. The
    ''' first half takes change-log rows not yet submitted whose ID is set and is not 'POST'. The
    ''' second half adds confirmation-statement headers in eLog_Header that have a submission number
    ''' but no DateCompleted. UNION removes duplicates, so an ID present in both halves with the
    ''' same company appears once.
    ''' </summary>
    Public Shared Function GetUnsubmittedDetails() As DataTable
        GetUnsubmittedDetails = Nothing
        Dim sSQL As String = "SELECT [SubmissionID],[CompanyKey] FROM [PSC_ChangeLog] WHERE [SubmissionID] Is Not Null AND [SubmissionID] <> 'POST' AND [Submitted] Is Null GROUP BY [SubmissionID],[CompanyKey] "
        sSQL += "UNION "
        sSQL += "SELECT [SubmissionNo] AS [SubmissionID], [Client_ID] AS [CompanyKey] FROM [eLog_Header] WHERE [ClassName] = 'ConfirmationStatement' AND [SubmissionNo] Is Not Null AND [DateCompleted] Is Null GROUP BY [SubmissionNo],[Client_ID]"

        Try
            GetUnsubmittedDetails = Dac.ExecuteDataTable(sSQL)

        Catch ex As Exception
            GetUnsubmittedDetails = Nothing
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Deletes unsubmitted change-log rows that have a nonzero OfficerKey and a row type other than
    ''' 7 but no submission ID. With no As clause, the Boolean result is returned as Object.
    ''' </summary>
    Public Shared Function DeleteUnsubmittedSubmissionfromlog()
        Dim bResult As Boolean = False
        'delete rows with no submissionID and an Officer key
        Dim sSQL2 As String = "Delete from [PSC_ChangeLog] where ([SubmissionID] Is null or [submissionId] = '') and OfficerKey <> 0 and PSCRowType <> 7 and [Submitted] Is Null"

        Try
            Dac.ExecNonQuery(sSQL2)
            bResult = True

        Catch ex As Exception
            bResult = False
            Throw
        End Try

        Return bResult
    End Function

    ''' <summary>
    ''' Reconciles every outstanding submission against History. Accepted ones get their acceptance
    ''' date, and rejected or errored ones are reset and, for cs01 forms, have the client's AR dates
    ''' rolled back. Each processed submission then has its eLog_Header row completed. Returns True
    ''' when no outstanding IDs or no history rows exist, because the loop is simply skipped.
    ''' </summary>
    Public Shared Function UpdateSubmissions() As Boolean
        Dim bResult As Boolean = False

        ' Need to process the following
        '   Unique Submissions
        '   Join to History based on Submission
        '   Accept - set all lines in submission to submitted using submitted date
        '   Reject/Error - set all lines in submission to unsubmitted
        '   Update ELogHeader - set DateCompleted to Today if an Accept Submission has been received  
        Dim oView As New DataView
        Try
            Dim oSources As DataTable = GetUnsubmittedDetails()
            If Not oSources Is Nothing Then
                If oSources.Rows.Count > 0 Then
                    ' Obtain History table to compare to PSC_Changelog table   
                    Dim oHistory As DataTable = GetCHHistoryRejectsErrorsAndAccepts()
                    If Not oHistory Is Nothing Then
                        If oHistory.Rows.Count > 0 Then
                            ' The History table is loaded once and attached to a single DataView;
                            ' each submission only changes the RowFilter, so History is not
                            ' queried again inside the loop.
                            oHistory.TableName = "History"
                            oView.Table = oHistory

                            Dim sSUID As String = String.Empty
                            Dim sFilterExp As String = String.Empty
                            Dim dAccept As DateTime

                            For Each oRw As DataRow In oSources.Rows
                                sSUID = NzString(oRw.Item("SubmissionID"), "")
                                If Not String.IsNullOrEmpty(sSUID) Then
                                    ' Matches History's CosecSubNo column against the ID in single
                                    ' quotes, and ToTable copies the matching rows into a new
                                    ' table.
                                    sFilterExp = String.Format("CosecSubNo = '{0}'", sSUID)
                                    oView.RowFilter = sFilterExp
                                    Dim oSub As DataTable = oView.ToTable()
                                    If Not oSub Is Nothing Then
                                        If oSub.Rows.Count > 0 Then
                                            ' All rows in subission will have same acceptance
                                            ' This is the acceptance date
                                            Dim [oR] As DataRow = oSub(0)
                                            ' SubType is trimmed and lower-cased before the
                                            ' comparison. History is already restricted to reject,
                                            ' accept or error, so every non-accept row takes the
                                            ' rollback branch.
                                            If NzString([oR].Item("SubType"), "").ToLower.Trim = "accept" Then
                                                ' A null DATE becomes DateTime.MinValue, and in that
                                                ' case nothing is updated and the header stays open.
                                                ' The same submission is therefore picked up again
                                                ' on the next run.
                                                dAccept = NzDate([oR].Item("DATE"), DateTime.MinValue).Value

                                                If dAccept <> DateTime.MinValue Then

                                                    ' Need to mark submitted
                                                    MakeSubmittedAccepted(sSUID, dAccept)

                                                    ' The change-log rows are stamped before the header
                                                    ' is completed, so that completion is recorded only
                                                    ' after the rows carry their acceptance date.
                                                    UpdateELogHeaderDateCompleted(sSUID)

                                                End If

                                            Else
                                                ' Need to mark PSC_Changelog rows as unsubmitted

                                                ' Before we do that, if this is an AR filing rollback the ClientStore.Next_AR_MadeUpTo and Next_AR_Due
                                                Dim nCompanyKey As Long = CLng(oRw.Item("CompanyKey"))
                                                Dim sFormName As String = NzString([oR].Item("Form_name"), "").ToLower.Trim
                                                ' The form name is trimmed and lower-cased first, so
                                                ' a name starting "CS01" also qualifies. The AR
                                                ' rollback needs both a nonzero company key and a
                                                ' registration number.
                                                If sFormName.Length >= 4 AndAlso sFormName.StartsWith("cs01") AndAlso nCompanyKey <> 0 Then
                                                    'Make sure that the ClientStore is rolled back to pre AR
                                                    Dim sRegisteredNo As String = NzString([oR].Item("RegistrationNo"), "")
                                                    If Not String.IsNullOrEmpty(sRegisteredNo) Then

                                                        ' Runs before the change-log rows are reset, and
                                                        ' uses the RegistrationNo from the History row, not
                                                        ' from ClientStore.
                                                        RollBackLastARMadeUpto(nCompanyKey, sRegisteredNo)

                                                    End If
                                                End If
                                                ' Clearing Submitted and SubmissionID makes these
                                                ' rows eligible again for MarkAllSubmitted.
                                                RollbackRejectAndError(sSUID)
                                                ' Need to complete the entry in eLog_Header
                                                UpdateELogHeaderDateCompleted(sSUID)

                                            End If

                                        End If

                                    End If

                                End If

                            Next

                        End If

                    End If

                End If

            End If

            ' Managed to get there
            Return True

        Catch ex As Exception
            ' Any failure inside the loop stops processing of the remaining submissions, and the
            ' exception is rethrown.
            UpdateSubmissions = False
            Throw
        End Try

    End Function

    Public Shared Function DeleteCommitsfromlog() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' Resets Submitted and SubmissionID on every change-log row carrying the submission ID,
    ''' whatever its OfficerKey.
    ''' </summary>
    Public Shared Function RollbackRejectAndError(ByVal pSubmissionID As String) As Boolean
        RollbackRejectAndError = False


        'This will be called for an 'Unaccepted'
        'Rollback of a submission
        'Reject or error
        'Not only if the code value is 4
        'but rather if the sSubType = 'reject' or 'error'
        Dim sSQL As String = "UPDATE [PSC_ChangeLog] AS C SET C.[Submitted] = NULL, C.[SubmissionID] = NULL WHERE C.[SubmissionID] = @SUID"

        Dim oParams(0) As Common.DbParameter
        Try
            oParams(0) = Dac.Parameter("@SUID", pSubmissionID)
            Dac.ExecNonQueryParam(sSQL, oParams)
            Return True

        Catch ex As Exception
            RollbackRejectAndError = False
            Throw
        End Try

    End Function
    ''' <summary>
    ''' Same reset as RollbackRejectAndError, but only for rows with officerkey = 0, as used for
    ''' statements.
    ''' </summary>
    Public Shared Function RollbackRejectForStatement(ByVal pSubmissionID As String) As Boolean
        RollbackRejectForStatement = False
        ' Statement doesn't have an officer Key
        Dim sSQL As String = "UPDATE [PSC_ChangeLog] AS C SET C.[Submitted] = NULL, C.[SubmissionID] = NULL WHERE C.[SubmissionID] = @SUID AND officerkey = 0"

        Dim oParams(0) As Common.DbParameter
        Try
            oParams(0) = Dac.Parameter("@SUID", pSubmissionID)
            Dac.ExecNonQueryParam(sSQL, oParams)
            Return True

        Catch ex As Exception
            RollbackRejectForStatement = False
            Throw
        End Try

    End Function

    ''' <summary>
    ''' Deletes the rows of a submission that have a nonzero OfficerKey. Together with
    ''' RollbackRejectForStatement, officer rows are removed while statement rows are reset for
    ''' resubmission.
    ''' </summary>
    Public Shared Function DeleteSubmissionfromlog(ByVal pSubmissionID As String) As Boolean
        DeleteSubmissionfromlog = False

        'This will be called for an 'Unaccepted'
        'Rollback of a submission
        'Reject or error
        'Not only if the code value is 4
        'but rather if the sSubType = 'reject' or 'error'
        Dim sSQL As String = "Delete from [PSC_ChangeLog] where [SubmissionID] = @SUID And OfficerKey <> 0"

        Dim oParams(0) As Common.DbParameter
        Try
            oParams(0) = Dac.Parameter("@SUID", pSubmissionID)
            Dac.ExecNonQueryParam(sSQL, oParams)
            Return True

        Catch ex As Exception
            DeleteSubmissionfromlog = False
            Throw
        End Try


    End Function

    ''' <summary>
    ''' Sets Submitted to the acceptance date on every row with the submission ID. Returns True only
    ''' when at least one row changed; with no matching rows it returns False. That is the case for
    ''' IDs that exist only in eLog_Header, and UpdateSubmissions ignores the result.
    ''' </summary>
    Public Shared Function MakeSubmittedAccepted(ByVal pSubmissionID As String, ByVal pSubmittedDate As DateTime) As Boolean
        MakeSubmittedAccepted = False

        Dim sSQL As String = "UPDATE [PSC_ChangeLog] SET [Submitted] = @SD WHERE [SubmissionID] = @SUID"
        Dim oParams(1) As Common.DbParameter
        Try
            oParams(0) = Dac.Parameter("@SD", pSubmittedDate)
            oParams(1) = Dac.Parameter("@SUID", pSubmissionID)
            Dim bTotal As Long = Dac.ExecNonQueryParam(sSQL, oParams)
            If bTotal <> 0 Then Return True

        Catch ex As Exception
            MakeSubmittedAccepted = False
            Throw
        End Try

    End Function

    ''' <summary>
    ''' Same two sources as GetUnsubmittedDetails, but returns only the distinct submission numbers
    ''' without their company keys.
    ''' </summary>
    Public Shared Function GetUnsubmittedSubmissionNumbers() As DataTable
        GetUnsubmittedSubmissionNumbers = Nothing
        Dim sSQL As String = "SELECT [SubmissionID] FROM [PSC_ChangeLog] WHERE [SubmissionID] Is Not Null AND [SubmissionID] <> 'POST' AND [Submitted] Is Null GROUP BY [SubmissionID] "
        sSQL += "UNION "
        sSQL += "SELECT [SubmissionNo] AS [SubmissionID] FROM [eLog_Header] WHERE [ClassName] = 'ConfirmationStatement' AND [SubmissionNo] Is Not Null AND [DateCompleted] Is Null GROUP BY [SubmissionNo]"

        Try
            GetUnsubmittedSubmissionNumbers = Dac.ExecuteDataTable(sSQL)
        Catch ex As Exception
            GetUnsubmittedSubmissionNumbers = Nothing
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Reads outcome rows through DacHistory instead of Dac, keeping those with Cosec = -1 and
    ''' SubType reject, accept or error. SELECT * is needed because UpdateSubmissions reads
    ''' CosecSubNo, SubType, DATE, Form_name and RegistrationNo from these rows.
    ''' </summary>
    Public Shared Function GetCHHistoryRejectsErrorsAndAccepts() As DataTable
        '
        ' Reject       0x0024 Reject 0x0004 - from change log    
        ' Error                     0x0002 
        ' Accept       0x0081                     1 (COSEC)
        ' 
        GetCHHistoryRejectsErrorsAndAccepts = Nothing
        Dim sSQL As String = "SELECT * FROM [History] WHERE [Cosec] = -1 AND [SubType] IN ('reject','accept','error')"

        Try
            GetCHHistoryRejectsErrorsAndAccepts = DacHistory.ExecDataTable(sSQL)
        Catch ex As Exception
            GetCHHistoryRejectsErrorsAndAccepts = Nothing
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Marks today as DateCompleted on every eLog_Header row with this submission number. This
    ''' removes them from the second half of the outstanding-submission queries, after both
    ''' acceptance and rollback.
    ''' </summary>
    Public Shared Function UpdateELogHeaderDateCompleted(ByVal SubmissionNo As String) As Boolean
        UpdateELogHeaderDateCompleted = False


        'reject and accept
        'Update DateCompleted where SubmissionNo Is submissionID
        Dim sSQL As String = "UPDATE [eLog_Header] SET [DateCompleted] = @DC WHERE [SubmissionNo] = @SN"
        Dim oParams(1) As Common.DbParameter

        Try
            oParams(0) = Dac.Parameter("@DC", Date.Today)
            oParams(1) = Dac.Parameter("@SN", SubmissionNo)
            Dac.ExecNonQueryParam(sSQL, oParams)
            Return True

        Catch ex As Exception
            UpdateELogHeaderDateCompleted = False
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Returns the client's PreviousLCSMUT. A DateTime initialised with Nothing is
    ''' DateTime.MinValue, so a missing client and a null column both give MinValue.
    ''' </summary>
    Public Shared Function GetPreviousARMadeUpToDate(ByVal pClientRefNo As Long) As DateTime

        Dim sSQL As String = "SELECT [PreviousLCSMUT] FROM [ClientStore] WHERE [RefNo] = @RF"
        Dim oParams(0) As Common.DbParameter
        Dim row As DataRow
        Dim dLastPreviousMadeUpTo As DateTime = Nothing
        oParams(0) = Dac.Parameter("@RF", pClientRefNo)

        Try
            row = Dac.ExecuteFirstDataRow(sSQL, oParams)
            If row IsNot Nothing Then
                dLastPreviousMadeUpTo = NzDate(row.Item("PreviousLCSMUT"), DateTime.MinValue).Value
            End If
        Catch ex As Exception
            Throw
        End Try

        Return dLastPreviousMadeUpTo
    End Function

    ''' <summary>
    ''' Restores a client's AR dates from PreviousLCSMUT, but only when the ClientStore row matches
    ''' both RefNo and RegisteredNo. The previous date must also be set and differ from
    ''' Last_AR_MadeUpTo, so a second call after a rollback changes nothing. Returns True whether or
    ''' not anything was rolled back.
    ''' </summary>
    Private Shared Function RollBackLastARMadeUpto(ByVal pClientRefNo As Long, ByVal sRegisteredNo As String) As Boolean
        Dim oRow As DataRow
        Dim oParams(1) As Common.DbParameter
        Dim oUpdateParams(3) As Common.DbParameter
        Dim dPreviousMadeUpTo As DateTime
        Dim dLastMadeUpTo As DateTime
        Dim dNextMadeUpTo As DateTime
        Dim dNextDue As DateTime

        Try
            Dim sSQL As String = "SELECT [Last_AR_MadeUpTo], [PreviousLCSMUT] FROM [ClientStore] WHERE [RefNo] = @RF and [RegisteredNo] = @REGNO"
            oParams(0) = Dac.Parameter("@RF", pClientRefNo)
            oParams(1) = Dac.Parameter("@REGNO", sRegisteredNo)
            oRow = Dac.ExecuteFirstDataRow(sSQL, oParams)
            If oRow IsNot Nothing Then
                dPreviousMadeUpTo = NzDate(oRow.Item("PreviousLCSMUT"), DateTime.MinValue).Value
                dLastMadeUpTo = NzDate(oRow.Item("Last_AR_MadeUpTo"), DateTime.MinValue).Value
                If dPreviousMadeUpTo <> DateTime.MinValue AndAlso dPreviousMadeUpTo <> dLastMadeUpTo Then
                    ' Roll back to the previous made up date
                    dLastMadeUpTo = dPreviousMadeUpTo
                    ' The next made-up date is one year after the restored date, and the due date
                    ' is 14 days after that. AddYears moves a 29 February to the 28th in a
                    ' non-leap year.
                    dNextMadeUpTo = dLastMadeUpTo.AddYears(1)
                    dNextDue = dNextMadeUpTo.AddDays(14)
                    ' Caps a February due date at the 28th. For example, a next made-up date of 15
                    ' February in a leap year gives a due date of 29 February, which becomes the
                    ' 28th.
                    If DateAndTime.Day(dNextDue) > 28 AndAlso Month(dNextDue) = 2 Then
                        dNextDue = New DateTime(Year(dNextDue), Month(dNextDue), 28)
                    End If

                    ' The three dates are written as yyyy-MM-dd strings, and the update filters on
                    ' RefNo alone.
                    oUpdateParams(0) = Dac.Parameter("@LAR", Format(dLastMadeUpTo, "yyyy-MM-dd"))
                    oUpdateParams(1) = Dac.Parameter("@NAR", Format(dNextMadeUpTo, "yyyy-MM-dd"))
                    oUpdateParams(2) = Dac.Parameter("@DAR", Format(dNextDue, "yyyy-MM-dd"))
                    oUpdateParams(3) = Dac.Parameter("@RNO", pClientRefNo)
                    Dac.ExecNonQueryParam("UPDATE [ClientStore] SET [Last_AR_MadeUpTo] = @LAR, [Next_AR_MadeUpTo] = @NAR, [Next_AR_Due] = @DAR WHERE [RefNo] = @RNO", oUpdateParams)

                    ' Once ClientStore is updated, the current CoSec service's fixed deadlines are
                    ' reverted using the new next made-up date; this step is skipped when the
                    ' client has no current service.
                    Dim oService As clsService = clsServiceManager.GetCurrentCoSecService(pClientRefNo)
                    If oService IsNot Nothing Then
                        clsServiceManager.RevertCosecServiceFixedDeadlines(oService, dNextMadeUpTo)
                    End If
                End If
            End If
            Return True

        Catch ex As Exception
            RollBackLastARMadeUpto = False
            Throw
        End Try

    End Function

    ''' <summary>
    ''' Looks up the ClientStore RefNo for a registered number. Returns 0 when no row matches or its
    ''' RefNo is null; with several matches, only the first returned row counts.
    ''' </summary>
    Private Shared Function GetClientRefnoFromRegistrationNumber(ByVal pRegistrationNumber As String) As Long
        Dim oParams(0) As Common.DbParameter
        Dim nRefNo As Long

        Try
            Dim sSQL As String = "SELECT [RefNo] FROM [ClientStore] WHERE [RegisteredNo] = @REGNO"
            oParams(0) = Dac.Parameter("@REGNO", pRegistrationNumber)
            Dim oData As DataRow = Dac.ExecuteFirstDataRow(sSQL, oParams)
            If oData IsNot Nothing Then
                nRefNo = NzLong(oData.Item("RefNo"), 0)
            End If

        Catch ex As Exception
            nRefNo = 0
            Throw
        End Try

        Return nRefNo
    End Function

    ''' <summary>
    ''' Deletes the single change-log row with this RefNo; it returns True even when no row matched.
    ''' </summary>
    Public Shared Function DeleteChangeLogEntry(ByVal pRefNo As Long) As Boolean
        DeleteChangeLogEntry = False

        Dim sSQL As String = "DELETE FROM [PSC_ChangeLog] WHERE [RefNo] = @RF"
        Dim oParams(0) As Common.DbParameter
        Try
            oParams(0) = Dac.Parameter("@RF", pRefNo)
            Dac.ExecNonQueryParam(sSQL, oParams)
            Return True

        Catch ex As Exception
            DeleteChangeLogEntry = False
            Throw
        End Try

    End Function

    ''' <summary>
    ''' Deletes every change-log row for the officer, across all companies, since no company filter
    ''' is applied.
    ''' </summary>
    Public Shared Function DeleteChangeLog(ByVal pOfficerKey As Long) As Boolean
        DeleteChangeLog = False

        Dim sSQL As String = "DELETE FROM [PSC_ChangeLog] WHERE [OfficerKey] = @OK"
        Dim oParams(0) As Common.DbParameter
        Try
            oParams(0) = Dac.Parameter("@OK", pOfficerKey)
            Dac.ExecNonQueryParam(sSQL, oParams)
            Return True

        Catch ex As Exception
            DeleteChangeLog = False
            Throw
        End Try

    End Function

    ''' <summary>
    ''' Finds an officer's latest relevant date through three queries, each used only when the one
    ''' before found nothing. The first is the maximum Ceased date, the second the maximum
    ''' DateChanged on non-notification rows, and the third the maximum Notified on notification
    ''' rows. Returns DateTime.MinValue when all three are empty.
    ''' </summary>
    Public Shared Function PSCMaximumCommitedDate(ByVal pOfficerKey As Long) As DateTime
        Dim dResult As DateTime = DateTime.MinValue

        ' The Long key is formatted straight into the SQL, so no parameter array is passed.
        Dim sSQL As String = String.Format("SELECT MAX([Ceased]) AS [MC] FROM [PSC_ChangeLog] WHERE [OfficerKey] = {0} AND [Ceased] Is Not Null", pOfficerKey)
        Dim oData As DataRow
        Try
            oData = Dac.ExecuteFirstDataRow(sSQL, Nothing)
            If oData IsNot Nothing Then
                dResult = NzDate(oData.Item("MC"), DateTime.MinValue).Value
            End If

        Catch ex As Exception
            dResult = DateTime.MinValue
            Throw
        End Try

        Try
            If dResult = DateTime.MinValue Then
                ' Rows whose NotificationRow is 0 or null count as ordinary changes here, and the
                ' -1 rows are handled by the third query.
                sSQL = String.Format("SELECT Max([DateChanged]) AS MDC FROM [PSC_ChangeLog] WHERE [OfficerKey] = {0} AND ([NotificationRow] = 0 OR [NotificationRow] Is Null)", pOfficerKey)
                oData = Dac.ExecuteFirstDataRow(sSQL, Nothing)
                If oData IsNot Nothing Then
                    dResult = NzDate(oData.Item("MDC"), DateTime.MinValue).Value
                End If
            End If

        Catch ex As Exception
            dResult = DateTime.MinValue
            Throw
        End Try

        Try
            If dResult = DateTime.MinValue Then
                sSQL = String.Format("SELECT Max([Notified]) AS MN FROM [PSC_ChangeLog] WHERE [OfficerKey] = {0} AND [NotificationRow] = -1", pOfficerKey)
                oData = Dac.ExecuteFirstDataRow(sSQL, Nothing)
                If oData IsNot Nothing Then
                    dResult = NzDate(oData.Item("MN"), DateTime.MinValue).Value
                End If
            End If

        Catch ex As Exception
            dResult = DateTime.MinValue
            Throw
        End Try

        Return dResult
    End Function

    ''' <summary>
    ''' Returns the latest DateChanged across all of a company's change-log rows, submitted or not,
    ''' and DateTime.MinValue when the company has none.
    ''' </summary>
    Public Shared Function CompanyMaximumCommitedDate(ByVal pCompanyKey As Long) As DateTime
        Dim dResult As DateTime = DateTime.MinValue

        Dim sSQL As String = "SELECT MAX([DateChanged]) AS [MDC] FROM [PSC_ChangeLog] WHERE [CompanyKey] = @CK"
        Dim oParams(0) As Common.DbParameter
        oParams(0) = Dac.Parameter("@CK", pCompanyKey)
        Try
            Dim oData As DataRow = Dac.ExecuteFirstDataRow(sSQL, oParams)
            If oData IsNot Nothing Then
                dResult = NzDate(oData.Item("MDC"), DateTime.MinValue).Value
            End If

        Catch ex As Exception
            dResult = DateTime.MinValue
            Throw
        End Try

        Return dResult
    End Function

#End Region

End Class
