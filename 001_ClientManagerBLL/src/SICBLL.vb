' Looks up SIC reference rows through one lazily created table adapter. Fill_All loads the whole
' table into a caller's data table, and SIC_CodeExists filters the adapter by code and returns the
' matching description through a ByRef argument.
Imports ClientManager_DAL.ds_ClientManagerTableAdapters
Imports ClientManager_DAL
Imports System.Text
Public Class SICBLL
#Region "Fill"
    Private _Adapter As SICTableAdapter = Nothing
    ''' <summary>
    ''' Creates the adapter on first use, then hands back that same instance to both methods.
    ''' </summary>
    Private ReadOnly Property Adapter() As SICTableAdapter
        Get
            If _Adapter Is Nothing Then
                _Adapter = New SICTableAdapter
            End If
            Return _Adapter
        End Get
    End Property
    Public Function Fill_All(ByVal DatasetTableIn As ds_ClientManager.SICDataTable) As Integer
        Try
            Return Adapter.Fill(DatasetTableIn)
        Catch ex As Exception
            Throw ex
        Finally
            Adapter.Dispose()
        End Try
    End Function
#End Region
    Public Function SIC_CodeExists(ByVal CodeIn As String, Optional ByRef DescInOut As String = "") As Boolean

        Dim ReturnValue As Boolean = False
        Dim DT As ds_ClientManager.SICDataTable = New ds_ClientManager.SICDataTable
        Dim sb As StringBuilder = New StringBuilder
        ' Single quotes are doubled, so a code such as O'Neil becomes 'O''Neil' inside the filter;
        ' a Nothing code searches for an empty code.
        sb.AppendFormat("SIC_Code = '{0}'", If(CodeIn, "").Replace("'", "''"))
        Adapter.SetWhereClause(sb.ToString)

        Try
            DT = Adapter.GetData
            If DT.Rows.Count > 0 Then
                If DT(0).SIC_Code = CodeIn Then
                    ReturnValue = True
                Else
                    ReturnValue = False
                End If
            Else
                ReturnValue = False
            End If
        Catch ex As Exception
            Throw ex
        Finally
            Adapter.Dispose()
        End Try
        If ReturnValue = True Then
            DescInOut = DT(0).SIC_Desc
        Else
            DescInOut = ""
        End If
        Return ReturnValue
    End Function
End Class
