''' <summary>
''' Replaces each &lt;&lt;SALUTATION&gt;&gt; placeholder in pText with pValue and returns the text,
''' which is unchanged when there is no placeholder.
''' </summary>
Public Class clsCommunicationSimpleParser
    Public Shared Function Salutation(ByVal pText As String, ByVal pValue As String) As String
        If pText.Contains("<<SALUTATION>>") Then
            pText = Replace(pText, "<<SALUTATION>>", pValue)
        End If
        Return pText
    End Function
End Class
