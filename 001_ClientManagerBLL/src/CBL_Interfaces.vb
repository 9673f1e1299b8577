' Declares the contracts that client objects, licensed products and importers in the business
' layer must meet. IClient exposes a client's identity, tax references, personal and company
' fields, and its business, billing and registered-office addresses, with saveUpdate returning a
' Boolean. iLicensible answers with a Boolean and ByRef outputs, and iImportable takes a
' DataTable, raises ReportStatus and returns counts of clients, matters and officers.
Imports ClientManager_DAL
Imports ClientManager_DAL.ds_ClientManager
Imports System.Collections.Generic
Public Interface IClient

#Region "Properties"
    Property Refno() As Long

    Property ClientID() As String

    Property ClientName() As String

    Property ClientType() As String

    Property RecordType() As String

    Property Status() As String

    Property AssignedTo() As String

    Property StartedTrading() As Date

    Property CessationDate() As Date

    Property AuthenticationCode() As String

    Property YearEnd() As Date

    Property AccountsOfficeReference() As String

    Property PAYEReference() As String

    Property PAYEDistrict() As String

    Property VATNo() As String

    Property UTR() As String

    Property TaxDistrict() As String


    Property Forename() As String

    Property Surname() As String

    ReadOnly Property Initials() As String

    Property Title() As String

    Property Gender() As String

    Property DateOfBirth() As Date

    Property DeceasedDate() As Date

    Property NINO() As String

    Property EmployerRef() As String

    Property CosecType() As String

    Property RegisteredNumber() As String

    Property IncorporationDate() As Date


    ReadOnly Property BusinessAddress() As Address

    ReadOnly Property BillingAddress() As Address

    ReadOnly Property RegisteredOfficeAddress() As Address

    ReadOnly Property ListOfAddressTypes() As List(Of String)

#Region "Helper Properties"
    ''' <summary>
    ''' A Date property cannot hold null, so each flag reports whether the matching date is missing;
    ''' check it before trusting that Date value.
    ''' </summary>
    ReadOnly Property isStartedTradingNull() As Boolean

    ReadOnly Property isCessationDateNull() As Boolean

    ReadOnly Property isYearEndNull() As Boolean

    ReadOnly Property isIncorporationDateNull() As Boolean

    ReadOnly Property isDateOfBirthNull() As Boolean

    ReadOnly Property isDeceasedDateNull() As Boolean

#End Region
#End Region

#Region "Methods"
    ''' <summary>
    ''' Both setters take typed DAL data tables, so implementations read rows in the ClientStore and
    ''' ClientCompanyFields schemas.
    ''' </summary>
    Sub setClientDetails(ByVal tblClient As ClientManager_DAL.ds_ClientManager.ClientStoreDataTable,
                         ByVal lstUsers As AssignedToItems)

    Sub setCompanyDetails(ByVal tblCorp As ClientManager_DAL.ds_ClientManager.ClientCompanyFieldsDataTable)

    Function getAddress(ByVal iType As Integer) As Address

    Function checkUTR(ByVal sUTR As String) As Boolean


    Sub setCorporateAddressType()

    Function saveUpdate() As Boolean

#End Region

End Interface

''' <summary>
''' A product whose use is licensed: CheckLicense tells whether another record may be created
''' (pRemaining left, pRegistered whether the product is registered at all).
''' </summary>
Public Interface iLicensible
    ''' <summary>
    ''' pRemaining, pRegistered and pGUID are ByRef, so a caller must pass variables to read them
    ''' back; pIsCharity is passed by value.
    ''' </summary>
    Function CheckLicense(ByRef pRemaining As Long, ByRef pRegistered As Boolean, Optional ByRef pGUID As String = "", Optional pIsCharity As Boolean = False) As Boolean
End Interface

Public Interface iImportable
    ''' <summary>
    ''' iCompletePercent is a Long, so progress is reported as a whole number rather than a
    ''' fraction.
    ''' </summary>
    Event ReportStatus(ByVal sMessage As String,
                        ByVal iCompletePercent As Long)

#Region "Enumerations"
    ''' <summary>
    ''' Client = 1 and Service = 2 are separate bits, so Both = 3 equals Client Or Service;
    ''' CreateForOfficer's Both = 2 is not such a combination.
    ''' </summary>
    Enum CopyWhat
        None = 0
        Client = 1
        Service = 2
        Both = 3
    End Enum

    Enum CreateForOfficer
        None = 0
        Officer = 1
        Both = 2
    End Enum
#End Region

#Region "Methods"
    ''' <summary>
    ''' Apart from dtPMServices and the current client count, every argument has a default, and
    ''' lstTypes is Nothing when omitted.
    ''' </summary>
    Function ImportRecordsIntoPracticeManager(ByVal dtPMServices As DataTable,
                                              ByVal iCurrentPMClientCount As Long,
                                              Optional ByVal Assessment As String = "",
                                              Optional ByVal MaxNumber As Long = 0,
                                              Optional ByVal CreateFixedDeadlines As Boolean = False,
                                              Optional ByVal lstTypes As List(Of PMSelectedObject) = Nothing) As stcImportResults

#End Region

End Interface
