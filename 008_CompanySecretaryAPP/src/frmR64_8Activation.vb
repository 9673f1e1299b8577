''' <summary>
''' Asks for the authorisation request ID of a 64-8 and, for an activation, the authorisation
''' code HMRC sent to the client. The caller hides the code where it isn't needed.
''' </summary>
Public Class frmR64_8Activation

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        Me.Icon = My.Resources.PracticeManager

    End Sub

    Private Sub OK_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        If tb_AuthorisationRequestID.Text.Trim = "" Then
            MessageBox.Show("Please enter the authorisation request ID.", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        If tb_AuthorisationCode.Visible AndAlso tb_AuthorisationCode.Text.Trim = "" Then
            MessageBox.Show("Please enter the authorisation code.", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

End Class
