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
        Dim sFile As String = NzString(FilePath, "")
        If sFile = "" OrElse Not IO.File.Exists(sFile) Then
            MessageBox.Show("The share certificate document can't be found.", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        Try
            If Strings.Right(sFile.Trim, 3).ToLower = "zip" Then
                Dim sPass As String = ""
                If NzString(FilePassword, "") <> "" Then
                    sPass = clsEncryptor.DecryptRijndael(FilePassword)
                Else
                    Using dlg As New frmFilePassword
                        If dlg.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
                        sPass = dlg.tb_Password.Text
                    End Using
                End If
                sFile = General.Helpers.ExtractZipFile(sPass, sFile, FileTypes.DOCX)
            End If
            Process.Start(sFile)
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

End Class
