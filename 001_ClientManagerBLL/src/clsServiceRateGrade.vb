' Loads one JobRateGrade row into an object, tracks whether its editable fields have changed, and
' writes it back with parameterised SQL. A DataRow passed to the constructor, or the first row of
' a query result, fills the fields through RowToClass. Property setters raise the Dirty flag only
' when a value actually changes and no load is in progress. Save picks InsertData when RefNo is
' zero and UpdateData otherwise, and both clear Dirty after a successful write. Errors from the
' data layer are rethrown to the caller instead of being returned as False.
Imports DAC_DAL.Dac
Imports System.Data.Common

Public Class clsServiceRateGrade

#Region "Private Variables"
    ''' <summary>
    ''' Zero means the row has no stored identity yet, and Save relies on this to choose between
    ''' insert and update.
    ''' </summary>
    Private m_RefNo As Long = 0
    Private m_RateGradeID As Long = 0
    Private m_ServiceRefno As Long = 0
    Private m_Name As String = String.Empty
    Private m_GradeID As Long = 0
    ''' <summary>
    ''' Set only while Load runs, so that filling fields during a read does not count as a user
    ''' edit.
    ''' </summary>
    Private m_Loading As Boolean = False
    Private m_Dirty As Boolean = False
#End Region

#Region "Public Properties"
    Public ReadOnly Property RefNo As Long
        Get
            Return m_RefNo
        End Get
    End Property
    Public ReadOnly Property RateGradeID As Long
        Get
            Return m_RateGradeID
        End Get

    End Property

    Public Property ServiceRefNo As Long
        Get
            Return m_ServiceRefno
        End Get
        Set(value As Long)
            ' Assigning the value already held changes nothing, so setting 5 when the value is
            ' already 5 leaves Dirty as it was.
            If m_ServiceRefno <> value Then
                m_ServiceRefno = value
                If Not m_Loading Then m_Dirty = True
            End If
        End Set
    End Property

    Public Property Name As String
        Get
            Return m_Name
        End Get
        Set(value As String)
            If Not m_Name = value Then
                m_Name = value
                If Not m_Loading Then m_Dirty = True
            End If
        End Set
    End Property

    Public Property GradeID As Long
        Get
            Return m_GradeID
        End Get
        Set(value As Long)
            If Not m_GradeID = value Then
                m_GradeID = value
                If Not m_Loading Then m_Dirty = True
            End If
        End Set
    End Property

    Public ReadOnly Property Dirty As Boolean
        Get
            Return m_Dirty
        End Get
    End Property

#End Region

#Region "Constructors"
    Public Sub New()

    End Sub
    ''' <summary>
    ''' A Nothing row leaves every field at its default, including RefNo 0, so a later Save inserts
    ''' a new row.
    ''' </summary>
    Public Sub New(pDataRow As DataRow)
        If pDataRow IsNot Nothing Then
            If RowToClass(pDataRow) Then
                m_Dirty = False
            End If
        End If
    End Sub
#End Region

#Region "Private Methods"
    Private Function RowToClass(DR As DataRow) As Boolean
        Dim bOutcome As Boolean = False

        Try
            ' Each column is read only when it is present, so a partial row leaves the missing
            ' fields at their defaults and does not raise an error.
            If DR.Table.Columns.Contains("ref_no") Then m_RefNo = NzLong(DR("Ref_No"), 0)
            ' Ids pass through NzDouble and then CLng, and CLng rounds to the nearest even value
            ' at .5, so 4.5 becomes 4 and 5.5 becomes 6.
            If DR.Table.Columns.Contains("job_rate_grade_id") Then m_RateGradeID = CLng(NzDouble(DR("job_rate_grade_id"), 0))
            If DR.Table.Columns.Contains("job_id") Then m_ServiceRefno = CLng(NzDouble(DR("job_id"), 0))
            If DR.Table.Columns.Contains("rate_name") Then m_Name = NzString(DR("rate_name"), "")
            If DR.Table.Columns.Contains("grade_id") Then m_GradeID = CLng(NzDouble(DR("grade_id"), 0))

            bOutcome = True
        Catch ex As Exception
            bOutcome = False
            ' Throw rethrows the exception with its original stack, so the caller sees the failure
            ' itself rather than a False result.
            Throw
        End Try

        Return bOutcome
    End Function

    Private Function Load(pRefNo As Long) As Boolean
        Dim bOutcome As Boolean = False
        Dim strSQL As String = String.Format("SELECT * FROM JobRateGrade WHERE RefNo = {0}", pRefNo)

        ' RowToClass assigns the fields directly, and the loading flag brackets the read so that a
        ' successful load finishes with Dirty cleared.
        m_Loading = True
        If getData(strSQL) Then
            m_Dirty = False
            bOutcome = True
        End If
        m_Loading = False
        Return bOutcome
    End Function

    Public Function Save() As Boolean
        Dim bOutcome As Boolean = False
        ' Example: a new object with RefNo 0 is inserted, while one loaded with RefNo 17 is
        ' updated in place.
        If m_RefNo = 0 Then
            bOutcome = InsertData()
        Else
            bOutcome = UpdateData()
        End If
        Return bOutcome
    End Function

    Private Function getData(pSQL As String) As Boolean
        Dim bOutcome As Boolean = False
        Dim dt As DataTable = ExecDataTable(pSQL)

        ' Only the first row is used. An empty result returns False and leaves the fields
        ' unchanged.
        If dt.Rows.Count <> 0 Then
            Dim dr As DataRow = dt.Rows(0)
            If RowToClass(dr) Then bOutcome = True
        End If

        Return bOutcome
    End Function

    Private Function InsertData() As Boolean
        Dim bOutcome As Boolean = False
        Dim strFldList As New System.Text.StringBuilder
        Dim strValList As New System.Text.StringBuilder
        ' VB arrays are declared by upper bound, so this array holds four parameters at indices 0
        ' to 3, one for each inserted column.
        Dim objParams(3) As DbParameter
        Dim lngReturn As Long = 0

        Try
            ' A clean object reports success without touching the database, so a new object that
            ' was never edited keeps RefNo 0.
            If m_Dirty Then
                '  get a new id
                m_RateGradeID = clsServiceManager.NextRateGradeID()

                strFldList.Append("INSERT INTO JobRateGrade (")
                strValList.Append(" VALUES(")

                '  build the fields and params together
                '  avoids confusion and chance of missing something
                strFldList.Append("[job_rate_grade_id], ")
                strValList.Append("@JRGID, ")
                ' Both ids are sent as Double to match how they are read back through NzDouble,
                ' while grade_id is sent as a Long.
                objParams(0) = Parameter("@JRGID", CDbl(m_RateGradeID))

                strFldList.Append("[job_id], ")
                strValList.Append("@JID, ")
                objParams(1) = Parameter("@JID", CDbl(m_ServiceRefno))

                strFldList.Append("[rate_name], ")
                strValList.Append("@RN, ")
                ' An empty or Nothing name is written as database NULL rather than as an empty
                ' string.
                If String.IsNullOrEmpty(m_Name) Then
                    objParams(2) = Parameter("@RN", DBNull.Value)
                Else
                    objParams(2) = Parameter("@RN", m_Name)
                End If

                strFldList.Append("[grade_id])")
                strValList.Append("@GID)")
                objParams(3) = Parameter("@GID", m_GradeID)

                ' Appending the VALUES clause to the column list forms a single INSERT statement
                ' whose placeholders match objParams by name.
                strFldList.Append(strValList.ToString)
                lngReturn = ExecNonQueryParam(strFldList.ToString, objParams)
                ' A zero return leaves RefNo at 0 and Dirty still set, so the next Save attempts
                ' the insert again.
                If lngReturn <> 0 Then
                    m_RefNo = lngReturn
                    bOutcome = True
                    m_Dirty = False
                End If
            Else
                bOutcome = True
            End If

        Catch ex As Exception
            bOutcome = False
            Throw
        End Try

        Return bOutcome
    End Function

    ''' <summary>
    ''' Unlike InsertData, this runs whether or not the object is dirty, rewrites all four columns
    ''' and then clears Dirty.
    ''' </summary>
    Private Function UpdateData() As Boolean
        Dim bOutcome As Boolean = False
        Dim strSQL As New System.Text.StringBuilder
        ' Five parameters: four for the SET columns and the last for the WHERE clause.
        Dim objParams(4) As DbParameter

        Try
            strSQL.Append("UPDATE JobRateGrade SET ")

            strSQL.Append("[job_rate_grade_id] = @JRGID, ")
            objParams(0) = Parameter("@JRGID", CDbl(m_RateGradeID))

            strSQL.Append("[job_id] = @JID, ")
            objParams(1) = Parameter("@JID", CDbl(m_ServiceRefno))

            strSQL.Append("[rate_name] = @RN, ")
            If String.IsNullOrEmpty(m_Name) Then
                objParams(2) = Parameter("@RN", DBNull.Value)
            Else
                objParams(2) = Parameter("@RN", m_Name)
            End If

            strSQL.Append("[grade_id] = @GID ")
            objParams(3) = Parameter("@GID", m_GradeID)

            strSQL.Append("WHERE [Ref_No] = @Refno")
            objParams(4) = Parameter("@RefNo", m_RefNo)

            ExecNonQueryParam(strSQL.ToString, objParams)

            bOutcome = True
            m_Dirty = False
        Catch ex As Exception
            bOutcome = False
            Throw
        End Try

        Return bOutcome
    End Function
#End Region

End Class
