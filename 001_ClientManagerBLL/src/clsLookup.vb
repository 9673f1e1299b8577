' Holds one sys_Lookup row in memory and writes changes back through Dac. Load or the DataRow
' constructor fill the fields through RowToClass and then clear Dirty. Setters set Dirty only on a
' real change made outside a load. Save sends a new record (RefNo 0) to InsertData and a stored
' one to UpdateData, and neither writes while the record is clean. After an insert, Code is built
' from Type and the new RefNo and stored by a follow-up update.
Imports System.ComponentModel.DataAnnotations
Imports DAC_DAL
Public Class clsLookup

#Region "Private Class variables"

    ''' <summary>
    ''' Zero means the record has not been inserted yet, and Save relies on this to choose insert or
    ''' update.
    ''' </summary>
    Private m_RefNo As Int64 = 0
    Private m_Description As String = String.Empty
    Private m_CODE As String = String.Empty
    Private m_TYPE As String = String.Empty
    Private m_iICON As String = String.Empty
    ''' <summary>
    ''' Cleared after a successful load or write; InsertData and UpdateData skip the database while
    ''' it is False.
    ''' </summary>
    Private m_Dirty As Boolean = False
    ''' <summary>
    ''' True only while Load runs, and the Finally there resets it even when the query throws.
    ''' </summary>
    Private m_Loading As Boolean = False

#End Region

#Region "Properties"

    ReadOnly Property RefNo As Int64
        Get
            Return m_RefNo
        End Get
    End Property

    <Required(ErrorMessage:="Description is required")>
    <StringLength(50, ErrorMessage:="Description length cannot exceed 150 characters")>
    Property Description As String
        Get
            Return m_Description
        End Get
        Set(value As String)
            ' Assigning the value already held leaves Dirty untouched, so a Save after it writes
            ' nothing.
            If m_Description <> value Then
                m_Description = value
                If Not m_Loading Then m_Dirty  = True
            End If
        End Set
    End Property

    Property Code As String
        Get
            Return m_CODE
        End Get
        Set(value As String)
            If m_CODE <> value Then
                m_CODE = value
                If Not m_Loading Then m_Dirty  = True
            End If
        End Set
    End Property

    <Required(ErrorMessage:="Type is required")>
    <StringLength(50, ErrorMessage:="Type length cannot exceed 50 characters")>
    Property Type As String
        Get
            Return m_TYPE
        End Get
        Set(value As String)
            If m_TYPE <> value Then
                m_TYPE = value
                If Not m_Loading Then m_Dirty  = True
            End If
        End Set
    End Property

    Property iIcon As String
        Get
            Return m_iICON
        End Get
        Set(value As String)
            If m_iICON <> value Then
                m_iICON = value
                If Not m_Loading Then m_Dirty  = True
            End If
        End Set
    End Property

    ReadOnly Property Dirty As Boolean
        Get
            Return m_Dirty
        End Get
    End Property

#End Region

#Region "Constructors"

    Sub New()
        'Constructor
    End Sub

    ''' <summary>
    ''' A Nothing row gives an empty, unsaved record with RefNo 0.
    ''' </summary>
    Sub New(ByVal pDatarow As DataRow)
        If pDatarow IsNot Nothing Then
            ' RowToClass writes the fields directly rather than through the setters, and Dirty is
            ' cleared so the new object starts clean.
            If RowToClass(pDatarow) Then m_Dirty  = False
        End If
    End Sub

#End Region

#Region "Methods"

    ''' <summary>
    ''' Reads the row with the given RefNo through a parameterised query. It returns False and
    ''' leaves the fields unchanged when no row matches. Errors from the query or from RowToClass
    ''' reach the caller.
    ''' </summary>
    Function Load(pRefNo As Int64) As Boolean
        Dim blnReturnValue As Boolean = False
        Dim dt As DataTable
        Dim SQL As New System.Text.StringBuilder
        Dim params(0) As System.Data.Common.DbParameter

        'Set Loading Status
        m_Loading = True
        Try

        'Build SQL Command
        SQL.Append("SELECT " & _
        "RefNo," & _
        "[Description]," & _
        "[CODE]," & _
        "[TYPE]," & _
        "[iIcon] FROM sys_Lookup WHERE RefNo = @RefNo")

        'Add parameters
        params(0) = Dac.Parameter("@RefNo", pRefNo)

        'Get Data
        dt = Dac.ExecuteDataTable(SQL.ToString(), params)

        If dt.Rows.Count <> 0 Then
            Dim row As DataRow = dt.Rows(0)
            If RowToClass(row) Then
                m_Dirty  = False
                blnReturnValue = True
            End If
        End If

        Finally
            'Reset Loading
            m_Loading = False
        End Try

        Return blnReturnValue

    End Function

    ''' <summary>
    ''' Maps DBNull to 0 for RefNo and to String.Empty for the text columns. Any exception, such as
    ''' a missing column, is rethrown.
    ''' </summary>
    Private Function RowToClass(DR As DataRow) As Boolean
        Dim blnReturnValue As Boolean = False

        Try
            m_RefNo = IIf(DR("RefNo").Equals(DBNull.Value), 0, DR("RefNo"))
            m_Description = IIf(DR("Description").Equals(DBNull.Value), String.Empty, DR("Description"))
            m_CODE = IIf(DR("CODE").Equals(DBNull.Value), String.Empty, DR("CODE"))
            m_TYPE = IIf(DR("TYPE").Equals(DBNull.Value), String.Empty, DR("TYPE"))
            m_iICON = IIf(DR("iIcon").Equals(DBNull.Value), String.Empty, DR("iIcon"))

            blnReturnValue = True
        Catch ex As Exception
            blnReturnValue = False
            Throw
        End Try

        Return blnReturnValue

    End Function

    Function Save() As Boolean
        Dim ReturnValue As Boolean = False
        If m_RefNo = 0 Then
            ReturnValue = InsertData()
        Else
            ReturnValue = UpdateData()
        End If
        Return ReturnValue
    End Function

    Private Function InsertData() As Boolean
        Dim ReturnValue As Boolean = False
        Dim SQL As New System.Text.StringBuilder
        Dim vals As New System.Text.StringBuilder
        Dim params(3) As System.Data.Common.DbParameter
        Dim newRefNo As Int64 = 0

        If m_Dirty  Then
            'Create SQL string
            SQL.Append("INSERT INTO sys_Lookup (")
            vals.Append(" VALUES(")

            SQL.Append("[Description], ")
            vals.Append("@DESC,")
            ' Empty strings are stored as NULL, and RowToClass reads NULL back as String.Empty, so
            ' the value survives the round trip.
            If String.IsNullOrEmpty(m_Description) Then
                params(0) = Dac.Parameter("@DESC", DBNull.Value)
            Else
                params(0) = Dac.Parameter("@DESC", m_Description)
            End If

            SQL.Append("[CODE], ")
            vals.Append("@CODE,")
            If String.IsNullOrEmpty(m_CODE) Then
                params(1) = Dac.Parameter("@CODE", DBNull.Value)
            Else
                params(1) = Dac.Parameter("@CODE", m_CODE)
            End If

            SQL.Append("[TYPE], ")
            vals.Append("@TYPE,")
            If String.IsNullOrEmpty(m_TYPE) Then
                params(2) = Dac.Parameter("@TYPE", DBNull.Value)
            Else
                params(2) = Dac.Parameter("@TYPE", m_TYPE)
            End If

            SQL.Append("[iIcon])")
            vals.Append("@ICON)")
            If String.IsNullOrEmpty(m_iICON) Then
                params(3) = Dac.Parameter("@ICON", DBNull.Value)
            Else
                params(3) = Dac.Parameter("@ICON", m_iICON)
            End If


            SQL.Append(vals.ToString())

            ' A non-zero result is taken as the new row's key. On zero, RefNo stays 0 and Dirty
            ' stays set, so Save returns False and a later Save tries the insert again.
            newRefNo = Dac.ExecNonQueryParam(SQL.ToString, params)

            ' the function returns the new refno
            If Not newRefNo = 0 Then
                'Update Class properties 
                m_Dirty = False
                m_RefNo = newRefNo
                ' Code goes through its setter so that Dirty is raised again. It takes the first
                ' UseCharsForCode characters of Type plus the new RefNo: Type 'Title' with RefNo
                ' 42 gives 'Ti42', and 'URL' with 7 gives 'URL7'. A Type shorter than that count
                ' makes Substring throw, after the row is already inserted.
                Code = m_TYPE.Substring(0, CInt(UseCharsForCode())) & m_RefNo.ToString
                ' If the generated Code equals the old one, the record is still clean and
                ' UpdateData returns True without a write.
                ReturnValue = UpdateData()
            End If
        Else
            ' A new, untouched object counts as saved and keeps RefNo 0.
            ReturnValue = True
        End If

        Return ReturnValue
    End Function

    ''' <summary>
    ''' Rewrites every column of the row matching m_RefNo, not only the changed ones. It returns
    ''' True once the command runs without throwing, whether or not a row matched.
    ''' </summary>
    Private Function UpdateData() As Boolean

        Dim ReturnValue As Boolean = False
        Dim SQL As New System.Text.StringBuilder
        Dim params(4) As System.Data.Common.DbParameter

        If m_Dirty  Then
            SQL.Append("UPDATE sys_Lookup SET ")

            SQL.Append("[Description] = @DESC,")
            If String.IsNullOrEmpty(m_Description) Then
                params(0) = Dac.Parameter("@DESC", DBNull.Value)
            Else
                params(0) = Dac.Parameter("@DESC", m_Description)
            End If

            SQL.Append("[CODE] = @CODE,")
            If String.IsNullOrEmpty(m_CODE) Then
                params(1) = Dac.Parameter("@CODE", DBNull.Value)
            Else
                params(1) = Dac.Parameter("@CODE", m_CODE)
            End If

            SQL.Append("[TYPE] = @TYPE,")
            If String.IsNullOrEmpty(m_TYPE) Then
                params(2) = Dac.Parameter("@TYPE", DBNull.Value)
            Else
                params(2) = Dac.Parameter("@TYPE", m_TYPE)
            End If

            SQL.Append("[iIcon] = @ICON ")
            If String.IsNullOrEmpty(m_iICON) Then
                params(3) = Dac.Parameter("@ICON", DBNull.Value)
            Else
                params(3) = Dac.Parameter("@ICON", m_iICON)
            End If

            SQL.Append("WHERE RefNo = @RefNo")
            params(4) = Dac.Parameter("@refNo", m_RefNo)

            Dac.ExecNonQueryParam(SQL.ToString, params)
            m_Dirty = False
            ReturnValue = True
        Else
            ReturnValue = True
        End If

        Return ReturnValue

    End Function

    ''' <summary>
    ''' Returns 3 when Type is 'url' in any letter case, otherwise 2.
    ''' </summary>
    Private Function UseCharsForCode() As Int64
        UseCharsForCode = 2
        If m_TYPE.ToLower = "url" Then UseCharsForCode = 3
    End Function

    ''' <summary>
    ''' Save does not call this, so a failing result never blocks a write by itself.
    ''' </summary>
    Function IsValid() As List(Of ValidationResult)

        'Use the custom ClientManager_BLL validator
        Return clsValidator.IsValid(Me)

    End Function

#End Region

End Class
