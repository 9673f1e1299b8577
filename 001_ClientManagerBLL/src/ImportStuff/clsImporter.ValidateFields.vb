' Cleans one imported client record in place: mapped text columns are cut to fixed maximum
' lengths, date columns that IsDate rejects are blanked, and client type, organisation type, title
' and gender are pushed into small sets of accepted values. For each field the method asks
' isMapValue whether the field is mapped and MapValue for its position in customerArray, and it
' adds fArrayOffsetNumber to that position for some fields. Most changes append a message starting
' with "Line " and the iline number to the shared fsError string, which this method never clears.
' The client-type block runs before the title and gender blocks, and those later blocks read the
' client type column to decide whether a missing title or gender gets a default.
Namespace ImportStuff
Partial Public Class clsImporter

    ''' <summary>
    ''' customerArray holds one imported line, one element per column, and every correction is
    ''' written straight into its elements, so the caller sees the cleaned values. iline is used
    ''' only to label messages. Every index comes from MapValue, sometimes plus fArrayOffsetNumber,
    ''' and must fall inside the array, or the access raises IndexOutOfRangeException. Each field
    ''' block first tests the element against Nothing, because calling Length or ToLower on Nothing
    ''' would throw. Empty strings pass that test and are checked like any other text.
    ''' </summary>
    Sub ValidateFields(ByRef customerArray() As String, ByVal iline As Integer)
        'As this is a generic importer routine written first for Access there is some potential for different
        'case field elements across host systems. The result is there is quite a lot of flexibility built into 
        'the mapping process. This in turn requires flexibility to allow for the different case format encountered and
        'this then means that specific routines need to be written to check all the fields. This procedure
        'allows 'person' to be entered in Access and imported to ClientManager.
        Dim strClientType As String = ""
        ' Both locals keep the raw text exactly as read. The comparisons in the client-type block
        ' use these copies, not the array elements, so a truncation written back to the array does
        ' not change what is compared.
        Dim strOrganisationType As String = ""

        ''''''''''''''''''' Clients options
        If Me.isMapValue(ClientEnum.CustCode, Me.MapArray, 1) Then
            ' This means the import file does contain case number
            If customerArray(Me.MapValue(ClientEnum.CustCode, Me.MapArray, 1)) IsNot Nothing Then
                ' This block shows the pattern most fields below follow. Left returns the first 50
                ' characters, so a 63-character code keeps characters 1 to 50 and one message is
                ' added. A code of 50 characters or fewer is left untouched and adds no message.
                If customerArray(Me.MapValue(ClientEnum.CustCode, Me.MapArray, 1)).Length > 50 Then
                    customerArray(Me.MapValue(ClientEnum.CustCode, Me.MapArray, 1)) = Left(customerArray(Me.MapValue(ClientEnum.CustCode, Me.MapArray, 1)), 50)
                    ' Messages are joined with no separator between them. A second message for the
                    ' same line, or for the next line, starts straight after the full stop of the
                    ' previous one.
                    fsError = fsError & "Line " & iline.ToString & " Client Id - The information in the field is too long. Only the first 50 characters have been included."
                End If
            End If
        End If
        If Me.isMapValue(ClientEnum.Name, Me.MapArray, 1) Then
            ' This means the import file does contain case name
            If customerArray(Me.MapValue(ClientEnum.Name, Me.MapArray, 1)) IsNot Nothing Then
                If customerArray(Me.MapValue(ClientEnum.Name, Me.MapArray, 1)).Length > 160 Then
                    customerArray(Me.MapValue(ClientEnum.Name, Me.MapArray, 1)) = Left(customerArray(Me.MapValue(1, Me.MapArray, 1)), 160)
                    fsError = fsError & "Line " & iline.ToString & " Client Name - The information in the field is too long. Only the first 160 characters have been included."
                End If
            End If
        End If

        ' The client type is processed only when it is mapped and holds a value. How it is checked
        ' depends on whether an organisation type value is also present: with one, the
        ' organisation type is validated against the client type; without one, the client type
        ' itself is validated.
        If Me.isMapValue(ClientEnum.__ClientType, Me.MapArray, 1) Then
            ' This means the import file does contain client type
            If customerArray(Me.MapValue(ClientEnum.__ClientType, Me.MapArray, 1)) IsNot Nothing Then
                ' strClientType is only lowercased for the Select below, so "Company", "COMPANY"
                ' and "company" all take the same branch, and the stored value keeps its original
                ' casing.
                strClientType = customerArray(Me.MapValue(ClientEnum.__ClientType, Me.MapArray, 1))
                ' The organisation type is found at MapValue plus fArrayOffsetNumber and is read
                ' without its own isMapValue test. Whenever the client type is mapped, that index
                ' must therefore lie inside customerArray.
                If customerArray(Me.MapValue(ClientEnum.OrganisationType, Me.MapArray, 1) + Me.fArrayOffsetNumber) IsNot Nothing Then
                    strOrganisationType = customerArray(Me.MapValue(ClientEnum.OrganisationType, Me.MapArray, 1) + Me.fArrayOffsetNumber)
                    If strOrganisationType.Length > 50 Then
                        ' Only the array element is shortened here. strOrganisationType still
                        ' holds the full text, so the comparisons in the Select below test the
                        ' untruncated value.
                        customerArray(Me.MapValue(ClientEnum.OrganisationType, Me.MapArray, 1) + Me.fArrayOffsetNumber) = Left(strOrganisationType, 50)
                        fsError = fsError & "Line " & iline.ToString & " Client Type - The information in the field is too long. Only the first 50 characters have been included."
                    End If
                    ' The client types person, limited liability partnership, partnership and
                    ' trust accept any organisation type, and a client type that matches no Case
                    ' leaves both columns as they are. In this branch only the organisation type
                    ' column is ever rewritten, and the client type is never changed.
                    Select Case strClientType.ToLower
                        Case "person"
                        Case "limited liability partnership"
                        Case "partnership"
                        Case "trust"
                        Case "company"
                            ' For a company, "Limited By Shares" in any casing is kept as written.
                            ' A value such as "Plc" is replaced by "Other" in the organisation
                            ' type column, and a message is appended.
                            If strOrganisationType.ToLower <> "limited by shares" Then
                                customerArray(Me.MapValue(ClientEnum.OrganisationType, Me.MapArray, 1) + Me.fArrayOffsetNumber) = "Other"
                                fsError = fsError & "Line " & iline.ToString & " Client Type not recognised in Lanviria and converted to type 'Other'."
                            End If
                        Case "business"
                            ' A business accepts seven organisation types, compared in lowercase.
                            ' For example, "Ltd Co." lowercases to "ltd co." and passes, while
                            ' "Limited" matches none of the seven, so it falls to the Else branch
                            ' and becomes "Other" with a message.
                            If strOrganisationType.ToLower = "sole trade" Or strOrganisationType.ToLower = "llp" Or strOrganisationType.ToLower = "partnership" Or strOrganisationType.ToLower = "ltd co." Or strOrganisationType.ToLower = "ltd gte." Or strOrganisationType.ToLower = "trust" Or strOrganisationType.ToLower = "other" Then
                            Else
                                customerArray(Me.MapValue(ClientEnum.OrganisationType, Me.MapArray, 1) + Me.fArrayOffsetNumber) = "Other"
                                fsError = fsError & "Line " & iline.ToString & " client type not recognised in Lanviria and converted to type 'Other'."
                            End If
                        Case "charity"
                            ' A charity must have one of three organisation types. "Charity Inc"
                            ' lowercases to an accepted value and is kept, while "Charitable
                            ' Trust" matches none of the three and is replaced by "Other".
                            If strOrganisationType.ToLower <> "charity trust" And strOrganisationType.ToLower <> "charity uninc" And strOrganisationType.ToLower <> "charity inc" Then
                                customerArray(Me.MapValue(ClientEnum.OrganisationType, Me.MapArray, 1) + Me.fArrayOffsetNumber) = "Other"
                                fsError = fsError & "Line " & iline.ToString & " Client Type not recognised in Lanviria and converted to type 'Other'."
                            End If
                    End Select
                Else
                    If customerArray(Me.MapValue(ClientEnum.__ClientType, Me.MapArray, 1)) IsNot Nothing Then
                        ' This branch runs when no organisation type is present, and here the
                        ' client type column itself is checked. It is first cut to 50 characters,
                        ' so the Select below compares the shortened value.
                        If customerArray(Me.MapValue(ClientEnum.__ClientType, Me.MapArray, 1)).Length > 50 Then
                            customerArray(Me.MapValue(ClientEnum.__ClientType, Me.MapArray, 1)) = Left(customerArray(Me.MapValue(ClientEnum.__ClientType, Me.MapArray, 1)), 50)
                            fsError = fsError & "Line " & iline.ToString & " client type - The information in the field is too long. Only the first 50 characters have been included."
                        End If
                        ' Person, trust, limited liability partnership and partnership are kept
                        ' with their original casing. Company, charity and business need an
                        ' organisation type in the branch above, and here they are replaced by
                        ' "Other" just like unknown text. For example, "Business" with no
                        ' organisation type becomes "Other" and adds one message.
                        Select Case customerArray(Me.MapValue(ClientEnum.__ClientType, Me.MapArray, 1)).ToLower
                            Case "person"
                            Case "trust"
                            Case "limited liability partnership"
                            Case "partnership"
                            Case "company", "charity", "business"
                                Me.fsError = Me.fsError & "Line " & iline.ToString & " Client Type not recognised in Lanviria and converted to type 'Other'."
                                customerArray(Me.MapValue(ClientEnum.__ClientType, Me.MapArray, 1)) = "Other"
                            ' Any other text, including an empty string, becomes "Other" and a
                            ' message is appended.
                            Case Else
                                customerArray(Me.MapValue(ClientEnum.__ClientType, Me.MapArray, 1)) = "Other"
                                Me.fsError = Me.fsError & "Line " & iline.ToString & " Client Type not recognised in Lanviria and converted to type 'Other'."
                        End Select
                    Else
                        customerArray(Me.MapValue(ClientEnum.__ClientType, Me.MapArray, 1)) = "Other"
                        Me.fsError = Me.fsError & "Line " & iline.ToString & " Client Type not recognised in Lanviria and converted to type 'Other'."
                    End If
                End If
            Else
                ' This means the import file does NOT contain client type
                customerArray(Me.MapValue(37, Me.MapArray, 1)) = "Other" ' set the client type to 'Other' as a default
                fsError = fsError & "Line " & iline.ToString & " client type not recognised in Lanviria and converted to type 'Other'."
            End If
        End If
        ' Assigned-to values allow up to 150 characters. A 151-character value loses only its last
        ' character.
        If Me.isMapValue(ClientEnum.AssignedTo, Me.MapArray, 1) Then
            If customerArray(Me.MapValue(ClientEnum.AssignedTo, Me.MapArray, 1)) IsNot Nothing Then
                If customerArray(Me.MapValue(ClientEnum.AssignedTo, Me.MapArray, 1)).Length > 150 Then
                    customerArray(Me.MapValue(ClientEnum.AssignedTo, Me.MapArray, 1)) = Left(customerArray(Me.MapValue(ClientEnum.AssignedTo, Me.MapArray, 1)), 150)
                    fsError = fsError & "Line " & iline.ToString & " Assigned To - The information in the field is too long. Only the first 150 characters have been included."
                End If
            End If
        End If
        ' Tax district values allow up to 50 characters. A 55-character value keeps its first 50
        ' and adds a message.
        If Me.isMapValue(ClientEnum.TaxDistrict, Me.MapArray, 1) Then
            If customerArray(Me.MapValue(ClientEnum.TaxDistrict, Me.MapArray, 1)) IsNot Nothing Then
                If customerArray(Me.MapValue(ClientEnum.TaxDistrict, Me.MapArray, 1)).Length > 50 Then
                    customerArray(Me.MapValue(ClientEnum.TaxDistrict, Me.MapArray, 1)) = Left(customerArray(Me.MapValue(ClientEnum.TaxDistrict, Me.MapArray, 1)), 50)
                    fsError = fsError & "Line " & iline.ToString & " Tax District - The information in the field is too long. Only the first 50 characters have been included."
                End If
            End If
        End If

        If Me.isMapValue(ClientEnum.Utr, Me.MapArray, 1) Then
            If customerArray(Me.MapValue(ClientEnum.Utr, Me.MapArray, 1)) IsNot Nothing Then
                ' Spaces are removed first and then hyphens, so the length test counts only the
                ' remaining characters. For example, "123 456 789 012" becomes "123456789012",
                ' which is 12 characters, so "1234567890" is written back.
                Dim strUtr As String = Replace(customerArray(Me.MapValue(ClientEnum.Utr, Me.MapArray, 1)), " ", "")
                strUtr = Replace(strUtr, "-", "")
                ' The stripped form is written back only when it is longer than 10 characters.
                ' Otherwise the column is not assigned in this block.
                If strUtr.Length > 10 Then
                    customerArray(Me.MapValue(ClientEnum.Utr, Me.MapArray, 1)) = Left(strUtr, 10)
                    fsError = fsError & "Line " & iline.ToString & " UTR - The information in the field is too long. Only the first 10 characters have been included."
                End If
            End If
        End If

        ' PAYE reference values allow up to 20 characters. A 24-character reference keeps its
        ' first 20.
        If Me.isMapValue(ClientEnum.PayeReference, Me.MapArray, 1) Then
            If customerArray(Me.MapValue(ClientEnum.PayeReference, Me.MapArray, 1)) IsNot Nothing Then
                If customerArray(Me.MapValue(ClientEnum.PayeReference, Me.MapArray, 1)).Length > 20 Then
                    customerArray(Me.MapValue(ClientEnum.PayeReference, Me.MapArray, 1)) = Left(customerArray(Me.MapValue(ClientEnum.PayeReference, Me.MapArray, 1)), 20)
                    fsError = fsError & "Line " & iline.ToString & " PAYE Ref - The information in the field is too long. Only the first 20 characters have been included."
                End If
            End If
        End If
        ' PAYE district values also allow up to 20 characters here.
        If Me.isMapValue(ClientEnum._PayeDistrict, Me.MapArray, 1) Then
            If customerArray(Me.MapValue(ClientEnum._PayeDistrict, Me.MapArray, 1)) IsNot Nothing Then
                If customerArray(Me.MapValue(ClientEnum._PayeDistrict, Me.MapArray, 1)).Length > 20 Then
                    customerArray(Me.MapValue(ClientEnum._PayeDistrict, Me.MapArray, 1)) = Left(customerArray(Me.MapValue(ClientEnum._PayeDistrict, Me.MapArray, 1)), 20)
                    fsError = fsError & "Line " & iline.ToString & " PAYE District - The information in the field is too long. Only the first 20 characters have been included."
                End If
            End If
        End If
        ' NINO values allow up to 50 characters. Spaces are not stripped, unlike the UTR, so they
        ' count toward the limit.
        If Me.isMapValue(ClientEnum.Nino, Me.MapArray, 1) Then
            If customerArray(Me.MapValue(ClientEnum.Nino, Me.MapArray, 1)) IsNot Nothing Then
                If customerArray(Me.MapValue(ClientEnum.Nino, Me.MapArray, 1)).Length > 50 Then
                    customerArray(Me.MapValue(ClientEnum.Nino, Me.MapArray, 1)) = Left(customerArray(Me.MapValue(ClientEnum.Nino, Me.MapArray, 1)), 50)
                    fsError = fsError & "Line " & iline.ToString & " NINO - The information in the field is too long. Only the first 50 characters have been included."
                End If
            End If
        End If
        If Me.isMapValue(ClientEnum.DOB, Me.MapArray, 1) Then
            ' This means the import file does contain case date of birth
            If customerArray(Me.MapValue(ClientEnum.DOB, Me.MapArray, 1) + Me.fArrayOffsetNumber) IsNot Nothing Then
                ' The date of birth is read at MapValue plus fArrayOffsetNumber. Any text IsDate
                ' rejects, including an empty string, is replaced by "" and a message is appended.
                ' For example, "31/02/1980" is rejected because February has no 31st day. IsDate
                ' follows the current culture, so "13/01/1980" passes under day-first settings but
                ' fails under month-first ones. Accepted values stay as the original text.
                If Not (IsDate(customerArray(Me.MapValue(ClientEnum.DOB, Me.MapArray, 1) + Me.fArrayOffsetNumber))) Then
                    fsError = fsError & "Line " & iline.ToString & " Date Of Birth invalid. Field not imported."
                    customerArray(Me.MapValue(ClientEnum.DOB, Me.MapArray, 1) + Me.fArrayOffsetNumber) = ""
                End If
            End If
        End If


        If Me.isMapValue(ClientEnum.Forename, Me.MapArray, 1) Then
            ' This means the import file does contain a contact forename 
            If customerArray(Me.MapValue(ClientEnum.Forename, Me.MapArray, 1)) IsNot Nothing Then
                ' Forenames allow up to 100 characters, twice the 50 allowed for surnames below.
                If customerArray(Me.MapValue(ClientEnum.Forename, Me.MapArray, 1)).Length > 100 Then
                    customerArray(Me.MapValue(ClientEnum.Forename, Me.MapArray, 1)) = Left(customerArray(Me.MapValue(ClientEnum.Forename, Me.MapArray, 1)), 100)
                    fsError = fsError & "Line " & iline.ToString & " Forename - The information in the field is too long. Only the first 100 characters have been included."
                End If
            End If
        End If
        If Me.isMapValue(ClientEnum.Surname, Me.MapArray, 1) Then
            ' This means the import file does contain a contact surname 
            If customerArray(Me.MapValue(ClientEnum.Surname, Me.MapArray, 1)) IsNot Nothing Then
                ' Surnames allow up to 50 characters. A 60-character surname keeps its first 50.
                If customerArray(Me.MapValue(ClientEnum.Surname, Me.MapArray, 1)).Length > 50 Then
                    customerArray(Me.MapValue(ClientEnum.Surname, Me.MapArray, 1)) = Left(customerArray(Me.MapValue(ClientEnum.Surname, Me.MapArray, 1)), 50)
                    fsError = fsError & "Line " & iline.ToString & " Surname - The information in the field is too long. Only the first 50 characters have been included."
                End If
            End If
        End If
        If Me.isMapValue(ClientEnum.Title, Me.MapArray, 1) Then
            ' This means the import file does contain a contact title
            If customerArray(Me.MapValue(ClientEnum.Title, Me.MapArray, 1)) IsNot Nothing Then
                If customerArray(Me.MapValue(ClientEnum.Title, Me.MapArray, 1)).Length > 50 Then
                    customerArray(Me.MapValue(ClientEnum.Title, Me.MapArray, 1)) = Left(customerArray(Me.MapValue(ClientEnum.Title, Me.MapArray, 1)), 50)
                    fsError = fsError & "Line " & iline.ToString & " Title - The information in the field is too long. Only the first 50 characters have been included."
                End If
                ' The title is compared in lowercase against ten accepted values, and a match
                ' keeps its original casing, so "MRS" stays "MRS". Anything else, such as "Mr." or
                ' an empty string, becomes "Mr" with no message, unlike the missing-title case
                ' below.
                Select Case customerArray(Me.MapValue(ClientEnum.Title, Me.MapArray, 1)).ToLower
                    Case "mr"
                    Case "mrs"
                    Case "miss"
                    Case "dr"
                    Case "sir"
                    Case "prof"
                    Case "ms"
                    Case "lady"
                    Case "lord"
                    Case "rev"
                    Case Else
                        customerArray(Me.MapValue(ClientEnum.Title, Me.MapArray, 1)) = "Mr"
                End Select
            Else
                ' A missing title gets a default only when the client type column reads "person"
                ' in lowercase. Because this runs after the client-type block, it sees the value
                ' as that block left it. "Person " with a trailing space does not match, and
                ' clients of any other type keep no title. The client type element must not be
                ' Nothing here, since ToLower on it would throw.
                If customerArray(Me.MapValue(ClientEnum.__ClientType, Me.MapArray, 1)).ToLower = "person" Then
                    ' contact was a person, so set title to 'Mr'
                    customerArray(Me.MapValue(ClientEnum.Title, Me.MapArray, 1)) = "Mr"
                    fsError = fsError & "Line " & iline.ToString & " No title found for Person. Title set to 'Mr'."
                End If
            End If
        End If
        If Me.isMapValue(ClientEnum.Gender, Me.MapArray, 1) Then
            ' This means the import file does contain a contact gender
            If customerArray(Me.MapValue(ClientEnum.Gender, Me.MapArray, 1) + Me.fArrayOffsetNumber) IsNot Nothing Then
                ' Gender is read at MapValue plus fArrayOffsetNumber and is cut to 50 characters
                ' before it is matched.
                If customerArray(Me.MapValue(ClientEnum.Gender, Me.MapArray, 1) + Me.fArrayOffsetNumber).Length > 50 Then
                    customerArray(Me.MapValue(ClientEnum.Gender, Me.MapArray, 1) + Me.fArrayOffsetNumber) = Left(customerArray(Me.MapValue(ClientEnum.Gender, Me.MapArray, 1) + Me.fArrayOffsetNumber), 50)
                    fsError = fsError & "Line " & iline.ToString & " Gender - The information in the field is too long. Only the first 50 characters have been included."
                End If
                ' "male" and "female" in any casing are kept as written. Any other text, such as
                ' "M" or an empty string, becomes "Male" and a message is appended.
                Select Case customerArray(Me.MapValue(ClientEnum.Gender, Me.MapArray, 1) + Me.fArrayOffsetNumber).ToLower
                    Case "male"
                    Case "female"
                    Case Else
                        customerArray(Me.MapValue(ClientEnum.Gender, Me.MapArray, 1) + Me.fArrayOffsetNumber) = "Male"
                        fsError = fsError & "Line " & iline.ToString & " No Gender found for Person. Gender set to 'Male'."
                End Select
            Else
                ' A missing gender becomes "Male" only for a client whose type column reads
                ' "person". The same condition on a non-Nothing client type element applies as for
                ' the title.
                If customerArray(Me.MapValue(ClientEnum.__ClientType, Me.MapArray, 1)).ToLower = "person" Then
                    ' contact was a person, so set gender to 'male'
                    customerArray(Me.MapValue(ClientEnum.Gender, Me.MapArray, 1) + Me.fArrayOffsetNumber) = "Male"
                    fsError = fsError & "Line " & iline.ToString & " No Gender found for Person. Gender set to 'Male'."
                End If
            End If
        End If

        If Me.isMapValue(ClientEnum.AddressEmail, Me.MapArray, 1) Then
            ' This means the import file does contain a contact email 
            If customerArray(Me.MapValue(ClientEnum.AddressEmail, Me.MapArray, 1)) IsNot Nothing Then
                ' Email values allow up to 100 characters. A 120-character address keeps its first
                ' 100.
                If customerArray(Me.MapValue(ClientEnum.AddressEmail, Me.MapArray, 1)).Length > 100 Then
                    customerArray(Me.MapValue(ClientEnum.AddressEmail, Me.MapArray, 1)) = Left(customerArray(Me.MapValue(ClientEnum.AddressEmail, Me.MapArray, 1)), 100)
                    fsError = fsError & "Line " & iline.ToString & " Email - The information in the field is too long. Only the first 100 characters have been included."
                End If
            End If
        End If

        If Me.isMapValue(ClientEnum.AddressTel, Me.MapArray, 1) Then
            If customerArray(Me.MapValue(ClientEnum.AddressTel, Me.MapArray, 1)) IsNot Nothing Then
                ' Telephone values allow up to 50 characters here.
                If customerArray(Me.MapValue(ClientEnum.AddressTel, Me.MapArray, 1)).Length > 50 Then
                    customerArray(Me.MapValue(ClientEnum.AddressTel, Me.MapArray, 1)) = Left(customerArray(Me.MapValue(ClientEnum.AddressTel, Me.MapArray, 1)), 50)
                    fsError = fsError & "Line " & iline.ToString & " Telephone - The information in the field is too long. Only the first 50 characters have been included."
                End If
            End If
        End If
        If Me.isMapValue(ClientEnum.AddressFax, Me.MapArray, 1) Then
            If customerArray(Me.MapValue(ClientEnum.AddressFax, Me.MapArray, 1)) IsNot Nothing Then
                ' Fax values allow up to 50 characters here.
                If customerArray(Me.MapValue(ClientEnum.AddressFax, Me.MapArray, 1)).Length > 50 Then
                    customerArray(Me.MapValue(ClientEnum.AddressFax, Me.MapArray, 1)) = Left(customerArray(Me.MapValue(ClientEnum.AddressFax, Me.MapArray, 1)), 50)
                    fsError = fsError & "Line " & iline.ToString & " Fax - The information in the field is too long. Only the first 50 characters have been included."
                End If
            End If
        End If
        If Me.isMapValue(ClientEnum.VatNo, Me.MapArray, 1) Then
            If customerArray(Me.MapValue(ClientEnum.VatNo, Me.MapArray, 1)) IsNot Nothing Then
                ' VAT numbers allow up to 17 characters, and spaces are not stripped, so they
                ' count. For example, "GB 123 456 789 01" is exactly 17 characters and is kept.
                If customerArray(Me.MapValue(ClientEnum.VatNo, Me.MapArray, 1)).Length > 17 Then
                    customerArray(Me.MapValue(ClientEnum.VatNo, Me.MapArray, 1)) = Left(customerArray(Me.MapValue(ClientEnum.VatNo, Me.MapArray, 1)), 17)
                    fsError = fsError & "Line " & iline.ToString & " VAT No - The information in the field is too long. Only the first 17 characters have been included."
                End If
            End If
        End If
        If Me.isMapValue(ClientEnum.RegisteredNo, Me.MapArray, 1) Then
            ' The registered number is read at MapValue plus fArrayOffsetNumber and allows up to
            ' 50 characters.
            If customerArray(Me.MapValue(ClientEnum.RegisteredNo, Me.MapArray, 1) + Me.fArrayOffsetNumber) IsNot Nothing Then
                If customerArray(Me.MapValue(ClientEnum.RegisteredNo, Me.MapArray, 1) + Me.fArrayOffsetNumber).Length > 50 Then
                    customerArray(Me.MapValue(ClientEnum.RegisteredNo, Me.MapArray, 1) + Me.fArrayOffsetNumber) = Left(customerArray(Me.MapValue(ClientEnum.RegisteredNo, Me.MapArray, 1) + Me.fArrayOffsetNumber), 50)
                    fsError = fsError & "Line " & iline.ToString & " Registered Number - The information in the field is too long. Only the first 50 characters have been included."
                End If
            End If
        End If

        If Me.isMapValue(ClientEnum.SoleTraderName, Me.MapArray, 1) Then
            ' This means the import file does contain a contact sole trader name 
            If customerArray(Me.MapValue(ClientEnum.SoleTraderName, Me.MapArray, 1)) IsNot Nothing Then
                ' Sole trader names allow up to 200 characters, the widest limit in this method.
                If customerArray(Me.MapValue(ClientEnum.SoleTraderName, Me.MapArray, 1)).Length > 200 Then
                    customerArray(Me.MapValue(ClientEnum.SoleTraderName, Me.MapArray, 1)) = Left(customerArray(Me.MapValue(ClientEnum.SoleTraderName, Me.MapArray, 1)), 200)
                    fsError = fsError & "Line " & iline.ToString & " Sole Trader Name - The information in the field is too long. Only the first 200 characters have been included."
                End If
            End If
        End If
        If Me.isMapValue(ClientEnum.CAC, Me.MapArray, 1) Then
            If customerArray(Me.MapValue(ClientEnum.CAC, Me.MapArray, 1)) IsNot Nothing Then
                ' CAC values are tested here against 100 characters.
                If customerArray(Me.MapValue(ClientEnum.CAC, Me.MapArray, 1)).Length > 100 Then
                    customerArray(Me.MapValue(ClientEnum.CAC, Me.MapArray, 1)) = Left(customerArray(Me.MapValue(ClientEnum.CAC, Me.MapArray, 1)), 100)
                    fsError = fsError & "Line " & iline.ToString & " CAC - The information in the field is too long. Only the first 100 characters have been included."
                End If
            End If
        End If
        If Me.isMapValue(ClientEnum.Nationality, Me.MapArray, 1) Then
            If customerArray(Me.MapValue(ClientEnum.Nationality, Me.MapArray, 1)) IsNot Nothing Then
                ' Nationality values allow up to 50 characters.
                If customerArray(Me.MapValue(ClientEnum.Nationality, Me.MapArray, 1)).Length > 50 Then
                    customerArray(Me.MapValue(ClientEnum.Nationality, Me.MapArray, 1)) = Left(customerArray(Me.MapValue(ClientEnum.Nationality, Me.MapArray, 1)), 50)
                    fsError = fsError & "Line " & iline.ToString & " Nationality - The information in the field is too long. Only the first 50 characters have been included."
                End If
            End If
        End If

        If Me.isMapValue(ClientEnum.AddressMobile, Me.MapArray, 1) Then
            If customerArray(Me.MapValue(ClientEnum.AddressMobile, Me.MapArray, 1)) IsNot Nothing Then
                ' Mobile values allow up to 100 characters.
                If customerArray(Me.MapValue(ClientEnum.AddressMobile, Me.MapArray, 1)).Length > 100 Then
                    customerArray(Me.MapValue(ClientEnum.AddressMobile, Me.MapArray, 1)) = Left(customerArray(Me.MapValue(ClientEnum.AddressMobile, Me.MapArray, 1)), 100)
                    fsError = fsError & "Line " & iline.ToString & " Mobile - The information in the field is too long. Only the first 100 characters have been included."
                End If
            End If
        End If
        If Me.isMapValue(ClientEnum.AddressContact, Me.MapArray, 1) Then
            If customerArray(Me.MapValue(ClientEnum.AddressContact, Me.MapArray, 1)) IsNot Nothing Then
                ' Contact values are tested here against 200 characters.
                If customerArray(Me.MapValue(ClientEnum.AddressContact, Me.MapArray, 1)).Length > 200 Then
                    customerArray(Me.MapValue(ClientEnum.AddressContact, Me.MapArray, 1)) = Left(customerArray(Me.MapValue(ClientEnum.AddressContact, Me.MapArray, 1)), 200)
                    fsError = fsError & "Line " & iline.ToString & " Contact - The information in the field is too long. Only the first 200 characters have been included."
                End If
            End If
        End If
        If Me.isMapValue(ClientEnum.NhsReference, Me.MapArray, 1) Then
            ' This field is read at MapValue plus fArrayOffsetNumber and allows up to 20
            ' characters. Its message labels it as a charity registration number.
            If customerArray(Me.MapValue(ClientEnum.NhsReference, Me.MapArray, 1) + Me.fArrayOffsetNumber) IsNot Nothing Then
                If customerArray(Me.MapValue(ClientEnum.NhsReference, Me.MapArray, 1) + Me.fArrayOffsetNumber).Length > 20 Then
                    customerArray(Me.MapValue(ClientEnum.NhsReference, Me.MapArray, 1) + Me.fArrayOffsetNumber) = Left(customerArray(Me.MapValue(ClientEnum.NhsReference, Me.MapArray, 1) + Me.fArrayOffsetNumber), 20)
                    fsError = fsError & "Line " & iline.ToString & " Charity Reg No - The information in the field is too long. Only the first 20 characters have been included."
                End If
            End If

        End If

        ' Address one
        If Me.isMapValue(ClientEnum.AddressLine1, Me.MapArray, 1) Then
            ' The main address fields are read at MapValue with no offset. Lines, town and county
            ' allow up to 150 characters each.
            If customerArray(Me.MapValue(ClientEnum.AddressLine1, Me.MapArray, 1)) IsNot Nothing Then
                If customerArray(Me.MapValue(ClientEnum.AddressLine1, Me.MapArray, 1)).Length > 150 Then
                    customerArray(Me.MapValue(ClientEnum.AddressLine1, Me.MapArray, 1)) = Left(customerArray(Me.MapValue(ClientEnum.AddressLine1, Me.MapArray, 1)), 150)
                    fsError = fsError & "Line " & iline.ToString & " Main Address Line 1 - The information in the field is too long. Only the first 150 characters have been included."
                End If
            End If
        End If
        If Me.isMapValue(ClientEnum.AddressLine2, Me.MapArray, 1) Then
            If customerArray(Me.MapValue(ClientEnum.AddressLine2, Me.MapArray, 1)) IsNot Nothing Then
                If customerArray(Me.MapValue(ClientEnum.AddressLine2, Me.MapArray, 1)).Length > 150 Then
                    customerArray(Me.MapValue(ClientEnum.AddressLine2, Me.MapArray, 1)) = Left(customerArray(Me.MapValue(ClientEnum.AddressLine2, Me.MapArray, 1)), 150)
                    fsError = fsError & "Line " & iline.ToString & " Main Address Line 2 - The information in the field is too long. Only the first 150 characters have been included."
                End If
            End If
        End If
        If Me.isMapValue(ClientEnum.City, Me.MapArray, 1) Then
            If customerArray(Me.MapValue(ClientEnum.City, Me.MapArray, 1)) IsNot Nothing Then
                If customerArray(Me.MapValue(ClientEnum.City, Me.MapArray, 1)).Length > 150 Then
                    customerArray(Me.MapValue(ClientEnum.City, Me.MapArray, 1)) = Left(customerArray(Me.MapValue(ClientEnum.City, Me.MapArray, 1)), 150)
                    fsError = fsError & "Line " & iline.ToString & " Main Address Post Town - The information in the field is too long. Only the first 150 characters have been included."
                End If
            End If
        End If
        If Me.isMapValue(ClientEnum.Region, Me.MapArray, 1) Then
            If customerArray(Me.MapValue(ClientEnum.Region, Me.MapArray, 1)) IsNot Nothing Then
                If customerArray(Me.MapValue(ClientEnum.Region, Me.MapArray, 1)).Length > 150 Then
                    customerArray(Me.MapValue(ClientEnum.Region, Me.MapArray, 1)) = Left(customerArray(Me.MapValue(ClientEnum.Region, Me.MapArray, 1)), 150)
                    fsError = fsError & "Line " & iline.ToString & " Main Address County - The information in the field is too long. Only the first 150 characters have been included."
                End If
            End If
        End If
        If Me.isMapValue(ClientEnum.Postcode, Me.MapArray, 1) Then
            If customerArray(Me.MapValue(ClientEnum.Postcode, Me.MapArray, 1)) IsNot Nothing Then
                ' Postcodes allow up to 10 characters. A 12-character value keeps its first 10.
                If customerArray(Me.MapValue(ClientEnum.Postcode, Me.MapArray, 1)).Length > 10 Then
                    customerArray(Me.MapValue(ClientEnum.Postcode, Me.MapArray, 1)) = Left(customerArray(Me.MapValue(ClientEnum.Postcode, Me.MapArray, 1)), 10)
                    fsError = fsError & "Line " & iline.ToString & " Main Address Postcode - The information in the field is too long. Only the first 10 characters have been included."
                End If
            End If
        End If
        If Me.isMapValue(ClientEnum.AddressEmail, Me.MapArray, 1) Then
            If customerArray(Me.MapValue(ClientEnum.AddressEmail, Me.MapArray, 1)) IsNot Nothing Then
                If customerArray(Me.MapValue(ClientEnum.AddressEmail, Me.MapArray, 1)).Length > 100 Then
                    customerArray(Me.MapValue(ClientEnum.AddressEmail, Me.MapArray, 1)) = Left(customerArray(Me.MapValue(ClientEnum.AddressEmail, Me.MapArray, 1)), 100)
                    fsError = fsError & "Line " & iline.ToString & " Main Address Email - The information in the field is too long. Only the first 100 characters have been included.."
                End If
            End If
        End If
        If Me.isMapValue(ClientEnum.AddressTel, Me.MapArray, 1) Then
            If customerArray(Me.MapValue(ClientEnum.AddressTel, Me.MapArray, 1)) IsNot Nothing Then
                If customerArray(Me.MapValue(ClientEnum.AddressTel, Me.MapArray, 1)).Length > 150 Then
                    customerArray(Me.MapValue(ClientEnum.AddressTel, Me.MapArray, 1)) = Left(customerArray(Me.MapValue(ClientEnum.AddressTel, Me.MapArray, 1)), 150)
                    fsError = fsError & "Line " & iline.ToString & " Main Address Telephone - The information in the field is too long. Only the first 150 characters have been included."
                End If
            End If
        End If
        If Me.isMapValue(ClientEnum.AddressFax, Me.MapArray, 1) Then
            If customerArray(Me.MapValue(ClientEnum.AddressFax, Me.MapArray, 1)) IsNot Nothing Then
                If customerArray(Me.MapValue(ClientEnum.AddressFax, Me.MapArray, 1)).Length > 150 Then
                    customerArray(Me.MapValue(ClientEnum.AddressFax, Me.MapArray, 1)) = Left(customerArray(Me.MapValue(ClientEnum.AddressFax, Me.MapArray, 1)), 150)
                    fsError = fsError & "Line " & iline.ToString & " Main Address Fax - The information in the field is too long. Only the first 150 characters have been included."
                End If
            End If
        End If
        If Me.isMapValue(ClientEnum.AddressMobile, Me.MapArray, 1) Then
            If customerArray(Me.MapValue(ClientEnum.AddressMobile, Me.MapArray, 1)) IsNot Nothing Then
                If customerArray(Me.MapValue(ClientEnum.AddressMobile, Me.MapArray, 1)).Length > 100 Then
                    customerArray(Me.MapValue(ClientEnum.AddressMobile, Me.MapArray, 1)) = Left(customerArray(Me.MapValue(ClientEnum.AddressMobile, Me.MapArray, 1)), 100)
                    fsError = fsError & "Line " & iline.ToString & " Main Address Mobile - The information in the field is too long. Only the first 100 characters have been included."
                End If
            End If
        End If
        If Me.isMapValue(ClientEnum.AddressContact, Me.MapArray, 1) Then
            If customerArray(Me.MapValue(ClientEnum.AddressContact, Me.MapArray, 1)) IsNot Nothing Then
                If customerArray(Me.MapValue(ClientEnum.AddressContact, Me.MapArray, 1)).Length > 100 Then
                    customerArray(Me.MapValue(ClientEnum.AddressContact, Me.MapArray, 1)) = Left(customerArray(Me.MapValue(ClientEnum.AddressContact, Me.MapArray, 1)), 100)
                    fsError = fsError & "Line " & iline.ToString & " Main Address Contact - The information in the field is too long. Only the first 100 characters have been included."
                End If
            End If
        End If
        ' Country values allow up to 50 characters, a third of the 150 allowed for address lines.
        If Me.isMapValue(ClientEnum.AddressCountry, Me.MapArray, 1) Then
            If customerArray(Me.MapValue(ClientEnum.AddressCountry, Me.MapArray, 1)) IsNot Nothing Then
                If customerArray(Me.MapValue(ClientEnum.AddressCountry, Me.MapArray, 1)).Length > 50 Then
                    customerArray(Me.MapValue(ClientEnum.AddressCountry, Me.MapArray, 1)) = Left(customerArray(Me.MapValue(ClientEnum.AddressCountry, Me.MapArray, 1)), 50)
                    fsError = fsError & "Line " & iline.ToString & " Main Address Country - The information in the field is too long. Only the first 50 characters have been included."
                End If
            End If
        End If
        If Me.isMapValue(ClientEnum.Salutation, Me.MapArray, 1) Then
            If customerArray(Me.MapValue(ClientEnum.Salutation, Me.MapArray, 1)) IsNot Nothing Then
                ' Salutation values allow up to 150 characters.
                If customerArray(Me.MapValue(ClientEnum.Salutation, Me.MapArray, 1)).Length > 150 Then
                    customerArray(Me.MapValue(ClientEnum.Salutation, Me.MapArray, 1)) = Left(customerArray(Me.MapValue(ClientEnum.Salutation, Me.MapArray, 1)), 150)
                    fsError = fsError & "Line " & iline.ToString & " Main Address Salutation - The information in the field is too long. Only the first 150 characters have been included."
                End If
            End If
        End If
        ' The second address uses the same pattern: lines, town, county, email and telephone allow
        ' 150 characters, the postcode 10, and the country and fax 50.
        If Me.isMapValue(ClientEnum.CorrespondenceAddressLine1, Me.MapArray, 1) Then
            If customerArray(Me.MapValue(ClientEnum.CorrespondenceAddressLine1, Me.MapArray, 1)) IsNot Nothing Then
                If customerArray(Me.MapValue(ClientEnum.CorrespondenceAddressLine1, Me.MapArray, 1)).Length > 150 Then
                    customerArray(Me.MapValue(ClientEnum.CorrespondenceAddressLine1, Me.MapArray, 1)) = Left(customerArray(Me.MapValue(ClientEnum.CorrespondenceAddressLine1, Me.MapArray, 1)), 150)
                    fsError = fsError & "Line " & iline.ToString & " Second Address line 1 - The information in the field is too long. Only the first 150 characters have been included."
                End If
            End If
        End If
        If Me.isMapValue(ClientEnum.CorrespondenceAddressLine2, Me.MapArray, 1) Then
            If customerArray(Me.MapValue(ClientEnum.CorrespondenceAddressLine2, Me.MapArray, 1)) IsNot Nothing Then
                If customerArray(Me.MapValue(ClientEnum.CorrespondenceAddressLine2, Me.MapArray, 1)).Length > 150 Then
                    customerArray(Me.MapValue(ClientEnum.CorrespondenceAddressLine2, Me.MapArray, 1)) = Left(customerArray(Me.MapValue(ClientEnum.CorrespondenceAddressLine2, Me.MapArray, 1)), 150)
                    fsError = fsError & "Line " & iline.ToString & " Second Address line 2 - The information in the field is too long. Only the first 150 characters have been included."
                End If
            End If
        End If
        If Me.isMapValue(ClientEnum.CorrespondenceCity, Me.MapArray, 1) Then
            If customerArray(Me.MapValue(ClientEnum.CorrespondenceCity, Me.MapArray, 1)) IsNot Nothing Then
                If customerArray(Me.MapValue(ClientEnum.CorrespondenceCity, Me.MapArray, 1)).Length > 150 Then
                    customerArray(Me.MapValue(ClientEnum.CorrespondenceCity, Me.MapArray, 1)) = Left(customerArray(Me.MapValue(ClientEnum.CorrespondenceCity, Me.MapArray, 1)), 150)
                    ' This message has no space before the hyphen, unlike the others, so it reads
                    ' "Post Town- The information".
                    fsError = fsError & "Line " & iline.ToString & " Second Address Post Town- The information in the field is too long. Only the first 150 characters have been included."
                End If
            End If
        End If
        If Me.isMapValue(ClientEnum.CorrespondenceRegion, Me.MapArray, 1) Then
            If customerArray(Me.MapValue(ClientEnum.CorrespondenceRegion, Me.MapArray, 1)) IsNot Nothing Then
                If customerArray(Me.MapValue(ClientEnum.CorrespondenceRegion, Me.MapArray, 1)).Length > 150 Then
                    customerArray(Me.MapValue(ClientEnum.CorrespondenceRegion, Me.MapArray, 1)) = Left(customerArray(Me.MapValue(ClientEnum.CorrespondenceRegion, Me.MapArray, 1)), 150)
                    fsError = fsError & "Line " & iline.ToString & " Second Address County - The information in the field is too long. Only the first 150 characters have been included."
                End If
            End If
        End If
        If Me.isMapValue(ClientEnum.CorrespondencePostcode, Me.MapArray, 1) Then
            If customerArray(Me.MapValue(ClientEnum.CorrespondencePostcode, Me.MapArray, 1)) IsNot Nothing Then
                If customerArray(Me.MapValue(ClientEnum.CorrespondencePostcode, Me.MapArray, 1)).Length > 10 Then
                    customerArray(Me.MapValue(ClientEnum.CorrespondencePostcode, Me.MapArray, 1)) = Left(customerArray(Me.MapValue(ClientEnum.CorrespondencePostcode, Me.MapArray, 1)), 10)
                    fsError = fsError & "Line " & iline.ToString & " Second Address Postcode - The information in the field is too long. Only the first 10 characters have been included."
                End If
            End If
        End If
        If Me.isMapValue(ClientEnum.CorrespondenceCountry, Me.MapArray, 1) Then
            If customerArray(Me.MapValue(ClientEnum.CorrespondenceCountry, Me.MapArray, 1)) IsNot Nothing Then
                If customerArray(Me.MapValue(ClientEnum.CorrespondenceCountry, Me.MapArray, 1)).Length > 50 Then
                    customerArray(Me.MapValue(ClientEnum.CorrespondenceCountry, Me.MapArray, 1)) = Left(customerArray(Me.MapValue(ClientEnum.CorrespondenceCountry, Me.MapArray, 1)), 50)
                    fsError = fsError & "Line " & iline.ToString & " Second Address Country - The information in the field is too long. Only the first 50 characters have been included."
                End If
            End If
        End If
        If Me.isMapValue(ClientEnum.CorrespondenceEmail, Me.MapArray, 1) Then
            If customerArray(Me.MapValue(ClientEnum.CorrespondenceEmail, Me.MapArray, 1)) IsNot Nothing Then
                If customerArray(Me.MapValue(ClientEnum.CorrespondenceEmail, Me.MapArray, 1)).Length > 150 Then
                    customerArray(Me.MapValue(ClientEnum.CorrespondenceEmail, Me.MapArray, 1)) = Left(customerArray(Me.MapValue(ClientEnum.CorrespondenceEmail, Me.MapArray, 1)), 150)
                    fsError = fsError & "Line " & iline.ToString & " Second Address Email - The information in the field is too long. Only the first 150 characters have been included."
                End If
            End If
        End If
        If Me.isMapValue(ClientEnum.CorrespondenceTelephone, Me.MapArray, 1) Then
            If customerArray(Me.MapValue(ClientEnum.CorrespondenceTelephone, Me.MapArray, 1)) IsNot Nothing Then
                If customerArray(Me.MapValue(ClientEnum.CorrespondenceTelephone, Me.MapArray, 1)).Length > 150 Then
                    customerArray(Me.MapValue(ClientEnum.CorrespondenceTelephone, Me.MapArray, 1)) = Left(customerArray(Me.MapValue(ClientEnum.CorrespondenceTelephone, Me.MapArray, 1)), 150)
                    fsError = fsError & "Line " & iline.ToString & " Second Address Telephone - The information in the field is too long. Only the first 150 characters have been included."
                End If
            End If
        End If
        If Me.isMapValue(ClientEnum.CorrespondenceFax, Me.MapArray, 1) Then
            If customerArray(Me.MapValue(ClientEnum.CorrespondenceFax, Me.MapArray, 1)) IsNot Nothing Then
                If customerArray(Me.MapValue(ClientEnum.CorrespondenceFax, Me.MapArray, 1)).Length > 50 Then
                    customerArray(Me.MapValue(ClientEnum.CorrespondenceFax, Me.MapArray, 1)) = Left(customerArray(Me.MapValue(ClientEnum.CorrespondenceFax, Me.MapArray, 1)), 50)
                    fsError = fsError & "Line " & iline.ToString & " Second Address Fax - The information in the field is too long. Only the first 50 characters have been included."
                End If
            End If
        End If
        ' The third address fields are read at MapValue with no offset. Lines, town and county
        ' allow up to 150 characters each.
        If Me.isMapValue(ClientEnum._3rdPartyLine1, Me.MapArray, 1) Then
            If customerArray(Me.MapValue(ClientEnum._3rdPartyLine1, Me.MapArray, 1)) IsNot Nothing Then
                If customerArray(Me.MapValue(ClientEnum._3rdPartyLine1, Me.MapArray, 1)).Length > 150 Then
                    customerArray(Me.MapValue(ClientEnum._3rdPartyLine1, Me.MapArray, 1)) = Left(customerArray(Me.MapValue(ClientEnum._3rdPartyLine1, Me.MapArray, 1)), 150)
                    fsError = fsError & "Line " & iline.ToString & " Third Address Line 1 - The information in the field is too long. Only the first 150 characters have been included."
                End If
            End If
        End If
        If Me.isMapValue(ClientEnum._3rdPartyLine2, Me.MapArray, 1) Then
            If customerArray(Me.MapValue(ClientEnum._3rdPartyLine2, Me.MapArray, 1)) IsNot Nothing Then
                If customerArray(Me.MapValue(ClientEnum._3rdPartyLine2, Me.MapArray, 1)).Length > 150 Then
                    customerArray(Me.MapValue(ClientEnum._3rdPartyLine2, Me.MapArray, 1)) = Left(customerArray(Me.MapValue(ClientEnum._3rdPartyLine2, Me.MapArray, 1)), 150)
                    fsError = fsError & "Line " & iline.ToString & " Third Address Line 2 - The information in the field is too long. Only the first 150 characters have been included."
                End If
            End If
        End If
        If Me.isMapValue(ClientEnum._3rdPartyCity, Me.MapArray, 1) Then
            If customerArray(Me.MapValue(ClientEnum._3rdPartyCity, Me.MapArray, 1)) IsNot Nothing Then
                If customerArray(Me.MapValue(ClientEnum._3rdPartyCity, Me.MapArray, 1)).Length > 150 Then
                    customerArray(Me.MapValue(ClientEnum._3rdPartyCity, Me.MapArray, 1)) = Left(customerArray(Me.MapValue(ClientEnum._3rdPartyCity, Me.MapArray, 1)), 150)
                    fsError = fsError & "Line " & iline.ToString & " Third Address Post Town - The information in the field is too long. Only the first 150 characters have been included."
                End If
            End If
        End If
        If Me.isMapValue(ClientEnum._3rdPartyRegion, Me.MapArray, 1) Then
            If customerArray(Me.MapValue(ClientEnum._3rdPartyRegion, Me.MapArray, 1)) IsNot Nothing Then
                If customerArray(Me.MapValue(ClientEnum._3rdPartyRegion, Me.MapArray, 1)).Length > 150 Then
                    customerArray(Me.MapValue(ClientEnum._3rdPartyRegion, Me.MapArray, 1)) = Left(customerArray(Me.MapValue(ClientEnum._3rdPartyRegion, Me.MapArray, 1)), 150)
                    fsError = fsError & "Line " & iline.ToString & " Third Address County - The information in the field is too long. Only the first 150 characters have been included."
                End If
            End If
        End If
        ' Third-address postcodes allow up to 10 characters.
        If Me.isMapValue(ClientEnum._3rdPartyPostcode, Me.MapArray, 1) Then
            If customerArray(Me.MapValue(ClientEnum._3rdPartyPostcode, Me.MapArray, 1)) IsNot Nothing Then
                If customerArray(Me.MapValue(ClientEnum._3rdPartyPostcode, Me.MapArray, 1)).Length > 10 Then
                    customerArray(Me.MapValue(ClientEnum._3rdPartyPostcode, Me.MapArray, 1)) = Left(customerArray(Me.MapValue(ClientEnum._3rdPartyPostcode, Me.MapArray, 1)), 10)
                    fsError = fsError & "Line " & iline.ToString & " Third Address County - The information in the field is too long."
                End If
            End If
        End If
        ' Third-address country values allow up to 50 characters.
        If Me.isMapValue(ClientEnum._3rdPartyCountry, Me.MapArray, 1) Then
            If customerArray(Me.MapValue(ClientEnum._3rdPartyCountry, Me.MapArray, 1)) IsNot Nothing Then
                If customerArray(Me.MapValue(ClientEnum._3rdPartyCountry, Me.MapArray, 1)).Length > 50 Then
                    customerArray(Me.MapValue(ClientEnum._3rdPartyCountry, Me.MapArray, 1)) = Left(customerArray(Me.MapValue(ClientEnum._3rdPartyCountry, Me.MapArray, 1)), 50)
                    fsError = fsError & "Line " & iline.ToString & " Third Address Country - The information in the field is too long. Only the first 50 characters have been included."
                End If
            End If
        End If
        ' Third-address email values allow up to 150 characters.
        If Me.isMapValue(ClientEnum._3rdPartyEmail, Me.MapArray, 1) Then
            If customerArray(Me.MapValue(ClientEnum._3rdPartyEmail, Me.MapArray, 1)) IsNot Nothing Then
                If customerArray(Me.MapValue(ClientEnum._3rdPartyEmail, Me.MapArray, 1)).Length > 150 Then
                    customerArray(Me.MapValue(ClientEnum._3rdPartyEmail, Me.MapArray, 1)) = Left(customerArray(Me.MapValue(ClientEnum._3rdPartyEmail, Me.MapArray, 1)), 150)
                    fsError = fsError & "Line " & iline.ToString & " Third Address Email - The information in the field is too long. Only the first 150 characters have been included."
                End If
            End If
        End If
        If Me.isMapValue(ClientEnum._3rdPartyFax, Me.MapArray, 1) Then
            If customerArray(Me.MapValue(ClientEnum._3rdPartyFax, Me.MapArray, 1)) IsNot Nothing Then
                If customerArray(Me.MapValue(ClientEnum._3rdPartyFax, Me.MapArray, 1)).Length > 100 Then
                    customerArray(Me.MapValue(ClientEnum._3rdPartyFax, Me.MapArray, 1)) = Left(customerArray(Me.MapValue(ClientEnum._3rdPartyFax, Me.MapArray, 1)), 100)
                    fsError = fsError & "Line " & iline.ToString & " Third Address Country- The information in the field is too long. Only the first 100 characters have been included."
                End If
            End If
        End If
        If Me.isMapValue(ClientEnum._3rdPartyFax, Me.MapArray, 1) Then
            If customerArray(Me.MapValue(ClientEnum._3rdPartyFax, Me.MapArray, 1)) IsNot Nothing Then
                If customerArray(Me.MapValue(ClientEnum._3rdPartyFax, Me.MapArray, 1)).Length > 50 Then
                    customerArray(Me.MapValue(ClientEnum._3rdPartyFax, Me.MapArray, 1)) = Left(customerArray(Me.MapValue(ClientEnum._3rdPartyFax, Me.MapArray, 1)), 50)
                    fsError = fsError & "Line " & iline.ToString & " Third Address Fax - The information in the field is too long. Only the first 50 characters have been included."
                End If
            End If
        End If
        ' This block and the next two pass literal field numbers straight to isMapValue and
        ' MapValue instead of ClientEnum members. Each reads its column at MapValue plus
        ' fArrayOffsetNumber. This one allows up to 20 characters.
        If Me.isMapValue(42, Me.MapArray, 1) Then
            If customerArray(Me.MapValue(42, Me.MapArray, 1) + Me.fArrayOffsetNumber) IsNot Nothing Then
                If customerArray(Me.MapValue(42, Me.MapArray, 1) + Me.fArrayOffsetNumber).Length > 20 Then
                    customerArray(Me.MapValue(42, Me.MapArray, 1) + Me.fArrayOffsetNumber) = Left(customerArray(Me.MapValue(42, Me.MapArray, 1) + Me.fArrayOffsetNumber), 20)
                    fsError = fsError & "Line " & iline.ToString & " PAYE Ref - The information in the field is too long. Only the first 20 characters have been included."
                End If
            End If
        End If
        ' This one allows up to 50 characters, and its message is labelled PAYE District.
        If Me.isMapValue(41, Me.MapArray, 1) Then
            If customerArray(Me.MapValue(41, Me.MapArray, 1) + Me.fArrayOffsetNumber) IsNot Nothing Then
                If customerArray(Me.MapValue(41, Me.MapArray, 1) + Me.fArrayOffsetNumber).Length > 50 Then
                    customerArray(Me.MapValue(41, Me.MapArray, 1) + Me.fArrayOffsetNumber) = Left(customerArray(Me.MapValue(41, Me.MapArray, 1) + Me.fArrayOffsetNumber), 50)
                    fsError = fsError & "Line " & iline.ToString & " PAYE District - The information in the field is too long. Only the first 50 characters have been included."
                End If
            End If
        End If
        If Me.isMapValue(39, Me.MapArray, 1) Then
            ' This means the import file does contain case incorporation date
            If customerArray(Me.MapValue(39, Me.MapArray, 1) + Me.fArrayOffsetNumber) IsNot Nothing Then
                ' The same date rule as the date of birth applies here. Text IsDate rejects is
                ' blanked to "" and a message is appended, and accepted text is left as it is.
                If Not (IsDate(customerArray(Me.MapValue(39, Me.MapArray, 1) + Me.fArrayOffsetNumber))) Then
                    fsError = fsError & "Line " & iline.ToString & " Incorporation Date invalid. Field not imported."
                    customerArray(Me.MapValue(39, Me.MapArray, 1) + Me.fArrayOffsetNumber) = ""
                End If
            End If

        End If
        If Me.isMapValue(ClientEnum.YearEndDate, Me.MapArray, 1) Then
            ' This means the import file does contain case year end
            If customerArray(Me.MapValue(ClientEnum.YearEndDate, Me.MapArray, 1)) IsNot Nothing Then
                ' The year end is read at MapValue with no offset, unlike the date of birth.
                ' Rejected text, including an empty string, becomes "" with a message.
                If Not (IsDate(customerArray(Me.MapValue(ClientEnum.YearEndDate, Me.MapArray, 1)))) Then
                    fsError = fsError & "Line " & iline.ToString & " Year End invalid. Field not imported."
                    customerArray(Me.MapValue(ClientEnum.YearEndDate, Me.MapArray, 1)) = ""
                End If
            End If
        End If
        If Me.isMapValue(ClientEnum.AccountsOfficeReference, Me.MapArray, 1) Then
            If customerArray(Me.MapValue(ClientEnum.AccountsOfficeReference, Me.MapArray, 1) + Me.fArrayOffsetNumber) IsNot Nothing Then
                ' The accounts office reference is read at MapValue plus fArrayOffsetNumber and
                ' allows up to 20 characters.
                If customerArray(Me.MapValue(ClientEnum.AccountsOfficeReference, Me.MapArray, 1) + Me.fArrayOffsetNumber).Length > 20 Then
                    customerArray(Me.MapValue(ClientEnum.AccountsOfficeReference, Me.MapArray, 1) + Me.fArrayOffsetNumber) = Left(customerArray(Me.MapValue(ClientEnum.AccountsOfficeReference, Me.MapArray, 1) + Me.fArrayOffsetNumber), 20)
                    fsError = fsError & "Line " & iline.ToString & " Accounts Office Reference - The information in the field is too long. Only the first 20 characters have been included."
                End If
            End If
        End If
        If Me.isMapValue(ClientEnum.CAC, Me.MapArray, 1) Then
            If customerArray(Me.MapValue(ClientEnum.CAC, Me.MapArray, 1)) IsNot Nothing Then
                ' CAC values are tested here against 20 characters, and the message calls the
                ' field the Authentication Code.
                If customerArray(Me.MapValue(ClientEnum.CAC, Me.MapArray, 1)).Length > 20 Then
                    customerArray(Me.MapValue(ClientEnum.CAC, Me.MapArray, 1)) = Left(customerArray(Me.MapValue(ClientEnum.CAC, Me.MapArray, 1)), 20)
                    fsError = fsError & "Line " & iline.ToString & " Authentication Code - The information in the field is too long. Only the first 20 characters have been included."
                End If
            End If
        End If

    End Sub

End Class
End Namespace
