''' <summary>
''' The plain master form: the header, title and status strip of frm_Master_Parent with the file
''' menu hidden, and no split below.
''' </summary>
Public Class frm_Master_Basic

    Public Overridable Sub frm_Master_Basic_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.MenuStrip1.Visible = False
        Me.Split_Header.Panel1Collapsed = True

    End Sub

End Class
