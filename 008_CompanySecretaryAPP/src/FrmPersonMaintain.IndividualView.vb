' Lays out the person maintenance form for an individual according to the current mode, the
' client's filing type, licences and keys. It shows or hides panels, ribbon groups and UiLinks tab
' pages, and moves some controls. SetIndividualview does the main work: it runs one branch per
' mode, then a shared pass for the PSC buttons and common fields, then SetLLPView (except in PSC
' mode) and Security. FocusTheTab is used in all-roles mode. CreateNewOfficer saves a new officer
' through Add_Officer and then, only if that reports no error, saves the service address through
' Add_OtherAddress.
Imports Janus.Windows.GridEX
Imports ClientManager_DAL.ds_ClientManager


Partial Public Class FrmPersonMaintain
  Inherits System.Windows.Forms.Form

  ''' <summary>
  ''' The index argument does two jobs: a value of 1 marks the overseas view, and in ALLROLES mode
  ''' any value other than -1 also selects that ribbon tab. For example, SetIndividualview(1)
  ''' selects ribbon tab 1 and hides the UIPerson, UIServices, UILink and UIAllRoles pages. The
  ''' default of 0 selects the first ribbon tab and is not overseas.
  ''' </summary>
  Public Sub SetIndividualview(Optional ByVal index As Integer = 0)

    ' True when modServices.IsCHFilingType accepts the client type. This flag controls the
    ' authorisation, occupation, service address and previous-name controls below.
    Dim bIsCorpLess As Boolean = modServices.IsCHFilingType(General_SelectedClient.Type)
    Dim bOverseas As Boolean =  (index = 1)


    ' Baseline panel state before the mode branches run; the branches and later calls may override
    ' it.
    pnlIndChanges.Visible = True
    pnlIndChangesPSC.Visible = True
    PnlOcc.Visible = True
    PnlCorp.Visible = False
    PnlCorpChanges.Visible = False
    PnlCorpChangesPSC.Visible = False
    PnlOfficer.Visible = False
    pnlCharity.Visible = False

    gp_Auth.Top = 66
    rGrp_Extra.Visible = True
    cb_UseDefaultAuth.Visible = bIsCorpLess
    ' This overrides the PnlOcc assignment above, so the occupation panel follows the filing type.
    PnlOcc.Visible = bIsCorpLess
    PnlServiceAddress.Visible = bIsCorpLess
    gp_ServiceAddress.Visible = bIsCorpLess
    bt_PreviousName.Visible = bIsCorpLess

    ' Shows the PSC tab only when a PSC record exists or the form is in PSC mode, a person exists
    ' or a PSC download is pending, the COSEC licence is active, and the record is filed or has a
    ' CS job. The shareholder branch below replaces this rule.
    UiLinks.TabPages("tp_PSC").TabVisible = (PSCKey <> 0 OrElse _MyMode = Modes.PSC) AndAlso (PersonKey <> 0 OrElse (Not PSCDownload Is Nothing)) AndAlso COSEC_License.Active AndAlso (bFiled Or _HasCSJob)

    Select Case _MyMode
      ' Shareholder, partnership member and trustee modes share this layout. The inner Select only
      ' sets titles, and PARTNERSHIPMEMBER falls to the "Partner" case.
      Case Modes.SHAREHOLDER, Modes.PARTNERSHIPMEMBER, Modes.TRUSTEE
        rtab_MainComms.Visible = False
        Select Case _MyMode
          Case Modes.SHAREHOLDER
            UiTabPerson.Text = "Member"
            Me.Text = "Member for " & General_SelectedClient.ClientName
          Case Modes.TRUSTEE
            UiTabPerson.Text = "Trustee"
            Me.Text = "Trustee of " & General_SelectedClient.ClientName
          Case Else
            UiTabPerson.Text = "Partner"
            Me.Text = "Partner of " & General_SelectedClient.ClientName
        End Select

        rgrp_Openspace.Visible = False
        ' A linked PSC record brings the individual panel forward. Otherwise it is hidden and the
        ' corporate panel is put on top.
        If PSCKey <> 0 Then
          pnlIndividual.Visible = True
          PnlCorp.SendToBack()
          pnlIndividual.BringToFront()
        Else
          pnlIndividual.Visible = False
          pnlIndividual.SendToBack()
          PnlCorp.BringToFront()
        End If
        PnlAuth.Visible = False
        pnlBoth.Visible = False
        pnlCorpBoth.Visible = False
        PnlOfficerChanges.Visible = HasCSJob
        SetPracticeTabs()
        tb_BusinessName.Visible = False
        lbl_BusinessName.Visible = False
        ' With the business name row hidden, the reference and entity type controls move up into
        ' its place.
        lb_Reference.Top = lbl_BusinessName.Top
        lb_CompanyType.Top = lbl_BusinessName.Top
        tb_Reference.Top = tb_BusinessName.Top
        cboEntityType.Top = tb_BusinessName.Top
        With UiLinks
          .TabPages("UIOfficer").TabVisible = False
          .TabPages("UIAllRoles").TabVisible = False
          .TabPages("UIdocuments").TabVisible = False
          .TabPages("UiCompaniesHouse").TabVisible = ShouldIShowCompaniesHouseTab(bIsCorpLess)
          If .TabPages("UiCompaniesHouse").TabVisible Then
            SetCompaniesHouseTab()
          End If
          ' The shares tab appears only in shareholder mode, for an existing officer with a CS
          ' job.
          .TabPages("UIShares").TabVisible = (_OfficerKey <> 0) AndAlso (_MyMode = Modes.SHAREHOLDER) AndAlso _HasCSJob
          .TabPages("UILink").TabVisible = False
          ' Here a PSC key or a pending PSC download is enough to show the PSC tab; the licence
          ' and filing checks made above are not applied.
          If PSCKey > 0 OrElse Not (PSCDownload Is Nothing) Then
            .TabPages("tp_PSC").TabVisible = True
          Else
            .TabPages("tp_PSC").TabVisible = False
          End If
        End With
        CheckJointShareNames()
        ' With PMDebugReports set, the whole reports ribbon tab is hidden; otherwise only the
        ' reports group is hidden.
        If PMDebugReports Then
          ribTab_Reports.Visible = False
        Else
          rGrp_Reports.Visible = False
        End If

      Case Modes.OFFICER, Modes.PERSON, Modes.CHARITYOFFICER, Modes.PSC
        rtab_MainComms.Visible = False
        pnlIndividual.Visible = True
        pnlBoth.Visible = False
        pnlCorpBoth.Visible = False
        PnlServiceAddress.SendToBack()
        pnlIndividual.BringToFront()
        rgrp_Openspace.Visible = False
        ' The authorisation panel is set up and placed at 175 only for filing-type clients.
        If bIsCorpLess Then
          SetAuthPanel()
          PnlAuth.Top = 175
          PnlAuth.BringToFront()
        End If
        PnlOfficerChanges.Visible = HasCSJob
        ' The entity type selector is offered only while the person is new (PersonKey = 0).
        lb_CompanyType.Visible = PersonKey = 0
        cboEntityType.Visible = PersonKey = 0
        cb_Add_JSHNames.Visible = False
        With UiLinks
          .TabPages("UIAllRoles").TabVisible = False
          .TabPages("UILink").TabVisible = False
          .TabPages("UIdocuments").TabVisible = False
          .TabPages("tp_PartnershipMembers").TabVisible = False
          SetPracticeTabs()
          ' Shares need a saved, non-guarantee person with an officer key, a CS job and a
          ' filing-type client, and PSC mode never shows them.
          If PersonKey <> 0 AndAlso Not Is_Guarantee Then
            .TabPages("UIShares").TabVisible = (_OfficerKey <> 0) AndAlso (_HasCSJob) AndAlso bIsCorpLess AndAlso Not _MyMode = Modes.PSC
          Else
            .TabPages("UIShares").TabVisible = False
          End If
          If PersonKey <> 0 Then
            .TabPages("UIOfficer").TabVisible = True
            ' For the three charity client types, the charity officer dropdown replaces the
            ' officer type group. Its items are not filled here.
            Select Case General_SelectedClient.Type.ToLower
              Case "charity incorporated"
                gp_OfficerType.Visible = False
                lblCharityOfficerType.Visible = True
                cbo_CharityOfficerType.Visible = True
              Case "charity unincorporated", "charitable trust"
                gp_OfficerType.Visible = False
                lblCharityOfficerType.Visible = True
                cbo_CharityOfficerType.Visible = True
              Case Else
                gp_OfficerType.Visible = True
                lblCharityOfficerType.Visible = False
                cbo_CharityOfficerType.Visible = False
            End Select
          End If
          .TabPages("UiCompaniesHouse").TabVisible = ShouldIShowCompaniesHouseTab(bIsCorpLess)
          If .TabPages("UiCompaniesHouse").TabVisible Then
            SetCompaniesHouseTab()
          End If
        End With
        SetPracticeTabs()
        ' The sole-trader layout is applied only when the entity type text is exactly "Sole
        ' Trader".
        SetupSoleTrader(fEntityType = "Sole Trader")
        rgrp_Move.Visible = False
        If _MyMode = Modes.PSC Then
          Me.Text = "Person of significant control for " & General_SelectedClient.ClientName
        Else
          Me.Text = "Officer for " & General_SelectedClient.ClientName
        End If
        rbtn_JointShares.Visible = (_OfficerKey <> 0)

        UiTabPerson.Text = "Person"
        ' In officer, charity officer and PSC modes, the reference fields follow the "visible to
        ' client manager" checkbox. PERSON mode leaves them as they are.
        If (MyMode = Modes.OFFICER) OrElse (MyMode = Modes.CHARITYOFFICER) OrElse (MyMode = Modes.PSC) Then
          If Not cb_VisibleToClientManager.Checked Then
            tb_Reference.Visible = False
            lb_Reference.Visible = False
          Else
            tb_Reference.Visible = True
            lb_Reference.Visible = True
          End If
        End If

        ' In PERSON mode with PMDebugReports, Exit Select ends this case and keeps the reports
        ' tab. Execution still continues with the second Select below.
        If PMDebugReports Then
          If _MyMode = Modes.PERSON Then
            Exit Select
          Else
            ribTab_Reports.Visible = False
          End If
        Else
          rGrp_Reports.Visible = False
        End If

      Case Modes.ALLROLES
        ' Passing -1 keeps whichever ribbon tab is already selected. FocusTheTab later reads that
        ' selection.
        If index <> -1 Then
          Me.rib_Person.SelectedTab = Me.rib_Person.Tabs(index)
        End If

        PnlAuth.Visible = False
        pnlIndividual.Visible = True
        pnlBoth.Visible = True
        SetPracticeTabs()
        lbl_OS.Visible = True
        lbl_OSUsername.Visible = True
        tb_OSUsername.Visible = True
        cb_ConsentGiven.Visible = True
        btn_SelectOpenSpaceClient.Visible = True
        rgrp_Openspace.Visible = Not _MyMode = Modes.PSC
        Dim bSoleTrader As Boolean
        ' The entity type decides whether the sole-trader panel is used. "Individual" also moves
        ' the VAT number into the Started row, hides the start, cease and year-end fields, and
        ' places pnlCorpBoth at 267.
        Select Case fEntityType
          Case "Sole Trader"
            bSoleTrader = True
          Case "Partnership"
            bSoleTrader = False
            ' The members tab needs a client with a nonzero RefNo. For a trust the same tab is
            ' relabelled "Trustees".
            UiLinks.TabPages("tp_PartnershipMembers").TabVisible = (General_SelectedClient.RefNo <> 0)
          Case "Trust"
            bSoleTrader = False
            UiLinks.TabPages("tp_PartnershipMembers").TabVisible = (General_SelectedClient.RefNo <> 0)
            UiLinks.TabPages("tp_PartnershipMembers").Text = "Trustees"
          Case "Individual"
            bSoleTrader = True
            Me.pnlCorpBoth.Top = 267
            lblVatNo.Top = lblStarted.Top
            tb_VATNo.Top = tb_Started.Top
            lblStarted.Visible = False
            tb_Started.Visible = False
            lnkStarted.Visible = False
            lblCeased.Visible = False
            tb_Ceased.Visible = False
            lnkCeased.Visible = False
            lblYearEnd.Visible = False
            tb_YearEnd.Visible = False
          Case Else
            bSoleTrader = False
        End Select
        pnlCorpBoth.Visible = bSoleTrader
        SetupSoleTrader(bSoleTrader)

        Me.Text = General_SelectedClient.ClientName
        With UiLinks
          .TabPages("UIOfficer").TabVisible = False
          .TabPages("UIShares").TabVisible = False
          ' This recomputes the members tab from the same conditions, so entity types other than
          ' Partnership and Trust always hide it.
          .TabPages("tp_PartnershipMembers").TabVisible = (fEntityType = "Partnership" OrElse fEntityType = "Trust") AndAlso (General_SelectedClient.RefNo <> 0)

          ' In all-roles mode the Companies House tab uses its own rule rather than
          ' ShouldIShowCompaniesHouseTab, and the overseas view never shows it.
          .TabPages("UiCompaniesHouse").TabVisible = COSEC_License.Active AndAlso (PersonKey <> 0) AndAlso (bFiled Or _HasCSJob) AndAlso (Not bOverseas)
          If .TabPages("UiCompaniesHouse").TabVisible Then
            SetCompaniesHouseTab()
          End If
          If PersonKey <> 0 Then
            rtab_MainComms.Visible = (CM_License.Active OrElse COSEC_License.Active)
            .TabPages("UIPerson").TabVisible = Not bOverseas
            .TabPages("UIServices").TabVisible = Not bOverseas
            .TabPages("UILink").TabVisible = Not bOverseas
            .TabPages("UIAllRoles").TabVisible = Not bOverseas
            ' Without the CM licence the documents tab is hidden; with it, the tab shows only in
            ' the overseas view (index 1). The comms tab below follows the same rule.
            If CM_License.Active = False Then
                .TabPages("UIdocuments").TabVisible = False
            Else
                .TabPages("UIdocuments").TabVisible = bOverseas
            End If

            ' When the CM licence is neither active nor on trial, the date and completion columns
            ' of the "Subs" child table in the jobs grid are hidden.
            If CM_License.Active = False AndAlso CM_License.Trial = False Then
              Dim sj As GridEXTable = grd_JobsAndServices.RootTable.ChildTables.Item("Subs")
              sj.Columns("sStartDate").Visible = False
              sj.Columns("sDateComplete").Visible = False

              sj.Columns("sComplete").Visible = False
            End If
            If CM_License.Active = False Then
                .TabPages("UIComms").TabVisible = False
            Else
                .TabPages("UIComms").TabVisible = bOverseas
            End If
          Else
            rtab_MainComms.Visible = False
          End If
        End With

        cb_Add_JSHNames.Visible = False
        PnlOfficerChanges.Visible = HasCSJob
        UiTabPerson.Text = "Person"
        rbtn_JointShares.Visible = False
        ' FocusTheTab runs last so that it sees the final visibility of the comms and documents
        ' tabs.
        ReportsGroup()
        FocusTheTab()

      ' Contact mode relabels the entity type as a contact type, uses generic address tab titles
      ' and hides most link tabs. The link tab is kept only for a saved contact.
      Case Modes.CONTACT
        UiLinks.TabPages("UiAllRoles").TabVisible = False
        UiTabPerson.Text = "Contact"
        lb_CompanyType.Text = "Contact type *"
        cboEntityType.Visible = True
        rgrp_Move.Visible = False
        UiPractice.Visible = False
        tp_Address1.Text = "Address 1"
        tp_Address2.Text = "Address 2"
        tp_Address3.Text = "Address 3"
        Me.Text = "Individual Contact"
        SetupSoleTrader(False)

        With UiLinks
          .TabPages("UIShares").TabVisible = False
          .TabPages("UILink").TabVisible = (PersonKey <> 0)
          .TabPages("UIdocuments").TabVisible = False
          .TabPages("UiCompaniesHouse").TabVisible = ShouldIShowCompaniesHouseTab(bIsCorpLess)
          If .TabPages("UiCompaniesHouse").TabVisible Then
            SetCompaniesHouseTab()
          End If
          .TabPages("UiServices").TabVisible = False
          .TabPages("UiComms").TabVisible = False
          .TabPages("tp_PartnershipMembers").TabVisible = False
          .TabPages("UIOfficer").TabVisible = False
        End With
    End Select

    ' Second pass, for officer, shareholder, person, LLP member and PSC modes only. It sets the
    ' reappoint-PSC and add-PSC buttons, which need a CS job and an active COSEC licence.
    Select Case _MyMode
      Case Modes.OFFICER, _
           Modes.SHAREHOLDER, _
           Modes.PERSON, _
           Modes.LLPMEMBER, _
           Modes.PSC
        SetPSCView()

        If _HasCSJob AndAlso COSEC_License.Active Then
          ' In PSC mode the add button is never offered. Reappoint shows only when cc_PSCTo holds
          ' a date, so a PSC with an end date gets the reappoint button and its group.
          If _MyMode = Modes.PSC Then
            If OfficerKey <> 0 Then
              Me.rbtn_AddTPSC.Visible = False
              If Not Me.cc_PSCTo.IsNullDate Then
                Me.rbtn_ReappPSC.Visible = True
              Else
                Me.rbtn_ReappPSC.Visible = False
              End If
              Me.rgrp_AdditionalTypes.Visible = Me.rbtn_ReappPSC.Visible OrElse Me.rbtn_AddTPSC.Visible
            Else
              Me.rbtn_ReappPSC.Visible = False
              rbtn_AddTPSC.Visible = False
              rgrp_AdditionalTypes.Visible = False
            End If
          Else
            ' In the other modes, an existing PSC record follows the same reappoint rule. Without
            ' one, adding a PSC is offered when an officer key exists.
            If PSCKey <> 0 Then
              Me.rbtn_AddTPSC.Visible = False
              If Not Me.cc_PSCTo.IsNullDate Then
                Me.rbtn_ReappPSC.Visible = True
              Else
                Me.rbtn_ReappPSC.Visible = False
              End If
            Else
              rbtn_AddTPSC.Visible = OfficerKey <> 0
              Me.rbtn_ReappPSC.Visible = False
            End If
            ' The group is shown only if at least one of its two buttons is visible.
            Me.rgrp_AdditionalTypes.Visible = Me.rbtn_ReappPSC.Visible OrElse Me.rbtn_AddTPSC.Visible
          End If
        Else
          rgrp_AdditionalTypes.Visible = False
        End If

      Case Else
        rgrp_AdditionalTypes.Visible = False
    End Select

    ' Common field state applied after every mode. SetLLPView may then replace the default-auth
    ' caption for corporate LLP members.
    With cb_UseDefaultAuth
      .Text = "Use information from the Person tab"
    End With
    cb_Occupation_DataChanged.Visible = True
    cb_Occupation_Filed.Visible = True
    tb_Occupation_DateFiled.Visible = True
    lblgender.Visible = True
    cboGender.Visible = True
    lb_AddressType.Text = "Address"
    lb_CountryOfResidence.Text = "Country"
    lb_Surname.Text = "Surname *"
    lb_Forenames.Visible = True
    lb_TitlePerson.Visible = True
    tb_Forenames.Visible = True
    MTitle.Visible = True

    Me.PnlServiceAddress.Top = 185

    ' Security runs last, so its settings apply over all the layout above.
    If _MyMode <> Modes.PSC Then
      SetLLPView()
    End If
    Security()
  End Sub


  ''' <summary>
  ''' When the first ribbon tab is selected (index 0 or below), the first link page is selected.
  ''' Otherwise, with the CM licence active, the comms page is preferred over the documents page,
  ''' each only if visible. If neither applies, the selection is left unchanged. Select, SelectedTab
  ''' and SelectedIndex are all set to keep them in step.
  ''' </summary>
  Private Sub FocusTheTab()
    With UiLinks
      If Me.rib_Person.SelectedTab.Index <= 0 Then
        .TabPages(0).Select()
        .SelectedTab = .TabPages(0)
        .SelectedIndex = 0
      ElseIf CM_License.Active Then

        If .TabPages("UIComms").TabVisible Then
          .TabPages("UIComms").Select()
          .SelectedTab = .TabPages("UIComms")
          .SelectedIndex = .TabPages("UIComms").Index
        ElseIf .TabPages("UIdocuments").TabVisible Then
          .TabPages("UIdocuments").Select()
          .SelectedTab = .TabPages("UIdocuments")
          .SelectedIndex = .TabPages("UIdocuments").Index
        End If
      End If
    End With
  End Sub


  ''' <summary>
  ''' For LLP clients, the designated-member and member-status filing controls replace the director
  ''' and secretary options, and shares are hidden. The layout then splits into corporate and human
  ''' members. Non-LLP clients get the director and secretary options back, with the LLP controls
  ''' hidden.
  ''' </summary>
  Public Sub SetLLPView()
    If Me._Is_LLP Then
      lb_CH_MemberRefNo.Visible = False
      cb_DesignatedMember.Visible = True

      cb_LLPMemberStatCorp_DataChanged.Visible = True
      cb_LLPMemberStatCorp_Filed.Visible = True
      tb_LLPMemberStatCorp_DateFiled.Visible = True
      rb_Is_Director.Visible = False
      rb_Is_Secretary.Visible = False

      UiLinks.TabPages("UIShares").TabVisible = False
      tb_CH_MemberRefNo.Visible = False
      ' For a corporate member, the member-status filing controls move up to the service address
      ' row and the CAC fields are hidden.
      If Not Me._IsHuman Then
        'adjust screen to make Member Status control available for use....
        cb_LLPMemberStatCorp_DataChanged.Top = cb_ServiceAddress_DataChanged.Top
        cb_LLPMemberStatCorp_Filed.Top = cb_ServiceAddress_DataChanged.Top
        tb_LLPMemberStatCorp_DateFiled.Top = cb_ServiceAddress_DataChanged.Top
        lblCAC.Visible = False
        tb_CAC.Visible = False
        UiTabPerson.Text = "Corporate"
        lb_CompanyType.Visible = PersonKey = 0
        cboEntityType.Visible = PersonKey = 0
        UiLinks.TabPages("UIOfficer").TabVisible = (PersonKey <> 0)
        UiLinks.TabPages("UiCompaniesHouse").TabVisible = COSEC_License.Active AndAlso (OfficerKey <> 0) AndAlso (bFiled Or _HasCSJob)

        If PersonKey <> 0 Then
          ' A saved corporate member whose entity type is a charity gets the charity layout at
          ' fixed positions. Any other entity type gets the corporate layout.
          Select Case cboEntityType.Text.ToLower
            Case "charity incorporated", ("charity unincorporated"), ("charitable trust")
              UiTabPerson.Text = "Charity"
              cb_UseDefaultAuth.Text = "Use information from the Charity tab"
              pnlCharity.Visible = True
              pnlCharity.Top = 207
              PnlOfficer.Top = 152
              Me.PnlAuth.Top = 265

              SetNonCorporateCharityView()
              Me.tp_Address1.Text = "Principal Address"
            Case Else
              UiTabPerson.Text = "Corporate"
              cb_UseDefaultAuth.Text = "Use information from the Corporate tab"
              pnlCharity.Visible = False
              Me.PnlAuth.Top = 227
              PnlOfficer.Top = 162
              PnlCorp.Visible = True
              PnlCorp.BringToFront()
              gp_OfficerType.Visible = True
              lblCharityOfficerType.Visible = False
              cbo_CharityOfficerType.Visible = False
          End Select
        End If
        PnlShareholder.SendToBack()

        PnlOfficerChanges.Visible = HasCSJob
        ' A new record never shows the charity panel, and the officer panel needs an officer key.
        If PersonKey = 0 Then pnlCharity.Visible = False
        PnlOfficer.Visible = (OfficerKey <> 0)
        pnlBoth.Visible = False
        pnlCorpBoth.Visible = False

        tp_Practice.TabVisible = False
        Me.UiTabDistGroups.TabVisible = False

      Else
        ' For a human LLP member that is not in PSC mode, the charity officer dropdown is rebuilt
        ' from the client type. Clearing it first stops repeated calls from adding duplicate
        ' entries.
        UiLinks.TabPages("UIOfficer").TabVisible = (PersonKey <> 0)
        UiLinks.TabPages("UiCompaniesHouse").TabVisible = COSEC_License.Active AndAlso (OfficerKey <> 0) AndAlso (bFiled Or _HasCSJob)
        If PersonKey <> 0 AndAlso _MyMode <> Modes.PSC Then
          Select Case General_SelectedClient.Type.ToLower
            Case "charity incorporated"
              gp_OfficerType.Visible = False
              lblCharityOfficerType.Visible = True
              cbo_CharityOfficerType.Visible = True
              With cbo_CharityOfficerType.Items
                .Clear()
                .Add(Me.sDirector)
                .Add("Secretary")
                .Add("Trustee")
              End With
            Case ("charity unincorporated"), ("charitable trust")
              gp_OfficerType.Visible = False
              lblCharityOfficerType.Visible = True
              cbo_CharityOfficerType.Visible = True
              With cbo_CharityOfficerType.Items
                .Clear()
                .Add("Trustee")
              End With
            Case Else
              gp_OfficerType.Visible = True
              lblCharityOfficerType.Visible = False
              cbo_CharityOfficerType.Visible = False
          End Select
        End If

        tp_Practice.TabVisible = False
        Me.UiTabDistGroups.TabVisible = False
        pnlIndividual.Visible = True
        pnlBoth.Visible = False
        pnlCorpBoth.Visible = False
        PnlServiceAddress.SendToBack()
        pnlIndividual.BringToFront()

        PnlOfficerChanges.Visible = HasCSJob
        lbl_BusinessName.Visible = False
        tb_BusinessName.Visible = False
        lbl_BusinessName.Visible = False
        lb_Reference.Top = lbl_BusinessName.Top
        lb_CompanyType.Top = lbl_BusinessName.Top
        tb_Reference.Top = tb_BusinessName.Top
        cboEntityType.Top = tb_BusinessName.Top
        SetAuthPanel()
        ' Human LLP members get the partnership wording for the consent-to-act checkbox.
        cb_ConsentToAct.Text = "The partnership confirms the officer named has consented to act as a member of the partnership"
      End If

    Else
      lb_CH_MemberRefNo.Visible = False
      tb_CH_MemberRefNo.Visible = False
      cb_DesignatedMember.Visible = False

      cb_LLPMemberStatCorp_DataChanged.Visible = False
      cb_LLPMemberStatCorp_Filed.Visible = False
      tb_LLPMemberStatCorp_DateFiled.Visible = False
      rb_Is_Director.Visible = True
      rb_Is_Secretary.Visible = True
    End If
  End Sub

  ''' <summary>
  ''' Hides the six link tabs that depend on a saved record.
  ''' </summary>
  Public Sub HideNewTabs()
    With UiLinks
      .TabPages("UIOfficer").TabVisible = False
      .TabPages("UIShares").TabVisible = False
      .TabPages("UIAllRoles").TabVisible = False
      .TabPages("UICompaniesHouse").TabVisible = False
      .TabPages("UILink").TabVisible = False
      .TabPages("UiDocuments").TabVisible = False
    End With
  End Sub

  ''' <summary>
  ''' Adds one address row for _OfficerKey built from the service address fields. Each field is
  ''' trimmed, then cut to 50 characters (30 for county, 10 for postcode), so a 60-character first
  ''' line keeps only its first 50. Returns True on failure, matching Add_Officer's convention, and
  ''' rethrows exceptions unchanged.
  ''' </summary>
  Private Function Add_OtherAddress() As Boolean
    Dim ErrorStatus As Boolean = False
    Try

      Dim newAddress As CVCompanyAddressesRow = tbl_CVCompanyAddresses.NewRow
      newAddress.CompanyID = _OfficerKey
      newAddress.AddressTypeID = 2

      newAddress.Address1 = Strings.Left(tb_ServiceAdd1.Text.Trim, 50)
      newAddress.Address2 = Strings.Left(tb_ServiceAdd2.Text.Trim, 50)
      newAddress.PostTown = Strings.Left(tb_ServiceTown.Text.Trim, 50)
      newAddress.County = Strings.Left(tb_ServiceCounty.Text.Trim, 30)
      newAddress.Postcode = Strings.Left(tb_ServicePostcode.Text.Trim, 10)
      newAddress.Country = MServiceCountry.Value
      tbl_CVCompanyAddresses.Rows.Add(newAddress)
      ' The whole table is passed to the BLL, and any result other than 1 is treated as an error.
      If oCVCompanyAddressesBLL.Add(tbl_CVCompanyAddresses) <> 1 Then ErrorStatus = True

    Catch ex As Exception
      Throw
    End Try
    Return ErrorStatus
  End Function
  ''' <summary>
  ''' The service address is saved only after Add_Officer reports no error, and only when the "other
  ''' address" option is checked. Exceptions from either step reach the caller. The final error
  ''' status is not returned.
  ''' </summary>
  Private Sub CreateNewOfficer(Optional ByVal CreatePSCRow As Boolean = False)
    Dim ErrorStatus As Boolean = False
    Try
      ErrorStatus = Add_Officer(CreatePSCRow)
    Catch ex As Exception
      Throw
    End Try

    If Not ErrorStatus Then

      If rb_OtherAddress.Checked Then
        Try
          ErrorStatus = Add_OtherAddress()
        Catch ex As Exception
          Throw
        End Try
      End If

    End If


  End Sub

End Class
