Imports ClientManager_BLL
Imports ClientManager_DAL
Imports CompanySecretary_APP.CHFilerClasses
Imports CompanySecretary_APP.CHFiler

Partial Public Class frm_CombRegister
    Inherits System.Windows.Forms.Form

#Region "Jobs"
#End Region

    ' did the user click on the Archive/UnArchive button


    Private Sub grd_JobsAndServices_CellValueChanged(sender As Object, e As Janus.Windows.GridEX.ColumnActionEventArgs) Handles grd_JobsAndServices.CellValueChanged
        ' Writing sComplete or sDateComplete below raises this event again. The flag stops those
        ' writes from being handled as new user edits.
        If Not m_Manual Then
            m_Manual = True

            ' Check if service marked as completed
            Dim cm As Janus.Windows.GridEX.GridEXRow
            Dim parentRow As Janus.Windows.GridEX.GridEXRow
            Dim CompleteRef As Long = 0
            Dim bComplete = False
            ' sender is used late-bound, which relies on Option Strict Off.
            cm = sender.currentrow
            ' Only child rows (jobs under a service) are handled. Edits on top-level rows fall
            ' through with no effect.
            If sender.currentrow.Parent IsNot Nothing Then
                parentRow = sender.currentrow.parent
                Select Case e.Column.Key.ToLower
                    Case "scomplete"

                        Dim co As New clsService
                        Dim co_porttype As New clsServiceItem

                        co.Load(cm.Cells("Refno").Value)

                        co_porttype.Load(co.ServiceRefNo)


                        If Not co.Complete Then

                            ' Completion is saved further down only when bComplete gets set, either
                            ' directly when all stages are complete or by one of these dialog choices.
                            If (Not clsServiceManager.AllJobStagesComplete(co)) Then

                                Dim frmA As New frmCoSecFilingDialog
                                frmA.Caption = "This job has incomplete stages. Would you like to complete them?"
                                frmA.btnNo.Text = "Review"

                                frmA.btnRemind.Text = "Cancel"
                                frmA.Text = co.Name
                                frmA.messageIcon = MessageBoxIcon.Question
                                Select Case frmA.ShowDialog()

                                    Case DialogResult.Yes
                                        clsServiceManager.CompleteAllJobStages(co)
                                        clsServiceManager.CompleteCosecServiceFixedDeadlines(co)
                                        bComplete = True
                                    Case Windows.Forms.DialogResult.No

                                        ' Without an active or trial licence, Review neither edits
                                        ' nor saves the job.
                                        If CM_License.Active Or CM_License.Trial Then
                                            EditJobService()
                                            CompleteRef = co.RefNo
                                            ' The job is reloaded so that a completion date
                                            ' entered in the editor is seen. Date.MinValue means
                                            ' none was set.
                                            co.Load(CompleteRef)
                                            If Not co.DateComplete.Equals(Date.MinValue) Then
                                                cm.Cells("sDateComplete").Value = co.DateComplete
                                                bComplete = True
                                            Else
                                                cm.Cells("sComplete").Value = False
                                                cm.Cells("sDateComplete").Value = DBNull.Value
                                            End If
                                        End If

                                    ' This result reverts the tick in the grid.
                                    Case Windows.Forms.DialogResult.Ignore
                                        cm.Cells("sComplete").Value = False
                                        cm.Cells("sDateComplete").Value = DBNull.Value
                                        bComplete = False
                                End Select

                            Else
                                bComplete = True
                            End If

                            If bComplete Then
                                ' A date already typed in the cell is kept; an empty cell gets
                                ' today's date.
                                If IsDBNull(cm.Cells("sDateComplete").Value) OrElse cm.Cells("sDateComplete").Value Is Nothing Then
                                    cm.Cells("sDateComplete").Value = Date.Today
                                    co.DateComplete = Date.Today
                                Else
                                    co.DateComplete = cm.Cells("sDateComplete").Value
                                End If
                                co.Complete = True

                                co.Save()

                                ' find out if this was the period end service 
                                If Not co_porttype.Lanviria AndAlso parentRow.Cells("RefNo").Value = cm.Cells("RefNo").Value Then
                                    If MsgBox("Do you want to period end job " & co_porttype.ServiceName & "?", MsgBoxStyle.Question Or vbYesNo, "Period End") = vbYes Then

                                        ' This lets the message box close and the screen repaint
                                        ' before the service is added.
                                        System.Windows.Forms.Application.DoEvents()
                                        If co_porttype IsNot Nothing Then
                                            ' On success the form and the jobs grid are rebuilt,
                                            ' so the rows held in cm and parentRow are stale after this.
                                            If modServices.AddService(Me, Nothing, co_porttype, True) = True Then
                                                InitLoad(True)
                                                ShowServicesAndJobsGrid(False)
                                            End If
                                            co_porttype = Nothing

                                            MDIMain.SYNC()
                                        End If


                                    End If

                                End If
                            End If

                        Else

                            ' Unticking clears the completion date in both the grid and the
                            ' record.
                            cm.Cells("sDateComplete").Value = DBNull.Value
                            co.Complete = False
                            co.DateComplete = Nothing
                            co.Save()

                        End If
                        co = Nothing

                        ' Commits the cell values written above to the bound data.
                        grd_JobsAndServices.UpdateData()


                End Select
            End If
        End If
        m_Manual = False
    End Sub

    Private Sub cmdLocked_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdLocked.Click

        ' Nothing happens unless a client store row exists and a user is selected to lock to.
        If tbl_ClientStore.Rows.Count > 0 AndAlso MAssignedTo.SelectedIndex >= 0 Then
            ' The button caption is the state switch: "Lock" means the client is currently public.
            If cmdLocked.Text = "Lock" Then
                ' Lock this entry
                If MessageBox.Show("Do you want to make this client private?", "Lock client", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    oClientStoreBLL.lockClientToUser(General_SelectedClient.RefNo, MAssignedTo.Value)
                    SetLocked(True)
                End If
            Else
                ' Unlock this entry
                If MessageBox.Show("Do you want to make this client public?", "Unlock client" & MAssignedTo.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                    oClientStoreBLL.unlockClient(General_SelectedClient.RefNo)
                    SetLocked(False)
                End If
            End If

        End If

    End Sub

    Private Sub linkWebsite_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linkWebsite.LinkClicked
        If Not String.IsNullOrEmpty(tb_Website.Text) Then
            If InStr(tb_Website.Text, "www") > 0 OrElse InStr(tb_Website.Text, "://") > 0 Then
                Diagnostics.Process.Start(tb_Website.Text)
            Else
                Diagnostics.Process.Start("www." & tb_Website.Text)
            End If
        End If
    End Sub

    Private Sub EditLink()

        ' Links can be edited only when every soft relationship has a counter association.
        If clsSystemManager.CountSoftRelationshipsWithNoCounterAssociation() = 0 Then


            ' This needs a current row in grd_Links.
            Dim poL = New clsLink(CLng(grd_Links.CurrentRow.Cells("RefNo").Value))

            Dim thefrmLink As New frmLink

            thefrmLink.ClientRefNo = General_SelectedClient.RefNo
            thefrmLink.ClientID = tb_ClientRef.Text.Trim
            thefrmLink.ClientName = tb_CompanyName.Text.Trim
            thefrmLink.Link = poL
            thefrmLink.ShowDialog()
            thefrmLink.Dispose()

            ShowLinks()
        Else
            If ClsUser.sUserCode.ToLower = "administrator" Then
                MsgBox("You have relationships with only one side of the relationship set." & vbNewLine & vbNewLine & _
                    "Please go to options and add the appropriate counter relationships first.", vbInformation, "Links")
            Else
                MsgBox("You have relationships with only one side of the relationship set." & vbNewLine & vbNewLine & _
                        "Please get your system administrator to add the appropriate counter relationships first.", vbInformation, "Links")
            End If

            System.Windows.Forms.Application.DoEvents()

        End If

    End Sub

    Private Sub grd_Links_ColumnButtonClick(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.ColumnActionEventArgs) Handles grd_Links.ColumnButtonClick

        ' Group, header and new rows are skipped; only record rows carry associate data.
        If Me.grd_Links.Row >= 0 AndAlso Me.grd_Links.CurrentRow.RowType = Janus.Windows.GridEX.RowType.Record Then
            m_FollowMe.RefNo = Me.grd_Links.CurrentRow.Cells("AssociateClientRefNo").Value
            m_FollowMe.Type = Me.grd_Links.CurrentRow.Cells("AssociateType").Value
            m_FollowMe.RepID = Me.grd_Links.CurrentRow.Cells("AssociateRepID").Value
            m_FollowMe.ClientName = Me.grd_Links.CurrentRow.Cells("AssociatedClientName").Value


            ' m_FollowMe is filled before Close, so it holds the associate once the form has
            ' closed.
            Me.Close()
        End If
        Exit Sub
    End Sub

    Private Sub ShowLinks()
        Dim bError As Boolean = False
        Me.grd_Links.DataSource = clsSystemManager.GetSoftLinksForClient(General_SelectedClient.RefNo, bError)
        ' The warning label is only ever shown here, never hidden again.
        If bError Then
            Me.lblLinksWarn.Text = "Practice Manager was unable to retrieve all links for this client. If this problem persists please call support!"
            Me.lblLinksWarn.Visible = True
        End If

    End Sub

    Private Sub grd_JobsAndServices_SelectionChanged(sender As Object, e As System.EventArgs) Handles grd_JobsAndServices.SelectionChanged
        ' Selection events fired while the grid is loading are ignored so the saved indexes
        ' survive.
        If Not bLoading Then
            If Me.grd_JobsAndServices.Row >= 0 AndAlso Me.grd_JobsAndServices.CurrentRow IsNot Nothing Then
                If Me.grd_JobsAndServices.CurrentRow.Parent IsNot Nothing Then
                    m_JobsIndex = grd_JobsAndServices.CurrentRow.Parent.RowIndex
                    ' Expanding the parent keeps the selected child row visible.
                    Me.grd_JobsAndServices.CurrentRow.Parent.Expanded = True
                    m_JobsChildIndex = grd_JobsAndServices.CurrentRow.RowIndex
                Else
                    m_JobsIndex = grd_JobsAndServices.CurrentRow.RowIndex
                    ' -1 marks that a top-level service row, not a job, is selected.
                    m_JobsChildIndex = -1
                End If
            End If
        End If
    End Sub

    Private Sub bt_Check_Click(sender As System.Object, e As Janus.Windows.Ribbon.CommandEventArgs) Handles bt_Check.Click
        DoTheDownload(False)
    End Sub

    Private Sub DoTheDownload(ByVal bSilent As Boolean)

        ' A silent run keeps whatever status text is already shown.
        If Not bSilent Then
            SetStatusLabelText("", False, " ", Nothing)
        End If

        ' The lists are cleared on every call, including cancel, so officer and PSC matches from
        ' an earlier download are not carried over.
        ls_All_Officers.Clear()
        ls_CH_Officers.Clear()
        m_lstPSCDownloads.Clear()
        m_lstMatchedPSCDownloads.Clear()

        ' Download the data
        If Me.MyMode = Modes.EXISTING_CLIENT OrElse Me.Is_Download Then

            ' test if valid registration number is entered.
            Dim strRegNO As String
            Dim strCAC As String
            Dim strDate As String

            ' This mode initiates the download if it has not already been started 
            ' If started it pulls up the cancel seciton
            ' If not started, the download labels are cleared
            ' The type of download is then deteremined, for basic no check taken if the 
            ' register has been changed but with standard a check is taken

            ' the check is taken for a basic download if the download has already been 
            ' started on the allocation of shares tab

            ' has the download been started?

            If Me.Is_Download Then

                ' The download is currently active so therefore the cancel button can now be

                DisplayCompanyFiledChanges()

                ' is it properly saved
                If CheckSave(0) = True Then

                    ' set the flag - download cancelled
                    Me.Is_Download = False
                    ' DownloadCancelled stays True only while the screen is being rebuilt, and is
                    ' cleared again before this branch ends.
                    Me.DownloadCancelled = True

                    Me.bt_Check.Text = "Data Check"

                    MyFormActions.Clear()

                    ' The presenter copy button is hidden during a download and comes back only
                    ' when there is a presenter.
                    bt_CopyPresenterAddress.Visible = bHasPresenter

                    ' repopulates the screen from any Clientstore saved data
                    PopulateControls()

                    ' cancel the ability to allow mandatory filled boxes until after the download has taken place
                    SetMandatoryControls()


                    ' The value remains as the original download data when the form is first opened
                    ' the button becomes inactive until the data has changed.

                    ' As soon as data is added to the barcode, the UiButton will become 'active' and the existing
                    ' data can be saved once the UiButton is clicked on

                    ' Do not move this line
                    GrdOfficers.RootTable.Columns("viewdiff").Visible = False
                    grd_PSCs.RootTable.Columns("viewdiff").Visible = False

                    ' Close the download panel
                    pnlDownload.AutoHide = True
                    ' Floating download panels are hidden and every auto-hide strip is turned off,
                    ' so no part of the download panel stays reachable.
                    If UiPanelManager1.FloatingPanels.Count > 0 Then
                        For Each fs In UiPanelManager1.FloatingPanels
                            fs.Hide()
                        Next
                    End If

                    UiPanelManager1.AutoHideLeftStrip.Visible = False
                    UiPanelManager1.AutoHideRightStrip.Visible = False
                    UiPanelManager1.AutoHideTopStrip.Visible = False
                    UiPanelManager1.AutoHideBottomStrip.Visible = False

                    ' The difference grids are unbound so that a later download binds fresh data.
                    grdCompanyDownloadDiffs.DataSource = Nothing

                    ' changed 20121121. Easy fix but leaving one off source issue
                    grdOfficerDownloadDiffs.DataSource = Nothing

                    grdPSCDownloadDiffs.DataSource = Nothing

                    grdShareCapitalDownloadDiffs.DataSource = Nothing

                    ' changed 20121119. Easy fix but leaving one off source issue
                    grd_ShareHoldingsDiffs.DataSource = Nothing

                    ShowPSCGrid()
                    ShowPSCStatements()

                    ShowShareCapitalGrid(General_SelectedClient.RefNo)

                    ' The officers grid is refreshed only when its tab page exists on this
                    ' register.
                    If TAB_CombinedRegister.TabPages("tp_officers") IsNot Nothing Then
                        ShowOfficersDataGrid()
                    End If


                    UiTabAddress1.Selected = True

                    ' While a confirmation statement is under way the download object is kept.
                    ' UiAnnualReturn_Click only re-runs the Data Check when oCHDownload is
                    ' Nothing.
                    If m_ConfirmationStatementSignal = False Then
                        'set the download class to NULL
                        oCHDownload = Nothing
                    End If

                    ' hide the download screen
                    OpenAndCloseDownloadPanel(False)

                    bChangesExistInDownload = False

                    Me.DownloadCancelled = False

                    ' put back the errror icon if necessary
                    ep_Warn.SetError(Me.MCompanyType, "")

                End If
                ' The cancel branch always ends here. If CheckSave(0) returns False, the download
                ' stays active and nothing is reset.
                Exit Sub

            ElseIf bSilent Then
                ' Silent runs read the registration number and CAC from the first row of
                ' tbl_CombinedRegister, so that table must hold at least one row.
                If tbl_CombinedRegister(0).IsRegisteredNoNull Then
                    strRegNO = ""
                Else
                    strRegNO = tbl_CombinedRegister(0).RegisteredNo
                End If
                If tbl_CombinedRegister(0).IsCACNull Then
                    strCAC = ""
                Else
                    strCAC = tbl_CombinedRegister(0).CAC
                End If
                If tbl_CombinedRegister(0).IsLast_AR_MadeUpToNull Then
                    strDate = ""
                Else
                    strDate = tbl_CombinedRegister(0).Last_AR_MadeUpTo
                End If
                strDate = tb_Last_AR_MadeUpTo.Text
            Else
                strRegNO = tb_RegisteredNo.Text
                strCAC = tb_CAC.Text
                strDate = tb_Last_AR_MadeUpTo.Text
            End If


            ' test if valid registration number is entered.
            If String.IsNullOrEmpty(strRegNO) Then
                If Not bSilent Then
                    MessageBox.Show("A valid Registration Number is required to run the  Data Check", "Validation", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    System.Windows.Forms.Application.DoEvents()
                End If
                Exit Sub
            End If


            ' Only interactive runs ask to save first. Declining puts the button back to its idle
            ' state.
            If Not bSilent Then
                If CheckSave(1) = False Then
                    Me.Is_Download = False
                    Me.bt_Check.Text = "Data Check"
                    Me.oCHDownload = Nothing
                    Exit Sub
                End If
            End If

            ' Set the download flags
            UiTabAddress3.Selected = True
            ' Set before the download starts so that a second click on the same button cancels
            ' instead.
            Me.Is_Download = True
            Me.bt_CopyPresenterAddress.Visible = False

            ' show the cancel button next to the download button
            Me.bt_Check.Text = "Cancel Download"

            ' Is_Download was set True just above, so this passes when DownloadCancelled is set,
            ' or when neither ReEditDateValues nor FATAL_ERROR is set. When it fails, the exit
            ' below leaves Is_Download True and the caption at "Cancel Download", so the next
            ' click runs the cancel branch.
            If (Me.DownloadCancelled AndAlso Me.Is_Download) OrElse (Not Me.ReEditDateValues And Not Me.FATAL_ERROR) Then

                Cursor.Current = Cursors.WaitCursor

                ' init of  special system error storage if not passed in
                ' ordinarily the sErrornlist will already have been instantiated 
                ' and passed into this method
                Dim sSysErrList As New List(Of General.CompSec_Errors)

                ' Download the relevent CH data
                If Utility.CheckForInternetConnection = True Then

                    Try

                        oCHDownload = New CHDownload(strCAC, strRegNO, bSilent)

                        ' A failed load puts the form back to its idle state. Nothing further is
                        ' shown here.
                        If oCHDownload.pLoadErrors = True Then
                            Me.Is_Download = False
                            Me.bt_Check.Text = "Data Check"
                            Me.oCHDownload = Nothing
                            Exit Sub
                        End If

                        If Not bSilent Then
                            ' Full or Basic tells the user whether the detail data loaded as well
                            ' as the core data.
                            If Not oCHDownload.pDetailLoadErrors Then
                                SetStatusLabelText("Full Download", False, " ", Nothing)
                            Else
                                SetStatusLabelText("Basic Download", False, " ", Nothing)
                            End If
                        End If

                        ' This snapshot of the original register is taken only after a download
                        ' loads without errors, and before PopulateControls overwrites the screen.
                        tbl_CombinedRegister_OrgCopy = DirectCast(tbl_CombinedRegister_Orig.Copy, ClientManager_DAL.ds_ClientManager.CombinedRegisterDataTable)


                        ' New String(3) gives four slots, indices 0 to 3. Fewer codes leave the
                        ' remaining slots as Nothing. A fifth code would raise
                        ' IndexOutOfRangeException, which the Catch below reports as a system
                        ' error.
                        Dim sSICCodes As String() = New String(3) {}

                        ' save the sic codes to sic history table
                        If oCHDownload IsNot Nothing Then
                            ' RefNo is converted to Boolean here, so a RefNo of zero skips the SIC
                            ' history, the PSC change log and the download date update.
                            If General_SelectedClient.RefNo Then
                                With oCHDownload
                                    If .pCompanyData IsNot Nothing Then
                                        With .pCompanyData

                                            If .SICCodes IsNot Nothing AndAlso .SICCodes.Count > 0 Then
                                                For i As Long = 0 To .SICCodes.Count - 1
                                                    sSICCodes(i) = .SICCodes(i)
                                                Next
                                                oClientStoreBLL.SIC_History_Save(General_SelectedClient.RefNo, sSICCodes(0), sSICCodes(1), sSICCodes(2), sSICCodes(3))
                                            End If

                                        End With

                                        'Stick in the psc details class to have a store of basic psc data before 'tick'
                                        CHFiler_PSCCompanyDownloadManager.Download = .pCompanyData


                                        ' do psc
                                        If CHFiler_PSCCompanyDownloadManager.PSCTable IsNot Nothing AndAlso CHFiler_PSCCompanyDownloadManager.PSCTable.Rows.Count > 0 Then

                                            'copy psc table from datadownload to PSCmanager for assignment of psc
                                            ' to directors, setting of indruce changes from company house psc's i.e. stark
                                            If String.IsNullOrEmpty(strDate) OrElse IsDate(strDate) = False Then
                                                ' Without a usable Last AR made-up-to date, the
                                                ' change log rows are dated today.
                                                CHFiler_PSCCompanyDownloadManager.InsertCompaniesHouseChangeLogRows(DateAndTime.Today.Date) 'Save today's date if the Last AR Made up to date has not been entered
                                            Else
                                                ' IsDate was checked above, so CDate parses the same
                                                ' text with the current culture.
                                                CHFiler_PSCCompanyDownloadManager.InsertCompaniesHouseChangeLogRows(CDate(strDate))
                                            End If
                                        End If


                                    End If

                                End With


                                ' bumps the download date to today, all others shift accordingly
                                oClientCompanyFieldsBLL.UpdateDownloadDateForToday(General_SelectedClient.RefNo)

                            End If
                        End If

                        'repopulate the screen
                        PopulateControls()

                        RefreshPersonBasedGrids(False, False, False)

                        SyncTabs("TAB_CombinedRegister")

                    Catch ex As Exception


                        General.Helpers.LoadSysErrors(sSysErrList, ex)
                        ' This message box is shown even when bSilent is True.
                        MsgBox("SYSTEM ERROR:   Companies House Download " & vbNewLine & vbNewLine & _
                               General.Helpers.DisplayErrors(sSysErrList, vbNewLine))

                    Finally
                        System.Windows.Forms.Application.DoEvents()

                    End Try

                Else
                    ' This message is shown in silent mode too. The form goes back to its idle
                    ' state, as after a failed load.
                    MessageBox.Show("Practice manager could not connect to the internet.", "Internet Connection Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Me.Is_Download = False
                    Me.bt_Check.Text = "Data Check"
                    Me.oCHDownload = Nothing
                End If

            Else
                Exit Sub
            End If

        Else
            ' Modes other than Standard, when no download is active, run only the basic check
            ' against stored data.
            If Not bSilent Then
                SetStatusLabelText("Basic Download", False, " ", Nothing)
            End If
            ' if NO then simple check for the data 
            BasicCheck(bSilent)

            UiTabAddress3.Selected = True

        End If

        ' Nothing is passed for sender and e, so that handler must cope with both being Nothing.
        ' The exits above skip this call and the diff grid display.
        MCompanyType_Validating(Nothing, Nothing)

        ' only show the download grids AFTER the data is pumped into the grids
        grdCompanyDownloadDiffs.Visible = True

    End Sub

    Private Function SetShareCapitalList(ByRef m_Errored As Boolean) As DataTable
        Dim oclsAllocationOfShares As ClsAllocationofShares
        Dim tbl_ShareCapital As DataTable

        oclsAllocationOfShares = New ClsAllocationofShares
        ' m_Errored is passed through by reference and reports a failed read to the caller.
        tbl_ShareCapital = oclsAllocationOfShares.getShareCapitalDetailsByClient(General_SelectedClient.RefNo, m_Errored)

        ' take all the just pulled download share capital, and sets an object per row
        m_lstCosecShareCapital = oclsAllocationOfShares.GetExistingShareCapitals(tbl_ShareCapital)

        Return tbl_ShareCapital

    End Function

    Private Sub UiAnnualReturn_Click(sender As System.Object, e As Janus.Windows.Ribbon.CommandEventArgs) Handles UiAnnualReturn.Click

        ' This text is set before the save check, so it is updated even when the action is
        ' abandoned.
        If General_SelectedClient.Type.ToLower = "llp" Then
            General.CustomerGlobal.RegOfficeText = "The LLP's Registered Office"
        Else
            General.CustomerGlobal.RegOfficeText = "The Company's Registered Office"
        End If

        Dim lSwitch As Long
        ' The button caption decides the filing type. Any caption other than "Annual Return" leads
        ' to the confirmation statement.
        If UiAnnualReturn.Text = "Annual Return" Then

            ' LLP
            If Is_LLP Then
                lSwitch = 1
            Else
                ' Annual Company Return
                lSwitch = 2
            End If
        Else
            ' Confirmation Select
            lSwitch = 3
            ' This signal keeps oCHDownload alive when a download is cancelled, and it is cleared
            ' again after the confirmation statement branch.
            m_ConfirmationStatementSignal = True
        End If

        If CheckSave(1) = False Then
            m_ConfirmationStatementSignal = False
            Exit Sub
        End If

        Select Case lSwitch

            Case 1
                LLPAnnualReturn_Selected()
            Case 2
                AnnualReturn_Selected()
            Case 3
                'Check the members file is up to date
                ' Only check with CS and company RO & and Last AR Made up to as these will change on download from CH.
                ' Sort out the details from CH.
                ' CHECK IS DONE HERE in case user does not click the check button befor the CS.
                ShowCSWalk(IO.Path.Combine(System.Windows.Forms.Application.StartupPath, "CSWalk.rtf"))

                ' Ask questions if any discrepancies in CH
                If oCHDownload Is Nothing Then

                    ' May not have been pressed.
                    bt_Check.InvokeOnClick()

                    If bChangesExistInDownload Then

                        Dim dlgCshow As New frmCoSecFilingDialog()

                        With dlgCshow
                            .btnYes.Text = "Continue"
                            .btnNo.Text = "Review"
                            ' Continue takes the No button's position and Review takes the Remind
                            ' position. Yes means continue; any other result, including closing
                            ' the dialog, goes to review.
                            .btnYes.Left = .btnNo.Left
                            .btnNo.Left = .btnRemind.Left
                            .btnRemind.Visible = False
                            .Text = "Confirmation Statement"
                            .Height += 100
                            .Caption = "There are differences between the company data downloaded from Companies House and the data held in Practice Manager." & vbCrLf & vbCrLf & "To review the differences click Review, to continue with the Confirmation Statement without addressing the differences click Continue." & vbCrLf & vbCrLf & "Please note that some differences may be filed as changes to the register on the Confirmation Statement, these can be viewed on the Check and Confirm report."
                            .messageIcon = MessageBoxIcon.Question
                        End With


                        Select Case dlgCshow.ShowDialog()

                            Case System.Windows.Forms.DialogResult.Yes

                                ' get up to date with CH data
                                System.Windows.Forms.Application.DoEvents()
                                'Check fixes by this action should be flagged.

                                SetStatusLabelText("", False, " ", Nothing)

                                m_ConfirmationStatementSignal = True

                            Case Else

                                ' review the differences
                                System.Windows.Forms.Application.DoEvents()
                                ' The user reviews now and clicks again. oCHDownload is then not
                                ' Nothing, so this prompt is skipped.
                                m_ConfirmationStatementSignal = False

                                SetStatusLabelText("Click on the Confirmation Statement button again to continue with the Confirmation Statement.", True, " ", Color.DarkRed)

                                Exit Sub

                        End Select
                    End If
                End If

                ' Check that officers have no outstanding changes
                If RegisterDetectAnyChangesToOfficersPSCs(CInt(General_SelectedClient.RefNo), Nothing) = True Then
                    MessageBox.Show("There are outstanding unfiled changes to officers/PSCs that " & _
                                    "need to be filed at Companies House. Please file those changes " & _
                                    "before submitting the CS01 form.", "Confirmation Statement Warning", _
                                    MessageBoxButtons.OK, _
                                    MessageBoxIcon.Exclamation)
                Else
                    ConfirmationStatement_Selected()

                End If
                m_ConfirmationStatementSignal = False
        End Select


        'Checks the Ribbon bar and activates the relevent tabs
        'Tabs = general selected client attribute.
        UpdateView_eLogButton()
        SetARCSCaptions()

    End Sub

    Private Sub bt_Sail_Click(sender As System.Object, e As Janus.Windows.Ribbon.CommandEventArgs) Handles bt_Sail.Click

        If CheckSave(1) = False Then
            Exit Sub
        End If

        ' Uses the same guard as the download: SAIL is skipped while dates need re-editing or a
        ' fatal error is set.
        If Not Me.ReEditDateValues And Not Me.FATAL_ERROR Then
            'Deals with the Renewal of the registered office.

            With frmSAIL
                .Is_LLP = Is_LLP
                ' The size it was designed with, where its Save and Close show.
                .bForm_ScreenSize = frm_Master_Parent.ScreenSize.FIXED
                .bForm_Fixed_Height = .Height
                .bForm_Fixed_Width = .Width

                .ShowDialog()
                ' Disposing the default instance means the next use of frmSAIL creates a fresh
                ' form.
                .Dispose()
            End With
        End If
        'Checks the Ribbon bar and activates the relevent tabs
        'Tabs = general selected client attribute.
        UpdateView_eLogButton()
    End Sub

    Private Sub bt_EventLogs_Click(sender As System.Object, e As Janus.Windows.Ribbon.CommandEventArgs) Handles ddc_EventLogs.Click

        With frm_EventLog
            .Mode = 0  'EventLog.EventLogMode.AllowAdd
            .bForm_ScreenSize = frm_Master_Parent.ScreenSize.FIXED
            .bForm_Fixed_Height = 523 'default_height
            .bForm_Fixed_Width = 855 'default_width
            .bForm_MaximizeBox = False
            .bForm_MinimizeBox = False

            .ShowDialog()
            ' Disposing the default instance means the next use of frm_EventLog creates a fresh
            ' form.
            .Dispose()
        End With
    End Sub


    Private Sub bt_eLogs_Click(sender As System.Object, e As Janus.Windows.Ribbon.CommandEventArgs) Handles bt_eLogs.Click

        With FrmLogHistory
            .pRegistrationNo = tb_RegisteredNo.Text
            .ShowDialog()
            .Dispose()

        End With
    End Sub

    Private Sub UiBtn_Activate_Click(ByVal sender As Object, ByVal e As Janus.Windows.Ribbon.CommandEventArgs) Handles UiBtn_Activate.Click
        ' Tabs are enabled only when a licence is free for this client.
        If clsReg.isalicenceFree(General_SelectedClient.RefNo) Then
            EnableLinksAndTabs(True, False, 0)
        End If
    End Sub

    Private Sub bt_Close_Click(ByVal sender As Object, ByVal e As Janus.Windows.Ribbon.CommandEventArgs) Handles bt_Close.Click, rbtn_CClose.Click
        'Check before closing form.
        Me.Validate()
        Close()
    End Sub

    Private Sub btn_Back_Click(ByVal sender As Object, ByVal e As Janus.Windows.Ribbon.CommandEventArgs) Handles btn_Back.Click, rbtn_CBack.Click
        m_Previous = True
        m_Next = False
        ' The ribbon tab index is recorded when moving to the previous client.
        m_LastRibbonTab = Me.rib_CombReg.SelectedTab.Index
        Me.Close()
    End Sub

    Private Sub btn_Next_Click(ByVal sender As Object, ByVal e As Janus.Windows.Ribbon.CommandEventArgs) Handles btn_Next.Click, rbtn_CNext.Click
        m_Previous = False
        m_Next = True
        ' The ribbon tab index is recorded when moving to the next client.
        m_LastRibbonTab = Me.rib_CombReg.SelectedTab.Index
        Me.Close()
    End Sub

    Private Sub BtArchive_Click(sender As System.Object, e As Janus.Windows.Ribbon.CommandEventArgs) Handles BtArchive.Click, rbtn_CArchive.Click
        ' Reset first so that a cancelled or failed archive leaves False.
        m_bArchived = False

        ' The caption decides whether this archives or unarchives.
        If BtArchive.Text.ToLower() = "archive" Then
            m_bArchived = ArchiveOrDeleteClient(eCheckFor.Archive, tb_ClientRef.Text)
        Else
            m_bArchived = ArchiveOrDeleteClient(eCheckFor.UnArchive, tb_ClientRef.Text)
        End If


        ' The form is reloaded whatever the outcome.
        InitLoad(True)

        Select Case m_bArchived
            ' Only a False result re-enables the links, ribbon tabs and the register tab.
            Case False
                ' If not archived, enable links and Tabs in rib bar.
                EnableLinksAndTabs(True, True, 0)

                Me.TAB_CombinedRegister.Visible = True
                Me.tp_Company.Enabled = True

        End Select
    End Sub


End Class
