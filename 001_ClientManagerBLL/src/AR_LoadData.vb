' Loads one company's details, officers, shareholders and statement-of-capital figures from the
' Cosec tables, and compares officers and shareholders with records downloaded from CH. The Load_*
' methods build SQL, run it through Dac and pass each row to a Convert_* method. Several
' converters issue further queries per row, for the residential address, holdings, join and
' leaving dates, and the per-class share breakdown. Matching runs through List.Find with private
' predicates that read the Name_Key, Forename_Key, DOB_Key and Type_Key fields, so callers must
' set those fields just before each search. Compare_Officers and CompareShareholders count the
' fields that differ.
Imports ClientManager_DAL
Imports DAC_DAL
Imports System.Data.Common

Public Class AR_LoadData

    ''' <summary>
    ''' Labels for an officer's service-address type. Compare_AddressesAsLine2 maps the stored code
    ''' 'res' to the second label and 'oth' to the third, and every other code, blank included, to
    ''' ServiceIsReg. ServiceAddressesAreBothRegistered then tests both sides against ServiceIsReg,
    ''' so a service address is compared only when at least one side is not the registered office.
    ''' </summary>
    Const ServiceIsReg As String = "Registered office"
    Const ServiceIsRes As String = "Residential address"
    Const ServiceIsOth As String = "Other address"

    ''' <summary>
    ''' Match keys read by the Find* predicates, which List.Find calls with only the candidate item.
    ''' Each caller must assign the keys it needs just before each Find, because values from an
    ''' earlier search stay in place; Return_SingleShareholderByKeys, for example, leaves DOB_Key
    ''' untouched. Since these are instance fields, one AR_LoadData must not run two matches at the
    ''' same time. Name_Key also carries a registration number when FindCorporateOfficerIDByRegNo is
    ''' the predicate.
    ''' </summary>
    Private Name_Key As String = ""
    Private Forename_Key As String = ""
    Private DOB_Key As String = ""
    Private Type_Key As String = ""

    ''' <summary>
    ''' Substituted for NULL columns in the Convert_* methods. It is Shared, so a change made
    ''' through one instance applies to every AR_LoadData. Numeric targets pass it through CInt or
    ''' CDec, so whatever it holds must convert to those types whenever a NULL arrives in such a
    ''' column.
    ''' </summary>
    Public Shared NullErrorString As String = ""

    Public PMDebug As Boolean

#Region "Load Data"

    ''' <summary>
    ''' Reads one company's header row. ClientStore supplies the name, number, type, SIC codes and
    ''' Section60 value, and Contact's third address block supplies the registered office. SAIL is
    ''' left-joined, so a company with no SAIL row is still returned, with NULL SAIL columns that
    ''' become empty strings and False flags. CompanyId_In is a Long and is formatted straight into
    ''' the WHERE clause.
    ''' </summary>
    Public Function Load_CompanyDetailsFromCosec(ByVal CompanyId_In As Long) As AR_CompanyDetails
        Load_CompanyDetailsFromCosec = New AR_CompanyDetails

        Dim DT_Officers As New DataTable
        Dim SQL_In As String = ""

        Dim sbSQL As New System.Text.StringBuilder

        Dim SCompanyID_In = CompanyId_In.ToString

        sbSQL.Append("SELECT ")

        sbSQL.Append("CS.Name As CompanyName, CS.RegisteredNo As CompanyNumber, CS.[Type], CS.CosecType As CompanyType, CS.Last_AR_MadeUpTo As ReturnDate,")
        sbSQL.Append("CS.SIC1, CS.SIC2, CS.SIC3, CS.SIC4, CS.CareOfName, CS.[Section60], ")

        sbSQL.Append("[CO.3Address1] As RO_Premise, [CO.3Address2] As RO_Street,")
        sbSQL.Append("[CO.3Address3] As RO_PostTown,[CO.3Address4] As RO_County, [CO.3Country] As RO_Country, [CO.3Postcode] As RO_Postcode,")

        sbSQL.Append("SA.Premise As SAIL_Premise, SA.Street As SAIL_Street,")
        sbSQL.Append("SA.PostTown As SAIL_PostTown, SA.County As SAIL_County, SA.Country As SAIL_Country, SA.Postcode As SAIL_Postcode,")

        sbSQL.Append("SA.RegisterOfDebHolders_Ind As SAILRECORD_DEB,")
        sbSQL.Append("SA.DirectorsServiceContracts_Ind As SAILRECORD_DIRCONTRACT,")
        sbSQL.Append("SA.DirectorsIndemnities_Ind As SAILRECORD_DIRINDEM,")
        sbSQL.Append("SA.InstrOfCharges_EWI_Ind As SAILRECORD_CHARGEEWNI,")
        sbSQL.Append("SA.InstrOfCharges_SCO_Ind As SAILRECORD_CHARGESC,")
        sbSQL.Append("SA.OwnSharesPurchase_Ind As SAILRECORD_OWNSHRPURCH,")
        sbSQL.Append("SA.OwnSharesPrivateCapital_Ind As SAILRECORD_OWNSHRCAP,")
        sbSQL.Append("SA.RegisterOfDirectors_Ind As SAILRECORD_DIR,")
        sbSQL.Append("SA.RegisterOfMembers_Ind As SAILRECORD_MEMBER,")
        sbSQL.Append("SA.RegisterOfSecretaries_Ind As SAILRECORD_SEC,")
        sbSQL.Append("SA.RecordsOfResolutions_Ind As SAILRECORD_RESMEET,")
        sbSQL.Append("SA.RegisterOfInterests_Ind As SAILRECORD_INTEREST,")
        sbSQL.Append("SA.ReportToMembers_Ind As SAILRECORD_INVEST")

        sbSQL.Append(" FROM ((")

        ' The parentheses group the joins pairwise from left to right: ClientStore with Contact
        ' first, then that result with SAIL. Every query in this class uses the same nested FROM
        ' shape.
        sbSQL.Append(" ClientStore As CS")
        sbSQL.Append(" INNER JOIN  Contact As CO")
        sbSQL.Append(" ON CS.Refno = CO.ClientNo)")
        sbSQL.Append(" LEFT OUTER JOIN  SAIL As SA")
        sbSQL.Append(" ON CS.RepId = SA.Client_Id")

        sbSQL.Append(")")

        ' Start WHERE clause.
        sbSQL.AppendFormat(" WHERE CS.Refno = {0}", CompanyId_In)
        SQL_In = sbSQL.ToString()

        Try
            DT_Officers = Dac.ExecuteDataTable(SQL_In)
        Catch ex As Exception
            Throw ex
        End Try

        ' Cycle through Results table
        For Each Row As DataRow In DT_Officers.Rows
            ' Each row replaces the previous result, so if several rows come back only the last
            ' one's values survive. With no rows, the empty AR_CompanyDetails created on the first
            ' line is returned.
            Load_CompanyDetailsFromCosec = Convert_CompanyDetailsRowToClass(Row)
        Next

        Return Load_CompanyDetailsFromCosec

    End Function

    ''' <summary>
    ''' Return a list of Officers for the given return.
    ''' Use the company id to look up the following data on cosec
    ''' - Director name, is corporate, registered office address
    ''' </summary>
    Public Function Load_OfficersFromCosec(ByVal CompanyId_In As Long) As List(Of AR_Officer)
        ' Builds a three-part UNION whose branches differ only in which officers they pick and
        ' where the address comes from. Every branch uses the same column aliases, SA_Premise to
        ' SA_Postcode for the address, so Convert_OfficerRowToClass reads any row the same way.
        ' UNION rather than UNION ALL drops rows that are identical in every column.
        Load_OfficersFromCosec = New List(Of AR_Officer)

        Dim data As New DataTable
        Dim SQL As String = ""

        ' SQL Query could alternatively be passed as a DSS
        '  Wouldn't need a class level variable... Neither would we need to insert the value into the SQL.

        Dim sbSQL As New System.Text.StringBuilder

        sbSQL.Append("SELECT ")
        sbSQL.Append("CV.CompanyID AS CompanyID, CV.OfficerTypeID As OfficerTypeID, CV.OfficerRefno As OfficerRefno, CV.CVOfficerID As CVOfficerID, CV.IsCorporation AS IsCorporation, CS.Nationality AS Nationality,")
        ' Occupation comes from the CVOfficers record when UseDefaultAuth is 0, and from the
        ' ClientStore record otherwise.
        sbSQL.Append("IIF(UseDefaultAuth = 0, CV.Occupation, CS.Occupation) AS Occupation, CV.OfficerAddressType AS OfficerAddressType, CV.LLP_DesignatedMember As DesignatedInd, CV.DateAppointed As OfficerAppointed, CV.DateResigned As OfficerResigned,")
        sbSQL.Append("CS.Surname As OfficerName, CS.Title As Title, CS.Forename As Forename, CS.Name As CorporateName, CS.RegisteredNo AS RegisteredNo,")
        sbSQL.Append("CS.PlaceOfReg AS PlaceOfReg, CS.EEA As IsEEA, CS.LegalForm as LegalForm, CS.GovLaw As GovLaw, CS.DateofBirth As DateOfBirth,")
        sbSQL.Append("CS.PrevName_Title As PrevName_Title, CS.PrevName_Forenames As PrevName_Forenames, CS.PrevName_SurName As PrevName_SurName,")
        ' Officers whose address type is 'RES' take Contact's first address block. The WHERE
        ' clause below leaves out type 5 and types 9 and above, and formats the Long company id
        ' directly into the text.
        sbSQL.Append("[CO.1Address1] As SA_Premise, [CO.1Address2] As SA_Street,")
        sbSQL.Append("[CO.1Address3] As SA_PostTown,[CO.1Address4] As SA_County, [CO.1Country] As SA_Country, [CO.1Postcode] As SA_Postcode")

        sbSQL.Append(" FROM ((")

        sbSQL.Append(" CVOfficers As CV")
        sbSQL.Append(" INNER JOIN  ClientStore As CS")
        sbSQL.Append(" ON CV.OfficerRefno = CS.Refno)")
        sbSQL.Append(" INNER JOIN  Contact As CO")
        sbSQL.Append(" ON CV.OfficerRefno = CO.ClientNo")
        sbSQL.Append(")")

        ' Start WHERE clause.
        sbSQL.AppendFormat(" WHERE CV.OfficerAddressType = 'RES' AND CV.OfficerTypeID <> 5  AND CV.OfficerTypeID < 9 AND CV.CompanyID = {0}", CompanyId_In)
        sbSQL.Append(" UNION ")
        ' Expression is True if CVOfficers.OfficerAddressType = 'REG' 

        sbSQL.Append("SELECT ")
        sbSQL.Append("CV.CompanyID AS CompanyID, CV.OfficerTypeID As OfficerTypeID, CV.OfficerRefno As OfficerRefno, CV.CVOfficerID As CVOfficerID, CV.IsCorporation AS IsCorporation, CS.Nationality AS Nationality,")
        sbSQL.Append("IIF(UseDefaultAuth = 0, CV.Occupation, CS.Occupation) AS Occupation, CV.OfficerAddressType AS OfficerAddressType, CV.LLP_DesignatedMember As DesignatedInd, CV.DateAppointed As OfficerAppointed, CV.DateResigned As OfficerResigned,")
        sbSQL.Append("CS.Surname As OfficerName, CS.Title As Title, CS.Forename As Forename, CS.Name As CorporateName, CS.RegisteredNo AS RegisteredNo,")
        sbSQL.Append("CS.PlaceOfReg AS PlaceOfReg, CS.EEA As IsEEA, CS.LegalForm as LegalForm, CS.GovLaw As GovLaw, CS.DateofBirth As DateOfBirth,")
        sbSQL.Append("CS.PrevName_Title As PrevName_Title, CS.PrevName_Forenames As PrevName_Forenames, CS.PrevName_SurName As PrevName_SurName,")
        ' 'REG' officers take Contact's third address block instead. Load_CompanyDetailsFromCosec
        ' reads this same block as the registered office.
        sbSQL.Append("[CO.3Address1] As SA_Premise, [CO.3Address2] As SA_Street,")
        sbSQL.Append("[CO.3Address3] As SA_PostTown,[CO.3Address4] As SA_County, [CO.3Country] As SA_Country, [CO.3Postcode] As SA_Postcode")

        sbSQL.Append(" FROM ((")
        sbSQL.Append(" CVOfficers As CV")
        sbSQL.Append(" INNER JOIN  ClientStore As CS")
        sbSQL.Append(" ON CV.OfficerRefno = CS.Refno)")
        sbSQL.Append(" INNER JOIN  Contact As CO")
        sbSQL.Append(" ON CV.OfficerRefno = CO.ClientNo")
        sbSQL.Append(")")

        ' Start WHERE clause.
        sbSQL.AppendFormat(" WHERE CV.OfficerAddressType = 'REG' AND CV.OfficerTypeID <> 5  AND CV.OfficerTypeiD < 9 AND CV.CompanyID = {0}", CompanyId_In)
        sbSQL.Append(" UNION ")

        ' Handle case where OfficerAddressType = 'OTH' or NULL.
        sbSQL.Append("SELECT ")
        sbSQL.Append("CV.CompanyID AS CompanyID, CV.OfficerTypeID As OfficerTypeID, CV.OfficerRefno As OfficerRefno, CV.CVOfficerID As CVOfficerID, CV.IsCorporation AS IsCorporation, CS.Nationality AS Nationality,")
        sbSQL.Append("IIF(UseDefaultAuth = 0, CV.Occupation, CS.Occupation) AS Occupation, CV.OfficerAddressType AS OfficerAddressType, CV.LLP_DesignatedMember As DesignatedInd, CV.DateAppointed As OfficerAppointed, CV.DateResigned As OfficerResigned,")
        sbSQL.Append("CS.Surname As OfficerName, CS.Title As Title, CS.Forename As Forename, CS.Name As CorporateName, CS.RegisteredNo AS RegisteredNo,")
        sbSQL.Append("CS.PlaceOfReg AS PlaceOfReg, CS.EEA As IsEEA, CS.LegalForm as LegalForm, CS.GovLaw As GovLaw, CS.DateofBirth As DateOfBirth,")
        sbSQL.Append("CS.PrevName_Title As PrevName_Title, CS.PrevName_Forenames As PrevName_Forenames, CS.PrevName_SurName As PrevName_SurName,")
        ' Any other address type, NULL included, reads the address from CVCompanyAddresses,
        ' matched on the officer's CVOfficerID. Both joins in this branch are LEFT joins, so a
        ' CVOfficers row with no ClientStore or address record still appears. Its NULL columns
        ' become blanks, and its country becomes 'UNDEF' in the converter.
        sbSQL.Append("CVA.Address1 As SA_Premise, CVA.Address2 As SA_Street,")
        sbSQL.Append("CVA.PostTown As SA_PostTown, CVA.County As SA_County, CVA.Country As SA_Country, CVA.Postcode As SA_Postcode")

        sbSQL.Append(" FROM ((")
        sbSQL.Append(" CVOfficers As CV")
        sbSQL.Append(" LEFT JOIN  ClientStore As CS")
        sbSQL.Append(" ON CV.OfficerRefno = CS.Refno)")
        sbSQL.Append(" LEFT JOIN  CVCompanyAddresses As CVA")
        sbSQL.Append(" ON CV.CVOfficerID = CVA.CompanyID")
        sbSQL.Append(")")

        ' Start WHERE clause.
        sbSQL.AppendFormat("WHERE (((CV.OfficerAddressType) Is Null Or ((CV.OfficerAddressType)<> 'res' And (CV.OfficerAddressType)<>'reg')) AND ((CV.OfficerTypeID)<9) AND ((CV.CompanyID)= {0}", CompanyId_In.ToString + "))")

        ' The third branch keeps only the OfficerTypeID < 9 test and the company filter. The
        ' string appended after the id supplies the closing parentheses that the format text
        ' leaves open.
        SQL = sbSQL.ToString()

        Try
            data = Dac.ExecuteDataTable(SQL)
        Catch ex As Exception
            Throw ex
        End Try

        ' Cycle through Results table
        '  Create an AR_Officer class instance for each row
        For Each Row As DataRow In data.Rows
            ' Each result row becomes one AR_Officer, in the order the database returns the rows.
            ' No duplicates are removed beyond what UNION removes.
            Load_OfficersFromCosec.Add(Convert_OfficerRowToClass(Row))
        Next

        Return Load_OfficersFromCosec

    End Function

    ''' <summary> 
    ''' Retrieves a list of all shareholders, and shareholders transfers in the 
    ''' period of the AR, as per cosec. 
    ''' </summary> 
    ''' <param name="CompanyId_In">Cosec Company ID</param> 
    ''' <param name="MadeUpToDate_In">Date to summarize the Share ledgers and transections to</param> 
    ''' <param name="StartOfPeriod_In">Date to begin today on or day after the last AR made up to date</param> 
    ''' <returns>
    ''' The collection(list) contains: 
    ''' <list type="bullet">
    '''     <item> Their starting and final share count for the given financial period.</item>
    '''     <item> The date of their first ever share transection, NOT the share transection by Transferr or Allotment</item>
    '''     <item> The shares total nominal value is calculated</item>
    '''     <item> The shares amount paid and amount unpaid is calculated and given their respective Member numbers.</item>
    ''' </list>
    ''' The collection, as a list of objects will be returned to client ready to be displayed on a grid fo the user
    ''' or be saved as a record.
    ''' </returns>
    ''' <history>
    ''' 03.02.2017
    ''' </history>
    Public Function Load_ShareholdersFromCosec(ByVal CompanyId_In As Long, ByVal MadeUpToDate_In As Date, Optional ByVal StartOfPeriod_In As Date = Nothing) As List(Of AR_Shareholder)
        ' Runs one UNION ALL query. The first half selects individual and sole-trader members with
        ' Contact's first address block. The second half selects all other member types with the
        ' third block, and puts the corporate name in ShareholderName. Each row that is kept is
        ' converted with further queries per row for the holding, the join date and the leaving
        ' date.
        Load_ShareholdersFromCosec = New List(Of AR_Shareholder)

        Dim data As New DataTable
        Dim SQL As String = ""

        ' SQL Query could alternatively be passed as a DSS
        '  Wouldn't need a class level variable... Neither would we need to insert the value into the SQL.

        Dim sbSQL As New System.Text.StringBuilder

        ' Reads: Where company is equal to the current company that is being processed.
        '        Where transection is on later than end of the last AR period
        '        and on or before the made up Date which we get off the form
        ' SQL to identify all the shareholders of the company as per records in cosec.
        sbSQL.Append("SELECT ")

        ' ReDim Params which will be set on the defalt command object within the Dac class.
        Dim params() As DbParameter
        ' A period start that is set and isn't 1 January 1900 turns on the date window; otherwise
        ' every allotment up to the made-up date is read. Each placeholder in the SQL text gets
        ' its own parameter, hence the ...2 and ...Comp copies of the same values. Both arrays
        ' list the parameters in the order their placeholders appear in the text below.
        If (StartOfPeriod_In <> Nothing) AndAlso (StartOfPeriod_In <> Nothing) AndAlso (StartOfPeriod_In <> #1/1/1900#) Then
            ReDim params(9)
            params(0) = Dac.Parameter("@ClientRefno", CompanyId_In)
            ' The Start parameters carry the made-up date and are used as upper bounds (<=). The
            ' End parameters carry the period start and are used as lower bounds (>=). Example: a
            ' made-up date of 31/03 and a start of 01/04 in the year before select allotments
            ' dated within that year, whether by DateAllocated or by BFwdDateAllocated.
            params(1) = Dac.Parameter("@DateAllocatedStart", MadeUpToDate_In)
            params(2) = Dac.Parameter("@DateAllocatedEnd", StartOfPeriod_In)
            params(3) = Dac.Parameter("@DateAllocatedStart2", MadeUpToDate_In)
            params(4) = Dac.Parameter("@DateAllocatedEnd2", StartOfPeriod_In)
            params(5) = Dac.Parameter("@ClientRefnocomp", CompanyId_In)
            params(6) = Dac.Parameter("@DateAllocatedStartComp", MadeUpToDate_In)
            params(7) = Dac.Parameter("@DateAllocatedEndComp", StartOfPeriod_In)
            params(8) = Dac.Parameter("@DateAllocatedStart2Comp", MadeUpToDate_In)
            params(9) = Dac.Parameter("@DateAllocatedEnd2Comp", StartOfPeriod_In)
        Else
            ' Output all shareholders without date filter
            ReDim params(5)
            params(0) = Dac.Parameter("@ClientRefno", CompanyId_In)
            params(1) = Dac.Parameter("@DateAllocatedStart", MadeUpToDate_In)
            params(2) = Dac.Parameter("@DateAllocatedStart2", MadeUpToDate_In)
            params(3) = Dac.Parameter("@ClientRefnocomp", CompanyId_In)
            params(4) = Dac.Parameter("@DateAllocatedStartComp", MadeUpToDate_In)
            params(5) = Dac.Parameter("@DateAllocatedStart2Comp", MadeUpToDate_In)
        End If

        ' A NULL Officer_No is read as 0. Get_CurrentNoOfSharesHeld, Get_JoinDate and
        ' Get_LeavingDate all treat 0 as meaning 'NULL or 0', so the later lookups find these rows
        ' again.
        sbSQL.Append("ALLOT.NumberofShares As NumberHeld, ALLOT.Member_No As Refno, ALLOT.DateAllocated As TransferDate, ALLOT.Method, ALLOT.TypeofShare As CAP_Refno, iif(isnull(ALLOT.Officer_No)=true,0,ALLOT.Officer_No) AS OFFICERNO,")
        sbSQL.Append("CAP.[Class] As ShareClass, CAP.Currency, CAP.Share_Type As ShareType,")
        sbSQL.Append("CS.Surname As ShareholderName,  CS.Forename As ShareholderForename, CS.Name As CorporateName, CS.[Type],")
        sbSQL.Append("CO.[1Address1] As SA_Premise, CO.[1Address2] As SA_Street,")
        sbSQL.Append("CO.[1Address3] As SA_PostTown,CO.[1Address4] As SA_County, CO.[1Country] As SA_Country, CO.[1Postcode] As SA_Postcode")

        sbSQL.Append(" FROM (((")

        sbSQL.Append(" CoShareAllotment As ALLOT")
        ' This join pairs each allotment with every share-capital row of the same company. The
        ' WHERE test ALLOT.TypeOfShare = CAP.Ref_no then narrows it to the allotment's own share
        ' class.
        sbSQL.Append(" INNER JOIN  CoShareCapital As CAP ON ALLOT.client_no = CAP.client_no)")

        sbSQL.Append(" INNER JOIN  Clientstore CS ON ALLOT.Member_no = CS.Refno)")

        ' Where individual
        sbSQL.Append(" INNER JOIN  Contact CO ON ALLOT.Member_no = CO.Clientno)")

        If (StartOfPeriod_In <> Nothing) AndAlso (StartOfPeriod_In <> Nothing) AndAlso (StartOfPeriod_In <> #1/1/1900#) Then
            ' A row qualifies if either its allotment date or its brought-forward date falls
            ' inside the window.
            sbSQL.Append(" WHERE CS.[Type] IN ('Individual','Sole Trader') AND ALLOT.TypeOfShare = CAP.Ref_no AND ALLOT.client_no = @ClientRefno AND ((ALLOT.DateAllocated <= @DateAllocatedStart AND ALLOT.DateAllocated >= @DateAllocatedEnd) OR (ALLOT.BFwdDateAllocated <= @DateAllocatedStart2 AND ALLOT.BFwdDateAllocated >= @DateAllocatedEnd2))")
        Else
            ' Without a usable start date, any allotment dated or brought forward on or before the
            ' made-up date qualifies.
            sbSQL.Append(" WHERE CS.[Type] IN ('Individual','Sole Trader') AND ALLOT.TypeOfShare = CAP.Ref_no AND ALLOT.client_no = @ClientRefno AND (ALLOT.DateAllocated <= @DateAllocatedStart OR ALLOT.BFwdDateAllocated <= @DateAllocatedStart2)")
        End If

        sbSQL.Append(" ORDER BY ALLOT.NumberofShares ASC ")

        ' The second half mirrors the first for every non-individual member type, with an empty
        ' forename and the corporate name as ShareholderName. The column list and aliases must
        ' stay the same in both halves, because UNION ALL lines the columns up by position.
        sbSQL.Append(" UNION ALL ")
        sbSQL.Append("SELECT ")
        sbSQL.Append("ALLOT.NumberofShares As NumberHeld, ALLOT.Member_No As Refno, ALLOT.DateAllocated As TransferDate, ALLOT.Method, ALLOT.TypeofShare As CAP_Refno, iif(isnull(ALLOT.Officer_No)=true,0,ALLOT.Officer_No) AS OFFICERNO, ")
        sbSQL.Append("CAP.[Class] As ShareClass, CAP.Currency, CAP.Share_Type As ShareType,")
        sbSQL.Append("CS.Name As ShareholderName,  '' As ShareholderForename, CS.Name As CorporateName, CS.[Type],")
        sbSQL.Append("CO.[3Address1] As SA_Premise, CO.[3Address2] As SA_Street,")
        sbSQL.Append("CO.[3Address3] As SA_PostTown,CO.[3Address4] As SA_County, CO.[3Country] As SA_Country, CO.[3Postcode] As SA_Postcode")

        sbSQL.Append(" FROM (((")
        sbSQL.Append(" CoShareAllotment As ALLOT")
        sbSQL.Append(" INNER JOIN  CoShareCapital As CAP ON ALLOT.client_no = CAP.client_no)")
        sbSQL.Append(" INNER JOIN  Clientstore CS ON ALLOT.Member_no = CS.Refno)")

        ' Where corporate
        sbSQL.Append(" INNER JOIN  Contact CO ON ALLOT.Member_no = CO.Clientno)")

        If (StartOfPeriod_In <> Nothing) AndAlso (StartOfPeriod_In <> Nothing) AndAlso (StartOfPeriod_In <> #1/1/1900#) Then
            sbSQL.Append(" WHERE CS.[Type] not IN ('Individual','Sole Trader') AND ALLOT.TypeOfShare = CAP.Ref_no AND ALLOT.client_no = @ClientRefnocomp AND ((ALLOT.DateAllocated <= @DateAllocatedStartComp AND ALLOT.DateAllocated >= @DateAllocatedEndComp) OR (ALLOT.BFwdDateAllocated <= @DateAllocatedStart2Comp AND ALLOT.BFwdDateAllocated >= @DateAllocatedEnd2Comp))")
        Else
            sbSQL.Append(" WHERE CS.[Type] not IN ('Individual','Sole Trader') AND ALLOT.TypeOfShare = CAP.Ref_no AND ALLOT.client_no = @ClientRefnocomp AND (ALLOT.DateAllocated <= @DateAllocatedStartComp OR ALLOT.BFwdDateAllocated <= @DateAllocatedStart2Comp)")
        End If

        sbSQL.Append(" ORDER BY NumberHeld ASC ")

        SQL = sbSQL.ToString()

        Try
            data = Dac.ExecuteDataTable(SQL, params)
        Catch ex As Exception
            Throw ex
        End Try

        ' Cycle through Results table
        For Each row As DataRow In data.Rows
            ' Only add shareholder if they haven't already been added
            Dim RowShareClass As String = ""
            ' NULL class, member and officer values are read as empty text and 0, so the duplicate
            ' test below can still compare them.
            If Not IsDBNull(row("ShareClass")) Then RowShareClass = row("ShareClass")
            Dim RowRefno As Integer = 0
            If Not IsDBNull(row("Refno")) Then RowRefno = row("Refno")
            Dim RowOfficerNo As Integer = 0
            If Not IsDBNull(row("OfficerNo")) Then RowOfficerNo = row("OfficerNo")

            If Not IsDBNull(row("Method")) Then
                Dim MethodValue As Integer = Math.Abs(row("Method"))
            End If

            ' A row is skipped only when the list already holds an entry with the same class,
            ' member and officer number and with Method 0, meaning it came from a row with a
            ' non-negative quantity. Example: allotments of -10, 25 and 40 for one member and
            ' class, in that order, give a -10 entry (Method 1) and a 25 entry (Method 0). The 40
            ' row is dropped because the 25 entry already carries the summed holding of 55.
            If Not Load_ShareholdersFromCosec.Exists(Function(x) x.ShareClass = RowShareClass AndAlso
                                                         x.Method = 0 AndAlso
                                                         x.ShareholderRefno = RowRefno AndAlso
                                                         x.Officer_No = RowOfficerNo) Then

                Load_ShareholdersFromCosec.Add(Convert_ShareholderRowToClass(row, CompanyId_In, MadeUpToDate_In, StartOfPeriod_In))
            End If
            ' End of if the the shareholder has not been added already.
        Next

        Return Load_ShareholdersFromCosec

    End Function

    ''' <summary>
    ''' Statement of Capital loads a list of the shareholders for the period of the return.
    ''' From the list it produces a summary using the group by clause searching for the distinct monatary values
    ''' and compiles them into number of shares and share nominal value for that monatary value.
    ''' </summary>
    Public Function Load_StatementsOfCapitalFromCosec(ByVal CompanyId_In As Long, ByVal MadeUpToDate_In As Date, Optional ByVal FullyPaid_In As Boolean = False) As List(Of AR_StatementOfCapitalTypeCapital)
        ' Returns one AR_StatementOfCapitalTypeCapital per currency. The SQL sums the share count
        ' and the share count times nominal value for each currency. Example: 100 shares at
        ' nominal 1.00 and 50 at 0.10, both in GBP, give 150 shares and an aggregate nominal value
        ' of 105.00. The per-class detail is loaded for each currency inside
        ' Convert_StatementOfCapitalRowToClass.
        Load_StatementsOfCapitalFromCosec = New List(Of AR_StatementOfCapitalTypeCapital)

        Dim data As New DataTable
        Dim SQL As String = ""

        Dim sbSQL As New System.Text.StringBuilder
        Dim params() As DbParameter

        ' SQL to load the list of shareholders as of the date distinct by 
        ' Money value. Listing the monatary value, total sahreholder and total shares.
        ReDim params(2)
        ' @MadeUpto and @MadeUpto2 carry the same date because each placeholder needs its own
        ' parameter. An allotment counts if either its allotment date or its brought-forward date
        ' is on or before that date.
        params(0) = Dac.Parameter("@CompanyID", CompanyId_In)
        params(1) = Dac.Parameter("@MadeUpto", MadeUpToDate_In)
        params(2) = Dac.Parameter("@MadeUpto2", MadeUpToDate_In)

        sbSQL.Append("SELECT ")
        sbSQL.Append("CAP.Currency, Sum(ALLOT.NumberofShares) AS TotalNumberOfShares, Sum(CAP.NominalValue * ALLOT.NumberofShares) AS TotAggNomValue")
        sbSQL.Append(" FROM  CoShareCapital AS CAP INNER JOIN CoShareAllotment AS ALLOT ON CAP.Ref_No = ALLOT.TypeOfShare")

        sbSQL.Append("  WHERE CAP.client_no = @CompanyID And (ALLOT.DateAllocated <= @MadeUpto OR ALLOT.BFwdDateAllocated <= @MadeUpto2)")
        sbSQL.Append("  GROUP BY CAP.Currency ")

        SQL = sbSQL.ToString()

        Try
            data = Dac.ExecuteDataTable(SQL, params)
        Catch ex As Exception
            Throw ex
        End Try

        ' Cycle through Results table
        For Each Row As DataRow In data.Rows
            Load_StatementsOfCapitalFromCosec.Add(Convert_StatementOfCapitalRowToClass(Row, CompanyId_In, MadeUpToDate_In, FullyPaid_In))

        Next

        Return Load_StatementsOfCapitalFromCosec

    End Function

    ''' <summary>
    ''' Statement of Capital loads a list of the shareholders for the period of the Confirmation Statement.
    ''' From the list it produces a summary using the group by clause searching for the distinct monatary values
    ''' and compiles them into number of shares and share nominal value for that monatary value.
    ''' The summary is different then that created for the AR as it gives a total value outstanding in cosec.
    ''' </summary>
    Public Function Load_StatementsOfCapitalFromCosecConfirmationStatement(ByVal CompanyId_In As Long, ByVal MadeUpToDate_In As Date, Optional ByVal FullyPaid_In As Boolean = False) As List(Of AR_StatementOfCapitalTypeCapital)
        ' Uses the same grouping as Load_StatementsOfCapitalFromCosec and adds an unpaid total.
        ' Passing True as ForConfirmationStatement tells the converter to read that extra column.
        Load_StatementsOfCapitalFromCosecConfirmationStatement = New List(Of AR_StatementOfCapitalTypeCapital)

        Dim data As New DataTable
        Dim SQL As String = ""

        Dim sbSQL As New System.Text.StringBuilder
        Dim params() As DbParameter

        ReDim params(2)
        params(0) = Dac.Parameter("@CompanyID", CompanyId_In)
        params(1) = Dac.Parameter("@MadeUpto", MadeUpToDate_In)
        params(2) = Dac.Parameter("@MadeUpto2", MadeUpToDate_In)

        sbSQL.Append("SELECT ")
        sbSQL.Append("CAP.Currency, Sum(ALLOT.NumberofShares) AS TotalNumberOfShares, Sum(CAP.NominalValue * ALLOT.NumberofShares) AS TotAggNomValue, ")
        ' Rows with a non-zero bfrom add nothing to the unpaid sum; every other row adds
        ' |TotalPayable| - |TotalPaid|. Example: payable 100 and paid 60 add 40; payable -100 and
        ' paid -60 also add 40.
        sbSQL.Append("Sum(iif(bfrom<>0,0,abs(ALLOT.TotalPayable)) - iif(bfrom<>0,0,abs(ALLOT.TotalPaid))) As TotalAmountUnpaid ")


        sbSQL.Append(" FROM  CoShareCapital AS CAP INNER JOIN CoShareAllotment AS ALLOT ON CAP.Ref_No = ALLOT.TypeOfShare")

        sbSQL.Append("  WHERE CAP.client_no = @CompanyID And (ALLOT.DateAllocated <= @MadeUpto OR ALLOT.BFwdDateAllocated <= @MadeUpto2)")
        sbSQL.Append("  GROUP BY CAP.Currency ")

        SQL = sbSQL.ToString()

        Try
            data = Dac.ExecuteDataTable(SQL, params)
        Catch ex As Exception
            Throw ex
        End Try

        ' Cycle through Results table
        For Each Row As DataRow In data.Rows
            Load_StatementsOfCapitalFromCosecConfirmationStatement.Add(Convert_StatementOfCapitalRowToClass(Row, CompanyId_In, MadeUpToDate_In, FullyPaid_In, True))

        Next

        Return Load_StatementsOfCapitalFromCosecConfirmationStatement

    End Function

    ''' <summary>
    ''' Builds one summary per share class for a single currency. Positive allotment rows are offset
    ''' against that member's negative allotments from GetNegativeAmounts, in allotment-date order,
    ''' and the shares left over are added to the class summary. A final pass replaces the numeric
    ''' class key with the class name and turns the running per-share figures into formatted
    ''' amounts.
    ''' </summary>
    Public Function Load_SatatementOfCapitalShares(ByVal CompanyId_In As Long, ByVal Currency_In As String, ByVal MadeUpToDate_In As Date, Optional ByVal FullyPaid_In As Boolean = False) As List(Of AR_StatementOfCapitalTypeCapitalShares)
        Load_SatatementOfCapitalShares = New List(Of AR_StatementOfCapitalTypeCapitalShares)
        Dim ThisStatement As AR_StatementOfCapitalTypeCapitalShares
        Dim o_SharedFunctions As SharedFunctions = SharedFunctions.getInstance()
        Dim Data As New DataTable

        Dim thisAmount As Double
        Dim Shares As New Long
        Dim sbSQL As New System.Text.StringBuilder
        Dim params() As DbParameter

        ReDim params(3)
        params(0) = Dac.Parameter("@DateAllocated", MadeUpToDate_In)
        params(1) = Dac.Parameter("@DateAllocated2", MadeUpToDate_In)
        params(2) = Dac.Parameter("@Currency", Currency_In)
        params(3) = Dac.Parameter("@CompanyID", CompanyId_In)

        sbSQL.AppendFormat("SELECT TotalPayable,AmountPayable,TotalPaid,VotingRights,Class, CoShareAllotment.NumberofShares, CoShareAllotment.Member_no, iif(CoShareAllotment.DateAllocated is null,CoShareAllotment.BFwdDateAllocated,CoShareAllotment.DateAllocated) AS DateAllocated, CoShareCapital.Currency, CoShareAllotment.TypeofShare,NominalValue,Officer_No As ShareKey")
        sbSQL.AppendFormat(" FROM CoShareAllotment INNER JOIN CoShareCapital ON CoShareAllotment.TypeofShare = CoShareCapital.ref_no")
        ' Only rows with more than zero shares are read here. Negative allotments reach the
        ' calculation only through GetNegativeAmounts.
        sbSQL.AppendFormat(" WHERE (((CoShareAllotment.NumberofShares)>0) AND ((CoShareAllotment.DateAllocated)<=@DateAllocated OR (CoShareAllotment.BFwdDateAllocated)<=@DateAllocated2) AND ((CoShareCapital.Currency)=@Currency) AND ((CoShareCapital.client_no)=@CompanyID))")
        sbSQL.AppendFormat(" ORDER BY CoShareAllotment.DateAllocated,TypeofShare,Member_No")

        Data = Dac.ExecuteDataTable(sbSQL.ToString, params)

        'get a list of all the shareholders who could have different peiods of shareholding and one with a negative number of shares
        For Each Item In (From row In Data
                          Select New With {.Member_No = row.Field(Of Int32)("Member_No"), .TypeofShare = row.Field(Of Int32)("TypeofShare"), .ShareKey = row.Field(Of Int32)("ShareKey")}).Distinct().ToList

            'now get all the shares for this shareholder from a new data table
            Dim AllShareHolderShares As New System.Data.DataView(Data)
            ' For each member, share type and key taken from the rows, the view selects that
            ' member's rows for that type and key, still in the query's date order. thisAmount
            ' then starts as the total number of shares in that member's negative allotments, and
            ' the positive rows below use it up.
            AllShareHolderShares.RowFilter = "Member_No = " & Item.Member_No & " and TypeofShare = " & Item.TypeofShare & " and ShareKey = " & Item.ShareKey

            'now calculate how many negative shares
            'thisAmount is a total of all the shareholdings in the period that show a negative shareholding
            thisAmount = GetNegativeAmounts(Item.TypeofShare, Item.Member_No, MadeUpToDate_In, Item.ShareKey)

            'now get each shareholders shareholding in datadate  order and ajust for negative shares
            For Each Row As DataRowView In AllShareHolderShares
                ' Trace with negatives totalling 30 and rows of 20 then 50. The 20 row is not
                ' above 30, so the else branch lowers thisAmount to 10 and nothing is counted. The
                ' 50 row gives Shares = 40 and thisAmount falls to 0, so 40 shares go to the
                ' class. Once thisAmount reaches 0, every later row counts in full.
                If Row("NumberofShares") > thisAmount Then
                    'current row is positive but we may have encountered negatve shares before
                    Shares = CLng(Row("NumberofShares") - thisAmount)
                    If Shares < 0 Then Shares = 0
                    thisAmount = thisAmount - Row("NumberofShares")
                    If thisAmount < 0 Then thisAmount = 0
                    ThisStatement = Nothing

                    'now get or create the sumamry statment for this capital group
                    If Shares > 0 Then
                        ' Throughout this loop SHR_ShareClass holds the numeric share-type
                        ' reference as text. It serves as the lookup key here and only becomes the
                        ' class name in the final pass.
                        For Each SumStatement As AR_StatementOfCapitalTypeCapitalShares In Load_SatatementOfCapitalShares
                            If SumStatement.SHR_ShareClass = Item.TypeofShare.ToString Then
                                ThisStatement = SumStatement
                                Exit For
                            End If
                        Next

                        If ThisStatement Is Nothing Then
                            ThisStatement = New AR_StatementOfCapitalTypeCapitalShares

                            Load_SatatementOfCapitalShares.Add(ThisStatement)

                            ' A new summary takes its voting rights (as prescribed particulars)
                            ' and its AmountPayable from the row that creates it. The
                            ' AmountPayable value is overwritten in the final pass.
                            If IsDBNull(Row("VotingRights")) Then
                                ThisStatement.SHR_PrescribedParticulars = ""
                            Else
                                ThisStatement.SHR_PrescribedParticulars = Row("VotingRights")
                            End If

                            If IsDBNull(Row("AmountPayable")) Then
                                ThisStatement.SHR_AmountPaidDuePerShare = 0
                            Else
                                ThisStatement.SHR_AmountPaidDuePerShare = Row("AmountPayable")
                            End If

                            ThisStatement.SHR_ShareClass = Item.TypeofShare.ToString

                            ' Until the final pass, SHR_AggregateNominalValue holds the amount
                            ' paid per share, not a nominal value. When not fully paid, unpaid per
                            ' share is (TotalPayable - TotalPaid) / NumberofShares and paid per
                            ' share is TotalPaid / NumberofShares: 100 shares with 100 payable and
                            ' 60 paid give 0.40 and 0.60. When fully paid, unpaid is 0 and
                            ' TotalPayable / NumberofShares is used instead.
                            If Not FullyPaid_In Then
                                If Row("NumberofShares") <> 0 And Row("Totalpayable") - Row("totalpaid") <> 0 Then
                                    ThisStatement.SHR_AmountUnpaidPerShare = (Row("Totalpayable") - Row("totalpaid")) / Row("NumberofShares")
                                Else
                                    ThisStatement.SHR_AmountUnpaidPerShare = 0.0
                                End If
                                ThisStatement.SHR_AggregateNominalValue += Row("TotalPaid") / Row("NumberofShares")
                            Else
                                ThisStatement.SHR_AmountUnpaidPerShare = 0.0
                                ThisStatement.SHR_AggregateNominalValue += Row("TotalPayable") / Row("NumberofShares")
                            End If
                        Else
                            If Not FullyPaid_In Then
                                ' Later rows of the same class are folded in by averaging the
                                ' running value with the new row's value, so each new row halves
                                ' the weight of the earlier ones. Example: paid-per-share values
                                ' of 1.00, 0.50 and 0.50 give 0.75 and then 0.625.
                                ThisStatement.SHR_AmountUnpaidPerShare = (ThisStatement.SHR_AmountUnpaidPerShare + ((Row("Totalpayable") - Row("totalpaid")) / Row("NumberofShares"))) / 2
                                ThisStatement.SHR_AggregateNominalValue = (ThisStatement.SHR_AggregateNominalValue + (Row("totalpaid") / Row("NumberofShares"))) / 2
                            Else
                                ThisStatement.SHR_AmountUnpaidPerShare = 0.0
                                ThisStatement.SHR_AggregateNominalValue = (ThisStatement.SHR_AggregateNominalValue + (Row("TotalPayable") / Row("NumberofShares"))) / 2
                            End If
                        End If
                    End If

                    ' Shares is always positive in this branch because the row exceeded
                    ' thisAmount, so the block above has always set ThisStatement.
                    ThisStatement.SHR_NumShares = Shares + ThisStatement.SHR_NumShares
                Else
                    'current row is negative add to rowamount value
                    thisAmount = CDbl(thisAmount - Row("NumberofShares"))
                    ' A row no larger than the outstanding negative total is absorbed entirely and
                    ' adds no shares.
                    If thisAmount < 0 Then thisAmount = 0
                End If
            Next
        Next

        'finally we can put in the sumarised shares
        For Each ThisStatement In Load_SatatementOfCapitalShares
            ' This pass must run after every row has been processed, because the lookup above
            ' relies on SHR_ShareClass still holding the numeric key. The first row of the
            ' matching type supplies the class name and the nominal value.
            Dim View As New System.Data.DataView(Data)
            View.RowFilter = "TypeofShare =" & ThisStatement.SHR_ShareClass
            ThisStatement.SHR_ShareClass = View.ToTable().Rows(0)("Class")
            ' The running paid-per-share figure becomes the paid-due amount, and the unpaid figure
            ' is rounded to 2 places. Only after that is SHR_AggregateNominalValue replaced by
            ' shares times nominal value. Example: 40 shares at 0.25 give 10. The result is then
            ' formatted with the number of decimals that SharedFunctions.lDecimal_Length returns
            ' for arguments 2 and 6.
            ThisStatement.SHR_AmountPaidDuePerShare = FormatNumber(ThisStatement.SHR_AggregateNominalValue, 2)
            ThisStatement.SHR_AmountUnpaidPerShare = FormatNumber(ThisStatement.SHR_AmountUnpaidPerShare, 2)
            ThisStatement.SHR_AggregateNominalValue = ThisStatement.SHR_NumShares * View.ToTable().Rows(0)("NominalValue")
            ThisStatement.SHR_AggregateNominalValue = FormatNumber(ThisStatement.SHR_AggregateNominalValue, o_SharedFunctions.lDecimal_Length(ThisStatement.SHR_AggregateNominalValue, 2, 6))
        Next

        Return Load_SatatementOfCapitalShares

    End Function

    ''' <summary>
    ''' Returns the absolute total of shares in a member's allotments that have a negative
    ''' AmountPayable, for one share type and officer number, on or before the made-up date. The ids
    ''' are Longs formatted into the SQL. The date is written as MM/dd/yyyy between # signs,
    ''' whatever the machine's culture. The scalar result is converted to Double on assignment.
    ''' </summary>
    Public Function GetNegativeAmounts(ByVal lCapitalType As Long, ByVal lMemberNo As Long,
                                       ByVal MadeUpToDate_In As Date, ByVal pSharesKey As Long) As Double
        Dim strSQL As New System.Text.StringBuilder
        Dim Data As New DataTable

        strSQL.Append(" SELECT abs(Sum(CoShareAllotment.NumberofShares)) AS SumOfNumberofShares")
        strSQL.Append(" FROM CoShareCapital INNER JOIN CoShareAllotment ON CoShareCapital.ref_no = CoShareAllotment.TypeofShare ")
        strSQL.Append(" WHERE ")
        strSQL.Append("CoShareAllotment.Officer_No = " & pSharesKey.ToString & " AND CoShareAllotment.Member_no = " & lMemberNo.ToString & " AND ")
        strSQL.Append("CoShareCapital.ref_no = " & lCapitalType.ToString & " AND CoShareAllotment.AmountPayable < 0 AND ")
        strSQL.Append("(CoShareAllotment.DateAllocated <= #" & MadeUpToDate_In.ToString("MM/dd/yyyy") & "# OR CoShareAllotment.BFwdDateAllocated <= #" & MadeUpToDate_In.ToString("MM/dd/yyyy") & "#) ")
        strSQL.Append(" GROUP BY CoShareAllotment.Member_no, CoShareCapital.Currency, CoShareAllotment.TypeofShare, CoShareAllotment.client_no ")

        Try
            GetNegativeAmounts = Dac.ExecScalarvalue(strSQL.ToString)
        Catch ex As Exception
            Throw ex
        End Try

    End Function

    ''' <summary>
    ''' Retrieves the total number of shares currently held by this member as of the Made Up Date
    ''' </summary>
    Public Function Get_CurrentNoOfSharesHeld(ByVal CompanyId_In As Long, ByVal MemberNo_In As Long, ByVal CAP_Refno_In As Long, ByVal MadeUpToDate_In As Date, ByVal StartOfPeriod_In As Date, Officer_No As Long) As Integer
        ' Sums every allotment for the company, member and share type up to the made-up date,
        ' positive and negative alike, so transfers out lower the total. Example: +100 and then
        ' -30 before the date give 70. A NULL sum, meaning no matching rows, leaves the result at
        ' 0.
        Get_CurrentNoOfSharesHeld = 0

        Dim data As New DataTable
        Dim SQL As String = ""

        Dim sbSQL As New System.Text.StringBuilder

        sbSQL.Append(" SELECT SUM(ALLOT.NumberofShares) AS CurrentNoHeld")
        sbSQL.Append(" FROM CoShareAllotment AS ALLOT")

        sbSQL.AppendFormat(" WHERE ALLOT.client_no = {0} ", CompanyId_In)
        sbSQL.AppendFormat(" AND ALLOT.Member_No = {0} ", MemberNo_In)
        sbSQL.AppendFormat(" AND ALLOT.TypeofShare = {0} ", CAP_Refno_In)
        ' An officer number of 0 selects rows whose Officer_No is NULL or 0, which matches how the
        ' shareholder query turns NULL into 0. Any other value must match exactly. Get_JoinDate
        ' and Get_LeavingDate apply the same rule.
        If Officer_No = 0 Then
            sbSQL.Append(" AND (ALLOT.Officer_No is null or ALLOT.Officer_No = 0) ")
        Else
            sbSQL.AppendFormat(" AND ALLOT.Officer_No = {0} ", Officer_No)
        End If

        sbSQL.AppendFormat(" AND (ALLOT.DateAllocated <= #{0}#", MadeUpToDate_In.ToString("MM/dd/yyyy"))
        sbSQL.AppendFormat(" OR ALLOT.BFwdDateAllocated <=#{0}#)", MadeUpToDate_In.ToString("MM/dd/yyyy"))

        ' SQL to find the total number of shares a shareholder holds for and up until the MadeUpToDate.
        ' Returns the total number of shares.
        SQL = sbSQL.ToString
        Try
            data = Dac.ExecuteDataTable(SQL)
        Catch ex As Exception
            Throw ex
        End Try

        ' Cycle through Results table
        For Each Row As DataRow In data.Rows
            If Not IsDBNull(Row("CurrentNoHeld")) Then
                Get_CurrentNoOfSharesHeld = Row("CurrentNoHeld")
            End If
        Next

        Return Get_CurrentNoOfSharesHeld

    End Function

    ''' <summary>
    ''' Retrieves the date this shareholder first bought shares in this company as of the Made Up Date
    ''' </summary>
    Public Function Get_JoinDate(ByVal CompanyId_In As Long, ByVal MemberNo_In As Long, Officer_No As Long) As Date
        ' Takes the earliest DateAllocated for the member and officer number. Only when no row has
        ' a DateAllocated does it fall back to the earliest BFwdDateAllocated. No share type or
        ' date limit is applied, so the first allotment of any type counts.
        Get_JoinDate = New Date

        Dim data As New DataTable
        Dim SQL As String = ""

        Dim sbSQL As New System.Text.StringBuilder

        sbSQL.Append(" SELECT iif(Min(ALLOT.DateAllocated) is null,Min(ALLOT.BFwdDateAllocated),Min(ALLOT.DateAllocated))  AS JoinDate")
        sbSQL.Append(" FROM CoShareAllotment AS ALLOT")

        sbSQL.AppendFormat(" WHERE ALLOT.client_no = {0} ", CompanyId_In)
        sbSQL.AppendFormat(" AND ALLOT.Member_No = {0} ", MemberNo_In)

        If Officer_No = 0 Then
            sbSQL.Append(" AND (ALLOT.Officer_No is null or ALLOT.Officer_No = 0) ")
        Else
            sbSQL.AppendFormat(" AND ALLOT.Officer_No = {0} ", Officer_No)
        End If

        ' SQL to find the earliest allotment date of the shareholder.
        SQL = sbSQL.ToString
        Try
            data = Dac.ExecuteDataTable(SQL)
        Catch ex As Exception
            Throw ex
        End Try

        ' Cycle through Results table
        For Each Row As DataRow In data.Rows
            Get_JoinDate = Row("JoinDate")
        Next

        Return Get_JoinDate

    End Function

    ''' <summary>
    ''' Retrieves the date this member stopped holding shares as of the Made Up Date
    ''' </summary>
    Public Function Get_LeavingDate(ByVal CompanyId_In As Long, ByVal MemberNo_In As Long, Officer_No As Long) As Date
        ' Takes the latest DateAllocated of any allotment for the member and officer number, with
        ' no date limit; brought-forward dates are ignored. With no dated rows, the default Date
        ' from the first line is returned. Convert_ShareholderRowToClass calls this only when the
        ' current holding is 0.
        Get_LeavingDate = New Date

        Dim data As New DataTable
        Dim SQL As String = ""

        Dim sbSQL As New System.Text.StringBuilder

        sbSQL.Append(" SELECT Max(ALLOT.DateAllocated) AS LeavingDate")
        sbSQL.Append(" FROM CoShareAllotment AS ALLOT")

        sbSQL.AppendFormat(" WHERE ALLOT.client_no = {0} ", CompanyId_In)
        sbSQL.AppendFormat(" AND ALLOT.Member_No = {0} ", MemberNo_In)

        If Officer_No = 0 Then
            sbSQL.Append(" AND (ALLOT.Officer_No is null or ALLOT.Officer_No = 0) ")
        Else
            sbSQL.AppendFormat(" AND ALLOT.Officer_No = {0} ", Officer_No)
        End If

        ' SQL to find the latest allotment date of the shareholder.
        SQL = sbSQL.ToString
        Try
            data = Dac.ExecuteDataTable(SQL)
        Catch ex As Exception
            Throw ex
        End Try

        ' Cycle through Results table
        For Each Row As DataRow In data.Rows
            If Not IsDBNull(Row("LeavingDate")) Then Get_LeavingDate = Row("LeavingDate")
        Next

        Return Get_LeavingDate

    End Function

#End Region

#Region "Convert DataTable To Class"

    ''' <summary>
    ''' Maps one currency row, then calls Load_SatatementOfCapitalShares for that currency to attach
    ''' the per-class breakdown. Each call therefore costs that method's query plus one
    ''' GetNegativeAmounts query per item it iterates.
    ''' </summary>
    Public Function Convert_StatementOfCapitalRowToClass(ByVal row_in As DataRow, ByVal RefNo_In As Long, ByVal MadeUpToDate_In As Date, Optional ByVal FullyPaid_In As Boolean = False, Optional ByVal ForConfirmationStatement As Boolean = False) As AR_StatementOfCapitalTypeCapital
        Convert_StatementOfCapitalRowToClass = New AR_StatementOfCapitalTypeCapital
        Dim BlankRowValue As String = NullErrorString
        Dim CapitalList As List(Of AR_StatementOfCapitalTypeCapitalShares)

        With Convert_StatementOfCapitalRowToClass
            If IsDBNull(row_in("Currency")) Then
                .CAP_Currency = BlankRowValue
            Else
                .CAP_Currency = CStr(row_in("Currency"))
            End If

            CapitalList = Nothing

            ' Passing the row's currency, or NullErrorString when the currency is NULL, limits the
            ' share breakdown to that currency.
            CapitalList = Load_SatatementOfCapitalShares(RefNo_In, .CAP_Currency, MadeUpToDate_In, FullyPaid_In)

            If CapitalList IsNot Nothing Then
                .CAP_SharesList = CapitalList
            Else
                .CAP_SharesList = Nothing
            End If

            If IsDBNull(row_in("TotAggNomValue")) Then
                .CAP_TotalAggregateNominalValue = CDec(BlankRowValue)
            Else
                .CAP_TotalAggregateNominalValue = CDec(row_in("TotAggNomValue"))
            End If

            If IsDBNull(row_in("TotalNumberOfShares")) Then
                .CAP_TotalNumberOfIssuedShares = CInt(BlankRowValue)
            Else
                .CAP_TotalNumberOfIssuedShares = CInt(row_in("TotalNumberOfShares"))
            End If

            ' Only the confirmation statement query returns a TotalAmountUnpaid column.
            If Not ForConfirmationStatement OrElse IsDBNull(row_in("TotalAmountUnpaid")) OrElse FullyPaid_In Then
                ' The order of the OrElse tests matters. The AR query has no TotalAmountUnpaid
                ' column, and DataRow throws for an unknown column name, so Not
                ' ForConfirmationStatement must be tested first to keep the column from being
                ' read. A fully paid statement reports 0 unpaid even when the column holds a
                ' value.
                .CAP_TotalAmountUnpaid = "0"
            Else
                .CAP_TotalAmountUnpaid = row_in("TotalAmountUnpaid").ToString
            End If
        End With

    End Function

    ''' <summary>
    ''' Copies the header row into AR_CompanyDetails. NULL identifiers, dates and SIC codes become
    ''' NullErrorString, NULL address lines become empty strings, and NULL SAIL flags become False.
    ''' When the company has no SAIL row, the left join makes every SAIL flag False.
    ''' </summary>
    Public Function Convert_CompanyDetailsRowToClass(ByVal Row_In As DataRow) As AR_CompanyDetails
        Convert_CompanyDetailsRowToClass = New AR_CompanyDetails
        Dim BlankRowValue As String = NullErrorString
        Dim SharedFN As SharedFunctions = SharedFunctions.getInstance

        With Convert_CompanyDetailsRowToClass

            If IsDBNull(Row_In("CompanyNumber")) Then
                .CompanyNumber = BlankRowValue
            Else
                .CompanyNumber = CStr(Row_In("CompanyNumber"))
            End If

            If IsDBNull(Row_In("CompanyName")) Then
                .CompanyName = BlankRowValue
            Else
                .CompanyName = CStr(Row_In("CompanyName"))
            End If

            ' When the CosecType column is NULL, the company type is derived from ClientStore.Type
            ' through SharedFunctions.MapCompanyTypeToClientManager.
            If IsDBNull(Row_In("CompanyType")) Then
                .CompanyType = SharedFN.MapCompanyTypeToClientManager(CStr(Row_In("Type")), True)
            Else
                .CompanyType = CStr(Row_In("CompanyType"))
            End If

            If IsDBNull(Row_In("ReturnDate")) Then
                .ReturnDate = BlankRowValue
            Else
                .ReturnDate = CStr(Row_In("ReturnDate"))
            End If

            If IsDBNull(Row_In("SIC1")) Then
                .SIC1 = BlankRowValue
            Else
                .SIC1 = CStr(Row_In("SIC1"))
            End If

            If IsDBNull(Row_In("SIC2")) Then
                .SIC2 = BlankRowValue
            Else
                .SIC2 = CStr(Row_In("SIC2"))
            End If

            If IsDBNull(Row_In("SIC3")) Then
                .SIC3 = BlankRowValue
            Else
                .SIC3 = CStr(Row_In("SIC3"))
            End If

            If IsDBNull(Row_In("SIC4")) Then
                .SIC4 = BlankRowValue
            Else
                .SIC4 = CStr(Row_In("SIC4"))
            End If

            If IsDBNull(Row_In("RO_Premise")) Then
                .RO_Premise = ""
            Else
                .RO_Premise = CStr(Row_In("RO_Premise"))
            End If

            If IsDBNull(Row_In("RO_Street")) Then
                .RO_Street = ""
            Else
                .RO_Street = CStr(Row_In("RO_Street"))
            End If

            If IsDBNull(Row_In("RO_PostTown")) Then
                .RO_PostTown = ""
            Else
                .RO_PostTown = CStr(Row_In("RO_PostTown"))
            End If

            If IsDBNull(Row_In("RO_County")) Then
                .RO_County = ""
            Else
                .RO_County = CStr(Row_In("RO_County"))
            End If

            If IsDBNull(Row_In("RO_Street")) Then
                .RO_Street = ""
            Else
                .RO_Street = CStr(Row_In("RO_Street"))
            End If

            If IsDBNull(Row_In("RO_Country")) Then
                .RO_Country = ""
            Else
                .RO_Country = CStr(Row_In("RO_Country"))
            End If

            If IsDBNull(Row_In("RO_Postcode")) Then
                .RO_Postcode = ""
            Else
                .RO_Postcode = CStr(Row_In("RO_Postcode"))
            End If

            If IsDBNull(Row_In("SAIL_Premise")) Then
                .SAIL_Premise = ""
            Else
                .SAIL_Premise = CStr(Row_In("SAIL_Premise"))
            End If

            If IsDBNull(Row_In("SAIL_Street")) Then
                .SAIL_Street = ""
            Else
                .SAIL_Street = CStr(Row_In("SAIL_Street"))
            End If

            If IsDBNull(Row_In("SAIL_PostTown")) Then
                .SAIL_PostTown = ""
            Else
                .SAIL_PostTown = CStr(Row_In("SAIL_PostTown"))
            End If

            If IsDBNull(Row_In("SAIL_County")) Then
                .SAIL_County = ""
            Else
                .SAIL_County = CStr(Row_In("SAIL_County"))
            End If

            If IsDBNull(Row_In("SAIL_Street")) Then
                .SAIL_Street = ""
            Else
                .SAIL_Street = CStr(Row_In("SAIL_Street"))
            End If

            If IsDBNull(Row_In("SAIL_Country")) Then
                .SAIL_Country = ""
            Else
                .SAIL_Country = CStr(Row_In("SAIL_Country"))
            End If

            If IsDBNull(Row_In("SAIL_Postcode")) Then
                .SAIL_Postcode = ""
            Else
                .SAIL_Postcode = CStr(Row_In("SAIL_Postcode"))
            End If

            If IsDBNull(Row_In("SAILRECORD_DEB")) Then
                .SAILRECORD_DEB = False
            Else
                .SAILRECORD_DEB = CBool(Row_In("SAILRECORD_DEB"))
            End If

            If IsDBNull(Row_In("SAILRECORD_DIRCONTRACT")) Then
                .SAILRECORD_DIRCONTRACT = False
            Else
                .SAILRECORD_DIRCONTRACT = CBool(Row_In("SAILRECORD_DIRCONTRACT"))
            End If

            If IsDBNull(Row_In("SAILRECORD_DIRINDEM")) Then
                .SAILRECORD_DIRINDEM = False
            Else
                .SAILRECORD_DIRINDEM = CBool(Row_In("SAILRECORD_DIRINDEM"))
            End If

            If IsDBNull(Row_In("SAILRECORD_CHARGEEWNI")) Then
                .SAILRECORD_CHARGEEWNI = False
            Else
                .SAILRECORD_CHARGEEWNI = CBool(Row_In("SAILRECORD_CHARGEEWNI"))
            End If

            If IsDBNull(Row_In("SAILRECORD_CHARGESC")) Then
                .SAILRECORD_CHARGESC = False
            Else
                .SAILRECORD_CHARGESC = CBool(Row_In("SAILRECORD_CHARGESC"))
            End If

            If IsDBNull(Row_In("SAILRECORD_OWNSHRPURCH")) Then
                .SAILRECORD_OWNSHRPURCH = False
            Else
                .SAILRECORD_OWNSHRPURCH = CBool(Row_In("SAILRECORD_OWNSHRPURCH"))
            End If

            If IsDBNull(Row_In("SAILRECORD_OWNSHRCAP")) Then
                .SAILRECORD_OWNSHRCAP = False
            Else
                .SAILRECORD_OWNSHRCAP = CBool(Row_In("SAILRECORD_OWNSHRCAP"))
            End If

            If IsDBNull(Row_In("SAILRECORD_DIR")) Then
                .SAILRECORD_DIR = False
            Else
                .SAILRECORD_DIR = CBool(Row_In("SAILRECORD_DIR"))
            End If

            If IsDBNull(Row_In("SAILRECORD_MEMBER")) Then
                .SAILRECORD_MEMBER = False
            Else
                .SAILRECORD_MEMBER = CBool(Row_In("SAILRECORD_MEMBER"))
            End If

            If IsDBNull(Row_In("SAILRECORD_SEC")) Then
                .SAILRECORD_SEC = False
            Else
                .SAILRECORD_SEC = CBool(Row_In("SAILRECORD_SEC"))
            End If

            If IsDBNull(Row_In("SAILRECORD_RESMEET")) Then
                .SAILRECORD_RESMEET = False
            Else
                .SAILRECORD_RESMEET = CBool(Row_In("SAILRECORD_RESMEET"))
            End If

            If IsDBNull(Row_In("SAILRECORD_INTEREST")) Then
                .SAILRECORD_INTEREST = False
            Else
                .SAILRECORD_INTEREST = CBool(Row_In("SAILRECORD_INTEREST"))
            End If

            If IsDBNull(Row_In("SAILRECORD_INVEST")) Then
                .SAILRECORD_INVEST = False
            Else
                .SAILRECORD_INVEST = CBool(Row_In("SAILRECORD_INVEST"))
            End If

            ' NULL is shown as 'Not Exempt'; any stored value is used as it is.
            If IsDBNull(Row_In("Section60")) Then
                .ExemptUnderSection60 = "Not Exempt"
            Else
                .ExemptUnderSection60 = Row_In("Section60")
            End If

        End With

    End Function


    ''' <summary>
    ''' Convert a DataRow into an AR_Officer class object.
    ''' </summary>
    Public Function Convert_OfficerRowToClass(ByVal Row_In As DataRow) As AR_Officer
        ' Maps one row from Load_OfficersFromCosec into an AR_Officer. Flags become the strings
        ' 'TRUE', 'FALSE' or '', because the Find* predicates and Compare_Officers test those
        ' exact strings. For officers with a non-zero reference number it also calls
        ' OfficerResOrBusAddress, which queries Contact again for the residential address.
        Convert_OfficerRowToClass = New AR_Officer
        Dim BlankRowValue As String = NullErrorString

        With Convert_OfficerRowToClass

            ' Every officer starts out marked as having no CH record. Add_Officer replaces the
            ' source only when a 'Match' is recorded.
            .OfficerSource = "No CH Record!"

            ' Extract individual fields from DataRow
            If IsDBNull(Row_In("OfficerName")) Then
                .OfficerName = BlankRowValue
            Else
                .OfficerName = CStr(Row_In("OfficerName"))
            End If

            If IsDBNull(Row_In("CorporateName")) Then
                .OfficerCorporateName = BlankRowValue
            Else
                .OfficerCorporateName = CStr(Row_In("CorporateName"))
            End If

            If IsDBNull(Row_In("Forename")) Then
                .OfficerForename = BlankRowValue
            Else
                .OfficerForename = CStr(Row_In("Forename"))
            End If

            If IsDBNull(Row_In("Title")) Then
                .OfficerTitle = ""
            Else
                .OfficerTitle = CStr(Row_In("Title"))
            End If

            If IsDBNull(Row_In("Nationality")) Then
                .OfficerNationality = ""
            Else
                .OfficerNationality = CStr(Row_In("Nationality"))
            End If

            If IsDBNull(Row_In("Occupation")) Then
                .OfficerOccupation = ""
            Else
                .OfficerOccupation = CStr(Row_In("Occupation"))
            End If

            If IsDBNull(Row_In("OfficerRefNo")) Then
                .OfficerRefNo = 0
            Else
                .OfficerRefNo = CInt(Row_In("OfficerRefNo"))
            End If

            If IsDBNull(Row_In("CVOfficerID")) Then
                .Officer_CVOfficerID = 0
            Else
                .Officer_CVOfficerID = CInt(Row_In("CVOfficerID"))
            End If

            If IsDBNull(Row_In("RegisteredNo")) Then
                .OfficerRegNo = ""
            Else
                .OfficerRegNo = CStr(Row_In("RegisteredNo"))
            End If

            If IsDBNull(Row_In("PlaceOfReg")) Then
                .OfficerPlaceOfReg = ""
            Else
                .OfficerPlaceOfReg = CStr(Row_In("PlaceOfReg"))
            End If

            ' The EEA flag is stored as 'TRUE' or 'FALSE' text, or '' when NULL. Compare_Officers
            ' compares it as text for corporate officers.
            If IsDBNull(Row_In("IsEEA")) Then
                .OfficerIsEEA = ""
            Else
                If CBool(Row_In("IsEEA")) Then
                    .OfficerIsEEA = "TRUE"
                Else
                    .OfficerIsEEA = "FALSE"
                End If
            End If

            If IsDBNull(Row_In("LegalForm")) Then
                .OfficerLegalForm = ""
            Else
                .OfficerLegalForm = CStr(Row_In("LegalForm"))
            End If

            If IsDBNull(Row_In("GovLaw")) Then
                .OfficerGovLaw = ""
            Else
                .OfficerGovLaw = CStr(Row_In("GovLaw"))
            End If

            ' Both columns are needed to pick the type name; for example, type 2 with
            ' IsCorporation True gives 'Corporate Director'.
            If IsDBNull(Row_In("OfficerTypeID")) Or IsDBNull(Row_In("IsCorporation")) Then
                .OfficerType = BlankRowValue
            Else
                'Map officer Typeid to type name then set string text.
                .OfficerType = GetOfficerType(CInt(Row_In("OfficerTypeID")), CBool(Row_In("IsCorporation")))
            End If

            ' A date of birth is set only for types 2, 4 and 8; other types don't set OfficerDOB
            ' here. FindOfficerID2 treats a blank date on either side as a match.
            If Not IsDBNull(Row_In("OfficerTypeID")) Then
                Select Case Row_In("OfficerTypeID")
                    Case 2, 4, 8
                        If IsDBNull(Row_In("DateOfBirth")) Then
                            .OfficerDOB = BlankRowValue
                        Else
                            Dim DOB As Date = Nothing
                            If IsDate(Row_In("DateOfBirth")) Then
                                DOB = CDate(Row_In("DateOfBirth"))
                                ' ToShortDateString follows the current culture, so the stored DOB
                                ' text uses the machine's short date format. DOB comparisons
                                ' elsewhere are string comparisons, so they rely on both sides
                                ' using the same format.
                                .OfficerDOB = DOB.ToShortDateString
                            Else
                                .OfficerDOB = ""
                            End If
                        End If
                End Select
            End If

            If IsDBNull(Row_In("IsCorporation")) Then
                .OfficerIsCorporate = ""
            Else
                ' A corporate officer's OfficerName is replaced by the corporate name and its DOB
                ' is cleared. FindCorporateOfficerID compares OfficerName, so a CH corporate
                ' officer's OfficerCorporateName is matched against this value.
                If Row_In("IsCorporation") = True Then
                    .OfficerIsCorporate = "TRUE"
                    .OfficerName = .OfficerCorporateName
                    .OfficerDOB = ""
                Else
                    .OfficerIsCorporate = "FALSE"
                End If
            End If

            If IsDBNull(Row_In("SA_Premise")) Then
                .OfficerPremise = ""
            Else
                .OfficerPremise = CStr(Row_In("SA_Premise"))
            End If

            If IsDBNull(Row_In("SA_Street")) Then
                .OfficerStreet = ""
            Else
                .OfficerStreet = CStr(Row_In("SA_Street"))
            End If

            If IsDBNull(Row_In("SA_PostTown")) Then
                .OfficerPostTown = ""
            Else
                .OfficerPostTown = CStr(Row_In("SA_PostTown"))
            End If


            If IsDBNull(Row_In("SA_County")) Then
                .OfficerCounty = ""
            Else
                .OfficerCounty = CStr(Row_In("SA_County"))
            End If

            If IsDBNull(Row_In("SA_Street")) Then
                .OfficerStreet = ""
            Else
                .OfficerStreet = CStr(Row_In("SA_Street"))
            End If

            ' A missing or empty country is recorded as 'UNDEF' rather than left blank.
            If IsDBNull(Row_In("SA_Country")) Then
                .OfficerCountry = "UNDEF"
            Else
                Select Case Row_In("SA_Country")
                    Case String.Empty
                        .OfficerCountry = "UNDEF"
                    Case Else
                        .OfficerCountry = CStr(Row_In("SA_Country"))
                End Select
            End If

            If IsDBNull(Row_In("SA_Postcode")) Then
                .OfficerPostcode = ""
            Else
                .OfficerPostcode = CStr(Row_In("SA_Postcode"))
            End If


            ' The designated-member flag becomes 'TRUE' or 'FALSE' text. Compare_Officers compares
            ' it case-insensitively for LLP members.
            If IsDBNull(Row_In("DesignatedInd")) Then
                .OfficerDesignatedInd = BlankRowValue
            Else
                If Row_In("DesignatedInd") = True Then
                    .OfficerDesignatedInd = "TRUE"
                Else
                    .OfficerDesignatedInd = "FALSE"
                End If
            End If

            If IsDBNull(Row_In("OfficerAddressType")) Then
                .OfficerAddressType = ""
            Else
                .OfficerAddressType = CStr(Row_In("OfficerAddressType"))
            End If


            If IsDBNull(Row_In("PrevName_Title")) Then
                .OfficerFormerNames_Title = ""
            Else
                .OfficerFormerNames_Title = CStr(Row_In("PrevName_Title"))
            End If

            If IsDBNull(Row_In("PrevName_Forenames")) Then
                .OfficerFormerNames_Forename = ""
            Else
                .OfficerFormerNames_Forename = CStr(Row_In("PrevName_Forenames"))
            End If

            If IsDBNull(Row_In("PrevName_Surname")) Then
                .OfficerFormerNames_Surname = ""
            Else
                .OfficerFormerNames_Surname = CStr(Row_In("PrevName_Surname"))
            End If

            ' A NULL appointment or resignation date becomes Nothing, the Date default.
            ' Compare_Officers treats a resignation date of Nothing as no resignation.
            If IsDBNull(Row_In("OfficerAppointed")) Then
                .OfficerAppointed = Nothing
            Else
                .OfficerAppointed = CDate(Row_In("OfficerAppointed"))
            End If

            If IsDBNull(Row_In("OfficerResigned")) Then
                .OfficerResigned = Nothing
            Else
                .OfficerResigned = CDate(Row_In("OfficerResigned"))
            End If

            ' Handle officers Residential address as this is now stored against itself.

            If IsDBNull(Row_In("IsCorporation")) Then
                .ResidentialPremise = String.Empty
                .ResidentialStreet = String.Empty
                .ResidentialPostTown = String.Empty
                .ResidentialCounty = String.Empty
                .ResidentialPostcode = String.Empty
                .ResidentialThoroughfare = String.Empty
                .ResidentialCountry = String.Empty
            Else
                ' A non-zero OfficerRefNo converts to True and triggers the Contact lookup. With
                ' 0, the residential fields keep the values the new object started with. When the
                ' corporation flag is NULL, the block above clears them instead.
                If .OfficerRefNo Then
                    OfficerResOrBusAddress(Convert_OfficerRowToClass)
                End If
            End If


        End With

    End Function

    ''' <summary>
    ''' Reads the first address block of the officer's Contact record, using a parameter, and copies
    ''' it into the residential fields. This happens only for officers whose OfficerIsCorporate is
    ''' 'false', compared lower-cased and trimmed. If no Contact row exists, individuals get empty
    ''' residential fields. Corporate officers are left untouched in both cases. Exceptions are
    ''' rethrown with a bare Throw, which keeps the original stack trace.
    ''' </summary>
    Private Sub OfficerResOrBusAddress(ByRef ThisOfficer As AR_Officer)
        ' From the new Contacts ( was ClientStore ) populate the Residential address if any.
        If Not ThisOfficer Is Nothing Then

            Dim SQL As String
            Dim params(0) As DbParameter

            Dim myData As DataRow
            Try
                SQL = "SELECT [1Address1], [1Address2], [1Address3], [1Address4], [1Postcode], [1Country] FROM [Contact] WHERE [Clientno] = @REF"
                params(0) = Dac.Parameter("@Ref", ThisOfficer.OfficerRefNo)
                myData = Dac.ExecuteFirstDataRow(SQL, params)

                If myData IsNot Nothing Then
                    With ThisOfficer
                        If .OfficerIsCorporate.ToLower.Trim = "false" Then

                            .ResidentialPremise = NzString(myData.Item("1Address1"), "")
                            .ResidentialStreet = NzString(myData.Item("1Address2"), "")
                            .ResidentialPostTown = NzString(myData.Item("1Address3"), "")
                            .ResidentialCounty = NzString(myData.Item("1Address4"), "")
                            .ResidentialPostcode = NzString(myData.Item("1Postcode"), "")
                            .ResidentialCountry = NzString(myData.Item("1Country"), "")

                        End If
                    End With
                Else
                    ' Dataset is empty. That is the officer has not residential address in contact.
                    With ThisOfficer
                        If .OfficerIsCorporate.ToLower.Trim = "false" Then

                            .ResidentialPremise = String.Empty
                            .ResidentialStreet = String.Empty
                            .ResidentialPostTown = String.Empty
                            .ResidentialCounty = String.Empty
                            .ResidentialPostcode = String.Empty
                            .ResidentialCountry = String.Empty

                        End If
                    End With

                End If

            Catch ex As Exception

                Throw

            End Try

        End If

    End Sub

    ''' <summary>
    ''' Maps one shareholder row, then makes up to three more queries for that member: the holding
    ''' of this share type up to the made-up date, the join date and, when the holding is 0, the
    ''' leaving date. NumberHeld and the dates therefore cover all of the member's allotments, not
    ''' just the one row that produced this object.
    ''' </summary>
    Public Function Convert_ShareholderRowToClass(ByVal Row_In As DataRow, ByVal CompanyID_In As Long, ByVal MadeUpToDate_In As Date, Optional ByVal StartOfPeriod_In As Date = Nothing) As AR_Shareholder
        Convert_ShareholderRowToClass = New AR_Shareholder
        Dim BlankRowValue As String = NullErrorString

        With Convert_ShareholderRowToClass

            .ShareholderSource = "No CH Record!"

            ' Extract individual fields from DataRow

            ' Is the shareholder a corporation
            If IsDBNull(Row_In("Type")) Then
                .ShareholderName = ""
            Else
                ' This branch decides IsCorporate from the member type: 'individual' or 'sole
                ' trader', in any case, is non-corporate. The name assigned here is replaced by
                ' the ShareholderName column further down. A NULL type leaves IsCorporate as the
                ' new object had it.
                .ShareholderName = CStr(Row_In("Type"))
                If LCase(Row_In("Type")) = "individual" Or LCase(Row_In("Type")) = "sole trader" Then
                    .IsCorporate = "FALSE"
                Else
                    .IsCorporate = "TRUE"
                End If
            End If

            If IsDBNull(Row_In("CAP_Refno")) Then
                .CAP_Refno = CInt(BlankRowValue)
            Else
                .CAP_Refno = CInt(Row_In("CAP_Refno"))
            End If

            If IsDBNull(Row_In("Refno")) Then
                .ShareholderRefno = CInt(BlankRowValue)
            Else
                .ShareholderRefno = CInt(Row_In("Refno"))
            End If

            If IsDBNull(Row_In("ShareholderName")) Then
                .ShareholderName = BlankRowValue
            Else
                .ShareholderName = CStr(Row_In("ShareholderName"))
            End If

            If IsDBNull(Row_In("ShareholderForename")) Then
                .ShareholderForename = BlankRowValue
            Else
                .ShareholderForename = CStr(Row_In("ShareholderForename"))
            End If

            If IsDBNull(Row_In("ShareType")) Then
                .ShareType = ""
            Else
                .ShareType = CStr(Row_In("ShareType"))
            End If

            If IsDBNull(Row_In("ShareClass")) Then
                .ShareClass = ""
            Else
                .ShareClass = CStr(Row_In("ShareClass"))
            End If

            ' Method records the direction of this row's quantity rather than the Method column's
            ' value: NULL gives -1, a negative quantity gives 1, and anything else gives 0.
            ' Load_ShareholdersFromCosec removes duplicates using Method 0, and FindShareholderID
            ' never matches Method 1 entries.
            If IsDBNull(Row_In("Method")) Then
                .Method = -1   ' -1 (or actually and "blank" row will identify this as a why not changed case
            Else
                If Row_In("NumberHeld") < 0 Then
                    .Method = 1
                Else
                    .Method = 0
                End If
            End If

            If IsDBNull(Row_In("TransferDate")) Then
                .TransferDate = Nothing
            Else
                .TransferDate = CDate(Row_In("TransferDate"))
            End If

            If IsDBNull(Row_In("NumberHeld")) Then
                .TransactionQty = 0
            Else
                .TransactionQty = CInt(Row_In("NumberHeld")) ' We need the transaction quantity for the rule 5.20
            End If

            If IsDBNull(Row_In("OfficerNo")) Then
                .Officer_No = 0
            Else
                .Officer_No = CLng(Row_In("OfficerNo"))
            End If

            Dim CurrentNoHeld As Integer = 0
            CurrentNoHeld = Get_CurrentNoOfSharesHeld(CompanyID_In, .ShareholderRefno, .CAP_Refno, MadeUpToDate_In, StartOfPeriod_In, .Officer_No)
            ' NumberHeld is the summed holding from Get_CurrentNoOfSharesHeld. This row's own
            ' quantity is kept in TransactionQty.
            .NumberHeld = CurrentNoHeld

            ' The join date is the member's first allotment of any share type for this officer
            ' number, not only of the type on this row.
            Dim JoinDate_AsDate As Date = Nothing
            JoinDate_AsDate = Get_JoinDate(CompanyID_In, .ShareholderRefno, .Officer_No)
            .MemberJoinDate = JoinDate_AsDate

            ' A member whose allotments net to 0 by the made-up date is treated as having left on
            ' the date of their latest allotment.
            If CurrentNoHeld = 0 Then
                Dim LeaveingDate_AsDate As Date = Nothing
                LeaveingDate_AsDate = Get_LeavingDate(CompanyID_In, .ShareholderRefno, .Officer_No)
                .MemberLeavingDate = LeaveingDate_AsDate
            End If

            If IsDBNull(Row_In("Currency")) Then
                .Currency = ""
            Else
                .Currency = CStr(Row_In("Currency"))
            End If

        End With

    End Function

#End Region

    ''' <summary>
    ''' Purpose To compare the records from Cosec and those from the CH download and build a consolidated 
    '''         list for display to the user.
    '''Parameters Output    The number of discrepancies found in NumOfMissingCosec, NumOfMissingCH, NumOfMatchErrors, NumOfMatches
    ''' </summary>
    Public Function AmalgamateShareholders(ByVal CH_Shareholders_In As List(Of AR_Shareholder), ByVal Cosec_Shareholders_In As List(Of AR_Shareholder), Optional ByRef NumOfMissingCosec As Integer = 0, Optional ByRef NumOfMissingCH As Integer = 0, Optional ByRef NumOfMatchErrors As Integer = 0, Optional ByRef NumOfMatches As Integer = 0) As List(Of AR_Shareholder)
        ' For each CH shareholder, looks for a Cosec shareholder with the same name and share
        ' class (see FindShareholderID). A match adds the CH record labelled with its difference
        ' count; a miss adds it as 'Appoint this Shareholder'. Cosec entries that no CH entry
        ' matches are neither listed nor counted, and NumOfMissingCH is left unchanged. The
        ' counters are added to, not reset, so callers pass them in as 0.
        AmalgamateShareholders = New List(Of AR_Shareholder)

        For Each Shareholder As AR_Shareholder In CH_Shareholders_In

            ' Names come from the CH record, and the share class serves as the type key. An empty
            ' CH forename accepts any Cosec forename.
            Name_Key = Shareholder.ShareholderName
            Forename_Key = Shareholder.ShareholderForename
            Type_Key = Shareholder.ShareClass

            ' Find one shareholder from the cosec list with the same name, forename and type.
            '  Compare this Cosec shareholder with the one from CH and record differences in 
            '  an integer total which will be returned.

            ' If no match is found in Cosec then output this Shareholder from CH with the suggestion that we add it.

            Dim FoundShareholder_Cosec As AR_Shareholder

            ' Find returns the first Cosec entry that passes. When several entries share a name
            ' and class, only the first is compared.
            FoundShareholder_Cosec = Cosec_Shareholders_In.Find(AddressOf FindShareholderID)

            If Not FoundShareholder_Cosec Is Nothing Then
                ' -----------------------------
                ' IN COSEC AND CH
                ' -----------------------------

                ' Compare the matched items and count the differences
                Dim lCount As Integer = CompareShareholders(FoundShareholder_Cosec, Shareholder)

                ' Increment the number of match errors and add this shareholder to the amalgamated list
                NumOfMatchErrors += lCount
                NumOfMatches += 1
                ' Add_Shareholder turns 'Match' into a label based on lCount. Example: a class
                ' difference plus a holding difference give lCount 2, a label counting 2 errors
                ' and the source 'Errors!'.
                AmalgamateShareholders.Add(Add_Shareholder(Shareholder, "Match", lCount))
            Else
                ' -----------------------------
                ' IN CH BUT NOT COSEC
                ' -----------------------------

                ' After checking through the whole Cosec list, did not find a match
                '  Just add this shareholder from CH with an "Add this shareholder" suggestion
                AmalgamateShareholders.Add(Add_Shareholder(Shareholder, "Appoint this Shareholder"))
                NumOfMissingCosec = NumOfMissingCosec + 1
            End If

            ' End of iterations through the CH Shareholders list
        Next

        Return AmalgamateShareholders
    End Function

    ''' <summary>
    ''' Matches each CH officer against the Cosec list. Corporates match by corporate name and type,
    ''' falling back to registration number and type; individuals match through FindOfficerID2. Only
    ''' unmatched CH officers are added to the list, as 'Appoint this officer'; matches are counted,
    ''' and their differences are summed. A second pass counts Cosec officers that no CH officer
    ''' matches into NumOfMissingCH. The counters are added to, not reset.
    ''' </summary>
    Public Function AmalgamateOfficers(ByVal CH_Officers_In As List(Of AR_Officer), ByVal Cosec_Officers_In As List(Of AR_Officer), Optional ByRef NumOfMissingCosec As Integer = 0, Optional ByRef NumOfMissingCH As Integer = 0, Optional ByRef NumOfMatchErrors As Integer = 0, Optional ByRef NumOfMatches As Integer = 0) As List(Of AR_Officer)
        AmalgamateOfficers = New List(Of AR_Officer)

        For Each Officer As AR_Officer In CH_Officers_In
            ' Find one officer from the cosec list with the same name, forename and type.
            ' Compare the fields of this Cosec Officer with those from CH and record differences in 
            ' an integer total which will be returned.

            ' If no match is found in Cosec then output this Officer from CH with the suggestion that we add it.
            Dim FoundOfficer_Cosec As AR_Officer = Nothing

            If Officer.OfficerIsCorporate = "TRUE" Then
                Name_Key = Officer.OfficerCorporateName
                Type_Key = Officer.OfficerType
                ' Cosec corporates carry their corporate name in OfficerName, set in
                ' Convert_OfficerRowToClass. That is the field FindCorporateOfficerID compares
                ' against the CH corporate name held in Name_Key.
                FoundOfficer_Cosec = Cosec_Officers_In.Find(AddressOf FindCorporateOfficerID)
                If FoundOfficer_Cosec Is Nothing Then
                    ' Name_Key is reused to hold the registration number for the fallback search.
                    Name_Key = Officer.OfficerRegNo
                    FoundOfficer_Cosec = Cosec_Officers_In.Find(AddressOf FindCorporateOfficerIDByRegNo)
                End If

            Else
                Name_Key = Officer.OfficerName
                Forename_Key = Officer.OfficerForename
                DOB_Key = Officer.OfficerDOB
                Type_Key = Officer.OfficerType
                ' The corporate branch above doesn't set Forename_Key or DOB_Key, so they keep
                ' earlier values there. That is harmless, because neither corporate predicate
                ' reads them.
                FoundOfficer_Cosec = Cosec_Officers_In.Find(AddressOf FindOfficerID2)
            End If

            If Not FoundOfficer_Cosec Is Nothing Then
                ' -----------------------------
                ' IN COSEC AND CH
                ' -----------------------------

                ' Compare the matched items and count the differences
                Dim lCount As Integer = Compare_Officers(FoundOfficer_Cosec, Officer)

                ' Increment the number of match errors
                NumOfMatchErrors += lCount
                NumOfMatches += 1
            Else
                ' -----------------------------
                ' IN CH BUT NOT COSEC
                ' -----------------------------
                ' After checking through the whole Cosec list, did not find a match
                '  Just add this Officer from CH with an "Add this Officer" suggestion
                AmalgamateOfficers.Add(Add_Officer(Officer, "Appoint this officer"))
                NumOfMissingCosec += 1
                ' End of iterations through the CH Officers list
            End If
        Next

        ' -----------------------------
        ' IN COSEC BUT NOT CH
        ' -----------------------------

        For Each Officer As AR_Officer In Cosec_Officers_In
            ' FindOfficerID2 is the predicate for both kinds of officer in this pass. For a
            ' corporate, the registration number takes the place of the forename key, and the
            ' blank DOB key makes the date-of-birth test pass. The match then rests on name,
            ' forename position and type.
            If Officer.OfficerIsCorporate = "TRUE" Then
                Name_Key = Officer.OfficerCorporateName
                Forename_Key = Officer.OfficerRegNo    ' Changed as corporates are not always found by name.
                DOB_Key = ""
                Type_Key = Officer.OfficerType
            Else
                Name_Key = Officer.OfficerName
                Forename_Key = Officer.OfficerForename
                DOB_Key = Officer.OfficerDOB
                Type_Key = Officer.OfficerType
            End If

            ' If this officer is found in the CH list, don't do anything
            ' if not, this is a case where we have a director in cosec but not dowloaded from CH

            If CH_Officers_In.Find(AddressOf FindOfficerID2) Is Nothing Then
                ' Searches the full CH list, matched and unmatched officers alike.
                NumOfMissingCH += 1
            End If
            ' End of code block which checks the cosec list to identify directors who are in cosec but not in the dowload

        Next
    End Function

    ''' <summary>
    ''' Returns a new AR_Officer filled by Clone from the input, then labelled. With 'Match', the
    ''' label depends on the error count: 3 gives a suggestion naming 3 errors with source
    ''' 'Errors!', and 0 gives 'All Match' with source 'OK'. Any other suggestion is stored as
    ''' given, and the source stays as cloned.
    ''' </summary>
    Public Function Add_Officer(ByVal Officer_In As AR_Officer, ByVal Suggest_In As String, Optional NumOfMatchErrors_In As Integer = 0) As AR_Officer
        Add_Officer = New AR_Officer

        With Add_Officer
            .Clone(Officer_In)

            .OfficerSuggest = Suggest_In
            .OfficerMatchErrors = NumOfMatchErrors_In

            If Suggest_In = "Match" Then
                If NumOfMatchErrors_In > 0 Then
                    .OfficerSuggest = "Fix " & NumOfMatchErrors_In.ToString & " errors"
                    .OfficerSource = "Errors!"
                Else
                    .OfficerSuggest = "All Match"
                    .OfficerSource = "OK"
                End If
            End If
        End With
    End Function

    ''' <summary>
    ''' Builds a display copy of the shareholder field by field. ShareholderName becomes forename
    ''' plus surname, so ' John ' and 'Smith ' give 'John Smith', while ShareholderForename is also
    ''' kept separately. Fields not listed here, such as Currency, Officer_No and the join and
    ''' leaving dates, stay at the new object's defaults. Labels follow the same rules as
    ''' Add_Officer.
    ''' </summary>
    Public Function Add_Shareholder(ByVal Shareholder_In As AR_Shareholder, ByVal Suggest_In As String, Optional NumOfMatchErrors_In As Integer = 0) As AR_Shareholder
        Add_Shareholder = New AR_Shareholder

        With Add_Shareholder
            .ShareholderSuggest = Suggest_In
            .ShareholderSource = Shareholder_In.ShareholderSource
            If String.IsNullOrEmpty(Shareholder_In.ShareholderForename) Then
                .ShareholderName = Shareholder_In.ShareholderName.Trim
            Else
                .ShareholderName = CStr(Shareholder_In.ShareholderForename.Trim & " " & Shareholder_In.ShareholderName.Trim).Trim
            End If
            .ShareClass = Shareholder_In.ShareClass
            .ShareType = Shareholder_In.ShareType
            .NumberHeld = Shareholder_In.NumberHeld
            .TransactionQty = Shareholder_In.TransactionQty
            .ShareholderForename = Shareholder_In.ShareholderForename
            .ShareholderPremise = Shareholder_In.ShareholderPremise
            .ShareholderStreet = Shareholder_In.ShareholderStreet
            .ShareholderPostcode = Shareholder_In.ShareholderPostcode
            .ShareholderPostTown = Shareholder_In.ShareholderPostTown
            .ShareholderCounty = Shareholder_In.ShareholderCounty
            .ShareholderCountry = Shareholder_In.ShareholderCountry
            .ShareholderMatchErrors = NumOfMatchErrors_In
            .ShareholderRefno = Shareholder_In.ShareholderRefno
            .CAP_Refno = Shareholder_In.CAP_Refno
            .IsCorporate = Shareholder_In.IsCorporate
            .TransferDate = Shareholder_In.TransferDate
            .Method = Shareholder_In.Method

            If Suggest_In = "Match" Then
                If NumOfMatchErrors_In > 0 Then
                    .ShareholderSuggest = "Fix " & NumOfMatchErrors_In.ToString & " errors"
                    .ShareholderSource = "Errors!"
                Else
                    .ShareholderSuggest = "All Match"
                    .ShareholderSource = "OK"
                End If
            End If
        End With
    End Function

    ''' <summary>
    ''' Always returns an object: a blank AR_Officer when nothing matches, otherwise a 'Match' copy.
    ''' Because no error count is passed, that copy is labelled 'All Match'. The fallback search
    ''' compares Name_Key_In with OfficerRegNo, so a caller can find a corporate by passing its
    ''' registration number as the name key.
    ''' </summary>
    Public Function Return_SingleOfficerByKeys(ByVal Name_Key_In As String, ByVal Forename_Key_In As String, ByVal Type_Key_In As String, ByVal Dob_Key_In As String, ByVal OfficerList_In As List(Of AR_Officer)) As AR_Officer
        Return_SingleOfficerByKeys = New AR_Officer
        ' Find one officer from the cosec list with the same name and forename.
        With Me
            .Name_Key = Name_Key_In
            .Forename_Key = Forename_Key_In
            .DOB_Key = Dob_Key_In
            .Type_Key = Type_Key_In

        End With

        Dim Officer As AR_Officer

        Officer = OfficerList_In.Find(AddressOf FindOfficerID2)

        If Officer Is Nothing Then
            Officer = OfficerList_In.Find(AddressOf FindCorporateOfficerIDByRegNo)
        End If

        ' If we have found a matching record, return that record
        If Not Officer Is Nothing Then
            Return_SingleOfficerByKeys = Add_Officer(Officer, "Match")
        End If

    End Function

    ''' <summary>
    ''' Searches the CH list and then the Cosec list with the same keys. The CH match is returned
    ''' when found, but it is replaced by the Cosec match when one exists. Either way the result is
    ''' labelled 'All Match'; the actual difference count comes back through ErrorCount_InOut.
    ''' </summary>
    Public Function Return_SingleOfficerByKeysWithErrors(ByVal Name_Key_In As String, ByVal Forename_Key_In As String, ByVal Type_Key_In As String, ByVal Dob_Key_In As String, ByVal CH_OfficerList_In As List(Of AR_Officer), ByVal Cosec_OfficerList_In As List(Of AR_Officer), ByRef ErrorCount_InOut As Integer) As AR_Officer
        Return_SingleOfficerByKeysWithErrors = New AR_Officer

        ' Find one officer from the cosec list with the same name and forename.
        With Me
            .Name_Key = Name_Key_In
            .Forename_Key = Forename_Key_In
            .DOB_Key = Dob_Key_In
            .Type_Key = Type_Key_In
        End With

        Dim Officer As AR_Officer

        Officer = CH_OfficerList_In.Find(AddressOf FindOfficerID2)

        If Officer Is Nothing Then
            Officer = CH_OfficerList_In.Find(AddressOf FindCorporateOfficerIDByRegNo)
        End If

        ' If we have found a matching record, return that record
        If Not Officer Is Nothing Then
            Return_SingleOfficerByKeysWithErrors = Add_Officer(Officer, "Match")
        End If

        If Cosec_OfficerList_In Is Nothing Then
            ' -1 in ErrorCount_InOut signals that no comparison could be made: here because there
            ' is no Cosec list, and in the Catch below on any failure.
            ErrorCount_InOut = -1
            Return Return_SingleOfficerByKeysWithErrors
        End If

        Dim CosecOfficer As AR_Officer

        CosecOfficer = Cosec_OfficerList_In.Find(AddressOf FindOfficerID2)

        If CosecOfficer Is Nothing Then
            CosecOfficer = Cosec_OfficerList_In.Find(AddressOf FindCorporateOfficerIDByRegNo)
        End If

        Try
            If CosecOfficer Is Nothing Then
                ' With no Cosec match, Compare_Officers receives Nothing as its first argument and
                ' returns 0, so the count reads as no differences.
                ErrorCount_InOut = Compare_Officers(CosecOfficer, Officer)
            Else
                ' When the CH search found nothing and the Cosec officer has resigned, no
                ' comparison runs, and ErrorCount_InOut keeps the value the caller passed.
                If Officer Is Nothing Then

                    ' -------------------------------------------------------------------------
                    ' Ignore any resignation errors where one record shows a resignation date
                    ' -------------------------------------------------------------------------

                    If CosecOfficer.HasOfficerResigned = False Then
                        ErrorCount_InOut = Compare_Officers(CosecOfficer, Officer)
                    End If
                Else
                    ErrorCount_InOut = Compare_Officers(CosecOfficer, Officer)
                End If

            End If

            ' If we have found a matching record, return that record
            If Not CosecOfficer Is Nothing Then
                Return_SingleOfficerByKeysWithErrors = Add_Officer(CosecOfficer, "Match")
            End If
        Catch ex As Exception
            ErrorCount_InOut = -1
        End Try

    End Function

    ''' <summary>
    ''' Uses the same search and rules as Return_SingleOfficerByKeysWithErrors. The difference is
    ''' that Compare_Officers is asked to record each difference and to fill oBreakdown with the
    ''' section, officer name, type, difference list and CH object.
    ''' </summary>
    Public Function Return_SingleOfficerByKeysWithErrors_AndReturnBreakdown(ByVal Name_Key_In As String, ByVal Forename_Key_In As String, ByVal Type_Key_In As String, ByVal Dob_Key_In As String, ByVal CH_OfficerList_In As List(Of AR_Officer), ByVal Cosec_OfficerList_In As List(Of AR_Officer), ByRef ErrorCount_InOut As Integer, ByRef oBreakdown As CHDownloadBreakdown, ByVal iRow As Integer) As AR_Officer
        Return_SingleOfficerByKeysWithErrors_AndReturnBreakdown = New AR_Officer

        ' Find one officer from the cosec list with the same name and forename.
        With Me
            .Name_Key = Name_Key_In
            .Forename_Key = Forename_Key_In
            .DOB_Key = Dob_Key_In
            .Type_Key = Type_Key_In

        End With

        Dim Officer As AR_Officer

        Officer = CH_OfficerList_In.Find(AddressOf FindOfficerID2)

        If Officer Is Nothing Then
            Officer = CH_OfficerList_In.Find(AddressOf FindCorporateOfficerIDByRegNo)
        End If

        ' If we have found a matching record, return that record
        If Not Officer Is Nothing Then
            Return_SingleOfficerByKeysWithErrors_AndReturnBreakdown = Add_Officer(Officer, "Match")
        End If

        If Cosec_OfficerList_In Is Nothing Then
            ErrorCount_InOut = -1
            Return Return_SingleOfficerByKeysWithErrors_AndReturnBreakdown
        End If

        Dim CosecOfficer As AR_Officer

        CosecOfficer = Cosec_OfficerList_In.Find(AddressOf FindOfficerID2)

        If CosecOfficer Is Nothing Then
            CosecOfficer = Cosec_OfficerList_In.Find(AddressOf FindCorporateOfficerIDByRegNo)
        End If

        Try
            If CosecOfficer Is Nothing Then
                ErrorCount_InOut = Compare_Officers(CosecOfficer,
                                       Officer,
                                       True,
                                       oBreakdown)
            Else
                If Officer Is Nothing Then

                    ' -------------------------------------------------------------------------
                    ' Ignore any resignation errors where one record shows a resignation date
                    ' -------------------------------------------------------------------------

                    If CosecOfficer.HasOfficerResigned = False Then
                        ' ensure that changes are made to current object, not a copy.
                        ErrorCount_InOut = Compare_Officers(CosecOfficer,
                                               Officer,
                                               True,
                                               oBreakdown)
                    End If
                Else
                    ' ensure that changes are made to current object, not a copy.
                    ErrorCount_InOut = Compare_Officers(CosecOfficer,
                                           Officer,
                                           True,
                                           oBreakdown)
                End If

            End If

            ' If we have found a matching record, return that record
            If Not CosecOfficer Is Nothing Then
                Return_SingleOfficerByKeysWithErrors_AndReturnBreakdown = Add_Officer(CosecOfficer, "Match")
            End If
        Catch ex As Exception
            ErrorCount_InOut = -1
        End Try

    End Function

    ''' <summary>
    ''' Sets only the name, forename and type keys, which are the ones FindShareholderID reads.
    ''' Returns a blank AR_Shareholder when nothing matches, otherwise an 'All Match' copy of the
    ''' first match.
    ''' </summary>
    Public Function Return_SingleShareholderByKeys(ByVal Name_Key_In As String, ByVal Forename_Key_In As String, ByVal Type_Key_In As String, ByVal ShareholderList_In As List(Of AR_Shareholder)) As AR_Shareholder
        Return_SingleShareholderByKeys = New AR_Shareholder

        ' Find one shareholder from the cosec list with the same name and forename.
        With Me
            .Name_Key = Name_Key_In
            .Forename_Key = Forename_Key_In
            .Type_Key = Type_Key_In
        End With

        Dim Shareholder As AR_Shareholder

        Shareholder = ShareholderList_In.Find(AddressOf FindShareholderID)

        ' If we have found a matching record, return that record
        If Not Shareholder Is Nothing Then

            Return_SingleShareholderByKeys = Add_Shareholder(Shareholder, "Match")
        End If

    End Function

    Private Function FindOfficerID(ByVal Officer_In As AR_Officer) As Boolean
        ' Strip back the forename length to 1st word.
        Dim ShortenKey As String

        Dim position As Long = InStr(Forename_Key, " ")

        If position > 1 Then
            ShortenKey = Left(Forename_Key, position - 1)
        Else
            ShortenKey = Forename_Key
        End If
        ' End Strip.


        With Officer_In
            ' Meet the criteria if our args are equal to strings
            If .OfficerName.ToUpper.Trim = Name_Key.ToUpper.Trim And (.OfficerForename.ToUpper.Trim = Forename_Key.ToUpper.Trim OrElse .OfficerForename.ToUpper.Trim = ShortenKey.ToUpper.Trim) And .OfficerDOB.Trim = DOB_Key.Trim And .OfficerType.ToUpper.Trim = Type_Key.ToUpper.Trim Then

                Return True
            Else
                Return False
            End If

        End With
    End Function

    ''' <summary>
    ''' Compares forenames by splitting them and matching the names in the same position.
    ''' This means that ' Mr J C K ' is == to 'Mr J'
    ''' </summary>
    Private Function FindOfficerID2(ByVal Officer_In As AR_Officer) As Boolean
        ' What are we comparing? 
        ' We must compare Names, Forenames, dob and type
        ' If two directors with the same Name and forename and type exist
        '  then those two directors are DIFFERENT Physical people.
        Dim ReturnValue As Boolean = False

        ' Forenames are compared word by word, and only at equal positions; one equal pair is
        ' enough, and both loops stop at the first one. 'JOHN CHARLES' matches 'JOHN', but
        ' 'CHARLES JOHN' does not. Split with no delimiter splits on spaces, so two empty
        ' forenames each give one empty word and match.
        Dim arrCHNames As String() = Split(Officer_In.OfficerForename)
        Dim arrCosecNames As String() = Split(Forename_Key)
        Dim blnMatchedForenames As Boolean
        Dim i As Integer
        Dim j As Integer
        i = 0
        While i <= arrCHNames.Count - 1 And Not blnMatchedForenames
            j = 0
            While j <= arrCosecNames.Count - 1 And Not blnMatchedForenames
                If i = j Then
                    If arrCHNames(i).ToUpper.Trim = arrCosecNames(j).ToUpper.Trim Then
                        blnMatchedForenames = True
                    End If
                End If
                j += 1
            End While
            i += 1
        End While

        Dim blnMatchedDoB As Boolean = False
        ' A blank date of birth on either side counts as a match. When both dates are present,
        ' they must be equal as text after trimming.
        If Officer_In.OfficerDOB = "" Or DOB_Key = "" Then
            blnMatchedDoB = True
        Else
            If Officer_In.OfficerDOB.Trim = DOB_Key.Trim Then
                blnMatchedDoB = True
            End If
        End If

        Dim blnMatchedType As Boolean = False
        ' Type must match exactly apart from case and outer spaces, so 'Director' and 'Corporate
        ' Director' differ.
        If Officer_In.OfficerType.ToUpper.Trim = Type_Key.ToUpper.Trim Then
            blnMatchedType = True
        End If

        Dim blnMatchedName As Boolean = False
        ' The surname must match case-insensitively, and the forename test above must also have
        ' passed. Name, date of birth and type are all required for a match.
        If Officer_In.OfficerName.ToUpper.Trim = Name_Key.ToUpper.Trim And blnMatchedForenames Then
            blnMatchedName = True
        End If

        If blnMatchedName = True And blnMatchedDoB = True And blnMatchedType = True Then
            ReturnValue = True
        End If

        Return ReturnValue

    End Function

    Private Function FindOfficerIDRestrictedForename(ByVal Officer_In As AR_Officer) As Boolean
        With Officer_In
            ' We only need to consider the 1st forename as some forename fields
            ' that have 2 names e.g. Mrs R. - Rosemary as oposed to Rosemary Mrs R.

            Dim Array1 As String() = Split(Forename_Key.ToUpper.Trim)
            Dim Array2 As String() = Split(.OfficerForename.ToUpper.Trim)
            Dim SubKey1 As String
            Dim SubKey2 As String

            If Array1.Length > 0 Then
                SubKey1 = Array1(0)
            Else
                SubKey1 = Forename_Key.ToUpper.Trim
            End If

            If Array2.Length > 0 Then
                SubKey2 = Array2(0)
            Else
                SubKey2 = .OfficerForename.ToUpper.Trim
            End If

            ' Meet the criteria if our args are equal to strings
            If .OfficerName.ToUpper.Trim = Name_Key.ToUpper.Trim And SubKey1 = SubKey2 And .OfficerDOB.Trim = DOB_Key.Trim And .OfficerType.ToUpper.Trim = Type_Key.ToUpper.Trim Then

                Return True
            Else
                Return False
            End If
        End With
    End Function

    Private Function FindOfficerIDRestrictedForename2(ByVal Officer_In As AR_Officer) As Boolean
        With Officer_In
            ' We only need to consider the 1st forename as some forename fields
            ' that have 2 names e.g. Mrs R. - Rosemary as oposed to Rosemary Mrs R.

            If .OfficerName.ToUpper.Trim = Name_Key.ToUpper.Trim And .OfficerDOB.Trim = DOB_Key.Trim And .OfficerType.ToUpper.Trim = Type_Key.ToUpper.Trim Then
                If .OfficerForename.ToUpper.Trim = Forename_Key.ToUpper.Trim Then
                    Return True
                Else
                    Dim arrNames = .OfficerForename.Split(" "c)
                    Dim arrKeys = Forename_Key.Split(" "c)
                    For i = 0 To arrNames.Length - 1
                        For j = 0 To arrKeys.Length - 1
                            If i = j Then
                                If arrNames(i).ToUpper.Trim = arrKeys(j).ToUpper.Trim Then
                                    FindOfficerIDRestrictedForename2 = True
                                    Exit For
                                End If
                            End If
                        Next
                    Next
                End If
            End If
        End With
    End Function

    ''' <summary>
    ''' Matches on OfficerName and type only. For Cosec corporates, OfficerName holds the corporate
    ''' name.
    ''' </summary>
    Private Function FindCorporateOfficerID(ByVal Officer_In As AR_Officer) As Boolean
        With Officer_In

            If .OfficerName.ToUpper.Trim = Name_Key.ToUpper.Trim And .OfficerType.ToUpper.Trim = Type_Key.ToUpper.Trim Then
                Return True
            Else
                Return False
            End If

        End With
    End Function

    ''' <summary>
    ''' Matches only candidates whose OfficerIsCorporate is 'true' in any case and whose
    ''' registration number and type equal Name_Key and Type_Key, compared upper-cased and trimmed.
    ''' Registration numbers are compared as stored, without the leading-zero step Compare_Officers
    ''' applies.
    ''' </summary>
    Private Function FindCorporateOfficerIDByRegNo(ByVal Officer_In As AR_Officer) As Boolean
        With Officer_In

            ' We need an additional check for corporates to check they are indeed
            ' corporates

            If Officer_In.OfficerIsCorporate.ToLower = "true" Then

                If .OfficerRegNo.ToUpper.Trim = Name_Key.ToUpper.Trim And .OfficerType.ToUpper.Trim = Type_Key.ToUpper.Trim Then
                    Return True
                Else
                    Return False
                End If
            Else
                Return False
            End If

        End With
    End Function

    ''' <summary>
    ''' A candidate matches when its name and share class equal the keys, ignoring case and outer
    ''' spaces, and it is not an entry for a negative quantity (Method 1). With a forename key, the
    ''' candidate's forename must equal the key or begin with it: 'J' matches 'John Paul', but 'John
    ''' Paul' does not match 'John'. An empty forename key accepts any forename.
    ''' </summary>
    Private Function FindShareholderID(ByVal Shareholder_In As AR_Shareholder) As Boolean
        Dim ReturnValue As Boolean = False

        With Shareholder_In
            ' Only load the matching share class

            If .ShareholderName.ToUpper.Trim = Name_Key.ToUpper.Trim And .ShareClass.ToUpper.Trim = Type_Key.ToUpper.Trim And .Method <> 1 Then

                If Not String.IsNullOrEmpty(Forename_Key) Then
                    If Not .ShareholderForename.ToUpper.Trim = Forename_Key.ToUpper.Trim Then
                        If Not .ShareholderForename.Trim.ToUpper.StartsWith(Forename_Key.ToUpper.Trim) Then
                            ReturnValue = False
                        Else
                            ReturnValue = True
                        End If
                    Else
                        ReturnValue = True
                    End If
                Else
                    ReturnValue = True
                End If

            End If

        End With

        Return ReturnValue
    End Function

    ''' <summary>
    ''' Maps the CVOfficers type id to the label used in matching and comparison. Ids 2 and 8 both
    ''' become Director. Corporate variants exist for 1, 2, 4, 5 and 8, while 3 has none, and any
    ''' other id gives 'Unknown'. Types are compared as text, so a match needs the CH record to use
    ''' the same label.
    ''' </summary>
    Private Function GetOfficerType(ByVal TypeIn As Integer, ByVal IsCorporation_In As Boolean) As String
        GetOfficerType = ""

        Select Case TypeIn
            Case 1
                GetOfficerType = "Secretary"
                If IsCorporation_In Then
                    GetOfficerType = "Corporate Secretary"
                End If
            Case 2, 8
                GetOfficerType = "Director"
                If IsCorporation_In Then
                    GetOfficerType = "Corporate Director"
                End If
            Case 3
                GetOfficerType = "Chairman"
            Case 4
                GetOfficerType = "LLP Member"
                If IsCorporation_In Then
                    GetOfficerType = "Corporate LLP Member"
                End If
            Case 5
                GetOfficerType = "Shareholder"
                If IsCorporation_In Then
                    GetOfficerType = "Corporate Shareholder"
                End If
            Case Else
                GetOfficerType = "Unknown"
        End Select

    End Function

    ''' <summary>
    ''' The method cross references two object one the Master(was client system) the other the imported (was live) 
    ''' there is a incoming Boolean to add comparison information to the imported record 
    ''' this is not done Here in this class but is added to the object Passed In.
    ''' </summary>
    Public Function Compare_Officers(ByVal ls_Own As AR_Officer, ByVal ls_CH As AR_Officer, Optional ByVal bAddDownloadDiffs As Boolean = False, Optional ByRef oBrk As CH_OfficerDownload_Breakdown = Nothing) As Integer

        ' Counts the fields that differ between a Cosec officer (ls_Own) and a CH officer (ls_CH);
        ' each differing field or address adds 1. When bAddDownloadDiffs is set, each difference
        ' is also recorded with the Cosec value first and the CH value second, and the list is
        ' stored on oBrk. A Nothing ls_Own returns 0. The 'TRUE', 'FALSE' or '' value in
        ' ls_Own.OfficerIsCorporate decides which fields are compared.
        Dim iErrorCountOld As Integer = 0
        Dim lstDiffs As New List(Of DownloadDifference)

        ' We will generate a list updating the exising record(Master)

        If ls_Own IsNot Nothing AndAlso (ls_Own.OfficerType.ToLower = "llp member" Or ls_Own.OfficerType.ToLower = "corporate llp member") Then
            ' The designated-member check runs before the corporate/individual split, so it
            ' applies to both plain and corporate LLP members.
            If ls_Own.OfficerDesignatedInd.ToUpper <> ls_CH.OfficerDesignatedInd.ToUpper Then
                iErrorCountOld += 1
                If bAddDownloadDiffs Then lstDiffs.Add(New DownloadDifference("Officer", Utility.OfficerFields.DesignatedInd, ls_Own.OfficerDesignatedInd, ls_CH.OfficerDesignatedInd, 0))
            End If
        End If

        If Not ls_Own Is Nothing Then
            Select Case ls_Own.OfficerIsCorporate
                Case "TRUE" ' A Corporate OFFICER
                    ' A true case means that the record has a Registration number of name of the corporate.
                    ' Element one is used to record name which can hanging and sometimes the commpany reg no is captured
                    ' there instead.
                    ' ________________________________
                    ' Compare corporate officer
                    ' now work through all the possible fields
                    If ls_Own.OfficerName.ToUpper.Trim <> ls_CH.OfficerName.ToUpper.Trim Then
                        iErrorCountOld += 1
                        If bAddDownloadDiffs Then lstDiffs.Add(New DownloadDifference("Corporate Officer", Utility.OfficerFields.BusinessName, ls_Own.OfficerName, ls_CH.OfficerName, 0))
                    End If

                    If ls_Own.OfficerType.ToUpper.Trim <> ls_CH.OfficerType.ToUpper.Trim Then
                        iErrorCountOld += 1
                        If bAddDownloadDiffs Then lstDiffs.Add(New DownloadDifference("Corporate Officer", Utility.OfficerFields.Type, ls_Own.OfficerType, ls_CH.OfficerType, 0))
                    End If

                    ' A blank or '0' CH registration number is recorded as a difference when Cosec
                    ' holds one, but it is not counted. Otherwise the CH number passes through
                    ' Utility.InsertLeadingZerosIntoString with 8 before the comparison, and the
                    ' Cosec value is compared as stored.
                    If ls_CH.OfficerRegNo = "0" Or String.IsNullOrEmpty(ls_CH.OfficerRegNo) Then
                        If ls_Own.OfficerRegNo <> "" Then
                            If bAddDownloadDiffs Then lstDiffs.Add(New DownloadDifference("Corporate Officer", Utility.OfficerFields.RegNo, ls_Own.OfficerRegNo, "", 0))
                        End If
                    Else
                        If ls_Own.OfficerRegNo.ToUpper.Trim <> Utility.InsertLeadingZerosIntoString(ls_CH.OfficerRegNo.ToUpper.Trim, 8) Then
                            iErrorCountOld += 1
                            If bAddDownloadDiffs Then lstDiffs.Add(New DownloadDifference("Corporate Officer", Utility.OfficerFields.RegNo, ls_Own.OfficerRegNo, Utility.InsertLeadingZerosIntoString(ls_CH.OfficerRegNo, 8), 0))
                        End If
                    End If

                    ' A corporate officer's address fields are compared as its registered address.
                    iErrorCountOld += Compare_AddressesAsLine2(ls_Own, ls_CH, oBrk, 0, lstDiffs, AddressToCheck.Registered, bAddDownloadDiffs)

                    If ls_Own.OfficerPlaceOfReg.ToUpper.Trim <> ls_CH.OfficerPlaceOfReg.ToUpper.Trim Then
                        iErrorCountOld += 1
                        If bAddDownloadDiffs Then lstDiffs.Add(New DownloadDifference("Corporate Officer", Utility.OfficerFields.PlaceOfReg, ls_Own.OfficerPlaceOfReg, ls_CH.OfficerPlaceOfReg, 0))
                    End If

                    If ls_Own.OfficerIsEEA.ToUpper.Trim <> ls_CH.OfficerIsEEA.ToUpper.Trim Then
                        iErrorCountOld += 1
                        If bAddDownloadDiffs Then lstDiffs.Add(New DownloadDifference("Corporate Officer", Utility.OfficerFields.isEEA, ls_Own.OfficerIsEEA, ls_CH.OfficerIsEEA, 0))
                    End If

                    If ls_Own.OfficerLegalForm.ToUpper.Trim <> ls_CH.OfficerLegalForm.ToUpper.Trim Then
                        iErrorCountOld += 1
                        If bAddDownloadDiffs Then lstDiffs.Add(New DownloadDifference("Corporate Officer", Utility.OfficerFields.LegalForm, ls_Own.OfficerLegalForm, ls_CH.OfficerLegalForm, 0))
                    End If

                    If ls_Own.OfficerGovLaw.ToUpper.Trim <> ls_CH.OfficerGovLaw.ToUpper.Trim Then
                        iErrorCountOld += 1
                        If bAddDownloadDiffs Then lstDiffs.Add(New DownloadDifference("Corporate Officer", Utility.OfficerFields.GovLaw, ls_Own.OfficerGovLaw, ls_CH.OfficerGovLaw, 0))
                    End If

                    ' End corporate officer
                    ' ________________________

                Case "FALSE", "" ' An INDIVIDUAL officer
                    ' A false case means that the record is a named individual's record

                    ' ________________________
                    ' Compare individual officer
                    ' now work through all the possible fields
                    If ls_Own.OfficerName.ToUpper.Trim <> ls_CH.OfficerName.ToUpper.Trim Then
                        iErrorCountOld += 1
                        ' Names in recorded differences are converted to proper case for display;
                        ' the count itself ignores case.
                        If bAddDownloadDiffs Then lstDiffs.Add(New DownloadDifference("Officer", Utility.OfficerFields.Surname, StrConv(ls_Own.OfficerName, VbStrConv.ProperCase), StrConv(ls_CH.OfficerName, VbStrConv.ProperCase), 0))
                    End If

                    If ls_Own.OfficerType.ToUpper.Trim <> ls_CH.OfficerType.ToUpper.Trim Then
                        iErrorCountOld += 1
                        If bAddDownloadDiffs Then lstDiffs.Add(New DownloadDifference("Officer", Utility.OfficerFields.Type, ls_Own.OfficerType, ls_CH.OfficerType, 0))
                    End If

                    If ls_Own.OfficerForename.ToUpper.Trim <> ls_CH.OfficerForename.ToUpper.Trim Then
                        iErrorCountOld += 1
                        If bAddDownloadDiffs Then lstDiffs.Add(New DownloadDifference("Officer", Utility.OfficerFields.Forename, StrConv(ls_Own.OfficerForename, VbStrConv.ProperCase), StrConv(ls_CH.OfficerForename, VbStrConv.ProperCase), 0))
                    End If

                    ' Check of Title only if one is on record from the incoming data.
                    If ls_CH.OfficerTitle.Length > 0 Then
                        ' The title is compared only when CH supplies one, and the CH title is
                        ' first stripped of spaces and dots, so 'MR.' from CH equals 'MR' in
                        ' Cosec.
                        If ls_Own.OfficerTitle.ToUpper.Trim <> ls_CH.OfficerTitle.ToUpper.Trim(" "c, "."c) Then
                            iErrorCountOld += 1
                            If bAddDownloadDiffs Then lstDiffs.Add(New DownloadDifference("Officer", Utility.OfficerFields.Title, StrConv(ls_Own.OfficerTitle, VbStrConv.ProperCase), StrConv(ls_CH.OfficerTitle, VbStrConv.ProperCase), 0))
                        End If
                    End If

                    ' Nationality, occupation and date of birth are compared only when the CH type
                    ' is 'director' in any case, so every other type skips them. The date of birth
                    ' is compared as exact text.
                    If ls_CH.OfficerType.ToLower = "director" Then
                        If ls_Own.OfficerNationality.ToUpper.Trim <> ls_CH.OfficerNationality.ToUpper.Trim Then
                            iErrorCountOld += 1
                            If bAddDownloadDiffs Then lstDiffs.Add(New DownloadDifference("Officer", Utility.OfficerFields.Nationality, ls_Own.OfficerNationality, ls_CH.OfficerNationality, 0))
                        End If

                        If ls_Own.OfficerOccupation.ToUpper.Trim <> ls_CH.OfficerOccupation.ToUpper.Trim Then
                            iErrorCountOld += 1
                            If bAddDownloadDiffs Then lstDiffs.Add(New DownloadDifference("Officer", Utility.OfficerFields.Occupation, ls_Own.OfficerOccupation, ls_CH.OfficerOccupation, 0))
                        End If

                        If ls_Own.OfficerDOB <> ls_CH.OfficerDOB Then
                            iErrorCountOld += 1
                            If bAddDownloadDiffs Then lstDiffs.Add(New DownloadDifference("Officer", Utility.OfficerFields.DOB, ls_Own.OfficerDOB, ls_CH.OfficerDOB, 0))
                        End If
                    End If

                    ' The service address is always compared. The residential address is also
                    ' compared unless the Cosec officer is a secretary.
                    iErrorCountOld += Compare_AddressesAsLine2(ls_Own, ls_CH, oBrk, 0, lstDiffs, AddressToCheck.Service, bAddDownloadDiffs)
                    If ls_Own Is Nothing = False Then
                        If ls_Own.OfficerType.ToLower <> "secretary" Then
                            iErrorCountOld += Compare_AddressesAsLine2(ls_Own, ls_CH, oBrk, 0, lstDiffs, AddressToCheck.Residential, bAddDownloadDiffs)
                        End If
                    End If

                    ' Appointment dates are compared as Date values, so Nothing on one side
                    ' differs from any real date.
                    If ls_Own.OfficerAppointed <> ls_CH.OfficerAppointed Then
                        iErrorCountOld += 1
                        If bAddDownloadDiffs Then lstDiffs.Add(New DownloadDifference("Officer", Utility.OfficerFields.DateAppointed, ls_Own.OfficerAppointed.ToShortDateString, ls_CH.OfficerAppointed.ToShortDateString, 0))
                    End If

                    Dim strRO, strRL As String

                    ' Resignation dates are compared as short date text, with Nothing turned into
                    ' an empty string. Two officers who have not resigned compare equal, and a
                    ' date present on only one side counts as one difference.
                    If ls_CH.OfficerResigned = Nothing Then
                        strRO = String.Empty
                    Else
                        strRO = ls_CH.OfficerResigned.ToShortDateString
                    End If

                    If ls_Own.OfficerResigned = Nothing Then
                        strRL = String.Empty
                    Else
                        strRL = ls_Own.OfficerResigned.ToShortDateString
                    End If

                    If strRL <> strRO Then
                        iErrorCountOld += 1
                        If bAddDownloadDiffs Then lstDiffs.Add(New DownloadDifference("Officer", Utility.OfficerFields.DateResigned, strRL, strRO, 0))
                    End If

                    ' End individual officer
                    ' ________________________

            End Select

            ' oBrk is written only when differences are being recorded. The CH object is attached
            ' as AssociatedObject, and Dirty starts False. A failure while filling oBrk is shown
            ' in a message box, and the count is still returned.
            If bAddDownloadDiffs Then
                Try
                    ' Having compared two Cosec and CH records we have a list of changes
                    oBrk.Section = "Existing Officer"
                    oBrk.OfficerName = ls_Own.OfficerForename & " " & ls_Own.OfficerName
                    oBrk.OfficerType = ls_Own.OfficerType
                    oBrk.DownloadChanges = lstDiffs
                    oBrk.AssociatedObject = ls_CH
                    oBrk.Dirty = False
                Catch ex As Exception
                    MsgBox(ex.Message)
                End Try
            End If

        Else
            iErrorCountOld = 0  ' No Differences as the Rec passed to us is NOTHING (is empty!)
        End If

        Return iErrorCountOld
    End Function

    Private Function CheckServiceAddress(ByVal ls_Own As AR_Officer, ByVal ls_CH As AR_Officer, ByRef oBrk As CH_OfficerDownload_Breakdown, ByVal iLog As Integer, ByRef lst As List(Of DownloadDifference)) As Integer
        Dim iErrorCountOld As Integer = 0
        Dim bAddressHasDifferences As Boolean

        If ls_Own.OfficerAddressType <> "REG" Then

            If ls_Own.OfficerPremise.ToUpper.Trim <> ls_CH.OfficerPremise.ToUpper.Trim Then iErrorCountOld += 1 : bAddressHasDifferences = True
            If ls_Own.OfficerStreet.ToUpper.Trim <> ls_CH.OfficerStreet.ToUpper.Trim Then iErrorCountOld += 1 : bAddressHasDifferences = True
            If ls_Own.OfficerPostcode.ToUpper.Trim <> ls_CH.OfficerPostcode.ToUpper.Trim Then iErrorCountOld += 1 : bAddressHasDifferences = True
            If ls_Own.OfficerPostTown.ToUpper.Trim <> ls_CH.OfficerPostTown.ToUpper.Trim Then iErrorCountOld += 1 : bAddressHasDifferences = True
            If ls_Own.OfficerCounty.ToUpper.Trim <> ls_CH.OfficerCounty.ToUpper.Trim Then iErrorCountOld += 1 : bAddressHasDifferences = True
            If CompareCountryCodes(ls_Own.OfficerCountry, ls_CH.OfficerCountry) = False Then iErrorCountOld += 1 : bAddressHasDifferences = True
        End If

        If bAddressHasDifferences Then

            Dim SA_FromCosec, SA_FromCH As New ServiceAddress

            With SA_FromCH
                .Premise = ls_Own.OfficerPremise : .Street = ls_Own.OfficerStreet : .Town = ls_Own.OfficerPostTown : .County = ls_Own.OfficerCounty
                .Postcode = ls_Own.OfficerPostcode : .Country = ls_Own.OfficerCountry
            End With

            With SA_FromCosec
                .Premise = ls_CH.OfficerPremise : .Street = ls_CH.OfficerStreet : .Town = ls_CH.OfficerPostTown : .County = ls_CH.OfficerCounty
                .Postcode = ls_CH.OfficerPostcode : .Country = ls_CH.OfficerCountry
            End With
            SA_FromCH.FormName = "Officer"

            lst.Add(New AddressDownloadDifference("Officer", "Service Address", SA_FromCosec, SA_FromCH, Utility.OfficerFields.ServiceAddressOfficer.ToString))

        End If

        Return iErrorCountOld
    End Function

    ''' <summary>
    ''' Appends the given text after a single space. Example: 'High Street AB1 2CD' and 'United
    ''' Kingdom' give 'High Street AB1 2CD United Kingdom'.
    ''' </summary>
    Private Function AddCountryCodeToAddressLine(ByVal sAddrln1 As String, ByVal sCtry1 As String) As String
        Return sAddrln1 & " " & sCtry1

    End Function

    ''' <summary>
    ''' Selects which address Compare_AddressesAsLine2 compares. For corporate officers, Residential
    ''' means the business address.
    ''' </summary>
    Public Enum AddressToCheck
        Service
        Residential
        Registered
    End Enum

    ''' <summary>
    ''' Compares one address of two officers and returns 0 or 1; however many parts differ, a
    ''' differing address counts once. Premise, street, town and county are collapsed into one
    ''' proper-cased line by Utility.CollapseAddressToLine, and the upper-cased postcode is
    ''' appended. Utility.AddressesMatch then compares the two lines along with their country codes.
    ''' </summary>
    Private Function Compare_AddressesAsLine2(ByVal ls_Own As AR_Officer, ByVal ls_CH As AR_Officer, ByRef oBrk As CH_OfficerDownload_Breakdown, ByVal iLog As Integer, ByRef lst As List(Of DownloadDifference), ATC As AddressToCheck, Optional ByVal bAddDownloadDiffs As Boolean = False) As Integer

        Dim iErrorCountOld As Integer = 0
        Dim sAddrln1 As String = String.Empty
        Dim sAddrln2 As String = String.Empty
        Dim sAddressTypeOld As String
        Dim sAddressTypeNew As String
        Dim Src1 As String
        Dim Src2 As String

        ' The type codes are mapped to labels; anything other than 'res' or 'oth', empty included,
        ' counts as the registered office. ToLower needs a type that is not Nothing, and
        ' Convert_OfficerRowToClass stores '' for NULL on Cosec officers.
        Select Case ls_Own.OfficerAddressType.ToLower.Trim
            Case "res"
                sAddressTypeOld = ServiceIsRes
            Case "oth"
                sAddressTypeOld = ServiceIsOth
            Case Else
                sAddressTypeOld = ServiceIsReg
        End Select

        Select Case ls_CH.OfficerAddressType.ToLower.Trim
            Case "res"
                sAddressTypeNew = ServiceIsRes
            Case "oth"
                sAddressTypeNew = ServiceIsOth
            Case Else
                sAddressTypeNew = ServiceIsReg
        End Select

        Select Case ATC
            Case AddressToCheck.Service
                ' When both sides use the registered office as the service address, the service
                ' address is not compared and adds 0. Otherwise the two lines are compared, and
                ' the recorded difference carries each side's address-type label.
                If ServiceAddressesAreBothRegistered(sAddressTypeOld, sAddressTypeNew) = False Then

                    ' If the service addresses differ, non matching data will appear and need to be edited by the user.
                    ' The basic decision will be to download a professional address or to save a residential one.
                    ' Not all professional firms contain a Business name, hence need to scan for other clues to determine type.

                    sAddrln1 = (Utility.CollapseAddressToLine(" ", VbStrConv.ProperCase, ls_Own.OfficerPremise, ls_Own.OfficerStreet, ls_Own.OfficerPostTown, ls_Own.OfficerCounty).Trim & " " & StrConv(NzString(ls_Own.OfficerPostcode, ""), VbStrConv.Uppercase).Trim).Trim

                    sAddrln2 = (Utility.CollapseAddressToLine(" ", VbStrConv.ProperCase, ls_CH.OfficerPremise, ls_CH.OfficerStreet, ls_CH.OfficerPostTown, ls_CH.OfficerCounty).Trim & " " & StrConv(NzString(ls_CH.OfficerPostcode, ""), VbStrConv.Uppercase).Trim).Trim

                    Src1 = ls_Own.OfficerCountry
                    Src2 = ls_CH.OfficerCountry

                    ' AddressesMatch gets the raw country codes. Country names are looked up only
                    ' after a mismatch, and only for the text of the recorded difference.
                    If Utility.AddressesMatch(sAddrln1, Src1, sAddrln2, Src2) = False Then

                        Src1 = StrConv(get_CountryText(ls_Own.OfficerCountry), VbStrConv.ProperCase).Trim
                        Src2 = StrConv(get_CountryText(ls_CH.OfficerCountry), VbStrConv.ProperCase).Trim

                        sAddrln1 = AddCountryCodeToAddressLine(sAddrln1, Src1)
                        sAddrln2 = AddCountryCodeToAddressLine(sAddrln2, Src2)

                        iErrorCountOld = 1

                        If bAddDownloadDiffs Then
                            Dim ad As New AddressDownloadDifference("Officer", "Service Address", sAddrln1, sAddrln2, Utility.OfficerFields.ServiceAddressOfficer.ToString)
                            ad.CurrentAddressType = sAddressTypeOld
                            ad.DownloadAddressType = sAddressTypeNew
                            lst.Add(ad)
                        End If

                    End If
                End If

            Case AddressToCheck.Residential
                ' An empty flag is an individual, as in Compare_Officers. For corporate officers the
                ' service address fields are compared and listed as the business address.
                If ls_Own.OfficerIsCorporate.ToUpper.Trim = "TRUE" Then
                    ' For corporate officers the residential check compares the service-address
                    ' fields again and records them as the business address. The upper-cased test
                    ' means 'true' in any case counts as corporate.
                    sAddrln1 = (Utility.CollapseAddressToLine(" ", VbStrConv.ProperCase, ls_Own.OfficerPremise, ls_Own.OfficerStreet, ls_Own.OfficerPostTown, ls_Own.OfficerCounty).Trim & " " & StrConv(NzString(ls_Own.OfficerPostcode, ""), VbStrConv.Uppercase).Trim).Trim

                    sAddrln2 = (Utility.CollapseAddressToLine(" ", VbStrConv.ProperCase, ls_CH.OfficerPremise, ls_CH.OfficerStreet, ls_CH.OfficerPostTown, ls_CH.OfficerCounty).Trim & " " & StrConv(NzString(ls_CH.OfficerPostcode, ""), VbStrConv.Uppercase).Trim).Trim

                    Src1 = ls_Own.OfficerCountry
                    Src2 = ls_CH.OfficerCountry

                    If Utility.AddressesMatch(sAddrln1, Src1, sAddrln2, Src2) = False Then
                        Src1 = StrConv(get_CountryText(ls_Own.OfficerCountry), VbStrConv.ProperCase).Trim
                        Src2 = StrConv(get_CountryText(ls_CH.OfficerCountry), VbStrConv.ProperCase).Trim

                        sAddrln1 = AddCountryCodeToAddressLine(sAddrln1, Src1)
                        sAddrln2 = AddCountryCodeToAddressLine(sAddrln2, Src2)

                        iErrorCountOld = 1  ' A different address is noted as one error.

                        If bAddDownloadDiffs Then lst.Add(New AddressDownloadDifference("Officer", "Business Address", sAddrln1, sAddrln2, Utility.PersonFields.BusinessAddress.ToString))
                    End If
                Else
                    ' Individuals compare the Residential* fields, which Cosec officers get from
                    ' OfficerResOrBusAddress.
                    sAddrln1 = (Utility.CollapseAddressToLine(" ", VbStrConv.ProperCase, ls_Own.ResidentialPremise, ls_Own.ResidentialStreet, ls_Own.ResidentialPostTown, ls_Own.ResidentialCounty).Trim & " " & StrConv(NzString(ls_Own.ResidentialPostcode, ""), VbStrConv.Uppercase).Trim).Trim

                    sAddrln2 = (Utility.CollapseAddressToLine(" ", VbStrConv.ProperCase, ls_CH.ResidentialPremise, ls_CH.ResidentialStreet, ls_CH.ResidentialPostTown, ls_CH.ResidentialCounty).Trim & " " & StrConv(NzString(ls_CH.ResidentialPostcode, ""), VbStrConv.Uppercase).Trim).Trim

                    Src1 = ls_Own.ResidentialCountry
                    Src2 = ls_CH.ResidentialCountry

                    If Utility.AddressesMatch(sAddrln1, Src1, sAddrln2, Src2) = False Then
                        Src1 = StrConv(get_CountryText(ls_Own.ResidentialCountry), VbStrConv.ProperCase).Trim
                        Src2 = StrConv(get_CountryText(ls_CH.ResidentialCountry), VbStrConv.ProperCase).Trim

                        sAddrln1 = AddCountryCodeToAddressLine(sAddrln1, Src1)
                        sAddrln2 = AddCountryCodeToAddressLine(sAddrln2, Src2)

                        iErrorCountOld = 1  ' A different address is noted as one error.

                        If bAddDownloadDiffs Then lst.Add(New AddressDownloadDifference("Officer", "Residential Address", sAddrln1, sAddrln2, Utility.OfficerFields.ResidentialAddressOfficer.ToString))
                    End If
                End If

            Case AddressToCheck.Registered
                ' The registered check uses the same service-address fields, labelled as the
                ' registered address.
                sAddrln1 = (Utility.CollapseAddressToLine(" ", VbStrConv.ProperCase, ls_Own.OfficerPremise, ls_Own.OfficerStreet, ls_Own.OfficerPostTown, ls_Own.OfficerCounty).Trim & " " & StrConv(NzString(ls_Own.OfficerPostcode, ""), VbStrConv.Uppercase).Trim).Trim

                sAddrln2 = (Utility.CollapseAddressToLine(" ", VbStrConv.ProperCase, ls_CH.OfficerPremise, ls_CH.OfficerStreet, ls_CH.OfficerPostTown, ls_CH.OfficerCounty).Trim & " " & StrConv(NzString(ls_CH.OfficerPostcode, ""), VbStrConv.Uppercase).Trim).Trim

                Src1 = ls_Own.OfficerCountry
                Src2 = ls_CH.OfficerCountry

                If Utility.AddressesMatch(sAddrln1, Src1, sAddrln2, Src2) = False Then
                    Src1 = StrConv(get_CountryText(ls_Own.OfficerCountry), VbStrConv.ProperCase).Trim
                    Src2 = StrConv(get_CountryText(ls_CH.OfficerCountry), VbStrConv.ProperCase).Trim

                    sAddrln1 = AddCountryCodeToAddressLine(sAddrln1, Src1)
                    sAddrln2 = AddCountryCodeToAddressLine(sAddrln2, Src2)

                    iErrorCountOld = 1  ' A different address is noted as one error.

                    If bAddDownloadDiffs Then lst.Add(New AddressDownloadDifference("Corporate Officer", "Registered Address", sAddrln1, sAddrln2, Utility.OfficerFields.RegisteredAddressOfficer.ToString))
                End If
        End Select

        Return iErrorCountOld


    End Function

    ''' <summary>
    ''' A new CountryLookups is created on every call. The resulting name appears only in recorded
    ''' differences and never in the match test.
    ''' </summary>
    Private Function get_CountryText(ByVal CountryCodeIn As String) As String
        Dim CL_Object As New CountryLookups
        get_CountryText = CL_Object.GetCountryFromCode(CountryCodeIn)
    End Function

    ''' <summary>
    ''' Counts at most two differences: the share class text, ignoring case and outer spaces, and
    ''' the summed holding NumberHeld. Names, addresses and dates are not compared. Example: the
    ''' same class with a Cosec holding of 70 and a CH holding of 100 gives 1.
    ''' </summary>
    Public Function CompareShareholders(ByVal ls_Own As AR_Shareholder, ByVal ls_CH As AR_Shareholder) As Integer

        Dim iErrorCountOld As Integer = 0
        ' Compare 2 enitites, one old one new(ish)

        With ls_Own
            If ls_Own.ShareClass.ToUpper.Trim <> ls_CH.ShareClass.ToUpper.Trim Then iErrorCountOld += 1
            If .NumberHeld <> ls_CH.NumberHeld Then iErrorCountOld += 1
        End With

        Return iErrorCountOld

    End Function

    ''' <summary>
    ''' Formats an officer, shareholder or company address as text, one part per line, skipping
    ''' empty parts and prefixing 'Care of ' when a care-of name exists. Element 0 holds the
    ''' officer, shareholder or registered-office address. Element 1 holds the SAIL address for
    ''' companies only, and otherwise stays Nothing. Each part ends with vbNewLine, so a non-empty
    ''' result ends with a line break.
    ''' </summary>
    Public Function AddressClassToString(ByVal Object_In As Object) As String()

        Dim Officer_Temp As New AR_Officer
        Dim Shareholder_Temp As New AR_Shareholder
        Dim CompanyDetail_Temp As New AR_CompanyDetails
        Dim AddressString(1) As String ' The address can hold up to 2 addresses (Officer or RO and SAIL)
        Dim AddressBuilder As New System.Text.StringBuilder

        ' Types are compared exactly with GetType, so an instance of a subclass of any of these
        ' falls to Case Else and gets the 'Unknown Address Type!' text in both elements.
        Select Case Object_In.GetType
            Case GetType(AR_Officer)

                Officer_Temp = CType(Object_In, AR_Officer)

                With Officer_Temp
                    If Not String.IsNullOrEmpty(.OfficerCareOfName) Then
                        AddressBuilder.Append("Care of ")
                        AddressBuilder.Append(.OfficerCareOfName & vbNewLine)
                    End If
                    If Not String.IsNullOrEmpty(.OfficerPremise) Then AddressBuilder.Append(.OfficerPremise & vbNewLine)
                    If Not String.IsNullOrEmpty(.OfficerStreet) Then AddressBuilder.Append(.OfficerStreet & vbNewLine)
                    If Not String.IsNullOrEmpty(.OfficerThoroughfare) Then AddressBuilder.Append(.OfficerThoroughfare & vbNewLine)
                    If Not String.IsNullOrEmpty(.OfficerPostTown) Then AddressBuilder.Append(.OfficerPostTown & vbNewLine)
                    If Not String.IsNullOrEmpty(.OfficerCounty) Then AddressBuilder.Append(.OfficerCounty & vbNewLine)
                    If Not String.IsNullOrEmpty(.OfficerPostcode) Then AddressBuilder.Append(.OfficerPostcode & vbNewLine)
                    If Not String.IsNullOrEmpty(.OfficerPoBox) Then AddressBuilder.Append(.OfficerPoBox & vbNewLine)

                    AddressString(0) = AddressBuilder.ToString
                    AddressBuilder.Clear()
                End With

            Case GetType(AR_Shareholder)

                Shareholder_Temp = CType(Object_In, AR_Shareholder)

                With Shareholder_Temp
                    If Not String.IsNullOrEmpty(.ShareholderCareOfName) Then
                        AddressBuilder.Append("Care of ")
                        AddressBuilder.Append(.ShareholderCareOfName & vbNewLine)
                    End If
                    If Not String.IsNullOrEmpty(.ShareholderPremise) Then AddressBuilder.Append(.ShareholderPremise & vbNewLine)
                    If Not String.IsNullOrEmpty(.ShareholderStreet) Then AddressBuilder.Append(.ShareholderStreet & vbNewLine)
                    If Not String.IsNullOrEmpty(.ShareholderThoroughfare) Then AddressBuilder.Append(.ShareholderThoroughfare & vbNewLine)
                    If Not String.IsNullOrEmpty(.ShareholderPostTown) Then AddressBuilder.Append(.ShareholderPostTown & vbNewLine)
                    If Not String.IsNullOrEmpty(.ShareholderCounty) Then AddressBuilder.Append(.ShareholderCounty & vbNewLine)
                    If Not String.IsNullOrEmpty(.ShareholderPostcode) Then AddressBuilder.Append(.ShareholderPostcode & vbNewLine)
                    If Not String.IsNullOrEmpty(.ShareholderPoBox) Then AddressBuilder.Append(.ShareholderPoBox & vbNewLine)

                    AddressString(0) = AddressBuilder.ToString
                    AddressBuilder.Clear()
                End With

            Case GetType(AR_CompanyDetails)

                CompanyDetail_Temp = CType(Object_In, AR_CompanyDetails)

                With CompanyDetail_Temp

                    ' RO ADDRESS
                    If Not String.IsNullOrEmpty(.RO_CareOfName) Then
                        AddressBuilder.Append("Care of ")
                        AddressBuilder.Append(.RO_CareOfName & vbNewLine)
                    End If
                    If Not String.IsNullOrEmpty(CompanyDetail_Temp.RO_Premise) Then AddressBuilder.Append(.RO_Premise & vbNewLine)
                    If Not String.IsNullOrEmpty(CompanyDetail_Temp.RO_Street) Then AddressBuilder.Append(.RO_Street & vbNewLine)
                    If Not String.IsNullOrEmpty(CompanyDetail_Temp.RO_Thoroughfare) Then AddressBuilder.Append(.RO_Thoroughfare & vbNewLine)
                    If Not String.IsNullOrEmpty(CompanyDetail_Temp.RO_PostTown) Then AddressBuilder.Append(.RO_PostTown & vbNewLine)
                    If Not String.IsNullOrEmpty(CompanyDetail_Temp.RO_County) Then AddressBuilder.Append(.RO_County & vbNewLine)
                    If Not String.IsNullOrEmpty(CompanyDetail_Temp.RO_Postcode) Then AddressBuilder.Append(.RO_Postcode & vbNewLine)
                    If Not String.IsNullOrEmpty(CompanyDetail_Temp.RO_PoBox) Then AddressBuilder.Append(.RO_PoBox & vbNewLine)

                    AddressString(0) = AddressBuilder.ToString
                    AddressBuilder.Clear()

                    'SAIL ADDRESS
                    If Not String.IsNullOrEmpty(.SAIL_CareOfName) Then
                        AddressBuilder.Append("Care of ")
                        AddressBuilder.Append(.SAIL_CareOfName & vbNewLine)
                    End If
                    If Not String.IsNullOrEmpty(CompanyDetail_Temp.SAIL_Premise) Then AddressBuilder.Append(.SAIL_Premise & vbNewLine)
                    If Not String.IsNullOrEmpty(CompanyDetail_Temp.SAIL_Street) Then AddressBuilder.Append(.SAIL_Street & vbNewLine)
                    If Not String.IsNullOrEmpty(CompanyDetail_Temp.SAIL_Thoroughfare) Then AddressBuilder.Append(.SAIL_Thoroughfare & vbNewLine)
                    If Not String.IsNullOrEmpty(CompanyDetail_Temp.SAIL_PostTown) Then AddressBuilder.Append(.SAIL_PostTown & vbNewLine)
                    If Not String.IsNullOrEmpty(CompanyDetail_Temp.SAIL_County) Then AddressBuilder.Append(.SAIL_County & vbNewLine)
                    If Not String.IsNullOrEmpty(CompanyDetail_Temp.SAIL_Postcode) Then AddressBuilder.Append(.SAIL_Postcode & vbNewLine)
                    If Not String.IsNullOrEmpty(CompanyDetail_Temp.SAIL_PoBox) Then AddressBuilder.Append(.SAIL_PoBox & vbNewLine)

                    AddressString(1) = AddressBuilder.ToString
                    AddressBuilder.Clear()

                End With

            Case Else
                AddressString(0) = "Unknown Address Type!"
                AddressString(1) = "Unknown Address Type!"

        End Select

        Return AddressString

    End Function

    ' Description: Compares the incoming request with the ISO codes for countries.
    ' Assumptions: If no code is given then it has not marked as undefined.
    Private Function CompareCountryCodes(ByVal sCode1 As String, ByVal sCode2 As String) As Boolean
        Dim s1 As String = sCode1.Trim.ToUpper
        Dim s2 As String = sCode2.Trim.ToUpper

        If s1 = "UNDEFINED" And sCode2 = "" Then
            CompareCountryCodes = True
        Else
            If s1 = s2 Then
                CompareCountryCodes = True
            Else
                CompareCountryCodes = False
            End If
        End If
    End Function

    ''' <summary>
    ''' Returns True only when both labels are ServiceIsReg, that is, when neither side's stored
    ''' type was 'res' or 'oth'.
    ''' </summary>
    Private Function ServiceAddressesAreBothRegistered(ByVal sTypeOwn As String, ByVal sTypeDld As String)
        Dim bBothRegistered As Boolean = False
        '   If EITHER address is not registered then record with this state and return false.
        If sTypeOwn = ServiceIsReg And sTypeDld = ServiceIsReg Then
            bBothRegistered = True
        End If

        Return bBothRegistered
    End Function

End Class
