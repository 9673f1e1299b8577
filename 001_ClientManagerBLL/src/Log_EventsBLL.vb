' Wraps the generated Log_Events table adapter with fill, get, save and insert calls for the event
' log, and all of them share one adapter instance. The adapter is created on first use and cached
' in _Adapter. Filtered methods pass an escaped WHERE clause to the adapter before the fill or
' query, so the clause must be set before the data call. Most methods dispose the adapter in
' Finally, and dispose releases it when the caller is done.
Imports System.Text
Public Class Log_EventsBLL
''' <summary>
''' Nothing until the Adapter property first runs; that instance then serves every later call.
''' </summary>
Private _Adapter As ClientManager_DAL.ds_ClientManagerTableAdapters.Log_EventsTableAdapter = Nothing
Private ReadOnly Property Adapter() As ClientManager_DAL.ds_ClientManagerTableAdapters.Log_EventsTableAdapter
    Get
        If _Adapter Is Nothing Then
            _Adapter = New ClientManager_DAL.ds_ClientManagerTableAdapters.Log_EventsTableAdapter()
        End If
        Return _Adapter
    End Get
End Property
''' <summary>
''' Returns False on success; on failure it sets True but rethrows, so callers get an exception
''' rather than True.
''' </summary>
Public Function Fill_All(ByVal DatasetTableIn As ClientManager_DAL.ds_ClientManager.Log_EventsDataTable) As Boolean

    Dim nReturn As Boolean = 0
    Try
        Adapter.Fill(DatasetTableIn)
    Catch ex As Exception
        nReturn = True
        Throw ex

    Finally
        Adapter.Dispose()
    End Try
    Return nReturn

End Function
Public Function FillBy_Id(ByVal DatasetTableIn As ClientManager_DAL.ds_ClientManager.Log_EventsDataTable, ByVal Id_In As String) As Boolean
    Dim Filter As StringBuilder = New StringBuilder()

    ' Single quotes are doubled for the SQL literal, so a'b becomes Id = 'a''b'.
    Filter.AppendFormat("Id = '{0}'", Replace(Id_In, "'", "''"))
    Adapter.SetWhereClause(Filter.ToString())

    ' Unlike Fill_All, this method swallows errors, so a True return is the only sign that the
    ' fill failed.
    Dim nReturn As Boolean = 0
    Try
        Adapter.Fill(DatasetTableIn)
    Catch ex As Exception
        nReturn = True
    Finally
        Adapter.Dispose()
    End Try
    Return nReturn

End Function

Public Function FillBy_Client_Id(ByVal DatasetTableIn As ClientManager_DAL.ds_ClientManager.Log_EventsDataTable, ByVal Client_Id_In As String) As Boolean
    Dim Filter As StringBuilder = New StringBuilder()

    Filter.AppendFormat("Client_Id = '{0}'", Replace(Client_Id_In, "'", "''"))
    Adapter.SetWhereClause(Filter.ToString())

    Dim nReturn As Boolean = 0
    Try
        Adapter.Fill(DatasetTableIn)
    Catch ex As Exception
        nReturn = True
    Finally
        Adapter.Dispose()
    End Try
    Return nReturn

End Function

Public Function Get_All() As ClientManager_DAL.ds_ClientManager.Log_EventsDataTable

    Dim ntReturn As ClientManager_DAL.ds_ClientManager.Log_EventsDataTable = New ClientManager_DAL.ds_ClientManager.Log_EventsDataTable()
    Try
        ' GetData returns a fresh table in place of the empty one; on an exception the error is
        ' rethrown after the Finally disposal.
        ntReturn = Adapter.GetData()
    Catch ex As Exception
        Throw ex
    Finally
        Adapter.Dispose()
    End Try
    Return ntReturn

End Function
Public Function GetBy_Id(ByVal IdIn As String) As ClientManager_DAL.ds_ClientManager.Log_EventsDataTable
    Dim ntReturn As ClientManager_DAL.ds_ClientManager.Log_EventsDataTable = New ClientManager_DAL.ds_ClientManager.Log_EventsDataTable()
    Dim Filter As StringBuilder = New StringBuilder()

    Filter.AppendFormat("Id = '{0}'", Replace(IdIn, "'", "''"))
    Adapter.SetWhereClause(Filter.ToString())
    Try
        ntReturn = Adapter.GetData()
    Catch ex As Exception
        Throw ex
    Finally
        Adapter.Dispose()
    End Try
    Return ntReturn
End Function

Public Function GetBy_Client_Id(ByVal Client_IdIn As String) As ClientManager_DAL.ds_ClientManager.Log_EventsDataTable
    Dim ntReturn As ClientManager_DAL.ds_ClientManager.Log_EventsDataTable = New ClientManager_DAL.ds_ClientManager.Log_EventsDataTable()
    Dim Filter As StringBuilder = New StringBuilder()

    Filter.AppendFormat("Client_Id = '{0}'", Replace(Client_IdIn, "'", "''"))
    Adapter.SetWhereClause(Filter.ToString())
    Try
        ntReturn = Adapter.GetData()
    Catch ex As Exception
        Throw ex
    Finally
        Adapter.Dispose()
    End Try
    Return ntReturn
End Function

Public Function Add(ByVal tbIn As ClientManager_DAL.ds_ClientManager.Log_EventsDataTable) As Integer
    Dim nReturn As Integer = 0
    Try
        ' GetChanges returns Nothing when no row was added, modified or deleted; nothing is then
        ' written and 0 is returned.
        Dim tbChanges As ClientManager_DAL.ds_ClientManager.Log_EventsDataTable = CType(tbIn.GetChanges, ClientManager_DAL.ds_ClientManager.Log_EventsDataTable)
        If tbChanges IsNot Nothing Then nReturn = Adapter.Update(tbChanges)
        ' Marks every row unchanged after the write, so a second call without new edits sends
        ' nothing. An exception from Update skips this line and leaves the edits pending.
        tbIn.AcceptChanges()
    Catch ex As Exception
        Throw ex
    End Try
    Return nReturn
End Function
''' <summary>
''' Writes this one row according to its RowState and returns the number of rows affected.
''' </summary>
Public Function Add(ByVal tbIn As ClientManager_DAL.ds_ClientManager.Log_EventsRow) As Integer
    Dim nReturn As Integer = 0
    Try
        nReturn = Adapter.Update(tbIn)
        tbIn.AcceptChanges()
    Catch ex As Exception
        Throw ex
    End Try
    Return nReturn
End Function
Public Function Update(ByVal tbIn As ClientManager_DAL.ds_ClientManager.Log_EventsDataTable) As Integer
    Dim nReturn As Integer = 0
    Try
        Dim tbChanges As ClientManager_DAL.ds_ClientManager.Log_EventsDataTable = CType(tbIn.GetChanges, ClientManager_DAL.ds_ClientManager.Log_EventsDataTable)
        If tbChanges IsNot Nothing Then nReturn = Adapter.Update(tbChanges)
        tbIn.AcceptChanges()
    Catch ex As DBConcurrencyException
        MsgBox("Another User is currently updating this record so this update will not be saved." & vbNewLine _
        & vbNewLine & " It is recommended that you close down the current process, investigate the changes made by your co-worker and try again" _
        , MsgBoxStyle.Exclamation, "Concurrency Error")
    Catch ex As Exception
        Throw ex
    End Try
    Return nReturn
End Function
''' <summary>
''' Passes the whole table to the adapter rather than a GetChanges copy; returns False or throws.
''' </summary>
Public Function UpdateSingleUser(ByVal tbIn As ClientManager_DAL.ds_ClientManager.Log_EventsDataTable) As Boolean
    Dim nReturn As Boolean = 0
    Try
        Adapter.Update(tbIn)
    Catch ex As Exception
        nReturn = True
        Throw ex

    Finally
        Adapter.Dispose()
    End Try
    Return nReturn
End Function

''' <summary>
''' Inserts one event directly from the twelve values without any DataTable; returns False or
''' throws.
''' </summary>
Public Function Insert(ByVal IdIn As String, ByVal Client_IdIn As String, ByVal Event_TimeIn As Global.System.Nullable(Of Date), ByVal Event_TypeIn As String, ByVal Event_NameIn As String, ByVal LocationIn As String, ByVal Owner_RefIn As String, ByVal Owner_NameIn As String, ByVal DescriptionIn As String, ByVal CommentsIn As String, ByVal Event_StatusIn As String, ByVal ChargesIn As String) As Boolean
    Dim nReturn As Boolean = 0
    Try
        Adapter.Insert(IdIn, Client_IdIn, Event_TimeIn, Event_TypeIn, Event_NameIn, LocationIn, Owner_RefIn, Owner_NameIn, DescriptionIn, CommentsIn, Event_StatusIn, ChargesIn)
    Catch ex As Exception
        nReturn = True
        Throw ex
    Finally
        Adapter.Dispose()
    End Try
    Return nReturn
End Function

Public Function Delete(ByVal Id_In As String) As Boolean
    Return True
End Function
Public Sub New()
    MyBase.New()
End Sub
''' <summary>
''' Does nothing when the Adapter property was never used.
''' </summary>
Public Sub dispose()
    If _Adapter IsNot Nothing Then
        _Adapter.Dispose()
    End If
End Sub
End Class
