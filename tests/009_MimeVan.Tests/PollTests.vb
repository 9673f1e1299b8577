' Builds a private home for a separate checker process and checks that a pending filing takes the
' status the gateway gives it. The gateway's companies file is copied into that home with one
' added rejected submission, AB0001. A SQLite history database is made there with one pending
' company secretarial row that names AB0001. The gateway executable is then started on a free
' loopback port, and the checker's settings are pointed at the home and the gateway. After the
' checker starts, the test polls the row until its SubType leaves PENDING, kills both processes,
' and asserts the status and the comment. SubType and Latest each read one column of the AB0001
' row through Query.
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports Mono.Data.Sqlite

''' <summary>
''' The checker's poll against the gateway stand-in (stubs/CHGateway), started with a copy of its companies holding a
''' submission it rejected: a company secretarial filing still pending in the history database takes the status the
''' gateway gives it, with the examiner's comment.
''' </summary>
Public Class PollTests
    <Fact>
    Public Sub PendingFilingTakesTheStatusTheGatewayGives()
        ' Home is the folder the checker is later given as HOME, so the files made in it are the
        ' ones that process sees.
        Dim oChild As New ChildProgram
        Directory.CreateDirectory(oChild.Home)
        ' Five levels up from the test's output folder is taken as the repository root, which
        ' holds stubs and 015_DACDAL.
        Dim root As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", ".."))
        Dim companies As XDocument = XDocument.Load(Path.Combine(root, "stubs", "CHGateway", "companies.xml"))
        ' This submission matches the history row below by Number, Presenter and Company, and the
        ' assertions expect the comment to be "Rejected: " followed by this Reason.
        companies.Root.Add(New XElement("Submission", New XAttribute("Number", "AB0001"), New XAttribute("Presenter", "00000000001"), New XAttribute("Company", "01234567"),
                                        New XAttribute("Form", "OfficerAppointment"), New XAttribute("Received", "2026-01-05T10:00:00"), New XAttribute("Document", "1"),
                                        New XAttribute("Acknowledged", "false"), New XAttribute("Status", "REJECT"), New XAttribute("Reason", "The officer is not old enough")))
        ' The gateway gets this copy through --data, so the repository's companies.xml is read but
        ' never changed.
        companies.Save(Path.Combine(oChild.Home, "companies.xml"))
        Dim sDB = Path.Combine(oChild.Home, "chhistory.mdb")
        Using cn As New SqliteConnection("Data Source=" & sDB)
            cn.Open()
            ' As 008 logs a company secretarial filing: the presenter's ID, the MD5 of the authentication code.
            Using cmd As New SqliteCommand(File.ReadAllText(Path.Combine(root, "015_DACDAL", "schema", "CHHistory.sql")) &
                                           ";INSERT INTO History ([Date],FORM_NAME,USERID,[PASSWORD],PERIOD,SubType,CoSec,CoSecSubNo,RegistrationNo) VALUES ('" & Now.ToString("yyyy-MM-dd HH:mm:ss") &
                                           "','AP01 OfficerAppointment for EXAMPLE TRADING LIMITED','00000000001','bbf2dead374654cbb32a917afd236656','','PENDING',-1,'AB0001','01234567')", cn)
                ' The schema script and the insert run as one command text; the row is PENDING
                ' with CoSec -1, and its CoSecSubNo AB0001 is the key SubType and Latest select
                ' on.
                cmd.ExecuteNonQuery()
            End Using
        End Using

        ' Port 0 lets the system pick a free port, and the listener is stopped straight away so
        ' the gateway can bind that port.
        Dim probe As New TcpListener(IPAddress.Loopback, 0)
        probe.Start()
        Dim port As Integer = CType(probe.LocalEndpoint, IPEndPoint).Port
        probe.Stop()
        Using gateway As Process = Process.Start(New ProcessStartInfo("mono", """" & Path.Combine(root, "stubs", "CHGateway", "bin", "Debug", "net48", "CHGateway.exe") & """ --port " & port &
                                                                      " --data """ & Path.Combine(oChild.Home, "companies.xml") & """ --presenter 00000000001 ABC123") With {.UseShellExecute = False, .RedirectStandardOutput = True})
            ' ReadLine blocks until the gateway writes its first line of output, so the checker is
            ' not started before the gateway is up.
            gateway.StandardOutput.ReadLine()
            oChild.SetValues("Software\VB and VBA Program Settings\CH FIler\Paths", "DBPATH", oChild.Home)
            oChild.SetValues("Software\VB and VBA Program Settings\CM+\Controls", "CHGatewayUrl", "http://127.0.0.1:" & port & "/v1-0/xmlgw/Gateway")
            ' The checker runs as its own process under mono, with the assembly's CodeBase URI
            ' turned into a file path.
            Dim psi As New ProcessStartInfo("mono", """" & New Uri(GetType(CheckSubmissions).Assembly.CodeBase).LocalPath & """") With {.UseShellExecute = False}
            psi.EnvironmentVariables("HOME") = oChild.Home
            ' MONO_IOMAP=all lets Mono match the Windows-style paths and names the checker uses,
            ' whatever their case or separators.
            psi.EnvironmentVariables("MONO_IOMAP") = "all"
            Using checker As Process = Process.Start(psi)
                ' It shows its summary in a pop-up and stays in the tray: it has polled once the history says so.
                Dim until As Date = Now.AddSeconds(30)
                ' The loop checks every 250 ms and gives up after 30 seconds, so a checker that
                ' never updates the row fails the assertions below rather than hanging.
                Do Until SubType(sDB) <> "PENDING" OrElse Now > until
                    Threading.Thread.Sleep(250)
                Loop
                ' The checker stays in the tray after polling and does not exit by itself, so it
                ' is killed.
                checker.Kill()
            End Using
            gateway.Kill()
        End Using
        Assert.Equal("REJECT", SubType(sDB))
        Assert.Equal("Rejected: The officer is not old enough", Latest(sDB))
    End Sub

    Private Shared Function SubType(sDB As String) As String
        Return Query(sDB, "SELECT SubType FROM History WHERE CoSecSubNo = 'AB0001'")
    End Function

    Private Shared Function Latest(sDB As String) As String
        Return Query(sDB, "SELECT LATESTCOMMENT FROM History WHERE CoSecSubNo = 'AB0001'")
    End Function

    ''' <summary>
    ''' Each call opens a new connection, so it sees what the other process has written; if the row
    ''' is missing, Convert.ToString gives an empty string, which also ends the loop above.
    ''' </summary>
    Private Shared Function Query(sDB As String, sql As String) As String
        Using cn As New SqliteConnection("Data Source=" & sDB), cmd As New SqliteCommand(sql, cn)
            cn.Open()
            Return Convert.ToString(cmd.ExecuteScalar())
        End Using
    End Function
End Class
