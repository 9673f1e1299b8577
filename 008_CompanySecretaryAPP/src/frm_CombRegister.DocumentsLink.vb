' Handles link clicks in the documents grid of the combined register form, acting by column key. A
' "path" click opens the row's file. Zip archives are first unpacked with a password, taken from
' the row's stored encrypted value or asked for in a dialog. The extracted PDF is then launched,
' and its path and last write time are recorded in m_dicFilesGDPR. An "openspace" click wraps the
' row's file in a one-item batch, pushes it to Openspace and refreshes the grid, or calls
' ShowOpenspaceunregsitered when PMShowOpenspace is false.
Imports System.IO
Imports System.ServiceModel
Imports ClientManager_BLL.clsBackgroundProcessController
Imports CompanySecretary_APP.General
Imports System.Data.SqlClient
Imports ClientManager_BLL.clsRegister
Imports ClientManager_BLL.eNetworkAdminType
Imports ClientManager_BLL.EnumShareTrustee
Imports Janus.Windows.GridEX
Imports Janus.Windows.UI.StateBar
Imports Janus.Windows.UI.CommandBars
Imports Janus.Windows.UI.Tab
Imports ClientManager_BLL
Imports ClientManager_DAL

Partial Public Class frm_CombRegister
    Inherits Form

    Private Sub GrdDocuments_LinkClicked(sender As Object, e As ColumnActionEventArgs) Handles GrdDocuments.LinkClicked

        Dim m_ZipFilePassword As String

        ' Keys are lowercased before matching, so a column keyed "Path" reaches the first case;
        ' clicks on any other column do nothing.
        Select Case e.Column.Key.ToLower

            Case "path"                     'Open Document
                ' If the file is not found, the click is silently ignored.
                If IO.File.Exists(sender.GetValue(e.Column.Key)) Then

                    ' A file counts as a zip by its last three characters after trimming, with
                    ' case ignored, so "report.ZIP" is treated as an archive.
                    If Strings.Right(sender.GetValue(e.Column.Key).Trim, 3).ToLower = "zip" Then


                        Dim zipFilename As String = sender.GetValue(e.Column.Key)

                        ' The dialog appears only when the password cell holds Nothing; otherwise
                        ' the stored value is decrypted and used directly.
                        If GrdDocuments.CurrentRow.Cells("DocFilePassword").Value IsNot Nothing Then
                            m_ZipFilePassword = clsEncryptor.DecryptRijndael(GrdDocuments.CurrentRow.Cells("DocFilePassword").Value)
                        Else
                            Dim tmpForm As New frmFilePassword
                            ' If the dialog is cancelled, the document is not opened.
                            If tmpForm.ShowDialog() = DialogResult.OK Then
                                m_ZipFilePassword = tmpForm.tb_Password.Text
                            Else
                                tmpForm.Dispose()
                                Exit Sub
                            End If
                            tmpForm.Dispose()
                        End If


                        Try
                            ' zipFilename is replaced by the path the helper returns, so the
                            ' extracted file, not the archive, is the one launched and recorded.
                            zipFilename = General.Helpers.ExtractZipFile(m_ZipFilePassword, zipFilename, FileTypes.PDF)
                            Process.Start(zipFilename)

                            ' The ContainsKey check keeps the first recorded write time when a
                            ' document is opened again, since Add throws on a duplicate key.
                            If Not m_dicFilesGDPR.ContainsKey(zipFilename) Then _
                                m_dicFilesGDPR.Add(zipFilename, IO.File.GetLastWriteTime(zipFilename))


                        Catch ex As Exception
                            ' Any failure in extraction, launch or recording is shown to the user
                            ' and not rethrown.
                            MessageBox.Show(ex.Message)
                        End Try


                    Else

                        ' A document no program here opens (Mono's shell: "Access denied") is told, as for an extracted zip.
                        Try
                            Process.Start(sender.GetValue(e.Column.Key))
                        Catch ex As System.ComponentModel.Win32Exception
                            MessageBox.Show(ex.Message)
                        End Try

                    End If

                End If


            Case "openspace"        'Re-push the document to open space
                'Push the document to open space


                If PMShowOpenspace Then

                    ' An empty path skips both the push and the grid refresh.
                    If Not String.IsNullOrEmpty(GrdDocuments.CurrentRow.Cells("Path").Value.ToString()) Then

                        Dim folder As New List(Of clsOpenspaceBatchItem)
                        Dim batchFile As clsOpenspaceBatchItem
                        Dim sBatchFile As String = String.Empty
                        ' Despite its name, ext holds the full path, which is also passed to the
                        ' batch item.
                        Dim ext As String = GrdDocuments.CurrentRow.Cells("Path").Value.ToString()
                        ' Takes the text after the last backslash, so "C:\Docs\a.docx" gives
                        ' "a.docx"; with no backslash, LastIndexOf returns -1 and the whole path
                        ' is kept.
                        Dim documentName = ext.Substring(ext.LastIndexOf("\") + 1)
                        Dim convert As Boolean = False
                        ' The check ignores case, so "a.PDF" skips conversion as "a.pdf" does.
                        If Not ext.EndsWith(".pdf", StringComparison.OrdinalIgnoreCase) Then
                            convert = True
                        End If

                        batchFile = New clsOpenspaceBatchItem(7, General_SelectedClient.RepID, documentName, ext, ClsUser.sUserCode)

                        folder.Add(batchFile)
                        batchFile = Nothing

                        If Not folder Is Nothing Then

                            If folder.Count > 0 Then
                                ' The batch file path returned here is handed to PushToOpenSpace
                                ' together with the executable path and the convert flag.
                                sBatchFile = clsSystemManager.CreateOpenspaceBatchFile(folder)
                                clsSystemManager.PushToOpenSpace(Application.ExecutablePath, 0, String.Empty, String.Empty, sBatchFile, convert)
                            End If

                        End If

                        ' Reloads the grid so it reflects the pushed document.
                        ShowDocuments()

                    End If

                Else

                    ShowOpenspaceunregsitered()

                End If

        End Select

    End Sub


End Class
