' A Windows form for changing a user's password, or for an administrator resetting one. Whenever a
' text box loses focus, TextToVar copies all three boxes into private fields. The Add button then
' checks the current password (unless AdminReset is set), compares the new and confirm values,
' asks for confirmation and calls ResetPassword on the user. AdminReset must be set before the
' form loads, because Load uses it to hide the current-password row and lay out the controls.
Imports ClientManager_BLL

Public Class frmPasswordChange

    ''' <summary>
    ''' The user being changed; if it is still Nothing when Add is clicked, btn_Add_Click falls back
    ''' to ClsUser.SystemUser.
    ''' </summary>
    Private m_User As clsSystemUser = Nothing
    ''' <summary>
    ''' The three fields below are copies of the text boxes, refreshed only by TextToVar; they hold
    ''' "" rather than Nothing when a box is empty.
    ''' </summary>
    Private m_Password As String = String.Empty
    Private m_ConfirmPassword As String = String.Empty
    Private m_ReEnterCurrentPassword As String = String.Empty
    ''' <summary>
    ''' When True, the current password is neither shown nor checked, and the flag is passed on to
    ''' ResetPassword.
    ''' </summary>
    Private m_bAdminReset As Boolean = False

    Public Property User() As clsSystemUser
        Get
            Return Me.m_User
        End Get
        Set(ByVal _value As clsSystemUser)
            Me.m_User = _value
        End Set
    End Property

    Public Property AdminReset() As Boolean
        Get
            Return Me.m_bAdminReset
        End Get
        Set(ByVal _value As Boolean)
            Me.m_bAdminReset = _value
        End Set
    End Property

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.Icon = My.Resources.PracticeManager
    End Sub

    Private Sub tb_ReEnterCurrentPassword_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tb_ReEnterCurrentPassword.Leave
        TextToVar()
    End Sub

    Private Sub tb_Confirm_Password_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tb_Confirm_Password.Leave
        TextToVar()
    End Sub

    Private Sub tb_New_Password_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tb_New_Password.Leave
        TextToVar()
    End Sub

    ''' <summary>
    ''' Refreshes all three copies from whichever box fired Leave, so one event keeps every field in
    ''' step with the form.
    ''' </summary>
    Private Sub TextToVar()
        If Not String.IsNullOrEmpty(Me.tb_New_Password.Text) Then
            Me.m_Password = Me.tb_New_Password.Text
        Else
            Me.m_Password = ""
        End If

        If Not String.IsNullOrEmpty(Me.tb_Confirm_Password.Text) Then
            Me.m_ConfirmPassword = Me.tb_Confirm_Password.Text
        Else
            Me.m_ConfirmPassword = ""
        End If

        If Not String.IsNullOrEmpty(Me.tb_ReEnterCurrentPassword.Text) Then
            Me.m_ReEnterCurrentPassword = Me.tb_ReEnterCurrentPassword.Text
        Else
            Me.m_ReEnterCurrentPassword = ""
        End If
    End Sub

    Private Sub btn_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Close.Click
        ' ClearResetPassword is called only when a user has been assigned; closing never changes
        ' the password itself.
        If Me.User IsNot Nothing Then
            Me.User.ClearResetPassword()
        End If

        Me.Close()
    End Sub

    Private Sub btn_Add_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Add.Click

        If Me.User Is Nothing Then
            Me.User = ClsUser.SystemUser
        End If

        ' In normal mode the typed current password must validate first; on failure the method
        ' returns before the user is changed.
        If Not Me.AdminReset Then
            If Not Me.User.ValidatePassword(Me.m_ReEnterCurrentPassword) Then
                MessageBox.Show("Your password did not match the existing value. Please re-enter your existing password before resetting to your new one.", "Password Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
        End If

        ConfirmPassword()
    End Sub

    Private Sub ConfirmPassword()
        Dim bDebug As Boolean = False

        ' String.Equals is ordinal and case-sensitive, so "Abc" and "abc" differ, while two empty
        ' boxes ("" and "") count as a match.
        If Me.m_ConfirmPassword.Equals(Me.m_Password) Then
            If MsgBox("Change the password for " & Me.m_User.Name & "." & vbNewLine & "Are you sure?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Password Change") = MsgBoxResult.Yes Then
                ' DebugFlag is set to False before every reset made here.
                Me.m_User.DebugFlag = bDebug
                Me.m_User.ResetPassword(Me.m_Password, Me.m_bAdminReset)

                MsgBox("Password for " + Me.m_User.Name + " has been changed.", MsgBoxStyle.Information Or MsgBoxStyle.OkOnly, "Password Change")

                ' The form closes only after a confirmed change; answering No leaves it open with
                ' the typed values kept.
                Me.Close()
            End If
        Else
            MsgBox("Passwords do not match.", MsgBoxStyle.Information Or MsgBoxStyle.OkOnly, "Password Change")
            ' Focus returns to the new-password box so both values can be re-entered.
            Me.tb_New_Password.Focus()
        End If
    End Sub

    Private Sub frmPasswordChange_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Me.AdminReset Then
            Me.lbl_ReEnterPassword.Visible = False
            Me.tb_ReEnterCurrentPassword.Visible = False

            SetAdminResetLoc()
        Else
            Me.lbl_ReEnterPassword.Visible = True
            Me.tb_ReEnterCurrentPassword.Visible = True

            SetDefaultLoc()
        End If
    End Sub

    ''' <summary>
    ''' Normal layout stacks three rows at y 29, 68 and 106, with the form 248 high.
    ''' </summary>
    Private Sub SetDefaultLoc()
        Dim locReEnterPassword As New Point(206, 29)
        Dim locNewPassword As New Point(206, 68)
        Dim locConfirmPassword As New Point(206, 106)
        Dim locReEnterPasswordLabel As New Point(34, 32)
        Dim locNewPasswordLabel As New Point(92, 71)
        Dim locConfirmPasswordLabel As New Point(40, 106)

        Me.tb_ReEnterCurrentPassword.Location = locReEnterPassword
        Me.tb_New_Password.Location = locNewPassword
        Me.tb_Confirm_Password.Location = locConfirmPassword

        Me.lbl_ReEnterPassword.Location = locReEnterPasswordLabel
        Me.lbl_NewPassword.Location = locNewPasswordLabel
        Me.lbl_ConfirmPassword.Location = locConfirmPasswordLabel

        Me.Height = 248
        Me.Width = 526
    End Sub

    ''' <summary>
    ''' Moves new and confirm up into the first two rows (y 29 and 68) and cuts the height from 248
    ''' to 190, closing the gap left by the hidden current-password row.
    ''' </summary>
    Private Sub SetAdminResetLoc()
        Dim locNewPassword As New Point(206, 29)
        Dim locConfirmPassword As New Point(206, 68)
        Dim locNewPasswordLabel As New Point(92, 32)
        Dim locConfirmPasswordLabel As New Point(40, 71)

        Me.tb_New_Password.Location = locNewPassword
        Me.tb_Confirm_Password.Location = locConfirmPassword

        Me.lbl_NewPassword.Location = locNewPasswordLabel
        Me.lbl_ConfirmPassword.Location = locConfirmPasswordLabel

        Me.Height = 190
        Me.Width = 526
    End Sub

End Class
