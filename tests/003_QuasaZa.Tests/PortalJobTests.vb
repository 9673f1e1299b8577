Imports System.IO
Imports ClientManager_BLL
Imports Mono.Data.Sqlite

''' <summary>
''' The portal jobs against the portal's stand-in (stubs/OpenspacePortal), started by its start.sh with the
''' program's HOME (so that its certificate is trusted there) and reached through CM+\Controls\OpenSpaceServiceURL.
''' The program runs as 001's clsSystemManager starts it, for the staff member ADMINISTRATOR, whose partner log-in
''' is stored as My Settings stores it; the practice's client R1 is linked to the portal's client Acme Trading Ltd, as the
''' client list links them.
''' </summary>
Public Class PortalJobTests
    Implements IDisposable

    Const sControls = "Software\VB and VBA Program Settings\CM+\Controls"
    Private ReadOnly m_Child As New ChildProgram
    Private ReadOnly m_Data As String = Path.Combine(m_Child.Home, "data")
    Private ReadOnly m_Portal As String = Path.Combine(m_Child.Home, "portal")
    Private m_Server As Process

    Public Sub New()
        Directory.CreateDirectory(Path.Combine(m_Data, "LOCKS"))
        Directory.CreateDirectory(m_Portal)
        SchemaDatabase.Make(Path.Combine(m_Data, "ClientDB09A.mdb"), "ClientDB09A")
        Dim sPassword As String = Nothing
        clsEncryptor.EncryptRijndael("secret", sPassword)
        Sql("UPDATE SYS_USER SET OpenspaceUsername = 'partner', encrypted_OS_password = @P WHERE CODE = 'ADMINISTRATOR'", sPassword)
        Sql("UPDATE Sys_ModulePermissions SET UseOpenSpace = -1, UseCredentials = 1 WHERE Group_Ref_No = 1")
        Sql("INSERT INTO ClientStore (RefNo, RepID, ClientID, [Name], OpenspaceUsername, ClientCompanyGUID, BRAROZOVisibleID, BRAROZOInternalID, BRAROZOClientType) " &
            "VALUES (1, 'R1', 'AC001', 'Acme Trading Ltd', 'Acme Trading Ltd', 'G1', 'AC001', '1', '0')")
        Sql("INSERT INTO OpenspaceClientDetail (ClientCompanyGUID, [Name], ClientID, OpenspaceUsername, BRAROZOVisibleID, BRAROZOInternalID, BRAROZOClientType, Status) " &
            "VALUES ('G1', 'Acme Trading Ltd', 'AC001', 'Acme Trading Ltd', 'AC001', '1', '0', 'Active')")
        File.WriteAllText(Path.Combine(m_Portal, "portal.xml"),
                          <portal><client id="G1" name="Acme Trading Ltd" reference="AC001" status="Active" internalId="1" consent="true"/></portal>.ToString())
    End Sub

    ''' <summary>Starts the stand-in with the partner's log-in and points the program at the address it gives.</summary>
    Private Sub StartPortal()
        Dim psi As New ProcessStartInfo("bash", """" & Path.Combine(SchemaDatabase.RepositoryRoot(), "stubs", "OpenspacePortal", "start.sh") & """ partner secret") With
            {.UseShellExecute = False, .RedirectStandardOutput = True}
        psi.EnvironmentVariables("HOME") = m_Child.Home
        psi.EnvironmentVariables("OPENSPACE_PORTAL_DATA") = m_Portal
        m_Server = Process.Start(psi)
        m_Child.SetValues(sControls, "DataPath", m_Data & "/", "OpenSpaceServiceURL", m_Server.StandardOutput.ReadLine())
    End Sub

    Private Function Run(sArgs As String, Optional fDone As Func(Of Boolean) = Nothing) As Integer
        If m_Server Is Nothing Then StartPortal()
        Using oProxy = ChildProgram.RefusingProxy()
            Return m_Child.Run(GetType(clsFileInfo).Assembly, sArgs, oProxy, fDone)
        End Using
    End Function

    Private Function Sql(sCommand As String, ParamArray values() As Object) As DataTable
        Using conn As New SqliteConnection("Data Source=" & Path.Combine(m_Data, "ClientDB09A.mdb")), cmd As SqliteCommand = conn.CreateCommand()
            conn.Open()
            cmd.CommandText = sCommand
            If values.Length > 0 Then cmd.Parameters.AddWithValue("@P", values(0))
            Dim oTable As New DataTable
            oTable.Load(cmd.ExecuteReader())
            Return oTable
        End Using
    End Function

    ''' <summary>
    ''' A batch of two files (-b True -f list, as PushToOpenSpace sends a batch): both reach the portal and are kept
    ''' there, the PDF with e-approval asked, and each is logged with the file id the portal gave it.
    ''' </summary>
    <Fact>
    Public Sub BatchUploadSendsEachFileToThePortal()
        Dim sPdf = Path.Combine(m_Data, "accounts.pdf"), sText = Path.Combine(m_Data, "notes.txt"), sList = Path.Combine(m_Data, "batch.txt")
        File.WriteAllText(sPdf, "%PDF-1.4 accounts")
        File.WriteAllText(sText, "notes")
        File.WriteAllLines(sList, {"23,R1,accounts.pdf," & sPdf & ",ADMINISTRATOR", "23,R1,notes.txt," & sText & ",ADMINISTRATOR"})

        Assert.Equal(0, Run("-b True -f """ & sList & """ -sc ""ADMINISTRATOR"""))

        Dim oFiles = XElement.Load(Path.Combine(m_Portal, "portal.xml")).<file>.ToList()
        Assert.Equal({"accounts.pdf|G1|ApprovalRequested", "notes.txt|G1|"}, oFiles.Select(Function(f) f.@name & "|" & f.@client & "|" & f.@status))
        Assert.Equal("%PDF-1.4 accounts", File.ReadAllText(Path.Combine(m_Portal, "files", oFiles(0).@id, "accounts.pdf")))
        Dim oLog = Sql("SELECT Description, BRAROZOFileGUID, BRAROZOClientCompanyGUID FROM OpenspaceLog ORDER BY RefNo")
        Assert.Equal(oFiles.Select(Function(f) f.@name & "|" & f.@id & "|G1"), oLog.Rows.Cast(Of DataRow).Select(Function(r) String.Join("|", r.ItemArray)))
    End Sub

    ''' <summary>
    ''' A batch list written by 001's CreateOpenspaceBatchFile (as a register's document is sent), one file's name
    ''' holding a comma: that file reaches the portal whole, under its name, for the client of its line.
    ''' </summary>
    <Fact>
    Public Sub BatchUploadSendsAFileWhoseNameHoldsAComma()
        Dim sPdf = Path.Combine(m_Data, "accounts, 2024.pdf"), sText = Path.Combine(m_Data, "notes.txt")
        File.WriteAllText(sPdf, "%PDF-1.4 accounts")
        File.WriteAllText(sText, "notes")
        Environment.SetEnvironmentVariable("TEMP", m_Data)
        Dim sList = clsSystemManager.CreateOpenspaceBatchFile(New List(Of clsOpenspaceBatchItem) From {
            New clsOpenspaceBatchItem(7, "R1", "accounts, 2024.pdf", sPdf, "ADMINISTRATOR"), New clsOpenspaceBatchItem(7, "R1", "notes.txt", sText, "ADMINISTRATOR")})
        Environment.SetEnvironmentVariable("TEMP", Nothing)

        Assert.Equal(0, Run("-b True -f """ & sList & """ -sc ""ADMINISTRATOR"""))

        Dim oFiles = XElement.Load(Path.Combine(m_Portal, "portal.xml")).<file>.ToList()
        Assert.Equal({"accounts, 2024.pdf|G1|ApprovalRequested", "notes.txt|G1|"}, oFiles.Select(Function(f) f.@name & "|" & f.@client & "|" & f.@status))
        Assert.Equal("%PDF-1.4 accounts", File.ReadAllText(Path.Combine(m_Portal, "files", oFiles(0).@id, "accounts, 2024.pdf")))
    End Sub

    ''' <summary>
    ''' The log view (-s log, as ShowClientOpenspaceLog opens it) takes each sent file's status from the portal,
    ''' where the client approved one file and rejected the other with a reason.
    ''' </summary>
    <Fact>
    Public Sub LogViewTakesEachFilesStatusFromThePortal()
        Dim sWhen = DateTime.Now.ToString("yyyy-MM-ddTHH:mm:ss")
        Dim oPortal = XElement.Load(Path.Combine(m_Portal, "portal.xml"))
        oPortal.Add(<file id="F1" client="G1" name="accounts.pdf" eApproval="true" approvalType="Generic approval" status="Approved" activity=<%= sWhen %> activityUser="Ann Able"/>,
                    <file id="F2" client="G1" name="letter.pdf" eApproval="true" approvalType="Custom approval" status="Rejected" activity=<%= sWhen %> activityUser="Ann Able" rejection="Wrong year end"/>)
        oPortal.Save(Path.Combine(m_Portal, "portal.xml"))
        For Each sFile In {"F1", "F2"}
            Sql("INSERT INTO OpenspaceLog (BRAROZOClientCompanyGUID, BRAROZOFileGUID, Product, [Staff], [Status]) VALUES ('G1', @P, 23, 'ADMINISTRATOR', 'Uploaded')", sFile)
        Next

        Dim sRead = "SELECT BRAROZOFileGUID, Status, ApprovalType, LastActivityUser, RejectionReason FROM OpenspaceLog ORDER BY RefNo"
        Run("-s ""log"" -rn 0 -r """" -sc ""ADMINISTRATOR"" -q False", Function() Sql(sRead).Rows.Cast(Of DataRow).All(Function(r) r("Status").ToString() <> "Uploaded"))

        Assert.Equal({"F1|Approved|Generic approval|Ann Able|", "F2|Rejected|Custom approval|Ann Able|Wrong year end"},
                     Sql(sRead).Rows.Cast(Of DataRow).Select(Function(r) String.Join("|", r.ItemArray)))
    End Sub

    ''' <summary>
    ''' Files the program sent (a batch) are read by the log view: their log rows' last activity, written as the text of
    ''' an empty date, is the date Jet makes of it, so the first status read asks the portal for that day and ends, and
    ''' the next takes each file's status from the portal.
    ''' </summary>
    <Fact>
    Public Sub LogViewReadsTheFilesTheProgramSent()
        Dim sList = Path.Combine(m_Data, "batch.txt")
        For Each sName In {"accounts.pdf", "report.pdf"}
            File.WriteAllText(Path.Combine(m_Data, sName), "%PDF-1.4")
            File.AppendAllText(sList, "23,R1," & sName & "," & Path.Combine(m_Data, sName) & ",ADMINISTRATOR" & vbLf)
        Next
        Assert.Equal(0, Run("-b True -f """ & sList & """ -sc ""ADMINISTRATOR"""))

        Dim sLog = "-s ""log"" -rn 0 -r """" -sc ""ADMINISTRATOR"" -q False"
        Run(sLog, Function() Sql("SELECT OpenSpaceRead FROM SYS_TIMESTAMPS WHERE OpenSpaceRead IS NOT NULL").Rows.Count > 0)
        Dim fStatuses = Function() Sql("SELECT Status FROM OpenspaceLog").Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString())
        Run(sLog, Function() fStatuses().All(Function(s) s = "ApprovalRequested"))
        Assert.Equal({"ApprovalRequested", "ApprovalRequested"}, fStatuses())
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If m_Server IsNot Nothing AndAlso Not m_Server.HasExited Then
            m_Server.Kill()
            m_Server.WaitForExit()
        End If
        Directory.Delete(m_Child.Home, True)
    End Sub
End Class
