' Detects when fields edited on the person form differ from the values stored in cOrgRow (or
' PSCOrigin), and marks the matching "data changed" checkboxes for the officer filing, the PSC
' filing or both. Control Validating handlers act only while bedit is set, call a comparison
' routine, and then clear bedit so the next field starts fresh. Each comparison ends in an Update
' routine (tick the checkbox, show sCHmessage through ChangeAction, enable it) or a Clear routine
' (restore the stored flag and remove the message), followed by SetTabPins. Most Update and Clear
' routines raise bLoading while they run and restore its old value at the end, so ValueChanged
' handlers that test bLoading do nothing during programmatic changes.
Imports System.ComponentModel
Imports ClientManager_BLL

Partial Public Class FrmPersonMaintain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs only after an edit. It flags the officer resignation when a leave date is typed for a
    ''' record whose stored leave date is empty and the officer filing applies. bedit is reset only
    ''' inside the _HasCSJob branch, so without a CS job the flag stays set for the next Validating
    ''' handler.
    ''' </summary>
    Private Sub cdateLeft_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cdateLeft.Validating

        ' sender is late-bound, so sender.text is resolved at run time against the date control.
        If bedit = True Then
            If _HasCSJob Then
                If cOrgRow IsNot Nothing AndAlso cOrgRow.IsDateLeftNull Then
                    If sender.text <> String.Empty Then
                        If bOfficerFiled = True Then

                            cb_Resigned_DataChanged.Checked = True

                            ChangeAction.SetError(cb_Resigned_DataChanged, sCHmessage)
                            cb_Resigned_DataChanged.Enabled = True
                            SetTabPins()

                        End If


                    End If
                End If
                bedit = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Handles the PSC "to" date in the same way as cdateLeft, but sets the PSC resignation
    ''' checkbox. In PSC mode the stored date is cOrgRow's DateLeft; in any other mode it is
    ''' PSCOrigin's DateResigned, so both origins need a null check.
    ''' </summary>
    Private Sub cc_PSCTo_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cc_PSCTo.Validating
        If bedit = True Then
            If _HasCSJob Then
                If _MyMode = Modes.PSC Then
                    If cOrgRow IsNot Nothing AndAlso cOrgRow.IsDateLeftNull Then
                        If sender.text <> String.Empty Then

                            ' The PSC flag is raised only when the PSC filing applies; otherwise
                            ' the typed date is accepted with no marker.
                            If bPSCFiled = True Then
                                cb_Resigned_DataChangedPSC.Checked = True

                                ChangeAction.SetError(cb_Resigned_DataChangedPSC, sCHmessage)
                                cb_Resigned_DataChangedPSC.Enabled = True
                                SetTabPins()
                            End If
                        End If
                    End If
                Else
                    If PSCOrigin IsNot Nothing AndAlso PSCOrigin.IsDateResignedNull Then
                        If sender.text <> String.Empty Then

                            If bPSCFiled = True Then
                                cb_Resigned_DataChangedPSC.Checked = True

                                ChangeAction.SetError(cb_Resigned_DataChangedPSC, sCHmessage)
                                cb_Resigned_DataChangedPSC.Enabled = True
                                SetTabPins()
                            End If


                        End If
                    End If
                End If
                ' bedit is cleared here for both modes, but only when _HasCSJob is true.
                bedit = False
            End If
        End If
    End Sub

    Private Sub tb_ServiceAdd1_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles tb_ServiceAdd1.Validating

        If bedit = True Then
            ' Service1changes compares the first service address line directly, rather than the
            ' whole address that ServiceAddressChanges compares.
            Service1changes()
            bedit = False
        End If
    End Sub

    ''' <summary>
    ''' Compares the stored first service line with the trimmed text box. The comparison is
    ''' case-sensitive and the stored side is not trimmed: stored "1 High St" against typed " 1 High
    ''' St " gives no change, but typed "1 high st" gives a change.
    ''' </summary>
    Public Sub Service1changes()
        Dim b_change As Boolean = False
        ' With no stored row there is nothing to compare against, so no flag is raised.
        If cOrgRow Is Nothing Then
            Exit Sub
        End If

        If cOrgRow.IsServiceAdd1Null Then
            If tb_ServiceAdd1.Text.Trim() <> String.Empty Then
                b_change = True
            End If

        Else
            If cOrgRow.ServiceAdd1 <> tb_ServiceAdd1.Text.Trim Then
                b_change = True
            End If
        End If
        If b_change = True Then
            ' A difference marks both the officer and PSC service-address flags and lets
            ' UpdateServicecheck call SetTabPins itself.
            UpdateServicecheck(True, True)
        End If
    End Sub

    ''' <summary>
    ''' Sets the officer and/or PSC service-address checkboxes. Each is set only when its filing
    ''' applies and the form's mode allows it. The function assigns its result only when bSkip is
    ''' true; with bSkip false it does the tab update itself and returns the default False, so
    ''' callers should read the result only when they pass bSkip.
    ''' </summary>
    Function UpdateServicecheck(ByVal bOfficer As Boolean, ByVal bPSC As Boolean, Optional ByVal bSkip As Boolean = False) As Boolean
        'bSkip -> signifies don't set the TabPins automatically.
        Dim b_change As Boolean = False

        If bOfficer = True Then

            ' The officer checkbox is left alone in PSC mode, even when bOfficer is true.
            If _MyMode <> Modes.PSC Then

                If bOfficerFiled = True Then
                    cb_ServiceAddress_DataChanged.Checked = True

                    ChangeAction.SetError(cb_ServiceAddress_DataChanged, sCHmessage)
                    cb_ServiceAddress_DataChanged.Enabled = True
                    b_change = True
                End If

            End If
        End If

        If bPSC = True Then

            ' The PSC checkbox applies in PSC mode, or when this person is an additional PSC, or
            ' when PSCKey is non-zero, which means a PSC record already exists.
            If (_MyMode = Modes.PSC OrElse PSCAdditional OrElse PSCKey <> 0) Then

                If bPSCFiled = True Then
                    cb_ServiceAddress_DataChangedPSC.Checked = True

                    ChangeAction.SetError(cb_ServiceAddress_DataChangedPSC, sCHmessage)
                    cb_ServiceAddress_DataChangedPSC.Enabled = True
                    b_change = True
                End If
            End If
        End If
        '#Region "SetTabs"

        If bSkip = False Then
            ' SetTabPins and m_ResAddressSignal are updated only when at least one checkbox was
            ' actually set.
            If b_change = True Then
                SetTabPins()
                m_ResAddressSignal = True
            End If
        Else
            ' With bSkip the caller, for example UpdateRegOfficeorResidencecheck, combines this
            ' result with its own and calls SetTabPins once.
            UpdateServicecheck = b_change
        End If
    End Function

    Private Sub tb_ServiceAdd2_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles tb_ServiceAdd2.Validating
        ' No bedit test here, because CheckServiceAddress tests and clears bedit itself.
        CheckServiceAddress()
    End Sub
    Private Sub tb_Town_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles tb_Town.Validating
        If bedit Then
            ' m_enAddrCheck selects which set of address controls AddressChanges reads, so all of
            ' the residential address fields share one comparison.
            AddressChanges(m_enAddrCheck)
            bedit = False
        End If
    End Sub

    Private Sub tb_County_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles tb_County.Validating
        If bedit Then
            AddressChanges(m_enAddrCheck)
            bedit = False
        End If
    End Sub

    Private Sub tb_Postcode_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles tb_Postcode.Validating
        If bedit Then
            AddressChanges(m_enAddrCheck)
            bedit = False
        End If
    End Sub

    Private Sub MCountryCombo_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MCountryCombo.Validating
        If bedit Then
            AddressChanges(m_enAddrCheck)
            bedit = False
        End If
    End Sub

    Private Sub MCountryCombo_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MCountryCombo.ValueChanged
        ' Changes made by code while the form loads are not treated as user edits.
        If bLoading Then Exit Sub

        Setedit()
    End Sub

    Private Sub tb_PlaceOfRegistration_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tb_PlaceOfRegistration.Leave
        ' In WinForms, Leave fires before Validating, so the registration number length is
        ' adjusted for the new place before the check below runs.
        UpdateRegisteredNumberFieldLength()
    End Sub

    Private Sub tb_PlaceOfRegistration_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles tb_PlaceOfRegistration.Validating
        If bedit = True Then
            PlaceofRegchanges()
            bedit = False
        ElseIf IsBritishRegistered() AndAlso tb_RegistrationNo.Text.Length > 8 Then
            ErrorProvider1.SetError(tb_PlaceOfRegistration, "Invalid registration number for " & tb_PlaceOfRegistration.Text)
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Flags a change to place of registration. The comparison ignores case and trims only the
    ''' typed text: stored "London" against typed " london" is no change. When nothing is stored,
    ''' any non-empty text counts, even blanks that would trim to empty.
    ''' </summary>
    Public Sub PlaceofRegchanges()
        Dim bChange As Boolean = False
        ' Nothing is flagged unless the record has been filed and a stored row exists.
        If bFiled = False OrElse cOrgRow Is Nothing Then
            Exit Sub
        End If
        If cOrgRow.IsPlaceOfRegistrationNull Then

            If String.IsNullOrEmpty(tb_PlaceOfRegistration.Text) = False Then
                bChange = True
            End If
        Else
            If cOrgRow.PlaceOfRegistration.ToLower <> tb_PlaceOfRegistration.Text.ToLower.Trim Then
                bChange = True
            End If
        End If
        If bChange = True Then
            cb_PlaceOfReg_DataChanged.Checked = True

            ChangeAction.SetError(cb_PlaceOfReg_DataChanged, sCHmessage)

            cb_PlaceOfReg_DataChanged.Enabled = True
            SetTabPins()
        End If

    End Sub

    Private Sub tb_LegalForm_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles tb_LegalForm.Validating
        If bedit Then
            Legalformchanges()
            bedit = False
        End If
    End Sub

    ''' <summary>
    ''' Same comparison as PlaceofRegchanges, applied to legal form. When the values match, it also
    ''' undoes an earlier automatic flag.
    ''' </summary>
    Public Sub Legalformchanges()
        Dim bChange As Boolean = False
        If bFiled = False OrElse cOrgRow Is Nothing Then
            Exit Sub
        End If
        If cOrgRow.IsLegalFormNull Then

            If tb_LegalForm.Text <> String.Empty Then
                bChange = True
            End If
        Else
            If cOrgRow.LegalForm.ToLower <> tb_LegalForm.Text.ToLower.Trim Then
                bChange = True
            End If

        End If
        If bChange = True Then
            cb_LegalForm_DataChanged.Checked = True

            ChangeAction.SetError(cb_LegalForm_DataChanged, sCHmessage)

            cb_LegalForm_DataChanged.Enabled = True
            SetTabPins()
        Else
            ' An empty Tag marks a checkbox the code may set and clear automatically. Otherwise
            ' the user's setting is kept. The checkbox returns to the stored LegalForm_DataChanged
            ' value, or to unchecked when that value is null.
            If cb_LegalForm_DataChanged.Tag = String.Empty Then
                If cOrgRow.IsLegalForm_DataChangedNull() Then
                    cb_LegalForm_DataChanged.Checked = False
                Else
                    cb_LegalForm_DataChanged.Checked = cOrgRow.LegalForm_DataChanged
                End If
                ChangeAction.SetError(cb_LegalForm_DataChanged, String.Empty)
                SetTabPins()
            End If
        End If
    End Sub

    Private Sub tb_Add1_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles tb_Premise.Validating
        If bedit Then
            AddressChanges(m_enAddrCheck)
            bedit = False
        End If
    End Sub

    ''' <summary>
    ''' Compares the stored residential address with the typed one and sets the residence or
    ''' registered-office flags. It also handles country of residence separately, through the
    ''' HomeNations list.
    ''' </summary>
    Public Sub AddressChanges(ByVal enAddrChk As AddressCheck)
        Dim bChange As Boolean = False
        ' hList holds the country names that are treated as equivalent to one another for
        ' country-of-residence purposes.
        Dim hList As List(Of String) = Utility.HomeNations
        Dim sAddress As String = String.Empty
        Dim sOfficerAddress As String = String.Empty

        Dim ssCountry As String = String.Empty
        Dim sOfficerCountry As String = String.Empty

        If bFiled = False OrElse cOrgRow Is Nothing Then
            Exit Sub
        End If

        ' The stored side always comes from cOrgRow's Add1 to Postcode and CountryOfResidence,
        ' whichever control set enAddrChk selects below.
        With cOrgRow

            If Not .IsAdd1Null Then
                sAddress = sAddress & (.Add1.Trim)
            End If

            If Not .IsAdd2Null Then
                sAddress = sAddress & (.Add2.Trim)
            End If

            If Not .IsTownNull Then
                sAddress = sAddress & (.Town.Trim)
            End If

            If Not .IsCountyNull Then
                sAddress = sAddress & (.County.Trim)
            End If

            If Not .IsPostcodeNull Then
                sAddress = sAddress & (.Postcode.Trim)
            End If

            If Not .IsCountryOfResidenceNull Then
                ssCountry = .CountryOfResidence.Trim
            End If
        End With
        ' The trimmed parts are joined with no separator and then all spaces are removed, so
        ' spacing differences never count. For example, "1 High St" + "Leeds" becomes
        ' "1HighStLeeds".
        sAddress = sAddress.Replace(" ", "")

        ' HomeService reads the main address controls; any other value reads the controls with the
        ' "3" suffix. Both sides are collapsed to one line and stripped of spaces, so they can be
        ' compared with the stored string.
        If enAddrChk = AddressCheck.HomeService Then
            sOfficerAddress = Utility.CollapseAddressToLine(String.Empty, VbStrConv.None, tb_Premise.Text, tb_Street.Text, tb_Town.Text, tb_County.Text, tb_Postcode.Text)
            sOfficerCountry = MCountryCombo.Value
        Else
            sOfficerAddress = Utility.CollapseAddressToLine(String.Empty, VbStrConv.None, tb_Premise3.Text, tb_Street3.Text, tb_Town3.Text, tb_County3.Text, tb_Postcode3.Text)
            sOfficerCountry = MCountryCombo3.Value
        End If
        sOfficerAddress = sOfficerAddress.Replace(" ", "")
        ' Utility.AddressesMatch decides whether the two addresses match. A mismatch starts the
        ' change flag.
        bChange = Not Utility.AddressesMatch(sAddress, ssCountry, sOfficerAddress, sOfficerCountry)
        ' When both countries are in HomeNations, the country flag is cleared even if the names
        ' differ. Only a move outside that group, or a change of a country outside it, sets the
        ' country flag and also forces the address flag.
        If hList.Contains(ssCountry) AndAlso hList.Contains(sOfficerCountry) Then
            ClearCountryofResidence()
        Else
            If ssCountry <> sOfficerCountry Then
                bChange = True
                UpdateCountryofResidence()
            Else
                ClearCountryofResidence()
            End If
        End If

        '#Region "SetTabs"
        If bChange = True Then
            ' A detected change raises the registered-office or residence flags. A match restores
            ' those flags from stored values through CheckClearRegOfficeorResidencecheck.
            UpdateRegOfficeorResidencecheck()
        Else
            CheckClearRegOfficeorResidencecheck()

        End If
    End Sub

    ''' <summary>
    ''' Compares the stored service address with the typed one in the same space-insensitive way as
    ''' AddressChanges, using the Service columns and MServiceCountry. bDontDoRefetch is passed
    ''' through to AddOrRemoveService.
    ''' </summary>
    Private Sub ServiceAddressChanges(Optional ByVal bDontDoRefetch As Boolean = False)
        Dim hList As New List(Of String)
        Dim bChange As Boolean = False

        Dim sAddress As String = String.Empty
        Dim sOfficerAddress As String = String.Empty

        Dim ssCountry As String = String.Empty
        Dim sOfficerCountry As String = String.Empty

        ' When the record is unfiled or there is no stored row, bChange stays false, so the
        ' service flags are cleared below.
        If bFiled AndAlso cOrgRow IsNot Nothing Then

            With cOrgRow
                If Not .IsServiceAdd1Null Then
                    sAddress = sAddress & (.ServiceAdd1.Trim)
                End If

                If Not .IsServiceAdd2Null Then
                    sAddress = sAddress & (.ServiceAdd2.Trim)
                End If

                If Not .IsServiceTownNull Then
                    sAddress = sAddress & (.ServiceTown.Trim)
                End If

                If Not .IsServiceCountyNull Then
                    sAddress = sAddress & (.ServiceCounty.Trim)
                End If

                If Not .IsServicePostcodeNull Then
                    sAddress = sAddress & (.ServicePostcode.Trim)
                End If

                If Not .IsServiceCountryNull Then
                    ssCountry = .ServiceCountry.Trim
                End If

            End With
            sAddress = sAddress.Replace(" ", "")
            sOfficerAddress = Utility.CollapseAddressToLine(String.Empty, VbStrConv.None, tb_ServiceAdd1.Text, tb_ServiceAdd2.Text, tb_ServiceTown.Text, tb_ServiceCounty.Text, tb_ServicePostcode.Text)
            sOfficerAddress = sOfficerAddress.Replace(" ", "")
            sOfficerCountry = MServiceCountry.Value
            bChange = Not Utility.AddressesMatch(sAddress, ssCountry, sOfficerAddress, sOfficerCountry)
        End If

        'For the downloaded data ::
        If Me.Is_Download AndAlso _pOfficer IsNot Nothing AndAlso _
            (rb_RegisteredOfficeAddress.Checked And _pOfficer.OfficerAddressType.ToLower = "reg") Then
            ' For downloaded data, an officer whose downloaded address type is "reg" while the
            ' registered-office option is selected is treated as unchanged. This stops the
            ' registered-office address from being reported as a new service address.
            bChange = False
        End If

        ' Update and clear are always followed by AddOrRemoveService, given the same decision.
        If bChange = True Then
            UpdateServiceOffice()
            AddOrRemoveService(True, bDontDoRefetch)
        Else
            ClearServiceOffice()
            AddOrRemoveService(False, bDontDoRefetch)
        End If
    End Sub

    ''' <summary>
    ''' Sets only the officer service-address flag. The PSC flag is set through UpdateServicecheck
    ''' instead. bLoading is raised for the duration, so event handlers ignore the checkbox change.
    ''' </summary>
    Private Sub UpdateServiceOffice()
        Dim bOldVal As Boolean = bLoading
        bLoading = True
        If bOfficerFiled = True Then
            ' A checkbox with a non-empty Tag is left exactly as the user set it.
            If cb_ServiceAddress_DataChanged.Tag = String.Empty Then

                cb_ServiceAddress_DataChanged.Checked = True

                ChangeAction.SetError(cb_ServiceAddress_DataChanged, sCHmessage)

                cb_ServiceAddress_DataChanged.Enabled = True
                SetTabPins()
            End If
        End If

        bLoading = bOldVal
    End Sub

    ''' <summary>
    ''' Unticks the officer and PSC service-address flags whose Tag is empty, removes their
    ''' messages, and calls SetTabPins once if either was touched.
    ''' </summary>
    Private Sub ClearServiceOffice()
        Dim bOldVal As Boolean = bLoading
        bLoading = True
        Dim b_change As Boolean = False

        If bOfficerFiled Then
            If cb_ServiceAddress_DataChanged.Tag = String.Empty Then
                cb_ServiceAddress_DataChanged.Checked = False
                ChangeAction.SetError(cb_ServiceAddress_DataChanged, String.Empty)
                b_change = True

            End If
        End If
        If bPSCFiled Then
            If cb_ServiceAddress_DataChangedPSC.Tag = String.Empty Then
                cb_ServiceAddress_DataChangedPSC.Checked = False
                ChangeAction.SetError(cb_ServiceAddress_DataChangedPSC, String.Empty)
                b_change = True
            End If
        End If

        If b_change = True Then
            SetTabPins()

        End If

        bLoading = bOldVal
    End Sub

    ''' <summary>
    ''' Raises the address-changed flags for every filing that applies. Corporate officers use the
    ''' registered-office checkboxes; people use the residential-address checkboxes.
    ''' </summary>
    Private Sub UpdateRegOfficeorResidencecheck()
        Dim bOldVal As Boolean = bLoading
        bLoading = True
        Dim b_change As Boolean = False
        Dim bOAddress As Boolean = False
        Dim bPAddress As Boolean = False
        If _IsHuman = False Then
            If bOfficerFiled = True Then

                If cb_RegOffice_DataChanged.Tag = String.Empty Then
                    cb_RegOffice_DataChanged.Checked = True

                    ChangeAction.SetError(cb_RegOffice_DataChanged, sCHmessage)
                    cb_RegOffice_DataChanged.Enabled = True
                    b_change = True
                End If

                ' The residential-address option is noted even if the checkbox Tag blocked the
                ' update. That option means the service address equals this address, so the
                ' service flags must follow it.
                If rb_ResidentailAddress.Checked Then
                    bOAddress = True
                End If
            End If

            If bPSCFiled = True Then
                If cb_RegOffice_DataChangedPSC.Tag = String.Empty Then
                    cb_RegOffice_DataChangedPSC.Checked = True

                    ChangeAction.SetError(cb_RegOffice_DataChangedPSC, sCHmessage)
                    cb_RegOffice_DataChangedPSC.Enabled = True
                    b_change = True
                End If

                If rb_ResidentialAddressPSC.Checked Then
                    bPAddress = True
                End If
            End If
        Else
            If bOfficerFiled = True Then
                If cb_ResAddress_DataChanged.Tag = String.Empty Then
                    cb_ResAddress_DataChanged.Checked = True

                    ChangeAction.SetError(cb_ResAddress_DataChanged, sCHmessage)
                    cb_ResAddress_DataChanged.Enabled = True
                    b_change = True
                End If

                If rb_ResidentailAddress.Checked Then
                    bOAddress = True
                End If
            End If

            If bPSCFiled = True Then
                If cb_ResAddress_DataChangedPSC.Tag = String.Empty Then
                    cb_ResAddress_DataChangedPSC.Checked = True

                    ChangeAction.SetError(cb_ResAddress_DataChangedPSC, sCHmessage)
                    cb_ResAddress_DataChangedPSC.Enabled = True
                    b_change = True
                End If

                If rb_ResidentialAddressPSC.Checked Then
                    bPAddress = True
                End If
            End If

        End If

        ' UpdateServicecheck is called with bSkip True, so its result feeds b_change and
        ' SetTabPins runs only once, below.
        If (bOAddress Or bPAddress) AndAlso UpdateServicecheck(bOAddress, bPAddress, True) Then
            b_change = True
        End If

        '#Region "SetTabs"
        If b_change = True Then
            SetTabPins()
            ' m_ResAddressSignal records for other code on the form that an address change was
            ' detected.
            m_ResAddressSignal = True
        End If

        bLoading = bOldVal
    End Sub

    ''' <summary>
    ''' Reverses UpdateRegOfficeorResidencecheck for each checkbox whose Tag is empty. For
    ''' downloaded data a checkbox is simply unticked; otherwise it is reset to the flag stored in
    ''' cOrgRow, or unticked when that flag is null. The PSC checkbox reads the same stored column
    ''' as the officer checkbox. cOrgRow is read without a null check, and the current caller,
    ''' AddressChanges, exits earlier when cOrgRow is Nothing.
    ''' </summary>
    Private Sub CheckClearRegOfficeorResidencecheck()
        Dim bOldVal As Boolean = bLoading
        bLoading = True
        If _IsHuman = False Then
            If bOfficerFiled = True Then
                If cb_RegOffice_DataChanged.Tag = String.Empty Then
                    If Is_Download Then
                        cb_RegOffice_DataChanged.Checked = False
                    Else
                        If cOrgRow.IsRegOffice_DataChangedNull Then
                            cb_RegOffice_DataChanged.Checked = False
                        Else
                            cb_RegOffice_DataChanged.Checked = cOrgRow.RegOffice_DataChanged
                        End If
                    End If

                    ChangeAction.SetError(cb_RegOffice_DataChanged, String.Empty)
                    SetTabPins()
                End If
            End If

            If bPSCFiled Then
                If cb_RegOffice_DataChangedPSC.Tag = String.Empty Then
                    If Is_Download Then
                        cb_RegOffice_DataChangedPSC.Checked = False
                    Else
                        If cOrgRow.IsRegOffice_DataChangedNull Then
                            cb_RegOffice_DataChangedPSC.Checked = False
                        Else
                            cb_RegOffice_DataChangedPSC.Checked = cOrgRow.RegOffice_DataChanged
                        End If
                    End If
                    ChangeAction.SetError(cb_RegOffice_DataChangedPSC, String.Empty)
                    SetTabPins()
                End If
            End If
        Else
            If bOfficerFiled Then
                If cb_ResAddress_DataChanged.Tag = String.Empty Then
                    If Is_Download Then
                        cb_ResAddress_DataChanged.Checked = False
                    Else
                        If cOrgRow.IsResAddress_DataChangedNull Then
                            cb_ResAddress_DataChanged.Checked = False
                        Else
                            cb_ResAddress_DataChanged.Checked = cOrgRow.ResAddress_DataChanged
                        End If
                    End If
                    ChangeAction.SetError(cb_ResAddress_DataChanged, String.Empty)
                    SetTabPins()
                End If
            End If
            If bPSCFiled Then
                If cb_ResAddress_DataChangedPSC.Tag = String.Empty Then
                    If Is_Download Then
                        cb_ResAddress_DataChangedPSC.Checked = False
                    Else
                        If cOrgRow.IsResAddress_DataChangedNull Then
                            cb_ResAddress_DataChangedPSC.Checked = False
                        Else
                            cb_ResAddress_DataChangedPSC.Checked = cOrgRow.ResAddress_DataChanged
                        End If
                    End If
                    ChangeAction.SetError(cb_ResAddress_DataChangedPSC, String.Empty)
                    SetTabPins()
                End If
            End If

        End If

        bLoading = bOldVal
    End Sub

    ''' <summary>
    ''' Country of residence applies only to people, so corporate officers never get this flag.
    ''' m_CountryOfResSignal is set each time a checkbox is ticked.
    ''' </summary>
    Private Sub UpdateCountryofResidence()
        Dim bOldVal As Boolean = bLoading
        bLoading = True

        If _IsHuman = True Then

            If bOfficerFiled = True Then


                If cb_CountryOfRes_DataChanged.Tag = String.Empty Then
                    cb_CountryOfRes_DataChanged.Checked = True

                    ChangeAction.SetError(cb_CountryOfRes_DataChanged, sCHmessage)
                    cb_CountryOfRes_DataChanged.Enabled = True
                    SetTabPins()
                    m_CountryOfResSignal = True
                End If

            End If

            If bPSCFiled = True Then
                If cb_CountryOfRes_DataChangedPSC.Tag = String.Empty Then
                    cb_CountryOfRes_DataChangedPSC.Checked = True

                    ChangeAction.SetError(cb_CountryOfRes_DataChangedPSC, sCHmessage)
                    cb_CountryOfRes_DataChangedPSC.Enabled = True
                    SetTabPins()
                    m_CountryOfResSignal = True
                End If
            End If
        End If

        bLoading = bOldVal
    End Sub

    ''' <summary>
    ''' Unlike UpdateCountryofResidence, this routine does not check _IsHuman, so it resets the
    ''' checkboxes for corporate officers too. When the stored country is empty, the flag is cleared
    ''' even if a stored flag exists.
    ''' </summary>
    Private Sub ClearCountryofResidence()
        Dim bOldVal As Boolean = bLoading
        bLoading = True

        If bOfficerFiled = True Then
            If cb_CountryOfRes_DataChanged.Tag = String.Empty Then
                If Is_Download Then
                    cb_CountryOfRes_DataChanged.Checked = False
                Else
                    If cOrgRow.IsCountryOfResidenceNull Then
                        cb_CountryOfRes_DataChanged.Checked = False
                    ElseIf cOrgRow.IsCountryOfRes_DataChangedNull Then
                        cb_CountryOfRes_DataChanged.Checked = False
                    Else
                        cb_CountryOfRes_DataChanged.Checked = cOrgRow.CountryOfRes_DataChanged
                    End If

                End If
                ChangeAction.SetError(cb_CountryOfRes_DataChanged, String.Empty)
                SetTabPins()
            End If
        End If
        If bPSCFiled = True Then
            If cb_CountryOfRes_DataChangedPSC.Tag = String.Empty Then
                If Is_Download Then
                    cb_CountryOfRes_DataChangedPSC.Checked = False
                Else
                    If cOrgRow.IsCountryOfResidenceNull Then
                        cb_CountryOfRes_DataChangedPSC.Checked = False
                    ElseIf cOrgRow.IsCountryOfRes_DataChangedNull Then
                        cb_CountryOfRes_DataChangedPSC.Checked = False
                    Else
                        cb_CountryOfRes_DataChangedPSC.Checked = cOrgRow.CountryOfRes_DataChanged
                    End If
                End If
                ChangeAction.SetError(cb_CountryOfRes_DataChangedPSC, String.Empty)
                SetTabPins()

            End If
        End If
        bLoading = bOldVal
    End Sub

    Private Sub tb_Add2_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles tb_Street.Validating
        If bedit Then
            AddressChanges(m_enAddrCheck)
            bedit = False
        End If
    End Sub

    Private Sub tb_ServiceTown_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles tb_ServiceTown.Validating
        If bedit Then
            CheckServiceAddress()
            bedit = False
        End If
    End Sub

    Public Sub CheckServiceAddress(Optional ByVal bDontDoRefetch As Boolean = False)
        If bedit Then
            ServiceAddressChanges(bDontDoRefetch)
            bedit = False
        End If
    End Sub

    Private Sub tb_ServiceCounty_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles tb_ServiceCounty.Validating
        If bedit Then
            CheckServiceAddress()
            bedit = False
        End If
    End Sub

    Private Sub tb_ServicePostcode_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles tb_ServicePostcode.Validating
        If bedit Then
            CheckServiceAddress()
            bedit = False
        End If
    End Sub

    Private Sub MServiceCountry_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MServiceCountry.ValueChanged
        ' Values set by the form during loading or updating are ignored. For a user change, bedit
        ' is set here because CheckServiceAddress acts only when bedit is true.
        If bLoading Or bUpdate Then Exit Sub
        bedit = True
        If Is_Download Then
            If CHOfficerFound AndAlso _pOfficer IsNot Nothing AndAlso Not String.IsNullOrEmpty(_pOfficer.OfficerName) Then
                ' For downloaded records with a matched officer, the downloaded officer country is
                ' passed to Set_CHView with this combo and ToolTip1 before the comparison runs.
                General.DownloadView.Set_CHView(MServiceCountry, ToolTip1, _pOfficer.OfficerCountry, False, False, 1, Nothing)
            End If
        End If


        CheckServiceAddress()

    End Sub

    Private Sub tb_GoverningLaw_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles tb_GoverningLaw.Validating
        If bedit Then
            Govinglawchanges()
            bedit = False
        End If
    End Sub

    ''' <summary>
    ''' Compares governing law case-sensitively and trims only the typed text. When the values match
    ''' and Tag is empty, the checkbox goes back to the stored GovLaw_DataChanged value. bLoading is
    ''' raised while that happens and then set to False, not back to its earlier value.
    ''' </summary>
    Public Sub Govinglawchanges()
        Dim bChange As Boolean = False
        If bFiled = False OrElse cOrgRow Is Nothing Then
            Exit Sub
        End If

        If cOrgRow.IsGoverningLawNull Then
            If tb_GoverningLaw.Text <> String.Empty Then
                bChange = True
            End If

        Else
            If cOrgRow.GoverningLaw <> tb_GoverningLaw.Text.Trim Then
                bChange = True
            End If
        End If

        If bChange = True Then
            cb_GovLaw_DataChanged.Checked = True

            ChangeAction.SetError(cb_GovLaw_DataChanged, sCHmessage)

            cb_GovLaw_DataChanged.Enabled = True
            SetTabPins()
        Else
            If cb_GovLaw_DataChanged.Tag = String.Empty Then
                bLoading = True
                If cOrgRow.IsGovLaw_DataChangedNull Then
                    cb_GovLaw_DataChanged.Checked = False
                Else
                    cb_GovLaw_DataChanged.Checked = cOrgRow.GovLaw_DataChanged
                End If

                ChangeAction.SetError(cb_GovLaw_DataChanged, String.Empty)
                SetTabPins()
                bLoading = False
            End If
        End If

    End Sub

    Private Sub tb_Surname_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles tb_Surname.Validating
        ' During loading, a pending edit flag is neither used nor cleared by this field.
        If bLoading = False Then
            If bedit Then
                SurnameChanges()
                bedit = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Flags a name change when either the surname or the forenames differ, ignoring case.
    ''' Forenames are checked only when the surname matches. When the record is unfiled, it only
    ''' clears bedit; with no stored row, it clears bedit without touching any flag.
    ''' </summary>
    Public Sub NameChanges()

        Dim b_change As Boolean = False
        If bFiled Then
            If bedit = True Then

                If cOrgRow IsNot Nothing Then
                    If cOrgRow.IsSurnameNull Then
                        If tb_Surname.Text <> String.Empty Then
                            b_change = True
                        End If
                    Else
                        ' The stored surname is not trimmed, but the stored forenames are, so a
                        ' trailing space stored in a surname counts as a change.
                        If cOrgRow.Surname.ToLower <> tb_Surname.Text.ToLower.Trim Then
                            b_change = True
                        End If
                    End If

                    If Not b_change Then
                        If cOrgRow.IsForenamesNull Then
                            If tb_Forenames.Text <> String.Empty Then
                                b_change = True
                            End If
                        Else
                            If cOrgRow.Forenames.ToLower.Trim <> tb_Forenames.Text.ToLower.Trim Then
                                b_change = True
                            End If
                        End If
                    End If


                    If b_change = True Then


                        '#Region "SetTabs"
                        UpdateNameCheck()

                    Else
                        ClearNameCheck()
                    End If
                End If
                bedit = False
            End If
        Else
            bedit = False
        End If
    End Sub

    ''' <summary>
    ''' Same as NameChanges, but it compares only the surname. This Validating path calls
    ''' ClearNameCheck whenever the surname matches, even if the forenames differ.
    ''' </summary>
    Public Sub SurnameChanges()

        Dim b_change As Boolean = False
        If bFiled Then
            If bedit = True Then

                If cOrgRow IsNot Nothing Then
                    If cOrgRow.IsSurnameNull Then
                        If tb_Surname.Text <> String.Empty Then
                            b_change = True
                        End If
                    Else
                        If cOrgRow.Surname.ToLower <> tb_Surname.Text.ToLower.Trim Then
                            b_change = True
                        End If
                    End If

                    If b_change = True Then


                        '#Region "SetTabs"
                        UpdateNameCheck()

                    Else
                        ClearNameCheck()
                    End If
                End If
                bedit = False
            End If
        Else
            bedit = False
        End If
    End Sub

    ''' <summary>
    ''' Sets m_NameSignal first, then ticks the corporate-name or personal-name checkbox for each
    ''' filing that applies. Unlike the address routines, it ignores Tag and does not raise
    ''' bLoading, so checkbox change handlers run normally. SetTabPins is called once for each
    ''' checkbox set.
    ''' </summary>
    Public Sub UpdateNameCheck()
        m_NameSignal = True
        If _IsHuman = False Then
            If bPSCFiled Then
                cb_CorpName_DataChangedPSC.Checked = True

                ChangeAction.SetError(cb_CorpName_DataChangedPSC, sCHmessage)

                cb_CorpName_DataChangedPSC.Enabled = True
                SetTabPins()
            End If

            If bOfficerFiled = True Then
                cb_CorpName_DataChanged.Checked = True

                ChangeAction.SetError(cb_CorpName_DataChanged, sCHmessage)

                cb_CorpName_DataChanged.Enabled = True

                SetTabPins()
            End If
        Else
            If bPSCFiled Then
                cb_Name_DataChangedPSC.Checked = True

                ChangeAction.SetError(cb_Name_DataChangedPSC, sCHmessage)

                cb_Name_DataChangedPSC.Enabled = True
                SetTabPins()
            End If

            If bOfficerFiled = True Then
                cb_Name_DataChanged.Checked = True

                ChangeAction.SetError(cb_Name_DataChanged, sCHmessage)

                cb_Name_DataChanged.Enabled = True
                SetTabPins()
            End If
        End If
    End Sub
End Class
