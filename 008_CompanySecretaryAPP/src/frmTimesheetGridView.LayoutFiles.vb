' Handles the timesheet grid's layout files and the WIP report for the grid's clients. Layouts go
' to .gxl files: a default file under sReadDataPath, and per-user numbered files in a folder read
' from the registry through GetSetting. The WIP button collects distinct client numbers from the
' grid rows and refills the current user's print table through fClientManager. It then builds a
' Crystal selection formula from the two date pickers and passes both to clsViewReport. The
' background worker fills the same print table from fLstClientNos and reports progress as it goes.
Imports CompanySecretary_APP.ModGlobal
Imports Janus.Windows.GridEX

Partial Public Class frmTimesheetGridView
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The layout is loaded only when the data folder exists. Any failure, such as a missing file
    ''' under FileMode.Open, is shown in a message box instead of being raised to the caller.
    ''' </summary>
    Private Sub LoadDefaultLayout()
        Dim sFilename As String = "timesheetlayoutdefault.gxl"
        Dim sAbsolutepath As String

        Try
            'Sets the layout
            If ClientManager_BLL.Utility.CheckPathExists(sReadDataPath) Then
                sAbsolutepath = ClientManager_BLL.Utility.SetFilePath(sReadDataPath, sFilename)
                Using fStream As New System.IO.FileStream(sAbsolutepath, IO.FileMode.Open)
                    grdTimesheets.LoadLayoutFile(fStream)
                    fStream.Close()
                End Using
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' With bCheckFileExists True, an existing file is left untouched and only a missing one is
    ''' written. With False, the file is always overwritten. If sReadDataPath is not an existing
    ''' folder, nothing is saved.
    ''' </summary>
    Private Sub SaveLayoutFile(ByVal sFilename As String, ByVal bCheckFileExists As Boolean)
        '------------------------------------------------------------------------- 
        'PURPOSE : Saves the layout of the control. Does not save the default.
        '------------------------------------------------------------------------- 
        Dim fStream As System.IO.FileStream
        Dim LayoutOriginal As GridEXLayout
        Dim LayoutNew As GridEXLayout
        Dim sAbsolutepath As String

        ' Indexing by position assumes the grid holds at least two layouts; with fewer, this line
        ' throws.
        LayoutOriginal = grdTimesheets.Layouts(0)
        LayoutNew = grdTimesheets.Layouts(1)

        If System.IO.Directory.Exists(sReadDataPath) Then
            sAbsolutepath = ClientManager_BLL.Utility.SetFilePath(sReadDataPath, sFilename)

            'Checks to see if the file exists. If the file already exists
            'then don't save
            If bCheckFileExists = True Then
                If Not IO.File.Exists(sAbsolutepath) Then

                    'Removes valuelist from the columns
                    For Each gxcolumn As GridEXColumn In grdTimesheets.RootTable.Columns
                        ' Clearing value lists before saving keeps their items out of the file.
                        ' The lists are cleared on the live grid as well, not only in the saved
                        ' copy.
                        If gxcolumn.HasValueList Then
                            gxcolumn.ValueList.Clear()
                        End If
                    Next gxcolumn

                    'Ensures the control is reset back to the original layout
                    grdTimesheets.CurrentLayout = LayoutOriginal
                    ' FileMode.Create makes a new file or truncates an existing one, so the file
                    ' holds only the layout just written.
                    fStream = New System.IO.FileStream(sAbsolutepath, IO.FileMode.Create)
                    grdTimesheets.SaveLayoutFile(fStream)
                    fStream.Close()
                End If

            Else
                'Removes valuelist from the columns
                For Each gxcolumn As GridEXColumn In grdTimesheets.RootTable.Columns
                    If gxcolumn.HasValueList Then
                        gxcolumn.ValueList.Clear()
                    End If
                Next gxcolumn

                'Ensures the control is reset back to the original layout
                grdTimesheets.CurrentLayout = LayoutOriginal
                fStream = New System.IO.FileStream(sAbsolutepath, IO.FileMode.Create)
                grdTimesheets.SaveLayoutFile(fStream)
                fStream.Close()

            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs on the worker thread. The percentage uses floating division, which VB then rounds to an
    ''' Integer: 1 of 3 gives 33.33, so 33, and 2 of 3 gives 66.67, so 67. An empty list skips the
    ''' loop, so no division by zero happens.
    ''' </summary>
    Private Sub bwkrTimesheets_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles bwkrTimesheets.DoWork
        'Fills the print table with the clients
        Dim i As Integer
        Dim intpercentage As Integer
        'to alter for the progress bar
        Dim tempLstClntNo As New List(Of Long)
        ' Works on a copy so the loop keeps a fixed list even if fLstClientNos changes during the
        ' run.
        tempLstClntNo.AddRange(Me.fLstClientNos)

        ' Clearing first leaves the table holding only this run's clients.
        fClientManager.ClearPrintTableForUser()
        For Each ClientNo As Long In tempLstClntNo
            fClientManager.AddClientToPrintTableForUser(ClientNo)

            'Updates the progress
            i = i + 1
            intpercentage = (i / tempLstClntNo.Count) * 100
            bwkrTimesheets.ReportProgress(intpercentage)
        Next
    End Sub

    'Prints just the Clients in the Grid
    Private Sub btn_WIPReport_Click(sender As Object, e As Janus.Windows.Ribbon.CommandEventArgs) Handles btn_WIPReport.Click
        ' Every grid row's DataRow must be a ClientManager_BLL.Timesheet; any other type raises
        ' InvalidCastException at the cast.
        Dim ParamDic As Dictionary(Of String, Object)
        Dim arow() As GridEXRow

        'Removes all numbers from the list
        fLstClientNos.Clear()

        'Now ensures that only 'C' and 'D' items are in the selected list and that they are unique.
        arow = grdTimesheets.GetRows
        For Each gxrow As GridEXRow In arow
            Dim row As ClientManager_BLL.Timesheet = CType(gxrow.DataRow, ClientManager_BLL.Timesheet)
            ' Contains scans the whole list, so duplicates are skipped at a cost that grows with
            ' the square of the row count.
            If (row.Type = "C"c Or row.Type = "D"c) AndAlso fLstClientNos.Contains(row.ClientNo) = False Then fLstClientNos.Add(row.ClientNo)
        Next

        grdTimesheets.Refresh()
        ' Selects records dated from the start picker to the end picker, both ends included, that
        ' are unbilled and have billeref 0. Dates are written in the current culture's short
        ' format for Crystal's cdate to parse.
        sFormula = "{timesheetbuildup.new_datesheet} <= cdate('" & calEndDate.Value.ToShortDateString & "')" _
                   & " and {timesheetbuildup.new_datesheet} >= cdate('" & calStartDate.Value.ToShortDateString _
                   & "') and {timesheetbuildup.billed} = false and {timesheetbuildup.billeref} = 0 "

        Dim fdialog As New clsViewReport
        ParamDic = New Dictionary(Of String, Object)

        ' The print table is refilled here on the UI thread, not through the background worker.
        fClientManager.ClearPrintTableForUser()
        fClientManager.AddClientsToPrintTableForUser(fLstClientNos)

        ParamDic.Add("pUsercode", ClientManager_BLL.ClsUser.sUserCode)

        'Only uses the client WIP_PracticeManager report
        fdialog.GenerateReportToViewWithParameters("client wip_practicemanager.rpt", sFormula, ParamDic, Nothing)
    End Sub

    Private Sub btn_UpdateLayout_Click(sender As Object, e As Janus.Windows.Ribbon.CommandEventArgs) Handles btn_UpdateLayout.Click
        ' Stores the grid's present settings in the current layout object in memory only; nothing
        ' is written to disk.
        grdTimesheets.CurrentLayout.Update()
    End Sub

    ''' <summary>
    ''' Cancel and No both leave without writing; only Yes tags the layout and saves it. For user
    ''' code ABC and fLayoutNumber 2, the file is ABC_timesheetlayout2.gxl in the registry data
    ''' path, and any earlier file there is overwritten.
    ''' </summary>
    Private Sub btn_SaveLayout_Click(sender As Object, e As Janus.Windows.Ribbon.CommandEventArgs) Handles btn_SaveLayout.Click
        Dim dlgResult As DialogResult
        Dim fstream As System.IO.FileStream
        Dim sLayoutFilename As String

        dlgResult = MessageBox.Show("Do you want to preserve the changes in the GridEX control layout?", "Preserve changes", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        If dlgResult = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If

        If dlgResult = Windows.Forms.DialogResult.Yes Then
            grdTimesheets.CurrentLayout.Tag = "GW1"

            sLayoutFilename = Me.GetLayoutDirectory & "\" & ClientManager_BLL.ClsUser.sUserCode & "_timesheetlayout" & fLayoutNumber.ToString & ".gxl"
            fstream = New System.IO.FileStream(sLayoutFilename, IO.FileMode.Create)
            grdTimesheets.SaveLayoutFile(fstream)
            fstream.Close()
        End If
    End Sub
    Private Function GetLayoutDirectory() As String
        ' GetSetting reads the VB application settings under CM+ and Controls and returns an empty
        ' string when Datapath is missing. Callers then build a path that starts with a backslash.
        Return GetSetting("CM+", "Controls", "Datapath", "")
    End Function

    Private Sub btn_LoadLayout_Click(sender As Object, e As Janus.Windows.Ribbon.CommandEventArgs) Handles btn_LoadLayout.Click
        Dim fstream As System.IO.FileStream
        Dim sLayoutFilename As String


        ' Builds the same file name that btn_SaveLayout_Click writes, so a saved layout can be
        ' loaded back.
        sLayoutFilename = Me.GetLayoutDirectory & "\" & ClientManager_BLL.ClsUser.sUserCode & "_timesheetlayout" _
                                              & fLayoutNumber.ToString & ".gxl"

        Try
            ' Opening with FileMode.Open throws when the file does not exist, and the Catch below
            ' shows that message.
            fstream = New System.IO.FileStream(sLayoutFilename, IO.FileMode.Open)
            Using fstream
                grdTimesheets.LoadLayoutFile(fstream)
                fstream.Close()
            End Using
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub


    ''' <summary>
    ''' Numbering starts at 1, so 0 is not a named member.
    ''' </summary>
    Public Enum ViewType
        Weekly = 1
        Summary = 2
        TimeManager = 3
        Custom = 4
    End Enum

    Private Sub btn_SetLayout_Click(sender As Object, e As Janus.Windows.Ribbon.CommandEventArgs) Handles btn_SetLayout.Click

        If Me.grdTimesheets Is Nothing Then Exit Sub

        ' ToLower makes the match case-insensitive, so WK1 and wk1 both pick layout1. A value that
        ' matches none of the four keys leaves the current layout unchanged.
        If Me.cboLayoutView.ComboBox.SelectedValue.ToString.ToLower = "wk1" Then
            Me.grdTimesheets.CurrentLayout = Me.grdTimesheets.Layouts("layout1")

        End If

        If Me.cboLayoutView.ComboBox.SelectedValue.ToString.ToLower = "wk2" Then
            Me.grdTimesheets.CurrentLayout = Me.grdTimesheets.Layouts("layout2")

        End If

        If Me.cboLayoutView.ComboBox.SelectedValue.ToString.ToLower = "sum" Then
            Me.grdTimesheets.CurrentLayout = Me.grdTimesheets.Layouts("layoutsummary")

        End If

        If Me.cboLayoutView.ComboBox.SelectedValue.ToString.ToLower = "man" Then
            Me.grdTimesheets.CurrentLayout = Me.grdTimesheets.Layouts("layouttimemanager")

        End If

    End Sub

    Private Sub frmTimesheetGridView_LocationChanged(sender As Object, e As EventArgs) Handles Me.LocationChanged

    End Sub

    Private Sub grdTimesheets_FetchCellToolTipText(sender As Object, e As FetchCellToolTipTextEventArgs) Handles grdTimesheets.FetchCellToolTipText

    End Sub
End Class
