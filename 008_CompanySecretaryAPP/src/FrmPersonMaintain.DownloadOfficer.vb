' Loads an officer record downloaded from Companies House into the person maintenance form and
' records where it differs from the stored officer. PopulateDataDownloadOfficer first empties
' m_lstOfficerDDiffs. It then takes a corporate path or an individual path, chosen by the
' downloaded OfficerIsCorporate flag. For each field, DownloadView.Set_CHView puts the downloaded
' value into a control. When that call returns True, a DownloadDifference is added that pairs the
' control's text with the stored _pOfficer value. The stored value is then copied into cOrgRow,
' its DataChanged flag is reset, and the field's change handler runs while bedit is raised.
Imports ClientManager_BLL
Imports CompanySecretary_APP.General

Partial Public Class FrmPersonMaintain
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' The isNew argument is overwritten before it is first read in both branches. It is recomputed
    ''' from PersonKey for person-level fields and from OfficerKey for appointment-level fields.
    ''' </summary>
    Private Sub PopulateDataDownloadOfficer(ByVal This_CH_Officer As AR_Officer, ByVal isNew As Boolean)

        ' The list is created on first use and cleared on every call, so it holds only the
        ' differences from this download.
        If m_lstOfficerDDiffs Is Nothing Then
            m_lstOfficerDDiffs = New List(Of DownloadDifference)
        End If
        m_lstOfficerDDiffs.Clear()

        ' The comparison ignores case, so "true" or "True" also select the corporate path; any
        ' other text takes the individual path.
        If This_CH_Officer.OfficerIsCorporate.ToUpper = "TRUE" Then

            ' Corporate identity fields belong to the person record, so they count as new only
            ' when no person has been saved yet (PersonKey = 0).
            isNew = (PersonKey = 0)

            ' The downloaded name is proper-cased before display, for example "ACME HOLDINGS LTD"
            ' becomes "Acme Holdings Ltd". For a corporate officer the surname box holds the
            ' corporate name.
            If DownloadView.Set_CHView(tb_Surname, ToolTip1, StrConv(This_CH_Officer.OfficerName, VbStrConv.ProperCase), False, isNew, ) Then
                m_lstOfficerDDiffs.Add(New DownloadDifference("Officer", Utility.OfficerFields.CorporateName, tb_Surname.Text, _pOfficer.OfficerCorporateName))
            End If
            cOrgRow.OfficerSurname = _pOfficer.OfficerName
            cOrgRow.Name_DataChanged = False
            ' bedit is raised only while the change handler runs and is lowered straight after.
            ' The same pattern follows each field below.
            bedit = True
            SurnameChanges()
            bedit = False

            ' The EEA flag is passed as the raw downloaded string. The stored side is converted
            ' with CBool, so it must be text that CBool accepts.
            If DownloadView.Set_CHView(cb_WithinTheEEA, ToolTip1, This_CH_Officer.OfficerIsEEA, False, isNew, ) Then
                m_lstOfficerDDiffs.Add(New DownloadDifference("Officer", Utility.OfficerFields.Within_EEA, cb_WithinTheEEA.Checked.ToString, _pOfficer.OfficerIsEEA))
            End If
            cOrgRow.EEA = CBool(_pOfficer.OfficerIsEEA)

            If DownloadView.Set_CHView(tb_GoverningLaw, ToolTip1, StrConv(This_CH_Officer.OfficerGovLaw, VbStrConv.ProperCase), False, isNew, ) Then
                m_lstOfficerDDiffs.Add(New DownloadDifference("Officer", Utility.OfficerFields.Goverining_Law, tb_GoverningLaw.Text, _pOfficer.OfficerGovLaw))
            End If
            cOrgRow.GoverningLaw = _pOfficer.OfficerGovLaw
            cOrgRow.GovLaw_DataChanged = False
            bedit = True
            Govinglawchanges()
            bedit = False


            If DownloadView.Set_CHView(tb_LegalForm, ToolTip1, StrConv(This_CH_Officer.OfficerLegalForm, VbStrConv.ProperCase), False, isNew, ) Then
                m_lstOfficerDDiffs.Add(New DownloadDifference("Officer", Utility.OfficerFields.Legal_Form, tb_LegalForm.Text, _pOfficer.OfficerLegalForm))
            End If
            cOrgRow.LegalForm = _pOfficer.OfficerLegalForm
            cOrgRow.LegalForm_DataChanged = False
            bedit = True
            Legalformchanges()
            bedit = False

            ' Unlike the neighbouring calls, place of registration is not proper-cased and leaves
            ' the fourth argument at its default.
            If DownloadView.Set_CHView(tb_PlaceOfRegistration, ToolTip1, This_CH_Officer.OfficerPlaceOfReg, , isNew, ) Then
                m_lstOfficerDDiffs.Add(New DownloadDifference("Officer", Utility.OfficerFields.Place_of_Registration, tb_PlaceOfRegistration.Text, _pOfficer.OfficerPlaceOfReg))
            End If
            cOrgRow.PlaceOfRegistration = _pOfficer.OfficerPlaceOfReg
            cOrgRow.PlaceOfReg_DataChanged = False
            bedit = True
            PlaceofRegchanges()
            bedit = False

            ' The downloaded number goes through InsertLeadingZerosIntoString with width 8 before
            ' display, while the stored side of the difference is the unaltered OfficerRegNo.
            If DownloadView.Set_CHView(tb_RegistrationNo, ToolTip1, Utility.InsertLeadingZerosIntoString(This_CH_Officer.OfficerRegNo, 8), False, isNew, ) Then
                m_lstOfficerDDiffs.Add(New DownloadDifference("Officer", Utility.OfficerFields.CompanyRegNo, tb_RegistrationNo.Text, _pOfficer.OfficerRegNo))
            End If
            cOrgRow.RegistrationNo = _pOfficer.OfficerRegNo
            cOrgRow.RegNo_DataChanged = False
            bedit = True
            RegNoChanges()
            bedit = False

            ' Appointment and resignation dates belong to the officer record, so newness switches
            ' to OfficerKey here.
            isNew = (OfficerKey = 0)

            ' Comparing to Nothing tests for the type's default value, so an unset appointment
            ' date clears the control instead of recording a difference.
            If pOfficer.OfficerAppointed <> Nothing Then

                If DownloadView.Set_CHView(cDateAppointed, ToolTip1, Format(This_CH_Officer.OfficerAppointed, "dd/MM/yyyy"), False, isNew, ) Then
                    m_lstOfficerDDiffs.Add(New DownloadDifference("Officer", Utility.OfficerFields.Appointed_Date, cDateAppointed.Text, Format(_pOfficer.OfficerAppointed, "dd/MM/yyyy")))
                End If
                cOrgRow.DateAppointed = Format(_pOfficer.OfficerAppointed, "dd/MM/yyyy")
                bedit = True
            Else
                DownloadView.Set_CHView(cDateAppointed, ToolTip1, "", , isNew, )
            End If

            ' Both the resignation test and a non-default resigned date are required. When the
            ' stored date is the default value (01/01/0001), the difference records an empty
            ' string rather than that date.
            If pOfficer.HasOfficerResigned() AndAlso pOfficer.OfficerResigned <> Nothing Then

                ' The downloaded date is converted with CStr while the stored side uses
                ' ToShortDateString. Both forms follow the current culture.
                If DownloadView.Set_CHView(cdateLeft, ToolTip1, CStr(This_CH_Officer.OfficerResigned), False, isNew) Then
                    Dim sdays As String
                    If _pOfficer.OfficerResigned = Nothing Then
                        sdays = String.Empty
                    Else
                        sdays = _pOfficer.OfficerResigned.ToShortDateString
                    End If
                    m_lstOfficerDDiffs.Add(New DownloadDifference("Officer", Utility.OfficerFields.Date_Left, cdateLeft.Text, sdays))
                End If
                cOrgRow.DateLeft = CStr(_pOfficer.OfficerResigned)

                bedit = True

            End If

            ' The appointment is marked as filed both on screen and in cOrgRow, where CStr(True)
            ' stores the text "True".
            cb_Appointed_Filed.Checked = True
            bedit = False
            cOrgRow.Appointed_DateFiled = CStr(True)

            ' The corporate address lines come from the downloaded record, while country of
            ' residence comes from the stored officer.
            cOrgRow.County = This_CH_Officer.OfficerCounty
            cOrgRow.Town = This_CH_Officer.OfficerPostTown
            cOrgRow.Add2 = This_CH_Officer.OfficerStreet
            cOrgRow.Add1 = This_CH_Officer.OfficerPremise
            cOrgRow.Postcode = This_CH_Officer.OfficerPostcode
            cOrgRow.CountryOfResidence = _pOfficer.OfficerCountry

            ' The cOrgRow fields are filled and the flag reset before the address block is
            ' populated and AddressChanges runs with the current m_enAddrCheck mode.
            cOrgRow.RegOffice_DataChanged = False

            PopulateRegOfficeAddressForDownloadOfficer()

            bedit = True
            AddressChanges(m_enAddrCheck)
            bedit = False

        Else

            isNew = (OfficerKey = 0)

            ' Secretaries skip the residential address; every other officer type copies it from
            ' pOfficer into cOrgRow before the residential block is populated.
            If pOfficer.OfficerType.ToLower <> "secretary" Then


                cOrgRow.County = pOfficer.ResidentialCounty
                cOrgRow.Town = pOfficer.ResidentialPostTown
                cOrgRow.Add2 = pOfficer.ResidentialStreet
                cOrgRow.Add1 = pOfficer.ResidentialPremise
                cOrgRow.Postcode = pOfficer.ResidentialPostcode
                cOrgRow.ResAddress_DataChanged = False

                cOrgRow.CountryOfResidence = pOfficer.ResidentialCountry

                PopulateResidentialAddressForDownloadOfficer()

            End If

            ' The service address steps run in order: the downloaded address is stored, the radio
            ' state is set, the block is filled, and then ServiceAddressChanges(False) runs.
            StoreDownloadedAddress(_pOfficer, False, isNew)

            SetOfficerServiceAddressRadioCHView(_pOfficer, isNew)

            DoServiceAddressBlockdownload()

            ServiceAddressChanges(False)

            isNew = PersonKey = 0

            ' The title is compared only when a stored title exists. The downloaded title loses
            ' leading and trailing spaces and dots, so " Mr. " becomes "Mr".
            If _pOfficer.OfficerTitle <> "" Then

                'If Title not alrwady present then ignore CH difference
                Dim s As String = This_CH_Officer.OfficerTitle.Trim(" "c, "."c)
                If DownloadView.Set_CHView(Me.MTitle, ToolTip1, s, , isNew) Then
                    m_lstOfficerDDiffs.Add(New DownloadDifference("Officer", Utility.OfficerFields.Title, Me.MTitle.Text, _pOfficer.OfficerTitle))
                End If
                cOrgRow.Title = _pOfficer.OfficerTitle
                cOrgRow.Name_DataChanged = False

            End If

            ' Gender is derived from the downloaded title only for a person not yet saved;
            ' existing people keep their gender.
            If isNew Then
                cboGender.Text = sTitle_Gender_Check(This_CH_Officer.OfficerTitle)
            End If

            If DownloadView.Set_CHView(tb_Surname, ToolTip1, StrConv(This_CH_Officer.OfficerName, VbStrConv.ProperCase), False, isNew, ) Then
                m_lstOfficerDDiffs.Add(New DownloadDifference("Officer", Utility.OfficerFields.Surname, tb_Surname.Text, _pOfficer.OfficerName))
            End If
            cOrgRow.Surname = _pOfficer.OfficerName
            cOrgRow.Name_DataChanged = False

            If DownloadView.Set_CHView(tb_Forenames, ToolTip1, StrConv(This_CH_Officer.OfficerForename, VbStrConv.ProperCase), False, isNew, ) Then
                m_lstOfficerDDiffs.Add(New DownloadDifference("Officer", Utility.OfficerFields.Forenames, tb_Forenames.Text, _pOfficer.OfficerForename))
            End If
            cOrgRow.Forenames = _pOfficer.OfficerForename
            cOrgRow.Name_DataChanged = False
            bedit = True
            NameChanges()
            bedit = False

            ' Nationality applies only when the downloaded record is a director.
            ' PMDebugNationality selects the combo box or the text box, and both routes reset the
            ' same cOrgRow field and call the same handler.
            If This_CH_Officer.OfficerType.ToLower = "director" Then

                If PMDebugNationality Then

                    If DownloadView.Set_CHView(cbo_Nationality, ToolTip1, StrConv(This_CH_Officer.OfficerNationality, VbStrConv.ProperCase), False, isNew, ) Then
                        m_lstOfficerDDiffs.Add(New DownloadDifference("Officer", Utility.OfficerFields.Nationality, cbo_Nationality.Text, _pOfficer.OfficerNationality))
                    End If
                    cOrgRow.Nationality = _pOfficer.OfficerNationality
                    cOrgRow.Nationality_DataChanged = False
                    bedit = True
                    NationalityChanges()
                    bedit = False

                Else

                    If DownloadView.Set_CHView(tb_Nationality, ToolTip1, StrConv(This_CH_Officer.OfficerNationality, VbStrConv.ProperCase), False, isNew, ) Then
                        m_lstOfficerDDiffs.Add(New DownloadDifference("Officer", Utility.OfficerFields.Nationality, tb_Nationality.Text, _pOfficer.OfficerNationality))
                    End If

                    cOrgRow.Nationality = _pOfficer.OfficerNationality
                    cOrgRow.Nationality_DataChanged = False
                    bedit = True
                    NationalityChanges()
                    bedit = False

                End If

            End If

            ' This test reads the stored officer's type, whereas the nationality and occupation
            ' tests read the downloaded one. Date of birth is still judged against PersonKey, set
            ' a few lines above.
            If _pOfficer.OfficerType.ToLower = "director" Then
                If DownloadView.Set_CHView(tb_Dob, ToolTip1, This_CH_Officer.OfficerDOB, False, isNew, ) Then
                    m_lstOfficerDDiffs.Add(New DownloadDifference("Officer", Utility.OfficerFields.DOB, tb_Dob.Text, _pOfficer.OfficerDOB))
                End If
                cOrgRow.DOB = _pOfficer.OfficerDOB
            End If
            isNew = OfficerKey = 0

            If This_CH_Officer.OfficerType.ToLower = "director" Then
                ' Occupation is proper-cased and judged against OfficerKey, since it is held per
                ' appointment.
                If DownloadView.Set_CHView(tb_OfficerOccupation, ToolTip1, StrConv(This_CH_Officer.OfficerOccupation, VbStrConv.ProperCase), , isNew) Then
                    m_lstOfficerDDiffs.Add(New DownloadDifference("Officer", Utility.OfficerFields.Occupation, tb_OfficerOccupation.Text, _pOfficer.OfficerOccupation))
                End If
                cOrgRow.OfficerOccupation = _pOfficer.OfficerOccupation
                cOrgRow.Occupation_DataChanged = False
                bedit = True
                OfficerOccupationChanges()
                bedit = False
            End If

            ' The default occupation is offered only in OFFICER mode for a director with
            ' cb_UseDefaultAuth ticked. A difference is recorded only for a new officer; for an
            ' existing one the view is set and the result ignored. The difference uses
            ' PersonFields rather than OfficerFields.
            If Me.MyMode = Modes.OFFICER Then
                If This_CH_Officer.OfficerType.ToLower = "director" Then
                    If cb_UseDefaultAuth.Checked Then

                        If isNew Then
                            If DownloadView.Set_CHView(tb_DefaultOccupation, ToolTip1, StrConv(This_CH_Officer.OfficerOccupation, VbStrConv.ProperCase), False, isNew, ) Then
                                m_lstOfficerDDiffs.Add(New DownloadDifference("Officer", Utility.PersonFields.Default_Occupation, tb_DefaultOccupation.Text, _pOfficer.OfficerOccupation))
                            End If
                        Else
                            DownloadView.Set_CHView(tb_DefaultOccupation, ToolTip1, StrConv(This_CH_Officer.OfficerOccupation, VbStrConv.ProperCase), False, isNew, )
                        End If

                        cOrgRow.DefaultOccupation = _pOfficer.OfficerOccupation

                    End If
                End If
            End If

            isNew = OfficerKey = 0

            If pOfficer.OfficerAppointed <> Nothing Then

                If DownloadView.Set_CHView(cDateAppointed, ToolTip1, Format(This_CH_Officer.OfficerAppointed, "dd/MM/yyyy"), False, isNew, ) Then
                    m_lstOfficerDDiffs.Add(New DownloadDifference("Officer", Utility.OfficerFields.Appointed_Date, cDateAppointed.Text, Format(_pOfficer.OfficerAppointed, "dd/MM/yyyy")))
                End If
                cOrgRow.DateAppointed = Format(_pOfficer.OfficerAppointed, "dd/MM/yyyy")

                bedit = True
            Else
                DownloadView.Set_CHView(cDateAppointed, ToolTip1, "", , isNew, )
            End If


            ' This line overwrites whatever the branch above stored in DateAppointed, giving an
            ' empty string when the stored date is the default value.
            cOrgRow.DateAppointed = If(_pOfficer.OfficerAppointed = Nothing, String.Empty, Format(_pOfficer.OfficerAppointed, "dd/MM/yyyy"))

            cOrgRow.Appointed_DateFiled = CStr(True)
            bedit = True

            cb_Appointed_Filed.Checked = True

            ' The value placed in cdateLeft is built from _pOfficer's resigned date, not from the
            ' downloaded record. It is shown as a short date, or empty when that date is the
            ' default value.
            If DownloadView.Set_CHView(cdateLeft, ToolTip1, CStr(If(_pOfficer.OfficerResigned = Nothing, String.Empty, _pOfficer.OfficerResigned.ToShortDateString)), , isNew) Then
                m_lstOfficerDDiffs.Add(New DownloadDifference("Officer", Utility.OfficerFields.Date_Left, cdateLeft.Text, CStr(If(_pOfficer.OfficerResigned = Nothing, String.Empty, _pOfficer.OfficerResigned.ToShortDateString))))
            End If

            cOrgRow.DateLeft = If(_pOfficer.OfficerResigned = Nothing, String.Empty, _pOfficer.OfficerResigned.ToShortDateString)
            bedit = True


        End If

        ' This runs after both branches, so it covers corporate and individual officers alike.
        isNew = OfficerKey = 0

        ' The officer type is matched without regard to case against the two LLP member kinds;
        ' only these show the designated member checkbox value.
        If pOfficer.OfficerType.ToLower = "llp member" Or (pOfficer.OfficerType.ToLower = "corporate llp member") Then


            If DownloadView.Set_CHView(cb_DesignatedMember, ToolTip1, pOfficer.OfficerDesignatedInd, , isNew) Then
                m_lstOfficerDDiffs.Add(New DownloadDifference("Officer", Utility.OfficerFields.Designated_Member, cb_DesignatedMember.Checked.ToString, _pOfficer.OfficerDesignatedInd))
            End If

        End If

    End Sub


End Class
