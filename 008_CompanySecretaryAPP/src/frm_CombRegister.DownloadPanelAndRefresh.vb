Imports ClientManager_BLL
Imports CompanySecretary_APP.General
Imports Janus.Windows.GridEX
Imports Janus.Windows.UI.Tab
Partial Public Class frm_CombRegister
    Inherits System.Windows.Forms.Form

#Region "Syncgate external tabs with internal register tabs"
    ''' <summary>
    ''' Sync the tabs inside the 'Combined Register' tab with the correct tab on the 'Download Changes / Checklist' tab.
    ''' i.e. select 'Company Changes' tab when Tab_Company is selected, etc.
    ''' </summary>
    ''' <param name="TabName"></param>
    ''' <remarks></remarks>
    Private Sub SyncTabs(ByVal TabName As String)

        'TabName is the name of the TAB_CombinedRegister tab
        If Not Is_Download OrElse String.IsNullOrEmpty(TabName) Then Exit Sub
        ' TabName is the name of the tab control whose selection changed; the Combined Register
        ' maps its page to the matching download page, and any other name is treated as a change
        ' on the download tab and maps the other way.
        If TabName.ToLower = "tab_combinedregister" Then
            If TAB_CombinedRegister.SelectedTab Is Nothing Then Exit Sub
            Select Case CType(TAB_CombinedRegister.SelectedTab, UITabPage).Name.ToLower
                Case "tp_company"
                    ' Each case skips when the target page is hidden or already selected;
                    ' selecting the download page raises TAB_DownloadChanges_SelectedTabChanged,
                    ' which calls back into the Else branch, and these already-selected checks are
                    ' what stop the two controls selecting each other in a loop.
                    If Not UiTabPage1.TabVisible OrElse TAB_DownloadChanges.SelectedTab Is Nothing OrElse TAB_DownloadChanges.SelectedTab.Name.ToLower = "uitabpage1" Then Exit Select
                    TAB_DownloadChanges.SelectedTab = UiTabPage1 'Company Changes
                Case "tp_officers"
                    If Not UiTabPage4.TabVisible OrElse TAB_DownloadChanges.SelectedTab Is Nothing OrElse TAB_DownloadChanges.SelectedTab.Name.ToLower = "uitabpage4" Then Exit Select
                    TAB_DownloadChanges.SelectedTab = UiTabPage4 'Officer Changes
                Case "tp_pscs"
                    If Not UiTabPage5.TabVisible OrElse TAB_DownloadChanges.SelectedTab Is Nothing OrElse TAB_DownloadChanges.SelectedTab.Name.ToLower = "uitabpage5" Then Exit Select
                    TAB_DownloadChanges.SelectedTab = UiTabPage5 'Shareholder Changes
                Case "tp_share_types"
                    If Not UiTabPage6.TabVisible OrElse TAB_DownloadChanges.SelectedTab Is Nothing OrElse TAB_DownloadChanges.SelectedTab.Name.ToLower = "uitabpage6" Then Exit Select
                    TAB_DownloadChanges.SelectedTab = UiTabPage6 'Share Capital
                Case "tp_shareholders"
                    If Not tp_ShareHoldingsDiffs.TabVisible OrElse TAB_DownloadChanges.SelectedTab Is Nothing OrElse TAB_DownloadChanges.SelectedTab.Name.ToLower = "tp_shareholdingsdiffs" Then Exit Select
                    TAB_DownloadChanges.SelectedTab = tp_ShareHoldingsDiffs
            End Select
        Else
            If TAB_DownloadChanges.SelectedTab Is Nothing Then Exit Sub
            ' Reverse mapping: uitabpage1/4/5/6 and tp_shareholdingsdiffs select the company,
            ' officers, PSCs, share types and shareholders pages respectively, again only when
            ' that page is visible and not already selected.
            Select Case TAB_DownloadChanges.SelectedTab.Name.ToLower
                Case "uitabpage1"
                    If Not tp_Company.TabVisible OrElse TAB_CombinedRegister.SelectedTab.Name.ToLower = "tp_company" Then Exit Select
                    TAB_CombinedRegister.SelectedTab = tp_Company 'Company Tab
                Case "uitabpage4"
                    If tp_Officers.TabVisible AndAlso TAB_CombinedRegister.SelectedTab.Name.ToLower <> "tp_officers" Then
                        TAB_CombinedRegister.SelectedTab = tp_Officers 'Officers Tab
                    End If
                Case "uitabpage5"
                    If tp_PSCs.TabVisible AndAlso TAB_CombinedRegister.SelectedTab.Name.ToLower <> "tp_pscs" Then
                        TAB_CombinedRegister.SelectedTab = tp_PSCs 'PSCs Tab
                    End If
                Case "uitabpage6"
                    If tp_Share_Types.TabVisible AndAlso TAB_CombinedRegister.SelectedTab.Name.ToLower <> "tp_share_types" Then
                        TAB_CombinedRegister.SelectedTab = tp_Share_Types 'Share Types Tab
                    End If
                Case "tp_shareholdingsdiffs"
                    If Not tp_ShareHolders.TabVisible OrElse TAB_CombinedRegister.SelectedTab.Name.ToLower = "tp_shareholders" Then Exit Select
                    TAB_CombinedRegister.SelectedTab = tp_ShareHolders 'Shareholders tab
            End Select
        End If
    End Sub

    ''' <summary>
    ''' On Changing a tab on the 'Download' tab, fire the handler to sync the internal Register tabs
    ''' </summary>
    Private Sub TAB_DownloadChanges_SelectedTabChanged(ByVal sender As Object, ByVal e As Janus.Windows.UI.Tab.TabEventArgs) Handles TAB_DownloadChanges.SelectedTabChanged
        ' Passing the download control's own name sends SyncTabs down its Else branch, so the
        ' register follows the download tab.
        SyncTabs(TAB_DownloadChanges.Name)
        'On change of tab we need to check which is the next visible tab to switch to.  So simply recalling the same method here.
        MoveToNextVisibleTabIndex(0)
    End Sub


    ''' <summary>
    ''' Set the 'Company details' tab mandatory control colours
    ''' </summary>
    Private Sub SetMandatoryControls()

        ' The same ARGB value is used in PopulateDownloadAddressBlock and
        ' ResetRegOfficeAddressFields; changing it here alone would leave those paths showing a
        ' different mandatory colour.
        Dim vColorMandatory As Color = Color.FromArgb(255, 233, 227)

        '   [Text Boxes]
        tb_CompanyName.BackColor = vColorMandatory
        MCompanyType.BackColor = vColorMandatory
        tb_Premise.BackColor = vColorMandatory
        tb_PostTown.BackColor = vColorMandatory
        tb_County.BackColor = vColorMandatory
        tb_PostCode.BackColor = vColorMandatory
        MCountryCombo.BackColor = vColorMandatory
        tb_Premise2.BackColor = vColorMandatory
        tb_PostTown2.BackColor = vColorMandatory
        tb_County2.BackColor = vColorMandatory
        tb_PostCode2.BackColor = vColorMandatory
        MCountryCombo2.BackColor = vColorMandatory
        tb_Premise3.BackColor = vColorMandatory
        tb_PostTown3.BackColor = vColorMandatory
        tb_County3.BackColor = vColorMandatory
        tb_PostCode3.BackColor = vColorMandatory
        MCountryCombo3.BackColor = vColorMandatory
        tb_RegisteredNo.BackColor = vColorMandatory
        MPlaceOfReg.BackColor = vColorMandatory

    End Sub

    ''' <summary>
    ''' Only adds to lstDiff, never clears it, so the caller owns the list. With no download object
    ''' nothing happens. A cancelled download restores the mandatory colours, a new company takes
    ''' the downloaded address outright, and otherwise the two addresses are compared and a mismatch
    ''' is recorded.
    ''' </summary>
    Private Sub PopulateDownloadAddressBlock(ByRef lstDiff As List(Of ClientManager_BLL.DownloadDifference), Optional bCancel As Boolean = False)

        Dim MandatoryColor As Color = Color.FromArgb(255, 233, 227)
        Dim LookupClass As New ClientManager_BLL.CountryLookups
        Dim StrCountryCode As String

        If oCHDownload Is Nothing Then Exit Sub

        With oCHDownload
            ' Downloaded text is proper-cased before display and comparison, e.g. "HIGH STREET"
            ' becomes "High Street"; the postcode is used exactly as downloaded.
            Dim DLPlace As String = StrConv(oCHDownload.oAR_CH_CompanyDetails.PlaceOfReg, VbStrConv.ProperCase)
            ' ------- Registered Office address
            Dim DLPremise As String = StrConv(oCHDownload.oAR_CH_CompanyDetails.RO_Premise, VbStrConv.ProperCase)
            Dim DLStreet As String = StrConv(oCHDownload.oAR_CH_CompanyDetails.RO_Street, VbStrConv.ProperCase)
            Dim DLPostTown As String = StrConv(oCHDownload.oAR_CH_CompanyDetails.RO_PostTown, VbStrConv.ProperCase)
            Dim DLCounty As String = StrConv(oCHDownload.oAR_CH_CompanyDetails.RO_County, VbStrConv.ProperCase)
            ' Despite its name, StrCountryCode holds the country name looked up from the code; it
            ' goes into the displayed address and tooltip, while the comparison below uses the raw
            ' RO_Country code.
            StrCountryCode = LookupClass.GetCountryFromCode(oCHDownload.oAR_CH_CompanyDetails.RO_Country)

            ' Captured before any field is overwritten, so the difference records what the form
            ' held before the download.
            Dim OurAddress As New Address(tb_Premise.Text, tb_Street.Text, tb_PostTown.Text, tb_County.Text, tb_PostCode.Text, MCountryCombo.Text)
            Dim CHAddress As New Address(DLPremise, DLStreet, DLPostTown, DLCounty, oCHDownload.oAR_CH_CompanyDetails.RO_Postcode, StrCountryCode)

            If DownloadCancelled Then
                ResetRegOfficeAddressFields()
            Else

                If Is_New Then
                    Dim theText As String = ""
                    ' A new company has nothing to compare against, so any earlier difference
                    ' tooltip is cleared.
                    ToolTip1.SetToolTip(tb_Premise, theText)
                    ToolTip1.SetToolTip(tb_Street, theText)
                    ToolTip1.SetToolTip(tb_PostTown, theText)
                    ToolTip1.SetToolTip(tb_County, theText)
                    ToolTip1.SetToolTip(tb_PostCode, theText)
                    ToolTip1.SetToolTip(MCountryCombo, theText)

                    tb_Premise.Text = DLPremise
                    tb_Street.Text = DLStreet
                    tb_PostTown.Text = DLPostTown
                    tb_County.Text = DLCounty
                    tb_PostCode.Text = oCHDownload.oAR_CH_CompanyDetails.RO_Postcode
                    ' The combo takes the country code through Value, whereas OurAddress above
                    ' read the combo's Text.
                    MCountryCombo.Value = oCHDownload.oAR_CH_CompanyDetails.RO_Country

                    SetRegOfficeAddressFieldsKhaki()

                Else
                    ' Both sides go through the same collapse with the same separator and casing,
                    ' so the comparison is between like-formatted single lines.
                    Dim OurAddressValue As String = Utility.CollapseAddressToLine(" ", VbStrConv.ProperCase, tb_Premise.Text, tb_Street.Text, tb_PostTown.Text, tb_County.Text, tb_PostCode.Text)
                    Dim DLAddressValue As String = Utility.CollapseAddressToLine(" ", VbStrConv.ProperCase, DLPremise, DLStreet, DLPostTown, DLCounty, oCHDownload.oAR_CH_CompanyDetails.RO_Postcode)

                    ' Countries are compared as codes (combo Value against RO_Country), not as
                    ' display names.
                    If Not Utility.AddressesMatch(OurAddressValue, MCountryCombo.Value, DLAddressValue, oCHDownload.oAR_CH_CompanyDetails.RO_Country) Then
                        Dim AddDifference As ClientManager_BLL.DownloadDifference
                        AddDifference = New ClientManager_BLL.AddressDownloadDifference("Company", "Registered Office", OurAddress, CHAddress, ClientManager_BLL.Utility.CompanyFields.RegOfficeAddr.ToString)

                        lstDiff.Add(AddDifference)

                        Dim theText As String = DLPremise & vbCrLf & DLStreet & vbCrLf & DLPostTown & vbCrLf & DLCounty & vbCrLf & oCHDownload.oAR_CH_CompanyDetails.RO_Postcode & vbCrLf & StrCountryCode
                        ToolTip1.SetToolTip(tb_Premise, theText)
                        ToolTip1.SetToolTip(tb_Street, theText)
                        ToolTip1.SetToolTip(tb_PostTown, theText)
                        ToolTip1.SetToolTip(tb_County, theText)
                        ToolTip1.SetToolTip(tb_PostCode, theText)
                        ToolTip1.SetToolTip(MCountryCombo, theText)
                        ' The flip fields keep the downloaded values the form is not currently
                        ' showing; SetAddressBlockView swaps them in on double-click.
                        sTB_Premise_FlipVal = DLPremise
                        sTB_Street_FlipVal = DLStreet
                        sTB_PostTown_FlipVAl = DLPostTown
                        sTB_County_FlipVal = DLCounty
                        sTB_Postcode_FlipVal = oCHDownload.oAR_CH_CompanyDetails.RO_Postcode
                        sTB_CountryCode_FlipVal = oCHDownload.oAR_CH_CompanyDetails.RO_Country

                        SetRegOfficeAddressFieldsBlue()

                    Else
                        ResetRegOfficeAddressFields()
                    End If
                End If
                ' Read-only follows the colour: Khaki (downloaded values applied) locks all six
                ' controls, while blue or mandatory leaves them editable.
                Dim bReadOnly As Boolean = (tb_Premise.BackColor = Color.Khaki)
                tb_Premise.ReadOnly = bReadOnly
                tb_Street.ReadOnly = bReadOnly
                tb_PostTown.ReadOnly = bReadOnly
                tb_County.ReadOnly = bReadOnly
                tb_PostCode.ReadOnly = bReadOnly
                MCountryCombo.ReadOnly = bReadOnly
            End If
        End With

    End Sub

    ''' <summary>
    ''' Street gets White rather than the mandatory colour, matching SetMandatoryControls, which
    ''' does not mark tb_Street as mandatory.
    ''' </summary>
    Private Sub ResetRegOfficeAddressFields()
        Dim MandatoryColor As Color = Color.FromArgb(255, 233, 227)
        tb_Premise.BackColor = MandatoryColor
        tb_Street.BackColor = Color.White
        tb_PostTown.BackColor = MandatoryColor
        tb_County.BackColor = MandatoryColor
        tb_PostCode.BackColor = MandatoryColor
        MCountryCombo.BackColor = MandatoryColor
    End Sub

    Private Sub SetRegOfficeAddressFieldsBlue()
        tb_Premise.BackColor = Color.LightSteelBlue
        tb_Street.BackColor = Color.LightSteelBlue
        tb_PostTown.BackColor = Color.LightSteelBlue
        tb_County.BackColor = Color.LightSteelBlue
        tb_PostCode.BackColor = Color.LightSteelBlue
        MCountryCombo.BackColor = Color.LightSteelBlue
    End Sub

    Private Sub SetRegOfficeAddressFieldsKhaki()
        tb_Premise.BackColor = Color.Khaki
        tb_Street.BackColor = Color.Khaki
        tb_PostTown.BackColor = Color.Khaki
        tb_County.BackColor = Color.Khaki
        tb_PostCode.BackColor = Color.Khaki
        MCountryCombo.BackColor = Color.Khaki
    End Sub

    ''' <summary>
    ''' One handler serves all six address controls, so double-clicking any of them flips the whole
    ''' block.
    ''' </summary>
    Private Sub SetDoubleClickAddressBlock(sender As Object, e As System.EventArgs) Handles tb_Premise.DoubleClick, tb_Street.DoubleClick, tb_PostTown.DoubleClick, tb_County.DoubleClick,
                                                                                   tb_PostCode.DoubleClick, MCountryCombo.DoubleClick
        If Not Is_Download Then Exit Sub 'Can't deal with something that can't happen
        'First test whether the sender is a CH Update
        If Not (tb_Premise.BackColor = DownloadView.CH_Color OrElse tb_Premise.BackColor = DownloadView.Own_Color) Then Exit Sub

        ' The working list m_lstCompanyDownloadDiffs is rebuilt from m_blstCompanyDownloadDiffs
        ' each time, so it matches the bound list before the lookup. bUpdate is true only while
        ' the swap runs.
        If m_blstCompanyDownloadDiffs IsNot Nothing Then
            m_lstCompanyDownloadDiffs = m_blstCompanyDownloadDiffs.ToList()
            bUpdate = True
            SetAddressBlockView()
            bUpdate = False
            'Now refetch the 'Dirty state'
            Dim theDiff = m_lstCompanyDownloadDiffs.Find(Function(x) x.FieldName = Utility.CompanyFields.RegOfficeAddr.ToString)

            ' No difference is found once an earlier double-click has removed it; a new one is
            ' then built from the current fields and the raw downloaded values, with the country
            ' held as a code here rather than a name.
            If theDiff Is Nothing Then
                Dim OurAddress As New Address(tb_Premise.Text, tb_Street.Text, tb_PostTown.Text, tb_County.Text, tb_PostCode.Text, MCountryCombo.Value)
                Dim CHAddress As New Address(oCHDownload.oAR_CH_CompanyDetails.RO_Premise, oCHDownload.oAR_CH_CompanyDetails.RO_Street, oCHDownload.oAR_CH_CompanyDetails.RO_PostTown, oCHDownload.oAR_CH_CompanyDetails.RO_County, oCHDownload.oAR_CH_CompanyDetails.RO_Postcode, oCHDownload.oAR_CH_CompanyDetails.RO_Country)
                theDiff = CType(New AddressDownloadDifference("Company", "Registered Office", OurAddress, CHAddress, Utility.CompanyFields.RegOfficeAddr.ToString), DownloadDifference)
                theDiff.Dirty = True
            End If

            ' Toggles membership. Example: the first double-click finds the difference in the
            ' bound list, marks it Dirty and removes it, so its grid row goes. A second
            ' double-click finds nothing, builds a fresh difference and adds it back with Dirty
            ' False.
            If m_blstCompanyDownloadDiffs.Contains(theDiff) Then
                theDiff.Dirty = True
                m_blstCompanyDownloadDiffs.Remove(theDiff)
            Else
                theDiff.Dirty = False
                m_blstCompanyDownloadDiffs.Add(theDiff)
            End If
            ' The grid is refetched before the panel check, because OpenAndCloseDownloadPanel
            ' decides from the grids' RecordCount.
            DDiffBindListRefetch()
            OpenAndCloseDownloadPanel()
        End If
        ' Runs even when there is no bound difference list.
        checkUIAddressChanges()

    End Sub
    Private Sub SetAddressBlockView()
        Dim LookupClass As New ClientManager_BLL.CountryLookups
        'Now we need to swap the Address over
        Dim theText As String = ToolTip1.GetToolTip(tb_Premise)
        theText = theText.Trim
        ' The tooltip is rebuilt from the values shown before the swap, so after the swap hovering
        ' shows the alternative address; the country is shown as a name via the lookup.
        theText = tb_Premise.Text & vbCrLf & tb_Street.Text & vbCrLf & tb_PostTown.Text & vbCrLf & tb_County.Text & vbCrLf & tb_PostCode.Text & vbCrLf & LookupClass.GetCountryFromCode(MCountryCombo.Value)

        ToolTip1.SetToolTip(tb_Premise, theText)
        ToolTip1.SetToolTip(tb_Street, theText)
        ToolTip1.SetToolTip(tb_PostTown, theText)
        ToolTip1.SetToolTip(tb_County, theText)
        ToolTip1.SetToolTip(tb_PostCode, theText)
        ToolTip1.SetToolTip(MCountryCombo, theText)

        ' The shown values are saved before the flip fields overwrite them, then become the new
        ' flip values; without this order the alternative address would be lost.
        Dim sPremise As String = tb_Premise.Text
        Dim sStreet As String = tb_Street.Text
        Dim sPostTown As String = tb_PostTown.Text
        Dim sCounty As String = tb_County.Text
        Dim sPostCode As String = tb_PostCode.Text
        Dim sCountryCode As String = MCountryCombo.Value

        tb_Premise.Text = sTB_Premise_FlipVal
        tb_Street.Text = sTB_Street_FlipVal
        tb_PostTown.Text = sTB_PostTown_FlipVAl
        tb_County.Text = sTB_County_FlipVal
        tb_PostCode.Text = sTB_Postcode_FlipVal
        MCountryCombo.Value = sTB_CountryCode_FlipVal

        sTB_Premise_FlipVal = sPremise
        sTB_Street_FlipVal = sStreet
        sTB_PostTown_FlipVAl = sPostTown
        sTB_County_FlipVal = sCounty
        sTB_Postcode_FlipVal = sPostCode
        sTB_CountryCode_FlipVal = sCountryCode

        ' Any colour other than LightSteelBlue, including the mandatory colour, flips to
        ' LightSteelBlue, so only a blue block turns Khaki.
        If tb_Premise.BackColor = Color.LightSteelBlue Then
            tb_Premise.BackColor = Color.Khaki
            tb_Street.BackColor = Color.Khaki
            tb_PostTown.BackColor = Color.Khaki
            tb_County.BackColor = Color.Khaki
            tb_PostCode.BackColor = Color.Khaki
            MCountryCombo.BackColor = Color.Khaki
        Else
            tb_Premise.BackColor = Color.LightSteelBlue
            tb_Street.BackColor = Color.LightSteelBlue
            tb_PostTown.BackColor = Color.LightSteelBlue
            tb_County.BackColor = Color.LightSteelBlue
            tb_PostCode.BackColor = Color.LightSteelBlue
            MCountryCombo.BackColor = Color.LightSteelBlue
        End If
        tb_Premise.ReadOnly = (tb_Premise.BackColor = Color.Khaki)
        tb_Street.ReadOnly = (tb_Street.BackColor = Color.Khaki)
        tb_PostTown.ReadOnly = (tb_PostTown.BackColor = Color.Khaki)
        tb_County.ReadOnly = (tb_County.BackColor = Color.Khaki)
        tb_PostCode.ReadOnly = (tb_PostCode.BackColor = Color.Khaki)
        MCountryCombo.ReadOnly = (MCountryCombo.BackColor = Color.Khaki)

    End Sub
    ''' <summary>
    ''' With Append and existing text, a full stop is added if missing and then the separator and
    ''' new text, e.g. "Saving" plus "Done" gives "Saving. Done"; otherwise the text is replaced.
    ''' </summary>
    Private Sub SetStatusLabelText(ByVal sText As String, Optional ByVal Append As Boolean = False, Optional ByVal Seperator As String = " ", Optional ByVal TheColor As Color = Nothing)

        If Append AndAlso pnlStatus.Text.Length > 0 Then
            If Not pnlStatus.Text.EndsWith(".") Then pnlStatus.Text &= "."
            pnlStatus.Text &= Seperator & sText
        Else
            pnlStatus.Text = sText
        End If

        ' Comparing with Nothing tests against the empty Color, so omitting TheColor resets the
        ' text to black; the ribbon is refreshed so the change paints at once.
        If TheColor <> Nothing Then
            pnlStatus.ForegroundStyle.ForeColor = TheColor
        Else
            pnlStatus.ForegroundStyle.ForeColor = Color.Black
        End If
        rbn_StatusBar.Refresh()

    End Sub

    ''' <summary>
    ''' Returns True when the downloaded difference count and the grid's record count disagree, e.g.
    ''' 3 differences against 2 grid rows; if either object is missing, Exit Function returns the
    ''' default False.
    ''' </summary>
    Private Function CheckCompanyDDiffChanges() As Boolean
        If grdCompanyDownloadDiffs Is Nothing OrElse m_lstCHDownloadDiffs Is Nothing Then Exit Function
        Dim bDirty As Boolean = False
        If m_lstCHDownloadDiffs.Count <> grdCompanyDownloadDiffs.RecordCount Then
            bDirty = True
        End If
        Return bDirty
    End Function

#End Region

    Private Sub OpenAndCloseDownloadPanel(Optional ByVal JustClose As Boolean = False)

        ' The panel closes on request or when all five difference grids are Nothing; `And`
        ' evaluates every test, which is harmless here because each one only checks for Nothing.
        If JustClose OrElse (grdCompanyDownloadDiffs Is Nothing And grdOfficerDownloadDiffs Is Nothing And grdPSCDownloadDiffs Is Nothing And grdShareCapitalDownloadDiffs Is Nothing And grd_ShareHoldingsDiffs Is Nothing) Then
            'They can still be Nothing
            pnlDownload.Closed = True
            SetFormWidth()
        Else
            Dim IsCoSecModuleAdded As Boolean = (COSEC_License.Active AndAlso isCoSecAdded)

            ' AndAlso binds tighter than OrElse, so company or officer rows alone open the panel,
            ' while PSC, share capital and shareholding rows count only with the CoSec module.
            ' Example: company 0, officer 0, PSC 2 and no module closes the panel.
            If grdCompanyDownloadDiffs.RecordCount > 0 OrElse grdOfficerDownloadDiffs.RecordCount > 0 _
                OrElse ((grdPSCDownloadDiffs.RecordCount > 0 OrElse (grdShareCapitalDownloadDiffs.RecordCount > 0)) OrElse (grd_ShareHoldingsDiffs.RecordCount > 0)) AndAlso IsCoSecModuleAdded <> False Then
                If pnlDownload.Closed Then
                    pnlDownload.Closed = False
                    pnlDownload.AutoHide = False
                Else
                    pnlDownload.AutoHide = False
                End If
                SetFormWidth(True)
                With TAB_DownloadChanges
                    ' The officers tab is captioned "Members" for an LLP company and "Officers"
                    ' otherwise.
                    If Is_LLP Then
                        .TabPages("tp_OfficerDownloadDiffs").Text = "Members"
                    Else
                        .TabPages("tp_OfficerDownloadDiffs").Text = "Officers"
                    End If
                    ' bHiding is true only while tab visibility changes and is cleared before
                    ' MoveToNextVisibleTabIndex runs.
                    bHiding = True
                    ' Each tab is shown only when its grid has rows, so an empty category has no
                    ' tab.
                    .TabPages("tp_CompanyDownloadDiffs").TabVisible = (grdCompanyDownloadDiffs.RecordCount > 0)
                    .TabPages("tp_OfficerDownloadDiffs").TabVisible = (grdOfficerDownloadDiffs.RecordCount > 0)
                    If IsCoSecModuleAdded Then
                        .TabPages("tp_PSCDownloadDiffs").TabVisible = (grdPSCDownloadDiffs.RecordCount > 0)
                        .TabPages("tp_ShareCapitalDiffs").TabVisible = (grdShareCapitalDownloadDiffs.RecordCount > 0)
                        .TabPages("tp_ShareHoldingsDiffs").TabVisible = (grd_ShareHoldingsDiffs.RecordCount > 0)
                    Else
                        ' Without the CoSec module these three tabs stay hidden whatever their
                        ' record counts.
                        .TabPages("tp_PSCDownloadDiffs").TabVisible = False
                        .TabPages("tp_ShareCapitalDiffs").TabVisible = False
                        .TabPages("tp_ShareHoldingsDiffs").TabVisible = False
                    End If

                    bHiding = False
                    MoveToNextVisibleTabIndex(0)
                End With
            Else
                pnlDownload.Closed = True
                SetFormWidth()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Switches between the two stored widths and recentres the form, since the width change shifts
    ''' it on screen.
    ''' </summary>
    Private Sub SetFormWidth(Optional ByVal bDownload As Boolean = False)
        If bDownload Then
            Me.Width = m_DownloadFormWidth
        Else
            Me.Width = m_OriginalFormWidth
        End If
        CenterToScreen()
    End Sub

#Region "CS and Rewritten Regulations walkthrough"
    Private Sub frmWalk_FormClosing(sender As Object, e As FormClosingEventArgs) Handles frmWalk.FormClosing
        ' A value of "2" stored under the dialog's key suppresses it next time; the key is chosen
        ' from the title, so the titles set in ShowCSWalk and ShowPSCRCWalk must match these
        ' lowercase cases or nothing is saved.
        If String.IsNullOrEmpty(frmWalk.ErrorMessage) AndAlso frmWalk.DontShowAgain Then
            'set 'DontShowAgain'
            Select Case frmWalk.Text.ToLower
                Case "confirmation statement"
                    SaveSetting("CM+", "Controls", "CSWalk", "2")
                Case "psc regulation changes 2017"
                    SaveSetting("CM+", "Controls", "PSCRCWalk", "2")
            End Select
        End If
    End Sub

    Private Sub ShowCSWalk(ByVal pPath As String)

        ' The default "0" applies when nothing has been saved; only "2" skips the dialog.
        If GetSetting("CM+", "Controls", "CSWalk", "0") = "2" Then Exit Sub
        frmWalk = New frmTextDialogWithDontShowAgain(pPath)
        ' The dialog reports a load problem through ErrorMessage; it is then not shown, and the
        ' closing handler also saves nothing when an error is set.
        If Not String.IsNullOrEmpty(frmWalk.ErrorMessage) Then Exit Sub
        frmWalk.Text = "Confirmation Statement"
        frmWalk.ShowDialog()
        ' Lets pending messages, such as repaints behind the closed modal dialog, run before the
        ' caller continues.
        Application.DoEvents()

    End Sub

    Private Sub ShowPSCRCWalk(ByVal pPath As String)

        ' Same pattern as ShowCSWalk, with its own settings key and a title that must match the
        ' closing handler's second case.
        If GetSetting("CM+", "Controls", "PSCRCWalk", "0") = "2" Then Exit Sub
        frmWalk = New frmTextDialogWithDontShowAgain(pPath)
        If Not String.IsNullOrEmpty(frmWalk.ErrorMessage) Then Exit Sub
        frmWalk.Text = "PSC Regulation Changes 2017"
        frmWalk.ShowDialog()
        Application.DoEvents()

    End Sub
#End Region


    Private Sub grd_PSCs_FetchCellToolTipText(sender As Object, e As FetchCellToolTipTextEventArgs) Handles grd_PSCs.FetchCellToolTipText

        ' sender is used late-bound, so these members resolve at run time, and the tooltip
        ' reflects the grid's current row.
        If sender.currentrow Is Nothing Then Exit Sub
        ' Rows that are not records leave the tooltip as it was; record rows either get the
        ' message or an empty text, so an old message does not stay on another row.
        If sender.currentrow.RowType = RowType.Record Then  'Is the row a data (rather than a group or filter) row?
            If sender.CurrentRow.Cells("OutStatus").ImageIndex = 17 Then 'Is the row coloured purple meaning Out on companies house?
                e.ToolTipText = "This PSC is not on the company record at Companies House."
            Else
                e.ToolTipText = ""
            End If
        End If
    End Sub


    ''' <summary>
    ''' Both orders run the same refreshes; person-based grids are told not to touch the download
    ''' panel, so it is opened or closed exactly once at the end after all grids have their counts.
    ''' </summary>
    Private Sub RefreshAllGrids(Optional ByVal CommsFirst As Boolean = False)
        'cleaner
        If Not CommsFirst Then

            RefreshPersonBasedGrids(True)

            ShowDividendsDataGrid()

            ShowCommunicationDataGrid()
            ShowLinks()
        Else 'fix bug CP-5616 
            ShowDividendsDataGrid()
            ShowCommunicationDataGrid()
            ShowLinks()

            RefreshPersonBasedGrids(True)
        End If
        OpenAndCloseDownloadPanel()
    End Sub
    ''' <summary>
    ''' dontRefreshOfficers skips only the officers grid; the share capital grid is loaded for the
    ''' selected client's RefNo.
    ''' </summary>
    Private Sub RefreshPersonBasedGrids(Optional ByVal DontOpenClose As Boolean = False, Optional ByVal ReverseCall As Boolean = False, Optional ByVal dontRefreshOfficers As Boolean = False)
        If Not dontRefreshOfficers Then ShowOfficersDataGrid()

        ShowPSCGrid()
        ShowPSCStatements()
        ShowCompanyPSCStatement()

        ShowSharesDataGrid()
        ShowDocuments()
        ShowShareCapitalGrid(General_SelectedClient.RefNo)

        ' The download grids are refreshed only in download mode, so the panel check below sees
        ' current record counts.
        If Is_Download Then
            'We need to show the 'Show-column' and 'show-dd pop-ups' column here
            'so refresh the Download grids too
            RefreshsomeDownloadGrids()
        End If
        If Not DontOpenClose Then OpenAndCloseDownloadPanel()
    End Sub

End Class
