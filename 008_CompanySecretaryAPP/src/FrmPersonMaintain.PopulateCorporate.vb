' Fills the person maintenance form for a corporate or other non-individual entity, and copies
' address data downloaded for an officer into the service address fields. Load_Person_table
' fetches the contact, client store, person and client company field tables through the BLL
' objects, creating a blank contact when none exists. PopulateControlsCorp then reads the person
' row, the client store row and the client company fields row into the controls, and reads
' bRestrictView, which Load_Person_table sets. The form mode (PSC, ALLROLES or other) and the
' officer and PSC keys decide which date, address and filing controls receive values.
Imports ClientManager_BLL
Imports ClientManager_DAL
Imports ClientManager_DAL.ds_ClientManager
Imports ClientManager_DAL.ds_ClientManagerTableAdapters
Imports CompanySecretary_APP.General.DBValues
Imports ClientManager_BLL.Contact_Methods
Imports ClientManager_BLL.ClientDataRefData

Partial Public Class FrmPersonMaintain
    Inherits Form


    ''' <summary>
    ''' Copies a downloaded officer address into the service address columns of cOrgRow every time
    ''' it is called. Outside PSC mode, and only when MoveToRes is True, the same address is also
    ''' shown in the registered office text boxes and country combo. The service fields go onto the
    ''' data row, while the registered office copy goes only to the screen controls.
    ''' </summary>
    Private Function StoreDownloadedAddress(ByVal This_CH_Officer_In As AR_Officer, ByVal MoveToRes As Boolean, ByVal IsNew As Boolean) As Boolean
        ' Start storing address properties
        ' Store the Service Address properties
        cOrgRow.ServiceAdd1 = This_CH_Officer_In.OfficerPremise
        ' OfficerPremise goes to ServiceAdd1 and OfficerStreet to ServiceAdd2, so premise and
        ' street keep separate lines rather than being joined.
        cOrgRow.ServiceAdd2 = This_CH_Officer_In.OfficerStreet
        cOrgRow.ServiceTown = This_CH_Officer_In.OfficerPostTown
        cOrgRow.ServiceCounty = This_CH_Officer_In.OfficerCounty
        cOrgRow.ServicePostcode = This_CH_Officer_In.OfficerPostcode
        cOrgRow.ServiceCountry = This_CH_Officer_In.OfficerCountry

        ' In PSC mode the registered office controls are left as they are, whatever MoveToRes
        ' says.
        If MyMode <> Modes.PSC Then
            If MoveToRes Then
                ' Load the Premise/ REgistered Office address data down to the screen.
                tb_Premise.Text = This_CH_Officer_In.OfficerPremise
                tb_Street.Text = This_CH_Officer_In.OfficerStreet
                tb_Town.Text = This_CH_Officer_In.OfficerPostTown
                tb_County.Text = This_CH_Officer_In.OfficerCounty
                tb_Postcode.Text = This_CH_Officer_In.OfficerPostcode
                ' The country is set through the combo's Value rather than its text, so the
                ' downloaded country must match one of the combo's values to be selected.
                MCountryCombo.Value = This_CH_Officer_In.OfficerCountry
            End If
        End If
    End Function


    ''' <summary>
    ''' Its result is whatever PopulateResidentialAddressForDownloadPSC returns.
    ''' </summary>
    Private Function StoreDownloadedResidentialAddress(ByVal This_CH_Officer_In As AR_Officer, ByVal This_PSC As DataRow, ByVal IsNew As Boolean) As Boolean
        Return PopulateResidentialAddressForDownloadPSC()
    End Function


    ''' <summary>
    ''' Gives the six service address controls the shared download background colour from
    ''' General.DownloadView, so fields holding downloaded data stand out.
    ''' </summary>
    Private Sub SetColorBG()
        tb_ServiceAdd1.BackColor = General.DownloadView.bg_Color
        tb_ServiceAdd2.BackColor = General.DownloadView.bg_Color
        tb_ServiceTown.BackColor = General.DownloadView.bg_Color
        tb_ServiceCounty.BackColor = General.DownloadView.bg_Color
        tb_ServicePostcode.BackColor = General.DownloadView.bg_Color
        MServiceCountry.BackColor = General.DownloadView.bg_Color
    End Sub


    ''' <summary>
    ''' Loads the form controls from three sources in turn: the first person row, the first client
    ''' store row, and, when present, the first client company fields row. Finally it sets up the
    ''' default authentication controls, the PSC data and the partnership members. Each nullable
    ''' column is checked with its Is...Null method before it is read, because reading a null
    ''' typed-dataset column throws. A null text value becomes an empty string and a null flag
    ''' becomes unchecked, apart from the exceptions noted below.
    ''' </summary>
    Private Sub PopulateControlsCorp()
        ' Every step runs inside one Try, so an exception at any point stops the remaining
        ' controls from being filled and is only reported by the message box at the end.
        Try
            ' Set up the Client Store Parent record into a variable we can address
            With _tbl_Person(0)
                ' _tbl_Person must hold at least one row here. Every leading-dot member down to
                ' the matching End With, outside the nested client store block, refers to this
                ' person row.
                If .IsSurnameNull Then
                    tb_Surname.Text = String.Empty
                Else
                    tb_Surname.Text = .Surname
                End If

                If .IsGoverningLawNull Then
                    tb_GoverningLaw.Text = String.Empty
                Else
                    tb_GoverningLaw.Text = .GoverningLaw
                End If

                If .IsLegalFormNull Then
                    tb_LegalForm.Text = String.Empty
                Else
                    tb_LegalForm.Text = .LegalForm
                End If

                If .IsPlaceOfRegistrationNull Then
                    tb_PlaceOfRegistration.Text = String.Empty
                Else
                    tb_PlaceOfRegistration.Text = .PlaceOfRegistration
                End If

                ' m_OldID keeps the Reference value as loaded, or an empty string when it is null,
                ' alongside the value the user can edit in tb_Reference.
                If .IsReferenceNull Then
                    tb_Reference.Text = String.Empty
                    m_OldID = String.Empty
                Else
                    m_OldID = .Reference
                    tb_Reference.Text = .Reference
                End If
                If .IsRegistrationNoNull Then
                    tb_RegistrationNo.Text = String.Empty
                Else
                    tb_RegistrationNo.Text = .RegistrationNo
                End If

        ' Set up the Client Store "grandparent" record into a variable we can address
        With tbl_ClientStore(0)


            ' This nested With switches the leading dot to the client store row, which must exist.
            ' After its End With, the dot refers to the person row again, even though the
            ' indentation suggests otherwise.
            If .IsVATNoNull Then
                tb_VATNo.Text = String.Empty
            Else
                tb_VATNo.Text = .VATNo
            End If

            ' Show or hide the lock
            If .IsLockedToNull Then
                ' The lock is shown whenever LockedTo holds any value at all. Only a null column
                ' unlocks the form.
                SetLocked(False)
            Else
                SetLocked(True)
            End If

            ' Populate the CountryForLegislation control
                If .IsCountryForLegislationNull Then
                    ' The field is blank so set the ComboBox to the first entry which is blank
                    cboCountryOfLegislation.SelectedIndex = 0
                Else
                    ' Populate the ComboBox with the Country stored against this Client
                    cboCountryOfLegislation.Value = .CountryForLegislation
                End If

            ' Before this, a null CountryForLegislation selects index 0, which the original
            ' comment describes as the blank first entry. Any other value is matched through the
            ' combo's Value.
            If .IsCharityRegistrationNumberNull Then
                tb_CharityRegno.Text = String.Empty
            Else
                tb_CharityRegno.Text = .CharityRegistrationNumber
            End If


        End With

                ' The default officer surname and forename are read from the person row again, not
                ' the client store row.
                If .IsOfficerSurnameNull Then
                    tb_DefaultOfficerSurname.Text = String.Empty
                Else
                    tb_DefaultOfficerSurname.Text = .OfficerSurname
                End If

                If .IsOfficerForenameNull Then
                    tb_DefaultOfficerForename.Text = String.Empty
                Else
                    tb_DefaultOfficerForename.Text = .OfficerForename
                End If


                ' The checkbox holds the inverse of the stored flag, and a null is treated as
                ' checked. For example, a stored True gives an unchecked box, while a stored False
                ' or null gives a checked box.
                If .IsVisibleToClientManagerNull Then
                    cb_VisibleToClientManager.Checked = True
                Else
                    cb_VisibleToClientManager.Checked = Not .VisibleToClientManager
                End If

                ' Once checked, the box is hidden. In practice it stays visible only when
                ' VisibleToClientManager is stored as True.
                If cb_VisibleToClientManager.Checked Then
                    cb_VisibleToClientManager.Visible = False
                End If

                ' bRestrictView comes from oClientStoreBLL.DoesExistInCosec in Load_Person_table.
                ' When it is True, the stored EEA value is ignored and the box is forced checked.
                If bRestrictView = False Then
                    If .IsEEANull Then
                        cb_WithinTheEEA.Checked = False
                    Else
                        cb_WithinTheEEA.Checked = .EEA

                    End If
                Else
                    cb_WithinTheEEA.Checked = True
                End If
                ' The inverse of the EEA state is passed, so a checked box, whether stored or
                ' forced, calls Init_WithinEEAControls(False).
                Init_WithinEEAControls(Not cb_WithinTheEEA.Checked)

                ' This value can be overwritten further down. A new officer (ALLROLES is not the
                ' mode, and the officer key is 0) always ends up with default authentication
                ' checked.
                If .IsUseDefaultAuthNull Then
                    cb_UseDefaultAuth.Checked = False
                Else
                    cb_UseDefaultAuth.Checked = .UseDefaultAuth
                End If


                ' A stored CompanyType takes priority. When it is null, the fEntityType held by
                ' the form is used, but only if that is non-empty. Otherwise the combo keeps
                ' whatever it already had selected.
                If Not .IsCompanyTypeNull Then
                    cboEntityType.SelectedValue = .CompanyType

                Else
                    If Not String.IsNullOrEmpty(fEntityType) Then
                        cboEntityType.SelectedValue = fEntityType
                    End If
                End If

                ' The value is lower-cased before matching, so stored casing does not matter.
                ' SelectedValue must not be Nothing at this point, because the exception ends
                ' population through the Catch.
                Select Case cboEntityType.SelectedValue.ToLower
                    Case "charity incorporated"
                        tp_Address1.Text = "Principal Address"
                        tp_Address2.Text = "Billing Address"
                        tp_Address3.Text = "Registered Office"
                    ' Unincorporated charities and charitable trusts have no registered office.
                    ' The third address tab is hidden instead of renamed.
                    Case "charity unincorporated", "charitable trust"
                        tp_Address1.Text = "Principal Address"
                        tp_Address2.Text = "Billing Address"
                        tp_Address3.TabVisible = False
                    Case Else
                        tp_Address1.Text = "Business Address"
                        tp_Address2.Text = "Billing Address"
                        tp_Address3.Text = "Registered Office"
                End Select

                ' A SelectedIndex of -1 clears the title selection, so a null title shows nothing
                ' rather than the first list item.
                If .IsTitleNull Then
                    MTitle.SelectedIndex = -1
                Else
                    MTitle.Value = .Title
                End If


                ' The three authentication pairs are independent. A null description clears the
                ' drop-down selection, and a null value clears its text box.
                If .IsAuth1_TextNull Then
                    dd_Auth1.SelectedItem = String.Empty
                Else
                    dd_Auth1.SelectedItem = .Auth1_Text
                End If

                If .IsAuth2_TextNull Then
                    dd_Auth2.SelectedItem = String.Empty
                Else
                    dd_Auth2.SelectedItem = .Auth2_Text
                End If
                If .IsAuth3_TextNull Then
                    dd_Auth3.SelectedItem = String.Empty
                Else
                    dd_Auth3.SelectedItem = .Auth3_Text
                End If

                If .IsAuth1_ValueNull Then
                    tb_Auth1.Text = String.Empty
                Else
                    tb_Auth1.Text = .Auth1_Value
                End If
                If .IsAuth2_ValueNull Then
                    tb_Auth2.Text = String.Empty
                Else
                    tb_Auth2.Text = .Auth2_Value
                End If
                If .IsAuth3_ValueNull Then
                    tb_Auth3.Text = String.Empty
                Else
                    tb_Auth3.Text = .Auth3_Value
                End If
                ' A null ConsentToAct is shown as no consent given.
                If .IsConsentToActNull Then
                    cb_ConsentToAct.Checked = False
                Else
                    cb_ConsentToAct.Checked = .ConsentToAct
                End If

                ' Outside PSC mode, the person row's address type is applied with the second
                ' argument False, and then the service address fields are filled. In PSC mode,
                ' further down, the same call is made with True.
                If _MyMode <> Modes.PSC Then
                    If Not .IsOfficerAddressTypeNull Then
                        SetOfficerAddressRadioButtons(.OfficerAddressType, False)
                        PopulateServiceAddressFields()
                    End If

                    ' When the form has a PSC row and a non-zero PSCKey, a non-null address type
                    ' on that row is applied after the person row's type, so the PSC row's choice
                    ' wins. The service address fields are not refilled after this second call.
                    If Not PSCRow Is Nothing AndAlso PSCKey <> 0 Then
                        ' This tests the PSC row for a null address type and applies the PSC
                        ' row's value.
                        If Not PSCRow.IsOfficerAddressTypeNull Then
                            ' We must have come from the PSC, 
                            ' If We have a PSC record set the Address radiobuttons that were made visible
                            ' back to invisible
                            SetOfficerAddressRadioButtons(PSCRow.OfficerAddressType, True)
                        End If
                    End If
                Else
                    If Not .IsOfficerAddressTypeNull Then
                        SetOfficerAddressRadioButtons(.OfficerAddressType, True)
                        PopulateServiceAddressFields()
                    End If

                End If

                ' Settobefiledas runs only after the address type radio buttons have been set.
                Settobefiledas()


                ' The previous surname is kept in StorePrevious_Surname rather than in a control.
                If .IsPrevName_SurnameNull Then
                    StorePrevious_Surname = String.Empty
                Else
                    StorePrevious_Surname = .PrevName_Surname
                End If

                ' The officer-specific block below runs in every mode except ALLROLES. Within it,
                ' a zero officer key only forces default authentication on.
                If _MyMode <> Modes.ALLROLES Then
                    ' A non-zero _OfficerKey means an existing officer record. The registered
                    ' office radio button is checked before the officer type and other fields are
                    ' loaded.
                    If _OfficerKey <> 0 Then

                        ' Set the Address type Registered Office address type radiobutton checked
                        ' as we can no longer select this radio button as it is now only allowed to choose from
                        ' Service address 1 or Service address 2
                        rb_RegisteredOfficeAddress.Checked = True

                        ' When the officer type is null, the form falls back to Director.
                        If .IsOfficerTypeIDNull Then
                            rb_Is_Director.Checked = True
                        Else
                            SetOfficerTypeRadiobuttons(.OfficerTypeID)
                        End If

                        '---------------------------------------------------------------
                        ' LLP fields
                        '---------------------------------------------------------------

                        If .IsLLP_CH_Member_RefnoNull Then
                            ' The LLP member reference and designated-member flag are loaded for
                            ' every existing officer, whatever the entity type.
                            tb_CH_MemberRefNo.Text = String.Empty
                        Else
                            tb_CH_MemberRefNo.Text = .LLP_CH_Member_Refno
                        End If

                        If .IsLLP_DesignatedMemberNull Then
                            cb_DesignatedMember.Checked = False
                        Else
                            cb_DesignatedMember.Checked = .LLP_DesignatedMember
                        End If

                        ' The same DateAppointed and DateLeft columns feed different controls by
                        ' mode. Outside PSC mode they fill the appointment and leaving dates, and
                        ' in PSC mode they fill the PSC from and to dates. A null sets the
                        ' control's NullValue instead of a date.
                        If _MyMode <> Modes.PSC Then
                            If .IsDateAppointedNull Then
                                cDateAppointed.NullValue = True
                            Else
                                ' The stored value is converted with CDate for the control's
                                ' Value, and the raw column value is also written to Text, so the
                                ' value must parse as a date under the current culture.
                                cDateAppointed.Value = CDate(.DateAppointed)
                                cDateAppointed.Text = .DateAppointed
                            End If

                            If .IsDateLeftNull Then
                                cdateLeft.NullValue = True
                            Else
                                cdateLeft.Value = CDate(.DateLeft)
                                cdateLeft.Text = .DateLeft
                            End If
                        Else

                            ' In PSC mode the appointment and leaving columns fill the PSC period
                            ' controls, using the same null handling as above.
                            If .IsDateAppointedNull Then
                                    cc_PSCFrom.NullValue = True
                                Else
                                    cc_PSCFrom.Value = CDate(.DateAppointed)
                                    cc_PSCFrom.Text = .DateAppointed
                                End If

                            If .IsDateLeftNull Then
                                    cc_PSCTo.NullValue = True
                                Else
                                    cc_PSCTo.Value = CDate(.DateLeft)
                                    cc_PSCTo.Text = .DateLeft
                                End If
                        End If


                        ' Officer-level authentication values and descriptions are kept apart from
                        ' the entity-level Auth1 to Auth3 fields loaded earlier.
                        If .IsOfficerAuth1_ValueNull Then
                            tb_OfficerAuth1.Text = String.Empty
                        Else
                            tb_OfficerAuth1.Text = .OfficerAuth1_Value
                        End If
                        If .IsOfficerAuth2_ValueNull Then
                            tb_OfficerAuth2.Text = String.Empty
                        Else
                            tb_OfficerAuth2.Text = .OfficerAuth2_Value
                        End If
                        If .IsOfficerAuth3_ValueNull Then
                            tb_OfficerAuth3.Text = String.Empty
                        Else
                            tb_OfficerAuth3.Text = .OfficerAuth3_Value
                        End If
                        If .IsOfficerAuth1_TextNull Then
                            dd_OfficerAuth1.SelectedItem = String.Empty
                        Else
                            dd_OfficerAuth1.SelectedItem = .OfficerAuth1_Text
                        End If
                        If .IsOfficerAuth2_TextNull Then
                            dd_OfficerAuth2.SelectedItem = String.Empty
                        Else
                            dd_OfficerAuth2.SelectedItem = .OfficerAuth2_Text
                        End If
                        If .IsOfficerAuth3_TextNull Then
                            dd_OfficerAuth3.SelectedItem = String.Empty
                        Else
                            dd_OfficerAuth3.SelectedItem = .OfficerAuth3_Text
                        End If

                        '---------------------------------------------------------
                        ' Corporate Filing Section 
                        '---------------------------------------------------------

                        StorePrevious_Title = String.Empty

                        ' Each filing group has three controls: a DataChanged checkbox, a Filed
                        ' checkbox and a date-filed text box. The DataChanged checkbox's Tag is
                        ' cleared before Checked is set.
                        cb_CorpName_DataChanged.Tag = String.Empty
                        If .IsName_DataChangedNull Then
                            cb_CorpName_DataChanged.Checked = False
                        Else
                            cb_CorpName_DataChanged.Checked = .Name_DataChanged
                        End If

                        If .IsName_FiledNull Then
                            cb_CorpName_Filed.Checked = False
                        Else
                            cb_CorpName_Filed.Checked = .Name_Filed
                        End If

                        If .IsName_DateFiledNull Then
                            tb_CorpName_DateFiled.Text = String.Empty
                        Else
                            tb_CorpName_DateFiled.Text = .Name_DateFiled
                        End If


                        ' This group holds the LLP member status filing flags for a corporate
                        ' member, and follows the same pattern as the name group.
                        cb_LLPMemberStatCorp_DataChanged.Tag = String.Empty
                        If .IsLLPMemberStat_DataChangedNull Then
                            cb_LLPMemberStatCorp_DataChanged.Checked = False
                        Else
                            cb_LLPMemberStatCorp_DataChanged.Checked = .LLPMemberStat_DataChanged
                        End If

                        If .IsLLPMemberStat_FiledNull Then
                            cb_LLPMemberStatCorp_Filed.Checked = False
                        Else
                            cb_LLPMemberStatCorp_Filed.Checked = .LLPMemberStat_Filed
                        End If

                        If .IsLLPMemberStat_DateFiledNull Then
                            tb_LLPMemberStatCorp_DateFiled.Text = String.Empty
                        Else
                            tb_LLPMemberStatCorp_DateFiled.Text = .LLPMemberStat_DateFiled
                        End If


                        ' This group holds the registered office filing flags, loaded only for an
                        ' existing officer outside ALLROLES mode.
                        cb_RegOffice_DataChanged.Tag = String.Empty
                        If .IsRegOffice_DataChangedNull Then
                            cb_RegOffice_DataChanged.Checked = False
                        Else
                            cb_RegOffice_DataChanged.Checked = .RegOffice_DataChanged
                        End If

                        If .IsRegOffice_FiledNull Then
                            cb_RegOffice_Filed.Checked = False
                        Else
                            cb_RegOffice_Filed.Checked = .RegOffice_Filed
                        End If

                        If .IsRegOffice_DateFiledNull Then
                            tb_RegOffice_DateFiled.Text = String.Empty
                        Else
                            tb_RegOffice_DateFiled.Text = .RegOffice_DateFiled
                        End If

                        ' The service address filing flags are the last of the officer-only
                        ' groups.
                        cb_ServiceAddress_DataChanged.Tag = String.Empty
                        If .IsServiceAddress_DataChangedNull Then
                            cb_ServiceAddress_DataChanged.Checked = False
                        Else
                            cb_ServiceAddress_DataChanged.Checked = .ServiceAddress_DataChanged
                        End If

                        If .IsServiceAddress_FiledNull Then
                            cb_ServiceAddress_Filed.Checked = False
                        Else
                            cb_ServiceAddress_Filed.Checked = .ServiceAddress_Filed
                        End If

                        If .IsServiceAddress_DateFiledNull Then
                            tb_ServiceAddress_DateFiled.Text = String.Empty
                        Else
                            tb_ServiceAddress_DateFiled.Text = .ServiceAddress_DateFiled
                        End If
                    Else
                        ' A new officer (key 0) gets default authentication forced on, which
                        ' overrides the UseDefaultAuth value read earlier. SetupDefaultsAuths
                        ' later acts on this state.
                        cb_UseDefaultAuth.Checked = True
                    End If
                End If

                '------------------------------------------------------------------------------------
                ' PSC Section
                '------------------------------------------------------------------------------------
                If _MyMode = Modes.PSC Then
                    ' In PSC mode the PSC checks come from the first CV officers row, which must
                    ' exist whenever OfficerKey is non-zero.
                    If OfficerKey <> 0 Then

                        PopulatePSCDataChecks(tbl_CVofficers(0))

                    End If
                End If ' If _MyMode = Modes.PSC Then

                If _MyMode <> Modes.PSC Then
                    ' Outside PSC mode the checks come from PSCRow, but only when PSCKey is
                    ' non-zero.
                    If PSCKey <> 0 Then
                        PopulatePSCDataChecks(PSCRow)

                    End If
                End If ' If _MyMode <> Modes.PSC Then


                ' Individual tab
                '------------------------------------------------------------
                ' This Tab contains fields that are used exclusively by Individuals.
                ' if we read in the standing data for a Corporate entity then we
                ' need to initiate the values for these members to prevent errors
                'This tab may remain visible on Corporate screens as the fields may be populated 
                ' after download and these fields will now be visible if populated from OnLine data

                cb_CountryOfRes_DataChanged.Tag = String.Empty
                ' From here on, the filing groups are loaded in every mode, including for new
                ' officers. Individual-only fields such as country of residence and occupation are
                ' still initialised for corporate entities, because downloaded data may fill them.
                If .IsCountryOfRes_DataChangedNull Then
                    cb_CountryOfRes_DataChanged.Checked = False
                Else
                    cb_CountryOfRes_DataChanged.Checked = .CountryOfRes_DataChanged
                End If
                If .IsCountryOfRes_FiledNull Then
                    cb_CountryOfRes_Filed.Checked = False
                Else
                    cb_CountryOfRes_Filed.Checked = .CountryOfRes_Filed
                End If
                If .IsCountryOfRes_DateFiledNull Then
                    tb_CountryOfRes_DateFiled.Text = String.Empty
                Else
                    tb_CountryOfRes_DateFiled.Text = .CountryOfRes_DateFiled
                End If

                ' Copy the Place of registration fields over again.
                ' We may have already Set them but just to be sure. 
                cb_PlaceOfReg_DataChanged.Tag = String.Empty
                ' The place-of-registration filing flags are loaded here outside any mode or key
                ' condition.
                If .IsPlaceOfReg_DataChangedNull Then
                    cb_PlaceOfReg_DataChanged.Checked = False
                Else
                    cb_PlaceOfReg_DataChanged.Checked = .PlaceOfReg_DataChanged
                End If
                If .IsPlaceOfReg_FiledNull Then
                    cb_PlaceOfReg_Filed.Checked = False
                Else
                    cb_PlaceOfReg_Filed.Checked = .PlaceOfReg_Filed
                End If
                If .IsPlaceOfReg_DateFiledNull Then
                    tb_PlaceOfReg_DateFiled.Text = String.Empty
                Else
                    tb_PlaceOfReg_DateFiled.Text = .PlaceOfReg_DateFiled
                End If


                cb_Occupation_DataChanged.Tag = String.Empty
                If .IsOccupation_DataChangedNull Then
                    cb_Occupation_DataChanged.Checked = False
                Else
                    cb_Occupation_DataChanged.Checked = .Occupation_DataChanged
                End If
                If .IsOccupation_FiledNull Then
                    cb_Occupation_Filed.Checked = False
                Else
                    cb_Occupation_Filed.Checked = .Occupation_Filed
                End If
                If .IsOccupation_DateFiledNull Then
                    tb_Occupation_DateFiled.Text = String.Empty
                Else
                    tb_Occupation_DateFiled.Text = .Occupation_DateFiled
                End If

                cb_Appointed_DataChanged.Tag = String.Empty
                If .IsAppointed_DataChangedNull Then
                    cb_Appointed_DataChanged.Checked = False
                Else
                    cb_Appointed_DataChanged.Checked = .Appointed_DataChanged
                End If
                If .IsAppointed_FiledNull Then
                    cb_Appointed_Filed.Checked = False
                Else
                    cb_Appointed_Filed.Checked = .Appointed_Filed
                End If
                If .IsAppointed_DateFiledNull Then
                    tb_Appointed_DateFiled.Text = String.Empty
                Else
                    tb_Appointed_DateFiled.Text = .Appointed_DateFiled
                End If

                cb_Resigned_DataChanged.Tag = String.Empty
                If .IsResigned_DataChangedNull Then
                    cb_Resigned_DataChanged.Checked = False
                Else
                    cb_Resigned_DataChanged.Checked = .Resigned_DataChanged
                End If
                If .IsResigned_FiledNull Then
                    cb_Resigned_Filed.Checked = False
                Else
                    cb_Resigned_Filed.Checked = .Resigned_Filed
                End If
                If .IsResigned_DateFiledNull Then
                    tb_Resigned_DateFiled.Text = String.Empty
                Else
                    tb_Resigned_DateFiled.Text = .Resigned_DateFiled
                End If

                cb_RegNo_DataChanged.Tag = String.Empty
                If .IsRegNo_DataChangedNull Then
                    cb_RegNo_DataChanged.Checked = False
                Else
                    cb_RegNo_DataChanged.Checked = .RegNo_DataChanged
                End If
                If .IsRegNo_FiledNull Then
                    cb_RegNo_Filed.Checked = False
                Else
                    cb_RegNo_Filed.Checked = .RegNo_Filed
                End If
                If .IsRegNo_DateFiledNull Then
                    tb_RegNo_DateFiled.Text = String.Empty
                Else
                    tb_RegNo_DateFiled.Text = .RegNo_DateFiled
                End If

                cb_LegalForm_DataChanged.Tag = String.Empty
                If .IsLegalForm_DataChangedNull Then
                    cb_LegalForm_DataChanged.Checked = False
                Else
                    cb_LegalForm_DataChanged.Checked = .LegalForm_DataChanged
                End If
                If .IsLegalForm_FiledNull Then
                    cb_LegalForm_Filed.Checked = False
                Else
                    cb_LegalForm_Filed.Checked = .LegalForm_Filed
                End If
                If .IsLegalForm_DateFiledNull Then
                    tb_LegalForm_DateFiled.Text = String.Empty
                Else
                    tb_LegalForm_DateFiled.Text = .LegalForm_DateFiled
                End If

                ' Unlike the neighbouring groups, the governing law group does not reset the
                ' DataChanged checkbox's Tag before setting it.
                If .IsGovLaw_DataChangedNull Then
                    cb_GovLaw_DataChanged.Checked = False
                Else
                    cb_GovLaw_DataChanged.Checked = .GovLaw_DataChanged
                End If
                If .IsGovLaw_FiledNull Then
                    cb_GovLaw_Filed.Checked = False
                Else
                    cb_GovLaw_Filed.Checked = .GovLaw_Filed
                End If
                If .IsGovLaw_DateFiledNull Then
                    tb_GovLaw_DateFiled.Text = String.Empty
                Else
                    tb_GovLaw_DateFiled.Text = .GovLaw_DateFiled
                End If
                '-----------------------------------------------------------------
                cb_ResAddress_DataChanged.Tag = String.Empty
                ' The residential address filing flags are the last values read from the person
                ' row before the person With block closes.
                If .IsResAddress_DataChangedNull Then
                    cb_ResAddress_DataChanged.Checked = False
                Else
                    cb_ResAddress_DataChanged.Checked = .ResAddress_DataChanged
                End If
                If .IsResAddress_FiledNull Then
                    cb_ResAddress_Filed.Checked = False
                Else
                    cb_ResAddress_Filed.Checked = .ResAddress_Filed
                End If
                If .IsResAddress_DateFiledNull Then
                    tb_ResAddress_DateFiled.Text = String.Empty
                Else
                    tb_ResAddress_DateFiled.Text = .ResAddress_DateFiled
                End If

            End With
            '---------------------------------------------------------------------------------

            ' Now use the EntityType to control visibility of some fields on Client Company Fields

            If tbl_ClientCompanyFields.Rows.Count > 0 Then
                ' Client company fields are optional. With no row, the start, UTR, cessation,
                ' PAYE, accounts office, year end and authentication code controls are left
                ' untouched.
                With tbl_ClientCompanyFields(0)

                    ' EntityType is matched with exact case here, unlike the lower-cased entity
                    ' type check above. Types that match no case leave tb_Started and tb_UTR as
                    ' they were.
                    Select Case EntityType
                        Case "Partnership"
                            ' Partnerships show the started-trading date as their start date and
                            ' load no tax reference.
                            If .IsStartedTradingDateNull Then
                                tb_Started.Text = String.Empty
                            Else
                                tb_Started.Text = .StartedTradingDate
                            End If
                        ' Sole traders and Other show IncorporationDate in the started field, and
                        ' also load the tax reference.
                        Case "Sole Trader", "Other"
                            If .IsIncorporationDateNull Then
                                tb_Started.Text = String.Empty
                            Else
                                tb_Started.Text = .IncorporationDate
                            End If
                            If .IsTaxRefNull Then
                                tb_UTR.Text = String.Empty
                            Else
                                ' A tax reference whose first ten characters are all underscores
                                ' is shown as empty. For example, "__________" clears the box and
                                ' "1234567890" is displayed. Left returns the whole string when it
                                ' is shorter than ten characters, so a short value never matches.
                                If Microsoft.VisualBasic.Left(.TaxRef, 10) = "__________" Then
                                    tb_UTR.Text = String.Empty
                                Else
                                    tb_UTR.Text = .TaxRef
                                End If
                            End If
                        ' Trusts combine the started-trading date with the tax reference and use
                        ' the same underscore check.
                        Case "Trust"
                            If .IsStartedTradingDateNull Then
                                tb_Started.Text = String.Empty
                            Else
                                tb_Started.Text = .StartedTradingDate
                            End If
                            If .IsTaxRefNull Then
                                tb_UTR.Text = String.Empty
                            Else
                                If Microsoft.VisualBasic.Left(.TaxRef, 10) = "__________" Then
                                    tb_UTR.Text = String.Empty
                                Else
                                    tb_UTR.Text = .TaxRef
                                End If
                            End If
                    End Select

                    ' The fields from cessation date onward are loaded for every entity type that
                    ' has a client company fields row.
                    If .IsCessationDateNull Then
                        tb_Ceased.Text = String.Empty
                    Else
                        tb_Ceased.Text = .CessationDate
                    End If
                    If .IsPAYEDistrictNull Then
                        tb_PAYEDistrict.Text = String.Empty
                    Else
                        ' A PAYE district starting with three underscores is shown as empty, in
                        ' the same way as the tax reference.
                        If Microsoft.VisualBasic.Left(.PAYEDistrict, 3) = "___" Then
                            tb_PAYEDistrict.Text = String.Empty
                        Else
                            tb_PAYEDistrict.Text = .PAYEDistrict
                        End If
                    End If

                    If .IsPAYERefNull Then

                        tb_PAYERef.Text = String.Empty
                    Else

                        ' The PAYE reference is upper-cased for display, so saving the text box
                        ' back would store the upper-case form.
                        tb_PAYERef.Text = .PAYERef.ToUpper
                    End If

                    If .IsAccountsOfficeRefNull Then
                        tb_AccountsOfficeRef.Text = String.Empty
                    Else
                        tb_AccountsOfficeRef.Text = .AccountsOfficeRef

                    End If

                    If tbl_ClientCompanyFields(0).IsYearEndNull Then
                        tb_YearEnd.Text = String.Empty
                    Else
                        ' Only day and month are shown. For example, a year end of 31 March in any
                        ' year displays as "31/03". This reads the same row as the With block
                        ' through an explicit index.
                        tb_YearEnd.Text = tbl_ClientCompanyFields(0).YearEnd.ToString("dd/MM")
                    End If

                    If .IsAuthenticationCodeNull Then
                        tb_CAC.Text = String.Empty
                    Else
                        tb_CAC.Text = .AuthenticationCode
                    End If

                End With
            End If

            ' This runs after the officer block, so it sees default authentication forced on for a
            ' new officer.
            SetupDefaultsAuths(cb_UseDefaultAuth.Checked)


            '---------------------------------------------------------------------------------------------
            PopulatePSC()
            ' PSC data and partnership members are filled last, after all row values are on the
            ' form.
            ShowPartnershipMembers()

        Catch ex As Exception
            ' Any failure is shown only as its message text. Controls not yet reached keep their
            ' previous values.
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Loads the tables PopulateControlsCorp reads: contacts, client store, person, and client
    ''' company fields. It also sets bRestrictView, PersonKey and fClientIndividualRecord. The
    ''' person row comes from the individual or the corporate loader, depending on _IsHuman. Each
    ''' Catch rethrows unchanged, so callers see the original exception.
    ''' </summary>
    Private Function Load_Person_table() As ds_ClientManager.PersonRow
        Try
            '  Parent Contcts table
            tbl_Contact = oContactBLL.GetBy_ClientNo(_RefNoIn)
            ' An unknown or empty contact set leads to a blank contact being added for this
            ' reference and then read back, so later code can rely on a contact row existing.
            If tbl_Contact Is Nothing OrElse tbl_Contact.Rows.Count = 0 Then
                oContactBLL.AddBlank(_RefNoIn)
                tbl_Contact = oContactBLL.GetBy_ClientNo(_RefNoIn)
            End If
        Catch ex As Exception
            ' Throw without an argument keeps the original stack trace.
            Throw
        End Try

        Try

            '  Old table name was Client
            tbl_ClientStore = oClientStoreBLL.GetBy_RefNO(_RefNoIn)
            ' This flag is what later forces the EEA box checked in PopulateControlsCorp.
            bRestrictView = oClientStoreBLL.DoesExistInCosec(_RefNoIn)

        Catch ex As Exception
            Throw
        End Try
        ' PersonKey takes the client reference number itself, not a key from any loaded row.
        PersonKey = _RefNoIn

        '--------------------------------------------------------
        ' Get Client table
        '---------------------------------------------------------
        Try
            ' Both branches pass tbl_ClientStore(0), so the client store lookup must return at
            ' least one row. No blank row is created for it, unlike the contacts.
            If _IsHuman = True Then
                Load_Person_table = LoadPersonIndividual(tbl_ClientStore(0))
                ' The individual record flag and the extra date-of-death and accounts office
                ' values apply only to human clients.
                fClientIndividualRecord = oClientStoreBLL.GetClientIndividualRecord(_RefNoIn, fDateOfDeath, fAccOfficeRef)
            Else
                ' Corporate entities never have an individual record, so the flag is cleared
                ' explicitly before the corporate loader runs.
                fClientIndividualRecord = False
                Load_Person_table = LoadPersonCorporate(tbl_ClientStore(0))
            End If

            ' Client Company Fields

            tbl_ClientCompanyFields = oClientCompany.GetBy_ClientRefNO(_RefNoIn)


        Catch ex As Exception
            ' A failure in the person or company field loading propagates to the caller, and the
            ' function's return value is never assigned.
            Throw
        End Try
    End Function


End Class
