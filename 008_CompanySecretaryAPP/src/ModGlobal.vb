' Holds process-wide state and helpers shared by the forms: license records, feature and debug
' switches, business-layer coordinator objects, and utilities for registry paths, confirmation
' dialogs, login, launching processes, archiving clients and validating names. The path readers
' demand registry permission on the current user's software hive, open a settings subkey, read one
' value, fall back to a path based on the startup folder when the subkey is missing, and end the
' result with a backslash so callers can append file names directly. The dialog, login and archive
' helpers show modal windows and block until the user answers. ArchiveOrDeleteClient reads
' General_SelectedClient, so that global must describe the intended client before the call.
Imports System.Windows.Forms
Imports System.ServiceModel
Imports System.Security.Permissions.RegistryPermissionAccess
Imports System.Security.Permissions
Imports Microsoft.Win32
Imports ClientManager_BLL
Imports Janus.Windows.GridEX

Module ModGlobal
    ''' <summary>
    ''' License records shared across the process, left at their default values until some code
    ''' assigns them.
    ''' </summary>
    Public CM_License As stuLicense
    Public COSEC_License As stuLicense
    ''' <summary>
    ''' Switches shared process-wide; each starts False here and keeps that value until another part
    ''' of the program assigns it.
    ''' </summary>
    Public PMShowOpenspace As Boolean = False
    Public PMDebugMultiDist As Boolean = False
    Public PMDebugDataMine As Boolean = False
    Public PMDebugWithdrawal As Boolean = False
    Public PMDebugDLF As Boolean = False
    Public PMSupportTest As Boolean = False

    Public PMDebugReports As Boolean = False
    Public PMDebugPSC062017 As Boolean = False
    Public PMDebugEmailAttach As Boolean = False
    Public PMSchemaTestLocation As Boolean = False
    Public PMDebugNationality As Boolean = False
    ''' <summary>
    ''' Flag for r64_8 Extentions. What it looks like for the first pass is any cosec that button that creates a window should have confirm buttons 
    ''' dropped off and then in the background we call a sub that does an update to the DB. If those call Throw an error then we can do a roll back. This will have to be
    ''' done without distrubing the work flow as much as we can. This is going to take some working.
    ''' </summary>
    Public PMR64_8Switch As Boolean = False
    Public KIOSpace_License As stuLicense


    ''' <summary>
    ''' These are left uninitialised, so ARDaysDue starts at 0, sPMVersionNumber at Nothing and the
    ''' Boolean flags at False until assigned.
    ''' </summary>
    Public ARDaysDue As Integer
    Public sPMVersionNumber As String
    Public PMDebugVersion As Boolean
    Public PMDebugCharities As Boolean
    Public PMDebugCheckCHXSD As Boolean
    Public PMUseTestGateway As Boolean
    Public bDBExit As Boolean
#Region "Registry Access"
    ''' <summary>
    ''' Reads value sReg from the Controls subkey of the application's settings and returns it as a
    ''' folder path ending in a backslash. When the subkey is missing it builds a path under the
    ''' startup folder instead, e.g. startup folder C:\App and sReg Reports give C:\App\Reports\.
    ''' When the subkey exists but the value does not, GetValue returns the empty default and the
    ''' result is a lone backslash. A failure before any value is read returns an empty string.
    ''' </summary>
    Public Function GetRegString(sReg As String) As String
        Dim sReturn As String = String.Empty
        Dim rk As RegistryKey
        Dim rPerm As New System.Security.Permissions.RegistryPermission(RegistryPermissionAccess.Read, "HKEY_CURRENT_USER\\SOFTWARE\\")
        Try

            ' The permission starts as read-only on the hive and is widened to full access before
            ' Demand, which throws if the caller is not granted it.
            rPerm.AddPathList(RegistryPermissionAccess.AllAccess, "HKEY_CURRENT_USER\\SOFTWARE\\")
            rPerm.Demand()
            ' The key is opened writable, so a user without write access to the subkey gets an
            ' exception rather than a Nothing key.
            rk = Registry.CurrentUser.OpenSubKey("Software\\VB and VBA Program Settings\\COSEC\\Controls", True)
            If rk IsNot Nothing Then
                sReturn = rk.GetValue(sReg, "").ToString
            Else
                sReturn = Application.StartupPath & "\" & sReg
            End If
            If Not sReturn.EndsWith("\") Then
                sReturn = sReturn & "\"
            End If
        Catch ex As Exception
            MsgBox(ex.InnerException)
        End Try

        Return sReturn
    End Function
    ''' <summary>
    ''' Stores sValue under name sReg in the Controls subkey, first appending a trailing backslash
    ''' so a later GetRegString read returns it unchanged, e.g. C:\Data is stored as C:\Data\.
    ''' Nothing is written, and no message is shown, when the subkey does not exist, because the
    ''' subkey is never created here. Errors, including a failed permission demand, are shown in a
    ''' message box and not rethrown.
    ''' </summary>
    Public Function WriteRegString(sReg As String, sValue As String) As String
        Dim sReturn As String = String.Empty
        Dim rk As RegistryKey
        Dim rPerm As New System.Security.Permissions.RegistryPermission(RegistryPermissionAccess.Read, "HKEY_CURRENT_USER\\SOFTWARE\\")
        Try
            rPerm.AddPathList(RegistryPermissionAccess.AllAccess, "HKEY_CURRENT_USER\\SOFTWARE\\")
            rPerm.Demand()
            rk = Registry.CurrentUser.OpenSubKey("Software\\VB and VBA Program Settings\\COSEC\\Controls", True)
            If rk IsNot Nothing Then
                If Not sValue.EndsWith("\") Then
                    sValue = sValue & "\"
                End If
                rk.SetValue(sReg, sValue)
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        Return sReturn
    End Function
    ''' <summary>
    ''' Returns True only when the other program's settings subkey exists, its InstallLocation value
    ''' is non-empty, and the expected executable exists in that folder. Unlike GetRegString, the
    ''' permission demand sits outside any Try, so a denied demand reaches the caller, and errors
    ''' from building or checking the file path are rethrown as well.
    ''' </summary>
    Public Function CheckCompacInstalled() As Boolean
        Dim bReturn As Boolean = True
        Dim sLocation As String = String.Empty
        Dim rPerm As New System.Security.Permissions.RegistryPermission(RegistryPermissionAccess.Read, "HKEY_CURRENT_USER\\SOFTWARE\\")
        rPerm.AddPathList(RegistryPermissionAccess.AllAccess, "HKEY_CURRENT_USER\\SOFTWARE\\")
        rPerm.Demand()
        ' The key is closed as soon as the location is read, because only sLocation is needed
        ' afterwards.
        Dim rk As RegistryKey = Registry.CurrentUser.OpenSubKey("Software\\VB and VBA Program Settings\\Compac", True)
        If rk IsNot Nothing Then
            sLocation = rk.GetValue("InstallLocation", "").ToString
            rk.Close()
        Else
            bReturn = False
        End If

        If bReturn Then
            ' An empty InstallLocation counts as not installed instead of being combined with the
            ' file name, which would test a bare file name relative to the current directory.
            If Not String.IsNullOrEmpty(sLocation) Then
                Try
                    If My.Computer.FileSystem.FileExists(IO.Path.Combine(sLocation, "Compacw.exe")) Then

                        bReturn = True
                    Else
                        bReturn = False
                    End If
                Catch ex As Exception
                    bReturn = False
                    Throw
                End Try
            Else
                bReturn = False
            End If
        End If
        Return bReturn
    End Function
    ''' <summary>
    ''' Works like the two-argument overload, except that sRegLoc names the subkey under the
    ''' application's settings, e.g. Paths selects the Paths subkey instead of Controls. That subkey
    ''' must already exist for anything to be written.
    ''' </summary>
    Public Function WriteRegString(sReg As String, sValue As String, sRegLoc As String) As String
        Dim sReturn As String = String.Empty
        Dim rk As RegistryKey
        Dim rPerm As New System.Security.Permissions.RegistryPermission(RegistryPermissionAccess.Read, "HKEY_CURRENT_USER\\SOFTWARE\\")
        Try
            rPerm.AddPathList(RegistryPermissionAccess.AllAccess, "HKEY_CURRENT_USER\\SOFTWARE\\")
            rPerm.Demand()
            rk = Registry.CurrentUser.OpenSubKey("Software\\VB and VBA Program Settings\\COSEC\\" & sRegLoc, True)
            If rk IsNot Nothing Then
                If Not sValue.EndsWith("\") Then
                    sValue = sValue & "\"
                End If
                rk.SetValue(sReg, sValue)

            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        Return sReturn
    End Function
    ''' <summary>
    ''' Reads exePath from the Controls subkey of a separate settings area, also used by
    ''' GetRegStringDataPath. When that subkey is missing it falls back to the startup folder itself
    ''' rather than a subfolder of it. A denied permission demand is not caught and propagates to
    ''' the caller.
    ''' </summary>
    Public Function GetRegStringExePath() As String
        Dim sReturn As String = String.Empty
        Dim rPerm As New System.Security.Permissions.RegistryPermission(RegistryPermissionAccess.Read, "HKEY_CURRENT_USER\\SOFTWARE\\")
        rPerm.AddPathList(RegistryPermissionAccess.AllAccess, "HKEY_CURRENT_USER\\SOFTWARE\\")
        rPerm.Demand()
        Dim rk As RegistryKey = Registry.CurrentUser.OpenSubKey("Software\\VB and VBA Program Settings\\CM+\\Controls", True)
        If rk IsNot Nothing Then
            sReturn = rk.GetValue("exePath", "").ToString
        Else
            sReturn = Application.StartupPath
        End If
        ' This normalises the result to a trailing backslash, so C:\Prog becomes C:\Prog\ and
        ' callers can append file names without adding a separator.
        If Not sReturn.EndsWith("\") Then
            sReturn = sReturn & "\"
        End If
        Return sReturn
    End Function
    ''' <summary>
    ''' This is the same as GetRegStringExePath except that it reads the dataPath value; the same
    ''' fallback and trailing-backslash rules apply.
    ''' </summary>
    Public Function GetRegStringDataPath() As String
        Dim sReturn As String = String.Empty
        Dim rPerm As New System.Security.Permissions.RegistryPermission(RegistryPermissionAccess.Read, "HKEY_CURRENT_USER\\SOFTWARE\\")
        rPerm.AddPathList(RegistryPermissionAccess.AllAccess, "HKEY_CURRENT_USER\\SOFTWARE\\")
        rPerm.Demand()
        Dim rk As RegistryKey = Registry.CurrentUser.OpenSubKey("Software\\VB and VBA Program Settings\\CM+\\Controls", True)
        If rk IsNot Nothing Then
            sReturn = rk.GetValue("dataPath", "").ToString
        Else
            sReturn = Application.StartupPath
        End If
        If Not sReturn.EndsWith("\") Then
            sReturn = sReturn & "\"
        End If
        Return sReturn
    End Function
    ''' <summary>
    ''' Reads ReportPath from the Paths subkey of the same settings area as GetRegStringExePath,
    ''' with the same startup-folder fallback and trailing backslash.
    ''' </summary>
    Public Function GetRegStringReportsPath() As String
        Dim sReturn As String = String.Empty
        Dim rPerm As New System.Security.Permissions.RegistryPermission(RegistryPermissionAccess.Read, "HKEY_CURRENT_USER\\SOFTWARE\\")
        rPerm.AddPathList(RegistryPermissionAccess.AllAccess, "HKEY_CURRENT_USER\\SOFTWARE\\")
        rPerm.Demand()
        Dim rk As RegistryKey = Registry.CurrentUser.OpenSubKey("Software\\VB and VBA Program Settings\\CM+\\Paths", True)
        If rk IsNot Nothing Then
            sReturn = rk.GetValue("ReportPath", "").ToString
        Else
            sReturn = Application.StartupPath
        End If
        If Not sReturn.EndsWith("\") Then
            sReturn = sReturn & "\"
        End If
        Return sReturn
    End Function

#End Region
#Region "Cosec BLL"
    ''' <summary>
    ''' Shared business-layer coordinators; each holds Nothing until some code assigns it.
    ''' </summary>
    Public fCompanySecretary As CoSecCoordinator
    Public fClientManager As CMCoordinator
    ''' <summary>
    ''' Maps Cosec Company types to ClientManager BLL company types
    ''' </summary>
    ''' <param name="Type_In"></param>
    ''' <param name="IsRead_In"></param>
    ''' <returns></returns>
    ''' <remarks>
    ''' Moved to ClientManager_BLL 1.1.4.2
    ''' </remarks>
    Public Function MapCompanyTypeToClientManager(ByVal Type_In As String, ByVal IsRead_In As Boolean) As String
        ' Forwards to the ClientManager_BLL singleton, so both layers use one mapping; IsRead_In
        ' is passed through unchanged.
        Return ClientManager_BLL.SharedFunctions.getInstance.MapCompanyTypeToClientManager(Type_In, IsRead_In)
    End Function
#Region "Null Check"
    ''' <summary>
    ''' Turns a missing value or a database null into an empty string, so results can go straight
    ''' into text properties. Any other object goes through CStr, which throws InvalidCastException
    ''' for types it cannot convert.
    ''' </summary>
    Public Function sNullcheck(o As Object) As String
        Dim sReturn As String = String.Empty
        If o Is Nothing Then
            sReturn = String.Empty
        ElseIf (IsDBNull(o)) Then
            sReturn = String.Empty
        Else
            sReturn = CStr(o)
        End If
        Return sReturn
    End Function
#End Region
#Region "CoSec Viewer Mode"

    ''' <summary>
    ''' Swaps a control's text with the text held in its tooltip on every call. Example: a non-khaki
    ''' control with text Ltd and tooltip Limited becomes text Limited with tooltip Ltd and a khaki
    ''' background. The next call swaps them back and sets LightSteelBlue. Controls that have
    ''' neither a tooltip nor the LightSteelBlue colour are left untouched. The colour test lets a
    ''' control that was toggled back still qualify.
    ''' </summary>
    Public Sub SetCHView(ctrControl As Control, cToolTip As ToolTip)
        Dim sToolString As String = cToolTip.GetToolTip(ctrControl).Trim
        If (Not String.IsNullOrEmpty(sToolString)) Or (ctrControl.BackColor = Color.LightSteelBlue) Then
            Dim sControlText As String = ctrControl.Text
            cToolTip.SetToolTip(ctrControl, sControlText)
            ' When the tooltip was empty, the control text becomes a single space, so the control
            ' is blanked while its old text is kept in the tooltip.
            If String.IsNullOrEmpty(sToolString) Then sToolString = " "
            ctrControl.Text = sToolString
            If ctrControl.BackColor = Color.Khaki Then
                ctrControl.BackColor = Color.LightSteelBlue
            Else
                ctrControl.BackColor = Color.Khaki
            End If
        End If
    End Sub

#End Region
#End Region
#Region "Clientmanager BLL"
    Public fCompany As Company
    ''' <summary>
    ''' Returns SharedFunctions.lDecimal_Length for pNum with the fixed arguments 2 and 6, assigned
    ''' through the function name.
    ''' </summary>
    Public Function Test_Shared(pNum As Double) As Integer
        Test_Shared = SharedFunctions.getInstance.lDecimal_Length(pNum, 2, 6)
    End Function
#Region "Cosecfiling Dialog"
    ''' <summary>
    ''' So for now we will just pop a dialogue to confirm the answer. But this needs to be very quick answer form which will
    ''' have a reminder code as well.....ClientCode|JobCode|ProductCode
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function CoSecFilingDialog(pCaption As String, Optional pICON As MessageBoxIcon = MessageBoxIcon.Question, Optional pNoReminder As Boolean = False, Optional ByRef pWithDate As DateTime = Nothing, Optional ByRef pMinDate As DateTime = Nothing, Optional pBothLegend As Boolean = False) As DialogResult
        ' The result starts as Ignore, which is also what a cancelled dialog is turned into at the
        ' end, so callers never receive Cancel from this function.
        Dim pDoLog As DialogResult = Windows.Forms.DialogResult.Ignore
        ' A DateTime left as Nothing equals DateTime.MinValue, so callers that pass no date get
        ' the plain confirmation form and callers that pass a date get the date form instead.
        If pWithDate = Nothing Then

            Dim frmDialogue As New frmCoSecFilingDialog
            frmDialogue.Caption = pCaption
            frmDialogue.messageIcon = pICON
            ' Without a reminder, Yes moves into No's slot and No into the hidden Remind slot. Yes
            ' must move first because it copies No's old position; otherwise both buttons would
            ' land on Remind's position.
            If pNoReminder Then
                frmDialogue.btnYes.Left = frmDialogue.btnNo.Left
                frmDialogue.btnNo.Left = frmDialogue.btnRemind.Left
                frmDialogue.btnRemind.Visible = False
            End If
            pDoLog = frmDialogue.ShowDialog
            ' DoEvents lets pending window messages run after the modal form closes and before it
            ' is disposed.
            Application.DoEvents()
            frmDialogue.Dispose()

        Else
            ' With no minimum supplied, a fixed earliest date is used; because pMinDate is ByRef,
            ' the caller's variable receives that default too.
            If pMinDate = Nothing Then pMinDate = New DateTime(2016, 4, 6)
            Dim frmdiagdate As New frmDialogWithDateAndLegend(pWithDate, pMinDate, pCaption, "Date of change for the register.", "Changes for the Registers", MessageBoxIcon.Question, True, True, pBothLegend)

            pDoLog = frmdiagdate.ShowDialog
            Application.DoEvents()
            ' The chosen date is handed back through the ByRef pWithDate only on OK or Yes. Any
            ' other answer resets it to Nothing (MinValue), which lets callers tell a confirmed
            ' date from none.
            If pDoLog = DialogResult.OK Or pDoLog = DialogResult.Yes Then
                pWithDate = frmdiagdate.TheDate
            Else
                pWithDate = Nothing
            End If
            frmdiagdate.Dispose()
        End If
        If pDoLog = DialogResult.Cancel Then pDoLog = DialogResult.Ignore
        Return pDoLog
    End Function
#End Region
#End Region
#Region "Login"
    Public Sub Showlogin()

        ' Shows the login form modally and treats any result other than Cancel as a login,
        ' announcing the name read from ClsUser.sUserName. Cancel ends the whole application
        ' through End, so code after this call runs only after a non-cancelled login.
        Dim ulogin As New FrmUserLogin
        ulogin.ShowDialog()
        If ulogin.DialogResult <> DialogResult.Cancel Then
            MsgBox("Logging on User : " & ClsUser.sUserName, MsgBoxStyle.Information, "Logging In : ")
        Else
            End
        End If

    End Sub
#End Region
#Region "Shell and Wait"
    ''' <summary>
    ''' Starts the program at ProcessPath and blocks the calling thread until it exits, so on the UI
    ''' thread the forms stop responding in the meantime. A start failure shows a message naming the
    ''' path and is not rethrown.
    ''' </summary>
    Public Sub ShellandWait(ByVal ProcessPath As String)
        Try
            Dim objProcess As New System.Diagnostics.Process()
            objProcess.StartInfo.FileName = ProcessPath
            objProcess.StartInfo.WindowStyle = ProcessWindowStyle.Normal
            objProcess.Start()
            objProcess.WaitForExit()
            objProcess.Close()
        Catch
            MessageBox.Show("Could not start process " & ProcessPath, "Error")
        End Try
    End Sub
    ''' <summary>
    ''' Works like ShellandWait but passes sCommand as the command-line arguments. Any exception is
    ''' swallowed without a message, so callers cannot tell whether the process ran.
    ''' </summary>
    Public Sub ShellandWaitCommand(ByVal ProcessPath As String, ByVal sCommand As String)

        Try
            Dim objProcess As New System.Diagnostics.Process()
            objProcess.StartInfo.Arguments = sCommand

            objProcess.StartInfo.FileName = ProcessPath
            objProcess.StartInfo.WindowStyle = ProcessWindowStyle.Normal
            objProcess.Start()
            objProcess.WaitForExit()
            objProcess.Close()
        Catch ex As Exception

        End Try
    End Sub
#End Region
#Region "Archive Client"
    ''' <summary>
    ''' Every field except the ID comes from General_SelectedClient, so that global must already
    ''' describe the same client as ClientID. The return value is bForced, which stays False for
    ''' Undertermined because CheckClientStateFor is never called on that path.
    ''' </summary>
    Public Function ArchiveOrDeleteClient(What As eCheckFor, ClientID As String) As Boolean
        'Archives or deletes a client from product manager, ClientID sent because sometimes it will not be in general_selectedclient
        'From 1.5 Client Archive can be forced. But we are still going to allow the option to pop the client can't be archived.
        'So we need a definitive call to the ClientManager_BLL.clsArchive then we can call CheckArchive First
        Dim bForced As Boolean
        Dim sMsg As String
        Dim clsArch As New clsArchive
        clsArch.lClientRefno = General_SelectedClient.RefNo
        clsArch.sRepID = General_SelectedClient.RepID
        clsArch.sType = General_SelectedClient.Type
        clsArch.sClientName = General_SelectedClient.ClientName
        clsArch.sClientID = ClientID
        If What <> eCheckFor.Undertermined Then
            ' The sMsg and bForced obtained here drive the branches below: a forced archive
            ' proceeds only when bForced is True, and a delete proceeds only when sMsg is blank.
            sMsg = clsArch.CheckClientStateFor(What, bForced)
            Select Case What
                Case eCheckFor.Archive
                    If Not bForced Then
                        MsgBox("Unable to archive " & General_SelectedClient.ClientName & sMsg, MsgBoxStyle.Information, "Archive")
                    Else
                        ' When archiving with outstanding items, the user must confirm first, and
                        ' Yes is the default button; with nothing outstanding, the archive runs
                        ' without a prompt.
                        If Not String.IsNullOrEmpty(sMsg.Trim) Then
                            If MsgBox("Warning, there are items outstanding. Any jobs will be marked as archived." & vbCrLf & sMsg & vbCrLf & "Archive client " & General_SelectedClient.ClientName & "?", vbQuestion + vbYesNo, "Archive") = vbYes Then
                                clsArch.ArchiveProducts(bForced, ClientID)
                            End If
                        Else
                            clsArch.ArchiveProducts(bForced, ClientID)
                        End If
                    End If
                Case eCheckFor.UnArchive
                    ' UnArchive ignores the message and always calls ArchiveProducts with forced
                    ' set to False.
                    clsArch.ArchiveProducts(False, ClientID)
                Case eCheckFor.Delete
                    If String.IsNullOrEmpty(sMsg.Trim) Then
                        ' vbDefaultButton2 makes No the default, so pressing Enter does not delete
                        ' the client.
                        If MsgBox("Delete client " & General_SelectedClient.ClientName & "?", vbQuestion + vbYesNo + vbDefaultButton2, "Delete") = vbYes Then
                            clsArch.DeleteClient()
                        End If
                    Else
                        MsgBox("Unable to delete " & General_SelectedClient.ClientName & sMsg, MsgBoxStyle.Information, "Delete")
                    End If
            End Select
        Else
            ' Undertermined bypasses CheckClientStateFor and goes straight to ArchiveProducts with
            ' forced False, the same call that UnArchive makes.
            clsArch.ArchiveProducts(False, ClientID)
        End If
        clsArch = Nothing
        Return bForced
    End Function

#End Region
    ''' <summary>
    ''' Reads exePath through VB GetSetting, which uses the same per-user registry area as the
    ''' registry helpers above, and appends Setup.exe; e.g. C:\Prog gives C:\Prog\Setup.exe. Unlike
    ''' GetRegStringExePath there is no startup-folder fallback, so a missing value yields
    ''' \Setup.exe.
    ''' </summary>
    Public Function GetSetupexepath() As String

        Dim sreturn As String = GetSetting("CM+", "Controls", "exePath", "")
        If Not sreturn.EndsWith("\") Then
            sreturn = sreturn & "\"
        End If
        Return sreturn & "Setup.exe"
    End Function
    ''' <summary>
    ''' Does the same lookup as GetSetupexepath but appends the caller's sMSIcommand, e.g. C:\Prog
    ''' and install.msi give C:\Prog\install.msi.
    ''' </summary>
    Public Function GetMSIexepath(ByVal sMSIcommand As String) As String

        Dim sreturn As String = GetSetting("CM+", "Controls", "exePath", "")
        If Not sreturn.EndsWith("\") Then
            sreturn = sreturn & "\"
        End If
        Return sreturn & sMSIcommand
    End Function
#Region "Openspace Unregistered"
    ''' <summary>
    ''' Passes a web address to Process.Start, which hands it to the shell, so the user's default
    ''' browser opens it.
    ''' </summary>
    Public Sub ShowOpenspaceunregsitered()
        System.Diagnostics.Process.Start("http://vendor.example/subnav1/services/brarozo-openspace-integration/")
    End Sub
#End Region
#Region "Filename Check"
    ''' <summary>
    ''' Returns False at the first character from GetInvalidFileNameChars that appears in the name.
    ''' That set includes the directory separators, so a full path is rejected and only a bare file
    ''' name passes. An empty name passes.
    ''' </summary>
    Public Function FilenameIsValid(ByVal pFileName As String) As Boolean

        Dim bReturn As Boolean = True
        Dim arrInvalidChars As Char() = System.IO.Path.GetInvalidFileNameChars
        For Each c As Char In arrInvalidChars

            If pFileName.Contains(CStr(c)) Then

                bReturn = False
                Exit For
            End If
        Next


        Return bReturn
    End Function
#End Region
#Region "Path Check"
    ''' <summary>
    ''' Checks against GetInvalidPathChars, a smaller set that allows separators, so a full path can
    ''' pass here while failing FilenameIsValid. It returns on the first invalid character found.
    ''' </summary>
    Public Function PathIsValid(ByVal pPath As String) As Boolean
        Dim IsValid As Boolean = True

        Dim arrInvalidChars As Char() = System.IO.Path.GetInvalidPathChars
        For Each c As Char In arrInvalidChars

            If pPath.Contains(CStr(c)) Then
                Return False
            End If
        Next

        Return IsValid
    End Function
#End Region
    ''' <summary>
    ''' Returns False and changes nothing when pColumn is Nothing; otherwise it rebuilds the
    ''' column's value list from scratch and returns True.
    ''' </summary>
    Public Function AddUserValueListToGridEXColumn(pColumn As GridEXColumn) As Boolean
        Dim pReturn As Boolean = False
        If pColumn Is Nothing Then

        Else
            With pColumn
                .HasValueList = True
                With .ValueList

                    ' Clearing first keeps repeated calls from adding each code twice.
                    .Clear()


                    ' Each entry maps a stored code to the name shown in the grid.
                    For Each item As AssignedToItem In AssignedToItems.PopulatedList
                        .Add(item.Code, item.Name)
                    Next
                End With

                ' Comparing on Text makes sorting and grouping use the displayed name rather than
                ' the code.
                .CompareTarget = ColumnCompareTarget.Text
                .DefaultGroupInterval = GroupInterval.Text
                pReturn = True

            End With
        End If
        Return pReturn
    End Function
    ''' <summary>
    ''' Builds a comma-separated list of column names and, for each row, a list of its cell values.
    ''' The last two characters are cut off to drop the trailing separator, so "Id, Name, " becomes
    ''' "Id, Name".
    ''' </summary>
    Public Sub ShowTable(ByVal pDatatable As DataTable)
        Dim COlnames As String = String.Empty, RowValues As String = String.Empty
        For Each Column As DataColumn In pDatatable.Columns
            COlnames = COlnames & Column.ColumnName & ", "
        Next
        COlnames = COlnames.Substring(0, COlnames.Length - 2)
        For Each row As DataRow In pDatatable.Rows
            RowValues = String.Empty
            For Each cell As DataColumn In row.Table.Columns
                RowValues = RowValues & row(cell.ColumnName).ToString & ", "
            Next
            RowValues = RowValues.Substring(0, RowValues.Length - 2)

        Next


    End Sub
    Public Sub CompaniesHouseARDaysDueCheck()

    End Sub

#Region "Shared Debug"
    ''' <summary>
    ''' Both debug helpers forward to clsDebugInspector and pass WhereICameFrom through unchanged.
    ''' </summary>
    Public Sub DebugInspectData(DataSource As Object, Optional WhereICameFrom As String = "")
        'You may like to use this to output some test to see and populate the fields that you want to inspect. 
        clsDebugInspector.DebugInspectData(DataSource, WhereICameFrom)

    End Sub
    Public Sub DebugInspectObject(Obj As Object, Optional WhereICameFrom As String = "")
        clsDebugInspector.DebugInspectObject(Obj, WhereICameFrom)
    End Sub
#End Region
#Region "Shared Function moved from main form"
    ''' <summary>
    ''' Shared function for getting the year 
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetDefaultYearRowAdjustment() As Integer
        ' Returns 1 only when the current year is the year after
        ' ClientManager_BLL.clsClientM.TAXVersion and the month is February or later; every other
        ' case returns 2. Example: with TAXVersion N, March of year N+1 gives 1, while January of
        ' N+1 and any month of N+2 give 2.
        If Now.Year = ClientManager_BLL.clsClientM.TAXVersion + 1 Then
            If Now.Month > 1 Then
                Return 1
            Else
                Return 2
            End If
        Else
            Return 2
        End If
    End Function
#End Region

End Module
