''' <summary>
''' Pairs a display description with an integer database value, and treats two instances as equal
''' only when their DBValue matches, ignoring Description. Equals(Object) recognises the type by
''' checking that ToString returns the literal "PMSelectedObject". The string overload parses its
''' argument with Convert.ToInt32, so instances built with one argument (DBValue 0) equal "0".
''' </summary>
Public Class PMSelectedObject
    Public Property Description As String
    Public Property DBValue As Integer
    Public Sub New(ByVal sDesc As String)
        Description = sDesc
    End Sub
    Public Sub New(ByVal sDesc As String, ByVal iVal As Integer)
        Description = sDesc
        DBValue = iVal
    End Sub

    Public Overrides Function Equals(ByVal obj As Object) As Boolean
        If Not obj Is Nothing AndAlso obj.ToString() = "PMSelectedObject" Then
            Dim compareObj As PMSelectedObject = CType(obj, PMSelectedObject)
            If Me.DBValue = compareObj.DBValue Then Return True Else Return False
        Else
            Return False
        End If

    End Function


    Public Overloads Function Equals(ByVal sRef As String) As Boolean
        Dim iRef As Integer = Convert.ToInt32(sRef)

        If Me.DBValue = iRef Then Return True Else Return False

    End Function


    Public Overrides Function ToString() As String
        Return "PMSelectedObject"
    End Function
End Class
