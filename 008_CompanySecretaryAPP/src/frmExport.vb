' Exports staff, client and officer data as CSV files into an existing folder, with a single
' clsExporter writing every file. btn_Export_Click first checks the folder and that at least one
' box is ticked. It then writes the files in a fixed order, records each one the exporter reports
' as saved, and shows that list with any error text. The folder box defaults to a data path stored
' in the registry.
Imports System.IO

''' <summary>
''' The anti-money-laundering export: writes the staff, client and officer CSV files of
''' clsExporter into a chosen folder.
''' </summary>
Public Class frmExport

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        Me.Icon = My.Resources.PracticeManager

    End Sub

    Private Sub frmExport_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The exporter's own default: the data folder.
        If tb_Location.Text = "" Then tb_Location.Text = GetSetting("CM+", "controls", "datapath", "").Trim
    End Sub

    Private Sub btn_Browse_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Browse.Click
        Using dlg As New FolderBrowserDialog
            ' The browser starts at the typed folder only if that folder exists.
            If Directory.Exists(tb_Location.Text) Then dlg.SelectedPath = tb_Location.Text
            If dlg.ShowDialog(Me) = DialogResult.OK Then
                tb_Location.Text = dlg.SelectedPath
            End If
        End Using
    End Sub

    Private Sub btn_Export_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Export.Click
        Dim oExporter As New ClientManager_BLL.clsExporter
        Dim written As New List(Of String)
        ' The folder text is trimmed once, so the existence check and every file path use the same
        ' value.
        Dim sFolder As String = tb_Location.Text.Trim

        If Not Directory.Exists(sFolder) Then
            MessageBox.Show("Please choose an existing folder.", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        If Not (cb_Staff.Checked OrElse cb_Clients.Checked OrElse cb_Officers.Checked) Then
            MessageBox.Show("Please choose what to export.", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor
        Try
            ' SaveOfficers clears the warnings, so the staff file, whose warnings add up, is written
            ' last.
            If cb_Clients.Checked Then
                oExporter.SaveClients(Path.Combine(sFolder, "Clients.csv"), False)
                ' FileSavedBoolean is read straight after each save, before the next save can
                ' change it.
                If oExporter.FileSavedBoolean Then written.Add("Clients.csv")
            End If
            If cb_Officers.Checked Then
                ' The same filed-as text goes to both the officer and the staff exports.
                oExporter.SaveOfficers(Path.Combine(sFolder, "Officers.csv"), True, tb_FiledAs.Text)
                If oExporter.FileSavedBoolean Then written.Add("Officers.csv")
            End If
            If cb_Staff.Checked Then
                oExporter.SavePersonnel(Path.Combine(sFolder, "Staff.csv"), tb_FiledAs.Text)
                If oExporter.FileSavedBoolean Then written.Add("Staff.csv")
            End If
        Catch ex As Exception
            ' On any exception the cursor is reset and no summary is shown, so files written
            ' before the failure are not listed.
            Me.Cursor = Cursors.Default
            MessageBox.Show("The export stopped: " & ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try
        Me.Cursor = Cursors.Default

        Dim msg As String = "Files written to " & sFolder & ":" & vbNewLine & String.Join(vbNewLine, written)
        ' Error text left in the exporter after the last save is appended below the list of files.
        If Not String.IsNullOrEmpty(oExporter.ErrorMessageString) Then msg &= vbNewLine & vbNewLine & oExporter.ErrorMessageString
        MessageBox.Show(msg, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub btn_Close_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Close.Click
        Me.Close()
    End Sub

End Class
