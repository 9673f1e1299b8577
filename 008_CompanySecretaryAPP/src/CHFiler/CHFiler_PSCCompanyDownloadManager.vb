' Turns a downloaded CompanyData object into a table of PSC rows, ties each row to CV keys, and
' compares the rows with the PSCs already held so the differences can be listed. Assigning a
' CompanyData object to Download, or calling Refresh, runs ProcessXMLDownload. That method
' rebuilds _Table through Init_PSCTable, fills each row with ProcessPSC, folds linked statements
' into their notification rows, and then builds DownloadBreakdown through
' ProcessCH_PSCDownload_Breakdown and DownloadDifferences. All state lives in Shared fields, so
' every instance and every caller sees the last download processed, and the instance query methods
' read that same table. CompanyKey must be set before Download is assigned, because processing
' reads it for the CV lookups and for the current PSC data. The change-log and flag methods write
' back through clsPSCChangeManager and clsPSCChangeRow.
Imports System.Xml.Serialization
Imports ClientManager_BLL
Imports ClientManager_BLL.Utility
Imports CompanySecretary_APP.CHFilerAPIs
Imports CompanySecretary_APP.CHFilerClasses

Namespace CHFiler
    ''' <summary>
    ''' Every member that holds data is Shared, so constructing an instance only reaches into that
    ''' shared state, and the instance query methods are views over the one _Table filled by the
    ''' last download.
    ''' </summary>
    Public Class CHFiler_PSCCompanyDownloadManager
        '*****************************************************************************
        'Purpose:   Initialise Companies House PSC download
        Private Const SectionNew As String = "New PSC"
        Private Const SectionExist As String = "Existing PSC"
        ''' <summary>
        ''' Display texts for an OfficerAddressType difference. Any value other than "res" is shown
        ''' with ServiceSameAsReg, so an empty address type also reads as registered office.
        ''' </summary>
        Private Const ServiceSameAsReg As String = "Registered office"
        Private Const ServiceSameAsRes As String = "Residential address"

        ''' <summary>
        ''' Chooses which pair of address columns CheckAddressAsLine collapses and compares.
        ''' Registered and Residential share one branch and both read the R-prefixed columns, while
        ''' Service reads the S-prefixed ones.
        ''' </summary>
        Public Enum PSCAddressToCheck
            Service
            Residential
            Registered
        End Enum

        ''' <summary>
        ''' Company key used by the lookups during processing. ProcessXMLDownload hands it to
        ''' ProcessPSC and Get_CV_Keys, and the breakdown reads the current PSCs and the active
        ''' unidentified statement count for it. Refresh and the processing code reach it through
        ''' the auto-property's backing field _CompanyKey, so set it before assigning Download. A
        ''' key of 0 still runs the lookups, with that value.
        ''' </summary>
        Public Shared Property CompanyKey As Long
        ''' <summary>
        ''' Recomputed from CompanyCategory whenever a CompanyData download is processed, so a value
        ''' set through IsLLP beforehand is overwritten. It steers every nature-of-control and
        ''' statement translation in ProcessPSC and DownloadDifferences.
        ''' </summary>
        Private Shared Is_LLP As Boolean
        Public Shared Property IsLLP() As Boolean
            Get
                Return Is_LLP
            End Get
            Set(ByVal value As Boolean)
                Is_LLP = value
            End Set
        End Property
        ''' <summary>
        ''' Rows of the last processed download: notifications, legal persons, level and company
        ''' statements, and linked statements that found no notification row. Init_PSCTable replaces
        ''' it with a new empty table on each run, so references taken earlier keep pointing at the
        ''' old rows.
        ''' </summary>
        Private Shared _Table As DataTable
        ''' <summary>
        ''' The downloaded PSC table
        ''' </summary>
        ''' <returns>Companies House downloaded PSC table</returns>
        ''' <remarks>
        ''' You access this after setting the Download property
        ''' </remarks>
        Public Shared ReadOnly Property PSCTable() As DataTable
            Get
                Return _Table
            End Get
        End Property

        Shared _ShareHoldings As New List(Of CompanySecretary_APP.CHFilerClasses.CompanyDataShareholdings)
        ''' <summary>
        ''' The downloaded ShareHolding details
        ''' </summary>
        ''' <returns>
        ''' The CH downloaded shareholding details - each one is a CH Shareholding on the register of shareholding
        ''' </returns>
        ''' <remarks>
        ''' Only those shareholdings that have a part taken betewwn a PSC and a Share class
        ''' </remarks>
        Public Shared ReadOnly Property ShareHoldingTable() As List(Of CompanySecretary_APP.CHFilerClasses.CompanyDataShareholdings)
            Get
                Return _ShareHoldings
            End Get
        End Property
        Shared _ShareCapital As New List(Of CompanySecretary_APP.CHFilerClasses.StatementOfCapitalTypeCapital)
        ''' <summary>
        ''' The downloaded ShareCapital details
        ''' </summary>
        ''' <returns>
        ''' The CH downloaded shareholding details - each one is a CH Shareholding on the register of shareholding
        ''' </returns>
        ''' <remarks>
        ''' Only those shareholdings that have a part taken betewwn a PSC and a Share class
        ''' </remarks>
        Public Shared ReadOnly Property ShareCapital() As List(Of CompanySecretary_APP.CHFilerClasses.StatementOfCapitalTypeCapital)
            Get
                Return _ShareCapital
            End Get
        End Property
        ''' <summary>
        ''' Those rows in the downloaded PSC table that have no CV PSC
        ''' </summary>
        ''' <returns>Non matching datarows</returns>
        ''' <remarks></remarks>
        Private Shared _NonMatching As DataTable
        Public Shared ReadOnly Property NonMatching() As DataTable
            Get
                Return _NonMatching
            End Get
        End Property

        ''' <summary>
        ''' Holds the object last assigned. Its type decides the processing path: CompanyData goes
        ''' to ProcessXMLDownload and anything else goes to ProcessJSONDownload.
        ''' </summary>
        Private Shared _Download As Object
        ''' <summary>
        ''' Sets or gets the downloaded entity
        ''' </summary>
        ''' <value>Downloaded entity is object</value>
        ''' <returns>Object - cast to required type</returns>
        ''' <remarks>
        ''' Use this to set the downloaded/ cast to the entity 
        ''' </remarks>

        Public Shared Property Download() As Object
            Get
                Return _Download
            End Get
            Set(ByVal value As Object)
                ' The list is only created when missing, so readers of DownloadBreakdown get an
                ' empty list rather than Nothing before any breakdown is built. ProcessXMLDownload
                ' overwrites it with a freshly built list.
                If _DownloadBreakdown Is Nothing Then _DownloadBreakdown = New List(Of ClientManager_BLL.CH_PSCDownload_Breakdown)
                _Download = value
                _UnidentifiedCount = 0
                ' TypeOf is False for Nothing, so assigning Nothing takes the JSON branch.
                ' Refresh, by contrast, sends a Nothing download to ProcessXMLDownload, which
                ' clears the breakdown.
                If TypeOf _Download Is CompanyData Then
                    ProcessXMLDownload()
                Else
                    ProcessJSONDownload()
                End If
            End Set
        End Property
        ''' <summary>
        ''' Number of level statements of type PLACEHOLDER or PSC_DETAILS_NOT_CONFIRMED in the last
        ''' download. ProcessPSC adds one for each such row it keeps.
        ''' </summary>
        Private Shared _UnidentifiedCount As Long
        Public Shared ReadOnly Property UnidentifiedStatementCount() As Long
            Get
                Return _UnidentifiedCount
            End Get
        End Property
        ''' <summary>
        ''' Ordinal of the company-level statement, built by turning the CH string into a reference
        ''' number and that number into an ordinal. It is only assigned when the download carries
        ''' PSCs with a non-PLACEHOLDER company statement; otherwise the value from an earlier
        ''' download remains.
        ''' </summary>
        Private Shared _CompanyLevelStatement As Long
        Public Shared ReadOnly Property CompanyLevelStatement() As Long
            Get
                Return _CompanyLevelStatement
            End Get
        End Property

        ''' <summary>
        ''' Entries built from _Table for display. Each carries the live _Table row as
        ''' AssociatedObject, so changes made through an entry land in _Table.
        ''' </summary>
        Private Shared _DownloadBreakdown As List(Of CH_PSCDownload_Breakdown)
        Public Shared ReadOnly Property DownloadBreakdown() As List(Of CH_PSCDownload_Breakdown)
            Get
                Return _DownloadBreakdown
            End Get
        End Property

        ''' <summary>
        ''' Because the list is Shared, constructing an instance empties the breakdown seen by every
        ''' caller, not just this instance.
        ''' </summary>
        Public Sub New()
            _DownloadBreakdown = New List(Of ClientManager_BLL.CH_PSCDownload_Breakdown)
        End Sub
        ''' <summary>
        ''' Stores the download and processes it the same way as the Download setter, but without
        ''' resetting _UnidentifiedCount first; ProcessXMLDownload resets that counter itself once
        ''' it has a download.
        ''' </summary>
        Public Sub New(ByRef pDownload As Object)
            _Download = pDownload
            If _DownloadBreakdown Is Nothing Then _DownloadBreakdown = New List(Of ClientManager_BLL.CH_PSCDownload_Breakdown)
            If TypeOf _Download Is CompanyData Then
                ProcessXMLDownload()
            Else
                ProcessJSONDownload()
            End If
        End Sub
        Private Shared Sub ProcessJSONDownload()
        End Sub
        ''' <summary>
        ''' Rebuilds _Table from the CompanyData in _Download in two passes. First, ProcessPSC turns
        ''' each PSC entry into a row, with linked statements parked in a separate table. Then each
        ''' linked statement either passes its status to the matching notification row or is copied
        ''' into _Table on its own. The breakdown is built last because it reads the finished
        ''' _Table.
        ''' </summary>
        Private Shared Sub ProcessXMLDownload()
            Dim Company As CompanyData
            ' Local holding table for linked statements. It shares the _Table schema, so its rows
            ' can be copied across with ImportRow.
            Dim LinkedStatementTable As New DataTable
            If _Download IsNot Nothing Then
                'Cast download as Company
                'Get Company details
                'Main processing
                Company = DirectCast(_Download, CompanyData)
                Dim R As DataRow = Nothing
                'Create member PSC statement table

                Init_PSCTable(_Table)
                Init_PSCTable(LinkedStatementTable)
                'Process downloaded statements
                _UnidentifiedCount = 0
                ' A CompanyCategory of 7 marks the company as LLP. A missing category reads as 0
                ' and leaves it a non-LLP company.
                If GlobalFunctions.NzLong(Company.CompanyCategory, 0) = 7 Then
                    Is_LLP = True
                Else
                    Is_LLP = False
                End If
                If Company.PSCs IsNot Nothing Then
                    ' A PLACEHOLDER company statement is skipped, leaving _CompanyLevelStatement
                    ' untouched.
                    If Company.PSCs.CompanyStatement <> PSCCompanyLevelStatementType.PLACEHOLDER Then
                        _CompanyLevelStatement = clsConditionManager.TranslateStatement_RefNoToOrdinal(clsConditionManager.TranslateStatement_CHStringToRefNo(Company.PSCs.CompanyStatement.ToString, Is_LLP, False))
                    End If
                    If Company.PSCs.PSC IsNot Nothing Then
                        For Each P As PSCDetail1 In Company.PSCs.PSC
                            ' Each row is drawn from the table it will join, which gives it that
                            ' table's columns. NewRow does not add the row yet, so a row that
                            ' ProcessPSC discards leaves no trace.
                            If TypeOf P.choice Is PSCLinkedStatement Then
                                R = LinkedStatementTable.NewRow
                            Else
                                R = _Table.NewRow
                            End If
                            ' ProcessPSC works on R ByRef. It fills the columns, sets R to Nothing
                            ' for entries it does not keep, and for a linked statement may swap R
                            ' for a copy of an earlier notification row. The submitted date is
                            ' passed as Nothing, which for a Date becomes Date.MinValue, so
                            ' notification dates fill DateChanged and Submitted.
                            ProcessPSC(R, P, Nothing, _CompanyKey)
                            If R IsNot Nothing Then
                                'Personal statement
                                'Does the officer already exist?
                                If TypeOf P.choice Is PSCLinkedStatement Then
                                    ' After FindNotificationRow the row may come from the separate
                                    ' table made by DataView.ToTable. Rows.Add rejects a row that
                                    ' belongs to another table, so such a row is copied in with
                                    ' ImportRow instead.
                                    If R.Table Is LinkedStatementTable Then
                                        LinkedStatementTable.Rows.Add(R)
                                    Else
                                        LinkedStatementTable.ImportRow(R)
                                    End If
                                Else
                                    ' Notification, legal and statement rows were created by
                                    ' _Table.NewRow, so they can be added directly.
                                    _Table.Rows.Add(R)
                                End If
                                ' Cleared so the next entry starts with a fresh row.
                                R = Nothing
                            End If
                        Next
                        'Process the Linked Statements

                        'Get company level statements

                        Dim pMatch As Boolean = False
                        ' Second pass: each linked statement looks for a notification row (empty
                        ' StatementType) to carry its status. It tries the officer key first and
                        ' otherwise matches on name and birth month and year.
                        For Each dr As DataRow In LinkedStatementTable.Rows
                            pMatch = False
                            ' A linked row only has a non-zero OfficerKey when FindNotificationRow
                            ' replaced it with a copy of a notification row, since the linked
                            ' branch of ProcessPSC never writes the key itself. Rows without a key
                            ' fall back to the name and date match.
                            If GlobalFunctions.NzLong(dr.Item("OfficerKey"), 0) <> 0 Then
                                'Match Linked statement to a PSC statement
                                'If no specifc linked statement then not valid
                                If _Table IsNot Nothing And _Table.Rows.Count > 0 Then
                                    For Each fr As DataRow In _Table.Rows
                                        If fr.Item("OfficerKey") = dr.Item("OfficerKey") Then
                                            ' Only notification rows have an empty StatementType,
                                            ' so a status is never copied onto a legal, statement
                                            ' or company row that shares the key.
                                            If GlobalFunctions.NzString(fr.Item("StatementType"), "") = String.Empty Then
                                                ' The linked statement's status replaces the value
                                                ' ProcessPSC set on the notification row.
                                                fr.Item("Status") = GlobalFunctions.NzLong(dr.Item("Status"), 0)
                                                pMatch = True
                                                ' Only the first matching notification row takes the
                                                ' status.
                                                Exit For

                                            End If
                                        End If
                                    Next
                                End If
                            Else
                                'DoBMonth, DOBYear, Forename, Surname
                                If _Table IsNot Nothing AndAlso _Table.Rows.Count > 0 Then
                                    For Each fr As DataRow In _Table.Rows
                                        ' A missing DateOfBirth reads as Date.MinValue and is
                                        ' excluded, so rows without a birth date can only be
                                        ' matched by officer key. Example: a linked row with
                                        ' DOBMonth 3, DOBYear 1970, Forename "Mary Jane" and
                                        ' Surname "Smith" matches a notification row born on any
                                        ' day of March 1970 with the same Forename and Surname.
                                        Dim DOB As Date? = GlobalFunctions.NzDate(fr.Item("DateOfBirth"), Date.MinValue)
                                        If DOB IsNot Nothing AndAlso
                                            DOB <> Date.MinValue AndAlso
                                            Month(fr.Item("DateOfBirth")) = GlobalFunctions.NzLong(dr.Item("DOBMonth"), 0) AndAlso
                                            Year(fr.Item("DateOfBirth")) = GlobalFunctions.NzLong(dr.Item("DOBYear"), 0) AndAlso
                                            fr.Item("Surname") = dr.Item("Surname") AndAlso
                                            fr.Item("Forename") = dr.Item("Forename") AndAlso
                                            GlobalFunctions.NzString(fr.Item("StatementType"), "") = String.Empty Then
                                            ' As in the key match, the first notification row that
                                            ' fits takes the status and the search stops.
                                            fr.Item("Status") = GlobalFunctions.NzLong(dr.Item("Status"), 0)
                                            pMatch = True
                                            Exit For
                                        End If
                                    Next
                                End If
                            End If
                            ' An unmatched linked statement is kept as its own row with
                            ' StatementType cleared. The breakdown then lists it as a
                            ' PSCNotification, while its Statement text keeps it out of
                            ' Get_CH_PSC_Data and inside Get_CH_PSCStatementCount. ImportRow
                            ' copies the values because the row belongs to LinkedStatementTable.
                            If Not pMatch Then
                                dr.Item("StatementType") = ""
                                _Table.ImportRow(dr)
                            End If
                        Next
                    End If
                End If
                ' Built only after both passes, because ProcessCH_PSCDownload_Breakdown iterates
                ' the finished _Table and queries the current PSCs for _CompanyKey.
                _DownloadBreakdown = ProcessCH_PSCDownload_Breakdown()
                'This is a level statement
                'Not a statement pointing at a PSC
                'The Statement should refer to a real PSC that deems the Statement true
            Else
                ' With no download there is nothing to compare, so the breakdown becomes Nothing
                ' rather than an empty list, and readers of DownloadBreakdown must allow for that.
                _DownloadBreakdown = Nothing
            End If
        End Sub


        ''' <summary>
        ''' Re-runs processing of the current download so that keys, statuses and differences are
        ''' looked up again against the present CV data. A pCompanyKey of 0 keeps the existing
        ''' CompanyKey.
        ''' </summary>
        Public Shared Sub Refresh(Optional pCompanyKey As Long = 0)

            If pCompanyKey <> 0 Then _CompanyKey = pCompanyKey
            ' Unlike the Download setter, this sends a Nothing download to ProcessXMLDownload,
            ' which then sets DownloadBreakdown to Nothing.
            If _Download Is Nothing OrElse TypeOf _Download Is CompanyData Then
                ProcessXMLDownload()
            Else
                ProcessJSONDownload()
            End If
        End Sub

        ''' <summary>
        ''' Writes one change-log row for each downloaded PSC that is tied to CV keys, stamping both
        ''' DateChanged and Submitted with pSubmittedDate. Returns True when at least one row was
        ''' saved. Returns False when none were, including when no download or table exists.
        ''' </summary>
        Public Shared Function InsertCompaniesHouseChangeLogRows(pSubmittedDate As Date) As Boolean
            Dim Inserted As Boolean = False
            ' Nothing is written unless a download has been processed into a non-empty table.
            If _Download IsNot Nothing AndAlso _Table IsNot Nothing AndAlso _Table.Rows.Count > 0 Then

                For Each CHPSCRow As DataRow In _Table.Rows
                    ' Rows with a zero PersonKey or OfficerKey are skipped, because a log row
                    ' needs both keys. These are PSCs not found in CV, statements and legal
                    ' persons.
                    If CHPSCRow IsNot Nothing AndAlso GlobalFunctions.NzLong(CHPSCRow.Item("PersonKey"), 0) <> 0 AndAlso GlobalFunctions.NzLong(CHPSCRow.Item("OfficerKey"), 0) <> 0 Then
                        'Ensure that the row does not exist
                        If clsPSCChangeManager.CompaniesHouseRowExistsInChangeLog(pSubmittedDate, CHPSCRow) = 0 Then
                            'Does not exist so insert it
                            Dim C As New clsPSCChangeRow(CHPSCRow)
                            ' Both dates take the submission date, replacing the notification
                            ' dates ProcessPSC put in the row, so the saved row carries the same
                            ' date that was passed to CompaniesHouseRowExistsInChangeLog.
                            C.DateChanged = pSubmittedDate
                            C.Submitted = pSubmittedDate
                            C.Save()
                            Inserted = True
                            'OK CH rows have been inserted into the change log
                            'Prior to editing the log 
                        End If

                    End If
                Next
            End If
            Return Inserted

        End Function
        ''' <summary>
        ''' Single-row form of InsertCompaniesHouseChangeLogRows for a row the caller already holds.
        ''' It does not depend on a processed download, but pPSCRow must not be Nothing and must
        ''' have PersonKey and OfficerKey columns.
        ''' </summary>
        Public Shared Function InsertCompaniesHouseChangeLogRow(pPSCRow As DataRow, pSubmittedDate As Date) As Boolean
            Dim Inserted As Boolean = False
            If GlobalFunctions.NzLong(pPSCRow.Item("PersonKey"), 0) <> 0 AndAlso GlobalFunctions.NzLong(pPSCRow.Item("OfficerKey"), 0) <> 0 Then
                'Ensure that the row does not exist
                If clsPSCChangeManager.CompaniesHouseRowExistsInChangeLog(pSubmittedDate, pPSCRow) = 0 Then
                    'Does not exist so insert it
                    Dim C As New clsPSCChangeRow(pPSCRow)
                    C.DateChanged = pSubmittedDate
                    C.Submitted = pSubmittedDate
                    C.Save()
                    Inserted = True
                    'OK CH rows have been inserted into the change log
                    'Prior to editing the log 
                End If
            End If
            Return Inserted
        End Function

        ''' <summary>
        ''' Normalises a downloaded address so that the premise holds the house name or number along
        ''' with the street. A numeric premise absorbs the street, an empty premise is replaced by
        ''' the street, and any thoroughfare is appended to whatever is left in Street. Returns
        ''' Nothing when oAdd is Nothing.
        ''' </summary>
        Private Shared Function ModifyAddressPremiseAndThoroughfare(oAdd As AddressBaseType) As AddressBaseType
            Dim Orig As AddressBaseType
            If oAdd IsNot Nothing Then
                Orig = oAdd
                ' Example: Premise "12", Street "High St" and Thoroughfare "Mill Lane" give
                ' Premise "12 High St" and an empty Street here, and Street "Mill Lane" below. A
                ' premise such as "12A" is not numeric and stays apart from the street.
                If IsNumeric(Orig.Premise) Then
                    Orig.Premise = Orig.Premise & " " & Orig.Street
                    Orig.Street = String.Empty
                End If
                ' Example: Premise "" with Street "Rose Cottage" becomes Premise "Rose Cottage"
                ' with an empty Street, so the first address line is not blank while a street
                ' exists.
                If Orig.Premise = "" Or String.IsNullOrEmpty(Orig.Premise) Then
                    Orig.Premise = Orig.Street
                    Orig.Street = ""
                End If
                ' Example: Street "Station Rd" with Thoroughfare "Old Town" becomes "Station Rd
                ' Old Town". Thoroughfare is emptied either way so it cannot be added twice.
                If Not String.IsNullOrEmpty(Orig.Thoroughfare) Then
                    If Not String.IsNullOrEmpty(Orig.Street) Then
                        Orig.Street = Orig.Street & " " & Orig.Thoroughfare
                    Else
                        Orig.Street = Orig.Thoroughfare
                    End If
                    Orig.Thoroughfare = String.Empty
                End If
            End If
            Return Orig
        End Function
        ''' <summary>
        ''' Fills R from one downloaded PSC entry according to the type of PSC.choice: a
        ''' notification (individual, corporate or legal person), a linked statement, a level
        ''' statement or a company statement. R is ByRef. It is set to Nothing for entries that are
        ''' not kept, and a linked statement may replace it with a copy of the notification it
        ''' refers to. Callers must read R after the call; the return value is the same object.
        ''' </summary>
        Private Shared Function ProcessPSC(ByRef R As DataRow, PSC As PSCDetail1, Optional pSubmittedDate As Date = Nothing, Optional pCompanyKey As Long = 0, Optional pOfficerKey As Long = 0, Optional pPersonKey As Long = 0) As DataRow
            ' pOfficerKey and pPersonKey seed the keys, but the notification branch zeroes them
            ' before looking keys up, so passed values have no effect there.
            Dim CVOfficerKey As Long = pOfficerKey
            Dim CVPersonKey As Long = pPersonKey
            Dim x As AddressBaseType
            Dim cnt, i As Long
            Dim o As PSCResidentialAddressType
            Dim addItemCountry As AddressBaseTypeCountry
            Dim Service As PSCServiceAddressType
            Dim CorpAdd As CompanyAddressType
            ' When choice is Nothing the entry is dropped by setting R to Nothing. Otherwise
            ' CompanyKey, PSCRowType 7 and IsLogRow False are written before the type-specific
            ' columns, so every kept row has them.
            If PSC.choice IsNot Nothing Then

                'Process individual
                R.Item("CompanyKey") = pCompanyKey
                R.Item("PSCRowType") = 7
                R.Item("IsLogRow") = False
                ' Select Case on a Type compares exact runtime types, so a subclass of a listed
                ' type falls through to Case Else and the entry is dropped.
                Select Case PSC.choice.GetType
                    Case GetType(PSCNotificationDetail)
                        'Statement with PSC data
                        Dim oStatement As PSCNotificationDetail = CType(PSC.choice, PSCNotificationDetail)
                        ' The merge pass in ProcessXMLDownload may later overwrite this with a
                        ' linked statement's status.
                        R.Item("Status") = 57 'Added/created
                        R.Item("Notified") = GlobalFunctions.NzDate(oStatement.NotificationDate, Date.MinValue)

                        ' ProcessXMLDownload passes no submitted date, which arrives as
                        ' Date.MinValue, so both dates take the notification date. A real
                        ' pSubmittedDate stamps both instead.
                        If pSubmittedDate = Date.MinValue Then
                            R.Item("DateChanged") = GlobalFunctions.NzDate(oStatement.NotificationDate, Date.MinValue)
                            R.Item("Submitted") = GlobalFunctions.NzDate(oStatement.NotificationDate, Date.MinValue)
                        Else
                            R.Item("DateChanged") = pSubmittedDate
                            R.Item("Submitted") = pSubmittedDate
                        End If

                        R.Item("NotificationRow") = True 'Always a Notification not a Statement
                        ' A missing cessation date is stored as Date.MinValue rather than DBNull,
                        ' and later comparisons see that value.
                        R.Item("Ceased") = GlobalFunctions.NzDate(oStatement.CessationDate, Date.MinValue)

                        'With this personal statement check if the person exists

                        CVPersonKey = 0
                        ' Both keys are cleared so the CV lookup below runs for every
                        ' notification, whatever keys the caller passed.
                        CVOfficerKey = 0
                        Select Case oStatement.choice1.GetType
                            Case GetType(PSCIndividualReturnType)
                                Dim cData As PSCIndividualReturnType = CType(oStatement.choice1, PSCIndividualReturnType)
                                If cData IsNot Nothing Then
                                    With cData
                                        R.Item("IsCorporation") = False
                                        R.Item("Title") = GlobalFunctions.NzString(.Title, "").Trim
                                        ' Forename holds first and other forenames together, and
                                        ' Name adds the title; the IIf avoids a double space when
                                        ' there are no other forenames. Example: Title "Mr",
                                        ' Forename "John", OtherForenames "Paul" and Surname
                                        ' "Smith" give Forename "John Paul" and Name "Mr John Paul
                                        ' Smith". Without "Paul", Name is "Mr John Smith".
                                        R.Item("Forename") = (GlobalFunctions.NzString(.Forename, "").Trim & " " & GlobalFunctions.NzString(.OtherForenames, "").Trim).Trim
                                        R.Item("Surname") = GlobalFunctions.NzString(.Surname, "").Trim
                                        R.Item("Name") = (GlobalFunctions.NzString(.Title, "").Trim & " " & GlobalFunctions.NzString(.Forename, "").Trim & IIf(GlobalFunctions.NzString(.OtherForenames, "").Trim = "", "", " " & GlobalFunctions.NzString(.OtherForenames, "").Trim) & " " & GlobalFunctions.NzString(.Surname, "").Trim).Trim
                                        ' A missing date of birth is stored as Date.MinValue,
                                        ' which the merge pass treats as no date.
                                        R.Item("DateOfBirth") = GlobalFunctions.NzDate(.DOB, Date.MinValue)
                                        ' Only the first-forename field is sent to Get_CV_Keys,
                                        ' not the combined Forename column. Without a DOB, the
                                        ' month and year come from Date.MinValue, which gives
                                        ' month 1 and year 1, and these are still used in the
                                        ' lookup.
                                        If CVPersonKey = 0 AndAlso CVOfficerKey = 0 Then Get_CV_Keys(pCompanyKey, GlobalFunctions.NzString(.Forename, "").Trim, GlobalFunctions.NzString(.Surname, "").Trim, Month(GlobalFunctions.NzDate(.DOB, Date.MinValue)), Year(GlobalFunctions.NzDate(.DOB, Date.MinValue)), CVOfficerKey, CVPersonKey)
                                        ' Zero keys mean no CV PSC was found. The breakdown then
                                        ' lists the row under New PSC, and the change-log methods
                                        ' skip it.
                                        R.Item("OfficerKey") = CVOfficerKey
                                        R.Item("PersonKey") = CVPersonKey
                                        '*************************************************************************
                                        'Addresses first
                                        '*************************************************************************
                                        If .ResidentialAddress IsNot Nothing Then
                                            o = .ResidentialAddress
                                            ' Items mixes address objects with same-as flags. Each
                                            ' item is handled by its runtime type, and items of
                                            ' any other type are ignored.
                                            cnt = .ResidentialAddress.Items.Count - 1
                                            For i = 0 To cnt
                                                Select Case o.Items(i).GetType
                                                    Case GetType(AddressBaseType)
                                                        ' The normalised premise, street, town, county and
                                                        ' postcode go into the R-prefixed residential
                                                        ' columns.
                                                        x = ModifyAddressPremiseAndThoroughfare(o.Items(i))
                                                        If x IsNot Nothing Then

                                                            R.Item("RAddress1") = GlobalFunctions.NzString(x.Premise, "").Trim
                                                            R.Item("RAddress2") = GlobalFunctions.NzString(x.Street, "").Trim
                                                            R.Item("RAddress3") = GlobalFunctions.NzString(x.PostTown, "").Trim
                                                            R.Item("RAddress4") = GlobalFunctions.NzString(x.County, "").Trim
                                                            R.Item("RPostcode") = GlobalFunctions.NzString(x.Postcode, "").Trim

                                                        End If
                                                        ' The country item may be an AddressBaseTypeCountry
                                                        ' value or another type. Both branches store its
                                                        ' ToString text, and for an individual that text
                                                        ' also becomes CountryOfResidence.
                                                        If x.Item IsNot Nothing Then
                                                            If TypeOf x.Item Is AddressBaseTypeCountry Then
                                                                addItemCountry = x.Item
                                                                R.Item("RCountry") = GlobalFunctions.NzString(addItemCountry.ToString, "").Trim
                                                                R.Item("CountryOfResidence") = GlobalFunctions.NzString(addItemCountry.ToString, "").Trim
                                                            Else
                                                                R.Item("RCountry") = GlobalFunctions.NzString(x.Item.ToString, "").Trim
                                                                R.Item("CountryOfResidence") = GlobalFunctions.NzString(x.Item.ToString, "").Trim
                                                            End If
                                                        End If
                                                    Case GetType(PSCResidentialAddressTypeSameAsServiceAddress)
                                                        ' A true same-as-service flag sets the address type
                                                        ' to RES. A true same-as-registered-office flag in
                                                        ' the service loop below sets REG and, coming later,
                                                        ' wins if both are present.
                                                        If o.Items(i).ToString.ToUpper = "TRUE" Then R.Item("OfficerAddressType") = "RES"
                                                    Case Else
                                                        'Unknown
                                                End Select
                                            Next
                                        End If
                                        If .ServiceAddress IsNot Nothing Then
                                            Service = .ServiceAddress
                                            ' Same item handling as the residential loop, writing
                                            ' the S-prefixed service columns and SCountry. No
                                            ' CountryOfResidence is taken from the service
                                            ' address.
                                            cnt = .ServiceAddress.Items.Count - 1
                                            For i = 0 To cnt
                                                Select Case Service.Items(i).GetType
                                                    Case GetType(AddressBaseType)
                                                        x = ModifyAddressPremiseAndThoroughfare(Service.Items(i))
                                                        If x IsNot Nothing Then

                                                            R.Item("SAddress1") = GlobalFunctions.NzString(x.Premise, "").Trim
                                                            R.Item("SAddress2") = GlobalFunctions.NzString(x.Street, "").Trim
                                                            R.Item("SAddress3") = GlobalFunctions.NzString(x.PostTown, "").Trim
                                                            R.Item("SAddress4") = GlobalFunctions.NzString(x.County, "").Trim
                                                            R.Item("SPostcode") = GlobalFunctions.NzString(x.Postcode, "").Trim

                                                        End If
                                                        If x.Item IsNot Nothing Then
                                                            If TypeOf x.Item Is AddressBaseTypeCountry Then
                                                                addItemCountry = x.Item
                                                                R.Item("SCountry") = GlobalFunctions.NzString(addItemCountry.ToString, "").Trim
                                                            Else
                                                                R.Item("SCountry") = GlobalFunctions.NzString(x.Item.ToString, "").Trim
                                                            End If
                                                        End If

                                                    Case GetType(PSCServiceAddressTypeSameAsRegisteredOffice)
                                                        If Service.Items(i).ToString.ToUpper = "TRUE" Then R.Item("OfficerAddressType") = "REG"
                                                    Case Else
                                                        'Unknown
                                                End Select
                                            Next
                                            ' When neither flag set an address type, it is
                                            ' inferred. Both addresses are collapsed to lower-case
                                            ' single lines and compared together with their
                                            ' countries: a match gives RES and anything else gives
                                            ' REG. Missing countries are passed as "UNDEF". This
                                            ' only runs when a service address was supplied;
                                            ' without one, OfficerAddressType keeps whatever the
                                            ' residential flag left.
                                            If String.IsNullOrEmpty(GlobalFunctions.NzString(R.Item("OfficerAddressType"), "")) Then
                                                'if the registered office and the service address are the same then the service address type should be set to reference the registered office
                                                Dim RAddress As String = String.Empty
                                                Dim SAddress As String = String.Empty
                                                'use the individuals registered office ... as this is not always available
                                                RAddress = Utility.CollapseAddressToLine(" ", VbStrConv.Lowercase, GlobalFunctions.NzString(R.Item("RAddress1"), ""), GlobalFunctions.NzString(R.Item("RAddress2"), ""), GlobalFunctions.NzString(R.Item("RAddress3"), ""), GlobalFunctions.NzString(R.Item("RAddress4"), ""), GlobalFunctions.NzString(R.Item("RPostcode"), "")).Trim
                                                SAddress = Utility.CollapseAddressToLine(" ", VbStrConv.Lowercase, GlobalFunctions.NzString(R.Item("SAddress1"), ""), GlobalFunctions.NzString(R.Item("SAddress2"), ""), GlobalFunctions.NzString(R.Item("SAddress3"), ""), GlobalFunctions.NzString(R.Item("SAddress4"), ""), GlobalFunctions.NzString(R.Item("SPostcode"), "")).Trim
                                                If Utility.AddressesMatch(RAddress, GlobalFunctions.NzString(R.Item("RCountry"), "UNDEF"), SAddress, GlobalFunctions.NzString(R.Item("SCountry"), "UNDEF")) Then
                                                    'Service = Residential
                                                    R.Item("OfficerAddressType") = "RES"
                                                Else
                                                    'Service = Registered
                                                    R.Item("OfficerAddressType") = "REG"
                                                End If
                                            End If
                                        End If
                                        ' Nationality is copied as supplied, without the trimming
                                        ' used for the other text fields.
                                        R.Item("Nationality") = .Nationality

                                    End With
                                    ' Nature of control: Condition5 receives the PSC-for value of
                                    ' the first NOC. The first loop writes the reference number of
                                    ' every NOC that shares that PSC-for value into its own
                                    ' Condition column. The second loop then fills only the
                                    ' columns still zero from the remaining NOCs. Example: with
                                    ' NOCs A, B and C, where A and C share the first PSC-for
                                    ' value, A and C are written first, and B lands only if its
                                    ' column is still zero.
                                    Select Case oStatement.choice2.GetType
                                        Case GetType(NatureOfControlDetail)
                                            Dim nData As NatureOfControlDetail = CType(oStatement.choice2, NatureOfControlDetail)
                                            If nData IsNot Nothing And nData.NatureOfControl.Count > 0 Then
                                                R.Item("Condition5") = clsConditionManager.TranslateStatementToPSCFor(nData.NatureOfControl(0).ToString, True, Is_LLP)
                                                For Each NOC As NatureOfControlsType In nData.NatureOfControl
                                                    If clsConditionManager.TranslateStatementToPSCFor(NOC.ToString, True, Is_LLP) = R.Item("Condition5") Then
                                                        ' The column name is "Condition" followed by the
                                                        ' number from TranslateStatementToConditionNumber.
                                                        ' That number must name one of Condition1 to
                                                        ' Condition5 created by Init_PSCTable, or the
                                                        ' DataRow lookup throws.
                                                        R.Item("Condition" & clsConditionManager.TranslateStatementToConditionNumber(NOC.ToString, True, Is_LLP)) = clsConditionManager.TranslateStatement_CHStringToRefNo(NOC.ToString, Is_LLP, False)
                                                    End If
                                                Next
                                                For Each NOC As NatureOfControlsType In nData.NatureOfControl
                                                    ' NzLong turns a Condition column that is still
                                                    ' DBNull into 0, so an unwritten column counts as
                                                    ' free.
                                                    If GlobalFunctions.NzLong(R.Item("Condition" & clsConditionManager.TranslateStatementToConditionNumber(NOC.ToString, True, Is_LLP)), 0) = 0 Then
                                                        R.Item("Condition" & clsConditionManager.TranslateStatementToConditionNumber(NOC.ToString, True, Is_LLP)) = clsConditionManager.TranslateStatement_CHStringToRefNo(NOC.ToString, Is_LLP, False)
                                                    End If
                                                Next
                                            End If
                                        ' LLP branch: the same two-loop logic over
                                        ' LLPNatureOfControlsType values, so LLP and company NOC
                                        ' lists fill the Condition columns in the same way.
                                        Case GetType(LLPNatureOfControlDetail)
                                            Dim lData As LLPNatureOfControlDetail = CType(oStatement.choice2, LLPNatureOfControlDetail)
                                            If lData IsNot Nothing AndAlso lData.NatureOfControl.Count > 0 Then
                                                R.Item("Condition5") = clsConditionManager.TranslateStatementToPSCFor(lData.NatureOfControl(0).ToString, True, Is_LLP)
                                                For Each NOC As LLPNatureOfControlsType In lData.NatureOfControl
                                                    If clsConditionManager.TranslateStatementToPSCFor(NOC.ToString, True, Is_LLP) = R.Item("Condition5") Then
                                                        R.Item("Condition" & clsConditionManager.TranslateStatementToConditionNumber(NOC.ToString, True, Is_LLP)) = clsConditionManager.TranslateStatement_CHStringToRefNo(NOC.ToString, Is_LLP, False)
                                                    End If
                                                Next
                                                For Each NOC As LLPNatureOfControlsType In lData.NatureOfControl
                                                    If GlobalFunctions.NzLong(R.Item("Condition" & clsConditionManager.TranslateStatementToConditionNumber(NOC.ToString, True, Is_LLP)), 0) = 0 Then
                                                        R.Item("Condition" & clsConditionManager.TranslateStatementToConditionNumber(NOC.ToString, True, Is_LLP)) = clsConditionManager.TranslateStatement_CHStringToRefNo(NOC.ToString, Is_LLP, False)
                                                    End If
                                                Next
                                            End If
                                    End Select
                                End If

                            ' Corporate PSC: the name, registered address, identification and
                            ' registration number are taken, then the CV keys are looked up by
                            ' name and registration number.
                            Case GetType(PSCCorporateEntityType)
                                Dim cData As PSCCorporateEntityType = CType(oStatement.choice1, PSCCorporateEntityType)
                                If cData IsNot Nothing Then
                                    Dim RegNo As String
                                    With cData
                                        R.Item("IsCorporation") = True
                                        R.Item("Name") = GlobalFunctions.NzString(.CorporateName, "").Trim
                                        If .Address IsNot Nothing Then
                                            ' For a corporate entity the R columns hold its
                                            ' registered address, which DownloadDifferences later
                                            ' labels Registered Address.
                                            CorpAdd = ModifyAddressPremiseAndThoroughfare(.Address)
                                            R.Item("RAddress1") = GlobalFunctions.NzString(CorpAdd.Premise, "").Trim
                                            R.Item("RAddress2") = GlobalFunctions.NzString(CorpAdd.Street, "").Trim
                                            R.Item("RAddress3") = GlobalFunctions.NzString(CorpAdd.PostTown, "").Trim
                                            R.Item("RAddress4") = GlobalFunctions.NzString(CorpAdd.County, "").Trim
                                            R.Item("RPostcode") = GlobalFunctions.NzString(CorpAdd.Postcode, "").Trim
                                            If CorpAdd.Item IsNot Nothing Then
                                                If TypeOf CorpAdd.Item Is AddressBaseTypeCountry Then
                                                    addItemCountry = CorpAdd.Item
                                                    R.Item("RCountry") = GlobalFunctions.NzString(addItemCountry.ToString, "").Trim
                                                Else
                                                    R.Item("RCountry") = GlobalFunctions.NzString(CorpAdd.Item.ToString, "").Trim
                                                End If
                                            End If
                                        End If
                                        With .PSCCompanyIdentification
                                            R.Item("LegalForm") = GlobalFunctions.NzString(.LegalForm, "").Trim
                                            R.Item("GovLaw") = GlobalFunctions.NzString(.LawGoverned, "").Trim
                                            R.Item("PlaceOfReg") = GlobalFunctions.NzString(.PSCPlaceRegistered, "").Trim
                                            ' AdjustLeadingZerosToRegNo pads any non-empty number
                                            ' to eight characters with leading zeros, so "123456"
                                            ' becomes "00123456". An empty number stays empty.
                                            RegNo = GlobalFunctions.NzString(.PSCRegistrationNumber, "").Trim
                                            RegNo = AdjustLeadingZerosToRegNo(RegNo)
                                            'TE987

                                            If GlobalFunctions.NzString(.PSCPlaceRegistered, "").Trim.ToLower = "england & wales" Then
                                                ' NoLetters starts True and turns False at the first
                                                ' digit, so it stays True only when RegNo has no
                                                ' digit at all, and only then is RegNo padded to
                                                ' eight characters. Example: an empty RegNo becomes
                                                ' "00000000" here, and the all-zero check below
                                                ' turns it back into an empty string.
                                                Dim NoLetters As Boolean = True
                                                For Each chSlot As Char In RegNo.ToCharArray
                                                    If IsNumeric(chSlot) Then
                                                        NoLetters = False
                                                        Exit For
                                                    End If
                                                Next
                                                If NoLetters Then
                                                    RegNo = RegNo.PadLeft(8, "0")
                                                End If

                                            End If


                                            ' A number made only of zeros, such as "00000000",
                                            ' counts as no number. An empty RegNo makes
                                            ' Get_CV_Keys match on name alone.
                                            If RegNo.Trim("0"c) = String.Empty Then RegNo = String.Empty
                                            R.Item("RegisteredNumber") = RegNo
                                            ' For a corporate entity, CountryOfResidence holds
                                            ' CountryOrState from its identification, not the
                                            ' address country.
                                            R.Item("CountryOfResidence") = GlobalFunctions.NzString(.CountryOrState, "").Trim
                                        End With
                                        ' The keys were zeroed at the start of the notification
                                        ' branch, so this lookup always runs. The corporate
                                        ' overload tries name with number, then number alone, then
                                        ' name alone.
                                        If CVOfficerKey = 0 AndAlso CVPersonKey = 0 Then Get_CV_Keys(pCompanyKey, GlobalFunctions.NzString(.CorporateName, "").Trim, RegNo, CVOfficerKey, CVPersonKey)
                                        R.Item("OfficerKey") = CVOfficerKey
                                        R.Item("PersonKey") = CVPersonKey
                                    End With
                                    ' Same two-loop nature-of-control handling as for individuals,
                                    ' applied to the corporate row.
                                    Select Case oStatement.choice2.GetType
                                        Case GetType(NatureOfControlDetail)
                                            Dim nData As NatureOfControlDetail = CType(oStatement.choice2, NatureOfControlDetail)
                                            If nData IsNot Nothing And nData.NatureOfControl.Count > 0 Then
                                                R.Item("Condition5") = clsConditionManager.TranslateStatementToPSCFor(nData.NatureOfControl(0).ToString, True, Is_LLP)
                                                For Each NOC As NatureOfControlsType In nData.NatureOfControl
                                                    If clsConditionManager.TranslateStatementToPSCFor(NOC.ToString, True, Is_LLP) = R.Item("Condition5") Then
                                                        R.Item("Condition" & clsConditionManager.TranslateStatementToConditionNumber(NOC.ToString, True, Is_LLP)) = clsConditionManager.TranslateStatement_CHStringToRefNo(NOC.ToString, Is_LLP, False)
                                                    End If
                                                Next
                                                For Each NOC As NatureOfControlsType In nData.NatureOfControl
                                                    If GlobalFunctions.NzLong(R.Item("Condition" & clsConditionManager.TranslateStatementToConditionNumber(NOC.ToString, True, Is_LLP)), 0) = 0 Then
                                                        R.Item("Condition" & clsConditionManager.TranslateStatementToConditionNumber(NOC.ToString, True, Is_LLP)) = clsConditionManager.TranslateStatement_CHStringToRefNo(NOC.ToString, Is_LLP, False)
                                                    End If
                                                Next
                                            End If
                                        Case GetType(LLPNatureOfControlDetail)
                                            Dim lData As LLPNatureOfControlDetail = CType(oStatement.choice2, LLPNatureOfControlDetail)
                                            If lData IsNot Nothing AndAlso lData.NatureOfControl.Count > 0 Then
                                                R.Item("Condition5") = clsConditionManager.TranslateStatementToPSCFor(lData.NatureOfControl(0).ToString, True, Is_LLP)
                                                For Each NOC As LLPNatureOfControlsType In lData.NatureOfControl
                                                    If clsConditionManager.TranslateStatementToPSCFor(NOC.ToString, True, Is_LLP) = R.Item("Condition5") Then
                                                        R.Item("Condition" & clsConditionManager.TranslateStatementToConditionNumber(NOC.ToString, True, Is_LLP)) = clsConditionManager.TranslateStatement_CHStringToRefNo(NOC.ToString, Is_LLP, False)
                                                    End If
                                                Next
                                                For Each NOC As LLPNatureOfControlsType In lData.NatureOfControl
                                                    If GlobalFunctions.NzLong(R.Item("Condition" & clsConditionManager.TranslateStatementToConditionNumber(NOC.ToString, True, Is_LLP)), 0) = 0 Then
                                                        R.Item("Condition" & clsConditionManager.TranslateStatementToConditionNumber(NOC.ToString, True, Is_LLP)) = clsConditionManager.TranslateStatement_CHStringToRefNo(NOC.ToString, Is_LLP, False)
                                                    End If
                                                Next
                                            End If
                                    End Select
                                End If

                            ' Legal person: no CV lookup is made, the keys are forced to 0, and
                            ' DateChanged is reset to today, replacing the notification date set
                            ' above. StatementType "Legal" keeps the row out of the
                            ' linked-statement merge and labels it PSCLegalPerson in the
                            ' breakdown.
                            Case GetType(PSCLegalPersonType)
                                Dim cData As PSCLegalPersonType = CType(oStatement.choice1, PSCLegalPersonType)
                                If cData IsNot Nothing Then
                                    With cData
                                        R.Item("CompanyKey") = pCompanyKey
                                        R.Item("OfficerKey") = 0
                                        R.Item("PersonKey") = 0
                                        R.Item("DateChanged") = Date.Today
                                        R.Item("Name") = GlobalFunctions.NzString(.LegalPersonName, "")
                                        R.Item("IsCorporation") = False
                                        R.Item("StatementType") = "Legal"
                                        If .Address IsNot Nothing Then
                                            CorpAdd = ModifyAddressPremiseAndThoroughfare(.Address)
                                            R.Item("RAddress1") = GlobalFunctions.NzString(CorpAdd.Premise, "").Trim
                                            R.Item("RAddress2") = GlobalFunctions.NzString(CorpAdd.Street, "").Trim
                                            R.Item("RAddress3") = GlobalFunctions.NzString(CorpAdd.PostTown, "").Trim
                                            R.Item("RAddress4") = GlobalFunctions.NzString(CorpAdd.County, "").Trim
                                            R.Item("RPostcode") = GlobalFunctions.NzString(CorpAdd.Postcode, "").Trim
                                            If CorpAdd.Item IsNot Nothing Then
                                                If TypeOf CorpAdd.Item Is AddressBaseTypeCountry Then
                                                    addItemCountry = CorpAdd.Item
                                                    R.Item("RCountry") = GlobalFunctions.NzString(addItemCountry.ToString, "").Trim
                                                Else
                                                    R.Item("RCountry") = GlobalFunctions.NzString(CorpAdd.Item.ToString, "").Trim
                                                End If
                                            End If
                                        End If
                                        ' Only governing law and legal form are taken from the
                                        ' identification; no registration number is stored for a
                                        ' legal person.
                                        If .LegalPersonIdentification IsNot Nothing Then
                                            R.Item("GovLaw") = GlobalFunctions.NzString(.LegalPersonIdentification.LawGoverned, "")
                                            R.Item("LegalForm") = GlobalFunctions.NzString(.LegalPersonIdentification.LegalForm, "")
                                        End If
                                    End With

                                End If
                            ' Any other choice1 type leaves R with only the notification columns,
                            ' and the row is still added to _Table.
                            Case Else

                        End Select

                    ' Linked statement: the identified person or company is used to find its
                    ' notification row already in _Table. The statement text and its status number
                    ' are then written onto whichever row R has become.
                    Case GetType(PSCLinkedStatement)
                        Dim pStatement As PSCLinkedStatement = CType(PSC.choice, PSCLinkedStatement)
                        If pStatement IsNot Nothing Then
                            Select Case pStatement.choice.GetType
                                Case GetType(PSCIdentificationType)
                                    Dim cData As PSCIdentificationType = CType(pStatement.choice, PSCIdentificationType)
                                    If cData IsNot Nothing Then
                                        R.Item("Title") = GlobalFunctions.NzString(cData.Title, "")
                                        ' Names are built exactly as for notifications, so the
                                        ' Title, Forename and Name filters in FindNotificationRow
                                        ' compare like with like.
                                        R.Item("Forename") = (GlobalFunctions.NzString(cData.Forename, "").Trim & " " & GlobalFunctions.NzString(cData.OtherForenames, "").Trim).Trim
                                        R.Item("Surname") = GlobalFunctions.NzString(cData.Surname, "").Trim
                                        R.Item("Name") = (GlobalFunctions.NzString(cData.Title, "").Trim & " " & GlobalFunctions.NzString(cData.Forename, "").Trim & IIf(GlobalFunctions.NzString(cData.OtherForenames, "").Trim = "", "", " " & GlobalFunctions.NzString(cData.OtherForenames, "").Trim) & " " & GlobalFunctions.NzString(cData.Surname, "").Trim).Trim
                                        ' The statement carries only a partial date of birth, so
                                        ' month and year go into DOBMonth and DOBYear instead of
                                        ' DateOfBirth.
                                        R.Item("DOBMonth") = cData.PartialDOB.Month
                                        R.Item("DOBYear") = cData.PartialDOB.Year
                                        ' FindNotificationRow only searches rows already added to
                                        ' _Table, so a linked statement is tied only to a
                                        ' notification that appears earlier in the download.
                                        ' Otherwise R stays the linked table's own row.
                                        FindNotificationRow(R, False)
                                        If R IsNot Nothing Then
                                            ' When R is a copy of a notification row it keeps that
                                            ' row's OfficerKey, which the merge pass uses to hand
                                            ' this status back to the original row.
                                            R.Item("StatementType") = "Linked"
                                            R.Item("Statement") = pStatement.Statement.ToString
                                            ' The status is a reference number translated from the
                                            ' statement's CH string. It replaces the
                                            ' notification's status during the merge.
                                            R.Item("Status") = clsConditionManager.TranslateStatement_CHStringToStatusRefNo(pStatement.Statement.ToString)
                                        End If
                                    Else
                                        ' Setting R to Nothing makes ProcessXMLDownload skip this
                                        ' entry.
                                        R = Nothing
                                    End If
                                ' A corporate linked statement is matched on Name only, using the
                                ' corporate name.
                                Case GetType(PSCCorporateEntityType)
                                    Dim cData As PSCCorporateEntityType = CType(pStatement.choice, PSCCorporateEntityType)
                                    If cData IsNot Nothing Then
                                        'Titles set to Unidentified
                                        '
                                        'You need the title for this record
                                        '
                                        R.Item("CompanyKey") = pCompanyKey
                                        R.Item("Name") = GlobalFunctions.NzString(cData.CorporateName, "").Trim
                                        FindNotificationRow(R, True)
                                        If R IsNot Nothing Then
                                            R.Item("StatementType") = "Linked"
                                            R.Item("Statement") = pStatement.Statement.ToString
                                            R.Item("Status") = clsConditionManager.TranslateStatement_CHStringToStatusRefNo(pStatement.Statement.ToString)
                                        End If
                                    Else
                                        R = Nothing
                                    End If
                                Case Else
                            End Select
                        Else
                            R = Nothing
                        End If

                    ' Level statements: only PLACEHOLDER and PSC_DETAILS_NOT_CONFIRMED produce a
                    ' row, each counted in _UnidentifiedCount, and other values are dropped. The
                    ' name shown for these rows is the literal "Unidentfied".
                    Case GetType(PSCLevelStatementType)
                        Dim cData As PSCLevelStatementType = CType(PSC.choice, PSCLevelStatementType)
                        'Need to process this statement
                        'See PSCLevelStatement
                        Select Case cData
                            Case PSCLevelStatementType.PLACEHOLDER, PSCLevelStatementType.PSC_DETAILS_NOT_CONFIRMED
                                _UnidentifiedCount += 1
                                R.Item("CompanyKey") = pCompanyKey
                                R.Item("OfficerKey") = 0
                                R.Item("PersonKey") = 0
                                R.Item("Name") = "Unidentfied"
                                R.Item("DateChanged") = Date.Today
                                R.Item("Statement") = cData.ToString
                                ' StatementType "Statement" is what
                                ' ProcessCH_PSCDownload_Breakdown counts against the active
                                ' unidentified statements already recorded.
                                R.Item("StatementType") = "Statement"
                                R.Item("Status") = clsConditionManager.TranslateStatement_CHStringToStatusRefNo(cData.ToString)

                            Case Else
                                R = Nothing
                        End Select

                    ' A company-level statement becomes a row with no name and zero keys, marked
                    ' "Company" and listed as PSCCompanyStatement in the breakdown.
                    Case GetType(PSCCompanyLevelStatementType)
                        Dim cData As PSCCompanyLevelStatementType = CType(PSC.choice, PSCCompanyLevelStatementType)
                        R.Item("CompanyKey") = pCompanyKey
                        R.Item("OfficerKey") = 0
                        R.Item("PersonKey") = 0
                        R.Item("Name") = String.Empty
                        R.Item("DateChanged") = Date.Today
                        R.Item("Statement") = cData.ToString
                        R.Item("StatementType") = "Company"
                        R.Item("Status") = clsConditionManager.TranslateStatement_CHStringToStatusRefNo(cData.ToString)
                    Case Else
                        ' Choice types not listed above are dropped.
                        R = Nothing
                End Select

            Else
                R = Nothing
            End If
            Return R
        End Function

        ''' <summary>
        ''' True only for an eight-character string that contains at least one digit; Nothing and
        ''' other lengths give False. Example: "SC123456" gives True, while "ABCDEFGH" and "1234567"
        ''' give False.
        ''' </summary>
        Private Shared Function IsValid(ByVal sRegNo As String) As Boolean
            'Only need to get called for registration numbers
            Dim match As Boolean
            Dim c As Char
            If Not sRegNo Is Nothing AndAlso sRegNo.Length = 8 Then
                For Each c In sRegNo
                    If Char.IsNumber(c) = True Then
                        match = True
                        Exit For
                    End If
                Next
            End If
            Return match
        End Function

        ''' <summary>
        ''' Left-pads a non-empty number with zeros up to eight characters. Numbers of eight or more
        ''' characters and the empty string come back unchanged. Example: "SC123" becomes
        ''' "000SC123". A Nothing argument would fail on Length, so callers pass an NzString result.
        ''' </summary>
        Private Shared Function AdjustLeadingZerosToRegNo(ByVal sRegNo As String) As String
            Dim sFullReg As String
            sFullReg = sRegNo
            If sRegNo.Length > 0 Then
                Do While sFullReg.Length < 8
                    sFullReg = sFullReg.Insert(0, "0")
                Loop
            End If
            Return sFullReg
        End Function
        ''' <summary>
        ''' Replaces the caller's table with a new DataTable carrying the full PSC schema. Both
        ''' _Table and the linked-statement table use it, so rows copied between them with ImportRow
        ''' keep every column. Any exception is rethrown, so a caller only ever receives True.
        ''' </summary>
        Private Shared Function Init_PSCTable(ByRef Table As DataTable) As Boolean
            Dim Outcome As Boolean = False
            'The table with union Name Rows set across both tables
            'ALTER NEW ROWS TO INCLUDE UNION NAME
            Try
                Table = New DataTable
                With Table
                    With .Columns

                        '************
                        'Use these passed values when setting the link between a PSCPerson, PSCOfficer  and PSCStatement objects
                        'These are the CV ID keys when you export data from CV
                        '************
                        .Add("CompanyKey", GetType(Long))
                        ' OfficerKey and PersonKey stay 0 for rows with no CV record; the
                        ' breakdown and change-log methods test them for exactly that.
                        .Add("OfficerKey", GetType(Long))
                        .Add("PersonKey", GetType(Long))
                        'Company Table
                        .Add("CompanyName", GetType(String))
                        .Add("CompanyRegisteredNo", GetType(String))
                        .Add("CompanyReviewDate", GetType(Date))
                        .Add("CompanyCAC", GetType(String))
                        .Add("CompanyType", GetType(String))

                        .Add("PSCRowType", GetType(Long))
                        .Add("Title", GetType(String))
                        .Add("Surname", GetType(String))
                        .Add("Forename", GetType(String))
                        .Add("Name", GetType(String))
                        .Add("DateOfBirth", GetType(Date))
                        .Add("SAddress1", GetType(String))
                        .Add("SAddress2", GetType(String))
                        .Add("SAddress3", GetType(String))
                        .Add("SAddress4", GetType(String))
                        .Add("SPostcode", GetType(String))
                        .Add("SCountry", GetType(String))
                        .Add("RAddress1", GetType(String))
                        .Add("RAddress2", GetType(String))
                        .Add("RAddress3", GetType(String))
                        .Add("RAddress4", GetType(String))
                        .Add("RPostcode", GetType(String))
                        .Add("RCountry", GetType(String))
                        .Add("Nationality", GetType(String))
                        .Add("CountryOfResidence", GetType(String))
                        .Add("Notified", GetType(Date))
                        .Add("Ceased", GetType(Date))
                        .Add("DateResignedFiled", GetType(Date))
                        .Add("LegalForm", GetType(String))
                        .Add("GovLaw", GetType(String))
                        .Add("RegisteredNumber", GetType(String))
                        .Add("PlaceOfReg", GetType(String))
                        .Add("IsCorporation", GetType(Boolean))
                        ' Condition1 to Condition5 are addressed by building the column name from
                        ' a number, so renaming or removing any of them breaks ProcessPSC and
                        ' DownloadDifferences.
                        .Add("Condition1", GetType(Long))
                        .Add("Condition2", GetType(Long))
                        .Add("Condition3", GetType(Long))
                        .Add("Condition4", GetType(Long))
                        .Add("Condition5", GetType(Long))
                        ' Status holds a statement reference number. Notifications start at 57,
                        ' and a linked statement may overwrite it.
                        .Add("Status", GetType(Long))
                        ' StatementType is empty for notifications and holds "Linked", "Legal",
                        ' "Statement" or "Company" otherwise. The merge, the view filters and the
                        ' breakdown all branch on it.
                        .Add("StatementType", GetType(String))
                        .Add("Statement", GetType(String))
                        ' Only linked statements fill DOBMonth and DOBYear; notifications store a
                        ' full DateOfBirth instead.
                        .Add("DOBMonth", GetType(Long))
                        .Add("DOBYear", GetType(Long))
                        .Add("WithdrawalReason", GetType(String))


                        'These columns exist for completeness
                        .Add("OfficerAddressType", GetType(String))

                        .Add("DateChanged", GetType(Date))
                        .Add("Submitted", GetType(Date))
                        .Add("NotificationRow", GetType(Boolean))
                        .Add("IsLogRow", GetType(Boolean))

                        Outcome = True

                    End With
                End With


            Catch ex As Exception
                Outcome = False
                Throw
            End Try
            Return Outcome
        End Function
        ''' <summary>
        ''' Returns the PSC rows with no Statement text, which covers notifications and legal
        ''' persons, plus any row marked Linked. Level and company statements are filtered out.
        ''' </summary>
        Public Function Get_CH_PSC_Data() As DataTable
            Dim dv As New DataView
            Dim TB As DataTable
            ' With no table the function falls through and returns Nothing. It also renames _Table
            ' to "PSCs", while the count methods rename it "Statements", so the shared table's
            ' name depends on the last query made.
            If _Table IsNot Nothing Then
                _Table.TableName = "PSCs"
                dv.Table = _Table
                Dim filter As String = "(Statement Is Null OR Statement = '' OR StatementType = 'Linked')"
                dv.RowFilter = filter
                ' ToTable copies the rows, so edits to the result reach neither _Table nor the
                ' breakdown.
                TB = dv.ToTable
                Return TB
            End If
        End Function
        Public Function Get_CH_PSC_Data(ByVal Name As String) As DataRow
            Dim dv As New DataView
            Dim TB As DataTable
            Dim R As DataRow = Nothing
            If _Table IsNot Nothing Then
                _Table.TableName = "PSCs"
                dv.Table = _Table
                ' Single quotes are doubled for the RowFilter literal, so O'Neil becomes
                ' 'O''Neil'. Only the first matching PSC row without a statement is returned, as a
                ' row of a copied table.
                Dim filter As String = String.Format("Name = '{0}' AND (Statement Is Null OR Statement = '')", Replace(Name, "'", "''"))
                dv.RowFilter = filter
                TB = dv.ToTable
                If TB IsNot Nothing AndAlso TB.Rows.Count > 0 Then
                    R = TB(0)
                End If
            End If
            Return R
        End Function
        Public Function Get_CH_PSC_Data(ByVal Forename As String, Surname As String, DOB As Date) As DataRow
            Dim dv As New DataView
            Dim TB As DataTable
            Dim R As DataRow = Nothing
            If _Table IsNot Nothing Then
                _Table.TableName = "PSCs"
                dv.Table = _Table
                ' DOB is formatted as yyyy-MM-dd so the filter compares DateOfBirth with that
                ' exact day. Forename must match the stored combined forenames, for example "John
                ' Paul" rather than "John".
                Dim filter As String = String.Format("Forename = '{0}' AND Surname = '{1}' AND DateofBirth = '{2}' AND (Statement Is Null OR Statement = '')", Replace(Forename, "'", "''"), Replace(Surname, "'", "''"), Format(DOB, "yyyy-MM-dd"))
                dv.RowFilter = filter
                TB = dv.ToTable
                If TB IsNot Nothing AndAlso TB.Rows.Count > 0 Then
                    R = TB(0)
                End If
            End If
            Return R
        End Function

        ''' <summary>
        ''' Counts rows whose Statement text equals the argument, covering level, company and
        ''' unmatched linked statements alike. Returns 0 when there is no table.
        ''' </summary>
        Public Function Get_CH_PSCStatementCount(Statement As String) As Long
            Dim dv As New DataView
            Dim TB As DataTable
            Dim Cnt As Long = 0
            If _Table IsNot Nothing Then
                _Table.TableName = "Statements"
                dv.Table = _Table
                Dim filter As String = String.Format("Statement = '{0}'", Replace(Statement, "'", "''"))
                dv.RowFilter = filter
                TB = dv.ToTable
                If TB IsNot Nothing AndAlso TB.Rows.Count > 0 Then
                    Cnt = TB.Rows.Count
                End If
            End If
            Return Cnt
        End Function
        Public Function Get_CH_PSCLinkedStatementCount(LinkedStatement As String, Name As String) As Long
            Dim dv As New DataView
            Dim TB As DataTable
            Dim Cnt As Long = 0
            If _Table IsNot Nothing Then
                _Table.TableName = "Statements"
                dv.Table = _Table
                ' Counts rows with both this Statement text and this Name; quotes in either value
                ' are doubled for the filter.
                Dim filter As String = String.Format("Statement = '{0}' AND Name = '{1}'", Replace(LinkedStatement, "'", "''"), Replace(Name, "'", "''"))
                dv.RowFilter = filter
                TB = dv.ToTable
                If TB IsNot Nothing AndAlso TB.Rows.Count > 0 Then
                    Cnt = TB.Rows.Count
                End If
            End If
            Return Cnt
        End Function
        Public Function Get_CH_PSCLinkedStatementCount(LinkedStatement As String, Forename As String, Surname As String, DOB As Date) As Long
            Dim dv As New DataView
            Dim TB As DataTable
            Dim Cnt As Long = 0
            If _Table IsNot Nothing Then
                _Table.TableName = "Statements"
                dv.Table = _Table
                ' Individual form: the person is identified by Forename, Surname and exact
                ' DateOfBirth, as in the three-argument Get_CH_PSC_Data.
                Dim filter As String = String.Format("Statement = '{0}' AND Forename = '{1}' AND Surname = '{2}' AND DateOfBirth = '{3}'", Replace(LinkedStatement, "'", "''"), Replace(Forename, "'", "''"), Replace(Surname, "'", "''"), Format(DOB, "yyyy-MM-dd"))
                dv.RowFilter = filter
                TB = dv.ToTable
                If TB IsNot Nothing AndAlso TB.Rows.Count > 0 Then
                    Cnt = TB.Rows.Count
                End If
            End If
            Return Cnt
        End Function
        ''' <summary>
        ''' Tries longer and longer forename prefixes: "Mary Jane" tries "Mary" first, then "Mary
        ''' Jane", and stops at the first row found. The keys are written only on a match, so
        ''' callers pass variables already set to zero. Returns False when the lookup reports an
        ''' error; exceptions are rethrown to the caller.
        ''' </summary>
        Public Shared Function Get_CV_Keys(pCompanyKey As Long, pForename As String, pSurname As String, pDOBMonth As Long, pDOBYear As Long, ByRef CVOfficerKey As Long, ByRef CVPersonKey As Long) As Boolean
            Dim BLL As New CVOfficersBLL
            Dim R As DataRow = Nothing
            Dim Err As Boolean = False
            Dim sName As String
            Dim cnt As Long
            Try
                ' Split uses a single space. An empty forename yields one empty element, so one
                ' lookup is still made with an empty forename.
                Dim p = Split(pForename, " ")
                While cnt < p.Count AndAlso R Is Nothing
                    If p.Count > 0 Then
                        ' sName starts as Nothing, and each pass appends a space and the next
                        ' word. Trim then removes the leading space before the lookup, so the
                        ' first pass sends " Mary" as "Mary".
                        sName = sName & " " & p(cnt)
                    Else
                        sName = pForename
                    End If
                    cnt += 1
                    R = BLL.GetPSCBy_CompanyIDForenameSurnameAndDOB(pCompanyKey, sName.Trim, pSurname, pDOBMonth, pDOBYear, Err)
                End While
                ' Keys come from the first row returned: CVOfficerID goes into CVOfficerKey and
                ' OfficerRefno into CVPersonKey.
                If Not Err AndAlso R IsNot Nothing Then
                    'Officer refno for CV
                    'Person refno
                    CVOfficerKey = GlobalFunctions.NzLong(R.Item("CVOfficerID"), 0)
                    CVPersonKey = GlobalFunctions.NzLong(R.Item("OfficerRefno"), 0)
                End If
            Catch ex As Exception
                Err = True
                Throw
            Finally
                R = Nothing
            End Try
            Return Not Err
        End Function

        ''' <summary>
        ''' Corporate lookup falls back in three steps: name with registration number, then
        ''' registration number alone, then name alone. Err is reset before each retry so an error
        ''' in one step does not block the next. An empty registration number goes straight to the
        ''' name-only lookup. Unlike the individual overload, exceptions are caught here and
        ''' reported only as a False result.
        ''' </summary>
        Public Shared Function Get_CV_Keys(pCompanyKey As Long, pName As String, pRegisteredNo As String, ByRef CVOfficerKey As Long, ByRef CVPersonKey As Long) As Boolean
            'Lookup may be against the CV PSC
            Dim BLL As New CVOfficersBLL
            Dim R As DataRow
            Dim Err As Boolean = False
            Try
                If String.IsNullOrEmpty(pRegisteredNo) Then
                    'Not providing a registered number
                    R = BLL.GetPSCBy_CompanyIDAndName(pCompanyKey, pName, Err)
                Else
                    'Firstly attempt to match on company number, name and regno: 
                    R = BLL.GetPSCBy_CompanyID_NameAndRegNo(pCompanyKey, pName, pRegisteredNo, Err)
                    If R Is Nothing Or Err Then
                        'if this fails then then return on companyNo and regNo
                        Err = False
                        R = BLL.GetPSCBy_CompanyIDAndRegNo(pCompanyKey, pRegisteredNo, Err)
                        If R Is Nothing Or Err Then
                            'If this fails then match by company no and name
                            Err = False
                            R = BLL.GetPSCBy_CompanyIDAndName(pCompanyKey, pName, Err)
                        End If
                    End If
                End If
                If Not Err AndAlso R IsNot Nothing Then
                    'Officer refno for CV
                    'Person refno
                    CVOfficerKey = GlobalFunctions.NzLong(R.Item("CVOfficerID"), 0)
                    CVPersonKey = GlobalFunctions.NzLong(R.Item("OfficerRefno"), 0)
                End If
            Catch ex As Exception
                Err = True
            Finally
                R = Nothing
            End Try
            Return Not Err
        End Function
        ''' <summary>
        ''' Counts rows with no Statement text and reports whether that number differs from the one
        ''' passed. Legal-person rows also lack Statement text and are counted too. Example: three
        ''' such rows against a register of two returns True. With no table the count is 0, so any
        ''' non-zero register gives True.
        ''' </summary>
        Public Function PSCCountDiscrepancy(PSCsCurrentlyInRegister As Long) As Boolean
            Dim cnt As Long = 0
            Dim TB As DataTable
            Dim dv As New DataView
            If _Table IsNot Nothing Then
                _Table.TableName = "PSCs"
                dv.Table = _Table
                Dim filter As String = String.Format("Statement Is Null OR Statement = ''")
                dv.RowFilter = filter
                TB = dv.ToTable

                If TB IsNot Nothing AndAlso TB.Rows.Count > 0 Then
                    cnt = TB.Rows.Count
                End If
            End If
            'At a company level
            'the number of PSC's = number of statement regarding no PSC
            Return cnt <> PSCsCurrentlyInRegister
        End Function


        ''' <summary>
        ''' Returns the first row of CV PSC check data for one officer key, or Nothing when none
        ''' comes back; exceptions are rethrown.
        ''' </summary>
        Private Shared Function GetPSCData(pOfficerKey As Long) As DataRow
            Dim R As DataRow = Nothing
            Dim TB As DataTable = Nothing
            Dim BLL As New ClientStoreBLL
            Try
                ' Arguments are positional: 0, the officer key, 0 and False. CurrentPSCs makes the
                ' same call with the company key in third place instead.
                TB = BLL.bo_Get_PSCsCheckData(0, pOfficerKey, 0, False)
                If TB IsNot Nothing AndAlso TB.Rows.Count > 0 Then
                    R = TB.Rows(0)
                End If
            Catch ex As Exception
                R = Nothing
                Throw
            Finally
                TB = Nothing
                BLL = Nothing
            End Try
            Return R
        End Function

        ''' <summary>
        ''' Looks in _Table for the row that the linked statement in pR refers to and, on success,
        ''' replaces pR with the first such row. Individuals are filtered on whichever of Title,
        ''' Forename, Surname, DOBMonth and DOBYear are set, joined with AND, and corporates on Name
        ''' only. The replacement comes from DataView.ToTable, so it belongs to a new table rather
        ''' than _Table, which is why the caller copies it with ImportRow.
        ''' </summary>
        Private Shared Function FindNotificationRow(ByRef pR As DataRow, IsCorporation As Boolean) As Boolean
            Dim Found As Boolean = False
            Dim dv As New DataView
            Dim Filter As String = String.Empty
            Dim TB As DataTable = Nothing
            If Not IsCorporation Then
                If Not String.IsNullOrEmpty(GlobalFunctions.NzString(pR.Item("Title"), "")) Then
                    ' Example: Title "Mrs", Forename "Ann", Surname "Lee", DOBMonth 5 and DOBYear
                    ' 1980 build the filter: Title = 'Mrs' AND Forename = 'Ann' AND Surname =
                    ' 'Lee' AND DOBMonth = 5 AND DOBYear = 1980.
                    Filter = "Title = '" & GlobalFunctions.NzString(pR.Item("Title"), "").Replace("'", "''") & "'"
                End If
                If Not String.IsNullOrEmpty(GlobalFunctions.NzString(pR.Item("Forename"), "")) Then
                    If Filter.Length <> 0 Then
                        Filter = Filter & " AND "
                    End If
                    Filter = Filter & "Forename = '" & GlobalFunctions.NzString(pR.Item("Forename"), "").Replace("'", "''") & "'"
                End If
                If Not String.IsNullOrEmpty(GlobalFunctions.NzString(pR.Item("Surname"), "")) Then
                    If Filter.Length <> 0 Then
                        Filter = Filter & " AND "
                    End If
                    Filter = Filter & "Surname = '" & GlobalFunctions.NzString(pR.Item("Surname"), "").Replace("'", "''") & "'"
                End If
                If GlobalFunctions.NzLong(pR.Item("DOBMonth"), 0) <> 0 Then
                    If Filter.Length <> 0 Then
                        Filter = Filter & " AND "
                    End If
                    Filter = Filter & "DOBMonth = " & GlobalFunctions.NzLong(pR.Item("DOBMonth"), 0)
                End If
                If GlobalFunctions.NzLong(pR.Item("DOBYear"), 0) <> 0 Then
                    If Filter.Length <> 0 Then
                        Filter = Filter & " AND "
                    End If
                    Filter = Filter & "DOBYear = " & GlobalFunctions.NzLong(pR.Item("DOBYear"), 0)
                End If
            Else
                If Not String.IsNullOrEmpty(GlobalFunctions.NzString(pR.Item("Name"), "")) Then
                    Filter = "Name = '" & GlobalFunctions.NzString(pR.Item("Name"), "").Replace("'", "''") & "'"
                End If
            End If
            _Table.TableName = "PSCs"
            dv.Table = _Table
            ' An empty filter leaves the view unfiltered, so a statement with no identifying
            ' fields takes the first row of _Table. The filter does not test StatementType, so an
            ' earlier statement or legal row with the same details can be picked as well.
            dv.RowFilter = Filter
            TB = dv.ToTable

            If TB IsNot Nothing AndAlso TB.Rows.Count > 0 Then
                ' pR is ByRef, so the caller's row variable now points at the copied row, carrying
                ' that row's OfficerKey and PersonKey.
                pR = TB.Rows(0)
                Found = True
            End If
            Return Found
        End Function
        ''' <summary>
        ''' Reads the current CV PSC data for _CompanyKey, the table the breakdown filters by
        ''' OfficerKey; exceptions propagate to the caller.
        ''' </summary>
        Private Shared Function CurrentPSCs() As DataTable
            'Returns a datatble of the CV PSCs
            Dim Table As DataTable = Nothing
            Dim BLL As New ClientStoreBLL
            Try
                Table = BLL.bo_Get_PSCsCheckData(0, 0, _CompanyKey, False)
            Catch ex As Exception
                Table = Nothing
                Throw
            Finally
                BLL = Nothing
            End Try
            Return Table
        End Function
        ''' <summary>
        ''' Compares a current row pUS with a downloaded row pCH and returns one DownloadDifference
        ''' per differing field; DiffCount stays local and only the list is returned. Strings are
        ''' compared trimmed and lower-cased, so case and surrounding spaces never count. pUS
        ''' decides whether the corporate or the individual field set is compared, while notified,
        ''' ceased, nature of control and status are compared for both. If either row is Nothing,
        ''' the list comes back empty.
        ''' </summary>
        Private Shared Function DownloadDifferences(pUS As DataRow, pCH As DataRow) As List(Of DownloadDifference)
            Dim DiffCount As Long = 0
            Dim ListD As New List(Of DownloadDifference)
            Dim USAddress As String
            Dim CHAddress As String
            If pCH IsNot Nothing AndAlso pUS IsNot Nothing Then
                'Compare column values but exclude changes
                '*************************
                'Compare values and include them
                '*************************
                If GlobalFunctions.NzBoolean(pUS.Item("IsCorporation"), False) Then
                    'Compare by Name
                    'Compare by CountryOfRegistration
                    'Compare By Company No
                    'Ignore everything else

                    If GlobalFunctions.NzString(pUS.Item("Name"), "").Trim.ToLower <> GlobalFunctions.NzString(pCH.Item("Name"), "").Trim.ToLower Then
                        DiffCount += 1
                        ListD.Add(New DownloadDifference("PSC", Utility.OfficerFields.Name, GlobalFunctions.NzString(pUS.Item("Name"), ""), GlobalFunctions.NzString(pCH.Item("Name"), ""), 0))

                    End If
                    If GlobalFunctions.NzString(pUS.Item("LegalForm"), "").Trim.ToLower <> GlobalFunctions.NzString(pCH.Item("LegalForm"), "").Trim.ToLower Then
                        DiffCount += 1
                        ListD.Add(New DownloadDifference("PSC", Utility.OfficerFields.LegalForm, GlobalFunctions.NzString(pUS.Item("LegalForm"), ""), GlobalFunctions.NzString(pCH.Item("LegalForm"), ""), 0))
                    End If

                    If GlobalFunctions.NzString(pUS.Item("GovLaw"), "").Trim.ToLower <> GlobalFunctions.NzString(pCH.Item("GovLaw"), "").Trim.ToLower Then
                        DiffCount += 1
                        ListD.Add(New DownloadDifference("PSC", Utility.OfficerFields.GovLaw, GlobalFunctions.NzString(pUS.Item("GovLaw"), ""), GlobalFunctions.NzString(pCH.Item("GovLaw"), ""), 0))
                    End If
                    ' A registered number is reported only when the values differ, pUS is not pCH
                    ' with one leading zero added, pUS is not empty, and pCH is not "0". Example:
                    ' pUS "01234567" against pCH "1234567" counts as the same, and an empty pUS is
                    ' never reported.
                    If GlobalFunctions.NzString(pUS.Item("RegisteredNumber"), "").Trim.ToLower <> GlobalFunctions.NzString(pCH.Item("RegisteredNumber"), "").Trim.ToLower AndAlso
                        GlobalFunctions.NzString(pUS.Item("RegisteredNumber"), "").Trim.ToLower <> "0" & GlobalFunctions.NzString(pCH.Item("RegisteredNumber"), "").Trim.ToLower AndAlso
                        GlobalFunctions.NzString(pUS.Item("RegisteredNumber"), "").Trim.ToLower <> String.Empty AndAlso
                        GlobalFunctions.NzString(pCH.Item("RegisteredNumber"), "") <> "0" Then
                        DiffCount += 1
                        ListD.Add(New DownloadDifference("PSC", Utility.OfficerFields.RegisteredNo, GlobalFunctions.NzString(pUS.Item("RegisteredNumber"), ""), GlobalFunctions.NzString(pCH.Item("RegisteredNumber"), ""), 0))
                    End If
                    If GlobalFunctions.NzString(pUS.Item("PlaceofReg"), "").Trim.ToLower <> GlobalFunctions.NzString(pCH.Item("PlaceOfReg"), "").Trim.ToLower Then
                        DiffCount += 1
                        ListD.Add(New DownloadDifference("PSC", Utility.OfficerFields.PlaceOfReg, GlobalFunctions.NzString(pUS.Item("PlaceOfReg"), ""), GlobalFunctions.NzString(pCH.Item("PlaceOfReg"), ""), 0))
                    End If
                    ' Corporate addresses go through the Residential branch with IsCorporate True,
                    ' which reads the R columns and labels the difference Registered Address.
                    DiffCount += CheckAddressAsLine(pUS, pCH, ListD, PSCAddressToCheck.Residential, True)
                Else
                    'Compare by Forename and Surname
                    'Compare by Gender
                    'Compare by DOB
                    'Compare by Nationality
                    'Compare by Common Place
                    'Compare by Service Address or Residential address
                    'Compare by notification date = CV Submitted
                    If GlobalFunctions.NzString(pUS.Item("Title"), "").ToLower.Trim <> GlobalFunctions.NzString(pCH.Item("Title"), "").ToLower.Trim Then
                        DiffCount += 1
                        ListD.Add(New DownloadDifference("PSC", Utility.OfficerFields.Title, GlobalFunctions.NzString(pUS.Item("Title"), "").Trim, GlobalFunctions.NzString(pCH.Item("Title"), "").Trim, 0))

                    End If
                    ' Forename compares the stored combined forenames, so "John" against "John
                    ' Paul" is a difference.
                    If GlobalFunctions.NzString(pUS.Item("Forename"), "").ToLower.Trim <> GlobalFunctions.NzString(pCH.Item("Forename"), "").ToLower.Trim Then
                        DiffCount += 1
                        ListD.Add(New DownloadDifference("PSC", Utility.OfficerFields.Forenames, GlobalFunctions.NzString(pUS.Item("Forename"), "").Trim, GlobalFunctions.NzString(pCH.Item("Forename"), "").Trim, 0))

                    End If
                    If GlobalFunctions.NzString(pUS.Item("Surname"), "").ToLower.Trim <> GlobalFunctions.NzString(pCH.Item("Surname"), "").ToLower.Trim Then
                        DiffCount += 1
                        ListD.Add(New DownloadDifference("PSC", Utility.OfficerFields.SurName, GlobalFunctions.NzString(pUS.Item("Surname"), "").Trim, GlobalFunctions.NzString(pCH.Item("Surname"), "").Trim, 0))
                    End If
                    Dim USDOB As Date? = GlobalFunctions.NzDate(pUS.Item("DateOfBirth"), Date.MinValue)
                    Dim CHDOB As Date? = GlobalFunctions.NzDate(pCH.Item("DateOfBirth"), Date.MinValue)
                    If USDOB.HasValue And CHDOB.HasValue AndAlso USDOB <> CHDOB Then
                        DiffCount += 1
                        ListD.Add(New DownloadDifference("PSC", Utility.OfficerFields.DOB, GlobalFunctions.NzDate(pUS.Item("DateOfBirth"), Date.MinValue).ToString, GlobalFunctions.NzDate(pCH.Item("DateOfBirth"), Date.MinValue).ToString, 0))
                    End If
                    If GlobalFunctions.NzString(pUS.Item("Nationality"), "").ToLower.Trim <> GlobalFunctions.NzString(pCH.Item("Nationality"), "").ToLower.Trim Then
                        DiffCount += 1
                        ListD.Add(New DownloadDifference("PSC", Utility.OfficerFields.Nationality, GlobalFunctions.NzString(pUS.Item("Nationality"), "").Trim, GlobalFunctions.NzString(pCH.Item("Nationality"), "").Trim, 0))
                    End If

                    ' Only the displayed text depends on the address type: "res" shows
                    ' ServiceSameAsRes, and any other value, empty included, shows
                    ' ServiceSameAsReg. Example: pUS "RES" against pCH "" counts as a difference
                    ' and shows Residential address against Registered office.
                    If GlobalFunctions.NzString(pUS.Item("OfficerAddressType"), "").ToLower.Trim <> GlobalFunctions.NzString(pCH.Item("OfficerAddressType"), "").ToLower.Trim Then
                        DiffCount += 1
                        Dim USAddressHolder As String
                        Select Case GlobalFunctions.NzString(pUS.Item("OfficerAddressType"), "").ToLower.Trim
                            Case "res"
                                USAddressHolder = CHFiler_PSCCompanyDownloadManager.ServiceSameAsRes

                            Case Else
                                USAddressHolder = CHFiler_PSCCompanyDownloadManager.ServiceSameAsReg

                        End Select
                        Dim CHAddressHolder As String
                        Select Case GlobalFunctions.NzString(pCH.Item("OfficerAddressType"), "").ToLower.Trim
                            Case "res"
                                CHAddressHolder = CHFiler_PSCCompanyDownloadManager.ServiceSameAsRes

                            Case Else
                                CHAddressHolder = CHFiler_PSCCompanyDownloadManager.ServiceSameAsReg

                        End Select
                        ListD.Add(New DownloadDifference("PSC", Utility.OfficerFields.OfficerAddressType, USAddressHolder, CHAddressHolder, 0))
                    End If

                    ' For individuals only the residential R columns are compared as an address;
                    ' the service side is covered only through OfficerAddressType.
                    DiffCount += CheckAddressAsLine(pUS, pCH, ListD, PSCAddressToCheck.Residential, False)

                End If
                'Compare by notified
                Dim USNot As Date? = GlobalFunctions.NzDate(pUS.Item("Notified"), Date.MinValue)
                ' Notified and Ceased are compared for corporate and individual rows alike, after
                ' the type-specific fields.
                Dim CHNot As Date? = GlobalFunctions.NzDate(pCH.Item("Notified"), Date.MinValue)
                If USNot.HasValue AndAlso CHNot.HasValue AndAlso USNot <> CHNot Then
                    DiffCount += 1
                    ListD.Add(New DownloadDifference("PSC", Utility.OfficerFields.Notified, GlobalFunctions.NzDate(pUS.Item("Notified"), Date.MinValue).ToString, GlobalFunctions.NzDate(pCH.Item("Notified"), Date.MinValue).ToString, 0))
                End If


                Dim pUSCeased = GlobalFunctions.NzDate(pUS.Item("Ceased"), Date.MinValue)
                Dim pCHCeased = GlobalFunctions.NzDate(pCH.Item("Ceased"), Date.MinValue)
                If pUSCeased.HasValue AndAlso pCHCeased.HasValue AndAlso pUSCeased <> pCHCeased Then
                    DiffCount += 1
                    ListD.Add(New DownloadDifference("PSC", Utility.OfficerFields.Ceased, GlobalFunctions.NzDate(pUS.Item("Ceased"), Date.MinValue).ToString, GlobalFunctions.NzDate(pCH.Item("Ceased"), Date.MinValue).ToString, 0))
                End If


                USAddress = String.Empty
                CHAddress = String.Empty
                ' Condition5 is shown as a label: 1 as "As Firm", 2 as "As Trust", and anything
                ' else as empty. CHAddress is reused to hold the downloaded label, which the
                ' Condition1 to 4 checks pass to ConditionMatchPSCFor.
                Select Case GlobalFunctions.NzLong(pUS.Item("Condition5"), 0)
                    Case 1
                        USAddress = "As Firm"
                    Case 2
                        USAddress = "As Trust"
                    Case Else
                        USAddress = String.Empty
                End Select
                Select Case GlobalFunctions.NzLong(pCH.Item("Condition5"), 0)
                    Case 1
                        CHAddress = "As Firm"
                    Case 2
                        CHAddress = "As Trust"
                    Case Else
                        CHAddress = String.Empty
                End Select
                If GlobalFunctions.NzLong(pUS.Item("Condition5"), 0) <> GlobalFunctions.NzLong(pCH.Item("Condition5"), 0) Then
                    DiffCount += 1
                    ListD.Add(New DownloadDifference("PSC", PSCFields.Condition5, USAddress, CHAddress))
                End If


                'For Condition 1 - 4 :
                'Need to get the actual descriptions according to the nature
                'E.g. if CH refers to CV as a Firm, then we need to translate the CV condition to the Firm descriptions and vice-versa
                If GlobalFunctions.NzLong(pUS.Item("Condition1"), 0) <> GlobalFunctions.NzLong(pCH.Item("Condition1"), 0) Then
                    ' For Condition1 to 4 the downloaded value is turned into its short statement
                    ' and checked against the downloaded PSC-for label. If it does not match, the
                    ' field reported depends on how the statement ends: "firm" gives ConditionN,
                    ' "trust" gives ConditionFN and anything else ConditionON. If it matches,
                    ' ConditionON is reported. Conditions 1 and 2 pass "Does not apply" as the
                    ' last display argument, while conditions 3 and 4 pass an empty string.
                    DiffCount += 1
                    Dim CHValue As String = clsConditionManager.GetCHShortStatement(GlobalFunctions.NzLong(pCH.Item("Condition1"), 0), True)
                    If Not GlobalFunctions.ConditionMatchPSCFor(CHValue, CHAddress) Then
                        If CHValue.ToLower.Trim.EndsWith("firm") Then
                            ListD.Add(New DownloadDifference("PSC", PSCFields.Condition1, clsConditionManager.GetDisplayStatement(clsConditionManager.GetCHShortStatement(GlobalFunctions.NzLong(pUS.Item("Condition1"), 0), True), True, Is_LLP, "Does not apply"), clsConditionManager.GetDisplayStatement(clsConditionManager.GetCHShortStatement(GlobalFunctions.NzLong(pCH.Item("Condition1"), 0), True), True, Is_LLP, "Does not apply")))
                        ElseIf CHValue.ToLower.Trim.EndsWith("trust") Then
                            ListD.Add(New DownloadDifference("PSC", PSCFields.ConditionF1, clsConditionManager.GetDisplayStatement(clsConditionManager.GetCHShortStatement(GlobalFunctions.NzLong(pUS.Item("Condition1"), 0), True), True, Is_LLP, "Does not apply"), clsConditionManager.GetDisplayStatement(clsConditionManager.GetCHShortStatement(GlobalFunctions.NzLong(pCH.Item("Condition1"), 0), True), True, Is_LLP, "Does not apply")))
                        Else
                            ListD.Add(New DownloadDifference("PSC", PSCFields.ConditionO1, clsConditionManager.GetDisplayStatement(clsConditionManager.GetCHShortStatement(GlobalFunctions.NzLong(pUS.Item("Condition1"), 0), True), True, Is_LLP, "Does not apply"), clsConditionManager.GetDisplayStatement(clsConditionManager.GetCHShortStatement(GlobalFunctions.NzLong(pCH.Item("Condition1"), 0), True), True, Is_LLP, "Does not apply")))
                        End If
                    Else
                        ListD.Add(New DownloadDifference("PSC", PSCFields.ConditionO1, clsConditionManager.GetDisplayStatement(clsConditionManager.GetCHShortStatement(GlobalFunctions.NzLong(pUS.Item("Condition1"), 0), True), True, Is_LLP, "Does not apply"), clsConditionManager.GetDisplayStatement(clsConditionManager.GetCHShortStatement(GlobalFunctions.NzLong(pCH.Item("Condition1"), 0), True), True, Is_LLP, "Does not apply")))
                    End If

                End If
                ' Same rule as Condition1, applied to Condition2.
                If GlobalFunctions.NzLong(pUS.Item("Condition2"), 0) <> GlobalFunctions.NzLong(pCH.Item("Condition2"), 0) Then
                    DiffCount += 1
                    Dim CHValue As String = clsConditionManager.GetCHShortStatement(GlobalFunctions.NzLong(pCH.Item("Condition2"), 0), True)
                    If Not GlobalFunctions.ConditionMatchPSCFor(CHValue, CHAddress) Then
                        If CHValue.ToLower.Trim.EndsWith("firm") Then
                            ListD.Add(New DownloadDifference("PSC", PSCFields.Condition2, clsConditionManager.GetDisplayStatement(clsConditionManager.GetCHShortStatement(GlobalFunctions.NzLong(pUS.Item("Condition2"), 0), True), True, Is_LLP, "Does not apply"), clsConditionManager.GetDisplayStatement(clsConditionManager.GetCHShortStatement(GlobalFunctions.NzLong(pCH.Item("Condition2"), 0), True), True, Is_LLP, "Does not apply")))
                        ElseIf CHValue.ToLower.Trim.EndsWith("trust") Then
                            ListD.Add(New DownloadDifference("PSC", PSCFields.ConditionF2, clsConditionManager.GetDisplayStatement(clsConditionManager.GetCHShortStatement(GlobalFunctions.NzLong(pUS.Item("Condition2"), 0), True), True, Is_LLP, "Does not apply"), clsConditionManager.GetDisplayStatement(clsConditionManager.GetCHShortStatement(GlobalFunctions.NzLong(pCH.Item("Condition2"), 0), True), True, Is_LLP, "Does not apply")))
                        Else
                            ListD.Add(New DownloadDifference("PSC", PSCFields.ConditionO2, clsConditionManager.GetDisplayStatement(clsConditionManager.GetCHShortStatement(GlobalFunctions.NzLong(pUS.Item("Condition2"), 0), True), True, Is_LLP, "Does not apply"), clsConditionManager.GetDisplayStatement(clsConditionManager.GetCHShortStatement(GlobalFunctions.NzLong(pCH.Item("Condition2"), 0), True), True, Is_LLP, "Does not apply")))
                        End If
                    Else
                        ListD.Add(New DownloadDifference("PSC", PSCFields.ConditionO2, clsConditionManager.GetDisplayStatement(clsConditionManager.GetCHShortStatement(GlobalFunctions.NzLong(pUS.Item("Condition2"), 0), True), True, Is_LLP, "Does not apply"), clsConditionManager.GetDisplayStatement(clsConditionManager.GetCHShortStatement(GlobalFunctions.NzLong(pCH.Item("Condition2"), 0), True), True, Is_LLP, "Does not apply")))
                    End If

                End If
                ' Same rule as Condition1, applied to Condition3 with an empty last display
                ' argument.
                If GlobalFunctions.NzLong(pUS.Item("Condition3"), 0) <> GlobalFunctions.NzLong(pCH.Item("Condition3"), 0) Then
                    DiffCount += 1
                    Dim CHValue As String = clsConditionManager.GetCHShortStatement(GlobalFunctions.NzLong(pCH.Item("Condition3"), 0), True)
                    If Not GlobalFunctions.ConditionMatchPSCFor(CHValue, CHAddress) Then
                        If CHValue.ToLower.Trim.EndsWith("firm") Then
                            ListD.Add(New DownloadDifference("PSC", PSCFields.Condition3, clsConditionManager.GetDisplayStatement(clsConditionManager.GetCHShortStatement(GlobalFunctions.NzLong(pUS.Item("Condition3"), 0), True), True, Is_LLP, ""), clsConditionManager.GetDisplayStatement(clsConditionManager.GetCHShortStatement(GlobalFunctions.NzLong(pCH.Item("Condition3"), 0), True), True, Is_LLP, "")))
                        ElseIf CHValue.ToLower.Trim.EndsWith("trust") Then
                            ListD.Add(New DownloadDifference("PSC", PSCFields.ConditionF3, clsConditionManager.GetDisplayStatement(clsConditionManager.GetCHShortStatement(GlobalFunctions.NzLong(pUS.Item("Condition3"), 0), True), True, Is_LLP, ""), clsConditionManager.GetDisplayStatement(clsConditionManager.GetCHShortStatement(GlobalFunctions.NzLong(pCH.Item("Condition3"), 0), True), True, Is_LLP, "")))
                        Else
                            ListD.Add(New DownloadDifference("PSC", PSCFields.ConditionO3, clsConditionManager.GetDisplayStatement(clsConditionManager.GetCHShortStatement(GlobalFunctions.NzLong(pUS.Item("Condition3"), 0), True), True, Is_LLP, ""), clsConditionManager.GetDisplayStatement(clsConditionManager.GetCHShortStatement(GlobalFunctions.NzLong(pCH.Item("Condition3"), 0), True), True, Is_LLP, "")))
                        End If
                    Else
                        ListD.Add(New DownloadDifference("PSC", PSCFields.ConditionO3, clsConditionManager.GetDisplayStatement(clsConditionManager.GetCHShortStatement(GlobalFunctions.NzLong(pUS.Item("Condition3"), 0), True), True, Is_LLP, ""), clsConditionManager.GetDisplayStatement(clsConditionManager.GetCHShortStatement(GlobalFunctions.NzLong(pCH.Item("Condition3"), 0), True), True, Is_LLP, "")))
                    End If

                End If
                ' Same rule as Condition1, applied to Condition4 with an empty last display
                ' argument.
                If GlobalFunctions.NzLong(pUS.Item("Condition4"), 0) <> GlobalFunctions.NzLong(pCH.Item("Condition4"), 0) Then
                    DiffCount += 1
                    Dim CHValue As String = clsConditionManager.GetCHShortStatement(GlobalFunctions.NzLong(pCH.Item("Condition4"), 0), True)
                    If Not GlobalFunctions.ConditionMatchPSCFor(CHValue, CHAddress) Then
                        If CHValue.ToLower.Trim.EndsWith("firm") Then
                            ListD.Add(New DownloadDifference("PSC", PSCFields.Condition4, clsConditionManager.GetDisplayStatement(clsConditionManager.GetCHShortStatement(GlobalFunctions.NzLong(pUS.Item("Condition4"), 0), True), True, Is_LLP, ""), clsConditionManager.GetDisplayStatement(clsConditionManager.GetCHShortStatement(GlobalFunctions.NzLong(pCH.Item("Condition4"), 0), True), True, Is_LLP, "")))
                        ElseIf CHValue.ToLower.Trim.EndsWith("trust") Then
                            ListD.Add(New DownloadDifference("PSC", PSCFields.ConditionF4, clsConditionManager.GetDisplayStatement(clsConditionManager.GetCHShortStatement(GlobalFunctions.NzLong(pUS.Item("Condition4"), 0), True), True, Is_LLP, ""), clsConditionManager.GetDisplayStatement(clsConditionManager.GetCHShortStatement(GlobalFunctions.NzLong(pCH.Item("Condition4"), 0), True), True, Is_LLP, "")))
                        Else
                            ListD.Add(New DownloadDifference("PSC", PSCFields.ConditionO4, clsConditionManager.GetDisplayStatement(clsConditionManager.GetCHShortStatement(GlobalFunctions.NzLong(pUS.Item("Condition4"), 0), True), True, Is_LLP, ""), clsConditionManager.GetDisplayStatement(clsConditionManager.GetCHShortStatement(GlobalFunctions.NzLong(pCH.Item("Condition4"), 0), True), True, Is_LLP, "")))
                        End If
                    Else
                        ListD.Add(New DownloadDifference("PSC", PSCFields.ConditionO4, clsConditionManager.GetDisplayStatement(clsConditionManager.GetCHShortStatement(GlobalFunctions.NzLong(pUS.Item("Condition4"), 0), True), True, Is_LLP, ""), clsConditionManager.GetDisplayStatement(clsConditionManager.GetCHShortStatement(GlobalFunctions.NzLong(pCH.Item("Condition4"), 0), True), True, Is_LLP, "")))
                    End If
                End If

                ' A status difference shows each side's short statement text rather than the raw
                ' reference numbers.
                If GlobalFunctions.NzLong(pUS.Item("Status"), 0) <> GlobalFunctions.NzLong(pCH.Item("Status"), 0) Then
                    DiffCount += 1
                    'get the status of the US and the CH PSC
                    ListD.Add(New DownloadDifference("PSC", PSCFields.Status, clsConditionManager.GetCHShortStatement(GlobalFunctions.NzLong(pUS.Item("Status"), 0), True), clsConditionManager.GetCHShortStatement(GlobalFunctions.NzLong(pCH.Item("Status"), 0), True)))
                End If
            End If
            Return ListD
        End Function
        ''' <summary>
        ''' Collapses one address pair of pUS and pCH into single lines and compares them with
        ''' AddressesMatch. On a mismatch it adds one AddressDownloadDifference to pDiff and returns
        ''' 1; otherwise it returns 0. The lines are built with mode 3, VbStrConv.ProperCase, in the
        ''' same position where ProcessPSC passes Lowercase. Postcodes are upper-cased separately
        ''' and joined with one space, so "ls1 4ab" ends the line as "LS1 4AB".
        ''' </summary>
        Private Shared Function CheckAddressAsLine(pUS As DataRow, pCH As DataRow, ByRef pDiff As List(Of DownloadDifference), ATC As PSCAddressToCheck, IsCorporate As Boolean) As Integer
            Dim DiffCount As Integer = 0
            Dim USAddress As String = String.Empty
            Dim CHAddress As String = String.Empty
            ' One CountryLookups serves both the country codes used for matching and, on a
            ' mismatch, the country names added for display.
            Dim CLC As New CountryLookups
            Select Case ATC
                Case PSCAddressToCheck.Service
                    USAddress = Utility.CollapseAddressToLine(" ", 3,
                                                                              GlobalFunctions.NzString(pUS.Item("SAddress1"), "").Trim,
                                                                              GlobalFunctions.NzString(pUS.Item("SAddress2"), "").Trim,
                                                                              GlobalFunctions.NzString(pUS.Item("SAddress3"), "").Trim,
                                                                              GlobalFunctions.NzString(pUS.Item("SAddress4"), "").Trim).Trim & " " & StrConv(GlobalFunctions.NzString(pUS.Item("SPostcode"), "").Trim, vbUpperCase).Trim


                    CHAddress = Utility.CollapseAddressToLine(" ", 3,
                                                                              GlobalFunctions.NzString(pCH.Item("SAddress1"), "").Trim,
                                                                              GlobalFunctions.NzString(pCH.Item("SAddress2"), "").Trim,
                                                                              GlobalFunctions.NzString(pCH.Item("SAddress3"), "").Trim,
                                                                              GlobalFunctions.NzString(pCH.Item("SAddress4"), "").Trim).Trim & " " & StrConv(GlobalFunctions.NzString(pCH.Item("SPostcode"), "").Trim, vbUpperCase).Trim

                    ' Countries are passed to AddressesMatch beside the lines as proper-cased
                    ' codes, with "UNDEF" standing for a missing country.
                    If Not Utility.AddressesMatch(USAddress, StrConv(CLC.bo_GetCountryCode(GlobalFunctions.NzString(pUS.Item("SCountry"), "UNDEF").Trim), 3).Trim,
                                                             CHAddress, StrConv(CLC.bo_GetCountryCode(GlobalFunctions.NzString(pCH.Item("SCountry"), "UNDEF").Trim), 3).Trim) Then
                        'Add this difference
                        USAddress = USAddress & StrConv(CLC.GetCountryFromCode(GlobalFunctions.NzString(pUS.Item("SCountry"), "UNDEF").Trim), 3).Trim
                        ' On a mismatch each line gets its country name appended for display
                        ' before the difference is recorded.
                        CHAddress = CHAddress & StrConv(CLC.GetCountryFromCode(GlobalFunctions.NzString(pCH.Item("SCountry"), "UNDEF").Trim), 3).Trim
                        DiffCount = 1

                        pDiff.Add(New AddressDownloadDifference("PSC", "Service Address", USAddress, CHAddress, Utility.OfficerFields.OfficerAddressType.ToString))

                    End If
                Case PSCAddressToCheck.Registered, PSCAddressToCheck.Residential
                    Dim pType As String
                    If IsCorporate Then
                        pType = "Registered Address"
                    Else
                        pType = "Residential Address"
                    End If
                    USAddress = Utility.CollapseAddressToLine(" ", 3,
                                                                              GlobalFunctions.NzString(pUS.Item("RAddress1"), "").Trim,
                                                                              GlobalFunctions.NzString(pUS.Item("RAddress2"), "").Trim,
                                                                              GlobalFunctions.NzString(pUS.Item("RAddress3"), "").Trim,
                                                                              GlobalFunctions.NzString(pUS.Item("RAddress4"), "").Trim).Trim & " " & StrConv(GlobalFunctions.NzString(pUS.Item("RPostcode"), "").Trim, vbUpperCase).Trim


                    CHAddress = Utility.CollapseAddressToLine(" ", 3,
                                                                              GlobalFunctions.NzString(pCH.Item("RAddress1"), "").Trim,
                                                                              GlobalFunctions.NzString(pCH.Item("RAddress2"), "").Trim,
                                                                              GlobalFunctions.NzString(pCH.Item("RAddress3"), "").Trim,
                                                                              GlobalFunctions.NzString(pCH.Item("RAddress4"), "").Trim).Trim & " " & StrConv(GlobalFunctions.NzString(pCH.Item("RPostcode"), "").Trim, vbUpperCase).Trim

                    ' Same comparison on the R columns; the label and the recorded field name
                    ' depend on IsCorporate.
                    If Not Utility.AddressesMatch(USAddress, StrConv(CLC.bo_GetCountryCode(GlobalFunctions.NzString(pUS.Item("RCountry"), "UNDEF").Trim), 3).Trim,
                                                             CHAddress, StrConv(CLC.bo_GetCountryCode(GlobalFunctions.NzString(pCH.Item("RCountry"), "UNDEF").Trim), 3).Trim) Then
                        'Add this difference

                        DiffCount = 1
                        ' A corporate's registered address is recorded under RegOffice and an
                        ' individual's residential address under OfficerAddress.
                        If IsCorporate Then
                            pDiff.Add(New AddressDownloadDifference("PSC", pType, USAddress, CHAddress, Utility.OfficerFields.RegOffice.ToString))
                        Else
                            pDiff.Add(New AddressDownloadDifference("PSC", pType, USAddress, CHAddress, Utility.OfficerFields.OfficerAddress.ToString))
                        End If

                    End If
                Case Else
            End Select
            Return DiffCount
        End Function

        ''' <summary>
        ''' Builds the breakdown list from _Table. A row whose CV officer key is among the current
        ''' PSCs goes under Existing PSC with its differences. A row whose key is no longer among
        ''' them gets no entry, and a row without a key goes under New PSC with no differences. Each
        ''' entry also records which kind of CH entry produced the row. _Table must already be
        ''' built, as it is iterated without a check.
        ''' </summary>
        Private Shared Function ProcessCH_PSCDownload_Breakdown() As List(Of CH_PSCDownload_Breakdown)
            Dim R As DataRow = Nothing
            Dim CurrentData As DataTable = Nothing
            Dim dv As New DataView
            Dim NotifyType As String = String.Empty
            Dim TB As DataTable
            Dim pList As New List(Of CH_PSCDownload_Breakdown)
            Dim DList As List(Of ClientManager_BLL.DownloadDifference)
            Dim SectionType As String = String.Empty
            Dim Archived As Boolean = False
            Dim DoNotWrite As Boolean = False
            Dim pCH_PSCType As String = String.Empty
            Dim CompanyStatementCount As Long = 0
            Dim UnidentifiedStatementCount As Long = 0

            'Build datatable of current PSCs
            '
            CurrentData = CurrentPSCs()
            If CurrentData IsNot Nothing Then
                CurrentData.TableName = "CurrentPSCs"
                dv.Table = CurrentData
            End If
            ' Number of unidentified statements already active for this company; that many
            ' downloaded level statements are treated as already recorded and left out.
            UnidentifiedStatementCount = clsConditionManager.CountActiveUnidentifiedStatements(_CompanyKey)
            For Each R In _Table.Rows
                Dim pOfficerKey As Long = GlobalFunctions.NzLong(R.Item("OfficerKey"), 0)
                Archived = False
                If pOfficerKey <> 0 Then
                    ' Filters the current CV PSC table to this officer; the first match is taken
                    ' as the current record.
                    NotifyType = "OfficerKey = " & pOfficerKey
                    dv.RowFilter = NotifyType
                    TB = dv.ToTable
                    ' The current row TB(0) is passed as pUS and the downloaded row as pCH, so
                    ' each difference reads current value first, downloaded value second.
                    If TB IsNot Nothing And TB.Rows.Count > 0 Then
                        'Get current CV PSC details
                        'Process differences
                        SectionType = CHFiler_PSCCompanyDownloadManager.SectionExist
                        'Get the current CV PSC row
                        DList = DownloadDifferences(TB(0), R)

                        DoNotWrite = False
                    Else
                        'Archived 
                        'OK  - so could have no record on US currently - but can't do CS role then
                        DList = New List(Of DownloadDifference)
                        ' A key that is no longer among the current PSCs gets no breakdown entry.
                        DoNotWrite = True
                    End If
                Else    'A new row
                    ' Rows with OfficerKey 0 include statements and legal persons as well as PSCs
                    ' not found in CV, and all of them fall under New PSC.
                    SectionType = CHFiler_PSCCompanyDownloadManager.SectionNew
                    DoNotWrite = False
                    DList = New List(Of DownloadDifference)
                End If
                If Not DoNotWrite Then
                    'Get a CV PSC row
                    'Read the response from CH
                    Select Case GlobalFunctions.NzString(R.Item("StatementType"), "").ToLower
                        ' StatementType decides the PSC type reported; the empty string covers
                        ' notifications and unmatched linked statements.
                        Case ""
                            pCH_PSCType = "PSCNotification" 'individual or corporate
                        Case "linked"
                            pCH_PSCType = "PSCLinkedStatement"
                        Case "legal"
                            pCH_PSCType = "PSCLegalPerson"
                        Case "statement"
                            'What type of statement?
                            CompanyStatementCount += 1
                            ' Example: with 2 active unidentified statements and 3 downloaded, the
                            ' first two "statement" rows are archived and left out, and only the
                            ' third is listed.
                            If CompanyStatementCount <= UnidentifiedStatementCount Then Archived = True
                            pCH_PSCType = "PSCLevelStatement"
                        Case "company"

                            pCH_PSCType = "PSCCompanyStatement"
                    End Select
                    ' AssociatedObject is the live _Table row, so later edits through the
                    ' breakdown change _Table itself; Dirty starts False.
                    If Not Archived Then pList.Add(New ClientManager_BLL.CH_PSCDownload_Breakdown With {.Section = SectionType,
                                                   .PSCName = GlobalFunctions.NzString(R.Item("Name"), ""),
                                                 .DownloadChanges = DList,
                                                 .AssociatedObject = R,
                                                 .PSCType = pCH_PSCType,
                                                 .Dirty = False
                                             })
                End If
            Next

            Return pList
        End Function


        ''' <summary>
        ''' For every CV PSC of the company, compares its current data with the last submitted entry
        ''' in its change log and resets its change flags through clsPSCChangeManager from the
        ''' fields that differ. Flags are rebuilt for each PSC, so a PSC with no log, no submitted
        ''' row or no differences has all its flags reset to False.
        ''' </summary>
        Public Shared Function UpdateALL_PSCs_ChangeFlagsMitigated(CompanyRefNo As Long) As Boolean
            'Get All PSCs on the companies house register
            Dim CHPSCs As DataTable
            Dim clrCVPSC As DataRow
            Dim pDiff As List(Of DownloadDifference)
            Dim CLBLL As New ClientStoreBLL
            Dim CVLog As DataTable

            Dim Name As Boolean = False
            Dim Service As Boolean = False
            Dim Country As Boolean = False
            Dim PlaceOfReg As Boolean = False
            Dim Regoffice As Boolean = False
            Dim Nationality As Boolean = False
            Dim Regno As Boolean = False
            Dim LegalForm As Boolean = False
            Dim GovLaw As Boolean = False
            Dim ResAddress As Boolean = False
            Dim Appointed As Boolean = False
            Dim Resigned As Boolean = False
            Dim Nature As Boolean = False

            Dim pRegFlags As CHFlags

            ' CHPSCs comes from the same CV check data that CurrentPSCs reads, with the company
            ' number in third place. The company's whole log history is read once here and
            ' filtered per officer below.
            CHPSCs = CLBLL.bo_Get_PSCsCheckData(0, 0, CompanyRefNo, False)

            CVLog = clsPSCChangeManager.CompanyLevelChangeHistory(CompanyRefNo)
            Dim Corporate As Boolean
            Dim pPersonOfficer As DataTable

            If CHPSCs IsNot Nothing AndAlso CHPSCs.Rows.Count > 0 Then
                For Each CHRow As DataRow In CHPSCs.Rows
                    ' All flags are cleared for each PSC so one PSC's differences never carry into
                    ' the next.
                    Name = False : Service = False : Country = False : PlaceOfReg = False : Regoffice = False : Nationality = False : Regno = False : LegalForm = False : GovLaw = False : ResAddress = False : Appointed = False : Resigned = False : Nature = False
                    'Get the current log before resetting
                    'Get the all logs

                    pPersonOfficer = clsPSCChangeManager.GetSpecificLog(CType(CHRow.Item("OfficerKey"), Long), CVLog)
                    Corporate = GlobalFunctions.NzBoolean(CHRow.Item("IsCorporation"), False)

                    If pPersonOfficer IsNot Nothing AndAlso pPersonOfficer.Rows.Count > 0 Then
                        clrCVPSC = clsPSCChangeManager.GetLastSubmittedRow(pPersonOfficer)
                        If clrCVPSC IsNot Nothing Then
                            ' The CV row is passed as pUS and the logged row as pCH, so the CV
                            ' row's IsCorporation decides which field set is compared.
                            pDiff = DownloadDifferences(CHRow, clrCVPSC)
                            If pDiff IsNot Nothing AndAlso pDiff.Count > 0 Then
                                For Each Diff As DownloadDifference In pDiff
                                    ' Field names are matched by their enum text. Name fields set
                                    ' Name, corporate identity fields set their own flags, address
                                    ' and appointment fields set their matching flags, and the
                                    ' Condition1 to 5 fields set Nature.
                                    Select Case Diff.FieldName
                                        Case PersonFields.Name.ToString, PersonFields.Forenames.ToString, PersonFields.SurName.ToString, OfficerFields.Name.ToString
                                            'End of table
                                            Name = True
                                        Case OfficerFields.LegalForm.ToString
                                            'Last row in a PSC Appointment
                                            LegalForm = True
                                        Case OfficerFields.GovLaw.ToString
                                            GovLaw = True
                                        Case OfficerFields.RegisteredNo.ToString
                                            Regno = True
                                        Case OfficerFields.PlaceOfReg.ToString
                                            PlaceOfReg = True
                                        Case OfficerFields.RegOffice.ToString
                                            'End of appointment row
                                            Regoffice = True
                                        Case PersonFields.Countryofres.ToString
                                            'End of appointment row
                                            Nationality = True
                                        Case OfficerFields.OfficerAddressType.ToString
                                            Service = True
                                        Case OfficerFields.OfficerAddress.ToString
                                            'End of appointment row
                                            Regoffice = True
                                        Case OfficerFields.RegOffice.ToString
                                            Country = True
                                        Case OfficerFields.Appointment.ToString
                                            'End of appointment row
                                            Appointed = True
                                        Case OfficerFields.Ceased.ToString
                                            'End of appointment row
                                            Resigned = True
                                        Case PSCFields.Condition5.ToString, PSCFields.Condition4.ToString, PSCFields.Condition3.ToString, PSCFields.Condition2.ToString, PSCFields.Condition1.ToString
                                            Nature = True
                                        ' The firm and other variants of the condition fields set
                                        ' no flag.
                                        Case PSCFields.ConditionF5.ToString, PSCFields.ConditionF4.ToString, PSCFields.ConditionF3.ToString, PSCFields.ConditionF2.ToString, PSCFields.ConditionF1.ToString,
                                        PSCFields.ConditionO1.ToString, PSCFields.ConditionO2.ToString, PSCFields.ConditionO3.ToString, PSCFields.ConditionO4.ToString
                                            'At all PSC levels
                                        Case PSCFields.Status.ToString
                                            'Notified
                                            ResAddress = True
                                        ' Like the Status case, any field not listed above sets
                                        ' ResAddress.
                                        Case Else
                                            'VS612
                                            ResAddress = True

                                    End Select
                                Next
                            End If
                            'push back differences to history
                            'Create change log entry that memorialises the CV Log history
                        End If
                    End If
                    pRegFlags.Name = Name
                    pRegFlags.ServiceAddress = Service
                    pRegFlags.CountryOfRes = Country
                    pRegFlags.PlaceOfReg = PlaceOfReg
                    pRegFlags.RegOffice = Regoffice
                    pRegFlags.Nationality = Nationality
                    pRegFlags.RegNo = Regno
                    pRegFlags.LegalForm = LegalForm
                    pRegFlags.GovLaw = GovLaw
                    pRegFlags.ResAddress = ResAddress
                    pRegFlags.Appointed = Appointed
                    pRegFlags.Resigned = Resigned
                    pRegFlags.Nature = Nature

                    ' The first argument is True for individuals. The PSC's person and officer
                    ' keys pick whose flags are reset, with 0 standing for a missing key.
                    clsPSCChangeManager.PSCResetFlags(Not Corporate, GlobalFunctions.NzLong(CHRow.Item("PersonKey"), 0), GlobalFunctions.NzLong(CHRow.Item("OfficerKey"), 0), pRegFlags)
                Next

            End If

        End Function
    End Class

End Namespace
