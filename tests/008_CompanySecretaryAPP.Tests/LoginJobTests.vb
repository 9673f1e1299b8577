Imports System.Windows.Forms
Imports ClientManager_BLL
Imports CompanySecretary_APP

''' <summary>
''' The log-in jobs through the program's own forms, on a database made from the shipped schema (the data folder of
''' StartAndDiaryTests). Message boxes the forms show are answered as a user would.
''' </summary>
Public Class LoginJobTests
    Implements IDisposable

    Private ReadOnly m_Data As New StartAndDiaryTests
    Private WithEvents m_Answer As New Timer With {.Interval = 200}
    Private m_Reply As String = "OK"

    Public Sub Dispose() Implements IDisposable.Dispose
        m_Answer.Dispose()
        m_Data.Dispose()
    End Sub

    ''' <summary>Clicks the button of an open message box whose caption is the reply (else its first button).</summary>
    Private Sub m_Answer_Tick(sender As Object, e As EventArgs) Handles m_Answer.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If Not f.GetType().Name.Contains("MessageBox") Then Continue For
            Dim buttons As List(Of Button) = f.Controls.OfType(Of Button).ToList()
            Dim b As Button = If(buttons.FirstOrDefault(Function(x) x.Text.Replace("&", "") = m_Reply), buttons.FirstOrDefault())
            If b IsNot Nothing Then b.PerformClick() Else f.Close()
        Next
    End Sub

    ' J3: a password changed through frmPasswordChange is the one the log-in then takes.
    <Fact>
    Public Sub PasswordChangedThroughTheDialogIsTheOneTheLogInTakes()
        m_Reply = "Yes"
        m_Answer.Start()
        Using f As New frmPasswordChange
            f.User = ClsUser.SystemUser
            f.Show()
            ' The dialog takes each entry as the user leaves its box.
            f.ActiveControl = f.tb_New_Password
            f.tb_New_Password.Text = "Secret1"
            f.ActiveControl = f.tb_Confirm_Password
            f.tb_Confirm_Password.Text = "Secret1"
            f.ActiveControl = f.btn_Add
            f.btn_Add.PerformClick()
        End Using
        Assert.Equal(1, New ClsUser(False).CheckPassword("ADMINISTRATOR", "Secret1"))
        Assert.Equal(0, New ClsUser(False).CheckPassword("ADMINISTRATOR", "wrong"))
    End Sub

    ' J1: FrmUserLogin refuses a wrong password and keeps the dialog open for another try.
    <Fact>
    Public Sub LogInRefusesAWrongPassword()
        ClsUser.SystemUser.ResetPassword("Secret1", True)
        m_Answer.Start()
        Using f As New FrmUserLogin
            f.Show()
            f.txtPassword.Text = "wrong"
            f.bt_Save.PerformClick()
            Assert.Equal(DialogResult.None, f.DialogResult)
            Assert.True(f.Visible)
        End Using
    End Sub

End Class
