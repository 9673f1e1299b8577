' Handles the person maintenance form's ribbon commands for 64-8 submissions, printing and
' reports, and manages its OpenSpace link, the consent-to-act wording, the charity panel layout
' and the PSC (person with significant control) conditions view. Each 64-8 command builds a
' CHOutput_64_8Details with Create64_8Class for one tax type and submission type, then passes it
' to one of the Display64_8 methods. The OpenSpace commands need PMShowOpenspace and a saved
' record (PersonKey not 0), and then RefreshOpenspaceDetail copies the stored OpenSpace details
' into tbl_ClientStore, tbl_Contact and the form controls. In the PSC section the shared bLoading
' flag stops handlers from re-entering while PopulateConditions rebinds the condition combos, the
' statuses and the withdrawal reasons.
Imports ClientManager_BLL
Imports ClientManager_BLL.DownloadDifference
Imports ClientManager_BLL.Utility
Imports CompanySecretary_APP.CHOutput
Imports Janus.Windows.GridEX

Imports ClientManager_DAL
Imports CompanySecretary_APP.General

Partial Public Class FrmPersonMaintain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Checks every submission on record before re-requesting CIS authorisation. An activated one
    ''' asks the user to confirm, a submitted one opens the form directly, and with neither the user
    ''' gets a warning instead.
    ''' </summary>
    Private Sub ddc_CISReAuthorise_Click(ByVal sender As System.Object, ByVal e As Janus.Windows.Ribbon.CommandEventArgs) Handles ddc_CISReAuthorise.Click
        Dim pCISForm As CHOutput_64_8Details = Create64_8Class(R64_8Types.CIS, SubmissionType.Authorisation)
        Dim bAuthCodeFound, bAlreadyHasActivatedClient As Boolean
        Dim sAuthCode As String
        With pCISForm
            ' Both flags only move from False to True, so one matching submission is enough. If
            ' several activated, not-deactivated CIS submissions exist, sAuthCode keeps the code
            ' of the last one in the list.
            For Each r64 As R64_8Submission In .GetAllSubmissions

                If r64.Type = R64_8Types.CIS And r64.HasSubmitted Then bAuthCodeFound = True

                If r64.Type = R64_8Types.CIS And r64.HasActivated AndAlso Not r64.HasDeActivated Then
                    bAlreadyHasActivatedClient = True
                    sAuthCode = r64.AuthorisationCode
                End If

            Next
        End With

        ' Activation wins over a plain submission: a client with an active code always gets the
        ' Yes/No prompt, even when a submitted entry was also found.
        If bAlreadyHasActivatedClient Then
            If MessageBox.Show("Our records show that the client already has a 64-8 authorisation code " & sAuthCode & _
                                ". Do you wish to re-request authorisation?", "64-8 Submission Query", _
                               MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then

                Display64_8AuthorisationForm(pCISForm, "Re-issue Request Authorisation")
            End If

        Else
            If bAuthCodeFound Then
                Display64_8AuthorisationForm(pCISForm, "Re-issue Request Authorisation")
            Else
                MessageBox.Show("Our records show that the client does not have an exisiting Authorisation ID. Try requesting authorisation. ", "64-8 Re-Authorisation Problem", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Activation and deactivation go through their own display methods rather than the
    ''' authorisation form used by the re-authorise and status commands.
    ''' </summary>
    Private Sub ddc_CISActivate_Click(ByVal sender As System.Object, ByVal e As Janus.Windows.Ribbon.CommandEventArgs) Handles ddc_CISActivate.Click

        Dim pCISForm As CHOutput_64_8Details = Create64_8Class(R64_8Types.CIS, SubmissionType.Activation)

        Display64_8ActivationForm(pCISForm)


    End Sub

    Private Sub ddc_CISDeActivate_Click(ByVal sender As System.Object, ByVal e As Janus.Windows.Ribbon.CommandEventArgs) Handles ddc_CISDeActivate.Click
        Dim pCISForm As CHOutput_64_8Details = Create64_8Class(R64_8Types.CIS, SubmissionType.DeActivation)

        Display64_8SubmitForm(pCISForm)
    End Sub

    ''' <summary>
    ''' The SA, PAYE and CIS status commands differ only in the tax type passed to Create64_8Class;
    ''' all three open the authorisation form titled "Status Request".
    ''' </summary>
    Private Sub ddc_SA_Status_Click(ByVal sender As System.Object, ByVal e As Janus.Windows.Ribbon.CommandEventArgs) Handles ddc_SA_Status.Click

        Dim pCISForm As CHOutput_64_8Details = Create64_8Class(R64_8Types.SA, SubmissionType.StatusRequest)

        Display64_8AuthorisationForm(pCISForm, "Status Request")

    End Sub

    Private Sub ddc_PAYEStatus_Click(ByVal sender As System.Object, ByVal e As Janus.Windows.Ribbon.CommandEventArgs) Handles ddc_PAYEStatus.Click
        Dim pCISForm As CHOutput_64_8Details = Create64_8Class(R64_8Types.PAYE, SubmissionType.StatusRequest)

        Display64_8AuthorisationForm(pCISForm, "Status Request")
    End Sub

    Private Sub ddc_CISStatus_Click(ByVal sender As System.Object, ByVal e As Janus.Windows.Ribbon.CommandEventArgs) Handles ddc_CISStatus.Click
        Dim pCISForm As CHOutput_64_8Details = Create64_8Class(R64_8Types.CIS, SubmissionType.StatusRequest)

        Display64_8AuthorisationForm(pCISForm, "Status Request")
    End Sub
    ''' <summary>
    ''' Builds the print form from the top presenter record, used as the agency, and from the
    ''' selected client's details, looked up by RefNo. The form is disposed once the modal dialog
    ''' closes.
    ''' </summary>
    Private Sub ddc_PrintForm_Click(ByVal sender As System.Object, ByVal e As Janus.Windows.Ribbon.CommandEventArgs) Handles ddc_PrintForm.Click

        Dim m As New frm_PrintR64_8()
        Dim c As IClient
        Dim p As Presenter_BO
        p = (New Presenter_BLL).bo_GetTop
        c = fCompanySecretary.GetClientDetail(General_SelectedClient.RefNo)
        m.AgencyDetail = p
        m.ClientDetail = c
        m.ShowDialog()
        m.Dispose()

    End Sub

    ''' <summary>
    ''' Loads the fixed legislation choices and selects "Not Registered" by default. Value and
    ''' display both use the "Country" member, so the stored value is the text shown.
    ''' </summary>
    Private Sub PopulateLegislation()

        With Me.cboCountryOfLegislation
            With .DropDownList
                .ClearItems()
                .AddItem("Not Registered")
                .AddItem("England and Wales")
                .AddItem("Scotland")
                .AddItem("Cross border")
            End With
            .ValueMember = "Country"
            .DisplayMember = "Country"
            .Value = "Not Registered"
        End With
    End Sub

    ''' <summary>
    ''' Applies only when the entity type text, ignoring case, is not "charity incorporated".
    ''' Nothing moves for an incorporated charity.
    ''' </summary>
    Private Sub SetNonCorporateCharityView()
        'Only show the company legisaltion details if charity is setup as an incorporated charity.
        If cboEntityType.Text.ToLower <> "charity incorporated" Then
            Me.PnlCorp.Visible = False
            ' The hidden corporate panel's place is taken by the charity panel. Each later panel
            ' is stacked 10 pixels below the one above. For example, with the charity panel at Top
            ' 20 and Height 100, the officer panel lands at 130.
            Me.pnlCharity.Top = PnlCorp.Top

            PnlOfficer.Top = Me.pnlCharity.Top + Me.pnlCharity.Height + 10
            PnlAuth.Top = Me.PnlOfficer.Top + Me.PnlOfficer.Height + 10
            SetAuthPanel()
            Me.tp_Address3.TabVisible = False

        End If
    End Sub

    ''' <summary>
    ''' Decides whether the consent-to-act checkbox is shown, then places it and refreshes its
    ''' wording.
    ''' </summary>
    Private Sub SetAuthPanel()
        Dim bShow As Boolean = False
        'If client is a CH Filing client then show the Filing Auth details.
        Dim bShowCHFilingAuth As Boolean = modServices.IsCHFilingType(General_SelectedClient.Type)

        ' bShow stays False here, so both If expressions give False and the authorisation panel
        ' and group are hidden whatever the filing type.
        PnlAuth.Visible = If(bShow, bShowCHFilingAuth, bShow)
        gp_Auth.Visible = If(bShow, bShowCHFilingAuth, bShow)
        cb_ConsentToAct.Visible = bShowCHFilingAuth


        ' For CH filing clients the checkbox takes the top of the hidden authorisation group;
        ' otherwise it is aligned with the officer names panel.
        If bShowCHFilingAuth Then
            cb_ConsentToAct.Top = gp_Auth.Top
        Else
            cb_ConsentToAct.Top = PnlOfficerNames.Top
        End If

        SetConsentToActLabelText()
    End Sub

    ''' <summary>
    ''' Opens the client's OpenSpace log only in ALLROLES mode, then reloads the OpenSpace details
    ''' because they may have changed in that window. An unsaved record gets a prompt to save, and
    ''' an unregistered install gets the unregistered notice.
    ''' </summary>
    Private Sub rbtn_Openspace_Click(ByVal sender As System.Object, ByVal e As Janus.Windows.Ribbon.CommandEventArgs) Handles rbtn_Openspace.Click
        'Show the client in OpenSpace
        If PMShowOpenspace Then
            If PersonKey <> 0 Then
                If MyMode = Modes.ALLROLES Then
                    Me.Cursor = Cursors.WaitCursor
                    ' The last argument is the inverse of the current user's OpenSpace credential
                    ' check, so it is True when the stored credentials are not valid.
                    clsSystemManager.ShowClientOpenspaceLog(Application.ExecutablePath, General_SelectedClient.RefNo, _
                                               General_SelectedClient.RepID, Not ClsUser.SystemUser.OpenspaceCredentialsValid)
                    RefreshOpenspaceDetail()
                    Me.Cursor = Cursors.Default
                End If
            Else
                MsgBox("Please save the client before selecting the client from OpenSpace", MsgBoxStyle.Information, "Save Changes")
            End If
        Else
            ShowOpenspaceunregsitered()
        End If
    End Sub

    ''' <summary>
    ''' Reads the OpenSpace user details for PersonKey and writes them to the first client store
    ''' row, the first contact row and the OpenSpace controls, then updates the OpenSpace buttons.
    ''' </summary>
    Private Function RefreshOpenspaceDetail() As Boolean
        Dim sOpenspaceUsername As String
        Dim bOpenspaceAccess As Boolean
        Dim sOpenspaceCommunicationPreference As String
        Dim sClientCompanyGUID As String
        clsSystemManager.GetOpenspaceUserDetail(PersonKey, sOpenspaceUsername, bOpenspaceAccess, sOpenspaceCommunicationPreference, sClientCompanyGUID)

        ' The store row is written only when the table exists and has at least one row, so an
        ' empty table leaves the data untouched while the controls below are still set.
        If Not tbl_ClientStore Is Nothing AndAlso tbl_ClientStore.Rows.Count > 0 AndAlso Not tbl_ClientStore(0) Is Nothing Then
            tbl_ClientStore(0).OpenspaceUsername = sOpenspaceUsername
            tbl_ClientStore(0).ClientCompanyGUID = sClientCompanyGUID
            tbl_ClientStore(0).ClientConsentGiven = bOpenspaceAccess
        End If

        If Not tbl_Contact Is Nothing AndAlso Not tbl_Contact(0) Is Nothing Then
            tbl_Contact(0).communication_preference = sOpenspaceCommunicationPreference
        End If

        tb_OSUsername.Text = sOpenspaceUsername
        ' The Tag properties keep the loaded GUID and communication preference next to the
        ' displayed values.
        tb_OSUsername.Tag = sClientCompanyGUID
        cb_ConsentGiven.Checked = bOpenspaceAccess

        cbo_CommPreference.SelectedValue = sOpenspaceCommunicationPreference
        cbo_CommPreference.Tag = sOpenspaceCommunicationPreference

        DisplayTheOpenspaceButtons()
    End Function

    ''' <summary>
    ''' Builds the consent-to-act statement. Any client type starting with "charit", ignoring case,
    ''' uses the charity officer type, lower-cased and trimmed. For example "Trustee " gives
    ''' "...consented to act as a trustee of the company." Other types say director when the
    ''' director option is checked, and secretary otherwise.
    ''' </summary>
    Private Sub SetConsentToActLabelText()
        Dim sText As String = String.Empty
        If Not General_SelectedClient.Type.ToLower.StartsWith("charit") Then
            sText = "The company confirms the officer named has consented to act as a director of the company."
            If Not Me.rb_Is_Director.Checked Then
                sText = "The company confirms the officer named has consented to act as a secretary of the company."
            End If
        Else
            sText = "The company confirms the officer named has consented to act as a " & cbo_CharityOfficerType.Text.ToLower.Trim & " of the company."
        End If
        cb_ConsentToAct.Text = sText

    End Sub


    ''' <summary>
    ''' The director and secretary options and the charity officer type all feed the statement, so
    ''' each change rebuilds it.
    ''' </summary>
    Private Sub rb_Is_Director_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rb_Is_Director.Click
        SetConsentToActLabelText()
    End Sub

    Private Sub rb_Is_Secretary_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rb_Is_Secretary.Click
        SetConsentToActLabelText()
    End Sub

    Private Sub cbo_CharityOfficerType_SelectedItemChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbo_CharityOfficerType.SelectedItemChanged
        SetConsentToActLabelText()
    End Sub

    ''' <summary>
    ''' Lets the user pick the matching OpenSpace client for this saved person, and reloads the
    ''' OpenSpace details only when the list call returns True. The combined name is trimmed, so an
    ''' empty forename with surname "Smith" is passed as "Smith".
    ''' </summary>
    Private Sub btn_SelectOpenSpaceClient_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_SelectOpenSpaceClient.Click
        Dim sOfficerName As String
        sOfficerName = tb_Forenames.Text & " " & tb_Surname.Text
        sOfficerName = sOfficerName.Trim
        If PMShowOpenspace Then

            If PersonKey <> 0 Then
                'Select the client from openspace to save the OpenspaceID to the client record.
                If clsSystemManager.ShowOpenspaceClientList(Application.ExecutablePath, 0, PersonKey, _
                                                            General_SelectedClient.RepID, _
                                                            sOfficerName, _
                                                            tb_Forenames.Text, _
                                                            tb_Surname.Text, _
                                                            tb_Reference.Text, _
                                                            tb_EmailAddress.Text) Then
                    RefreshOpenspaceDetail()
                End If
            Else
                MsgBox("Please save the client before selecting the client from OpenSpace", MsgBoxStyle.Information, "Save Changes")
            End If
        Else
            ShowOpenspaceunregsitered()
        End If
    End Sub

    ''' <summary>
    ''' Only record rows are formatted. A cell whose OpenSpace value is exactly "SEND" shows as an
    ''' image; any other value, in any other case, shows as text.
    ''' </summary>
    Private Sub GrdDocuments_FormattingRow(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.RowLoadEventArgs) Handles GrdDocuments.FormattingRow
        If e.Row.RowType = RowType.Record Then

            'Code to put the send as an image.
            If e.Row.Cells("OpenSpace").Value = "SEND" Then
                e.Row.Cells("OpenSpace").CellDisplayType = ColumnType.Image
            Else
                e.Row.Cells("OpenSpace").CellDisplayType = ColumnType.Text
            End If

        End If

    End Sub

    ''' <summary>
    ''' Runs only during a Companies House download comparison, after loading has finished, when a
    ''' CH officer was found and has a non-empty title. The CH title is then shown against the title
    ''' control through the tooltip.
    ''' </summary>
    Private Sub MTitle_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MTitle.ValueChanged



        If Not bLoading AndAlso Is_Download AndAlso CHOfficerFound AndAlso _pOfficer IsNot Nothing AndAlso _pOfficer.OfficerTitle <> "" Then

            DownloadView.Set_CHView(MTitle, ToolTip1, _pOfficer.OfficerTitle, False, False, 0, Nothing)

        End If
    End Sub

    ''' <summary>
    ''' Double-clicking an allocated row does the same as pressing the Edit ribbon button.
    ''' </summary>
    Private Sub GrdAllocated_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GrdAllocated.DoubleClick
        rbtn_Edit.InvokeOnClick()
    End Sub


    ''' <summary>
    ''' Opens the client reports window sized to the primary screen, with the client name appended
    ''' to its title.
    ''' </summary>
    Private Sub rbtn_ClientReports_Click(ByVal sender As System.Object, ByVal e As Janus.Windows.Ribbon.CommandEventArgs) Handles rbtn_ClientReports.Click
        Dim m_Rep As New frmReports With {.WindowState = FormWindowState.Normal, .MaximizeBox = True, .MinimizeBox = True, .StartPosition = FormStartPosition.CenterScreen}

        m_Rep.SetClientReport(General_SelectedClient.RefNo)
        m_Rep.Size = Screen.PrimaryScreen.Bounds.Size

        m_Rep.SelectedClientID = tb_Reference.Text
        With m_Rep
            m_Rep.Text = .Text & General_SelectedClient.ClientName

            ' Reports treat the client as human only when the form's human flag is set and the
            ' entity type is not a CH filing type. PSC reports are always off from this path.
            m_Rep.IsHuman = Me._IsHuman And Not IsCHFilingType(EntityType)
            m_Rep.HasPSCs = False

            m_Rep.ShowDialog()
            m_Rep.Dispose()
        End With

    End Sub

    ''' <summary>
    ''' Sets the PSC tab layout. In PSC mode the officer tab is hidden. In other modes it is changed
    ''' only when both PSC and officer keys are set: hidden in shareholder mode and shown otherwise.
    ''' </summary>
    Private Sub SetPSCView()

        Select Case _MyMode
            Case Modes.PSC
                Me.UiLinks.TabPages("UIOfficer").TabVisible = False
            Case Else
                If Me.PSCKey <> 0 AndAlso OfficerKey <> 0 Then
                    Select Case _MyMode
                        Case Modes.SHAREHOLDER
                            Me.UiLinks.TabPages("UIOfficer").TabVisible = False
                        Case Else
                            Me.UiLinks.TabPages("UIOfficer").TabVisible = True
                    End Select
                End If
        End Select

        ' Service address fields apply only to human PSCs. For other PSCs the nature-of-control
        ' status controls move up into the rows the hidden service address status controls used,
        ' but only while the status tab is visible.
        If _IsHuman Then
            gp_ServiceAddressPSC.Visible = True
            PnlServiceAddressPSC.Visible = True
        Else
            gp_ServiceAddressPSC.Visible = False
            PnlServiceAddressPSC.Visible = False

            If UiStatus.TabVisible Then
                cb_Nature_DataChanged.Top = cb_ServiceAddress_DataChangedPSC.Top
                cb_Nature_Filed.Top = cb_ServiceAddress_FiledPSC.Top
                tb_Nature_DateFiled.Top = tb_ServiceAddress_DateFiledPSC.Top

                cb_ServiceAddress_DataChangedPSC.Visible = False
                cb_ServiceAddress_FiledPSC.Visible = False
                tb_ServiceAddress_DateFiledPSC.Visible = False
            End If

        End If

        ' Condition headings and texts come from separate company and LLP resource strings.
        If Not Is_LLP Then
            lblConditionHeader1.Text = My.Resources.PSC.Company_Con_1
            lblConditionHeader2.Text = My.Resources.PSC.Company_Con_2
            cb_Condition3.Text = My.Resources.PSC.Company_Con_3
            cb_Condition4.Text = My.Resources.PSC.Company_Con_4
        Else
            lblConditionHeader1.Text = My.Resources.PSC.LLP_Con_1
            lblConditionHeader2.Text = My.Resources.PSC.LLP_Con_2
            cb_Condition3.Text = My.Resources.PSC.LLP_Con_3
            cb_Condition4.Text = My.Resources.PSC.LLP_Con_4
        End If

        Dim currentPSCKey As Long = If(_MyMode = Modes.PSC, OfficerKey, PSCKey)

        ' The withdrawal group can show only when PMDebugWithdrawal is on, a last restriction
        ' reference exists and the PSC status value is not 4; in every other case it is hidden.
        If PMDebugWithdrawal Then
            ShowWithdrawalGrouping(m_LastRestrictionRefNo <> 0 _
                                   AndAlso cbo_PSCStatus.SelectedValue <> 4)
        Else
            ShowWithdrawalGrouping(False)
        End If

        SetConditionOneEnabledByCompanyType()

    End Sub

    ''' <summary>
    ''' Showing the restrictions group pushes the conditions group down to a fixed Top of 138.
    ''' Hiding it moves the conditions group up into the restrictions group's place.
    ''' </summary>
    Private Sub ShowWithdrawalGrouping(ByVal pShow As Boolean)

        If pShow Then
            gb_Conditions.Top = 138
        Else

            gb_Conditions.Top = gb_Restrictions.Top

        End If

        gb_Restrictions.Visible = pShow

    End Sub

    ''' <summary>
    ''' Setting bLoading first stops this handler and the trust-or-firm handler from running again
    ''' while SelectedIndex is changed below. PopulateConditions then runs once, and Setedit runs
    ''' after the flag is cleared.
    ''' </summary>
    Private Sub cb_PSCFor_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cb_PSCFor.CheckStateChanged
        If Not bLoading Then

            bLoading = True

            lbl_TrustOrFirm.Visible = cb_PSCFor.Checked
            cbo_TrustOrFirm.Visible = cb_PSCFor.Checked

            ' With a download loaded, the change is recorded as a download difference comparing
            ' the new representation with the one Companies House gave.
            If Is_Download AndAlso PSCDownload IsNot Nothing Then

                Dim odd As ClientManager_BLL.DownloadDifference
                Dim bIsNonCHVerifiableEntry As Boolean = False

                Dim sNewPSCRepresenting As String
                If cb_PSCFor.Checked Then
                    ' Checking the box with nothing chosen selects the first item. Index 1 maps to
                    ' "A trust" and every other index to "A firm".
                    If cbo_TrustOrFirm.SelectedIndex < 0 Then
                        cbo_TrustOrFirm.SelectedIndex = 0
                    End If

                    Select Case cbo_TrustOrFirm.SelectedIndex
                        Case 1
                            sNewPSCRepresenting = "A trust"
                        Case Else
                            sNewPSCRepresenting = "A firm"
                    End Select
                Else
                    sNewPSCRepresenting = String.Empty
                End If

                Dim sPrevPSCRepresenting As String
                ' NzLong is used as a test, so only a non-zero Condition5 counts. Here 2 means "A
                ' trust" and any other non-zero value means "A firm"; a null or zero value gives
                ' an empty string.
                If PSCDownload("Condition5") IsNot Nothing AndAlso NzLong(PSCDownload("Condition5"), 0) Then
                    Select Case NzLong(PSCDownload("Condition5"), 0)
                        Case 2
                            sPrevPSCRepresenting = "A trust"
                        Case Else
                            sPrevPSCRepresenting = "A firm"
                    End Select
                Else
                    sPrevPSCRepresenting = String.Empty
                End If

                ' An entry counts as not verifiable against Companies House when it has no key
                ' yet: the officer key in PSC mode, or the PSC key for an additional PSC.
                If Me._MyMode = Modes.PSC Then
                    bIsNonCHVerifiableEntry = Me.OfficerKey = 0
                Else
                    If PSCAdditional Then
                        bIsNonCHVerifiableEntry = PSCKey = 0
                    End If
                End If

                ' The bound list is copied with ToList, so the difference found below is the same
                ' object held in m_bindlstOfficerDDiffs and can be matched by Contains.
                Dim bindLstOfficer As List(Of DownloadDifference)
                If m_bindlstOfficerDDiffs IsNot Nothing Then
                    bindLstOfficer = m_bindlstOfficerDDiffs.ToList
                ElseIf m_lstOfficerDDiffs IsNot Nothing Then
                    bindLstOfficer = m_lstOfficerDDiffs
                Else
                    bindLstOfficer = New List(Of DownloadDifference)
                End If

                DownloadView.Set_CHView(Me.cb_PSCFor, Me.ToolTip1, bIsNonCHVerifiableEntry)
                DownloadView.Set_CHView(Me.cbo_TrustOrFirm, Me.ToolTip1, bIsNonCHVerifiableEntry)

                ' A new difference is built only when the representees field has none yet.
                odd = bindLstOfficer.Find(Function(dd) _
                                                dd.FieldName = Utility.PSCFields.PSCRepresentees.ToString)

                If odd Is Nothing Then
                    odd = New DownloadDifference("PSC", _
                                                  Utility.PSCFields.PSCRepresentees, _
                                                  sNewPSCRepresenting, _
                                                  sPrevPSCRepresenting)
                End If

                ' This toggles the difference: an entry already in the bound list is marked dirty
                ' and removed, and a missing one is added clean. Without a bound list, the binding
                ' list is built from the collected differences instead.
                If m_bindlstOfficerDDiffs IsNot Nothing Then

                    If m_bindlstOfficerDDiffs.Contains(odd) Then
                        odd.Dirty = True
                        m_bindlstOfficerDDiffs.Remove(odd)
                    Else

                        odd.Dirty = False
                        m_bindlstOfficerDDiffs.Add(odd)
                    End If
                Else
                    PopulateOfficerDDiffBindingList(bindLstOfficer)
                End If
                DDiffBindListRefetch()
            Else

                ' Outside a download, unchecking clears the trust-or-firm choice and checking
                ' forces a first choice, so the conditions below always have a type when the box
                ' is ticked.
                If Not cb_PSCFor.Checked Then
                    cbo_TrustOrFirm.SelectedIndex = -1
                Else
                    'force the trust name to be populated if its switched on but not switched on by CH
                    If cbo_TrustOrFirm.SelectedIndex = -1 Then
                        cbo_TrustOrFirm.SelectedIndex = 0
                    End If
                End If

            End If

            PopulateConditions()

            bLoading = False

            Setedit()

        End If


    End Sub

    ''' <summary>
    ''' Chooses the PSC type from the checkbox and the trust-or-firm text, and the condition set
    ''' from the LLP flag, then loads conditions 1 to 5 into lstReturnedCons by ordinal i + 1.
    ''' </summary>
    Private Sub PopulateConditions()

        Dim vPSCType As PSCType


        Dim i As Long
        Dim lstReturnedCons(4) As DataTable

        If cb_PSCFor.Checked Then
            Select Case cbo_TrustOrFirm.Text.ToLower
                Case "a firm"
                    vPSCType = PSCType.Firm
                Case "a trust"
                    vPSCType = PSCType.Trust
                Case Else
            End Select
        Else
            vPSCType = PSCType.Human
        End If

        Dim vType As ConditionType
        If _Is_LLP Then
            vType = ConditionType.LLPPSC
        Else
            vType = ConditionType.CompanyPSC
        End If

        For i = 0 To 4

            lstReturnedCons(i) = clsConditionManager.GetFilteredConditions(vType, vPSCType, i + 1, True, "Does not apply", "DOES NOT APPLY")

        Next

        ' Conditions 1 and 2 bind as lists shown by ShortStatement and valued by StatementOrdinal.
        ' A null table disables the control instead.
        If lstReturnedCons(0) IsNot Nothing Then
            With cbo_Condition1
                .DataSource = lstReturnedCons(0)
                .DisplayMember = "ShortStatement"
                .ValueMember = "StatementOrdinal"
            End With

        Else

            cbo_Condition1.Enabled = False
        End If

        If lstReturnedCons(1) IsNot Nothing Then
            With cbo_Condition2
                .DataSource = lstReturnedCons(1)
                .DisplayMember = "ShortStatement"
                .ValueMember = "StatementOrdinal"
            End With

        Else
            cbo_Condition2.Enabled = False
        End If

        If lstReturnedCons(2) IsNot Nothing Then
            ' Conditions 3 and 4 are checkboxes; each tag holds the table's second row (index 1),
            ' so those tables need at least two rows. Condition 5 is fetched but not bound here.
            cb_Condition3.Tag = lstReturnedCons(2).Rows(1)
        Else

            cb_Condition3.Enabled = False
        End If

        If lstReturnedCons(3) IsNot Nothing Then
            cb_Condition4.Tag = lstReturnedCons(3).Rows(1)
        Else

            cb_Condition4.Enabled = False

        End If

        ' Statuses and withdrawal reasons are rebound every time the conditions change.
        PopulatePSCStatuses()

        PopulatePSCWithdrawalReasons()

        ' Only a new PSC (no officer key) being added from a download gets dates from the download
        ' row. The conditions-from date cannot go earlier than the Notified date when that date is
        ' set.
        If Is_Download AndAlso MyMode = Modes.PSC AndAlso OfficerKey = 0 AndAlso Not PSCDownload Is Nothing Then

            Dim mindate As DateTime? = NzDate(PSCDownload("Notified"), DateTime.MinValue)

            If mindate IsNot Nothing AndAlso mindate <> DateTime.MinValue Then

                cc_ConditionsFrom.MinDate = PSCDownload("Notified")
            End If

            ' No change date gives today. A change date before the fixed date below is replaced
            ' by it. Any later change date is used as it stands.
            If IsDBNull(PSCDownload("DateChanged")) Then
                cc_ConditionsFrom.Text = Now.Date
                cc_ConditionsFrom.Value = Now.Date
            ElseIf PSCDownload("DateChanged") < New Date(2016, 4, 6) Then

                cc_ConditionsFrom.Text = New Date(2016, 4, 6)
                cc_ConditionsFrom.Value = New Date(2016, 4, 6)

            Else

                cc_ConditionsFrom.Text = PSCDownload("DateChanged")
                cc_ConditionsFrom.Value = PSCDownload("DateChanged")

            End If
        End If

    End Sub

    ''' <summary>
    ''' Loads the PSC statuses with ordinal 9 and the same "does not apply" texts. A null result
    ''' disables the status combo.
    ''' </summary>
    Private Sub PopulatePSCStatuses()


        Dim dt As DataTable = ClientManager_BLL.clsConditionManager.GetFilteredConditions(ConditionType.PSCStatuses, PSCType.PSC, 9, False, "Does not apply", "DOES NOT APPLY")

        If dt IsNot Nothing Then
            With cbo_PSCStatus
                .DataSource = dt
                .DisplayMember = "ShortStatement"
                .ValueMember = "StatementOrdinal"
            End With
        Else
            cbo_PSCStatus.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Builds the withdrawal reason list in code. The blank first row lets no reason be chosen, and
    ''' each other entry stores its code string as the selected value.
    ''' </summary>
    Private Sub PopulatePSCWithdrawalReasons()
        Dim dt As DataTable

        dt = New DataTable

        With dt
            .Columns.Add("DisplayString", GetType(String))
            .Columns.Add("ValueString", GetType(String))
            With .Rows
                .Add("", "")
                .Add("Company has withdrawn restrictions by withdrawal notice", "RESTRICTIONS_NOTICE_WITHDRAWN_BY_COMPANY")
                .Add("Court order for relevant interest cease to be restricted", "RESTRICTIONS_NOTICE_WITHDRAWN_BY_COURT_ORDER")
            End With
        End With

        With cbo_WithdrawalReason
            .DataSource = dt
            .DisplayMember = "DisplayString"
            .ValueMember = "ValueString"
        End With

    End Sub


    ''' <summary>
    ''' Setedit runs before the guard is set. PopulateConditions then runs with bLoading True, so
    ''' handlers it triggers skip their work.
    ''' </summary>
    Private Sub cbo_TrustOrFirm_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbo_TrustOrFirm.SelectedValueChanged
        If Not bLoading Then
            Setedit()
            bLoading = True
            PopulateConditions()
            bLoading = False
        End If
    End Sub

End Class
