Option Explicit On
Option Strict Off
Imports System.Text
Imports System.Data.Common
Imports ClientManager_DAL.Common
Imports ClientManager_DAL.Services
Imports System.IO
Imports ClientManager_DAL.Generals
Imports ClientManager_DAL.Database
Imports DAC_DAL

''' <summary>
''' The class holds one CT record at a time: the period, return type and tax fields declared below
''' plus the inherited m_Company, m_Address, m_Person, m_REPID and m_RefNo values, which every SQL
''' builder reads. Only address slots 0 and 2 and person slot 0 are used, and every write to
''' COMPANY, the detail tables and Head_CM takes its address from slot 2.
''' </summary>
Public Class clsProgramCT
    Inherits absProgram
    Implements iImportable
    
    ''' <summary>
    ''' Raised only by the import path. ParseCTSource reports 0 to 50 while reading HEAD_CM rows and
    ''' ImportRecordsIntoPracticeManager reports 50 to 100 while inserting, so a listener sees one
    ''' continuous scale. An empty status string means a progress-only update.
    ''' </summary>
    Public Event ReportStatus(ByVal sCurrentStatus As String, ByVal iPercentageComplete As Long) Implements iImportable.ReportStatus

    ''' <summary>
    ''' Each tracked property below follows the same pattern. The field changes only when the new
    ''' value differs, and m_Dirty is raised only when m_Loading is False, so code that fills the
    ''' object during a load can assign freely without marking it changed. GetCMData and InsertData
    ''' write the backing fields directly and so never mark the object dirty.
    ''' </summary>
    Public Property PeriodFrom As Date
        Get
            Return m_PeriodFrom
        End Get
        Set(value As Date)
            ' Re-assigning the same period leaves both the field and m_Dirty untouched.
            If m_PeriodFrom <> value Then
                m_PeriodFrom = value
                If Not m_Loading Then
                    m_Dirty = True
                End If
            End If
        End Set
    End Property
    ''' <summary>
    ''' PeriodTo is written to PERIOD_TO and its calendar year to YEAR2 on insert. Nothing here
    ''' checks that it falls after PeriodFrom.
    ''' </summary>
    Public Property PeriodTo As Date
        Get
            Return m_PeriodTo
        End Get
        Set(value As Date)
            If m_PeriodTo <> value Then
                m_PeriodTo = value
                If Not m_Loading Then
                    m_Dirty = True
                End If
            End If
        End Set
    End Property
    ''' <summary>
    ''' Backed by m_Return. Only the lower-cased text "full" matters: it selects the _600FL_1 detail
    ''' table and sets CT600FULL, and any other text selects _600ST_1. InsertData overwrites the
    ''' value with "full" for periods starting on or after its cutoff date, so the value read back
    ''' after an insert may differ from the one that was set.
    ''' </summary>
    Public Property ReturnLength As String
        Get
            Return m_Return
        End Get
        Set(value As String)
            ' VB string comparison treats Nothing and an empty string as equal, so assigning "" to
            ' an unset field neither stores it nor marks the object dirty.
            If m_Return <> value Then
                m_Return = value
                If Not m_Loading Then
                    m_Dirty = True
                End If
            End If
        End Set
    End Property
    ''' <summary>
    ''' GetCMData fills this field straight from objClientStore.GetClientTaxRef. None of the SQL in
    ''' this class writes it; the REFERENCE column is built by CreateTaxReference from UTR and
    ''' TaxDistrict instead.
    ''' </summary>
    Public Property TaxRef As String
        Get
            Return m_TaxRef
        End Get
        Set(value As String)
            If m_TaxRef <> value Then
                m_TaxRef = value
                If Not m_Loading Then
                    m_Dirty = True
                End If
            End If
        End Set
    End Property
    ''' <summary>
    ''' CreateTaxReference uses this value as the prefix of the REFERENCE column unless it is empty
    ''' or the three-underscore placeholder.
    ''' </summary>
    Public Property TaxDistrict As String
        Get
            Return m_TaxDistrict
        End Get
        Set(value As String)
            If m_TaxDistrict <> value Then
                m_TaxDistrict = value
                If Not m_Loading Then
                    m_Dirty = True
                End If
            End If
        End Set
    End Property
    ''' <summary>
    ''' Only InsertData sends Status to COMPANY.Status; UpdateData leaves the stored status alone.
    ''' </summary>
    Public Property Status As Long
        Get
            Return m_Status
        End Get
        Set(value As Long)
            If m_Status <> value Then
                m_Status = value
                If Not m_Loading Then
                    m_Dirty = True
                End If
            End If
        End Set
    End Property
    ''' <summary>
    ''' Read-only because InsertData stamps it with Date.Today just before the COMPANY insert.
    ''' Before an insert it holds the default Date value.
    ''' </summary>
    Public ReadOnly Property DateCreated As Date
        Get
            Return m_DateCreated
        End Get
    End Property
    ''' <summary>
    ''' Constant for every instance; no field backs it.
    ''' </summary>
    Public Overrides ReadOnly Property ProductID As OtherProduct
        Get
            Return OtherProduct.CT
        End Get
    End Property
    ''' <summary>
    ''' Unlike the tracked properties, setting the password or the archive path never marks the
    ''' object dirty. The SQL in CheckLicense and GetServiceStatus reads clsClientM.CTPassword, not
    ''' this property.
    ''' </summary>
    Public Property CTPassword As String
        Get
            Return m_CTPassword
        End Get
        Set(value As String)
            m_CTPassword = value
        End Set
    End Property
    ''' <summary>
    ''' DeleteIFAttachments sets this from each attachment folder it processes, and
    ''' DeleteArchivedDocs reads it, so DeleteCTv3Records must call them in that order. After
    ''' several folders the property holds the archive path of the last one.
    ''' </summary>
    Public Property ArchivedDocumentsPath As String
        Get
            Return m_ArchivedDocumentsPath
        End Get
        Set(value As String)
            m_ArchivedDocumentsPath = value
        End Set
    End Property
    Private m_PeriodFrom As Date
    Private m_PeriodTo As Date
    ''' <summary>
    ''' m_Return backs ReturnLength and is compared case-insensitively with "full". Its only writers
    ''' are the setter and InsertData.
    ''' </summary>
    Private m_Return As String
    Private m_DateCreated As Date
    Private m_TaxRef As String
    Private m_TaxDistrict As String
    Private m_Status As Long
    ''' <summary>
    ''' CreateTaxReference rebuilds m_Reference before each insert or update, and the value is bound
    ''' to every REFERENCE column those methods write.
    ''' </summary>
    Private m_Reference As String
    Private m_CTPassword As String
    Private m_ArchivedDocumentsPath As String
    ''' <summary>
    ''' Leaves every field at its default, so CTPassword stays Nothing.
    ''' </summary>
    Public Sub New()

    End Sub
    ''' <summary>
    ''' Stores the password through the property, so m_Dirty is not affected.
    ''' </summary>
    Public Sub New(sCTPassword As String)
        Me.CTPassword = sCTPassword
    End Sub
    ''' <summary>
    ''' Fills the inherited company, address and person fields from the client-store row found by
    ''' pRefNo. Returns True when a row exists and False when GetClientDetailForService returns
    ''' Nothing. Any exception from the store is rethrown, so callers see the exception rather than
    ''' False. InsertData and UpdateData call this first whenever they are given a client-store
    ''' refno.
    ''' </summary>
    Protected Overrides Function GetCMData(ByVal pRefNo As Long) As Boolean
        Dim bAns As Boolean = False
        Dim dr As DataRow = Nothing
        Dim objClientStore As ClientStoreBLL = New ClientStoreBLL()

        Try

            dr = objClientStore.GetClientDetailForService(pRefNo)

            If Not dr Is Nothing Then
                m_Type = GlobalFunctions.NzString(dr("TYPE"), "")
                m_ClientID = GlobalFunctions.NzString(dr("CLIENTID"), "")
                ' A client with no CT GUID gets the sentinel "N/A" rather than an empty string.
                ' InsertData replaces that sentinel with a new GUID, while UpdateData treats it as
                ' a reason to stop.
                m_REPID = GlobalFunctions.NzString(dr("GUIDCT"), "N/A")

                ' The display name depends on the client type, compared in lower case. For
                ' individuals it is Title, Forename and Surname joined by single spaces and
                ' trimmed only at the ends, so Title "Mr", no forename and Surname "Lee" give "Mr
                ' Lee" with two inner spaces.
                Select Case m_Type.ToLower
                    Case "individual"
                        '-------------------------------------------------------------------
                        m_Company.Name = Trim(GlobalFunctions.NzString(dr("Title"), "") & " " & GlobalFunctions.NzString(dr("Forename"), "") & " " & GlobalFunctions.NzString(dr("Surname"), ""))
                        '-------------------------------------------------------------------
                    Case "soletrader", "sole trader"
                        ' Sole traders use the business name when BNAME is non-empty and otherwise
                        ' fall back to the same person-name rule as individuals. Both spellings,
                        ' with and without the space, are accepted.
                        If GlobalFunctions.NzString(dr("BNAME"), "").Equals("") Then
                            m_Company.Name = Trim(GlobalFunctions.NzString(dr("Title"), "") & " " & GlobalFunctions.NzString(dr("Forename"), "") & " " & GlobalFunctions.NzString(dr("Surname"), ""))
                        Else
                            m_Company.Name = dr("BNAME")
                        End If
                    Case Else
                        ' Every other type, companies included, takes the Name column as it is.
                        m_Company.Name = GlobalFunctions.NzString(dr("Name"), "")
                End Select

                ' Address slot 0 comes from the columns prefixed 1 and slot 2 from those prefixed
                ' 3. Only slot 2 is later written to the CT tables, and ParseCTSource fills both
                ' column sets from the same HEAD_CM address.
                m_Address(0).Address1 = GlobalFunctions.NzString(dr("1Address1"), "")
                m_Address(0).Address2 = GlobalFunctions.NzString(dr("1Address2"), "")
                m_Address(0).Address3 = GlobalFunctions.NzString(dr("1Address3"), "")
                m_Address(0).Address4 = GlobalFunctions.NzString(dr("1Address4"), "")
                m_Address(0).Postcode = GlobalFunctions.NzString(dr("1Postcode"), "")

                m_Company.VAT = GlobalFunctions.NzString(dr("VATno"), "")
                m_Company.UTR = GlobalFunctions.NzString(dr("UTR"), "")
                m_Company.RegNo = GlobalFunctions.NzString(dr("RegisteredNo"), "")

                m_Address(2).Address1 = GlobalFunctions.NzString(dr("3Address1"), "")
                m_Address(2).Address2 = GlobalFunctions.NzString(dr("3Address2"), "")
                m_Address(2).Address3 = GlobalFunctions.NzString(dr("3Address3"), "")
                m_Address(2).Address4 = GlobalFunctions.NzString(dr("3Address4"), "")
                m_Address(2).Postcode = GlobalFunctions.NzString(dr("3Postcode"), "")

                m_Person(0).Title = GlobalFunctions.NzString(dr("Title"), "")
                m_Person(0).Forename = GlobalFunctions.NzString(dr("Forename"), "")
                m_Person(0).Surname = GlobalFunctions.NzString(dr("Surname"), "")

                m_Person(0).NINO = GlobalFunctions.NzString(dr("NINO"), "")
                ' Gender maps to two flags. Any value other than male or female, including an
                ' empty one, leaves both flags False.
                Select Case GlobalFunctions.NzString(dr("Gender"), "").ToLower
                    Case "male"
                        m_Person(0).Male = True
                        m_Person(0).Female = False
                    Case "female"
                        m_Person(0).Male = False
                        m_Person(0).Female = True
                    Case Else
                        m_Person(0).Male = False
                        m_Person(0).Female = False
                End Select
                ' A null date of birth becomes Date.MinValue rather than Nothing.
                m_Person(0).DOB = GlobalFunctions.NzDate(dr("DateOfBirth"), Date.MinValue).Value


                m_TaxDistrict = GlobalFunctions.NzString(dr("TaxDistrict"), "")
                ' The tax reference comes from a second store call keyed by the same refno, not
                ' from the row already read.
                m_TaxRef = objClientStore.GetClientTaxRef(pRefNo)
                ' m_OldRepID keeps the raw GUIDCT with an empty default, whereas m_REPID above
                ' defaults to "N/A". The two values therefore differ exactly when the client has
                ' no CT GUID.
                m_OldRepID = GlobalFunctions.NzString(dr("GUIDCT"), "")

                bAns = True
            Else
                bAns = False
            End If
        Catch ex As Exception
            bAns = False
            ' The bare Throw keeps the original stack trace; the bAns assignment above it never
            ' reaches the caller.
            Throw
        End Try

        objClientStore = Nothing

        Return bAns
    End Function
    ''' <summary>
    ''' Creates the CT record in two inserts: a COMPANY row, whose identity becomes m_RefNo, and
    ''' then a matching row in the chosen detail table, linked through PERSONNO. When
    ''' pClientStore_RefNo is positive the client data is loaded first, and a failed load ends the
    ''' method with False before any SQL runs. A failed detail insert deletes the COMPANY row again.
    ''' When the detail table does not exist, the COMPANY row is kept and the method still returns
    ''' False.
    ''' </summary>
    Protected Overrides Function InsertData(Optional ByVal pClientStore_RefNo As Long = 0) As Boolean
        Dim bAns As Boolean = False
        Dim sSQLFieldsPart As New StringBuilder
        Dim sSQLValuesPart As New StringBuilder
        ' The arrays are sized to the placeholders they carry: indexes 0 to 18 for COMPANY and 0
        ' to 11 for the detail table. Adding a column means growing the array and keeping its
        ' index order in step with the appended placeholders.
        Dim myParams1(18) As DbParameter
        Dim myParams2(11) As DbParameter
        Dim lNewRefNo As Long = 0

        Dim bContinue As Boolean = True

        Dim CT600Table As String
        ' Periods starting on or after the fixed cutoff always use the full table, and m_Return is
        ' forced to "full", which also makes the CT600FULL parameter True below. Earlier periods
        ' follow m_Return, which must already hold a value because ToLower is called on it.
        If m_PeriodFrom >= CDate("2015-04-01") Then
            'Force new full returns
            CT600Table = "_600FL_1"
            m_Return = "full"
        Else
            If m_Return.ToLower = "full" Then
                CT600Table = "_600FL_1"
            Else
                CT600Table = "_600ST_1"
            End If
        End If

        ' A positive client-store refno means the record is created from client data, so
        ' m_PartCreate is set and later written to the PartCreate column.
        If pClientStore_RefNo > 0 Then
            bContinue = GetCMData(pClientStore_RefNo)
            If bContinue Then
                m_PartCreate = True
            Else
                bContinue = False
            End If
        End If

        If bContinue Then

            ' Either form of the no-GUID value, "n/a" in any case or empty, gets a freshly
            ' generated GUID. This lets the COMPANY row and later updates be keyed by REPID.
            If m_REPID.ToLower().Equals("n/a") OrElse String.IsNullOrEmpty(m_REPID) Then
                Me.REPID = GlobalFunctions.CreateSafeGUID()
            End If

            m_DateCreated = Date.Today
            ' The reference depends on the UTR and tax district loaded above, so it must be built
            ' after GetCMData and before the parameters are bound.
            m_Reference = CreateTaxReference()

            ' Field names and placeholders are appended to two builders in the same order and
            ' joined at the end, so each column must pair with the next index of myParams1. The
            ' final column closes both lists with a parenthesis instead of a comma.
            Try
                '------------------------------------------------------------------------------------------------------
                sSQLFieldsPart.Append("INSERT INTO [COMPANY] (")
                sSQLValuesPart.Append(" VALUES(")
                '------------------------------------------------------------------------------------------------------
                sSQLFieldsPart.Append("[Company_Name], ")
                sSQLValuesPart.Append("@COMPNAME, ")
                ' An empty or Nothing name is bound as String.Empty, so the column receives an
                ' empty string rather than NULL. The same rule is repeated for every text column
                ' below.
                If String.IsNullOrEmpty(m_Company.Name) Then
                    myParams1(0) = clsClientM.Parameter("@COMPNAME", String.Empty)
                Else
                    myParams1(0) = clsClientM.Parameter("@COMPNAME", m_Company.Name)
                End If
                '------------------------------------------------------------------------------------------------------
                sSQLFieldsPart.Append("[COMPANY_REGNO], ")
                sSQLValuesPart.Append("@REGNO, ")
                If String.IsNullOrEmpty(m_Company.RegNo) Then
                    myParams1(1) = clsClientM.Parameter("@REGNO", String.Empty)
                Else
                    myParams1(1) = clsClientM.Parameter("@REGNO", m_Company.RegNo)
                End If
                '------------------------------------------------------------------------------------------------------
                sSQLFieldsPart.Append("[Add_2], ")
                sSQLValuesPart.Append("@ADR1, ")
                If String.IsNullOrEmpty(m_Address(2).Address1) Then
                    myParams1(2) = clsClientM.Parameter("@ADR1", String.Empty)
                Else
                    myParams1(2) = clsClientM.Parameter("@ADR1", m_Address(2).Address1)
                End If
                '------------------------------------------------------------------------------------------------------
                sSQLFieldsPart.Append("[Add_3], ")
                sSQLValuesPart.Append("@ADR2, ")
                If String.IsNullOrEmpty(m_Address(2).Address2) Then
                    myParams1(3) = clsClientM.Parameter("@ADR2", String.Empty)
                Else
                    myParams1(3) = clsClientM.Parameter("@ADR2", m_Address(2).Address2)
                End If
                '------------------------------------------------------------------------------------------------------
                sSQLFieldsPart.Append("[Add_4], ")
                sSQLValuesPart.Append("@ADR3, ")
                If String.IsNullOrEmpty(m_Address(2).Address3) Then
                    myParams1(4) = clsClientM.Parameter("@ADR3", String.Empty)
                Else
                    myParams1(4) = clsClientM.Parameter("@ADR3", m_Address(2).Address3)
                End If
                '------------------------------------------------------------------------------------------------------
                sSQLFieldsPart.Append("[Add_5], ")
                sSQLValuesPart.Append("@ADR4, ")
                If String.IsNullOrEmpty(m_Address(2).Address4) Then
                    myParams1(5) = clsClientM.Parameter("@ADR4", String.Empty)
                Else
                    myParams1(5) = clsClientM.Parameter("@ADR4", m_Address(2).Address4)
                End If
                '------------------------------------------------------------------------------------------------------
                sSQLFieldsPart.Append("[Postcode], ")
                sSQLValuesPart.Append("@PostCode, ")
                If String.IsNullOrEmpty(m_Address(2).Postcode) Then
                    myParams1(6) = clsClientM.Parameter("@PostCode", String.Empty)
                Else
                    myParams1(6) = clsClientM.Parameter("@PostCode", m_Address(2).Postcode)
                End If
                '------------------------------------------------------------------------------------------------------
                sSQLFieldsPart.Append("[PERIOD_FROM], ")
                sSQLValuesPart.Append("@SDate, ")
                myParams1(7) = clsClientM.Parameter("@SDate", m_PeriodFrom)
                '------------------------------------------------------------------------------------------------------
                sSQLFieldsPart.Append("[PERIOD_TO], ")
                sSQLValuesPart.Append("@EDate, ")
                myParams1(8) = clsClientM.Parameter("@EDate", m_PeriodTo)
                '------------------------------------------------------------------------------------------------------
                sSQLFieldsPart.Append("[YEAR1], ")
                sSQLValuesPart.Append("@Y1, ")
                ' YEAR1 and YEAR2 are the calendar years of the two period ends. A period running
                ' from mid-year to mid-year gives two consecutive years, and a period inside one
                ' year gives the same year twice.
                myParams1(9) = clsClientM.Parameter("@Y1", Year(m_PeriodFrom))
                '------------------------------------------------------------------------------------------------------
                sSQLFieldsPart.Append("[YEAR2], ")
                sSQLValuesPart.Append("@Y2, ")
                myParams1(10) = clsClientM.Parameter("@Y2", Year(m_PeriodTo))
                '------------------------------------------------------------------------------------------------------
                sSQLFieldsPart.Append("[Status], ")
                sSQLValuesPart.Append("@Status, ")
                myParams1(11) = clsClientM.Parameter("@Status", m_Status)
                '------------------------------------------------------------------------------------------------------
                sSQLFieldsPart.Append("[CT600FULL], ")
                sSQLValuesPart.Append("@CT600, ")
                ' Boolean result of the comparison, True only when m_Return is "full" in any case.
                myParams1(12) = clsClientM.Parameter("@CT600", m_Return.ToLower() = "full")
                '------------------------------------------------------------------------------------------------------
                sSQLFieldsPart.Append("[Client_ID], ")
                sSQLValuesPart.Append("@CID, ")
                myParams1(13) = clsClientM.Parameter("@CID", m_ClientID)
                '------------------------------------------------------------------------------------------------------
                sSQLFieldsPart.Append("[DateCreated], ")
                sSQLValuesPart.Append("@DateCreated, ")
                myParams1(14) = clsClientM.Parameter("@DateCreated", m_DateCreated)
                '------------------------------------------------------------------------------------------------------
                sSQLFieldsPart.Append("[PartCreate], ")
                sSQLValuesPart.Append("@PartCreate, ")
                myParams1(15) = clsClientM.Parameter("@PartCreate", m_PartCreate)
                '------------------------------------------------------------------------------------------------------
                sSQLFieldsPart.Append("[Comp_Type], ")
                sSQLValuesPart.Append("@COMPTYPE, ")
                ' The same fixed value 9 is also written to Comp_Type in the detail insert.
                myParams1(16) = clsClientM.Parameter("@COMPTYPE", 9)
                '------------------------------------------------------------------------------------------------------
                sSQLFieldsPart.Append("[REFERENCE], ")
                sSQLValuesPart.Append("@REF, ")
                myParams1(17) = clsClientM.Parameter("@REF", m_Reference)
                '------------------------------------------------------------------------------------------------------
                sSQLFieldsPart.Append("[REPID])")
                sSQLValuesPart.Append("@REPID)")
                myParams1(18) = clsClientM.Parameter("@REPID", m_REPID)
                '------------------------------------------------------------------------------------------------------
                sSQLFieldsPart.Append(sSQLValuesPart.ToString)
                ' ExecuteNonQueryWithReturnIdentity returns the new identity. Only a value above
                ' zero counts as success; anything else returns False without touching the detail
                ' table.
                lNewRefNo = clsClientM.ExecuteNonQueryWithReturnIdentity(clsClientM.CTConnectionString, sSQLFieldsPart.ToString, myParams1)

                If lNewRefNo > 0 Then
                    m_RefNo = lNewRefNo

                    ' The detail insert is skipped when the table is absent from the CT database.
                    ' bAns then stays False while the COMPANY row remains.
                    If clsClientM.TableExists(clsClientM.CTConnectionString, CT600Table) Then
                        ' The same builders are reused for the second statement, so both are
                        ' cleared before appending.
                        Try
                            '------------------------------------------------------------------------------------------------------
                            sSQLFieldsPart.Clear()
                            sSQLValuesPart.Clear()
                            '------------------------------------------------------------------------------------------------------
                            sSQLFieldsPart.AppendFormat("INSERT INTO [{0}] (", CT600Table)
                            sSQLValuesPart.Append(" VALUES(")
                            '------------------------------------------------------------------------------------------------------
                            sSQLFieldsPart.Append("[PERSONNO], ")
                            sSQLValuesPart.Append("@PNO, ")
                            ' PERSONNO carries the new COMPANY refno. This is the key that
                            ' Update600FL, Update600ST and the delete routines later use to find
                            ' the row.
                            myParams2(0) = clsClientM.Parameter("@PNO", m_RefNo)
                            '------------------------------------------------------------------------------------------------------
                            sSQLFieldsPart.Append("[Company_Name], ")
                            sSQLValuesPart.Append("@CompName, ")
                            If String.IsNullOrEmpty(m_Company.Name) Then
                                myParams2(1) = clsClientM.Parameter("@CompName", String.Empty)
                            Else
                                myParams2(1) = clsClientM.Parameter("@CompName", m_Company.Name)
                            End If
                            '------------------------------------------------------------------------------------------------------
                            sSQLFieldsPart.Append("[Company_RegNo], ")
                            sSQLValuesPart.Append("@REGNO, ")
                            If String.IsNullOrEmpty(m_Company.RegNo) Then
                                myParams2(2) = clsClientM.Parameter("@REGNO", String.Empty)
                            Else
                                myParams2(2) = clsClientM.Parameter("@REGNO", m_Company.RegNo)
                            End If
                            '------------------------------------------------------------------------------------------------------
                            sSQLFieldsPart.Append("[Comp_Type], ")
                            sSQLValuesPart.Append("@COMPTYPE, ")
                            myParams2(3) = clsClientM.Parameter("@COMPTYPE", 9)
                            '------------------------------------------------------------------------------------------------------
                            sSQLFieldsPart.Append("[Add_2], ")
                            sSQLValuesPart.Append("@ADR1, ")
                            If String.IsNullOrEmpty(m_Address(2).Address1) Then
                                myParams2(4) = clsClientM.Parameter("@ADR1", String.Empty)
                            Else
                                myParams2(4) = clsClientM.Parameter("@ADR1", m_Address(2).Address1)
                            End If
                            '------------------------------------------------------------------------------------------------------
                            sSQLFieldsPart.Append("[Add_3], ")
                            sSQLValuesPart.Append("@ADR2, ")
                            If String.IsNullOrEmpty(m_Address(2).Address2) Then
                                myParams2(5) = clsClientM.Parameter("@ADR2", String.Empty)
                            Else
                                myParams2(5) = clsClientM.Parameter("@ADR2", m_Address(2).Address2)
                            End If
                            '------------------------------------------------------------------------------------------------------
                            sSQLFieldsPart.Append("[Add_4], ")
                            sSQLValuesPart.Append("@ADR3, ")
                            If String.IsNullOrEmpty(m_Address(2).Address3) Then
                                myParams2(6) = clsClientM.Parameter("@ADR3", String.Empty)
                            Else
                                myParams2(6) = clsClientM.Parameter("@ADR3", m_Address(2).Address3)
                            End If
                            '------------------------------------------------------------------------------------------------------
                            sSQLFieldsPart.Append("[Add_5], ")
                            sSQLValuesPart.Append("@ADR4, ")
                            If String.IsNullOrEmpty(m_Address(2).Address4) Then
                                myParams2(7) = clsClientM.Parameter("@ADR4", String.Empty)
                            Else
                                myParams2(7) = clsClientM.Parameter("@ADR4", m_Address(2).Address4)
                            End If
                            '------------------------------------------------------------------------------------------------------
                            sSQLFieldsPart.Append("[Postcode], ")
                            sSQLValuesPart.Append("@PostCode, ")
                            If String.IsNullOrEmpty(m_Address(2).Postcode) Then
                                myParams2(8) = clsClientM.Parameter("@PostCode", String.Empty)
                            Else
                                myParams2(8) = clsClientM.Parameter("@PostCode", m_Address(2).Postcode)
                            End If
                            '------------------------------------------------------------------------------------------------------
                            sSQLFieldsPart.Append("[PERIOD_FROM], ")
                            sSQLValuesPart.Append("@SDate, ")
                            myParams2(9) = clsClientM.Parameter("@SDate", m_PeriodFrom)
                            '------------------------------------------------------------------------------------------------------
                            sSQLFieldsPart.Append("[PERIOD_TO], ")
                            sSQLValuesPart.Append("@EDate, ")
                            myParams2(10) = clsClientM.Parameter("@EDate", m_PeriodTo)
                            '------------------------------------------------------------------------------------------------------
                            sSQLFieldsPart.Append("[REFERENCE])")
                            sSQLValuesPart.Append("@REF)")
                            myParams2(11) = clsClientM.Parameter("@REF", m_Reference)
                            '------------------------------------------------------------------------------------------------------
                            sSQLFieldsPart.Append(sSQLValuesPart.ToString)
                            lNewRefNo = clsClientM.ExecuteNonQueryWithReturnIdentity(clsClientM.CTConnectionString, sSQLFieldsPart.ToString, myParams2)

                            ' A detail insert that returns no identity is undone by deleting the
                            ' COMPANY row, so the header does not remain without a detail row.
                            If lNewRefNo > 0 Then
                                bAns = True
                            Else
                                bAns = False
                                DeleteCompanyRecord(m_RefNo)
                            End If

                        Catch ex As Exception
                            bAns = False
                            ' Exceptions from the detail insert are swallowed once the COMPANY row
                            ' is deleted, so the caller sees False. An exception raised by
                            ' DeleteCompanyRecord itself escapes to the outer Catch and is
                            ' rethrown.
                            DeleteCompanyRecord(m_RefNo)
                        End Try
                        '------------------------------------------------------------------------------------------------------
                    End If
                Else
                    bAns = False
                End If
            Catch ex As Exception
                bAns = False
                ' Failures in the COMPANY insert are rethrown rather than reported as False.
                Throw
            End Try
        End If

        Return bAns
    End Function
    ''' <summary>
    ''' Only records the refno and reports success; nothing is read from the database.
    ''' </summary>
    Public Overrides Function Load(ByVal pRefNo As Long) As Boolean
        Dim bAns As Boolean = True

        m_RefNo = pRefNo

        Return bAns

    End Function
    ''' <summary>
    ''' Accepts any REPID and returns True without loading anything.
    ''' </summary>
    Public Overrides Function Load(ByVal pREPID As String) As Boolean

        Return True

    End Function
    ''' <summary>
    ''' Rewrites the CT copies of the client's name, registration number, slot-2 address, client ID
    ''' and reference on every COMPANY row for the company, then on the matching _600FL_1 and
    ''' _600ST_1 rows and, when a v3 connection string is set, on Head_CM. With a non-empty
    ''' pOldGUID, the COMPANY rows are found by the old GUID and moved to m_REPID. Errors after the
    ''' client load are swallowed and return False, but an exception from GetCMData propagates
    ''' because it runs outside the Try.
    ''' </summary>
    Protected Overrides Function UpdateData(Optional ByVal pClientStore_RefNo As Long = 0, Optional ByVal pGUID As String = "N/A", Optional ByVal pOldGUID As String = "") As Boolean
        Dim bAns As Boolean = False
        Dim sSQL As New StringBuilder
        Dim myParams(9) As DbParameter
        Dim bContinue As Boolean = True

        If pClientStore_RefNo > 0 Then
            bContinue = GetCMData(pClientStore_RefNo)
            If Not bContinue Then
                bContinue = False
            Else
                ' A client without a CT GUID has no CT rows to update, so the method returns
                ' False.
                If m_REPID = "N/A" Then
                    bContinue = False
                Else
                    pGUID = m_REPID
                End If
            End If
        End If

        If bContinue Then

            '------------------------------------------------------------------------------------------------------
            'LOAD ASSOCIATED CT RECORD
            '------------------------------------------------------------------------------------------------------

            Dim lRefNos() As Long = GetAllCompanyRefNos(m_REPID)

            ' The refnos above are read by the current m_REPID before any UPDATE runs. The
            ' reference is rebuilt from the freshly loaded UTR and tax district.
            m_Reference = CreateTaxReference()

            Try

                '------------------------------------------------------------------------------------------------------
                'UPDATE Companies
                '------------------------------------------------------------------------------------------------------
                If String.IsNullOrEmpty(pOldGUID) Then
                    ' Ten parameters when REPID only selects the rows, eleven when it is also
                    ' rewritten from the old GUID. ReDim discards the earlier array, which is
                    ' still empty at this point.
                    ReDim myParams(9)
                Else
                    ReDim myParams(10)
                End If

                ' Column pairs are appended in the same order as the parameter indexes. The last
                ' SET item has no trailing comma, which is why REFERENCE is appended differently
                ' in the two branches below.
                sSQL.Append("UPDATE [COMPANY] SET ")
                '----------------------------------------------------------------------------------------------------
                sSQL.Append("[Company_Name] = @COMPNAME, ")
                If String.IsNullOrEmpty(m_Company.Name) Then
                    myParams(0) = clsClientM.Parameter("@COMPNAME", String.Empty)
                Else
                    myParams(0) = clsClientM.Parameter("@COMPNAME", m_Company.Name)
                End If
                '----------------------------------------------------------------------------------------------------
                sSQL.Append("[COMPANY_REGNO] = @REGNO, ")
                If String.IsNullOrEmpty(m_Company.RegNo) Then
                    myParams(1) = clsClientM.Parameter("@REGNO", String.Empty)
                Else
                    myParams(1) = clsClientM.Parameter("@REGNO", m_Company.RegNo)
                End If
                '----------------------------------------------------------------------------------------------------
                sSQL.Append("[Add_2] = @ADR1, ")
                If String.IsNullOrEmpty(m_Address(2).Address1) Then
                    myParams(2) = clsClientM.Parameter("@ADR1", String.Empty)
                Else
                    myParams(2) = clsClientM.Parameter("@ADR1", m_Address(2).Address1)
                End If
                '----------------------------------------------------------------------------------------------------
                sSQL.Append("[Add_3] = @ADR2, ")
                If String.IsNullOrEmpty(m_Address(2).Address2) Then
                    myParams(3) = clsClientM.Parameter("@ADR2", String.Empty)
                Else
                    myParams(3) = clsClientM.Parameter("@ADR2", m_Address(2).Address2)
                End If
                '----------------------------------------------------------------------------------------------------
                sSQL.Append("[Add_4] = @ADR3, ")
                If String.IsNullOrEmpty(m_Address(2).Address3) Then
                    myParams(4) = clsClientM.Parameter("@ADR3", String.Empty)
                Else
                    myParams(4) = clsClientM.Parameter("@ADR3", m_Address(2).Address3)
                End If
                '----------------------------------------------------------------------------------------------------
                sSQL.Append("[Add_5] = @ADR4, ")
                If String.IsNullOrEmpty(m_Address(2).Address4) Then
                    myParams(5) = clsClientM.Parameter("@ADR4", String.Empty)
                Else
                    myParams(5) = clsClientM.Parameter("@ADR4", m_Address(2).Address4)
                End If
                '----------------------------------------------------------------------------------------------------
                sSQL.Append("[Postcode] = @PostCode, ")
                If String.IsNullOrEmpty(m_Address(2).Postcode) Then
                    myParams(6) = clsClientM.Parameter("@PostCode", String.Empty)
                Else
                    myParams(6) = clsClientM.Parameter("@PostCode", m_Address(2).Postcode)
                End If
                '----------------------------------------------------------------------------------------------------
                sSQL.Append("[Client_ID] = @CID, ")
                ' An empty client ID is stored as an empty string, matching the other text
                ' columns.
                If String.IsNullOrEmpty(m_ClientID) Then
                    myParams(7) = clsClientM.Parameter("@CID", String.Empty)
                Else
                    myParams(7) = clsClientM.Parameter("@CID", m_ClientID)
                End If
                '----------------------------------------------------------------------------------------------------
                If String.IsNullOrEmpty(pOldGUID) Then
                    ' Without an old GUID, the REPID only selects the rows to change.
                    sSQL.Append("[REFERENCE] = @REF ")
                    myParams(8) = clsClientM.Parameter("@REF", m_Reference)
                    '----------------------------------------------------------------------------------------------------
                    sSQL.Append("WHERE [REPID] = @REPID")
                    myParams(9) = clsClientM.Parameter("@REPID", m_REPID)
                    '----------------------------------------------------------------------------------------------------
                Else
                    ' With an old GUID, the rows still carrying it are selected and their REPID is
                    ' replaced by m_REPID, which moves the whole company to the new GUID in one
                    ' statement.
                    sSQL.Append("[REFERENCE] = @REF, ")
                    myParams(8) = clsClientM.Parameter("@REF", m_Reference)
                    '----------------------------------------------------------------------------------------------------
                    sSQL.Append("[REPID] = @REPID ")
                    myParams(9) = clsClientM.Parameter("@REPID", m_REPID)
                    '----------------------------------------------------------------------------------------------------
                    sSQL.Append("WHERE [REPID] = @OREPID")
                    myParams(10) = clsClientM.Parameter("@OREPID", pOldGUID)
                    '----------------------------------------------------------------------------------------------------
                End If

                '----------------------------------------------------------------------------------------------------
                clsClientM.ExecuteNonQueryWithReturnIdentity(clsClientM.CTConnectionString, sSQL.ToString, myParams)

                'UPDATE Other Company tables underneath
                If Not lRefNos Is Nothing AndAlso lRefNos.Count > 0 Then
                    ' Both the full and the short table are updated for every refno, because a
                    ' COMPANY row created by InsertData has its detail row in only one of them.
                    ' Zero entries, which GetAllCompanyRefNos returns when nothing was found, are
                    ' skipped.
                    For iRef As Long = 0 To lRefNos.Count - 1
                        If lRefNos(iRef) <> 0 Then
                            Update600FL(lRefNos(iRef))
                            Update600ST(lRefNos(iRef))
                        End If
                    Next

                    ' Head_CM exists only in the v3 database. Its update is attempted only when
                    ' that connection string is configured and at least one COMPANY refno was
                    ' found.
                    If Not String.IsNullOrEmpty(clsClientM.CTv3ConnectionString) Then
                        UpdateV3Head_CM(pOldGUID)
                    End If

                End If

                ' True once the COMPANY update has run, even if some of the nested updates
                ' returned False.
                bAns = True

            Catch ex As Exception
                bAns = False
            End Try
        Else
            bAns = False
        End If

        Return bAns
    End Function
    ''' <summary>
    ''' Copies the current name, registration number, slot-2 address and reference onto the _600FL_1
    ''' row whose PERSONNO is pKey. A key with no row changes nothing and still returns True. Only
    ''' an exception returns False, and it is not rethrown.
    ''' </summary>
    Private Function Update600FL(ByVal pKey As Long) As Boolean
        Dim bAns As Boolean = False
        Dim sSQL As New StringBuilder
        Dim myParams(8) As DbParameter

        Try

            '------------------------------------------------------------------------------------------------------
            'UPDATE 600FL
            '------------------------------------------------------------------------------------------------------
            sSQL.Clear()
            '------------------------------------------------------------------------------------------------------
            sSQL.Append("UPDATE [_600FL_1] SET ")
            '------------------------------------------------------------------------------------------------------
            sSQL.Append("[Company_Name] = @CompName, ")
            If String.IsNullOrEmpty(m_Company.Name) Then
                myParams(0) = clsClientM.Parameter("@CompName", String.Empty)
            Else
                myParams(0) = clsClientM.Parameter("@CompName", m_Company.Name)
            End If
            '------------------------------------------------------------------------------------------------------
            sSQL.Append("[Company_RegNo] = @REGNO, ")
            If String.IsNullOrEmpty(m_Company.RegNo) Then
                myParams(1) = clsClientM.Parameter("@REGNO", String.Empty)
            Else
                myParams(1) = clsClientM.Parameter("@REGNO", m_Company.RegNo)
            End If
            '------------------------------------------------------------------------------------------------------
            sSQL.Append("[Add_2] = @ADR1, ")
            If String.IsNullOrEmpty(m_Address(2).Address1) Then
                myParams(2) = clsClientM.Parameter("@ADR1", String.Empty)
            Else
                myParams(2) = clsClientM.Parameter("@ADR1", m_Address(2).Address1)
            End If
            '------------------------------------------------------------------------------------------------------
            sSQL.Append("[Add_3] = @ADR2, ")
            If String.IsNullOrEmpty(m_Address(2).Address2) Then
                myParams(3) = clsClientM.Parameter("@ADR2", String.Empty)
            Else
                myParams(3) = clsClientM.Parameter("@ADR2", m_Address(2).Address2)
            End If
            '------------------------------------------------------------------------------------------------------
            sSQL.Append("[Add_4] = @ADR3, ")
            If String.IsNullOrEmpty(m_Address(2).Address3) Then
                myParams(4) = clsClientM.Parameter("@ADR3", String.Empty)
            Else
                myParams(4) = clsClientM.Parameter("@ADR3", m_Address(2).Address3)
            End If
            '------------------------------------------------------------------------------------------------------
            sSQL.Append("[Add_5] = @ADR4, ")
            If String.IsNullOrEmpty(m_Address(2).Address4) Then
                myParams(5) = clsClientM.Parameter("@ADR4", String.Empty)
            Else
                myParams(5) = clsClientM.Parameter("@ADR4", m_Address(2).Address4)
            End If
            '------------------------------------------------------------------------------------------------------
            sSQL.Append("[Postcode] = @PostCode, ")
            If String.IsNullOrEmpty(m_Address(2).Postcode) Then
                myParams(6) = clsClientM.Parameter("@PostCode", String.Empty)
            Else
                myParams(6) = clsClientM.Parameter("@PostCode", m_Address(2).Postcode)
            End If
            '------------------------------------------------------------------------------------------------------
            sSQL.Append("[REFERENCE] = @REF ")
            myParams(7) = clsClientM.Parameter("@REF", m_Reference)
            '------------------------------------------------------------------------------------------------------
            sSQL.Append("WHERE [PERSONNO] = @REFNO")
            myParams(8) = clsClientM.Parameter("@REFNO", pKey)
            '------------------------------------------------------------------------------------------------------
            clsClientM.ExecuteNonQueryWithReturnIdentity(clsClientM.CTConnectionString, sSQL.ToString, myParams)

            bAns = True
        Catch ex As Exception
            bAns = False
        End Try


        Return bAns
    End Function
    ''' <summary>
    ''' Same update as Update600FL, applied to _600ST_1. UpdateData calls both for each refno.
    ''' </summary>
    Private Function Update600ST(ByVal pKey As Long) As Boolean
        Dim bAns As Boolean = False
        Dim sSQL As New StringBuilder
        Dim myParams(8) As DbParameter

        Try
            '------------------------------------------------------------------------------------------------------
            'UPDATE 600ST
            '------------------------------------------------------------------------------------------------------
            sSQL.Clear()
            sSQL.Append("UPDATE [_600ST_1] SET ")
            '----------------------------------------------------------------------------------------------------
            sSQL.Append("[Company_Name] = @CompName, ")
            If String.IsNullOrEmpty(m_Company.Name) Then
                myParams(0) = clsClientM.Parameter("@CompName", String.Empty)
            Else
                myParams(0) = clsClientM.Parameter("@CompName", m_Company.Name)
            End If
            '----------------------------------------------------------------------------------------------------
            sSQL.Append("[Company_RegNo] = @REGNO, ")
            If String.IsNullOrEmpty(m_Company.RegNo) Then
                myParams(1) = clsClientM.Parameter("@REGNO", String.Empty)
            Else
                myParams(1) = clsClientM.Parameter("@REGNO", m_Company.RegNo)
            End If
            '----------------------------------------------------------------------------------------------------
            sSQL.Append("[Add_2] = @ADR1, ")
            If String.IsNullOrEmpty(m_Address(2).Address1) Then
                myParams(2) = clsClientM.Parameter("@ADR1", String.Empty)
            Else
                myParams(2) = clsClientM.Parameter("@ADR1", m_Address(2).Address1)
            End If
            '----------------------------------------------------------------------------------------------------
            sSQL.Append("[Add_3] = @ADR2, ")
            If String.IsNullOrEmpty(m_Address(2).Address2) Then
                myParams(3) = clsClientM.Parameter("@ADR2", String.Empty)
            Else
                myParams(3) = clsClientM.Parameter("@ADR2", m_Address(2).Address2)
            End If
            '----------------------------------------------------------------------------------------------------
            sSQL.Append("[Add_4] = @ADR3, ")
            If String.IsNullOrEmpty(m_Address(2).Address3) Then
                myParams(4) = clsClientM.Parameter("@ADR3", String.Empty)
            Else
                myParams(4) = clsClientM.Parameter("@ADR3", m_Address(2).Address3)
            End If
            '----------------------------------------------------------------------------------------------------
            sSQL.Append("[Add_5] = @ADR4, ")
            If String.IsNullOrEmpty(m_Address(2).Address4) Then
                myParams(5) = clsClientM.Parameter("@ADR4", String.Empty)
            Else
                myParams(5) = clsClientM.Parameter("@ADR4", m_Address(2).Address4)
            End If
            '----------------------------------------------------------------------------------------------------
            sSQL.Append("[Postcode] = @PostCode, ")
            If String.IsNullOrEmpty(m_Address(2).Postcode) Then
                myParams(6) = clsClientM.Parameter("@PostCode", String.Empty)
            Else
                myParams(6) = clsClientM.Parameter("@PostCode", m_Address(2).Postcode)
            End If
            '----------------------------------------------------------------------------------------------------
            sSQL.Append("[REFERENCE] = @REF ")
            myParams(7) = clsClientM.Parameter("@REF", m_Reference)
            '----------------------------------------------------------------------------------------------------
            sSQL.Append("WHERE [PERSONNO] = @REFNO")
            myParams(8) = clsClientM.Parameter("@REFNO", pKey)
            '----------------------------------------------------------------------------------------------------
            clsClientM.ExecuteNonQueryWithReturnIdentity(clsClientM.CTConnectionString, sSQL.ToString, myParams)

            bAns = True
        Catch ex As Exception
            bAns = False
        End Try

        Return bAns
    End Function
    ''' <summary>
    ''' Same column set, PERSONNO key and error handling as Update600FL, applied to the table named
    ''' in the UPDATE statement.
    ''' </summary>
    Private Function Update6002015(ByVal pKey As Long) As Boolean
        Dim bAns As Boolean = False
        Dim sSQL As New StringBuilder
        Dim myParams(8) As DbParameter

        Try
            '------------------------------------------------------------------------------------------------------
            'UPDATE _600_1_2015
            '------------------------------------------------------------------------------------------------------
            sSQL.Clear()
            sSQL.Append("UPDATE [_600_1_2015] SET ")
            '----------------------------------------------------------------------------------------------------
            sSQL.Append("[Company_Name] = @CompName, ")
            If String.IsNullOrEmpty(m_Company.Name) Then
                myParams(0) = clsClientM.Parameter("@CompName", String.Empty)
            Else
                myParams(0) = clsClientM.Parameter("@CompName", m_Company.Name)
            End If
            '----------------------------------------------------------------------------------------------------
            sSQL.Append("[Company_RegNo] = @REGNO, ")
            If String.IsNullOrEmpty(m_Company.RegNo) Then
                myParams(1) = clsClientM.Parameter("@REGNO", String.Empty)
            Else
                myParams(1) = clsClientM.Parameter("@REGNO", m_Company.RegNo)
            End If
            '----------------------------------------------------------------------------------------------------
            sSQL.Append("[Add_2] = @ADR1, ")
            If String.IsNullOrEmpty(m_Address(2).Address1) Then
                myParams(2) = clsClientM.Parameter("@ADR1", String.Empty)
            Else
                myParams(2) = clsClientM.Parameter("@ADR1", m_Address(2).Address1)
            End If
            '----------------------------------------------------------------------------------------------------
            sSQL.Append("[Add_3] = @ADR2, ")
            If String.IsNullOrEmpty(m_Address(2).Address2) Then
                myParams(3) = clsClientM.Parameter("@ADR2", String.Empty)
            Else
                myParams(3) = clsClientM.Parameter("@ADR2", m_Address(2).Address2)
            End If
            '----------------------------------------------------------------------------------------------------
            sSQL.Append("[Add_4] = @ADR3, ")
            If String.IsNullOrEmpty(m_Address(2).Address3) Then
                myParams(4) = clsClientM.Parameter("@ADR3", String.Empty)
            Else
                myParams(4) = clsClientM.Parameter("@ADR3", m_Address(2).Address3)
            End If
            '----------------------------------------------------------------------------------------------------
            sSQL.Append("[Add_5] = @ADR4, ")
            If String.IsNullOrEmpty(m_Address(2).Address4) Then
                myParams(5) = clsClientM.Parameter("@ADR4", String.Empty)
            Else
                myParams(5) = clsClientM.Parameter("@ADR4", m_Address(2).Address4)
            End If
            '----------------------------------------------------------------------------------------------------
            sSQL.Append("[Postcode] = @PostCode, ")
            If String.IsNullOrEmpty(m_Address(2).Postcode) Then
                myParams(6) = clsClientM.Parameter("@PostCode", String.Empty)
            Else
                myParams(6) = clsClientM.Parameter("@PostCode", m_Address(2).Postcode)
            End If
            '----------------------------------------------------------------------------------------------------
            sSQL.Append("[REFERENCE] = @REF ")
            myParams(7) = clsClientM.Parameter("@REF", m_Reference)
            '----------------------------------------------------------------------------------------------------
            sSQL.Append("WHERE [PERSONNO] = @REFNO")
            myParams(8) = clsClientM.Parameter("@REFNO", pKey)
            '----------------------------------------------------------------------------------------------------
            clsClientM.ExecuteNonQueryWithReturnIdentity(clsClientM.CTConnectionString, sSQL.ToString, myParams)

            bAns = True
        Catch ex As Exception
            bAns = False
        End Try

        Return bAns
    End Function
    ''' <summary>
    ''' Returns the RefNo of every COMPANY row carrying pGUID. The array starts with one element, so
    ''' an empty result comes back as a single 0 rather than an empty array, and callers skip zero
    ''' entries. Database errors are rethrown.
    ''' </summary>
    Private Function GetAllCompanyRefNos(ByVal pGUID As String) As Long()
        Dim sSQL As String = "SELECT [Company].RefNo FROM [COMPANY] WHERE [Company].[RepID] = @RepID"
        Dim dt As DataTable
        Dim myParams(0) As DbParameter

        Dim myDB As LanviriaDatabase = LanviriaDatabase.CT

        Try
            Dim myArray(0) As Long

            myParams(0) = clsClientM.Parameter("@RepID", pGUID)

            dt = clsClientM.ExecuteTable2(clsClientM.CTConnectionString, sSQL, myDB, myParams)

            If Not dt Is Nothing AndAlso dt.Rows.Count > 0 Then
                ReDim myArray(dt.Rows.Count - 1)

                For lRowNumber As Long = 0 To dt.Rows.Count - 1
                    ' A null RefNo becomes 0, which the caller also skips.
                    myArray(lRowNumber) = GlobalFunctions.NzLong(dt(lRowNumber)("RefNo"), 0)
                Next
            End If

            Return myArray

        Catch ex As Exception
            Throw
        End Try

    End Function
    ''' <summary>
    ''' Deletes one COMPANY row by refno. The Long is formatted straight into the SQL, so only
    ''' digits reach the statement. Errors are rethrown, so the cleanup in InsertData can still
    ''' raise.
    ''' </summary>
    Private Function DeleteCompanyRecord(ByVal pRefNo As Long) As Boolean
        Dim bAns As Boolean = True
        Dim sSQL As String = String.Format("DELETE FROM COMPANY WHERE RefNo = {0}", pRefNo)

        Try
            clsClientM.ExecuteNonQueryWithReturnIdentity(clsClientM.CTConnectionString, sSQL, Nothing)
        Catch ex As Exception
            bAns = False
            Throw
        End Try

        Return bAns

    End Function
    ''' <summary>
    ''' Classifies a client type string: empty gives 0, individual and both sole-trader spellings
    ''' give 1, and anything else gives 2. For example, "Sole Trader" lower-cases to "sole trader"
    ''' and returns 1, while "Limited" returns 2.
    ''' </summary>
    Private Function AccType(ByVal Type As String) As Long
        Dim iBS As Long = 0
        Dim sType As String

        sType = Type.ToLower
        Select Case sType
            Case ""
                iBS = 0
            Case "individual", "soletrader", "sole trader"
                iBS = 1
            Case Else
                iBS = 2
        End Select
        Return iBS
    End Function
    ''' <summary>
    ''' Decides whether one more CT client may be created under the module licence, returning True
    ''' when it may. clsClientM.IsModuleRegistered supplies the limit and a tax-year end, and the
    ''' window runs from one year before that end up to it. A registered module first checks whether
    ''' pGUID already has a record in the window, which allows the change outright; otherwise it
    ''' counts the REPIDs created in the window against the limit and sets pRemaining. An
    ''' unregistered module always returns False.
    ''' </summary>
    Public Overrides Function CheckLicense(ByRef pRemaining As Long, ByRef pRegistered As Boolean, Optional ByRef pGUID As String = "", Optional pIsCharity As Boolean = False) As Boolean
        'Routine to determine if supplied client refrence number is a new client or
        'an existing client, based on registration status for the year specified by users ltod
        '

        Dim iLimit As Long = 0
        Dim ds As DataTable
        Dim bMakeChange As Boolean = False
        Dim sSQL As New StringBuilder
        Dim myParams(2) As DbParameter
        Dim myParams2() As DbParameter
        Dim sTaxYearEnd As String = String.Empty
        Dim sTaxYearFrom As String = String.Empty
        ' GetSetting reads the saved taxData folder for the CT program. An empty result makes
        ' Path.Combine yield the bare file name.
        Dim sTaxDataFolder As String = GetSetting("CT", "Paths", "taxData", String.Empty)
        Dim myDB As LanviriaDatabase

        iLimit = clsClientM.IsModuleRegistered(Me, sTaxYearEnd)

        If sTaxYearEnd <> "" Then
            ' The window start is exactly one year before the year end. When the year end comes
            ' back empty, the start stays empty and the CDate calls below throw for a registered
            ' module.
            sTaxYearFrom = CStr(DateAdd("yyyy", -1, CDate(sTaxYearEnd)))
        End If

        If iLimit <> 0 Then
            pRegistered = True

            ' If the given GUID already has a record inside the window, that client is already
            ' counted, so the change is allowed without using another slot.
            If Not String.IsNullOrEmpty(pGUID) Then
                If String.IsNullOrEmpty(clsClientM.CTv3ConnectionString) Then
                    myDB = LanviriaDatabase.CT
                    sSQL.Append("SELECT REPID FROM [company] ")
                    ' Rows that point to a partner through Split_YearRef are excluded, so each
                    ' split pair is counted once.
                    sSQL.Append("WHERE ([Split_YearRef] Is Null OR [Split_YearRef] = '') ")
                    ' BETWEEN is inclusive at both ends, matching the >= and <= used in the v3
                    ' branch.
                    sSQL.Append("AND (DateCreated BETWEEN @SD AND @ED) ")
                    myParams(0) = clsClientM.Parameter("@SD", CDate(sTaxYearFrom))
                    myParams(1) = clsClientM.Parameter("@ED", CDate(sTaxYearEnd))
                    sSQL.Append("AND REPID = @GUID")
                    myParams(2) = clsClientM.Parameter("@GUID", pGUID)

                    ds = clsClientM.ExecuteTable2(clsClientM.CTConnectionString, sSQL.ToString, myDB, myParams)
                Else
                    ' The v3 check looks only at HEAD_SERVICE, not at the COMPANY table.
                    myDB = LanviriaDatabase.CTV3
                    sSQL.Append("SELECT [SERVICE_REPID] AS REPID FROM [HEAD_SERVICE] ")
                    sSQL.Append("WHERE ")
                    sSQL.Append("(DateCreated >= @SD AND DateCreated <= @ED)")
                    sSQL.Append(" AND [SERVICE_REPID] = @GUID")

                    myParams(0) = clsClientM.Parameter("@SD", CDate(sTaxYearFrom))
                    myParams(1) = clsClientM.Parameter("@ED", CDate(sTaxYearEnd))
                    myParams(2) = clsClientM.Parameter("@GUID", pGUID)

                    ds = clsClientM.ExecuteTable2(clsClientM.CTv3ConnectionString, sSQL.ToString, myDB, myParams)
                End If

                ' Any returned row means the client already occupies a slot in this window.
                If Not ds Is Nothing Then
                    If ds.Rows.Count > 0 Then
                        bMakeChange = True
                    End If
                    ds = Nothing
                End If
            End If

            ' Without a GUID match, every REPID in the window is counted.
            If Not bMakeChange Then

                sSQL.Clear()

                '-------------------------------------------------------------------------------------------
                'Clients registered with new CT user guide? read from mdb
                '-------------------------------------------------------------------------------------------
                If String.IsNullOrEmpty(clsClientM.CTv3ConnectionString) Then
                    ReDim myParams2(1)
                    myDB = LanviriaDatabase.CT
                    sSQL.Append("SELECT DISTINCT REPID FROM [company] ")
                    sSQL.Append("WHERE ([Split_YearRef] Is Null OR [Split_YearRef] = '') ")
                    sSQL.Append("AND (DateCreated BETWEEN @SD AND @ED)")
                    myParams2(0) = clsClientM.Parameter("@SD", CDate(sTaxYearFrom))
                    myParams2(1) = clsClientM.Parameter("@ED", CDate(sTaxYearEnd))

                    ds = clsClientM.ExecuteTable2(clsClientM.CTConnectionString, sSQL.ToString, myDB, myParams2)
                Else
                    myDB = LanviriaDatabase.CTV3
                    ReDim myParams2(3)
                    sSQL.Append("SELECT DISTINCT [REPID] FROM ")
                    '-------------------------------------------------------------------------------------------
                    sSQL.Append("[Ms Access;DATABASE=")
                    sSQL.Append(Path.Combine(sTaxDataFolder, "pscorporation.mdb"))
                    sSQL.Append(";PWD=" & clsClientM.CTPassword & "].[company]")
                    '-------------------------------------------------------------------------------------------
                    sSQL.Append("WHERE ([Split_YearRef] Is Null OR [Split_YearRef] = '') ")
                    sSQL.Append("AND (DateCreated BETWEEN @SD AND @ED)")

                    ' UNION ALL keeps duplicates across the two halves, so a REPID present in both
                    ' the file and HEAD_SERVICE counts twice; DISTINCT applies only within each
                    ' half.
                    sSQL.Append(" UNION ALL ")

                    'Read from SQL
                    sSQL.Append("SELECT DISTINCT [SERVICE_REPID] AS REPID FROM HEAD_SERVICE ")
                    sSQL.Append("WHERE (DateCreated BETWEEN @SD2 AND @ED2)")

                    ' The second half uses its own @SD2 and @ED2 names, so four parameters are
                    ' bound even though both pairs carry the same dates.
                    myParams2(0) = clsClientM.Parameter("@SD", CDate(sTaxYearFrom))
                    myParams2(1) = clsClientM.Parameter("@ED", CDate(sTaxYearEnd))
                    myParams2(2) = clsClientM.Parameter("@SD2", CDate(sTaxYearFrom))
                    myParams2(3) = clsClientM.Parameter("@ED2", CDate(sTaxYearEnd))

                    Dim sql As String = sSQL.ToString

                    ds = clsClientM.ExecuteTable2(clsClientM.CTv3ConnectionString, sql, myDB, myParams2)

                End If

                ' A positive limit is compared with the counted rows. With a limit of 25 and 20
                ' rows the change is allowed and pRemaining becomes 5; with 25 or more rows it is
                ' refused and pRemaining is 0.
                If iLimit > 0 Then
                    If ds.Rows.Count >= iLimit Then
                        bMakeChange = False
                        pRemaining = 0
                    Else
                        bMakeChange = True
                        pRemaining = iLimit - ds.Rows.Count
                    End If
                Else
                    ' A negative limit refuses as soon as any client exists in the window and also
                    ' reports the module as unregistered. With no rows, bMakeChange stays False
                    ' and pRemaining is left unchanged.
                    If ds.Rows.Count >= 1 Then
                        bMakeChange = False
                        pRegistered = False
                        pRemaining = 0
                    End If
                End If

                ds = Nothing

            End If

        Else
            ' Unregistered: every non-split REPID ever created is counted, with no date window.
            ' pRemaining drops to 0 when any exists and is otherwise left as the caller passed it.
            pRegistered = False

            If String.IsNullOrEmpty(clsClientM.CTv3ConnectionString) Then
                myDB = LanviriaDatabase.CT
                sSQL.Append("SELECT DISTINCT REPID FROM [company] ")
                sSQL.Append("WHERE ([Split_YearRef] Is Null OR [Split_YearRef] = '')")
                ds = clsClientM.ExecuteTable2(clsClientM.CTConnectionString, sSQL.ToString, myDB, Nothing)
            Else
                myDB = LanviriaDatabase.CTV3
                sSQL.Append("SELECT DISTINCT REPID FROM ")
                sSQL.Append("[Ms Access;DATABASE=" & Path.Combine(sTaxDataFolder, "pscorporation.mdb"))
                sSQL.Append(";PWD=" & clsClientM.CTPassword & "].[company] ")
                sSQL.Append("WHERE ([Split_YearRef] Is Null OR [Split_YearRef] = '')")
                sSQL.Append(" UNION ALL ")
                'Read from SQL
                sSQL.Append("SELECT DISTINCT [SERVICE_REPID] AS REPID FROM HEAD_SERVICE ")
                ds = clsClientM.ExecuteTable2(clsClientM.CTv3ConnectionString, sSQL.ToString, myDB, Nothing)
            End If

            If ds.Rows.Count >= 1 Then
                pRemaining = 0
            End If
            ds = Nothing
        End If

        Return bMakeChange
    End Function
    ''' <summary>
    ''' Returns one row per CT period for pRepID, holding its status and a Period text made of the
    ''' two dates joined by a dash. The v3 form unions the company table in pscorporation.mdb with
    ''' HEAD_SERVICE, so a client present in both yields rows from each. When
    ''' clsClientM.CTConnectionString is empty nothing is queried and Nothing is returned.
    ''' </summary>
    Public Overrides Function GetServiceStatus(pRepID As String) As System.Data.DataTable
        Dim myParams() As DbParameter
        Dim sSQL As String = String.Empty
        Dim dt As DataTable = Nothing
        Dim sTaxDataFolder As String = ""

        sTaxDataFolder = GetSetting("CT", "Paths", "taxData", String.Empty)

        Try
            If Not String.IsNullOrEmpty(clsClientM.CTConnectionString) Then
                Dim myDB As LanviriaDatabase
                If String.IsNullOrEmpty(clsClientM.CTv3ConnectionString) Then
                    myDB = LanviriaDatabase.CT
                    ReDim myParams(0)
                    myParams(0) = clsClientM.Parameter("@RepID", pRepID)
                    ' In the CT database, status and period come from COMPANY alone.
                    sSQL = "SELECT STATUS, ([Period_From] & '-' & [Period_To]) AS [Period] FROM COMPANY WHERE RepID = @RepID"
                    dt = clsClientM.ExecuteTable2(clsClientM.CTConnectionString, sSQL, myDB, myParams)
                Else

                    myDB = LanviriaDatabase.CTV3
                    ReDim myParams(1)
                    myParams(0) = clsClientM.Parameter("@RepID", pRepID)
                    ' The same GUID is bound twice under different names because each half of the
                    ' union has its own placeholder.
                    myParams(1) = clsClientM.Parameter("@RepID2", pRepID)

                    sSQL = "SELECT STATUS, ([Period_From] & '-' & [Period_To]) AS [Period] FROM "
                    'Then Mdb
                    sSQL = sSQL & "[Ms Access;DATABASE=" & Path.Combine(sTaxDataFolder, "pscorporation.mdb")
                    sSQL = sSQL & ";PWD=" & clsClientM.CTPassword & "].[company] "
                    sSQL += "WHERE [RepID] = @RepID"

                    sSQL += " UNION ALL "

                    'Then SQL
                    sSQL = sSQL & "SELECT [status], ([AP_FROM] & '-' & [AP_TO]) AS [Period] FROM "
                    ' The HEAD_SERVICE half builds its period from AP_FROM and AP_TO under the
                    ' same Period alias, so both halves share one column layout.
                    sSQL = sSQL & "HEAD_SERVICE "
                    sSQL = sSQL & "WHERE [Service_RepID] = @RepID2"

                    dt = clsClientM.ExecuteTable2(clsClientM.CTv3ConnectionString, sSQL, myDB, myParams)

                End If

            End If
        Catch ex As Exception
            Throw
        End Try

        Return dt
    End Function
    ''' <summary>
    ''' Starts the CT executable found under the Exe path setting and returns True whenever that
    ''' file exists. The argument is a dash and the user code, followed by "!" and the REPID when
    ''' one is given, so user code U1 with REPID G gives " -U1!G". A missing file returns False
    ''' without an exception; a failure to start the process is rethrown.
    ''' </summary>
    Public Overrides Function Launch(ByVal RepID As String) As Boolean
        Dim sKTMProgram As String = "CT"
        Dim sEXE As String = "CorporationTax.exe"
        Dim sPath As String
        Dim bRetVal As Boolean = False

        Try
            sPath = clsClientM.sCatPath(GetSetting(sKTMProgram, "Paths", "Exe", ""), sEXE)
            If My.Computer.FileSystem.FileExists(sPath) Then
                bRetVal = True
                ' Both "N/A" and an empty value mean there is no CT record, so the program is
                ' opened without a client.
                If RepID <> "N/A" And RepID <> "" Then
                    Process.Start(sPath, " -" & ClsUser.sUserCode & "!" & RepID)
                Else
                    Process.Start(sPath, " -" & ClsUser.sUserCode)
                End If
            End If
        Catch ex As Exception
            bRetVal = False
            Throw
        End Try

        Return bRetVal

    End Function
    ''' <summary>
    ''' Builds the REFERENCE value as the tax district followed by the UTR, skipping either part
    ''' when it is empty or still its all-underscore placeholder. For district "123" and UTR
    ''' "1234567890" the result is "1231234567890"; with the UTR placeholder and district "123" it
    ''' is just "123". The UTR is split at five characters and rejoined unchanged, so a UTR shorter
    ''' than five characters makes Substring throw.
    ''' </summary>
    Private Function CreateTaxReference() As String
        Dim sRef As String = String.Empty
        Dim sRef1 As String = String.Empty
        Dim sRef2 As String = String.Empty
        Dim sDistrict As String = String.Empty

        If Not m_Company.UTR.Equals("__________") AndAlso Not String.IsNullOrEmpty(m_Company.UTR) Then
            sRef1 = m_Company.UTR.Substring(0, 5)
            sRef2 = m_Company.UTR.Substring(5)
        End If

        If Not m_TaxDistrict.Equals("___") AndAlso Not String.IsNullOrEmpty(m_TaxDistrict) Then
            sDistrict = m_TaxDistrict
        End If

        sRef = sDistrict & sRef1 & sRef2

        Return sRef
    End Function
    ''' <summary>
    ''' Mirrors the COMPANY update onto Head_CM in the v3 database, keyed by m_REPID, or by pOldGUID
    ''' when one is given. In the old-GUID case, Update_V3RepID first moves the five related v3
    ''' tables to m_REPID, and the Head_CM update runs only if all of them succeed. The method
    ''' returns True whenever no exception occurs, including when the Head_CM update was skipped.
    ''' </summary>
    Private Function UpdateV3Head_CM(Optional ByVal pOldGUID As String = "") As Boolean
        Dim bAns As Boolean = False
        Dim sSQL As New StringBuilder
        Dim myParams() As DbParameter

        Try

            ' Ten parameters for a plain update, eleven when REPID is rewritten as well.
            If String.IsNullOrEmpty(pOldGUID) Then
                ReDim myParams(9)
            Else
                ReDim myParams(10)
            End If

            '------------------------------------------------------------------------------------------------------
            'SQLSERVER
            '------------------------------------------------------------------------------------------------------
            sSQL.Clear()
            sSQL.Append("UPDATE [Head_CM] SET ")

            sSQL.Append("[Company_Name] = @CompName, ")
            If String.IsNullOrEmpty(m_Company.Name) Then
                myParams(0) = clsClientM.Parameter("@CompName", String.Empty)
            Else
                myParams(0) = clsClientM.Parameter("@CompName", m_Company.Name)
            End If


            sSQL.Append("[Company_RegNo] = @REGNO, ")
            If String.IsNullOrEmpty(m_Company.RegNo) Then
                myParams(1) = clsClientM.Parameter("@REGNO", String.Empty)
            Else
                myParams(1) = clsClientM.Parameter("@REGNO", m_Company.RegNo)
            End If


            sSQL.Append("[Add_2] = @ADR1, ")
            If String.IsNullOrEmpty(m_Address(2).Address1) Then
                myParams(2) = clsClientM.Parameter("@ADR1", String.Empty)
            Else
                myParams(2) = clsClientM.Parameter("@ADR1", m_Address(2).Address1)
            End If


            sSQL.Append("[Add_3] = @ADR2, ")
            If String.IsNullOrEmpty(m_Address(2).Address2) Then
                myParams(3) = clsClientM.Parameter("@ADR2", String.Empty)
            Else
                myParams(3) = clsClientM.Parameter("@ADR2", m_Address(2).Address2)
            End If

            sSQL.Append("[Add_4] = @ADR3, ")
            If String.IsNullOrEmpty(m_Address(2).Address3) Then
                myParams(4) = clsClientM.Parameter("@ADR3", String.Empty)
            Else
                myParams(4) = clsClientM.Parameter("@ADR3", m_Address(2).Address3)
            End If

            sSQL.Append("[Add_5] = @ADR4, ")
            If String.IsNullOrEmpty(m_Address(2).Address4) Then
                myParams(5) = clsClientM.Parameter("@ADR4", String.Empty)
            Else
                myParams(5) = clsClientM.Parameter("@ADR4", m_Address(2).Address4)
            End If

            sSQL.Append("[Postcode] = @PostCode, ")
            If String.IsNullOrEmpty(m_Address(2).Postcode) Then
                myParams(6) = clsClientM.Parameter("@PostCode", String.Empty)
            Else
                myParams(6) = clsClientM.Parameter("@PostCode", m_Address(2).Postcode)
            End If

            sSQL.Append("[Client_ID] = @ClientID, ")
            If String.IsNullOrEmpty(m_ClientID) Then
                myParams(7) = clsClientM.Parameter("@ClientID", String.Empty)
            Else
                myParams(7) = clsClientM.Parameter("@ClientID", m_ClientID)
            End If

            If String.IsNullOrEmpty(pOldGUID) Then
                sSQL.Append("[REFERENCE] = @REF ")
                myParams(8) = clsClientM.Parameter("@REF", m_Reference)
                '----------------------------------------------------------------------------------------------------
                sSQL.Append("WHERE [REPID] = @REPID")
                myParams(9) = clsClientM.Parameter("@REPID", m_REPID)
                '----------------------------------------------------------------------------------------------------
                bAns = True
            Else
                sSQL.Append("[REFERENCE] = @REF, ")
                myParams(8) = clsClientM.Parameter("@REF", m_Reference)
                '----------------------------------------------------------------------------------------------------
                sSQL.Append("[REPID] = @REPID ")
                myParams(9) = clsClientM.Parameter("@REPID", m_REPID)
                '----------------------------------------------------------------------------------------------------
                sSQL.Append("WHERE [REPID] = @OREPID")
                myParams(10) = clsClientM.Parameter("@OREPID", pOldGUID)
                '----------------------------------------------------------------------------------------------------
                bAns = Update_V3RepID(pOldGUID)
            End If

            ' bAns acts as the gate here: it is True in the plain case, or holds the outcome of
            ' the REPID moves in the old-GUID case.
            If bAns Then
                clsClientM.ExecuteNonQueryWithReturnIdentity(clsClientM.CTv3ConnectionString, sSQL.ToString, myParams)
            End If


            bAns = True


        Catch ex As Exception
            bAns = False
        End Try

        Return bAns
    End Function
    ''' <summary>
    ''' Moves pOldGUID to m_REPID in Head_Period, Head_Service, IF_History, RDE_RDBREAKDOWN and
    ''' RDE_TP, in that order, stopping at the first table that fails. Tables after a failure keep
    ''' the old GUID. Returns True only when all five succeed.
    ''' </summary>
    Private Function Update_V3RepID(ByVal pOldGUID As String) As Boolean
        Dim bAns As Boolean = False
        Try
            '--------------------------------------------------------------------------------------------------------
            bAns = UpdateRepIDV3("Head_Period", "RepID", pOldGUID)
            '--------------------------------------------------------------------------------------------------------
            If bAns Then
                bAns = UpdateRepIDV3("Head_Service", "Service_RepID", pOldGUID)
            End If
            '--------------------------------------------------------------------------------------------------------
            If bAns Then
                bAns = UpdateRepIDV3("IF_History", "RepID", pOldGUID)
            End If
            '--------------------------------------------------------------------------------------------------------
            If bAns Then
                bAns = UpdateRepIDV3("RDE_RDBREAKDOWN", "RepID", pOldGUID)
            End If
            '--------------------------------------------------------------------------------------------------------
            If bAns Then
                bAns = UpdateRepIDV3("RDE_TP", "RepID", pOldGUID)
            End If
            '--------------------------------------------------------------------------------------------------------
        Catch ex As Exception
            bAns = False
        End Try
        Return bAns
    End Function
    ''' <summary>
    ''' Runs one UPDATE that replaces pOldGUID with m_REPID in FieldName of TableName. The table and
    ''' field names are placed in brackets in the SQL text and only the GUID values are parameters,
    ''' so callers pass literal names. Returns False on any exception without rethrowing.
    ''' </summary>
    Private Function UpdateRepIDV3(ByVal TableName As String, ByVal FieldName As String, ByVal pOldGUID As String) As Boolean
        Dim bAns As Boolean = False
        Dim sSQL As New StringBuilder
        Dim myParams(1) As DbParameter

        '--------------------------------------------------------------------------------------------------------

        Try
            '--------------------------------------------------------------------------------------------------------
            sSQL.Clear()
            sSQL.AppendFormat("UPDATE [{0}] SET ", TableName)

            sSQL.AppendFormat("[{0}] = @REPID ", FieldName)
            myParams(0) = clsClientM.Parameter("@REPID", m_REPID)

            sSQL.AppendFormat("WHERE [{0}] = @OREPID", FieldName)
            myParams(1) = clsClientM.Parameter("@OREPID", pOldGUID)

            clsClientM.ExecuteNonQueryWithReturnIdentity(clsClientM.CTv3ConnectionString, sSQL.ToString, myParams)

            '--------------------------------------------------------------------------------------------------------
            bAns = True
        Catch ex As Exception
            bAns = False
        End Try

        Return bAns
    End Function
#Region "Import"
    ''' <summary>
    ''' Imports CT companies that are not yet clients. IdentifyMissing builds a result table with a
    ''' CopyWhat decision for each HEAD_CM period, and then each row creates a client, a CT600
    ''' service or both. Clients beyond iMaxNumber, counting those already present, are still
    ''' imported but flagged invisible. Returns counts of imported clients and services, with
    ''' Officers always 0; any exception is rethrown.
    ''' </summary>
    Public Function ImportRecordsIntoPracticeManager(ByVal dtPMServices As DataTable, _
                                                     ByVal iCurrentPMClientCount As Long, _
                                                     Optional ByVal sAssessment As String = "", _
                                                     Optional ByVal iMaxNumber As Long = 0, _
                                                     Optional ByVal CreateFixedDeadlines As Boolean = False, _
                                                     Optional ByVal lstTypes As List(Of PMSelectedObject) = Nothing) As stcImportResults Implements iImportable.ImportRecordsIntoPracticeManager

        Dim importResults As stcImportResults
        Dim lTotalRecords As Long = 0
        Dim iRecCount As Long
        'Note: No checks have been made here as to whether there are any records.
        'It is the development teams responsibility to ensure this is done in the main interface.
        Dim dtCTData As DataTable
        Dim objClientStore As ClientStoreBLL = New ClientStoreBLL
        Dim objContact As ContactBLL = New ContactBLL

        Dim otherGUIDs As clsOTHERGUIDs = New clsOTHERGUIDs
        Dim fds As JobStages.JobStage = New JobStages.JobStage

        Dim iStep As Long = 1
        Dim lCurrentClients As Long = 0
        Dim iClientsPerStep As Long = 0
        Dim iStepPercentage As Long = 1
        Dim sCurrentGUID As String = String.Empty
        Dim bCreateDeadline As Boolean = False 'FRC
        Dim lNewClientRefNo As Long = 0
        Dim lNewServiceRefNo As Long = 0

        Dim sPeriod As String = ""
        Dim sOGUID As String = ""
        Dim sNGUID As String = ""
        '
        Dim iClientsImported As Long = 0
        Dim iServicesImported As Long = 0

        Dim objClientCompanyFields As ClientCompanyFieldsBLL = New ClientCompanyFieldsBLL()
        Try

            ' This first status covers IdentifyMissing, which itself reports 0 to 50 through
            ' ParseCTSource.
            RaiseEvent ReportStatus("Retrieving CT600 data...", 0)

            'Step 1: generate a datatable of CT companies NOT in Practice Manager.
            dtCTData = Me.IdentifyMissing(dtPMServices, iCurrentPMClientCount, iMaxNumber)
            ' DoEvents lets the Windows Forms message loop run between long steps so the calling
            ' form stays responsive; the same call follows each row below.
            System.Windows.Forms.Application.DoEvents()

            'Step 2: Import those..noting the refnos.
            RaiseEvent ReportStatus("Importing...", 50)

            If Not dtCTData Is Nothing AndAlso dtCTData.Rows.Count > 0 Then

                lTotalRecords = dtCTData.Rows.Count

                ' Progress for this half runs from 50 to 100. With 120 rows, each step covers
                ' Ceiling(120/50)=3 rows and adds 1 percent, giving 40 reports that end at 90
                ' before the final 100. With 20 rows, each row is a step worth Floor(50/20)=2
                ' percent, also ending at 90.
                If lTotalRecords >= 50 Then
                    iClientsPerStep = Math.Ceiling((lTotalRecords / 50) * iStepPercentage)
                ElseIf lTotalRecords > 0 Then
                    iClientsPerStep = 1
                    iStepPercentage = Math.Floor(50 / lTotalRecords)
                End If

                For Each dRow As DataRow In dtCTData.Rows

                    'If we get here, the client is not in PM and might still be with errors and issues.
                    'This catches multiple periods but must do so on the correct repid.
                    If Not IsDBNull(dRow("GUIDCT")) Then
                        ' Rows of one company arrive together because the CT query orders by
                        ' RepID, so a change of GUIDCT marks a new company's first period. Later
                        ' periods of the same company always pass True to AddLanviriaService.
                        If sCurrentGUID <> dRow("GUIDCT") Then
                            sCurrentGUID = dRow("GUIDCT")
                            ' This is a comparison, not a double assignment: a company's first
                            ' period gets True when CreateFixedDeadlines is False and False when
                            ' it is True. Rows with a null GUIDCT keep whatever value the previous
                            ' row left.
                            bCreateDeadline = CreateFixedDeadlines = False
                        Else
                            bCreateDeadline = True
                        End If
                    End If

                    ' Client creation runs for Both and Client rows, and the service step below
                    ' runs for Both and Service rows. A Both row therefore goes through both steps
                    ' in that order, and its service sees the refno just assigned.
                    If dRow("CopyWhat") = iImportable.CopyWhat.Both OrElse dRow("CopyWhat") = iImportable.CopyWhat.Client Then
                        ' iRecCount counts client attempts, not successes. With 8 existing clients
                        ' and iMaxNumber 10, the first two new clients are visible and the third,
                        ' at 11, is flagged invisible; an iMaxNumber of 0 flags every new client.
                        iRecCount += 1

                        'Allows import of x number of clients and then the rest just to blue.
                        dRow("Invisible") = (iCurrentPMClientCount + iRecCount) > iMaxNumber

                        'Import the client restricting to iMaxNumber. 

                        lNewClientRefNo = objClientStore.InsertDataRow(dRow)

                        ' A refno above zero means the client-store insert succeeded. A failed
                        ' insert leaves RefNo as it was, normally 0, so the service step for that
                        ' row is skipped too.
                        If lNewClientRefNo > 0 Then

                            iClientsImported = iClientsImported + 1

                            'OKAY So We have a new client. 
                            'Catch the new refno and assign it to the datarow "RefNo"
                            'and update the resultset making any duplicate refnos match that imported.
                            'Update the resultant datatable so that imported clients have the same refno!
                            dRow("RefNo") = lNewClientRefNo
                            ' RefNo and ClientNo are both set, so later code reading either column
                            ' sees the new client.
                            dRow("ClientNo") = lNewClientRefNo

                            'Add the client to contactstore
                            objContact.Add(dRow)

                            objClientCompanyFields.Insert(dRow)


                            ' Every later result row with the same GUIDCT receives this refno, so
                            ' Service rows that ParseCTSource matched to this company can be
                            ' imported against it.
                            Call UpdateResultset(lNewClientRefNo, dRow("GUIDCT"), dtCTData)

                        End If

                    End If

                    If dRow("CopyWhat") = iImportable.CopyWhat.Both OrElse dRow("CopyWhat") = iImportable.CopyWhat.Service Then
                        'Import the service info.

                        lNewServiceRefNo = CType(dRow.Item("RefNo"), Long)

                        ' Rows whose client neither existed nor was created still have RefNo 0 and
                        ' are skipped, so no service is created without a client.
                        If lNewServiceRefNo > 0 Then

                            ' Period holds the dd/MM/yyyy-dd/MM/yyyy text built in ParseCTSource,
                            ' and the service is created with exactly that text.
                            sPeriod = CType(dRow.Item("Period"), String)

                            ' sNGUID is passed as "N/A", and sOGUID is the company's CT GUID taken
                            ' from the result row.
                            sNGUID = "N/A"
                            sOGUID = CType(dRow.Item("GUIDCT"), String)

                            'We only want to preserve guid for Agent or cm. therefore, if it's not agency
                            'then it can be safely updated.
                            otherGUIDs = objClientStore.getClientGUIDValues(lNewServiceRefNo, False)

                            clsReflection.UpdateTablesContainingGUIDs(sOGUID, _
                                                                      "GUIDASSCT", _
                                                                      "GUIDCT", _
                                                                      sNGUID, _
                                                                      otherGUIDs.AP, _
                                                                      otherGUIDs.CT, _
                                                                      otherGUIDs.Pay, _
                                                                      otherGUIDs.Trusts, _
                                                                      otherGUIDs.P11D, _
                                                                      CStr(lNewServiceRefNo))

                            ' When the client's stored CT GUID differs from the row's, GUIDCT on
                            ' the client is set to the row's value, so the service created below
                            ' is linked through the same GUID.
                            If sOGUID <> otherGUIDs.CT Then objClientStore.UpdateGUID(lNewServiceRefNo, "GUIDCT", sOGUID)
                            '

                            System.Windows.Forms.Application.DoEvents()
                            'Ignore if NOthing is returned as this will only occur if 
                            'a deadline is supposed to exist and does not!

                            If clsServiceManager.AddLanviriaService("CT600", sOGUID, sPeriod, "Once", bCreateDeadline) > 0 Then
                                ' Only a positive result from AddLanviriaService counts as an
                                ' imported service.
                                iServicesImported += 1
                            End If

                        End If

                    End If

                    'Report progress
                    lCurrentClients += 1
                    ' Every row counts towards progress, including rows whose CopyWhat is None.
                    If ((iClientsPerStep * iStep) = lCurrentClients) Then
                        RaiseEvent ReportStatus("", (iStep * iStepPercentage) + 50)
                        iStep += 1

                    End If

                    System.Windows.Forms.Application.DoEvents()

                Next 'For

                RaiseEvent ReportStatus("Import Complete.", 100)
            End If

            ' Clients counts successful client inserts, and Matters counts services for which
            ' AddLanviriaService returned a positive value.
            importResults.Clients = iClientsImported
            importResults.Matters = iServicesImported
            importResults.Officers = 0

        Catch ex As Exception
            ' These resets never reach the caller, because the exception is rethrown and the
            ' Return below does not run.
            importResults.Clients = 0
            importResults.Matters = 0
            importResults.Officers = 0
            Throw
        End Try

        Return importResults

    End Function
    ''' <summary>
    ''' Builds the result table the import works through. It defines the columns, reads every
    ''' HEAD_CM row from the v3 database, reads the client-store rows whose type is not an
    ''' individual or sole trader, and lets ParseCTSource add one decided row per CT period. Any
    ''' error leaves dt as Nothing and is rethrown.
    ''' </summary>
    Private Function IdentifyMissing(ByVal dtPMServices As DataTable, _
                                     ByVal iCurrentPMClientCount As Long, _
                                     ByVal iMaxNumber As Long) As DataTable

        Dim dt As DataTable = New DataTable()
        ' The period columns are aliased so HEAD_CM rows expose PERIOD_FROM and PERIOD_TO, and
        ' CTVER is the constant 3. Ordering by RepID keeps each company's periods together,
        ' ascending by AP_FROM within a company.
        Dim ctSQL As String = "SELECT [RefNo], [REPID], [COMPANY_NAME], [COMPANY_ID], [COMPANY_REGNO], [REFERENCE], "
        ctSQL = ctSQL & "[ADD_1], [ADD_2], [ADD_3], [ADD_4], [ADD_5], [POSTCODE], [Client_ID], "
        ctSQL = ctSQL & "[AP_FROM] AS [PERIOD_FROM], [AP_TO] AS [PERIOD_TO], 3 AS CTVER "
        ctSQL = ctSQL & "FROM [HEAD_CM] ORDER BY [RepID], [AP_FROM], [AP_TO] DESC"
        ' Individuals and both sole-trader spellings are excluded, so a CT company can only match
        ' a client of some other type.
        Dim ptSQL As String = "SELECT * FROM [ClientStore] WHERE [TYPE] NOT IN('individual','sole trader','soletrader')"
        

        Dim dtCD As DataTable
        Dim dtCT As DataTable

        Try
            With dt.Columns

                ' GUIDCT, CopyWhat, RefNo and ClientNo carry the import decision and the client
                ' refno. The remaining names match the client-store columns that GetCMData reads,
                ' such as 1Address1 and 3Postcode.
                .Add("GUIDCT", GetType(String))
                .Add("CopyWhat", GetType(Long))
                .Add("RefNo", GetType(Long))
                .Add("ClientNo", GetType(Long))

                .Add("Name", GetType(String))
                .Add("Type", GetType(String))
                .Add("RegisteredNo", GetType(String))
                .Add("ClientID", GetType(String))
                .Add("1Address1", GetType(String))
                .Add("1Address2", GetType(String))
                .Add("1Address3", GetType(String))
                .Add("1Address4", GetType(String))
                .Add("1Postcode", GetType(String))
                .Add("3Address1", GetType(String))
                .Add("3Address2", GetType(String))
                .Add("3Address3", GetType(String))
                .Add("3Address4", GetType(String))
                .Add("3Postcode", GetType(String))

                .Add("Period", GetType(String))
                .Add("Invisible", GetType(Boolean))
                .Add("PeriodFrom", GetType(Date))
                .Add("PeriodTo", GetType(Date))

                .Add("CTVER", GetType(Long))

            End With


            System.Windows.Forms.Application.DoEvents()

            dtCT = clsClientM.ExecuteTable2(clsClientM.CTv3ConnectionString, ctSQL, LanviriaDatabase.CTV3, Nothing)

            ' The DefaultView.Sort set next orders only the view. ParseCTSource enumerates
            ' dtCTSource.Rows, so the row order it sees is the ORDER BY of the query.
            System.Windows.Forms.Application.DoEvents()

            'sort data table.
            dtCT.DefaultView.Sort = "REPID DESC,PERIOD_FROM DESC, PERIOD_TO DESC"
            System.Windows.Forms.Application.DoEvents()

            dtCD = Dac.ExecDataTable(ptSQL)

            System.Windows.Forms.Application.DoEvents()
            ' The first argument, 3, is passed through as CTType.
            Call Me.ParseCTSource(3, dtCT, dtCD, dtPMServices, dt, iCurrentPMClientCount, iMaxNumber)

        Catch ex As Exception
            dt = Nothing
            Throw
        End Try
        Return dt
    End Function
    ''' <summary>
    ''' Turns HEAD_CM rows into result rows carrying a CopyWhat decision, reporting progress from 0
    ''' to 50. Returns True when the source had rows; for Nothing or an empty source it returns
    ''' False and dtResults stays empty.
    ''' </summary>
    Private Function ParseCTSource(ByVal CTType As Long, _
                                   ByRef dtCTSource As DataTable, _
                                   ByRef dtPMClients As DataTable, _
                                   ByRef dtPMServices As DataTable, _
                                   ByRef dtResults As DataTable, _
                                   ByRef iCurrentPMClientCount As Long, _
                                   ByVal iMaxNumber As Long) As Boolean
        Dim bAns As Boolean = False
        Dim drNew As DataRow
        Dim PMRefno As Long
        Dim ClientType As String, Period As String

        Dim iCurrentClient As Long = 0
        Dim iNewInPM As Long = 0
        Dim lTotalRecords As Long = 0
        Dim iStep As Long = 1
        Dim lCurrentRecord As Long = 0
        Dim iRecordsPerStep As Long = 0
        Dim iStepPercentage As Long = 1
        Dim sGUID As String = String.Empty

        If Not dtCTSource Is Nothing AndAlso dtCTSource.Rows.Count > 0 Then

            PMRefno = 0
            ' Every imported CT company is given this single client type.
            ClientType = "Company Limited By Shares"
            Period = String.Empty

            iCurrentClient = 0
            iNewInPM = 0
            '
            lTotalRecords = 0
            iStep = 1
            lCurrentRecord = 0
            iRecordsPerStep = 0
            iStepPercentage = 1
            '
            sGUID = String.Empty

            RaiseEvent ReportStatus("Reading Data...", 0)

            lTotalRecords = dtCTSource.Rows.Count

            ' Same step arithmetic as the import loop, on a 0 to 50 scale. 120 rows report every 3
            ' rows in 1 percent steps up to 40, and 20 rows report every row in 2 percent steps up
            ' to 40, before "Read Complete." at 50.
            If lTotalRecords >= 50 Then
                iRecordsPerStep = Math.Ceiling((lTotalRecords / 50) * iStepPercentage)
            ElseIf lTotalRecords > 0 Then
                iRecordsPerStep = 1
                iStepPercentage = Math.Floor(50 / lTotalRecords)
            End If

            For Each dRowData As DataRow In dtCTSource.Rows
                'If a new client we create a new result record


                If dRowData("RefNo") <> iCurrentClient Then

                    ' iCurrentClient is never reassigned, so the test above holds for every row
                    ' with a non-zero RefNo, and each HEAD_CM period becomes its own result row.
                    ' RowOccursInDatatable returns the client-store refno matched by GUID,
                    ' registration number or name, or 0.
                    PMRefno = Me.RowOccursInDatatable(dRowData, dtPMClients)

                    'New Client so... create a new record. 
                    drNew = dtResults.NewRow

                    'New client 
                    drNew.Item("RefNo") = PMRefno
                    drNew.Item("Name") = GlobalFunctions.NzString(dRowData("COMPANY_NAME"), "")
                    drNew.Item("TYPE") = ClientType
                    drNew.Item("RegisteredNo") = GlobalFunctions.NzString(dRowData("COMPANY_REGNO"), "")
                    ' Both address sets that follow are taken from ADD_2 to ADD_5 and the
                    ' postcode. Slots 1 and 3 of the new client therefore start identical, and
                    ' ADD_1 is not carried over.
                    drNew.Item("ClientID") = GlobalFunctions.NzString(dRowData("Client_ID"), "")

                    'We no longer have an inserted address. Accepted.
                    drNew.Item("1Address1") = GlobalFunctions.NzString(dRowData("ADD_2"), "")
                    drNew.Item("1Address2") = GlobalFunctions.NzString(dRowData("ADD_3"), "")
                    drNew.Item("1Address3") = GlobalFunctions.NzString(dRowData("ADD_4"), "")
                    drNew.Item("1Address4") = GlobalFunctions.NzString(dRowData("ADD_5"), "")
                    drNew.Item("1Postcode") = GlobalFunctions.NzString(dRowData("POSTCODE"), "")

                    drNew.Item("3Address1") = GlobalFunctions.NzString(dRowData("ADD_2"), "")
                    drNew.Item("3Address2") = GlobalFunctions.NzString(dRowData("ADD_3"), "")
                    drNew.Item("3Address3") = GlobalFunctions.NzString(dRowData("ADD_4"), "")
                    drNew.Item("3Address4") = GlobalFunctions.NzString(dRowData("ADD_5"), "")
                    drNew.Item("3Postcode") = GlobalFunctions.NzString(dRowData("POSTCODE"), "")
                    drNew.Item("CTVER") = GlobalFunctions.NzLong(dRowData("CTVER"), 0)

                    ' Null dates fall back to Date.MinValue before formatting. The resulting
                    ' "dd/MM/yyyy-dd/MM/yyyy" text is the key for duplicate checks: ServiceInPM
                    ' compares it with the service YEAR column, and ServiceOccursInResults
                    ' compares it with earlier result rows.
                    Period = String.Format("{0}-{1}", Format(GlobalFunctions.NzDate(dRowData("PERIOD_FROM"), Date.MinValue), "dd/MM/yyyy"), Format(GlobalFunctions.NzDate(dRowData("PERIOD_TO"), Date.MinValue), "dd/MM/yyyy"))

                    drNew.Item("PeriodFrom") = GlobalFunctions.NzDate(dRowData("PERIOD_FROM"), Date.MinValue)
                    drNew.Item("PeriodTo") = GlobalFunctions.NzDate(dRowData("PERIOD_TO"), Date.MinValue)
                    drNew.Item("Period") = Period

                    'Does it exist on the result or moreover the server?

                    If PMRefno = 0 Then
                        'Check the result set so we do not create a duplicate record for the same company.
                        sGUID = RowOccursInResults(dRowData, dtResults)

                        ' First occurrence of the company in this run, so both a client and a
                        ' service are needed, keyed by the row's own RepID.
                        If String.IsNullOrEmpty(sGUID) Then
                            drNew.Item("CopyWhat") = iImportable.CopyWhat.Both
                            drNew.Item("GUIDCT") = GlobalFunctions.NzString(dRowData("RepID"), "")
                        ElseIf Not ServiceOccursInResults(dtResults, Period, sGUID) Then
                            ' The company was already queued by an earlier row, possibly under
                            ' another RepID, and this period is new, so only a service is added,
                            ' under the earlier GUID.
                            drNew.Item("CopyWhat") = iImportable.CopyWhat.Service
                            drNew.Item("GUIDCT") = sGUID
                            ' When the earlier row had a different RepID, this row's v3 tables are
                            ' moved to the earlier GUID so both periods share one identity. This
                            ' also changes m_REPID on this object.
                            If sGUID <> GlobalFunctions.NzString(dRowData("RepID"), "") Then
                                ReflectNewToCurrent_RepID(CLng(dRowData("RefNo")), CStr(dRowData("RepID")), sGUID)
                            End If
                        Else
                            ' The same company and the same period are already in the results, so
                            ' nothing is copied.
                            drNew.Item("CopyWhat") = iImportable.CopyWhat.None
                        End If

                    Else

                        ' An existing client gets a service only when no CT600 service with this
                        ' period text is recorded for it. Its GUIDCT stays the row's own RepID.
                        If ServiceInPM(dtPMServices, Period, PMRefno) = 0 Then
                            drNew.Item("CopyWhat") = iImportable.CopyWhat.Service
                        Else
                            drNew.Item("CopyWhat") = iImportable.CopyWhat.None
                        End If

                        drNew.Item("GUIDCT") = GlobalFunctions.NzString(dRowData("RepID"), "")


                    End If

                    'Insert and update the datatable in situ as data is read instead.
                    dtResults.Rows.Add(drNew)

                End If

                lCurrentRecord += 1

                If ((iRecordsPerStep * iStep) = lCurrentRecord) Then
                    RaiseEvent ReportStatus("", iStep * iStepPercentage)
                    iStep += 1
                End If

                System.Windows.Forms.Application.DoEvents()

            Next

            RaiseEvent ReportStatus("Read Complete.", 50)

            'Update the current global count of PM clients.....and let the main import process decide whether enough namespace exists.
            iCurrentPMClientCount = iCurrentPMClientCount + iNewInPM

            bAns = True

        End If

        Return bAns

    End Function
    ''' <summary>
    ''' Looks for the HEAD_CM row among the client-store rows in three tiers, stopping at the first
    ''' hit: GUIDCT equal to RepID, then RegisteredNo, then Name. Returns the matched RefNo, or 0
    ''' when an input is missing or nothing matches.
    ''' </summary>
    Private Function RowOccursInDatatable(ByRef dtRow As DataRow, ByRef dtSource As DataTable) As Long
        Dim lAns As Long = 0

        Try


            If Not dtRow Is Nothing AndAlso Not dtSource Is Nothing AndAlso dtSource.Rows.Count > 0 Then

                '================================================================================
                'There are 3 parts to this function 
                'RepID - primary identifier first. This is usually perfect.
                'regNo - then in this routine
                'Name last of all!
                '================================================================================
                If GlobalFunctions.NzString(dtRow("RepID"), "N/A") <> "N/A" Then
                    ' A null or "N/A" RepID skips the GUID tier.
                    lAns = GlobalFunctions.ExistsInSource(dtSource, "GUIDCT = '" & dtRow("RepID") & "'", "Refno")
                End If

                If lAns = 0 Then
                    If Not String.IsNullOrEmpty(GlobalFunctions.NzString(dtRow("COMPANY_REGNO"), "")) Then
                        lAns = GlobalFunctions.ExistsInSource(dtSource, "RegisteredNo = '" & GlobalFunctions.EscapeSingleQuotes(dtRow("COMPANY_REGNO")) & "'", "RefNo")
                    End If
                End If

                ' Name is the last resort, so two companies with the same name and no GUID or
                ' registration match resolve to the same client.
                If lAns = 0 Then
                    lAns = GlobalFunctions.ExistsInSource(dtSource, "Name = '" & GlobalFunctions.EscapeSingleQuotes(dtRow("Company_Name")) & "'", "RefNo")
                End If

            End If
        Catch ex As Exception
            lAns = 0
            Throw
        End Try

        Return lAns

    End Function
    ''' <summary>
    ''' Same three-tier search as RowOccursInDatatable, but over the result rows built so far,
    ''' returning their GUIDCT. The current row is added to dtResults only after this call, so it
    ''' never matches itself. A Nothing result is turned into an empty string, which callers read as
    ''' no match.
    ''' </summary>
    Private Function RowOccursInResults(ByRef dtRow As DataRow, ByRef dtSource As DataTable) As String
        Dim sAns As String = String.Empty

        Try

            If Not dtRow Is Nothing AndAlso Not dtSource Is Nothing AndAlso dtSource.Rows.Count > 0 Then

                '================================================================================
                'There are 3 parts to this function 
                'RepID - primary identifier first. This is usually perfect.
                'regNo - then in this routine
                'Name last of all!
                '================================================================================
                If GlobalFunctions.NzString(dtRow("RepID"), "N/A") <> "N/A" Then
                    sAns = GlobalFunctions.ExistsInSource(dtSource, "GUIDCT = '" & dtRow("RepID") & "'", "GUIDCT")
                End If

                If sAns Is Nothing OrElse sAns.Length = 0 Then
                    If Not String.IsNullOrEmpty(GlobalFunctions.NzString(dtRow("COMPANY_REGNO"), "")) Then
                        sAns = GlobalFunctions.ExistsInSource(dtSource, "RegisteredNo = '" & GlobalFunctions.EscapeSingleQuotes(dtRow("COMPANY_REGNO")) & "'", "GUIDCT")
                    End If
                End If

                If sAns Is Nothing OrElse sAns.Length = 0 Then
                    sAns = GlobalFunctions.ExistsInSource(dtSource, "Name = '" & GlobalFunctions.EscapeSingleQuotes(dtRow("Company_Name")) & "'", "GUIDCT")
                End If

            End If

            If sAns Is Nothing Then sAns = String.Empty


        Catch ex As Exception
            sAns = String.Empty
            Throw
        End Try

        Return sAns

    End Function
    ''' <summary>
    ''' Returns the refno of a CT600 service whose ClientNo is PMRefno and whose YEAR text equals
    ''' sPeriod. Returns 0 when the period is empty, the table is empty or nothing matches.
    ''' </summary>
    Private Function ServiceInPM(ByVal dtServiceSource As DataTable, _
                                ByRef sPeriod As String, _
                                ByRef PMRefno As Long) As Long

        Dim lAns As Long = 0

        Try
            'For now...it'll do as we want FRCs to the CM Clients.
            If Not String.IsNullOrEmpty(sPeriod) AndAlso Not dtServiceSource Is Nothing AndAlso dtServiceSource.Rows.Count > 0 Then
                ' The criteria is a DataTable filter expression in which the period text is quoted
                ' and the refno is numeric.
                lAns = GlobalFunctions.ExistsInSource(dtServiceSource, "ServiceName = 'CT600' AND ClientNo = " & PMRefno.ToString & " AND YEAR = '" & sPeriod & "'", "Refno")
            End If

        Catch ex As Exception
            lAns = 0
            Throw
        End Try

        Return lAns

    End Function
    ''' <summary>
    ''' True when the results already hold a row with this GUIDCT and period text. An empty period
    ''' or GUID, or a missing table, gives False.
    ''' </summary>
    Private Function ServiceOccursInResults(ByRef dtSource As DataTable, ByVal sPeriod As String, ByVal sGUID As String) As Boolean

        Dim sAns As String = String.Empty
        Dim sCriteria As String = String.Empty

        Try

            If Not String.IsNullOrEmpty(sPeriod) AndAlso Not dtSource Is Nothing AndAlso Not String.IsNullOrEmpty(sGUID) Then
                sCriteria = String.Format("GUIDCT = '{0}' AND Period = '{1}'", sGUID, sPeriod)
                sAns = GlobalFunctions.ExistsInSource(dtSource, sCriteria, "GUIDCT")
            End If

        Catch ex As Exception
            sAns = String.Empty
            Throw
        End Try

        Return Not String.IsNullOrEmpty(sAns)

    End Function
    ''' <summary>
    ''' Writes the new client refno into RefNo and ClientNo of every result row with the same
    ''' GUIDCT, including the row just imported. Rows with a null GUIDCT are skipped. Always returns
    ''' True.
    ''' </summary>
    Private Function UpdateResultset(ByVal iNewRefNo As Long, _
                                     ByVal sThisGUID As String, _
                                     ByRef dtResults As DataTable) As Boolean
        For Each dRow As DataRow In dtResults.Rows
            If Not IsDBNull(dRow("GUIDCT")) Then
                If dRow("GUIDCT") = sThisGUID Then
                    dRow("RefNo") = iNewRefNo
                    dRow("ClientNo") = iNewRefNo
                End If
            End If
        Next

        Return True

    End Function
    ''' <summary>
    ''' Sets m_REPID to sNewRepID and moves the v3 tables from sCurrentRepID to it. Both values must
    ''' be non-empty and not "N/A"; otherwise nothing changes and False is returned. The result of
    ''' Update_V3RepID is not inspected, and the change to m_REPID persists on this object.
    ''' </summary>
    Private Function ReflectNewToCurrent_RepID(ByVal iRefNo As Long, ByVal sCurrentRepID As String, ByVal sNewRepID As String) As Boolean
        Dim bAns As Boolean = False

        Try

            If Not String.IsNullOrEmpty(sCurrentRepID) AndAlso sCurrentRepID <> "N/A" AndAlso Not String.IsNullOrEmpty(sNewRepID) AndAlso sNewRepID <> "N/A" Then
                m_REPID = sNewRepID
                Update_V3RepID(sCurrentRepID)
                bAns = True
            End If

        Catch ex As Exception
            bAns = False
            Throw
        End Try

        Return bAns

    End Function
#End Region
#Region "Delete Files"


    ''' <summary>
    ''' Returns the COMPANY rows in the CT database for the GUID whose period ends on or before
    ''' dtFrom; DeleteCT600 deletes each of them.
    ''' </summary>
    Public Function GetTaxRecord(ByVal sGUID As String, ByVal dtFrom As DateTime) As DataTable
        Dim sSQL As String
        Dim myParams(1) As DbParameter
        Dim dt As DataTable

        Try
            sSQL = "SELECT * FROM company WHERE REPID = @PARAM1 AND period_to <= @PARAM2"
            myParams(0) = clsClientM.Parameter("@PARAM1", sGUID)
            myParams(1) = clsClientM.Parameter("@PARAM2", dtFrom)
            dt = clsClientM.ExecuteTable(clsClientM.CTConnectionString, sSQL, myParams)

            Return dt
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Returns HEAD_PERIOD rows in the v3 database with the same filter. Their service_id and refno
    ''' drive DeleteCTv3Records.
    ''' </summary>
    Public Function GetTaxRecordV3(ByVal sGUID As String, ByVal dtFrom As DateTime) As DataTable
        Dim sSQL As String
        Dim myParams(1) As DbParameter
        Dim dt As DataTable

        Try

            myParams(0) = clsClientM.Parameter("@PARAM1", sGUID)
            myParams(1) = clsClientM.Parameter("@PARAM2", dtFrom)
            sSQL = "SELECT * FROM HEAD_PERIOD WHERE repid = @PARAM1 AND period_to <= @PARAM2"
            dt = clsClientM.ExecuteTable(clsClientM.CTv3ConnectionString, sSQL, myParams)

            Return dt
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Reports whether a table can be read by trying a SELECT Top 1. Any exception, including a
    ''' connection failure, is reported as False.
    ''' </summary>
    Private Function CheckCTTable(ByVal sConn As String, ByVal sTable As String, eDB As LanviriaDatabase) As Boolean
        Dim dt As DataTable
        Dim sSQL As String
        Dim bExists As Boolean = False

        Try
            sSQL = "SELECT Top 1 * FROM " & sTable
            dt = clsClientM.ExecuteTable2(sConn, sSQL, eDB)
            bExists = True
        Catch ex As Exception
            bExists = False
        End Try


        Return bExists


    End Function
    ''' <summary>
    ''' For each CT600 service of client lref, collects from both databases the CT records whose
    ''' period ends on or before dtFrom, and deletes them with everything that hangs off them.
    ''' bDelClient adds deletion of imported-file folders and archived PDFs in the v3 path. Returns
    ''' True when at least one record from either database was processed, and False when there were
    ''' none or no services were found. An exception on any record stops the run.
    ''' </summary>
    Public Function DeleteCT600(ByVal lref As Long, ByVal dtFrom As DateTime, ByVal bDelClient As Boolean) As Boolean
        Dim bDeletedCT As Boolean
        Dim aServices As List(Of clsService)
        Dim dt As DataTable
        Dim dt2 As DataTable

        Dim myCT600Record As stCTRecord
        Dim collCTRecord As List(Of stCTRecord) = New List(Of stCTRecord)
        Dim collCTv3Record As List(Of stCTRecord) = New List(Of stCTRecord)
        Dim bDeletedKTv2Doc1 As Boolean
        Dim bDeletedKTv2Doc2 As Boolean

        aServices = clsServiceManager.GetServiceInstancesByRefNo(lref, "CT600")

        If Not aServices Is Nothing Then
            For Each srv As clsService In aServices


                ' Both lookups use the service's CT GUID, so a client with records in both
                ' databases is cleared in both.
                Dim otherGUIDs As clsOTHERGUIDs = srv.GUIDs
                'take repid. find all periods for this period To!
                dt = GetTaxRecord(otherGUIDs.CT, dtFrom)
                dt2 = GetTaxRecordV3(otherGUIDs.CT, dtFrom)

                'kill everything underneath.
                If Not dt Is Nothing AndAlso dt.Rows.Count > 0 Then
                    For iRec As Integer = 0 To dt.Rows.Count - 1
                        Try

                            ' myCT600Record is filled field by field and reused, so fields this
                            ' loop does not set, such as irefno2 and PeriodTo, keep whatever an
                            ' earlier assignment left.
                            myCT600Record.irefno = dt(iRec)("refno")
                            myCT600Record.sGUID = dt(iRec)("repid").ToString
                            myCT600Record.bCTFull = dt(iRec)("CT600full")
                            collCTRecord.Add(myCT600Record)


                            ' CT database records are deleted by refno, and the bCTFull flag
                            ' chooses between the full and short main form tables.
                            DeleteCTRecords(myCT600Record, dtFrom)
                            bDeletedKTv2Doc1 = True

                        Catch ex As Exception
                            Throw ex
                        End Try

                    Next
                End If


                If Not dt2 Is Nothing AndAlso dt2.Rows.Count > 0 Then
                    For iRec As Integer = 0 To dt2.Rows.Count - 1
                        Try
                            ' In the v3 path, irefno holds the HEAD_PERIOD service_id and irefno2
                            ' holds its own refno, which is the key DeleteIFAttachments uses for
                            ' IF_ATTACHMENTS.
                            myCT600Record.irefno = dt2(iRec)("service_id")
                            myCT600Record.irefno2 = dt2(iRec)("refno")
                            myCT600Record.sGUID = dt2(iRec)("repid").ToString
                            myCT600Record.PeriodTo = dt2(iRec)("period_to")
                            collCTv3Record.Add(myCT600Record)


                            ' Database rows and files are removed first, and the attachment rows
                            ' for the same GUID and date afterwards.
                            DeleteCTv3Records(myCT600Record, dtFrom, bDelClient)
                            'examine attachments table
                            DeleteKTAttachments(myCT600Record, dtFrom)
                            bDeletedKTv2Doc2 = True

                        Catch ex As Exception
                            Throw ex
                        End Try
                    Next
                End If

            Next
            If (bDeletedKTv2Doc1 Or bDeletedKTv2Doc2) Then bDeletedCT = True
            Return bDeletedCT
        End If
    End Function
    ''' <summary>
    ''' Deletes the attachments of the CT GUID dated on or before dtFrom from the attachments
    ''' database. The APFiles and CTFiles rows each attachment points to go first, and then the
    ''' attachment rows themselves, which must go last because they hold those refnos. A Nothing
    ''' result skips everything; an empty result still runs the final DELETE, which then removes
    ''' nothing.
    ''' </summary>
    Private Sub DeleteKTAttachments(ByVal stCTRec As stCTRecord, ByVal dtFrom As Date)
        Dim myParams(1) As DbParameter
        Dim myParams2(1) As DbParameter
        Dim sSQL As String
        Dim dt As DataTable

        Try
            myParams(0) = clsClientM.Parameter("@CLIENTREPID", stCTRec.sGUID)
            myParams(1) = clsClientM.Parameter("@DELDATE", dtFrom)
            ' Only the two refno columns are needed, because the file rows are deleted by them.
            sSQL = "SELECT aprefno, ctrefno FROM attachments WHERE CTREPID = @CLIENTREPID AND [Date] <= @DELDATE"
            dt = clsClientM.ExecuteTable(clsClientM.KTAttConnectionString, sSQL, myParams)

            If Not dt Is Nothing Then
                If dt.Rows.Count > 0 Then
                    For Each _Row As DataRow In dt.Rows
                        sSQL = "DELETE FROM APFiles WHERE refno = " & _Row("aprefno").ToString
                        clsClientM.ExecuteNonQuery(clsClientM.KTAttConnectionString, sSQL, Nothing)
                        sSQL = "DELETE FROM CTFiles WHERE refno = " & _Row("ctrefno").ToString
                        clsClientM.ExecuteNonQuery(clsClientM.KTAttConnectionString, sSQL, Nothing)
                    Next

                End If

                myParams2(0) = clsClientM.Parameter("@CLIENTREPID", stCTRec.sGUID)
                myParams2(1) = clsClientM.Parameter("@DELDATE", dtFrom)
                sSQL = "DELETE FROM attachments WHERE CTREPID = @CLIENTREPID AND Date <= @DELDATE"
                clsClientM.ExecuteNonQuery(clsClientM.KTAttConnectionString, sSQL, myParams2)

            End If


        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Deletes a record in the CT database, and its split partner when there is one, from the main
    ''' and supplementary form page tables, COMPANY_SECTIONS and the secondary tables, and finally
    ''' from COMPANY. The prefix variables are never assigned here, so they concatenate as empty
    ''' text: page tables are named like _600A_1 and secondary tables like LOANS or MARGINAL. Only
    ''' forms 0 to 10 are processed, and secondary tables 18 to 20 and 24 to 25 are not touched in
    ''' this database.
    ''' </summary>
    Private Function DeleteCTRecords(ByVal stCTRec As stCTRecord, dtFrom As Date) As Boolean

        Dim i As Integer
        Dim j As Integer
        Dim m As Integer
        Dim iloop As Integer
        Dim iSubloop As Integer
        Dim iReturnPages As Integer
        Dim lRefno As Long
        Dim vPeriodRefno(1)
        Dim iOffset As Integer
        Dim sForms(13) As String
        Dim sTables(30) As String
        Dim sV3Prefix As String
        Dim sSubPrefix As String
        Dim sRDEPrefix As String
        Dim sIFPrefix As String
        Dim myParams() As DbParameter
        Dim sThisSQL As String

        '-------------------------------------------------------------------------------------------------------------------------------
        'Delete all 600 subsidiaries etc. underneath and then delete header after period....
        '============================================================================================================
        If Not stCTRec.bCTFull Then
            ' Form 0 is the main return, full or short according to the CT600full flag read with
            ' the record.
            sForms(0) = "600ST"
        Else
            sForms(0) = "600FL"
        End If
        sForms(1) = "600A"
        sForms(2) = "600B"
        sForms(3) = "600C"
        sForms(4) = "600D"
        sForms(5) = "600E"
        sForms(6) = "600F"
        sForms(7) = "600G"
        sForms(8) = "600H"
        sForms(9) = "600I"
        sForms(10) = "600J"

        ' j is the last form index processed.
        j = 10
        '===========================================================================================================
        sTables(0) = sSubPrefix & "LOANS"
        sTables(1) = sSubPrefix & "GRPCONSORT"
        sTables(2) = sSubPrefix & "SHIPS"
        sTables(3) = sSubPrefix & "PROFITS"
        sTables(4) = sRDEPrefix & "MARGINAL"
        sTables(5) = sRDEPrefix & "LOSSES"
        sTables(6) = sRDEPrefix & "RESEARCH"
        sTables(7) = sRDEPrefix & "ASSETS"
        sTables(8) = sRDEPrefix & "CAPALLOW_POOL"
        sTables(9) = sRDEPrefix & "POOL_SUMMARY"
        sTables(10) = sRDEPrefix & "AIA_DETAILS"
        sTables(11) = sRDEPrefix & "PATENTS"
        sTables(12) = "PRINT_MAINCALC"
        sTables(13) = "PRINT_MARGINALRELIEF"
        sTables(14) = "PRINT_PROFITANDLOSS"
        sTables(15) = "PrintTable"
        sTables(16) = "NOTES"
        sTables(17) = "TEMP"
        sTables(18) = sIFPrefix & "ATTACHMENTS"
        sTables(19) = sIFPrefix & "DETAILS"
        sTables(20) = sIFPrefix & "STATUS"
        sTables(21) = "ALLOWTOTALS"
        sTables(22) = "CAPALLOW"
        sTables(23) = "NCD"
        sTables(24) = sRDEPrefix & "TP"
        sTables(25) = sRDEPrefix & "RDBREAKDOWN"
        '===========================================================================================================
        Try
            ' A split period is held as two COMPANY rows. GetPeriodRefno returns the lower and the
            ' higher refno, with 0 for the second when the record is not split.
            vPeriodRefno(0) = GetPeriodRefno(stCTRec, 1)
            vPeriodRefno(1) = GetPeriodRefno(stCTRec, 2)

            ' Val turns the second refno into a number: zero means a single pass, otherwise both
            ' halves are deleted.
            If Val(vPeriodRefno(1)) = 0 Then
                iOffset = 0
            Else
                iOffset = 1
            End If
            myParams = Nothing
            '------------------------------------------------------------------------------------------------------
            For i = 0 To iOffset
                lRefno = vPeriodRefno(i)
                '============================================================================================================
                'form stuff
                For iloop = 0 To j
                    ' Page counts come from the non-v3 values of iGetMaxNoSuppPages, so 600FL
                    ' clears _600FL_1 to _600FL_8 and 600A clears _600A_1 to _600A_5, each by
                    ' PERSONNO.
                    iReturnPages = iGetMaxNoSuppPages(sForms(iloop), False)
                    Select Case iloop
                        Case 12
                            iReturnPages = 6
                        Case 13
                            'Hardcodesd. Corp atx 600G splits show on 3 pages.
                            iReturnPages = 3
                    End Select
                    If iReturnPages <> 0 Then
                        'If sibilings then we need to delete the data, 
                        For iSubloop = 1 To iReturnPages

                            Select Case iloop
                                Case 11, 12, 13
                                    'Exception arises. The 600K tables andd 600C tables in V3 are not consecutive!!!
                                    sThisSQL = "delete from [_" & sForms(iloop) & "_" & Val(iSubloop) & "_2017]"
                                Case Else
                                    sThisSQL = "delete from [_" & sForms(iloop) & "_" & Val(iSubloop) & sV3Prefix & "]"
                            End Select


                            ' The refno is a Long concatenated into the SQL, so only digits reach
                            ' the statement.
                            sThisSQL = sThisSQL & " where [PERSONNO] = " & lRefno
                            clsClientM.ExecuteNonQueryWithReturnIdentity(clsClientM.CTConnectionString, sThisSQL, Nothing)
                        Next
                    End If

                    'end form loop
                Next
                '------------------------------------------------------------------------------------------------------
                'Utility procedures routine
                '------------------------------------------------------------------------------------------------------
                sThisSQL = "Delete from [COMPANY_SECTIONS]"
                sThisSQL = sThisSQL & " where [Personno] = " & lRefno
                clsClientM.ExecuteNonQueryWithReturnIdentity(clsClientM.CTConnectionString, sThisSQL, Nothing)


                'secondary tables.
                '============================================================================================================
                For m = 0 To 25
                    ' Indexes 0 to 17 and 21 to 23 are deleted by Personno; the others are skipped
                    ' here.
                    Select Case m
                        Case 0 To 17
                            sThisSQL = "Delete from [" & sTables(m) & "]"
                            sThisSQL = sThisSQL & " where [Personno] = " & lRefno
                            clsClientM.ExecuteNonQueryWithReturnIdentity(clsClientM.CTConnectionString, sThisSQL, Nothing)
                        Case 21 To 23
                            sThisSQL = "Delete from [" & sTables(m) & "]"
                            sThisSQL = sThisSQL & " where [Personno] = " & lRefno
                            clsClientM.ExecuteNonQueryWithReturnIdentity(clsClientM.CTConnectionString, sThisSQL, Nothing)
                    End Select
                Next
                '------------------------------------------------------------------------------------------------------
                'Delete original CT record
                '------------------------------------------------------------------------------------------------------
                sThisSQL = "delete from [COMPANY] where [refno] = " & lRefno
                ' The header row goes last, after every table keyed on its refno. The function's
                ' return value is set to True after each period pass.
                clsClientM.ExecuteNonQueryWithReturnIdentity(clsClientM.CTConnectionString, sThisSQL, Nothing)
                'End 1
                DeleteCTRecords = True
            Next

        Catch ex As Exception
            Throw ex
        End Try

    End Function
    ''' <summary>
    ''' Orders a record and its split partner by refno. For record 40 with partner 41, or record 41
    ''' with partner 40, period 1 is 40 and period 2 is 41. When GetSplitRefnoReturn returns the
    ''' record itself, period 1 is the record and period 2 is 0; when it returns 0 because no row
    ''' exists, period 1 is 0 and period 2 is the record.
    ''' </summary>
    Private Function GetPeriodRefno(ByVal stCTRec As stCTRecord, ByVal iPeriod As Integer) As Long
        Dim lSplitRefno As Long

        lSplitRefno = GetSplitRefnoReturn(Val(stCTRec.irefno))
        If iPeriod = 1 Then
            If lSplitRefno <= stCTRec.irefno Then
                GetPeriodRefno = lSplitRefno
            Else
                GetPeriodRefno = stCTRec.irefno
            End If
        Else
            If Val(lSplitRefno) <> stCTRec.irefno Then
                If lSplitRefno > stCTRec.irefno Then
                    GetPeriodRefno = lSplitRefno
                Else
                    GetPeriodRefno = stCTRec.irefno
                End If
            Else
                GetPeriodRefno = 0
            End If
        End If
    End Function
    ''' <summary>
    ''' Finds the partner of a split-year COMPANY row. A row not marked split returns its own refno,
    ''' and a split row with SPLIT_YEARREF returns that value. A split row without it returns the
    ''' refno of a row whose SPLIT_YEARREF names it, the last one if several. No row at all, or a
    ''' split row that nothing points to, leaves the default 0.
    ''' </summary>
    Private Function GetSplitRefnoReturn(ByVal lRefno As Long) As Long
        Dim sSQL As String
        Dim dt As DataTable
        Dim dt2 As DataTable
        Dim dtRow As DataRow

        'Checks both conditions of yes, no or option header selected.
        sSQL = "Select [SPLIT_YEAR], [SPLIT_YEARREF] from [Company] Where [REFNO] = " & lRefno.ToString
        dt = clsClientM.ExecuteTable2(clsClientM.CTConnectionString, sSQL, LanviriaDatabase.CT)
        If Not dt Is Nothing AndAlso dt.Rows.Count > 0 Then
            For Each dtRow In dt.Rows
                If dtRow("split_year") = True Then
                    If dtRow("split_yearref").ToString = "" Then
                        ' SPLIT_YEARREF is compared as text, so the refno is quoted.
                        sSQL = "Select [RefNo] from [Company] where [SPLIT_YEARREF] = '" & lRefno & "'"
                        dt2 = clsClientM.ExecuteTable2(clsClientM.CTConnectionString, sSQL, LanviriaDatabase.CT)
                        If Not dt2 Is Nothing Then
                            If dt2.Rows.Count <> 0 Then
                                For Each dtRow2 As DataRow In dt2.Rows
                                    GetSplitRefnoReturn = CLng(dtRow2("refno"))
                                Next
                            End If
                        End If
                    Else
                        'Does not matterwhich one we get here............as long as it's part of a two part.
                        GetSplitRefnoReturn = CLng(dtRow("split_yearref"))
                    End If

                Else
                    GetSplitRefnoReturn = lRefno
                End If
            Next
        End If
    End Function
    ''' <summary>
    ''' Returns the REFNO of the HEAD_PERIOD row for the service and GUID whose CP1 (for period 1)
    ''' or CP2 (for period 2) is non-zero, the last one if several, or 0 when none exists. A 0 for
    ''' period 2 makes DeleteCTv3Records do a single pass.
    ''' </summary>
    Private Function GetHeadPeriodSplitRefnoReturn(ByVal stRec As stCTRecord, ByVal iPeriod As Integer) As Long
        Dim sSQL As String
        Dim dt As DataTable
        Dim dtRow As DataRow
        Dim lRefNo As Long = 0
        Dim myParams(0) As DbParameter

        sSQL = "Select [REFNO] from [HEAD_PERIOD] where [SERVICE_ID] = " & stRec.irefno.ToString & " and [REPID] = @REPID"
        If iPeriod = 1 Then
            sSQL = sSQL & " and [CP1] <> 0"
        Else
            sSQL = sSQL & " and [CP2] <> 0"
        End If

        myParams(0) = clsClientM.Parameter("@REPID", stRec.sGUID)
        dt = clsClientM.ExecuteTable(clsClientM.CTv3ConnectionString, sSQL, myParams)

        If Not dt Is Nothing Then
            For Each dtRow In dt.Rows
                If Not String.IsNullOrEmpty(dtRow("refno")) Then
                    lRefNo = CLng(dtRow("refno"))
                End If
            Next
        End If
        Return lRefNo

    End Function
    ''' <summary>
    ''' Deletes one v3 service record. It optionally removes imported files and archived PDFs first;
    ''' then, for each of up to two HEAD_PERIOD rows, it clears the form pages, COMPANY_SECTIONS,
    ''' secondary tables and IF_HISTORY entries before deleting the HEAD_PERIOD row itself.
    ''' Afterwards HEAD_CM is removed when no other service shares it, and finally the HEAD_SERVICE
    ''' row is deleted. Errors show a message box and are then rethrown.
    ''' </summary>
    Private Function DeleteCTv3Records(ByVal stCTRec As stCTRecord, dtFrom As Date, ByVal bDelClient As Boolean)

        Dim i As Integer
        Dim j As Integer
        Dim m As Integer
        Dim iloop As Integer
        Dim iSubloop As Integer
        Dim iReturnPages As Integer
        Dim lRefno As Long
        Dim vPeriodRefno(1)
        Dim iOffset As Integer
        Dim sForms(13) As String
        Dim sTables(30) As String
        ' The standard page tables carry this suffix after the page number. The extra forms at
        ' indexes 11 to 13 use a different suffix instead.
        Dim sV3Prefix As String = "_2015"
        Dim sSubPrefix As String
        Dim sRDEPrefix As String
        Dim sIFPrefix As String
        Dim sThisSQL As String
        Dim myParams() As DbParameter
        Dim cm_tbl As DataTable

        '-------------------------------------------------------------------------------------------------------------------------------
        'Delete all 600 subsidiaries etc. underneath and then delete header after period....

        sSubPrefix = "SUB_"
        sRDEPrefix = "RDE_"
        sIFPrefix = "IF_"
        '============================================================================================================
        sForms(0) = "600"
        sForms(1) = "600A"
        sForms(2) = "600B"
        sForms(3) = "600C"
        sForms(4) = "600D"
        sForms(5) = "600E"
        sForms(6) = "600F"
        sForms(7) = "600G"
        sForms(8) = "600H"
        sForms(9) = "600I"
        sForms(10) = "600J"
        j = 10
        ' Forms 11 to 13 are added only when their first page table exists, and j grows to the
        ' highest one present. If 600K is missing but a later form exists, slot 11 stays empty,
        ' which the check inside the loop turns into zero pages.
        If CheckCTTable(clsClientM.CTv3ConnectionString, "_600K_1_2017", LanviriaDatabase.CTV3) Then
            sForms(11) = "600K"
            j = 11
        End If
        If CheckCTTable(clsClientM.CTv3ConnectionString, "_600C_1_2017", LanviriaDatabase.CTV3) Then
            sForms(12) = "600C"
            j = 12
        End If
        If CheckCTTable(clsClientM.CTv3ConnectionString, "_600G_1_2017", LanviriaDatabase.CTV3) Then
            sForms(13) = "600G"
            j = 13
        End If
        '===========================================================================================================
        sTables(0) = sSubPrefix & "LOANS"
        sTables(1) = sSubPrefix & "GRPCONSORT"
        sTables(2) = sSubPrefix & "SHIPS"
        sTables(3) = sSubPrefix & "PROFITS"
        sTables(4) = sRDEPrefix & "MARGINAL"
        sTables(5) = sRDEPrefix & "LOSSES"
        sTables(6) = sRDEPrefix & "RESEARCH"
        sTables(7) = sRDEPrefix & "ASSETS"
        sTables(8) = sRDEPrefix & "CAPALLOW_POOL"
        sTables(9) = sRDEPrefix & "POOL_SUMMARY"
        sTables(10) = sRDEPrefix & "AIA_DETAILS"
        sTables(11) = sRDEPrefix & "PATENTS"
        sTables(12) = "PRINT_MAINCALC"
        sTables(13) = "PRINT_MARGINALRELIEF"
        sTables(14) = "PRINT_PROFITANDLOSS"
        sTables(15) = "PRINT_PrintTable"
        sTables(16) = "NOTES"
        sTables(17) = "TEMP"
        sTables(18) = sIFPrefix & "ATTACHMENTS"
        sTables(19) = sIFPrefix & "DETAILS"
        sTables(20) = sIFPrefix & "STATUS"
        sTables(21) = "ALLOWTOTALS"
        sTables(22) = "CAPALLOW"
        sTables(23) = "NCD"
        sTables(24) = sRDEPrefix & "TP"
        sTables(25) = sRDEPrefix & "RDBREAKDOWN"
        sTables(26) = sIFPrefix & "HISTORY"
        '===========================================================================================================

        Utility.GetTaxYear(dtFrom)

        '===========================================================================================================
        Try

            ' In v3, the two period refnos come from the HEAD_PERIOD flags rather than from
            ' COMPANY split references.
            vPeriodRefno(0) = GetHeadPeriodSplitRefnoReturn(stCTRec, 1)
            vPeriodRefno(1) = GetHeadPeriodSplitRefnoReturn(stCTRec, 2)

            If vPeriodRefno(1) = 0 Then
                iOffset = 0
            Else
                iOffset = 1
            End If

            'DELETE FILES FROM IMPORTED FILES AREA
            If bDelClient = True Then
                ' Files are removed before any rows. DeleteIFAttachments reads folder names from
                ' IF_ATTACHMENTS, which is deleted below, and it sets ArchivedDocumentsPath, which
                ' DeleteArchivedDocs then uses.
                DeleteIFAttachments(stCTRec, clsClientM.CTv3ConnectionString)
                DeleteArchivedDocs(stCTRec)
            End If

            myParams = Nothing
            '------------------------------------------------------------------------------------------------------
            'There can be 2 CT600 records to 1 client CM record matching up. 
            '------------------------------------------------------------------------------------------------------
            For i = 0 To iOffset
                lRefno = vPeriodRefno(i)
              
                For iloop = 0 To j
                    ' The v3 page counts apply. Index 12 is forced to 6 pages and index 13 to 3,
                    ' while 600G at index 7 gets 0 and is skipped.
                    iReturnPages = iGetMaxNoSuppPages(sForms(iloop), True)
                    Select Case iloop
                        Case 12
                            iReturnPages = 6
                        Case 13
                            'Hardcodesd. Corp atx 600G splits show on 3 pages.
                            iReturnPages = 3
                    End Select
                    ' Without this check, an unset slot would produce a table name with no form in
                    ' it.
                    If String.IsNullOrEmpty(sForms(iloop)) Then iReturnPages = 0
                    If iReturnPages <> 0 Then
                        'If sibilings then we need to delete the data, 
                        For iSubloop = 1 To iReturnPages
                            Select Case iloop
                                Case 11, 12, 13
                                    'Exception arises. The 600K tables andd 600C tables in V3 are not consecutive!!!
                                    sThisSQL = "delete from [_" & sForms(iloop) & "_" & Val(iSubloop) & "_2017]"
                                Case Else
                                    sThisSQL = "delete from [_" & sForms(iloop) & "_" & Val(iSubloop) & sV3Prefix & "]"
                            End Select

                            sThisSQL = sThisSQL & " where [PERSONNO] = " & lRefno
                            clsClientM.ExecuteNonQueryWithReturnIdentity(clsClientM.CTv3ConnectionString, sThisSQL, Nothing)
                        Next
                    End If
                Next
                '------------------------------------------------------------------------------------------------------
                sThisSQL = "Delete from [COMPANY_SECTIONS]"
                sThisSQL = sThisSQL & " where [Personno] = " & lRefno
                clsClientM.ExecuteNonQueryWithReturnIdentity(clsClientM.CTv3ConnectionString, sThisSQL, Nothing)

                '------------------------------------------------------------------------------------------------------
                For m = 0 To 26
                    ' Unlike the CT database path, indexes 18 to 20 and 24 to 25 are deleted here,
                    ' and 21 to 23 are skipped.
                    Select Case m
                        Case 0 To 17
                            sThisSQL = "Delete from [" & sTables(m) & "]"
                            sThisSQL = sThisSQL & " where [Personno] = " & lRefno
                            clsClientM.ExecuteNonQueryWithReturnIdentity(clsClientM.CTv3ConnectionString, sThisSQL, Nothing)
                        Case 18 To 20
                            sThisSQL = "Delete from [" & sTables(m) & "]"
                            sThisSQL = sThisSQL & " where [Personno] = " & lRefno
                            clsClientM.ExecuteNonQueryWithReturnIdentity(clsClientM.CTv3ConnectionString, sThisSQL, Nothing)
                        Case 24 To 25
                            sThisSQL = "Delete from [" & sTables(m) & "]"
                            sThisSQL = sThisSQL & " where [Personno] = " & lRefno
                            clsClientM.ExecuteNonQueryWithReturnIdentity(clsClientM.CTv3ConnectionString, sThisSQL, Nothing)
                    End Select

                    ' IF_HISTORY is keyed by REPID and date rather than Personno. With two periods
                    ' the same delete runs twice, and the second run finds nothing.
                    If m = 26 Then

                        Dim aParam(1) As DbParameter
                        aParam(0) = clsClientM.Parameter("@CLIENTREF", stCTRec.sGUID)
                        aParam(1) = clsClientM.Parameter("@DELDATE", dtFrom)

                        sThisSQL = "DELETE FROM [" & sTables(m) & "] WHERE repid = @CLIENTREF AND [Date] <= @DELDATE "
                        clsClientM.ExecuteNonQueryWithReturnIdentity(clsClientM.CTv3ConnectionString, sThisSQL, aParam)

                    End If

                Next
                '------------------------------------------------------------------------------------------------------
                'Delete original CT record
                '------------------------------------------------------------------------------------------------------
                sThisSQL = "Delete from [HEAD_PERIOD] where [REFNO] = " & lRefno
                ' HEAD_PERIOD goes last within each period pass.
                clsClientM.ExecuteNonQueryWithReturnIdentity(clsClientM.CTv3ConnectionString, sThisSQL, Nothing)
                '------------------------------------------------------------------------------------------------------
            Next
            '------------------------------------------------------------------------------------
            'There must also be deleted records in head service. 
            'DELETE HEAD CM IF THIS IS THE LAST SERVICE for this period only.
            '------------------------------------------------------------------------------------
            sThisSQL = "Select [CM_ID] from [HEAD_SERVICE] where [REFNO] = " & stCTRec.irefno.ToString
            cm_tbl = clsClientM.ExecuteTable(clsClientM.CTv3ConnectionString, sThisSQL)
            If Not cm_tbl Is Nothing Then
                If cm_tbl.Rows.Count > 0 Then
                    Dim stCMRefno As String = ""
                    Dim dtService As DataTable
                    stCMRefno = cm_tbl(0).Item("CM_ID").ToString
                    ' Any other service on the same CM_ID keeps the HEAD_CM row; when none is
                    ' left, the HEAD_CM row is deleted.
                    sThisSQL = "Select * from [HEAD_SERVICE] where [CM_ID] = " & stCMRefno
                    sThisSQL = sThisSQL & " and [REFNO] <> " & stCTRec.irefno.ToString
                    dtService = clsClientM.ExecuteTable(clsClientM.CTv3ConnectionString, sThisSQL)
                    If Not dtService Is Nothing Then
                        If dtService.Rows.Count = 0 Then
                            'Delete this record from the CM. No services exist for it.
                            sThisSQL = "Delete from [HEAD_CM] where [REFNO] = " & stCMRefno
                            clsClientM.ExecuteNonQueryWithReturnIdentity(clsClientM.CTv3ConnectionString, sThisSQL, Nothing)
                        End If
                    End If
                End If
            End If
            '------------------------------------------------------------------------------------
            'DELETE THE HEAD SERVICE RECORD..LINKING THIS TO THE DEADLINE AND MATTER ON DELETION
            '------------------------------------------------------------------------------------
            sThisSQL = "Delete from [HEAD_SERVICE] where [REFNO] = " & stCTRec.irefno.ToString
            clsClientM.ExecuteNonQueryWithReturnIdentity(clsClientM.CTv3ConnectionString, sThisSQL, Nothing)

            DeleteCTv3Records = True
        Catch ex As Exception
            ' The message box is shown in addition to the rethrow, so callers still receive the
            ' exception.
            MsgBox(ex.Message)
            Throw ex
        End Try

    End Function
    ''' <summary>
    ''' For each IF_ATTACHMENTS row of the HEAD_PERIOD refno, deletes the PDFs in the attachment
    ''' folder and tries to remove the folder, then deletes the PDFs in the matching archive folder.
    ''' The archive path inserts Archive\ before the last folder name, so X:\Docs\Client\ becomes
    ''' X:\Docs\Archive\Client\; this works because the 1-based position InStrRev finds for the
    ''' backslash equals the 0-based index of the character after it. A folder that still holds
    ''' other files cannot be removed, and that error is ignored.
    ''' </summary>
    Private Sub DeleteIFAttachments(ByVal stCTRec As stCTRecord, ByVal sConn As String)
        Dim sSQL As String
        Dim dt As DataTable
        Dim iPos As Integer

        sSQL = "SELECT attachfolder, attachfilename FROM IF_ATTACHMENTS WHERE personno = " & stCTRec.irefno2.ToString
        dt = clsClientM.ExecuteTable(sConn, sSQL)
        If Not dt Is Nothing Then
            If dt.Rows.Count > 0 Then
                For Each dRow As DataRow In dt.Rows
                    If Not String.IsNullOrEmpty(dRow("attachfolder").ToString) Then

                        iPos = InStrRev(dRow("attachfolder").ToString.Trim, "\", dRow("attachfolder").ToString.Length - 1)
                        If iPos = dRow("attachfolder").ToString.Length - 1 Then
                            iPos = InStrRev(dRow("attachfolder").ToString.Trim, "\", iPos)
                        End If
                        ' The property is overwritten for every row, so after the loop it holds
                        ' the archive path of the last row with a folder.
                        ArchivedDocumentsPath = dRow("attachfolder").ToString.Insert(iPos, "Archive\")

                        If Directory.Exists(dRow("attachfolder")) Then

                            'Delete all files in the DOCUMENTS folder
                            Utility.DeleteFilesGDPR(dRow("attachfolder"), "*.pdf", False)

                            Try
                                'Now try to delete the FOLDER
                                Directory.Delete(dRow("attachfolder"))
                            Catch ex As Exception

                            End Try

                        End If

                        If Directory.Exists(ArchivedDocumentsPath) Then
                            Try
                                Utility.DeleteFilesGDPR(ArchivedDocumentsPath, "*.pdf", False)
                            Catch ex As Exception

                            End Try
                        End If

                    End If
                Next dRow
            End If
        End If
    End Sub

    ''' <summary>
    ''' Deletes the PDFs in the archive subfolder named after the period end: "(" plus the date text
    ''' without slashes or the midnight time, plus ")", appended to ArchivedDocumentsPath. When the
    ''' property is still Nothing, the path is relative to the working directory.
    ''' </summary>
    Private Sub DeleteArchivedDocs(ByVal stCTRec As stCTRecord)
        Dim sFolderDate As String
        Dim sTempPath As String

        sFolderDate = stCTRec.PeriodTo.ToString("dd/mm/yyyy")

        ' This is the text actually used. It comes from the default culture date format, so with a
        ' day-month-year culture it becomes ddMMyyyy followed by " 00:00:00", which the next line
        ' strips.
        sFolderDate = stCTRec.PeriodTo.ToString.Replace("/", "")

        sTempPath = ArchivedDocumentsPath & "(" & sFolderDate.Replace(" 00:00:00", "") & ")"

        If Directory.Exists(sTempPath) Then
            Utility.DeleteFilesGDPR(sTempPath, "*.pdf", False)
        End If

    End Sub

    ''' <summary>
    ''' Maximum page count of each CT form, with separate values for v3 (bV3 True) and the CT
    ''' database. Unknown or empty form names fall through and return 0, which makes the callers
    ''' skip that form. Only 600FL and 600ST serve as the main form in the CT database, and only
    ''' "600" in v3.
    ''' </summary>
    Private Function iGetMaxNoSuppPages(ByVal sForm As String, ByVal bV3 As Boolean) As Integer
        Select Case UCase(sForm)
            Case "600FL"
                iGetMaxNoSuppPages = 8
            Case "600ST"
                iGetMaxNoSuppPages = 4
            Case "600"
                iGetMaxNoSuppPages = 11
            Case "600A"
                If bV3 Then
                    iGetMaxNoSuppPages = 4
                Else
                    iGetMaxNoSuppPages = 5
                End If
            Case "600B"
                If bV3 Then
                    iGetMaxNoSuppPages = 2
                Else
                    iGetMaxNoSuppPages = 3
                End If
            Case "600C"
                If bV3 Then
                    iGetMaxNoSuppPages = 4
                Else
                    iGetMaxNoSuppPages = 5
                End If
            Case "600D"
                If bV3 Then
                    iGetMaxNoSuppPages = 1
                Else
                    iGetMaxNoSuppPages = 3
                End If
            Case "600E"
                If bV3 Then
                    iGetMaxNoSuppPages = 3
                Else
                    iGetMaxNoSuppPages = 4
                End If
            Case "600F"
                If bV3 Then
                    iGetMaxNoSuppPages = 4
                Else
                    iGetMaxNoSuppPages = 5
                End If
            Case "600G"
                If bV3 Then
                    ' 600G has no v3 pages at its usual index; DeleteCTv3Records handles its extra
                    ' page tables at index 13 with a fixed count of 3.
                    iGetMaxNoSuppPages = 0
                Else
                    iGetMaxNoSuppPages = 4
                End If
            Case "600H"
                If bV3 Then
                    iGetMaxNoSuppPages = 2
                Else
                    iGetMaxNoSuppPages = 3
                End If
                sForm = "600H"
            Case "600I"
                If bV3 Then
                    iGetMaxNoSuppPages = 2
                Else
                    iGetMaxNoSuppPages = 2
                End If
            Case "600J"
                If bV3 Then
                    iGetMaxNoSuppPages = 1
                Else
                    iGetMaxNoSuppPages = 2
                End If
            ' 600K has pages only in v3.
            Case "600K"
                If bV3 Then
                    iGetMaxNoSuppPages = 1
                Else
                    iGetMaxNoSuppPages = 0
                End If

        End Select
    End Function

#End Region

End Class
