' Plain holder with no logic that groups two Long keys, a string-keyed value map, a PSCDataType
' tag and a DataRow.
Imports System
Imports System.Data
Namespace CHFiler
Public Class PSCData
#Region "Public Properties"
    Public Property OfficerKey As Long
    Public Property CompanyKey As Long
    Public Property Data As Dictionary(Of String, Object)
    Public Property DataType As PSCDataType
    Public Property PSCRow As DataRow
#End Region

End Class
End Namespace
