' Stand-in for the Janus Windows Forms grid (Janus.Windows.GridEX): the event arguments of the grid events the
' callers in this repository handle.

Namespace Janus.Windows.GridEX

    Public Class RowLoadEventArgs
        Inherits EventArgs

        Public Sub New(row As GridEXRow)
            Me.Row = row
        End Sub

        Public ReadOnly Property Row As GridEXRow
    End Class

    Public Delegate Sub RowLoadEventHandler(sender As Object, e As RowLoadEventArgs)

    Public Class RowActionEventArgs
        Inherits EventArgs

        Public Sub New(row As GridEXRow)
            Me.Row = row
        End Sub

        Public ReadOnly Property Row As GridEXRow
    End Class

    Public Delegate Sub RowActionEventHandler(sender As Object, e As RowActionEventArgs)

    Public Class ColumnActionEventArgs
        Inherits CancelEventArgs

        Public Sub New(column As GridEXColumn)
            Me.Column = column
        End Sub

        Public ReadOnly Property Column As GridEXColumn
    End Class

    Public Delegate Sub ColumnActionEventHandler(sender As Object, e As ColumnActionEventArgs)

    Public Class UpdatingCellEventArgs
        Inherits CancelEventArgs

        Public Sub New(column As GridEXColumn, initialValue As Object, value As Object)
            Me.Column = column
            Me.InitialValue = initialValue
            Me.Value = value
        End Sub

        Public ReadOnly Property Column As GridEXColumn
        Public ReadOnly Property InitialValue As Object
        ''' <summary>The new value; a handler may change it.</summary>
        Public Property Value As Object
    End Class

    Public Delegate Sub UpdatingCellEventHandler(sender As Object, e As UpdatingCellEventArgs)

    Public Class EditingCellEventArgs
        Inherits CancelEventArgs

        Public Sub New(column As GridEXColumn, value As Object)
            Me.Column = column
            Me.Value = value
        End Sub

        Public ReadOnly Property Column As GridEXColumn
        Public Property Value As Object
    End Class

    Public Delegate Sub EditingCellEventHandler(sender As Object, e As EditingCellEventArgs)

    Public Class FetchCellToolTipTextEventArgs
        Inherits EventArgs

        Public Sub New(cell As GridEXCell, toolTipText As String)
            Me.Cell = cell
            Me.ToolTipText = toolTipText
        End Sub

        Public ReadOnly Property Cell As GridEXCell
        Public Property ToolTipText As String

        Public ReadOnly Property Row As GridEXRow
            Get
                Return Cell.Row
            End Get
        End Property

        Public ReadOnly Property Column As GridEXColumn
            Get
                Return Cell.Column
            End Get
        End Property
    End Class

    Public Delegate Sub FetchCellToolTipTextEventHandler(sender As Object, e As FetchCellToolTipTextEventArgs)

    Public Class CurrentCellChangingEventArgs
        Inherits CancelEventArgs

        Public Sub New(row As GridEXRow, column As GridEXColumn)
            Me.Row = row
            Me.Column = column
        End Sub

        Public ReadOnly Property Row As GridEXRow
        Public ReadOnly Property Column As GridEXColumn
    End Class

    Public Delegate Sub CurrentCellChangingEventHandler(sender As Object, e As CurrentCellChangingEventArgs)

    Public Class CreateMultipleValueItemEventArgs
        Inherits EventArgs

        Public Sub New(column As GridEXColumn, value As Object)
            Me.Column = column
            Me.Value = value
        End Sub

        Public ReadOnly Property Column As GridEXColumn
        Public Property Value As Object
    End Class

    Public Delegate Sub CreateMultipleValueItemEventHandler(sender As Object, e As CreateMultipleValueItemEventArgs)

    Public Class SizingColumnEventArgs
        Inherits CancelEventArgs

        Public Sub New(column As GridEXColumn, newWidth As Integer)
            Me.Column = column
            Me.NewWidth = newWidth
        End Sub

        Public ReadOnly Property Column As GridEXColumn
        Public Property NewWidth As Integer
    End Class

    Public Delegate Sub SizingColumnEventHandler(sender As Object, e As SizingColumnEventArgs)

    Public Class GroupsChangedEventArgs
        Inherits EventArgs
    End Class

    Public Delegate Sub GroupsChangedEventHandler(sender As Object, e As GroupsChangedEventArgs)

    Public Class RowCheckStateChangeEventArgs
        Inherits EventArgs

        Public Sub New(row As GridEXRow, checkState As RowCheckState)
            Me.Row = row
            Me.CheckState = checkState
        End Sub

        Public ReadOnly Property Row As GridEXRow
        Public ReadOnly Property CheckState As RowCheckState
    End Class

    Public Delegate Sub RowCheckStateChangeEventHandler(sender As Object, e As RowCheckStateChangeEventArgs)

End Namespace
