''' <summary>
''' Asked for a PSC register row that is a statement: Retry adds a PSC, Yes records the
''' withdrawal of the statement, Cancel does nothing.
''' </summary>
Public Class frmPSCDialog

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        Me.Icon = My.Resources.PracticeManager
        PictureBox1.Image = System.Drawing.SystemIcons.Question.ToBitmap()

    End Sub

End Class
