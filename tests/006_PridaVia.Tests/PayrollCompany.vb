Imports Mono.Data.Sqlite

''' <summary>
''' What the installer and the payroll program leave before Lanviria Communications starts, for one
''' test: a payroll company database made from the shipped schema with a few employees, the
''' LANVIRIA PAYROLL.INI naming the data folder, and the links in the registry. Disposing closes
''' the program and puts the INI file and the links back as they were.
''' </summary>
Public Class PayrollCompany
    Implements IDisposable

    ' %WINDIR% is "" under Mono, so the program reads the INI file from the root folder.
    Private Const INIPATH As String = "\LANVIRIA PAYROLL.INI"
    Private ReadOnly m_OldIni As String
    Public ReadOnly Root As String = Path.Combine(Path.GetTempPath(), "t006-" & Guid.NewGuid().ToString("N"))
    Public ReadOnly DataPath As String = Path.Combine(Root, "data")
    Public ReadOnly DbPath As String

    Public Sub New(Optional stage As Integer = -1, Optional refno As Integer = 0, Optional company As String = "Company1")
        DbPath = Path.Combine(DataPath, company, "Payroll.mdb")
        Directory.CreateDirectory(Path.GetDirectoryName(DbPath))
        Exec(File.ReadAllText(FindUp("006_PridaVia/schema/payroll.sql")))
        Exec("INSERT INTO SYS_COMPANY (Company_Name, Address1, Address2, Postcode, ContactTitle, ContactForename, ContactSurname, AEStagingDate) " &
             "VALUES ('Acme Ltd', '5 Mill Lane', 'Leeds', 'LS1 1AA', 'Mrs', 'Jane', 'Boss', '2017-04-01 00:00:00');" &
             "INSERT INTO PAY_PENSIONS (NAME) VALUES ('Nest');" &
             "INSERT INTO SYS_LOOKUP ([TYPE], CODE, [DESC]) VALUES ('DP', 'ADM', 'Administration'), ('DP', 'SAL', 'Sales');" &
             "INSERT INTO PAY_EMPLOYEE (Employee_ID, DEPT, TITLE, FORENAME, SURNAME, ADDRESS1, ADDRESS2, POSTCODE, PENSIONLINK, AENotificationSent) VALUES " &
             "('E1', 'ADM', 'Mr', 'John', 'Smith', '1 High St', '', 'AB1 2CD', 1, 0), " &
             "('E2', 'SAL', 'Ms', 'Ann', 'Jones', '2 Low Rd', 'York', 'YO1 9ZZ', 1, 0), " &
             "('E3', 'SAL', 'Mr', 'Bob', 'Brown', '3 Mid Way', '', 'HU1 1BB', 1, 1);")
        m_OldIni = If(File.Exists(INIPATH), File.ReadAllText(INIPATH), Nothing)
        File.WriteAllText(INIPATH, "[Controls]" & vbCrLf & "DataPath=" & Win(DataPath) & vbCrLf)
        SaveSetting("KComms", "Links", "Program", "Payroll")
        SaveSetting("KComms", "Links", "DataPath", Win(DbPath))
        SaveSetting("KComms", "Links", "Stage", stage.ToString)
        SaveSetting("KComms", "Links", "Refno", refno.ToString)
        SaveSetting("KComms", "Links", "Table", "False")
    End Sub

    ''' <summary>The path as the Windows programs write it (Mono maps it back under MONO_IOMAP=all).</summary>
    Public Shared Function Win(p As String) As String
        Return p.Replace("/", "\")
    End Function

    Private Shared Function FindUp(relative As String) As String
        Dim dir As String = AppDomain.CurrentDomain.BaseDirectory
        While Not File.Exists(Path.Combine(dir, relative))
            dir = Path.GetDirectoryName(dir.TrimEnd("/"c))
        End While
        Return Path.Combine(dir, relative)
    End Function

    Public Sub Exec(sql As String)
        Using cn As New SqliteConnection("Data Source=" & DbPath), cmd As New SqliteCommand(sql, cn)
            cn.Open()
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    Public Function Scalar(sql As String) As Object
        Using cn As New SqliteConnection("Data Source=" & DbPath), cmd As New SqliteCommand(sql, cn)
            cn.Open()
            Return cmd.ExecuteScalar()
        End Using
    End Function

    ''' <summary>
    ''' Starts the program as its application framework does: the default instance of MDIComms, shown.
    ''' </summary>
    Public Function StartProgram() As PridaVia.MDIComms
        Dim main = DefaultInstance()
        main.Show()
        Application.DoEvents()
        Return main
    End Function

    Private Shared Function FormsProvider() As Object
        Dim myProject = GetType(PridaVia.MDIComms).Assembly.GetType("PridaVia.My.MyProject")
        Return myProject.GetProperty("Forms", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing)
    End Function

    Private Shared Function DefaultInstance() As PridaVia.MDIComms
        Dim forms = FormsProvider()
        Return CType(forms.GetType().GetProperty("MDIComms").GetValue(forms), PridaVia.MDIComms)
    End Function

    Public Shared Function Find(Of T As Control)(owner As Control, name As String) As T
        Return CType(owner.Controls.Find(name, True)(0), T)
    End Function

    ''' <summary>
    ''' Closes each message box as a user would, while the code under test runs, and tells their captions;
    ''' a template dialog that opens is closed the same way (so a test fails rather than waits).
    ''' </summary>
    Public Shared Function AnswerMessageBoxes(work As Action) As List(Of String)
        Dim captions As New List(Of String)
        Dim closer As New Timer With {.Interval = 100}
        AddHandler closer.Tick, Sub()
                                    For Each open As Form In Application.OpenForms.Cast(Of Form).ToList()
                                        If open.GetType().Name.Contains("MessageBox") OrElse TypeOf open Is PridaVia.frmTemplateManager Then
                                            captions.Add(open.Text)
                                            open.Close()
                                        End If
                                    Next
                                End Sub
        closer.Start()
        Try
            work()
        Finally
            closer.Stop()
            closer.Dispose()
        End Try
        Return captions
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Dim forms = FormsProvider()
        forms.GetType().GetProperty("MDIComms").SetValue(forms, Nothing)
        If m_OldIni Is Nothing Then File.Delete(INIPATH) Else File.WriteAllText(INIPATH, m_OldIni)
        DeleteSetting("KComms", "Links")
        Try
            Directory.Delete(Root, True)
        Catch ex As IOException
        End Try
    End Sub

End Class
