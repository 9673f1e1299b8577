' Stand-in for the Access (Jet 4.0) database engine: System.Data.OleDb.OleDbParameterCollection.
' It keeps any DbParameter, in the order added, which is the order Jet binds them in.
Imports System.Data.Common

Namespace Global.System.Data.OleDb

    Public NotInheritable Class OleDbParameterCollection
        Inherits DbParameterCollection

        Private ReadOnly m_Items As New List(Of DbParameter)

        Friend Sub New()
        End Sub

        Friend ReadOnly Property Items As List(Of DbParameter)
            Get
                Return m_Items
            End Get
        End Property

        Default Public Shadows Property Item(ByVal index As Integer) As OleDbParameter
            Get
                Return DirectCast(m_Items(index), OleDbParameter)
            End Get
            Set(ByVal value As OleDbParameter)
                m_Items(index) = value
            End Set
        End Property

        Default Public Shadows Property Item(ByVal parameterName As String) As OleDbParameter
            Get
                Return DirectCast(GetParameter(parameterName), OleDbParameter)
            End Get
            Set(ByVal value As OleDbParameter)
                SetParameter(parameterName, value)
            End Set
        End Property

        ''' <summary>
        ''' No checks here: the real collection throws on Nothing or on a parameter already held by
        ''' another collection, while this stub just lists it.
        ''' </summary>
        Public Overloads Function Add(ByVal value As OleDbParameter) As OleDbParameter
            m_Items.Add(value)
            Return value
        End Function

        Public Overloads Function Add(ByVal parameterName As String, ByVal oleDbType As OleDbType) As OleDbParameter
            Return Add(New OleDbParameter(parameterName, oleDbType))
        End Function

        Public Overloads Function Add(ByVal parameterName As String, ByVal oleDbType As OleDbType, ByVal size As Integer) As OleDbParameter
            Return Add(New OleDbParameter(parameterName, oleDbType, size))
        End Function

        Public Overloads Function Add(ByVal parameterName As String, ByVal oleDbType As OleDbType, ByVal size As Integer, ByVal sourceColumn As String) As OleDbParameter
            Return Add(New OleDbParameter(parameterName, oleDbType, size, sourceColumn))
        End Function

        Public Function AddWithValue(ByVal parameterName As String, ByVal value As Object) As OleDbParameter
            Return Add(New OleDbParameter(parameterName, value))
        End Function

        ''' <summary>
        ''' The real collection throws on anything but an OleDbParameter; here any DbParameter is
        ''' kept, and the typed Item getters then fail on its cast.
        ''' </summary>
        Public Overloads Overrides Function Add(ByVal value As Object) As Integer
            m_Items.Add(DirectCast(value, DbParameter))
            Return m_Items.Count - 1
        End Function

        Public Overrides Sub AddRange(ByVal values As Array)
            For Each v As Object In values
                Add(v)
            Next
        End Sub

        Public Overrides Sub Clear()
            m_Items.Clear()
        End Sub

        Public Overloads Overrides Function Contains(ByVal value As Object) As Boolean
            Return m_Items.Contains(TryCast(value, DbParameter))
        End Function

        Public Overloads Overrides Function Contains(ByVal value As String) As Boolean
            Return IndexOf(value) >= 0
        End Function

        Public Overrides Sub CopyTo(ByVal array As Array, ByVal index As Integer)
            DirectCast(m_Items, ICollection).CopyTo(array, index)
        End Sub

        Public Overrides ReadOnly Property Count As Integer
            Get
                Return m_Items.Count
            End Get
        End Property

        Public Overrides Function GetEnumerator() As IEnumerator
            Return m_Items.GetEnumerator()
        End Function

        Protected Overloads Overrides Function GetParameter(ByVal index As Integer) As DbParameter
            Return m_Items(index)
        End Function

        Protected Overloads Overrides Function GetParameter(ByVal parameterName As String) As DbParameter
            Dim i As Integer = IndexOf(parameterName)
            If i < 0 Then Throw New IndexOutOfRangeException("An OleDbParameter with ParameterName '" & parameterName & "' is not contained by this OleDbParameterCollection.")
            Return m_Items(i)
        End Function

        Public Overloads Overrides Function IndexOf(ByVal value As Object) As Integer
            Return m_Items.IndexOf(TryCast(value, DbParameter))
        End Function

        Public Overloads Overrides Function IndexOf(ByVal parameterName As String) As Integer
            For i As Integer = 0 To m_Items.Count - 1
                If String.Equals(m_Items(i).ParameterName, parameterName, StringComparison.OrdinalIgnoreCase) Then Return i
            Next
            Return -1
        End Function

        Public Overrides Sub Insert(ByVal index As Integer, ByVal value As Object)
            m_Items.Insert(index, DirectCast(value, DbParameter))
        End Sub

        Public Overrides Sub Remove(ByVal value As Object)
            ' The real collection throws ArgumentException for a parameter it does not hold; here
            ' List.Remove returns False and nothing happens.
            m_Items.Remove(DirectCast(value, DbParameter))
        End Sub

        Public Overloads Overrides Sub RemoveAt(ByVal index As Integer)
            m_Items.RemoveAt(index)
        End Sub

        Public Overloads Overrides Sub RemoveAt(ByVal parameterName As String)
            ' An unknown name gives -1 here, so List throws ArgumentOutOfRangeException; the real
            ' collection throws IndexOutOfRangeException naming the parameter.
            m_Items.RemoveAt(IndexOf(parameterName))
        End Sub

        Protected Overloads Overrides Sub SetParameter(ByVal index As Integer, ByVal value As DbParameter)
            m_Items(index) = value
        End Sub

        Protected Overloads Overrides Sub SetParameter(ByVal parameterName As String, ByVal value As DbParameter)
            m_Items(IndexOf(parameterName)) = value
        End Sub

        Public Overrides ReadOnly Property SyncRoot As Object
            Get
                Return m_Items
            End Get
        End Property
    End Class

End Namespace
