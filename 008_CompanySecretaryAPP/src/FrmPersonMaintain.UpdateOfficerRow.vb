' Copies the officer form's change-tracking checkboxes and filing-date text boxes into the first
' row of tbl_CVofficers and saves it. It also builds comma-terminated lists of fields ticked as
' changed. There are two sets of controls: a plain set used outside PSC mode and a PSC-suffixed
' set used when _MyMode is Modes.PSC. Within each set, _IsHuman picks between person fields and
' corporate fields. CheckPersonChangesPSC compares the PSC checkboxes with flags already stored in
' a row, and CheckPersonDataChanges reads the plain checkboxes gated by per-field signal fields.
' Update_Officer writes the row through oCVofficersBLL and reports success as a Boolean.
Imports ClientManager_DAL.ds_ClientManager
Imports ClientManager_DAL.ds_ClientManagerTableAdapters
Partial Public Class FrmPersonMaintain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns the PSC fields whose change checkbox is ticked but whose stored flag in tblcheckrow
    ''' is not already True, each followed by a comma, e.g. "Name,Nationality,". An empty string
    ''' means no field qualifies. A field counts as changed when its stored DataChanged flag is
    ''' DBNull or differs from the checkbox. Only ticked boxes are listed, so a ticked box over a
    ''' stored True is skipped and an unticked box is never listed. Callers splitting the result
    ''' must allow for the trailing comma.
    ''' </summary>
    Public Function CheckPersonChangesPSC(ByVal tblcheckrow As ClientManager_DAL.ds_ClientManager.CVOfficersRow) As String
        Dim sbReturn As New Text.StringBuilder
        Dim ischanged As Boolean
        Dim checkersrow As ClientManager_DAL.ds_ClientManager.CVOfficersRow

        ' This is only a second reference to the same row passed in, not a separate copy of its
        ' values.
        checkersrow = tblcheckrow

        ' _IsHuman picks which fields are checked: person fields in this branch, corporate fields
        ' in the Else branch.
        If _IsHuman = True Then
            '**PSC
            ischanged = False
            ' A null stored flag counts as changed because there is no earlier value to compare
            ' against. With the box ticked, a null flag gives "Name,", a stored False also gives
            ' "Name,", and a stored True gives nothing.
            If checkersrow.IsName_DataChangedNull = False Then
                If checkersrow.Name_DataChanged <> cb_Name_DataChangedPSC.Checked Then
                    ischanged = True
                End If
            Else
                ischanged = True
            End If
            ' Both conditions are needed. A flag cleared in the form (stored True, box unticked)
            ' differs from the row but is not reported.
            If ischanged And cb_Name_DataChangedPSC.Checked = True Then
                sbReturn.Append("Name,")
            End If

            ' ischanged is reset before each field so one field's result never carries into the
            ' next field's decision.
            ischanged = False

            If checkersrow.IsNationality_DataChangedNull = False Then
                If checkersrow.Nationality_DataChanged <> cb_Nationality_DataChangedPSC.Checked Then
                    ischanged = True
                End If
            Else
                ischanged = True
            End If
            ' Nationality follows the same rule: it is listed when ticked and its stored flag is
            ' null or False.
            If ischanged And cb_Nationality_DataChangedPSC.Checked = True Then
                sbReturn.Append("Nationality,")
            End If

            ischanged = False

            If checkersrow.IsResAddress_DataChangedNull = False Then
                If checkersrow.ResAddress_DataChanged <> cb_ResAddress_DataChangedPSC.Checked Then
                    ischanged = True
                End If
            Else
                ischanged = True
            End If

            ischanged = False

            If checkersrow.IsResAddress_DataChangedNull = False Then
                If checkersrow.ResAddress_DataChanged <> cb_ResAddress_DataChangedPSC.Checked Then
                    ischanged = True
                End If
            Else
                ischanged = True
            End If
            ' ResAddress is appended on the same ticked-and-not-stored-True rule as Name and
            ' Nationality.
            If ischanged And cb_ResAddress_DataChangedPSC.Checked = True Then
                sbReturn.Append("ResAddress,")
            End If

            ischanged = False

            If checkersrow.IsCountryOfRes_DataChangedNull = False Then
                If checkersrow.CountryOfRes_DataChanged <> cb_CountryOfRes_DataChangedPSC.Checked Then
                    ischanged = True
                End If
            Else
                ischanged = True
            End If
            ' CountryOfRes is the last person field, so when present it always ends the person
            ' list.
            If ischanged And cb_CountryOfRes_DataChangedPSC.Checked = True Then
                sbReturn.Append("CountryOfRes,")
            End If

        Else
            'do company record
            ischanged = False
            ' Corporate names share the row's Name_DataChanged column with people but are compared
            ' with the separate cb_CorpName_DataChangedPSC box.
            If checkersrow.IsName_DataChangedNull = False Then
                If checkersrow.Name_DataChanged <> cb_CorpName_DataChangedPSC.Checked Then
                    ischanged = True
                End If
            Else
                ischanged = True
            End If
            If ischanged And cb_CorpName_DataChangedPSC.Checked = True Then
                sbReturn.Append("Name,")
            End If

            ischanged = False

            ' RegNo, PlaceOfReg, LegalForm, GovLaw and RegOffice follow the same
            ' null-or-different-and-ticked rule in this order, so the result always lists them in
            ' that fixed order after Name.
            If checkersrow.IsRegNo_DataChangedNull = False Then
                If checkersrow.RegNo_DataChanged <> cb_RegNo_DataChangedPSC.Checked Then
                    ischanged = True
                End If
            Else
                ischanged = True
            End If
            If ischanged And cb_RegNo_DataChangedPSC.Checked = True Then
                sbReturn.Append("RegNo,")
            End If

            ischanged = False

            If checkersrow.IsPlaceOfReg_DataChangedNull = False Then
                If checkersrow.PlaceOfReg_DataChanged <> cb_PlaceOfReg_DataChangedPSC.Checked Then
                    ischanged = True
                End If
            Else
                ischanged = True
            End If
            If ischanged And cb_PlaceOfReg_DataChangedPSC.Checked = True Then
                sbReturn.Append("PlaceOfReg,")
            End If

            ischanged = False

            If checkersrow.IsLegalForm_DataChangedNull = False Then
                If checkersrow.LegalForm_DataChanged <> cb_LegalForm_DataChangedPSC.Checked Then
                    ischanged = True
                End If
            Else
                ischanged = True
            End If
            If ischanged And cb_LegalForm_DataChangedPSC.Checked = True Then
                sbReturn.Append("LegalForm,")
            End If

            ischanged = False

            If checkersrow.IsGovLaw_DataChangedNull = False Then
                If checkersrow.GovLaw_DataChanged <> cb_GovLaw_DataChangedPSC.Checked Then
                    ischanged = True
                End If
            Else
                ischanged = True
            End If
            If ischanged And cb_GovLaw_DataChangedPSC.Checked = True Then
                sbReturn.Append("GovLaw,")
            End If

            ischanged = False

            If checkersrow.IsRegOffice_DataChangedNull = False Then
                If checkersrow.RegOffice_DataChanged <> cb_RegOffice_DataChangedPSC.Checked Then
                    ischanged = True
                End If
            Else
                ischanged = True
            End If
            If ischanged And cb_RegOffice_DataChangedPSC.Checked = True Then
                sbReturn.Append("RegOffice,")
            End If
        End If

        ' Returns an empty string, not Nothing, when no field qualifies, because an untouched
        ' StringBuilder converts to an empty string.
        Return sbReturn.ToString

    End Function

    ''' <summary>
    ''' Builds the same kind of comma-terminated list as CheckPersonChangesPSC, but from the non-PSC
    ''' checkboxes and without looking at any stored row. A field is listed only when its signal
    ''' field is True and its box is ticked. Corporate officers and a Nothing m_AllOfficerChanges
    ''' both yield an empty string. The signal fields are not set in this method, so the result
    ''' depends on whatever last set them.
    ''' </summary>
    Private Function CheckPersonDataChanges() As String
        Dim sbReturn As New Text.StringBuilder


        If _IsHuman = True Then
            ' Without m_AllOfficerChanges nothing is listed, even when signals and boxes are set.
            If Not m_AllOfficerChanges Is Nothing Then



                ' For example, m_NameSignal True with cb_Name_DataChanged ticked adds "Name,". If
                ' either one is False, Name is left out.
                If m_NameSignal = True Then

                    If cb_Name_DataChanged.Checked = True Then
                        sbReturn.Append("Name,")
                    End If


                End If


                If m_NationalitySignal = True Then

                    If cb_Nationality_DataChanged.Checked = True Then
                        sbReturn.Append("Nationality,")
                    End If


                End If


                If m_ResAddressSignal = True Then

                    If cb_ResAddress_DataChanged.Checked = True Then
                        sbReturn.Append("ResAddress,")
                    End If
                End If

                ' The order of these checks fixes the output order: Name, Nationality, ResAddress,
                ' CountryOfRes.
                If m_CountryOfResSignal = True Then

                    If cb_CountryOfRes_DataChanged.Checked = True Then
                        sbReturn.Append("CountryOfRes,")
                    End If
                End If
            End If
        End If

        Return sbReturn.ToString

    End Function

    ''' <summary>
    ''' Copies the form's flags and dates into the first row of tbl_CVofficers and saves it through
    ''' oCVofficersBLL, returning True only when Update reports a nonzero result. Any exception is
    ''' shown in a message box and the method returns False, so callers never receive an exception
    ''' from it. This includes an empty table at index 0 and a failing save. Which controls are read
    ''' depends on _MyMode and _IsHuman.
    ''' </summary>
    Private Function Update_Officer() As Boolean
        Dim returnvalue As Boolean

        returnvalue = False

        Dim tblRow As ClientManager_DAL.ds_ClientManager.CVOfficersRow


        Try
            ' tblRow and updaterow both take element 0, so only the first officer row is written.
            ' An empty table throws here and control goes to the Catch.
            tblRow = tbl_CVofficers(0)
            Dim updaterow As ClientManager_DAL.ds_ClientManager.CVOfficersRow

            updaterow = tbl_CVofficers(0)

            ' PopulateOfficer runs first, so any value it writes to the columns assigned below is
            ' overwritten by the checkbox and date values that follow.
            PopulateOfficer(updaterow)

            ' Outside PSC mode the plain controls are read. In PSC mode the Else branch reads the
            ' PSC-suffixed controls into the same columns.
            If _MyMode <> Modes.PSC Then
                If _IsHuman = True Then

                    ' Each field uses three columns: DataChanged and Filed from two checkboxes,
                    ' and DateFiled from a text box.
                    tblRow.Name_DataChanged = cb_Name_DataChanged.Checked
                    tblRow.Name_Filed = cb_Name_Filed.Checked

                    ' IsDate guards CDate so free text cannot throw. Text such as "abc", or an
                    ' empty box, fails IsDate, and the column is then set to DBNull rather than
                    ' keeping its old date. Both calls parse with the current culture, so the same
                    ' text can read differently under different regional date settings.
                    If IsDate(tb_Name_DateFiled.Text) Then
                        tblRow.Name_DateFiled = CDate(tb_Name_DateFiled.Text)
                    Else
                        tblRow.SetName_DateFiledNull()
                    End If

                    tblRow.Occupation_DataChanged = cb_Occupation_DataChanged.Checked
                    tblRow.Occupation_Filed = cb_Occupation_Filed.Checked

                    If IsDate(tb_Occupation_DateFiled.Text) Then
                        tblRow.Occupation_DateFiled = CDate(tb_Occupation_DateFiled.Text)
                    Else
                        tblRow.SetOccupation_DateFiledNull()
                    End If

                    ' Nationality is written only for people, and Occupation only for people in
                    ' this mode.
                    tblRow.Nationality_DataChanged = cb_Nationality_DataChanged.Checked
                    tblRow.Nationality_Filed = cb_Nationality_Filed.Checked


                    If IsDate(tb_Nationality_DateFiled.Text) Then
                        tblRow.Nationality_DateFiled = CDate(tb_Nationality_DateFiled.Text)
                    Else
                        tblRow.SetNationality_DateFiledNull()
                    End If
                Else

                    ' Corporate officers write the shared Name columns from the CorpName
                    ' checkboxes, but still take the filing date from the same tb_Name_DateFiled
                    ' box used for people.
                    tblRow.Name_DataChanged = cb_CorpName_DataChanged.Checked
                    tblRow.Name_Filed = cb_CorpName_Filed.Checked

                    If IsDate(tb_Name_DateFiled.Text) Then
                        tblRow.Name_DateFiled = CDate(tb_Name_DateFiled.Text)
                    Else
                        tblRow.SetName_DateFiledNull()
                    End If

                    tblRow.RegNo_DataChanged = cb_RegNo_DataChanged.Checked
                    tblRow.RegNo_Filed = cb_RegNo_Filed.Checked


                    If IsDate(tb_RegNo_DateFiled.Text) Then
                        tblRow.RegNo_DateFiled = CDate(tb_RegNo_DateFiled.Text)
                    Else
                        tblRow.SetRegNo_DateFiledNull()
                    End If



                    tblRow.RegNo_DataChanged = cb_RegNo_DataChanged.Checked
                    tblRow.RegNo_Filed = cb_RegNo_Filed.Checked


                    If IsDate(tb_RegNo_DateFiled.Text) Then
                        tblRow.RegNo_DateFiled = CDate(tb_RegNo_DateFiled.Text)
                    Else
                        tblRow.SetRegNo_DateFiledNull()
                    End If

                    tblRow.PlaceOfReg_DataChanged = cb_PlaceOfReg_DataChanged.Checked
                    tblRow.PlaceOfReg_Filed = cb_PlaceOfReg_Filed.Checked


                    If IsDate(tb_PlaceOfReg_DateFiled.Text) Then
                        tblRow.PlaceOfReg_DateFiled = CDate(tb_PlaceOfReg_DateFiled.Text)
                    Else
                        tblRow.SetPlaceOfReg_DateFiledNull()
                    End If


                    tblRow.LegalForm_DataChanged = cb_LegalForm_DataChanged.Checked
                    tblRow.LegalForm_Filed = cb_LegalForm_Filed.Checked


                    If IsDate(tb_LegalForm_DateFiled.Text) Then
                        tblRow.LegalForm_DateFiled = CDate(tb_LegalForm_DateFiled.Text)
                    Else
                        tblRow.SetLegalForm_DateFiledNull()
                    End If


                    tblRow.GovLaw_DataChanged = cb_GovLaw_DataChanged.Checked
                    tblRow.GovLaw_Filed = cb_GovLaw_Filed.Checked


                    If IsDate(tb_GovLaw_DateFiled.Text) Then
                        tblRow.GovLaw_DateFiled = CDate(tb_GovLaw_DateFiled.Text)
                    Else
                        tblRow.SetGovLaw_DateFiledNull()
                    End If


                End If
                ' The fields from here on apply to both people and companies. LLPMemberStat is
                ' read from the LLPMemberStatCorp controls whatever _IsHuman is.
                tblRow.LLPMemberStat_DataChanged = cb_LLPMemberStatCorp_DataChanged.Checked
                tblRow.LLPMemberStat_Filed = cb_LLPMemberStatCorp_Filed.Checked


                If IsDate(tb_LLPMemberStatCorp_DateFiled.Text) Then
                    tblRow.LLPMemberStat_DateFiled = CDate(tb_LLPMemberStatCorp_DateFiled.Text)
                Else
                    tblRow.SetLLPMemberStat_DateFiledNull()
                End If

                tblRow.ServiceAddress_DataChanged = cb_ServiceAddress_DataChanged.Checked
                tblRow.ServiceAddress_Filed = cb_ServiceAddress_Filed.Checked


                If IsDate(tb_ServiceAddress_DateFiled.Text) Then
                    tblRow.ServiceAddress_DateFiled = CDate(tb_ServiceAddress_DateFiled.Text)
                Else
                    tblRow.SetServiceAddress_DateFiledNull()
                End If

                tblRow.CountryOfRes_DataChanged = cb_CountryOfRes_DataChanged.Checked
                tblRow.CountryOfRes_Filed = cb_CountryOfRes_Filed.Checked

                If IsDate(tb_CountryOfRes_DateFiled.Text) Then
                    tblRow.CountryOfRes_DateFiled = CDate(tb_CountryOfRes_DateFiled.Text)
                Else
                    tblRow.SetCountryOfRes_DateFiledNull()
                End If

                tblRow.Appointed_DataChanged = cb_Appointed_DataChanged.Checked
                tblRow.Appointed_Filed = cb_Appointed_Filed.Checked


                If IsDate(tb_Appointed_DateFiled.Text) Then
                    tblRow.Appointed_DateFiled = CDate(tb_Appointed_DateFiled.Text)
                Else
                    tblRow.SetAppointed_DateFiledNull()
                End If


                tblRow.Resigned_DataChanged = cb_Resigned_DataChanged.Checked
                tblRow.Resigned_Filed = cb_Resigned_Filed.Checked


                If IsDate(tb_Resigned_DateFiled.Text) Then
                    tblRow.Resigned_DateFiled = CDate(tb_Resigned_DateFiled.Text)
                Else
                    tblRow.SetResigned_DateFiledNull()
                End If

                tblRow.ResAddress_DataChanged = cb_ResAddress_DataChanged.Checked
                tblRow.ResAddress_Filed = cb_ResAddress_Filed.Checked


                If IsDate(tb_ResAddress_DateFiled.Text) Then
                    tblRow.ResAddress_DateFiled = CDate(tb_ResAddress_DateFiled.Text)
                Else
                    tblRow.SetResAddress_DateFiledNull()
                End If

                tblRow.RegOffice_DataChanged = cb_RegOffice_DataChanged.Checked
                tblRow.RegOffice_Filed = cb_RegOffice_Filed.Checked

                If IsDate(tb_RegOffice_DateFiled.Text) Then
                    tblRow.RegOffice_DateFiled = CDate(tb_RegOffice_DateFiled.Text)
                Else
                    tblRow.SetRegOffice_DateFiledNull()
                End If

                ' In this method, JointShareHolding is set only outside PSC mode, from whether
                ' JointShareHoldingsHasRows reports any rows.
                tblRow.JointShareHolding = JointShareHoldingsHasRows()
            Else


                If _IsHuman = True Then

                    ' In PSC mode a person's Name and Nationality columns come from the PSC
                    ' checkboxes and date boxes.
                    tblRow.Name_DataChanged = cb_Name_DataChangedPSC.Checked
                    tblRow.Name_Filed = cb_Name_FiledPSC.Checked

                    If IsDate(tb_Name_DateFiledPSC.Text) Then
                        tblRow.Name_DateFiled = CDate(tb_Name_DateFiledPSC.Text)
                    Else
                        tblRow.SetName_DateFiledNull()
                    End If

                    ' The Nature controls are stored in the Occupation columns and the PSCEvent
                    ' controls in the LLPMemberStat columns, so these columns hold PSC meanings
                    ' for rows saved in this mode.
                    tblRow.Occupation_DataChanged = cb_Nature_DataChanged.Checked
                    tblRow.Occupation_Filed = cb_Nature_Filed.Checked

                    If IsDate(tb_Nature_DateFiled.Text) Then
                        tblRow.Occupation_DateFiled = CDate(tb_Nature_DateFiled.Text)
                    Else
                        tblRow.SetOccupation_DateFiledNull()
                    End If

                    tblRow.LLPMemberStat_DataChanged = cb_PSCEvent_DataChanged.Checked
                    tblRow.LLPMemberStat_Filed = cb_PSCEvent_Filed.Checked


                    If IsDate(tb_PSCEvent_datefiled.Text) Then
                        tblRow.LLPMemberStat_DateFiled = CDate(tb_PSCEvent_datefiled.Text)
                    Else
                        tblRow.SetLLPMemberStat_DateFiledNull()
                    End If

                    tblRow.Nationality_DataChanged = cb_Nationality_DataChangedPSC.Checked
                    tblRow.Nationality_Filed = cb_Nationality_FiledPSC.Checked


                    If IsDate(tb_Nationality_DateFiledPSC.Text) Then
                        tblRow.Nationality_DateFiled = CDate(tb_Nationality_DateFiledPSC.Text)
                    Else
                        tblRow.SetNationality_DateFiledNull()
                    End If

                Else

                    ' Corporate PSC records fill the same shared Name, RegNo, PlaceOfReg,
                    ' LegalForm and GovLaw columns from the PSC corporate controls.
                    tblRow.Name_DataChanged = cb_CorpName_DataChangedPSC.Checked
                    tblRow.Name_Filed = cb_CorpName_FiledPSC.Checked

                    If IsDate(tb_Name_DateFiledPSC.Text) Then
                        tblRow.Name_DateFiled = CDate(tb_Name_DateFiledPSC.Text)
                    Else
                        tblRow.SetName_DateFiledNull()
                    End If

                    tblRow.RegNo_DataChanged = cb_RegNo_DataChangedPSC.Checked
                    tblRow.RegNo_Filed = cb_RegNo_FiledPSC.Checked


                    If IsDate(tb_RegNo_DateFiledPSC.Text) Then
                        tblRow.RegNo_DateFiled = CDate(tb_RegNo_DateFiledPSC.Text)
                    Else
                        tblRow.SetRegNo_DateFiledNull()
                    End If



                    tblRow.RegNo_DataChanged = cb_RegNo_DataChangedPSC.Checked
                    tblRow.RegNo_Filed = cb_RegNo_FiledPSC.Checked


                    If IsDate(tb_RegNo_DateFiledPSC.Text) Then
                        tblRow.RegNo_DateFiled = CDate(tb_RegNo_DateFiledPSC.Text)
                    Else
                        tblRow.SetRegNo_DateFiledNull()
                    End If

                    tblRow.PlaceOfReg_DataChanged = cb_PlaceOfReg_DataChangedPSC.Checked
                    tblRow.PlaceOfReg_Filed = cb_PlaceOfReg_FiledPSC.Checked


                    If IsDate(tb_PlaceOfReg_DateFiledPSC.Text) Then
                        tblRow.PlaceOfReg_DateFiled = CDate(tb_PlaceOfReg_DateFiledPSC.Text)
                    Else
                        tblRow.SetPlaceOfReg_DateFiledNull()
                    End If


                    tblRow.LegalForm_DataChanged = cb_LegalForm_DataChangedPSC.Checked
                    tblRow.LegalForm_Filed = cb_LegalForm_FiledPSC.Checked


                    If IsDate(tb_LegalForm_DateFiledPSC.Text) Then
                        tblRow.LegalForm_DateFiled = CDate(tb_LegalForm_DateFiledPSC.Text)
                    Else
                        tblRow.SetLegalForm_DateFiledNull()
                    End If


                    tblRow.GovLaw_DataChanged = cb_GovLaw_DataChangedPSC.Checked
                    tblRow.GovLaw_Filed = cb_GovLaw_FiledPSC.Checked


                    If IsDate(tb_GovLaw_DateFiledPSC.Text) Then
                        tblRow.GovLaw_DateFiled = CDate(tb_GovLaw_DateFiledPSC.Text)
                    Else
                        tblRow.SetGovLaw_DateFiledNull()
                    End If

                    ' Occupation and LLPMemberStat are filled from the same Nature and PSCEvent
                    ' controls as for a person, so both kinds of PSC record carry them.
                    tblRow.Occupation_DataChanged = cb_Nature_DataChanged.Checked
                    tblRow.Occupation_Filed = cb_Nature_Filed.Checked

                    If IsDate(tb_Nature_DateFiled.Text) Then
                        tblRow.Occupation_DateFiled = CDate(tb_Nature_DateFiled.Text)
                    Else
                        tblRow.SetOccupation_DateFiledNull()
                    End If

                    tblRow.LLPMemberStat_DataChanged = cb_PSCEvent_DataChanged.Checked
                    tblRow.LLPMemberStat_Filed = cb_PSCEvent_Filed.Checked


                    If IsDate(tb_PSCEvent_datefiled.Text) Then
                        tblRow.LLPMemberStat_DateFiled = CDate(tb_PSCEvent_datefiled.Text)
                    Else
                        tblRow.SetLLPMemberStat_DateFiledNull()
                    End If

                End If

                ' Service address, country of residence, appointment, resignation, residential
                ' address and registered office are written for both people and companies in PSC
                ' mode, each with its own PSC checkbox pair and date box.
                tblRow.ServiceAddress_DataChanged = cb_ServiceAddress_DataChangedPSC.Checked
                tblRow.ServiceAddress_Filed = cb_ServiceAddress_FiledPSC.Checked


                If IsDate(tb_ServiceAddress_DateFiledPSC.Text) Then
                    tblRow.ServiceAddress_DateFiled = CDate(tb_ServiceAddress_DateFiledPSC.Text)
                Else
                    tblRow.SetServiceAddress_DateFiledNull()
                End If

                tblRow.CountryOfRes_DataChanged = cb_CountryOfRes_DataChangedPSC.Checked
                tblRow.CountryOfRes_Filed = cb_CountryOfRes_FiledPSC.Checked

                If IsDate(tb_CountryOfRes_DateFiledPSC.Text) Then
                    tblRow.CountryOfRes_DateFiled = CDate(tb_CountryOfRes_DateFiledPSC.Text)
                Else
                    tblRow.SetCountryOfRes_DateFiledNull()
                End If

                tblRow.Appointed_DataChanged = cb_Appointed_DataChangedPSC.Checked
                tblRow.Appointed_Filed = cb_Appointed_FiledPSC.Checked


                If IsDate(tb_Appointed_DateFiledPSC.Text) Then
                    tblRow.Appointed_DateFiled = CDate(tb_Appointed_DateFiledPSC.Text)
                Else
                    tblRow.SetAppointed_DateFiledNull()
                End If


                tblRow.Resigned_DataChanged = cb_Resigned_DataChangedPSC.Checked
                tblRow.Resigned_Filed = cb_Resigned_FiledPSC.Checked


                If IsDate(tb_Resigned_DateFiledPSC.Text) Then
                    tblRow.Resigned_DateFiled = CDate(tb_Resigned_DateFiledPSC.Text)
                Else
                    tblRow.SetResigned_DateFiledNull()
                End If

                tblRow.ResAddress_DataChanged = cb_ResAddress_DataChangedPSC.Checked
                tblRow.ResAddress_Filed = cb_ResAddress_FiledPSC.Checked


                If IsDate(tb_ResAddress_DateFiledPSC.Text) Then
                    tblRow.ResAddress_DateFiled = CDate(tb_ResAddress_DateFiledPSC.Text)
                Else
                    tblRow.SetResAddress_DateFiledNull()
                End If

                tblRow.RegOffice_DataChanged = cb_RegOffice_DataChangedPSC.Checked
                tblRow.RegOffice_Filed = cb_RegOffice_FiledPSC.Checked

                If IsDate(tb_RegOffice_DateFiledPSC.Text) Then
                    tblRow.RegOffice_DateFiled = CDate(tb_RegOffice_DateFiledPSC.Text)
                Else
                    tblRow.SetRegOffice_DateFiledNull()
                End If


            End If

            ' Clears only the local reference. The save below reads element 0 of tbl_CVofficers
            ' again, and that row already holds the values assigned above.
            tblRow = Nothing
            'Update the DB



            If oCVofficersBLL.Update(tbl_CVofficers(0)) <> 0 Then

                ' A zero from Update leaves the result False, just as an exception does, so
                ' callers cannot tell the two apart.
                returnvalue = True
            End If

        Catch ex As Exception
            ' The exception message is shown and then swallowed. returnvalue is still False here
            ' because it is set only after a nonzero Update.
            MsgBox(ex.Message)
        End Try
        Return returnvalue

    End Function

End Class
