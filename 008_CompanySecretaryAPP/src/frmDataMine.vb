' Runs the data-mining window that lets users build a query over client data, filter it and act on
' the result. Fields picked in a separate field-chooser form are added to a query engine
' (DMEngine), whose result table is bound to two grids: grd_Data and grd_HiddenOutput. The filter
' editor works on grd_HiddenOutput, and its condition is copied onto grd_Data by column key.
' FromMiddleToVisibleGridWithDistinct then copies the filtered rows into fOutputTable, applying
' the archived, non-acting and distinct toggles, and grd_Output displays that table. The flags
' bSaved, m_bGridChange and bLoading decide when the user is asked to save before New, Open or
' Close.
Imports Janus.Windows.GridEX
Imports ClientManager_BLL
Imports ClientManager_BLL.DataMine

Public Class frmDataMine

#Region "Member Variables"
    ''' <summary>
    ''' Result table taken from DMEngine.ResultSet on every UpdateDisplay and bound to both grd_Data
    ''' and grd_HiddenOutput; replaced by an empty table on Reset.
    ''' </summary>
    Private dtDataMine As DataTable
    ''' <summary>
    ''' True while the current query matches what was last saved or loaded. CheckChanged prompts
    ''' only when this is False, and adding or removing fields or changing the filter sets it back
    ''' to False.
    ''' </summary>
    Private bSaved As Boolean = False
    ''' <summary>
    ''' Set by CheckThen around a reset or load so that the filter editor's FilterConditionChanged
    ''' handler does not reapply the filter while the form is being rebuilt.
    ''' </summary>
    Private bLoading As Boolean = False
    ''' <summary>
    ''' Number of grd_Output columns currently visible. PopulateColumnAddRemoveFields sets it and
    ''' ColDropDown_Click keeps it up to date, so the last visible column cannot be hidden.
    ''' </summary>
    Private iVisibleColumns As Long = 0
    ''' <summary>
    ''' Tables offered to the field chooser; also searched for the clientstore table when the
    ''' archive or non-acting toggles need to add their column.
    ''' </summary>
    Private lstTable As List(Of DataMineTable)
    ''' <summary>
    ''' Modeless field-chooser form whose events drive adding and removing fields; set to Nothing
    ''' when it closes and recreated on demand by ShowFieldChooser.
    ''' </summary>
    Private WithEvents frmFC As frmFieldChooser
    ''' <summary>
    ''' Open/save dialog, created fresh in SaveData and LoadData and dropped afterwards; WithEvents
    ''' lets frmQOS_SaveQuery receive its SaveQuery event.
    ''' </summary>
    Private WithEvents frmQOS As frmQueryOpenSave
    ''' <summary>
    ''' Query engine that owns the chosen fields, builds the grids, produces the result table and
    ''' reads and writes query files.
    ''' </summary>
    Private DMEngine As New General_DataMineEngine
    ''' <summary>
    ''' Path of the query file currently open or last saved; empty means the query has never been
    ''' saved, which switches the ribbon to a single Save button and makes SaveData show the dialog.
    ''' </summary>
    Private sCurrentFilepath As String = String.Empty
    ''' <summary>
    ''' Path restored into sCurrentFilepath when the save dialog is cancelled; cleared on Reset and
    ''' on a confirmed Open.
    ''' </summary>
    Private sBuffPath As String = String.Empty
    ''' <summary>
    ''' Lets the first New click skip the save prompt when nothing has changed; cleared after the
    ''' first New or after any successful load.
    ''' </summary>
    Private bFirstNew As Boolean = True

    ''' <summary>
    ''' Output table holding only the rows that pass the archive, non-acting and distinct rules;
    ''' exposed through OutputTable and bound to grd_Output.
    ''' </summary>
    Private fOutputTable As DataTable
    ''' <summary>
    ''' Starts as the configured data path and becomes its DataMineQueries subfolder in the Load
    ''' handler; used as the root for saving and opening queries.
    ''' </summary>
    Private m_HiddenGridLayoutPath As String = GetSetting("CM+", "Controls", "DataPath", "")
    Private m_OutputGridLayoutPath As String
    ''' <summary>
    ''' Same registry setting as the query path; used to build the folder for output grid layouts.
    ''' </summary>
    Private m_DataPath As String = GetSetting("CM+", "Controls", "DataPath", "")

    ''' <summary>
    ''' Actually set by CheckThen: True when the user chose to continue without saving, or when
    ''' SaveData reported success. rbtn_New_Click reads it to decide whether to show the field
    ''' chooser.
    ''' </summary>
    Private m_bSaved As Boolean      'Is called when a query is saved (rbtn_Save click).
    Private m_bOpened As Boolean     'Is called when a query is opened (rbtn_Open click).
    Private m_bGridChange As Boolean 'Becomes true when a change is made to the query.
#End Region
    ''' <summary>
    ''' Engine result set as last fetched by UpdateDisplay, before the archive, non-acting and
    ''' distinct rules are applied.
    ''' </summary>
    Public ReadOnly Property ResultSet() As DataTable
        Get
            Return dtDataMine
        End Get
    End Property
    ''' <summary>
    ''' Rows actually shown in grd_Output after filtering and the toggle rules.
    ''' </summary>
    Public ReadOnly Property OutputTable() As DataTable
        Get
            Return fOutputTable
        End Get
    End Property

#Region "Constructors"
    Public Sub New()
        InitializeComponent()

        Icon = My.Resources.PracticeManager
    End Sub
#End Region

#Region "Form Handlers"
    ''' <summary>
    ''' Close goes ahead after Yes or No. After Yes, SaveData runs first, and the form closes even
    ''' when the save dialog is cancelled. Cancel keeps the form open.
    ''' </summary>
    Private Sub frmDataMine_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Select Case CheckChanged()
            Case DialogResult.Yes
                SaveData()
                e.Cancel = False
            Case DialogResult.No
                e.Cancel = False
            Case DialogResult.Cancel
                e.Cancel = True
        End Select

        ' The field chooser is a separate modeless form, so it is closed explicitly here;
        ' otherwise it would outlive this window.
        If e.Cancel = False Then
            If Not frmFC Is Nothing Then frmFC.Close()
        End If
    End Sub

    ''' <summary>
    ''' Builds the query and layout folders from the stored data path before the grids are set up.
    ''' For example "D:\Data" gives "D:\Data\DataMineQueries\" and "D:\Data\DataMineOutputLayouts\".
    ''' With no stored path, the engine's layout paths are left unset.
    ''' </summary>
    Private Sub frmDataMine_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If String.IsNullOrEmpty(m_HiddenGridLayoutPath) = False Then
            If m_HiddenGridLayoutPath.EndsWith("\") = False Then
                m_HiddenGridLayoutPath &= "\" & "DataMineQueries\"
            Else
                m_HiddenGridLayoutPath &= "DataMineQueries\"
            End If

            ' Only the queries folder is created here; the output layout folder is handed to the
            ' engine as a path only.
            If IO.Directory.Exists(m_HiddenGridLayoutPath) = False Then IO.Directory.CreateDirectory(m_HiddenGridLayoutPath)

            If m_DataPath.EndsWith("\") = False Then m_DataPath &= "\"
            m_OutputGridLayoutPath = m_DataPath & "DataMineOutputLayouts\"

            ' The engine needs both folders before InitLoad builds the grids.
            DMEngine.MiddleGridDirLayPath = m_HiddenGridLayoutPath
            DMEngine.VisibleGridDirLayPath = m_OutputGridLayoutPath
        End If

        InitLoad()
    End Sub
    ''' <summary>
    ''' Order matters: the field chooser and the three grids must exist before the mandatory fields
    ''' are added, and UpdateDisplay then binds the engine's result to them. Reset repeats the same
    ''' field list, so any change to these fields must be made in both places.
    ''' </summary>
    Private Sub InitLoad()
        'Get the files for the Field Chooser form.
        InitFieldChooser()

        'Build the grd_Ugly grid.
        DMEngine.HiddenGrid(grd_Data)

        'Build the grd_middle grid.
        DMEngine.MiddleGrid(grd_HiddenOutput)

        'Build the ugly grid.
        DMEngine.VisibleGrid(grd_Output)

        'First check wether the filter editor can be used.
        CheckFilterEnable()

        'Set the ribbon buttons accordingly.
        SetRibbonSaveButtons()

        ' Hidden and default clientstore fields added to every new query; the exact same calls
        ' appear in Reset.
        DMEngine.AddHiddenField("Clientstore", "c80")
        DMEngine.AddHiddenField("Clientstore", "c81")

        DMEngine.AddDefaultField("Clientstore", "c2")
        DMEngine.AddDefaultField("Clientstore", "c6")
        DMEngine.AddDefaultField("Clientstore", "c71")

        ' Binds the grids and builds the output table, so the default fields show at once.
        UpdateDisplay()

        ' Clears any status text left by the field additions above.
        lbl_DataMiningStatus.Text = ""
    End Sub
#End Region

#Region "Filter Editor Event Handlers"
    ''' <summary>
    ''' Applies the filter editor's condition, which is built against grd_HiddenOutput, and when
    ''' DoDataGrid is True mirrors it onto grd_Data. It then rebuilds the output table from
    ''' grd_HiddenOutput's filtered rows and rebinds grd_Output. LoadData passes False because it
    ''' has just taken the condition from grd_Data.
    ''' </summary>
    Private Sub ApplyFilter(Optional ByVal DoDataGrid As Boolean = True)
        fe_DataMine.ApplyFilter()
        If DoDataGrid Then
            If Not fe_DataMine.FilterCondition Is Nothing Then
                ' The editor's condition refers to grd_HiddenOutput's columns, so it is rebuilt
                ' with grd_Data's columns looked up by key before grd_Data can use it.
                Dim fc As GridEXFilterCondition = CType(fe_DataMine.FilterCondition, GridEXFilterCondition), fc_DataMine As GridEXFilterCondition
                fc_DataMine = BuildFilterCondition(fc, grd_Data)
                If Not fc_DataMine Is Nothing Then
                    grd_Data.RootTable.ApplyFilter(fc_DataMine)
                End If
            Else
                ' No condition in the editor means no filter on grd_Data either.
                grd_Data.RootTable.RemoveFilter()
            End If
        End If

        fe_DataMine.Refresh()

        'And finaly update the output.
        FromMiddleToVisibleGridWithDistinct()
        ' Output must be rebuilt after the filter is applied, because
        ' FromMiddleToVisibleGridWithDistinct reads only the rows grd_HiddenOutput still shows.
        ShowOutputGrid()

        'Mark grid as changed.
        m_bGridChange = True
    End Sub
    Private Sub rbtn_Apply_Click(ByVal sender As Object, ByVal e As Janus.Windows.Ribbon.CommandEventArgs) Handles rbtn_Apply.Click
        'Start off by applying the filter.
        ApplyFilter(True)
    End Sub

    ''' <summary>
    ''' Skipped while bLoading is set, because a reset or load changes the condition itself and then
    ''' handles the display.
    ''' </summary>
    Private Sub fe_DataMine_FilterConditionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fe_DataMine.FilterConditionChanged
        If bLoading Then Exit Sub

        bSaved = False

        ApplyFilter(True)
    End Sub
#End Region

#Region "Ribbon Event Handlers"
    ''' <summary>
    ''' m_bOpened is reset first and set by LoadData only on a successful open, so the change flag
    ''' is cleared only when a query was really loaded.
    ''' </summary>
    Private Sub rbtn_Open_Click(ByVal sender As Object, ByVal e As Janus.Windows.Ribbon.CommandEventArgs) Handles rbtn_Open.Click
        m_bOpened = False
        CheckThen(ExecuteFunction.Load)

        If m_bOpened = True Then m_bGridChange = False
    End Sub
    ''' <summary>
    ''' Shows the save-query dialog, lists existing query folders as categories, and preselects the
    ''' current query's folder and file when one is open. On OK with a valid file, it writes through
    ''' frmQOS_SaveQuery, which also handles overwrite confirmation.
    ''' </summary>
    Private Sub rbtn_Save_Click(ByVal sender As Object, ByVal e As Janus.Windows.Ribbon.CommandEventArgs) Handles rbtn_Save.Click
        Dim fsc As New frmSaveDataMineQuery
        fsc.DefaultQueryPath = m_HiddenGridLayoutPath

        'Build a folder and resize to the total folders
        Dim sAllFolders() As String = getAllFolders(m_HiddenGridLayoutPath)
        If sAllFolders.Length <> 0 Then
            Dim intLastPos As Integer
            Dim strLeadingText As String

            ' Each category label is the folder's last path segment. If that label is already
            ' listed, the last two segments are used instead. For example "C:\Q\A" adds "A", then
            ' "C:\Q\B\A" finds "A" taken and adds "B\A".
            For Each Folder As String In sAllFolders
                intLastPos = InStrRev(Folder, "\", -1, CompareMethod.Binary)
                strLeadingText = Mid(Folder, intLastPos + 1, Folder.Length - intLastPos)
                If fsc.cbo_Categories.Items.Contains(strLeadingText) Then
                    intLastPos = InStrRev(Folder, "\", intLastPos - 1, CompareMethod.Binary)
                    strLeadingText = Mid(Folder, intLastPos + 1, Folder.Length - intLastPos)
                    fsc.cbo_Categories.Items.Add(strLeadingText, Folder)
                Else
                    fsc.cbo_Categories.Items.Add(strLeadingText, Folder)
                End If
            Next
        End If

        ' Splits the open file path at its last backslash. For "C:\Q\Clients.dmq" the backslash is
        ' at 5, the folder is "C:\Q" and the name without its four-character extension is
        ' "Clients".
        If sCurrentFilepath.Length > 0 Then
            Dim intLastPos As Integer
            Dim strFileWithExt As String

            'Get the filename
            intLastPos = InStrRev(sCurrentFilepath, "\", -1, CompareMethod.Binary)
            strFileWithExt = Mid(sCurrentFilepath, intLastPos + 1, sCurrentFilepath.Trim.Length - 4 - intLastPos)

            'Get the filepath.
            Dim strFilePath As String = Mid(sCurrentFilepath, 1, intLastPos - 1)

            'Set the current query folder.
            fsc.SelectedFolder = strFilePath
            ' The full path, not just the name, is passed as the selected file.
            fsc.SelectedFilename = sCurrentFilepath
        End If

        'Pass on whether the query is distinct.
        fsc.DistinctQuery = btn_Distinct.Checked

        ' The file is written only when the dialog returns OK and reports a valid file; otherwise
        ' nothing changes.
        If fsc.ShowDialog() = Windows.Forms.DialogResult.OK Then
            If fsc.ValidFile = True Then
                frmQOS_SaveQuery(fsc.SelectedFilename)
            End If
        End If

        fsc.Dispose()
    End Sub
    ''' <summary>
    ''' Recursively lists every folder below the given one, each parent followed by all its
    ''' descendants. For example, A containing B, plus C, gives A, A\B, C as full paths. A folder
    ''' with no subfolders yields an empty array, not Nothing. The array grows by one element per
    ''' entry.
    ''' </summary>
    Private Function getAllFolders(ByVal directory As String) As String()
        Dim MainDics As New System.IO.DirectoryInfo(directory)

        Dim ReturnDirectory(-1) As String

        Dim sbDirectory As System.IO.DirectoryInfo, arrDirectory() As System.IO.DirectoryInfo

        arrDirectory = MainDics.GetDirectories

        For Each sbDirectory In arrDirectory
            ReDim Preserve ReturnDirectory(ReturnDirectory.Length)
            ReturnDirectory(ReturnDirectory.Length - 1) = sbDirectory.FullName

            For Each SubFolder As String In getAllFolders(sbDirectory.FullName)
                ReDim Preserve ReturnDirectory(ReturnDirectory.Length)
                ReturnDirectory(ReturnDirectory.Length - 1) = SubFolder
            Next
        Next

        Return ReturnDirectory
    End Function
    ''' <summary>
    ''' On the first New with no grid changes, the field chooser opens straight away. Otherwise
    ''' CheckThen may prompt to save and then resets the query, and the chooser opens only if
    ''' m_bSaved came back True, i.e. the user saved or chose not to. Cancel leaves the current
    ''' query untouched.
    ''' </summary>
    Private Sub rbtn_New_Click(ByVal sender As Object, ByVal e As Janus.Windows.Ribbon.CommandEventArgs) Handles rbtn_New.Click
        Dim bContinue As Boolean = True

        m_bSaved = False
        If bFirstNew = False Or m_bGridChange = True Then
            CheckThen(ExecuteFunction.Reset)
            'Only Show field chooser if saved.
            bContinue = m_bSaved
        Else
            bFirstNew = False
        End If

        'Show the field Choose form.
        If bContinue Then
            ShowFieldChooser()
            m_bGridChange = False
        End If
    End Sub
#End Region

#Region "Ribbon/Datamine Processing"
    ''' <summary>
    ''' Which action CheckThen performs once any pending changes have been dealt with.
    ''' </summary>
    Private Enum ExecuteFunction
        Reset
        Load
    End Enum
    ''' <summary>
    ''' Shared guard for New and Open. It asks whether to save (CheckChanged), saves on Yes, and
    ''' stops on Cancel; otherwise it resets or loads with bLoading set so filter-change events are
    ''' ignored. On No, m_bSaved is set True so callers treat the choice as permission to continue.
    ''' When CheckChanged does not prompt at all it returns No, so the action goes ahead.
    ''' </summary>
    Private Sub CheckThen(Func As ExecuteFunction)
        Dim bContinue As Boolean = True

        Me.Cursor = Windows.Forms.Cursors.WaitCursor

        Select Case CheckChanged()
            Case DialogResult.Yes
                m_bSaved = SaveData()
                bContinue = True
            Case DialogResult.No
                bContinue = True
                m_bSaved = True
            Case DialogResult.Cancel
                bContinue = False
        End Select

        If bContinue = True Then
            General.Helpers.ShowToolstripStatusLabel(StatusStrip1, lbl_DataMiningStatus, Color.Black, "")

            ' Must be cleared again after the action; while it is True, filter changes made by the
            ' user would not be applied.
            bLoading = True
            Select Case Func
                Case ExecuteFunction.Reset
                    Reset()
                    UpdateDisplay()
                Case ExecuteFunction.Load
                    LoadData()
                    SetRibbonSaveButtons()
            End Select
            bLoading = False
        End If

        Me.Cursor = Windows.Forms.Cursors.Default
    End Sub
    ''' <summary>
    ''' Returns the form to an empty query: clears the engine, the result table, all three grids and
    ''' their filter conditions, and the filter editor. It also clears the caption, the column
    ''' show/hide list and the current file paths, then adds the mandatory fields back. It ends with
    ''' bSaved True, because an empty query has nothing to save.
    ''' </summary>
    Private Sub Reset()
        DMEngine.Reset()
        dtDataMine = New DataTable

        'Clear the grids.
        ResetGrid(grd_Data)
        ResetGrid(grd_HiddenOutput)
        ResetGrid(grd_Output)

        'Reset the filter condition.
        If Not fe_DataMine.FilterCondition Is Nothing Then
            ' Nested conditions are cleared depth-first before the editor's condition is dropped.
            ResetFilterCondition(fe_DataMine.FilterCondition)

            'Clear the filtercondition, apply it and redraw the filter editor.
            fe_DataMine.FilterCondition = Nothing
        End If

        'Get rid of the current filtername in the caption.
        SetCaption()

        'Finally set to all visible.
        rddc_ShowHide.Commands.Clear()

        'Reset the usedfields in the form.
        If Not frmFC Is Nothing Then
            ' Keeps the field chooser's ticks in line with the engine's now-reduced field list.
            frmFC.UsedFields = DMEngine.UsedFields
        End If

        'Remove current path, and reset ribbon buttons.
        sCurrentFilepath = String.Empty
        ' Clearing both paths makes the next save ask for a file name and switches the ribbon back
        ' to the single Save button.
        sBuffPath = String.Empty
        SetRibbonSaveButtons()

        m_bGridChange = False

        'Add mandatory fields again.
        DMEngine.AddHiddenField("Clientstore", "c80")
        DMEngine.AddHiddenField("Clientstore", "c81")

        ' These calls must match the ones in InitLoad so a reset query starts with the same fields
        ' as a fresh window.
        DMEngine.AddDefaultField("Clientstore", "c2")
        DMEngine.AddDefaultField("Clientstore", "c6")
        DMEngine.AddDefaultField("Clientstore", "c71")

        bSaved = True
    End Sub
    ''' <summary>
    ''' Removes the filter, unbinds the data and drops all columns, so the engine can rebuild the
    ''' grid from scratch; any filter condition still attached is cleared recursively.
    ''' </summary>
    Private Sub ResetGrid(ByRef Grid As GridEX)
        With Grid
            .RootTable.RemoveFilter()
            .DataSource = Nothing
            .RootTable.Columns.Clear()
            If Not .RootTable.FilterCondition Is Nothing Then
                ResetFilterCondition(.RootTable.FilterCondition.FilterCondition)
            End If
        End With
    End Sub
    ''' <summary>
    ''' Clears a condition tree bottom-up: every child of a composite is cleared before the parent
    ''' itself. Nothing is a no-op.
    ''' </summary>
    Private Sub ResetFilterCondition(ByRef FC As GridEXFilterCondition)
        If Not FC Is Nothing Then
            If FC.IsComposite Then
                For Each col As GridEXFilterCondition In FC.Conditions
                    ResetFilterCondition(col)
                Next
            End If
            FC.Clear()
        End If
    End Sub
    ''' <summary>
    ''' Copies a filter condition tree onto another grid, re-resolving columns by key. Children of a
    ''' composite are copied recursively with their original logical operator. A leaf whose column
    ''' key is missing from the target grid keeps its place but carries no column or values. It
    ''' always returns a new condition object; a Nothing input gives an empty one.
    ''' </summary>
    Private Function BuildFilterCondition(ByVal fc_old As GridEXFilterCondition, ByRef Grid As GridEX) As GridEXFilterCondition
        BuildFilterCondition = New GridEXFilterCondition

        If Not fc_old Is Nothing Then
            With BuildFilterCondition
                If fc_old.IsComposite Then
                    For Each fc_Filterc As GridEXFilterCondition In fc_old.Conditions
                        Dim fc_Condition As GridEXFilterCondition
                        fc_Condition = BuildFilterCondition(fc_Filterc, Grid)
                        .AddCondition(fc_Filterc.LogicalOperator, fc_Condition)
                    Next
                End If

                With BuildFilterCondition
                    ' Operator, negation and values are copied only when the column exists in the
                    ' target grid; comparison columns (ValueColumn1/2) are looked up by key in the
                    ' same grid.
                    If Not fc_old.Column Is Nothing AndAlso Grid.RootTable.Columns.Contains(fc_old.Column.Key) Then
                        .Column = Grid.RootTable.Columns(fc_old.Column.Key)
                        .ConditionOperator = fc_old.ConditionOperator
                        .Negation = fc_old.Negation

                        If Not fc_old.Value1 Is Nothing Then .Value1 = fc_old.Value1
                        If Not fc_old.Value2 Is Nothing Then .Value2 = fc_old.Value2

                        If Not fc_old.ValueColumn1 Is Nothing Then
                            .ValueColumn1 = Grid.RootTable.Columns(fc_old.ValueColumn1.Key)
                        End If
                        If Not fc_old.ValueColumn2 Is Nothing Then
                            .ValueColumn2 = Grid.RootTable.Columns(fc_old.ValueColumn2.Key)
                        End If
                    End If
                End With
            End With
        End If
    End Function
    ''' <summary>
    ''' Decides whether the user must be asked to save; it returns No (meaning go ahead without
    ''' asking) unless a prompt is actually shown. A prompt needs all three: the engine does not
    ''' report a basic query, bSaved is False, and either grd_Output has columns or rows or the
    ''' filter editor has top-level conditions.
    ''' </summary>
    Private Function CheckChanged() As DialogResult
        CheckChanged = Windows.Forms.DialogResult.No

        Dim bDatamineFilter As Boolean
        Dim bColumns As Boolean

        'First check if it has been saved.
        If bSaved = False Then

            'Check if the filter condition has conditions.
            If Not fe_DataMine.FilterCondition Is Nothing Then
                ' Only top-level conditions are counted; an existing but empty condition counts as
                ' no filter.
                If fe_DataMine.FilterCondition.Conditions.Count > 0 Then
                    bDatamineFilter = True
                Else
                    bDatamineFilter = False
                End If
            Else
                bDatamineFilter = False
            End If

            'Check if there are columns or rows.
            Dim iColumnsCount As Integer
            Dim iRowsCount As Integer

            If Not grd_Output Is Nothing Then
                iColumnsCount = grd_Output.RootTable.Columns.Count
                iRowsCount = grd_Output.GetRows.Count
            End If

            ' A grid with columns but no rows still counts as having content.
            If iColumnsCount > 0 Or iRowsCount > 0 Then
                bColumns = True
            End If
        Else
            bColumns = False
        End If

        If DMEngine.IsBasicQuery() = False Then
            If bSaved = False And (bColumns = True Or bDatamineFilter = True) Then
                ' MsgBoxStyle.OkCancel (1) combined with AbortRetryIgnore (2) gives 3, the
                ' Yes/No/Cancel button set, which is why callers test for Yes, No and Cancel.
                CheckChanged = MsgBox("The data mining query has changed." & vbCrLf & vbCrLf & _
                                      "Would you like to save?", _
                                      MsgBoxStyle.OkCancel Or _
                                      MsgBoxStyle.AbortRetryIgnore Or _
                                      MsgBoxStyle.Question, "Data Mine Query Save")
            End If
        End If
    End Function


    ''' <summary>
    ''' Saves the query and returns whether a save target was obtained. With a known path it writes
    ''' at once through DMEngine.Save and marks the form saved. Otherwise it shows the open/save
    ''' dialog in save mode. There, the file itself is written by frmQOS_SaveQuery when the dialog
    ''' raises SaveQuery, and this method returns True only if a path was chosen.
    ''' </summary>
    Private Function SaveData() As Boolean
        ' This local flag hides the field of the same name; the form-level flag is reached through
        ' Me.bSaved.
        Dim bSaved As Boolean = False

        Dim strFilePath As String = String.Empty

        If String.IsNullOrEmpty(sCurrentFilepath) = False Then
            'Save.
            DMEngine.Save(sCurrentFilepath)

            SetCaption(IO.Path.GetFileNameWithoutExtension(sCurrentFilepath))
            Me.bSaved = True

            Return True
        Else
            If frmQOS Is Nothing Then frmQOS = New frmQueryOpenSave(m_HiddenGridLayoutPath, QueryFormMode.Save)

            With frmQOS
                Dim Result As DialogResult = (.ShowDialog())
                Application.DoEvents()

                ' Any result other than Cancel is taken as a chosen path. On Cancel, the path held
                ' in sBuffPath is put back.
                If Result <> System.Windows.Forms.DialogResult.Cancel Then
                    strFilePath = .SelectedPath
                    sCurrentFilepath = strFilePath
                Else
                    sCurrentFilepath = sBuffPath
                End If
            End With

            If String.IsNullOrEmpty(strFilePath) = False Then
                bSaved = True
            End If

            ' The dialog is dropped so the next save or load builds a fresh one in the right mode.
            frmQOS = Nothing

        End If

        Return bSaved
    End Function
    ''' <summary>
    ''' Asks for a query file and loads it. It returns False when the dialog is cancelled or the
    ''' file does not end in "dmq" (case-insensitive), and True after a load. A valid file first
    ''' resets the whole form, then restores the distinct toggle from the name, the filter, the
    ''' caption and the display.
    ''' </summary>
    Private Function LoadData() As Boolean
        Dim strFilePath As String = String.Empty

        If frmQOS Is Nothing Then frmQOS = New frmQueryOpenSave(m_HiddenGridLayoutPath, QueryFormMode.Load)

        With frmQOS
            Dim Result As DialogResult = (.ShowDialog())
            Application.DoEvents()

            ' Any result other than Cancel is taken as a chosen path; the buffered path is dropped
            ' because a new file is about to replace the current one.
            If Result <> System.Windows.Forms.DialogResult.Cancel Then
                strFilePath = .SelectedPath
                sBuffPath = String.Empty
            End If
        End With

        frmQOS = Nothing

        If String.IsNullOrEmpty(strFilePath) = False Then
            If Strings.Right(strFilePath, 3).ToLower = "dmq" Then
                ' Everything from the previous query is cleared before the file is read, so fields
                ' and filters do not mix.
                Reset()

                Dim intLastPos As Integer
                Dim strFileName As String
                Dim bIsDist As Boolean

                ' Display name is the file name without its four-character extension, with "_dist"
                ' removed. For example "C:\Q\Clients_dist.dmq": the last backslash is at 5, Mid
                ' takes 12 characters giving "Clients_dist", and the status shows "Clients".
                intLastPos = InStrRev(strFilePath.Trim, "\", -1, CompareMethod.Binary)
                strFileName = Mid(strFilePath, intLastPos + 1, strFilePath.Trim.Length - 4 - intLastPos)

                ' The distinct state is stored only in the file name: any "_dist" after the first
                ' character of the path turns the Distinct button on.
                If strFilePath.IndexOf("_dist") > 0 Then
                    bIsDist = True
                    strFileName = Replace(strFileName, "_dist", "")
                Else
                    bIsDist = False
                End If

                General.Helpers.ShowToolstripStatusLabel(StatusStrip1, lbl_DataMiningStatus, Color.Black, "Query Name: " & strFileName)
                sCurrentFilepath = strFilePath
                DMEngine.Load(strFilePath)

                If bIsDist Then
                    btn_Distinct.Checked = True
                Else
                    btn_Distinct.Checked = False
                End If

                'Apply the filter condition again.
                If Not grd_Data.RootTable Is Nothing AndAlso Not grd_Data.RootTable.FilterCondition Is Nothing AndAlso Not grd_Data.RootTable.FilterCondition.FilterCondition Is Nothing Then
                    ' After DMEngine.Load, any filter found on grd_Data is rebuilt against
                    ' grd_HiddenOutput's columns and handed to the filter editor.
                    ' ApplyFilter(False) then refreshes the output without reapplying it to
                    ' grd_Data.
                    Dim fc As GridEXFilterCondition = grd_Data.RootTable.FilterCondition.FilterCondition, fc_DataMine As GridEXFilterCondition
                    fc_DataMine = BuildFilterCondition(fc, grd_HiddenOutput)
                    If Not fc_DataMine Is Nothing Then
                        fe_DataMine.FilterCondition = fc_DataMine
                        ApplyFilter(False)
                    End If
                End If

                SetCaption(IO.Path.GetFileNameWithoutExtension(strFilePath))
                UpdateDisplay()

                bFirstNew = False
                bSaved = True
                ' Assigning the function name sets the return value read by the Return at the end.
                LoadData = True

                'Re-initialise the filter editor.
                fe_DataMine.Reload()

                ' Read by rbtn_Open_Click to clear the change flag after a successful open.
                m_bOpened = True
            Else
                ' Files that do not end in "dmq" are rejected with this message, and the current
                ' query is left untouched.
                MessageBox.Show("The selected layout file is in the wrong format. To retrieve all the settings of the filter" _
                + " editor you must select a layout file with the extension '.dmq'.", "Layout Files", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End If

        Return LoadData
    End Function
    ''' <summary>
    ''' Exports every row of grd_Output through grdExporter to a file chosen by the user, with a
    ''' sheet named after the current user. Any exception is shown in a message box, and the Finally
    ''' block closes the file whether or not the export succeeded.
    ''' </summary>
    Private Sub rbtn_Export_Click(ByVal sender As Object, ByVal e As Janus.Windows.Ribbon.CommandEventArgs) Handles rbtn_Export.Click

        'Create a filestream.
        Dim fs_Export As IO.StreamWriter
        Dim strFilename As String = String.Empty

        Try
            'Open a savedialog
            With sfdDatamine
                .FileName = String.Empty
                .Filter = "Excel (*.xls)| *.xls"

                Dim Result As DialogResult = .ShowDialog()

                If Result <> System.Windows.Forms.DialogResult.Cancel Then
                    strFilename = .FileName

                    If String.IsNullOrEmpty(strFilename) = False Then
                        ' The writer creates or overwrites the file; the exporter writes straight
                        ' to its underlying stream.
                        fs_Export = New IO.StreamWriter(strFilename)

                        With grdExporter
                            .GridEX = grd_Output
                            .SheetName = "DataMine - " & ClsUser.sUserName
                            ' AllRows exports every row, not only the selected ones.
                            .ExportMode = ExportMode.AllRows
                            .IncludeExcelProcessingInstruction = True
                            .Export(fs_Export.BaseStream)
                        End With

                        MsgBox("Data Mine export to " & strFilename & " complete.", MsgBoxStyle.Information, "Data Mine Export To Excel")
                    End If
                End If
            End With
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Data Mine Export To Excel")
        Finally
            If fs_Export IsNot Nothing Then
                fs_Export.Close()
                fs_Export = Nothing
            End If
        End Try
    End Sub
#End Region

#Region "Column Add/Remove"
    ''' <summary>
    ''' Rebuilds the show/hide drop-down with one checked or unchecked entry per grd_Output column,
    ''' keyed by the column key. It also counts the visible columns into iVisibleColumns, which
    ''' ColDropDown_Click uses to keep at least one column shown.
    ''' </summary>
    Private Sub PopulateColumnAddRemoveFields()
        Dim iVisibleColumns As Long = 0

        'Create columns in dropdownbutton.
        rddc_ShowHide.Commands.Clear()

        For Each Column As Janus.Windows.GridEX.GridEXColumn In grd_Output.RootTable.Columns
            Dim ddNew As New Janus.Windows.Ribbon.DropDownCommand

            ddNew.Name = "ddcol_" & ddNew.Key
            ddNew.Key = Column.Key
            ddNew.Text = Column.Caption

            If Column.Visible Then
                ddNew.Checked = True
                iVisibleColumns += 1
            End If

            ' Each new entry gets the shared click handler; the earlier entries were removed by
            ' Commands.Clear above.
            AddHandler ddNew.Click, AddressOf ColDropDown_Click

            'Add to ribbon.
            rddc_ShowHide.Commands.Add(ddNew)
        Next

        ' The local count is copied into the form-level field once the loop is done.
        Me.iVisibleColumns = iVisibleColumns
        Me.Refresh()
    End Sub
    ''' <summary>
    ''' Toggles the visibility of the grd_Output column whose key matches the clicked entry,
    ''' ignoring case. If the click would hide the only visible column, the entry is re-checked and
    ''' nothing changes. Otherwise the visible count goes up or down by one and the first matching
    ''' column is updated.
    ''' </summary>
    Private Sub ColDropDown_Click(ByVal sender As Object, ByVal e As Janus.Windows.Ribbon.CommandEventArgs)
        Dim dcMain As Janus.Windows.Ribbon.DropDownCommand = CType(sender, Janus.Windows.Ribbon.DropDownCommand)
        Dim iCol As Integer
        Dim sKey As String

        sKey = dcMain.Key.ToUpper

        ' Sets Checked to the result of comparing it with False, which flips it: True becomes
        ' False and False becomes True.
        dcMain.Checked = dcMain.Checked = False

        Dim bVisible As Boolean = dcMain.Checked
        ' With iVisibleColumns at 1, unchecking is refused so the output never has zero visible
        ' columns.
        If bVisible = False AndAlso iVisibleColumns <= 1 Then
            dcMain.Checked = True
        Else
            If bVisible = False Then
                iVisibleColumns -= 1
            Else
                iVisibleColumns += 1
            End If

            With grd_Output.RootTable
                sKey = sKey.ToUpper
                For iCol = 0 To .Columns.Count - 1
                    If .Columns(iCol).Key.ToUpper = sKey Then
                        .Columns(iCol).Visible = bVisible
                        Exit For
                    End If
                Next
            End With
        End If

        ' grd_Output is rebound even when the click was refused, so the columns are autosized
        ' again.
        ShowOutputGrid()

    End Sub
#End Region

#Region "Communication"
    ''' <summary>
    ''' Letter and Email differ only in the communication type name passed to the factory.
    ''' </summary>
    Private Sub ddcLetter_Click(sender As Object, e As Janus.Windows.Ribbon.CommandEventArgs) Handles ddcLetter.Click
        'Show a frmCommunication Communicator.
        AddCommunication("Letter")

    End Sub
    Private Sub ddcEmail_Click(sender As Object, e As Janus.Windows.Ribbon.CommandEventArgs) Handles ddcEmail.Click
        'Show a frmCommunication Communicator.
        AddCommunication("Email")

    End Sub
    ''' <summary>
    ''' Collects every data row of grd_Output and looks up its companykey in the engine's
    ''' clientstore source table to build the recipient list. It then opens the communication window
    ''' with a new outgoing, open item of the given type for the current user, dated today. Rows
    ''' with a null key or a key that converts to 0 are skipped. The recipient-building loop matches
    ''' the one in rbtn_Distribution_Click, so changes must be made in both.
    ''' </summary>
    Private Function AddCommunication(ByVal Type As String)
        Dim Dt As DataTable = DMEngine.GetSourceDataTable("clientstore")

        Dim dv As New DataView(Dt)
        Dim IDs As New List(Of Long)

        Dim Selected As New List(Of stcSelectedClients)

        ' GetDataRows returns only data rows, not group or filter rows.
        For Each grdRow As GridEXRow In grd_Output.GetDataRows
            If grdRow.DataRow("companykey") Is Nothing = False Then
                ' The key is appended unquoted to the row filter, so the first matching
                ' clientstore row is taken as that client's details.
                dv.RowFilter = "companykey = " & grdRow.DataRow("companykey")

                Dim drv As DataRowView = dv.Item(0)

                'Add the ID to the selected list.
                Dim ID As Long = NzLong(drv("companykey"), 0)
                ' A nonzero Long counts as True, so a key of 0 (the NzLong default for null) is
                ' skipped.
                If ID Then

                    'Add the ID to the list.
                    IDs.Add(ID)

                    Dim client As New stcSelectedClients

                    'Now add details to lists. 20100830.
                    With client
                        .Refno = ID
                        .ClientID = NzString(drv("Clientstore_ClientID"), "")
                        .ClientName = Trim(NzString(drv("Clientstore_Forename"), "") & " " & NzString(drv("Clientstore_Name"), ""))
                        .Type = NzString(drv("ClientStore_TYPE"), "")
                        .RepID = NzString(drv("CompanyRepID"), "")
                        .OSUsername = NzString(drv("CompanyOpenspaceUsername"), "")
                        .Email1 = NzString(drv("Clientstore_Email1"), "")
                        .Email2 = NzString(drv("Clientstore_Email2"), "")
                        .Email3 = NzString(drv("Clientstore_Email3"), "")
                        .Salutation1 = NzString(drv("Clientstore_Salutation1"), "")
                        .Salutation2 = NzString(drv("Clientstore_Salutation2"), "")
                        .Salutation3 = NzString(drv("Clientstore_Salutation3"), "")
                    End With

                    Selected.Add(client)
                End If
            End If
        Next

        Dim cFact As New clsCommunicationFactory()
        Dim frmCommc As New frmCommunicationsCommunicator
        Dim Commc As New clsCommunicationCommunicator

        ' The factory picks the communication class from the type name; the item starts with no
        ' single client and Dirty False, so opening it alone does not count as an edit.
        Dim Comm As absCommunication = clsCommunicationFactory.GetCommunication(Type, False)

        Comm.Direction = "Out"
        Comm.Status = "Open"

        Comm.ClientNo = 0
        Comm.ClientID = String.Empty
        Comm.Staff = ClsUser.SystemUser.Code
        Comm.DateOf = Today

        Comm.Dirty = False

        With frmCommc
            .Communicator = Commc
            .ClientID = String.Empty
            .Client_No = 0
            ' Recipient lists are passed only when at least one client was found; otherwise the
            ' window opens with no client.
            If IDs.Count Then
                .ClientIDs = IDs
                If Selected.Count Then
                    .ClientsExtra = Selected
                End If
            End If

            .Communication = Comm

            .ShowDialog()
        End With
        frmCommc.Dispose()

    End Function
#End Region

#Region "Distribution Groups"
    ''' <summary>
    ''' Builds the same client ID and details lists as AddCommunication and passes them to the
    ''' multi-client distribution form, shown modally and disposed afterwards.
    ''' </summary>
    Private Sub rbtn_Distribution_Click(ByVal sender As Object, ByVal e As Janus.Windows.Ribbon.CommandEventArgs) Handles rbtn_Distribution.Click
        Dim Dt As DataTable = DMEngine.GetSourceDataTable("clientstore")

        Dim dv As New DataView(Dt)
        Dim IDs As New List(Of Long)

        Dim Selected As New List(Of stcSelectedClients)

        ' This loop uses GetRows rather than GetDataRows.
        For Each grdRow As GridEXRow In grd_Output.GetRows
            If grdRow.DataRow("companykey") Is Nothing = False Then
                dv.RowFilter = "companykey = " & grdRow.DataRow("companykey")

                Dim drv As DataRowView = dv.Item(0)

                'Add the ID to the selected list.
                Dim ID As Long = NzLong(drv("companykey"), 0)
                If ID Then

                    'Add the ID to the list.
                    IDs.Add(ID)

                    Dim client As New stcSelectedClients

                    'Now add details to lists. 20100830.
                    With client
                        .Refno = ID
                        .ClientID = NzString(drv("Clientstore_ClientID"), "")
                        .ClientName = Trim(NzString(drv("Clientstore_Forename"), "") & " " & NzString(drv("Clientstore_Name"), ""))
                        .Type = NzString(drv("ClientStore_TYPE"), "")
                        .RepID = NzString(drv("CompanyRepID"), "")
                        .OSUsername = NzString(drv("CompanyOpenspaceUsername"), "")
                        .Email1 = NzString(drv("Clientstore_Email1"), "")
                        .Email2 = NzString(drv("Clientstore_Email2"), "")
                        .Email3 = NzString(drv("Clientstore_Email3"), "")
                        .Salutation1 = NzString(drv("Clientstore_Salutation1"), "")
                        .Salutation2 = NzString(drv("Clientstore_Salutation2"), "")
                        .Salutation3 = NzString(drv("Clientstore_Salutation3"), "")
                    End With

                    Selected.Add(client)
                End If
            End If
        Next

        With New frmMultiClientDistributions
            .ClientIDs = IDs
            .ClientsExtra = Selected
            .ShowDialog()
            .Dispose()
        End With

    End Sub
#End Region

#Region "Miscellaneous"
    ''' <summary>
    ''' When the splitter distance is smaller than the container's height, the splitter is moved to
    ''' the filter editor's height so the editor's upper panel follows its size.
    ''' </summary>
    Private Sub fe_DataMine_SizeChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fe_DataMine.SizeChanged
        'Resize if smaller.
        If SplitContainer1.SplitterDistance < SplitContainer1.Size.Height Then
            SplitContainer1.SplitterDistance = fe_DataMine.Size.Height
        End If
    End Sub
    ''' <summary>
    ''' Caption becomes "Data Mining - name" when a name is given and just "Data Mining" otherwise.
    ''' </summary>
    Private Sub SetCaption(Optional ByVal sFilterName As String = "")
        If String.IsNullOrEmpty(sFilterName) = False Then sFilterName = " - " & sFilterName

        Text = "Data Mining" & sFilterName
    End Sub
    Private Sub InitFieldChooser()
        'Get the tables.
        lstTable = clsDataMineManager.AvailableDataMineTableList()

        ' A new chooser is built over the available tables and the engine's current field list; it
        ' is not shown here.
        frmFC = New frmFieldChooser(lstTable, DMEngine.UsedFields)
    End Sub
    Private Sub rbtn_FieldChooser_Click(ByVal sender As System.Object, ByVal e As Janus.Windows.Ribbon.CommandEventArgs) Handles rbtn_FieldChooser.Click
        ShowFieldChooser()
    End Sub
    ''' <summary>
    ''' The chooser is recreated only after it has been closed, because frmFC_FormClosed sets the
    ''' reference to Nothing.
    ''' </summary>
    Private Sub ShowFieldChooser()
        If frmFC Is Nothing Then
            InitFieldChooser()
        End If

        frmFC.Show()
    End Sub
    ''' <summary>
    ''' Answers the chooser through the ByRef bExists: True when the node's field appears anywhere
    ''' in the current filter condition.
    ''' </summary>
    Private Sub frmFC_CheckFilterEditorFor(ByVal SelectedNode As System.Windows.Forms.TreeNode, ByRef bExists As Boolean) Handles frmFC.CheckFilterEditorFor
        'Check if the field is somewhere in the current filter editor condition.
        bExists = FieldIsInFilter(fe_DataMine.FilterCondition, CType(SelectedNode.Tag, DataMineField))
    End Sub
    ''' <summary>
    ''' Adds a picked field to the engine once, marks the query unsaved and changed, then refreshes
    ''' the whole display. A field already in use is not added again but still triggers the refresh,
    ''' which also reloads the filter editor.
    ''' </summary>
    Private Sub frmFC_FieldChosen(ByVal SelectedNode As System.Windows.Forms.TreeNode) Handles frmFC.FieldChosen
        If SelectedNode Is Nothing = False Then
            Dim DataMineField As DataMineField = SelectedNode.Tag

            If DataMineField Is Nothing = False Then
                If DMEngine.ListUsedDataMineFields.Contains(DataMineField) = False Then
                    bSaved = False

                    'Add the item to the list, and update the datatable.
                    DMEngine.AddField(DataMineField, True)
                    m_bGridChange = True
                End If
            End If

            'Update the display.
            frmFC_UpdateDisplay(False)
        End If
    End Sub
    ''' <summary>
    ''' Removes the node's field from the engine and marks the query unsaved and changed; a node
    ''' whose tag is not a DataMineField is ignored. No display refresh happens here.
    ''' </summary>
    Private Sub frmFC_FieldRemoved(ByVal SelectedNode As System.Windows.Forms.TreeNode) Handles frmFC.FieldRemoved
        'Remove the node, and update the datatable.
        If SelectedNode Is Nothing = False Then
            If TypeOf (SelectedNode.Tag) Is DataMineField Then
                Dim DataMineField As DataMineField = SelectedNode.Tag
                bSaved = False
                DMEngine.RemoveField(DataMineField)
                m_bGridChange = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' DoEvents lets pending messages finish before the reference is cleared; ShowFieldChooser then
    ''' builds a new chooser next time.
    ''' </summary>
    Private Sub frmFC_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles frmFC.FormClosed
        Application.DoEvents()

        frmFC = Nothing
    End Sub
    ''' <summary>
    ''' Refreshes everything from the engine. It enables or disables the filter editor, lists the
    ''' output columns for show/hide, fetches the result table, syncs the chooser, and rebinds
    ''' grd_Data and grd_HiddenOutput. It then points the filter editor at grd_HiddenOutput and
    ''' rebuilds and shows the output. The output rebuild must come after grd_HiddenOutput is
    ''' rebound, because it reads that grid's rows.
    ''' </summary>
    Private Sub UpdateDisplay()
        'Set the filter editor...
        CheckFilterEnable()

        'Add or remove the visible fields
        PopulateColumnAddRemoveFields()

        'Get the datatable from the engine.
        dtDataMine = DMEngine.ResultSet

        'Update the field chooser form also.
        If Not frmFC Is Nothing Then
            frmFC.UsedFields = DMEngine.UsedFields
        End If

        'Set the datasource of the grids.
        grd_Data.DataSource = dtDataMine
        ' Both grids share one result table; grd_Data receives the copied filter, while
        ' grd_HiddenOutput is the grid the filter editor and the output rebuild work with.
        grd_HiddenOutput.DataSource = dtDataMine

        'Set the filter Editor's source control, to the grid.
        fe_DataMine.SourceControl = grd_HiddenOutput

        'Put the middle grid into the UGLY grid.
        FromMiddleToVisibleGridWithDistinct()

        'Set the datasource Output grid.
        ShowOutputGrid()
    End Sub
    ''' <summary>
    ''' Writes the query to the given path through the engine, asking before replacing an existing
    ''' file. An empty path is ignored. Choosing No leaves the file and the saved state unchanged;
    ''' only a completed write sets the caption and marks the query saved.
    ''' </summary>
    Private Sub frmQOS_SaveQuery(ByVal sPath As String) Handles frmQOS.SaveQuery
        If String.IsNullOrEmpty(sPath) = True Then Exit Sub

        Dim bSave As Boolean

        ' MessageBox.Show with YesNo returns only Yes or No, so bSave stays False unless Yes was
        ' clicked.
        If IO.File.Exists(sPath) = True Then
            Select Case MessageBox.Show("This query already exists. Click 'Yes' to overwrite the existing query or click 'No' to cancel?", _
                                        "Saving the Datamine Query", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation)
                Case DialogResult.Yes
                    bSave = True
            End Select
        Else
            bSave = True
        End If

        If bSave = True Then
            DMEngine.Save(sPath)
            SetCaption(IO.Path.GetFileNameWithoutExtension(sPath))
            bSaved = True
        End If
    End Sub
    ''' <summary>
    ''' Adds a named column of the given table to the query if the table has a column by that name;
    ''' otherwise it does nothing.
    ''' </summary>
    Private Sub AddThisFieldForIDAndExtra(ByVal FieldName As String, ByRef DMT As DataMineTable)
        'Add to the clientstore datamine Field, if exist.
        Dim DMF As DataMineField = DMT.Columns.Item(FieldName)

        If DMF Is Nothing = False Then DMEngine.AddField(DMF, True)
    End Sub
    ''' <summary>
    ''' The editor is usable only while grd_Output has columns. With none, any condition is cleared
    ''' depth-first and removed, and the explanatory label is shown in its place.
    ''' </summary>
    Private Sub CheckFilterEnable()
        If grd_Output.RootTable.Columns.Count > 0 Then
            fe_DataMine.Enabled = True
            lblMessage.Visible = False
        Else
            'Reset the filter condition.
            If Not fe_DataMine.FilterCondition Is Nothing Then
                ResetFilterCondition(fe_DataMine.FilterCondition)

                'Clear the filtercondition, apply it and redraw the filter editor.
                fe_DataMine.FilterCondition = Nothing
            End If

            lblMessage.Visible = True
            fe_DataMine.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' True when the given condition's own column key equals the field name. For a composite, each
    ''' top-level condition of the filter editor is checked by text and the loop stops at the first
    ''' hit. Nothing gives False.
    ''' </summary>
    Private Function FieldIsInFilter(ByRef fc_DataMine As GridEXFilterCondition, ByRef Field As DataMineField) As Boolean
        Dim IsInFilter As Boolean = False

        If Not fc_DataMine Is Nothing Then
            If Not fc_DataMine.Column Is Nothing AndAlso fc_DataMine.Column.Key = Field.FieldName Then
                IsInFilter = True
            Else
                'Check if composite and if any child fields have conditions.
                If fc_DataMine.IsComposite Then
                    ' The loop reads the filter editor's conditions, which is the same tree the
                    ' only caller passes in.
                    For Each fc_Condition As GridEXFilterCondition In fe_DataMine.FilterCondition.Conditions
                        IsInFilter = IsFieldInFilterCondition(fc_Condition, Field)

                        If IsInFilter = True Then
                            Exit For
                        End If
                    Next
                End If
            End If
        End If

        FieldIsInFilter = IsInFilter
    End Function
    ''' <summary>
    ''' Matches when the field name appears anywhere in the condition's text form, ignoring case, so
    ''' a field whose name is contained in another field's name also matches.
    ''' </summary>
    Private Function IsFieldInFilterCondition(ByVal cond As Janus.Windows.GridEX.GridEXFilterCondition, ByVal oDMField As DataMineField)
        Dim IsInFilter As Boolean = False

        If CShort(InStr(cond.ToString.ToLower, oDMField.FieldName.ToLower, CompareMethod.Text)) > 0 Then
            IsInFilter = True
        End If

        Return IsInFilter
    End Function
    ''' <summary>
    ''' Remembers the chooser's screen position in the settings store each time it closes.
    ''' </summary>
    Private Sub frmFC_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles frmFC.FormClosing
        SaveSetting("CM+", "Controls", "FieldCX", frmFC.Left.ToString)
        SaveSetting("CM+", "Controls", "FieldCY", frmFC.Top.ToString)
    End Sub
#End Region

#Region "Field Chooser"
    ''' <summary>
    ''' Runs after the chooser has added or removed fields. After a removal (DoRemove True), the
    ''' existing condition is rebuilt against grd_HiddenOutput so leaves on removed columns lose
    ''' their column, and the filter is reapplied to both grids. After an addition the editor is
    ''' only reloaded so it lists the new column.
    ''' </summary>
    Private Sub frmFC_UpdateDisplay(ByVal DoRemove As Boolean) Handles frmFC.UpdateDisplay
        UpdateDisplay()

        If DoRemove Then
            If Not fe_DataMine.FilterCondition Is Nothing Then
                fe_DataMine.FilterCondition = BuildFilterCondition(fe_DataMine.FilterCondition, grd_HiddenOutput)
                Me.ApplyFilter(True)
            End If
        Else
            fe_DataMine.Reload()
        End If
    End Sub

    ''' <summary>
    ''' Shows which node is being added or removed and sets the progress bar to the chooser's
    ''' completed share. For example 3 of 12 nodes gives 25. The value stays within 0 to 100 only
    ''' while NodesCount does not exceed NodesMaxCount.
    ''' </summary>
    Private Sub frmFC_UpdateStatusBar(ByVal SelectedNode As System.Windows.Forms.TreeNode, ByVal bRemove As Boolean) Handles frmFC.UpdateStatus
        If bRemove = False Then
            lbl_DataMiningStatus.Text = "Adding " & SelectedNode.Text
        Else
            lbl_DataMiningStatus.Text = "Removing " & SelectedNode.Text
        End If
        pbar_Fields.Value = (frmFC.NodesCount / frmFC.NodesMaxCount) * 100
        StatusStrip1.Refresh()
    End Sub
    ''' <summary>
    ''' Same as the handler above, but the node text comes from the chooser's NodeSelectedString.
    ''' </summary>
    Private Sub frmFC_UpdateStatusBar2(ByVal bRemove As Boolean) Handles frmFC.UpdateStatus2
        If bRemove = False Then
            lbl_DataMiningStatus.Text = "Adding " & frmFC.NodeSelectedString
        Else
            lbl_DataMiningStatus.Text = "Removing " & frmFC.NodeSelectedString
        End If
        pbar_Fields.Value = (frmFC.NodesCount / frmFC.NodesMaxCount) * 100
        StatusStrip1.Refresh()
    End Sub

    ''' <summary>
    ''' Empties the status text and resets the progress bar once the chooser finishes a batch.
    ''' </summary>
    Private Sub frmFC_ClearStatusBar() Handles frmFC.ClearStatus
        lbl_DataMiningStatus.Text = ""
        pbar_Fields.Value = 0
        StatusStrip1.Refresh()
    End Sub

    ''' <summary>
    ''' Reports completion for a node; the progress bar is left as it is.
    ''' </summary>
    Private Sub frmFC_FinaliseStatusBar(ByVal sNode As String, ByVal bRemove As Boolean) Handles frmFC.FinaliseStatus
        If bRemove = False Then
            lbl_DataMiningStatus.Text = "Adding " & sNode & " complete"
        Else
            lbl_DataMiningStatus.Text = "Removing " & sNode & " complete"
        End If
        StatusStrip1.Refresh()
    End Sub

    ''' <summary>
    ''' Reapplies the filter only when the current grd_Output row is the grid's filter row, so
    ''' editing filter-row values refreshes the query.
    ''' </summary>
    Private Sub frmFC_ApplyFilter() Handles frmFC.ApplyFilter
        If Not grd_Output Is Nothing Then
            If Not grd_Output.CurrentRow Is Nothing Then
                If grd_Output.CurrentRow.RowType = Janus.Windows.GridEX.RowType.FilterRow Then
                    ApplyFilter(True)
                End If
            End If
        End If
    End Sub


#End Region

#Region "Save, Saveas, Save"
    ''' <summary>
    ''' Enables or disables Save, Apply and Export together, then shows a single Save button for an
    ''' unsaved query or the Save/Save As drop-down once it has a file path.
    ''' </summary>
    Private Sub NewSaveApplyExport(ByVal bEnabled As Boolean)
        rbtn_Save.Enabled = bEnabled
        rbtn_Apply.Enabled = bEnabled
        rbtn_Export.Enabled = bEnabled

        If String.IsNullOrEmpty(sCurrentFilepath) = True Then
            rbtn_Save.Visible = True
            rddc_SaveSaveAs.Visible = False
        Else
            rbtn_Save.Visible = False
            rddc_SaveSaveAs.Visible = True
        End If
        rib_Main.Refresh()
    End Sub
    ''' <summary>
    ''' A query without a file path shows only the single Save button; one with a path shows the
    ''' Save/Save As drop-down.
    ''' </summary>
    Private Sub SetRibbonSaveButtons()
        If String.IsNullOrEmpty(sCurrentFilepath) = True Then
            rbtn_Save.Visible = True
            rddc_SaveSaveAs.Visible = False
        Else
            rbtn_Save.Visible = False
            rddc_SaveSaveAs.Visible = True
        End If
        rib_Main.Refresh()
    End Sub
    ''' <summary>
    ''' Save As always goes through the save dialog, even when the query already has a path.
    ''' </summary>
    Private Sub dd_SaveAs_Click(ByVal sender As System.Object, ByVal e As Janus.Windows.Ribbon.CommandEventArgs) Handles dd_SaveAs.Click
        rbtn_Save_Click(sender, e)
    End Sub
    ''' <summary>
    ''' Saves in place when the query already has a file, otherwise falls back to the save dialog.
    ''' </summary>
    Private Sub dd_Save_Click(ByVal sender As System.Object, ByVal e As Janus.Windows.Ribbon.CommandEventArgs) Handles dd_Save.Click
        If sCurrentFilepath.Length > 0 Then
            SaveData()
        Else
            rbtn_Save_Click(sender, e)
        End If
    End Sub
#End Region

    Private Sub btn_Close_Click(ByVal sender As System.Object, ByVal e As Janus.Windows.Ribbon.CommandEventArgs) Handles btn_Close.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' After a header click, the current row moves to the first row whenever any data rows exist.
    ''' </summary>
    Private Sub grd_Output_ColumnHeaderClick(sender As System.Object, e As Janus.Windows.GridEX.ColumnActionEventArgs) Handles grd_Output.ColumnHeaderClick
        If grd_Output.GetDataRows.Count > 0 Then
            grd_Output.Row = 0
        End If
    End Sub

#Region "Archive"

    ''' <summary>
    ''' Raises the private event that switches on progress reporting, makes sure the
    ''' clientstore_archived column is part of the query, then rebuilds the display.
    ''' FromMiddleToVisibleGridWithDistinct reads that column from every row to decide whether
    ''' archived records are kept.
    ''' </summary>
    Private Sub btn_Archive_Click(sender As System.Object, e As Janus.Windows.Ribbon.CommandEventArgs) Handles btn_Archive.Click

        If btn_Archive.Checked = True Then
            RaiseEvent GetArchivedRecords()
            General.Helpers.ShowToolstripStatusLabel(StatusStrip1, lbl_DataMiningStatus, Color.Black, "Processing query including archived records. Please wait...")
        Else
            RaiseEvent GetNonArchivedRecords()
            General.Helpers.ShowToolstripStatusLabel(StatusStrip1, lbl_DataMiningStatus, Color.Black, "Processing query. Please wait...")
        End If

        ' The clientstore table is found by name, ignoring case, among the chooser's tables.
        Dim t As DataMineTable = lstTable.Find(Function(x) x.TableName.ToLower = "clientstore")

        ' The field is added only once; afterwards the column is already in grd_Data.
        If grd_Data.RootTable.Columns.Contains("clientstore_archived") = False Then
            AddThisFieldForIDAndExtra("clientstore_archived", t)
        End If

        UpdateDisplay()

        If btn_Archive.Checked = True Then
            General.Helpers.ShowToolstripStatusLabel(StatusStrip1, lbl_DataMiningStatus, Color.Black, "Processing query including archived records complete")
        Else
            General.Helpers.ShowToolstripStatusLabel(StatusStrip1, lbl_DataMiningStatus, Color.Black, "Processing query complete")
        End If

    End Sub

#End Region

#Region "Distinct"


    Private Property fDistinctTable As DataTable
        Get
            Return _fDistinctTable
        End Get
        Set(value As DataTable)
            _fDistinctTable = value
        End Set
    End Property
    Private _fDistinctTable As DataTable

    ''' <summary>
    ''' These events are raised and handled by this form only. Their handlers set flags that make
    ''' the next output rebuild update the progress bar, and ClearRibbonBooleans turns them off
    ''' again after that rebuild.
    ''' </summary>
    Private Event GetDistinctRecords()
    Private Event GetAllRecords()
    Private Event GetVisibleRecordsOnly()

    Private Event GetInvisibleRecords()

    Private Event GetArchivedRecords()
    Private Event GetNonArchivedRecords()

    ''' <summary>
    ''' If TRUE, progress bar invokes for distinct toggle button
    ''' </summary>
    ''' <remarks></remarks>
    Private m_ShowDistinctRecordProgressBoolean As Boolean

    ''' <summary>
    ''' If TRUE, progress bar invokes for all records toggle button
    ''' </summary>
    ''' <remarks></remarks>
    Private m_ShowAllRecordProgressBoolean As Boolean

    ''' <summary>
    ''' If TRUE, progress bar invokes for archived toggle button
    ''' </summary>
    ''' <remarks></remarks>
    Private m_ShowArchiveRecordProgressBoolean As Boolean

    ''' <summary>
    ''' If TRUE, progress bar invokes for NON-archived toggle button
    ''' </summary>
    ''' <remarks></remarks>
    Private m_ShowNonArchivedRecordProgressBoolean As Boolean

    ''' <summary>
    ''' If TRUE, progress bar invokes for Invisible persons toggle button
    ''' </summary>
    ''' <remarks></remarks>
    Private m_ShowInvisibleRecordProgressBoolean As Boolean

    ''' <summary>
    ''' If TRUE, progress bar invokes for Visible persons toggle button
    ''' </summary>
    ''' <remarks></remarks>
    Private m_ShowVisibleRecordProgressBoolean As Boolean

    ''' <summary>
    ''' Called on change, indicates the DISTINCT toggle has been clicked
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub SetDistinctBoolean() Handles Me.GetDistinctRecords
        ' Read only by the progress check inside FromMiddleToVisibleGridWithDistinct.
        m_ShowDistinctRecordProgressBoolean = True
    End Sub
    ''' <summary>
    ''' Called on change, indicates the ALL RECORDS toggle has been clicked
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub SetAllRecordsBoolean() Handles Me.GetAllRecords
        m_ShowAllRecordProgressBoolean = True
    End Sub

    ''' <summary>
    ''' Called on change, indicates the ARCHIVED RECORDS toggle has been clicked
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub SetArchiveRecordsBoolean() Handles Me.GetArchivedRecords
        m_ShowArchiveRecordProgressBoolean = True
    End Sub
    ''' <summary>
    ''' Called on change, indicates the NON ARCHIVED RECORDS toggle has been clicked
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub SetNonArchiveRecordsBoolean() Handles Me.GetNonArchivedRecords
        m_ShowNonArchivedRecordProgressBoolean = True
    End Sub

    ''' <summary>
    ''' Called on change, indicates the INVISIBLE RECORD toggle has been clicked
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub SetInvisibleRecordsBoolean() Handles Me.GetInvisibleRecords
        m_ShowInvisibleRecordProgressBoolean = True
    End Sub
    ''' <summary>
    ''' Called on change, indicates the VISIBLE RECORDS (NOT INCLUSIVE OF INVISIBLE RECORDS) toggle has been clicked
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub SetVisibleRecordsBoolean() Handles Me.GetVisibleRecordsOnly
        m_ShowVisibleRecordProgressBoolean = True
    End Sub


    ''' <summary>
    ''' Called on completed loop, indicates all progress bars have been completed or distinct boolean hs been selected
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub ClearRibbonBooleans()
        ' Called at the end of each output rebuild, so only the rebuild directly after a toggle
        ' click drives the progress bar.
        m_ShowDistinctRecordProgressBoolean = False
        m_ShowAllRecordProgressBoolean = False
        m_ShowArchiveRecordProgressBoolean = False
        m_ShowNonArchivedRecordProgressBoolean = False
        m_ShowInvisibleRecordProgressBoolean = False
        m_ShowVisibleRecordProgressBoolean = False

    End Sub

    ''' <summary>
    ''' Handles the code when 'distinct' ribbon rb is clicked
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btn_Distinct_Click(sender As System.Object, e As Janus.Windows.Ribbon.CommandEventArgs) Handles btn_Distinct.Click
        ' Raises the progress-flag event, then rebuilds the display with the Distinct state now
        ' read from the button. The status text is shown before and after the work.
        If btn_Distinct.Checked = True Then
            RaiseEvent GetDistinctRecords()
            General.Helpers.ShowToolstripStatusLabel(StatusStrip1, lbl_DataMiningStatus, Color.Black, "Processing distinct query. Please wait...")
        Else
            RaiseEvent GetAllRecords()
            General.Helpers.ShowToolstripStatusLabel(StatusStrip1, lbl_DataMiningStatus, Color.Black, "Processing query. Please wait...")
        End If


        ' The rebuild reads btn_Distinct.Checked itself, so no state is passed in.
        UpdateDisplay()

        If btn_Distinct.Checked = True Then
            General.Helpers.ShowToolstripStatusLabel(StatusStrip1, lbl_DataMiningStatus, Color.Black, "Processing distinct query complete")

        Else
            General.Helpers.ShowToolstripStatusLabel(StatusStrip1, lbl_DataMiningStatus, Color.Black, "Processing query complete")

        End If
    End Sub

    ''' <summary>
    ''' Fills fOutputTable from grd_HiddenOutput's rows, which already reflect the filter, in grid
    ''' order. A row is skipped when it is archived and the Archive toggle is off, or not marked
    ''' "false" for notactingfor and the non-acting toggle is off. In distinct mode only the first
    ''' row for each combination of visible grd_Output column values is kept. When dtDataMine is
    ''' Nothing, fOutputTable is left unchanged.
    ''' </summary>
    Private Sub FromMiddleToVisibleGridWithDistinct()

        Dim rows() As GridEXRow

        Dim distinctColumns As New List(Of String)
        Dim distinctGridEXColumns As New List(Of Janus.Windows.GridEX.GridEXColumn)
        Dim sb As New System.Text.StringBuilder

        Dim blnIsRowDifferent As Boolean = True

        Dim blnExcludeRow As Boolean
        Dim blnShowArchivedRecords As Boolean = btn_Archive.Checked
        Dim blnShowInvisibleRecords As Boolean = btn_ShowInvisiblePersons.Checked
        Dim blnIsDistinct As Boolean = btn_Distinct.Checked

        Dim count As Integer = 0

        If dtDataMine Is Nothing = False Then
            'Copy the structure of the result set.
            fOutputTable = dtDataMine.Clone

            ' The output table copies dtDataMine's columns but no rows, then receives only the
            ' rows that pass.
            rows = grd_HiddenOutput.GetRows

            'Check if a new item is different from the last one, based on what columns are visible.
            'First get the visible columns.
            For Each col As GridEXColumn In grd_Output.RootTable.Columns
                ' Distinctness is judged only on columns shown in grd_Output; hidden columns may
                ' differ between rows that still count as duplicates.
                If col.Visible Then
                    distinctGridEXColumns.Add(col)
                End If
            Next

            'Loop through all the rows, and add it to the output if necessary. 
            count = 0
            ' Progress is worked out from the row count below; this step value is not used by the
            ' loop.
            pbar_Fields.Step = 1
            For Each r As GridEXRow In rows
                count += 1
                blnIsRowDifferent = False

                'Hide or show archived and invisible persons...
                If blnShowArchivedRecords OrElse r.DataRow("clientstore_archived").ToString.ToLower <> "archived" Then
                    If blnShowInvisibleRecords OrElse r.DataRow("clientstore_notactingfor").ToString.ToLower = "false" Then
                        blnExcludeRow = False
                    Else
                        blnExcludeRow = True
                    End If
                Else
                    blnExcludeRow = True
                End If

                If blnExcludeRow = False Then
                    ' Each row's key is built from its visible cells and compared with every key
                    ' seen so far. For example, values "ab","c" give "2:ab1:c", while "a","bc"
                    ' give "1:a2:bc", so they stay distinct. With no visible columns every key is
                    ' empty, and only the first row is kept.
                    If blnIsDistinct = True Then

                        'Clear the StringBuilder.
                        sb.Clear()
                        ' Each cell value is prefixed with its length and a null is marked with
                        ' "~", so rows with different values never give the same key.
                        For Each col As Janus.Windows.GridEX.GridEXColumn In distinctGridEXColumns
                            If Not IsDBNull(r.Cells.Item(col.Key).Value) Then
                                Dim sValue As String = Convert.ToString(r.Cells.Item(col.Key).Value)
                                sb.Append(sValue.Length).Append(":").Append(sValue)
                            Else
                                sb.Append("~")
                            End If
                        Next

                        If Not distinctColumns.Contains(sb.ToString) Then
                            distinctColumns.Add(sb.ToString)
                            blnIsRowDifferent = True
                        End If
                    Else
                        blnIsRowDifferent = True
                    End If

                    If blnIsRowDifferent = True Then
                        'Cast the gridrow to a datarowview, so that the dataTable can be copied per row.
                        'Faster than using dt.ImportRow(r.DataRow)
                        Dim dvRowFromMiddleGrid As DataRowView = CType(r.DataRow, DataRowView)

                        ' ImportRow copies the row's values into the output table, which has the
                        ' same columns.
                        fOutputTable.ImportRow(dvRowFromMiddleGrid.Row)
                    End If

                End If


                ' The bar moves only when a toggle has just been clicked. For example, row 50 of
                ' 200 sets it to 25.
                If m_ShowDistinctRecordProgressBoolean = True OrElse m_ShowAllRecordProgressBoolean = True OrElse m_ShowArchiveRecordProgressBoolean = True OrElse m_ShowNonArchivedRecordProgressBoolean = True OrElse m_ShowInvisibleRecordProgressBoolean = True OrElse m_ShowVisibleRecordProgressBoolean = True Then
                    pbar_Fields.Value = (count / rows.Count) * 100
                    StatusStrip1.Refresh()
                End If

            Next
            ' Flags are cleared after every rebuild, so later refreshes leave the progress bar
            ' alone.
            ClearRibbonBooleans()
        End If

    End Sub

#End Region

    ''' <summary>
    ''' Clears the editor's condition and grd_Output's own filters; ApplyFilter then finds no
    ''' condition, removes grd_Data's filter and rebuilds the output.
    ''' </summary>
    Private Sub btn_ResetFilter_Click(sender As System.Object, e As Janus.Windows.Ribbon.CommandEventArgs) Handles btn_ResetFilter.Click
        Me.fe_DataMine.FilterCondition = Nothing
        Me.grd_Output.RemoveFilters()
        Me.ApplyFilter(True)
    End Sub

    ''' <summary>
    ''' Rebinds grd_Output to the latest output table and fits its columns to the new data.
    ''' </summary>
    Private Sub ShowOutputGrid()
        grd_Output.DataSource = OutputTable
        grd_Output.AutoSizeColumns()
    End Sub
#Region "ShowNonActiveClients"
    ''' <summary>
    ''' Works like the archive toggle: raises the progress-flag event, adds clientstore_notactingfor
    ''' to the query if grd_Data lacks it, then rebuilds the display, which now keeps or drops
    ''' non-acting records according to the button.
    ''' </summary>
    Private Sub btn_ShowInvisiblePersons_Click(ByVal sender As System.Object, ByVal e As Janus.Windows.Ribbon.CommandEventArgs) Handles btn_ShowInvisiblePersons.Click

        If btn_ShowInvisiblePersons.Checked = True Then
            RaiseEvent GetInvisibleRecords()
            General.Helpers.ShowToolstripStatusLabel(StatusStrip1, lbl_DataMiningStatus, Color.Black, "Processing query including non-client records. Please wait...")
        Else
            RaiseEvent GetVisibleRecordsOnly()
            General.Helpers.ShowToolstripStatusLabel(StatusStrip1, lbl_DataMiningStatus, Color.Black, "Processing query. Please wait...")
        End If


        Dim t As DataMineTable = lstTable.Find(Function(x) x.TableName.ToLower = "clientstore")

        ' The column must be present because every row's notactingfor value is read during the
        ' output rebuild.
        If grd_Data.RootTable.Columns.Contains("clientstore_notactingfor") = False Then
            AddThisFieldForIDAndExtra("clientstore_notactingfor", t)
        End If

        UpdateDisplay()

        If btn_ShowInvisiblePersons.Checked = True Then
            General.Helpers.ShowToolstripStatusLabel(StatusStrip1, lbl_DataMiningStatus, Color.Black, "Processing query including non-client records complete")
        Else
            General.Helpers.ShowToolstripStatusLabel(StatusStrip1, lbl_DataMiningStatus, Color.Black, "Processing query complete")
        End If

    End Sub

#End Region

#Region "Any changes in grid"
    ''' <summary>
    ''' Grouping changes count as query changes, so New will ask before discarding them.
    ''' </summary>
    Private Sub grd_Output_GroupsChanged(ByVal sender As Object, ByVal e As GroupsChangedEventArgs) Handles grd_Output.GroupsChanged
        m_bGridChange = True
    End Sub

    ''' <summary>
    ''' A filter applied directly on grd_Output also marks the query as changed.
    ''' </summary>
    Private Sub grd_Output_FilterApplied(sender As Object, e As EventArgs) Handles grd_Output.FilterApplied
        m_bGridChange = True
    End Sub

#End Region

End Class
