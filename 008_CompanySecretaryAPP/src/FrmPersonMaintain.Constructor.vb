' Backs a form for maintaining a person or client record, covering setup, field validation, the
' client lock, company fields and the jobs-and-services grid. The constructor hides the linked
' tabs and clears the address flip values before the form is used. The tax and PAYE boxes are
' checked on Validating and report problems through ErrorProvider1, and every text change goes
' through Setedit. Company-field controls are copied into row 0 of tbl_ClientCompanyFields and
' saved through ClientCompanyFieldsBLL. Completing a job in the grid, or editing it in the
' workflow dialog, can offer a period end through modServices.AddService, which leads to a grid
' reload and MDIMain.SYNC; bLoading and m_Manual guard these reloads and cell writes.
Imports ClientManager_DAL.ds_ClientManager
Imports ClientManager_BLL
Imports CompanySecretary_APP.General
Imports Janus.Windows.GridEX
Imports Janus.Windows.Common

Partial Public Class FrmPersonMaintain
    Inherits System.Windows.Forms.Form

#Region "Functions and Subs"

#Region "Gender Title Check"
    ''' <summary>
    ''' Reports whether a title agrees with a gender, ignoring case. A male-group title needs "MALE"
    ''' and a female-group title needs "FEMALE", and any other title, including an empty one,
    ''' passes. For example, "Mrs" with "Male" gives False, while "Dr" gives True with any gender. A
    ''' Nothing title raises on ToUpper, and the gender is read only for the two gendered groups.
    ''' </summary>
    Private Function bTitle_Gender_Check(ByVal pTitle As String, ByVal pGender As String) As Boolean
        Dim bResult As Boolean = False
        Dim bTitleCheck As Boolean = True
        Select Case pTitle.ToUpper
            Case "MR", "MISTER", "LORD", "SIR", "MR."
                'm
                bTitleCheck = True
                If (pGender.ToUpper = "MALE") Then
                    bResult = True
                Else
                    bResult = False
                End If
            Case "MISS", "MS", "MRS", "DAME", "MISS.", "MS.", "MRS.", "LADY"
                'f
                bTitleCheck = True
                If (pGender.ToUpper = "FEMALE") Then
                    bResult = True
                Else
                    bResult = False
                End If
            Case Else
                'anyone
                bTitleCheck = True
                bResult = True
        End Select


        Return bResult
    End Function

    ''' <summary>
    ''' Maps a title to "Male" or "Female" using the same two title lists as bTitle_Gender_Check,
    ''' and to an empty string otherwise. The lists in the two functions must be kept identical or
    ''' they will disagree.
    ''' </summary>
    Private Function sTitle_Gender_Check(ByVal pTitle As String) As String
        Dim sResult As String
        Select Case pTitle.ToUpper
            Case "MR", "MISTER", "LORD", "SIR", "MR."
                sResult = "Male"
            Case "MISS", "MS", "MRS", "DAME", "MISS.", "MS.", "MRS.", "LADY"
                sResult = "Female"
            Case Else
                sResult = String.Empty
        End Select


        Return sResult
    End Function
#End Region 'Gender Title Checks

    ''' <summary>
    ''' bCSActive and bLoading are set before InitializeComponent, so they already hold these values
    ''' during any events raised while the designer code builds the controls.
    ''' </summary>
    Public Sub New()
        bCSActive = False
        bLoading = True
        InitializeComponent()
        ' Each linked tab is found by its key and starts hidden, and nothing in this constructor
        ' shows them again.
        With UiLinks
            .TabPages("uiofficer").TabVisible = False
            .TabPages("tp_PSC").TabVisible = False
            .TabPages("uishares").TabVisible = False
            .TabPages("uiallroles").TabVisible = False
            .TabPages("uicompanieshouse").TabVisible = False
            .TabPages("uiservices").TabVisible = False
            .TabPages("uicomms").TabVisible = False
            .TabPages("tp_partnershipmembers").TabVisible = False
            .TabPages("uilink").TabVisible = False
            .TabPages("uidocuments").TabVisible = False
        End With
        Me.Icon = My.Resources.PracticeManager
        ' Every home-address flip value and its service-address counterpart starts as an empty
        ' string.
        sTB_Premise_FlipVal = ""
        sTB_Street_FlipVal = ""
        sTB_PostTown_FlipVAl = ""
        sTB_County_FlipVal = ""
        sTB_Postcode_FlipVal = ""
        sTB_CountryCode_FlipVal = ""
        sTB_PremiseService_FlipVal = ""
        sTB_StreetService_FlipVal = ""
        sTB_PostTownService_FlipVAl = ""
        sTB_CountryCodeService_FlipVal = ""
        sTB_CountyService_FlipVal = ""
        sTB_PostcodeService_FlipVal = ""
    End Sub

    ''' <summary>
    ''' Reacts only when the form is in SHAREHOLDER mode. In any other mode, ticking the box does
    ''' nothing here.
    ''' </summary>
    Private Sub cb_Add_JSHNames_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cb_Add_JSHNames.CheckedChanged
        If _MyMode = Modes.SHAREHOLDER Then
            CheckJointShareNames()
        End If
    End Sub

    ''' <summary>
    ''' Hides the checkbox itself, whatever its checked state.
    ''' </summary>
    Private Sub CheckJointShareNames()
        cb_Add_JSHNames.Visible = False
    End Sub

    ''' <summary>
    ''' Asks ClientStoreBLL whether joint holder names exist for _OfficerKey. Any exception is
    ''' rethrown with a bare Throw, so the caller sees the original stack trace.
    ''' </summary>
    Private Function JointShareHoldingsHasRows() As Boolean
        Dim bResult As Boolean = False
        Try
            Dim bHasHolderNamesBeenAdded As Boolean = oClientStoreBLL.Has_Joint_SharHolderNames(_OfficerKey)
            bResult = bHasHolderNamesBeenAdded
        Catch ex As Exception
            Throw
        End Try
        Return bResult
    End Function

    ''' <summary>
    ''' Unticking also clears the date, so no stale date of death is left behind the hidden box.
    ''' </summary>
    Private Sub chkDeceased_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDeceased.CheckedChanged
        If chkDeceased.Checked Then
            tb_DeceasedDate.Visible = True
            lnk_Dod.Visible = True
        Else
            tb_DeceasedDate.Visible = False
            lnk_Dod.Visible = False
            tb_DeceasedDate.Clear()
        End If
    End Sub

    ''' <summary>
    ''' An empty UTR is allowed. Non-empty text must pass GlobalFunctions.CheckUTR, otherwise
    ''' e.Cancel keeps focus in the box and the error icon is shown. The Validated handler clears
    ''' the icon once the value passes.
    ''' </summary>
    Private Sub tb_UTR_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles tb_UTR.Validating
        If tb_UTR.Text.Length > 0 Then
            Dim bIsValid As Boolean = GlobalFunctions.CheckUTR(tb_UTR.Text)
            If bIsValid = False Then
                e.Cancel = True
                ErrorProvider1.SetError(Me.tb_UTR, "UTR invalid")
            End If
        End If
    End Sub

    Private Sub tb_UTR_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles tb_UTR.Validated
        ErrorProvider1.SetError(Me.tb_UTR, String.Empty)
    End Sub

    ''' <summary>
    ''' IsNumeric accepts any text that VB can read as a number, so signed or decimal entries also
    ''' pass. Empty text is allowed, and the error is cleared in the Validated handler.
    ''' </summary>
    Private Sub tb_PAYEDistrict_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles tb_PAYEDistrict.Validating
        If tb_PAYEDistrict.Text.Length > 0 Then
            If Not IsNumeric(tb_PAYEDistrict.Text) Then
                e.Cancel = True
                ErrorProvider1.SetError(Me.tb_PAYEDistrict, "Invalid number")
            End If
        End If
    End Sub

    Private Sub tb_PAYEDistrict_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles tb_PAYEDistrict.Validated
        ErrorProvider1.SetError(Me.tb_PAYEDistrict, String.Empty)
    End Sub

    ''' <summary>
    ''' Every keystroke in the UTR, PAYE district and tax district boxes goes through Setedit.
    ''' </summary>
    Private Sub tb_UTR_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tb_UTR.TextChanged
        Setedit()
    End Sub

    Private Sub tb_PAYEDistrict_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tb_PAYEDistrict.TextChanged
        Setedit()
    End Sub

    Private Sub tb_TaxDistrict_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tb_TaxDistrict.TextChanged
        Setedit()
    End Sub

    Private Sub tb_TaxDistrict_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles tb_TaxDistrict.Validating
        If tb_TaxDistrict.Text.Length > 0 Then
            If Not IsNumeric(tb_TaxDistrict.Text) Then
                e.Cancel = True
                ErrorProvider1.SetError(Me.tb_TaxDistrict, "Invalid number")
            End If
        End If
    End Sub

    Private Sub tb_TaxDistrict_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles tb_TaxDistrict.Validated
        ErrorProvider1.SetError(Me.tb_TaxDistrict, String.Empty)
    End Sub

    ''' <summary>
    ''' The date picker is opened with an empty caption and the current date and time as its
    ''' starting text, and its result replaces the box text.
    ''' </summary>
    Private Sub lnk_Dod_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnk_Dod.LinkClicked
        tb_DeceasedDate.Text = General.Helpers.Invoke_DatePicker(String.Empty, Now.ToString)
    End Sub

    ''' <summary>
    ''' Works only when a client-store row is loaded and an assignee is selected. The button caption
    ''' decides the direction: "Lock" locks the client to the assignee, and any other caption
    ''' unlocks it. After the user agrees, the database change is made through ClientStoreBLL, then
    ''' mirrored into row 0 and the UI through SetLocked.
    ''' </summary>
    Private Sub cmdLocked_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLocked.Click
        If tbl_ClientStore.Rows.Count > 0 Then

            If (mccAssignedTo.SelectedIndex) >= 0 Then
                If cmdLocked.Text = "Lock" Then
                    Dim response = MessageBox.Show("Do you want to make this client private?", "Lock client", MessageBoxButtons.YesNo, MessageBoxIcon.Question)

                    If (response = DialogResult.Yes) Then

                        oClientStoreBLL.lockClientToUser(General_SelectedClient.RefNo, CStr(mccAssignedTo.Value))
                        tbl_ClientStore(0).LockedTo = CStr(mccAssignedTo.Value)
                        SetLocked(True)
                    End If

                Else


                    Dim response = MessageBox.Show("Do you want to make this client public?", "Unlock client" & mccAssignedTo.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question)

                    If (response = DialogResult.Yes) Then

                        oClientStoreBLL.unlockClient(General_SelectedClient.RefNo)
                        SetLocked(False)
                        tbl_ClientStore(0).SetLockedToNull()
                    End If
                End If
                ' The database was already written by the BLL call, so the mirrored LockedTo value
                ' in row 0 is marked unchanged. This also runs when the user answers No.
                tbl_ClientStore(0).AcceptChanges()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Saves only for the sole trader, partnership, trust and other entity types, compared in lower
    ''' case, and returns False for any other type. It updates the existing row 0, or builds a new
    ''' row and inserts it when the table is empty. Inside the Try, an exception is shown in a
    ''' message box and is not rethrown.
    ''' </summary>
    Public Function update_Corporate() As Boolean
        Dim bResult As Boolean = False
        Dim iResult As Integer
        Dim sTestClientType As String = cboEntityType.SelectedValue.tolower()
        Try

            If sTestClientType = "sole trader" OrElse sTestClientType = "partnership" OrElse sTestClientType = "trust" OrElse sTestClientType = "other" Then

                If tbl_ClientCompanyFields.Rows.Count > 0 Then
                    PopulateCCFTableFromUI(tbl_ClientCompanyFields(0))
                    iResult = oClientCompany.Update(tbl_ClientCompanyFields(0))
                Else
                    Dim aRow As ClientCompanyFieldsRow = tbl_ClientCompanyFields.NewRow

                    PopulateCCFTableFromUI(aRow)
                    tbl_ClientCompanyFields.Rows.Add(aRow)
                    iResult = oClientCompany.Insert(tbl_ClientCompanyFields(0))
                End If
                If iResult <> 1 Then
                    bResult = True
                End If

            End If

        Catch ex As Exception
            MsgBox(ex.Message)

        End Try
        Return bResult
    End Function


    ''' <summary>
    ''' Opens the date picker seeded with the box's current text and writes the chosen value back to
    ''' the box.
    ''' </summary>
    Private Sub lnkStarted_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkStarted.LinkClicked
        tb_Started.Text = Invoke_DatePicker(tbl_ClientCompanyFields.IncorporationDateColumn.Caption, tb_Started.Text)
    End Sub

    Private Sub lnkCeased_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCeased.LinkClicked
        tb_Ceased.Text = Invoke_DatePicker(tbl_ClientCompanyFields.IncorporationDateColumn.Caption, tb_Ceased.Text)
    End Sub

    ''' <summary>
    ''' Passing True hides the PAYE, accounts office, year-end and VAT boxes together with their
    ''' labels. Passing False shows them again.
    ''' </summary>
    Private Sub DisplayTrustView(ByVal bVal As Boolean)
        Dim bDisplayVal As Boolean = Not bVal
        tb_PAYEDistrict.Visible = bDisplayVal
        lblPAYEDist.Visible = bDisplayVal

        tb_PAYERef.Visible = bDisplayVal
        lblPAYERef.Visible = bDisplayVal

        tb_AccountsOfficeRef.Visible = bDisplayVal
        lblAccOffRef.Visible = bDisplayVal

        tb_YearEnd.Visible = bDisplayVal
        lblYearEnd.Visible = bDisplayVal

        tb_VATNo.Visible = bDisplayVal
        lblVatNo.Visible = bDisplayVal
    End Sub

    ''' <summary>
    ''' Copies the company controls into the given row. A date box that shows the blank "  /  /"
    ''' pattern, or text IsDate rejects, becomes a null column. Empty text boxes also become nulls,
    ''' and the PAYE reference is stored in upper case. ClientRefno is always overwritten with
    ''' _RefNoIn.
    ''' </summary>
    Private Sub PopulateCCFTableFromUI(ByVal aRow As ClientManager_DAL.ds_ClientManager.ClientCompanyFieldsRow)
        With aRow
            If tb_Started.Text.Equals("  /  /") Then
                .SetStartedTradingDateNull()
            ElseIf IsDate(tb_Started.Text) Then
                .StartedTradingDate = CDate(tb_Started.Text)
            Else
                .SetStartedTradingDateNull()
            End If

            If tb_Ceased.Text.Equals("  /  /") Then
                .SetCessationDateNull()
            ElseIf IsDate(tb_Ceased.Text) Then
                .CessationDate = CDate(tb_Ceased.Text)
            Else
                .SetCessationDateNull()
            End If
            If tb_YearEnd.Text.Equals("  /") Then
                .SetYearEndNull()
            ElseIf IsDate(tb_YearEnd.Text & "/" & Now.Year.ToString) Then
                .YearEnd = CDate(tb_YearEnd.Text & "/" & Now.Year.ToString)
            Else
                .SetYearEndNull()
            End If
            If tb_PAYEDistrict.Text = String.Empty Then
                .SetPAYEDistrictNull()
            Else
                .PAYEDistrict = tb_PAYEDistrict.Text
            End If
            If tb_PAYERef.Text = String.Empty Then
                .SetPAYERefNull()
            Else
                .PAYERef = tb_PAYERef.Text.ToUpper
            End If
            If tb_UTR.Text = String.Empty Then
                .SetTaxRefNull()
            Else
                .TaxRef = tb_UTR.Text
            End If
            If tb_AccountsOfficeRef.Text = String.Empty Then
                .SetAccountsOfficeRefNull()
            Else
                .AccountsOfficeRef = tb_AccountsOfficeRef.Text
            End If

            .ClientRefno = _RefNoIn
        End With
    End Sub

    ''' <summary>
    ''' Rebinds the grid to the service dataset for PersonKey. bLoading is forced to True during the
    ''' rebind and then returns to the caller's value, so a reload nested inside another load does
    ''' not end the outer one.
    ''' </summary>
    Private Sub ShowServicesAndJobsGrid(Optional ByVal bNoRefreshmenu As Boolean = False)
        Dim bCurrentloading As Boolean = bLoading
        Dim bServicesError As Boolean = False
        bLoading = True

        With grd_JobsAndServices
            .DataMember = "Main"
            ' The "Main" and "Subs" member names must match the table names in the dataset
            ' returned by GetServiceDataSetForClientView.
            .RootTable.ChildTables("Subs").DataMember = "Subs"

            ' bServicesError is read after this call as the service manager's report that part of
            ' the fetch failed.
            .DataSource = ClientManager_BLL.clsServiceManager.GetServiceDataSetForClientView(PersonKey, bServicesError)

            ' Sort keys on the child table are cleared, so the sub rows appear in the order the
            ' dataset supplies.
            .Tables(0).ChildTables(0).SortKeys.Clear()

            ' Callers pass True to keep the existing context menu instead of rebuilding it.
            If Not bNoRefreshmenu Then
                CreateServicesContextMenuAndSetToGrid()
            End If

            ' When the error flag is set, an empty grid gets the message that the jobs could not
            ' be read. A partly filled grid gets the message that some job statuses are missing.
            ' The label is made visible here but is never hidden here.
            If bServicesError Then
                If grd_JobsAndServices.RowCount = 0 Then
                    Me.lblServicesWarn.Text = "Practice Manager was unable to retrieve the jobs for this client. This is a data problem please call support!"
                Else
                    Me.lblServicesWarn.Text = "Practice Manager was unable to retrieve the status of every job for this client. If this problem persists please call support!"
                End If
                lblServicesWarn.Visible = True
            End If

        End With
        bLoading = False
        bLoading = bCurrentloading
    End Sub

    ''' <summary>
    ''' m_Manual is set before this handler writes grid cells itself. Those writes raise
    ''' CellValueChanged again, and the nested calls return at once. Only child rows and the
    ''' sComplete column are handled. Ticking a job that is not yet complete completes it, and
    ''' unticking a complete job clears its completion.
    ''' </summary>
    Private Sub grd_JobsAndServices_CellValueChanged(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.ColumnActionEventArgs) Handles grd_JobsAndServices.CellValueChanged
        If Not m_Manual Then
            m_Manual = True
            Dim rowInQuestion As GridEXRow
            Dim rowParent As GridEXRow
            Dim lOldRefno As Long = 0
            Dim bHasDateComplete As Boolean = False
            rowInQuestion = sender.currentrow

            If Not sender.currentrow.Parent Is Nothing Then
                rowParent = sender.currentrow.parent
                Select Case e.Column.Key.ToLower
                    Case "scomplete"
                        Dim aService As New clsService
                        Dim aServiceItem As New clsServiceItem
                        aService.Load(rowInQuestion.Cells("Refno").Value)
                        aServiceItem.Load(aService.ServiceRefNo)
                        ' The branch follows the Complete flag stored for the service, not the new
                        ' cell value. A stored incomplete job is treated as being completed, and a
                        ' stored complete job as being reopened.
                        If Not aService.Complete Then
                            If Not ClientManager_BLL.clsServiceManager.AllJobStagesComplete(aService) Then
                                Dim dlgCompleteJobs As New frmCoSecFilingDialog
                                dlgCompleteJobs.Caption = "This job has incomplete stages. Would you like to complete them?"
                                dlgCompleteJobs.messageIcon = Windows.Forms.MessageBoxIcon.Question
                                dlgCompleteJobs.btnNo.Text = "Review"
                                dlgCompleteJobs.btnRemind.Text = "Cancel"
                                dlgCompleteJobs.Text = aService.Name

                                ' Yes completes every stage. No, shown as Review, opens the
                                ' workflow when CM_License.Active and then reloads the service to
                                ' pick up any completion date. Ignore resets the tick and the date
                                ' cell.
                                Select Case dlgCompleteJobs.ShowDialog
                                    Case DialogResult.Yes
                                        bHasDateComplete = True
                                        ClientManager_BLL.clsServiceManager.CompleteAllJobStages(aService)
                                    Case DialogResult.No
                                        If CM_License.Active Then
                                            lOldRefno = aService.RefNo
                                            EditJobService()
                                            aService.Load(lOldRefno)
                                            ' After the reload, Date.MinValue means the workflow
                                            ' left the job without a completion date, so the tick
                                            ' is undone.
                                            If Not aService.DateComplete.Equals(Date.MinValue) Then
                                                rowInQuestion.Cells("sDateComplete").Value = aService.DateComplete
                                                bHasDateComplete = True
                                            Else
                                                rowInQuestion.Cells("sComplete").Value = False
                                                rowInQuestion.Cells("sDateComplete").Value = DBNull.Value
                                            End If
                                        End If
                                    Case DialogResult.Ignore
                                        bHasDateComplete = False
                                        rowInQuestion.Cells("sComplete").Value = False
                                        rowInQuestion.Cells("sDateComplete").Value = DBNull.Value


                                End Select
                            Else
                                bHasDateComplete = True
                            End If

                            If bHasDateComplete Then

                                ' A blank completion cell is filled with today's date. A date
                                ' already in the cell is kept and saved as entered.
                                If IsDBNull(rowInQuestion.Cells("sDateComplete").Value) OrElse rowInQuestion.Cells("sDateComplete").Value Is Nothing Then
                                    rowInQuestion.Cells("sDateComplete").Value = Date.Today
                                    aService.DateComplete = Date.Today
                                Else
                                    aService.DateComplete = rowInQuestion.Cells("sDateComplete").Value
                                End If

                                aService.Complete = True
                                aService.Save()

                                ' Lanviria items are never offered a period end. The next check
                                ' limits the offer to a row whose RefNo equals its parent's RefNo.
                                If Not aServiceItem.Lanviria Then
                                    If rowParent.Cells("RefNo").Value = rowInQuestion.Cells("RefNo").Value Then
                                        If MsgBox("Do you want to period end job " & aServiceItem.ServiceName & "?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Period End") = MsgBoxResult.Yes Then
                                            If aServiceItem IsNot Nothing Then
                                                Dim aRegisterForm As frm_CombRegister = Nothing
                                                ' AddService is given Nothing for the register form.
                                                ' The grid is reloaded only when it returns True,
                                                ' but MDIMain.SYNC runs either way.
                                                If modServices.AddService(aRegisterForm, Me, aServiceItem, True) Then
                                                    ShowServicesAndJobsGrid()
                                                End If
                                                aServiceItem = Nothing
                                                My.Forms.MDIMain.SYNC()
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        Else
                            ' Reopening a job clears the grid date and saves the service as not
                            ' complete, with its DateComplete reset to Nothing.
                            rowInQuestion.Cells("sDateComplete").Value = DBNull.Value
                            aService.Complete = False
                            aService.DateComplete = Nothing
                            aService.Save()
                        End If
                        aService = Nothing
                        ' Commits the cell edits made above to the grid's data source.
                        grd_JobsAndServices.UpdateData()
                End Select

            End If
            ' Cleared so that the next user edit in the grid is handled again.
            m_Manual = False
        End If
    End Sub

    ''' <summary>
    ''' Opens the workflow and reloads the grid only when CM_License.Active.
    ''' </summary>
    Private Sub grd_JobsAndServices_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grd_JobsAndServices.DoubleClick
        If CM_License.Active Then
            EditJobService()
            ShowServicesAndJobsGrid()
        End If
    End Sub

    ''' <summary>
    ''' Acts only on a current record row, not on group or header rows. The service is loaded by the
    ''' row's RefNo and shown modally in frmServiceWorkflow, and the form's Service is read back
    ''' before the dialog is disposed. A completed job whose item is not Lanviria is offered a
    ''' period end in the same way as in the cell handler. Callers reload the grid themselves
    ''' afterwards.
    ''' </summary>
    Private Sub EditJobService()
        If Me.grd_JobsAndServices.Row >= 0 AndAlso Me.grd_JobsAndServices.CurrentRow.RowType = Janus.Windows.GridEX.RowType.Record Then
            Dim aService As New clsService
            Dim aWorkFlow As New frmServiceWorkflow
            If aService IsNot Nothing Then
                ' The load is skipped when the new object's RefNo already equals the row's RefNo.
                If aService.RefNo <> Me.grd_JobsAndServices.CurrentRow.Cells("RefNo").Value Then
                    aService.Load(Me.grd_JobsAndServices.CurrentRow.Cells("RefNo").Value)
                End If
            Else
                aService.Load(Me.grd_JobsAndServices.CurrentRow.Cells("RefNo").Value)
            End If

            aWorkFlow.Service = aService
            aWorkFlow.ClientID = tb_Reference.Text
            aWorkFlow.ShowDialog()
            aService = aWorkFlow.Service
            aWorkFlow.Dispose()

            If aService.Complete Then
                Dim aServiceItem As New clsServiceItem
                aServiceItem.Load(aService.ServiceRefNo)
                If Not aServiceItem.Lanviria Then
                    If MsgBox("Do you want to period end job " & aService.Name & "?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Period End") = MsgBoxResult.Yes Then
                        If aServiceItem IsNot Nothing Then
                            Dim aRegisterForm As frm_CombRegister = Nothing
                            If modServices.AddService(aRegisterForm, Me, aServiceItem, True) Then
                                ShowServicesAndJobsGrid()
                            End If
                            aServiceItem = Nothing
                            My.Forms.MDIMain.SYNC()
                        End If
                    End If
                End If

            End If

        End If
    End Sub


#End Region

#Region "Declarations"

#Region "Class level variables"

    'Control value changes for edit button
    Private bJointChanged As Boolean = False

#Region "Scand edits"
    ''' <summary>
    ''' Key handed to the service manager when the jobs grid is loaded. It stays 0 unless the caller
    ''' sets it.
    ''' </summary>
    Public PersonKey As Integer = 0

    ''' <summary>
    ''' Starts as OFFICER. The joint-name checkbox handler acts only in SHAREHOLDER mode.
    ''' </summary>
    Dim _MyMode As Modes = Modes.OFFICER

#End Region 'Scand edits

    'Practice Manager
    Dim oClientStoreBLL As New ClientManager_BLL.ClientStoreBLL
    ''' <summary>
    ''' Row 0 is the client whose lock state cmdLocked_Click toggles and mirrors.
    ''' </summary>
    Dim tbl_ClientStore As New ClientManager_DAL.ds_ClientManager.ClientStoreDataTable
    Dim oContactBLL As New ClientManager_BLL.ContactBLL
    Dim tbl_Contact As New ClientManager_DAL.ds_ClientManager.ContactDataTable
    Dim oCVofficersBLL As New ClientManager_BLL.CVOfficersBLL
    Dim tbl_CVofficers As New ClientManager_DAL.ds_ClientManager.CVOfficersDataTable
    Dim oCVCompanyAddressesBLL As New ClientManager_BLL.CVCompanyAddressesBLL
    Dim tbl_CVCompanyAddresses As New ClientManager_DAL.ds_ClientManager.CVCompanyAddressesDataTable
    Dim oClientCompany As New ClientManager_BLL.ClientCompanyFieldsBLL
    ''' <summary>
    ''' update_Corporate works on row 0 of this table, adding that row first when the table is
    ''' empty.
    ''' </summary>
    Dim tbl_ClientCompanyFields As New ClientManager_DAL.ds_ClientManager.ClientCompanyFieldsDataTable
    Dim _tbl_Person As New ClientManager_DAL.ds_ClientManager.PersonDataTable
    Dim Session_Changes As New List(Of String)
    Dim OriginalJointCondition As Boolean = False

    Dim SharesKey As Long = 0
    Dim fAccOfficeRef As String = String.Empty

    Dim _Is_Download As Boolean = False
    Dim m_Previous As Boolean = False
    Dim m_Next As Boolean = False
    Dim m_NextEnabled As Boolean = False
    Dim m_PreviousEnabled As Boolean = False
    Dim m_OldChanges As Boolean = False
    Dim m_AllLoaded As Boolean = False
    ''' <summary>
    ''' Re-entry guard for grd_JobsAndServices_CellValueChanged while it writes cells itself.
    ''' </summary>
    Dim m_Manual As Boolean = False
    Dim m_StopCascade As Boolean = False
    Dim m_NameSignal As Boolean = False
    Dim m_NationalitySignal As Boolean = False
    Dim m_ResAddressSignal As Boolean = False
    Dim m_CountryOfResSignal As Boolean = False
    Dim m_FirstSet As Boolean = False

    ''' <summary>
    ''' Written into ClientRefno on every company-fields row filled from the UI.
    ''' </summary>
    Private _RefNoIn As Integer = 0

#End Region 'Class level variables

#End Region 'Declarations

#Region "Pinch from views"

    Dim _StorePrevious_Title As String = String.Empty
    Dim _StorePrevious_Surname As String = String.Empty
    Dim _StorePrevious_Forenames As String = String.Empty
    ''' <summary>
    ''' Key used for the joint-shareholder-names lookup.
    ''' </summary>
    Dim _OfficerKey As Integer = 0

    Dim _Is_LLP As Boolean = False
    Dim _Is_Guarantee As Boolean = False
    Dim _IsHuman As Boolean = False

#End Region

#Region "Class level variables"

    Dim tb_Tobefiledas As String = String.Empty

#End Region

    ''' <summary>
    ''' A time-only literal at midnight has the date part of Date.MinValue, so this field starts
    ''' equal to Date.MinValue.
    ''' </summary>
    Dim m_OriginConditionsFrom As Date = #12:00:00 AM#

#Region "Acquisition/disposal of shares"
    Dim m_SuperTipSettings As New SuperTipSettings

#End Region


#Region "PSC Details"



    Dim PSCKey As Long = 0
    Dim PSCAdditional As Boolean = False

    Private m_PSCFlagConCeased As Boolean = False


    Private m_Con1 As Long = 0
    Private m_Con2 As Long = 0
    Private m_Con3 As Long = 0
    Private m_Con4 As Long = 0

    Private m_Con5 As Long = 0

#End Region

    Private m_LastRestrictionRefNo As Long = 0
    Private m_RestrictionsSignal As Boolean = False

    Private m_OriginalFormWidth As Integer = 1000
    Private m_DownloadFormWidth As Integer = 1386

#Region "Home/Service Address Flippers"

    Private m_enAddrCheck As AddressCheck = AddressCheck.HomeService


#End Region

    Private CHOfficerFound As Boolean = False

End Class
