Imports Microsoft.Win32

''' <summary>
''' Sub Main as the program runs it: MTDTEST and MTDTEST2 pick the live or one of the two test
''' credentials, and -check refreshes the stored token and ends without the sign-in.
''' </summary>
Public Class ModMainTests
    Const sConfig = "Software\VB and VBA Program Settings\Tax 2019\Config"

    ''' <summary>
    ''' Main runs in this process, whose arguments hold neither -usr nor -check, so it only picks the
    ''' credentials; this test's own registry gets the two flags for that time.
    ''' </summary>
    <Theory>
    <InlineData("TRUE", "TRUE", "YOUR_TEST_CLIENT_ID")>
    <InlineData("TRUE", "", "YOUR_TEST_CLIENT_ID_2")>
    <InlineData("true", "TRUE", "YOUR_LIVE_CLIENT_ID")>
    Public Sub FlagsPickTheClient(sTest As String, sTest2 As String, sClientID As String)
        Dim oModMain = GetType(UserSettings).Assembly.GetType("SOLSATRA.ModMain")
        ' Opened under the spelling Main uses, so both share Mono's cached key.
        Registry.CurrentUser.CreateSubKey(sConfig).Close()
        Dim oKey = Registry.CurrentUser.OpenSubKey(sConfig.Replace("\", "\\"), True)
        Dim oOld() = {oKey.GetValue("MTDTEST"), oKey.GetValue("MTDTEST2")}
        Try
            oKey.SetValue("MTDTEST", sTest)
            oKey.SetValue("MTDTEST2", sTest2)
            oModMain.GetMethod("Main").Invoke(Nothing, Nothing)
            Assert.Equal(sClientID, oModMain.GetField("sClientID", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).GetValue(Nothing))
        Finally
            For Each sName In {"MTDTEST", "MTDTEST2"}
                Dim oValue = oOld(If(sName = "MTDTEST", 0, 1))
                If oValue Is Nothing Then oKey.DeleteValue(sName, False) Else oKey.SetValue(sName, oValue)
            Next
        End Try
    End Sub

    <Fact>
    Public Sub CheckRefreshesTheStoredTokenAndEnds()
        Dim oChild As New ChildProgram
        oChild.SetValues(sConfig, "MTDTEST", "FALSE")
        oChild.SetValues(sConfig.Replace("Config", "MTD\C7"), "access_token", "A1", "refresh_token", "R1")
        Using oProxy = ChildProgram.RefusingProxy()
            Assert.Equal(0, oChild.Run(GetType(UserSettings).Assembly, "-check C7 -usr bob", oProxy))
            Assert.Equal({"api.service.hmrc.gov.uk:443"}, oProxy.Requests)
        End Using
    End Sub

    ' Product -1, the history database, is found in the folder CH FILER\Paths\DBPath names.
    <Fact>
    Public Sub HistoryConnectionIsInTheFilerFolder()
        ' The spelling ConnectionClass opens the key by, as Mono keeps each spelling apart.
        Dim sPaths = "Software\VB and VBA Program Settings\CH FILER\Paths".Replace("\", "\\")
        Dim oOld As Object
        Using oKey = Registry.CurrentUser.CreateSubKey(sPaths)
            oOld = oKey.GetValue("DBPath")
            oKey.SetValue("DBPath", "/tmp/filer")
        End Using
        Try
            Assert.Contains(";Data Source=/tmp/filer\", ConnectionClass.GetconnectionOLEString(-1))
        Finally
            Using oKey = Registry.CurrentUser.CreateSubKey(sPaths)
                If oOld Is Nothing Then oKey.DeleteValue("DBPath", False) Else oKey.SetValue("DBPath", oOld)
            End Using
        End Try
    End Sub
End Class
