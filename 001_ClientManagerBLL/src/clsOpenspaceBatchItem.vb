''' <summary>
''' Plain holder for one batch entry: product number, client rep id, description, file path and
''' staff code. Defaults are 0 or empty; the second constructor sets all five directly through the
''' backing fields.
''' </summary>
Public Class clsOpenspaceBatchItem
    Public Property Product As Integer = 0
    Public Property ClientRepID As String = String.Empty
    Public Property Description As String = String.Empty
    Public Property FilePath As String = String.Empty
    Public Property StaffCode As String = String.Empty

    Public Sub New()

    End Sub

    Public Sub New(ByVal pProduct As Integer, ByVal pClientRepId As String, ByVal pDescription As String, ByVal pFilePath As String, ByVal pStaffCode As String)
        _Product = pProduct
        _ClientRepID = pClientRepId
        _Description = pDescription
        _FilePath = pFilePath
        _StaffCode = pStaffCode
    End Sub
End Class
