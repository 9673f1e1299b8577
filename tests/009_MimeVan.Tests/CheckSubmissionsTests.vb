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
        Dim oChecker As New CheckSubmissions()
        Assert.Equal(iExpected, oChecker.Checkresponse(sFile))
        File.Delete(sFile)
        ' The checker's timer runs its first check at the next message: it goes with the test, so that a later test's
        ' messages don't run a check here and open its summary.
        DirectCast(GetType(CheckSubmissions).GetProperty("tCheck", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(oChecker), Windows.Forms.Timer).Dispose()
    End Sub
End Class
