''' <summary>
''' Hosts a registration control: loading centres the form and calls its init, and closing calls
''' Closeinit before disposing it, pairing each init with one cleanup.
''' </summary>
Public Class FrmReg

    Private Sub bt_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Close.Click
        Me.Close()
    End Sub

    Private Sub FrmReg_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        AxRegControl1.Closeinit()
        AxRegControl1.Dispose()
    End Sub

    Private Sub FrmReg_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.CenterToScreen()
        AxRegControl1.init()
    End Sub
    Public Sub New()
        InitializeComponent()
        Me.Icon = My.Resources.Resources.PracticeManager
    End Sub
End Class
