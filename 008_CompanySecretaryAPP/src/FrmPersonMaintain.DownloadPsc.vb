' Fills the person maintenance form from a downloaded PSC record and builds, in
' m_lstOfficerDDiffs, a list of the fields where the downloaded value differs from the form.
' Officer details come from the passed AR_Officer: one branch handles corporate officers and the
' other handles individuals. PSC details come from the PSCDownload row: status, trust or firm,
' four nature-of-control conditions, and the notified and ceased dates. Each field goes through
' Set_CHView, and a True return is what causes a DownloadDifference to be added. The method also
' writes into cOrgRow and toggles the shared bedit and bLoading flags around the calls that depend
' on them.
Imports ClientManager_BLL
Imports CompanySecretary_APP.General
Imports CompanySecretary_APP.General.DownloadView
Imports System.Collections.Generic

Partial Public Class FrmPersonMaintain
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' The incoming isNew is only used by StoreDownloadedResidentialAddress. Each branch then
    ''' overwrites isNew from PersonKey or OfficerKey, so later fields ignore the caller's value.
    ''' This_CH_Officer must be non-null, and its OfficerIsCorporate must be a non-null string
    ''' because ToUpper is called on it.
    ''' </summary>
    Private Sub PopulateDataDownloadPSC(ByVal This_CH_Officer As AR_Officer, ByVal isNew As Boolean)

        ' The list is created lazily and emptied on every call, so differences from an earlier
        ' download never carry into this one.
        If m_lstOfficerDDiffs Is Nothing Then m_lstOfficerDDiffs = New List(Of DownloadDifference)
        m_lstOfficerDDiffs.Clear()

        StoreDownloadedResidentialAddress(This_CH_Officer, PSCDownload, isNew)

        ' ToUpper makes the check case-insensitive, so "true" and "True" both select the corporate
        ' branch. Any other text, including an empty string, falls to the individual branch.
        If This_CH_Officer.OfficerIsCorporate.ToUpper = "TRUE" Then
            UiTab1.SelectedTab = tp_Address3
            ' Corporate fields belong to the organisation row, so newness is judged by PersonKey,
            ' not OfficerKey.
            isNew = (PersonKey = 0)
            ' Each field follows the same pattern. The downloaded value is proper-cased and passed
            ' to Set_CHView. A True result logs the control's text against _pOfficer's value. The
            ' field in cOrgRow is then set from _pOfficer and its DataChanged flag is cleared,
            ' which must happen before the matching *Changes routine runs.
            If Set_CHView(tb_Surname, ToolTip1, StrConv(This_CH_Officer.OfficerName, VbStrConv.ProperCase), False, isNew, 0, Nothing) Then
                m_lstOfficerDDiffs.Add(New DownloadDifference("PSC", Utility.OfficerFields.CorporateName, tb_Surname.Text, _pOfficer.OfficerName, 0))
            End If
            cOrgRow.OfficerSurname = _pOfficer.OfficerName
            cOrgRow.Name_DataChanged = False
            ' bedit is held True only for the length of each *Changes call and is reset straight
            ' after, so it never stays set into the next field.
            If 1 = 1 Then bedit = True
            SurnameChanges()
            If 1 = 1 Then bedit = False

            If Set_CHView(tb_GoverningLaw, ToolTip1, StrConv(This_CH_Officer.OfficerGovLaw, VbStrConv.ProperCase), False, isNew, 0, Nothing) Then
                m_lstOfficerDDiffs.Add(New DownloadDifference("PSC", Utility.OfficerFields.GoverningLaw, tb_GoverningLaw.Text, _pOfficer.OfficerGovLaw, 0))
            End If
            cOrgRow.GoverningLaw = _pOfficer.OfficerGovLaw
            cOrgRow.GovLaw_DataChanged = False
            If 1 = 1 Then bedit = True
            Govinglawchanges()
            If 1 = 1 Then bedit = False

            If Set_CHView(tb_LegalForm, ToolTip1, StrConv(This_CH_Officer.OfficerLegalForm, VbStrConv.ProperCase), False, isNew, 0, Nothing) Then
                m_lstOfficerDDiffs.Add(New DownloadDifference("PSC", Utility.OfficerFields.LegalForm, tb_LegalForm.Text, _pOfficer.OfficerLegalForm, 0))
            End If
            cOrgRow.LegalForm = _pOfficer.OfficerLegalForm
            cOrgRow.LegalForm_DataChanged = False
            If 1 = 1 Then bedit = True
            Legalformchanges()
            If 1 = 1 Then bedit = False

            ' Place of registration is the only corporate field passed as downloaded, without
            ' proper-casing.
            If Set_CHView(tb_PlaceOfRegistration, ToolTip1, This_CH_Officer.OfficerPlaceOfReg, False, isNew, 0, Nothing) Then
                m_lstOfficerDDiffs.Add(New DownloadDifference("PSC", Utility.OfficerFields.PlaceOfReg, tb_PlaceOfRegistration.Text, _pOfficer.OfficerPlaceOfReg, 0))
            End If
            cOrgRow.PlaceOfRegistration = _pOfficer.OfficerPlaceOfReg
            cOrgRow.PlaceOfReg_DataChanged = False
            If 1 = 1 Then bedit = True
            PlaceofRegchanges()
            If 1 = 1 Then bedit = False
            ' A registration number of "0" or blank counts as none. The textbox is then left
            ' untouched, and if it still holds text, that text is logged against an empty
            ' downloaded value.
            If This_CH_Officer.OfficerRegNo = "0" Or String.IsNullOrEmpty(This_CH_Officer.OfficerRegNo) Then
                If tb_RegistrationNo.Text <> "" Then
                    m_lstOfficerDDiffs.Add(New DownloadDifference("PSC", Utility.CompanyFields.CoRegNum, tb_RegistrationNo.Text, ""))
                End If
            Else
                ' The downloaded number and the textbox text both go through
                ' InsertLeadingZerosIntoString with width 8, so both values in the difference are
                ' in the same padded form.
                If Set_CHView(tb_RegistrationNo, ToolTip1, (Utility.InsertLeadingZerosIntoString(This_CH_Officer.OfficerRegNo, 8)), False, isNew, 0, Nothing) Then
                    m_lstOfficerDDiffs.Add(New DownloadDifference("PSC", Utility.CompanyFields.CoRegNum, Utility.InsertLeadingZerosIntoString(tb_RegistrationNo.Text, 8), _pOfficer.OfficerRegNo))
                End If
            End If
            cOrgRow.RegistrationNo = _pOfficer.OfficerRegNo
            cOrgRow.RegNo_DataChanged = False
            If 1 = 1 Then bedit = True
            RegNoChanges()
            If 1 = 1 Then bedit = False
        Else
            UiTab1.SelectedTab = tp_Address1
            ' The service-address radio is judged by OfficerKey. The personal fields that follow
            ' are judged by PersonKey, which is why isNew is reassigned twice here.
            isNew = (OfficerKey = 0)
            SetPSCServiceAddressRadioCHView(_pOfficer, isNew)
            isNew = (PersonKey = 0)
            ' The title is only set when _pOfficer has one. Spaces and full stops are trimmed from
            ' both ends of the downloaded title before comparison.
            If _pOfficer.OfficerTitle <> "" Then
                If Set_CHView(MTitle, ToolTip1, This_CH_Officer.OfficerTitle.Trim(" "c, "."c), False, isNew, 0, Nothing) Then
                    m_lstOfficerDDiffs.Add(New DownloadDifference("PSC", Utility.OfficerFields.Title, MTitle.Text, _pOfficer.OfficerTitle, 0))
                End If
                cOrgRow.Title = _pOfficer.OfficerTitle
                cOrgRow.Name_DataChanged = False
            End If
            ' Gender is derived from the title only for a new person, so an existing person's
            ' recorded gender is never overwritten by a download.
            If isNew Then cboGender.Text = sTitle_Gender_Check(This_CH_Officer.OfficerTitle)
            If Set_CHView(tb_Forenames, ToolTip1, StrConv(This_CH_Officer.OfficerForename, VbStrConv.ProperCase), False, isNew, 0, Nothing) Then
                m_lstOfficerDDiffs.Add(New DownloadDifference("PSC", Utility.OfficerFields.Forenames, tb_Forenames.Text, _pOfficer.OfficerForename, 0))
            End If
            cOrgRow.Forenames = _pOfficer.OfficerForename
            cOrgRow.Name_DataChanged = False
            If Set_CHView(tb_Surname, ToolTip1, StrConv(This_CH_Officer.OfficerName, VbStrConv.ProperCase), False, isNew, 0, Nothing) Then
                m_lstOfficerDDiffs.Add(New DownloadDifference("PSC", Utility.OfficerFields.Surname, tb_Surname.Text, _pOfficer.OfficerName, 0))
            End If
            cOrgRow.OfficerSurname = _pOfficer.OfficerName
            cOrgRow.Name_DataChanged = False
            If 1 = 1 Then bedit = True
            SurnameChanges()
            If 1 = 1 Then bedit = False
            ' PMDebugNationality chooses between the combo box and the plain textbox. Apart from
            ' the control used, both branches update cOrgRow and call NationalityChanges in the
            ' same way.
            If PMDebugNationality Then
                If Set_CHView(cbo_Nationality, ToolTip1, StrConv(This_CH_Officer.OfficerNationality, VbStrConv.ProperCase), False, isNew, 0, Nothing) Then
                    m_lstOfficerDDiffs.Add(New DownloadDifference("PSC", Utility.OfficerFields.OfficerNationality, cbo_Nationality.Text, _pOfficer.OfficerNationality, 0))
                End If
                cOrgRow.Nationality = _pOfficer.OfficerNationality
                cOrgRow.Nationality_DataChanged = False
                If 1 = 1 Then bedit = True
                NationalityChanges()
                If 1 = 1 Then bedit = False
            Else
                If Set_CHView(tb_Nationality, ToolTip1, StrConv(This_CH_Officer.OfficerNationality, VbStrConv.ProperCase), False, isNew, 0, Nothing) Then
                    m_lstOfficerDDiffs.Add(New DownloadDifference("PSC", Utility.OfficerFields.OfficerNationality, tb_Nationality.Text, _pOfficer.OfficerNationality, 0))
                End If
                cOrgRow.Nationality = _pOfficer.OfficerNationality
                cOrgRow.Nationality_DataChanged = False
                If 1 = 1 Then bedit = True
                NationalityChanges()
                If 1 = 1 Then bedit = False
            End If

            ' The residential address is read from pOfficer rather than _pOfficer.
            ' ResAddress_Filed is set True and ResAddress_DataChanged False before AddressChanges
            ' runs for the HomeService check.
            cOrgRow.County = pOfficer.ResidentialCounty
            cOrgRow.Town = pOfficer.ResidentialPostTown
            cOrgRow.Add2 = pOfficer.ResidentialStreet
            cOrgRow.Add1 = pOfficer.ResidentialPremise
            cOrgRow.Postcode = pOfficer.ResidentialPostcode
            cOrgRow.CountryOfResidence = pOfficer.ResidentialCountry
            cOrgRow.ResAddress_Filed = True
            cOrgRow.ResAddress_DataChanged = False
            If 1 = 1 Then bedit = True
            AddressChanges(AddressCheck.HomeService)
            If 1 = 1 Then bedit = False

            ' Occupation is only taken in OFFICER mode with the default-authentication box ticked.
            ' Unlike the other fields, it clears no DataChanged flag and calls no *Changes
            ' routine.
            If MyMode = Modes.OFFICER AndAlso cb_UseDefaultAuth.Checked Then
                If Set_CHView(tb_DefaultOccupation, ToolTip1, StrConv(This_CH_Officer.OfficerOccupation, VbStrConv.ProperCase), False, isNew, 0, Nothing) Then
                    m_lstOfficerDDiffs.Add(New DownloadDifference("PSC", Utility.OfficerFields.Occupation, tb_DefaultOccupation.Text, _pOfficer.OfficerOccupation, 0))
                End If
                cOrgRow.DefaultOccupation = _pOfficer.OfficerOccupation
            End If
        End If


        ' bLoading is restored from this saved value once the PSC fields have been set, on every
        ' path.
        Dim currentSetting As Boolean = bLoading
        ' For a new officer, bLoading is raised and PopulateConditions runs before the condition
        ' controls are set. From here on, isNew follows OfficerKey for every PSC field.
        If OfficerKey = 0 Then
            bLoading = True
            PopulateConditions()

            isNew = True
        Else
            isNew = False
        End If
        ' Without a downloaded row none of the PSC fields are touched, but bLoading is still
        ' restored at the end.
        If Not PSCDownload Is Nothing Then

            ' NzLong returns a number that is used as a Boolean, so any non-zero status counts. A
            ' zero or missing status sets a blank dropdown value and logs no difference.
            If NzLong(PSCDownload("Status"), 0) Then
                ' The status reference passes through PostFixStatusRefNo, then
                ' GetCHShortStatement, then ConvertPSCStatusToDDValue. The same chain is evaluated
                ' again to produce the logged downloaded value.
                If Set_CHView(cbo_PSCStatus, ToolTip1, ConvertPSCStatusToDDValue(clsConditionManager.GetCHShortStatement(clsConditionManager.PostFixStatusRefNo(PSCDownload("Status")), True)), False, isNew, 0, Nothing) Then
                    m_lstOfficerDDiffs.Add(New DownloadDifference("PSC", Utility.PSCFields.FilingStatus, cbo_PSCStatus.Text, ConvertPSCStatusToDDValue(clsConditionManager.GetCHShortStatement(clsConditionManager.PostFixStatusRefNo(PSCDownload("Status")), True))))
                End If
            Else
                Set_CHView(cbo_PSCStatus, ToolTip1, ConvertPSCStatusToDDValue(""), False, isNew, 0, Nothing)
            End If

            Dim trustorFirmText As String
            ' Condition5 maps 1 to "A firm" and 2 to "A trust"; any other value gives an empty
            ' string. For example, Condition5 = 2 gives "A trust". This text is also used later to
            ' classify the nature-of-control differences.
            If NzLong(PSCDownload("Condition5"), 0) = 1 Then
                trustorFirmText = "A firm"
            ElseIf NzLong(PSCDownload("Condition5"), 0) = 2 Then
                trustorFirmText = "A trust"
            Else
                trustorFirmText = String.Empty
            End If

            ' A non-zero Condition5 makes the PSC-for checkbox, the trust/firm dropdown and its
            ' label visible. Ticking the checkbox logs nothing; only the trust/firm choice is
            ' logged, using the dropdown's SelectedValue.
            If NzLong(PSCDownload("Condition5"), 0) Then
                cb_PSCFor.Visible = True
                cbo_TrustOrFirm.Visible = True
                lbl_TrustOrFirm.Visible = True
                Set_CHView(cb_PSCFor, ToolTip1, "True", False, isNew, 0, Nothing)
                If Set_CHView(cbo_TrustOrFirm, ToolTip1, trustorFirmText, False, isNew, 0, Nothing) Then
                    m_lstOfficerDDiffs.Add(New DownloadDifference("PSC", Utility.PSCFields.TrusteeOrFirm, cbo_TrustOrFirm.SelectedValue, trustorFirmText))
                End If
            Else
                ' Here Condition5 is zero. The checkbox is cleared only if it is currently ticked.
                ' Only when that clearing reports a change is the trust/firm dropdown reset, and
                ' with Condition5 at zero the Select always yields an empty string.
                If cb_PSCFor.Checked Then
                    If Set_CHView(cb_PSCFor, ToolTip1, "False", False, isNew, 0, Nothing) Then
                        Select Case NzLong(PSCDownload("Condition5"), 0)
                            Case 1
                                trustorFirmText = "A firm"
                            Case 2
                                trustorFirmText = "A trust"
                            Case Else
                                trustorFirmText = String.Empty
                        End Select
                        If Set_CHView(cbo_TrustOrFirm, ToolTip1, trustorFirmText, False, isNew, 0, Nothing) Then
                            m_lstOfficerDDiffs.Add(New DownloadDifference("PSC", Utility.PSCFields.TrusteeOrFirm, cbo_TrustOrFirm.SelectedValue, trustorFirmText))
                        End If
                    End If
                Else
                    Set_CHView(cb_PSCFor, ToolTip1, "False", False, isNew, 0, Nothing)
                End If

            End If


            ' The condition id is narrowed to Short. Its short statement is kept in strName for
            ' classification, and the displayed value is looked up again through CLng.
            Dim id As Short = NzLong(PSCDownload("Condition1"), 0)
            Dim strName As String = clsConditionManager.GetCHShortStatement(id, True)
            If Set_CHView(cbo_Condition1, ToolTip1, ConvertNatureOfCtlToDDValue(clsConditionManager.GetCHShortStatement(CLng(id), True)), False, isNew, 0, Nothing) Then
                ' When ConditionMatchPSCFor returns False, the statement's trimmed, lower-cased
                ' ending decides the field. Ending in "firm" logs under FirmCondition1, ending in
                ' "trust" logs under TrustCondition1, and anything else logs under PSCCondition1.
                ' A matching statement always logs under PSCCondition1.
                If Not ConditionMatchPSCFor(strName, trustorFirmText) Then
                    If strName.ToLower.Trim.EndsWith("firm") Then
                        m_lstOfficerDDiffs.Add(New DownloadDifference("PSC", Utility.PSCFields.FirmCondition1, cbo_Condition1.Text, ConvertNatureOfCtlToDDValue(clsConditionManager.GetCHShortStatement(CLng(id), True))))
                    ElseIf strName.ToLower.Trim.EndsWith("trust") Then
                        m_lstOfficerDDiffs.Add(New DownloadDifference("PSC", Utility.PSCFields.TrustCondition1, cbo_Condition1.Text, ConvertNatureOfCtlToDDValue(clsConditionManager.GetCHShortStatement(CLng(id), True))))
                    Else
                        m_lstOfficerDDiffs.Add(New DownloadDifference("PSC", Utility.PSCFields.PSCCondition1, cbo_Condition1.Text, ConvertNatureOfCtlToDDValue(clsConditionManager.GetCHShortStatement(CLng(id), True))))
                    End If

                Else
                    m_lstOfficerDDiffs.Add(New DownloadDifference("PSC", Utility.PSCFields.PSCCondition1, cbo_Condition1.Text, ConvertNatureOfCtlToDDValue(clsConditionManager.GetCHShortStatement(CLng(id), True))))
                End If
                ' Any changed condition ticks cb_Nature_DataChanged. It is never unticked in this
                ' method, so one change among the four is enough to leave it set.
                cb_Nature_DataChanged.Checked = True
            End If
            ' Condition2 repeats the Condition1 steps, reusing strName and the same trust/firm
            ' text.
            Dim id2 As Short = NzLong(PSCDownload("Condition2"), 0)
            strName = clsConditionManager.GetCHShortStatement(id2, True)
            If Set_CHView(cbo_Condition2, ToolTip1, ConvertNatureOfCtlToDDValue(clsConditionManager.GetCHShortStatement(CLng(id2), True)), False, isNew, 0, Nothing) Then
                If Not ConditionMatchPSCFor(strName, trustorFirmText) Then
                    If strName.ToLower.Trim.EndsWith("firm") Then
                        m_lstOfficerDDiffs.Add(New DownloadDifference("PSC", Utility.PSCFields.FirmCondition2, cbo_Condition2.Text, ConvertNatureOfCtlToDDValue(clsConditionManager.GetCHShortStatement(CLng(id2), True))))
                    ElseIf strName.ToLower.Trim.EndsWith("trust") Then
                        m_lstOfficerDDiffs.Add(New DownloadDifference("PSC", Utility.PSCFields.TrustCondition2, cbo_Condition2.Text, ConvertNatureOfCtlToDDValue(clsConditionManager.GetCHShortStatement(CLng(id2), True))))
                    Else
                        m_lstOfficerDDiffs.Add(New DownloadDifference("PSC", Utility.PSCFields.PSCCondition2, cbo_Condition2.Text, ConvertNatureOfCtlToDDValue(clsConditionManager.GetCHShortStatement(CLng(id2), True))))
                    End If
                Else
                    m_lstOfficerDDiffs.Add(New DownloadDifference("PSC", Utility.PSCFields.PSCCondition2, cbo_Condition2.Text, ConvertNatureOfCtlToDDValue(clsConditionManager.GetCHShortStatement(CLng(id2), True))))
                End If
                cb_Nature_DataChanged.Checked = True
            End If


            ' Conditions 3 and 4 are checkboxes, so they get Boolean values. Both the checkbox
            ' state and the downloaded value are logged as their ToString text.
            Dim id3 As Short = NzLong(PSCDownload("Condition3"), 0)
            strName = clsConditionManager.GetCHShortStatement(id3, True)
            If Set_CHView(cb_Condition3, ToolTip1, ConvertNatureOfCtlToBoolValue(clsConditionManager.GetCHShortStatement(CLng(id3), True)), False, isNew, 0, Nothing) Then
                If Not ConditionMatchPSCFor(strName, trustorFirmText) Then
                    If strName.ToLower.Trim.EndsWith("firm") Then
                        m_lstOfficerDDiffs.Add(New DownloadDifference("PSC", Utility.PSCFields.FirmCondition3, cb_Condition3.Checked.ToString, ConvertNatureOfCtlToBoolValue(clsConditionManager.GetCHShortStatement(CLng(id3), True)).ToString))
                    ElseIf strName.ToLower.Trim.EndsWith("trust") Then
                        m_lstOfficerDDiffs.Add(New DownloadDifference("PSC", Utility.PSCFields.TrustCondition3, cb_Condition3.Checked.ToString, ConvertNatureOfCtlToBoolValue(clsConditionManager.GetCHShortStatement(CLng(id3), True)).ToString))
                    Else
                        m_lstOfficerDDiffs.Add(New DownloadDifference("PSC", Utility.PSCFields.PSCCondition3, cb_Condition3.Checked.ToString, ConvertNatureOfCtlToBoolValue(clsConditionManager.GetCHShortStatement(CLng(id3), True)).ToString))
                    End If
                Else
                    m_lstOfficerDDiffs.Add(New DownloadDifference("PSC", Utility.PSCFields.PSCCondition3, cb_Condition3.Checked.ToString, ConvertNatureOfCtlToBoolValue(clsConditionManager.GetCHShortStatement(CLng(id3), True)).ToString))
                End If
                cb_Nature_DataChanged.Checked = True
            End If

            ' Condition4 follows the Condition3 steps, with its own Firm, Trust and PSC field
            ' codes.
            Dim id4 As Short = NzLong(PSCDownload("Condition4"), 0)
            strName = clsConditionManager.GetCHShortStatement(id4, True)
            If Set_CHView(cb_Condition4, ToolTip1, ConvertNatureOfCtlToBoolValue(clsConditionManager.GetCHShortStatement(CLng(id4), True)), False, isNew, 0, Nothing) Then
                If Not ConditionMatchPSCFor(strName, trustorFirmText) Then
                    If strName.ToLower.Trim.EndsWith("firm") Then
                        m_lstOfficerDDiffs.Add(New DownloadDifference("PSC", Utility.PSCFields.FirmCondition4, cb_Condition4.Checked.ToString, ConvertNatureOfCtlToBoolValue(clsConditionManager.GetCHShortStatement(CLng(id4), True)).ToString))
                    ElseIf strName.ToLower.Trim.EndsWith("trust") Then
                        m_lstOfficerDDiffs.Add(New DownloadDifference("PSC", Utility.PSCFields.TrustCondition4, cb_Condition4.Checked.ToString, ConvertNatureOfCtlToBoolValue(clsConditionManager.GetCHShortStatement(CLng(id4), True)).ToString))
                    Else
                        m_lstOfficerDDiffs.Add(New DownloadDifference("PSC", Utility.PSCFields.PSCCondition4, cb_Condition4.Checked.ToString, ConvertNatureOfCtlToBoolValue(clsConditionManager.GetCHShortStatement(CLng(id4), True)).ToString))
                    End If
                Else
                    m_lstOfficerDDiffs.Add(New DownloadDifference("PSC", Utility.PSCFields.PSCCondition4, cb_Condition4.Checked.ToString, ConvertNatureOfCtlToBoolValue(clsConditionManager.GetCHShortStatement(CLng(id4), True)).ToString))
                End If
                cb_Nature_DataChanged.Checked = True
            End If

            ' Only an empty StatementType is treated as a filed PSC, which ticks
            ' cb_Appointed_FiledPSC and sets bPSCFiled. The "Linked" and "Statement" cases change
            ' nothing here.
            Dim stmtType As String = NzString(PSCDownload("StatementType"), "")

            Select Case stmtType
                Case ""
                    cb_Appointed_FiledPSC.Checked = True
                    bPSCFiled = True

                    ' Date.MinValue stands for a missing date, so an absent Notified value blanks
                    ' the from-date without logging. Present dates are formatted day first, as
                    ' dd/MM/yyyy.
                    If NzDate(PSCDownload("Notified"), Date.MinValue) <> Date.MinValue Then
                        If Set_CHView(cc_PSCFrom, ToolTip1, Format(PSCDownload("Notified"), "dd/MM/yyyy"), False, isNew, 0, Nothing) Then
                            m_lstOfficerDDiffs.Add(New DownloadDifference("PSC", Utility.OfficerFields.PSCFrom, cc_PSCFrom.Text, Format(PSCDownload("Notified"), "dd/MM/yyyy"), 0))
                        End If
                    Else
                        Set_CHView(cc_PSCFrom, ToolTip1, "", False, isNew, 0, Nothing)
                    End If

                    If NzDate(PSCDownload("Ceased"), Date.MinValue) <> Date.MinValue Then
                        ' A ceased date is compared as existing data, and its difference logged,
                        ' only when the downloaded row carries a non-zero OfficerKey. Otherwise it
                        ' is set as new and nothing is logged.
                        If NzLong(PSCDownload("OfficerKey"), 0) Then
                            If Set_CHView(cc_PSCTo, ToolTip1, Format(PSCDownload("Ceased"), "dd/MM/yyyy"), False, False, 0, Nothing) Then
                                m_lstOfficerDDiffs.Add(New DownloadDifference("PSC", Utility.OfficerFields.PSCTo, cc_PSCTo.Text, Format(PSCDownload("Ceased"), "dd/MM/yyyy"), 0))
                            End If
                        Else
                            Set_CHView(cc_PSCTo, ToolTip1, Format(PSCDownload("Ceased"), "dd/MM/yyyy"), False, True, 0, Nothing)
                        End If
                    Else
                        Set_CHView(cc_PSCTo, ToolTip1, "", False, isNew, 0, Nothing)
                    End If

                    ' For a non-corporate PSC, newness is judged by PersonKey again. The
                    ' downloaded nationality is set without logging any difference.
                    If Not NzBoolean(PSCDownload("IsCorporation"), False) Then
                        isNew = (PersonKey = 0)
                        If PMDebugNationality Then
                            Set_CHView(cbo_Nationality, ToolTip1, NzString(PSCDownload("Nationality"), ""), False, isNew, 0, Nothing)
                        Else
                            Set_CHView(tb_Nationality, ToolTip1, NzString(PSCDownload("Nationality"), ""), False, isNew, 0, Nothing)
                        End If
                        ' A missing date of birth is set as blank, so it can still be logged as a
                        ' difference.
                        If Set_CHView(tb_Dob, ToolTip1, If(NzDate(PSCDownload("DateOfBirth"), Date.MinValue) = Date.MinValue, "", Format(NzDate(PSCDownload("DateOfBirth"), Date.MinValue), "dd/MM/yyyy")), False, isNew, 0, Nothing) Then
                            m_lstOfficerDDiffs.Add(New DownloadDifference("PSC", Utility.OfficerFields.DOB, tb_Dob.Text, Format(PSCDownload("DateOfBirth"), "dd/MM/yyyy"), 0))
                        End If
                    End If

                    ' This restores bLoading inside the filed-PSC case; the assignment after End
                    ' If restores it for every other path as well.
                    bLoading = currentSetting

                Case "Linked"

                Case "Statement"
            End Select
        End If
        bLoading = currentSetting
    End Sub

End Class
