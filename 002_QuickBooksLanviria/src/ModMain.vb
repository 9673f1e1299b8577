' Runs a command-line export against the QuickBooks Online API: Main picks test or live client
' credentials from a registry flag and reads options into UserSettings. It then uses a stored
' token, refreshes it when expired, or runs the browser sign-in when none is usable. ImportType
' then either writes the trial balance for the UserSettings date range to a CSV file or fetches
' company info and writes a success marker file. bTest, sClientID and sClientSecret are set once
' at the top of Main and must be set before any token or API call, because those requests read
' them.
Imports System.Net
Imports System.IO
Imports System.Web
Imports Newtonsoft.Json
Imports System.Security.Permissions
Imports Microsoft.Win32


Module ModMain
    ''' <summary>
    ''' Base of the authorization URL; GetAuthrisationcode appends the query parameters directly, so
    ''' it ends with '?'.
    ''' </summary>
    Const HMRCAPI = "https://appcenter.intuit.com/connect/Oauth2?"
    Dim sClientID As String
    Const sLiveCLientID = "YOUR_LIVE_CLIENT_ID"
    Const sTestCLientID = "YOUR_TEST_CLIENT_ID"
    Dim sClientSecret As String
    Const sLiveClientSecret = "YOUR_LIVE_CLIENT_SECRET"
    Const sTestClientSecret = "YOUR_TEST_CLIENT_SECRET"
    ''' <summary>
    ''' Sent both in the authorization URL and in the code exchange; the OAuth 2.0 code grant
    ''' requires the two to match.
    ''' </summary>
    Const redirect_uri = "https://www.vendor.example/integration"
    ''' <summary>
    ''' Chooses the sandbox or production API host in TrialBalance and CompanyInfo, as well as which
    ''' credential pair Main uses.
    ''' </summary>
    Dim bTest As Boolean


    'START QTK
    Private cSetting As New UserSettings
    Private sScope As String = "com.intuit.quickbooks.accounting"

    Sub Main()

        ' Index 0 of GetCommandLineArgs is the program path, so options start at 1.
        Dim cArgs() As String = Environment.GetCommandLineArgs
        Dim sarg As Short
        Dim bImportpayroll As Boolean
        bTest = TestMode()

        If bTest = False Then
            sClientSecret = sLiveClientSecret
            sClientID = sLiveCLientID
        Else
            sClientSecret = sTestClientSecret
            sClientID = sTestCLientID

        End If

        ' Odd positions are read as flags and the following argument as the value, e.g. '-usr bob
        ' -ref 42' gives cArgs(1)='-usr', cArgs(2)='bob', cArgs(3)='-ref', cArgs(4)='42'; an
        ' unknown flag is ignored.
        For sarg = 1 To cArgs.Length - 1
            If (sarg Mod 2 <> 0) Then
                Select Case cArgs(sarg).ToLower
                    ' TryParse writes False, 0 or Date.MinValue back when the text does not parse,
                    ' so a bad value clears the setting rather than keeping its previous value.
                    Case "-typ" : Boolean.TryParse(cArgs(sarg + 1), bImportpayroll)
                    Case "-usr" : UserSettings.User = cArgs(sarg + 1)
                    Case "-rep" : UserSettings.RepID = cArgs(sarg + 1)
                    Case "-ref" : Long.TryParse(cArgs(sarg + 1), UserSettings.LRefno)
                    Case "-std" : Date.TryParse(cArgs(sarg + 1), UserSettings.Startdate)
                    Case "-edd" : Date.TryParse(cArgs(sarg + 1), UserSettings.EndDate)
                End Select
            End If
        Next
        'START QTK  
        Dim Token As New TokenResponse
        Dim dexpire As DateTime
        Dim bIsAuth As Boolean
        Dim sRealm As String

        ' A return of "-1" is taken to mean no stored token for this RepID, which sends the flow
        ' to the browser sign-in below.
        If Token.GetTokenFromRefno(UserSettings.RepID) <> "-1" Then ' Token must be refreshed?


            ' expires_in is parsed as a date-time; if it does not parse, bIsAuth stays False and
            ' the full sign-in runs.
            If DateTime.TryParse(Token.expires_in, dexpire) Then

                If dexpire < Now Then
                    sRealm = Token.RealmID
                    ' RefreshToken copies the realm onto the new token, and the returned token
                    ' replaces the current one.
                    Token = RefreshToken(Token.refresh_token, sRealm)
                    If Not Token Is Nothing Then
                        Token.save()
                        bIsAuth = True
                        ' After a refresh the company-info import runs first; with -typ true the
                        ' flow falls through with bIsAuth True and runs the trial balance next.
                        ImportType(Token, False)
                        If bImportpayroll = False Then
                            Exit Sub
                            ' Payroll Import then Continue
                        End If

                    Else

                        bIsAuth = False
                    End If
                Else
                    bIsAuth = True
                End If

            End If
        Else
            bIsAuth = False

        End If

        ' A valid token runs the requested import; a False result also sends the flow into the
        ' sign-in below.
        If bIsAuth Then
            bIsAuth = ImportType(Token, bImportpayroll)
        End If

        If bIsAuth = False Then
            ' GetAuthrisationcode saves the new token itself, so the token is reloaded from
            ' storage by RepID instead of being returned.
            If GetAuthrisationcode(sScope) = True Then

                Token.GetTokenFromRefno(UserSettings.RepID)

                ImportType(Token, bImportpayroll)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Returns True only when the Controls key holds QBTEST with exactly "TRUE"; a missing key or
    ''' value, or other text such as "true", gives False. Demand throws a SecurityException if read
    ''' or full access to HKCU\SOFTWARE is not granted.
    ''' </summary>
    Private Function TestMode() As Boolean
        Const KeyPath As String = "HKEY_CURRENT_USER\\SOFTWARE\\"
        ' Create the permission set.
        Dim mrp As New RegistryPermission(RegistryPermissionAccess.Read, KeyPath)

        ' Add a registry path and permission.
        mrp.AddPathList(RegistryPermissionAccess.AllAccess, "HKEY_CURRENT_USER\\" & "SOFTWARE\\")
        mrp.Demand()

        Dim okey As RegistryKey

        ' OpenSubKey returns Nothing when the key is absent, which OrElse checks before GetValue
        ' is called.
        okey = Registry.CurrentUser.OpenSubKey("Software\\VB and VBA Program Settings\\AP 2010\\Controls", True)

        If okey Is Nothing OrElse okey.GetValue("QBTEST", "").ToString <> "TRUE" Then
            TestMode = False
        Else
            TestMode = True
        End If

    End Function


    ''' <summary>
    ''' Builds the authorization URL and shows FrmWebBrowser modally to collect the code and realm
    ''' from the redirect. It then exchanges the code for a token and saves it. True means a
    ''' non-empty code came back; the exchange result is saved only when it is not Nothing.
    ''' Exceptions are shown in a message box and give False.
    ''' </summary>
    Public Function GetAuthrisationcode(sScope As String) As Boolean
        Dim sURL As String
        Dim tData As TokenResponse

        sURL = HMRCAPI
        sURL += "response_type=code"
        sURL += "&client_id=" & sClientID
        sURL += "&scope=" & Uri.EscapeDataString(sScope)
        ' Guid format "N" gives 32 hex digits with no hyphens, so the value needs no escaping.
        sURL += "&state=" + Guid.NewGuid.ToString("N")
        sURL += "&redirect_uri=" & Uri.EscapeDataString(redirect_uri)
        GetAuthrisationcode = False
        Dim sAuthCode As String
        Dim sRealmID As String

        Try
            ' Writes a DWORD value for this executable under the browser FeatureControl key before
            ' the embedded browser is created; WriteRegString writes it only when that key exists
            ' and the stored value differs.
            WriteRegString("TORVABEX.exe", "10001",
            "Software\\Microsoft\\Internet Explorer\\Main\\FeatureControl\\Feature_Browser_emulation",
            RegistryValueKind.DWord)
            ' FrmWebBrowser is used through its default instance, so sNavigate must be set before
            ' ShowDialog raises Load, and scode and sRealm are read from the same instance after
            ' it closes.
            FrmWebBrowser.sNavigate = sURL
            FrmWebBrowser.ShowDialog()
            sAuthCode = FrmWebBrowser.scode
            sRealmID = FrmWebBrowser.sRealm
            ' In VB a Nothing string equals "", so an absent code parameter also counts as no
            ' code.
            If sAuthCode <> "" Then

                tData = GetAuthToken(sAuthCode, sRealmID)
                If Not tData Is Nothing Then
                    tData.save()
                End If

                GetAuthrisationcode = True
            End If
            System.Windows.Forms.Application.DoEvents()

        Catch ex As Exception

            MsgBox(ex)
            GetAuthrisationcode = False

        End Try

    End Function
    ''' <summary>
    ''' Exchanges an authorization code at the bearer token endpoint, using HTTP Basic
    ''' authentication built from "clientId:secret" in Base64. The JSON reply is deserialized into
    ''' TokenResponse, stamped with the current time and given the realm from the redirect before
    ''' the caller saves it. When an exception is handled here, the function returns Nothing.
    ''' </summary>
    Public Function GetAuthToken(sAuthCode As String, sRealm As String) As TokenResponse

        Dim sURL As String
        sURL = "https://appcenter.intuit.com/connect/Oauth2?token"
        sURL = "https://oauth.platform.intuit.com/oauth2/v1/tokens/bearer"
        Dim sPostdata As String
        Dim wr As WebResponse
        Try
            Dim request As HttpWebRequest = HttpWebRequest.Create(sURL)


            request.ContentType = "application/x-www-form-urlencoded"
            request.Accept = "application/json"


            request.Method = "POST"
            request.Headers.Add(HttpRequestHeader.Authorization, "Basic " & Convert.ToBase64String(System.Text.Encoding.ASCII.GetBytes(String.Format("{0}:{1}", sClientID, sClientSecret))))
            sPostdata = "grant_type=authorization_code"
            sPostdata += "&code=" & sAuthCode
            ' The redirect_uri must equal the one sent in the authorization URL for the exchange
            ' to be accepted.
            sPostdata += "&redirect_uri=" & redirect_uri

            Dim postData As String = sPostdata

            Dim data As Byte() = System.Text.Encoding.UTF8.GetBytes(postData)
            Dim stream As Stream = request.GetRequestStream()
            stream.Write(data, 0, data.Length)
            stream.Close()
            wr = request.GetResponse()
            Dim sdata As String
            Dim encoding As System.Text.Encoding = System.Text.Encoding.GetEncoding("utf-8")


            sdata = New StreamReader(wr.GetResponseStream, encoding).ReadToEnd()
            Dim js As Script.Serialization.JavaScriptSerializer = New Script.Serialization.JavaScriptSerializer()
            Dim objTReponse As TokenResponse
            objTReponse = js.Deserialize(Of TokenResponse)(sdata)
            ' Token_date records when the token was obtained; RealmID is set here because Main and
            ' later refreshes read the realm from the token.
            objTReponse.Token_date = Now
            objTReponse.RealmID = sRealm
            GetAuthToken = objTReponse
        Catch ex As WebException
            Dim result As String = ""
            Dim httpResponse As HttpWebResponse = CType(ex.Response, HttpWebResponse)
            result = httpResponse.ToString()
        Catch ex As Exception
            MsgBox(If(ex.InnerException, ex).ToString())
        End Try

    End Function

    ''' <summary>
    ''' Same exchange as GetAuthToken but with grant_type=refresh_token: the stored refresh token
    ''' and realm produce a new TokenResponse, or Nothing when an exception is handled here.
    ''' </summary>
    Public Function RefreshToken(SRefresh As String, sRealm As String) As TokenResponse
        Dim sURL As String

        sURL = "https://oauth.platform.intuit.com/oauth2/v1/tokens/bearer"

        Dim sPostdata As String

        Try
            Dim request As HttpWebRequest = HttpWebRequest.Create(sURL)

            request.ContentType = "application/x-www-form-urlencoded"

            request.Method = "POST"

            ' User credentials
            request.Headers.Add(HttpRequestHeader.Authorization, "Basic " & Convert.ToBase64String(System.Text.Encoding.ASCII.GetBytes(String.Format("{0}:{1}", sClientID, sClientSecret))))
            request.Accept = "application/json"
            sPostdata = "grant_type=refresh_token"


            sPostdata += "&refresh_token=" & SRefresh

            Dim postData As String = sPostdata

            Dim data As Byte() = System.Text.Encoding.UTF8.GetBytes(postData)
            Dim stream As Stream = request.GetRequestStream()
            stream.Write(data, 0, data.Length)
            stream.Close()
            Dim wr As WebResponse = request.GetResponse()

            Dim sdata As String
            Dim encoding As System.Text.Encoding = System.Text.Encoding.GetEncoding("utf-8")


            sdata = New StreamReader(wr.GetResponseStream, encoding).ReadToEnd()

            Dim js As Script.Serialization.JavaScriptSerializer = New Script.Serialization.JavaScriptSerializer()
            Dim objTReponse As TokenResponse
            objTReponse = js.Deserialize(Of TokenResponse)(sdata)
            objTReponse.Token_date = Now
            objTReponse.RealmID = sRealm
            RefreshToken = objTReponse

        Catch ex As WebException
            ' A failed refresh leaves the result Nothing, and Main then runs the browser sign-in.
            Dim result As String = ""
            Dim reader As StreamReader = New StreamReader(CType(ex.Response, HttpWebResponse).GetResponseStream, System.Text.Encoding.GetEncoding("utf-8"))
            result = reader.ReadToEnd().ToString()
        Catch ex As Exception
            MsgBox(If(ex.InnerException, ex).ToString())
        End Try
    End Function


    ''' <summary>
    ''' Requests the TrialBalance report for the UserSettings date range and writes one CSV line for
    ''' each row that has ColData. It returns False only when the response status is not 200; when
    ''' the report deserializes to Nothing, no file is written but True is still returned.
    ''' </summary>
    Public Function TrialBalance(token As TokenResponse) As Boolean
        Dim sURL As String
        Dim sAccess As String
        Dim sRealmID As String
        Dim wr As WebResponse
        ' Sets TLS 1.2 for every later connection in the process, not only this request.
        ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12

        sAccess = token.access_token
        sRealmID = token.RealmID
        Dim sStart As String
        ' Invariant yyyy-MM-dd keeps the query format independent of the machine's culture, e.g. 5
        ' April 2024 becomes 2024-04-05.
        sStart = UserSettings.Startdate.ToString("yyyy-MM-dd", System.Globalization.CultureInfo.InvariantCulture)
        Dim sendDate As String
        sendDate = UserSettings.EndDate.ToString("yyyy-MM-dd", System.Globalization.CultureInfo.InvariantCulture)


        If bTest = True Then
            'https://sandbox-quickbooks.api.intuit.com/v3/company/<realmID>/reports/{reportType}
            sURL = "https://sandbox-quickbooks.api.intuit.com/v3/company/" & sRealmID & "/reports/TrialBalance?" & "&start_date=" & sStart & "&end_date=" & sendDate
        Else
            'https://quickbooks.api.intuit.com/v3/company/<realmID>/reports/{reportType}
            sURL = "https://quickbooks.api.intuit.com/v3/company/" & sRealmID & "/reports/TrialBalance?" & "&start_date=" & sStart & "&end_date=" & sendDate

        End If


        Dim request As HttpWebRequest = HttpWebRequest.Create(sURL)
        request.Headers.Add(HttpRequestHeader.Authorization, "Bearer " & sAccess)
        request.ContentType = "application/json"

        request.Method = "Get"
        request.Accept = "application/json"
        ' GetResponse throws a WebException for error statuses, and nothing here catches it, so
        ' such failures propagate to Main rather than returning False.
        wr = request.GetResponse()

        If DirectCast(wr, HttpWebResponse).StatusCode <> HttpStatusCode.OK Then
            TrialBalance = False
            Exit Function
        End If
        Dim s As Stream = wr.GetResponseStream

        Dim sdata As String
        Dim encoding As System.Text.Encoding = System.Text.Encoding.GetEncoding("utf-8")


        sdata = New StreamReader(s, encoding).ReadToEnd()
        Dim sfName As String
        sfName = Environment.GetEnvironmentVariable("LocalAppData")

        ' The file is %LocalAppData%\WelneTo\QB<LRefno>.csv, e.g. LRefno 42 gives QB42.csv.
        ' StreamWriter does not create the WelneTo folder, and an existing file is overwritten.
        sfName = sCatPath(sfName, "WelneTo\QB" & UserSettings.LRefno.ToString & ".csv")
        Dim Trail As Rootobject
        Trail = JsonConvert.DeserializeObject(Of Rootobject)(sdata)
        If Not Trail Is Nothing Then

            Using writer As New StreamWriter(sfName)
                For Each TB In Trail.Rows.Row
                    If Not TB.ColData Is Nothing Then
                        ' Column 0 is cleaned so it cannot break the CSV: quotes, apostrophes and
                        ' colons are removed and commas become '/', e.g. Bank: Main, Current
                        ' becomes Bank Main/ Current. Each line holds the name, an empty field,
                        ' then ColData(1) and ColData(2).
                        writer.WriteLine(TB.ColData(0).value.Replace("""", "").Replace("'", "").Replace(",", "/").Replace(":", "").ToString & _
                                         ",," & TB.ColData(1).value.ToString & "," & TB.ColData(2).value.ToString)
                    End If


                Next
            End Using
        End If
        TrialBalance = True

    End Function


    ''' <summary>
    ''' True selects the trial balance export and False the company-info check; Main passes the -typ
    ''' flag here.
    ''' </summary>
    Public Function ImportType(token As TokenResponse, bTrial As Boolean) As Boolean
        If bTrial = True Then
            ImportType = TrialBalance(token)
        Else
            ImportType = CompanyInfo(token)
        End If

    End Function

    ''' <summary>
    ''' Fetches the company record for the token's realm, passes CompanyName to the token's
    ''' UpdateCompName, and writes QB&lt;LRefno&gt;Success.txt under LocalAppData\WelneTo as a
    ''' completion marker. The marker is written even when the reply deserializes to Nothing; error
    ''' statuses surface as exceptions from GetResponse.
    ''' </summary>
    Public Function CompanyInfo(token As TokenResponse) As Boolean

        'QUERY DATA
        ' https://sandbox-quickbooks.api.intuit.com/v3/company/ realm Id /companyinfo/ realm Id
        Dim sURL As String
        Dim sAccess As String
        Dim sRealmID As String
        Dim wr As WebResponse
        ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12

        sAccess = token.access_token
        sRealmID = token.RealmID

        If bTest = True Then

            ' The realm ID appears twice: once as the company path segment and once as the
            ' companyinfo key.
            sURL = "https://sandbox-quickbooks.api.intuit.com/v3/company/" & sRealmID & "/companyinfo/" & sRealmID
        Else

            sURL = "https://quickbooks.api.intuit.com/v3/company/" & sRealmID & "/companyinfo/" & sRealmID
        End If


        Dim request As HttpWebRequest = HttpWebRequest.Create(sURL)
        request.Headers.Add(HttpRequestHeader.Authorization, "Bearer " & sAccess)
        request.ContentType = "application/json"

        request.Method = "Get"
        request.Accept = "application/json"
        wr = request.GetResponse()

        If DirectCast(wr, HttpWebResponse).StatusCode <> HttpStatusCode.OK Then
            CompanyInfo = False
            Exit Function
        End If
        Dim s As Stream = wr.GetResponseStream

        Dim sdata As String
        Dim encoding As System.Text.Encoding = System.Text.Encoding.GetEncoding("utf-8")


        sdata = New StreamReader(s, encoding).ReadToEnd()

        Dim oRelm As RootobjectComp
        oRelm = JsonConvert.DeserializeObject(Of RootobjectComp)(sdata)
        If Not oRelm Is Nothing Then
            token.UpdateCompName(oRelm.CompanyInfo.CompanyName)
        End If

        Dim sfName As String

        sfName = Environment.GetEnvironmentVariable("LocalAppData")

        sfName = sCatPath(sfName, "WelneTo\QB" & UserSettings.LRefno.ToString & "Success.txt")
        Using writer As New StreamWriter(sfName)
            writer.WriteLine("Success")
        End Using

        CompanyInfo = True

    End Function

    ''' <summary>
    ''' Joins a folder and a relative file with one backslash: sCatPath("C:\Data", "\QB42.csv") and
    ''' sCatPath("C:\Data\", "QB42.csv") both give "C:\Data\QB42.csv". An empty sPath adds no
    ''' separator and returns sFile trimmed; sPath must not be Nothing.
    ''' </summary>
    Public Function sCatPath(sPath As String, sFile As String) As String
        sCatPath = String.Empty
        If sPath.Length > 0 AndAlso Not sPath.EndsWith("\") Then
            sPath = sPath.Trim & "\"
        End If

        ' Only one leading backslash is removed.
        If sFile.StartsWith("\") Then
            sFile = sFile.Substring(1)
        End If

        sCatPath = sPath.Trim & sFile.Trim

    End Function
    ''' <summary>
    ''' Sets a value under an existing HKCU subkey, adding a trailing backslash to sValue when
    ''' bCheck is True. When the subkey is absent the call does nothing, and the value is rewritten
    ''' only when the stored one differs. The return value is always String.Empty; exceptions,
    ''' including a failed Demand, are shown through their InnerException and swallowed.
    ''' </summary>
    Public Function WriteRegString(ByVal sReg As String, ByVal sValue As String, ByVal sSub As String, ByVal oType As RegistryValueKind, Optional ByVal bCheck As Boolean = False) As String

        WriteRegString = String.Empty

        Const KeyPath As String = "HKEY_CURRENT_USER\\SOFTWARE\\"

        ' Create the permission set.
        Dim mrp As New RegistryPermission(RegistryPermissionAccess.Read, KeyPath)

        Try
            ' Add a registry path and permission.
            mrp.AddPathList(RegistryPermissionAccess.AllAccess, "HKEY_CURRENT_USER\\" & "SOFTWARE\\")
            mrp.Demand()

            Dim okey As RegistryKey

            okey = Registry.CurrentUser.OpenSubKey(sSub, True)

            If Not okey Is Nothing Then
                If bCheck = True Then
                    If Not sValue.EndsWith("\") Then sValue += "\"
                End If
                ' GetValue returns Nothing for a missing value, which compares unequal to any
                ' non-empty sValue, so the first call writes it.
                If okey.GetValue(sReg) <> sValue Then
                    okey.SetValue(sReg, sValue, oType)
                End If
            End If

        Catch ex As Exception
            MsgBox(ex.InnerException)
        End Try
    End Function
    'End QTK CODE
End Module
