Imports DAC_DAL
Imports System.Data.Common
''' <summary>
''' One row of the AllowedUser table. RefNo stays 0 until the row has been loaded or inserted.
''' Save uses that to choose between INSERT and UPDATE.
''' </summary>
Public Class clsAllowedUser

#Region "Properties"

    Private m_RefNo As Int64 = 0
    Public ReadOnly Property RefNo() As Int64
        Get
            Return m_RefNo
        End Get
    End Property

    Private m_Code As String = String.Empty
    Public Property Code() As String
        Get
            Return m_Code
        End Get
        Set(ByVal value As String)
            ' Dirty is set only when the value really changes and no load is in progress.
            ' Assigning the same value leaves an unchanged object with nothing to save.
            If m_Code <> value Then
                m_Code = value
                If Not m_Loading Then m_Dirty = True
            End If
        End Set
    End Property

    Private m_AllowedUsers As String = String.Empty
    Public Property AllowedUser() As String
        Get
            Return m_AllowedUsers
        End Get
        Set(ByVal value As String)
            If m_AllowedUsers <> value Then
                m_AllowedUsers = value
                If Not m_Loading Then m_Dirty = True
            End If
        End Set
    End Property

    Private m_AllowedName As String = String.Empty
    Public Property AllowedName() As String
        Get
            Return m_AllowedName
        End Get
        Set(ByVal value As String)
            If m_AllowedName <> value Then
                m_AllowedName = value
                If Not m_Loading Then m_Dirty = True
            End If
        End Set
    End Property


    Private m_Dirty As Boolean = False
    Public ReadOnly Property Dirty() As Boolean
        Get
            Return m_Dirty
        End Get
    End Property

#End Region

    ''' <summary>
    ''' While True, property setters change values without marking the object dirty.
    ''' </summary>
    Private m_Loading As Boolean = False

#Region "Constructors"

    ''' <summary>
    ''' Create an Allowed User object which is not loaded with any data
    ''' </summary>
    Public Sub New()

    End Sub
    ''' <summary>
    ''' Create an Allowed User object with the details from the supplied DataRow
    ''' </summary>
    ''' <param name="pDatarow"></param>
    Public Sub New(ByVal pDatarow As DataRow)
        'Try to create a new Allowed User using the information in the supplied DataRow
        If Not pDatarow Is Nothing Then
            ' RowToClass rethrows any failure, so a row missing one of the four columns raises
            ' here rather than giving an empty object.
            If RowToClass(pDatarow) Then
                'The Class has been created so clear the dirty flag
                m_Dirty = False
            End If
        End If
    End Sub

#End Region

#Region "Load Function"

    ''' <summary>
    ''' Load an object from the database based on the RefNo
    ''' </summary>
    ''' <param name="pRefNo"></param>
    Public Function Load(ByVal pRefNo As Int64) As Boolean
        Dim bOK As Boolean = False
        Dim sSql As New Text.StringBuilder
        Dim params(0) As DbParameter
        Dim dTable As DataTable
        Dim dRow As DataRow

        m_Loading = True
        Try
        'Build the SQL to select the Allowed User
        sSql.Append("SELECT RefNo, [CODE],[AllowedUsers],[AllowedName] FROM AllowedUser WHERE RefNo = @RefNo")
        'Add the parameters
        params(0) = Dac.Parameter("@RefNo", pRefNo)
        'Execute the Select Statement
        dTable = Dac.ExecuteDataTable(sSql.ToString, params)
        ' When no row has this RefNo the fields keep their previous values and False is
        ' returned.
        If dTable.Rows.Count <> 0 Then
            'We have the Allowed User Data
            dRow = dTable.Rows(0)
            If RowToClass(dRow) Then
                m_Dirty = False
                bOK = True
            End If
        End If

        Finally
            m_Loading = False
        End Try
        Return bOK
    End Function

    Private Function RowToClass(ByVal DR As DataRow) As Boolean
        Dim bOK As Boolean = False
        Try
            'Extract the data from the datarow to the class
            m_RefNo = IIf(DR("RefNo").Equals(DBNull.Value), 0, DR("RefNo"))
            m_Code = IIf(DR("Code").Equals(DBNull.Value), String.Empty, DR("Code"))
            m_AllowedUsers = IIf(DR("AllowedUsers").Equals(DBNull.Value), String.Empty, DR("AllowedUsers"))
            m_AllowedName = IIf(DR("AllowedName").Equals(DBNull.Value), String.Empty, DR("AllowedName"))

            bOK = True
        Catch ex As Exception
            'Something went wrong
            bOK = False
            ' Because the exception is rethrown this function never returns False; callers see
            ' True or an exception.
            Throw
        End Try
        Return bOK
    End Function

#End Region

#Region "Save THe Date"
    Public Function Save() As Boolean
        Dim bOK As Boolean = False

        If m_RefNo = 0 Then
            bOK = InsertData()
        Else
            bOK = UpdateData()
        End If

        Return bOK
    End Function

    Private Function InsertData() As Boolean
        Dim bOk As Boolean = False
        Dim strSQL As New System.Text.StringBuilder
        Dim strValues As New System.Text.StringBuilder
        Dim params(2) As DbParameter
        Dim iRefNo As Int64 = 0

        ' A new object with no changes is not inserted; True is still returned and RefNo stays
        ' 0.
        If m_Dirty Then
            'There's something to save
            strSQL.Append("INSERT INTO AllowedUser (")
            strValues.Append(" VALUES(")

            'Code
            strSQL.Append("[CODE], ")
            strValues.Append("@CODE, ")
            ' Empty text is written as NULL rather than as an empty string.
            If String.IsNullOrEmpty(m_Code) Then
                params(0) = Dac.Parameter("@CODE", DBNull.Value)
            Else
                params(0) = Dac.Parameter("@CODE", m_Code)
            End If

            'AllowedUsers
            strSQL.Append("[AllowedUsers], ")
            strValues.Append("@AU, ")
            If String.IsNullOrEmpty(m_AllowedUsers) Then
                params(1) = Dac.Parameter("@AU", DBNull.Value)
            Else
                params(1) = Dac.Parameter("@AU", m_AllowedUsers)
            End If

            strSQL.Append("[AllowedName])")
            strValues.Append("@AN)")
            If String.IsNullOrEmpty(m_AllowedName) Then
                params(2) = Dac.Parameter("@AN", DBNull.Value)
            Else
                params(2) = Dac.Parameter("@AN", m_AllowedName)
            End If

            'Add the Values clause to the main SQL string
            strSQL.Append(strValues.ToString)

            'Now Insert the data into the database
            iRefNo = Dac.ExecNonQueryParam(strSQL.ToString, params)
            ' Only a non-zero result is kept as RefNo and clears Dirty. On zero the object
            ' stays new and dirty, Save returns False, and the next Save tries the insert
            ' again.
            If iRefNo <> 0 Then
                m_RefNo = iRefNo
                m_Dirty = False
                bOk = True
            End If
        Else
            'Nothing Changed so no need to update
            bOk = True
        End If

        Return bOk
    End Function

    Private Function UpdateData() As Boolean
        Dim bOk As Boolean = False
        Dim strSQL As New System.Text.StringBuilder
        ' Parameter order is CODE, AU, AN, then RefNo for the WHERE clause.
        Dim params(3) As DbParameter

        If m_Dirty Then
            'There's something to save
            strSQL.Append("UPDATE AllowedUser SET ")

            'Code
            strSQL.Append("[CODE] = @CODE, ")
            If String.IsNullOrEmpty(m_Code) Then
                params(0) = Dac.Parameter("@CODE", DBNull.Value)
            Else
                params(0) = Dac.Parameter("@CODE", m_Code)
            End If

            'AllowedUsers
            strSQL.Append("[AllowedUsers] = @AU, ")
            If String.IsNullOrEmpty(m_AllowedUsers) Then
                params(1) = Dac.Parameter("@AU", DBNull.Value)
            Else
                params(1) = Dac.Parameter("@AU", m_AllowedUsers)
            End If

            strSQL.Append("[AllowedName] = @AN ")
            If String.IsNullOrEmpty(m_AllowedName) Then
                params(2) = Dac.Parameter("@AN", DBNull.Value)
            Else
                params(2) = Dac.Parameter("@AN", m_AllowedName)
            End If

            'RefNo
            strSQL.Append("WHERE RefNo = @RefNo")
            params(3) = Dac.Parameter("@RefNo", m_RefNo)

            Dac.ExecNonQueryParam(strSQL.ToString, params)
            ' Dirty is cleared and True returned however many rows the statement changed.
            m_Dirty = False
            bOk = True
        Else
            'Nothing Changed so no need to update
            bOk = True
        End If
        Return bOk
    End Function

#End Region


End Class
