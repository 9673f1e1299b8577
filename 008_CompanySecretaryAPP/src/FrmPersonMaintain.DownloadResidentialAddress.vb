' Two download routines reconcile the address entered on this person form with the address held at
' Companies House. PopulateResidentialAddressForDownloadPSC takes the Companies House side from
' the PSCDownload row. PopulateResidentialAddressForDownloadOfficer takes it from the residential
' fields of pOfficer. Both run only when Is_Download and CHOfficerFound are set, and both compare
' the two addresses as one collapsed line plus a country value. On a mismatch, a new person
' (Person_Key = 0) gets the Companies House values written into the fields, which are then locked.
' An existing person keeps the form values: the Companies House values go into the sTB_*_FlipVal
' fields and tooltips, and an entry is added to m_lstOfficerDDiffs.
Imports ClientManager_BLL.Utility
Imports ClientManager_BLL
Imports CompanySecretary_APP.CHFilerClasses

Partial Public Class FrmPersonMaintain
    Inherits System.Windows.Forms.Form

#Region "Member Variables"

    'Officer fields to keep track of original values of address fields on flipp 

#End Region 'Member Variables

#Region "Controls"
#End Region 'Controls

#Region "Methods"
    ''' <summary>
    ''' Returns True only when the form address and the PSCDownload residential address differ; it
    ''' returns False when they match or when the download conditions are not met. Human persons use
    ''' the tb_* fields and MCountryCombo. Other persons use the tb_*3 fields and MCountryCombo3.
    ''' </summary>
    Private Function PopulateResidentialAddressForDownloadPSC() As Boolean
        ' Despite its name, this flag is set True only in the mismatch branch, for both new and
        ' existing persons. The later difference entry and the return value depend on it.
        Dim ServiceAddressSame As Boolean = False
        Dim strCH_Address As String
        Dim UnAssignedControls As New List(Of Control)
        Dim UnAssignedFields As New List(Of String)

        'Download
        If Is_Download Then
            If CHOfficerFound Then
                Dim dsPSC As Data.DataRow = PSCDownload

                'Compare service address on PM to the address from CH
                'If different, put the CH address as the service address

                'Service address
                Dim PM_OFFICER_ADRESS As CHFilerClasses.AddressBaseType
                Dim MM_OFFICER_Address As CHFilerClasses.AddressBaseType

                ' The same lookup instance turns combo and download values into country codes for
                ' the comparison, and turns codes back into names for tooltips and difference
                ' text.
                Dim clsCountryLookups As New CountryLookups

                PM_OFFICER_ADRESS = New CHFilerClasses.AddressBaseType
                With PM_OFFICER_ADRESS

                    ' _IsHuman chooses the field set that is read here. The same choice is
                    ' repeated for every later write, colour change and read-only change, so both
                    ' sides always refer to the same group of controls.
                    If _IsHuman = True Then
                        .Premise = tb_Premise.Text
                        .Street = tb_Street.Text
                        .PostTown = tb_Town.Text
                        .County = tb_County.Text
                        .Postcode = tb_Postcode.Text

                        ' A blank combo text becomes "UNDEF" rather than being passed to the
                        ' lookup. The Companies House side does the same, so two addresses that
                        ' both lack a country compare equal on country.
                        If Not String.IsNullOrEmpty(MCountryCombo.Text) Then
                            .Item = clsCountryLookups.bo_GetCountryCode(CStr(MCountryCombo.Value))
                        Else
                            .Item = "UNDEF"
                        End If
                    Else
                        .Premise = tb_Premise3.Text
                        .Street = tb_Street3.Text
                        .PostTown = tb_Town3.Text
                        .County = tb_County3.Text
                        .Postcode = tb_Postcode3.Text

                        ' This is the non-human counterpart of the country rule above, read from
                        ' MCountryCombo3.
                        If Not String.IsNullOrEmpty(MCountryCombo3.Text) Then
                            .Item = clsCountryLookups.bo_GetCountryCode(CStr(MCountryCombo3.Value))
                        Else
                            .Item = "UNDEF"
                        End If
                    End If
                End With

                'service address from CH
                MM_OFFICER_Address = New CHFilerClasses.AddressBaseType

                With MM_OFFICER_Address
                    ' NzString turns a null or DBNull column into "", so a missing address line
                    ' never breaks the comparison. The Companies House side always comes from the
                    ' R-prefixed columns, whichever field set the form uses.
                    .Premise = GlobalFunctions.NzString(PSCDownload("RAddress1"), "")
                    .Street = GlobalFunctions.NzString(PSCDownload("RAddress2"), "")
                    .PostTown = GlobalFunctions.NzString(PSCDownload("RAddress3"), "")
                    .County = GlobalFunctions.NzString(PSCDownload("RAddress4"), "")
                    .Postcode = GlobalFunctions.NzString(PSCDownload("RPostcode"), "")

                    ' The emptiness test goes through NzString, so the raw CStr below runs only on
                    ' a column that holds a non-empty value.
                    If Not String.IsNullOrEmpty(GlobalFunctions.NzString(PSCDownload("RCountry"), "")) Then
                        .Item = clsCountryLookups.bo_GetCountryCode(CStr(PSCDownload("RCountry")))
                    Else
                        .Item = "UNDEF"
                    End If

                End With

                ' Both addresses pass through the same CollapseAddressToLine call, with the same
                ' separator and case option, and the country codes are kept apart. AddressesMatch
                ' therefore compares like with like, whatever capitals or spacing the user typed.
                Dim PMResidentialAddressLine As String = ClientManager_BLL.Utility.CollapseAddressToLine(" ", VbStrConv.Lowercase, PM_OFFICER_ADRESS.Premise, PM_OFFICER_ADRESS.Street, PM_OFFICER_ADRESS.PostTown, PM_OFFICER_ADRESS.County, PM_OFFICER_ADRESS.Postcode)
                Dim PMResidentialCountryline As String = PM_OFFICER_ADRESS.Item.ToString
                Dim MMResidentialAddressLine As String = ClientManager_BLL.Utility.CollapseAddressToLine(" ", VbStrConv.Lowercase, MM_OFFICER_Address.Premise, MM_OFFICER_Address.Street, MM_OFFICER_Address.PostTown, MM_OFFICER_Address.County, MM_OFFICER_Address.Postcode)
                Dim MMResidentialCountryline As String = MM_OFFICER_Address.Item.ToString


                'Comare ClientManager Service Address to Companies House Service Address
                If Not ClientManager_BLL.Utility.AddressesMatch(PMResidentialAddressLine, PMResidentialCountryline, MMResidentialAddressLine, MMResidentialCountryline) Then
                    'Addresses do not match
                    If Person_Key = 0 Then

                        ' Branch for a new person (Person_Key = 0). Nothing is kept from the form:
                        ' the tooltips are cleared, and the Companies House values replace what
                        ' was typed.
                        strCH_Address = ""

                        If _IsHuman Then
                            ToolTip1.SetToolTip(tb_Premise, strCH_Address)
                            ToolTip1.SetToolTip(tb_Street, strCH_Address)
                            ToolTip1.SetToolTip(tb_Town, strCH_Address)
                            ToolTip1.SetToolTip(tb_County, strCH_Address)
                            ToolTip1.SetToolTip(tb_Postcode, strCH_Address)
                            ToolTip1.SetToolTip(MCountryCombo, strCH_Address)

                            'Fill the data
                            tb_Premise.Text = MM_OFFICER_Address.Premise
                            tb_Street.Text = MM_OFFICER_Address.Street
                            tb_Town.Text = MM_OFFICER_Address.PostTown
                            tb_County.Text = MM_OFFICER_Address.County
                            tb_Postcode.Text = MM_OFFICER_Address.Postcode
                            ' The combo receives the country code produced by bo_GetCountryCode,
                            ' not a country name.
                            MCountryCombo.Value = MM_OFFICER_Address.Item
                        Else
                            ToolTip1.SetToolTip(tb_Premise3, strCH_Address)
                            ToolTip1.SetToolTip(tb_Street3, strCH_Address)
                            ToolTip1.SetToolTip(tb_Town3, strCH_Address)
                            ToolTip1.SetToolTip(tb_County3, strCH_Address)
                            ToolTip1.SetToolTip(tb_Postcode3, strCH_Address)
                            ToolTip1.SetToolTip(MCountryCombo3, strCH_Address)

                            'Fill the data
                            tb_Premise3.Text = MM_OFFICER_Address.Premise
                            tb_Street3.Text = MM_OFFICER_Address.Street
                            tb_Town3.Text = MM_OFFICER_Address.PostTown
                            tb_County3.Text = MM_OFFICER_Address.County
                            tb_Postcode3.Text = MM_OFFICER_Address.Postcode
                            MCountryCombo3.Value = MM_OFFICER_Address.Item
                        End If
                        ' Khaki is the marker used at the end of the method: every text box left
                        ' Khaki there becomes read-only. A new person therefore cannot edit an
                        ' address taken from Companies House.
                        If _IsHuman Then
                            tb_Premise.BackColor = Drawing.Color.Khaki
                            tb_Street.BackColor = Drawing.Color.Khaki
                            tb_Town.BackColor = Drawing.Color.Khaki
                            tb_County.BackColor = Drawing.Color.Khaki
                            tb_Postcode.BackColor = Drawing.Color.Khaki
                            MCountryCombo.BackColor = Drawing.Color.Khaki
                        Else
                            tb_Premise3.BackColor = Drawing.Color.Khaki
                            tb_Street3.BackColor = Drawing.Color.Khaki
                            tb_Town3.BackColor = Drawing.Color.Khaki
                            tb_County3.BackColor = Drawing.Color.Khaki
                            tb_Postcode3.BackColor = Drawing.Color.Khaki
                            MCountryCombo3.BackColor = Drawing.Color.Khaki
                        End If
                    Else
                        ' Branch for an existing person. The form keeps its stored address, and
                        ' the tooltip shows the Companies House address one part per line, ending
                        ' with the country name looked up from its code.
                        strCH_Address = MM_OFFICER_Address.Premise & vbCrLf & MM_OFFICER_Address.Street & vbCrLf & MM_OFFICER_Address.PostTown & vbCrLf & MM_OFFICER_Address.County & vbCrLf & MM_OFFICER_Address.Postcode & vbCrLf & clsCountryLookups.GetCountryFromCode(CStr(MM_OFFICER_Address.Item))

                        'Tooltips
                        If _IsHuman Then
                            ToolTip1.SetToolTip(tb_Premise, strCH_Address)
                            ToolTip1.SetToolTip(tb_Street, strCH_Address)
                            ToolTip1.SetToolTip(tb_Town, strCH_Address)
                            ToolTip1.SetToolTip(tb_County, strCH_Address)
                            ToolTip1.SetToolTip(tb_Postcode, strCH_Address)
                            ToolTip1.SetToolTip(MCountryCombo, strCH_Address)
                        Else
                            ToolTip1.SetToolTip(tb_Premise3, strCH_Address)
                            ToolTip1.SetToolTip(tb_Street3, strCH_Address)
                            ToolTip1.SetToolTip(tb_Town3, strCH_Address)
                            ToolTip1.SetToolTip(tb_County3, strCH_Address)
                            ToolTip1.SetToolTip(tb_Postcode3, strCH_Address)
                            ToolTip1.SetToolTip(MCountryCombo3, strCH_Address)
                        End If
                        'Change the addres in this fields to the address from CH
                        'and store the PM addres in this fields that are not visible
                        'to flip the values

                        'Address
                        sTB_Premise_FlipVal = MM_OFFICER_Address.Premise
                        sTB_Street_FlipVal = MM_OFFICER_Address.Street
                        sTB_PostTown_FlipVAl = MM_OFFICER_Address.PostTown
                        sTB_County_FlipVal = MM_OFFICER_Address.County
                        sTB_Postcode_FlipVal = MM_OFFICER_Address.Postcode
                        sTB_CountryCode_FlipVal = CStr(MM_OFFICER_Address.Item)

                        ' LightSteelBlue marks the fields as differing without locking them,
                        ' because the read-only test at the end checks only for Khaki.
                        If _IsHuman Then
                            tb_Premise.BackColor = Drawing.Color.LightSteelBlue
                            tb_Street.BackColor = Drawing.Color.LightSteelBlue
                            tb_Town.BackColor = Drawing.Color.LightSteelBlue
                            tb_County.BackColor = Drawing.Color.LightSteelBlue
                            tb_Postcode.BackColor = Drawing.Color.LightSteelBlue
                            MCountryCombo.BackColor = Drawing.Color.LightSteelBlue
                        Else
                            tb_Premise3.BackColor = Drawing.Color.LightSteelBlue
                            tb_Street3.BackColor = Drawing.Color.LightSteelBlue
                            tb_Town3.BackColor = Drawing.Color.LightSteelBlue
                            tb_County3.BackColor = Drawing.Color.LightSteelBlue
                            tb_Postcode3.BackColor = Drawing.Color.LightSteelBlue
                            MCountryCombo3.BackColor = Drawing.Color.LightSteelBlue
                        End If
                    End If

                    ' This line is reached from both mismatch branches, so a new person also
                    ' returns True. Only the Person_Key test below keeps new persons out of the
                    ' difference list.
                    ServiceAddressSame = True

                Else
                    ' Addresses match. The mandatory colouring is applied first, and then street,
                    ' county and postcode are forced to White, which overrides whatever colour
                    ' that call gave them.
                    If _IsHuman Then
                        SetMandatoryControlColor(Mandatory.ResidentialAddress)

                        tb_Street.BackColor = System.Drawing.Color.White
                        tb_County.BackColor = System.Drawing.Color.White
                        tb_Postcode.BackColor = System.Drawing.Color.White
                    Else
                        SetMandatoryControlColor(Mandatory.RegisteredAddress)
                        tb_Street3.BackColor = System.Drawing.Color.White
                        tb_County3.BackColor = System.Drawing.Color.White
                        tb_Postcode3.BackColor = System.Drawing.Color.White
                    End If

                End If

                'if service addresses are not same
                If Person_Key <> 0 Then
                    If ServiceAddressSame Then
                        Dim bCOrp As Boolean = GlobalFunctions.NzBoolean(PSCDownload("IsCorporation"), False)
                        'add to download differences for review
                        Dim strOriginalAddress As String = (CollapseAddressToLine(" ", VbStrConv.ProperCase, PM_OFFICER_ADRESS.Premise, PM_OFFICER_ADRESS.Street, PM_OFFICER_ADRESS.PostTown, PM_OFFICER_ADRESS.County).Trim & " " & StrConv(PM_OFFICER_ADRESS.Postcode, VbStrConv.Uppercase).Trim & " " & StrConv(clsCountryLookups.GetCountryFromCode(CStr(PM_OFFICER_ADRESS.Item)), VbStrConv.ProperCase).Trim).Trim
                        Dim strNewAddress As String = (CollapseAddressToLine(" ", VbStrConv.ProperCase, MM_OFFICER_Address.Premise, MM_OFFICER_Address.Street, MM_OFFICER_Address.PostTown, MM_OFFICER_Address.County).Trim & " " & StrConv(MM_OFFICER_Address.Postcode, VbStrConv.Uppercase).Trim & " " & StrConv(clsCountryLookups.GetCountryFromCode(CStr(MM_OFFICER_Address.Item)), VbStrConv.ProperCase).Trim).Trim

                        Dim df As AddressDownloadDifference
                        If _IsHuman Then
                            ' The lookup is by field name, so at most one residential entry is
                            ' added. If an entry already exists it is left untouched, and a repeat
                            ' call does not refresh its text.
                            df = m_lstOfficerDDiffs.Find(Function(x) x.FieldName = Utility.OfficerFields.OfficerResidentialAddress.ToString)
                            If df Is Nothing Then

                                df = New AddressDownloadDifference("Officer", "Residential Address", strOriginalAddress, strNewAddress, Utility.OfficerFields.OfficerResidentialAddress.ToString)
                                m_lstOfficerDDiffs.Add(df)
                            End If
                        Else
                            ' Non-human persons are filed under the registered-address field name
                            ' instead of the residential one.
                            df = m_lstOfficerDDiffs.Find(Function(x) x.FieldName = Utility.OfficerFields.OfficerRegisteredAddress.ToString)
                            'If is a corporation the original address is the regsitered office address
                            If df Is Nothing Then

                                df = New AddressDownloadDifference("Officer", "Registered Address", strOriginalAddress, strNewAddress, Utility.OfficerFields.OfficerRegisteredAddress.ToString)
                                m_lstOfficerDDiffs.Add(df)
                            End If
                        End If

                    End If

                End If

                ' Read-only is derived from colour alone. Fields turned Khaki above are locked.
                ' Fields that are LightSteelBlue or White after this pass, or coloured otherwise
                ' by the mandatory colouring, stay editable. The combos are not touched.
                If _IsHuman Then
                    tb_Premise.ReadOnly = (tb_Premise.BackColor = Drawing.Color.Khaki)
                    tb_Street.ReadOnly = (tb_Street.BackColor = Drawing.Color.Khaki)
                    tb_Town.ReadOnly = (tb_Town.BackColor = Drawing.Color.Khaki)
                    tb_County.ReadOnly = (tb_County.BackColor = Drawing.Color.Khaki)
                    tb_Postcode.ReadOnly = (tb_Postcode.BackColor = Drawing.Color.Khaki)
                Else
                    tb_Premise3.ReadOnly = (tb_Premise3.BackColor = Drawing.Color.Khaki)
                    tb_Street3.ReadOnly = (tb_Street3.BackColor = Drawing.Color.Khaki)
                    tb_Town3.ReadOnly = (tb_Town3.BackColor = Drawing.Color.Khaki)
                    tb_County3.ReadOnly = (tb_County3.BackColor = Drawing.Color.Khaki)
                    tb_Postcode3.ReadOnly = (tb_Postcode3.BackColor = Drawing.Color.Khaki)
                End If

            End If

        End If

        ' True means a mismatch was found. False covers a match, a non-download call and an
        ' officer not found.
        Return ServiceAddressSame
    End Function

    ''' <summary>
    ''' This is the officer counterpart of the PSC routine. It always uses the human field set and
    ''' takes the Companies House values from the residential properties of pOfficer.
    ''' </summary>
    Private Sub PopulateResidentialAddressForDownloadOfficer()
        Dim strCH_Address As String
        Dim UnAssignedControls As New List(Of Control)
        Dim UnAssignedFields As New List(Of String)
        Dim cl As New CountryLookups

        'Download
        If Is_Download Then
            If CHOfficerFound Then

                ' The address-check mode is set before the secretary test, so it is set for every
                ' found officer, including secretaries.
                m_enAddrCheck = AddressCheck.HomeService

                With pOfficer

                    ' Secretaries skip the whole comparison, regardless of how the type is
                    ' capitalised. Their fields are then only subject to the read-only pass at the
                    ' end.
                    If .OfficerType.ToLower <> "secretary" Then

                        'Compare service address on PM to the address from CH
                        'If different, put the CH address as the service address
                        Dim dbAddress As Address
                        Dim csAddress As Address
                        Dim ServiceAddressSame As Boolean = False

                        'Compare addresses and set flag
                        dbAddress = New Address(tb_Premise.Text, tb_Street.Text, tb_Town.Text, tb_County.Text, tb_Postcode.Text, CStr(MCountryCombo.Value))
                        csAddress = New Address(.ResidentialPremise, .ResidentialStreet, .ResidentialPostTown, .ResidentialCounty, .ResidentialPostcode, .ResidentialCountry)

                        Dim LineDB As String = CollapseAddressToLine(" ", VbStrConv.Lowercase, dbAddress.Premise, dbAddress.Street, dbAddress.Town, dbAddress.County, dbAddress.Postcode)
                        Dim CountryDB As String = dbAddress.Country
                        Dim LineCS As String = CollapseAddressToLine(" ", VbStrConv.Lowercase, csAddress.Premise, csAddress.Street, csAddress.Town, csAddress.County, csAddress.Postcode)
                        Dim CountryCS As String = csAddress.Country

                        'Comare DB address to CH Address
                        'ClientManager Service Address to Companies House Service Address
                        If Not AddressesMatch(LineDB, CountryDB, LineCS, CountryCS) Then
                            'Addresses do not match
                            If Person_Key = 0 Then

                                ' New-person branch: the Companies House residential values
                                ' overwrite the form and turn Khaki. Unlike the PSC routine,
                                ' ServiceAddressSame stays False here, so no difference entry is
                                ' made.
                                strCH_Address = ""
                                'registered office address
                                ToolTip1.SetToolTip(tb_Premise, strCH_Address)
                                ToolTip1.SetToolTip(tb_Street, strCH_Address)
                                ToolTip1.SetToolTip(tb_Town, strCH_Address)
                                ToolTip1.SetToolTip(tb_County, strCH_Address)
                                ToolTip1.SetToolTip(tb_Postcode, strCH_Address)
                                ToolTip1.SetToolTip(MCountryCombo, strCH_Address)
                                'Address
                                'Fill the data
                                tb_Premise.Text = .ResidentialPremise
                                tb_Street.Text = .ResidentialStreet
                                tb_Town.Text = .ResidentialPostTown
                                tb_County.Text = .ResidentialCounty
                                tb_Postcode.Text = .ResidentialPostcode
                                MCountryCombo.Value = .ResidentialCountry
                                tb_Premise.BackColor = Color.Khaki
                                tb_Street.BackColor = Color.Khaki
                                tb_Town.BackColor = Color.Khaki
                                tb_County.BackColor = Color.Khaki
                                tb_Postcode.BackColor = Color.Khaki
                                MCountryCombo.BackColor = Color.Khaki

                            Else
                                ' Existing-person branch: the tooltip lists the Companies House
                                ' address one part per line, ending with the country name looked
                                ' up from ResidentialCountry.
                                strCH_Address = .ResidentialPremise & vbCrLf & .ResidentialStreet & vbCrLf & .ResidentialPostTown & vbCrLf & .ResidentialCounty & vbCrLf & .ResidentialPostcode & vbCrLf & cl.GetCountryFromCode(.ResidentialCountry)

                                'registered office address
                                ToolTip1.SetToolTip(tb_Premise, strCH_Address)
                                ToolTip1.SetToolTip(tb_Street, strCH_Address)
                                ToolTip1.SetToolTip(tb_Town, strCH_Address)
                                ToolTip1.SetToolTip(tb_County, strCH_Address)
                                ToolTip1.SetToolTip(tb_Postcode, strCH_Address)
                                ToolTip1.SetToolTip(MCountryCombo, strCH_Address)
                                'Change the addres in this fields to the address from CH
                                'and store the PM addres in this fields that are not visible
                                'to flip the values

                                'Address
                                sTB_Premise_FlipVal = .ResidentialPremise
                                ' The flip fields receive the Companies House values while the
                                ' visible fields keep the stored address, as in the PSC routine.
                                sTB_Street_FlipVal = .ResidentialStreet
                                sTB_PostTown_FlipVAl = .ResidentialPostTown
                                sTB_County_FlipVal = .ResidentialCounty
                                sTB_Postcode_FlipVal = .ResidentialPostcode
                                sTB_CountryCode_FlipVal = .ResidentialCountry
                                'end address
                                tb_Premise.BackColor = Color.LightSteelBlue
                                tb_Street.BackColor = Color.LightSteelBlue
                                tb_Town.BackColor = Color.LightSteelBlue
                                tb_County.BackColor = Color.LightSteelBlue
                                tb_Postcode.BackColor = Color.LightSteelBlue
                                MCountryCombo.BackColor = Color.LightSteelBlue
                                ' Only this branch sets the flag, so only an existing officer
                                ' whose address differs reaches the difference-recording block.
                                ServiceAddressSame = True
                            End If

                        Else
                            ' The addresses match, so the mandatory colouring is applied to the
                            ' residential fields. Street, county and postcode are then reset to
                            ' White.
                            SetMandatoryControlColor(Mandatory.ResidentialAddress)
                            tb_Street.BackColor = System.Drawing.Color.White
                            tb_County.BackColor = System.Drawing.Color.White
                            tb_Postcode.BackColor = System.Drawing.Color.White
                        End If

                        'if service addresses are not same
                        If ServiceAddressSame Then
                            ' The difference list is created on first use, so the Find and Add
                            ' below never run against Nothing.
                            If m_lstOfficerDDiffs Is Nothing Then m_lstOfficerDDiffs = New List(Of DownloadDifference)
                            'add to download differences for review
                            Dim strOriginalAddress As String = (CollapseAddressToLine(" ", VbStrConv.ProperCase, dbAddress.Premise, dbAddress.Street, dbAddress.Town, dbAddress.County).Trim & " " & StrConv(dbAddress.Postcode, VbStrConv.Uppercase).Trim & " " & StrConv(cl.GetCountryFromCode(dbAddress.Country), VbStrConv.ProperCase).Trim).Trim
                            ' This is built like the original string above, but from the Companies
                            ' House values.
                            Dim strNewAddress As String = (CollapseAddressToLine(" ", VbStrConv.ProperCase, csAddress.Premise, csAddress.Street, csAddress.Town, csAddress.County).Trim & " " & StrConv(csAddress.Postcode, VbStrConv.Uppercase).Trim & " " & StrConv(cl.GetCountryFromCode(csAddress.Country), VbStrConv.ProperCase).Trim).Trim
                            ' As in the PSC routine, an existing residential entry is kept and not
                            ' replaced, so repeated downloads do not stack duplicates.
                            Dim df As AddressDownloadDifference = m_lstOfficerDDiffs.Find(Function(x) x.FieldName = Utility.OfficerFields.OfficerResidentialAddress.ToString)
                            If df Is Nothing Then
                                df = New AddressDownloadDifference("Officer", "Residential Address", strOriginalAddress, strNewAddress, Utility.OfficerFields.OfficerResidentialAddress.ToString)
                                m_lstOfficerDDiffs.Add(df)
                            End If
                        End If

                    End If

                End With

                ' This runs outside the secretary test, so it also runs for secretaries, locking
                ' any field that is already Khaki for whatever reason. The country combo is not
                ' made read-only.
                tb_Premise.ReadOnly = (tb_Premise.BackColor = Color.Khaki)
                tb_Street.ReadOnly = (tb_Street.BackColor = Color.Khaki)
                tb_Town.ReadOnly = (tb_Town.BackColor = Color.Khaki)
                tb_County.ReadOnly = (tb_County.BackColor = Color.Khaki)
                tb_Postcode.ReadOnly = (tb_Postcode.BackColor = Color.Khaki)

            End If

        End If

    End Sub

#End Region 'Methods


End Class
