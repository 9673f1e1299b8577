' Writes one typed CLIENTSTORE row to the database as a single parameterized INSERT statement.
' Insert goes through the row's fields in a fixed order. For each field it adds a column name to
' one builder, a placeholder to a second builder and a DbParameter to a slot array. It then joins
' the two text lists and passes the finished statement and the array to ExecNonQueryParam. Most
' unset optional fields are stored as NULL, but two get fixed defaults instead. The builders, the
' array and the count are all locals, so each call stands alone.
Imports ClientManager_DAL.ds_ClientManager
Imports DAC_DAL.Dac
Imports System.Data.Common
Imports DAC_DAL
Imports System.Text

Partial Public Class ClientStoreBLL
    ''' <summary>
    ''' Inserts a row, returns number of rows inserted {0, 1}
    ''' </summary>
    Public Function Insert(ByVal tbIn As CLIENTSTORERow) As Integer

        ' The column list (sql) and the placeholder list (params) are built side by side. Each
        ' step appends a column name, fills one custparams slot and appends the matching
        ' placeholder. The placeholder must spell the name given to Parameter, which is not always
        ' the column name, e.g. column DateofBirth binds "@DOB". Values reach the database only
        ' through these parameters and never become part of the SQL text.
        Dim sql As New StringBuilder
        ' Column n in sql pairs with placeholder n in params by position alone, not by name.
        ' Suppose @Forename and @Contact were swapped in params while sql kept Forename before
        ' Contact. Each parameter would still bind, but each value would land in the other column,
        ' which may go unnoticed when both columns take text.
        Dim params As New StringBuilder

        ' One slot for each column in the INSERT. Dim custparams(83) gives indexes 0 to 83, which
        ' is 84 parameters. Adding a column means raising this bound and using the next free
        ' index. A slot that is never filled stays Nothing and is still passed to
        ' ExecNonQueryParam.
        Dim custparams(83) As DbParameter

        ' Stays 0 unless ExecNonQueryParam returns, so it holds the database's row count and
        ' nothing else.
        Dim intRows As Integer = 0

        Try

            ' sql holds only the statement head and the growing column list until the end of the
            ' Try block. VALUES and the placeholder list are added only after every column is in
            ' place, so sql is not a complete statement until then.
            sql.Append("INSERT INTO [CLIENTSTORE] (")

            ' params gets its own opening parenthesis here, and the column list's parenthesis sits
            ' in the INSERT INTO text above. Both lists are closed only at the very end, after the
            ' last column and the last placeholder.
            params.Append("(")

            ' REPID through PHONE (indexes 0 to 14, apart from RegisteredNo, CosecType, Forename
            ' and Contact) are read with no null check. The row must already hold a value for each
            ' of them.
            sql.Append("REPID,")
            ' Each Parameter call gets the placeholder name and the field value exactly as the row
            ' holds it. This method does no conversion, trimming or length check, so an empty
            ' string goes in as an empty string.
            custparams(0) = Parameter("@REPID", tbIn.REPID)
            params.Append("@REPID,")

            sql.Append("NAME,")
            custparams(1) = Parameter("@NAME", tbIn.NAME)
            params.Append("@NAME,")

            sql.Append("RegisteredNo,")
            ' A null RegisteredNo is stored as an empty string, not DBNull. It is the only
            ' optional column handled this way, so reading code cannot tell an unset number from a
            ' blank one.
            If tbIn.IsRegisteredNoNull Then
                custparams(2) = Parameter("@RegisteredNo", "")
            Else
                custparams(2) = Parameter("@RegisteredNo", tbIn.RegisteredNo)
            End If
            params.Append("@RegisteredNo,")

            sql.Append("CosecType,")
            ' Optional columns follow this pattern: when the row reports null, DBNull.Value is
            ' sent so the column is stored as NULL. Otherwise the typed value is read. The
            ' Is...Null test must come first, because the value is only read when it is not null.
            If tbIn.IsCosecTypeNull Then
                custparams(3) = Parameter("@CosecType", DBNull.Value)
            Else
                custparams(3) = Parameter("@CosecType", tbIn.CosecType)
            End If
            params.Append("@CosecType,")

            sql.Append("Type,")
            ' The column is written Type while the row property is TYPE. Visual Basic ignores case
            ' in identifiers, so tbIn.TYPE is the same member however it is spelled.
            custparams(4) = Parameter("@Type", tbIn.TYPE)
            params.Append("@Type,")

            sql.Append("ASSIGNEDTO,")
            ' ASSIGNEDTO is read here without a null check. The same field is read again further
            ' down for the CMCode slot, so both columns are filled from this one value.
            custparams(5) = Parameter("@ASSIGNEDTO", tbIn.ASSIGNEDTO)
            params.Append("@ASSIGNEDTO,")

            sql.Append("STATUS,")
            ' Every parameter is built before ExecNonQueryParam is called. Any exception raised
            ' while reading a field or building a parameter therefore stops the method before the
            ' statement is sent, and nothing is written.
            custparams(6) = Parameter("@STATUS", tbIn.STATUS)
            params.Append("@STATUS,")

            sql.Append("invisible,")
            custparams(7) = Parameter("@invisible", tbIn.invisible)
            params.Append("@invisible,")

            sql.Append("GovLaw,")
            custparams(8) = Parameter("@GovLaw", tbIn.GovLaw)
            params.Append("@GovLaw,")

            sql.Append("Gender,")
            custparams(9) = Parameter("@Gender", tbIn.Gender)
            params.Append("@Gender,")

            sql.Append("Forename,")
            ' Forename and Contact sit among the required fields but use the null pattern. A row
            ' without either one still inserts, with NULL in that column.
            If tbIn.IsForenameNull Then
                custparams(10) = Parameter("@Forename", DBNull.Value)
            Else
                custparams(10) = Parameter("@Forename", tbIn.Forename)
            End If
            params.Append("@Forename,")

            sql.Append("Contact,")
            If tbIn.IsCONTACTNull Then
                custparams(11) = Parameter("@Contact", DBNull.Value)
            Else
                custparams(11) = Parameter("@Contact", tbIn.CONTACT)
            End If
            params.Append("@Contact,")

            sql.Append("EMAIL,")
            custparams(12) = Parameter("@EMAIL", tbIn.EMAIL)
            params.Append("@EMAIL,")

            sql.Append("FAX,")
            custparams(13) = Parameter("@FAX", tbIn.FAX)
            params.Append("@FAX,")

            sql.Append("PHONE,")
            custparams(14) = Parameter("@PHONE", tbIn.PHONE)
            params.Append("@PHONE,")

            sql.Append("Next_AR_Due,")
            ' The made-up-to dates and the due dates each have their own null flag, so a row may
            ' set any mix of them. Each unset date is stored as NULL, never as a default date.
            If tbIn.IsNext_AR_DueNull Then
                custparams(15) = Parameter("@Next_AR_Due", DBNull.Value)
            Else
                custparams(15) = Parameter("@Next_AR_Due", tbIn.Next_AR_Due)
            End If
            params.Append("@Next_AR_Due,")

            sql.Append("Last_ACS_MadeUpTo,")
            If tbIn.IsLast_ACS_MadeUpToNull Then
                custparams(16) = Parameter("@Last_ACS_MadeUpTo", DBNull.Value)
            Else
                custparams(16) = Parameter("@Last_ACS_MadeUpTo", tbIn.Last_ACS_MadeUpTo)
            End If
            params.Append("@Last_ACS_MadeUpTo,")

            sql.Append("Next_ACS_MadeUpTo,")
            If tbIn.IsNext_ACS_MadeUpToNull Then
                custparams(17) = Parameter("@Next_ACS_MadeUpTo", DBNull.Value)
            Else
                custparams(17) = Parameter("@Next_ACS_MadeUpTo", tbIn.Next_ACS_MadeUpTo)
            End If
            params.Append("@Next_ACS_MadeUpTo,")

            sql.Append("Last_AR_MadeUpTo,")
            If tbIn.IsLast_AR_MadeUpToNull Then
                custparams(18) = Parameter("@Last_AR_MadeUpTo", DBNull.Value)
            Else
                custparams(18) = Parameter("@Last_AR_MadeUpTo", tbIn.Last_AR_MadeUpTo)
            End If
            params.Append("@Last_AR_MadeUpTo,")

            sql.Append("Next_AR_MadeUpTo,")
            If tbIn.IsNext_AR_MadeUpToNull Then
                custparams(19) = Parameter("@Next_AR_MadeUpTo", DBNull.Value)
            Else
                custparams(19) = Parameter("@Next_AR_MadeUpTo", tbIn.Next_AR_MadeUpTo)
            End If
            params.Append("@Next_AR_MadeUpTo,")

            ' Next_ACS_Due comes after the made-up-to dates, not next to Next_AR_Due. The column
            ' order here only has to agree with the placeholder order, not with the table's own
            ' column order.
            sql.Append("Next_ACS_Due,")
            If tbIn.IsNext_ACS_DueNull Then
                custparams(20) = Parameter("@Next_ACS_Due", DBNull.Value)
            Else
                custparams(20) = Parameter("@Next_ACS_Due", tbIn.Next_ACS_Due)
            End If
            params.Append("@Next_ACS_Due,")

            sql.Append("LastFullMembersList,")
            If tbIn.IsLastFullMembersListNull Then
                custparams(21) = Parameter("@LastFullMembersList", DBNull.Value)
            Else
                custparams(21) = Parameter("@LastFullMembersList", tbIn.LastFullMembersList)
            End If
            params.Append("@LastFullMembersList,")

            sql.Append("PrevName_Surname,")
            If tbIn.IsPrevName_SurnameNull Then
                custparams(22) = Parameter("@PrevName_Surname", DBNull.Value)
            Else
                custparams(22) = Parameter("@PrevName_Surname", tbIn.PrevName_Surname)
            End If
            params.Append("@PrevName_Surname,")

            sql.Append("CareOfName,")
            If tbIn.IsCareOfNameNull Then
                ' The placeholder is spelled @Careofname while the column is CareOfName. Only the
                ' name given to Parameter and the text appended to params have to match each
                ' other, and here they do.
                custparams(23) = Parameter("@Careofname", DBNull.Value)
            Else
                custparams(23) = Parameter("@Careofname", tbIn.CareOfName)
            End If
            params.Append("@Careofname,")

            sql.Append("RegOfficeAtPresenter,")
            If tbIn.IsRegOfficeAtPresenterNull Then
                custparams(24) = Parameter("@RegOfficeAtPresenter", DBNull.Value)
            Else
                custparams(24) = Parameter("@RegOfficeAtPresenter", tbIn.RegOfficeAtPresenter)
            End If
            params.Append("@RegOfficeAtPresenter,")

            sql.Append("CareOfPresenter,")
            If tbIn.IsCareOfPresenterNull Then
                custparams(25) = Parameter("@CareOfPresenter", DBNull.Value)
            Else
                custparams(25) = Parameter("@CareOfPresenter", tbIn.CareOfPresenter)
            End If
            params.Append("@CareOfPresenter,")

            sql.Append("PlaceOfReg,")
            If tbIn.IsPlaceOfRegNull Then
                custparams(26) = Parameter("@PlaceOfReg", DBNull.Value)
            Else
                custparams(26) = Parameter("@PlaceOfReg", tbIn.PlaceOfReg)
            End If
            params.Append("@PlaceOfReg,")

            sql.Append("SIC1,")
            ' SIC1 to SIC4 are four separate columns with separate null tests. Nothing requires
            ' them to be filled in order, so SIC3 can be stored while SIC1 is NULL.
            If tbIn.IsSIC1Null Then
                custparams(27) = Parameter("@SIC1", DBNull.Value)
            Else
                custparams(27) = Parameter("@SIC1", tbIn.SIC1)
            End If
            params.Append("@SIC1,")

            sql.Append("SIC2,")
            If tbIn.IsSIC2Null Then
                custparams(28) = Parameter("@SIC2", DBNull.Value)
            Else
                custparams(28) = Parameter("@SIC2", tbIn.SIC2)
            End If
            params.Append("@SIC2,")

            sql.Append("SIC3,")
            If tbIn.IsSIC3Null Then
                custparams(29) = Parameter("@SIC3", DBNull.Value)
            Else
                custparams(29) = Parameter("@SIC3", tbIn.SIC3)
            End If
            params.Append("@SIC3,")

            sql.Append("SIC4,")
            If tbIn.IsSIC4Null Then
                custparams(30) = Parameter("@SIC4", DBNull.Value)
            Else
                custparams(30) = Parameter("@SIC4", tbIn.SIC4)
            End If
            params.Append("@SIC4,")

            ' The column is named DoormantCompany but binds the placeholder @DormantCompany.
            ' Column and placeholder must change together if either is renamed.
            sql.Append("DoormantCompany,")
            If tbIn.IsDoormantCompanyNull Then
                custparams(31) = Parameter("@DormantCompany", DBNull.Value)
            Else
                custparams(31) = Parameter("@DormantCompany", tbIn.DoormantCompany)
            End If
            params.Append("@DormantCompany,")

            sql.Append("MemberOfPROOF,")
            If tbIn.IsMemberOfPROOFNull Then
                custparams(32) = Parameter("@MemberOfPROOF", DBNull.Value)
            Else
                custparams(32) = Parameter("@MemberOfPROOF", tbIn.MemberOfPROOF)
            End If
            ' The trailing space inside this placeholder text is harmless. Only the comma
            ' separates the values.
            params.Append("@MemberOfPROOF, ")

            sql.Append("CLIENTID, ")
            ' CLIENTID comes from the row like any other optional field. This method does not
            ' create an identifier, so a row without one is inserted with NULL in that column.
            If tbIn.IsCLIENTIDNull Then
                custparams(33) = Parameter("@ClientID", DBNull.Value)
            Else
                custparams(33) = Parameter("@ClientID", tbIn.CLIENTID)
            End If
            params.Append("@ClientID,")

            sql.Append("Title, ")
            If tbIn.IsTitleNull Then
                custparams(34) = Parameter("@Title", DBNull.Value)
            Else
                custparams(34) = Parameter("@Title", tbIn.Title)
            End If
            params.Append("@Title,")

            sql.Append("Surname, ")
            If tbIn.IsSurnameNull Then
                custparams(35) = Parameter("@Surname", DBNull.Value)
            Else
                custparams(35) = Parameter("@Surname", tbIn.Surname)
            End If
            params.Append("@Surname,")

            sql.Append("UserCode, ")
            If tbIn.IsUserCodeNull Then
                custparams(36) = Parameter("@UserCode", DBNull.Value)
            Else
                custparams(36) = Parameter("@UserCode", tbIn.UserCode)
            End If
            params.Append("@UserCode,")

            ' DESCRIPTION and the later names are wrapped in square brackets, which SQL Server
            ' reads as quoted identifiers. The brackets keep the name from being taken as a
            ' keyword.
            sql.Append("[DESCRIPTION], ")
            If tbIn.IsDESCRIPTIONNull Then
                custparams(37) = Parameter("@Description", DBNull.Value)
            Else
                custparams(37) = Parameter("@Description", tbIn.DESCRIPTION)
            End If
            params.Append("@Description,")

            sql.Append("DateCreated, ")
            ' DateCreated is copied from the row, and the method does not stamp the current time.
            ' A row that leaves it unset is stored with NULL there.
            If tbIn.IsDateCreatedNull Then
                custparams(38) = Parameter("@DateCreated", DBNull.Value)
            Else
                custparams(38) = Parameter("@DateCreated", tbIn.DateCreated)
            End If
            params.Append("@DateCreated,")

            sql.Append("NINO, ")
            If tbIn.IsNINONull Then
                custparams(39) = Parameter("@NINO", DBNull.Value)
            Else
                custparams(39) = Parameter("@NINO", tbIn.NINO)
            End If
            params.Append("@NINO,")

            sql.Append("DateofBirth, ")
            If tbIn.IsDateofBirthNull Then
                custparams(40) = Parameter("@DOB", DBNull.Value)
            Else
                custparams(40) = Parameter("@DOB", tbIn.DateofBirth)
            End If
            params.Append("@DOB,")

            sql.Append("BNAME, ")
            If tbIn.IsBNAMENull Then
                custparams(41) = Parameter("@BNAME", DBNull.Value)
            Else
                custparams(41) = Parameter("@BNAME", tbIn.BNAME)
            End If
            params.Append("@BNAME,")

            sql.Append("UTYPE, ")
            If tbIn.IsUTYPENull Then
                custparams(42) = Parameter("@UTYPE", DBNull.Value)
            Else
                custparams(42) = Parameter("@UTYPE", tbIn.UTYPE)
            End If
            params.Append("@UTYPE,")

            sql.Append("Associated, ")
            If tbIn.IsAssociatedNull Then
                custparams(43) = Parameter("@Associated", DBNull.Value)
            Else
                custparams(43) = Parameter("@Associated", tbIn.Associated)
            End If
            params.Append("@Associated,")

            sql.Append("UTR, ")
            If tbIn.IsUTRNull Then
                custparams(44) = Parameter("@UTR", DBNull.Value)
            Else
                custparams(44) = Parameter("@UTR", tbIn.UTR)
            End If
            params.Append("@UTR,")

            sql.Append("TaxDistrict, ")
            ' From here on several placeholders are shortened forms of their columns, such as
            ' @TaxDist for TaxDistrict and @EmpRef for EmployerReference. The column and
            ' placeholder are linked by position, so a short name only has to match its own
            ' Parameter call.
            If tbIn.IsTaxDistrictNull Then
                custparams(45) = Parameter("@TaxDist", DBNull.Value)
            Else
                custparams(45) = Parameter("@TaxDist", tbIn.TaxDistrict)
            End If
            params.Append("@TaxDist,")

            sql.Append("EmployerReference, ")
            If tbIn.IsEmployerReferenceNull Then
                custparams(46) = Parameter("@EmpRef", DBNull.Value)
            Else
                custparams(46) = Parameter("@EmpRef", tbIn.EmployerReference)
            End If
            params.Append("@EmpRef,")

            sql.Append("LockedTo, ")
            If tbIn.IsLockedToNull Then
                custparams(47) = Parameter("@Locked2", DBNull.Value)
            Else
                custparams(47) = Parameter("@Locked2", tbIn.LockedTo)
            End If
            params.Append("@Locked2,")

            sql.Append("IsSelfAssessment, ")
            ' The test is named IsIsSelfAssessmentNull because the column name itself begins with
            ' Is. It checks whether the IsSelfAssessment field is null, not whether its value is
            ' true.
            If tbIn.IsIsSelfAssessmentNull Then
                custparams(48) = Parameter("@IsSelfAssess", DBNull.Value)
            Else
                custparams(48) = Parameter("@IsSelfAssess", tbIn.IsSelfAssessment)
            End If
            params.Append("@IsSelfAssess,")

            sql.Append("PAYERef, ")
            If tbIn.IsPAYERefNull Then
                custparams(49) = Parameter("@PAYERef", DBNull.Value)
            Else
                custparams(49) = Parameter("@PAYERef", tbIn.PAYERef)
            End If
            params.Append("@PAYERef,")

            sql.Append("PAYEDistrict, ")
            If tbIn.IsPAYEDistrictNull Then
                custparams(50) = Parameter("@PAYEDist", DBNull.Value)
            Else
                custparams(50) = Parameter("@PAYEDist", tbIn.PAYEDistrict)
            End If
            params.Append("@PAYEDist,")

            sql.Append("VATNo, ")
            If tbIn.IsVATNoNull Then
                custparams(51) = Parameter("@VATNO", DBNull.Value)
            Else
                custparams(51) = Parameter("@VATNO", tbIn.VATNo)
            End If
            params.Append("@VATNO,")

            sql.Append("Occupation, ")
            If tbIn.IsOccupationNull Then
                custparams(52) = Parameter("@Occupation", DBNull.Value)
            Else
                custparams(52) = Parameter("@Occupation", tbIn.Occupation)
            End If
            params.Append("@Occupation,")

            sql.Append("Nationality, ")
            If tbIn.IsNationalityNull Then
                custparams(53) = Parameter("@Nationality", DBNull.Value)
            Else
                custparams(53) = Parameter("@Nationality", tbIn.Nationality)
            End If
            params.Append("@Nationality,")

            sql.Append("LegalForm, ")
            If tbIn.IsLegalFormNull Then
                custparams(54) = Parameter("@LegalForm", DBNull.Value)
            Else
                custparams(54) = Parameter("@LegalForm", tbIn.LegalForm)
            End If
            params.Append("@LegalForm,")

            sql.Append("VisibleToClientManager, ")
            If tbIn.IsVisibleToClientManagerNull Then
                ' An unset VisibleToClientManager is sent as NULL, not as False, so code that
                ' reads this column can meet three states instead of two. EEA and
                ' ClientConsentGiven below behave the same way.
                custparams(55) = Parameter("@Visible2CM", DBNull.Value)
            Else
                custparams(55) = Parameter("@Visible2CM", tbIn.VisibleToClientManager)
            End If
            params.Append("@Visible2CM,")

            sql.Append("EEA, ")
            If tbIn.IsEEANull Then
                custparams(56) = Parameter("@EEA", DBNull.Value)
            Else
                custparams(56) = Parameter("@EEA", tbIn.EEA)
            End If
            params.Append("@EEA,")

            sql.Append("OfficerSurname, ")
            If tbIn.IsOfficerSurnameNull Then
                custparams(57) = Parameter("@OfficerSurname", DBNull.Value)
            Else
                custparams(57) = Parameter("@OfficerSurname", tbIn.OfficerSurname)
            End If
            params.Append("@OfficerSurname,")

            sql.Append("OfficerForename, ")
            If tbIn.IsOfficerForenameNull Then
                custparams(58) = Parameter("@OfficerForename", DBNull.Value)
            Else
                custparams(58) = Parameter("@OfficerForename", tbIn.OfficerForename)
            End If
            params.Append("@OfficerForename,")

            sql.Append("[PrevName_Title], ")
            If tbIn.IsPrevName_TitleNull Then
                custparams(59) = Parameter("@PrevNameTitle", DBNull.Value)
            Else
                custparams(59) = Parameter("@PrevNameTitle", tbIn.PrevName_Title)
            End If
            params.Append("@PrevNameTitle,")

            sql.Append("[PrevName_Forenames], ")
            If tbIn.IsPrevName_ForenamesNull Then
                custparams(60) = Parameter("@PrevNameForenames", DBNull.Value)
            Else
                custparams(60) = Parameter("@PrevNameForenames", tbIn.PrevName_Forenames)
            End If
            params.Append("@PrevNameForenames,")

            sql.Append("[Auth1_Text], ")
            ' The three Auth text and value pairs are tested one field at a time. A text can be
            ' stored with a NULL value, or a value with a NULL text, because nothing here keeps
            ' each pair together.
            If tbIn.IsAuth1_TextNull Then
                custparams(61) = Parameter("@Auth1T", DBNull.Value)
            Else
                custparams(61) = Parameter("@Auth1T", tbIn.Auth1_Text)
            End If
            params.Append("@Auth1T,")

            sql.Append("[Auth1_Value], ")
            If tbIn.IsAuth1_ValueNull Then
                custparams(62) = Parameter("@Auth1V", DBNull.Value)
            Else
                custparams(62) = Parameter("@Auth1V", tbIn.Auth1_Value)
            End If
            params.Append("@Auth1V,")

            sql.Append("[Auth2_Text], ")
            If tbIn.IsAuth2_TextNull Then
                custparams(63) = Parameter("@Auth2T", DBNull.Value)
            Else
                custparams(63) = Parameter("@Auth2T", tbIn.Auth2_Text)
            End If
            params.Append("@Auth2T,")

            sql.Append("[Auth2_Value], ")
            If tbIn.IsAuth2_ValueNull Then
                custparams(64) = Parameter("@Auth2V", DBNull.Value)
            Else
                custparams(64) = Parameter("@Auth2V", tbIn.Auth2_Value)
            End If
            params.Append("@Auth2V,")

            sql.Append("[Auth3_Text], ")
            If tbIn.IsAuth3_TextNull Then
                custparams(65) = Parameter("@Auth3T", DBNull.Value)
            Else
                custparams(65) = Parameter("@Auth3T", tbIn.Auth3_Text)
            End If
            params.Append("@Auth3T,")

            sql.Append("[Auth3_Value], ")
            If tbIn.IsAuth3_ValueNull Then
                custparams(66) = Parameter("@Auth3V", DBNull.Value)
            Else
                custparams(66) = Parameter("@Auth3V", tbIn.Auth3_Value)
            End If
            params.Append("@Auth3V,")
            sql.Append("[coname_cosec_change], ")
            If tbIn.Isconame_cosec_changeNull Then
                custparams(67) = Parameter("@ConameCosecChange", DBNull.Value)
            Else
                custparams(67) = Parameter("@ConameCosecChange", tbIn.coname_cosec_change)
            End If
            params.Append("@ConameCosecChange,")

            sql.Append("[DateLastChecked_Company], ")
            ' The company and detail versions of DateLastChecked and LatestStatus are also stored
            ' independently. Setting one does not fill in or clear the other.
            If tbIn.IsDateLastChecked_CompanyNull Then
                custparams(68) = Parameter("@DateLastcheckedCompany", DBNull.Value)
            Else
                custparams(68) = Parameter("@DateLastcheckedCompany", tbIn.DateLastChecked_Company)
            End If
            params.Append("@DateLastcheckedCompany,")

            sql.Append("[DateLastChecked_Detail], ")
            If tbIn.IsDateLastChecked_DetailNull Then
                custparams(69) = Parameter("@DateLastcheckedDetail", DBNull.Value)
            Else
                custparams(69) = Parameter("@DateLastcheckedDetail", tbIn.DateLastChecked_Detail)
            End If
            params.Append("@DateLastcheckedDetail,")

            sql.Append("[LatestStatus_Company], ")
            If tbIn.IsLatestStatus_CompanyNull Then
                custparams(70) = Parameter("@LatestStatusCompany", DBNull.Value)
            Else
                custparams(70) = Parameter("@LatestStatusCompany", tbIn.LatestStatus_Company)
            End If
            params.Append("@LatestStatusCompany,")

            sql.Append("[LatestStatus_Detail], ")
            If tbIn.IsLatestStatus_DetailNull Then
                custparams(71) = Parameter("@LatestStatusDetail", DBNull.Value)
            Else
                custparams(71) = Parameter("@LatestStatusDetail", tbIn.LatestStatus_Detail)
            End If
            params.Append("@LatestStatusDetail,")

            sql.Append("[CAC], ")
            If tbIn.IsCACNull Then
                custparams(72) = Parameter("@CAC", DBNull.Value)
            Else
                custparams(72) = Parameter("@CAC", tbIn.CAC)
            End If
            params.Append("@CAC,")

            sql.Append("[WEB], ")
            If tbIn.IsWEBNull Then
                custparams(73) = Parameter("@WEB", DBNull.Value)
            Else
                custparams(73) = Parameter("@WEB", tbIn.WEB)
            End If
            params.Append("@WEB,")
            sql.Append("[CMCode], ")
            ' The CMCode slot takes both its null test and its value from ASSIGNEDTO, not from a
            ' field of its own. A new row therefore starts with CMCode equal to ASSIGNEDTO, and
            ' changing this needs a change to this block, not to the ASSIGNEDTO step above.
            If tbIn.IsASSIGNEDTONull Then
                custparams(74) = Parameter("@CMCode", DBNull.Value)
            Else
                custparams(74) = Parameter("@CMCode", tbIn.ASSIGNEDTO)
            End If
            params.Append("@CMCode, ")


            sql.Append("[CharityRegistrationNumber], ")
            If tbIn.IsCharityRegistrationNumberNull Then
                custparams(75) = Parameter("@CHARREG", DBNull.Value)
            Else
                custparams(75) = Parameter("@CHARREG", tbIn.CharityRegistrationNumber)
            End If
            params.Append("@CHARREG, ")

            sql.Append("[CountryForLegislation], ")
            If tbIn.IsCountryForLegislationNull Then
                custparams(76) = Parameter("@COULEG", DBNull.Value)
            Else
                custparams(76) = Parameter("@COULEG", tbIn.CountryForLegislation)
            End If
            params.Append("@COULEG, ")

            sql.Append("[OpenspaceUsername], ")
            If tbIn.IsOpenspaceUsernameNull Then
                custparams(77) = Parameter("@OSUser", DBNull.Value)
            Else
                custparams(77) = Parameter("@OSUser", tbIn.OpenspaceUsername)
            End If
            params.Append("@OSUSer, ")

            sql.Append("[ClientConsentGiven],")
            If tbIn.IsClientConsentGivenNull Then
                custparams(78) = Parameter("@CCG", DBNull.Value)
            Else
                custparams(78) = Parameter("@CCG", tbIn.ClientConsentGiven)
            End If
            params.Append("@CCG, ")

            sql.Append("[ClientCompanyGUID], ")
            ' The GUID is taken from the row when it is present. This method does not generate
            ' one, so a row without it is stored with NULL.
            If tbIn.IsClientCompanyGUIDNull Then
                custparams(79) = Parameter("@OGUID", DBNull.Value)
            Else
                custparams(79) = Parameter("@OGUID", tbIn.ClientCompanyGUID)
            End If
            params.Append("@OGUID, ")

            ' A null Section60 is written as the fixed text "Not Exempt", not DBNull. A new row
            ' therefore never has a null in this column.
            sql.Append("[Section60], ")
            If tbIn.IsSection60Null Then
                custparams(80) = Parameter("@SEC60", "Not Exempt")
            Else
                custparams(80) = Parameter("@SEC60", tbIn.Section60)
            End If
            params.Append("@SEC60,")

            sql.Append("[PSCRegisterState], ")
            ' PSCRegisterState and PSCRegisterLastChanged are written independently of each other.
            ' Setting the state here does not fill in the change date.
            If tbIn.IsPSCRegisterStateNull Then
                custparams(81) = Parameter("@PSCSTATE", DBNull.Value)
            Else
                custparams(81) = Parameter("@PSCSTATE", tbIn.PSCRegisterState)
            End If
            params.Append("@PSCSTATE,")

            sql.Append("MOBILE,")
            ' MOBILE follows the null pattern, unlike PHONE and FAX near the start, which are read
            ' without a check. A row may lack a mobile number but must carry the other two.
            If tbIn.IsMOBILENull Then
                custparams(82) = Parameter("@MOBILE", DBNull.Value)
            Else
                custparams(82) = Parameter("@MOBILE", tbIn.MOBILE)
            End If
            params.Append("@MOBILE,")

            ' The last column closes the column list, so it has no trailing comma. A new column
            ' placed after it would have to move the ")" and add a comma to this line.
            sql.Append("[PSCRegisterLastChanged]) ")
            If tbIn.IsPSCRegisterLastChangedNull Then
                custparams(83) = Parameter("@PSCLC", DBNull.Value)
            Else
                custparams(83) = Parameter("@PSCLC", tbIn.PSCRegisterLastChanged)
            End If
            ' The last placeholder also has no trailing comma. With one, the VALUES list would end
            ' in ",)" and the statement would not parse.
            params.Append("@PSCLC")

            ' This closes the placeholder list. With the ")" that already ends the column list,
            ' both lists now hold 84 entries, one for each custparams slot from 0 to 83.
            params.Append(")")

            ' The spaces around VALUES keep it apart from the column list's closing parenthesis
            ' and from the placeholder list appended next.
            sql.Append(" VALUES ")

            ' The finished statement reads as INSERT INTO [CLIENTSTORE]
            ' (REPID,NAME,...,[PSCRegisterLastChanged])  VALUES (@REPID,@NAME,...,@PSCLC). The
            ' stray spaces left by some appends do not matter to SQL.
            sql.Append(params.ToString)

            ' The whole row is sent as one statement. The returned count is what ExecNonQueryParam
            ' reports for that single INSERT.
            intRows = ExecNonQueryParam(sql.ToString, custparams)

        Catch ex As Exception

            ' Every failure is passed on to the caller, so the method never returns 0 after an
            ' exception. A return of 0 only comes from a statement that ran and affected no rows.
            Throw ex

        End Try

        ' This is 1 when the row was added. It is 0 only when the statement ran but no row was
        ' affected.
        Return intRows

    End Function

End Class
