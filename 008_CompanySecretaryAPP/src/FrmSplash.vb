''' <summary>
''' The splash shown while the start carries on: the program's name and version, closed by its
''' timer.
''' </summary>
Public Class FrmSplash

    Private Sub FrmSplash_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lbl_Product.Text = My.Application.Info.ProductName
        lbl_Version.Text = "Version " & My.Application.Info.Version.ToString
        tmr_Close.Enabled = True
    End Sub

    Private Sub tmr_Close_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmr_Close.Tick
        tmr_Close.Enabled = False
        Me.Close()
    End Sub

End Class
