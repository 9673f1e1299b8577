''' <summary>
''' Yes / No / Remind question about filing a change: Yes files, No does not, Remind
''' (DialogResult Ignore) leaves it for later. Callers rename and move the buttons.
''' </summary>
Public Class frmCoSecFilingDialog
    Private _ICON As MessageBoxIcon

    Public Property Caption() As String
        Get
            Return lbl_Caption.Text
        End Get
        Set(ByVal value As String)
            lbl_Caption.Text = value
        End Set
    End Property

    Public Property messageIcon() As System.Windows.Forms.MessageBoxIcon
        Get
            Return _ICON
        End Get
        Set(ByVal value As System.Windows.Forms.MessageBoxIcon)
            _ICON = value
            Select Case _ICON
                Case MessageBoxIcon.Exclamation
                    PictureBox1.Image = System.Drawing.SystemIcons.Exclamation.ToBitmap()
                Case MessageBoxIcon.Information
                    PictureBox1.Image = System.Drawing.SystemIcons.Asterisk.ToBitmap()
                Case MessageBoxIcon.Error
                    PictureBox1.Image = System.Drawing.SystemIcons.Error.ToBitmap()
                Case MessageBoxIcon.Question
                    PictureBox1.Image = System.Drawing.SystemIcons.Question.ToBitmap()
                Case Else
                    PictureBox1.Image = System.Drawing.SystemIcons.Warning.ToBitmap()
            End Select
        End Set
    End Property

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        Me.Icon = My.Resources.PracticeManager

    End Sub

End Class
