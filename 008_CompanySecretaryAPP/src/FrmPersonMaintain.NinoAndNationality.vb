' Tracks edits to a person or corporate record and compares them with the stored organisation row,
' ticking the officer and PSC "data changed" checkboxes to match. TextChanged handlers call
' Setedit, which sets bedit only while bLoading is False. The matching Validating handler then
' reads bedit, runs a *Changes routine against cOrgRow and clears the flag. Those routines act
' only when bFiled is set and cOrgRow exists, touch officer or PSC checkboxes according to
' bOfficerFiled and bPSCFiled, and re-pin tabs through SetTabPins. The file also validates
' national insurance numbers and dates of birth, fills the all-roles grid, and records EEA toggles
' as download differences.
Imports System.ComponentModel
Imports System.Linq
Imports ClientManager_BLL
Imports ClientManager_DAL

Imports ClientManager_BLL.Utility
Imports Janus.Windows.GridEX

Partial Public Class FrmPersonMaintain
    Inherits System.Windows.Forms.Form

    '-------------------------------------------------------------------------------------------------------
    'BR12196 PSC can be either natural or corp

#Region "Name Changes & Checks"
    ''' <summary>
    ''' Resets the name-changed checkboxes for the entity type: the corporate ones when _IsHuman is
    ''' False, otherwise the human ones. The officer box and the PSC box are each handled only when
    ''' its filed flag is set and its Tag is empty. In download mode the box is unchecked; otherwise
    ''' it takes the stored Name_DataChanged, or is unchecked when that column is null. It is called
    ''' when an edited name matches the stored value, so the name signal is cleared as well.
    ''' </summary>
    Public Sub ClearNameCheck()
        m_NameSignal = False
        If _IsHuman = False Then
            'BR11643  name connected with corporate appointed officer 
            If bOfficerFiled AndAlso cb_CorpName_DataChanged.Tag = String.Empty Then
                If Is_Download Then
                    cb_CorpName_DataChanged.Checked = False
                Else
                    If cOrgRow.IsName_DataChangedNull Then
                        cb_CorpName_DataChanged.Checked = False
                    Else
                        cb_CorpName_DataChanged.Checked = cOrgRow.Name_DataChanged
                    End If
                End If
                ' The change warning is removed and the tab pins recomputed after each reset, so
                ' the tabs reflect the restored state.
                ChangeAction.SetError(cb_CorpName_DataChanged, String.Empty)
                SetTabPins()
            End If

            'BR12196
            If bPSCFiled AndAlso cb_CorpName_DataChangedPSC.Tag = String.Empty Then
                If Is_Download Then
                    cb_CorpName_DataChangedPSC.Checked = False
                Else
                    If cOrgRow.IsName_DataChangedNull Then
                        cb_CorpName_DataChangedPSC.Checked = False
                    Else
                        cb_CorpName_DataChangedPSC.Checked = cOrgRow.Name_DataChanged
                    End If
                End If
                ChangeAction.SetError(cb_CorpName_DataChangedPSC, String.Empty)
                SetTabPins()
            End If
        Else
            'BR11643 name connected with human appointed officer
            If bOfficerFiled AndAlso cb_Name_DataChanged.Tag = String.Empty Then
                If Is_Download Then
                    cb_Name_DataChanged.Checked = False
                Else
                    If cOrgRow.IsName_DataChangedNull Then
                        cb_Name_DataChanged.Checked = False
                    Else
                        cb_Name_DataChanged.Checked = cOrgRow.Name_DataChanged
                    End If
                End If
                ChangeAction.SetError(cb_Name_DataChanged, String.Empty)
                SetTabPins()
            End If

            'BR12196
            If bPSCFiled AndAlso cb_Name_DataChangedPSC.Tag = String.Empty Then
                If Is_Download Then
                    cb_Name_DataChangedPSC.Checked = False
                Else
                    If cOrgRow.IsName_DataChangedNull Then
                        cb_Name_DataChangedPSC.Checked = False
                    Else
                        cb_Name_DataChangedPSC.Checked = cOrgRow.Name_DataChanged
                    End If
                End If
                ChangeAction.SetError(cb_Name_DataChangedPSC, String.Empty)
                SetTabPins()
            End If
        End If
    End Sub

    ''' <summary>
    ''' The error is cleared only when the number passes, so an error set during Validating stays
    ''' visible for an invalid value.
    ''' </summary>
    Private Sub tb_NINO_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles tb_NINO.Validated
        If bCheckNInumber(tb_NINO.Text) = True Then
            ErrorProvider1.SetError(tb_NINO, String.Empty)
        End If
    End Sub

    ''' <summary>
    ''' The text is upper-cased in place before checking. An invalid number shows an error but does
    ''' not set e.Cancel, so the user can still leave the field.
    ''' </summary>
    Private Sub tb_NINO_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles tb_NINO.Validating
        tb_NINO.Text = tb_NINO.Text.ToUpper
        If bCheckNInumber(tb_NINO.Text) = False Then
            ErrorProvider1.SetError(tb_NINO, "Invalid Nationnal Insurance No")
        End If
    End Sub

    ''' <summary>
    ''' Accepts an empty string, since length 0 keeps bOK True, and otherwise only nine-character
    ''' values: two letters, six digits, then a letter A–D or a space. Example "AB123456C": A and B
    ''' fall in 65–90, the middle six are digits, AB passes bNIPrefixCheck and C (67) passes
    ''' bNISufixCheck, so the result is True. "AB12345" has length 7 and returns False.
    ''' </summary>
    Function bCheckNInumber(ByVal sNInum As String) As Boolean
        Dim bOK As Boolean = True
        Dim iLen As Integer
        Dim sTest As String

        iLen = Len(sNInum)
        If iLen = 9 Then
            'test for alpha characters
            sTest = sNInum.ToUpper
            ' Exit Function returns the implicit Boolean value, which is False, so a non-letter in
            ' either of the first two positions rejects at once.
            If Asc(Mid(sTest, 1, 1)) < 65 OrElse Asc(Mid(sTest, 1, 1)) > 90 Then
                bOK = False
                Exit Function
            End If
            If Asc(Mid(sTest, 2, 1)) < 65 OrElse Asc(Mid(sTest, 2, 1)) > 90 Then
                bOK = False
                Exit Function
            End If
            ' The last character may be a letter or a space (ASCII 32), and anything else is
            ' rejected; bNISufixCheck narrows the allowed letters further below.
            If (Asc(Mid(sTest, 9, 1)) < 65 AndAlso Asc(Mid(sTest, 9, 1)) <> 32) OrElse Asc(Mid(sTest, 9, 1)) > 90 Then
                bOK = False
                Exit Function
            End If
        End If

        If iLen = 9 Then
            ' Works on sNInum as passed in. A "ZZ" prefix, or any non-digit in positions three to
            ' eight, makes the value invalid.
            If sNInum.Substring(0, 2) <> "ZZ" AndAlso sNInum.Substring(2, 6).All(Function(c) c >= "0"c AndAlso c <= "9"c) Then
                If bNIPrefixCheck(sNInum.Substring(0, 2)) = False OrElse bNISufixCheck(sNInum.Substring(sNInum.Length - 1, 1)) = False Then
                    bOK = False
                End If
                ' A hyphen anywhere in the number is rejected here; InStr's position is nonzero
                ' when one is found.
                If InStr(1, sNInum, "-") Then
                    bOK = False
                End If
            Else
                bOK = False
            End If
        ElseIf iLen > 0 Then
            bOK = False
        End If
        Return bOK
    End Function

    ''' <summary>
    ''' Rejects the listed prefix pairs outright, then a first letter of D, F, I, Q, U or V, then a
    ''' second letter of D, F, I, Q, U, O or V. Example: "AO" passes the pair list and the
    ''' first-letter list but fails on O in second place, while "AB" passes all three checks.
    ''' </summary>
    Private Function bNIPrefixCheck(ByVal sPrefix As String) As Boolean
        Dim bOk As Boolean = True
        Select Case sPrefix.ToUpper
            Case "BG", "GB", "KN", "NK", "TN", "NT", "ZZ"
                bOk = False
        End Select
        If bOk Then
            Select Case Mid(sPrefix, 1, 1).ToUpper
                Case "D", "F", "I", "Q", "U", "V"
                    bOk = False
            End Select
        End If
        If bOk Then
            Select Case Mid(sPrefix, 2, 1).ToUpper
                Case "D", "F", "I", "Q", "U", "O", "V"
                    bOk = False
            End Select
        End If
        Return bOk
    End Function

    ''' <summary>
    ''' Returns True only when the upper-cased first character is A to D (ASCII 65–68) or a space.
    ''' For example, "c" becomes "C" (67) and passes, while "E" (69) falls to the default False.
    ''' </summary>
    Function bNISufixCheck(ByVal sSufix As String) As Boolean
        Dim lAscii As Integer
        Dim bValueReturn As Boolean
        lAscii = Asc(UCase(sSufix))
        If (lAscii >= 65 AndAlso lAscii <= 68) OrElse lAscii = 32 Then
            bValueReturn = True
        Else
            Return bValueReturn
        End If
        Return bValueReturn
    End Function
#End Region
#Region "Role Changes"

    ''' <summary>
    ''' Binds the all-roles grid to the roles found for _RefNoIn and shows a wait cursor meanwhile.
    ''' When bVisible is set in all-roles mode, the dropdown of the officer type column is filled in
    ''' code. If that throws, the exception is handled and bIAR shows the warning label instead of
    ''' stopping the form.
    ''' </summary>
    Private Sub Show_dg_AllRoles(ByVal bVisible As Boolean)
        Dim bIAR As Boolean = False
        Windows.Forms.Cursor.Current = Cursors.WaitCursor
        Me.GrdAllRoles.DataSource = oClientStoreBLL.bo_GetAll_RolesForThisPerson(_RefNoIn, bIAR)
        If bVisible Then
            If _MyMode = Modes.ALLROLES Then
                'Janus requires setting up of inplace dropdown via code
                Try
                    General.Helpers.FillOfficerTypeList(Me.GrdAllRoles.RootTable.Columns("OfficerType"))
                Catch ex As Exception
                    bIAR = True
                    clsExceptionHandler.HandleException(ex, "FrmPersonMaintain.Show_dg_AllRoles")

                End Try
                Me.GrdAllRoles.Refresh()
                If bIAR Then
                    Me.lblAllRolesWarn.Text = "Practice Manager was unable to retrieve all the roles for this client. If this problem persists please call support!"
                    Me.lblAllRolesWarn.Visible = True
                End If
            End If
        End If
        ' The cursor is reset on each path, because the exception above is caught rather than
        ' rethrown.
        Windows.Forms.Cursor.Current = Cursors.Default
    End Sub
    ''' <summary>
    ''' Sets bFiled from whether the person has other roles. In all-roles mode a True result also
    ''' marks the person as a filed officer, so the *Changes routines maintain the officer
    ''' checkboxes.
    ''' </summary>
    Function CheckAppointedStatusforRoles()
        bFiled = oClientStoreBLL.Doesthisuserhaveanyotherroles(_RefNoIn, True)

        ' if the person has other roles and shows on allrole grid mark it as officer
        If Me._MyMode = Modes.ALLROLES AndAlso bFiled = True Then
            Me.bOfficerFiled = True
        End If
    End Function

#End Region
#Region "Name Validating"
    ''' <summary>
    ''' Runs the comparison only when text was typed since the last validation, then clears bedit so
    ''' that leaving the field again without edits does nothing.
    ''' </summary>
    Private Sub tb_Nationality_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles tb_Nationality.Validating
        If bedit Then
            NationalityChanges()
            bedit = False
        End If
    End Sub

    Private Sub tb_OfficerOccupation_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles tb_OfficerOccupation.Validating
        If bedit Then
            OfficerOccupationChanges()
            bedit = False
        End If
    End Sub

    ''' <summary>
    ''' While default authorisation is ticked, the officer surname copies the default surname when
    ''' the field is left.
    ''' </summary>
    Private Sub tb_DefaultOfficerSurname_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tb_DefaultOfficerSurname.Leave
        If cb_UseDefaultAuth.Checked Then tb_officersurname.Text = tb_DefaultOfficerSurname.Text
    End Sub

    ''' <summary>
    ''' Same mirroring for the forename while default authorisation is ticked.
    ''' </summary>
    Private Sub tb_DefaultOfficerForename_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tb_DefaultOfficerForename.Leave
        If cb_UseDefaultAuth.Checked Then tb_officerforname.Text = tb_DefaultOfficerForename.Text
    End Sub



    Public Sub CheckSave()
        If PersonKey = 0 OrElse _OfficerKey = 0 Then
            Exit Sub
        End If
        Dim dr As DataRow = Load_Person_table()
        Dim lst As List(Of General.ColumnChanges) = General.Helpers.Detect_ColumnChanges(dr, ccheckrow)
        Dim ichanges As Integer = lst.Count


    End Sub

    ''' <summary>
    ''' Text set while bLoading is True is treated as programmatic and does not mark the form as
    ''' edited.
    ''' </summary>
    Private Sub tb_RegistrationNo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tb_RegistrationNo.TextChanged
        If Not bLoading Then
            bedit = True
        End If
    End Sub

    Private Sub tb_RegistrationNo_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles tb_RegistrationNo.Validating
        If bedit Then
            RegNoChanges()
            bedit = False
        End If
    End Sub

    ''' <summary>
    ''' Compares the entered registration number with cOrgRow. A difference ticks, enables and
    ''' annotates with sCHmessage the officer and/or PSC checkbox, according to bOfficerFiled and
    ''' bPSCFiled. With no difference and a stored RegNo_DataChanged of True, those checkboxes are
    ''' unchecked, cleared and disabled again. A null or False stored flag leaves them unchanged.
    ''' </summary>
    Sub RegNoChanges()
        Dim bRegNoChanged As Boolean

        'BR12445

        If bFiled AndAlso cOrgRow IsNot Nothing Then
            ' A null stored number counts as changed only when the box holds text.
            If cOrgRow.IsRegistrationNoNull Then
                If tb_RegistrationNo.Text <> String.Empty Then bRegNoChanged = True
            Else
                If RegNosDontMatch(cOrgRow.RegistrationNo, tb_RegistrationNo.Text) Then bRegNoChanged = True
            End If
            If bRegNoChanged Then
                If bOfficerFiled Then
                    cb_RegNo_DataChanged.Checked = True
                    ChangeAction.SetError(cb_RegNo_DataChanged, sCHmessage)
                    cb_RegNo_DataChanged.Enabled = True
                    SetTabPins()
                End If

                'BR12196
                If bPSCFiled Then
                    cb_RegNo_DataChangedPSC.Checked = True
                    ChangeAction.SetError(cb_RegNo_DataChangedPSC, sCHmessage)
                    cb_RegNo_DataChangedPSC.Enabled = True
                    SetTabPins()
                End If
            Else
                If Not cOrgRow.IsRegNo_DataChangedNull Then
                    'BR11643  name connected with corporate appointed officer 
                    If bOfficerFiled Then
                        If cOrgRow.RegNo_DataChanged Then
                            cb_RegNo_DataChanged.Checked = False
                            ChangeAction.SetError(cb_RegNo_DataChanged, String.Empty)
                            cb_RegNo_DataChanged.Enabled = False
                            SetTabPins()
                        End If
                    End If

                    'BR12196
                    If bPSCFiled Then
                        If cOrgRow.RegNo_DataChanged Then
                            cb_RegNo_DataChangedPSC.Checked = False
                            ChangeAction.SetError(cb_RegNo_DataChangedPSC, String.Empty)
                            cb_RegNo_DataChangedPSC.Enabled = False
                            SetTabPins()
                        End If
                    End If
                End If

            End If
        End If
    End Sub

    ''' <summary>
    ''' Both values are left-padded with zeros to eight characters before comparing, so leading
    ''' zeros are ignored. For example, "1234" and "00001234" both become "00001234", match, and
    ''' return False. Values already eight or more characters long are compared as they are.
    ''' </summary>
    Private Function RegNosDontMatch(ByVal sOrgRegNo As String, ByVal sUIRegNo As String) As Boolean
        RegNosDontMatch = False
        sOrgRegNo = sOrgRegNo.ToString.PadLeft(8, "0")
        sUIRegNo = sUIRegNo.PadLeft(8, "0")
        If sOrgRegNo <> sUIRegNo Then RegNosDontMatch = True
    End Function

    Private Sub cb_DataChanged_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles cb_Appointed_Filed.CheckedChanged, cb_GovLaw_DataChanged.CheckedChanged, cb_LegalForm_DataChanged.CheckedChanged, _
    cb_PlaceOfReg_DataChanged.CheckedChanged, cb_RegOffice_DataChanged.CheckedChanged, cb_RegNo_DataChanged.CheckedChanged, _
    cb_CorpName_DataChanged.CheckedChanged, cb_CountryOfRes_DataChanged.CheckedChanged, cb_ResAddress_DataChanged.CheckedChanged, _
    cb_Nationality_DataChanged.CheckedChanged, cb_Appointed_FiledPSC.CheckedChanged

    End Sub

    ''' <summary>
    ''' Governing law and legal form are re-checked on every text change once loading has finished,
    ''' not on validation.
    ''' </summary>
    Private Sub tb_GoverningLaw_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tb_GoverningLaw.TextChanged
        If (bLoading = False) Then
            Govinglawchanges()
        End If
    End Sub

    Private Sub tb_LegalForm_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tb_LegalForm.TextChanged
        If (bLoading = False) Then
            Legalformchanges()
        End If
    End Sub

    Private Sub tb_Nationality_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tb_Nationality.TextChanged
        If (bLoading = False) Then
            Setedit()
        End If
    End Sub

    ''' <summary>
    ''' Compares the stored nationality with the combo or the text box, chosen by
    ''' PMDebugNationality, ignoring case and surrounding spaces; stored "British" and typed "
    ''' british " count as equal. A change ticks, enables and annotates the officer and PSC boxes
    ''' per their filed flags and sets m_NationalitySignal. No change restores each box whose Tag is
    ''' empty from its stored flag.
    ''' </summary>
    Public Sub NationalityChanges()
        Dim bChanged As Boolean
        'BR12664 need to know if we were called just to clear the change flags
        Dim bLoadingSave As Boolean = bLoading

        'BR12196 added code for PSC
        If bFiled AndAlso cOrgRow IsNot Nothing Then

            ' Both warnings are cleared first, so no stale message remains when the value has been
            ' changed back.
            ChangeAction.SetError(cb_Nationality_DataChanged, String.Empty)
            ChangeAction.SetError(cb_Nationality_DataChangedPSC, String.Empty)

            'BR12664 
            If cOrgRow.IsNationalityNull Then
                If PMDebugNationality Then
                    If cbo_Nationality.Text <> String.Empty Then bChanged = True
                Else
                    If tb_Nationality.Text <> String.Empty Then bChanged = True
                End If
            Else
                If PMDebugNationality Then
                    If Not cOrgRow.Nationality.ToLower.Trim = cbo_Nationality.Text.ToLower.Trim Then bChanged = True
                Else
                    If Not cOrgRow.Nationality.ToLower.Trim = tb_Nationality.Text.ToLower.Trim Then bChanged = True
                End If
            End If
            ' bLoading is raised while checkboxes are updated, so handlers that test it treat
            ' these updates as programmatic rather than user edits.
            bLoading = True

            If bChanged Then
                If bOfficerFiled Then
                    cb_Nationality_DataChanged.Checked = True
                    ChangeAction.SetError(cb_Nationality_DataChanged, sCHmessage)
                    cb_Nationality_DataChanged.Enabled = True
                    SetTabPins()
                    m_NationalitySignal = True
                End If
                If bPSCFiled Then
                    cb_Nationality_DataChangedPSC.Checked = True
                    ChangeAction.SetError(cb_Nationality_DataChangedPSC, sCHmessage)
                    cb_Nationality_DataChangedPSC.Enabled = True
                    SetTabPins()
                    m_NationalitySignal = True
                End If
            Else
                If bOfficerFiled Then
                    If cb_Nationality_DataChanged.Tag = String.Empty Then
                        'BR11643  name connected with corporate appointed officer 
                        If cOrgRow.IsNationality_DataChangedNull Then
                            cb_Nationality_DataChanged.Checked = False
                        Else
                            cb_Nationality_DataChanged.Checked = cOrgRow.Nationality_DataChanged
                        End If
                        ChangeAction.SetError(cb_Nationality_DataChanged, String.Empty)
                        SetTabPins()
                    End If
                End If
                If bPSCFiled Then
                    If cb_Nationality_DataChangedPSC.Tag = String.Empty Then
                        ' In PSC mode the PSC flag is read from cOrgRow; otherwise it is read from
                        ' PSCRow when one is loaded. With neither, the checkbox keeps its state.
                        If _MyMode = Modes.PSC Then
                            If cOrgRow.IsNationality_DataChangedNull Then
                                cb_Nationality_DataChangedPSC.Checked = False
                            Else
                                cb_Nationality_DataChangedPSC.Checked = cOrgRow.Nationality_DataChanged
                            End If

                        ElseIf PSCRow IsNot Nothing Then

                            If PSCRow.IsNationality_DataChangedNull Then
                                cb_Nationality_DataChangedPSC.Checked = False
                            Else
                                cb_Nationality_DataChangedPSC.Checked = PSCRow.Nationality_DataChanged
                            End If
                        End If

                        ChangeAction.SetError(cb_Nationality_DataChanged, String.Empty)
                        SetTabPins()
                    End If
                End If
            End If
            'restore bloading to the value it had on entry
            bLoading = bLoadingSave
        End If
    End Sub

    ''' <summary>
    ''' Compares the stored occupation with the entered text, ignoring case, and maintains only the
    ''' officer occupation checkbox. A difference ticks, enables and annotates it when bOfficerFiled
    ''' is set. With no difference, a box with an empty Tag is restored from the stored
    ''' Occupation_DataChanged flag, or unchecked when that flag is null.
    ''' </summary>
    Public Sub OfficerOccupationChanges()
        Dim bChanged As Boolean
        'BR12664 need to know if we were called just to clear the change flags
        Dim bLoadingSave As Boolean = bLoading
        If bFiled AndAlso cOrgRow IsNot Nothing Then

            'BR12664 
            If cOrgRow.IsOfficerOccupationNull Then
                If tb_OfficerOccupation.Text <> String.Empty Then bChanged = True
            Else
                If cOrgRow.OfficerOccupation.ToLower <> tb_OfficerOccupation.Text.ToLower.Trim Then bChanged = True
            End If
            bLoading = True

            If bChanged Then
                If bOfficerFiled Then
                    cb_Occupation_DataChanged.Checked = True
                    ChangeAction.SetError(cb_Occupation_DataChanged, sCHmessage)
                    cb_Occupation_DataChanged.Enabled = True
                    SetTabPins()
                End If
            Else
                If cb_Occupation_DataChanged.Tag = String.Empty Then
                    'BR11643  name connected with corporate appointed officer 
                    If cOrgRow.IsOccupation_DataChangedNull Then
                        cb_Occupation_DataChanged.Checked = False
                    Else
                        cb_Occupation_DataChanged.Checked = cOrgRow.Occupation_DataChanged
                    End If
                    ChangeAction.SetError(cb_Occupation_DataChanged, String.Empty)
                    SetTabPins()
                End If
            End If
            'restore bloading to the value it had on entry
            bLoading = bLoadingSave
        End If
    End Sub

    Private Sub tb_DefaultOccupation_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tb_DefaultOccupation.TextChanged
        If (bLoading = False) Then
            Setedit()
        End If
    End Sub

    Private Sub tb_OfficerOccupation_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tb_OfficerOccupation.TextChanged
        If (bLoading = False) Then
            Setedit()
        End If
    End Sub

    Private Sub tb_Add1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tb_Premise.TextChanged
        If (bLoading = False) Then
            Setedit()
        End If
    End Sub

    ''' <summary>
    ''' With default authorisation ticked, the default occupation is copied into the officer
    ''' occupation and its check is run directly. The officer field is not being left, so its own
    ''' Validating handler does not fire for this change.
    ''' </summary>
    Private Sub tb_DefaultOccupation_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles tb_DefaultOccupation.Validating
        If bedit Then
            If cb_UseDefaultAuth.Checked Then
                tb_OfficerOccupation.Text = tb_DefaultOccupation.Text
                OfficerOccupationChanges()
            End If
            bedit = False
        End If
    End Sub

    Private Sub tb_Town_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tb_Town.TextChanged
        If (bLoading = False) Then
            Setedit()
        End If
    End Sub

    Private Sub tb_County_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tb_County.TextChanged
        ' Setedit itself ignores calls while bLoading is True, so these handlers need no guard of
        ' their own.
        Setedit()
    End Sub

    Private Sub tb_Postcode_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tb_Postcode.TextChanged
        Setedit()
    End Sub

    Private Sub tb_Add2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tb_Street.TextChanged
        Setedit()
    End Sub

    ''' <summary>
    ''' The EEA-dependent controls follow the new check state on every toggle. The toggle is
    ''' recorded as an isEEA DownloadDifference only in download mode, outside loading or updating,
    ''' and when an officer was found.
    ''' </summary>
    Private Sub cb_WithinTheEEA_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cb_WithinTheEEA.CheckedChanged
        Init_WithinEEAControls(Not (cb_WithinTheEEA.Checked))
        If bLoading = False AndAlso bUpdate = False AndAlso Is_Download AndAlso CHOfficerFound Then
            Dim lstDDiffs As List(Of DownloadDifference)
            Dim dotheFromDB As Boolean = False
            Dim oFDB As New CheckBox
            ' dotheFromDB is True when the relevant record has no key yet: the officer key in PSC
            ' mode, or the PSC key for an additional PSC. It is passed to Set_CHView for the
            ' checkbox's display.
            If _MyMode = Modes.PSC Then
                dotheFromDB = OfficerKey = 0
            ElseIf PSCAdditional Then
                dotheFromDB = PSCKey = 0
            End If

            ' Takes the bound list if present, else the plain list, else a new empty list, so the
            ' Find below always has a list to search.
            If m_bindlstOfficerDDiffs IsNot Nothing Then
                lstDDiffs = m_bindlstOfficerDDiffs.ToList
            ElseIf m_lstOfficerDDiffs IsNot Nothing Then
                lstDDiffs = m_lstOfficerDDiffs
            Else
                lstDDiffs = New List(Of DownloadDifference)
            End If
            General.DownloadView.Set_CHView(cb_WithinTheEEA, Me.ToolTip1, dotheFromDB)
            ' A difference created here records the checkbox's current value against the officer's
            ' stored EEA value.
            Dim ch As DownloadDifference = lstDDiffs.Find(Function(x) x.FieldName = OfficerFields.isEEA.ToString)
            If ch Is Nothing Then
                'need to create one for the dataset
                ch = New DownloadDifference("Officer", OfficerFields.isEEA, cb_WithinTheEEA.Checked.ToString, Me.pOfficer.OfficerIsEEA.ToString, 0)
            End If
            ' A difference already in the bound list is removed and marked Dirty; otherwise it is
            ' added as not Dirty, so a second toggle undoes the first. With no bound list yet, the
            ' difference is added to lstDDiffs and the list is built from it.
            If m_bindlstOfficerDDiffs IsNot Nothing Then
                If m_bindlstOfficerDDiffs.Contains(ch) Then
                    ch.Dirty = True
                    m_bindlstOfficerDDiffs.Remove(ch)

                Else
                    ch.Dirty = False
                    m_bindlstOfficerDDiffs.Add(ch)

                End If
            Else
                If Not lstDDiffs.Contains(ch) Then lstDDiffs.Add(ch)
                PopulateOfficerDDiffBindingList(lstDDiffs)
            End If
            DDiffBindListRefetch()


        End If
    End Sub


    Private Sub rb_RegisteredOfficeAddress_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rb_RegisteredOfficeAddress.Click
        Setedit()
    End Sub

    Private Sub tb_ServiceAdd1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tb_ServiceAdd1.TextChanged
        Setedit()
    End Sub

    ''' <summary>
    ''' Acts only when the record is filed and the field was edited. A forename that differs from
    ''' cOrgRow, ignoring case and surrounding spaces, calls UpdateNameCheck; a matching one
    ''' restores the name checkboxes through ClearNameCheck. The edit flag is cleared even when
    ''' cOrgRow is missing.
    ''' </summary>
    Private Sub tb_Forenames_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles tb_Forenames.Validating
        Dim bchanges As Boolean
        If bFiled AndAlso bedit Then
            'BR12445
            If cOrgRow IsNot Nothing Then
                If cOrgRow.IsForenamesNull Then
                    If tb_Forenames.Text <> String.Empty Then bchanges = True
                Else
                    If Not cOrgRow.Forenames.ToLower.Trim = tb_Forenames.Text.ToLower.Trim Then bchanges = True
                End If
                If bchanges Then
                    UpdateNameCheck()
                Else
                    ClearNameCheck()
                End If
            End If
            bedit = False
        End If
    End Sub

    Private Sub tb_ServiceAdd2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tb_ServiceAdd2.TextChanged
        Setedit()
    End Sub

    Private Sub tb_ServiceTown_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tb_ServiceTown.TextChanged
        Setedit()
    End Sub

    Private Sub tb_ServiceCounty_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tb_ServiceCounty.TextChanged
        Setedit()
    End Sub

    Private Sub tb_ServicePostcode_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tb_ServicePostcode.TextChanged
        Setedit()
    End Sub

    Private Sub rb_OtherAddress_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rb_OtherAddress.Click
        Setedit()
    End Sub

    Private Sub rb_ResidentailAddress_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rb_ResidentailAddress.Click
        Setedit()
    End Sub

    Private Sub lnk_Dob_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnk_Dob.LinkClicked
        ' The picker is captioned with the DOB column's caption and seeded with the current text;
        ' its result replaces the field.
        tb_Dob.Text = General.Helpers.Invoke_DatePicker(_tbl_Person.DOBColumn.Caption, tb_Dob.Text)
    End Sub

    ''' <summary>
    ''' Text that is not a date is accepted only when it equals the empty date mask. Otherwise the
    ''' person tab is selected, an error is shown, and e.Cancel keeps focus in the field. A valid
    ''' date is rewritten in the current culture's short date format.
    ''' </summary>
    Private Sub tb_DOB_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles tb_Dob.Validating
        Dim val As DateTime
        If Not IsDate(tb_Dob.Text) Then
            If tb_Dob.Text <> General.UI.EmptyDateMask Then
                UiLinks.SelectedTab = UiTabPerson
                e.Cancel = True
                ErrorProvider1.SetError(tb_Dob, "Invalid Date")
            End If
        Else
            val = CDate(tb_Dob.Text)
            tb_Dob.Text = val.ToShortDateString()
        End If
    End Sub
    Private Sub tb_DOB_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles tb_Dob.Validated
        ' Validated follows only a Validating that was not cancelled, so the date error can be
        ' cleared here without rechecking.
        ErrorProvider1.SetError(tb_Dob, String.Empty)
    End Sub

    ''' <summary>
    ''' Marks the form as edited only outside loading; each Validating handler that reads bedit
    ''' resets it after running its check.
    ''' </summary>
    Public Sub Setedit()
        If Not bLoading Then
            bedit = True
        End If
    End Sub

#End Region
End Class
