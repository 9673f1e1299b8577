' Represents one client-to-group link stored as a row of the Groups table, plus an in-memory list
' of child links for groups that have sub groups. Refno is the row key and also serves as the
' saved flag: 0 (Nothing for a Long) means no row exists yet. Callers therefore choose InsertData,
' UpdateData or Delete from Refno and Checked. Insert and update both read column values from
' OtherGUIDs and GroupName, so OtherGUIDs must be set before either is called.
Imports System.Text

Public Class ClsDistributionGroupItems


    ''' <summary>
    ''' Created lazily by AddSubGroupItem. It stays Nothing for groups that never receive children,
    ''' and callers test for Nothing to tell leaf groups from parent groups.
    ''' </summary>
    Private m_lstsubgroupitems As List(Of ClsDistributionGroupItems)
    Private _Refno As Long
    Private _ClientNo As Long
    Private _GroupRefno As Long
    Private _GroupName As String
    Private _Checked As Boolean
    Private _OtherGUIDs As clsOTHERGUIDs
    Private _ListOfSubGroups As List(Of clsDistributionGroup)
    ''' <summary>
    ''' Holds the GroupRefno of the parent group this group sits under, or 0 for a top-level group.
    ''' </summary>
    Private _SubGroupRefno As Long
    Public Property Refno() As Long
        Get
            Return _Refno
        End Get
        Set(ByVal value As Long)
            _Refno = value
        End Set
    End Property
    Public Property ClientNo() As Long
        Get
            Return _ClientNo
        End Get
        Set(ByVal value As Long)
            _ClientNo = value
        End Set
    End Property
    Public Property GroupRefno() As Long
        Get
            Return _GroupRefno
        End Get
        Set(ByVal value As Long)
            _GroupRefno = value
        End Set
    End Property
    Public Property GroupName() As String
        Get
            Return _GroupName
        End Get
        Set(ByVal value As String)
            _GroupName = value
        End Set
    End Property
    Public Property Checked() As Boolean
        Get
            Return _Checked
        End Get
        Set(ByVal value As Boolean)
            _Checked = value
        End Set
    End Property
    Public Property OtherGUIDs() As clsOTHERGUIDs
        Get
            Return _OtherGUIDs
        End Get
        Set(ByVal value As clsOTHERGUIDs)
            _OtherGUIDs = value
        End Set
    End Property
    Public Property ListOfSubGroups() As List(Of clsDistributionGroup)
        Get
            Return _ListOfSubGroups
        End Get
        Set(ByVal value As List(Of clsDistributionGroup))
            _ListOfSubGroups = value
        End Set
    End Property
    ''' <summary>
    ''' Read-only: the list changes only through AddSubGroupItem, and it is Nothing rather than
    ''' empty until the first child is added.
    ''' </summary>
    Public ReadOnly Property ListOfSubGroupItems() As List(Of ClsDistributionGroupItems)
        Get
            Return m_lstsubgroupitems
        End Get

    End Property
    Public Property SubGroupRefno() As Long
        Get
            Return _SubGroupRefno
        End Get
        Set(ByVal value As Long)
            _SubGroupRefno = value
        End Set
    End Property
    Public Sub AddSubGroupItem(ByVal oSub As ClsDistributionGroupItems)
        If m_lstsubgroupitems Is Nothing Then
            m_lstsubgroupitems = New List(Of ClsDistributionGroupItems)
        End If

        m_lstsubgroupitems.Add(oSub)
    End Sub
    ''' <summary>
    ''' Overwrites every column of the Groups row whose RefNo equals Refno with the current field
    ''' values. An empty or Nothing GUID from OtherGUIDs is written as the text "N/A", while an
    ''' empty GroupName is written as NULL. prmArray(10) gives 11 slots, one per placeholder: ten
    ''' SET columns and the WHERE key.
    ''' </summary>
    Public Function UpdateData()
        Dim sbSql As New Text.StringBuilder
        Dim prmArray(10) As Common.DbParameter

        sbSql.Append("UPDATE Groups SET ")

        sbSql.Append("[ClientNo] = @ClientNo,")
        prmArray(0) = DAC_DAL.Dac.Parameter("@ClientNo", _ClientNo)

        ' Reads _OtherGUIDs directly, so a Nothing OtherGUIDs throws a NullReferenceException here
        ' before any SQL is sent.
        sbSql.Append("[GUIDTAX] = @GTAX,")
        If String.IsNullOrEmpty(_OtherGUIDs.TAX) Then
            prmArray(1) = DAC_DAL.Dac.Parameter("@GTAX", "N/A")
        Else
            prmArray(1) = DAC_DAL.Dac.Parameter("@GTAX", _OtherGUIDs.TAX)
        End If

        sbSql.Append("[GUIDCT] = @GCT,")
        If String.IsNullOrEmpty(_OtherGUIDs.CT) Then
            prmArray(2) = DAC_DAL.Dac.Parameter("@GCT", "N/A")
        Else
            prmArray(2) = DAC_DAL.Dac.Parameter("@GCT", _OtherGUIDs.CT)
        End If
        sbSql.Append("[GUIDAP] = @GAP,")
        If String.IsNullOrEmpty(_OtherGUIDs.AP) Then
            prmArray(3) = DAC_DAL.Dac.Parameter("@GAP", "N/A")
        Else
            prmArray(3) = DAC_DAL.Dac.Parameter("@GAP", _OtherGUIDs.AP)
        End If
        sbSql.Append("[GUIDPay] = @GPAY,")
        If String.IsNullOrEmpty(_OtherGUIDs.Pay) Then
            prmArray(4) = DAC_DAL.Dac.Parameter("@GPAY", "N/A")
        Else
            prmArray(4) = DAC_DAL.Dac.Parameter("@GPAY", _OtherGUIDs.Pay)
        End If
        sbSql.Append("[GUIDTRUSTS] = @GTRUST,")
        If String.IsNullOrEmpty(_OtherGUIDs.Trusts) Then
            prmArray(5) = DAC_DAL.Dac.Parameter("@GTRUST", "N/A")
        Else
            prmArray(5) = DAC_DAL.Dac.Parameter("@GTRUST", _OtherGUIDs.Trusts)
        End If

        sbSql.Append("[GUIDP11D] = @GP11D,")
        If String.IsNullOrEmpty(_OtherGUIDs.P11D) Then
            prmArray(6) = DAC_DAL.Dac.Parameter("@GP11D", "N/A")
        Else
            prmArray(6) = DAC_DAL.Dac.Parameter("@GP11D", _OtherGUIDs.P11D)
        End If
        sbSql.Append("[GUIDAccountsPlus] = @GAPLUS,")
        If String.IsNullOrEmpty(_OtherGUIDs.AccountsPlus) Then
            prmArray(7) = DAC_DAL.Dac.Parameter("@GAPLUS", "N/A")
        Else
            prmArray(7) = DAC_DAL.Dac.Parameter("@GAPLUS", _OtherGUIDs.AccountsPlus)
        End If
        sbSql.Append("[GroupName] = @GNAME,")

        If String.IsNullOrEmpty(_GroupName) Then
            prmArray(8) = DAC_DAL.Dac.Parameter("@GNAME", DBNull.Value)
        Else
            prmArray(8) = DAC_DAL.Dac.Parameter("@GNAME", _GroupName)
        End If
        ' The last SET column has no trailing comma because the WHERE clause follows directly.
        sbSql.Append("[GroupRefno] = @GREFNO ")
        prmArray(9) = DAC_DAL.Dac.Parameter("@GREFNO", _GroupRefno)
        sbSql.Append("WHERE RefNo = @RefNo")
        prmArray(10) = DAC_DAL.Dac.Parameter("@RefNo", _Refno)
        DAC_DAL.Dac.ExecNonQueryParam(sbSql.ToString, prmArray)

    End Function
    ''' <summary>
    ''' Builds the column list and the VALUES list side by side in two builders. Each parameter slot
    ''' is filled in the same order as its placeholder, so column, placeholder and value stay
    ''' aligned. Adding a column means extending all three and the array size. prmArray(9) gives the
    ''' 10 slots used. Empty GUIDs become "N/A" and an empty GroupName becomes NULL, as in
    ''' UpdateData.
    ''' </summary>
    Public Function InsertData() As Boolean
        Dim sbSql, sbVals As New Text.StringBuilder
        Dim prmArray(9) As Common.DbParameter

        sbSql.Append("INSERT INTO Groups (")
        sbVals.Append(" VALUES(")
        sbSql.Append("[ClientNo],")
        sbVals.Append("@ClientNo,")
        prmArray(0) = DAC_DAL.Dac.Parameter("@ClientNo", _ClientNo)
        sbSql.Append("[GUIDTAX],")
        sbVals.Append("@GTAX,")
        If String.IsNullOrEmpty(_OtherGUIDs.TAX) Then
            prmArray(1) = DAC_DAL.Dac.Parameter("@GTAX", "N/A")
        Else
            prmArray(1) = DAC_DAL.Dac.Parameter("@GTAX", _OtherGUIDs.TAX)
        End If
        sbSql.Append("[GUIDCT],")
        sbVals.Append("@GCT,")
        If String.IsNullOrEmpty(_OtherGUIDs.CT) Then
            prmArray(2) = DAC_DAL.Dac.Parameter("@GCT", "N/A")
        Else
            prmArray(2) = DAC_DAL.Dac.Parameter("@GCT", _OtherGUIDs.CT)
        End If
        sbSql.Append("[GUIDAP],")
        sbVals.Append("@GAP,")
        If String.IsNullOrEmpty(_OtherGUIDs.AP) Then
            prmArray(3) = DAC_DAL.Dac.Parameter("@GAP", "N/A")
        Else
            prmArray(3) = DAC_DAL.Dac.Parameter("@GAP", _OtherGUIDs.AP)
        End If
        sbSql.Append("[GUIDPay],")
        sbVals.Append("@GPAY,")
        If String.IsNullOrEmpty(_OtherGUIDs.Pay) Then
            prmArray(4) = DAC_DAL.Dac.Parameter("@GPAY", "N/A")
        Else
            prmArray(4) = DAC_DAL.Dac.Parameter("@GPAY", _OtherGUIDs.Pay)
        End If
        sbSql.Append("[GUIDTRUSTS],")
        sbVals.Append("@GTRUST,")
        If String.IsNullOrEmpty(_OtherGUIDs.Trusts) Then
            prmArray(5) = DAC_DAL.Dac.Parameter("@GTRUST", "N/A")
        Else
            prmArray(5) = DAC_DAL.Dac.Parameter("@GTRUST", _OtherGUIDs.Trusts)
        End If
        sbSql.Append("[GUIDP11D],")
        sbVals.Append("@GP11D,")
        If String.IsNullOrEmpty(_OtherGUIDs.P11D) Then
            prmArray(6) = DAC_DAL.Dac.Parameter("@GP11D", "N/A")
        Else
            prmArray(6) = DAC_DAL.Dac.Parameter("@GP11D", _OtherGUIDs.P11D)
        End If
        sbSql.Append("[GUIDAccountsPlus],")
        sbVals.Append("@GAPLUS,")
        If String.IsNullOrEmpty(_OtherGUIDs.AccountsPlus) Then
            prmArray(7) = DAC_DAL.Dac.Parameter("@GAPLUS", "N/A")
        Else
            prmArray(7) = DAC_DAL.Dac.Parameter("@GAPLUS", _OtherGUIDs.AccountsPlus)
        End If
        sbSql.Append("[GroupName],")
        sbVals.Append("@GNAME,")
        If String.IsNullOrEmpty(_GroupName) Then
            prmArray(8) = DAC_DAL.Dac.Parameter("@GNAME", DBNull.Value)
        Else
            prmArray(8) = DAC_DAL.Dac.Parameter("@GNAME", _GroupName)
        End If
        sbSql.Append("[GroupRefno])")
        sbVals.Append("@GREFNO)")
        prmArray(9) = DAC_DAL.Dac.Parameter("@GREFNO", _GroupRefno)

        ' Joins the two builders into, for example, INSERT INTO Groups
        ' ([ClientNo],...,[GroupRefno]) VALUES(@ClientNo,...,@GREFNO).
        sbSql.Append(sbVals.ToString)
        ' Stores whatever ExecNonQueryParam returns as Refno. That value then decides whether
        ' later saves update or delete this row instead of inserting it again.
        _Refno = DAC_DAL.Dac.ExecNonQueryParam(sbSql.ToString, prmArray)

    End Function

    ''' <summary>
    ''' Removes the row by Refno, then sets Refno to 0. The item then counts as unsaved, so a later
    ''' save with Checked True inserts a new row.
    ''' </summary>
    Public Function Delete()

        DAC_DAL.Dac.ExecNonQuery(("Delete from Groups where Refno = " & _Refno).ToString)
        _Refno = Nothing
    End Function
    ''' <summary>
    ''' Inserts only when Refno is 0; an item that already has a row is left unchanged.
    ''' </summary>
    Public Sub Save()

        If _Refno = Nothing Then
            InsertData()
        End If

    End Sub
    Public Sub New()


    End Sub
    
End Class
