' Detects and saves changes to a person's PSC (person with significant control) conditions, and
' handles the PSC and officer validation, address and Companies House view controls on this form.
' PSCConditionChange compares the controls against the loaded PSCOrigin record. When asked to
' save, it hands each changed condition to SaveConditionHistoryLine, which end-dates the current
' history row through clsConditionManager and writes a new active row. The validators share the
' m_FirstSet, m_MainErrorTab and m_FirstErrorControl fields so that only the first failing control
' in a validation pass is recorded. The ceasing and re-appointing handlers clear the condition
' controls, and ceasing also end-dates the officer's current history.
Option Strict Off
Option Explicit On
Imports ClientManager_BLL
Imports Janus.Windows.GridEX
Imports Janus.Windows.GridEX.EditControls
Imports CompanySecretary_APP.General
Imports CompanySecretary_APP.General.DownloadView

Partial Public Class FrmPersonMaintain
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Returns True when any PSC condition differs from PSCOrigin, and sets FirstChange (if passed
    ''' as 0) to the first difference found: 5 type, 7 conditions-from date, 1 to 4 the conditions,
    ''' 6 status. Without bsave it stops testing after the first difference. For example, if only
    ''' conditions 2 and 4 changed, it returns True with FirstChange = 2 and never looks at
    ''' condition 4. With bsave it tests every condition, so that each per-condition flag is set
    ''' before the history rows are written.
    ''' </summary>
    Private Function PSCConditionChange(Optional ByRef FirstChange As Long = 0, Optional ByVal bsave As Boolean = False, Optional ByVal Usekey As Long = 0) As Boolean
        Dim bret As Boolean = False
        Dim bStat1Changed As Boolean
        Dim bStat2Changed As Boolean
        Dim bStat3Changed As Boolean
        Dim bStat4Changed As Boolean
        Dim bPSCStatusChanged As Boolean
        Dim bStatusChanged As Boolean
        ' nPSCOrdinal is the value compared with the stored PSCCondition5: 0 for an individual, 1
        ' for a firm, 2 for a trust.
        Dim nPSCOrdinal As Long = 0
        Dim PSCStatus As PSCType
        Try
            'find the PSC type
            If cb_PSCFor.Checked Then
                ' The type comes from the combo's display text. Any text other than the firm or
                ' trust entries is treated as an individual.
                Select Case cbo_TrustOrFirm.Text.ToLower
                    Case "a firm"
                        nPSCOrdinal = 1 : PSCStatus = PSCType.FIRM
                    Case "a trust"
                        nPSCOrdinal = 2 : PSCStatus = PSCType.TRUST
                    Case Else
                        nPSCOrdinal = 0 : PSCStatus = PSCType.INDIVIDUAL
                End Select
            Else
                nPSCOrdinal = 0
                PSCStatus = PSCType.INDIVIDUAL
            End If

            ' Without an original PSC record or a person row there is nothing to compare against,
            ' so the Else branch marks everything as changed.
            If Not (Me.PSCOrigin Is Nothing) And Me.tbl_Person.Rows.Count > 0 Then
                'First we will have to test everything to see if the PSC conditions have changed
                If Me.PSCOrigin.IsPSCCondition5Null Then
                    If nPSCOrdinal <> 0 Then
                        bret = True
                        If FirstChange = 0 Then FirstChange = 5
                        bStatusChanged = True
                    End If
                Else
                    If Me.PSCOrigin.PSCCondition5 <> nPSCOrdinal Then
                        bret = True
                        If FirstChange = 0 Then FirstChange = 5
                        bStatusChanged = True
                    End If
                End If
                ' The date check sets no per-condition flag, so on save a changed conditions-from
                ' date alone writes no history row.
                If Not bret Or bsave Then
                    If Me.PSCOrigin.IsPSCDateChangedNull Then
                        If Not Me.cc_ConditionsFrom.IsNullDate Then bret = True : If FirstChange = 0 Then FirstChange = 7
                    Else
                        If Me.cc_ConditionsFrom.IsNullDate Then
                            bret = True : If FirstChange = 0 Then FirstChange = 7
                        Else
                            If Me.PSCOrigin.PSCDateChanged <> Me.cc_ConditionsFrom.Value Then bret = True : If FirstChange = 0 Then FirstChange = 7
                        End If
                    End If
                End If
                If Not bret Or bsave Then
                    ' A null stored condition is a change only if something is now selected.
                    ' Otherwise the stored reference number is translated to the ordinal that the
                    ' combo uses as its SelectedValue.
                    If Me.PSCOrigin.IsPSCCondition1Null Then
                        If Me.cbo_Condition1.SelectedIndex <> -1 Then bret = True : bStat1Changed = True : If FirstChange = 0 Then FirstChange = 1
                    Else
                        If clsConditionManager.TranslateStatement_RefNoToOrdinal(Me.PSCOrigin.PSCCondition1) <> Me.cbo_Condition1.SelectedValue Then
                            bret = True
                            If FirstChange = 0 Then FirstChange = 1
                            bStat1Changed = True
                        End If
                    End If
                End If
                If Not bret Or bsave Then
                    If Me.PSCOrigin.IsPSCCondition2Null Then
                        If Me.cbo_Condition2.SelectedIndex <> -1 Then bret = True : bStat2Changed = True : If FirstChange = 0 Then FirstChange = 2
                    Else
                        If clsConditionManager.TranslateStatement_RefNoToOrdinal(Me.PSCOrigin.PSCCondition2) <> Me.cbo_Condition2.SelectedValue Then
                            bret = True
                            If FirstChange = 0 Then FirstChange = 2
                            bStat2Changed = True
                        End If
                    End If
                End If
                If Not bret Or bsave Then
                    If Me.PSCOrigin.IsPSCCondition3Null Then
                        If (Me.cb_Condition3.Checked = True) Then
                            bret = True
                            If FirstChange = 0 Then FirstChange = 3
                            bStat3Changed = True
                        End If
                    Else
                        ' The stored value is 0 (False) when the statement is not applied and a
                        ' reference number when it is. A change is a mismatch in on/off state, or,
                        ' when both are on, a different RefNo from the DataRow held in the
                        ' checkbox Tag.
                        If (Me.PSCOrigin.PSCCondition3 = False AndAlso Me.cb_Condition3.Checked = True) OrElse (Me.PSCOrigin.PSCCondition3 <> False AndAlso Me.cb_Condition3.Checked = False) Then
                            bret = True : bStat3Changed = True : If FirstChange = 0 Then FirstChange = 3
                        Else
                            If Me.cb_Condition3.Checked = True Then
                                If Me.PSCOrigin.PSCCondition3 <> CType(Me.cb_Condition3.Tag, DataRow)("RefNo") Then
                                    bret = True : bStat3Changed = True : If FirstChange = 0 Then FirstChange = 3
                                End If
                            Else
                                If Me.PSCOrigin.PSCCondition3 <> False Then
                                    bStat3Changed = True : bret = True : If FirstChange = 0 Then FirstChange = 3
                                End If
                            End If
                        End If
                    End If
                End If
                If Not bret Or bsave Then
                    If Me.PSCOrigin.IsPSCCondition4Null Then
                        If (Me.cb_Condition4.Checked = True) Then
                            bret = True : bStat4Changed = True : If FirstChange = 0 Then FirstChange = 4
                        End If
                    Else
                        ' Same rule as condition 3: compare on/off state first, then the RefNo
                        ' from the Tag row when both are on.
                        If (Me.PSCOrigin.PSCCondition4 = False AndAlso Me.cb_Condition4.Checked = True) OrElse (Me.PSCOrigin.PSCCondition4 <> False AndAlso Me.cb_Condition4.Checked = False) Then
                            bret = True : bStat4Changed = True : If FirstChange = 0 Then FirstChange = 4
                        Else
                            If Me.cb_Condition4.Checked = True Then
                                If Me.PSCOrigin.PSCCondition4 <> CType(Me.cb_Condition4.Tag, DataRow)("RefNo") Then
                                    bStat4Changed = True : bret = True : If FirstChange = 0 Then FirstChange = 4
                                End If
                            Else
                                If Me.PSCOrigin.PSCCondition4 <> False Then bStat4Changed = True : bret = True : If FirstChange = 0 Then FirstChange = 4
                            End If
                        End If
                    End If
                End If
                If Not bret Or bsave Then
                    If Me.PSCOrigin.IsPSCStatusNull Then
                        ' With no stored status, a SelectedValue of 1 is taken as the unchanged
                        ' default.
                        If Me.cbo_PSCStatus.SelectedValue <> 1 Then bPSCStatusChanged = True : bret = True : If FirstChange = 0 Then FirstChange = 6
                    Else
                        If clsConditionManager.TranslateStatement_RefNoToOrdinal(Me.PSCOrigin.PSCStatus) <> Me.cbo_PSCStatus.SelectedValue Then bPSCStatusChanged = True : bret = True : If FirstChange = 0 Then FirstChange = 6
                    End If
                End If
            Else
                ' On a new record every history row must be written, so the type change flag
                ' drives all the save steps below.
                bret = True
                bStatusChanged = True
            End If

            If bsave Then

                'OK then, pays ya money etc., we need to save these conditions into history!
                Dim m_CondType As ConditionType
                ' The condition type follows the client kind and is passed to every history row
                ' except the status row, which uses WITHDRAW.
                If _Is_LLP Then m_CondType = ConditionType.LLP Else m_CondType = ConditionType.COMPANY
                ' A type change end-dates every current history row for the officer at once. It
                ' then passes True as bExcludewithdraw, so that SaveConditionHistoryLine does not
                ' end-date again per condition.
                If bStatusChanged Then
                    clsConditionManager.SetOfficersCurrentPSCHistoryDateTo(Usekey, Date.Today, ClsUser.sUserCode)
                    ' The type row's statement ordinal is PSCStatus - 1. When that is 0,
                    ' SaveConditionHistoryLine only end-dates and writes no row.
                    Me.SaveConditionHistoryLine(Usekey, PSCStatus, m_CondType, PSCStatus - 1, 5, bStatusChanged)
                End If
                If bStat1Changed Or bStatusChanged Then
                    Me.SaveConditionHistoryLine(Usekey, PSCStatus, m_CondType, Me.cbo_Condition1.SelectedValue, 1, bStatusChanged)
                End If
                If bStat2Changed Or bStatusChanged Then
                    Me.SaveConditionHistoryLine(Usekey, PSCStatus, m_CondType, Me.cbo_Condition2.SelectedValue, 2, bStatusChanged)
                End If
                ' A checkbox condition is saved as statement ordinal 1 when ticked and 0 when
                ' clear. A value of 0 just closes the current row.
                If bStat3Changed Or bStatusChanged Then
                    If Me.cb_Condition3.Checked Then
                        Me.SaveConditionHistoryLine(Usekey, PSCStatus, m_CondType, 1, 3, bStatusChanged)
                    Else
                        Me.SaveConditionHistoryLine(Usekey, PSCStatus, m_CondType, 0, 3, bStatusChanged)
                    End If
                End If
                If bStat4Changed Or bStatusChanged Then
                    If Me.cb_Condition4.Checked Then
                        Me.SaveConditionHistoryLine(Usekey, PSCStatus, m_CondType, 1, 4, bStatusChanged)
                    Else
                        Me.SaveConditionHistoryLine(Usekey, PSCStatus, m_CondType, 0, 4, bStatusChanged)
                    End If
                End If
                If bPSCStatusChanged Or bStatusChanged Then
                    ' The status row is stored under condition ordinal 9 and uses the combo's
                    ' SelectedIndex as its statement ordinal.
                    Me.SaveConditionHistoryLine(Usekey, PSCStatus, ConditionType.WITHDRAW, Me.cbo_PSCStatus.SelectedIndex, 9, bStatusChanged)
                End If
            End If
        Catch myex As Exception
            ' The error is shown and then rethrown, so the caller's save still sees the failure.
            MsgBox(myex.Message)
            Throw
        End Try
        Return bret
    End Function

    ''' <summary>
    ''' Writes one history row for a single condition. Unless bExcludewithdraw is set, it first
    ''' end-dates today the officer's current row for that condition ordinal. A StatementOrdinal of
    ''' 0 therefore closes the condition without opening a new one.
    ''' </summary>
    Sub SaveConditionHistoryLine(ByVal Usekey As Long, ByVal m_pSCType As PSCType, ByVal m_CondType As ConditionType, ByVal StatementOrdinal As Long, ByVal Conditionalordinal As Long, Optional ByVal bExcludewithdraw As Boolean = False)
        If Not bExcludewithdraw Then clsConditionManager.SetOfficersCurrentPSCHistoryDateTo(Usekey, Date.Today, ClsUser.sUserCode, Conditionalordinal)
        If StatementOrdinal <> 0 Then
            Dim NewHistoryLine As New PSC_QS_HistoryLine
            With NewHistoryLine
                .CVOfficerRefNo = Usekey
                .PSCType = m_pSCType
                .ConditionType = m_CondType
                .ConditionOrdinal = Conditionalordinal
                .StatementOrdinal = StatementOrdinal
                ' The new row starts from the date part of the conditions-from control, while
                ' DateEntered records today.
                .DateFrom = Me.cc_ConditionsFrom.Value.Date
                .Active = True
                .StaffEntered = ClientManager_BLL.ClsUser.sUserCode
                .DateEntered = Date.Today
                .Save()
            End With
        End If
    End Sub

    Sub PopulateServiceAddressFields()
        ' Reads only the first person row. If that row has no officer address type, the service
        ' address controls keep whatever they already hold.
        If Not _tbl_Person Is Nothing AndAlso _tbl_Person.Rows.Count > 0 Then
            Dim pRow As ClientManager_DAL.ds_ClientManager.PersonRow = _tbl_Person(0)
            If pRow.IsOfficerAddressTypeNull Then Exit Sub
            With pRow
                If .IsServiceAdd1Null Then Me.tb_ServiceAdd1.Text = String.Empty Else Me.tb_ServiceAdd1.Text = .ServiceAdd1
                If .IsServiceAdd2Null Then Me.tb_ServiceAdd2.Text = String.Empty Else Me.tb_ServiceAdd2.Text = .ServiceAdd2
                If .IsServiceTownNull Then Me.tb_ServiceTown.Text = String.Empty Else Me.tb_ServiceTown.Text = .ServiceTown
                If .IsServiceCountyNull Then Me.tb_ServiceCounty.Text = String.Empty Else Me.tb_ServiceCounty.Text = .ServiceCounty
                If .IsServicePostcodeNull Then Me.tb_ServicePostcode.Text = String.Empty Else Me.tb_ServicePostcode.Text = .ServicePostcode
                ' Both a null and an empty country fall back to the "UNDEF" entry, so the country
                ' combo is never left holding an empty value.
                If .IsServiceCountryNull Then
                    Me.MServiceCountry.Value = "UNDEF"
                ElseIf .ServiceCountry.Length = 0 Then
                    Me.MServiceCountry.Value = "UNDEF"
                Else
                    Me.MServiceCountry.Value = .ServiceCountry
                End If

            End With
        End If
    End Sub

    ''' <summary>
    ''' Applies only in download mode when a Companies House officer was found. The title list is
    ''' rebuilt on each drop-down, and Set_DD_CHView is then given the downloaded officer's title.
    ''' </summary>
    Private Sub MTitle_DropDown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MTitle.DropDown
        If Me.Is_Download Then
            If Me.CHOfficerFound Then
                Me.PopulateMTitleList()
                If Not Me._pOfficer Is Nothing Then Set_DD_CHView(Me.MTitle, Me._pOfficer.OfficerTitle, 0)
            End If
        End If

    End Sub

    Private Sub MServiceCountry_DropDown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MServiceCountry.DropDown
        If Me.Is_Download Then
            If Me.CHOfficerFound Then
                Me.PopulateDropDownList(Me.MServiceCountry)
                If Not Me._pOfficer Is Nothing Then Set_DD_CHView(Me.MServiceCountry, Me._pOfficer.OfficerCountry, 1)
                ' KeepRowSettings is set again after Set_DD_CHView has worked on the list.
                CType(Me.MServiceCountry.DropDownList, GridEX).KeepRowSettings = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the combo's rows from dicCountryCodes, with the code as the first column and the
    ''' country name as the second. An empty dictionary leaves the list cleared and the value and
    ''' display members unchanged.
    ''' </summary>
    Private Sub PopulateDropDownList(ByVal controlIn As Janus.Windows.GridEX.EditControls.MultiColumnCombo)
        Dim objLookups As New CountryLookups()

        CType(controlIn.DropDownList, GridEX).ClearItems()
        Try

            If dicCountryCodes.Count > 0 Then
                For Each rowItem As String In dicCountryCodes.Keys
                    CType(controlIn.DropDownList, GridEX).AddItem(New Object() {rowItem, dicCountryCodes(rowItem)})
                Next
                controlIn.ValueMember = "Code"
                controlIn.DisplayMember = "Country"
                CType(controlIn.DropDownList, GridEX).KeepRowSettings = True
            End If

        Catch myex As Exception
            MsgBox(myex)
        End Try
    End Sub

    ''' <summary>
    ''' Checks the became-PSC and ceased dates and sets ErrorProvider messages, returning False on
    ''' any failure. Override marks the first error as already recorded, so live checks from the
    ''' date handlers don't change which tab and control the full validation pass will focus. The
    ''' function never clears errors itself; callers clear the sender's error when it returns True.
    ''' </summary>
    Private Function ValidateAppointedVSCeased(Optional ByVal Override As Boolean = False) As Boolean
        ValidateAppointedVSCeased = True
        If Override Then m_FirstSet = True
        If m_FirstSet = False Then
            m_MainErrorTab = "tp_PSC" : m_SubErrorTab = "" : m_SubErrorTabPage = "" : m_FirstErrorControl = Nothing
        End If
        ' A default (Nothing) date counts as missing, the same as a null date.
        If Me.cc_PSCFrom.IsNullDate OrElse Me.cc_PSCFrom.Value = Nothing Then
            Me.ErrorProvider1.SetError(Me.cc_PSCFrom, "Must have a date for becoming a PSC")
            If m_FirstSet = False Then m_FirstSet = True : m_FirstErrorControl = cc_PSCFrom
            ValidateAppointedVSCeased = False
            If Not Me.cc_PSCTo.IsNullDate Then
                Me.ErrorProvider1.SetError(Me.cc_PSCTo, "Cannot be ceased before becoming a PSC")
                If m_FirstSet = False Then m_FirstSet = True : m_FirstErrorControl = cc_PSCTo
                ValidateAppointedVSCeased = False
            End If
        Else
            ' Under Option Strict Off the string literal is converted to a Date for this
            ' comparison, so any became-PSC date earlier than that fixed day fails.
            If Me.cc_PSCFrom.Value < "2016-04-06" Then
                Me.ErrorProvider1.SetError(Me.cc_PSCFrom, "Date for becoming a PSC cannot be before 06/04/2016")
                If Not m_FirstSet Then
                    m_FirstSet = True
                    m_FirstErrorControl = cc_PSCFrom
                End If
                ValidateAppointedVSCeased = False
            End If
            ' A ceased date on the same day as the became-PSC date passes, because only an earlier
            ' date fails.
            If Not Me.cc_PSCTo.IsNullDate AndAlso Me.cc_PSCTo.Value < Me.cc_PSCFrom.Value Then
                Me.ErrorProvider1.SetError(Me.cc_PSCTo, "Cannot be ceased before becoming a PSC")
                If Not m_FirstSet Then
                    m_FirstSet = True
                    m_FirstErrorControl = cc_PSCTo
                End If
                ValidateAppointedVSCeased = False
            End If
        End If

    End Function

    ''' <summary>
    ''' Fails only when the withdrawal reason text is empty. It shares the m_FirstSet first-error
    ''' bookkeeping with the other validators.
    ''' </summary>
    Function ValidateWithdrawalReason(Optional ByVal Override As Boolean = False) As Boolean
        ValidateWithdrawalReason = True
        If Override Then m_FirstSet = True
        If m_FirstSet = False Then
            m_MainErrorTab = "tp_PSC" : m_SubErrorTab = "" : m_SubErrorTabPage = "" : m_FirstErrorControl = Nothing
        End If
        If String.IsNullOrEmpty(Me.cbo_WithdrawalReason.Text) Then
            Me.ErrorProvider1.SetError(Me.cbo_WithdrawalReason, "When changing a PSCs status from restrictions you must supply a reason for withdrawal")
            If m_FirstSet = False Then m_FirstSet = True : m_FirstErrorControl = cbo_WithdrawalReason
            ValidateWithdrawalReason = False
        End If
    End Function

    ''' <summary>
    ''' Records its errors against the officer tab. It has no Override, so it sets the first-error
    ''' fields whenever they are not already set.
    ''' </summary>
    Function ValidateAppointedVSResigned() As Boolean
        ValidateAppointedVSResigned = True

        If Not m_FirstSet Then
            Me.m_MainErrorTab = "UIOfficer"
            Me.m_SubErrorTab = ""
            Me.m_SubErrorTabPage = ""
            Me.m_FirstErrorControl = Nothing
        End If

        ' If either date is missing, it is an error only when a resignation date exists. For
        ' example, no appointed date and no left date passes, while no appointed date with a left
        ' date fails on both controls.
        If Me.cdateLeft.IsNullDate OrElse Me.cDateAppointed.Value = Nothing Then
            If Not Me.cdateLeft.IsNullDate Then
                Me.ErrorProvider1.SetError(Me.cDateAppointed, "Cannot be empty when resigned")
                Me.ErrorProvider1.SetError(Me.cdateLeft, "Cannot resign before being appointed")
                If Not Me.m_FirstSet Then
                    Me.m_FirstSet = True
                    Me.m_FirstErrorControl = Me.cDateAppointed
                End If
                ValidateAppointedVSResigned = False
            End If
        Else
            If Not Me.cdateLeft.IsNullDate AndAlso Me.cdateLeft.Value < Me.cDateAppointed.Value Then
                Me.ErrorProvider1.SetError(Me.cdateLeft, "Cannot resign before being appointed")
                If Not Me.m_FirstSet Then
                    Me.m_FirstSet = True
                    Me.m_FirstErrorControl = Me.cdateLeft
                End If
                ValidateAppointedVSResigned = False
            End If

        End If

    End Function

    ''' <summary>
    ''' Toggles the additional PSC tab, and is ignored while the form is loading. Turning the tab on
    ''' also defaults the PSC service address to the registered office.
    ''' </summary>
    Private Sub rbtn_AddTPSC_Click(ByVal sender As System.Object, ByVal e As Janus.Windows.Ribbon.CommandEventArgs) Handles rbtn_AddTPSC.Click

        If Me.bLoading Then Exit Sub

        Me.PSCAdditional = Not Me.PSCAdditional
        Me.tp_PSC.TabVisible = Me.PSCAdditional
        Me.tp_PSC.Selected = Me.PSCAdditional
        If Me.PSCAdditional Then
            Me.rb_RegisteredOfficeAddressPSC.Checked = True
            Me.Init_WithinEEAControls(True)
            Me.SetPracticeTabs()
        End If

    End Sub

    ''' <summary>
    ''' When the residential option is chosen, the residential address is copied into the PSC
    ''' service address fields. Both SelectedItem and Value are copied so that the country combo
    ''' shows and holds the same entry.
    ''' </summary>
    Private Sub rb_ResidentailAddressPSC_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rb_ResidentialAddressPSC.CheckedChanged
        If Me.rb_ResidentialAddressPSC.Checked Then

            Me.tb_ServiceAdd1PSC.Text = Me.tb_Premise.Text
            Me.tb_ServiceAdd2PSC.Text = Me.tb_Street.Text
            Me.tb_ServiceTownPSC.Text = Me.tb_Town.Text
            Me.tb_ServiceCountyPSC.Text = Me.tb_County.Text
            Me.tb_ServicePostcodePSC.Text = Me.tb_Postcode.Text
            Me.MServiceCountryPSC.SelectedItem = Me.MCountryCombo.SelectedItem
            Me.MServiceCountryPSC.Value = Me.MCountryCombo.Value

        End If
    End Sub

    ''' <summary>
    ''' Setedit is tied to Click rather than CheckedChanged, so setting Checked in code does not
    ''' call it from here.
    ''' </summary>
    Private Sub rb_ResidentailAddressPSC_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles rb_ResidentialAddressPSC.Click
        Me.Setedit()
    End Sub

    Private Sub rb_RegisteredOfficeAddressPSC_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rb_RegisteredOfficeAddressPSC.CheckedChanged
        If Me.rb_RegisteredOfficeAddressPSC.Checked Then
            ' The registered office address is applied first. In download mode the Companies House
            ' view is then set on top of it.
            SetDefaultRegOffice(True)
            If Me.Is_Download Then
                If Me.CHOfficerFound Then
                    Dim PSCK As Long
                    ' In PSC mode the officer key is the PSC's own key. A key of 0 tells
                    ' SetPSCServiceAddressRadioCHView that the PSC is not yet saved.
                    If Me._MyMode = Modes.PSC Then PSCK = Me.OfficerKey Else PSCK = Me.PSCKey
                    Me.SetPSCServiceAddressRadioCHView(Me._pOfficer, PSCK = 0)
                End If
            End If
        End If
    End Sub

    Private Sub rb_RegisteredOfficeAddressPSC_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles rb_RegisteredOfficeAddressPSC.Click
        Me.Setedit()
    End Sub


    ''' <summary>
    ''' Asks for confirmation only when a ceased date has just been entered on a PSC with no stored
    ''' resignation and at least one condition. It returns False only when the user declines; in
    ''' every other case it returns True.
    ''' </summary>
    Private Function PSCCeasedWarn() As Boolean
        PSCCeasedWarn = True
        If (Not Me.PSCOrigin Is Nothing) AndAlso (Not Me.cc_PSCTo.IsNullDate) AndAlso Me.PSCOrigin.IsDateResignedNull AndAlso Me.AtLeastOneCondition Then
            If MsgBox("You have ceased this PSC as of " & Format(Me.cc_PSCTo.Value, "dd/MM/yyyy") & "." & vbCrLf & vbCrLf & "All statements and conditions connected to the PSC will be withdrawn." & vbCrLf & vbCrLf & "Continue to save?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "PSC Ceased") <> MsgBoxResult.Yes Then
                PSCCeasedWarn = False
            End If
        End If
    End Function


    ''' <summary>
    ''' Uses the same test as PSCCeasedWarn. When it holds, the current conditions are kept as
    ''' reference numbers in m_Con1 to m_Con5, all condition controls are cleared, and the officer's
    ''' current history is end-dated today.
    ''' </summary>
    Private Sub SetConditionsOnCeased()
        If (Not Me.PSCOrigin Is Nothing) AndAlso Not Me.cc_PSCTo.IsNullDate AndAlso Me.PSCOrigin.IsDateResignedNull AndAlso Me.AtLeastOneCondition Then
            Dim uKey As Long = 0
            If _MyMode = Modes.PSC Then uKey = OfficerKey Else uKey = PSCKey

            'need to withdraw status here
            Me.m_PSCFlagConCeased = True


            ' Unlike PSCConditionChange, any ticked type other than a firm maps to 2 here, and
            ' m_Con5 + 1 is the PSC type argument used in the translations below.
            If cb_PSCFor.Checked Then
                Select Case Me.cbo_TrustOrFirm.Text.ToLower
                    Case "a firm"
                        Me.m_Con5 = 1
                    Case Else
                        Me.m_Con5 = 2
                End Select
            Else
                m_Con5 = 0
            End If
            ' The reference numbers must be read from the controls before the controls are reset
            ' below, or they would be lost.
            m_Con1 = clsConditionManager.TranslateStatement_OrdinalToRefNo(m_Con5 + 1, IIf(Is_LLP, ConditionType.LLP, ConditionType.COMPANY), 1, cbo_Condition1.SelectedValue)
            m_Con2 = clsConditionManager.TranslateStatement_OrdinalToRefNo(m_Con5 + 1, IIf(Is_LLP, ConditionType.LLP, ConditionType.COMPANY), 2, cbo_Condition2.SelectedValue)
            If cb_Condition3.Checked Then m_Con3 = CType(Me.cb_Condition3.Tag, DataRow)("RefNo") Else m_Con3 = 0
            If cb_Condition4.Checked Then m_Con4 = CType(Me.cb_Condition4.Tag, DataRow)("RefNo") Else m_Con4 = 0
            'don't forget to update the history table!
            Me.cbo_Condition1.SelectedValue = 0
            Me.cbo_Condition2.SelectedValue = 0
            Me.cb_Condition3.Checked = False
            Me.cb_Condition4.Checked = False
            Me.cb_PSCFor.Checked = False
            Me.cc_ConditionsFrom.Value = Date.Today
            ' Called without a condition ordinal, so every current history row for the officer is
            ' end-dated, not just one condition.
            clsConditionManager.SetOfficersCurrentPSCHistoryDateTo(uKey, Date.Today, ClsUser.sUserCode)
        End If
    End Sub

#Region " Validation following spin "

    ''' <summary>
    ''' After a valid became-PSC date, conditions-from may not start before it, so its MinDate is
    ''' raised to match.
    ''' </summary>
    Private Sub cc_PSCFrom_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cc_PSCFrom.ValueChanged
        If ValidateAppointedVSCeased(True) Then
            Me.ErrorProvider1.SetError(sender, String.Empty)
            If Not Me.cc_PSCFrom.IsNullDate Then Me.cc_ConditionsFrom.MinDate = Me.cc_PSCFrom.Value
        End If

    End Sub

    ''' <summary>
    ''' Clearing the ceased date sets both Value and IsNullDate, then revalidates the pair so that a
    ''' cleared error can be removed.
    ''' </summary>
    Private Sub cc_PSCTo_NoneButtonClick(ByVal sender As Object, ByVal e As EventArgs) Handles cc_PSCTo.NoneButtonClick
        Me.cc_PSCTo.Value = Nothing
        Me.cc_PSCTo.IsNullDate = True
        If ValidateAppointedVSCeased(True) Then Me.ErrorProvider1.SetError(sender, String.Empty)
    End Sub

    ''' <summary>
    ''' Only the sender's error is cleared on success; an error on the other date control remains
    ''' until that control revalidates.
    ''' </summary>
    Private Sub cc_PSCTo_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cc_PSCTo.ValueChanged
        If ValidateAppointedVSCeased(True) Then Me.ErrorProvider1.SetError(sender, String.Empty)
    End Sub

    ''' <summary>
    ''' Live check against the same fixed earliest date used for the became-PSC date. A null date
    ''' leaves any existing error as it is.
    ''' </summary>
    Private Sub cc_ConditionsFrom_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cc_ConditionsFrom.ValueChanged
        If Not Me.cc_ConditionsFrom.IsNullDate Then
            If Me.cc_ConditionsFrom.Value < "2016-04-06" Then
                Me.ErrorProvider1.SetError(Me.cc_ConditionsFrom, "Date conditions apply from cannot be before 06/04/2016")
            Else
                Me.ErrorProvider1.SetError(sender, String.Empty)
            End If
        End If

    End Sub

    Private Sub cc_PSCFrom_NoneButtonClick(ByVal sender As Object, ByVal e As EventArgs) Handles cc_PSCFrom.NoneButtonClick
        Me.cc_PSCFrom.Value = Nothing
        Me.cc_PSCFrom.IsNullDate = True
        If ValidateAppointedVSCeased(True) Then Me.ErrorProvider1.SetError(sender, String.Empty)
    End Sub

    ''' <summary>
    ''' Empties the conditions-from date and removes its error.
    ''' </summary>
    Private Sub cc_ConditionsFrom_NoneButtonClick(ByVal sender As Object, ByVal e As EventArgs) Handles cc_ConditionsFrom.NoneButtonClick
        Me.cc_ConditionsFrom.Value = Nothing
        Me.cc_ConditionsFrom.IsNullDate = True
        If Not Me.cc_ConditionsFrom.IsNullDate Then
            If Me.cc_ConditionsFrom.Value < "2016-04-06" Then
                Me.ErrorProvider1.SetError(Me.cc_ConditionsFrom, "Date conditions apply from cannot be before 06/04/2016")
            Else
                Me.ErrorProvider1.SetError(sender, String.Empty)
            End If
        Else
            Me.ErrorProvider1.SetError(sender, String.Empty)
        End If
    End Sub


#End Region

    ''' <summary>
    ''' Does nothing unless there is a saved PSC (or the form is in PSC mode) and it has a ceased
    ''' date, and the user confirms.
    ''' </summary>
    Private Sub rbtn_ReappPSC_Click(ByVal sender As System.Object, ByVal e As Janus.Windows.Ribbon.CommandEventArgs) Handles rbtn_ReappPSC.Click
        If Me.PSCKey = 0 AndAlso _MyMode <> Modes.PSC Then Exit Sub
        If Me.cc_PSCTo.IsNullDate Then Exit Sub
        If MsgBox("Re-appointing as a PSC will clear the current dates and conditions." & vbNewLine & vbNewLine & "Continue with re-appoint?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "PSC Re-Appoint") <> MsgBoxResult.Yes Then Exit Sub
        ' bLoading is set around the resets, so handlers that check it, such as
        ' rbtn_AddTPSC_Click, ignore the changes made here.
        Me.bLoading = True
        ' Both the became-PSC and the conditions-from dates restart at the fixed earliest allowed
        ' date, so they pass the date checks above.
        Me.cc_PSCFrom.Value = New Date(2016, 4, 6)
        Me.cc_PSCTo.IsNullDate = True
        Me.cbo_PSCStatus.SelectedValue = 0

        Me.cbo_Condition1.SelectedValue = 0
        Me.cbo_Condition2.SelectedValue = 0
        Me.cb_Condition3.Checked = False
        Me.cb_Condition4.Checked = False
        Me.cc_ConditionsFrom.Value = New Date(2016, 4, 6)
        Me.Init_WithinEEAControls(True)
        Me.SetPracticeTabs()
        Me.bLoading = False
        Me.cc_PSCFrom.Focus()

    End Sub

    ''' <summary>
    ''' In PSC mode only the PSC page shows, with no tab strip. In other modes both pages and the
    ''' strip show when a PSC key exists; otherwise only the officer page shows.
    ''' </summary>
    Private Sub SetCompaniesHouseTab()
        If _MyMode = Modes.PSC Then
            Me.UiCHData.ShowTabs = False
            Me.UiCHData.TabPages("tp_CHOfficer").TabVisible = False
            Me.UiCHData.TabPages("tp_CHPSC").TabVisible = True

        Else
            If PSCKey <> 0 Then
                Me.UiCHData.ShowTabs = True
                Me.UiCHData.TabPages("tp_CHOfficer").TabVisible = True
                Me.UiCHData.TabPages("tp_CHPSC").TabVisible = True
            Else
                Me.UiCHData.ShowTabs = False
                Me.UiCHData.TabPages("tp_CHOfficer").TabVisible = True
                Me.UiCHData.TabPages("tp_CHPSC").TabVisible = False
            End If
        End If

    End Sub

    ''' <summary>
    ''' Declared without a return type, so under Option Strict Off it returns the Boolean as an
    ''' Object. The result per mode is computed the same way whether or not _IsHuman is set. Any
    ''' mode not listed leaves it False.
    ''' </summary>
    Private Function ShouldIShowCompaniesHouseTab(ByVal ChType As Boolean)
        Dim bret As Boolean = False
        If _IsHuman Then
            Select Case _MyMode
                Case Modes.PERSON, Modes.OFFICER, Modes.CHARITYOFFICER

                    ' In these modes the tab shows for a filed or job-linked officer when ChType
                    ' is set and the licence is active. It also shows for a PSC with a job when
                    ' the client keeps its PSC register at Companies House.
                    bret = (_OfficerKey <> 0 AndAlso COSEC_License.Active AndAlso (bFiled Or _HasCSJob) AndAlso ChType) _
                                    OrElse (PSCKey <> 0 AndAlso General_SelectedClient.PSCRegisterAtCH AndAlso _HasCSJob)
                Case Modes.PSC
                    bret = OfficerKey <> 0 AndAlso ChType AndAlso COSEC_License.Active AndAlso (bFiled OrElse HasCSJob)

                Case Modes.ALLROLES
                    ' In all-roles mode ChType is not checked; a saved person with an active
                    ' licence and a filing or job is enough.
                    bret = COSEC_License.Active AndAlso PersonKey <> 0 AndAlso (bFiled Or _HasCSJob)
                Case Modes.SHAREHOLDER, Modes.PARTNERSHIPMEMBER, Modes.TRUSTEE, Modes.CONTACT
                    bret = False

                Case Else
            End Select
        Else
            Select Case _MyMode
                Case Modes.PERSON, Modes.OFFICER, Modes.CHARITYOFFICER

                    bret = (_OfficerKey <> 0 AndAlso COSEC_License.Active AndAlso (bFiled Or _HasCSJob) AndAlso ChType) _
                                    OrElse (PSCKey <> 0 AndAlso General_SelectedClient.PSCRegisterAtCH AndAlso _HasCSJob)
                Case Modes.PSC
                    bret = OfficerKey <> 0 AndAlso ChType AndAlso COSEC_License.Active AndAlso (bFiled OrElse HasCSJob)

                Case Modes.ALLROLES
                    bret = COSEC_License.Active AndAlso PersonKey <> 0 AndAlso (bFiled Or _HasCSJob)
                Case Modes.SHAREHOLDER, Modes.PARTNERSHIPMEMBER, Modes.TRUSTEE, Modes.CONTACT
                    bret = False

                Case Else
            End Select
        End If
        Return bret
    End Function

End Class
