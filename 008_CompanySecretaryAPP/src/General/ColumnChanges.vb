' Records a single column edit as a column name with its value before and after; it holds data
' only, with no logic beyond its property accessors.
Namespace General

    Public Class ColumnChanges

        Private _ColumName As String = "Unknown"
        Public Property ColumName() As String
            Get
                Return _ColumName
            End Get
            Set(ByVal Value As String)
                _ColumName = Value
            End Set
        End Property

        ''' <summary>
        ''' Both values are typed Object so a column of any type fits, and each stays Nothing until
        ''' it is set.
        ''' </summary>
        Private _OrigValue As Object = Nothing
        Public Property OrigValue() As Object
            Get
                Return _OrigValue
            End Get
            Set(ByVal Value As Object)
                _OrigValue = Value
            End Set
        End Property

        Private _NewValue As Object = Nothing
        Public Property NewValue() As Object
            Get
                Return _NewValue
            End Get
            Set(ByVal Value As Object)
                _NewValue = Value
            End Set
        End Property

    End Class

End Namespace
