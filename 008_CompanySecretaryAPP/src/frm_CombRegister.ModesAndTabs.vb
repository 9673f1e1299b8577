Imports CompanySecretary_APP.Filing_GeneralClasses
Imports CompanySecretary_APP.CHFilerClasses
Imports CompanySecretary_APP.CHFiler

Imports ClientManager_DAL.ds_ClientManager
Imports ClientManager_BLL

Partial Public Class frm_CombRegister
    Inherits System.Windows.Forms.Form

    Public Property Is_LLP As Boolean 'indicates to the LimitedCompany UserControl that this is the special LLP version

    'MaintainModes are the various ways the form can be called
    Public Enum MaintainModes
        OFFICER
        SHAREHOLDER

        'for click minus to create officer
        PERSON
        PARTNER
        CREATE_PARTNER
        CREATE_LLPMEMBER

        CREATE_TRUSTEE

        CHARITYOFFICER
        PSC
    End Enum

    'Modes are the ways the Form can be launched
    Public Enum Modes
        EXISTING_CLIENT
        NEW_MANUAL_CLIENT
        NEW_DOWNLOAD_CLIENT

        COMPANIES_HOUSE_UPDATE
    End Enum

    ''' <summary>
    ''' The values are implicit (0, 1, 2), so reordering the members changes their numbers.
    ''' </summary>
    Public Enum PersonType As Integer
        HUMAN
        CORPORATE
        UNKNOWN
    End Enum

    Private Structure PSCOfficerKey
        Public ForeNameKey As String
        Public SurnameKey As String
        Public TitleKey As String
    End Structure

    Private Sub RefreshsomeDownloadGrids()

        ' Cleared before the grids below are shown, so they start from an empty breakdown list.
        oCHDownload.ClearDownloadBreakdownList()

        ShowDownload_OfficersDataGrid()
        ShowDownload_PSCDataGrid2()
        ShowDownloaded_ShareholdersDataGrid()
        ShowDownload_ShareCapital(False)
    End Sub

#Region "LLP version exceptions"

    Private Sub btn_DDNext_Click(sender As System.Object, e As System.EventArgs) Handles btn_DDNext.Click
        MoveToNextVisibleTabIndex(1)
    End Sub

    Private Sub btn_DDPrevious_Click(sender As System.Object, e As System.EventArgs) Handles btn_DDPrevious.Click
        MoveToNextVisibleTabIndex(-1)
    End Sub

    ''' <summary>
    ''' Moves the download-changes tabs to the previous (-1) or next (+1) visible tab, or re-checks
    ''' the current one (0), and sets the Previous/Next buttons to match. Example with tabs 0 to 4,
    ''' only 0, 2 and 4 visible, and tab 2 selected: MinIndex 0, ShowPrevious 0, ShowNext 4,
    ''' MaxIndex 4. Direction +1 selects tab 4, which leaves Previous enabled and Next disabled.
    ''' </summary>
    Private Sub MoveToNextVisibleTabIndex(Direction As Integer)
        'this idea relies on the ordering of the tabs!

        If bHiding Then Exit Sub

        Dim MinIndex As Integer = -1
        Dim ShowPrevious As Integer = -1
        Dim ShowNext As Integer = -1
        Dim MaxIndex As Integer = -1

        Dim iCurrentIndex As Integer = TAB_DownloadChanges.SelectedIndex

        'get the previous and get the next
        For i As Integer = 0 To TAB_DownloadChanges.TabPages.Count - 1
            If TAB_DownloadChanges.TabPages(i).TabVisible = True Then

                'MinIndex
                If MinIndex = -1 Then MinIndex = i

                'the following two both matter
                If (i < iCurrentIndex) Then ShowPrevious = i
                ' ShowPrevious is overwritten on every lower visible tab, so it ends as the
                ' nearest one below. ShowNext is set only while still -1, so it keeps the nearest
                ' one above.
                If (i > iCurrentIndex And ShowNext = -1) Then ShowNext = i

                'MaxIndex
                MaxIndex = i
            End If
        Next

        Select Case Direction
            ' If there is no visible tab in the chosen direction, the target becomes -1 and the
            ' selection below falls back to MinIndex.
            Case -1 : iCurrentIndex = ShowPrevious
            Case +1 : iCurrentIndex = ShowNext
        End Select

        ' The buttons are enabled from the target index, not from the tab selected before the
        ' move.
        If MinIndex < iCurrentIndex And MinIndex <> -1 Then
            btn_DDPrevious.Enabled = True
        Else
            btn_DDPrevious.Enabled = False
        End If
        If MaxIndex > iCurrentIndex Then
            btn_DDNext.Enabled = True
        Else
            btn_DDNext.Enabled = False
        End If

        ' With a single visible tab, MinIndex equals MaxIndex and both buttons are hidden.
        If MinIndex = MaxIndex Then
            btn_DDPrevious.Visible = False
            btn_DDNext.Visible = False
        Else
            btn_DDPrevious.Visible = True
            btn_DDNext.Visible = True
        End If

        'move to next tab - but is it visible?
        If Direction = 0 Then
            'first load
            If iCurrentIndex = -1 OrElse Not TAB_DownloadChanges.TabPages(iCurrentIndex).TabVisible Then
                TAB_DownloadChanges.SelectedIndex = MinIndex
            Else
                TAB_DownloadChanges.SelectedIndex = iCurrentIndex
            End If
            ' If setting SelectedIndex left no selected page, the page at that index is assigned
            ' directly.
            If TAB_DownloadChanges.SelectedTab Is Nothing Then

                TAB_DownloadChanges.SelectedTab = TAB_DownloadChanges.TabPages(TAB_DownloadChanges.SelectedIndex)
            End If
        Else
            If iCurrentIndex = -1 OrElse Not TAB_DownloadChanges.TabPages(iCurrentIndex).TabVisible Then
                TAB_DownloadChanges.SelectedIndex = MinIndex
            Else
                TAB_DownloadChanges.SelectedIndex = iCurrentIndex
            End If
        End If

        ' The update button is shown only while the first tab page is selected.
        btn_UpdateCompanyChanges.Visible = (TAB_DownloadChanges.SelectedIndex = 0)

    End Sub
#End Region


    ''' <summary>
    ''' Handles both the button and the radio button. Requires an internet connection and a
    ''' non-empty registration number.
    ''' </summary>
    Private Sub btn_FilingHistoryDownload_Click(sender As Object, e As Janus.Windows.Ribbon.CommandEventArgs) Handles btn_FilingHistoryDownload.Click, rbtn_FilingHistoryDownload.Click
        'for the button as well as the radio button
        If ClientManager_BLL.Utility.CheckForInternetConnection() Then

            If Not String.IsNullOrEmpty(tb_RegisteredNo.Text) Then
                Dim THEfrmFilingHistory As New frmFilingHistory
                With THEfrmFilingHistory
                    .Text = "Documents at Companies House for " & General_SelectedClient.ClientName
                    .StartPosition = FormStartPosition.CenterParent

                    .CompanyRegNoString = tb_RegisteredNo.Text
                    ' The grid's data source must be a List(Of ClsPDFItems) for this cast.
                    .PDFLinkList = CType(GrdDocuments.DataSource, List(Of ClientManager_BLL.ClsPDFItems))
                    .Refresh()

                    .oCosecJob = ClientManager_BLL.clsServiceManager.GetServiceFromClient(CInt(General_SelectedClient.RefNo), "Company Secretarial", True)
                    .ShowDialog()

                    ' The dialog's list is written back so that documents changed in the dialog
                    ' appear in the grid.
                    GrdDocuments.DataSource = .PDFLinkList
                End With
                ' Forms shown with ShowDialog are not disposed when they close, so the dialog is
                ' disposed here.
                THEfrmFilingHistory.Dispose()
            Else
                MessageBox.Show("A valid Registration Number is required to download documents.", "Companies House Download", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Else
            MessageBox.Show("Practice Manager could not connect to the internet", "Internet Connection Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

#Region "SELECTED TAB AND TOOL BAR STATUS"
    ''' <summary>
    ''' bLoading stops this handler from running again while SetForm changes the form, and also
    ''' while the form itself is loading.
    ''' </summary>
    Private Sub rib_CombReg_SelectedTabChanged(ByVal sender As System.Object, ByVal e As Janus.Windows.Ribbon.TabEventArgs) Handles rib_CombReg.SelectedTabChanged
        If bLoading = True Then
            Exit Sub
        End If
        bLoading = True

        ' On the first selection there is no previous tab, so an empty name is passed, which
        ' matches no case in SetForm.
        If e.PreviousTab Is Nothing Then
            SetForm(e.Tab.Name, "")
        Else
            SetForm(e.Tab.Name, e.PreviousTab.Name)
        End If

        bLoading = False
    End Sub
#End Region

    Private Sub SetForm(ByVal ThisTab As String, ByVal LastTab As String)

        Select Case LastTab.ToLower
            Case "ribtab_reports"
                MyReports.Visible = False
                TAB_CombinedRegister.Visible = True
        End Select

        Select Case ThisTab.ToLower
            Case "ribtab_reports"
                ' The reports form is created once and reused. Later visits to the reports tab
                ' only refresh it for the selected client.
                If MyReports Is Nothing Then
                    MyReports = New frmReports
                End If
                TAB_CombinedRegister.Visible = False
                With MyReports
                    .SetClientReport(General_SelectedClient.RefNo)
                    ' Shown as an MDI child of this form, in place of the hidden combined-register
                    ' tab.
                    .MdiParent = Me
                    .WindowState = FormWindowState.Maximized
                    .ShowClientBased = True
                    .MaximizeBox = False
                    .MinimizeBox = False
                    .ControlBox = False
                    .Show()
                    .Show()
                End With
            Case Else
                ' Any other ribbon tab passes its own index to set the links and tabs.
                EnableLinksAndTabs(True, True, rib_CombReg.SelectedTab.Index)
                TAB_CombinedRegister.Visible = True
        End Select
    End Sub

    ''' <summary>
    ''' The Move column is shown only when duplicates exist and the client has services attached. On
    ''' any error it stays hidden and the message is shown.
    ''' </summary>
    Public Sub CheckForDuplicates()

        Try

            dtDuplicates = oClientStoreBLL.FindDuplicates(General_SelectedClient.RefNo, _
                                                          General_SelectedClient.ClientName, _
                                                          tb_RegisteredNo.Text, tb_UTR.Text, _
                                                          General_SelectedClient.Type)

            If dtDuplicates IsNot Nothing AndAlso _
               dtDuplicates.Rows.Count > 0 Then

                'do we have services attached to this record?
                If ClientManager_BLL.clsServiceManager.HasServices(General_SelectedClient.RefNo) = True Then
                    grd_JobsAndServices.RootTable.Columns("Move").Visible = True
                Else
                    grd_JobsAndServices.RootTable.Columns("Move").Visible = False
                End If
            Else
                grd_JobsAndServices.RootTable.Columns("Move").Visible = False
            End If

        Catch ex As Exception
            grd_JobsAndServices.RootTable.Columns("Move").Visible = False
            MsgBox("An error has occured." & vbNewLine & vbNewLine & ex.Message, MsgBoxStyle.Critical, "Check For Duplicates")
        End Try

    End Sub


    Private Sub cb_PSCEventChange_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles cb_PSCEventChange.CheckedChanged
        If cb_PSCEventChange.Checked Then
            ' While the box is checked, the error icon reminds the user to confirm the change at
            ' Companies House. An empty string clears it.
            ChangeAction.SetError(cb_PSCEventChange, "Please confirm the status change at Companies House.")

        Else
            ChangeAction.SetError(cb_PSCEventChange, "")
        End If
        ' The unfiled status is refreshed whether the box was checked or cleared.
        Me.updateUnfiledStatus()
    End Sub

#Region "PSC - Change Capture"


    ''' <summary>
    ''' Returns True if any of the three steps below added changes. Each step runs whatever the
    ''' earlier steps returned, and each appends its actions to MyFormActions. The steps run only
    ''' when the caller flagged a PSC register change or stored change actions exist for this
    ''' client.
    ''' </summary>
    Private Function RegisterDetectAnyChangesToOfficersPSCs(ByVal companyID As Integer, _
                                                          Optional ByVal dicChanges As Dictionary(Of String, Boolean) = Nothing) As Boolean
        'Result indicates that changes have been recognised

        Dim changesFound As Boolean = False
        Dim Changes As New General_ChangesFactory
        Dim ProcessStoredPSCItems As Boolean = False

        If dicChanges IsNot Nothing Then
            ' When a dictionary is passed, it must contain the "PSCRegister" key, because the
            ' indexer throws for a missing key.
            If dicChanges("PSCRegister") Then
                ProcessStoredPSCItems = True
            End If
        End If

        ' Stored change actions on the client force processing even when no dictionary is passed.
        If oClientStoreBLL.AnyChangeActionsForOfficersInThisCompany(CInt(General_SelectedClient.RefNo)) = True Then
            ProcessStoredPSCItems = True
        End If


        If ProcessStoredPSCItems = True Then
            Dim bCHSuggestedResult As Boolean = changesFound
            Dim bResult As Boolean = False

            'at this step we shall capture the Pscs on the register as they are named in CH
            'we should also find implied changes and allow the CosLead to determine which action to take with them.

            '(1) PSCs on the register... as they have provided details at CH

            If PMDebugPSC062017 = True Then

                bResult = Changes.ProcessPSCEntity062017(General_SelectedClient.RefNo, 0, 0,
                                                         MyFormActions,
                                                         True, False, Nothing,
                                                         Nothing, Nothing, Nothing)
            Else


                bResult = Changes.ProcessPSCEntity(General_SelectedClient.RefNo, 0, 0,
                                                   MyFormActions,
                                                   True,
                                                   Not General_SelectedClient.PSCRegisterAtCH,
                                                   Nothing, Nothing)

            End If

            If bResult = True Then
                changesFound = True
            End If


            '(2) PSCs on register from PSC Statements
            'obviously this should only be done if the user has indicated the company provides a PSC Register in CH
            'otherwise CH suggestions based on PSC Statements will only be made for the company secretarial personnel

            bResult = False

            If PMDebugPSC062017 = True Then
                bResult = Changes.ProcessEntityPSCStatements062017(General_SelectedClient.RefNo, MyFormActions, _
                                                          False, _
                                                          Is_LLP)
            Else
                bResult = Changes.ProcessEntityPSCStatements(General_SelectedClient.RefNo, MyFormActions, _
                                                        Not General_SelectedClient.PSCRegisterAtCH)
            End If


            If bResult = True Then
                changesFound = True
            End If

            '(3) Company
            'obviously this should only be done if the user has indicated the company provides an ISR in CH
            'The CosLead will decide on the appropriate action
            'as confirmation statements express the values on that day this will require an actiondate
            'to each new item. Should the values already have been captured then is this a duplicate?
            'An important question is: what conditions should be present to determine that the
            'values have already been captured as a PSC on the register or does CosLead need to
            'determine that one should be removed?
            '...or, what will automate such a relationship?

            bResult = False
            Dim bCSStatIncludes21apr2016Revisions As Boolean = False
            ' Starts empty and is handed to the statement processing.
            Dim oStatementOfCapitalForms As New List(Of PSCData)
            If PMDebugPSC062017 = True Then
                bResult = Changes.ProcessCompanyStatement062017(False,
                                          General_SelectedClient.RefNo,
                                          oStatementOfCapitalForms,
                                          Not (General_SelectedClient.PSCRegisterAtCH),
                                          bCSStatIncludes21apr2016Revisions,
                                          MyFormActions,
                                          DateTime.MinValue)

            Else
                bResult = Changes.ProcessCompanyStatement(False,
                                              General_SelectedClient.RefNo,
                                              oStatementOfCapitalForms,
                                              Not (General_SelectedClient.PSCRegisterAtCH),
                                              bCSStatIncludes21apr2016Revisions,
                                              MyFormActions,
                                              DateTime.MinValue)

            End If

            If bResult = True Then
                changesFound = True
            End If


            If changesFound = False Then changesFound = bCHSuggestedResult

            'send back messages that changes have been reported one way or another.
        End If
        Return changesFound
    End Function

#End Region

    Private Sub frm_CombRegister_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LostFocus


    End Sub

    Private Sub grd_PSCs_FormattingRow(sender As System.Object, e As Janus.Windows.GridEX.RowLoadEventArgs) Handles grd_PSCs.FormattingRow



        ' An ImageIndex of -1 shows no image. Only changed rows get image 0.
        Dim rowStatus As Long = -1

        ' The flag is only ever set here, never cleared, so one changed row keeps bPSCChange True
        ' for later rows too.
        If CheckPSCRowStatus(e.Row) Then
            'If changes to the register have been made then this has to be included in the FormAction list
            'changes have been made - inform the Cosecretary application so that the form action can be added
            rowStatus = 0
            bPSCChange = True
        End If

        e.Row.Cells("OutStatus").ImageIndex = CInt(rowStatus)

    End Sub


    Private Sub grdGroupsAndSubGroups_EditingCell(ByVal sender As System.Object, ByVal e As Janus.Windows.GridEX.EditingCellEventArgs) Handles grdGroupsAndSubGroups.EditingCell

        'ensure that the parent of the child is always checked
        oGrpItemSelected = Nothing
        oParentGrpItem = Nothing

        If e.Column.Key = "checkedsubgroup" Then 'might be group or subgroup item
            'check the parent
            If grdGroupsAndSubGroups.CurrentRow.Parent IsNot Nothing Then
                oParentGrpItem = CType(grdGroupsAndSubGroups.CurrentRow.Parent.DataRow, ClientManager_BLL.ClsDistributionGroupItems)
            End If

            ' Only a sub-group row can tick its parent. The parent is ticked only if it is not
            ' already checked.
            If oParentGrpItem IsNot Nothing AndAlso e.Value = False AndAlso oParentGrpItem.Checked = False Then
                oParentGrpItem.Checked = True
            End If


        End If

    End Sub

#Region "Openspace integration"

    Private Sub DisplayTheOpenspaceButtons()
        ' A missing or empty client table leaves the layout unchanged.
        If Not (tbl_ClientStore Is Nothing) Then
            If tbl_ClientStore.Rows.Count > 0 Then
                ' No username: the text box is 210 wide, Select sits at x 318, and Reset is
                ' hidden. With a username, the text box shrinks by 35 to 175, Select moves left to
                ' 290, and Reset takes the slot at (318, 274).
                If tbl_ClientStore(0).IsOpenspaceUsernameNull() OrElse tbl_ClientStore(0).OpenspaceUsername = "" Then
                    tb_OSUsername.Width = 210
                    btn_SelectOpenSpaceClient.Location = New Point(318, 274)
                    btn_ResetOpenspaceClient.Location = New Point(318, 300)
                    btn_ResetOpenspaceClient.Visible = False
                Else
                    tb_OSUsername.Width = 175
                    btn_SelectOpenSpaceClient.Location = New Point(290, 274)
                    btn_ResetOpenspaceClient.Location = New Point(318, 274)
                    btn_ResetOpenspaceClient.Visible = True
                End If
            End If
        End If
    End Sub

    Private Sub btn_ResetOpenspaceClient_Click(sender As System.Object, e As System.EventArgs) Handles btn_ResetOpenspaceClient.Click
        clsSystemManager.ResetOpenspaceClient(CInt(General_SelectedClient.RefNo))
        ' Redisplays the Openspace details after the reset.
        RefreshOpenspaceDetail()
    End Sub

#End Region

End Class
