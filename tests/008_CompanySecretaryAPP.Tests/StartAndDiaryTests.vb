Imports System.IO
Imports ClientManager_BLL
Imports CompanySecretary_APP
Imports DAC_DAL
Imports Mono.Data.Sqlite

' The tests of this project point the registry's DataPath at their own data folders: one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>
' ...and in one order, by class name, as xunit would otherwise draw a new order each run.
<Assembly: TestCollectionOrderer("CompanySecretaryAPP.Tests.ByClassName", "008_CompanySecretaryAPP.Tests")>

Public Class ByClassName
    Implements ITestCollectionOrderer

    Public Function OrderTestCollections(collections As IEnumerable(Of Abstractions.ITestCollection)) As IEnumerable(Of Abstractions.ITestCollection) Implements ITestCollectionOrderer.OrderTestCollections
        Return collections.OrderBy(Function(c) c.DisplayName, StringComparer.Ordinal)
    End Function
End Class

''' <summary>
''' The start's data steps as the program runs them once ADMINISTRATOR has logged in, on a database made
''' from the shipped schema in a data folder the registry points at (run with MONO_IOMAP=all).
''' </summary>
Public Class StartAndDiaryTests
    Implements IDisposable

    Private ReadOnly m_Folder As String = Path.Combine(Path.GetTempPath(), "cmshell-" & Guid.NewGuid().ToString("N"))
    Private ReadOnly m_OldPath As String = GetSetting("CM+", "Controls", "DataPath", Nothing)

    Public Sub New()
        ' The forms and fonts the last test left are finalized here, while no form draws: Mono's libgdiplus corrupts
        ' its heap when the finalizer thread deletes a font or font family while another thread draws text.
        GC.Collect()
        GC.WaitForPendingFinalizers()
        ' As the program's Startup event: the Access engine whose readers BLL casts to its own types.
        Type.GetType("System.Data.OleDb.OleDbFactory, ClientManagerBLL", True).GetMethod("Install").Invoke(Nothing, {"ClientManagerBLL"})
        Directory.CreateDirectory(m_Folder)
        SchemaDatabase.Make(Path.Combine(m_Folder, "ClientDB09A.mdb"), "ClientDB09A")
        UseDataFolder(m_Folder)
        Utility.SetPassword("<DB_PASSWORD_A>", "<DB_PASSWORD_B>")
        ClsUser.SetDetails("ADMINISTRATOR")
    End Sub

    ''' <summary>
    ''' Points the program's DataPath at a data folder, also for Dac, which reads the key under another spelling of
    ''' its path (Mono caches each spelling apart) and keeps the connection string it built first, and for the
    ''' TableAdapters, whose connection string is made once a process.
    ''' </summary>
    Public Shared Sub UseDataFolder(ByVal folder As String)
        SaveSetting("CM+", "Controls", "DataPath", folder)
        Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software\\VB and VBA Program Settings\\CM+\\Controls", True).SetValue("DataPath", folder)
        Dim dataPathReadAgain As New ConnectionClass
        Dac.RefereshConnection()
        Dim settings As Reflection.PropertyInfo = Type.GetType("ClientManager_DAL.My.MySettings, ClientManagerDAL", True).GetProperty("Default", Reflection.BindingFlags.Static Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic)
        DirectCast(settings.GetValue(Nothing), Configuration.ApplicationSettingsBase)("ClientDB09AConnectionString1") = ConnectionClass.GetconnectionOLEString()
    End Sub

    ''' <summary>
    ''' The main form (the My.Forms instance the program's code makes) goes with its timers stopped and a sync it has
    ''' started cut off from it: its Dispose leaves the timers of its components running, and a sync's end starts the
    ''' sync timer again and shows the reminders due in the data it read, which nothing in a later test closes. A main
    ''' form so left synced every two minutes in later tests, on their data.
    ''' </summary>
    Friend Shared Sub DropMain()
        Dim main As MDIMain = CompanySecretary_APP.My.MyProject.Forms.m_MDIMain
        If main IsNot Nothing Then
            main.SyncTimer.Enabled = False
            main.ReminderTimer.Enabled = False
            ' A new worker takes the form's handlers from the one it has, whose sync then ends unheard.
            main.SyncWorker = New ComponentModel.BackgroundWorker
        End If
        CompanySecretary_APP.My.MyProject.Forms.MDIMain = Nothing
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        DropMain()
        If m_OldPath Is Nothing Then DeleteSetting("CM+", "Controls", "DataPath") Else UseDataFolder(m_OldPath)
        Directory.Delete(m_Folder, True)
    End Sub

    ' After log-in the client list reads MAINCLIENT as frm_Client.SetDataSource does.
    <Fact>
    Public Sub ClientListLoadsAfterLogIn()
        Dac.ExecNonQuery("INSERT INTO CLIENTSTORE (CLIENTID, [Name], [TYPE], AssignedTo, [Status], VisibleToClientManager, Invisible) VALUES ('C001', 'Example Ltd', 'Company Limited by Shares', 'ADMINISTRATOR', 'Active', 0, 0)")
        Dim list As DataTable = New ClientStoreBLL().bo_GetAllClientStoreDataDisplay2(" AssignedTo " & ClsUser.AllowedUsersInClauseCode, False, True)
        Assert.Equal("C001", list.Rows(0)("CLIENTID"))
    End Sub

    ' The Cosec job the register adds with new annual return dates is the company secretarial job it then finds.
    <Fact>
    Public Sub RegistersCosecJobIsTheClientsCompanySecretarialJob()
        Dac.ExecNonQuery("INSERT INTO CLIENTSTORE (Refno, CLIENTID, [Name], [TYPE], REPID) VALUES (5, 'C005', 'Example Ltd', 'Private Company Limited by Shares', 'GUID-5')")
        Call New JobStages.JobStage().AddService("Cosec", "GUID-5", "14/03/2027")
        Assert.Equal("14/03/2027", clsServiceManager.GetServiceFromClient(5, "Company Secretarial", True).Year)
    End Sub

    ' Side panels at log-in: a deadline three days away is an approaching deadline.
    <Fact>
    Public Sub ApproachingDeadlinesPanelTakesANearDeadline()
        Dac.ExecNonQuery("INSERT INTO Deadlines (Deadline, DeadlineDate, [Type], [Staff], Complete) VALUES ('VAT return', '" & Date.Today.AddDays(3).ToString("yyyy-MM-dd") & " 00:00:00', 'deadline', 'Administrator', 0)")
        Dim deadlines As DataTable = clsTaskManager.GetFixedDateTasks(clsTaskManager.GetTasksForUser())
        Assert.Equal("VAT return", deadlines.Rows(0)("Subject"))
    End Sub

    ' Diary: a new task saved from frmTask keeps its text and shows in the user's tasks.
    <Fact>
    Public Sub NewDiaryTaskIsSavedWithItsText()
        Using f As New frmTask
            f.CreateAppointmentForm(Nothing, Date.Today.AddHours(9), New TimeSpan(0, 15, 0), Nothing)
            f.Show()
            f.tb_Subject.Text = "Call the bank"
            f.btn_Save.PerformClick()
        End Using
        Dim tasks As DataTable = clsTaskManager.GetTasksForUser()
        Assert.Equal("Call the bank", tasks.Rows(0)("Subject"))
        Assert.Equal(Date.Today.AddHours(9), CDate(tasks.Rows(0)("DeadlineDate")))
    End Sub

End Class
