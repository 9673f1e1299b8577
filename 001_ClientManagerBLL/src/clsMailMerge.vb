' Fills a mail-merge document's numbered bookmarks with a client's details, its stored contact
' addresses, the practice's details and the current user's details. SetBookmarksClient first calls
' GetContactStoreAddresses, which copies the client's first contact row into the four Address
' fields and uses the client type to decide which stored slot feeds which field. It then sets
' bookmarks by name and position. For each address block it passes the block's first and last
' positions to SetAddressBookmarksSimple, which packs the non-empty lines upward and blanks the
' rest. Country codes become names through getCountryFromCode, one database lookup per address
' block that has a country.
Imports DocumentFormat.OpenXml
Imports DocumentFormat.OpenXml.Packaging
Imports DocumentFormat.OpenXml.Wordprocessing
Imports VB = Microsoft.VisualBasic
Imports ClientManager_DAL


 

Partial Public Class clsMailMerge

    ''' <summary>
    ''' GetContactStoreAddresses fills these four addresses and SetBookmarksClient reads them. They
    ''' live on the instance, so if a client has no contact row they keep whatever the previous call
    ''' on this object stored, or the values of a new Address.
    ''' </summary>
    Private busAdd As New Address
    Private bilAdd As New Address
    Private regAdd As New Address
    Private homeAdd As New Address


    Private bSimpField As Boolean
    Private bFieldCd As Boolean
    Private bNoOffs As Boolean
    Private bNoAppts As Boolean
    Private bNoResigs As Boolean
    Private bNoDivs As Boolean
    Private bNoShars As Boolean
    Private bNoTrans As Boolean
 
    Private lstParagraphsRemoved As New List(Of Paragraph) 'collection of paragraphs (tablerows) deleted from document because of empty fields

    'For use in inserting rows into tables
    Private lstShareAllotParasAdded As New List(Of Paragraph) 
    Private lstOfficerParasAdded As New List(Of Paragraph)
    Private lstApptParasAdded As New List(Of Paragraph)
    Private lstResignationsParasAdded As New List(Of Paragraph)
    Private lstShareTransParasAdded As New List(Of Paragraph)
    Private lstDivsParasAdded As New List(Of Paragraph)

    Private fParagraphType As String = "" 'store paragraph type to use when getting new paragraphs to make sure the correct one is used every time

    Private bShareAllotmentParagraphUsed As Boolean 'indicates whether or not to use shareallotment row to insert share allotment rows
    Private bShareTransferParagraphUsed As Boolean 'indicates whether or not to use share transfer table row to insert rows

    Private apptDateCtr As Integer
    Private apptNameCtr As Integer
    Private apptRoleCtr As Integer
    Private resDateCtr As Integer
    Private resNameCtr As Integer
    Private resRoleCtr As Integer
    Private divPaidCtr As Integer
    Private divCurCtr As Integer
    Private divValCtr As Integer
    Private divAmtCtr As Integer
    Private divHoldCtr As Integer
    Private divSharCtr As Integer
    Private divSharDescCtr As Integer
    Private divRateShareCtr As Integer
    Private divDescCtr As Integer
    Private offNameCtr As Integer
    Private offRoleCtr As Integer
    Private shrDateCtr As Integer
    Private shrNameCtr As Integer
    Private shrNoCtr As Integer
    Private shrPayableCtr As Integer
    Private shrTypeCtr As Integer
    Private shrDescCtr As Integer
    Private shrCurCtr As Integer
    Private shrTotPayableCtr As Integer
    Private shrPaidCtr As Integer
    Private shrNomCtr As Integer
    Private shrTranDateCtr As Integer
    Private shrTranTypCtr As Integer
    Private shrTranDescCtr As Integer
    Private shrTranNumCtr As Integer
    Private shrTranNomValCtr As Integer
    Private shrTranPayableCtr As Integer
    Private shrTranTotPayableCtr As Integer
    Private shrTranTotPaidCtr As Integer
    Private shrTranCurCtr As Integer
    Private shrTranFromCtr As Integer
    Private shrTranToCtr As Integer


    ''' <summary>
    ''' Set bookmarks to be replaced with text on html page with mark.
    ''' </summary>
    Public Sub SetBookmarksClient(ByVal oClient As clsClient, ByVal oDoc As MailMergeDocument)
        ' This call must come first, because it is the only place the four address fields below
        ' are refreshed.
        GetContactStoreAddresses(oClient)

        ' Each bookmark is paired with a fixed position, and this method uses positions 0 to 89
        ' without gaps. A new bookmark needs an unused position, and each address block relies on
        ' its five positions being consecutive.
        oDoc.SetBookMark("ClientID", oClient.ClientID, 0)

        oDoc.SetBookMark("BusinessName", oClient.ClientName, 1)
        ' The four address lines and the postcode are first set by name with empty values at
        ' positions 2 to 6. SetAddressBookmarksSimple then writes values into those same positions
        ' by position alone, so a missing line moves to the end of the block instead of leaving a
        ' gap.
        oDoc.SetBookMark("BusinessAddress1", "", 2)
        oDoc.SetBookMark("BusinessAddress2", "", 3)
        oDoc.SetBookMark("BusinessAddress3", "", 4)
        oDoc.SetBookMark("BusinessAddress4", "", 5)
        oDoc.SetBookMark("BusinessPostcode", "", 6)

        ' Example: a premise, no street, a town, no county, a postcode and a country code give the
        ' premise at 2, the town at 3, the country name at 4, the postcode at 5 and an empty value
        ' at 6.
        SetAddressBookmarksSimple(busAdd, 2, 6, oDoc)
        ' Contact, salutation and the contact numbers are written straight from the Address
        ' fields, outside the packing, so an empty value stays at its own position.
        oDoc.SetBookMark("BusinessContact", busAdd.Contact, 7)
        oDoc.SetBookMark("BusinessSalutation", busAdd.Salutation, 8)
        oDoc.SetBookMark("BusinessPhone", busAdd.Telephone, 9)
        oDoc.SetBookMark("BusinessFax", busAdd.Fax, 10)
        oDoc.SetBookMark("BusinessEmail", busAdd.Email, 11)
        oDoc.SetBookMark("BusinessMobile", busAdd.Mobile, 12)

        oDoc.SetBookMark("BillingAddress1", "", 13)

        oDoc.SetBookMark("BillingAddress2", "", 14)
        oDoc.SetBookMark("BillingAddress3", "", 15)
        oDoc.SetBookMark("BillingAddress4", "", 16)

        oDoc.SetBookMark("BillingPostCode", "", 17)

        ' The billing block is packed the same way into positions 13 to 17.
        SetAddressBookmarksSimple(bilAdd, 13, 17, oDoc)

        oDoc.SetBookMark("BillingContact", bilAdd.Contact, 18)
        oDoc.SetBookMark("BillingSalutation", bilAdd.Salutation, 19)
        oDoc.SetBookMark("BillingPhone", bilAdd.Telephone, 20)
        oDoc.SetBookMark("BillingFax", bilAdd.Fax, 21)
        oDoc.SetBookMark("BillingEmail", bilAdd.Email, 22)
        oDoc.SetBookMark("BillingMobile", bilAdd.Mobile, 23)

        oDoc.SetBookMark("RegisteredAddress1", "", 24)
        oDoc.SetBookMark("RegisteredAddress2", "", 25)
        oDoc.SetBookMark("RegisteredAddress3", "", 26)
        oDoc.SetBookMark("RegisteredAddress4", "", 27)

        oDoc.SetBookMark("RegisteredPostcode", "", 28)

        ' For a trust, regAdd has been cleared, so this block receives five empty values.
        SetAddressBookmarksSimple(regAdd, 24, 28, oDoc)

        oDoc.SetBookMark("RegisteredContact", regAdd.Contact, 29)
        oDoc.SetBookMark("RegisteredSalutation", regAdd.Salutation, 30)
        oDoc.SetBookMark("RegisteredPhone", regAdd.Telephone, 31)
        oDoc.SetBookMark("RegisteredFax", regAdd.Fax, 32)
        oDoc.SetBookMark("RegisteredEmail", regAdd.Email, 33)
        oDoc.SetBookMark("RegisteredMobile", regAdd.Mobile, 34)

        oDoc.SetBookMark("HomeAddress1", "", 35)
        oDoc.SetBookMark("HomeAddress2", "", 36)
        oDoc.SetBookMark("HomeAddress3", "", 37)
        oDoc.SetBookMark("HomeAddress4", "", 38)
        oDoc.SetBookMark("HomePostCode", "", 39)

        ' For company-type clients other than a trust, homeAdd has been cleared, so these five
        ' positions all end up empty.
        SetAddressBookmarksSimple(homeAdd, 35, 39, oDoc)

        oDoc.SetBookMark("HomeContact", homeAdd.Contact, 40)
        oDoc.SetBookMark("HomeSalutation", homeAdd.Salutation, 41)
        oDoc.SetBookMark("HomePhone", homeAdd.Telephone, 42)
        oDoc.SetBookMark("HomeFax", homeAdd.Fax, 43)
        oDoc.SetBookMark("HomeEmail", homeAdd.Email, 44)
        oDoc.SetBookMark("HomeMobile", homeAdd.Mobile, 45)

        ' BusinessName is set a second time here, at position 46, with the same client name as at
        ' position 1.
        oDoc.SetBookMark("BusinessName", oClient.ClientName, 46)

        ' Each nullable date is tested before CStr, so a missing date becomes an empty bookmark. A
        ' present date is turned into text by CStr under the current culture's rules.
        If Not oClient.isStartedTradingNull Then
            oDoc.SetBookMark("StartedTrading", CStr(oClient.StartedTrading), 47)
        Else
            oDoc.SetBookMark("StartedTrading", "", 47)
        End If
        If Not oClient.isCessationDateNull Then
            oDoc.SetBookMark("CessationDate", CStr(oClient.CessationDate), 48)
        Else
            oDoc.SetBookMark("CessationDate", "", 48)
        End If

        oDoc.SetBookMark("AccountsOfficeReference", oClient.AccountsOfficeReference, 49)
        ' This method sets YearEnd2 to an empty string; the parsed year end goes to YearEnd at
        ' position 89 instead.
        oDoc.SetBookMark("YearEnd2", "", 50)
        oDoc.SetBookMark("AuthenticationCode", oClient.AuthenticationCode, 51)
        oDoc.SetBookMark("regNumber", oClient.RegisteredNumber, 52)
        oDoc.SetBookMark("FirstName", oClient.Forename, 53)
        oDoc.SetBookMark("Surname", oClient.Surname, 54) 
        oDoc.SetBookMark("FirstInitials", oClient.Initials, 55)
        oDoc.SetBookMark("Title", oClient.Title, 56)
        oDoc.SetBookMark("Gender", oClient.Gender, 57)
        If Not oClient.isDateOfBirthNull Then
            oDoc.SetBookMark("DateOfBirth", CStr(oClient.DateOfBirth), 58)
        Else
            oDoc.SetBookMark("DateOfBirth", "", 58)
        End If
        If Not oClient.isDeceasedDateNull Then
            oDoc.SetBookMark("DeceasedDate", CStr(oClient.DeceasedDate), 59)
        Else
            oDoc.SetBookMark("DeceasedDate", "", 59)
        End If
        oDoc.SetBookMark("NINO", oClient.NINO, 60)
        oDoc.SetBookMark("EmployerRef", oClient.EmployerRef, 61)
        oDoc.SetBookMark("UTR", oClient.UTR, 62)
        oDoc.SetBookMark("TaxDistrict", oClient.TaxDistrict, 63)
        oDoc.SetBookMark("PAYEReference", oClient.PAYEReference, 64)
        oDoc.SetBookMark("PAYEDistrict", oClient.PAYEDistrict, 65)
        oDoc.SetBookMark("VATNumber", oClient.VATNo, 66)
        ' All three date bookmarks are built from Now. The short and long forms follow the current
        ' culture, while the medium form is a two-digit day, an abbreviated month name and a
        ' four-digit year.
        oDoc.SetBookMark("DateShort", Now.ToShortDateString, 67)
        oDoc.SetBookMark("DateMedium", Now.ToString("dd MMM yyyy"), 68)
        oDoc.SetBookMark("DateLong", Now.ToLongDateString, 69)
        '-----------------------------------------------------------------
        ' Practice-level fields
        '-----------------------------------------------------------------
        oDoc.SetBookMark("AgencyName", System_InfoBLL.AgencyName, 70)
        ' The agency address comes from System_InfoBLL rather than from the contact row. It uses
        ' the same five-position packing, at positions 71 to 75.
        oDoc.SetBookMark("AgencyAddress1", "", 71)
        oDoc.SetBookMark("AgencyAddress2", "", 72)
        oDoc.SetBookMark("AgencyAddress3", "", 73)
        oDoc.SetBookMark("AgencyAddress4", "", 74)
        oDoc.SetBookMark("AgencyPostCode", "", 75)


        SetAddressBookmarksSimple(System_InfoBLL.AgencyAddress, 71, 75, oDoc)

        oDoc.SetBookMark("AgencyPhone", System_InfoBLL.AgencyAddress.Telephone, 76)
        oDoc.SetBookMark("AgencyFax", System_InfoBLL.AgencyAddress.Fax, 77)
        oDoc.SetBookMark("AgencyEmail", System_InfoBLL.AgencyAddress.Email, 78)
        oDoc.SetBookMark("AgencySignature1", System_InfoBLL.AgencySignature1, 79)
        oDoc.SetBookMark("AgencySignature2", System_InfoBLL.AgencySignature2, 80)
        oDoc.SetBookMark("AgencySignature3", System_InfoBLL.AgencySignature3, 81)
        oDoc.SetBookMark("AgencySignature4", System_InfoBLL.AgencySignature4, 82)
        oDoc.SetBookMark("AgencySignature5", System_InfoBLL.AgencySignature5, 83)
        '------------------------------------------------------------
        ' User details
        '------------------------------------------------------------
        oDoc.SetBookMark("userName", ClsUser.sUserName, 84)
        oDoc.SetBookMark("UserCode", ClsUser.sUserCode, 85)
        oDoc.SetBookMark("UserSignature", ClsUser.Signature, 86)
        oDoc.SetBookMark("UserJobTitle", ClsUser.JobTitle, 87)

        ' This method always writes venueMeeting as empty.
        oDoc.SetBookMark("venueMeeting", "", 88)

        Dim dtYearEnd As Date

        ' YearEnd is converted to text and parsed again. If parsing succeeds, only the day and
        ' month are kept, each as two digits separated by a slash, and the year is dropped.
        ' Otherwise the bookmark is empty.
        If Date.TryParse(CStr(oClient.YearEnd), dtYearEnd) Then
            oDoc.SetBookMark("YearEnd", dtYearEnd.ToString("dd/MM"), 89)
        Else
            oDoc.SetBookMark("YearEnd", "", 89)
        End If

    End Sub



    ''' <summary>
    ''' Returns the country name stored for a code in the countrycodes table. It returns an empty
    ''' string when the code is empty, when no row matches, or when the query fails.
    ''' </summary>
    Private Function getCountryFromCode(ByVal aCode As String) As String
        Dim sCountry As String = ""
        Dim sSQL As String

        ' An empty code skips the database entirely and returns the initial empty string.
        If aCode <> "" Then
            ' Single quotes in the code are doubled so that the value stays inside the SQL string
            ' literal.
            sSQL = "SELECT country FROM countrycodes WHERE code = '" & aCode.Replace("'", "''") & "' "

            Try
                Using reader As IDataReader = DAC_DAL.Dac.ExecReader(sSQL)

                ' If several rows match, the loop keeps the last one read.
                While reader.Read
                    sCountry = CStr(reader("country"))
                End While
                End Using
            Catch ex As Exception
                ' A failure is shown in a message box and not rethrown. The caller then receives
                ' the empty string, or whatever name was read before the failure.
                MsgBox(ex.Message)
            End Try
        End If

        Return sCountry
    End Function

    ''' <summary>
    ''' Reads the client's contacts by Refno and copies the first row's three stored address slots
    ''' (item1, item2, item3) into the Address fields. The client type decides which slot goes to
    ''' which field, and the field that gets no slot is emptied.
    ''' </summary>
    Private Sub GetContactStoreAddresses(ByVal oComp As clsClient)
        Dim oBll As New ContactBLL
        Dim dtContacts As ds_ClientManager.ContactDataTable = oBll.GetBy_ClientNo(CInt(oComp.Refno))
        Dim drContacts As ds_ClientManager.ContactRow 
        ' The type is lowered so the comparisons below ignore case. A ClientType of Nothing would
        ' raise an exception at this point.
        Dim sType As String = oComp.ClientType.ToLower

        ' If there is no contact row, nothing below runs and all four Address fields keep their
        ' earlier values.
        If dtContacts IsNot Nothing AndAlso dtContacts.Rows.Count > 0 Then
            ' Only the first row is used; any further contact rows are ignored.
            drContacts = CType(dtContacts.Rows(0), ds_ClientManager.ContactRow)

            ' For these organisation types, item1 is the business address and item2 the billing
            ' address. Item3 then goes to home for a trust and to registered for the other types.
            If sType = "company limited by shares" OrElse sType = "company limited by guarantee" _
            OrElse sType = "partnership" OrElse sType = "llp" OrElse sType = "trust" Then


                With busAdd
                    ' Each null column becomes String.Empty, so SetAddressBookmarksSimple treats
                    ' it as a missing line and gives it no position.
                    If drContacts.Isitem1Address1Null Then .Premise = String.Empty Else .Premise = drContacts.item1Address1
                    If drContacts.Isitem1Address2Null Then .Street = String.Empty Else .Street = drContacts.item1Address2
                    If drContacts.Isitem1Address3Null Then .Town = String.Empty Else .Town = drContacts.item1Address3
                    If drContacts.Isitem1Address4Null Then .County = String.Empty Else .County = drContacts.item1Address4
                    If drContacts.Isitem1PostcodeNull Then .Postcode = String.Empty Else .Postcode = drContacts.item1Postcode
                    If drContacts.Is_1CountryNull Then .Country = String.Empty Else .Country = drContacts._1Country
                    If drContacts.Isitem1TelephoneNull Then .Telephone = String.Empty Else .Telephone = drContacts.item1Telephone
                    If drContacts.Isitem1MobileNull Then .Mobile = String.Empty Else .Mobile = drContacts.item1Mobile
                    If drContacts.Isitem1FaxNull Then .Fax = String.Empty Else .Fax = drContacts.item1Fax
                    If drContacts.Isitem1SalutationNull Then .Salutation = String.Empty Else .Salutation = drContacts.item1Salutation
                    If drContacts.IsItem1ContactNull Then .Contact = String.Empty Else .Contact = drContacts.Item1Contact
                    If drContacts.Isitem1EmailNull Then .Email = String.Empty Else .Email = drContacts.item1Email
                End With

                With bilAdd
                    If drContacts.Isitem2Address1Null Then .Premise = String.Empty Else .Premise = drContacts.item2Address1
                    If drContacts.Isitem2Address2Null Then .Street = String.Empty Else .Street = drContacts.item2Address2
                    If drContacts.Isitem2Address3Null Then .Town = String.Empty Else .Town = drContacts.item2Address3
                    If drContacts.Isitem2Address4Null Then .County = String.Empty Else .County = drContacts.item2Address4
                    If drContacts.Isitem2PostcodeNull Then .Postcode = String.Empty Else .Postcode = drContacts.item2Postcode
                    If drContacts.Is_2CountryNull Then .Country = String.Empty Else .Country = drContacts._2Country
                    If drContacts.Isitem2TelephoneNull Then .Telephone = String.Empty Else .Telephone = drContacts.item2Telephone
                    If drContacts.Isitem2MobileNull Then .Mobile = String.Empty Else .Mobile = drContacts.item2Mobile
                    If drContacts.Isitem2FaxNull Then .Fax = String.Empty Else .Fax = drContacts.item2Fax
                    If drContacts.Isitem2SalutationNull Then .Salutation = String.Empty Else .Salutation = drContacts.item2Salutation
                    If drContacts.Isitem2ContactNull Then .Contact = String.Empty Else .Contact = drContacts.item2Contact
                    If drContacts.Isitem2EmailNull Then .Email = String.Empty Else .Email = drContacts.item2Email
                End With

                ' For a trust the third slot is the home address. The registered address is
                ' emptied explicitly, because otherwise it would keep values from an earlier call.
                If sType = "trust" Then
                    With homeAdd
                        If drContacts.Isitem3Address1Null Then .Premise = String.Empty Else .Premise = drContacts.item3Address1
                        If drContacts.Isitem3Address2Null Then .Street = String.Empty Else .Street = drContacts.item3Address2
                        If drContacts.Isitem3Address3Null Then .Town = String.Empty Else .Town = drContacts.item3Address3
                        If drContacts.Isitem3Address4Null Then .County = String.Empty Else .County = drContacts.item3Address4
                        If drContacts.Isitem3PostcodeNull Then .Postcode = String.Empty Else .Postcode = drContacts.item3Postcode
                        If drContacts.Is_3CountryNull Then .Country = String.Empty Else .Country = drContacts._3Country
                        If drContacts.Isitem3TelephoneNull Then .Telephone = String.Empty Else .Telephone = drContacts.item3Telephone
                        If drContacts.Isitem3MobileNull Then .Mobile = String.Empty Else .Mobile = drContacts.item3Mobile
                        If drContacts.Isitem3FaxNull Then .Fax = String.Empty Else .Fax = drContacts.item3Fax
                        If drContacts.Isitem3SalutationNull Then .Salutation = String.Empty Else .Salutation = drContacts.item3Salutation
                        If drContacts.Isitem3ContactNull Then .Contact = String.Empty Else .Contact = drContacts.item3Contact
                        If drContacts.Isitem3EmailNull Then .Email = String.Empty Else .Email = drContacts.item3Email
                    End With

                    With regAdd
                        .Premise = String.Empty
                        .Street = String.Empty
                        .Town = String.Empty
                        .County = String.Empty
                        .Postcode = String.Empty
                        .Country = String.Empty
                        .Telephone = String.Empty
                        .Mobile = String.Empty
                        .Fax = String.Empty
                        .Salutation = String.Empty
                        .Contact = String.Empty
                        .Email = String.Empty
                    End With

                Else

                    ' For the other organisation types the third slot is the registered address,
                    ' and home is emptied for the same reason.
                    With regAdd
                        If drContacts.Isitem3Address1Null Then .Premise = String.Empty Else .Premise = drContacts.item3Address1
                        If drContacts.Isitem3Address2Null Then .Street = String.Empty Else .Street = drContacts.item3Address2
                        If drContacts.Isitem3Address3Null Then .Town = String.Empty Else .Town = drContacts.item3Address3
                        If drContacts.Isitem3Address4Null Then .County = String.Empty Else .County = drContacts.item3Address4
                        If drContacts.Isitem3PostcodeNull Then .Postcode = String.Empty Else .Postcode = drContacts.item3Postcode
                        If drContacts.Is_3CountryNull Then .Country = String.Empty Else .Country = drContacts._3Country
                        If drContacts.Isitem3TelephoneNull Then .Telephone = String.Empty Else .Telephone = drContacts.item3Telephone
                        If drContacts.Isitem3MobileNull Then .Mobile = String.Empty Else .Mobile = drContacts.item3Mobile
                        If drContacts.Isitem3FaxNull Then .Fax = String.Empty Else .Fax = drContacts.item3Fax
                        If drContacts.Isitem3SalutationNull Then .Salutation = String.Empty Else .Salutation = drContacts.item3Salutation
                        If drContacts.Isitem3ContactNull Then .Contact = String.Empty Else .Contact = drContacts.item3Contact
                        If drContacts.Isitem3EmailNull Then .Email = String.Empty Else .Email = drContacts.item3Email
                    End With
                    With homeAdd
                        .Premise = String.Empty
                        .Street = String.Empty
                        .Town = String.Empty
                        .County = String.Empty
                        .Postcode = String.Empty
                        .Country = String.Empty
                        .Telephone = String.Empty
                        .Mobile = String.Empty
                        .Fax = String.Empty
                        .Salutation = String.Empty
                        .Contact = String.Empty
                        .Email = String.Empty
                    End With
                End If
            Else
                'individual type - home address is first, then company, then general mailing address
                'So Home address = item1, busAdd = item2, bilAdd = item3
                With homeAdd
                    If drContacts.Isitem1Address1Null Then .Premise = String.Empty Else .Premise = drContacts.item1Address1
                    If drContacts.Isitem1Address2Null Then .Street = String.Empty Else .Street = drContacts.item1Address2
                    If drContacts.Isitem1Address3Null Then .Town = String.Empty Else .Town = drContacts.item1Address3
                    If drContacts.Isitem1Address4Null Then .County = String.Empty Else .County = drContacts.item1Address4
                    If drContacts.Isitem1PostcodeNull Then .Postcode = String.Empty Else .Postcode = drContacts.item1Postcode
                    If drContacts.Is_1CountryNull Then .Country = String.Empty Else .Country = drContacts._1Country
                    If drContacts.Isitem1TelephoneNull Then .Telephone = String.Empty Else .Telephone = drContacts.item1Telephone
                    If drContacts.Isitem1MobileNull Then .Mobile = String.Empty Else .Mobile = drContacts.item1Mobile
                    If drContacts.Isitem1FaxNull Then .Fax = String.Empty Else .Fax = drContacts.item1Fax
                    If drContacts.Isitem1SalutationNull Then .Salutation = String.Empty Else .Salutation = drContacts.item1Salutation
                    If drContacts.IsItem1ContactNull Then .Contact = String.Empty Else .Contact = drContacts.Item1Contact
                    If drContacts.Isitem1EmailNull Then .Email = String.Empty Else .Email = drContacts.item1Email
                End With

                With busAdd
                    If drContacts.Isitem2Address1Null Then .Premise = String.Empty Else .Premise = drContacts.item2Address1
                    If drContacts.Isitem2Address2Null Then .Street = String.Empty Else .Street = drContacts.item2Address2
                    If drContacts.Isitem2Address3Null Then .Town = String.Empty Else .Town = drContacts.item2Address3
                    If drContacts.Isitem2Address4Null Then .County = String.Empty Else .County = drContacts.item2Address4
                    If drContacts.Isitem2PostcodeNull Then .Postcode = String.Empty Else .Postcode = drContacts.item2Postcode
                    If drContacts.Is_2CountryNull Then .Country = String.Empty Else .Country = drContacts._2Country
                    If drContacts.Isitem2TelephoneNull Then .Telephone = String.Empty Else .Telephone = drContacts.item2Telephone
                    If drContacts.Isitem2MobileNull Then .Mobile = String.Empty Else .Mobile = drContacts.item2Mobile
                    If drContacts.Isitem2FaxNull Then .Fax = String.Empty Else .Fax = drContacts.item2Fax
                    If drContacts.Isitem2SalutationNull Then .Salutation = String.Empty Else .Salutation = drContacts.item2Salutation
                    If drContacts.Isitem2ContactNull Then .Contact = String.Empty Else .Contact = drContacts.item2Contact
                    If drContacts.Isitem2EmailNull Then .Email = String.Empty Else .Email = drContacts.item2Email
                End With

                With bilAdd
                    If drContacts.Isitem3Address1Null Then .Premise = String.Empty Else .Premise = drContacts.item3Address1
                    If drContacts.Isitem3Address2Null Then .Street = String.Empty Else .Street = drContacts.item3Address2
                    If drContacts.Isitem3Address3Null Then .Town = String.Empty Else .Town = drContacts.item3Address3
                    If drContacts.Isitem3Address4Null Then .County = String.Empty Else .County = drContacts.item3Address4
                    If drContacts.Isitem3PostcodeNull Then .Postcode = String.Empty Else .Postcode = drContacts.item3Postcode
                    If drContacts.Is_3CountryNull Then .Country = String.Empty Else .Country = drContacts._3Country
                    If drContacts.Isitem3TelephoneNull Then .Telephone = String.Empty Else .Telephone = drContacts.item3Telephone
                    If drContacts.Isitem3MobileNull Then .Mobile = String.Empty Else .Mobile = drContacts.item3Mobile
                    If drContacts.Isitem3FaxNull Then .Fax = String.Empty Else .Fax = drContacts.item3Fax
                    If drContacts.Isitem3SalutationNull Then .Salutation = String.Empty Else .Salutation = drContacts.item3Salutation
                    If drContacts.Isitem3ContactNull Then .Contact = String.Empty Else .Contact = drContacts.item3Contact
                    If drContacts.Isitem3EmailNull Then .Email = String.Empty Else .Email = drContacts.item3Email
                End With

                ' Individuals have no registered address here, so it is emptied to stop an earlier
                ' client's values reaching the document.
                With regAdd
                    .Premise = String.Empty
                    .Street = String.Empty
                    .Town = String.Empty
                    .County = String.Empty
                    .Postcode = String.Empty
                    .Country = String.Empty
                    .Telephone = String.Empty
                    .Mobile = String.Empty
                    .Fax = String.Empty
                    .Salutation = String.Empty
                    .Contact = String.Empty
                    .Email = String.Empty
                End With
            End If
        End If

        dtContacts = Nothing
        drContacts = Nothing
    End Sub

    ''' <summary>
    ''' Writes an address into the consecutive positions iCount to imax. It fills them from the top
    ''' with premise, street, town and county (each only if non-empty), then an optional country
    ''' name, then the postcode, and finally writes empty values into every position left over.
    ''' iCount is passed ByVal, so the caller's start position is unchanged.
    ''' </summary>
    Private Sub SetAddressBookmarksSimple(ByVal oAddress As Address, ByVal iCount As Integer, ByVal imax As Integer, ByVal oDoc As MailMergeDocument)
        Dim i As Integer

        ' Each present line takes the next position and advances iCount. An empty line takes no
        ' position, which closes the gaps between lines.
        If Not String.IsNullOrEmpty(oAddress.Premise) Then
            oDoc.SetBookMarkValueOnly(oAddress.Premise, iCount)
            iCount += 1
        End If

        If Not String.IsNullOrEmpty(oAddress.Street) Then
            oDoc.SetBookMarkValueOnly(oAddress.Street, iCount)
            iCount += 1
        End If

        If Not String.IsNullOrEmpty(oAddress.Town) Then
            oDoc.SetBookMarkValueOnly(oAddress.Town, iCount)
            iCount += 1
        End If

        If Not String.IsNullOrEmpty(oAddress.County) Then
            oDoc.SetBookMarkValueOnly(oAddress.County, iCount)
            iCount += 1
        End If

        ' The country line is added only when there is no postcode or a free position remains
        ' before the last one. With all four lines and a postcode, iCount equals imax here, so the
        ' country is dropped and the postcode takes the last position; in a five-position block
        ' this keeps every write at or below imax.
        If String.IsNullOrEmpty(oAddress.Postcode) Or iCount < imax Then
            If Not String.IsNullOrEmpty(oAddress.Country) Then
                ' The code UNDEF is skipped. A code with no match in countrycodes still takes a
                ' position, filled with the empty string the lookup returns.
                If oAddress.Country <> "UNDEF" Then
                    oDoc.SetBookMarkValueOnly(getCountryFromCode(oAddress.Country), iCount)
                    iCount += 1
                End If
            End If
        End If

        ' The postcode is placed after the country line, so when both are written the postcode
        ' comes last.
        If Not String.IsNullOrEmpty(oAddress.Postcode) Then
            oDoc.SetBookMarkValueOnly(oAddress.Postcode, iCount)
            iCount += 1
        End If

        ' Positions from iCount through imax receive empty values, replacing the empty defaults
        ' set by name earlier. When every position is used, iCount is imax + 1 and the loop does
        ' not run.
        For i = iCount To imax
            oDoc.SetBookMarkValueOnly("", i)
        Next
    End Sub

   
End Class
