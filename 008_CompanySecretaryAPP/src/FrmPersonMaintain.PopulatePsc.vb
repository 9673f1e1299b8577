' Loads one officer row's PSC conditions, status and dates into the form's controls, reacts to
' user edits of those controls, and validates them before saving. PopulatePSC picks the row, fills
' the controls mostly only while bLoading is set, and ends with CheckConditions. The condition
' combo handler sets bLoading itself while it runs, so selection changes it causes re-enter and
' exit at once; it then either compares the choice with the downloaded record and keeps
' m_bindlstOfficerDDiffs in step, or adjusts the data-changed checkboxes. ValidatePSC and
' HasAnsweredAtLeastOneCondition share m_FirstSet, m_FirstErrorControl and the error tab fields,
' so only the first failing control across validators is remembered. The remaining helpers set
' visibility from permissions and derive type values from the form's controls and client flags.
Imports System.ComponentModel
Imports ClientManager_BLL
Imports ClientManager_BLL.ClientManagerDB
Imports ClientManager_BLL.ClsUser
Imports ClientManager_BLL.GlobalFunctions
Imports ClientManager_BLL.KeyIdentifiers
Imports ClientManager_DAL

Imports Janus.Windows.EditControls
Partial Public Class FrmPersonMaintain
    Inherits System.Windows.Forms.Form

#Region "Declarations"
    ' Usage - to be used together with mode value so that full key availaible if required
#End Region

    ''' <summary>
    ''' In PSC mode the row comes from tbl_CVofficers, otherwise from PSCRow; with no row every
    ''' control is cleared instead. Most assignments run only while bLoading is true, so calling
    ''' this after the user has edited keeps their choices, while the steps outside those checks run
    ''' on every call.
    ''' </summary>
    Private Sub PopulatePSC()
        Dim curPSCRow As ds_ClientManager.CVOfficersRow
        If _MyMode = Modes.PSC Then
            If tbl_CVofficers IsNot Nothing Then
                ' Zero rows or more than one row leave curPSCRow as Nothing, so the form falls
                ' through to the cleared state.
                If tbl_CVofficers.Rows.Count = 1 Then
                    curPSCRow = tbl_CVofficers(0)
                End If
            End If
        Else
            If PSCRow IsNot Nothing Then
                curPSCRow = PSCRow
            End If
        End If
        If curPSCRow IsNot Nothing Then
            ' Refreshed on every call, whatever bLoading is, from the officer's CVOfficerID.
            m_OriginConditionsFrom = ClientManager_BLL.clsConditionManager.GetOfficersCurrentDateFrom(curPSCRow.CVOfficerID)

            If PMDebugWithdrawal Then 'This check added temp because the withdrawal stuff isn't completed for live yet.

                ' A non-zero m_LastRestrictionRefNo names a pending restriction change: once that
                ' change has a Submitted value the reference is cleared both in memory and on the
                ' officer record, otherwise its withdrawal reason is shown in the combo.
                If m_LastRestrictionRefNo <> 0 Then
                    Dim RRow As New clsPSCChangeRow(m_LastRestrictionRefNo)
                    If RRow.Submitted <> Nothing Then
                        'The restrictions may have been submitted but not fully added to the system.
                        m_LastRestrictionRefNo = 0
                        oCVofficersBLL.Update_PSCs_RestrictionsRefNo(curPSCRow.CVOfficerID, 0)
                    Else
                        cbo_WithdrawalReason.SelectedValue = RRow.WithdrawalReason
                    End If
                End If
            End If
            ' Condition 5 drives the PSC-for checkbox: a positive reference ticks it, selects the
            ' matching trust/firm entry and shows that combo, while a value of zero or less leaves
            ' the checkbox as it was. The ordinal is one-based, hence the minus one; for example
            ' ordinal 2 selects index 1.
            If curPSCRow.IsPSCCondition5Null Then
                If bLoading Then cb_PSCFor.Checked = False
            Else
                If bLoading Then
                    If curPSCRow.PSCCondition5 > 0 Then
                        cb_PSCFor.Checked = True
                        cbo_TrustOrFirm.SelectedIndex = clsConditionManager.TranslateStatement_RefNoToOrdinal(curPSCRow.PSCCondition5) - 1
                        lbl_TrustOrFirm.Visible = True
                        cbo_TrustOrFirm.Visible = True
                    End If
                End If
            End If
            PopulateConditions()

            If bLoading Then ' If we are loading from the database then check data
                If Not curPSCRow.IsDateAppointedNull Then
                    ' Conditions cannot start before the appointment date, so the picker's minimum
                    ' is set to it.
                    cc_ConditionsFrom.MinDate = curPSCRow.DateAppointed
                End If

                If curPSCRow.IsPSCDateChangedNull Then
                    cc_ConditionsFrom.IsNullDate = True
                Else
                    ' Stored change dates earlier than 6 April 2016 are raised to that date, the
                    ' same lower bound ValidatePSC enforces; for example a stored 1 December 2015
                    ' shows as 6 April 2016.
                    If curPSCRow.PSCDateChanged < New Date(2016, 4, 6) Then
                        cc_ConditionsFrom.Text = New Date(2016, 4, 6)
                        cc_ConditionsFrom.Value = New Date(2016, 4, 6)
                    Else
                        cc_ConditionsFrom.Value = curPSCRow.PSCDateChanged
                        cc_ConditionsFrom.Text = curPSCRow.PSCDateChanged
                    End If
                End If
                ' Null conditions map to 0, the value AtLeastOneCondition and the cleared branch
                ' treat as unanswered; stored reference numbers are converted to list ordinals
                ' because the combos hold ordinals, not reference numbers.
                If curPSCRow.IsPSCCondition1Null Then
                    cbo_Condition1.SelectedValue = 0
                Else
                    cbo_Condition1.SelectedValue = clsConditionManager.TranslateStatement_RefNoToOrdinal(curPSCRow.PSCCondition1)
                End If
                If curPSCRow.IsPSCCondition2Null Then
                    cbo_Condition2.SelectedValue = 0
                Else
                    cbo_Condition2.SelectedValue = clsConditionManager.TranslateStatement_RefNoToOrdinal(curPSCRow.PSCCondition2)
                End If
                If curPSCRow.IsPSCCondition3Null Then
                    cb_Condition3.Checked = False
                Else
                    ' Conditions 3 and 4 are stored as flags and copied straight into the
                    ' checkboxes.
                    If bLoading Then cb_Condition3.Checked = curPSCRow.PSCCondition3
                End If
                If curPSCRow.IsPSCCondition4Null Then
                    cb_Condition4.Checked = False
                Else
                    If bLoading Then cb_Condition4.Checked = curPSCRow.PSCCondition4
                End If
                If curPSCRow.IsPSCStatusNull Then
                    cbo_PSCStatus.SelectedValue = 0
                Else
                    cbo_PSCStatus.SelectedValue = clsConditionManager.TranslateStatement_RefNoToOrdinal(curPSCRow.PSCStatus)
                End If
                ' The appointed and resigned pickers are filled only outside PSC mode; in PSC mode
                ' they are left untouched.
                If _MyMode <> Modes.PSC Then
                    If curPSCRow.IsDateAppointedNull Then
                        cc_PSCFrom.IsNullDate = True
                    Else
                        cc_PSCFrom.Value = curPSCRow.DateAppointed
                        cc_PSCFrom.Text = curPSCRow.DateAppointed
                    End If
                    If curPSCRow.IsDateResignedNull Then
                        cc_PSCTo.IsNullDate = True
                    Else
                        cc_PSCTo.Value = curPSCRow.DateResigned
                        cc_PSCTo.Text = curPSCRow.DateResigned
                    End If
                End If
            End If

        Else
            ' With no row, every PSC control is reset to its empty state regardless of bLoading,
            ' and the date pickers are nulled only outside PSC mode.
            PopulateConditions()
            cb_PSCFor.Checked = False
            cbo_TrustOrFirm.SelectedValue = 0
            cbo_Condition1.SelectedValue = 0
            cbo_Condition2.SelectedValue = 0
            cb_Condition3.Checked = False
            cb_Condition4.Checked = False

            cbo_PSCStatus.SelectedValue = 0
            If _MyMode <> Modes.PSC Then
                cc_PSCFrom.IsNullDate = True
                cc_PSCTo.IsNullDate = True
            End If
        End If
        CheckConditions()

    End Sub

#Region "Conditions Tab Refactor"

#Region "DIRTY Tracking"

    ''' <summary>
    ''' Shows the Statement text of the current choice as a super tip. A combo reads the row at its
    ''' SelectedIndex from its DataTable data source, so that table's row order must match the list
    ''' order; a checkbox reads the DataRow held in its Tag, so the Tag must hold a DataRow for the
    ''' cast to work. Nothing is shown for no selection, a missing table, another control type or an
    ''' empty statement.
    ''' </summary>
    Private Sub SetSuperStatement(ByRef pControl As Object)
        If pControl IsNot Nothing Then
            If TypeOf pControl Is UIComboBox Then
                If pControl.SelectedIndex > -1 Then
                    Dim tbl As DataTable = pControl.DataSource
                    If tbl IsNot Nothing Then
                        Dim rw As DataRow
                        rw = tbl.Rows(pControl.SelectedIndex)
                        m_SuperTipSettings.Text = NzString(rw("Statement"), "")
                        jst_PSCCon.SetSuperTip(pControl, m_SuperTipSettings)
                    End If
                    tbl = Nothing
                End If
            ElseIf TypeOf pControl Is CheckBox Then
                If Not String.IsNullOrEmpty(NzString(CType(pControl.tag, DataRow)("Statement"), "")) Then
                    m_SuperTipSettings.Text = CType(pControl.tag, DataRow)("Statement")
                    jst_PSCCon.SetSuperTip(pControl, m_SuperTipSettings)
                End If
            End If
        End If
    End Sub


    Private Sub cbo_Condition_MouseHover(sender As Object, e As System.EventArgs) Handles cbo_PSCStatus.MouseHover, cbo_Condition2.MouseHover, cbo_Condition1.MouseHover
        SetSuperStatement(sender)
    End Sub

    Private Sub cbo_Condition_Enter(sender As Object, e As System.EventArgs) Handles cbo_PSCStatus.Enter, cbo_Condition2.Enter, cbo_Condition1.Enter
        SetSuperStatement(sender)
    End Sub

    ''' <summary>
    ''' Runs only when neither bUpdate nor bLoading is set. bLoading is raised for the duration so
    ''' that selection changes made below, such as reselecting the item, re-enter this handler and
    ''' leave at once; the saved value is restored at the end.
    ''' </summary>
    Private Sub cbo_Condition_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbo_Condition2.SelectedIndexChanged, cbo_Condition1.SelectedIndexChanged

        Dim bLoadingStorage As Boolean = bLoading

        If Not bUpdate Then
            If Not bLoading Then
                bLoading = True
                ' With withdrawal debugging on, choosing a status other than 4 while the original
                ' status is 60 or 61 shows the withdrawal group and raises m_RestrictionsSignal;
                ' the original comes from cOrgRow in PSC mode and from PSCOrigin otherwise.
                If PMDebugWithdrawal Then
                    ' the following from Withdrawal related debugging
                    If _MyMode = Modes.PSC Then
                        If Not cOrgRow.IsPSCStatusNull Then
                            If cOrgRow.PSCStatus = 60 OrElse cOrgRow.PSCStatus = 61 Then
                                If cbo_PSCStatus.SelectedValue <> 4 Then
                                    ShowWithdrawalGrouping(True)
                                    m_RestrictionsSignal = True
                                End If
                            End If
                        End If
                    Else
                        If PSCOrigin IsNot Nothing Then
                            If Not PSCOrigin.IsPSCStatusNull Then
                                If PSCOrigin.PSCStatus = 60 OrElse PSCOrigin.PSCStatus = 61 Then
                                    If cbo_PSCStatus.SelectedValue <> 4 Then
                                        ShowWithdrawalGrouping(True)
                                        m_RestrictionsSignal = True
                                    End If
                                End If
                            End If
                        End If
                    End If
                    ' When a downloaded officer was found, the choice is compared with the
                    ' downloaded value to maintain the list of differences, in place of
                    ' CheckPSCStatusAgainstOrgValue.
                    If Is_Download = True And CHOfficerFound = True Then
                        If PSCDownload IsNot Nothing Then
                            'The value from the PSCDownload is converted so that it can be entered into a ClientManager_BLL.DownloadDifference
                            'and associated with the appropriate DD_Member value.
                            Dim DD_member As ClientManager_BLL.DownloadDifference
                            Dim CH_Value As String
                            Dim lstOfficerDDiffs As List(Of ClientManager_BLL.DownloadDifference)
                            ' The working list is the binding list if present, else the plain
                            ' list, else a new empty list, so Find below always has a list to
                            ' search.
                            If m_bindlstOfficerDDiffs IsNot Nothing Then
                                lstOfficerDDiffs = m_bindlstOfficerDDiffs.ToList
                            ElseIf m_lstOfficerDDiffs IsNot Nothing Then
                                lstOfficerDDiffs = m_lstOfficerDDiffs
                            Else
                                lstOfficerDDiffs = New List(Of ClientManager_BLL.DownloadDifference)
                            End If

                            ' The selected text is captured before Set_CHView runs and the
                            ' matching item is reselected afterwards, so the user's choice
                            ' survives whatever that call does to the combo.
                            Dim cbo As UIComboBox = sender
                            Dim swCurr_Value As String = cbo.SelectedItem.Text
                            General.DownloadView.Set_CHView(sender, ToolTip1)
                            cbo.SelectedItem = cbo.Items(swCurr_Value)

                            ' The control name decides which downloaded field and which difference
                            ' entry apply; the downloaded code is turned into a short statement
                            ' and then into a difference value so it can be compared with the
                            ' combo text.
                            Select Case DirectCast(sender, UIComboBox).Name.ToLower.Trim
                                Case "cbo_condition1"
                                    DD_member = lstOfficerDDiffs.Find(Function(dd) dd.FieldEnumID = ClientManager_BLL.Utility.PSCFields.Condition1)
                                    CH_Value = ConvertNatureOfCtlToDDValue(clsConditionManager.GetCHShortStatement(NzLong(PSCDownload.Item("Condition1"), 0), True))
                                Case "cbo_condition2"
                                    DD_member = lstOfficerDDiffs.Find(Function(dd) dd.FieldEnumID = ClientManager_BLL.Utility.PSCFields.Condition2)
                                    CH_Value = ConvertNatureOfCtlToDDValue(clsConditionManager.GetCHShortStatement(NzLong(PSCDownload.Item("Condition2"), 0), True))
                                Case "cbo_pscstatus"
                                    DD_member = lstOfficerDDiffs.Find(Function(dd) dd.FieldEnumID = ClientManager_BLL.Utility.PSCFields.Status)
                                    CH_Value = ConvertPSCStatusToDDValue(clsConditionManager.GetCHShortStatement(NzLong(PSCDownload.Item("Status"), 0), True))
                                Case Else
                                    'No need to do anything at this point.
                            End Select
                            ' If no difference exists yet for this field, one is built from the
                            ' current text and the downloaded value so it can be added below.
                            If DD_member Is Nothing Then
                                Select Case DirectCast(sender, UIComboBox).Name.ToLower.Trim
                                    Case "cbo_condition1"
                                        DD_member = New ClientManager_BLL.DownloadDifference("PSC", ClientManager_BLL.Utility.PSCFields.Condition1, cbo.SelectedItem.Text, CH_Value)
                                    Case "cbo_condition2"
                                        DD_member = New ClientManager_BLL.DownloadDifference("PSC", ClientManager_BLL.Utility.PSCFields.Condition2, cbo.SelectedItem.Text, CH_Value)
                                    Case "cbo_pscstatus"
                                        DD_member = New ClientManager_BLL.DownloadDifference("PSC", ClientManager_BLL.Utility.PSCFields.Status, cbo.SelectedItem.Text, CH_Value)
                                End Select
                            End If

                            ' Comparison ignores case. An entry already in the binding list is
                            ' marked and removed when the combo text now equals the downloaded
                            ' value; an entry not in it is added only when the text differs. For
                            ' example choosing text equal to CH_Value drops the entry, while any
                            ' other text adds it. Without a binding list, the working list is used
                            ' to build one.
                            If m_bindlstOfficerDDiffs IsNot Nothing Then
                                If m_bindlstOfficerDDiffs.Contains(DD_member) Then
                                    'It's original value for the item being examined is good
                                    'and this value, when used to set the cbo/chk Control value, is sufficient
                                    '...sorta "Not Dirty".
                                    If swCurr_Value.ToLower = CH_Value.ToLower Then
                                        DD_member.Dirty = True
                                        m_bindlstOfficerDDiffs.Remove(DD_member)
                                    End If
                                Else
                                    If swCurr_Value.ToLower <> CH_Value.ToLower Then
                                        'New value is better than the previous value.
                                        DD_member.Dirty = False
                                        m_bindlstOfficerDDiffs.Add(DD_member)
                                    End If
                                End If
                            Else
                                PopulateOfficerDDiffBindingList(lstOfficerDDiffs)
                            End If
                            ' The bound view is refetched after each pass, whether or not the list
                            ' changed.
                            DDiffBindListRefetch()
                        End If
                    Else
                        CheckPSCStatusAgainstOrgValue()
                    End If
                Else
                    CheckPSCStatusAgainstOrgValue()
                End If

                ' Conditions are rechecked, any error icon on this combo is cleared and the form
                ' is marked edited before bLoading is restored.
                CheckConditions()
                ErrorProvider1.SetError(sender, String.Empty)
                bedit = True
                bLoading = bLoadingStorage
            End If
        End If
    End Sub

    ''' <summary>
    ''' This is required because the cbo_PSCStatus combobox handles both appointed/filed and datachanged
    ''' updates and the way the data is presented in the db and changes in the db are
    ''' converted into a format for the cbo_PSCStatus combobox are slightly complicated.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CheckPSCStatusAgainstOrgValue()
        ' With no original record, status value 1 ticks the appointed data-changed box and value 0
        ' clears it, each only while the appointed-filed box is unticked.
        If PSCOrigin Is Nothing Then
            If cbo_PSCStatus.SelectedValue = 1 And Not cb_Appointed_FiledPSC.Checked Then
                cb_Appointed_DataChangedPSC.Checked = True
            End If
            If cbo_PSCStatus.SelectedValue = 0 And Not cb_Appointed_FiledPSC.Checked Then
                cb_Appointed_DataChangedPSC.Checked = False
            End If
        Else

            If PSCOrigin.IsPSCStatusNull OrElse PSCOrigin.PSCStatus = 0 Then 'Added cause PSCStatus can be null.
                If cbo_PSCStatus.SelectedValue = 0 And Not cb_Appointed_FiledPSC.Checked Then
                    cb_Appointed_DataChangedPSC.Checked = False
                End If
            Else
                ' An original status of 57 set back to 0 moves the change from the appointed
                ' data-changed box to the event data-changed box.
                Select Case PSCOrigin.PSCStatus
                    Case 57
                        If cbo_PSCStatus.SelectedValue = 0 And Not cb_Appointed_FiledPSC.Checked Then
                            cb_Appointed_DataChangedPSC.Checked = False
                            cb_PSCEvent_DataChanged.Checked = True
                        End If
                End Select
            End If
            If cbo_PSCStatus.SelectedValue = 1 And Not cb_Appointed_FiledPSC.Checked Then
                ' The literal is the text of an empty masked ceased-date box, so status 1 ticks
                ' the appointed data-changed box only while no ceased date has been entered.
                If tb_Ceased.Text.Equals("  /  /") AndAlso Not IsDate(tb_Ceased.Text) Then
                    cb_Appointed_DataChangedPSC.Checked = True
                End If
            End If

            ' Before submission the two data-changed boxes are kept exclusive with the appointed
            ' one winning, but a pending restriction reference forces the event box back on; this
            ' order matters, since swapping the two steps would clear the box the second one sets.
            If Not bSubmittedPSC And cb_PSCEvent_DataChanged.Checked And cb_Appointed_DataChangedPSC.Checked Then
                cb_PSCEvent_DataChanged.Checked = False
            End If

            If m_LastRestrictionRefNo <> 0 And cb_Appointed_DataChangedPSC.Checked Then
                cb_PSCEvent_DataChanged.Checked = True
            End If
            ' Tab pins are refreshed only when an original record exists.
            SetTabPins()
        End If
    End Sub

#End Region

#End Region

    ''' <summary>
    ''' Copies form values into the first ClientStore row through PopulateClientRow, so
    ''' tbl_ClientStore must hold at least one row.
    ''' </summary>
    Private Function FormToPersonRow(ByRef PRow As ds_ClientManager.PersonRow) As ds_ClientManager.PersonRow
        Dim cRow As ds_ClientManager.ClientStoreRow = tbl_ClientStore(0)
        PopulateClientRow(cRow)
    End Function

    Private Sub Security()
        ' The groups grid follows the user's TaskGroups permission only while the distribution
        ' groups tab is visible; otherwise its state is left as it is.
        If UiPractice.TabPages("UiTabDistGroups").TabVisible Then
            Me.grdGroupsAndSubGroups.Enabled = ClsUser.SystemUser.Group.TaskPermissions.TaskGroups
        End If
    End Sub


    Private Sub ReportsGroup()
        ' Visibility follows CanUseAtLeastOneReport, and PMDebugReports decides whether the whole
        ' reports ribbon tab or just the reports group is toggled.
        If ClsUser.CanUseAtLeastOneReport Then
            'This is temporary until reports are completed.
            If PMDebugReports Then
                ribTab_Reports.Visible = True
            Else
                rGrp_Reports.Visible = True
            End If
        Else
            'This is temporary until reports are completed.
            If PMDebugReports Then
                ribTab_Reports.Visible = False
            Else
                rGrp_Reports.Visible = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns False for a condition changed on a ceased PSC, a missing or too-early
    ''' conditions-from date, or condition 4 combined with another condition. Error tab fields are
    ''' reset only when no earlier validator has set m_FirstSet, so the first failing control across
    ''' all checks is the one remembered.
    ''' </summary>
    Private Function ValidatePSC() As Boolean
        'Ordinals reflect the list (or record) order and not the key value
        ValidatePSC = True
        If Not m_FirstSet Then
            m_MainErrorTab = "tp_PSC"
            m_SubErrorTab = ""
            m_SubErrorTabPage = ""
            m_FirstErrorControl = Nothing
        End If

        ' The ceased check applies only when both the form and the original record carry a
        ' resigned date; PSCConditionChange reports through PSCCode which field changed, codes 1
        ' to 7 mapping to the controls below, and the function returns at once.
        If Not PSCOrigin Is Nothing Then
            If cc_PSCTo.IsNullDate = False And Not PSCOrigin.IsDateResignedNull() Then
                Dim PSCCode As Long
                If PSCConditionChange(PSCCode, False, 0) Then
                    Select Case PSCCode
                        Case Is = 1
                            ErrorProvider1.SetError(cbo_Condition1, "Cannot change a condition after the PSC is ceased")
                        Case Is = 2
                            ErrorProvider1.SetError(cbo_Condition2, "Cannot change a condition after the PSC is ceased")
                        Case Is = 3
                            ErrorProvider1.SetError(cb_Condition3, "Cannot change a condition after the PSC is ceased")
                        Case Is = 4
                            ErrorProvider1.SetError(cb_Condition4, "Cannot change a condition after the PSC is ceased")
                        Case Is = 5
                            ErrorProvider1.SetError(cb_PSCFor, "Cannot be changed after the PSC is ceased")
                        Case Is = 6
                            ErrorProvider1.SetError(cbo_PSCStatus, "Cannot be changed after the PSC is ceased")
                        Case Is = 7
                            ErrorProvider1.SetError(cc_ConditionsFrom, "Cannot be changed after the PSC is ceased")
                    End Select
                    If Not m_FirstSet Then
                        m_FirstSet = True
                        Select Case PSCCode
                            Case Is = 1
                                m_FirstErrorControl = cbo_Condition1
                            Case Is = 2
                                m_FirstErrorControl = cbo_Condition2
                            Case Is = 3
                                m_FirstErrorControl = cb_Condition3
                            Case Is = 4
                                m_FirstErrorControl = cb_Condition4
                            Case Is = 5
                                m_FirstErrorControl = cb_PSCFor
                            Case Is = 6
                                m_FirstErrorControl = cbo_PSCStatus
                            Case Is = 7
                                m_FirstErrorControl = cc_ConditionsFrom
                        End Select
                    End If
                    Return False
                End If
            End If
        End If
        ' The remaining checks run only when a status above 0 is chosen.
        If ValidatePSC Then
            If cbo_PSCStatus.SelectedValue > 0 Then
                '1: Filed/data changed date check
                If cc_ConditionsFrom.IsNullDate Then
                    ErrorProvider1.SetError(cc_ConditionsFrom, "Conditions from date must be given")
                    If Not m_FirstSet Then
                        m_FirstSet = True
                        m_FirstErrorControl = cc_ConditionsFrom
                    End If
                    ValidatePSC = False
                ElseIf cc_ConditionsFrom.Value < "2016-04-06" Then
                    ErrorProvider1.SetError(cc_ConditionsFrom, "Date conditions apply from cannot be before 06/04/2016")
                    If Not m_FirstSet Then
                        m_FirstSet = True
                        m_FirstErrorControl = cc_ConditionsFrom
                    End If
                    ValidatePSC = False
                End If

                '2: Check that value answers can't have Significant control
                If cbo_Condition1.SelectedIndex > 0 OrElse cbo_Condition2.SelectedIndex > 0 OrElse cb_Condition3.Checked Then
                    If cb_Condition4.Checked Then
                        ErrorProvider1.SetError(cb_Condition4, "If you have significant infulence or control, you cannot have any other condition.")
                        If Not m_FirstSet Then
                            m_FirstSet = True
                            m_FirstErrorControl = cb_Condition4
                        End If
                        Return False
                    End If
                End If
            End If
        End If
    End Function

    ''' <summary>
    ''' This only applies to the conditions for a person that are filed or appointed.  Data changed conditions may be applied
    ''' without any other condition.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function HasAnsweredAtLeastOneCondition() As Boolean
        ' Applies only when a status is chosen and no ceased date is set; it points error handling
        ' at the UiOfficer tab and reports through a message box rather than an error icon.
        HasAnsweredAtLeastOneCondition = True
        If cbo_PSCStatus.SelectedValue > 0 And cc_PSCTo.IsNullDate Then
            If Not m_FirstSet Then
                m_MainErrorTab = "UiOfficer"
                m_SubErrorTab = ""
                m_SubErrorTabPage = ""
                m_FirstErrorControl = Nothing
            End If
            If Not AtLeastOneCondition() Then
                MsgBox("You must answer at least one condition.", MsgBoxStyle.Exclamation, "PSC Conditions")
                If Not m_FirstSet Then
                    m_FirstSet = True
                    m_FirstErrorControl = cbo_Condition1
                End If
                Return False
            End If
        End If
    End Function


    ''' <summary>
    ''' Only status value 1 is checked, so any other status passes; it fails only when both combos
    ''' are 0 and both checkboxes are unticked.
    ''' </summary>
    Private Function AtLeastOneCondition() As Boolean
        AtLeastOneCondition = True
        If cbo_PSCStatus.SelectedValue = 1 Then
            If cbo_Condition1.SelectedValue = 0 Then
                If cbo_Condition2.SelectedValue = 0 Then
                    If Not cb_Condition3.Checked Then
                        If Not cb_Condition4.Checked Then
                            Return False
                        End If
                    End If
                End If
            End If
        End If
    End Function

    Private Sub cb_Condition_CheckStateChanged(sender As Object, e As EventArgs)


    End Sub

    ''' <summary>
    ''' Checkbox hovers show the statement held in the DataRow in each checkbox's Tag.
    ''' </summary>
    Private Sub cb_Condition_MouseHover(sender As Object, e As EventArgs) Handles cb_Condition4.MouseHover, cb_Condition3.MouseHover
        SetSuperStatement(sender)
    End Sub

    Private Sub CheckConditions()
    End Sub

    Private Sub SetConditionOneEnabledByCompanyType()
        ' This applies a rule to the display of condition 1 question based on company structure
        Dim sCompanyType As String = General_SelectedClient.Type.Trim.ToLower
        ' Company types containing no share or guarantee clear condition 1 to 0 and disable it
        ' together with its header label.
        If sCompanyType.Contains("no share") OrElse sCompanyType.Contains("guarantee") Then
            lblConditionHeader1.Enabled = False
            cbo_Condition1.SelectedValue = 0
            cbo_Condition1.Enabled = False
        Else
            cbo_Condition1.Enabled = True
        End If
    End Sub


    ''' <summary>
    ''' The officer key comes from OfficerKey in PSC mode and from PSCKey otherwise;
    ''' PSCConditionChange is called with its create flag set and the returned PSCCode is not used.
    ''' </summary>
    Private Sub CreatePSCHistory()
        Dim nOfficerKey As Long
        If _MyMode = Modes.PSC Then
            nOfficerKey = OfficerKey
        Else
            nOfficerKey = PSCKey

        End If
        Dim PSCCode As Long
        PSCConditionChange(PSCCode, True, nOfficerKey) 'Create the history first
    End Sub

    ''' <summary>
    ''' Defaults to Company; when PSC-for is ticked the trust/firm combo text decides, and any text
    ''' other than a firm, compared without case, gives Trust.
    ''' </summary>
    Private Function GetPSCType() As PSCType
        GetPSCType = PSCType.Company

        If cb_PSCFor.Checked Then
            If cbo_TrustOrFirm.Text.ToLower = "a firm" Then
                Return PSCType.Firm
            Else
                '"a trust"
                Return PSCType.Trust
            End If
        End If
    End Function
    Private Function GetConditionType()

        ' LLPs use the LLP condition type, all other companies the Company one.
        Dim nCompanyType As ConditionType = ConditionType.Company
        If _Is_LLP Then
            nCompanyType = ConditionType.LLP
        End If
        Return nCompanyType
    End Function

End Class
