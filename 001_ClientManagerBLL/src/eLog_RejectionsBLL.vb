' Holds one rejection record as a plain property bag and wraps the eLog rejections table adapter
' for loading, updating and inserting those records. Each data method reaches the table through
' the lazily created Adapter property and disposes it in a Finally block. The _Adapter field keeps
' that same instance for the next call, and dispose releases it when the caller is finished.
Imports ClientManager_DAL.ds_ClientManagerTableAdapters
Imports System.ComponentModel

Public Class eLog_RejectionsBLL


#Region " Business Class "

    ''' <summary>
    ''' Backing fields for the properties below. Every value, including the instance number, is held
    ''' as text.
    ''' </summary>
    Private idField As String

    Private statusDetails_IdField As String

    Private rejectCodeField As String

    Private descriptionField As String

    Private instanceNumberField As String

    Public Property Id() As String
        Get
            Return Me.idField
        End Get
        Set(ByVal value As String)
            Me.idField = value
        End Set
    End Property

    Public Property StatusDetails_Id() As String
        Get
            Return Me.statusDetails_IdField
        End Get
        Set(ByVal value As String)
            Me.statusDetails_IdField = value
        End Set
    End Property

    Public Property RejectCode() As String
        Get
            Return Me.rejectCodeField
        End Get
        Set(ByVal value As String)
            Me.rejectCodeField = value
        End Set
    End Property

    Public Property Description() As String
        Get
            Return Me.descriptionField
        End Get
        Set(ByVal value As String)
            Me.descriptionField = value
        End Set
    End Property

    Public Property InstanceNumber() As String
        Get
            Return Me.instanceNumberField
        End Get
        Set(ByVal value As String)
            Me.instanceNumberField = value
        End Set
    End Property

#End Region

#Region "Save Methods"

    Private _Adapter As elog_RejectionsTableAdapter = Nothing
    Private ReadOnly Property Adapter() As elog_RejectionsTableAdapter
        Get
            If _Adapter Is Nothing Then
                _Adapter = New elog_RejectionsTableAdapter
            End If
            Return _Adapter
        End Get
    End Property

    ''' <summary>
    ''' Fills the table the caller passes in rather than a new one, so the caller keeps its own
    ''' table reference. Returns False on success and rethrows on failure.
    ''' </summary>
    Function Fill_All(ByVal DatasetTableIn As ClientManager_DAL.ds_ClientManager.eLog_RejectionsDataTable) As Boolean
        Dim Result As Boolean = False
        Try
            Adapter.Fill(DatasetTableIn)
        Catch ex As Exception
            Result = True
            Throw ex
        Finally
            Adapter.Dispose()
        End Try
        Return Result
    End Function

    ''' <summary>
    ''' On success, the empty table created here is replaced by the one GetData returns.
    ''' </summary>
    Function Get_All() As ClientManager_DAL.ds_ClientManager.eLog_RejectionsDataTable
        Dim Result As New ClientManager_DAL.ds_ClientManager.eLog_RejectionsDataTable
        Try
            Result = Adapter.GetData()
        Catch ex As Exception
            Throw ex
        Finally
            Adapter.Dispose()
        End Try
        Return Result
    End Function

    ''' <summary>
    ''' Sends the table's added, changed and deleted rows to the database through the adapter. False
    ''' means the update finished, and any error is rethrown.
    ''' </summary>
    Function Update(ByVal Log_in As ClientManager_DAL.ds_ClientManager.eLog_RejectionsDataTable) As Boolean
        Dim Result As Boolean = False
        Try
            Adapter.Update(Log_in)
        Catch ex As Exception
            Result = True
            Throw ex
        Finally
            Adapter.Dispose()
        End Try
        Return Result
    End Function

    ''' <summary>
    ''' Arguments are passed to the adapter in the same order in which they are declared here.
    ''' </summary>
    Function Insert(ByVal IdIn As String, ByVal StatusDetails_IdIn As String, ByVal RejectCodeIn As String, ByVal DescriptionIn As String, ByVal InstanceNumberIn As String) As Boolean
        Dim Result As Boolean = False
        Try
            Adapter.Insert(IdIn, StatusDetails_IdIn, RejectCodeIn, DescriptionIn, InstanceNumberIn)
        Catch ex As Exception
            Result = True
            Throw ex
        Finally
            Adapter.Dispose()
        End Try
        Return Result
    End Function


    Function Delete(ByVal Id_In As String) As Boolean

        Return True
    End Function

#End Region

    ''' <summary>
    ''' Releases the adapter only if a data call created it. The field still refers to the disposed
    ''' instance afterwards.
    ''' </summary>
    Public Sub dispose()
        If _Adapter IsNot Nothing Then
            _Adapter.Dispose()
        End If
    End Sub
End Class
