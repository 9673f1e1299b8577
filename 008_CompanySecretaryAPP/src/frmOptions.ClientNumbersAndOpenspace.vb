' Handlers for an options form. Client-code seed boxes and their format text boxes keep each other
' in step, and the prefix, custom and suffix boxes are forced to upper case. A presenter record
' can be filled from its controls and compared with a reference copy. A group credentials panel is
' switched on or off, filled from the selected security group, and tested, with the test button
' locked after three attempts that have not succeeded. Other buttons run an update check, open
' dialogs and reset VAT Filer tokens.
Imports ClientManager_BLL
Imports ClientManager_BLL.clsOptionsManager

Partial Public Class frmOptions
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' SetUpBRAROZODisplay fills the credential boxes from this group's module permissions when
    ''' group credentials are in use.
    ''' </summary>
    Private SelectedSecGroup As New ClientManager_BLL.clsGroup
    Private SelectedClientCodes As New ClientManager_BLL.ClientCodes
    Private m_PresenterBLL As New Presenter_BLL
    Private m_Loading As Boolean = False
    Private m_Changing As Boolean = False
    Private m_Manual As Boolean = False
    ''' <summary>
    ''' Counts credential tests run with both boxes filled. It is reset to zero only by a successful
    ''' test, and at three or more a failed test locks the test button.
    ''' </summary>
    Private m_TestCredCount As Long = 0

    ''' <summary>
    ''' UpdateSystemPanelDisplay copies this flag to the PDF link check box.
    ''' </summary>
    Private m_PDFlinking As Boolean = False
    Private m_OrgPDFLinking As Boolean = False

    Private Sub Btn_CheckNow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_CheckNow.Click
        ' The time is saved under CM+\Controls\LastChecked in the per-user VB settings store. Now
        ' is read twice, so the label and the stored value can differ slightly.
        SaveSetting("CM+", "Controls", "LastChecked", CStr(Now))
        lblChecked.Text = "Last checked : " & CStr(Now)
        ' RunWorkerAsync throws InvalidOperationException while the worker is still running, so a
        ' second click during a check only updates the timestamp.
        If Not MDIMain.UpdateCheck.IsBusy Then MDIMain.UpdateCheck.RunWorkerAsync()
    End Sub
    Private Sub nud_Client_i_Seed_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles nud_Client_i_Seed.ValueChanged
        ' m_Changing stops this handler from running again while the format text is rewritten.
        If m_Changing = False Then
            m_Changing = True
            ' The current format text and the new seed value are passed in, and the result
            ' replaces the format text. For example, if the seed becomes 42, the call receives the
            ' existing text and "42".
            tb_Client_i_SeedFormat.Text = ClientCodeNumberFormat(tb_Client_i_SeedFormat.Text, CStr(nud_Client_i_Seed.Value))
            m_Changing = False
        End If
    End Sub
    Private Sub nud_Client_b_Seed_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles nud_Client_b_Seed.ValueChanged
        If m_Changing = False Then
            m_Changing = True
            ' Same rewrite as the individual seed, for the business seed and its format box.
            tb_Client_b_SeedFormat.Text = ClientCodeNumberFormat(tb_Client_b_SeedFormat.Text, CStr(nud_Client_b_Seed.Value))
            m_Changing = False
        End If
    End Sub
    Private Sub tb_Client_b_SeedFormat_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tb_Client_b_SeedFormat.Leave
        ' A parsed value that differs from the current one raises ValueChanged, which rewrites
        ' this text box through ClientCodeNumberFormat.
        SetSeedFromText(nud_Client_b_Seed, tb_Client_b_SeedFormat.Text)
    End Sub
    Private Sub tb_Client_i_SeedFormat_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tb_Client_i_SeedFormat.Leave
        SetSeedFromText(nud_Client_i_Seed, tb_Client_i_SeedFormat.Text)
    End Sub
    Private Sub SetSeedFromText(ByVal nudSeed As NumericUpDown, ByVal sText As String)
        ' CLng throws on text that is not numeric. Setting Value outside the control's Minimum and
        ' Maximum throws ArgumentOutOfRangeException. Either leaves the seed as it was.
        Try
            ' CLng rounds fractions to the nearest even whole number, so "12.5" sets the seed to
            ' 12 and "13.5" sets it to 14.
            nudSeed.Value = CLng(sText)
        Catch ex As InvalidCastException
        Catch ex As OverflowException
        Catch ex As ArgumentOutOfRangeException
        End Try
    End Sub

    ''' <summary>
    ''' Copies the presenter and agency fields from the form into m_Presenter. PresenterDirty
    ''' compares m_Presenter, so it reflects the screen only after this has run.
    ''' </summary>
    Private Sub FormToPresenter()
        With m_Presenter
            .PresenterID = tb_SUB_CH_Username.Text
            .AuthCode = tb_SUB_CH_Password.Text
            .CH_Email = tb_SUB_CH_Email.Text
            .HMRCUserName = tb_SUB_HMRC_Username.Text
            .HMRCPassword = tb_SUB_HMRC_Password.Text
            .DefaultPresenter = cb_SUB_IncludePresenter.Checked
            .SAAgencyRef = tb_SAAgencyRef.Text
            .CTAgencyRef = tb_CTAgencyRef.Text
            .PAYEAgencyRef = tb_PAYEAgencyRef.Text
        End With
    End Sub
    ''' <summary>
    ''' Returns True when any of the nine fields copied by FormToPresenter differs from
    ''' m_OPresenter. The ElseIf chain stops at the first difference.
    ''' </summary>
    Private Function PresenterDirty() As Boolean
        Dim lReturn As Boolean = False

        With m_Presenter
            If .PresenterID <> m_OPresenter.PresenterID Then
                lReturn = True
            ElseIf .AuthCode <> m_OPresenter.AuthCode Then
                lReturn = True
            ElseIf .CH_Email <> m_OPresenter.CH_Email Then
                lReturn = True
            ElseIf .HMRCUserName <> m_OPresenter.HMRCUserName Then
                lReturn = True
            ElseIf .HMRCPassword <> m_OPresenter.HMRCPassword Then
                lReturn = True
            ElseIf .DefaultPresenter <> m_OPresenter.DefaultPresenter Then
                lReturn = True
            ElseIf .SAAgencyRef <> m_OPresenter.SAAgencyRef Then
                lReturn = True
            ElseIf .CTAgencyRef <> m_OPresenter.CTAgencyRef Then
                lReturn = True
            ElseIf .PAYEAgencyRef <> m_OPresenter.PAYEAgencyRef Then
                lReturn = True
            End If
        End With

        Return lReturn
    End Function
    Private Sub btn_Paths_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Paths.Click
        Dim frm As New FrmDialog
        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here
        ' explicitly.
        frm.ShowDialog()
        frm.Dispose()
    End Sub
    Private Sub tb_Client_i_Prefix_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tb_Client_i_Prefix.TextChanged
        ' Assigning Text inside TextChanged raises TextChanged again. m_Manual makes that nested
        ' call do nothing, and it is shared by all six prefix, custom and suffix handlers.
        If m_Manual = False Then
            m_Manual = True
            tb_Client_i_Prefix.Text = tb_Client_i_Prefix.Text.ToUpper
            ' Assigning Text moves the caret to the start, so it is put back at the end to let
            ' typing continue.
            tb_Client_i_Prefix.SelectionStart = tb_Client_i_Prefix.TextLength
            m_Manual = False
        End If
    End Sub
    Private Sub tb_Client_b_Prefix_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tb_Client_b_Prefix.TextChanged
        If m_Manual = False Then
            m_Manual = True
            tb_Client_b_Prefix.Text = tb_Client_b_Prefix.Text.ToUpper
            tb_Client_b_Prefix.SelectionStart = tb_Client_b_Prefix.TextLength
            m_Manual = False
        End If
    End Sub
    Private Sub tb_Client_i_Custom_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tb_Client_i_Custom.TextChanged
        If m_Manual = False Then
            m_Manual = True
            tb_Client_i_Custom.Text = tb_Client_i_Custom.Text.ToUpper
            tb_Client_i_Custom.SelectionStart = tb_Client_i_Custom.TextLength
            m_Manual = False
        End If
    End Sub
    Private Sub tb_Client_b_Custom_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tb_Client_b_Custom.TextChanged
        If m_Manual = False Then
            m_Manual = True
            tb_Client_b_Custom.Text = tb_Client_b_Custom.Text.ToUpper
            tb_Client_b_Custom.SelectionStart = tb_Client_b_Custom.TextLength
            m_Manual = False
        End If
    End Sub
    Private Sub tb_Client_i_Suffix_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tb_Client_i_Suffix.TextChanged
        If m_Manual = False Then
            m_Manual = True
            tb_Client_i_Suffix.Text = tb_Client_i_Suffix.Text.ToUpper
            tb_Client_i_Suffix.SelectionStart = tb_Client_i_Suffix.TextLength
            m_Manual = False
        End If
    End Sub
    Private Sub tb_Client_b_Suffix_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tb_Client_b_Suffix.TextChanged
        If m_Manual = False Then
            m_Manual = True
            tb_Client_b_Suffix.Text = tb_Client_b_Suffix.Text.ToUpper
            tb_Client_b_Suffix.SelectionStart = tb_Client_b_Suffix.TextLength
            m_Manual = False
        End If
    End Sub

    Private Sub btn_SubbmissionNumber_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_SubbmissionNumber.Click
        Dim frmReset As New frm_ResetSubmissionNo
        ' Shown modeless: this handler returns at once, and the reset form runs alongside the
        ' options form.
        frmReset.Show()
    End Sub

#Region "BRAROZO Openspace"
    ''' <summary>
    ''' Unticking the permission disables the credentials group and clears its boxes. Ticking it
    ''' fills the boxes only when group credentials are selected.
    ''' </summary>
    Private Sub cb_GRP_CanUseBrarozoOpenspace_Click(sender As Object, e As EventArgs) Handles cb_GRP_CanUseBrarozoOpenspace.Click
        If cb_GRP_CanUseBrarozoOpenspace.Checked Then
            grp_GRP_Credentials.Enabled = True
            If cb_GRP_UseGroup.Checked Then
                SetUpBRAROZODisplay(True)
            Else
                SetUpBRAROZODisplay(False)
            End If
        Else
            grp_GRP_Credentials.Enabled = False
            SetUpBRAROZODisplay(False)
        End If
    End Sub
    Private Sub cb_GRP_UseGroup_Click(sender As Object, e As EventArgs) Handles cb_GRP_UseGroup.Click
        SetUpBRAROZODisplay(cb_GRP_UseGroup.Checked)
    End Sub
    Private Sub cb_GRP_UseUser_Click(sender As Object, e As EventArgs) Handles cb_GRP_UseUser.Click
        ' UseUser is read as the opposite of UseGroup, so choosing user credentials disables and
        ' clears the group boxes.
        SetUpBRAROZODisplay(Not cb_GRP_UseUser.Checked)
    End Sub
    Private Sub SetUpBRAROZODisplay(pFlag As Boolean)
        tb_GRP_OSUsername.Enabled = pFlag
        tb_GRP_OSPassword.Enabled = pFlag
        lbl_GRP_OSPassword.Enabled = pFlag
        lbl_GRP_OSUsername.Enabled = pFlag
        btn_TestBRAROZOOpenspace.Enabled = pFlag

        ' Disabled boxes are emptied rather than left holding the group's stored values.
        If pFlag Then
            tb_GRP_OSUsername.Text = SelectedSecGroup.ModulePermissions.OpenSpaceUsername
            tb_GRP_OSPassword.Text = SelectedSecGroup.ModulePermissions.OpenSpacePassword
        Else
            tb_GRP_OSUsername.Text = String.Empty
            tb_GRP_OSPassword.Text = String.Empty
        End If
    End Sub
    Private Sub btn_TestBRAROZOOpenspace_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_TestBRAROZOOpenspace.Click
        Dim lMsgShow As Boolean = False
        ' Static, so it persists across clicks. It blocks a second test from starting while one is
        ' in progress, for example through the DoEvents call below.
        Static lTestCheck As Boolean

        If lTestCheck Then Exit Sub
        lTestCheck = True

        ' With either box empty, no test is run and the counter stays as it was. Only error
        ' markers are shown, and the Enter handlers clear them.
        If Not String.IsNullOrEmpty(tb_GRP_OSUsername.Text) AndAlso Not String.IsNullOrEmpty(tb_GRP_OSPassword.Text) Then
            m_TestCredCount += 1
            lbl_TestWarning.Visible = False
            If clsSystemManager.TestOpenspaceCredentials(System.Windows.Forms.Application.ExecutablePath, tb_GRP_OSUsername.Text, tb_GRP_OSPassword.Text, False) Then
                MsgBox("BRAROZO OpenSpace Username and Password are correct.", MsgBoxStyle.Information, "BRAROZO OpenSpace")
                Application.DoEvents()
                m_TestCredCount = 0
            Else
                lMsgShow = True
            End If
        Else
            If String.IsNullOrEmpty(tb_GRP_OSUsername.Text) Then ep_Options.SetError(tb_GRP_OSUsername, "To test BRAROZO OpenSpace credentials a Username is required.")
            If String.IsNullOrEmpty(tb_GRP_OSPassword.Text) Then ep_Options.SetError(tb_GRP_OSPassword, "To test BRAROZO OpenSpace credentials a Password is required.")
        End If

        ' Example: three failed tests take the counter to 1, 2 and 3. The first two leave the
        ' button enabled. The third disables it, moves focus to the username and shows the
        ' warning. A success resets the counter to 0.
        If m_TestCredCount < 3 Then
            btn_TestBRAROZOOpenspace.Enabled = True
        Else
            ' At three or more, the button is disabled only if this click ran a test that failed.
            ' An empty-field click leaves it in its current state.
            If lMsgShow Then
                btn_TestBRAROZOOpenspace.Enabled = False
                tb_GRP_OSUsername.Focus()
                lbl_TestWarning.Visible = True
            End If
        End If

        lTestCheck = False
    End Sub

    Private Sub tb_GRP_OSUsername_Enter(sender As Object, e As EventArgs) Handles tb_GRP_OSUsername.Enter
        ep_Options.SetError(tb_GRP_OSUsername, String.Empty)
    End Sub
    Private Sub tb_GRP_OSPassword_Enter(sender As Object, e As EventArgs) Handles tb_GRP_OSPassword.Enter
        ep_Options.SetError(tb_GRP_OSPassword, String.Empty)
    End Sub
    Private Sub tb_GRP_OSUsername_KeyPress(sender As Object, e As KeyPressEventArgs) Handles tb_GRP_OSUsername.KeyPress
        ' Enter moves focus to the password box instead of reaching the form. Setting Handled also
        ' suppresses the beep.
        If e.KeyChar = ChrW(Keys.Enter) Then
            e.Handled = True
            tb_GRP_OSPassword.Focus()
        End If
    End Sub
    Private Sub tb_GRP_OSPassword_KeyPress(sender As Object, e As KeyPressEventArgs) Handles tb_GRP_OSPassword.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            e.Handled = True
            btn_TestBRAROZOOpenspace.Focus()
        End If
    End Sub
#End Region

    Private Sub UpdateSystemPanelDisplay()
        cb_SYS_PDFLink.Checked = m_PDFlinking
    End Sub

    Private Sub lnk_GRP_BRAROZOOpenSpace_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_GRP_BRAROZOOpenSpace.LinkClicked
        ' The test site opens only when the CM+\Controls\OpenSpaceTestSite setting is "1". A
        ' missing setting defaults to "0", which opens the live site.
        If GetSetting("CM+", "Controls", "OpenSpaceTestSite", "0") = "1" Then
            System.Diagnostics.Process.Start("https://testos.project-aurora.co.uk/")
        Else
            System.Diagnostics.Process.Start("https://irisopenspace.co.uk/")
        End If
    End Sub

    Public Sub New()
        InitializeComponent()
        ' Set after InitializeComponent so it replaces any icon the designer assigned.
        Icon = My.Resources.PracticeManager
    End Sub

    Private Sub btn_Reset_Click(sender As Object, e As EventArgs) Handles btn_Reset.Click
        Dim lResult As MsgBoxResult
        Dim lVATFiler As clsProgramVAT
        Dim lArgs As String
        lResult = MsgBox("Are you sure you would like to reset all VAT Filer tokens?", MsgBoxStyle.YesNo)
        lArgs = "N/A"
        If lResult = vbYes Then
            lVATFiler = New clsProgramVAT
            lArgs = "-clearoauth -nosplash"
            ' Launch returning False is reported as the program not being installed. No other
            ' cause is distinguished.
            If Not lVATFiler.Launch(lArgs) Then
                MsgBox("VAT Filer Exe not installed.", MsgBoxStyle.Information, "PracticeManager")
            Else
                MsgBox("VAT Filer tokens reset done.", MsgBoxStyle.Information, "PracticeManager")
            End If
        End If
    End Sub
End Class
