' Loads and refreshes the combined company register form for the selected client and sets which
' tabs, ribbon groups and buttons are available. InitLoad clears the backing tables, optionally
' resets the inputs and lookup lists through Init, then branches on MyMode for existing, new
' manual and new downloaded clients. The grid loaders each fetch one kind of record for
' General_SelectedClient.RefNo through a business-layer class and show a warning label when the
' query reports an error. The download routines merge the downloaded company data held in
' oCHDownload with the stored records, so the grids can show the differences. SetArchiveCaption
' switches the form between read-only archived mode and normal editing.
Imports ClientManager_BLL
Imports Janus.Windows.GridEX
Imports System.ComponentModel
Imports Janus.Windows.UI.Tab
Imports Janus.Windows.Ribbon
Imports Janus.Windows.CalendarCombo
Imports CompanySecretary_APP.General.Helpers
Imports CompanySecretary_APP.General.DownloadView
Imports CompanySecretary_APP.Main_Window

Partial Public Class frm_CombRegister
    Inherits System.Windows.Forms.Form

#Region "Declarations"

#End Region

#Region "Public routines"

    ''' <summary>
    ''' Archived mode is chosen by a case-insensitive match of the status text with "archived". It
    ''' sets m_bArchived and flips both archive captions, then either locks the form or restores the
    ''' groups. On restore, some groups are enabled only for existing clients and the communications
    ''' tab needs an active licence.
    ''' </summary>
    Private Function SetArchiveCaption()

        If cboStatus.Text.ToLower = "archived" Then
            m_bArchived = True

            BtArchive.Text = "Unarchive"
            rbtn_CArchive.Text = "Unarchive"

            ' Switches to the main ribbon tab before the register tab pages are hidden below.
            rib_CombReg.SelectedTab = rtab_Main

            System.Windows.Forms.Application.DoEvents() 'need this because page not updated immediately after the VisibleTab set

            With TAB_CombinedRegister
                ' Starts at index 1, so every page except the first is hidden. The first page
                ' stays visible but is disabled, which leaves the register viewable and not
                ' editable. With five pages, pages 1 to 4 are hidden.
                For i As Integer = 1 To .TabPages.Count - 1
                    .TabPages(i).TabVisible = False
                Next
                .TabPages(0).Enabled = False
            End With

            rbtn_Save.Enabled = False
            rtab_MainComms.Visible = False
            ribTab_Reports.Visible = False
            rgrp_Extra.Enabled = False
            rGrp_Edit.Enabled = False
            rGrp_Secretary.Enabled = False
            rgrp_R64_8.Enabled = False
            rgrp_Openspace.Enabled = False
            rGrp_Reports.Enabled = False
        Else
            m_bArchived = False
            BtArchive.Text = "Archive"
            rbtn_CArchive.Text = "Archive"

            rbtn_Save.Enabled = True
            ' Shown when either of the two licences is active.
            rtab_MainComms.Visible = (CM_License.Active OrElse COSEC_License.Active)
            'Debug version of reports only visible in debug mode.
            ribTab_Reports.Visible = (MyMode = Modes.EXISTING_CLIENT) AndAlso PMDebugReports
            ' Unlike the archived branch, the Extra and Openspace groups are enabled here only for
            ' an existing client, so a new client still has them disabled.
            rgrp_Extra.Enabled = (MyMode = Modes.EXISTING_CLIENT)
            rGrp_Edit.Enabled = True
            rGrp_Secretary.Enabled = True
            rgrp_R64_8.Enabled = True
            rgrp_Openspace.Enabled = (MyMode = Modes.EXISTING_CLIENT)
            rGrp_Reports.Enabled = True
        End If
    End Function

    ''' <summary>
    ''' JumpInitSetup skips the control reset, lookup population and tab setup, but the tables are
    ''' always cleared first. For an unknown mode the method shows a message and returns before
    ''' SetCharityView, RemoveArchivedfromlist and the caret placement run.
    ''' </summary>
    Public Sub InitLoad(Optional ByVal JumpInitSetup As Boolean = False)

        ClearTables()

        If Not JumpInitSetup Then
            Init()

            ' The wait cursor is set here and this method does not reset it.
            Cursor.Current = Cursors.WaitCursor

            ' bHasPresenter was just set by Init from the top presenter record, so this must
            ' follow Init.
            bt_CopyPresenterAddress.Visible = bHasPresenter
            PopulateCountryList()
            PopulateLegislation()
            PopulateAssignedTOList()
            PopulatePlaceOfRegList()
            PopulateCompanyTypeList()
            PopulateExempt()
            rGrp_Edit.Visible = False
        End If

        Select Case MyMode
            Case Modes.EXISTING_CLIENT
                If Not JumpInitSetup Then
                    EnableLinksAndTabs(True, False, m_LastRibbonTab)
                End If

                ' A remembered ribbon tab forces jump mode for ProcessExistingClient even when the
                ' caller passed False. For example, m_LastRibbonTab = 3 runs
                ' ProcessExistingClient(True) after Init has already run, and it also skips the
                ' caret placement at the end.
                If m_LastRibbonTab > 0 Then
                    JumpInitSetup = True
                End If
                ProcessExistingClient(JumpInitSetup)
                ' With PMDebugReports the reports sit in their own ribbon tab, otherwise in a
                ' group on the main tab. Either one appears only when the user can run at least
                ' one report.
                If PMDebugReports Then
                    ribTab_Reports.Visible = ClsUser.CanUseAtLeastOneReport
                Else
                    rGrp_Reports.Visible = ClsUser.CanUseAtLeastOneReport
                End If

            ' New clients cannot be moved, and the reports and communications are hidden for them.
            ' The same settings are repeated for the download mode below.
            Case Modes.NEW_MANUAL_CLIENT
                If Not JumpInitSetup Then EnableLinksAndTabs(False, False, 0)
                ProcessNewManualClient()
                rGrp_Move.Visible = False
                rgrp_CMove.Visible = False
                'Reports are only used with archiving
                If PMDebugReports Then
                    ribTab_Reports.Visible = False
                Else
                    rGrp_Reports.Visible = False
                End If
                rtab_MainComms.Visible = False

            Case Modes.NEW_DOWNLOAD_CLIENT
                If Not JumpInitSetup Then EnableLinksAndTabs(False, False, 0)
                ProcessNewDownloadClient()
                rGrp_Move.Visible = False
                rgrp_CMove.Visible = False
                'Reports are only used with archiving
                If PMDebugReports Then
                    ribTab_Reports.Visible = False
                Else
                    rGrp_Reports.Visible = False
                End If
                rtab_MainComms.Visible = False

            Case Else
                MsgBox("Unknown mode - Exiting ")
                Exit Sub
        End Select

        SetCharityView()

        RemoveArchivedfromlist()

        ' Puts the caret at the start of the company name without selecting any text.
        If Not JumpInitSetup Then tb_CompanyName.Select(0, 0)

    End Sub


    ''' <summary>
    ''' Empties the five in-memory tables, including the _Orig copy, on every InitLoad, even in jump
    ''' mode.
    ''' </summary>
    Private Sub ClearTables()

        tbl_CombinedRegister.Clear()
        tbl_CombinedRegister_Orig.Clear()
        tbl_ClientStore.Clear()
        tbl_Contact.Clear()
        tbl_ClientCompanyFields.Clear()

    End Sub
    ''' <summary>
    ''' Resets the input controls, then loads the grids that the remembered ribbon tab needs and
    ''' checks whether a presenter exists.
    ''' </summary>
    Private Sub Init()

        ' AutoValidate is turned off while the error icons are cleared. It is then turned back on
        ' with EnableAllowFocusChange, so a later validation failure flags the control but does
        ' not keep focus in it.
        Me.AutoValidate = Windows.Forms.AutoValidate.Disable
        ErrorProvider1.Clear()
        Me.AutoValidate = Windows.Forms.AutoValidate.EnableAllowFocusChange

        tb_CareOf.Text = String.Empty
        tb_CompanyName.Text = String.Empty
        tb_RegisteredNo.Text = String.Empty

        tb_Premise.Text = String.Empty
        tb_Street.Text = String.Empty
        tb_CareOf.Text = String.Empty
        tb_County.Text = String.Empty

        tb_PostCode.Text = String.Empty
        tb_PostTown.Text = String.Empty
        ' The multi-column combos are cleared through Value rather than Text.
        MCountryCombo.Value = String.Empty

        MAssignedTo.Value = String.Empty
        tb_Next_AR_Due.Text = String.Empty

        MCompanyType.Value = String.Empty
        MPlaceOfReg.Value = String.Empty

        tb_CAC.Text = String.Empty

        tb_LastAccountsMadeUpTo.Text = String.Empty
        tb_NextAccountsMadeUpTo.Text = String.Empty
        tb_ContactName.Text = String.Empty

        tb_ContactTelephone.Text = String.Empty
        tb_ContactEmail.Text = String.Empty
        tb_ContactFax.Text = String.Empty

        tb_SIC1.Text = String.Empty
        tb_SIC2.Text = String.Empty
        tb_SIC3.Text = String.Empty

        tb_SIC4.Text = String.Empty
        tb_SIC1_DESC.Text = String.Empty
        tb_SIC2_DESC.Text = String.Empty

        tb_SIC3_DESC.Text = String.Empty
        tb_SIC4_DESC.Text = String.Empty

        cb_DoormantCompany.Checked = False
        cb_Proof.Checked = False

        tb_NextAccountsDue.Text = String.Empty
        tb_Last_AR_MadeUpTo.Text = String.Empty
        tb_Next_AR_MadeUpTo.Text = String.Empty
        tb_LastMembersList.Text = String.Empty
        tb_DissolvedDate.Text = String.Empty
        tb_DateOfIncorporation.Text = String.Empty

        ' A non-zero RefNo passes True to setShareButtonsDisable and hides the services and jobs
        ' grid. A zero RefNo passes False and leaves that grid unchanged.
        If General_SelectedClient.RefNo <> 0 Then
            setShareButtonsDisable(True)
            ShowServicesAndJobsGrid(False)
        Else
            setShareButtonsDisable(False)
        End If

        ' Only one set of grids loads here. With no remembered tab (a value of 0 or less) it loads
        ' officers and distribution groups; otherwise it loads dividends, communications, links
        ' and documents.
        If m_LastRibbonTab <= 0 Then
            ShowOfficersDataGrid()
            ShowDistributionsGridClient()
        Else
            ShowDividendsDataGrid()
            ShowCommunicationDataGrid()
            ShowLinks()
            ShowDocuments()
        End If
        ' bHasPresenter is True only when a top record exists and its PresenterName is not empty.
        ' InitLoad uses it to show the copy presenter address button.
        oPBO = oPBLL.bo_GetTop() 'gets the first presenter record

        If oPBO IsNot Nothing Then
            bHasPresenter = Not String.IsNullOrEmpty(oPBO.PresenterName)
        Else
            bHasPresenter = False
        End If
    End Sub


    ''' <summary>
    ''' The PSC register panel is visible only when the company has neither PSCs nor PSC statements.
    ''' The date check warns when cc_DateFrom falls before the latest withdrawn date. For example, a
    ''' latest date of 15/03/2020 with a from date of 01/03/2020 shows "...should be 15/03/2020 or
    ''' greater". A MinValue result means there is no withdrawn date, and the existing warning is
    ''' left as it is.
    ''' </summary>
    Private Sub ShowCompanyPSCStatement()

        Dim bVisible As Boolean
        Dim dtLatest As DateTime

        dtLatest = clsConditionManager.PSCRegisterForCompanyMaxWithdrawnDate(General_SelectedClient.RefNo)

        If HasPSCs() OrElse HasPSCStatements() Then
            bVisible = False
        Else
            bVisible = True
        End If

        pnlPSCReg.Visible = bVisible

        If dtLatest <> DateTime.MinValue Then
            If cc_DateFrom.Value < dtLatest Then
                ep_Warn.SetError(cc_DateFrom, "Warning the applies from date should be " & Format(dtLatest, "dd/MM/yyyy") & " or greater")

            Else
                ep_Warn.SetError(cc_DateFrom, String.Empty)
            End If

        End If
    End Sub
    ''' <summary>
    ''' Binds the client's distribution groups and their subgroups. Expanding and then collapsing
    ''' the records leaves the whole hierarchy collapsed.
    ''' </summary>
    Private Sub ShowDistributionsGridClient()
        Dim oDBLL As New clsclientDistributionGroup
        Dim DistGroupsList As List(Of ClsDistributionGroupItems)
        DistGroupsList = oDBLL.GetClientGroups(CLng(General_SelectedClient.RefNo))
        grdGroupsAndSubGroups.DataSource = DistGroupsList
        grdGroupsAndSubGroups.ExpandRecords()
        grdGroupsAndSubGroups.CollapseRecords()

    End Sub

    ''' <summary>
    ''' Saves the grid's distribution groups for the client and rebinds the grid to the list that
    ''' SaveClientGroups returns.
    ''' </summary>
    Public Sub SaveDistributionGroup()
        Dim oDBLL As New clsclientDistributionGroup
        ' Commits any pending cell edit into the data source before it is checked and saved.
        grdGroupsAndSubGroups.UpdateData()

        If grdGroupsAndSubGroups.DataSource IsNot Nothing Then
            If oDBLL.CheckMainCategoryForSavedrecords(grdGroupsAndSubGroups.DataSource) Then
                Dim msgresult As Integer
                ' Yes deletes the main category records and then saves. No saves and keeps them.
                ' Cancel returns without saving anything.
                msgresult = MessageBox.Show("The main category has a record saved for this client. We now do not apply main categories as distribution groups anymore - only their subgroups. Would you like to delete existing records for main category for this client?", "Distribution Groups - Main Categories", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Information)
                If msgresult = Windows.Forms.DialogResult.Yes Then
                    Call oDBLL.DeleteMainCategoryDistGroupRecords(grdGroupsAndSubGroups.DataSource)
                ElseIf msgresult = Windows.Forms.DialogResult.Cancel Then
                    Exit Sub
                End If
            End If
            grdGroupsAndSubGroups.DataSource = oDBLL.SaveClientGroups(grdGroupsAndSubGroups.DataSource, Nothing, CLng(General_SelectedClient.RefNo))
        End If
    End Sub

    ''' <summary>
    ''' Merges the stored shareholders, as of today, with the shareholders from the downloaded
    ''' document, and lists only the rows that are not fully matched. The grid is left unchanged
    ''' when there is no download, no downloaded list, or no suggestions.
    ''' </summary>
    Private Sub ShowDownloaded_ShareholdersDataGrid()
        Dim oARLD As New AR_LoadData
        Dim lsSuggestedShareholders As List(Of AR_Shareholder)
        Dim lsCosecShareHolders As List(Of AR_Shareholder)
        Dim lsCHShareholders As List(Of AR_Shareholder)
        Dim lsFinalShareholders As List(Of AR_Shareholder)

        Dim iAutoMatched As Integer = 0
        Dim iManAssigned As Integer = 0
        Dim iUnassigned As Integer = 0
        Dim iNewRecords As Integer = 0
        'Need to load from shareholdings 

        lsCosecShareHolders = oARLD.Load_ShareholdersFromCosec(General_SelectedClient.RefNo, Date.Today, Nothing)

        'retrieve the list of downloaded shareholders from the document downloaded not database

        If oCHDownload IsNot Nothing Then

            If oCHDownload.pCompanyData IsNot Nothing Then

                lsCHShareholders = oCHDownload.pCompanyData.GetListOfAR_Shareholder()

                If lsCHShareholders IsNot Nothing Then

                    lsSuggestedShareholders = oARLD.AmalgamateShareholders(lsCHShareholders, lsCosecShareHolders, iAutoMatched, iManAssigned, iUnassigned, iNewRecords)


                    If lsSuggestedShareholders IsNot Nothing AndAlso lsSuggestedShareholders.Count > 0 Then
                        lsFinalShareholders = lsSuggestedShareholders.ToList()  'To remove an all matched shareholder record, take a copy to remove from the displayed items 
                        ' The comparison ignores case, so "All Match" is also removed. For
                        ' example, with four suggestions of which three are all matches, the grid
                        ' shows one row.
                        lsFinalShareholders.RemoveAll(Function(x) x.ShareholderSuggest.ToLower = "all match")

                        grd_ShareHoldingsDiffs.DataSource = lsFinalShareholders
                    End If

                End If
            End If

        End If

    End Sub

    ''' <summary>
    ''' Rebuilds the PSC difference list and sets the status icons on the PSC grid. The breakdown
    ''' count is checked before Refresh, so an empty breakdown skips the refresh and leaves the
    ''' difference grid as it is.
    ''' </summary>
    Public Sub ShowDownload_PSCDataGrid2()
        Dim iUnIdentifiedStatementCount As Long = 0
        Dim lsDownloadBreakdown As List(Of CHDownloadBreakdown)

        If CHFiler.CHFiler_PSCCompanyDownloadManager.DownloadBreakdown.Count > 0 Then

            lsDownloadBreakdown = New List(Of CHDownloadBreakdown)

            CHFiler.CHFiler_PSCCompanyDownloadManager.Refresh(General_SelectedClient.RefNo)

            For Each x As CH_PSCDownload_Breakdown In CHFiler.CHFiler_PSCCompanyDownloadManager.DownloadBreakdown

                ' Keeps an entry that has recorded changes, or whose section name contains "new"
                ' in any case.
                If (x.DownloadChanges IsNot Nothing AndAlso x.DownloadChanges.Count > 0) OrElse x.Section.ToLower.Contains("new") Then
                    lsDownloadBreakdown.Add(x)
                End If
            Next

            grdPSCDownloadDiffs.DataSource = lsDownloadBreakdown


        End If

        For Each row As GridEXRow In grd_PSCs.GetRows
            ' NzLong's Long result is used as a condition, so any non-zero LogRef marks a
            ' downloaded row.
            If NzLong(row.Cells("LogRef").Value, 0) Then ' Download row
                iUnIdentifiedStatementCount += 1
                ' Downloaded rows are numbered in grid order. The first UnidentifiedStatementCount
                ' rows get no image, and the rows after them get image 17. For example, with a
                ' count of 2 and three downloaded rows, only the third shows the image.
                If iUnIdentifiedStatementCount > CHFiler.CHFiler_PSCCompanyDownloadManager.UnidentifiedStatementCount Then
                    row.Cells("OutStatus").ImageIndex = 17
                Else
                    row.Cells("OutStatus").ImageIndex = -1
                End If
            Else
                ' Rows that are not downloads are compared with the manager's PSC table and
                ' breakdown by Set_CHView_PSCs.
                Set_CHView_PSCs(row, CHFiler.CHFiler_PSCCompanyDownloadManager.PSCTable, CHFiler.CHFiler_PSCCompanyDownloadManager.DownloadBreakdown, False)
            End If
        Next

    End Sub

    ''' <summary>
    ''' Loads the stored officers and passes them to the main window. It then merges them with the
    ''' downloaded officers, records each merged officer as a "New Officer" breakdown, and refreshes
    ''' the officer grids. Either missing list shows a message and returns before the merge. The
    ''' wait cursor is restored only when the merge returns a list.
    ''' </summary>
    Private Sub ShowDownload_OfficersDataGrid()
        Dim oARLD As New AR_LoadData
        Dim lsSuggestedOfficers As List(Of AR_Officer)
        Dim lsDownloadBreakdown As List(Of CHDownloadBreakdown)


        Cursor.Current = Cursors.WaitCursor
        'Need to load from cosec for matching
        'changed the load to from data rather than the downloaded cos it shows both cosec and downloaded data
        'comes from the main screen which send cosec issues

        oARLD.PMDebug = PMDebugVersion

        ls_Cosec_Officers = oARLD.Load_OfficersFromCosec(General_SelectedClient.RefNo)
        ModGlobal.fCompanySecretary.SetExistingCosecOfficers(ls_Cosec_Officers)

        If ls_Cosec_Officers Is Nothing Then
            MsgBox("There are no Cosec Officers")
            Exit Sub
        End If

        'retrieve the list of downloaded officers from the document downloaded not database
        If oCHDownload.pCompanyData IsNot Nothing Then
            ls_CH_Officers = oCHDownload.pCompanyData.GetListOfAR_Officer()
            If ls_CH_Officers Is Nothing Then
                MsgBox("There are no CH Officers")
                Exit Sub
            End If
        End If

        Dim iAutoMatched As Integer = 0
        Dim iManAssigned As Integer = 0
        Dim iUnassigned As Integer = 0
        Dim iNewRecords As Integer = 0

        oARLD.PMDebug = PMDebugVersion
        ls_All_Officers = oARLD.AmalgamateOfficers(ls_CH_Officers, ls_Cosec_Officers, iAutoMatched, iManAssigned, iUnassigned, iNewRecords)

        If ls_All_Officers IsNot Nothing Then
            'populate the downloaded breakdown table with new officers
            For Each x As AR_Officer In ls_All_Officers
                Dim oOffDown As New CH_OfficerDownload_Breakdown
                oOffDown.Section = "New Officer"
                ' Proper case turns "JOHN" & " " & "SMITH" into "John Smith".
                oOffDown.OfficerName = StrConv(x.OfficerForename & " " & x.OfficerName, vbProperCase)
                oOffDown.OfficerType = x.OfficerType
                oOffDown.AssociatedObject = x
                oCHDownload.AddDownloadBreakdown(oOffDown)
            Next
            ShowOfficersDataGrid_AndBreakdowns()

            ' Only the officer sections of the shared breakdown list go to the officer difference
            ' grid. The Or is non-short-circuit, so both comparisons always run.
            lsDownloadBreakdown = oCHDownload.DownloadBreakdownList.Where(Function(OffBrk) OffBrk.Section = "Existing Officer" Or OffBrk.Section = "New Officer").ToList()

            grdOfficerDownloadDiffs.DataSource = lsDownloadBreakdown
            Cursor.Current = Cursors.Default

        End If
    End Sub

    ''' <summary>
    ''' Binds the officers without share data and turns the OfficerTypeID column into a type lookup.
    ''' When a download exists, the grid is then marked against the downloaded officers.
    ''' </summary>
    Private Sub ShowOfficersDataGrid()
        Dim bQueryError As Boolean = False

        bOfficechange = False

        GrdOfficers.DataSource = oCVOfficersBLL.GetBy_CompanyIDNoShares(General_SelectedClient.RefNo, bQueryError)


        Try
            FillOfficerTypeList(GrdOfficers.RootTable.Columns("OfficerTypeID"))

        Catch ex As Exception
            bQueryError = True
            clsExceptionHandler.HandleException(ex, "frm_CombRegister.ShowOfficersDataGrid:FillOfficerTypeList")
        End Try

        ' Looking a tab page up by key can return Nothing, so the icon is set only when the
        ' officers page is present.
        If TAB_CombinedRegister.TabPages("tp_Officers") IsNot Nothing Then 'In modification mode goes in here

            ' bOfficechange was reset at the top of this method. Any merged officers in
            ' ls_All_Officers therefore put the change icon on the tab.
            If bOfficechange Or ls_All_Officers.Count > 0 Then
                TAB_CombinedRegister.TabPages("tp_Officers").ImageIndex = ico
            Else
                TAB_CombinedRegister.TabPages("tp_Officers").ImageIndex = -1

            End If
        End If

        If oCHDownload IsNot Nothing Then ' Download has been successful

            Set_CHView(GrdOfficers, oCHDownload.ls_Officers, "", DownloadCancelled, Is_New, 0, ls_Cosec_Officers)

        End If
        If bQueryError Then
            lblOfficersWarn.Text = "Practice Manager was unable to retrieve the officers information for this client. If this problem persists please call support!"
            lblOfficersWarn.Visible = True

        End If

    End Sub

    ''' <summary>
    ''' Loads PSCs and their statements as one table into m_tblPSCs. In download mode it also builds
    ''' the stored PSC objects from that same table, which the download comparison uses.
    ''' </summary>
    Private Sub ShowPSCGrid()

        Dim bQueryError As Boolean = False

        bPSCChange = False

        m_tblPSCs = oCVOfficersBLL.GetPSCAndStatementsCombined(General_SelectedClient.RefNo, bQueryError)

        If Is_Download Then
            m_lstCosecPSCs = fCompanySecretary.GetExistingPSCAndStatementObjects(m_PSCManager, m_tblPSCs, General_SelectedClient.RefNo)

        End If

        grd_PSCs.DataSource = m_tblPSCs
        grd_PSCs.ColumnAutoResize = True

        Try
            FillOfficerTypeList(grd_PSCs.RootTable.Columns("OfficerTypeID"))

        Catch ex As Exception
            bQueryError = True
            clsExceptionHandler.HandleException(ex, "frm_CombRegister.ShowPSCGrid:FillOfficerTypeList")
        End Try

        If bPSCChange Then
            ' bPSCChange is reset at the top of this method, so the icon depends on whatever the
            ' calls in between leave in it.
            TAB_CombinedRegister.TabPages("tp_PSCs").ImageIndex = ico
        Else
            TAB_CombinedRegister.TabPages("tp_PSCs").ImageIndex = -1
        End If

        If bQueryError Then

            lblPSCWarn.Text = "Practice Manager was unable to retrieve the PSC information for this client. If this problem persists please call support!"
            lblPSCWarn.Visible = True

        End If

    End Sub


    ''' <summary>
    ''' Binds the PSC statements taken from the history. It shares lblPSCWarn with ShowPSCGrid, so
    ''' whichever of the two fails last sets the warning text.
    ''' </summary>
    Private Sub ShowPSCStatements()
        Dim bDBError As Boolean = False
        Dim dtblStmt As DataTable

        dtblStmt = clsConditionManager.GetPSCStatementsFromHistory(General_SelectedClient.RefNo, bDBError)

        grd_PSCStatements.DataSource = dtblStmt

        If bDBError Then
            lblPSCWarn.Text = "Practice Manager was unable to retrieve the PSC statements for this client. If this problem persists please call support!"
            lblPSCWarn.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' A query error shows a warning label and keeps whatever the BLL returned as the data source.
    ''' </summary>
    Private Sub ShowSharesDataGrid()

        Dim oSHOfficerBLL As New ClientManager_BLL.ClsAllocationofShares
        Dim bQueryError As Boolean = False

        GrdShareHolders.DataSource = oSHOfficerBLL.GetShareMembersandshareamounts(General_SelectedClient.RefNo, bQueryError)

        If bQueryError Then
            lblShareHoldersWarn.Text = "Practice Manager was unable to retrieve the shareholders information. If this problem persists please call support!"
            lblShareHoldersWarn.Visible = True

        End If
    End Sub

    ''' <summary>
    ''' Suspending layout around the rebind avoids repeated relayout while the document links are
    ''' bound.
    ''' </summary>
    Private Sub ShowDocuments()
        Dim oPDf As New ClsPDF(PMDebugVersion)
        Dim bQueryError As Boolean = False

        GrdDocuments.SuspendLayout()
        GrdDocuments.DataSource = oPDf.GetPDFLinks(General_SelectedClient.RefNo, bQueryError)
        GrdDocuments.ResumeLayout()
        If bQueryError Then
            Me.lblDocumentsWarn.Text = "Practice Manager was unable to retrieve some of the information on the documents for this client. If this problem persists please call support!"
            Me.lblDocumentsWarn.Visible = True

        End If
    End Sub
    Private Sub ShowDividendsDataGrid()

        Dim ODiv As New ClsDividendData
        Dim bQueryError As Boolean = False

        ' The grid is bound first, because the value list below is set on a column of the bound
        ' RootTable.
        grdDividends.DataSource = ODiv.GetDividendsByClient(General_SelectedClient.RefNo, bQueryError)

        PopulateShareListInDividends("DividendType")

        If bQueryError Then
            lblDividendsWarn.Text = "Practice Manager was unable to retrieve the dividend information. If this problem persists please call support!"
            lblDividendsWarn.Visible = True

        End If
    End Sub

    ''' <summary>
    ''' Makes the named dividend column show each share class name in place of its stored Ref_no.
    ''' For example, a row with Ref_no 5 and Class "Ordinary" displays 5 as "Ordinary". A client
    ''' with no share capital rows leaves the column without a value list. Any error is shown in a
    ''' message box, not rethrown.
    ''' </summary>
    Private Sub PopulateShareListInDividends(ByVal sCol As String)
        Dim oshaDll As New ClsAllocationofShares
        Dim DTcclass As DataTable
        Dim row As DataRow
        Dim vlc As GridEXValueListItemCollection

        Try
            DTcclass = oshaDll.getShareCapitalDetailsByClient(General_SelectedClient.RefNo, False)
            If DTcclass.Rows.Count = 0 Then

            Else
                With grdDividends.RootTable
                    .Columns(sCol).HasValueList = True
                    vlc = .Columns(sCol).ValueList
                    For Each row In DTcclass.Rows
                        vlc.Add(row("Ref_no"), row("Class"))
                    Next
                    vlc = Nothing
                End With
            End If


        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

#End Region

End Class
