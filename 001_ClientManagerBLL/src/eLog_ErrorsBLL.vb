' Wraps the eLog errors table adapter so that a caller can add one error record with a single
' call. The adapter is created on first use and disposed after the insert.
Imports ClientManager_DAL.ds_ClientManagerTableAdapters
Imports System.ComponentModel

Public Class eLog_ErrorsBLL

#Region "Save Methods"

    Private _Adapter As elog_ErrorsTableAdapter = Nothing
    Private ReadOnly Property Adapter() As elog_ErrorsTableAdapter
        Get
            If _Adapter Is Nothing Then
                _Adapter = New elog_ErrorsTableAdapter
            End If
            Return _Adapter
        End Get
    End Property

    ''' <summary>
    ''' Returns False when the insert succeeds. If the insert fails, the exception is rethrown, so a
    ''' caller never receives True.
    ''' </summary>
    Function Insert(ByVal IdIn As String, ByVal StatusDetails_IdIn As String, ByVal NumberIn As Integer, ByVal RaisedByIn As String, ByVal ErrorTextIn As String, ByVal ErrorTypeIn As String, ByVal OtherDetailsIn As String, ByVal LocationIn As String) As Boolean
        Dim Result As Boolean = False
        Try
            Adapter.Insert(IdIn, StatusDetails_IdIn, NumberIn, RaisedByIn, ErrorTextIn, ErrorTypeIn, OtherDetailsIn, LocationIn)
        Catch ex As Exception
            Result = True
            Throw ex
        Finally
            Adapter.Dispose()
        End Try

        Return Result
    End Function

#End Region
End Class
