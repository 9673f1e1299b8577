' Lazily creates the CVOfficerTypes table adapter on first access of its private Adapter property
' and keeps that one instance for later calls; only the constructor is public.
Option Strict Off
Option Explicit On

Imports System.Data.SqlClient

Public Class CVOfficerTypesBLL
    Private _CVOfficerTypesTableAdapter As ClientManager_DAL.ds_ClientManagerTableAdapters.CVOfficerTypesTableAdapter = Nothing
    Private ReadOnly Property Adapter() As ClientManager_DAL.ds_ClientManagerTableAdapters.CVOfficerTypesTableAdapter
        Get
            If _CVOfficerTypesTableAdapter Is Nothing Then _
                       _CVOfficerTypesTableAdapter = New ClientManager_DAL.ds_ClientManagerTableAdapters.CVOfficerTypesTableAdapter()
            Return _CVOfficerTypesTableAdapter
        End Get
    End Property

    Public Sub New()
        MyBase.New()
    End Sub
End Class
