' Maps one client's AP accounts record to the SYS_COMPANY, SYS_COMPANYEXTRA and SYS_COMPANYEXTRA1
' tables, and imports AP records back into the ClientStore client list. InsertData and UpdateData
' can first call GetCMData to copy the type, addresses and registration details from a ClientStore
' row into the inherited fields, and then write them through parameterised SQL. The import path
' runs from ImportRecordsIntoPracticeManager to IdentifyMissing, then ParseAPSource, then
' SetClient and the matching helpers, and it returns a results table that the import loop walks
' row by row. SetClient leaves sType, sCosecType and iFoundClientinPM on the instance for
' ParseAPSource to read, and ReflectNewToCurrent_RepID leaves the new REPID in m_REPID for
' UpdateRepID_AP. CheckLicense counts the existing company rows against the registered allowance,
' and DeleteAP uses GetAPRecord and DeleteAPRecords to remove finished periods table by table.
Imports System.Text
Imports System.Windows.Forms
Imports DAC_DAL

''' <summary>
''' ReportStatus is raised with percentages from 0 to 50 while ParseAPSource reads the AP data, and
''' from 50 to 100 while the import loop writes rows. A progress listener can therefore treat the
''' two halves as separate stages.
''' </summary>
Public Class clsProgramAP

    Inherits absProgram
    Implements iImportable

#Region "Proterties"
    Dim m_PeriodFrom As Date
    Dim m_PeriodTo As Date
    ''' <summary>
    ''' Set by the PeriodFrom setter whenever the start date changes, and also open to a direct
    ''' write through FRSSE. InsertData stores it in SYS_COMPANYEXTRA.FRSSE, and UpdateData never
    ''' rewrites that column.
    ''' </summary>
    Dim m_FRSSE As Long
    Dim m_Status As Long
    Dim m_DateCreated As Date
    ''' <summary>
    ''' Written to the UseRegisterdAdd column on insert only; UpdateData does not include it in its
    ''' SET list.
    ''' </summary>
    Dim m_UserRegAddr As Boolean
    ''' <summary>
    ''' GetCMData sets this to -1 when the client type text contains "Guarantee" or "guarantee".
    ''' InsertData writes it to SYS_COMPANYEXTRA1.Guarantee, and SetClient reads -1 back as a
    ''' company limited by guarantee.
    ''' </summary>
    Dim m_Guarantee As Long = 0
    ''' <summary>
    ''' GetCMData sets the three charity flags together from the type text, and CheckLicense also
    ''' overwrites m_Charity from its argument. ProductID picks APCharities or AP from m_Charity.
    ''' </summary>
    Dim m_Charity As Boolean = False
    Dim m_CharityIncorporated As Boolean = False
    Dim m_CharitableTrust As Boolean = False
    Dim m_CharityRegistrationNumber As String = String.Empty
    Dim m_PlaceOfRegistration As String = String.Empty
    Dim m_CountryforLegislation As String = String.Empty
    ''' <summary>
    ''' Has three elements, indices 0 to 2, one for each m_Address slot. An element is True when the
    ''' matching slot holds any non-blank text once its fields are joined and trimmed, and GetCMData
    ''' uses these flags to choose m_BusinessAddressIn.
    ''' </summary>
    Dim m_Addresses(2) As Boolean
    ''' <summary>
    ''' Index into m_Address whose lines fill the plain Address1 to Postcode columns on insert and
    ''' update. The registered-address columns always come from slot 2.
    ''' </summary>
    Dim m_BusinessAddressIn As Long = 0
    Public Event ReportStatus As iImportable.ReportStatusEventHandler Implements iImportable.ReportStatus
    Private m_sInfo As String
    Public ListOfClientTypes As List(Of PMSelectedObject)

    ''' <summary>
    ''' These fields are set by SetDefaultLinks (sAPUSER and sAPTYPE) and by SetClient (sType,
    ''' sCosecType and iFoundClientinPM). ParseAPSource reads iFoundClientinPM straight after
    ''' SetClient returns, so the call order matters.
    ''' </summary>
    Dim sAPUSER As String
    Dim sAPTYPE As String
    Dim sType As String
    Dim sCosecType As String
    Dim iFoundClientinPM As Integer

    Public Property PeriodFrom As Date
        Get
            Return Me.m_PeriodFrom
        End Get
        Set(value As Date)
            ' The setter acts only on a real change, and each change recomputes m_FRSSE. A value
            ' set earlier through FRSSE is therefore replaced whenever PeriodFrom changes, so set
            ' FRSSE after PeriodFrom if a specific value is needed.
            If Me.m_PeriodFrom <> value Then
                Me.m_PeriodFrom = value
                ' The string literals are converted to Date for the comparison. A start on or
                ' after the first literal gives 3, a start on or after the second but before the
                ' first gives 1, and anything earlier gives 0.
                If Me.m_PeriodFrom >= "01/01/2015" Then
                    Me.m_FRSSE = 3
                ElseIf Me.m_PeriodFrom >= "06/04/2008" Then
                    Me.m_FRSSE = 1
                Else
                    Me.m_FRSSE = 0
                End If
                ' A change marks the object dirty only outside loading, so values assigned while
                ' the base class is loading do not count as user edits.
                If Not Me.m_Loading Then
                    Me.m_Dirty = True
                End If
            End If
        End Set
    End Property

    Public Property PeriodTo As Date
        Get
            Return Me.m_PeriodTo
        End Get
        Set(value As Date)
            If Me.m_PeriodTo <> value Then
                Me.m_PeriodTo = value
                If Not Me.m_Loading Then
                    Me.m_Dirty = True
                End If
            End If
        End Set
    End Property

    Public Property FRSSE As Long
        Get
            Return Me.m_FRSSE
        End Get
        Set(value As Long)
            If Me.m_FRSSE <> value Then
                Me.m_FRSSE = value
                If Not Me.m_Loading Then
                    Me.m_Dirty = True
                End If
            End If
        End Set
    End Property

    Public Property Status As Long
        Get
            Return Me.m_Status
        End Get
        Set(value As Long)
            If Me.m_Status <> value Then
                Me.m_Status = value
                If Not Me.m_Loading Then
                    Me.m_Dirty = True
                End If
            End If
        End Set
    End Property

    ''' <summary>
    ''' Has no setter. Its only assignment in this class is in InsertData, which sets it to
    ''' Date.Today with no time part.
    ''' </summary>
    Public ReadOnly Property DateCreated As Date
        Get
            Return Me.m_DateCreated
        End Get
    End Property

    Public Property UseRegisteredAddress As Boolean
        Get
            Return Me.m_UserRegAddr
        End Get
        Set(value As Boolean)
            If Me.m_UserRegAddr <> value Then
                Me.m_UserRegAddr = value
                If Not Me.m_Loading Then
                    Me.m_Dirty = True
                End If
            End If
        End Set
    End Property

    ''' <summary>
    ''' The result follows m_Charity. A ProductID read after CheckLicense therefore reflects the
    ''' pIsCharity argument of that call, not the loaded client type.
    ''' </summary>
    Public Overrides ReadOnly Property ProductID As OtherProduct
        Get
            If m_Charity = True Then
                Return OtherProduct.APCharities
            Else
                Return OtherProduct.AP
            End If
        End Get
    End Property
    ''' <summary>
    ''' DeleteAPRecords appends one line to the backing field for each table it changes, and never
    ''' clears it. The caller must reset the message before a new deletion if it wants only that
    ''' run's counts.
    ''' </summary>
    Public Property InformationMessage As String
        Get
            Return m_sInfo
        End Get
        Set(value As String)
            m_sInfo = value
        End Set
    End Property


#End Region
#Region "Public Methods"
    ''' <summary>
    ''' Stores the reference number and reports success without reading any data, so none of the
    ''' other fields change.
    ''' </summary>
    Public Overrides Function Load(ByVal pRefNo As Long) As Boolean

        Dim bSuccess As Boolean = True

        Me.m_RefNo = pRefNo

        Return bSuccess

    End Function
    ''' <summary>
    ''' Returns True and changes no state; the REPID argument is not used.
    ''' </summary>
    Public Overrides Function Load(ByVal pREPID As String) As Boolean

        Dim bSuccess As Boolean = True

        Return bSuccess

    End Function

    ''' <summary>
    ''' Writes three rows: SYS_COMPANY first, whose identity becomes m_RefNo, then SYS_COMPANYEXTRA
    ''' and SYS_COMPANYEXTRA1 keyed by that identity. bCards counts failed steps after the first
    ''' insert, and the Finally block uses it to remove a partly written company so that no half
    ''' record is left behind.
    ''' </summary>
    Protected Overrides Function InsertData(Optional pClientstore_RefNo As Long = 0) As Boolean

        Dim bSuccess As Boolean = False
        Dim sbSQL As New StringBuilder
        Dim sbValues As New StringBuilder
        Dim params(21) As System.Data.Common.DbParameter
        Dim params1(4) As System.Data.Common.DbParameter
        Dim params2(3) As System.Data.Common.DbParameter
        Dim IdentityReturn As Long = 0
        Dim bProceed As Boolean = True
        Dim bCards As Long = 0


        ' With a ClientStore reference, the client's fields are copied in first and the row is
        ' marked as part-created. If that lookup finds no row, nothing is inserted and the method
        ' returns False.
        If pClientstore_RefNo > 0 Then
            If Me.GetCMData(pClientstore_RefNo) = True Then
                m_PartCreate = True
            Else
                bProceed = False
            End If
        End If

        If bProceed Then

            ' A REPID that reads "n/a" in any letter case, or is empty, is replaced with a new
            ' GUID before any SQL runs. That GUID is the key UpdateData and GetServiceStatus later
            ' search on.
            If Me.m_REPID.ToLower.Equals("n/a") OrElse
                String.IsNullOrEmpty(Me.m_REPID) Then
                Me.REPID = GlobalFunctions.CreateSafeGUID
            End If
            m_DateCreated = Date.Today

            Try

                ' The column list and the VALUES list are built in step, and each column also
                ' fills one params slot. Adding a column means enlarging params(21) and keeping
                ' the column, the placeholder and the slot index matched.
                sbSQL.Append("INSERT INTO SYS_COMPANY (")
                sbValues.Append(" VALUES(")


                sbSQL.Append("[TypeOfACC], ")
                sbValues.Append("@TYPE, ")
                ' AccType turns the type text into the numeric code. For example, "LLP" gives 3
                ' and an unrecognised company type gives 2.
                params(0) = clsClientM.Parameter("@TYPE", Me.AccType(m_Type))

                sbSQL.Append("Company_Name, ")
                sbValues.Append("@COMPNAME, ")
                ' Empty or null text is sent as String.Empty, so the row gets an empty string in
                ' that column rather than a null.
                If String.IsNullOrEmpty(m_Company.Name) Then
                    params(1) = clsClientM.Parameter("@COMPNAME", String.Empty)
                Else
                    params(1) = clsClientM.Parameter("@COMPNAME", m_Company.Name)
                End If

                sbSQL.Append("Address1, ")
                sbValues.Append("@ADR1, ")
                ' The business address lines come from the slot chosen by m_BusinessAddressIn and
                ' are cut to 50 characters with Left. For example, a 62-character line is stored
                ' as its first 50 characters; postcodes are passed uncut.
                If String.IsNullOrEmpty(Me.m_Address(Me.m_BusinessAddressIn).Address1) Then
                    params(2) = clsClientM.Parameter("@ADR1", String.Empty)
                Else
                    params(2) = clsClientM.Parameter("@ADR1", Microsoft.VisualBasic.Left(Me.m_Address(Me.m_BusinessAddressIn).Address1, 50))
                End If

                sbSQL.Append("Address2, ")
                sbValues.Append("@ADR2, ")
                If String.IsNullOrEmpty(Me.m_Address(Me.m_BusinessAddressIn).Address2) Then
                    params(3) = clsClientM.Parameter("@ADR2", String.Empty)
                Else
                    params(3) = clsClientM.Parameter("@ADR2", Microsoft.VisualBasic.Left(Me.m_Address(Me.m_BusinessAddressIn).Address2, 50))
                End If

                sbSQL.Append("Address3, ")
                sbValues.Append("@ADR3, ")
                If String.IsNullOrEmpty(Me.m_Address(Me.m_BusinessAddressIn).Address3) Then
                    params(4) = clsClientM.Parameter("@ADR3", String.Empty)
                Else
                    params(4) = clsClientM.Parameter("@ADR3", Microsoft.VisualBasic.Left(Me.m_Address(Me.m_BusinessAddressIn).Address3, 50))
                End If

                sbSQL.Append("Address4, ")
                sbValues.Append("@ADR4, ")
                If String.IsNullOrEmpty(Me.m_Address(Me.m_BusinessAddressIn).Address4) Then
                    params(5) = clsClientM.Parameter("@ADR4", String.Empty)
                Else
                    params(5) = clsClientM.Parameter("@ADR4", Microsoft.VisualBasic.Left(Me.m_Address(Me.m_BusinessAddressIn).Address4, 50))
                End If

                sbSQL.Append("Postcode, ")
                sbValues.Append("@PostCode, ")
                If String.IsNullOrEmpty(Me.m_Address(Me.m_BusinessAddressIn).Postcode) Then
                    params(6) = clsClientM.Parameter("@PostCode", String.Empty)
                Else
                    params(6) = clsClientM.Parameter("@PostCode", Me.m_Address(Me.m_BusinessAddressIn).Postcode)
                End If

                sbSQL.Append("Start_Date, ")
                sbValues.Append("@SDate, ")
                params(7) = clsClientM.Parameter("@SDate", m_PeriodFrom)

                sbSQL.Append("Finish_Date, ")
                sbValues.Append("@EDate, ")
                params(8) = clsClientM.Parameter("@EDate", m_PeriodTo)

                sbSQL.Append("VAT, ")
                sbValues.Append("@VAT, ")
                If String.IsNullOrEmpty(m_Company.VAT) Then
                    params(9) = clsClientM.Parameter("@VAT", String.Empty)
                Else
                    params(9) = clsClientM.Parameter("@VAT", m_Company.VAT)

                End If
                sbSQL.Append("Status, ")
                sbValues.Append("@Status, ")
                params(10) = clsClientM.Parameter("@Status", m_Status)

                sbSQL.Append("Date_Created, ")
                sbValues.Append("@CDate, ")
                params(11) = clsClientM.Parameter("@CDate", m_DateCreated)

                sbSQL.Append("Registered_No, ")
                sbValues.Append("@RegNo, ")
                If String.IsNullOrEmpty(m_Company.RegNo) Then
                    params(12) = clsClientM.Parameter("@RegNo", String.Empty)
                Else
                    params(12) = clsClientM.Parameter("@RegNo", m_Company.RegNo)
                End If

                ' The registered address always comes from slot 2, whichever slot supplies the
                ' business address. GetCMData can point both at slot 2 when slots 0 and 1 are
                ' blank.
                sbSQL.Append("RegAddress1, ")
                sbValues.Append("@RADR1, ")
                If String.IsNullOrEmpty(Me.m_Address(2).Address1) Then
                    params(13) = clsClientM.Parameter("@RADR1", String.Empty)
                Else
                    params(13) = clsClientM.Parameter("@RADR1", Microsoft.VisualBasic.Left(Me.m_Address(2).Address1, 50))
                End If

                sbSQL.Append("RegAddress2, ")
                sbValues.Append("@RADR2, ")
                If String.IsNullOrEmpty(Me.m_Address(2).Address2) Then
                    params(14) = clsClientM.Parameter("@RADR2", String.Empty)
                Else
                    params(14) = clsClientM.Parameter("@RADR2", Microsoft.VisualBasic.Left(Me.m_Address(2).Address2, 50))
                End If

                sbSQL.Append("RegAddress3, ")
                sbValues.Append("@RADR3, ")
                If String.IsNullOrEmpty(Me.m_Address(2).Address3) Then
                    params(15) = clsClientM.Parameter("@RADR3", String.Empty)
                Else
                    params(15) = clsClientM.Parameter("@RADR3", Microsoft.VisualBasic.Left(Me.m_Address(2).Address3, 50))
                End If

                sbSQL.Append("RegAddress4, ")
                sbValues.Append("@RADR4, ")
                If String.IsNullOrEmpty(Me.m_Address(2).Address4) Then
                    params(16) = clsClientM.Parameter("@RADR4", String.Empty)
                Else
                    params(16) = clsClientM.Parameter("@RADR4", Microsoft.VisualBasic.Left(Me.m_Address(2).Address4, 50))
                End If

                sbSQL.Append("RegPostcode, ")
                sbValues.Append("@RPostCode, ")
                If String.IsNullOrEmpty(Me.m_Address(2).Postcode) Then
                    params(17) = clsClientM.Parameter("@RPostCode", String.Empty)
                Else
                    params(17) = clsClientM.Parameter("@RPostCode", Me.m_Address(2).Postcode)
                End If

                sbSQL.Append("UseRegisterdAdd, ")
                sbValues.Append("@URA, ")
                params(18) = clsClientM.Parameter("@URA", m_UserRegAddr)

                sbSQL.Append("Corporate, ")
                sbValues.Append("@CORP, ")
                ' The Corporate column takes m_CharityIncorporated, which only the "charity
                ' incorporated" type sets to True in GetCMData.
                params(19) = clsClientM.Parameter("@CORP", m_CharityIncorporated)


                sbSQL.Append("[LocationReg], ")
                sbValues.Append("@PlaceOfReg, ")
                If String.IsNullOrEmpty(m_PlaceOfRegistration) Then
                    params(20) = clsClientM.Parameter("@PlaceOfReg", String.Empty)
                Else
                    params(20) = clsClientM.Parameter("@PlaceOfReg", m_PlaceOfRegistration)
                End If

                ' Nationality maps the legislation country text to a code. For example, "Scotland"
                ' gives 1, "England & Wales" gives 0, and an empty or unknown value gives -1.
                Dim l As Long = Me.Nationality(Me.m_CountryforLegislation)
                ' The last column closes both lists with ")", after which the VALUES text is
                ' appended to the column text to form one statement.
                sbSQL.Append("Nationality) ")
                sbValues.Append("@NATION) ")
                params(21) = clsClientM.Parameter("@NATION", l)

                sbSQL.Append(sbValues.ToString)

                ' The returned identity must be positive to continue. It becomes m_RefNo and is
                ' the COMP_ID of both extra rows, so the extra inserts cannot run before this one.
                IdentityReturn = clsClientM.ExecuteNonQueryWithReturnIdentity(clsClientM.APConnectionString, sbSQL.ToString, params)

                If IdentityReturn > 0 Then
                    Me.m_RefNo = IdentityReturn
                    sbSQL.Clear()
                    sbValues.Clear()

                    sbSQL.Append("INSERT INTO SYS_COMPANYEXTRA (")
                    sbValues.Append(" VALUES(")


                    sbSQL.Append("[COMP_ID], ")
                    sbValues.Append("@CompID, ")
                    params1(0) = clsClientM.Parameter("@CompID", m_RefNo)

                    sbSQL.Append("[FRSSE], ")
                    sbValues.Append("@FRSSE, ")
                    params1(1) = clsClientM.Parameter("@FRSSE", m_FRSSE)

                    sbSQL.Append("[ClientID], ")
                    sbValues.Append("@ClientID, ")
                    If String.IsNullOrEmpty(m_ClientID) Then
                        params1(2) = clsClientM.Parameter("@ClientID", String.Empty)
                    Else
                        params1(2) = clsClientM.Parameter("@ClientID", m_ClientID)
                    End If


                    sbSQL.Append("REPID, ")
                    sbValues.Append("@REPID, ")
                    ' REPID is stored only in SYS_COMPANYEXTRA. UpdateData and GetServiceStatus
                    ' both reach the company row through this column.
                    params1(3) = clsClientM.Parameter("@REPID", Me.m_REPID)

                    sbSQL.Append("PartCreate)")
                    sbValues.Append("@PC)")
                    params1(4) = clsClientM.Parameter("@PC", Me.m_PartCreate)

                    sbSQL.Append(sbValues.ToString)

                    IdentityReturn = clsClientM.ExecuteNonQueryWithReturnIdentity(clsClientM.APConnectionString, sbSQL.ToString, params1)

                    ' A failed second insert raises bCards, so the Finally block deletes the
                    ' SYS_COMPANY row just created, and the third insert is skipped.
                    If IdentityReturn > 0 Then

                        bSuccess = True

                    Else
                        bSuccess = False
                        bCards += 1
                    End If

                    If bSuccess Then
                        sbSQL.Clear()
                        sbValues.Clear()

                        ' SYS_COMPANYEXTRA1 is written only after SYS_COMPANYEXTRA succeeded. Its
                        ' COMP_ID is the same m_RefNo.
                        sbSQL.Append("INSERT INTO SYS_COMPANYEXTRA1 (")
                        sbValues.Append(" VALUES(")
                        sbSQL.Append("[Comp_ID], ")
                        sbValues.Append("@CompID, ")
                        params2(0) = clsClientM.Parameter("@CompID", m_RefNo)

                        sbSQL.Append("[Guarantee],")
                        sbValues.Append("@GNT, ")
                        params2(1) = clsClientM.Parameter("@GNT", m_Guarantee)

                        sbSQL.Append("[CharRegNo],")
                        sbValues.Append("@CharRegNo, ")
                        If String.IsNullOrEmpty(m_CharityRegistrationNumber) Then
                            params2(2) = clsClientM.Parameter("@CharRegNo", String.Empty)
                        Else
                            params2(2) = clsClientM.Parameter("@CharRegNo", m_CharityRegistrationNumber)
                        End If

                        sbSQL.Append("[CharTru])")
                        sbValues.Append("@CharTru) ")
                        params2(3) = clsClientM.Parameter("@CharTru", m_CharitableTrust)
                        sbSQL.Append(sbValues.ToString)

                        IdentityReturn = clsClientM.ExecuteNonQueryWithReturnIdentity(clsClientM.APConnectionString, sbSQL.ToString, params2)

                        If IdentityReturn > 0 Then
                            bSuccess = True
                        Else
                            bCards += 1
                            bSuccess = False
                        End If
                    End If
                Else
                    ' If the first insert returns no identity, bCards stays 0, so the Finally
                    ' block deletes nothing and the method returns False.
                    bSuccess = False
                End If
            Catch ex As Exception

                ' The failure is counted before the exception is rethrown, so the Finally cleanup
                ' still runs before the exception reaches the caller.
                bSuccess = False
                bCards += 1

                Throw

            Finally
                'If we did not successfully complete the insert
                If bCards > 0 AndAlso Me.m_RefNo <> 0 Then
                    ' Cleanup runs only when a step failed and m_RefNo is non-zero. For example,
                    ' if the SYS_COMPANYEXTRA1 insert returns 0, bCards is 1 and
                    ' DeleteCompanyRecord removes the company and both extra rows for that RefNo.
                    DeleteCompanyRecord(Me.m_RefNo)

                End If
            End Try

        End If


        Return bSuccess

    End Function
    ''' <summary>
    ''' Updates all three tables in one joined statement, keyed on REPID. When pOldGUID is given,
    ''' the rows matching the old REPID also have their REPID rewritten to pGUID.
    ''' </summary>
    Protected Overrides Function UpdateData(Optional ByVal pClientStore_RefNo As Long = 0, _
           Optional ByVal pGUID As String = "N/A", Optional pOldGUID As String = "") As Boolean

        Dim bSuccess As Boolean = False
        Dim sbSQL As New StringBuilder
        Dim params As System.Data.Common.DbParameter()
        Dim bOK As Boolean = True


        ' With a ClientStore reference, the fields are reloaded and the loaded REPID replaces
        ' pGUID as the key. A missing row, or a REPID equal to exactly "N/A", stops the update and
        ' the method returns False without running any query.
        If pClientStore_RefNo > 0 Then

            If Me.GetCMData(pClientStore_RefNo) = False Then
                bOK = False
            Else
                If Me.m_REPID = "N/A" Then
                    bOK = False
                Else
                    pGUID = Me.m_REPID
                End If
            End If
        End If

        If bOK Then
            Try
                If String.IsNullOrEmpty(pOldGUID) Then
                    ' params has 18 elements, indices 0 to 17, without an old GUID, and 19 with
                    ' one. The extra slot holds @OREPID for the WHERE clause.
                    ReDim params(17)
                Else
                    ReDim params(18)
                End If

                ' The SET columns belong to all three joined tables, so only a company that has
                ' both extra rows is matched. The type, period dates, status, FRSSE, Corporate,
                ' guarantee and trust flags are not part of this update.
                sbSQL.Append("UPDATE (SYS_COMPANY INNER JOIN SYS_COMPANYEXTRA ON SYS_COMPANY.Refno = SYS_COMPANYEXTRA.COMP_ID) INNER JOIN SYS_COMPANYEXTRA1 ON SYS_COMPANYEXTRA.COMP_ID = SYS_COMPANYEXTRA1.COMP_ID SET ")

                sbSQL.Append("Company_Name = @COMPNAME, ")
                If String.IsNullOrEmpty(m_Company.Name) Then
                    params(0) = clsClientM.Parameter("@COMPNAME", String.Empty)
                Else
                    params(0) = clsClientM.Parameter("@COMPNAME", m_Company.Name)
                End If

                sbSQL.Append("Address1 = @ADR1, ")
                If String.IsNullOrEmpty(Me.m_Address(Me.m_BusinessAddressIn).Address1) Then
                    params(1) = clsClientM.Parameter("@ADR1", String.Empty)
                Else
                    params(1) = clsClientM.Parameter("@ADR1", Microsoft.VisualBasic.Left(Me.m_Address(Me.m_BusinessAddressIn).Address1, 50))
                End If

                sbSQL.Append("Address2 = @ADR2, ")
                If String.IsNullOrEmpty(Me.m_Address(Me.m_BusinessAddressIn).Address2) Then
                    params(2) = clsClientM.Parameter("@ADR2", String.Empty)
                Else
                    params(2) = clsClientM.Parameter("@ADR2", Microsoft.VisualBasic.Left(Me.m_Address(Me.m_BusinessAddressIn).Address2, 50))
                End If

                sbSQL.Append("Address3 = @ADR3, ")
                If String.IsNullOrEmpty(Me.m_Address(Me.m_BusinessAddressIn).Address3) Then
                    params(3) = clsClientM.Parameter("@ADR3", String.Empty)
                Else
                    params(3) = clsClientM.Parameter("@ADR3", Microsoft.VisualBasic.Left(Me.m_Address(Me.m_BusinessAddressIn).Address3, 50))
                End If

                sbSQL.Append("Address4 = @ADR4, ")
                If String.IsNullOrEmpty(Me.m_Address(Me.m_BusinessAddressIn).Address4) Then
                    params(4) = clsClientM.Parameter("@ADR4", String.Empty)
                Else
                    params(4) = clsClientM.Parameter("@ADR4", Microsoft.VisualBasic.Left(Me.m_Address(Me.m_BusinessAddressIn).Address4, 50))
                End If

                sbSQL.Append("Postcode = @PostCode, ")
                If String.IsNullOrEmpty(Me.m_Address(Me.m_BusinessAddressIn).Postcode) Then
                    params(5) = clsClientM.Parameter("@PostCode", String.Empty)
                Else
                    params(5) = clsClientM.Parameter("@PostCode", Me.m_Address(Me.m_BusinessAddressIn).Postcode)
                End If


                sbSQL.Append("VAT = @VAT, ")
                If String.IsNullOrEmpty(m_Company.VAT) Then
                    params(6) = clsClientM.Parameter("@VAT", String.Empty)
                Else
                    params(6) = clsClientM.Parameter("@VAT", m_Company.VAT)

                End If


                sbSQL.Append("Registered_No = @RegNo, ")
                If String.IsNullOrEmpty(m_Company.RegNo) Then
                    params(7) = clsClientM.Parameter("@RegNo", String.Empty)
                Else
                    params(7) = clsClientM.Parameter("@RegNo", m_Company.RegNo)
                End If

                sbSQL.Append("RegAddress1 = @RADR1, ")
                If String.IsNullOrEmpty(Me.m_Address(2).Address1) Then
                    params(8) = clsClientM.Parameter("@RADR1", String.Empty)
                Else
                    params(8) = clsClientM.Parameter("@RADR1", Microsoft.VisualBasic.Left(Me.m_Address(2).Address1, 50))
                End If

                sbSQL.Append("RegAddress2 = @RADR2, ")
                If String.IsNullOrEmpty(Me.m_Address(2).Address2) Then
                    params(9) = clsClientM.Parameter("@RADR2", String.Empty)
                Else
                    params(9) = clsClientM.Parameter("@RADR2", Microsoft.VisualBasic.Left(Me.m_Address(2).Address2, 50))
                End If

                sbSQL.Append("RegAddress3 = @RADR3, ")
                If String.IsNullOrEmpty(Me.m_Address(2).Address3) Then
                    params(10) = clsClientM.Parameter("@RADR3", String.Empty)
                Else
                    params(10) = clsClientM.Parameter("@RADR3", Microsoft.VisualBasic.Left(Me.m_Address(2).Address3, 50))
                End If

                sbSQL.Append("RegAddress4 = @RADR4, ")
                If String.IsNullOrEmpty(Me.m_Address(2).Address4) Then
                    params(11) = clsClientM.Parameter("@RADR4", String.Empty)
                Else
                    params(11) = clsClientM.Parameter("@RADR4", Microsoft.VisualBasic.Left(Me.m_Address(2).Address4, 50))
                End If


                sbSQL.Append("RegPostcode = @RPostCode, ")
                If String.IsNullOrEmpty(Me.m_Address(2).Postcode) Then
                    params(12) = clsClientM.Parameter("@RPostCode", String.Empty)
                Else
                    params(12) = clsClientM.Parameter("@RPostCode", Me.m_Address(2).Postcode)
                End If


                sbSQL.Append("CharRegNo = @CharReg, ")
                If String.IsNullOrEmpty(m_CharityRegistrationNumber) Then
                    params(13) = clsClientM.Parameter("@CharReg", String.Empty)
                Else
                    params(13) = clsClientM.Parameter("@CharReg", m_CharityRegistrationNumber)
                End If


                Dim l As Long = Me.Nationality(Me.m_CountryforLegislation)
                sbSQL.Append("Nationality = @NATION, ")
                params(14) = clsClientM.Parameter("@NATION", l)

                sbSQL.Append("[LocationReg] = @PlaceOfReg, ")
                If String.IsNullOrEmpty(m_PlaceOfRegistration) Then
                    params(15) = clsClientM.Parameter("@PlaceOfReg", String.Empty)
                Else
                    params(15) = clsClientM.Parameter("@PlaceOfReg", m_PlaceOfRegistration)
                End If

                ' Without an old GUID, the WHERE clause matches REPID = pGUID. With one, REPID is
                ' also rewritten. For example, pOldGUID "A" and pGUID "B" change every joined row
                ' whose REPID is "A" so that its REPID becomes "B".
                If String.IsNullOrEmpty(pOldGUID) Then
                    sbSQL.Append("PMTypeChange = @PMCHG ")
                    params(16) = clsClientM.Parameter("@PMCHG", Me.m_PMTypeChange)
                    sbSQL.Append("WHERE  [REPID] = @REPID")
                    params(17) = clsClientM.Parameter("@REPID", pGUID)
                Else
                    sbSQL.Append("PMTypeChange = @PMCHG, ")
                    params(16) = clsClientM.Parameter("@PMCHG", Me.m_PMTypeChange)
                    sbSQL.Append("RepID = @REPID ")
                    params(17) = clsClientM.Parameter("@REPID", pGUID)
                    sbSQL.Append("WHERE  [REPID] = @OREPID")
                    params(18) = clsClientM.Parameter("@OREPID", pOldGUID)
                End If

                ' The returned value is ignored, so bSuccess is True whenever no exception occurs,
                ' even if no row matched the REPID.
                clsClientM.ExecuteNonQueryWithReturnIdentity(clsClientM.APConnectionString,
                                                         sbSQL.ToString,
                                                         params)

                bSuccess = True
            Catch ex As Exception

                bSuccess = False
                Throw
            End Try
        End If

        Return bSuccess

    End Function
    ''' <summary>
    ''' Reads one ClientStore row through ClientStoreBLL and copies its type, IDs, three address
    ''' slots and registration data into the inherited fields. It also sets the charity flags, the
    ''' guarantee marker and the business address slot. It returns False when no row comes back and
    ''' rethrows any error.
    ''' </summary>
    Protected Overrides Function GetCMData(pRefNo As Long) As Boolean

        Dim bSuccess As Boolean = False
        Dim cmdata As DataRow = Nothing
        Dim vClientStorebll As New ClientStoreBLL

        Try
            cmdata = vClientStorebll.GetClientDetailForService(pRefNo)
            If Not cmdata Is Nothing Then

                Me.m_Type = NzString(cmdata("TYPE"), "")


                ' The type text is compared in lower case. Every other type clears all three
                ' charity flags, so reloading a client that moved from a charity to a company also
                ' switches ProductID back to AP.
                Select Case Me.m_Type.ToLower
                    Case "charity incorporated"
                        m_Charity = True
                        m_CharitableTrust = False
                        m_CharityIncorporated = True
                    Case "charity unincorporated"
                        m_Charity = True
                        m_CharitableTrust = False
                        m_CharityIncorporated = False
                    Case "charitable trust"
                        m_Charity = True
                        m_CharitableTrust = True
                        m_CharityIncorporated = False
                    Case Else
                        m_Charity = False
                        m_CharitableTrust = False
                        m_CharityIncorporated = False
                End Select

                Me.m_ClientID = NzString(cmdata("CLIENTID"), "")
                ' REPID falls back to "N/A" while m_OldRepID falls back to an empty string.
                ' UpdateData tests for exactly "N/A", and InsertData replaces "n/a" with a new
                ' GUID.
                Me.m_REPID = NzString(cmdata("GUIDAP"), "N/A")

                Me.m_OldRepID = NzString(cmdata("GUIDAP"), "")


                Me.m_Address(0).Address1 = NzString(cmdata("1Address1"), "")
                Me.m_Address(0).Address2 = NzString(cmdata("1Address2"), "")
                Me.m_Address(0).Address3 = NzString(cmdata("1Address3"), "")
                Me.m_Address(0).Address4 = NzString(cmdata("1Address4"), "")
                Me.m_Address(0).Postcode = NzString(cmdata("1Postcode"), "")
                ' The flag is True when the five fields joined together still have text after
                ' Trim. For example, a slot holding only a postcode counts as present, and a slot
                ' of spaces does not.
                Me.m_Addresses(0) = (Me.m_Address(0).Address1 & _
                                    Me.m_Address(0).Address2 & _
                                    Me.m_Address(0).Address3 & _
                                    Me.m_Address(0).Address4 & _
                                    Me.m_Address(0).Postcode).Trim().Length > 0

                Me.m_Address(1).Address1 = NzString(cmdata("2Address1"), "")
                Me.m_Address(1).Address2 = NzString(cmdata("2Address2"), "")
                Me.m_Address(1).Address3 = NzString(cmdata("2Address3"), "")
                Me.m_Address(1).Address4 = NzString(cmdata("2Address4"), "")
                Me.m_Address(1).Postcode = NzString(cmdata("2Postcode"), "")
                Me.m_Addresses(1) = (Me.m_Address(1).Address1 & _
                                    Me.m_Address(1).Address2 & _
                                    Me.m_Address(1).Address3 & _
                                    Me.m_Address(1).Address4 & _
                                    Me.m_Address(1).Postcode).Trim().Length > 0

                Me.m_Address(2).Address1 = NzString(cmdata("3Address1"), "")
                Me.m_Address(2).Address2 = NzString(cmdata("3Address2"), "")
                Me.m_Address(2).Address3 = NzString(cmdata("3Address3"), "")
                Me.m_Address(2).Address4 = NzString(cmdata("3Address4"), "")
                Me.m_Address(2).Postcode = NzString(cmdata("3Postcode"), "")
                Me.m_Addresses(2) = (Me.m_Address(2).Address1 & _
                                    Me.m_Address(2).Address2 & _
                                    Me.m_Address(2).Address3 & _
                                    Me.m_Address(2).Address4 & _
                                    Me.m_Address(2).Postcode).Trim().Length > 0


                Me.m_CharityRegistrationNumber = NzString(cmdata("CharityRegistrationNumber"), "")
                Me.m_PlaceOfRegistration = NzString(cmdata("PlaceOfReg"), "")
                ' When CountryForLegislation gives nothing, PlaceOfReg is used as the default.
                ' Nationality then maps that text, which gives -1 for anything other than its
                ' three known values.
                Me.m_CountryforLegislation = NzString(cmdata("CountryForLegislation"), NzString(cmdata("PlaceOfReg"), ""))

                Me.m_Company.VAT = NzString(cmdata("VATno"), "")
                Me.m_Company.UTR = NzString(cmdata("UTR"), "")

                Me.m_Company.RegNo = NzString(cmdata("RegisteredNo"), "")

                Select Case Me.m_Type.ToLower
                    Case "individual"
                        m_Company.Name = Trim(NzString(cmdata("Title"), "") & " " _
                                                     & NzString(cmdata("Forename"), "") & " " _
                                                     & NzString(cmdata("Surname"), ""))

                        'We need to determine what BusinessAddress is set to use.
                        'Should always be 0 for Individuals
                        m_BusinessAddressIn = 0

                    ' A sole trader uses BNAME as the company name when it is not empty, or else
                    ' the joined person name. The business address is slot 1 when it has content,
                    ' and slot 0 otherwise.
                    Case "soletrader", "sole trader"
                        If NzString(cmdata("BNAME"), "").Equals("") Then
                            m_Company.Name = Trim(NzString(cmdata("Title"), "") & " " _
                                                     & NzString(cmdata("Forename"), "") & " " _
                                                     & NzString(cmdata("Surname"), ""))
                        Else
                            m_Company.Name = CStr(cmdata("BNAME"))
                        End If

                        If m_Addresses(1) Then
                            m_BusinessAddressIn = 1
                        Else
                            m_BusinessAddressIn = 0
                        End If
                    Case Else
                        Me.m_Company.Name = NzString(cmdata("Name"), "")
                        ' Only the substrings "Guarantee" and "guarantee" set m_Guarantee to -1.
                        ' Other letter cases do not match, and nothing here resets an earlier -1.
                        If m_Type.Contains("Guarantee") OrElse _
                           m_Type.Contains("guarantee") Then
                            m_Guarantee = -1
                        End If

                        'Work out what address to be placed in the BusinessAddress1 field. 
                        If Not m_Addresses(0) Then
                            ' Company and other types fall back from slot 0 to slot 1 to slot 2.
                            ' For example, a blank slot 0 with text in slot 1 gives 1, and blank
                            ' slots 0 and 1 give 2 even when slot 2 is also blank.
                            If Not m_Addresses(1) Then
                                m_BusinessAddressIn = 2
                            Else
                                m_BusinessAddressIn = 1
                            End If
                        Else
                            m_BusinessAddressIn = 0
                        End If
                End Select

                bSuccess = True

            Else

                bSuccess = False

            End If

        Catch ex As Exception

            bSuccess = False
            Throw
        End Try

        vClientStorebll = Nothing

        Return bSuccess

    End Function
    ''' <summary>
    ''' Deletes the company row and then both extra rows for one RefNo. The value is a Long, so it
    ''' can be formatted straight into the SQL. If one delete throws, the later ones are not run and
    ''' the exception is rethrown.
    ''' </summary>
    Private Function DeleteCompanyRecord(lRefNo As Long) As Boolean

        Dim sSQL As String = String.Format("DELETE FROM SYS_COMPANY WHERE RefNo = {0}", lRefNo)
        Dim bSuccess As Boolean = True

        Try

            clsClientM.ExecuteNonQueryWithReturnIdentity(clsClientM.APConnectionString, sSQL, Nothing)

            sSQL = String.Format("DELETE FROM SYS_COMPANYEXTRA WHERE [COMP_ID] = {0}", lRefNo)
            clsClientM.ExecuteNonQueryWithReturnIdentity(clsClientM.APConnectionString, sSQL, Nothing)

            sSQL = String.Format("DELETE FROM SYS_COMPANYEXTRA1 WHERE [COMP_ID] = {0}", lRefNo)
            clsClientM.ExecuteNonQueryWithReturnIdentity(clsClientM.APConnectionString, sSQL, Nothing)

        Catch ex As Exception

            bSuccess = False

            Throw

        End Try
        Return bSuccess

    End Function

    ''' <summary>
    ''' Maps type text to the TypeOfACC code, ignoring case: partnership 1, individual or sole
    ''' trader 0, the three charity types 4, LLP 3, and anything else 2. SetClient turns these codes
    ''' back into type names, and it also treats 5 as a company and 6 as an LLP.
    ''' </summary>
    Private Function AccType(ByVal Type As String) As Long

        Dim i As Long = 0  'defaults to a Sole Trader
        Select Case Type.ToLower
            Case "partnership"
                i = 1
            Case "individual", "soletrader", "sole trader"
                i = 0
            Case "charity incorporated", "charity unincorporated", "charitable trust"
                i = 4
            Case "llp"

                i = 3
            Case Else
                i = 2   'a Company
        End Select

        Return i

    End Function
    ''' <summary>
    ''' Maps the text "england and wales" or "england &amp; wales" to 0, "scotland" to 1 and "cross
    ''' border" to 2, ignoring case. Any other value, including an empty string, gives -1.
    ''' </summary>
    Private Function Nationality(ByVal pNationString As String) As Long

        Dim l As Long = 0

        Select Case pNationString.ToLower

            Case "england and wales", "england & wales"
                l = 0
            Case "scotland"
                l = 1

            Case "cross border"
                l = 2
            Case Else
                l = -1
        End Select
        Return l
    End Function

#Region "iLicensible - Interface Implementations"

    ''' <summary>
    ''' Decides whether one more company may be created and reports how many remain through
    ''' pRemaining. A registered module counts non-archived rows created in the year before expiry.
    ''' An unregistered one allows a small fixed number of non-charity rows. The pIsCharity argument
    ''' is also stored in m_Charity, which changes ProductID.
    ''' </summary>
    Public Overrides Function CheckLicense(ByRef pRemaining As Long, ByRef pRegistered As Boolean,
                                           Optional ByRef pGUID As String = "", Optional pIsCharity As Boolean = False) As Boolean

        Dim vAllow As Boolean = False
        Dim CountRows As DataTable
        Dim vSQL As New System.Text.StringBuilder
        Dim vParams(1) As System.Data.Common.DbParameter
        Dim lExisting As Long = 0
        Dim lAllowed As Long = 0
        Dim sExpiry As String = String.Empty
        Dim sOldExpiry As String = String.Empty
        Dim vWhatDB As New LanviriaDatabase

        vWhatDB = LanviriaDatabase.AP


        Me.m_Charity = pIsCharity

        ' IsModuleRegistered returns the allowed count and fills sExpiry. Any non-zero count is
        ' then treated as registered.
        lAllowed = clsClientM.IsModuleRegistered(CType(Me, iLicensible), sExpiry)

        If sExpiry <> "" Then
            ' The window start is exactly one year before the expiry date, and the window is
            ' applied to Date_Created through BETWEEN, which includes both ends.
            sOldExpiry = DateAdd("yyyy", -1, CDate(sExpiry))
        End If

        If lAllowed Then
            pRegistered = True
            vSQL.Append("SELECT Refno FROM [SYS_COMPANY] WHERE archive = false ")
            ' Code 4 is the charity code used by AccType, so charities and other companies are
            ' counted separately against their own allowance.
            If Me.m_Charity Then
                vSQL.Append("AND TypeOfAcc = 4 ")
            Else
                vSQL.Append("AND TypeOfAcc <> 4 ")
            End If
            vSQL.Append("AND (Date_Created BETWEEN @SD AND @ED) ")

            vParams(0) = clsClientM.Parameter("@SD", CDate(sOldExpiry))
            vParams(1) = clsClientM.Parameter("@ED", CDate(sExpiry))

            If Me.m_Charity = False Then
                ' AND binds before OR in SQL, so for non-charities any non-archived row with Refno
                ' below 3 is counted as well, whatever its type or creation date.
                vSQL.Append("OR (Refno <3 and archive =false)")
            End If
            CountRows = clsClientM.ExecuteTable2(clsClientM.APConnectionString, vSQL.ToString, vWhatDB, vParams)

            If CountRows IsNot Nothing Then
                lExisting = CountRows.Rows.Count
            End If
            CountRows = Nothing

            ' One is added to the allowance before the comparison. For example, an allowance of 10
            ' becomes 11; 4 existing rows leave 7 remaining, and 11 existing rows leave 0 and
            ' deny.
            lAllowed = lAllowed + 1

            If lExisting = 0 And lAllowed > 0 Then
                vAllow = True
                pRemaining = lAllowed
            Else
                If lExisting > 0 Then
                    If lExisting < lAllowed Then
                        vAllow = True
                        pRemaining = lAllowed - lExisting
                    Else
                        vAllow = False
                        pRemaining = 0
                    End If

                End If


            End If


        Else

            ' Unregistered and not a charity: all non-archived rows are counted. Exactly one
            ' existing row allows one more, with pRemaining 1. Zero rows, or two or more, deny
            ' with pRemaining 0.
            If Me.m_Charity = False Then
                pRegistered = False
                vSQL.Append("SELECT Refno FROM [SYS_COMPANY] WHERE archive = false")
                CountRows = clsClientM.ExecuteTable2(clsClientM.APConnectionString, vSQL.ToString, vWhatDB, Nothing)

                If CountRows IsNot Nothing Then
                    lExisting = CountRows.Rows.Count
                End If
                CountRows = Nothing

                If lExisting < 2 And lExisting <> 0 Then
                    vAllow = True
                    pRemaining = 2 - lExisting
                Else
                    pRemaining = 0
                End If

            Else
                ' An unregistered charity is always denied, with pRemaining set to 0.
                pRegistered = False
                pRemaining = 0
            End If

        End If


        Return vAllow

    End Function

#End Region

    ''' <summary>
    ''' Returns the Status and a Period text, made by joining Start_Date and Finish_Date with "-",
    ''' for the company whose SYS_COMPANYEXTRA.REPID matches. When the AP connection string is empty
    ''' no query runs and Nothing is returned.
    ''' </summary>
    Public Overrides Function GetServiceStatus(pRepID As String) As System.Data.DataTable


        Dim vSQL As New StringBuilder
        Dim vParams(0) As System.Data.Common.DbParameter
        Dim dt As DataTable = Nothing

        Dim vWhichDB As New LanviriaDatabase
        vWhichDB = LanviriaDatabase.AP

        Try
            If Not String.IsNullOrEmpty(clsClientM.APConnectionString) Then

                vSQL.Append("SELECT SYS_COMPANY.STATUS, (SYS_Company.[Start_Date] & '-' & SYS_Company.[Finish_Date]) AS [Period] FROM SYS_COMPANY INNER JOIN SYS_COMPANYEXTRA ON SYS_COMPANY.Refno = SYS_COMPANYEXTRA.COMP_ID ")
                vSQL.Append("WHERE SYS_COMPANYEXTRA.REPID = @RepID")

                vParams(0) = clsClientM.Parameter("@RepID", pRepID)

                dt = clsClientM.ExecuteTable2(clsClientM.APConnectionString, vSQL.ToString, vWhichDB, vParams)


            End If

        Catch ex As Exception
            Throw
        End Try

        Return dt

    End Function

    ''' <summary>
    ''' Builds the executable path from the ExePath setting stored under "AP 2010" and "Controls".
    ''' It returns True only when that file exists, and starts the process without waiting for it.
    ''' </summary>
    Public Overrides Function Launch(RepID As String) As Boolean

        Dim lobjectID As String = "AP 2010"
        Dim lExeName As String = "LanviriaFinalAccounts.exe"
        Dim lExePath As String
        Dim vSuccess As Boolean = False  'set the return value to false - default.

        Try
            lExePath = clsClientM.sCatPath(GetSetting(lobjectID, "Controls", "ExePath", ""), lExeName)

            If My.Computer.FileSystem.FileExists(lExePath) Then

                vSuccess = True
                ' The argument is " -" plus the user code, followed by "!" and the REPID when
                ' there is a real REPID. For example, user code ABC and REPID X give " -ABC!X".
                If Not RepID = "N/A" AndAlso Not RepID = "" Then

                    Process.Start(lExePath, " -" & ClsUser.sUserCode & "!" + RepID)
                Else
                    Process.Start(lExePath, " -" & ClsUser.sUserCode)
                End If
            End If
        Catch ex As Exception

            vSuccess = False

            Throw

        End Try

        Return vSuccess

    End Function
    ''' <summary>
    ''' Reads every row of defaultlink. After the loop, sAPUSER and sAPTYPE hold the values of the
    ''' last row read, with DBNull turned into empty strings. Errors are shown in a message box
    ''' instead of being rethrown.
    ''' </summary>
    Private Sub SetDefaultLinks()

        Dim vSQL As String = "SELECT APUSER, APTYPE FROM defaultlink "

        Try
            Dim vDefaultLinks As DataTable = Dac.ExecDataReader(vSQL, False)
            Dim vDefaultRow As DataRow
            If vDefaultLinks IsNot Nothing Then
                If vDefaultLinks.Rows.Count > 0 Then
                    For Each vDefaultRow In vDefaultLinks.Rows
                        sAPUSER = IIf(IsDBNull(vDefaultRow("APUSER")), "", vDefaultRow("APUSER"))

                        sAPTYPE = IIf(IsDBNull(vDefaultRow("APTYPE")), "", vDefaultRow("APTYPE"))

                    Next vDefaultRow
                End If
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub
#End Region

#Region "iImportable - Interface Implementations"
    ''' <summary>
    ''' Builds the list of AP rows that are missing from ClientStore, then for each row inserts the
    ''' client, the contact and the company fields where needed, and registers an AP service per
    ''' period. Clients count toward result.Clients and services toward result.Matters.
    ''' </summary>
    Public Function ImportRecordsIntoPracticeManager(dtPMServices As DataTable, iCurrentPMClientCount As Long, _
                                                               Optional ByVal sAssessment As String = "", _
                                                               Optional ByVal iMaxNumber As Long = 0L, _
                                                               Optional bCreateFixedDeadlines As Boolean = False,
                                                               Optional lstTypes As List(Of PMSelectedObject) = Nothing) As stcImportResults Implements iImportable.ImportRecordsIntoPracticeManager

        Dim rsResults As DataTable
        Dim iRecordsToProcess As Long = 0L

        Dim lNumberToIncrementBy As Long = 0
        Dim iIncrementPercentBy As Long = 1
        Dim ParentRecord As String = String.Empty
        Dim bisFirstAPType As Boolean = False
        Dim lClientStoreReturn As Long = 0
        Dim lClientsInserted As Long = 0
        Dim vClientStoreBLL As New ClientStoreBLL
        Dim lServicesInserted As Long = 0
        Dim vContactBLL As New ContactBLL
        Dim lContactReturn As Long
        Dim lClientNumber As Long
        Dim sPeriod As String
        Dim sGUID As String
        Dim othguids As New clsOTHERGUIDs
        Dim totalOfficersInserted As Long = 0
        Dim counter As Long = 0
        Dim iPercentCounter As Long = 1
        Dim result As stcImportResults
        Dim vCompanyFieldsBLL As New ClientCompanyFieldsBLL

        Dim bHasAP As Boolean = False
        Dim dEnd As DateTime

        Try
            ' Set Defaults
            SetDefaultLinks()

            'Identify any records in the source that do not have a related record in practice manager.
            RaiseEvent ReportStatus("Retrieving AP data...", 0)
            ' IdentifyMissing reports progress from 0 to 50 through ParseAPSource. This loop
            ' continues the bar from 50 to 100.
            rsResults = IdentifyMissing(dtPMServices, iCurrentPMClientCount, iMaxNumber, lstTypes)

            Application.DoEvents()

            RaiseEvent ReportStatus("Importing...", 50)

            If rsResults IsNot Nothing AndAlso rsResults.Rows.Count > 0 Then

                iRecordsToProcess = rsResults.Rows.Count

                If iRecordsToProcess >= 50 Then

                    ' With 50 or more rows, a report is raised every ceil(n/50) rows, each adding
                    ' 1 percent; for example, 120 rows report every 3 rows. With fewer rows, each
                    ' row adds floor(50/n); for example, 7 rows add 7 each and reach 99 before the
                    ' final 100.
                    lNumberToIncrementBy = CLng(System.Math.Ceiling(iRecordsToProcess / 50 * iIncrementPercentBy))
                ElseIf iRecordsToProcess > 0 Then
                    lNumberToIncrementBy = 1
                    iIncrementPercentBy = CLng(System.Math.Floor(50 / iRecordsToProcess))
                End If

                For Each R As DataRow In rsResults.Rows

                    bHasAP = False
                    dEnd = System.DateTime.MinValue

                    ' A year end is set only when the day, month and year parts are all non-empty.
                    ' The parts are joined with "/" and parsed by Convert.ToDateTime, and the
                    ' result is stored back in the row's YearEnd column.
                    If R("YearEndDD").ToString.Length > 0 And R("YearEndMM").ToString.Length > 0 And R("YearEndYYYY").ToString.Length > 0 Then
                        bHasAP = True
                    End If

                    If bHasAP = True Then
                        dEnd = Convert.ToDateTime(CStr(R("YearEndDD") + "/" + R("YearEndMM") + "/" + R("YearEndYYYY")))

                        R("YearEnd") = dEnd
                    End If

                    'Ensure service is created for first rep-id instance and if f/d then for each subsequent AP
                    If bCreateFixedDeadlines Then
                        ' With fixed deadlines, the first row of each run of equal GUIDAP values
                        ' gets False and the later rows in the run get True. Without fixed
                        ' deadlines, every row gets True. For example, GUIDs A, A, B give False,
                        ' True, False.
                        If Not IsDBNull(R("GUIDAP")) Then
                            If ParentRecord <> R("GUIDAP") Then
                                ParentRecord = R("GUIDAP")
                                bisFirstAPType = False
                            Else
                                bisFirstAPType = True
                            End If
                        End If
                    Else
                        bisFirstAPType = True
                    End If

                    ' For Both rows, the client is inserted and marked Invisible once the running
                    ' total goes past iMaxNumber. For example, with 98 current clients and a
                    ' maximum of 100, the third inserted client makes 101 and is hidden.
                    If R("CopyWhat") = iImportable.CopyWhat.Both Then

                        lClientStoreReturn = 0
                        lClientsInserted += 1
                        R("Invisible") = (iCurrentPMClientCount + lClientsInserted) > iMaxNumber

                        lClientStoreReturn = vClientStoreBLL.InsertDataRow(R)

                        If lClientStoreReturn > 0 Then

                            ' This counter counts inserted clients, not officers, and it is
                            ' returned as result.Clients.
                            totalOfficersInserted += 1


                            'Update resultset with New Practice Manager Refno.

                            R("RefNo") = lClientStoreReturn
                            ' The new ClientStore refno replaces 0 in this row. UpdateResultset
                            ' then copies it to every results row with the same GUIDAP, so later
                            ' Service rows for the same client have a client to attach to.
                            R("ClientNo") = lClientStoreReturn

                            lContactReturn = vContactBLL.Add(R)

                            'Insert into Company Fields
                            If bHasAP = True Then
                                vCompanyFieldsBLL.Insert(R)
                            End If

                            'Check VAT Totals and Set VAT Threshold to True if Necessary
                            Dim dcVATTotals As Decimal = GetVatTotalsFromAP(R("APrefno"))

                            ' GetVatTotalsFromAP sums this company's figures by its AP refno. A
                            ' total above 85000 sets vat_threshold_exceeded on the ClientStore
                            ' rows with this GUIDAP.
                            CheckAPVATTotalsAndUpdateTaxThreshold(dcVATTotals, R("GUIDAP"))

                            'Add New Refno to ResultSet GUID
                            UpdateResultset(lClientStoreReturn, R("GUIDAP"), rsResults)

                        End If

                    End If

                    ' Rows marked None are skipped. A Service or Both row whose RefNo is still 0,
                    ' because no client was found or inserted, gets no service.
                    If R("CopyWhat") = iImportable.CopyWhat.Both OrElse R("CopyWhat") = iImportable.CopyWhat.Service Then

                        lClientNumber = R("RefNo")

                        If lClientNumber > 0 Then

                            sPeriod = R("Period")
                            sGUID = R("GUIDAP")

                            'Get the relevant GUIDS for client
                            othguids = vClientStoreBLL.getClientGUIDValues(lClientNumber, False)

                            'Update any related tables that refence the GUIDS
                            clsReflection.UpdateTablesContainingGUIDs(sGUID, "GUIDASSAP", "GUIDAP", othguids.TAX, othguids.AP, othguids.CT, othguids.Pay, _
                                                                        othguids.Trusts, othguids.P11D, lClientNumber)

                            If bHasAP = True Then
                                ' The YearEnd built above is also written into ClientCompanyFields
                                ' for the client when the row has all three date parts.
                                clsReflection.UpdateTableDateField("ClientCompanyFields", "YearEnd", "ClientRefNo", R("YearEnd"), lClientNumber)
                            End If


                            'Update the GUID field in the client store with the real UID retrieved from the total
                            'GUIDS object
                            If sGUID <> othguids.AP Then
                                ' When the AP GUID stored for the client differs from this row's
                                ' GUID, the client store is updated to this row's GUID, which is
                                ' the one the service below is created under.
                                vClientStoreBLL.UpdateGUID(lClientNumber, "GUIDAP", sGUID)
                            End If
                            Application.DoEvents()
                            Dim lSResult As Long = 0
                            ' A service is created per row with this GUID and period, using "Once"
                            ' and the first-row flag from above. Only positive results are counted
                            ' in result.Matters.
                            lSResult = clsServiceManager.AddLanviriaService("AP", sGUID, sPeriod, "Once", bisFirstAPType)

                            If lSResult > 0 Then
                                lServicesInserted += 1
                            End If

                        End If

                    End If

                    counter += 1
                    ' A report fires only when counter exactly reaches the next multiple of
                    ' lNumberToIncrementBy, so the reports stay in step with the slice sizes
                    ' worked out before the loop.
                    If lNumberToIncrementBy * iPercentCounter = counter Then
                        RaiseEvent ReportStatus("", iPercentCounter * iIncrementPercentBy + 50)
                        iPercentCounter += 1

                    End If
                    Application.DoEvents()
                Next

                RaiseEvent ReportStatus("Import Complete.", 100)

            End If

            ' On success and in the Catch below, the same counts are returned. Officers is always
            ' 0 for AP imports.
            result.Clients = totalOfficersInserted
            result.Matters = lServicesInserted
            result.Officers = 0
        Catch ex As Exception

            ' Any exception during the import is swallowed here, and the result reports the
            ' clients and services already written before the error.
            result.Clients = totalOfficersInserted
            result.Matters = lServicesInserted
            result.Officers = 0

        End Try

        Return result


    End Function
    ''' <summary>
    ''' Sums Year1 from T&amp;BClient for one Comp_ID over the listed GrpCode values and ranges,
    ''' with the ranges inclusive. A DBNull sum counts as 0, and the absolute value is returned, so
    ''' a total of -90000 becomes 90000.
    ''' </summary>
    Private Function GetVatTotalsFromAP(ByVal lclientref As Object) As Decimal

        Dim vSQL As String = "Select Sum(Year1) as Amount from [T&BClient] where [Comp_ID] = @CompID and (" _
                             + "[GrpCode] = 1000 or " _
                             + "[GrpCode] = 2000 or " _
                             + "[GrpCode] = 2010 or " _
                             + "[GrpCode] = 2400 or " _
                             + "([GrpCode] >= 2030 and [GrpCode] <= 2035) or " _
                             + "([GrpCode] >= 2220 and [GrpCode] <= 2222))"
        Dim vTable As DataTable
        Dim tmpAmount As Double
        Dim vParams(0) As System.Data.Common.DbParameter
        Dim vWhichDB As New LanviriaDatabase
        vWhichDB = LanviriaDatabase.AP

        Try

            vParams(0) = clsClientM.Parameter("@CompID", lclientref)
            vTable = clsClientM.ExecuteTable2(clsClientM.APConnectionString, vSQL, vWhichDB, vParams)

            If vTable.Rows.Count > 0 Then
                For Each vRow As DataRow In vTable.Rows
                    tmpAmount += Convert.ToDouble(IIf(IsDBNull(vRow.Item("amount")), 0, vRow.Item("amount")))
                Next vRow
            End If
        Catch ex As Exception
            Throw ex
        End Try

        Return Math.Abs(tmpAmount)

    End Function
    ''' <summary>
    ''' Acts only when the amount is strictly above 85000. The GUID is placed in a quoted literal
    ''' with single quotes doubled, and a Nothing GUID becomes an empty string.
    ''' </summary>
    Private Sub CheckAPVATTotalsAndUpdateTaxThreshold(ByVal dc_amt As Decimal, ByVal sGUID As String)

        Dim sSQL As String

        If dc_amt > 85000 Then
            'Update Tax Threshold flag on clientstore

            sSQL = "UPDATE clientstore SET vat_threshold_exceeded = True WHERE GUIDAP = '" & If(sGUID, "").Replace("'", "''") & "' "

            Try
                Dac.ExecNonQuery(sSQL)
            Catch ex As Exception
                Throw ex
            End Try
        End If

    End Sub
    ''' <summary>
    ''' Creates the results schema, loads the AP periods and the non-individual ClientStore rows,
    ''' and passes everything to ParseAPSource, which fills dtResults. Any error makes the result
    ''' Nothing and is rethrown.
    ''' </summary>
    Private Function IdentifyMissing(dtPMServices As DataTable, iCurrentPMClientCount As Long, iMaxNumber As Long, lstTypes As List(Of PMSelectedObject)) As DataTable

        Dim dtResults As New DataTable
        Dim dtAPSource As DataTable
        Dim dtPMClients As DataTable
        Dim APFields As New System.Text.StringBuilder
        Dim sSQLAPFields As String
        Dim sSQLPMFields As String

        Dim vWhichDB As New LanviriaDatabase
        vWhichDB = LanviriaDatabase.AP

        'Get the available Account periods
        APFields.Append("SELECT sc1.Refno, sc2.REPID, sc1.Company_Name, sc2.COMP_ID, sc2.ClientID, sc1.TypeOfAcc, sc1.Corporate, sc3.CharTru, sc1.Address1, sc1.Address2, ")
        APFields.Append("sc1.Address3, sc1.Address4, sc1.Postcode, sc2.ClientID, sc1.Registered_No, sc1.Start_Date, sc1.Finish_Date, sc1.VAT, sc1.LocationReg, ")
        APFields.Append("sc1.RegAddress1, sc1.RegAddress2, sc1.RegAddress3, sc1.RegAddress4, sc1.RegPostcode, sc3.guarantee, sc1.archive, sc3.dormant, sc1.useRegisterdAdd ")
        APFields.Append("FROM (SYS_COMPANY sc1 INNER JOIN SYS_COMPANYEXTRA sc2 ON sc1.Refno = sc2.COMP_ID) ")

        APFields.Append("INNER JOIN Sys_CompanyExtra1 sc3 ON sc1.Refno = sc3.Comp_Id ")

        ' Periods with no finish date never reach the import. The ORDER BY groups rows by REPID
        ' with the latest start first, and ParseAPSource walks the Rows collection in that order.
        APFields.Append("WHERE sc1.finish_date IS NOT NULL ")
        APFields.Append("ORDER BY sc2.REPID, sc1.Start_Date DESC, sc1.Finish_Date ")

        sSQLAPFields = APFields.ToString()


        'Get the unique list of preexisting PracticeManager clients
        sSQLPMFields = "SELECT * FROM [ClientStore] WHERE [TYPE] <> 'individual'"

        Try

            'Setup the structure for the results datatable
            Dim dtColumns As DataColumnCollection = dtResults.Columns

            'Add new columns to hold the GUID of the Accounts header
            'and an indication of whether the service needs to be copied or not

            dtColumns.Add("GUIDAP", GetType(String))
            ' The columns are named like the ClientStore fields that GetCMData reads, such as
            ' "1Address1", "3Postcode" and "GUIDAP". CopyWhat holds an iImportable.CopyWhat value
            ' that decides what the import loop writes.
            dtColumns.Add("CopyWhat", GetType(Long))

            dtColumns.Add("RefNo", GetType(Long))
            dtColumns.Add("ClientNo", GetType(Long))
            dtColumns.Add("Name", GetType(String))
            dtColumns.Add("Type", GetType(String))
            dtColumns.Add("RegisteredNo", GetType(String))
            dtColumns.Add("ClientID", GetType(String))

            dtColumns.Add("1Address1", GetType(String))
            dtColumns.Add("1Address2", GetType(String))
            dtColumns.Add("1Address3", GetType(String))
            dtColumns.Add("1Address4", GetType(String))
            dtColumns.Add("1Postcode", GetType(String))

            dtColumns.Add("2Address1", GetType(String))
            dtColumns.Add("2Address2", GetType(String))
            dtColumns.Add("2Address3", GetType(String))
            dtColumns.Add("2Address4", GetType(String))
            dtColumns.Add("2Postcode", GetType(String))

            dtColumns.Add("Period", GetType(String))
            dtColumns.Add("Invisible", GetType(Boolean))
            dtColumns.Add("PeriodFrom", GetType(Date))
            dtColumns.Add("PeriodTo", GetType(Date))

            dtColumns.Add("VATNo", GetType(String))
            dtColumns.Add("RegPlace", GetType(String))
            dtColumns.Add("CorpCharityFlag", GetType(Boolean))
            dtColumns.Add("CharityFlag", GetType(Boolean))
            dtColumns.Add("CosecType", GetType(String))
            dtColumns.Add("3Address1", GetType(String))
            dtColumns.Add("3Address2", GetType(String))
            dtColumns.Add("3Address3", GetType(String))
            dtColumns.Add("3Address4", GetType(String))
            dtColumns.Add("3Postcode", GetType(String))
            dtColumns.Add("Ltdgte", GetType(Boolean))
            dtColumns.Add("archive", GetType(Boolean))
            dtColumns.Add("DormantCompany", GetType(Boolean))
            dtColumns.Add("YearEndDD", GetType(String))
            dtColumns.Add("YearEndMM", GetType(String))
            dtColumns.Add("YearEndYYYY", GetType(String))
            dtColumns.Add("YearEnd", GetType(Date))
            dtColumns.Add("BName", GetType(String))

            ' APRefno keeps the SYS_COMPANY Refno, because RefNo is overwritten with the
            ' ClientStore refno. GetVatTotalsFromAP needs the original AP key.
            dtColumns.Add("APRefno", GetType(Long))

            System.Windows.Forms.Application.DoEvents()

            'Get All the rows from the two tables

            dtAPSource = clsClientM.ExecuteTable2(clsClientM.APConnectionString, sSQLAPFields, vWhichDB, Nothing)

            Application.DoEvents()

            dtAPSource.DefaultView.Sort = "REPID DESC, Finish_Date, Start_Date"

            Application.DoEvents()

            dtPMClients = Dac.ExecDataTable(sSQLPMFields)

            System.Windows.Forms.Application.DoEvents()

            ' ParseAPSource adds rows to dtResults in place, and it may also rewrite REPIDs in the
            ' AP database while matching archived periods.
            ParseAPSource(dtAPSource, dtPMClients, dtPMServices, dtResults, iCurrentPMClientCount, iMaxNumber, lstTypes)


        Catch ex As Exception

            dtResults = Nothing
            Throw

        End Try

        'Return all the missing records 
        Return dtResults

    End Function


    ''' <summary>
    ''' Sets RefNo and ClientNo on every row whose GUIDAP equals sThisGUID, and skips DBNull GUIDs.
    ''' For example, three periods of one client all get the refno of the client inserted for the
    ''' first of them.
    ''' </summary>
    Private Function UpdateResultset(iNewRefNo As Long, sThisGUID As String, ByRef dtResults As DataTable) As Boolean

        For Each R As DataRow In dtResults.Rows
            If Not IsDBNull(R("GUIDAP")) Then
                If R("GUIDAP") = sThisGUID Then
                    R("RefNo") = iNewRefNo
                    R("ClientNo") = iNewRefNo
                End If
            End If
        Next

        Return True

    End Function
    ''' <summary>
    ''' Fills one results row from one AP row. It derives the client type, copies the name and
    ''' registration data, and distributes the business and registered addresses over slots 1 to 3.
    ''' It also builds the period text and the year-end parts, and stores the ClientStore match in
    ''' iFoundClientinPM.
    ''' </summary>
    Private Sub SetClient(ByVal R As DataRow, ByRef drR As DataRow,
                          ByRef tblResults As DataTable,
                          ByVal tblPMClients As DataTable)

        Dim strPeriod As String, strName As String, strRegAddress1 As String, strRegAddress2 As String, strRegAddress3 As String
        Dim strRegAddress4 As String, strRegPostcode As String, strAddress1 As String, strAddress2 As String, strAddress3 As String
        Dim strAddress4 As String, strPostcode As String
        Dim dt As Object

        dt = R("TypeOfAcc")

        ' Code 0 maps to Sole Trader, 1 to Partnership, 3 or 6 to LLP, and 2 or 5 to a company.
        ' Code 4 is a charity: Corporate wins over CharTru, and with neither it is unincorporated.
        ' A company with guarantee -1 is limited by guarantee; a null or any other guarantee value
        ' means shares. Any other code gives Other.
        If dt = 0 Then
            sType = "Sole Trader"
            sCosecType = "Sole Trader"
        Else
            If dt = 1 Then
                sType = "Partnership"
                sCosecType = "Partnership"
            Else
                If dt = 3 OrElse dt = 6 Then
                    sType = "LLP"
                    sCosecType = "LLP"
                Else
                    If dt = 4 Then
                        If R("Corporate") = True Then
                            sType = "Charity Incorporated" 'corporate
                            sCosecType = "Private Company Limited by Guarantee"
                        Else
                            If R("CharTru") = True Then
                                sType = "Charitable Trust" 'charitable trust
                                sCosecType = "Charitable Trust"
                            Else
                                sType = "Charity Unincorporated"
                                sCosecType = "Charity Unincorporated"
                            End If
                        End If
                    Else
                        If dt = 5 OrElse dt = 2 Then
                            If IsDBNull(R("guarantee")) Then
                                sType = "Company Limited By Shares"
                                sCosecType = "Private Company Limited by Shares"
                            Else
                                If R("guarantee") = -1 Then
                                    sType = "Company Limited By Guarantee"
                                    sCosecType = "Private Company Limited by Guarantee"
                                Else
                                    sType = "Company Limited By Shares"
                                    sCosecType = "Private Company Limited by Shares"
                                End If
                            End If
                        Else
                            sType = "Other"
                            sCosecType = "Other"
                        End If
                    End If
                End If
            End If
        End If

        'Does this record occur in the import PM clients set
        iFoundClientinPM = RowOccursInDatatable(R, tblPMClients)

        strName = NzString(R("COMPANY_NAME"), "").Trim
        ' RefNo is the matching ClientStore refno, or 0 when RowOccursInDatatable found no match
        ' by REPID, registered number or name.
        drR("RefNo") = iFoundClientinPM
        drR("Name") = strName
        drR("TYPE") = sType.Trim
        drR("CosecType") = sCosecType
        drR("RegisteredNo") = NzString(R("Registered_No"), "").Trim
        drR("ClientID") = NzString(R("ClientID"), "").Trim

        ' Only sole traders get BNAME, which holds the trimmed company name. GetCMData prefers
        ' BNAME over the person name for this type.
        If sType.ToLower = "sole trader" Then
            drR("BNAME") = strName
        End If

        strRegAddress1 = NzString(R("RegAddress1"), "").Trim
        strRegAddress2 = NzString(R("RegAddress2"), "").Trim
        strRegAddress3 = NzString(R("RegAddress3"), "").Trim
        strRegAddress4 = NzString(R("RegAddress4"), "").Trim
        strRegPostcode = NzString(R("RegPostcode"), "").Trim
        strAddress1 = NzString(R("Address1"), "").Trim
        strAddress2 = NzString(R("Address2"), "").Trim
        strAddress3 = NzString(R("Address3"), "").Trim
        strAddress4 = NzString(R("Address4"), "").Trim
        strPostcode = NzString(R("postcode"), "").Trim

        drR("1Address1") = strAddress1
        drR("1Address2") = strAddress2
        drR("1Address3") = strAddress3
        drR("1Address4") = strAddress4
        drR("1Postcode") = strPostcode

        ' With useRegisterdAdd set, slot 3 takes the registered address. Otherwise, codes 2 to 6
        ' copy the business address into slot 3. Code 0 copies it into slot 2, and code 1 leaves
        ' slots 2 and 3 empty. Slot 1 always takes the business address.
        If R("useRegisterdAdd") = True Then
            drR("3Address1") = strRegAddress1
            drR("3Address2") = strRegAddress2
            drR("3Address3") = strRegAddress3
            drR("3Address4") = strRegAddress4
            drR("3Postcode") = strRegPostcode
        End If


        Select Case R("TypeOfAcc")

            Case 2, 5, 4, 3, 6

                If R("UseRegisterdAdd") = False Then

                    drR("3Address1") = strAddress1
                    drR("3Address2") = strAddress2
                    drR("3Address3") = strAddress3
                    drR("3Address4") = strAddress4
                    drR("3Postcode") = strPostcode
                End If

            Case 0
                drR("2Address1") = strAddress1
                drR("2Address2") = strAddress2
                drR("2Address3") = strAddress3
                drR("2Address4") = strAddress4
                drR("2Postcode") = strPostcode

        End Select

        drR("VATNo") = NzString(R("VAT"), "").Trim
        drR("RegPlace") = NzString(R("LocationReg"), "").Trim


        ' Period has the form dd/MM/yyyy-dd/MM/yyyy, and a null date is replaced by the #12:00:00
        ' AM# default. ServiceOccursInResults and ServiceInPM compare periods as this exact text.
        strPeriod = Format(NzDate(R("Start_Date"), #12:00:00 AM#), "dd/MM/yyyy") + "-" + Format(NzDate(R("Finish_Date"), #12:00:00 AM#), "dd/MM/yyyy")
        drR("PeriodFrom") = NzDate(R("Start_Date"), #12:00:00 AM#)
        drR("PeriodTo") = NzDate(R("Finish_Date"), #12:00:00 AM#)
        drR("Period") = strPeriod.Trim

        drR("DormantCompany") = R("dormant")

        ' The day, month and year are cut at fixed positions 1, 4 and 7 of the date's string form,
        ' so they line up only with a dd/MM/yyyy rendering of Finish_Date.
        drR("YearEndDD") = Microsoft.VisualBasic.Mid(CStr(R("Finish_Date")), 1, 2)
        drR("YearEndMM") = Microsoft.VisualBasic.Mid(CStr(R("Finish_Date")), 4, 2)
        drR("YearEndYYYY") = Microsoft.VisualBasic.Mid(CStr(R("Finish_Date")), 7, 4)

    End Sub

    ''' <summary>
    ''' Makes two passes over the AP rows: non-archived rows first, then archived ones. The archived
    ''' pass can therefore attach a period to a client already placed in the results. tblResults is
    ''' filled in place, and progress is reported up to 50.
    ''' </summary>
    Private Function ParseAPSource(ByRef tblAPSource As DataTable, ByRef tblPMClients As DataTable,
                                   ByRef tblPMServices As DataTable, ByRef tblResults As DataTable,
                                   ByRef iCurrentPMClientCount As Long, iMaxNumber As Long, lstTypes As List(Of PMSelectedObject)) As Boolean


        Dim bSuccess As Boolean = False
        Dim dr As DataRow
        Dim sSearchString As String, bMatchFound As Boolean, sMessage As String, tblTemp As DataTable
        Dim lRef As Long
        Dim lCount As Long
        Dim iCounter As Long, lTotal As Long
        Dim iPercentCounter As Long, iIncrementBy As Long
        Dim CurrentNameAndType As String
        Dim iInsertCounter As Long
        Dim sGUID As String
        Dim ParentRecord As String
        Dim sPeriod As String


        If Not tblAPSource Is Nothing Then
            If tblAPSource.Rows.Count > 0 Then
                iCounter = 0
                iPercentCounter = 1
                lCount = 0
                lTotal = 0
                iInsertCounter = 0
                iIncrementBy = 1
                CurrentNameAndType = String.Empty
                RaiseEvent ReportStatus("Reading Data...", 0)

                'First process the current clients to see if we have ANY more AP records not recorded in SERVICES
                lTotal = tblAPSource.Rows.Count
                ' This uses the same slicing as the import loop. For example, 200 source rows give
                ' a report every 4 counted rows, and 10 rows give 5 percent per report.
                If lTotal >= 50 Then

                    iInsertCounter = CLng(System.Math.Ceiling(lTotal / 50 * iIncrementBy))
                ElseIf lTotal > 0 Then
                    iInsertCounter = 1
                    iIncrementBy = CLng(System.Math.Floor(50 / lTotal))
                End If

                For Each R As DataRow In tblAPSource.Rows

                    If R("refNo") <> lRef Then
                        ' The AP type code is wrapped in a PMSelectedObject and looked up in
                        ' lstTypes with Contains. A Nothing list lets every type through.
                        Dim o As New PMSelectedObject("Unknown", CInt(R("TypeOfAcc")))

                        If lstTypes Is Nothing OrElse lstTypes.Contains(o) Then

                            iFoundClientinPM = 0

                            'also process any archived clients after...
                            'If we're not going to archive join, as we might as well just ignore this record.
                            If R("archive") = "false" Then

                                'Continue processing active APs only

                                dr = tblResults.NewRow

                                'add selected datarow to the results
                                SetClient(R, dr, tblResults, tblPMClients)


                                ' The new row is not yet in tblResults, so the match test that
                                ' follows only sees earlier rows. A second active period with the
                                ' same REPID, registered number or name becomes Service.
                                ' Otherwise, a client found in ClientStore gives Service and an
                                ' unknown client gives Both.
                                dr("APRefno") = R("refno")

                                'NOW DECIDE IF WHAT SHOULD BE COPIED - SERVICE/CLIENT OR BOTH.
                                If RowFoundInDataTable(R, tblResults) Then
                                    'If so Then we are copying the service only
                                    dr("CopyWhat") = iImportable.CopyWhat.Service
                                Else
                                    'first check if they already exist in practice manager 'iFoundClientinPM' will hold the refno in practicemanager for the client
                                    If iFoundClientinPM > 0 Then
                                        'We'll need to decide if to copy the service here or skip - later after adding the client we check for existing services.
                                        dr("CopyWhat") = iImportable.CopyWhat.Service

                                    Else
                                        'If not then ensure BOTH client and service are copied.
                                        dr("CopyWhat") = iImportable.CopyWhat.Both
                                    End If
                                End If

                                'Set the GUID of the parent row in the table that is being compared.
                                dr("GUIDAP") = NzString(R("REPID"), "").Trim

                                ' This pass counts only the rows it adds. The archived pass below
                                ' counts each type-matching row once more at the end of each loop
                                ' step.
                                tblResults.Rows.Add(dr)
                                lCount = lCount + 1

                                If iInsertCounter * iPercentCounter = lCount Then

                                    RaiseEvent ReportStatus("", iPercentCounter * iIncrementBy)

                                    iPercentCounter += 1

                                End If
                                Application.DoEvents()

                            End If

                        End If

                    End If

                Next


                ' The archived pass runs after every active row is in tblResults.
                ' RowOccursInResults can therefore find the GUID of an active period for the same
                ' client.
                For Each R As DataRow In tblAPSource.Rows

                    'First process the current clients to see if we have ANY more AP records not recorded in SERVICES
                    If R("refno") <> lRef Then
                        Dim o As New PMSelectedObject("Unknown", CInt(R("TypeOfAcc")))

                        If lstTypes Is Nothing OrElse lstTypes.Contains(o) Then

                            iFoundClientinPM = 0

                            If R("archive") = "true" Then 'check the archived data


                                'Continue processing archived APs.  We cannot stop processing here 
                                'the row found in the subquery only returns ONE row no matter how mant periods are inside the AP match

                                dr = tblResults.NewRow 'creating datarow

                                SetClient(R, dr, tblResults, tblPMClients)
                                dr("APrefno") = R("refno")
                                ' The period text was built by SetClient just above and is
                                ' compared as plain text against the Period column.
                                sPeriod = NzString(dr("Period"), "")

                                'Resolve REPID issue between this and AM.
                                'AM has one REPID for the client.  Unfortunately we are having multiple REPID's for clients in AP,
                                'so this ensure that there is only ONE REPID per client 
                                If iFoundClientinPM = 0 Then
                                    'Search for a similar client already added to the results set to deal with multiple instances of AP for the same client
                                    ParentRecord = RowOccursInResults(R, tblResults)

                                    ' A client unknown both in ClientStore and in the results is
                                    ' added as None under its own REPID. Later archived periods
                                    ' for the same client can then find it as their parent.
                                    If String.IsNullOrEmpty(ParentRecord) Then
                                        'The client is not in CM and also not in the results set
                                        'First instance for this client in results.

                                        dr("CopyWhat") = iImportable.CopyWhat.None
                                        dr("GUIDAP") = NzString(R("REPID"), "").Trim


                                    Else
                                        'The client has already been added to the resultset
                                        'Check if this service has already been added.
                                        If Not ServiceOccursInResults(tblResults, sPeriod, ParentRecord) Then
                                            ' A period not yet listed under the parent GUID
                                            ' becomes Service under that GUID. When the parent
                                            ' differs from this row's REPID, the AP tables are
                                            ' moved to the parent REPID first, and if that fails
                                            ' the row drops back to None.
                                            dr("CopyWhat") = iImportable.CopyWhat.Service
                                            dr("GUIDAP") = ParentRecord.Trim

                                            If ParentRecord <> NzString(R("RepID"), "") Then
                                                If Not ReflectNewToCurrent_RepID(R("RefNo"), R("REPID"), ParentRecord) Then
                                                    dr("CopyWhat") = iImportable.CopyWhat.None
                                                End If
                                            End If

                                        Else
                                            dr("CopyWhat") = iImportable.CopyWhat.None
                                        End If
                                    End If


                                Else

                                    ' The client already exists in ClientStore, so only the
                                    ' service is copied, unless tblPMServices already holds an AP
                                    ' service for this client and period.
                                    If ServiceInPM(tblPMServices, sPeriod, iFoundClientinPM) = 0 Then
                                        dr("CopyWhat") = iImportable.CopyWhat.Service
                                    Else
                                        dr("CopyWhat") = iImportable.CopyWhat.None
                                    End If
                                    dr("GUIDAP") = NzString(R("REPID"), "").Trim
                                End If

                                tblResults.Rows.Add(dr)
                                lCount = lCount + 1

                                If iInsertCounter * iPercentCounter = lCount Then

                                    RaiseEvent ReportStatus("", iPercentCounter * iIncrementBy)

                                    iPercentCounter += 1

                                End If

                                Application.DoEvents()

                            End If
                            ' lCount advances here for every type-matching row in this pass,
                            ' whether archived or not, so an added archived row counts twice
                            ' toward progress.
                            lCount = lCount + 1

                            If iInsertCounter * iPercentCounter = lCount Then

                                RaiseEvent ReportStatus("", iPercentCounter * iIncrementBy)

                                iPercentCounter += 1

                            End If

                            Application.DoEvents()

                        End If

                    End If

                Next

                RaiseEvent ReportStatus("Read Complete.", 50)

                iCurrentPMClientCount += iCounter

                bSuccess = True

            End If

        End If

        Return bSuccess

    End Function
    ''' <summary>
    ''' Looks up an AP service for the client and period in the services table. For example, client
    ''' 42 gives the filter ServiceName = 'AP' AND ClientNo = 42 AND YEAR = '&lt;period&gt;'. An
    ''' empty period or an empty table gives 0.
    ''' </summary>
    Private Function ServiceInPM(ByVal dtServiceSource As DataTable, ByRef sPeriod As String,
                              ByRef PMRefno As Long) As Long

        Dim lRef As Long = 0

        Try
            If Not String.IsNullOrEmpty(sPeriod) Then

                If Not dtServiceSource Is Nothing AndAlso dtServiceSource.Rows.Count > 0 Then

                    lRef = GlobalFunctions.ExistsInSource(dtServiceSource, "ServiceName = 'AP' AND ClientNo = " + PMRefno.ToString + " AND YEAR = '" + sPeriod + "'", "Refno")

                End If

            End If

        Catch ex As Exception
            lRef = 0
            Throw

        End Try

        Return lRef

    End Function
    ''' <summary>
    ''' Matches an AP row against ClientStore in three stages, and the first hit wins: REPID against
    ''' GUIDAP, then a non-blank Registered_No against RegisteredNo, then the escaped company name
    ''' against Name. It returns the ClientStore refno, or 0 when nothing matches.
    ''' </summary>
    Private Function RowOccursInDatatable(ByRef dtRow As DataRow, ByRef dtSource As DataTable) As Long

        Dim lRef As Long = 0

        Try
            If Not dtRow Is Nothing AndAlso Not dtSource Is Nothing AndAlso dtSource.Rows.Count > 0 Then

                If NzString(dtRow("REPID"), "N/A") <> "N/A" Then

                    lRef = GlobalFunctions.ExistsInSource(dtSource, "GUIDAP = '" & dtRow("REPID") & "'", "Refno")

                End If
                '  now also check for it's availability by the company name
                If lRef = 0 Then

                    'Does it exist by registered no
                    If Not String.IsNullOrEmpty(NzString(dtRow("Registered_No"), "")) AndAlso Not IsBlankRegisteredNo(dtRow("Registered_No")) Then
                        lRef = GlobalFunctions.ExistsInSource(dtSource, "RegisteredNo = '" + dtRow("Registered_No").ToString.Trim + "'", "RefNo")
                    End If
                    'now by name
                    If lRef = 0 AndAlso Not IsDBNull(dtRow("Company_Name")) Then
                        lRef = GlobalFunctions.ExistsInSource(dtSource,
                                                              "Name = '" + GlobalFunctions.EscapeSingleQuotes(dtRow("Company_Name").ToString.Trim) + "'", "RefNo")
                    End If

                End If

            End If


        Catch ex As Exception
            lRef = 0
            Throw

        End Try

        Return lRef

    End Function
    ''' <summary>
    ''' Uses the same three-stage match as RowOccursInDatatable, but against the results table, and
    ''' returns the matching GUIDAP instead of a refno. An empty string means no match, and a
    ''' Nothing result is turned into an empty string.
    ''' </summary>
    Private Function RowOccursInResults(ByRef dtRow As DataRow, ByRef dtSource As DataTable) As String

        Dim sGUID As String = String.Empty
        Try

            If Not dtRow Is Nothing AndAlso Not dtSource Is Nothing AndAlso dtSource.Rows.Count > 0 Then

                If NzString(dtRow("RepID"), "N/A") <> "N/A" Then

                    sGUID = GlobalFunctions.ExistsInSource(dtSource, "GUIDAP = '" & dtRow("RepID") & "'", "GUIDAP")

                End If

                If sGUID Is Nothing OrElse sGUID.Length = 0 Then

                    'Does it exist by registered no
                    If Not String.IsNullOrEmpty(NzString(dtRow("Registered_No"), "")) AndAlso _
                    Not IsBlankRegisteredNo(dtRow("Registered_No")) Then

                        sGUID = GlobalFunctions.ExistsInSource(dtSource,
                                                               "RegisteredNo = '" + GlobalFunctions.EscapeSingleQuotes(dtRow("Registered_No").ToString.Trim) + "'",
                                                               "GUIDAP")

                    End If
                    'now by name
                    If sGUID Is Nothing OrElse sGUID.Length = 0 Then
                        sGUID = GlobalFunctions.ExistsInSource(dtSource,
                                                               "Name = '" + GlobalFunctions.EscapeSingleQuotes(dtRow("Company_Name").ToString.Trim) + "'",
                                                               "GUIDAP")
                    End If

                End If

            End If

            If sGUID Is Nothing Then sGUID = String.Empty

        Catch ex As Exception
            sGUID = String.Empty
            Throw

        End Try

        Return sGUID

    End Function
    ''' <summary>
    ''' Uses the same three-stage match against the results table, reporting only whether any stage
    ''' found a row. A REPID of "N/A" skips the GUID stage, and a DBNull name skips the name stage.
    ''' </summary>
    Private Function RowFoundInDataTable(ByVal dtRow As DataRow,
                                         ByVal dtSource As DataTable) As Boolean

        Dim bFound As Boolean

        Try
            If Not dtRow Is Nothing AndAlso Not dtSource Is Nothing AndAlso dtSource.Rows.Count > 0 Then

                If GlobalFunctions.NzString(dtRow("REPID"), "N/A") <> "N/A" AndAlso
                   GlobalFunctions.ExistsInSource(dtSource, "GUIDAP = '" & dtRow("REPID") & "'", "Refno") IsNot Nothing Then
                    bFound = True
                End If
                '  now also check for it's availability by the company name

                If Not bFound Then

                    'Does it exist by registered no
                    If Not String.IsNullOrEmpty(NzString(dtRow("Registered_No"), "")) AndAlso Not IsBlankRegisteredNo(dtRow("Registered_No")) AndAlso
                       GlobalFunctions.ExistsInSource(dtSource, "RegisteredNo = '" + dtRow("Registered_No").ToString.Trim + "'", "RefNo") IsNot Nothing Then
                        bFound = True
                    End If
                    'now by name
                    If Not bFound AndAlso Not IsDBNull(dtRow("Company_Name")) AndAlso
                       GlobalFunctions.ExistsInSource(dtSource, "Name = '" + GlobalFunctions.EscapeSingleQuotes(dtRow("Company_Name").ToString.Trim) + "'", "RefNo") IsNot Nothing Then
                        bFound = True
                    End If

                End If

            End If

        Catch ex As Exception
            bFound = False
            Throw

        End Try

        Return bFound

    End Function
    ''' <summary>
    ''' A registered number counts as blank only when it equals this fixed all-space string exactly.
    ''' Spaces of any other length are not blank by this test, and callers check for an empty value
    ''' separately.
    ''' </summary>
    Private Function IsBlankRegisteredNo(ByVal sRegNo As String) As Boolean

        Dim bReturn As Boolean

        If sRegNo = "                                                                                                    " Then
            bReturn = True
        Else
            bReturn = False
        End If
        Return bReturn

    End Function
    ''' <summary>
    ''' True when the results already hold a row with this GUIDAP and the same period text. An empty
    ''' period or GUID returns False without a lookup.
    ''' </summary>
    Private Function ServiceOccursInResults(ByRef dtSource As DataTable, ByVal sPeriod As String, sGUID As String) As Boolean

        Dim vResult As String = String.Empty
        Dim vFilter As String = String.Empty
        Dim bReturn As Boolean

        Try
            If Not String.IsNullOrEmpty(sPeriod) Then

                If Not dtSource Is Nothing AndAlso Not String.IsNullOrEmpty(sGUID) Then

                    vFilter = String.Format("GUIDAP = '{0}' AND Period = '{1}'", sGUID, sPeriod)

                    vResult = GlobalFunctions.ExistsInSource(dtSource, vFilter, "GUIDAP")

                End If

            End If

        Catch ex As Exception
            vResult = String.Empty
            Throw

        End Try

        If Not String.IsNullOrEmpty(vResult) Then
            bReturn = True
        End If

        Return bReturn

    End Function
    ''' <summary>
    ''' Works only when both REPIDs are real, meaning non-empty and not "N/A". It sets m_REPID to
    ''' the new value, which UpdateRepID_AP reads as the replacement, and that value stays on the
    ''' instance after the call.
    ''' </summary>
    Private Function ReflectNewToCurrent_RepID(iRefNo As Long, sCurrentRepID As String, sNewRepID As String) As Boolean

        Dim bSuccess As Boolean = False

        Try

            If Not String.IsNullOrEmpty(sCurrentRepID) AndAlso sCurrentRepID <> "N/A" AndAlso Not String.IsNullOrEmpty(sNewRepID) AndAlso sNewRepID <> "N/A" Then

                'Update the APGUID
                m_REPID = sNewRepID

                bSuccess = Update_APRepID(sCurrentRepID)

            End If

        Catch ex As Exception
            bSuccess = False
            Throw

        End Try

        Return bSuccess

    End Function

    ''' <summary>
    ''' Rewrites the old REPID in five AP tables, in order, and stops at the first failure. Tables
    ''' updated before that failure keep the new REPID, because nothing is rolled back.
    ''' </summary>
    Private Function Update_APRepID(sOldGUID As String) As Boolean
        Dim bSuccess As Boolean = False

        Try

            bSuccess = UpdateRepID_AP("Head_Period", "RepID", sOldGUID)

            If bSuccess Then
                bSuccess = UpdateRepID_AP("Head_Service", "Service_RepID", sOldGUID)
            End If

            If bSuccess Then
                bSuccess = UpdateRepID_AP("IF_History", "RepID", sOldGUID)
            End If

            If bSuccess Then
                bSuccess = UpdateRepID_AP("RDE_RDBREAKDOWN", "RepID", sOldGUID)
            End If

            If bSuccess Then
                bSuccess = UpdateRepID_AP("RDE_TP", "RepID", sOldGUID)
            End If

        Catch

            bSuccess = False

        End Try

        Return bSuccess

    End Function

    ''' <summary>
    ''' The table and field names are placed inside brackets in the SQL text, while both REPID
    ''' values are passed as parameters. Any exception is swallowed and reported as False.
    ''' </summary>
    Private Function UpdateRepID_AP(sTableName As String, sFieldName As String, sOLDGUID As String) As Boolean

        Dim bSuccess As Boolean = False
        Dim sbSQL As New System.Text.StringBuilder
        Dim params(1) As System.Data.Common.DbParameter

        Try

            sbSQL.Clear()
            sbSQL.AppendFormat("UPDATE [{0}] SET ", sTableName)
            sbSQL.AppendFormat("[{0}] = @REPID ", sFieldName)
            params(0) = clsClientM.Parameter("@REPID", Me.m_REPID)
            sbSQL.AppendFormat("WHERE [{0}] = @OREPID", sFieldName)
            params(1) = clsClientM.Parameter("@OREPID", sOLDGUID)

            clsClientM.ExecuteNonQueryWithReturnIdentity(clsClientM.APConnectionString,
                                                      sbSQL.ToString,
                                                      params)

            bSuccess = True
        Catch ex As Exception

            bSuccess = False
        End Try

        Return bSuccess

    End Function

#End Region

#Region "Archived Account Period Functions"
    ''' <summary>
    ''' Returns the refno and REPID of every SYS_COMPANY row for this REPID whose finish date is on
    ''' or before dtFrom. DeleteAP passes each refno to DeleteAPRecords.
    ''' </summary>
    Function GetAPRecord(sGUID As String, dtFrom As Date) As DataTable

        Dim vTable As DataTable
        Dim vsql As String
        Dim params(1) As System.Data.Common.DbParameter

        Try
            params(0) = clsClientM.Parameter("@PARAM1", sGUID)
            params(1) = clsClientM.Parameter("@PARAM2", dtFrom)
            vsql = "SELECT sc.refno as refno, sce.REPID FROM SYS_COMPANY sc INNER JOIN SYS_COMPANYEXTRA sce ON sc.Refno = sce.COMP_ID WHERE ((sce.REPID = PARAM1) AND (sc.finish_date <= PARAM2))"

            vTable = clsClientM.ExecuteTable(clsClientM.APConnectionString, vsql, params)

        Catch ex As Exception
            Throw ex
        End Try

        Return vTable

    End Function
    Private Sub DeleteAPRecords(irefno As Integer)

        ' There are 46 table names, indices 0 to 45, and the loop below must match that bound.
        ' Only index 0 is keyed by Refno; every other table is keyed by Comp_ID.
        Dim vTables(45) As String
        vTables(0) = "Sys_company"
        vTables(1) = "Contents Page"
        vTables(2) = "Officers"
        vTables(3) = "TaxMapped"
        vTables(4) = "CoMapped"
        vTables(5) = "T&BClient"
        vTables(6) = "SYS_COMPANYEXTRA"
        vTables(7) = "SYS_COMPANYEXTRA1"
        vTables(8) = "ShareCapital"
        vTables(9) = "RelatedParty"
        vTables(10) = "DirectorLoan"
        vTables(11) = "TBCOMB"
        vTables(12) = "Warnings"
        vTables(13) = "PrintMenu"
        vTables(14) = "NoteSections"
        vTables(15) = "Ledger_Transaction"
        vTables(16) = "CHDETAILS"
        vTables(17) = "ReplaceResults"
        vTables(18) = "DirectorGuarantee"
        vTables(19) = "TanAssets"
        vTables(20) = "SupportCosts"
        vTables(21) = "StaffCosts"
        vTables(22) = "RevaluedAssets"
        vTables(23) = "Provs"
        vTables(24) = "Provisions"
        vTables(25) = "PartOfEmps"
        vTables(26) = "OthResExpended"
        vTables(27) = "OthInvManCosts"
        vTables(28) = "OthInvest"
        vTables(29) = "OthGovCosts"
        vTables(30) = "OthActGenFunds"
        vTables(31) = "IntAssets"
        vTables(32) = "Incorporation"
        vTables(33) = "HeritageAssets"
        vTables(34) = "HerAssets"
        vTables(35) = "FundRaisEvent"
        vTables(36) = "FundName"
        vTables(37) = "CredsAfterOneYear"
        vTables(38) = "CharitableActivities"
        vTables(39) = "CFilter"
        vTables(40) = "CapitalCommitments"
        vTables(41) = "Activities"
        vTables(42) = "Notes"
        vTables(43) = "Comprehensive"
        vTables(44) = "IncomeStatement"
        vTables(45) = "Stocks"

        Try
            For i As Integer = 0 To 45
                Dim vSQL As String = " Delete From [" & vTables(i) & "]"
                If Not i = 0 Then

                    vSQL = vSQL & " where Comp_ID = " & irefno.ToString
                Else
                    vSQL = vSQL & " where Refno = " & irefno.ToString
                End If
                ' For "Contents Page", only rows with Abbreviated = True are deleted for the
                ' company; other rows in that table stay.
                If i = 1 Then

                    vSQL = vSQL & " and Abbreviated = True"

                End If

                Dim rowsDeleted As Integer = clsClientM.ExecuteNonQuery(clsClientM.APConnectionString,
                                                      vSQL,
                                                      Nothing)

                ' Each table that loses rows adds a line to m_sInfo, such as "3 records deleted
                ' from Officers". The deletes run one by one with no transaction, so an exception
                ' leaves the earlier tables already cleared.
                If rowsDeleted > 0 Then
                    m_sInfo += rowsDeleted.ToString & " records deleted from " & vTables(i) & vbNewLine

                End If

            Next

        Catch ex As Exception

            Throw ex

        End Try

    End Sub
    ''' <summary>
    ''' Runs a TOP 1 select on the table name and treats any exception as the table not existing.
    ''' </summary>
    Private Function CheckTable(sTable As String) As Boolean
        Dim vSQL As String
        Dim r As Boolean = False
        Dim vWhichDB As LanviriaDatabase = LanviriaDatabase.AP

        Try
            vSQL = "SELECT Top 1 * FROM " & sTable
            clsClientM.ExecuteTable2(clsClientM.APConnectionString, vSQL, vWhichDB, {})
            'If we get this far the table exists in the database
            r = True
        Catch ex As Exception
            r = False
        End Try

        Return r

    End Function

#End Region

#Region "IArchivable"
    ''' <summary>
    ''' For each AP service of the client, it deletes every period that ended on or before dtFrom.
    ''' It returns True once any period has been deleted, and False when there were no services or
    ''' no matching periods.
    ''' </summary>
    Function DeleteAP(lref As Long, dtFrom As Date)

        Dim rServices As List(Of clsService) = clsServiceManager.GetServiceInstancesByRefNo(lref, "AP")

        Dim rAPTable As DataTable
        Dim othGUIDs As clsOTHERGUIDs
        Dim success As Boolean
        If Not rServices Is Nothing Then

            For Each rService As clsService In rServices

                othGUIDs = rService.GUIDs
                rAPTable = GetAPRecord(othGUIDs.AP, dtFrom)
                If Not rAPTable Is Nothing Then
                    If rAPTable.Rows.Count > 0 Then

                        For i = 0 To rAPTable.Rows.Count - 1

                            Try
                                'Delete APRecords
                                DeleteAPRecords(rAPTable(i).Item("refno"))
                                success = True
                            Catch ex As Exception
                                Throw ex

                            End Try

                        Next i

                    End If
                End If

            Next

        End If

        Return success

    End Function
#End Region

End Class
