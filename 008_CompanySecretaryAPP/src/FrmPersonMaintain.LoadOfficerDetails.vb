' Copies one officer record onto a person row held by the form and replaces database nulls with
' defaults. It also sets form-level state that later code reads: whether the role or its linked
' control record has been filed, whether filed data carries pending changes, the latest
' restriction reference and the share key. LoadOfficerDetails needs _OfficerKey, _MyMode and
' PersonKey set before it runs, and it calls SetOfficerDetails once the address type is on the
' row. LoadSingleInstanceOfficerDetails is a narrower path for the all-roles mode with a human and
' no officer key, and it merges change flags from all of the person's officer records into the
' same row. Both methods can set m_OldChanges to True, and neither sets it back to False.
Partial Public Class FrmPersonMaintain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True only on the early exit, when the lookup does not find exactly one record; in
    ''' that case the row is left untouched. A normal load returns False. Row and cRow are the same
    ''' object, so every assignment below lands on the caller's row.
    ''' </summary>
    Public Function LoadOfficerDetails(ByRef cRow As ClientManager_DAL.ds_ClientManager.PersonRow) As Boolean
        ' Counts how many *_DataChanged flags are True. CInt(True) is -1 in VB, so Math.Abs turns
        ' each True into 1: if only Name and Nationality are flagged, the count ends at 2.
        Dim DataChanges As Long = 0
        Dim bOK As Boolean = False
        Dim Row As ClientManager_DAL.ds_ClientManager.PersonRow

        Try
            ' The result goes into the form field tbl_CVofficers, and the rest of the method reads
            ' only its first row.
            tbl_CVofficers = oCVofficersBLL.GetBy_CVOfficerID(_OfficerKey)
            ' Zero matches and duplicate matches both take this exit. The PSC values,
            ' m_LastRestrictionRefNo and bFiled then keep whatever they held before this call.
            If tbl_CVofficers.Count <> 1 Then
                MsgBox("There is no unique Officer Record for Officer:" & _OfficerKey.ToString)
                bOK = True
                Return bOK
            End If
            ' Officer mode and the person-type modes look for a separate control record for the same
            ' person. PSCKey, PSCAdditional and bPSCFiled change only when one is found, and
            ' otherwise keep earlier values.
            If _MyMode = Modes.OFFICER Or _MyMode = Modes.LLPMEMBER Or _MyMode = Modes.SHAREHOLDER Or _MyMode = Modes.PERSON Then
                PSCRow = oCVofficersBLL.GetPSCBy_CompanyAndClientstoreRefNos(CInt(General_SelectedClient.RefNo), PersonKey)
                If PSCRow IsNot Nothing Then
                    PSCKey = PSCRow.CVOfficerID
                    PSCAdditional = True
                    If PSCRow.IsAppointed_FiledNull Then
                        bPSCFiled = False
                    Else
                        bPSCFiled = PSCRow.Appointed_Filed
                    End If

                End If
            Else
                PSCRow = Nothing
            End If
            ' Resetting to 0 before the lookups means a mode with no usable key ends with 0
            ' instead of a reference left over from an earlier load.
            m_LastRestrictionRefNo = 0
            ' In PSC mode the record being loaded is itself the control record, so its own key is
            ' used. Other modes use PSCKey, which may come from the lookup above or may still hold
            ' an earlier value.
            If _MyMode = Modes.PSC Then
                If OfficerKey <> 0 Then
                    ' m_LastRestrictionRefNo is passed in so the call can set it, and any return
                    ' value is ignored.
                    oCVofficersBLL.Get_PSCs_RestrictionsRefNo(OfficerKey, m_LastRestrictionRefNo)
                End If
            Else
                If PSCKey <> 0 Then
                    oCVofficersBLL.Get_PSCs_RestrictionsRefNo(PSCKey, m_LastRestrictionRefNo)
                End If
            End If
        Catch ex As Exception
            ' A bare Throw passes the exception on with its original stack trace, so lookup
            ' failures reach the caller unchanged.
            Throw
        End Try

        ' Row is a second reference to the caller's row, not a copy.
        Row = cRow
        ' From here on every field follows the same rule: a null column becomes a fixed default
        ' (False, empty string, 0 or a null date), and any other value is copied across.
        If tbl_CVofficers(0).IsUseDefaultAuthNull Then
            Row.UseDefaultAuth = False
        Else
            Row.UseDefaultAuth = tbl_CVofficers(0).UseDefaultAuth
        End If

        If tbl_CVofficers(0).IsLLP_CH_Member_RefnoNull Then
            Row.LLP_CH_Member_Refno = String.Empty
        Else
            Row.LLP_CH_Member_Refno = tbl_CVofficers(0).LLP_CH_Member_Refno
        End If
        If tbl_CVofficers(0).IsLLP_DesignatedMemberNull Then
            Row.LLP_DesignatedMember = False
        Else
            Row.LLP_DesignatedMember = tbl_CVofficers(0).LLP_DesignatedMember
        End If
        If tbl_CVofficers(0).IsDateAppointedNull Then
            Row.SetDateAppointedNull()
        ElseIf tbl_CVofficers(0).DateAppointed.ToString = General.UI.DBMinDate Then
            Row.SetDateAppointedNull()
        Else
            Row.DateAppointed = tbl_CVofficers(0).DateAppointed
        End If

        ' The officer's DateResigned goes into the person row's DateLeft column, and the same
        ' minimum-date text rule applies.
        If tbl_CVofficers(0).IsDateResignedNull Then
            Row.SetDateLeftNull()
        ElseIf tbl_CVofficers(0).DateResigned.ToString = General.UI.DBMinDate Then
            Row.SetDateLeftNull()
        Else
            Row.DateLeft = tbl_CVofficers(0).DateResigned
        End If
        ' The three authorisation texts and values are copied pairwise, and a null becomes an
        ' empty string, never a null.
        If tbl_CVofficers(0).IsAuth1_TextNull Then
            Row.OfficerAuth1_Text = String.Empty
        Else
            Row.OfficerAuth1_Text = tbl_CVofficers(0).Auth1_Text
        End If
        If tbl_CVofficers(0).IsAuth2_TextNull Then
            Row.OfficerAuth2_Text = String.Empty
        Else
            Row.OfficerAuth2_Text = tbl_CVofficers(0).Auth2_Text
        End If
        If tbl_CVofficers(0).IsAuth3_TextNull Then
            Row.OfficerAuth3_Text = String.Empty
        Else
            Row.OfficerAuth3_Text = tbl_CVofficers(0).Auth3_Text
        End If

        If tbl_CVofficers(0).IsAuth1_ValueNull Then
            Row.OfficerAuth1_Value = String.Empty
        Else
            Row.OfficerAuth1_Value = tbl_CVofficers(0).Auth1_Value
        End If

        If tbl_CVofficers(0).IsAuth2_ValueNull Then
            Row.OfficerAuth2_Value = String.Empty
        Else
            Row.OfficerAuth2_Value = tbl_CVofficers(0).Auth2_Value
        End If

        If tbl_CVofficers(0).IsAuth3_ValueNull Then
            Row.OfficerAuth3_Value = String.Empty
        Else
            Row.OfficerAuth3_Value = tbl_CVofficers(0).Auth3_Value
        End If

        ' A null address type defaults to "OTH". SetOfficerDetails runs in both branches only
        ' after OfficerAddressType is written, so it always sees the final address type on the
        ' same row.
        If tbl_CVofficers(0).IsOfficerAddressTypeNull Then
            Row.OfficerAddressType = "OTH"
            SetOfficerDetails(cRow)
        Else
            Row.OfficerAddressType = tbl_CVofficers(0).OfficerAddressType
            SetOfficerDetails(cRow)
        End If

        If tbl_CVofficers(0).IsOccupationNull Then
            Row.OfficerOccupation = String.Empty
        Else
            Row.OfficerOccupation = tbl_CVofficers(0).Occupation
        End If

        ' A null type falls back to 4 for an LLP and 2 otherwise. Any other stored value is copied
        ' unchanged.
        If tbl_CVofficers(0).IsOfficerTypeIDNull Then
            If _Is_LLP Then
                Row.OfficerTypeID = 4
            Else
                Row.OfficerTypeID = 2
            End If
        Else
            Row.OfficerTypeID = tbl_CVofficers(0).OfficerTypeID
        End If

        ' Each tracked item has a DataChanged, Filed and DateFiled triple. Only a non-null
        ' DataChanged value adds to the counter. DateFiled is stored as text and stays empty for a
        ' null or minimum date.
        If tbl_CVofficers(0).IsName_DataChangedNull Then
            Row.Name_DataChanged = False
        Else
            Row.Name_DataChanged = tbl_CVofficers(0).Name_DataChanged
            DataChanges += Math.Abs(CInt(Row.Name_DataChanged))
        End If
        If tbl_CVofficers(0).IsName_FiledNull Then
            Row.Name_Filed = False
        Else
            Row.Name_Filed = tbl_CVofficers(0).Name_Filed
        End If
        If tbl_CVofficers(0).IsName_DateFiledNull Then
            Row.Name_DateFiled = String.Empty
        Else
            If tbl_CVofficers(0).Name_DateFiled.ToString = General.UI.DBMinDate Then
                Row.Name_DateFiled = String.Empty
            Else
                Row.Name_DateFiled = tbl_CVofficers(0).Name_DateFiled
            End If
        End If

        ' Same triple pattern for the registered office item.
        If tbl_CVofficers(0).IsRegOffice_DataChangedNull Then
            Row.RegOffice_DataChanged = False
        Else
            Row.RegOffice_DataChanged = tbl_CVofficers(0).RegOffice_DataChanged
            DataChanges += Math.Abs(CInt(Row.RegOffice_DataChanged))
        End If
        If tbl_CVofficers(0).IsRegOffice_FiledNull Then
            Row.RegOffice_Filed = False
        Else
            Row.RegOffice_Filed = tbl_CVofficers(0).RegOffice_Filed
        End If
        If tbl_CVofficers(0).IsRegOffice_DateFiledNull Then
            Row.RegOffice_DateFiled = String.Empty
        Else
            If tbl_CVofficers(0).RegOffice_DateFiled.ToString = General.UI.DBMinDate Then
                Row.RegOffice_DateFiled = String.Empty
            Else
                Row.RegOffice_DateFiled = tbl_CVofficers(0).RegOffice_DateFiled
            End If
        End If

        ' Same triple pattern for the service address item.
        If tbl_CVofficers(0).IsServiceAddress_DataChangedNull Then
            Row.ServiceAddress_DataChanged = False
        Else
            Row.ServiceAddress_DataChanged = tbl_CVofficers(0).ServiceAddress_DataChanged
            DataChanges += Math.Abs(CInt(Row.ServiceAddress_DataChanged))
        End If
        If tbl_CVofficers(0).IsServiceAddress_FiledNull Then
            Row.ServiceAddress_Filed = False
        Else
            Row.ServiceAddress_Filed = tbl_CVofficers(0).ServiceAddress_Filed
        End If
        If tbl_CVofficers(0).IsServiceAddress_DateFiledNull Then
            Row.ServiceAddress_DateFiled = String.Empty
        Else
            If tbl_CVofficers(0).ServiceAddress_DateFiled.ToString = General.UI.DBMinDate Then
                Row.ServiceAddress_DateFiled = String.Empty
            Else
                Row.ServiceAddress_DateFiled = tbl_CVofficers(0).ServiceAddress_DateFiled
            End If
        End If

        ' Same triple pattern for country of residence.
        If tbl_CVofficers(0).IsCountryOfRes_DataChangedNull Then
            Row.CountryOfRes_DataChanged = False
        Else
            Row.CountryOfRes_DataChanged = tbl_CVofficers(0).CountryOfRes_DataChanged
            DataChanges += Math.Abs(CInt(Row.CountryOfRes_DataChanged))
        End If
        If tbl_CVofficers(0).IsCountryOfRes_FiledNull Then
            Row.CountryOfRes_Filed = False
        Else
            Row.CountryOfRes_Filed = tbl_CVofficers(0).CountryOfRes_Filed
        End If
        If tbl_CVofficers(0).IsCountryOfRes_DateFiledNull Then
            Row.CountryOfRes_DateFiled = String.Empty
        Else
            If tbl_CVofficers(0).CountryOfRes_DateFiled.ToString = General.UI.DBMinDate Then
                Row.CountryOfRes_DateFiled = String.Empty
            Else
                Row.CountryOfRes_DateFiled = tbl_CVofficers(0).CountryOfRes_DateFiled
            End If
        End If

        ' Same triple pattern for place of registration.
        If tbl_CVofficers(0).IsPlaceOfReg_DataChangedNull Then
            Row.PlaceOfReg_DataChanged = False
        Else
            Row.PlaceOfReg_DataChanged = tbl_CVofficers(0).PlaceOfReg_DataChanged
            DataChanges += Math.Abs(CInt(Row.PlaceOfReg_DataChanged))
        End If
        If tbl_CVofficers(0).IsPlaceOfReg_FiledNull Then
            Row.PlaceOfReg_Filed = False
        Else
            Row.PlaceOfReg_Filed = tbl_CVofficers(0).PlaceOfReg_Filed
        End If
        If tbl_CVofficers(0).IsPlaceOfReg_DateFiledNull Then
            Row.PlaceOfReg_DateFiled = String.Empty
        Else
            If tbl_CVofficers(0).PlaceOfReg_DateFiled.ToString = General.UI.DBMinDate Then
                Row.PlaceOfReg_DateFiled = String.Empty
            Else
                Row.PlaceOfReg_DateFiled = tbl_CVofficers(0).PlaceOfReg_DateFiled
            End If
        End If

        ' Same triple pattern for occupation. The occupation value itself was copied earlier.
        If tbl_CVofficers(0).IsOccupation_DataChangedNull Then
            Row.Occupation_DataChanged = False
        Else
            Row.Occupation_DataChanged = tbl_CVofficers(0).Occupation_DataChanged
            DataChanges += Math.Abs(CInt(Row.Occupation_DataChanged))
        End If
        If tbl_CVofficers(0).IsOccupation_FiledNull Then
            Row.Occupation_Filed = False
        Else
            Row.Occupation_Filed = tbl_CVofficers(0).Occupation_Filed
        End If
        If tbl_CVofficers(0).IsOccupation_DateFiledNull Then
            Row.Occupation_DateFiled = String.Empty
        Else
            If tbl_CVofficers(0).Occupation_DateFiled.ToString = General.UI.DBMinDate Then
                Row.Occupation_DateFiled = String.Empty
            Else
                Row.Occupation_DateFiled = tbl_CVofficers(0).Occupation_DateFiled
            End If
        End If

        ' Same triple pattern for resignation, which is separate from the DateLeft value set
        ' above.
        If tbl_CVofficers(0).IsResigned_DataChangedNull Then
            Row.Resigned_DataChanged = False
        Else
            Row.Resigned_DataChanged = tbl_CVofficers(0).Resigned_DataChanged
            DataChanges += Math.Abs(CInt(Row.Resigned_DataChanged))
        End If
        If tbl_CVofficers(0).IsResigned_FiledNull Then
            Row.Resigned_Filed = False
        Else
            Row.Resigned_Filed = tbl_CVofficers(0).Resigned_Filed
        End If
        If tbl_CVofficers(0).IsResigned_DateFiledNull Then
            Row.Resigned_DateFiled = String.Empty
        Else
            If tbl_CVofficers(0).Resigned_DateFiled.ToString = General.UI.DBMinDate Then
                Row.Resigned_DateFiled = String.Empty
            Else
                Row.Resigned_DateFiled = tbl_CVofficers(0).Resigned_DateFiled
            End If
        End If

        ' The appointment triple also feeds the filed flags: a True Appointed_Filed sets bPSCFiled
        ' in PSC mode and bOfficerFiled otherwise.
        If tbl_CVofficers(0).IsAppointed_DataChangedNull Then
            Row.Appointed_DataChanged = False
        Else
            Row.Appointed_DataChanged = tbl_CVofficers(0).Appointed_DataChanged
            DataChanges += Math.Abs(CInt(Row.Appointed_DataChanged))
        End If
        If tbl_CVofficers(0).IsAppointed_FiledNull Then
            Row.Appointed_Filed = False
        Else
            Row.Appointed_Filed = tbl_CVofficers(0).Appointed_Filed
            ' A False or null Appointed_Filed does not clear either flag here, so earlier values
            ' survive. In non-PSC modes bPSCFiled may already have been set from the linked
            ' control record above.
            If Row.Appointed_Filed Then
                If _MyMode = Modes.PSC Then
                    bPSCFiled = True
                Else
                    bOfficerFiled = True
                End If
            End If
        End If
        ' ConsentToAct sits between the appointment flags and the appointment date, but nothing
        ' depends on that position.
        If tbl_CVofficers(0).IsConsentToActNull Then
            Row.ConsentToAct = False
        Else
            Row.ConsentToAct = tbl_CVofficers(0).ConsentToAct
        End If

        If tbl_CVofficers(0).IsAppointed_DateFiledNull Then
            Row.Appointed_DateFiled = String.Empty
        Else
            If tbl_CVofficers(0).Appointed_DateFiled.ToString = General.UI.DBMinDate Then
                Row.Appointed_DateFiled = String.Empty
            Else
                Row.Appointed_DateFiled = tbl_CVofficers(0).Appointed_DateFiled
            End If
        End If

        ' Same triple pattern for nationality.
        If tbl_CVofficers(0).IsNationality_DataChangedNull Then
            Row.Nationality_DataChanged = False
        Else
            Row.Nationality_DataChanged = tbl_CVofficers(0).Nationality_DataChanged
            DataChanges += Math.Abs(CInt(Row.Nationality_DataChanged))
        End If
        If tbl_CVofficers(0).IsNationality_FiledNull Then
            Row.Nationality_Filed = False
        Else
            Row.Nationality_Filed = tbl_CVofficers(0).Nationality_Filed
        End If
        If tbl_CVofficers(0).IsNationality_DateFiledNull Then
            Row.Nationality_DateFiled = String.Empty
        Else
            If tbl_CVofficers(0).Nationality_DateFiled.ToString = General.UI.DBMinDate Then
                Row.Nationality_DateFiled = String.Empty
            Else
                Row.Nationality_DateFiled = tbl_CVofficers(0).Nationality_DateFiled
            End If
        End If

        ' Same triple pattern for registration number.
        If tbl_CVofficers(0).IsRegNo_DataChangedNull Then
            Row.RegNo_DataChanged = False
        Else
            Row.RegNo_DataChanged = tbl_CVofficers(0).RegNo_DataChanged
            DataChanges += Math.Abs(CInt(Row.RegNo_DataChanged))
        End If
        If tbl_CVofficers(0).IsRegNo_FiledNull Then
            Row.RegNo_Filed = False
        Else
            Row.RegNo_Filed = tbl_CVofficers(0).RegNo_Filed
        End If
        If tbl_CVofficers(0).IsRegNo_DateFiledNull Then
            Row.RegNo_DateFiled = String.Empty
        Else
            If tbl_CVofficers(0).RegNo_DateFiled.ToString = General.UI.DBMinDate Then
                Row.RegNo_DateFiled = String.Empty
            Else
                Row.RegNo_DateFiled = tbl_CVofficers(0).RegNo_DateFiled
            End If
        End If

        ' Same triple pattern for legal form.
        If tbl_CVofficers(0).IsLegalForm_DataChangedNull Then
            Row.LegalForm_DataChanged = False
        Else
            Row.LegalForm_DataChanged = tbl_CVofficers(0).LegalForm_DataChanged
            DataChanges += Math.Abs(CInt(Row.LegalForm_DataChanged))
        End If
        If tbl_CVofficers(0).IsLegalForm_FiledNull Then
            Row.LegalForm_Filed = False
        Else
            Row.LegalForm_Filed = tbl_CVofficers(0).LegalForm_Filed
        End If
        If tbl_CVofficers(0).IsLegalForm_DateFiledNull Then
            Row.LegalForm_DateFiled = String.Empty
        Else
            If tbl_CVofficers(0).LegalForm_DateFiled.ToString = General.UI.DBMinDate Then
                Row.LegalForm_DateFiled = String.Empty
            Else
                Row.LegalForm_DateFiled = tbl_CVofficers(0).LegalForm_DateFiled
            End If
        End If

        ' Same triple pattern for governing law.
        If tbl_CVofficers(0).IsGovLaw_DataChangedNull Then
            Row.GovLaw_DataChanged = False
        Else
            Row.GovLaw_DataChanged = tbl_CVofficers(0).GovLaw_DataChanged
            DataChanges += Math.Abs(CInt(Row.GovLaw_DataChanged))
        End If
        If tbl_CVofficers(0).IsGovLaw_FiledNull Then
            Row.GovLaw_Filed = False
        Else
            Row.GovLaw_Filed = tbl_CVofficers(0).GovLaw_Filed
        End If
        If tbl_CVofficers(0).IsGovLaw_DateFiledNull Then
            Row.GovLaw_DateFiled = String.Empty
        Else
            If tbl_CVofficers(0).GovLaw_DateFiled.ToString = General.UI.DBMinDate Then
                Row.GovLaw_DateFiled = String.Empty
            Else
                Row.GovLaw_DateFiled = tbl_CVofficers(0).GovLaw_DateFiled
            End If
        End If
        ' Same triple pattern for LLP member status.
        If tbl_CVofficers(0).IsLLPMemberStat_DataChangedNull Then
            Row.LLPMemberStat_DataChanged = False
        Else
            Row.LLPMemberStat_DataChanged = tbl_CVofficers(0).LLPMemberStat_DataChanged
            DataChanges += Math.Abs(CInt(Row.LLPMemberStat_DataChanged))
        End If
        If tbl_CVofficers(0).IsLLPMemberStat_FiledNull Then
            Row.LLPMemberStat_Filed = False
        Else
            Row.LLPMemberStat_Filed = tbl_CVofficers(0).LLPMemberStat_Filed
        End If
        If tbl_CVofficers(0).IsLLPMemberStat_DateFiledNull Then
            Row.LLPMemberStat_DateFiled = String.Empty
        Else
            If tbl_CVofficers(0).LLPMemberStat_DateFiled.ToString = General.UI.DBMinDate Then
                Row.LLPMemberStat_DateFiled = String.Empty
            Else
                Row.LLPMemberStat_DateFiled = tbl_CVofficers(0).LLPMemberStat_DateFiled
            End If
        End If

        ' Same triple pattern for residential address. This is the last flag that adds to the
        ' DataChanges counter.
        If tbl_CVofficers(0).IsResAddress_DataChangedNull Then
            Row.ResAddress_DataChanged = False
        Else
            Row.ResAddress_DataChanged = tbl_CVofficers(0).ResAddress_DataChanged
            DataChanges += Math.Abs(CInt(Row.ResAddress_DataChanged))
        End If
        If tbl_CVofficers(0).IsResAddress_FiledNull Then
            Row.ResAddress_Filed = False
        Else
            Row.ResAddress_Filed = tbl_CVofficers(0).ResAddress_Filed
        End If
        If tbl_CVofficers(0).IsResAddress_DateFiledNull Then
            Row.ResAddress_DateFiled = String.Empty
        Else
            If tbl_CVofficers(0).ResAddress_DateFiled.ToString = General.UI.DBMinDate Then
                Row.ResAddress_DateFiled = String.Empty
            Else
                Row.ResAddress_DateFiled = tbl_CVofficers(0).ResAddress_DateFiled
            End If
        End If

        If tbl_CVofficers(0).IsJointShareHoldingNull Then
            Row.JointShareHolding = False
        Else
            Row.JointShareHolding = tbl_CVofficers(0).JointShareHolding
        End If
        ' SharesKey holds the officer key only for a joint holding and is 0 otherwise, so later
        ' code can test it against zero.
        If Row.JointShareHolding = True Then
            SharesKey = _OfficerKey
        Else
            SharesKey = 0
        End If

        ' bFiled is read here, before it is recalculated at the end of the method, so this test
        ' uses its value from before this call. For example, bFiled True on entry with a count of
        ' 2 sets m_OldChanges. With bFiled False on entry, this call never sets it, even when this
        ' record turns out to be filed.
        If bFiled = True And DataChanges > 0 Then
            m_OldChanges = True
        End If
        ' The PSC conditions and status default to 0 when null.
        If tbl_CVofficers(0).IsPSCCondition1Null Then
            Row.PSCCondition1 = 0
        Else
            Row.PSCCondition1 = tbl_CVofficers(0).PSCCondition1
        End If
        If tbl_CVofficers(0).IsPSCCondition2Null Then
            Row.PSCCondition2 = 0
        Else
            Row.PSCCondition2 = tbl_CVofficers(0).PSCCondition2
        End If
        If tbl_CVofficers(0).IsPSCCondition3Null Then
            Row.PSCCondition3 = 0
        Else
            Row.PSCCondition3 = tbl_CVofficers(0).PSCCondition3
        End If
        If tbl_CVofficers(0).IsPSCCondition4Null Then
            Row.PSCCondition4 = 0
        Else
            Row.PSCCondition4 = tbl_CVofficers(0).PSCCondition4
        End If
        If tbl_CVofficers(0).IsPSCCondition5Null Then
            Row.PSCCondition5 = 0
        Else
            Row.PSCCondition5 = tbl_CVofficers(0).PSCCondition5
        End If
        If tbl_CVofficers(0).IsPSCStatusNull Then
            Row.PSCStatus = 0
        Else
            Row.PSCStatus = tbl_CVofficers(0).PSCStatus
        End If
        ' Unlike the other dates, PSCDateChanged has no minimum-date text check. A stored minimum
        ' date is copied as it is.
        If tbl_CVofficers(0).IsPSCDateChangedNull Then
            Row.SetPSCDateChangedNull()
        Else
            Row.PSCDateChanged = tbl_CVofficers(0).PSCDateChanged
        End If

        ' Clearing the local alias has no effect on the caller's cRow reference or on the data
        ' already written.
        Row = Nothing
        ' Either source of filing is enough. For example, an unfiled officer record whose linked
        ' control record is filed still gives bFiled = True.
        bFiled = bOfficerFiled Or bPSCFiled
        Return bOK
    End Function

    ''' <summary>
    ''' Has no Return statement, so it always returns False. Its effects show only on cRow and
    ''' m_OldChanges.
    ''' </summary>
    Private Function LoadSingleInstanceOfficerDetails(ByRef cRow As ClientManager_DAL.ds_ClientManager.PersonRow) As Boolean
        ' Runs only when all three conditions hold. Any other mode or key leaves the row and the
        ' flags untouched.
        If _OfficerKey = 0 And _MyMode = Modes.ALLROLES And _IsHuman = True Then
            Dim DataChanges As Long = 0

            ' The result is kept on the form and read as one row with Name, Nationality,
            ' ResAddress and CountryOfRes columns. Nothing is returned when the person has no
            ' officer changes.
            m_AllOfficerChanges = oCVofficersBLL.GetAllOfficerChangesForPersonAsSingleRow(_RefNoIn)
            If m_AllOfficerChanges IsNot Nothing Then
                With cRow
                    ' Each column is checked for DBNull first, so CBool never sees a database
                    ' null. A False or null column leaves the row's existing flag as it is instead
                    ' of clearing it. Each True column adds 1: Name and ResAddress True gives a
                    ' count of 2.
                    If Not IsDBNull(m_AllOfficerChanges.Item("Name")) AndAlso CBool(m_AllOfficerChanges.Item("Name")) Then
                        .Name_DataChanged = m_AllOfficerChanges.Item("Name")
                        DataChanges += 1
                    End If
                    If Not IsDBNull(m_AllOfficerChanges.Item("Nationality")) AndAlso CBool(m_AllOfficerChanges.Item("Nationality")) Then
                        .Nationality_DataChanged = m_AllOfficerChanges.Item("Nationality")
                        DataChanges += 1
                    End If
                    If Not IsDBNull(m_AllOfficerChanges.Item("ResAddress")) AndAlso CBool(m_AllOfficerChanges.Item("ResAddress")) Then
                        .ResAddress_DataChanged = m_AllOfficerChanges.Item("ResAddress")
                        DataChanges += 1
                    End If
                    If Not IsDBNull(m_AllOfficerChanges.Item("CountryOfRes")) AndAlso CBool(m_AllOfficerChanges.Item("CountryOfRes")) Then
                        .CountryOfRes_DataChanged = m_AllOfficerChanges.Item("CountryOfRes")
                        DataChanges += 1
                    End If
                    ' Unlike LoadOfficerDetails, this path sets m_OldChanges from the count alone,
                    ' with no bFiled condition.
                    If DataChanges > 0 Then
                        m_OldChanges = True
                    End If

                End With
            End If
        End If
    End Function
End Class
