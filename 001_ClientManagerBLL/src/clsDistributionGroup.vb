' Holds a TemplateLetter row used as a distribution group, which is either a main category or a
' sub category that points at a parent row through sub_group_refno. Load by RefNo or by name fills
' the fields through getData and RowToClass. RowToClass sets DistributionType according to whether
' sub_group_refno is null. The Name, SubGroupName, Checked and SubGroupRefNo setters mark the
' object Dirty when they change a value outside loading. Save is given the category to write as
' and calls InsertData while RefNo is 0 and UpdateData otherwise, and Equals treats two groups
' with the same Name as equal.
Imports System.Text
Imports System.ComponentModel.DataAnnotations
Public Class clsDistributionGroup

#Region "Members"

    ''' <summary>
    ''' Private members
    ''' </summary>
    ''' <remarks></remarks>
    Private m_RefNo As Long
    Private m_GroupName As String
    Private m_Dirty As Boolean
    Private m_Loading As Boolean
    Private m_SubGroupName As String

    Private m_Checked As Boolean
    Private m_DistributionType As Utility.Distributions
    Private m_SubGroupRefNo As Long

    Private m_HasChildren As Boolean

#End Region

#Region "Properties"
    ''' <summary>
    ''' This is a plain value holder. Changes here, like changes to RefNo and DistributionType,
    ''' never mark the object Dirty.
    ''' </summary>
    Public Property HasChildren As Boolean
        Get
            Return m_HasChildren
        End Get
        Set(ByVal value As Boolean)
            m_HasChildren = value
        End Set
    End Property
    ''' <summary>
    ''' Unlike the tracked fields, RefNo can be set from outside. Setting it to a nonzero value
    ''' makes Save update that row instead of inserting a new one.
    ''' </summary>
    Public Property RefNo() As Long
        Get
            Return m_RefNo
        End Get
        Set(ByVal value As Long)
            m_RefNo = value
        End Set
    End Property

    ''' <summary>
    ''' These annotations declare the rules for Name: it must be given, and it may be at most 50
    ''' characters long. IsValid passes this object to clsValidator.IsValid and returns its list of
    ''' results.
    ''' </summary>
    <[Required](ErrorMessage:="Name is required")> _
    <StringLength(50, ErrorMessage:="Name length cannot exceed 50 characters")> _
    Public Property Name() As String
        Get
            Return m_GroupName
        End Get
        Set(ByVal value As String)
            If m_GroupName <> value Then
                m_GroupName = value
                If Not m_Loading Then m_Dirty = True
            End If
        End Set
    End Property

    Public Property SubGroupName() As String
        Get
            Return m_SubGroupName
        End Get
        Set(ByVal value As String)
            If m_SubGroupName <> value Then
                m_SubGroupName = value
                If Not m_Loading Then m_Dirty = True
            End If
        End Set
    End Property
    ReadOnly Property Dirty() As Boolean
        Get
            Return m_Dirty
        End Get
    End Property
    ''' <summary>
    ''' Checked is reset to False on every load, and changing it marks the object Dirty, so toggling
    ''' it alone is enough to make Save write the row.
    ''' </summary>
    Property Checked() As Boolean
        Get
            Return m_Checked
        End Get
        Set(ByVal value As Boolean)
            If m_Checked <> value Then
                m_Checked = value
                If Not m_Loading Then m_Dirty = True
            End If
        End Set
    End Property

    Public Property DistributionType As Utility.Distributions
        Get
            Return m_DistributionType
        End Get
        Set(ByVal value As Utility.Distributions)
            m_DistributionType = value
        End Set
    End Property
    ''' <summary>
    ''' A SubGroupRefNo of 0 is written to the database as NULL by both InsertData and UpdateData.
    ''' </summary>
    Public Property SubGroupRefNo As Long
        Get
            Return m_SubGroupRefNo
        End Get
        Set(ByVal value As Long)
            If m_SubGroupRefNo <> value Then
                m_SubGroupRefNo = value
                If Not m_Loading Then m_Dirty = True
            End If
        End Set
    End Property
#End Region

#Region "Constructors"
    ''' <summary>
    ''' m_Dirty keeps its default of False, so a new group needs Name or another tracked property
    ''' changed before Save will insert it.
    ''' </summary>
    Public Sub New()
        ''' <summary>
        ''' Initializes a new instance of clsDistributionGroup.
        ''' </summary>
        ''' <remarks></remarks>
        MyBase.new()
        m_RefNo = 0
        m_GroupName = String.Empty
        ''' <summary>
        ''' By default the loading var set to false to indicate
        ''' object is not in a loading state; implies any changes to significant
        ''' public properties cause the Dirty flag to be set
        ''' </summary>
        ''' <remarks></remarks>
        m_Loading = False
    End Sub
    ''' <summary>
    ''' The row must have refno, groupname and sub_group_refno columns, which are the same three
    ''' columns that Load selects.
    ''' </summary>
    Public Sub New(ByVal pDatarow As DataRow)
        ''' <summary>
        ''' Initializes a new instance of clsDistributionGroup and
        ''' loads an existing instance identified by the DataRow
        ''' </summary>
        ''' <remarks></remarks>
        MyBase.new()
        m_RefNo = 0
        m_GroupName = String.Empty
        m_Loading = False
        If Not pDatarow Is Nothing Then
            If RowToClass(pDatarow) Then
                m_Dirty = False
            End If
        End If
    End Sub
#End Region

#Region "Methods"
    Public Function Load(ByVal pRefNo As Long) As Boolean
        ''' <summary>
        ''' This method loads data for an existing instance
        ''' identified by the RefNo
        ''' </summary>
        ''' <remarks></remarks>
        Dim Success As Boolean = False
        Dim SQL As New StringBuilder

        ' The Finally block lowers the flag even when the query throws, so the setters go back to
        ' marking changes.
        m_Loading = True
        Try
            ' The numeric RefNo is formatted directly into the SQL text.
            SQL.AppendFormat("SELECT RefNo,GroupName, sub_group_refno FROM TemplateLetter WHERE Refno = {0}", pRefNo)
            If getData(SQL.ToString) Then
                m_Dirty = False
                Success = True
            End If
        Finally
            m_Loading = False
        End Try
        Return Success
    End Function
    Public Function Load(ByVal pGroupName As String) As Boolean
        ''' <summary>
        ''' This method loads data for an existing instance
        ''' identified by the GroupName
        ''' </summary>
        ''' <remarks></remarks>
        Dim Success As Boolean = False
        Dim SQL As New StringBuilder

        m_Loading = True
        Try
            ' Single quotes in the name are doubled before it is placed inside the quoted literal,
            ' so A'B becomes 'A''B'.
            SQL.AppendFormat("SELECT RefNo,GroupName, sub_group_refno FROM TemplateLetter WHERE GroupName = '{0}'", Replace(pGroupName, "'", "''"))
            If getData(SQL.ToString) Then
                m_Dirty = False
                Success = True
            End If
        Finally
            m_Loading = False
        End Try
        Return Success
    End Function
    Private Function getData(ByVal pSQL As String) As Boolean
        ''' <summary>
        ''' This private method fills the member variables
        ''' with values from the database
        ''' </summary>
        ''' <remarks></remarks>
        Dim Success As Boolean = False
        Dim DT As DataTable = DAC_DAL.Dac.ExecDataReader(pSQL, False)

        ' Zero rows leave the fields unchanged and return False. Otherwise only the first row is
        ' mapped.
        If DT.Rows.Count Then
            Dim DR = DT.Rows(0)
            If RowToClass(DR) Then
                Success = True
            End If
        End If
        Return Success
    End Function
    Private Function RowToClass(ByVal DR As DataRow) As Boolean
        Dim Success As Boolean = False
        Try
            m_RefNo = IIf(DR("refno").Equals(DBNull.Value), 0, DR("refno"))
            m_GroupName = IIf(DR("groupname").Equals(DBNull.Value), String.Empty, DR("groupname"))
            ' A null parent reference makes the group a main category. Otherwise it is a sub
            ' category and the parent RefNo is stored. In the null case m_SubGroupRefNo keeps
            ' whatever value it held before.
            If IsDBNull(DR("sub_group_refno")) Then
                m_DistributionType = Utility.Distributions.MainCategory
            Else
                m_DistributionType = Utility.Distributions.SubCategory
                m_SubGroupRefNo = DR("sub_group_refno")
            End If

            m_Checked = False
            Success = True
        Catch ex As Exception
            Success = False
            Throw
        End Try
        Return Success
    End Function
    Public Function Save(ByVal en_cat As Utility.Distributions) As Boolean
        ''' <summary>
        ''' Save performs an insert or an update depending on 
        ''' whether or not the member variable RefNo has a value
        ''' </summary>
        ''' <remarks></remarks>
        Dim Success As Boolean = False
        If m_RefNo = 0 Then
            Success = InsertData(en_cat)
        Else
            Success = UpdateData(en_cat)
        End If
        Return Success
    End Function

    Private Function InsertData(ByVal e_cat As Utility.Distributions) As Boolean
        ''' <summary>
        ''' This private function performs the Insert SQL
        ''' </summary>
        ''' <remarks></remarks>
        Dim Success As Boolean = False
        Dim SQL As New Text.StringBuilder
        Dim V As New Text.StringBuilder
        Dim Par(0) As Data.Common.DbParameter
        Dim retVal As Long = 0
        If m_Dirty Then
            SQL.Append("INSERT INTO TemplateLetter (")
            V.Append(" VALUES(")

            ' For MainCategory only GroupName is inserted, with a single parameter. For
            ' SubCategory the array is resized to two and sub_group_refno is added, giving INSERT
            ' INTO TemplateLetter ([GroupName],[sub_group_refno]) VALUES(@GN,@SUBREF).
            If e_cat = Utility.Distributions.MainCategory Then
                SQL.Append("[GroupName])")
                V.Append("@GN)")
            Else
                ReDim Par(1)
                SQL.Append("[GroupName],")
                V.Append("@GN,")
            End If
            If String.IsNullOrEmpty(m_GroupName) Then
                Par(0) = DAC_DAL.Dac.Parameter("@GN", DBNull.Value)
            Else
                Par(0) = DAC_DAL.Dac.Parameter("@GN", m_GroupName)
            End If
            If e_cat = Utility.Distributions.SubCategory Then
                SQL.Append("[sub_group_refno])")
                V.Append("@SUBREF)")
                If String.IsNullOrEmpty(m_SubGroupRefNo) OrElse m_SubGroupRefNo = 0 Then
                    Par(1) = DAC_DAL.Dac.Parameter("@SUBREF", DBNull.Value)
                Else
                    Par(1) = DAC_DAL.Dac.Parameter("@SUBREF", m_SubGroupRefNo)
                End If
            End If
            SQL.Append(V.ToString)
            retVal = DAC_DAL.Dac.ExecNonQueryParam(SQL.ToString, Par)
            ' A nonzero result becomes the new RefNo and clears Dirty. A zero result leaves the
            ' object dirty and returns False.
            If retVal Then
                m_RefNo = retVal
                m_Dirty = False
                Success = True
            End If
        Else
            Success = True
        End If
        Return Success
    End Function

    Private Function UpdateData(ByVal e_cat As Utility.Distributions) As Boolean
        ''' <summary>
        ''' This private function performs the Update SQL
        ''' </summary>
        ''' <remarks></remarks>
        Dim Success As Boolean = False
        Dim SQL As New Text.StringBuilder
        Dim Par(2) As Data.Common.DbParameter
        If m_Dirty Then
            ' Before this row is rewritten as a sub category, every row whose parent is this group
            ' is detached by setting its sub_group_refno to NULL. For example, saving group 7
            ' under parent 3 first clears sub_group_refno on all rows pointing at 7, then sets row
            ' 7's sub_group_refno to 3, in two separate calls.
            If e_cat = Utility.Distributions.SubCategory Then
                DAC_DAL.Dac.ExecNonQuery("UPDATE TemplateLetter SET sub_group_refno = NULL WHERE sub_group_refno = " & RefNo.ToString)
            End If
            SQL.Append("UPDATE TemplateLetter SET ")
            SQL.Append("[GroupName] = @GN,")
            If String.IsNullOrEmpty(m_GroupName) Then
                Par(0) = DAC_DAL.Dac.Parameter("@GN", DBNull.Value)
            Else
                Par(0) = DAC_DAL.Dac.Parameter("@GN", m_GroupName)
            End If

            ' sub_group_refno is rewritten whatever category is passed, so a MainCategory save
            ' with SubGroupRefNo 0 stores NULL there.
            SQL.Append("[sub_group_refno] = @SUBREF")
            If String.IsNullOrEmpty(m_SubGroupRefNo) OrElse m_SubGroupRefNo = 0 Then
                Par(1) = DAC_DAL.Dac.Parameter("@SUBREF", DBNull.Value)
            Else
                Par(1) = DAC_DAL.Dac.Parameter("@SUBREF", m_SubGroupRefNo)
            End If

            SQL.Append(" WHERE RefNo = @RefNo")


            Par(2) = DAC_DAL.Dac.Parameter("@RefNo", m_RefNo)
            DAC_DAL.Dac.ExecNonQueryParam(SQL.ToString, Par)
            m_Dirty = False
            Success = True
        Else
            Success = True
        End If
        Return Success
    End Function
    Public Function IsValid() As List(Of ValidationResult)
        Return clsValidator.IsValid(Me)
    End Function
#End Region

#Region "Overides"
    Public Overrides Function Equals(obj As Object) As Boolean
        Dim Success As Boolean
        ' The type check relies on ToString returning the fixed marker below. Matching objects are
        ' then compared by Name alone, so two groups with different RefNo values but the same Name
        ' are equal.
        If obj.ToString() = "clsDistributionGroup" Then
            Dim Grp As clsDistributionGroup = DirectCast(obj, clsDistributionGroup)
            If Name = Grp.Name Then
                Success = True
            End If
        End If

        Return Success
    End Function
    Public Overrides Function ToString() As String
        Return "clsDistributionGroup"
    End Function
#End Region
End Class
