' Handles user edits on the form while it compares a downloaded officer or PSC record with the
' stored one. Double-clicking a compared field finds or creates a DownloadDifference for that
' field in a working list taken from m_bindlstOfficerDDiffs or m_lstOfficerDDiffs. It then toggles
' that difference, recolours the control and calls DDiffBindListRefetch; the designated-member
' checkbox does the same for its own field. Other routines compare the form against cOrgRow and
' tick, message and enable the matching data-changed checkbox, and each data-changed checkbox's
' state is mirrored by name into Session_Changes before the tab pins are refreshed. Text and click
' handlers set bedit only when bLoading is False.
Imports ClientManager_BLL
Imports ClientManager_BLL.AR_OfficerDownload
Imports System.ComponentModel
Imports System.Linq

Partial Public Class FrmPersonMaintain
    Inherits System.Windows.Forms.Form

#Region "Private Declarations"

#End Region


    ''' <summary>
    ''' Runs only for the controls in its Handles clause. For the clicked control it picks a field
    ''' name and finds that field's DownloadDifference in a working list, or builds a new one from
    ''' the control's text and the stored value on pOfficer or _pOfficer. It then toggles that
    ''' difference in the binding list and recolours the control.
    ''' </summary>
    Private Sub SetDoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tb_Forenames.DoubleClick, tb_Surname.DoubleClick, tb_DefaultOccupation.DoubleClick, tb_OfficerOccupation.DoubleClick, cdateLeft.DoubleClick, cDateAppointed.DoubleClick, tb_LegalForm.DoubleClick, tb_GoverningLaw.DoubleClick, tb_RegistrationNo.DoubleClick, tb_PlaceOfRegistration.DoubleClick, tb_Dob.DoubleClick, cc_PSCTo.DoubleClick, cc_PSCFrom.DoubleClick
        ' Outside download mode, or when no downloaded officer was matched, a double-click does
        ' nothing.
        If Is_Download = True AndAlso CHOfficerFound = True Then
            ' sender is Object, so BackColor is read late-bound. A control already showing either
            ' DownloadView colour is left unchanged; only controls in any other colour go on to
            ' the lookup.
            Select Case sender.backcolor
                Case General.DownloadView.CH_Color
                'Do nothing
                Case General.DownloadView.Own_Color
                'Do nothing
                Case Else


                    ' Label passed as the first constructor argument of every DownloadDifference
                    ' built below: PSC in PSC mode, Officer otherwise.
                    Dim sPerson As String
                    Dim officerDD As DownloadDifference
                    If MyMode = Modes.PSC Then
                        sPerson = "PSC"

                    Else
                        sPerson = "Officer"
                    End If
                    Dim predMatchField As Predicate(Of DownloadDifference)

                    Dim lstOfficerDDiffs As List(Of DownloadDifference)
                    ' Working list source, in order of preference. The binding list is copied with
                    ' ToList, so Find searches a snapshot that still holds the same
                    ' DownloadDifference objects. m_lstOfficerDDiffs is used by reference, so the
                    ' toggle below changes that list directly. With neither list, an empty list
                    ' makes every lookup miss, so a new difference is built.
                    If m_bindlstOfficerDDiffs IsNot Nothing Then
                        lstOfficerDDiffs = m_bindlstOfficerDDiffs.ToList()
                    ElseIf m_lstOfficerDDiffs IsNot Nothing Then
                        lstOfficerDDiffs = m_lstOfficerDDiffs
                    Else
                        lstOfficerDDiffs = New List(Of DownloadDifference)
                    End If

                    If lstOfficerDDiffs IsNot Nothing Then


                        ' The nationality difference is looked up only when PMDebugNationality is
                        ' False.
                        If Not PMDebugNationality Then


                            If sender.Equals(tb_Nationality) Then

                                officerDD = lstOfficerDDiffs.Find(Function(x As DownloadDifference)

                                                                      Return x.FieldName = Utility.PersonFields.OfficerNationality.ToString

                                                                  End Function)
                                If officerDD Is Nothing Then
                                    officerDD = New DownloadDifference(sPerson, Utility.OfficerFields.OfficerNationality, tb_Nationality.Text, pOfficer.OfficerNationality)
                                    officerDD.Dirty = True
                                End If

                            End If

                        End If

                        ' Each branch below follows one pattern. Find matches FieldName against
                        ' the enum member's name as text. On a miss, a new difference is built
                        ' from the control's text and the stored value and marked Dirty True. Only
                        ' the branch whose control is sender assigns officerDD.
                        If sender.Equals(tb_Forenames) Then

                            officerDD = lstOfficerDDiffs.Find(Function(x As DownloadDifference)

                                                                  Return x.FieldName = Utility.OfficerFields.OfficerForename.ToString

                                                              End Function)
                            If officerDD Is Nothing Then
                                officerDD = New DownloadDifference(sPerson, Utility.OfficerFields.OfficerForename, tb_Forenames.Text, pOfficer.OfficerForename)
                                officerDD.Dirty = True
                            End If

                        End If
                        If sender.Equals(tb_Surname) Then
                            ' Surname maps to a different field depending on _IsHuman:
                            ' OfficerIsHuman when it is set, OfficerIsCorporate otherwise. Both
                            ' take pOfficer.OfficerName as the stored value.
                            If _IsHuman Then
                                officerDD = lstOfficerDDiffs.Find(Function(x As DownloadDifference)

                                                                      Return x.FieldName = Utility.OfficerFields.OfficerIsHuman.ToString

                                                                  End Function)
                                If officerDD Is Nothing Then

                                    officerDD = New DownloadDifference(sPerson, Utility.OfficerFields.OfficerIsHuman, tb_Surname.Text, pOfficer.OfficerName)
                                    officerDD.Dirty = True
                                End If
                            Else
                                officerDD = lstOfficerDDiffs.Find(Function(x As DownloadDifference)

                                                                      Return x.FieldName = Utility.OfficerFields.OfficerIsCorporate.ToString

                                                                  End Function)
                                If officerDD Is Nothing Then

                                    officerDD = New DownloadDifference(sPerson, Utility.OfficerFields.OfficerIsCorporate, tb_Surname.Text, pOfficer.OfficerName)
                                    officerDD.Dirty = True
                                End If
                            End If
                        End If
                        If sender.Equals(MTitle) Then
                            officerDD = lstOfficerDDiffs.Find(Function(x As DownloadDifference)

                                                                  Return x.FieldName = Utility.OfficerFields.OfficerTitle.ToString

                                                              End Function)
                            If officerDD Is Nothing Then
                                officerDD = New DownloadDifference(sPerson, Utility.PersonFields.OfficerTitle, MTitle.Text, pOfficer.OfficerTitle)
                                officerDD.Dirty = True
                            End If
                        End If
                        ' Both occupation boxes share the OfficerOccupation field, so they find
                        ' the same difference. OfficerOccupationChanges runs after the lookup and
                        ' before the toggle below.
                        If sender.Equals(tb_OfficerOccupation) Then
                            officerDD = lstOfficerDDiffs.Find(Function(x As DownloadDifference)

                                                                  Return x.FieldName = Utility.OfficerFields.OfficerOccupation.ToString

                                                              End Function)
                            If officerDD Is Nothing Then
                                officerDD = New DownloadDifference(sPerson, Utility.OfficerFields.OfficerOccupation, tb_OfficerOccupation.Text, pOfficer.OfficerOccupation)
                                officerDD.Dirty = True
                            End If
                            OfficerOccupationChanges()
                        End If
                        If sender.Equals(tb_DefaultOccupation) Then
                            officerDD = lstOfficerDDiffs.Find(Function(x As DownloadDifference)

                                                                  Return x.FieldName = Utility.OfficerFields.OfficerOccupation.ToString

                                                              End Function)
                            If officerDD Is Nothing Then
                                officerDD = New DownloadDifference(sPerson, Utility.OfficerFields.OfficerOccupation, tb_DefaultOccupation.Text, pOfficer.OfficerOccupation)
                                officerDD.Dirty = True
                            End If
                            OfficerOccupationChanges()
                        End If
                        If sender.Equals(tb_RegistrationNo) Then
                            officerDD = lstOfficerDDiffs.Find(Function(x As DownloadDifference)

                                                                  Return x.FieldName = Utility.OfficerFields.OfficerRegNo.ToString

                                                              End Function)
                            If officerDD Is Nothing Then
                                officerDD = New DownloadDifference(sPerson, Utility.OfficerFields.OfficerRegNo, tb_RegistrationNo.Text, pOfficer.OfficerRegNo)
                                officerDD.Dirty = True
                            End If
                        End If
                        If sender.Equals(tb_PlaceOfRegistration) Then
                            officerDD = lstOfficerDDiffs.Find(Function(x As DownloadDifference)

                                                                  Return x.FieldName = Utility.OfficerFields.OfficerPlaceOfReg.ToString

                                                              End Function)
                            If officerDD Is Nothing Then
                                officerDD = New DownloadDifference(sPerson, Utility.OfficerFields.OfficerPlaceOfReg, tb_PlaceOfRegistration.Text, pOfficer.OfficerPlaceOfReg)
                                officerDD.Dirty = True
                            End If
                        End If
                        If sender.Equals(tb_GoverningLaw) Then
                            officerDD = lstOfficerDDiffs.Find(Function(x As DownloadDifference)

                                                                  Return x.FieldName = Utility.OfficerFields.OfficerGovLaw.ToString

                                                              End Function)
                            If officerDD Is Nothing Then
                                officerDD = New DownloadDifference(sPerson, Utility.OfficerFields.OfficerGovLaw, tb_GoverningLaw.Text, pOfficer.OfficerGovLaw)
                                officerDD.Dirty = True
                            End If
                        End If
                        If sender.Equals(tb_LegalForm) Then
                            officerDD = lstOfficerDDiffs.Find(Function(x As DownloadDifference)

                                                                  Return x.FieldName = Utility.OfficerFields.OfficerLegalForm.ToString

                                                              End Function)
                            If officerDD Is Nothing Then
                                officerDD = New DownloadDifference(sPerson, Utility.OfficerFields.OfficerLegalForm, tb_LegalForm.Text, pOfficer.OfficerLegalForm)
                                officerDD.Dirty = True
                            End If
                        End If
                        If sender.Equals(cDateAppointed) Then

                            Dim sDBValue As String
                            ' #12:00:00 AM# is the default date with no time, meaning no
                            ' appointment date is stored. It becomes an empty string so it lines
                            ' up with a blank date control. Any other date goes through
                            ' ToShortDateString, which follows the current culture.
                            If _pOfficer.OfficerAppointed = #12:00:00 AM# Then
                                sDBValue = String.Empty
                            Else
                                sDBValue = _pOfficer.OfficerAppointed.ToShortDateString
                            End If
                            officerDD = lstOfficerDDiffs.Find(Function(x As DownloadDifference)

                                                                  Return x.FieldName = Utility.OfficerFields.OfficerAppointed.ToString

                                                              End Function)
                            If officerDD Is Nothing Then
                                officerDD = New DownloadDifference(sPerson, Utility.OfficerFields.OfficerAppointed, cDateAppointed.Text, sDBValue)
                                officerDD.Dirty = True
                            End If
                        End If
                        ' All service address boxes share the ServiceAddressPostcode difference,
                        ' and no new one is built here. A miss makes Find return Nothing, so
                        ' nothing is toggled.
                        If sender.Equals(tb_ServiceAdd1) OrElse sender.Equals(tb_ServiceAdd2) OrElse sender.Equals(tb_ServiceTown) OrElse sender.Equals(tb_ServiceCounty) OrElse sender.Equals(tb_ServicePostcode) Then
                            officerDD = lstOfficerDDiffs.Find(Function(x As DownloadDifference)

                                                                  Return x.FieldName = Utility.PersonFields.ServiceAddressPostcode.ToString

                                                              End Function)

                        End If

                        If sender.Equals(cc_PSCFrom) Then


                            Dim sDBValue As String
                            ' The same blank-date rule is applied to the Notified value from
                            ' PSCDownload. The difference is looked up and built under the
                            ' OfficerAppointed field name.
                            If PSCDownload("Notified") = #12:00:00 AM# Then
                                sDBValue = String.Empty
                            Else
                                sDBValue = PSCDownload("Notified").ToShortDateString
                            End If
                            officerDD = lstOfficerDDiffs.Find(Function(x As DownloadDifference)

                                                                  Return x.FieldName = Utility.OfficerFields.OfficerAppointed.ToString

                                                              End Function)
                            If officerDD Is Nothing Then
                                officerDD = New DownloadDifference(sPerson, Utility.OfficerFields.OfficerAppointed, cc_PSCFrom.Text, sDBValue)
                                officerDD.Dirty = True
                            End If
                        End If

                        If sender.Equals(cc_PSCTo) Then

                            Dim sDBValue As String
                            ' The stored side is _pOfficer.OfficerResigned, with the same
                            ' blank-date rule. The difference is keyed by PSC_DateCeased.
                            If _pOfficer.OfficerResigned = #12:00:00 AM# Then
                                sDBValue = String.Empty
                            Else
                                sDBValue = _pOfficer.OfficerResigned.ToShortDateString
                            End If
                            officerDD = lstOfficerDDiffs.Find(Function(x As DownloadDifference)

                                                                  Return x.FieldName = Utility.PSCFields.PSC_DateCeased.ToString

                                                              End Function)
                            If officerDD Is Nothing Then
                                officerDD = New DownloadDifference(sPerson, Utility.PSCFields.PSC_DateCeased, cc_PSCTo.Text, sDBValue)
                                officerDD.Dirty = True
                            End If
                        End If

                        If sender.Equals(cdateLeft) Then

                            Dim sDBValue As String
                            ' The leaving date uses the same resignation value and blank-date
                            ' rule, keyed by OfficerResigned.
                            If _pOfficer.OfficerResigned = #12:00:00 AM# Then
                                sDBValue = String.Empty
                            Else
                                sDBValue = _pOfficer.OfficerResigned.ToShortDateString
                            End If
                            officerDD = lstOfficerDDiffs.Find(Function(x As DownloadDifference)

                                                                  Return x.FieldName = Utility.OfficerFields.OfficerResigned.ToString

                                                              End Function)
                            If officerDD Is Nothing Then
                                officerDD = New DownloadDifference(sPerson, Utility.OfficerFields.OfficerResigned, cdateLeft.Text, sDBValue)
                                officerDD.Dirty = True
                            End If
                        End If
                        If sender.Equals(tb_Dob) Then
                            officerDD = lstOfficerDDiffs.Find(Function(x As DownloadDifference)

                                                                  Return x.FieldName = Utility.OfficerFields.OfficerDOB.ToString

                                                              End Function)
                            If officerDD Is Nothing Then
                                ' Unlike the date controls above, the date of birth goes to the
                                ' constructor as stored, with no conversion of the default date to
                                ' an empty string.
                                officerDD = New DownloadDifference(sPerson, Utility.OfficerFields.OfficerDOB, tb_Dob.Text, _pOfficer.OfficerDOB)
                                officerDD.Dirty = True
                            End If
                        End If


                        ' This is the toggle. A difference already in the binding list is removed
                        ' and marked Dirty. One that is not there, including one just created, is
                        ' added with Dirty False. A second double-click on the same field
                        ' therefore undoes the first. With no binding list yet, the toggle is
                        ' applied to lstOfficerDDiffs and the binding list is built from it.
                        If officerDD IsNot Nothing Then
                            ' If(a, b) yields the binding list when it exists, else
                            ' lstOfficerDDiffs. The earlier ToList snapshot holds the same objects
                            ' as the binding list, so a difference found by Find is matched here
                            ' by Contains and removed. A newly built difference is not in the
                            ' list, so it is added.
                            Dim toggledDDiffs As IList(Of DownloadDifference) = If(m_bindlstOfficerDDiffs, CType(lstOfficerDDiffs, IList(Of DownloadDifference)))
                            If toggledDDiffs.Contains(officerDD) Then
                                officerDD.Dirty = True
                                toggledDDiffs.Remove(officerDD)
                            Else
                                officerDD.Dirty = False
                                toggledDDiffs.Add(officerDD)
                            End If
                            ' On the first toggle the binding list is built from the working list
                            ' just changed, so later clicks take the ToList path above.
                            If m_bindlstOfficerDDiffs Is Nothing Then PopulateOfficerDDiffBindingList(lstOfficerDDiffs)
                            ' Recolouring and the tooltip follow the toggle, and
                            ' DDiffBindListRefetch runs only after the list has changed.
                            General.DownloadView.Set_CHView(sender, ToolTip1)
                            DDiffBindListRefetch()
                        End If
                    End If

            End Select
        End If
    End Sub


    ''' <summary>
    ''' In download mode, every text change in the country combo reapplies the download view to it,
    ''' not only a double-click.
    ''' </summary>
    Private Sub MCountryCombo_TextChanged(sender As Object, e As EventArgs) Handles MCountryCombo.TextChanged
        If Is_Download = True AndAlso CHOfficerFound = True Then
            CompanySecretary_APP.General.DownloadView.Set_DD_CHView(MCountryCombo, 1)
        End If
    End Sub

    ''' <summary>
    ''' Requires a loaded _pOfficer as well as download mode. The downloaded address is stored
    ''' before the residential address option is selected.
    ''' </summary>
    Private Sub bt_CopyToResAddress_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_CopyToResAddress.Click
        If Is_Download = True AndAlso CHOfficerFound = True AndAlso _pOfficer IsNot Nothing Then

            StoreDownloadedAddress(_pOfficer, True, True)
            rb_ResidentailAddress.Checked = True
        End If
    End Sub

    ''' <summary>
    ''' bLoading keeps values set during loading from counting as edits. bedit is set again after
    ''' Settobefiledas, so it ends True whatever that call does with it.
    ''' </summary>
    Private Sub tb_Surname_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tb_Surname.TextChanged
        If bLoading = False Then
            bedit = True
            Settobefiledas()

            bedit = True
        End If
    End Sub

    ''' <summary>
    ''' Same as the surname handler: a forename edit also reruns Settobefiledas.
    ''' </summary>
    Private Sub tb_Forenames_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tb_Forenames.TextChanged
        If bLoading = False Then
            bedit = True
            Settobefiledas()
            bedit = True
        End If
    End Sub

    ''' <summary>
    ''' Marks the form edited on a click of the title control, whether or not its value changes.
    ''' </summary>
    Public Sub MTitle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MTitle.Click
        If bLoading = False Then
            bedit = True
        End If
    End Sub


    ''' <summary>
    ''' Skipped while loading or while bUpdate is set, so values set in code do not feed back.
    ''' DesMemberChanged always runs first; the download toggle follows only in download mode with a
    ''' matched officer.
    ''' </summary>
    Private Sub cb_DesignatedMember_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cb_DesignatedMember.CheckedChanged
        If bLoading = False AndAlso bUpdate = False Then
            DesMemberChanged()

            If Is_Download = True AndAlso CHOfficerFound = True Then
                Dim cb_Changed As Boolean
                Dim officerDD As DownloadDifference
                Dim lstOfficerDDiffs As List(Of DownloadDifference)

                ' IsController is True in PSC mode when OfficerKey is 0, or outside PSC mode when
                ' PSCAdditional is set and PSCKey is 0; otherwise it is False. It is only passed
                ' on to Set_CHView.
                Dim IsController As Boolean = False
                Dim cb As New CheckBox
                If _MyMode = Modes.PSC Then
                    IsController = (OfficerKey = 0)
                Else
                    If PSCAdditional = True Then
                        IsController = (PSCKey = 0)
                    End If
                End If
                If m_bindlstOfficerDDiffs IsNot Nothing Then
                    lstOfficerDDiffs = m_bindlstOfficerDDiffs.ToList()
                ElseIf m_lstOfficerDDiffs IsNot Nothing Then
                    lstOfficerDDiffs = m_lstOfficerDDiffs
                Else
                    lstOfficerDDiffs = New List(Of DownloadDifference)
                End If

                ' Unlike the double-click handler, recolouring happens before the lookup and
                ' toggle, whether or not a difference is found.
                General.DownloadView.Set_CHView(cb_DesignatedMember, ToolTip1, IsController)

                officerDD = lstOfficerDDiffs.Find(Function(x As DownloadDifference)

                                                      Return x.FieldName = Utility.OfficerFields.OfficerDesignatedInd.ToString

                                                  End Function)

                ' A new designated-member difference always uses the label Officer and pairs the
                ' officer's indicator as text with the fixed value True. It is not marked Dirty
                ' before the toggle.
                If officerDD Is Nothing Then
                    officerDD = New DownloadDifference("Officer", Utility.OfficerFields.OfficerDesignatedInd, pOfficer.OfficerDesignatedInd.ToString, "True")

                End If

                ' The toggle applies only when the binding list exists. Otherwise the binding list
                ' is built from the working list as it stands, so a difference created just above
                ' is not added on this pass.
                If m_bindlstOfficerDDiffs IsNot Nothing Then
                    If m_bindlstOfficerDDiffs.Contains(officerDD) Then
                        officerDD.Dirty = True
                        m_bindlstOfficerDDiffs.Remove(officerDD)
                    Else
                        officerDD.Dirty = False
                        m_bindlstOfficerDDiffs.Add(officerDD)
                    End If
                Else
                    PopulateOfficerDDiffBindingList(lstOfficerDDiffs)
                End If
                DDiffBindListRefetch()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Compares the checkbox with the stored LLP_DesignatedMember, and only when bFiled is set and
    ''' cOrgRow exists. A null stored value counts as unchecked, so only a ticked box is a change.
    ''' Example: stored False with the box ticked gives blnChanged True; if bOfficerFiled is set,
    ''' the LLP member-status flag is then ticked, given sCHmessage and enabled.
    ''' </summary>
    Public Sub DesMemberChanged()
        Dim blnChanged As Boolean
        If bFiled AndAlso cOrgRow IsNot Nothing Then
            If cOrgRow.IsLLP_DesignatedMemberNull Then
                If cb_DesignatedMember.Checked = True Then
                    blnChanged = True
                End If
            Else
                If Not cb_DesignatedMember.Checked = cOrgRow.LLP_DesignatedMember Then
                    blnChanged = True
                End If
            End If

            If blnChanged = True Then
                If bOfficerFiled Then
                    ' Setting Checked raises CheckStateChanged, which routes through
                    ' cb_Other_DataChanged_CheckedChanged and adds this checkbox's name to
                    ' Session_Changes.
                    cb_LLPMemberStatCorp_DataChanged.Checked = True
                    Me.ChangeAction.SetError(cb_LLPMemberStatCorp_DataChanged, sCHmessage)
                    cb_LLPMemberStatCorp_DataChanged.Enabled = True
                    Me.SetTabPins()
                End If
            Else
                ' With no change, the flag is cleared and disabled only when the stored
                ' LLPMemberStat_DataChanged is True. A null or False stored flag leaves the
                ' checkbox as it is.
                If Not cOrgRow.IsLLPMemberStat_DataChangedNull Then
                    If cOrgRow.LLPMemberStat_DataChanged = True Then
                        cb_LLPMemberStatCorp_DataChanged.Checked = False
                        Me.ChangeAction.SetError(cb_LLPMemberStatCorp_DataChanged, String.Empty)
                        cb_LLPMemberStatCorp_DataChanged.Enabled = False
                        Me.SetTabPins()
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs only when bFiled is set and cOrgRow exists. The text box is lower-cased and trimmed,
    ''' but the stored value is only lower-cased. Example: a stored Director against a box holding
    ''' director with a trailing space gives director = director, so no change. With a null stored
    ''' value, any non-empty text counts as a change, spaces included.
    ''' </summary>
    Public Sub DefaultOccupationChanges()
        Dim blnChanged As Boolean
        If bFiled AndAlso cOrgRow IsNot Nothing Then
            If cOrgRow.IsDefaultOccupationNull Then
                If Not tb_DefaultOccupation.Text = String.Empty Then
                    blnChanged = True
                End If
            Else
                If Not cOrgRow.DefaultOccupation.ToLower = tb_DefaultOccupation.Text.ToLower.Trim Then
                    blnChanged = True
                End If
            End If

            If blnChanged = True Then
                cb_Occupation_DataChanged.Checked = True
                Me.ChangeAction.SetError(cb_Occupation_DataChanged, sCHmessage)
                cb_Occupation_DataChanged.Enabled = True
                Me.SetTabPins()
            Else
                ' With no change, the flag is restored from the stored Occupation_DataChanged,
                ' with null treated as False, but only when the checkbox Tag compares equal to an
                ' empty string. Unlike DesMemberChanged, Enabled is left as it is.
                If cb_Occupation_DataChanged.Tag = String.Empty Then
                    If cOrgRow.IsOccupation_DataChangedNull Then
                        cb_Occupation_DataChanged.Checked = False
                    Else
                        cb_Occupation_DataChanged.Checked = cOrgRow.Occupation_DataChanged
                    End If
                    Me.ChangeAction.SetError(cb_Occupation_DataChanged, String.Empty)
                    Me.SetTabPins()
                End If

            End If
        End If
    End Sub

    ''' <summary>
    ''' Keeps Session_Changes holding each ticked data-changed checkbox's name once. A name is added
    ''' on tick only if absent and removed on untick only if present. Example: ticking
    ''' cb_RegNo_DataChanged adds that name, and unticking it removes the entry. sender must be a
    ''' CheckBox for the assignment below.
    ''' </summary>
    Private Sub cb_DataChanged_CheckChanged(ByVal sender As Object)
        Dim blnChanged As Boolean = False
        Dim cb As CheckBox = sender
        blnChanged = Session_Changes.Contains(cb.Name)
        If cb.Checked = False Then
            If blnChanged = True Then
                Session_Changes.Remove(cb.Name)
            End If
        Else
            If blnChanged = False Then
                Session_Changes.Add(cb.Name)
            End If
        End If

    End Sub


    ''' <summary>
    ''' Every data-changed checkbox, officer and PSC variants alike, routes here on
    ''' CheckStateChanged. That includes changes made in code, such as by DesMemberChanged and
    ''' DefaultOccupationChanges. Session_Changes is updated before SetTabPins runs.
    ''' </summary>
    Private Sub cb_Other_DataChanged_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cb_Occupation_DataChanged.CheckStateChanged, cb_ServiceAddress_DataChanged.CheckStateChanged, cb_Appointed_DataChanged.CheckStateChanged, cb_Resigned_DataChanged.CheckStateChanged, cb_GovLaw_DataChanged.CheckStateChanged, cb_LegalForm_DataChanged.CheckStateChanged, cb_PlaceOfReg_DataChanged.CheckStateChanged, cb_RegOffice_DataChanged.CheckStateChanged, cb_RegNo_DataChanged.CheckStateChanged, cb_CorpName_DataChanged.CheckStateChanged, cb_CountryOfRes_DataChanged.CheckStateChanged, cb_ResAddress_DataChanged.CheckStateChanged, cb_Nationality_DataChanged.CheckStateChanged, cb_Name_DataChanged.CheckStateChanged, cb_LLPMemberStatCorp_DataChanged.CheckStateChanged, cb_CountryOfRes_DataChangedPSC.CheckStateChanged, cb_ResAddress_DataChangedPSC.CheckStateChanged, cb_Nationality_DataChangedPSC.CheckStateChanged, cb_Name_DataChangedPSC.CheckStateChanged, cb_GovLaw_DataChangedPSC.CheckStateChanged, cb_LegalForm_DataChangedPSC.CheckStateChanged, cb_PlaceOfReg_DataChangedPSC.CheckStateChanged, cb_RegOffice_DataChangedPSC.CheckStateChanged, cb_RegNo_DataChangedPSC.CheckStateChanged, cb_CorpName_DataChangedPSC.CheckStateChanged, cb_Nature_DataChanged.CheckStateChanged, cb_ServiceAddress_DataChangedPSC.CheckStateChanged, cb_Appointed_DataChangedPSC.CheckStateChanged, cb_Resigned_DataChangedPSC.CheckStateChanged, cb_PSCEvent_DataChanged.CheckStateChanged

        cb_DataChanged_CheckChanged(sender)
        Me.SetTabPins()

    End Sub
End Class
