Public Class frmShowWarning

    ''' <summary>
    ''' Setting DialogResult before Close makes ShowDialog return OK. AcceptButton routes Enter here
    ''' too.
    ''' </summary>
    Private Sub bt_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Save.Click
        DialogResult = Windows.Forms.DialogResult.OK
        Close()

    End Sub

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.Icon = My.Resources.Resources.PracticeManager
    End Sub
End Class
