' Turns a company's PSC records into queued Companies House form actions. ProcessPSCEntity walks
' each PSC's logged history together with its current row. For every unsubmitted row it decides
' whether a notification, cessation, change-of-details or statement form is due, and passes each
' one to AddToFormActions. AddToFormActions wraps the data with company header fields into a
' FormAction and appends it to the caller's list. Flags carried from row to row stop a
' notification or cessation already seen from being raised again. GetPSCForm maps stored change
' flags to one form type, and ProcessConfirmationStatement queues a confirmation statement for the
' selected company.
Imports ClientManager_BLL
Imports CompanySecretary_APP.CHFiler

'PSC Part
Partial Public Class General_ChangesFactory

    '''Added for Bulk Download from UK Core
    Public Function ProcessPSCEntity(CompanyRefno As Long, OfficerKey As Long, PersonKey As Long, ByRef FormActions_O As List(Of General.FormAction), Confirmed As Boolean, JustCommit As Boolean, Optional ByVal SessionChanges As List(Of String) = Nothing, Optional ByRef PSCDownload As DataRow = Nothing) As Boolean
        ' Returns True when at least one form action was appended to FormActions_O. mResult only
        ' becomes True right after an AddToFormActions call, so it stays False when nothing
        ' qualified or all three keys are zero.
        Dim mResult As Boolean = False
        Dim PersonIsIndividual As Boolean = False
        Dim PersonIsLLP As Boolean = False
        Dim IsNotificationRow As Boolean = False
        Dim FormName As String = String.Empty
        Dim FormDescription As String = String.Empty
        Dim PSCTable As DataTable
        Dim ClientBLL As New ClientStoreBLL
        Dim OfficerBLL As New CVOfficersBLL
        Dim ChanegsPSCType As String
        Dim PSCChanges As Dictionary(Of String, Object) = Nothing
        Dim FormsLevelDictionary As Dictionary(Of String, Object)
        Dim ListOfPSCData As New List(Of CHFiler.PSCData)
        Dim PSCEntityChanges As String = String.Empty
        Dim PSCData As CHFiler.PSCData
        Dim ThisPSC, PreviousPSC As DataRow
        ' Starts True and is only reassigned when the register is not held at CH, so in that case
        ' every PSC row goes through the walk.
        Dim CurrentPSCs As Boolean = True
        ' Never changed in this method, so each log walk starts at the first log row.
        Dim CurrentPSCIndex As Long = 0
        ' Walk state: NotificationRow and FilingRow describe the row just handled, while
        ' PriorNotificationRow and CessationRow hold the previous row's values and are refreshed
        ' at the end of each row.
        Dim NotificationRow, FilingRow, PriorNotificationRow, CessationRow As Boolean
        Dim PSCHeader As ClientManager_BLL.clsPSCCompanyHeader
        Dim PSCRowValid As Boolean = True
        'All Changes
        Dim AllPSCsChanges As DataTable
        ' With no key at all there is nothing to look up, so the method returns False without
        ' touching FormActions_O.
        If PersonKey = 0 AndAlso OfficerKey = 0 AndAlso CompanyRefno = 0 Then
            mResult = False
        Else
            ' A zero company number falls back to the currently selected client.
            If CompanyRefno = 0 Then CompanyRefno = General_SelectedClient.RefNo
            ' The keys are narrowed with CInt, so a value outside the Int32 range throws
            ' OverflowException here.
            PSCTable = ClientBLL.bo_Get_PSCsCheckData(CInt(PersonKey), CInt(OfficerKey), CInt(CompanyRefno), Confirmed)
            ' Fetched once per call; each PSC's own slice is taken from this table inside the
            ' loop.
            AllPSCsChanges = clsPSCChangeManager.CompanyLevelChangeHistory(CompanyRefno, PSCChangeRowType.PSCEntity)

            If PSCTable IsNot Nothing Then
                For Each drPSC As DataRow In PSCTable.Rows
                    PSCRowValid = True
                    If Not General_SelectedClient.PSCRegisterAtCH Then
                        CurrentPSCs = PSCHasChanged(drPSC, PSCRowValid, PSCDownload)
                    End If
                    If CurrentPSCs Then
                        NotificationRow = False
                        PriorNotificationRow = False
                        FilingRow = False
                        CessationRow = False
                        ' This officer's earlier states from the company history; consecutive rows
                        ' are compared pairwise below.
                        Dim AllPSCLogs As DataTable = clsPSCChangeManager.GetSpecificLog(drPSC.Item("OfficerKey"), AllPSCsChanges)
                        ' A PSC that ceased on or before 30 June 2016 and has no logged history is
                        ' not added to its own log. For example, Ceased 1 May 2016 with zero log
                        ' rows gives an empty walk and no forms.
                        If GlobalFunctions.NzDate(drPSC.Item("Ceased"), Date.MinValue) <> Date.MinValue Then
                            If GlobalFunctions.NzDate(drPSC.Item("Ceased"), Date.MinValue) <= New Date(2016, 6, 30) Then
                                If AllPSCLogs.Rows.Count = 0 Then
                                    PSCRowValid = False
                                End If
                            End If
                        End If
                        If PSCRowValid Then
                            ' Appending the current row makes it the last row of the walk, so it
                            ' is compared against the latest logged state.
                            AllPSCLogs.ImportRow(drPSC)
                        End If

                        ' Built per PSC from the row's CompanyKey; supplies the company fields and
                        ' client name for every action queued for this PSC.
                        PSCHeader = New clsPSCCompanyHeader(drPSC.Item("CompanyKey"))
                        ListOfPSCData.Clear()
                        ' Each row is compared with the row before it in the table; the first row
                        ' is compared with Nothing.
                        For mPSCCounter As Long = CurrentPSCIndex To AllPSCLogs.Rows.Count - 1
                            ThisPSC = AllPSCLogs.AsEnumerable.ElementAtOrDefault(CInt(mPSCCounter))
                            ' Rows with PersonKey 0 skip the notification, cessation and
                            ' change-of-details branches, but can still yield statement forms.
                            IsNotificationRow = (ThisPSC.Item("PersonKey") = 0)
                            ' Only rows without a Submitted date generate forms; submitted rows
                            ' only move the walk state in the Else branch.
                            If GlobalFunctions.NzDate(ThisPSC.Item("Submitted"), Date.MinValue) = Date.MinValue Then
                                ' A fresh dictionary is needed per queued form because
                                ' AddToFormActions inserts "ListOfPSCs" with Dictionary.Add, which
                                ' throws on a duplicate key.
                                FormsLevelDictionary = New Dictionary(Of String, Object)
                                If mPSCCounter >= 1 Then
                                    PreviousPSC = AllPSCLogs.AsEnumerable.ElementAtOrDefault(CInt(mPSCCounter - 1))
                                Else
                                    PreviousPSC = Nothing
                                End If
                                ' Type and LLP status are read from the current row drPSC, not the
                                ' log row, so every row in the walk is classified alike. LLP
                                ' matches after trimming and lower-casing, so " LLP " counts.
                                PersonIsIndividual = Not GlobalFunctions.NzBoolean(drPSC.Item("IsCorporation"), False)
                                PersonIsLLP = (GlobalFunctions.NzString(drPSC.Item("CompanyType"), "").Trim.ToLower = "llp")
                                ' The "LL" prefix turns PSC01 and PSC02 into LLPSC01 and LLPSC02.
                                If PersonIsLLP Then
                                    ChanegsPSCType = "LL"
                                Else
                                    ChanegsPSCType = String.Empty
                                End If
                                If Not IsNotificationRow Then
                                    ' AndAlso binds tighter than OrElse. A notification is
                                    ' considered when no notification has been seen yet in this
                                    ' walk and Status is at least 57, or the row is flagged
                                    ' NotificationRow, or it is the only row with Status at least
                                    ' 57. Example: two unsubmitted rows with Status 58. The first
                                    ' qualifies and sets NotificationRow, so the second is skipped
                                    ' unless flagged.
                                    If Not NotificationRow AndAlso GlobalFunctions.NzLong(ThisPSC.Item("Status"), 0) >= 57 _
                                            OrElse (GlobalFunctions.NzBoolean(ThisPSC.Item("NotificationRow"), False) OrElse (AllPSCLogs.Rows.Count = 1 AndAlso GlobalFunctions.NzLong(ThisPSC.Item("Status"), 0) >= 57)) Then
                                        ' Once a cessation was handled earlier in the walk, a
                                        ' later ceased row is not notified again.
                                        If Not (CessationRow AndAlso GlobalFunctions.NzDate(ThisPSC.Item("Ceased"), Date.MinValue) <> Date.MinValue) Then
                                            ' The form is considered only when PSCGetWhatChanged
                                            ' reports a difference from the previous row.
                                            If PSCGetWhatChanged(ThisPSC, PreviousPSC, PSCChanges, PersonIsIndividual, Nothing, False) Then
                                                NotificationRow = True
                                                FilingRow = False
                                                If PersonIsIndividual Then
                                                    FormName = ChanegsPSCType & "PSC01"
                                                    If PersonIsLLP Then
                                                        FormDescription = "Person of Significant Control notification for an individual of a Limited Liability Partnership (LLP)"
                                                    Else
                                                        FormDescription = "Person of Significant Control notification for an individual"
                                                    End If
                                                Else
                                                    FormName = ChanegsPSCType & "PSC02"
                                                    If PersonIsLLP Then
                                                        FormDescription = "Person of Significant Control notification for a relevant legal entity of a Limited Liability Partnership (LLP)"
                                                    Else
                                                        FormDescription = "Person of Significant Control notification for a relevant legal entity"
                                                    End If
                                                End If
                                                ' PSCRowToDictionary builds the field set from the
                                                ' row; an empty result queues nothing.
                                                PSCRowToDictionary(ThisPSC, PSCChanges)
                                                If PSCChanges IsNot Nothing AndAlso PSCChanges.Count > 0 Then
                                                    PSCData = New CHFiler.PSCData With {.CompanyKey = CompanyRefno,
                                                        .OfficerKey = ThisPSC.Item("OfficerKey"),
                                                        .Data = PSCChanges,
                                                        .DataType = CHFiler.PSCDataType.Notification,
                                                        .PSCRow = ThisPSC}
                                                    ' In JustCommit mode, logged history rows are not
                                                    ' queued again; only the appended current row is.
                                                    If Not (JustCommit AndAlso ThisPSC.Item("IsLogRow") = True) Then
                                                        AddToFormActions(ListOfPSCData, FormsLevelDictionary, FormActions_O, PSCData, PSCHeader, FormName, FormDescription, "PSC", PSCData.OfficerKey, CompanyRefno, JustCommit)
                                                        mResult = True
                                                    End If
                                                End If
                                            End If
                                        End If
                                    End If
                                    ' Runs even after a notification in the same row, so a new PSC
                                    ' that has already ceased gets both a notification and a
                                    ' PSC07. Only the first ceased row in the walk is handled.
                                    If GlobalFunctions.NzDate(ThisPSC.Item("Ceased"), Date.MinValue) <> Date.MinValue AndAlso CessationRow = False Then
                                        FormsLevelDictionary = New Dictionary(Of String, Object)
                                        NotificationRow = False
                                        PriorNotificationRow = False
                                        FilingRow = True
                                        If PersonIsLLP Then
                                            FormName = "LLPSC07"
                                            FormDescription = "Person of Significant Control cessation of a Limited Liability Partnership (LLP)"
                                        Else
                                            FormName = "PSC07"
                                            FormDescription = "Person of Significant Control cessation"
                                        End If
                                        PSCRowToDictionary(ThisPSC, PSCChanges)
                                        If PSCChanges IsNot Nothing And PSCChanges.Count > 0 Then
                                            PSCData = New CHFiler.PSCData With {.CompanyKey = CompanyRefno,
                                                        .OfficerKey = ThisPSC.Item("OfficerKey"),
                                                        .Data = PSCChanges,
                                                        .DataType = CHFiler.PSCDataType.Cessation,
                                                        .PSCRow = ThisPSC}
                                            ' In JustCommit mode a log row still queues the
                                            ' cessation when the PSC's resignation has no filed
                                            ' date and this row's Ceased date equals the current
                                            ' row's Ceased date.
                                            If Not (JustCommit AndAlso ThisPSC.Item("IsLogRow") = True) OrElse (GlobalFunctions.NzDate(drPSC.Item("DateResignedFiled"), Date.MinValue) = Date.MinValue AndAlso GlobalFunctions.NzDate(ThisPSC.Item("Ceased"), Date.MinValue) = GlobalFunctions.NzDate(drPSC.Item("Ceased"), Date.MinValue)) Then
                                                AddToFormActions(ListOfPSCData, FormsLevelDictionary, FormActions_O, PSCData, PSCHeader, FormName, FormDescription, "PSC", PSCData.OfficerKey, CompanyRefno, JustCommit)
                                                mResult = True
                                            End If
                                        End If
                                    End If
                                End If


                                Dim PSCDataTypeStatement As CHFiler.PSCDataType
                                Dim ItWasStatement As Boolean = False
                                Dim ChangesAsWell As Boolean = False
                                ' Called again for every unsubmitted row, including PersonKey 0
                                ' rows. A "StatementType" entry in the result marks the row as a
                                ' statement.
                                PSCGetWhatChanged(ThisPSC, PreviousPSC, PSCChanges, PersonIsIndividual, Nothing, False)
                                If PSCChanges.ContainsKey("StatementType") Then
                                    ItWasStatement = True
                                    ChangesAsWell = PSCChanges.Item("ChangesAsWell")
                                End If
                                ' Read whether or not a statement was found, so PSCChanges must
                                ' hold a "ChangesAsWell" entry; Dictionary.Item throws
                                ' KeyNotFoundException otherwise.
                                ChangesAsWell = PSCChanges.Item("ChangesAsWell")
                                ' A change of details only follows a row that ended as a
                                ' notification, for a row with a PersonKey, with ChangesAsWell
                                ' set, and no cessation earlier in the walk. The cessation branch
                                ' of this same row clears PriorNotificationRow first.
                                If PriorNotificationRow Then
                                    If Not IsNotificationRow Then
                                        If ChangesAsWell Then
                                            If Not CessationRow Then
                                                FormsLevelDictionary = New Dictionary(Of String, Object)
                                                If PersonIsIndividual Then
                                                    If PersonIsLLP Then
                                                        FormName = "LLPSC04"
                                                        FormDescription = "Person of Significant Control change of details for an individual of a Limited Liability Partnership (LLP)"
                                                    Else
                                                        FormName = "PSC04"
                                                        FormDescription = "Person of Significant Control change of details for an individual"
                                                    End If
                                                Else
                                                    If PersonIsLLP Then
                                                        FormName = "LLPSC05"
                                                        FormDescription = "Person of Significant Control change of details for a relevant legal entity of a Limited Liability Partnership (LLP)"
                                                    Else
                                                        FormName = "PSC05"
                                                        FormDescription = "Person of Significant Control change of details for a relevant legal entity"
                                                    End If
                                                End If
                                                If PSCChanges IsNot Nothing Then
                                                    ' An individual needs more than 4 entries and an
                                                    ' entity more than 3. For example, an individual
                                                    ' with 4 entries queues nothing, while one with 5
                                                    ' queues PSC04 or LLPSC04.
                                                    If (PSCChanges.Count > 4 AndAlso PersonIsIndividual <> False) OrElse (PSCChanges.Count > 3 AndAlso PersonIsIndividual = False) Then
                                                        PSCData = New CHFiler.PSCData With {.CompanyKey = CompanyRefno,
                                                            .OfficerKey = ThisPSC.Item("OfficerKey"),
                                                            .Data = PSCChanges,
                                                            .DataType = CHFiler.PSCDataType.ChangeDetails,
                                                            .PSCRow = ThisPSC}
                                                        If Not (JustCommit AndAlso ThisPSC.Item("IsLogRow") = True) Then
                                                            AddToFormActions(ListOfPSCData, FormsLevelDictionary, FormActions_O, PSCData, PSCHeader, FormName, FormDescription, "PSC", PSCData.OfficerKey, CompanyRefno, JustCommit)
                                                            mResult = True
                                                        End If
                                                    End If
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                                ' Statement forms have no LLP variant here. Status 57 gives PSC09,
                                ' with the description chosen by whether WithdrawalReason is
                                ' non-empty. Any other status gives PSC08, and Status 59 selects
                                ' the description for a statement linked to an already filed PSC.
                                If ItWasStatement Then
                                    FormsLevelDictionary = New Dictionary(Of String, Object)
                                    If ThisPSC.Item("Status") = 57 Then
                                        If GlobalFunctions.NzString(ThisPSC.Item("WithdrawalReason"), "") <> "" Then
                                            FormName = "PSC09"
                                            FormDescription = "Withdrawal of a statement with restrictions on a person of significant control "
                                        Else
                                            FormName = "PSC09"
                                            FormDescription = "Update to PSC statements"
                                        End If
                                        PSCDataTypeStatement = CHFiler.PSCDataType.StatementWithdrawal
                                    Else
                                        If ThisPSC.Item("Status") = 59 Then
                                            FormName = "PSC08"
                                            FormDescription = "Notification for a statement linked to an already filed person of significant control"
                                        Else
                                            FormName = "PSC08"
                                            FormDescription = "Notification of a statement for a person of significant control"
                                        End If
                                        PSCDataTypeStatement = CHFiler.PSCDataType.StatementNotification
                                    End If

                                    ' Uses the same non-empty and JustCommit rules as the other
                                    ' form kinds.
                                    If PSCChanges IsNot Nothing And PSCChanges.Count > 0 Then
                                        PSCData = New CHFiler.PSCData With {.CompanyKey = CompanyRefno,
                                                    .OfficerKey = ThisPSC.Item("OfficerKey"),
                                                    .Data = PSCChanges,
                                                    .DataType = PSCDataTypeStatement,
                                                    .PSCRow = ThisPSC}
                                        If Not (JustCommit AndAlso ThisPSC.Item("IsLogRow") = True) Then
                                            AddToFormActions(ListOfPSCData, FormsLevelDictionary, FormActions_O, PSCData, PSCHeader, FormName, FormDescription, "PSC", PSCData.OfficerKey, CompanyRefno, JustCommit)
                                            mResult = True
                                        End If
                                    End If
                                End If
                            Else
                                'This is submitted
                                If GlobalFunctions.NzBoolean(ThisPSC.Item("NotificationRow"), False) Then
                                    NotificationRow = True
                                    FilingRow = False
                                End If
                                If NotificationRow Then
                                    If GlobalFunctions.NzDate(ThisPSC.Item("Ceased"), Date.MinValue) <> Date.MinValue Then
                                        NotificationRow = False
                                        FilingRow = True
                                    End If
                                End If
                            End If

                            ' Carries this row's outcome to the next row of the walk;
                            ' PriorNotificationRow gates the change-of-details branch and
                            ' CessationRow gates the cessation branch.
                            PriorNotificationRow = NotificationRow
                            CessationRow = FilingRow
                        Next
                    End If
                Next
            End If
        End If
        Return mResult
    End Function

    ''' <summary>
    ''' Wraps one PSCData in a new single-item list under "ListOfPSCs" and merges the company header
    ''' fields into the same dictionary. It then appends a FormAction keyed by the officer key, with
    ''' the company key as RefNo. FormActionChanges must not already contain "ListOfPSCs".
    ''' Exceptions are rethrown after the flag is set, so callers see either True or the exception.
    ''' </summary>
    Private Function AddToFormActions(ListOfPSCData As List(Of CHFiler.PSCData), FormActionChanges As Dictionary(Of String, Object), ByRef FormActions_O As List(Of General.FormAction), PSCData As CHFiler.PSCData, ByRef CompanyHeader As ClientManager_BLL.clsPSCCompanyHeader, FormName As String, FormDescription As String, ReportName As String, OfficerKey As Long, CompanyKey As Long, JustCommit As Boolean) As Boolean
        Dim mResult As Boolean = True
        Dim NewPSCData As New List(Of CHFiler.PSCData)
        Try
            NewPSCData.Add(PSCData)
            FormActionChanges.Add("ListOfPSCs", NewPSCData)
            AddCompanyFields(CompanyHeader, FormActionChanges)
            ' Form_AR_Presenter is fixed to "IGNORE", and CommitToRegisterOnly carries JustCommit
            ' so the action can be applied to the register only.
            FormActions_O.Add(New General.FormAction With {.FormClient = CompanyHeader.Name, .FormKey = OfficerKey.ToString, .UseThis_RefNo = CompanyKey.ToString,
                            .FormName = FormName, .FormDescription = FormDescription,
                            .Form_PDF_Printed = False, .FormCrystalReportName = ReportName, .FormCrystalTable = Nothing,
                            .Form_CH_FilerTransport = Nothing, .Form_CH_Sent = False,
                            .Form_CH_FilerFields = FormActionChanges, .Form_AR_Presenter = "IGNORE", .CommitToRegisterOnly = JustCommit})
        Catch ex As Exception
            mResult = False
            Throw
        End Try
        Return mResult
    End Function

    ''' <summary>
    ''' Picks one form type by priority: Appointed, then Resigned, then any detail field, then
    ''' PSCEvent, else None. For example, flags with both Appointed and Resigned set give
    ''' Notification.
    ''' </summary>
    Private Function GetPSCForm(PersonKey As Long, OfficerKey As Long, ByRef chTicked As ClientManager_BLL.CHFlags) As CHFiler.PSCDataType
        Dim chFlags = clsPSCChangeManager.PSCGetFlags(PersonKey, OfficerKey)
        If chFlags.Appointed Then
            GetPSCForm = CHFiler.PSCDataType.Notification
        ElseIf chFlags.Resigned Then
            GetPSCForm = CHFiler.PSCDataType.Cessation
        ElseIf chFlags.CountryOfRes OrElse chFlags.GovLaw OrElse chFlags.LegalForm OrElse chFlags.Name OrElse chFlags.Nationality OrElse
                   chFlags.PlaceOfReg OrElse chFlags.RegNo OrElse chFlags.RegOffice OrElse chFlags.ResAddress OrElse chFlags.ServiceAddress OrElse chFlags.Nature Then
            GetPSCForm = CHFiler.PSCDataType.ChangeDetails
        ElseIf chFlags.PSCEvent Then
            GetPSCForm = CHFiler.PSCDataType.StatementNotification
        Else
            GetPSCForm = CHFiler.PSCDataType.None
        End If
        ' The fetched flags are handed to chTicked.Clone after the choice, so the caller receives
        ' them through the ByRef argument.
        chTicked.Clone(chFlags)
    End Function

    ''' <summary>
    ''' Queues a single confirmation statement action carrying the company header fields, with no
    ''' per-officer PSC data.
    ''' </summary>
    Public Function ProcessConfirmationStatement(CompanyRefno As Long, ByRef FormActions_O As List(Of General.FormAction), ByRef PaperOnly As Boolean, Optional ByVal DateUpto As Date = Nothing) As Boolean
        Dim mResult As Boolean = False
        Dim FormName As String = String.Empty
        Dim FormDescription As String = String.Empty
        Dim ClientBLL As New ClientStoreBLL
        Dim OfficerBLL As New CVOfficersBLL
        Dim FormsLevelDictionary As New Dictionary(Of String, Object)
        Dim ListOfPSCData As New List(Of CHFiler.PSCData)
        Dim PSCEntityChanges As String = String.Empty
        ' Nothing for a Long is 0, so a zero company number returns False and queues nothing.
        If CompanyRefno = Nothing Then
            mResult = False
        Else
            If CompanyRefno = Nothing Then CompanyRefno = General_SelectedClient.RefNo
            Dim PSCHeader As New clsPSCCompanyHeader(CompanyRefno)
            ' The LLPCS01 variant is chosen only when PMDebugVersion is set and the selected
            ' client's Type is exactly "LLP"; every other case uses CS01.
            If PMDebugVersion Then
                If General_SelectedClient.Type = "LLP" Then
                    FormName = "LLPCS01"
                    FormDescription = "Confirmation statement of information currently held with Companies House and any changes to that information"
                Else
                    FormName = "CS01"
                    FormDescription = "Confirmation statement of information currently held with Companies House and any changes to that information"
                End If
            Else
                FormName = "CS01"
                FormDescription = "Confirmation statement of information currently held with Companies House and any changes to that information"
            End If
            AddCompanyFields(PSCHeader, FormsLevelDictionary)
            ' The client name and RefNo come from the selected client, while the company fields
            ' come from the header built from CompanyRefno. FormKey is "0" because the form is not
            ' tied to an officer.
            FormActions_O.Add(New General.FormAction With {.FormClient = General_SelectedClient.ClientName, .FormKey = "0", .UseThis_RefNo = CInt(General_SelectedClient.RefNo), .FormName = FormName, .FormDescription = FormDescription, .Form_PDF_Printed = False, .FormCrystalReportName = "PSC", .FormCrystalTable = Nothing, .Form_CH_FilerTransport = Nothing, .Form_CH_Sent = False, .Form_CH_FilerFields = FormsLevelDictionary, .CommitToRegisterOnly = False})
        End If
        ' mResult is not set True in either path, so this returns False; the queued form is seen
        ' only through FormActions_O.
        Return mResult
    End Function

End Class
