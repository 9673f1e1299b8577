' Keeps one client's record in the P11D database in step with the client store, reports licence
' use and record status, launches the P11D program, and removes a client's rows from the yearly
' databases. InsertData and UpdateData can first reload fields with GetCMData, which reads the
' client-store row and then calls GetClientCompanyFields to settle the accounts office reference,
' PAYE district and PAYE reference. Both then build parameterised SQL against the P11D connection,
' writing to CLIENTS, and for updates to PERSONS as well. The property setters mark the object
' dirty only when a value really changes and m_Loading is False. DeleteP11D first rebuilds the
' year list with SetP11DDBYears, then finds CLIENTS rows per year with GetP11DRecords and removes
' them with DeleteP11DRecords.
Imports ClientManager_DAL
Imports System.Data.SqlClient
Imports System.Data.Common

''' <summary>
''' Adds PAYE and accounts office references to the absProgram base and identifies itself as
''' OtherProduct.P11D.
''' </summary>
Public Class clsProgramP11D
    Inherits absProgram
#Region " Members "
    ''' <summary>
    ''' Changed only through the Status setter; GetCMData does not fill it.
    ''' </summary>
    Private m_Status As Int64
    ''' <summary>
    ''' Set to Date.Today, with no time part, when InsertData runs, and exposed read-only through
    ''' DateCreated.
    ''' </summary>
    Private m_DateCreated As DateTime
    ''' <summary>
    ''' Filled by GetCMData and GetClientCompanyFields, and written to PAYE_REF and
    ''' ACCOUNTS_OFFICE_REF by InsertData and UpdateData.
    ''' </summary>
    Private m_PAYERef As String
    ''' <summary>
    ''' Held as text even though PAYEDistrict is Int64. It is turned into a number with Val on read
    ''' and when written to Tax_District_No.
    ''' </summary>
    Private m_PAYEDistrict As String
    Private m_AccountsOfficeRef As String
    Private m_sDBPaths As List(Of String)
    ''' <summary>
    ''' Tax years whose P11D database file was found, newest first. SetP11DDBYears rebuilds it on
    ''' every DeleteP11D call.
    ''' </summary>
    Private m_lstTaxYears As List(Of Integer)
    ''' <summary>
    ''' Stores the status of the clients record.
    ''' e.g. 0 not started, 1 = complete
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Property Status() As Int64
        Get
            Return m_Status
        End Get
        Set(ByVal value As Int64)
            ' The change check means that assigning the current value again does not mark the
            ' record dirty. While m_Loading is True, values change without setting m_Dirty.
            If Not m_Status = value Then
                m_Status = value
                If Not m_Loading Then m_Dirty = True
            End If
        End Set
    End Property
    ''' <summary>
    ''' Stores the datetime the record was created.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    ReadOnly Property DateCreated() As DateTime
        Get
            Return m_DateCreated
        End Get
    End Property

    ''' <summary>
    ''' Stores PAYE District Number.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Property PAYEDistrict() As Int64
        Get
            ' Val reads leading digits only. For example, "0045" gives 45, "12A" gives 12, and ""
            ' or text with no leading digits gives 0.
            Return CLng(Val(m_PAYEDistrict))
        End Get
        Set(ByVal value As Int64)
            ' The comparison uses text, so the stored text must match value.ToString exactly. For
            ' example, with "0045" stored, setting 45 compares "0045" with "45", finds a
            ' difference, stores "45" and marks the record dirty.
            If Not m_PAYEDistrict = value.ToString Then
                m_PAYEDistrict = value
                If Not m_Loading Then m_Dirty = True
            End If
        End Set
    End Property

    ''' <summary>
    ''' Stores the PAYE Reference.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Property PAYEReference() As String
        Get
            Return m_PAYERef
        End Get
        Set(ByVal value As String)
            ' VB string equality treats Nothing and "" as equal, so replacing Nothing with "" (or
            ' the reverse) does not mark the record dirty.
            If Not m_PAYERef = value Then
                m_PAYERef = value
                If Not m_Loading Then m_Dirty = True
            End If
        End Set
    End Property

    ''' <summary>
    ''' Stores the Accounts Office Reference.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Property AccountsOfficeReference() As String
        Get
            Return m_AccountsOfficeRef
        End Get
        Set(ByVal value As String)
            If Not m_AccountsOfficeRef = value Then
                m_AccountsOfficeRef = value
                If Not m_Loading Then m_Dirty = True
            End If
        End Set
    End Property

#End Region
    ''' <summary>
    ''' Always reports OtherProduct.P11D for this program type.
    ''' </summary>
    Public Overrides ReadOnly Property ProductID() As OtherProduct
        Get
            Return OtherProduct.P11D
        End Get
    End Property

    ''' <summary>
    ''' Does no setup; fields get their values from GetCMData or from the property setters.
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Reads the client-store row for pRefNo into the shared name, address, company, person and
    ''' PAYE fields. Returns False when no row comes back or when any exception is raised, including
    ''' one rethrown by GetClientCompanyFields; such exceptions are caught and not rethrown.
    ''' </summary>
    Protected Overrides Function GetCMData(ByVal pRefNo As Int64) As Boolean
        Dim bRet As Boolean = False
        Dim dr As DataRow = Nothing
        Dim oCSDAL As New ClientStoreBLL

        Try
            dr = oCSDAL.GetClientDetailForService(pRefNo)
            If Not dr Is Nothing Then
                m_Type = GlobalFunctions.NzString(dr.Item("TYPE"), "")
                m_ClientID = GlobalFunctions.NzString(dr.Item("CLIENTID"), "")
                ' A null GUIDP11D becomes "N/A", and InsertData treats "N/A" as needing a new
                ' GUID. Further down, m_OldRepID takes "" for the same null value.
                m_REPID = GlobalFunctions.NzString(dr.Item("GUIDP11D"), "N/A")
                ' The type is lower-cased, so the match ignores case: "Sole Trader" and
                ' "soletrader" both reach the sole-trader branch.
                Dim sType As String = m_Type.ToLower
                Select Case sType
                    Case "individual"
                        ' Trim only removes outer spaces. For example, a blank Title with Forename
                        ' "Ann" and Surname "Lee" gives " Ann Lee", which trims to "Ann Lee". A
                        ' blank Forename leaves a double space inside, as in "Mr  Lee".
                        m_Company.Name = Trim(GlobalFunctions.NzString(dr.Item("Title"), "") & " " & GlobalFunctions.NzString(dr.Item("Forename"), "") & " " & GlobalFunctions.NzString(dr.Item("Surname"), ""))

                    Case "soletrader", "sole trader"

                        ' A sole trader uses the business name when it is not blank, and otherwise
                        ' falls back to the same personal-name form used for individuals.
                        If GlobalFunctions.NzString(dr.Item("BNAME"), "").Equals("") Then
                            m_Company.Name = Trim(GlobalFunctions.NzString(dr.Item("Title"), "") & " " & GlobalFunctions.NzString(dr.Item("Forename"), "") & " " & GlobalFunctions.NzString(dr.Item("Surname"), ""))
                        Else
                            ' BNAME passed the not-blank check above, so it is neither null nor
                            ' empty here.
                            m_Company.Name = dr.Item("BNAME")
                        End If

                    Case Else

                        ' Companies and every other type take the Name column unchanged.
                        m_Company.Name = GlobalFunctions.NzString(dr.Item("Name"), "")
                End Select
                ' Address slot 0 comes from the "1..." columns and slot 2 from the "3..." columns.
                ' Slot 1 is left untouched.
                m_Address(0).Address1 = GlobalFunctions.NzString(dr.Item("1Address1"), "")
                m_Address(0).Address2 = GlobalFunctions.NzString(dr.Item("1Address2"), "")
                m_Address(0).Address3 = GlobalFunctions.NzString(dr.Item("1Address3"), "")
                m_Address(0).Address4 = GlobalFunctions.NzString(dr.Item("1Address4"), "")
                m_Address(0).Postcode = GlobalFunctions.NzString(dr.Item("1Postcode"), "")
                m_Company.VAT = GlobalFunctions.NzString(dr.Item("VATno"), "")
                m_Company.UTR = GlobalFunctions.NzString(dr.Item("UTR"), "")
                m_Company.RegNo = GlobalFunctions.NzString(dr.Item("RegisteredNo"), "")
                m_Address(2).Address1 = GlobalFunctions.NzString(dr.Item("3Address1"), "")
                m_Address(2).Address2 = GlobalFunctions.NzString(dr.Item("3Address2"), "")
                m_Address(2).Address3 = GlobalFunctions.NzString(dr.Item("3Address3"), "")
                m_Address(2).Address4 = GlobalFunctions.NzString(dr.Item("3Address4"), "")
                m_Address(2).Postcode = GlobalFunctions.NzString(dr.Item("3Postcode"), "")


                ' Person slot 0 takes the same Title, Forename and Surname columns. Its DOB is not
                ' set here, so UpdateData later writes whatever DOB that slot already holds.
                m_Person(0).Title = GlobalFunctions.NzString(dr.Item("Title"), "")
                m_Person(0).Forename = GlobalFunctions.NzString(dr.Item("Forename"), "")
                m_Person(0).Surname = GlobalFunctions.NzString(dr.Item("Surname"), "")
                m_Person(0).NINO = GlobalFunctions.NzString(dr.Item("NINO"), "")
                ' Gender is matched ignoring case. Any value other than male or female, including
                ' a null value, clears both flags.
                Select Case GlobalFunctions.NzString(dr.Item("Gender"), "").ToLower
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

                ' These PAYE values come from the client-store row, but the call to
                ' GetClientCompanyFields below may replace them, so it must stay after these two
                ' assignments.
                m_PAYEDistrict = GlobalFunctions.NzString(dr.Item("PAYEDistrict"), "")
                m_PAYERef = GlobalFunctions.NzString(dr.Item("PAYERef"), "")

                ' When an individual record exists, only the accounts office reference changes.
                ' Otherwise all three PAYE fields are taken from the company-fields table, or
                ' cleared when it has no rows.
                Me.GetClientCompanyFields(pRefNo)

                m_OldRepID = GlobalFunctions.NzString(dr.Item("GUIDP11D"), "")

                bRet = True
            Else
                bRet = False
            End If
        Catch ex As Exception
            bRet = False
        End Try
        oCSDAL = Nothing
        Return bRet
    End Function

    ''' <summary>
    ''' Builds a 12-column INSERT into CLIENTS and sets m_RefNo to the identity it returns. Passing
    ''' pClientStore_RefNo greater than 0 reloads the fields from the client store first and aborts
    ''' with False if that reload fails. Any exception also yields False.
    ''' </summary>
    Protected Overrides Function InsertData(Optional ByVal pClientStore_RefNo As Int64 = 0) As Boolean
        Dim bRet As Boolean = False
        Dim sSQL As New Text.StringBuilder
        Dim sValues As New Text.StringBuilder
        ' Twelve slots, indices 0 to 11, one for each column placeholder. A new column needs a
        ' larger bound and its own index.
        Dim iParams(11) As DbParameter
        Dim lRet As Int64 = 0
        Dim bContinue = True

        ' Specifying a client store ref no. overrides what you set with the PartCreate property
        '
        If pClientStore_RefNo > 0 Then
            If GetCMData(pClientStore_RefNo) Then
                ' Forces PartCreate to True. With no ref number, m_PartCreate keeps whatever the
                ' caller set.
                m_PartCreate = True
            Else
                bContinue = False
            End If
        End If
        If bContinue Then

            ' "N/A", the GetCMData default for a missing GUID, or an empty value means no GUID has
            ' been assigned yet, so a fresh one is created before the insert.
            If m_REPID.ToLower.Equals("n/a") OrElse String.IsNullOrEmpty(m_REPID) Then
                m_REPID = GlobalFunctions.CreateSafeGUID()
            End If


            ' Recorded on the object only; DateCreated is not one of the inserted columns.
            m_DateCreated = Date.Today

            Try
                ' The column list and the VALUES list are built in two separate builders and
                ' joined further down. Each column added to sSQL needs its placeholder in sValues
                ' at the same position.
                sSQL.Append("INSERT INTO [CLIENTS] (")
                sValues.Append(" VALUES(")
                sSQL.Append("[Name], ")
                sValues.Append("@NAME, ")
                ' Blank or Nothing text is sent as String.Empty, so these columns receive ""
                ' rather than NULL. The same pattern is used for every text field below.
                If String.IsNullOrEmpty(m_Company.Name) Then
                    iParams(0) = clsClientM.Parameter("@NAME", String.Empty)
                Else
                    iParams(0) = clsClientM.Parameter("@NAME", m_Company.Name)
                End If

                sSQL.Append("[Address_One], ")
                sValues.Append("@ADR1, ")
                If String.IsNullOrEmpty(m_Address(0).Address1) Then
                    iParams(1) = clsClientM.Parameter("@ADR1", String.Empty)
                Else
                    iParams(1) = clsClientM.Parameter("@ADR1", m_Address(0).Address1)
                End If
                sSQL.Append("[Address_Two], ")
                sValues.Append("@ADR2, ")
                If String.IsNullOrEmpty(m_Address(0).Address2) Then
                    iParams(2) = clsClientM.Parameter("@ADR2", String.Empty)
                Else
                    iParams(2) = clsClientM.Parameter("@ADR2", m_Address(0).Address2)
                End If
                sSQL.Append("[Address_Three], ")
                sValues.Append("@ADR3, ")
                If String.IsNullOrEmpty(m_Address(0).Address3) Then
                    iParams(3) = clsClientM.Parameter("@ADR3", String.Empty)
                Else
                    iParams(3) = clsClientM.Parameter("@ADR3", m_Address(0).Address3)
                End If
                sSQL.Append("[Address_Four], ")
                sValues.Append("@ADR4, ")
                If String.IsNullOrEmpty(m_Address(0).Address4) Then
                    iParams(4) = clsClientM.Parameter("@ADR4", String.Empty)
                Else
                    iParams(4) = clsClientM.Parameter("@ADR4", m_Address(0).Address4)
                End If
                sSQL.Append("[Postcode], ")
                sValues.Append("@PostCode, ")
                If String.IsNullOrEmpty(m_Address(0).Postcode) Then
                    iParams(5) = clsClientM.Parameter("@PostCode", String.Empty)
                Else
                    iParams(5) = clsClientM.Parameter("@PostCode", m_Address(0).Postcode)
                End If
                sSQL.Append("[Tax_District_No], ")
                sValues.Append("@TDN, ")
                ' Val returns a Double, so a blank district is stored as 0 and "12A" as 12.
                iParams(6) = clsClientM.Parameter("@TDN", Val(m_PAYEDistrict))
                sSQL.Append("[PAYE_REF], ")
                sValues.Append("@PAYEREF, ")
                If String.IsNullOrEmpty(m_PAYERef) Then
                    iParams(7) = clsClientM.Parameter("@PAYEREF", String.Empty)
                Else
                    iParams(7) = clsClientM.Parameter("@PAYEREF", m_PAYERef)
                End If
                sSQL.Append("[ACCOUNTS_OFFICE_REF], ")
                sValues.Append("@AOR, ")
                If String.IsNullOrEmpty(m_AccountsOfficeRef) Then
                    iParams(8) = clsClientM.Parameter("@AOR", String.Empty)
                Else
                    iParams(8) = clsClientM.Parameter("@AOR", m_AccountsOfficeRef)
                End If
                sSQL.Append("[CompanyRef], ")
                sValues.Append("@CompanyRef, ")
                iParams(9) = clsClientM.Parameter("@CompanyRef", m_ClientID)
                sSQL.Append("[REPID], ")
                sValues.Append("@REPID, ")
                iParams(10) = clsClientM.Parameter("@REPID", m_REPID)
                ' The last column and the last placeholder close their brackets instead of adding
                ' a trailing comma.
                sSQL.Append("[PartCreate]) ")
                sValues.Append("@PartCreate) ")
                iParams(11) = clsClientM.Parameter("@PartCreate", m_PartCreate)

                sSQL.Append(sValues.ToString)
                ' An identity of 0 or below counts as failure, and m_RefNo is left unchanged.
                lRet = clsClientM.ExecuteNonQueryWithReturnIdentity(clsClientM.P11DConnectionString, sSQL.ToString, iParams)
                If lRet > 0 Then
                    ' m_RefNo now holds the new CLIENTS key.
                    m_RefNo = lRet
                    bRet = True
                Else
                    bRet = False
                End If
            Catch ex As Exception
                bRet = False
            End Try
        End If
        Return bRet
    End Function

    ''' <summary>
    ''' Only records the ref number for later calls; no data is read here.
    ''' </summary>
    Public Overrides Function Load(ByVal pRefNo As Int64) As Boolean
        Dim bRet As Boolean = True

        m_RefNo = pRefNo

        Return bRet
    End Function
    Public Overrides Function Load(ByVal pREPID As String) As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Runs two UPDATE statements keyed by REPID, first on CLIENTS and then on PERSONS. When
    ''' pOldGUID is given, rows are found by the old GUID and their REPID is rewritten to pGUID.
    ''' Returns True once both statements have run without an exception; the number of rows affected
    ''' is not checked.
    ''' </summary>
    Protected Overrides Function UpdateData(Optional ByVal pClientStore_RefNo As Int64 = 0, Optional ByVal pGUID As String = "N/A", Optional ByVal pOldGUID As String = "") As Boolean
        Dim bRet As Boolean = False
        Dim sSQL As New Text.StringBuilder
        Dim iParams1(), iParams2() As DbParameter
        Dim bContinue As Boolean = True

        ' Because AndAlso short-circuits, GetCMData is only called when a ref number is given and
        ' pGUID is not "N/A". A failed reload skips both updates.
        If pClientStore_RefNo > 0 AndAlso Not pGUID = "N/A" AndAlso Not GetCMData(pClientStore_RefNo) Then
            bContinue = False
        End If
        If bContinue Then
            Try
                ' Without an old GUID, CLIENTS needs 11 parameters (0 to 10) and PERSONS needs 7
                ' (0 to 6). Matching on an old GUID adds one parameter to each: 12 and 8.
                If String.IsNullOrEmpty(pOldGUID) Then
                    ReDim iParams1(10)
                    ReDim iParams2(6)
                Else
                    ReDim iParams1(11)
                    ReDim iParams2(7)
                End If

                sSQL.Append("UPDATE [CLIENTS] SET ")
                sSQL.Append("[Name] = @NAME, ")
                If String.IsNullOrEmpty(m_Company.Name) Then
                    iParams1(0) = clsClientM.Parameter("@NAME", String.Empty)
                Else
                    iParams1(0) = clsClientM.Parameter("@NAME", m_Company.Name)
                End If
                sSQL.Append("[Address_One] = @ADR1, ")
                If String.IsNullOrEmpty(m_Address(0).Address1) Then
                    iParams1(1) = clsClientM.Parameter("@ADR1", String.Empty)
                Else
                    iParams1(1) = clsClientM.Parameter("@ADR1", m_Address(0).Address1)
                End If
                sSQL.Append("[Address_Two] = @ADR2, ")
                If String.IsNullOrEmpty(m_Address(0).Address2) Then
                    iParams1(2) = clsClientM.Parameter("@ADR2", String.Empty)
                Else
                    iParams1(2) = clsClientM.Parameter("@ADR2", m_Address(0).Address2)
                End If
                sSQL.Append("[Address_Three] = @ADR3, ")
                If String.IsNullOrEmpty(m_Address(0).Address3) Then
                    iParams1(3) = clsClientM.Parameter("@ADR3", String.Empty)
                Else
                    iParams1(3) = clsClientM.Parameter("@ADR3", m_Address(0).Address3)
                End If
                sSQL.Append("[Address_Four] = @ADR4, ")
                If String.IsNullOrEmpty(m_Address(0).Address4) Then
                    iParams1(4) = clsClientM.Parameter("@ADR4", String.Empty)
                Else
                    iParams1(4) = clsClientM.Parameter("@ADR4", m_Address(0).Address4)
                End If
                sSQL.Append("[Postcode] = @PostCode, ")
                If String.IsNullOrEmpty(m_Address(0).Postcode) Then
                    iParams1(5) = clsClientM.Parameter("@PostCode", String.Empty)
                Else
                    iParams1(5) = clsClientM.Parameter("@PostCode", m_Address(0).Postcode)
                End If
                sSQL.Append("[Tax_District_No] = @TDN, ")
                iParams1(6) = clsClientM.Parameter("@TDN", Val(m_PAYEDistrict))
                sSQL.Append("[PAYE_REF] = @PAYEREF, ")
                If String.IsNullOrEmpty(m_PAYERef) Then
                    iParams1(7) = clsClientM.Parameter("@PAYEREF", String.Empty)
                Else
                    iParams1(7) = clsClientM.Parameter("@PAYEREF", m_PAYERef)
                End If
                sSQL.Append("[ACCOUNTS_OFFICE_REF] = @AOR,")
                If String.IsNullOrEmpty(m_AccountsOfficeRef) Then
                    iParams1(8) = clsClientM.Parameter("@AOR", String.Empty)
                Else
                    iParams1(8) = clsClientM.Parameter("@AOR", m_AccountsOfficeRef)
                End If
                ' The two branches differ in comma placement because the old-GUID branch also sets
                ' REPID before its WHERE clause.
                If String.IsNullOrEmpty(pOldGUID) Then
                    sSQL.Append("[CompanyRef] = @CompanyRef ")
                    If String.IsNullOrEmpty(m_ClientID) Then
                        iParams1(9) = clsClientM.Parameter("@CompanyRef", String.Empty)
                    Else
                        iParams1(9) = clsClientM.Parameter("@CompanyRef", m_ClientID)
                    End If
                    sSQL.Append("WHERE [REPID] = @REPID")
                    ' With the default pGUID of "N/A", this targets rows whose REPID is the
                    ' literal text "N/A".
                    iParams1(10) = clsClientM.Parameter("@REPID", pGUID)
                Else
                    sSQL.Append("[CompanyRef] = @CompanyRef, ")
                    If String.IsNullOrEmpty(m_ClientID) Then
                        iParams1(9) = clsClientM.Parameter("@CompanyRef", String.Empty)
                    Else
                        iParams1(9) = clsClientM.Parameter("@CompanyRef", m_ClientID)
                    End If
                    sSQL.Append("[REPID] = @REPID ")
                    iParams1(10) = clsClientM.Parameter("@REPID", pGUID)
                    ' Rows are found by the old GUID and moved to the new one in the same
                    ' statement.
                    sSQL.Append("WHERE [REPID] = @OREPID")
                    iParams1(11) = clsClientM.Parameter("@OREPID", pOldGUID)
                End If
                ' The returned identity is ignored; the call is used only to run the statement.
                clsClientM.ExecuteNonQueryWithReturnIdentity(clsClientM.P11DConnectionString, sSQL.ToString, iParams1)
                ' The same builder is reused for the PERSONS statement once it has been cleared.
                sSQL.Clear()
                sSQL.Append("UPDATE PERSONS SET ")
                sSQL.Append("[NAME] = @Name, ")
                ' PERSONS.NAME receives the same company name that was written to CLIENTS.Name.
                If String.IsNullOrEmpty(m_Company.Name) Then
                    iParams2(0) = clsClientM.Parameter("@Name", String.Empty)
                Else
                    iParams2(0) = clsClientM.Parameter("@Name", m_Company.Name)
                End If
                sSQL.Append("[TITLE] = @Title, ")
                If String.IsNullOrEmpty(m_Person(0).Title) Then
                    iParams2(1) = clsClientM.Parameter("@Title", String.Empty)
                Else
                    iParams2(1) = clsClientM.Parameter("@Title", m_Person(0).Title)
                End If
                sSQL.Append("[EMPLOYEE_FIRST] = @FNAME, ")
                If String.IsNullOrEmpty(m_Person(0).Forename) Then
                    iParams2(2) = clsClientM.Parameter("@FNAME", String.Empty)
                Else
                    iParams2(2) = clsClientM.Parameter("@FNAME", m_Person(0).Forename)
                End If
                sSQL.Append("[EMPLOYEE_LAST] = @SNAME, ")
                If String.IsNullOrEmpty(m_Person(0).Surname) Then
                    iParams2(3) = clsClientM.Parameter("@SNAME", String.Empty)
                Else
                    iParams2(3) = clsClientM.Parameter("@SNAME", m_Person(0).Surname)
                End If
                sSQL.Append("[DOB] = @DOB, ")
                ' An unset DOB is written as NULL. Otherwise it is sent as yyyy-MM-dd text, for
                ' example 1980-03-07.
                If m_Person(0).DOB = Nothing Then
                    iParams2(4) = clsClientM.Parameter("@DOB", DBNull.Value)
                Else
                    iParams2(4) = clsClientM.Parameter("@DOB", Format(m_Person(0).DOB, "yyyy-MM-dd"))
                End If

                If String.IsNullOrEmpty(pOldGUID) Then
                    sSQL.Append("[FEMALE] = @FMALE ")
                    ' Only the FEMALE flag is stored; the Male flag has no column in this
                    ' statement.
                    iParams2(5) = clsClientM.Parameter("@FMALE", m_Person(0).Female)
                    sSQL.Append("WHERE [RepID] = @RepID")
                    iParams2(6) = clsClientM.Parameter("@RepID", pGUID)
                Else
                    sSQL.Append("[FEMALE] = @FMALE, ")
                    iParams2(5) = clsClientM.Parameter("@FMALE", m_Person(0).Female)
                    sSQL.Append("[RepID] = @REPID ")
                    iParams2(6) = clsClientM.Parameter("@REPID", pGUID)
                    ' Mirrors the CLIENTS branch: the person row is found by the old GUID and
                    ' given the new one.
                    sSQL.Append("WHERE [RepID] = @ORepID")
                    iParams2(7) = clsClientM.Parameter("@ORepID", pOldGUID)
                End If

                clsClientM.ExecuteNonQueryWithReturnIdentity(clsClientM.P11DConnectionString, sSQL.ToString, iParams2)

                bRet = True


            Catch ex As Exception
                bRet = False
            End Try
        Else
            bRet = False
        End If
        Return bRet
    End Function
    ''' <summary>
    ''' Returns True when any CLIENTS row holds pReference as either its PAYE reference or its
    ''' accounts office reference and has a positive REFNO. A null or empty reference returns False
    ''' without querying.
    ''' </summary>
    Public Function ExistsAsClientByReference(ByVal pReference As String) As Boolean
        Dim bRet As Boolean = False
        Dim sSQL As String
        Dim iParams(1) As DbParameter
        Dim dr As DataRow

        If Not String.IsNullOrEmpty(pReference) Then
            ' The same value is tested against both columns, so a PAYE reference that happens to
            ' equal some client's accounts office reference also counts as a match.
            sSQL = "SELECT [REFNO],[PAYE_REF],[ACCOUNTS_OFFICE_REF] FROM [CLIENTS] WHERE [PAYE_REF] = @PAYEREF OR [ACCOUNTS_OFFICE_REF] = @ACCOFFREF"
            iParams(0) = clsClientM.Parameter("@PAYEREF", pReference)
            iParams(1) = clsClientM.Parameter("@ACCOFFREF", pReference)

            dr = clsClientM.ExecuteFirstDataRow(clsClientM.P11DConnectionString, sSQL, iParams)
            ' DataRow lookup by column name ignores case when the names are otherwise unique, so
            ' "RefNo" finds the selected REFNO column.
            If Not dr Is Nothing AndAlso GlobalFunctions.NzLong(dr.Item("RefNo"), 0) > 0 Then
                bRet = True
            End If

            dr = Nothing
        End If

        Return bRet
    End Function


    ''' <summary>
    ''' Prefers accounts_office_ref from the client's individual record and falls back to the first
    ''' row of the company-fields table. Returns "" when neither source has a row. CInt raises an
    ''' overflow error for a ref number outside the Int32 range.
    ''' </summary>
    Private Function GetAccountOfficeReference(ByVal pRefNo As Int64) As String
        Dim sRet As String = String.Empty
        Dim oCSDAL As New ClientStoreBLL
        Dim oCCFDAL As New ClientCompanyFieldsBLL()
        Dim dr As DataRow = oCSDAL.get_ClientIndividualRecord(pRefNo)
        Dim dt As DataTable
        If Not dr Is Nothing Then
            sRet = GlobalFunctions.NzString(dr.Item("accounts_office_ref"), "")
        Else
            ' Retrieve from client company fields table
            '
            dt = oCCFDAL.bo_GetClientCompanyFields_ByClientRefNO(CInt(pRefNo))
            If dt.Rows.Count > 0 Then
                dr = dt.Rows(0)
                sRet = GlobalFunctions.NzString(dr.Item("AccountsOfficeRef"), "")
            End If
        End If

        oCCFDAL = Nothing

        dr = Nothing
        dt = Nothing
        Return sRet
    End Function
    ''' <summary>
    ''' Sets the PAYE fields for pRefNo. When an individual record exists, only the accounts office
    ''' reference is replaced, and the PAYE district and PAYE reference keep the values GetCMData
    ''' just loaded. Otherwise all three come from the first company-fields row, or are cleared when
    ''' that table is Nothing or empty.
    ''' </summary>
    Private Function GetClientCompanyFields(ByVal pRefNo As Int64) As Boolean
        Dim bRet As Boolean = False
        Dim oCSDAL As New ClientStoreBLL
        Dim oCCFDAL As New ClientCompanyFieldsBLL()
        Dim dr As DataRow
        Dim dt As DataTable
        Try
            dr = oCSDAL.get_ClientIndividualRecord(pRefNo)
            If dr Is Nothing Then
                ' Retrieve from client company fields table
                '
                dt = oCCFDAL.bo_GetClientCompanyFields_ByClientRefNO(CInt(pRefNo))
                If Not dt Is Nothing AndAlso dt.Rows.Count > 0 Then
                    dr = dt.Rows(0)
                    If Not dr Is Nothing Then
                        m_AccountsOfficeRef = GlobalFunctions.NzString(dr.Item("accountsofficeref"), "")
                        m_PAYEDistrict = GlobalFunctions.NzString(dr.Item("PAYEDistrict"), "")
                        m_PAYERef = GlobalFunctions.NzString(dr.Item("PAYERef"), "")
                    End If
                Else
                    m_AccountsOfficeRef = String.Empty
                    m_PAYEDistrict = String.Empty
                    m_PAYERef = String.Empty
                End If
            Else
                ' Retrieve from client store
                '
                m_AccountsOfficeRef = GlobalFunctions.NzString(dr.Item("accounts_office_ref"), "")
            End If
            bRet = True
        Catch ex As Exception
            bRet = False
            ' The rethrow means False is never actually returned; callers see the exception
            ' instead, and GetCMData turns it into False.
            Throw
        Finally

            oCCFDAL = Nothing
            oCSDAL = Nothing
            dr = Nothing
            dt = Nothing
        End Try

        Return bRet
    End Function


    ''' <summary>
    ''' Compares the number of PERSONS rows with the licence count from IsModuleRegistered, where 0
    ''' is treated as unlicensed. It sets pRegistered and pRemaining and returns True only on the
    ''' branch that computes a positive or zero remainder from the row count.
    ''' </summary>
    Public Overrides Function CheckLicense(ByRef pRemaining As Long, ByRef pRegistered As Boolean, Optional ByRef pGUID As String = "", Optional ByVal pIsCharity As Boolean = False) As Boolean
        Dim iNumLicensed As Int64 = 0
        Dim sSQL As New Text.StringBuilder
        Dim dt As DataTable
        Dim bCountRecords As Boolean = False
        Dim oKTDB As LanviriaDatabase = LanviriaDatabase.P11D

        iNumLicensed = clsClientM.IsModuleRegistered(Me, "")

        ' Every PERSONS row is fetched, but only the count is used.
        sSQL.Append("SELECT [Refno] FROM [persons]")

        '
        ' Grab the information anyway, it doesn't matter if we are licensed or not
        '

        dt = clsClientM.ExecuteTable2(clsClientM.P11DConnectionString, sSQL.ToString, oKTDB, Nothing)

        If Not iNumLicensed = 0 Then
            ' We've got a licence, so we can count rows in the persons table
            '
            pRegistered = True
            ' With 10 licences: 11 or more rows give 0 remaining and return False, exactly 10 rows
            ' give 0 remaining but return True, and 4 rows give 6 remaining and return True.
            If dt.Rows.Count >= iNumLicensed + 1 Then
                pRemaining = 0
            Else
                bCountRecords = True
                pRemaining = iNumLicensed - dt.Rows.Count
            End If
        Else
            ' When unlicensed and the table is empty, pRegistered and pRemaining are left exactly
            ' as the caller passed them, and the result is False.
            If dt.Rows.Count >= 1 Then
                ' The service was licenced but not we are no longer registered
                '
                pRegistered = False
                pRemaining = 0
            End If
        End If
        dt = Nothing
        Return bCountRecords
    End Function

    ' US13126 SQL injection corrected
    '
    Public Overrides Function GetServiceStatus(pRepID As String) As DataTable
        ' Looks up STATUS by REPID in CLIENTS and queries PERSONS only when the first call returns
        ' Nothing; an empty table does not trigger the fallback. Returns Nothing without querying
        ' when no P11D connection string is set. Exceptions are rethrown.
        Dim sSQL As String = String.Empty
        Dim iParams1(0) As DbParameter
        Dim iParams2(0) As DbParameter
        Dim dtRet As DataTable = Nothing
        Dim dc As New DataColumn
        Dim oKTDB As LanviriaDatabase = LanviriaDatabase.P11D

        Try
            If Not String.IsNullOrEmpty(clsClientM.P11DConnectionString) Then
                '
                ' Check the CLIENTS table first
                '
                sSQL = "SELECT STATUS FROM CLIENTS WHERE REPID = @RepID"
                iParams1(0) = clsClientM.Parameter("@RepID", pRepID)
                dtRet = clsClientM.ExecuteTable2(clsClientM.P11DConnectionString, sSQL, oKTDB, iParams1)

                '
                ' If nothing found check the persons table
                '
                If dtRet Is Nothing Then
                    sSQL = "SELECT STATUS FROM PERSONS WHERE REPID = @RepID "
                    iParams2(0) = clsClientM.Parameter("@RepID", pRepID)
                    dtRet = clsClientM.ExecuteTable2(clsClientM.P11DConnectionString, sSQL, oKTDB, iParams2)
                End If

                If Not dtRet Is Nothing Then
                    ' Add a version column so we know what version this data belongs to
                    dc.ColumnName = "Period"
                    dc.DataType = GetType(String)
                    dc.DefaultValue = clsClientM.P11DVersion.ToString
                    dtRet.Columns.Add(dc)
                End If
            End If

        Catch ex As Exception
            Throw
        End Try

        Return dtRet
    End Function

    ''' <summary>
    ''' Builds the program path from the VB registry setting Paths/Exe under "P11D &lt;version&gt;"
    ''' joined with "P11D&lt;version&gt;.exe". For example, version 5 reads from "P11D 5" and looks
    ''' for P11D5.exe. Returns False without starting anything when the file is missing; exceptions
    ''' are rethrown.
    ''' </summary>
    Public Overrides Function Launch(RepID As String) As Boolean
        Dim sService As String = "P11D " + clsClientM.P11DVersion.ToString
        Dim sEXE As String = "P11D" + clsClientM.P11DVersion.ToString + ".exe"
        Dim sPathEXE As String
        Dim bExists As Boolean = False

        Try
            sPathEXE = clsClientM.sCatPath(GetSetting(sService, "Paths", "Exe", ""), sEXE)
            If My.Computer.FileSystem.FileExists(sPathEXE) Then
                bExists = True
                ' A Nothing RepID compares equal to "" in VB, so it takes the branch that passes
                ' only the user code.
                If Not RepID = "N/A" And Not RepID = "" Then
                    ' The argument is a leading space, a dash, the user code, then "!" and the
                    ' GUID.
                    Process.Start(sPathEXE, " -" & ClsUser.sUserCode & "!" & RepID)
                Else
                    Process.Start(sPathEXE, " -" & ClsUser.sUserCode)
                End If
            End If
        Catch ex As Exception
            bExists = False
            Throw
        End Try
        Return bExists
    End Function

    ''' <summary>
    ''' Reads every CLIENTS column for a GUID from the current P11D database.
    ''' </summary>
    Private Function GetP11DRecords(sGUID As String) As DataTable
        Dim dt As DataTable = Nothing
        Dim sSQL As String = "SELECT * FROM CLIENTS WHERE REPID = @RepID"
        Dim iParams(0) As DbParameter
        Try
            iParams(0) = clsClientM.Parameter("@RepID", sGUID)
            dt = clsClientM.ExecuteTable2(clsClientM.P11DConnectionString, sSQL, LanviriaDatabase.P11D, iParams)
        Catch ex As Exception
            Throw ex
        End Try
        Return dt
    End Function

    ''' <summary>
    ''' Reads only refno for a GUID, using the connection for database year dtYr.
    ''' </summary>
    Private Function GetP11DRecords(sGUID As String, dtYr As Integer) As DataTable
        Dim dt As DataTable = Nothing
        Dim sSQL As String = "SELECT refno FROM CLIENTS WHERE REPID = @RepID"
        Dim iParams(0) As DbParameter
        Try
            iParams(0) = clsClientM.Parameter("@RepID", sGUID)
            dt = clsClientM.ExecuteTable2(clsClientM.GetP11DHistoricalConnectionString(dtYr), sSQL, LanviriaDatabase.P11D, iParams)
        Catch ex As Exception
            Throw ex
        End Try
        Return dt
    End Function
    ''' <summary>
    ''' Walks down from TAXVersion to 2009 inclusive, because the loop stops at 2008. A year is kept
    ''' when its "P11D &lt;year&gt;" registry setting for Paths/taxdata is not blank and the
    ''' PSP11D&lt;year&gt;.mdb file built from that folder exists. The list therefore runs newest
    ''' first.
    ''' </summary>
    Private Sub SetP11DDBYears()
        m_lstTaxYears = New List(Of Integer)
        Dim dtYr As Integer = clsClientM.TAXVersion
        Dim sVal As String

        While dtYr > 2008
            sVal = GetSetting("P11D " & dtYr.ToString, "Paths", "taxdata", "")
            If Not sVal = "" Then

                If System.IO.File.Exists(Utility.SetFilePath(sVal, "PSP11D" & dtYr.ToString & ".mdb")) Then
                    m_lstTaxYears.Add(dtYr)
                End If
            End If
            dtYr = dtYr - 1
        End While
    End Sub

    ''' <summary>
    ''' For each PERSONS row with clientno equal to iRefno in that year's database, deletes the
    ''' person's rows from the underscore tables by PERSONNO. After all persons are done, it deletes
    ''' the CLIENTS row with REFNO equal to iRefno. Exceptions are rethrown.
    ''' </summary>
    Private Sub DeleteP11DRecords(iRefno As Int32, iYr As Int32)
        Dim ret As Int32
        Dim sSQL As String
        Dim iParams As DbParameter()
        Dim dt As DataTable
        Dim sDBC As String
        Dim irow As DataRow
        Dim iClient As Int32
        Dim iPayeRefNo As Int32

        Try
            sDBC = clsClientM.GetP11DHistoricalConnectionString(iYr)

            ' iRefno is an Int32, so the text joined into the query is always a plain integer.
            sSQL = "SELECT * FROM PERSONS WHERE clientno = " & iRefno.ToString

            dt = clsClientM.ExecuteTable2(sDBC, sSQL, LanviriaDatabase.P11D)
            If Not dt Is Nothing AndAlso dt.Rows.Count > 0 Then
                iClient = dt.Rows.Count
            End If

            iPayeRefNo = iRefno

            For Each irow In dt.Rows

                ret = 1
                ' Str gives a leading space for positive numbers, so Str(1) is " 1". Trim removes
                ' that space, and the table name becomes [_EN1].
                sSQL = "delete from [_EN" & Trim(Str(ret)) & "]"
                sSQL = sSQL & " where [PERSONNO] = " & irow.Item("refno")
                clsClientM.ExecuteNonQueryWithReturnIdentity(sDBC, sSQL, iParams)

                ret = 1
                sSQL = "delete from [_FP" & Trim(Str(ret)) & "]"
                sSQL = sSQL & " where [PERSONNO] = " & irow.Item("refno")
                clsClientM.ExecuteNonQueryWithReturnIdentity(sDBC, sSQL, iParams)


                ret = 1
                sSQL = "delete from [_GP" & Trim(Str(ret)) & "]"
                sSQL = sSQL & " where [PERSONNO] = " & irow.Item("refno")
                clsClientM.ExecuteNonQueryWithReturnIdentity(sDBC, sSQL, iParams)


                ret = 1
                sSQL = "delete from [_HT" & Trim(Str(ret)) & "]"
                sSQL = sSQL & " where [PERSONNO] = " & irow.Item("refno")
                clsClientM.ExecuteNonQueryWithReturnIdentity(sDBC, sSQL, iParams)


                ret = 1
                sSQL = "delete from [_IT" & Trim(Str(ret)) & "]"
                sSQL = sSQL & " where [PERSONNO] = " & irow.Item("refno")
                clsClientM.ExecuteNonQueryWithReturnIdentity(sDBC, sSQL, iParams)


                ' This table family has two numbered tables, _LO1 and _LO2; every other family
                ' here uses only number 1.
                For ret = 1 To 2
                    sSQL = "delete from [_LO" & Trim(Str(ret)) & "]"
                    sSQL = sSQL & " where [PERSONNO] = " & irow.Item("refno")
                    clsClientM.ExecuteNonQueryWithReturnIdentity(sDBC, sSQL, iParams)

                Next ret


                ret = 1
                sSQL = "delete from [_NO" & Trim(Str(ret)) & "]"
                sSQL = sSQL & " where [PERSONNO] = " & irow.Item("refno")
                clsClientM.ExecuteNonQueryWithReturnIdentity(sDBC, sSQL, iParams)

                ret = 1
                sSQL = "delete from [_NP" & Trim(Str(ret)) & "]"
                sSQL = sSQL & " where [PERSONNO] = " & irow.Item("refno")
                clsClientM.ExecuteNonQueryWithReturnIdentity(sDBC, sSQL, iParams)


                ret = 1
                sSQL = "delete from [_PM" & Trim(Str(ret)) & "]"
                sSQL = sSQL & " where [PERSONNO] = " & irow.Item("refno")
                clsClientM.ExecuteNonQueryWithReturnIdentity(sDBC, sSQL, iParams)


                ret = 1
                sSQL = "delete from [_RP" & Trim(Str(ret)) & "]"
                sSQL = sSQL & " where [PERSONNO] = " & irow.Item("refno")
                clsClientM.ExecuteNonQueryWithReturnIdentity(sDBC, sSQL, iParams)


                ret = 1
                sSQL = "delete from [_SR" & Trim(Str(ret)) & "]"
                sSQL = sSQL & " where [PERSONNO] = " & irow.Item("refno")
                clsClientM.ExecuteNonQueryWithReturnIdentity(sDBC, sSQL, iParams)


                ret = 1
                sSQL = "delete from [_TR" & Trim(Str(ret)) & "]"
                sSQL = sSQL & " where [PERSONNO] = " & irow.Item("refno")
                clsClientM.ExecuteNonQueryWithReturnIdentity(sDBC, sSQL, iParams)


                ret = 1
                sSQL = "delete from [_VC" & Trim(Str(ret)) & "]"
                sSQL = sSQL & " where [PERSONNO] = " & irow.Item("refno")
                clsClientM.ExecuteNonQueryWithReturnIdentity(sDBC, sSQL, iParams)
            Next
            ' The client row is deleted last, after the child rows of every person linked to it.
            sSQL = "delete from [CLIENTS]"
            sSQL = sSQL & " where [REFNO] = " & iPayeRefNo
            clsClientM.ExecuteNonQueryWithReturnIdentity(sDBC, sSQL, iParams)
        Catch ex As Exception
            Throw ex
        End Try

        Return
    End Sub

    ''' <summary>
    ''' Deletes P11D data for every P11D service instance of client lref in database years no later
    ''' than the tax year of dtFrom. Returns True when at least one DeleteP11DRecords call
    ''' completed.
    ''' </summary>
    Public Function DeleteP11D(lref As Int64, dtFrom As Date) As Boolean
        Dim arrP11DGuid As New List(Of String)
        Dim sVal As String
        Dim blnDeleted As Boolean
        SetP11DDBYears()
        ' Database years later than this tax year are skipped below.
        Dim iTaxDBYear As Integer = Utility.GetTaxYear(dtFrom)
        Dim lInstances As List(Of clsService) = clsServiceManager.GetServiceInstancesByRefNo(lref, "P11D")
        Dim ids As clsOTHERGUIDs

        If Not lInstances Is Nothing Then
            For Each iVal As clsService In lInstances
                ids = iVal.GUIDs
                For Each sVal In m_lstTaxYears
                    ' sVal is a String loop variable, so each Integer year is turned into text.
                    ' The comparison and the GetP11DRecords call convert it back to a number.
                    If Not sVal > iTaxDBYear Then 'Checking if it is historical db before delete

                        ' A GUID is recorded only after a year with matching rows is deleted, and
                        ' years run newest first. As a result, only the newest qualifying year
                        ' holding rows is cleared for each GUID, and a GUID shared by several
                        ' instances is processed once.
                        If Not arrP11DGuid.Contains(ids.P11D) Then
                            Dim ds As DataTable = GetP11DRecords(ids.P11D, sVal)

                            If Not ds Is Nothing AndAlso ds.Rows.Count > 0 Then

                                For Each irow As DataRow In ds.Rows
                                    Try
                                        ' refno is converted to Int64 and then narrowed to the
                                        ' Int32 parameter, which raises an overflow error for
                                        ' values above the Int32 range.
                                        DeleteP11DRecords(Convert.ToInt64(irow.Item("refno")), sVal)
                                        blnDeleted = True
                                    Catch ex As Exception
                                        ' The first failure stops the whole run, and any deletions
                                        ' already done stay in place.
                                        Throw ex
                                    End Try
                                Next

                                arrP11DGuid.Add(ids.P11D)
                            End If
                        End If

                    End If
                Next

            Next
        End If
        ' False when there are no instances, no qualifying years, or no matching CLIENTS rows.
        Return blnDeleted
    End Function

End Class
