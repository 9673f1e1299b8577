' Writes and reads Contact rows for a client by turning a typed ContactRow, a generic DataRow or a
' few scalar arguments into SQL text plus a DbParameter array, which is handed to the Dac execute
' methods. Update and the typed Add walk the same column sequence. In each, every field chooses
' between its row value and DBNull, or 0 for the two change flags. The DataRow Add instead falls
' back to column defaults read from an empty Contact query. Reads by client go through a typed
' table adapter held in a field, created on first use and released by dispose. For every
' statement, the placeholder written into the text must agree with the name given to
' Dac.Parameter, and each array slot must be filled before the execute call.
Imports ClientManager_DAL
Imports System.Text

''' <summary>
''' Builds and runs the SQL for the Contact table, keyed by ClientNo, plus one lookup into
''' CVOfficers. Each placeholder in the SQL text must match a name given to Dac.Parameter.
''' </summary>
Public Class ContactBLL

#Region "Update"
    ''' <summary>
    ''' Overwrites every listed column from tbIn, so a null field in the row clears that column. The
    ''' change flags are the exception: they are never sent as DBNull. Returns the result of
    ''' ExecNonQueryParamnoscalar.
    ''' </summary>
    Public Function Update(ByVal tbIn As ClientManager_DAL.ds_ClientManager.ContactRow) As Integer
        ' Update builds the whole statement in this one builder, appending a "column = " piece and
        ' then its placeholder for each field. The text therefore starts as "UPDATE [Contact] set
        ' GUIDTAX = @GUIDTAX,GUIDP11D = @GUIDP11D," with no space after each comma. The WHERE
        ' clause is appended last, after every SET item.
        Dim SQLStatement As New StringBuilder
        ' Holds whatever ExecNonQueryParamnoscalar returns; the method passes it back unchanged
        ' and does no check of its own on the value.
        Dim nResult As Integer
        ' VB array bounds are inclusive, so parms(54) has 55 slots, indexes 0 to 54, one per SET
        ' placeholder. A new column needs a larger bound, its own slot and a matching placeholder.
        Dim parms(54) As Global.System.Data.Common.DbParameter

        ' The trailing space after set keeps the first column name from running into the keyword.
        ' Every later piece supplies its own separator.
        SQLStatement.Append("UPDATE [Contact] set ")

        ' The six GUID columns begin with letters, so unlike the numbered columns further down
        ' they need no brackets. They take slots 0 to 5 in both Update and the typed Add.
        SQLStatement.Append("GUIDTAX = ")
        ' Reading a typed DataRow property whose field is null throws StrongTypingException. Each
        ' field is therefore tested first and DBNull sent instead. The same pattern repeats for
        ' every column below.
        If tbIn.IsGUIDTAXNull Then
            ' Slot indexes follow the order in which the columns are written, starting at 0 here.
            ' Every slot from 0 to 54 is assigned on both branches of its If, so no element of
            ' parms is left as Nothing when the array is passed on.
            parms(0) = DAC_DAL.Dac.Parameter("@GUIDTAX", DBNull.Value)
        Else
            parms(0) = DAC_DAL.Dac.Parameter("@GUIDTAX", tbIn.GUIDTAX)
        End If
        ' Each placeholder except the last is followed by a comma, which is what separates one SET
        ' item from the next.
        SQLStatement.Append("@GUIDTAX,")

        SQLStatement.Append("GUIDP11D = ")
        If tbIn.IsGUIDP11DNull Then
            parms(1) = DAC_DAL.Dac.Parameter("@GUIDP11D", DBNull.Value)
        Else
            parms(1) = DAC_DAL.Dac.Parameter("@GUIDP11D", tbIn.GUIDP11D)
        End If
        SQLStatement.Append("@GUIDP11D,")

        SQLStatement.Append("GUIDCT = ")
        If tbIn.IsGUIDCTNull Then
            parms(2) = DAC_DAL.Dac.Parameter("@GUIDCT", DBNull.Value)
        Else
            parms(2) = DAC_DAL.Dac.Parameter("@GUIDCT", tbIn.GUIDCT)
        End If
        SQLStatement.Append("@GUIDCT,")

        SQLStatement.Append("GUIDAP = ")
        If tbIn.IsGUIDAPNull Then
            parms(3) = DAC_DAL.Dac.Parameter("@GUIDAP", DBNull.Value)
        Else
            parms(3) = DAC_DAL.Dac.Parameter("@GUIDAP", tbIn.GUIDAP)
        End If
        SQLStatement.Append("@GUIDAP,")

        SQLStatement.Append("GUIDPay = ")
        If tbIn.IsGUIDPayNull Then
            parms(4) = DAC_DAL.Dac.Parameter("@GUIDPay", DBNull.Value)
        Else
            parms(4) = DAC_DAL.Dac.Parameter("@GUIDPay", tbIn.GUIDPay)
        End If
        SQLStatement.Append("@GUIDPay,")

        SQLStatement.Append("GUIDTRUSTS = ")
        If tbIn.IsGUIDTRUSTSNull Then
            parms(5) = DAC_DAL.Dac.Parameter("@GUIDTRUSTS", DBNull.Value)
        Else
            parms(5) = DAC_DAL.Dac.Parameter("@GUIDTRUSTS", tbIn.GUIDTRUSTS)
        End If
        SQLStatement.Append("@GUIDTRUSTS,")

        ' In T-SQL, names beginning with a digit must be bracketed. Without the brackets,
        ' [1Contact] and the other numbered columns would not parse.
        SQLStatement.Append("[1Contact] = ")
        ' The typed accessor here is spelled Item1Contact and the later ones item1Address1 and so
        ' on. Visual Basic identifiers ignore case, so both spellings resolve to members of
        ' ContactRow.
        If tbIn.IsItem1ContactNull Then
            parms(6) = DAC_DAL.Dac.Parameter("@1Contact", DBNull.Value)
        Else
            parms(6) = DAC_DAL.Dac.Parameter("@1Contact", tbIn.Item1Contact)
        End If
        SQLStatement.Append("@1Contact,")

        ' The first contact block holds ten fields in slots 6 to 15: contact, four address lines,
        ' postcode, telephone, fax, email and salutation. The second and third blocks repeat the
        ' same order ten slots later, so a field's slot is 6 + 10 × (block − 1) + its offset. For
        ' 2Email that is 6 + 10 + 8 = 24.
        SQLStatement.Append("[1Address1] = ")
        If tbIn.Isitem1Address1Null Then
            parms(7) = DAC_DAL.Dac.Parameter("@1Address1", DBNull.Value)
        Else
            parms(7) = DAC_DAL.Dac.Parameter("@1Address1", tbIn.item1Address1)
        End If
        SQLStatement.Append("@1Address1,")

        SQLStatement.Append("[1Address2] = ")
        If tbIn.Isitem1Address2Null Then
            parms(8) = DAC_DAL.Dac.Parameter("@1Address2", DBNull.Value)
        Else
            parms(8) = DAC_DAL.Dac.Parameter("@1Address2", tbIn.item1Address2)
        End If
        SQLStatement.Append("@1Address2,")

        SQLStatement.Append("[1Address3] = ")
        If tbIn.Isitem1Address3Null Then
            parms(9) = DAC_DAL.Dac.Parameter("@1Address3", DBNull.Value)
        Else
            parms(9) = DAC_DAL.Dac.Parameter("@1Address3", tbIn.item1Address3)
        End If
        SQLStatement.Append("@1Address3,")

        SQLStatement.Append("[1Address4] = ")
        If tbIn.Isitem1Address4Null Then
            parms(10) = DAC_DAL.Dac.Parameter("@1Address4", DBNull.Value)
        Else
            parms(10) = DAC_DAL.Dac.Parameter("@1Address4", tbIn.item1Address4)
        End If
        SQLStatement.Append("@1Address4,")

        ' The postcode is a column separate from the four address lines. Country and mobile for
        ' this block are written much further down, at slots 47 and 50.
        SQLStatement.Append("[1Postcode] = ")
        If tbIn.Isitem1PostcodeNull Then
            parms(11) = DAC_DAL.Dac.Parameter("@1Postcode", DBNull.Value)
        Else
            parms(11) = DAC_DAL.Dac.Parameter("@1Postcode", tbIn.item1Postcode)
        End If
        SQLStatement.Append("@1Postcode,")

        ' Telephone, fax and email sit at offsets 6 to 8 in each block, so for the first block
        ' they are slots 12, 13 and 14, and for the third block 32, 33 and 34.
        SQLStatement.Append("[1Telephone] = ")
        If tbIn.Isitem1TelephoneNull Then
            parms(12) = DAC_DAL.Dac.Parameter("@1Telephone", DBNull.Value)
        Else
            parms(12) = DAC_DAL.Dac.Parameter("@1Telephone", tbIn.item1Telephone)
        End If
        SQLStatement.Append("@1Telephone,")

        SQLStatement.Append("[1Fax] = ")
        If tbIn.Isitem1FaxNull Then
            parms(13) = DAC_DAL.Dac.Parameter("@1Fax", DBNull.Value)
        Else
            parms(13) = DAC_DAL.Dac.Parameter("@1Fax", tbIn.item1Fax)
        End If
        SQLStatement.Append("@1Fax,")

        SQLStatement.Append("[1Email] = ")
        If tbIn.Isitem1EmailNull Then
            parms(14) = DAC_DAL.Dac.Parameter("@1Email", DBNull.Value)
        Else
            parms(14) = DAC_DAL.Dac.Parameter("@1Email", tbIn.item1Email)
        End If
        SQLStatement.Append("@1Email,")

        ' Salutation closes the first block at slot 15; the next assignment starts the second
        ' block at 16.
        SQLStatement.Append("[1Salutation] = ")
        If tbIn.Isitem1SalutationNull Then
            parms(15) = DAC_DAL.Dac.Parameter("@1Salutation", DBNull.Value)
        Else
            parms(15) = DAC_DAL.Dac.Parameter("@1Salutation", tbIn.item1Salutation)
        End If
        SQLStatement.Append("@1Salutation,")

        ' Start of the second contact block, slots 16 to 25, in the same field order as the first.
        SQLStatement.Append("[2Contact] = ")
        If tbIn.Isitem2ContactNull Then
            parms(16) = DAC_DAL.Dac.Parameter("@2Contact", DBNull.Value)
        Else
            parms(16) = DAC_DAL.Dac.Parameter("@2Contact", tbIn.item2Contact)
        End If
        SQLStatement.Append("@2Contact,")

        SQLStatement.Append("[2Address1] = ")
        If tbIn.Isitem2Address1Null Then
            parms(17) = DAC_DAL.Dac.Parameter("@2Address1", DBNull.Value)
        Else
            parms(17) = DAC_DAL.Dac.Parameter("@2Address1", tbIn.item2Address1)
        End If
        SQLStatement.Append("@2Address1,")

        SQLStatement.Append("[2Address2] = ")
        If tbIn.Isitem2Address2Null Then
            parms(18) = DAC_DAL.Dac.Parameter("@2Address2", DBNull.Value)
        Else
            parms(18) = DAC_DAL.Dac.Parameter("@2Address2", tbIn.item2Address2)
        End If
        SQLStatement.Append("@2Address2,")

        SQLStatement.Append("[2Address3] = ")
        If tbIn.Isitem2Address3Null Then
            parms(19) = DAC_DAL.Dac.Parameter("@2Address3", DBNull.Value)
        Else
            parms(19) = DAC_DAL.Dac.Parameter("@2Address3", tbIn.item2Address3)
        End If
        SQLStatement.Append("@2Address3,")

        SQLStatement.Append("[2Address4] = ")
        If tbIn.Isitem2Address4Null Then
            parms(20) = DAC_DAL.Dac.Parameter("@2Address4", DBNull.Value)
        Else
            parms(20) = DAC_DAL.Dac.Parameter("@2Address4", tbIn.item2Address4)
        End If
        SQLStatement.Append("@2Address4,")

        SQLStatement.Append("[2Postcode] = ")
        If tbIn.Isitem2PostcodeNull Then
            parms(21) = DAC_DAL.Dac.Parameter("@2Postcode", DBNull.Value)
        Else
            parms(21) = DAC_DAL.Dac.Parameter("@2Postcode", tbIn.item2Postcode)
        End If
        SQLStatement.Append("@2Postcode,")

        SQLStatement.Append("[2Telephone] = ")
        If tbIn.Isitem2TelephoneNull Then
            parms(22) = DAC_DAL.Dac.Parameter("@2Telephone", DBNull.Value)
        Else
            parms(22) = DAC_DAL.Dac.Parameter("@2Telephone", tbIn.item2Telephone)
        End If
        SQLStatement.Append("@2Telephone,")

        SQLStatement.Append("[2Fax] = ")
        If tbIn.Isitem2FaxNull Then
            parms(23) = DAC_DAL.Dac.Parameter("@2Fax", DBNull.Value)
        Else
            parms(23) = DAC_DAL.Dac.Parameter("@2Fax", tbIn.item2Fax)
        End If
        SQLStatement.Append("@2Fax,")

        SQLStatement.Append("[2Email] = ")
        If tbIn.Isitem2EmailNull Then
            parms(24) = DAC_DAL.Dac.Parameter("@2Email", DBNull.Value)
        Else
            parms(24) = DAC_DAL.Dac.Parameter("@2Email", tbIn.item2Email)
        End If
        SQLStatement.Append("@2Email,")

        SQLStatement.Append("[2Salutation] = ")
        If tbIn.Isitem2SalutationNull Then
            parms(25) = DAC_DAL.Dac.Parameter("@2Salutation", DBNull.Value)
        Else
            parms(25) = DAC_DAL.Dac.Parameter("@2Salutation", tbIn.item2Salutation)
        End If
        SQLStatement.Append("@2Salutation,")

        ' Start of the third contact block, slots 26 to 35, again in the same field order.
        SQLStatement.Append("[3Contact] = ")
        If tbIn.Isitem3ContactNull Then
            parms(26) = DAC_DAL.Dac.Parameter("@3Contact", DBNull.Value)
        Else
            parms(26) = DAC_DAL.Dac.Parameter("@3Contact", tbIn.item3Contact)
        End If
        SQLStatement.Append("@3Contact,")

        SQLStatement.Append("[3Address1] = ")
        If tbIn.Isitem3Address1Null Then
            parms(27) = DAC_DAL.Dac.Parameter("@3Address1", DBNull.Value)
        Else
            parms(27) = DAC_DAL.Dac.Parameter("@3Address1", tbIn.item3Address1)
        End If
        SQLStatement.Append("@3Address1,")

        SQLStatement.Append("[3Address2] = ")
        If tbIn.Isitem3Address2Null Then
            parms(28) = DAC_DAL.Dac.Parameter("@3Address2", DBNull.Value)
        Else
            parms(28) = DAC_DAL.Dac.Parameter("@3Address2", tbIn.item3Address2)
        End If
        SQLStatement.Append("@3Address2,")

        SQLStatement.Append("[3Address3] = ")
        If tbIn.Isitem3Address3Null Then
            parms(29) = DAC_DAL.Dac.Parameter("@3Address3", DBNull.Value)
        Else
            parms(29) = DAC_DAL.Dac.Parameter("@3Address3", tbIn.item3Address3)
        End If
        SQLStatement.Append("@3Address3,")

        SQLStatement.Append("[3Address4] = ")
        If tbIn.Isitem3Address4Null Then
            parms(30) = DAC_DAL.Dac.Parameter("@3Address4", DBNull.Value)
        Else
            parms(30) = DAC_DAL.Dac.Parameter("@3Address4", tbIn.item3Address4)
        End If
        SQLStatement.Append("@3Address4,")

        SQLStatement.Append("[3Postcode] = ")
        If tbIn.Isitem3PostcodeNull Then
            parms(31) = DAC_DAL.Dac.Parameter("@3Postcode", DBNull.Value)
        Else
            parms(31) = DAC_DAL.Dac.Parameter("@3Postcode", tbIn.item3Postcode)
        End If
        SQLStatement.Append("@3Postcode,")

        SQLStatement.Append("[3Telephone] = ")
        If tbIn.Isitem3TelephoneNull Then
            parms(32) = DAC_DAL.Dac.Parameter("@3Telephone", DBNull.Value)
        Else
            parms(32) = DAC_DAL.Dac.Parameter("@3Telephone", tbIn.item3Telephone)
        End If
        SQLStatement.Append("@3Telephone,")

        SQLStatement.Append("[3Fax] = ")
        If tbIn.Isitem3FaxNull Then
            parms(33) = DAC_DAL.Dac.Parameter("@3Fax", DBNull.Value)
        Else
            parms(33) = DAC_DAL.Dac.Parameter("@3Fax", tbIn.item3Fax)
        End If
        SQLStatement.Append("@3Fax,")

        SQLStatement.Append("[3Email] = ")
        If tbIn.Isitem3EmailNull Then
            parms(34) = DAC_DAL.Dac.Parameter("@3Email", DBNull.Value)
        Else
            parms(34) = DAC_DAL.Dac.Parameter("@3Email", tbIn.item3Email)
        End If
        SQLStatement.Append("@3Email,")

        ' Slot 35 ends the three contact blocks. Everything from 36 on is a mix of cosec address
        ' lines, change flags, countries, mobiles and the last two columns.
        SQLStatement.Append("[3Salutation] = ")
        If tbIn.Isitem3SalutationNull Then
            parms(35) = DAC_DAL.Dac.Parameter("@3Salutation", DBNull.Value)
        Else
            parms(35) = DAC_DAL.Dac.Parameter("@3Salutation", tbIn.item3Salutation)
        End If
        SQLStatement.Append("@3Salutation,")

        ' Four padd lines (slots 36 to 39) and ppcode_cosec (40) are followed by padd_cosec_change
        ' at 41. The regadd group below has a similar shape, except that its postcode column,
        ' regpcode_cosec, sits apart at slot 53.
        SQLStatement.Append("[padd1_cosec] = ")
        If tbIn.Ispadd1_cosecNull Then
            parms(36) = DAC_DAL.Dac.Parameter("@padd1_cosec", DBNull.Value)
        Else
            parms(36) = DAC_DAL.Dac.Parameter("@padd1_cosec", tbIn.padd1_cosec)
        End If
        SQLStatement.Append("@padd1_cosec,")

        SQLStatement.Append("[padd2_cosec] = ")
        If tbIn.Ispadd2_cosecNull Then
            parms(37) = DAC_DAL.Dac.Parameter("@padd2_cosec", DBNull.Value)
        Else
            parms(37) = DAC_DAL.Dac.Parameter("@padd2_cosec", tbIn.padd2_cosec)
        End If
        SQLStatement.Append("@padd2_cosec,")

        SQLStatement.Append("[padd3_cosec] = ")
        If tbIn.Ispadd3_cosecNull Then
            parms(38) = DAC_DAL.Dac.Parameter("@padd3_cosec", DBNull.Value)
        Else
            parms(38) = DAC_DAL.Dac.Parameter("@padd3_cosec", tbIn.padd3_cosec)
        End If
        SQLStatement.Append("@padd3_cosec,")

        SQLStatement.Append("[padd4_cosec] = ")
        If tbIn.Ispadd4_cosecNull Then
            parms(39) = DAC_DAL.Dac.Parameter("@padd4_cosec", DBNull.Value)
        Else
            parms(39) = DAC_DAL.Dac.Parameter("@padd4_cosec", tbIn.padd4_cosec)
        End If
        SQLStatement.Append("@padd4_cosec,")

        SQLStatement.Append("[ppcode_cosec] = ")
        If tbIn.Isppcode_cosecNull Then
            parms(40) = DAC_DAL.Dac.Parameter("@ppcode_cosec", DBNull.Value)
        Else
            parms(40) = DAC_DAL.Dac.Parameter("@ppcode_cosec", tbIn.ppcode_cosec)
        End If
        SQLStatement.Append("@ppcode_cosec,")

        SQLStatement.Append("[padd_cosec_change] = ")
        ' A null padd_cosec_change is sent as the integer 0 rather than DBNull. After this call
        ' the column therefore holds either the row's value or 0.
        If tbIn.Ispadd_cosec_changeNull Then
            parms(41) = DAC_DAL.Dac.Parameter("@padd_cosec_change", 0)
        Else
            parms(41) = DAC_DAL.Dac.Parameter("@padd_cosec_change", tbIn.padd_cosec_change)
        End If
        SQLStatement.Append("@padd_cosec_change,")

        ' The four regadd lines occupy slots 42 to 45 and their flag slot 46. regpcode_cosec is
        ' not next to them but at 53, after the mobiles.
        SQLStatement.Append("[regadd1_cosec] = ")
        If tbIn.Isregadd1_cosecNull Then
            parms(42) = DAC_DAL.Dac.Parameter("@regadd1_cosec", DBNull.Value)
        Else
            parms(42) = DAC_DAL.Dac.Parameter("@regadd1_cosec", tbIn.regadd1_cosec)
        End If
        SQLStatement.Append("@regadd1_cosec,")

        SQLStatement.Append("[regadd2_cosec] = ")
        If tbIn.Isregadd2_cosecNull Then
            parms(43) = DAC_DAL.Dac.Parameter("@regadd2_cosec", DBNull.Value)
        Else
            parms(43) = DAC_DAL.Dac.Parameter("@regadd2_cosec", tbIn.regadd2_cosec)
        End If
        SQLStatement.Append("@regadd2_cosec,")

        SQLStatement.Append("[regadd3_cosec] = ")
        If tbIn.Isregadd3_cosecNull Then
            parms(44) = DAC_DAL.Dac.Parameter("@regadd3_cosec", DBNull.Value)
        Else
            parms(44) = DAC_DAL.Dac.Parameter("@regadd3_cosec", tbIn.regadd3_cosec)
        End If
        SQLStatement.Append("@regadd3_cosec,")

        SQLStatement.Append("[regadd4_cosec] = ")
        If tbIn.Isregadd4_cosecNull Then
            parms(45) = DAC_DAL.Dac.Parameter("@regadd4_cosec", DBNull.Value)
        Else
            parms(45) = DAC_DAL.Dac.Parameter("@regadd4_cosec", tbIn.regadd4_cosec)
        End If
        SQLStatement.Append("@regadd4_cosec,")

        SQLStatement.Append("[regadd_cosec_change] = ")
        ' A null change flag is sent as 0, never DBNull, so this method never sets this column to
        ' NULL.
        If tbIn.Isregadd_cosec_changeNull Then
            parms(46) = DAC_DAL.Dac.Parameter("@regadd_cosec_change", 0)
        Else
            parms(46) = DAC_DAL.Dac.Parameter("@regadd_cosec_change", tbIn.regadd_cosec_change)
        End If
        SQLStatement.Append("@regadd_cosec_change,")

        ' Parameter names need not mirror column names. A placeholder only has to match the name
        ' passed to Dac.Parameter, here @Country1 for [1Country].
        SQLStatement.Append("[1Country] = ")
        ' The three country columns take slots 47 to 49. They are read through the _1Country,
        ' _2Country and _3Country accessors, with the matching Is_1CountryNull to Is_3CountryNull
        ' tests.
        If tbIn.Is_1CountryNull Then
            parms(47) = DAC_DAL.Dac.Parameter("@Country1", DBNull.Value)
        Else
            parms(47) = DAC_DAL.Dac.Parameter("@Country1", tbIn._1Country)
        End If
        SQLStatement.Append("@Country1,")

        SQLStatement.Append("[2Country] = ")
        If tbIn.Is_2CountryNull Then
            parms(48) = DAC_DAL.Dac.Parameter("@Country2", DBNull.Value)
        Else
            parms(48) = DAC_DAL.Dac.Parameter("@Country2", tbIn._2Country)
        End If
        SQLStatement.Append("@Country2,")

        SQLStatement.Append("[3Country] = ")
        If tbIn.Is_3CountryNull Then
            parms(49) = DAC_DAL.Dac.Parameter("@Country3", DBNull.Value)
        Else
            parms(49) = DAC_DAL.Dac.Parameter("@Country3", tbIn._3Country)
        End If
        SQLStatement.Append("@Country3,")

        ' Mobiles for the three blocks take slots 50 to 52, bound as @Mobile1 to @Mobile3 against
        ' the columns [1Mobile] to [3Mobile].
        SQLStatement.Append("[1Mobile] = ")
        If tbIn.Isitem1MobileNull Then
            parms(50) = DAC_DAL.Dac.Parameter("@Mobile1", DBNull.Value)
        Else
            parms(50) = DAC_DAL.Dac.Parameter("@Mobile1", tbIn.item1Mobile)
        End If
        SQLStatement.Append("@Mobile1,")

        SQLStatement.Append("[2Mobile] = ")
        If tbIn.Isitem2MobileNull Then
            parms(51) = DAC_DAL.Dac.Parameter("@Mobile2", DBNull.Value)
        Else
            parms(51) = DAC_DAL.Dac.Parameter("@Mobile2", tbIn.item2Mobile)
        End If
        SQLStatement.Append("@Mobile2,")

        SQLStatement.Append("[3Mobile] = ")
        If tbIn.Isitem3MobileNull Then
            parms(52) = DAC_DAL.Dac.Parameter("@Mobile3", DBNull.Value)
        Else
            parms(52) = DAC_DAL.Dac.Parameter("@Mobile3", tbIn.item3Mobile)
        End If
        SQLStatement.Append("@Mobile3,")

        ' Slot 53 is one before the last. communication_preference at 54 is the final entry and
        ' must stay the highest index while the array bound is 54.
        SQLStatement.Append("[regpcode_cosec] = ")
        If tbIn.Isregpcode_cosecNull Then
            parms(53) = DAC_DAL.Dac.Parameter("@regpcode_cosec", DBNull.Value)
        Else
            parms(53) = DAC_DAL.Dac.Parameter("@regpcode_cosec", tbIn.regpcode_cosec)
        End If
        ' The space after this comma only adds whitespace to the text, which SQL ignores.
        SQLStatement.Append("@regpcode_cosec, ")

        SQLStatement.Append("[communication_preference] = ")
        If tbIn.Iscommunication_preferenceNull Then
            ' The column is [communication_preference] but the placeholder is the shorter
            ' @comm_pref, so renaming either means changing both the Dac.Parameter calls and the
            ' Append below.
            parms(54) = DAC_DAL.Dac.Parameter("@comm_pref", DBNull.Value)
        Else
            parms(54) = DAC_DAL.Dac.Parameter("@comm_pref", tbIn.communication_preference)
        End If
        ' No trailing comma, because this is the last SET item and the WHERE clause follows
        ' directly.
        SQLStatement.Append("@comm_pref")

        ' The key is written into the SQL text rather than bound, so parms holds only the SET
        ' values. Every Contact row with this ClientNo receives the same values.
        SQLStatement.AppendFormat(" WHERE (ClientNo = {0})", tbIn.Clientno)

        ' For a ClientNo of 1234, the finished text ends with "[communication_preference] =
        ' @comm_pref WHERE (ClientNo = 1234)", and all 55 parameters travel with it in one call.
        nResult = DAC_DAL.Dac.ExecNonQueryParamnoscalar(SQLStatement.ToString, parms)

        Return nResult
    End Function
#End Region

#Region "Add"
    ''' <summary>
    ''' Inserts one Contact row from tbIn, with ClientNo taken from the row itself. Null fields are
    ''' sent as DBNull, except the change flags, which never are.
    ''' </summary>
    Public Function Add(ByVal tbIn As ClientManager_DAL.ds_ClientManager.ContactRow) As Integer
        ' Add keeps two builders in step: column names go into SQLStatement and placeholders into
        ' SQLValues. The two are joined only after the last field, so each field block must append
        ' to both or the lists fall out of line.
        Dim SQLStatement As New StringBuilder
        Dim SQLValues As New StringBuilder
        ' 56 slots, one more than Update, because here ClientNo is inserted as a column instead of
        ' being used in a WHERE clause.
        Dim parms(55) As Global.System.Data.Common.DbParameter


        ' Opens the column list, which is closed by the parenthesis appended with the last column
        ' name.
        SQLStatement.Append("INSERT INTO [Contact](")

        ' Column names are followed by ", " and placeholders by ",", so the two lists differ in
        ' spacing. SQL pays no attention to that.
        SQLStatement.Append("GUIDTAX, ")
        If tbIn.IsGUIDTAXNull Then
            parms(0) = DAC_DAL.Dac.Parameter("@GUIDTAX", DBNull.Value)
        Else
            parms(0) = DAC_DAL.Dac.Parameter("@GUIDTAX", tbIn.GUIDTAX)
        End If
        ' After the first two fields the lists read "GUIDTAX, GUIDP11D, " and
        ' "@GUIDTAX,@GUIDP11D,", and they keep growing one pair at a time.
        SQLValues.Append("@GUIDTAX,")

        SQLStatement.Append("GUIDP11D, ")
        If tbIn.IsGUIDP11DNull Then
            parms(1) = DAC_DAL.Dac.Parameter("@GUIDP11D", DBNull.Value)
        Else
            parms(1) = DAC_DAL.Dac.Parameter("@GUIDP11D", tbIn.GUIDP11D)
        End If
        SQLValues.Append("@GUIDP11D,")

        SQLStatement.Append("GUIDCT, ")
        If tbIn.IsGUIDCTNull Then
            parms(2) = DAC_DAL.Dac.Parameter("@GUIDCT", DBNull.Value)
        Else
            parms(2) = DAC_DAL.Dac.Parameter("@GUIDCT", tbIn.GUIDCT)
        End If
        SQLValues.Append("@GUIDCT,")

        SQLStatement.Append("GUIDAP, ")
        If tbIn.IsGUIDAPNull Then
            parms(3) = DAC_DAL.Dac.Parameter("@GUIDAP", DBNull.Value)
        Else
            parms(3) = DAC_DAL.Dac.Parameter("@GUIDAP", tbIn.GUIDAP)
        End If
        SQLValues.Append("@GUIDAP,")

        SQLStatement.Append("GUIDPay, ")
        If tbIn.IsGUIDPayNull Then
            parms(4) = DAC_DAL.Dac.Parameter("@GUIDPay", DBNull.Value)
        Else
            parms(4) = DAC_DAL.Dac.Parameter("@GUIDPay", tbIn.GUIDPay)
        End If
        SQLValues.Append("@GUIDPay,")

        SQLStatement.Append("GUIDTRUSTS, ")
        If tbIn.IsGUIDTRUSTSNull Then
            parms(5) = DAC_DAL.Dac.Parameter("@GUIDTRUSTS", DBNull.Value)
        Else
            parms(5) = DAC_DAL.Dac.Parameter("@GUIDTRUSTS", tbIn.GUIDTRUSTS)
        End If
        SQLValues.Append("@GUIDTRUSTS,")

        ' Slots 0 to 46 use the same index, parameter name and null handling as in Update. A
        ' change to one of these fields usually has to be made in both methods.
        SQLStatement.Append("[1Contact], ")
        If tbIn.IsItem1ContactNull Then
            parms(6) = DAC_DAL.Dac.Parameter("@1Contact", DBNull.Value)
        Else
            parms(6) = DAC_DAL.Dac.Parameter("@1Contact", tbIn.Item1Contact)
        End If
        SQLValues.Append("@1Contact,")

        SQLStatement.Append("[1Address1], ")
        If tbIn.Isitem1Address1Null Then
            parms(7) = DAC_DAL.Dac.Parameter("@1Address1", DBNull.Value)
        Else
            parms(7) = DAC_DAL.Dac.Parameter("@1Address1", tbIn.item1Address1)
        End If
        SQLValues.Append("@1Address1,")

        SQLStatement.Append("[1Address2], ")
        If tbIn.Isitem1Address2Null Then
            parms(8) = DAC_DAL.Dac.Parameter("@1Address2", DBNull.Value)
        Else
            parms(8) = DAC_DAL.Dac.Parameter("@1Address2", tbIn.item1Address2)
        End If
        SQLValues.Append("@1Address2,")

        SQLStatement.Append("[1Address3], ")
        If tbIn.Isitem1Address3Null Then
            parms(9) = DAC_DAL.Dac.Parameter("@1Address3", DBNull.Value)
        Else
            parms(9) = DAC_DAL.Dac.Parameter("@1Address3", tbIn.item1Address3)
        End If
        SQLValues.Append("@1Address3,")

        SQLStatement.Append("[1Address4], ")
        If tbIn.Isitem1Address4Null Then
            parms(10) = DAC_DAL.Dac.Parameter("@1Address4", DBNull.Value)
        Else
            parms(10) = DAC_DAL.Dac.Parameter("@1Address4", tbIn.item1Address4)
        End If
        SQLValues.Append("@1Address4,")

        SQLStatement.Append("[1Postcode], ")
        If tbIn.Isitem1PostcodeNull Then
            parms(11) = DAC_DAL.Dac.Parameter("@1Postcode", DBNull.Value)
        Else
            parms(11) = DAC_DAL.Dac.Parameter("@1Postcode", tbIn.item1Postcode)
        End If
        SQLValues.Append("@1Postcode,")

        SQLStatement.Append("[1Telephone], ")
        If tbIn.Isitem1TelephoneNull Then
            parms(12) = DAC_DAL.Dac.Parameter("@1Telephone", DBNull.Value)
        Else
            parms(12) = DAC_DAL.Dac.Parameter("@1Telephone", tbIn.item1Telephone)
        End If
        SQLValues.Append("@1Telephone,")

        SQLStatement.Append("[1Fax], ")
        If tbIn.Isitem1FaxNull Then
            parms(13) = DAC_DAL.Dac.Parameter("@1Fax", DBNull.Value)
        Else
            parms(13) = DAC_DAL.Dac.Parameter("@1Fax", tbIn.item1Fax)
        End If
        SQLValues.Append("@1Fax,")

        SQLStatement.Append("[1Email], ")
        If tbIn.Isitem1EmailNull Then
            parms(14) = DAC_DAL.Dac.Parameter("@1Email", DBNull.Value)
        Else
            parms(14) = DAC_DAL.Dac.Parameter("@1Email", tbIn.item1Email)
        End If
        SQLValues.Append("@1Email,")

        SQLStatement.Append("[1Salutation], ")
        If tbIn.Isitem1SalutationNull Then
            parms(15) = DAC_DAL.Dac.Parameter("@1Salutation", DBNull.Value)
        Else
            parms(15) = DAC_DAL.Dac.Parameter("@1Salutation", tbIn.item1Salutation)
        End If
        SQLValues.Append("@1Salutation,")

        SQLStatement.Append("[2Contact], ")
        If tbIn.Isitem2ContactNull Then
            parms(16) = DAC_DAL.Dac.Parameter("@2Contact", DBNull.Value)
        Else
            parms(16) = DAC_DAL.Dac.Parameter("@2Contact", tbIn.item2Contact)
        End If
        SQLValues.Append("@2Contact,")

        SQLStatement.Append("[2Address1], ")
        If tbIn.Isitem2Address1Null Then
            parms(17) = DAC_DAL.Dac.Parameter("@2Address1", DBNull.Value)
        Else
            parms(17) = DAC_DAL.Dac.Parameter("@2Address1", tbIn.item2Address1)
        End If
        SQLValues.Append("@2Address1,")

        SQLStatement.Append("[2Address2], ")
        If tbIn.Isitem2Address2Null Then
            parms(18) = DAC_DAL.Dac.Parameter("@2Address2", DBNull.Value)
        Else
            parms(18) = DAC_DAL.Dac.Parameter("@2Address2", tbIn.item2Address2)
        End If
        SQLValues.Append("@2Address2,")

        SQLStatement.Append("[2Address3], ")
        If tbIn.Isitem2Address3Null Then
            parms(19) = DAC_DAL.Dac.Parameter("@2Address3", DBNull.Value)
        Else
            parms(19) = DAC_DAL.Dac.Parameter("@2Address3", tbIn.item2Address3)
        End If
        SQLValues.Append("@2Address3,")

        SQLStatement.Append("[2Address4], ")
        If tbIn.Isitem2Address4Null Then
            parms(20) = DAC_DAL.Dac.Parameter("@2Address4", DBNull.Value)
        Else
            parms(20) = DAC_DAL.Dac.Parameter("@2Address4", tbIn.item2Address4)
        End If
        SQLValues.Append("@2Address4,")

        SQLStatement.Append("[2Postcode], ")
        If tbIn.Isitem2PostcodeNull Then
            parms(21) = DAC_DAL.Dac.Parameter("@2Postcode", DBNull.Value)
        Else
            parms(21) = DAC_DAL.Dac.Parameter("@2Postcode", tbIn.item2Postcode)
        End If
        SQLValues.Append("@2Postcode,")

        SQLStatement.Append("[2Telephone], ")
        If tbIn.Isitem2TelephoneNull Then
            parms(22) = DAC_DAL.Dac.Parameter("@2Telephone", DBNull.Value)
        Else
            parms(22) = DAC_DAL.Dac.Parameter("@2Telephone", tbIn.item2Telephone)
        End If
        SQLValues.Append("@2Telephone,")

        SQLStatement.Append("[2Fax], ")
        If tbIn.Isitem2FaxNull Then
            parms(23) = DAC_DAL.Dac.Parameter("@2Fax", DBNull.Value)
        Else
            parms(23) = DAC_DAL.Dac.Parameter("@2Fax", tbIn.item2Fax)
        End If
        SQLValues.Append("@2Fax,")

        SQLStatement.Append("[2Email], ")
        If tbIn.Isitem2EmailNull Then
            parms(24) = DAC_DAL.Dac.Parameter("@2Email", DBNull.Value)
        Else
            parms(24) = DAC_DAL.Dac.Parameter("@2Email", tbIn.item2Email)
        End If
        SQLValues.Append("@2Email,")

        SQLStatement.Append("[2Salutation], ")
        If tbIn.Isitem2SalutationNull Then
            parms(25) = DAC_DAL.Dac.Parameter("@2Salutation", DBNull.Value)
        Else
            parms(25) = DAC_DAL.Dac.Parameter("@2Salutation", tbIn.item2Salutation)
        End If
        SQLValues.Append("@2Salutation,")

        SQLStatement.Append("[3Contact], ")
        If tbIn.Isitem3ContactNull Then
            parms(26) = DAC_DAL.Dac.Parameter("@3Contact", DBNull.Value)
        Else
            parms(26) = DAC_DAL.Dac.Parameter("@3Contact", tbIn.item3Contact)
        End If
        SQLValues.Append("@3Contact,")

        SQLStatement.Append("[3Address1], ")
        If tbIn.Isitem3Address1Null Then
            parms(27) = DAC_DAL.Dac.Parameter("@3Address1", DBNull.Value)
        Else
            parms(27) = DAC_DAL.Dac.Parameter("@3Address1", tbIn.item3Address1)
        End If
        SQLValues.Append("@3Address1,")

        SQLStatement.Append("[3Address2], ")
        If tbIn.Isitem3Address2Null Then
            parms(28) = DAC_DAL.Dac.Parameter("@3Address2", DBNull.Value)
        Else
            parms(28) = DAC_DAL.Dac.Parameter("@3Address2", tbIn.item3Address2)
        End If
        SQLValues.Append("@3Address2,")

        SQLStatement.Append("[3Address3], ")
        If tbIn.Isitem3Address3Null Then
            parms(29) = DAC_DAL.Dac.Parameter("@3Address3", DBNull.Value)
        Else
            parms(29) = DAC_DAL.Dac.Parameter("@3Address3", tbIn.item3Address3)
        End If
        SQLValues.Append("@3Address3,")

        SQLStatement.Append("[3Address4], ")
        If tbIn.Isitem3Address4Null Then
            parms(30) = DAC_DAL.Dac.Parameter("@3Address4", DBNull.Value)
        Else
            parms(30) = DAC_DAL.Dac.Parameter("@3Address4", tbIn.item3Address4)
        End If
        SQLValues.Append("@3Address4,")

        SQLStatement.Append("[3Postcode], ")
        If tbIn.Isitem3PostcodeNull Then
            parms(31) = DAC_DAL.Dac.Parameter("@3Postcode", DBNull.Value)
        Else
            parms(31) = DAC_DAL.Dac.Parameter("@3Postcode", tbIn.item3Postcode)
        End If
        SQLValues.Append("@3Postcode,")

        SQLStatement.Append("[3Telephone], ")
        If tbIn.Isitem3TelephoneNull Then
            parms(32) = DAC_DAL.Dac.Parameter("@3Telephone", DBNull.Value)
        Else
            parms(32) = DAC_DAL.Dac.Parameter("@3Telephone", tbIn.item3Telephone)
        End If
        SQLValues.Append("@3Telephone,")

        SQLStatement.Append("[3Fax], ")
        If tbIn.Isitem3FaxNull Then
            parms(33) = DAC_DAL.Dac.Parameter("@3Fax", DBNull.Value)
        Else
            parms(33) = DAC_DAL.Dac.Parameter("@3Fax", tbIn.item3Fax)
        End If
        SQLValues.Append("@3Fax,")

        SQLStatement.Append("[3Email], ")
        If tbIn.Isitem3EmailNull Then
            parms(34) = DAC_DAL.Dac.Parameter("@3Email", DBNull.Value)
        Else
            parms(34) = DAC_DAL.Dac.Parameter("@3Email", tbIn.item3Email)
        End If
        SQLValues.Append("@3Email,")

        SQLStatement.Append("[3Salutation], ")
        If tbIn.Isitem3SalutationNull Then
            parms(35) = DAC_DAL.Dac.Parameter("@3Salutation", DBNull.Value)
        Else
            parms(35) = DAC_DAL.Dac.Parameter("@3Salutation", tbIn.item3Salutation)
        End If
        SQLValues.Append("@3Salutation,")

        SQLStatement.Append("[padd1_cosec], ")
        If tbIn.Ispadd1_cosecNull Then
            parms(36) = DAC_DAL.Dac.Parameter("@padd1_cosec", DBNull.Value)
        Else
            parms(36) = DAC_DAL.Dac.Parameter("@padd1_cosec", tbIn.padd1_cosec)
        End If
        SQLValues.Append("@padd1_cosec,")

        SQLStatement.Append("[padd2_cosec], ")
        If tbIn.Ispadd2_cosecNull Then
            parms(37) = DAC_DAL.Dac.Parameter("@padd2_cosec", DBNull.Value)
        Else
            parms(37) = DAC_DAL.Dac.Parameter("@padd2_cosec", tbIn.padd2_cosec)
        End If
        SQLValues.Append("@padd2_cosec,")

        SQLStatement.Append("[padd3_cosec], ")
        If tbIn.Ispadd3_cosecNull Then
            parms(38) = DAC_DAL.Dac.Parameter("@padd3_cosec", DBNull.Value)
        Else
            parms(38) = DAC_DAL.Dac.Parameter("@padd3_cosec", tbIn.padd3_cosec)
        End If
        SQLValues.Append("@padd3_cosec,")

        SQLStatement.Append("[padd4_cosec], ")
        If tbIn.Ispadd4_cosecNull Then
            parms(39) = DAC_DAL.Dac.Parameter("@padd4_cosec", DBNull.Value)
        Else
            parms(39) = DAC_DAL.Dac.Parameter("@padd4_cosec", tbIn.padd4_cosec)
        End If
        SQLValues.Append("@padd4_cosec,")

        SQLStatement.Append("[ppcode_cosec], ")
        If tbIn.Isppcode_cosecNull Then
            parms(40) = DAC_DAL.Dac.Parameter("@ppcode_cosec", DBNull.Value)
        Else
            parms(40) = DAC_DAL.Dac.Parameter("@ppcode_cosec", tbIn.ppcode_cosec)
        End If
        SQLValues.Append("@ppcode_cosec,")

        SQLStatement.Append("[padd_cosec_change], ")
        ' As in Update, a null flag becomes 0, so a row inserted by this method never has NULL in
        ' padd_cosec_change.
        If tbIn.Ispadd_cosec_changeNull Then
            parms(41) = DAC_DAL.Dac.Parameter("@padd_cosec_change", 0)
        Else
            parms(41) = DAC_DAL.Dac.Parameter("@padd_cosec_change", tbIn.padd_cosec_change)
        End If
        SQLValues.Append("@padd_cosec_change,")

        SQLStatement.Append("[regadd1_cosec], ")
        If tbIn.Isregadd1_cosecNull Then
            parms(42) = DAC_DAL.Dac.Parameter("@regadd1_cosec", DBNull.Value)
        Else
            parms(42) = DAC_DAL.Dac.Parameter("@regadd1_cosec", tbIn.regadd1_cosec)
        End If
        SQLValues.Append("@regadd1_cosec,")

        SQLStatement.Append("[regadd2_cosec], ")
        If tbIn.Isregadd2_cosecNull Then
            parms(43) = DAC_DAL.Dac.Parameter("@regadd2_cosec", DBNull.Value)
        Else
            parms(43) = DAC_DAL.Dac.Parameter("@regadd2_cosec", tbIn.regadd2_cosec)
        End If
        SQLValues.Append("@regadd2_cosec,")

        SQLStatement.Append("[regadd3_cosec], ")
        If tbIn.Isregadd3_cosecNull Then
            parms(44) = DAC_DAL.Dac.Parameter("@regadd3_cosec", DBNull.Value)
        Else
            parms(44) = DAC_DAL.Dac.Parameter("@regadd3_cosec", tbIn.regadd3_cosec)
        End If
        SQLValues.Append("@regadd3_cosec,")

        SQLStatement.Append("[regadd4_cosec], ")
        If tbIn.Isregadd4_cosecNull Then
            parms(45) = DAC_DAL.Dac.Parameter("@regadd4_cosec", DBNull.Value)
        Else
            parms(45) = DAC_DAL.Dac.Parameter("@regadd4_cosec", tbIn.regadd4_cosec)
        End If
        SQLValues.Append("@regadd4_cosec,")

        SQLStatement.Append("[regadd_cosec_change], ")
        ' Slot 46 is the last one shared with Update. The next field is the key, which Update does
        ' not bind.
        If tbIn.Isregadd_cosec_changeNull Then
            parms(46) = DAC_DAL.Dac.Parameter("@regadd_cosec_change", 0)
        Else
            parms(46) = DAC_DAL.Dac.Parameter("@regadd_cosec_change", tbIn.regadd_cosec_change)
        End If
        ' This trailing space is whitespace only.
        SQLValues.Append("@regadd_cosec_change, ")

        ' From here on the indexes run one higher than in Update; 1Country is slot 48 here and 47
        ' there. The column list and the VALUES list must keep the same order, because SQL pairs
        ' them by position, not by name.
        SQLStatement.Append("[Clientno], ")
        ' Here a null Clientno is tested and sent as DBNull. Update reads tbIn.Clientno without a
        ' null test, so Update needs the row's key to be set.
        If tbIn.IsClientnoNull Then
            parms(47) = DAC_DAL.Dac.Parameter("@Clientno", DBNull.Value)
        Else
            parms(47) = DAC_DAL.Dac.Parameter("@Clientno", tbIn.Clientno)
        End If
        SQLValues.Append("@ClientNo, ")

        SQLStatement.Append("[1Country], ")
        If tbIn.Is_1CountryNull Then
            parms(48) = DAC_DAL.Dac.Parameter("@Country1", DBNull.Value)
        Else
            parms(48) = DAC_DAL.Dac.Parameter("@Country1", tbIn._1Country)
        End If
        SQLValues.Append("@Country1, ")

        SQLStatement.Append("[2Country], ")
        If tbIn.Is_2CountryNull Then
            parms(49) = DAC_DAL.Dac.Parameter("@Country2", DBNull.Value)
        Else
            parms(49) = DAC_DAL.Dac.Parameter("@Country2", tbIn._2Country)
        End If
        SQLValues.Append("@Country2, ")

        SQLStatement.Append("[3Country], ")
        If tbIn.Is_3CountryNull Then
            parms(50) = DAC_DAL.Dac.Parameter("@Country3", DBNull.Value)
        Else
            parms(50) = DAC_DAL.Dac.Parameter("@Country3", tbIn._3Country)
        End If
        SQLValues.Append("@Country3, ")

        SQLStatement.Append("[1Mobile], ")
        If tbIn.Isitem1MobileNull Then
            parms(51) = DAC_DAL.Dac.Parameter("@Mobile1", DBNull.Value)
        Else
            parms(51) = DAC_DAL.Dac.Parameter("@Mobile1", tbIn.item1Mobile)
        End If
        SQLValues.Append("@Mobile1, ")

        SQLStatement.Append("[2Mobile], ")
        If tbIn.Isitem2MobileNull Then
            parms(52) = DAC_DAL.Dac.Parameter("@Mobile2", DBNull.Value)
        Else
            parms(52) = DAC_DAL.Dac.Parameter("@Mobile2", tbIn.item2Mobile)
        End If
        SQLValues.Append("@Mobile2, ")

        SQLStatement.Append("[3Mobile], ")
        If tbIn.Isitem3MobileNull Then
            parms(53) = DAC_DAL.Dac.Parameter("@Mobile3", DBNull.Value)
        Else
            parms(53) = DAC_DAL.Dac.Parameter("@Mobile3", tbIn.item3Mobile)
        End If
        SQLValues.Append("@Mobile3, ")

        SQLStatement.Append("[regpcode_cosec], ")
        If tbIn.Isregpcode_cosecNull Then
            parms(54) = DAC_DAL.Dac.Parameter("@regpcode_cosec", DBNull.Value)
        Else
            parms(54) = DAC_DAL.Dac.Parameter("@regpcode_cosec", tbIn.regpcode_cosec)
        End If
        SQLValues.Append("@regpcode_cosec, ")

        ' This column name carries the closing parenthesis of the column list.
        SQLStatement.Append("[communication_preference]) ")
        If tbIn.Iscommunication_preferenceNull Then
            parms(55) = DAC_DAL.Dac.Parameter("@comm_pref", DBNull.Value)
        Else
            parms(55) = DAC_DAL.Dac.Parameter("@comm_pref", tbIn.communication_preference)
        End If
        ' The closing parenthesis goes on the values list here, matching the one closing the
        ' column list above. "VALUES (" is joined in front below.
        SQLValues.Append("@comm_pref)")

        ' In outline the join gives "INSERT INTO [Contact](GUIDTAX, … [communication_preference])
        ' VALUES (@GUIDTAX,…,@comm_pref)". The double space before VALUES is ignored by SQL.
        SQLStatement.Append(" VALUES (")
        SQLStatement.Append(SQLValues.ToString)

        ' The Dac result is returned directly. There is no Try here, so exceptions from building
        ' or executing reach the caller as thrown.
        Return DAC_DAL.Dac.ExecNonQueryParamnoscalar(SQLStatement.ToString, parms)

    End Function

    'copy contact details from client store
    Public Function Add(ByVal drRow As System.Data.DataRow) As Integer
        ' Inserts 18 columns copied from a row of another table: ClientNo, the three address
        ' blocks with their postcodes, 1Contact and 1Salutation. Each value comes from the source
        ' row when its table has that column, otherwise from the schema default, otherwise DBNull.
        ' Columns not listed here get whatever the database supplies. Errors are rethrown.
        Dim oResult As Integer = -1
        ' Uses the same two-builder layout as the typed Add, but with 18 columns in an order of
        ' their own: ClientNo, the first address block, 1Contact, 1Salutation, then the second and
        ' third address blocks.
        Dim SQLStatement As New StringBuilder
        Dim SQLValues As New StringBuilder
        ' The slots are ClientNo 0, 1Address1 to 1Postcode 1 to 5, @CONTACT 6, @SAL 7, 2Address1
        ' to 2Postcode 8 to 12, and 3Address1 to 3Postcode 13 to 17.
        Dim parms(17) As Global.System.Data.Common.DbParameter

        ' Read once per call and shared by every field below.
        Dim ODefaults As DataTable = GetContactDatabaseFieldDefaults()

        ' All statement building and the insert sit in this Try. The Catch below only rethrows, so
        ' an exception from any step leaves the method without a return value.
        Try
            SQLStatement.Append("INSERT INTO [Contact](")

            ' ClientNo uses the short placeholder @CNO instead of a name derived from the column.
            SQLStatement.Append("[ClientNo], ")
            If drRow.Table.Columns.Contains("ClientNo") Then
                ' A column present in the source is always passed through NzString with "" as the
                ' second argument. The schema default is consulted only when the source table
                ' lacks the column.
                parms(0) = DAC_DAL.Dac.Parameter("@CNO", GlobalFunctions.NzString(drRow.Item("ClientNo"), ""))
            Else
                ' A DataColumn with no default reports DBNull rather than Nothing, so both are
                ' tested before the default is used. The ClientNo default is converted with CInt
                ' and the others with CStr.
                If ODefaults.Columns("ClientNo").DefaultValue IsNot Nothing AndAlso Not IsDBNull(ODefaults.Columns("ClientNo").DefaultValue) Then
                    parms(0) = DAC_DAL.Dac.Parameter("@CNO", CInt(ODefaults.Columns("ClientNo").DefaultValue))
                Else
                    parms(0) = DAC_DAL.Dac.Parameter("@CNO", DBNull.Value)
                End If
            End If
            SQLValues.Append("@CNO,")

            ' Source and Contact column names must match exactly as written, because the same
            ' string is used for Columns.Contains, drRow.Item and the ODefaults lookup.
            SQLStatement.Append("[1Address1], ")
            If drRow.Table.Columns.Contains("1Address1") Then
                parms(1) = DAC_DAL.Dac.Parameter("@1Address1", GlobalFunctions.NzString(drRow.Item("1Address1"), ""))
            Else
                If ODefaults.Columns("1Address1").DefaultValue IsNot Nothing AndAlso Not IsDBNull(ODefaults.Columns("1Address1").DefaultValue) Then
                    parms(1) = DAC_DAL.Dac.Parameter("@1Address1", CStr(ODefaults.Columns("1Address1").DefaultValue))
                Else
                    parms(1) = DAC_DAL.Dac.Parameter("@1Address1", DBNull.Value)
                End If
            End If
            SQLValues.Append("@1Address1,")

            SQLStatement.Append("[1Address2], ")
            If drRow.Table.Columns.Contains("1Address2") Then
                parms(2) = DAC_DAL.Dac.Parameter("@1Address2", GlobalFunctions.NzString(drRow.Item("1Address2"), ""))
            Else
                If ODefaults.Columns("1Address2").DefaultValue IsNot Nothing AndAlso Not IsDBNull(ODefaults.Columns("1Address2").DefaultValue) Then
                    parms(2) = DAC_DAL.Dac.Parameter("@1Address2", CStr(ODefaults.Columns("1Address2").DefaultValue))
                Else
                    parms(2) = DAC_DAL.Dac.Parameter("@1Address2", DBNull.Value)
                End If
            End If
            SQLValues.Append("@1Address2,")

            SQLStatement.Append("[1Address3], ")
            If drRow.Table.Columns.Contains("1Address3") Then
                parms(3) = DAC_DAL.Dac.Parameter("@1Address3", GlobalFunctions.NzString(drRow.Item("1Address3"), ""))
            Else
                If ODefaults.Columns("1Address3").DefaultValue IsNot Nothing AndAlso Not IsDBNull(ODefaults.Columns("1Address3").DefaultValue) Then
                    parms(3) = DAC_DAL.Dac.Parameter("@1Address3", CStr(ODefaults.Columns("1Address3").DefaultValue))
                Else
                    parms(3) = DAC_DAL.Dac.Parameter("@1Address3", DBNull.Value)
                End If
            End If
            SQLValues.Append("@1Address3,")

            SQLStatement.Append("[1Address4], ")
            If drRow.Table.Columns.Contains("1Address4") Then
                parms(4) = DAC_DAL.Dac.Parameter("@1Address4", GlobalFunctions.NzString(drRow.Item("1Address4"), ""))
            Else
                If ODefaults.Columns("1Address4").DefaultValue IsNot Nothing AndAlso Not IsDBNull(ODefaults.Columns("1Address4").DefaultValue) Then
                    parms(4) = DAC_DAL.Dac.Parameter("@1Address4", CStr(ODefaults.Columns("1Address4").DefaultValue))
                Else
                    parms(4) = DAC_DAL.Dac.Parameter("@1Address4", DBNull.Value)
                End If
            End If
            SQLValues.Append("@1Address4,")

            SQLStatement.Append("[1Postcode], ")
            If drRow.Table.Columns.Contains("1Postcode") Then
                parms(5) = DAC_DAL.Dac.Parameter("@1Postcode", GlobalFunctions.NzString(drRow.Item("1Postcode"), ""))
            Else
                If ODefaults.Columns("1Postcode").DefaultValue IsNot Nothing AndAlso Not IsDBNull(ODefaults.Columns("1Postcode").DefaultValue) Then
                    parms(5) = DAC_DAL.Dac.Parameter("@1Postcode", CStr(ODefaults.Columns("1Postcode").DefaultValue))
                Else
                    parms(5) = DAC_DAL.Dac.Parameter("@1Postcode", DBNull.Value)
                End If
            End If
            SQLValues.Append("@1Postcode,")

            ' 1Contact and 1Salutation are bound as @CONTACT and @SAL, so their placeholders do
            ' not mirror the column names. Only the pairing inside this method matters.
            SQLStatement.Append("[1Contact], ")
            If drRow.Table.Columns.Contains("1Contact") Then
                parms(6) = DAC_DAL.Dac.Parameter("@CONTACT", GlobalFunctions.NzString(drRow.Item("1Contact"), ""))
            Else
                If ODefaults.Columns("1Contact").DefaultValue IsNot Nothing AndAlso Not IsDBNull(ODefaults.Columns("1Contact").DefaultValue) Then
                    parms(6) = DAC_DAL.Dac.Parameter("@CONTACT", CStr(ODefaults.Columns("1Contact").DefaultValue))
                Else
                    parms(6) = DAC_DAL.Dac.Parameter("@CONTACT", DBNull.Value)
                End If
            End If
            SQLValues.Append("@CONTACT,")

            SQLStatement.Append("[1Salutation], ")
            If drRow.Table.Columns.Contains("1Salutation") Then
                parms(7) = DAC_DAL.Dac.Parameter("@SAL", GlobalFunctions.NzString(drRow.Item("1Salutation"), ""))
            Else
                If ODefaults.Columns("1Salutation").DefaultValue IsNot Nothing AndAlso Not IsDBNull(ODefaults.Columns("1Salutation").DefaultValue) Then
                    parms(7) = DAC_DAL.Dac.Parameter("@SAL", CStr(ODefaults.Columns("1Salutation").DefaultValue))
                Else
                    parms(7) = DAC_DAL.Dac.Parameter("@SAL", DBNull.Value)
                End If
            End If
            SQLValues.Append("@SAL,")

            ' Second address block, slots 8 to 12. Unlike the typed Add, this method writes no
            ' contact, salutation, telephone, fax or email column for this block or the third.
            SQLStatement.Append("[2Address1], ")
            If drRow.Table.Columns.Contains("2Address1") Then
                parms(8) = DAC_DAL.Dac.Parameter("@2Address1", GlobalFunctions.NzString(drRow.Item("2Address1"), ""))
            Else
                If ODefaults.Columns("2Address1").DefaultValue IsNot Nothing AndAlso Not IsDBNull(ODefaults.Columns("2Address1").DefaultValue) Then
                    parms(8) = DAC_DAL.Dac.Parameter("@2Address1", CStr(ODefaults.Columns("2Address1").DefaultValue))
                Else
                    parms(8) = DAC_DAL.Dac.Parameter("@2Address1", DBNull.Value)
                End If
            End If
            SQLValues.Append("@2Address1,")

            SQLStatement.Append("[2Address2], ")
            If drRow.Table.Columns.Contains("2Address2") Then
                parms(9) = DAC_DAL.Dac.Parameter("@2Address2", GlobalFunctions.NzString(drRow.Item("2Address2"), ""))
            Else
                If ODefaults.Columns("2Address2").DefaultValue IsNot Nothing AndAlso Not IsDBNull(ODefaults.Columns("2Address2").DefaultValue) Then
                    parms(9) = DAC_DAL.Dac.Parameter("@2Address2", CStr(ODefaults.Columns("2Address2").DefaultValue))
                Else
                    parms(9) = DAC_DAL.Dac.Parameter("@2Address2", DBNull.Value)
                End If
            End If
            SQLValues.Append("@2Address2,")

            SQLStatement.Append("[2Address3], ")
            If drRow.Table.Columns.Contains("2Address3") Then
                parms(10) = DAC_DAL.Dac.Parameter("@2Address3", GlobalFunctions.NzString(drRow.Item("2Address3"), ""))
            Else
                If ODefaults.Columns("2Address3").DefaultValue IsNot Nothing AndAlso Not IsDBNull(ODefaults.Columns("2Address3").DefaultValue) Then
                    parms(10) = DAC_DAL.Dac.Parameter("@2Address3", CStr(ODefaults.Columns("2Address3").DefaultValue))
                Else
                    parms(10) = DAC_DAL.Dac.Parameter("@2Address3", DBNull.Value)
                End If
            End If
            SQLValues.Append("@2Address3,")

            SQLStatement.Append("[2Address4], ")
            If drRow.Table.Columns.Contains("2Address4") Then
                parms(11) = DAC_DAL.Dac.Parameter("@2Address4", GlobalFunctions.NzString(drRow.Item("2Address4"), ""))
            Else
                If ODefaults.Columns("2Address4").DefaultValue IsNot Nothing AndAlso Not IsDBNull(ODefaults.Columns("2Address4").DefaultValue) Then
                    parms(11) = DAC_DAL.Dac.Parameter("@2Address4", CStr(ODefaults.Columns("2Address4").DefaultValue))
                Else
                    parms(11) = DAC_DAL.Dac.Parameter("@2Address4", DBNull.Value)
                End If
            End If
            SQLValues.Append("@2Address4,")

            ' "[2Postcode]," has no trailing space, unlike the other names. The next name still
            ' follows the comma correctly.
            SQLStatement.Append("[2Postcode],")
            If drRow.Table.Columns.Contains("2Postcode") Then
                parms(12) = DAC_DAL.Dac.Parameter("@2Postcode", GlobalFunctions.NzString(drRow.Item("2Postcode"), ""))
            Else
                If ODefaults.Columns("2Postcode").DefaultValue IsNot Nothing AndAlso Not IsDBNull(ODefaults.Columns("2Postcode").DefaultValue) Then
                    parms(12) = DAC_DAL.Dac.Parameter("@2Postcode", CStr(ODefaults.Columns("2Postcode").DefaultValue))
                Else
                    parms(12) = DAC_DAL.Dac.Parameter("@2Postcode", DBNull.Value)
                End If
            End If
            SQLValues.Append("@2Postcode,")

            ' Third address block, slots 13 to 17, closing both lists at 3Postcode.
            SQLStatement.Append("[3Address1], ")
            If drRow.Table.Columns.Contains("3Address1") Then
                parms(13) = DAC_DAL.Dac.Parameter("@3Address1", GlobalFunctions.NzString(drRow.Item("3Address1"), ""))
            Else
                If ODefaults.Columns("3Address1").DefaultValue IsNot Nothing AndAlso Not IsDBNull(ODefaults.Columns("3Address1").DefaultValue) Then
                    parms(13) = DAC_DAL.Dac.Parameter("@3Address1", CStr(ODefaults.Columns("3Address1").DefaultValue))
                Else
                    parms(13) = DAC_DAL.Dac.Parameter("@3Address1", DBNull.Value)
                End If
            End If
            SQLValues.Append("@3Address1,")

            SQLStatement.Append("[3Address2], ")
            If drRow.Table.Columns.Contains("3Address2") Then
                parms(14) = DAC_DAL.Dac.Parameter("@3Address2", GlobalFunctions.NzString(drRow.Item("3Address2"), ""))
            Else
                If ODefaults.Columns("3Address2").DefaultValue IsNot Nothing AndAlso Not IsDBNull(ODefaults.Columns("3Address2").DefaultValue) Then
                    parms(14) = DAC_DAL.Dac.Parameter("@3Address2", CStr(ODefaults.Columns("3Address2").DefaultValue))
                Else
                    parms(14) = DAC_DAL.Dac.Parameter("@3Address2", DBNull.Value)
                End If
            End If
            SQLValues.Append("@3Address2,")

            SQLStatement.Append("[3Address3], ")
            If drRow.Table.Columns.Contains("3Address3") Then
                parms(15) = DAC_DAL.Dac.Parameter("@3Address3", GlobalFunctions.NzString(drRow.Item("3Address3"), ""))
            Else
                If ODefaults.Columns("3Address3").DefaultValue IsNot Nothing AndAlso Not IsDBNull(ODefaults.Columns("3Address3").DefaultValue) Then
                    parms(15) = DAC_DAL.Dac.Parameter("@3Address3", CStr(ODefaults.Columns("3Address3").DefaultValue))
                Else
                    parms(15) = DAC_DAL.Dac.Parameter("@3Address3", DBNull.Value)
                End If
            End If
            SQLValues.Append("@3Address3,")

            SQLStatement.Append("[3Address4], ")
            If drRow.Table.Columns.Contains("3Address4") Then
                parms(16) = DAC_DAL.Dac.Parameter("@3Address4", GlobalFunctions.NzString(drRow.Item("3Address4"), ""))
            Else
                If ODefaults.Columns("3Address4").DefaultValue IsNot Nothing AndAlso Not IsDBNull(ODefaults.Columns("3Address4").DefaultValue) Then
                    parms(16) = DAC_DAL.Dac.Parameter("@3Address4", CStr(ODefaults.Columns("3Address4").DefaultValue))
                Else
                    parms(16) = DAC_DAL.Dac.Parameter("@3Address4", DBNull.Value)
                End If
            End If
            SQLValues.Append("@3Address4,")

            ' Last column name; it closes the column list.
            SQLStatement.Append("[3Postcode])")
            If drRow.Table.Columns.Contains("3Postcode") Then
                parms(17) = DAC_DAL.Dac.Parameter("@3Postcode", GlobalFunctions.NzString(drRow.Item("3Postcode"), ""))
            Else
                If ODefaults.Columns("3Postcode").DefaultValue IsNot Nothing AndAlso Not IsDBNull(ODefaults.Columns("3Postcode").DefaultValue) Then
                    parms(17) = DAC_DAL.Dac.Parameter("@3Postcode", CStr(ODefaults.Columns("3Postcode").DefaultValue))
                Else
                    parms(17) = DAC_DAL.Dac.Parameter("@3Postcode", DBNull.Value)
                End If
            End If
            ' Closes the placeholder list, so the parentheses balance once "VALUES (" is joined in
            ' front.
            SQLValues.Append("@3Postcode)")

            ' The join gives text such as "... [3Postcode]) VALUES
            ' (@CNO,@1Address1,...,@3Postcode)".
            SQLStatement.Append(" VALUES (")
            SQLStatement.Append(SQLValues.ToString)

            ' Reached only when every parameter was built. Its result is the value the method
            ' returns.
            oResult = DAC_DAL.Dac.ExecNonQueryParamnoscalar(SQLStatement.ToString, parms)


        Catch ex As Exception
            oResult = -1
            ' A bare Throw passes the caught exception on with its original stack trace.
            Throw
        End Try

        Return oResult
    End Function


    ''' <summary>
    ''' Reads Contact with a filter meant to match no row, so the table carries the column schema
    ''' and only its Columns are used. Returns Nothing on any error instead of throwing.
    ''' </summary>
    Private Function GetContactDatabaseFieldDefaults() As DataTable
        Dim result As DataTable
        ' SELECT * brings back every Contact column, so every name Add looks up in
        ' ODefaults.Columns is present whenever the query succeeds.
        Dim SQLStatement As String = "SELECT * FROM [Contact] WHERE [RefNo] = -1"

        Try
            ' The table comes from ExecDataTable. Any DefaultValue that Add reads is whatever that
            ' call puts on its columns.
            result = DAC_DAL.Dac.ExecDataTable(SQLStatement)
        Catch ex As Exception
            ' The exception is swallowed here; the caller gets Nothing and no error from this
            ' method.
            result = Nothing
        End Try
        Return result
    End Function


    ''' <summary>
    ''' Inserts a row holding only ClientNo; every other column takes the database default or NULL.
    ''' pClientRefNo is an Int64, so the formatted statement contains only a number. Errors are
    ''' rethrown unchanged.
    ''' </summary>
    Public Function AddBlank(ByVal pClientRefNo As Int64) As Integer
        Dim result As Integer = 0
        Try
            ' For a pClientRefNo of 1234 the text is "INSERT INTO [Contact] (ClientNo)
            ' VALUES(1234)".
            Dim SQLStatement As String = String.Format("INSERT INTO [Contact] (ClientNo) VALUES({0})", pClientRefNo)
            ' ExecNonQuery takes no parameter array, which fits a statement with no placeholders.
            result = DAC_DAL.Dac.ExecNonQuery(SQLStatement)



        Catch ex As Exception
            Throw
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Returns the CVOfficerID of one CVOfficers row for this client and company. It returns 0 both
    ''' when no row matches and when the ID is null, so a 0 result does not tell the two cases
    ''' apart.
    ''' </summary>
    Public Function GetFirstOfficerIDForContact(ClientRefNo As Int64, CompanyID As Int64, WithJointCheck As Boolean) As Int64
        ' 0 serves as the result both for no row and for a null ID.
        Dim result As Int64 = 0
        Dim SQLStatement As String

        ' The joint check excludes rows where JointShareHolding is set and non-zero. NULL and 0
        ' both count as not joint.
        If WithJointCheck Then
            ' For a ClientRefNo of 12 and a CompanyID of 3 the text becomes "... WHERE
            ' OfficerRefNo = 12 AND CompanyID = 3 and (JointShareHolding Is Null or
            ' JointShareHolding = 0)". Both keys are Int64, so only digits and a sign enter the
            ' text.
            SQLStatement = String.Format("SELECT TOP 1 CVOfficerID FROM CVOfficers WHERE OfficerRefNo = {0} AND CompanyID = {1} and (JointShareHolding Is Null or JointShareHolding = 0)", ClientRefNo, CompanyID)
        Else
            ' Without the check, a joint row can be returned. There is no ORDER BY, so when
            ' several rows match, which one TOP 1 picks is left to the database.
            SQLStatement = String.Format("SELECT TOP 1 CVOfficerID FROM CVOfficers WHERE OfficerRefNo = {0} AND CompanyID = {1}", ClientRefNo, CompanyID)
        End If

        Dim dt As DataTable = DAC_DAL.Dac.ExecuteDataTable(SQLStatement)

        ' An empty table leaves result at 0.
        If dt.Rows.Count <> 0 Then
            If Not IsDBNull(dt.Rows(0).Item("CVOfficerID")) Then
                ' CLng converts the stored ID to Int64 for the return type.
                result = CLng(dt.Rows(0).Item("CVOfficerID"))
            End If
        End If

        Return result
    End Function

#End Region

#Region "GetAll"
    ''' <summary>
    ''' Backing field for Adapter, Nothing until first use. It is the only state the class keeps
    ''' between calls, and dispose releases it.
    ''' </summary>
    Private _ClientStoreTableAdapter As ClientManager_DAL.ds_ClientManagerTableAdapters.ContactTableAdapter = Nothing
    ''' <summary>
    ''' Created on first use and kept in the field for later calls on this instance.
    ''' </summary>
    Private ReadOnly Property Adapter() As ClientManager_DAL.ds_ClientManagerTableAdapters.ContactTableAdapter
        Get
            ' A new adapter is made only while the field is Nothing. Once it is set, every later
            ' call on this instance gets the same object.
            If _ClientStoreTableAdapter Is Nothing Then
                _ClientStoreTableAdapter = New ClientManager_DAL.ds_ClientManagerTableAdapters.ContactTableAdapter
            End If
            Return _ClientStoreTableAdapter
        End Get
    End Property
    ''' <summary>
    ''' Returns the table from Adapter.GetData. This method sets no filter of its own before the
    ''' read.
    ''' </summary>
    Public Function GetAll() As ClientManager_DAL.ds_ClientManager.ContactDataTable
        ' The new table is only a starting value. A successful GetData replaces it, and on failure
        ' the exception leaves before it is returned.
        Dim ods As New ClientManager_DAL.ds_ClientManager.ContactDataTable
        Try
            ods = Adapter.GetData
        Catch ex As Exception
            Throw ex
        Finally
            ' Disposal runs whether GetData succeeds or throws. The field is not reset to Nothing,
            ' so later calls on this instance reuse this same adapter object.
            Adapter.Dispose()
        End Try
        Return ods
    End Function

    ''' <summary>
    ''' Sets a filter on the instance's adapter and then reads through it, returning the rows
    ''' GetData yields.
    ''' </summary>
    Public Function GetBy_ClientNo(ByVal Clientno As Integer) As ClientManager_DAL.ds_ClientManager.ContactDataTable
        Dim sSQL As New System.Text.StringBuilder
        ' Clientno is an Integer, so the filter text holds only a number.
        sSQL.AppendFormat("Clientno = {0}", Clientno)
        ' Must come before GetData so that the read below runs with this filter. For a Clientno of
        ' 42 the text passed is "Clientno = 42".
        Adapter.SetWhereClause(sSQL.ToString)
        Dim ods As New ClientManager_DAL.ds_ClientManager.ContactDataTable
        Try
            ods = Adapter.GetData
        Catch ex As Exception
            ' Rethrows to the caller; the Finally below still runs before the exception leaves the
            ' method.
            Throw ex
        Finally
            ' The same disposal as in GetAll, after the filter has been applied and the read has
            ' run.
            Adapter.Dispose()
        End Try
        Return ods
    End Function
#End Region

#Region "Delete"
    ''' <summary>
    ''' Deletes row 0 only. tbIn must hold at least one row; an empty table throws before anything
    ''' reaches the database.
    ''' </summary>
    Public Function Delete(ByVal tbIn As ClientManager_DAL.ds_ClientManager.ContactDataTable) As Integer
        Dim rowDelete As ClientManager_DAL.ds_ClientManager.ContactRow = tbIn.Item(0)
        ' Stays 0 if the concurrency handler runs, so 0 is also the result of a clash.
        Dim nResult As Integer = 0
        Try
            ' For a row loaded from the database, this marks it Deleted, which the adapter turns
            ' into a DELETE. A row still in the Added state is instead removed from the table at
            ' once.
            tbIn(0).Delete()
            ' GetChanges takes every pending change in the table, not only this deletion. Any
            ' other edited or added rows in tbIn are written in the same call, and the returned
            ' count covers all of them.
            nResult = Adapter.Update(tbIn.GetChanges)
            ' Runs only after a successful save. It drops the deleted row from tbIn and marks the
            ' remaining rows unchanged.
            tbIn.AcceptChanges()
        Catch ex As DBConcurrencyException
            ' On a concurrency clash the user is told and nothing is rethrown. The method returns
            ' 0, and row 0 stays in the Deleted state because AcceptChanges is skipped.
            MsgBox("Another User is currently updating this record so this update will not " _
                                 & "be saved." & vbCrLf & vbCrLf _
                                 & " It is recommended that you close down the current process, " _
                                 & "investigate the changes made by your co-worker and try again", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Concurrency Error")
        Catch ex As Exception
            ' Only DBConcurrencyException is handled above; every other error reaches the caller.
            Throw ex
        End Try
        Return nResult
    End Function
#End Region

#Region "Update GUID"

    ''' <summary>
    ''' Sets one named column on every Contact row whose ClientNo equals pRefno. Returns True on
    ''' success. Any failure is rethrown, so False never reaches the caller. pGUIDName must name an
    ''' existing Contact column or the statement fails.
    ''' </summary>
    Public Function UpdateGUID(ByVal pRefno As Int64, ByVal pGUIDName As String, ByVal pGUID As String) As Boolean

        Dim sSQL As New System.Text.StringBuilder
        Dim result As Boolean = False
        ' Two slots: 0 for the new value and 1 for the key.
        Dim parmArray(1) As Global.System.Data.Common.DbParameter

        Try
            ' The column name has to be built into the SQL text, because identifiers cannot be
            ' bound as parameters.
            sSQL.Append("UPDATE CONTACT SET [")
            ' Each closing bracket is doubled so the caller's column name stays inside the
            ' bracketed identifier. For example, "GUID]X" is written as [GUID]]X]. Only the name
            ' goes into the SQL text; the GUID value and the key are bound as parameters.
            sSQL.Append(Replace(pGUIDName, "]", "]]"))
            sSQL.Append("] = @SGUID ")
            ' pGUID is bound as a parameter, so its content never becomes part of the SQL text.
            parmArray(0) = DAC_DAL.Dac.Parameter("@SGUID", pGUID)

            sSQL.Append("WHERE [ClientNo] = @RefNo")
            ' pRefno is bound here, whereas AddBlank and GetFirstOfficerIDForContact format their
            ' keys into the text.
            parmArray(1) = DAC_DAL.Dac.Parameter("@RefNo", pRefno)

            ' Success does not depend on how many rows match. A ClientNo with no Contact row still
            ' produces True.
            DAC_DAL.Dac.ExecNonQueryParam(sSQL.ToString, parmArray)

            result = True

        Catch ex As Exception
            result = False
            Throw ex
        Finally
            ' Clearing these locals runs on both paths and changes nothing the caller can see.
            sSQL = Nothing
            parmArray = Nothing
        End Try

        ' Assigning to the function name sets the return value, the same as Return result.
        UpdateGUID = result
    End Function

#End Region


    ''' <summary>
    ''' The constructor sets up nothing; the adapter is created only when Adapter is first read.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Releases the adapter if one was created; calling it before any read does nothing. The class
    ''' declares no Implements IDisposable, so a Using block cannot call this, and callers must
    ''' invoke it themselves.
    ''' </summary>
    Public Sub dispose()
        If _ClientStoreTableAdapter IsNot Nothing Then
            _ClientStoreTableAdapter.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Returns the 1Contact value of the first matching row, or an empty string when no row is
    ''' found. The key is bound as a parameter rather than formatted into the text. Errors are
    ''' rethrown.
    ''' </summary>
    Public Function Get_Contact1(ByVal ClientstoreRefNo As Long) As String

        ' An empty string is what the caller sees when no Contact row has this Clientno.
        Dim result As String = String.Empty

        ' @CREF must match the name given to Dac.Parameter in the Try below.
        Dim SQLStatement As String = "SELECT [1Contact] FROM [Contact] WHERE [Clientno] = @CREF"
        Dim oChartParms(0) As System.Data.Common.DbParameter

        Try
            oChartParms(0) = DAC_DAL.Dac.Parameter("@CREF", ClientstoreRefNo)

            ' Only the first row is used, even if several Contact rows share this Clientno.
            Dim oDR As DataRow = DAC_DAL.Dac.ExecuteFirstDataRow(SQLStatement, oChartParms)
            ' Nothing means no matching row, and the result then stays empty.
            If Not oDR Is Nothing Then
                result = GlobalFunctions.NzString(oDR.Item("1Contact"), "")
            End If

        Catch ex As Exception
            result = String.Empty
            ' The bare Throw passes the original exception to the caller with its stack trace
            ' intact.
            Throw
        End Try

        Return result

    End Function

End Class
