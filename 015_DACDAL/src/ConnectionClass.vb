' Builds ADO.NET connections to a local SQL Server Express database or to one of two Jet OLE DB
' database files whose folders are read from the current user's registry. GetConnection checks the
' provider name through GetDbFactory, creates a DbConnection from that factory and sets its string
' from GetConnectionString. The OLE DB string is cached in Shared fields used by every instance
' and caller. bcheckHistory records whether that cache points at the history file, so asking for
' the other file, or for a different non-empty password, rebuilds it. Each constructor refills the
' cache, which changes the state seen by all callers.
Imports System.Data
Imports System.Data.Common
Imports System.Data.OleDb
Imports System.Security.Permissions
Imports Microsoft.Win32


Public Class ConnectionClass

    ''' <summary>
    ''' Cached OLE DB connection string, reused across calls until the target file, password or
    ''' history flag changes.
    ''' </summary>
    Private Shared sOLEDConnection As String
    ''' <summary>
    ''' True when sOLEDConnection was built for the history database and False when it was built for
    ''' the main database; the GetConnectionString overloads use it to decide whether the cache must
    ''' be rebuilt.
    ''' </summary>
    Private Shared bcheckHistory As Boolean
    ''' <summary>
    ''' Looks the provider up in the installed factory table before asking DbProviderFactories for
    ''' it, so an unknown name fails with a descriptive message.
    ''' </summary>
    Friend Shared Function GetDbFactory(ByVal _providerName As String) As DbProviderFactory


        Dim _DataTable As DataTable = DbProviderFactories.GetFactoryClasses

        If _DataTable.Rows.Count = 0 Then
            Throw New Exception("No Data Providers are installed in the .Net FrameWork that implement the abstract DbProviderFactory Classes.")

        End If
        Dim _Exist As Boolean = False
        Dim _CheckString As String
        _CheckString = _providerName.ToLower
        ' Each non-null row that does not match sets _Exist to True, and a match resets it to
        ' False and stops the loop. Column index 2 is the invariant-name column of the table
        ' GetFactoryClasses returns. The comparison is trimmed and lower-cased, so
        ' "system.data.oledb" matches "System.Data.OleDb".
        For Each _break As DataRow In _DataTable.Rows
            If _break.Item(2) IsNot Nothing Then

                Dim str As String = _break.Item(2).ToString()
                If (_CheckString = str.Trim.ToLower) Then
                    _Exist = False
                    Exit For
                End If
                _Exist = True
            End If
        Next

        ' If every row's name column is Nothing, _Exist stays False and GetFactory is called
        ' without a match.
        If _Exist = True Then
            Throw New Exception("The _providerName string supplied is not a valid Provider Name " & vbLf & _
                  " or it does not implement the abstract DbProviderFactory Classes. " & vbLf & " The string _providerName is case-sensitive. Also please check it for proper spelling. ")
        End If

        Return DbProviderFactories.GetFactory(_providerName)

    End Function

    Friend Shared Function GetConnection(ByVal _providerName As String, Optional ByVal bHistory As Boolean = False) As DbConnection

        Try

            Dim _connection As DbConnection = GetDbFactory(_providerName).CreateConnection()
            _connection.ConnectionString = GetConnectionString(_providerName, bHistory)
            Return _connection
        Catch ex As DbException

            ' Only DbException is wrapped. The plain Exception thrown by GetDbFactory, and
            ' anything raised while building the string, pass through unchanged.
            Throw New Exception("An exception has occured while creating the connection. Please check Connection String settings in the web.config file.")
        End Try

    End Function

    ''' <summary>
    ''' Same as the first overload, but passes a password and the bAlterDB flag through to the
    ''' password-aware GetConnectionString.
    ''' </summary>
    Friend Shared Function GetConnection(ByVal _providerName As String, ByVal _password As String, Optional ByVal bHistory As Boolean = False, Optional ByVal bAlterDB As Boolean = False) As DbConnection

        Try

            Dim _connection As DbConnection = GetDbFactory(_providerName).CreateConnection()
            _connection.ConnectionString = GetConnectionString(_providerName, _password, bHistory, bAlterDB)
            Return _connection
        Catch ex As DbException

            Throw New Exception("An exception has occured while creating the connection. Please check Connection String settings in the web.config file.")
        End Try

    End Function

    ''' <summary>
    ''' When bHistory is False, SqlClient gets a fixed string and the cache is left untouched, while
    ''' OleDb reuses the cache unless it is empty or holds the history string. Any other provider
    ''' name returns Nothing. When bHistory is True, the provider name is ignored.
    ''' </summary>
    Friend Shared Function GetConnectionString(ByVal _providerName As String, Optional ByVal bHistory As Boolean = False) As String
        If Not bHistory Then
            Select Case _providerName

                Case "System.Data.SqlClient"
                    GetConnectionString = "Data Source=.\sqlexpress;Initial Catalog=ClientDB09ASQL;Integrated Security=True"
                Case "System.Data.OleDb"
                    If sOLEDConnection = "" OrElse bcheckHistory = True Then
                        sOLEDConnection = GetconnectionOLEString()
                    End If
                    bcheckHistory = False
                    ' This overload strips the "Mode=12" token, so it never returns that token. A
                    ' cached string that ended in ";Mode=12" keeps its trailing semicolon.
                    sOLEDConnection = sOLEDConnection.Replace("Mode=12", "")
                    GetConnectionString = sOLEDConnection
            End Select
        Else
            ' The history string is rebuilt only when the cache is empty or currently holds the
            ' main-database string.
            If sOLEDConnection = "" OrElse bcheckHistory = False Then
                sOLEDConnection = GetconnectionOLEStringHistory()
            End If
            bcheckHistory = True
            GetConnectionString = sOLEDConnection
        End If

    End Function

    Friend Shared Function GetConnectionString(ByVal _providerName As String, ByVal _password As String, Optional ByVal bHistory As Boolean = False, Optional ByVal bAlterDB As Boolean = False) As String
        If Not bHistory Then
            Select Case _providerName

                Case "System.Data.SqlClient"
                    GetConnectionString = "Data Source=.\sqlexpress;Initial Catalog=ClientDB09ASQL;Integrated Security=True"
                Case "System.Data.OleDb"
                    ' The cache is rebuilt when it is empty or holds the history string. It is
                    ' also rebuilt when a non-empty password differs from the one embedded: a
                    ' cache built with "abc" and a call with "xyz" fails the Contains check and
                    ' triggers a rebuild.
                    If sOLEDConnection = "" OrElse bcheckHistory = True Then
                        sOLEDConnection = GetconnectionOLEString(_password)
                    Else
                        ' An empty password never forces a rebuild.
                        If _password <> "" AndAlso Not sOLEDConnection.Contains("Database Password=" & _password & ";Data Source=") Then
                            sOLEDConnection = GetconnectionOLEString(_password)
                        End If
                    End If
                    bcheckHistory = False
                    ' bAlterDB appends ";Mode=12" once and otherwise removes the token. The cached
                    ' string keeps whichever form was last requested.
                    If bAlterDB Then
                        If Not sOLEDConnection.Contains("Mode=12") Then
                            sOLEDConnection = sOLEDConnection + ";Mode=12"
                        End If
                    Else
                        If sOLEDConnection.Contains("Mode=12") Then
                            sOLEDConnection = sOLEDConnection.Replace("Mode=12", "")
                        End If

                    End If


                    GetConnectionString = sOLEDConnection
            End Select
        Else
            If sOLEDConnection = "" OrElse bcheckHistory = False Then
                sOLEDConnection = GetconnectionOLEStringHistory()
            End If
            bcheckHistory = True
            GetConnectionString = sOLEDConnection
        End If

    End Function

    ''' <summary>
    ''' Builds the main database string from a fixed password and the DataPath value under the CM+
    ''' Controls registry key.
    ''' </summary>
    Public Shared Function GetconnectionOLEString() As String
        Dim D1 As String = "Provider=Microsoft.Jet.OLEDB.4.0;Jet OLEDB:Database Password=<DB_PASSWORD>;Data Source="
        Dim D2 As String
        Dim fName As String = "ClientDB09A.mdb"
        Dim RegPerm As RegistryPermission
        ' Demand raises a SecurityException if the calling code lacks registry read and full
        ' access under HKEY_CURRENT_USER\SOFTWARE.
        RegPerm = New RegistryPermission(RegistryPermissionAccess.Read, "HKEY_CURRENT_USER\\SOFTWARE\\")
        RegPerm.AddPathList(RegistryPermissionAccess.AllAccess, "HKEY_CURRENT_USER\\SOFTWARE\\")
        RegPerm.Demand()

        Dim DataLoc As String
        Using key As RegistryKey = Registry.CurrentUser.OpenSubKey("Software\\VB and VBA Program Settings\\CM+\\Controls", True)
            DataLoc = CStr(key.GetValue("DataPath", ""))
        End Using
        ' Ensures exactly one separator before the file name, so a DataPath of D:\Clients becomes
        ' D:\Clients\ClientDB09A.mdb.
        If Not DataLoc.EndsWith("\") Then DataLoc += "\"
        D2 = D1 + DataLoc + fName
        Return D2
    End Function

    ''' <summary>
    ''' Same as the parameterless version, but embeds the caller's password, which the password
    ''' overload of GetConnectionString later searches for.
    ''' </summary>
    Public Shared Function GetconnectionOLEString(ByVal _password As String) As String
        Dim D1 As String = "Provider=Microsoft.Jet.OLEDB.4.0;Jet OLEDB:Database Password=" & _password & ";Data Source="
        Dim fName As String = "ClientDB09A.mdb"
        Dim RegPerm As RegistryPermission
        RegPerm = New RegistryPermission(RegistryPermissionAccess.Read, "HKEY_CURRENT_USER\\SOFTWARE\\")
        RegPerm.AddPathList(RegistryPermissionAccess.AllAccess, "HKEY_CURRENT_USER\\SOFTWARE\\")
        RegPerm.Demand()

        Dim DataLoc As String
        Using key As RegistryKey = Registry.CurrentUser.OpenSubKey("Software\\VB and VBA Program Settings\\CM+\\Controls", True)
            DataLoc = CStr(key.GetValue("DataPath", ""))
        End Using
        If Not DataLoc.EndsWith("\") Then DataLoc += "\"
        Return D1 + DataLoc + fName

    End Function

    ''' <summary>
    ''' Builds the history database string from the DBPath value under the CH FILER Paths registry
    ''' key, using its own fixed password and file name.
    ''' </summary>
    Public Shared Function GetconnectionOLEStringHistory() As String
        Dim D1 As String = "Provider=Microsoft.Jet.OLEDB.4.0;Jet OLEDB:Database Password=<HISTORY_DB_PASSWORD>;Data Source="
        Dim D2 As String
        Dim fName As String = "CHHistory.mdb"
        Dim RegPerm As RegistryPermission
        RegPerm = New RegistryPermission(RegistryPermissionAccess.Read, "HKEY_CURRENT_USER\\SOFTWARE\\")
        RegPerm.AddPathList(RegistryPermissionAccess.AllAccess, "HKEY_CURRENT_USER\\SOFTWARE\\")
        RegPerm.Demand()

        Dim DataLoc As String
        Using key As RegistryKey = Registry.CurrentUser.OpenSubKey("Software\\VB and VBA Program Settings\\CH FILER\\Paths", True)
            DataLoc = CStr(key.GetValue("DBPath", ""))
        End Using
        If Not DataLoc.EndsWith("\") Then DataLoc += "\"
        D2 = D1 + DataLoc + fName
        Return D2
    End Function

    ''' <summary>
    ''' Primes the shared cache with the main database string.
    ''' </summary>
    Public Sub New()

        sOLEDConnection = GetconnectionOLEString()
        bcheckHistory = False

    End Sub
    ''' <summary>
    ''' Primes the shared cache with either the main or the history string and sets the flag to
    ''' match.
    ''' </summary>
    Public Sub New(ByVal bHistory As Boolean)
        If Not bHistory Then
            sOLEDConnection = GetconnectionOLEString()
            bcheckHistory = False
        Else
            sOLEDConnection = GetconnectionOLEStringHistory()
            bcheckHistory = True
        End If


    End Sub
    ''' <summary>
    ''' Primes the shared cache with a main database string that uses the given password.
    ''' </summary>
    Public Sub New(ByVal _password As String)

        sOLEDConnection = GetconnectionOLEString(_password)
        bcheckHistory = False

    End Sub
End Class
