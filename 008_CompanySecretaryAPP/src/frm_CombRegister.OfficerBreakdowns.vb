' Handles the officer and PSC side of the combined register form, where stored records are
' compared with a download held in oCHDownload and m_lstMatchedPSCDownloads. Name helpers turn
' full names into a lowercase key or into title, forename and surname keys. LoadOfficer uses
' stored names, dates of birth or registration numbers to find the matching downloaded officer
' before opening the officer dialog. Clicking the viewdiff column of either grid finds that row's
' breakdown and shows its differences in a generic grid dialog. ls_Cosec_Officers is shared:
' LoadOfficer refreshes it and GrdOfficers_Click searches it. The Shown handler picks which grids
' to load from bdownloadonLoad and m_LastRibbonTab, and smaller helpers size the form, toggle the
' e-log button and set up the Origin_Company_Changes flag table.
Imports ClientManager_DAL
Imports ClientManager_BLL
Imports CompanySecretary_APP.General

Partial Public Class frm_CombRegister
    Inherits System.Windows.Forms.Form

#Region "DeclarationsAndLibraires"

    'Download Holders



#End Region

    ''' <summary>
    ''' Sets the module-level This_Name_Key to the lowercased name with a leading title word
    ''' removed. For example "Dr Jane Smith" gives "jane smith". The title test is exact and
    ''' case-sensitive, so "Jane Smith", "DR Jane Smith" or "Mr. Jane Smith" give the whole string
    ''' lowercased. An empty input skips the loop, so the key stays cleared.
    ''' </summary>
    Private Sub SplitNameStringIntoKeys(ByVal sFullName As String)
        This_Name_Key = ""
        Dim sKey() As String
        Dim iPosn As Integer

        ' Split always yields at least one element, so sKey(0) exists even for a name with no
        ' spaces.
        sKey = sFullName.Split(CChar(" "))
        For iPosn = 0 To (sFullName.Count - 1)
            ' Only the first pass does any work; later passes fall through without changing the
            ' key.
            If iPosn = 0 Then
                Select Case sKey(iPosn)
                    Case "Mr", "Mrs", "Miss", "Dame", "Dr", "Lord", "Lady", "Prof", "Rev", "Sir"
                        Dim title As String = sKey(iPosn)
                        ' Only the leading title word is removed, not the same text inside other
                        ' words.
                        This_Name_Key = sFullName.Substring(title.Length)
                        ' Trim drops the space that followed the title; a name that is only a
                        ' title, such as "Sir", leaves the key empty.
                        This_Name_Key = Trim(This_Name_Key).ToLower
                        Exit For
                    Case Else
                        This_Name_Key = sFullName.ToLower
                End Select
            End If
        Next
    End Sub

    '**** GET PERSON KEYS TO BE MATCHED MUST SUPPLY 
    '1)COMPLETE GRIDROW ITEM
    '2)THE COLUMN NAME SO WHETHER OFFICER FROM FORMER/NEW
    '3)ISCORP TO SAY WHETHER WANTS TO MATCH SURNAME ONLY
    Private Function GetPSCOfficerKeys(ByVal rw As Janus.Windows.GridEX.GridEXRow, ByVal colName As String, Optional ByVal bCorporate As Boolean = False) As PSCOfficerKey
        ' Corporate names go whole into SurnameKey, with empty title and forename keys. Other
        ' names are split on spaces: the first word always becomes TitleKey, the second
        ' ForeNameKey, and the last becomes SurnameKey only when there are three or more words, so
        ' middle names are dropped. "Mr John Paul Smith" gives Mr / John / Smith, while "John
        ' Smith" gives TitleKey "John", ForeNameKey "Smith" and no surname.
        Dim sName As String = rw.Cells(colName).Value
        Dim pk As New PSCOfficerKey
        If bCorporate Then
            pk.TitleKey = ""
            pk.ForeNameKey = ""
            pk.SurnameKey = sName

        Else
            Dim para() As String
            para = Split(sName, " ")
            For iCounter As Integer = 0 To (para.Count - 1)
                If iCounter = 0 Then
                    pk.TitleKey = para(iCounter)
                ElseIf iCounter = 1 Then
                    pk.ForeNameKey = para(iCounter)
                ElseIf iCounter = para.Count - 1 Then
                    pk.SurnameKey = para(iCounter)
                Else
                    'Do nothing
                End If
            Next

        End If

        Return pk
    End Function

    ''' <summary>
    ''' Shows bt_eLogs only when the first client-store row has a registered number and the
    ''' history-log count for it is above zero. The button is hidden first, so any other outcome
    ''' leaves it hidden.
    ''' </summary>
    Private Sub UpdateView_eLogButton()
        bt_eLogs.Visible = False
        If Not tbl_ClientStore(0).IsRegisteredNoNull Then
            Try
                Dim bll As New ClientManager_BLL.elog_HeaderBLL
                Dim nHistoricLogs As Integer = bll.bo_GetNoOf_HistoryLogsBy_CompanyNo(tbl_ClientStore(0).RegisteredNo)
                If nHistoricLogs > 0 Then
                    bt_eLogs.Visible = True
                Else
                    ' nothing
                End If
            Catch ex As Exception
                ' A failed lookup hides the button rather than surfacing an error.
                bt_eLogs.Visible = False
            End Try
        Else
            ' nothing
        End If
    End Sub

    ''' <summary>
    ''' Walks only the panel's direct child controls, not nested ones, and returns False at the
    ''' first TextBox with text or the first MultiColumnCombo holding a value. An empty panel
    ''' returns True, as does one whose text boxes are empty and whose combos are Nothing or
    ''' "UNDEF".
    ''' </summary>
    Private Function AreAddressFieldsBlank(ByVal pnl As Panel) As Boolean
        ' returns true if key remote data fields are blank - we have to decide
        Dim bb As Boolean = True
        For Each cc As Control In pnl.Controls

            ' The exact type comparison means a control derived from TextBox is not tested.
            If cc.GetType Is GetType(System.Windows.Forms.TextBox) Then
                If cc.Text.Length > 0 Then
                    bb = False
                    Exit For
                End If
            End If
            ' The combo is recognised by its full type name string rather than by a type
            ' comparison.
            If cc.GetType.ToString = "Janus.Windows.GridEX.EditControls.MultiColumnCombo" Then
                Dim mcc As Janus.Windows.GridEX.EditControls.MultiColumnCombo = cc
                ' A combo holding a value other than "UNDEF" counts as filled in, so the panel is not blank.
                If mcc.Value IsNot Nothing AndAlso mcc.Value.ToString <> "UNDEF" Then
                    bb = False
                    Exit For
                End If
            End If

        Next
        Return bb
    End Function


    ''' <summary>
    ''' Opens the previous-SIC dialog modally and disposes it once it closes.
    ''' </summary>
    Private Sub btn_SIC_Previous_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_SIC_Previous.Click
        Dim frm As New frmPreviousSIC
        frm.ShowDialog()
        frm.Dispose()
    End Sub

    ''' <summary>
    ''' Acts only on clicks in the viewdiff column while Is_Download is set. The grid row index is
    ''' matched against MatchingGridRowIndex on entries flagged MatchedPSC, and the first match's
    ''' DownloadDifferences is shown. If nothing matches, the dialog is created and disposed without
    ''' being shown.
    ''' </summary>
    Private Sub grd_PSCs_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles grd_PSCs.Click

        If Not grd_PSCs.CurrentColumn Is Nothing Then
            If grd_PSCs.CurrentColumn.Key = "viewdiff" AndAlso Is_Download = True Then
                Dim frm As New frmTestGridDialog
                Dim sel_row_index As Integer = grd_PSCs.CurrentRow.RowIndex
                'Code to retrieve the correct breakdown list via row index - choose correct entry
                Dim download_selected As CHFilerClasses.DownloadedPSC = Nothing
                For Each dl_psc As CHFilerClasses.DownloadedPSC In m_lstMatchedPSCDownloads
                    If dl_psc.MatchingGridRowIndex = sel_row_index And dl_psc.MatchedPSC = True Then
                        download_selected = dl_psc
                        Exit For
                    End If
                Next

                If Not download_selected Is Nothing Then


                    frm.grdTest.DataSource = download_selected.DownloadDifferences
                    ' RetrieveStructure builds the grid columns from the new data source, so the
                    ' columns follow whatever DownloadDifferences holds.
                    frm.grdTest.RetrieveStructure()
                    frm.ShowDialog()
                End If
                frm.Dispose()
            End If


        End If

    End Sub

    ''' <summary>
    ''' Binds GrdOfficers to the client's officers and fills the officer-type lookup on
    ''' OfficerTypeID. When a download is present, it passes the grid, the downloaded officers and
    ''' ls_Cosec_Officers to Set_CHViewGrid_And_GetBreakdown. ErrorIssue is passed to the load and
    ''' set here if the type list fails; when true, lblOfficersWarn is shown at the end.
    ''' </summary>
    Private Sub ShowOfficersDataGrid_AndBreakdowns()

        Cursor.Current = Cursors.WaitCursor

        ' Cleared before loading, so the tab icon below shows ico only if something sets
        ' bOfficechange during the load.
        bOfficechange = False
        Dim ErrorIssue As Boolean = False
        GrdOfficers.DataSource = oCVOfficersBLL.GetBy_CompanyIDNoShares(General_SelectedClient.RefNo, ErrorIssue)
        GrdOfficers.ColumnAutoResize = True

        Try
            General.Helpers.FillOfficerTypeList(GrdOfficers.RootTable.Columns("OfficerTypeID"))
        Catch ex As Exception
            ErrorIssue = True

            clsExceptionHandler.HandleException(ex, "frm_CombRegister.ShowOfficersDataGrid:FillOfficerTypeList")
        End Try

        If bOfficechange Then
            TAB_CombinedRegister.TabPages("tp_Officers").ImageIndex = ico 'Set on Edit
        Else
            TAB_CombinedRegister.TabPages("tp_Officers").ImageIndex = -1
        End If


        If Not oCHDownload Is Nothing Then
            General.DownloadView.Set_CHViewGrid_And_GetBreakdown(GrdOfficers, oCHDownload.ls_Officers, "", oCHDownload, DownloadCancelled, Is_New, 0, ls_Cosec_Officers)
        End If
        If ErrorIssue = True Then
            lblOfficersWarn.Text = "Practice Manager was unable to retrieve the officers information for this client. If this problem persists please call support!"
            lblOfficersWarn.Visible = True
        End If
        Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' Opens the change list for an officer when the viewdiff column is clicked. The row's
    ''' CVOfficerID is matched first against ls_Cosec_Officers, then against Existing Officer
    ''' breakdowns whose AssociatedObject has the same ID, and the first match's DownloadChanges is
    ''' shown. Nothing happens without a download or a matching cosec officer.
    ''' </summary>
    Private Sub GrdOfficers_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles GrdOfficers.Click

        Dim diffColumn As Janus.Windows.GridEX.GridEXColumn = GrdOfficers.RootTable.Columns("viewdiff")
        ' The column is compared as an object rather than by its key.
        If Not GrdOfficers.CurrentColumn Is Nothing AndAlso GrdOfficers.CurrentColumn.Equals(diffColumn) Then
            Dim cosec_selected As AR_Officer = Nothing
            For Each cs_off As AR_Officer In ls_Cosec_Officers
                ' need element to pass back to amend screen
                If GrdOfficers.GetValue("CVOfficerID") = cs_off.Officer_CVOfficerID Then
                    cosec_selected = cs_off
                    Exit For
                End If
            Next
            If oCHDownload Is Nothing OrElse cosec_selected Is Nothing Then Exit Sub
            For Each bk_item As CHDownloadBreakdown In oCHDownload.DownloadBreakdownList
                If (bk_item.Section = "Existing Officer") Then
                    ' Entries in the Existing Officer section are cast to the officer breakdown
                    ' type to reach AssociatedObject and DownloadChanges.
                    Dim bk As CH_OfficerDownload_Breakdown = bk_item
                    If Not bk.AssociatedObject Is Nothing _
                     AndAlso bk.AssociatedObject.Officer_CVOfficerID = cosec_selected.Officer_CVOfficerID Then
                        Dim frm As New frmTestGridDialog
                        frm.grdTest.DataSource = bk.DownloadChanges
                        frm.grdTest.RetrieveStructure()
                        frm.ShowDialog()
                        frm.Dispose()
                        Exit For
                    End If
                End If

            Next
        End If
    End Sub
    ''' <summary>
    ''' Returns True only for a new manual client in cosec view with cosec added whose record shows
    ''' no download done today. Every other case returns the default False, including an exception,
    ''' which is reported in a message box.
    ''' </summary>
    Public Function Dowloadtest() As Boolean

        Dim DownloadToday_test As Boolean

        If CosecView = True AndAlso isCoSecAdded = True AndAlso MyMode = Modes.NEW_MANUAL_CLIENT Then
            ' Created on first use and kept in the field for later calls.
            If oClientCompanyFieldsBLL Is Nothing Then oClientCompanyFieldsBLL = New ClientManager_BLL.ClientCompanyFieldsBLL
            Try
                Dim bl As Boolean = oClientCompanyFieldsBLL.HasDownloadBeenDoneToday(General_SelectedClient.RefNo)
                If bl = True Then
                    DownloadToday_test = False
                Else
                    DownloadToday_test = True
                End If
            Catch ex As Exception
                MsgBox(ex.ToString)
            End Try
        End If

        Return DownloadToday_test

    End Function
    ''' <summary>
    ''' Closes the download panel and lets pending messages run so the form draws before the grid
    ''' loads. With bdownloadonLoad set, only the second block runs.
    ''' </summary>
    Private Sub frm_CombRegister_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        OpenAndCloseDownloadPanel(False)
        Application.DoEvents()
        ' load all grids that are necessary
        'show grids
        If Not bdownloadonLoad Then
            ' A tab of zero or less loads the PSC and share grids, only for a non-zero RefNo. A
            ' higher tab loads officers, distributions, PSC and share grids regardless of RefNo,
            ' and the block after this loads distributions again.
            If m_LastRibbonTab <= 0 Then
                If Not (General_SelectedClient.RefNo = 0) Then
                    ShowPSCGrid()
                    ShowPSCStatements()
                    ShowCompanyPSCStatement()
                    ShowShareCapitalGrid(General_SelectedClient.RefNo)
                    ShowSharesDataGrid()
                End If
            Else
                ShowOfficersDataGrid()
                ShowDistributionsGridClient()
                ShowPSCGrid()
                ShowPSCStatements()
                ShowCompanyPSCStatement()
                ShowShareCapitalGrid(General_SelectedClient.RefNo)
                ShowSharesDataGrid()
            End If
        End If
        If m_LastRibbonTab <= 0 Then
            ShowCommunicationDataGrid()
            ShowLinks()
            ShowDocuments()
            ShowDividendsDataGrid()
        Else
            ShowDistributionsGridClient()
        End If
    End Sub

    ''' <summary>
    ''' Opens FrmPersonMaintain for the officer in cRow, passing the matching downloaded officer (an
    ''' empty AR_Officer when no download is held), the breakdowns and the differences. After the
    ''' dialog closes, it reloads ls_Cosec_Officers from the store.
    ''' </summary>
    Private Sub LoadOfficer(ByVal cRow As Janus.Windows.GridEX.GridEXRow, ByVal lstBrk As List(Of ClientManager_BLL.CHDownloadBreakdown), ByVal lst As List(Of ClientManager_BLL.DownloadDifference))
        Dim a_Errors As New List(Of General.CompSec_Errors)

        Dim odlg As New FrmPersonMaintain
        Dim OfficerRefNo As String = cRow.Cells("OfficerRefno").Value.ToString
        Dim CVOfficerId As String = cRow.Cells("CVOfficerID").Value.ToString
        Dim IsCorp As Boolean = cRow.Cells("IsCorporation").Value
        Dim oldtblOfficer As DataTable
        Dim oBLL As New ClientManager_BLL.ClientStoreBLL
        Dim forename As String = ""
        Dim Surname As String = ""
        Dim Corp_regNo As String = ""
        Dim DateOfBirth As String = ""
        Dim FindOfficer As New AR_Officer
        Dim Loader As New AR_LoadData
        ' New code for full download even if Officer has no details
        If Not oCHDownload Is Nothing Then
            oldtblOfficer = oBLL.GetOfficerName(cRow.Cells("OfficerRefno").Text)
            If IsCorp = True Then
                Surname = cRow.Cells("Name").Value.ToString
                ' Corp_regNo is filled from GetCoTypeDesc for both corporate and individual
                ' officers and passed as a lookup key.
                Corp_regNo = General.DownloadView.GetCoTypeDesc(cRow.Cells("OfficerTypeID").Value.ToString, IsCorp)
                DateOfBirth = ""
                forename = ""
            Else
                ' Individuals take surname and forename from the stored record. Date of birth
                ' comes from the store if it parses as a date, otherwise from the grid DOB cell if
                ' that parses, otherwise it is empty. With no stored row, the name keys stay
                ' empty.
                If oldtblOfficer.Rows.Count > 0 Then
                    Surname = ClientManager_BLL.GlobalFunctions.NzString(oldtblOfficer.Rows(0).Item("Surname"), "")
                    forename = ClientManager_BLL.GlobalFunctions.NzString(oldtblOfficer.Rows(0).Item("ForeName"), "")
                    If IsDBNull(oldtblOfficer.Rows(0).Item("DateofBirth")) Then
                        If IsDate(cRow.Cells("DOB").Value.ToString) Then
                            DateOfBirth = CDate(cRow.Cells("DOB").Value).ToShortDateString
                        Else
                            DateOfBirth = ""
                        End If
                    Else
                        If IsDate(oldtblOfficer.Rows(0).Item("DateofBirth").ToString) Then
                            DateOfBirth = CDate(oldtblOfficer.Rows(0).Item("DateofBirth")).ToShortDateString
                        Else
                            DateOfBirth = ""
                        End If
                    End If
                Else
                    ' don't let error get in db
                    DateOfBirth = ""
                End If
                Corp_regNo = General.DownloadView.GetCoTypeDesc(cRow.Cells("OfficerTypeID").Value.ToString, IsCorp)
            End If
            Loader.PMDebug = PMDebugVersion
            ' Searches the downloaded officers for one matching these keys.
            FindOfficer = Loader.Return_SingleOfficerByKeys(Surname, forename, Corp_regNo, DateOfBirth, oCHDownload.ls_Officers)
            If Not oCHDownload Is Nothing Then
                ' A result of Nothing, or one with no CVOfficerID, counts as not found. A
                ' corporate officer then gets a second try with its stored RegisteredNo as the
                ' surname key, provided that is not empty.
                If (FindOfficer Is Nothing OrElse FindOfficer.Officer_CVOfficerID = Nothing) Then
                    If IsCorp AndAlso oldtblOfficer.Rows.Count > 0 Then
                        Surname = ClientManager_BLL.GlobalFunctions.NzString(oldtblOfficer.Rows(0).Item("RegisteredNo"), "")
                        If Not String.IsNullOrEmpty(Surname) Then
                            FindOfficer = Loader.Return_SingleOfficerByKeys(Surname, forename, Corp_regNo, DateOfBirth, oCHDownload.ls_Officers)
                        End If
                    End If
                End If
            End If
        End If

        Try
            With odlg
                .pOfficer = FindOfficer
                If Not IsCorp Then
                    .IsHuman = True
                Else
                    .IsHuman = False
                End If
                .Is_Download = Is_Download
                .Is_Guarantee = Is_Guarantee
                .Is_LLP = Is_LLP
                ' The cosec job flag is set only when cosec is added and the license is active.
                .HasCSJob = isCoSecAdded And COSEC_License.Active
                ' CInt throws for a non-numeric reference, and that lands in the Catch below.
                .RefNoIn = CInt(OfficerRefNo)
                ' Officer types 8 and 9 open the dialog in charity-officer mode; all other types
                ' use plain officer mode.
                If cRow.DataRow("officertypeid") = 8 Or cRow.DataRow("officertypeid") = 9 Then
                    .MyMode = FrmPersonMaintain.Modes.CHARITYOFFICER
                Else
                    .MyMode = FrmPersonMaintain.Modes.OFFICER
                End If
                .OfficerKey = CInt(CVOfficerId)
                .OfficerDownloadBreakdown = lstBrk
                .DownloadDiffList = lst
                .ShowDialog()
            End With
            '**** Re-Read Officer
            odlg.Dispose()
            ' Reloaded after the dialog closes so that ls_Cosec_Officers, which GrdOfficers_Click
            ' searches, and fCompanySecretary both reflect any amendment.
            ls_Cosec_Officers = Loader.Load_OfficersFromCosec(General_SelectedClient.RefNo)
            ModGlobal.fCompanySecretary.SetExistingCosecOfficers(ls_Cosec_Officers)
        Catch ex As Exception
            ' Errors are collected into a_Errors and shown as one message; the download lookup
            ' above runs outside this Try.
            General.Helpers.LoadSysErrors(a_Errors, ex)
            MsgBox("SYSTEM ERROR:  Amend Officer" + ControlChars.NewLine + ControlChars.NewLine + CompanySecretary_APP.General.Helpers.DisplayErrors(a_Errors, vbCrLf))
        End Try
    End Sub
    ''' <summary>
    ''' Uses m_DownloadFormWidth in download mode and m_OriginalFormWidth otherwise, then re-centres
    ''' because a width change shifts the form off centre.
    ''' </summary>
    Private Sub SetFormWidth()
        If Is_Download Then
            Me.Width = m_DownloadFormWidth
        Else
            Me.Width = m_OriginalFormWidth
        End If
        Me.CenterToScreen()
    End Sub
    ''' <summary>
    ''' Contains keys and  find_flags to know if values need to be updated on cosec side 
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub InitialiseOriginCompanyChangesTable()
        ' Builds a fresh table, replacing any earlier one. Each of four areas has a change flag, a
        ' filed flag and a filed date: company name, registered office address, accounts reference
        ' date and PSC event.
        Origin_Company_Changes = New DataTable
        With Origin_Company_Changes.Columns
            '**** coname flags module level variable
            .Add("coname_cosec_change", GetType(Boolean))
            .Add("coname_filed", GetType(Boolean))
            .Add("coname_datefiled", GetType(Date))

            '**** cosec reg add flags module level variable
            .Add("regadd_cosec_change", GetType(Boolean))
            .Add("regoffice_address_filed", GetType(Boolean))
            .Add("regoffice_address_datefiled", GetType(Date))

            '**** accounts flags module level variable
            .Add("accounts_refdate_datachanged", GetType(Boolean))
            .Add("accounts_refdate_filed", GetType(Boolean))
            .Add("accounts_refdate_datefiled", GetType(Date))

            '**** pscevent flags module level variable
            .Add("pscevent_datachanged", GetType(Boolean))
            .Add("pscevent_filed", GetType(Boolean))
            .Add("pscevent_datefiled", GetType(Date))
        End With
        ' The single row starts with every flag False and every date DBNull, so nothing counts as
        ' changed or filed yet.
        Dim dr As DataRow = Origin_Company_Changes.NewRow()
        dr.Item("coname_cosec_change") = False
        dr.Item("coname_filed") = False
        dr.Item("coname_datefiled") = DBNull.Value


        dr.Item("regadd_cosec_change") = False
        dr.Item("regoffice_address_filed") = False
        dr.Item("regoffice_address_datefiled") = DBNull.Value


        dr.Item("accounts_refdate_datachanged") = False
        dr.Item("accounts_refdate_filed") = False
        dr.Item("accounts_refdate_datefiled") = DBNull.Value


        dr.Item("pscevent_datachanged") = False
        dr.Item("pscevent_filed") = False
        dr.Item("pscevent_datefiled") = DBNull.Value

        ' Added last, so the table holds exactly one row when the sub returns.
        Origin_Company_Changes.Rows.Add(dr)
    End Sub

End Class
