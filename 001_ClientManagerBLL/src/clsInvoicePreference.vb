' Holds one row of InvoicePreferences: index and text pairs for a prefix, a prefix separator, a
' suffix separator and a suffix, plus a start number and an increment. Rows arrive through Load,
' which builds a query and passes it to getData, or through the DataRow constructor, and both end
' in RowToClass. Setters mark the object dirty unless m_Loading is set. Save writes the whole row,
' with an INSERT when RefNo is 0 or an UPDATE otherwise. Empty strings are written as NULL and
' read back as String.Empty.
Imports System.Text
Imports DAC_DAL
Imports ClientManager_DAL

Public Class clsInvoicePreference

#Region "Fields"

    ''' <summary>
    ''' Zero means the row is not yet stored. A successful InsertData replaces it with the number
    ''' the insert returns.
    ''' </summary>
    Private m_RefNo As Long
    Private m_PrefixIndex As Long
    Private m_Prefix As String
    Private m_PreSeparatorIndex As Long
    Private m_PreSeparator As String
    ''' <summary>
    ''' StartNumber and NumberIncrement start at 1 in each constructor, and a NULL column also maps
    ''' to 1. The other numeric fields default to 0.
    ''' </summary>
    Private m_StartNumber As Long
    Private m_NumberIncrement As Long
    Private m_SufSeparatorIndex As Long
    Private m_SufSeparator As String
    Private m_SuffixIndex As Long
    Private m_Suffix As String
    Private m_Dirty As Boolean
    ''' <summary>
    ''' Set only during Load, so setters called then do not flag changes. RowToClass writes fields
    ''' directly and does not go through the setters.
    ''' </summary>
    Private m_Loading As Boolean

#End Region


#Region "Properties"
    Public ReadOnly Property RefNo() As Long
        Get
            Return m_RefNo
        End Get
    End Property
    ''' <summary>
    ''' Each setter in this region changes the field and marks the object dirty only when the value
    ''' differs and no load is running. Setting the same value leaves Dirty as it was.
    ''' </summary>
    Public Property PrefixIndex() As Long
        Get
            Return m_PrefixIndex
        End Get
        Set(ByVal value As Long)
            If Not (m_PrefixIndex = value) Then
                m_PrefixIndex = value
                If Not m_Loading Then m_Dirty = True
            End If
        End Set
    End Property
    Public Property Prefix() As String
        Get
            Return m_Prefix
        End Get
        Set(ByVal value As String)
            ' VB string equality treats Nothing and String.Empty as equal, so assigning Nothing to
            ' an empty text property is not a change.
            If Not m_Prefix = value Then
                m_Prefix = value
                If Not m_Loading Then m_Dirty = True
            End If

        End Set
    End Property
    Public Property PrefixSeparatorIndex() As Long
        Get
            Return m_PreSeparatorIndex
        End Get
        Set(ByVal value As Long)
            If Not (m_PreSeparatorIndex = value) Then
                m_PreSeparatorIndex = value
                If Not m_Loading Then m_Dirty = True
            End If
        End Set
    End Property
    Public Property PrefixSeparator() As String
        Get
            Return m_PreSeparator
        End Get
        Set(ByVal value As String)
            If Not m_PreSeparator = value Then
                m_PreSeparator = value
                If Not m_Loading Then m_Dirty = True
            End If

        End Set
    End Property
    Public Property StartNumber() As Long
        Get
            Return m_StartNumber
        End Get
        Set(ByVal value As Long)
            If Not (m_StartNumber = value) Then
                m_StartNumber = value
                If Not m_Loading Then m_Dirty = True
            End If
        End Set
    End Property
    Public Property NumberIncrement() As Long
        Get
            Return m_NumberIncrement
        End Get
        Set(ByVal value As Long)
            If Not (m_NumberIncrement = value) Then
                m_NumberIncrement = value
                If Not m_Loading Then m_Dirty = True
            End If
        End Set
    End Property
    Public Property SuffixSeparatorIndex() As Long
        Get
            Return m_SufSeparatorIndex
        End Get
        Set(ByVal value As Long)
            If Not (m_SufSeparatorIndex = value) Then
                m_SufSeparatorIndex = value
                If Not m_Loading Then m_Dirty = True
            End If
        End Set
    End Property
    Public Property SuffixSeparator() As String
        Get
            Return m_SufSeparator
        End Get
        Set(ByVal value As String)
            If Not m_SufSeparator = value Then
                m_SufSeparator = value
                If Not m_Loading Then m_Dirty = True
            End If

        End Set
    End Property

    Public Property SuffixIndex() As Long
        Get
            Return m_SuffixIndex
        End Get
        Set(ByVal value As Long)
            If Not (m_SuffixIndex = value) Then
                m_SuffixIndex = value
                If Not m_Loading Then m_Dirty = True
            End If
        End Set
    End Property
    Public Property Suffix() As String
        Get
            Return m_Suffix
        End Get
        Set(ByVal value As String)
            If Not m_Suffix = value Then
                m_Suffix = value
                If Not m_Loading Then m_Dirty = True
            End If

        End Set
    End Property
    Public ReadOnly Property Dirty() As Boolean
        Get
            Return m_Dirty
        End Get

    End Property
#End Region

#Region "Constructors"

    Public Sub New()
        m_RefNo = 0
        m_PrefixIndex = 0
        m_Prefix = String.Empty
        m_PreSeparatorIndex = 0
        m_PreSeparator = String.Empty
        m_StartNumber = 1
        m_NumberIncrement = 1
        m_SufSeparatorIndex = 0
        m_SufSeparator = String.Empty
        m_SuffixIndex = 0
        m_Suffix = String.Empty

        m_Dirty = False
        m_Loading = False
        ' This overrides the False set above. A fresh object is therefore dirty, and Save inserts
        ' a row with these defaults even if no property was set.
        m_Dirty = True
    End Sub

    ''' <summary>
    ''' Unlike New(), this constructor leaves the object clean. Example: a row whose
    ''' InvoicePreferencesID is NULL gives RefNo 0, so Save calls InsertData, which sees m_Dirty
    ''' False and returns True without writing anything.
    ''' </summary>
    Public Sub New(ByVal pDatarow As DataRow)
        m_RefNo = 0
        m_PrefixIndex = 0
        m_Prefix = String.Empty
        m_PreSeparatorIndex = 0
        m_PreSeparator = String.Empty
        m_StartNumber = 1
        m_NumberIncrement = 1
        m_SufSeparatorIndex = 0
        m_SufSeparator = String.Empty
        m_SuffixIndex = 0
        m_Suffix = String.Empty

        m_Dirty = False
        m_Loading = False
        ' A Nothing row keeps the defaults. A row missing any mapped column makes RowToClass
        ' rethrow, so construction fails.
        If Not pDatarow Is Nothing Then
            If RowToClass(pDatarow) = True Then
                m_Dirty = False
            End If
        End If
    End Sub

#End Region

#Region "Methods"
    Public Function Load(ByVal pRefNo As Long) As Boolean
        Dim bOK As Boolean = False

        Dim lSQL As String = String.Empty
        m_Loading = True
        Try
            ' pRefNo is a Long formatted into the statement. The SELECT * result must include
            ' every column that RowToClass reads.
            lSQL = String.Format("SELECT * FROM InvoicePreferences WHERE [InvoicePreferencesID] = {0}", pRefNo)
            ' Dirty is cleared here rather than in getData, so the clean state only follows a
            ' successful Load.
            If getData(lSQL) Then
                m_Dirty = False
                bOK = True
            End If
        Finally
            ' Reset in Finally so a failing query cannot leave the setters muted.
            m_Loading = False
        End Try
        Return bOK
    End Function

    ''' <summary>
    ''' Returns False when the query finds no rows, and otherwise maps only the first row.
    ''' Exceptions from the query or from RowToClass pass through to the caller.
    ''' </summary>
    Private Function getData(ByVal pSQL As String) As Boolean
        Dim bOK As Boolean = False
        Dim aDaTable As System.Data.DataTable
        Dim aDaRow As System.Data.DataRow

        aDaTable = DAC_DAL.Dac.ExecDataReader(pSQL, False)
        If aDaTable.Rows.Count <> 0 Then
            aDaRow = aDaTable.Rows(0)
            If RowToClass(aDaRow) = True Then
                bOK = True
            End If
        End If
        Return bOK
    End Function


    ''' <summary>
    ''' Each column maps DBNull to a default: 0 for the indexes and RefNo, 1 for StartNumber and
    ''' NumberIncrement, and String.Empty for text. It either returns True or rethrows, so False
    ''' never reaches a caller.
    ''' </summary>
    Private Function RowToClass(ByVal DR As DataRow) As Boolean
        Dim Ret As Boolean = False
        Try
            m_RefNo = CLng(IIf(DR.Item("InvoicePreferencesID").Equals(System.DBNull.Value), 0, DR.Item("InvoicePreferencesID")))
            m_PrefixIndex = CLng(IIf(DR.Item("PrefixIndex").Equals(System.DBNull.Value), 0, DR.Item("PrefixIndex")))
            m_Prefix = CStr(IIf(DR.Item("Prefix").Equals(System.DBNull.Value), String.Empty, DR.Item("Prefix")))
            m_PreSeparatorIndex = CLng(IIf(DR.Item("PreSeparatorIndex").Equals(System.DBNull.Value), 0, DR.Item("PreSeparatorIndex")))
            m_PreSeparator = CStr(IIf(DR.Item("PreSeparator").Equals(System.DBNull.Value), String.Empty, DR.Item("PreSeparator")))
            m_StartNumber = CLng(IIf(DR.Item("StartNumber").Equals(System.DBNull.Value), 1, DR.Item("StartNumber")))
            m_NumberIncrement = CLng(IIf(DR.Item("NumberIncrement").Equals(System.DBNull.Value), 1, DR.Item("NumberIncrement")))
            m_SufSeparatorIndex = CLng(IIf(DR.Item("SufSeparatorIndex").Equals(System.DBNull.Value), 0, DR.Item("SufSeparatorIndex")))
            m_SufSeparator = CStr(IIf(DR.Item("SufSeparator").Equals(System.DBNull.Value), String.Empty, DR.Item("SufSeparator")))
            m_SuffixIndex = CLng(IIf(DR.Item("SuffixIndex").Equals(System.DBNull.Value), 0, DR.Item("SuffixIndex")))
            m_Suffix = CStr(IIf(DR.Item("Suffix").Equals(System.DBNull.Value), String.Empty, DR.Item("Suffix")))

            Ret = True
        Catch ex As Exception
            Ret = False
            Throw
        End Try
        Return Ret
    End Function


    ''' <summary>
    ''' No validation or dirty check happens here. InsertData and UpdateData each return True
    ''' without touching the database when m_Dirty is False.
    ''' </summary>
    Public Function Save() As Boolean
        Dim RetVal As Boolean = False

        If m_RefNo = 0 Then

            RetVal = InsertData()
        Else
            RetVal = UpdateData()
        End If

        Return RetVal
    End Function


    Private Function InsertData() As Boolean
        Dim bReturn As Boolean = False
        Dim sbFields As New StringBuilder
        Dim sbValues As New StringBuilder
        ' Ten slots, indexes 0 to 9, one for each column. They are filled in the same order as the
        ' placeholders appear in VALUES.
        Dim aDbParameters(9) As System.Data.Common.DbParameter
        Dim aNewNumber As Long = 0
        If m_Dirty Then
            sbFields.Append("INSERT INTO InvoicePreferences (")
            sbValues.Append(" VALUES(")


            sbFields.Append("PrefixIndex, ")
            sbValues.Append("@PREIND, ")
            aDbParameters(0) = DAC_DAL.Dac.Parameter("@PREIND", m_PrefixIndex)

            sbFields.Append("Prefix, ")
            sbValues.Append("@PREF, ")
            ' An empty Prefix is stored as NULL, and RowToClass reads NULL back as String.Empty,
            ' so the value round-trips. The other three text columns follow the same pattern.
            If String.IsNullOrEmpty(m_Prefix) Then
                aDbParameters(1) = DAC_DAL.Dac.Parameter("@PREF", System.DBNull.Value)
            Else
                aDbParameters(1) = DAC_DAL.Dac.Parameter("@PREF", m_Prefix)
            End If


            sbFields.Append("PreSeparatorIndex, ")
            sbValues.Append("@PRESEPIND, ")
            aDbParameters(2) = DAC_DAL.Dac.Parameter("@PRESEPIND", m_PreSeparatorIndex)


            sbFields.Append("PreSeparator, ")
            sbValues.Append("@PRES, ")
            If String.IsNullOrEmpty(m_PreSeparator) Then
                aDbParameters(3) = DAC_DAL.Dac.Parameter("@PRES", System.DBNull.Value)
            Else
                aDbParameters(3) = DAC_DAL.Dac.Parameter("@PRES", m_PreSeparator)
            End If


            sbFields.Append("StartNumber, ")
            sbValues.Append("@SNUM, ")
            aDbParameters(4) = DAC_DAL.Dac.Parameter("@SNUM", m_StartNumber)


            sbFields.Append("NumberIncrement, ")
            sbValues.Append("@NUMI, ")
            aDbParameters(5) = DAC_DAL.Dac.Parameter("@NUMI", m_NumberIncrement)


            sbFields.Append("SufSeparatorIndex, ")
            sbValues.Append("@SUFSEPIND, ")
            aDbParameters(6) = DAC_DAL.Dac.Parameter("@SUFSEPIND", m_SufSeparatorIndex)


            sbFields.Append("SufSeparator, ")
            sbValues.Append("@SUFS, ")
            If String.IsNullOrEmpty(m_SufSeparator) Then
                aDbParameters(7) = DAC_DAL.Dac.Parameter("@SUFS", System.DBNull.Value)
            Else
                aDbParameters(7) = DAC_DAL.Dac.Parameter("@SUFS", m_SufSeparator)
            End If


            sbFields.Append("SuffixIndex, ")
            sbValues.Append("@SUFIND, ")
            aDbParameters(8) = DAC_DAL.Dac.Parameter("@SUFIND", m_SuffixIndex)


            sbFields.Append("Suffix)")
            sbValues.Append("@SUFF)")
            If String.IsNullOrEmpty(m_Suffix) Then
                aDbParameters(9) = DAC_DAL.Dac.Parameter("@SUFF", System.DBNull.Value)
            Else
                aDbParameters(9) = DAC_DAL.Dac.Parameter("@SUFF", m_Suffix)
            End If

            ' The VALUES clause is appended after the column list to form one statement, e.g.
            ' INSERT INTO InvoicePreferences (PrefixIndex, ..., Suffix) VALUES(@PREIND, ...,
            ' @SUFF).
            sbFields.Append(sbValues.ToString)

            ' The return value is taken as the new InvoicePreferencesID. If it is 0, the object
            ' keeps RefNo 0, stays dirty and Save returns False, so a later Save runs the INSERT
            ' again.
            aNewNumber = DAC_DAL.Dac.ExecNonQueryParam(sbFields.ToString, aDbParameters)
            If aNewNumber <> 0 Then
                m_RefNo = aNewNumber
                m_Dirty = False
                bReturn = True
            End If


        Else
            bReturn = True
        End If
        Return bReturn
    End Function

    Private Function UpdateData() As Boolean
        Dim bReturn As Boolean = False
        Dim sb As New StringBuilder
        ' Eleven slots: the ten columns, plus @RefNo for the WHERE clause in slot 10.
        Dim aDbParameters(10) As System.Data.Common.DbParameter
        If m_Dirty Then

            sb.Append("UPDATE InvoicePreferences SET ")

            sb.Append("PrefixIndex = @PREIND, ")
            aDbParameters(0) = DAC_DAL.Dac.Parameter("@PREIND", m_PrefixIndex)

            sb.Append("Prefix = @PREF, ")
            If String.IsNullOrEmpty(m_Prefix) Then
                aDbParameters(1) = DAC_DAL.Dac.Parameter("@PREF", System.DBNull.Value)
            Else
                aDbParameters(1) = DAC_DAL.Dac.Parameter("@PREF", m_Prefix)
            End If

            sb.Append("PreSeparatorIndex = @PRESEPIND, ")
            aDbParameters(2) = DAC_DAL.Dac.Parameter("@PRESEPIND", m_PreSeparatorIndex)

            sb.Append("PreSeparator = @PRES, ")
            If String.IsNullOrEmpty(m_PreSeparator) Then
                aDbParameters(3) = DAC_DAL.Dac.Parameter("@PRES", System.DBNull.Value)
            Else
                aDbParameters(3) = DAC_DAL.Dac.Parameter("@PRES", m_PreSeparator)
            End If

            sb.Append("StartNumber = @SNUM, ")
            aDbParameters(4) = DAC_DAL.Dac.Parameter("@SNUM", m_StartNumber)


            sb.Append("NumberIncrement = @NUMI, ")
            aDbParameters(5) = DAC_DAL.Dac.Parameter("@NUMI", m_NumberIncrement)

            sb.Append("SufSeparatorIndex = @SUFSEPIND, ")
            aDbParameters(6) = DAC_DAL.Dac.Parameter("@SUFSEPIND", m_SufSeparatorIndex)


            sb.Append("SufSeparator = @SUFS, ")
            If String.IsNullOrEmpty(m_SufSeparator) Then
                aDbParameters(7) = DAC_DAL.Dac.Parameter("@SUFS", System.DBNull.Value)
            Else
                aDbParameters(7) = DAC_DAL.Dac.Parameter("@SUFS", m_SufSeparator)
            End If

            sb.Append("SuffixIndex = @SUFIND, ")
            aDbParameters(8) = DAC_DAL.Dac.Parameter("@SUFIND", m_SuffixIndex)

            ' This is the last assignment, so there is no trailing comma and WHERE follows
            ' directly.
            sb.Append("Suffix = @SUFF ")
            If String.IsNullOrEmpty(m_Suffix) Then
                aDbParameters(9) = DAC_DAL.Dac.Parameter("@SUFF", System.DBNull.Value)
            Else
                aDbParameters(9) = DAC_DAL.Dac.Parameter("@SUFF", m_Suffix)
            End If

            sb.Append("WHERE InvoicePreferencesID = @RefNo")
            aDbParameters(10) = DAC_DAL.Dac.Parameter("@RefNo", m_RefNo)
            ' The returned value is not checked. Success is reported once the statement runs
            ' without throwing, and the object becomes clean.
            DAC_DAL.Dac.ExecNonQueryParam(sb.ToString, aDbParameters)
            m_Dirty = False
            bReturn = True
        Else
            bReturn = True
        End If
        Return bReturn
    End Function


#End Region

End Class
