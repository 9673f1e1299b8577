' Extends the main MDI form with update checking, module launching, upgrade locking, reminder
' display, licence-term acceptance and the user's settings panel. Update checking runs on a
' background worker: UpdateNeeded compares the build number from GetBuildNumber with the installed
' and stored ones and leaves the result in lNewversion, which the completion handler reads on the
' UI thread to show the download command and open the update dialog. Upgrade work is serialised
' through a lock taken via clsSystemManager. m_UpdateSignal stays True from the start of that work
' until a completion handler clears it, and WaitForUpdateWorker and Delay both poll it. Several
' waits spin on Application.DoEvents, so queued UI messages keep being processed while they wait.
Imports System.ServiceModel
Imports CompanySecretary_APP.CheckForUpdate.Service1SoapClient
Imports Janus.Windows.Schedule
Imports Janus.Windows.Common
Imports ClientManager_BLL
Imports ClientManager_BLL.AddressBLL
Imports ClientManager_BLL.SystemTaskParameterBLL
Imports Janus.Windows.ExplorerBar
Imports Janus.Windows.Ribbon
Imports System.ComponentModel
Imports Microsoft.Win32
Imports System.Drawing.Printing
Imports System.IO
Imports System.Threading
Imports System.Security.Permissions
Imports Janus
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports System.Text.RegularExpressions
Imports System.Runtime.CompilerServices
Imports DocumentFormat.OpenXml.Wordprocessing

Partial Public Class MDIMain
    Inherits System.Windows.Forms.Form

#Region "TELERIK"

#Region "CheckFor Update"
    Private Function GetWebRegistrationDetails(ByVal sExpireDate As String) As List(Of ClsRegistration)
        ' Transport security mode means the binding only accepts an HTTPS endpoint, so the address
        ' below must keep its https scheme.
        Dim objBinding As New BasicHttpBinding(BasicHttpSecurityMode.Transport)
        Dim objService As New CheckForUpdate.Service1SoapClient(objBinding, New EndpointAddress("https://www.vendoronline.example/wsregister/submitregistration.asmx"))
        Dim sDetails As String, iStart As Integer

        ' The reply is handled as raw text rather than a typed result, so the checks below search
        ' it for element names.
        sDetails = objService.GetRegistrationDetails(ClsConfig.UserID, "", ClsConfig.Password, sExpireDate)

        ' Check if an error was returned
        If InStr(1, sDetails, "faultstring") = 0 Then
            ' A reply containing "faultstring" is skipped. Otherwise the text between the opening
            ' and closing GetRegistrationDetailsResult names is cut out.
            iStart = InStr(1, sDetails, "GetRegistrationDetailsResult")
            ' The element name is 28 characters, so iStart + 29 is the first character after the
            ' name and its closing ">". The length stops two characters before the next
            ' occurrence, dropping the "</". Example: iStart = 10 gives a start of 39; a second
            ' match at 52 gives a length of 52 - 41 = 11, covering positions 39 to 49.
            sDetails = Mid(sDetails, iStart + 29, (InStr(iStart + 29, sDetails, "GetRegistrationDetailsResult") - (iStart + 31)))
            If sDetails = "InvalidLogOnDetails" Then
            End If
        End If
        Return Nothing
    End Function
#End Region

#Region "New Show Check For Update Form"
    ''' <summary>
    ''' Runs on the UpdateCheck worker thread and writes only lNewversion, which RunWorkerCompleted
    ''' reads after the worker finishes.
    ''' </summary>
    Private Sub UpdateNeeded()
        Dim lVersion As Long

        lVersion = GetBuildNumber("CM+")

        ' Or evaluates both sides, so a newer build on either comparison is enough. Example:
        ' installed 120, stored setting 115 and fetched 118 gives 118 > 115, so lNewversion
        ' becomes 118. A missing setting reads as "0".
        If lVersion > System_InfoBLL.lBuildNumber Or lVersion > Val(GetSetting("CM+", "Controls", "BuildNumber", "0")) Then
            If lVersion > 0 Then
                ' When neither comparison is true, lNewversion is left at whatever value it
                ' already had.
                lNewversion = lVersion
            Else
                lNewversion = 0
            End If
        End If
    End Sub

    Private Sub cmdDownloadCheck_Click(ByVal sender As System.Object, ByVal e As Janus.Windows.Ribbon.CommandEventArgs) Handles cmdDownloadCheck.Click
        ' The Tag holds the version number that UpdateCheck_RunWorkerCompleted stored, so this
        ' click reopens the dialog for that build.
        LaunchUpdateScreen(Val(sender.tag))
    End Sub

    Private Sub LaunchUpdateScreen(ByVal lVersion As Long)
        Dim frmInfo As New FrmUpdateInformation

        'Write to the current user registry, the application support set to 10001 == Emulate IE 10.
        WriteRegString2("PracticeManager.exe", "10001", "Software\\Microsoft\\Internet Explorer\\Main\\FeatureControl\\Feature_Browser_emulation", RegistryValueKind.DWord)

        ' The dialog is modal, so Dispose runs only after the user closes it.
        frmInfo.lversion = lVersion
        frmInfo.ShowDialog()
        frmInfo.Dispose()
    End Sub

    ''' <summary>
    ''' Writes one value under a current-user registry subkey and writes only when the stored value
    ''' differs. If the subkey does not exist, OpenSubKey returns Nothing and nothing is written.
    ''' </summary>
    Public Function WriteRegString2(sReg As String, sValue As String, sSub As String, oType As RegistryValueKind, Optional bCheck As Boolean = False) As String
        Dim sReturn As String = String.Empty
        Dim objRegistryKey As RegistryKey = Nothing
        Dim oRP As New RegistryPermission(RegistryPermissionAccess.Read, "HKEY_CURRENT_USER\\SOFTWARE\\")
        Try
            oRP.AddPathList(RegistryPermissionAccess.AllAccess, "HKEY_CURRENT_USER\\SOFTWARE\\")
            ' The demand covers read access plus full access to the current-user SOFTWARE tree; if
            ' it fails, the Catch shows the message and no value is written.
            oRP.Demand()
            objRegistryKey = Registry.CurrentUser.OpenSubKey(sSub, True)
            If Not objRegistryKey Is Nothing Then
                If bCheck Then
                    ' With bCheck set, the value is treated as a folder path and given a trailing
                    ' backslash before it is compared, so "C:\Data" and "C:\Data\" count as the
                    ' same value.
                    If Not sValue.EndsWith("\") Then
                        sValue &= "\"
                    End If
                End If
                If objRegistryKey.GetValue(sReg) <> sValue Then
                    objRegistryKey.SetValue(sReg, sValue, oType)
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            If Not objRegistryKey Is Nothing Then
                ' Closing in Finally releases the writable handle even when GetValue or SetValue
                ' throws.
                objRegistryKey.Close()
            End If
        End Try

        Return sReturn
    End Function

    Private Sub UpdateCheck_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles UpdateCheck.DoWork
        UpdateNeeded()
    End Sub

    Private Sub UpdateCheck_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles UpdateCheck.RunWorkerCompleted

        ' Zero means no newer build was found, so the command stays hidden and no dialog opens.
        If lNewversion > 0 Then
            cmdDownloadCheck.Tag = lNewversion
            cmdDownloadCheck.Visible = True
            ' The worker is disposed only after an update is found.
            LaunchUpdateScreen(lNewversion)
            UpdateCheck.Dispose()
        End If

    End Sub
#End Region

#End Region

    Private Sub shd_Today_RemovingAppointment(ByVal sender As Object, ByVal e As AppointmentCancelEventArgs) Handles shd_Today.RemovingAppointment
        Dim Objtask As absTask
        Dim Dr As DataRow
        Dim sMessage As String
        Dim result As MsgBoxResult
        Dim Lst As List(Of absTask)
        ' Rows removed while the form is closing or while a sync is in progress are not treated as
        ' user deletions, so no prompt or delete happens then.
        If Not m_MDIIsClosing Then
            If Not m_SyncSignal Then
                sMessage = String.Empty
                Objtask = clsTaskManager.GetInstanceOf("Event")
                ' RefNo on the appointment is the key of the task record, and it is also the key
                ' used to find rows in dtToday below.
                Objtask.Load(CLng(e.Appointment.GetValue("RefNo")))

                If Not Objtask Is Nothing Then
                    'In order to remove a job from shd_today it had to be completed at some point.
                    'So there is no need to allow a delete of a job reminder from here.
                    If Objtask.Type.ToLower = "job" OrElse Objtask.Type.ToLower = "job stage" Then
                        MsgBox("You cannot delete a " & Objtask.Type.ToLower & " reminder.", vbInformation, "Delete " & Objtask.Type)
                        e.Cancel = True
                        Exit Sub
                    End If

                    ' The wording depends on TaskIsRecurring returning 1. Any other value produces
                    ' the prompt that asks about deleting all occurrences.
                    If (clsTaskManager.TaskIsRecurring(Objtask) = 1) Then
                        sMessage = "Delete " & Objtask.Type.ToLower & " reminder" & IIf(Objtask.ClientNo <> 0, " for " & e.Appointment.GetValue("ClientName"), "") & "?"
                    Else
                        sMessage = "This " & Objtask.Type.ToLower & " reminder" & IIf(Objtask.ClientNo <> 0, " for " & e.Appointment.GetValue("ClientName"), "") & " is reocurring." & vbCrLf & "Delete all occurances?"
                    End If
                    result = MsgBox(sMessage, MsgBoxStyle.Question Or MsgBoxStyle.YesNoCancel, "Delete " & Objtask.Type)
                    Select Case result
                        Case MsgBoxResult.Yes
                            'All
                            'Get all occurances of this task.
                            Lst = clsTaskManager.GetAllOccurancesOfTask(Objtask)
                            ' When no occurrences are returned, nothing is deleted even though the
                            ' user chose Yes.
                            If Lst.Count > 0 Then
                                'Get rid of this Task
                                clsTaskManager.DeleteTask(Objtask, True)
                                If Not dtToday Is Nothing Then
                                    If dtToday.Rows.Count > 0 Then
                                        Dim objUq As absTask
                                        For Each objUq In Lst
                                            ' Rows.Find searches the table's primary key, so
                                            ' dtToday must have its key on the RefNo column; each
                                            ' occurrence's row is removed if it is present.
                                            Dr = dtToday.Rows.Find(objUq.RefNo)
                                            If Not Dr Is Nothing Then
                                                dtToday.Rows.Remove(Dr)
                                            End If
                                        Next
                                        ' SYNC runs only when dtToday had rows, so an empty table
                                        ' skips the sync.
                                        SYNC()
                                    End If
                                End If
                            End If
                            Lst = Nothing
                        Case MsgBoxResult.No
                            'Just this one
                            'Get rid of this task.
                            clsTaskManager.DeleteTask(Objtask, False)
                            If Not dtToday Is Nothing Then
                                If dtToday.Rows.Count > 0 Then
                                    ' Only the row for the clicked appointment is removed,
                                    ' matching DeleteTask being told not to remove the other
                                    ' occurrences.
                                    Dr = dtToday.Rows.Find(e.Appointment.GetValue("RefNo"))
                                    If Not Dr Is Nothing Then
                                        dtToday.Rows.Remove(Dr)
                                    End If
                                    SYNC()
                                End If
                            End If
                        Case Else
                            'Cancel does nothing.
                            e.Cancel = True
                    End Select
                    ' Refetch reloads the schedule so it matches dtToday after a delete, or
                    ' restores the item after a cancel.
                    shd_Today.Refetch()
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Handles all the module ribbon buttons and uses the button text to choose the module. The VAT
    ''' filer takes its own licence and launch path; every other module is resolved by clsClientM
    ''' and launched with a GUID value for the selected client.
    ''' </summary>
    Private Sub Module_Click(ByVal sender As Object, ByVal e As Janus.Windows.Ribbon.CommandEventArgs) Handles rbtn_PayrollC.Click, _
        rbtn_AccPlusC.Click, _
       rbtn_AccProdC.Click, _
        rbtn_CTaxC.Click, _
        rbtn_P11DC.Click, _
        rbtn_TaxC.Click, _
        rbtn_TrustsC.Click, _
        rbtn_VATF.Click

        Dim objModule As absProgram
        Dim objGTAN As New GTANBLL
        Dim objQP As New ClientStoreBLL
        Dim objVatPro As New clsProgramVAT
        Dim iGTAN As Long = 0
        Dim sGTAN As String = "N/A"
        Dim RefNo As Long
        Dim Present As Boolean
        Try
            Dim objCommand As ButtonCommand = DirectCast(sender, ButtonCommand)
            If objCommand.Text.ToLower <> "vat filer" Then
                ' objModule stays Nothing for the VAT filer, which is why the generic launch at
                ' the end checks for Nothing.
                objModule = clsClientM.GetProgramContextFromService(objCommand.Text)
            End If
            ' A client reference is only taken from the Clients or Tasks view; any other view
            ' gives -1, which skips the client lookup so sGTAN stays "N/A".
            Select Case m_CurrentForm
                Case CurrentView.Clients : RefNo = frmShowClient.CurrentRowRefno
                Case CurrentView.Tasks : RefNo = frmShowTasks.CurrentRowRefno
                Case Else : RefNo = -1
            End Select


            If objCommand.Text.ToLower <> "vat filer" And RefNo > 0 Then
                sGTAN = objQP.getClientGUIDValues(RefNo, objCommand.Text)
            End If


            If objCommand.Text.ToLower = "vat filer" And Not objVatPro Is Nothing Then
                objVatPro.SetClientData(RefNo)

                If objVatPro.CheckPresentStatus(RefNo) Then
                    Dim sExtraCommand As String
                    Dim sVawLicNo As String = ""

                    ' CheckLicense fills Present by reference; the VAT filer launches only when it
                    ' comes back True.
                    clsClientM.CheckLicense(objVatPro, iGTAN, Present, sVawLicNo, False)
                    If Present Then
                        With objVatPro
                            Dim sVat As String = .CompanyDetail.VAT
                            If sVat <> "" Then
                                ' Builds arguments such as -v 123456789 -n "Acme Ltd"; the name is
                                ' wrapped in double quotes so a name with spaces stays one
                                ' argument.
                                sExtraCommand = " -v " & sVat & " -n " & Chr(34) & .CompanyDetail.Name & Chr(34)
                                If Not .Launch(sExtraCommand) Then
                                    MsgBox(objCommand.Text & " is not installed.", MsgBoxStyle.Information, "Module Launch")
                                End If
                            Else
                                MsgBox("VAT Number is not present for selected client.")
                            End If
                        End With
                    Else
                        If MsgBox("VAT Filer is not registered, Would you like to go to our website to inquire about the module?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then

                            Try
                                ' Opening the web page is wrapped in its own Try, so a failure
                                ' shows a notice instead of reaching the outer handler.
                                Process.Start("https:\\www.vendor.example")
                            Catch ex As Exception
                                MsgBox("Unable to open Lanviria website.", MsgBoxStyle.Information, "Website")
                            End Try
                        End If
                    End If
                Else
                    MsgBox("VAT job is not present for the selected client.")
                End If
            End If

            'vit info hub and validate part code moved to service layer
            If objCommand.Text.ToLower <> "vat filer" And Not objModule Is Nothing Then
                If Not objModule.Launch(sGTAN) Then
                    MsgBox(objCommand.Text & " is not installed.", MsgBoxStyle.Information, "Module Launch")
                End If
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Module Launch")
        Finally
            ' Releasing the references in Finally happens whether the launch succeeded, failed or
            ' threw.
            objVatPro = Nothing
            objModule = Nothing
            objQP = Nothing
            objGTAN = Nothing
        End Try
    End Sub

#Region "Timesheets"

    Public Sub SetDiaryWorkingHours()
        ' The tasks view is only updated once it has been loaded.
        If m_TasksLoaded Then
            frmShowTasks.SetWorkingHours()
        End If
    End Sub

    Public Sub RefreshClientLists()
        Dim Lst As List(Of AssignedToItem)

        'Set the assignedto field in the client detail for easy user change.
        If m_TasksLoaded Then
            ' This assigned-to column refresh depends on the tasks flag, not on any client flag.
            frmShowClient.SetAssignedToCol()
        End If

        'Get a list of users to send to this staff combo.
        If Not frmShowTimesheets Is Nothing Then
            ' The combo is cleared and rebuilt, so repeated calls do not duplicate entries; "All"
            ' always stays first.
            frmShowTimesheets.cboStaff.ComboBox.Items.Clear()

            'have an all option
            frmShowTimesheets.cboStaff.ComboBox.Items.Add("All")
            Lst = clsOptionsManager.GetSimpleUsersList
            For Each usr In Lst
                frmShowTimesheets.cboStaff.ComboBox.Items.Add(usr.Name, usr.Code)
            Next

            ' Preselects the logged-on user, so the timesheets view opens on that user's own
            ' entries.
            frmShowTimesheets.cboStaff.ComboBox.SelectedValue = ClsUser.sUserCode

        End If

        'reports module can now display a period via this combo
        'this was not being updated and therefore could not see past periods.
        If Not frmShowReports Is Nothing Then frmShowReports.PopulateTheStaffGrid()

    End Sub

#End Region

    ''' <summary>
    ''' m_UpdateSignal is set before the lock check, so WaitForUpdateWorker blocks even when this
    ''' instance skips the upgrade, until RunWorkerCompleted clears the flag.
    ''' </summary>
    Private Sub UpgradeWorker_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles UpgradeWorker.DoWork
        m_UpdateSignal = True
        ' Only an instance that finds no upgrade lock performs the fix check, and
        ' m_ISetTheUpdateSignal records that this instance took the lock.
        If clsSystemManager.LockExistsForUpgrade = False Then
            m_ISetTheUpdateSignal = True
            clsSystemManager.OpenLock(m_UpgradeStream, eLockType.upg)
            ' The saved setting holds the date of the last run as text, so CheckforFix runs at
            ' most once per calendar day per user; the date is saved only after it returns.
            If GetSetting("CM+", "Controls", "UpgradeFix") <> Date.Today.ToString Then
                CheckforFix()
                SaveSetting("CM+", "Controls", "UpgradeFix", Date.Today.ToString)
            End If

            clsSystemManager.CloseLock(m_UpgradeStream, eLockType.upg)
            clsSystemManager.RemoveAllLocks(eLockType.upg)
            m_UpgradeStream = Nothing
        Else
            'Skip the update
            Exit Sub
        End If
        ' After its own locks are released, the worker keeps pumping messages until
        ' LockExistsForUpgrade reports that no upgrade lock remains.
        While clsSystemManager.LockExistsForUpgrade = True
            Application.DoEvents()
        End While
    End Sub

    Private Sub UpgradeWorker_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles UpgradeWorker.RunWorkerCompleted
        m_UpdateSignal = False
        If Not frmShowUpdateDialog Is Nothing Then
            frmShowUpdateDialog.Close()
            frmShowUpdateDialog = Nothing
        End If
        'Checks for any submission that have been changed to Authorisation
        'and sends an email to the Signatory
        clsPSCChangeManager.UpdateSubmissions()
    End Sub

    Public Sub WaitForUpdateWorker()
        ' Busy-waits with DoEvents until the UpgradeWorker completion handler clears
        ' m_UpdateSignal; if that flag is never set, the call returns at once.
        While m_UpdateSignal = True
            Application.DoEvents()
        End While
    End Sub

    ''' <summary>
    ''' Pumps messages up to Iterations + 1 times and stops early once m_UpdateSignal is False.
    ''' Example: Delay(100) loops at most 101 times, and returns on its first pass when no upgrade
    ''' is running.
    ''' </summary>
    Public Sub Delay(ByVal Iterations As Long)
        Dim lDelay As Long
        Dim lCount As Long
        lDelay = Iterations
        For lCount = 0 To lDelay
            If Not m_UpdateSignal Then Exit For
            Application.DoEvents()
        Next
    End Sub

    Private Sub bt_StatusLogin_Click(ByVal sender As System.Object, ByVal e As Janus.Windows.Ribbon.CommandEventArgs) Handles bt_StatusLogin.Click
        'stop synchronising so don't allow user to change
        While SyncWorker.IsBusy
            Application.DoEvents()
        End While
        SyncTimer.Enabled = False
        lbl_StatusUser.Text = "Logged Off"
        ClearDownToday()
        If Not m_UserStream Is Nothing Then
            ' Releasing the user lock before Showlogin lets the next login take its own lock.
            clsSystemManager.CloseLock(m_UserStream, eLockType.usr)
            m_UserStream = Nothing
        End If
        Showlogin()

        ' The client delete button is enabled only for the administrator user code, and it is
        ' re-evaluated after every login.
        If ClsUser.sUserCode.ToLower = "administrator" Then
            frmShowClient.bt_Delete.Enabled = True
        Else
            frmShowClient.bt_Delete.Enabled = False
        End If

    End Sub

    Private Sub ReminderTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReminderTimer.Tick
        ' m_Wait makes this a one-shot tick: the flag is cleared and the timer stopped before any
        ' dialog opens, so a long modal dialog cannot trigger it again.
        If m_Wait Then
            m_Wait = False
            ReminderTimer.Enabled = False
            If COSEC_License.Active = True OrElse CM_License.Active = True Then
                ' The reminder form is shown when it was already initialised or when today's list
                ' has reminders; otherwise the reference is just dropped. With neither licence
                ' active, m_ReminderForm is kept.
                If m_ReminderForm.Initialised = True OrElse AnyRemindersInToday() Then
                    Dim frmReminder As ReminderForm = m_ReminderForm
                    frmReminder.ShowDialog()
                    frmReminder.Dispose()
                    m_ReminderForm = Nothing ' 19/08/2010 W-000519
                Else
                    m_ReminderForm = Nothing ' 19/08/2010 W-000519
                End If
            End If
        End If
    End Sub

    'Messy message loop to wait for completion of update task
    Private Sub cmdbUpgradeWorker_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        ' Blocks the worker until no upgrade lock remains; its completion handler then clears
        ' m_UpdateSignal and closes the update dialog.
        While clsSystemManager.LockExistsForUpgrade = True
            Application.DoEvents()
        End While
    End Sub

    Private Sub cmdbUpgradeWorker_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
        m_UpdateSignal = False
        If Not frmShowUpdateDialog Is Nothing Then
            frmShowUpdateDialog.Close()
            frmShowUpdateDialog = Nothing
        End If
    End Sub


    Private Sub MDIMain_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' m_Quit is set during startup, for example by ShowAgreement, and closing here happens
        ' once the form has first been shown.
        If m_Quit Then Me.Close()
    End Sub

    ''' <summary>
    ''' These flags keep this method as its own frame, so the runtime does not inline or optimise
    ''' it.
    ''' </summary>
    <MethodImpl(MethodImplOptions.NoInlining Or MethodImplOptions.NoOptimization)>
    Private Sub LaunchUpgrade(ByVal pFilePath As String)
        Dim sTempFolder As String = "PMTMP"
        Dim CurrentPath As String
        Dim NewPath As String = String.Empty
        Dim AdminMode As Boolean = False
        Dim strLoginName As String = String.Empty
        Dim iLog As StreamWriter
        ' An existing batch file is reused as it stands; a new one is written only when it is
        ' missing.
        If Not File.Exists(Path.Combine(pFilePath, "KeyPMUpgrade.BAT")) Then
            Try
                iLog = New StreamWriter(Path.Combine(pFilePath, "KeyPMUpgrade.BAT"))
                iLog.WriteLine("cmdbupgrade.exe PMRESTART")
                iLog.Close()
            Catch ex As Exception
                ' A failed write in the program folder, for example from missing rights, switches
                ' to a writable temporary folder for the batch file and a copy of the upgrade
                ' program.
                AdminMode = True
            End Try
            If AdminMode Then
                NewPath = Path.GetTempPath()

                If Not String.IsNullOrEmpty(NewPath) Then
                    'if the above retuns a value in win7 then append the path with the code.
                    NewPath = Path.Combine(NewPath, sTempFolder)
                Else
                    'otherwise we have a know location of the folder we can map to for admin users.
                    NewPath = Path.Combine(System.IO.Path.GetPathRoot(Environment.SystemDirectory), sTempFolder)
                End If

                If Not Directory.Exists(NewPath) Then
                    Directory.CreateDirectory(NewPath)
                End If

                If File.Exists(System.IO.Path.Combine(NewPath, "cmdbupgrade.exe")) Then
                    ' Any older copy in the temporary folder is deleted first, because File.Copy
                    ' without overwrite throws when the target already exists.
                    Kill(Path.Combine(NewPath, "cmdbupgrade.exe"))
                End If
                File.Copy(System.IO.Path.Combine(pFilePath, "cmdbupgrade.exe"), System.IO.Path.Combine(NewPath, "cmdbupgrade.exe"))

                iLog = New StreamWriter(System.IO.Path.Combine(NewPath, "KeyPMUpgrade.BAT"))
                iLog.WriteLine("cmdbupgrade.exe PMRESTART")
                iLog.Close()
                ' From here on, pFilePath points at the temporary folder, so the batch file is run
                ' from there.
                pFilePath = NewPath
            End If
        End If

        CurrentPath = Directory.GetCurrentDirectory
        ' The working directory is switched so the batch file's bare cmdbupgrade.exe command
        ' resolves in that folder. Shell does not wait, so the previous directory is restored
        ' straight after launch.
        Directory.SetCurrentDirectory(pFilePath)
        Shell(Path.Combine(pFilePath, "KeyPMUpgrade.BAT"), AppWinStyle.Hide)
        Directory.SetCurrentDirectory(CurrentPath)
    End Sub

    Public Function Showterms(ByVal bAgree As Boolean, ByVal bDisplay As Boolean) As Boolean
        ' m_sExePath is read from the per-user settings and gives the folder holding
        ' LicenceTerms.exe.
        Dim m_sExePath As String = GetSetting("CM+", "Controls", "exePath", Nothing)

        If File.Exists(Path.Combine(m_sExePath, "LicenceTerms.exe")) Then
            ' Booleans are joined as text, so Showterms(True, False) passes " -7!True!False".
            ShellandWait(Path.Combine(m_sExePath, "LicenceTerms.exe"), " -" & 7 & "!" & bAgree & "!" & bDisplay)
            ' The result depends on the LIC setting left by the terms program: any non-zero value
            ' gives True. If the program is missing, a message is shown and True is returned.
            If GetSetting("CM+", "Controls", "LIC", 0) <> 0 Then
                Showterms = True
            Else
                Showterms = False
            End If
        Else
            MessageBox.Show("Unable to find the file " & Path.Combine(m_sExePath, "LicenceTerms.exe"))
            Showterms = True
        End If
    End Function

    Private Function ShowAgreement() As Boolean
        Dim m_AgreementAccept As Boolean
        Dim bAgreement_Accept As Boolean = False
        Dim bAgree As Boolean
        Dim bDisplay As Boolean

        Try
            ' Get the values of the flags that track whether the user has accepted the
            ' agreements.
            Dim Info As New System_InfoBLL
            ' Both flags are filled by reference from the stored agreement state.
            System_InfoBLL.Get_Agreement_Accept_Flag(bAgree, bDisplay)

            If Not bAgree Then
                ' Without a recorded agreement, the terms are shown once with the display flag on,
                ' and bAgreement_Accept stops the second call below.
                m_Quit = Showterms(True, True)
                bAgreement_Accept = True
            End If

            If Not (bAgreement_Accept) Then
                m_Quit = Showterms(True, False)
            End If

            ' The accept flag is stored only when m_Quit is False.
            If Not m_Quit Then System_InfoBLL.Set_Telerik_Accept_Flag(True)

        Catch ex As Exception
            MsgBox(ex.Message)
            ' Any failure sets m_Quit, so MDIMain_Shown closes the main form.
            m_Quit = True
        End Try
        Return m_AgreementAccept
    End Function

    Private Sub bt_Agreement_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Agreement.Click
        Showterms(False, True)
    End Sub

    Private m_TestingCredentials As Boolean

    Private Sub btn_TestBRAROZOCredentials_Click(sender As Object, e As System.EventArgs) Handles btn_TestBRAROZOCredentials.Click
        Dim bEnableButton As Boolean = False
        ' m_TestingCredentials stops a second click from re-entering while the message box or
        ' DoEvents pumps messages.
        If m_TestingCredentials = True Then Exit Sub
        m_TestingCredentials = True

        If Not String.IsNullOrEmpty(tb_OSUsername.Text) AndAlso Not String.IsNullOrEmpty(tb_OSPassword.Text) Then
            ' Only attempts with both fields filled count towards the three-attempt limit; blank
            ' fields only set error icons.
            m_TestCredCount += 1
            lbl_TestMaxMessage.Visible = False
            If clsSystemManager.TestOpenspaceCredentials(Application.ExecutablePath, tb_OSUsername.Text, tb_OSPassword.Text, False) Then
                MsgBox("BRAROZO OpenSpace Username and Password are correct.", MsgBoxStyle.Information, "BRAROZO OpenSpace")
                Application.DoEvents()
                ' A successful test resets the count, so the user gets three fresh attempts.
                m_TestCredCount = 0
            Else
                bEnableButton = True
            End If
        Else
            If String.IsNullOrEmpty(tb_OSUsername.Text) Then
                ep_Main.SetError(tb_OSUsername, "To test BRAROZO OpenSpace credentials a Username is required.")
            End If
            If String.IsNullOrEmpty(tb_OSPassword.Text) Then
                ep_Main.SetError(tb_OSPassword, "To test BRAROZO OpenSpace credentials a Password is required.")
            End If
        End If

        ' Below three counted attempts the button stays enabled. Example: failures one and two
        ' leave it on; the third failure disables it, moves focus to the username box and shows
        ' the limit message. If the third count came from a success, bEnableButton is False and
        ' the button is left as it was.
        If m_TestCredCount < 3 Then
            btn_TestBRAROZOCredentials.Enabled = True
        Else
            If bEnableButton Then
                btn_TestBRAROZOCredentials.Enabled = False
                tb_OSUsername.Focus()
                lbl_TestMaxMessage.Visible = True
            End If
        End If
        m_TestingCredentials = False
    End Sub

    Private Sub tb_OSUsername_Enter(sender As Object, e As System.EventArgs) Handles tb_OSUsername.Enter
        ' Entering a box clears the error icon set for it when it was blank.
        ep_Main.SetError(tb_OSUsername, String.Empty)
    End Sub

    Private Sub tb_OSPassword_Enter(sender As Object, e As System.EventArgs) Handles tb_OSPassword.Enter
        ep_Main.SetError(tb_OSPassword, String.Empty)
    End Sub

    Public Sub SaveLoggedOnUserMySettings()
        ' The order matters: the screen options are copied into the user object before the dirty
        ' check, so Save sees the edits before the form is reset for the logged-in user.
        UserOptionsToClass()
        If ClsUser.SystemUser.Dirty Then ClsUser.SystemUser.Save()
        SaveUsersWhoCanViewMyDiary()
        SetFormForLoggedInUser(False, True)
    End Sub

    Private Sub SetupMySettingsBackstage()
        Dim bTestOSCredentials As Boolean
        ' m_Loading stays True while the controls are filled from the reloaded user, and is
        ' cleared at the end.
        m_Loading = True
        ClsUser.SystemUser.Load(ClsUser.SystemUser.RefNo)
        UserOptionsPopulateCombos()
        m_TestCredCount = 0
        lbl_TestMaxMessage.Visible = False
        btn_TestBRAROZOCredentials.Enabled = True

        ' The credential controls appear only with the module licence, the group's permission to
        ' use the service and a setting that requires the user's own credentials.
        bTestOSCredentials = KIOSpace_License.Active AndAlso ClsUser.SystemUser.Group.ModulePermissions.UseOpenSpace AndAlso ClsUser.SystemUser.Group.ModulePermissions.UseCredentials = eOpenSpaceCredentials.Own

        tb_OSUsername.Visible = bTestOSCredentials
        tb_OSPassword.Visible = bTestOSCredentials
        btn_TestBRAROZOCredentials.Visible = bTestOSCredentials
        lblOSName.Visible = bTestOSCredentials
        lblOSPass.Visible = bTestOSCredentials
        lblOpenspaceHeader.Visible = bTestOSCredentials
        lnk_BRAROZOOpenSpace.Visible = bTestOSCredentials

        If Not ClsUser.SystemUser.Group.TaskPermissions.TaskTimesheetBilling Then
            ' Without billing permission, a start view of 2 (billing) falls back to 0 (clients),
            ' so the selection below never targets the hidden billing button; the reports button
            ' moves into its place.
            If ClsUser.SystemUser.TypeOfBar = 2 Then ClsUser.SystemUser.TypeOfBar = 0
            rb_User_Billing.Visible = False
            rb_User_Reports.Left = rb_User_Billing.Left
        End If

        With ClsUser.SystemUser
            ' TypeOfBar values 0 to 5 map to the six start-view buttons; any other value leaves
            ' all of them unchanged here.
            Select Case .TypeOfBar
                Case 0 : rb_User_Clients.Checked = True
                Case 1 : rb_User_Tasks.Checked = True
                Case 2 : rb_User_Billing.Checked = True
                Case 3 : rb_User_Timesheets.Checked = True
                Case 4 : rb_User_Reports.Checked = True
                Case 5 : rb_User_Comms.Checked = True
            End Select

            cb_User_TodaysTasks.Checked = .TaskList
            cb_User_NotesTree.Checked = .Notes
            tb_User_NotesNum.Text = .NoteNumber.ToString
            If Not ClsUser.SystemUser.Group.TaskPermissions.TaskEmail Then
                If cbo_User_CommType.Items.Contains("Email") Then cbo_User_CommType.Items.Remove("Email")
                ' Without email permission, Email is removed from the choices and a default of
                ' email becomes Letter, so SelectedItem always points at an item still in the
                ' list.
                If .DefaultComm.ToLower = "email" Then .DefaultComm = "Letter"
            Else
                If Not cbo_User_CommType.Items.Contains("Email") Then cbo_User_CommType.Items.Add("Email")
            End If
            cbo_User_CommType.SelectedItem = .DefaultComm

            cbo_User_CommDirection.SelectedItem = .DefaultCommInOut
            cbo_User_CommStatus.SelectedValue = .DefaultCommStatus
            cb_User_Printer.Checked = .Print_Options
            Select Case .Search
                Case 0 : cb_User_rdo_StartNow.Checked = True
                Case 1 : cb_User_rdo_Workflow.Checked = True
            End Select

            Select Case .DayShift
                ' DayShift 2 selects the Friday option; every other value selects the Leave
                ' option.
                Case 2 : cb_User_rdo_Friday.Checked = True
                Case Else : cb_User_rdo_Leave.Checked = True
            End Select

            tb_OSUsername.Text = .OpenspaceUsername
            tb_OSPassword.Text = .OpenspacePassword
        End With

        FillOtherUsers()
        m_Loading = False

    End Sub

    Private Sub tb_OSUsername_KeyPress(sender As Object, e As KeyPressEventArgs) Handles tb_OSUsername.KeyPress
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Return) Then
            ' Handled stops the Enter key from being processed further by the text box; the key
            ' only moves focus to the password box.
            e.Handled = True
            tb_OSPassword.Focus()
        End If
    End Sub

    Private Sub tb_OSPassword_KeyPress(sender As Object, e As KeyPressEventArgs) Handles tb_OSPassword.KeyPress
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Return) Then
            e.Handled = True
            ' Enter in the password box moves focus to the test button rather than pressing it, so
            ' the user still clicks to run the test.
            btn_TestBRAROZOCredentials.Focus()
        End If
    End Sub

End Class
