' Creates a client in the Compac accounts package by exchanging files with it, using client
' details read from the client store. The constructor reads Compac's install folder from the
' registry. InsertData optionally loads the client through GetCMData, makes sure a GUID exists,
' then calls CreateCompacRecord. That method writes ClientCreator.txt, runs ClientCreator.exe, and
' rewrites the data file the tool produces through SaveCompanyToCompac. It then writes a GUID
' file, records the link in the database and writes a TBAS file. m_CompacPath and m_ConfigPath are
' shared by these steps, and GetCompacConfigPath must fill m_ConfigPath before any method that
' builds a client folder path runs.
Option Strict On
Option Explicit On

Imports System.IO
Imports DAC_DAL
Imports ClientManager_BLL.GlobalFunctions
Imports System.Data.Common
Imports Microsoft.Win32
Imports System.Security.Permissions

Public Class clsProgramCompac
    Inherits absProgram

    ''' <summary>
    ''' Year end held as text, formatted "dd/MM/yyyy" by the YearEnd setter but overwritten with
    ''' "dd-MM-yyyy" text read from Compac's L1CTL file during record creation.
    ''' </summary>
    Private m_YearEnd As String
    ''' <summary>
    ''' Compac install folder from the registry, with a trailing backslash added by the constructor;
    ''' empty when the registry value is absent.
    ''' </summary>
    Private m_CompacPath As String
    ''' <summary>
    ''' Root folder for Compac client folders, read from the first line of CFF.CPC or CFG.CPC and
    ''' given a trailing backslash; each client lives in m_ConfigPath &amp; m_ValidClientID.
    ''' </summary>
    Private m_ConfigPath As String
    ''' <summary>
    ''' Name of the client's Compac folder, set by the caller through ValidClientID and normally
    ''' produced by CheckClientIDForCompac.
    ''' </summary>
    Private m_ValidClientID As String

#Region " Properties "
    ''' <summary>
    ''' Stored as a "dd/MM/yyyy" string, so the getter converts back with CDate and a time part of
    ''' the value is dropped.
    ''' </summary>
    Public Property YearEnd() As DateTime
        Get
            Return CDate(m_YearEnd)
        End Get
        Set(ByVal value As DateTime)
            ' A first assignment always stores the value; later ones only store it when the date
            ' differs, so the dirty flag is not raised by setting the same date again.
            If String.IsNullOrEmpty(m_YearEnd) OrElse CDate(m_YearEnd) <> value Then
                m_YearEnd = Format(value, "dd/MM/yyyy")
                ' Changes made while m_Loading is set do not mark the object dirty.
                If m_Loading = False Then m_Dirty = True
            End If
        End Set
    End Property

    Public Property ValidClientID() As String
        Get
            Return m_ValidClientID
        End Get
        Set(ByVal value As String)
            ' The dirty flag is raised only for a real change made outside loading.
            If m_ValidClientID <> value Then
                m_ValidClientID = value
                If m_Loading = False Then m_Dirty = True
            End If
        End Set
    End Property

    Public Overrides ReadOnly Property ProductID() As OtherProduct
        Get
            Return OtherProduct.CompacFAssets
        End Get
    End Property

#End Region

    ''' <summary>
    ''' Fills the type, IDs, company name, main address (slot 0, "1" columns) and registered office
    ''' (slot 2, "3" columns) from the client store row; returns False when no row exists for pRefNo
    ''' and rethrows any error.
    ''' </summary>
    Protected Overrides Function GetCMData(ByVal pRefNo As Long) As Boolean
        Dim bolRet As Boolean = False
        Dim aClientDetailRow As DataRow = Nothing
        Dim aClientStore As New ClientStoreBLL
        Try
            aClientDetailRow = aClientStore.GetClientDetailForService(pRefNo)
            If (aClientDetailRow IsNot Nothing) Then
                m_Type = NzString(aClientDetailRow("TYPE"), "")
                m_ClientID = NzString(aClientDetailRow("CLIENTID"), "")
                ' m_REPID falls back to "N/A" when the GUID column is null, which InsertData
                ' treats the same as empty and replaces with a new GUID; m_OldRepID keeps the raw
                ' value or "".
                m_REPID = NzString(aClientDetailRow("GUIDAccountsPlus"), "N/A")
                m_OldRepID = NzString(aClientDetailRow("GUIDAccountsPlus"), "")

                ' The name is chosen by lower-cased type; for example a sole trader with an empty
                ' BNAME and Title "Mr", Forename "John", Surname "Smith" gets "Mr John Smith",
                ' while an empty Title gives "John Smith" only where Trim removes the leading
                ' space.
                Select Case m_Type.ToLower
                    Case "individual"
                        m_Company.Name = Trim(NzString(aClientDetailRow("Title"), "") & " " & _
                                              NzString(aClientDetailRow("Forename"), "") & " " & _
                                              NzString(aClientDetailRow("Surname"), ""))

                    ' Both spellings are handled here, but CreateCompacRecord only accepts the
                    ' spaced form "sole trader".
                    Case "soletrader", "sole trader"
                        If NzString(aClientDetailRow("BNAME"), "").Equals("") Then
                            m_Company.Name = Trim(NzString(aClientDetailRow("Title"), "") & " " & _
                                                    NzString(aClientDetailRow("Forename"), "") & " " & _
                                                    NzString(aClientDetailRow("Surname"), ""))
                        Else
                            m_Company.Name = CStr(aClientDetailRow("BNAME"))
                        End If
                    Case Else
                        m_Company.Name = NzString(aClientDetailRow("Name"), "")
                End Select

                m_Address(0).Address1 = NzString(aClientDetailRow("1Address1"), "")
                m_Address(0).Address2 = NzString(aClientDetailRow("1Address2"), "")
                m_Address(0).Address3 = NzString(aClientDetailRow("1Address3"), "")
                m_Address(0).Address4 = NzString(aClientDetailRow("1Address4"), "")
                m_Address(0).Postcode = NzString(aClientDetailRow("1Postcode"), "")
                m_Address(0).Salutation = NzString(aClientDetailRow("1Salutation"), "")

                m_Company.VAT = NzString(aClientDetailRow("VATno"), "")
                m_Company.UTR = NzString(aClientDetailRow("UTR"), "")
                m_Company.RegNo = NzString(aClientDetailRow("RegisteredNo"), "")

                m_Address(2).Address1 = NzString(aClientDetailRow("3Address1"), "")
                m_Address(2).Address2 = NzString(aClientDetailRow("3Address2"), "")
                m_Address(2).Address3 = NzString(aClientDetailRow("3Address3"), "")
                m_Address(2).Address4 = NzString(aClientDetailRow("3Address4"), "")
                m_Address(2).Postcode = NzString(aClientDetailRow("3Postcode"), "")
                m_Address(2).Salutation = NzString(aClientDetailRow("3Salutation"), "")

                bolRet = True
            Else
                bolRet = False
            End If
        Catch ex As Exception
            bolRet = False
            Throw
        End Try
        aClientStore = Nothing
        Return bolRet
    End Function

    ''' <summary>
    ''' With a positive ref no the client is loaded first and m_PartCreate is set; with zero the
    ''' fields already on the object are used as they stand. A failed load returns False without
    ''' creating anything.
    ''' </summary>
    Protected Overrides Function InsertData(Optional ByVal pClientStore_RefNo As Long = 0) As Boolean
        Dim bolRet As Boolean = False
        Dim bolOK As Boolean = True

        If pClientStore_RefNo > 0 Then
            If GetCMData(pClientStore_RefNo) Then
                m_PartCreate = True
            Else
                bolOK = False
            End If
        End If

        If bolOK Then
            ' A missing GUID, or the "N/A" placeholder in any case, is replaced before the record
            ' is created, so the GUID file and CompacLink row always receive a real value.
            If (m_REPID.ToLower.Equals("n/a")) OrElse String.IsNullOrEmpty(m_REPID) Then
                m_REPID = GlobalFunctions.CreateSafeGUID()
            End If
            Try
                bolRet = CreateCompacRecord(pClientStore_RefNo)
            Catch ex As Exception
                bolRet = False
                Throw
            End Try
        End If
        Return bolRet
    End Function

    ''' <summary>
    ''' Both Load overloads report success without reading anything.
    ''' </summary>
    Public Overrides Function Load(ByVal pRefNo As Long) As Boolean
        Return True
    End Function

    Public Overrides Function Load(ByVal pREPID As String) As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Always reports False, so an update never changes a Compac client.
    ''' </summary>
    Protected Overrides Function UpdateData(Optional ByVal pClientStore_RefNo As Long = 0, Optional ByVal pGUID As String = "N/A", Optional ByVal pOldGUID As String = "") As Boolean
        'UPDATE PROCEDURE NOT REQUIRED FOR COMPAC PRODUCTS
        Return False
    End Function

    ''' <summary>
    ''' Returns True only when every step succeeds. Errors are collected in errMsg and shown in one
    ''' message box in the Finally block, and exceptions are caught here, including those rethrown
    ''' by SaveCompanyToCompac, so the caller sees False instead of an exception.
    ''' </summary>
    Private Function CreateCompacRecord(ByVal pClientStore_RefNo As Long) As Boolean
        Dim bolok As Boolean = False
        Dim sw1, sw2 As StreamWriter
        Dim errMsg As New List(Of String)
        Dim sFile As String
        Dim p As New Process

        Try
            ' Only these six lower-cased types are accepted; any other type is reported and
            ' nothing is written.
            If ((m_Type.Trim.ToLower.Equals("company limited by shares")) Or _
               (m_Type.ToLower.Equals("company limited by guarantee")) Or _
               (m_Type.ToLower.Equals("partnership")) Or _
               (m_Type.ToLower.Equals("llp")) Or _
               (m_Type.ToLower.Equals("sole trader")) Or _
               (m_Type.ToLower.Equals("individual"))) Then
                bolok = True

                If m_CompacPath <> "" Then
                    If GetCompacConfigPath() Then
                        ' The client folder must not exist yet; it is expected to be created by
                        ' ClientCreator.exe, and an existing folder stops the process so an
                        ' existing Compac client is not touched.
                        If Not FileIO.FileSystem.DirectoryExists(m_ConfigPath & m_ValidClientID) Then ' Directory doesn't exist - ok to create
                            ' ClientCreator.txt is a list of key and value line pairs read by
                            ' ClientCreator.exe from the install folder.
                            sw1 = New StreamWriter(m_CompacPath & "ClientCreator.txt")
                            sw1.WriteLine("ClientRef")
                            sw1.WriteLine(m_ValidClientID)
                            sw1.WriteLine("ClientName")
                            sw1.WriteLine(m_Company.Name)
                            sw1.WriteLine("Master")
                            ' The Master value maps the type to LTD for both limited company
                            ' types, LLP for LLP, and PNR for partnership, sole trader and
                            ' individual.
                            Select Case m_Type.ToLower
                                Case "company limited by shares", "company limited by guarantee"
                                    sw1.WriteLine("LTD")
                                Case "llp"
                                    sw1.WriteLine("LLP")
                                Case "partnership", "sole trader", "individual"
                                    sw1.WriteLine("PNR")
                            End Select
                            ' When a year end is already held, the YearEnd key is written with an
                            ' empty value.
                            If Not String.IsNullOrEmpty(m_YearEnd) Then
                                sw1.WriteLine("YearEnd")
                                sw1.WriteLine("")
                            End If
                            sw1.WriteLine("RegisteredOffice")

                            ' TFS 11994 : 27.Feb.17 - Ensure Registered Office has no empty fields.
                            If String.IsNullOrEmpty(m_Address(2).Address1) Then
                                ' These "." placeholders stay in m_Address(2), so
                                ' SaveCompanyToCompac writes the same filled-in registered office
                                ' into the client's data file.
                                m_Address(2).Address1 = "."
                            End If
                            If String.IsNullOrEmpty(m_Address(2).Address2) Then
                                m_Address(2).Address2 = "."
                            End If
                            If String.IsNullOrEmpty(m_Address(2).Address3) Then
                                m_Address(2).Address3 = "."
                            End If
                            If String.IsNullOrEmpty(m_Address(2).Address4) Then
                                m_Address(2).Address4 = "."
                            End If
                            If String.IsNullOrEmpty(m_Address(2).Postcode) Then
                                m_Address(2).Postcode = "."
                            End If
                            ' The registered office is written as one line of five fields
                            ' separated by "|".
                            sw1.WriteLine(m_Address(2).Address1 & "|" & m_Address(2).Address2 & "|" & _
                               m_Address(2).Address3 & "|" & m_Address(2).Address4 & "|" & _
                               m_Address(2).Postcode)
                            If Not String.IsNullOrEmpty(m_Company.RegNo) Then
                                sw1.WriteLine("RegisteredNo")
                                sw1.WriteLine(m_Company.RegNo)
                            End If
                            ' The input file must be closed before ClientCreator.exe runs so the
                            ' tool can read all of it.
                            sw1.Close()
                            If m_CompacPath <> "" Then
                                p.StartInfo.FileName = m_CompacPath & "ClientCreator.exe"
                                p.StartInfo.WindowStyle = ProcessWindowStyle.Normal
                                p.Start()
                                ' Waiting for the tool to exit is needed because the next steps
                                ' read the folder and files it creates.
                                p.WaitForExit()
                                p.Close()
                                p = Nothing
                                If Not SaveCompanyToCompac(pClientStore_RefNo) Then bolok = False
                            End If

                            ' Save GUID file (Compac.OSGUID)
                            If bolok Then
                                ' The folder must now exist; if the tool did not create it, the
                                ' GUID, link and TBAS steps are skipped and the failure is
                                ' reported.
                                If FileIO.FileSystem.DirectoryExists(m_ConfigPath & m_ValidClientID) Then
                                    If String.IsNullOrEmpty(m_REPID) OrElse m_REPID.ToLower = "n/a" Then
                                        m_REPID = GlobalFunctions.CreateSafeGUID()
                                    End If

                                    'TFS 12644
                                    '08.Aug.17 - Corrected to use the Compac folder (using ValidClientID) and the filename uses ValidClientID and not the client's name.
                                    sw2 = New StreamWriter(m_ConfigPath & m_ValidClientID & "\" & m_ValidClientID & ".OSGUID")
                                    sw2.WriteLine(m_REPID)
                                    sw2.Close()
                                    ' A failed database link is reported but the TBAS file is
                                    ' still written.
                                    If Not AddCompacLink() Then
                                        bolok = False
                                        errMsg.Add("Unable to add Compac link.")
                                    End If
                                    ' m_YearEnd becomes "dd-MM-yyyy"; for "31-12-2024" the file
                                    ' name is "24" & "12" & "TBAS" = "2412TBAS".
                                    m_YearEnd = GetCompacYearEnd(pClientStore_RefNo)
                                    sFile = Right(m_YearEnd, 2) & Mid(m_YearEnd, 4, 2) & "TBAS"
                                    sw1 = New StreamWriter(m_ConfigPath & m_ValidClientID & "\" & sFile)
                                    ' The sole trader content differs from the other types only in
                                    ' the 994 line.
                                    If m_Type.ToLower.Equals("sole trader") Then
                                        sw1.WriteLine(" 4 " & vbCrLf & "993 1 " & vbCrLf & "994-1 " & vbCrLf & _
                                                      "997 152 " & vbCrLf & "998 706 ")
                                    Else
                                        sw1.WriteLine(" 4 " & vbCrLf & "993 1 " & vbCrLf & "994 1 " & vbCrLf & _
                                                      "997 152 " & vbCrLf & "998 706 ")
                                    End If
                                    sw1.Close()
                                Else
                                    bolok = False
                                    errMsg.Add(m_ConfigPath & m_ValidClientID & " does not exist.")
                                End If
                            End If
                        Else
                            bolok = False
                            errMsg.Add(m_ConfigPath & m_ValidClientID & " exists.")
                        End If
                    Else
                        bolok = False
                        errMsg.Add("Unable to get Compac config file.")
                    End If
                Else
                    bolok = False
                    errMsg.Add("Compac path is empty : -" & m_CompacPath)
                End If

            Else
                bolok = False
                errMsg.Add("Not a valid Type : - '" & m_Type.ToLower & "'")
            End If

        Catch ex As Exception
            bolok = False
            errMsg.Add(ex.Message)
        Finally
            If sw1 IsNot Nothing Then sw1.Dispose()
            If sw2 IsNot Nothing Then sw2.Dispose()
            If errMsg.Count > 0 Then
                Dim errText As New Text.StringBuilder
                For Each s As String In errMsg
                    errText.AppendLine(s)
                Next
                MsgBox(errText.ToString)
            End If
        End Try

        Return bolok
    End Function

    ''' <summary>
    ''' Keeps only characters whose upper-cased code is 0-9 or A-Z, appending the original character
    ''' so lower case survives, then cuts the result to 8 characters. For example "Smith &amp; Sons
    ''' 2020" gives "SmithSons2020", which is cut to "SmithSon"; an empty input gives "". The result
    ''' is not stored in ValidClientID by this method.
    ''' </summary>
    Public Function CheckClientIDForCompac(ByVal pClientID As String) As String
        'TFS 12399
        'Acceptable values are all Alphanumeric characters only
        'All special and punctuation characters must be stripped out 
        'and no other ANSI character values over 256 are allowed.

        '7.Apr.17 - Use pClientID instead of m_ClientID
        Dim Index As Integer
        Dim clientID1 As String

        Dim sb As New Text.StringBuilder
        Dim charCode As Long
        Dim ret As String

        With pClientID
            For Index = 0 To .Length - 1

                clientID1 = .Substring(Index, 1)
                charCode = Microsoft.VisualBasic.Asc(clientID1.ToUpper)

                If (charCode >= 48 And charCode <= 57) OrElse (charCode >= 65 And charCode <= 90) Then
                    sb.Append(clientID1)
                End If

            Next
        End With

        If sb.Length > 8 Then
            ret = sb.ToString.Substring(0, 8)
        Else
            ret = sb.ToString
        End If

        Return ret
    End Function

    ''' <summary>
    ''' L1CTL holds three header lines followed by pairs of lines; the first line of each pair is
    ''' read as a "ddMMyy" date and the last pair in the file wins. For "311224" the result is
    ''' "31-12-2024", with the century always taken as 20.
    ''' </summary>
    Private Function GetCompacYearEnd(ByVal pRefNo As Long) As String
        Dim sYearEnd As String

        ' Search the L1CTL file to find the year end date.
        Dim sysCont As New StreamReader(m_ConfigPath & m_ValidClientID & "\" & "L1CTL")
        Try
        sysCont.ReadLine()      'Skip the header record
        sysCont.ReadLine()
        sysCont.ReadLine()
        Do While Not sysCont.EndOfStream
            sYearEnd = sysCont.ReadLine()
            sysCont.ReadLine()
        Loop
        Finally
            sysCont.Close()
        End Try
        ' Left, Mid and Right work on the raw line, so a line shorter than six characters gives a
        ' shortened date.
        Return Left(sYearEnd, 2) & "-" & Mid(sYearEnd, 3, 2) & "-20" & Right(sYearEnd, 2)

    End Function

    ''' <summary>
    ''' Rewrites the client's data file, named from the year end plus "D" (for "31-12-2024" the name
    ''' is "241231D"), through a ".tmp" copy that then replaces it. Does nothing and returns True
    ''' when the client folder is missing, and rethrows any error.
    ''' </summary>
    Public Function SaveCompanyToCompac(ByVal pRefNo As Long) As Boolean
        Dim bolok As Boolean = False
        Dim sw As StreamWriter
        Dim sYearEnd, sWork, sFileName As String
        Dim sr As StreamReader

        Try    ' Compac Folder : -  "D:\COMPAC5\CLIENTS\" & ClientID
            bolok = True
            If FileIO.FileSystem.DirectoryExists(m_ConfigPath & m_ValidClientID) Then

                ' Get Year End date
                sYearEnd = GetCompacYearEnd(pRefNo)
                sFileName = Right(sYearEnd, 2) & Mid(sYearEnd, 4, 2) & Left(sYearEnd, 2)

                ' Open the compac file
                sr = New StreamReader(m_ConfigPath & m_ValidClientID & "\" & sFileName & "D")
                sw = New StreamWriter(m_ConfigPath & m_ValidClientID & "\" & sFileName & "D.tmp")
                ' The file is read as five-line records: the first line is a code, the next three
                ' are copied unchanged, and the fifth is the value that may be replaced.
                Do While Not sr.EndOfStream
                    sWork = sr.ReadLine
                    Dim sCode As String = sWork
                    For loopIndex = 0 To 3
                        sw.WriteLine(sWork)
                        sWork = sr.ReadLine
                    Next
                    ' Codes " 1 ", " 10 ", " 11 ", " 33 " and " 34 " get the company name,
                    ' registered office, registration number, main address and salutation; every
                    ' other record keeps its original value.
                    Select Case sCode
                        Case " 1 "
                            sw.WriteLine(m_Company.Name)

                        Case " 10 "
                            ' Client's Registered Office.
                            sw.WriteLine(m_Address(2).Address1 & ChrW(1) & m_Address(2).Address2 & Chr(1) & m_Address(2).Address3 & Chr(1) & _
                                         m_Address(2).Address4 & Chr(1) & m_Address(2).Postcode)

                        Case " 11 "
                            If m_Type.ToLower.Equals("sole trader") Then
                                ' A sole trader always gets an empty registration number, whatever
                                ' RegNo holds.
                                sw.WriteLine("")
                            Else
                                sw.WriteLine(m_Company.RegNo)
                            End If

                        Case " 33 "
                            ' Main address.
                            sw.WriteLine(m_Address(0).Address1 & Chr(1) & m_Address(0).Address2 & Chr(1) & m_Address(0).Address3 & Chr(1) & _
                                        m_Address(0).Address4 & Chr(1) & m_Address(0).Postcode)

                        Case " 34 "
                            sw.WriteLine(m_Address(0).Salutation)

                        Case Else
                            sw.WriteLine(sWork)
                    End Select
                Loop
                ' Both streams are closed before the delete and rename so the files are not
                ' locked.
                sr.Close()
                sw.Close()
                My.Computer.FileSystem.DeleteFile(m_ConfigPath & m_ValidClientID & "\" & sFileName & "D")
                ' RenameFile takes only the new file name, so the ".tmp" file becomes the data
                ' file in the same folder.
                My.Computer.FileSystem.RenameFile(m_ConfigPath & m_ValidClientID & "\" & sFileName & "D.tmp", sFileName & "D")
            End If
        Catch ex As Exception
            bolok = False
            Throw
        Finally
            If sr IsNot Nothing Then sr.Close()
            If sw IsNot Nothing Then sw.Close()
        End Try
        Return bolok
    End Function

    ''' <summary>
    ''' CFF.CPC is tried before CFG.CPC and only the first line of the file found is used. Returns
    ''' False when neither file exists. A file whose first line is empty returns True with an empty
    ''' m_ConfigPath.
    ''' </summary>
    Private Function GetCompacConfigPath() As Boolean
        ' Compac version 6 and 7 have different locations for the config file.
        ' CFF.CPC or CFG.CPC
        Dim bolok As Boolean = True
        Dim sr As StreamReader
        m_ConfigPath = String.Empty
        If FileIO.FileSystem.FileExists(m_CompacPath & "cff.cpc") Then
            sr = New StreamReader(m_CompacPath & "CFF.CPC")
            m_ConfigPath = sr.ReadLine
            sr.Close()
        ElseIf FileIO.FileSystem.FileExists(m_CompacPath & "cfg.cpc") Then
            sr = New StreamReader(m_CompacPath & "CFG.CPC")
            m_ConfigPath = sr.ReadLine
            sr.Close()
        Else
            bolok = False
        End If
        If (Not String.IsNullOrEmpty(m_ConfigPath)) AndAlso (Not m_ConfigPath.EndsWith("\")) Then
            m_ConfigPath &= "\"
        End If
        Return bolok
    End Function

    ''' <summary>
    ''' An empty install path from the registry is kept as empty, and CheckLicense, Installed and
    ''' CreateCompacRecord then treat Compac as not available.
    ''' </summary>
    Public Sub New()
        Try
            m_CompacPath = GetReg()
            If (Not String.IsNullOrEmpty(m_CompacPath)) AndAlso (Not m_CompacPath.EndsWith("\")) Then
                m_CompacPath &= "\"
            End If
        Catch ex As Exception
            m_CompacPath = String.Empty
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Demands registry permission under HKEY_CURRENT_USER\SOFTWARE before reading. Returns the
    ''' InstallLocation value of the Compac settings key, or "" when the key or the value is absent.
    ''' </summary>
    Private Function GetReg() As String
        ' Stop SecurityException in VS2008
        Dim rp As New RegistryPermission(RegistryPermissionAccess.Read, "HKEY_CURRENT_USER\\SOFTWARE\\")
        rp.AddPathList(RegistryPermissionAccess.AllAccess, "HKEY_CURRENT_USER\\SOFTWARE\\")
        rp.Demand()

        Dim regKey As Microsoft.Win32.RegistryKey
        Dim installedPath As String
        regKey = Registry.CurrentUser.OpenSubKey("Software\\VB and VBA Program Settings\\Compac", False)
        If regKey IsNot Nothing Then
            installedPath = CStr(regKey.GetValue("InstallLocation", ""))
            regKey.Close()
        Else
            installedPath = ""
        End If
        Return installedPath
    End Function

    ''' <summary>
    ''' The Compac install counts as registered, with one remaining, only when its folder has an
    ''' "LTD" subfolder; pGUID and pIsCharity are ignored.
    ''' </summary>
    Public Overloads Overrides Function CheckLicense(ByRef pRemaining As Long, _
                                                     ByRef pRegistered As Boolean, _
                                                     Optional ByRef pGUID As String = "", _
                                                     Optional ByVal pIsCharity As Boolean = False) As Boolean

        Dim bolok As Boolean = False
        Try
            pRemaining = 0
            pRegistered = False
            If (Not String.IsNullOrEmpty(m_CompacPath)) AndAlso (My.Computer.FileSystem.DirectoryExists(m_CompacPath & "LTD")) Then
                bolok = True
                pRegistered = True
                pRemaining = 1
            End If
        Catch ex As Exception
            Throw
        End Try
        Return bolok
    End Function

    ''' <summary>
    ''' Returns a table with an Int64 STATUS column and a string Period column. It has one row
    ''' holding status 1 and the current year, unless pRepID is exactly "N/A"; that comparison is
    ''' case-sensitive, and for "N/A" the table is empty.
    ''' </summary>
    Public Overrides Function GetServiceStatus(ByVal pRepID As String) As DataTable
        Dim dtRet As New DataTable
        Dim dcCol As New DataColumn

        dcCol.ColumnName = "STATUS"
        dcCol.DataType = System.Type.GetType("System.Int64")
        dtRet.Columns.Add(dcCol)

        dcCol = New DataColumn
        dcCol.ColumnName = "Period"
        dcCol.DataType = System.Type.GetType("System.String")
        dtRet.Columns.Add(dcCol)

        If Not pRepID.Equals("N/A") Then
            dtRet.Rows.Add(New Object() {1, DateTime.Today.Year.ToString})
        End If

        Return dtRet
    End Function

    ''' <summary>
    ''' Starts Compacw.exe from the install folder when Installed finds it; returns False without
    ''' starting anything when it is absent, and rethrows any start error.
    ''' </summary>
    Public Overrides Function Launch(ByVal RepID As String) As Boolean
        Dim bolok As Boolean = False
        Try
            Dim installedExe As String = Installed()

            If Not String.IsNullOrEmpty(installedExe) Then
                bolok = True
                Process.Start(installedExe)
            End If
        Catch ex As Exception
            bolok = False
            Throw
        End Try
        Return bolok
    End Function

    ''' <summary>
    ''' Returns the full path of Compacw.exe in the install folder, or an empty string when that
    ''' file does not exist.
    ''' </summary>
    Public Function Installed() As String
        Dim ret As String = String.Empty
        Dim myexe As String = "Compacw.exe"

        Try
            Dim fpath As String = IO.Path.Combine(m_CompacPath, myexe)
            If My.Computer.FileSystem.FileExists(fpath) Then
                ret = fpath
            End If
        Catch ex As Exception
            ret = String.Empty
            Throw
        End Try

        Return ret
    End Function

    ''' <summary>
    ''' Inserts a CompacLink row pairing the client's GUID with its Compac folder name, using
    ''' parameters for both values. Any database error is swallowed and reported only as False.
    ''' </summary>
    Private Function AddCompacLink() As Boolean
        Dim success As Boolean
        Dim prms(1) As DbParameter
        Dim sqlCmd As String

        Try

            sqlCmd = "INSERT INTO [CompacLink] ([AccountsPlusGUID], [CompacFolder]) VALUES(@APG, @CF)"
            prms(0) = CType(Dac.Parameter("@APG", m_REPID), DbParameter)
            prms(1) = CType(Dac.Parameter("@CF", m_ValidClientID), DbParameter)
            Dac.ExecNonQueryParam(sqlCmd, prms)
            success = True
        Catch ex As Exception
            success = False
        End Try

        Return success
    End Function

End Class
