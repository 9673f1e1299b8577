' Handles the main window's data-import commands and a few related ribbon actions: CSV imports
' through a mapping dialog, raw company and individual CSV imports, an external XML import step,
' and a reminder check on the today schedule. The template-based CSV imports look for a default
' mapping file in the configured organisation folder, and fall back to the custom mapping dialog
' when it is missing. Most import handlers turn sync off with SYNC_ENABLED(False) before their
' dialog and back on afterwards, then refresh the shared client form so new rows appear. The raw
' imports share m_lstReadline, which OpenCSVFileAndSetReadLineList fills before each import loop
' runs.
Imports ClientManager_BLL
Imports ClientManager_DAL

Partial Public Class MDIMain
    Inherits System.Windows.Forms.Form

    Private oPresenter_BLL As New Presenter_BLL
    Private oPresenter_BO As New Presenter_BO
    Private oClientStoreBLL As New ClientStoreBLL
    ''' <summary>
    ''' These form instances are created once with MDIMain and reused, so the import handlers can
    ''' call frmShowClient.RefreshData on the same client view.
    ''' </summary>
    Private frmShowClient As New frm_Client
    Private frmShowTasks As New frmTasks
    Private frmShowCommunications As New frmCommunicationsUser
    Dim m_TasksLoaded As Boolean = False
    Dim m_NoShowReminder As Boolean = False
    Dim m_MDIIsClosing As Boolean = False
    Dim m_Loading As Boolean = False
    Dim m_SyncSignal As Boolean = False
    Public m_UpdateSignal As Boolean = False 'Update signal now takes into account any overdue events.
    Public m_ISetTheUpdateSignal As Boolean = False
    Dim m_ApproachingIndex As Long = 0
    Dim m_UnassignedIndex As Long = 0
    Dim m_Wait As Boolean = False
    Dim m_Quit As Boolean = False
    Dim m_TestCredCount As Long = 0
    Dim m_CosecLicenseBuffer As String = String.Empty

    ''' <summary>
    ''' Returns True when at least one appointment on shd_Today is due by the cutoff and is neither
    ''' dismissed nor complete.
    ''' </summary>
    Private Function AnyRemindersInToday() As Boolean
        Dim dtnow As DateTime
        Dim Count As Long = 0
        dtnow = Now.Date
        ' Adding the time of day back onto today's date gives the current moment, which serves as
        ' the starting cutoff.
        dtnow = dtnow.Add(Now.TimeOfDay)
        If shd_Today.Appointments.Count > 0 Then 'Look for reminders due on or before today.
            If Weekday(dtnow, vbMonday) = 5 Then 'Friday
                dtnow = DateAdd(DateInterval.Day, 2, dtnow) 'Add the weekend dates.
            End If
            For Each oSItem As Janus.Windows.Schedule.ScheduleAppointment In shd_Today.Appointments

                ' An appointment counts if it starts before the cutoff, or if its reminder time is
                ' earlier than the cutoff plus its reminder interval. For example, on Friday at
                ' 10:00 the cutoff becomes Sunday 10:00, so a Saturday 09:00 appointment counts;
                ' on a Tuesday it would have to start before Tuesday 10:00 unless its reminder
                ' qualifies.
                If oSItem.StartTime < dtnow OrElse oSItem.Reminder.GetReminderDateTime < dtnow.Add(oSItem.Reminder.ReminderInterval) Then
                    ' Dismissed and Complete are read as custom appointment values, so an item
                    ' that meets the time test is still skipped once either flag is set.
                    If oSItem.GetValue("Dismissed") = False AndAlso oSItem.GetValue("Complete") = False Then
                        Count += 1
                    End If
                End If
            Next
        End If
        Return Count <> 0
    End Function
    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnk_BRAROZOOpenSpace.LinkClicked
        ' A registry value of "1" selects the staging site. Any other value, including the default
        ' "0" when the setting is absent, opens the live site.
        If GetSetting("CM+", "Controls", "OpenSpaceTestSite", "0") = "1" Then
            System.Diagnostics.Process.Start("https://staging.portal.example/")
        Else
            System.Diagnostics.Process.Start("https://irisopenspace.co.uk/")
        End If
    End Sub
    Sub New()

        InitializeComponent()
        Me.Icon = My.Resources.PracticeManager

    End Sub

    Private Sub bsbtn_LogMeIn_Click(sender As Object, e As Janus.Windows.Ribbon.CommandEventArgs) Handles bsbtn_LogMeIn.Click
        Try
            ' If the process cannot be started, the user gets a message instead of an exception.
            System.Diagnostics.Process.Start("www.support.me")
        Catch ex As Exception
            MsgBox("Unable to contact remote assistance.", vbInformation + vbOKOnly, "Support Me")
        End Try
    End Sub

    Private Sub btn_ImportCSV_Click(sender As Object, e As EventArgs) Handles btn_ImportCSVLanviria.Click
        ' Sync stays off for the whole import, including any fallback to the custom dialog. That
        ' dialog turns sync on again itself, and it is turned on once more below.
        SYNC_ENABLED(False)
        '========================================Now Tries to open the Lanviria Default exported file mapping before customisation.
        Dim s As String = GetSetting("Tax " & clsClientM.TAXVersion.ToString, "Paths", "OrgFile", "").Trim
        ' The folder setting may or may not end in a backslash, so one is added only when it is
        ' missing. For example, "C:\Org" becomes "C:\Org\LanviriaDefaultImportMapping.txt".
        If s.Length > 0 Then
            If Microsoft.VisualBasic.Right(s, 1) <> "\" Then
                s &= "\LanviriaDefaultImportMapping.txt"
            Else
                s &= "LanviriaDefaultImportMapping.txt"
            End If
            If System.IO.File.Exists(s) Then
                Dim f As New frmImportMapping
                f.ImportEnumType = 1 'Lanviria
                f.Text = "Importing clients using default Lanviria template."
                ' The save, load, OK and clear controls and the mapping grid are hidden, so the
                ' user can only run the import with the default template or cancel.
                f.btn_LoadMap.Visible = False
                f.btn_SaveMap.Visible = False
                f.OK_Button.Visible = False
                f.btn_Clear.Visible = False
                f.grdMapping.Hide()
                f.btn_PrintText.Location = New Point(103, 19)
                ' Only a Cancel result switches to the Clients tab and reloads the client list.
                If f.ShowDialog = Windows.Forms.DialogResult.Cancel Then
                    Ribbon1.SelectedTab = rbtClients
                    frmShowClient.RefreshData(True, False)
                End If
                f.Dispose()
            Else
                MessageBox.Show("Lanviria Import file cannot be opened without the default mapping file. The import will have to be manually mapped.", "Importing Data", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                ' Without the default mapping file, the user is warned and the custom mapping
                ' dialog is opened instead.
                btn_ImportCSVCustom_Click(sender, e)
            End If
        Else
            btn_ImportCSVCustom_Click(sender, e)
        End If

        SYNC_ENABLED(True)
    End Sub

    Private Sub btn_ImportComp_Click(sender As System.Object, e As System.EventArgs) Handles btn_ImportComp.Click

        ' Leaves m_lstReadline empty if the file dialog is cancelled, in which case the loop and
        ' the summary message are skipped.
        OpenCSVFileAndSetReadLineList()
        If m_lstReadline.Count > 0 Then
            Dim oImport As New ClientManager_BLL.ImportStuff.clsImporter
            Dim sItem As String
            For Each ClientString As String In m_lstReadline
                Try
                    sItem = ClientString
                    Dim arrHeaders As String()
                    arrHeaders = oImport.CleanArrayLineString(sItem)
                    ' Each data line is split into fields and imported as a company with no column
                    ' mapping. A failing line shows its error and the loop moves on to the next
                    ' line.
                    oImport.ImportCompanyUnmapped(arrHeaders)
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                End Try

            Next
            ' ImportCount comes from the importer, so the summary reports rows that were actually
            ' imported, not the number of lines read.
            MessageBox.Show("Import complete. " & oImport.ImportCount.ToString & " clients imported.", "Import", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
        ' The client view is refreshed and the cursor is reset even when no file was chosen.
        frmShowClient.RefreshData(True, True)
        Me.Cursor = Windows.Forms.Cursors.Arrow
    End Sub

    Private Sub btn_ImportIndy_Click(sender As System.Object, e As System.EventArgs) Handles btn_ImportIndy.Click
        OpenCSVFileAndSetReadLineList()
        If m_lstReadline.Count > 0 Then
            Dim oImport As New ClientManager_BLL.ImportStuff.clsImporter
            Dim sItem As String
            For Each ClientString As String In m_lstReadline
                Try
                    sItem = ClientString
                    Dim arrHeaders As String()
                    arrHeaders = oImport.CleanArrayLineString(sItem)
                    ' Same flow as the company import, but each line is imported as an individual.
                    oImport.ImportIndividualUnmapped(arrHeaders)
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                End Try

            Next
            MessageBox.Show("Import complete. " & oImport.ImportCount.ToString & " clients imported.", "Import", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
        frmShowClient.RefreshData(True, True)
        Me.Cursor = Windows.Forms.Cursors.Arrow
    End Sub

    ''' <summary>
    ''' Fills m_lstReadline with every line of the chosen file except the first, which is treated as
    ''' a header. For example, a three-line file yields two entries.
    ''' </summary>
    Private Sub OpenCSVFileAndSetReadLineList()
        Dim lineCtr As Integer = 0
        ' The list is replaced on every call, so lines from an earlier import never carry over.
        m_lstReadline = New List(Of String)
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            Dim r As New System.IO.StreamReader(OpenFileDialog1.FileName)
            ' The wait cursor is set only when a file is opened. The calling handler sets it back
            ' to the arrow afterwards.
            Me.Cursor = Windows.Forms.Cursors.WaitCursor

            With r
                ' Peek returns -1 at the end of the stream, which ends the read loop.
                While .Peek <> -1
                    If lineCtr = 0 Then
                        .ReadLine()
                    Else
                        m_lstReadline.Add(.ReadLine)
                    End If
                    lineCtr += 1
                End While
            End With
            r.Close()
        End If
    End Sub
    Private Sub btn_ImportLanviria_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ImportLanviria.Click
        ImportLanviria()
    End Sub

    ''' <summary>
    ''' Runs the system-integration dialog with sync turned off, then shows the Clients tab and
    ''' reloads it whatever the dialog returned.
    ''' </summary>
    Private Sub ImportLanviria()
        SYNC_ENABLED(False)
        Dim f As New frmLanviriaSystemIntegration
        f.ShowDialog()
        Ribbon1.SelectedTab = rbtClients
        frmShowClient.RefreshData(True, False)
        SYNC_ENABLED(True)
    End Sub
    Private Sub btn_Support_Click(sender As Object, e As Janus.Windows.Ribbon.CommandEventArgs) Handles btn_Support.Click

        ' The XML, individual and company import buttons and their labels are shown only when this
        ' registry setting is "1". The default "0" hides them.
        If GetSetting("CM+", "Controls", "MDIShowImportButtons", "0") = "0" Then
            btn_ImportXML.Visible = False
            lbl_ImportXML.Visible = False
            btn_ImportIndy.Visible = False
            btn_ImportComp.Visible = False
            lbl_ImportIndy.Visible = False
            lbl_ImportComp.Visible = False
        Else
            btn_ImportXML.Visible = True
            lbl_ImportXML.Visible = True
            btn_ImportIndy.Visible = True
            btn_ImportComp.Visible = True
            lbl_ImportIndy.Visible = True
            lbl_ImportComp.Visible = True
        End If
    End Sub
    Private Sub btn_ImportCSVCustom_Click(sender As Object, e As EventArgs) Handles btn_ImportCSVCustom.Click
        SYNC_ENABLED(False)
        Dim f As New frmImportMapping
        ' Type 3 opens the mapping dialog with all its mapping controls available, unlike the
        ' template imports.
        f.ImportEnumType = 3 'Custom
        If f.ShowDialog = Windows.Forms.DialogResult.Cancel Then
            Ribbon1.SelectedTab = rbtClients
            frmShowClient.RefreshData(True, False)
        End If
        f.Dispose()
        SYNC_ENABLED(True)
    End Sub

    ''' <summary>
    ''' Follows the same default-template-or-custom flow as the first CSV import, using its own
    ''' mapping file name and import type 2.
    ''' </summary>
    Private Sub btn_ImportCSVBrarozo_Click(sender As Object, e As EventArgs) Handles btn_ImportCSVBrarozo.Click
        SYNC_ENABLED(False)
        Dim s As String = GetSetting("Tax " & clsClientM.TAXVersion.ToString, "Paths", "OrgFile", "").Trim
        If s.Length > 0 Then
            If Microsoft.VisualBasic.Right(s, 1) <> "\" Then
                s &= "\BRAROZODefaultImportMapping.txt"
            Else
                s &= "BRAROZODefaultImportMapping.txt"
            End If
            If System.IO.File.Exists(s) Then
                Dim f As New frmImportMapping
                f.ImportEnumType = 2 'Cloud Tax
                f.Text = "Importing clients using default Cloud Tax template."
                f.btn_LoadMap.Visible = False
                f.btn_SaveMap.Visible = False
                f.OK_Button.Visible = False
                f.btn_Clear.Visible = False
                f.grdMapping.Hide()
                f.btn_PrintText.Location = New Point(103, 19)
                If f.ShowDialog = Windows.Forms.DialogResult.Cancel Then
                    GlobalFunctions.MakePMUnregistered()
                    CM_License = New stuLicense With {.Active = False, .Trial = False, .Max = 0}
                    Ribbon1.SelectedTab = rbtClients
                    frmShowClient.RefreshData(True, False)
                End If
                f.Dispose()
            Else
                MessageBox.Show("Cloud Tax import file cannot be opened without the default mapping file. The import will have to be manually mapped.", "Importing Data", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                btn_ImportCSVCustom_Click(sender, e)
            End If
        Else
            btn_ImportCSVCustom_Click(sender, e)
        End If

        SYNC_ENABLED(True)
    End Sub

    ''' <summary>
    ''' Shared by two buttons. Runs XMLImport.exe from the Tax program folder and then checks
    ''' registry flags to decide whether to follow on with the integration import.
    ''' </summary>
    Private Sub btn_ImportXML_Click(sender As System.Object, e As System.EventArgs) Handles btn_ImportXML.Click, btn_ImportZIPCloud.Click
        Dim TaxPath As String = GetSetting(String.Format("TAX {0}", ClientManager_BLL.clsClientM.TAXVersion), "Paths", "Exe", "")
        Dim bUpdate As Boolean = False
        Dim bTrust As Boolean = False
        If TaxPath <> "" Then
            Dim XMLImport As String = System.IO.Path.Combine(TaxPath, "XMLImport.exe")
            If System.IO.File.Exists(XMLImport) Then

                ' The registry flags are read only after this call, because they are checked as
                ' results of the external import.
                ClientManager_BLL.GlobalFunctions.ShellandWaitCommand(System.IO.Path.Combine(TaxPath, "XMLImport.exe"), "")

                Me.Cursor = Cursors.WaitCursor
                ' The XML100 or XML800 flag in the Tax settings, or the XML900 flag in the Trusts
                ' settings, set to "1" triggers the follow-on import. When none of them is set,
                ' the handler only restores the cursor.
                bUpdate = GetSetting(String.Format("TAX {0}", ClientManager_BLL.clsClientM.TAXVersion), "Controls", "XML100", "0") = "1"
                bUpdate = bUpdate Or GetSetting(String.Format("TAX {0}", ClientManager_BLL.clsClientM.TAXVersion), "Controls", "XML800", "0") = "1"
                bTrust = GetSetting(String.Format("Trusts {0}", ClientManager_BLL.clsClientM.TRUSTSVersion), "Controls", "XML900", "0") = "1"
                If bUpdate OrElse bTrust Then
                    ImportLanviria()
                    ClientManager_BLL.GlobalFunctions.MakePMUnregistered()
                    CM_License = New stuLicense With {.Active = False, .Trial = False, .Max = 0}
                End If
                Me.Cursor = Cursors.Default
            Else
                MsgBox("Practice Manager could not find the Import XML module in the Tax install path.", vbInformation + vbOKCancel, "Import XML")
            End If
        Else
            MsgBox("Practice Manager could not find the Tax install path.", vbInformation + vbOKCancel, "Import XML")
        End If

    End Sub

    Private Sub btn_Export_Click(sender As System.Object, e As System.EventArgs) Handles btn_Export.Click
        Call frmExport.Show()
    End Sub
    ''' <summary>
    ''' Clears the cached client list and confirms with a message. Any exception is caught without a
    ''' message, so on failure nothing is shown.
    ''' </summary>
    Private Sub btn_ClearCache_Click(sender As Object, e As EventArgs)
        Try
            clsSystemManager.ClearOpenspaceClientList()
            MessageBox.Show("Openspace client cache cleared", "Openspace Clients", MessageBoxButtons.OK, MessageBoxIcon.Information)

        Catch ex As Exception

        End Try

    End Sub
End Class
