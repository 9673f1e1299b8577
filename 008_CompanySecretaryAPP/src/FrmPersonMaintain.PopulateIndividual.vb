' Fills the person maintenance form from the first row of the person table, and from the first
' client-store and client-company rows when they exist. Each nullable column maps to one control,
' and a null column gives an empty, unchecked or unselected state. The form mode decides where
' officer data goes. PSC mode uses the PSC date pickers and the PSC-flavoured address radios, and
' only non-PSC mode fills the filing-status checkboxes. PopulateDataDownload loads an officer held
' in _pOfficer through the PSC or officer routine, then sets the officer-type radios and, for
' individuals, the service address.
Imports System.Math
Imports System.Data.OleDb
Imports ClientManager_DAL
Imports ClientManager_BLL
Imports CompanySecretary_APP.PersonMaintain
Imports CompanySecretary_APP.General
Imports CompanySecretary_APP.OfficerBridge


Partial Public Class FrmPersonMaintain
    Inherits Form


    ''' <summary>
    ''' Requires _tbl_Person to hold at least one row. Otherwise the index throws and the Catch
    ''' below shows the message. Any exception stops population at that point, so later controls
    ''' keep whatever they held before.
    ''' </summary>
    Private Sub PopulateControlsIndi()
        Try
            Dim f As ds_ClientManager.PersonRow
            ' Only the first person row is read; any further rows are ignored.
            f = _tbl_Person(0)

            If f.IsSurnameNull Then
                tb_Surname.Text = String.Empty
            Else
                tb_Surname.Text = f.Surname
            End If

            ' A null DOB shows the EmptyDateMask value rather than an empty string.
            If f.IsDOBNull Then
                tb_Dob.Text = EmptyDateMask
            Else
                tb_Dob.Text = f.DOB
            End If

            If f.IsGenderNull Then
                cboGender.SelectedIndex = -1
            Else
                cboGender.SelectedValue = f.Gender
            End If



            If f.IsForenamesNull Then
                tb_Forenames.Text = String.Empty
            Else
                tb_Forenames.Text = f.Forenames
            End If

            If f.IsGoverningLawNull Then
                tb_GoverningLaw.Text = String.Empty
            Else
                tb_GoverningLaw.Text = f.GoverningLaw
            End If

            If f.IsLegalFormNull Then
                tb_LegalForm.Text = String.Empty
            Else
                tb_LegalForm.Text = f.LegalForm
            End If

            ' PMDebugNationality decides which nationality control is filled: the free-text box
            ' when False, the combo when True. The other control is left untouched.
            If Not PMDebugNationality Then
                If f.IsNationalityNull Then
                    tb_Nationality.Text = String.Empty
                Else
                    tb_Nationality.Text = f.Nationality
                End If
            End If

            If PMDebugNationality Then
                ' The combo is keyed by integer while the row stores text, so this does a reverse
                ' lookup through m_DicNats and selects the first key whose value matches. For
                ' example, with an entry 5 → "British" and a stored "British", SelectedValue
                ' becomes 5. Text not in the dictionary falls to the Else branch, which writes the
                ' raw text into the combo so it still displays.
                If Not f.IsNationalityNull AndAlso m_DicNats.Values.Contains(f.Nationality) Then
                    For Each kvp As KeyValuePair(Of Integer, String) In m_DicNats
                        If kvp.Value = f.Nationality Then
                            cbo_Nationality.SelectedValue = kvp.Key
                            Exit For
                        End If
                    Next
                Else
                    If f.IsNationalityNull Then
                        cbo_Nationality.SelectedIndex = -1
                    Else
                        cbo_Nationality.Text = f.Nationality
                    End If
                End If
            End If

            If f.IsNINONull Then
                tb_NINO.Text = String.Empty
            Else
                tb_NINO.Text = f.NINO
            End If

            If f.IsReferenceNull Then
                tb_Reference.Text = String.Empty
                ' m_OldID is set in both branches, so it never carries the reference of a
                ' previously loaded record. It holds the reference exactly as loaded, separate
                ' from the editable textbox.
                m_OldID = String.Empty
            Else
                m_OldID = f.Reference
                tb_Reference.Text = f.Reference
            End If

            If f.IsRegistrationNoNull Then
                tb_RegistrationNo.Text = String.Empty
            Else
                tb_RegistrationNo.Text = f.RegistrationNo
            End If


            ' Runs after the identity text fields are filled but before the title, officer name,
            ' authentication and address fields are set below.
            Settobefiledas()

            If f.IsUseDefaultAuthNull Then
                cb_UseDefaultAuth.Checked = False
            Else
                cb_UseDefaultAuth.Checked = f.UseDefaultAuth
            End If

            ' With default authentication on, the officer occupation always copies the default
            ' occupation, which is empty when null. Otherwise it uses its own column and falls
            ' back to the default occupation when that column is null. Example: default
            ' "Accountant", officer occupation null, flag False gives "Accountant" in both boxes.
            If cb_UseDefaultAuth.Checked Then
                If f.IsDefaultOccupationNull Then
                    tb_DefaultOccupation.Text = String.Empty
                    tb_OfficerOccupation.Text = tb_DefaultOccupation.Text
                Else
                    tb_DefaultOccupation.Text = f.DefaultOccupation
                    tb_OfficerOccupation.Text = tb_DefaultOccupation.Text
                End If
            Else
                If f.IsDefaultOccupationNull Then
                    tb_DefaultOccupation.Text = String.Empty
                Else
                    tb_DefaultOccupation.Text = f.DefaultOccupation
                End If

                If f.IsOfficerOccupationNull Then
                    tb_OfficerOccupation.Text = tb_DefaultOccupation.Text
                Else
                    tb_OfficerOccupation.Text = f.OfficerOccupation
                End If
            End If

            If f.IsOfficerSurnameNull Then
                tb_DefaultOfficerSurname.Text = String.Empty
            Else
                tb_DefaultOfficerSurname.Text = f.OfficerSurname
            End If

            If f.IsOfficerForenameNull Then
                tb_DefaultOfficerForename.Text = String.Empty
            Else
                tb_DefaultOfficerForename.Text = f.OfficerForename
            End If

            ' The checkbox is the inverse of the column, so a stored True shows unchecked, and a
            ' null counts as checked.
            If f.IsVisibleToClientManagerNull Then
                cb_VisibleToClientManager.Checked = True
            Else
                cb_VisibleToClientManager.Checked = Not f.VisibleToClientManager
            End If

            ' A checked box is hidden. This method never sets Visible back to True, so an earlier
            ' hide persists if the form is repopulated.
            If cb_VisibleToClientManager.Checked = True Then
                cb_VisibleToClientManager.Visible = False
            End If

            ' A stored company type drives both dd_CompanyType and cboEntityType. When it is null,
            ' only cboEntityType falls back to fEntityType, and only if that is non-empty.
            ' Otherwise both controls stay as they were.
            If Not f.IsCompanyTypeNull Then
                dd_CompanyType.SelectedItem = f.CompanyType
                cboEntityType.SelectedValue = f.CompanyType
            ElseIf Not String.IsNullOrEmpty(fEntityType) Then
                cboEntityType.SelectedValue = fEntityType
            End If

            If f.IsTitleNull Then
                MTitle.SelectedIndex = -1
            Else
                MTitle.Value = f.Title
            End If


            ' A null authentication label selects String.Empty rather than clearing the selection.
            If f.IsAuth1_TextNull Then
                dd_Auth1.SelectedItem = String.Empty
            Else
                dd_Auth1.SelectedItem = f.Auth1_Text
            End If

            If f.IsAuth2_TextNull Then
                dd_Auth2.SelectedItem = String.Empty
            Else
                dd_Auth2.SelectedItem = f.Auth2_Text
            End If

            If f.IsAuth3_TextNull Then
                dd_Auth3.SelectedItem = String.Empty
            Else
                dd_Auth3.SelectedItem = f.Auth3_Text
            End If

            If f.IsAuth1_ValueNull Then
                tb_Auth1.Text = String.Empty
            Else
                tb_Auth1.Text = f.Auth1_Value
            End If

            If f.IsAuth2_ValueNull Then
                tb_Auth2.Text = String.Empty
            Else
                tb_Auth2.Text = f.Auth2_Value
            End If

            If f.IsAuth3_ValueNull Then
                tb_Auth3.Text = String.Empty
            Else
                tb_Auth3.Text = f.Auth3_Value
            End If

            If f.IsConsentToActNull Then
                cb_ConsentToAct.Checked = False
            Else
                cb_ConsentToAct.Checked = f.ConsentToAct
            End If


            ' Outside PSC mode, the person row's address type is applied with False. If a PSC row
            ' with a non-zero PSCKey exists, that row's type is then applied with True. The PSC
            ' step is guarded by the person row's null check, not the PSC row's. In PSC mode, the
            ' person row's own type is applied with True.
            If _MyMode <> Modes.PSC Then
                ' Some sort of service address info
                If Not f.IsOfficerAddressTypeNull Then

                    SetOfficerAddressRadioButtons(f.OfficerAddressType, False)
                    PopulateServiceAddressFields()
                End If

                ' some sort of psc service address info

                If Not PSCRow Is Nothing AndAlso PSCKey <> 0 Then
                    If Not f.IsOfficerAddressTypeNull Then

                        SetOfficerAddressRadioButtons(PSCRow.OfficerAddressType, True)
                    End If
                End If

            Else

                If Not f.IsOfficerAddressTypeNull Then

                    SetOfficerAddressRadioButtons(f.OfficerAddressType, True)
                    PopulateServiceAddressFields()
                End If

            End If


            ' A null officer type defaults to the director radio.
            If f.IsOfficerTypeIDNull Then
                rb_Is_Director.Checked = True
            Else
                SetOfficerTypeRadiobuttons(f.OfficerTypeID)
            End If

            If f.IsLLP_CH_Member_RefnoNull Then
                tb_CH_MemberRefNo.Text = String.Empty
            Else
                tb_CH_MemberRefNo.Text = f.LLP_CH_Member_Refno
            End If

            If f.IsLLP_DesignatedMemberNull Then
                cb_DesignatedMember.Checked = False
            Else
                cb_DesignatedMember.Checked = f.LLP_DesignatedMember
            End If

            ' The same DateAppointed and DateLeft columns feed cDateAppointed and cdateLeft
            ' outside PSC mode, and cc_PSCFrom and cc_PSCTo in PSC mode. A null date sets
            ' NullValue instead of a value, and a present date assigns both Value and Text.
            If _MyMode <> Modes.PSC Then
                If f.IsDateAppointedNull Then
                    cDateAppointed.NullValue = True
                Else
                    cDateAppointed.Value = f.DateAppointed
                    cDateAppointed.Text = f.DateAppointed
                End If

                If f.IsDateLeftNull Then
                    cdateLeft.NullValue = True
                Else
                    cdateLeft.Value = f.DateLeft
                    cdateLeft.Text = f.DateLeft
                End If
            Else
                If f.IsDateAppointedNull Then
                    cc_PSCFrom.NullValue = True
                Else
                    cc_PSCFrom.Value = f.DateAppointed
                    cc_PSCFrom.Text = f.DateAppointed
                End If

                If f.IsDateLeftNull Then
                    cc_PSCTo.NullValue = True
                Else
                    cc_PSCTo.Value = f.DateLeft
                    cc_PSCTo.Text = f.DateLeft
                End If
            End If


            If f.IsOfficerAuth1_ValueNull Then
                tb_OfficerAuth1.Text = String.Empty
            Else
                tb_OfficerAuth1.Text = f.OfficerAuth1_Value
            End If

            If f.IsOfficerAuth2_ValueNull Then
                tb_OfficerAuth2.Text = String.Empty
            Else
                tb_OfficerAuth2.Text = f.OfficerAuth2_Value
            End If

            If f.IsOfficerAuth3_ValueNull Then
                tb_OfficerAuth3.Text = String.Empty
            Else
                tb_OfficerAuth3.Text = f.OfficerAuth3_Value
            End If


            If f.IsOfficerAuth1_TextNull Then
                dd_OfficerAuth1.SelectedItem = String.Empty
            Else
                dd_OfficerAuth1.SelectedItem = f.OfficerAuth1_Text
            End If

            If f.IsOfficerAuth2_TextNull Then
                dd_OfficerAuth2.SelectedItem = String.Empty
            Else
                dd_OfficerAuth2.SelectedItem = f.OfficerAuth2_Text
            End If

            If f.IsOfficerAuth3_TextNull Then
                dd_OfficerAuth3.SelectedItem = String.Empty
            Else
                dd_OfficerAuth3.SelectedItem = f.OfficerAuth3_Text
            End If


            ' Previous-name parts go into stored fields, not controls, so they are available later
            ' without appearing on the form.
            If f.IsPrevName_TitleNull Then
                StorePrevious_Title = String.Empty
            Else
                StorePrevious_Title = f.PrevName_Title
            End If

            If f.IsPrevName_ForenamesNull Then
                _StorePrevious_Forenames = String.Empty
            Else
                _StorePrevious_Forenames = f.PrevName_Forenames
            End If

            If f.IsPrevName_SurnameNull Then
                _StorePrevious_Surname = String.Empty
            Else
                _StorePrevious_Surname = f.PrevName_Surname
            End If


            ' PopulatePSCDataChecks receives the row for the other role. In PSC mode that is the
            ' first officer row, used only when OfficerKey is non-zero, and tbl_CVofficers must
            ' then hold a row. Otherwise it is PSCRow, used when PSCKey is non-zero.
            If _MyMode = FrmPersonMaintain.Modes.PSC Then
                If OfficerKey <> 0 Then
                    PopulatePSCDataChecks(tbl_CVofficers(0))
                End If
            Else
                If PSCKey <> 0 Then
                    PopulatePSCDataChecks(PSCRow)
                End If
            End If

            ' Each section here has a DataChanged, Filed and DateFiled trio. They are filled only
            ' outside PSC mode; in PSC mode these controls keep their previous state. Every
            ' DataChanged box also has its Tag reset to String.Empty.
            If _MyMode <> FrmPersonMaintain.Modes.PSC Then
                If f.IsName_DataChangedNull Then
                    cb_Name_DataChanged.Checked = False
                Else
                    cb_Name_DataChanged.Checked = f.Name_DataChanged
                End If

                cb_Name_DataChanged.Tag = String.Empty

                If f.IsName_FiledNull Then
                    cb_Name_Filed.Checked = False
                Else
                    cb_Name_Filed.Checked = f.Name_Filed
                End If

                If f.IsName_DateFiledNull Then
                    tb_Name_DateFiled.Text = String.Empty
                Else
                    tb_Name_DateFiled.Text = f.Name_DateFiled
                End If

                ' From this section on, the Tag is reset before Checked is assigned, whereas the
                ' name section above resets it after.
                cb_LLPMemberStatCorp_DataChanged.Tag = String.Empty

                If f.IsLLPMemberStat_DataChangedNull Then
                    cb_LLPMemberStatCorp_DataChanged.Checked = False
                Else
                    cb_LLPMemberStatCorp_DataChanged.Checked = f.LLPMemberStat_DataChanged
                End If

                If f.IsLLPMemberStat_FiledNull Then
                    cb_LLPMemberStatCorp_Filed.Checked = False
                Else
                    cb_LLPMemberStatCorp_Filed.Checked = f.LLPMemberStat_Filed
                End If

                If f.IsLLPMemberStat_DateFiledNull Then
                    tb_LLPMemberStatCorp_DateFiled.Text = String.Empty
                Else
                    tb_LLPMemberStatCorp_DateFiled.Text = f.LLPMemberStat_DateFiled
                End If

                cb_ServiceAddress_DataChanged.Tag = String.Empty

                If f.IsServiceAddress_DataChangedNull Then
                    cb_ServiceAddress_DataChanged.Checked = False
                Else
                    cb_ServiceAddress_DataChanged.Checked = f.ServiceAddress_DataChanged
                End If


                If f.IsServiceAddress_FiledNull Then
                    cb_ServiceAddress_Filed.Checked = False
                Else
                    cb_ServiceAddress_Filed.Checked = f.ServiceAddress_Filed
                End If

                If f.IsServiceAddress_DateFiledNull Then
                    tb_ServiceAddress_DateFiled.Text = String.Empty
                Else
                    tb_ServiceAddress_DateFiled.Text = f.ServiceAddress_DateFiled
                End If

                cb_CountryOfRes_DataChanged.Tag = String.Empty

                If f.IsCountryOfRes_DataChangedNull Then
                    cb_CountryOfRes_DataChanged.Checked = False
                Else
                    cb_CountryOfRes_DataChanged.Checked = f.CountryOfRes_DataChanged
                End If

                If f.IsCountryOfRes_FiledNull Then
                    cb_CountryOfRes_Filed.Checked = False
                Else
                    cb_CountryOfRes_Filed.Checked = f.CountryOfRes_Filed
                End If

                If f.IsCountryOfRes_DateFiledNull Then
                    tb_CountryOfRes_DateFiled.Text = String.Empty
                Else
                    tb_CountryOfRes_DateFiled.Text = f.CountryOfRes_DateFiled
                End If

                cb_Occupation_DataChanged.Tag = String.Empty

                If f.IsOccupation_DataChangedNull Then
                    cb_Occupation_DataChanged.Checked = False
                Else
                    cb_Occupation_DataChanged.Checked = f.Occupation_DataChanged
                End If

                If f.IsOccupation_FiledNull Then
                    cb_Occupation_Filed.Checked = False
                Else
                    cb_Occupation_Filed.Checked = f.Occupation_Filed
                End If

                If f.IsOccupation_DateFiledNull Then
                    tb_Occupation_DateFiled.Text = String.Empty
                Else
                    tb_Occupation_DateFiled.Text = f.Occupation_DateFiled
                End If

                cb_Appointed_DataChanged.Tag = String.Empty

                If f.IsAppointed_DataChangedNull Then
                    cb_Appointed_DataChanged.Checked = False
                Else
                    cb_Appointed_DataChanged.Checked = f.Appointed_DataChanged
                End If

                If f.IsAppointed_FiledNull Then
                    cb_Appointed_Filed.Checked = False
                Else
                    cb_Appointed_Filed.Checked = f.Appointed_Filed
                End If

                If f.IsAppointed_DateFiledNull Then
                    tb_Appointed_DateFiled.Text = String.Empty
                Else
                    tb_Appointed_DateFiled.Text = f.Appointed_DateFiled
                End If


                cb_Resigned_DataChanged.Tag = String.Empty

                If f.IsResigned_DataChangedNull Then
                    cb_Resigned_DataChanged.Checked = False
                Else
                    cb_Resigned_DataChanged.Checked = f.Resigned_DataChanged
                End If

                If f.IsResigned_FiledNull Then
                    cb_Resigned_Filed.Checked = False
                Else
                    cb_Resigned_Filed.Checked = f.Resigned_Filed
                End If

                If f.IsResigned_DateFiledNull Then
                    tb_Resigned_DateFiled.Text = String.Empty
                Else
                    tb_Resigned_DateFiled.Text = f.Resigned_DateFiled
                End If

                cb_Nationality_DataChanged.Tag = String.Empty

                If f.IsNationality_DataChangedNull Then
                    cb_Nationality_DataChanged.Checked = False
                Else
                    cb_Nationality_DataChanged.Checked = f.Nationality_DataChanged
                End If

                If f.IsNationality_FiledNull Then
                    cb_Nationality_Filed.Checked = False
                Else
                    cb_Nationality_Filed.Checked = f.Nationality_Filed
                End If

                If f.IsNationality_DateFiledNull Then
                    tb_Nationality_DateFiled.Text = String.Empty
                Else
                    tb_Nationality_DateFiled.Text = f.Nationality_DateFiled
                End If

                cb_ResAddress_DataChanged.Tag = String.Empty

                If f.IsResAddress_DataChangedNull Then
                    cb_ResAddress_DataChanged.Checked = False
                Else
                    cb_ResAddress_DataChanged.Checked = f.ResAddress_DataChanged
                End If

                If f.IsResAddress_FiledNull Then
                    cb_ResAddress_Filed.Checked = False
                Else
                    cb_ResAddress_Filed.Checked = f.ResAddress_Filed
                End If

                If f.IsResAddress_DateFiledNull Then
                    tb_ResAddress_DateFiled.Text = String.Empty
                Else
                    tb_ResAddress_DateFiled.Text = f.ResAddress_DateFiled
                End If

            End If

            ' OriginalJointCondition keeps the loaded joint-holding flag, including False for
            ' null, separately from the checkbox the user can change.
            If f.IsJointShareHoldingNull Then
                cb_Add_JSHNames.Checked = False
                OriginalJointCondition = False
            Else
                cb_Add_JSHNames.Checked = f.JointShareHolding
                OriginalJointCondition = f.JointShareHolding
            End If

            ' Outside ALLROLES mode, a new officer (key 0) forces default authentication on,
            ' whatever is stored. This runs after the occupation boxes were chosen from the stored
            ' flag, so they reflect the stored value while SetupDefaultsAuths below receives True.
            If _MyMode <> Modes.ALLROLES Then
                If _OfficerKey = 0 Then
                    cb_UseDefaultAuth.Checked = True
                End If
            End If

            ' The registered-office radio may have been set by SetOfficerAddressRadioButtons
            ' above, so this check must come after the address step.
            If rb_RegisteredOfficeAddress.Checked = True Then
                SetDefaultRegOffice(False)
            End If


            ' The person row is released here; everything after reads other tables or form fields.
            f = Nothing

            ' Client Store
            If tbl_ClientStore.Rows.Count > 0 Then
                Dim cs As ds_ClientManager.CLIENTSTORERow

                cs = tbl_ClientStore(0)

                If cs.IsTaxDistrictNull Then
                    tb_TaxDistrict.Text = String.Empty
                Else
                    ' A district starting with three underscores is shown as blank, the same as
                    ' null.
                    If Strings.Left(cs.TaxDistrict, 3) = "___" Then
                        tb_TaxDistrict.Text = String.Empty
                    Else
                        tb_TaxDistrict.Text = cs.TaxDistrict
                    End If

                End If

                If cs.IsEmployerReferenceNull Then
                    tb_EmployerRef.Text = String.Empty
                Else
                    tb_EmployerRef.Text = cs.EmployerReference
                End If

                If cs.IsPAYERefNull Then
                    tb_PAYERef.Text = String.Empty
                Else
                    ' The PAYE reference is always shown upper-cased.
                    tb_PAYERef.Text = cs.PAYERef.ToUpper
                End If

                If cs.IsPAYEDistrictNull Then
                    tb_PAYEDistrict.Text = String.Empty
                Else
                    If Strings.Left(cs.PAYEDistrict, 3) = "___" Then
                        tb_PAYEDistrict.Text = String.Empty
                    Else
                        tb_PAYEDistrict.Text = cs.PAYEDistrict
                    End If

                End If

                If cs.IsUTRNull Then
                    tb_UTR.Text = String.Empty
                Else
                    ' A UTR whose first ten characters are underscores is shown as blank.
                    If Strings.Left(cs.UTR, 10) = "__________" Then
                        tb_UTR.Text = String.Empty
                    Else
                        tb_UTR.Text = cs.UTR
                    End If
                End If

                If cs.IsSTATUSNull Then
                    cboStatus.SelectedIndex = -1
                Else
                    cboStatus.SelectedValue = cs.STATUS
                End If

                If cs.IsUTYPENull Then
                    cboUType.SelectedIndex = -1
                Else
                    cboUType.SelectedValue = cs.UTYPE
                End If

                If cs.IsASSIGNEDTONull Then
                    mccAssignedTo.SelectedIndex = -1
                Else
                    mccAssignedTo.Value = cs.ASSIGNEDTO
                End If

                If cs.IsWEBNull Then
                    tb_Website.Text = String.Empty
                Else
                    tb_Website.Text = cs.WEB
                End If

                If cs.IsVATNoNull Then
                    tb_VATNo.Text = String.Empty
                Else
                    tb_VATNo.Text = cs.VATNo
                End If

                ' Any non-null LockedTo value locks the record; the value itself is not examined.
                If cs.IsLockedToNull Then
                    SetLocked(False)
                Else
                    SetLocked(True)
                End If


                cs = Nothing
            End If

            ' Client Company 
            If tbl_ClientCompanyFields.Rows.Count > 0 Then
                Dim ccf As ds_ClientManager.ClientCompanyFieldsRow

                ccf = tbl_ClientCompanyFields(0)

                If ccf.IsYearEndNull Then
                    tb_YearEnd.Text = String.Empty
                Else
                    tb_YearEnd.Text = ccf.YearEnd
                End If

                If Not _IsHuman Then
                    If ccf.IsTaxRefNull Then
                        tb_UTR.Text = String.Empty
                    Else
                        If Strings.Left(ccf.TaxRef, 10) = "__________" Then
                            tb_UTR.Text = String.Empty
                        Else
                            tb_UTR.Text = ccf.TaxRef
                        End If
                    End If
                End If

                ' This value is overwritten unconditionally by fAccOfficeRef after the deceased
                ' block.
                If ccf.IsAccountsOfficeRefNull Then
                    tb_AccountsOfficeRef.Text = String.Empty
                Else
                    tb_AccountsOfficeRef.Text = ccf.AccountsOfficeRef
                End If

                If ccf.IsPAYERefNull Then
                    tb_PAYERef.Text = String.Empty
                Else
                    tb_PAYERef.Text = ccf.PAYERef.ToUpper
                End If

                If ccf.IsPAYEDistrictNull Then
                    tb_PAYEDistrict.Text = String.Empty
                Else
                    If Strings.Left(ccf.PAYEDistrict, 3) = "___" Then
                        tb_PAYEDistrict.Text = String.Empty
                    Else
                        tb_PAYEDistrict.Text = ccf.PAYEDistrict
                    End If
                End If

                If ccf.IsStartedTradingDateNull Then
                    tb_Started.Text = String.Empty
                Else
                    tb_Started.Text = ccf.StartedTradingDate
                End If

                If ccf.IsCessationDateNull Then
                    tb_Ceased.Text = String.Empty
                Else
                    tb_Ceased.Text = ccf.CessationDate
                End If

                ccf = Nothing
            End If

            ' Either of the two date literals counts as no date of death. Any other value switches
            ' on the deceased checkbox, date box and link.
            If fDateOfDeath <> #12:00:00 AM# And fDateOfDeath <> #12/30/1899# Then
                chkDeceased.Checked = True
                tb_DeceasedDate.Visible = True
                lnk_Dod.Visible = True
                tb_DeceasedDate.Text = fDateOfDeath
                ' The Tag keeps the date as invariant-culture dd/MM/yyyy text, while Text uses the
                ' default Date-to-String conversion, which follows the current culture.
                tb_DeceasedDate.Tag = fDateOfDeath.ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)
            Else
                chkDeceased.Checked = False
                tb_DeceasedDate.Visible = False
                lnk_Dod.Visible = False
                ' Clearing the Tag ensures no earlier record's date survives in it.
                tb_DeceasedDate.Tag = String.Empty
            End If

            ' Both Text and Tag take fAccOfficeRef, so the Tag holds the value as loaded even if
            ' the user edits the box.
            tb_AccountsOfficeRef.Text = fAccOfficeRef
            tb_AccountsOfficeRef.Tag = fAccOfficeRef

            ' These run last because SetupDefaultsAuths takes the final default-authentication
            ' state, including the forced True for new officers.
            PopulatePSC()
            SetupDefaultsAuths(cb_UseDefaultAuth.Checked)

        Catch ex As Exception
            ' The error is shown and swallowed; the form stays partly populated.
            MsgBox(ex.Message)
        End Try


    End Sub

    ''' <summary>
    ''' Locking sets the caption to "Locked", shows the button and disables the assigned-to picker.
    ''' Unlocking sets "Lock" and re-enables the picker but leaves the button's visibility as it
    ''' was.
    ''' </summary>
    Private Sub SetLocked(ByVal bLock As Boolean)
        If bLock = True Then
            cmdLocked.Text = "Locked"
            cmdLocked.Visible = True
            cmdLocked.Image = My.Resources.Resources.lock
        Else
            cmdLocked.Text = "Lock"
            cmdLocked.Image = My.Resources.Resources.unlock
        End If

        mccAssignedTo.Enabled = Not bLock
    End Sub

    ''' <summary>
    ''' Popualtes the officer details when adding from CH Download
    ''' </summary>
    ''' <param name="IsNew"></param>
    ''' <remarks></remarks>
    Public Sub PopulateDataDownload(ByVal IsNew As Boolean)

        ' Reset on every call, so it stays False when not downloading, when _pOfficer is Nothing,
        ' or when the officer name is empty; in those cases nothing else happens.
        CHOfficerFound = False

        If Is_Download Then

            If _pOfficer IsNot Nothing Then
                If String.IsNullOrEmpty(_pOfficer.OfficerName) = True Then


                Else


                    Dim CHelseOfficer = _pOfficer
                    If CHelseOfficer IsNot Nothing Then
                        CHOfficerFound = True
                    End If

                    ' bFiled is set True before any loading starts, once an officer with a name is
                    ' present.
                    bFiled = True


                    If CHOfficerFound Then

                        UpdateRegisteredNumberFieldLength()

                        Dim dlna As Boolean = Is_Download

                        Is_Download = True

                        Dim bLoadAsNew As Boolean = False

                        ' The officer loads as new either when no officer key exists or when the
                        ' caller passes IsNew. For example, OfficerKey 12 with IsNew False loads
                        ' over the existing record.
                        If OfficerKey = 0 Then
                            bLoadAsNew = True
                        End If

                        If IsNew Then
                            bLoadAsNew = True
                        End If

                        ' PSC mode routes to the PSC loader; every other mode uses the general
                        ' officer loader.
                        If MyMode = Modes.PSC Then

                            PopulateDataDownloadPSC(CHelseOfficer, bLoadAsNew)

                        Else
                            ' load the general officer type
                            PopulateDataDownloadOfficer(CHelseOfficer, bLoadAsNew)

                        End If

                        ' OfficerIsCorporate is a text flag compared case-insensitively with
                        ' "TRUE". Only the two exact corporate type strings change a radio, so any
                        ' other type leaves the radios unchanged.
                        If CHelseOfficer.OfficerIsCorporate.ToUpper = "TRUE" Then
                            If CHelseOfficer.OfficerType = "Corporate Director" Then
                                rb_Is_Director.Checked = True
                            ElseIf CHelseOfficer.OfficerType = "Corporate Secretary" Then
                                rb_Is_Secretary.Checked = True
                            End If

                        Else

                            ' set the officer type
                            If CHelseOfficer.OfficerType = sDirector Then rb_Is_Director.Checked = True
                            ' Individual officers match sDirector or the literal "Secretary". Only
                            ' this branch loads the downloaded service address, so corporate
                            ' officers skip it.
                            If CHelseOfficer.OfficerType = "Secretary" Then rb_Is_Secretary.Checked = True

                            ' load the CH service address
                            PopulateDownloadServiceAddressBlock()

                            ' bedit is True only for the AddressChanges call and is always False
                            ' afterwards, whatever it held before.
                            bedit = True
                            AddressChanges(m_enAddrCheck)
                            bedit = False

                        End If

                    End If
                End If
            End If
        End If
    End Sub
End Class
