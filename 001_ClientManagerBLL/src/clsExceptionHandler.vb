' Records an exception as a row in the BugLog table of LOGS.mdb, which sits in the folder given by
' the stored DataPath setting. HandleException gathers OS, machine, user, product version,
' procedure name and stack trace into one details text. It inserts that text with a timestamp,
' version and a message cut to 100 characters. The method returns True only when the insert
' succeeds; any failure is swallowed and, unless the shared Silent flag is set, reported in a
' message box.
Imports System.Data.OleDb
Imports System.Text
Imports System.IO

Public Class clsExceptionHandler

    Private Shared _Silent As Boolean

    Public Shared Property Silent() As Boolean
        Get
            Return _Silent
        End Get
        Set(ByVal value As Boolean)
            _Silent = value
        End Set
    End Property


    ''' <summary>
    ''' pProcedureName appears only inside the details text, not in a column of its own.
    ''' </summary>
    Public Shared Function HandleException(ByRef pEX As Exception, ByVal pProcedureName As String) As Boolean

        'Declare Local Variables
        Dim ReturnValue As Boolean = False
        Dim sSQL As New StringBuilder
        Dim cLogConnection As New OleDbConnection
        Dim cLogCommand As New OleDbCommand
        Dim sMsg As New StringBuilder

        Try

            With cLogConnection
                ' GetSetting reads DataPath from the Controls section of the stored application
                ' settings. Open fails, and the Catch block runs, if the database cannot be
                ' reached there.
                .ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Path.Combine(GetSetting("CM+", "Controls", "DataPath"), "LOGS.mdb") & ";Jet OLEDB:Database Password=<DB_PASSWORD>"
                .Open()
            End With

            With sMsg
                .AppendLine("<<Operating System>>")
                ' Quotes are doubled once, when the whole text goes into a single-quoted SQL literal below.
                .AppendFormat(">OS : {0}", My.Computer.Info.OSFullName)
                .AppendLine()
                .AppendFormat(">Platform : {0}", My.Computer.Info.OSPlatform)
                .AppendLine()
                .AppendFormat(">Version : {0}", My.Computer.Info.OSVersion)
                .AppendLine()

                .AppendLine("<<Computer>>")
                .AppendFormat(">Name : {0}", My.Computer.Name)
                .AppendLine()

                .AppendFormat(">User : {0}", My.User.Name)
                .AppendLine()

                .AppendLine("<<Product>>")
                .AppendFormat(">Name : {0}", My.Application.Info.Title)
                .AppendLine()
                ' The part order here (Major, Minor, Build, Revision) is repeated for
                ' the Version column below. Keep both in step so log rows and details agree.
                .AppendFormat(">Version : {0}.{1}.{2}.{3}", My.Application.Info.Version.Major.ToString(), My.Application.Info.Version.Minor.ToString(), My.Application.Info.Version.Build.ToString(), My.Application.Info.Version.Revision.ToString())
                .AppendLine()

                .AppendFormat(">Subroutine : {0}", pProcedureName)
                .AppendLine()

                .AppendLine("<<Exception Details>>")
                ' Only the stack trace is stored here; the message goes to the Bug column.
                .Append(pEX.StackTrace)
                .AppendLine()

            End With

            With sSQL
                .Append("INSERT INTO [BugLog] (ODate,Product,Version,Bug,Details) VALUES ('")
                ' A fixed yyyy-MM-dd HH:mm:ss layout keeps the timestamp independent of regional
                ' date settings.
                .Append(Format(Date.Now(), "yyyy-MM-dd HH:mm:ss"))
                .Append("', '")
                .Append("PM','")
                .AppendFormat("{0}.{1}.{2}.{3}", My.Application.Info.Version.Major.ToString(), My.Application.Info.Version.Minor.ToString(), My.Application.Info.Version.Build.ToString(), My.Application.Info.Version.Revision.ToString())
                .Append("', '")
                ' The message is cut before its quotes are doubled, so at most 100 characters of
                ' the original text are kept. For example, a 130-character message keeps its first
                ' 100.
                If (pEX.Message.Length > 100) Then
                    .AppendFormat("{0}", pEX.Message.ToString().Substring(0, 100).Replace("'", "''"))
                Else
                    .AppendFormat("{0}", pEX.Message.ToString().Replace("'", "''"))
                End If
                .Append("', '")
                .Append(sMsg.ToString().Replace("'", "''"))
                .Append("')")
            End With

            cLogCommand.CommandText = sSQL.ToString()
            cLogCommand.Connection = cLogConnection
            cLogCommand.ExecuteNonQuery()
            cLogConnection.Close()
            ReturnValue = True

        Catch ex As Exception

            ' The exception from the logging attempt is discarded, and ReturnValue stays False.
            If _Silent = False Then
                MsgBox("Unable to contact the logging system.", MsgBoxStyle.OkOnly, "Error Logging")
            End If

        Finally

            ' Cleanup runs on both paths, so the connection is released even when Open or the
            ' insert failed.
            cLogCommand.Dispose()
            cLogConnection.Dispose()
            cLogConnection = Nothing
            cLogCommand = Nothing

        End Try

        Return ReturnValue

    End Function

End Class
