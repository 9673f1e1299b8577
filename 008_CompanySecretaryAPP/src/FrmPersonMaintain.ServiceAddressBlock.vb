' Compares the address blocks on the person maintenance form with the address held in pOfficer
' when Is_Download and CHOfficerFound are both set, and lets the user switch between the two.
' Background colour carries the state. Khaki means pOfficer's values are in the fields and the
' text boxes are read-only. LightSteelBlue means the form's own values are shown while pOfficer's
' wait in the sTB_*_FlipVal fields and the tooltips. White means the two agree. The populate
' methods fill the flip fields before SetServiceAddressBlockView swaps them, and each change is
' mirrored as a DownloadDifference keyed by FieldName in m_lstOfficerDDiffs or
' m_bindlstOfficerDDiffs, then redisplayed through DDiffBindListRefetch. The check-box handler
' applies the same add-or-remove tracking to cb_Condition3 and cb_Condition4.
#Region "Imports"

Imports ClientManager_BLL
Imports ClientManager_BLL.Utility
Imports CompanySecretary_APP.General

#End Region

Partial Public Class FrmPersonMaintain
    Inherits Form

#Region "Address Fill Procedures"

    ''' <summary>
    ''' Fills the third address tab (tb_*3 and MCountryCombo3) against pOfficer's address. A new
    ''' person (PersonKey 0) simply takes pOfficer's values. An existing person keeps the form
    ''' values, gets pOfficer's in the tooltips and flip fields, and a Registered Office Address
    ''' difference is recorded. Secretaries are left unchanged apart from the final read-only step.
    ''' </summary>
    Private Sub PopulateRegOfficeAddressForDownloadOfficer()
        Dim ttip As String
        Dim cMang As New CountryLookups
        Dim RegOffAddress As Address
        Dim RegOffAddressCH As Address

        ' Nothing happens outside a download with a matching officer, including the read-only step
        ' at the end.
        If Is_Download AndAlso CHOfficerFound Then
            m_enAddrCheck = AddressCheck.RegOfficeNonService
            tp_Address3.Selected = True

            With pOfficer
                ' The comparison is on the lower-cased type, so "Secretary" in any letter case
                ' skips the whole comparison.
                If .OfficerType.ToLower <> "secretary" Then
                    Dim Blocks = New List(Of Control)
                    Dim BlocksControlText = New List(Of String)
                    '*** Address Block 1 - Service Address ***
                    RegOffAddress = New Address(tb_Premise3.Text, _
                                                   tb_Street3.Text, tb_Town3.Text, _
                                                   tb_County3.Text, tb_Postcode3.Text, MCountryCombo3.Value)
                    ' RegOffAddress holds the form's values as they are before any overwrite
                    ' below. Both Address objects are read again only when a difference is
                    ' recorded, and on that path the form fields have not been changed.
                    RegOffAddressCH = New Address(.OfficerPremise, _
                                          .OfficerStreet, .OfficerPostTown, _
                                          .OfficerCounty, .OfficerPostcode, .OfficerCountry)

                    ' Tooltips are cleared first so that a tooltip left from an earlier mismatch
                    ' does not stay once the addresses agree.
                    ttip = ""
                    ToolTip1.SetToolTip(tb_Premise3, ttip)
                    ToolTip1.SetToolTip(tb_Street3, ttip)
                    ToolTip1.SetToolTip(tb_Town3, ttip)
                    ToolTip1.SetToolTip(tb_County3, ttip)
                    ToolTip1.SetToolTip(tb_Postcode3, ttip)
                    ToolTip1.SetToolTip(MCountryCombo3, ttip)

                    Dim RegOffAddressLine1 As String
                    Dim RegOffAddressLine2 As String
                    Dim DontDoRegOffAddr As Boolean = False

                    '*** Registered Address ***
                    RegOffAddressLine1 = CollapseAddressToLine(" ", VbStrConv.Lowercase, tb_Premise3.Text, _
                                                     tb_Street3.Text, tb_Town3.Text, tb_County3.Text, _
                                                     tb_Postcode3.Text)
                    ' Both lines use the same separator and VbStrConv.Lowercase option and leave
                    ' the country out; the two country codes are handed to AddressesMatch
                    ' separately.
                    RegOffAddressLine2 = CollapseAddressToLine(" ", VbStrConv.Lowercase, .OfficerPremise, _
                                                     .OfficerStreet, .OfficerPostTown, .OfficerCounty, _
                                                     .OfficerPostcode)

                    If Not AddressesMatch(RegOffAddressLine1, MCountryCombo3.Value, RegOffAddressLine2, .OfficerCountry) Then
                        ' For a new person, pOfficer's values go straight into the fields and are
                        ' marked Khaki, which the read-only step below turns into locked fields.
                        If PersonKey = 0 Then
                            tb_Premise3.Text = .OfficerPremise
                            tb_Street3.Text = .OfficerStreet
                            tb_Town3.Text = .OfficerPostTown
                            tb_County3.Text = .OfficerCounty
                            tb_Postcode3.Text = .OfficerPostcode
                            MCountryCombo3.Value = .OfficerCountry

                            tb_Premise3.BackColor = Color.Khaki
                            tb_Street3.BackColor = Color.Khaki
                            tb_Town3.BackColor = Color.Khaki
                            tb_County3.BackColor = Color.Khaki
                            tb_Postcode3.BackColor = Color.Khaki
                            MCountryCombo3.BackColor = Color.Khaki
                        Else
                            ' For an existing person the form values stay in place. pOfficer's
                            ' address, with its country code turned into a name by
                            ' GetCountryFromCode, becomes the tooltip on every control of the
                            ' block.
                            ttip = .OfficerPremise & vbNewLine & _
                                   .OfficerStreet & vbNewLine & _
                                   .OfficerPostTown & vbNewLine & _
                                   .OfficerCounty & vbNewLine & _
                                   .OfficerPostcode & vbNewLine & _
                                   cMang.GetCountryFromCode(.OfficerCountry)

                            ToolTip1.SetToolTip(tb_Premise3, ttip)
                            ToolTip1.SetToolTip(tb_Street3, ttip)
                            ToolTip1.SetToolTip(tb_Town3, ttip)
                            ToolTip1.SetToolTip(tb_County3, ttip)
                            ToolTip1.SetToolTip(tb_Postcode3, ttip)
                            ToolTip1.SetToolTip(MCountryCombo3, ttip)

                            ' The flip fields keep pOfficer's values so that a later swap can
                            ' exchange them with what the fields show.
                            sTB_Premise_FlipVal = .OfficerPremise
                            sTB_Street_FlipVal = .OfficerStreet
                            sTB_PostTown_FlipVAl = .OfficerPostTown
                            sTB_County_FlipVal = .OfficerCounty
                            sTB_Postcode_FlipVal = .OfficerPostcode
                            sTB_CountryCode_FlipVal = .OfficerCountry

                            tb_Premise3.BackColor = Color.LightSteelBlue
                            tb_Street3.BackColor = Color.LightSteelBlue
                            tb_Town3.BackColor = Color.LightSteelBlue
                            tb_County3.BackColor = Color.LightSteelBlue
                            tb_Postcode3.BackColor = Color.LightSteelBlue
                            MCountryCombo3.BackColor = Color.LightSteelBlue

                            ' Only this existing-person mismatch records a difference; the
                            ' new-person branch above copied the values in and adds none.
                            DontDoRegOffAddr = True

                        End If
                        If DontDoRegOffAddr Then
                            If m_lstOfficerDDiffs Is Nothing Then
                                m_lstOfficerDDiffs = New List(Of DownloadDifference)
                            End If
                            ' Both display strings join premise, street, town and county in proper
                            ' case, then add the upper-cased postcode and the proper-cased country
                            ' name. The form string separates its parts with spaces, the other
                            ' with ", ". For example, a postcode typed as "ab1 2cd" appears as
                            ' "AB1 2CD".
                            Dim FormRegOffAddress As String = (CollapseAddressToLine(" ", VbStrConv.ProperCase, RegOffAddress.Premise, _
                                            RegOffAddress.Street, RegOffAddress.Town, RegOffAddress.County).Trim & " " & StrConv(RegOffAddress.Postcode, VbStrConv.Uppercase).Trim & " " & StrConv(cMang.GetCountryFromCode(RegOffAddress.Country), VbStrConv.ProperCase).Trim).Trim
                            Dim CHRegOffAddress As String = (CollapseAddressToLine(", ", VbStrConv.ProperCase, RegOffAddressCH.Premise, _
                                            RegOffAddressCH.Street, RegOffAddressCH.Town, RegOffAddressCH.County).Trim & " " & StrConv(RegOffAddressCH.Postcode, VbStrConv.Uppercase).Trim & " " & StrConv(cMang.GetCountryFromCode(RegOffAddressCH.Country), VbStrConv.ProperCase).Trim).Trim
                            ' Searching by FieldName first stops repeated calls of this method
                            ' from adding a second Registered Office Address entry.
                            Dim dd = CType(m_lstOfficerDDiffs.Find(Function(x) (x.FieldName = OfficerFields.RegOfficeAddress.ToString())), AddressDownloadDifference)
                            If dd Is Nothing Then
                                dd = New AddressDownloadDifference("Officer", "Registered Office Address", FormRegOffAddress, CHRegOffAddress, OfficerFields.RegOfficeAddress.ToString)
                                m_lstOfficerDDiffs.Add(dd)
                            End If
                        End If
                    Else
                        ' When the addresses agree the mandatory colouring is applied, and then
                        ' street, county and postcode are set to White after it.
                        SetMandatoryControlColor(Mandatory.RegisteredAddress)

                        tb_Street3.BackColor = Color.White
                        tb_County3.BackColor = Color.White
                        tb_Postcode3.BackColor = Color.White
                    End If

                End If
            End With

            ' Read-only follows colour, so only fields that are Khaki are locked. A field left
            ' Khaki by an earlier pass stays locked even when this pass changed nothing, for
            ' example for a secretary.
            tb_Premise3.ReadOnly = (tb_Premise3.BackColor = Color.Khaki)
            tb_Street3.ReadOnly = (tb_Street3.BackColor = Color.Khaki)
            tb_Town3.ReadOnly = (tb_Town3.BackColor = Color.Khaki)
            tb_County3.ReadOnly = (tb_County3.BackColor = Color.Khaki)
            tb_Postcode3.ReadOnly = (tb_Postcode3.BackColor = Color.Khaki)
        End If


    End Sub


    ''' <summary>
    ''' Fills the service address block against pOfficer's address when the Other address option
    ''' applies. Returns True only when an existing officer's service address differs from
    ''' pOfficer's; every other path, including a non-download, returns False.
    ''' DoServiceAddressBlockdownload passes the result to AddOrRemoveService, so True adds the
    ''' difference entry and False removes it.
    ''' </summary>
    Private Function PopulateDownloadServiceAddressBlock() As Boolean
        Dim ttip As String
        ' Parsed as NewOfficer = (OfficerKey = 0), a Boolean, not an assignment to OfficerKey.
        Dim NewOfficer = OfficerKey = 0
        Dim ReturnVal As Boolean

        If Is_Download AndAlso CHOfficerFound Then
            With pOfficer
                ' The block is handled for a new officer whose pOfficer address type is "OTH", or
                ' whenever rb_OtherAddress is checked; Or evaluates both sides. Otherwise the
                ' fields are left as they are and only the read-only step runs.
                If (NewOfficer AndAlso .OfficerAddressType = "OTH") Or rb_OtherAddress.Checked Then
                    ' A new officer takes pOfficer's values directly, and the tooltips and flip
                    ' fields are emptied since the fields themselves now hold those values.
                    ' ReturnVal stays False, so no difference is added.
                    If NewOfficer Then
                        ttip = ""
                        ToolTip1.SetToolTip(tb_ServiceAdd1, ttip)
                        ToolTip1.SetToolTip(tb_ServiceAdd2, ttip)
                        ToolTip1.SetToolTip(tb_ServiceTown, ttip)
                        ToolTip1.SetToolTip(tb_ServiceCounty, ttip)
                        ToolTip1.SetToolTip(tb_ServicePostcode, ttip)
                        ToolTip1.SetToolTip(MServiceCountry, ttip)

                        sTB_PremiseService_FlipVal = ""
                        sTB_StreetService_FlipVal = ""
                        sTB_PostTownService_FlipVAl = ""
                        sTB_CountyService_FlipVal = ""
                        sTB_PostcodeService_FlipVal = ""
                        sTB_CountryCodeService_FlipVal = ""

                        tb_ServiceAdd1.Text = .OfficerPremise
                        tb_ServiceAdd2.Text = .OfficerStreet
                        tb_ServiceTown.Text = .OfficerPostTown
                        tb_ServiceCounty.Text = .OfficerCounty
                        tb_ServicePostcode.Text = .OfficerPostcode
                        MServiceCountry.Value = .OfficerCountry

                        tb_ServiceAdd1.BackColor = Color.Khaki
                        tb_ServiceAdd2.BackColor = Color.Khaki
                        tb_ServiceTown.BackColor = Color.Khaki
                        tb_ServiceCounty.BackColor = Color.Khaki
                        tb_ServicePostcode.BackColor = Color.Khaki
                        MServiceCountry.BackColor = Color.Khaki
                    Else
                        Dim Blocks = New List(Of Control)
                        Dim BlocksControlText = New List(Of String)

                        '*** Address Block 1 - Service Address ***
                        Dim ServiceAddress As New Address(tb_ServiceAdd1.Text, _
                                                       tb_ServiceAdd2.Text, tb_ServiceTown.Text, _
                                                       tb_ServiceCounty.Text, tb_ServicePostcode.Text, _
                                                       (MServiceCountry.Value))

                        Dim ServiceAddressFromCH As New Address(.OfficerPremise, _
                                                              .OfficerStreet, .OfficerPostTown, .OfficerCounty, _
                                                              .OfficerPostcode, .OfficerCountry)

                        ' The whole Address objects are compared with Equals here, unlike the
                        ' registered office block, which compares collapsed lower-case lines.
                        If Not ServiceAddress.Equals(ServiceAddressFromCH) Then
                            ' This tooltip shows pOfficer's raw country code, not a country name.
                            ttip = .OfficerPremise & vbNewLine & _
                                   .OfficerStreet & vbNewLine & _
                                   .OfficerPostTown & vbNewLine & _
                                   .OfficerCounty & vbNewLine & _
                                   .OfficerPostcode & vbNewLine & _
                                   .OfficerCountry

                            ToolTip1.SetToolTip(tb_ServiceAdd1, ttip)
                            ToolTip1.SetToolTip(tb_ServiceAdd2, ttip)
                            ToolTip1.SetToolTip(tb_ServiceTown, ttip)
                            ToolTip1.SetToolTip(tb_ServiceCounty, ttip)
                            ToolTip1.SetToolTip(tb_ServicePostcode, ttip)
                            ToolTip1.SetToolTip(MServiceCountry, ttip)

                            sTB_PremiseService_FlipVal = .OfficerPremise
                            sTB_StreetService_FlipVal = .OfficerStreet
                            sTB_PostTownService_FlipVAl = .OfficerPostTown
                            sTB_CountyService_FlipVal = .OfficerCounty
                            sTB_PostcodeService_FlipVal = .OfficerPostcode
                            sTB_CountryCodeService_FlipVal = .OfficerCountry

                            tb_ServiceAdd1.BackColor = Color.LightSteelBlue
                            tb_ServiceAdd2.BackColor = Color.LightSteelBlue
                            tb_ServiceTown.BackColor = Color.LightSteelBlue
                            tb_ServiceCounty.BackColor = Color.LightSteelBlue
                            tb_ServicePostcode.BackColor = Color.LightSteelBlue
                            MServiceCountry.BackColor = Color.LightSteelBlue

                            ' Set only here, so True means the form keeps its own values while
                            ' pOfficer's wait in the flip fields.
                            ReturnVal = True
                        Else
                            ' A match clears earlier colouring, so the fields become editable in
                            ' the read-only step below.
                            tb_ServiceAdd1.BackColor = Color.White
                            tb_ServiceAdd2.BackColor = Color.White
                            tb_ServiceTown.BackColor = Color.White
                            tb_ServiceCounty.BackColor = Color.White
                            tb_ServicePostcode.BackColor = Color.White
                            MServiceCountry.BackColor = Color.White
                        End If
                    End If
                End If
            End With

            ' Only Khaki fields become read-only, so a new officer's copied values stay locked
            ' until swapped.
            tb_ServiceAdd1.ReadOnly = (tb_ServiceAdd1.BackColor = Color.Khaki)
            tb_ServiceAdd2.ReadOnly = (tb_ServiceAdd2.BackColor = Color.Khaki)
            tb_ServiceTown.ReadOnly = (tb_ServiceTown.BackColor = Color.Khaki)
            tb_ServiceCounty.ReadOnly = (tb_ServiceCounty.BackColor = Color.Khaki)
            tb_ServicePostcode.ReadOnly = (tb_ServicePostcode.BackColor = Color.Khaki)
        End If
        Return ReturnVal
    End Function

    ''' <summary>
    ''' Exchanges what the service fields show with the values in the sTB_*Service_FlipVal fields
    ''' and flips the colour, so one call shows pOfficer's values and the next restores the form's.
    ''' BCHValue forces the Khaki result. With DoSwap False only the read-only state is reapplied.
    ''' </summary>
    Private Sub SetServiceAddressBlockView(ByVal DoSwap As Boolean, Optional ByVal BCHValue As Boolean = False)
        'Resetting ttip to ServiceCopy on Swap group controls
        If DoSwap Then
            Dim ttip As String = ToolTip1.GetToolTip(tb_Premise).Trim

            ' The tooltip is built from the contents before the swap, so afterwards it shows the
            ' values that were just moved out of view. Its country code is turned into text by
            ' get_CountryText.
            ttip = tb_ServiceAdd1.Text & vbNewLine & _
                                                tb_ServiceAdd2.Text & vbNewLine & _
                                                tb_ServiceTown.Text & vbNewLine & _
                                                tb_ServiceCounty.Text & vbNewLine & _
                                                tb_ServicePostcode.Text & vbNewLine & _
                                                General.Helpers.get_CountryText(CType(MServiceCountry.Value, String))
            ToolTip1.SetToolTip(tb_ServiceAdd1, ttip)
            ToolTip1.SetToolTip(tb_ServiceAdd2, ttip)
            ToolTip1.SetToolTip(tb_ServiceTown, ttip)
            ToolTip1.SetToolTip(tb_ServiceCounty, ttip)
            ToolTip1.SetToolTip(tb_ServicePostcode, ttip)
            ToolTip1.SetToolTip(MServiceCountry, ttip)

            ' The current contents go into locals, the flip values go into the fields, and the
            ' locals become the new flip values; two swaps in a row give back the starting state.
            Dim StorePremise As String = tb_ServiceAdd1.Text
            Dim StoreStreet As String = tb_ServiceAdd2.Text
            Dim StorePostTown As String = tb_ServiceTown.Text
            Dim StoreCounty As String = tb_ServiceCounty.Text
            Dim StorePostcode As String = tb_ServicePostcode.Text
            Dim StoreCountry As String = CStr(MServiceCountry.Value)

            tb_ServiceAdd1.Text = sTB_PremiseService_FlipVal
            tb_ServiceAdd2.Text = sTB_StreetService_FlipVal
            tb_ServiceTown.Text = sTB_PostTownService_FlipVAl
            tb_ServiceCounty.Text = sTB_CountyService_FlipVal
            tb_ServicePostcode.Text = sTB_PostcodeService_FlipVal
            MServiceCountry.Value = sTB_CountryCodeService_FlipVal

            sTB_PremiseService_FlipVal = StorePremise
            sTB_StreetService_FlipVal = StoreStreet
            sTB_PostTownService_FlipVAl = StorePostTown
            sTB_CountyService_FlipVal = StoreCounty
            sTB_PostcodeService_FlipVal = StorePostcode
            sTB_CountryCodeService_FlipVal = StoreCountry

            ' The colour is decided from the state before the swap: LightSteelBlue becomes Khaki
            ' and locked, and any other colour becomes LightSteelBlue. For example, the form's
            ' values shown in LightSteelBlue switch to pOfficer's values in Khaki, and a second
            ' call switches back. BCHValue True gives Khaki even from Khaki.
            If tb_ServiceAdd1.BackColor = Color.LightSteelBlue Or BCHValue Then

                tb_ServiceAdd1.BackColor = Color.Khaki
                tb_ServiceAdd2.BackColor = Color.Khaki
                tb_ServiceTown.BackColor = Color.Khaki
                tb_ServiceCounty.BackColor = Color.Khaki
                tb_ServicePostcode.BackColor = Color.Khaki
                MServiceCountry.BackColor = Color.Khaki
            Else

                tb_ServiceAdd1.BackColor = Color.LightSteelBlue
                tb_ServiceAdd2.BackColor = Color.LightSteelBlue
                tb_ServiceTown.BackColor = Color.LightSteelBlue
                tb_ServiceCounty.BackColor = Color.LightSteelBlue
                tb_ServicePostcode.BackColor = Color.LightSteelBlue
                MServiceCountry.BackColor = Color.LightSteelBlue
            End If
        End If

        ' Runs whether or not a swap happened, keeping ReadOnly in step with colour.
        tb_ServiceAdd1.ReadOnly = (tb_ServiceAdd1.BackColor = Color.Khaki)
        tb_ServiceAdd2.ReadOnly = (tb_ServiceAdd2.BackColor = Color.Khaki)
        tb_ServiceTown.ReadOnly = (tb_ServiceTown.BackColor = Color.Khaki)
        tb_ServiceCounty.ReadOnly = (tb_ServiceCounty.BackColor = Color.Khaki)
        tb_ServicePostcode.ReadOnly = (tb_ServicePostcode.BackColor = Color.Khaki)
    End Sub

    ''' <summary>
    ''' Double-clicking any part of the service address block swaps it, unless one of the
    ''' address-type options is marked Khaki. In that case the option is checked instead and no swap
    ''' occurs.
    ''' </summary>
    Private Sub SetDoubleClickServiceAddressBlock(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
       tb_ServicePostcode.DoubleClick, tb_ServiceCounty.DoubleClick, _
        tb_ServiceAdd2.DoubleClick, _
        tb_ServiceTown.DoubleClick, tb_ServiceAdd1.DoubleClick, _
        MServiceCountry.DoubleClick

        If Is_Download AndAlso CHOfficerFound Then
            ' The residential option is tested before the registered office option, so if both are
            ' Khaki the residential one is checked.
            If rb_ResidentailAddress.BackColor = Color.Khaki Then
                rb_ResidentailAddress.Checked = True
            ElseIf rb_RegisteredOfficeAddress.BackColor = Color.Khaki Then
                rb_RegisteredOfficeAddress.Checked = True
            Else
                ' After the swap, LightSteelBlue means the form's own values are showing, so the
                ' service address difference is added. Khaki means pOfficer's values were taken,
                ' so the difference is removed.
                SetServiceAddressBlockView(True)
                If tb_ServiceAdd1.BackColor = Color.LightSteelBlue Then
                    AddOrRemoveService(True)
                Else
                    AddOrRemoveService(False)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' With DoSwap True, toggles the service address difference in the bound list. An entry already
    ''' bound is removed and ClearServiceOffice runs; otherwise the entry is added and
    ''' UpdateServiceOffice runs.
    ''' </summary>
    Private Sub DoServiceAddressBlock(ByVal DoSwap As Boolean)
        If Is_Download AndAlso CHOfficerFound Then
            ' m_lstOfficerDDiffs is reassigned on every call, so entries held only in the previous
            ' working list are dropped.
            If m_bindlstOfficerDDiffs IsNot Nothing Then
                m_lstOfficerDDiffs = m_bindlstOfficerDDiffs.ToList
            Else
                m_lstOfficerDDiffs = New List(Of DownloadDifference)
            End If


            If DoSwap Then
                ' Found by FieldName; when none exists, a new entry is built from the current
                ' service fields and pOfficer's address.
                Dim dd = m_lstOfficerDDiffs.Find(Function(x) (x.FieldName = OfficerFields.ServiceAddress.ToString()))
                If dd Is Nothing Then
                    Dim ddAddr As New Address(tb_ServiceAdd1.Text, tb_ServiceAdd2.Text, _
                                            tb_ServiceTown.Text, tb_ServiceCounty.Text, _
                                            tb_ServicePostcode.Text, MServiceCountry.Value)
                    Dim MyAddr As New Address(pOfficer.OfficerPremise, pOfficer.OfficerStreet, pOfficer.OfficerPostTown, pOfficer.OfficerCounty, pOfficer.OfficerPostcode, pOfficer.OfficerCountry)

                    dd = New AddressDownloadDifference("Officer", "Service Address", ddAddr, MyAddr, OfficerFields.ServiceAddress.ToString())
                    dd.Dirty = True
                End If

                ' With no bound list yet, the working list plus the new entry becomes the bound
                ' list through PopulateOfficerDDiffBindingList. Dirty is set True on the removal
                ' path and False on both adding paths.
                If m_bindlstOfficerDDiffs Is Nothing Then
                    dd.Dirty = False
                    m_lstOfficerDDiffs.Add(dd)
                    PopulateOfficerDDiffBindingList(m_lstOfficerDDiffs)
                    UpdateServiceOffice()
                ElseIf m_bindlstOfficerDDiffs.Contains(dd) Then
                    dd.Dirty = True
                    m_bindlstOfficerDDiffs.Remove(dd)
                    ClearServiceOffice()
                Else
                    dd.Dirty = False
                    m_bindlstOfficerDDiffs.Add(dd)
                    UpdateServiceOffice()
                End If

                ' Runs on every swap path so the difference display follows the change.
                DDiffBindListRefetch()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs the service block population, then adds or removes the service address difference
    ''' according to its result.
    ''' </summary>
    Private Sub DoServiceAddressBlockdownload()
        If Is_Download AndAlso CHOfficerFound Then
            AddOrRemoveService(PopulateDownloadServiceAddressBlock())
        End If
    End Sub

    ''' <summary>
    ''' Keeps m_lstOfficerDDiffs in line with bAdd: True makes sure a service address entry is
    ''' present, False makes sure none is. Repeated calls change nothing, so adding twice or
    ''' removing an absent entry is harmless. Unlike DoServiceAddressBlock, this works on the
    ''' working list, not the bound list.
    ''' </summary>
    Private Sub AddOrRemoveService(ByVal bAdd As Boolean, Optional ByVal bDontDoRefetch As Boolean = False)
        If Is_Download AndAlso CHOfficerFound Then
            If m_lstOfficerDDiffs Is Nothing Then
                m_lstOfficerDDiffs = New List(Of DownloadDifference)
            End If

            ' The entry is looked up by FieldName and built only when missing, so the membership
            ' test below decides whether anything changes.
            Dim dwn = m_lstOfficerDDiffs.Find(Function(x) (x.FieldName = OfficerFields.ServiceAddress.ToString()))
            If dwn Is Nothing Then
                Dim ddAddr As New Address(tb_ServiceAdd1.Text, tb_ServiceAdd2.Text, _
                                        tb_ServiceTown.Text, tb_ServiceCounty.Text, _
                                        tb_ServicePostcode.Text, MServiceCountry.Value)
                Dim MyAddr As New Address(pOfficer.OfficerPremise, pOfficer.OfficerStreet, pOfficer.OfficerPostTown, pOfficer.OfficerCounty, pOfficer.OfficerPostcode, pOfficer.OfficerCountry)

                dwn = New AddressDownloadDifference("Officer", "Service Address", ddAddr, MyAddr, OfficerFields.ServiceAddress.ToString())
                dwn.Dirty = True
            End If

            Dim dwnRemove As Boolean = m_lstOfficerDDiffs.Contains(dwn)

            If Not bAdd Then
                If dwnRemove Then
                    ' The removed entry ends with Dirty False, the same as an added one.
                    dwn.Dirty = True
                    m_lstOfficerDDiffs.Remove(dwn)
                    dwn.Dirty = False
                End If
            Else
                If Not dwnRemove Then
                    dwn.Dirty = False
                    m_lstOfficerDDiffs.Add(dwn)
                End If
            End If

            ' Callers making several changes can pass bDontDoRefetch True and refresh once
            ' afterwards.
            If Not bDontDoRefetch Then DDiffBindListRefetch()
        End If
    End Sub

#End Region


    ''' <summary>
    ''' Shared by cb_Condition3 and cb_Condition4. During a download with PSCDownload present, it
    ''' compares the box's new check state with the stored condition value and toggles a PSC
    ''' difference entry for that condition. Setedit runs on every call, even while loading or
    ''' updating.
    ''' </summary>
    Private Sub cb_Condition3And4_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cb_Condition3.CheckStateChanged, cb_Condition4.CheckStateChanged

        If Not bLoading Then
            If Not bUpdate Then
                If Is_Download AndAlso CHOfficerFound Then
                    If PSCDownload IsNot Nothing Then
                        Dim dd As DownloadDifference
                        Dim dwns As List(Of DownloadDifference)
                        Dim bCheckFOnly As Boolean = False
                        Dim cbCHBox As New CheckBox
                        cbCHBox = CType(sender, CheckBox)

                        Dim sChkVal As String
                        ' The box is told apart by its lower-cased Name. The stored value counts
                        ' as "True" when NzLong gives a non-zero number and "False" otherwise; for
                        ' example, 2 gives "True" and 0 gives "False".
                        If cbCHBox.Name.ToLower = "cb_condition3" Then
                            If GlobalFunctions.NzLong(PSCDownload("Condition3"), 0) <> 0 Then
                                sChkVal = "True"
                            Else
                                sChkVal = "False"
                            End If
                        Else
                            If GlobalFunctions.NzLong(PSCDownload("Condition4"), 0) <> 0 Then
                                sChkVal = "True"
                            Else
                                sChkVal = "False"
                            End If
                        End If

                        ' bCheckFOnly is True for a new record: OfficerKey 0 in PSC mode, or
                        ' PSCKey 0 when PSCAdditional is set. Otherwise it stays False. It is
                        ' passed to Set_CHView.
                        If _MyMode = Modes.PSC Then
                            bCheckFOnly = (OfficerKey = 0)
                        ElseIf PSCAdditional Then
                            bCheckFOnly = (PSCKey = 0)
                        End If

                        ' The bound list is used first, then the working list, then an empty list.
                        If m_bindlstOfficerDDiffs IsNot Nothing Then
                            dwns = m_bindlstOfficerDDiffs.ToList
                        ElseIf m_lstOfficerDDiffs IsNot Nothing Then
                            dwns = m_lstOfficerDDiffs
                        Else
                            dwns = New List(Of DownloadDifference)
                        End If

                        DownloadView.Set_CHView(cbCHBox, ToolTip1, bCheckFOnly)

                        If cbCHBox.Name.ToLower = "cb_condition3" Then
                            dd = dwns.Find(Function(x) (x.FieldName = PSCFields.Condition3.ToString))
                        Else
                            dd = dwns.Find(Function(x) (x.FieldName = PSCFields.Condition4.ToString))
                        End If
                        ' A new entry pairs the check state as text, such as "Checked", with
                        ' sChkVal.
                        If dd Is Nothing Then
                            If cbCHBox.Name.ToLower = "cb_condition3" Then
                                dd = New DownloadDifference("PSC", PSCFields.Condition3, cbCHBox.CheckState.ToString, sChkVal)
                            Else
                                dd = New DownloadDifference("PSC", PSCFields.Condition4, cbCHBox.CheckState.ToString, sChkVal)
                            End If
                        End If
                        ' With a bound list the entry is toggled: removed if already bound,
                        ' otherwise added. Without one, dwns becomes the bound list instead.
                        If m_bindlstOfficerDDiffs IsNot Nothing Then
                            If m_bindlstOfficerDDiffs.Contains(dd) Then
                                dd.Dirty = True
                                m_bindlstOfficerDDiffs.Remove(dd)
                            Else
                                dd.Dirty = False
                                m_bindlstOfficerDDiffs.Add(dd)
                            End If
                        Else
                            PopulateOfficerDDiffBindingList(dwns)
                        End If

                        DDiffBindListRefetch()
                    End If
                End If
            End If
        End If

        Setedit()
    End Sub

    ''' <summary>
    ''' Applies Set_CHView to cbo_TrustOrFirm during a download with PSCDownload present.
    ''' </summary>
    Private Sub cbo_TrustOrFirm_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles cbo_TrustOrFirm.SelectedIndexChanged
        If bLoading = False Then
            ' bLoading stays True while the view is applied. Handlers that test it, such as the
            ' condition check-box handler, do nothing in that time, and this handler ignores any
            ' selection change raised meanwhile.
            bLoading = True
            If Is_Download AndAlso CHOfficerFound Then
                If PSCDownload IsNot Nothing Then
                    DownloadView.Set_CHView(Me.cbo_TrustOrFirm, Me.ToolTip1)
                End If
            End If
            bLoading = False
        End If
    End Sub
End Class
