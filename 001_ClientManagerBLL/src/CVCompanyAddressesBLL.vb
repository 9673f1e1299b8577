' Wraps the CVCompanyAddresses table adapter for the business layer. Reads fill or return an
' addresses table, optionally narrowed by a where clause on one integer column, and writes send
' changed rows back to the database. Every method goes through one lazily created adapter held by
' the instance, so a clause set by a GetBy call lands on the same adapter that later calls use.
' Reads dispose that adapter in Finally, while writes accept changes only once Update has
' succeeded.
Option Strict Off
Option Explicit On

Imports System.Data.SqlClient

Public Class CVCompanyAddressesBLL

    Private _CVCompanyAddressesTableAdapter As ClientManager_DAL.ds_ClientManagerTableAdapters.CVCompanyAddressesTableAdapter = Nothing
    ''' <summary>
    ''' Created on first use and then kept for the life of this object; the field is not reset after
    ''' Dispose, so later calls get the same instance.
    ''' </summary>
    Private ReadOnly Property Adapter() As ClientManager_DAL.ds_ClientManagerTableAdapters.CVCompanyAddressesTableAdapter
        Get
            If _CVCompanyAddressesTableAdapter Is Nothing Then _
                       _CVCompanyAddressesTableAdapter = New ClientManager_DAL.ds_ClientManagerTableAdapters.CVCompanyAddressesTableAdapter()
            Return _CVCompanyAddressesTableAdapter
        End Get
    End Property
    Public Function Fill_All(ByVal DatasetTableIn As ClientManager_DAL.ds_ClientManager.CVCompanyAddressesDataTable) As Boolean

        Dim RtnValue As Boolean = False
        Try
            Adapter.Fill(DatasetTableIn)
        Catch e As System.Exception
            ' The flag is set just before rethrowing, so the caller gets the exception and never
            ' sees True; a fill that completes returns False.
            RtnValue = True
            Throw e
        Finally
            Adapter.Dispose()
        End Try

        Return RtnValue

    End Function

    Public Function Get_All() As ClientManager_DAL.ds_ClientManager.CVCompanyAddressesDataTable
        Return Adapter.GetData
    End Function

    Public Function GetBy_CVCompanyAddressID(ByVal CVCompanyAddressID_In As Integer) As ClientManager_DAL.ds_ClientManager.CVCompanyAddressesDataTable
        Dim WhereSQL As New System.Text.StringBuilder
        ' The value is an Integer, so the clause holds only digits, e.g. 42 gives
        ' "CVCompanyAddressID = 42".
        WhereSQL.AppendFormat("CVCompanyAddressID = {0}", CVCompanyAddressID_In)
        Adapter.SetWhereClause(WhereSQL.ToString)
        Try
            Return Adapter.GetData()
        Catch ex As System.Exception
            Throw ex
        Finally
            Adapter.Dispose()
        End Try
    End Function

    Public Function GetBy_CompanyID(ByVal CompanyID_In As Integer) As ClientManager_DAL.ds_ClientManager.CVCompanyAddressesDataTable
        Dim WhereSQL As New System.Text.StringBuilder
        WhereSQL.AppendFormat("CompanyID = {0}", CompanyID_In)
        Adapter.SetWhereClause(WhereSQL.ToString)
        Try
            Return Adapter.GetData()
        Catch ex As System.Exception
            Throw ex
        Finally
            Adapter.Dispose()
        End Try
    End Function

    Public Function GetBy_AddressTypeID(ByVal AddressTypeID_In As Integer) As ClientManager_DAL.ds_ClientManager.CVCompanyAddressesDataTable
        Dim WhereSQL As New System.Text.StringBuilder
        WhereSQL.AppendFormat("AddressTypeID = {0}", AddressTypeID_In)
        Adapter.SetWhereClause(WhereSQL.ToString)
        Try
            Return Adapter.GetData()
        Catch ex As System.Exception
            Throw ex
        Finally
            Adapter.Dispose()
        End Try
    End Function

    Public Function Add(ByVal tbIn As ClientManager_DAL.ds_ClientManager.CVCompanyAddressesDataTable) As Integer

        Dim iRtnValue As Integer = 0
        Try
            ' Only changed rows are sent. AcceptChanges runs only after Update succeeds, so a
            ' failure leaves the rows not yet saved pending.
            iRtnValue = Adapter.Update(tbIn)
            tbIn.AcceptChanges()
        Catch ex As System.Exception
            Throw ex
        End Try
        Return iRtnValue

    End Function
    Public Function Add(ByVal tbIn As ClientManager_DAL.ds_ClientManager.CVCompanyAddressesRow) As Integer

        Dim iRtnValue As Integer = 0
        Try
            ' Sends the single row to the adapter; as with the table overload, AcceptChanges runs
            ' only when Update did not throw.
            iRtnValue = Adapter.Update(tbIn)
            tbIn.AcceptChanges()
        Catch ex As System.Exception
            Throw ex
        End Try

        Return iRtnValue
    End Function
    Public Function Update(ByVal tbIn As ClientManager_DAL.ds_ClientManager.CVCompanyAddressesDataTable) As Integer

        Dim iRtnValue As Integer = 0
        Try
            ' With no added, changed or deleted rows GetChanges returns Nothing, so the method
            ' returns 0 without touching the database.
            If tbIn.GetChanges Is Nothing Then Return 0
            iRtnValue = Adapter.Update(tbIn.GetChanges)
            tbIn.AcceptChanges()
        Catch ex As System.Data.DBConcurrencyException
            MsgBox("Another User is currently updating this record so this update will not be saved." & vbNewLine & vbNewLine & " It is recommended that you close down the current process, investigate the changes made by your co-worker and try again", MsgBoxStyle.Exclamation, "Concurrency Error")
        Catch ex As System.Exception
            Throw ex
        End Try

        Return iRtnValue

    End Function
    Public Sub New()
        MyBase.New()
    End Sub

End Class
