' Flags edits to the PSC condition controls on FrmPersonMaintain by comparing them with a stored
' record. Each Validating handler acts only when bPSCFiled, _HasCSJob and bedit are all True. It
' picks the baseline row, which is cOrgRow in Modes.PSC and PSCOrigin in any other mode, and
' compares the control's current value with the matching PSCCondition column. On a difference it
' ticks cb_Nature_DataChanged and sets sCHmessage as ChangeAction's error text; otherwise it
' clears both. After a comparison the handler calls SetTabPins, which uses PanelHasPins to show or
' hide the pin image on the change tabs and on UiStatus.
Imports System.Windows.Forms.Control
Imports ClientManager_DAL
Imports ClientManager_BLL

Partial Public Class FrmPersonMaintain
    Inherits System.Windows.Forms.Form

#Region "Variables"

#End Region

#Region "Don't Much Get It - Yet Makes It Work"

#End Region

#Region "PSC Tab 'Crtl2 Validating"

    ''' <summary>
    ''' e.Cancel is never set, so focus is never held. The handler only records whether the chosen
    ''' condition differs from the stored one.
    ''' </summary>
    Private Sub cbo_Condition2_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cbo_Condition2.Validating

        ' All three guards must hold. Otherwise the handler returns without touching the flag or
        ' bedit.
        If bPSCFiled Then
            If _HasCSJob Then

                If bedit Then



                    ' If the chosen baseline row is Nothing, nothing is compared and bedit stays
                    ' True, so the next Validating of this combo still runs the check.
                    If _MyMode = Modes.PSC Then


                        If cOrgRow IsNot Nothing Then


                            ' The stored value is a reference number, so it is translated to an
                            ' ordinal before comparing it with the combo's SelectedValue. AndAlso
                            ' binds tighter than OrElse, so this reads as (null AndAlso selected
                            ' <> 0) OrElse (not null AndAlso translated <> selected). sender is late-bound, which
                            ' needs Option Strict Off and a SelectedValue member at runtime.
                            If cOrgRow.IsPSCCondition2Null AndAlso sender.selectedvalue <> 0 _
                                OrElse (Not cOrgRow.IsPSCCondition2Null AndAlso clsConditionManager.TranslateStatement_RefNoToOrdinal(CLng(cOrgRow.PSCCondition2)) <> sender.selectedvalue) Then

                                ' The outer test already guarantees this, so a difference always
                                ' ticks, enables and annotates the flag checkbox.
                                If bPSCFiled Then
                                    cb_Nature_DataChanged.Checked = True
                                    ChangeAction.SetError(cb_Nature_DataChanged, sCHmessage)
                                    cb_Nature_DataChanged.Enabled = True

                                End If
                            Else

                                ' The message is cleared as well as the tick, because PanelHasPins
                                ' counts either one as a pin. All five handlers share
                                ' cb_Nature_DataChanged, so this also clears a flag that another
                                ' PSC control raised earlier.
                                ChangeAction.SetError(cb_Nature_DataChanged, String.Empty)
                                cb_Nature_DataChanged.Checked = False

                            End If

                            ' Refreshes the pin images now that the flag may have changed. bedit
                            ' is then reset so that a later focus loss without a new edit does
                            ' nothing.
                            SetTabPins()
                            bedit = False

                            Exit Sub
                        End If


                    Else

                        ' Outside PSC mode the same null-aware comparison runs against PSCOrigin,
                        ' and bedit is reset only when that row exists.
                        If PSCOrigin IsNot Nothing Then

                            ''here we will check for any relevant datachanged
                            If PSCOrigin.IsPSCCondition2Null AndAlso sender.selectedvalue <> 0 _
                                OrElse (Not PSCOrigin.IsPSCCondition2Null AndAlso clsConditionManager.TranslateStatement_RefNoToOrdinal(CLng(PSCOrigin.PSCCondition2)) <> sender.selectedvalue) Then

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


                End If
            End If

        End If
    End Sub

#End Region

#Region "PSC Tab ... Ctrl3 Validating"

    ''' <summary>
    ''' Same flow as cbo_Condition2_Validating, but the stored RefNo, ticked when not 0, is
    ''' compared with the late-bound Checked of sender.
    ''' </summary>
    Private Sub cb_Condition3_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cb_Condition3.Validating


        If bPSCFiled Then
            If _HasCSJob Then

                If bedit Then


                    If _MyMode = Modes.PSC Then

                        If cOrgRow IsNot Nothing Then

                            ' A null stored value counts as unticked. For example, null with the
                            ' box unchecked is no change, while a stored 1 (CBool gives True) with
                            ' the box unchecked is a change.
                            If cOrgRow.IsPSCCondition3Null AndAlso sender.checked = True _
                                OrElse (Not cOrgRow.IsPSCCondition3Null AndAlso CBool(cOrgRow.PSCCondition3) <> sender.checked) Then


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

                        End If

                    Else


                        If PSCOrigin IsNot Nothing Then

                            If PSCOrigin.IsPSCCondition3Null AndAlso sender.checked = True _
                                OrElse (Not PSCOrigin.IsPSCCondition3Null AndAlso CBool(PSCOrigin.PSCCondition3) <> sender.checked) Then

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

                        End If

                    End If

                End If
            End If

        End If
        ' Unlike in cbo_Condition2_Validating, bedit is reset on every exit, even when a guard
        ' failed or the baseline row was Nothing.
        bedit = False
    End Sub

#End Region

#Region "PSC Tab ... Ctrl4 Validating"

    ''' <summary>
    ''' Follows the same flow as cb_Condition3_Validating, against PSCCondition4. Any nonzero stored
    ''' value means ticked and null means unticked, and bedit is reset on every path.
    ''' </summary>
    Private Sub cb_Condition4_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cb_Condition4.Validating

        If bPSCFiled Then
            If _HasCSJob Then

                If bedit Then

                    If _MyMode = Modes.PSC Then

                        If cOrgRow IsNot Nothing Then

                            If cOrgRow.IsPSCCondition4Null AndAlso sender.checked = True _
                                OrElse (Not cOrgRow.IsPSCCondition4Null AndAlso CBool(cOrgRow.PSCCondition4) <> sender.checked) Then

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

                        End If

                    Else

                        If PSCOrigin IsNot Nothing Then

                            If PSCOrigin.IsPSCCondition4Null AndAlso sender.checked = True _
                                OrElse (Not PSCOrigin.IsPSCCondition4Null AndAlso CBool(PSCOrigin.PSCCondition4) <> sender.checked) Then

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

                        End If

                    End If

                End If
            End If

        End If
        bedit = False
    End Sub

#End Region

#Region "PSC Tab ... Cb4 Validating"

    ''' <summary>
    ''' Compares the tick with PSCCondition5 only when that column is null or 0. In that case
    ''' ticking the box is a change and leaving it unticked clears the shared flag. When
    ''' PSCCondition5 is nonzero, the flag and pins are left as they are. cbo_TrustOrFirm_Validating
    ''' compares that same column by value.
    ''' </summary>
    Private Sub cb_PSCFor_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cb_PSCFor.Validating


        ' The three guards are joined with AndAlso, which has the same effect as the nested Ifs in
        ' the other handlers.
        If bPSCFiled AndAlso _HasCSJob AndAlso bedit Then


            If _MyMode = Modes.PSC Then

                If cOrgRow IsNot Nothing Then

                    ' Example: a stored 0 with the box now ticked raises the flag, while a stored
                    ' 2 skips the comparison and SetTabPins entirely.
                    If cOrgRow.IsPSCCondition5Null OrElse cOrgRow.PSCCondition5 = 0 Then

                        If sender.checked <> False Then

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

                    End If

                    ' bedit is reset whenever cOrgRow exists, whatever PSCCondition5 held. When
                    ' cOrgRow is Nothing, bedit stays True.
                    bedit = False


                End If

            Else


                ' Same rule as the PSC branch, against PSCOrigin. Here too bedit is reset only
                ' when the row exists.
                If PSCOrigin IsNot Nothing Then


                    If PSCOrigin.IsPSCCondition5Null OrElse PSCOrigin.PSCCondition5 = 0 Then


                        If sender.checked <> False Then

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

                    End If
                    bedit = False

                End If

            End If

        End If


    End Sub

#End Region

#Region "PSC Tab ... Cbo Firm or Trust Validating"

    ''' <summary>
    ''' Turns the trust-or-firm choice into the numeric PSCCondition5 value and compares it with the
    ''' stored one, so this combo and cb_PSCFor both feed the same column and the same shared flag.
    ''' </summary>
    Private Sub cbo_TrustOrFirm_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cbo_TrustOrFirm.Validating


        If bPSCFiled Then
            If _HasCSJob Then

                If bedit Then


                    'FK values 

                    Dim fKValue As Long = 0

                    ' The text is matched case-insensitively through ToLower but is not trimmed.
                    ' With cb_PSCFor ticked, "A Firm" gives 1 and "A Trust" gives 2. Any other
                    ' text, or an unticked cb_PSCFor, gives 0.
                    If cb_PSCFor.Checked Then
                        Select Case cbo_TrustOrFirm.Text.ToLower
                            Case "a firm"
                                fKValue = 1

                            Case "a trust"
                                fKValue = 2

                            Case Else
                                fKValue = 0

                        End Select
                    Else
                        fKValue = 0

                    End If

                    If _MyMode = Modes.PSC Then

                        If cOrgRow IsNot Nothing Then



                            ' Example: a stored 1 with "a trust" chosen (2) differs and raises the
                            ' flag. A stored null with fKValue 0 matches, so the flag is cleared.
                            If (cOrgRow.IsPSCCondition5Null AndAlso fKValue <> 0) _
                                                        OrElse (Not cOrgRow.IsPSCCondition5Null AndAlso cOrgRow.PSCCondition5 <> fKValue) Then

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

                            Exit Sub
                        End If

                    Else


                        ' Non-PSC modes use the same test against PSCOrigin, and bedit is reset
                        ' only when PSCOrigin exists.
                        If PSCOrigin IsNot Nothing Then


                            If (PSCOrigin.IsPSCCondition5Null AndAlso fKValue <> 0) _
                                                        OrElse (Not PSCOrigin.IsPSCCondition5Null AndAlso PSCOrigin.PSCCondition5 <> fKValue) Then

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

                End If
            End If

        End If


    End Sub

#End Region

#Region "Status Tab"

    ''' <summary>
    ''' Recomputes each change tab's pin image from the flagged DataChanged checkboxes, so it can be
    ''' called after any flag is set or cleared.
    ''' </summary>
    Private Sub SetTabPins()

        Dim bPSC As Boolean = False
        Dim bOfficer As Boolean = False

        ' PSC panels are scanned in PSC mode, when PSCKey is nonzero, or when PSCAdditional is
        ' set. Otherwise bPSC stays False and tp_CHPSC keeps its current image.
        If _MyMode = Modes.PSC OrElse PSCKey <> 0 OrElse PSCAdditional Then


            ' Panels are checked in this order, and the remaining ones are skipped once one of
            ' them has a pin.
            bPSC = PanelHasPins(PnlCorpChangesPSC.Controls)
            If Not bPSC Then
                bPSC = PanelHasPins(pnlIndChangesPSC.Controls)
            End If

            If Not bPSC Then
                bPSC = PanelHasPins(pnlPSCChanges.Controls)
            End If


            If bPSC = False Then
                tp_CHPSC.Image = Nothing
            Else
                tp_CHPSC.Image = ImageList1.Images(0)
            End If

        End If

        ' Officer panels are scanned only outside PSC mode. In PSC mode bOfficer stays False and
        ' tp_CHOfficer keeps its image.
        If _MyMode <> Modes.PSC Then

            bOfficer = PanelHasPins(PnlCorpChanges.Controls)
            If Not bOfficer Then
                bOfficer = PanelHasPins(pnlIndChanges.Controls)
            End If

            If Not bOfficer Then
                bOfficer = PanelHasPins(PnlOfficerChanges.Controls)
            End If


            If bOfficer = False Then
                tp_CHOfficer.Image = Nothing
            Else
                tp_CHOfficer.Image = ImageList1.Images(0)
            End If

        End If


        ' A group that was not scanned counts as having no pin. For example, in PSC mode with no
        ' PSC flags UiStatus is cleared even if tp_CHOfficer still shows a pin.
        If bOfficer = False AndAlso bPSC = False Then
            UiStatus.Image = Nothing
        Else
            UiStatus.Image = ImageList1.Images(0)
        End If


    End Sub

    ''' <summary>
    ''' Walks only the direct children of the collection, so checkboxes inside nested containers are
    ''' not seen. A null collection, or no matching checkbox, gives False.
    ''' </summary>
    Private Function PanelHasPins(ByRef Controls As Control.ControlCollection) As Boolean
        Dim bPin As Boolean = False

        If Controls Is Nothing Then
            Return bPin
        End If

        For Each ctl As Control In Controls

            If TypeOf (ctl) Is CheckBox Then

                With ctl

                    ' The Name test is a case-sensitive substring match, so only checkboxes named
                    ' with "DataChanged" are counted.
                    If .Name.Contains("DataChanged") Then

                        ' Either a non-empty ChangeAction message or a tick counts as a pin. A
                        ' checkbox whose message was cleared but which is still ticked therefore
                        ' still pins.
                        If Not String.IsNullOrEmpty(ChangeAction.GetError(ctl)) OrElse _
                            DirectCast(ctl, CheckBox).Checked Then

                            bPin = True
                            Exit For

                        End If

                    End If

                End With

            End If


        Next

        Return bPin

    End Function

#End Region

#Region "Privates"

#Region "Convert Changed Nature of Control textto Value for DB"

    ''' <summary>
    ''' Maps a nature-of-control code to the band text written to the database. The firm and trust
    ''' variants give the same band as the plain code; for example,
    ''' "VOTINGRIGHTS_50TO75PERCENT_AS_TRUST" gives "50 to 75 Percent".
    ''' </summary>
    Private Function ConvertNatureOfCtlToDDValue(ByVal sNatCtl As String) As String

        Select Case sNatCtl

            Case "OWNERSHIPOFSHARES_25TO50PERCENT" _
                , "VOTINGRIGHTS_25TO50PERCENT" _
                , "RIGHTTOSHARESURPLUSASSETS_25TO50PERCENT" _
                , "OWNERSHIPOFSHARES_25TO50PERCENT_AS_FIRM" _
                , "VOTINGRIGHTS_25TO50PERCENT_AS_FIRM" _
                , "RIGHTTOSHARESURPLUSASSETS_25TO50PERCENT_AS_FIRM" _
                , "OWNERSHIPOFSHARES_25TO50PERCENT_AS_TRUST" _
                , "VOTINGRIGHTS_25TO50PERCENT_AS_TRUST" _
                , "RIGHTTOSHARESURPLUSASSETS_25TO50PERCENT_AS_TRUST"


                Return "25 to 50 Percent"

            Case "OWNERSHIPOFSHARES_50TO75PERCENT" _
                    , "VOTINGRIGHTS_50TO75PERCENT" _
                    , "RIGHTTOSHARESURPLUSASSETS_50TO75PERCENT" _
                     , "OWNERSHIPOFSHARES_50TO75PERCENT_AS_FIRM" _
                    , "VOTINGRIGHTS_50TO75PERCENT_AS_FIRM" _
                    , "RIGHTTOSHARESURPLUSASSETS_50TO75PERCENT_AS_FIRM" _
                    , "OWNERSHIPOFSHARES_50TO75PERCENT_AS_TRUST" _
                    , "VOTINGRIGHTS_50TO75PERCENT_AS_TRUST" _
                    , "RIGHTTOSHARESURPLUSASSETS_50TO75PERCENT_AS_TRUST"


                Return "50 to 75 Percent"

            Case "OWNERSHIPOFSHARES_75TO100PERCENT" _
                    , "VOTINGRIGHTS_75TO100PERCENT" _
                    , "RIGHTTOSHARESURPLUSASSETS_75TO100PERCENT" _
                    , "OWNERSHIPOFSHARES_75TO100PERCENT_AS_FIRM" _
                    , "VOTINGRIGHTS_75TO100PERCENT_AS_FIRM" _
                    , "RIGHTTOSHARESURPLUSASSETS_75TO100PERCENT_AS_FIRM" _
                    , "OWNERSHIPOFSHARES_75TO100PERCENT_AS_TRUST" _
                    , "VOTINGRIGHTS_75TO100PERCENT_AS_TRUST" _
                    , "RIGHTTOSHARESURPLUSASSETS_75TO100PERCENT_AS_TRUST"


                Return "75 to 100 Percent"

            ' Any unlisted string, including the appoint-and-remove and significant-influence
            ' codes, falls through to this text.
            Case Else


                Return "DOES NOT APPLY"

        End Select


    End Function

    ''' <summary>
    ''' Returns True only for the nine listed codes: director or member appointment and significant
    ''' influence, each with or without the firm or trust suffix. Every other string, including all
    ''' percentage codes, gives False.
    ''' </summary>
    Private Function ConvertNatureOfCtlToBoolValue(ByVal sNatCtl As String) As Boolean

        Select Case sNatCtl

            Case "RIGHTTOAPPOINTANDREMOVEDIRECTORS" _
                , "RIGHTTOAPPOINTANDREMOVEDIRECTORS_AS_TRUST" _
                , "RIGHTTOAPPOINTANDREMOVEDIRECTORS_AS_FIRM" _
                , "RIGHTTOAPPOINTANDREMOVEMEMBERS" _
                , "RIGHTTOAPPOINTANDREMOVEMEMBERS_AS_FIRM" _
                , "RIGHTTOAPPOINTANDREMOVEMEMBERS_AS_TRUST" _
                , "SIGINFLUENCECONTROL" _
                , "SIGINFLUENCECONTROL_AS_FIRM" _
                , "SIGINFLUENCECONTROL_AS_TRUST"

                Return True
            Case Else
                Return False

        End Select


    End Function

#End Region

#End Region


End Class
