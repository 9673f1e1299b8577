Imports ClientManager_BLL

''' <summary>
''' Shows a share certificate already produced. The caller decides what can be changed (the
''' cancelled flag and the notes) and saves them on OK; View Document opens the certificate's file.
''' </summary>
Public Class frmShareCertificateAmend

    ''' <summary>
    ''' The certificate's document.
    ''' </summary>
    Public Property FilePath As String

    ''' <summary>
    ''' The encrypted password of a protected (zipped) document; empty when none was kept.
    ''' </summary>
    Public Property FilePassword As String

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        Me.Icon = My.Resources.PracticeManager

    End Sub

    Private Sub btn_ViewDoc_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_ViewDoc.Click
        frmFilingHistory.OpenDocument(Me, NzString(FilePath, ""), FilePassword, FileTypes.DOCX)
    End Sub

End Class
