' Implements the person-maintenance form's ribbon actions for deleting, saving, printing shares
' and editing joint names, along with field validation and document handling. Delete picks a
' branch from the lowercased name of the selected UiLinks tab. Each branch checks the grid's
' current row, removes the record through a business-layer object, then reloads that grid. Save
' disables both save buttons and calls ProcessSaveData; only when that returns False does it
' reflect the officer ID into SharesKey and clear Session_Changes. bw_SetGrids' completion builds
' the services menu and sets m_AllLoaded, which WaitForAllLoaded spins on.
Imports System
Imports System.Collections.Generic
Imports System.Data
Imports System.Linq
Imports ClientManager_BLL
Imports ClientManager_BLL.ClsScreenDataChanges
Imports CompanySecretary_APP.General
Imports System.Text.RegularExpressions
Imports CompanySecretary_APP.frmPayBase
Imports Janus.Windows.GridEX
Imports System.ComponentModel
Imports Janus.Windows.Ribbon
Partial Class FrmPersonMaintain
    Inherits Form


    ''' <summary>
    ''' Handles both delete buttons. The branch is chosen by the tab page's Name in lower case, so
    ''' the Case labels must be spelled exactly as the lowercased names.
    ''' </summary>
    Private Sub rbtn_Delete_Click(ByVal sender As Object, ByVal e As Janus.Windows.Ribbon.CommandEventArgs) Handles rbtn_Delete.Click, rbtn_CDelete.Click
        Dim bDeleted As Boolean
        Dim grdrow As Janus.Windows.GridEX.GridEXRow
        Dim oErrors As New List(Of CompSec_Errors)

        ' When no tab is selected, SelectedIndex is -1 and nothing happens.
        If UiLinks.SelectedIndex >= 0 Then
            Select Case CType(UiLinks.TabPages(UiLinks.SelectedIndex), Control).Name.ToLower
                Case "uitabshare"
                    Dim oAlloc As New ClsAllocationofShares
                    Try


                        ' Unlike the other branches, this one asks for no confirmation before
                        ' removing the allocation.
                        If GrdAllocated.RowCount > 0 Then
                            grdrow = GrdAllocated.GetRow(GrdAllocated.Row)
                            If grdrow.RowType = RowType.Record Then
                                ' A LinkedRefno of 0 passes False as RemoveAllocation's third
                                ' argument, and any other value passes True. bDeleted stays False
                                ' for non-record rows or a failed removal, so the grid is then not
                                ' reloaded.
                                If grdrow.Cells("LinkedRefno").Value = 0 Then 'linked = 0
                                    If oAlloc.RemoveAllocation(grdrow.Cells("REFNO").Value, grdrow.Cells("Ltype").Text, False) = True Then bDeleted = True
                                Else 'linked = 1 ?
                                    If oAlloc.RemoveAllocation(grdrow.Cells("REFNO").Value, grdrow.Cells("Ltype").Text, True) = True Then bDeleted = True
                                End If
                            End If
                            If bDeleted Then
                                ' The registry value pmdebugsharesfix defaults to 0. Only when it
                                ' converts to 1 is SharesKey passed to LoadShareClassGrid. A
                                ' non-numeric stored value makes CDbl throw, which lands in the
                                ' Catch below.
                                If CDbl(GetSetting("cm+", "controls", "pmdebugsharesfix", 0)) = 1 Then
                                    LoadShareClassGrid(General_SelectedClient.RefNo, _RefNoIn, SharesKey)
                                Else
                                    LoadShareClassGrid(General_SelectedClient.RefNo, _RefNoIn)
                                End If
                            End If
                        End If
                    Catch ex As Exception
                        ' The exception is collected into oErrors so it can be shown in a single
                        ' message box.
                        General.Helpers.LoadSysErrors(oErrors, ex)
                        MsgBox(String.Concat("SYSTEM ERROR:  Amend Shareholder" & vbCrLf & vbCrLf, General.Helpers.DisplayErrors(oErrors, vbCrLf)))
                    End Try
                    Exit Select
                Case "uiservices"
                    ' Exits when no row is selected or the user's group has job deletion disabled.
                    ' Group or header rows are skipped on the next line.
                    If grd_JobsAndServices.Row < 0 OrElse ClsUser.SystemUser.Group.ModulePermissions.DisableJobDelete Then Exit Select
                    If Not grd_JobsAndServices.CurrentRow.RowType = RowType.Record Then Exit Select
                    If MsgBox("Delete " & grd_JobsAndServices.CurrentRow.Cells("ServiceName").Value & " from the list of jobs?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Delete job") = MsgBoxResult.Yes Then
                        Dim oService As New clsService
                        ' The service is loaded by RefNo so that DeleteService gets the full
                        ' object and its Name can still be read afterwards for the VAT check.
                        oService.Load(grd_JobsAndServices.CurrentRow.Cells("RefNo").Value)
                        If DeleteService(oService) Then
                            ' The name is compared case-insensitively. The external filer is
                            ' started only when CheckPresentStatus returns False for the client.
                            ' For example, VAT 123 and name Acme Ltd give the arguments -v 123 -n
                            ' "Acme Ltd" -delete -nosplash.
                            If oService.Name.ToLower = "vat" Then
                                Dim ovatService As New clsProgramVAT
                                If Not ovatService.CheckPresentStatus(General_SelectedClient.RefNo) Then
                                    With ovatService
                                        .SetClientData(General_SelectedClient.RefNo)

                                        Dim sArgs = " -v " & .CompanyDetail.VAT & " -n " & """" & .CompanyDetail.Name & """"
                                        sArgs &= " -delete" & " -nosplash"
                                        ' sCatPath joins the exePath setting with the executable's
                                        ' file name. If that file does not exist, nothing is
                                        ' launched and no message is shown. The launched process
                                        ' is not waited on.
                                        Dim tmpAppl As String = clsClientM.sCatPath(GetSetting("CM+", "Controls", "exePath", ""), "Brarozo.VATFiler.exe")

                                        If My.Computer.FileSystem.FileExists(tmpAppl) AndAlso sArgs <> "" Then
                                            System.Diagnostics.Process.Start(tmpAppl, sArgs)
                                        End If
                                    End With
                                End If

                            End If
                            ' The grid is refreshed after any successful delete, whether or not
                            ' the VAT step ran.
                            ShowServicesAndJobsGrid(False)
                        End If
                    End If

                ' uicomms: the user is asked to confirm before the row type is checked. A
                ' confirmed delete on a non-record row, or on one with an empty Communication
                ' cell, therefore does nothing.
                Case "uicomms"
                    Dim oCommFactory As clsCommunicationFactory
                    Dim oCommunication As absCommunication
                    Dim oCommCommunicator As New ClientManager_BLL.clsCommunicationCommunicator

                    If grd_Comms.Row < 0 Then Exit Select
                    If MsgBox("Delete selected communication?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Delete") = MsgBoxResult.No Then Exit Select

                    oCommFactory = New clsCommunicationFactory
                    Try
                        If grd_Comms.CurrentRow.RowType = RowType.Record Then
                            ' The Communication cell value and the RefNo are passed together to
                            ' the factory to load the object that DeleteCommunication receives.
                            If grd_Comms.CurrentRow.Cells("Communication").Value <> String.Empty Then
                                oCommunication = clsCommunicationFactory.LoadCommunication(grd_Comms.CurrentRow.Cells("Communication").Value, grd_Comms.CurrentRow.Cells("RefNo").Value)
                                oCommCommunicator.DeleteCommunication(oCommunication)
                                ShowCommunicationDataGrid()
                            End If
                        End If
                    Catch ex As Exception
                        ' Only the exception message is shown; no stack trace is included.
                        MsgBox("btn_DeleteComm_Click : " & vbCrLf & ex.Message, MsgBoxStyle.OkOnly, "Error in Delete Communication")
                    End Try

                ' The tab's caption decides the mode: exactly "Partners" deletes a partner, and
                ' any other caption is treated as a trust. Each path first removes the member by
                ' CVOfficerID, then removes the client link by OfficerRefNo, and only then
                ' refreshes the grid.
                Case "tp_partnershipmembers"
                    If grd_PartnershipMembers.Row < 0 Then Exit Select
                    If grd_PartnershipMembers.CurrentRow.RowType <> RowType.Record Then Exit Select
                    If CType(UiLinks.TabPages("tp_PartnershipMembers"), Control).Text = "Partners" Then
                        If MsgBox("Delete partner " & grd_PartnershipMembers.CurrentRow.Cells("PersonName").Value.ToString.Trim & "?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Partners") = MsgBoxResult.Yes Then
                            oClientStoreBLL.DeletePartnerFromPartnership(General_SelectedClient.RefNo, grd_PartnershipMembers.CurrentRow.Cells("CVOfficerID").Value)
                            clsSystemManager.DeleteLink(General_SelectedClient.RefNo, grd_PartnershipMembers.CurrentRow.Cells("OfficerRefNo").Value, "Partnership", "Partner")
                            Call ShowPartnershipMembers()
                        End If
                    Else
                        If MsgBox("Delete Trustee " & grd_PartnershipMembers.CurrentRow.Cells("PersonName").Value.ToString.Trim & "?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Trustees") = MsgBoxResult.Yes Then
                            oClientStoreBLL.DeleteTrusteeFromTrust(General_SelectedClient.RefNo, grd_PartnershipMembers.CurrentRow.Cells("CVOfficerID").Value)
                            clsSystemManager.DeleteLink(General_SelectedClient.RefNo, grd_PartnershipMembers.CurrentRow.Cells("OfficerRefNo").Value, "Trust", "Trustee")
                            Call ShowPartnershipMembers()
                        End If
                    End If
                ' The link is rebuilt from its RefNo. When DeleteLink returns False, the grid is
                ' left as it is and the message names both linked clients.
                Case "uilink"
                    If grd_Links.Row < 0 Then Exit Select
                    If grd_Links.CurrentRow.RowType <> RowType.Record Then Exit Select
                    Dim oLink As New clsLink(CLng(grd_Links.CurrentRow.Cells("RefNo").Value))
                    If ClientManager_BLL.clsSystemManager.DeleteLink(oLink) Then
                        Call ShowLinks()
                    Else
                        MsgBox("Unable to delete the relationship link between " & oLink.ClientName _
                               & " and " & oLink.AssociateClientName & "." & vbCrLf & vbCrLf _
                               & "Please contact support.", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Delete Relationship Link")
                    End If
                ' No confirmation is asked here. Rows without a bound data item are skipped, and
                ' the bound ClsPDFItems deletes itself.
                Case "uidocuments"
                    If GrdDocuments.RowCount <= 0 Then Exit Select
                    If GrdDocuments.CurrentRow.DataRow Is Nothing Then Exit Select
                    CType(GrdDocuments.CurrentRow.DataRow, ClsPDFItems).Delete()
                    Call ShowDocuments()
                ' Any other tab shows a bare "?" message.
                Case Else
                    MsgBox("?")
            End Select
        End If
    End Sub

    ''' <summary>
    ''' The preview is forced to landscape and opened maximized each time. Only the dialog's
    ''' existing Document is used.
    ''' </summary>
    Private Sub rbtn_PrintShares_Click(ByVal sender As Object, ByVal e As Janus.Windows.Ribbon.CommandEventArgs) Handles rbtn_PrintShares.Click
        With PrintPreviewDialog1
            .Document.DefaultPageSettings.Landscape = True
            .WindowState = FormWindowState.Maximized
            .ShowIcon = False
            .ShowDialog()
        End With

    End Sub

    ''' <summary>
    ''' The dialog is modal. After it returns, the checkbox mirrors HasJointNames, and bJointChanged
    ''' records whether that differs from OriginalJointCondition. The form is then closed and
    ''' disposed.
    ''' </summary>
    Private Sub rbtn_JointShares_Click(ByVal sender As Object, ByVal e As Janus.Windows.Ribbon.CommandEventArgs) Handles rbtn_JointShares.Click
        Dim oSharesform As New FrmJointShare
        With oSharesform
            .IsDownLoad = _Is_Download
            .IsGuarantee = _Is_Guarantee
            .IsLLP = _Is_LLP
            .OfficerKey = _OfficerKey
            .PersonKey = PersonKey
            .CompanyID = General_SelectedClient.RefNo
            .ShowDialog()
            cb_Add_JSHNames.Checked = .HasJointNames
            bJointChanged = OriginalJointCondition <> .HasJointNames
            .Close()

        End With
        oSharesform.Dispose()

    End Sub


    ''' <summary>
    ''' Moving focus to UiLinks first makes the control being edited lose focus, so its Validating
    ''' and Validated events run before the save. Both save buttons are disabled to stop a second
    ''' click starting another save, and Finally re-enables them even after an exception.
    ''' </summary>
    Private Sub rbtn_Save_Click(ByVal sender As System.Object, ByVal e As Janus.Windows.Ribbon.CommandEventArgs) Handles rbtn_Save.Click, rbtn_CSave.Click
        Try
            Me.UiLinks.Focus()
            Me.rbtn_Save.Enabled = False
            Me.rbtn_CSave.Enabled = False
            ' The licence check applies only when PersonKey is 0. If the licence is active and the
            ' record is visible to Practice Manager, AndAlso short-circuits, so ProcessSaveData is
            ' never called when isPMLicenceFree returns False. The string argument is extra text
            ' for its message.
            If PersonKey = 0 Then
                If CM_License.Active Then
                    ' check min available -free


                    If cb_VisibleToClientManager.Checked Then
                        Dim oReg As New ClsRegistration
                        If oReg.isPMLicenceFree(CM_License.Max, " or uncheck the 'Make visible to Practice Manager' checkbox.") AndAlso ProcessSaveData() = False Then
                            ' All four save paths repeat the same follow-up. With a nonzero
                            ' _OfficerKey outside PSC mode, Reflect_OfficerID returns the new
                            ' SharesKey. It reads OfficerTypeID from the first row of
                            ' tbl_CVofficers, so an empty table throws and is reported by the
                            ' Catch below.
                            Dim bHasJointNames As Boolean = JointShareHoldingsHasRows()
                            If Not _OfficerKey = 0 AndAlso Not _MyMode = Modes.PSC Then
                                SharesKey = oCVofficersBLL.Reflect_OfficerID(General_SelectedClient.RefNo, PersonKey, _OfficerKey, SharesKey, tbl_CVofficers.Rows(0)("OfficerTypeID"), bHasJointNames)
                            End If
                            ' Session_Changes is cleared only on this path, so when
                            ' ProcessSaveData returns True the tracked changes are kept.
                            Session_Changes.Clear()
                        End If
                    Else
                        If ProcessSaveData() = False Then
                            If Not _OfficerKey = 0 AndAlso Not _MyMode = Modes.PSC Then
                                Dim bHasJointNames As Boolean = JointShareHoldingsHasRows()
                                SharesKey = oCVofficersBLL.Reflect_OfficerID(General_SelectedClient.RefNo, PersonKey, _OfficerKey, SharesKey, tbl_CVofficers.Rows(0)("OfficerTypeID"), bHasJointNames)
                            End If
                            Session_Changes.Clear()
                        End If
                    End If
                Else
                    If ProcessSaveData() = False Then
                        If Not _OfficerKey = 0 AndAlso Not _MyMode = Modes.PSC Then
                            Dim bHasJointNames As Boolean = JointShareHoldingsHasRows()
                            SharesKey = oCVofficersBLL.Reflect_OfficerID(General_SelectedClient.RefNo, PersonKey, _OfficerKey, SharesKey, tbl_CVofficers.Rows(0)("OfficerTypeID"), bHasJointNames)
                        End If
                        Session_Changes.Clear()
                    End If
                End If


            Else
                If ProcessSaveData() = False Then
                    If Not _OfficerKey = 0 AndAlso Not _MyMode = Modes.PSC Then
                        Dim bHasJointNames As Boolean = JointShareHoldingsHasRows()
                        SharesKey = oCVofficersBLL.Reflect_OfficerID(General_SelectedClient.RefNo, PersonKey, _OfficerKey, SharesKey, tbl_CVofficers.Rows(0)("OfficerTypeID"), bHasJointNames)
                    End If
                    Session_Changes.Clear()
                End If

            End If
            ' In download mode, the side panel is rebuilt after saving, whatever the save
            ' returned.
            If Me.Is_Download Then
                Call OpenCloseDownloadSidePanel(True)
            End If
        Catch ex As Exception
            ' The message includes the stack trace and uses the exception's Source as the caption.
            MsgBox(ex.Message & vbCrLf & vbCrLf & ex.StackTrace, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, ex.Source)
        Finally

            Me.rbtn_Save.Enabled = True
            Me.rbtn_CSave.Enabled = True

        End Try

    End Sub


    ''' <summary>
    ''' When bRefresh is True and m_lstOfficerDDiffs exists, the binding list is rebuilt from it.
    ''' The panel is shown only when that list has items and PersonKey is nonzero; in every other
    ''' case it is hidden. SetFormWidth runs in every case.
    ''' </summary>
    Private Sub OpenCloseDownloadSidePanel(ByVal bRefresh As Boolean)
        If bRefresh Then
            If Not m_lstOfficerDDiffs Is Nothing Then
                PopulateOfficerDDiffBindingList(m_lstOfficerDDiffs)
            End If
        End If

        If Not m_bindlstOfficerDDiffs Is Nothing AndAlso m_bindlstOfficerDDiffs.Count > 0 Then
            If PersonKey = 0 Then
                pnlDownload.Hide()
            Else
                pnlDownload.Show()
            End If
        Else
            pnlDownload.Hide()
        End If
        SetFormWidth()

    End Sub

    ''' <summary>
    ''' The services menu is built in RunWorkerCompleted, on the form's thread: its items measure their text as they are
    ''' made, which on the worker's thread shares Mono's drawing state with the form's painting and corrupts it.
    ''' </summary>
    Private Sub bw_SetGrids_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bw_SetGrids.DoWork
    End Sub


    ''' <summary>
    ''' m_AllLoaded is set only after the menu has been built, so callers waiting in
    ''' WaitForAllLoaded see a finished menu.
    ''' </summary>
    Private Sub bw_SetGrids_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bw_SetGrids.RunWorkerCompleted
        CreateServicesContextMenuAndSetToGrid()
        m_AllLoaded = True
    End Sub

    ''' <summary>
    ''' Spins while pumping the message queue with DoEvents. Pumping is what lets the worker's
    ''' completion event run on this thread and set the flag. Other UI events can also run during
    ''' the wait, and if the worker never completes, this loop never returns.
    ''' </summary>
    Private Sub WaitForAllLoaded()
        Do Until m_AllLoaded
            Application.DoEvents()
        Loop

    End Sub

    ''' <summary>
    ''' Binds the client's distribution groups and leaves every record collapsed.
    ''' </summary>
    Private Sub ShowDistributionsGridClient()

        Dim oClientDistributionGroupBLL As New ClsclientDistributionGroup
        Dim lst As List(Of ClsDistributionGroupItems) = oClientDistributionGroupBLL.GetClientGroups(General_SelectedClient.RefNo)

        grdGroupsAndSubGroups.DataSource = lst
        grdGroupsAndSubGroups.ExpandRecords()
        grdGroupsAndSubGroups.CollapseRecords()


    End Sub

    ''' <summary>
    ''' UpdateData commits any pending cell edit before the data source is read. SaveClientGroups'
    ''' return value becomes the new data source. Nothing is saved when the grid has no data source.
    ''' </summary>
    Public Sub SavedistributionGroup()
        Dim oClientDistributionGroupBLL As New ClsclientDistributionGroup

        grdGroupsAndSubGroups.UpdateData()
        If grdGroupsAndSubGroups.DataSource IsNot Nothing Then
            grdGroupsAndSubGroups.DataSource = oClientDistributionGroupBLL.SaveClientGroups(grdGroupsAndSubGroups.DataSource, Nothing, General_SelectedClient.RefNo)
        End If

    End Sub

    Private Sub LinkWebSite_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkWebSite.LinkClicked
        If String.IsNullOrEmpty(tb_Website.Text) Then Exit Sub
        If InStr(tb_Website.Text, "www") > 0 OrElse InStr(tb_Website.Text, "://") > 0 Then
            System.Diagnostics.Process.Start(tb_Website.Text)
        Else
            System.Diagnostics.Process.Start("www." & tb_Website.Text)
        End If
    End Sub

    ''' <summary>
    ''' A path link acts only when the file exists. Files whose last three characters are "zip" in
    ''' any case, such as Report.ZIP, are extracted before opening.
    ''' </summary>
    Private Sub GrdDocuments_LinkClicked(sender As Object, e As ColumnActionEventArgs) Handles GrdDocuments.LinkClicked

        Select Case e.Column.Key.ToLower
            Case "path"
                If System.IO.File.Exists(sender.getvalue(e.Column.Key)) Then

                    ' A stored DocFilePassword is decrypted and used. Otherwise the user is
                    ' prompted; on Cancel, strPassword stays Nothing and is still passed to
                    ' ExtractZipFile.
                    If Strings.Right(sender.getvalue(e.Column.Key).Trim, 3).ToLower = "zip" Then
                        Dim strPassword As String
                        Dim extractedFile As String = sender.getvalue(e.Column.Key)
                        If Not GrdDocuments.CurrentRow.Cells("DocFilePassword").Value Is Nothing Then
                            strPassword = clsEncryptor.DecryptRijndael(GrdDocuments.CurrentRow.Cells("DocFilePassword").Value)
                        Else
                            Dim frm As New frmFilePassword
                            If frm.ShowDialog() = DialogResult.OK Then
                                strPassword = frm.tb_Password.Text
                            End If
                            frm.Dispose()
                        End If
                        Try
                            extractedFile = General.Helpers.ExtractZipFile(strPassword, extractedFile, FileTypes.PDF)
                            Process.Start(extractedFile)
                            ' Each extracted path is recorded once, with its last write time at
                            ' the moment it was opened.
                            If Not m_dicFilesGDPR.ContainsKey(extractedFile) Then
                                m_dicFilesGDPR.Add(extractedFile, System.IO.File.GetLastWriteTime(extractedFile))
                            End If
                        Catch ex As Exception
                            MessageBox.Show(ex.Message)
                        End Try
                    Else
                        ' A document no program here opens (Mono's shell: "Access denied") is told, as for an extracted zip.
                        Try
                            Process.Start(sender.getvalue(e.Column.Key))
                        Catch ex As System.ComponentModel.Win32Exception
                            MessageBox.Show(ex.Message)
                        End Try
                    End If
                End If
            ' Does nothing beyond a notice unless PMShowOpenspace is set. It pushes a one-item
            ' batch for the row's Path and then reloads the documents.
            Case "openspace"
                If ModGlobal.PMShowOpenspace Then
                    If Not String.IsNullOrEmpty(GrdDocuments.CurrentRow.Cells("Path").Value.ToString) Then
                        Dim oItems As New List(Of clsOpenspaceBatchItem)
                        Dim oItem As clsOpenspaceBatchItem
                        Dim strFileName As String = String.Empty
                        Dim strFile As String = GrdDocuments.CurrentRow.Cells("Path").Value.ToString
                        ' The file name is the text after the last backslash: C:\Docs\a.pdf gives
                        ' a.pdf. With no backslash, -1 + 1 = 0, so the whole string is used.
                        Dim strFileName2 As String = strFile.Substring(strFile.LastIndexOf("\") + 1)
                        Dim bArchive As Boolean = False
                        ' EndsWith here ignores case, so "X.PDF" is not flagged as an archive.
                        If Not strFile.EndsWith(".pdf", StringComparison.OrdinalIgnoreCase) Then bArchive = True
                        oItem = New clsOpenspaceBatchItem(7, General_SelectedClient.RepID, strFileName2, strFile, ClsUser.sUserCode)
                        oItems.Add(oItem)
                        oItem = Nothing
                        If Not oItems Is Nothing AndAlso oItems.Count > 0 Then
                            strFileName = clsSystemManager.CreateOpenspaceBatchFile(oItems)
                            ClientManager_BLL.clsSystemManager.PushToOpenSpace(Application.ExecutablePath, 0, String.Empty, String.Empty, strFileName, bArchive)
                        End If
                        Call ShowDocuments()
                    End If
                Else
                    ModGlobal.ShowOpenspaceunregsitered()
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Clears the error once the field has passed validation.
    ''' </summary>
    Private Sub tb_Started_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles tb_Started.Validated
        ErrorProvider1.SetError(tb_Started, String.Empty)
    End Sub

    ''' <summary>
    ''' A valid date is rewritten in the culture's short date format. The empty mask is accepted
    ''' unchanged. Anything else switches to the person tab, cancels so focus stays in the box, and
    ''' shows "Invalid Date".
    ''' </summary>
    Private Sub tb_Started_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles tb_Started.Validating
        If IsDate(tb_Started.Text) Then
            Dim sDate As Date = tb_Started.Text
            tb_Started.Text = sDate.ToShortDateString
        ElseIf tb_Started.Text = General.UI.EmptyDateMask Then
        Else
            UiLinks.SelectedTab = UiTabPerson
            e.Cancel = True
            ErrorProvider1.SetError(Me.tb_Started, "Invalid Date")
        End If
    End Sub

    Private Sub tb_Ceased_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles tb_Ceased.Validated
        ErrorProvider1.SetError(tb_Ceased, String.Empty)
    End Sub

    ''' <summary>
    ''' Same rules as the start date: a valid date is reformatted, the empty mask is allowed, and
    ''' anything else is rejected on the person tab.
    ''' </summary>
    Private Sub tb_Ceased_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles tb_Ceased.Validating
        If IsDate(tb_Ceased.Text) Then
            Dim sDate As Date = tb_Ceased.Text
            tb_Ceased.Text = sDate.ToShortDateString
        ElseIf tb_Ceased.Text = General.UI.EmptyDateMask Then
        Else
            UiLinks.SelectedTab = UiTabPerson
            e.Cancel = True
            ErrorProvider1.SetError(Me.tb_Ceased, "Invalid Date")
        End If
    End Sub

    Private Sub tb_YearEnd_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles tb_YearEnd.Validated
        ErrorProvider1.SetError(tb_YearEnd, String.Empty)
    End Sub

    ''' <summary>
    ''' The field holds only day and month, so it is tested with the current year appended: 31/03 is
    ''' checked as 31/03/ plus the current year. The blank mask "  /" is allowed.
    ''' </summary>
    Private Sub tb_YearEnd_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles tb_YearEnd.Validating
        If IsDate(tb_YearEnd.Text & "/" & Now.Year) Then
        ElseIf tb_YearEnd.Text = "  /" Then
        Else
            UiLinks.SelectedTab = UiTabPerson
            e.Cancel = True
            ErrorProvider1.SetError(Me.tb_YearEnd, "Invalid Date")
        End If
    End Sub

    ''' <summary>
    ''' Returns False for non-human records. Each Tag holds the field's original text, and an empty
    ''' deceased Tag means there was no date. A change is reported when a date is added, cleared or
    ''' altered, or when the accounts office reference differs from its Tag. A Tag of Nothing throws
    ''' here.
    ''' </summary>
    Private Function DetectIndividualChanges() As Boolean
        DetectIndividualChanges = False
        If _IsHuman Then
            If tb_DeceasedDate.Tag.ToString = "" And tb_DeceasedDate.Text = General.UI.EmptyDateMask Then
                DetectIndividualChanges = False
            Else
                If tb_DeceasedDate.Tag.ToString = "" Then
                    If tb_DeceasedDate.Text <> General.UI.EmptyDateMask Then DetectIndividualChanges = True
                Else
                    If tb_DeceasedDate.Text = General.UI.EmptyDateMask Then
                        DetectIndividualChanges = True
                    Else
                        If tb_DeceasedDate.Tag.ToString <> tb_DeceasedDate.Text Then DetectIndividualChanges = True
                    End If
                End If
            End If
            If tb_AccountsOfficeRef.Text <> tb_AccountsOfficeRef.Tag.ToString Then DetectIndividualChanges = True

        End If


    End Function


End Class
