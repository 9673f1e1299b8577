' Decides which ribbon buttons and tab pages the combined register form shows, and loads or
' prepares the register row behind its controls. EnableLinksAndTabs works this out from the CoSec
' and CM licences, the entity type, whether a saved client is selected and which tab index is
' being processed. It ends by syncing the ribbon, security and archive caption, and it can also
' refresh the original table. The two new-client paths first call PrepareTablesForNewInput so
' tbl_CombinedRegister holds one row, snapshot it into tbl_CombinedRegister_Orig, then fill the
' controls, while ProcessExistingClient loads the row from storage instead. For downloaded clients
' each field prefers the MyCompanyDetails value and falls back to that prepared row.
Imports CompanySecretary_APP.General
Imports ClientManager_BLL
Imports CompanySecretary_APP.General.UI
Imports CompanySecretary_APP.General.Helpers
Imports DF = CompanySecretary_APP.General.DateFunctions

Partial Public Class frm_CombRegister
    Inherits System.Windows.Forms.Form

#Region "Private Methods - enable/disbale form elements"


    ''' <summary>
    ''' State_In decides whether the CoSec action buttons, the unlock button and bt_LastName are
    ''' shown. An index of 1 takes the individual branch, which offers communications, documents,
    ''' dividends, minutes and certificates and hides every company-level tab. Any other index takes
    ''' the company branch. NoRefresh skips the final Refresh_OriginalTable call.
    ''' </summary>
    Private Sub EnableLinksAndTabs(ByVal State_In As Boolean,
                                        Optional ByVal NoRefresh As Boolean = False,
                                        Optional ByVal index As Integer = 0)

        Dim companytype As String
        ' CoSec features need both the licence to be active and CoSec to be added; this flag gates
        ' most buttons and tabs below.
        Dim coSecOn As Boolean = (COSEC_License.Active And isCoSecAdded)
        ' A RefNo of zero is treated as no saved client, so only the minimum set of tabs is
        ' offered.
        Dim fBlankCompany As Boolean = (General_SelectedClient.RefNo = 0)
        ' The entity type is uppercased before comparing, so case does not matter; two entity
        ' types count as a trust.
        Dim isTrust As Boolean = (EntityType.ToUpper = "CHARITABLE TRUST") Or (EntityType.ToUpper = "CHARITY UNINCORPORATED")
        Dim isCharityCompany As Boolean = (EntityType.ToUpper = "CHARITY INCORPORATED")

        ' Check if we have something to work with
        If tbl_CombinedRegister.Count > 0 Then
            ' get the Company Type from the data rather than using the un-set EntityType variable
            companytype = tbl_CombinedRegister(0).CompanyType
            ' An empty company type stays empty and anything else is lowercased; if the table has
            ' no rows, companytype is left unassigned here.
            If Not companytype = "" Then companytype = LCase(tbl_CombinedRegister(0).CompanyType)

        End If
        Dim isPScTab As Boolean = (index = 1)

        'If we are dealing with an Admin then let them unlock the form
        If ClientManager_BLL.ClsUser.sUserCode = "ADMINISTRATOR" Then
            ' Only the ADMINISTRATOR user code can see the unlock button, and only while State_In
            ' is True.
            cmdLocked.Visible = State_In
        Else
            cmdLocked.Visible = False
        End If

        bt_Check.Enabled = True

        ' For trusts the whole secretary group is hidden, and the buttons inside it keep whatever
        ' visibility they already had.
        If isTrust Then
            ' Turns off Company Secretary menu for charity
            rGrp_Secretary.Visible = False
        Else
            rGrp_Secretary.Visible = True
            bt_Check.Visible = True

            If coSecOn Then
                rlbl_Spacer.Visible = False
                bt_Sail.Visible = State_In
                UiBtn_Activate.Visible = State_In
                UiAnnualReturn.Visible = State_In
                bt_EventLogs.Visible = State_In
                ' PSC logs appear only for types passing IsCHFilingType. The PSC register button
                ' ignores State_In here and is hidden only when PMDebugReports is set; for other
                ' types it is left as it was.
                If IsCHFilingType(General_SelectedClient.Type) Then
                    rbtn_PSCLogs.Visible = State_In
                    If PMDebugReports Then
                        rbtn_PSCReg.Visible = False
                    Else
                        rbtn_PSCReg.Visible = True
                    End If
                Else
                    rbtn_PSCLogs.Visible = False
                End If
                btn_FilingHistoryDownload.Visible = State_In
            Else
                ' With CoSec off, the spacer label is shown and every CoSec button, including
                ' bt_eLogs, is hidden whatever State_In is.
                rlbl_Spacer.Visible = True
                bt_Sail.Visible = False
                UiBtn_Activate.Visible = False
                UiAnnualReturn.Visible = False
                bt_EventLogs.Visible = False
                bt_eLogs.Visible = False
                rbtn_PSCReg.Visible = False
                rbtn_PSCLogs.Visible = False
                btn_FilingHistoryDownload.Visible = False
            End If
        End If

        bt_LastName.Visible = State_In

        ' The OpenSpace controls are made visible in every case.
        lbl_OS.Visible = True
        lbl_OSUsername.Visible = True
        tb_OSUsername.Visible = True
        cb_ConsentGiven.Visible = True
        btn_SelectOpenSpaceClient.Visible = True

        'conditional tabs
        If isPScTab = True Then
            'processing individual tab, if the client is not new, show only applicable tab

            If fBlankCompany = False Then
                ' Communications is selected first so it takes priority as the active tab;
                ' Dividends or Minutes are selected only when Communications is hidden.
                If CM_License.Active Then

                    'communications
                    tp_Communications.TabVisible = True
                    TAB_CombinedRegister.SelectedTab = tp_Communications
                    TAB_CombinedRegister.SelectedIndex = tp_Communications.Index

                    'documents
                    tp_Documents.TabVisible = True

                Else
                    'hide communications, documents
                    'if module is disabled
                    tp_Communications.TabVisible = False

                    'hide documents
                    tp_Documents.TabVisible = False
                End If

                ' Dividends, Minutes and Certificates are offered only for CoSec clients that are
                ' not LLP, guarantee, no-share, trust or incorporated charity, that is companies
                ' with share capital.
                If Not Is_LLP AndAlso Not Is_Guarantee AndAlso Not is_noshare AndAlso coSecOn _
                    AndAlso Not isTrust AndAlso Not isCharityCompany Then
                    'show dividends, shares certificates
                    tp_Dividends.TabVisible = True
                    'If communications are hidden, make "Dividends" active
                    If Not tp_Communications.TabVisible Then
                        TAB_CombinedRegister.SelectedTab = tp_Dividends
                        TAB_CombinedRegister.SelectedIndex = tp_Dividends.Index
                    End If

                    'minutes tab visibility
                    tp_Minutes.TabVisible = True

                    'Certificates
                    tp_Share_Certs.TabVisible = True
                Else

                    'hide dividends, share certifiactes
                    tp_Dividends.TabVisible = False

                    'hide share certifiactes
                    tp_Share_Certs.TabVisible = False

                    ' Clients without share capital still get Minutes when CoSec is on and they
                    ' are neither charity nor trust. For example, an LLP with CoSec gets Minutes
                    ' but no Dividends or Certificates, and Minutes becomes the active tab if
                    ' Communications is hidden.
                    If coSecOn = True Then
                        If isCharityCompany = False _
                            AndAlso isTrust = False Then
                            If tp_Communications.TabVisible = False Then
                                TAB_CombinedRegister.SelectedTab = tp_Minutes
                                TAB_CombinedRegister.SelectedIndex = tp_Minutes.Index
                            End If

                            tp_Minutes.TabVisible = True

                        Else
                            tp_Minutes.TabVisible = False
                        End If
                    Else
                        tp_Minutes.TabVisible = False
                    End If

                End If
                ' The SIC codes page in the details tab strip is shown for any saved client in
                ' this branch.
                UITabDetails.TabPages("SICCODES").TabVisible = True

            Else
                'hide dividends, minutes, shares certifiactes
                tp_Dividends.TabVisible = False

                'hide minutes
                tp_Minutes.TabVisible = False

                'hide shares certifiactes
                tp_Share_Certs.TabVisible = False

                'hide communications
                tp_Communications.TabVisible = False

                'hide documents
                tp_Documents.TabVisible = False

            End If

            'hide comapny
            tp_Company.TabVisible = False

            ''hide v5 client infon
            tp_More_Info.TabVisible = False
            ' Company-level pages are hidden in the individual branch whatever the licence or
            ' client type.
            tp_Companies_House.TabVisible = False
            tp_Officers.TabVisible = False
            tp_PSCs.TabVisible = False
            tp_Jobs.TabVisible = False
            tp_Share_Types.TabVisible = False
            tp_ShareHolders.TabVisible = False
            tp_Links.TabVisible = False

        Else
            'processing company tab, if the client is not new, show all other tabs
            tp_Company.TabVisible = True

            'select company tab
            TAB_CombinedRegister.SelectedTab = tp_Company
            ' The company branch always starts on the Company tab.
            TAB_CombinedRegister.SelectedIndex = tp_Company.Index

            If fBlankCompany = False Then

                'try to download company settings
                If coSecOn = True AndAlso clsReg.MaxNumber > 100 Then
                    'it will only affect the UI, it will fail silently in case the information are not successfully found
                    clsReg.isalicenceFree(General_SelectedClient.RefNo)
                End If


                ' companytype is reused to hold the text returned by isFirstFiledinCurrentRange.
                ' Non-empty text is shown as "Activated on ..." and hides the activate button.
                ' Empty text clears the label, hides the annual return button and shows activate
                ' only when CoSec is on.
                companytype = clsReg.isFirstFiledinCurrentRange(General_SelectedClient.RefNo)

                If Not String.IsNullOrEmpty(companytype) Then ' no blank
                    TlStripLabel.Text = "Activated on " & companytype
                    UiBtn_Activate.Visible = False
                Else
                    TlStripLabel.Text = ""
                    UiAnnualReturn.Visible = False
                    UiBtn_Activate.Visible = coSecOn
                End If

                'Jobs tab as of version 10.11.0.0
                tp_Jobs.TabVisible = True
                ' Without the CM licence, the start date, completion date and complete columns of
                ' the jobs grid's "Subs" child table are hidden.
                If Not ModGlobal.CM_License.Active Then
                    'hide links to communications objects
                    'when Comm is not active
                    With grd_JobsAndServices.RootTable.ChildTables("Subs")
                        .Columns("sStartDate").Visible = False
                        .Columns("sDateComplete").Visible = False
                        .Columns("sComplete").Visible = False
                    End With
                End If


                If coSecOn = True Then

                    ' Companies House pages need CoSec, a non-empty activation text and a
                    ' non-trust entity; any missing condition hides both pages.
                    If Not String.IsNullOrEmpty(companytype) Then
                        'Show Companies House Data
                        If Not isTrust Then
                            tp_More_Info.TabVisible = True
                            tp_Companies_House.TabVisible = True

                        Else

                            tp_More_Info.TabVisible = False
                            tp_Companies_House.TabVisible = False

                        End If

                    Else
                        'hide Companies House Data
                        tp_More_Info.TabVisible = False
                        tp_Companies_House.TabVisible = False
                    End If

                    ' The PSC tab uses the same IsCHFilingType test as the PSC buttons above.
                    If IsCHFilingType(General_SelectedClient.Type) Then
                        tp_PSCs.TabVisible = True
                    Else
                        tp_PSCs.TabVisible = False
                    End If


                    '' CoSec - Shares
                    If Not Is_LLP _
                        AndAlso Not Is_Guarantee _
                        AndAlso Not is_noshare AndAlso Not isTrust AndAlso Not isCharityCompany Then
                        tp_Share_Types.TabVisible = True
                        tp_ShareHolders.TabVisible = True
                    Else
                        tp_Share_Types.TabVisible = False
                        tp_ShareHolders.TabVisible = False
                    End If
                Else
                    tp_More_Info.TabVisible = False
                    tp_Companies_House.TabVisible = False
                    tp_PSCs.TabVisible = False
                    tp_Share_Types.TabVisible = False
                    tp_ShareHolders.TabVisible = False
                End If

                ' The trust and charity test comes first, so an LLP that is also a charity is
                ' captioned "Trustees" rather than "Members".
                If isTrust = True OrElse isCharityCompany = True Then
                    tp_Officers.Text = "Trustees"
                Else
                    If Is_LLP Then
                        tp_Officers.Text = "Members"
                    Else
                        tp_Officers.Text = "Officers"
                    End If
                End If
                tp_Officers.TabVisible = True
                tp_Links.TabVisible = True
            Else
                ' For a blank client the status label is cleared and CheckActive decides the
                ' activate and annual return buttons from MaxNumber alone.
                TlStripLabel.Text = ""
                CheckActive()


                'hide v5 client infon
                tp_More_Info.TabVisible = False
                tp_Companies_House.TabVisible = False
                tp_Officers.TabVisible = False
                tp_PSCs.TabVisible = False
                tp_Jobs.TabVisible = False
                tp_Share_Types.TabVisible = False
                tp_ShareHolders.TabVisible = False
                tp_Links.TabVisible = False

            End If


            'hide dividends, minutes, shares certificates, communications and documents
            tp_Dividends.TabVisible = False
            ' Individual-only pages are hidden in the company branch for saved and blank clients
            ' alike.
            tp_Minutes.TabVisible = False
            tp_Share_Certs.TabVisible = False
            tp_Communications.TabVisible = False
            tp_Documents.TabVisible = False
        End If

        ' The Section 60 controls follow fEntityType, a separate field from the EntityType used
        ' above, compared in lowercase.
        If fEntityType.ToLower = "charity incorporated" Then
            lblSection60.Visible = True
            cbo_Section60.Visible = True
        Else
            lblSection60.Visible = False
            cbo_Section60.Visible = False
        End If
        ' A SelectedIndex of -1 means no tab is selected, so the ribbon is only synced when a tab
        ' exists; it is keyed by the lowercased tab name.
        If TAB_CombinedRegister.SelectedIndex <> -1 Then
            SetRibbonFromTab(TAB_CombinedRegister.TabPages(TAB_CombinedRegister.SelectedIndex).Name.ToLower)

        End If
        ' Security and the archive caption run after all visibility has been set, so this routine
        ' does not overwrite anything they change.
        Security()

        SetArchiveCaption()

        If NoRefresh = False Then
            Refresh_OriginalTable()
        End If

    End Sub
#End Region


#Region "Private Methods - Import and Data Manipulation"
    ''' <summary>
    ''' The thresholds differ: a MaxNumber of 99 shows Activate and hides Annual Return, while 100
    ''' hides Activate and leaves Annual Return unchanged.
    ''' </summary>
    Private Sub CheckActive()
        If clsReg.MaxNumber < 100 Then
            UiAnnualReturn.Visible = False
            UiBtn_Activate.Visible = True
        Else
            UiBtn_Activate.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' The blank row is added and snapshotted before the defaults for assignee, status and type are
    ''' written to the controls, so the snapshot holds the blank row values.
    ''' </summary>
    Private Sub ProcessNewManualClient()

        Try
            PrepareTablesForNewInput()

            'Create a copy of the current datatable for comaprison (later) for UPDATES
            tbl_CombinedRegister_Orig = tbl_CombinedRegister.Copy

            'Populate the controls with data from the first row in the table
            PopulateControls()

            MAssignedTo.Value = ClsUser.sUserCode
            cboStatus.SelectedValue = "Active"
            cboUType.SelectedValue = "Current"
            UiBtn_Activate.Visible = False
        Catch ex As Exception
            Throw ex
        End Try

    End Sub
    Public Sub RemoveArchivedfromlist()
        ' The "Archived" status can only be removed while the current status text is something
        ' else; if the item is not found, the Nothing check leaves the list unchanged.
        If cboStatus.Text <> "Archived" Then

            Try
                Dim item As Janus.Windows.EditControls.UIComboBoxItem
                'search for item value "Archived"
                item = cboStatus.Items("Archived")
                'check for something found
                If Not item Is Nothing Then

                    'remove the item from the combo list, the user wont be able to change to it at this point
                    cboStatus.Items.Remove(item)

                End If

            Catch ex As Exception
                Throw ex
            End Try
        End If

    End Sub
    Private Sub ProcessNewDownloadClient()
        ' Nothing is done when no downloaded details exist, so the form keeps its current state.
        If Not MyCompanyDetails Is Nothing Then
            Try

                UiBtn_Activate.Visible = False

                ' The prepared row gives PopulateControlsWithDownloadedData a fallback value for
                ' every field the download leaves empty.
                PrepareTablesForNewInput()

                'Create a copy of the current datatable for comaprison (later) for UPDATES
                tbl_CombinedRegister_Orig = tbl_CombinedRegister.Copy

                'Populate the controls with the downloaded data
                PopulateControlsWithDownloadedData()

                ' Status and type get defaults only when the download population left them empty,
                ' so any value already set is kept.
                If cboStatus.SelectedValue = "" Then cboStatus.SelectedValue = "Active"
                If cboUType.SelectedValue = "" Then cboUType.SelectedValue = "Current"

            Catch ex As Exception
                Throw ex
            End Try
        End If
    End Sub

#Region "Prepare Tables for new client clients"

    ''' <summary>
    ''' Prepares the tables by adding a new row to the tables and populating with some data
    ''' from sources other than the inputted data.
    ''' </summary>
    ''' <remarks></remarks>

    Private Sub PrepareTablesForNewInput()

        Dim rCombinedRegister As ClientManager_DAL.ds_ClientManager.CombinedRegisterRow
        ' NewRow creates a typed row that is detached until it is added to the table below.
        rCombinedRegister = tbl_CombinedRegister.NewRow

        rCombinedRegister.Id = "NewDummyValue"

        rCombinedRegister.CompanyName = ""
        rCombinedRegister.RegisteredNo = ""
        rCombinedRegister.ClientRef = ""
        rCombinedRegister.Manager = ""

        rCombinedRegister.ContactTelephone = ""
        rCombinedRegister.ContactName = ""
        rCombinedRegister.ContactFax = ""
        rCombinedRegister.ContactEmail = ""

        rCombinedRegister.RegOfficeAtPresenter = False
        rCombinedRegister.CareOfPresenter = False

        With rCombinedRegister
            .CareOfName = ""
            ' Country is stored as the name of the UNDEF member of the address country enum.
            .Country = CHFilerClasses.UKAddressTypeCountry.UNDEF.ToString
            ' Company type and place of registration come from the current values of their form
            ' controls, not from any download.
            .CompanyType = MCompanyType.Value
            .PlaceOfReg = MPlaceOfReg.Value
            .CAC = ""

            ' All date columns start as EmptyDateMask; the dissolved date box uses the same value
            ' when nothing is known.
            .Last_ACS_MadeUpTo = EmptyDateMask
            .Next_ACS_MadeUpTo = EmptyDateMask
            .Next_ACS_Due = EmptyDateMask
            .Last_AR_MadeUpTo = EmptyDateMask
            .Next_AR_MadeUpTo = EmptyDateMask
            .Next_AR_Due = EmptyDateMask
            .LastFullMembersList = EmptyDateMask
            .DateDissolved = EmptyDateMask

            .SIC1 = ""
            .SIC2 = ""
            .SIC3 = ""
            .SIC4 = ""

            .DoormantCompany = False
            .MemberOfProof = False

            ' NoCurrent_RegAddress is a form field, not a row column, even though it is set inside
            ' the With block.
            NoCurrent_RegAddress = True
            .Premise = ""
            .Street = ""
            .PostTown = ""
            .County = ""
            .Postcode = ""

            .AC_RefDate_Month = ""
            .AC_RefDate_Day = "  "
            .DateOfIncorporation = EmptyDateMask

            .PAYE_Ref = ""

        End With

        tbl_CombinedRegister.Rows.Add(rCombinedRegister)

        ' AcceptChanges marks the new row as Unchanged, so the copy taken next treats these
        ' defaults as the baseline rather than as a pending insert.
        tbl_CombinedRegister.AcceptChanges()

    End Sub

#End Region

    ''' <summary>
    ''' Expects MyCompanyDetails and its RegAddress, Accounts, Returns and SICCodes parts to be set,
    ''' with at least four address lines. Each downloaded value is used when present, otherwise the
    ''' value from row 0 of tbl_CombinedRegister.
    ''' </summary>
    Private Sub PopulateControlsWithDownloadedData()

        Dim rCombinedRegister As ClientManager_DAL.ds_ClientManager.CombinedRegisterRow

        rCombinedRegister = tbl_CombinedRegister(0)


        If MyCompanyDetails.CompanyName Is Nothing Then
            tb_CompanyName.Text = rCombinedRegister.CompanyName
        Else
            tb_CompanyName.Text = MyCompanyDetails.CompanyName


        End If

        If MyCompanyDetails.CompanyNumber Is Nothing Then
            tb_RegisteredNo.Text = rCombinedRegister.RegisteredNo
        Else
            tb_RegisteredNo.Text = MyCompanyDetails.CompanyNumber

        End If

        ' Address lines are mapped in order to premise, street, post town and postcode; county
        ' always comes from the row.
        If MyCompanyDetails.RegAddress.AddressLine(0) Is Nothing Then
            tb_Premise.Text = rCombinedRegister.Premise
        Else
            tb_Premise.Text = MyCompanyDetails.RegAddress.AddressLine(0)

        End If

        If MyCompanyDetails.RegAddress.AddressLine(1) Is Nothing Then
            tb_Street.Text = rCombinedRegister.Street
        Else
            tb_Street.Text = MyCompanyDetails.RegAddress.AddressLine(1)
        End If

        If MyCompanyDetails.RegAddress.AddressLine(2) Is Nothing Then
            tb_PostTown.Text = rCombinedRegister.PostTown
        Else
            tb_PostTown.Text = MyCompanyDetails.RegAddress.AddressLine(2)

        End If

        If MyCompanyDetails.RegAddress.AddressLine(3) Is Nothing Then
            tb_PostCode.Text = rCombinedRegister.Postcode
        Else
            tb_PostCode.Text = MyCompanyDetails.RegAddress.AddressLine(3)
        End If

        If MyCompanyDetails.RegAddress.CareOfName Is Nothing Then
            tb_CareOf.Text = rCombinedRegister.CareOfName
        Else
            tb_CareOf.Text = MyCompanyDetails.RegAddress.CareOfName


        End If

        If MyCompanyDetails.CompanyCategory Is Nothing Then
            MCompanyType.SelectedItem = rCombinedRegister.CompanyType
        Else
            ' CompanyCategoryConverter turns the downloaded category into the company type combo
            ' item.
            MCompanyType.SelectedItem = CompanyCategoryConverter(MyCompanyDetails.CompanyCategory)


        End If
        ' Country of origin is applied without a fallback to the row.
        MCountryCombo.SelectedItem = MyCompanyDetails.CountryOfOrigin


        If MyCompanyDetails.IncorporationDate = Nothing Then

            If rCombinedRegister.IsDateOfIncorporationNull Then
                tb_DateOfIncorporation.Text = ""
            Else
                tb_DateOfIncorporation.Text = rCombinedRegister.DateOfIncorporation

            End If
        Else
            tb_DateOfIncorporation.Text = MyCompanyDetails.IncorporationDate
        End If


        If MyCompanyDetails.Accounts.LastMadeUpDate = Nothing Then

            If rCombinedRegister.IsLast_ACS_MadeUpToNull Then 'is null!
                tb_LastAccountsMadeUpTo.Text = ""
            Else
                tb_LastAccountsMadeUpTo.Text = rCombinedRegister.Last_ACS_MadeUpTo


            End If
        Else
            tb_LastAccountsMadeUpTo.Text = MyCompanyDetails.Accounts.LastMadeUpDate
        End If

        ' Comparing a Date with Nothing in VB tests for the default date, so an unset due date
        ' falls back to the stored due and made-up-to values.
        If MyCompanyDetails.Accounts.NextDueDate = Nothing Then

            If rCombinedRegister.IsNext_ACS_DueNull Then
                tb_NextAccountsDue.Text = ""
            Else
                tb_NextAccountsDue.Text = rCombinedRegister.Next_ACS_Due
            End If

            If rCombinedRegister.IsNext_ACS_MadeUpToNull Then
                tb_NextAccountsMadeUpTo.Text = ""
            Else
                tb_NextAccountsMadeUpTo.Text = rCombinedRegister.Next_ACS_MadeUpTo


            End If
        Else
            tb_NextAccountsDue.Text = MyCompanyDetails.Accounts.NextDueDate
            If IsDate(MyCompanyDetails.Accounts.NextDueDate) Then
                ' The next accounts made-up-to date is the last day of the month nine months
                ' before the due date; for example, a due date in September gives the last day of
                ' the preceding December.
                tb_NextAccountsMadeUpTo.Text = GetLastDateOfTheMonth(MyCompanyDetails.Accounts.NextDueDate.AddMonths(-9))

            End If

        End If

        If MyCompanyDetails.Returns.NextDueDate = Nothing Then

            If rCombinedRegister.IsNext_AR_DueNull Then
                tb_Next_AR_Due.Text = ""
            Else
                tb_Next_AR_Due.Text = rCombinedRegister.Next_AR_Due
            End If

            If rCombinedRegister.IsNext_AR_MadeUpToNull Then
                tb_Next_AR_MadeUpTo.Text = ""
            Else
                tb_Next_AR_MadeUpTo.Text = rCombinedRegister.Next_AR_MadeUpTo
            End If
        Else
            tb_Next_AR_Due.Text = MyCompanyDetails.Returns.NextDueDate
            If IsDate(MyCompanyDetails.Returns.NextDueDate) Then
                Dim dtArDue As Date
                Dim dtArMadeUpDate As Date

                dtArDue = MyCompanyDetails.Returns.NextDueDate
                ' The return made-up-to date is 28 days before the due date, and a result of 29
                ' February is moved back one day. For example, a due date of 28 March in a leap
                ' year gives 29 February, which becomes 28 February.
                dtArMadeUpDate = dtArDue.AddDays(-28)
                If dtArMadeUpDate.Day = 29 AndAlso dtArMadeUpDate.Month = 2 Then
                    dtArMadeUpDate = dtArMadeUpDate.AddDays(-1)
                End If
                tb_Next_AR_MadeUpTo.Text = dtArMadeUpDate
            End If
        End If

        If MyCompanyDetails.Returns.LastMadeUpDate = Nothing Then

            If rCombinedRegister.IsLast_AR_MadeUpToNull Then
                tb_Last_AR_MadeUpTo.Text = ""
            Else
                tb_Last_AR_MadeUpTo.Text = rCombinedRegister.Last_AR_MadeUpTo
            End If
        Else
            tb_Last_AR_MadeUpTo.Text = MyCompanyDetails.Returns.LastMadeUpDate
        End If


        If MyCompanyDetails.LastFullMemDate = Nothing Then

            If rCombinedRegister.IsLastFullMembersListNull Then
                tb_LastMembersList.Text = ""
            Else
                tb_LastMembersList.Text = rCombinedRegister.LastFullMembersList


            End If
        Else
            tb_LastMembersList.Text = MyCompanyDetails.LastFullMemDate
        End If

        If MyCompanyDetails.DissolutionDate = Nothing Then

            If rCombinedRegister.IsDateDissolvedNull Then
                ' Unlike the other dates, which fall back to an empty string, the dissolved date
                ' falls back to EmptyDateMask.
                tb_DissolvedDate.Text = EmptyDateMask
            Else
                tb_DissolvedDate.Text = rCombinedRegister.DateDissolved

            End If
        Else
            tb_DissolvedDate.Text = MyCompanyDetails.DissolutionDate
        End If

        Dim i As Integer
        ' Only the first four SIC entries are used. Extra entries are ignored, and fewer entries
        ' leave the remaining SIC boxes untouched.
        For i = 0 To MyCompanyDetails.SICCodes.SicText.Length - 1

            Select Case i
                'SIC1
                Case 0

                    If MyCompanyDetails.SICCodes.SicText(0) = Nothing Then
                        tb_SIC1.Text = ""
                        tb_SIC1_DESC.Text = ""
                    Else
                        tb_SIC1.Text = MyCompanyDetails.SICCodes.SicText(0)
                        ' The code is looked up through SIC_CodeExists with the description box's
                        ' text as the second argument; the return value is not used.
                        oSICBLL.SIC_CodeExists(tb_SIC1.Text, tb_SIC1_DESC.Text)
                    End If
                    'SIC2
                Case 1

                    If MyCompanyDetails.SICCodes.SicText(1) = Nothing Then
                        tb_SIC2.Text = ""
                        tb_SIC2_DESC.Text = ""
                    Else
                        tb_SIC2.Text = MyCompanyDetails.SICCodes.SicText(1)
                        oSICBLL.SIC_CodeExists(tb_SIC2.Text, tb_SIC2_DESC.Text)
                    End If

                    'SIC3
                Case 2

                    If MyCompanyDetails.SICCodes.SicText(2) = Nothing Then
                        tb_SIC3.Text = ""
                        tb_SIC3_DESC.Text = ""
                    Else
                        tb_SIC3.Text = MyCompanyDetails.SICCodes.SicText(2)
                        oSICBLL.SIC_CodeExists(tb_SIC3.Text, tb_SIC3_DESC.Text)
                    End If
                    'SIC4
                Case 3

                    If MyCompanyDetails.SICCodes.SicText(3) = Nothing Then
                        tb_SIC4.Text = ""
                        tb_SIC4_DESC.Text = ""
                    Else
                        tb_SIC4.Text = MyCompanyDetails.SICCodes.SicText(3)
                        oSICBLL.SIC_CodeExists(tb_SIC4.Text, tb_SIC4_DESC.Text)
                    End If



            End Select

        Next

        ' Place of registration is derived from the registered number already placed in its text
        ' box above, so this must follow that assignment.
        MPlaceOfReg.Value = CompanyPrefixConverter(tb_RegisteredNo.Text)
        ' The remaining fields come only from the row, never from the download.
        tb_County.Text = rCombinedRegister.County
        tb_CAC.Text = rCombinedRegister.CAC
        tb_ClientRef.Text = rCombinedRegister.ClientRef
        MAssignedTo.Value = rCombinedRegister.Manager
        tb_ContactTelephone.Text = rCombinedRegister.ContactTelephone
        tb_ContactEmail.Text = rCombinedRegister.ContactEmail
        tb_ContactFax.Text = rCombinedRegister.ContactFax
        tb_ContactName.Text = rCombinedRegister.ContactName
        cb_DoormantCompany.Checked = rCombinedRegister.DoormantCompany
        cb_Proof.Checked = rCombinedRegister.MemberOfProof
        ' Only the local reference is cleared; the row stays in the table.
        rCombinedRegister = Nothing


    End Sub


    ''' <summary>
    ''' Returns True when loading failed and False on success. JumpInit True keeps the current tab
    ''' instead of switching to Company.
    ''' </summary>
    Private Function ProcessExistingClient(Optional ByVal JumpInit As Boolean = False) As Boolean

        If JumpInit = False Then
            TAB_CombinedRegister.SelectedTab = tp_Company
        End If

        Dim bError As Boolean = False
        Try
            bError = Load_CombinedRegister_Table() 'This loads the client and populates the tables
            If bError = False Then
                ' On success the client is marked as not new and snapshotted before the controls
                ' are filled, so later comparisons start from the loaded values.
                Is_New = False

                'Create a copy of the current datatable for comaprison (later) for UPDATES
                tbl_CombinedRegister_Orig = tbl_CombinedRegister.Copy

                'Populate the controls with data from the first row in the table
                PopulateControls()
                CheckForDuplicates()
                ' The person-based grids are refreshed only when the form is not in its loading
                ' phase.
                If bLoading = False Then
                    RefreshPersonBasedGrids(False, False, True)
                End If
                SetArchiveCaption()
            Else
                ' A load failure only shows a message; the controls keep their previous contents.
                MsgBox("Error: Can't load data")
                bError = True
            End If

        Catch ex As Exception
            Throw ex

        End Try

        'e-Log visibility
        UpdateView_eLogButton()


        Return bError

    End Function

#End Region

End Class
