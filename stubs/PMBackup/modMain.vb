' Stand-in for PMBackup.exe, the suite's backup and restore program, another program that can't be had here. The main
' program starts it from File > Backup/Restore as `<exePath>\PMBackup.exe <n>` and waits for it (MDIMain.Launchbackup).
' It backs up one set of the practice's files into a zip file the user chooses, or puts the set back from one:
'    0 /  1  the databases: ClientDB09A.mdb and LOGS.mdb (CM+\Controls\DataPath), CHHistory.mdb (CH FILER\Paths\DBPATH);
'    6 /  3  the template documents: <DataPath>\MailMergeTemplates, CoSec\Paths minutesTemplates and shareCertTemplates;
'   10 /  5  the mail-merged letters and e-mails: CoSec\Paths minutesDocuments and shareCertDocuments;
'    9 / 11  the attached documents: the files the communications name (COMM_ATTACHMENTS.Path, COMMUNICATIONS.DocPath).
' The file dialog offers the file last used for the set (CM+\Backup\<set>), else <DataPath>\Backup\<set>.zip.

Imports System.Data.OleDb
Imports System.IO
Imports System.IO.Compression

Module modMain

    Private ReadOnly DataPath As String = GetSetting("CM+", "Controls", "DataPath", "")

    Public Sub Main(ByVal args() As String)
        Dim kind As Integer = CInt(Val(If(args.Length > 0, args(0), "")))
        Dim setName As String
        Select Case kind
            Case 0, 1 : setName = "databases"
            Case 6, 3 : setName = "template documents"
            Case 10, 5 : setName = "mail merged letters and emails"
            Case 9, 11 : setName = "attached documents"
            Case Else : Return
        End Select
        Dim backup As Boolean = kind = 0 OrElse kind = 6 OrElse kind = 10 OrElse kind = 9
        Application.EnableVisualStyles()
        Try
            Dim file As String = AskFile(setName, backup)
            If file Is Nothing Then Return
            If backup Then WriteBackup(file, Members(kind)) Else Restore(file, Members(kind))
            SaveSetting("CM+", "Backup", setName, file)
        Catch ex As Exception
            MessageBox.Show(ex.Message, If(backup, "Backup", "Restore"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>The set's members: the name each has in the zip file, and the file or folder it stands for.</summary>
    Private Function Members(ByVal kind As Integer) As Dictionary(Of String, String)
        Dim found As New Dictionary(Of String, String)
        Select Case kind
            Case 0, 1
                found("ClientDB09A.mdb") = Path.Combine(DataPath, "ClientDB09A.mdb")
                found("LOGS.mdb") = Path.Combine(DataPath, "LOGS.mdb")
                found("CHHistory.mdb") = Path.Combine(GetSetting("CH FILER", "Paths", "DBPATH", ""), "CHHistory.mdb")
            Case 6, 3
                found("MailMergeTemplates") = Path.Combine(DataPath, "MailMergeTemplates")
                found("minutesTemplates") = GetSetting("CoSec", "Paths", "minutesTemplates", "")
                found("shareCertTemplates") = GetSetting("CoSec", "Paths", "shareCertTemplates", "")
            Case 10, 5
                found("minutesDocuments") = GetSetting("CoSec", "Paths", "minutesDocuments", "")
                found("shareCertDocuments") = GetSetting("CoSec", "Paths", "shareCertDocuments", "")
            Case Else
                ' Each attached document keeps its full path as its name.
                Using conn As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Path.Combine(DataPath, "ClientDB09A.mdb"))
                    conn.Open()
                    Using cmd As New OleDbCommand("SELECT [Path] FROM COMM_ATTACHMENTS UNION SELECT DocPath FROM COMMUNICATIONS", conn), reader As OleDbDataReader = cmd.ExecuteReader()
                        Do While reader.Read()
                            If Not reader.IsDBNull(0) AndAlso reader.GetString(0) <> "" Then found(ZipName(reader.GetString(0))) = reader.GetString(0)
                        Loop
                    End Using
                End Using
        End Select
        Return found
    End Function

    Private Function AskFile(ByVal setName As String, ByVal backup As Boolean) As String
        Dim last As String = GetSetting("CM+", "Backup", setName, "")
        If backup AndAlso last = "" Then
            Directory.CreateDirectory(Path.Combine(DataPath, "Backup"))
            last = Path.Combine(DataPath, "Backup", setName & ".zip")
        End If
        Using dialog As FileDialog = If(backup, CType(New SaveFileDialog, FileDialog), New OpenFileDialog)
            dialog.Title = If(backup, "Backup ", "Restore ") & setName
            dialog.Filter = "Backup files (*.zip)|*.zip"
            dialog.FileName = last
            If dialog.ShowDialog() <> DialogResult.OK Then Return Nothing
            Return dialog.FileName
        End Using
    End Function

    Private Sub WriteBackup(ByVal file As String, ByVal members As Dictionary(Of String, String))
        If IO.File.Exists(file) Then IO.File.Delete(file)
        Using zip As ZipArchive = ZipFile.Open(file, ZipArchiveMode.Create)
            For Each member As KeyValuePair(Of String, String) In members
                If IO.File.Exists(member.Value) Then
                    zip.CreateEntryFromFile(member.Value, member.Key)
                ElseIf member.Value <> "" AndAlso Directory.Exists(member.Value) Then
                    Dim folder As String = member.Value.TrimEnd("/"c, "\"c)
                    For Each inside As String In Directory.GetFiles(folder, "*", SearchOption.AllDirectories)
                        zip.CreateEntryFromFile(inside, member.Key & "/" & ZipName(inside.Substring(folder.Length)))
                    Next
                End If
            Next
        End Using
    End Sub

    ''' <summary>Puts back each file of the zip that belongs to a member of the set, where that member is now.</summary>
    Private Sub Restore(ByVal file As String, ByVal members As Dictionary(Of String, String))
        Using zip As ZipArchive = ZipFile.OpenRead(file)
            For Each entry As ZipArchiveEntry In zip.Entries
                Dim slash As Integer = entry.FullName.IndexOf("/"c)
                Dim target As String = ""
                If members.ContainsKey(entry.FullName) Then
                    target = members(entry.FullName)
                ElseIf slash > 0 AndAlso members.ContainsKey(entry.FullName.Substring(0, slash)) AndAlso members(entry.FullName.Substring(0, slash)) <> "" Then
                    target = Path.Combine(members(entry.FullName.Substring(0, slash)), entry.FullName.Substring(slash + 1))
                End If
                If target = "" Then Continue For
                Directory.CreateDirectory(Path.GetDirectoryName(target))
                entry.ExtractToFile(target, True)
            Next
        End Using
    End Sub

    ''' <summary>A path as a name in the zip file: forward slashes, no leading one.</summary>
    Private Function ZipName(ByVal filePath As String) As String
        Return filePath.Replace("\"c, "/"c).TrimStart("/"c)
    End Function

End Module
