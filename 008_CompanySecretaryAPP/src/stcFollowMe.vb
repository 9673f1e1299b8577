''' <summary>
''' Groups four public fields: reference number, client name, rep ID, type.
''' </summary>
Public Structure stcFollowMe
    Dim RefNo As Long
    Dim ClientName As String
    Dim RepID As String
    Dim Type As String
End Structure
