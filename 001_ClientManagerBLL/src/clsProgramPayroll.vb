' Ties a client to an external payroll program. GetCMData fills the shared fields (name,
' addresses, phone, fax, REPID) from the client store. InsertData then writes the company and its
' pay-period dates into the payroll Company.ini and saves a payroll link record. UpdateData pushes
' the same fields into the SYS_COMPANY row of the payroll database, which it finds through the
' PayrollLink table. Both methods rely on those fields already being set, either by a client
' reference passed to them or by earlier calls. Other methods report which yearly archive
' databases exist and start the payroll executable.
Imports ClientManager_DAL
Public Class clsProgramPayroll
    Inherits absProgram
    ''' <summary>
    ''' Name of the payroll INI file in the Windows folder. The constructor joins it to that folder
    ''' to build WinPath, which ends in a null character.
    ''' </summary>
    Private Const PAYROLLINI As String = "Lanviria Payroll.ini"
    Private WinPath As String

    ''' <summary>
    ''' DateTime.MinValue means "not set" for all four period dates. InsertData writes only dates
    ''' that differ from it.
    ''' </summary>
    Private m_WeeklyDate As DateTime
    Private m_FortnightlyDate As DateTime
    Private m_LunarDate As DateTime
    Private m_MonthlyDate As DateTime
    Dim m_AllReminders As Boolean
    ''' <summary>
    ''' Holds the existing company count plus one, computed in InsertData before a new company entry
    ''' is written.
    ''' </summary>
    Dim m_CompanyCount As Long
    ''' <summary>
    ''' Filled by GetPayrollFile in InsertData and Launch. It holds the full Company.ini path.
    ''' </summary>
    Dim m_PayrollFile As String

    Sub New()
        WinPath = Environment.GetFolderPath(Environment.SpecialFolder.Windows) + "\" + PAYROLLINI + vbNullChar
        m_WeeklyDate = DateTime.MinValue
        m_FortnightlyDate = DateTime.MinValue
        m_LunarDate = DateTime.MinValue
        m_MonthlyDate = DateTime.MinValue
        m_AllReminders = False
        m_CompanyCount = 0
    End Sub

    Property WeeklyDate As DateTime
        Get
            Return m_WeeklyDate
        End Get
        Set(value As DateTime)
            ' Marks the object dirty only when the value really changes and the base class is not
            ' loading. Reassigning the same date leaves m_Dirty untouched. The other three date
            ' properties follow the same rule.
            If m_WeeklyDate <> value Then
                m_WeeklyDate = value
                If Not m_Loading Then
                    m_Dirty = True
                End If
            End If
        End Set
    End Property
    Property FortnightlyDate As DateTime
        Get
            Return m_FortnightlyDate
        End Get
        Set(value As DateTime)
            If m_FortnightlyDate <> value Then
                m_FortnightlyDate = value
                If Not m_Loading Then
                    m_Dirty = True
                End If
            End If
        End Set
    End Property
    Property LunarDate As DateTime
        Get
            Return m_LunarDate
        End Get
        Set(value As DateTime)
            If m_LunarDate <> value Then
                m_LunarDate = value
                If Not m_Loading Then
                    m_Dirty = True
                End If
            End If
        End Set
    End Property
    Property MonthlyDate As DateTime
        Get
            Return m_MonthlyDate
        End Get
        Set(value As DateTime)
            If m_MonthlyDate <> value Then
                m_MonthlyDate = value
                If Not m_Loading Then
                    m_Dirty = True
                End If
            End If
        End Set
    End Property


    Public Overrides ReadOnly Property ProductID As OtherProduct
        Get
            Return OtherProduct.Payroll
        End Get
    End Property
    ''' <summary>
    ''' Reads one client detail row for the reference. Returns False when there is no row and
    ''' rethrows any error, so callers see failures rather than a False.
    ''' </summary>
    Protected Overrides Function GetCMData(pRefNo As Long) As Boolean
        Dim Results As Boolean = False
        Dim clientDetailRow As DataRow = Nothing
        Dim chelper As ClientStoreBLL = New ClientStoreBLL
        Try
            clientDetailRow = chelper.GetClientDetailForService(pRefNo)
            If clientDetailRow IsNot Nothing Then
                m_Type = NzString(clientDetailRow("TYPE"))
                m_ClientID = NzString(clientDetailRow("CLIENTID"))
                ' A missing GUIDPAY becomes "N/A", which InsertData treats as "no link yet" and
                ' replaces with a new GUID.
                m_REPID = NzString(clientDetailRow("GUIDPAY"), "N/A")

                ' The type is compared in lower case, so "Sole Trader" and "SoleTrader" both
                ' match. Individuals, and sole traders with an empty BNAME, get Title Forename
                ' Surname. For example "Mr", "", "Smith" gives "Mr  Smith": Trim strips only the
                ' outer spaces, not the doubled inner one.
                Select Case m_Type.ToLower
                    Case "individual"
                        m_Company.Name = Trim(NzString(clientDetailRow("Title")) & " " & NzString(clientDetailRow("Forename")) & " " & NzString(clientDetailRow("Surname")))
                    Case "soletrader", "sole trader"
                        If NzString(clientDetailRow("BNAME")).Equals("") Then
                            m_Company.Name = Trim(NzString(clientDetailRow("Title")) & " " & NzString(clientDetailRow("Forename")) & " " & NzString(clientDetailRow("Surname")))
                        Else
                            m_Company.Name = CType(clientDetailRow("BNAME"), String)
                        End If
                    Case Else
                        m_Company.Name = NzString(clientDetailRow("Name"))
                End Select

                ' Address slot 0 comes from the "1" columns and slot 2 from the "3" columns. Only
                ' slot 0 is sent to the payroll database by UpdateData.
                m_Address(0).Address1 = NzString(clientDetailRow("1Address1"))
                m_Address(0).Address2 = NzString(clientDetailRow("1Address2"))
                m_Address(0).Address3 = NzString(clientDetailRow("1Address3"))
                m_Address(0).Address4 = NzString(clientDetailRow("1Address4"))
                m_Address(0).Postcode = NzString(clientDetailRow("1Postcode"))

                m_Company.VAT = NzString(clientDetailRow("VATno"))
                m_Company.UTR = NzString(clientDetailRow("UTR"))
                m_Company.RegNo = NzString(clientDetailRow("RegisteredNo"))

                m_Address(2).Address1 = NzString(clientDetailRow("3Address1"))
                m_Address(2).Address2 = NzString(clientDetailRow("3Address2"))
                m_Address(2).Address3 = NzString(clientDetailRow("3Address3"))
                m_Address(2).Address4 = NzString(clientDetailRow("3Address4"))
                m_Address(2).Postcode = NzString(clientDetailRow("3Postcode"))

                m_TelNo = NzString(clientDetailRow("Phone"))
                m_FaxNo = NzString(clientDetailRow("Fax"))
                ' Keeps the raw GUIDPAY, without the "N/A" fallback applied to m_REPID.
                m_OldRepID = NzString(clientDetailRow("GUIDPAY"))

                Results = True
            Else
                Results = False
            End If
        Catch ex As Exception
            Results = False
            Throw
        End Try
        chelper = Nothing
        Return Results
    End Function
    ''' <summary>
    ''' A positive client reference reloads the client fields first. If that load fails, nothing is
    ''' written and False is returned. Otherwise the INI entries are written and the payroll link is
    ''' saved, in that order.
    ''' </summary>
    Protected Overrides Function InsertData(Optional ByVal pClientStore_RefNo As Long = 0) As Boolean
        Dim Ok As Boolean = False
        Dim InsertOk As Boolean = True
        Dim ipayLink As clsPayrollLink = New clsPayrollLink()

        If pClientStore_RefNo > 0 Then
            If GetCMData(pClientStore_RefNo) Then
                m_PartCreate = True
            Else
                InsertOk = False
            End If
        End If
        If InsertOk Then
            ' With no usable REPID, a new GUID becomes the REPID and goes into a fresh link, so
            ' the INI section and the link share it.
            If m_REPID.ToLower.Equals("n/a") OrElse String.IsNullOrEmpty(m_REPID) Then
                ipayLink = New clsPayrollLink
                m_REPID = CreateSafeGUID()
                ipayLink.GUIDPay = m_REPID
            Else
                ' With an existing REPID, the stored link is loaded so its other values are kept.
                ' If none is found, a fresh link is made for the same GUID.
                If ipayLink.Load(m_REPID) = False Then
                    ipayLink = New clsPayrollLink
                    ipayLink.GUIDPay = m_REPID
                End If
            End If

            Try
                m_PayrollFile = GetPayrollFile()
                ' An empty payroll file path gives False, and the link is not saved.
                If m_PayrollFile.Length > 0 Then
                    ' Example: NoCompanies=4 gives a count of 5. NoCompanies=5 and Company5=<name>
                    ' are written only when the company's section does not already hold this
                    ' REPID, so repeating the insert for the same company and REPID adds no second
                    ' entry. Sections are keyed by company name, so two companies with the same
                    ' name share one section.
                    m_CompanyCount = GetCompanyCount(m_PayrollFile) + 1
                    If clsINI.Read(m_PayrollFile, m_Company.Name, "RepID") <> m_REPID Then
                        clsINI.Write(m_PayrollFile, "Companies", "NoCompanies", m_CompanyCount.ToString)
                        clsINI.Write(m_PayrollFile, "Companies", "Company" & m_CompanyCount.ToString, m_Company.Name)
                        clsINI.WriteSection(m_PayrollFile, m_Company.Name, "REPID=" & m_REPID)
                    End If

                    ' Each set date is stored as dd/MM/yyyy under WEEK, FORT, LUNA or MONT and
                    ' copied into the link. For example, 5 April 2024 is written as "05/04/2024".
                    If Not m_WeeklyDate.Equals(DateTime.MinValue) Then
                        clsINI.Write(m_PayrollFile, m_Company.Name, "WEEK", Format(m_WeeklyDate, "dd/MM/yyyy"))
                        ipayLink.WeekDate = m_WeeklyDate
                    End If
                    If Not m_FortnightlyDate.Equals(DateTime.MinValue) Then
                        clsINI.Write(m_PayrollFile, m_Company.Name, "FORT", Format(m_FortnightlyDate, "dd/MM/yyyy"))
                        ipayLink.FortDate = m_FortnightlyDate
                    End If
                    If Not m_LunarDate.Equals(DateTime.MinValue) Then
                        clsINI.Write(m_PayrollFile, m_Company.Name, "LUNA", Format(m_LunarDate, "dd/MM/yyyy"))
                        ipayLink.LunaDate = m_LunarDate
                    End If
                    If Not m_MonthlyDate.Equals(DateTime.MinValue) Then
                        clsINI.Write(m_PayrollFile, m_Company.Name, "MONT", Format(m_MonthlyDate, "dd/MM/yyyy"))
                        ipayLink.MontDate = m_MonthlyDate
                    End If

                    ' The link is saved only after every INI write has succeeded. An exception
                    ' before this point skips the save and is rethrown.
                    ipayLink.Save()

                    Ok = True
                Else
                    Ok = False
                End If

            Catch ex As Exception
                Ok = False
                Throw
            End Try
        End If
        Return Ok
    End Function

    Public Overrides Function Load(pRefNo As Long) As Boolean
        Return True
    End Function

    Public Overrides Function Load(pREPID As String) As Boolean
        Return True
    End Function
    ''' <summary>
    ''' Updates the company row in the payroll database that pGUID's link points to. The client
    ''' fields are reloaded only when both a reference and a real GUID are given; otherwise the
    ''' current field values are sent.
    ''' </summary>
    Protected Overrides Function UpdateData(Optional ByVal pClientStore_RefNo As Long = 0, Optional ByVal pGUID As String = "N/A", Optional ByVal pOldGUID As String = "") As Boolean
        Dim Ok As Boolean = False
        Dim sqlStr As Text.StringBuilder = New Text.StringBuilder
        Dim IParams() As Data.Common.DbParameter
        Dim UpdateOK As Boolean = True
        Dim PayrollPath As String = String.Empty
        If pClientStore_RefNo > 0 AndAlso pGUID <> "N/A" Then
            If GetCMData(pClientStore_RefNo) = False Then
                UpdateOK = False
            End If
        End If

        If UpdateOK Then

            Try
                PayrollPath = GetPayrollLink(pGUID)
                ' The database is reached through the path stored in PayrollLink. A missing path,
                ' or no connection string for it, returns False without running any SQL.
                If Not String.IsNullOrEmpty(PayrollPath) AndAlso Not String.IsNullOrEmpty(clsClientM.PayRollConnectionString(PayrollPath)) Then
                    ' ReDim sets the upper bound, so 8 gives nine parameters and 9 gives ten. The
                    ' extra slot holds the old GUID.
                    If String.IsNullOrEmpty(pOldGUID) Then
                        ReDim IParams(8)
                    Else
                        ReDim IParams(9)
                    End If

                    sqlStr.Clear()
                    sqlStr.Append("UPDATE SYS_COMPANY SET ")
                    sqlStr.Append("[Company_Name] = @CONAME, ")
                    ' Empty or Nothing field values are sent as empty strings, never as null. The
                    ' same applies to each field below.
                    If String.IsNullOrEmpty(m_Company.Name) Then
                        IParams(0) = clsClientM.Parameter("@CONAME", "")
                    Else
                        IParams(0) = clsClientM.Parameter("@CONAME", m_Company.Name)
                    End If
                    sqlStr.Append("[ADDRESS1] = @ADR1, ")
                    If String.IsNullOrEmpty(m_Address(0).Address1) Then
                        IParams(1) = clsClientM.Parameter("@ADR1", "")
                    Else
                        IParams(1) = clsClientM.Parameter("@ADR1", m_Address(0).Address1)
                    End If
                    sqlStr.Append("[ADDRESS2] = @ADR2, ")
                    If String.IsNullOrEmpty(m_Address(0).Address2) Then
                        IParams(2) = clsClientM.Parameter("@ADR2", "")
                    Else
                        IParams(2) = clsClientM.Parameter("@ADR2", m_Address(0).Address2)
                    End If
                    sqlStr.Append("[ADDRESS3] = @ADR3, ")
                    If String.IsNullOrEmpty(m_Address(0).Address3) Then
                        IParams(3) = clsClientM.Parameter("@ADR3", "")
                    Else
                        IParams(3) = clsClientM.Parameter("@ADR3", m_Address(0).Address3)
                    End If
                    sqlStr.Append("[ADDRESS4] = @ADR4, ")
                    If String.IsNullOrEmpty(m_Address(0).Address4) Then
                        IParams(4) = clsClientM.Parameter("@ADR4", "")
                    Else
                        IParams(4) = clsClientM.Parameter("@ADR4", m_Address(0).Address4)
                    End If
                    sqlStr.Append("[POSTCODE] = @PCODE, ")
                    If String.IsNullOrEmpty(m_Address(0).Postcode) Then
                        IParams(5) = clsClientM.Parameter("@PCODE", "")
                    Else
                        IParams(5) = clsClientM.Parameter("@PCODE", m_Address(0).Postcode)
                    End If
                    sqlStr.Append("[TELNO] = @TEL, ")
                    If String.IsNullOrEmpty(m_TelNo) Then
                        IParams(6) = clsClientM.Parameter("@TEL", "")
                    Else
                        IParams(6) = clsClientM.Parameter("@TEL", m_TelNo)
                    End If
                    ' Without an old GUID, the row is matched on pGUID. With one, the row is
                    ' matched on the old GUID and its REPID is changed. For example, old "A" and
                    ' new "B" gives "... [REPID] = @REPID WHERE [REPID] = @OGUID", with @REPID =
                    ' "B" and @OGUID = "A".
                    If String.IsNullOrEmpty(pOldGUID) Then
                        ' The trailing space separates this clause from WHERE, because the
                        ' fragments are joined with no other separator.
                        sqlStr.Append("[FAXNO] = @FAX ")
                        If String.IsNullOrEmpty(m_FaxNo) Then
                            IParams(7) = clsClientM.Parameter("@FAX", "")
                        Else
                            IParams(7) = clsClientM.Parameter("@FAX", m_FaxNo)
                        End If

                        sqlStr.Append("WHERE [REPID] = @GUID")
                        IParams(8) = clsClientM.Parameter("@GUID", pGUID)
                    Else
                        sqlStr.Append("[FAXNO] = @FAX, ")
                        If String.IsNullOrEmpty(m_FaxNo) Then
                            IParams(7) = clsClientM.Parameter("@FAX", "")
                        Else
                            IParams(7) = clsClientM.Parameter("@FAX", m_FaxNo)
                        End If
                        sqlStr.Append("[REPID] = @REPID ")
                        IParams(8) = clsClientM.Parameter("@REPID", pGUID)
                        sqlStr.Append("WHERE [REPID] = @OGUID")
                        IParams(9) = clsClientM.Parameter("@OGUID", pOldGUID)

                    End If


                    ' The returned identity is not checked. Ok becomes True even if no row matched
                    ' the GUID.
                    clsClientM.ExecuteNonQueryWithReturnIdentity(clsClientM.PayRollConnectionString(PayrollPath), sqlStr.ToString, IParams)
                    Ok = True

                Else
                    Ok = False
                End If

            Catch ex As Exception
                Ok = False
                Throw
            Finally
                sqlStr = Nothing
                IParams = Nothing
            End Try
        Else
            Ok = False
        End If
        Return Ok
    End Function
    ''' <summary>
    ''' Reads DataPath from the Controls section of the Windows-folder INI and appends Company.ini
    ''' and a null character. For example, "C:\Pay" gives "C:\Pay\Company.ini". An empty DataPath
    ''' gives "\Company.ini".
    ''' </summary>
    Private Function GetPayrollFile() As String
        Dim pPayrollFile As String = String.Empty
        Try
            pPayrollFile = clsINI.Read(WinPath, "Controls", "DataPath") & "\Company.ini" & vbNullChar
        Catch ex As Exception
            pPayrollFile = String.Empty
            Throw
        End Try
        Return pPayrollFile
    End Function
    ''' <summary>
    ''' Looks up the payroll path for a GUID in the PayrollLink table through the main DAC
    ''' connection. Any error is swallowed and returned as an empty string, which callers treat as
    ''' "no link".
    ''' </summary>
    Private Function GetPayrollLink(ByVal pGUID As String) As String
        Dim drCheck As DataRow
        Dim sqlStr As Text.StringBuilder = New Text.StringBuilder
        Dim sqlParam() As Data.Common.DbParameter
        Dim CheckString As String = String.Empty

        ReDim sqlParam(0)
        Try
            sqlStr.Append("SELECT PayrollPath FROM PayrollLink WHERE GUIDPAY = @GUID")
            sqlParam(0) = DAC_DAL.Dac.Parameter("@GUID", pGUID)
            drCheck = DAC_DAL.Dac.ExecuteFirstDataRow(sqlStr.ToString, sqlParam)
            If drCheck IsNot Nothing Then
                CheckString = NzString(drCheck("PayrollPath"))
            End If
        Catch ex As Exception
            CheckString = String.Empty
        Finally
            drCheck = Nothing
            sqlStr = Nothing
            sqlParam = Nothing
        End Try
        Return CheckString
    End Function
    Private Function GetCompanyCount(pPayrollFile) As Long
        Try
            ' The INI text is converted to Long, and an empty value counts as 0. Any other
            ' non-numeric value throws, and the error is rethrown.
            Dim countText As String = clsINI.Read(pPayrollFile, "Companies", "NoCompanies")
            If String.IsNullOrEmpty(countText) Then
                GetCompanyCount = 0
            Else
                GetCompanyCount = countText
            End If
        Catch ex As Exception
            GetCompanyCount = 0
            Throw
        End Try
    End Function

    ''' <summary>
    ''' The registered module count decides the result. Zero means unregistered, with 5 reported as
    ''' remaining, and returns False. Any other count marks the module registered and is passed back
    ''' as the remaining amount.
    ''' </summary>
    Public Overrides Function CheckLicense(ByRef pRemaining As Long, ByRef pRegistered As Boolean, Optional ByRef pGUID As String = "", Optional ByVal pIsCharity As Boolean = False) As Boolean
        Dim moduleCount As Long = 0
        Dim checkOk As Boolean = False
        Dim apikeypayroll As String = String.Empty
        moduleCount = clsClientM.IsModuleRegistered(Me, "")

        Select Case moduleCount
            Case 0
                pRegistered = False
                pRemaining = 5
                checkOk = False
            Case Is >= 9999
                'infinite
                pRegistered = True
                pRemaining = moduleCount
                checkOk = True
            Case Else
                pRegistered = True
                pRemaining = moduleCount
                checkOk = True
        End Select
        Return checkOk
    End Function
    ''' <summary>
    ''' Returns a table with STATUS (Long) and Period (String) columns. One row is added for each
    ''' yearly archive found. The check against "N/A" is exact and case-sensitive, so "n/a" still
    ''' triggers a lookup.
    ''' </summary>
    Public Overrides Function GetServiceStatus(pRepID As String) As System.Data.DataTable
        Dim tmpDT = New DataTable
        Dim tmpCol As DataColumn = New DataColumn

        tmpCol.ColumnName = "STATUS"
        tmpCol.DataType = GetType(Long)
        tmpDT.Columns.Add(tmpCol)

        tmpCol = New DataColumn
        tmpCol.ColumnName = "Period"
        tmpCol.DataType = GetType(String)
        tmpDT.Columns.Add(tmpCol)

        If Not pRepID.Equals("N/A") Then
            GetPayDBTable(pRepID, tmpDT)
        End If

        Return tmpDT
    End Function
    ''' <summary>
    ''' Finds the executable folder under Controls/ExePath in the Windows-folder INI and starts
    ''' KeyPay.exe with no arguments, only if the file exists. Results is set before Process.Start,
    ''' so if Start throws, the error is rethrown rather than returned as False.
    ''' </summary>
    Public Overrides Function Launch(RepID As String) As Boolean
        Dim ExeName As String = "KeyPay.exe"
        Dim ExePath As String
        Dim Results As Boolean = False

        Try
            m_PayrollFile = GetPayrollFile()
            If Not String.IsNullOrEmpty(m_PayrollFile) Then
                ExePath = System.IO.Path.Combine(clsINI.Read(WinPath, "Controls", "ExePath"), ExeName)
                If My.Computer.FileSystem.FileExists(ExePath) Then
                    Results = True
                    System.Diagnostics.Process.Start(ExePath)
                End If
            End If

        Catch ex As Exception
            Results = False
            Throw
        End Try

        Return Results
    End Function

    Private Function GetPayDBTable(pGUID As String, ByRef DT As DataTable) As Boolean
        Dim PayPath As String
        Dim FullPath As String
        Try
            PayPath = GetPayrollLink(pGUID)

            If Not String.IsNullOrEmpty(PayPath) Then
                ' A link that names an .mdb file is reduced to its folder. For example,
                ' "C:\Pay\data.mdb" becomes "C:\Pay\". A folder path is used as it is.
                If PayPath.ToLower.EndsWith(".mdb") Then
                    FullPath = Left(PayPath, InStrRev(PayPath, "\"))
                Else
                    FullPath = PayPath
                End If
                ' Makes sure the file names built below are joined to the folder with a backslash.
                If Not FullPath.EndsWith("\") Then FullPath &= "\"

                ' Scans from 2008 to next year using the two-digit file suffix. For example, 2023
                ' is checked as pastpay23.mdb, and a hit adds the row {1, "2023"}.
                Dim c As Long = 2008
                Dim lastYear As Long = Date.Today.Year + 1
                For c = 2008 To lastYear
                    If System.IO.File.Exists(FullPath & "pastpay" & c.ToString.Substring(2) & ".mdb") Then
                        DT.Rows.Add(New Object() {1, c.ToString})
                    End If
                Next

                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            ' Any error returns False. Rows already added to the caller's table stay there.
            Return False
        End Try
    End Function

End Class
