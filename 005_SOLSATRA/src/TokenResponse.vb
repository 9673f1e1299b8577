Imports System.Globalization

''' <summary>
''' The HMRC token reply, bound by JavaScriptSerializer, and its store under
''' HKCU\Software\VB and VBA Program Settings\Tax 2019\MTD\&lt;reference&gt;.
''' </summary>
Public Class TokenResponse
    Const sApp As String = "Tax 2019"
    ''' <summary>
    ''' The reference whose token was loaded last; a token saved after a refresh goes back there.
    ''' </summary>
    Shared sLoadedRef As String

    Public Property access_token As String
    Public Property refresh_token As String
    Public Property expires_in As String
    Public Property Token_date As Date

    ''' <summary>
    ''' Loads the token stored for the reference. Returns "-1" when none is stored, else the access
    ''' token.
    ''' </summary>
    Public Function GetTokenFromRefno(ByVal sRef As String) As String
        Dim sKey As String = "MTD\" & sRef
        sLoadedRef = sRef
        access_token = GetSetting(sApp, sKey, "access_token", "")
        If access_token = "" Then Return "-1"
        refresh_token = GetSetting(sApp, sKey, "refresh_token", "")
        expires_in = GetSetting(sApp, sKey, "expires_in", "")
        Date.TryParse(GetSetting(sApp, sKey, "Token_date", ""), CultureInfo.InvariantCulture, DateTimeStyles.None, Token_date)
        Return access_token
    End Function

    ''' <summary>
    ''' Stores the token under the reference loaded last, or under UserSettings.User after a sign-in.
    ''' </summary>
    Public Sub save()
        Dim sKey As String = "MTD\" & If(sLoadedRef, UserSettings.User)
        SaveSetting(sApp, sKey, "access_token", If(access_token, ""))
        SaveSetting(sApp, sKey, "refresh_token", If(refresh_token, ""))
        SaveSetting(sApp, sKey, "expires_in", If(expires_in, ""))
        SaveSetting(sApp, sKey, "Token_date", Token_date.ToString("s", CultureInfo.InvariantCulture))
    End Sub
End Class
