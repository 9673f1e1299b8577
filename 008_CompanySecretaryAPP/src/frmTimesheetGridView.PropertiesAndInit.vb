' Sets up the timesheet grid form and handles its load, close and cell-edit events. On load, Init
' writes the default and per-user layout files, loads lookup lists through fClientManager, fills
' the staff, week, year and view combos, loads the layouts and then picks fView from the current
' layout's key. The event handlers and TimesheetView read fView afterwards. Closing saves the
' user's settings and grid layout, but the close is cancelled unless the main MDI window is
' shutting down or there is no client manager.
Imports System.IO
Imports ClientManager_BLL
Imports Janus.Windows.GridEX
Imports System.Data.SqlClient
Imports ClientManager_DAL

Partial Public Class frmTimesheetGridView
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The getter rereads the stored setting from the VB program-settings registry area on every
    ''' access. It appends a trailing backslash so callers can add a file name directly, e.g.
    ''' "C:\Data" becomes "C:\Data\".
    ''' </summary>
    Public Property sReadDataPath() As String
        Get
            fDataPath = GetSetting("CM+", "Controls", "DataPath", "")

            If fDataPath IsNot Nothing AndAlso fDataPath.EndsWith("\") = False Then fDataPath = fDataPath & "\"
            Return fDataPath
        End Get
        Set(ByVal value As String)
            fDataPath = value
        End Set
    End Property

    Public Property FormLoaded As Boolean
        Get
            Return fFormLoaded
        End Get
        Set(value As Boolean)
            fFormLoaded = value
        End Set
    End Property

    ''' <summary>
    ''' fView is chosen in Init from the current layout's key, and the grid event handlers below
    ''' branch on it.
    ''' </summary>
    Public ReadOnly Property TimesheetView As ViewType
        Get
            Return fView
        End Get
    End Property

    ''' <summary>
    ''' This property is used for allowing the user to change tabs. If the grid is not valid, then they will not
    ''' be allowed to change tabs.
    ''' </summary>
    Public Property ValidTimesheets As Boolean
        Get
            ' Init sets this to True once loading finishes.
            Return bContinueTabChange
        End Get
        Set(value As Boolean)
            bContinueTabChange = value
        End Set
    End Property

    ''' <summary>
    ''' Saves the user's timesheet setting, then writes the grid layout to the data path as &lt;user
    ''' code&gt;_timesheetlayout&lt;N&gt;.gxl. For example, user "JS" with layout number 2 gives
    ''' "JS_timesheetlayout2.gxl". Errors are shown in a message box and are not rethrown.
    ''' </summary>
    Private Sub SaveTimesheetSettingsAndLayout()
        fClientManager.SaveUserTimesheetSetting()

        'Save User Pref Layout
        Dim newpath As String
        ' Holds a copy of each column's value-list items so the Finally block can restore them
        ' even when the save fails. If the data path is missing, the dictionary stays empty and
        ' nothing is restored.
        Dim savedLists As New Dictionary(Of GridEXColumn, List(Of GridEXValueListItem))
        Try
            Dim sLayoutFile As String = ClsUser.sUserCode & "_timesheetlayout" & fLayoutNumber.ToString() & ".gxl"
            If Utility.CheckPathExists(sReadDataPath) = True Then
                ' Value lists are emptied before saving so the layout file holds no list entries.
                ' The live grid's lists are refilled afterwards.
                For Each tColumn As GridEXColumn In grdTimesheets.RootTable.Columns
                    If (tColumn.HasValueList = True) Then
                        ' The items are copied into a new list before Clear, so they are still
                        ' available to re-add afterwards.
                        savedLists(tColumn) = tColumn.ValueList.Cast(Of GridEXValueListItem)().ToList()
                        tColumn.ValueList.Clear()
                    End If
                Next
                newpath = Utility.SetFilePath(sReadDataPath, sLayoutFile)
                ' FileMode.Create overwrites any existing layout file for this user and layout
                ' number.
                Dim f As New System.IO.FileStream(newpath, FileMode.Create)
                grdTimesheets.SaveLayoutFile(f)
                f.Close()
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Layout Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' Only each item's Value and Text are re-added to the live column's list.
            For Each entry As KeyValuePair(Of GridEXColumn, List(Of GridEXValueListItem)) In savedLists
                For Each listItem As GridEXValueListItem In entry.Value
                    entry.Key.ValueList.Add(listItem.Value, listItem.Text)
                Next
            Next
        End Try
    End Sub

    Private Sub frmTimesheetGridView_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed

    End Sub

    ''' <summary>
    ''' The settings and layout are saved on every close attempt, including attempts that are then
    ''' cancelled. While fClientManager exists and MDIMain is not closing, the form stays open.
    ''' </summary>
    Private Sub frmTimesheetGridView_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Save Settings
        SaveTimesheetSettingsAndLayout()

        If fClientManager IsNot Nothing AndAlso MDIMain.MDIIsClosing = False Then
            e.Cancel = True
        End If
    End Sub

    Private Sub frmTimesheetGridView_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Init()
    End Sub

    ''' <summary>
    ''' The order matters: set the flags, hide the layout controls, write the layout files, load the
    ''' lookups, fill the combos, run LoadLayout2, choose the view, and finally clear fFormLoading.
    ''' </summary>
    Public Sub Init()
        fFormLoading = True
        FormLoaded = True
        grdTimesheets.UpdateOnLeave = True
        btn_UpdateLayout.Visible = False
        btn_SaveLayout.Visible = False
        btn_LoadLayout.Visible = False
        btn_SetLayout.Visible = False
        cboLayoutView.Visible = False

        bTimesheetManager = ClsUser.SystemUser.Group.ModulePermissions.TimeManagerAccess
        ' The default layout file is written on every load. The per-user file is written only when
        ' it does not exist yet, and fNewTimesheetLayout then makes the weekly branch filter the
        ' grid to the current user.
        SaveLayoutFile("timesheetlayoutdefault" & fLayoutNumber.ToString() & ".gxl", False)
        If System.IO.File.Exists(sReadDataPath & ClsUser.sUserCode & "_timesheetlayout" & fLayoutNumber.ToString() & ".gxl") = False Then
            SaveLayoutFile(ClsUser.sUserCode & "_timesheetlayout" & fLayoutNumber.ToString() & ".gxl", True)
            fNewTimesheetLayout = True
        End If

        ' The layouts are emptied here so LoadLayout2 fully refills them. If LoadLayout2 adds
        ' none, the error message further down is shown.
        grdTimesheets.Layouts.Clear()


        lstServices = fClientManager.getServiceNames()
        ' Any lookup failure is reported, but Init carries on, so the fields keep whatever values
        ' they held before.
        Try
            fClientManager.setUserDetails()
            fLstServices = fClientManager.getServiceItems()
            fNonChargeTypes = fClientManager.GetNonChargeableTypes()
            fDisbursementTypes = fClientManager.GetDisbursementTypes()
            fLstUsers = clsOptionsManager.GetSimpleUsersList
            lstServiceItems = clsServiceManager.GetServiceItemList(ServiceItemFor.Timesheet)

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Database Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        ' getWeeks must run first because it fills TimesheetWeeksAndDates, which is read on the
        ' next line.
        fClientManager.getWeeks()

        fDicWeeksAndDates = fClientManager.TimesheetWeeksAndDates

        cboStaff.ComboBox.Items.Add("All")
        For Each person As AssignedToItem In fLstUsers
            cboStaff.ComboBox.Items.Add(person.Name, person.Code)
        Next

        With cboWeekNos.ComboBox.Items
            ' The week combo lists the dictionary keys in order, so an item's index equals its
            ' key's position.
            For i As Integer = 0 To (fDicWeeksAndDates.Keys.Count - 1)
                .Add(fDicWeeksAndDates.Keys(i))
            Next i
        End With

        Dim iWeekNumber As Integer
        iWeekNumber = fClientManager.getWeekNumber(Date.Now)
        ' The week number is used directly as the combo index, so it relies on the week keys being
        ' listed in week order from index 0.
        cboWeekNos.ComboBox.SelectedIndex = iWeekNumber

        fCurrentYear = Year(Now)
        Dim iYears As List(Of Integer) = Utility.GetAllTimesheetYears(fCurrentYear)
        With cboYears.ComboBox.Items
            For Each iYear As Integer In iYears
                .Add(iYear)
            Next
        End With

        cboView.ComboBox.Items.Add("Weekly View")
        cboView.ComboBox.Items.Add("Summary View")
        cboView.ComboBox.Items.Add("Time Manager View")
        cboView.ComboBox.Items.Add("Custom View")

        LoadLayout2()

        If grdTimesheets.Layouts IsNot Nothing Then
            If grdTimesheets.Layouts.Count > 0 Then
                ' The current layout key decides the view: "layout1" or "layout2" gives Weekly,
                ' "layoutsummary" gives Summary, and any other key gives Time Manager.
                Select Case grdTimesheets.CurrentLayout.Key
                    Case "layout1", "layout2"
                        fView = ViewType.Weekly
                        cboView.ComboBox.SelectedValue = "Weekly View"
                        cboStaff.ComboBox.SelectedValue = ClsUser.sUserCode
                        If (cboYears.ComboBox.Items.Count > 0) Then
                            cboYears.ComboBox.SelectedIndex = 0
                        End If
                        SetLayout()

                        ' The job-type list holds the service names followed by the keys of the
                        ' non-chargeable types and then the disbursement types.
                        Me.fLstAllJobTypes = New List(Of String)
                        Me.fLstAllJobTypes.AddRange(lstServices)
                        Me.fLstAllJobTypes.AddRange(fNonChargeTypes.Keys)
                        Me.fLstAllJobTypes.AddRange(fDisbursementTypes.Keys)

                        fLstDescriptions = clsOptionsManager.GetTimesheetUserDescriptionList(ClsUser.SystemUser)

                        grdTimesheets.DataSource = fLstTimesheets

                        ' The financial-info permission shows or hides the amount columns in both
                        ' grids, the amount labels and the two report buttons together.
                        If (ClsUser.SystemUser.Group.TaskPermissions.TaskViewFinancialInfo) Then
                            grdTimesheets.RootTable.Columns(scoltotalamount).Visible = True
                            grdDailyBreakdown.RootTable.Columns("amount").Visible = True
                            lblChargeableAmount.Visible = True
                            lblAmount.Visible = True
                            btn_WIPReport.Enabled = True
                            btn_PrintWeekly.Enabled = True
                        Else
                            grdTimesheets.RootTable.Columns(scoltotalamount).Visible = False
                            grdDailyBreakdown.RootTable.Columns("amount").Visible = False
                            lblChargeableAmount.Visible = False
                            lblAmount.Visible = False
                            btn_WIPReport.Enabled = False
                            btn_PrintWeekly.Enabled = False
                        End If
                        ' For a newly created per-user layout, existing filters are removed and
                        ' the staff column is filtered to the current user code. For example, user
                        ' "JS" sees only rows whose staff value is "JS".
                        If fNewTimesheetLayout = True Then
                            grdTimesheets.RemoveFilters()

                            Dim mycolumn As GridEXColumn = grdTimesheets.RootTable.Columns(sStaffcol)
                            Dim myCondition As New GridEXFilterCondition(mycolumn, ConditionOperator.Equal, ClsUser.sUserCode)
                            grdTimesheets.RootTable.FilterCondition = myCondition

                        End If

                    Case "layoutsummary"
                        fView = ViewType.Summary
                        cboView.ComboBox.SelectedValue = "Summary View"
                        cboStaff.ComboBox.SelectedValue = ClsUser.sUserCode
                        If cboYears.ComboBox.Items.Count > 0 Then
                            cboYears.ComboBox.SelectedIndex = 0
                        End If
                    Case Else
                        'Time Manager View as default layout
                        fView = ViewType.TimeManager
                        cboView.ComboBox.SelectedValue = "Time Manager View"
                        cboStaff.ComboBox.SelectedValue = "All"
                        If (cboYears.ComboBox.Items.Count > 0) Then
                            cboYears.ComboBox.SelectedIndex = 0
                        End If
                End Select
                ' The grid is refetched after the view is chosen, whichever branch ran.
                grdTimesheets.Refetch()
            Else
                ' When no layout was loaded, fView is left unchanged and the user is told to
                ' delete the named layout file.
                MessageBox.Show("Delete " & fLayoutFileString & " and then reload the form.", "Timesheet Load Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Else
            MessageBox.Show("Delete " & fLayoutFileString & " and then reload the form.", "Timesheet Load Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

        bContinueTabChange = True

        grdTimesheets.UpdateData()

        fFormLoading = False

        ' The week's rows are loaded by now: the staff filter and the Work Summary are made from them, as Refresh does.
        If fView = ViewType.Weekly Then UpdateStaffGrid()

    End Sub

#Region "Menu Bar"
    ''' <summary>
    ''' Closing from here still goes through FormClosing, which may cancel the close.
    ''' </summary>
    Private Sub exitMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

#End Region

    ''' <summary>
    ''' In the Weekly and Custom views, clearing a filter rebuilds the view grid through
    ''' UpdateViewGrid.
    ''' </summary>
    Private Sub grdTimesheets_ClearFilterButtonClick(sender As Object, e As ColumnActionEventArgs) Handles grdTimesheets.ClearFilterButtonClick
        If fView = ViewType.Weekly OrElse fView = ViewType.Custom Then
            UpdateViewGrid()
        End If
    End Sub

    ''' <summary>
    ''' In the Weekly and Custom views, a billed row allows editing only the billed column. A passed
    ''' row that is not billed allows editing the billed and passed columns only.
    ''' </summary>
    Private Sub grdTimesheets_EditingCell(sender As Object, e As EditingCellEventArgs) Handles grdTimesheets.EditingCell
        'Weekly View
        If fView = ViewType.Weekly OrElse fView = ViewType.Custom Then
            Dim colPassed As GridEXColumn = grdTimesheets.RootTable.Columns("passed")
            Dim colBilled As GridEXColumn = grdTimesheets.RootTable.Columns("billed")
            ' The current row's type is stored in fType as the first character of the sType value
            ' before any edit is cancelled.
            fType = CChar(grdTimesheets.GetValue(sType))
            If Not e.Column.Equals(colBilled) Then
                If grdTimesheets.GetValue(colBilled) = True Then
                    e.Cancel = True
                    Exit Sub
                End If
                If Not e.Column.Equals(colPassed) AndAlso grdTimesheets.GetValue(colPassed) = True Then
                    e.Cancel = True
                End If
            End If
        End If
    End Sub


End Class
