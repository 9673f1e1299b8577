Imports System.Globalization

''' <summary>
''' The Intuit token reply, bound by JavaScriptSerializer, and its store per rep under
''' HKCU\Software\VB and VBA Program Settings\AP 2010\QuickBooks\&lt;RepID&gt;.
''' </summary>
Public Class TokenResponse
    Const sApp As String = "AP 2010"
    Const sDateFormat As String = "yyyy-MM-dd HH:mm:ss"

    Public Property access_token As String
    Public Property refresh_token As String
    ''' <summary>
    ''' Seconds as Intuit sends them; the store keeps the date they run out, which Main reads back
    ''' with DateTime.TryParse.
    ''' </summary>
    Public Property expires_in As String
    Public Property RealmID As String
    Public Property Token_date As Date

    Private Shared Function sSection(ByVal sRepID As String) As String
        Return "QuickBooks\" & sRepID
    End Function

    ''' <summary>
    ''' Loads the token stored for the rep. Returns "-1" when none is stored, else the access token.
    ''' </summary>
    Public Function GetTokenFromRefno(ByVal sRepID As String) As String
        Dim sKey As String = sSection(sRepID)
        access_token = GetSetting(sApp, sKey, "access_token", "")
        If access_token = "" Then Return "-1"
        refresh_token = GetSetting(sApp, sKey, "refresh_token", "")
        expires_in = GetSetting(sApp, sKey, "expires_in", "")
        RealmID = GetSetting(sApp, sKey, "RealmID", "")
        Date.TryParseExact(GetSetting(sApp, sKey, "Token_date", ""), sDateFormat, CultureInfo.InvariantCulture, DateTimeStyles.None, Token_date)
        Return access_token
    End Function

    ''' <summary>
    ''' Stores the token for UserSettings.RepID. A lifetime in seconds becomes the date it runs out,
    ''' counted from Token_date.
    ''' </summary>
    Public Sub save()
        Dim sKey As String = sSection(UserSettings.RepID)
        Dim dSeconds As Double
        If Double.TryParse(expires_in, NumberStyles.Float, CultureInfo.InvariantCulture, dSeconds) Then
            expires_in = Token_date.AddSeconds(dSeconds).ToString(sDateFormat, CultureInfo.InvariantCulture)
        End If
        SaveSetting(sApp, sKey, "access_token", If(access_token, ""))
        SaveSetting(sApp, sKey, "refresh_token", If(refresh_token, ""))
        SaveSetting(sApp, sKey, "expires_in", If(expires_in, ""))
        SaveSetting(sApp, sKey, "RealmID", If(RealmID, ""))
        SaveSetting(sApp, sKey, "Token_date", Token_date.ToString(sDateFormat, CultureInfo.InvariantCulture))
    End Sub

    ''' <summary>
    ''' Records the QuickBooks company name beside the rep's token.
    ''' </summary>
    Public Sub UpdateCompName(ByVal sCompanyName As String)
        SaveSetting(sApp, sSection(UserSettings.RepID), "CompanyName", If(sCompanyName, ""))
    End Sub
End Class
