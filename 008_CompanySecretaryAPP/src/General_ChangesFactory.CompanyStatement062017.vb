' Turns a company's PSC statement history into filing data and form actions for statement
' notifications (PSC08/LLPSC08) and statement withdrawals (PSC09/LLPSC09).
' ProcessCompanyStatement062017 walks the change history in order, keeping the last statement
' status and the last two notified rows, so that a status change yields a withdrawal of the old
' statement and a notification of the new one. ProcessEntityPSCStatements062017 instead merges
' notification and withdrawal rows by date and emits one form action per unsubmitted company-level
' row. Both pass row pairs to AddStatementsFields062017 to build the changes dictionary, wrap it
' in PSCData, and attach company fields through AddCompanyFields. PSCGetWhatChangedStatement and
' CreateStatementAsWell build the same kind of dictionary and form choice for a single row.
Imports CompanySecretary_APP.CHFiler
Imports CompanySecretary_APP.General
Imports CompanySecretary_APP.General_Changes

Partial Public Class General_ChangesFactory


    ''' <summary>
    ''' The result is delivered through ChangesIN_OUT, which is replaced by a new dictionary only
    ''' when the row is not Nothing. For a Nothing row the caller's dictionary is left as it was.
    ''' The function body has no Return statement, so its own return value is Nothing.
    ''' </summary>
    Public Function PSCGetWhatChangedStatement(ByVal pOur_PSCData As DataRow, ByVal istatus As Integer, ByRef ChangesIN_OUT As Dictionary(Of String, Object), ByVal pIsHuman As Boolean, ByRef chTicked As ClientManager_BLL.CHFlags, ByVal bStatementonly As Boolean)
        Dim bChangesAsWell As Boolean = False
        If Not pOur_PSCData Is Nothing Then
            ChangesIN_OUT = New Dictionary(Of String, Object)
            With ChangesIN_OUT
                ' The key is stored as False, and the local flag is then set True. As a result the
                ' key-copying block below always runs, while the dictionary still reports
                ' ChangesAsWell = False.
                .Add("ChangesAsWell", bChangesAsWell)
                bChangesAsWell = True

                .Add("Status", istatus)
                ' Status values not listed here add no Statement or StatementType key, but the
                ' status and the key fields below are still recorded.
                Select Case istatus
                    Case ClientManager_BLL.General_StatusType.PSC_StatementNotification
                        .Add("Statement", ClientManager_BLL.clsConditionManager.GetCHShortStatement(ClientManager_BLL.FilingType.Notification_of_a_PSC_Statement, True))
                        .Add("StatementType", "Statement")

                    Case ClientManager_BLL.General_StatusType.PSC_StatementWithdrawal
                        .Add("Statement", ClientManager_BLL.clsConditionManager.GetCHShortStatement(ClientManager_BLL.FilingType.PSC_Statement_Withdrawal, True))
                        .Add("StatementType", "Statement")

                    ' A linked statement names the PSC it links to. A human PSC is identified by
                    ' title, forename, surname and date of birth (Date.MinValue when null); a
                    ' non-human PSC is identified by Name only.
                    Case ClientManager_BLL.General_StatusType.PSC_StatementNotificationLinked
                        .Add("Statement", ClientManager_BLL.clsConditionManager.GetCHShortStatement(ClientManager_BLL.FilingType.Notification_of_a_linked_PSC_Statement, True))
                        If pIsHuman Then
                            .Add("LinkedTitle", ClientManager_BLL.GlobalFunctions.NzString(pOur_PSCData("Title"), ""))
                            .Add("LinkedForename", ClientManager_BLL.GlobalFunctions.NzString(pOur_PSCData("Forename"), ""))
                            .Add("LinkedSurname", ClientManager_BLL.GlobalFunctions.NzString(pOur_PSCData("Surname"), ""))
                            .Add("LinkedDateOfBirth", ClientManager_BLL.GlobalFunctions.NzDate(pOur_PSCData("DateOfBirth"), Date.MinValue))
                        Else
                            .Add("LinkedName", ClientManager_BLL.GlobalFunctions.NzString(pOur_PSCData("Name"), ""))
                        End If

                        .Add("StatementType", "Linked")

                    ' Both cessation statuses share the ceasing-to-be-a-PSC statement text.
                    Case ClientManager_BLL.General_StatusType.PSC_StatementNotificationCESSATION, ClientManager_BLL.General_StatusType.PSC_StatementWithdrawalCESSATION
                        .Add("Statement", ClientManager_BLL.clsConditionManager.GetCHShortStatement(ClientManager_BLL.FilingType.Ceasing_to_be_a_PSC_Statement, True))
                        .Add("StatementType", "Statement")


                End Select
                ' ChangesAsWell was added at the top of the dictionary, so this check finds the
                ' key and adds nothing.
                If Not .ContainsKey("ChangesAsWell") Then .Add("ChangesAsWell", bChangesAsWell)

                If bChangesAsWell Then
                    ' Null keys are stored as 0 rather than DBNull, so readers can cast them
                    ' straight to Long.
                    .Add("CompanyKey", ClientManager_BLL.GlobalFunctions.NzLong(pOur_PSCData("CompanyKey"), 0))
                    .Add("OfficerKey", ClientManager_BLL.GlobalFunctions.NzLong(pOur_PSCData("OfficerKey"), 0))
                    .Add("PersonKey", ClientManager_BLL.GlobalFunctions.NzLong(pOur_PSCData("PersonKey"), 0))

                    ' The dictionary is new in this call, so DateChanged is always absent here. A
                    ' null or MinValue date falls back to today: a DBNull column reads as
                    ' Date.MinValue and is stored as Date.Today.
                    If Not .ContainsKey("DateChanged") Then
                        Dim d As Date? = ClientManager_BLL.GlobalFunctions.NzDate(pOur_PSCData("DateChanged"), Date.MinValue)
                        If d <> Date.MinValue Then
                            .Add("DateChanged", ClientManager_BLL.GlobalFunctions.NzDate(pOur_PSCData("DateChanged"), Date.MinValue))
                        Else
                            .Add("DateChanged", Date.Today)
                        End If

                    End If
                    ' Unlike DateChanged, this stores the raw column value, so it can be DBNull or
                    ' Date.MinValue.
                    .Add("RegisterEntryDate", pOur_PSCData("DateChanged"))
                    .Add("AddressType", ClientManager_BLL.GlobalFunctions.NzString(pOur_PSCData("OfficerAddressType"), ""))

                    .Add("IsCorporation", ClientManager_BLL.GlobalFunctions.NzString(pOur_PSCData("IsCorporation"), ""))

                End If
            End With
        End If
    End Function
    ''' <summary>
    ''' Chooses the statement form and description from the row, then hands one PSCData to
    ''' AddToFormActions. Nothing is queued when dicChanges is Nothing or empty.
    ''' </summary>
    Private Sub CreateStatementAsWell(ByVal PSCrow As DataRow, ByVal dicChanges As Dictionary(Of String, Object), ByVal lstPSCData As List(Of PSCData), ByVal lstFormActions As List(Of General.FormAction), ByVal oCompanyHeader As ClientManager_BLL.clsPSCCompanyHeader, ByVal lCoRefno As Integer, ByVal bCommit As Boolean, ByVal bisllp As Boolean, ByVal bWithdrawal As Boolean)
        Dim PSCAttributes As New Dictionary(Of String, Object)
        Dim CHFilerType As PSCDataType
        Dim CH_Filer_Form As String
        Dim CH_Filer_Description As String
        Dim CHLLPrefix As String

        ' CHLLPrefix stays Nothing for a non-LLP company, and VB concatenates Nothing as "". So
        ' the form is "PSC09" or "PSC08" there, and "LLPSC09" or "LLPSC08" for an LLP.
        If bisllp Then
            CHLLPrefix = "LL"
        End If

        If bWithdrawal Then
            ' A non-empty WithdrawalReason changes only the description; the form is PSC09 either
            ' way.
            If ClientManager_BLL.GlobalFunctions.NzString(PSCrow("WithdrawalReason"), "") <> "" Then
                CH_Filer_Form = CHLLPrefix & "PSC09"
                CH_Filer_Description = "Withdrawal of a statement with restrictions on a person of significant control "
            Else
                CH_Filer_Form = CHLLPrefix & "PSC09"
                CH_Filer_Description = "Update to PSC statements"
            End If
            CHFilerType = PSCDataType.StatementWithdrawal
        Else
            ' A linked status likewise changes only the description; the form stays PSC08.
            If PSCrow("Status") = ClientManager_BLL.General_StatusType.PSC_StatementNotificationLinked Then
                CH_Filer_Form = CHLLPrefix & "PSC08"
                CH_Filer_Description = "Notification for a statement linked to an already filed person of significant control"
            Else
                CH_Filer_Form = CHLLPrefix & "PSC08"
                CH_Filer_Description = "Notification of a statement for a person of significant control"
            End If
            CHFilerType = PSCDataType.StatementNotification
        End If
        If Not dicChanges Is Nothing AndAlso dicChanges.Count > 0 Then

            Dim mCHData As New PSCData With {.CompanyKey = lCoRefno, _
                                             .OfficerKey = PSCrow("OfficerKey"), _
                                             .Data = dicChanges, _
                                             .DataType = CHFilerType, _
                                             .PSCRow = PSCrow}


            ' The report name is derived from the form, for example "LLPSC08" becomes
            ' "LLPSC08.rpt". The officer key is taken from the row through mCHData.
            AddToFormActions(lstPSCData, PSCAttributes, lstFormActions, mCHData, oCompanyHeader, CH_Filer_Form, CH_Filer_Description, CH_Filer_Form & ".rpt", mCHData.OfficerKey, lCoRefno, bCommit)

        End If
    End Sub

    ''' <summary>
    ''' Returns True when at least one statement filing was built. pErrored is set when more than
    ''' one unsubmitted notification is found. With ForCSOnly True, no form actions are built and
    ''' PSCData entries are appended to the caller's ListOfPSCData, which must already exist. With
    ''' ForCSOnly False, FormActions_O must be supplied because actions are added to it.
    ''' </summary>
    Public Function ProcessCompanyStatement062017(ByVal ForCSOnly As Boolean, ByVal CompanyRefno As Long, ByRef ListOfPSCData As List(Of CHFiler.PSCData), ByVal JustCommit As Boolean, ByRef pErrored As Boolean, Optional ByVal FormActions_O As List(Of General.FormAction) = Nothing, Optional ByVal DateUpto As Date = Nothing) As Boolean
        Dim blnAdded As Boolean = False
        Dim mStatementCount As Long = 0
        Dim lCurrentStatus As Long = 0
        ' lPreviousStatus holds the status of the last statement row, or -1 after a non-statement
        ' row. lCurrentStatus receives the status being left behind when a change is detected.
        Dim lPreviousStatus As Long = 0

        Dim CHFiler_Form As String
        Dim CHFiler_Description As String
        Dim CHLLPrefix As String = String.Empty
        Dim pChangeIN_OUT As Dictionary(Of String, Object) = Nothing
        Dim PSCAttributes As Dictionary(Of String, Object) = Nothing
        Dim do1 As DataRow = Nothing
        ' do1 is the most recently notified statement row and do2 the one before it; these act as
        ' the new/old pair for a withdrawal.
        Dim do2 As DataRow = Nothing

        Dim bSignal_Withdrawal, bSignal_Notification As Boolean
        Dim oERData As New ClientManager_BLL.ClientStoreBLL
        If CompanyRefno <> 0 Then
            Dim oCompanyHeader As New ClientManager_BLL.clsPSCCompanyHeader(CompanyRefno)

            ' The comparison is case-insensitive, so "LLP", "Llp" and "llp" all select the LLP
            ' forms below.
            If oCompanyHeader.Type.ToLower = "llp" Then CHLLPrefix = "LLP"

            Dim dt As DataTable

            ' A DateUpto left at its default (Date.MinValue) asks for the whole history instead of
            ' history up to a date.
            If DateUpto = Nothing Then
                dt = ClientManager_BLL.clsPSCChangeManager.CompanyLevelChangeHistory(CompanyRefno, ClientManager_BLL.PSCChangeRowType.None)
            Else
                dt = ClientManager_BLL.clsPSCChangeManager.CompanyLevelChangeHistory(CompanyRefno, DateUpto, ClientManager_BLL.PSCChangeRowType.None)
            End If

            Dim dtRegisterData As DataTable = oERData.bo_Get_PSCsStatementCheckData(CompanyRefno, "Company")

            ' The first register-check row is appended after the history rows, so it is processed
            ' last and compared against the final statement in the history.
            If dtRegisterData.Rows.Count > 0 Then dt.ImportRow(dtRegisterData(0))

            For i2 As Long = 0 To dt.Rows.Count - 1
                Dim dr As DataRow = dt(i2)
                ' Intervening officer rows take no part and leave every piece of state untouched.
                If dr("PSCRowType") <> ClientManager_BLL.PSCChangeRowType.Intervening_Officer Then

                    ' A statement row signals only when its status differs from the last one seen.
                    ' For example, statuses 5, 5, 7 give: the first 5 notifies (its withdrawal is
                    ' skipped because the prior status is 0), the second 5 does nothing, and 7
                    ' withdraws the 5 and notifies the 7.
                    If dr("PSCRowType") = ClientManager_BLL.PSCChangeRowType.Statement Then
                        If lPreviousStatus <> dr("Status") Then
                            lCurrentStatus = lPreviousStatus
                            bSignal_Withdrawal = True
                            bSignal_Notification = True
                            lPreviousStatus = dr("Status")
                        Else
                            bSignal_Withdrawal = False
                            bSignal_Notification = False
                        End If

                    Else
                        ' Any other row withdraws the current statement without notifying and sets
                        ' the previous status to -1. The next statement row therefore always
                        ' differs and notifies, and its withdrawal is skipped because -1 is not
                        ' above 0.
                        bSignal_Notification = False
                        bSignal_Withdrawal = True
                        lCurrentStatus = lPreviousStatus
                        lPreviousStatus = -1
                    End If

                    If bSignal_Withdrawal Then
                        If lCurrentStatus > 0 Then
                            ' Only rows whose SubmissionID is empty produce filings; the check
                            ' uses the current row even though the withdrawal data comes from do1
                            ' and do2.
                            If String.IsNullOrEmpty(ClientManager_BLL.GlobalFunctions.NzString(dr("SubmissionID"), "")) Then

                                If Not ForCSOnly Then
                                    ' A fresh list and attribute dictionary are created per
                                    ' filing, so each form action owns its own data.
                                    ListOfPSCData = New List(Of CHFiler.PSCData)
                                    PSCAttributes = New Dictionary(Of String, Object)

                                    'Get Form Functions
                                    If CHLLPrefix = "LLP" Then
                                        CHFiler_Form = "LLPSC09"
                                        CHFiler_Description = "Update to PSC statements for a limited liability partnership (LLP)"
                                    Else
                                        CHFiler_Form = "PSC09"
                                        CHFiler_Description = "Update to PSC statements"
                                    End If
                                End If
                                ' The withdrawal is built from the last notified statement (do1)
                                ' against the one before it (do2).
                                AddStatementsFields062017(do1, do2, pChangeIN_OUT, True)

                                If Not pChangeIN_OUT Is Nothing AndAlso pChangeIN_OUT.Count > 0 Then

                                    Dim mCHData As New CHFiler.PSCData With {.CompanyKey = CompanyRefno, _
                                                                             .OfficerKey = do1("OfficerKey"), _
                                                                             .Data = pChangeIN_OUT, _
                                                                             .DataType = CHFiler.PSCDataType.StatementWithdrawal, _
                                                                             .PSCRow = do1}


                                    ListOfPSCData.Add(mCHData)

                                    If Not ForCSOnly Then
                                        PSCAttributes.Add("ListOfPSCs", ListOfPSCData)
                                        AddCompanyFields(oCompanyHeader, PSCAttributes)
                                        ' FormKey is the officer key of the statement being
                                        ' withdrawn, and CommitToRegisterOnly passes JustCommit
                                        ' through.
                                        FormActions_O.Add(New FormAction With { _
                                                          .FormClient = oCompanyHeader.Name, _
                                                          .FormKey = do1("OfficerKey").ToString, _
                                                          .UseThis_RefNo = CompanyRefno.ToString, _
                                                          .FormName = CHFiler_Form, _
                                                          .FormDescription = CHFiler_Description, _
                                                          .Form_PDF_Printed = False, _
                                                          .FormCrystalReportName = CHFiler_Form & ".rpt", _
                                                          .FormCrystalTable = Nothing, _
                                                          .Form_CH_FilerTransport = Nothing, _
                                                          .Form_CH_Sent = False, _
                                                          .Form_CH_FilerFields = PSCAttributes, _
                                                          .Form_AR_Presenter = "IGNORE", _
                                                          .CommitToRegisterOnly = JustCommit})

                                    End If
                                    blnAdded = True

                                End If
                            End If
                        End If
                    End If

                    If bSignal_Notification Then

                        If String.IsNullOrEmpty(ClientManager_BLL.GlobalFunctions.NzString(dr("SubmissionID"), "")) Then

                            If Not ForCSOnly Then
                                ListOfPSCData = New List(Of CHFiler.PSCData)
                                PSCAttributes = New Dictionary(Of String, Object)

                                'Get Form Functions

                                If CHLLPrefix = "LLP" Then
                                    CHFiler_Form = "LLPSC08"
                                    CHFiler_Description = "Notification of a statement for a person of significant of a Limited Liability Partnership (LLP)"
                                Else
                                    CHFiler_Form = "PSC08"
                                    CHFiler_Description = "Notification of a statement for a person of significant control"
                                End If
                            End If

                            ' The notification compares the current row with the last notified
                            ' statement (do1).
                            AddStatementsFields062017(dr, do1, pChangeIN_OUT, False)

                            If Not pChangeIN_OUT Is Nothing AndAlso pChangeIN_OUT.Count > 0 Then

                                Dim mCHData As New CHFiler.PSCData With {.CompanyKey = CompanyRefno, _
                                                                         .OfficerKey = dr("OfficerKey"), _
                                                                         .Data = pChangeIN_OUT, _
                                                                         .DataType = CHFiler.PSCDataType.StatementNotification, _
                                                                         .PSCRow = dr}

                                ListOfPSCData.Add(mCHData)

                                If Not ForCSOnly Then
                                    PSCAttributes.Add("ListOfPSCs", ListOfPSCData)
                                    AddCompanyFields(oCompanyHeader, PSCAttributes)
                                    FormActions_O.Add(New FormAction With { _
                                                      .FormClient = oCompanyHeader.Name, _
                                                      .FormKey = dr("OfficerKey").ToString, _
                                                      .UseThis_RefNo = CompanyRefno.ToString, _
                                                      .FormName = CHFiler_Form, _
                                                      .FormDescription = CHFiler_Description, _
                                                      .Form_PDF_Printed = False, _
                                                      .FormCrystalReportName = CHFiler_Form & ".rpt", _
                                                      .FormCrystalTable = Nothing, _
                                                      .Form_CH_FilerTransport = Nothing, _
                                                      .Form_CH_Sent = False, _
                                                      .Form_CH_FilerFields = PSCAttributes, _
                                                      .Form_AR_Presenter = "IGNORE", _
                                                      .CommitToRegisterOnly = JustCommit})
                                End If
                                blnAdded = True

                            End If

                            ' The count includes unsubmitted notifications even when no changes
                            ' dictionary was produced.
                            mStatementCount += 1

                        End If

                        ' The window moves even for already submitted rows, so they still serve as
                        ' the prior statement for later rows.
                        do2 = do1
                        do1 = dr
                    End If
                End If
            Next
        End If
        ' More than one unsubmitted notification in one run is flagged through pErrored; blnAdded
        ' is still returned.
        If mStatementCount > 1 Then
            pErrored = True
        End If
        Return blnAdded

    End Function

    ''' <summary>
    ''' Builds one statement form action per unsubmitted company-level notification or withdrawal
    ''' row, in date order. It returns False when CompanyRefno is 0 or JustCommit is True, because
    ''' then nothing is read.
    ''' </summary>
    Public Function ProcessEntityPSCStatements062017(ByVal CompanyRefno As Long, ByRef FormActions_O As List(Of General.FormAction), ByVal JustCommit As Boolean, ByVal bLLP As Boolean) As Boolean
        Dim blnAdded As Boolean = False
        Dim CHFiler_Form As String = String.Empty
        Dim CHFiler_Description As String = String.Empty
        Dim PSCAttributes As New Dictionary(Of String, Object)

        Dim oERData As New ClientManager_BLL.ClientStoreBLL
        Dim pChangeIN_OUT As Dictionary(Of String, Object) = Nothing
        Dim ListOfPSCData As New List(Of CHFiler.PSCData)

        ' For a Long, Nothing is 0, so this rejects only a zero reference.
        If CompanyRefno = Nothing Then
            Return False
        ElseIf Not JustCommit Then
            Dim oCompanyHeader As New ClientManager_BLL.clsPSCCompanyHeader(CompanyRefno)
            Dim dt As DataTable = ClientManager_BLL.clsPSCChangeManager.CompanyLevelChangeHistory(CompanyRefno, ClientManager_BLL.PSCChangeRowType.Notification)
            Dim dt2 As DataTable = ClientManager_BLL.clsPSCChangeManager.CompanyLevelChangeHistory(CompanyRefno, ClientManager_BLL.PSCChangeRowType.Withdrawal)
            Dim dtx As New DataTable
            ' The two histories are merged into one table and sorted by DateChanged ascending;
            ' ToTable makes the sorted view the row order used by the loop.
            If Not dt Is Nothing Then dtx.Merge(dt)
            If Not dt2 Is Nothing Then dtx.Merge(dt2)
            If Not dtx Is Nothing Then
                If dtx.Rows.Count > 0 Then
                    dtx.DefaultView.Sort = "DateChanged ASC"
                    dtx = dtx.DefaultView.ToTable
                End If
            End If

            Dim dr As DataRow
            Dim dr2 As DataRow

            For i2 As Long = 0 To dtx.Rows.Count - 1

                dr = dtx(i2)
                ' dr2 is simply the preceding row in the merged order, whatever its type, and is
                ' Nothing for the first row.
                If i2 > 0 Then dr2 = dtx(i2 - 1) Else dr2 = Nothing

                PSCAttributes = New Dictionary(Of String, Object)
                ListOfPSCData = New List(Of CHFiler.PSCData)

                If String.IsNullOrEmpty(ClientManager_BLL.GlobalFunctions.NzString(dr("SubmissionID"), "")) Then
                    ' Rows with a person key (null counts as 0) are skipped, leaving only
                    ' company-level statements.
                    If ClientManager_BLL.GlobalFunctions.NzLong(dr("PersonKey"), 0) = 0 Then

                        Dim bWithdrawal As Boolean
                        Dim ptype As CHFiler.PSCDataType
                        ' Only Withdrawal and Notification set the form and type. A VB local
                        ' declared in a loop without an initializer, like bWithdrawal, keeps its
                        ' value from the previous iteration.
                        Select Case ClientManager_BLL.GlobalFunctions.NzLong(dr("PSCRowType"), 0)
                            Case ClientManager_BLL.PSCChangeRowType.Withdrawal
                                ptype = PSCDataType.StatementWithdrawal
                                If bLLP Then
                                    CHFiler_Form = "LLPSC09"
                                    CHFiler_Description = "Update to PSC statements for a limited liability partnership (LLP)"
                                Else
                                    CHFiler_Form = "PSC09"
                                    CHFiler_Description = "Update to PSC statements"
                                End If
                                bWithdrawal = True
                            Case ClientManager_BLL.PSCChangeRowType.Notification
                                ptype = PSCDataType.StatementNotification
                                If bLLP Then
                                    CHFiler_Form = "LLPSC08"
                                    CHFiler_Description = "Notification of a statement for a person of significant of a Limited Liability Partnership (LLP)"
                                Else
                                    CHFiler_Form = "PSC08"
                                    CHFiler_Description = "Notification of a statement for a person of significant control"
                                End If
                                bWithdrawal = False
                        End Select
                        AddStatementsFields062017(dr, dr2, pChangeIN_OUT, bWithdrawal)

                        If Not pChangeIN_OUT Is Nothing AndAlso pChangeIN_OUT.Count > 0 Then

                            Dim mCHData As New CHFiler.PSCData With {.CompanyKey = CompanyRefno, _
                                                                     .OfficerKey = dr("OfficerKey"), _
                                                                     .Data = pChangeIN_OUT, _
                                                                     .DataType = ptype, _
                                                                     .PSCRow = dr}


                            ListOfPSCData.Add(mCHData)
                            ' Company fields are added before the PSC list, the reverse of the
                            ' order used in ProcessCompanyStatement062017.
                            AddCompanyFields(oCompanyHeader, PSCAttributes)
                            PSCAttributes.Add("ListOfPSCs", ListOfPSCData)

                            ' Client name and reference come from General_SelectedClient rather
                            ' than from the company header. FormKey is "0" because these rows
                            ' carry no person, and the action is never commit-only.
                            FormActions_O.Add(New FormAction With { _
                                              .FormClient = General_SelectedClient.ClientName, _
                                              .FormKey = "0", _
                                              .UseThis_RefNo = General_SelectedClient.RefNo, _
                                              .FormName = CHFiler_Form, _
                                              .FormDescription = CHFiler_Description, _
                                              .Form_PDF_Printed = False, _
                                              .FormCrystalReportName = CHFiler_Form & ".rpt", _
                                              .FormCrystalTable = Nothing, _
                                              .Form_CH_FilerTransport = Nothing, _
                                              .Form_CH_Sent = False, _
                                              .Form_CH_FilerFields = PSCAttributes, _
                                              .Form_AR_Presenter = "IGNORE", _
                                              .CommitToRegisterOnly = False})
                            blnAdded = True
                        End If
                    End If
                End If
            Next i2
        End If
        Return blnAdded
    End Function
End Class
