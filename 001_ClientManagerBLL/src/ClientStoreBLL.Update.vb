' Builds and runs one parameterised UPDATE against the CLIENTSTORE table from a typed
' CLIENTSTORERow. A StringBuilder gathers the SET text while a fixed DbParameter array is filled
' in the same order, slot by slot, with either the row's value or DBNull.Value. Text and
' parameters are both finished before the database is touched. Only then is the pair handed to
' Dac.ExecNonQueryParamnoscalar in a single call, and its result goes back to the caller. No state
' is kept between calls, and apart from one fixed default text, every value sent comes from the
' row passed in.
Imports ClientManager_DAL.ds_ClientManager
Imports DAC_DAL

Imports System.Data.Common
Imports System.Text

Partial Public Class ClientStoreBLL


    ''' <summary>
    ''' Writes every editable column of the CLIENTSTORE row whose Refno equals tbIn.Refno. All 83
    ''' columns are sent on every call, so tbIn must be a fully loaded row. A column left null in
    ''' tbIn becomes NULL in the table rather than staying unchanged; Section60 is the one
    ''' exception. No return type is declared, so the Long in ret comes back as Object.
    ''' </summary>
    Public Function Update(ByVal tbIn As CLIENTSTORERow)
        ' sb grows one SET item at a time in the form "Column = @Param,". After the first two
        ' items it reads "UPDATE [CLIENTSTORE] SET REPID = @REPID,NAME = @NAME,". The text holds
        ' only placeholder names and never a column value, except for the Refno added at the very
        ' end.
        Dim sb As New StringBuilder
        ' The bounds 0 to 82 give 83 slots, one for each SET clause. Index k holds the parameter
        ' for the k-th column written below. To add a column, raise the bound and use the next
        ' free index, or the new parameter has nowhere to go.
        Dim pars(82) As DbParameter
        ' ret starts at 0 and is assigned only once, from the executor's result. The value
        ' returned is therefore exactly what that call produced, held as a Long.
        Dim ret As Long = 0
        ' Every property read happens inside this Try and before the SQL runs. If a required
        ' property such as NAME throws on DBNull, the exception leaves the block before the
        ' executor is reached. In that case no statement is sent to the database at all.
        Try
            ' The table name is bracketed as an identifier. Everything appended from here up to
            ' the WHERE clause is one comma-separated SET list, so every item must end with a
            ' comma except the last.
            sb.Append("UPDATE [CLIENTSTORE] SET ")
            ' REPID is the first SET item and uses slot 0. The k-th item written uses slot k - 1,
            ' so REPID is item 1 at slot 0 and PSCRegisterLastChanged is item 83 at slot 82.
            sb.Append("REPID = ")
            ' This is the pattern for nullable columns. The Is...Null test sends DBNull.Value
            ' instead of reading the typed property, which would throw on a null column.
            If tbIn.IsREPIDNull Then
                ' Suppose REPID holds DBNull. Slot 0 still gets a parameter named @REPID, so the
                ' text "REPID = @REPID," stays valid and the column is set to NULL instead of
                ' being left out of the statement.
                pars(0) = Dac.Parameter("@REPID", DBNull.Value)
            Else
                pars(0) = Dac.Parameter("@REPID", tbIn.REPID)
            End If

            ' Each placeholder in the SQL text must carry the same name as the parameter built for
            ' it above. Pairing is by parameter name, not column name, as with @DOB for
            ' DateofBirth and @EmpRef for EmployerReference.
            sb.Append("@REPID,")
            sb.Append("NAME = ")
            ' NAME, RegisteredNo, TYPE, STATUS, invisible, DoormantCompany and MemberOfPROOF are
            ' read with no null test. A typed DataSet row throws when a column holding DBNull is
            ' read through its property, so these must be set before Update is called.
            pars(1) = Dac.Parameter("@NAME", tbIn.NAME)
            sb.Append("@NAME,")
            sb.Append("RegisteredNo = ")
            pars(2) = Dac.Parameter("@RegisteredNo", tbIn.RegisteredNo)
            sb.Append("@RegisteredNo,")
            sb.Append("CosecType= ")
            ' CosecType is item 4 and fills slot 3 on both branches. Its slot is therefore set
            ' whether or not the row holds a value, which keeps the array free of empty entries.
            If tbIn.IsCosecTypeNull Then
                pars(3) = Dac.Parameter("@CosecType", DBNull.Value)
            Else
                pars(3) = Dac.Parameter("@CosecType", tbIn.CosecType)
            End If

            sb.Append("@CosecType,")
            sb.Append("Type = ")
            pars(4) = Dac.Parameter("@Type", tbIn.TYPE)
            sb.Append("@Type,")
            sb.Append("ASSIGNEDTO = ")
            ' The null test on ASSIGNEDTO here decides only slot 5. CMCode further down repeats
            ' its own copy of this test and read. A change to how ASSIGNEDTO is sent must be made
            ' in both places, or the two columns will stop matching.
            If tbIn.IsASSIGNEDTONull Then
                pars(5) = Dac.Parameter("@ASSIGNEDTO", DBNull.Value)
            Else
                pars(5) = Dac.Parameter("@ASSIGNEDTO", tbIn.ASSIGNEDTO)
            End If

            sb.Append("@ASSIGNEDTO,")
            sb.Append("STATUS = ")
            pars(6) = Dac.Parameter("@STATUS", tbIn.STATUS)
            sb.Append("@STATUS,")
            sb.Append("invisible = ")
            pars(7) = Dac.Parameter("@invisible", tbIn.invisible)
            sb.Append("@invisible,")
            sb.Append("GovLaw = ")
            ' GovLaw is item 9 at slot 8. Like every nullable item, it reads the property only
            ' after its Is...Null test has returned False.
            If tbIn.IsGovLawNull Then
                pars(8) = Dac.Parameter("@GovLaw", DBNull.Value)
            Else
                pars(8) = Dac.Parameter("@GovLaw", tbIn.GovLaw)
            End If

            sb.Append("@GovLaw,")
            sb.Append("Gender = ")
            If tbIn.IsGenderNull Then
                pars(9) = Dac.Parameter("@Gender", DBNull.Value)
            Else
                pars(9) = Dac.Parameter("@Gender", tbIn.Gender)
            End If

            sb.Append("@Gender,")
            sb.Append("Forename = ")
            If tbIn.IsForenameNull Then
                pars(10) = Dac.Parameter("@Forename", DBNull.Value)
            Else
                pars(10) = Dac.Parameter("@Forename", tbIn.Forename)
            End If

            sb.Append("@Forename,")
            sb.Append("Contact = ")
            ' The null test and the property use the row's CONTACT spelling, while the SQL column
            ' and the parameter are written Contact. Names in the SQL text do not have to follow
            ' the typed row's property names.
            If tbIn.IsCONTACTNull Then
                pars(11) = Dac.Parameter("@Contact", DBNull.Value)
            Else
                pars(11) = Dac.Parameter("@Contact", tbIn.CONTACT)
            End If

            sb.Append("@Contact,")
            sb.Append("EMAIL = ")
            ' EMAIL, FAX, PHONE and MOBILE fill slots 12 to 15 in that order. Each is its own
            ' parameter, so clearing just one of them in the row clears only that column in the
            ' table.
            If tbIn.IsEMAILNull Then
                pars(12) = Dac.Parameter("@EMAIL", DBNull.Value)
            Else
                pars(12) = Dac.Parameter("@EMAIL", tbIn.EMAIL)
            End If

            sb.Append("@EMAIL,")
            sb.Append("FAX = ")
            If tbIn.IsFAXNull Then
                pars(13) = Dac.Parameter("@FAX", DBNull.Value)
            Else
                pars(13) = Dac.Parameter("@FAX", tbIn.FAX)
            End If

            sb.Append("@FAX,")
            sb.Append("PHONE = ")
            If tbIn.IsPHONENull Then
                pars(14) = Dac.Parameter("@PHONE", DBNull.Value)
            Else
                pars(14) = Dac.Parameter("@PHONE", tbIn.PHONE)
            End If

            sb.Append("@PHONE,")
            sb.Append("MOBILE = ")
            If tbIn.IsMOBILENull Then
                pars(15) = Dac.Parameter("@MOBILE", DBNull.Value)
            Else
                pars(15) = Dac.Parameter("@MOBILE", tbIn.MOBILE)
            End If

            sb.Append("@MOBILE,")
            ' The six date-tracking columns from Next_AR_Due to Next_ACS_Due take slots 16 to 21.
            ' Each value is passed through exactly as the row holds it, and none of these dates is
            ' computed or adjusted here.
            sb.Append("Next_AR_Due = ")
            If tbIn.IsNext_AR_DueNull Then
                pars(16) = Dac.Parameter("@Next_AR_Due", DBNull.Value)
            Else
                pars(16) = Dac.Parameter("@Next_AR_Due", tbIn.Next_AR_Due)
            End If

            sb.Append("@Next_AR_Due,")
            sb.Append("Last_ACS_MadeUpTo = ")
            If tbIn.IsLast_ACS_MadeUpToNull Then
                pars(17) = Dac.Parameter("@Last_ACS_MadeUpTo", DBNull.Value)
            Else
                pars(17) = Dac.Parameter("@Last_ACS_MadeUpTo", tbIn.Last_ACS_MadeUpTo)
            End If

            sb.Append("@Last_ACS_MadeUpTo,")
            sb.Append("Next_ACS_MadeUpTo = ")
            If tbIn.IsNext_ACS_MadeUpToNull Then
                pars(18) = Dac.Parameter("@Next_ACS_MadeUpTo", DBNull.Value)
            Else
                pars(18) = Dac.Parameter("@Next_ACS_MadeUpTo", tbIn.Next_ACS_MadeUpTo)
            End If

            sb.Append("@Next_ACS_MadeUpTo,")
            sb.Append("Last_AR_MadeUpTo = ")
            If tbIn.IsLast_AR_MadeUpToNull Then
                pars(19) = Dac.Parameter("@Last_AR_MadeUpTo", DBNull.Value)
            Else
                pars(19) = Dac.Parameter("@Last_AR_MadeUpTo", tbIn.Last_AR_MadeUpTo)
            End If

            sb.Append("@Last_AR_MadeUpTo,")
            sb.Append("Next_AR_MadeUpTo = ")
            If tbIn.IsNext_AR_MadeUpToNull Then
                pars(20) = Dac.Parameter("@Next_AR_MadeUpTo", DBNull.Value)
            Else
                pars(20) = Dac.Parameter("@Next_AR_MadeUpTo", tbIn.Next_AR_MadeUpTo)
            End If

            sb.Append("@Next_AR_MadeUpTo,")
            sb.Append("Next_ACS_Due = ")
            If tbIn.IsNext_ACS_DueNull Then
                pars(21) = Dac.Parameter("@Next_ACS_Due", DBNull.Value)
            Else
                pars(21) = Dac.Parameter("@Next_ACS_Due", tbIn.Next_ACS_Due)
            End If

            sb.Append("@Next_ACS_Due,")
            sb.Append("LastFullMembersList = ")
            If tbIn.IsLastFullMembersListNull Then
                pars(22) = Dac.Parameter("@LastFullMembersList", DBNull.Value)
            Else
                pars(22) = Dac.Parameter("@LastFullMembersList", tbIn.LastFullMembersList)
            End If

            sb.Append("@LastFullMembersList,")
            ' PrevName_Surname sits at slot 23. The related PrevName_Title and PrevName_Forenames
            ' come much later, at slots 60 and 61, and all three are set independently of one
            ' another.
            sb.Append("PrevName_Surname = ")
            If tbIn.IsPrevName_SurnameNull Then
                pars(23) = Dac.Parameter("@PrevName_Surname", DBNull.Value)
            Else
                pars(23) = Dac.Parameter("@PrevName_Surname", tbIn.PrevName_Surname)
            End If

            sb.Append("@PrevName_Surname,")
            sb.Append("CareOfName = ")
            If tbIn.IsCareOfNameNull Then
                pars(24) = Dac.Parameter("@Careofname", DBNull.Value)
            Else
                ' The parameter is named @Careofname and the placeholder below uses the same
                ' spelling. Keep the two identical if either one is edited.
                pars(24) = Dac.Parameter("@Careofname", tbIn.CareOfName)
            End If

            sb.Append("@Careofname,")
            ' RegOfficeAtPresenter and CareOfPresenter take slots 25 and 26. Both follow the
            ' nullable pattern, so either one can be cleared on its own.
            sb.Append("RegOfficeAtPresenter = ")
            If tbIn.IsRegOfficeAtPresenterNull Then
                pars(25) = Dac.Parameter("@RegOfficeAtPresenter", DBNull.Value)
            Else
                pars(25) = Dac.Parameter("@RegOfficeAtPresenter", tbIn.RegOfficeAtPresenter)
            End If

            sb.Append("@RegOfficeAtPresenter,")
            sb.Append("CareOfPresenter = ")
            If tbIn.IsCareOfPresenterNull Then
                pars(26) = Dac.Parameter("@CareOfPresenter", DBNull.Value)
            Else
                pars(26) = Dac.Parameter("@CareOfPresenter", tbIn.CareOfPresenter)
            End If

            sb.Append("@CareOfPresenter,")
            sb.Append("PlaceOfReg = ")
            If tbIn.IsPlaceOfRegNull Then
                pars(27) = Dac.Parameter("@PlaceOfReg", DBNull.Value)
            Else
                pars(27) = Dac.Parameter("@PlaceOfReg", tbIn.PlaceOfReg)
            End If

            sb.Append("@PlaceOfReg,")
            ' SIC1 to SIC4 fill slots 28 to 31 in order, and each has its own null test. For
            ' example, a row with only SIC1 set sends three NULLs and clears any stored SIC2, SIC3
            ' and SIC4.
            sb.Append("SIC1 = ")
            If tbIn.IsSIC1Null Then
                pars(28) = Dac.Parameter("@SIC1", DBNull.Value)
            Else
                pars(28) = Dac.Parameter("@SIC1", tbIn.SIC1)
            End If

            sb.Append("@SIC1,")
            sb.Append("SIC2 = ")
            If tbIn.IsSIC2Null Then
                pars(29) = Dac.Parameter("@SIC2", DBNull.Value)
            Else
                pars(29) = Dac.Parameter("@SIC2", tbIn.SIC2)
            End If

            sb.Append("@SIC2,")
            sb.Append("SIC3 = ")
            If tbIn.IsSIC3Null Then
                pars(30) = Dac.Parameter("@SIC3", DBNull.Value)
            Else
                pars(30) = Dac.Parameter("@SIC3", tbIn.SIC3)
            End If
            sb.Append("@SIC3,")
            sb.Append("SIC4 = ")
            If tbIn.IsSIC4Null Then
                pars(31) = Dac.Parameter("@SIC4", DBNull.Value)
            Else
                pars(31) = Dac.Parameter("@SIC4", tbIn.SIC4)
            End If
            sb.Append("@SIC4,")
            sb.Append("Occupation = ")
            If tbIn.IsOccupationNull Then
                pars(32) = Dac.Parameter("@Occupation", DBNull.Value)
            Else
                pars(32) = Dac.Parameter("@Occupation", tbIn.Occupation)
            End If
            ' From here the separators change from "," to ", ". The extra space has no effect in
            ' the SQL, but every item before the last must still carry its comma.
            sb.Append("@Occupation, ")
            sb.Append("Nationality = ")
            If tbIn.IsNationalityNull Then
                pars(33) = Dac.Parameter("@Nationality", DBNull.Value)
            Else
                pars(33) = Dac.Parameter("@Nationality", tbIn.Nationality)
            End If
            sb.Append("@Nationality, ")


            sb.Append("DoormantCompany = ")
            ' The column name is spelled as the table has it, DoormantCompany. The parameter
            ' @DormantCompany only has to agree with the placeholder on the next line, so renaming
            ' it means changing both places.
            pars(34) = Dac.Parameter("@DormantCompany", tbIn.DoormantCompany)
            sb.Append("@DormantCompany,")

            sb.Append("MemberOfPROOF = ")
            pars(35) = Dac.Parameter("@MemberOfPROOF", tbIn.MemberOfPROOF)
            sb.Append("@MemberOfPROOF, ")

            ' CAC is item 37 at slot 36, the first nullable item after the two required flags
            ' DoormantCompany and MemberOfPROOF.
            sb.Append("CAC = ")
            If tbIn.IsCACNull Then
                pars(36) = Dac.Parameter("@CAC", DBNull.Value)
            Else
                pars(36) = Dac.Parameter("@CAC", tbIn.CAC)
            End If
            sb.Append("@CAC, ")
            ' CLIENTID uses slot 37 with the parameter @ClientID. The column text, the property
            ' and the parameter each use their own casing here, and only the parameter and its
            ' placeholder are tied to each other.
            sb.Append("CLIENTID = ")
            If tbIn.IsCLIENTIDNull Then
                pars(37) = Dac.Parameter("@ClientID", DBNull.Value)
            Else
                pars(37) = Dac.Parameter("@ClientID", tbIn.CLIENTID)
            End If
            sb.Append("@ClientID, ")
            sb.Append("Title = ")
            If tbIn.IsTitleNull Then
                pars(38) = Dac.Parameter("@Title", DBNull.Value)
            Else
                pars(38) = Dac.Parameter("@Title", tbIn.Title)
            End If
            sb.Append("@Title, ")
            sb.Append("Surname = ")
            If tbIn.IsSurnameNull Then
                pars(39) = Dac.Parameter("@Surname", DBNull.Value)
            Else
                pars(39) = Dac.Parameter("@Surname", tbIn.Surname)
            End If
            sb.Append("@Surname, ")
            ' The brackets quote DESCRIPTION as an identifier. From [PrevName_Title] onward, most
            ' names are bracketed the same way, while plain names such as Title are written
            ' without brackets.
            sb.Append("[DESCRIPTION] = ")
            If tbIn.IsDESCRIPTIONNull Then
                pars(40) = Dac.Parameter("@Description", DBNull.Value)
            Else
                pars(40) = Dac.Parameter("@Description", tbIn.DESCRIPTION)
            End If
            sb.Append("@Description, ")
            sb.Append("DateCreated = ")
            If tbIn.IsDateCreatedNull Then
                pars(41) = Dac.Parameter("@DateCreated", DBNull.Value)
            Else
                ' DateCreated is overwritten like any other column. tbIn must still hold the
                ' original creation date, or the stored date is replaced or set to NULL.
                pars(41) = Dac.Parameter("@DateCreated", tbIn.DateCreated)
            End If
            sb.Append("@DateCreated, ")

            ' NINO is item 43 at slot 42. Its value is sent as the row holds it, with no trimming
            ' or reformatting.
            sb.Append("NINO = ")
            If tbIn.IsNINONull Then
                pars(42) = Dac.Parameter("@NINO", DBNull.Value)
            Else
                pars(42) = Dac.Parameter("@NINO", tbIn.NINO)
            End If
            sb.Append("@NINO, ")

            sb.Append("DateofBirth = ")
            If tbIn.IsDateofBirthNull Then
                pars(43) = Dac.Parameter("@DOB", DBNull.Value)
            Else
                pars(43) = Dac.Parameter("@DOB", tbIn.DateofBirth)
            End If
            sb.Append("@DOB, ")

            sb.Append("BNAME = ")
            If tbIn.IsBNAMENull Then
                pars(44) = Dac.Parameter("@BNAME", DBNull.Value)
            Else
                pars(44) = Dac.Parameter("@BNAME", tbIn.BNAME)
            End If
            sb.Append("@BNAME, ")
            sb.Append("UTYPE = ")
            If tbIn.IsUTYPENull Then
                pars(45) = Dac.Parameter("@UTYPE", DBNull.Value)
            Else
                pars(45) = Dac.Parameter("@UTYPE", tbIn.UTYPE)
            End If
            sb.Append("@UTYPE, ")
            sb.Append("Associated = ")
            If tbIn.IsAssociatedNull Then
                pars(46) = Dac.Parameter("@Associated", DBNull.Value)
            Else
                pars(46) = Dac.Parameter("@Associated", tbIn.Associated)
            End If
            sb.Append("@Associated, ")
            sb.Append("UTR = ")
            If tbIn.IsUTRNull Then
                pars(47) = Dac.Parameter("@UTR", DBNull.Value)
            Else
                pars(47) = Dac.Parameter("@UTR", tbIn.UTR)
            End If
            sb.Append("@UTR, ")
            ' TaxDistrict takes slot 48 through @TAXDIST. The parameter name and its placeholder
            ' on the append after this block must stay identical.
            sb.Append("TaxDistrict = ")
            If tbIn.IsTaxDistrictNull Then
                pars(48) = Dac.Parameter("@TAXDIST", DBNull.Value)
            Else
                pars(48) = Dac.Parameter("@TAXDIST", tbIn.TaxDistrict)
            End If
            sb.Append("@TAXDIST, ")
            sb.Append("EmployerReference = ")
            If tbIn.IsEmployerReferenceNull Then
                pars(49) = Dac.Parameter("@EmpRef", DBNull.Value)
            Else
                pars(49) = Dac.Parameter("@EmpRef", tbIn.EmployerReference)
            End If
            sb.Append("@EmpRef, ")
            ' LockedTo is saved like any other column. Whatever value tbIn carries here, including
            ' NULL, replaces the stored one on every call.
            sb.Append("LockedTo = ")
            If tbIn.IsLockedToNull Then
                pars(50) = Dac.Parameter("@LockedTo", DBNull.Value)
            Else
                pars(50) = Dac.Parameter("@LockedTo", tbIn.LockedTo)
            End If
            sb.Append("@LockedTo, ")
            sb.Append("IsSelfAssessment = ")
            ' The generated null test is Is + column name + Null, which is why this column reads
            ' IsIsSelfAssessmentNull.
            If tbIn.IsIsSelfAssessmentNull Then
                pars(51) = Dac.Parameter("@IsSelfAssess", DBNull.Value)
            Else
                pars(51) = Dac.Parameter("@IsSelfAssess", tbIn.IsSelfAssessment)
            End If
            sb.Append("@IsSelfAssess, ")
            ' PAYERef and PAYEDistrict use slots 52 and 53. The district parameter is spelled
            ' @PAYEDist and must match the placeholder appended right after its If block.
            sb.Append("PAYERef = ")
            If tbIn.IsPAYERefNull Then
                pars(52) = Dac.Parameter("@PAYERef", DBNull.Value)
            Else
                pars(52) = Dac.Parameter("@PAYERef", tbIn.PAYERef)
            End If
            sb.Append("@PAYERef, ")
            sb.Append("PAYEDistrict = ")
            If tbIn.IsPAYEDistrictNull Then
                pars(53) = Dac.Parameter("@PAYEDist", DBNull.Value)
            Else
                pars(53) = Dac.Parameter("@PAYEDist", tbIn.PAYEDistrict)
            End If
            sb.Append("@PAYEDist, ")
            sb.Append("VATNo = ")
            If tbIn.IsVATNoNull Then
                pars(54) = Dac.Parameter("@VATNo", DBNull.Value)
            Else
                pars(54) = Dac.Parameter("@VATNo", tbIn.VATNo)
            End If
            sb.Append("@VATNo, ")
            sb.Append("LegalForm = ")
            If tbIn.IsLegalFormNull Then
                pars(55) = Dac.Parameter("@LegalForm", DBNull.Value)
            Else
                pars(55) = Dac.Parameter("@LegalForm", tbIn.LegalForm)
            End If
            sb.Append("@LegalForm, ")
            ' VisibleToClientManager goes through @Visible2CM in slot 56. Unlike invisible at slot
            ' 7, this column has a null test, so it can be set to NULL.
            sb.Append("VisibleToClientManager = ")
            If tbIn.IsVisibleToClientManagerNull Then
                pars(56) = Dac.Parameter("@Visible2CM", DBNull.Value)
            Else
                pars(56) = Dac.Parameter("@Visible2CM", tbIn.VisibleToClientManager)
            End If
            sb.Append("@Visible2CM, ")
            sb.Append("EEA = ")
            If tbIn.IsEEANull Then
                pars(57) = Dac.Parameter("@EEA", DBNull.Value)
            Else
                pars(57) = Dac.Parameter("@EEA", tbIn.EEA)
            End If
            sb.Append("@EEA, ")
            sb.Append("OfficerSurname = ")
            If tbIn.IsOfficerSurnameNull Then
                pars(58) = Dac.Parameter("@OfficerSurname", DBNull.Value)
            Else
                pars(58) = Dac.Parameter("@OfficerSurname", tbIn.OfficerSurname)
            End If
            sb.Append("@OfficerSurname, ")
            sb.Append("OfficerForename = ")
            If tbIn.IsOfficerForenameNull Then
                pars(59) = Dac.Parameter("@OfficerForename", DBNull.Value)
            Else
                pars(59) = Dac.Parameter("@OfficerForename", tbIn.OfficerForename)
            End If
            sb.Append("@OfficerForename, ")
            ' PrevName_Title and PrevName_Forenames fill slots 60 and 61. Their parameters drop
            ' the underscore, as @PrevNameTitle and @PrevNameForenames, and the placeholders
            ' follow that same spelling.
            sb.Append("[PrevName_Title] = ")
            If tbIn.IsPrevName_TitleNull Then
                pars(60) = Dac.Parameter("@PrevNameTitle", DBNull.Value)
            Else
                pars(60) = Dac.Parameter("@PrevNameTitle", tbIn.PrevName_Title)
            End If
            sb.Append("@PrevNameTitle, ")
            sb.Append("[PrevName_Forenames] = ")
            If tbIn.IsPrevName_ForenamesNull Then
                pars(61) = Dac.Parameter("@PrevNameForenames", DBNull.Value)
            Else
                pars(61) = Dac.Parameter("@PrevNameForenames", tbIn.PrevName_Forenames)
            End If
            sb.Append("@PrevNameForenames, ")
            ' The three Auth pairs take slots 62 to 67, alternating text and value. Auth1_Text is
            ' at 62 and Auth1_Value at 63, continuing in the same way up to Auth3_Value at 67.
            sb.Append("[Auth1_Text] = ")
            If tbIn.IsAuth1_TextNull Then
                pars(62) = Dac.Parameter("@Auth1T", DBNull.Value)
            Else
                pars(62) = Dac.Parameter("@Auth1T", tbIn.Auth1_Text)
            End If
            sb.Append("@Auth1T, ")
            sb.Append("[Auth1_Value] = ")
            If tbIn.IsAuth1_ValueNull Then
                pars(63) = Dac.Parameter("@Auth1V", DBNull.Value)
            Else
                pars(63) = Dac.Parameter("@Auth1V", tbIn.Auth1_Value)
            End If
            sb.Append("@Auth1V, ")
            sb.Append("[Auth2_Text] = ")
            If tbIn.IsAuth2_TextNull Then
                pars(64) = Dac.Parameter("@Auth2T", DBNull.Value)
            Else
                pars(64) = Dac.Parameter("@Auth2T", tbIn.Auth2_Text)
            End If
            sb.Append("@Auth2T, ")
            sb.Append("[Auth2_Value] = ")
            If tbIn.IsAuth2_ValueNull Then
                pars(65) = Dac.Parameter("@Auth2V", DBNull.Value)
            Else
                pars(65) = Dac.Parameter("@Auth2V", tbIn.Auth2_Value)
            End If
            sb.Append("@Auth2V, ")
            sb.Append("[Auth3_Text] = ")
            If tbIn.IsAuth3_TextNull Then
                pars(66) = Dac.Parameter("@Auth3T", DBNull.Value)
            Else
                pars(66) = Dac.Parameter("@Auth3T", tbIn.Auth3_Text)
            End If
            sb.Append("@Auth3T, ")
            sb.Append("[Auth3_Value] = ")
            If tbIn.IsAuth3_ValueNull Then
                pars(67) = Dac.Parameter("@Auth3V", DBNull.Value)
            Else
                pars(67) = Dac.Parameter("@Auth3V", tbIn.Auth3_Value)
            End If
            sb.Append("@Auth3V, ")
            sb.Append("[coname_cosec_change] = ")
            If tbIn.Isconame_cosec_changeNull Then
                pars(68) = Dac.Parameter("@ConameCosecChange", DBNull.Value)
            Else
                pars(68) = Dac.Parameter("@ConameCosecChange", tbIn.coname_cosec_change)
            End If
            sb.Append("@ConameCosecChange, ")
            ' DateLastChecked_Company, DateLastChecked_Detail, LatestStatus_Company and
            ' LatestStatus_Detail take slots 69 to 72 in that order, each with its own null test.
            sb.Append("[DateLastChecked_Company] = ")
            If tbIn.IsDateLastChecked_CompanyNull Then
                pars(69) = Dac.Parameter("@DateLastCheckedCompany", DBNull.Value)
            Else
                pars(69) = Dac.Parameter("@DateLastCheckedCompany", tbIn.DateLastChecked_Company)
            End If
            sb.Append("@DateLastCheckedCompany, ")
            sb.Append("[DateLastChecked_Detail] = ")
            If tbIn.IsDateLastChecked_DetailNull Then
                pars(70) = Dac.Parameter("@DateLastCheckedDetail", DBNull.Value)
            Else
                pars(70) = Dac.Parameter("@DateLastCheckedDetail", tbIn.DateLastChecked_Detail)
            End If
            sb.Append("@DateLastCheckedDetail, ")
            sb.Append("[LatestStatus_Company] = ")
            If tbIn.IsLatestStatus_CompanyNull Then
                pars(71) = Dac.Parameter("@LatestStatusCompany", DBNull.Value)
            Else
                pars(71) = Dac.Parameter("@LatestStatusCompany", tbIn.LatestStatus_Company)
            End If
            sb.Append("@LatestStatusCompany, ")
            sb.Append("[LatestStatus_Detail] = ")
            If tbIn.IsLatestStatus_DetailNull Then
                pars(72) = Dac.Parameter("@LatestStatusDetail", DBNull.Value)
            Else
                pars(72) = Dac.Parameter("@LatestStatusDetail", tbIn.LatestStatus_Detail)
            End If
            sb.Append("@LatestStatusDetail,")

            ' WEB is item 74 at slot 73, and UserCode follows at slot 74. After these comes
            ' CMCode, the only item whose value is not read from its own column.
            sb.Append("[WEB] = ")
            If tbIn.IsWEBNull Then
                pars(73) = Dac.Parameter("@WEB", DBNull.Value)
            Else
                pars(73) = Dac.Parameter("@WEB", tbIn.WEB)
            End If
            sb.Append("@WEB, ")

            sb.Append("UserCode = ")
            If tbIn.IsUserCodeNull Then
                pars(74) = Dac.Parameter("@UserCode", DBNull.Value)
            Else
                pars(74) = Dac.Parameter("@UserCode", tbIn.UserCode)
            End If
            sb.Append("@UserCode, ")
            sb.Append("[CMCode] = ")
            ' CMCode takes both its null test and its value from ASSIGNEDTO. It has no field of
            ' its own here, so the CMCode and ASSIGNEDTO columns always receive the same value on
            ' save.
            If tbIn.IsASSIGNEDTONull Then
                pars(75) = Dac.Parameter("@CMCode", DBNull.Value)
            Else
                pars(75) = Dac.Parameter("@CMCode", tbIn.ASSIGNEDTO)
            End If
            sb.Append("@CMCode, ")
            ' CharityRegistrationNumber uses slot 76 through @CHARREG, and CountryForLegislation
            ' uses slot 77 through @COULEG.
            sb.Append("[CharityRegistrationNumber] = ")
            If tbIn.IsCharityRegistrationNumberNull Then
                pars(76) = Dac.Parameter("@CHARREG", DBNull.Value)
            Else
                pars(76) = Dac.Parameter("@CHARREG", tbIn.CharityRegistrationNumber)
            End If
            sb.Append("@CHARREG, ")


            sb.Append("[CountryForLegislation] = ")
            If tbIn.IsCountryForLegislationNull Then
                pars(77) = Dac.Parameter("@COULEG", DBNull.Value)
            Else
                pars(77) = Dac.Parameter("@COULEG", tbIn.CountryForLegislation)
            End If
            sb.Append("@COULEG, ")


            ' OpenspaceUsername, ClientConsentGiven, Section60, PSCRegisterState and
            ' PSCRegisterLastChanged are the last five items, in slots 78 to 82. The array bound
            ' of 82 means these five fill it exactly.
            sb.Append("[OpenspaceUsername] = ")
            If tbIn.IsOpenspaceUsernameNull Then
                pars(78) = Dac.Parameter("@OSUser", DBNull.Value)
            Else
                pars(78) = Dac.Parameter("@OSUser", tbIn.OpenspaceUsername)
            End If
            sb.Append("@OSUser, ")

            ' ClientConsentGiven is item 80 at slot 79, sent through @CCG. Like the other nullable
            ' items, it is stored as NULL when the row holds DBNull.
            sb.Append("[ClientConsentGiven] = ")
            If tbIn.IsClientConsentGivenNull Then
                pars(79) = Dac.Parameter("@CCG", DBNull.Value)
            Else
                pars(79) = Dac.Parameter("@CCG", tbIn.ClientConsentGiven)
            End If
            sb.Append("@CCG, ")

            sb.Append("[Section60] = ")
            If tbIn.IsSection60Null Then
                ' Unlike every other nullable column, a null Section60 is stored as the text "Not
                ' Exempt" and not as NULL. Saving a row therefore never clears this column.
                pars(80) = Dac.Parameter("@SEC60", "Not Exempt")
            Else
                ' A non-null Section60 is sent exactly as the row holds it. Only a real DBNull
                ' brings in the default text, so an empty string in the row is written as an empty
                ' string.
                pars(80) = Dac.Parameter("@SEC60", tbIn.Section60)
            End If
            sb.Append("@SEC60, ")

            ' PSCRegisterState is item 82 at slot 81, sent through @PSCSTATE with the usual null
            ' test.
            sb.Append("[PSCRegisterState] = ")
            If tbIn.IsPSCRegisterStateNull Then
                pars(81) = Dac.Parameter("@PSCSTATE", DBNull.Value)
            Else
                pars(81) = Dac.Parameter("@PSCSTATE", tbIn.PSCRegisterState)
            End If
            sb.Append("@PSCSTATE, ")

            ' PSCRegisterLastChanged is the final SET item and fills slot 82, the last index the
            ' array allows.
            sb.Append("[PSCRegisterLastChanged] = ")
            If tbIn.IsPSCRegisterLastChangedNull Then
                pars(82) = Dac.Parameter("@PSCLC", DBNull.Value)
            Else
                pars(82) = Dac.Parameter("@PSCLC", tbIn.PSCRegisterLastChanged)
            End If
            ' This is the last SET item, so it has no trailing comma. A column appended after it
            ' needs a comma added here, and the space keeps the text apart from the WHERE clause.
            sb.Append("@PSCLC ")
            ' Refno is formatted into the SQL text and is the only value not carried in pars. If
            ' no row has this Refno, the UPDATE matches nothing and the SQL itself raises no
            ' error.
            sb.AppendFormat(" WHERE Refno = {0}", tbIn.Refno)
            ' The executor receives the finished SQL text together with all 83 parameters. Any
            ' placeholder in the text without a matching parameter name causes the statement to
            ' fail when it runs.
            ret = Dac.ExecNonQueryParamnoscalar(sb.ToString, pars)
        Catch ex As Exception
            ' Any failure, whether from reading a property or from running the SQL, reaches the
            ' caller as the same exception object. The method adds no handling of its own.
            Throw ex
        End Try
        ' An exception in the Try block is rethrown, so this line runs only after the call has
        ' returned and ret holds its result.
        Return ret
    End Function

End Class
