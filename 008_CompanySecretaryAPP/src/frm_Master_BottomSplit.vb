Public Class frm_Master_BottomSplit

    ''' <summary>
    ''' Hides the file menu and collapses its header panel, so only the title shows.
    ''' </summary>
    Public Overridable Sub frm_Master_BottomSplit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.MenuStrip1.Visible = False
        Me.Split_Header.Panel1Collapsed = True

    End Sub

End Class
