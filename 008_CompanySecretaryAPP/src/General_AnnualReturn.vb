' Builds an annual return for the selected client in two parallel forms: a typed filing object for
' electronic submission and a set of report tables for the printed form. GetAnnualReturn_Data
' loads company details, officers, shareholders and statements of capital through the business
' layer. It filters them against the return date and the last full members list date, and converts
' each part while its helper methods fill report tables held in fields. AR01 calls it first, then
' adds a client header row and merges those field tables into one dataset, which it hands to the
' form generator dialog with the filing object. Shareholdings are merged twice: by name, class and
' holder while rows are written, then again across whole holdings for the filing copy.
Imports CompanySecretary_APP.CHFilerClasses
Imports System.Xml.Serialization

''' <summary>
''' An instance holds its options in the properties below and fills its fields step by step.
''' GetAnnualReturn_Data and its helpers write the report tables, counters and totals; AR01 then
''' reads them. The builders therefore depend on running in that order on the same object.
''' </summary>
Public Class General_AnnualReturn
    ''' <summary>
    ''' Selects the limited liability partnership path. AR01 merges the member tables instead of the
    ''' director and secretary tables and picks the LLP report. The sail register list files the
    ''' members register under the LLP record type.
    ''' </summary>
    Property Is_LLP As Boolean = False
    ''' <summary>
    ''' The three members-list flags are read with a fixed precedence. GetCoType treats
    ''' pFullMembersList or pChangesOnly as a full list and pNoChanges as no change. The suppress
    ''' row checks pChangesOnly, then pNoChanges, then pFullMembersList, so when several are set the
    ''' earlier one wins there.
    ''' </summary>
    Property pChangesOnly As Boolean = False
    Property pNoChanges As Boolean = False
    Property pFullMembersList As Boolean = False
    Property pFullyPaid As Boolean = False
    Property pPresenterDetails As Boolean = False
    ''' <summary>
    ''' Date.MinValue means unset. Date Nothing in Visual Basic is the same value, so
    ''' Populate_CrystalStartingPointTable's test against Nothing catches a return date the
    ''' constructor could not parse, and AR01 then fails before any form is shown.
    ''' </summary>
    Property pDateOfReturn As Date = Date.MinValue
    ''' <summary>
    ''' Lower bound of the window used to keep shareholder joins, leavings and transfers. Left at
    ''' MinValue when no date was given, in which case no date can fall before it.
    ''' </summary>
    Property pLastFullMembersListDate As Date = Date.MinValue
    ''' <summary>
    ''' Passed to the form generator as its Form_CH_eFIle_Sent setting.
    ''' </summary>
    Property pPreviewOnly As Boolean = False
    ''' <summary>
    ''' Set from the client record as a side effect of Populate_CrystalStartingPointTable. It only
    ''' holds the client's value after that method has run, which AR01 relies on when it copies it
    ''' into the form action.
    ''' </summary>
    Protected Property IsPROOF As Boolean = False
    ''' <summary>
    ''' Set by GetCoType. GetAnnualReturn_Data builds shareholdings and statements of capital only
    ''' when this is True after that call. A company type that GetCoType does not list leaves it at
    ''' its previous value.
    ''' </summary>
    Property ProduceShareData As Boolean = False
    Property ForConfirmationStatement As Boolean = False

    ''' <summary>
    ''' Report dataset that AR01 hands to the form generator; each field table below is filled by a
    ''' builder method and then merged into it.
    ''' </summary>
    Dim ds As New ds_Crystal
    ''' <summary>
    ''' Company details and the current officer list, both loaded by GetAnnualReturn_Data and then
    ''' read by the address, sail register, SIC and officer builders.
    ''' </summary>
    Dim oAR_CompanyDetails As New ClientManager_BLL.AR_CompanyDetails
    Dim ls_Officers As New List(Of ClientManager_BLL.AR_Officer)
    ''' <summary>
    ''' Report tables filled by Get_OfficerList, one per officer kind. Members and corporate members
    ''' reuse the secretary table schemas, so for an LLP AR01 merges them into the dataset's
    ''' secretary tables.
    ''' </summary>
    Dim tbl_Secs As New ds_Crystal.AR_SecretarysDataTable
    Dim tbl_Dirs As New ds_Crystal.AR_DirectorsDataTable
    Dim tbl_CSecs As New ds_Crystal.AR_CorporateSecretarysDataTable
    Dim tbl_CDirs As New ds_Crystal.AR_CorporateDirectorsDataTable
    Dim tbl_Membs As New ds_Crystal.AR_SecretarysDataTable
    Dim tbl_CMembs As New ds_Crystal.AR_CorporateSecretarysDataTable
    ''' <summary>
    ''' Single-row table of register indicator flags written by Get_AnnualReturnSailRegisterList.
    ''' </summary>
    Dim tbl_Sailrs As New ds_Crystal.AR_SailRecordDataTable
    ''' <summary>
    ''' Statement of capital rows, plus the single row of suppress flags and totals. SCapsID numbers
    ''' capital rows continuously across all currencies and is reset only at the start of
    ''' Get_StatementOfCapitalList.
    ''' </summary>
    Dim tbl_SCaps As New ds_Crystal.AR_StatementOfCapDataTable
    Dim tbl_SUPPR As New ds_Crystal.AR_SCAP_SuppressDataTable
    Dim SCapsID As Integer = 0

    Dim SuppressGBP As Boolean = False
    Dim SuppressOther1 As Boolean = False
    Dim SuppressOther2 As Boolean = False

    ''' <summary>
    ''' Count of share rows seen in each currency slot. Get_StatementOfCapitalList turns these into
    ''' suppress flags when GBP has more than 4 rows or either other currency more than 2.
    ''' </summary>
    Dim iSuppressGBP As Integer = 0
    Dim iSuppressOther1 As Integer = 0
    Dim iSuppressOther2 As Integer = 0

    ''' <summary>
    ''' Last currency seen and the count of changes to a non-GBP currency. Together they map the
    ''' first non-GBP currency to slot 1 and the second to slot 2; any further currency goes to
    ''' neither.
    ''' </summary>
    Dim slastcurr As String
    Dim icurrcount As Integer
    ''' <summary>
    ''' Totals per currency slot, copied into the suppress row. They are overwritten on each share
    ''' row with the totals passed for that currency, so they end up holding that currency's totals.
    ''' </summary>
    Dim iGBP_TOTShares As Integer = 0
    Dim dGBP_TOTAggNomVal As Decimal = 0
    Dim iOther1_TOTShares As Integer = 0
    Dim dOther1_TOTAggNomVal As Decimal = 0
    ''' <summary>
    ''' Running maxima of the decimal checks for each currency slot: no suffix for GBP, and 1 or 2
    ''' for the other two slots. P is for paid and UP for unpaid; all are copied into the suppress
    ''' row.
    ''' </summary>
    Dim iMaxDecimal As Integer
    Dim iMaxDecimal1 As Integer
    Dim iMaxDecimal2 As Integer
    Dim iMaxDecimalP As Integer
    Dim iMaxDecimalP1 As Integer
    Dim iMaxDecimalP2 As Integer
    Dim iMaxDecimalUP As Integer
    Dim iMaxDecimalUP1 As Integer
    Dim iMaxDecimalUP2 As Integer
    Dim sOther1_CurrencyName As String = ""

    Dim iOther2_TOTShares As Integer = 0
    Dim dOther2_TOTAggNomVal As Decimal = 0
    Dim sOther2_CurrencyName As String = ""

    ''' <summary>
    ''' Inputs for the combined capital line. GBP is kept in its own string so it can be placed
    ''' first, and other currencies are appended in load order.
    ''' </summary>
    Dim iGrand_TOTShares As Integer = 0
    Dim sGBPAggNomValsString As String = "" 'want GBP first
    Dim sAllAggNomValsString As String = ""

    ''' <summary>
    ''' Voting rights layout. The first four distinct classes whose particulars fit go into the four
    ''' fixed slots of one row; the rest go to the continuation table, numbered by VRights_Cont_ID.
    ''' </summary>
    Dim tbl_VRights As New ds_Crystal.AR_VotingRightsDataTable
    Dim VRights_ID As Integer = 0
    Dim sShareClass1 As String = ""
    Dim sVotingRights1 As String = ""
    Dim sShareClass2 As String = ""
    Dim sVotingRights2 As String = ""
    Dim sShareClass3 As String = ""
    Dim sVotingRights3 As String = ""
    Dim sShareClass4 As String = ""
    Dim sVotingRights4 As String = ""
    Dim tbl_VRights_Cont As New ds_Crystal.AR_VotingRightsContDataTable
    Dim VRights_Cont_ID As Integer = 0

    ''' <summary>
    ''' Shareholder report rows. ShareHs_ID numbers them from 1 and also sets their page numbers.
    ''' </summary>
    Dim tbl_ShareHs As New ds_Crystal.AR_ShareHoldersDataTable
    Dim ShareHs_ID As Integer = 0

    ''' <summary>
    ''' Source lists loaded by GetAnnualReturn_Data. AR_ChangesExist also replaces ls_Shareholders
    ''' with its own filtered load.
    ''' </summary>
    Dim ls_Shareholders As New List(Of ClientManager_BLL.AR_Shareholder)
    Dim ls_StatementsOfCapital As New List(Of ClientManager_BLL.AR_StatementOfCapitalTypeCapital)
    ''' <summary>
    ''' Addresses built by Get_AddressData; either may become Nothing when the company details hold
    ''' no address fields, and the populate methods check for that.
    ''' </summary>
    Dim oRegOffice As New CompanySecretary_APP.CHFilerClasses.UKAddressType
    Dim oSailAddress As New CompanySecretary_APP.CHFilerClasses.UKAddressType
    Dim oAnnualReturnSailRegisterList() As CompanySecretary_APP.CHFilerClasses.AnnualReturnSailRegisterList

    ''' <summary>
    ''' Search keys read by the FindTransfers and FindShareMovements predicates. List.FindAll passes
    ''' a predicate only the element, so the other criteria travel through these fields and must be
    ''' set before each search.
    ''' </summary>
    Dim Refno_Key As Integer = 0
    Dim Class_Key As String = ""
    Dim Currency_Key As String = ""
    Dim ShareClass_Key As String = ""
    Dim m_Shares_Key As Long = 0

    ''' <summary>
    ''' Builds the one-row client header table. It reads only row 0 of the client store lookup and
    ''' falls back to empty strings or defaults for null columns. It returns Nothing when the return
    ''' date is unset, which AR01 treats as an error.
    ''' </summary>
    Private Function Populate_CrystalStartingPointTable() As ds_Crystal.Client_StoreDataTable
        Dim tbl_Client_Store As New ds_Crystal.Client_StoreDataTable
        Dim dtb_Client_Store As New ClientManager_DAL.ds_ClientManager.ClientStoreDataTable
        Dim bll_Client_Store As New ClientManager_BLL.ClientStoreBLL

        dtb_Client_Store.Clear()
        ' The cleared table is replaced by the business layer's result. Every later step indexes
        ' row 0, so the lookup must return at least one row for the client.
        dtb_Client_Store = bll_Client_Store.GetBy_RefNO(General_SelectedClient.RefNo)

        Dim row As ds_Crystal.Client_StoreRow = tbl_Client_Store.NewRow

        With row
            .Refno = dtb_Client_Store(0).Refno
            ' Null name and registration number become empty strings, so the report never receives
            ' DBNull in these columns.
            If Not dtb_Client_Store(0).IsNAMENull Then .NAME = dtb_Client_Store(0).NAME Else .NAME = String.Empty
            If Not dtb_Client_Store(0).IsRegisteredNoNull Then .RegisteredNo = dtb_Client_Store(0).RegisteredNo Else .RegisteredNo = String.Empty

            ' Returning Nothing here makes AR01 throw straight after this message, so no form is
            ' produced without a return date.
            If pDateOfReturn = Nothing Then
                MsgBox("Next AR Due Date is Null - Please Enter a value")
                Return Nothing
            Else
                .Next_AR_Due = pDateOfReturn
            End If

            If Not dtb_Client_Store(0).IsSIC1Null Then .SIC1 = dtb_Client_Store(0).SIC1 Else .SIC1 = ""
            If Not dtb_Client_Store(0).IsSIC2Null Then .SIC2 = dtb_Client_Store(0).SIC2 Else .SIC2 = ""
            If Not dtb_Client_Store(0).IsSIC3Null Then .SIC3 = dtb_Client_Store(0).SIC3 Else .SIC3 = ""
            If Not dtb_Client_Store(0).IsSIC4Null Then .SIC4 = dtb_Client_Store(0).SIC4 Else .SIC4 = ""

            ' Clients without a stored CosecType get one mapped from their TYPE by
            ' ModGlobal.MapCompanyTypeToClientManager.
            If dtb_Client_Store(0).IsCosecTypeNull Then
                .CosecType = ModGlobal.MapCompanyTypeToClientManager(dtb_Client_Store(0).TYPE, True)
            Else
                .CosecType = dtb_Client_Store(0).CosecType
            End If

            ' Only the class field IsPROOF changes here; the report row has no column for it.
            If dtb_Client_Store(0).IsMemberOfPROOFNull Then
                IsPROOF = False
            Else
                IsPROOF = dtb_Client_Store(0).MemberOfPROOF
            End If

            ' A missing Section60 value is printed as Not Exempt.
            If dtb_Client_Store(0).IsSection60Null Then
                .Section60 = "Not Exempt"
            Else
                .Section60 = dtb_Client_Store(0).Section60
            End If
        End With

        ' Exactly one row is added, which is what AR01 checks with Count <> 1.
        tbl_Client_Store.Rows.Add(row)
        tbl_Client_Store.AcceptChanges()
        Return tbl_Client_Store
    End Function

    ''' <summary>
    ''' Builds a one-row registered office table from oRegOffice, which GetAnnualReturn_Data must
    ''' have set first. The row is added even when the address is Nothing, so the report always gets
    ''' exactly one row.
    ''' </summary>
    Private Function Populate_RegOfficeTable() As ds_Crystal.AR_RegOfficeDataTable
        Dim tbl_Rego As New ds_Crystal.AR_RegOfficeDataTable
        tbl_Rego.Clear()
        Dim row As ds_Crystal.AR_RegOfficeRow = tbl_Rego.NewRow
        With row
            If oRegOffice IsNot Nothing Then
                If IsDBNull(oRegOffice.County) Then .SetCountyNull() Else .County = oRegOffice.County
                If IsDBNull(oRegOffice.Postcode) Then .SetPoBoxNull() Else .PostCode = oRegOffice.Postcode
                If IsDBNull(oRegOffice.PostTown) Then .SetPostTownNull() Else .PostTown = oRegOffice.PostTown
                If IsDBNull(oRegOffice.Premise) Then .SetPremiseNull() Else .Premise = oRegOffice.Premise
                ' Refno is set only inside this branch, so when there is no address the row
                ' carries no client number either.
                .Refno = General_SelectedClient.RefNo
                If IsDBNull(oRegOffice.Street) Then .SetStreetNull() Else .Street = oRegOffice.Street
                If IsDBNull(oRegOffice.Thoroughfare) Then .SetThFareNull() Else .ThFare = oRegOffice.Thoroughfare
            End If
        End With
        tbl_Rego.Rows.Add(row)
        tbl_Rego.AcceptChanges()
        Return tbl_Rego
    End Function

    ''' <summary>
    ''' Same shape as the registered office table, but the fields are copied without null tests.
    ''' When oSailAddress is Nothing the single row holds only column defaults.
    ''' </summary>
    Private Function Populate_SailAddressTable() As ds_Crystal.AR_SailAddressDataTable
        Dim tbl_sail As New ds_Crystal.AR_SailAddressDataTable
        tbl_sail.Clear()
        Dim row As ds_Crystal.AR_SailAddressRow = tbl_sail.NewRow
        With row
            If oSailAddress IsNot Nothing Then
                .County = oSailAddress.County
                .PostCode = oSailAddress.Postcode
                .PostTown = oSailAddress.PostTown
                .Premise = oSailAddress.Premise
                .Refno = General_SelectedClient.RefNo
                .Street = oSailAddress.Street
                .ThFare = oSailAddress.Thoroughfare
            End If
        End With
        tbl_sail.Rows.Add(row)
        tbl_sail.AcceptChanges()
        Return tbl_sail
    End Function

    ''' <summary>
    ''' Returns True only when, after the dialog closes, the helper reports the forms as marked sent
    ''' for the client's RepID. Any exception, including a missing or ambiguous client row, is shown
    ''' in a message box, logged through LoadSysErrors, and returns False.
    ''' </summary>
    Public Function AR01() As Boolean
        AR01 = False
        Dim lst_FormActions As New List(Of General.FormAction)
        Try
            ' This call must come first: it loads the data and fills every field table merged
            ' below. Merging before it would put empty tables in the report.
            Dim ARtoSend As CompanySecretary_APP.CHFilerClasses.AnnualReturn = GetAnnualReturn_Data()
            Dim dic_FormGenFields As New Dictionary(Of String, Object)

            Dim dtb_Client_Store As ds_Crystal.Client_StoreDataTable = Populate_CrystalStartingPointTable()
            If dtb_Client_Store Is Nothing Then
                Throw New Exception("Cant read AR01_Client_StoreDataTable for :" & General_SelectedClient.ClientName)
            Else
                ' Anything other than one header row is treated as unreadable, so the merges below
                ' run only with a single client row.
                If dtb_Client_Store.Count <> 1 Then
                    Throw New Exception("Cant read AR01_Client_StoreDataTable for :" & General_SelectedClient.ClientName)
                Else
                    ds.Client_Store.Merge(dtb_Client_Store)
                    ds.AR_RegOffice.Merge(Populate_RegOfficeTable())
                    ds.AR_SailAddress.Merge(Populate_SailAddressTable)
                    ds.AR_SailRecord.Merge(tbl_Sailrs)
                    ' For an LLP only the member tables are merged, into the secretary slots whose
                    ' schema they share; director tables stay empty.
                    If Is_LLP Then
                        ds.AR_Secretarys.Merge(tbl_Membs)
                        ds.AR_CorporateSecretarys.Merge(tbl_CMembs)
                    Else
                        ds.AR_Secretarys.Merge(tbl_Secs)
                        ds.AR_CorporateSecretarys.Merge(tbl_CSecs)
                        ds.AR_Directors.Merge(tbl_Dirs)
                        ds.AR_CorporateDirectors.Merge(tbl_CDirs)
                    End If
                    ds.AR_StatementOfCap.Merge(tbl_SCaps)
                    ds.AR_SCAP_Suppress.Merge(tbl_SUPPR)
                    ds.AR_VotingRights.Merge(tbl_VRights)
                    ds.AR_VotingRightsCont.Merge(tbl_VRights_Cont)
                    ds.AR_ShareHolders.Merge(tbl_ShareHs)
                End If
            End If

            'Create our Form
            dic_FormGenFields.Add("Client RefNo", General_SelectedClient.RefNo)
            dic_FormGenFields.Add("Client Name", General_SelectedClient.ClientName)
            dic_FormGenFields.Add("Annual Return Due", dtb_Client_Store(0).Next_AR_Due.ToShortDateString())

            Dim sform As String = ""
            Dim sFormName As String = ""
            Dim sRPTName As String = ""
            ' The form code, description and report file are chosen together; the report file must
            ' match the dataset tables merged above.
            If Is_LLP Then
                sform = "LLAR01"
                sFormName = "Annual Return Of A Limited Liability Partnership"
                sRPTName = "LLAR01.rpt"
            Else
                sform = "AR01"
                sFormName = "Annual Return"
                sRPTName = "AR01.rpt"
            End If

            ' My.Forms returns the default form instance. Disposing it after the modal dialog
            ' means the next access creates a fresh form.
            Dim frm_FG As frm_CH_FormGenerator = My.Forms.frm_CH_FormGenerator
            frm_FG.bForm_ScreenSize = frm_Master_Parent.ScreenSize.TINY

            ' The form action carries the presenter choice as the text TRUE or FALSE, not as a
            ' Boolean.
            Dim sPresenterDetails As String = ""
            If Me.pPresenterDetails Then
                sPresenterDetails = "TRUE"
            Else
                sPresenterDetails = "FALSE"
            End If

            ' One action bundles the report dataset with the filing object, so the generator can
            ' print and submit the same return.
            lst_FormActions.Add(New General.FormAction With {.FormName = sform,
                                                             .FormDescription = sFormName,
                                                             .Form_CH_FilerFields = dic_FormGenFields,
                                                             .FormCrystalReportName = sRPTName,
                                                             .FormCrystalTable = ds,
                                                             .FormKey = General_SelectedClient.RepID,
                                                             .Form_CH_FilerTransport = ARtoSend,
                                                             .Form_CH_eFIle_Sent = pPreviewOnly,
                                                             .Form_AR_Presenter = sPresenterDetails,
                                                             .Form_IsPROOF = IsPROOF})
            frm_FG.FormActions = lst_FormActions
            frm_FG.ShowDialog()
            frm_FG.Dispose()
            ' The result comes from the forms' sent state, not from how the dialog closed.
            If General.Helpers.Get_CH01_FormsMarkedAsSentToCH(lst_FormActions, General_SelectedClient.RepID) Then AR01 = True
        Catch ex As Exception
            MsgBox("Error: " & ex.Message & vbNewLine & vbNewLine & ex.ToString)
            Dim lst_Err As New List(Of General.CompSec_Errors)
            General.Helpers.LoadSysErrors(lst_Err, ex)
        End Try
    End Function

    ''' <summary>
    ''' Maps the company type text to a filing category and, through ByRef, sets the members list
    ''' type and clears the caller's particulars array for companies without shares. It also sets
    ''' ProduceShareData, which the caller reads afterwards. A type text not listed falls through
    ''' the Select, returns the default CompanyCategory value and leaves both ByRef arguments and
    ''' ProduceShareData unchanged.
    ''' </summary>
    Private Function GetCoType(ByVal TypeIn As String, ByRef TypeOfMembersList_In As AnnualReturnTypeOfMembersList, ByRef DTR5_In() As Boolean, Optional ByVal bExemptSection60 As Boolean = False) As CompanyCategory
        Select Case TypeIn
            Case "Private Company Limited by Shares"
                ' Example: a share company with pChangesOnly set gets FULL, and one with only
                ' pNoChanges gets NOCHANGE. With none of the three flags set, the type stays as
                ' the caller passed it.
                If pFullMembersList Or pChangesOnly Then
                    TypeOfMembersList_In = AnnualReturnTypeOfMembersList.FULL
                ElseIf pNoChanges Then
                    TypeOfMembersList_In = AnnualReturnTypeOfMembersList.NOCHANGE
                End If
                ProduceShareData = True
                Return CompanyCategory.BYSHR
            Case "Private Company Limited by Shares (Exempt)"
                If pFullMembersList Or pChangesOnly Then
                    TypeOfMembersList_In = AnnualReturnTypeOfMembersList.FULL
                ElseIf pNoChanges Then
                    TypeOfMembersList_In = AnnualReturnTypeOfMembersList.NOCHANGE
                End If
                ProduceShareData = True
                Return CompanyCategory.BYSHREXUNDSEC60
            Case "Private Unlimited Company with Share Capital"
                If pFullMembersList Or pChangesOnly Then
                    TypeOfMembersList_In = AnnualReturnTypeOfMembersList.FULL
                ElseIf pNoChanges Then
                    TypeOfMembersList_In = AnnualReturnTypeOfMembersList.NOCHANGE
                End If
                ProduceShareData = True
                Return CompanyCategory.UNLCWSHRCAP
            Case "Private Company Limited by Guarantee (Exempt)"
                ' DTR5_In is the caller's ProduceData array. Setting it to Nothing makes
                ' GetAnnualReturn_Data skip the Items and ItemsElementName pair for companies
                ' without share capital.
                DTR5_In = Nothing
                TypeOfMembersList_In = AnnualReturnTypeOfMembersList.NONE
                ProduceShareData = False
                Return CompanyCategory.BYGUAREXUNDSEC60
            Case "Private Unlimited Company without Share Capital"
                DTR5_In = Nothing
                TypeOfMembersList_In = AnnualReturnTypeOfMembersList.NONE
                ProduceShareData = False
                Return CompanyCategory.UNLCWOSHRCAP
            ' Guarantee companies and charities choose the exempt category from bExemptSection60,
            ' which the caller derives from ExemptUnderSection60 = "Exempt".
            Case "Private Company Limited by Guarantee (no share cap)"
                DTR5_In = Nothing
                TypeOfMembersList_In = AnnualReturnTypeOfMembersList.NONE
                ProduceShareData = False
                If bExemptSection60 Then
                    Return CompanyCategory.BYGUAREXUNDSEC60
                Else
                    Return CompanyCategory.BYGUAR
                End If
            Case "LLP"
                DTR5_In = Nothing
                TypeOfMembersList_In = AnnualReturnTypeOfMembersList.NONE
                ProduceShareData = False
                Return CompanyCategory.LLP
            Case "Charity Incorporated"
                DTR5_In = Nothing
                TypeOfMembersList_In = AnnualReturnTypeOfMembersList.NONE
                ProduceShareData = False
                If bExemptSection60 Then
                    Return CompanyCategory.BYGUAREXUNDSEC60
                Else
                    Return CompanyCategory.BYGUAR
                End If
        End Select
    End Function

    ''' <summary>
    ''' Maps stored country codes to the UK address enum. Codes arrive with hyphens, for example
    ''' GB-ENG becomes GBENG; any unknown code becomes UNDEF rather than failing.
    ''' </summary>
    Private Function Get_UKAddressTypeCountry(ByVal CountryIn As String) As CompanySecretary_APP.CHFilerClasses.UKAddressTypeCountry
        Select Case CountryIn
            Case "GB-ENG" : Return UKAddressTypeCountry.GBENG
            Case "GB-NIR" : Return UKAddressTypeCountry.GBNIR
            Case "GBR" : Return UKAddressTypeCountry.GBR
            Case "GB-SCT" : Return UKAddressTypeCountry.GBSCT
            Case "GB-WLS" : Return UKAddressTypeCountry.GBWLS
            Case "UNDEF" : Return UKAddressTypeCountry.UNDEF
            Case Else : Return UKAddressTypeCountry.UNDEF
        End Select
    End Function

    ''' <summary>
    ''' Builds the filing list of registers and, at the same time, the single report row of
    ''' indicators. Each flag set on the company adds one entry, in the fixed order of the tests
    ''' below.
    ''' </summary>
    Private Function Get_AnnualReturnSailRegisterList(ByVal AR_CoDetails_In As ClientManager_BLL.AR_CompanyDetails) As CompanySecretary_APP.CHFilerClasses.AnnualReturnSailRegisterList()
        ' Fourteen slots, one for each flag tested below, filled from index 0. When fewer flags
        ' are set, the unused slots at the end stay Nothing.
        Dim SailRegisterList(13) As AnnualReturnSailRegisterList

        ' The row is built in full and added once at the end, so the table ends with one row for
        ' the client.
        tbl_Sailrs.Clear()
        Dim row As ds_Crystal.AR_SailRecordRow = tbl_Sailrs.NewRow
        With row
            .Refno = General_SelectedClient.RefNo
        End With
        Dim i As Integer = 0

        If AR_CoDetails_In.SAILRECORD_CHARGEEWNI Then
            SailRegisterList(i) = New AnnualReturnSailRegisterList
            SailRegisterList(i).RecordType = RecordType.CHARGEEWNI
            row.InstrOfCharges_EWI_Ind = True
            i += 1
        End If
        If AR_CoDetails_In.SAILRECORD_CHARGESC Then
            SailRegisterList(i) = New AnnualReturnSailRegisterList
            SailRegisterList(i).RecordType = RecordType.CHARGESC
            row.InstrOfCharges_SCO_Ind = True
            i += 1
        End If
        If AR_CoDetails_In.SAILRECORD_DEB Then
            SailRegisterList(i) = New AnnualReturnSailRegisterList
            SailRegisterList(i).RecordType = RecordType.DEB
            row.RegisterOfDebHolders_Ind = True
            i += 1
        End If
        If AR_CoDetails_In.SAILRECORD_DIR Then
            SailRegisterList(i) = New AnnualReturnSailRegisterList
            SailRegisterList(i).RecordType = RecordType.DIR
            row.RegisterOfDirectors_Ind = True
            i += 1
        End If
        If AR_CoDetails_In.SAILRECORD_DIRCONTRACT Then
            SailRegisterList(i) = New AnnualReturnSailRegisterList
            SailRegisterList(i).RecordType = RecordType.DIRCONTRACT
            row.DirectorsServiceContracts_Ind = True
            i += 1
        End If
        If AR_CoDetails_In.SAILRECORD_DIRINDEM Then
            SailRegisterList(i) = New AnnualReturnSailRegisterList
            SailRegisterList(i).RecordType = RecordType.DIRINDEM
            row.DirectorsIndemnities_Ind = True
            i += 1
        End If
        If AR_CoDetails_In.SAILRECORD_INTEREST Then
            SailRegisterList(i) = New AnnualReturnSailRegisterList
            SailRegisterList(i).RecordType = RecordType.INTEREST
            row.RegisterOfInterests_Ind = True
            i += 1
        End If
        If AR_CoDetails_In.SAILRECORD_INVEST Then
            SailRegisterList(i) = New AnnualReturnSailRegisterList
            SailRegisterList(i).RecordType = RecordType.INVEST
            row.ReportToMembers_Ind = True
            i += 1
        End If
        'not finding a field for this:-
        If AR_CoDetails_In.SAILRECORD_LLPMEMBERS Then
            SailRegisterList(i) = New AnnualReturnSailRegisterList
            SailRegisterList(i).RecordType = RecordType.LLPMEMBERS
            i += 1
        End If
        If AR_CoDetails_In.SAILRECORD_MEMBER Then
            ' For an LLP the members register is filed as the LLP members record type, while the
            ' report still ticks the members register indicator.
            If Is_LLP Then
                SailRegisterList(i) = New AnnualReturnSailRegisterList
                SailRegisterList(i).RecordType = RecordType.LLPMEMBERS
            Else
                SailRegisterList(i) = New AnnualReturnSailRegisterList
                SailRegisterList(i).RecordType = RecordType.MEMBER
            End If
            row.RegisterOfMembers_Ind = True
            i += 1
        End If
        If AR_CoDetails_In.SAILRECORD_OWNSHRCAP Then
            SailRegisterList(i) = New AnnualReturnSailRegisterList
            SailRegisterList(i).RecordType = RecordType.OWNSHRCAP
            row.OwnSharesPrivateCapital_Ind = True
            i += 1
        End If
        If AR_CoDetails_In.SAILRECORD_OWNSHRPURCH Then
            SailRegisterList(i) = New AnnualReturnSailRegisterList
            SailRegisterList(i).RecordType = RecordType.OWNSHRPURCH
            row.OwnSharesPurchase_Ind = True
            i += 1
        End If
        If AR_CoDetails_In.SAILRECORD_RESMEET Then
            SailRegisterList(i) = New AnnualReturnSailRegisterList
            SailRegisterList(i).RecordType = RecordType.RESMEET
            row.RecordsOfResolutions_Ind = True
            i += 1
        End If
        If AR_CoDetails_In.SAILRECORD_SEC Then
            SailRegisterList(i) = New AnnualReturnSailRegisterList
            SailRegisterList(i).RecordType = RecordType.SEC
            row.RegisterOfSecretaries_Ind = True
            i += 1
        End If

        tbl_Sailrs.Rows.Add(row)
        tbl_Sailrs.AcceptChanges()

        Return SailRegisterList
    End Function

    ''' <summary>
    ''' Converts each current officer into a filing entry and a report row in the table for its
    ''' kind. It returns Nothing for an empty list, before the tables are cleared. Officer types
    ''' other than the six handled leave their filing slot empty and add no row.
    ''' </summary>
    Private Function Get_OfficerList(ByVal ls_Officers_In As List(Of ClientManager_BLL.AR_Officer)) As CompanySecretary_APP.CHFilerClasses.AnnualReturnOfficer()
        If ls_Officers_In.Count < 1 Then Return Nothing
        Dim ARO(ls_Officers_In.Count) As AnnualReturnOfficer

        ' Each table is cleared and its own Id counter restarts, so report Ids run 1, 2, 3 within
        ' each officer kind.
        tbl_Secs.Clear()
        Dim this_iSecs As Integer = 0
        tbl_Dirs.Clear()
        Dim this_iDirs As Integer = 0
        tbl_CSecs.Clear()
        Dim this_iCSecs As Integer = 0
        tbl_CDirs.Clear()
        Dim this_iCDirs As Integer = 0
        tbl_Membs.Clear()
        Dim this_iMembs As Integer = 0
        tbl_CMembs.Clear()
        Dim this_iCMembs As Integer = 0

        ' Advances once per officer whatever its type, so filing entries keep the order of the
        ' sorted input list.
        Dim ArrayOfficerID As Integer = 0

        ' Looks up country of residence by officer reference number, for directors and LLP
        ' members.
        Dim ForeignCountries As New General_ChangesFactory

        For Each Officer_In As ClientManager_BLL.AR_Officer In ls_Officers_In
            With Officer_In
                Select Case Officer_In.OfficerType
                    Case "Director"
                        Dim DIRRT As New DirectorReturnTypeAR
                        Dim ServAddr As New ServiceAddressType
                        Dim ComAdd As New CompanyAddressType
                        Dim PersonType As New DirectorPersonType
                        ' A service address equal to the registered office is filed as the
                        ' same-as-registered-office flag instead of an address. ComAdd then keeps
                        ' its fresh empty object, so the check below still attaches the service
                        ' address.
                        If Officer_In.OfficerAddressType = "REG" Then
                            ServAddr.Item = ServiceAddressTypeSameAsRegisteredOffice.true
                        Else
                            ComAdd = Get_AddressData(Officer_In, "OFFICER")
                            ServAddr.Item = ComAdd
                        End If
                        ' ComAdd is Nothing only when Get_AddressData found no address fields. The
                        ' director is then filed without a service address.
                        If ComAdd IsNot Nothing Then
                            PersonType.ServiceAddress = ServAddr
                        End If
                        ' A date of birth that is not a valid date is filed and printed as
                        ' Nothing.
                        If IsDate(Officer_In.OfficerDOB) Then
                            PersonType.DOB = Officer_In.OfficerDOB
                        Else
                            PersonType.DOB = Nothing
                        End If
                        PersonType.Forename = Officer_In.OfficerForename
                        PersonType.Nationality = Officer_In.OfficerNationality
                        PersonType.Occupation = Officer_In.OfficerOccupation
                        PersonType.Surname = Officer_In.OfficerName
                        PersonType.Title = Officer_In.OfficerTitle
                        DIRRT.Item = PersonType
                        ARO(ArrayOfficerID) = New AnnualReturnOfficer
                        ARO(ArrayOfficerID).Item = DIRRT

                        Dim row As ds_Crystal.AR_DirectorsRow = tbl_Dirs.NewRow
                        With row
                            this_iDirs += 1
                            .Id = this_iDirs
                            .Refno = General_SelectedClient.RefNo
                            .Title = Officer_In.OfficerTitle
                            .Forenames = Officer_In.OfficerForename
                            .Surname = Officer_In.OfficerName
                            ' Former names are joined with single spaces, so empty parts leave
                            ' extra spaces in the printed text.
                            .FormerNames = Officer_In.OfficerFormerNames_Title & " " & Officer_In.OfficerFormerNames_Forename & " " & Officer_In.OfficerFormerNames_Surname
                            .CountryOfRes = ForeignCountries.getCountryResData(Officer_In.OfficerRefNo)

                            If IsDate(Officer_In.OfficerDOB) Then
                                .DOB = Officer_In.OfficerDOB
                            Else
                                .DOB = Nothing
                            End If

                            .Nationality = Officer_In.OfficerNationality
                            .Occupation = Officer_In.OfficerOccupation

                            ' The report prints the registered office text in place of an address
                            ' and blanks the other address columns.
                            If Officer_In.OfficerAddressType = "REG" Then
                                .Premise = CompanySecretary_APP.General.CustomerGlobal.RegOfficeText
                                .Street = ""
                                .PostTown = ""
                                .County = ""
                                .PostCode = ""
                                .Country = ""
                            Else
                                ' With no address fields the address columns are left unset rather
                                ' than blanked.
                                If ComAdd IsNot Nothing Then
                                    .Premise = ComAdd.Premise
                                    .Street = ComAdd.Street
                                    .PostTown = ComAdd.PostTown
                                    .County = ComAdd.County
                                    .PostCode = ComAdd.Postcode
                                    .Country = General.Helpers.get_CountryText(Officer_In.OfficerCountry)
                                End If
                            End If
                        End With
                        tbl_Dirs.Rows.Add(row)

                    Case "Secretary"
                        Dim SecRT As New SecretaryReturnType
                        Dim ServAddr As New ServiceAddressType
                        Dim ComAdd As New CompanyAddressType

                        If Officer_In.OfficerAddressType = "REG" Then
                            ServAddr.Item = ServiceAddressTypeSameAsRegisteredOffice.true
                        Else
                            ComAdd = Get_AddressData(Officer_In, "OFFICER")
                            If ComAdd IsNot Nothing Then
                                ServAddr.Item = ComAdd
                            End If
                        End If

                        ' One previous-name entry is always filed, built from the former forename
                        ' and surname even when both are empty.
                        Dim SecRTP As New SecretaryReturnTypePerson
                        Dim PNT As New PreviousNameType
                        PNT.Forename = Officer_In.OfficerFormerNames_Forename
                        PNT.Surname = Officer_In.OfficerFormerNames_Surname
                        SecRTP.PreviousNames = New PreviousNameType() {PNT}
                        SecRTP.Surname = Officer_In.OfficerName
                        SecRTP.Forename = Officer_In.OfficerForename
                        SecRTP.Title = Officer_In.OfficerTitle
                        SecRTP.ServiceAddress = ServAddr
                        SecRT.Item = SecRTP
                        ARO(ArrayOfficerID) = New AnnualReturnOfficer
                        ARO(ArrayOfficerID).Item = SecRT

                        Dim row As ds_Crystal.AR_SecretarysRow = tbl_Secs.NewRow
                        With row
                            this_iSecs += 1
                            .Id = this_iSecs
                            .Refno = General_SelectedClient.RefNo
                            .Title = Officer_In.OfficerTitle
                            .Forenames = Officer_In.OfficerForename
                            .Surname = Officer_In.OfficerName
                            .FormerNames = Officer_In.OfficerFormerNames_Title & " " & Officer_In.OfficerFormerNames_Forename & " " & Officer_In.OfficerFormerNames_Surname

                            If Officer_In.OfficerAddressType = "REG" Then
                                .Premise = CompanySecretary_APP.General.CustomerGlobal.RegOfficeText
                                .Street = ""
                                .PostTown = ""
                                .County = ""
                                .PostCode = ""
                                .Country = ""
                            Else
                                If ComAdd IsNot Nothing Then
                                    .Premise = ComAdd.Premise
                                    .Street = ComAdd.Street
                                    .PostTown = ComAdd.PostTown
                                    .County = ComAdd.County
                                    .PostCode = ComAdd.Postcode
                                    .Country = General.Helpers.get_CountryText(Officer_In.OfficerCountry)
                                End If
                            End If

                        End With
                        tbl_Secs.Rows.Add(row)

                    Case "LLP Member"
                        Dim MRT As New MemberReturnType
                        Dim ServAddr As New ServiceAddressType
                        Dim ComAdd As New CompanyAddressType

                        If Officer_In.OfficerAddressType = "REG" Then
                            ServAddr.Item = ServiceAddressTypeSameAsRegisteredOffice.true
                        Else
                            ComAdd = Get_AddressData(Officer_In, "OFFICER")
                            If ComAdd IsNot Nothing Then
                                ServAddr.Item = ComAdd
                            End If
                        End If

                        Dim MRTP As New MemberReturnTypePerson
                        MRTP.CountryOfResidence = ForeignCountries.getCountryResData(Officer_In.OfficerRefNo)
                        MRTP.Forename = Officer_In.OfficerForename
                        MRTP.Surname = Officer_In.OfficerName
                        MRTP.Title = Officer_In.OfficerTitle
                        If IsDate(Officer_In.OfficerDOB) Then
                            MRTP.DOB = Officer_In.OfficerDOB
                        Else
                            MRTP.DOB = Nothing
                        End If

                        ' Only the exact text TRUE or FALSE sets the designated flag in the filing
                        ' entry. Any other value leaves it at its default, while the report row
                        ' below treats anything but TRUE as False.
                        Select Case Officer_In.OfficerDesignatedInd
                            Case "TRUE"
                                MRT.DesignatedInd = MemberReturnTypeDesignatedInd.true
                            Case "FALSE"
                                MRT.DesignatedInd = MemberReturnTypeDesignatedInd.false
                        End Select

                        MRTP.ServiceAddress = ServAddr
                        MRT.Item = MRTP
                        ARO(ArrayOfficerID) = New AnnualReturnOfficer
                        ARO(ArrayOfficerID).Item = MRT

                        Dim row As ds_Crystal.AR_SecretarysRow = tbl_Membs.NewRow
                        With row
                            this_iMembs += 1
                            .Id = this_iMembs
                            .Refno = General_SelectedClient.RefNo
                            .Title = Officer_In.OfficerTitle
                            .Forenames = Officer_In.OfficerForename
                            .Surname = Officer_In.OfficerName
                            .FormerNames = Officer_In.OfficerFormerNames_Title & " " & Officer_In.OfficerFormerNames_Forename & " " & Officer_In.OfficerFormerNames_Surname

                            If IsDate(Officer_In.OfficerDOB) Then
                                .DOB = Officer_In.OfficerDOB
                            Else
                                .DOB = Nothing
                            End If

                            .CountryofRes = ForeignCountries.getCountryResData(Officer_In.OfficerRefNo)

                            If Officer_In.OfficerAddressType = "REG" Then
                                .Premise = CompanySecretary_APP.General.CustomerGlobal.RegOfficeText
                                .Street = ""
                                .PostTown = ""
                                .County = ""
                                .PostCode = ""
                                .Country = ""
                            Else
                                If ComAdd IsNot Nothing Then
                                    .Premise = ComAdd.Premise
                                    .Street = ComAdd.Street
                                    .PostTown = ComAdd.PostTown
                                    .County = ComAdd.County
                                    .PostCode = ComAdd.Postcode
                                    .Country = General.Helpers.get_CountryText(Officer_In.OfficerCountry)
                                End If
                            End If
                            If Officer_In.OfficerDesignatedInd = "TRUE" Then .DesigMember = True Else .DesigMember = False
                        End With
                        tbl_Membs.Rows.Add(row)

                    ' The three corporate cases share one pattern: identification filed as EEA or
                    ' non-EEA from the TRUE or FALSE text, address from Get_AddressData, and a
                    ' report row that blanks the unused set of registration columns.
                    Case "Corporate Director"
                        Dim DIRRT As New DirectorReturnTypeAR
                        Dim ComAdd As CompanyAddressType

                        Dim CompanyID As New CompanyIdentification
                        Dim EEA As New CompanyIdentificationEEA
                        Dim NONEEA As New CompanyIdentificationNonEEA
                        ' Any value other than TRUE or FALSE leaves the identification without an
                        ' item and the registration columns of the report row unset.
                        Select Case Officer_In.OfficerIsEEA
                            Case "TRUE"
                                EEA.PlaceRegistered = Officer_In.OfficerPlaceOfReg
                                EEA.RegistrationNumber = Officer_In.OfficerRegNo
                                CompanyID.Item = EEA
                            Case "FALSE"
                                NONEEA.PlaceRegistered = Officer_In.OfficerPlaceOfReg
                                NONEEA.RegistrationNumber = Officer_In.OfficerRegNo
                                NONEEA.LawGoverned = Officer_In.OfficerGovLaw
                                NONEEA.LegalForm = Officer_In.OfficerLegalForm
                                CompanyID.Item = NONEEA
                        End Select

                        Dim CorpOffType As New CorporateOfficerType
                        ComAdd = Get_AddressData(Officer_In, "OFFICER")
                        If ComAdd IsNot Nothing Then
                            CorpOffType.Address = ComAdd
                        End If
                        CorpOffType.CompanyIdentification = CompanyID
                        CorpOffType.CorporateName = Officer_In.OfficerCorporateName

                        DIRRT.Item = CorpOffType
                        ARO(ArrayOfficerID) = New AnnualReturnOfficer
                        ARO(ArrayOfficerID).Item = DIRRT

                        Dim row As ds_Crystal.AR_CorporateDirectorsRow = tbl_CDirs.NewRow
                        With row
                            this_iCDirs += 1

                            .Id = this_iCDirs
                            .Refno = General_SelectedClient.RefNo
                            .CompanyName = Officer_In.OfficerCorporateName

                            Select Case Officer_In.OfficerIsEEA
                                Case "TRUE"
                                    .EEA_WhereReg = Officer_In.OfficerPlaceOfReg
                                    .EEA_RegNo = Officer_In.OfficerRegNo
                                    .NONEEA_WhereReg = ""
                                    .NONEEA_RegNo = ""
                                    .NONEEA_GovLaw = ""
                                    .NONEEA_LegalForm = ""
                                Case "FALSE"
                                    .NONEEA_WhereReg = Officer_In.OfficerPlaceOfReg
                                    .NONEEA_RegNo = Officer_In.OfficerRegNo
                                    .NONEEA_GovLaw = Officer_In.OfficerGovLaw
                                    .NONEEA_LegalForm = Officer_In.OfficerLegalForm
                                    .EEA_WhereReg = ""
                                    .EEA_RegNo = ""
                            End Select

                            .Premise = Officer_In.OfficerPremise
                            ' Address columns are printed only when the stored premise is not the
                            ' registered office text; otherwise the premise column alone carries
                            ' that text.
                            If .Premise <> CompanySecretary_APP.General.CustomerGlobal.RegOfficeText Then
                                If ComAdd IsNot Nothing Then
                                    .Street = ComAdd.Street
                                    .PostTown = ComAdd.PostTown
                                    .County = ComAdd.County
                                    .PostCode = ComAdd.Postcode
                                    .Country = General.Helpers.get_CountryText(Officer_In.OfficerCountry)
                                End If
                            End If
                        End With
                        tbl_CDirs.Rows.Add(row)

                    Case "Corporate Secretary"
                        Dim SecRT As New SecretaryReturnType
                        Dim ComAdd As CompanyAddressType

                        Dim CompanyID As New CompanyIdentification
                        Dim EEA As New CompanyIdentificationEEA
                        Dim NONEEA As New CompanyIdentificationNonEEA
                        Select Case Officer_In.OfficerIsEEA
                            Case "TRUE"
                                EEA.PlaceRegistered = Officer_In.OfficerPlaceOfReg
                                EEA.RegistrationNumber = Officer_In.OfficerRegNo
                                CompanyID.Item = EEA
                            Case "FALSE"
                                NONEEA.PlaceRegistered = Officer_In.OfficerPlaceOfReg
                                NONEEA.RegistrationNumber = Officer_In.OfficerRegNo
                                NONEEA.LawGoverned = Officer_In.OfficerGovLaw
                                NONEEA.LegalForm = Officer_In.OfficerLegalForm
                                CompanyID.Item = NONEEA
                        End Select

                        Dim CorpOffType As New CorporateOfficerType
                        ComAdd = Get_AddressData(Officer_In, "OFFICER")
                        If ComAdd IsNot Nothing Then
                            CorpOffType.Address = ComAdd
                        End If
                        CorpOffType.CompanyIdentification = CompanyID
                        CorpOffType.CorporateName = Officer_In.OfficerCorporateName

                        SecRT.Item = CorpOffType

                        ARO(ArrayOfficerID) = New AnnualReturnOfficer
                        ARO(ArrayOfficerID).Item = SecRT

                        Dim row As ds_Crystal.AR_CorporateSecretarysRow = tbl_CSecs.NewRow
                        With row
                            this_iCSecs += 1

                            .Id = this_iCSecs
                            .Refno = General_SelectedClient.RefNo
                            .CompanyName = Officer_In.OfficerCorporateName

                            Select Case Officer_In.OfficerIsEEA
                                Case "TRUE"
                                    .EEA_WhereReg = Officer_In.OfficerPlaceOfReg
                                    .EEA_RegNo = Officer_In.OfficerRegNo
                                    .NONEEA_WhereReg = ""
                                    .NONEEA_Regno = ""
                                    .NONEEA_GovLaw = ""
                                    .NONEEA_LegalForm = ""
                                Case "FALSE"
                                    .NONEEA_WhereReg = Officer_In.OfficerPlaceOfReg
                                    .NONEEA_Regno = Officer_In.OfficerRegNo
                                    .NONEEA_GovLaw = Officer_In.OfficerGovLaw
                                    .NONEEA_LegalForm = Officer_In.OfficerLegalForm
                                    .EEA_WhereReg = ""
                                    .EEA_RegNo = ""
                            End Select

                            .Premise = Officer_In.OfficerPremise
                            If .Premise <> CompanySecretary_APP.General.CustomerGlobal.RegOfficeText Then
                                If ComAdd IsNot Nothing Then
                                    .Street = ComAdd.Street
                                    .PostTown = ComAdd.PostTown
                                    .County = ComAdd.County
                                    .PostCode = ComAdd.Postcode
                                    .Country = General.Helpers.get_CountryText(Officer_In.OfficerCountry)
                                End If
                            End If
                        End With
                        tbl_CSecs.Rows.Add(row)

                    Case "Corporate LLP Member"
                        Dim MRT As New MemberReturnType
                        Dim ComAdd As CompanyAddressType

                        Dim CompanyID As New CompanyIdentification
                        Dim EEA As New CompanyIdentificationEEA
                        Dim NONEEA As New CompanyIdentificationNonEEA
                        Select Case Officer_In.OfficerIsEEA
                            Case "TRUE"
                                EEA.PlaceRegistered = Officer_In.OfficerPlaceOfReg
                                EEA.RegistrationNumber = Officer_In.OfficerRegNo
                                CompanyID.Item = EEA
                            Case "FALSE"
                                NONEEA.PlaceRegistered = Officer_In.OfficerPlaceOfReg
                                NONEEA.RegistrationNumber = Officer_In.OfficerRegNo
                                NONEEA.LawGoverned = Officer_In.OfficerGovLaw
                                NONEEA.LegalForm = Officer_In.OfficerLegalForm
                                CompanyID.Item = NONEEA
                        End Select

                        Dim CorpOffType As New CorporateOfficerType
                        ComAdd = Get_AddressData(Officer_In, "OFFICER")
                        If ComAdd IsNot Nothing Then
                            CorpOffType.Address = ComAdd
                        End If
                        CorpOffType.CompanyIdentification = CompanyID
                        CorpOffType.CorporateName = Officer_In.OfficerCorporateName

                        MRT.Item = CorpOffType

                        ARO(ArrayOfficerID) = New AnnualReturnOfficer
                        ARO(ArrayOfficerID).Item = MRT

                        Dim row As ds_Crystal.AR_CorporateSecretarysRow = tbl_CMembs.NewRow
                        With row
                            this_iCMembs += 1

                            .Id = this_iCMembs
                            .Refno = General_SelectedClient.RefNo
                            .CompanyName = Officer_In.OfficerCorporateName

                            Select Case Officer_In.OfficerIsEEA
                                Case "TRUE"
                                    .EEA_WhereReg = Officer_In.OfficerPlaceOfReg
                                    .EEA_RegNo = Officer_In.OfficerRegNo
                                    .NONEEA_WhereReg = ""
                                    .NONEEA_Regno = ""
                                    .NONEEA_GovLaw = ""
                                    .NONEEA_LegalForm = ""
                                Case "FALSE"
                                    .NONEEA_WhereReg = Officer_In.OfficerPlaceOfReg
                                    .NONEEA_Regno = Officer_In.OfficerRegNo
                                    .NONEEA_GovLaw = Officer_In.OfficerGovLaw
                                    .NONEEA_LegalForm = Officer_In.OfficerLegalForm
                                    .EEA_WhereReg = ""
                                    .EEA_RegNo = ""
                            End Select

                            .Premise = Officer_In.OfficerPremise
                            If .Premise <> CompanySecretary_APP.General.CustomerGlobal.RegOfficeText Then
                                If ComAdd IsNot Nothing Then
                                    .Street = ComAdd.Street
                                    .PostTown = ComAdd.PostTown
                                    .County = ComAdd.County
                                    .PostCode = ComAdd.Postcode
                                    .Country = General.Helpers.get_CountryText(Officer_In.OfficerCountry)
                                End If
                            End If
                            If Officer_In.OfficerDesignatedInd = "TRUE" Then .DesigMember = True Else .DesigMember = False
                        End With
                        tbl_CMembs.Rows.Add(row)
                End Select
                ' Incremented inside the For Each, after the Select, so every officer uses exactly
                ' one index.
                ArrayOfficerID += 1
            End With
        Next
        ' Committing the rows makes them unchanged rows before AR01 merges them into the dataset.
        tbl_Secs.AcceptChanges()
        tbl_Dirs.AcceptChanges()
        tbl_CSecs.AcceptChanges()
        tbl_CDirs.AcceptChanges()
        tbl_Membs.AcceptChanges()
        tbl_CMembs.AcceptChanges()

        Return ARO
    End Function

    ''' <summary>
    ''' FindAll predicate for outgoing transfers. It matches entries with the key refno, class and
    ''' officer number, Method 1, and a negative quantity. Refno_Key, ShareClass_Key and
    ''' m_Shares_Key must be set first.
    ''' </summary>
    Private Function FindTransfers(ByVal ShareHolder_In As ClientManager_BLL.AR_Shareholder) As Boolean
        With ShareHolder_In
            If .ShareholderRefno = Refno_Key AndAlso .Method = 1 AndAlso .TransactionQty < 0 AndAlso .ShareClass = ShareClass_Key AndAlso .Officer_No = m_Shares_Key Then
                Return True
            Else
                Return False
            End If
        End With
    End Function

    ''' <summary>
    ''' FindAll predicate matching on refno, class and currency through Refno_Key, Class_Key and
    ''' Currency_Key. Those keys must hold the wanted values before the search.
    ''' </summary>
    Private Function FindShareMovements(ByVal ShareHolder_In As ClientManager_BLL.AR_Shareholder) As Boolean
        With ShareHolder_In
            If .ShareholderRefno = Refno_Key AndAlso .ShareClass = Class_Key AndAlso .Currency = Currency_Key Then
                Return True
            Else
                Return False
            End If
        End With
    End Function

    ''' <summary>
    ''' Sets the three search keys, then collects every outgoing transfer for this holder, class and
    ''' officer number. It returns Nothing when there are none. Each filing transfer gets the
    ''' transfer date and the quantity as a positive number.
    ''' </summary>
    Private Function Get_ListOfTransfers(ByVal ls_Shareholder_In As List(Of ClientManager_BLL.AR_Shareholder), ByVal Refno_In As Integer, ByVal ShareClass_In As String, ByVal ShareKey_IN As Long) As CompanySecretary_APP.CHFilerClasses.AnnualReturnShareholdingsTransfers()
        Refno_Key = Refno_In
        ShareClass_Key = ShareClass_In
        m_Shares_Key = ShareKey_IN
        ' The key assignments above must precede this call, because FindTransfers reads them for
        ' every element.
        Dim transfers As List(Of ClientManager_BLL.AR_Shareholder) = ls_Shareholder_In.FindAll(AddressOf FindTransfers)

        If transfers.Count <> 0 Then
            Dim tf(transfers.Count) As AnnualReturnShareholdingsTransfers
            Dim this_Transfer As Integer = 0
            Try
                For Each Transfer In transfers
                    ' Example: an entry with TransactionQty -250 is filed as 250 shares
                    ' transferred on its TransferDate.
                    tf(this_Transfer) = New AnnualReturnShareholdingsTransfers With {.DateOfTransfer = transfers(this_Transfer).TransferDate,
                                        .NumberSharesTransferred = Math.Abs(transfers(this_Transfer).TransactionQty)}
                    this_Transfer += 1
                Next
            Catch ex As Exception

            End Try
            Return tf
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Appends the joint holders of a member to arrShareHolder, keeping the primary holder at index
    ''' 0. A member with no joint rows gets back the array unchanged, so a length of 1 tells the
    ''' caller there are no joint names.
    ''' </summary>
    Private Function Get_Joint_Name(ByVal iCompanyNo As Long, ByVal iMemberNo As Integer, ByRef arrShareHolder() As AnnualReturnShareholdingsShareholders) As AnnualReturnShareholdingsShareholders()
        Dim dtb_ShareHolders As DataTable
        Dim bll_ClientStoreBL As New ClientManager_BLL.ClientStoreBLL
        Dim iCurrentIndex As Integer = 0
        Try

            dtb_ShareHolders = bll_ClientStoreBL.Get_Joint_ShareHolderNames(iCompanyNo, iMemberNo)

            If dtb_ShareHolders.Rows.Count <> 0 Then
                ' Example: two joint rows give an upper bound of 2, so three entries: index 0 is
                ' the existing primary holder, and the joint names go to 1 and 2 because the index
                ' is raised before each write.
                ReDim Preserve arrShareHolder(dtb_ShareHolders.Rows.Count)
                For Each row As DataRow In dtb_ShareHolders.Rows
                    Dim sSurName As String()
                    Dim ItemsChoiceType1 As CompanySecretary_APP.CHFilerClasses.ItemsChoiceType1()
                    iCurrentIndex += 1
                    ' Corporate joint holders are filed as one amalgamated name. Individuals are
                    ' filed as surname then forename, with DBNull read as an empty string.
                    If row.Item("Corporate") = True Then
                        ReDim sSurName(0)
                        ReDim ItemsChoiceType1(1)
                        sSurName(0) = row.Item("Surname")
                        ItemsChoiceType1(0) = CompanySecretary_APP.CHFilerClasses.ItemsChoiceType1.AmalgamatedName
                    Else
                        ReDim sSurName(1)
                        ReDim ItemsChoiceType1(1)
                        sSurName(0) = IIf(IsDBNull(row.Item("Surname")), "", row.Item("Surname"))
                        sSurName(1) = IIf(IsDBNull(row.Item("Forename")), "", row.Item("Forename"))
                        ItemsChoiceType1(0) = CompanySecretary_APP.CHFilerClasses.ItemsChoiceType1.Surname
                        ItemsChoiceType1(1) = CompanySecretary_APP.CHFilerClasses.ItemsChoiceType1.Forename
                    End If
                    arrShareHolder(iCurrentIndex) = New AnnualReturnShareholdingsShareholders
                    arrShareHolder(iCurrentIndex).Name = New AnnualReturnShareholdingsShareholdersName With {.Items = sSurName,
                                                                                                             .ItemsElementName = ItemsChoiceType1}

                Next
            End If

        Catch ex As Exception
            ' Errors go back to the caller; the Finally block only drops the local references.
            Throw ex
        Finally
            If dtb_ShareHolders IsNot Nothing Then
                dtb_ShareHolders = Nothing
            End If
            If bll_ClientStoreBL IsNot Nothing Then
                bll_ClientStoreBL = Nothing
            End If
        End Try
        Return arrShareHolder
    End Function

    ''' <summary>
    ''' Builds the filing shareholdings and the shareholder report rows from the list sorted by
    ''' surname. A single holder whose name, class and refno already appear is merged into the
    ''' earlier entry instead of added. It returns Nothing for an empty list.
    ''' </summary>
    Private Function Get_ShareHoldingsList(ByVal ls_Shareholder_In_Unsorted As List(Of ClientManager_BLL.AR_Shareholder)) As CompanySecretary_APP.CHFilerClasses.AnnualReturnShareholdings()
        If ls_Shareholder_In_Unsorted.Count < 1 Then Return Nothing
        ' Sorting by surname makes the report rows and the collapse targets follow name order. A
        ' repeated holder therefore collapses into the earlier entry for the same name and class.
        Dim ls_Shareholder_In As List(Of ClientManager_BLL.AR_Shareholder) = ls_Shareholder_In_Unsorted.OrderBy(Function(f) f.ShareholderName).ToList
        ShareHs_ID = 0 'for ds
        tbl_ShareHs.Clear() 'for ds
        Dim Shareholders(-1) As AnnualReturnShareholdingsShareholders ' ( -1) will have 0 in the arr
        Dim m_asr_ShareHoldings(ls_Shareholder_In.Count - 1) As AnnualReturnShareholdings
        Dim m_asr_shareholders(ls_Shareholder_In.Count - 1) As Long
        Dim m_asr_index As Integer = 0
        Dim IsCollapsed As Boolean = False
        Dim IsIdenticalHolder As Boolean = False
        Dim iCreditArrayCount As Integer = 0

        For Each Shareholder_In As ClientManager_BLL.AR_Shareholder In ls_Shareholder_In

            IsIdenticalHolder = False

            With Shareholder_In
                ' Index 0 is reset for every entry and receives this holder's name below, before
                ' Get_Joint_Name adds joint names after it.
                ReDim Shareholders(0)
                Shareholders(0) = New AnnualReturnShareholdingsShareholders 'need only empties

                Dim ShareHolding As New AnnualReturnShareholdings
                Dim Shareholder As New AnnualReturnShareholdingsShareholders

                Dim IsCorporate As String = .IsCorporate

                Dim shareholdername() As String
                Dim shareholdernameElementName() As ItemsChoiceType1
                ' Corporate holders carry one amalgamated name; individuals carry surname at index
                ' 0 and forename at index 1. The collapse and match code reads names in that
                ' layout.
                If IsCorporate = "TRUE" Then
                    ReDim shareholdername(0)
                    shareholdername(0) = .ShareholderName
                    ReDim shareholdernameElementName(1) ' full array
                    shareholdernameElementName(0) = CompanySecretary_APP.CHFilerClasses.ItemsChoiceType1.AmalgamatedName
                Else
                    ReDim shareholdername(1)
                    shareholdername(0) = .ShareholderName
                    shareholdername(1) = .ShareholderForename

                    ReDim shareholdernameElementName(1) ' full array
                    shareholdernameElementName(0) = CompanySecretary_APP.CHFilerClasses.ItemsChoiceType1.Surname
                    shareholdernameElementName(1) = CompanySecretary_APP.CHFilerClasses.ItemsChoiceType1.Forename

                End If

                Dim shareholderAddress As New CompanySecretary_APP.CHFilerClasses.AddressBaseType
                shareholderAddress = Get_AddressData(Shareholder_In, "SHAREHOLDER")
                If shareholderAddress IsNot Nothing Then
                    With Shareholder
                        .Address = shareholderAddress
                    End With
                End If

                Shareholders(0).Name = New AnnualReturnShareholdingsShareholdersName With {.Items = shareholdername,
                                                                                           .ItemsElementName = shareholdernameElementName}
                ShareHolding.ShareClass = .ShareClass

                Dim listTransfers(-1) As CompanySecretary_APP.CHFilerClasses.AnnualReturnShareholdingsTransfers
                ' The transfers are searched over the whole sorted list, so each entry of the same
                ' holder, class and officer number gets the same transfer list.
                listTransfers = Get_ListOfTransfers(ls_Shareholder_In, .ShareholderRefno, .ShareClass, Shareholder_In.Officer_No)

                ShareHolding.Transfers = listTransfers

                ShareHolding.NumberHeld = .NumberHeld

                ShareHolding.Shareholders = Get_Joint_Name(General_SelectedClient.RefNo, Shareholder_In.Officer_No, Shareholders)

                'if that shareholder does not already have a holding write it - otherwise add it in
                If ShareHolding.Shareholders.Count = 1 Then
                    ' Only holdings without joint names are collapsed. The collapse adds this
                    ' quantity into an earlier report row and filing entry with the same name,
                    ' class and refno. When it succeeds, this entry writes no row and takes no
                    ' array slot.
                    IsIdenticalHolder = CollapseShareholdingByNameAndClass(tbl_ShareHs, m_asr_ShareHoldings, m_asr_shareholders, ShareHolding, Shareholder_In.Method, Shareholder_In.TransactionQty, Shareholder_In.ShareholderRefno)
                    If IsIdenticalHolder = False Then
                        m_asr_ShareHoldings(iCreditArrayCount) = ShareHolding
                        m_asr_shareholders(iCreditArrayCount) = Shareholder_In.ShareholderRefno
                    Else
                        IsCollapsed = True
                    End If
                Else
                    IsIdenticalHolder = False
                    m_asr_ShareHoldings(iCreditArrayCount) = ShareHolding
                    m_asr_shareholders(iCreditArrayCount) = Shareholder_In.ShareholderRefno
                End If

                ' A joint holding writes one report row per name: the holder first, then each
                ' joint name.
                If IsIdenticalHolder = False Then

                    For i As Integer = 0 To ShareHolding.Shareholders.Count - 1
                        Dim Crystal_ShareHoldersRow As ds_Crystal.AR_ShareHoldersRow = tbl_ShareHs.NewRow
                        With Crystal_ShareHoldersRow

                            ShareHs_ID += 1
                            .Id = ShareHs_ID
                            .Refno = General_SelectedClient.RefNo
                            ' Only the first row of a holding carries the class; later rows carry
                            ' just a joint holder's name, with 0 shares or no transfer date.
                            .ShareClass = IIf(i < 1, Shareholder_In.ShareClass, "")
                            .Officer_No = Shareholder_In.ShareholderRefno

                            If i < 1 Then 'first line, write details regardless, second+ line only if we need to output a name
                                If Shareholder_In.Method = 0 Then ' share holding
                                    ' LTrim removes the leading space when the forename is empty,
                                    ' so the name matches what the collapse builds from the filing
                                    ' name. Holdings and transfers use different lead-in text for
                                    ' joint names.
                                    .ShareholdersName = LTrim(Shareholder_In.ShareholderForename & " " & Shareholder_In.ShareholderName) & IIf(ShareHolding.Shareholders.Count > 1, vbNewLine & "Jointly holds shares with: -", "")
                                Else
                                    .ShareholdersName = LTrim(Shareholder_In.ShareholderForename & " " & Shareholder_In.ShareholderName) & IIf(ShareHolding.Shareholders.Count > 1, vbNewLine & "That jointly held shares with: -", "")
                                End If

                            Else 'joint names
                                If ShareHolding.Shareholders(i).Name.ItemsElementName(0) = 0 Then 'Amalgamated name
                                    .ShareholdersName = ShareHolding.Shareholders(i).Name.Items(0)
                                Else
                                    ' Joint names are printed forename first, from index 1 then
                                    ' index 0.
                                    .ShareholdersName = ShareHolding.Shareholders(i).Name.Items(1) & " " & ShareHolding.Shareholders(i).Name.Items(0)
                                End If
                            End If

                            ' Example: Ids 1 to 12 give page 1 and Id 13 gives Ceiling(13 / 12) =
                            ' 2.
                            .Pageno = Math.Ceiling(ShareHs_ID / 12) ' 12 to a page
                            If Shareholder_In.Method = 0 Then
                                .SharesHeld = IIf(i < 1, Shareholder_In.NumberHeld, 0)
                                tbl_ShareHs.Rows.Add(Crystal_ShareHoldersRow)
                            Else
                                ' Entries with another Method write report rows only for negative
                                ' quantities, the outgoing side. They still take a filing slot.
                                If Shareholder_In.TransactionQty < 0 Then
                                    If i < 1 Then
                                        .DateTfered = Shareholder_In.TransferDate
                                        .SharesTfered = Math.Abs(Shareholder_In.TransactionQty)
                                    Else
                                        .SetDateTferedNull()
                                        .SharesTfered = 0
                                    End If
                                    tbl_ShareHs.Rows.Add(Crystal_ShareHoldersRow)
                                End If
                            End If
                        End With

                    Next
                End If
            End With
            ' The slot counter moves only when this entry kept its own place, so collapsed entries
            ' leave no gap in the filing array.
            If IsIdenticalHolder = False Then
                iCreditArrayCount += 1
            End If
        Next
        ' The array was sized for every input entry and is cut only after a collapse. Example:
        ' three entries where the second collapses into the first give a count of 2, so the array
        ' is trimmed to indexes 0 and 1.
        If iCreditArrayCount > 0 Then
            If IsCollapsed = True Then
                ReDim Preserve m_asr_ShareHoldings(iCreditArrayCount - 1)
            End If
        End If

        tbl_ShareHs.AcceptChanges()

        Return m_asr_ShareHoldings
    End Function

    ''' <summary>
    ''' Looks for an earlier report row and filing entry to absorb this single-holder entry. It
    ''' matches on printed name, class and refno, then adds the quantity to both. It returns True
    ''' only when a report row matched; errors in either pass are shown in a message box rather than
    ''' thrown.
    ''' </summary>
    Private Function CollapseShareholdingByNameAndClass(ByVal ptbl_ShareHs As ds_Crystal.AR_ShareHoldersDataTable, _
                                                        ByVal pSharesHoldings() As AnnualReturnShareholdings, _
                                                        ByVal pShareHoldingIDs() As Long, _
                                                        ByVal pThisHolding As AnnualReturnShareholdings, _
                                                        ByVal pMethod As Long, _
                                                        ByVal pTansQty As Long, _
                                                        ByVal pOfficerNo As Long) As Boolean
        'Return false if collapse does not happen because we have found no match
        CollapseShareholdingByNameAndClass = False
        Dim mi_XferInc As Long = 0
        Dim mi_SharesInc As Long = 0
        Dim ms_HoldingToCheckMatch As String
        Dim ms_HoldingMatchTargetHolding As String

        ' With no report rows yet there is nothing to match, so the first entry always returns
        ' False.
        If ptbl_ShareHs.Rows.Count > 0 Then
            Try
                For Each row As ds_Crystal.AR_ShareHoldersRow In ptbl_ShareHs
                    ' The name is built as forename then surname, trimmed, the same text the row
                    ' writer printed for a holder without joint names.
                    If pThisHolding.Shareholders(0).Name.Items.Length = 1 Then
                        ms_HoldingToCheckMatch = pThisHolding.Shareholders(0).Name.Items(0).Trim
                    Else
                        ms_HoldingToCheckMatch = (pThisHolding.Shareholders(0).Name.Items(1).Trim & " " & pThisHolding.Shareholders(0).Name.Items(0).Trim).Trim
                    End If

                    ' Holdings add to SharesHeld and other methods add to SharesTfered, and the
                    ' target row must already hold a positive figure in that column. Example: a
                    ' row of 100 shares plus an incoming 50 for the same name, class and refno
                    ' becomes 150.
                    If pMethod = 0 Then
                        If row.ShareholdersName = ms_HoldingToCheckMatch Then
                            If row.ShareClass = pThisHolding.ShareClass Then
                                If row.IsSharesHeldNull = False Then
                                    If row.SharesHeld > 0 Then
                                        If row.Officer_No = pOfficerNo Then
                                            row.SharesHeld = row.SharesHeld + pThisHolding.NumberHeld
                                            CollapseShareholdingByNameAndClass = True
                                            Exit For
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    Else
                        If row.ShareholdersName = ms_HoldingToCheckMatch Then
                            If row.ShareClass = pThisHolding.ShareClass Then
                                If row.IsSharesTferedNull = False Then
                                    If row.SharesTfered > 0 Then
                                        If row.Officer_No = pOfficerNo Then
                                            row.SharesTfered = row.SharesTfered + Math.Abs(pTansQty)
                                            CollapseShareholdingByNameAndClass = True
                                            Exit For
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                Next
            Catch ex As Exception
                MsgBox("CollapseShareHoldingByNameAndClass Holding: -" & vbCrLf & ex.Message)
            End Try

            ' The second pass updates the filing array. Arrays are reference objects, so changing
            ' an element through pSharesHoldings changes the caller's array, with pShareHoldingIDs
            ' as the parallel list of refnos.
            Try
                If CollapseShareholdingByNameAndClass Then 'means we found the corresponding holding to collapse into
                    For mi_SharesInc = 0 To pSharesHoldings.Length - 1
                        ' The first empty slot marks the end of the entries filled so far.
                        If pSharesHoldings(mi_SharesInc) Is Nothing Then Exit For
                        If pThisHolding.Shareholders(0).Name.Items.Length = 1 Then
                            ms_HoldingToCheckMatch = pThisHolding.Shareholders(0).Name.Items(0).Trim
                        Else
                            ms_HoldingToCheckMatch = (pThisHolding.Shareholders(0).Name.Items(1) & " " & pThisHolding.Shareholders(0).Name.Items(0)).Trim
                        End If

                        If pSharesHoldings(mi_SharesInc).Shareholders(0).Name.Items.Length = 1 Then
                            ms_HoldingMatchTargetHolding = pSharesHoldings(mi_SharesInc).Shareholders(0).Name.Items(0).Trim
                        Else
                            ms_HoldingMatchTargetHolding = (pSharesHoldings(mi_SharesInc).Shareholders(0).Name.Items(1) & " " & pSharesHoldings(mi_SharesInc).Shareholders(0).Name.Items(0)).Trim
                        End If

                        If ms_HoldingMatchTargetHolding = ms_HoldingToCheckMatch Then
                            If pSharesHoldings(mi_SharesInc).ShareClass = pThisHolding.ShareClass Then
                                If pShareHoldingIDs(mi_SharesInc) = pOfficerNo Then
                                    If pMethod = 0 Then
                                        ' Both counts are converted to Long for the sum and
                                        ' written back through CStr. Example: 100 plus 50 is
                                        ' stored as 150.
                                        pSharesHoldings(mi_SharesInc).NumberHeld = CStr(CLng(pSharesHoldings(mi_SharesInc).NumberHeld) + CLng(pThisHolding.NumberHeld))
                                        ' Transfers are appended only for holdings, and only when
                                        ' at least one incoming transfer is not already in the
                                        ' held list.
                                        If pThisHolding.Transfers IsNot Nothing AndAlso Not TransfersAlreadyHeld(pSharesHoldings(mi_SharesInc).Transfers, pThisHolding.Transfers) Then
                                            If pThisHolding.Transfers.Length > 0 Then
                                                mi_XferInc = pSharesHoldings(mi_SharesInc).Transfers.Length
                                                ' Example: with a held array of 3 slots and an
                                                ' incoming array of 3, the upper bound becomes 3 - 1
                                                ' + 3 = 5, giving 6 slots, and the incoming entries
                                                ' are copied into slots 3 to 5.
                                                ReDim Preserve pSharesHoldings(mi_SharesInc).Transfers(pSharesHoldings(mi_SharesInc).Transfers.Length - IIf(pSharesHoldings(mi_SharesInc).Transfers.Length = 0, 0, 1) + pThisHolding.Transfers.Length)
                                                For Each ThisAr_XferthisHoldingIn As AnnualReturnShareholdingsTransfers In pThisHolding.Transfers
                                                    pSharesHoldings(mi_SharesInc).Transfers(mi_XferInc) = ThisAr_XferthisHoldingIn
                                                    mi_XferInc += 1
                                                Next
                                            End If
                                        End If
                                    End If
                                    Exit For
                                End If
                            End If
                        End If
                    Next
                End If
            Catch ex As Exception
                MsgBox("CollapseShareHoldingByNameAndClass Transfers: -" & vbCrLf & ex.Message)
            End Try
        End If
    End Function

    ''' <summary>
    ''' Returns True when every incoming transfer already appears in the held list, matched on
    ''' date and number of shares.
    ''' </summary>
    Private Function TransfersAlreadyHeld(ByVal pHeld() As AnnualReturnShareholdingsTransfers, ByVal pIncoming() As AnnualReturnShareholdingsTransfers) As Boolean
        ' An empty incoming list returns True, and Nothing entries on either side are ignored
        ' during the comparison.
        If pHeld Is Nothing Then Return False
        For Each this_In As AnnualReturnShareholdingsTransfers In pIncoming
            If this_In Is Nothing Then Continue For
            Dim bFound As Boolean = False
            For Each this_Held As AnnualReturnShareholdingsTransfers In pHeld
                If this_Held IsNot Nothing AndAlso this_Held.DateOfTransfer = this_In.DateOfTransfer AndAlso this_Held.NumberSharesTransferred = this_In.NumberSharesTransferred Then
                    bFound = True
                    Exit For
                End If
            Next
            If Not bFound Then Return False
        Next
        Return True
    End Function

    ''' <summary>
    ''' Converts one currency's share classes into filing entries and capital report rows. It also
    ''' assigns voting rights and updates the per-currency counters and totals.
    ''' Get_StatementOfCapitalList calls it once per currency, in load order, and that order decides
    ''' which currency slot each one takes.
    ''' </summary>
    Private Function Get_SatatementOfCapitalSharesList(ByVal ls_Shares_in As List(Of ClientManager_BLL.AR_StatementOfCapitalTypeCapitalShares), ByVal CurrencyIn As String, ByVal TotAggValIn As Decimal, ByVal TotSharesIn As Integer) As CompanySecretary_APP.CHFilerClasses.StatementOfCapitalTypeCapitalShares()
        If ls_Shares_in.Count < 1 Then Return Nothing
        Dim sf As ClientManager_BLL.SharedFunctions = ClientManager_BLL.SharedFunctions.getInstance
        Dim shares(ls_Shares_in.Count - 1) As StatementOfCapitalTypeCapitalShares
        Dim SharesList As Integer = 1
        Dim x As Integer = 0
        Dim lst_VR As Generic.List(Of String) = New List(Of String)

        For Each ThisShare As ClientManager_BLL.AR_StatementOfCapitalTypeCapitalShares In ls_Shares_in
            Dim curShare As New StatementOfCapitalTypeCapitalShares
            With curShare
                .AggregateNominalValue = ThisShare.SHR_AggregateNominalValue
                .NumShares = ThisShare.SHR_NumShares
                .PrescribedParticulars = ThisShare.SHR_PrescribedParticulars
                .ShareClass = ThisShare.SHR_ShareClass
                shares(x) = curShare 'push the class into shares(x)
                x += 1

                ' A class is placed once per call; the class list is local, so a class repeated
                ' under another currency is placed again.
                If ShareClassUsed(.ShareClass, lst_VR) = False Then
                    ' A class goes to the continuation table when all four fixed slots are used,
                    ' or when its particulars measure 10 or more lines. Example: a fifth distinct
                    ' class, or a long first class, goes there even while fixed slots remain.
                    If VRights_ID > 3 OrElse Lines_in_VotingRights(.PrescribedParticulars, 580) > 9 Then
                        Dim this_VR_Cont As ds_Crystal.AR_VotingRightsContRow = tbl_VRights_Cont.NewRow()
                        this_VR_Cont.Id = VRights_Cont_ID
                        this_VR_Cont.Refno = General_SelectedClient.RefNo
                        this_VR_Cont.ShareClass = .ShareClass
                        this_VR_Cont.VotingRights = .PrescribedParticulars
                        VRights_Cont_ID += 1
                        tbl_VRights_Cont.Rows.Add(this_VR_Cont)
                    Else
                        Select Case VRights_ID
                            Case 0
                                sShareClass1 = .ShareClass
                                sVotingRights1 = .PrescribedParticulars
                                VRights_ID += 1
                            Case 1
                                sShareClass2 = .ShareClass
                                sVotingRights2 = .PrescribedParticulars
                                VRights_ID += 1
                            Case 2
                                sShareClass3 = .ShareClass
                                sVotingRights3 = .PrescribedParticulars
                                VRights_ID += 1
                            Case 3
                                sShareClass4 = .ShareClass
                                sVotingRights4 = .PrescribedParticulars
                                VRights_ID += 1
                        End Select
                    End If
                End If
            End With

            Dim crystal_ShareRow As ds_Crystal.AR_StatementOfCapRow = tbl_SCaps.NewRow
            With crystal_ShareRow
                ' SharesList restarts at 1 for each currency. Rows 1 to 25 fall on page 1 and row
                ' 26 gives Ceiling(26 / 25) = 2.
                .Pageno = Math.Ceiling(SharesList / 25)
                .Id = SCapsID
                .Refno = General_SelectedClient.RefNo

                .Currency = CurrencyIn
                .NumShares = CInt(curShare.NumShares)
                .PaidDue = 0
                .DecCheckPaid = 0
                .UnpaidDue = 0
                .DeccheckUnPaid = 0
                .AggNominal = curShare.AggregateNominalValue
                ' The returned decimal check feeds the per-currency maxima below.
                .Deccheck = sf.lDecimal_Length(CDbl(curShare.AggregateNominalValue), 2, 6)
                .Particulars = curShare.PrescribedParticulars
                .ShareClass = curShare.ShareClass
                ''---------------------------------------
                ' ASSUMES SHARE CLASSES ARE IN CURRENCY ORDER
                ' COUNT CURRENCIES IN ORDER TO SET OUTPUT FIELDS
                ' AND ONLY WORK WITH FIRST 3
                ''---------------------------------------

                If slastcurr <> CurrencyIn AndAlso CurrencyIn <> "GBP" Then
                    ' Example with currencies loaded as GBP, USD, EUR: GBP never counts, the first
                    ' USD row makes icurrcount 1, and the first EUR row makes it 2. Later rows of
                    ' the same currency match slastcurr and do not count, and a fourth currency
                    ' would reach 3, which no slot takes.
                    icurrcount += 1
                End If

                If CurrencyIn = "GBP" Then
                    iSuppressGBP += 1
                    If .Deccheck > iMaxDecimal Then iMaxDecimal = .Deccheck
                    If .DecCheckPaid > iMaxDecimalP Then iMaxDecimalP = .DecCheckPaid
                    If .DeccheckUnPaid > iMaxDecimalUP Then iMaxDecimalUP = .DeccheckUnPaid
                    ' Totals are assigned on every row rather than summed, because each row of one
                    ' call receives the same currency totals.
                    iGBP_TOTShares = TotSharesIn
                    dGBP_TOTAggNomVal = TotAggValIn
                Else
                    Select Case icurrcount
                        Case 1
                            iSuppressOther1 += 1
                            iOther1_TOTShares = TotSharesIn
                            dOther1_TOTAggNomVal = TotAggValIn
                            sOther1_CurrencyName = CurrencyIn
                            If .Deccheck > iMaxDecimal1 Then iMaxDecimal1 = .Deccheck
                            If .DecCheckPaid > iMaxDecimalP1 Then iMaxDecimalP1 = .DecCheckPaid
                            If .DeccheckUnPaid > iMaxDecimalUP1 Then iMaxDecimalUP1 = .DeccheckUnPaid
                        Case 2
                            iSuppressOther2 += 1
                            iOther2_TOTShares = TotSharesIn
                            dOther2_TOTAggNomVal = TotAggValIn
                            sOther2_CurrencyName = CurrencyIn
                            If .Deccheck > iMaxDecimal2 Then iMaxDecimal2 = .Deccheck
                            If .DecCheckPaid > iMaxDecimalP2 Then iMaxDecimalP2 = .DecCheckPaid
                            If .DeccheckUnPaid > iMaxDecimalUP2 Then iMaxDecimalUP2 = .DeccheckUnPaid
                    End Select
                End If

                tbl_SCaps.Rows.Add(crystal_ShareRow)
                SharesList += 1
                SCapsID += 1
                slastcurr = CurrencyIn 'remember last currency for next pass

            End With
        Next

        ' The single voting rights row is rebuilt on every call from the slot fields, which
        ' persist across currencies. After the last currency it holds every fixed slot filled so
        ' far.
        tbl_VRights.Clear()
        Dim this_VR As ds_Crystal.AR_VotingRightsRow = tbl_VRights.NewRow()
        this_VR.Id = 1
        this_VR.Refno = General_SelectedClient.RefNo
        this_VR.ShareClass1 = sShareClass1
        this_VR.ShareClass2 = sShareClass2
        this_VR.ShareClass3 = sShareClass3
        this_VR.ShareClass4 = sShareClass4
        this_VR.VotingRights1 = sVotingRights1
        this_VR.VotingRights2 = sVotingRights2
        this_VR.VotingRights3 = sVotingRights3
        this_VR.VotingRights4 = sVotingRights4
        tbl_VRights.Rows.Add(this_VR)

        Return shares
    End Function

    ''' <summary>
    ''' Returns True when the class is already in the list. Otherwise it adds the class and returns
    ''' False, so the first test of a class also records it.
    ''' </summary>
    Private Function ShareClassUsed(pShareClass As String, ByRef pShareList As List(Of String)) As Boolean
        ShareClassUsed = False
        For Each this_Class As String In pShareList
            If this_Class = pShareClass Then
                ShareClassUsed = True
                Exit For
            End If
        Next
        If ShareClassUsed = False Then
            pShareList.Add(pShareClass)
        End If
    End Function

    ''' <summary>
    ''' Estimates printed lines by splitting on carriage returns and adding wrap lines for any
    ''' segment whose measured width exceeds pMaxLen. Example: a segment measuring 1300 with a limit
    ''' of 580 adds Floor(1300 / 580) - 1 = 1 plus 1 for the remainder of 140, so it counts as 3
    ''' lines.
    ''' </summary>
    Private Function Lines_in_VotingRights(pPara As String, Optional ByVal pMaxLen As Integer = 580) As Integer
        Dim sSplit() As String
        sSplit = pPara.Split(vbCr)
        Dim iCount = sSplit.Count
        Dim sf As ClientManager_BLL.SharedFunctions = ClientManager_BLL.SharedFunctions.getInstance
        For j As Integer = 0 To sSplit.Count - 1
            If sf.dString_Size_By_Font(sSplit(j), "Arial", 10) > pMaxLen Then
                iCount += (Math.Floor(sf.dString_Size_By_Font(sSplit(j), "Arial", 10) / pMaxLen) - 1)
                If sf.dString_Size_By_Font(sSplit(j), "Arial", 10) Mod pMaxLen > 0 Then
                    iCount += 1
                End If
            End If
        Next
        Return iCount
    End Function

    ''' <summary>
    ''' Builds the filing statement of capital per currency through
    ''' Get_SatatementOfCapitalSharesList. It then writes the single suppress row with currency
    ''' totals, decimal maxima, the combined capital line and the members list type. It returns
    ''' Nothing for an empty list.
    ''' </summary>
    Private Function Get_StatementOfCapitalList(ByVal ls_AR_StatementOfCapitalTypeCapital_In As List(Of ClientManager_BLL.AR_StatementOfCapitalTypeCapital)) As CompanySecretary_APP.CHFilerClasses.StatementOfCapitalTypeCapital()
        If ls_AR_StatementOfCapitalTypeCapital_In.Count < 1 Then Return Nothing
        ' Row and slot counters are reset here; the suppress counts, currency totals and maxima
        ' are not reset in this method.
        tbl_SCaps.Clear()
        SCapsID = 0
        VRights_ID = 0

        tbl_VRights_Cont.Clear()
        VRights_Cont_ID = 0
        Dim m_CurrencyArr(ls_AR_StatementOfCapitalTypeCapital_In.Count) As StatementOfCapitalTypeCapital
        Dim CurrencyID As Integer = 0
        For Each Curr In ls_AR_StatementOfCapitalTypeCapital_In

            Dim cap As New StatementOfCapitalTypeCapital
            With cap
                ' An unparsable currency code yields -1, and ShareCurrency is then left at its
                ' default.
                Dim iCurrencyCode As Integer = Iso3CurrencyCodeToInt(Curr.CAP_Currency)
                If iCurrencyCode <> -1 Then
                    .ShareCurrency = iCurrencyCode
                End If

                ' This call also writes the capital report rows and voting rights for the
                ' currency, so the load order of currencies decides slot assignment.
                .Shares = Get_SatatementOfCapitalSharesList(Curr.CAP_SharesList, Curr.CAP_Currency, Curr.CAP_TotalAggregateNominalValue, Curr.CAP_TotalNumberOfIssuedShares)
                .TotalAmountUnpaid = Curr.CAP_TotalAmountUnpaid

                .TotalAggregateNominalValue = Curr.CAP_TotalAggregateNominalValue
                .TotalNumberOfIssuedShares = Curr.CAP_TotalNumberOfIssuedShares
                m_CurrencyArr(CurrencyID) = cap

                If Curr.CAP_Currency = "GBP" Then
                    'Only 1 string
                    sGBPAggNomValsString = Curr.CAP_Currency & " " & Curr.CAP_TotalAggregateNominalValue.ToString() & " + "
                Else
                    ' Each non-GBP currency is appended in load order, each followed by a plus
                    ' sign.
                    sAllAggNomValsString = sAllAggNomValsString & Curr.CAP_Currency & " " & Curr.CAP_TotalAggregateNominalValue.ToString() & " + "
                End If

                ' The grand total sums issued shares across all currencies.
                iGrand_TOTShares = iGrand_TOTShares + Curr.CAP_TotalNumberOfIssuedShares

                CurrencyID += 1
            End With
        Next
        tbl_SCaps.AcceptChanges()
        tbl_VRights.AcceptChanges()
        tbl_VRights_Cont.AcceptChanges()

        Dim crystal_RowSUP As ds_Crystal.AR_SCAP_SuppressRow = tbl_SUPPR.NewRow
        With crystal_RowSUP
            .Id = 0
            .Refno = General_SelectedClient.RefNo
            ' Example: five GBP share rows set SuppressGBP, and three rows in the first other
            ' currency set SuppressOther1.
            If iSuppressGBP > 4 Then .SuppressGBP = True
            If iSuppressOther1 > 2 Then .SuppressOther1 = True
            If iSuppressOther2 > 2 Then .SuppressOther2 = True
            ' The combined line is written only when a non-GBP currency exists. Example: GBP 100
            ' and USD 50 give "GBP 100 + USD 50 +", and the trailing plus is then cut. With only
            ' GBP, the line is empty and the grand total is 0.
            If Not String.IsNullOrEmpty(sAllAggNomValsString.Trim) Then
                .AllAggNomValsString = sGBPAggNomValsString.Trim + " " + sAllAggNomValsString.Trim
                If CChar(.AllAggNomValsString.Trim.Substring(.AllAggNomValsString.Trim.Length - 1)) = "+" Then
                    .AllAggNomValsString = .AllAggNomValsString.Trim
                    .AllAggNomValsString = .AllAggNomValsString.Substring(0, .AllAggNomValsString.Length - 1) & ""
                End If
                .Grand_TOTShares = iGrand_TOTShares
            Else
                .AllAggNomValsString = ""
                .Grand_TOTShares = 0
            End If

            .GBP_TOTAggNomVal = dGBP_TOTAggNomVal
            .GBP_TOTShares = iGBP_TOTShares
            .Other1_CurrencyName = sOther1_CurrencyName
            .Other1_TOTAggNomVal = dOther1_TOTAggNomVal
            .Other1_TOTShares = iOther1_TOTShares
            .Other2_CurrencyName = sOther2_CurrencyName
            .Other2_TOTAggNomVal = dOther2_TOTAggNomVal
            .Other2_TOTShares = iOther2_TOTShares
            .DecCheck = iMaxDecimal
            .DecCheck1 = iMaxDecimal1
            .DecCheck2 = iMaxDecimal2
            .DecCheckP = iMaxDecimalP
            .DecCheckP1 = iMaxDecimalP1
            .DecCheckP2 = iMaxDecimalP2
            .DecCheckUP = iMaxDecimalUP
            .DecCheckUP1 = iMaxDecimalUP1
            .DecCheckUP2 = iMaxDecimalUP2
            ' When none of the three flags is set, MembersListType is left unset.
            If pChangesOnly = True Then
                .MembersListType = "CHANGES"
            ElseIf pNoChanges = True Then
                .MembersListType = "NONE"
            ElseIf pFullMembersList = True Then
                .MembersListType = "FULL"
            End If

        End With
        tbl_SUPPR.Rows.Add(crystal_RowSUP)
        tbl_SUPPR.AcceptChanges()

        Return m_CurrencyArr
    End Function

    ''' <summary>
    ''' Returns four slots in a fixed order, leaving a slot Nothing when its code is empty.
    ''' GetAnnualReturn_Data drops the whole array when all four are Nothing.
    ''' </summary>
    Private Function Get_SIC_Codes(ByVal oAR_CompanyDetails_In As ClientManager_BLL.AR_CompanyDetails) As String()
        Dim SIC(3) As String ' LLP's do not have SIC codes

        If Not String.IsNullOrEmpty(oAR_CompanyDetails_In.SIC1) Then SIC(0) = oAR_CompanyDetails_In.SIC1
        If Not String.IsNullOrEmpty(oAR_CompanyDetails_In.SIC2) Then SIC(1) = oAR_CompanyDetails_In.SIC2
        If Not String.IsNullOrEmpty(oAR_CompanyDetails_In.SIC3) Then SIC(2) = oAR_CompanyDetails_In.SIC3
        If Not String.IsNullOrEmpty(oAR_CompanyDetails_In.SIC4) Then SIC(3) = oAR_CompanyDetails_In.SIC4

        Return SIC

    End Function

    ''' <summary>
    ''' Hyphens are removed before parsing the enum name, so GB-ENG is tried as GBENG. A text that
    ''' does not parse returns -1.
    ''' </summary>
    Public Shared Function AddressBaseTypeCountryToInt(ByVal StringIn As String) As Integer
        StringIn = StringIn.Replace("-", "")
        Try
            Return CType([Enum].Parse(GetType(AddressBaseTypeCountry), StringIn), AddressBaseTypeCountry)
        Catch ex As Exception
            Return -1 ' callee substitutes the country text
        End Try
    End Function

    ''' <summary>
    ''' Same conversion for currency codes; a failure returns -1 and the caller leaves the currency
    ''' unset.
    ''' </summary>
    Public Shared Function Iso3CurrencyCodeToInt(ByVal StringIn As String) As Integer
        StringIn = StringIn.Replace("-", "")
        Try
            Return CType([Enum].Parse(GetType(current_iso3currency), StringIn), current_iso3currency)
        Catch ex As Exception
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' Builds one filing address from an officer, company or shareholder object, chosen by Mode_In.
    ''' The object must be of the type that mode expects, or the conversion fails. Only non-empty
    ''' fields are copied, and Nothing is returned when none was, which every caller tests before
    ''' attaching the address.
    ''' </summary>
    Private Function Get_AddressData(ByVal Data_In As Object, ByVal Mode_In As String) As Object
        If Data_In Is Nothing Then Return Nothing
        Select Case Mode_In
            Case "OFFICER"
                Dim OfficerAddress As New CompanySecretary_APP.CHFilerClasses.CompanyAddressType
                Dim DataIn As ClientManager_BLL.AR_Officer = Data_In
                Dim ThereIsData As Boolean = False
                With OfficerAddress
                    ' Each copied field also marks ThereIsData, so an address with a single filled
                    ' field is still returned.
                    If Not String.IsNullOrEmpty(DataIn.OfficerCareOfName) Then .CareofName = DataIn.OfficerCareOfName : ThereIsData = True
                    If Not String.IsNullOrEmpty(DataIn.OfficerCounty) Then .County = DataIn.OfficerCounty : ThereIsData = True
                    If Not String.IsNullOrEmpty(DataIn.OfficerPoBox) Then .PoBox = DataIn.OfficerPoBox : ThereIsData = True
                    If Not String.IsNullOrEmpty(DataIn.OfficerPostcode) Then .Postcode = DataIn.OfficerPostcode : ThereIsData = True
                    If Not String.IsNullOrEmpty(DataIn.OfficerPostTown) Then .PostTown = DataIn.OfficerPostTown : ThereIsData = True
                    If Not String.IsNullOrEmpty(DataIn.OfficerPremise) Then .Premise = DataIn.OfficerPremise : ThereIsData = True
                    If Not String.IsNullOrEmpty(DataIn.OfficerStreet) Then .Street = DataIn.OfficerStreet : ThereIsData = True
                    If Not String.IsNullOrEmpty(DataIn.OfficerThoroughfare) Then .Thoroughfare = DataIn.OfficerThoroughfare : ThereIsData = True
                    If Not String.IsNullOrEmpty(DataIn.OfficerCountry) Then
                        ThereIsData = True
                        ' Country goes into Item either as the filing enum value or, when the code
                        ' does not parse, as the country text from the helper.
                        Dim CountryCodeInt As Integer = AddressBaseTypeCountryToInt(DataIn.OfficerCountry)
                        Dim _AddressBaseTypeCountry As AddressBaseTypeCountry = Nothing
                        If CountryCodeInt = -1 Then
                            If String.IsNullOrEmpty(DataIn.OfficerCountry) Then
                                .Item = ""
                            Else
                                .Item = General.Helpers.get_CountryText(DataIn.OfficerCountry)
                            End If
                        Else
                            Try
                                _AddressBaseTypeCountry = CountryCodeInt
                                .Item = _AddressBaseTypeCountry
                            Catch ex As System.InvalidCastException

                                .Item = General.Helpers.get_CountryText(DataIn.OfficerCountry)
                            End Try

                        End If

                    End If
                End With
                If ThereIsData = True Then
                    Return OfficerAddress
                Else
                    Return Nothing
                End If

            Case "REG_OFFICE"
                Dim RegOfficeAddress As New CompanySecretary_APP.CHFilerClasses.UKAddressType
                Dim DataIn As ClientManager_BLL.AR_CompanyDetails = Data_In
                Dim ThereIsData As Boolean = False
                With RegOfficeAddress
                    If Not String.IsNullOrEmpty(DataIn.RO_CareOfName) Then .CareofName = DataIn.RO_CareOfName : ThereIsData = True
                    If Not String.IsNullOrEmpty(DataIn.RO_Country) Then
                        .Country = Get_UKAddressTypeCountry(DataIn.RO_Country) : ThereIsData = True
                    Else
                        ' An empty registered office country is filed as UNDEF but does not count
                        ' as data, so an otherwise empty address still returns Nothing.
                        .Country = UKAddressTypeCountry.UNDEF
                    End If
                    If Not String.IsNullOrEmpty(DataIn.RO_County) Then .County = DataIn.RO_County : ThereIsData = True
                    If Not String.IsNullOrEmpty(DataIn.RO_PoBox) Then .PoBox = DataIn.RO_PoBox : ThereIsData = True
                    If Not String.IsNullOrEmpty(DataIn.RO_Postcode) Then .Postcode = DataIn.RO_Postcode : ThereIsData = True
                    If Not String.IsNullOrEmpty(DataIn.RO_PostTown) Then .PostTown = DataIn.RO_PostTown : ThereIsData = True
                    If Not String.IsNullOrEmpty(DataIn.RO_Premise) Then .Premise = DataIn.RO_Premise : ThereIsData = True
                    If Not String.IsNullOrEmpty(DataIn.RO_Street) Then .Street = DataIn.RO_Street : ThereIsData = True
                    If Not String.IsNullOrEmpty(DataIn.RO_Thoroughfare) Then .Thoroughfare = DataIn.RO_Thoroughfare : ThereIsData = True
                End With
                If ThereIsData = True Then
                    Return RegOfficeAddress
                Else
                    Return Nothing
                End If

            Case "SAIL_ADDRESS"
                Dim SailAddress As New CompanySecretary_APP.CHFilerClasses.UKAddressType
                Dim DataIn As ClientManager_BLL.AR_CompanyDetails = Data_In
                Dim ThereIsData As Boolean = False
                With SailAddress
                    If Not String.IsNullOrEmpty(DataIn.SAIL_CareOfName) Then .CareofName = DataIn.SAIL_CareOfName : ThereIsData = True
                    If Not String.IsNullOrEmpty(DataIn.SAIL_County) Then .County = DataIn.SAIL_County : ThereIsData = True
                    ' Unlike the registered office, an empty sail country leaves Country at its
                    ' default.
                    If Not String.IsNullOrEmpty(DataIn.SAIL_Country) Then .Country = Get_UKAddressTypeCountry(DataIn.SAIL_Country) : ThereIsData = True
                    If Not String.IsNullOrEmpty(DataIn.SAIL_PoBox) Then .PoBox = DataIn.SAIL_PoBox : ThereIsData = True
                    If Not String.IsNullOrEmpty(DataIn.SAIL_Postcode) Then .Postcode = DataIn.SAIL_Postcode : ThereIsData = True
                    If Not String.IsNullOrEmpty(DataIn.SAIL_PostTown) Then .PostTown = DataIn.SAIL_PostTown : ThereIsData = True
                    If Not String.IsNullOrEmpty(DataIn.SAIL_Premise) Then .Premise = DataIn.SAIL_Premise : ThereIsData = True
                    If Not String.IsNullOrEmpty(DataIn.SAIL_Street) Then .Street = DataIn.SAIL_Street : ThereIsData = True
                    If Not String.IsNullOrEmpty(DataIn.SAIL_Thoroughfare) Then .Thoroughfare = DataIn.SAIL_Thoroughfare : ThereIsData = True
                End With
                If ThereIsData = True Then
                    Return SailAddress
                Else
                    Return Nothing
                End If
            ' Shareholder addresses carry no care-of name or PO box. A failure to get the country
            ' text is rethrown with an "Invalid country code" message.
            Case "SHAREHOLDER"
                Dim SHAddress As New CompanySecretary_APP.CHFilerClasses.AddressBaseType
                Dim DataIn As ClientManager_BLL.AR_Shareholder = Data_In
                Dim ThereIsData As Boolean = False
                With SHAddress
                    If Not String.IsNullOrEmpty(DataIn.ShareholderCounty) Then .County = DataIn.ShareholderCounty : ThereIsData = True
                    If Not String.IsNullOrEmpty(DataIn.ShareholderPostcode) Then .Postcode = DataIn.ShareholderPostcode : ThereIsData = True
                    If Not String.IsNullOrEmpty(DataIn.ShareholderPostTown) Then .PostTown = DataIn.ShareholderPostTown : ThereIsData = True
                    If Not String.IsNullOrEmpty(DataIn.ShareholderPremise) Then .Premise = DataIn.ShareholderPremise : ThereIsData = True
                    If Not String.IsNullOrEmpty(DataIn.ShareholderStreet) Then .Street = DataIn.ShareholderStreet : ThereIsData = True
                    If Not String.IsNullOrEmpty(DataIn.ShareholderThoroughfare) Then .Thoroughfare = DataIn.ShareholderThoroughfare : ThereIsData = True
                    If Not String.IsNullOrEmpty(DataIn.ShareholderCountry) Then
                        ThereIsData = True
                        Dim CountryCodeInt As Integer = AddressBaseTypeCountryToInt(DataIn.ShareholderCountry)
                        Dim _AddressBaseTypeCountry As CompanySecretary_APP.CHFilerClasses.AddressBaseTypeCountry = Nothing
                        If CountryCodeInt = -1 Then
                            If String.IsNullOrEmpty(DataIn.ShareholderCountry) Then
                                .Item = ""
                            Else
                                .Item = General.Helpers.get_CountryText(DataIn.ShareholderCountry)
                            End If
                        Else
                            Try
                                _AddressBaseTypeCountry = CountryCodeInt
                                .Item = _AddressBaseTypeCountry
                            Catch ex As System.InvalidCastException
                                Try
                                    .Item = General.Helpers.get_CountryText(DataIn.ShareholderCountry)
                                Catch ex_new_1 As Exception
                                    Throw New Exception("Invalid country code.", ex_new_1)
                                End Try
                            End Try
                        End If

                    End If
                End With
                If ThereIsData = True Then
                    Return SHAddress
                Else
                    Return Nothing
                End If
            Case Else
                Return Nothing
        End Select
    End Function

    ''' <summary>
    ''' Reports whether any shareholder entry for the client survives the change filter. The loader
    ''' gets the two period dates, but the filter window is pDateOfReturn back to
    ''' pLastFullMembersListDate, so those properties must be set before the call.
    ''' </summary>
    Public Function AR_ChangesExist(ByVal StartPeriod_In As Date, ByVal EndPeriod_In As Date) As Boolean
        If Not IsDate(StartPeriod_In) OrElse Not IsDate(EndPeriod_In) Then Return False

        Try
            Dim bll_ar_lod As New ClientManager_BLL.AR_LoadData
            ls_Shareholders = bll_ar_lod.Load_ShareholdersFromCosec(General_SelectedClient.RefNo, EndPeriod_In, StartPeriod_In)
            ls_Shareholders = ls_Shareholders.Where(Function(theShareholder)
                                                        ' An entry is kept when its join date is inside the
                                                        ' window. Otherwise it is kept when its leaving date
                                                        ' is inside the window, or when it is a transfer
                                                        ' (Method 1) dated inside the window.
                                                        If theShareholder.MemberJoinDate > pDateOfReturn OrElse theShareholder.MemberJoinDate < pLastFullMembersListDate Then
                                                            If theShareholder.MemberLeavingDate > pDateOfReturn OrElse theShareholder.MemberLeavingDate < pLastFullMembersListDate Then
                                                                'within the period for transfers and it is a transfer
                                                                Return theShareholder.TransferDate <= pDateOfReturn AndAlso theShareholder.TransferDate >= pLastFullMembersListDate AndAlso theShareholder.Method = 1
                                                            End If
                                                        End If
                                                        Return True
                                                    End Function).OrderBy(Function(theShareholder) theShareholder.ShareholderName).ToList
        Catch ex As Exception
            Throw
        End Try

        ' A failed load is passed on to the caller rather than read as no changes.
        If ls_Shareholders.Count > 0 Then Return True Else Return False

    End Function

    ''' <summary>
    ''' Loads all client data, keeps only officers current at the return date and the shareholder
    ''' entries the members-list option wants, and builds the filing object. Along the way its
    ''' helpers fill every report table that AR01 later merges, so AR01 must call this before
    ''' merging.
    ''' </summary>
    Function GetAnnualReturn_Data() As CompanySecretary_APP.CHFilerClasses.AnnualReturn
        Dim ar_return_obj As New CompanySecretary_APP.CHFilerClasses.AnnualReturn

        'load shareholder and officers lists from cosec
        Dim bll_ar_lod As New ClientManager_BLL.AR_LoadData
        oAR_CompanyDetails = bll_ar_lod.Load_CompanyDetailsFromCosec(General_SelectedClient.RefNo)
        ls_Officers = bll_ar_lod.Load_OfficersFromCosec(General_SelectedClient.RefNo)
        ' ProduceData is filed as the trading-on-market particular with value False, unless
        ' GetCoType sets the array to Nothing.
        Dim ProduceData As Boolean()
        ReDim ProduceData(0)
        ProduceData(0) = False
        Dim ParticularTypes(1) As ItemsChoiceType
        ParticularTypes(0) = ItemsChoiceType.TradingOnMarket
        ' An officer stays when appointed on or before the return date, or with no appointment
        ' date, and not resigned by then. Example: an officer resigned on the return date itself
        ' is dropped, because resignation must be strictly later.
        ls_Officers = ls_Officers.Where(Function(theOfficer) (theOfficer.OfficerAppointed = Nothing OrElse theOfficer.OfficerAppointed <= pDateOfReturn) AndAlso _
        (theOfficer.OfficerResigned > pDateOfReturn OrElse theOfficer.OfficerResigned = Nothing)).OrderBy(Function(theOfficer) theOfficer.OfficerName).ToList

        ' A full list loads with Nothing instead of the last full list date; every other option
        ' passes that date to the loader.
        If pFullMembersList Then
            ls_Shareholders = bll_ar_lod.Load_ShareholdersFromCosec(General_SelectedClient.RefNo, pDateOfReturn, Nothing)
        Else
            ls_Shareholders = bll_ar_lod.Load_ShareholdersFromCosec(General_SelectedClient.RefNo, pDateOfReturn, pLastFullMembersListDate)
        End If

        If pFullMembersList Then
            ' An entry with a join date on or before the return date, Method 0 and a positive
            ' holding passes at once. Otherwise it is kept when its leaving date is inside the
            ' window, or when it is a transfer dated inside the window.
            ls_Shareholders = ls_Shareholders.Where(Function(theShareholder)
                                                        If theShareholder.MemberJoinDate = Nothing OrElse theShareholder.MemberJoinDate > pDateOfReturn OrElse theShareholder.Method <> 0 OrElse theShareholder.NumberHeld <= 0 Then
                                                            If theShareholder.MemberLeavingDate > pDateOfReturn OrElse theShareholder.MemberLeavingDate < pLastFullMembersListDate Then
                                                                Return theShareholder.TransferDate <= pDateOfReturn AndAlso theShareholder.TransferDate >= pLastFullMembersListDate AndAlso theShareholder.Method = 1
                                                            End If
                                                        End If
                                                        Return True
                                                    End Function).OrderBy(Function(theShareholder) theShareholder.ShareholderName).ToList
        End If

        If pChangesOnly Then
            ' Changes only: an entry is kept when its join date or leaving date is inside the
            ' window. Otherwise it is kept only when its transfer date is on or before the return
            ' date.
            ls_Shareholders = ls_Shareholders.Where(Function(theShareholder)
                                                        If theShareholder.MemberJoinDate > pDateOfReturn OrElse theShareholder.MemberJoinDate < pLastFullMembersListDate Then
                                                            If theShareholder.MemberLeavingDate > pDateOfReturn OrElse theShareholder.MemberLeavingDate < pLastFullMembersListDate Then
                                                                Return theShareholder.TransferDate <= pDateOfReturn
                                                            End If
                                                        End If
                                                        Return True
                                                    End Function).OrderBy(Function(theShareholder) theShareholder.ShareholderName).ToList
        End If

        ' Statements of capital are loaded for the return date with the fully paid option.
        ls_StatementsOfCapital = bll_ar_lod.Load_StatementsOfCapitalFromCosecConfirmationStatement(General_SelectedClient.RefNo, pDateOfReturn, pFullyPaid)

        ' These two addresses and the register list must be built before AR01 populates its
        ' tables; the register list call also refills tbl_Sailrs.
        oRegOffice = Get_AddressData(oAR_CompanyDetails, "REG_OFFICE")
        oSailAddress = Get_AddressData(oAR_CompanyDetails, "SAIL_ADDRESS")
        oAnnualReturnSailRegisterList = Get_AnnualReturnSailRegisterList(oAR_CompanyDetails)

        Dim SIC() As String = Nothing
        If Is_LLP = False Then
            SIC = Get_SIC_Codes(oAR_CompanyDetails)
            If SIC(0) Is Nothing AndAlso SIC(1) Is Nothing AndAlso SIC(2) Is Nothing AndAlso SIC(3) Is Nothing Then
                SIC = Nothing
            End If
        Else
            SIC = Nothing
        End If

        ' Officers are converted whatever the company type, so the officer report tables are
        ' filled even when no share data is produced.
        Dim ArrayOfOfficers As AnnualReturnOfficer() = Get_OfficerList(ls_Officers)

        With ar_return_obj
            ' GetCoType fills TypeOfMembersList by reference, may clear ProduceData and sets
            ' ProduceShareData, so it must run before the lines that read them.
            .CompanyCategory = GetCoType(oAR_CompanyDetails.CompanyType, .TypeOfMembersList, ProduceData, oAR_CompanyDetails.ExemptUnderSection60 = "Exempt")
            .MadeUpDate = pDateOfReturn

            If ProduceData IsNot Nothing Then
                .Items = ProduceData
                .ItemsElementName = ParticularTypes
            End If

            If oRegOffice IsNot Nothing Then .RegisteredOfficeAddress = oRegOffice
            If oSailAddress IsNot Nothing Then .SailAddress = oSailAddress

            .SailRegisterList = oAnnualReturnSailRegisterList
            If SIC IsNot Nothing Then .SICCodes = SIC
            If ArrayOfOfficers IsNot Nothing Then .Officer = ArrayOfOfficers

            ' Both builders also fill the shareholder, capital, voting rights and suppress report
            ' tables, so those tables stay as they were when share data is off.
            If ProduceShareData = True Then
                Dim ArrayOfShareHoldingsList As AnnualReturnShareholdings() = Get_ShareHoldingsList(ls_Shareholders)
                Dim ArrayOfSoCList As StatementOfCapitalTypeCapital() = Get_StatementOfCapitalList(ls_StatementsOfCapital)

                If ArrayOfShareHoldingsList IsNot Nothing Then
                    .Shareholdings = ArrayOfShareHoldingsList
                    ' The filing copy merges whole holdings that match, while the report rows keep
                    ' every entry written above.
                    If .Shareholdings.Length > 0 Then
                        'Collapse all identical shareholdings for the XML
                        .Shareholdings = CollapseShareHoldingsForXML(ArrayOfShareHoldingsList)
                    Else
                        .Shareholdings = ArrayOfShareHoldingsList
                    End If
                End If
                If ArrayOfSoCList IsNot Nothing Then .StatementOfCapital = ArrayOfSoCList

            End If

        End With

        Return ar_return_obj
    End Function

    ''' <summary>
    ''' Returns a new array holding the first copy of each distinct holding, in input order.
    ''' Example: holdings A, B and A2, where A2 matches A, give copies of A and B. The input must
    ''' hold at least one element, which the caller ensures.
    ''' </summary>
    Private Function CollapseShareHoldingsForXML(ByVal pShareholdings() As CompanySecretary_APP.CHFilerClasses.AnnualReturnShareholdings) As CompanySecretary_APP.CHFilerClasses.AnnualReturnShareholdings()
        ' A local array: inside the function its own name with an index is a call, not an element.
        Dim Collapsed() As CompanySecretary_APP.CHFilerClasses.AnnualReturnShareholdings
        Dim i, a, c As Long
        Dim x As Boolean = False
        For i = 0 To pShareholdings.Length - 1
            x = False

            If i = 0 Then
                ReDim Collapsed(0)
                CopyHolding(pShareholdings(0), Collapsed(0))
            Else
                ' Each new holding is compared with every kept copy; it is added only when none
                ' matches.
                For a = 0 To Collapsed.Length - 1
                    If HoldingsMatch(pShareholdings(i), Collapsed(a)) = True Then
                        x = True
                        Exit For
                    End If
                Next
                If x = False Then
                    Dim y As Long = Collapsed.Length
                    ReDim Preserve Collapsed(y)
                    CopyHolding(pShareholdings(i), Collapsed(y))
                End If
            End If
        Next
        Return Collapsed
    End Function

    ''' <summary>
    ''' Treats two holdings as the same when class and count match and each holder's name parts,
    ''' name types and address fields are equal. When both have transfer lists, their share counts
    ''' must also match position by position.
    ''' </summary>
    Private Function HoldingsMatch(ByVal Holding1 As CompanySecretary_APP.CHFilerClasses.AnnualReturnShareholdings, ByVal Holding2 As CompanySecretary_APP.CHFilerClasses.AnnualReturnShareholdings) As Boolean
        HoldingsMatch = False
        Dim x, y As Long
        If Holding1.ShareClass = Holding2.ShareClass AndAlso Holding1.NumberHeld = Holding2.NumberHeld Then
            If Holding1.Shareholders.Length = Holding2.Shareholders.Length Then
                HoldingsMatch = True
                For x = 0 To Holding1.Shareholders.Length - 1
                    If Holding1.Shareholders(x).Name.Items.Length = Holding2.Shareholders(x).Name.Items.Length Then
                        For y = 0 To Holding1.Shareholders(x).Name.Items.Length - 1
                            If Holding1.Shareholders(x).Name.Items(y).Trim <> Holding2.Shareholders(x).Name.Items(y).Trim Then
                                HoldingsMatch = False
                                Exit For
                            End If
                        Next
                        If HoldingsMatch = False Then Exit For
                        For y = 0 To Holding1.Shareholders(x).Name.ItemsElementName.Length - 1
                            If Holding1.Shareholders(x).Name.ItemsElementName(y) <> Holding2.Shareholders(x).Name.ItemsElementName(y) Then
                                HoldingsMatch = False
                                Exit For
                            End If
                        Next
                        If HoldingsMatch = False Then Exit For
                    End If
                    ' Address fields are compared only when the first holding's holder has an
                    ' address.
                    If Not Holding1.Shareholders(x).Address Is Nothing Then
                        If Holding1.Shareholders(x).Address.Thoroughfare <> Holding2.Shareholders(x).Address.Thoroughfare Then
                            HoldingsMatch = False
                            Exit For
                        End If
                        If Holding1.Shareholders(x).Address.County <> Holding2.Shareholders(x).Address.County Then
                            HoldingsMatch = False
                            Exit For
                        End If
                        If Holding1.Shareholders(x).Address.Postcode <> Holding2.Shareholders(x).Address.Postcode Then
                            HoldingsMatch = False
                            Exit For
                        End If
                        If Holding1.Shareholders(x).Address.PostTown <> Holding2.Shareholders(x).Address.PostTown Then
                            HoldingsMatch = False
                            Exit For
                        End If
                        If Holding1.Shareholders(x).Address.Premise <> Holding2.Shareholders(x).Address.Premise Then
                            HoldingsMatch = False
                            Exit For
                        End If
                        If Holding1.Shareholders(x).Address.Street <> Holding2.Shareholders(x).Address.Street Then
                            HoldingsMatch = False
                            Exit For
                        End If
                    End If
                Next
            End If

            If HoldingsMatch = True Then
                ' Transfers are compared on share count only, not on date, and empty slots in the
                ' first list are skipped.
                If Holding1.Transfers IsNot Nothing AndAlso Holding2.Transfers IsNot Nothing Then
                    For x = 0 To Holding1.Transfers.Length - 1
                        If Holding1.Transfers(x) IsNot Nothing AndAlso Holding1.Transfers(x).NumberSharesTransferred <> Holding2.Transfers(x).NumberSharesTransferred Then
                            HoldingsMatch = False
                            Exit For
                        End If
                    Next
                End If
            End If
        End If
    End Function

    ''' <summary>
    ''' Makes a deep copy into a new object, with new holder, name, address and transfer objects.
    ''' Later changes to either holding therefore do not reach the other; name strings and the
    ''' country Item value are shared by reference.
    ''' </summary>
    Private Sub CopyHolding(ByRef Holding As CompanySecretary_APP.CHFilerClasses.AnnualReturnShareholdings, _
                            ByRef ToHolding As CompanySecretary_APP.CHFilerClasses.AnnualReturnShareholdings)
        Dim x, y, z As Long
        Dim ToHolder As New CompanySecretary_APP.CHFilerClasses.AnnualReturnShareholdings
        ToHolding = New CompanySecretary_APP.CHFilerClasses.AnnualReturnShareholdings
        ReDim ToHolding.Shareholders(Holding.Shareholders.Length - 1)
        For x = 0 To Holding.Shareholders.Length - 1
            ToHolding.Shareholders(x) = New CompanySecretary_APP.CHFilerClasses.AnnualReturnShareholdingsShareholders
            ToHolding.Shareholders(x).Name = New CompanySecretary_APP.CHFilerClasses.AnnualReturnShareholdingsShareholdersName
            ReDim ToHolding.Shareholders(x).Name.Items(Holding.Shareholders(x).Name.Items.Length - 1)
            For y = 0 To Holding.Shareholders(x).Name.Items.Length - 1
                ToHolding.Shareholders(x).Name.Items(y) = Holding.Shareholders(x).Name.Items(y)
            Next
            ReDim ToHolding.Shareholders(x).Name.ItemsElementName(Holding.Shareholders(x).Name.ItemsElementName.Length - 1)
            For z = 0 To Holding.Shareholders(x).Name.ItemsElementName.Length - 1
                ToHolding.Shareholders(x).Name.ItemsElementName(z) = Holding.Shareholders(x).Name.ItemsElementName(z)
            Next
            ' Care-of name and PO box are not copied, because shareholder addresses never carry
            ' them.
            If Holding.Shareholders(x).Address IsNot Nothing Then
                ToHolding.Shareholders(x).Address = New CompanySecretary_APP.CHFilerClasses.AddressBaseType
                ToHolding.Shareholders(x).Address.Thoroughfare = Holding.Shareholders(x).Address.Thoroughfare
                ToHolding.Shareholders(x).Address.County = Holding.Shareholders(x).Address.County
                ToHolding.Shareholders(x).Address.Postcode = Holding.Shareholders(x).Address.Postcode
                ToHolding.Shareholders(x).Address.PostTown = Holding.Shareholders(x).Address.PostTown
                ToHolding.Shareholders(x).Address.Premise = Holding.Shareholders(x).Address.Premise
                ToHolding.Shareholders(x).Address.Street = Holding.Shareholders(x).Address.Street
                ToHolding.Shareholders(x).Address.Item = Holding.Shareholders(x).Address.Item
            End If
        Next
        ToHolding.ShareClass = Holding.ShareClass
        ToHolding.NumberHeld = Holding.NumberHeld
        If Holding.Transfers IsNot Nothing Then
            If Holding.Transfers.Length > 0 Then
                ReDim ToHolding.Transfers(Holding.Transfers.Length)
                For x = 0 To Holding.Transfers.Length - 1
                    ' Empty transfer slots stay empty in the copy.
                    If Holding.Transfers(x) IsNot Nothing Then
                        ToHolding.Transfers(x) = New CompanySecretary_APP.CHFilerClasses.AnnualReturnShareholdingsTransfers
                        ToHolding.Transfers(x).NumberSharesTransferred = Holding.Transfers(x).NumberSharesTransferred
                        ToHolding.Transfers(x).DateOfTransfer = Holding.Transfers(x).DateOfTransfer
                    End If
                Next
            End If
        End If

    End Sub

    ''' <summary>
    ''' Leaves every option at its default, including a MinValue return date, which
    ''' Populate_CrystalStartingPointTable rejects.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Used for an LLP return or a basic return. A date text that does not parse leaves the return
    ''' date at MinValue, so AR01 later stops with the missing date message.
    ''' </summary>
    Public Sub New(ByVal IsLLP As Boolean, ByVal sDateOfReturn_In As String, ByVal bPreviewOnly_In As Boolean, ByVal bPresenterDetails_In As Boolean)
        MyBase.New()
        Is_LLP = IsLLP
        If IsDate(sDateOfReturn_In) Then pDateOfReturn = CDate(sDateOfReturn_In)
        pPreviewOnly = bPreviewOnly_In
        pPresenterDetails = bPresenterDetails_In
    End Sub

    ''' <summary>
    ''' Sets every members-list and filing option. Stores the confirmation flag through the
    ''' property's backing field, and parses both dates only when the text is a valid date.
    ''' </summary>
    Public Sub New(ByVal bChangesOnly_In As Boolean, ByVal bFullMembersList_In As Boolean, ByVal bFullyPaid_In As Boolean, _
                   ByVal bPresenterDetails_In As Boolean, ByVal sDateOfReturn_In As String, _
                   ByVal sLastFullMembersListDate_In As String, ByVal bPreviewOnly_In As Boolean, ByVal bNoChanges_In As Boolean, ByVal bForConfirmation As Boolean)
        MyBase.New()
        pChangesOnly = bChangesOnly_In
        pFullMembersList = bFullMembersList_In
        pFullyPaid = bFullyPaid_In
        pPresenterDetails = bPresenterDetails_In
        pPreviewOnly = bPreviewOnly_In
        pNoChanges = bNoChanges_In
        _ForConfirmationStatement = bForConfirmation

        If IsDate(sDateOfReturn_In) Then pDateOfReturn = CDate(sDateOfReturn_In)
        If IsDate(sLastFullMembersListDate_In) Then pLastFullMembersListDate = CDate(sLastFullMembersListDate_In)
    End Sub

End Class
