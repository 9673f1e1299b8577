' Holds one SettingsTimesheetUserDescriptions row, a user code and a description, with
' data-annotation rules on both. Load and the DataRow constructor fill the fields through
' RowToClass, and the setters mark the object dirty on a real change. Save inserts while RefNo is
' 0 and updates otherwise, and skips the database when nothing has changed. IsValid checks the
' annotations separately, and Save does not call it, so callers that need those rules run IsValid
' first.
Imports System.Text
Imports DAC_DAL.Dac
Imports System.ComponentModel.DataAnnotations

Public Class clsTimesheetUserDescription
#Region "Declarations"
    Private m_RefNo As Long = 0
    Private m_UserCode As String = String.Empty
    Private m_Description As String = String.Empty
    ''' <summary>
    ''' Raised by the setters outside a load and cleared after a load or save. Save writes only
    ''' while it is True.
    ''' </summary>
    Private m_Dirty As Boolean = False
    ''' <summary>
    ''' While this is True, the setters leave m_Dirty alone; only Load sets it.
    ''' </summary>
    Private m_Loading As Boolean = False
#End Region
#Region "Contructors"
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Fills the object from an existing row without running a query. A Nothing row leaves RefNo 0,
    ''' so Save will insert.
    ''' </summary>
    Public Sub New(ByVal pDatarow As DataRow)
        If Not pDatarow Is Nothing Then
            If RowToClass(pDatarow) = True Then

                m_Dirty = False
            End If
        End If
    End Sub
#End Region
#Region "Public Properties"
    Public ReadOnly Property RefNo() As Long
        Get
            Return m_RefNo
        End Get
    End Property

    ''' <summary>
    ''' Required rejects Nothing and, by default, an empty string. StringLength fails a code of 21
    ''' or more characters. These rules only take effect through IsValid.
    ''' </summary>
    <Required(ErrorMessage:="User Code is required")> _
    <StringLength(20, ErrorMessage:="User Code length cannot exceed 20 characters")> _
    Public Property UserCode() As String
        Get
            Return m_UserCode
        End Get
        Set(ByVal value As String)
            ' VB's <> treats Nothing and String.Empty as equal, so setting Nothing over the
            ' initial empty value does not mark the object dirty.
            If m_UserCode <> value Then
                m_UserCode = value
                If m_Loading = False Then
                    m_Dirty = True
                End If
            End If
        End Set
    End Property

    <Required(ErrorMessage:="Description is required")> _
    <StringLength(200, ErrorMessage:="Description length cannot exceed 200 characters")> _
    Public Property Description() As String
        Get
            Return m_Description
        End Get
        Set(ByVal value As String)
            If m_Description <> value Then
                m_Description = value
                If m_Loading = False Then
                    m_Dirty = True
                End If
            End If
        End Set
    End Property

    Public ReadOnly Property Dirty() As Boolean
        Get
            Return m_Dirty
        End Get
    End Property
#End Region
#Region "Loading Functions"
    ''' <summary>
    ''' Runs its own query instead of a shared helper. A missing row returns False and leaves the
    ''' fields as they were, and Finally always clears m_Loading.
    ''' </summary>
    Public Function Load(ByVal pRefNo As Long) As Boolean
        Dim bReturn As Boolean = False
        Dim sSQL As String = String.Empty

        Try
            m_Loading = True
            sSQL = String.Format("SELECT [SettingsTimesheetUserDescriptionsID], [UserCode], [Description] FROM SettingsTimesheetUserDescriptions WHERE SettingsTimesheetUserDescriptionsID = {0}", pRefNo)

            Dim dt As DataTable
            dt = ExecDataReader(sSQL, False)

            If dt.Rows.Count Then
                Dim dr As DataRow = dt.Rows(0)
                If RowToClass(dr) Then
                    m_Dirty = False
                    bReturn = True
                End If
            End If
        Catch ex As Exception
            Throw
        Finally
            m_Loading = False
        End Try

        Return bReturn
    End Function

    ''' <summary>
    ''' Returns True or throws; it never returns False, because the Catch rethrows. A NULL column
    ''' becomes 0 or String.Empty.
    ''' </summary>
    Private Function RowToClass(ByVal DR As DataRow) As Boolean
        Dim bReturn As Boolean = False

        Try
            m_RefNo = CLng(IIf(DR.Item("SettingsTimesheetUserDescriptionsID").Equals(DBNull.Value), 0, DR.Item("SettingsTimesheetUserDescriptionsID")))
            m_UserCode = CStr(IIf(DR.Item("UserCode").Equals(DBNull.Value), String.Empty, DR.Item("UserCode")))
            m_Description = CStr(IIf(DR.Item("Description").Equals(DBNull.Value), String.Empty, DR.Item("Description")))

            bReturn = True
        Catch ex As Exception
            bReturn = False
            Throw
        End Try

        Return bReturn
    End Function
#End Region
#Region "Savings Functions"
    Public Function Save() As Boolean
        Dim bReturn As Boolean = False

        If m_RefNo = 0 Then
            bReturn = CBool(InsertData())
        Else
            bReturn = CBool(UpdateData())
        End If

        Return bReturn
    End Function

    Private Function InsertData() As Object
        Dim bReturn As Boolean = False
        Dim sbSQL As New StringBuilder
        Dim sbSQLValues As New StringBuilder
        Dim oPara(1) As System.Data.Common.DbParameter
        Dim lNewID As Long = 0

        If m_Dirty = True Then
            sbSQL.Append("INSERT INTO SettingsTimesheetUserDescriptions (")
            sbSQLValues.Append(" VALUES(")

            sbSQL.Append("UserCode, ")
            sbSQLValues.Append("@UCode, ")
            ' An empty code goes to the database as NULL, which RowToClass reads back as
            ' String.Empty.
            If String.IsNullOrEmpty(m_UserCode) Then
                oPara(0) = Parameter("@UCode", DBNull.Value)
            Else
                oPara(0) = Parameter("@UCode", m_UserCode)
            End If

            sbSQL.Append("[Description])")
            sbSQLValues.Append("@DESCR)")
            If String.IsNullOrEmpty(m_Description) Then
                oPara(1) = Parameter("@DESCR", DBNull.Value)
            Else
                oPara(1) = Parameter("@DESCR", m_Description)
            End If

            sbSQL.Append(sbSQLValues.ToString)

            lNewID = ExecNonQueryParam(sbSQL.ToString, oPara)
            ' The call's result is taken as the new id. Zero leaves RefNo at 0 and m_Dirty True
            ' and returns False.
            If lNewID <> 0 Then
                m_RefNo = lNewID
                m_Dirty = False
                bReturn = True
            End If
        Else
            'nothing has changed
            bReturn = True
        End If

        Return bReturn
    End Function

    Private Function UpdateData() As Object
        Dim bReturn As Boolean = False
        Dim sSQL As New StringBuilder
        Dim oPara(2) As System.Data.Common.DbParameter

        If m_Dirty = True Then
            sSQL.Append("UPDATE SettingsTimesheetUserDescriptions SET ")
            sSQL.Append("UserCode = @UCode, ")
            If String.IsNullOrEmpty(m_UserCode) Then
                oPara(0) = Parameter("@UCode", DBNull.Value)
            Else
                oPara(0) = Parameter("@UCode", m_UserCode)
            End If

            sSQL.Append("[Description] = @DESCR ")
            If String.IsNullOrEmpty(m_Description) Then
                oPara(1) = Parameter("@DESCR", DBNull.Value)
            Else
                oPara(1) = Parameter("@DESCR", m_Description)
            End If

            sSQL.Append("WHERE SettingsTimesheetUserDescriptionsID = @RefNo")
            oPara(2) = Parameter("@RefNo", m_RefNo)

            ' Success is assumed once this call returns without throwing, because the statement's
            ' result is not read.
            ExecNonQueryParam(sSQL.ToString, oPara)

            m_Dirty = False
            bReturn = True
        Else
            'nothing has changed
            bReturn = True
        End If

        Return bReturn
    End Function
#End Region
#Region "Validation"
    ''' <summary>
    ''' Returns the Errors list that ValidationHelper.ValidateEntity produces when it checks this
    ''' object against the attributes on UserCode and Description.
    ''' </summary>
    Public Function IsValid() As List(Of ValidationResult)
        Return ValidationHelper.ValidateEntity(Of clsTimesheetUserDescription)(Me).Errors
    End Function
#End Region
End Class
