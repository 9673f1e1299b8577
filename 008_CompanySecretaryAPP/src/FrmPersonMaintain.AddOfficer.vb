' Turns the person-maintenance form's controls into data rows and saves a new officer. Add_Officer
' creates an officer row in one of two tables. A normal officer goes into the form's
' tbl_CVofficers; a PSC row goes into a throwaway table. It fills the row through PopulateOfficer,
' sends the table to oCVofficersBLL.Add, reads the row back by a generated RepId to learn its
' CVOfficerID, and then registers a link for it. PopulateOfficer recognises the PSC row by
' reference equality with the shared PSCRow field and fills that row from the PSC controls. Other
' rows are filled according to _MyMode. PopulateContactRow separately copies three address and
' contact blocks into a contact row for the first client in tbl_ClientStore.
Imports CompanySecretary_APP.General
Imports ClientManager_BLL
Imports ClientManager_BLL.clsConditionManager
Imports System.Xml.Serialization

Partial Public Class FrmPersonMaintain
    Inherits System.Windows.Forms.Form
#Region "Basic Methods"

    ''' <summary>
    ''' Fills the given row in place and returns that same row. tbl_ClientStore must hold at least
    ''' one row, since its first row supplies the client number. Each text box is trimmed before the
    ''' emptiness test, so whitespace-only input is stored as an empty string rather than left as
    ''' entered.
    ''' </summary>
    Private Function PopulateContactRow(ByVal workrow As ClientManager_DAL.ds_ClientManager.ContactRow) As ClientManager_DAL.ds_ClientManager.ContactRow

        Try
            Dim clientNo As Long = tbl_ClientStore(0).Refno()
            With workrow
                ' The item1 columns take the first address block. The item2 and item3 columns
                ' below follow the same pattern from the controls suffixed 2 and 3.
                .Clientno = clientNo
                'Address 1
                If String.IsNullOrEmpty(tb_Premise.Text.Trim) Then .item1Address1 = String.Empty Else .item1Address1 = tb_Premise.Text.Trim
                If String.IsNullOrEmpty(tb_Street.Text.Trim) Then .item1Address2 = String.Empty Else .item1Address2 = tb_Street.Text.Trim
                If String.IsNullOrEmpty(tb_Town.Text.Trim) Then .item1Address3 = String.Empty Else .item1Address3 = tb_Town.Text.Trim
                If String.IsNullOrEmpty(tb_County.Text.Trim) Then .item1Address4 = String.Empty Else .item1Address4 = tb_County.Text.Trim
                If String.IsNullOrEmpty(tb_Postcode.Text.Trim) Then .item1Postcode = String.Empty Else .item1Postcode = tb_Postcode.Text.Trim
                ' Country combo values are stored as given, without the Trim applied to the text
                ' boxes.
                If String.IsNullOrEmpty(MCountryCombo.Value) Then ._1Country = String.Empty Else ._1Country = MCountryCombo.Value
                If String.IsNullOrEmpty(tb_ContactName.Text.Trim) Then .Item1Contact = String.Empty Else .Item1Contact = tb_ContactName.Text.Trim
                If String.IsNullOrEmpty(tb_Salutation.Text.Trim) Then .item1Salutation = String.Empty Else .item1Salutation = tb_Salutation.Text.Trim
                If String.IsNullOrEmpty(tb_ContactTelephone.Text.Trim) Then .item1Telephone = String.Empty Else .item1Telephone = tb_ContactTelephone.Text.Trim
                If String.IsNullOrEmpty(tb_ContactFax.Text.Trim) Then .item1Fax = String.Empty Else .item1Fax = tb_ContactFax.Text.Trim
                If String.IsNullOrEmpty(tb_Mobile.Text.Trim) Then .item1Mobile = String.Empty Else .item1Mobile = tb_Mobile.Text.Trim
                If String.IsNullOrEmpty(tb_EmailAddress.Text.Trim) Then .item1Email = String.Empty Else .item1Email = tb_EmailAddress.Text.Trim
                'Address 2
                If String.IsNullOrEmpty(tb_Premise2.Text.Trim) Then .item2Address1 = String.Empty Else .item2Address1 = tb_Premise2.Text.Trim
                If String.IsNullOrEmpty(tb_Street2.Text.Trim) Then .item2Address2 = String.Empty Else .item2Address2 = tb_Street2.Text.Trim
                If String.IsNullOrEmpty(tb_Town2.Text.Trim) Then .item2Address3 = String.Empty Else .item2Address3 = tb_Town2.Text.Trim
                If String.IsNullOrEmpty(tb_County2.Text.Trim) Then .item2Address4 = String.Empty Else .item2Address4 = tb_County2.Text.Trim
                If String.IsNullOrEmpty(tb_Postcode2.Text.Trim) Then .item2Postcode = String.Empty Else .item2Postcode = tb_Postcode2.Text.Trim
                If String.IsNullOrEmpty(MCountryCombo2.Value) Then ._2Country = String.Empty Else ._2Country = MCountryCombo2.Value
                ' The second contact name is the only field across the three blocks that becomes
                ' DBNull when blank. Every other field stores an empty string, so code reading
                ' item2Contact has to check for null first.
                If String.IsNullOrEmpty(tb_ContactName2.Text.Trim) Then .Setitem2ContactNull() Else .item2Contact = tb_ContactName2.Text.Trim
                If String.IsNullOrEmpty(tb_Salutation2.Text.Trim) Then .item2Salutation = String.Empty Else .item2Salutation = tb_Salutation2.Text.Trim
                If String.IsNullOrEmpty(tb_ContactTelephone2.Text.Trim) Then .item2Telephone = String.Empty Else .item2Telephone = tb_ContactTelephone2.Text.Trim
                If String.IsNullOrEmpty(tb_ContactFax2.Text.Trim) Then .item2Fax = String.Empty Else .item2Fax = tb_ContactFax2.Text.Trim
                If String.IsNullOrEmpty(tb_Mobile2.Text.Trim) Then .item2Mobile = String.Empty Else .item2Mobile = tb_Mobile2.Text.Trim
                If String.IsNullOrEmpty(tb_EmailAddress2.Text.Trim) Then .item2Email = String.Empty Else .item2Email = tb_EmailAddress2.Text.Trim
                'Address 3
                If String.IsNullOrEmpty(tb_Premise3.Text.Trim) Then .item3Address1 = String.Empty Else .item3Address1 = tb_Premise3.Text.Trim
                If String.IsNullOrEmpty(tb_Street3.Text.Trim) Then .item3Address2 = String.Empty Else .item3Address2 = tb_Street3.Text.Trim
                If String.IsNullOrEmpty(tb_Town3.Text.Trim) Then .item3Address3 = String.Empty Else .item3Address3 = tb_Town3.Text.Trim
                If String.IsNullOrEmpty(tb_County3.Text.Trim) Then .item3Address4 = String.Empty Else .item3Address4 = tb_County3.Text.Trim
                If String.IsNullOrEmpty(tb_Postcode3.Text.Trim) Then .item3Postcode = String.Empty Else .item3Postcode = tb_Postcode3.Text.Trim
                If String.IsNullOrEmpty(MCountryCombo3.Value) Then ._3Country = String.Empty Else ._3Country = MCountryCombo3.Value
                If String.IsNullOrEmpty(tb_ContactName3.Text.Trim) Then .item3Contact = String.Empty Else .item3Contact = tb_ContactName3.Text.Trim
                If String.IsNullOrEmpty(tb_Salutation3.Text.Trim) Then .item3Salutation = String.Empty Else .item3Salutation = tb_Salutation3.Text.Trim
                If String.IsNullOrEmpty(tb_ContactTelephone3.Text.Trim) Then .item3Telephone = String.Empty Else .item3Telephone = tb_ContactTelephone3.Text.Trim
                If String.IsNullOrEmpty(tb_ContactFax3.Text.Trim) Then .item3Fax = String.Empty Else .item3Fax = tb_ContactFax3.Text.Trim
                If String.IsNullOrEmpty(tb_Mobile3.Text.Trim) Then .item3Mobile = String.Empty Else .item3Mobile = tb_Mobile3.Text.Trim
                If String.IsNullOrEmpty(tb_EmailAddress3.Text.Trim) Then .item3Email = String.Empty Else .item3Email = tb_EmailAddress3.Text.Trim

                ' An unselected preference combo stores an empty string. Otherwise its selected
                ' value is stored trimmed.
                If cbo_CommPreference.SelectedValue Is Nothing Then
                    .communication_preference = String.Empty
                Else
                    .communication_preference = cbo_CommPreference.SelectedValue.Trim
                End If

            End With

        Catch ex As Exception
            ' The exception is rethrown unchanged, so callers see the original failure and its
            ' stack.
            Throw
        End Try
        Return workrow
    End Function

    ''' <summary>
    ''' Calls the BLL to add a single row to the CVOfficers table in the database
    ''' </summary>
    Private Function Add_Officer(Optional ByVal CreatePSCRow As Boolean = False) As Boolean
        ' Returns True only when the BLL Add reports 0. The key lookup and link registration
        ' further down still run when Add returns another value.
        Dim retVal As Boolean = False
        Dim RepID As String = String.Empty
        Dim officerType As String = String.Empty
        Dim [cType] As String = String.Empty
        'Add to the "Link" too!
        Dim new_Officer As New CMDBAssociation.Association
        Dim tblPSC_Officer As New ClientManager_DAL.ds_ClientManager.CVOfficersDataTable
        ' A fresh GUID is written into the row's RepId so that, after the insert, the row can be
        ' found again by it and its database-assigned CVOfficerID read back.
        RepID = GlobalFunctions.CreateSafeGUID
        Try
            Dim result As Integer = 0
            'lets just get in quickly and update the CVOfficers Table first
            Dim newOfficerRow As ClientManager_DAL.ds_ClientManager.CVOfficersRow
            ' A PSC row goes into a new local table, so only that row is passed to Add. A normal
            ' officer is added to tbl_CVofficers, and that whole table is passed to Add.
            If CreatePSCRow Then
                newOfficerRow = tblPSC_Officer.NewRow()
            Else
                newOfficerRow = tbl_CVofficers.NewRow
            End If
            With newOfficerRow
                ' The company and person keys are set before PopulateOfficer runs. PopulateOfficer
                ' fills everything else but never touches these three columns.
                .CompanyID = General_SelectedClient.RefNo
                .OfficerRefno = PersonKey
                .RepId = RepID
            End With
            If CreatePSCRow Then
                ' PSCRow must point at the new row before PopulateOfficer is called.
                ' PopulateOfficer tells the PSC row apart only by ReferenceEquals with PSCRow.
                ' Without this assignment the row would be filled from the non-PSC controls and a
                ' mode-based type ID.
                PSCRow = newOfficerRow
                PopulateOfficer(PSCRow)
                tblPSC_Officer.Rows.Add(PSCRow)
                result = oCVofficersBLL.Add(tblPSC_Officer)
            Else
                PopulateOfficer(newOfficerRow)
                tbl_CVofficers.Rows.Add(newOfficerRow)
                result = oCVofficersBLL.Add(tbl_CVofficers)
            End If
            If result = 0 Then retVal = True

        Catch ex As Exception
            Throw
        End Try
        ' The second phase looks up the row just saved, stores its key, and records the link.
        Dim tblNewOfficer As New ClientManager_DAL.ds_ClientManager.CVOfficersDataTable
        Try

            ' Indexing row 0 throws if no row with this RepId was found, and the exception is
            ' rethrown to the caller.
            tblNewOfficer = oCVofficersBLL.GetBy_RepId(RepID)
            If CreatePSCRow Then
                ' The new key is stored only after PopulateOfficer has run. During population,
                ' PSCKey and _OfficerKey still hold their values from before this call, which is
                ' what PopulateOfficer's zero checks test.
                PSCKey = tblNewOfficer(0).CVOfficerID
            Else
                _OfficerKey = tblNewOfficer(0).CVOfficerID
            End If
            If Not CreatePSCRow Then
                ' The mode picks the officer label and context type passed to the link. For
                ' example, mode OFFICER, not LLP, with the officer-type group hidden and "Trustee"
                ' chosen in the charity combo gives "Trustee" and "Charity". Modes not listed here
                ' leave both strings empty, and those empty strings are still passed on.
                Select Case _MyMode
                    Case Modes.CHARITYOFFICER, Modes.LLPMEMBER, Modes.OFFICER
                        If _Is_LLP Then
                            officerType = "Member"
                            [cType] = "Company"
                        Else
                            ' A visible officer-type group means the company director/secretary
                            ' radios apply. When it is hidden, the charity officer combo decides
                            ' instead.
                            If gp_OfficerType.Visible Then
                                If rb_Is_Director.Checked Then
                                    officerType = sDirector
                                    [cType] = "Company"
                                Else
                                    officerType = "Company Secretary"
                                    [cType] = "Company"
                                End If
                            Else
                                ' Only the exact values "Secretary" and "Trustee" are matched. Any
                                ' other value, including no selection, records a director under
                                ' "Charity".
                                Select Case cbo_CharityOfficerType.SelectedValue
                                    Case "Secretary"
                                        officerType = "Secretary"
                                        [cType] = "Charity"
                                    Case "Trustee"
                                        officerType = "Trustee"
                                        [cType] = "Charity"
                                    Case Else
                                        officerType = sDirector
                                        [cType] = "Charity"
                                End Select
                            End If
                        End If

                    Case Modes.SHAREHOLDER
                        officerType = "Member"
                        [cType] = "Company"
                        ' A new shareholder link resets SharesKey to 0.
                        SharesKey = 0
                    Case Modes.PARTNERSHIPMEMBER
                        officerType = "Partner"
                        [cType] = "Partnership"
                    Case Modes.TRUSTEE
                        officerType = "Trustee"
                        [cType] = "Trust"
                    Case Modes.PSC
                        officerType = "PSC"
                        If _Is_LLP Then
                            [cType] = "Company"
                        Else
                            ' In PSC mode a non-LLP client counts as a charity only for these
                            ' three exact type names, compared in lowercase.
                            If General_SelectedClient.Type.ToLower = "charity incorporated" Or _
                                General_SelectedClient.Type.ToLower = "charity unincorporated" Or _
                                General_SelectedClient.Type.ToLower = "charitable trust" Then
                                [cType] = "Charity"
                            Else
                                [cType] = "Company"
                            End If
                        End If
                End Select
                ' The non-PSC link uses _OfficerKey, just read back from the inserted row.
                new_Officer.AddCVOfficerToLinkManagement(General_SelectedClient.RefNo,
                                                        officerType, PersonKey, _OfficerKey,
                                                        [cType])
            Else
                ' The separate PSC row always links as "PSC". Here any client type starting with
                ' "charit" counts as a charity. That is broader than the three exact names checked
                ' in PSC mode above, so a type such as "charitable company" gives "Charity" here
                ' but "Company" there.
                officerType = "PSC"
                If _Is_LLP Then
                    [cType] = "Company"
                Else
                    If General_SelectedClient.Type.ToLower.StartsWith("charit") Then
                        [cType] = "Charity"
                    Else
                        [cType] = "Company"
                    End If
                End If
                new_Officer.AddCVOfficerToLinkManagement(General_SelectedClient.RefNo, officerType,
                                                         PersonKey, PSCKey, [cType])

            End If

        Catch ex As Exception
            Throw
        End Try
        Return retVal
    End Function
    ''' <summary>
    ''' An LLP always gives MEMBER. For a non-charity, the director radio gives DIRECTOR and the
    ''' secretary radio gives SECRETARY; if neither is checked, the DIRECTOR default stays. For a
    ''' charity type (starting with "charit"), the combo value is lowercased and matched, with
    ''' anything unmatched giving DIRECTOR.
    ''' </summary>
    Private Function SetOfficerType() As OfficerType
        Dim oType As OfficerType = OfficerType.DIRECTOR
        If _Is_LLP Then
            oType = OfficerType.MEMBER
        Else
            If Not General_SelectedClient.Type.ToLower.StartsWith("charit") Then
                If rb_Is_Director.Checked Then
                    oType = OfficerType.DIRECTOR
                Else
                    If rb_Is_Secretary.Checked Then oType = OfficerType.SECRETARY
                End If
            Else
                ' With nothing selected in the charity combo, the DIRECTOR default is kept.
                If cbo_CharityOfficerType.SelectedValue Is Nothing Then
                    oType = OfficerType.DIRECTOR 'just in case
                Else
                    Dim temp As String = cbo_CharityOfficerType.SelectedValue.ToString.ToLower()
                    Select Case temp
                        Case "secretary"
                            oType = OfficerType.SECRETARY
                        Case "trustee"
                            oType = OfficerType.TRUSTEE
                        Case Else
                            oType = OfficerType.DIRECTOR
                    End Select
                End If
            End If
        End If
        Return oType
    End Function

    ''' <summary>
    ''' Writes into the row passed in and returns that same row. Whether a row is the PSC row is
    ''' decided only by reference equality with PSCRow, so callers must set PSCRow first for a PSC
    ''' row.
    ''' </summary>
    Function PopulateOfficer(ByRef workrow As ClientManager_DAL.ds_ClientManager.CVOfficersRow) As ClientManager_DAL.ds_ClientManager.CVOfficersRow
        With workrow

            ' The type ID is set only while _OfficerKey is 0, meaning no officer has yet been
            ' saved from this form. Fixed IDs are used for shareholder, partnership member,
            ' trustee and PSC modes. Any other mode takes the enum from SetOfficerType.
            If _OfficerKey = 0 Then
                Select Case _MyMode
                    Case Modes.SHAREHOLDER
                        .OfficerTypeID = 5
                    Case Modes.PARTNERSHIPMEMBER
                        .OfficerTypeID = 6
                    Case Modes.TRUSTEE
                        .OfficerTypeID = 8
                    Case Modes.PSC
                        .OfficerTypeID = 9
                    Case Else
                        .OfficerTypeID = SetOfficerType()
                End Select
            End If
            ' Worked case: Add_Officer() followed by Add_Officer(True). The first call sets
            ' _OfficerKey, so during the second call the mode block above is skipped and only this
            ' check gives the PSC row type 9. If PSCKey is already nonzero, neither block assigns
            ' a type.
            If PSCKey = 0 Then
                If ReferenceEquals(workrow, PSCRow) Then .OfficerTypeID = 9
            End If
            Dim sTitle As String = String.Empty
            ' Title, forenames and surname are joined with spaces and then trimmed, so an empty
            ' title leaves no leading space. Inner gaps survive, though: title "Mr", blank
            ' forenames and surname "X" give "Mr  X" with two spaces.
            If Not String.IsNullOrEmpty(MTitle.Value) Then sTitle = MTitle.Value.ToString.Trim
            .PersonName = Trim(sTitle & " " & tb_Forenames.Text + " " + tb_Surname.Text)
            If _IsHuman Then
                .IsCorporation = False
                ' A date of birth that is the empty mask, the bare "  /  /", or anything IsDate
                ' rejects is stored as null. Otherwise the text is converted using the current
                ' culture's date format.
                If tb_Dob.Text.Trim = General.UI.EmptyDateMask OrElse tb_Dob.Text = "  /  /" OrElse Not IsDate(tb_Dob.Text.Trim) Then
                    .SetDateOfBirthNull()
                Else
                    .DateOfBirth = CType(tb_Dob.Text, Date)
                End If
                'Officer Address Type
                If Not ReferenceEquals(workrow, PSCRow) Then
                    If _MyMode = Modes.PSC Then
                        If rb_ResidentialAddressPSC.Checked Then
                            .OfficerAddressType = "RES"
                        Else
                            .OfficerAddressType = "REG"
                        End If
                    Else
                        If rb_ResidentailAddress.Checked Then
                            .OfficerAddressType = "RES"
                        Else
                            If rb_RegisteredOfficeAddress.Checked Then
                                .OfficerAddressType = "REG"
                            Else
                                .OfficerAddressType = "OTH"
                            End If
                        End If
                    End If
                Else
                    If rb_ResidentialAddressPSC.Checked Then
                        .OfficerAddressType = "RES"
                    Else
                        .OfficerAddressType = "REG"
                    End If
                End If
            Else
                ' Corporate officers always get REG, and their date of birth is not touched.
                .IsCorporation = True
                .OfficerAddressType = "REG"
            End If
            .UseDefaultAuth = cb_UseDefaultAuth.CheckState
            .Auth1_Text = dd_OfficerAuth1.SelectedItem
            .Auth2_Text = dd_OfficerAuth2.SelectedItem
            .Auth3_Text = dd_OfficerAuth3.SelectedItem
            .Auth1_Value = tb_OfficerAuth1.Text
            .Auth2_Value = tb_OfficerAuth2.Text
            .Auth3_Value = tb_OfficerAuth3.Text
            .ConsentToAct = cb_ConsentToAct.Checked

            ' The global debug flag decides whether nationality is read from the combo or from the
            ' plain text box.
            If ModGlobal.PMDebugNationality Then
                .Nationality = cbo_Nationality.Text
            Else
                .Nationality = tb_Nationality.Text
            End If

            .Occupation = tb_OfficerOccupation.Text
            ' Non-PSC officers take their dates from the appointed and left pickers. PSC mode and
            ' the PSC row use the PSC From and To pickers instead.
            If Not ReferenceEquals(workrow, PSCRow) Then
                If _MyMode <> Modes.PSC Then
                    If cDateAppointed.IsNullDate Then
                        .SetDateAppointedNull()
                    Else
                        .DateAppointed = cDateAppointed.Value
                    End If
                    If cdateLeft.IsNullDate Then
                        .SetDateResignedNull()
                    Else
                        .DateResigned = cdateLeft.Value
                    End If
                Else    ' If _MyMode = Modes.psc
                    If cc_PSCFrom.IsNullDate Then
                        .SetDateAppointedNull()
                    Else
                        .DateAppointed = cc_PSCFrom.Value
                        ' Setting a PSC start date has side effects. If the company has an active
                        ' PSC statement, that statement is ended at the start date under the
                        ' current user code and then reset. This runs during population, before
                        ' Add_Officer passes the row to Add.
                        If clsConditionManager.HasActiveCompanyStatement(General_SelectedClient.RefNo) Then
                            clsConditionManager.SetCurrentPSCCompanyStatementDateTo(General_SelectedClient.RefNo, cc_PSCFrom.Value, ClientManager_BLL.ClsUser.sUserCode)
                            clsConditionManager.ResetCompanyPSCStatement(General_SelectedClient.RefNo)
                        End If
                    End If
                    If cc_PSCTo.IsNullDate Then
                        .SetDateResignedNull()
                    Else
                        .DateResigned = cc_PSCTo.Value
                    End If
                End If
            Else
                If cc_PSCFrom.IsNullDate Then
                    .SetDateAppointedNull()
                Else
                    .DateAppointed = cc_PSCFrom.Value
                    If clsConditionManager.HasActiveCompanyStatement(General_SelectedClient.RefNo) Then
                        clsConditionManager.SetCurrentPSCCompanyStatementDateTo(General_SelectedClient.RefNo, cc_PSCFrom.Value, ClientManager_BLL.ClsUser.sUserCode)
                        clsConditionManager.ResetCompanyPSCStatement(General_SelectedClient.RefNo)
                    End If
                End If
                If cc_PSCTo.IsNullDate Then
                    .SetDateResignedNull()
                Else
                    .DateResigned = cc_PSCTo.Value
                End If
            End If


            ' The LLP member reference and designated-member state are written for every row,
            ' whatever the mode.
            .LLP_CH_Member_Refno = tb_CH_MemberRefNo.Text
            .LLP_DesignatedMember = cb_DesignatedMember.CheckState

            ' Filing flags come from the officer controls for ordinary rows and from the
            ' PSC-suffixed controls for PSC rows. In both cases, filed dates that fail IsDate
            ' become null.
            If Not ReferenceEquals(workrow, PSCRow) Then

                If _MyMode <> Modes.PSC Then
                    .Appointed_DataChanged = cb_Appointed_DataChanged.Checked
                    .Appointed_Filed = cb_Appointed_Filed.Checked
                    If IsDate(tb_Appointed_DateFiled.Text) Then
                        .Appointed_DateFiled = CType(tb_Appointed_DateFiled.Text, Date)
                    Else
                        .SetAppointed_DateFiledNull()
                    End If
                    .Resigned_DataChanged = cb_Resigned_DataChanged.Checked
                    .Resigned_Filed = cb_Resigned_Filed.Checked
                    If IsDate(tb_Resigned_DateFiled.Text) Then
                        .Resigned_DateFiled = CType(tb_Resigned_DateFiled.Text, Date)
                    Else
                        .SetResigned_DateFiledNull()
                    End If
                    ' JointShareHolding is written only in this branch. For PSC rows it keeps
                    ' whatever value the row already had.
                    .JointShareHolding = cb_Add_JSHNames.Checked
                Else
                    ' In PSC mode, LLPMemberStat_DataChanged carries the PSC event data-changed
                    ' checkbox.
                    .LLPMemberStat_DataChanged = cb_PSCEvent_DataChanged.Checked
                    .Appointed_DataChanged = cb_Appointed_DataChangedPSC.Checked
                    .Appointed_Filed = cb_Appointed_FiledPSC.Checked
                    If IsDate(tb_Appointed_DateFiledPSC.Text) Then
                        .Appointed_DateFiled = CType(tb_Appointed_DateFiledPSC.Text, Date)
                    Else
                        .SetAppointed_DateFiledNull()
                    End If
                    .Resigned_DataChanged = cb_Resigned_DataChangedPSC.Checked
                    .Resigned_Filed = cb_Resigned_FiledPSC.Checked
                    If IsDate(tb_Resigned_DateFiledPSC.Text) Then
                        .Resigned_DateFiled = CType(tb_Resigned_DateFiledPSC.Text, Date)
                    Else
                        .SetResigned_DateFiledNull()
                    End If
                End If
            Else
                .LLPMemberStat_DataChanged = cb_PSCEvent_DataChanged.Checked
                .Appointed_DataChanged = cb_Appointed_DataChangedPSC.Checked
                .Appointed_Filed = cb_Appointed_FiledPSC.Checked
                If IsDate(tb_Appointed_DateFiledPSC.Text) Then
                    .Appointed_DateFiled = CType(tb_Appointed_DateFiledPSC.Text, Date)
                Else
                    .SetAppointed_DateFiledNull()
                End If
                .Resigned_DataChanged = cb_Resigned_DataChangedPSC.Checked
                .Resigned_Filed = cb_Resigned_FiledPSC.Checked
                If IsDate(tb_Resigned_DateFiledPSC.Text) Then
                    .Resigned_DateFiled = CType(tb_Resigned_DateFiledPSC.Text, Date)
                Else
                    .SetResigned_DateFiledNull()
                End If
            End If
            ' PSC conditions are filled for PSC mode or the PSC row. PSCCondition5 is set first
            ' because conditions 1 and 2 are translated using PSCCondition5 plus 1, with the LLP
            ' flag choosing condition type A or Secretary. Changing the "PSC for" selection
            ' therefore changes which ref numbers the combo selections turn into.
            If (_MyMode = Modes.PSC OrElse ReferenceEquals(workrow, PSCRow)) Then
                If cb_PSCFor.Checked Then
                    ' The trust/firm text is compared in lowercase with "a firm". Any other text
                    ' gives ListedLegalEntity.
                    If cbo_TrustOrFirm.Text.ToLower() = "a firm" Then
                        workrow.PSCCondition5 = ClientManager_BLL.PSCType.Firm
                    Else
                        workrow.PSCCondition5 = ClientManager_BLL.PSCType.ListedLegalEntity
                    End If
                Else
                    workrow.PSCCondition5 = 0   'None
                End If

                .PSCCondition1 = TranslateStatement_OrdinalToRefNo(workrow.PSCCondition5 + 1,
                                                                   IIf(Me.Is_LLP, ClientManager_BLL.ConditionType.A, ClientManager_BLL.ConditionType.Secretary), 1, CLng(cbo_Condition1.SelectedValue))
                .PSCCondition2 = TranslateStatement_OrdinalToRefNo(workrow.PSCCondition5 + 1,
                                                                   IIf(Me.Is_LLP, ClientManager_BLL.ConditionType.A, ClientManager_BLL.ConditionType.Secretary), 2, CLng(cbo_Condition2.SelectedValue))
                ' When conditions 3 and 4 are checked, their RefNo is read from the DataRow held
                ' in the checkbox Tag, so the Tag must hold such a row. When unchecked, they are
                ' stored as 0.
                If cb_Condition3.Checked Then
                    .PSCCondition3 = CType(cb_Condition3.Tag, DataRow)("RefNo")
                Else
                    .PSCCondition3 = 0 'reset to nothing
                End If
                If cb_Condition4.Checked Then
                    .PSCCondition4 = CType(cb_Condition4.Tag, DataRow)("RefNo")
                Else
                    .PSCCondition4 = 0 'reset to nothing
                End If

                ' Status is always translated with PSCType.PSC, the Status condition type and the
                ' fixed position 9.
                .PSCStatus = TranslateStatement_OrdinalToRefNo(ClientManager_BLL.PSCType.PSC, ClientManager_BLL.ConditionType.Status, 9, CLng(cbo_PSCStatus.SelectedValue))

                ' Only the date part of the conditions-from value is kept, so any time of day is
                ' dropped.
                If cc_ConditionsFrom.IsNullDate Then
                    .SetPSCDateChangedNull()
                Else
                    .PSCDateChanged = cc_ConditionsFrom.Value.Date
                End If
            End If
        End With
        ' The returned row is the same object that was passed in, already modified.
        Return workrow
    End Function
#End Region

End Class
