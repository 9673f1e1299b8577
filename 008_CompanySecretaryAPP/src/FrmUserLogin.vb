' A login dialog. On load it fills the user drop-down from AssignedToItems, showing each user with
' a lock image and preselecting the last user saved in settings, then opens the update dialog if
' MDIMain has raised its update signal. Picking a locked user disables the login button. On login,
' ClsUser.CheckPassword returns a code: 0 counts a failure, 1 logs in, and 2 forces a password
' change before logging in. A successful login saves the user as the last login, shows the PSC
' guidance unless it was dismissed, and closes with OK; too many failures close the dialog with
' Cancel.
Imports Janus.Windows.GridEX
Imports ClientManager_BLL
Imports System.ServiceModel

Public Class FrmUserLogin

    ''' <summary>
    ''' Counts wrong passwords for the life of the form; only result 0 adds to it, so the dialog
    ''' gives up on the fourth wrong password, when the count first exceeds 3.
    ''' </summary>
    Private iInvalidCount As Integer
    Dim dicUserCodeAndPasswords As Dictionary(Of String, String)
    Dim dicUserCodeAndUserDetails As Dictionary(Of String, stUserLogin)
    Private Property m_bPWD As Boolean

    Public Sub Guidence()

        ' A stored value of "2" means the user ticked "don't show again"; any other value,
        ' including the default "0", shows the walkthrough.
        If GetSetting("CM+", "Controls", "PSCWalk", "0") <> "2" Then
            Dim dfUserSetup As frmTextDialogWithDontShowAgain = New frmTextDialogWithDontShowAgain(IO.Path.Combine(Application.StartupPath, "PSCWalk.rtf"))

            ' The walkthrough is shown only when the dialog reports no error message after loading
            ' the rtf file.
            If String.IsNullOrEmpty(dfUserSetup.ErrorMessage) Then
                dfUserSetup.Text = "psc regulation changes 2017"
                dfUserSetup.ShowDialog()
                If dfUserSetup.DontShowAgain Then
                    ' The key to save is chosen from the dialog's title. The title is set to the
                    ' PSC text just above, so the PSCWalk branch is the one that matches unless
                    ' the dialog changes its own Text.
                    Select Case dfUserSetup.Text.ToLower()
                        Case "confirmation statement"
                            SaveSetting("CM+", "Controls", "CSWalk", "2")
                        Case "psc regulation changes 2017"
                            SaveSetting("CM+", "Controls", "PSCWalk", "2")
                    End Select
                End If
            End If
        End If
    End Sub

    Private Sub bt_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Save.Click
        Dim bLogOk As Boolean = False

        Dim objClsUser As New ClsUser(bLogOk)

        objClsUser.PasswordSkip = False

        ' The lock is checked on the trimmed display name. A locked login only shows a message and
        ' does not count as a failed attempt.
        If clsSystemManager.LockExistsForUser(MUser.Text.Trim) = False Then
            Select Case objClsUser.CheckPassword(CType(MUser.Value, String), txtPassword.Text)
                Case 0
                    MessageBox.Show("Incorrect Password.", "User Login", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    iInvalidCount += 1
                Case 1
                    SaveSetting("CM+", "LastLogin", "User", CType(MUser.Value, String))
                    Guidence()
                    TrackFeature("PracticeManager.User.Login")
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                    MDIMain.Delay(10000)
                    Me.Close()
                Case 2
                    ' The password change dialog runs after the user's details are loaded, and the
                    ' login then completes the same way as result 1, however that dialog was
                    ' closed.
                    ClsUser.SetDetails(CType(MUser.Value, String))
                    Dim pwdChange As frmPasswordChange = New frmPasswordChange
                    pwdChange.User = ClsUser.SystemUser

                    pwdChange.ShowDialog()
                    pwdChange.Dispose()
                    SaveSetting("CM+", "LastLogin", "User", CType(MUser.Value, String))
                    Guidence()
                    TrackFeature("PracticeManager.User.Login")
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                    MDIMain.Delay(10000)
                    Me.Close()
            End Select
            If iInvalidCount > 3 Then
                MessageBox.Show("Too Many Attempts!", "User Login", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
                ' Waits for MDIMain's update worker before closing with Cancel.
                MDIMain.WaitForUpdateWorker()
                Me.Close()
            End If

        Else
            MsgBox("This login is in use.", MsgBoxStyle.Information, "Practice Manager")
        End If
    End Sub

    Sub PopulateAssignedTOList()
        Try
            'To save object call if list is already loaded.
            AssignedToItems.Refresh()

            dicUserCodeAndPasswords = New Dictionary(Of String, String)
            dicUserCodeAndUserDetails = New Dictionary(Of String, stUserLogin)

            dicUserCodeAndPasswords = clsSystemManager.DictionaryOfUserCodesAndPasswords()
            dicUserCodeAndUserDetails = clsSystemManager.DictionaryOfUserCodesAndUserDetails()
            '--------------------------------------------------------
            'Last Assigned To 
            '--------------------------------------------------------
            Dim lastUser As String = GetSetting("CM+", "LastLogin", "User", "")

            Dim lastUserIndex As Integer, Ct As Integer
            MUser.DropDownList.ClearItems()
            For Each assignedTo As AssignedToItem In AssignedToItems.PopulatedList
                ' CInt(True) is -1 in VB, so Math.Abs maps a locked user to image 1 and an
                ' unlocked user to image 0 of il_Login.
                MUser.DropDownList.AddItem(New Object() {il_Login.Images(Math.Abs(CInt(clsSystemManager.LockExistsForUser(assignedTo.Name)))), assignedTo.Code, assignedTo.Name})
                If lastUser <> "" Then
                    If lastUser = assignedTo.Code Then
                        ' Ct counts rows in the order they are added, so it matches the drop-down
                        ' index. If nothing matches, lastUserIndex stays 0 and the first user is
                        ' selected.
                        lastUserIndex = Ct
                    End If
                End If
                Ct += 1
            Next
            MUser.DropDownList.AutoSizeColumns()
            MUser.ValueMember = "Code"
            MUser.DisplayMember = "Name"
            ' The selection is set only when the list has entries, so an empty list never gets
            ' index 0.
            If AssignedToItems.PopulatedList.Count > 0 Then MUser.SelectedIndex = lastUserIndex
        Catch ex As Exception
            ' Any failure while filling the list shows the full exception text, leaving the
            ' drop-down as far as it got.
            MsgBox(ex.ToString)
        End Try
    End Sub

    Private Sub FrmUserLogin_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        PopulateAssignedTOList()

        If MDIMain.m_UpdateSignal Then
            If MDIMain.frmShowUpdateDialog Is Nothing Then
                MDIMain.frmShowUpdateDialog = New frmUpdateDialog
            End If
            If MDIMain.m_ISetTheUpdateSignal Then
                ' UpgradeFlag is 0 when this instance raised the update signal and 1 otherwise.
                MDIMain.frmShowUpdateDialog.UpgradeFlag = 0
            Else
                MDIMain.frmShowUpdateDialog.UpgradeFlag = 1
            End If
            MDIMain.frmShowUpdateDialog.ShowDialog()
        End If
    End Sub

    Private Sub MUser_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MUser.TextChanged
        ' MUser.Text is the display name, which is what the lock check uses, so a locked user
        ' cannot press login.
        If (clsSystemManager.LockExistsForUser(MUser.Text) = True) Then
            bt_Save.Enabled = False
        Else
            bt_Save.Enabled = True
        End If
    End Sub


    Public Sub New()
        InitializeComponent()
        Me.Icon = My.Resources.PracticeManager
    End Sub

    Private Sub MUser_ValueChanged(sender As Object, e As EventArgs) Handles MUser.ValueChanged
        ' Returns early when nothing is selected, since calling ToString on Nothing would throw.
        If MUser.Value Is Nothing Then Exit Sub
        Dim sUserCode As stUserLogin = Nothing
        dicUserCodeAndUserDetails.TryGetValue(MUser.Value.ToString().Trim, sUserCode)
    End Sub
End Class
