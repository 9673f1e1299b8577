' Turns a company's PSC change history into Companies House statement forms: PSC08 notifications
' when a company-level statement appears or changes, and PSC09 withdrawals for the statement it
' replaces. ProcessCompanyStatement walks the company's full history, and
' ProcessEntityPSCStatements handles entity-added and save-success rows. Each wraps the statement
' fields, a CHFiler.PSCData and the company fields into a General.FormAction and appends it to the
' caller's list. A row produces a form only when it has no Submitted date. The shared
' CompanyPSCRegisterHasChanged checks the last recorded entry against a statement number to decide
' whether the register needs updating.
Partial Public Class General_ChangesFactory
    ''' <summary>
    ''' Returns True once any PSCData entry is built. pErrored is only ever set to True, never
    ''' cleared. When ForCSOnly is True, entries accumulate in the caller's ListOfPSCData and no
    ''' FormAction is added. A DateUpto of Nothing reads the whole history.
    ''' </summary>
    Public Function ProcessCompanyStatement(ForCSOnly As Boolean, CompanyRefno As Long, ByRef ListOfPSCData As List(Of CHFiler.PSCData), JustCommit As Boolean, ByRef pErrored As Boolean, Optional ByVal FormActions_O As List(Of General.FormAction) = Nothing, Optional ByVal DateUpto As Date = Nothing) As Boolean
        Dim FormActionBuilt As Boolean = False
        ' Counts unsubmitted new statements; a count above one sets pErrored at the end.
        Dim CurrentStatement As Long = 0
        ' Status of the last statement row seen. It is set to -1 after any non-statement row, so
        ' the next statement row always counts as new, even with the same status.
        Dim PreviousStatement As Long = 0
        ' Status being replaced; a withdrawal is only considered when this is above zero.
        Dim PreviousStatementFound As Long = 0
        Dim PreviousStatementFound_PSCNotPrinted As Boolean = False
        Dim BuiltNewStatement_ThisIteration As Boolean = False
        Dim bll As New ClientManager_BLL.ClientStoreBLL
        Dim UK_Comp_Type As String = String.Empty

        If CompanyRefno <> 0 Then

            Dim objCompany As New ClientManager_BLL.clsPSCCompanyHeader(CompanyRefno)
            Dim dsqnresults As DataTable
            Dim drqn As DataRow
            Dim drstatement As DataRow
            Dim drprevious As DataRow
            Dim datacollectionfields As System.Collections.Generic.Dictionary(Of String, Object)
            Dim formfields As System.Collections.Generic.Dictionary(Of String, Object)
            Dim CompType As String = String.Empty
            Dim PSCData As CHFiler.PSCData

            If (objCompany.Type.ToLower = "llp") Then
                CompType = "LLP"
            Else
                CompType = "CompanySecretary"
            End If

            ' An omitted Date parameter equals Nothing (Date.MinValue), which selects the overload
            ' without a cut-off.
            If DateUpto = Nothing Then
                dsqnresults = ClientManager_BLL.clsPSCChangeManager.CompanyLevelChangeHistory(CompanyRefno, ClientManager_BLL.PSCChangeRowType.NONE)
            Else
                dsqnresults = ClientManager_BLL.clsPSCChangeManager.CompanyLevelChangeHistory(CompanyRefno, DateUpto, ClientManager_BLL.PSCChangeRowType.NONE)
            End If

           
            ' Only the first check row is appended, as the last row of the history, so the loop
            ' also sees the company's present statement state.
            Dim warningResult As DataTable = bll.bo_Get_PSCsStatementCheckData(CompanyRefno, "Company")
            If warningResult.Rows.Count > 0 Then
                dsqnresults.ImportRow(warningResult(0))
            End If

            For rowcounter As Long = 0 To (dsqnresults.Rows.Count - 1)
                drqn = dsqnresults.Rows(rowcounter)
                ' Ceased rows are skipped entirely and leave the tracking variables untouched.
                If drqn("PSCRowType") <> ClientManager_BLL.PSCChangeRowType.PSCCeased Then
                    If drqn("PSCRowType") = ClientManager_BLL.PSCChangeRowType.CompanyStatement Then 'this is here to cope with the last row being added and statement not complete
                        ' Example with statement Status values 3, 3, 5. Row one: 0 differs from 3,
                        ' so it is new, but PreviousStatementFound is 0, so there is no
                        ' withdrawal. Row two: equal, so nothing happens. Row three: 3 differs
                        ' from 5, so 3 is withdrawn and 5 is notified.
                        If PreviousStatement <> drqn("Status") Then
                            PreviousStatementFound = PreviousStatement
                            PreviousStatementFound_PSCNotPrinted = True
                            BuiltNewStatement_ThisIteration = True
                            PreviousStatement = drqn("Status")
                        Else
                            PreviousStatementFound_PSCNotPrinted = False
                            BuiltNewStatement_ThisIteration = False
                        End If
                    Else
                        ' A non-PSCCeased, non-statement row flags the current statement for
                        ' withdrawal, but no new notification follows.
                        PreviousStatementFound_PSCNotPrinted = True
                        BuiltNewStatement_ThisIteration = False
                        PreviousStatementFound = PreviousStatement
                        PreviousStatement = -1
                    End If

                    ' A withdrawal needs an earlier positive status as well as the flag.
                    If PreviousStatementFound_PSCNotPrinted = True AndAlso PreviousStatementFound > 0 Then
                        If ClientManager_BLL.GlobalFunctions.NzDate(drqn("Submitted"), Date.MinValue) = Date.MinValue Then


                            ' Outside CS-only mode, each form gets its own list and field
                            ' dictionary, so earlier FormActions keep their contents.
                            If ForCSOnly = False Then
                                ListOfPSCData = New List(Of CHFiler.PSCData)
                                formfields = New System.Collections.Generic.Dictionary(Of String, Object)
                                UK_Comp_Type = "PSC09"
                            End If
                            ' The withdrawal is built from the last notified statement row and the
                            ' one before it, not from the current row.
                            AddStatementsFields(drstatement, drprevious, datacollectionfields)


                            ' A PSCData entry and form are built only when the statement fields
                            ' come back non-empty.
                            If Not datacollectionfields Is Nothing AndAlso datacollectionfields.Count > 0 Then
                                PSCData = New CHFiler.PSCData
                                PSCData.CompanyKey = CompanyRefno
                                PSCData.OfficerKey = drstatement("OfficerKey")
                                PSCData.Data = datacollectionfields
                                PSCData.DataType = CHFiler.PSCDataType.StatementWithdrawal
                                PSCData.PSCRow = drstatement
                                ListOfPSCData.Add(PSCData)
                                ' ListOfPSCs is added before the company fields here, unlike in
                                ' ProcessEntityPSCStatements.
                                If ForCSOnly = False Then formfields.Add("ListOfPSCs", ListOfPSCData)
                                If ForCSOnly = False Then AddCompanyFields(objCompany, formfields)
                                If ForCSOnly = False Then FormActions_O.Add(New General.FormAction With {.FormClient = objCompany.Name, .FormKey = drstatement("OfficerKey").ToString, .UseThis_RefNo = CompanyRefno.ToString, .FormName = UK_Comp_Type, .FormDescription = "Update to PSC statements", .Form_PDF_Printed = False, .FormCrystalReportName = "PSC", .FormCrystalTable = Nothing, .Form_CH_FilerTransport = Nothing, .Form_CH_Sent = False, .Form_CH_FilerFields = formfields, .CommitToRegisterOnly = JustCommit})

                                FormActionBuilt = True
                            End If
                        End If
                    End If

                    ' Runs after the withdrawal block, so for one changed row the PSC09 is queued
                    ' before the PSC08.
                    If BuiltNewStatement_ThisIteration = True Then
                        If ClientManager_BLL.GlobalFunctions.NzDate(drqn("Submitted"), Date.MinValue) = Date.MinValue Then


                            If ForCSOnly = False Then
                                ListOfPSCData = New List(Of CHFiler.PSCData)
                                formfields = New System.Collections.Generic.Dictionary(Of String, Object)
                                UK_Comp_Type = "PSC08"
                            End If
                            ' The notification compares the current row with the last statement
                            ' row.
                            AddStatementsFields(drqn, drstatement, datacollectionfields)


                            If Not datacollectionfields Is Nothing AndAlso datacollectionfields.Count > 0 Then
                                PSCData = New CHFiler.PSCData
                                PSCData.CompanyKey = CompanyRefno
                                PSCData.OfficerKey = drqn("OfficerKey")
                                PSCData.Data = datacollectionfields
                                PSCData.DataType = CHFiler.PSCDataType.StatementNotification
                                PSCData.PSCRow = drqn
                                ListOfPSCData.Add(PSCData)
                                If ForCSOnly = False Then formfields.Add("ListOfPSCs", ListOfPSCData)
                                If ForCSOnly = False Then AddCompanyFields(objCompany, formfields)
                                If ForCSOnly = False Then FormActions_O.Add(New General.FormAction With {.FormClient = objCompany.Name, .FormKey = drqn("OfficerKey").ToString, .UseThis_RefNo = CompanyRefno.ToString, .FormName = UK_Comp_Type, .FormDescription = "Notification of a statement for a person of significant control", .Form_PDF_Printed = False, .FormCrystalReportName = "PSC", .FormCrystalTable = Nothing, .Form_CH_FilerTransport = Nothing, .Form_CH_Sent = False, .Form_CH_FilerFields = formfields, .CommitToRegisterOnly = JustCommit})

                                FormActionBuilt = True
                            End If
                            ' Counts only unsubmitted notifications, so already-filed statements
                            ' never raise pErrored.
                            CurrentStatement = CurrentStatement + 1
                        End If
                        ' The rows shift even when the row was already submitted, so a later
                        ' withdrawal refers to the latest statement.
                        drprevious = drstatement
                        drstatement = drqn
                    End If
                End If
            Next
        End If

        ' Example: two unsubmitted new statements give CurrentStatement = 2, so pErrored becomes
        ' True.
        If CurrentStatement > 1 Then pErrored = True
        Return FormActionBuilt
    End Function

    ''' <summary>
    ''' Builds one PSC08 or PSC09 FormAction for each unsubmitted company-level row in the
    ''' entity-added and save-success histories. Returns True if any were added.
    ''' </summary>
    Public Function ProcessEntityPSCStatements(CompanyRefno As Long, ByRef FormActions_O As List(Of General.FormAction), ByVal JustCommit As Boolean) As Boolean
        Dim FormActionBuilt As Boolean = False
        Dim datacollectionfields As System.Collections.Generic.Dictionary(Of String, Object)
        Dim PSCType As CHFiler.PSCDataType
        Dim UK_Comp_Type As String = String.Empty
        Dim UK_Comp_Descrip As String = String.Empty
        Dim bll As New ClientManager_BLL.ClientStoreBLL
        Dim formfields As New System.Collections.Generic.Dictionary(Of String, Object)
        Dim ListOfPSCData As New List(Of CHFiler.PSCData)
        Dim result As DataTable
        Dim resultentityadd As DataTable
        Dim itemadd As DataRow
        Dim itemcheck As DataRow
        Dim PSCData As CHFiler.PSCData

        Dim ObjCompany As ClientManager_BLL.clsPSCCompanyHeader
        ' Starts empty so either history can be merged in, or neither if both come back Nothing.
        Dim ds As DataTable = New DataTable

        If CompanyRefno = 0 Then Return False
        If JustCommit = True Then Return False 'Only need to commit and exit sub as the register does not change for entities

        ObjCompany = New ClientManager_BLL.clsPSCCompanyHeader(CompanyRefno)
        resultentityadd = ClientManager_BLL.clsPSCChangeManager.CompanyLevelChangeHistory(CompanyRefno, ClientManager_BLL.PSCChangeRowType.EntityAdded)
        result = ClientManager_BLL.clsPSCChangeManager.CompanyLevelChangeHistory(CompanyRefno, ClientManager_BLL.PSCChangeRowType.CHSaveSuccess)

        ' Both histories are merged into one table, and the loop treats it as a single ordered
        ' sequence.
        If Not resultentityadd Is Nothing Then ds.Merge(resultentityadd)
        If Not result Is Nothing Then ds.Merge(result)

        For rowcounter As Long = 0 To (ds.Rows.Count - 1)
            itemcheck = ds.Rows(rowcounter)

            ' The row before the current one is passed as the comparison row; the first row has
            ' none.
            If rowcounter > 0 Then
                itemadd = ds.Rows(rowcounter - 1)
            Else
                itemadd = Nothing
            End If

            ' Fresh per row, because each FormAction keeps a reference to its own dictionary and
            ' list.
            formfields = New System.Collections.Generic.Dictionary(Of String, Object)
            ListOfPSCData = New List(Of CHFiler.PSCData)

            If ClientManager_BLL.GlobalFunctions.NzDate(itemcheck("Submitted"), Date.MinValue) = Date.MinValue Then
                ' Only rows with no PersonKey (zero or null) are company-level statements.
                If ClientManager_BLL.GlobalFunctions.NzLong(itemcheck("PersonKey"), 0) = 0 Then
                    ' There is no Case Else, so any other row type keeps the PSCType and form name
                    ' set by an earlier row, or empty ones.
                    Select Case ClientManager_BLL.GlobalFunctions.NzLong(itemcheck("PSCRowType"), 0)
                        Case ClientManager_BLL.PSCChangeRowType.EntityAdded
                            'empty or statement added
                            PSCType = CHFiler.PSCDataType.StatementNotification
                            UK_Comp_Type = "PSC08"
                            UK_Comp_Descrip = "Notification of a statement for a person of significant control"
                        Case ClientManager_BLL.PSCChangeRowType.CHSaveSuccess
                            'Statements Removed
                            PSCType = CHFiler.PSCDataType.StatementWithdrawal
                            UK_Comp_Type = "PSC09"
                            UK_Comp_Descrip = "Update to PSC statements"
                    End Select

                    AddStatementsFields(itemcheck, itemadd, datacollectionfields)
                    If Not datacollectionfields Is Nothing AndAlso datacollectionfields.Count > 0 Then
                        PSCData = New CHFiler.PSCData
                        PSCData.CompanyKey = CompanyRefno
                        PSCData.OfficerKey = itemcheck("OfficerKey")
                        PSCData.Data = datacollectionfields
                        PSCData.DataType = PSCType
                        PSCData.PSCRow = itemcheck
                        ListOfPSCData.Add(PSCData)
                        AddCompanyFields(ObjCompany, formfields)
                        formfields.Add("ListOfPSCs", ListOfPSCData) 'Had to move this to end as later calls on AddCompanyFields messes with Dictionary array and items shift elements
                        ' The client name and reference come from General_SelectedClient, not the
                        ' company header, and FormKey is fixed at "0".
                        FormActions_O.Add(New General.FormAction With {.FormClient = General_SelectedClient.ClientName, .FormKey = "0", .UseThis_RefNo = General_SelectedClient.RefNo, .FormName = UK_Comp_Type, .FormDescription = UK_Comp_Descrip, .Form_PDF_Printed = False, .FormCrystalReportName = "PSC", .FormCrystalTable = Nothing, .Form_CH_FilerTransport = Nothing, .Form_CH_Sent = False, .Form_CH_FilerFields = formfields, .CommitToRegisterOnly = False})

                        FormActionBuilt = True
                    End If
                End If
            End If
        Next

        Return FormActionBuilt
    End Function

    ''' <summary>
    ''' Returns True when the PSC register needs updating. Statement number 1 expects the last
    ''' entry's Status to be Undertied, and 2 expects PSCAdded; a mismatch means changed. Otherwise
    ''' the result depends on unsubmitted unidentified entries, unless JustCommit is set.
    ''' </summary>
    Public Shared Function CompanyPSCRegisterHasChanged(CompanyRefno As Long, JustCommit As Boolean, pCurrentStatement As Long) As Boolean
        Dim result As Boolean = False
        Dim bll As New ClientManager_BLL.ClientStoreBLL
        Dim lastCSDoc As DataRow
        Dim hasUnsubs As Boolean = False
        Dim currentStatement_NotPrinted As Boolean = False

        If CompanyRefno <> 0 Then

            lastCSDoc = ClientManager_BLL.clsPSCChangeManager.GetLastEntry(CompanyRefno)

            ' No previous entry while the caller has a statement counts as a change.
            If lastCSDoc Is Nothing And pCurrentStatement <> 0 Then

                result = True
            Else
                ' Example: pCurrentStatement = 2 with a last Status of Undertied does not match
                ' PSCAdded, so the result is True. Values other than 1 or 2 skip both checks.
                If pCurrentStatement = 1 Then
                    If lastCSDoc.Item("Status") <> ClientManager_BLL.PSCChangeRowType.Undertied Then currentStatement_NotPrinted = True
                ElseIf pCurrentStatement = 2 Then
                    If lastCSDoc.Item("Status") <> ClientManager_BLL.PSCChangeRowType.PSCAdded Then currentStatement_NotPrinted = True
                End If


                If currentStatement_NotPrinted = False Then
                    If JustCommit = False Then
                        ' In this branch currentStatement_NotPrinted is False, so the result is
                        ' just whether unsubmitted unidentified entries exist.
                        hasUnsubs = ClientManager_BLL.clsPSCChangeManager.HasUnsubmittedUnidentifieds(CompanyRefno)
                        result = If(currentStatement_NotPrinted = True, True, hasUnsubs)
                    Else
                        ' With JustCommit set, pending unidentified entries are ignored, and this
                        ' branch returns False.
                        result = currentStatement_NotPrinted
                    End If
                Else
                    result = True
                End If
            End If
        End If

        Return result
    End Function

    Public Function GenerateWithdrawalPSC()

    End Function

End Class
