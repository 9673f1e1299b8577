' Assembles a data-mining result set from user-chosen fields and mirrors it in three Janus GridEX
' grids. AddField loads a field's source table into a shared DataSet and projects the field with
' its key columns. It then adds matching columns to the output table and grids, and joins the
' projected rows into the output table on a primary or foreign key. The hidden grid receives every
' new column, while the visible and middle grids receive only visible fields. Save and Load
' persist the hidden and visible grid layouts as .dmq and .gxl files; loading re-adds fields from
' the hidden layout's column keys and reapplies filters read from the .gxl file.
Imports System.IO
Imports Janus.Windows.GridEX
Imports ClientManager_BLL.DataMine
Imports ClientManager_BLL.GlobalFunctions

''' <summary>
''' Grids must be supplied through the HiddenGrid, VisibleGrid and MiddleGrid methods before fields
''' are added or queries loaded, since the constructor creates none.
''' </summary>
Public Class General_DataMineEngine

#Region "Data"

    ''' <summary>
    ''' Joined output table; Nothing until the first field is added or after Reset, and replaced by
    ''' the merge result on each later join in CreateOutputTable.
    ''' </summary>
    Private tblDataMine As DataTable
    ''' <summary>
    ''' Holds one source DataTable per table name, loaded once in AddTableToDataSet and looked up by
    ''' name through GetSourceDataTable.
    ''' </summary>
    Private dsMainDataSet As DataSet
    ''' <summary>
    ''' Field columns added to the output, in order of addition; RemoveField takes a snapshot of it
    ''' to rebuild the query after dropping a table.
    ''' </summary>
    Private lstOutputSet As New List(Of iSection)
    ''' <summary>
    ''' Names of tables already joined to the output, which CreateOutputTable uses to choose between
    ''' joining on a primary key and searching for a foreign key.
    ''' </summary>
    Private lstTablesForeignKeyUsed As New List(Of String)
    'grids
    Private grdHidden As Janus.Windows.GridEX.GridEX
    ''' <summary>
    ''' The visible grid carries the filter row that Load restores; the middle grid receives the
    ''' same visible columns.
    ''' </summary>
    Private grdVisible As Janus.Windows.GridEX.GridEX
    Private grdMiddle As Janus.Windows.GridEX.GridEX
    'Query Loadin flag
    Private bQueryLoading As Boolean = False
    'Used fields in Query
    Private m_lstUsedDataMineFields As List(Of DataMineField)

#End Region

#Region "Properties"

    ''' <summary>
    ''' Returns the field itself, so a caller holding an earlier reference does not see later joins,
    ''' which replace the table.
    ''' </summary>
    ReadOnly Property ResultSet() As DataTable
        Get
            Return tblDataMine
        End Get
    End Property

    ''' <summary>
    ''' Returns the live list, so callers that change it change the engine's record of added fields.
    ''' </summary>
    ReadOnly Property UsedFields() As List(Of iSection)
        Get
            Return lstOutputSet
        End Get
    End Property

    ReadOnly Property ListUsedDataMineFields() As List(Of DataMineField)
        Get
            Return m_lstUsedDataMineFields
        End Get
    End Property

    Public Property MiddleGridDirLayPath() As String

    ''' <summary>
    ''' Directory prefix for the visible grid's layout file; LoadOutputLayout appends the file ID
    ''' and extension directly, so it must end with a path separator.
    ''' </summary>
    Public Property VisibleGridDirLayPath() As String

    ''' <summary>
    ''' Scratch row shared by MergeTheField while it builds each joined row.
    ''' </summary>
    Private Property pR() As DataRow

#End Region

#Region "Constructors"

    ''' <summary>
    ''' Registers the client table and creates the used-field list that Reset and AddColumn rely on.
    ''' </summary>
    Public Sub New()
        dsMainDataSet = New DataSet
        SetUpDMTables()
    End Sub

#End Region

#Region "Methods"

    ''' <summary>
    ''' Acts as setter and getter: a non-Nothing argument replaces the stored grid, and the stored
    ''' grid is returned either way, so calling with no argument only reads it.
    ''' </summary>
    Public Function HiddenGrid(Optional ByRef pGrid As GridEX = Nothing) As GridEX
        If Not pGrid Is Nothing Then
            grdHidden = pGrid
        End If
        HiddenGrid = grdHidden
    End Function

    Public Function VisibleGrid(Optional ByRef pGrid As GridEX = Nothing) As GridEX
        If Not pGrid Is Nothing Then
            grdVisible = pGrid
        End If
        VisibleGrid = grdVisible
    End Function

    Public Function MiddleGrid(Optional ByRef pGrid As GridEX = Nothing) As GridEX
        If Not pGrid Is Nothing Then
            grdMiddle = pGrid
        End If
        MiddleGrid = grdMiddle
    End Function

    ''' <summary>
    ''' Clears query state and loaded data so the next AddField starts a fresh output table; grid
    ''' columns are left in place.
    ''' </summary>
    Public Sub Reset()
        lstOutputSet.Clear()
        m_lstUsedDataMineFields.Clear()
        lstTablesForeignKeyUsed.Clear()
        tblDataMine = Nothing
        dsMainDataSet.Tables.Clear()
    End Sub

    ''' <summary>
    ''' Order matters: the source table must be in the DataSet before PopulateFieldData and
    ''' AddColumnToOutputTable read it, PopulateFieldData fills oField.Data for the join, and
    ''' AddColumnToOutputTable creates tblDataMine and its columns before CreateOutputTable copies
    ''' it.
    ''' </summary>
    Public Sub AddField(ByRef oField As DataMineField, Optional ByVal bSetFieldVisible As Boolean = True)

        AddTableToDataSet(oField)
        PopulateFieldData(oField)
        AddColumnToOutputTable(oField, bSetFieldVisible)
        CreateOutputTable(oField)


    End Sub

    ''' <summary>
    ''' Loads each source table only once; later fields of the same table reuse the loaded rows.
    ''' </summary>
    Private Sub AddTableToDataSet(ByVal oField As DataMineField)
        '---Add data from data table into data set
        If Not dsMainDataSet.Tables.Contains(oField.TableName) Then
            dsMainDataSet.Tables.Add(oField.Table.GetData())
        End If
    End Sub

    ''' <summary>
    ''' Adds the table's key columns ahead of the field so the join in CreateOutputTable can find
    ''' them in the output table.
    ''' </summary>
    Private Sub AddColumnToOutputTable(ByRef oDMField As DataMineField, Optional ByVal bSetFieldVisible As Boolean = True)

        Dim oOutputField As DataMineField
        Dim tblSource As DataTable

        If tblDataMine Is Nothing Then
            tblDataMine = New DataTable
        End If

        tblSource = GetSourceDataTable(oDMField)

        '---Check if opening table is primary key and if so add to all grids as hidden
        oOutputField = oDMField.Table.Columns(oDMField.Table.PrimaryKey)

        If Not oOutputField Is Nothing Then
            ' With bVisible False, AddColumn puts a key column only in the hidden grid, as a
            ' hidden GridEX column.
            AddColumn(oOutputField, tblSource, tblDataMine, grdHidden, grdMiddle, grdVisible, False)
        End If

        '---Add the foreign key columns to all grids as hidden
        For Each sKey As String In oDMField.Table.ForeignKeys
            oOutputField = oDMField.Table.Columns(sKey)
            If Not oOutputField Is Nothing Then
                AddColumn(oOutputField, tblSource, tblDataMine, grdHidden, grdMiddle, grdVisible, False)
            End If
        Next

        '---Add Field column into output table according to visible parameter which is
        'true by default and set to false for indirect tables... visibility will be on later.
        Dim bFVisible As Boolean

        ' A field requested visible is shown only when it has a display name; untitled fields stay
        ' hidden.
        If bSetFieldVisible Then
            '---BUG 2715
            bFVisible = Not String.IsNullOrEmpty(oDMField.DisplayName)
        Else
            bFVisible = False
        End If

        AddColumn(oDMField, tblSource, tblDataMine, grdHidden, grdMiddle, grdVisible, bFVisible)

    End Sub

    ''' <summary>
    ''' Adds one column to the output table and grids unless a column with the same field name is
    ''' already there, so repeated key columns and fields are ignored rather than raising a
    ''' duplicate-column error.
    ''' </summary>
    Private Sub AddColumn(ByRef oDMField As DataMineField, _
                          ByRef tbl_Source As DataTable, _
                          ByRef tbl_Output As DataTable, _
                          ByRef HiddenGrid As GridEX, _
                          ByRef MiddleGrid As GridEX, _
                          ByRef VisibleGrid As GridEX, _
                          ByVal bVisible As Boolean)
        Dim oNewCol As DataColumn
        Dim oNewGridExCol As GridEXColumn
        Dim DataType As System.Type

        '---*******
        '---just show fileid... replicated data will be eliminated later
        '---*******
        Dim bAdd As Boolean

        If Not tbl_Output.Columns.Contains(oDMField.FieldName) Then
            bAdd = True
        Else
            bAdd = False
        End If

        If bAdd Then                '---to prevent thrown error when the field exist

            '---Get data type of new column from source table
            DataType = tbl_Source.Columns(oDMField.FieldName).DataType

            '---Add new column to corresponding output table
            oNewCol = CreateDataColumn(oDMField.FieldName, oDMField.DisplayName, DataType)
            tbl_Output.Columns.Add(oNewCol)

            '---Add gridex column to grid(s) as required
            If Not HiddenGrid Is Nothing Then

                ' While a query is loading, the hidden grid already holds the columns from its
                ' layout file, so they are not created a second time.
                If Not bQueryLoading Then
                    oNewGridExCol = CreateGridEXColumn(oDMField.FieldName, _
                                                          oDMField.DisplayName, _
                                                          DataType, bVisible)
                    HiddenGrid.RootTable.Columns.Add(oNewGridExCol)
                End If
            End If

            If bVisible Then
                If Not VisibleGrid Is Nothing Then
                    oNewGridExCol = CreateGridEXColumn(oDMField.FieldName, _
                                                          oDMField.DisplayName, _
                                                          DataType, bVisible)
                    VisibleGrid.RootTable.Columns.Add(oNewGridExCol)
                    '---Populate filter for clientstatus, title and gender
                    With oNewGridExCol
                        ' Key is the field name, so these checks compare lower-cased field names.
                        If .Key.ToLower = "clientstore_status" OrElse _
                            .Key.ToLower = "clientstore_title" OrElse _
                            .Key.ToLower = "clientstore_gender" OrElse _
                            .Key.ToLower = "clientstore_category" OrElse _
                            .Key.ToLower = "clientstore_assignedto" OrElse _
                            .Key.ToLower = "clientstore_1country" OrElse _
                            .Key.ToLower = "clientstore_2country" OrElse _
                            .Key.ToLower = "clientstore_3country" OrElse _
                            .Key.ToLower = "clientstore_4country" OrElse _
                            .Key.ToLower = "cvofficers_type" OrElse _
                            .Key.ToLower = "services_name" OrElse _
                            .Key.ToLower = "clientstore_taxthresholdexceeded" OrElse _
                            .Key.ToLower = "distributions_name" Then
                            .FilterRowComparison = Janus.Windows.GridEX.ConditionOperator.None
                            .FilterEditType = FilterEditType.DropDownList
                        End If
                        ' Client type gets a fixed value list and a combo filter whose comparison
                        ' operator is picked from a drop-down.
                        If .Key.ToLower = "clientstore_type" Then
                            .HasValueList = True
                            .FilterEditType = FilterEditType.Combo
                            .EditType = EditType.Combo
                            .EditTarget = EditTarget.Text
                            .SelectableCells = Janus.Windows.GridEX.SelectableCells.GroupOnly
                            .FilterRowButtonStyle = FilterRowButtonStyle.ConditionOperatorDropDown
                            With .ValueList
                                .Clear()
                                .Add("Individual", "Individual")
                                .Add("Company limited by shares", "Company limited by shares")
                                .Add("Company limited by guarantee", "Company limited by guarantee")
                                .Add("Charity Incorporated", "Charity Incorporated")
                                .Add("Charity Unincorporated", "Charity Unincorporated")
                                .Add("Charitable Trust", "Charitable Trust")
                                .Add("Partnership", "Partnership")
                                .Add("LLP", "LLP")
                                .Add("Trust", "Trust")
                                .Add("Sole Trader", "Sole Trader")
                                .Add("Other", "Other")
                            End With
                        End If

                    End With
                End If

                If Not MiddleGrid Is Nothing Then
                    oNewGridExCol = CreateGridEXColumn(oDMField.FieldName, _
                                                          oDMField.DisplayName, _
                                                          DataType, bVisible)
                    MiddleGrid.RootTable.Columns.Add(oNewGridExCol)
                End If
            End If
            ' Recorded only when the column is new, so a field name already in the output table is
            ' not added to either list again.
            lstOutputSet.Add(oDMField)
            m_lstUsedDataMineFields.Add(oDMField)

            If bVisible Then
                ' Boolean columns edit as check boxes, and date columns take the format worked out
                ' from the field's data by GetGRIDEXDateFormat.
                Select Case DataType
                    Case GetType(Boolean)
                        VisibleGrid.RootTable.Columns(oDMField.FieldName).EditType = EditType.CheckBox
                    Case GetType(DateTime), GetType(Date)
                        VisibleGrid.RootTable.Columns(oDMField.FieldName).FormatString = GetGRIDEXDateFormat(oDMField)
                End Select
            End If

        End If

    End Sub

    ''' <summary>
    ''' Columns whose name contains Services_, other than the listed ones, default to "False";
    ''' MergeTheField builds rows with NewRow, so such columns hold that default when no parent or
    ''' child value is copied in.
    ''' </summary>
    Private Function CreateDataColumn(ByVal FieldName As String, _
                                      ByVal DisplayName As String, _
                                      ByVal DataType As System.Type) As DataColumn

        Dim oDatacolumn As New DataColumn
        With oDatacolumn
            .Caption = DisplayName
            .ColumnName = FieldName
            .DataType = DataType
            If FieldName.Contains("Services_") Then
                If FieldName <> "Services_Period" _
                And FieldName <> "Services_StartDate" _
                And FieldName <> "Services_DateComplete" _
                And FieldName <> "Service Description" _
                And FieldName <> "Services_Name" Then
                    .DefaultValue = "False"
                End If
            End If
        End With
        Return oDatacolumn

    End Function

    ''' <summary>
    ''' Key and DataMember are both the field name, which binds the grid column to the output-table
    ''' column and lets later code find grid columns by field name.
    ''' </summary>
    Private Function CreateGridEXColumn(ByVal FieldName As String, _
                                        ByVal DisplayName As String, _
                                        ByVal DataType As System.Type, _
                          ByVal Visible As Boolean) As GridEXColumn

        Dim oGridEXColumn As New GridEXColumn

        With oGridEXColumn
            .Caption = DisplayName
            .DataMember = FieldName
            .Key = FieldName
            .Visible = Visible
            .AutoSizeMode = Janus.Windows.GridEX.ColumnAutoSizeMode.None
        End With
        CreateGridEXColumn = oGridEXColumn

    End Function

    ''' <summary>
    ''' Returns "d" (short date) when a sample value's text does not parse exactly as dd-MM-yyyy
    ''' HH:mm:ss or no non-null value exists, and an empty string, meaning no format, when the
    ''' sample matches or the field has no data rows.
    ''' </summary>
    Private Function GetGRIDEXDateFormat(ByRef Field As DataMineField) As String
        GetGRIDEXDateFormat = String.Empty
        If Not Field Is Nothing AndAlso Not Field.Data Is Nothing AndAlso Field.Data.Rows.Count > 0 Then
            ' A null first value comes back as the midnight default, which equals Nothing for a
            ' Date, so the next check falls back to the first non-null row.
            Dim sDate As Date = NzDate(Field.Data.Rows(0)(Field.FieldName), #12:00:00 AM#).Value
            If sDate = Nothing Then
                Dim vw As DataView = New DataView(Field.Data)
                vw.RowFilter = Field.FieldName & " Is Not Null"

                Dim vDataTable As DataTable = vw.ToTable

                If Not vDataTable Is Nothing AndAlso vDataTable.Rows.Count > 0 Then
                    sDate = NzDate(vDataTable.Rows(0)(Field.FieldName), #12:00:00 AM#).Value
                End If
            End If
            If sDate <> Nothing Then
                Dim bLongDateFormat As Date
                ' sDate.ToString uses the current culture, so whether this exact parse succeeds
                ' depends on that culture's default date-time text.
                If Date.TryParseExact(sDate.ToString, "dd-MM-yyyy HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture, System.Globalization.DateTimeStyles.None, bLongDateFormat) = False Then
                    GetGRIDEXDateFormat = "d"
                End If
            Else
                GetGRIDEXDateFormat = "d"
            End If
        End If
    End Function

    ''' <summary>
    ''' Sets oDmFld.Data to a projection of the source table: primary key, then the field, then any
    ''' foreign keys not already included, with every row kept, including duplicates.
    ''' </summary>
    Private Sub PopulateFieldData(ByRef oDmFld As DataMineField)
        '------------------------------------------
        Dim sPrimaryKey As String
        Dim lstForeignKeys As List(Of String)
        Dim tblSource As DataTable
        '------------------------------------------
        tblSource = GetSourceDataTable(oDmFld)
        '------------------------------------------
        sPrimaryKey = oDmFld.Table.PrimaryKey
        Dim dvSource As New DataView(tblSource)
        lstForeignKeys = oDmFld.Table.ForeignKeys
        '--------
        Dim vColumns() As String
        Dim lLimit As Integer
        Dim k As Integer
        '--------
        If lstForeignKeys.Count = 0 Then
            oDmFld.Data = dvSource.ToTable(False, _
                    sPrimaryKey, _
                    oDmFld.FieldName)
        Else
            ' k is the next free slot after the primary key and the field.
            k = 2
            lLimit = lstForeignKeys.Count
            ' One extra slot is reserved when the primary key is not among the foreign keys;
            ' unused slots are trimmed afterwards.
            If lstForeignKeys.Find(Function(x) x = sPrimaryKey) Is Nothing Then
                lLimit += 1
            End If
            ' ReDim takes an upper bound, so this gives lLimit + 1 slots. Example: key ID, field
            ' Name, foreign keys {ID, ClientID}: lLimit is 2, so three slots; ID is skipped as
            ' already present, ClientID goes to slot 2, k becomes 3, and the trim keeps slots 0 to
            ' 2.
            ReDim vColumns(lLimit)

            vColumns(0) = sPrimaryKey
            vColumns(1) = oDmFld.FieldName
            For Each str As String In lstForeignKeys
                If Not vColumns.Contains(str) Then
                    vColumns(k) = str
                    k += 1
                End If
            Next
            ' Drops unused slots so ToTable receives no Nothing column names.
            ReDim Preserve vColumns(k - 1)

            oDmFld.Data = dvSource.ToTable(False, _
                    vColumns)

        End If
    End Sub

    ''' <summary>
    ''' Both overloads return Nothing when the table has not been loaded, since the DataSet's table
    ''' indexer returns Nothing for an unknown name.
    ''' </summary>
    Public Function GetSourceDataTable(ByRef Field As DataMineField) As DataTable

        Return dsMainDataSet.Tables(Field.TableName)

    End Function

    Public Function GetSourceDataTable(ByVal sTableName As String) As DataTable

        Return dsMainDataSet.Tables(sTableName)

    End Function

    ''' <summary>
    ''' Joins the field's projected rows into the output table. The first field with data seeds the
    ''' output directly; later fields join on a column picked by the rules below.
    ''' </summary>
    Private Sub CreateOutputTable(ByRef Field As DataMineField)
        '-----------------------------------------------

        Dim bUsingForeignKey As Boolean
        '-----------------------------------------------

        '---Use foreign key at first addition without return in end function
        '-------------------------------
        Dim dtNew As New DataTable
        '-------------------------------
        Dim dt As DataTable = Field.Data.Copy
        ' Both tables are copied so the join reads a fixed snapshot while tblDataMine is replaced
        ' by the merge result.
        Dim dtOutput As DataTable = tblDataMine.Copy
        '-------------------------------
        If (dtOutput Is Nothing) OrElse (dtOutput.Rows.Count = 0) Then
            If Not dt Is Nothing Then
                If dt.Rows.Count > 0 Then
                    tblDataMine.Merge(dt)
                    lstTablesForeignKeyUsed.Add(Field.Table.TableName)
                End If
            End If
            Return
        End If
        '-------------------------------
        Dim sJoiningCol As String = String.Empty
        '-------------------------------

        '-------------------------------
        If Left(Field.FieldName, 9) = "Services_" Then
            Select Case Field.FieldName.ToLower
                Case "services_name", "services_period", "services_startdate", "services_datecomplete"
                    bUsingForeignKey = False
                Case Else
                    bUsingForeignKey = True
            End Select
        End If
        '-------------------------------
        If bUsingForeignKey Then
            '------------------------------------
            'Find key for merge
            '-----------------------------------
            Select Case lstTablesForeignKeyUsed.Find(Function(x) Left(x, 9) = "Services_")
                Case "CVDirectors"
                    sJoiningCol = Field.Table.PrimaryKey
                Case Is <> ""
                    sJoiningCol = Field.Table.PrimaryKey
                Case Else
                    For Each sKey In Field.Table.ForeignKeys
                        If dtOutput.Columns.Contains(sKey) Then
                            sJoiningCol = sKey
                            '---Start monitoring foreign keys used to join tables
                            lstTablesForeignKeyUsed.Add(Field.Table.TableName)
                            Exit For
                        End If
                    Next
            End Select
        Else
            ' A table already joined, or one with no foreign keys, joins on its primary key if the
            ' output has it; otherwise the first foreign key present in the output is used and the
            ' table is recorded as joined.
            If lstTablesForeignKeyUsed.Contains(Field.Table.TableName) OrElse (Field.Table.ForeignKeys.Count = 0) Then
                If dtOutput.Columns.Contains(Field.Table.PrimaryKey) Then
                    sJoiningCol = Field.Table.PrimaryKey
                End If
            Else
                For Each sKey In Field.Table.ForeignKeys
                    If dtOutput.Columns.Contains(sKey) Then
                        sJoiningCol = sKey
                        '---Start monitoring foreign keys used to join tables
                        lstTablesForeignKeyUsed.Add(Field.Table.TableName)
                        Exit For
                    End If
                Next
            End If
        End If
        '-------------------------------

        '-----------------------------------
        'Merge Fields
        '-----------------------------------
        If Not dt Is Nothing Then
            ' sJoiningCol must name an output column here, since MergeTheField reads that column's
            ' type from the cloned schema.
            tblDataMine = MergeTheField(Field, dtOutput, dt, sJoiningCol)
        End If

    End Sub

    ''' <summary>
    ''' Joins child rows onto parent rows by the joining column's value. Each parent row yields one
    ''' row per matching child, holding the parent's values plus the child's values for the table's
    ''' other columns; a parent with no match is kept as is. Example: a parent with key 5 and two
    ''' child rows with key 5 gives two output rows, while a parent with key 7 and no child stays
    ''' one row.
    ''' </summary>
    Private Function MergeTheField(ByRef Field As DataMineField, _
                                   ByRef dtParent As DataTable, _
                                   ByRef dtChild As DataTable, _
                                   ByVal JoiningColumnName As String) As DataTable
        '
        '------------------------------------------------------------
        Dim dtRet As New DataTable

        'Clone parent table
        dtRet = dtParent.Clone
        '-----------------------------------------
        'filter secondary table
        Dim dr As DataRow
        Dim drc As DataRow()
        Dim drGet As DataRow
        Dim sMatching As String

        ''-----------------------------------------
        'importing the parent table
        Dim s As String
        Dim lg As Long
        Dim iCounter As Integer = 0

        If dtParent.Rows.Count > 0 Then
            For Each dr In dtParent.Rows
                ' String keys are quoted for DataTable.Select with embedded quotes doubled, so a'b
                ' becomes 'a''b'; other keys are read as Long through NzLong.
                If dtRet.Columns(JoiningColumnName).DataType = GetType(System.String) Then
                    s = NzString(dr(JoiningColumnName))
                    sMatching = JoiningColumnName & " = '" & s.Replace("'", "''") & "'"
                Else
                    lg = NzLong(dr(JoiningColumnName))
                    sMatching = JoiningColumnName & " = " & lg.ToString
                End If
                'Select the matching
                drc = dtChild.Select(sMatching)
                If drc.Length > 0 Then
                    iCounter += 1
                    For Each drGet In drc

                        pR = dtRet.NewRow

                        'Populate the Parent data
                        For Each col As DataColumn In pR.Table.Columns
                            ' Null parent values are skipped, leaving the new row's column
                            ' defaults.
                            If Not IsDBNull(dr(col.ColumnName)) Then
                                pR(col.ColumnName) = dr(col.ColumnName)
                            End If
                        Next

                        'Populate the Child data
                        For Each oField As DataMineField In Field.Table.Columns
                            If pR.Table.Columns.Contains(oField.FieldName) Then
                                If oField.FieldName.ToLower <> JoiningColumnName.ToLower Then

                                    If drGet.Table.Columns.Contains(oField.FieldName) Then
                                        If Not IsDBNull(drGet(oField.FieldName)) Then
                                            pR(oField.FieldName) = drGet(oField.FieldName)
                                        End If
                                    End If
                                End If

                            End If
                        Next

                        'Add the row
                        dtRet.Rows.Add(pR)


                    Next
                Else
                    dtRet.ImportRow(dr)
                End If
            Next
        Else
            ' An empty parent takes the child rows as they are.
            dtRet.Merge(dtChild)
        End If


        '-----------------------------------------
        MergeTheField = dtRet
        '-----------------------------------------


    End Function

    ''' <summary>
    ''' Loads a layout into the hidden grid. A missing file returns False without a message; a load
    ''' error is shown in a message box and also returns False; once opened, the stream is closed in
    ''' either case.
    ''' </summary>
    Private Function LoadGridSettings(ByVal sFilePath As String) As Boolean
        '-------------------------------
        Dim fi As New IO.FileInfo(sFilePath)
        '-------------------------------
        Dim fs As FileStream
        LoadGridSettings = False
        '-------------------------------
        If fi.Exists = True Then
            fs = New FileStream(fi.FullName, FileMode.Open)
            Try
                grdHidden.LoadLayoutFile(fs)

                LoadGridSettings = True
            Catch ex As Exception
                LoadGridSettings = False
                MessageBox.Show(ex.Message)
            Finally
                If Not fs Is Nothing Then
                    fs.Close()
                    fs = Nothing
                End If
            End Try
        End If

    End Function

    ''' <summary>
    ''' Loads a layout into the given grid with the same missing-file and error handling as the
    ''' hidden-grid overload.
    ''' </summary>
    Private Function LoadGridSettings(ByVal sFilePath As String, ByVal grd As Janus.Windows.GridEX.GridEX) As Boolean
        '-------------------------------
        Dim fi As New IO.FileInfo(sFilePath)
        '-------------------------------
        Dim fs As FileStream
        LoadGridSettings = False
        '-------------------------------
        If fi.Exists = True Then
            fs = New FileStream(fi.FullName, FileMode.Open)
            Try
                grd.LoadLayoutFile(fs)
                LoadGridSettings = True
            Catch ex As Exception
                LoadGridSettings = False
                MessageBox.Show(ex.Message)
            Finally
                If Not fs Is Nothing Then
                    fs.Close()
                    fs = Nothing
                End If
            End Try
        End If

    End Function

    ''' <summary>
    ''' FileMode.Create overwrites an existing file; both grid layouts are written one after the
    ''' other into the same stream.
    ''' </summary>
    Private Function SaveGridSettings(ByVal sFilePath As String) As Boolean
        '-------------------------------
        SaveGridSettings = False
        '-------------------------------
        Dim fs As New FileStream(sFilePath, FileMode.Create)
        '-------------------------------
        Try
            grdHidden.SaveLayoutFile(fs)
            grdVisible.SaveLayoutFile(fs)
            SaveGridSettings = True
        Catch ex As Exception
            SaveGridSettings = False
            MsgBox(ex.Message)
        Finally
            If Not fs Is Nothing Then
                fs.Close()
                fs = Nothing
            End If
        End Try

    End Function

    ''' <summary>
    ''' Writes one grid's layout, replacing any existing file; an error is shown in a message box
    ''' and returns False.
    ''' </summary>
    Private Function SaveGridSettings(ByVal sFilePath As String, ByVal grd As Janus.Windows.GridEX.GridEX) As Boolean
        '-------------------------------
        SaveGridSettings = False
        '-------------------------------
        Dim fs As New FileStream(sFilePath, FileMode.Create)
        '-------------------------------
        Try
            grd.SaveLayoutFile(fs)
            SaveGridSettings = True
        Catch ex As Exception
            SaveGridSettings = False
            MsgBox(ex.Message)
        Finally
            If Not fs Is Nothing Then
                fs.Close()
                fs = Nothing
            End If
        End Try

    End Function

    ''' <summary>
    ''' Needs both the hidden and visible grids; otherwise nothing is loaded and False is returned.
    ''' Returns True once loading runs, whatever the individual layout loads report.
    ''' </summary>
    Public Function Load(ByVal QueryPath As String) As Boolean

        Dim bOK As Boolean
        bOK = False

        If grdHidden IsNot Nothing AndAlso grdVisible IsNot Nothing Then
            ' Replaces the last three characters of the query path, so Sales.dmq pairs with
            ' Sales.gxl.
            Dim outputFilePath As String = Left(QueryPath, QueryPath.Length - 3) & "gxl"

            Dim filters As List(Of FilterCondition)

            ' Dev13-601: Re-add fields to grid before loading ganges to grid settings
            Dim sLastTableName As String = String.Empty
            Dim dt As DataMineTable = Nothing

            ' Set for the whole load and reset in Finally, so AddColumn skips hidden-grid columns
            ' that the loaded layout already provides.
            bQueryLoading = True
            Try

            LoadGridSettings(QueryPath)

            Dim dmc As List(Of DataMineTable) = clsDataMineManager.ListofDataMineTables

            ' Each hidden-grid column key from the layout is mapped back to its table and field
            ' and re-added, which rebuilds the output table and the other grids.
            For Each dmGridExColumn As GridEXColumn In grdHidden.RootTable.Columns
                ' Dev13-601: Extract table name before any underscore (table name and field name in the column key are separated by an underscore)
                Dim sTableName As String = ExtractTableNameFromColumnKey(dmGridExColumn.Key)
                If Not String.IsNullOrEmpty(sTableName) Then
                    ' Consecutive columns of the same table reuse the last lookup instead of
                    ' searching the table list again.
                    If Not String.Equals(sLastTableName, sTableName) Then
                        sLastTableName = sTableName

                        dt = dmc.Find(Function(x) x.TableName = sTableName)
                    End If

                    If dt IsNot Nothing Then
                        Dim dmf As DataMineField = dt.Columns(dmGridExColumn.Key)

                        If Not dmf Is Nothing Then
                            AddField(dmf)

                        End If
                    End If
                End If

            Next

            ' Filters are read first but applied only after the visible layout is loaded, and they
            ' address its columns by index.
            filters = GetFilterConditionsFromOutputFile(outputFilePath)

            ' VisibleGrid with no argument returns the stored visible grid.
            LoadGridSettings(outputFilePath, VisibleGrid)

            If filters.Count > 0 Then
                PopulateGridFilter(filters)
            End If


            Finally
                bQueryLoading = False
            End Try

            bOK = True
        End If

        Return bOK

    End Function

    ''' <summary>
    ''' Scans the layout file line by line, not as XML. Each FilterCondition element must open and
    ''' close on separate lines with one child element per line, and a tag counts only when it does
    ''' not start the line (index above 0). The file must exist, since the reader is opened before
    ''' the Try.
    ''' </summary>
    Private Function GetFilterConditionsFromOutputFile(ByVal sfile As String) As List(Of FilterCondition)
        GetFilterConditionsFromOutputFile = New List(Of FilterCondition)

        Dim sRead As System.IO.StreamReader
        sRead = New System.IO.StreamReader(sfile)
        Try
        Dim sLine As String
        Dim bBuilding As Boolean
        Dim iStart, iEnd As Integer
        Dim s As String
        Dim i As Integer

        Dim oFilter As FilterCondition

        Do While sRead.Peek() <> -1
            sLine = sRead.ReadLine()

            If sLine.ToString.IndexOf("<FilterCondition") > 0 Then
                bBuilding = True
                oFilter = New FilterCondition
            End If
            If sLine.ToString.IndexOf("</FilterCondition") > 0 Then
                bBuilding = False
            End If

            If bBuilding Then
                ' Mid is 1-based while IndexOf is 0-based: for "  <ColumnIndex>3</ColumnIndex>",
                ' iStart is 2 and iEnd is 16, so Mid starts at 16, the first character after the
                ' 13-character tag, and takes 16 - 15 = 1 character, giving 3.
                iStart = sLine.ToString.IndexOf("<ColumnIndex>")
                If iStart > 0 Then
                    iEnd = sLine.ToString.IndexOf("</ColumnIndex>")
                    s = Mid(sLine, iStart + 14, iEnd - (iStart + 13))
                    i = Convert.ToInt16(s)
                    oFilter.ColumnNumber = i
                End If
                ' Same offset scheme for the 19-character tag; an empty operator is read as
                ' Equals.
                iStart = sLine.ToString.IndexOf("<ConditionOperator>")
                If iStart > 0 Then
                    iEnd = sLine.ToString.IndexOf("</ConditionOperator>")
                    s = Mid(sLine, iStart + 20, iEnd - (iStart + 19))
                    If s.Length = 0 Then
                        s = "Equals"
                    End If
                    oFilter.ConditionOperator = s
                End If
                ' LogicalOperator and Value1 use the same offset scheme for their own tag lengths;
                ' their values are kept as text.
                iStart = sLine.ToString.IndexOf("<LogicalOperator>")
                If iStart > 0 Then
                    iEnd = sLine.ToString.IndexOf("</LogicalOperator>")
                    s = Mid(sLine, iStart + 18, iEnd - (iStart + 17))
                    oFilter.LogicalOperator = s
                End If
                iStart = sLine.ToString.IndexOf("<Value1>")
                If iStart > 0 Then
                    iEnd = sLine.ToString.IndexOf("</Value1>")
                    s = Mid(sLine, iStart + 9, iEnd - (iStart + 8))
                    oFilter.FieldValue = s
                End If
            End If
            ' A condition is stored on the line where its closing tag clears bBuilding.
            If Not oFilter Is Nothing AndAlso bBuilding = False Then
                GetFilterConditionsFromOutputFile.Add(oFilter)
                oFilter = Nothing
            End If
        Loop
        Finally
            sRead.Close()
            sRead.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Applies each condition to the visible grid's filter row by column index: sets the value and
    ''' maps the operator name to a GridEX operator, with unknown names mapping to None. UpdateData
    ''' runs at the end even for an empty list.
    ''' </summary>
    Private Sub PopulateGridFilter(ByVal lst As List(Of FilterCondition))
        If lst.Count > 0 Then
            Dim f As Janus.Windows.GridEX.FilterConditionOperator
            VisibleGrid.Row = -2
            f = Nothing
            For Each oFilter As FilterCondition In lst
                VisibleGrid.FilterRow.Cells(oFilter.ColumnNumber).Value = oFilter.FieldValue
                VisibleGrid.SetValue(oFilter.ColumnNumber, oFilter.FieldValue)
                Select Case oFilter.ConditionOperator
                    Case "BeginsWith"
                        f = Janus.Windows.GridEX.FilterConditionOperator.BeginsWith
                    Case "Equals"
                        f = Janus.Windows.GridEX.FilterConditionOperator.Equal
                    Case "Contains"
                        f = Janus.Windows.GridEX.FilterConditionOperator.Contains
                    Case "EndsWith"
                        f = Janus.Windows.GridEX.FilterConditionOperator.EndsWith
                    Case "GreaterThan"
                        f = Janus.Windows.GridEX.FilterConditionOperator.GreaterThan
                    Case "GreaterThanOrEqual"
                        f = Janus.Windows.GridEX.FilterConditionOperator.GreaterThanOrEqual
                    Case "IsEmpty"
                        f = Janus.Windows.GridEX.FilterConditionOperator.IsEmpty
                    Case "LessThan"
                        f = Janus.Windows.GridEX.FilterConditionOperator.LessThan
                    Case "LessThanOrEqual"
                        f = Janus.Windows.GridEX.FilterConditionOperator.LessThanOrEqualTo
                    Case "NotContains"
                        f = Janus.Windows.GridEX.FilterConditionOperator.NotContains
                    Case "NotEqual"
                        f = Janus.Windows.GridEX.FilterConditionOperator.NotEqual
                    Case "NotIsEmpty"
                        f = Janus.Windows.GridEX.FilterConditionOperator.NotIsEmpty
                    Case Else
                        f = Janus.Windows.GridEX.FilterConditionOperator.None
                End Select
                VisibleGrid.RootTable.Columns(oFilter.ColumnNumber).FilterRowComparison = f
            Next
        End If
        VisibleGrid.UpdateData()
    End Sub

    ''' <summary>
    ''' Loads the visible grid layout from VisibleGridDirLayPath plus the query's file ID (Sales for
    ''' Data\Sales.dmq) plus .gxl.
    ''' </summary>
    Public Sub LoadOutputLayout(ByVal QueryPath As String)
        Dim filename As String
        filename = GetFileNameID(QueryPath)
        '--------------------------------
        Dim MiddleLayoutFile As String = VisibleGridDirLayPath & filename & ".gxl"
        LoadGridSettings(MiddleLayoutFile, VisibleGrid)
    End Sub

    ''' <summary>
    ''' Writes the hidden grid to a .dmq file and the visible grid to a .gxl file, both named from
    ''' the query path minus its last four characters, so Sales.xyz gives Sales.dmq and Sales.gxl.
    ''' Returns True if either grid is present, regardless of whether the writes succeed.
    ''' </summary>
    Public Function Save(ByVal QueryPath As String) As Boolean
        Dim bOK As Boolean
        bOK = False
        '--------------------------------
        Dim cl As String = Left(QueryPath, QueryPath.Length - 4) & ".dmq"
        If Not grdHidden Is Nothing Then
            SaveGridSettings(cl, grdHidden)
            bOK = True
        End If
        '--------------------------------
        'Get the output, middle grid file name
        Dim filename As String
        filename = GetFileNameID(cl)
        '--------------------------------
        cl = Left(QueryPath, QueryPath.Length - 4) & ".gxl"
        If Not grdVisible Is Nothing Then
            SaveGridSettings(cl, grdVisible)
            bOK = True
        End If

        Save = bOK

    End Function

    ''' <summary>
    ''' Returns the text before the first underscore, so Clientstore_Name gives Clientstore.
    ''' Services keys other than the four general ones return the whole key, so Services_X gives
    ''' Services_X. Keys without an underscore return an empty string, which Load skips.
    ''' </summary>
    Private Function ExtractTableNameFromColumnKey(ByVal ColumnKey As String) As String
        Dim sTableName As String = String.Empty

        If Not String.IsNullOrEmpty(ColumnKey) Then

            Dim iIndex As Integer = InStr(1, ColumnKey, "_")
            If iIndex > 0 Then
                Dim sLeft As String = ColumnKey.Substring(0, iIndex - 1)
                If Not sLeft = "Services" Then
                    sTableName = sLeft
                Else
                    Select Case ColumnKey.ToLower
                        Case "services_name", "services_period", "services_startdate", "services_datecomplete"
                            sTableName = sLeft
                        Case Else
                            sTableName = ColumnKey
                    End Select
                End If
            End If
        End If

        Return sTableName
    End Function


    ''' <summary>
    ''' Removes one field from the lists, grids and output table. If no other titled field of its
    ''' table remains, the table is dropped and the whole query is rebuilt from the remaining titled
    ''' fields.
    ''' </summary>
    Public Function RemoveField(ByVal Field As DataMineField)

        ' delete data
        ' remove table from output table
        ' remove from lstoutput data
        ' remove from grid
        ' remove table from lstoutput
        ' reload all fields

        If Not Field Is Nothing AndAlso Not lstOutputSet Is Nothing AndAlso lstOutputSet.Count > 0 Then

            Dim bHasOtherFields As Boolean = False

            Dim sTableName As String
            ' The CType expects each entry to be a DataMineField, which matches what AddColumn
            ' puts in the list.
            Dim oSection As iSection = lstOutputSet.Find(Function(x) CType(x, DataMineField).FieldName = Field.FieldName)
            If Not oSection Is Nothing Then
                sTableName = Field.TableName

                lstOutputSet.Remove(oSection)
                m_lstUsedDataMineFields.Remove(oSection)
                grdHidden.RootTable.Columns.Remove(Field.FieldName)
                grdVisible.RootTable.Columns.Remove(Field.FieldName)
                grdMiddle.RootTable.Columns.Remove(Field.FieldName)

                tblDataMine.Columns.Remove(Field.FieldName)

                'lookup to see if table still needed - if it is do not delete elements of it, otherwise remove 
                'table and its members and then any dependants.
                For Each oSetMember As iSection In lstOutputSet
                    If TypeOf oSetMember Is DataMineField Then
                        If CType(oSetMember, DataMineField).TableName = sTableName AndAlso _
                            Not String.IsNullOrEmpty(oSetMember.DisplayName) Then
                            'Do other fields in the table exist with titles
                            bHasOtherFields = True
                            Exit For

                        End If
                    End If
                Next

                ' Rebuilding clears the join history and all grid columns, then re-adds fields in
                ' their old order so each join is recomputed without the dropped table.
                If Not bHasOtherFields Then

                    For Each os As iSection In lstOutputSet.ToList
                        If TypeOf os Is DataMineTable Then
                            If CType(os, DataMineTable).TableName = sTableName Then
                                lstOutputSet.Remove(os)
                            End If
                        End If
                    Next

                    dsMainDataSet.Tables.Remove(sTableName)

                    lstTablesForeignKeyUsed.Clear()
                    tblDataMine.Rows.Clear()
                    tblDataMine.Columns.Clear()
                    grdVisible.RootTable.Groups.Clear()
                    grdHidden.RootTable.Columns.Clear()
                    grdVisible.RootTable.Columns.Clear()
                    grdMiddle.RootTable.Columns.Clear()

                    Dim UsedFieldsList As List(Of iSection)
                    UsedFieldsList = lstOutputSet.ToList

                    ' Untitled fields are not re-added from the snapshot; AddField brings key
                    ' columns back with their fields, and the two forced hidden client fields are
                    ' added before the rest.
                    lstOutputSet.Clear()
                    m_lstUsedDataMineFields.Clear()
                    ' Force clientstore_archived field
                    AddHiddenField("Clientstore", "c80")
                    ' Force clientstore_notactingfor field
                    AddHiddenField("Clientstore", "c81")

                    For Each oField As iSection In UsedFieldsList
                        If TypeOf oField Is DataMineField Then
                            If Not String.IsNullOrEmpty(oField.DisplayName) Then
                                AddField(CType(oField, DataMineField), True)
                            End If

                        End If
                    Next
                End If
            End If
        End If


    End Function

#End Region

#Region "Section - Field Collection"

    ''' <summary>
    ''' Registered source tables; SetUpDMTables adds only the client table, so GetDataMineField
    ''' resolves only its fields.
    ''' </summary>
    Private lstTables As List(Of DataMineTable)

    Private Sub SetUpDMTables()
        lstTables = New List(Of DataMineTable)
        m_lstUsedDataMineFields = New List(Of DataMineField)

        Dim oClientTable As DataMineTable = New DataMineTableClient("Clientstore", "Client")
        lstTables.Add(oClientTable)
    End Sub

    ''' <summary>
    ''' Matches the table name and the field's index key case-insensitively, ignoring surrounding
    ''' spaces.
    ''' </summary>
    Public Function GetDataMineField(ByVal sTableName As String, ByVal sFieldIndex As String) As DataMineField

        Dim oDMTable As DataMineTable = Nothing
        Dim oDMField As DataMineField = Nothing
        If Not lstTables Is Nothing AndAlso lstTables.Count > 0 Then
            oDMTable = lstTables.Find(Function(x) x.TableName.ToLower.Trim = sTableName.ToLower.Trim)
            If Not oDMTable Is Nothing Then
                For Each oDMField In oDMTable.Columns
                    If oDMField.IndexKey.ToLower.Trim = sFieldIndex.ToLower.Trim Then
                        Exit For
                    End If
                Next
            End If
        End If
        Return oDMField

    End Function

    ''' <summary>
    ''' Adds the field without showing it in the visible or middle grids.
    ''' </summary>
    Public Sub AddHiddenField(ByVal sFieldName, ByVal sIndex)

        Dim f As DataMineField = GetDataMineField(sFieldName, sIndex)
        AddField(f, False)

    End Sub

    ''' <summary>
    ''' Adds the field as visible, which shows it only when it has a display name.
    ''' </summary>
    Public Sub AddDefaultField(ByVal sFieldName, ByVal sIndex)

        Dim Field As DataMineField = GetDataMineField(sFieldName, sIndex)
        AddField(Field, True)

    End Sub

    ''' <summary>
    ''' Returns the text between the last backslash before the final four characters and the first
    ''' dot. For Data\Sales.dmq the dot is at 11 and the backslash at 5, so Mid(6, 5) gives Sales. A
    ''' path with no dot or no such backslash returns an empty string.
    ''' </summary>
    Private Function GetFileNameID(ByVal sFilename As String) As String
        '----------------------------------
        'Blank string if it cannot find the middle file name
        GetFileNameID = ""
        '-----------------------------------
        If sFilename.Length > 4 Then
            Dim i As Int16
            Dim [iS] As Int16
            i = 0
            [iS] = InStr(sFilename, ".", vbTextCompare)
            If [iS] > 0 Then
                i = InStrRev(sFilename, "\", sFilename.Length - 4)
            End If

            If [iS] > 0 And i > 0 Then
                GetFileNameID = Mid(sFilename, i + 1, [iS] - (i + 1))
            End If
        End If

    End Function
    ''' <summary>
    ''' A query is basic when no used field remains after the eight standard client fields are
    ''' removed. List.Remove matches by DataMineField's own equality, so the instances built here
    ''' only remove entries that type treats as equal.
    ''' </summary>
    Public Function IsBasicQuery() As Boolean
        Dim lstUsedFields As New List(Of DataMineField)
        Dim bIsBasicQuery As Boolean

        For Each Column As DataMineField In UsedFields
            lstUsedFields.Add(Column)
        Next

        'Check for basic use queries
        'Remove companykey
        Dim companykey As New DataMineField("C1", "CompanyKey", "")
        lstUsedFields.Remove(companykey)

        'Remove clientstore_clientid i.e. Client ID
        Dim ClientID = New DataMineField("C2", "Clientstore_ClientID", "Client ID")
        lstUsedFields.Remove(ClientID)

        'Remove Client Type i.e. Clientstore_Type
        Dim ClientType = New DataMineField("C71", "Clientstore_Type", "Client Type")
        lstUsedFields.Remove(ClientType)

        'Remove Clientstore_Archived
        Dim isClientArchived = New DataMineField("C80", "Clientstore_Archived", "")
        lstUsedFields.Remove(isClientArchived)

        'Remove CompanyRepId
        Dim CompanyRepID = New DataMineField("C8", "CompanyRepID", "")
        lstUsedFields.Remove(CompanyRepID)

        'Remove CompanyOpenspaceUsername
        Dim CompanyOpenspaceUsername = New DataMineField("C9", "CompanyOpenspaceUsername", "")
        lstUsedFields.Remove(CompanyOpenspaceUsername)

        ' Remove clientstore_notactingfor i.e.Client ID check
        Dim isClientNotActingFor = New DataMineField("C81", "Clientstore_NotActingFor", "Client ID")
        lstUsedFields.Remove(isClientNotActingFor)

        ' Remove clientstore_name i.e. Client Name
        Dim ClientStore_ClientName = New DataMineField("C6", "Clientstore_Name", "Client Name")
        lstUsedFields.Remove(ClientStore_ClientName)

        ' Any field left over keeps the default False.
        If lstUsedFields.Count = 0 Then
            bIsBasicQuery = True
        End If

        Return bIsBasicQuery
    End Function

#End Region

End Class
