''' <summary>
''' A dialog that opens a file picker as soon as it is shown and loads the chosen file into the rich
''' text box as plain text. OK and Cancel close it with the matching result.
''' </summary>
Public Class TestRTBDialog

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub btn_ReadJSONFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ReadJSONFile.Click

        Dim ofd As New OpenFileDialog
        Try

        ' The picker's starting folder comes from the stored setting under "CM+", "Paths", "JSON".
        Dim Path_RetrieveFile As String = GetSetting("CM+", "Paths", "JSON", "")

        ofd.InitialDirectory = Path_RetrieveFile

        If ofd.ShowDialog() = Windows.Forms.DialogResult.OK Then

            Dim Filename As String = ofd.FileName

            Dim rtbData As New TestRTBDialog

            ' Any read error is caught below and shown in a message box.
            rtbFile.LoadFile(Filename, RichTextBoxStreamType.PlainText)

        End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            ' The picker is disposed whether the load succeeded or failed.
            ofd.Dispose()
        End Try

    End Sub

    Private Sub TestRTBDialog_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Reusing the button handler means the picker opens without a click.
        btn_ReadJSONFile_Click(sender, e)
    End Sub
End Class
