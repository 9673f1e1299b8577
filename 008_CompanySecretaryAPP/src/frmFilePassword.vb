''' <summary>
''' Asks for the password of a protected document; the caller reads tb_Password on OK.
''' </summary>
Public Class frmFilePassword

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        Me.Icon = My.Resources.PracticeManager

    End Sub

End Class
