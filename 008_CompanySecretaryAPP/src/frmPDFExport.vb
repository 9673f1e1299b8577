Imports System.IO

''' <summary>
''' Asks where a document is written (file name and folder) and whether it is protected with a
''' password. The callers read tb_Filename, tb_Location, chk_Secure, tb_NewPassword and Secure on OK.
''' </summary>
Public Class frmPDFExport

    Private _FileType As FileTypes = FileTypes.PDF
    Private _FileCount As Integer = 1

    ''' <summary>
    ''' The kind of file written; the file name gets its extension.
    ''' </summary>
    Public Property FileType() As FileTypes
        Get
            Return _FileType
        End Get
        Set(ByVal value As FileTypes)
            _FileType = value
        End Set
    End Property

    ''' <summary>
    ''' How many files the caller writes with these settings. With more than one, each file keeps
    ''' its own name, so only the folder and protection are asked for.
    ''' </summary>
    Public Property FileCount() As Integer
        Get
            Return _FileCount
        End Get
        Set(ByVal value As Integer)
            _FileCount = value
            tb_Filename.Enabled = (value <= 1)
        End Set
    End Property

    ''' <summary>
    ''' True when the document is to be protected with the password given.
    ''' </summary>
    Public ReadOnly Property Secure() As Boolean
        Get
            Return chk_Secure.Checked AndAlso tb_NewPassword.Text <> ""
        End Get
    End Property

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        Me.Icon = My.Resources.PracticeManager

    End Sub

    Private Function Extension() As String
        Return "." & _FileType.ToString.ToLower
    End Function

    Private Sub chk_Secure_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chk_Secure.CheckedChanged
        tb_NewPassword.Enabled = chk_Secure.Checked
        tb_ConfirmPassword.Enabled = chk_Secure.Checked
    End Sub

    Private Sub btn_Browse_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Browse.Click
        Using dlg As New FolderBrowserDialog
            If Directory.Exists(tb_Location.Text) Then dlg.SelectedPath = tb_Location.Text
            If dlg.ShowDialog(Me) = DialogResult.OK Then
                tb_Location.Text = dlg.SelectedPath
            End If
        End Using
    End Sub

    Private Sub OK_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        If tb_Filename.Enabled AndAlso tb_Filename.Text.Trim = "" Then
            MessageBox.Show("Please enter a file name.", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        If tb_Location.Text.Trim = "" Then
            MessageBox.Show("Please choose a location.", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        If chk_Secure.Checked Then
            If tb_NewPassword.Text = "" Then
                MessageBox.Show("Please enter a password.", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            If tb_NewPassword.Text <> tb_ConfirmPassword.Text Then
                MessageBox.Show("The passwords do not match.", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
        End If
        If Not Directory.Exists(tb_Location.Text) Then
            Directory.CreateDirectory(tb_Location.Text)
        End If
        If tb_Filename.Enabled AndAlso Not tb_Filename.Text.Trim.ToLower.EndsWith(Extension()) Then
            tb_Filename.Text = tb_Filename.Text.Trim & Extension()
        End If
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

End Class
