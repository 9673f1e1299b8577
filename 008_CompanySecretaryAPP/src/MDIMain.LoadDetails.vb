' Startup, shutdown and support routines for the main MDI form. LoadDetails runs the startup
' sequence: it prepares the data folder, the CHFiler folder and the history database copy, calls
' the trial check, loads product registrations into the license objects and warns about products
' near expiry, then points help at the database folder and fills in default XML and PDF folders.
' Paths and flags live in per-user settings read and written with GetSetting and SaveSetting. The
' Populate routines fill the client-history buttons and information panels, CheckforFix applies
' database corrections in a fixed order, and the closing handler stops background sync before
' saving settings and releasing lock files.
Imports CompanySecretary_APP.General
Imports System.IO
Imports Microsoft.Win32.Registry
Imports System.Resources

Imports System.Security
Imports System.Security.AccessControl
Imports ClientManager_BLL

Partial Public Class MDIMain
    Inherits System.Windows.Forms.Form

#Region " Properties "

    Public ReadOnly Property sReadDataPath() As String
        Get
            ' Reads the data path from the stored application settings and returns an empty string
            ' when it has never been saved, so callers that combine it with a file name get a
            ' relative path in that case.
            Return GetSetting("CM+", "Controls", "DataPath", "")
        End Get
    End Property

#End Region

#Region "Members"


    ''' <summary>
    ''' Becomes True in the FormClosing handler before the sync worker is waited on, so other code
    ''' can check it and avoid starting new work while the form shuts down.
    ''' </summary>
    Public ReadOnly Property MDIIsClosing() As Boolean
        Get
            Return m_MDIIsClosing
        End Get
    End Property



#End Region

#Region " Methods "

    Public Sub LoadDetails()
        ' The form stays disabled for the whole load. It is enabled again only when every step
        ' succeeds, because any failure in the main block shows the error and then ends the
        ' application with End.
        Enabled = False
        ' Runs first so that the data folder, CHFiler folder and history database copy exist
        ' before registration and path checks use them.
        Checkpathandfile()

        Try
            ' A failure here is shown in full but does not stop loading.
            clsSystemManager.CheckAndAddTrial()
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        End Try

        Dim sFlag As String = GetSetting("Cosec", "Controls", "GridSetting", "")

        Try
            checkregistrationdetails()

            ' Updated to find the chm in the database folder. Changed name to Practice_Manager.chm
            sHelpFile = cmdbPath & "\Practice_Manager.chm"
            ' The help file is expected beside the database, so cmdbPath must already be set when
            ' this runs.
            Me.hlpProvider.HelpNamespace = sHelpFile

            checkdefaultpaths()

            Enabled = True
        Catch ex As Exception
            MsgBox("An Error has occurred loading Company Secretarial" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Loading Data error")
            End

        End Try

        Text = "Lanviria Practice Manager"

    End Sub

    Private Function GetWebDetails_CHPSCSwitchOn() As Boolean
        Dim bSwitchOn As Boolean = False

        Try
            ' Any successful response counts as "on". Every exception, including a missing file, a
            ' network failure or a timeout, yields False.
            Dim url As String = "http://www.registrations.example/registrations/Docs/PSCSwitch.txt"

            Dim request As System.Net.WebRequest = System.Net.WebRequest.Create(url)
            Dim response As System.Net.WebResponse

            response = request.GetResponse()
            response.Close()

            bSwitchOn = True

        Catch ex As Exception
            bSwitchOn = False
        End Try

        Return bSwitchOn
    End Function

    Private Function GetWebSwitchOn(ByVal sSwitchOnFile As String) As Boolean
        Dim bSwitchOn As Boolean = False

        Try
            Dim sServerUri As String = "http://www.registrations.example/registrations/Docs/" & sSwitchOnFile

            Dim request As System.Net.WebRequest = System.Net.WebRequest.Create(sServerUri)
            Dim response As System.Net.WebResponse

            response = request.GetResponse()

            ' The switch counts as on only when the final response URI equals the requested one,
            ' so a server that redirects a missing file to another page reads as off.
            If response.ResponseUri = request.RequestUri Then
                bSwitchOn = True  ' The uri was not redirected , the file exists
            End If
            response.Close()

        Catch wex As System.Net.WebException
            ' A WebException shows its status value and leaves the result False. Other exceptions
            ' return False without a message.
            MsgBox(wex.Status)
        Catch ex As Exception
            bSwitchOn = False
        End Try

        Return bSwitchOn
    End Function

    ''' <summary>
    ''' Reads the registration for each known product code from 0 to 28, records codes whose end
    ''' date falls within the cutoff, copies license state for three modules, and then either asks
    ''' the user to re-register or warns them. Any exception shows one generic error box and leaves
    ''' the license objects as far as they were filled.
    ''' </summary>
    Private Sub checkregistrationdetails()

        Dim cls As New ClientManager_BLL.ClsRegistration
        Dim lExpiringCodes As New List(Of Short)
        Dim dICDescnList As Dictionary(Of Short, List(Of String))
        Dim sQuestion As Boolean

        Try
            'Disable trial codes that have expired
            cls.DisableexpiredCodes()

            Dim iExpiryPeriod As Integer = 5
            Dim iNoExpiredCodes As Double

            Dim dtExpiredDate As New Date
            iNoExpiredCodes = 1
            ' The value 5 is DateInterval.WeekOfYear, so the cutoff is today plus one week. For
            ' example, a run on the 3rd gives a cutoff of the 10th, and an end date on or before
            ' the 10th counts as expiring.
            dtExpiredDate = CDate(Format(DateAdd(CType(iExpiryPeriod, DateInterval), iNoExpiredCodes, Now.Date), "dd/MM/yyyy"))

            Dim i As Integer

            dICDescnList = Utility.GetLanviriaProductDic

            Dim k As Integer = 0

            Dim sExpProducts As String = ""

            For i = 0 To 28
                If dICDescnList.Keys.Contains(CShort(i)) Then
                    ' Loads the registration for code i into cls. EndDate, Active, bTrial and
                    ' MaxNumber then describe that code until the next call.
                    cls.GetRegistrationPeriod(CType(i, Long))

                    If cls.EndDate <> "" Then
                        If Convert.ToDateTime(cls.EndDate) <= dtExpiredDate Then

                            lExpiringCodes.Add(i)
                            Dim llst As List(Of String) = dICDescnList(i)

                            ' Entry 0 of each product list is its description and later entries
                            ' are numeric codes. Once any web check returns True, sQuestion stays
                            ' True and no further checks are made.
                            For k = 1 To llst.Count - 1
                                Dim n As Int16 = Convert.ToInt16(llst(k))
                                If sQuestion = False Then
                                    If GetWebRegistrationDetails(CType(n, Int16), cls.EndDate) = True Then
                                        sQuestion = True
                                    End If
                                End If
                            Next k
                        End If
                    End If
                End If

                ' The license objects copy whatever cls currently holds, so each case depends on
                ' GetRegistrationPeriod having just run for that same code.
                Select Case i
                    Case 7
                        'CM
                        CM_License.Active = cls.Active
                        CM_License.Trial = cls.bTrial
                        CM_License.Max = cls.MaxNumber
                    Case 23
                        'COSEC
                        COSEC_License.Active = cls.Active
                        COSEC_License.Trial = cls.bTrial
                        COSEC_License.Max = cls.MaxNumber

                    Case 28
                        'Kiospace
                        KIOSpace_License.Active = True
                        KIOSpace_License.Trial = False
                        ' Copies the Max that was set when i was 7, which relies on the loop
                        ' running in ascending order.
                        KIOSpace_License.Max = CM_License.Max
                End Select
            Next i

            If lExpiringCodes.Count > 0 Then

                Dim sMsg As String = ""

                For Each Icode As Int16 In lExpiringCodes
                    ' Only codes outside the excluded set appear in the message. The last term
                    ' uses And rather than AndAlso, but every operand is a simple comparison, so
                    ' the result is the same.
                    If Icode <> 16 _
                        AndAlso Icode <> 17 _
                        AndAlso Icode <> 18 _
                        AndAlso Icode <> 24 _
                        AndAlso Icode <> 25 _
                        AndAlso Icode <> 26 _
                        AndAlso Icode <> 27 _
                        AndAlso Icode <> 28 _
                        And Icode < 29 Then

                        Dim lst As List(Of String) = dICDescnList(Icode)

                        sMsg += " - " & lst(0) & vbCrLf

                    End If
                Next

                If sMsg.Length > 0 Then
                    If sQuestion Then
                        If CShort(MessageBox.Show("The following products are going to expire within a week: " & vbCrLf &
                            sMsg & "Do you want to re-register products?",
                            "Product Registration",
                            MessageBoxButtons.YesNo,
                            MessageBoxIcon.Question)) = DialogResult.Yes Then
                            ' Clicking Yes runs the registration button's click handler, the same
                            ' path as the user pressing it.
                            bt_Registration.InvokeOnClick()
                        End If
                    Else
                        MessageBox.Show("The following products are going to expire within a week: " & vbCrLf & sMsg, "Product Registration", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    End If
                End If


            End If

        Catch ex As Exception
            MessageBox.Show("Product registration error.", "Lanviria Registration", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        cls = Nothing

    End Sub

    Private Sub CheckforFix()

        ' Runs a series of database corrections in a fixed order. The link updates run only when
        ' new references have appeared since the last run.
        Dim cls As New ClientManager_BLL.ClsUpgradefix

        Dim lMaxRefNo As Long
        Dim lLastRefNo As Long

        lMaxRefNo = cls.GetCurrentMaxLinkRefNo()
        lLastRefNo = cls.GetLastCheckedLinkRefNo()

        cls.AddnewCosecFields()
        cls.FixClientstoreNameFieldLength()
        cls.CreateSICHistory()
        cls.FixBlankAssignedTo()
        cls.Fix_OfficerNo_In_ShareAllotments()
        cls.DeleteOrphanedShareAllotment()

        ' The checkpoint is saved after the link updates run. The updates are given the previous
        ' checkpoint read above, so they cover only references added since the last run.
        If lMaxRefNo > lLastRefNo Then

            ' Example: with a last checkpoint of 100 and a current maximum of 120, both updates
            ' receive 100 and the checkpoint becomes 120. A later run with the maximum still at
            ' 120 skips this block.
            cls.UpdateLinkManagementWithOfficerID(lLastRefNo)

            cls.UpdateLinkManagementWithOfficerIDForPartnerships(lLastRefNo)

            cls.UpdateLastCheckedRefNo(lMaxRefNo)

        End If

        cls.FixPersonName()
        cls.FixServiceNames()

        cls.FixDeadLines()

        cls.UpdateServicesAndJobStages()

        cls.InsertFixedDeadlinesForOtherModules()

        cls.CorrectAPFixedFilingDeadlines()
        'fix up changelog issue with incorrect row(LineID) being left upon add of multiple "Change Confirmed" with Ch History Update
        cls.RemoveStatementEmptyChangeLogRows()

        'fix Lanviria products displaying in "Other Changes" in the PMC-22
        cls.FixChangeLog()
        cls.FixInsertMissingJobStagesForNonLanviriaJobs()
        'reset the PSC Changelog to flag anomalies with enhanced logic for Cond 3
        cls.ResetPSCChangeLog()
        'Insert missing deadlines after removal of Accounting Dealine and Confirmation Statement End Date sync pseudo statement
        cls.InsertMissingDeadlines()

        'Fix Charity Links
        cls.FixBadCharityLinks()

        ' Set Allocation to CS Correctly
        cls.FixBadAllocationBroughtForward()

        'Correct Date of the Reversal
        cls.FixCosecFixedDeadlineDates()

        'Fix Description for Appoint and Resign and Update replace with Change (for manual statement entries).
        cls.FixARToCS_Descriptions()

        'Fix Descriptions for Manually Entered CS Statements in ChangeLog
        cls.FixChangelogCompanyStatements()

        'Fix Descriptions for PSC Statement
        cls.FixPSCChangeLogCondition4()

        'Update & Encrypt Passwords
        cls.UpdateEncryptedPasswords()

        'Update service with clientID
        cls.UpdateServicesWithoutClientID()

        'Debugging the missing nationality listed
        Dim strPath As String = IO.Path.Combine(sReadDataPath, "Nationality.csv")

        Try
            ' Loads the nationality list from Nationality.csv in the data folder into
            ' PMDebugNationality. A failure shows only the exception message, and the corrections
            ' above are not rolled back.
            PMDebugNationality = cls.Nationality(strPath)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Blocks the calling thread until the started process exits. Arguments are set only when
    ''' non-empty, and any start failure, such as a missing file, produces the "Could not start
    ''' process" message.
    ''' </summary>
    Public Sub ShellandWait(ByVal ProcessPath As String, Optional ByVal sarguments As String = "")

        Try
            Dim objApp As New Process

            With objApp
                .StartInfo.FileName = ProcessPath
                .StartInfo.WindowStyle = ProcessWindowStyle.Normal
                If sarguments <> "" Then .StartInfo.Arguments = sarguments

                .Start()
                .WaitForExit()
                .Close()
            End With


        Catch
            MessageBox.Show("Could not start process " & ProcessPath, "Error")
        End Try

    End Sub

    ''' <summary>
    ''' Errors are swallowed, so callers cannot tell whether the folder now exists.
    ''' </summary>
    Private Sub CreateDirectory(ByVal sPath As String)
        Try

            If Not Directory.Exists(sPath) Then
                Directory.CreateDirectory(sPath)
            End If
        Catch
        End Try
    End Sub

    'Creates XML & PDF folder in the data folder if none exists

    Private Sub checkdefaultpaths()
        Try
            ' A value of a lone backslash means the folder was never set. Each missing folder is
            ' built from the data path, saved with WriteRegString and then created. Errors are
            ' swallowed, so startup continues even if this fails.
            If CustomerGlobal.XML_Folder = "\" Or CustomerGlobal.PDF_Folder = "\" Then
                Dim sDataPath As String = GetRegStringDataPath()

                'XML
                If CustomerGlobal.XML_Folder = "\" Then
                    CustomerGlobal.XML_Folder = sDataPath & "XML\"
                    WriteRegString("XML", CustomerGlobal.XML_Folder)

                    CreateDirectory(CustomerGlobal.XML_Folder)
                End If

                'PDF
                If CustomerGlobal.PDF_Folder = "\" Then
                    CustomerGlobal.PDF_Folder = sDataPath & "PDF\"
                    WriteRegString("PDF", CustomerGlobal.PDF_Folder)

                    CreateDirectory(CustomerGlobal.PDF_Folder)
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Checkpathandfile()
        Dim sCHDBPath As String
        Dim sCHDBFile As String = "Chhistory.mdb"
        Dim sORGDBPaths As String
        Dim sDataPath As String

        ' A missing setting returns Nothing, which the comparison below treats as "" in VB, so the
        ' APPDATA fallback is used.
        sDataPath = GetSetting("CM+", "Controls", "DataPath", Nothing)
        If sDataPath = "" Then
            sDataPath = Environ("APPDATA") & "\Lanviria Data\"
        End If

        ' Example: "\\server\share\CM+\" becomes "\\SERVER\SHARE\" after removing "\CM+", then
        ' "\SERVER\SHARE\" after collapsing double backslashes. The next line restores the leading
        ' double backslash of the network path.
        sDataPath = Replace(Replace(UCase(sDataPath), "\CM+", ""), "\\", "\")
        If Strings.Left(sDataPath, 1) = "\" Then sDataPath = "\" & sDataPath

        If Not Directory.Exists(sDataPath & "\CHFiler") Then
            Try
                Directory.CreateDirectory(sDataPath & "\CHFiler")

            Catch ex As Exception

            End Try

        End If

        sCHDBPath = Replace(sDataPath & "\CHFiler", "\\", "\")
        ' DBPATH is written only when it is empty, so a path the user has already set is never
        ' overwritten.
        If GetSetting("CH FIler", "Paths", "DBPATH", "") = "" Then


            If Strings.Left(sCHDBPath, 1) = "\" Then sCHDBPath = "\" & sCHDBPath
            SaveSetting("CH FIler", "Paths", "DBPATH", sCHDBPath)
        End If

        ' When Chhistory.mdb is missing at DBPATH, it is copied from the ORGFILES folder if a copy
        ' exists there. An existing database is never replaced.
        If Not File.Exists(sCatPath(GetSetting("CH FIler", "Paths", "DBPATH", ""), sCHDBFile)) Then

            sORGDBPaths = Replace(sDataPath & "\ORGFILES", "\\", "\")
            If Strings.Left(sORGDBPaths, 1) = "\" Then sORGDBPaths = "\" & sORGDBPaths

            If File.Exists(sCatPath(sORGDBPaths, sCHDBFile)) = True Then
                'Create a copy of the original file
                System.IO.File.Copy(sCatPath(sORGDBPaths, sCHDBFile), sCatPath(GetSetting("CH FIler", "Paths", "DBPATH", ""), sCHDBFile))
            End If

        End If

    End Sub

    ''' <summary>
    ''' Joins a folder and a file name with exactly one backslash. Example: "C:\DATA" and
    ''' "\Chhistory.mdb" give "C:\DATA\Chhistory.mdb". An empty folder returns just the trimmed file
    ''' name.
    ''' </summary>
    Private Function sCatPath(ByVal spath As String, ByVal sFile As String) As String
        Dim sdummy As String

        If spath.Length > 0 Then
            If Strings.Right(spath, 1) <> "\" Then spath = Trim(spath) & "\"
        End If

        If AscW(sFile) = AscW("\") Then
            sFile = Strings.Right(sFile, Len(Trim(sFile)) - 1)
        End If

        sdummy = Trim(spath) & Trim(sFile)

        Return sdummy

    End Function

#Region "PopulateDetails"


    Private Sub PopulateHistoryDetails()

        Dim i As Integer
        Dim sUserName As String

        sUserName = ClientManager_BLL.ClsUser.sUserCode

        Dim sClientInfo As String
        Dim sClientHistory() As String
        Dim iPipeCount As Integer
        Dim iUnderscorePos As Integer
        Dim sClientName As String
        Dim sClientNumber As String

        ' The per-user setting holds up to five "name_number" entries separated by pipes.
        ' Splitting "" yields one empty element, so the count stays 0 for an empty setting and is
        ' UBound + 1 otherwise.
        sClientInfo = GetSetting("CoSec", "History", sUserName & "_ClientHistory", "")
        sClientHistory = Split(sClientInfo, "|")
        If Len(sClientInfo) > 0 Then iPipeCount = 1

        iPipeCount = iPipeCount + UBound(sClientHistory)

        For i = 0 To 4
            If iPipeCount > i Then

                ' A blank entry skips its button entirely, leaving that button's visibility as it
                ' was.
                If sClientHistory(i) = "" Then GoTo Continue_Loop

                ' Splitting at the last underscore lets names contain underscores. Example:
                ' "Red_Blue_12" gives the name "Red_Blue" and the number "12". Each "&" is doubled
                ' so the button shows an ampersand instead of treating it as an access key.
                iUnderscorePos = InStrRev(sClientHistory(i), "_")
                sClientName = Replace(Strings.Left(sClientHistory(i), iUnderscorePos - 1), "&", "&&")
                sClientNumber = Strings.Right(sClientHistory(i), Len(sClientHistory(i)) - iUnderscorePos)

                Select Case i
                    Case 0
                        Me.bt_ClientHistory1.Text = sClientName
                        Me.bt_ClientHistory1.Tag = sClientNumber
                        Me.bt_ClientHistory1.Visible = True

                    Case 1
                        Me.bt_ClientHistory2.Text = sClientName
                        Me.bt_ClientHistory2.Tag = sClientNumber
                        Me.bt_ClientHistory2.Visible = True

                    Case 2
                        Me.bt_ClientHistory3.Text = sClientName
                        Me.bt_ClientHistory3.Tag = sClientNumber
                        Me.bt_ClientHistory3.Visible = True

                    Case 3
                        Me.bt_ClientHistory4.Text = sClientName
                        Me.bt_ClientHistory4.Tag = sClientNumber
                        Me.bt_ClientHistory4.Visible = True

                    Case 4
                        Me.bt_ClientHistory5.Text = sClientName
                        Me.bt_ClientHistory5.Tag = sClientNumber
                        Me.bt_ClientHistory5.Visible = True
                End Select
            Else

                Select Case i
                    Case 0
                        Me.bt_ClientHistory1.Visible = False

                    Case 1
                        Me.bt_ClientHistory2.Visible = False

                    Case 2
                        Me.bt_ClientHistory3.Visible = False

                    Case 3
                        Me.bt_ClientHistory4.Visible = False

                    Case 4
                        Me.bt_ClientHistory5.Visible = False

                End Select

            End If
Continue_Loop:
        Next

    End Sub

    Private Sub PopulateSoftwareDetails()

        Dim i As Integer

        i = InStrRev(My.Application.Info.Version.ToString, ".")

        sPMVersionNumber = Mid(My.Application.Info.Version.ToString, 1, i - 1)

        Me.lbl_InfoSoftware1.Text = My.Application.Info.ProductName
        Me.lbl_InfoSoftware2.Text = My.Application.Info.Version.ToString
        lblVersion.Text = lbl_InfoSoftware2.Text
        Me.lbl_InfoSoftware3.Text = My.Application.Info.Copyright
        Me.lbl_InfoSoftware4.Text = My.Application.Info.CompanyName
        Me.lbl_InfoSoftware5.Text = My.Application.Info.Description


    End Sub

    Private Sub PopulateSoftwareSettings()

        lbl_SoftSettings1.Text = GetSetting("CM+", "Controls", "InstallPath", "")
        lbl_SoftSettings2.Text = GetSetting("CM+", "Controls", "DataPath", "")

        lbl_SoftSettings3.Text = String.Empty
        lbl_SoftSettings4.Text = String.Empty
        lbl_SoftSettings5.Text = String.Empty

    End Sub

#End Region

    'This closure is necessary when using the debugging database of Chhistory.
    'This closure has to be flagged to fire before the closure in the Enter_Password form at Form1_FormClosing
    Private Sub MDIMain_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Only records that the form has closed. Other code reads the flag.
        m_bFormClosed = True
    End Sub

    Private Sub Form2_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Set first so that other code can see the form is closing. The timer is then stopped so
        ' no new sync starts while the loop below waits.
        m_MDIIsClosing = True
        SyncTimer.Enabled = False

        'wait until syncworker completes
        Do While SyncWorker.IsBusy
            ' DoEvents keeps processing messages so the worker's completion can be handled on this
            ' thread and IsBusy can turn False.
            Application.DoEvents()
        Loop

        If bsaveusersetting Then SaveLoggedOnUserMySettings()



        'Save the components
        MainPanelManager.SaveComponentSettings()

        dtToday = Nothing
        dtUnassigned = Nothing

        ClearDownToday()

        ' Only child forms that have an active control are disposed here.
        For Each cForm As Form In Me.MdiChildren
            If Not cForm.ActiveControl Is Nothing Then
                cForm.Dispose()
            End If
        Next

        'Close the Locking File 
        ClientManager_BLL.clsSystemManager.CloseLock(m_Stream, eLockType.loc)

        m_Stream = Nothing

        If Not m_UserStream Is Nothing Then
            ' The user lock is closed only when a user stream was opened and a lock still exists
            ' for the current user.
            If clsSystemManager.LockExistsForUser(ClientManager_BLL.ClsUser.sUserName) Then
                'Close connect rec
                clsSystemManager.CloseLock(m_UserStream, eLockType.usr)

                m_UserStream = Nothing

            End If
        End If

        ' Makes sure the form always closes once this cleanup has run.
        e.Cancel = False


    End Sub


#End Region

End Class
