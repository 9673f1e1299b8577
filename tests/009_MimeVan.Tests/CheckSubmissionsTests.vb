Imports System.IO

''' <summary>
''' How the checker reads a gateway reply file: acknowledgement first, then error, then response,
''' with delete marking the acknowledgement and response kinds.
''' </summary>
Public Class CheckSubmissionsTests
    <Theory>
    <InlineData("<Qualifier>acknowledgement</Qualifier>", 1)>
    <InlineData("<Qualifier>acknowledgement</Qualifier><Function>delete</Function>", 5)>
    <InlineData("<Qualifier>response</Qualifier><Type>error</Type>", 2)>
    <InlineData("<Qualifier>response</Qualifier>", 3)>
    <InlineData("<Qualifier>response</Qualifier><Function>delete</Function>", 4)>
    <InlineData("<Qualifier>request</Qualifier>", 0)>
    Public Sub CheckresponseClassifiesTheReply(sDetails As String, iExpected As Integer)
        Dim sFile = Path.GetTempFileName()
        File.WriteAllText(sFile, "<GovTalkMessage><Header><MessageDetails>" & sDetails & "</MessageDetails></Header></GovTalkMessage>")
        Assert.Equal(iExpected, New CheckSubmissions().Checkresponse(sFile))
        File.Delete(sFile)
    End Sub
End Class
