Imports ClientManager_BLL

''' <summary>
''' The documents of a company (the Documents tab's list), with the company's registered number
''' and its company secretarial job. A double-click opens a document; the caller shows PDFLinkList
''' again when the dialog closes.
''' </summary>
Public Class frmFilingHistory

    Public Property CompanyRegNoString As String

    Public Property oCosecJob As clsService

    Public Property PDFLinkList() As List(Of ClsPDFItems)
        Get
            Return TryCast(grd_FilingHistory.DataSource, List(Of ClsPDFItems))
        End Get
        Set(ByVal value As List(Of ClsPDFItems))
            grd_FilingHistory.DataSource = value
            grd_FilingHistory.RetrieveStructure()
        End Set
    End Property

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        Me.Icon = My.Resources.PracticeManager

    End Sub

    Private Sub grd_FilingHistory_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grd_FilingHistory.DoubleClick
        If grd_FilingHistory.CurrentRow Is Nothing Then Exit Sub
        Dim oItem As ClsPDFItems = TryCast(grd_FilingHistory.CurrentRow.DataRow, ClsPDFItems)
        If oItem Is Nothing Then Exit Sub
        OpenDocument(Me, NzString(oItem.Path, ""), oItem.DocFilePassword, FileTypes.PDF)
    End Sub

    ''' <summary>
    ''' Opens a stored document. A protected one (zip) is unpacked first with its kept password
    ''' (encrypted), or with the password the user gives.
    ''' </summary>
    Friend Shared Sub OpenDocument(ByVal pOwner As Form, ByVal sFile As String, ByVal sEncryptedPassword As String, ByVal eType As FileTypes)
        If sFile = "" OrElse Not IO.File.Exists(sFile) Then
            MessageBox.Show("The document can't be found.", pOwner.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        Try
            If Strings.Right(sFile.Trim, 3).ToLower = "zip" Then
                Dim sPass As String = ""
                If NzString(sEncryptedPassword, "") <> "" Then
                    sPass = clsEncryptor.DecryptRijndael(sEncryptedPassword)
                Else
                    Using dlg As New frmFilePassword
                        If dlg.ShowDialog(pOwner) <> DialogResult.OK Then Exit Sub
                        sPass = dlg.tb_Password.Text
                    End Using
                End If
                sFile = General.Helpers.ExtractZipFile(sPass, sFile, eType)
            End If
            Process.Start(sFile)
        Catch ex As Exception
            MessageBox.Show(ex.Message, pOwner.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

End Class
