' Configures the person-maintenance form to show a corporate (non-individual) record, switching
' panels, captions, ribbon groups and link tabs according to the current mode in _MyMode and the
' selected client. SetCorporateview first hides the individual-only panels and sets the PSC tab.
' It then runs one large Select on the mode, covering shareholder-type roles, all roles, officer
' and PSC roles, and contacts. A second Select on the mode sets the PSC ribbon buttons. Finally it
' moves the name, reference and type fields into fixed rows, hides person-only fields, and calls
' SetLLPView (except in PSC mode) and then Security.
Imports ClientManager_BLL
Imports ClientManager_DAL

Partial Public Class FrmPersonMaintain
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' The index argument has three uses: 1 selects the shareholders variant (bIsSHs). In ALLROLES
    ''' mode, any value other than -1 also selects rib_Person.Tabs(index) on the ribbon. With the
    ''' default of 0 this means ALLROLES mode selects the first ribbon tab, and bIsSHs is False.
    ''' </summary>
    Public Sub SetCorporateview(Optional ByVal index As Integer = 0)
        ' bIsCHPrac comes from the client's type through IsCHFilingType. It decides the
        ' officer-names, default-auth and occupation controls here, and later the auth panel, the
        ' shares tab and the Companies House tab in the officer modes.
        Dim bIsCHPrac As Boolean = IsCHFilingType(General_SelectedClient.Type)
        Dim bIsSHs As Boolean = (index = 1)

        ' The corporate change panels replace the individual ones, so the two sets are never shown
        ' together.
        PnlCorpChanges.Visible = True
        PnlCorpChangesPSC.Visible = True

        pnlIndividual.Visible = False
        pnlIndChanges.Visible = False
        pnlIndChangesPSC.Visible = False

        PnlOfficerNames.Visible = bIsCHPrac

        PnlOcc.Visible = False

        'set up defaults
        PnlOfficer.Visible = False

        'set up defaults
        cb_UseDefaultAuth.Visible = bIsCHPrac
        PnlOcc.Visible = bIsCHPrac

        cb_Add_JSHNames.Visible = False

        'BusinessName relevant to individual only
        lbl_BusinessName.Visible = False
        ' Business name applies to individuals only, so its label and box are hidden for every
        ' corporate mode.
        tb_BusinessName.Visible = False

        'change label for the team
        lb_Surname.Text = "Company Name *"

        rGrp_Extra.Visible = True

        'PSC tab
        With UiLinks.TabPages("tp_PSC")
            ' The PSC tab needs all four conditions: a PSC key or PSC mode, then a person key or a
            ' PSCDownload object, then an active COSEC licence, then either bFiled or a CS job.
            .TabVisible = (((PSCKey <> 0) OrElse (_MyMode = Modes.PSC)) AndAlso ((PersonKey <> 0) OrElse (PSCDownload IsNot Nothing)) AndAlso (COSEC_License.Active) AndAlso (bFiled Or _HasCSJob))
        End With

        ' The OpenSpace ribbon group is hidden only in PSC mode.
        rgrp_Openspace.Visible = (_MyMode <> Modes.PSC)

        'all sorts of stuff varies according to the mode
        Select Case _MyMode
            Case Modes.SHAREHOLDER, Modes.PARTNERSHIPMEMBER, Modes.TRUSTEE
                ' Only the caption differs between these three roles. Case Else here can only be
                ' PARTNERSHIPMEMBER, which keeps the tab caption "Corporate" and titles the form
                ' "Partner of" the client.
                Select Case _MyMode
                    Case Modes.SHAREHOLDER
                        UiTabPerson.Text = "Member"
                        Me.Text = "Member for " & General_SelectedClient.ClientName
                    Case Modes.TRUSTEE
                        UiTabPerson.Text = "Trustee"
                        Me.Text = "Trustee of " & General_SelectedClient.ClientName
                    Case Else
                        UiTabPerson.Text = "Corporate"
                        Me.Text = "Partner of " & General_SelectedClient.ClientName
                End Select

                'set up defaults
                PnlAuth.Visible = False
                PnlOfficer.Visible = False
                PnlCorp.Visible = False
                pnlBoth.Visible = False
                pnlCorpBoth.Visible = False

                ' The officer-changes panel follows the HasCSJob property in every mode branch
                ' below.
                PnlOfficerChanges.Visible = HasCSJob

                PnlAuth.Visible = False
                PnlOfficer.Visible = False
                PnlCorp.Visible = False
                pnlCharity.Visible = False
                SetPracticeTabs()

                With UiLinks
                    .TabPages("UiServices").TabVisible = False
                    .TabPages("UiComms").TabVisible = False

                    .TabPages("tp_PartnershipMembers").TabVisible = False
                    .TabPages("Uidocuments").TabVisible = False
                    .TabPages("UILink").TabVisible = False
                    .TabPages("UIOfficer").TabVisible = False
                    .TabPages("UIAllRoles").TabVisible = False

                    ' The Companies House tab needs an officer key, a mode other than partnership
                    ' member, an active COSEC licence, and either bFiled or a CS job. When those
                    ' hold, the shares tab is shown too, but only for non-LLP clients.
                    If (_OfficerKey <> 0) AndAlso (_MyMode <> Modes.PARTNERSHIPMEMBER) AndAlso (COSEC_License.Active) AndAlso (bFiled Or _HasCSJob) Then
                        .TabPages("UiCompaniesHouse").TabVisible = True
                        SetCompaniesHouseTab()

                        If (Not _Is_LLP) Then
                            .TabPages("UIShares").TabVisible = True
                        Else
                            .TabPages("UIShares").TabVisible = False
                        End If
                    Else
                        .TabPages("UiCompaniesHouse").TabVisible = False
                        .TabPages("UIShares").TabVisible = False
                    End If


                    ' The first link tab is selected, so a tab hidden above cannot stay selected.
                    .SelectedTab = UiLinks.TabPages(0)
                End With

                ' When PMDebugReports is set, the whole reports ribbon tab is hidden. Otherwise
                ' only the reports group inside it is hidden.
                If PMDebugReports Then
                    ribTab_Reports.Visible = False
                Else
                    rGrp_Reports.Visible = False
                End If

                rtab_MainComms.Visible = False
            Case Modes.ALLROLES
                ' Passing -1 leaves the ribbon's current tab as it is. Any other index must be a
                ' valid position in rib_Person.Tabs.
                If index <> -1 Then rib_Person.SelectedTab = rib_Person.Tabs(index)

                PnlCorp.Visible = True
                PnlCorp.BringToFront()
                pnlBoth.Visible = True
                pnlCorpBoth.Visible = True
                PnlAuth.Visible = False

                'start/ceased for partnerships
                lblStarted.Text = "Started trading"
                lblCeased.Text = "Ceased trading"
                SetPracticeTabs()

                lbl_OS.Visible = True
                lbl_OSUsername.Visible = True
                tb_OSUsername.Visible = True
                cb_ConsentGiven.Visible = True
                btn_SelectOpenSpaceClient.Visible = True

                'amend template if this is actually a trust or charity or partnership
                Select Case EntityType.ToLower
                    Case "trust"
                        ' For a trust, the partnership-members tab is reused under the caption
                        ' "Trustees". It appears only when the client has a non-zero RefNo and
                        ' this is not the shareholders view.
                        UiLinks.TabPages("tp_PartnershipMembers").TabVisible = (General_SelectedClient.RefNo <> 0) AndAlso (Not bIsSHs)
                        UiLinks.TabPages("tp_PartnershipMembers").Text = "Trustees"

                        DisplayTrustView(False)
                        Me.Text = General_SelectedClient.ClientName
                        UiTabPerson.Text = "Trust"

                        ' With PnlCorp hidden, the shared panels move to the top, with pnlBoth at
                        ' 1 and pnlCorpBoth at 118. The Case Else branch instead puts them below
                        ' PnlCorp, at 142 and 285.
                        pnlBoth.Top = 1
                        pnlCorpBoth.Top = 118

                        pnlBoth.Visible = True
                        pnlCorpBoth.Visible = True
                        pnlCorpBoth.BringToFront()

                        PnlCorp.Visible = False
                        pnlCharity.Visible = False

                        'Set up the auto-change for Auth buttons
                        cb_UseDefaultAuth.Text = "Use information from the Trust tab"

                        lblStarted.Text = "Started"
                        lblCeased.Text = "Ceased"

                        lb_Surname.Text = "Trust Name *"

                        tp_Address3.Text = "Home Address"

                    Case "partnership"
                        UiLinks.TabPages("tp_PartnershipMembers").TabVisible = (General_SelectedClient.RefNo <> 0) AndAlso (Not bIsSHs)

                        DisplayTrustView(False)
                        Me.Text = General_SelectedClient.ClientName
                        UiTabPerson.Text = "Partnership"
                        pnlCharity.Visible = False
                        PnlCorp.Visible = False

                        pnlBoth.Top = 1
                        pnlCorpBoth.Top = 118

                        'Set up the auto-change for Auth buttons
                        cb_UseDefaultAuth.Text = "Use information from the Partnership tab"

                    ' Every charity type shows pnlCharity in place of PnlCorp. The default-auth
                    ' checkbox is relabelled so it points at the Charity tab.
                    Case "charity incorporated", "charity unincorporated", "charitable trust"
                        DisplayTrustView(False)
                        Me.Text = General_SelectedClient.ClientName
                        UiTabPerson.Text = "Charity"
                        PnlCorp.Visible = False
                        pnlCharity.Visible = True

                        pnlBoth.Top = 1
                        pnlCorpBoth.Top = 118
                        'Set up the auto-change for Auth buttons
                        cb_UseDefaultAuth.Text = "Use information from the Charity tab"

                    Case Else
                        DisplayTrustView(False)
                        Me.Text = General_SelectedClient.ClientName
                        UiTabPerson.Text = "Corporate"
                        pnlCharity.Visible = False
                        PnlCorp.Visible = True

                        pnlBoth.Top = 142
                        pnlBoth.BringToFront()

                        pnlCorpBoth.Top = 285
                        pnlCorpBoth.Visible = True
                        pnlCorpBoth.BringToFront()

                        'Set up the auto-change for Auth buttons
                        cb_UseDefaultAuth.Text = "Use information from the Corporate tab"


                End Select

                With UiLinks
                    ' In the shareholders view (index 1), the person, link, all-roles, Companies
                    ' House and services tabs are hidden. The documents and comms tabs appear only
                    ' in that view, and only when the CM licence is active.
                    .TabPages("UIPerson").TabVisible = Not bIsSHs
                    .TabPages("UIOfficer").TabVisible = False
                    .TabPages("UIShares").TabVisible = False
                    .TabPages("UILink").TabVisible = (PersonKey <> 0) AndAlso (Not bIsSHs)
                    .TabPages("UIAllRoles").TabVisible = (PersonKey <> 0) AndAlso (Not bIsSHs)

                    ' This mirrors the PSC-tab rule, but it uses PersonKey instead of an officer
                    ' or PSC key.
                    .TabPages("UiCompaniesHouse").TabVisible = ((COSEC_License.Active) AndAlso (PersonKey <> 0) AndAlso (bFiled Or _HasCSJob)) AndAlso (Not bIsSHs)
                    If .TabPages("UiCompaniesHouse").TabVisible Then
                        SetCompaniesHouseTab()
                    End If

                    If PersonKey <> 0 Then
                        If MyMode = Modes.ALLROLES Then
                            ' The comms ribbon tab needs a saved person and either licence. It
                            ' stays hidden for a new record (PersonKey 0).
                            rtab_MainComms.Visible = (CM_License.Active) OrElse (COSEC_License.Active)
                        Else
                            rtab_MainComms.Visible = False
                        End If

                        .TabPages("UIdocuments").TabVisible = If(CM_License.Active, bIsSHs, False)
                        .TabPages("UIServices").TabVisible = (Not bIsSHs)

                        ' Without a CM licence, the start, completion and complete columns of the
                        ' "Subs" child table in the jobs grid are hidden.
                        If Not CM_License.Active Then
                            With grd_JobsAndServices.RootTable.ChildTables("Subs")
                                .Columns("sStartDate").Visible = False
                                .Columns("sDateComplete").Visible = False
                                .Columns("sComplete").Visible = False
                            End With
                        End If

                        .TabPages("UIComms").TabVisible = (CM_License.Active) And (bIsSHs)
                    Else
                        rtab_MainComms.Visible = False
                    End If
                End With

                ' bRestrictView locks the corporate panel and both type selectors but leaves them
                ' visible.
                If bRestrictView Then
                    PnlCorp.Enabled = False
                    dd_CompanyType.Enabled = False
                    cboEntityType.Enabled = False
                End If

                PnlOfficerChanges.Visible = HasCSJob

                PnlShareholder.Visible = False
                PnlOfficer.Visible = False

                'ReportingGroup
                ReportsGroup()

                FocusTheTab()

            Case Modes.OFFICER, Modes.PERSON, Modes.CHARITYOFFICER, Modes.PSC
                UiLinks.TabPages("UiAllRoles").TabVisible = False

                'Show/hide entity type that can be changed
                lb_CompanyType.Visible = (PersonKey = 0)
                cboEntityType.Visible = (PersonKey = 0)

                ' Charity types stack the charity panel between the officer panel (152) and the
                ' auth panel (265). Other types place officer at 162 and auth at 227, with PnlCorp
                ' brought in front.
                Select Case cboEntityType.Text.ToLower
                    Case "charity incorporated", "charity unincorporated", "charitable trust"
                        UiTabPerson.Text = "Charity"
                        'Set up the auto-change for Auth buttons
                        cb_UseDefaultAuth.Text = "Use information from the Charity tab"
                        pnlCharity.Visible = True
                        pnlCharity.Top = 207

                        PnlOfficer.Top = 152
                        PnlAuth.Top = 265

                        SetNonCorporateCharityView()

                        tp_Address1.Text = "Principal Address"

                    Case Else
                        UiTabPerson.Text = "Corporate"
                        'Set up the auto-change for Auth buttons
                        cb_UseDefaultAuth.Text = "Use information from the Corporate tab"

                        pnlCharity.Visible = False

                        PnlAuth.Top = 227
                        PnlOfficer.Top = 162
                        PnlCorp.Visible = True
                        PnlCorp.BringToFront()
                End Select

                PnlShareholder.SendToBack()
                ' The auth panel is filled and raised only for Companies House filing clients.
                ' Otherwise it keeps whatever visibility it already had.
                If bIsCHPrac Then
                    SetAuthPanel()
                    PnlAuth.BringToFront()
                End If
                PnlOfficerChanges.Visible = HasCSJob

                PnlOfficer.Visible = True
                pnlBoth.Visible = False
                pnlCorpBoth.Visible = False

                If _MyMode = Modes.OFFICER OrElse _MyMode = Modes.CHARITYOFFICER OrElse _MyMode = Modes.PSC Then

                    rtab_MainComms.Visible = False
                    ' For a saved record, bDisable starts True. It becomes False only when the
                    ' first person row has a non-null VisibleToClientManager set to True. A
                    ' missing table, no rows, a null flag or False all lock the address boxes and
                    ' the name, reference and registration fields.
                    If PersonKey <> 0 Then
                        rbtn_AllAddresses.Enabled = False
                        Dim bDisable As Boolean = True
                        If tbl_Person IsNot Nothing Then
                            If (tbl_Person.Rows.Count > 0) Then
                                If tbl_Person(0).IsVisibleToClientManagerNull Then
                                    bDisable = True
                                Else
                                    bDisable = (tbl_Person(0).VisibleToClientManager = False)
                                End If
                            End If
                        End If

                        If bDisable Then
                            DisableTheAddressBoxes()
                            tb_Surname.Enabled = False
                            tb_Reference.Enabled = False
                            tb_RegistrationNo.Enabled = False
                            tb_PlaceOfRegistration.Enabled = False
                        End If
                    Else
                        ' A new record re-enables these fields, because an earlier call on the
                        ' same form may have disabled them.
                        rbtn_AllAddresses.Enabled = True

                        tb_RegistrationNo.Enabled = True
                        tb_PlaceOfRegistration.Enabled = True
                    End If

                    ' The CAC box is offered only when creating a record.
                    tb_CAC.Visible = (PersonKey = 0)
                    lblCAC.Visible = (PersonKey = 0)

                    'Unclog if used to be visible
                    If cb_VisibleToClientManager.Checked = False Then
                        tb_Reference.Visible = False
                        lb_Reference.Visible = False
                    Else
                        tb_Reference.Visible = True
                        lb_Reference.Visible = True
                    End If
                End If

                'Unclog either way
                rgrp_Move.Visible = False

                SetPracticeTabs()

                If _MyMode = Modes.PSC Then
                    Me.Text = "Person of significant control for " & General_SelectedClient.ClientName
                Else
                    Me.Text = "Officer for " & General_SelectedClient.ClientName
                End If

                With UiLinks
                    ' Guarantee companies never show the shares tab. Otherwise the tab needs an
                    ' officer key, a CS job, a Companies House filing client and a mode other than
                    ' PSC.
                    If Is_Guarantee Then
                        .TabPages("UIShares").TabVisible = False
                    Else
                        .TabPages("UIShares").TabVisible = (_OfficerKey <> 0 AndAlso _HasCSJob AndAlso (bIsCHPrac <> False) AndAlso _MyMode <> Modes.PSC)
                    End If

                    .TabPages("UILink").TabVisible = False

                    .TabPages("UIdocuments").TabVisible = False
                    ' The Companies House tab first needs an officer key plus either a CS job or
                    ' the client's PSCRegisterAtCH flag. bIsCHPrac then decides the result.
                    .TabPages("UiCompaniesHouse").TabVisible = If(_OfficerKey <> 0 AndAlso (_HasCSJob Or General_SelectedClient.PSCRegisterAtCH), bIsCHPrac, False)
                    If .TabPages("UiCompaniesHouse").TabVisible Then
                        SetCompaniesHouseTab()
                    End If


                    .TabPages("UiServices").TabVisible = False
                    .TabPages("UiComms").TabVisible = False
                    .TabPages("tp_PartnershipMembers").TabVisible = False

                    If PersonKey <> 0 Then
                        .TabPages("UIOfficer").TabVisible = True
                        ' The officer-type chooser depends on the client type. An incorporated
                        ' charity gets a combo with four roles, starting with sDirector. An
                        ' unincorporated charity or charitable trust offers only "Trustee". Every
                        ' other type uses the ordinary gp_OfficerType group.
                        Select Case General_SelectedClient.Type.ToLower
                            Case "charity incorporated"
                                gp_OfficerType.Visible = False
                                lblCharityOfficerType.Visible = True
                                cbo_CharityOfficerType.Visible = True
                                With cbo_CharityOfficerType.Items
                                    .Clear()
                                    .Add(sDirector)
                                    .Add("Secretary")
                                    .Add("Trustee")
                                    .Add("PSC")
                                End With

                            Case "charity unincorporated", "charitable trust"
                                gp_OfficerType.Visible = False
                                lblCharityOfficerType.Visible = True
                                cbo_CharityOfficerType.Visible = True
                                With cbo_CharityOfficerType.Items
                                    .Clear()
                                    .Add("Trustee")
                                End With
                            Case Else
                                'ordinary corporate officers
                                gp_OfficerType.Visible = True
                                lblCharityOfficerType.Visible = False
                                cbo_CharityOfficerType.Visible = False

                        End Select
                        ' AndAlso stops tbl_CVofficers(0) from being read when OfficerKey is 0. An
                        ' empty result from CheckPersonChanges clears the tab image (-1). Any
                        ' other result, including OfficerKey 0, shows image 0.
                        If OfficerKey <> 0 AndAlso CheckPersonChanges(tbl_CVofficers(0)).Equals(String.Empty) Then
                            .TabPages("UiCompaniesHouse").ImageIndex = -1
                        Else
                            .TabPages("UiCompaniesHouse").ImageIndex = 0
                        End If
                    End If
                End With
                If PMDebugReports Then
                    ribTab_Reports.Visible = False
                Else
                    rGrp_Reports.Visible = False
                End If

            ' Contact mode reuses the company-type combo as "Contact type", hides the practice
            ' section, and shows only the link tab once the record is saved.
            Case Modes.CONTACT
                UiLinks.TabPages("UiAllRoles").TabVisible = False

                UiTabPerson.Text = "Contact"
                lb_CompanyType.Text = "Contact type *"
                cboEntityType.Visible = True
                tp_Address1.Text = "Address 1"
                tp_Address2.Text = "Address 2"
                tp_Address3.Text = "Address 3"
                rgrp_Move.Visible = False

                UiPractice.Visible = False
                Me.Text = "Business Contact"
                With UiLinks
                    .TabPages("UIShares").TabVisible = False
                    .TabPages("UILink").TabVisible = (PersonKey <> 0)

                    .TabPages("UIdocuments").TabVisible = False
                    .TabPages("UiCompaniesHouse").TabVisible = False

                    .TabPages("UiServices").TabVisible = False
                    .TabPages("UiComms").TabVisible = False
                    .TabPages("tp_PartnershipMembers").TabVisible = False
                    .TabPages("UIOfficer").TabVisible = False
                End With
        End Select

        ' This second Select also covers LLPMEMBER, which the first Select has no case for. All
        ' other modes simply hide the additional-types group.
        Select Case _MyMode
            Case Modes.OFFICER, Modes.SHAREHOLDER, Modes.PERSON, Modes.LLPMEMBER, Modes.PSC
                SetPSCView()

                ' Outside PSC mode, an existing PSC key hides "add PSC", and "reappoint" appears
                ' only when cc_PSCTo holds a date. With no PSC key, "add" needs an officer key.
                ' For example, OFFICER mode with PSCKey 0 and OfficerKey 5 shows add, hides
                ' reappoint, and shows the group.
                If _HasCSJob AndAlso COSEC_License.Active Then
                    If _MyMode <> Modes.PSC Then
                        If (PSCKey <> 0) Then
                            rbtn_AddTPSC.Visible = False
                            If (Not cc_PSCTo.IsNullDate) Then
                                rbtn_ReappPSC.Visible = True
                            Else
                                rbtn_ReappPSC.Visible = False
                            End If
                        Else
                            rbtn_AddTPSC.Visible = (OfficerKey <> 0)
                            rbtn_ReappPSC.Visible = False
                        End If
                        rgrp_AdditionalTypes.Visible = ((rbtn_ReappPSC.Visible) OrElse (rbtn_AddTPSC.Visible))
                    Else
                        ' In PSC mode, "add" is never offered. "Reappoint" needs an officer key
                        ' and a date in cc_PSCTo, and the group is shown only if one of its
                        ' buttons is visible.
                        If (OfficerKey <> 0) Then
                            rbtn_AddTPSC.Visible = False
                            If (Not cc_PSCTo.IsNullDate) Then
                                rbtn_ReappPSC.Visible = True
                            Else
                                rbtn_ReappPSC.Visible = False
                            End If
                            rgrp_AdditionalTypes.Visible = ((rbtn_ReappPSC.Visible) OrElse (rbtn_AddTPSC.Visible))
                        Else
                            rbtn_AddTPSC.Visible = False
                            rbtn_ReappPSC.Visible = False
                            rgrp_AdditionalTypes.Visible = False
                        End If
                    End If
                Else
                    rgrp_AdditionalTypes.Visible = False
                End If

            Case Else
                rgrp_AdditionalTypes.Visible = False

        End Select


        ' Forenames and title are hidden for companies, so the name, reference and type fields are
        ' set to fixed rows 23 pixels apart, at 35, 58 and 81. The name box takes the
        ' business-name box's width.
        lb_Surname.Location = New Point(19, 35)
        tb_Surname.Location = New Point(125, 35)
        tb_Surname.Width = tb_BusinessName.Width

        lb_Reference.Location = New Point(19, 58)
        tb_Reference.Location = New Point(125, 58)

        lb_CompanyType.Location = New Point(19, 81)
        cboEntityType.Location = New Point(125, 81)
        cboEntityType.Width = 270

        ' Title, forenames, gender, previous-name button, service address and occupation are
        ' individual-only fields, so they are hidden in every mode.
        lb_Forenames.Visible = False
        lb_TitlePerson.Visible = False
        tb_Forenames.Visible = False
        MTitle.Visible = False
        bt_PreviousName.Visible = False
        lblgender.Visible = False

        cboGender.Visible = False
        gp_ServiceAddress.Visible = False
        PnlServiceAddress.Visible = False
        cb_ServiceAddress_DataChanged.Visible = False
        cb_ServiceAddress_Filed.Visible = False
        tb_ServiceAddress_DateFiled.Visible = False

        'Occupation
        lb_OfficerOccupation.Visible = False
        tb_OfficerOccupation.Visible = False
        cb_Occupation_DataChanged.Visible = False
        cb_Occupation_Filed.Visible = False
        tb_Occupation_DateFiled.Visible = False

        ' SetLLPView runs for every mode except PSC, after the layout above, so any change it
        ' makes is not undone by this method.
        If _MyMode <> Modes.PSC Then
            SetLLPView()
        End If

        ' Security is the last call, so whatever it changes is not overwritten by the visibility
        ' and enabled settings made earlier in this method.
        Security()

    End Sub

End Class
