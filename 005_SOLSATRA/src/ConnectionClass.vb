Imports System.Data.OleDb
Imports System.Data.Common
Imports System.Security
Imports System.Security.Permissions
Imports Microsoft.Win32


Public Class ConnectionClass
    Shared sOLEDConnection As String
    Shared bcheckHistory As Boolean
    ''' <summary>
    ''' Creates the DbProviderFactory object from the Abstract Factory pattern.
    ''' </summary>
    ''' <param name="_providerName">
    ''' Provider Name to define the ADO.Net Data provider <Example>System.Data.Sql
    ''' </param>
    ''' <returns></returns>
    Friend Shared Function GetDbFactory(ByVal _providerName As String) As DbProviderFactory

        Dim dtProviders As DataTable = DbProviderFactories.GetFactoryClasses()

        If dtProviders.Rows.Count = 0 Then
            Throw New [Exception]("No Data Providers are installed in the .Net FrameWork that implement the abstract DbProviderFactory Classes.")
        End If

        Dim notProviderFound As Boolean = False
        Dim _tempName As String = _providerName.ToLower()
        For Each dRowProviders As DataRow In dtProviders.Rows

            If dRowProviders(2) IsNot Nothing Then

                Dim Value As String = dRowProviders(2).ToString()

                If _tempName = Value.Trim().ToLower() Then
                    notProviderFound = False
                    Exit For
                Else
                    notProviderFound = True
                End If
            End If
        Next

        If notProviderFound Then
            Throw New [Exception]("The _providerName string supplied is not a valid Provider Name " & vbLf & " or it does not implement the abstract DbProviderFactory Classes. " & vbLf & " The string _providerName is case-sensitive. Also please check it for proper spelling. ")
        End If

        Return DbProviderFactories.GetFactory(_providerName)
    End Function
    ''' <summary>
    ''' Generates the Connection object based on the Connections Setting in the web.config file.    
    ''' </summary>
    ''' <param name="_providerName">Specify the ADO.NET Data-Provider</param>
    ''' <returns>Concrete Connection Object to be used to connect to the Data Source</returns>
    Friend Shared Function GetConnection(ByVal _providerName As String, Optional ByVal iconnection As Short = 0) As DbConnection

        Try

            Dim con As DbConnection = GetDbFactory(_providerName).CreateConnection()
            con.ConnectionString = GetConnectionString(_providerName, iconnection)
            Return con

        Catch ex As DbException

            Throw New [Exception]("An exception has occured while creating the connection. " & "Please check Connection String settings in the web.config file.")
        End Try

    End Function
    ''' <summary>
    ''' Gets the connection string from the Configuration File.
    ''' </summary>
    ''' <param name="_providerName">Specify the Data-Provider String.</param>
    ''' <returns>Returns the connection string stored in the Configuration file.</returns>
    Friend Shared Function GetConnectionString(ByVal _providerName As String, Optional ByVal iconnection As Short = 0) As String
        Select Case _providerName
            Case "System.Data.SqlClient"
                Return "Data Source=.\sqlexpress;Initial Catalog=ClientDB09ASQL;Integrated Security=True"
            Case "System.Data.OleDb"
                If "" = sOLEDConnection OrElse bcheckHistory Then    'temp to get other databases
                    sOLEDConnection = GetconnectionOLEString(iconnection)
                End If
                bcheckHistory = False
                Return sOLEDConnection
        End Select
    End Function

    Public Shared Function GetconnectionOLEString(ByVal iProduct As Integer) As String
        Dim pReg As New RegistryPermission(RegistryPermissionAccess.Read, "HKEY_CURRENT_USER\\SOFTWARE\\")
        pReg.AddPathList(RegistryPermissionAccess.AllAccess, "HKEY_CURRENT_USER\\SOFTWARE\\")
        pReg.Demand()
        Dim oReg As Microsoft.Win32.RegistryKey
        Dim sConn As String
        Dim sDBPath As String
        Dim sDBName As String
        Dim sPwd As String
        Select Case iProduct
            Case -1  'history
                Return GetconnectionOLEStringHistory()
            Case 0   'CHSA09A
                oReg = Registry.CurrentUser.OpenSubKey("Software\\VB and VBA Program Settings\\CM+\\Controls", True)
                sDBName = "ClientDB09A.mdb"
                sPwd = "DB_PASSWORD_PLACEHOLDER"
                sDBPath = oReg.GetValue("DataPath", "").ToString
            Case 1  'Tax 2019

                oReg = Registry.CurrentUser.OpenSubKey("Software\\VB and VBA Program Settings\\Tax 2019\\Paths\", True)
                sDBName = "pstax2019.mdb"
                sPwd = "TAX_DB_PASSWORD_PLACEHOLDER"
                sDBPath = oReg.GetValue("taxdata", "")
            Case 2
                oReg = Registry.CurrentUser.OpenSubKey("Software\\VB and VBA Program Settings\\Tax 2019\\Controls", True)
        End Select
        If oReg IsNot Nothing Then oReg.Close()

        If Not sDBPath.EndsWith("\") Then sDBPath = sDBPath & "\"
        sConn = "Provider=Microsoft.Jet.OLEDB.4.0;Jet OLEDB:Database Password=" & sPwd & ";Data Source=" & sDBPath & sDBName
        Return sConn
    End Function
    Public Shared Function GetconnectionOLEStringHistory() As String
        Dim sDBName As String
        Dim sConn As String
        Dim sDBPath As String
        Dim sPwd As String
        Dim pReg As New RegistryPermission(RegistryPermissionAccess.Read, "HKEY_CURRENT_USER\\SOFTWARE\\")
        pReg.AddPathList(RegistryPermissionAccess.AllAccess, "HKEY_CURRENT_USER\\SOFTWARE\\")
        pReg.Demand()
        sPwd = "DB_PASSWORD_PLACEHOLDER"
        sDBName = "Registrations.mdb"
        Using oKey As RegistryKey = Registry.CurrentUser.OpenSubKey("Software\\VB and VBA Program Settings\\CH FILER\\Paths", True)
            sDBPath = oKey.GetValue("DBPath", "").ToString
        End Using
        If Not sDBPath.EndsWith("\") Then sDBPath = sDBPath & "\"
        sConn = "Provider=Microsoft.Jet.OLEDB.4.0;Jet OLEDB:Database Password=" & sPwd & ";Data Source=" & sDBPath & sDBName
        Return sConn
    End Function
    Public Sub New()
        sOLEDConnection = GetconnectionOLEString(0)
        bcheckHistory = False
    End Sub
    Public Sub New(ByVal iproduct As Integer)
        sOLEDConnection = GetconnectionOLEString(iproduct)
    End Sub
End Class
