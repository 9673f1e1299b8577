' Keeps the person-maintenance form's PSC (person with significant control) change-tracking
' controls in step with the stored officer row and with what the user edits. SetPracticeTabs
' chooses which tabs and panels show from the form mode, whether the record is a person or a
' corporation, and whether a PSC record exists. PopulatePSCDataChecks loads the per-field "data
' changed", "filed" and "date filed" values into the controls, records flagged fields in
' SessionChanges, and sets bPSCFiled. The Validating handlers later read bPSCFiled and compare
' edits with the original row to raise or clear change flags. WriteCeasedChangeLogEntry saves the
' pending condition values as one change record and resets them once the save succeeds.
Imports System
Imports System.Data
Imports System.Data.Sql
Imports System.Data.SqlClient
Imports Microsoft.VisualBasic
Imports ClientManager_BLL
Imports ClientManager_DAL
Imports System.ComponentModel
Imports Janus.Windows.GridEX
Imports CRM_BLL_Simple

Partial Public Class FrmPersonMaintain
    Inherits System.Windows.Forms.Form

#Region "Enableing Forms"

    ''' <summary>
    ''' Sets tab and panel visibility from _MyMode, IsHuman and PSC presence. A PSC is present when
    ''' PSCKey is non-zero or PSCAdditional is True. Only properties named in a branch are set, so
    ''' anything a branch does not touch keeps whatever state it already had.
    ''' </summary>
    Private Sub SetPracticeTabs()
        ' People get pnlIndividual, and officer-type modes also get PnlOfficer. Non-humans get
        ' PnlCorp instead. The mode rules are otherwise the same in both branches.
        If IsHuman Then
            Select Case _MyMode
                ' LLP members and contacts leave every control exactly as it was.
                Case Modes.LLPMEMBER, Modes.CONTACT
                    Exit Sub
                Case Modes.SHAREHOLDER, Modes.PARTNERSHIPMEMBER, Modes.TRUSTEE
                    ' Shareholder-type roles show the practice area only when a PSC record exists.
                    ' In that case every tab, including distribution groups, is shown.
                    If PSCKey <> 0 OrElse PSCAdditional = True Then
                        UiPractice.Visible = True
                        tp_Detail.TabVisible = True
                        pnlIndividual.Visible = True
                        tp_Practice.TabVisible = True
                        UiTabDistGroups.TabVisible = True
                    Else
                        ' Only the practice container is hidden here. The tabs inside it keep
                        ' their earlier TabVisible values.
                        UiPractice.Visible = False
                    End If
                ' Officer-type modes always show the practice container, but the practice tab
                ' appears only when a PSC exists. Distribution groups are always hidden for these
                ' modes.
                Case Modes.OFFICER, Modes.PERSON, Modes.PSC, Modes.CHARITYOFFICER
                    UiPractice.Visible = True
                    tp_Detail.TabVisible = True
                    pnlIndividual.Visible = True
                    PnlOfficer.Visible = True
                    If PSCKey <> 0 OrElse PSCAdditional = True Then
                        tp_Practice.TabVisible = True
                    Else
                        tp_Practice.TabVisible = False
                    End If
                    UiTabDistGroups.TabVisible = False
                ' All-roles mode shows every tab without checking PSCKey or PSCAdditional.
                Case Modes.ALLROLES
                    UiPractice.Visible = True
                    tp_Detail.TabVisible = True
                    pnlIndividual.Visible = True
                    tp_Practice.TabVisible = True
                    UiTabDistGroups.TabVisible = True
            End Select
        Else
            ' Corporate counterpart of the branch above, with the same mode rules but using
            ' PnlCorp.
            Select Case _MyMode
                Case Modes.LLPMEMBER, Modes.CONTACT
                    Exit Sub
                Case Modes.SHAREHOLDER, Modes.PARTNERSHIPMEMBER, Modes.TRUSTEE
                    If PSCKey <> 0 OrElse PSCAdditional = True Then
                        UiPractice.Visible = True
                        tp_Detail.TabVisible = True
                        PnlCorp.Visible = True
                        tp_Practice.TabVisible = True
                        UiTabDistGroups.TabVisible = True
                    Else
                        UiPractice.Visible = False
                    End If
                Case Modes.OFFICER, Modes.PERSON, Modes.PSC, Modes.CHARITYOFFICER
                    UiPractice.Visible = True
                    tp_Detail.TabVisible = True
                    PnlCorp.Visible = True
                    If PSCKey <> 0 OrElse PSCAdditional = True Then
                        tp_Practice.TabVisible = True
                    Else
                        tp_Practice.TabVisible = False
                    End If

                    UiTabDistGroups.TabVisible = False
                Case Modes.ALLROLES
                    UiPractice.Visible = True
                    tp_Detail.TabVisible = True
                    PnlCorp.Visible = True
                    tp_Practice.TabVisible = True
                    UiTabDistGroups.TabVisible = True
            End Select
        End If
    End Sub

#End Region

#Region "PSC validation"

    ''' <summary>
    ''' Copies each tracked field's three flag columns from the officer row into its control trio:
    ''' DataChanged checkbox, Filed checkbox and DateFiled text box. A null column always becomes an
    ''' unchecked box or empty text. Every field whose DataChanged is True has its checkbox name
    ''' added to SessionChanges. The Contains test keeps the list free of duplicates when this runs
    ''' again for the same session.
    ''' </summary>
    Private Sub PopulatePSCDataChecks(ByVal CVRow As ClientManager_DAL.ds_ClientManager.CVOfficersRow)
        With CVRow
            ' A null IsCorporation is treated as a person. Both branches read the same Name_*
            ' columns but write them to different controls: individual name controls for people,
            ' corporate name controls for corporations.
            If .IsIsCorporationNull OrElse .IsCorporation = False Then
                If .IsName_DataChangedNull Then
                    cb_Name_DataChangedPSC.Checked = False
                Else
                    cb_Name_DataChangedPSC.Checked = .Name_DataChanged
                    If .Name_DataChanged AndAlso SessionChanges.Contains(cb_Name_DataChangedPSC.Name) = False Then
                        SessionChanges.Add(cb_Name_DataChangedPSC.Name)
                    End If
                End If
                ' The Tag is cleared after the Checked value is set, for each checkbox that gets
                ' this reset.
                cb_Name_DataChangedPSC.Tag = String.Empty
                If .IsName_FiledNull Then
                    cb_Name_FiledPSC.Checked = False
                Else
                    cb_Name_FiledPSC.Checked = .Name_Filed
                End If
                If .IsName_DateFiledNull Then
                    tb_Name_DateFiledPSC.Text = String.Empty
                Else
                    tb_Name_DateFiledPSC.Text = .Name_DateFiled
                End If
            Else
                If .IsName_DataChangedNull Then
                    cb_CorpName_DataChangedPSC.Checked = False
                Else
                    cb_CorpName_DataChangedPSC.Checked = .Name_DataChanged
                    If .Name_DataChanged AndAlso SessionChanges.Contains(cb_CorpName_DataChangedPSC.Name) = False Then
                        SessionChanges.Add(cb_CorpName_DataChangedPSC.Name)
                    End If
                End If
                cb_CorpName_DataChangedPSC.Tag = String.Empty
                If .IsName_FiledNull Then
                    cb_CorpName_FiledPSC.Checked = False
                Else
                    cb_CorpName_FiledPSC.Checked = .Name_Filed
                End If
                If .IsName_DateFiledNull Then
                    tb_CorpName_DateFiledPSC.Text = String.Empty
                Else
                    tb_CorpName_DateFiledPSC.Text = .Name_DateFiled
                End If
            End If
            cb_ServiceAddress_DataChangedPSC.Tag = String.Empty
            If .IsServiceAddress_DataChangedNull Then
                cb_ServiceAddress_DataChangedPSC.Checked = False
            Else
                cb_ServiceAddress_DataChangedPSC.Checked = .ServiceAddress_DataChanged
                If .ServiceAddress_DataChanged AndAlso SessionChanges.Contains(cb_ServiceAddress_DataChangedPSC.Name) = False Then
                    SessionChanges.Add(cb_ServiceAddress_DataChangedPSC.Name)
                End If
            End If
            If .IsServiceAddress_FiledNull Then
                cb_ServiceAddress_FiledPSC.Checked = False
            Else
                cb_ServiceAddress_FiledPSC.Checked = .ServiceAddress_Filed
            End If
            If .IsServiceAddress_DateFiledNull Then
                tb_ServiceAddress_DateFiledPSC.Text = String.Empty
            Else
                tb_ServiceAddress_DateFiledPSC.Text = .ServiceAddress_DateFiled
            End If
            cb_CountryOfRes_DataChangedPSC.Tag = String.Empty
            If .IsCountryOfRes_DataChangedNull Then
                cb_CountryOfRes_DataChangedPSC.Checked = False
            Else
                cb_CountryOfRes_DataChangedPSC.Checked = .CountryOfRes_DataChanged
                If .CountryOfRes_DataChanged AndAlso SessionChanges.Contains(cb_CountryOfRes_DataChangedPSC.Name) = False Then
                    SessionChanges.Add(cb_CountryOfRes_DataChangedPSC.Name)
                End If
            End If
            If .IsCountryOfRes_FiledNull Then
                cb_CountryOfRes_FiledPSC.Checked = False
            Else
                cb_CountryOfRes_FiledPSC.Checked = .CountryOfRes_Filed
            End If
            If .IsCountryOfRes_DateFiledNull Then
                tb_CountryOfRes_DateFiledPSC.Text = String.Empty
            Else
                tb_CountryOfRes_DateFiledPSC.Text = .CountryOfRes_DateFiled
            End If
            ' The Nature controls are filled from the Occupation_* columns, not from columns named
            ' after nature.
            cb_Nature_DataChanged.Tag = String.Empty
            If .IsOccupation_DataChangedNull Then
                cb_Nature_DataChanged.Checked = False
            Else
                cb_Nature_DataChanged.Checked = .Occupation_DataChanged
                If .Occupation_DataChanged AndAlso SessionChanges.Contains(cb_Nature_DataChanged.Name) = False Then
                    SessionChanges.Add(cb_Nature_DataChanged.Name)
                End If
            End If
            If .IsOccupation_FiledNull Then
                cb_Nature_Filed.Checked = False
            Else
                cb_Nature_Filed.Checked = .Occupation_Filed
            End If

            If .IsOccupation_DateFiledNull Then
                tb_Nature_DateFiled.Text = String.Empty
            Else
                tb_Nature_DateFiled.Text = .Occupation_DateFiled
            End If

            ' The PSC event controls are filled from the LLPMemberStat_* columns.
            cb_PSCEvent_DataChanged.Tag = String.Empty
            If .IsLLPMemberStat_DataChangedNull Then
                cb_PSCEvent_DataChanged.Checked = False
            Else
                cb_PSCEvent_DataChanged.Checked = .LLPMemberStat_DataChanged
                If .LLPMemberStat_DataChanged AndAlso SessionChanges.Contains(cb_PSCEvent_DataChanged.Name) = False Then
                    SessionChanges.Add(cb_PSCEvent_DataChanged.Name)
                End If
            End If
            If .IsLLPMemberStat_FiledNull Then
                cb_PSCEvent_Filed.Checked = False
            Else
                cb_PSCEvent_Filed.Checked = .LLPMemberStat_Filed
            End If
            If .IsLLPMemberStat_DateFiledNull Then
                tb_PSCEvent_datefiled.Text = String.Empty
            Else
                tb_PSCEvent_datefiled.Text = .LLPMemberStat_DateFiled
            End If


            cb_Appointed_DataChangedPSC.Tag = String.Empty
            If .IsAppointed_DataChangedNull Then
                cb_Appointed_DataChangedPSC.Checked = False
            Else
                cb_Appointed_DataChangedPSC.Checked = .Appointed_DataChanged
                If .Appointed_DataChanged AndAlso SessionChanges.Contains(cb_Appointed_DataChangedPSC.Name) = False Then
                    SessionChanges.Add(cb_Appointed_DataChangedPSC.Name)
                End If
            End If
            If .IsAppointed_FiledNull Then
                cb_Appointed_FiledPSC.Checked = False
            Else
                cb_Appointed_FiledPSC.Checked = .Appointed_Filed
            End If
            ' bPSCFiled records whether the appointment has been filed. It is read only after this
            ' assignment, by the status and condition Validating handlers, so this method must run
            ' before those handlers can raise change flags that depend on it.
            bPSCFiled = cb_Appointed_FiledPSC.Checked

            If .IsAppointed_DateFiledNull Then
                tb_Appointed_DateFiledPSC.Text = String.Empty
            Else
                tb_Appointed_DateFiledPSC.Text = .Appointed_DateFiled
            End If
            cb_Resigned_DataChangedPSC.Tag = String.Empty
            If .IsResigned_DataChangedNull Then
                cb_Resigned_DataChangedPSC.Checked = False
            Else
                cb_Resigned_DataChangedPSC.Checked = .Resigned_DataChanged
                If .Resigned_DataChanged AndAlso SessionChanges.Contains(cb_Resigned_DataChangedPSC.Name) = False Then
                    SessionChanges.Add(cb_Resigned_DataChangedPSC.Name)
                End If
            End If
            If .IsResigned_FiledNull Then
                cb_Resigned_FiledPSC.Checked = False
            Else
                cb_Resigned_FiledPSC.Checked = .Resigned_Filed
            End If
            If .IsResigned_DateFiledNull Then
                tb_Resigned_DateFiledPSC.Text = String.Empty
            Else
                tb_Resigned_DateFiledPSC.Text = .Resigned_DateFiled
            End If
            cb_Nationality_DataChangedPSC.Tag = String.Empty
            If .IsNationality_DataChangedNull Then
                cb_Nationality_DataChangedPSC.Checked = False
            Else
                cb_Nationality_DataChangedPSC.Checked = .Nationality_DataChanged
                If .Nationality_DataChanged AndAlso SessionChanges.Contains(cb_Nationality_DataChangedPSC.Name) = False Then
                    SessionChanges.Add(cb_Nationality_DataChangedPSC.Name)
                End If
            End If
            If .IsNationality_FiledNull Then
                cb_Nationality_FiledPSC.Checked = False
            Else
                cb_Nationality_FiledPSC.Checked = .Nationality_Filed
            End If
            If .IsNationality_DateFiledNull Then
                tb_Nationality_DateFiledPSC.Text = String.Empty
            Else
                tb_Nationality_DateFiledPSC.Text = .Nationality_DateFiled
            End If
            cb_ResAddress_DataChangedPSC.Tag = String.Empty
            If .IsResAddress_DataChangedNull Then
                cb_ResAddress_DataChangedPSC.Checked = False
            Else
                cb_ResAddress_DataChangedPSC.Checked = .ResAddress_DataChanged
                If .ResAddress_DataChanged AndAlso SessionChanges.Contains(cb_ResAddress_DataChangedPSC.Name) = False Then
                    SessionChanges.Add(cb_ResAddress_DataChangedPSC.Name)
                End If
            End If
            If .IsResAddress_FiledNull Then
                cb_ResAddress_FiledPSC.Checked = False
            Else
                cb_ResAddress_FiledPSC.Checked = .ResAddress_Filed
            End If
            If .IsResAddress_DateFiledNull Then
                tb_ResAddress_DateFiledPSC.Text = String.Empty
            Else
                tb_ResAddress_DateFiledPSC.Text = .ResAddress_DateFiled
            End If


            ' The registration-number, registered-office, place-of-registration, legal-form and
            ' governing-law groups set DateFiled before Filed. Each control is independent, so the
            ' order does not change the result.
            If .IsRegNo_DataChangedNull Then
                cb_RegNo_DataChangedPSC.Checked = False
            Else
                cb_RegNo_DataChangedPSC.Checked = .RegNo_DataChanged
                If .RegNo_DataChanged AndAlso SessionChanges.Contains(cb_RegNo_DataChangedPSC.Name) = False Then
                    SessionChanges.Add(cb_RegNo_DataChangedPSC.Name)
                End If
            End If
            If .IsRegNo_DateFiledNull Then
                tb_RegNo_DateFiledPSC.Text = String.Empty
            Else
                tb_RegNo_DateFiledPSC.Text = .RegNo_DateFiled
            End If
            If .IsRegNo_FiledNull Then
                cb_RegNo_FiledPSC.Checked = False
            Else
                cb_RegNo_FiledPSC.Checked = .RegNo_Filed
            End If


            If .IsRegOffice_DataChangedNull Then
                cb_RegOffice_DataChangedPSC.Checked = False
            Else
                cb_RegOffice_DataChangedPSC.Checked = .RegOffice_DataChanged
                If .RegOffice_DataChanged AndAlso SessionChanges.Contains(cb_RegOffice_DataChangedPSC.Name) = False Then
                    SessionChanges.Add(cb_RegOffice_DataChangedPSC.Name)
                End If
            End If
            If .IsRegOffice_DateFiledNull Then
                tb_RegOffice_DateFiledPSC.Text = String.Empty
            Else
                tb_RegOffice_DateFiledPSC.Text = .RegOffice_DateFiled
            End If
            If .IsRegOffice_FiledNull Then
                cb_RegOffice_FiledPSC.Checked = False
            Else
                cb_RegOffice_FiledPSC.Checked = .RegOffice_Filed
            End If

            If .IsPlaceOfReg_DataChangedNull Then
                cb_PlaceOfReg_DataChangedPSC.Checked = False
            Else
                cb_PlaceOfReg_DataChangedPSC.Checked = .PlaceOfReg_DataChanged
                If .PlaceOfReg_DataChanged AndAlso SessionChanges.Contains(cb_PlaceOfReg_DataChangedPSC.Name) = False Then
                    SessionChanges.Add(cb_PlaceOfReg_DataChangedPSC.Name)
                End If
            End If
            If .IsPlaceOfReg_DateFiledNull Then
                tb_PlaceOfReg_DateFiledPSC.Text = String.Empty
            Else
                tb_PlaceOfReg_DateFiledPSC.Text = .PlaceOfReg_DateFiled
            End If
            If .IsPlaceOfReg_FiledNull Then
                cb_PlaceOfReg_FiledPSC.Checked = False
            Else
                cb_PlaceOfReg_FiledPSC.Checked = .PlaceOfReg_Filed
            End If
            If .IsLegalForm_DataChangedNull Then
                cb_LegalForm_DataChangedPSC.Checked = False
            Else
                cb_LegalForm_DataChangedPSC.Checked = .LegalForm_DataChanged
                If .LegalForm_DataChanged AndAlso SessionChanges.Contains(cb_LegalForm_DataChangedPSC.Name) = False Then
                    SessionChanges.Add(cb_LegalForm_DataChangedPSC.Name)
                End If
            End If
            If .IsLegalForm_DateFiledNull Then
                tb_LegalForm_DateFiledPSC.Text = String.Empty
            Else
                tb_LegalForm_DateFiledPSC.Text = .LegalForm_DateFiled
            End If
            If .IsLegalForm_FiledNull Then
                cb_LegalForm_FiledPSC.Checked = False
            Else
                cb_LegalForm_FiledPSC.Checked = .LegalForm_Filed
            End If
            If .IsGovLaw_DataChangedNull Then
                cb_GovLaw_DataChangedPSC.Checked = False
            Else
                cb_GovLaw_DataChangedPSC.Checked = .GovLaw_DataChanged
                If .GovLaw_DataChanged AndAlso SessionChanges.Contains(cb_GovLaw_DataChangedPSC.Name) = False Then
                    SessionChanges.Add(cb_GovLaw_DataChangedPSC.Name)
                End If
            End If
            If .IsGovLaw_DateFiledNull Then
                tb_GovLaw_DateFiledPSC.Text = String.Empty
            Else
                tb_GovLaw_DateFiledPSC.Text = .GovLaw_DateFiled
            End If
            If .IsGovLaw_FiledNull Then
                cb_GovLaw_FiledPSC.Checked = False
            Else
                cb_GovLaw_FiledPSC.Checked = .GovLaw_Filed
            End If
        End With
 
    End Sub

    ''' <summary>
    ''' Builds one PSC change record from the check data for this person, officer and selected
    ''' client, passing True as the final argument. Nothing is written when the lookup returns
    ''' Nothing or any row count other than exactly one, or when a notification row already exists
    ''' for OfficerKey.
    ''' </summary>
    Private Sub WriteCeasedChangeLogEntry()
        Dim CO As ClientManager_BLL.ClientStoreBLL = New ClientManager_BLL.ClientStoreBLL
        Dim dt As DataTable = CO.bo_Get_PSCsCheckData(PersonKey, OfficerKey, General_SelectedClient.RefNo, True)
        If Not dt Is Nothing Then
            If dt.Rows.Count = 1 Then
                Dim dr As DataRow = dt.Rows(0)
                If Not dr Is Nothing Then
                    If ClientManager_BLL.clsPSCChangeManager.PSCHasNotificationRow(OfficerKey) = False Then
                        ' The change row is built from the fetched DataRow, and the five pending
                        ' condition values m_Con1 to m_Con5 are copied onto it.
                        Dim SingleChangerow As clsPSCChangeRow = New clsPSCChangeRow(dr)
                        With SingleChangerow
                            .Condition1 = m_Con1
                            .Condition2 = m_Con2
                            .Condition3 = m_Con3
                            .Condition4 = m_Con4
                            .Condition5 = m_Con5
                        End With
                        With SingleChangerow
                            ' The pending conditions are reset to 0, and the ceased flag is
                            ' cleared, only when Save returns True. If the save fails, they keep
                            ' their values for a later call.
                            If .Save() Then
                                m_Con1 = 0
                                m_Con2 = 0
                                m_Con3 = 0
                                m_Con4 = 0
                                m_Con5 = 0
                                m_PSCFlagConCeased = False
                            End If
                        End With
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' One handler covers the country selector and all five service-address text fields. Any change
    ''' to them calls Setedit.
    ''' </summary>
    Private Sub tb_ServiceAdd1PSC_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MServiceCountryPSC.ValueChanged, tb_ServicePostcodePSC.TextChanged, tb_ServiceCountyPSC.TextChanged, tb_ServiceAdd2PSC.TextChanged, tb_ServiceTownPSC.TextChanged, tb_ServiceAdd1PSC.TextChanged
        Setedit()
        ' sender is an Object, so .name is resolved by late binding at run time. Only the first
        ' address line triggers its own field validation; the other fields only mark the form as
        ' edited.
        If sender.name = "tb_ServiceAdd1PSC" Then
            ValidatePSCServiceAddr1Field()
        End If
    End Sub

    ''' <summary>
    ''' Runs only while bedit is set. It compares the selected status with the original stored
    ''' status and raises or clears the PSC event change flag. In PSC mode the original is cOrgRow;
    ''' in other modes it is PSCOrigin. e.Cancel is never set, so validation never keeps focus in
    ''' the combo.
    ''' </summary>
    Private Sub cbo_PSCStatus_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cbo_PSCStatus.Validating
        Dim bChanged As Boolean
        If bedit Then
            If _MyMode = Modes.PSC Then
                ' If the needed original row is Nothing, nothing happens and bedit stays True.
                If cOrgRow IsNot Nothing Then
                    ' A null stored status counts as changed unless the selection is 0. A stored
                    ' status is first converted with TranslateStatement_RefNoToOrdinal, so the
                    ' comparison is ordinal against ordinal.
                    If cOrgRow.IsPSCStatusNull Then
                        If sender.selectedvalue <> 0 Then
                            bChanged = True
                        End If
                    ElseIf ClientManager_BLL.clsConditionManager.TranslateStatement_RefNoToOrdinal(cOrgRow.PSCStatus) <> sender.selectedvalue Then
                        bChanged = True
                    End If
                    If bChanged Then
                        ' Example: stored status converts to 2 and the user picks 3. The event
                        ' flag is set only if the appointment or the event has already been filed;
                        ' otherwise nothing changes.
                        If sender.selectedvalue = 3 Then
                            If bPSCFiled Or cb_PSCEvent_Filed.Checked Then
                                cb_PSCEvent_DataChanged.Checked = True
                                ChangeAction.SetError(cb_PSCEvent_DataChanged, sCHmessage)
                                cb_PSCEvent_DataChanged.Enabled = True
                            End If
                        ElseIf sender.selectedvalue <> 1 Then
                            cb_Appointed_DataChangedPSC.Checked = False
                            cb_PSCEvent_DataChanged.Checked = True
                            ChangeAction.SetError(cb_PSCEvent_DataChanged, sCHmessage)
                            cb_PSCEvent_DataChanged.Enabled = True
                        End If
                    ElseIf sender.selectedvalue <> 1 Then
                        cb_Appointed_DataChangedPSC.Checked = False
                        ChangeAction.SetError(cb_PSCEvent_DataChanged, String.Empty)
                        cb_PSCEvent_DataChanged.Checked = False
                    End If
                    ' Tab pins are refreshed, and bedit is reset so the comparison runs once per
                    ' edit.
                    SetTabPins()
                    bedit = False
                End If
            ElseIf PSCOrigin IsNot Nothing Then
                ' Same null-versus-ordinal test as the PSC-mode branch, but against PSCOrigin.
                If (PSCOrigin.IsPSCStatusNull AndAlso sender.selectedvalue <> 0) OrElse (Not PSCOrigin.IsPSCStatusNull AndAlso ClientManager_BLL.clsConditionManager.TranslateStatement_RefNoToOrdinal(PSCOrigin.PSCStatus) <> sender.selectedvalue) Then
                    If sender.selectedvalue = 3 Then
                        If bPSCFiled Or cb_PSCEvent_Filed.Checked Then
                            cb_PSCEvent_DataChanged.Checked = True
                            ChangeAction.SetError(cb_PSCEvent_DataChanged, sCHmessage)
                            cb_PSCEvent_DataChanged.Enabled = True
                        End If
                    ElseIf sender.selectedvalue <> 1 Then
                        cb_PSCEvent_DataChanged.Checked = True
                        ChangeAction.SetError(cb_PSCEvent_DataChanged, sCHmessage)
                        cb_PSCEvent_DataChanged.Enabled = True
                    End If
                ElseIf sender.selectedvalue <> 1 Then
                    cb_Appointed_DataChangedPSC.Checked = False
                    ChangeAction.SetError(cb_PSCEvent_DataChanged, String.Empty)
                    cb_PSCEvent_DataChanged.Checked = False
                End If
                SetTabPins()
                bedit = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Condition 1 changes are tracked only after the PSC has been filed, the record has a CS job,
    ''' and an edit is pending. When any of these is false, the handler does nothing.
    ''' </summary>
    Private Sub cbo_Condition1_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cbo_Condition1.Validating
        If bPSCFiled AndAlso _HasCSJob AndAlso bedit Then
            If _MyMode = Modes.PSC Then
                If cOrgRow IsNot Nothing Then
                    ' Example: stored condition converts to ordinal 4 and the user picks 5. The
                    ' values differ, so the Nature change flag is set with sCHmessage. Picking 4
                    ' again clears the flag and its message.
                    If (cOrgRow.IsPSCCondition1Null AndAlso sender.selectedvalue <> 0) OrElse (Not cOrgRow.IsPSCCondition1Null AndAlso ClientManager_BLL.clsConditionManager.TranslateStatement_RefNoToOrdinal(cOrgRow.PSCCondition1) <> sender.selectedvalue) Then
                        If bPSCFiled Then
                            cb_Nature_DataChanged.Checked = True
                            ChangeAction.SetError(cb_Nature_DataChanged, sCHmessage)
                            cb_Nature_DataChanged.Enabled = True
                        End If
                    Else
                        ChangeAction.SetError(cb_Nature_DataChanged, String.Empty)
                        cb_Nature_DataChanged.Checked = False
                    End If
                    ' Refreshes tab pins and clears bedit, so later validations without a new edit
                    ' are skipped.
                    SetTabPins()
                    bedit = False
                End If
            ElseIf PSCOrigin IsNot Nothing Then
                If (PSCOrigin.IsPSCCondition1Null AndAlso sender.selectedvalue <> 0) OrElse (Not PSCOrigin.IsPSCCondition1Null AndAlso ClientManager_BLL.clsConditionManager.TranslateStatement_RefNoToOrdinal(PSCOrigin.PSCCondition1) <> sender.selectedvalue) Then
                    If bPSCFiled Then
                        cb_Nature_DataChanged.Checked = True
                        ChangeAction.SetError(cb_Nature_DataChanged, sCHmessage)
                        cb_Nature_DataChanged.Enabled = True
                    End If
                Else
                    ChangeAction.SetError(cb_Nature_DataChanged, String.Empty)
                    cb_Nature_DataChanged.Checked = False
                End If
                SetTabPins()
                bedit = False
            End If
        End If
    End Sub

#End Region

End Class
