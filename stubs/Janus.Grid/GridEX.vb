' Stand-in for the Janus Windows Forms grid (Janus.Windows.GridEX.GridEX), written from the callers in this
' repository. It shows its rows through a Windows Forms DataGridView in virtual mode and keeps its own row list:
' it binds to a DataTable, DataView, DataSet with DataMember, or a list; filters and sorts the rows by its table's
' FilterCondition and SortKeys (a click on a header sorts); edits write straight back to the bound items and are
' committed as a row (UpdatingRecord, RecordUpdated) when the row is left; a new record is a row of its own until it
' is committed (AddingRecord, RecordAdded); it keeps each row's check state (the ActAsSelector column) and the values
' of unbound columns; and it raises the events the callers handle. Look-only settings (styles, themes, group
' settings) keep their value.

Namespace Janus.Windows.GridEX

    <DefaultEvent("FormattingRow")>
    Public Class GridEX
        Inherits Control
        Implements ISupportInitialize

        Friend ReadOnly View As GridView
        Private mRoot As GridEXTable
        Private mDataSource As Object
        Private mDataMember As String = ""
        Private mList As IList
        ''' <summary>The items of a bound list that tells nothing of its changes (no IBindingList), as read when bound or
        ''' refetched, with those the grid itself added or deleted; Nothing for a binding list.</summary>
        Private mItems As List(Of Object)
        Private mProps As PropertyDescriptorCollection
        Private ReadOnly mPropOf As New Dictionary(Of GridEXColumn, PropertyDescriptor)
        Private ReadOnly mRows As New List(Of GridEXRow)
        Private ReadOnly mRowOf As New Dictionary(Of Object, GridEXRow)(New IdentityComparer)
        Private ReadOnly mUnbound As New List(Of UnboundItem)
        Private ReadOnly mShown As New List(Of GridEXColumn)
        Private mAutoColumns As Boolean
        Private mInit As Boolean
        Private mSuspendView As Integer
        Private mFilterRow As GridEXRow
        Private mOnFilterRow As Boolean
        Private mDesignTimeLayout As GridEXLayout
        Private mCurrentLayout As GridEXLayout
        Private ReadOnly mBindingList As New List(Of IBindingList)
        ''' <summary>The new record row (MoveToNewRecord), shown after the records until it is committed.</summary>
        Private mNewRow As GridEXRow
        ''' <summary>The row with edits not yet committed (a record or the new row), and the record's values before them.</summary>
        Private mEditRow As GridEXRow
        Private ReadOnly mOriginals As New Dictionary(Of GridEXColumn, Object)
        Private mCommitting As Boolean
        ''' <summary>Counts the builds of the shown rows (a commit whose handlers rebuilt them ends the move that caused it).</summary>
        Private mViewBuilds As Integer

        Public Sub New()
            View = New GridView(Me)
            Controls.Add(View)
            mFilterBar = New Panel With {.Dock = DockStyle.Top, .Height = 22, .Visible = False}
            Controls.Add(mFilterBar)
            AddHandler View.Scroll, Sub(s, e) LayoutFilterBar()
            mRoot = New GridEXTable With {.Owner = Me}
            Layouts = New GridEXLayoutCollection(Me)
            mFilterRow = New GridEXRow(Me, New UnboundItem, RowType.FilterRow)
            SetStyle(ControlStyles.Selectable, True)
        End Sub

#Region "Look-only settings"
        ''' <summary>
        ''' In this stub the value is only kept: setting it to True shows no new record row, so the
        ''' only way to add a record is MoveToNewRecord. In Janus, True shows a new record row the
        ''' user can type into.
        ''' </summary>
        Public Property AllowAddNew As InheritableBoolean = InheritableBoolean.False
        Public Property AllowColumnDrag As Boolean = True
        Public Property AllowRemoveColumns As InheritableBoolean = InheritableBoolean.False
        Public Property AlternatingColors As Boolean
        Public ReadOnly Property AlternatingRowFormatStyle As New GridEXFormatStyle
        Public Property AutomaticSort As Boolean = True
        Public Property BorderStyle As BorderStyle = BorderStyle.FixedSingle
        Public Property BoundMode As BoundMode = BoundMode.Bound
        Public Property CellToolTip As CellToolTip = CellToolTip.Default
        Public Property ColumnAutoResize As Boolean
        Public Property ColumnAutoSizeMode As ColumnAutoSizeMode = ColumnAutoSizeMode.None
        Public Property DynamicFiltering As Boolean
        Public Property EditMode As EditMode = EditMode.EditOn
        Public Property EnterKeyBehavior As EnterKeyBehavior = EnterKeyBehavior.None
        Public Property ExpandableGroups As InheritableBoolean = InheritableBoolean.Default
        ''' <summary>Automatic shows a filter row (a text box over each column) above the rows.</summary>
        Public Property FilterMode As FilterMode
            Get
                Return mFilterMode
            End Get
            Set(value As FilterMode)
                mFilterMode = value
                mFilterBar.Visible = (value = FilterMode.Automatic)
                LayoutFilterBar()
            End Set
        End Property
        Private mFilterMode As FilterMode = FilterMode.None
        Public Property FilterRowButtonStyle As FilterRowButtonStyle = FilterRowButtonStyle.None
        Public Property FilterRowUpdateMode As FilterRowUpdateMode = FilterRowUpdateMode.WhenValueChanges
        Public ReadOnly Property FocusCellFormatStyle As New GridEXFormatStyle
        Public Property FocusCellDisplayMode As FocusCellDisplayMode = FocusCellDisplayMode.Highlight
        Public Property FocusStyle As FocusStyle = FocusStyle.Solid
        Public Property GridLineStyle As GridLineStyle = GridLineStyle.Solid
        Public Property GroupByBoxVisible As Boolean
        Public Property GroupExpandBoxStyle As ExpandBoxStyle = ExpandBoxStyle.Default
        Public Property GroupRowVisualStyle As GroupRowVisualStyle = GroupRowVisualStyle.UseControlStyle
        Public Property GroupTotals As GroupTotals = GroupTotals.Default
        Public Property HideColumnsWhenGrouped As InheritableBoolean = InheritableBoolean.Default
        Public Property HideSelection As HideSelection = HideSelection.Highlight
        Public Property Hierarchical As Boolean
        Public Property ImageList As ImageList
        Public Property KeepRowSettings As Boolean
        Public Property NewRowEnterKeyBehavior As NewRowEnterKeyBehavior = NewRowEnterKeyBehavior.AddRowAndMoveToAddedRow
        Public Property NewRowPosition As NewRowPosition = NewRowPosition.BottomRow
        Public Property OfficeColorScheme As OfficeColorScheme = OfficeColorScheme.Blue
        Public Property RecordNavigator As Boolean
        Public Property RepeatHeaders As InheritableBoolean = InheritableBoolean.Default
        Public ReadOnly Property RowFormatStyle As New GridEXFormatStyle
        Public ReadOnly Property RowHeaderFormatStyle As New GridEXFormatStyle
        Public ReadOnly Property SelectedFormatStyle As New GridEXFormatStyle
        Public ReadOnly Property SelectedInactiveFormatStyle As New GridEXFormatStyle
        Public ReadOnly Property HeaderFormatStyle As New GridEXFormatStyle
        Public Property SaveSettings As Boolean
        Public Property SettingsKey As String = ""
        Public Property TabKeyBehavior As TabKeyBehavior = TabKeyBehavior.ControlNavigation
        Public Property TableHeaders As InheritableBoolean = InheritableBoolean.Default
        Public Property ThemedAreas As ThemedArea = ThemedArea.All
        Public Property ControlThemedAreas As ControlThemedAreas = ControlThemedAreas.All
        Public Property UpdateOnLeave As Boolean = True
        Public Property VisualStyle As VisualStyle = VisualStyle.Standard
        Public Property VisualStyleManager As Janus.Windows.Common.VisualStyleManager
        Public Property ColumnHeaders As InheritableBoolean = InheritableBoolean.Default
        Public Property GroupByBoxInfoText As String = ""
        Public Property TotalRow As InheritableBoolean = InheritableBoolean.Default
        Public Property RowHeaders As InheritableBoolean = InheritableBoolean.Default
        Public Property DefaultFilterRowComparison As FilterConditionOperator = FilterConditionOperator.None
        Public ReadOnly Property DropDowns As New GridEXDropDownCollection
        Public ReadOnly Property Layouts As GridEXLayoutCollection
#End Region

#Region "Settings the grid acts on"
        Public Property AllowEdit As InheritableBoolean
            Get
                Return mAllowEdit
            End Get
            Set(value As InheritableBoolean)
                mAllowEdit = value
                RebuildColumns()
            End Set
        End Property
        Private mAllowEdit As InheritableBoolean = InheritableBoolean.Default

        Public Property AllowDelete As InheritableBoolean = InheritableBoolean.False

        ''' <summary>The scroll bars the view may show (Automatic: either, as needed). None also stops Mono's view from
        ''' showing and hiding its scroll bars at each painting of a grid whose columns fill it.</summary>
        Public Property ScrollBars As ScrollBars
            Get
                Return mScrollBars
            End Get
            Set(value As ScrollBars)
                mScrollBars = value
                View.ScrollBars = If(value = ScrollBars.Automatic, Global.System.Windows.Forms.ScrollBars.Both, CType(value, Global.System.Windows.Forms.ScrollBars))
            End Set
        End Property
        Private mScrollBars As ScrollBars = ScrollBars.Automatic

        Public Property SelectionMode As SelectionMode
            Get
                Return mSelectionMode
            End Get
            Set(value As SelectionMode)
                mSelectionMode = value
                View.MultiSelect = (value = SelectionMode.MultipleSelection)
            End Set
        End Property
        Private mSelectionMode As SelectionMode = SelectionMode.SingleSelection

        Public Overrides Property ContextMenuStrip As ContextMenuStrip
            Get
                Return MyBase.ContextMenuStrip
            End Get
            Set(value As ContextMenuStrip)
                MyBase.ContextMenuStrip = value
                View.ContextMenuStrip = value
            End Set
        End Property

        Public Property RootTable As GridEXTable
            Get
                Return mRoot
            End Get
            Set(value As GridEXTable)
                If value Is Nothing Then value = New GridEXTable
                value.Owner = Me
                mRoot = value
                mAutoColumns = False
                Rebind()
            End Set
        End Property

        ''' <summary>The root table and its child tables, root first.</summary>
        Public ReadOnly Property Tables As GridEXTable()
            Get
                Dim l As New List(Of GridEXTable) From {mRoot}
                l.AddRange(mRoot.ChildTables)
                Return l.ToArray()
            End Get
        End Property

        Public Property DataSource As Object
            Get
                Return mDataSource
            End Get
            Set(value As Object)
                mDataSource = value
                ' Edits not committed belong to the rows of the list that goes.
                mNewRow = Nothing
                mEditRow = Nothing
                mPendingColumn = Nothing
                Rebind()
            End Set
        End Property

        Public Property DataMember As String
            Get
                Return mDataMember
            End Get
            Set(value As String)
                mDataMember = If(value, "")
                Rebind()
            End Set
        End Property

        ''' <summary>The layout the designer gave the grid; its columns apply when the layout string is of this
        ''' stand-in's form.</summary>
        Public Property DesignTimeLayout As GridEXLayout
            Get
                Return mDesignTimeLayout
            End Get
            Set(value As GridEXLayout)
                mDesignTimeLayout = value
                If value IsNot Nothing Then ApplyLayout(value)
            End Set
        End Property

        Public Property CurrentLayout As GridEXLayout
            Get
                Return mCurrentLayout
            End Get
            Set(value As GridEXLayout)
                If value Is mCurrentLayout Then Return
                Dim e As New CancelEventArgs
                RaiseEvent CurrentLayoutChanging(Me, e)
                If e.Cancel Then Return
                If mCurrentLayout IsNot Nothing Then mCurrentLayout.IsCurrentLayout = False
                mCurrentLayout = value
                If value IsNot Nothing Then
                    value.IsCurrentLayout = True
                    value.Owner = Me
                    ApplyLayout(value)
                End If
            End Set
        End Property

        ''' <summary>Applies a layout's columns; a blank layout leaves the columns to the bound data, as a grid with no
        ''' layout has them.</summary>
        Private Sub ApplyLayout(layout As GridEXLayout)
            If String.IsNullOrWhiteSpace(layout.LayoutString) Then
                mRoot.Columns.Clear()
                mRoot.SortKeys.Clear()
                mAutoColumns = True
            ElseIf GridEXLayout.Read(layout.LayoutString, mRoot) Then
                mAutoColumns = False
            Else
                Return
            End If
            Rebind()
        End Sub
#End Region

#Region "Events"
        Public Event FormattingRow As RowLoadEventHandler
        Public Event LoadingRow As RowLoadEventHandler
        Public Event RowDoubleClick As RowActionEventHandler
        Public Event SelectionChanged As EventHandler
        Public Event CurrentCellChanged As EventHandler
        Public Event CurrentCellChanging As CurrentCellChangingEventHandler
        Public Event CellUpdated As ColumnActionEventHandler
        Public Event CellValueChanged As ColumnActionEventHandler
        Public Event UpdatingCell As UpdatingCellEventHandler
        Public Event EditingCell As EditingCellEventHandler
        Public Event ColumnButtonClick As ColumnActionEventHandler
        Public Event ColumnHeaderClick As ColumnActionEventHandler
        Public Event ColumnMoved As ColumnActionEventHandler
        Public Event ClearFilterButtonClick As ColumnActionEventHandler
        Public Event LinkClicked As ColumnActionEventHandler
        Public Event DropDown As ColumnActionEventHandler
        Public Event RowCheckStateChanged As RowCheckStateChangeEventHandler
        Public Event FetchCellToolTipText As FetchCellToolTipTextEventHandler
        Public Event CreateMultipleValueItem As CreateMultipleValueItemEventHandler
        Public Event SizingColumn As SizingColumnEventHandler
        Public Event GroupsChanged As GroupsChangedEventHandler
        Public Event SortKeysChanged As EventHandler
        Public Event FilterApplied As EventHandler
        Public Event CurrentLayoutChanging As CancelEventHandler
        Public Event AddingRecord As CancelEventHandler
        Public Event RecordAdded As EventHandler
        Public Event UpdatingRecord As CancelEventHandler
        Public Event RecordUpdated As EventHandler
        Public Event DeletingRecords As CancelEventHandler
        Public Event RecordsDeleted As EventHandler
#End Region

#Region "Binding"
        ''' <summary>The list a data source and member stand for (a DataView for a DataTable).</summary>
        Friend Shared Function ResolveList(source As Object, member As String) As IList
            If source Is Nothing Then Return Nothing
            Dim o As Object = ListBindingHelper.GetList(source)
            If Not String.IsNullOrEmpty(member) AndAlso o IsNot Nothing Then
                Dim p As PropertyDescriptor = ListBindingHelper.GetListItemProperties(o).Find(member, True)
                If p IsNot Nothing AndAlso GetType(IList).IsAssignableFrom(p.PropertyType) Then o = ListBindingHelper.GetList(source, member)
            End If
            If TypeOf o Is IList Then Return DirectCast(o, IList)
            If TypeOf o Is IEnumerable AndAlso Not TypeOf o Is String Then
                Dim l As New ArrayList
                For Each x As Object In DirectCast(o, IEnumerable)
                    l.Add(x)
                Next
                Return l
            End If
            Return New ArrayList From {o}
        End Function

        Private Sub Rebind()
            For Each b As IBindingList In mBindingList
                RemoveHandler b.ListChanged, AddressOf SourceListChanged
            Next
            mBindingList.Clear()
            mList = ResolveList(mDataSource, mDataMember)
            ReadItems()
            mProps = Nothing
            If mList IsNot Nothing Then
                mProps = ListBindingHelper.GetListItemProperties(mList)
                Dim b As IBindingList = TryCast(mList, IBindingList)
                If b IsNot Nothing Then
                    AddHandler b.ListChanged, AddressOf SourceListChanged
                    mBindingList.Add(b)
                End If
                Dim anyBound As Boolean = mRoot.Columns.Any(Function(c) Not c.MadeOnRequest AndAlso FindProp(c) IsNot Nothing)
                ' Columns of the bound fields that the code set are kept as they are, with no others.
                Dim anySet As Boolean = mRoot.Columns.Any(Function(c) Not c.MadeOnRequest AndAlso Not c.MadeFromData AndAlso FindProp(c) IsNot Nothing)
                If Not anySet AndAlso (mAutoColumns OrElse Not anyBound) Then
                    RetrieveStructureCore()
                    mAutoColumns = True
                End If
                ' A child table with no bound columns gets the fields of its relation's rows, as the root gets the list's.
                For Each t As GridEXTable In mRoot.ChildTables.Where(Function(x) Not x.Columns.Any(Function(c) c.Bound)).ToList()
                    Dim rel As PropertyDescriptor = mProps.Find(If(String.IsNullOrEmpty(t.DataMember), t.Key, t.DataMember), True)
                    If rel IsNot Nothing Then t.Columns.AddRange(ListBindingHelper.GetListItemProperties(mList, {rel}).Cast(Of PropertyDescriptor).Where(Function(p) t.Columns.Find(p.Name) Is Nothing).Select(Function(p) ColumnFor(p, Nothing)).ToArray())
                Next
            End If
            mPropOf.Clear()
            RebuildColumns()
        End Sub

        Private Sub SourceListChanged(sender As Object, e As ListChangedEventArgs)
            Select Case e.ListChangedType
                Case ListChangedType.ItemChanged
                    If mSuspendView = 0 Then View.Invalidate()
                Case ListChangedType.PropertyDescriptorAdded, ListChangedType.PropertyDescriptorDeleted, ListChangedType.PropertyDescriptorChanged
                    Rebind()
                Case Else
                    ' Rows added or removed one by one: the view is built once, when next needed.
                    mViewDirty = True
                    If IsHandleCreated AndAlso Not mViewPosted Then
                        mViewPosted = True
                        BeginInvoke(New MethodInvoker(AddressOf EnsureView))
                    End If
            End Select
        End Sub

        Private mViewDirty As Boolean
        Private mViewPosted As Boolean

        ''' <summary>Builds the view when the bound list changed since it was last built.</summary>
        Private Sub EnsureView()
            mViewPosted = False
            If mViewDirty AndAlso mSuspendView = 0 Then ApplyView()
        End Sub

        Private Function FindProp(c As GridEXColumn) As PropertyDescriptor
            If mProps Is Nothing OrElse c Is Nothing Then Return Nothing
            Dim name As String = If(String.IsNullOrEmpty(c.DataMember), c.Key, c.DataMember)
            If String.IsNullOrEmpty(name) Then Return Nothing
            Return mProps.Find(name, True)
        End Function

        Friend Function PropOf(c As GridEXColumn) As PropertyDescriptor
            Dim p As PropertyDescriptor = Nothing
            If mPropOf.TryGetValue(c, p) Then Return p
            p = FindProp(c)
            If p IsNot Nothing AndAlso GetType(IList).IsAssignableFrom(p.PropertyType) AndAlso Not GetType(Array).IsAssignableFrom(p.PropertyType) Then p = Nothing
            mPropOf(c) = p
            Return p
        End Function

        ''' <summary>Makes the root table's columns from the fields of the bound list.</summary>
        Public Sub RetrieveStructure()
            RetrieveStructureCore()
            mAutoColumns = False
            mPropOf.Clear()
            RebuildColumns()
        End Sub

        Private Sub RetrieveStructureCore()
            mSuspendView += 1
            Try
                Dim cols As New List(Of GridEXColumn)
                Dim keep As New List(Of GridEXColumn)
                For Each t As GridEXTable In mRoot.ChildTables.Where(Function(x) x.MadeFromData).ToList()
                    mRoot.ChildTables.Remove(t)
                Next
                For Each c As GridEXColumn In mRoot.Columns
                    If Not c.Bound AndAlso FindProp(c) Is Nothing AndAlso Not c.MadeOnRequest Then keep.Add(c)
                Next
                If mProps IsNot Nothing Then
                    Dim dt As DataTable = TableOf(mList)
                    For Each p As PropertyDescriptor In mProps
                        If GetType(IList).IsAssignableFrom(p.PropertyType) AndAlso Not GetType(Array).IsAssignableFrom(p.PropertyType) Then
                            If mRoot.ChildTables.All(Function(ct) Not String.Equals(ct.Key, p.Name, StringComparison.OrdinalIgnoreCase)) Then
                                mRoot.ChildTables.Add(New GridEXTable With {.Key = p.Name, .DataMember = p.Name, .MadeFromData = True})
                            End If
                            Continue For
                        End If
                        cols.Add(ColumnFor(p, dt))
                    Next
                End If
                mRoot.Columns.Clear()
                mRoot.Columns.AddRange(keep.ToArray())
                mRoot.Columns.AddRange(cols.ToArray())
            Finally
                mSuspendView -= 1
            End Try
        End Sub

        ''' <summary>A column for a field of the bound rows (a check box for a Boolean field).</summary>
        Private Shared Function ColumnFor(p As PropertyDescriptor, dt As DataTable) As GridEXColumn
            Dim c As New GridEXColumn(p.Name) With {.DataMember = p.Name, .DataType = p.PropertyType, .MadeFromData = True}
            Dim t As Type = If(Nullable.GetUnderlyingType(p.PropertyType), p.PropertyType)
            If t Is GetType(Boolean) Then
                c.ColumnType = ColumnType.CheckBox
                c.EditType = EditType.CheckBox
            End If
            If dt IsNot Nothing AndAlso dt.Columns.Contains(p.Name) Then c.Caption = dt.Columns(p.Name).Caption
            If p.IsReadOnly Then c.EditType = EditType.NoEdit
            Return c
        End Function

        Private Shared Function TableOf(list As IList) As DataTable
            Dim dv As DataView = TryCast(list, DataView)
            If dv IsNot Nothing Then Return dv.Table
            Return Nothing
        End Function

        ''' <summary>Reads the bound list again.</summary>
        Public Sub Refetch()
            Rebind()
        End Sub

        Public Overrides Sub Refresh()
            ApplyView()
            MyBase.Refresh()
        End Sub

        ''' <summary>Reads the items of a bound list that tells nothing of its changes (an item its owner adds to it
        ''' later, such as a new row's object, is not a row of the grid until the list is bound or refetched).</summary>
        Private Sub ReadItems()
            mItems = If(mList Is Nothing OrElse TypeOf mList Is IBindingList, Nothing, mList.Cast(Of Object).ToList())
        End Sub
#End Region

#Region "Unbound rows"
        ''' <summary>Adds an unbound row; the values fill the columns in order.</summary>
        Public Function AddItem(ParamArray values As Object()) As GridEXRow
            Dim it As New UnboundItem
            mUnbound.Add(it)
            Dim r As GridEXRow = RowFor(it)
            If values IsNot Nothing Then
                For i As Integer = 0 To Math.Min(values.Length, mRoot.Columns.Count) - 1
                    r.OwnValues(mRoot.Columns(i)) = values(i)
                Next
            End If
            ApplyView()
            Return r
        End Function

        Public Sub ClearItems()
            mUnbound.Clear()
            ApplyView()
        End Sub
#End Region

#Region "Rows"
        Private Function RowFor(item As Object) As GridEXRow
            Dim key As Object = KeyOf(item)
            Dim r As GridEXRow = Nothing
            If Not mRowOf.TryGetValue(key, r) OrElse Not (r.Item Is item OrElse KeyOf(r.Item) Is key) Then
                r = New GridEXRow(Me, item, RowType.Record)
                mRowOf(key) = r
                RaiseEvent LoadingRow(Me, New RowLoadEventArgs(r))
            End If
            Return r
        End Function

        Private Shared Function KeyOf(item As Object) As Object
            Dim drv As DataRowView = TryCast(item, DataRowView)
            If drv IsNot Nothing Then Return drv.Row
            Return item
        End Function

        ''' <summary>Builds the list of shown rows: the bound items (or unbound rows) that meet the filter, in sort order.</summary>
        Friend Sub ApplyView()
            If mSuspendView > 0 Then Return
            mViewDirty = False
            Dim current As GridEXRow = CurrentRecord()
            Dim items As New List(Of Object)
            If mList IsNot Nothing Then
                For Each o As Object In If(mItems, mList)
                    items.Add(o)
                Next
            End If
            items.AddRange(mUnbound)
            Dim rows As New List(Of GridEXRow)
            Dim live As New HashSet(Of Object)(New IdentityComparer)
            For Each o As Object In items
                Dim r As GridEXRow = RowFor(o)
                live.Add(KeyOf(o))
                If Not PassesFilters(r) Then Continue For
                rows.Add(r)
            Next
            Dim keys As New List(Of GridEXSortKey)
            ' Group columns only become the leading sort keys here, so grouped rows end up next to
            ' each other but no group header rows are shown; Janus shows a group row above each
            ' group.
            For Each g As GridEXGroup In mRoot.Groups
                If g.Column IsNot Nothing Then keys.Add(New GridEXSortKey(g.Column, g.SortOrder))
            Next
            keys.AddRange(mRoot.SortKeys.Where(Function(k) k.Column IsNot Nothing))
            If keys.Count > 0 Then
                Dim idx As New Dictionary(Of GridEXRow, Integer)
                For i As Integer = 0 To rows.Count - 1
                    idx(rows(i)) = i
                Next
                rows.Sort(Function(a, b)
                              For Each k As GridEXSortKey In keys
                                  Dim c As Integer = CompareValues(GetItemValue(a, k.Column), GetItemValue(b, k.Column))
                                  If c <> 0 Then Return If(k.SortOrder = SortOrder.Descending, -c, c)
                              Next
                              Return idx(a).CompareTo(idx(b))
                          End Function)
            End If
            mRows.Clear()
            For Each r As GridEXRow In rows
                mRows.Add(r)
                ' In a hierarchical grid the child rows go straight under their expanded parent,
                ' in the same view and columns (the first child table's columns are added after
                ' the root's). Only the first child table is read. Janus shows child tables under
                ' their own column headers.
                If Hierarchical AndAlso r.Expanded Then
                    For Each o As Object In ChildItems(r)
                        Dim c As GridEXRow = ChildRowFor(r, o)
                        live.Add(KeyOf(o))
                        mRows.Add(c)
                    Next
                End If
            Next
            For Each k As Object In mRowOf.Keys.ToList()
                If Not live.Contains(k) Then mRowOf.Remove(k)
            Next
            For i As Integer = 0 To mRows.Count - 1
                mRows(i).ViewIndex = i
            Next
            If mNewRow IsNot Nothing Then mNewRow.ViewIndex = mRows.Count
            mViewBuilds += 1
            mSuspendView += 1
            Try
                If View.IsCurrentCellInEditMode Then View.CancelEdit()
                ' The current row keeps its current cell's column (the view, given rows, makes their first cell current).
                Dim column As Integer = If(View.CurrentCell Is Nothing, -1, View.CurrentCell.ColumnIndex)
                View.RowCount = 0
                If View.ColumnCount > 0 Then View.RowCount = ShownCount
                If current IsNot Nothing AndAlso ShownRow(current.ViewIndex) Is current Then
                    MoveToIndex(current.ViewIndex, column)
                End If
            Finally
                mSuspendView -= 1
            End Try
            View.Invalidate()
        End Sub

        Private Function PassesFilters(r As GridEXRow) As Boolean
            If mRoot.FilterCondition IsNot Nothing AndAlso Not mRoot.FilterCondition.Evaluate(r) Then Return False
            For Each kv As KeyValuePair(Of GridEXColumn, Object) In mFilterRow.OwnValues
                If kv.Value Is Nothing OrElse kv.Value Is DBNull.Value OrElse kv.Value.ToString() = "" Then Continue For
                If kv.Key.Table IsNot mRoot Then Continue For
                Dim op As ConditionOperator = FilterOperator(kv.Key)
                If Not GridEXFilterCondition.Matches(GetItemValue(r, kv.Key), op, kv.Value, Nothing, kv.Key) Then Return False
            Next
            Return True
        End Function

        Private Shared Function FilterOperator(c As GridEXColumn) As ConditionOperator
            Select Case c.FilterRowComparison
                Case FilterConditionOperator.Equal : Return ConditionOperator.Equal
                Case FilterConditionOperator.NotEqual : Return ConditionOperator.NotEqual
                Case FilterConditionOperator.GreaterThan : Return ConditionOperator.GreaterThan
                Case FilterConditionOperator.GreaterThanOrEqual : Return ConditionOperator.GreaterThanOrEqualTo
                Case FilterConditionOperator.LessThan : Return ConditionOperator.LessThan
                Case FilterConditionOperator.LessThanOrEqualTo : Return ConditionOperator.LessThanOrEqualTo
                Case FilterConditionOperator.BeginsWith : Return ConditionOperator.BeginsWith
                Case FilterConditionOperator.EndsWith : Return ConditionOperator.EndsWith
                Case FilterConditionOperator.NotContains : Return ConditionOperator.NotContains
                Case FilterConditionOperator.IsEmpty : Return ConditionOperator.IsEmpty
                Case FilterConditionOperator.NotIsEmpty : Return ConditionOperator.NotIsEmpty
            End Select
            Return ConditionOperator.Contains
        End Function

        ''' <summary>The filter row: values set in its cells filter the rows when the data is updated.</summary>
        Public ReadOnly Property FilterRow As GridEXRow
            Get
                Return mFilterRow
            End Get
        End Property

        Public Sub RemoveFilters()
            mFilterRow.OwnValues.Clear()
            For Each c As GridEXColumn In mFilterBoxes.Keys
                ShowFilterValue(c)
            Next
            mRoot.FilterCondition = Nothing
            ApplyView()
            RaiseEvent FilterApplied(Me, EventArgs.Empty)
        End Sub

        ''' <summary>The child items of a row: the rows of the first child table's relation (a DataRelation of a
        ''' DataRowView, or a list property of a bound object).</summary>
        Friend Function ChildItems(row As GridEXRow) As IList
            If row Is Nothing OrElse row.ParentRow IsNot Nothing OrElse mRoot.ChildTables.Count = 0 OrElse row.DataRow Is Nothing Then Return New ArrayList
            Dim t As GridEXTable = mRoot.ChildTables(0)
            Dim member As String = If(String.IsNullOrEmpty(t.DataMember), t.Key, t.DataMember)
            Dim drv As DataRowView = TryCast(row.DataRow, DataRowView)
            If drv IsNot Nothing Then
                If Not drv.Row.Table.ChildRelations.Contains(member) Then Return New ArrayList
                Return drv.CreateChildView(drv.Row.Table.ChildRelations(member))
            End If
            Dim p As PropertyDescriptor = TypeDescriptor.GetProperties(row.DataRow).Find(member, True)
            If p Is Nothing Then Return New ArrayList
            Return If(TryCast(p.GetValue(row.DataRow), IList), New ArrayList)
        End Function

        Friend Function ChildRowFor(parent As GridEXRow, item As Object) As GridEXRow
            Dim key As Object = KeyOf(item)
            Dim r As GridEXRow = Nothing
            If Not mRowOf.TryGetValue(key, r) OrElse r.ParentRow IsNot parent Then
                r = New GridEXRow(Me, item, RowType.Record) With {.ParentRow = parent}
                mRowOf(key) = r
                RaiseEvent LoadingRow(Me, New RowLoadEventArgs(r))
            End If
            Return r
        End Function

        ''' <summary>A value of a child row: the field of the child item named by the column's key.</summary>
        Private Shared Function ChildValue(row As GridEXRow, column As GridEXColumn) As Object
            Dim name As String = If(String.IsNullOrEmpty(column.DataMember), column.Key, column.DataMember)
            Dim drv As DataRowView = TryCast(row.Item, DataRowView)
            If drv IsNot Nothing Then
                If drv.Row.Table.Columns.Contains(name) Then Return drv(name)
                Return Nothing
            End If
            Dim p As PropertyDescriptor = TypeDescriptor.GetProperties(row.Item).Find(name, True)
            If p IsNot Nothing Then Return p.GetValue(row.Item)
            Return Nothing
        End Function

        Friend Function GetItemValue(row As GridEXRow, column As GridEXColumn) As Object
            If column Is Nothing OrElse row Is Nothing Then Return Nothing
            If column.ActAsSelector AndAlso row.RowType = RowType.Record Then Return row.IsChecked
            If row.RowType = RowType.FilterRow OrElse TypeOf row.Item Is UnboundItem Then
                Dim v As Object = Nothing
                If row.OwnValues.TryGetValue(column, v) Then Return v
                Return column.DefaultValue
            End If
            If Not Holds(row, column) Then Return Nothing
            If row.ParentRow IsNot Nothing AndAlso Not row.OwnValues.ContainsKey(column) Then Return ChildValue(row, column)
            Dim p As PropertyDescriptor = PropOf(column)
            ' A list of a base class may hold items of several kinds: an item reads the field under its own type, or has none.
            If p IsNot Nothing AndAlso row.Item IsNot Nothing AndAlso Not p.ComponentType.IsInstanceOfType(row.Item) AndAlso Not TypeOf row.Item Is ICustomTypeDescriptor Then p = TypeDescriptor.GetProperties(row.Item).Find(p.Name, False) : If p Is Nothing Then Return Nothing
            If p IsNot Nothing Then
                Try
                    Return p.GetValue(row.Item)
                Catch ex As Exception When TypeOf ex Is DeletedRowInaccessibleException OrElse TypeOf ex Is RowNotInTableException
                    Return Nothing
                End Try
            End If
            Dim own As Object = Nothing
            If row.OwnValues.TryGetValue(column, own) Then Return own
            Return column.DefaultValue
        End Function

        ''' <summary>False for a child table's column in a parent row: it is no field of that row; nor, in a child row of a
        ''' table read from a layout, for a root column whose key that table lacks.</summary>
        Private Function Holds(row As GridEXRow, column As GridEXColumn) As Boolean
            If row.ParentRow IsNot Nothing Then Return column.Table IsNot mRoot OrElse Not mRoot.ChildTables(0).FromLayout OrElse mRoot.ChildTables(0).Columns.Find(column.Key) IsNot Nothing
            Return column.Table Is mRoot OrElse column.Table Is Nothing
        End Function

        ''' <summary>Writes a value to a row: to the bound field of its item, or to the unbound column.</summary>
        Friend Sub SetItemValue(row As GridEXRow, column As GridEXColumn, value As Object, byUser As Boolean)
            If column Is Nothing OrElse row Is Nothing Then Return
            If row.RowType = RowType.FilterRow Then
                row.OwnValues(column) = value
                ShowFilterValue(column)
                Return
            End If
            ' What the code writes to a cell whose edit is not yet committed takes the place of the edit.
            If Not byUser AndAlso row Is mPendingRow AndAlso column Is mPendingColumn Then mPendingColumn = Nothing
            If byUser AndAlso Not column.ActAsSelector AndAlso Not mCommittingCell Then
                ' CellValueChanged comes while the edit is not yet committed: the cell still holds its value from
                ' before, GetValue gives the new one, and UpdateData (or the end of the event) commits it.
                CommitPendingCell()
                mPendingRow = row
                mPendingColumn = column
                mPendingValue = value
                RaiseEvent CellValueChanged(Me, New ColumnActionEventArgs(column))
                CommitPendingCell()
                Return
            End If
            If byUser Then
                Dim u As New UpdatingCellEventArgs(column, GetItemValue(row, column), value)
                RaiseEvent UpdatingCell(Me, u)
                If u.Cancel Then Return
                value = u.Value
            End If
            If column.ActAsSelector Then
                row.IsChecked = ToBoolean(value)
            Else
                ' What the user or the code (SetValue) writes to the current row is part of its edit.
                If byUser OrElse row Is CurrentRecord() Then BeginRowEdit(row, column)
                Dim p As PropertyDescriptor = If(TypeOf row.Item Is UnboundItem, Nothing, PropOf(column))
                If row.ParentRow IsNot Nothing Then
                    Dim name As String = If(String.IsNullOrEmpty(column.DataMember), column.Key, column.DataMember)
                    p = If(TypeOf row.Item Is DataRowView, Nothing, TypeDescriptor.GetProperties(row.Item).Find(name, True))
                    Dim cdrv As DataRowView = TryCast(row.Item, DataRowView)
                    If cdrv IsNot Nothing AndAlso cdrv.Row.Table.Columns.Contains(name) Then p = TypeDescriptor.GetProperties(cdrv).Find(name, True)
                End If
                If p Is Nothing Then
                    ' The new row keeps its values as the bound field's type, to be written to its item when it is added.
                    If row Is mNewRow AndAlso PropOf(column) IsNot Nothing Then value = ConvertTo(value, PropOf(column).PropertyType, False)
                    row.OwnValues(column) = value
                    If column.MadeOnRequest AndAlso TypeOf value Is Boolean AndAlso column.ColumnType <> ColumnType.CheckBox Then
                        column.ColumnType = ColumnType.CheckBox
                        RebuildColumns()
                    End If
                Else
                    Dim drv As DataRowView = TryCast(row.Item, DataRowView)
                    mSuspendView += 1
                    Try
                        If drv IsNot Nothing AndAlso drv.Row.Table.Columns.Contains(p.Name) Then
                            Dim dc As DataColumn = drv.Row.Table.Columns(p.Name)
                            drv.Row(dc) = ConvertTo(value, dc.DataType, True)
                        Else
                            p.SetValue(row.Item, ConvertTo(value, p.PropertyType, False))
                        End If
                    Finally
                        mSuspendView -= 1
                    End Try
                End If
            End If
            RefreshRow(row)
            If byUser Then
                RaiseEvent CellUpdated(Me, New ColumnActionEventArgs(column))
                ' The selector's box is the row's check state, changed at once.
                If column.ActAsSelector Then RaiseEvent CellValueChanged(Me, New ColumnActionEventArgs(column))
            End If
        End Sub

        ''' <summary>The user's edit of a cell that CellValueChanged has told of and that is not yet committed: its row,
        ''' column (Nothing: none) and value.</summary>
        Private mPendingRow As GridEXRow
        Private mPendingColumn As GridEXColumn
        Private mPendingValue As Object
        Private mCommittingCell As Boolean

        ''' <summary>Commits the cell edit not yet committed: UpdatingCell, the value written, CellUpdated.</summary>
        Private Sub CommitPendingCell()
            If mPendingColumn Is Nothing Then Return
            Dim column As GridEXColumn = mPendingColumn
            mPendingColumn = Nothing
            mCommittingCell = True
            Try
                SetItemValue(mPendingRow, column, mPendingValue, True)
            Finally
                mCommittingCell = False
            End Try
        End Sub

        ''' <summary>Takes a write to a cell as part of its row's edit, keeping a record's value from before the edit.</summary>
        Private Sub BeginRowEdit(row As GridEXRow, column As GridEXColumn)
            If row IsNot mEditRow Then
                mEditRow = row
                mOriginals.Clear()
            End If
            If row IsNot mNewRow AndAlso Not mOriginals.ContainsKey(column) Then mOriginals(column) = GetItemValue(row, column)
        End Sub

        ''' <summary>Commits the row being edited: a new row's values become a new item of the bound list (AddingRecord,
        ''' then RecordAdded on the added row), an edited record raises UpdatingRecord and RecordUpdated. False, the row
        ''' staying as it is, when a handler cancels.</summary>
        Private Function CommitRow() As Boolean
            Dim r As GridEXRow = mEditRow
            If r Is Nothing OrElse mCommitting Then Return True
            mCommitting = True
            Try
                Dim e As New CancelEventArgs
                If r Is mNewRow Then
                    RaiseEvent AddingRecord(Me, e)
                    If e.Cancel Then Return False
                    ' A handler that cancelled the new row's edit (CancelCurrentEdit) leaves nothing to add.
                    If r IsNot mNewRow Then Return True
                    mEditRow = Nothing
                    mNewRow = Nothing
                    Dim added As GridEXRow = AddRecord(r)
                    ApplyView()
                    MoveToIndex(added.ViewIndex)
                    RaiseEvent RecordAdded(Me, EventArgs.Empty)
                Else
                    RaiseEvent UpdatingRecord(Me, e)
                    If e.Cancel Then Return False
                    If mEditRow Is r Then mEditRow = Nothing
                    RaiseEvent RecordUpdated(Me, EventArgs.Empty)
                End If
                Return True
            Finally
                mCommitting = False
            End Try
        End Function

        ''' <summary>Adds an item with the new row's values to the bound list; the row that shows it.</summary>
        Private Function AddRecord(newRow As GridEXRow) As GridEXRow
            Dim b As IBindingList = TryCast(mList, IBindingList)
            Dim item As Object
            mSuspendView += 1
            Try
                If b IsNot Nothing AndAlso b.AllowNew Then
                    item = b.AddNew()
                Else
                    item = Activator.CreateInstance(ListBindingHelper.GetListItemType(mList))
                    mList.Add(item)
                    If mItems IsNot Nothing Then mItems.Add(item)
                End If
                Dim r As GridEXRow = RowFor(item)
                For Each kv As KeyValuePair(Of GridEXColumn, Object) In newRow.OwnValues
                    SetItemValue(r, kv.Key, kv.Value, False)
                Next
                Dim ie As IEditableObject = TryCast(item, IEditableObject)
                If ie IsNot Nothing Then ie.EndEdit()
                Return r
            Finally
                mSuspendView -= 1
            End Try
        End Function

        ''' <summary>True when the bound list takes new items (a binding list that allows new, or a list of a type
        ''' that can be made).</summary>
        Private Function CanAddNew() As Boolean
            If mList Is Nothing Then Return False
            Dim b As IBindingList = TryCast(mList, IBindingList)
            If b IsNot Nothing Then Return b.AllowNew
            Return Not mList.IsFixedSize AndAlso Not mList.IsReadOnly AndAlso ListBindingHelper.GetListItemType(mList).GetConstructor(Type.EmptyTypes) IsNot Nothing
        End Function

        ''' <summary>The view leaves the current row: its edit is committed first. False keeps the row current (a
        ''' handler cancelled, or rebuilt the rows, so that the row the view was going to is no longer there).</summary>
        Friend Function ViewLeavingRow() As Boolean
            If mSuspendView > 0 Then Return True
            If View.IsCurrentCellInEditMode AndAlso Not View.EndEdit() Then Return False
            If mEditRow Is Nothing OrElse mEditRow IsNot CurrentRecord() Then Return True
            Dim builds As Integer = mViewBuilds
            Return CommitRow() AndAlso builds = mViewBuilds
        End Function

        Private Shared Function ToBoolean(value As Object) As Boolean
            If value Is Nothing OrElse value Is DBNull.Value Then Return False
            If TypeOf value Is CheckState Then Return DirectCast(value, CheckState) = CheckState.Checked
            Dim b As Boolean
            If Boolean.TryParse(value.ToString(), b) Then Return b
            Try
                Return Convert.ToBoolean(value)
            Catch ex As Exception When TypeOf ex Is FormatException OrElse TypeOf ex Is InvalidCastException
                Return False
            End Try
        End Function

        Friend Shared Function ConvertTo(value As Object, t As Type, dbNull As Boolean) As Object
            If value Is Nothing OrElse value Is System.DBNull.Value OrElse (TypeOf value Is String AndAlso CStr(value) = "" AndAlso t IsNot GetType(String)) Then
                If dbNull Then Return System.DBNull.Value
                If t.IsValueType AndAlso Nullable.GetUnderlyingType(t) Is Nothing Then Return Activator.CreateInstance(t)
                Return Nothing
            End If
            Dim u As Type = If(Nullable.GetUnderlyingType(t), t)
            If u.IsInstanceOfType(value) OrElse u Is GetType(Object) Then Return value
            If u Is GetType(Boolean) Then Return ToBoolean(value)
            If u.IsEnum Then Return [Enum].ToObject(u, Convert.ChangeType(value, [Enum].GetUnderlyingType(u)))
            Return Convert.ChangeType(value, u, Globalization.CultureInfo.CurrentCulture)
        End Function

        Friend Sub DeleteItem(row As GridEXRow)
            If TypeOf row.Item Is UnboundItem Then
                mUnbound.Remove(DirectCast(row.Item, UnboundItem))
            Else
                Dim drv As DataRowView = TryCast(row.Item, DataRowView)
                If drv IsNot Nothing Then
                    drv.Delete()
                ElseIf mList IsNot Nothing AndAlso Not mList.IsFixedSize Then
                    mList.Remove(row.Item)
                    If mItems IsNot Nothing Then mItems.Remove(row.Item)
                End If
            End If
            ApplyView()
        End Sub

        Friend Sub RefreshRow(row As GridEXRow)
            If row.ViewIndex >= 0 AndAlso row.ViewIndex < View.RowCount Then View.InvalidateRow(row.ViewIndex)
        End Sub

        Friend Sub OnRowCheckChanged(row As GridEXRow)
            RefreshRow(row)
            RaiseEvent RowCheckStateChanged(Me, New RowCheckStateChangeEventArgs(row, row.CheckState))
        End Sub

        ''' <summary>The number of rows shown.</summary>
        Public ReadOnly Property RowCount As Integer
            Get
                EnsureView()
                Return mRows.Count
            End Get
        End Property

        ''' <summary>The number of records shown (after the filter).</summary>
        Public ReadOnly Property RecordCount As Integer
            Get
                EnsureView()
                Return mRows.Count
            End Get
        End Property

        ''' <summary>The current row (a record or the new row), Nothing when there is none.</summary>
        Private Function CurrentRecord() As GridEXRow
            Dim c As DataGridViewCell = View.CurrentCell
            If c Is Nothing Then Return Nothing
            Return ShownRow(c.RowIndex)
        End Function

        ''' <summary>The current row (the filter row after Row = -2), or Nothing.</summary>
        Public ReadOnly Property CurrentRow As GridEXRow
            Get
                EnsureView()
                If mOnFilterRow Then Return mFilterRow
                Return CurrentRecord()
            End Get
        End Property

        ''' <summary>The position of the current row; setting it moves to that row (-2: the filter row).</summary>
        Public Property Row As Integer
            Get
                EnsureView()
                If mOnFilterRow Then Return -2
                Dim r As GridEXRow = CurrentRecord()
                Return If(r Is Nothing, -1, r.ViewIndex)
            End Get
            Set(value As Integer)
                If value = -2 Then
                    mOnFilterRow = True
                    Return
                End If
                MoveToIndex(value)
            End Set
        End Property

        Public Property CurrentColumn As GridEXColumn
            Get
                Dim c As DataGridViewCell = View.CurrentCell
                If c Is Nothing OrElse c.ColumnIndex < 0 OrElse c.ColumnIndex >= mShown.Count Then
                    Return If(mShown.Count > 0, mShown(0), Nothing)
                End If
                Return mShown(c.ColumnIndex)
            End Get
            Set(value As GridEXColumn)
                Dim i As Integer = mShown.IndexOf(value)
                Dim r As GridEXRow = CurrentRecord()
                If i >= 0 AndAlso r IsNot Nothing Then View.CurrentCell = View.Rows(r.ViewIndex).Cells(i)
            End Set
        End Property

        Public Property FirstRow As Integer
            Get
                Return Math.Max(View.FirstDisplayedScrollingRowIndex, 0)
            End Get
            Set(value As Integer)
                If value >= 0 AndAlso value < View.RowCount Then View.FirstDisplayedScrollingRowIndex = value
            End Set
        End Property

        Private Sub MoveToIndex(index As Integer, Optional column As Integer = -1)
            EnsureView()
            mOnFilterRow = False
            If index < 0 OrElse index >= ShownCount Then
                If index < 0 Then View.CurrentCell = Nothing
                Return
            End If
            Dim col As Integer = If(column >= 0, column, If(View.CurrentCell IsNot Nothing, View.CurrentCell.ColumnIndex, -1))
            If col < 0 OrElse col >= View.ColumnCount OrElse Not View.Columns(col).Visible Then
                col = -1
                For i As Integer = 0 To View.ColumnCount - 1
                    If View.Columns(i).Visible Then col = i : Exit For
                Next
            End If
            If col < 0 Then Return
            View.CurrentCell = View.Rows(index).Cells(col)
        End Sub

        Public Function GetRow() As GridEXRow
            Return CurrentRow
        End Function

        Public Function GetRow(index As Integer) As GridEXRow
            EnsureView()
            If index = -2 Then Return mFilterRow
            If index < 0 OrElse index >= mRows.Count Then Return Nothing
            Return mRows(index)
        End Function

        ''' <summary>The rows shown, in order.</summary>
        Public Function GetRows() As GridEXRow()
            EnsureView()
            Return mRows.ToArray()
        End Function

        ''' <summary>The record rows shown, in order.</summary>
        Public Function GetDataRows() As GridEXRow()
            EnsureView()
            Return mRows.Where(Function(r) r.RowType = RowType.Record).ToArray()
        End Function

        Public Function GetCheckedRows() As GridEXRow()
            EnsureView()
            Return mRows.Where(Function(r) r.IsChecked).ToArray()
        End Function

        Public Function GetUncheckedRows() As GridEXRow()
            EnsureView()
            Return mRows.Where(Function(r) Not r.IsChecked).ToArray()
        End Function

        Public Sub CheckAllRecords()
            SetAllChecks(True)
        End Sub

        Public Sub UnCheckAllRecords()
            SetAllChecks(False)
        End Sub

        Private Sub SetAllChecks(value As Boolean)
            EnsureView()
            For Each r As GridEXRow In mRows
                If r.IsChecked <> value Then r.IsChecked = value
            Next
            View.Invalidate()
        End Sub

        ''' <summary>The rows that are selected (the current row when none is).</summary>
        Public ReadOnly Property SelectedItems As GridEXRow()
            Get
                Dim l As New List(Of GridEXRow)
                For Each r As DataGridViewRow In View.SelectedRows
                    If r.Index >= 0 AndAlso r.Index < mRows.Count Then l.Add(mRows(r.Index))
                Next
                If l.Count = 0 Then
                    For Each c As DataGridViewCell In View.SelectedCells
                        If c.RowIndex >= 0 AndAlso c.RowIndex < mRows.Count AndAlso Not l.Contains(mRows(c.RowIndex)) Then l.Add(mRows(c.RowIndex))
                    Next
                End If
                l.Sort(Function(a, b) a.ViewIndex.CompareTo(b.ViewIndex))
                Return l.ToArray()
            End Get
        End Property

        Public Function GetValue(column As GridEXColumn) As Object
            Dim typed As Object = Nothing
            If column IsNot Nothing AndAlso column Is mPendingColumn AndAlso mPendingRow Is CurrentRow Then Return mPendingValue
            If Typing(column, typed) Then Return typed
            Return GetItemValue(CurrentRow, column)
        End Function

        Public Function GetValue(key As String) As Object
            Return GetValue(mRoot.Columns(key))
        End Function

        Public Function GetValue(index As Integer) As Object
            Return GetValue(mRoot.Columns(index))
        End Function

        Public Sub SetValue(column As GridEXColumn, value As Object)
            SetItemValue(CurrentRow, column, value, False)
            If Typing(column, Nothing) Then View.EditingControl.Text = column.FormatValue(value)
        End Sub

        Public Sub SetValue(key As String, value As Object)
            SetValue(mRoot.Columns(key), value)
        End Sub

        Public Sub SetValue(index As Integer, value As Object)
            SetValue(mRoot.Columns(index), value)
        End Sub

        ''' <summary>True while the column's current cell is being typed in: its value is the text typed (as the field's
        ''' type where it reads as one), which the cell takes when its edit ends, so that a key handler reads and
        ''' sets what is typed before the cell takes it.</summary>
        Private Function Typing(column As GridEXColumn, ByRef typed As Object) As Boolean
            If column Is Nothing OrElse Not View.IsCurrentCellInEditMode OrElse ShownColumn(View.CurrentCell.ColumnIndex) IsNot column OrElse Not TypeOf View.EditingControl Is TextBox Then Return False
            typed = View.EditingControl.Text
            Dim p As PropertyDescriptor = PropOf(column)
            Try
                If p IsNot Nothing Then typed = ConvertTo(typed, p.PropertyType, False)
            Catch ex As Exception When TypeOf ex Is FormatException OrElse TypeOf ex Is InvalidCastException OrElse TypeOf ex Is OverflowException
            End Try
            Return True
        End Function

        Public Sub MoveFirst()
            MoveToIndex(0)
        End Sub

        Public Sub MoveLast()
            MoveToIndex(mRows.Count - 1)
        End Sub

        Public Sub MoveNext()
            Dim i As Integer = Row
            If i + 1 < mRows.Count Then MoveToIndex(i + 1)
        End Sub

        Public Sub MovePrevious()
            Dim i As Integer = Row
            If i > 0 Then MoveToIndex(i - 1)
        End Sub

        Public Sub MoveTo(row As GridEXRow)
            If row Is Nothing Then Return
            If row.RowType = RowType.FilterRow Then
                mOnFilterRow = True
            Else
                Dim i As Integer = mRows.IndexOf(row)
                If i >= 0 Then MoveToIndex(i)
            End If
        End Sub

        Public Sub MoveTo(index As Integer)
            MoveToIndex(index)
        End Sub

        Public Sub MoveToRowIndex(index As Integer)
            MoveToIndex(index)
        End Sub

        ''' <summary>Moves to the new record row (made when the bound list takes new items), after committing the
        ''' current row; the new row's values are added to the list when it is committed.</summary>
        Public Sub MoveToNewRecord()
            If Not CanAddNew() OrElse Not CommitRow() Then Return
            If mNewRow Is Nothing Then
                mNewRow = New GridEXRow(Me, New UnboundItem, RowType.NewRecord)
                ApplyView()
            End If
            MoveToIndex(mNewRow.ViewIndex)
        End Sub

        ''' <summary>Moves to the next row meeting the condition, from startRow in the direction (1 down, -1 up).</summary>
        Public Function Find(condition As GridEXFilterCondition, startRow As Integer, direction As Integer) As Boolean
            EnsureView()
            If condition Is Nothing OrElse mRows.Count = 0 Then Return False
            Dim stp As Integer = If(direction < 0, -1, 1)
            Dim i As Integer = If(startRow < 0, If(stp > 0, 0, mRows.Count - 1), startRow)
            While i >= 0 AndAlso i < mRows.Count
                If condition.Evaluate(mRows(i)) Then
                    MoveToIndex(i)
                    If i < View.RowCount AndAlso View.RowCount > 0 Then
                        Try
                            If Not View.Rows(i).Displayed Then View.FirstDisplayedScrollingRowIndex = i
                        Catch ex As InvalidOperationException
                        End Try
                    End If
                    Return True
                End If
                i += stp
            End While
            Return False
        End Function

        ''' <summary>The number of rows meeting the condition.</summary>
        Public Function FindAll(condition As GridEXFilterCondition) As Integer
            EnsureView()
            If condition Is Nothing Then Return 0
            Return mRows.Where(Function(r) condition.Evaluate(r)).Count()
        End Function

        Public Function GetTotal(column As GridEXColumn, aggregateFunction As AggregateFunction) As Object
            Return GetTotal(column, aggregateFunction, Nothing)
        End Function

        ''' <summary>The sum, count, average, minimum or maximum of a column over the rows shown that meet the condition.</summary>
        Public Function GetTotal(column As GridEXColumn, aggregateFunction As AggregateFunction, condition As GridEXFilterCondition) As Object
            EnsureView()
            Dim vals As New List(Of Decimal)
            Dim n As Integer = 0
            For Each r As GridEXRow In mRows
                If condition IsNot Nothing AndAlso Not condition.Evaluate(r) Then Continue For
                n += 1
                Dim v As Object = GetItemValue(r, column)
                Dim d As Decimal
                If v IsNot Nothing AndAlso v IsNot DBNull.Value AndAlso Decimal.TryParse(v.ToString(), d) Then vals.Add(d)
            Next
            Select Case aggregateFunction
                Case AggregateFunction.Count : Return n
                Case AggregateFunction.Sum : Return vals.Sum()
                Case AggregateFunction.Average : Return If(vals.Count = 0, 0D, vals.Average())
                Case AggregateFunction.Min : Return If(vals.Count = 0, 0D, vals.Min())
                Case AggregateFunction.Max : Return If(vals.Count = 0, 0D, vals.Max())
            End Select
            Return Nothing
        End Function

        ''' <summary>Ends the edit in progress, commits the row's edit and applies the filter row; False when the edit
        ''' could not be committed.</summary>
        Public Function UpdateData() As Boolean
            If View.IsCurrentCellInEditMode AndAlso Not View.EndEdit() Then Return False
            CommitPendingCell()
            If Not CommitRow() Then Return False
            ApplyView()
            RaiseEvent FilterApplied(Me, EventArgs.Empty)
            Return True
        End Function

        Public Function Update() As Boolean
            Return UpdateData()
        End Function

        ''' <summary>Drops the edit of the current row: a record gets back its values from before the edit, the new row goes.</summary>
        Public Sub CancelCurrentEdit()
            If View.IsCurrentCellInEditMode Then View.CancelEdit()
            Dim r As GridEXRow = CurrentRecord()
            If r Is Nothing OrElse r IsNot mEditRow AndAlso r IsNot mNewRow Then Return
            If r Is mNewRow Then
                mEditRow = Nothing
                mNewRow = Nothing
                ApplyView()
                Return
            End If
            For Each kv As KeyValuePair(Of GridEXColumn, Object) In mOriginals.ToList()
                SetItemValue(r, kv.Key, kv.Value, False)
            Next
            mEditRow = Nothing
        End Sub

        ''' <summary>Deletes the selected rows (the current row when none is selected).</summary>
        Public Sub Delete()
            Dim e As New CancelEventArgs
            RaiseEvent DeletingRecords(Me, e)
            If e.Cancel Then Return
            Dim rows As GridEXRow() = SelectedItems
            If rows.Length = 0 AndAlso CurrentRecord() IsNot Nothing Then rows = {CurrentRecord()}
            mSuspendView += 1
            Try
                For Each r As GridEXRow In rows
                    DeleteItem(r)
                Next
            Finally
                mSuspendView -= 1
            End Try
            ApplyView()
            RaiseEvent RecordsDeleted(Me, EventArgs.Empty)
        End Sub

        Public Sub ExpandRecords()
            SetExpanded(True)
        End Sub

        Public Sub CollapseRecords()
            SetExpanded(False)
        End Sub

        Private Sub SetExpanded(value As Boolean)
            For Each r As GridEXRow In mRowOf.Values
                If r.ParentRow Is Nothing Then r.SetExpandedSilently(value)
            Next
            ApplyView()
        End Sub

        ''' <summary>A click on a row's header opens or closes its child rows.</summary>
        Friend Sub ViewRowHeaderClick(rowIndex As Integer)
            Dim r As GridEXRow = ShownRow(rowIndex)
            If r Is Nothing OrElse Not Hierarchical OrElse r.ParentRow IsNot Nothing OrElse ChildItems(r).Count = 0 Then Return
            r.Expanded = Not r.Expanded
        End Sub

        Friend Sub ViewRowPostPaint(e As DataGridViewRowPostPaintEventArgs)
            Dim r As GridEXRow = ShownRow(e.RowIndex)
            If r Is Nothing OrElse Not Hierarchical OrElse Not View.RowHeadersVisible Then Return
            Dim mark As String = Nothing
            If r.ParentRow IsNot Nothing Then
                mark = "·"
            ElseIf ChildItems(r).Count > 0 Then
                mark = If(r.Expanded, "−", "+")
            End If
            If mark Is Nothing Then Return
            TextRenderer.DrawText(e.Graphics, mark, View.Font, New Rectangle(e.RowBounds.Left, e.RowBounds.Top, View.RowHeadersWidth, e.RowBounds.Height), SystemColors.ControlText, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
        End Sub

        ''' <summary>
        ''' The body is empty in this stub, so the call changes nothing; there are no group rows to
        ''' expand. Janus expands every group row.
        ''' </summary>
        Public Sub ExpandGroups()
        End Sub

        ''' <summary>
        ''' The body is empty in this stub, so the call changes nothing. Janus collapses every group
        ''' row.
        ''' </summary>
        Public Sub CollapseGroups()
        End Sub

        Public Sub AutoSizeColumns()
            View.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.AllCells)
        End Sub

        Friend Sub AutoSizeColumn(c As GridEXColumn)
            Dim i As Integer = mShown.IndexOf(c)
            If i >= 0 Then View.AutoResizeColumn(i, DataGridViewAutoSizeColumnMode.AllCells)
        End Sub
#End Region

#Region "Layout files and settings"
        ''' <summary>Writes the grid's columns and, where it has any, its named layouts (key, layout string,
        ''' which is current) as &lt;GridEXLayoutFile&gt;&lt;Layout Key="" Current=""&gt;...&lt;/Layout&gt;&lt;GridEXLayout&gt;...&lt;/GridEXLayoutFile&gt;.</summary>
        Public Sub SaveLayoutFile(stream As IO.Stream)
            Dim text As String = GridEXLayout.Write(mRoot)
            If Layouts.Count > 0 Then
                Dim file As New System.Xml.Linq.XElement("GridEXLayoutFile")
                For Each l As GridEXLayout In Layouts
                    file.Add(New System.Xml.Linq.XElement("Layout", New System.Xml.Linq.XAttribute("Key", l.Key), New System.Xml.Linq.XAttribute("Current", l Is mCurrentLayout), If(l.LayoutString, "")))
                Next
                file.Add(System.Xml.Linq.XElement.Parse(text))
                text = file.ToString()
            End If
            Dim bytes As Byte() = System.Text.Encoding.UTF8.GetBytes(text)
            stream.Write(bytes, 0, bytes.Length)
        End Sub

        ''' <summary>Reads a file SaveLayoutFile wrote: the named layouts in place of the grid's, the current one
        ''' applied, then the columns as they were saved (a file with none keeps the columns the data gives).</summary>
        Public Sub LoadLayoutFile(stream As IO.Stream)
            Dim text As String
            Using r As New IO.StreamReader(stream, System.Text.Encoding.UTF8, True, 4096, True)
                text = r.ReadToEnd()
            End Using
            Dim file As System.Xml.Linq.XElement = Nothing
            Try
                file = System.Xml.Linq.XElement.Parse(text)
            Catch ex As System.Xml.XmlException
            End Try
            If file IsNot Nothing AndAlso file.Name.LocalName = "GridEXLayoutFile" Then
                Dim columns As System.Xml.Linq.XElement = file.Element("GridEXLayout")
                Layouts.Clear()
                For Each x As System.Xml.Linq.XElement In file.Elements("Layout")
                    Layouts.Add(New GridEXLayout With {.Key = CStr(x.Attribute("Key")), .LayoutString = x.Value, .IsCurrentLayout = CBool(x.Attribute("Current"))})
                Next
                If columns IsNot Nothing AndAlso columns.Descendants("Column").Any() Then ReadColumns(columns.ToString())
            Else
                ReadColumns(text)
            End If
        End Sub

        Private Sub ReadColumns(text As String)
            If GridEXLayout.Read(text, mRoot) Then
                mAutoColumns = False
                mPropOf.Clear()
                Rebind()
            End If
        End Sub

        Private Function SettingsFile() As String
            Dim dir As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "JanusGridSettings")
            Dim key As String = If(String.IsNullOrEmpty(SettingsKey), Name, SettingsKey)
            For Each ch As Char In IO.Path.GetInvalidFileNameChars()
                key = key.Replace(ch, "_"c)
            Next
            Return IO.Path.Combine(dir, key & ".xml")
        End Function

        ''' <summary>Keeps the grid's columns in the user's settings under SettingsKey (or the grid's name).</summary>
        Public Sub SaveComponentSettings()
            Dim f As String = SettingsFile()
            IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(f))
            IO.File.WriteAllText(f, GridEXLayout.Write(mRoot))
        End Sub

        Public Sub LoadComponentSettings()
            Dim f As String = SettingsFile()
            If Not IO.File.Exists(f) Then Return
            If GridEXLayout.Read(IO.File.ReadAllText(f), mRoot) Then
                mAutoColumns = False
                mPropOf.Clear()
                Rebind()
            End If
        End Sub
#End Region

#Region "Shown columns"
        Friend Sub OnColumnChanged(column As GridEXColumn, structural As Boolean)
            If structural OrElse column Is Nothing Then
                mPropOf.Clear()
                RebuildColumns()
                Return
            End If
            Dim i As Integer = mShown.IndexOf(column)
            If i < 0 OrElse i >= View.ColumnCount Then Return
            mSuspendView += 1
            Try
                View.Columns(i).HeaderText = column.Caption
                View.Columns(i).Width = Math.Max(column.Width, 5)
            Finally
                mSuspendView -= 1
            End Try
            View.InvalidateColumn(i)
        End Sub

        Private Function Editable(c As GridEXColumn) As Boolean
            If c.ActAsSelector Then Return True
            If c.EditType = EditType.NoEdit Then Return False
            If mAllowEdit = InheritableBoolean.False Then Return False
            Dim p As PropertyDescriptor = PropOf(c)
            If p IsNot Nothing AndAlso p.IsReadOnly Then Return False
            Return True
        End Function

        ''' <summary>Makes the DataGridView's columns from the root table's visible columns, then (in a hierarchical grid)
        ''' those of the first child table that the root lacks, which its child rows fill.</summary>
        Friend Sub RebuildColumns()
            If mInit OrElse mSuspendView > 0 Then Return
            ' A column made while a row is painted (FormattingRow asks for it) joins the view once the painting ends.
            If mFormatting Then
                BeginInvoke(New MethodInvoker(AddressOf RebuildColumns))
                Return
            End If
            Dim cur As GridEXRow = CurrentRecord()
            ' The current row keeps its current cell's column (a Refetch rebuilds the columns too).
            Dim curColumn As GridEXColumn = If(View.CurrentCell Is Nothing, Nothing, ShownColumn(View.CurrentCell.ColumnIndex))
            mSuspendView += 1
            Try
                If View.IsCurrentCellInEditMode Then View.CancelEdit()
                View.CurrentCell = Nothing
                View.RowCount = 0
                View.Columns.Clear()
                ' Columns are added unfilled and filled once, when all are in.
                View.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None
                mShown.Clear()
                Dim ordered As List(Of GridEXColumn) = mRoot.Columns.Where(Function(c) c.Shown).ToList()
                If Hierarchical AndAlso mRoot.ChildTables.Count > 0 Then ordered.AddRange(mRoot.ChildTables(0).Columns.Where(Function(c) c.Shown AndAlso mRoot.Columns.Find(c.Key) Is Nothing))
                For Each c As GridEXColumn In ordered
                    Dim dc As DataGridViewColumn
                    Select Case c.ColumnType
                        Case ColumnType.CheckBox
                            dc = New DataGridViewCheckBoxColumn()
                        Case ColumnType.Link
                            dc = New DataGridViewLinkColumn() With {.CellTemplate = New DataGridViewLinkCell() With {.TrackVisitedState = False}} ' (Mono's column sets it only in a grid)
                        Case ColumnType.Image
                            dc = New DataGridViewImageColumn() With {.ValuesAreIcons = False}
                            DirectCast(dc, DataGridViewImageColumn).DefaultCellStyle.NullValue = Nothing
                        Case Else
                            If c.ActAsSelector Then
                                dc = New DataGridViewCheckBoxColumn()
                            ElseIf (c.EditType = EditType.Combo OrElse c.EditType = EditType.DropDownList) AndAlso Editable(c) Then
                                dc = New DataGridViewComboBoxColumn() With {.DisplayStyle = DataGridViewComboBoxDisplayStyle.Nothing, .FlatStyle = FlatStyle.Flat}
                            Else
                                dc = New DataGridViewTextBoxColumn()
                            End If
                    End Select
                    dc.Name = c.Key
                    dc.HeaderText = c.Caption
                    dc.Width = Math.Max(c.Width, 5)
                    dc.SortMode = DataGridViewColumnSortMode.Programmatic
                    ' Check boxes are toggled by the grid itself (ViewCellMouseClick), not by the DataGridView.
                    dc.ReadOnly = TypeOf dc Is DataGridViewCheckBoxColumn OrElse Not Editable(c)
                    Select Case c.TextAlignment
                        Case TextAlignment.Center : dc.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        Case TextAlignment.Far : dc.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    End Select
                    Select Case c.HeaderAlignment
                        Case TextAlignment.Center : dc.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        Case TextAlignment.Far : dc.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                    End Select
                    mShown.Add(c)
                    View.Columns.Add(dc)
                Next
                If ColumnAutoResize AndAlso View.ColumnCount > 0 Then
                    View.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
                Else
                    View.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None
                End If
                ShowSortGlyphs()
                BuildFilterBar()
            Finally
                mSuspendView -= 1
            End Try
            ApplyView()
            If cur IsNot Nothing AndAlso ShownRow(cur.ViewIndex) Is cur Then MoveToIndex(cur.ViewIndex, mShown.IndexOf(curColumn))
        End Sub

        ''' <summary>Gives a combo column the texts of its value list or drop-down (and the text shown, so that it is valid).</summary>
        Private Sub SyncComboItems(index As Integer, Optional text As String = Nothing)
            Dim cc As DataGridViewComboBoxColumn = TryCast(View.Columns(index), DataGridViewComboBoxColumn)
            If cc Is Nothing Then Return
            For Each it As GridEXValueListItem In mShown(index).ValueList
                If Not cc.Items.Contains(it.Text) Then cc.Items.Add(it.Text)
            Next
            Dim d As GridEXDropDown = mShown(index).DropDown
            If d IsNot Nothing AndAlso d.Columns.Count > 0 Then
                Dim shown As String = If(d.DisplayMember <> "", d.DisplayMember, d.Columns(0).Key)
                For Each r As GridEXRow In d.GetRows()
                    Dim t As String = Convert.ToString(r.GetValue(shown))
                    If Not cc.Items.Contains(t) Then cc.Items.Add(t)
                Next
            End If
            If text IsNot Nothing AndAlso Not cc.Items.Contains(text) Then cc.Items.Add(text)
        End Sub

        ''' <summary>The button of a cell: the cell's own where its row's formatting set one, else its column's.</summary>
        Private Function CellButtonStyle(rowIndex As Integer, c As GridEXColumn) As ButtonStyle
            Dim r As GridEXRow = ShownRow(rowIndex)
            Dim cell As GridEXCell = If(r Is Nothing, Nothing, r.FindCell(c))
            Return If(cell Is Nothing, c.ButtonStyle, cell.ButtonStyle)
        End Function

        ''' <summary>The bounds, in the view, of the button a cell with an ellipsis or text button (a three-state one is
        ''' shown as a text button) shows when it is the current cell; empty for any other cell.</summary>
        Friend Function CellButtonBounds(rowIndex As Integer, columnIndex As Integer) As Rectangle
            Dim c As GridEXColumn = ShownColumn(columnIndex)
            Dim cur As DataGridViewCell = View.CurrentCell
            If c Is Nothing OrElse cur Is Nothing OrElse cur.RowIndex <> rowIndex OrElse cur.ColumnIndex <> columnIndex Then Return Rectangle.Empty
            Dim style As ButtonStyle = CellButtonStyle(rowIndex, c)
            If style <> ButtonStyle.EllipsisButton AndAlso style <> ButtonStyle.TextButton AndAlso style <> ButtonStyle.ThreeState Then Return Rectangle.Empty
            Dim cell As Rectangle = View.GetCellDisplayRectangle(columnIndex, rowIndex, False)
            Dim w As Integer = If(style <> ButtonStyle.EllipsisButton AndAlso c.ButtonText <> "", TextRenderer.MeasureText(c.ButtonText, View.Font).Width + 6, 18)
            w = Math.Min(w, cell.Width)
            Return New Rectangle(cell.Right - w - 1, cell.Y + 1, w, cell.Height - 3)
        End Function

        Friend Sub ViewCellPainting(e As DataGridViewCellPaintingEventArgs)
            Dim r As GridEXRow = ShownRow(e.RowIndex)
            Dim c As GridEXColumn = ShownColumn(e.ColumnIndex)
            Dim button As Rectangle = CellButtonBounds(e.RowIndex, e.ColumnIndex)
            If Not button.IsEmpty Then
                e.Paint(e.ClipBounds, DataGridViewPaintParts.All)
                Dim shown As Rectangle = View.GetCellDisplayRectangle(e.ColumnIndex, e.RowIndex, False)
                button.Offset(e.CellBounds.X - shown.X, e.CellBounds.Y - shown.Y)
                ControlPaint.DrawButton(e.Graphics, button, ButtonState.Normal)
                TextRenderer.DrawText(e.Graphics, If(CellButtonStyle(e.RowIndex, c) <> ButtonStyle.EllipsisButton AndAlso c.ButtonText <> "", c.ButtonText, "..."), View.Font, button, SystemColors.ControlText, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
                e.Handled = True
                Return
            End If
            If r Is Nothing OrElse c Is Nothing OrElse c.ColumnType = ColumnType.Image OrElse ImageList Is Nothing Then Return
            Dim cell As GridEXCell = r.FindCell(c)
            If cell Is Nothing OrElse cell.ImageIndex < 0 OrElse cell.ImageIndex >= ImageList.Images.Count Then Return
            e.PaintBackground(e.ClipBounds, (e.State And DataGridViewElementStates.Selected) <> 0)
            Dim img As Image = ImageList.Images(cell.ImageIndex)
            Dim y As Integer = e.CellBounds.Top + Math.Max(0, (e.CellBounds.Height - img.Height) \ 2)
            e.Graphics.DrawImage(img, e.CellBounds.Left + 2, y, Math.Min(img.Width, e.CellBounds.Width - 2), Math.Min(img.Height, e.CellBounds.Height))
            Dim textRect As New Rectangle(e.CellBounds.Left + img.Width + 4, e.CellBounds.Top, Math.Max(0, e.CellBounds.Width - img.Width - 6), e.CellBounds.Height)
            Dim fore As Color = If((e.State And DataGridViewElementStates.Selected) <> 0, e.CellStyle.SelectionForeColor, e.CellStyle.ForeColor)
            TextRenderer.DrawText(e.Graphics, If(e.FormattedValue, "").ToString(), e.CellStyle.Font, textRect, fore, TextFormatFlags.VerticalCenter Or TextFormatFlags.Left Or TextFormatFlags.EndEllipsis)
            e.Handled = True
        End Sub

        Private Sub ShowSortGlyphs()
            For i As Integer = 0 To mShown.Count - 1
                Dim k As GridEXSortKey = mRoot.SortKeys.FirstOrDefault(Function(s) s.Column Is mShown(i))
                View.Columns(i).HeaderCell.SortGlyphDirection = If(k Is Nothing, Global.System.Windows.Forms.SortOrder.None,
                    If(k.SortOrder = SortOrder.Descending, Global.System.Windows.Forms.SortOrder.Descending, Global.System.Windows.Forms.SortOrder.Ascending))
            Next
        End Sub
#End Region

#Region "The DataGridView's events"
        Friend Function ShownColumn(index As Integer) As GridEXColumn
            If index < 0 OrElse index >= mShown.Count Then Return Nothing
            Return mShown(index)
        End Function

        Friend Function ShownRow(index As Integer) As GridEXRow
            If mNewRow IsNot Nothing AndAlso index = mRows.Count Then Return mNewRow
            If index < 0 OrElse index >= mRows.Count Then Return Nothing
            Return mRows(index)
        End Function

        ''' <summary>The number of rows the view shows: the records and the new row.</summary>
        Private ReadOnly Property ShownCount As Integer
            Get
                Return mRows.Count + If(mNewRow Is Nothing, 0, 1)
            End Get
        End Property

        Friend Sub ViewCellValueNeeded(e As DataGridViewCellValueEventArgs)
            Dim r As GridEXRow = ShownRow(e.RowIndex)
            Dim c As GridEXColumn = ShownColumn(e.ColumnIndex)
            If r Is Nothing OrElse c Is Nothing Then Return
            Dim v As Object = GetItemValue(r, c)
            Dim cell As GridEXCell = r.FindCell(c)
            Select Case True
                Case c.ColumnType = ColumnType.CheckBox OrElse (c.ActAsSelector AndAlso c.ColumnType <> ColumnType.Image)
                    e.Value = ToBoolean(v)
                Case c.ColumnType = ColumnType.Image
                    If cell IsNot Nothing AndAlso cell.Image IsNot Nothing Then
                        e.Value = cell.Image
                    ElseIf cell IsNot Nothing AndAlso cell.ImageIndex >= 0 AndAlso ImageList IsNot Nothing AndAlso cell.ImageIndex < ImageList.Images.Count Then
                        e.Value = ImageList.Images(cell.ImageIndex)
                    ElseIf TypeOf v Is Image Then
                        e.Value = v
                    ElseIf TypeOf v Is Byte() Then
                        Try
                            e.Value = Image.FromStream(New IO.MemoryStream(DirectCast(v, Byte())))
                        Catch ex As ArgumentException
                            e.Value = Nothing
                        End Try
                    Else
                        e.Value = NoImage ' (Mono's image cell draws a cross for Nothing; the control shows no image)
                    End If
                Case Else
                    e.Value = If(cell IsNot Nothing AndAlso cell.ShownText IsNot Nothing, cell.ShownText, c.FormatValue(v))
                    If TypeOf View.Columns(e.ColumnIndex) Is DataGridViewComboBoxColumn Then SyncComboItems(e.ColumnIndex, CStr(e.Value))
            End Select
        End Sub

        Private Shared ReadOnly NoImage As New Bitmap(1, 1)

        Friend Sub ViewCellValuePushed(e As DataGridViewCellValueEventArgs)
            Dim r As GridEXRow = ShownRow(e.RowIndex)
            Dim c As GridEXColumn = ShownColumn(e.ColumnIndex)
            If r Is Nothing OrElse c Is Nothing Then Return
            Dim v As Object = e.Value
            If c.HasValueList OrElse c.ValueList.Count > 0 Then
                For Each it As GridEXValueListItem In c.ValueList
                    If v IsNot Nothing AndAlso String.Equals(it.Text, v.ToString(), StringComparison.CurrentCultureIgnoreCase) Then v = it.Value : Exit For
                Next
            End If
            Try
                SetItemValue(r, c, v, True)
            Catch ex As Exception When TypeOf ex Is FormatException OrElse TypeOf ex Is InvalidCastException OrElse TypeOf ex Is OverflowException OrElse TypeOf ex Is ArgumentException
                MessageBox.Show(Me, ex.Message, Name, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End Try
        End Sub

        Friend Sub ViewCellBeginEdit(e As DataGridViewCellCancelEventArgs)
            Dim c As GridEXColumn = ShownColumn(e.ColumnIndex)
            Dim r As GridEXRow = ShownRow(e.RowIndex)
            If c Is Nothing OrElse r Is Nothing Then Return
            Dim a As New EditingCellEventArgs(c, GetItemValue(r, c)) With {.Cancel = Not Holds(r, c)}
            If Not a.Cancel Then RaiseEvent EditingCell(Me, a)
            e.Cancel = a.Cancel
            If Not e.Cancel Then SyncComboItems(e.ColumnIndex)
        End Sub

        Friend Sub ViewCellContentClick(e As DataGridViewCellEventArgs)
            Dim c As GridEXColumn = ShownColumn(e.ColumnIndex)
            Dim r As GridEXRow = ShownRow(e.RowIndex)
            If c Is Nothing OrElse r Is Nothing Then Return
            Select Case True
                Case TypeOf View.Columns(e.ColumnIndex) Is DataGridViewLinkColumn
                    ' The click comes inside the mouse-up, before Mono lets go of the pointer it holds (an X grab that
                    ' also takes every other program's clicks), so a link that waits for another program (OpenSpace's
                    ' QuasaZa) would leave that program unclickable; Janus's capture holds no other program.
                    View.Capture = False
                    RaiseEvent LinkClicked(Me, New ColumnActionEventArgs(c))
            End Select
        End Sub

        ''' <summary>A click on the button of the current cell.</summary>
        Friend Sub ViewCellButtonClick(columnIndex As Integer)
            Dim c As GridEXColumn = ShownColumn(columnIndex)
            Dim r As GridEXRow = CurrentRecord()
            If c Is Nothing OrElse r Is Nothing Then Return
            Dim cell As GridEXCell = r.FindCell(c)
            If cell Is Nothing OrElse cell.ButtonEnabled Then RaiseEvent ColumnButtonClick(Me, New ColumnActionEventArgs(c))
        End Sub

        ''' <summary>A click on an editable check box cell turns its value over.</summary>
        Friend Sub ViewCellMouseClick(e As DataGridViewCellMouseEventArgs)
            If e.Button <> MouseButtons.Left Then Return
            ToggleCheckBox(e.RowIndex, e.ColumnIndex)
        End Sub

        Friend Function ToggleCheckBox(rowIndex As Integer, columnIndex As Integer) As Boolean
            Dim c As GridEXColumn = ShownColumn(columnIndex)
            Dim r As GridEXRow = ShownRow(rowIndex)
            If c Is Nothing OrElse r Is Nothing OrElse Not TypeOf View.Columns(columnIndex) Is DataGridViewCheckBoxColumn Then Return False
            If Not Editable(c) OrElse Not Enabled OrElse Not Holds(r, c) Then Return False
            Dim a As New EditingCellEventArgs(c, GetItemValue(r, c))
            ' The selector column is not edited: its box is the row's check state (RowCheckStateChanged).
            If Not c.ActAsSelector Then RaiseEvent EditingCell(Me, a)
            If a.Cancel Then Return False
            SetItemValue(r, c, Not ToBoolean(GetItemValue(r, c)), True)
            Return True
        End Function

        Friend Sub ViewHeaderClick(e As DataGridViewCellMouseEventArgs)
            Dim c As GridEXColumn = ShownColumn(e.ColumnIndex)
            If c Is Nothing OrElse e.Button <> MouseButtons.Left Then Return
            Dim a As New ColumnActionEventArgs(c)
            RaiseEvent ColumnHeaderClick(Me, a)
            If a.Cancel OrElse Not AutomaticSort OrElse Not c.AllowSort Then Return
            Dim k As GridEXSortKey = mRoot.SortKeys.FirstOrDefault(Function(s) s.Column Is c)
            Dim order As SortOrder = If(k IsNot Nothing AndAlso k.SortOrder = SortOrder.Ascending, SortOrder.Descending, SortOrder.Ascending)
            mSuspendView += 1
            Try
                mRoot.SortKeys.Clear()
                mRoot.SortKeys.Add(c, order)
            Finally
                mSuspendView -= 1
            End Try
            ShowSortGlyphs()
            ApplyView()
            RaiseEvent SortKeysChanged(Me, EventArgs.Empty)
        End Sub

        Friend Sub ViewRowPrePaint(e As DataGridViewRowPrePaintEventArgs)
            Dim r As GridEXRow = ShownRow(e.RowIndex)
            If r Is Nothing Then Return
            r.ClearShownTexts()
            mFormatting = True
            Try
                RaiseEvent FormattingRow(Me, New RowLoadEventArgs(r))
            Finally
                mFormatting = False
            End Try
        End Sub

        ''' <summary>True while FormattingRow runs inside the view's painting of a row.</summary>
        Private mFormatting As Boolean

        Friend Sub ViewCellFormatting(e As DataGridViewCellFormattingEventArgs)
            Dim r As GridEXRow = ShownRow(e.RowIndex)
            Dim c As GridEXColumn = ShownColumn(e.ColumnIndex)
            If r Is Nothing OrElse c Is Nothing Then Return
            Dim styles As New List(Of GridEXFormatStyle)
            If AlternatingColors AndAlso (e.RowIndex Mod 2 = 1) Then styles.Add(AlternatingRowFormatStyle)
            styles.Add(c.CellStyle)
            For Each fc As GridEXFormatCondition In mRoot.FormatConditions
                If fc.Column IsNot Nothing AndAlso GridEXFilterCondition.Matches(GetItemValue(r, fc.Column), fc.ConditionOperator, fc.Value1, fc.Value2) Then styles.Add(fc.FormatStyle)
            Next
            If r.ParentRow IsNot Nothing AndAlso e.ColumnIndex = 0 Then e.CellStyle.Padding = New Padding(14, 0, 0, 0)
            If r.RowStyle IsNot Nothing Then styles.Add(r.RowStyle)
            Dim cell As GridEXCell = r.FindCell(c)
            If cell IsNot Nothing AndAlso cell.FormatStyle IsNot Nothing Then styles.Add(cell.FormatStyle)
            For Each s As GridEXFormatStyle In styles
                If Not s.BackColor.IsEmpty Then e.CellStyle.BackColor = s.BackColor
                If Not s.ForeColor.IsEmpty Then e.CellStyle.ForeColor = s.ForeColor
                If s.ChangesFont Then e.CellStyle.Font = s.ApplyFont(If(e.CellStyle.Font, Font))
            Next
        End Sub

        Friend Sub ViewToolTipNeeded(e As DataGridViewCellToolTipTextNeededEventArgs)
            Dim r As GridEXRow = ShownRow(e.RowIndex)
            Dim c As GridEXColumn = ShownColumn(e.ColumnIndex)
            If r Is Nothing OrElse c Is Nothing Then Return
            Dim a As New FetchCellToolTipTextEventArgs(r.Cell(c), r.Cell(c).ToolTipText)
            RaiseEvent FetchCellToolTipText(Me, a)
            If Not String.IsNullOrEmpty(a.ToolTipText) Then e.ToolTipText = a.ToolTipText
        End Sub

        Friend Sub ViewCurrentCellChanged()
            If mSuspendView > 0 Then Return
            mOnFilterRow = False
            RaiseEvent CurrentCellChanged(Me, EventArgs.Empty)
        End Sub

        Friend Sub ViewSelectionChanged()
            If mSuspendView > 0 Then Return
            RaiseEvent SelectionChanged(Me, EventArgs.Empty)
        End Sub

#Region "Filter row"
        Private ReadOnly mFilterBar As Panel
        Private ReadOnly mFilterBoxes As New Dictionary(Of GridEXColumn, TextBox)
        Private mShowingFilter As Boolean

        ''' <summary>Makes a text box over each shown column for the filter row.</summary>
        Private Sub BuildFilterBar()
            mFilterBar.Controls.Clear()
            mFilterBoxes.Clear()
            For Each c As GridEXColumn In mShown
                Dim col As GridEXColumn = c
                Dim tb As New TextBox With {.BorderStyle = Global.System.Windows.Forms.BorderStyle.FixedSingle}
                AddHandler tb.TextChanged, Sub(s, e) FilterBoxChanged(col, tb, False)
                AddHandler tb.Leave, Sub(s, e) FilterBoxChanged(col, tb, True)
                mFilterBar.Controls.Add(tb)
                mFilterBoxes(c) = tb
                ShowFilterValue(c)
            Next
            LayoutFilterBar()
        End Sub

        Private Sub LayoutFilterBar()
            If Not mFilterBar.Visible Then Return
            For i As Integer = 0 To mShown.Count - 1
                Dim tb As TextBox = Nothing
                If Not mFilterBoxes.TryGetValue(mShown(i), tb) OrElse i >= View.ColumnCount Then Continue For
                Dim r As Rectangle = View.GetColumnDisplayRectangle(i, False)
                tb.Visible = r.Width > 0
                If r.Width > 0 Then tb.SetBounds(r.X, 0, r.Width, mFilterBar.Height)
            Next
        End Sub

        Private Sub ShowFilterValue(c As GridEXColumn)
            Dim tb As TextBox = Nothing
            If Not mFilterBoxes.TryGetValue(c, tb) Then Return
            Dim v As Object = Nothing
            mFilterRow.OwnValues.TryGetValue(c, v)
            mShowingFilter = True
            tb.Text = If(v Is Nothing OrElse v Is DBNull.Value, "", v.ToString())
            mShowingFilter = False
        End Sub

        Private Sub FilterBoxChanged(c As GridEXColumn, tb As TextBox, leaving As Boolean)
            If mShowingFilter Then Return
            If leaving <> (FilterRowUpdateMode = FilterRowUpdateMode.WhenCellLeaves) Then
                If Not leaving Then mFilterRow.OwnValues(c) = tb.Text
                Return
            End If
            mFilterRow.OwnValues(c) = tb.Text
            ApplyView()
            RaiseEvent FilterApplied(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub OnResize(e As EventArgs)
            MyBase.OnResize(e)
            LayoutFilterBar()
        End Sub
#End Region

        Friend Sub ViewColumnWidthChanged(e As DataGridViewColumnEventArgs)
            LayoutFilterBar()
            If mSuspendView > 0 Then Return
            Dim c As GridEXColumn = ShownColumn(e.Column.Index)
            If c Is Nothing Then Return
            Dim a As New SizingColumnEventArgs(c, e.Column.Width)
            RaiseEvent SizingColumn(Me, a)
            mSuspendView += 1
            Try
                If a.Cancel Then e.Column.Width = Math.Max(c.Width, 5) Else c.Width = e.Column.Width
            Finally
                mSuspendView -= 1
            End Try
        End Sub

        Friend Sub ViewColumnMoved(e As DataGridViewColumnEventArgs)
            If mSuspendView > 0 Then Return
            Dim c As GridEXColumn = ShownColumn(e.Column.Index)
            If c IsNot Nothing Then RaiseEvent ColumnMoved(Me, New ColumnActionEventArgs(c))
        End Sub

        Friend Sub ViewRowDoubleClick(rowIndex As Integer)
            Dim r As GridEXRow = ShownRow(rowIndex)
            If r IsNot Nothing Then RaiseEvent RowDoubleClick(Me, New RowActionEventArgs(r))
        End Sub

        Friend Sub ViewDeletingRow(e As DataGridViewRowCancelEventArgs)
            e.Cancel = True
            If AllowDelete = InheritableBoolean.True Then Delete()
        End Sub

        Friend Sub RaiseGotFocus(e As EventArgs)
            MyBase.OnGotFocus(e)
        End Sub

        Friend Sub RaiseMouse(kind As Integer, e As MouseEventArgs)
            Dim p As Point = PointToClient(View.PointToScreen(e.Location))
            Dim m As New MouseEventArgs(e.Button, e.Clicks, p.X, p.Y, e.Delta)
            Select Case kind
                Case 0 : OnMouseDown(m)
                Case 1 : OnMouseUp(m)
                Case 2 : OnMouseMove(m)
                Case 3 : OnMouseClick(m)
                Case 4 : OnMouseDoubleClick(m)
            End Select
        End Sub

        Protected Overrides Sub OnGotFocus(e As EventArgs)
            If Not View.Focused Then View.Focus()
            MyBase.OnGotFocus(e)
        End Sub
#End Region

#Region "ISupportInitialize"
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            mInit = True
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            mInit = False
            RebuildColumns()
        End Sub
#End Region

#Region "Value helpers"
        Friend Shared Function ValuesEqual(a As Object, b As Object) As Boolean
            Return CompareValues(a, b) = 0
        End Function

        ''' <summary>Compares two cell values: empty first, numbers and dates by value, text without case.</summary>
        Friend Shared Function CompareValues(a As Object, b As Object) As Integer
            Dim an As Boolean = a Is Nothing OrElse a Is DBNull.Value
            Dim bn As Boolean = b Is Nothing OrElse b Is DBNull.Value
            If an OrElse bn Then Return If(an AndAlso bn, 0, If(an, -1, 1))
            If IsNumber(a) AndAlso IsNumber(b) Then Return Convert.ToDecimal(a).CompareTo(Convert.ToDecimal(b))
            If IsNumber(a) OrElse IsNumber(b) Then
                Dim da, db As Decimal
                If Decimal.TryParse(a.ToString(), da) AndAlso Decimal.TryParse(b.ToString(), db) Then Return da.CompareTo(db)
            End If
            If TypeOf a Is Date OrElse TypeOf b Is Date Then
                Dim x, y As Date
                If Date.TryParse(a.ToString(), x) AndAlso Date.TryParse(b.ToString(), y) Then Return x.CompareTo(y)
            End If
            If TypeOf a Is Boolean OrElse TypeOf b Is Boolean Then
                Return ToBoolean(a).CompareTo(ToBoolean(b))
            End If
            If a.GetType() Is b.GetType() AndAlso TypeOf a Is IComparable AndAlso Not TypeOf a Is String Then
                Return DirectCast(a, IComparable).CompareTo(b)
            End If
            Return String.Compare(a.ToString(), b.ToString(), StringComparison.CurrentCultureIgnoreCase)
        End Function

        Private Shared Function IsNumber(o As Object) As Boolean
            Select Case Type.GetTypeCode(o.GetType())
                Case TypeCode.Byte, TypeCode.SByte, TypeCode.Int16, TypeCode.UInt16, TypeCode.Int32, TypeCode.UInt32,
                     TypeCode.Int64, TypeCode.UInt64, TypeCode.Single, TypeCode.Double, TypeCode.Decimal
                    Return True
            End Select
            Return False
        End Function

        ''' <summary>Compares keys by reference (bound items and DataRows).</summary>
        Private Class IdentityComparer
            Implements IEqualityComparer(Of Object)

            Public Shadows Function Equals(x As Object, y As Object) As Boolean Implements IEqualityComparer(Of Object).Equals
                Return x Is y
            End Function

            Public Shadows Function GetHashCode(obj As Object) As Integer Implements IEqualityComparer(Of Object).GetHashCode
                Return Runtime.CompilerServices.RuntimeHelpers.GetHashCode(obj)
            End Function
        End Class
#End Region

    End Class

    ''' <summary>The DataGridView that shows a GridEX's rows; it passes its events to the grid.</summary>
    Friend Class GridView
        Inherits DataGridView

        Private ReadOnly mGrid As GridEX

        Public Sub New(grid As GridEX)
            mGrid = grid
            Dock = DockStyle.Fill
            VirtualMode = True
            AllowUserToAddRows = False
            AllowUserToDeleteRows = True
            AllowUserToResizeRows = False
            AutoGenerateColumns = False
            RowHeadersWidth = 24
            SelectionMode = DataGridViewSelectionMode.FullRowSelect
            MultiSelect = False
            BackgroundColor = SystemColors.Window
            DoubleBuffered = True
            ShowCellToolTips = True
            ' Its own from the start: Mono's combo cell asks for the view's (its Items), and one first made then rebuilds
            ' the rows, which left a cell being edited or painted in no row.
            BindingContext = New BindingContext()
        End Sub

        ''' <summary>Moving the current cell to another row commits the edit of the row it leaves.</summary>
        Protected Overrides Function SetCurrentCellAddressCore(columnIndex As Integer, rowIndex As Integer, setAnchorCellAddress As Boolean, validateCurrentCell As Boolean, throughMouseClick As Boolean) As Boolean
            If CurrentCell IsNot Nothing AndAlso rowIndex <> CurrentCell.RowIndex AndAlso Not mGrid.ViewLeavingRow() Then
                mMoveRefused = True
                Return False
            End If
            ' The edit ends before the view takes the cell it moves to: the code may rebuild the rows from the edit's
            ' events (a Refetch in UpdatingCell), and the move then lands on that cell of the rebuilt rows.
            If IsCurrentCellInEditMode AndAlso (columnIndex <> CurrentCell.ColumnIndex OrElse rowIndex <> CurrentCell.RowIndex) AndAlso Not EndEdit() Then Return False
            Return MyBase.SetCurrentCellAddressCore(columnIndex, rowIndex, setAnchorCellAddress, validateCurrentCell, throughMouseClick)
        End Function
        Private mMoveRefused As Boolean

        Protected Overrides Sub OnCellValueNeeded(e As DataGridViewCellValueEventArgs)
            mGrid.ViewCellValueNeeded(e)
            MyBase.OnCellValueNeeded(e)
        End Sub

        Protected Overrides Sub OnCellValuePushed(e As DataGridViewCellValueEventArgs)
            mGrid.ViewCellValuePushed(e)
            MyBase.OnCellValuePushed(e)
        End Sub

        Protected Overrides Sub OnCellBeginEdit(e As DataGridViewCellCancelEventArgs)
            mGrid.ViewCellBeginEdit(e)
            MyBase.OnCellBeginEdit(e)
        End Sub

        Protected Overrides Sub OnCellContentClick(e As DataGridViewCellEventArgs)
            MyBase.OnCellContentClick(e)
            mGrid.ViewCellContentClick(e)
        End Sub

        Protected Overrides Sub OnCellMouseClick(e As DataGridViewCellMouseEventArgs)
            MyBase.OnCellMouseClick(e)
            If e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 Then mGrid.ViewCellMouseClick(e)
        End Sub

        Protected Overrides Sub OnColumnHeaderMouseClick(e As DataGridViewCellMouseEventArgs)
            MyBase.OnColumnHeaderMouseClick(e)
            mGrid.ViewHeaderClick(e)
        End Sub

        Protected Overrides Sub OnRowPostPaint(e As DataGridViewRowPostPaintEventArgs)
            MyBase.OnRowPostPaint(e)
            mGrid.ViewRowPostPaint(e)
        End Sub

        Protected Overrides Sub OnRowPrePaint(e As DataGridViewRowPrePaintEventArgs)
            mGrid.ViewRowPrePaint(e)
            MyBase.OnRowPrePaint(e)
        End Sub

        Protected Overrides Sub OnCellPainting(e As DataGridViewCellPaintingEventArgs)
            MyBase.OnCellPainting(e)
            If Not e.Handled Then mGrid.ViewCellPainting(e)
        End Sub

        Protected Overrides Sub OnCellFormatting(e As DataGridViewCellFormattingEventArgs)
            MyBase.OnCellFormatting(e)
            mGrid.ViewCellFormatting(e)
        End Sub

        Protected Overrides Sub OnCellToolTipTextNeeded(e As DataGridViewCellToolTipTextNeededEventArgs)
            MyBase.OnCellToolTipTextNeeded(e)
            mGrid.ViewToolTipNeeded(e)
        End Sub

        Protected Overrides Sub OnCurrentCellChanged(e As EventArgs)
            MyBase.OnCurrentCellChanged(e)
            mGrid.ViewCurrentCellChanged()
        End Sub

        Protected Overrides Sub OnSelectionChanged(e As EventArgs)
            MyBase.OnSelectionChanged(e)
            mGrid.ViewSelectionChanged()
        End Sub

        Protected Overrides Sub OnColumnWidthChanged(e As DataGridViewColumnEventArgs)
            MyBase.OnColumnWidthChanged(e)
            mGrid.ViewColumnWidthChanged(e)
        End Sub

        Protected Overrides Sub OnColumnDisplayIndexChanged(e As DataGridViewColumnEventArgs)
            MyBase.OnColumnDisplayIndexChanged(e)
            mGrid.ViewColumnMoved(e)
        End Sub

        Protected Overrides Sub OnUserDeletingRow(e As DataGridViewRowCancelEventArgs)
            mGrid.ViewDeletingRow(e)
            MyBase.OnUserDeletingRow(e)
        End Sub

        Protected Overrides Sub OnDataError(displayErrorDialogIfNoHandler As Boolean, e As DataGridViewDataErrorEventArgs)
            e.ThrowException = False
        End Sub

        Protected Overrides Sub OnCellDoubleClick(e As DataGridViewCellEventArgs)
            MyBase.OnCellDoubleClick(e)
            If e.RowIndex >= 0 Then mGrid.ViewRowDoubleClick(e.RowIndex)
        End Sub

        Protected Overrides Sub OnClick(e As EventArgs)
            MyBase.OnClick(e)
            mGrid.InvokeOnClick(mGrid, e)
        End Sub

        Protected Overrides Sub OnDoubleClick(e As EventArgs)
            MyBase.OnDoubleClick(e)
            mGrid.RaiseDoubleClick(e)
        End Sub

        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            If e.KeyCode = Keys.Space AndAlso CurrentCell IsNot Nothing AndAlso mGrid.ToggleCheckBox(CurrentCell.RowIndex, CurrentCell.ColumnIndex) Then e.Handled = True
            MyBase.OnKeyDown(e)
            If e.KeyCode <> Keys.Enter Then mGrid.RaiseKey(0, e)
        End Sub

        ''' <summary>Enter (also while a cell is edited, when the view takes it first) is the grid's KeyDown before anything
        ''' else, the cell still being typed in; unless a handler takes it, the cell takes what is typed and the grid
        ''' moves on to the next cell (EnterKeyBehavior NextCell) or down, as the view does.</summary>
        Protected Overrides Function ProcessDataGridViewKey(e As KeyEventArgs) As Boolean
            If e.KeyCode <> Keys.Enter Then Return MyBase.ProcessDataGridViewKey(e)
            mGrid.RaiseKey(0, e)
            If e.Handled OrElse Not EndEdit() Then Return True
            If mGrid.EnterKeyBehavior = EnterKeyBehavior.NextCell Then Return ProcessTabKey(Keys.Tab)
            Return MyBase.ProcessDataGridViewKey(e)
        End Function

        Protected Overrides Sub OnKeyUp(e As KeyEventArgs)
            MyBase.OnKeyUp(e)
            mGrid.RaiseKey(1, e)
        End Sub

        Protected Overrides Sub OnKeyPress(e As KeyPressEventArgs)
            MyBase.OnKeyPress(e)
            mGrid.RaiseKeyPress(e)
        End Sub

        ''' <summary>A cell showing a button keeps it beside its editor.</summary>
        Public Overrides Function BeginEdit(selectAll As Boolean) As Boolean
            If Not MyBase.BeginEdit(selectAll) Then Return False
            Dim button As Rectangle = If(CurrentCell Is Nothing, Rectangle.Empty, mGrid.CellButtonBounds(CurrentCell.RowIndex, CurrentCell.ColumnIndex))
            If Not button.IsEmpty AndAlso EditingControl IsNot Nothing Then EditingControl.Width = Math.Max(button.X - EditingControl.Left, 1)
            Return True
        End Function

        ''' <summary>The column of the cell whose button the left button went down on (-1: none).</summary>
        Private mButtonDown As Integer = -1

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            ' A click gives the view the keyboard, also where Mono left its form's focus on a dialog closed since.
            If Not Focused Then Focus()
            mMoveRefused = False
            mButtonDown = -1
            If e.Button = MouseButtons.Left AndAlso CurrentCell IsNot Nothing AndAlso mGrid.CellButtonBounds(CurrentCell.RowIndex, CurrentCell.ColumnIndex).Contains(e.Location) Then
                ' A press on the current cell's button ends its edit and does not start another.
                If EndEdit() Then mButtonDown = CurrentCell.ColumnIndex
                mGrid.RaiseMouse(0, e)
                Return
            End If
            If e.Button = MouseButtons.Right Then
                Dim h As HitTestInfo = HitTest(e.X, e.Y)
                If h.RowIndex >= 0 AndAlso h.ColumnIndex >= 0 AndAlso Not Rows(h.RowIndex).Selected Then CurrentCell = Rows(h.RowIndex).Cells(h.ColumnIndex)
            End If
            MyBase.OnMouseDown(e)
            ' A left click on a row's header makes it the current row, as a click on one of its cells does (Mono only selects it),
            ' and opens or closes the row's child rows.
            Dim header As HitTestInfo = HitTest(e.X, e.Y)
            If e.Button = MouseButtons.Left AndAlso header.Type = DataGridViewHitTestType.RowHeader AndAlso header.RowIndex >= 0 Then
                If ColumnCount > 0 AndAlso (CurrentCell Is Nothing OrElse CurrentCell.RowIndex <> header.RowIndex) Then CurrentCell = Rows(header.RowIndex).Cells(If(CurrentCell Is Nothing, 0, CurrentCell.ColumnIndex))
                mGrid.ViewRowHeaderClick(header.RowIndex)
            End If
            ' A click that could not leave the current row (its commit was cancelled or rebuilt the rows) selects the current row, not the row clicked.
            If mMoveRefused AndAlso CurrentCell IsNot Nothing Then
                ClearSelection()
                Rows(CurrentCell.RowIndex).Selected = True
            End If
            mGrid.RaiseMouse(0, e)
        End Sub

        Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
            MyBase.OnMouseUp(e)
            mGrid.RaiseMouse(1, e)
            Dim pressed As Integer = mButtonDown
            mButtonDown = -1
            If pressed >= 0 AndAlso CurrentCell IsNot Nothing AndAlso mGrid.CellButtonBounds(CurrentCell.RowIndex, pressed).Contains(e.Location) Then mGrid.ViewCellButtonClick(pressed)
        End Sub

        Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            mGrid.RaiseMouse(2, e)
        End Sub

        Protected Overrides Sub OnMouseClick(e As MouseEventArgs)
            MyBase.OnMouseClick(e)
            mGrid.RaiseMouse(3, e)
        End Sub

        Protected Overrides Sub OnMouseDoubleClick(e As MouseEventArgs)
            MyBase.OnMouseDoubleClick(e)
            mGrid.RaiseMouse(4, e)
        End Sub

        Protected Overrides Sub OnGotFocus(e As EventArgs)
            MyBase.OnGotFocus(e)
            mGrid.RaiseGotFocus(e)
        End Sub
    End Class

    Partial Public Class GridEX
        Friend Sub RaiseDoubleClick(e As EventArgs)
            OnDoubleClick(e)
        End Sub

        Friend Sub RaiseKey(kind As Integer, e As KeyEventArgs)
            If kind = 0 Then OnKeyDown(e) Else OnKeyUp(e)
        End Sub

        Friend Sub RaiseKeyPress(e As KeyPressEventArgs)
            OnKeyPress(e)
        End Sub

        Friend Shadows Sub InvokeOnClick(c As Control, e As EventArgs)
            OnClick(e)
        End Sub
    End Class

    ''' <summary>The drop-downs a grid's columns use, found by key.</summary>
    Public Class GridEXDropDownCollection
        Inherits System.Collections.ObjectModel.Collection(Of GridEXDropDown)

        Default Public Overloads ReadOnly Property Item(key As String) As GridEXDropDown
            Get
                For Each d As GridEXDropDown In Me
                    If String.Equals(d.Key, key, StringComparison.OrdinalIgnoreCase) Then Return d
                Next
                Dim n As New GridEXDropDown With {.Key = key}
                Add(n)
                Return n
            End Get
        End Property
    End Class

    ''' <summary>A drop-down list in grid form (the list of a MultiColumnCombo, or a column's drop-down).</summary>
    Public Class GridEXDropDown
        Inherits GridEX

        Public Sub New()
            MyBase.New()
        End Sub

        Public Property Key As String = ""
        Public Property DisplayMember As String = ""
        Public Property ValueMember As String = ""

        ''' <summary>The columns of the drop-down's table.</summary>
        Public ReadOnly Property Columns As GridEXColumnCollection
            Get
                Return RootTable.Columns
            End Get
        End Property
    End Class

End Namespace
