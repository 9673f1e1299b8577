' Holds one client record and moves it between the database, typed dataset tables and the screens
' that call it. Loading happens in separate steps. setClientDetails or setCompanyDetails fill the
' identity and tax fields. setContactDetailsLoadedFlag reads a flag that setAddresses(tblContact,
' tblClient) then uses to choose where the third address gets its contact fields. setJobs attaches
' service items chosen from a list the caller already holds. The three addresses live in one list
' in fixed order (business, billing, registered office), which the address properties, getAddress
' and saveUpdate all index by position; saveUpdate writes everything back through three UPDATE
' statements keyed on Refno.
Imports ClientManager_DAL
Imports DAC_DAL

''' <summary>
''' Implements IClient. Most properties simply wrap one Protected field, so derived classes can read
''' and set that state directly without going through the getter logic below. Identity for Equals
''' rests on Refno alone.
''' </summary>
Public Class clsClient
    Implements IClient
    ''' <summary>
    ''' Database key of the client. Every query and update in this class uses it, as does Equals.
    ''' New() and New(0) leave it at 0.
    ''' </summary>
    Protected fRefno As Long
    Protected fClientID As String
    Protected fClientName As String
    Protected fClientType As String
    Protected fRecordType As String
    Protected fStatus As String
    Protected fAssignedTo As String
    Protected fForename As String
    Protected fSurname As String
    Protected fInitials As String
    Protected fTitle As String
    Protected fGender As String
    ''' <summary>
    ''' Date fields stay at the Date default until something assigns them. The is...Null properties
    ''' treat that default as "no value". Loaders skip the assignment when the source is DBNull, so
    ''' a value assigned earlier persists instead of being cleared.
    ''' </summary>
    Protected fDateOfBirth As DateTime
    Protected fDeceasedDate As DateTime
    Protected fNINO As String
    Protected fEmployerRef As String
    ''' <summary>
    ''' After setAddresses or setNewAddresses this holds three entries: index 0 business, 1 billing,
    ''' 2 registered office. It is Nothing until one of those runs, so BusinessAddress,
    ''' BillingAddress, RegisteredOfficeAddress, getAddress and saveUpdate all need it built first.
    ''' </summary>
    Protected fLstAddress As List(Of Address)
    ''' <summary>
    ''' Display names in the same order as the fLstAddress indexes, so position n in this list
    ''' labels address n.
    ''' </summary>
    Protected fLstAddressTypes As List(Of String)
    ''' <summary>
    ''' Set by setContactDetailsLoadedFlag and False by default. setAddresses(tblContact, tblClient)
    ''' branches on it, so the flag must be read before that method runs or the ClientStore branch
    ''' is always taken.
    ''' </summary>
    Protected fContactDetailsLoaded As Boolean
    Protected fStartedTrading As Date
    Protected fCessationDate As Date
    Protected fAuthenticationCode As String
    Protected fYearEnd As Date
    Protected fAccountsOfficeReference As String
    Protected fPAYEref As String
    Protected fPAYEDist As String
    Protected fVATno As String
    Protected fUTR As String
    Protected fTaxDist As String
    Protected fType As String
    Protected fCosecType As String
    Protected fRegisteredNumber As String
    Protected fIncorporationDate As DateTime
    ''' <summary>
    ''' Staff entry matched by code in setClientDetails(tblClient, lstUsers). While it is set, its
    ''' Code replaces whatever is stored in fAssignedTo each time AssignedTo is read.
    ''' </summary>
    Protected fStaff As AssignedToItem
    ''' <summary>
    ''' Service items for this client, filled by setJobs. Nothing until then.
    ''' </summary>
    Private fLstJobs As List(Of clsServiceItem)

#Region "Client properties"

    Public Property Refno As Long Implements IClient.Refno
        Get
            Return fRefno
        End Get
        Set(value As Long)
            fRefno = value
        End Set
    End Property

    Public Property ClientID As String Implements IClient.ClientID
        Get
            Return fClientID
        End Get
        Set(value As String)
            fClientID = value
        End Set
    End Property


    Public Property ClientName As String Implements IClient.ClientName
        Get
            Return fClientName
        End Get
        Set(value As String)
            fClientName = value
        End Set
    End Property
#End Region

#Region "Properties"

    ''' <summary>
    ''' Returns the field's list object itself, so a caller that adds or removes items changes this
    ''' client's list.
    ''' </summary>
    Public ReadOnly Property ServiceList As List(Of clsServiceItem)
        Get
            Return fLstJobs
        End Get

    End Property

    Public Property ClientType As String Implements IClient.ClientType
        Get
            Return fClientType
        End Get
        Set(value As String)
            fClientType = value
        End Set
    End Property

    Public Property RecordType As String Implements IClient.RecordType
        Get
            Return fRecordType
        End Get
        Set(value As String)
            fRecordType = value
        End Set
    End Property

    ''' <summary>
    ''' Reading this property also writes fAssignedTo whenever fStaff is set. A value given to the
    ''' setter is therefore replaced by the staff code on the next read. Example: the setter gets
    ''' "AB" while fStaff.Code is "CD"; the getter returns "CD", and saveUpdate stores "CD".
    ''' </summary>
    Public Property AssignedTo As String Implements IClient.AssignedTo
        Get
            If Not fStaff Is Nothing Then
                fAssignedTo = fStaff.Code
            End If
            Return fAssignedTo
        End Get
        Set(value As String)
            fAssignedTo = value
        End Set
    End Property

    Public Property Status As String Implements IClient.Status
        Get
            Return fStatus
        End Get
        Set(value As String)
            fStatus = value
        End Set
    End Property

    Public Property Forename As String Implements IClient.Forename
        Get
            Return fForename
        End Get
        Set(value As String)
            fForename = value
        End Set
    End Property

    Public Property Surname As String Implements IClient.Surname
        Get
            Return fSurname
        End Get
        Set(value As String)
            fSurname = value
        End Set
    End Property

    ''' <summary>
    ''' Built from fForename only. The value is split on single spaces and the first character of
    ''' each piece is kept, so "Jo Ann" gives "JA". A doubled space yields an empty piece, which
    ''' adds nothing. The surname never contributes.
    ''' </summary>
    Public ReadOnly Property Initials As String Implements IClient.Initials
        Get
            Dim lstNames() As String
            Dim i As Integer
            Dim sInitials As String = ""

            lstNames = Split(fForename, " ")
            For i = 0 To lstNames.Count - 1
                sInitials = sInitials & Left(lstNames(i), 1)
            Next
            Return sInitials
        End Get
    End Property

    Public Property Title As String Implements IClient.Title
        Get
            Return fTitle
        End Get
        Set(value As String)
            fTitle = value
        End Set
    End Property

    Public Property Gender As String Implements IClient.Gender
        Get
            Return fGender
        End Get
        Set(value As String)
            fGender = value
        End Set
    End Property

    Public Property DateOfBirth As DateTime Implements IClient.DateOfBirth
        Get
            Return fDateOfBirth
        End Get
        Set(value As DateTime)
            fDateOfBirth = value
        End Set
    End Property

    Public Property DeceasedDate As DateTime Implements IClient.DeceasedDate
        Get
            Return fDeceasedDate
        End Get
        Set(value As DateTime)
            fDeceasedDate = value
        End Set
    End Property

    Public Property NINO As String Implements IClient.NINO
        Get
            Return fNINO
        End Get
        Set(value As String)
            fNINO = value
        End Set
    End Property

    Public Property EmployerRef As String Implements IClient.EmployerRef
        Get
            Return fEmployerRef
        End Get
        Set(value As String)
            fEmployerRef = value
        End Set
    End Property

    ''' <summary>
    ''' Nothing unless the parameterless constructor or setCorporateAddressType has run; the other
    ''' constructors do not fill it.
    ''' </summary>
    Public ReadOnly Property ListOfAddressTypes As List(Of String) Implements IClient.ListOfAddressTypes
        Get
            Return fLstAddressTypes
        End Get
    End Property

    ''' <summary>
    ''' Reads index 0 of fLstAddress. It throws if the list is Nothing or empty.
    ''' </summary>
    Public ReadOnly Property BusinessAddress As Address Implements IClient.BusinessAddress
        Get
            Dim oAddress As Address = fLstAddress(0)
            Return oAddress
        End Get
    End Property


    ''' <summary>
    ''' Reads index 1 of fLstAddress, so the list needs at least two entries.
    ''' </summary>
    Public ReadOnly Property BillingAddress As Address Implements IClient.BillingAddress
        Get
            Dim oAddress As Address = fLstAddress(1)

            Return oAddress
        End Get
    End Property

    ''' <summary>
    ''' Reads index 2 of fLstAddress, so the list needs all three entries.
    ''' </summary>
    Public ReadOnly Property RegisteredOfficeAddress As Address Implements IClient.RegisteredOfficeAddress
        Get
            Dim oAddress As Address = fLstAddress(2)

            Return oAddress
        End Get
    End Property

    ''' <summary>
    ''' IsDate on a Date field is always True, so the outcome rests on the second test. The literal
    ''' #12:00:00 AM# has no date part, so it denotes midnight on the minimum date, which is also
    ''' the value of a Date that was never assigned. The property is True only while fDateOfBirth
    ''' still holds that default.
    ''' </summary>
    Public ReadOnly Property isDateOfBirthNull As Boolean Implements IClient.isDateOfBirthNull
        Get
            Dim bIsNull As Boolean = True

            If IsDate(fDateOfBirth) Then
                If fDateOfBirth <> #12:00:00 AM# Then
                    bIsNull = False
                End If

            End If
            Return bIsNull
        End Get
    End Property

    ''' <summary>
    ''' Same default-value test as isDateOfBirthNull, applied to fDeceasedDate. Loaders assign that
    ''' field only from a non-null dateofdeath column.
    ''' </summary>
    Public ReadOnly Property isDeceasedDateNull As Boolean Implements IClient.isDeceasedDateNull
        Get
            Dim bIsNull As Boolean = True

            If IsDate(fDeceasedDate) Then
                If fDeceasedDate <> #12:00:00 AM# Then
                    bIsNull = False
                End If

            End If
            Return bIsNull
        End Get
    End Property

    ''' <summary>
    ''' setCompanyDetails(lRefno) fills this from its computed start date. For client types other
    ''' than sole trader, partnership or trust, that start date is the incorporation date.
    ''' </summary>
    Public Property StartedTrading As Date Implements IClient.StartedTrading
        Get
            Dim oDate As Date
            oDate = fStartedTrading
            Return oDate
        End Get
        Set(value As Date)
            fStartedTrading = value
        End Set
    End Property

    ''' <summary>
    ''' Same default-value test as isDateOfBirthNull, applied to fStartedTrading.
    ''' </summary>
    Public ReadOnly Property isStartedTradingNull As Boolean Implements IClient.isStartedTradingNull
        Get
            Dim bIsNull As Boolean = True

            If IsDate(fStartedTrading) Then
                If fStartedTrading <> #12:00:00 AM# Then
                    bIsNull = False
                End If

            End If
            Return bIsNull
        End Get
    End Property

    ''' <summary>
    ''' setCompanyDetails(lRefno) can fill this from a date of death when the client type is sole
    ''' trader or individual.
    ''' </summary>
    Public Property CessationDate As Date Implements IClient.CessationDate
        Get
            Dim oDate As Date
            oDate = fCessationDate
            Return oDate
        End Get
        Set(value As Date)
            fCessationDate = value
        End Set
    End Property

    ''' <summary>
    ''' Same default-value test, applied to fCessationDate. saveUpdate uses it to decide whether
    ''' CessationDate is written, so a default date is never sent to the database.
    ''' </summary>
    Public ReadOnly Property isCessationDateNull As Boolean Implements IClient.isCessationDateNull
        Get
            Dim bIsNull As Boolean = True

            If IsDate(fCessationDate) Then
                If fCessationDate <> #12:00:00 AM# Then
                    bIsNull = False
                End If

            End If
            Return bIsNull
        End Get
    End Property

    Public Property AccountsOfficeReference As String Implements IClient.AccountsOfficeReference
        Get
            Dim sRef As String
            sRef = fAccountsOfficeReference
            Return sRef
        End Get
        Set(value As String)
            fAccountsOfficeReference = value
        End Set
    End Property

    Public Property YearEnd As Date Implements IClient.YearEnd
        Get
            Dim oDate As Date
            oDate = fYearEnd
            Return oDate
        End Get
        Set(value As Date)
            fYearEnd = value
        End Set
    End Property

    ''' <summary>
    ''' Same default-value test, applied to fYearEnd. saveUpdate uses it to include or leave out the
    ''' YearEnd column.
    ''' </summary>
    Public ReadOnly Property isYearEndNull As Boolean Implements IClient.isYearEndNull
        Get
            Dim bIsNull As Boolean = True

            If IsDate(fYearEnd) Then
                If fYearEnd <> #12:00:00 AM# Then
                    bIsNull = False
                End If

            End If
            Return bIsNull
        End Get
    End Property

    ''' <summary>
    ''' Same default-value test, applied to fIncorporationDate. saveUpdate writes IncorporationDate
    ''' only when this is False. None of the loaders in this class assign the field, so it stays
    ''' True until a caller sets IncorporationDate.
    ''' </summary>
    Public ReadOnly Property isIncorporationDateNull As Boolean Implements IClient.isIncorporationDateNull
        Get
            Dim bIsNull As Boolean = True

            If IsDate(fIncorporationDate) Then
                If fIncorporationDate <> #12:00:00 AM# Then
                    bIsNull = False
                End If

            End If
            Return bIsNull
        End Get
    End Property

    Public Property IncorporationDate As Date Implements IClient.IncorporationDate
        Get
            Return fIncorporationDate
        End Get
        Set(value As Date)
            fIncorporationDate = value
        End Set
    End Property

    Public Property RegisteredNumber As String Implements IClient.RegisteredNumber
        Get
            Return fRegisteredNumber
        End Get
        Set(value As String)
            fRegisteredNumber = value
        End Set
    End Property

    Public Property AuthenticationCode As String Implements IClient.AuthenticationCode
        Get
            Dim sCode As String
            sCode = fAuthenticationCode
            Return sCode
        End Get
        Set(value As String)
            fAuthenticationCode = value
        End Set
    End Property

    Public Property VATNo As String Implements IClient.VATNo
        Get
            Return fVATno
        End Get
        Set(value As String)
            fVATno = value
        End Set
    End Property

    Public Property PAYEDistrict As String Implements IClient.PAYEDistrict
        Get
            Return fPAYEDist
        End Get
        Set(value As String)
            fPAYEDist = value
        End Set
    End Property

    Public Property UTR As String Implements IClient.UTR
        Get
            Return fUTR
        End Get
        Set(value As String)
            fUTR = value
        End Set
    End Property

    Public Property PAYEReference As String Implements IClient.PAYEReference
        Get
            Return fPAYEref
        End Get
        Set(value As String)
            fPAYEref = value
        End Set
    End Property

    Public Property TaxDistrict As String Implements IClient.TaxDistrict
        Get
            Return fTaxDist
        End Get
        Set(value As String)
            fTaxDist = value
        End Set
    End Property

    Public Property CosecType As String Implements IClient.CosecType
        Get
            Return fCosecType
        End Get
        Set(value As String)
            fCosecType = value
        End Set
    End Property


    ''' <summary>
    ''' Creates a blank client with key 0, empty ID and name, and the three address type names.
    ''' fLstAddress stays Nothing, so setNewAddresses or setAddresses must run before any address is
    ''' read or saveUpdate is called.
    ''' </summary>
    Public Sub New()
        fRefno = 0
        fClientID = ""
        fClientName = ""
        setCorporateAddressType()
    End Sub

    ''' <summary>
    ''' Sets only the three identity fields. There is no database access, and no address type names
    ''' are set, so ListOfAddressTypes returns Nothing.
    ''' </summary>
    Public Sub New(lRef As Long, sClientID As String, sClientName As String)
        fRefno = lRef
        fClientID = sClientID
        fClientName = sClientName
    End Sub

    ''' <summary>
    ''' Reads tclientno, tclientid and name from a row view. A DBNull key leaves Refno at 0. A
    ''' DBNull ID or name becomes an empty string. A row without one of these columns throws from
    ''' the indexer.
    ''' </summary>
    Public Sub New(tblRow As System.Data.DataRowView)
        If Not IsDBNull(tblRow("tclientno")) Then
            fRefno = tblRow("tclientno")
        End If
        If Not IsDBNull(tblRow("tclientid")) Then
            fClientID = tblRow("tclientid")
        Else
            fClientID = ""
        End If
        If Not IsDBNull(tblRow("name")) Then
            fClientName = tblRow("name")
        Else
            fClientName = ""
        End If
    End Sub

    Public Sub New(lrefno As Long, sType As String)


    End Sub

    ''' <summary>
    ''' A nonzero key triggers setClientDetails(lrefno), a database read that fills only key, ID,
    ''' name, type, UTR and tax district; errors there are shown in a message box and the object is
    ''' still created. A zero key gives a blank client like New(), but without the address type
    ''' names.
    ''' </summary>
    Public Sub New(lrefno As Long)
        If lrefno <> 0 Then
            setClientDetails(lrefno)
        Else
            fRefno = 0
            fClientID = ""
            fClientName = ""
        End If

    End Sub

#End Region


#Region "Methods"


    ''' <summary>
    ''' Replaces the list on each call, so a second call does not duplicate names. The order matches
    ''' the fLstAddress indexes used by the address properties.
    ''' </summary>
    Public Sub setCorporateAddressType() Implements IClient.setCorporateAddressType
        fLstAddressTypes = New List(Of String)
        fLstAddressTypes.Add("Business Address")
        fLstAddressTypes.Add("Billing Address")
        fLstAddressTypes.Add("Registered Office Address")
    End Sub

    ''' <summary>
    ''' Loads the three addresses straight from the Contact table by clientno, mapping the column
    ''' prefixes 1, 2 and 3 to indexes 0, 1 and 2. Each row read starts a fresh list, so if several
    ''' rows match only the last remains. If no row matches, fLstAddress keeps its previous value,
    ''' which may be Nothing.
    ''' </summary>
    Public Sub setAddresses()
        Dim sbAddress As New System.Text.StringBuilder
        Dim drRow As System.Data.Common.DbDataReader
        Dim oAddress As New Address

        sbAddress.Append("SELECT [1Address1], [1Address2], [1Address3], [1Address4], [1Postcode], [1Telephone], [1Country], [1Fax], [1Mobile], [1Contact], [1Salutation], [1Email], ")
        sbAddress.Append("[2Address1], [2Address2], [2Address3], [2Address4], [2Postcode], [2Telephone], [2Country], [2Fax], [2Mobile], [2Contact], [2Salutation], [2Email],  ")
        sbAddress.Append("[3Address1], [3Address2], [3Address3], [3Address4], [3Postcode], [3Telephone], [3Country], [3Fax], [3Mobile], [3Contact], [3Salutation], [3Email] FROM Contact ")
        ' Refno is a Long, so it enters the SQL text as a plain number.
        sbAddress.Append("WHERE clientno = " & Refno)

        ' The reader is closed after the loop; a failure inside the loop propagates to the caller,
        ' because this method has no Try block.
        drRow = Dac.ExecReader(sbAddress.ToString)

        While drRow.Read
            fLstAddress = New List(Of Address)

            'Business Address 
            oAddress = New Address()

            ' Every field below follows the same rule: DBNull becomes an empty string, and any
            ' other value is assigned from the reader's Object value with an implicit conversion.
            If IsDBNull(drRow("1Address1")) Then
                oAddress.Premise = ""

            Else
                oAddress.Premise = drRow("1Address1")

            End If

            If IsDBNull(drRow("1Address2")) Then
                oAddress.Street = ""

            Else
                oAddress.Street = drRow("1Address2")

            End If
            If IsDBNull(drRow("1Address3")) Then
                oAddress.Town = ""

            Else
                oAddress.Town = drRow("1Address3")

            End If
            If IsDBNull(drRow("1Address4")) Then
                oAddress.County = ""

            Else
                oAddress.County = drRow("1Address4")

            End If
            If IsDBNull(drRow("1Country")) Then
                oAddress.Country = ""

            Else
                oAddress.Country = drRow("1Country")

            End If
            If IsDBNull(drRow("1Postcode")) Then
                oAddress.Postcode = ""

            Else
                oAddress.Postcode = drRow("1Postcode")

            End If
            If IsDBNull(drRow("1Telephone")) Then
                oAddress.Telephone = ""

            Else
                oAddress.Telephone = drRow("1Telephone")

            End If

            If IsDBNull(drRow("1Fax")) Then
                oAddress.Fax = ""

            Else
                oAddress.Fax = drRow("1Fax")

            End If

            If IsDBNull(drRow("1Mobile")) Then
                oAddress.Mobile = ""

            Else
                oAddress.Mobile = drRow("1Mobile")

            End If

            If IsDBNull(drRow("1Email")) Then
                oAddress.Email = ""

            Else
                oAddress.Email = drRow("1Email")

            End If

            If IsDBNull(drRow("1Contact")) Then
                oAddress.Contact = ""

            Else
                oAddress.Contact = drRow("1Contact")

            End If

            If IsDBNull(drRow("1Salutation")) Then
                oAddress.Salutation = ""

            Else
                oAddress.Salutation = drRow("1Salutation")

            End If

            ' Add order fixes the indexes that the address properties rely on: business first,
            ' then billing (prefix 2), then registered office (prefix 3).
            fLstAddress.Add(oAddress)

            'Billing Address 
            oAddress = New Address()

            If IsDBNull(drRow("2Address1")) Then
                oAddress.Premise = ""

            Else
                oAddress.Premise = drRow("2Address1")

            End If
            If IsDBNull(drRow("2Address2")) Then
                oAddress.Street = ""

            Else
                oAddress.Street = drRow("2Address2")

            End If
            If IsDBNull(drRow("2Address3")) Then
                oAddress.Town = ""

            Else
                oAddress.Town = drRow("2Address3")

            End If
            If IsDBNull(drRow("2Address4")) Then
                oAddress.County = ""

            Else
                oAddress.County = drRow("2Address4")

            End If
            If IsDBNull(drRow("2Country")) Then
                oAddress.Country = ""

            Else
                oAddress.Country = drRow("2Country")

            End If
            If IsDBNull(drRow("2Postcode")) Then
                oAddress.Postcode = ""

            Else
                oAddress.Postcode = drRow("2Postcode")

            End If
            If IsDBNull(drRow("2Telephone")) Then
                oAddress.Telephone = ""

            Else
                oAddress.Telephone = drRow("2Telephone")

            End If

            If IsDBNull(drRow("2Fax")) Then
                oAddress.Fax = ""

            Else
                oAddress.Fax = drRow("2Fax")

            End If

            If IsDBNull(drRow("2Mobile")) Then
                oAddress.Mobile = ""

            Else
                oAddress.Mobile = drRow("2Mobile")

            End If

            If IsDBNull(drRow("2Email")) Then
                oAddress.Email = ""

            Else
                oAddress.Email = drRow("2Email")

            End If
            If IsDBNull(drRow("2Contact")) Then
                oAddress.Contact = ""

            Else
                oAddress.Contact = drRow("2Contact")

            End If

            If IsDBNull(drRow("2Salutation")) Then
                oAddress.Salutation = ""

            Else
                oAddress.Salutation = drRow("2Salutation")
            End If

            fLstAddress.Add(oAddress)

            'Registered Office Address 
            oAddress = New Address()

            If IsDBNull(drRow("3Address1")) Then
                oAddress.Premise = ""

            Else
                oAddress.Premise = drRow("3Address1")

            End If
            If IsDBNull(drRow("3Address2")) Then
                oAddress.Street = ""

            Else
                oAddress.Street = drRow("3Address2")

            End If
            If IsDBNull(drRow("3Address3")) Then
                oAddress.Town = ""

            Else
                oAddress.Town = drRow("3Address3")

            End If
            If IsDBNull(drRow("3Address4")) Then
                oAddress.County = ""

            Else
                oAddress.County = drRow("3Address4")

            End If
            If IsDBNull(drRow("3Country")) Then
                oAddress.Country = ""

            Else
                oAddress.Country = drRow("3Country")

            End If
            If IsDBNull(drRow("3Postcode")) Then
                oAddress.Postcode = ""

            Else
                oAddress.Postcode = drRow("3Postcode")

            End If
            If IsDBNull(drRow("3Telephone")) Then
                oAddress.Telephone = ""

            Else
                oAddress.Telephone = drRow("3Telephone")

            End If

            If IsDBNull(drRow("3Fax")) Then
                oAddress.Fax = ""

            Else
                oAddress.Fax = drRow("3Fax")

            End If

            If IsDBNull(drRow("3Mobile")) Then
                oAddress.Mobile = ""

            Else
                oAddress.Mobile = drRow("3Mobile")

            End If

            If IsDBNull(drRow("3Email")) Then
                oAddress.Email = ""

            Else
                oAddress.Email = drRow("3Email")

            End If
            If IsDBNull(drRow("3Contact")) Then
                oAddress.Contact = ""

            Else
                oAddress.Contact = drRow("3Contact")

            End If

            If IsDBNull(drRow("3Salutation")) Then
                oAddress.Salutation = ""

            Else
                oAddress.Salutation = drRow("3Salutation")

            End If

            fLstAddress.Add(oAddress)

        End While

        drRow.Close()
    End Sub

    ''' <summary>
    ''' Builds the three addresses from the first row of each typed table; row 0 is read without a
    ''' check, so both tables need a row. Business and billing take every field from the Contact
    ''' row. The registered office takes its address lines, postcode and country from Contact, while
    ''' fContactDetailsLoaded decides where its contact fields come from.
    ''' </summary>
    Public Sub setAddresses(tblContact As ds_ClientManager.ContactDataTable, tblClient As ds_ClientManager.ClientStoreDataTable)

        Dim oAddress As New Address()

        ' Replaced on every call, so addresses from an earlier load are dropped rather than
        ' merged.
        fLstAddress = New List(Of Address)

        'Business Address 
        oAddress = New Address()

        If tblContact(0).Isitem1Address1Null Then
            oAddress.Premise = ""

        Else
            oAddress.Premise = tblContact(0).item1Address1

        End If

        If tblContact(0).Isitem1Address2Null Then
            oAddress.Street = ""

        Else
            oAddress.Street = tblContact(0).item1Address2

        End If
        If tblContact(0).Isitem1Address3Null Then
            oAddress.Town = ""

        Else
            oAddress.Town = tblContact(0).item1Address3

        End If
        If tblContact(0).Isitem1Address4Null Then
            oAddress.County = ""

        Else
            oAddress.County = tblContact(0).item1Address4

        End If
        If tblContact(0).Is_1CountryNull Then
            oAddress.Country = ""

        Else
            oAddress.Country = tblContact(0)._1Country

        End If
        If tblContact(0).Isitem1PostcodeNull Then
            oAddress.Postcode = ""

        Else
            oAddress.Postcode = tblContact(0).item1Postcode

        End If
        If tblContact(0).Isitem1TelephoneNull Then
            oAddress.Telephone = ""

        Else
            oAddress.Telephone = tblContact(0).item1Telephone

        End If

        If tblContact(0).Isitem1FaxNull Then
            oAddress.Fax = ""

        Else
            oAddress.Fax = tblContact(0).item1Fax

        End If

        If tblContact(0).Isitem1MobileNull Then
            oAddress.Mobile = ""

        Else
            oAddress.Mobile = tblContact(0).item1Mobile

        End If

        If tblContact(0).Isitem1EmailNull Then
            oAddress.Email = ""

        Else
            oAddress.Email = tblContact(0).item1Email

        End If

        If tblContact(0).IsItem1ContactNull Then
            oAddress.Contact = ""

        Else
            oAddress.Contact = tblContact(0).Item1Contact

        End If

        If tblContact(0).Isitem1SalutationNull Then
            oAddress.Salutation = ""

        Else
            oAddress.Salutation = tblContact(0).item1Salutation

        End If

        fLstAddress.Add(oAddress)

        'Billing Address 
        oAddress = New Address()

        If tblContact(0).Isitem2Address1Null Then
            oAddress.Premise = ""

        Else
            oAddress.Premise = tblContact(0).item2Address1

        End If
        If tblContact(0).Isitem2Address2Null Then
            oAddress.Street = ""

        Else
            oAddress.Street = tblContact(0).item2Address2

        End If
        If tblContact(0).Isitem2Address3Null Then
            oAddress.Town = ""

        Else
            oAddress.Town = tblContact(0).item2Address3

        End If
        If tblContact(0).Isitem2Address4Null Then
            oAddress.County = ""

        Else
            oAddress.County = tblContact(0).item2Address4

        End If
        If tblContact(0).Is_2CountryNull Then
            oAddress.Country = ""

        Else
            oAddress.Country = tblContact(0)._2Country

        End If
        If tblContact(0).Isitem2PostcodeNull Then
            oAddress.Postcode = ""

        Else
            oAddress.Postcode = tblContact(0).item2Postcode

        End If
        If tblContact(0).Isitem2TelephoneNull Then
            oAddress.Telephone = ""

        Else
            oAddress.Telephone = tblContact(0).item2Telephone

        End If

        If tblContact(0).Isitem2FaxNull Then
            oAddress.Fax = ""

        Else
            oAddress.Fax = tblContact(0).item2Fax

        End If

        If tblContact(0).Isitem2MobileNull Then
            oAddress.Mobile = ""

        Else
            oAddress.Mobile = tblContact(0).item2Mobile

        End If

        If tblContact(0).Isitem2EmailNull Then
            oAddress.Email = ""

        Else
            oAddress.Email = tblContact(0).item2Email

        End If
        If tblContact(0).Isitem2ContactNull Then
            oAddress.Contact = ""

        Else
            oAddress.Contact = tblContact(0).item2Contact

        End If

        If tblContact(0).Isitem2SalutationNull Then
            oAddress.Salutation = ""

        Else
            oAddress.Salutation = tblContact(0).item2Salutation
        End If

        fLstAddress.Add(oAddress)

        'Registered Office Address 
        oAddress = New Address()

        If tblContact(0).Isitem3Address1Null Then
            oAddress.Premise = ""

        Else
            oAddress.Premise = tblContact(0).item3Address1

        End If
        If tblContact(0).Isitem3Address2Null Then
            oAddress.Street = ""

        Else
            oAddress.Street = tblContact(0).item3Address2

        End If
        If tblContact(0).Isitem3Address3Null Then
            oAddress.Town = ""

        Else
            oAddress.Town = tblContact(0).item3Address3

        End If
        If tblContact(0).Isitem3Address4Null Then
            oAddress.County = ""

        Else
            oAddress.County = tblContact(0).item3Address4

        End If
        If tblContact(0).Isitem3PostcodeNull Then
            oAddress.Postcode = ""

        Else
            oAddress.Postcode = tblContact(0).item3Postcode

        End If
        If tblContact(0).Is_3CountryNull Then
            oAddress.Country = ""

        Else
            oAddress.Country = tblContact(0)._3Country

        End If

        ' With the flag False, which is its value until setContactDetailsLoadedFlag reads True,
        ' contact, telephone, fax and email come from the ClientStore row, and mobile and
        ' salutation are not assigned here. Example: with the flag False and ClientStore PHONE
        ' holding a number, that number becomes RegisteredOfficeAddress.Telephone even if Contact
        ' has its own 3Telephone.
        If Not fContactDetailsLoaded Then
            If tblClient(0).IsCONTACTNull Then
                oAddress.Contact = ""

            Else
                oAddress.Contact = tblClient(0).CONTACT

            End If

            If tblClient(0).IsPHONENull Then
                oAddress.Telephone = ""

            Else
                oAddress.Telephone = tblClient(0).PHONE

            End If

            If tblClient(0).IsFAXNull Then
                oAddress.Fax = ""

            Else
                oAddress.Fax = tblClient(0).FAX

            End If

            If tblClient(0).IsEMAILNull Then
                oAddress.Email = ""

            Else
                oAddress.Email = tblClient(0).EMAIL

            End If

        Else
            ' With the flag True, all six contact fields, including mobile and salutation, come
            ' from the Contact row's third-address columns, and the ClientStore row is not read.
            If tblContact(0).Isitem3TelephoneNull Then
                oAddress.Telephone = ""

            Else
                oAddress.Telephone = tblContact(0).item3Telephone

            End If

            If tblContact(0).Isitem3FaxNull Then
                oAddress.Fax = ""

            Else
                oAddress.Fax = tblContact(0).item3Fax

            End If

            If tblContact(0).Isitem3MobileNull Then
                oAddress.Mobile = ""

            Else
                oAddress.Mobile = tblContact(0).item3Mobile

            End If

            If tblContact(0).Isitem3EmailNull Then
                oAddress.Email = ""

            Else
                oAddress.Email = tblContact(0).item3Email

            End If
            If tblContact(0).Isitem3ContactNull Then
                oAddress.Contact = ""

            Else
                oAddress.Contact = tblContact(0).item3Contact

            End If

            If tblContact(0).Isitem3SalutationNull Then
                oAddress.Salutation = ""

            Else
                oAddress.Salutation = tblContact(0).item3Salutation

            End If
        End If


        ' Added last, so it sits at index 2, the position RegisteredOfficeAddress and saveUpdate
        ' read.
        fLstAddress.Add(oAddress)
    End Sub

    ''' <summary>
    ''' Gives a new client three empty Address objects, so the index-based address properties,
    ''' getAddress and saveUpdate can run. Any existing addresses are discarded.
    ''' </summary>
    Public Sub setNewAddresses()
        Dim oAddress As Address
        fLstAddress = New List(Of Address)

        oAddress = New Address
        fLstAddress.Add(oAddress)
        oAddress = New Address
        fLstAddress.Add(oAddress)
        oAddress = New Address
        fLstAddress.Add(oAddress)

    End Sub

    ''' <summary>
    ''' Queries the distinct service reference numbers linked to this client. For each one it scans
    ''' oLstAllJobs and adds the first item whose RefNo matches. References with no match in
    ''' oLstAllJobs are skipped without notice. The result follows the reader's row order. Each row
    ''' restarts the scan, so the cost grows with rows times list size.
    ''' </summary>
    Public Sub setJobs(oLstAllJobs As List(Of clsServiceItem))
        Dim oJob As clsServiceItem
        Dim sbSql As New System.Text.StringBuilder

        ' The list is replaced before the query runs, so if the query throws, the client is left
        ' with an empty list rather than the old one.
        fLstJobs = New List(Of clsServiceItem)

        sbSql.Append("SELECT s.servicerefno ")
        sbSql.Append("FROM clientstore c INNER JOIN services s ")
        sbSql.Append("ON c.refno = s.clientno ")
        sbSql.Append("WHERE c.refno =" & Refno.ToString & " ")
        ' GROUP BY collapses repeated servicerefno values, so each reference is looked up once and
        ' its item is added at most once.
        sbSql.Append("GROUP BY  s.servicerefno")

        ' There is no Try block here, so database errors reach the caller, unlike the detail
        ' loaders, which show a message box.
        Dim rdr As IDataReader = Dac.ExecReader(sbSql.ToString)
        While rdr.Read
            For Each job In oLstAllJobs
                ' Exit For below keeps only the first matching item per reference, even if
                ' oLstAllJobs holds several items with the same RefNo.
                If job.RefNo = rdr("servicerefno") Then
                    oJob = job
                    fLstJobs.Add(oJob)
                    Exit For
                End If
            Next
        End While
        rdr.Close()


    End Sub

    ''' <summary>
    ''' Special procedure to allow corporate clients to be populated in a single pass. Used in combination with setClientDetails method.
    ''' </summary>
    ''' <param name="tblCorp"></param>
    ''' <remarks></remarks>
    Public Sub setCompanyDetails(tblCorp As ds_ClientManager.ClientCompanyFieldsDataTable) Implements IClient.setCompanyDetails

        ' Reads only row 0 of tblCorp, which must exist. Null dates leave StartedTrading,
        ' CessationDate and YearEnd as they were. Null reference strings are reset to empty. This
        ' overload sets neither VATNo, UTR nor IncorporationDate.
        If Not tblCorp(0).IsStartedTradingDateNull Then
            StartedTrading = tblCorp(0).StartedTradingDate
        End If
        If Not tblCorp(0).IsCessationDateNull Then
            CessationDate = tblCorp(0).CessationDate
        End If
        If tblCorp(0).IsAccountsOfficeRefNull Then
            AccountsOfficeReference = ""
        Else
            AccountsOfficeReference = tblCorp(0).AccountsOfficeRef
        End If
        If tblCorp(0).IsPAYERefNull Then
            PAYEReference = ""
        Else
            PAYEReference = tblCorp(0).PAYERef
        End If
        If tblCorp(0).IsPAYEDistrictNull Then
            PAYEDistrict = ""
        Else
            PAYEDistrict = tblCorp(0).PAYEDistrict
        End If
        If tblCorp(0).IsAuthenticationCodeNull Then
            AuthenticationCode = ""
        Else
            AuthenticationCode = tblCorp(0).AuthenticationCode
        End If
        If Not tblCorp(0).IsYearEndNull Then
            YearEnd = tblCorp(0).YearEnd
        End If

    End Sub

    ''' <summary>
    ''' Special procedure to allow corporate clients to be populated in a single pass.
    ''' </summary>
    ''' <param name="lRefno"></param>
    ''' <remarks></remarks>
    Public Sub setCompanyDetails(lRefno As Long)
        ' Fills nearly every field in one query that joins ClientStore with the company and
        ' individual field tables. The LEFT JOINs keep the client row even when either extra table
        ' has no row for it; in that case their columns arrive as DBNull and the matching
        ' properties are left unset or set to empty.
        Dim sbSQl As New System.Text.StringBuilder
        Dim rdr As IDataReader

        Try
            sbSQl.Append("SELECT c.refno AS crefno, c.clientid AS cclientid, c.type AS ctype,")
            ' The iif expressions choose a source by client type. A sole trader's name comes from
            ' bname; every other type uses name.
            sbSQl.Append(" iif(ctype = 'sole trader', c.bname, c.name) as cname,   c.vatno, c.cosectype, c.registeredno, ")
            sbSQl.Append("ccf.yearend AS ccfyearend, ")

            ' Start date is startedtradingdate for sole trader, partnership or trust, otherwise
            ' incorporationdate; either way it lands in StartedTrading below. End date is
            ' dateofdeath for sole trader or individual, otherwise cessationdate; it lands in
            ' CessationDate.
            sbSQl.Append(" iif((ctype = 'sole trader' or ctype = 'partnership' or ctype = 'trust'), ccf.startedtradingdate, ccf.incorporationdate) AS startdate, ")
            sbSQl.Append("iif(ctype = 'sole trader' or ctype = 'individual', cif.dateofdeath, ccf.cessationdate) AS enddate, ")

            ' The accounts office reference comes from the individual table for individual,
            ' partnership or sole trader, otherwise from the company table. PAYE reference and
            ' district come from ClientStore only for individuals, otherwise from the company
            ' table.
            sbSQl.Append("iif((ctype = 'individual' or ctype = 'partnership'or ctype = 'sole trader'), cif.accounts_office_ref ,ccf.accountsofficeref) AS accoffref, ")
            sbSQl.Append("iif(ctype = 'individual', c.payeref, ccf.payeref) AS ccfpayeref, ")
            sbSQl.Append("iif(ctype = 'individual', c.payedistrict, ccf.payedistrict) AS ccfpayedist, ccf.authenticationcode, ")
            ' Two UTR columns are fetched so the reader loop can prefer the ClientStore value
            ' (utr2) and fall back to the company table's taxref.
            sbSQl.Append("ccf.taxref AS utr, c.utr As utr2, c.taxdistrict AS ctaxdist, ")
            sbSQl.Append("forename, surname, title, gender, dateofbirth, cif.dateofdeath, nino, c.employerreference  ")

            sbSQl.Append("FROM (clientstore AS c LEFT JOIN clientcompanyfields AS ccf ON c.refno = ccf.clientrefno) LEFT JOIN ClientIndividualFields AS cif ON c.Refno = cif.ClientRefno ")
            sbSQl.Append("WHERE c.Refno = " & lRefno)


            ' The key is concatenated into the text as a number, so a Refno with no row simply
            ' returns no rows and leaves every field untouched.
            rdr = Dac.ExecReader(sbSQl.ToString)

            ' One row is expected per key. If more came back, each later row would overwrite the
            ' earlier values.
            While rdr.Read
                ' Assigned without a null check, since crefno is the key the WHERE clause matched
                ' and is present on any returned row.
                Refno = rdr("crefno")

                ' Equals(DBNull.Value) tests the reader's Object value for a database null. The
                ' same pattern is applied to every column below.
                If rdr("cname").Equals(DBNull.Value) Then
                    ClientName = ""
                Else
                    ClientName = rdr("cname")
                End If
                If rdr("cclientid").Equals(DBNull.Value) Then
                    ClientID = ""
                Else
                    ClientID = rdr("cclientid")
                End If
                ' DBNull dates leave the previous field values in place instead of clearing them,
                ' so a reload cannot remove a date set earlier.
                If Not rdr("ccfyearend").Equals(DBNull.Value) Then
                    YearEnd = rdr("ccfyearend")
                End If
                If Not rdr("ctype").Equals(DBNull.Value) Then
                    ClientType = rdr("ctype")
                Else
                    ClientType = ""
                End If
                If Not rdr("startdate").Equals(DBNull.Value) Then
                    StartedTrading = rdr("startdate")
                End If
                If Not rdr("enddate").Equals(DBNull.Value) Then
                    CessationDate = rdr("enddate")
                End If
                If Not rdr("accoffref").Equals(DBNull.Value) Then
                    AccountsOfficeReference = rdr("accoffref")
                Else
                    AccountsOfficeReference = ""
                End If
                If Not rdr("ccfpayeref").Equals(DBNull.Value) Then
                    PAYEReference = rdr("ccfpayeref")
                Else
                    PAYEReference = ""
                End If
                If Not rdr("ccfpayedist").Equals(DBNull.Value) Then
                    PAYEDistrict = rdr("ccfpayedist")
                Else
                    PAYEDistrict = ""
                End If
                If Not rdr("authenticationcode").Equals(DBNull.Value) Then
                    AuthenticationCode = rdr("authenticationcode")
                Else
                    AuthenticationCode = ""
                End If
                If Not rdr("vatno").Equals(DBNull.Value) Then
                    VATNo = rdr("vatno")
                Else
                    VATNo = ""
                End If
                ' Example: with utr2 DBNull and utr holding a value, UTR gets that value; with
                ' both DBNull, it gets an empty string.
                If Not rdr("utr2").Equals(DBNull.Value) Then
                    UTR = rdr("utr2")
                ElseIf Not rdr("utr").Equals(DBNull.Value) Then
                    UTR = rdr("utr")
                Else
                    UTR = ""
                End If

                If Not rdr("ctaxdist").Equals(DBNull.Value) Then
                    TaxDistrict = rdr("ctaxdist")
                Else
                    TaxDistrict = ""
                End If
                If Not rdr("cosectype").Equals(DBNull.Value) Then
                    CosecType = rdr("cosectype")
                Else
                    CosecType = ""
                End If

                If Not rdr("registeredno").Equals(DBNull.Value) Then
                    RegisteredNumber = rdr("registeredno")
                Else
                    RegisteredNumber = ""
                End If

                If Not rdr("forename").Equals(DBNull.Value) Then
                    Forename = rdr("forename")
                Else
                    Forename = ""
                End If
                If Not rdr("surname").Equals(DBNull.Value) Then
                    Surname = rdr("surname")
                Else
                    Surname = ""
                End If
                If Not rdr("title").Equals(DBNull.Value) Then
                    Title = rdr("title")
                Else
                    Title = ""
                End If
                If Not rdr("gender").Equals(DBNull.Value) Then
                    Gender = rdr("gender")
                Else
                    Gender = ""
                End If
                If Not rdr("dateofbirth").Equals(DBNull.Value) Then
                    DateOfBirth = rdr("dateofbirth")
                End If
                ' dateofdeath is read again on its own, so for an individual or sole trader the
                ' same date can end up in both CessationDate and DeceasedDate.
                If Not rdr("dateofdeath").Equals(DBNull.Value) Then
                    DeceasedDate = rdr("dateofdeath")

                End If
                If Not rdr("nino").Equals(DBNull.Value) Then
                    NINO = rdr("nino")
                Else
                    NINO = ""
                End If
                If Not rdr("employerreference").Equals(DBNull.Value) Then
                    EmployerRef = rdr("employerreference")
                Else
                    EmployerRef = ""
                End If

            End While
            rdr.Close()

        Catch ex As Exception
            ' Any failure, including a missing column or a failed conversion, is shown in a
            ' message box and not rethrown. The object may be left partly filled, and the caller
            ' gets no exception.
            MsgBox(ex.Message)

        End Try
    End Sub

    ''' <summary>
    ''' Light load from ClientStore alone: key, ID, name, type, UTR and tax district. Errors are
    ''' shown in a message box and not rethrown. The New(lrefno) constructor uses it.
    ''' </summary>
    Public Sub setClientDetails(lRefno As Long)
        Dim sbSQl As New System.Text.StringBuilder
        Dim rdr As IDataReader

        Try
            sbSQl.Append("SELECT refno, clientid, name, [type] , ")
            sbSQl.Append("utr, taxdistrict ")
            sbSQl.Append("FROM clientstore ")
            sbSQl.Append("WHERE Refno = " & lRefno)

            rdr = Dac.ExecReader(sbSQl.ToString)

            While rdr.Read
                Refno = rdr("refno")

                If rdr("name").Equals(DBNull.Value) Then
                    ClientName = ""
                Else
                    ClientName = rdr("name")
                End If
                If rdr("clientid").Equals(DBNull.Value) Then
                    ClientID = ""
                Else
                    ClientID = rdr("clientid")
                End If
                If Not rdr("type").Equals(DBNull.Value) Then
                    ClientType = rdr("type")
                Else
                    ClientType = ""
                End If

                If Not rdr("utr").Equals(DBNull.Value) Then
                    UTR = rdr("utr")
                Else
                    UTR = ""
                End If

                If Not rdr("taxdistrict").Equals(DBNull.Value) Then
                    TaxDistrict = rdr("taxdistrict")
                Else
                    TaxDistrict = ""
                End If

            End While
            rdr.Close()

        Catch ex As Exception
            MsgBox(ex.Message)

        End Try
    End Sub

    ''' <summary>
    ''' Set main properties of a client - company or individual
    ''' </summary>
    ''' <param name="tblClient"></param>
    ''' <remarks></remarks>
    Public Sub setClientDetails(tblClient As ds_ClientManager.ClientStoreDataTable, lstUsers As AssignedToItems) Implements IClient.setClientDetails

        ' Reads row 0 of tblClient, which must exist. fRefno and fClientID are written directly;
        ' the other fields go through their properties, whose setters here only store the value.
        ' Null strings become empty strings, except ASSIGNEDTO, as handled below.
        fRefno = tblClient(0).Refno

        If tblClient(0).IsNAMENull Then
            ClientName = ""
        Else
            ClientName = tblClient(0).NAME
        End If
        If tblClient(0).IsCLIENTIDNull Then
            fClientID = ""
        Else
            fClientID = tblClient(0).CLIENTID
        End If
        If tblClient(0).IsTYPENull Then
            ClientType = ""
        Else
            ClientType = tblClient(0).TYPE
        End If
        If tblClient(0).IsVATNoNull Then
            VATNo = ""
        Else
            VATNo = tblClient(0).VATNo
        End If
        If tblClient(0).IsUTRNull Then
            UTR = ""
        Else
            UTR = tblClient(0).UTR
        End If
        If tblClient(0).IsTaxDistrictNull Then
            TaxDistrict = ""
        Else
            TaxDistrict = tblClient(0).TaxDistrict
        End If
        If tblClient(0).IsCosecTypeNull Then
            CosecType = ""
        Else
            CosecType = tblClient(0).CosecType
        End If
        If tblClient(0).IsRegisteredNoNull Then
            RegisteredNumber = ""
        Else
            RegisteredNumber = tblClient(0).RegisteredNo
        End If

        ' UTYPE feeds RecordType, which saveUpdate writes back to the UTYPE column.
        If tblClient(0).IsUTYPENull Then
            RecordType = ""
        Else
            RecordType = tblClient(0).UTYPE
        End If

        ' When ASSIGNEDTO is null, both AssignedTo and fStaff keep their previous values instead
        ' of being cleared.
        If Not tblClient(0).IsASSIGNEDTONull Then
            AssignedTo = tblClient(0).ASSIGNEDTO
            ' Searches AssignedToItems.PopulatedList. The first entry whose Code equals ASSIGNEDTO
            ' becomes fStaff. If nothing matches, fStaff is unchanged, and the AssignedTo getter
            ' returns the stored code, or the code of a staff member matched earlier.
            For Each oStaff In AssignedToItems.PopulatedList
                If oStaff.Code = tblClient(0).ASSIGNEDTO Then
                    fStaff = oStaff
                    Exit For
                End If
            Next
        End If
        If tblClient(0).IsSTATUSNull Then
            Status = ""
        Else
            Status = tblClient(0).STATUS
        End If
    End Sub

    ''' <summary>
    ''' Reads the main properties of an individual.
    ''' </summary>
    ''' <param name="lrefno">Refno of individual to return.</param>
    ''' <remarks></remarks>
    Public Sub SetIndividualDetails(lrefno As Long)
        Dim sbSQL As New System.Text.StringBuilder
        Dim sSQL As String
        Dim rdr As IDataReader
        sbSQL.Append("SELECT firstname, surname, title, gender, dateofbirth, utr, nino, payedist, payeref ")
        sbSQL.Append("FROM clientstore WHERE clientstore.refno = " & lrefno)

        sSQL = sbSQL.ToString
        ' Exceptions from this query are rethrown to the caller, unlike setClientDetails, which
        ' shows a message box.
        Try
            rdr = Dac.ExecReader(sSQL)
            While rdr.Read

            End While

            rdr.Close()

        Catch ex As Exception
            Throw ex

        End Try

    End Sub

    ''' <summary>
    ''' Takes Object and hands it to setJobs, which expects a List(Of clsServiceItem). The call
    ''' compiles through implicit conversion, so an argument of any other run-time type fails with
    ''' an invalid cast.
    ''' </summary>
    Public Sub setDetails(olstJobs As Object)
        setJobs(olstJobs)
    End Sub

    ''' <summary>
    ''' Reads the contactdetailsloaded column for this Refno into fContactDetailsLoaded, treating
    ''' DBNull as False. Call it before setAddresses(tblContact, tblClient), because that method
    ''' branches on the flag. On a read error a message box is shown and the flag keeps its previous
    ''' value.
    ''' </summary>
    Public Function setContactDetailsLoadedFlag() As Object
        Dim sSQL As String
        Dim rdr As IDataReader
        Dim x As Boolean

        sSQL = "SELECT contactdetailsloaded from clientstore where refno = " & Refno.ToString
        Try
            rdr = Dac.ExecReader(sSQL)
            While rdr.Read
                ' IIf evaluates both branches, but reading the same column twice has no side
                ' effect. A non-null value is converted to Boolean on assignment, and if several
                ' rows come back the last one wins.
                fContactDetailsLoaded = IIf(IsDBNull(rdr("contactdetailsloaded")), False, rdr("contactdetailsloaded"))
            End While
            rdr.Close()

        Catch ex As Exception
            MsgBox("Error reading Contact Detail Loaded field", MsgBoxStyle.Critical, "Database Error")

        End Try
        Return x
    End Function

    ''' <summary>
    ''' Indexes 0, 1 and 2 give business, billing and registered office. Any other value, for
    ''' example 3 or -1, returns Nothing instead of throwing. A valid index still throws if
    ''' fLstAddress was never built.
    ''' </summary>
    Public Function getAddress(iType As Integer) As Address Implements IClient.getAddress
        Dim oAddress As Address = Nothing
        If iType >= 0 And iType <= 2 Then
            oAddress = fLstAddress(iType)
        End If
        Return oAddress
    End Function

    ''' <summary>
    ''' Used to save individual fields/tables related to both corporate and unincorporated clients
    ''' </summary>
    ''' <returns></returns>
    Public Function saveUpdate() As Boolean Implements IClient.saveUpdate
        ' Writes the object in three UPDATE statements: ClientStore, then ClientCompanyFields,
        ' then Contact. All three are keyed on this client's Refno, and one parameter array is
        ' reused and resized between them. Any exception is rethrown, so a failure in a later
        ' statement leaves the earlier ones already sent.
        Dim sbDet As New System.Text.StringBuilder
        Dim lRetval As Long = 0
        Dim sbSQL As New System.Text.StringBuilder
        Dim oParams() As System.Data.Common.DbParameter
        ' Twelve slots, indexes 0 to 11, one per placeholder in the ClientStore update. Each
        ' parameter's array position matches the order of its placeholder in the text; keep the
        ' two in step when adding a column.
        ReDim Preserve oParams(11)
        Try

            sbSQL.Append("UPDATE [CLIENTSTORE] SET ")
            sbSQL.Append("NAME = ")
            oParams(0) = Dac.Parameter("@NAME", ClientName)
            sbSQL.Append("@NAME,")
            sbSQL.Append("RegisteredNo = ")
            oParams(1) = Dac.Parameter("@RegisteredNo", RegisteredNumber)
            sbSQL.Append("@RegisteredNo,")
            sbSQL.Append("Type = ")
            oParams(2) = Dac.Parameter("@Type", ClientType)
            sbSQL.Append("@Type,")
            sbSQL.Append("ASSIGNEDTO = ")
            ' AssignedTo goes through its getter, so when a staff member was matched, that
            ' member's code is what gets stored.
            oParams(3) = Dac.Parameter("@ASSIGNEDTO", AssignedTo)
            sbSQL.Append("@ASSIGNEDTO,")
            sbSQL.Append("STATUS = ")
            oParams(4) = Dac.Parameter("@STATUS", Status)
            sbSQL.Append("@STATUS,")
            sbSQL.Append("CLIENTID = ")
            oParams(5) = Dac.Parameter("@ClientID", ClientID)
            sbSQL.Append("@ClientID, ")
            sbSQL.Append("UTYPE = ")
            oParams(6) = Dac.Parameter("@UTYPE", RecordType)
            sbSQL.Append("@UTYPE, ")
            sbSQL.Append("UTR = ")
            ' UTR is written here to ClientStore and again below to ClientCompanyFields.TaxRef, so
            ' both copies match after a save. setCompanyDetails(lRefno) reads the ClientStore copy
            ' first.
            oParams(7) = Dac.Parameter("@UTR", UTR)
            sbSQL.Append("@UTR, ")
            sbSQL.Append("TaxDistrict = ")
            oParams(8) = Dac.Parameter("@TAXDIST", TaxDistrict)
            sbSQL.Append("@TAXDIST, ")
            sbSQL.Append("PAYERef = ")
            oParams(9) = Dac.Parameter("@PAYERef", PAYEReference)
            sbSQL.Append("@PAYERef, ")
            sbSQL.Append("PAYEDistrict = ")
            oParams(10) = Dac.Parameter("@PAYEDist", PAYEDistrict)
            sbSQL.Append("@PAYEDist, ")
            sbSQL.Append("VATNo = ")
            oParams(11) = Dac.Parameter("@VATNo", VATNo)
            sbSQL.Append("@VATNo ")
            ' Refno is formatted into the text rather than passed as a parameter; as a Long it
            ' appears as a plain number.
            sbSQL.AppendFormat(" where Refno = {0}", Refno)


            lRetval = Dac.ExecNonQueryParamnoscalar(sbSQL.ToString, oParams)

            sbSQL = New System.Text.StringBuilder
            sbSQL.Append("UPDATE [CLIENTCOMPANYFIELDS] SET ")
            ' ReDim Preserve down to index 3 keeps slots 0 to 3, which are overwritten next, and
            ' drops slots 4 to 11, so no leftover ClientStore parameters go with the company
            ' update.
            ReDim Preserve oParams(3)
            sbSQL.Append("TaxRef = ")
            ' The company update matches on clientrefno. A client without a ClientCompanyFields
            ' row matches nothing here and leaves that table unchanged.
            oParams(0) = Dac.Parameter("@UTR", UTR)
            sbSQL.Append("@UTR,")

            sbSQL.Append("AccountsOfficeRef = ")
            oParams(1) = Dac.Parameter("@ACCOFFICEREF", AccountsOfficeReference)
            sbSQL.Append("@ACCOFFICEREF,")
            sbSQL.Append("PAYERef = ")
            oParams(2) = Dac.Parameter("@PAYEREF", PAYEReference)
            sbSQL.Append("@PAYEREF,")
            sbSQL.Append("PAYEDistrict = ")
            oParams(3) = Dac.Parameter("@PAYEDIST", PAYEDistrict)
            sbSQL.Append("@PAYEDIST")

            ' Each date that is set adds one SET clause and one slot at the next index. Example:
            ' with only YearEnd set, the array runs 0 to 4 and @YEAREND sits at index 4; with all
            ' three set, incorporation, cessation and year end take 4, 5 and 6. Unset dates are
            ' left out, so stored database values are not overwritten with the Date default.
            Dim iExistingParams As Integer = 3

            If Not isIncorporationDateNull Then
                iExistingParams = iExistingParams + 1
                ReDim Preserve oParams(iExistingParams)
                sbSQL.Append(", IncorporationDate = ")
                oParams(iExistingParams) = Dac.Parameter("@INCORPDATE", IncorporationDate)
                sbSQL.Append("@INCORPDATE")
            End If
            If Not isCessationDateNull Then
                iExistingParams = iExistingParams + 1
                ReDim Preserve oParams(iExistingParams)
                sbSQL.Append(", CessationDate = ")
                oParams(iExistingParams) = Dac.Parameter("@CESSDATE", CessationDate)
                sbSQL.Append("@CESSDATE")
            End If
            If Not isYearEndNull Then
                iExistingParams = iExistingParams + 1
                ReDim Preserve oParams(iExistingParams)
                sbSQL.Append(", YearEnd = ")
                oParams(iExistingParams) = Dac.Parameter("@YEAREND", YearEnd)
                sbSQL.Append("@YEAREND")
            End If

            sbSQL.AppendFormat(" where clientrefno = {0}", Refno)

            lRetval = Dac.ExecNonQueryParamnoscalar(sbSQL.ToString, oParams)


            sbSQL = New System.Text.StringBuilder
            sbSQL.Append("UPDATE [CONTACT] SET ")
            ' Grows the array to 36 slots, indexes 0 to 35. Every slot is reassigned below, so any
            ' date parameters from the company update are replaced. Each address takes twelve
            ' consecutive slots in the same field order: business 0 to 11, billing 12 to 23,
            ' registered office 24 to 35.
            ReDim Preserve oParams(35)
            sbSQL.Append("[1Address1] = ")
            ' BusinessAddress, BillingAddress and RegisteredOfficeAddress index fLstAddress, so
            ' all three addresses must be built before saving.
            oParams(0) = Dac.Parameter("@1ADD1", BusinessAddress.Premise)
            sbSQL.Append("@1ADD1,")
            sbSQL.Append("[1Address2] = ")
            oParams(1) = Dac.Parameter("@1ADD2", BusinessAddress.Street)
            sbSQL.Append("@1ADD2,")
            sbSQL.Append("[1Address3] = ")
            oParams(2) = Dac.Parameter("@1ADD3", BusinessAddress.Town)
            sbSQL.Append("@1ADD3,")
            sbSQL.Append("[1Address4] = ")
            oParams(3) = Dac.Parameter("@1ADD4", BusinessAddress.County)
            sbSQL.Append("@1ADD4,")
            sbSQL.Append("[1Postcode] = ")
            oParams(4) = Dac.Parameter("@1POST", BusinessAddress.Postcode)
            sbSQL.Append("@1POST,")
            sbSQL.Append("[1Telephone] = ")
            oParams(5) = Dac.Parameter("@1TEL", BusinessAddress.Telephone)
            sbSQL.Append("@1TEL,")

            sbSQL.Append("[1Fax] = ")
            oParams(6) = Dac.Parameter("@1FAX", BusinessAddress.Fax)
            sbSQL.Append("@1FAX,")


            sbSQL.Append("[1Email] = ")
            oParams(7) = Dac.Parameter("@1EMAIL", BusinessAddress.Email)
            sbSQL.Append("@1EMAIL, ")

            sbSQL.Append("[1Salutation] = ")
            oParams(8) = Dac.Parameter("@1SAL", BusinessAddress.Salutation)
            sbSQL.Append("@1SAL,")
            sbSQL.Append("[1Contact] = ")
            oParams(9) = Dac.Parameter("@1CON", BusinessAddress.Contact)
            sbSQL.Append("@1CON,")
            sbSQL.Append("[1Country] = ")
            oParams(10) = Dac.Parameter("@1CTRY", BusinessAddress.Country)
            sbSQL.Append("@1CTRY,")
            sbSQL.Append("[1Mobile] = ")
            oParams(11) = Dac.Parameter("@1MOB", BusinessAddress.Mobile)
            sbSQL.Append("@1MOB,")
            sbSQL.Append("[2Address1] = ")
            oParams(12) = Dac.Parameter("@2ADD1", BillingAddress.Premise)
            sbSQL.Append("@2ADD1,")
            sbSQL.Append("[2Address2] = ")
            oParams(13) = Dac.Parameter("@2ADD2", BillingAddress.Street)
            sbSQL.Append("@2ADD2,")
            sbSQL.Append("[2Address3] = ")
            oParams(14) = Dac.Parameter("@2ADD3", BillingAddress.Town)
            sbSQL.Append("@2ADD3,")
            sbSQL.Append("[2Address4] = ")
            oParams(15) = Dac.Parameter("@2ADD4", BillingAddress.County)
            sbSQL.Append("@2ADD4,")
            sbSQL.Append("[2Postcode] = ")
            oParams(16) = Dac.Parameter("@2POST", BillingAddress.Postcode)
            sbSQL.Append("@2POST,")
            sbSQL.Append("[2Telephone] = ")
            oParams(17) = Dac.Parameter("@2TEL", BillingAddress.Telephone)
            sbSQL.Append("@2TEL,")

            sbSQL.Append("[2Fax] = ")
            oParams(18) = Dac.Parameter("@2FAX", BillingAddress.Fax)
            sbSQL.Append("@2FAX,")


            sbSQL.Append("[2Email] = ")
            oParams(19) = Dac.Parameter("@2EMAIL", BillingAddress.Email)
            sbSQL.Append("@2EMAIL, ")

            sbSQL.Append("[2Salutation] = ")
            oParams(20) = Dac.Parameter("@2SAL", BillingAddress.Salutation)
            sbSQL.Append("@2SAL,")
            sbSQL.Append("[2Contact] = ")
            oParams(21) = Dac.Parameter("@2CON", BillingAddress.Contact)
            sbSQL.Append("@2CON,")
            sbSQL.Append("[2Country] = ")
            oParams(22) = Dac.Parameter("@2CTRY", BillingAddress.Country)
            sbSQL.Append("@2CTRY,")
            sbSQL.Append("[2Mobile] = ")
            oParams(23) = Dac.Parameter("@2MOB", BillingAddress.Mobile)
            sbSQL.Append("@2MOB,")
            sbSQL.Append("[3Address1] = ")
            oParams(24) = Dac.Parameter("@3ADD1", RegisteredOfficeAddress.Premise)
            sbSQL.Append("@3ADD1,")
            sbSQL.Append("[3Address2] = ")
            oParams(25) = Dac.Parameter("@3ADD2", RegisteredOfficeAddress.Street)
            sbSQL.Append("@3ADD2,")
            sbSQL.Append("[3Address3] = ")
            oParams(26) = Dac.Parameter("@3ADD3", RegisteredOfficeAddress.Town)
            sbSQL.Append("@3ADD3,")
            sbSQL.Append("[3Address4] = ")
            oParams(27) = Dac.Parameter("@3ADD4", RegisteredOfficeAddress.County)
            sbSQL.Append("@3ADD4,")
            sbSQL.Append("[3Postcode] = ")
            oParams(28) = Dac.Parameter("@3POST", RegisteredOfficeAddress.Postcode)
            sbSQL.Append("@3POST,")
            sbSQL.Append("[3Telephone] = ")
            oParams(29) = Dac.Parameter("@3TEL", RegisteredOfficeAddress.Telephone)
            sbSQL.Append("@3TEL,")

            sbSQL.Append("[3Fax] = ")
            oParams(30) = Dac.Parameter("@3FAX", RegisteredOfficeAddress.Fax)
            sbSQL.Append("@3FAX,")


            sbSQL.Append("[3Email] = ")
            oParams(31) = Dac.Parameter("@3EMAIL", RegisteredOfficeAddress.Email)
            sbSQL.Append("@3EMAIL, ")

            sbSQL.Append("[3Salutation] = ")
            oParams(32) = Dac.Parameter("@3SAL", RegisteredOfficeAddress.Salutation)
            sbSQL.Append("@3SAL,")
            sbSQL.Append("[3Contact] = ")
            oParams(33) = Dac.Parameter("@3CON", RegisteredOfficeAddress.Contact)

            sbSQL.Append("@3CON,")
            sbSQL.Append("[3Country] = ")
            oParams(34) = Dac.Parameter("@3CTRY", RegisteredOfficeAddress.Country)

            sbSQL.Append("@3CTRY,")
            sbSQL.Append("[3Mobile] = ")
            oParams(35) = Dac.Parameter("@3MOB", RegisteredOfficeAddress.Mobile)
            sbSQL.Append("@3MOB")

            ' Contact rows are keyed by clientno, unlike the refno and clientrefno columns used by
            ' the two earlier updates.
            sbSQL.AppendFormat(" where clientno = {0}", Refno)


            lRetval = Dac.ExecNonQueryParamnoscalar(sbSQL.ToString, oParams)

        Catch ex As Exception
            Throw ex
        End Try

        ' Only the Contact update's return value decides the result. The values returned by the
        ' first two updates are overwritten without being checked.
        Return lRetval <> 0
    End Function

    ''' <summary>
    ''' Checks a ten-digit reference. Digits two to ten are multiplied by the MOD10 weights and
    ''' summed; the remainder of that sum modulo 11 selects an expected first digit from MOD11, and
    ''' the result is True only when the actual first digit equals it. Example: for "1234567890",
    ''' digits 2,3,4,5,6,7,8,9,0 times 6,7,8,9,10,5,4,3,2 total 264, the remainder is 0, MOD11(0) is
    ''' 2, and the first digit is 1, so the result is False.
    ''' </summary>
    Public Function checkUTR(sUTR As String) As Boolean Implements IClient.checkUTR
        Dim p As Integer
        Dim iCode As Integer
        Dim fTotal As Double

        Dim MOD10() As Integer
        Dim MOD11() As Integer
        ' Len returns 0 for Nothing, so a Nothing or empty argument skips the block and returns
        ' the default False.
        p = Len(sUTR)
        'check the input is 10 digits
        If p > 0 And Len(sUTR) = 10 Then
            For p = 1 To Len(sUTR)
                iCode = Asc(Mid$(sUTR, p, 1))
                ' Character codes 48 to 57 are the digits 0 to 9. Exit Function leaves checkUTR at
                ' its default value, False, so a single letter or space rejects the whole
                ' reference.
                If iCode < 48 Or iCode > 57 Then Exit Function
            Next

            ' applies the weighting factors to the numbers 
            MOD10 = {6, 7, 8, 9, 10, 5, 4, 3, 2}

            ' create a list of weightings to apply to the MOD 11 checksum 
            MOD11 = {2, 1, 9, 8, 7, 6, 5, 4, 3, 2, 1}

            'apply the first MOD (Modulus Division) check 
            For p = 0 To 8

                Dim J As Single

                ' Mid returns a one-character string that converts implicitly to a number. p + 2
                ' starts at the second character because the first one is the check digit compared
                ' at the end.
                J = Mid(sUTR, p + 2, 1)
                J = J * MOD10(p)

                fTotal = fTotal + J

            Next p


            ' Step5. Divide the total by 11 
            ' Step 6. Subtract the result to get the modulus of the division 
            fTotal = fTotal - Int(fTotal / 11) * 11

            ' After the reduction, fTotal lies between 0 and 10, so it always indexes a valid
            ' entry of the eleven-entry MOD11 array; CInt turns the whole-number Double into that
            ' index.
            If CType(Mid(sUTR, 1, 1), Integer) = MOD11(CInt(fTotal)) Then checkUTR = True


        End If
    End Function

#End Region
    ''' <summary>
    ''' Any object implementing IClient with the same Refno counts as equal, whatever its type or
    ''' other fields. Nothing or a non-IClient object gives False. Two new clients that both still
    ''' have Refno 0 compare equal.
    ''' </summary>
    Public Overrides Function Equals(oClient As Object) As Boolean
        If TypeOf oClient Is IClient AndAlso Me.Refno = CType(oClient, IClient).Refno Then
            Equals = True
        End If

    End Function

End Class
