' Builds and holds OLE DB connection strings for a set of Jet (.mdb) databases located through
' registry settings, and offers helpers that run queries and push a client record out to each
' product. SetUpDatabases must run before anything else: it stores the passwords, calls
' CreateConnectionStrings to probe for the newest database file of each product and record its
' year, then opens test connections. ConnectionCheck and ExecuteTable2 recover from a rejected
' password by calling ResetPassword and rebuilding the string through GetConnectionString.
' UpdateClient sends a client row to each product in a fixed order through program contexts from
' GetProgramContextFromService, and stops at the first failure. All state is Shared, so every
' caller in the process sees the same strings, passwords and versions.
Imports System.Runtime.InteropServices.OptionalAttribute
Imports System.Runtime.InteropServices.DefaultParameterValueAttribute
Imports ClientManager_DAL.ds_ClientManager
Imports System.Text
Imports System.Data.SqlClient

Public Class clsClientM

#Region "Variables"
    Private Const sSlash As String = "\"
    Private Const sCtrl As String = "Controls"
    Private Const sProvider As String = "System.Data.OleDb"
    ''' <summary>
    ''' In a VB declaration list an initializer binds only to the variable it follows, so only
    ''' AP_SQLConString starts as String.Empty. The others stay Nothing until
    ''' CreateConnectionStrings assigns them, and the &amp; operator treats Nothing as an empty
    ''' string.
    ''' </summary>
    Private Shared CT_SQLConString, CTv3_SQLConString, TX_SQLConString, VAT_SQLConString As String, AP_SQLConString As String = String.Empty
    Private Shared TS_SQLConString, P11D_SQLConString, PayRoll_SQLConString As String
    Private Shared KTAtt_SQLConString As String


    ''' <summary>
    ''' Hold the year of the database file that CreateConnectionStrings found, and stay 0 until a
    ''' file is found. The connection properties compare these years with 2017 to decide whether a
    ''' stored password is appended.
    ''' </summary>
    Private Shared TX_Version, TS_Version, P11D_Version As Long
    ''' <summary>
    ''' Set from the return value of CreateConnectionStrings; UpdateClient returns 999 without
    ''' touching any product while this is False.
    ''' </summary>
    Private Shared m_Setup As Boolean
    ''' <summary>
    ''' m_PasswordNew is the replacement password that ResetPassword copies into a product's field
    ''' once that product's current password has been rejected.
    ''' </summary>
    Private Shared m_ErrorString, m_PasswordNew As String
    ''' <summary>
    ''' Per-product password suffixes that the connection-string properties append after a base
    ''' string ending in "Database Password=", so each suffix becomes the password value itself.
    ''' </summary>
    Private Shared m_PasswordAP, m_PasswordCT, m_PasswordCTv3, m_PasswordTax, m_PasswordTrust, m_PasswordP11D, m_PasswordPM As String

    ''' <summary>
    ''' SetUpDatabases copies this value to clsServiceStatus after the connection checks. It may
    ''' have been replaced there by the new password if the old one was rejected.
    ''' </summary>
    Public Shared Property CTPassword As String
        Get
            Return m_PasswordCT
        End Get
        Set(value As String)
            m_PasswordCT = value
        End Set
    End Property

    ''' <summary>
    ''' Any value assigned before SetUpDatabases is overwritten, because that method picks the PM
    ''' password itself after its connection checks.
    ''' </summary>
    Public Shared Property PMPassword As String
        Get
            Return m_PasswordPM
        End Get
        Set(value As String)
            m_PasswordPM = value
        End Set
    End Property
#End Region

#Region "Properties"
    ''' <summary>
    ''' The string is recomputed on every read, so a ResetPassword for AP shows up immediately in
    ''' later reads and in GetConnectionString.
    ''' </summary>
    Public Shared ReadOnly Property APConnectionString() As String
        Get
            Return AP_SQLConString & m_PasswordAP
        End Get
    End Property
    Public Shared ReadOnly Property CTConnectionString() As String
        Get
            Return CT_SQLConString & m_PasswordCT
        End Get
    End Property
    Public Shared ReadOnly Property CTv3ConnectionString() As String
        Get
            Return CTv3_SQLConString & m_PasswordCTv3
        End Get
    End Property
    Public Shared ReadOnly Property KTAttConnectionString() As String
        Get
            ' Appends the CTv3 password rather than a password of its own, so a reset of the CTV3
            ' entry also changes this string.
            Return KTAtt_SQLConString & m_PasswordCTv3
        End Get
    End Property
    Public Shared ReadOnly Property TAXConnectionString() As String
        Get
            ' Base strings for tax years up to 2017 already end with a fixed password from
            ' CreateConnectionStrings, so nothing is appended. For 2018 and 2019 the base ends
            ' with an empty password and m_PasswordTax is added. Example: TX_Version 2018 gives
            ' TX_SQLConString & m_PasswordTax.
            If TAXVersion > 2017 Then
                TAXConnectionString = TX_SQLConString & m_PasswordTax
            Else
                TAXConnectionString = TX_SQLConString
            End If
        End Get
    End Property
    Public Shared ReadOnly Property VATConnectionString() As String
        Get
            ' The switch is the tax version, not a VAT-specific version, and the suffix is
            ' m_PasswordPM. That password is only chosen near the end of SetUpDatabases, so reads
            ' made before then append whatever m_PasswordPM held.
            If TAXVersion > 2017 Then
                VATConnectionString = VAT_SQLConString & m_PasswordPM
            Else
                VATConnectionString = VAT_SQLConString
            End If
        End Get
    End Property
    Public Shared ReadOnly Property TRUSTSConnectionString() As String
        Get
            If TRUSTSVersion > 2017 Then
                TRUSTSConnectionString = TS_SQLConString & m_PasswordTrust
            Else
                TRUSTSConnectionString = TS_SQLConString
            End If
        End Get
    End Property
    Public Shared ReadOnly Property P11DConnectionString() As String
        Get
            ' Same year rule as the tax and trusts strings: years after 2017 get m_PasswordP11D,
            ' which SetPasswords fills with the new password.
            If P11D_Version > 2017 Then
                P11DConnectionString = P11D_SQLConString & m_PasswordP11D
            Else
                P11DConnectionString = P11D_SQLConString
            End If
        End Get
    End Property

    ''' <summary>
    ''' Rebuilds the string from DBPath on every read and also stores it in the shared field. Empty
    ''' or missing paths yield String.Empty. A path containing "18.mdb" gets the first literal and
    ''' any other existing file gets the second; InStr returns a position, and any nonzero position
    ''' counts as True. Example: ...\pay18.mdb takes the first branch.
    ''' </summary>
    Public Shared ReadOnly Property PayRollConnectionString(ByVal DBPath As String) As String
        Get
            If String.IsNullOrEmpty(DBPath) Then
                PayRoll_SQLConString = String.Empty
            Else
                If System.IO.File.Exists(DBPath) Then
                    If InStr(DBPath, "18.mdb") Then
                        PayRoll_SQLConString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & DBPath & ";Jet OLEDB:Database Password=PAYROLL_DB_PASSWORD_2018"
                    Else
                        PayRoll_SQLConString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & DBPath & ";Jet OLEDB:Database Password=PAYROLL_DB_PASSWORD"

                    End If
                Else
                    PayRoll_SQLConString = String.Empty
                End If
            End If

            Return PayRoll_SQLConString

        End Get
    End Property

    ''' <summary>
    ''' The property is typed Object over a String field. UpdateClientTAX and UpdateClientTRUSTS
    ''' clear it before validating and copy the program context's message into it when validation
    ''' fails.
    ''' </summary>
    Public Shared Property ErrorMessage As Object
        Get
            Return m_ErrorString
        End Get
        Set(ByVal value As Object)
            m_ErrorString = value
        End Set
    End Property

    ''' <summary>
    ''' Returns 0 if CreateConnectionStrings has not found any trusts database.
    ''' </summary>
    Public Shared ReadOnly Property TRUSTSVersion() As Long
        Get
            Return TS_Version
        End Get
    End Property

    Public Shared ReadOnly Property TAXVersion() As Long
        Get
            Return TX_Version
        End Get
    End Property

    Public Shared ReadOnly Property P11DVersion() As Long
        Get
            Return P11D_Version
        End Get
    End Property
#End Region

#Region "Establish Connections"
    ''' <summary>
    ''' Order matters here. Passwords must be stored before the connection-string properties are
    ''' read, and CreateConnectionStrings must fill the base strings before the checks open them.
    ''' Only AP, CT and CTv3 are test-opened. Their Boolean results are not inspected, so only
    ''' exceptions stop setup, and the Catch passes them on to the caller.
    ''' </summary>
    Public Shared Sub SetUpDatabases(ByVal sNewPwd As String, ByVal sAPPwd As String, ByVal sCTPwd As String, ByVal sCTv3Pwd As String, ByVal sTaxPwd As String, ByVal sTrustPwd As String, ByVal sP11DPwd As String)
        'Load in database passwords
        SetPasswords(sNewPwd, sAPPwd, sCTPwd, sCTv3Pwd, sTaxPwd, sTrustPwd, sP11DPwd)
        'Sets up all databases
        m_Setup = CreateConnectionStrings() 'Throws an exception if something wrong
        'Check Connections
        Try
            ConnectionCheck(APConnectionString, LanviriaDatabase.AP)
            ConnectionCheck(CTConnectionString, LanviriaDatabase.CT)
            ConnectionCheck(CTv3ConnectionString, LanviriaDatabase.CTV3)
            ' Chooses the PM password from two fixed candidates according to
            ' DAC_DAL.Dac.ValididatePassword. VATConnectionString appends the chosen value when
            ' the tax version is after 2017.
            If DAC_DAL.Dac.ValididatePassword("DB_PASSWORD_2018") Then
                m_PasswordPM = "DB_PASSWORD_2018"

            Else
                m_PasswordPM = "DB_PASSWORD_FALLBACK"
            End If

            ' Runs after the checks so that clsServiceStatus receives the CT password that
            ' actually opened the database, which may be the new one.
            clsServiceStatus.CTPassword = CTPassword

        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' AP, CT and CTv3 start with their own old passwords and can switch to the new one later
    ''' through ResetPassword. Tax, Trusts and P11D take the new password from the start.
    ''' </summary>
    Private Shared Sub SetPasswords(ByVal sNew As String, ByVal sOldAP As String, ByVal sOldCT As String, ByVal sOldCTv3 As String, ByVal sOldTax As String, ByVal sOldTrust As String, ByVal sOldP11D As String)
        m_PasswordNew = sNew
        m_PasswordAP = sOldAP
        m_PasswordCT = sOldCT
        m_PasswordCTv3 = sOldCTv3
        m_PasswordTax = sNew
        m_PasswordTrust = sNew
        m_PasswordP11D = sNew
    End Sub


    ''' <summary>
    ''' Copies m_PasswordNew into the field for one product. Because the properties rebuild their
    ''' strings on every read, the next read of that product's string carries the new password. Enum
    ''' values without a case, such as VAT, change nothing.
    ''' </summary>
    Private Shared Sub ResetPassword(ByVal enDB As LanviriaDatabase)
        Select Case enDB
            Case LanviriaDatabase.CT : m_PasswordCT = m_PasswordNew
            Case LanviriaDatabase.CTV3 : m_PasswordCTv3 = m_PasswordNew
            Case LanviriaDatabase.AP : m_PasswordAP = m_PasswordNew
            Case LanviriaDatabase.TAX : m_PasswordTax = m_PasswordNew
            Case LanviriaDatabase.P11D : m_PasswordP11D = m_PasswordNew
            Case LanviriaDatabase.TRUSTS : m_PasswordTrust = m_PasswordNew
        End Select
    End Sub
    ''' <summary>
    ''' With no As clause the function returns Object. It reads through the properties, so any
    ''' password just reset by ResetPassword is included. Values without a case return an empty
    ''' string, and the KTAtt string is not reachable this way.
    ''' </summary>
    Private Shared Function GetConnectionString(ByVal enDB As LanviriaDatabase)
        Dim sRet As String = ""
        Select Case enDB
            Case LanviriaDatabase.CT : sRet = CTConnectionString
            Case LanviriaDatabase.CTV3 : sRet = CTv3ConnectionString
            Case LanviriaDatabase.AP : sRet = APConnectionString
            Case LanviriaDatabase.TAX : sRet = TAXConnectionString
            Case LanviriaDatabase.TRUSTS : sRet = TRUSTSConnectionString
            Case LanviriaDatabase.P11D : sRet = P11DConnectionString
            Case LanviriaDatabase.VAT : sRet = VATConnectionString
        End Select
        Return sRet
    End Function

    ''' <summary>
    ''' Each product's base string comes from a registry path read with GetSetting plus a
    ''' file-existence test, with newer years tried first. Every path ends in True, so failures show
    ''' up only as exceptions. When a setting is missing, GetSetting returns "" and Path.Combine("",
    ''' name) yields just the file name, so File.Exists then looks in the current working directory.
    ''' </summary>
    Private Shared Function CreateConnectionStrings() As Boolean

        'ClientsDB
        Dim sPath As String = GetSetting("CM+", sCtrl, "exePath")
        ' Built without an existence check, so the VAT base string is always set. Its password is
        ' added later by VATConnectionString.
        VAT_SQLConString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + System.IO.Path.Combine(sPath, "ClientDB09A.mdb") + ";Jet OLEDB:Database Password="

        'Corporation Tax 2009-10
        If System.IO.File.Exists(System.IO.Path.Combine(GetSetting("CT", "Paths", "taxData"), "pscorporation.mdb")) Then
            ' Missing CT files leave an empty base, which CTConnectionString still suffixes with
            ' m_PasswordCT.
            CT_SQLConString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + System.IO.Path.Combine(GetSetting("CT", "Paths", "taxData"), "pscorporation.mdb") + ";Jet OLEDB:Database Password="
        Else
            CT_SQLConString = String.Empty
        End If

        ' Corporation Tax 2015 Onwards
        If System.IO.File.Exists(System.IO.Path.Combine(GetSetting("CT", "Paths", "taxData"), "pscorporationV3.mdb")) Then
            CTv3_SQLConString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + System.IO.Path.Combine(GetSetting("CT", "Paths", "taxData"), "pscorporationV3.mdb") + ";Jet OLEDB:Database Password="
        Else
            CTv3_SQLConString = String.Empty
        End If

        'KT Attachments
        If System.IO.File.Exists(System.IO.Path.Combine(GetSetting("CH FILER", "Paths", "dbpath"), "ktattachments.mdb")) Then
            KTAtt_SQLConString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + System.IO.Path.Combine(GetSetting("CH FILER", "Paths", "dbpath"), "ktattachments.mdb") + ";Jet OLEDB:Database Password="
        Else
            KTAtt_SQLConString = String.Empty
        End If


        'Taxes
        Dim sFolder As String = GetSetting("Tax 2019", "Paths", "taxData")
        If (String.IsNullOrEmpty(sFolder)) Then
            sFolder = GetSetting("Tax 2018", "Paths", "taxData")
            If (String.IsNullOrEmpty(sFolder)) Then
                sFolder = GetSetting("Tax 2017", "Paths", "taxData")
                If (String.IsNullOrEmpty(sFolder)) Then
                    sFolder = GetSetting("Tax 2016", "Paths", "taxdata")
                    If (String.IsNullOrEmpty(sFolder)) Then
                        sFolder = GetSetting("Tax 2015", "Paths", "taxData")
                        If (String.IsNullOrEmpty(sFolder)) Then
                            sFolder = GetSetting("Tax 2014", "Paths", "taxData")
                            If (String.IsNullOrEmpty(sFolder)) Then
                                sFolder = GetSetting("Tax 2013", "Paths", "taxData")
                            End If
                        End If
                    End If
                End If
            End If
        End If

        ' Tax V2019
        If System.IO.File.Exists(System.IO.Path.Combine(sFolder, "pstax2019.mdb")) Then
            TX_Version = 2019
            TX_SQLConString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + System.IO.Path.Combine(sFolder, "pstax2019.mdb") + ";Jet OLEDB:Database Password="
        ElseIf System.IO.File.Exists(System.IO.Path.Combine(sFolder, "pstax2018.mdb")) Then
            TX_Version = 2018
            TX_SQLConString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + System.IO.Path.Combine(sFolder, "pstax2018.mdb") + ";Jet OLEDB:Database Password="
        ElseIf System.IO.File.Exists(System.IO.Path.Combine(sFolder, "pstax2017.mdb")) Then
            ' Tax v2017-18
            TX_Version = 2017
            TX_SQLConString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + System.IO.Path.Combine(sFolder, "pstax2017.mdb") + ";Jet OLEDB:Database Password=" & "DB_PASSWORD_2016"

        ElseIf System.IO.File.Exists(System.IO.Path.Combine(sFolder, "pstax2016.mdb")) Then
            ' Tax v2016-17
            TX_Version = 2016
            TX_SQLConString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + System.IO.Path.Combine(sFolder, "pstax2016.mdb") + ";Jet OLEDB:Database Password=" & "DB_PASSWORD_2016"

        ElseIf System.IO.File.Exists(System.IO.Path.Combine(sFolder, "pstax2015.mdb")) Then
            ' Tax v2015-16
            TX_Version = 2015
            TX_SQLConString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + System.IO.Path.Combine(sFolder, "pstax2015.mdb") + ";Jet OLEDB:Database Password=" & "DB_PASSWORD_2014"

        ElseIf System.IO.File.Exists(System.IO.Path.Combine(sFolder, "pstax2014.mdb")) Then
            ' Tax v2014-15
            TX_Version = 2014
            TX_SQLConString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + System.IO.Path.Combine(sFolder, "pstax2014.mdb") + ";Jet OLEDB:Database Password=" & "DB_PASSWORD_2014"
        ElseIf System.IO.File.Exists(System.IO.Path.Combine(sFolder, "pstax2013.mdb")) Then
            ' Tax v2013-14
            TX_Version = 2013
            TX_SQLConString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + System.IO.Path.Combine(sFolder, "pstax2013.mdb") + ";Jet OLEDB:Database Password=" & "''"

        ElseIf System.IO.File.Exists(System.IO.Path.Combine(sFolder, "pstax2012.mdb")) Then
            ' Tax v2012-13
            TX_Version = 2012
            ' For 2010 to 2012 the existence test uses the folder from the chain above, but the
            ' string is built from that year's own setting, so the path that was tested and the
            ' path that is used can differ.
            sFolder = GetSetting("Tax 2012", "Paths", "taxData")
            TX_SQLConString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + System.IO.Path.Combine(sFolder, "pstax2012.mdb") + ";"
            TX_SQLConString = TX_SQLConString & "Jet OLEDB:Database Password=" & "''"

        ElseIf System.IO.File.Exists(System.IO.Path.Combine(sFolder, "pstax2011.mdb")) Then
            ' Tax v2011-12
            TX_Version = 2011
            sFolder = GetSetting("Tax 2011", "Paths", "taxData")
            TX_SQLConString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + System.IO.Path.Combine(sFolder, "pstax2011.mdb") + ";Jet OLEDB:Database Password=" & "''"

        ElseIf System.IO.File.Exists(System.IO.Path.Combine(sFolder, "pstax2010.mdb")) Then
            ' Tax v2010-11
            TX_Version = 2010
            sFolder = GetSetting("Tax 2010", "Paths", "taxData")
            TX_SQLConString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + System.IO.Path.Combine(sFolder, "pstax2010.mdb") + ";Jet OLEDB:Database Password=" & "''"

        Else
            ' TX_Version is not changed on this branch, so it keeps any value set earlier.
            TX_SQLConString = String.Empty
        End If

        'Accounts Production
        If System.IO.File.Exists(System.IO.Path.Combine(GetSetting("AP 2010", sCtrl, "DataPath"), "keyaccounts.mdb")) Then
            AP_SQLConString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + System.IO.Path.Combine(GetSetting("AP 2010", sCtrl, "DataPath"), "keyaccounts.mdb") + ";Jet OLEDB:Database Password="
        Else
            AP_SQLConString = String.Empty
        End If


        'Trusts
        'V2019/20
        If System.IO.File.Exists(System.IO.Path.Combine(GetSetting("Trusts 2019", "Paths", "taxData"), "PSTrusts2019.mdb")) Then
            TS_Version = 2019
            TS_SQLConString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + System.IO.Path.Combine(GetSetting("Trusts 2019", "Paths", "taxData"), "PSTrusts2019.mdb") + ";Jet OLEDB:Database Password="
        ElseIf System.IO.File.Exists(System.IO.Path.Combine(GetSetting("Trusts 2018", "Paths", "taxData"), "PSTrusts2018.mdb")) Then
            TS_Version = 2018
            TS_SQLConString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + System.IO.Path.Combine(GetSetting("Trusts 2018", "Paths", "taxData"), "PSTrusts2018.mdb") + ";Jet OLEDB:Database Password="
            ' V2017/18
        ElseIf System.IO.File.Exists(System.IO.Path.Combine(GetSetting("Trusts 2017", "Paths", "taxData"), "PSTrusts2017.mdb")) Then
            TS_Version = 2017
            TS_SQLConString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + System.IO.Path.Combine(GetSetting("Trusts 2017", "Paths", "taxData"), "PSTrusts2017.mdb") + ";Jet OLEDB:Database Password=" & "DB_PASSWORD_2016"
            ' V2016-17

        ElseIf System.IO.File.Exists(System.IO.Path.Combine(GetSetting("Trusts 2016", "Paths", "taxData"), "PSTrusts2016.mdb")) Then
            TS_Version = 2016
            TS_SQLConString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + System.IO.Path.Combine(GetSetting("Trusts 2016", "Paths", "taxData"), "PSTrusts2016.mdb") + ";Jet OLEDB:Database Password=" & "DB_PASSWORD_2016"
            ' V2015-16
        ElseIf System.IO.File.Exists(System.IO.Path.Combine(GetSetting("Trusts 2015", "Paths", "taxData"), "PSTrusts2015.mdb")) Then
            TS_Version = 2015
            TS_SQLConString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + System.IO.Path.Combine(GetSetting("Trusts 2015", "Paths", "taxData"), "PSTrusts2015.mdb") + ";Jet OLEDB:Database Password=" & "DB_PASSWORD_2014"
            ' V2014-15
        ElseIf System.IO.File.Exists(System.IO.Path.Combine(GetSetting("Trusts 2014", "Paths", "taxData"), "PSTrusts2014.mdb")) Then
            TS_Version = 2014
            TS_SQLConString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + System.IO.Path.Combine(GetSetting("Trusts 2014", "Paths", "taxData"), "PSTrusts2014.mdb") + ";Jet OLEDB:Database Password=" & "DB_PASSWORD_2014"

        ElseIf System.IO.File.Exists(System.IO.Path.Combine(GetSetting("Trusts 2013", "Paths", "taxData"), "PSTrusts2013.mdb")) Then
            TS_Version = 2013
            TS_SQLConString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + System.IO.Path.Combine(GetSetting("Trusts 2013", "Paths", "taxData"), "PSTrusts2013.mdb") + ";Jet OLEDB:Database Password=''"


        ElseIf System.IO.File.Exists(System.IO.Path.Combine(GetSetting("Trusts 2012", "Paths", "taxData"), "PSTrusts2012.mdb")) Then
            TS_Version = 2012

            TS_SQLConString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + System.IO.Path.Combine(GetSetting("Trusts 2012", "Paths", "taxData"), "PSTrusts2012.mdb") + ";Jet OLEDB:Database Password=''"
        ElseIf System.IO.File.Exists(System.IO.Path.Combine(GetSetting("Trusts 2011", "Paths", "taxData"), "PSTrusts2011.mdb")) Then
            TS_Version = 2011
            TS_SQLConString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + System.IO.Path.Combine(GetSetting("Trusts 2011", "Paths", "taxData"), "PSTrusts2011.mdb") + ";Jet OLEDB:Database Password=''"
        ElseIf System.IO.File.Exists(System.IO.Path.Combine(GetSetting("Trusts 2010", "Paths", "taxData"), "PSTrusts2010.mdb")) Then
            TS_Version = 2010
            TS_SQLConString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + System.IO.Path.Combine(GetSetting("Trusts 2010", "Paths", "taxData"), "PSTrusts2010.mdb") + ";Jet OLEDB:Database Password=''"
        Else
            TS_SQLConString = String.Empty
        End If

        'P11D
        ' V2019/20
        If System.IO.File.Exists(System.IO.Path.Combine(GetSetting("P11D 2019", "Paths", "taxData"), "psp11d2019.mdb")) Then
            P11D_Version = 2019
            P11D_SQLConString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + System.IO.Path.Combine(GetSetting("P11D 2019", "Paths", "taxData"), "psp11d2019.mdb") + ";Jet OLEDB:Database Password="
        ElseIf System.IO.File.Exists(System.IO.Path.Combine(GetSetting("P11D 2018", "Paths", "taxData"), "psp11d2018.mdb")) Then
            P11D_Version = 2018
            P11D_SQLConString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + System.IO.Path.Combine(GetSetting("P11D 2018", "Paths", "taxData"), "psp11d2018.mdb") + ";Jet OLEDB:Database Password="
            ' V2017/18
        ElseIf System.IO.File.Exists(System.IO.Path.Combine(GetSetting("P11D 2017", "Paths", "taxData"), "psp11d2017.mdb")) Then
            P11D_Version = 2017
            P11D_SQLConString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + System.IO.Path.Combine(GetSetting("P11D 2017", "Paths", "taxData"), "psp11d2017.mdb") + ";Jet OLEDB:Database Password=" & "DB_PASSWORD_2016"
            ' V2016/17
        ElseIf System.IO.File.Exists(System.IO.Path.Combine(GetSetting("P11D 2016", "Paths", "taxData"), "psp11d2016.mdb")) Then
            P11D_Version = 2016
            P11D_SQLConString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + System.IO.Path.Combine(GetSetting("P11D 2016", "Paths", "taxData"), "psp11d2016.mdb") + ";Jet OLEDB:Database Password=" & "DB_PASSWORD_2016"
            ' V2015/16
        ElseIf System.IO.File.Exists(System.IO.Path.Combine(GetSetting("P11D 2015", "Paths", "taxData"), "psp11d2015.mdb")) Then
            P11D_Version = 2015
            P11D_SQLConString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + System.IO.Path.Combine(GetSetting("P11D 2015", "Paths", "taxData"), "psp11d2015.mdb") + ";Jet OLEDB:Database Password=" & "DB_PASSWORD_2014"
            ' V2014/15
        ElseIf System.IO.File.Exists(System.IO.Path.Combine(GetSetting("P11D 2014", "Paths", "taxData"), "psp11d2014.mdb")) Then
            P11D_Version = 2014
            P11D_SQLConString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + System.IO.Path.Combine(GetSetting("P11D 2014", "Paths", "taxData"), "psp11d2014.mdb") + ";Jet OLEDB:Database Password=" & "DB_PASSWORD_2014"

        ElseIf System.IO.File.Exists(System.IO.Path.Combine(GetSetting("P11D 2013", "Paths", "taxData"), "psp11d2013.mdb")) Then
            P11D_Version = 2013
            P11D_SQLConString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + System.IO.Path.Combine(GetSetting("P11D 2013", "Paths", "taxData"), "psp11d2013.mdb") + ";Jet OLEDB:Database Password=''"

        ElseIf System.IO.File.Exists(System.IO.Path.Combine(GetSetting("P11D 2012", "Paths", "taxData"), "psp11d2012.mdb")) Then
            P11D_Version = 2012
            P11D_SQLConString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + System.IO.Path.Combine(GetSetting("P11D 2012", "Paths", "taxData"), "psp11d2012.mdb") + ";Jet OLEDB:Database Password=''"

        ElseIf System.IO.File.Exists(System.IO.Path.Combine(GetSetting("P11D 2011", "Paths", "taxData"), "psp11d2011.mdb")) Then
            P11D_Version = 2011
            P11D_SQLConString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + System.IO.Path.Combine(GetSetting("P11D 2011", "Paths", "taxData"), "psp11d2011.mdb") + ";Jet OLEDB:Database Password=''"

        ElseIf System.IO.File.Exists(System.IO.Path.Combine(GetSetting("P11D 2010", "Paths", "taxData"), "psp11d2010.mdb")) Then
            P11D_Version = 2010
            P11D_SQLConString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + System.IO.Path.Combine(GetSetting("P11D 2010", "Paths", "taxData"), "psp11d2010.mdb") + ";Jet OLEDB:Database Password=''"

        Else
            P11D_SQLConString = String.Empty
        End If

        ' Reached on every path that does not throw.
        Return True

    End Function

    ''' <summary>
    ''' Example: iYr = 2017 reads the "P11D 2017" setting, looks for psp11d2017.mdb and uses the
    ''' literal for 2016 and 2017. Years 2014 and 2015 get the first literal, and years before 2014
    ''' use "''". Returns "" when the file does not exist.
    ''' </summary>
    Public Shared Function GetP11DHistoricalConnectionString(ByVal iYr As Integer) As String
        Dim sReturn As String = ""
        ' Builds the path from the requested year alone, with no fallback to other years.
        If System.IO.File.Exists(System.IO.Path.Combine(GetSetting("P11D " + iYr.ToString(), "Paths", "taxData"), "psp11d" + iYr.ToString() + ".mdb")) Then
            sReturn = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + System.IO.Path.Combine(GetSetting("P11D " + iYr.ToString(), "Paths", "taxData"), "psp11d" + iYr.ToString() + ".mdb")
            If iYr < 2014 Then
                sReturn = sReturn + ";Jet OLEDB:Database Password=''"
            ElseIf iYr < 2016 Then
                sReturn = sReturn + ";Jet OLEDB:Database Password=DB_PASSWORD_2014"
            ElseIf iYr < 2018 Then
                sReturn = sReturn + ";Jet OLEDB:Database Password=DB_PASSWORD_2016"
            Else
                sReturn = sReturn + ";Jet OLEDB:Database Password=DB_PASSWORD_2018"
            End If
        End If
        Return sReturn
    End Function
    ''' <summary>
    ''' Joins a folder and a file name with exactly one backslash between them. Example: ("C:\Data",
    ''' "\x.mdb") gives "C:\Data\" + "x.mdb". An empty sPath gets no separator added, so the trimmed
    ''' file name is returned on its own.
    ''' </summary>
    Public Shared Function sCatPath(ByVal sPath As String, ByVal sFile As String) As String
        Dim sAns As String = String.Empty
        If sPath.Length > 0 Then
            If Not (sPath.EndsWith("\")) Then
                sPath = sPath.Trim + "\"
            End If
        End If
        If sFile.StartsWith("\") Then
            sFile = sFile.Substring(1)
        End If
        Return sPath.Trim + sFile.Trim
    End Function
#End Region

#Region "Update"
    ''' <summary>
    ''' Returns 999 when setup has not run, 0 when every product succeeded, and 1 to 5 for the first
    ''' failing product (AP, CT, TAX, Trusts, P11D in that order). Products after a failure are not
    ''' attempted. No pGUIDs updates no product. Each GUID property it reads must not be Nothing,
    ''' because ToLower is called on each before the empty check. A GUID of "n/a" in any case, or an
    ''' empty GUID, skips that product.
    ''' </summary>
    Public Shared Function UpdateClient(ByRef pRow As CLIENTSTORERow, Optional ByRef pGUIDs As clsOTHERGUIDs = Nothing, Optional ByVal pPMTypeChange As Boolean = False, Optional pOldGUID As String = "") As Long
        ' iError acts as the continue flag for the whole function: each product block runs only
        ' while it is still 0. pRow is passed by reference, but the helpers shown read only its
        ' Refno and TYPE.
        Dim iError As Long = 999

        If m_Setup Then
            iError = 0
        End If
        If pGUIDs Is Nothing Then Return iError


        ' The "n/a" test comes before the empty test. An empty GUID lowercases to "", which is not
        ' "n/a", so it falls through to IsNullOrEmpty and is skipped there.
        If iError <= 0 Then
            If Not pGUIDs.AP.ToLower.Equals("n/a") Then

                If Not String.IsNullOrEmpty(pGUIDs.AP) Then
                    ' Exceptions thrown by a helper leave UpdateClient without a return code and
                    ' reach the caller directly.
                    If Not UpdateClientAP(pRow, pGUIDs.AP, pPMTypeChange, pOldGUID) Then
                        iError = 1
                    End If
                End If
            End If
        End If

        If iError <= 0 Then
            If Not pGUIDs.CT.ToLower.Equals("n/a") Then

                If Not String.IsNullOrEmpty(pGUIDs.CT) Then
                    If Not UpdateClientCT(pRow, pGUIDs.CT, pOldGUID) Then
                        iError = 2
                    End If
                End If
            End If
        End If


        If iError <= 0 Then
            If Not pGUIDs.TAX.ToLower.Equals("n/a") Then


                If Not String.IsNullOrEmpty(pGUIDs.TAX) Then
                    ' On a validation failure UpdateClientTAX fills ErrorMessage before returning
                    ' False, so a caller that receives 3 can read the reason there.
                    If Not UpdateClientTAX(pRow, pGUIDs.TAX, pOldGUID) Then
                        iError = 3
                    End If
                End If

            End If
        End If

        If iError <= 0 Then
            If Not pGUIDs.Trusts.ToLower.Equals("n/a") Then


                If Not String.IsNullOrEmpty(pGUIDs.Trusts) Then
                    ' As with tax, a 4 comes with ErrorMessage set by UpdateClientTRUSTS.
                    If Not UpdateClientTRUSTS(pRow, pGUIDs.Trusts, pOldGUID) Then
                        iError = 4
                    End If
                End If

            End If

        End If

        If iError <= 0 Then

            If Not pGUIDs.P11D.ToLower.Equals("n/a") Then


                If Not String.IsNullOrEmpty(pGUIDs.P11D) Then
                    If Not UpdateClientP11D(pRow, pGUIDs.P11D, pOldGUID) Then
                        iError = 5
                    End If
                End If

            End If
        End If

        Return iError
    End Function

    ''' <summary>
    ''' PMTypeChange has to be set before Load(-1) so the AP context sees it during load. The save
    ''' is keyed by the client reference and the old GUID. The result of Save is not inspected, so
    ''' the function returns True unless a call throws.
    ''' </summary>
    Private Shared Function UpdateClientAP(ByRef pRow As CLIENTSTORERow, ByVal pGUID As String, ByVal pPMTypeChange As Boolean, Optional ByVal pOldGUID As String = "") As Boolean
        Dim pProgramContext As absProgram = GetProgramContextFromService("AP")
        pProgramContext.PMTypeChange = pPMTypeChange
        pProgramContext.Load(-1)
        pProgramContext.Save(pRow.Refno, pOldGUID)

        Return True
    End Function


    Private Shared Function UpdateClientCT(ByRef pRow As CLIENTSTORERow, ByVal pGUID As String, Optional ByVal pOldGUID As String = "") As Boolean
        Dim bRet As Boolean
        bRet = True

        ' GetProgramContextFromService builds the CT context with m_PasswordCT as it is at this
        ' moment. Running SetUpDatabases first lets that be the password the connection check
        ' settled on.
        Dim pProgramContext As absProgram = GetProgramContextFromService("CT")
        pProgramContext.Load(-1)
        pProgramContext.Save(pRow.Refno, pOldGUID)
        Return bRet

    End Function


    Private Shared Function UpdateClientTAX(ByRef pRow As CLIENTSTORERow, ByVal pGUID As String, Optional ByVal pOldGUID As String = "") As Boolean
        Dim bRet As Boolean
        bRet = True
        ' SA800 is chosen only when the "pmdebugclientref" setting equals 1 and the row type is
        ' "partnership" in any case; every other combination gives SA100. Example: setting 1 with
        ' TYPE "Partnership" gives SA800, while a missing setting falls back to the default 0 and
        ' gives SA100.
        Dim pProgramContext As clsProgramTAX
        If GetSetting("cm+", "controls", "pmdebugclientref", 0) = 1 Then
            If pRow.TYPE <> String.Empty Then
                If pRow.TYPE.ToLower = "partnership" Then
                    pProgramContext = New clsProgramTAX("SA800")
                Else
                    pProgramContext = New clsProgramTAX("SA100")
                End If
            Else
                pProgramContext = New clsProgramTAX("SA100")
            End If
        Else
            pProgramContext = New clsProgramTAX("SA100")
        End If

        pProgramContext.Load(-1)

        ' Cleared before validation so that text left by an earlier failed update does not remain
        ' after a successful one.
        ErrorMessage = ""
        pProgramContext.SetClientData(pRow.Refno)
        ' Save runs only after the refno's client data has been loaded into the context and has
        ' passed ValidationOfTRN1Params. A failed validation skips the save, copies the context's
        ' message and returns False.
        If pProgramContext.ValidationOfTRN1Params() Then
            bRet = pProgramContext.Save(pRow.Refno, pOldGUID)
        Else
            ErrorMessage = pProgramContext.ErrorMessage
            bRet = False
        End If
        Return bRet

    End Function

    Private Shared Function UpdateClientTRUSTS(ByRef pRow As CLIENTSTORERow, ByVal pGUID As String, Optional ByVal pOldGUID As String = "") As Boolean
        Dim bRet As Boolean
        bRet = True
        ' Trusts always use the SA900 context and follow the same load, clear, set-data, validate,
        ' save sequence as tax, with ValidationOfTTRN1Params as the check.
        Dim pProgramContext As New clsProgramTAX("SA900")
        pProgramContext.Load(-1)
        ErrorMessage = ""
        pProgramContext.SetClientData(pRow.Refno)
        If pProgramContext.ValidationOfTTRN1Params() Then
            bRet = pProgramContext.Save(pRow.Refno, pOldGUID)
        Else
            ErrorMessage = pProgramContext.ErrorMessage
            bRet = False
        End If

        Return bRet
    End Function

    Private Shared Function UpdateClientP11D(ByRef pRow As CLIENTSTORERow, ByVal pGUID As String, Optional ByVal pOldGUID As String = "") As Boolean
        Return True

    End Function

    Public Shared Function ExecuteNonQueryWithReturnIdentity(ByVal ConnectionString As String,
        ByVal CommandTextIn As String, ByVal Params As System.Data.Common.DbParameter()) As Integer
        Dim iAns As Long = 0
        Dim sqlConn As New OleDb.OleDbConnection
        Dim sqlCmd As New OleDb.OleDbCommand


        Try

            sqlConn.ConnectionString = ConnectionString
            sqlConn.Open()
            sqlCmd.Connection = sqlConn
            sqlCmd.CommandType = CommandType.Text
            sqlCmd.CommandText = CommandTextIn
            If Not Params Is Nothing Then
                For Each nP As System.Data.Common.DbParameter In Params
                    sqlCmd.Parameters.Add(nP)

                Next
            End If
            sqlCmd.ExecuteNonQuery()
            ' The same command object is reused, so its connection and the parameters already
            ' added stay attached for the identity query.
            sqlCmd.CommandText = "Select @@Identity"
            iAns = sqlCmd.ExecuteScalar()

        Catch ex As Exception
            iAns = 0
            Throw
        Finally
            If Not sqlConn.State = ConnectionState.Closed Then
                sqlConn.Close()

            End If
            sqlConn = Nothing
            sqlCmd = Nothing

        End Try
        Return iAns
    End Function

    ''' <summary>
    ''' Returns the affected-row count from ExecuteNonQuery and opens and closes its own connection
    ''' for each call. Errors are rethrown after the connection is closed.
    ''' </summary>
    Public Shared Function ExecuteNonQuery(ByVal ConnectionString As String, _
   ByVal CommandTextIn As String, ByVal Params As System.Data.Common.DbParameter()) As Integer
        Dim iAns As Integer = 0
        Dim sqlConn As New OleDb.OleDbConnection
        Dim sqlCmd As New OleDb.OleDbCommand


        Try

            sqlConn.ConnectionString = ConnectionString
            sqlConn.Open()
            sqlCmd.Connection = sqlConn
            sqlCmd.CommandType = CommandType.Text
            sqlCmd.CommandText = CommandTextIn
            If Not Params Is Nothing Then
                For Each nP As System.Data.Common.DbParameter In Params
                    sqlCmd.Parameters.Add(nP)

                Next
            End If
            iAns = sqlCmd.ExecuteNonQuery()

        Catch ex As Exception
            iAns = 0
            Throw
        Finally
            If Not sqlConn.State = ConnectionState.Closed Then
                sqlConn.Close()

            End If
            sqlConn = Nothing
            sqlCmd = Nothing

        End Try
        Return iAns
    End Function
    ''' <summary>
    ''' Opens and closes a connection only to test it. On success iErrorCount jumps to 100, which
    ''' ends the loop. Each rejection whose message text is exactly "Not a valid password." resets
    ''' that product's password and retries, up to 10 rejections in total, after which False is
    ''' returned. Any other error is rethrown at once. Example: old password rejected once, then the
    ''' new one accepted, returns True.
    ''' </summary>
    Public Shared Function ConnectionCheck(ByVal ConnectionString As String, ByVal enDB As LanviriaDatabase) As Boolean
        Dim ans As Boolean
        Dim sqlConn As New OleDb.OleDbConnection
        Dim iErrorCount As Integer = 0
        sqlConn.ConnectionString = ConnectionString
        Do While Not iErrorCount >= 10 'half second bad password three times or so with a password reset
            Try
                sqlConn.Open()
                iErrorCount = 100
                ans = True
            Catch ex As Exception
                If ex.Message = "Not a valid password." Then
                    'Old Password Still Working
                    iErrorCount += 1
                    If sqlConn.State = ConnectionState.Open Then sqlConn.Close()
                    'Try new
                    ResetPassword(enDB)
                    ' Rebuilt through GetConnectionString so that the password ResetPassword just
                    ' installed is part of the next attempt.
                    sqlConn.ConnectionString = GetConnectionString(enDB)

                Else
                    Throw
                End If
            End Try

        Loop
        If Not sqlConn.State = ConnectionState.Closed Then
            sqlConn.Close()
        End If
        sqlConn = Nothing
        Return ans
    End Function
    ''' <summary>
    ''' Same retry-on-password scheme as ConnectionCheck, but it runs the query and loads the rows
    ''' into a DataTable. The result is stored by assigning to the function name. If all 10 attempts
    ''' are rejected, that name is never assigned and the function returns Nothing.
    ''' </summary>
    Public Shared Function ExecuteTable2(ByVal ConnectionString As String, ByVal CommandTextIn As String, enDB As LanviriaDatabase, ByVal ParamArray Params As System.Data.Common.DbParameter()) As DataTable
        Dim sqlConn As New OleDb.OleDbConnection
        Dim sqlCmd As New OleDb.OleDbCommand
        Dim driver As Data.Common.DbDataReader
        Dim dTable As New DataTable
        Dim iErrorCount As Integer = 0
        sqlConn.ConnectionString = ConnectionString
        Do While Not iErrorCount >= 10
            Try
                sqlConn.Open()
                sqlCmd.Connection = sqlConn
                sqlCmd.CommandType = CommandType.Text
                sqlCmd.CommandText = CommandTextIn
                ' Cleared on every attempt so that a retry does not add the same parameters to the
                ' command a second time.
                sqlCmd.Parameters.Clear()
                If Not Params Is Nothing Then
                    For Each nP As System.Data.Common.DbParameter In Params
                        sqlCmd.Parameters.Add(nP)
                    Next
                End If
                driver = sqlCmd.ExecuteReader()
                dTable.Load(driver)
                iErrorCount = 100
                ExecuteTable2 = dTable
            Catch ex As Exception
                If ex.Message = "Not a valid password." Then
                    'Old Password Still Working
                    iErrorCount += 1
                    If sqlConn.State = ConnectionState.Open Then sqlConn.Close()
                    'Try new
                    ResetPassword(enDB)
                    sqlConn.ConnectionString = GetConnectionString(enDB)
                Else
                    ExecuteTable2 = Nothing
                    If Not sqlConn.State = ConnectionState.Closed Then sqlConn.Close()
                    Throw
                End If
            End Try
        Loop
        If Not sqlConn.State = ConnectionState.Closed Then
            sqlConn.Close()
        End If
        sqlConn = Nothing
        sqlCmd = Nothing
        driver = Nothing
        ' Only the local variable is cleared here. The table was already stored in ExecuteTable2,
        ' so the caller still receives it.
        dTable = Nothing
    End Function
    ''' <summary>
    ''' Single attempt with no password recovery. "Return dTable" takes the reference before the
    ''' Finally block clears the local variable, so the caller still gets the table. On error the
    ''' exception is rethrown after the connection closes, so Nothing is never actually returned to
    ''' a caller.
    ''' </summary>
    Public Shared Function ExecuteTable(ByVal ConnectionString As String, ByVal CommandTextIn As String, ByVal ParamArray Params As System.Data.Common.DbParameter()) As DataTable
        Dim sqlConn As New OleDb.OleDbConnection
        Dim sqlCmd As New OleDb.OleDbCommand
        Dim driver As Data.Common.DbDataReader
        Dim dTable As New DataTable
        Try
            sqlConn.ConnectionString = ConnectionString
            sqlConn.Open()
            sqlCmd.Connection = sqlConn
            sqlCmd.CommandType = CommandType.Text
            sqlCmd.CommandText = CommandTextIn
            If Not Params Is Nothing Then
                For Each nP As System.Data.Common.DbParameter In Params
                    sqlCmd.Parameters.Add(nP)
                Next
            End If
            driver = sqlCmd.ExecuteReader()
            dTable.Load(driver)
            Return dTable
        Catch ex As Exception
            ExecuteTable = Nothing
            Throw
        Finally
            If Not sqlConn.State = ConnectionState.Closed Then
                sqlConn.Close()
            End If
            sqlConn = Nothing
            sqlCmd = Nothing
            driver = Nothing
            dTable = Nothing
        End Try

    End Function

    ''' <summary>
    ''' Both branches call ExecuteTable; with ParamArray, an explicit Nothing passes a null array,
    ''' which ExecuteTable skips. Returns the first row, or Nothing when the query yields no rows.
    ''' The row still belongs to its DataTable after the local reference is dropped.
    ''' </summary>
    Public Shared Function ExecuteFirstDataRow(ByVal ConnectionString As String, ByVal sSql As String, ByVal ParamArray Params As System.Data.Common.DbParameter()) As DataRow
        Dim vAns As DataRow = Nothing
        Dim dt As DataTable
        If Params Is Nothing Then
            dt = ExecuteTable(ConnectionString, sSql, Nothing)

        Else
            dt = ExecuteTable(ConnectionString, sSql, Params)
        End If
        If dt.Rows.Count > 0 Then
            vAns = dt.Rows(0)

        End If
        dt = Nothing
        Return vAns

    End Function
    ''' <summary>
    ''' Convenience overload that builds an input parameter.
    ''' </summary>
    Public Shared Function Parameter(ByVal parameterName As String, ByVal parameterValue As Object) As Object
        Return Parameter(parameterName, parameterValue, False)

    End Function
    Public Shared Function Parameter(ByVal parameterName As String, ByVal parameterValue As Object, ByVal isOutput As Boolean) As Object
        ' The provider is the fixed "System.Data.OleDb" name, so the parameter comes from the OLE
        ' DB factory and matches the OleDb commands used by the Execute helpers.
        Dim param As System.Data.Common.DbParameter = GetParamater(sProvider)
        param.ParameterName = parameterName
        ' A Nothing value becomes DBNull.Value so the provider sends SQL NULL. Example:
        ' Parameter("@Name", Nothing) gives a parameter whose Value is DBNull.
        param.Value = If(parameterValue, DBNull.Value)
        If isOutput Then
            param.Direction = ParameterDirection.Output

        End If
        Return param


    End Function
    Public Shared Function GetParamater(ByVal sproviderName As String) As Object
        Return GetDbFactory(sproviderName).CreateParameter

    End Function


    ''' <summary>
    ''' Column 2 of the GetFactoryClasses table is the invariant provider name. The flag is set on
    ''' every non-matching row and cleared with Exit For on a match, so the exception is thrown only
    ''' when no row matches. The comparison ignores case, while GetFactory receives the name exactly
    ''' as passed.
    ''' </summary>
    Private Shared Function GetDbFactory(ByVal _providerName As String) As System.Data.Common.DbProviderFactory

        Dim dt As DataTable = System.Data.Common.DbProviderFactories.GetFactoryClasses
        If dt.Rows.Count = 0 Then
            Throw New Exception("No Data Providers are installed in the .Net FrameWork that implement the abstract DbProviderFactory Classes.")
        End If
        Dim blnNoProviderFound As Boolean = False
        For Each row As DataRow In dt.Rows
            If Not row(2) Is Nothing Then
                Dim rowProvName As String = row(2).ToString
                If _providerName.ToLower = rowProvName.Trim.ToLower Then
                    blnNoProviderFound = False
                    Exit For
                Else
                    blnNoProviderFound = True
                End If

            End If
        Next
        If blnNoProviderFound = True Then
            Throw New Exception("The _providerName string supplied is not a valid Provider Name " & vbLf &
            " or it does not implement the abstract DbProviderFactory Classes. " & vbLf &
            " The string _providerName is case-sensitive. Also please check it for proper spelling. ")
        Else
            Return System.Data.Common.DbProviderFactories.GetFactory(_providerName)

        End If
    End Function
    ''' <summary>
    ''' Tests for a table by counting its rows: any failure, whether a missing table or a connection
    ''' that will not open, gives False. Nothing or a name containing "]" returns False before any
    ''' connection, because "]" would close the bracketed identifier. Example: "Clients" runs SELECT
    ''' Count(*) AS C FROM [Clients].
    ''' </summary>
    Public Shared Function TableExists(ByVal ConnectionString As String, ByVal TableName As String) As Boolean
        Dim bRet As Boolean = True
        Dim sqlConn As New OleDb.OleDbConnection
        Dim sqlCmd As New OleDb.OleDbCommand
        Dim driver As Data.Common.DbDataReader
        Dim dTable As New DataTable

        Try
            If TableName Is Nothing OrElse TableName.Contains("]") Then
                Return False
            End If

            sqlConn.ConnectionString = ConnectionString
            sqlConn.Open()
            sqlCmd.Connection = sqlConn
            sqlCmd.CommandType = CommandType.Text
            sqlCmd.CommandText = "SELECT Count(*) AS C FROM [" & TableName & "]"
            driver = sqlCmd.ExecuteReader()
            dTable.Load(driver)


        Catch ex As Exception
            bRet = False
        Finally
            If Not sqlConn.State = ConnectionState.Closed Then
                sqlConn.Close()
            End If
            sqlConn = Nothing
            sqlCmd = Nothing
            driver = Nothing
            dTable = Nothing
        End Try
        Return bRet
    End Function

    ''' <summary>
    ''' Thin pass-through; pRemaining, pRegistered and pGUID are filled by the program context
    ''' through ByRef.
    ''' </summary>
    Public Shared Function CheckLicense(ByVal pProgramContext As absProgram, _
                                    ByRef pRemaining As Long _
                                    , ByRef pRegistered As Boolean _
                                    , Optional ByRef pGUID As String = "" _
                                    , Optional ByVal pIsCharity As Boolean = False) As Boolean

        Return pProgramContext.CheckLicense(pRemaining, pRegistered, pGUID, pIsCharity)

    End Function
    ''' <summary>
    ''' Queries RegDetails through DAC_DAL.Dac, not this class's connection strings, for an active
    ''' row of the context's product. P11D and product 0 also accept Product 9. Example: ProductID 5
    ''' gives "... WHERE (Product = 5)  and Active = true". Returns the Number column, or 0 when
    ''' there is no row, and in that case sEndDate keeps whatever value the caller passed.
    ''' </summary>
    Public Shared Function IsModuleRegistered(ByVal pProgramContext As absProgram, Optional ByRef sEndDate As String = "") As Long
        Dim sb As New StringBuilder
        sb.Append("SELECT [Number],[ExpDate],[Serial] FROM RegDetails WHERE (Product = ")
        sb.Append(pProgramContext.ProductID)
        If pProgramContext.ProductID = OtherProduct.P11D OrElse pProgramContext.ProductID = 0 Then
            sb.Append(" OR Product = 9) ")
        Else
            sb.Append(") ")
        End If
        sb.Append(" and Active = true")
        Dim daRow As DataRow = DAC_DAL.Dac.ExecuteFirstDataRow(sb.ToString, Nothing)
        If Not daRow Is Nothing Then
            IsModuleRegistered = GlobalFunctions.NzLong((daRow.Item("Number")), 0)
            If Not IsDBNull(daRow.Item("EXpdate")) Then
                sEndDate = daRow.Item("EXpdate")
            Else
                sEndDate = ""
            End If


        Else
            IsModuleRegistered = 0
        End If

        daRow = Nothing

    End Function

    ''' <summary>
    ''' Nothing is returned early only when no program context matches the service name and its GUID
    ''' is empty or exactly "N/A" (upper case). Otherwise the status comes from the context's
    ''' GetServiceStatus for that GUID.
    ''' </summary>
    Public Shared Function GetServiceStatus(ByVal pService As clsService) As DataTable
        Dim pGUID As String = GetGUIDForService(pService)
        Dim sAns As DataTable
        Dim pProgramContext As absProgram = GetProgramContextFromService(pService.Name)

        If pProgramContext Is Nothing Then
            If pGUID = String.Empty OrElse pGUID = "N/A" Then
                Return Nothing
            End If

        End If


        sAns = pProgramContext.GetServiceStatus(pGUID)
        Return sAns

    End Function
    ''' <summary>
    ''' Passes straight through to clsServiceStatus, and returns Nothing without calling it when
    ''' pGUIDs is Nothing.
    ''' </summary>
    Public Shared Function GetServiceStatus(ByVal pServiceName As String, ByVal pGUIDs As clsOTHERGUIDs) As DataTable

        Dim sAns As DataTable = Nothing
        If Not pGUIDs Is Nothing Then
            sAns = clsServiceStatus.GetServiceStatus(pServiceName, pGUIDs)
        End If

        Return sAns
    End Function

    Public Shared Function Launch(ByVal pProgramContext As absProgram, ByVal pRepID As String) As Boolean
        Return pProgramContext.Launch(pRepID)

    End Function
    ''' <summary>
    ''' The match ignores case and accepts several aliases per product; unknown names return
    ''' Nothing. Each call creates a new context, and the CT context receives m_PasswordCT as it is
    ''' at the time of the call.
    ''' </summary>
    Public Shared Function GetProgramContextFromService(ByVal pServiceName As String) As absProgram
        Dim pProgramContext As absProgram
        Select Case pServiceName.ToLower
            Case "ap", "accounts production" : pProgramContext = New clsProgramAP
            Case "payroll" : pProgramContext = New clsProgramPayroll
            Case "tax" : pProgramContext = New clsProgramTAX
            Case "100", "sa100" : pProgramContext = New clsProgramTAX("100")
            Case "800", "sa800" : pProgramContext = New clsProgramTAX("800")
            Case "900", "sa900", "trusts" : pProgramContext = New clsProgramTAX("900")
            Case "p11d" : pProgramContext = New clsProgramP11D
            Case "ct600", "ct", "600", "corporation tax" : pProgramContext = New clsProgramCT(m_PasswordCT)
            Case "accounts plus", "accountplus" : pProgramContext = New clsProgramCompac
            Case "vat", "vat filer" : pProgramContext = New clsProgramVAT
            Case Else : pProgramContext = Nothing
        End Select

        Return pProgramContext
    End Function

    ''' <summary>
    ''' Recognises fewer names than GetProgramContextFromService. Example: "SA800" maps to the TAX
    ''' GUID, but "ct", "tax", "trusts" and "vat" fall through to "N/A", because only "ct600",
    ''' "sa100", "sa800" and "sa900" and their short forms are listed.
    ''' </summary>
    Public Shared Function GetGUIDForService(ByVal pService As clsService) As String
        Dim sAns As String = "N/A"
        Select Case pService.Name.ToLower
            Case "ap" : sAns = pService.GUIDs.AP
            Case "payroll" : sAns = pService.GUIDs.Pay
            Case "100", "sa100" : sAns = pService.GUIDs.TAX
            Case "800", "sa800" : sAns = pService.GUIDs.TAX
            Case "900", "sa900" : sAns = pService.GUIDs.Trusts
            Case "p11d" : sAns = pService.GUIDs.P11D
            Case "ct600" : sAns = pService.GUIDs.CT
            Case "accounts plus", "accountplus" : sAns = pService.GUIDs.AccountsPlus
            Case Else : sAns = "N/A"
        End Select
        Return sAns
    End Function

#End Region

End Class
