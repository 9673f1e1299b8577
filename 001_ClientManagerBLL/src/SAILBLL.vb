' Reads and writes SAIL table rows for a client, and holds one record's values as plain
' properties: an id, a client id, an address id and a set of yes/no register flags. The properties
' are never read by the methods. GetBy_Client_Id, Add and Update all work through one typed table
' adapter, which the Adapter property creates on first use; IsAD0_RecordSent queries the table
' directly through Dac. GetBy_Client_Id sets a where clause on the adapter before fetching. Add
' and Update write changes back and then accept them, and dispose releases the adapter when the
' caller is finished.
Imports ClientManager_DAL
Imports DAC_DAL

Public Class SAILBLL

#Region "Declarations"
    Private _Id As String = ""
    Private _Client_Id As String = ""
    Private _Address_Id As String = ""
    Private _RegisterOfMembers As Boolean = False
    Private _RegisterOfDirectors As Boolean = False
    Private _DirectorsServiceContracts As Boolean = False
    Private _DirectorsIndemnities As Boolean = False
    Private _RegisterOfSecretaries As Boolean = False
    Private _RecordsOfResolutions As Boolean = False
    Private _OwnSharesPrivateCapital As Boolean = False
    Private _RegisterOfDebentureHolders As Boolean = False
    Private _ReportToMembers As Boolean = False
    Private _RegisterOfInterests As Boolean = False
    Private _InstrOfCharges_EWI As Boolean = False
    Private _InstrOfCharges_SCO As Boolean = False
    ''' <summary>
    ''' Starts as Nothing and is filled only by the Adapter property, so a SAILBLL that never reads
    ''' or writes data never opens an adapter.
    ''' </summary>
    Private _Adapter As ds_ClientManagerTableAdapters.SAILTableAdapter = Nothing

#End Region

#Region "Properties"
    Public Property Id() As String
        Get
            Return _Id
        End Get
        Set(ByVal value As String)
            _Id = value

        End Set
    End Property
    Public Property Client_Id() As String
        Get
            Return _Client_Id
        End Get
        Set(ByVal value As String)
            _Client_Id = value

        End Set
    End Property
    Public Property Address_Id() As String
        Get
            Return _Address_Id
        End Get
        Set(ByVal value As String)
            _Address_Id = value

        End Set
    End Property
    Public Property RegisterOfMembers() As Boolean
        Get
            Return _RegisterOfMembers
        End Get
        Set(ByVal value As Boolean)
            _RegisterOfMembers = value

        End Set
    End Property
    Public Property RegisterOfDirectors() As Boolean
        Get
            Return _RegisterOfDirectors
        End Get
        Set(ByVal value As Boolean)
            _RegisterOfDirectors = value

        End Set
    End Property
    Public Property DirectorsServiceContracts() As Boolean
        Get
            Return _DirectorsServiceContracts
        End Get
        Set(ByVal value As Boolean)
            _DirectorsServiceContracts = value

        End Set
    End Property
    Public Property DirectorsIndemnities() As Boolean
        Get
            Return _DirectorsIndemnities
        End Get
        Set(ByVal value As Boolean)
            _DirectorsIndemnities = value

        End Set
    End Property
    Public Property RegisterOfSecretaries() As Boolean
        Get
            Return _RegisterOfSecretaries
        End Get
        Set(ByVal value As Boolean)
            _RegisterOfSecretaries = value

        End Set
    End Property
    Public Property RecordsOfResolutions() As Boolean
        Get
            Return _RecordsOfResolutions
        End Get
        Set(ByVal value As Boolean)
            _RecordsOfResolutions = value

        End Set
    End Property
    Public Property OwnSharesPrivateCapital() As Boolean
        Get
            Return _OwnSharesPrivateCapital
        End Get
        Set(ByVal value As Boolean)
            _OwnSharesPrivateCapital = value

        End Set
    End Property
    Public Property RegisterOfDebentureHolders() As Boolean
        Get
            Return _RegisterOfDebentureHolders
        End Get
        Set(ByVal value As Boolean)
            _RegisterOfDebentureHolders = value

        End Set
    End Property
    Public Property ReportToMembers() As Boolean
        Get
            Return _ReportToMembers
        End Get
        Set(ByVal value As Boolean)
            _ReportToMembers = value

        End Set
    End Property
    Public Property RegisterOfInterests() As Boolean
        Get
            Return _RegisterOfInterests
        End Get
        Set(ByVal value As Boolean)
            _RegisterOfInterests = value

        End Set
    End Property
    Public Property InstrOfCharges_EWI() As Boolean
        Get
            Return _InstrOfCharges_EWI
        End Get
        Set(ByVal value As Boolean)
            _InstrOfCharges_EWI = value

        End Set
    End Property
    Public Property InstrOfCharges_SCO() As Boolean
        Get
            Return _InstrOfCharges_SCO
        End Get
        Set(ByVal value As Boolean)
            _InstrOfCharges_SCO = value

        End Set
    End Property

    Private ReadOnly Property Adapter() As ds_ClientManagerTableAdapters.SAILTableAdapter
        Get
            ' Lazy creation: the first caller builds the adapter and every later call in this
            ' instance reuses that same object.
            If _Adapter Is Nothing Then
                _Adapter = New ds_ClientManagerTableAdapters.SAILTableAdapter
            End If
            Return _Adapter
        End Get
    End Property

#End Region

#Region "Methods"

    Public Function GetBy_Client_Id(Client_IdIn As String) As ds_ClientManager.SAILDataTable
        Dim tbl As New ds_ClientManager.SAILDataTable
        Dim sb As New Text.StringBuilder
        ' Single quotes are doubled so the id stays inside the quoted literal, e.g. ab'c becomes
        ' Client_Id = 'ab''c'.
        sb.AppendFormat("Client_Id = '{0}'", Replace(Client_IdIn, "'", "''"))
        ' The filter must be set before GetData, because GetData uses whatever where clause the
        ' adapter currently holds.
        Me.Adapter.SetWhereClause(sb.ToString)
        Try
            tbl = Me.Adapter.GetData()
        Catch ex As Exception
            Throw ex
        Finally
            ' Runs whether or not the fetch throws, so the adapter is disposed on both paths and
            ' the caught exception is rethrown after it.
            Me.Adapter.Dispose()
        End Try
        Return tbl
    End Function

    Public Function Add(tbIn As ds_ClientManager.SAILRow) As Integer
        Dim iRows As Integer = 0
        Try
            ' Update on a single row writes it according to its RowState (insert, update or
            ' delete) and returns the number of rows affected.
            iRows = Me.Adapter.Update(tbIn)
            ' Accepting marks the row unchanged, so a later Update does not send it again; if
            ' Update throws, this line is skipped and the row keeps its pending state.
            tbIn.AcceptChanges()
        Catch ex As Exception
            Throw ex
        End Try
        Return iRows
    End Function

    Public Function Update(tbIn As ds_ClientManager.SAILDataTable) As Integer
        Dim iRows As Integer = 0
        Try
            ' GetChanges returns Nothing when no row was added, changed or deleted; in that case
            ' nothing is sent and the count stays 0.
            Dim tbChanges As DataTable = tbIn.GetChanges
            If tbChanges IsNot Nothing Then iRows = Me.Adapter.Update(tbChanges)
            tbIn.AcceptChanges()
        Catch ex As DBConcurrencyException
            ' On a concurrency clash the user is warned and 0 is returned instead of throwing;
            ' AcceptChanges was skipped, so tbIn still holds its unsaved edits.
            MsgBox("Another User is currently updating this record so this update will not be saved." & vbCrLf & vbCrLf & _
                       " It is recommended that you close down the current process, investigate the changes made by your co-worker and try again", _
                       MsgBoxStyle.Exclamation, "Concurrency Error")
            iRows = 0
        Catch ex As Exception
            Throw ex
        End Try
        Return iRows
    End Function

    ''' <summary>
    ''' Returns True when any SAIL row for the client has sColumn1 True and sColumn2 False, e.g. a
    ''' row with (True, False) gives True, while (True, True) or (False, False) give False.
    ''' </summary>
    Public Function IsAD0_RecordSent(sColumn1 As String, sColumn2 As String, sGUID As String) As Boolean
        Dim bSent As Boolean = False
        ' The column names are bracketed with any ] doubled, and the GUID has its quotes doubled,
        ' so caller text stays inside the identifiers and the literal.
        Dim sSQL As String = "SELECT [" + Replace(sColumn1, "]", "]]") + "], [" + Replace(sColumn2, "]", "]]") + "] " + _
        "FROM SAIL " + _
        "WHERE client_id = '" + Replace(sGUID, "'", "''") + "' "
        Dim reader As DataTable

        Try
            reader = Dac.ExecDataReader(sSQL, False)

            For Each r As DataRow In reader.Rows
                ' The loop does not stop at the first match; one matching row is enough, and later
                ' rows cannot reset the flag to False.
                If (r.Item(sColumn2) = False) AndAlso (r.Item(sColumn1) = True) Then
                    bSent = True
                End If
            Next

        Catch ex As Exception
            Throw ex
        End Try

        Return bSent

    End Function

#End Region

#Region "Constructor"
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Disposes only if the Adapter property ever created one; a fresh instance has nothing to
    ''' release.
    ''' </summary>
    Public Sub dispose()
        If _Adapter IsNot Nothing Then
            _Adapter.Dispose()
        End If
    End Sub

#End Region

End Class
