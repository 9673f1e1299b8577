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
            PictureBox1.Image = frmDialogWithDate.IconImage(_ICON)
        End Set
    End Property

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        Me.Icon = My.Resources.PracticeManager

    End Sub

End Class
