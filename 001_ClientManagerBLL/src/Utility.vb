' Shared helpers and lookups for the business layer. The shared initializer builds the home-nation
' codes; the constructor and getAllusers load users with their grades; setCountryTable and
' SetNationalityTable must run before TableOfCountries and the nationality members return data.
' The other members keep no state: week and tax-year arithmetic, small queries through Dac that
' return lists or dictionaries, file deletion, zero padding and address comparison. The enums
' number the fields used in download comparisons: an alias member repeats the number of its base
' member, while later members without a value get new numbers.
Imports System.Net

Imports DAC_DAL
Imports ClientManager_DAL
Public Class Utility
    ''' <summary>
    ''' Prefix for the items getWeeks builds, giving 'WEEK 1' to 'WEEK 53'.
    ''' </summary>
    Private Const sWeek = "WEEK "
    Private Shared fLstUsers As New List(Of AssignedToItem)
    Private Shared fLstServices As List(Of clsServiceItem)
    Private Shared fTblCountries As DataTable
    ''' <summary>
    ''' Shared fields initialise in declaration order when the class is first used, and bSetup is
    ''' still False while SetUp runs, so the list gets built. lstHomeNations, declared below, has no
    ''' initializer; giving it one would run after SetUp and replace the list.
    ''' </summary>
    Shared bSetup As Boolean = SetUp()

    Private Shared lstHomeNations As List(Of String)

    Private Shared m_DictionaryOfNationality As Dictionary(Of Integer, String)
    Private Shared m_DataTableNationality As DataTable

    Private Shared Function SetUp() As Boolean
        If bSetup = False Then
            lstHomeNations = New List(Of String)
            With lstHomeNations
                .Add("GB-ENG")
                .Add("GB-UK")
                .Add("GBR")
                .Add("UNDEF")
                .Add("GBENG")
                .Add("GBUK")
            End With
        End If
        Return True
    End Function

#Region " Credentials "
    ''' <summary>
    ''' The uppercase country codes AddressesMatch treats as home, including 'UNDEF', which it
    ''' substitutes for a blank country.
    ''' </summary>
    Public Shared ReadOnly Property HomeNations As List(Of String)
        Get
            Return lstHomeNations
        End Get
    End Property

    ''' <summary>
    ''' Holds the initial empty list until getAllusers runs, then the list it built.
    ''' </summary>
    Public Shared ReadOnly Property ListOfUsers As List(Of AssignedToItem)
        Get
            Return fLstUsers
        End Get
    End Property
#End Region

    Public Shared ReadOnly Property ListOfServiceItems As List(Of clsServiceItem)
        Get
            Return fLstServices
        End Get
    End Property

    ''' <summary>
    ''' Nothing until setCountryTable runs.
    ''' </summary>
    Public Shared ReadOnly Property TableOfCountries As DataTable
        Get
            Return fTblCountries
        End Get
    End Property

    ''' <summary>
    ''' Creating an instance reloads the shared user list from scratch; the class has no instance
    ''' state.
    ''' </summary>
    Public Sub New()
        getAllusers()
    End Sub

#Region "weeks"
    ''' <summary>
    ''' Capacity is set to 53 before the loop, and the For upper bound is read only once; adding 53
    ''' items does not grow the capacity, so the result runs from 'WEEK 1' to 'WEEK 53'.
    ''' </summary>
    Public Shared Function getWeeks() As List(Of String)
        Dim lstWeeks As New List(Of String)
        With lstWeeks
            .Capacity = 53
            For i As Integer = 1 To lstWeeks.Capacity
                lstWeeks.Add(Utility.sWeek & i.ToString)
            Next
        End With
        Return lstWeeks
    End Function

    ''' <summary>
    ''' FirstWeekOfYear.System takes the rule for week 1 from the machine's settings, so the number
    ''' can differ between machines; weeks start on Sunday, as in GetStartOfWeek.
    ''' </summary>
    Public Shared Function GetWeekNumber(ByVal dtStart As Date) As Integer
        Return DatePart(DateInterval.WeekOfYear, dtStart, FirstDayOfWeek.Sunday, FirstWeekOfYear.System)
    End Function

    ''' <summary>
    ''' DayOfWeek counts Sunday as 0, so subtracting it lands on that week's Sunday, e.g. a
    ''' Wednesday (3) moves back 3 days. The time of day is kept, and XDate itself is not changed
    ''' despite ByRef.
    ''' </summary>
    Public Shared Function GetStartOfWeek(ByRef XDate As Date) As Date
        Dim iDay As Integer
        iDay = -XDate.DayOfWeek
        Return XDate.AddDays(iDay)
    End Function

    ''' <summary>
    ''' Adds 6 minus DayOfWeek to reach the Saturday, e.g. a Wednesday (3) moves forward 3 days and
    ''' a Saturday stays where it is.
    ''' </summary>
    Public Shared Function GetlastDayOfWeek(ByRef Dt As Date) As Date
        Dim iDay As Integer
        iDay = 6 - Dt.DayOfWeek
        Return Dt.AddDays(iDay)
    End Function
#End Region

#Region "AssignedToItems"

    ''' <summary>
    ''' Grades are loaded first so each user can be linked by GradeID; a user whose GradeID matches
    ''' no grade gets the default value Find returns. The shared list is replaced, not merged.
    ''' </summary>
    Public Shared Function getAllusers() As List(Of AssignedToItem)
        Dim lstGradeRates As List(Of Grade) = getGradeAndRates()
        fLstUsers = AssignedToItems.PopulatedList
        For Each fUser As AssignedToItem In fLstUsers
            fUser.Grade = lstGradeRates.Find(Function(x) x.GradeID = fUser.GradeID)
        Next
        Return fLstUsers
    End Function


#End Region

#Region "Productcode"

    ''' <summary>
    ''' Has no As clause, so the result is typed Object; the call does not fill fLstServices.
    ''' </summary>
    Public Shared Function GetServiceItems()
        Return clsServiceManager.GetServiceItemList(ServiceItemFor.Both)
    End Function


#End Region


#Region "Grade"

    ''' <summary>
    ''' Reads every Grade row, builds a Grade with Date.MinValue passed as the fallback applied
    ''' date, and calls setRates on each before adding it. A failure shows its message in a message
    ''' box and returns the grades read so far; the reader is closed in Finally either way.
    ''' </summary>
    Public Shared Function getGradeAndRates() As List(Of Grade)
        Dim grd As Grade
        Dim lst As New List(Of Grade)
        Dim sSQL As String
        Dim dr As IDataReader = Nothing

        sSQL = "SELECT * FROM Grade "
        Try
            dr = Dac.ExecReader(sSQL)
            While dr.Read
                grd = New Grade(dr("ref_no"), dr("grade_id"), dr("grade_name"), GlobalFunctions.NzDate(dr("applied_date"), Date.MinValue).Value)
                grd.setRates()
                lst.Add(grd)
            End While
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            If dr IsNot Nothing Then dr.Close()
        End Try
        Return lst
    End Function

#End Region

#Region "NonChargeable"
    ''' <summary>
    ''' Maps code to description; a repeated code makes Dictionary.Add throw, a Nothing table gives
    ''' an empty dictionary, and errors are rethrown to the caller.
    ''' </summary>
    Public Shared Function GetNonChargeableTypes() As Dictionary(Of String, String)
        Dim lst As New Dictionary(Of String, String)
        Dim sSQL As String = "SELECT * FROM nonchargeablejobs "
        Try
            Dim tbl As DataTable = Dac.ExecDataTable(sSQL)
            If Not tbl Is Nothing Then
                For Each dr As DataRow In tbl.Rows
                    lst.Add(dr.Item("code"), dr.Item("description"))
                Next
            End If
        Catch ex As Exception
            Throw ex
        End Try

        Return lst
    End Function
#End Region


#Region "Disbursement"
    ''' <summary>
    ''' Same shape as GetNonChargeableTypes, read from the disbursements table.
    ''' </summary>
    Public Shared Function GetDisbursementTypes() As Dictionary(Of String, String)
        Dim lst As New Dictionary(Of String, String)
        Dim sSQL As String = "SELECT * FROM timesheetdisbursements "
        Try
            Dim tbl As DataTable = Dac.ExecDataTable(sSQL)
            If Not tbl Is Nothing Then
                For Each dr As DataRow In tbl.Rows
                    lst.Add(dr.Item("code"), dr.Item("description"))
                Next
            End If
        Catch ex As Exception
            Throw ex
        End Try

        Return lst
    End Function
#End Region

    ''' <summary>
    ''' Each call replaces the shared table behind TableOfCountries with all country codes in
    ''' AlphaThree form.
    ''' </summary>
    Public Shared Sub setCountryTable()

        fTblCountries = New CountryLookups().bo_GetAllCountryCodes(CountryCodesEnum.AlphaThree)

    End Sub


    ''' <summary>
    ''' MIN without GROUP BY always returns exactly one row, so the loop reads once, and a NULL
    ''' minimum becomes 0 through NzLong. The list runs from the earliest year up to iCurrentYear
    ''' and is then reversed, so an earliest year two before iCurrentYear gives iCurrentYear,
    ''' iCurrentYear-1, iCurrentYear-2. With no dated sheets only iCurrentYear is returned, and an
    ''' earliest year later than iCurrentYear is returned alone.
    ''' </summary>
    Public Shared Function GetAllTimesheetYears(ByVal iCurrentYear As Integer) As List(Of Integer)
        Dim lYear As New List(Of Integer)

        Dim sSQL As String = "SELECT MIN(YEAR(new_datesheet)) AS minyear FROM timesheetbuildup WHERE new_datesheet is not null"
        Dim drTS As IDataReader
        Dim iYear As Integer
        Try
            drTS = Dac.ExecReader(sSQL)
            Do While drTS.Read
                iYear = NzLong(drTS!minyear, 0)
                If iYear <> 0 Then
                    lYear.Add(iYear)
                End If
            Loop
            drTS.Close()
            If iYear <> 0 Then
                Do While iYear < iCurrentYear
                    iYear = iYear + 1
                    lYear.Add(iYear)
                Loop
            Else
                lYear.Add(iCurrentYear)
            End If

        Catch ex As Exception
            Throw ex
        End Try

        lYear.Reverse()
        Return lYear

    End Function

#Region "Directory"
    ''' <summary>
    ''' Returns False otherwise, through the Boolean default when the function ends without a
    ''' Return.
    ''' </summary>
    Public Shared Function CheckPathExists(ByVal sPath As String) As Boolean
        If IO.Directory.Exists(sPath) Then
            Return True
        End If
    End Function

    ''' <summary>
    ''' Adds a trailing backslash before Path.Combine, e.g. 'folder' and 'a.txt' give
    ''' 'folder\a.txt'; if sFile is rooted, Path.Combine returns sFile unchanged.
    ''' </summary>
    Public Shared Function SetFilePath(ByVal sPath As String, ByVal sFile As String) As String
        If sPath.EndsWith("\") = False Then
            sPath = sPath & "\"
        End If
        Return IO.Path.Combine(sPath, sFile)
    End Function

    ''' <summary>
    ''' Appends a backslash only when it is missing: 'folder' becomes 'folder\', and 'folder\' is
    ''' returned as it is.
    ''' </summary>
    Public Shared Function SetDirPath(ByVal sPath As String) As String
        If sPath.EndsWith("\") = False Then
            sPath = sPath & "\"
        End If
        Return sPath
    End Function
#End Region

#Region "LanviriaProducts"
    ''' <summary>
    ''' Builds a new dictionary on each call, keyed by each LanviriaCodesEnum member converted to
    ''' Short. Each list starts with a display name followed by one or more code strings; the
    ''' PensionsAdmin entry has two codes.
    ''' </summary>
    Public Shared Function GetLanviriaProductDic() As Dictionary(Of Short, List(Of String))
        Dim dic As New Dictionary(Of Short, List(Of String))
        Dim lst As List(Of String)


        lst = New List(Of String)
        lst.Add("Payroll")
        lst.Add("19")
        dic.Add(LanviriaCodesEnum.Payroll, lst)

        lst = New List(Of String)
        lst.Add("CT")
        lst.Add("73")
        dic.Add(LanviriaCodesEnum.CT, lst)

        lst = New List(Of String)
        lst.Add("P11D")
        lst.Add("34")
        dic.Add(LanviriaCodesEnum.P11D, lst)


        lst = New List(Of String)
        lst.Add("Tax")
        lst.Add("87")
        dic.Add(LanviriaCodesEnum.Tax, lst)

        lst = New List(Of String)
        lst.Add("AP")
        lst.Add("38")
        dic.Add(LanviriaCodesEnum.AccountsPreparation, lst)

        lst = New List(Of String)
        lst.Add("Trusts")
        lst.Add("63")
        dic.Add(LanviriaCodesEnum.Trusts, lst)

        lst = New List(Of String)
        lst.Add("PM")
        lst.Add("45")
        lst.Add("97")
        dic.Add(LanviriaCodesEnum.PensionsAdmin, lst)


        lst = New List(Of String)
        lst.Add("Compac")
        lst.Add("83")
        dic.Add(LanviriaCodesEnum.Compac, lst)

        lst = New List(Of String)
        lst.Add("Compac Sales Ledger")
        lst.Add("84")
        dic.Add(LanviriaCodesEnum.CompacSL, lst)

        lst = New List(Of String)
        lst.Add("Compac Purchase Ledger")
        lst.Add("85")
        dic.Add(LanviriaCodesEnum.CompacPL, lst)


        lst = New List(Of String)
        lst.Add("Compac Time Recording")
        lst.Add("86")
        dic.Add(LanviriaCodesEnum.CompackTT, lst)

        lst = New List(Of String)
        lst.Add("Compac Fees Ledger")
        lst.Add("87")
        dic.Add(LanviriaCodesEnum.CompacFees, lst)

        lst = New List(Of String)
        lst.Add("Compac Fixed Assets")
        lst.Add("88")
        dic.Add(LanviriaCodesEnum.CompacFA, lst)

        'VAT Filer
        lst = New List(Of String)
        lst.Add("VAT Filer")
        lst.Add("21")
        dic.Add(LanviriaCodesEnum.VATFiler, lst)

        lst = New List(Of String)
        lst.Add("eP60")
        lst.Add("39")
        dic.Add(LanviriaCodesEnum.eP60, lst)

        lst = New List(Of String)
        lst.Add("ePayslip")
        lst.Add("54")
        dic.Add(LanviriaCodesEnum.ePayslip, lst)
        'Account Examination
        lst = New List(Of String)
        lst.Add("AE")
        lst.Add("31")
        dic.Add(LanviriaCodesEnum.AccountsExamination, lst)

        ' // Autocosec
        lst = New List(Of String)
        lst.Add("CoSec")
        lst.Add("67")
        dic.Add(LanviriaCodesEnum.COSec, lst)
        'Charities Connect
        lst = New List(Of String)
        lst.Add("Charities")
        lst.Add("28")
        dic.Add(LanviriaCodesEnum.CharitiesConnect, lst)
        'Open Space
        lst = New List(Of String)
        lst.Add("Openspace")
        lst.Add("59")
        dic.Add(LanviriaCodesEnum.OpenSpace, lst)
        Return dic
    End Function

#End Region

#Region "GDPR & Zip"
    ''' <summary>
    ''' With bZipCompare, sWildcard is not a pattern but the text that replaces '.zip' in each zip
    ''' file's path, so 'pack.zip' with '.xml' deletes 'pack.xml' if it exists and keeps the zip.
    ''' The test looks at the last three characters and is case-sensitive. Without bZipCompare,
    ''' sWildcard is a GetFiles pattern and every match is deleted. Any error ends the work
    ''' silently.
    ''' </summary>
    Public Shared Sub DeleteFilesGDPR(ByVal sPath As String, ByVal sWildcard As String, ByVal bZipCompare As Boolean)
        If IO.Directory.Exists(sPath) Then
            Try
                Dim sFiles() As String
                sFiles = IO.Directory.GetFiles(sPath)
                If bZipCompare Then
                    Dim sPt As String

                    For Each file As String In sFiles
                        If Microsoft.VisualBasic.Right(file.Trim(), 3) = "zip" Then
                            sPt = Replace(file, ".zip", sWildcard)
                            If IO.File.Exists(sPt) Then
                                IO.File.Delete(sPt)
                            End If
                        End If
                    Next

                Else
                    Utility.DeleteFiles(sPath, sWildcard)
                End If
            Catch ex As Exception
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Removes the *.bdy and *.att files in sPath; a missing folder does nothing.
    ''' </summary>
    Public Shared Sub DeleteEmail64Files(ByVal sPath As String)
        Utility.DeleteFiles(sPath, "*.bdy")
        Utility.DeleteFiles(sPath, "*.att")
    End Sub
    ''' <summary>
    ''' Each delete has its own Try, so a file that cannot be deleted is skipped and the rest are
    ''' still removed.
    ''' </summary>
    Private Shared Sub DeleteFiles(ByVal sInPath As String, ByVal sWildcard As String)
        If IO.Directory.Exists(sInPath) Then
            Dim files() As String = IO.Directory.GetFiles(sInPath, sWildcard)
            If Not files Is Nothing Then
                For Each file As String In files
                    Try
                        If IO.File.Exists(file) Then
                            IO.File.Delete(file)
                        End If
                    Catch ex As Exception

                    End Try
                Next
            End If
        End If
    End Sub
#End Region

#Region "ZipXML"

    ''' <summary>
    ''' Pads on the left with zeros until the length reaches iLength, e.g. '42' with 5 gives
    ''' '00042'. Blank or whitespace-only text is returned unchanged, and text already as long as
    ''' iLength is not cut.
    ''' </summary>
    Public Shared Function InsertLeadingZerosIntoString(ByVal sText As String, ByVal iLength As Int16) As String
        If sText.Trim.Length > 0 Then
            While sText.Length < iLength
                sText = sText.Insert(0, "0")
            End While
        End If
        Return sText
    End Function
#End Region


    Public Enum Distributions
        MainCategory
        SubCategory
    End Enum


    Public Enum SubmissionStage
        Submit
        Poll
        Delete
        DataRequest
        RemoveAgent
        Status
        Code
    End Enum

    ''' <summary>
    ''' An alias shares its base member's number, so a Select Case on Activate also catches
    ''' Activation and ActivationRequest.
    ''' </summary>
    Public Enum SubmissionType
        Authorise
        ReAuthorise
        Activate
        DeAuthorise
        Status
        ' The names the 64-8 screens and CHOutput_64_8Details use for the same submissions.
        Activation = Activate
        ActivationRequest = Activate
        Authorisation = Authorise
        AuthorisationRequest = Authorise
        SubmitAuthorise = Authorise
        DeActivate = DeAuthorise
        DeActivation = DeAuthorise
        DeActivationRequest = DeAuthorise
        ReAuthorisationRequest = ReAuthorise
        Submit = ReAuthorise
        StatusRequest = Status
    End Enum

    Public Enum MessageType
        Poll
        Request
    End Enum

    Public Enum R64_8Types
        CT
        PAYE
        CIS
        SA
        ' The names CHOutput_64_8Details and the 64-8 screens use; IT goes with PAYE, as CIS does.
        R64_8_IT = CIS
        CorporationTax = CT
        R64_8_CT = CT
        R64_8_PAYE = PAYE
        R64_8_SA = SA
    End Enum

    ''' <summary>
    ''' These numbers are what DownloadDifference stores as FieldEnumID and switches on for labels;
    ''' inserting a member before CompanyStatementAppliesFrom also shifts the two computed values at
    ''' the end.
    ''' </summary>
    Public Enum CompanyFields
        CompanyName
        RegNo
        Premise
        Street
        Town
        County
        Postcode
        Country
        CompanyType
        PlaceOfReg
        LastAccMadeUpTo
        NextAccMadeUpTo
        NextAccDue
        LastARMadeUpTo
        NextARDue
        NextARMadeUpTo
        LastMembersList
        SIC1
        SIC2
        SIC3
        SIC4
        DateOfInc
        DateOfDis
        RegisteredOfficeAddress
        YearEnd
        CompanyStatement
        CompanyStatementAppliesFrom
        ' The names the download comparisons of 008 give the same fields (set under one, read under another).
        CoRegNum = RegNo
        AccountsNextDue = NextAccDue
        AccountsNextMadeUpTo = NextAccMadeUpTo
        YearEndDate = YearEnd
        DissolvedDate = DateOfDis
        RO = RegisteredOfficeAddress
        AccountingRef = CompanyStatementAppliesFrom
        LastAnnualReturnDate = LastARMadeUpTo
        AccountsLastMadeUpTo = LastAccMadeUpTo
        NextAnnualReturnDue = NextARDue
        NextAnnualReturnMadeUpTo = NextARMadeUpTo
        Incorporation = DateOfInc
        Statement = CompanyStatement
        Place_Of_Reg = PlaceOfReg
        Company_Type = CompanyType
        EntityType = CompanyType
        SICCode1 = SIC1
        SICCode2 = SIC2
        SICCode3 = SIC3
        SICCode4 = SIC4
        AccountsStatus = CompanyStatement
        AccountsStatusDateFrom = CompanyStatementAppliesFrom
        RegisteredNo = RegNo
        PostTown = Town
        AddressBlock = RegisteredOfficeAddress
        DateOfIncorporation = DateOfInc
        LastAccountsMadeUpTo = LastAccMadeUpTo
        NextAccountsMadeUpTo = NextAccMadeUpTo
        NextAccountsDue = NextAccDue
        RegOfficeAddr = RegisteredOfficeAddress
        PREG = PlaceOfReg
        LAST_ACCS_MADE_UP_TO = LastAccMadeUpTo
        NEXT_ACCS_MADE_UP_TO = NextAccMadeUpTo
        NEXT_ACCS_DUE = NextAccDue
        LAST_AR_MADE_UP_TO = LastARMadeUpTo
        NEXT_AR_DUE = NextARDue
        NEXT_AR_MADE_UP_TO = NextARMadeUpTo
        MEM_LIST_DATE = LastMembersList
        INC_DATE = DateOfInc
        DIS_DATE = DateOfDis
        SIC_CODE_1 = SIC1
        SIC_CODE_2 = SIC2
        SIC_CODE_3 = SIC3
        SIC_CODE_4 = SIC4
        YE = YearEnd
        REG_NO = RegNo
        ''' <summary>
        ''' The base members run from 0 to 26, so CompanyStatementAppliesFrom is 26 and these two
        ''' take 27 and 28: new fields past the base list, not aliases.
        ''' </summary>
        PSCREGISTERSTATEMENT = CompanyStatementAppliesFrom + 1
        PSCREGISTERLASTCHANGED = CompanyStatementAppliesFrom + 2
    End Enum

    ''' <summary>
    ''' Every member has its own number: Type is 5, and the further ones are 6 to 8.
    ''' </summary>
    Public Enum ShareFields
        AuthorisedShareCapital
        NominalValue
        VotingRights
        Description
        Currency
        Type
        ' Further fields the download comparisons of 008 name.
        ShareClass
        CHCurrency
        PrescribedParticularsOfVotingRights
    End Enum

    ''' <summary>
    ''' Unlike CompanyFields, the further members carry no explicit values, so each one gets a new
    ''' number after DesignatedInd; a spelling such as OfficerForename is a separate field and needs
    ''' its own case wherever Forename is matched.
    ''' </summary>
    Public Enum OfficerFields
        Title
        Forename
        BusinessName
        Surname
        ResPremise
        BusPremise
        ResStreet
        BusStreet
        ResTown
        BusTown
        ResCounty
        BusCounty
        ResPostcode
        BusPostcode
        ResCountry
        BusCountry
        RegCountry
        ServPremise
        ServStreet
        ServTown
        ServCounty
        ServPostcode
        ServCountry
        Occupation
        DOB
        PlaceOfReg
        LegalForm
        GovLaw
        Type
        DateAppointed
        DateResigned
        Nationality
        ServAddressType
        ServiceAddressOfficer
        ResidentialAddressOfficer
        RegisteredAddressOfficer
        RegNo
        isEEA
        DesignatedInd
        ' Further fields the download comparisons of 008 name.
        Name
        RegisteredNo
        Forenames
        OfficerAddressType
        Notified
        Ceased
        RegOffice
        OfficerAddress
        Appointment
        ServiceAddress
        Officer_DOB
        OfficerLegalForm
        OfficerGovLaw
        OfficerOccupation
        OfficerIsCorporate
        OfficerTitle
        OfficerRegNo
        OfficerPlaceOfReg
        OfficerAppointed
        OfficerResigned
        OfficerDOB
        OfficerDesignatedInd
        OfficerNationality
        OfficerForename
        OfficerIsHuman
        AppointedOn
        OfficeLine1
        ORLine1
        OfficerServiceAddressType
        ServiceAddressType
        ResignedOn
        IsDesignatedMember
        eea
        ResidentialAddress
        RegisteredAddress
        OfficerResidentialAddress
        OfficerRegisteredAddress
        Date_Left
        Appointed_Date
        CorporateName
        Designated_Member
        Within_EEA
        Goverining_Law
        Legal_Form
        Place_of_Registration
        CompanyRegNo
        PSCFrom
        PSCTo
        GoverningLaw
        RegOfficeAddress
    End Enum


    ''' <summary>
    ''' Every member has its own number, so Default_Occupation and OccupationDefault are two
    ''' different fields.
    ''' </summary>
    Public Enum PersonFields
        Title
        Forename
        BusinessName
        Surname
        ResPremise
        ResStreet
        ResTown
        ResCounty
        ResPostcode
        ResCountry
        RegPremise
        RegStreet
        RegTown
        RegCounty
        RegPostcode
        RegCountry
        PlaceOfReg
        LegalForm
        GovLaw
        Occupation
        Type
        Nationality
        DOB
        OccupationDefault
        RegNo
        isEEA
        ResidentialAddress
        BusinessAddress
        ' Further fields the download comparisons of 008 name.
        Name
        Forenames
        Countryofres
        Residential_Address
        Company
        CompanyPlaceRegistered
        CompanyLegalForm
        CompanyLawGoverned
        OfficerTitle
        ServiceAddressPostcode
        OfficerNationality
        CorporateName
        GoverningLaw
        PlaceOfRegistration
        ResLine1
        SecLine1
        Nationality2
        PersosnOrganisationAddress
        Default_Occupation
    End Enum


    ''' <summary>
    ''' Every member has its own number; the later condition spellings such as ConditionO1 and
    ''' PSCCondition1 are separate fields that DownloadDifference gives the same labels.
    ''' </summary>
    Public Enum PSCFields
        StartDate
        CeasedDate
        ServPremise
        ServStreet
        ServTown
        ServCounty
        ServPostcode
        ServCountry
        Status
        WithdrawReason
        Condition1
        Condition1Trust
        Condition1Firm
        Condition2
        Condition2Trust
        Condition2Firm
        Condition3
        Condition3Trust
        Condition3Firm
        Condition4
        Condition4Trust
        Condition4Firm
        Condition5
        ServAddressType
        ServiceAddressPSC
        ResiAddressType
        ResidentialAddressPSC
        ' Further fields the download comparisons of 008 name.
        ConditionF1
        ConditionO1
        ConditionF2
        ConditionO2
        ConditionF3
        ConditionO3
        ConditionF4
        ConditionO4
        ConditionF5
        SignificantInfluenceTrustFirm
        NatureOfControl
        VotingRights
        RightToAppoint
        SignificantInfluence
        Service_Address
        Same_As_ServiceAddress
        Same_As_Registered_Office_Address
        None
        CessationDate
        PSC_DateCeased
        PSCRepresentees
        DateCame
        DateCeased
        LinkedToEntity
        LinkedTo
        PSCAddressType
        FilingStatus
        TrusteeOrFirm
        FirmCondition1
        TrustCondition1
        PSCCondition1
        FirmCondition2
        TrustCondition2
        PSCCondition2
        FirmCondition3
        TrustCondition3
        PSCCondition3
        FirmCondition4
        TrustCondition4
        PSCCondition4
    End Enum


    ''' <summary>
    ''' The member names double as the Description of PSC address rows, so renaming one changes that
    ''' label.
    ''' </summary>
    Public Enum AddressFields
        Premise
        Street
        Town
        County
        Postcode
        Country
    End Enum

    Public Enum DBFieldType
        StringField
        IntegerField
        BooleanField
        TimespanField
        DecimalField
        ByteField
    End Enum


#Region "Strings"
    ''' <summary>
    ''' Skips Nothing and empty entries, lowercases and trims the rest, joins them with pSeparator
    ''' and then applies Casing to the whole line: 'LINE ONE', Nothing and ' two ' with ', ' and
    ''' ProperCase give 'Line One, Two'. No usable lines give an empty string.
    ''' </summary>
    Public Shared Function CollapseAddressToLine(ByVal pSeparator As String, ByVal Casing As VbStrConv, ByVal ParamArray AddressLines() As Object) As String
        Dim sAddress As String = String.Empty
        If AddressLines.Count > 0 Then
            Dim sLine As String
            For i As Long = 0 To AddressLines.Count - 1
                If AddressLines(i) IsNot Nothing Then

                    sLine = AddressLines(i)
                    If Not String.IsNullOrEmpty(sLine) Then
                        sLine = sLine.ToLower.Trim()
                        If String.IsNullOrEmpty(sAddress) Then
                            sAddress = sLine
                        Else
                            sAddress = sAddress & pSeparator & sLine
                        End If
                    End If
                End If

            Next
        End If
        If Not String.IsNullOrEmpty(sAddress) Then
            sAddress = StrConv(sAddress, Casing)
        End If
        Return sAddress
    End Function

#End Region

#Region "Address"
    ''' <summary>
    ''' The address lines must match ignoring case and surrounding spaces. The countries, uppercased
    ''' with blanks read as 'UNDEF', must then both be home codes, or one numeric and the other a
    ''' home code, or equal. E.g. 'gbr' against '' matches, since GBR and UNDEF are both home codes,
    ''' while 'FRA' against 'GBR' does not. A country may be empty but not Nothing, since ToUpper is
    ''' called first.
    ''' </summary>
    Public Shared Function AddressesMatch(ByVal sAddLn1 As String, ByVal sCtry1 As String, _
   ByVal sAddrLn2 As String, sCtry2 As String) As Boolean
        Dim bRetVal As Boolean = False
        Dim lstNations As List(Of String) = Utility.HomeNations
        Dim sCtry1Datl1 As String = sCtry1.ToUpper
        Dim sCtry1Ds2 As String = sCtry2.ToUpper

        If String.IsNullOrEmpty(sCtry1Datl1) Then sCtry1Datl1 = "UNDEF"
        If String.IsNullOrEmpty(sCtry1Ds2) Then sCtry1Ds2 = "UNDEF"

        If sAddLn1.Trim.ToLower = sAddrLn2.Trim.ToLower Then

            If lstNations.Contains(sCtry1Datl1) AndAlso lstNations.Contains(sCtry1Ds2) Then
                bRetVal = True
            Else
                If IsNumeric(sCtry1Datl1) AndAlso lstNations.Contains(sCtry1Ds2) Then
                    bRetVal = True
                End If
                If IsNumeric(sCtry1Ds2) AndAlso lstNations.Contains(sCtry1Datl1) Then
                    bRetVal = True
                End If
                If sCtry1Datl1 = sCtry1Ds2 Then
                    bRetVal = True
                End If
            End If
        End If
        Return bRetVal

    End Function

#End Region


    ''' <summary>
    ''' Tries to open a fixed public web address without reading from it; any exception, whatever
    ''' its cause, gives False.
    ''' </summary>
    Public Shared Function CheckForInternetConnection() As Boolean
        Try
            Using client = New WebClient()
                Using stream = client.OpenRead("http://www.google.com")
                    Return True
                End Using
            End Using
        Catch
            Return False
        End Try
    End Function


    ''' <summary>
    ''' Checks versions 16, 15 and 14 in that order and stops at the first with a non-empty Bitness:
    ''' 'x64' gives 64, 'x86' gives 32, and any other text, or no value in all three, gives 0.
    ''' </summary>
    Public Shared Function CheckOutlookBitness() As Long
        Dim sVersion As String
        Dim ret As Long = 0

        For iVersion As Long = 16 To 14 Step -1

            ' The version reads "16.0" and so on. A missing key or value yields an empty result, and
            ' the loop moves to the next version.
            sVersion = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\Software\Microsoft\Office\" & iVersion.ToString("0.0", System.Globalization.CultureInfo.InvariantCulture) & "\Outlook", "Bitness", "")
            If sVersion <> "" Then
                Select Case sVersion
                    Case "x64"
                        ret = 64
                        Exit For
                    Case "x86"
                        ret = 32
                        Exit For
                    Case Else
                        Exit For
                End Select
            End If
        Next

        Return ret
    End Function

    ''' <summary>
    ''' Returns the calendar year in which the tax year starts. For example, 5 April 2023 gives
    ''' 2022, while 6 April 2023 and 1 May 2023 give 2023.
    ''' </summary>
    Public Shared Function GetTaxYear(ByVal dt As Date) As Integer
        Dim iYear As Integer

        If dt.Month < 4 Then
            iYear = dt.Year - 1
        ElseIf dt.Month = 4 Then
            If dt.Day < 6 Then
                iYear = dt.Year - 1
            Else
                iYear = dt.Year
            End If
        Else
            iYear = dt.Year
        End If
        Return iYear
    End Function

#Region "Nationality"
    ''' <summary>
    ''' Nothing until SetNationalityTable runs; DataTableNationality is likewise Nothing until then.
    ''' </summary>
    Public Shared ReadOnly Property DictionaryOfNationality As Dictionary(Of Integer, String)
        Get
            Return m_DictionaryOfNationality
        End Get
    End Property
    Public Shared ReadOnly Property DataTableNationality As DataTable
        Get
            Return m_DataTableNationality
        End Get
    End Property

    ''' <summary>
    ''' Needs at least one row: an empty table gives False through the Boolean default, and any
    ''' error gives False as well.
    ''' </summary>
    Public Shared Function DoesNationalityTableExist() As Boolean
        Dim sSQL As String = "SELECT TOP 1 refno FROM Nationality"
        Dim tbl As DataTable
        Try
            tbl = Dac.ExecDataReader(sSQL, False)
            If tbl.Rows.Count > 0 Then
                Return True
            End If
        Catch ex As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Checks only the cached dictionary, so SetNationalityTable must have run first. The match is
    ''' exact and case-sensitive, and an unset or empty dictionary gives False.
    ''' </summary>
    Public Shared Function IsNationalityValid(ByVal sNation As String) As Boolean
        If Not m_DictionaryOfNationality Is Nothing AndAlso m_DictionaryOfNationality.Count > 0 Then
            If m_DictionaryOfNationality.Values.Contains(sNation) Then
                Return True
            End If
        End If
    End Function
    ''' <summary>
    ''' The dictionary is replaced before the query, so a failure leaves it empty and rethrows,
    ''' while the DataTable keeps its previous value if the query throws. Rows with an empty
    ''' nationality are skipped, and a repeated refno makes Add throw.
    ''' </summary>
    Public Shared Sub SetNationalityTable()
        Dim sSQL As String = "SELECT * FROM Nationality"
        m_DictionaryOfNationality = New Dictionary(Of Integer, String)
        Try
            m_DataTableNationality = Dac.ExecDataReader(sSQL, False)
            If Not m_DataTableNationality Is Nothing Then
                For Each dr As DataRow In m_DataTableNationality.Rows
                    If dr("nationality") <> "" Then
                        m_DictionaryOfNationality.Add(dr("refno"), dr("nationality"))
                    End If

                Next
            End If


        Catch ex As Exception
            Throw (ex)
        End Try
    End Sub
#End Region

#Region "DebtRecovery"
    ''' <summary>
    ''' After Dac.SetPasswords, reads Clientstore through ExecDataReader with True as its second
    ''' argument and discards the result.
    ''' </summary>
    Public Shared Sub SetPassword(ByVal sNewPassword As String, ByVal sOldPassword As String)
        Dac.SetPasswords(sNewPassword, sOldPassword)
        Dim sSQL As String = "SELECT * FROM Clientstore"
        Dac.ExecDataReader(sSQL, True)
    End Sub

    ''' <summary>
    ''' Sets the withdrawal key of the log row whose refno is qsref to csref. Both are Integers, so
    ''' the built SQL contains only their digits; an update that matches no row changes nothing, and
    ''' errors are rethrown.
    ''' </summary>
    Public Shared Sub UpdateWithdrawalDetailToQSlog(ByVal qsref As Integer, ByVal csref As Integer)
        Dim sSQL As String = "UPDATE PSC_QuantificationStatementLog SET PSC_ChangeLog_Withdrawal_Key = " & _
            csref.ToString & " WHERE refno = " & qsref.ToString
        Try
            Dac.ExecNonQuery(sSQL)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
#End Region
   
End Class
