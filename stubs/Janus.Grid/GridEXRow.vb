' Stand-in for the Janus Windows Forms grid (Janus.Windows.GridEX): a row of a grid and its cells, written from the
' callers in this repository. A record row stands for one item of the bound list (DataRow gives that item: a
' DataRowView for a DataTable/DataView, the object for a list); its cells read and write that item's fields.

Namespace Janus.Windows.GridEX

    Public Class GridEXRow
        Private ReadOnly mGrid As GridEX
        Private ReadOnly mCells As Dictionary(Of GridEXColumn, GridEXCell)
        Private mCheckState As RowCheckState = RowCheckState.Unchecked

        Friend Sub New(grid As GridEX, item As Object, rowType As RowType)
            mGrid = grid
            Me.Item = item
            Me.RowType = rowType
            mCells = New Dictionary(Of GridEXColumn, GridEXCell)
            Cells = New GridEXCellCollection(Me)
        End Sub

        ''' <summary>The bound item (or the unbound row's values) this row stands for.</summary>
        Friend ReadOnly Property Item As Object
        Friend Property ViewIndex As Integer = -1
        ''' <summary>Values of unbound columns (and of every column of the filter row).</summary>
        Friend ReadOnly Property OwnValues As New Dictionary(Of GridEXColumn, Object)

        Public ReadOnly Property GridEX As GridEX
            Get
                Return mGrid
            End Get
        End Property

        ''' <summary>The table of the row: the root table, or the first child table for a child row.</summary>
        Public ReadOnly Property Table As GridEXTable
            Get
                If ParentRow IsNot Nothing AndAlso mGrid.RootTable.ChildTables.Count > 0 Then Return mGrid.RootTable.ChildTables(0)
                Return mGrid.RootTable
            End Get
        End Property

        Friend Property ParentRow As GridEXRow

        Public ReadOnly Property RowType As RowType
        Public ReadOnly Property Cells As GridEXCellCollection
        Public Property RowStyle As GridEXFormatStyle
        Public Property Selected As Boolean
        ''' <summary>Whether the row's child rows are shown.</summary>
        Public Property Expanded As Boolean
            Get
                Return mExpanded
            End Get
            Set(value As Boolean)
                If mExpanded = value Then Return
                mExpanded = value
                mGrid.ApplyView()
            End Set
        End Property
        Private mExpanded As Boolean

        Friend Sub SetExpandedSilently(value As Boolean)
            mExpanded = value
        End Sub
        Public Property Tag As Object

        ''' <summary>The bound item: a DataRowView for a DataTable or DataView, the object itself for a list.</summary>
        Public ReadOnly Property DataRow As Object
            Get
                If TypeOf Item Is UnboundItem Then Return Nothing
                Return Item
            End Get
        End Property

        ''' <summary>The position of the row among the rows the grid shows (-1 for the new and filter rows).</summary>
        Public ReadOnly Property RowIndex As Integer
            Get
                Return ViewIndex
            End Get
        End Property

        Public ReadOnly Property Position As Integer
            Get
                Return ViewIndex
            End Get
        End Property

        ''' <summary>The row above this one in a hierarchy (Nothing for a root row).</summary>
        Public ReadOnly Property Parent As GridEXRow
            Get
                Return ParentRow
            End Get
        End Property

        ''' <summary>The number of child rows (rows of the first child table's relation).</summary>
        Public ReadOnly Property Children As Integer
            Get
                Return mGrid.ChildItems(Me).Count
            End Get
        End Property

        Public Function GetChildRows() As GridEXRow()
            Return mGrid.ChildItems(Me).Cast(Of Object).Select(Function(o) mGrid.ChildRowFor(Me, o)).ToArray()
        End Function

        Public Property CheckState As RowCheckState
            Get
                Return mCheckState
            End Get
            Set(value As RowCheckState)
                If mCheckState = value Then Return
                mCheckState = value
                mGrid.OnRowCheckChanged(Me)
            End Set
        End Property

        Public Property IsChecked As Boolean
            Get
                Return mCheckState = RowCheckState.Checked
            End Get
            Set(value As Boolean)
                CheckState = If(value, RowCheckState.Checked, RowCheckState.Unchecked)
            End Set
        End Property

        Friend Sub SetCheckSilently(value As Boolean)
            mCheckState = If(value, RowCheckState.Checked, RowCheckState.Unchecked)
        End Sub

        Friend Function Cell(column As GridEXColumn) As GridEXCell
            Dim c As GridEXCell = Nothing
            If Not mCells.TryGetValue(column, c) Then
                c = New GridEXCell(Me, column)
                mCells(column) = c
            End If
            Return c
        End Function

        ''' <summary>Drops the texts set on the cells, before the row is formatted again.</summary>
        Friend Sub ClearShownTexts()
            For Each c As GridEXCell In mCells.Values
                c.ShownText = Nothing
            Next
        End Sub

        Friend Function FindCell(column As GridEXColumn) As GridEXCell
            Dim c As GridEXCell = Nothing
            mCells.TryGetValue(column, c)
            Return c
        End Function

        Public Function GetValue(column As GridEXColumn) As Object
            Return mGrid.GetItemValue(Me, column)
        End Function

        Public Function GetValue(key As String) As Object
            Return GetValue(Table.Columns(key))
        End Function

        Public Sub BeginEdit()
            Dim e As IEditableObject = TryCast(Item, IEditableObject)
            If e IsNot Nothing Then e.BeginEdit()
        End Sub

        Public Sub EndEdit()
            Dim e As IEditableObject = TryCast(Item, IEditableObject)
            If e IsNot Nothing Then e.EndEdit()
            mGrid.RefreshRow(Me)
        End Sub

        Public Sub CancelEdit()
            Dim e As IEditableObject = TryCast(Item, IEditableObject)
            If e IsNot Nothing Then e.CancelEdit()
            mGrid.RefreshRow(Me)
        End Sub

        ''' <summary>Deletes the bound item from its list.</summary>
        Public Sub Delete()
            mGrid.DeleteItem(Me)
        End Sub

        Public Overrides Function Equals(obj As Object) As Boolean
            Dim r As GridEXRow = TryCast(obj, GridEXRow)
            If r Is Nothing Then Return False
            Return r.mGrid Is mGrid AndAlso r.Item Is Item AndAlso r.RowType = RowType
        End Function

        Public Overrides Function GetHashCode() As Integer
            Return If(Item Is Nothing, 0, Item.GetHashCode())
        End Function
    End Class

    ''' <summary>The values of one row of an unbound grid (AddItem).</summary>
    Friend Class UnboundItem
    End Class

    Public Class GridEXCellCollection
        Implements IEnumerable

        Private ReadOnly mRow As GridEXRow

        Friend Sub New(row As GridEXRow)
            mRow = row
        End Sub

        Default Public ReadOnly Property Item(key As String) As GridEXCell
            Get
                Return mRow.Cell(mRow.Table.Columns(key))
            End Get
        End Property

        Default Public ReadOnly Property Item(index As Integer) As GridEXCell
            Get
                Return mRow.Cell(mRow.Table.Columns(index))
            End Get
        End Property

        Default Public ReadOnly Property Item(column As GridEXColumn) As GridEXCell
            Get
                Return mRow.Cell(column)
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return mRow.Table.Columns.Count
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return mRow.Table.Columns.Select(Function(c) mRow.Cell(c)).ToList().GetEnumerator()
        End Function
    End Class

    Public Class GridEXCell
        Friend Sub New(row As GridEXRow, column As GridEXColumn)
            Me.Row = row
            Me.Column = column
        End Sub

        Public ReadOnly Property Row As GridEXRow
        Public ReadOnly Property Column As GridEXColumn
        Public Property FormatStyle As GridEXFormatStyle
        Public Property ImageIndex As Integer = -1
        Public Property Image As Image
        ''' <summary>The cell's button: its own where set (as FormattingRow does), else its column's.</summary>
        Public Property ButtonStyle As ButtonStyle
            Get
                Return If(mButtonStyle, Column.ButtonStyle)
            End Get
            Set(value As ButtonStyle)
                mButtonStyle = value
            End Set
        End Property
        Private mButtonStyle As ButtonStyle?
        Public Property ButtonEnabled As Boolean = True
        Public Property CellDisplayType As CellDisplayType = CellDisplayType.Default
        Public Property ToolTipText As String = ""
        Public Property Selectable As Boolean = True
        Public Property Enabled As Boolean = True
        Public Property Tag As Object

        ''' <summary>The cell's value: the bound field of the row's item, or the unbound column's own value.</summary>
        Public Property Value As Object
            Get
                Return Row.GridEX.GetItemValue(Row, Column)
            End Get
            Set(value As Object)
                Row.GridEX.SetItemValue(Row, Column, value, False)
            End Set
        End Property

        ''' <summary>The text the cell shows: set (in FormattingRow) it changes what the cell shows until the row is next formatted, not its value.</summary>
        Public Property Text As String
            Get
                Return If(ShownText, Column.FormatValue(Value))
            End Get
            Set(value As String)
                ShownText = value
            End Set
        End Property
        Friend Property ShownText As String

        Public ReadOnly Property DataChanged As Boolean
            Get
                Dim drv As DataRowView = TryCast(Row.DataRow, DataRowView)
                If drv Is Nothing OrElse Not Column.Bound Then Return False
                Dim r As DataRow = drv.Row
                If r.RowState <> DataRowState.Modified OrElse Not r.Table.Columns.Contains(Column.DataMember) Then Return False
                Return Not Equals(r(Column.DataMember, DataRowVersion.Original), r(Column.DataMember, DataRowVersion.Current))
            End Get
        End Property
    End Class

End Namespace
