' Lets the person maintenance form apply field differences downloaded from Companies House to its
' controls, in person, officer and PSC modes. The differences live in m_bindlstOfficerDDiffs,
' which is bound to grdOfficerDownloadDiffs. The update button copies the ticked rows and maps
' each FieldName to a control. It marks the difference Dirty and drops it from the binding list,
' then refetches the grid. SetPSCServiceAddressRadioCHView shades the PSC service address radios
' and adds or removes the matching service-address-type difference, creating the binding list if
' none exists yet. SetFormWidth widens the form only while there are differences to show.
#Region "Imports"
Imports System.ComponentModel
Imports System.Data.SqlClient
Imports ClientManager_BLL
Imports ClientManager_BLL.GlobalFunctions
Imports CompanySecretary_APP.General
Imports CompanySecretary_APP.ModGlobal
Imports DocumentFormat.OpenXml
Imports Janus.Windows.GridEX
Imports Janus.Windows.UI
Imports Janus.Windows.UI.CommandBars
Imports Janus.Windows.UI.Tab
Imports System.Linq
Imports Utility = ClientManager_BLL.Utility
#End Region


Partial Public Class FrmPersonMaintain
    Inherits System.Windows.Forms.Form


#Region "Private Functions"

    ''' <summary>
    ''' Maps a PSC status code to its drop-down caption, in either the underscore or the spaced form
    ''' of the code; a Nothing argument would throw at ToUpper.
    ''' </summary>
    Private Function ConvertPSCStatusToDDValue(ByVal sPSCStatus As String) As String

        ' Upper-casing first makes the match case-blind, so "psc_contacted_not_confirmed" and "PSC
        ' Contacted Not Confirmed" both give "PSC Contacted Not Confirmed".
        Select Case sPSCStatus.ToUpper
            Case "PSC_DETAILS_NOT_CONFIRMED",
                "PSC DETAILS NOT CONFIRMED"
                Return "PSC Details Not Confirmed"

            Case "PSC_CONTACTED_NOT_CONFIRMED",
                "PSC CONTACTED NOT CONFIRMED"
                Return "PSC Contacted Not Confirmed"

            Case "PSC_CONTACTED_BUT_NO_RESPONSE",
                "PSC CONTACTED BUT NO RESPONSE"
                Return "PSC Contacted But No Response"

            Case "PSC_EXISTS_BUT_NOT_IDENTIFIED",
                "PSC EXISTS BUT NOT IDENTIFIED"

                Return "PSC Exists But Not Identified"

            Case "RESTRICTIONS_NOTICE_ISSUED_TO_PSC",
                "RESTRICTIONS NOTICE ISSUED TO PSC"

                Return "Restrictions Notice Issued To PSC"

            Case "PSC_HAS_FAILED_TO_CONFIRM_CHANGED_DETAILS",
                "PSC HAS FAILED TO CONFIRM CHANGED DETAILS"

                Return "PSC Has Failed To Confirm Changed Details"

            ' Any unlisted value, including an empty string, falls through to the confirmed
            ' caption.
            Case Else
                Return "PSC Details Confirmed"

        End Select

    End Function

    ''' <summary>
    ''' Returns True only if every entry is "SIGINFLUENCECONTROL". For example,
    ''' {"SIGINFLUENCECONTROL", "OWNERSHIP"} stops at the second entry with False, and an empty list
    ''' returns True because the loop never runs.
    ''' </summary>
    Private Function GetSignificantNatureOfControlStatus(lst As List(Of String)) As Boolean
        Dim bResult As Boolean = True
        For Each str As String In lst
            If str <> "SIGINFLUENCECONTROL" Then
                bResult = False
                Exit For
            End If
        Next
        Return bResult
    End Function

    ''' <summary>
    ''' Uses the wider download width only in download mode, with at least one pending difference,
    ''' and for an existing person (PersonKey not 0); every other case restores the original width.
    ''' </summary>
    Private Sub SetFormWidth()
        If _Is_Download Then
            If m_bindlstOfficerDDiffs IsNot Nothing AndAlso
                m_bindlstOfficerDDiffs.Count > 0 Then
                If PersonKey = 0 Then
                    Me.Width = m_OriginalFormWidth
                Else
                    Me.Width = m_DownloadFormWidth
                End If
            Else
                Me.Width = m_OriginalFormWidth
            End If
        Else
            Me.Width = m_OriginalFormWidth
        End If

        ' Re-centres after each width change so the form does not drift off screen.
        Me.CenterToScreen()
    End Sub

    ''' <summary>
    ''' Shows each breakdown row as either applied (Cancel caption, image 1) or pending (Update
    ''' caption, image 0), based on its Dirty flag.
    ''' </summary>
    Private Sub grdDownloadDiffs_FormattingRow(sender As Object, e As Janus.Windows.GridEX.RowLoadEventArgs)
        ' The type test relies on the row object's ToString returning this exact text; any other
        ' row type is left unformatted.
        If e.Row.DataRow.ToString = "CH_Officer_Breakdown" Then
            'this is a person or officer breakdown row, examine the dirty status
            If DirectCast(e.Row.DataRow, CH_OfficerDownload_Breakdown).Dirty Then
                'dirty status set to true, so row is updated
                e.Row.Cells("Update").Text = "Cancel"
                e.Row.Cells("status").ImageIndex = 1
            Else
                e.Row.Cells("Update").Text = "Update"
                e.Row.Cells("status").ImageIndex = 0
            End If

        End If

        ' PSC breakdown rows get the same Cancel/Update and image treatment as officer rows.
        If e.Row.DataRow.ToString = "CH_PSCDownload_Breakdown" Then
            If DirectCast(e.Row.DataRow, CH_PSCDownload_Breakdown).Dirty Then
                e.Row.Cells("Update").Text = "Cancel"
                e.Row.Cells("status").ImageIndex = 1
            Else
                e.Row.Cells("Update").Text = "Update"
                e.Row.Cells("status").ImageIndex = 0
            End If

        End If

    End Sub

    ''' <summary>
    ''' Rebinds the grid to a new BindingList over the given differences, which later removals in
    ''' btn_Update_Click act on.
    ''' </summary>
    Private Sub PopulateOfficerDDiffBindingList(lst As List(Of DownloadDifference))
        m_bindlstOfficerDDiffs = New BindingList(Of DownloadDifference)(lst)
        grdOfficerDownloadDiffs.DataSource = m_bindlstOfficerDDiffs
        ' Ticking every record makes all differences preselected, so pressing Update with no
        ' changes applies them all.
        grdOfficerDownloadDiffs.CheckAllRecords()
        grdOfficerDownloadDiffs.ColumnAutoResize = True
    End Sub

    ''' <summary>
    ''' Called after entries are removed from the binding list so the grid drops them; the re-tick
    ''' keeps the remaining rows selected.
    ''' </summary>
    Private Sub DDiffBindListRefetch()
        grdOfficerDownloadDiffs.Refetch()
        grdOfficerDownloadDiffs.CheckAllRecords()
    End Sub

#End Region

#Region "Event Handlers"

    ''' <summary>
    ''' Applies each ticked difference to its control; a difference counts as applied only if its
    ''' case sets Dirty, and only then is it removed from the pending list.
    ''' </summary>
    Private Sub btn_Update_Click(sender As Object, e As EventArgs) Handles btn_Update.Click
        Dim lstCheckedValues As New List(Of DownloadDifference)

        ' The ticked rows are listed up front and each one is cloned, so removing entries from the
        ' binding list in the second loop does not disturb the rows being read.
        Dim CopyOfLst = grdOfficerDownloadDiffs.GetCheckedRows().ToList
        Dim dd As DownloadDifference
        For Each dr In CopyOfLst
            ' The clone keeps the AddressDownloadDifference subtype, so the officer
            ' service-address case can still cast it.
            If TypeOf dr.DataRow Is AddressDownloadDifference Then
                dd = New AddressDownloadDifference
            Else
                dd = New DownloadDifference
            End If
            dd.Clone(dr.DataRow)
            lstCheckedValues.Add(dd)
        Next

        'apply them to the control
        dd = Nothing
        For Each dr In lstCheckedValues
            dd = dr
            'get value and apply
            Select Case dd.FieldName
                Case Utility.PersonFields.Forenames.ToString, Utility.OfficerFields.OfficerForename.ToString
                    DownloadView.Set_CHView(tb_Forenames, ToolTip1)
                    dd.Dirty = True
                    NameChanges()

                ' OfficerIsHuman and Surname both mark the surname box and run the name logic;
                ' CorporateName below marks the same box but runs SurnameChanges instead.
                Case Utility.PersonFields.Surname.ToString, Utility.OfficerFields.OfficerIsHuman.ToString
                    DownloadView.Set_CHView(tb_Surname, ToolTip1)
                    dd.Dirty = True
                    NameChanges()

                Case Utility.PersonFields.CorporateName.ToString, Utility.OfficerFields.OfficerIsCorporate.ToString
                    DownloadView.Set_CHView(tb_Surname, ToolTip1)
                    dd.Dirty = True
                    SurnameChanges()

                ' Every appointment and notified date goes to the PSC-from picker in PSC mode, and
                ' to the appointed-date picker otherwise.
                Case Utility.OfficerFields.AppointedOn.ToString,
                    Utility.OfficerFields.Appointed_Date.ToString,
                    Utility.OfficerFields.OfficerAppointed.ToString,
                    Utility.OfficerFields.PSCFrom.ToString, Utility.OfficerFields.Notified.ToString
                    If _MyMode = Modes.PSC Then
                        DownloadView.Set_CHView(cc_PSCFrom, ToolTip1)
                        dd.Dirty = True
                    Else
                        DownloadView.Set_CHView(cDateAppointed, ToolTip1)
                        dd.Dirty = True
                    End If
                Case Utility.PersonFields.Dob.ToString, Utility.OfficerFields.OfficerDOB.ToString
                    DownloadView.Set_CHView(tb_Dob, ToolTip1)
                    dd.Dirty = True

                Case Utility.PersonFields.GoverningLaw.ToString, Utility.OfficerFields.OfficerGovLaw.ToString, Utility.OfficerFields.Goverining_Law.ToString
                    DownloadView.Set_CHView(tb_GoverningLaw, ToolTip1)
                    dd.Dirty = True

                Case Utility.PersonFields.LegalForm.ToString, Utility.OfficerFields.OfficerLegalForm.ToString, Utility.OfficerFields.Legal_Form.ToString
                    DownloadView.Set_CHView(tb_LegalForm, ToolTip1)
                    dd.Dirty = True

                ' PMDebugNationality chooses between the combo-box and text-box nationality
                ' controls; both paths then run NationalityChanges.
                Case Utility.PersonFields.Nationality.ToString, Utility.OfficerFields.OfficerNationality.ToString, Utility.PersonFields.Nationality2.ToString
                    If PMDebugNationality Then
                        ' The item is looked up by the download value as its key, so the value
                        ' must match an existing combo entry.
                        cbo_Nationality.SelectedItem = cbo_Nationality.Items(dd.DownloadValue)
                        DownloadView.Set_CHView(cbo_Nationality, ToolTip1)
                        dd.Dirty = True
                        NationalityChanges()
                    Else
                        DownloadView.Set_CHView(tb_Nationality, ToolTip1)
                        dd.Dirty = True
                        NationalityChanges()
                    End If

                ' With the default-authority box ticked, both the default and the officer
                ' occupation fields are shown as changed; OfficerOccupationChanges runs either
                ' way.
                Case Utility.OfficerFields.OfficerOccupation.ToString, Utility.OfficerFields.Occupation.ToString, Utility.PersonFields.Default_Occupation.ToString
                    If cb_UseDefaultAuth.Checked Then
                        DownloadView.Set_CHView(tb_DefaultOccupation, ToolTip1)
                        DownloadView.Set_CHView(tb_OfficerOccupation, ToolTip1)
                        dd.Dirty = True
                    Else
                        DownloadView.Set_CHView(tb_OfficerOccupation, ToolTip1)
                        dd.Dirty = True
                    End If
                    OfficerOccupationChanges()


                Case Utility.PersonFields.PlaceOfRegistration.ToString, Utility.OfficerFields.PlaceOfReg.ToString, Utility.OfficerFields.Place_of_Registration.ToString, Utility.OfficerFields.OfficerPlaceOfReg.ToString
                    DownloadView.Set_CHView(tb_PlaceOfRegistration, ToolTip1)
                    dd.Dirty = True

                ' Residential and service first-line fields share the address block view and are
                ' checked as home/service addresses, while ORLine1 below is checked as a
                ' registered-office address.
                Case Utility.PersonFields.ResLine1.ToString,
                    Utility.OfficerFields.OfficeLine1.ToString,
                    Utility.PersonFields.SecLine1.ToString,
                    Utility.OfficerFields.OfficerResidentialAddress.ToString,
                    Utility.OfficerFields.ResidentialAddress.ToString
                    SetResAddressBlockView()
                    dd.Dirty = True
                    AddressChanges(AddressCheck.HomeService)
                Case Utility.OfficerFields.ORLine1.ToString
                    SetResAddressBlockView()
                    dd.Dirty = True
                    AddressChanges(AddressCheck.RegOfficeNonService)

                ' The Section text decides whether this belongs to the PSC or the officer
                ' service-address radios.
                Case Utility.OfficerFields.OfficerServiceAddressType.ToString
                    dd.Dirty = True
                    ' For a PSC, only the exact text "residential address" (any case) selects the
                    ' residential radio; anything else selects registered office.
                    If dd.Section.Contains("PSC") Then
                        If dd.DownloadValue.ToLower = "residential address" Then
                            rb_ResidentialAddressPSC.Checked = True
                        Else
                            rb_RegisteredOfficeAddressPSC.Checked = True
                        End If
                        SetPSCServiceAddressRadioCHView(_pOfficer, OfficerKey = 0)
                    Else
                        ' After this call, a Khaki radio marks the choice that came from the
                        ' download; the branches below check that radio and fill its address
                        ' detail, falling back to Other when neither is Khaki.
                        SetOfficerServiceAddressRadioCHView(_pOfficer, OfficerKey = 0)

                        Dim addrdd = DirectCast(dd, AddressDownloadDifference)
                        ' bUpdate is held True only while radios and details are set from code,
                        ' and reset at the end of each branch, so every path here must clear it.
                        If rb_RegisteredOfficeAddress.BackColor = Color.Khaki Then
                            bUpdate = True
                            rb_RegisteredOfficeAddress.Checked = True
                            SetRegisteredOfficeAddressDetail(True)
                            bUpdate = False
                        ElseIf rb_ResidentailAddress.BackColor = Color.Khaki Then
                            bUpdate = True
                            rb_ResidentailAddress.Checked = True
                            SetResidentialAddressServiceDetail()
                            bUpdate = False
                            EnableandDisableServiceAddress(False)
                        Else
                            bUpdate = True
                            rb_OtherAddress.Checked = True
                            SetOfficerServiceAddressRadioCHView(pOfficer, OfficerKey = 0)
                            EnableandDisableServiceAddress(True)
                            SetOtherAddressServiceDetail()
                            SetServiceAddressBlockView(True, True)
                            bUpdate = False
                        End If
                        ClearServiceOffice()
                    End If


                ' Only "residential", "other" and "registered office" (trimmed, any case) select a
                ' radio; any other value leaves the radios unchanged.
                Case Utility.OfficerFields.ServiceAddressType.ToString
                    dd.Dirty = True
                    Select Case dd.DownloadValue.ToLower.Trim
                        Case "residential"
                            rb_ResidentailAddress.Checked = True

                        Case "other"
                            rb_OtherAddress.Checked = True

                            SetServiceAddressBlockView(True, False)
                        Case "registered office"
                            rb_RegisteredOfficeAddress.Checked = True
                    End Select
                    ClearServiceOffice()

                    ' With Dirty reset to False, the check at the end of the loop keeps this row
                    ' in the pending list.
                    dd.Dirty = False

                Case Utility.PSCFields.DateCame.ToString
                    DownloadView.Set_CHView(cc_PSCFrom, ToolTip1)
                    dd.Dirty = True

                Case Utility.PSCFields.DateCeased.ToString, Utility.PSCFields.PSC_DateCeased.ToString, Utility.OfficerFields.PSCTo.ToString, Utility.OfficerFields.Ceased.ToString
                    DownloadView.Set_CHView(cc_PSCTo, ToolTip1)
                    dd.Dirty = True

                ' The status comes from PSCDownload("Status") rather than dd.DownloadValue. The
                ' reference number, with 0 as the NzLong fallback, is translated to its short
                ' statement and used as the combo item key.
                Case Utility.PSCFields.Status.ToString, Utility.PSCFields.FilingStatus.ToString
                    bUpdate = True
                    cbo_PSCStatus.SelectedItem = cbo_PSCStatus.Items(clsConditionManager.TranslateRefNoToShortStatement(NzLong(PSCDownload("Status"), 0)))
                    DownloadView.Set_CHView(cbo_PSCStatus, ToolTip1)
                    dd.Dirty = True
                    bUpdate = False

                ' Conditions 1 and 2 select a combo item by translated statement; an empty
                ' translation falls back to the "DOES NOT APPLY" item, which must exist in the
                ' list.
                Case Utility.PSCFields.Condition1.ToString, Utility.PSCFields.PSCCondition1.ToString, Utility.PSCFields.FirmCondition1.ToString, Utility.PSCFields.TrustCondition1.ToString
                    bUpdate = True
                    Dim Condition1Value As String = String.Empty
                    Condition1Value = clsConditionManager.TranslateRefNoToShortStatement(NzLong(PSCDownload("Condition1"), 0))

                    If String.IsNullOrEmpty(Condition1Value) Then
                        Condition1Value = "DOES NOT APPLY"
                    End If
                    cbo_Condition1.SelectedItem = cbo_Condition1.Items(Condition1Value)

                    DownloadView.Set_CHView(cbo_Condition1, ToolTip1)
                    dd.Dirty = True
                    bUpdate = False
                Case Utility.PSCFields.Condition2.ToString, Utility.PSCFields.PSCCondition2.ToString, Utility.PSCFields.FirmCondition2.ToString, Utility.PSCFields.TrustCondition2.ToString
                    bUpdate = True
                    Dim Condition2Value As String = String.Empty
                    Condition2Value = clsConditionManager.TranslateRefNoToShortStatement(NzLong(PSCDownload("Condition2"), 0))

                    If String.IsNullOrEmpty(Condition2Value) Then
                        Condition2Value = "DOES NOT APPLY"
                    End If
                    cbo_Condition2.SelectedItem = cbo_Condition2.Items(Condition2Value)

                    DownloadView.Set_CHView(cbo_Condition2, ToolTip1)
                    dd.Dirty = True
                    bUpdate = False

                ' Conditions 3 and 4 are check boxes, ticked only when the downloaded reference
                ' number is above 0, with 0 as the NzLong fallback.
                Case Utility.PSCFields.Condition3.ToString, Utility.PSCFields.PSCCondition3.ToString, Utility.PSCFields.FirmCondition3.ToString, Utility.PSCFields.TrustCondition3.ToString
                    bUpdate = True
                    If NzLong(PSCDownload("Condition3"), 0) > 0 Then
                        cb_Condition3.Checked = True
                    Else
                        cb_Condition3.Checked = False
                    End If

                    DownloadView.Set_CHView(cb_Condition3, ToolTip1)
                    dd.Dirty = True
                    bUpdate = False
                Case Utility.PSCFields.Condition4.ToString, Utility.PSCFields.PSCCondition4.ToString, Utility.PSCFields.FirmCondition4.ToString, Utility.PSCFields.TrustCondition4.ToString
                    bUpdate = True
                    If NzLong(PSCDownload("Condition4"), 0) > 0 Then
                        cb_Condition4.Checked = True
                    Else
                        cb_Condition4.Checked = False
                    End If

                    DownloadView.Set_CHView(cb_Condition4, ToolTip1)
                    dd.Dirty = True
                    bUpdate = False
                ' bLoading is raised rather than bUpdate while the trust-or-firm controls are set
                ' from code.
                Case Utility.PSCFields.LinkedToEntity.ToString, Utility.PSCFields.TrusteeOrFirm.ToString
                    bLoading = True
                    ' An empty download value means no linked trust or firm, so the selector is
                    ' hidden and the PSC-for box unticked.
                    If dd.DownloadValue.ToLower = String.Empty Then
                        lbl_TrustOrFirm.Visible = False
                        cbo_TrustOrFirm.Visible = False
                        cb_PSCFor.Checked = False

                    Else
                        lbl_TrustOrFirm.Visible = True
                        cbo_TrustOrFirm.Visible = True
                        cb_PSCFor.Checked = True

                        ' Selects the entry whose key is the download value, so that key must
                        ' already be in the combo's items.
                        cbo_TrustOrFirm.SelectedIndex = cbo_TrustOrFirm.Items(dd.DownloadValue.ToString).Index
                    End If

                    DownloadView.Set_CHView(cb_PSCFor, ToolTip1, False)
                    DownloadView.Set_CHView(cbo_TrustOrFirm, ToolTip1, False)
                    dd.Dirty = True
                    bLoading = False

                ' No action here, so the row keeps the Dirty value copied by Clone.
                Case Utility.PSCFields.LinkedTo.ToString

                ' Only "res" (any case) selects the residential PSC radio; every other value
                ' selects registered office.
                Case Utility.PSCFields.PSCAddressType.ToString
                    dd.Dirty = True
                    If dd.DownloadValue.ToLower = "res" Then
                        rb_ResidentialAddressPSC.Checked = True
                    Else
                        rb_RegisteredOfficeAddressPSC.Checked = True
                    End If

                Case Utility.OfficerFields.ResignedOn.ToString,
                    Utility.OfficerFields.Date_Left.ToString,
                    Utility.OfficerFields.OfficerResigned.ToString
                    DownloadView.Set_CHView(cdateLeft, ToolTip1)
                    dd.Dirty = True

                ' SetCHComboBoxView returns an empty string on success, or the value it could not
                ' find in MTitle's items.
                Case Utility.PersonFields.Title.ToString, Utility.PersonFields.OfficerTitle.ToString
                    Dim downloadValue As String = ""
                    Dim errMsg As String = ""
                    downloadValue = dd.DownloadValue
                    errMsg = DownloadView.SetCHComboBoxView(MTitle, 0, downloadValue)
                    ' When the title is missing, only a warning is shown and Dirty stays unset, so
                    ' the row remains pending.
                    If errMsg.Length > 0 Then
                        ep_Warn.SetError(MTitle, "The download value " & errMsg & " is not present in the items list.")
                    Else
                        dd.Dirty = True
                    End If

                ' The third Set_CHView argument is True when OfficerKey is 0, matching the IsNew
                ' flag passed elsewhere for officers with no key.
                Case Utility.OfficerFields.IsDesignatedMember.ToString,
                    Utility.OfficerFields.Designated_Member.ToString,
                    Utility.OfficerFields.OfficerDesignatedInd.ToString
                    dd.Dirty = True
                    Dim ispscoff = OfficerKey = 0
                    bUpdate = True
                    ' The box takes Companies House's value: ticked for true, unticked for false.
                    cb_DesignatedMember.Checked = dd.DownloadValue.ToLower = "true"
                    DownloadView.Set_CHView(cb_DesignatedMember, ToolTip1, ispscoff)
                    cb_LLPMemberStatCorp_DataChanged.Checked = False
                    bUpdate = False


                ' The EEA box is ticked only for "true" in any case; every other value, including
                ' empty, unticks it.
                Case Utility.OfficerFields.eea.ToString,
                    Utility.OfficerFields.Within_EEA.ToString,
                    Utility.OfficerFields.isEEA.ToString
                    dd.Dirty = True
                    Dim ispscoff = OfficerKey = 0
                    bUpdate = True
                    cb_WithinTheEEA.Checked = dd.DownloadValue.ToLower = "true"
                    DownloadView.Set_CHView(cb_WithinTheEEA, ToolTip1, ispscoff)
                    bUpdate = False

            End Select

            'if successful, remove from our binding list
            If dd.Dirty Then
                ' dd is a clone, so Remove finds the grid's entry through DownloadDifference's own
                ' equality test.
                m_bindlstOfficerDDiffs.Remove(dd)
            End If
        Next
        ' Runs once after the whole batch, so the grid redraws a single time.
        DDiffBindListRefetch()
    End Sub


    ''' <summary>
    ''' Shades the PSC service address radios to show the download value against the current choice,
    ''' and keeps the service-address-type difference in step. It only acts in download mode when an
    ''' officer was found and PSCDownload holds data.
    ''' </summary>
    Public Sub SetPSCServiceAddressRadioCHView(This_CH_Officer As AR_Officer, IsNew_In As Boolean)
        'Getting complicated : officer service type redefined on AR_Officer
        If (Is_Download AndAlso CHOfficerFound) AndAlso
            PSCDownload IsNot Nothing Then


            Dim downloadOfficerType As String = "reg"
            Dim lst As List(Of DownloadDifference)


            ' Prefers the bound list, then the unbound list, then an empty list, so the lookup
            ' below never runs against Nothing.
            If m_bindlstOfficerDDiffs IsNot Nothing Then
                lst = m_bindlstOfficerDDiffs.ToList
            ElseIf m_lstOfficerDDiffs IsNot Nothing Then
                lst = m_lstOfficerDDiffs
            Else
                lst = New List(Of DownloadDifference)
            End If


            ' Only an OfficerAddressType of "res" (trimmed, any case) counts as residential in the
            ' download; a missing or any other value counts as registered office.
            Dim sDLServType As String =
                      IIf(NzString(PSCDownload("OfficerAddressType"), "").ToLower.Trim = "res", ServiceSameAsRes,
                          ServiceSameAsReg)
            ' The on-screen choice is read from the radios, so calling this after the user clicks
            ' a radio compares the new choice with the download.
            downloadOfficerType = IIf(rb_ResidentialAddressPSC.Checked, ServiceSameAsRes, ServiceSameAsReg)

            ' For a new PSC the download value is simply highlighted and selected, and the method
            ' returns before any difference is recorded.
            If IsNew_In Then
                'this is new for this delta
                If sDLServType = ServiceSameAsRes Then
                    rb_ResidentialAddressPSC.BackColor = Color.Khaki
                    rb_ResidentialAddressPSC.Checked = True
                Else
                    rb_RegisteredOfficeAddressPSC.BackColor = Color.Khaki
                    rb_RegisteredOfficeAddressPSC.Checked = True
                End If
                Exit Sub
            Else
                'this is an update (not a new PSC)
                If downloadOfficerType <> sDLServType Then
                    'they are different so one is new 
                    If downloadOfficerType = "residential address" Then
                        ' Khaki marks the download choice and LightSteelBlue the other one; white
                        ' on both means the screen and the download agree.
                        rb_ResidentialAddressPSC.BackColor = Color.LightSteelBlue
                        rb_RegisteredOfficeAddressPSC.BackColor = Color.Khaki
                    Else
                        rb_ResidentialAddressPSC.BackColor = Color.Khaki
                        rb_RegisteredOfficeAddressPSC.BackColor = Color.LightSteelBlue
                    End If
                Else
                    rb_ResidentialAddressPSC.BackColor = Color.White
                    rb_RegisteredOfficeAddressPSC.BackColor = Color.White
                End If
            End If

            'the person check will be for service address type
            Dim dd = lst.Find(Function(x) x.FieldName = Utility.OfficerFields.OfficerServiceAddressType.ToString)
            ' When no difference exists yet, one is made with the current value and the download
            ' value, marked Dirty until it is added below.
            If dd Is Nothing Then
                dd = New DownloadDifference("PSC", Utility.OfficerFields.OfficerServiceAddressType, downloadOfficerType,
                                            sDLServType, 0)
                dd.Dirty = True
            End If


            ' Toggling the radio back to match the download removes the difference, and moving
            ' away adds it back as pending with Dirty False; an unchanged state leaves the list
            ' alone.
            If m_bindlstOfficerDDiffs IsNot Nothing Then
                'are we just reverting 
                If m_bindlstOfficerDDiffs.Contains(dd) Then
                    If downloadOfficerType = sDLServType Then
                        dd.Dirty = True
                        m_bindlstOfficerDDiffs.Remove(dd)
                        Exit Sub
                    End If
                Else
                    If downloadOfficerType <> sDLServType Then
                        dd.Dirty = False
                        m_bindlstOfficerDDiffs.Add(dd)
                    End If
                End If
            Else
                ' With no binding list yet, an empty one is created and bound, so later calls add
                ' to and remove from it; the current difference is not added on this call.
                PopulateOfficerDDiffBindingList(New List(Of DownloadDifference))
            End If
        End If
    End Sub


#End Region

End Class
