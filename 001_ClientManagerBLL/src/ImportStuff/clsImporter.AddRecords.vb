' Turns one parsed import row (a string array) into client-store and contact records. MapArray
' links each input column index to a numbered field slot: MapValue finds the column for a slot,
' and the fields read below are guarded by isMapValue. DoesClientExist builds a filter from the
' identifier slots and, on a match, loads fClientTable and fContactTable and sets
' PMLatestClientRefno. AddClientstoreRecord fills a new row from fClientTable and inserts it,
' leaving the resolved client type in fTypeString. AddContactRecord then uses fTypeString to place
' the secondary address fields, and it reads the client refno from the last element of the row.
Imports ClientManager_BLL.ImportStuff.DuplicateManagement
Imports System.Linq
Imports ClientManager_DAL
Imports System.Data.SqlClient
Imports System.IO
Imports System.Text
Imports ClientManager_DAL.ds_ClientManager
Imports System.Windows.Forms

Namespace ImportStuff
Partial Public Class clsImporter

#Region "variables"

#End Region
#Region "CheckExisting Client Record"
    ''' <summary>
    ''' Returns True when a stored client matches every mapped identifier in the row: NINO (slot
    ''' 47), UTR (36), registered number (38) and client ID (0), joined with AND. When no identifier
    ''' gives a condition, no query runs and the result is False. A match also replaces the shared
    ''' fClientTable and fContactTable, which the Add methods later use for NewRow.
    ''' </summary>
    Private Function DoesClientExist(ByVal custArray As String()) As Boolean
        Dim blnClientExists As Boolean = False
        Dim sFilterString As String
        Dim sNinoChk As String = ""
        Dim sUTRChk As String = ""
        Dim sRegNo As String = ""
        Dim sClientID As String = ""
        Dim sb As New Text.StringBuilder


        ' NINO, UTR and registered number are skipped only when the array element is Nothing, so
        ' an empty string still adds a condition such as NINO = '' and narrows the match.
        If isMapValue(47, MapArray, 1) Then   'Nino value check
            If Not custArray(MapValue(47, MapArray, 1)) Is Nothing Then
                ' Spaces are removed first, as AddClientstoreRecord stores the NI number without them.
                Dim sNinOspace As String = removeSpaceFromText(custArray(MapValue(47, MapArray, 1)))
                ' Single quotes are doubled so that the value stays inside the SQL string literal;
                ' a value O'Neil becomes NINO = 'O''Neil'.
                sNinoChk = " NINO = '" & Replace(sNinOspace, "'", "''") & "'"
                sb.Append(sNinoChk)
            End If


        End If

        If isMapValue(36, MapArray, 1) Then   'utr value check
            If Not custArray(MapValue(36, MapArray, 1)) Is Nothing Then
                ' The UTR is stored without spaces too.
                Dim strutr As String = removeSpaceFromText(custArray(MapValue(36, MapArray, 1)))
                ' With NINO and UTR both mapped, the filter reads " NINO = 'x' AND  UTR = 'y'";
                ' the extra spaces come from the leading space in each condition.
                sUTRChk = " UTR = '" & Replace(strutr, "'", "''") & "'"
                If sb.Length > 0 Then
                    sb.Append(" AND " & sUTRChk)
                Else
                    sb.Append(sUTRChk)
                End If
            End If
        End If

        ' Unlike AddClientstoreRecord, which adds fArrayOffsetNumber for slot 38, this check reads
        ' the mapped column directly and does not strip spaces.
        If isMapValue(38, MapArray, 1) Then   'RegNo
            If Not custArray(MapValue(38, MapArray, 1)) Is Nothing Then
                Dim str As String = custArray(MapValue(38, MapArray, 1))
                ' The registered number is compared as given, without removeSpaceFromText.
                sRegNo = " RegisteredNo = '" & Replace(str, "'", "''") & "'"
                If sb.Length > 0 Then
                    sb.Append(" AND " & sRegNo)
                Else
                    sb.Append(sRegNo)
                End If
            End If
        End If


        ' Unlike the other identifiers, a client ID that is blank after trimming adds no
        ' condition.
        If isMapValue(0, MapArray, 1) Then  'ClientID
            If Not custArray(MapValue(0, MapArray, 1)) Is Nothing Then
                Dim str As String = custArray(MapValue(0, MapArray, 1))
                If str.Trim.Length > 0 Then
                    sClientID = " CLIENTID = '" & Replace(str, "'", "''") & "'"
                    If sb.Length > 0 Then
                        sb.Append(" AND " & sClientID)
                    Else
                        sb.Append(sClientID)
                    End If
                End If
            End If
        End If

        ' An empty builder means no identifier slot was mapped or filled, so the lookup is skipped
        ' and False is returned.
        If sb.Length > 0 Then   'there is something to do a search on
            sFilterString = sb.ToString
            Try

                ' The query result replaces fClientTable even when it is empty. Later NewRow calls
                ' take their schema from this table, so fClientTable must be assigned before
                ' AddClientstoreRecord runs.
                fClientTable = oCS_BLL.GetBy_FilterString(sFilterString)
                If Not fClientTable Is Nothing Then
                    If fClientTable.Rows.Count > 0 Then
                        ' When several clients match, the first returned row supplies the refno.
                        Me.PMLatestClientRefno = fClientTable(0).Refno
                        blnClientExists = True
                        ' The contacts of the matched client are loaded into fContactTable, the
                        ' table that AddContactRecord uses for NewRow.
                        fContactTable = oCN_BLL.GetBy_ClientNo(Me.PMLatestClientRefno)

                    End If
                End If

            Catch ex As Exception
                Throw ex
            End Try

        End If
        Return blnClientExists

    End Function

#End Region
#Region "MapValue"
    ''' <summary>
    ''' Scans cArray from index 0 and returns the index of the times-th element equal to colValue,
    ''' or -1 when there are fewer matches. For cArray {5, 47, 3, 47}, MapValue(47, cArray, 2)
    ''' counts a hit at index 1 and another at index 3 and returns 3, while times = 1 returns 1. An
    ''' empty array gives UBound -1, so the loop never runs.
    ''' </summary>
    Private Function MapValue(ByVal colValue As Integer, ByVal cArray() As Integer, Optional ByVal times As Integer = 1) As Integer
        Dim i As Integer
        ' -1 is the not-found result. Callers that index CustomerArray with it directly rely on
        ' isMapValue having confirmed the slot first.
        Dim ReturnValue As Integer = -1
        Dim y As Boolean
        Dim count As Integer = 0
        ' Returns the Map Value from the structure for a given MMG Value
        While i <= UBound(cArray) And y = False
            If colValue = cArray(i) Then
                count += 1
                ' Using >= means a times value of 0 or less returns the first match.
                If count >= times Then
                    y = True
                    ReturnValue = i
                End If
            End If
            i += 1
        End While
        Return ReturnValue

    End Function
#End Region
#Region "ImportClientstoreRecord"
    '1.4.1.4 -Forename not being imported for add when fileImporttype is BRAROZO
    'need to check importing records when file type is BRAROZO - the forename gets lost

    Private Sub BuildClientName(ByVal cArray As String(), ByRef rowClient As ds_ClientManager.CLIENTSTORERow)
        ' Joins the title (slot 51, also stored in the "title" column), forename (49) and surname
        ' (50) with single spaces. Title "Dr", forename "Ann" and surname "Ray" give "Dr Ann Ray".
        ' Unmapped parts stay empty, but both spaces are kept, so a surname alone gives "  Ray".
        Dim sName As String = ""
        Dim sForename As String = ""
        Dim sSurname As String = ""
        If isMapValue(51, MapArray, 1) Then
            sName = cArray(MapValue(51, MapArray, 1))
        End If
        If isMapValue(49, MapArray, 1) Then
            sForename = cArray(MapValue(49, MapArray, 1))
        End If
        If isMapValue(50, MapArray, 1) Then
            sSurname = cArray(MapValue(50, MapArray, 1))
        End If
        rowClient.NAME = sName & " " & sForename & " " & sSurname

    End Sub
    ''' <summary>
    ''' Builds and inserts one client-store row from the import row and returns True only when
    ''' Insert returns a refno above 0. Nothing is inserted unless the type slot 37 is mapped, so
    ''' the method then returns False. Errors are reported through ErrorMessage rather than thrown.
    ''' </summary>
    Private Function AddClientstoreRecord(ByVal CustomerArray() As String) As Boolean
        ' The new row takes its columns from fClientTable, so this line fails if no table has been
        ' assigned yet; DoesClientExist assigns it.
        Dim oClient As ds_ClientManager.CLIENTSTORERow = fClientTable.NewRow
        Dim sType As String = ""
        Dim sCosec As String = ""
        Dim blnReturn As Boolean
        Dim newRefno As Integer = 0

        ' The defaults below fill the non-key columns, so a field that stays unmapped or empty
        ' keeps these values when the row is inserted.
        oClient.REPID = GlobalFunctions.CreateSafeGUID()
        'setup default system fields
        'defaults 
        oClient.ASSIGNEDTO = "ADMINISTRATOR"
        oClient.STATUS = "Active"
        oClient.invisible = False
        oClient.GovLaw = ""
        oClient.Gender = ""
        oClient.Forename = ""
        oClient.EMAIL = ""
        oClient.FAX = ""
        oClient.PHONE = ""
        oClient.MOBILE = ""
        oClient.Associated = 0
        oClient.UTYPE = "Current"

        'Using the mapping define client record fields

        oClient.NAME = ""
        ' The creation date is stored as text in the current culture's format.
        oClient.DateCreated = Now.ToString
        Try
            'some fields are more specialised than others
            'for instance the clientstore TYPE field may be mapped to a column
            'in the CSV file but it will be filled with a value that does not match the PM upload value
            'so the import value needs querying and the appropriate PM value passed on.

            If isMapValue(37, MapArray, 1) Then
                ' The type value is compared in lower case. Person, trust, LLP and partnership map
                ' directly, while business, charity and company also read the subtype from slot 46
                ' at the column plus fArrayOffsetNumber. For example, "Business" with "Ltd Co."
                ' gives TYPE "Company limited by shares" and CosecType "Private Company Limited by
                ' Shares". Any unlisted value falls to "Other".
                newRefno = 0
                sType = "Other"
                Select Case LCase(CustomerArray(MapValue(37, MapArray, 1)))
                    Case "person"
                        sType = "Individual"
                        sCosec = sType 'individual for all
                    Case "business"
                        'now decide on what business type this is:
                        Select Case LCase(CustomerArray(MapValue(46, MapArray, 1) + fArrayOffsetNumber))
                            Case "sole trade"
                                sType = "Sole Trader"
                                sCosec = ""
                            Case "partnership"
                                sType = "Partnership"
                                sCosec = sType
                            Case "llp"
                                sType = "LLP"
                                sCosec = "LLP"
                            Case "ltd co."
                                sType = "Company limited by shares"
                                sCosec = "Private Company Limited by Shares"
                            Case "ltd gte."
                                sType = "Company limited by guarantee"
                                sCosec = "Private Company Limited by Guarantee (no share cap)"
                            Case "trust"
                                sType = "Trust"
                                sCosec = sType
                            ' A business row with an empty subtype is classed as Individual with a
                            ' blank CosecType.
                            Case ""
                                sType = "Individual"
                                sCosec = ""
                            Case Else
                                sType = "Other"
                                sCosec = sType
                        End Select

                    Case "trust"
                        sType = "Trust"
                        sCosec = sType
                    Case "charity"
                        Select Case LCase(CustomerArray(MapValue(46, MapArray, 1) + fArrayOffsetNumber))
                            Case "charity unic"
                                sType = "Charity Unincorporated"
                                sCosec = "Charity Unincorporated"
                            Case "charity inc"
                                sType = "Charity Incorporated"
                                sCosec = "Private Company Limited by Guarantee (no share cap)"
                            Case "charity trust"
                                sType = "Charitable Trust"
                                sCosec = "Charitable Trust"
                            Case Else
                                sType = "Other"
                                sCosec = sType
                        End Select

                    Case "company"
                        Select Case LCase(CustomerArray(MapValue(46, MapArray, 1) + fArrayOffsetNumber))
                            Case "limited by shares"
                                sType = "Company limited by shares"
                                sCosec = "Private Company Limited by Shares"
                            Case Else
                                sType = "Other"
                                sCosec = sType
                        End Select

                    Case "limited liability partnership"
                        sType = "LLP"
                        sCosec = "LLP"
                    Case "partnership"
                        sType = "Partnership"
                        sCosec = sType
                    Case Else
                        'Other or is it twinned with the 46 column?
                        sType = "Other"
                        sCosec = sType

                End Select

                ' fTypeString is shared state. AddContactRecord reads it to choose between the
                ' item2 and item3 address fields, so the client must be built before its contact.
                fTypeString = sType 'needed for contacts as well.
                oClient.TYPE = sType
                oClient.CosecType = sCosec

                ' Client ID is copied only when mapped; ns is applied with False to the raw value.
                If isMapValue(0, MapArray, 1) Then
                    oClient.CLIENTID = ns(CustomerArray(MapValue(0, MapArray, 1)), False)
                End If

                ' People and sole traders get NAME from BuildClientName, and all other types get
                ' the slot 1 value. When slot 37 holds Nothing, NAME stays empty.
                If Not CustomerArray(MapValue(37, MapArray, 1)) Is Nothing Then
                    If CustomerArray(MapValue(37, MapArray, 1)).ToLower = "person" Then
                        BuildClientName(CustomerArray, oClient)
                    Else
                        If Not CustomerArray(MapValue(46, MapArray, 1) + fArrayOffsetNumber) Is Nothing Then
                            If CustomerArray(MapValue(46, MapArray, 1) + fArrayOffsetNumber).ToLower = "sole trade" Then
                                BuildClientName(CustomerArray, oClient)
                            Else
                                If isMapValue(1, MapArray, 1) Then
                                    oClient.NAME = ns(CustomerArray(MapValue(1, MapArray, 1)), False)

                                End If
                            End If
                        Else
                            If isMapValue(1, MapArray, 1) Then
                                oClient.NAME = ns(CustomerArray(MapValue(1, MapArray, 1)), False)

                            End If
                        End If
                    End If
                End If

                ' An empty assigned-to value is replaced in CustomerArray itself, so the caller's
                ' array also holds "ADMINISTRATOR" after this call.
                If isMapValue(34, MapArray, 1) Then
                    'check that default value is not an empty string!!
                    If CustomerArray(MapValue(34, MapArray, 1)) = "" Then
                        CustomerArray(MapValue(34, MapArray, 1)) = "ADMINISTRATOR"
                    End If
                    oClient.ASSIGNEDTO = CustomerArray(MapValue(34, MapArray, 1))
                End If

                If isMapValue(35, MapArray, 1) Then
                    'the AccountsOffice field is blank but the tax district in the spreadsheet
                    'contains this value
                    'so different importers will use different mappings
                    oClient.TaxDistrict = checkTaxDistrict(CustomerArray(MapValue(35, MapArray, 1)))
                End If


                ' checkUTRCode prepares the stored UTR. DoesClientExist compares the UTR with its
                ' spaces removed.
                If isMapValue(36, MapArray, 1) Then
                    oClient.UTR = checkUTRCode(CustomerArray(MapValue(36, MapArray, 1)))
                End If

                If isMapValue(42, MapArray, 1) Then
                    '1.2.4004 payeref and payedistrict came in in one field
                    ' the separator character was the "/"
                    Dim position As Integer = findSeparatorPosition("/", CustomerArray(MapValue(42, MapArray, 1) + fArrayOffsetNumber))
                    ' Left takes the position - 1 characters before the separator and Right takes
                    ' the Len - position characters after it. For "123/AB456" with position 4,
                    ' PAYEDistrict becomes "123" and PAYERef becomes "AB456". When the separator
                    ' is not found, the whole value goes to PAYERef.
                    If position > 0 Then
                        oClient.PAYEDistrict = Left(CustomerArray(MapValue(42, MapArray, 1) + fArrayOffsetNumber), position - 1)
                        oClient.PAYERef = Right(CustomerArray(MapValue(42, MapArray, 1) + fArrayOffsetNumber), Len(CustomerArray(MapValue(42, MapArray, 1) + fArrayOffsetNumber)) - position)
                    Else
                        oClient.PAYERef = CustomerArray(MapValue(42, MapArray, 1) + fArrayOffsetNumber)
                    End If

                End If
                ' This runs after the slot 42 split, so when both slots are mapped this district
                ' replaces the one taken from the combined field.
                If isMapValue(41, MapArray, 1) Then
                    oClient("payedistrict") = checkTaxDistrict(CustomerArray(MapValue(41, MapArray, 1) + fArrayOffsetNumber))
                End If

                ' Stored without spaces so that the NINO condition built in DoesClientExist can
                ' match it on a later import.
                If isMapValue(47, MapArray, 1) Then
                    ' Nino needs spaces removed
                    oClient("nino") = removeSpaceFromText(CustomerArray(MapValue(47, MapArray, 1)))
                End If

                '*************
                'added in 1.2.3002
                If isMapValue(48, MapArray, 1) Then
                    '1.2.4001 - default value must check out otherwise throws this error:
                    ' "string is not recognized as a valid datetime" 
                    If CustomerArray(MapValue(48, MapArray, 1) + fArrayOffsetNumber) <> "" Then
                        ' A value that IsDate rejects is ignored rather than converted, so
                        ' DateofBirth stays unset instead of CDate throwing.
                        If IsDate(CustomerArray(MapValue(48, MapArray, 1) + fArrayOffsetNumber)) Then
                            oClient.DateofBirth = CDate(CustomerArray(MapValue(48, MapArray, 1) + fArrayOffsetNumber))
                        End If
                    End If
                End If

                ' For BRAROZO files any middle names from GetMiddleNames are appended to the
                ' forename. NAME, built earlier by BuildClientName, keeps only the slot 49
                ' forename.
                If MapFileType = ImportFileType.BRAROZO Then
                    ' When GetMiddleNames returns Nothing, Forename is the slot 49 value alone.
                    Dim sAdditionalForename As String = GetMiddleNames(CustomerArray)
                    If isMapValue(49, MapArray, 1) Then
                        If Not sAdditionalForename Is Nothing Then
                            oClient.Forename = CustomerArray(MapValue(49, MapArray, 1)) & " " & sAdditionalForename
                        Else
                            oClient.Forename = CustomerArray(MapValue(49, MapArray, 1))
                        End If
                    End If
                Else
                    If isMapValue(49, MapArray, 1) Then
                        oClient.Forename = CustomerArray(MapValue(49, MapArray, 1))
                    End If
                End If


                If isMapValue(50, MapArray, 1) Then
                    oClient("surname") = CustomerArray(MapValue(50, MapArray, 1))
                End If

                If isMapValue(51, MapArray, 1) Then
                    oClient("title") = CustomerArray(MapValue(51, MapArray, 1))

                End If

                ' An empty gender value leaves the default empty string from the start of the
                ' method.
                If isMapValue(52, MapArray, 1) Then
                    ' it's possible that the gender value is in the array but not populated in which case ignore it
                    If CustomerArray(MapValue(52, MapArray, 1) + fArrayOffsetNumber) <> "" Then
                        oClient("gender") = CustomerArray(MapValue(52, MapArray, 1) + fArrayOffsetNumber)
                    End If

                End If

                ' Email, phone, fax and the similar fields below are copied only when not empty,
                ' so the empty-string defaults set earlier stay in place otherwise.
                If isMapValue(7, MapArray, 1) Then
                    If CustomerArray(MapValue(7, MapArray, 1)) <> "" Then
                        oClient("email") = CustomerArray(MapValue(7, MapArray, 1))
                    End If

                End If
                If isMapValue(8, MapArray, 1) Then  'for now
                    If CustomerArray(MapValue(8, MapArray, 1)) <> "" Then
                        oClient.PHONE = CustomerArray(MapValue(8, MapArray, 1))
                    End If
                End If
                If isMapValue(9, MapArray, 1) Then  'for now
                    If CustomerArray(MapValue(9, MapArray, 1)) <> "" Then
                        oClient.FAX = CustomerArray(MapValue(9, MapArray, 1))
                    End If
                End If

                If isMapValue(43, MapArray, 1) Then  'for now
                    If CustomerArray(MapValue(43, MapArray, 1)) <> "" Then
                        oClient.VATNo = CustomerArray(MapValue(43, MapArray, 1))
                    End If
                End If

                If isMapValue(38, MapArray, 1) Then  'for now
                    If CustomerArray(MapValue(38, MapArray, 1) + fArrayOffsetNumber) <> "" Then
                        oClient.RegisteredNo = CustomerArray(MapValue(38, MapArray, 1) + fArrayOffsetNumber)
                    End If
                End If

                If isMapValue(40, MapArray, 1) Then

                    If CustomerArray(MapValue(40, MapArray, 1)) <> "" Then
                        oClient.BNAME = CustomerArray(MapValue(40, MapArray, 1))
                    End If
                End If

                ' *************
                ' additions for 1.2.1012
                'NI / employers reference Clientstore.CAC
                If isMapValue(13, MapArray, 1) Then
                    If CustomerArray(MapValue(13, MapArray, 1)) <> "" Then
                        oClient.CAC = CustomerArray(MapValue(13, MapArray, 1))
                    End If
                End If
                ' Nationality
                If isMapValue(14, MapArray, 1) Then
                    If CustomerArray(MapValue(14, MapArray, 1)) <> "" Then
                        oClient.Nationality = CustomerArray(MapValue(14, MapArray, 1))
                    End If
                End If
                ' Mobile
                If isMapValue(10, MapArray, 1) Then
                    If CustomerArray(MapValue(10, MapArray, 1)) <> "" Then
                        oClient.MOBILE = CustomerArray(MapValue(10, MapArray, 1))
                    End If
                End If ' Phone - might be helpful
                ' Slot 8 is copied to PHONE a second time under the same condition, so the value
                ' does not change.
                If isMapValue(8, MapArray, 1) Then
                    If CustomerArray(MapValue(8, MapArray, 1)) <> "" Then
                        oClient.PHONE = CustomerArray(MapValue(8, MapArray, 1))
                    End If
                End If ' Who's who
                If isMapValue(11, MapArray, 1) Then
                    If CustomerArray(MapValue(11, MapArray, 1)) <> "" Then
                        oClient.CONTACT = CustomerArray(MapValue(11, MapArray, 1))
                    End If
                End If


                If isMapValue(53, MapArray, 1) Then
                    If CustomerArray(MapValue(53, MapArray, 1) + fArrayOffsetNumber) <> "" Then
                        oClient.CharityRegistrationNumber = CustomerArray(MapValue(53, MapArray, 1) + fArrayOffsetNumber)
                    End If
                End If
                ' Website - added 1.3.8012
                If isMapValue(54, MapArray, 1) Then
                    If CustomerArray(MapValue(54, MapArray, 1)) <> "" Then
                        oClient.WEB = CustomerArray(MapValue(54, MapArray, 1))
                    End If
                End If

                ' Insert runs only inside the slot 37 branch; its return value is the new refno
                ' that decides the result below.
                newRefno = oCS_BLL.Insert(oClient)
            End If
        Catch ex As Exception
            Me.ErrorMessage = oClient.NAME & " " & ex.ToString
        End Try


        ' newRefno stays 0 when slot 37 is unmapped, when Insert returns 0, or when an exception
        ' occurs before the insert completes.
        If newRefno > 0 Then
            blnReturn = True

        Else
            Me.ErrorMessage = "Error importing client " & oClient.NAME
            blnReturn = False

        End If
        Return blnReturn


    End Function

#End Region
#Region "Import Contact Record"
    ''' <summary>
    ''' Adds one contact row for the client whose refno is the last element of CustomerArray, and
    ''' returns True once oCN_BLL.Add succeeds. Exceptions from Add are rethrown to the caller. The
    ''' row comes from fContactTable, so that table must already be assigned; in this class it is
    ''' set when DoesClientExist finds a match.
    ''' </summary>
    Private Function AddContactRecord(ByVal CustomerArray() As String) As Boolean
        Dim newRowContact As ds_ClientManager.ContactRow = fContactTable.NewRow
        'sets up a blank contact record based on the supplied Clientstore record refno.

        Dim lngLastColNo As Integer = UBound(CustomerArray)
        ' The caller must append the client refno as the final array element. CInt throws when
        ' that element is not numeric.
        newRowContact.Clientno = CInt(CustomerArray(lngLastColNo))

        ' Slots 2 to 12 and 45 fill the first (item1) address. Apart from slot 3, each mapped
        ' value is copied even when it is empty.
        If isMapValue(2, MapArray, 1) Then
            newRowContact.item1Address1 = CustomerArray(MapValue(2, MapArray, 1))
        End If

        If isMapValue(3, MapArray, 1) Then
            If CustomerArray(MapValue(3, MapArray, 1)) <> "" Then
                newRowContact.item1Address2 = CustomerArray(MapValue(3, MapArray, 1))
            End If
        End If
        If isMapValue(4, MapArray, 1) Then
            newRowContact.item1Address3 = CustomerArray(MapValue(4, MapArray, 1))
        End If
        If isMapValue(5, MapArray, 1) Then
            newRowContact.item1Address4 = CustomerArray(MapValue(5, MapArray, 1))
        End If
        If isMapValue(6, MapArray, 1) Then
            newRowContact.item1Postcode = CustomerArray(MapValue(6, MapArray, 1))
        End If
        If isMapValue(7, MapArray, 1) Then
            newRowContact.item1Email = CustomerArray(MapValue(7, MapArray, 1))
        End If
        If isMapValue(8, MapArray, 1) Then
            newRowContact.item1Telephone = CustomerArray(MapValue(8, MapArray, 1))
        End If
        If isMapValue(9, MapArray, 1) Then
            newRowContact.item1Fax = CustomerArray(MapValue(9, MapArray, 1))
        End If
        If isMapValue(10, MapArray, 1) Then
            newRowContact.item1Mobile = CustomerArray(MapValue(10, MapArray, 1))
        End If
        If isMapValue(11, MapArray, 1) Then
            newRowContact.Item1Contact = CustomerArray(MapValue(11, MapArray, 1))
        End If
        If isMapValue(12, MapArray, 1) Then
            newRowContact._1Country = CustomerArray(MapValue(12, MapArray, 1))
        End If

        If isMapValue(45, MapArray, 1) Then
            newRowContact.item1Salutation = CustomerArray(MapValue(45, MapArray, 1))
        End If

        ' Slots 15 to 23 go to the item3 fields when fTypeString is "individual" in any letter
        ' case, and to the item2 fields otherwise. fTypeString is the value left by the last
        ' AddClientstoreRecord call.
        If isMapValue(15, MapArray, 1) Then
            If fTypeString.ToLower = "individual" Then
                newRowContact.item3Address1 = CustomerArray(MapValue(15, MapArray, 1))

            Else
                newRowContact.item2Address1 = CustomerArray(MapValue(15, MapArray, 1))
            End If

        End If
        If isMapValue(16, MapArray, 1) Then
            If CustomerArray(MapValue(16, MapArray, 1)) <> "" Then
                If fTypeString.ToLower = "individual" Then
                    newRowContact.item3Address2 = CustomerArray(MapValue(16, MapArray, 1))

                Else
                    newRowContact.item2Address2 = CustomerArray(MapValue(16, MapArray, 1))
                End If

            End If
        End If
        If isMapValue(17, MapArray, 1) Then
            If fTypeString.ToLower = "individual" Then
                newRowContact.item3Address3 = CustomerArray(MapValue(17, MapArray, 1))

            Else
                newRowContact.item2Address3 = CustomerArray(MapValue(17, MapArray, 1))

            End If
        End If

        If isMapValue(18, MapArray, 1) Then
            If fTypeString.ToLower = "individual" Then
                newRowContact.item3Address4 = CustomerArray(MapValue(18, MapArray, 1))

            Else
                newRowContact.item2Address4 = CustomerArray(MapValue(18, MapArray, 1))

            End If
        End If

        If isMapValue(19, MapArray, 1) Then
            If fTypeString.ToLower = "individual" Then
                newRowContact.item3Postcode = CustomerArray(MapValue(19, MapArray, 1))

            Else
                newRowContact.item2Postcode = CustomerArray(MapValue(19, MapArray, 1))
            End If

        End If
        If isMapValue(20, MapArray, 1) Then
            If fTypeString.ToLower = "individual" Then
                newRowContact._3Country = CustomerArray(MapValue(20, MapArray, 1))

            Else
                newRowContact._2Country = CustomerArray(MapValue(20, MapArray, 1))
            End If

        End If

        If isMapValue(21, MapArray, 1) Then
            If fTypeString.ToLower = "individual" Then
                newRowContact.item3Email = CustomerArray(MapValue(21, MapArray, 1))

            Else
                newRowContact.item2Email = CustomerArray(MapValue(21, MapArray, 1))
            End If

        End If
        If isMapValue(22, MapArray, 1) Then
            If fTypeString.ToLower = "individual" Then
                newRowContact.item3Telephone = CustomerArray(MapValue(22, MapArray, 1))

            Else
                newRowContact.item2Telephone = CustomerArray(MapValue(22, MapArray, 1))
            End If

        End If
        If isMapValue(23, MapArray, 1) Then
            If fTypeString.ToLower = "individual" Then
                newRowContact.item3Fax = CustomerArray(MapValue(23, MapArray, 1))

            Else
                newRowContact.item2Fax = CustomerArray(MapValue(23, MapArray, 1))
            End If

        End If
        ' ***** aditional fields
        ' other address items - which one is the default been done.
        If isMapValue(24, MapArray, 1) Then
            ' Slots 24 to 32 always target the item3 fields and only when not empty. For an
            ' individual they overwrite what slots 15 to 23 wrote: with slot 15 "1 High St" and
            ' slot 24 "2 Low Rd", item3Address1 ends as "2 Low Rd".
            If CustomerArray(MapValue(24, MapArray, 1)) <> "" Then
                newRowContact.item3Address1 = CustomerArray(MapValue(24, MapArray, 1))

            End If

        End If
        If isMapValue(25, MapArray, 1) Then
            If CustomerArray(MapValue(25, MapArray, 1)) <> "" Then
                newRowContact.item3Address2 = CustomerArray(MapValue(25, MapArray, 1))

            End If

        End If
        If isMapValue(26, MapArray, 1) Then
            If CustomerArray(MapValue(26, MapArray, 1)) <> "" Then
                newRowContact.item3Address3 = CustomerArray(MapValue(26, MapArray, 1))

            End If

        End If
        If isMapValue(27, MapArray, 1) Then
            If CustomerArray(MapValue(27, MapArray, 1)) <> "" Then
                newRowContact.item3Address4 = CustomerArray(MapValue(27, MapArray, 1))
            End If
        End If

        If isMapValue(28, MapArray, 1) Then
            If CustomerArray(MapValue(28, MapArray, 1)) <> "" Then
                newRowContact.item3Postcode = CustomerArray(MapValue(28, MapArray, 1))
            End If
        End If
        If isMapValue(29, MapArray, 1) Then
            If CustomerArray(MapValue(29, MapArray, 1)) <> "" Then

                newRowContact._3Country = CustomerArray(MapValue(29, MapArray, 1))
            End If
        End If

        If isMapValue(30, MapArray, 1) Then
            If CustomerArray(MapValue(30, MapArray, 1)) <> "" Then
                newRowContact.item3Email = CustomerArray(MapValue(30, MapArray, 1))
            End If
        End If
        If isMapValue(31, MapArray, 1) Then
            If CustomerArray(MapValue(31, MapArray, 1)) <> "" Then
                newRowContact.item3Telephone = CustomerArray(MapValue(31, MapArray, 1))

            End If
        End If
        If isMapValue(32, MapArray, 1) Then
            If CustomerArray(MapValue(32, MapArray, 1)) <> "" Then
                newRowContact.item3Fax = CustomerArray(MapValue(32, MapArray, 1))
            End If
        End If
        ' ********
        Try
            ' True is returned only when Add completes without throwing.
            oCN_BLL.Add(newRowContact)

            Return True
        Catch ex As Exception
            Throw ex
        End Try

    End Function

#End Region
#Region "Get Country Code"
    Private Function GetPMCountryCode(ByVal sCnt As String) As String

    End Function

#End Region
End Class
End Namespace
