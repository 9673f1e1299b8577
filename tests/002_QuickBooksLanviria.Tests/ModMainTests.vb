''' <summary>
''' Sub Main as the program runs it: the arguments pick the rep whose stored token is used and the
''' job, QBTEST picks the sandbox or live host, and a token past its date is refreshed first.
''' </summary>
Public Class ModMainTests
    Const sControls = "Software\VB and VBA Program Settings\AP 2010\Controls"
    Const sToken = "Software\VB and VBA Program Settings\AP 2010\QuickBooks\R1"

    Private Function FirstHost(sQBTest As String, sExpires As String) As String
        Dim oChild As New ChildProgram
        oChild.SetValues(sControls, "QBTEST", sQBTest)
        oChild.SetValues(sToken, "access_token", "A1", "refresh_token", "R1", "expires_in", sExpires, "RealmID", "9")
        Using oProxy = ChildProgram.RefusingProxy()
            oChild.Run(GetType(UserSettings).Assembly, "-typ False -rep R1 -ref 42", oProxy)
            Return oProxy.Requests.FirstOrDefault()
        End Using
    End Function

    <Theory>
    <InlineData("TRUE", "sandbox-quickbooks.api.intuit.com:443")>
    <InlineData("true", "quickbooks.api.intuit.com:443")>
    Public Sub StoredTokenAsksTheChosenHostForCompanyInfo(sQBTest As String, sHost As String)
        Assert.Equal(sHost, FirstHost(sQBTest, "2099-01-01 00:00:00"))
    End Sub

    <Fact>
    Public Sub ExpiredTokenIsRefreshedFirst()
        Assert.Equal("oauth.platform.intuit.com:443", FirstHost("TRUE", "2000-01-01 00:00:00"))
    End Sub
End Class
