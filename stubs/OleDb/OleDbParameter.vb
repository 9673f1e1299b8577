' Stand-in for the Access (Jet 4.0) database engine: System.Data.OleDb.OleDbParameter. Jet binds
' parameters by position, so the name only labels the value.
Imports System.Data.Common

Namespace Global.System.Data.OleDb

    Public NotInheritable Class OleDbParameter
        Inherits DbParameter

        Private m_Value As Object
        Private m_OleDbType As OleDbType = OleDbType.VarWChar
        Private m_TypeSet As Boolean
        Private m_Direction As ParameterDirection = ParameterDirection.Input
        Private m_SourceVersion As DataRowVersion = DataRowVersion.Current

        Public Sub New()
        End Sub

        Public Sub New(ByVal name As String, ByVal value As Object)
            ParameterName = name
            Me.Value = value
        End Sub

        Public Sub New(ByVal name As String, ByVal dataType As OleDbType)
            ParameterName = name
            OleDbType = dataType
        End Sub

        Public Sub New(ByVal name As String, ByVal dataType As OleDbType, ByVal size As Integer)
            Me.New(name, dataType)
            Me.Size = size
        End Sub

        Public Sub New(ByVal name As String, ByVal dataType As OleDbType, ByVal size As Integer, ByVal srcColumn As String)
            Me.New(name, dataType, size)
            SourceColumn = srcColumn
        End Sub

        ''' <summary>The form the typed DataSet designer writes into TableAdapters.</summary>
        Public Sub New(ByVal parameterName As String, ByVal dbType As OleDbType, ByVal size As Integer, ByVal direction As ParameterDirection,
                       ByVal precision As Byte, ByVal scale As Byte, ByVal sourceColumn As String, ByVal sourceVersion As DataRowVersion,
                       ByVal sourceColumnNullMapping As Boolean, ByVal value As Object)
            Me.New(parameterName, dbType, size, sourceColumn)
            Me.Direction = direction
            ' Precision and Scale are not declared in this stub, so these lines set DbParameter's
            ' own properties, which read back 0 and drop the value; the real OleDbParameter keeps
            ' both.
            Me.Precision = precision
            Me.Scale = scale
            Me.SourceVersion = sourceVersion
            Me.SourceColumnNullMapping = sourceColumnNullMapping
            Me.Value = value
        End Sub

        Public Property OleDbType As OleDbType
            Get
                If Not m_TypeSet AndAlso m_Value IsNot Nothing AndAlso Not TypeOf m_Value Is DBNull Then Return JetSql.OleDbTypeOf(m_Value)
                Return m_OleDbType
            End Get
            Set(ByVal value As OleDbType)
                m_OleDbType = value
                m_TypeSet = True
            End Set
        End Property

        ''' <summary>True when the caller named the type, so a value may be converted to it.</summary>
        Friend ReadOnly Property TypeWasSet As Boolean
            Get
                Return m_TypeSet
            End Get
        End Property

        Public Overrides Property DbType As DbType
            Get
                Return JetSql.DbTypeOf(OleDbType)
            End Get
            Set(ByVal value As DbType)
                OleDbType = JetSql.OleDbTypeOf(value)
            End Set
        End Property

        Public Overrides Sub ResetDbType()
            m_TypeSet = False
            m_OleDbType = OleDbType.VarWChar
        End Sub

        Public Overrides Property Direction As ParameterDirection
            Get
                Return m_Direction
            End Get
            Set(ByVal value As ParameterDirection)
                m_Direction = value
            End Set
        End Property

        Public Overrides Property IsNullable As Boolean
        Public Overrides Property ParameterName As String = ""
        Public Overrides Property Size As Integer
        Public Overrides Property SourceColumn As String = ""
        Public Overrides Property SourceColumnNullMapping As Boolean

        Public Overrides Property SourceVersion As DataRowVersion
            Get
                Return m_SourceVersion
            End Get
            Set(ByVal value As DataRowVersion)
                m_SourceVersion = value
            End Set
        End Property

        Public Overrides Property Value As Object
            Get
                Return m_Value
            End Get
            Set(ByVal value As Object)
                m_Value = value
            End Set
        End Property

        Public Overrides Function ToString() As String
            Return ParameterName
        End Function
    End Class

End Namespace
