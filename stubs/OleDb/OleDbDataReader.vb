' Stand-in for the Access (Jet 4.0) database engine: System.Data.OleDb.OleDbDataReader. It holds the
' rows of one result, with the .NET types Jet gives for each column (JetSql.ClrType).
Imports System.Data.Common
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public NotInheritable Class OleDbDataReader
        Inherits DbDataReader

        Private m_Names As String() = {}
        Private m_Types As Type() = {}
        Private ReadOnly m_Rows As New List(Of Object())
        Private ReadOnly m_RecordsAffected As Integer
        Private m_Index As Integer = -1
        Private m_Closed As Boolean
        Private m_Closer As Action

        Friend Sub New(ByVal recordsAffected As Integer, ByVal closer As Action)
            m_RecordsAffected = recordsAffected
            m_Closer = closer
        End Sub

        Friend Shared Function Buffer(ByVal r As SqliteDataReader, ByVal closer As Action, Optional ByVal expressionType As Func(Of String, Type) = Nothing) As OleDbDataReader
            Dim reader As OleDbDataReader
            Do
                If r.FieldCount > 0 OrElse Not r.NextResult() Then Exit Do
            Loop
            Dim n As Integer = r.FieldCount
            Dim decl(n - 1) As String
            Dim names(n - 1) As String
            Dim raw As New List(Of Object())
            For i As Integer = 0 To n - 1
                names(i) = r.GetName(i)
                decl(i) = r.GetDataTypeName(i)
            Next
            While n > 0 AndAlso r.Read()
                Dim row(n - 1) As Object
                For i As Integer = 0 To n - 1
                    Try
                        row(i) = r.GetValue(i)
                    Catch ex As Exception When TypeOf ex Is FormatException OrElse TypeOf ex Is InvalidCastException
                        row(i) = RawValue(r, i)
                    End Try
                Next
                raw.Add(row)
            End While
            reader = New OleDbDataReader(r.RecordsAffected, closer)
            reader.m_Names = names
            ReDim reader.m_Types(n - 1)
            For i As Integer = 0 To n - 1
                Dim t As Type = JetSql.ClrType(decl(i))
                If t Is Nothing Then t = JetSql.InferType(raw, i)
                If t Is Nothing AndAlso expressionType IsNot Nothing Then t = expressionType(names(i))
                If t Is Nothing Then t = GetType(String)
                reader.m_Types(i) = t
                For Each row As Object() In raw
                    row(i) = JetSql.ToJet(row(i), t)
                Next
            Next
            reader.m_Rows.AddRange(raw)
            Return reader
        End Function

        ''' <summary>A value SQLite could not read as its declared type (a date kept as other text or
        ''' as a number): as it is stored, for JetSql.ToJet to read.</summary>
        Private Shared Function RawValue(ByVal r As SqliteDataReader, ByVal i As Integer) As Object
            Try
                Return r.GetString(i)
            Catch ex As InvalidCastException
            End Try
            Try
                Return r.GetDouble(i)
            Catch ex As InvalidCastException
                Return DBNull.Value
            End Try
        End Function

        Public Overrides ReadOnly Property Depth As Integer
            Get
                Return 0
            End Get
        End Property

        Public Overrides ReadOnly Property FieldCount As Integer
            Get
                Return m_Names.Length
            End Get
        End Property

        Public Overrides ReadOnly Property HasRows As Boolean
            Get
                Return m_Rows.Count > 0
            End Get
        End Property

        Public Overrides ReadOnly Property IsClosed As Boolean
            Get
                Return m_Closed
            End Get
        End Property

        Public Overrides ReadOnly Property RecordsAffected As Integer
            Get
                Return m_RecordsAffected
            End Get
        End Property

        Default Public Overrides ReadOnly Property Item(ByVal ordinal As Integer) As Object
            Get
                Return GetValue(ordinal)
            End Get
        End Property

        Default Public Overrides ReadOnly Property Item(ByVal name As String) As Object
            Get
                Return GetValue(GetOrdinal(name))
            End Get
        End Property

        Public Overrides Function Read() As Boolean
            If m_Closed Then Throw New InvalidOperationException("Invalid attempt to call Read when reader is closed.")
            If m_Index < m_Rows.Count Then m_Index += 1
            Return m_Index < m_Rows.Count
        End Function

        Public Overrides Function NextResult() As Boolean
            m_Index = m_Rows.Count
            Return False
        End Function

        Public Overrides Sub Close()
            If m_Closed Then Return
            m_Closed = True
            If m_Closer IsNot Nothing Then m_Closer()
            m_Closer = Nothing
        End Sub

        Public Overrides Function GetValue(ByVal ordinal As Integer) As Object
            If m_Index < 0 OrElse m_Index >= m_Rows.Count Then Throw New InvalidOperationException("No data exists for the row/column.")
            Return m_Rows(m_Index)(ordinal)
        End Function

        Public Overrides Function GetValues(ByVal values As Object()) As Integer
            Dim n As Integer = Math.Min(values.Length, FieldCount)
            For i As Integer = 0 To n - 1
                values(i) = GetValue(i)
            Next
            Return n
        End Function

        Public Overrides Function IsDBNull(ByVal ordinal As Integer) As Boolean
            Return TypeOf GetValue(ordinal) Is DBNull
        End Function

        Public Overrides Function GetName(ByVal ordinal As Integer) As String
            Return m_Names(ordinal)
        End Function

        Public Overrides Function GetOrdinal(ByVal name As String) As Integer
            For i As Integer = 0 To m_Names.Length - 1
                If String.Equals(m_Names(i), name, StringComparison.OrdinalIgnoreCase) Then Return i
            Next
            Throw New IndexOutOfRangeException(name)
        End Function

        Public Overrides Function GetFieldType(ByVal ordinal As Integer) As Type
            Return m_Types(ordinal)
        End Function

        Public Overrides Function GetDataTypeName(ByVal ordinal As Integer) As String
            Return "DBTYPE_" & JetSql.OleDbTypeOf(m_Types(ordinal)).ToString().ToUpperInvariant()
        End Function

        ''' <summary>
        ''' GetBoolean and the getters below that use CByte, CDate, CDec, CDbl, CSng, CShort, CInt
        ''' or CLng convert a value of another type (an Integer read by GetDouble, text read by
        ''' GetDateTime), while the real reader throws InvalidCastException when the column's type
        ''' differs from the one asked for.
        ''' </summary>
        Public Overrides Function GetBoolean(ByVal ordinal As Integer) As Boolean
            Return CBool(GetValue(ordinal))
        End Function

        Public Overrides Function GetByte(ByVal ordinal As Integer) As Byte
            Return CByte(GetValue(ordinal))
        End Function

        Public Overrides Function GetBytes(ByVal ordinal As Integer, ByVal dataOffset As Long, ByVal buffer As Byte(), ByVal bufferOffset As Integer, ByVal length As Integer) As Long
            Dim b As Byte() = DirectCast(GetValue(ordinal), Byte())
            If buffer Is Nothing Then Return b.Length
            Dim n As Integer = CInt(Math.Max(0, Math.Min(length, b.Length - dataOffset)))
            Array.Copy(b, dataOffset, buffer, bufferOffset, n)
            Return n
        End Function

        Public Overrides Function GetChar(ByVal ordinal As Integer) As Char
            Return CStr(GetValue(ordinal))(0)
        End Function

        Public Overrides Function GetChars(ByVal ordinal As Integer, ByVal dataOffset As Long, ByVal buffer As Char(), ByVal bufferOffset As Integer, ByVal length As Integer) As Long
            Dim s As String = CStr(GetValue(ordinal))
            If buffer Is Nothing Then Return s.Length
            Dim n As Integer = CInt(Math.Max(0, Math.Min(length, s.Length - dataOffset)))
            s.CopyTo(CInt(dataOffset), buffer, bufferOffset, n)
            Return n
        End Function

        Public Overrides Function GetDateTime(ByVal ordinal As Integer) As Date
            Return CDate(GetValue(ordinal))
        End Function

        Public Overrides Function GetDecimal(ByVal ordinal As Integer) As Decimal
            Return CDec(GetValue(ordinal))
        End Function

        Public Overrides Function GetDouble(ByVal ordinal As Integer) As Double
            Return CDbl(GetValue(ordinal))
        End Function

        Public Overrides Function GetFloat(ByVal ordinal As Integer) As Single
            Return CSng(GetValue(ordinal))
        End Function

        Public Overrides Function GetGuid(ByVal ordinal As Integer) As Guid
            Return DirectCast(GetValue(ordinal), Guid)
        End Function

        Public Overrides Function GetInt16(ByVal ordinal As Integer) As Short
            Return CShort(GetValue(ordinal))
        End Function

        Public Overrides Function GetInt32(ByVal ordinal As Integer) As Integer
            Return CInt(GetValue(ordinal))
        End Function

        Public Overrides Function GetInt64(ByVal ordinal As Integer) As Long
            Return CLng(GetValue(ordinal))
        End Function

        Public Overrides Function GetString(ByVal ordinal As Integer) As String
            Return DirectCast(GetValue(ordinal), String)
        End Function

        Public Overrides Function GetEnumerator() As IEnumerator
            Return New DbEnumerator(Me)
        End Function

        ''' <summary>What DataTable.Load and DbDataAdapter.Fill read to build their columns. Like Jet
        ''' without KeyInfo it names no key, and every column may hold Null.</summary>
        Public Overrides Function GetSchemaTable() As DataTable
            Dim dt As New DataTable("SchemaTable")
            dt.Columns.Add("ColumnName", GetType(String))
            dt.Columns.Add("ColumnOrdinal", GetType(Integer))
            dt.Columns.Add("ColumnSize", GetType(Integer))
            dt.Columns.Add("NumericPrecision", GetType(Short))
            dt.Columns.Add("NumericScale", GetType(Short))
            dt.Columns.Add("DataType", GetType(Type))
            dt.Columns.Add("ProviderType", GetType(Integer))
            dt.Columns.Add("IsLong", GetType(Boolean))
            dt.Columns.Add("AllowDBNull", GetType(Boolean))
            dt.Columns.Add("IsReadOnly", GetType(Boolean))
            dt.Columns.Add("IsRowVersion", GetType(Boolean))
            dt.Columns.Add("IsUnique", GetType(Boolean))
            dt.Columns.Add("IsKey", GetType(Boolean))
            dt.Columns.Add("IsAutoIncrement", GetType(Boolean))
            dt.Columns.Add("BaseSchemaName", GetType(String))
            dt.Columns.Add("BaseCatalogName", GetType(String))
            dt.Columns.Add("BaseTableName", GetType(String))
            dt.Columns.Add("BaseColumnName", GetType(String))
            For i As Integer = 0 To FieldCount - 1
                ' Every String column reports the 536870910 size that Jet gives Memo columns, and
                ' IsLong stays False for all columns; the real reader gives a Text column its
                ' declared size and marks Memo and OLE Object columns as IsLong.
                dt.Rows.Add(m_Names(i), i, If(m_Types(i) Is GetType(String), 536870910, -1), DBNull.Value, DBNull.Value, m_Types(i),
                            CInt(JetSql.OleDbTypeOf(m_Types(i))), False, True, False, False, False, False, False,
                            DBNull.Value, DBNull.Value, DBNull.Value, m_Names(i))
            Next
            Return dt
        End Function
    End Class

End Namespace
