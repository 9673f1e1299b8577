' Compares an officer's current address data on the person form with downloaded values, showing
' differences through colour and recording them as download differences. The radio methods call
' SetAddressDifference to fill m_CV and m_DLV, then colour the downloaded service-address choice
' Khaki and a differing current choice LightSteelBlue. Double-clicking a highlighted field in the
' residential or registered block swaps that block's text with values held in the sTB_*_FlipVal
' fields and flips its colour. The same double-click adds or removes the block's entry in
' m_bindlstOfficerDDiffs, then calls DDiffBindListRefetch. Both blocks swap through the same
' FlipVal fields, so what a block shows after a swap is whatever those fields held at that moment.
' CompareAddressesForServiceRadio classifies the service address as "reg", "res" or "oth" from the
' address type and a text comparison.
Imports System.ComponentModel
Imports ClientManager_BLL
Imports ClientManager_BLL.Utility
Imports ClientManager_DAL

Partial Public Class FrmPersonMaintain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Colours the service-address radios, then may reset the service address block depending on
    ''' how the current and downloaded choices relate.
    ''' </summary>
    Public Sub SetOfficerServiceAddressRadioCHViewAndDifferences(ByVal This_CH_Officer As AR_Officer, ByVal IsNew_In As Boolean)

        ' The called method runs SetAddressDifference itself, so m_CV and m_DLV are normally
        ' filled when it returns.
        SetOfficerServiceAddressRadioCHView(This_CH_Officer, IsNew_In)

        ' Recomputes the difference if either value is still empty; Or evaluates both sides, and
        ' the call runs once whichever one is empty.
        If m_DLV.Length = 0 Or m_CV.Length = 0 Then SetAddressDifference()


        ' While a new record is loading, only a downloaded "other" choice touches the service
        ' block.
        If IsNew_In And Me.bLoading = True Then

            If m_DLV = ServiceSameAsOth Then

                ' The first argument is True when both choices agree, or when they differ and
                ' tb_ServiceAdd1 is already Khaki, the colour this file gives the downloaded side;
                ' otherwise it is False. For example, m_CV = m_DLV = ServiceSameAsOth passes True.
                Me.SetServiceAddressBlockView((m_CV = m_DLV _
                                             OrElse ((m_CV <> m_DLV) _
                                             AndAlso tb_ServiceAdd1.BackColor = Color.Khaki)), False)
            End If
        Else

            ' Outside new-record loading, the block is reset only when the choices differ and one
            ' of them is "other". Current ServiceSameAsRes against downloaded ServiceSameAsOth
            ' qualifies; Res against Reg does not.
            If ((m_CV <> m_DLV) AndAlso ((m_DLV = ServiceSameAsOth) Or (m_CV = ServiceSameAsOth))) Then

                Me.SetServiceAddressBlockView((m_CV = m_DLV _
                                             OrElse ((m_CV <> m_DLV) _
                                             AndAlso tb_ServiceAdd1.BackColor = Color.Khaki)), False)

            End If
        End If
    End Sub

    ''' <summary>
    ''' Shows which service-address choice was downloaded (Khaki) and, when it differs, which is
    ''' current (LightSteelBlue) on the three radio buttons.
    ''' </summary>
    Public Sub SetOfficerServiceAddressRadioCHView(ByVal This_CH_Officer As AR_Officer, ByVal IsNew_In As Boolean)
        SetAddressDifference()
        ' And evaluates both operands; this branch needs a new record and bLoading True together.
        If IsNew_In And Me.bLoading = True Then
            ' For a new record being loaded, only the downloaded choice is shown: its radio turns
            ' Khaki and is checked, the other two turn White, and the method returns. A value
            ' matching none of the three constants changes nothing.
            Select Case m_DLV
                Case ServiceSameAsRes

                    Me.rb_ResidentailAddress.BackColor = Color.Khaki
                    Me.rb_RegisteredOfficeAddress.BackColor = Color.White
                    Me.rb_OtherAddress.BackColor = Color.White

                    Me.rb_ResidentailAddress.Checked = True
                    Exit Sub
                Case ServiceSameAsReg

                    Me.rb_ResidentailAddress.BackColor = Color.White
                    Me.rb_RegisteredOfficeAddress.BackColor = Color.Khaki
                    Me.rb_OtherAddress.BackColor = Color.White

                    Me.rb_RegisteredOfficeAddress.Checked = True
                    Exit Sub
                Case ServiceSameAsOth

                    Me.rb_ResidentailAddress.BackColor = Color.White
                    Me.rb_RegisteredOfficeAddress.BackColor = Color.White
                    Me.rb_OtherAddress.BackColor = Color.Khaki

                    Me.rb_OtherAddress.Checked = True
                    Exit Sub
            End Select

        Else

            ' Elsewhere, colours appear only when the current and downloaded choices differ.
            If m_CV <> m_DLV Then

                ' This first pass paints the current choice LightSteelBlue and whitens the rest;
                ' the second pass recolours only the downloaded choice Khaki. With m_CV =
                ' ServiceSameAsRes and m_DLV = ServiceSameAsReg the result is Residential
                ' LightSteelBlue, Registered Khaki and Other White.
                Select Case m_CV
                    Case ServiceSameAsRes

                        Me.rb_ResidentailAddress.BackColor = Color.LightSteelBlue
                        Me.rb_RegisteredOfficeAddress.BackColor = Color.White
                        Me.rb_OtherAddress.BackColor = Color.White

                    Case ServiceSameAsReg

                        Me.rb_ResidentailAddress.BackColor = Color.White
                        Me.rb_RegisteredOfficeAddress.BackColor = Color.LightSteelBlue
                        Me.rb_OtherAddress.BackColor = Color.White

                    Case ServiceSameAsOth

                        Me.rb_ResidentailAddress.BackColor = Color.White
                        Me.rb_RegisteredOfficeAddress.BackColor = Color.White
                        Me.rb_OtherAddress.BackColor = Color.LightSteelBlue

                End Select

                Select Case m_DLV
                    Case ServiceSameAsRes

                        Me.rb_ResidentailAddress.BackColor = Color.Khaki

                    Case ServiceSameAsReg

                        Me.rb_RegisteredOfficeAddress.BackColor = Color.Khaki

                    Case ServiceSameAsOth

                        Me.rb_OtherAddress.BackColor = Color.Khaki

                End Select
            Else
                ' Equal choices clear every highlight.
                Me.rb_ResidentailAddress.BackColor = Color.White
                Me.rb_RegisteredOfficeAddress.BackColor = Color.White
                Me.rb_OtherAddress.BackColor = Color.White
            End If
        End If
    End Sub

#Region " oooooooooooooooooooo Add Residential Address oooooooooooooooooooooo "
    ''' <summary>
    ''' Returns "reg" when the officer's address type is reg. Otherwise it returns "res" when the
    ''' residential block matches the officer's stored address, and "oth" in every other case.
    ''' </summary>
    Public Function CompareAddressesForServiceRadio() As String
        'Note: When True: radio button on Registered Office must be enabled and tick on check box of Registered Office.
        'Otherwiase: radio button on Registered Office must be disabled and tick on check box of Other address.
        Dim sResult As String = "oth"

        ' The type test ignores case and surrounding spaces, so " REG " also yields "reg".
        If _pOfficer.OfficerAddressType.ToLower.Trim = "reg" Then
            sResult = "reg"
        Else
            ' Joins the six residential fields with no separator; the country combo contributes
            ' its Value, not its displayed text.
            Dim sAddressTextBox As String = (Me.tb_Premise.Text & Me.tb_Street.Text & _
                      Me.tb_Town.Text & Me.tb_County.Text & _
                      Me.tb_Postcode.Text & Me.MCountryCombo.Value).ToString


            Dim sAddress As String = (_pOfficer.OfficerPremise & _pOfficer.OfficerStreet & _
                                        _pOfficer.OfficerPostTown & _pOfficer.OfficerCounty & _
                                        _pOfficer.OfficerPostcode & _pOfficer.OfficerCountry)

            ' Both sides are lowercased and stripped of every space before comparing. For example,
            ' "10 High St" + "London" and "10 high st" + "LONDON" both become "10highstlondon" and
            ' give "res". Because no separators are kept, only the joined text counts, not where
            ' each field ends.
            sAddress = sAddress.ToLower.Trim.Replace(" ", "")
            sAddressTextBox = sAddressTextBox.ToLower.Trim.Replace(" ", "")

            If sAddress = sAddressTextBox Then sResult = "res"
        End If

        Return sResult
    End Function


#End Region


    ''' <summary>
    ''' Toggles the residential block between its shown and alternate values and adds or withdraws
    ''' the residential difference entry.
    ''' </summary>
    Private Sub SetDoubleClickResidentialAddressBlock(ByVal sender As System.Object, _
                                                      ByVal e As System.EventArgs) Handles tb_Premise.DoubleClick, _
                                                                                            tb_Street.DoubleClick, _
                                                                                            tb_Town.DoubleClick, _
                                                                                            tb_County.DoubleClick, _
                                                                                            tb_Postcode.DoubleClick, _
                                                                                            MCountryCombo.DoubleClick
        ' Runs only when a download is shown and an officer was found; in that case AddressChanges
        ' below runs even if the inner checks stop the toggle.
        If Is_Download = True AndAlso CHOfficerFound = True Then
            ' LightSteelBlue or Khaki marks a block that has a difference; a White field does
            ' nothing here.
            If CType(sender, Control).BackColor = Color.LightSteelBlue OrElse CType(sender, Control).BackColor = Color.Khaki Then
                ' Toggling is allowed for humans, or for a person with PersonKey 0.
                If _IsHuman = True OrElse PersonKey = 0 Then
                    If m_bindlstOfficerDDiffs IsNot Nothing Then

                        ' Takes a copy before anything changes, so the Find below searches the
                        ' copy rather than the bound list that is modified afterwards.
                        Dim lstOfficerDDiffs As List(Of DownloadDifference) = If(m_bindlstOfficerDDiffs IsNot Nothing, m_bindlstOfficerDDiffs.ToList(), New List(Of DownloadDifference)())

                        ' The swap happens first, so an entry built below takes AddressCH from the
                        ' values just swapped into the boxes.
                        SetResAddressBlockView()


                        ' Looks for an existing residential entry by field name.
                        Dim sngleDDiff As DownloadDifference = lstOfficerDDiffs.Find(Function(x) x.FieldName = OfficerFields.ResidentialAddress.ToString)
                        If sngleDDiff Is Nothing Then
                            Dim AddressCH As New ClientManager_BLL.Address(tb_Premise.Text, tb_Street.Text, tb_Town.Text, tb_County.Text, tb_Postcode.Text, CStr(MCountryCombo.Value))
                            Dim AddressDLD As ClientManager_BLL.Address
                            Dim CountryBll As New ClientManager_BLL.CountryLookups
                            ' With a PSCDownload row, the other side comes from its RAddress1 to
                            ' RAddress4, RPostcode and RCountry columns. RCountry goes through
                            ' NzString with an empty default and is then converted by
                            ' bo_GetCountryCode.
                            If Not Me.PSCDownload Is Nothing Then
                                AddressDLD = New ClientManager_BLL.Address(Me.PSCDownload("RAddress1"), Me.PSCDownload("RAddress2"),
                                                                           Me.PSCDownload("RAddress3"), Me.PSCDownload("RAddress4"),
                                                                           Me.PSCDownload("RPostcode"),
                                                                           CountryBll.bo_GetCountryCode(GlobalFunctions.NzString(Me.PSCDownload("RCountry"), "")))
                                sngleDDiff = New AddressDownloadDifference("Officer", "Residential Address", AddressCH, AddressDLD, OfficerFields.ResidentialAddress.ToString)
                            Else
                                ' With no PSCDownload row, pOfficer's residential fields form the
                                ' other side.
                                AddressDLD = New ClientManager_BLL.Address(Me.pOfficer.ResidentialPremise, Me.pOfficer.ResidentialStreet, Me.pOfficer.ResidentialPostTown, Me.pOfficer.ResidentialCounty, Me.pOfficer.ResidentialPostcode, Me.pOfficer.ResidentialCountry)
                                sngleDDiff = New AddressDownloadDifference("Officer", "Residential Address", AddressCH, AddressDLD, OfficerFields.ResidentialAddress.ToString)
                            End If

                            sngleDDiff.Dirty = True
                        End If

                        ' An entry already in the bound list is marked Dirty and removed;
                        ' otherwise it is marked not Dirty and added. A second double-click
                        ' therefore finds the entry the first one added and removes it, while the
                        ' view swaps back.
                        If m_bindlstOfficerDDiffs.Contains(sngleDDiff) Then
                            sngleDDiff.Dirty = True
                            m_bindlstOfficerDDiffs.Remove(sngleDDiff)
                        Else
                            sngleDDiff.Dirty = False
                            m_bindlstOfficerDDiffs.Add(sngleDDiff)
                        End If

                        ' Refreshes the views bound to the difference list after the add or
                        ' remove.
                        DDiffBindListRefetch()

                    End If
                End If
            End If

            ' Called for HomeService whether or not a toggle took place.
            AddressChanges(AddressCheck.HomeService)
        End If
    End Sub

    ''' <summary>
    ''' Performs the same toggle as the residential handler for the registered block, whose controls
    ''' end in 3, but makes no AddressChanges call.
    ''' </summary>
    Private Sub SetDoubleClickRegistredAddressBlock(ByVal sender As System.Object, _
                                                ByVal e As System.EventArgs) Handles tb_Premise3.DoubleClick, _
                                                                                      tb_Street3.DoubleClick, _
                                                                                      tb_Town3.DoubleClick, _
                                                                                      tb_County3.DoubleClick, _
                                                                                      tb_Postcode3.DoubleClick, _
                                                                                      MCountryCombo3.DoubleClick

        If Is_Download = True AndAlso CHOfficerFound = True Then
            If CType(sender, Control).BackColor = Color.LightSteelBlue OrElse CType(sender, Control).BackColor = Color.Khaki Then
                ' Besides humans and persons with PersonKey 0, a non-human may toggle when
                ' cb_VisibleToClientManager is unchecked.
                If _IsHuman = True OrElse PersonKey = 0 OrElse (_IsHuman = False And Me.cb_VisibleToClientManager.Checked = False) Then
                    If m_bindlstOfficerDDiffs IsNot Nothing Then

                        Dim lstOfficerDDiffs As List(Of DownloadDifference) = If(m_bindlstOfficerDDiffs IsNot Nothing, m_bindlstOfficerDDiffs.ToList(), New List(Of DownloadDifference)())

                        SetRegAddressBlockView()

                        Dim sngleDDiff As DownloadDifference = lstOfficerDDiffs.Find(Function(x) x.FieldName = OfficerFields.RegisteredAddress.ToString)
                        If sngleDDiff Is Nothing Then
                            Dim AddressCH As New ClientManager_BLL.Address(tb_Premise3.Text, tb_Street3.Text, tb_Town3.Text, tb_County3.Text, tb_Postcode3.Text, CStr(MCountryCombo3.Value))

                            Dim AddressDLD As ClientManager_BLL.Address
                            Dim CountryBll As New ClientManager_BLL.CountryLookups
                            ' The PSCDownload side reads the same R-prefixed columns that the
                            ' residential handler uses.
                            If Not Me.PSCDownload Is Nothing Then
                                AddressDLD = New ClientManager_BLL.Address(Me.PSCDownload("RAddress1"), Me.PSCDownload("RAddress2"),
                                                                          Me.PSCDownload("RAddress3"), Me.PSCDownload("RAddress4"),
                                                                          Me.PSCDownload("RPostcode"),
                                                                          CountryBll.bo_GetCountryCode(GlobalFunctions.NzString(Me.PSCDownload("RCountry"), "")))
                                sngleDDiff = New AddressDownloadDifference("Officer", "Registered Address", AddressCH, AddressDLD, OfficerFields.RegisteredAddress.ToString)
                            Else

                                ' With no PSCDownload row, pOfficer's Officer-prefixed address
                                ' fields form the other side.
                                AddressDLD = New ClientManager_BLL.Address(Me.pOfficer.OfficerPremise, Me.pOfficer.OfficerStreet, Me.pOfficer.OfficerPostTown, Me.pOfficer.OfficerCounty, Me.pOfficer.OfficerPostcode, Me.pOfficer.OfficerCountry)
                                sngleDDiff = New AddressDownloadDifference("Officer", "Registered Address", AddressCH, AddressDLD, OfficerFields.RegisteredAddress.ToString)
                            End If

                            sngleDDiff.Dirty = True
                        End If

                        ' Uses the same toggle rule as the residential handler: remove the entry
                        ' if present, otherwise add it.
                        If m_bindlstOfficerDDiffs.Contains(sngleDDiff) Then
                            sngleDDiff.Dirty = True
                            m_bindlstOfficerDDiffs.Remove(sngleDDiff)
                        Else
                            sngleDDiff.Dirty = False
                            m_bindlstOfficerDDiffs.Add(sngleDDiff)
                        End If

                        ' Refreshes the bound views after the registered entry changes.
                        DDiffBindListRefetch()

                    End If
                End If
            End If

        End If
    End Sub

    ''' <summary>
    ''' Swaps the residential block's shown values with the FlipVal fields and flips its colour and
    ''' editability; calling it twice restores the start state.
    ''' </summary>
    Private Sub SetResAddressBlockView()
        Me.ToolTip1.GetToolTip(Me.tb_Premise).Trim()
        ' The tooltip is built from the values before the swap, so afterwards hovering shows the
        ' values that were just replaced.
        Dim ToolTipMsg As String = Me.tb_Premise.Text + ControlChars.NewLine + _
                                   Me.tb_Street.Text + ControlChars.NewLine + _
                                   Me.tb_Town.Text + ControlChars.NewLine + _
                                   Me.tb_County.Text + ControlChars.NewLine + _
                                   Me.tb_Postcode.Text + ControlChars.NewLine + _
                                   Me.MCountryCombo.Text

        Me.ToolTip1.SetToolTip(Me.tb_Premise, ToolTipMsg)
        Me.ToolTip1.SetToolTip(Me.tb_Street, ToolTipMsg)
        Me.ToolTip1.SetToolTip(Me.tb_Town, ToolTipMsg)
        Me.ToolTip1.SetToolTip(Me.tb_County, ToolTipMsg)
        Me.ToolTip1.SetToolTip(Me.tb_Postcode, ToolTipMsg)
        Me.ToolTip1.SetToolTip(Me.MCountryCombo, ToolTipMsg)

        'Assign Current Values into variables before swapping:
        Dim sTB_Premise_CV As String = Me.tb_Premise.Text
        ' Current values are held in locals because the next assignments overwrite the boxes. For
        ' example, with tb_Premise "Flat 2" and sTB_Premise_FlipVal "Flat 3", the box shows "Flat
        ' 3" and the field holds "Flat 2"; the next call reverses this.
        Dim sTB_Street_CV As String = Me.tb_Street.Text
        Dim sTB_PostTown_CV As String = Me.tb_Town.Text
        Dim sTB_County_CV As String = Me.tb_County.Text
        Dim sTB_Postcode_CV As String = Me.tb_Postcode.Text
        Dim sTB_CountryCode_CV As String = MCountryCombo.Value


        'Assigns Values from variables to textboxes before swapping:
        Me.tb_Premise.Text = Me.sTB_Premise_FlipVal
        Me.tb_Street.Text = Me.sTB_Street_FlipVal
        Me.tb_Town.Text = Me.sTB_PostTown_FlipVAl
        Me.tb_County.Text = Me.sTB_County_FlipVal
        Me.tb_Postcode.Text = Me.sTB_Postcode_FlipVal
        Me.MCountryCombo.Value = Me.sTB_CountryCode_FlipVal

        'Assigns Current Values to Variables:
        Me.sTB_Premise_FlipVal = sTB_Premise_CV
        Me.sTB_Street_FlipVal = sTB_Street_CV
        Me.sTB_PostTown_FlipVAl = sTB_PostTown_CV
        Me.sTB_County_FlipVal = sTB_County_CV
        Me.sTB_Postcode_FlipVal = sTB_Postcode_CV
        Me.sTB_CountryCode_FlipVal = sTB_CountryCode_CV

        ' The colour follows tb_Premise: LightSteelBlue turns the whole block Khaki, and any other
        ' colour, including White, turns it LightSteelBlue.
        If Me.tb_Premise.BackColor = Color.LightSteelBlue Then
            Me.tb_Premise.BackColor = Color.Khaki
            Me.tb_Street.BackColor = Color.Khaki
            Me.tb_Town.BackColor = Color.Khaki
            Me.tb_County.BackColor = Color.Khaki
            Me.tb_Postcode.BackColor = Color.Khaki
            Me.MCountryCombo.BackColor = Color.Khaki

        Else
            Me.tb_Premise.BackColor = Color.LightSteelBlue
            Me.tb_Street.BackColor = Color.LightSteelBlue
            Me.tb_Town.BackColor = Color.LightSteelBlue
            Me.tb_County.BackColor = Color.LightSteelBlue
            Me.tb_Postcode.BackColor = Color.LightSteelBlue
            Me.MCountryCombo.BackColor = Color.LightSteelBlue

        End If

        ' Khaki boxes become read-only and LightSteelBlue ones editable; only the five text boxes
        ' are set, not the country combo.
        Me.tb_Premise.ReadOnly = (Me.tb_Premise.BackColor = Color.Khaki)
        Me.tb_Street.ReadOnly = (Me.tb_Street.BackColor = Color.Khaki)
        Me.tb_Town.ReadOnly = (Me.tb_Town.BackColor = Color.Khaki)
        Me.tb_County.ReadOnly = (Me.tb_County.BackColor = Color.Khaki)
        Me.tb_Postcode.ReadOnly = (Me.tb_Postcode.BackColor = Color.Khaki)
    End Sub

    ''' <summary>
    ''' Performs the same swap for the registered block, using the same FlipVal fields as the
    ''' residential block.
    ''' </summary>
    Private Sub SetRegAddressBlockView()
        Me.ToolTip1.GetToolTip(Me.tb_Premise3).Trim()
        ' Built before the swap, so the tooltip ends up showing the replaced values.
        Dim ToolTipMsg As String = Me.tb_Premise3.Text + ControlChars.NewLine + _
                              Me.tb_Street3.Text + ControlChars.NewLine + _
                              Me.tb_Town3.Text + ControlChars.NewLine + _
                              Me.tb_County3.Text + ControlChars.NewLine + _
                              Me.tb_Postcode3.Text + ControlChars.NewLine + _
                              Me.MCountryCombo3.Text

        Me.ToolTip1.SetToolTip(Me.tb_Premise3, ToolTipMsg)
        Me.ToolTip1.SetToolTip(Me.tb_Street3, ToolTipMsg)
        Me.ToolTip1.SetToolTip(Me.tb_Town3, ToolTipMsg)
        Me.ToolTip1.SetToolTip(Me.tb_County3, ToolTipMsg)
        Me.ToolTip1.SetToolTip(Me.tb_Postcode3, ToolTipMsg)
        Me.ToolTip1.SetToolTip(Me.MCountryCombo3, ToolTipMsg)

        'Assign Current Values into variables before swapping:
        Dim sTB_Premise_CV As String = Me.tb_Premise3.Text
        ' Holds the current values in locals before the FlipVal fields overwrite the boxes, as in
        ' the residential swap.
        Dim sTB_Street_CV As String = Me.tb_Street3.Text
        Dim sTB_PostTown_CV As String = Me.tb_Town3.Text
        Dim sTB_County_CV As String = Me.tb_County3.Text
        Dim sTB_Postcode_CV As String = Me.tb_Postcode3.Text
        Dim sTB_CountryCode_CV As String = Me.MCountryCombo3.Value

        'Assigns Values from variables to textboxes before swapping:
        Me.tb_Premise3.Text = Me.sTB_Premise_FlipVal
        Me.tb_Street3.Text = Me.sTB_Street_FlipVal
        Me.tb_Town3.Text = Me.sTB_PostTown_FlipVAl
        Me.tb_County3.Text = Me.sTB_County_FlipVal
        Me.tb_Postcode3.Text = Me.sTB_Postcode_FlipVal
        Me.MCountryCombo3.Value = Me.sTB_CountryCode_FlipVal


        'Assigns Current Values to Variables:
        Me.sTB_Premise_FlipVal = sTB_Premise_CV
        Me.sTB_Street_FlipVal = sTB_Street_CV
        Me.sTB_PostTown_FlipVAl = sTB_PostTown_CV
        Me.sTB_County_FlipVal = sTB_County_CV
        Me.sTB_Postcode_FlipVal = sTB_Postcode_CV
        Me.sTB_CountryCode_FlipVal = sTB_CountryCode_CV


        ' The colour follows tb_Premise3: LightSteelBlue becomes Khaki, and any other colour
        ' becomes LightSteelBlue.
        If Me.tb_Premise3.BackColor = Color.LightSteelBlue Then
            Me.tb_Premise3.BackColor = Color.Khaki
            Me.tb_Street3.BackColor = Color.Khaki
            Me.tb_Town3.BackColor = Color.Khaki
            Me.tb_County3.BackColor = Color.Khaki
            Me.tb_Postcode3.BackColor = Color.Khaki
            Me.MCountryCombo3.BackColor = Color.Khaki
        Else
            Me.tb_Premise3.BackColor = Color.LightSteelBlue
            Me.tb_Street3.BackColor = Color.LightSteelBlue
            Me.tb_Town3.BackColor = Color.LightSteelBlue
            Me.tb_County3.BackColor = Color.LightSteelBlue
            Me.tb_Postcode3.BackColor = Color.LightSteelBlue
            Me.MCountryCombo3.BackColor = Color.LightSteelBlue
        End If

        ' Khaki boxes become read-only; the country combo is left as it is.
        Me.tb_Premise3.ReadOnly = (Me.tb_Premise3.BackColor = Color.Khaki)
        Me.tb_Street3.ReadOnly = (Me.tb_Street3.BackColor = Color.Khaki)

        Me.tb_Town3.ReadOnly = (Me.tb_Town3.BackColor = Color.Khaki)
        Me.tb_County3.ReadOnly = (Me.tb_County3.BackColor = Color.Khaki)
        Me.tb_Postcode3.ReadOnly = (Me.tb_Postcode3.BackColor = Color.Khaki)

    End Sub

End Class
