' Runs the main window's startup sequence and the handlers behind its ribbon, backup, restore and
' practice-details controls. On load the form checks that the database exists and reads its debug
' switches from the registry. It then waits on any pending upgrade, prepares folders, databases
' and templates, clears old lock files and opens its own, shows the client view, and finally
' either prompts for a login or signs the administrator in directly. SetFormForLoggedInUser
' applies the current user's group permissions and licences to tabs, panels and buttons, so it
' must run only once a user is known. Presenter (practice) details are read into text boxes and
' written back through the shared oPresenter_BO object.
Imports System.IO
Imports System.Data.OleDb
Imports CompanySecretary_APP.ModRegularExpressions
Imports System.Text.RegularExpressions
Imports CompanySecretary_APP.ModGlobal
Imports ClientManager_BLL
Imports Microsoft.Win32


Partial Public Class MDIMain
    Inherits System.Windows.Forms.Form

#Region "Startup Form Load Routine"

    ''' <summary>
    ''' Startup is strictly ordered, and each Return or m_Quit flag stops every later step. Lock
    ''' cleanup and the login branch only run once the database checks, any upgrade dialog and
    ''' ShowAgreement have all left m_Quit False.
    ''' </summary>
    Private Sub Form2_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The title is blanked and the form repainted before any dialog can appear over it.
        Me.Text = ""
        Me.Refresh()

        ' With no database there is nothing to load, so the data path is shown and the application
        ' exits. The Return is needed because Application.Exit does not stop the rest of this
        ' handler.
        If (Not ClientManager_BLL.clsSystemManager.MyDatabaseExists) Then
            MsgBox("Practice Manager is unable to find its database!" & vbCrLf & "Practice Manager data path is: -" & vbCrLf & ClientManager_BLL.clsSystemManager.DataPath &
                   vbCrLf & "Please verify this path and call Support." & vbCrLf & "Practice Manager will now exit.", MsgBoxStyle.Critical, "Data Error")
            ModGlobal.bDBExit = True
            Application.Exit()
            Return
        End If

        ' Each switch is on only when its value under the CM+ Controls registry section is exactly
        ' "1". A missing value falls back to "0", which leaves the switch off.
        PMDebugVersion = GetSetting("CM+", "Controls", "PMDebug", "0") = "1"

        'enable debug for all clients
        PMDebugCharities = True
        PMDebugCheckCHXSD = GetSetting("CM+", "Controls", "PMDebugCHXSD", "0") = "1"
        PMDebugMultiDist = GetSetting("CM+", "Controls", "PMDebugMultiDist", "0") = "1"
        PMDebugDataMine = GetSetting("CM+", "Controls", "PMDebugDataMine", "0") = "1"
        PMDebugWithdrawal = GetSetting("CM+", "Controls", "PMDebugWithdrawal", "0") = "1"
        PMDebugDLF = GetSetting("CM+", "Controls", "PMDebugDLF", "0") = "1"
        PMSupportTest = GetSetting("CM+", "Controls", "PMSupportTest", "0") = "1"
        PMDebugReports = GetSetting("CM+", "Controls", "PMDebugReports", "0") = "1"
        PMDebugPSC062017 = GetSetting("CM+", "Controls", "PMDebugPSC062017", "0") = "1"
        PMDebugEmailAttach = GetSetting("CM+", "Controls", "PMDebugEmailAttach", "0") = "1"
        ' These two flags are set to True after being read, so their registry values have no
        ' effect.
        PMDebugPSC062017 = True
        PMDebugReports = True

        '==========================================================================================================
        ' ... Ensure that any active updating has completed, in the event of a support call ...
        '==========================================================================================================

        Try
            ' If the Upgrade1.upg lock exists, a modal update dialog blocks startup until it
            ' closes. Before it opens, m_UpdateSignal is cleared and UpgradeFlag is set to 1.
            If (ClientManager_BLL.clsSystemManager.LockExistsForUpgrade("Upgrade1.upg")) Then
                If (frmShowUpdateDialog Is Nothing) Then frmShowUpdateDialog = New frmUpdateDialog
                m_UpdateSignal = False
                frmShowUpdateDialog.UpgradeFlag = 1
                frmShowUpdateDialog.ShowDialog()
            End If

            ' This call sits in the same Try as the lock check, so an OleDbException from either
            ' is handled by the Catch below.
            ClientManager_BLL.Utility.SetPassword("<DB_PASSWORD_A>", "<DB_PASSWORD_B>")


        Catch ex As OleDbException
            ' An error is treated as the database being held by another program only if its
            ' message contains "file already in use". In that case m_Quit and bDBExit are set and
            ' startup stops. Any other OleDb error falls through, and startup continues.
            If ex.Message.Contains("file already in use") Then
                MessageBox.Show("Practice Manager could not open the ClientDB09.mdb database because it is being upgraded by another program.", "Practice Manager Database Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

                m_Quit = True
                bDBExit = True
                Return
            End If
        Catch ex As Exception
            'Other exception error
        End Try
        PMSchemaTestLocation = GetSetting("CM+", "Controls", "PMSchemaTestLocation", "0") = "1"
        Try
            ' The result is passed to CMCoordinator when the administrator is signed in
            ' automatically. If the check throws, the message is shown and the flag keeps its
            ' previous value.
            PMDebugNationality = ClientManager_BLL.Utility.DoesNationalityTableExist
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        Try
            PMR64_8Switch = True
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        btn_Export.Visible = True
        ModGlobal.CompaniesHouseARDaysDueCheck()

        '==========================================================================================================
        ' ... Check if the Upgrade process exists if so run it and quit PM ...
        '==========================================================================================================

        'get the location of the program files.
        cmdbPath = ModGlobal.GetRegStringExePath()
        'always remove the upgrade locks.
        ClientManager_BLL.clsSystemManager.RemoveAllLocks(ClientManager_BLL.eLockType.upg)
        ' An upgrade is launched only when the client store reports one is required and
        ' cmdbupgrade.exe exists. The file name is appended directly to cmdbPath, so that path
        ' must end with a separator. Setting m_Quit then skips the rest of startup.
        If (oClientStoreBLL.IsUpgradeRequired() AndAlso System.IO.File.Exists(cmdbPath & "cmdbupgrade.exe")) Then
            LaunchUpgrade(cmdbPath)
            m_Quit = True
        End If

        If Not m_Quit Then

            ' Unlike the earlier check, no lock name is passed here. UpgradeFlag is 0 when this
            ' instance set the update signal itself, and 1 otherwise.
            If clsSystemManager.LockExistsForUpgrade Then
                If (frmShowUpdateDialog Is Nothing) Then frmShowUpdateDialog = New frmUpdateDialog

                If m_ISetTheUpdateSignal Then
                    frmShowUpdateDialog.UpgradeFlag = 0
                Else
                    frmShowUpdateDialog.UpgradeFlag = 1
                End If

                frmShowUpdateDialog.ShowDialog()
            End If

            ' The upgrade worker runs in the background while a fixed Delay holds startup before
            ' the software details and the splash screen.
            UpgradeWorker.RunWorkerAsync()
            Delay(10000)


            PopulateSoftwareDetails()

            ' The splash screen is modal, so loading continues only after it closes. DoEvents then
            ' lets pending paint messages run.
            FrmSplash.ShowDialog()
            FrmSplash.Dispose()
            Application.DoEvents()

            ' The ribbon button rbtn_AccPlusC is shown only when CheckCompacInstalled returns
            ' True.
            rbtn_AccPlusC.Visible = CheckCompacInstalled()

            MainPanelManager.SaveComponentSettings()
            MainPanelManager.LoadComponentSettings()

            LoadDetails()

            If CM_License.Active Then
                ' Runs only for an active licence, passing the licence's Max value.
                ClientManager_BLL.ClsUpgradefix.MakeVisibleUpTo(CM_License.Max)
            End If

            Dim VersionString As String = String.Format(lblVersion.Text, My.Application.Info.Version.Major, My.Application.Info.Version.Minor)

            ' If CM+ is disabled for a user then hide the CM+ tabs
            CMAccessView()

            ' The coordinator must exist before fixPaths runs, because fixPaths sets its PMDebug
            ' property.
            ModGlobal.fCompanySecretary = New ClientManager_BLL.CoSecCoordinator

            'set up the path the language independant verison of the templates
            System_InfoBLL.setSystemPaths(ModGlobal.GetRegStringDataPath)

            ' setSystemPaths must run first, because fixPaths reads the template and document
            ' paths from System_InfoBLL.
            fixPaths()

            'now remove the existing locks
            ClientManager_BLL.clsSystemManager.RemoveAllLocks(ClientManager_BLL.eLockType.loc)
            ' All three lock types are cleared first, and only then does this instance open its
            ' own loc lock on m_Stream.
            ClientManager_BLL.clsSystemManager.RemoveAllLocks(ClientManager_BLL.eLockType.usr)
            ClientManager_BLL.clsSystemManager.RemoveAllLocks(ClientManager_BLL.eLockType.upg)
            'now open a general config lock and never close it again until closing.
            ClientManager_BLL.clsSystemManager.OpenLock(m_Stream, ClientManager_BLL.eLockType.loc)


            m_CurrentForm = CurrentView.Clients
            ' The client view becomes a maximized MDI child. Its RibbonGroup5 is visible if either
            ' the company secretarial licence or the CM licence is active.
            frmShowClient.MdiParent = Me
            frmShowClient.WindowState = FormWindowState.Maximized
            Me.frmShowClient.RibbonGroup5.Visible = (ModGlobal.COSEC_License.Active OrElse ModGlobal.CM_License.Active)

            frmShowClient.Show()

            ' DoEvents is called twice so the client view can finish painting before the update
            ' check and the agreement dialog.
            Application.DoEvents()
            Application.DoEvents()

            ' The update check runs on a background worker unless PromptUpdate is 2.
            If System_InfoBLL.PromptUpdate <> 2 Then UpdateCheck.RunWorkerAsync()
            Delay(2000)
            ShowAgreement()
            If Not m_Quit Then
                ClientManager_BLL.AssignedToItems.Refresh()

                ' A login prompt appears if PWDSkip is "0" (the default), if more than one
                ' assigned-to user exists, if an administrator lock exists, or if the
                ' administrator has a password. For example, with PWDSkip "1", one user, no lock
                ' and no password, the administrator is signed in without a prompt.
                If GetSetting("CM+", "Controls", "PWDSkip", "0") = "0" Then
                    Showlogin()
                ElseIf (ClientManager_BLL.AssignedToItems.PopulatedList.Count > 1) Then
                    Showlogin()
                Else
                    If (ClientManager_BLL.clsSystemManager.LockExistsForUser("ADMINISTRATOR") = False) Then
                        'set up the user details
                        ClientManager_BLL.ClsUser.SetDetails("ADMINISTRATOR")
                        If ClientManager_BLL.ClsUser.IsPasswordSet Then
                            Showlogin()
                        Else
                            ' The administrator lock is checked again just before the user lock is
                            ' opened on m_UserStream.
                            If (ClientManager_BLL.clsSystemManager.LockExistsForUser("ADMINISTRATOR") = False) Then
                                ClientManager_BLL.clsSystemManager.OpenLock(m_UserStream, ClientManager_BLL.eLockType.usr)
                                ' The coordinator receives the debug and nationality flags read
                                ' earlier, and SetFormForLoggedInUser then applies the
                                ' administrator's permissions.
                                fClientManager = New ClientManager_BLL.CMCoordinator(PMDebugVersion, PMDebugNationality)
                                SetFormForLoggedInUser()
                            End If
                        End If
                    Else
                        Showlogin()
                    End If

                End If
                ' This runs after whichever login path was taken. Delete is enabled only for the
                ' user code "administrator", matched without regard to case.
                If (ClientManager_BLL.ClsUser.sUserCode.ToLower = "administrator") Then
                    frmShowClient.bt_Delete.Enabled = True
                Else
                    frmShowClient.bt_Delete.Enabled = False
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Each of the four configured paths is skipped when empty and created when missing. One
    ''' trailing backslash is removed first, so "D:\Data\Minutes\" becomes "D:\Data\Minutes". The
    ''' method then passes the debug flag on, sets up the databases and copies the initial
    ''' templates. fCompanySecretary must already exist when it is called.
    ''' </summary>
    Private Sub fixPaths()
        'create the minutes and share certificate folders if they do not exist.
        If System_InfoBLL.MinutesTemplatesPath <> "" Then
            If Not System.IO.Directory.Exists(System_InfoBLL.MinutesTemplatesPath) Then
                Dim CopySource As String = System_InfoBLL.MinutesTemplatesPath
                If CopySource.EndsWith("\") Then
                    CopySource = CopySource.Substring(0, CopySource.Length - 1)
                End If
                System.IO.Directory.CreateDirectory(CopySource)
            End If
        End If
        If System_InfoBLL.MinutesDocumentsPath <> "" Then
            If Not System.IO.Directory.Exists(System_InfoBLL.MinutesDocumentsPath) Then
                Dim CopySource As String = System_InfoBLL.MinutesDocumentsPath
                If CopySource.EndsWith("\") Then
                    CopySource = CopySource.Substring(0, CopySource.Length - 1)
                End If
                System.IO.Directory.CreateDirectory(CopySource)
            End If
        End If
        If System_InfoBLL.ShareCertificateTemplatePath <> "" Then
            If Not System.IO.Directory.Exists(System_InfoBLL.ShareCertificateTemplatePath) Then
                Dim CopySource As String = System_InfoBLL.ShareCertificateTemplatePath
                If CopySource.EndsWith("\") Then
                    CopySource = CopySource.Substring(0, CopySource.Length - 1)
                End If
                System.IO.Directory.CreateDirectory(CopySource)
            End If
        End If
        If System_InfoBLL.ShareCertificateDocumentsPath <> "" Then
            If Not System.IO.Directory.Exists(System_InfoBLL.ShareCertificateDocumentsPath) Then
                Dim CopySource As String = System_InfoBLL.ShareCertificateDocumentsPath
                If CopySource.EndsWith("\") Then
                    CopySource = CopySource.Substring(0, CopySource.Length - 1)
                End If
                System.IO.Directory.CreateDirectory(CopySource)
            End If
        End If
        'pass to the COSEC module the debug setting - used to bypass the billing converstion checks.
        fCompanySecretary.PMDebug = PMDebugVersion

        Dim cls As ClientManager_BLL.ClsUpgradefix = New ClientManager_BLL.ClsUpgradefix
        Try
            ' A failure here is only shown to the user, and the template copy below still runs.
            ClientManager_BLL.clsClientM.SetUpDatabases("<DB_PASSWORD_A>", "<DB_PASSWORD_C>", "<DB_PASSWORD_A>", "<DB_PASSWORD_D>", _
                                                        "<DB_PASSWORD_E>", "<DB_PASSWORD_E>", "<DB_PASSWORD_E>")
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

        ' The share certificate template goes to the share certificate template folder, and the
        ' two minutes templates go to the minutes templates folder. Both folders were created
        ' above when missing.
        Dim x As String() = {"LANVIRIA SHARE CERT.docx"}
        cls.Copy_Initial_Template_Doc_Mark2(System_InfoBLL.ShareCertificateTemplatePath, x)
        x = {"Minutes of a Meeting of the Directors.docx", _
            "Minutes of a Meeting of the Members (LLP).docx"}
        cls.Copy_Initial_Template_Doc_Mark2(System_InfoBLL.MinutesTemplatesPath, x)


    End Sub

#End Region

#Region "Helper and Utility Functions"

    ''' <summary>
    ''' This only hides the tabs and closes the panels when the CM licence is inactive. Nothing here
    ''' makes them visible again when the licence is active.
    ''' </summary>
    Private Sub CMAccessView()
        If (Not ModGlobal.CM_License.Active) Then
            With Me.Ribbon1
                .Tabs("rbt_Tasks").Visible = False
                .Tabs("lanviRiasheets").Visible = False
                .Tabs("keyBilling").Visible = False
                .Tabs("rtabCommunications").Visible = False
            End With

            'hide deadline and today panel
            Me.pnl_Deadlines.Closed = True
            Me.pnl_Unassinged.Closed = True
            Me.pnl_Today.Closed = True
        End If
    End Sub

    ''' <summary>
    ''' The first call caches the original company secretarial licence state as "True" or "False" in
    ''' m_CosecLicenseBuffer, so each later user can be restored from it. For example, with an
    ''' active licence the buffer holds "True". A user without Cosec access sets Active to False,
    ''' and the next user with access gets CBool("True"), so Active is True again.
    ''' </summary>
    Private Sub SetFormForLoggedInUser(Optional ByVal UserRefresh As Boolean = True, Optional ByVal ByPassTabs As Boolean = False)
        If String.IsNullOrEmpty(m_CosecLicenseBuffer) = True Then
            m_CosecLicenseBuffer = ModGlobal.COSEC_License.Active.ToString
        End If

        If ClientManager_BLL.ClsUser.SystemUser.Group.ModulePermissions.CosecAccess = False Then
            ModGlobal.COSEC_License.Active = False
        Else
            ModGlobal.COSEC_License.Active = CBool(m_CosecLicenseBuffer)
        End If

        'check if CM is active for the user and not a trial
        CMAccessView()

        '================================================================================================================
        ' ... If CM+ is active, we need to check to see what buttons we can see.
        '================================================================================================================


        If CM_License.Active Then

            ' When the CM licence is active, the billing tab follows the group's timesheet billing
            ' task permission.
            Me.Ribbon1.Tabs("keyBilling").Visible = ClientManager_BLL.ClsUser.SystemUser.Group.TaskPermissions.TaskTimesheetBilling
        End If



        ' The credentials tested come from the user's own record or from the group, depending on
        ' UseCredentials. Any other setting, or a group without OpenSpace use, marks the
        ' credentials as not valid.
        If KIOSpace_License.Active Then
            If ClientManager_BLL.ClsUser.SystemUser.Group.ModulePermissions.UseOpenSpace Then
                Select Case ClientManager_BLL.ClsUser.SystemUser.Group.ModulePermissions.UseCredentials

                    Case ClientManager_BLL.eOpenSpaceCredentials.Own

                        ClientManager_BLL.ClsUser.SystemUser.OpenspaceCredentialsValid = ClientManager_BLL.clsSystemManager.TestOpenspaceCredentials(Application.ExecutablePath, ClientManager_BLL.ClsUser.SystemUser.OpenspaceUsername, ClientManager_BLL.ClsUser.SystemUser.OpenspacePassword, True)

                    Case ClientManager_BLL.eOpenSpaceCredentials.Group
                        ClientManager_BLL.ClsUser.SystemUser.OpenspaceCredentialsValid = ClientManager_BLL.clsSystemManager.TestOpenspaceCredentials(Application.ExecutablePath, ClientManager_BLL.ClsUser.SystemUser.Group.ModulePermissions.OpenSpaceUsername, ClientManager_BLL.ClsUser.SystemUser.Group.ModulePermissions.OpenSpacePassword, True)
                    Case Else
                        ClientManager_BLL.ClsUser.SystemUser.OpenspaceCredentialsValid = False
                End Select
            Else
                ClientManager_BLL.ClsUser.SystemUser.OpenspaceCredentialsValid = False
            End If
        End If

        ' The client tab is selected while frmShowClient applies its own permissions, and the
        ' previously selected tab is then restored.
        Dim tabcache As Janus.Windows.Ribbon.RibbonTab = Ribbon1.SelectedTab
        Ribbon1.SelectedTab = rbtClients
        frmShowClient.SetFormForLoggedInUser()
        Ribbon1.SelectedTab = tabcache
        If Not (ByPassTabs) Then
            ' Without an active or trial CM licence, the client tab is always selected. Otherwise
            ' TypeOfBar picks the starting tab, from 1 for Tasks to 5 for Communications. A trial
            ' with an inactive licence forces tid to 0, which gives Clients. A chosen tab that is
            ' hidden also falls back to Clients.
            If Not ModGlobal.CM_License.Active And Not ModGlobal.CM_License.Trial Then
                Ribbon1.SelectedTab = rbtClients
            Else
                Dim tid As Long = ClientManager_BLL.ClsUser.SystemUser.TypeOfBar
                If Not CM_License.Active Then tid = 0
                Select Case tid
                    Case 1
                        If rbt_Tasks.Visible Then
                            Ribbon1.SelectedTab = rbt_Tasks
                        Else
                            Ribbon1.SelectedTab = rbtClients
                        End If

                    Case 2
                        If rbtBilling.Visible Then
                            Ribbon1.SelectedTab = rbtBilling
                        Else
                            Ribbon1.SelectedTab = rbtClients
                        End If
                    Case 3
                        If rbtTimesheets.Visible Then
                            Ribbon1.SelectedTab = rbtTimesheets
                        Else
                            Ribbon1.SelectedTab = rbtClients
                        End If
                    Case 4
                        If ribTab_Reports.Visible Then
                            Ribbon1.SelectedTab = ribTab_Reports
                        Else
                            Ribbon1.SelectedTab = rbtClients
                        End If
                    Case 5
                        If rtabCommunications.Visible Then
                            Ribbon1.SelectedTab = rtabCommunications
                        Else
                            Ribbon1.SelectedTab = rbtClients
                        End If
                    Case Else

                        Ribbon1.SelectedTab = rbtClients
                End Select
            End If
        End If
        ' Presenter fields become editable and the save button visible only with the
        ' PracticeDetails menu permission.
        EnablePresenterControls(ClientManager_BLL.ClsUser.SystemUser.Group.MenuPermissions.PracticeDetails)
        bt_FullBackup.Enabled = ClientManager_BLL.ClsUser.SystemUser.Group.MenuPermissions.Backup
        bt_FullRestore.Enabled = ClientManager_BLL.ClsUser.SystemUser.Group.MenuPermissions.Restore

        GroupBox2.Visible = ClientManager_BLL.ClsUser.SystemUser.Group.MenuPermissions.Backup
        GroupBox3.Visible = ClientManager_BLL.ClsUser.SystemUser.Group.MenuPermissions.Restore
        ' When only Restore is allowed, its box moves up into Backup's position so no empty gap is
        ' left.
        If GroupBox3.Visible = True AndAlso GroupBox2.Visible = False Then
            GroupBox3.Top = GroupBox2.Top
        End If

        ' The support button is shown only for the "administrator" user code, compared trimmed and
        ' without regard to case.
        If ClientManager_BLL.ClsUser.sUserCode.ToLower.Trim = "administrator" Then
            btn_Support.Visible = True
        Else
            btn_Support.Visible = False
        End If

        lbl_StatusUser.Text = "Logged In User : " & ClientManager_BLL.ClsUser.sUserName

        ' Passing False skips RefreshUser, so the rest of the permission update runs without it.
        If UserRefresh Then
            RefreshUser()
        End If
    End Sub

#End Region

#Region "User Interface"

    Private Sub bt_Close_Click(ByVal sender As Object, ByVal e As Janus.Windows.Ribbon.CommandEventArgs) Handles bt_Exit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' This is wired to the Click events. Backup is enabled while any of the three backup options
    ''' is checked.
    ''' </summary>
    Private Sub opt_Backup_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles opt_BackupAttached.Click, opt_BackupMerged.Click, opt_BackupTemplate.Click
        If opt_BackupTemplate.Checked Or opt_BackupMerged.Checked Or opt_BackupAttached.Checked Then
            bt_Backup.Enabled = True
        Else
            bt_Backup.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Restore is enabled while any of the template, merged or attached restore options is checked.
    ''' </summary>
    Private Sub opt_Restore_CheckChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles opt_RestoreTemplate.Click, opt_RestoreMerged.Click, opt_RestoreAttached.Click
        If (opt_RestoreTemplate.Checked _
           OrElse opt_RestoreMerged.Checked) _
           Or opt_RestoreAttached.Checked Then
            bt_Restore.Enabled = True
        Else
            bt_Restore.Enabled = False
        End If
    End Sub

    Private Sub bt_PresenterSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_PresenterSave.Click
        WritePresenterDetails()
    End Sub

    Private Sub EnablePresenterControls(ByVal bEnable As Boolean)
        tb_PresenterName.Enabled = bEnable
        tb_Add1.Enabled = bEnable
        tb_Add2.Enabled = bEnable
        tb_PostTown.Enabled = bEnable
        tb_County.Enabled = bEnable
        tb_Postcode.Enabled = bEnable
        MCountryCombo.Enabled = bEnable
        tb_Phone.Enabled = bEnable
        tb_Fax.Enabled = bEnable
        tb_Email.Enabled = bEnable
        bt_PresenterSave.Visible = bEnable
    End Sub

    ''' <summary>
    ''' The country list is filled before MCountryCombo.Value is set, so the stored code can match
    ''' an item. A record ID of 0 shows an error and leaves every text box unchanged.
    ''' </summary>
    Private Sub ReadPresenterDetails()
        Try
            oPresenter_BO = oPresenter_BLL.bo_GetTop()

        Catch ex As Exception
            Throw ex
        End Try
        PopulateCountryList()

        With oPresenter_BO
            If CLng(oPresenter_BO.ID) = 0 Then
                MsgBox("Error reading Presenter Details", MsgBoxStyle.Critical, "Presenter Details")
                Exit Sub
            End If

            tb_PresenterName.Text = CStr(.PresenterName)
            tb_Add1.Text = CStr(oPresenter_BO.Premise)
            tb_Add2.Text = CStr(oPresenter_BO.Street)
            tb_PostTown.Text = CStr(oPresenter_BO.PostTown)
            tb_County.Text = CStr(oPresenter_BO.County)
            tb_Postcode.Text = CStr(oPresenter_BO.PostCode)
            MCountryCombo.Value = .Country
            tb_Phone.Text = CStr(oPresenter_BO.Phone)
            tb_Fax.Text = CStr(oPresenter_BO.Fax)
            tb_Email.Text = CStr(oPresenter_BO.Email)


        End With
    End Sub

    ''' <summary>
    ''' The first column of each row (index 1) becomes the item value and the next column the
    ''' display text. The first country is preselected whenever any rows are returned. Errors are
    ''' shown in full, and the list is left as far as it got.
    ''' </summary>
    Private Sub PopulateCountryList()
        Dim objCountryLookups As New CountryLookups
        Dim dt As DataTable, row As DataRow
        Try
            dt = objCountryLookups.bo_GetAllCountryCodes(1)
            With MCountryCombo.DropDownList
                For Each row In dt.Rows
                    .AddItem(row(1), row(2))
                Next
            End With

            MCountryCombo.ValueMember = "Code"
            MCountryCombo.DisplayMember = "Country"

            If dt.Rows.Count > 0 Then
                MCountryCombo.SelectedIndex = 0
            End If

        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Values are written back into the same oPresenter_BO that ReadPresenterDetails loaded, so its
    ''' ID is kept for bo_Update. An empty country selection is stored as "UNDEF".
    ''' </summary>
    Private Sub WritePresenterDetails()
        With oPresenter_BO
            .PresenterName = CType(tb_PresenterName.Text, String)
            .Premise = tb_Add1.Text
            .Street = (tb_Add2.Text)
            .PostTown = tb_PostTown.Text
            .County = tb_County.Text
            .PostCode = tb_Postcode.Text
            If Not String.IsNullOrEmpty(CStr(MCountryCombo.Value)) Then
                .Country = CStr(MCountryCombo.Value)
            Else
                .Country = "UNDEF"
            End If
            .Phone = tb_Phone.Text
            .Fax = tb_Fax.Text
            .Email = tb_Email.Text
        End With

        oPresenter_BLL.bo_Update(oPresenter_BO)

        ' setPracticeDetails is called only after the update has been saved.
        Call System_InfoBLL.setPracticeDetails()

        MsgBox("Practice Details Saved", MsgBoxStyle.Information, "Saved")
    End Sub

    Private Sub bt_SoftwareInformation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_SoftwareInformation.Click
        '========================================================================================================
        ' ... Open the System Information dialogue so that we can see what is going on with the system' files.
        ' ... This applies to the network drivers and other drivers that we need to know about for installation
        ' ... purposes.
        '========================================================================================================

        ShellandWaitCommand(Environment.SystemDirectory & "\msinfo32.exe", "/norestart")


    End Sub

    ''' <summary>
    ''' Each history button's Tag holds a rep ID. If that client is found it is opened. If not, the
    ''' history is rebuilt without the entry, saved under the user's code in the Cosec History
    ''' registry section, and the buttons are repopulated. A Nothing result is saved as an empty
    ''' string.
    ''' </summary>
    Private Sub OpenClientHistory(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_ClientHistory1.Click, bt_ClientHistory2.Click, bt_ClientHistory3.Click, bt_ClientHistory4.Click, bt_ClientHistory5.Click
        Dim oBtn As Button = CType(sender, Button)

        Dim nRepID As String = CStr(oBtn.Tag)
        If (frmShowClient.FindRowByRepID(nRepID)) Then
            frmShowClient.OpenTheClient()
        Else
            Dim amendreturns = frmShowClient.sGetClientHistory((oBtn.Text + "_" + nRepID), True) 'removes entry if old client
            If amendreturns Is Nothing Then amendreturns = String.Empty
            SaveSetting("Cosec", "History", ClientManager_BLL.ClsUser.sUserCode & "_ClientHistory", amendreturns)
            PopulateHistoryDetails()
        End If

    End Sub

    Private Sub bt_Help_Click(ByVal sender As Object, ByVal e As Janus.Windows.Ribbon.CommandEventArgs) Handles bt_Help.Click
        Help.ShowHelp(Me, sHelpFile, HelpNavigator.TableOfContents)
    End Sub

    Private Sub bt_Options_Click(ByVal sender As Object, ByVal e As Janus.Windows.Ribbon.CommandEventArgs) Handles bt_Options.Click
        Dim frmOpt As frmOptions

        ' Options are open only to the administrator. After the dialog closes, an open Timesheets
        ' view saves, reloads and reapplies its grid layout and refreshes, so changed options take
        ' effect at once.
        If (ClientManager_BLL.ClsUser.sUserCode.ToLower = "administrator") Then
            frmOpt = New frmOptions
            frmOpt.ShowDialog()
            frmOpt.Dispose()

            Select Case m_CurrentForm
                Case CurrentView.Timesheets
                    frmShowTimesheets.SaveGridLayout()
                    frmShowTimesheets.LoadLayout2()
                    frmShowTimesheets.SetLayout()
                    frmShowTimesheets.btn_RefreshGrid.InvokeOnClick()
            End Select
        Else
            MsgBox("You do not have access to options." & vbCrLf & _
            "Please contact your administrator." & vbCrLf & _
            "User settings can be changed in 'My Settings'.", MsgBoxStyle.Information, _
             "Access Denied")
        End If

    End Sub

    ''' <summary>
    ''' When the backstage view closes, the caption of the form for the last selected tab is reset.
    ''' The Nothing checks cover forms that were never created.
    ''' </summary>
    Private Sub Ribbon1_BackstageClosing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Ribbon1.BackstageClosing
        Select Case m_LastSelectedTab
            Case "rbtTimesheets"
                If (frmShowTimesheets Is Nothing = False) Then
                    frmShowTimesheets.Text = "Timesheets"
                End If
            Case "rbtClients"
                If (frmShowClient Is Nothing = False) Then
                    frmShowClient.Text = "Clients"
                End If
            Case "rbt_Tasks"
                If (frmShowTasks Is Nothing = False) Then
                    frmShowTasks.Text = "Tasks"
                End If
            Case "rbtBilling"
                If (frmShowBillings Is Nothing = False) Then
                    frmShowBillings.Text = "Billing"
                End If
            Case "ribTab_Reports"
                If (frmShowReports Is Nothing = False) Then
                    frmShowReports.Text = "Reports"
                End If
            Case "rtabCommunications"
                If (frmShowCommunications Is Nothing = False) Then
                    frmShowCommunications.Text = "Communications"
                End If
        End Select

    End Sub

#End Region

End Class
