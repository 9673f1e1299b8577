' Copies the person-maintenance form's controls into data rows and saves client, individual and
' contact records through business-layer objects. PopulatePSCRow fills an officers row with name,
' address type, nationality, dates, filing flags and, in PSC mode or for the form's PSCRow, the
' PSC condition references. Setting a PSC start date in PSC mode can also end and recalculate the
' client's active company statement. Update_ClientStore and Update_Contact save the client-store
' and contact rows; both return True to flag an error and rethrow exceptions unchanged.
Imports ClientManager_BLL

Partial Public Class FrmPersonMaintain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Changes the row passed in and returns that same reference, so a caller can hand the result
    ''' straight to an update. Whether workrow is the form's PSCRow decides which date controls are
    ''' read.
    ''' </summary>
    Public Function PopulatePSCRow(ByRef workrow As ClientManager_DAL.ds_ClientManager.CVOfficersRow) As ClientManager_DAL.ds_ClientManager.CVOfficersRow
        With workrow
            ' Only a new officer (key 0) gets OfficerTypeID 9; an existing row keeps its type.
            If _OfficerKey = 0 Then .OfficerTypeID = 9

            'Set name 07/11/13 Presently no separated OfficerForename/OfficerSurname as entered in v2.5dev
            Dim tempTitle As String = String.Empty
            If Not String.IsNullOrEmpty(MTitle.Value) Then
                tempTitle = MTitle.Value.ToString.Trim
            End If
            ' Trim removes only outer spaces: no title, "John", "Smith" gives " John Smith", which
            ' becomes "John Smith". Inner spaces are kept, so an empty forename leaves a double
            ' space between title and surname.
            .PersonName = Trim(tempTitle & " " & tb_Forenames.Text & " " & tb_Surname.Text)

            ' Only a human person can use the residential address. A non-human person is always
            ' flagged as a corporation and uses REG.
            If _IsHuman Then
                'HUMAN PSC
                .IsCorporation = False
                'set address where officer can be contacted, default REG
                If rb_ResidentialAddressPSC.Checked Then
                    .OfficerAddressType = "RES"
                Else
                    .OfficerAddressType = "REG"
                End If
            Else
                'H or A set to corporation
                .IsCorporation = True
                .OfficerAddressType = "REG"
            End If

            ' PMDebugNationality selects which of two controls supplies the nationality text.
            If PMDebugNationality Then
                .Nationality = cbo_Nationality.Text
            Else
                .Nationality = tb_Nationality.Text
            End If
            .Occupation = tb_OfficerOccupation.Text

            ' A row other than PSCRow, outside PSC mode, takes its dates from the officer date
            ' controls. Every other case uses the PSC from/to controls. A null-date control clears
            ' the column instead of leaving an old value.
            If workrow IsNot PSCRow Then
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
                Else
                    If cc_PSCFrom.IsNullDate Then
                        .SetDateAppointedNull()
                    Else
                        .DateAppointed = cc_PSCFrom.Value
                        ' When the client has an active company statement, a PSC start date ends
                        ' that statement at the same date, stamped with the current user code. The
                        ' statement is then recalculated. This happens while the row is being
                        ' populated, not when it is saved.
                        If _MyMode = Modes.PSC AndAlso Not cc_PSCFrom.IsNullDate Then
                            If ClientManager_BLL.clsConditionManager.HasActiveCompanyStatement(General_SelectedClient.RefNo) Then
                                clsConditionManager.SetCurrentPSCCompanyStatementDateTo(General_SelectedClient.RefNo, cc_PSCFrom.Value, ClsUser.sUserCode)
                                'Add Recalculate - When a Relevant Legal entity stops or change a company statement is activated.
                                clsConditionManager.ResetCompanyPSCStatement(General_SelectedClient.RefNo)
                            End If
                        End If
                    End If

                    If cc_PSCTo.IsNullDate Then
                        .SetDateResignedNull()
                    Else
                        .DateResigned = cc_PSCTo.Value
                    End If
                End If
            Else
                ' The form's own PSCRow always reads the PSC date controls, whatever the mode. The
                ' company-statement step still runs only in PSC mode.
                If cc_PSCFrom.IsNullDate Then
                    .SetDateAppointedNull()
                Else
                    .DateAppointed = cc_PSCFrom.Value
                    If _MyMode = Modes.PSC AndAlso Not cc_PSCFrom.IsNullDate Then
                        If ClientManager_BLL.clsConditionManager.HasActiveCompanyStatement(General_SelectedClient.RefNo) Then
                            clsConditionManager.SetCurrentPSCCompanyStatementDateTo(General_SelectedClient.RefNo, cc_PSCFrom.Value, ClsUser.sUserCode)
                            'Add Recalculate - When a Relevant Legal entity stops or change a company statement is activated.
                            clsConditionManager.ResetCompanyPSCStatement(General_SelectedClient.RefNo)
                        End If
                    End If
                End If

                If cc_PSCTo.IsNullDate Then
                    .SetDateResignedNull()
                Else
                    .DateResigned = cc_PSCTo.Value
                End If
            End If

            .Appointed_DataChanged = cb_Appointed_DataChangedPSC.Checked
            .Appointed_Filed = cb_Appointed_FiledPSC.Checked
            ' The filed date is stored only when IsDate accepts the text. Blank or mask text
            ' leaves the column null rather than throwing in CDate.
            If IsDate(tb_Appointed_DateFiledPSC.Text) Then
                .Appointed_DateFiled = CDate(tb_Appointed_DateFiledPSC.Text)
            Else
                .SetAppointed_DateFiledNull()
            End If

            .Resigned_DataChanged = cb_Resigned_DataChangedPSC.Checked
            .Resigned_Filed = cb_Resigned_FiledPSC.Checked
            If IsDate(tb_Resigned_DateFiledPSC.Text) Then
                .Resigned_DateFiled = CDate(tb_Resigned_DateFiledPSC.Text)
            Else
                .SetResigned_DateFiledNull()
            End If


            ' Condition columns are written only in PSC mode or for PSCRow. In other cases the row
            ' keeps the condition values it already has.
            If (_MyMode = Modes.PSC) OrElse (workrow Is PSCRow) Then 'PSC Data
                ' PSCCondition5 records who the PSC acts for. 0 means unchecked, 1 means the text
                ' "a firm" (case-insensitive), and 2 means any other choice.
                If cb_PSCFor.Checked Then
                    If cbo_TrustOrFirm.Text.ToLower = "a firm" Then
                        .PSCCondition5 = 1
                    Else
                        .PSCCondition5 = 2
                    End If
                Else
                    .PSCCondition5 = 0
                End If

                ' PSCCondition5 + 1 is cast to PSCType, so stored values 0, 1 and 2 pick enum
                ' values 1, 2 and 3. LLP clients use RelevantLegalEntity conditions. The selected
                ' combo value for ordinal 1 or 2 is translated to a stored reference number.
                .PSCCondition1 = clsConditionManager.TranslateStatement_OrdinalToRefNo(CType(.PSCCondition5 + 1, PSCType), CType(IIf(Is_LLP, ConditionType.RelevantLegalEntity, ConditionType.PSC), ConditionType), 1, cbo_Condition1.SelectedValue)   '1 and 2 are the ordinals of conditions 1 and 2
                .PSCCondition2 = clsConditionManager.TranslateStatement_OrdinalToRefNo(CType(.PSCCondition5 + 1, PSCType), CType(IIf(Is_LLP, ConditionType.RelevantLegalEntity, ConditionType.PSC), ConditionType), 2, cbo_Condition2.SelectedValue)

                If cb_Condition3.Checked Then
                    ' The condition checkboxes carry a DataRow in Tag. Its RefNo is stored when
                    ' the box is checked, otherwise 0.
                    .PSCCondition3 = CType(cb_Condition3.Tag, DataRow).Item("RefNo")
                Else
                    .PSCCondition3 = 0
                End If

                If cb_Condition4.Checked Then
                    .PSCCondition4 = CType(cb_Condition4.Tag, DataRow).Item("RefNo")
                Else
                    .PSCCondition4 = 0
                End If


                'OneOf2, TwoOf3, Other
                .PSCStatus = clsConditionManager.TranslateStatement_OrdinalToRefNo(PSCType.RegisterableInAnotherEEAState, ConditionType.PSCStatus, 9, cbo_PSCStatus.SelectedValue)

                If cc_ConditionsFrom.IsNullDate Then
                    .SetPSCDateChangedNull()
                Else
                    ' Only the date part is stored; any time component is dropped.
                    .PSCDateChanged = cc_ConditionsFrom.Value.Date
                End If

            End If

        End With

        Return workrow
    End Function

    ''' <summary>
    ''' Returns True when the client-store update does not report exactly one affected row. The
    ''' individual detail is then written only for human persons.
    ''' </summary>
    Private Function Update_ClientStore() As Boolean
        Dim bError As Boolean = False

        Try
            Dim cblStore As New ClientStoreBLL

            'MODIFY_CLIENTSTORE
            If cblStore.Update(PopulateClientRow(tbl_ClientStore.Item(0))) <> 1 Then
                bError = True
            End If

            'officerkey=0, aka missing record.
            'Update CLIENT.eYInsolvency added 09/10/2013
            fAccOfficeRef = tb_AccountsOfficeRef.Text
            ' A textbox equal to the empty date mask means no date of death. Any other text goes
            ' through CDate, which throws on unparseable text, and the exception propagates to the
            ' caller.
            If tb_DeceasedDate.Text.Equals(General.UI.EmptyDateMask) Then
                fDateOfDeath = Nothing
            Else
                fDateOfDeath = CDate(tb_DeceasedDate.Text)
            End If

            If _IsHuman Then
                ' fClientIndividualRecord chooses between updating an existing individual record
                ' and inserting a new one for _RefNoIn.
                If fClientIndividualRecord Then
                    oClientStoreBLL.updateIndividualDetail(_RefNoIn, fAccOfficeRef, fDateOfDeath)  'update [Client] ACCOUNTSOREF
                Else
                    oClientStoreBLL.insertIndividualDetail(_RefNoIn, fAccOfficeRef, fDateOfDeath)  'insert intro [Client]
                End If
            End If

        Catch ex As Exception
            ' A bare Throw rethrows with the original stack trace. The caller must handle
            ' failures, since bError is not returned in that case.
            Throw
        End Try

        Return bError
    End Function

    ''' <summary>
    ''' Works only on row 0 of tbl_ClientStore and tbl_Contact. The client's stored GUID values are
    ''' copied onto the contact row so they go back with the update. This needs getClientGUIDValues
    ''' to return at least one row.
    ''' </summary>
    Private Function Update_Contact() As Boolean
        Dim bError As Boolean = False
        Dim iRow As Long = 0
        Dim ClientRef = tbl_ClientStore(iRow).Refno

        Dim dtGUID = oClientStoreBLL.getClientGUIDValues(ClientRef)
        Try
            Dim iReturn As Integer = 0

            With tbl_Contact(iRow)
                .item1Address1 = tb_Premise.Text.Trim()
                .item1Address2 = tb_Street.Text.Trim()
                .item1Address3 = tb_Town.Text.Trim()
                .item1Address4 = tb_County.Text.Trim()
                .item1Postcode = tb_Postcode.Text.Trim()
                ' The country is the combo's Value cast to String. The other fields are trimmed
                ' textbox text.
                ._1Country = CType(MCountryCombo.Value, String)

                .Item1Contact = tb_ContactName.Text.Trim()
                .item1Salutation = tb_Salutation.Text.Trim()
                .item1Telephone = tb_ContactTelephone.Text.Trim()
                .item1Fax = tb_ContactFax.Text.Trim()
                .item1Email = tb_EmailAddress.Text.Trim()
                .item1Mobile = tb_Mobile.Text.Trim()

                .item2Address1 = tb_Premise2.Text.Trim()
                .item2Address2 = tb_Street2.Text.Trim()
                .item2Address3 = tb_Town2.Text.Trim()
                .item2Address4 = tb_County2.Text.Trim()
                .item2Postcode = tb_Postcode2.Text.Trim()
                ._2Country = CType(MCountryCombo2.Value, String)

                .item2Contact = tb_ContactName2.Text.Trim()
                .item2Salutation = tb_Salutation2.Text.Trim()
                .item2Telephone = tb_ContactTelephone2.Text.Trim()
                .item2Fax = tb_ContactFax2.Text.Trim()
                .item2Email = tb_EmailAddress2.Text.Trim()
                .item2Mobile = tb_Mobile2.Text.Trim()

                .item3Address1 = tb_Premise3.Text.Trim()
                .item3Address2 = tb_Street3.Text.Trim()
                .item3Address3 = tb_Town3.Text.Trim()
                .item3Address4 = tb_County3.Text.Trim()
                .item3Postcode = tb_Postcode3.Text.Trim()
                ._3Country = CType(MCountryCombo3.Value, String)

                .item3Contact = tb_ContactName3.Text.Trim()
                .item3Salutation = tb_Salutation3.Text.Trim()
                .item3Telephone = tb_ContactTelephone3.Text.Trim()
                .item3Fax = tb_ContactFax3.Text.Trim()
                .item3Email = tb_EmailAddress3.Text.Trim()
                .item3Mobile = tb_Mobile3.Text.Trim()

                .GUIDAP = dtGUID(0).Item("GUIDAP")
                .GUIDCT = dtGUID(0).Item("GUIDCT")
                .GUIDP11D = dtGUID(0).Item("GUIDP11D")
                .GUIDPay = dtGUID(0).Item("GUIDPay")
                .GUIDTAX = dtGUID(0).Item("GUIDTAX")
                .GUIDTRUSTS = dtGUID(0).Item("GUIDTRUSTS")

                'v5.15 Set val in case preference default is being set.
                .communication_preference = cbo_CommPreference.SelectedValue
            End With   'tbl_Contact.Item(0)

            ' A result of 1 is success. A result of 0 shows the busy-record message but leaves
            ' bError False. Any other value returns True.
            iReturn = oContactBLL.Update(tbl_Contact.Item(0))

            Select Case iReturn
                Case 0
                    MsgBox("Someone is currently updating the record containing Registered Address - please try again later")

                Case 1
                    'No Error condition. Update Successful.

                Case Else
                    bError = True
            End Select

        Catch ex As Exception
            Throw
        End Try

        Return bError
    End Function

End Class
