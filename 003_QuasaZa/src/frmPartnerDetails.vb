' Collects a username and password and stores them, with the password encrypted, either on one
' user's row or on the module permissions of that user's group, as chosen by the credentials mode
' passed to the constructor. The OK handler checks that both boxes are filled, runs one of the two
' save functions and turns its Boolean result into the dialog result before closing. Each save
' function catches its own exceptions, reports them through the shared fault handler and returns
' False, so the OK handler's catch only sees failures outside them.
Imports System.Data.Common
Imports ClientManager_BLL
Imports DAC_DAL

Public Class frmPartnerDetails

    ''' <summary>
    ''' Set once by the constructor and read by both save functions, directly for the user update
    ''' and as the lookup key for the group.
    ''' </summary>
    Dim m_Usercode As String
    ''' <summary>
    ''' Chooses which save function OK runs; any value other than Own or Group makes OK close as
    ''' Cancel without saving.
    ''' </summary>
    Dim m_UseCredentials As eOpenSpaceCredentials

#Region "Button Handlers"
    Private Sub btn_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Cancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
    Private Sub btn_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_OK.Click
        ' With either box empty, OK does nothing: no result is set and the dialog stays open.
        If String.IsNullOrEmpty(tb_Username.Text) OrElse String.IsNullOrEmpty(tb_Password.Text) Then Exit Sub
        Try
            'Link to either user table or group table and save
            Dim savedOK As Boolean
            Select Case m_UseCredentials
                Case eOpenSpaceCredentials.Own : savedOK = SaveToUser()
                Case eOpenSpaceCredentials.Group : savedOK = SaveToGroup()
                Case Else : savedOK = False
            End Select
            ' A failed save closes as Cancel, the result the caller tests for: nothing was saved.
            If savedOK Then Me.DialogResult = Windows.Forms.DialogResult.OK Else Me.DialogResult = Windows.Forms.DialogResult.Cancel

        Catch ex As Exception
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
            clsFaultAndExceptionManager.ExceptionHandler(ex, 401, False)
        End Try
        Me.Close()
    End Sub
    Private Sub tb_Username_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tb_Username.KeyUp
        ' Enter in the username box moves focus to the password box instead of submitting.
        If e.KeyCode = Keys.Enter Then tb_Password.Focus()
    End Sub
#End Region

#Region "Save Methods"
    Private Function SaveToUser() As Boolean
        ' Starts as False, so any path that does not reach the update, including a failed
        ' encryption, returns False.
        SaveToUser = False
        Try

            Dim sqlCmd As String = "UPDATE [SYS_USER] " & _
                                   "SET [OpenspaceUsername] = @UN, " & _
                                   "[OpenspacePassword] = @PWOLD, " & _
                                   "[encrypted_OS_Password] = @PWNEW " & _
                                   "WHERE [CODE] = @CD"

            'Desired Output is to encrypt the password before saving it in the encrypted_OS_Password column
            Dim newPWEncryp As String = ""
            ' The update runs only when encryption reports success; the plain password column is
            ' written as an empty string and the encrypted text goes to its own column.
            If clsEncryptor.EncryptRijndael(tb_Password.Text, newPWEncryp) Then

                ' Four slots, indexes 0 to 3, one for each placeholder in the statement.
                Dim prmArray(3) As DbParameter
                prmArray(0) = Dac.Parameter("@UN", tb_Username.Text)
                prmArray(1) = Dac.Parameter("@PWOLD", "")
                prmArray(2) = Dac.Parameter("@PWNEW", newPWEncryp)
                prmArray(3) = Dac.Parameter("@CD", m_Usercode)

                Dac.ExecNonQueryParam(sqlCmd, prmArray)
                ' The statement's outcome is not checked, so an unmatched user code still returns
                ' True.
                SaveToUser = True
            End If

        Catch ex As Exception
            SaveToUser = False
            clsFaultAndExceptionManager.ExceptionHandler(ex, 401, False)
        End Try


    End Function
    Private Function SaveToGroup() As Boolean
        SaveToGroup = False
        Try

            Dim sqlCmd As String
            'First get the Group Ref No for the selected user code.
            'This can be found in SYS_UserGroups
            sqlCmd = "SELECT GroupRefNo " & _
                             "FROM SYS_UserGroups AS UG INNER JOIN sys_User AS U ON UG.UserRefNo = U.RefNo " & _
                             " WHERE U.[CODE] = @CD"
            Dim prmArray(0) As DbParameter

            prmArray(0) = Dac.Parameter("@CD", m_Usercode)
            Dim aRow As DataRow = Dac.ExecuteFirstDataRow(sqlCmd, prmArray)

            ' With no row, for example a user in no group, nothing is updated and the function
            ' returns False.
            If Not aRow Is Nothing Then
                Dim lGrpRefNo As Long = GlobalFunctions.NzLong(aRow("GroupRefNo"), 0L)       'Should never be 0
                ' A GroupRefNo of 0 from NzLong is treated as no group and skips the update.
                If lGrpRefNo <> 0 Then
                    'Now we have the GroupRefNo - put the password info in the SYS_ModulePermissions
                    sqlCmd = "UPDATE [SYS_ModulePermissions] " & _
                                           "SET [OpenspaceUsername] = @UN, " & _
                                           "[OpenspacePassword] = @PWOLD, " & _
                                           "[encrypted_OS_password] = @PWNEW " & _
                                           "WHERE [Group_Ref_No] = @GR"

                    'Desired Output is to encrypt the password before saving it in the encrypted_OS_Password column
                    Dim newPWEncryp As String
                    If clsEncryptor.EncryptRijndael(tb_Password.Text, newPWEncryp) Then
                        Dim prmArray1(3) As DbParameter
                        prmArray1(0) = Dac.Parameter("@UN", tb_Username.Text)
                        prmArray1(1) = Dac.Parameter("@PWOLD", "")
                        prmArray1(2) = Dac.Parameter("@PWNEW", newPWEncryp)
                        ' The update matches on the group alone, so every permissions row for that
                        ' group receives the same credentials.
                        prmArray1(3) = Dac.Parameter("@GR", lGrpRefNo)

                        Dac.ExecNonQueryParam(sqlCmd, prmArray1)
                        SaveToGroup = True
                    End If

                End If

            End If

        Catch ex As Exception
            SaveToGroup = False
            clsFaultAndExceptionManager.ExceptionHandler(ex, 401, False)
        End Try

    End Function

#End Region

#Region "Constructors"

    ''' <summary>
    ''' Both values stay fixed for the dialog's lifetime, so the caller picks the target and the
    ''' mode here, before the dialog is shown.
    ''' </summary>
    Public Sub New(ByVal pUserCode As String, ByVal pUseCredentials As eOpenSpaceCredentials)
        InitializeComponent()
        'Here we pass as string because we can have non-int codes in the User Table
        m_Usercode = pUserCode
        m_UseCredentials = pUseCredentials
    End Sub

#End Region

#Region "Events"

    Private Sub lnk_GRP_BRAROZOOpenSpace_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnk_GRP_BRAROZOOpenSpace.LinkClicked
        ' Opens the returned site address with the system's default handler.
        Process.Start(clsOpenspaceManager.GetOpenspaceSiteURL())
    End Sub

    ''' <summary>
    ''' Empty; all setup happens in the constructor.
    ''' </summary>
    Private Sub frmPartnerDetails_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub

#End Region

End Class
