Namespace ds_ClientManagerTableAdapters

    ''' <summary>
    ''' The BLL narrows an adapter's Fill/GetData with SetWhereClause (a WHERE condition in the Jet SQL
    ''' of the table's columns) and disposes the adapter after each read; Dispose puts the adapter's own
    ''' select back, so the next Fill/GetData without a clause reads the whole table again.
    ''' </summary>
    Friend Module TableAdapterWhere

        Friend Sub Apply(ByVal command As Global.System.Data.OleDb.OleDbCommand, ByRef selectText As String, ByVal whereClause As String)
            If selectText Is Nothing Then selectText = command.CommandText
            If String.IsNullOrEmpty(whereClause) Then
                command.CommandText = selectText
            Else
                command.CommandText = selectText & " WHERE " & whereClause
            End If
        End Sub

        Friend Sub Reset(ByVal commands() As Global.System.Data.OleDb.OleDbCommand, ByVal selectText As String)
            If commands IsNot Nothing AndAlso selectText IsNot Nothing Then commands(0).CommandText = selectText
        End Sub

    End Module

    Partial Public Class ClientStoreTableAdapter

        Private _selectText As String

        Public Sub SetWhereClause(ByVal whereClause As String)
            TableAdapterWhere.Apply(Me.CommandCollection(0), Me._selectText, whereClause)
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then TableAdapterWhere.Reset(Me._commandCollection, Me._selectText)
            MyBase.Dispose(disposing)
        End Sub

    End Class

    Partial Public Class ContactTableAdapter

        Private _selectText As String

        Public Sub SetWhereClause(ByVal whereClause As String)
            TableAdapterWhere.Apply(Me.CommandCollection(0), Me._selectText, whereClause)
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then TableAdapterWhere.Reset(Me._commandCollection, Me._selectText)
            MyBase.Dispose(disposing)
        End Sub

    End Class

    Partial Public Class CVOfficersTableAdapter

        Private _selectText As String

        Public Sub SetWhereClause(ByVal whereClause As String)
            TableAdapterWhere.Apply(Me.CommandCollection(0), Me._selectText, whereClause)
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then TableAdapterWhere.Reset(Me._commandCollection, Me._selectText)
            MyBase.Dispose(disposing)
        End Sub

    End Class

    Partial Public Class SAILTableAdapter

        Private _selectText As String

        Public Sub SetWhereClause(ByVal whereClause As String)
            TableAdapterWhere.Apply(Me.CommandCollection(0), Me._selectText, whereClause)
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then TableAdapterWhere.Reset(Me._commandCollection, Me._selectText)
            MyBase.Dispose(disposing)
        End Sub

    End Class

    Partial Public Class SYSTEM_INFOTableAdapter

        Private _selectText As String

        Public Sub SetWhereClause(ByVal whereClause As String)
            TableAdapterWhere.Apply(Me.CommandCollection(0), Me._selectText, whereClause)
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then TableAdapterWhere.Reset(Me._commandCollection, Me._selectText)
            MyBase.Dispose(disposing)
        End Sub

    End Class

    Partial Public Class ClientCompanyFieldsTableAdapter

        Private _selectText As String

        Public Sub SetWhereClause(ByVal whereClause As String)
            TableAdapterWhere.Apply(Me.CommandCollection(0), Me._selectText, whereClause)
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then TableAdapterWhere.Reset(Me._commandCollection, Me._selectText)
            MyBase.Dispose(disposing)
        End Sub

    End Class

    Partial Public Class SICTableAdapter

        Private _selectText As String

        Public Sub SetWhereClause(ByVal whereClause As String)
            TableAdapterWhere.Apply(Me.CommandCollection(0), Me._selectText, whereClause)
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then TableAdapterWhere.Reset(Me._commandCollection, Me._selectText)
            MyBase.Dispose(disposing)
        End Sub

    End Class

    Partial Public Class Log_EventsTableAdapter

        Private _selectText As String

        Public Sub SetWhereClause(ByVal whereClause As String)
            TableAdapterWhere.Apply(Me.CommandCollection(0), Me._selectText, whereClause)
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then TableAdapterWhere.Reset(Me._commandCollection, Me._selectText)
            MyBase.Dispose(disposing)
        End Sub

    End Class

    Partial Public Class elog_HeaderTableAdapter

        Private _selectText As String

        Public Sub SetWhereClause(ByVal whereClause As String)
            TableAdapterWhere.Apply(Me.CommandCollection(0), Me._selectText, whereClause)
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then TableAdapterWhere.Reset(Me._commandCollection, Me._selectText)
            MyBase.Dispose(disposing)
        End Sub

    End Class

    Partial Public Class elog_DetailsTableAdapter

        Private _selectText As String

        Public Sub SetWhereClause(ByVal whereClause As String)
            TableAdapterWhere.Apply(Me.CommandCollection(0), Me._selectText, whereClause)
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then TableAdapterWhere.Reset(Me._commandCollection, Me._selectText)
            MyBase.Dispose(disposing)
        End Sub

    End Class

    Partial Public Class elog_ErrorsTableAdapter

        Private _selectText As String

        Public Sub SetWhereClause(ByVal whereClause As String)
            TableAdapterWhere.Apply(Me.CommandCollection(0), Me._selectText, whereClause)
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then TableAdapterWhere.Reset(Me._commandCollection, Me._selectText)
            MyBase.Dispose(disposing)
        End Sub

    End Class

    Partial Public Class elog_RejectionsTableAdapter

        Private _selectText As String

        Public Sub SetWhereClause(ByVal whereClause As String)
            TableAdapterWhere.Apply(Me.CommandCollection(0), Me._selectText, whereClause)
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then TableAdapterWhere.Reset(Me._commandCollection, Me._selectText)
            MyBase.Dispose(disposing)
        End Sub

    End Class

    Partial Public Class CVOfficerTypesTableAdapter

        Private _selectText As String

        Public Sub SetWhereClause(ByVal whereClause As String)
            TableAdapterWhere.Apply(Me.CommandCollection(0), Me._selectText, whereClause)
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then TableAdapterWhere.Reset(Me._commandCollection, Me._selectText)
            MyBase.Dispose(disposing)
        End Sub

    End Class

    Partial Public Class CVCompanyAddressesTableAdapter

        Private _selectText As String

        Public Sub SetWhereClause(ByVal whereClause As String)
            TableAdapterWhere.Apply(Me.CommandCollection(0), Me._selectText, whereClause)
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then TableAdapterWhere.Reset(Me._commandCollection, Me._selectText)
            MyBase.Dispose(disposing)
        End Sub

    End Class

End Namespace
