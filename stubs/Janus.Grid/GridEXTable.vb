' Stand-in for the Janus Windows Forms grid (Janus.Windows.GridEX): a grid's table (RootTable and child tables), its
' sort keys, groups and filter, written from the callers in this repository.

Namespace Janus.Windows.GridEX

    Public Class GridEXTable
        Private mFilter As GridEXFilterCondition

        Public Sub New()
            Columns = New GridEXColumnCollection(Me)
            SortKeys = New GridEXSortKeyCollection(Me)
            Groups = New GridEXGroupCollection(Me)
            ChildTables = New GridEXTableCollection(Me)
            ColumnSets = New GridEXColumnSetCollection(Me)
        End Sub

        Public ReadOnly Property Columns As GridEXColumnCollection
        Public ReadOnly Property ColumnSets As GridEXColumnSetCollection
        Public ReadOnly Property SortKeys As GridEXSortKeyCollection
        Public ReadOnly Property Groups As GridEXGroupCollection
        Public ReadOnly Property ChildTables As GridEXTableCollection
        Public ReadOnly Property FormatConditions As New List(Of GridEXFormatCondition)

        Public Property Key As String = ""
        Public Property Caption As String = ""
        Public Property DataMember As String = ""
        Public Property TableHeader As InheritableBoolean = InheritableBoolean.Default
        Public Property RowHeaders As InheritableBoolean = InheritableBoolean.Default
        Public Property AllowEdit As InheritableBoolean = InheritableBoolean.Default
        Public Property Tag As Object

        Friend Property ParentTable As GridEXTable
        ''' <summary>True for a child table made from the bound data's relations.</summary>
        Friend Property MadeFromData As Boolean
        ''' <summary>True for a child table read from a layout: its rows hold only the columns it names.</summary>
        Friend Property FromLayout As Boolean
        Friend Property Owner As GridEX

        Public ReadOnly Property GridEX As GridEX
            Get
                Dim t As GridEXTable = Me
                While t.ParentTable IsNot Nothing
                    t = t.ParentTable
                End While
                Return t.Owner
            End Get
        End Property

        ''' <summary>Rows not meeting this condition are hidden (Nothing shows all rows).</summary>
        Public Property FilterCondition As GridEXFilterCondition
            Get
                Return mFilter
            End Get
            Set(value As GridEXFilterCondition)
                mFilter = value
                Dim g As GridEX = GridEX
                If g IsNot Nothing Then g.ApplyView()
            End Set
        End Property

        Public Sub ApplyFilter(condition As GridEXFilterCondition)
            FilterCondition = condition
        End Sub

        Public Sub RemoveFilter()
            FilterCondition = Nothing
        End Sub

        Friend Sub OnColumnsChanged()
            Dim g As GridEX = GridEX
            If g IsNot Nothing AndAlso ParentTable Is Nothing Then g.OnColumnChanged(Nothing, True)
        End Sub

        Friend Sub OnSortChanged()
            Dim g As GridEX = GridEX
            If g IsNot Nothing AndAlso ParentTable Is Nothing Then g.ApplyView()
        End Sub
    End Class

    Public Class GridEXTableCollection
        Inherits System.Collections.ObjectModel.Collection(Of GridEXTable)

        Private ReadOnly mParent As GridEXTable

        Friend Sub New(parent As GridEXTable)
            mParent = parent
        End Sub

        ''' <summary>The child table of this key; one is made when the layout that held it was not kept.</summary>
        Default Public Overloads ReadOnly Property Item(key As String) As GridEXTable
            Get
                For Each t As GridEXTable In Me
                    If String.Equals(t.Key, key, StringComparison.OrdinalIgnoreCase) Then Return t
                Next
                Dim n As New GridEXTable With {.Key = key, .DataMember = key}
                Add(n)
                Return n
            End Get
        End Property

        Protected Overrides Sub InsertItem(index As Integer, item As GridEXTable)
            item.ParentTable = mParent
            MyBase.InsertItem(index, item)
        End Sub
    End Class

    Public Class GridEXSortKey
        Public Sub New()
        End Sub

        Public Sub New(column As GridEXColumn, sortOrder As SortOrder)
            Me.Column = column
            Me.SortOrder = sortOrder
        End Sub

        Public Sub New(column As GridEXColumn)
            Me.New(column, SortOrder.Ascending)
        End Sub

        Public Property Column As GridEXColumn
        Public Property SortOrder As SortOrder = SortOrder.Ascending
    End Class

    Public Class GridEXSortKeyCollection
        Inherits System.Collections.ObjectModel.Collection(Of GridEXSortKey)

        Private ReadOnly mTable As GridEXTable

        Friend Sub New(table As GridEXTable)
            mTable = table
        End Sub

        Public Overloads Function Add(column As GridEXColumn, sortOrder As SortOrder) As GridEXSortKey
            Dim k As New GridEXSortKey(column, sortOrder)
            Add(k)
            Return k
        End Function

        Protected Overrides Sub InsertItem(index As Integer, item As GridEXSortKey)
            MyBase.InsertItem(index, item)
            mTable.OnSortChanged()
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            MyBase.RemoveItem(index)
            mTable.OnSortChanged()
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            mTable.OnSortChanged()
        End Sub
    End Class

    ''' <summary>A grouping by a column; the grid orders its rows by the group columns first.</summary>
    Public Class GridEXGroup
        Public Sub New()
        End Sub

        Public Sub New(column As GridEXColumn)
            Me.Column = column
        End Sub

        Public Sub New(column As GridEXColumn, sortOrder As SortOrder)
            Me.Column = column
            Me.SortOrder = sortOrder
        End Sub

        Public Property Column As GridEXColumn
        Public Property SortOrder As SortOrder = SortOrder.Ascending
    End Class

    Public Class GridEXGroupCollection
        Inherits System.Collections.ObjectModel.Collection(Of GridEXGroup)

        Private ReadOnly mTable As GridEXTable

        Friend Sub New(table As GridEXTable)
            mTable = table
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As GridEXGroup)
            MyBase.InsertItem(index, item)
            mTable.OnSortChanged()
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            MyBase.RemoveItem(index)
            mTable.OnSortChanged()
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            mTable.OnSortChanged()
        End Sub
    End Class

    ''' <summary>A style given to the rows that meet a condition.</summary>
    Public Class GridEXFormatCondition
        Public Sub New()
        End Sub

        Public Sub New(column As GridEXColumn, conditionOperator As ConditionOperator, value1 As Object)
            Me.Column = column
            Me.ConditionOperator = conditionOperator
            Me.Value1 = value1
        End Sub

        Public Property Column As GridEXColumn
        Public Property ConditionOperator As ConditionOperator
        Public Property Value1 As Object
        Public Property Value2 As Object
        Public Property FormatStyle As New GridEXFormatStyle
        Public Property Key As String = ""
    End Class

End Namespace
