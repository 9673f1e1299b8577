' Runs an OAuth 2.0 sign-in and token refresh against the HMRC token service for a desktop user.
' Main picks a client ID and secret from registry flags and then reads switches from the command
' line. A "-check" switch refreshes an existing token and exits. Otherwise a user switch or a set
' user starts GetAuthrisationcode, which shows the browser form, takes the returned code,
' exchanges it in GetAuthToken and saves the result. The module-level sClientID and sClientSecret
' must be set by Main before either token request runs, because both requests read them.
Imports System.Web.Script.Serialization
Imports System.IO
Imports System.Net
Imports System.Security.Permissions
Imports Microsoft.Win32

Module ModMain
    Dim cSetting As New UserSettings()

    Const HMRCAPI As String = "https://api.service.hmrc.gov.uk/oauth/"
    Dim sClientID As String

    Const sLiveCLientID As String = "YOUR_LIVE_CLIENT_ID"
    Const sTestCLientID As String = "YOUR_TEST_CLIENT_ID"
    Const sTestClientID2 As String = "YOUR_TEST_CLIENT_ID_2"
    Const sTestServertoken As String = "YOUR_TEST_SERVER_TOKEN"
    Const sLiveServertoken As String = "YOUR_LIVE_SERVER_TOKEN"
    Const sTestServertoken2 As String = "YOUR_TEST_SERVER_TOKEN_2"
    Dim sClientSecret As String


    Const sLiveClientSecret As String = "YOUR_LIVE_CLIENT_SECRET"
    Const sTestClientSecret As String = "YOUR_TEST_CLIENT_SECRET"
    Const sTestClientSecret2 As String = "YOUR_TEST_CLIENT_SECRET_2"


    ''' <summary>
    ''' Scopes are separated by spaces, so the whole list is escaped with Uri.EscapeDataString when
    ''' it is placed in the authorisation URL.
    ''' </summary>
    Dim sScope As String = "read:individual-income read:individual-benefits read:individual-tax read:individual-employment read:national-insurance read:marriage-allowance"

    ''' <summary>
    ''' The token exchange must send the same redirect_uri as the authorisation request, so both
    ''' requests use this one constant.
    ''' </summary>
    Const redirect_uri As String = "urn:ietf:wg:oauth:2.0:oob:auto"
    Sub Main()
        Dim sAppl As String() = Environment.GetCommandLineArgs()
        Dim i As Int16
        Dim bUser As Boolean

        ' ServicePointManager applies to the whole process, so TLS 1.2 is set here before any
        ' request is created.
        System.Net.ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12
        ' MTDTEST other than "TRUE" selects the live pair. When MTDTEST is "TRUE", MTDTEST2
        ' chooses between the test pairs. For example, MTDTEST "TRUE" with MTDTEST2 missing
        ' selects the second test pair.
        If TestMode() = False Then

            sClientSecret = sLiveClientSecret
            sClientID = sLiveCLientID

        Else

            If TestMode2() = True Then
                sClientSecret = sTestClientSecret
                sClientID = sTestCLientID
            Else
                sClientSecret = sTestClientSecret2
                sClientID = sTestClientID2
            End If
        End If

        ' Odd positions hold switches and the following position holds the value. For "app -usr
        ' bob", i=1 matches "-usr" and sets User to "bob"; i=2 is even and is skipped. The switch
        ' is lower-cased, so "-USR" also matches.
        For i = 1 To sAppl.Length - 1
            If i Mod 2 <> 0 Then
                Select Case sAppl(i).ToLower
                    Case "-usr"
                        UserSettings.User = sAppl(i + 1)
                        bUser = True
                    Case "-check"


                        ' The token found from the reference after "-check" supplies the
                        ' refresh_token. A successful refresh is saved. The Sub ends whether or
                        ' not the refresh succeeded, so no authorisation dialog is shown.
                        Dim Tken As New TokenResponse
                        Tken.GetTokenFromRefno(sAppl(i + 1))

                        Tken = RefreshToken(Tken.refresh_token)
                        If Tken Is Nothing Then
                            Exit Sub
                        Else
                            Tken.save()
                            Exit Sub
                        End If

                End Select
            End If
        Next

        ' bUser lets "-usr" start the sign-in even when the value given for it is empty. User is a
        ' shared member, so a value already set also triggers it.
        If UserSettings.User <> "" Or bUser = True Then
            GetAuthrisationcode(sScope)
            ' The exit code is set once the dialog flow returns, whether or not a token was
            ' obtained.
            System.Environment.ExitCode = "99"
        End If

    End Sub


    ''' <summary>
    ''' Returns True only when MTDTEST under the Tax 2019 Config key reads exactly "TRUE". A missing
    ''' value defaults to "", which gives False.
    ''' </summary>
    Private Function TestMode() As Boolean
        Dim Regkey As New RegistryPermission(System.Security.Permissions.RegistryPermissionAccess.Read, "HKEY_CURRENT_USER\\SOFTWARE\\")
        Regkey.AddPathList(System.Security.Permissions.RegistryPermissionAccess.AllAccess, "HKEY_CURRENT_USER\\SOFTWARE\\")
        ' Throws an exception if the current permissions do not allow write access to HKEY_CURRENT_USER\\SOFTWARE\\.
        Regkey.Demand()
        Using key2 As RegistryKey = Registry.CurrentUser.OpenSubKey("Software\\VB and VBA Program Settings\\Tax 2019\\Config", False)
        If key2.GetValue("MTDTEST", "").ToString <> "TRUE" Then
            Return False
        Else

            Return True
        End If
        End Using

    End Function


    ''' <summary>
    ''' Works the same way as TestMode, but reads MTDTEST2. Main only consults it when TestMode is
    ''' True.
    ''' </summary>
    Private Function TestMode2() As Boolean
        Dim Regkey As New RegistryPermission(System.Security.Permissions.RegistryPermissionAccess.Read, "HKEY_CURRENT_USER\\SOFTWARE\\")
        Regkey.AddPathList(System.Security.Permissions.RegistryPermissionAccess.AllAccess, "HKEY_CURRENT_USER\\SOFTWARE\\")
        ' Throws an exception if the current permissions do not allow write access to HKEY_CURRENT_USER\\SOFTWARE\\.
        Regkey.Demand()
        Using key2 As RegistryKey = Registry.CurrentUser.OpenSubKey("Software\\VB and VBA Program Settings\\Tax 2019\\Config", False)
        If key2.GetValue("MTDTEST2", "").ToString <> "TRUE" Then
            Return False
        Else

            Return True
        End If
        End Using

    End Function
    ''' <summary>
    ''' Builds the authorize URL from the client ID, the scope and the redirect. The state is a
    ''' fresh GUID in "N" format, which is 32 hex digits with no hyphens.
    ''' </summary>
    Sub GetAuthrisationcode(ByVal sScope As String)

        Dim sCode, sReply As String
        Dim sCal As String
        Dim ctoken As TokenResponse
        'Build authorisation url

        sReply = redirect_uri
        sCal = "https://api.service.hmrc.gov.uk/oauth/authorize?"
        sCal += "response_type=" + "code"
        sCal += "&client_id=" + sClientID + ""
        sCal += "&scope=" + Uri.EscapeDataString(sScope)
        sCal += "&state=" + Guid.NewGuid().ToString("N")
        sCal += "&redirect_uri=" + Uri.EscapeDataString(sReply)

        Try

            ' Display form and get code
            FrmWebBrowser.sNavigate = sCal
            FrmWebBrowser.ShowDialog()
            sCode = FrmWebBrowser.scode
            ' An empty code ends the flow without a token request. A failed exchange returns
            ' Nothing and nothing is saved.
            If sCode <> "" Then

                ctoken = GetAuthToken(sCode)
                If ctoken Is Nothing Then

                Else
                    ctoken.save()
                End If
            End If
            Application.DoEvents()

        Catch ex As Exception
            ' Any exception from the form, the exchange or the save is reported here instead of
            ' reaching Main.
            MsgBox(ex)

        End Try

    End Sub
    ''' <summary>
    ''' Exchanges an authorisation code for tokens by posting a form-encoded body with the
    ''' authorization_code grant. The JSON reply is deserialised into TokenResponse. Returns Nothing
    ''' after showing a message on any failure.
    ''' </summary>
    Function GetAuthToken(sAuthCode As String) As TokenResponse
        Dim sreply As String

        Dim newTokeResponse As TokenResponse
        Dim serializer As JavaScriptSerializer
        Dim sSite As String
        sSite = "https://api.service.hmrc.gov.uk/oauth/token"
        Try
            Dim Req As HttpWebRequest
            Dim sPostData As String
            Dim sEncData As Byte()
            Dim reqStream As Stream
            Dim response As HttpWebResponse
            Dim respStream As Stream
            Dim encode As System.Text.Encoding
            Dim reader As StreamReader
            Req = CType(WebRequest.Create(sSite), HttpWebRequest)
            Req.ContentType = "application/x-www-form-urlencoded"
            Req.Method = "POST"
            sPostData = "client_secret=" + Uri.EscapeDataString(sClientSecret)
            sPostData += "&client_id=" + sClientID + ""
            sPostData += "&grant_type=authorization_code"
            sPostData += "&redirect_uri=" + Uri.EscapeDataString(redirect_uri)
            sPostData += "&code=" + sAuthCode
            sEncData = System.Text.Encoding.UTF8.GetBytes(sPostData)
            reqStream = Req.GetRequestStream()
            reqStream.Write(sEncData, 0, sEncData.Length)
            reqStream.Close()
            ' HttpWebRequest throws WebException for error status codes, so only successful
            ' replies reach the deserialiser.
            response = CType(Req.GetResponse(), HttpWebResponse)
            respStream = response.GetResponseStream()
            encode = System.Text.Encoding.GetEncoding("utf-8")
            reader = New StreamReader(respStream, encode)
            sreply = reader.ReadToEnd()
            reader.Close()
            response.Close()
            serializer = New JavaScriptSerializer()
            newTokeResponse = serializer.Deserialize(Of TokenResponse)(sreply)
            ' Token_date records the local time the reply was received.
            newTokeResponse.Token_date = Now()
            Return newTokeResponse
        Catch ex As WebException
            ' The error response is closed so its connection is released before the message is
            ' shown.
            If ex.Response IsNot Nothing Then
                ex.Response.Close()
            End If
            MsgBox(ex.Message)
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
        Return Nothing
    End Function

    ''' <summary>
    ''' Requests new tokens with the refresh_token grant. The result is stamped with Now like
    ''' GetAuthToken, and the caller saves it.
    ''' </summary>
    Public Function RefreshToken(SRefresh As String) As TokenResponse
        Dim sreply As String
        Dim newTokeResponse As TokenResponse
        Dim serializer As JavaScriptSerializer
        Dim sSite As String
        sSite = "https://api.service.hmrc.gov.uk/oauth/token"
        Try
            Dim Req As HttpWebRequest
            Dim sPostData As String
            Dim sEncData As Byte()
            Dim reqStream As Stream
            Dim response As HttpWebResponse
            Dim respStream As Stream
            Dim encode As System.Text.Encoding
            Dim reader As StreamReader
            Req = CType(WebRequest.Create(sSite), HttpWebRequest)
            Req.ContentType = "application/x-www-form-urlencoded"
            Req.Method = "POST"
            sPostData = "grant_type=refresh_token"
            sPostData += "&client_secret=" + Uri.EscapeDataString(sClientSecret)
            sPostData += "&client_id=" + sClientID + ""
            sPostData += "&refresh_token=" + SRefresh
            sEncData = System.Text.Encoding.UTF8.GetBytes(sPostData)
            reqStream = Req.GetRequestStream()
            reqStream.Write(sEncData, 0, sEncData.Length)
            reqStream.Close()
            response = CType(Req.GetResponse(), HttpWebResponse)
            respStream = response.GetResponseStream()
            encode = System.Text.Encoding.GetEncoding("utf-8")
            reader = New StreamReader(respStream, encode)
            sreply = reader.ReadToEnd()
            reader.Close()
            response.Close()
            serializer = New JavaScriptSerializer()
            newTokeResponse = serializer.Deserialize(Of TokenResponse)(sreply)
            newTokeResponse.Token_date = Now()
            ' Assigning to the function name sets the return value, and control then falls through
            ' to End Function.
            RefreshToken = newTokeResponse
        Catch ex As WebException
            ' The error body is read and the response closed. RefreshToken is never assigned on
            ' this path, so the function returns Nothing, and Main tests for that.
            If ex.Response IsNot Nothing Then
                Dim resp As HttpWebResponse = DirectCast(ex.Response, HttpWebResponse)
                Dim objStream As IO.Stream = resp.GetResponseStream()
                Dim objEncoding As System.Text.Encoding = System.Text.Encoding.GetEncoding("utf-8")
                Dim objReader As New IO.StreamReader(objStream, objEncoding)
                Dim sresult As String = objReader.ReadToEnd()
                objReader.Close()
                resp.Close()
                sresult.ToString()
            End If


        Catch ex As Exception
            ' Other failures show a message and also return Nothing.
            MsgBox(ex.ToString)
        End Try
    End Function

End Module
