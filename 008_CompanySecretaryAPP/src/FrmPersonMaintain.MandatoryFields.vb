' Marks required inputs on the person maintenance form and runs its address, tab, duplicate-check
' and field-validation behaviour. SetMandatoryControlColor tints either every required control or
' only the one picked by a Mandatory value. The service-address helpers copy residential values
' into the service fields, recolour them, or show the move-address group, depending on the chosen
' radio button. SetAddressDifference records which address source the stored data and the current
' selection each match. Ribbon tab changes go through SetForm, which swaps between a reports child
' form and the individual or corporate view. The form flags bLoading, bUpdate and bedit gate
' several handlers, so programmatic changes during loading do not trigger edits.
Imports ClientManager_BLL.Utility
Imports CompanySecretary_APP.CompaniesHouseAPI
Imports Janus.Windows.GridEX
Imports CompanySecretary_APP.Helpers
Imports System.ComponentModel.DataAnnotations

Partial Public Class FrmPersonMaintain
    Inherits System.Windows.Forms.Form

#Region "Mandatory Field"
    ''' <summary>
    ''' Sets mandatory fields color
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetMandatoryControlColor(Optional ByVal Ctrl As Mandatory = Mandatory.ALL)
        ' Every required control gets this same tint, whichever branch runs below.
        Dim oColor As Color = Color.FromArgb(255, 233, 227)

        ' Mandatory.ALL tints the whole required set at once; any other value falls to the Else
        ' branch, which tints only the matching control or address group.
        If Ctrl = Mandatory.ALL Then
#Region "ALL"
            'Title
            MTitle.BackColor = oColor


            'Gender
            cboGender.BackColor = oColor

            'forenames
            tb_Forenames.BackColor = oColor

            'surname
            tb_Surname.BackColor = oColor

            'Residential Address
            tb_Premise.BackColor = oColor           'Address1
            tb_Town.BackColor = oColor              'town
            MCountryCombo.BackColor = oColor        'Country

            'Registered
            tb_Premise2.BackColor = oColor          'Address2
            tb_Town2.BackColor = oColor             'Town
            MCountryCombo2.BackColor = oColor       'Country2

            'Other
            tb_Premise3.BackColor = oColor          'Address3
            tb_Town3.BackColor = oColor             'town
            MCountryCombo3.BackColor = oColor       'Country3

            'DOB
            tb_Dob.BackColor = oColor

            'Nationality

            If PMDebugNationality Then
                ' Only one nationality input is tinted: the combo when PMDebugNationality is set,
                ' otherwise the text box, matching the single-field branch further down.
                cbo_Nationality.BackColor = oColor
            Else
                tb_Nationality.BackColor = oColor
            End If

            'Occupation
            tb_DefaultOccupation.BackColor = oColor

            'RegistrationNo

            tb_RegistrationNo.BackColor = oColor

            'Appointment Date
            cDateAppointed.BackColor = oColor

            cc_PSCFrom.BackColor = oColor
#End Region
        Else

            If Ctrl = Mandatory.Title Then
                'Title
                MTitle.BackColor = oColor
            End If

            If Ctrl = Mandatory.Gender Then
                'Gender
                cboGender.BackColor = oColor
            End If


            If Ctrl = Mandatory.Forename Then
                'forenames
                tb_Forenames.BackColor = oColor
            End If

            If Ctrl = Mandatory.Surname Then
                'surname
                tb_Surname.BackColor = oColor
            End If


            ' ResidentialAddress is a group value: it tints premise, town and country of the first
            ' address set in one call, while Premise1, Town1 and Country1 each tint a single
            ' control.
            If Ctrl = Mandatory.Premise1 OrElse Ctrl = Mandatory.ResidentialAddress Then
                'Residential Address
                tb_Premise.BackColor = oColor           'Address1
            End If

            If Ctrl = Mandatory.Town1 OrElse Ctrl = Mandatory.ResidentialAddress Then
                tb_Town.BackColor = oColor              'town
            End If

            If Ctrl = Mandatory.Country1 OrElse Ctrl = Mandatory.ResidentialAddress Then
                MCountryCombo.BackColor = oColor        'Country
            End If


            ' The second address set has no group value here, so Premise2, Town2 and Country2 can
            ' only be tinted one at a time.
            If Ctrl = Mandatory.Premise2 Then
                'Registered
                tb_Premise2.BackColor = oColor          'Address2
            End If

            If Ctrl = Mandatory.Town2 Then
                tb_Town2.BackColor = oColor             'Town
            End If

            If Ctrl = Mandatory.Country2 Then
                MCountryCombo2.BackColor = oColor       'Country2
            End If

            ' RegisteredAddress tints the third set (tb_Premise3, tb_Town3, MCountryCombo3) as a
            ' group, in the same way ResidentialAddress tints the first set.
            If Ctrl = Mandatory.Premise3 OrElse Ctrl = Mandatory.RegisteredAddress Then
                'Other
                tb_Premise3.BackColor = oColor          'Address3
            End If
            If Ctrl = Mandatory.Town3 OrElse Ctrl = Mandatory.RegisteredAddress Then
                tb_Town3.BackColor = oColor             'town
            End If
            If Ctrl = Mandatory.Country3 OrElse Ctrl = Mandatory.RegisteredAddress Then
                MCountryCombo3.BackColor = oColor       'Country3
            End If


            If Ctrl = Mandatory.DateOfBirth Then
                'DOB
                tb_Dob.BackColor = oColor
            End If

            If Ctrl = Mandatory.Nationality Then
                If PMDebugNationality Then
                    cbo_Nationality.BackColor = oColor
                Else
                    tb_Nationality.BackColor = oColor
                End If

            End If

            If Ctrl = Mandatory.DefaultOccupation Then
                'Occupation
                tb_DefaultOccupation.BackColor = oColor
            End If

            If Ctrl = Mandatory.RegistrationNo Then
                'RegistrationNo
                tb_RegistrationNo.BackColor = oColor
            End If

            'Appointment Date
            If Ctrl = Mandatory.OfficerAppointed Then
                cDateAppointed.BackColor = oColor
            End If

        End If

        ' Sits outside the If/Else, so PSCAppointed is handled the same way in either branch;
        ' under ALL the control was already tinted above.
        If Ctrl = Mandatory.PSCAppointed Then
            cc_PSCFrom.BackColor = oColor
        End If


    End Sub

    ''' <summary>
    ''' Applies one background colour to all six service-address inputs, so callers can reset or
    ''' highlight the block together; SetRegisteredOfficeAddressDetail uses it with white.
    ''' </summary>
    Private Sub SetServiceAddressColorBG(ByVal clrBackgrd As Color)
        tb_ServiceAdd1.BackColor = clrBackgrd
        tb_ServiceAdd2.BackColor = clrBackgrd
        tb_ServiceTown.BackColor = clrBackgrd
        tb_ServiceCounty.BackColor = clrBackgrd
        tb_ServicePostcode.BackColor = clrBackgrd
        MServiceCountry.BackColor = clrBackgrd
    End Sub


    Private Sub SetResidentialAddressServiceDetail()

        SetOfficerServiceAddressRadioCHView(pOfficer, OfficerKey = 0)

        tb_ServiceAdd1.Text = tb_Premise.Text
        tb_ServiceAdd2.Text = tb_Street.Text
        tb_ServiceTown.Text = tb_Town.Text
        tb_ServiceCounty.Text = tb_County.Text
        tb_ServicePostcode.Text = tb_Postcode.Text
        ' Both SelectedItem and Value are copied so the service country combo matches the
        ' residential one in its item and in its bound value.
        MServiceCountry.SelectedItem = MCountryCombo.SelectedItem
        MServiceCountry.Value = MCountryCombo.Value

        ' For a downloaded record with a matching Companies House officer, the move-address group
        ' is hidden after the copy.
        If Is_Download AndAlso CHOfficerFound Then
            gp_MoveAddress.Visible = False
        End If


    End Sub

    Private Sub SetOtherAddressServiceDetail()

        ' The move-address group is shown only while the Other Address radio is checked and hidden
        ' for every other choice.
        If rb_OtherAddress.Checked Then
            gp_MoveAddress.Visible = True

        Else

            gp_MoveAddress.Visible = False

        End If


    End Sub

    ''' <summary>
    ''' bedit is raised only around CheckServiceAddress and reset afterwards, so edit-aware code
    ''' reached from that call treats the change as an edit. bDontDoRefetch is passed straight
    ''' through to it.
    ''' </summary>
    Private Sub SetRegisteredOfficeAddressDetail(Optional ByVal bDontDoRefetch As Boolean = False)

        SetDefaultRegOffice(False)

        ' White clears any mandatory tint left on the service fields, because the registered
        ' office supplies the service address.
        SetServiceAddressColorBG(Color.White)

        bedit = True

        CheckServiceAddress(bDontDoRefetch)

        bedit = False

    End Sub

    ''' <summary>
    ''' Checks Officer service address differences
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetAddressDifference()
        ' m_DLV records which source the saved addresses match. "res" maps to residential, "oth"
        ' to other, and any other result, including an empty one, falls back to registered.
        Select Case CompareAddressesForServiceRadio()

            Case "res"

                m_DLV = ServiceSameAsRes

            Case "oth"

                m_DLV = ServiceSameAsOth

            Case Else

                m_DLV = ServiceSameAsReg

        End Select


        ' m_CV records the source the user has currently chosen with the radio buttons. When
        ' neither residential nor other is checked, it defaults to registered, the same fallback
        ' m_DLV uses.
        If rb_ResidentailAddress.Checked Then
            m_CV = ServiceSameAsRes

        ElseIf rb_OtherAddress.Checked Then

            m_CV = ServiceSameAsOth

        Else

            m_CV = ServiceSameAsReg

        End If

    End Sub

    ''' <summary>
    ''' Handless the personal tab change
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub rib_Person_SelectedTabChanged(sender As System.Object, e As Janus.Windows.Ribbon.TabEventArgs) Handles rib_Person.SelectedTabChanged
        ' Tab changes raised while the form is still loading are ignored, so SetForm runs only for
        ' changes the user makes later.
        If bLoading = False Then
            ' On the first selection there is no previous tab, so an empty name is passed; this
            ' keeps LastTab.ToLower in SetForm from being called on Nothing.
            If Not e.PreviousTab Is Nothing Then
                SetForm(e.Tab.Name, e.PreviousTab.Name)
            Else
                SetForm(e.Tab.Name, "")
            End If
        End If


    End Sub

    Private Sub SetForm(ByVal ThisTab As String, ByVal LastTab As String)

        ' Tab names are compared in lower case, so "RibTab_Reports" and "ribtab_reports" both
        ' match.
        Dim sLastTab As String = LastTab.ToLower

        Select Case sLastTab
            ' Leaving the reports tab hides the reports child form and brings back UiLinks,
            ' undoing what entering that tab did.
            Case "ribtab_reports"
                MyReports.Visible = False
                UiLinks.Visible = True

        End Select

        Dim ThisTabKey As String = ThisTab.ToLower

        Select Case ThisTabKey

            Case "ribtab_reports"


                ' The reports form is created once and reused on later visits. Each visit
                ' re-points it at the selected client and shows it maximised as an MDI child with
                ' no window controls.
                If MyReports Is Nothing Then
                    MyReports = New frmReports
                End If
                UiLinks.Visible = False
                With MyReports
                    .SetClientReport(General_SelectedClient.RefNo)
                    .MdiParent = Me
                    .WindowState = FormWindowState.Maximized
                    .IsHuman = _IsHuman
                    .ShowClientBased = True
                    .MaximizeBox = False
                    .MinimizeBox = False
                    .ControlBox = False
                    .Show()
                End With


            ' Every tab other than reports goes through here. People get the individual view with
            ' focus on forenames, everyone else gets the corporate view, and the view is chosen by
            ' the selected tab's index.
            Case Else


                'Make sure you handle visibility of UILinks here
                If _IsHuman Then
                    SetIndividualview(rib_Person.SelectedTab.Index)
                    tb_Forenames.Select()
                Else
                    SetCorporateview(rib_Person.SelectedTab.Index)

                End If
                UiLinks.Visible = True

        End Select

    End Sub
#End Region

#Region "Find for Duplicates"

    Public Sub CheckForDuplicates()
        Try
            Dim dob As DateTime

            ' A missing or unparseable date of birth leaves dob as Nothing, which in VB is
            ' DateTime's default value rather than a null. For example, "31/02/2000" fails IsDate
            ' and is sent as that default.
            If String.IsNullOrEmpty(tb_Dob.Text) = False AndAlso IsDate(tb_Dob.Text) = True Then
                dob = tb_Dob.Text
            Else
                dob = Nothing
            End If

            ' The search keys depend on client type. Individuals are matched on forenames,
            ' surname, UTR, NINO and DOB; sole traders on business name, registration number and
            ' UTR; all other types on the client name, registration number and UTR.
            Select Case General_SelectedClient.Type.ToLower
                Case "individual"
                    dtDuplicates = oClientStoreBLL.FindDuplicates(General_SelectedClient.RefNo, tb_Forenames.Text, tb_Surname.Text, tb_UTR.Text, tb_NINO.Text, dob, General_SelectedClient.Type)
                Case "sole trader", "soletrader"
                    dtDuplicates = oClientStoreBLL.FindDuplicates(General_SelectedClient.RefNo, tb_BusinessName.Text, tb_RegistrationNo.Text, tb_UTR.Text, General_SelectedClient.Type)
                Case Else
                    dtDuplicates = oClientStoreBLL.FindDuplicates(General_SelectedClient.RefNo, General_SelectedClient.ClientName, tb_RegistrationNo.Text, tb_UTR.Text, General_SelectedClient.Type)
            End Select


            ' The grid's Move column is shown only when duplicates exist and the current client
            ' has services. With no duplicates, no services, or any exception, it stays hidden.
            If Not dtDuplicates Is Nothing AndAlso dtDuplicates.Rows.Count > 0 Then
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
            ' Errors are shown to the user rather than rethrown, after the Move column has been
            ' hidden.
            MsgBox("An error has occured." & vbNewLine & vbNewLine & ex.Message, MsgBoxStyle.Critical, "Check For Duplicates")

        End Try

    End Sub




#End Region

    Private Sub PopulateEntityTypes()

        ' People can only be Individual or Sole Trader, and both combos are cleared first so
        ' repeated calls do not duplicate entries.
        If _IsHuman Then
            With cboEntityType

                .Items.Clear()
                .Items.Add("Individual")
                .Items.Add("Sole Trader")

            End With

            With dd_CompanyType
                .Items.Clear()
                .Items.Add("Individual")
                .Items.Add("Sole Trader")
            End With
        Else
            With cboEntityType.Items
                .Add("Private Company Limited by Shares")
                .Add("Private Company Limited by Guarantee (no share cap)")
                .Add("PLC")
                .Add("Private Company Limited by Shares (Exempt)")
                .Add("Private Company Limited by Guarantee (Exempt)")
                .Add("Private Unlimited Company with Share Capital")
                .Add("Charity Incorporated")

                ' Every mode offers LLP (an LLP client can be a shareholder or officer); PSC mode leaves
                ' out the unincorporated, trust, partnership and other types. dd_CompanyType always gets the full list.
                .Add("LLP")
                If MyMode <> Modes.PSC Then
                    .Add("Charity Unincorporated")
                    .Add("Charitable trust")
                    .Add("Trust")
                    .Add("Partnership")
                    .Add("Other")
                End If

            End With

            With dd_CompanyType.Items
                .Add("Private Company Limited by Shares")
                .Add("Private Company Limited by Guarantee (no share cap)")
                .Add("PLC")
                .Add("Private Company Limited by Shares (Exempt)")
                .Add("Private Company Limited by Guarantee (Exempt)")
                .Add("Private Unlimited Company with Share Capital")
                .Add("Charity Incorporated")
                .Add("Charity Unincorporated")
                .Add("Charitable trust")
                .Add("Trust")
                .Add("Partnership")
                .Add("Other")
            End With
        End If


    End Sub

    Private Sub PopulateCharityOfficerTypes()

        ' Charity Incorporated offers four officer roles, including the director label held in
        ' sDirector and PSC. Unincorporated charities and charitable trusts offer only Trustee.
        ' Any other client type leaves the list as it is.
        Select Case General_SelectedClient.Type.ToLower

            Case "charity incorporated"

                With cbo_CharityOfficerType.Items

                    .Clear()
                    .Add(sDirector)  'New for CIO
                    .Add("Secretary")
                    .Add("Trustee")
                    .Add("PSC")  'New for CIO

                End With

            Case "charity unincorporated", "charitable trust"

                With cbo_CharityOfficerType.Items

                    .Clear()
                    .Add("Trustee")

                End With

        End Select


    End Sub

    Private Sub cbo_PSCStatus_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cbo_PSCStatus.SelectedIndexChanged

        ' Status changes made while loading or during an update are ignored. A user change sets
        ' bedit before the status is checked against the stored organisation values.
        If bLoading = False AndAlso bUpdate = False Then
            bedit = True
            CheckPSCStatusAgainstOrgValue()
        End If


    End Sub

    Private Sub ValidatePSCServiceAddr1Field()

        ' Runs only when an edit is flagged, and clears the flag afterwards, so one edit triggers
        ' the comparison only once.
        If bedit Then
            Service1PSCchanges()
            bedit = False
        End If


    End Sub

    Public Sub Service1PSCchanges()

        ' With no original organisation row nothing is compared, and neither UpdateServicecheck
        ' nor ClearServiceOffice runs.
        If cOrgRow Is Nothing = False Then
            Dim bUpdated As Boolean

            ' A null stored value counts as changed only if the trimmed box is non-blank.
            ' Otherwise the stored text is compared with the trimmed box, so "1 High St " against
            ' "1 High St" is treated as unchanged.
            If cOrgRow.IsServiceAdd1Null Then
                If tb_ServiceAdd1PSC.Text.Trim <> String.Empty Then
                    bUpdated = True
                End If
            Else
                If Not cOrgRow.ServiceAdd1 = tb_ServiceAdd1PSC.Text.Trim Then
                    bUpdated = True
                End If
            End If


            If bUpdated Then
                UpdateServicecheck(True, True, False)
            Else

                ClearServiceOffice()

            End If


        End If

    End Sub

    Private Sub SetStatusLabelText(ByVal sText As String, Optional ByVal Append As Boolean = False, Optional ByVal Seperator As String = " ", Optional ByVal TheColor As Color = Nothing)
        ' When appending to existing text, a full stop is added first if one is missing. For
        ' example, "Saved" plus "Done" becomes "Saved. Done", while appending to an empty panel
        ' just sets the text.
        If Append AndAlso pnlStatus.Text.Length > 0 Then
            If Not pnlStatus.Text.EndsWith(".") Then
                pnlStatus.Text += "."
            End If
            pnlStatus.Text += Seperator & sText

        Else
            pnlStatus.Text = sText
        End If

        ' The default TheColor is Nothing, which for Color is Color.Empty; that case and an
        ' explicit Color.Empty both reset the text to black.
        If TheColor <> Nothing Then
            pnlStatus.ForegroundStyle.ForeColor = TheColor
        Else
            pnlStatus.ForegroundStyle.ForeColor = Color.Black
        End If

        ' The status bar is refreshed straight away, so the message appears even during long work
        ' on the UI thread.
        ribSBPerson.Refresh()
    End Sub

    Private Sub grdGroupsAndSubGroups_EditingCell(ByVal sender As System.Object, ByVal e As Janus.Windows.GridEX.EditingCellEventArgs) Handles grdGroupsAndSubGroups.EditingCell
        oParentGrpItem = Nothing

        ' For the subgroup checkbox column, the parent group item is looked up from the current
        ' row's parent. When the subgroup's value before the edit is False and the parent is
        ' unchecked, the parent is checked.
        If e.Column.Key = "checkedsubgroup" Then
            oParentGrpItem = DirectCast(grdGroupsAndSubGroups.CurrentRow.Parent.DataRow, ClientManager_BLL.ClsDistributionGroupItems)

            If Not oParentGrpItem Is Nothing AndAlso e.Value = False AndAlso oParentGrpItem.Checked = False Then
                oParentGrpItem.Checked = True
            End If
        End If

    End Sub

    Private Sub UiPractice_SelectedTabChanged(ByVal sender As System.Object, ByVal e As Janus.Windows.UI.Tab.TabEventArgs) Handles UiPractice.SelectedTabChanged
        ' Opening the distribution groups tab expands every record and then collapses them, so the
        ' hierarchy is collapsed each time the tab is shown.
        If UiPractice.SelectedTab.Key.ToLower = "uitabdistgroups" Then
            grdGroupsAndSubGroups.ExpandRecords()
            grdGroupsAndSubGroups.CollapseRecords()
        End If
    End Sub

    Private Sub cboStatus_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboStatus.SelectedIndexChanged

    End Sub

    Private Sub cbo_Nationality_Validated(sender As System.Object, e As System.EventArgs) Handles cbo_Nationality.Validated
        ErrorProvider1.SetError(cbo_Nationality, "")

    End Sub
    Private Sub cbo_Nationality_Validating(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles cbo_Nationality.Validating

        ' A failed nationality check cancels validation, which keeps focus in the combo; the
        ' Validated handler clears the error once the value passes.
        If Not IsNationalityValid(cbo_Nationality.Text) Then
            e.Cancel = True
        End If

    End Sub

    Private Sub PnlAuth_Paint(sender As System.Object, e As System.Windows.Forms.PaintEventArgs) Handles PnlAuth.Paint

    End Sub

    Private Sub pnlBoth_Paint(sender As System.Object, e As System.Windows.Forms.PaintEventArgs) Handles pnlBoth.Paint

    End Sub

    Private Sub pnlBoth_StyleChanged(sender As System.Object, e As System.EventArgs) Handles pnlBoth.StyleChanged

    End Sub

    Private Sub cbo_Nationality_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cbo_Nationality.SelectedIndexChanged
        NationalityChanges()
    End Sub

    Private Sub UpdateRegisteredNumberFieldLength()

        ' Or evaluates both sides. A British registration or an empty place of registration allows
        ' 8 characters and ticks the visibility box; any other place allows 10 and clears it.
        If IsBritishRegistered() = True Or tb_PlaceOfRegistration.Text.Length = 0 Then
            tb_RegistrationNo.MaxLength = 8
            cb_VisibleToClientManager.Checked = True
        Else
            tb_RegistrationNo.MaxLength = 10
            cb_VisibleToClientManager.Checked = False
        End If


    End Sub

    Private Sub cb_VisibleToClientManager_CheckStateChanged(sender As System.Object, e As System.EventArgs) Handles cb_VisibleToClientManager.CheckStateChanged


    End Sub

    Private Sub tb_PlaceOfRegistration_Validated(sender As System.Object, e As System.EventArgs) Handles tb_PlaceOfRegistration.Validated
        ErrorProvider1.SetError(tb_PlaceOfRegistration, "")
    End Sub


    Private Sub tb_Reference_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tb_Reference.Validated
        ErrorProvider1.SetError(tb_Reference, "")
    End Sub
    Private Sub tb_Reference_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles tb_Reference.Validating

        ' The Client ID may be up to 15 characters: 15 passes, and 16 cancels validation and shows
        ' the error. An empty reference is not checked.
        If String.IsNullOrEmpty(tb_Reference.Text) = False AndAlso tb_Reference.Text.Length > 15 Then
            e.Cancel = True
            ErrorProvider1.SetError(tb_Reference, "The Client ID must not be greater than 15 characters")
            Exit Sub
        End If

    End Sub

    Private Sub DisplayTheOpenspaceButtons()

        ' Only the first client-store row is checked, and nothing is changed when the table is
        ' missing or empty.
        If Not tbl_ClientStore Is Nothing AndAlso tbl_ClientStore.Rows.Count > 0 Then

            ' With no Openspace username, the text box is widened to 264 and the reset button is
            ' hidden. With one, the box is narrowed to 229, and the select and reset buttons sit
            ' side by side on the same row at x 357 and 385.
            If tbl_ClientStore(0).IsOpenspaceUsernameNull OrElse tbl_ClientStore(0).OpenspaceUsername = "" Then

                tb_OSUsername.Width = 264
                btn_SelectOpenSpaceClient.Location = New Point(385, 288)
                btn_ResetOpenspaceClient.Location = New Point(385, 315)
                btn_ResetOpenspaceClient.Visible = False

            Else

                tb_OSUsername.Width = 229
                btn_SelectOpenSpaceClient.Location = New Point(357, 288)
                btn_ResetOpenspaceClient.Location = New Point(385, 288)

                btn_ResetOpenspaceClient.Visible = True

            End If


        End If


    End Sub

    Private Sub btn_ResetOpenspaceClient_Click(sender As System.Object, e As System.EventArgs) Handles btn_ResetOpenspaceClient.Click
        ' The Openspace link is reset for the selected client first, and the displayed details are
        ' then reloaded to show the reset state.
        ClientManager_BLL.clsSystemManager.ResetOpenspaceClient(General_SelectedClient.RefNo)
        RefreshOpenspaceDetail()
    End Sub

End Class
