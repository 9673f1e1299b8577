' Fills the combined-register form's controls from the first row of tbl_CombinedRegister and from
' the client company fields, client store and contact tables. When a downloaded company object
' (oCHDownload) is present, most fields are also passed with their downloaded value to
' General.DownloadView.Set_CHView_And_ShowDifference, and each True result adds a
' DownloadDifference to a local list. When Is_Download is set, downloaded values are also written
' into tbl_CombinedRegister_Orig(0), so that row reflects the download rather than the stored
' record. The address check routines and SetARCSCaptions run only after their inputs are filled.
' The Tag snapshots are taken after every value has been assigned. The collected differences go to
' PopulateDDiffBindList only in download mode.
#Region " Imports "

Imports ClientManager_BLL
Imports ClientManager_DAL
Imports Microsoft.VisualBasic.FileIO.FileSystem

#End Region

Partial Public Class frm_CombRegister
    Inherits System.Windows.Forms.Form

#Region "Populate Control when Form is loaded"

    ''' <summary>
    ''' Reads module-level state (oCHDownload, Is_Download, Is_New, DownloadCancelled, ARDaysDue,
    ''' the typed tables) and writes controls, the Orig row, the Tag snapshots and the
    ''' download-difference collections. It expects tbl_CombinedRegister to hold at least one row,
    ''' because every value below comes from row 0.
    ''' </summary>
    Private Sub PopulateControls()

        ' Collects one DownloadDifference per field where the comparison helper reports a
        ' mismatch. It is used only at the end, and only when Is_Download is True. Otherwise it is
        ' dropped.
        Dim lDDiffList As New List(Of DownloadDifference)

        ' Gates the diff check on the accounts, return, members-list and PSC fields. Both the
        ' licence flag and isCoSecAdded must be True. Company name, number, type, place of
        ' registration, dates of incorporation and dissolution, SIC codes and year end are
        ' compared regardless of this flag.
        Dim bShowInDiffs As Boolean = (COSEC_License.Active And isCoSecAdded)

        ' The adjustment below changes the downloaded object itself, so every later read of
        ' ReturnsNextDueDate sees the shifted value.
        If Not oCHDownload Is Nothing Then
            If Is_Download Then
                ' Applies only when ARDaysDue is exactly -14 and a date text is present. Any other
                ' offset leaves the downloaded date untouched.
                If Not String.IsNullOrEmpty(oCHDownload.oAR_CH_CompanyDetails.ReturnsNextDueDate) AndAlso ARDaysDue = -14 Then
                    ' Moves the date back 14 days and stores it back as text through implicit
                    ' Date-to-String conversion in the current culture. For example, 31/03/2024
                    ' becomes 17/03/2024. The Next AR Made Up To step later subtracts another 14
                    ' days from this shifted value.
                    oCHDownload.oAR_CH_CompanyDetails.ReturnsNextDueDate = CDate(oCHDownload.oAR_CH_CompanyDetails.ReturnsNextDueDate).AddDays(ARDaysDue)
                End If

            End If
        End If

        ' Inside this block, every member starting with a dot refers to row 0 of
        ' tbl_CombinedRegister, the record being edited.
        With tbl_CombinedRegister(0)

            'Company Name
            tb_CompanyName.Text = .CompanyName
            If Not oCHDownload Is Nothing Then
                ' The Orig row receives the downloaded name with XML entities replaced. This
                ' happens before the comparison, so the Orig row holds the download whatever the
                ' comparison result.
                If Is_Download Then tbl_CombinedRegister_Orig(0).CompanyName = GlobalFunctions.ReplaceXMLEntities(oCHDownload.oAR_CH_CompanyDetails.CompanyName)
                ' The comparison value is proper-cased (for example "ACME TRADING LTD" becomes
                ' "Acme Trading Ltd"). The difference record and the Orig row keep the downloaded
                ' casing.
                If General.DownloadView.Set_CHView_And_ShowDifference(tb_CompanyName, ToolTip1, StrConv(GlobalFunctions.ReplaceXMLEntities(oCHDownload.oAR_CH_CompanyDetails.CompanyName), VbStrConv.ProperCase), DownloadCancelled, Is_New, 0, Nothing) Then
                    lDDiffList.Add(New DownloadDifference("Company", Utility.CompanyFields.COMPANYNAME, tb_CompanyName.Text, GlobalFunctions.ReplaceXMLEntities(oCHDownload.oAR_CH_CompanyDetails.CompanyName)))
                End If
                ' Runs for every download, whether or not the name comparison reported a
                ' difference.
                checkCompanyNameChanges()
            End If

            'Registration No
            If Not (General_SelectedClient.Type.ToLower = "charity unincorporated" Or General_SelectedClient.Type.ToLower = "charitable trust") Then
                ' Skipped for "charity unincorporated" and "charitable trust" clients, compared in
                ' lower case so any casing matches. For those types the box keeps its previous
                ' text and no number difference can be recorded.
                tb_RegisteredNo.Text = .RegisteredNo
                If Not oCHDownload Is Nothing Then
                    If General.DownloadView.Set_CHView_And_ShowDifference(tb_RegisteredNo, ToolTip1, oCHDownload.oAR_CH_CompanyDetails.CompanyNumber, DownloadCancelled, Is_New, 0, Nothing) Then
                        lDDiffList.Add(New DownloadDifference("Company", Utility.CompanyFields.REG_NO, tb_RegisteredNo.Text, oCHDownload.oAR_CH_CompanyDetails.CompanyNumber))
                    End If
                End If
            End If


            'Premise
            tb_Premise.Text = .Premise
            ' The per-line address steps copy downloaded values into the Orig row only when the
            ' detail load reported no errors. The error case is handled as a whole further down.
            If Not oCHDownload Is Nothing AndAlso Not oCHDownload.pDetailLoadErrors Then
                Dim temp As String = ""
                temp = tb_Premise.Text
                Dim Orig As String = oCHDownload.oAR_CH_CompanyDetails.RO_Premise


                If temp = Orig Then
                Else
                End If

                If Is_Download Then
                    ' Only the Orig row changes here. The textbox keeps the stored premise, so the
                    ' stored and downloaded values stay apart for the address comparison that
                    ' follows.
                    tbl_CombinedRegister_Orig(0).Premise = oCHDownload.oAR_CH_CompanyDetails.RO_Premise
                End If

            End If

            'Street
            tb_Street.Text = .Street
            If Not oCHDownload Is Nothing AndAlso Not oCHDownload.pDetailLoadErrors Then
                Dim temp As String = ""
                temp = tb_Street.Text
                Dim Orig As String = oCHDownload.oAR_CH_CompanyDetails.RO_Street

                If temp = Orig Then
                Else
                End If

                ' As with the premise, the downloaded street replaces only the Orig copy during a
                ' download.
                If Is_Download Then tbl_CombinedRegister_Orig(0).Street = oCHDownload.oAR_CH_CompanyDetails.RO_Street
            End If

            ' Care-of name is copied without a null check and is never compared with downloaded
            ' data.
            tb_CareOf.Text = .CareOfName

            'County
            tb_County.Text = .County
            If Not oCHDownload Is Nothing AndAlso Not oCHDownload.pDetailLoadErrors Then
                Dim temp As String = ""
                temp = tb_County.Text
                Dim Orig As String = oCHDownload.oAR_CH_CompanyDetails.RO_County

                If temp = Orig Then
                Else

                End If

                ' Downloaded county goes only to the Orig row, and only during a download with no
                ' load errors.
                If Is_Download Then tbl_CombinedRegister_Orig(0).County = oCHDownload.oAR_CH_CompanyDetails.RO_County
            End If


            'Country
            If .IsCountryNull Then
                ' A null stored country is normalised to "UNDEF" in the combo, the working row and
                ' the Orig row alike, so the three agree afterwards. In this branch the downloaded
                ' country is not copied by the no-error path below.
                MCountryCombo.Value = "UNDEF"
                .Country = "UNDEF"
                tbl_CombinedRegister_Orig(0).Country = "UNDEF"
            Else
                ' An empty country string gets the same "UNDEF" treatment as a null one.
                If .Country = "" Then
                    MCountryCombo.Value = "UNDEF"
                    .Country = "UNDEF"
                    tbl_CombinedRegister_Orig(0).Country = "UNDEF"
                Else
                    MCountryCombo.Value = .Country
                End If
                ' A downloaded country can replace the Orig value here only when the stored
                ' country was not null. The error-path block further down can still set it.
                If Not oCHDownload Is Nothing AndAlso Not oCHDownload.pDetailLoadErrors Then
                    If Is_Download Then tbl_CombinedRegister_Orig(0).Country = oCHDownload.oAR_CH_CompanyDetails.RO_Country
                End If
            End If

            'Post Codes
            tb_PostCode.Text = .Postcode
            If Not oCHDownload Is Nothing AndAlso Not oCHDownload.pDetailLoadErrors Then
                Dim temp As String = ""
                temp = tb_PostCode.Text.ToString
                Dim Orig As String = oCHDownload.oAR_CH_CompanyDetails.RO_Postcode

                If temp = Orig Then
                Else
                End If

                ' Downloaded postcode replaces only the Orig copy, under the same
                ' download-without-errors condition as the other address lines.
                If Is_Download Then tbl_CombinedRegister_Orig(0).Postcode = oCHDownload.oAR_CH_CompanyDetails.RO_Postcode
            End If

            'PostTown
            tb_PostTown.Text = .PostTown
            If Not oCHDownload Is Nothing AndAlso Not oCHDownload.pDetailLoadErrors Then
                Dim temp As String = ""
                temp = tb_PostTown.Text.ToString
                Dim Orig As String = oCHDownload.oAR_CH_CompanyDetails.RO_PostTown

                If temp = Orig Then
                Else
                End If

                ' Downloaded post town replaces only the Orig copy, under the same condition as
                ' the other address lines.
                If Is_Download Then tbl_CombinedRegister_Orig(0).PostTown = oCHDownload.oAR_CH_CompanyDetails.RO_PostTown
            End If

            'New DOWNLOAD Address
            If Not oCHDownload Is Nothing Then
                ' Receives the shared difference list, so any address differences it finds join
                ' the company-field differences in the same list.
                PopulateDownloadAddressBlock(lDDiffList, DownloadCancelled)
            End If

            If Not oCHDownload Is Nothing Then
                ' When the detail load had errors, the per-line steps above were skipped. This
                ' block fills every Orig address field at once instead.
                If oCHDownload.pDetailLoadErrors Then
                    If Is_Download Then

                        ' "null field" marks a downloaded line with no value. For such a line, the
                        ' value shown in the control is used instead. For example, RO_Street =
                        ' "null field" with tb_Street showing "High St" gives Orig.Street = "High
                        ' St", so that line reads as unchanged.
                        If oCHDownload.oAR_CH_CompanyDetails.RO_Premise <> "null field" Then
                            tbl_CombinedRegister_Orig(0).Premise = oCHDownload.oAR_CH_CompanyDetails.RO_Premise
                        Else
                            If tb_Premise.Text <> "" Then
                                tbl_CombinedRegister_Orig(0).Premise = tb_Premise.Text
                            Else
                                tbl_CombinedRegister_Orig(0).Premise = ""
                            End If
                        End If
                        If oCHDownload.oAR_CH_CompanyDetails.RO_Street <> "null field" Then
                            tbl_CombinedRegister_Orig(0).Street = oCHDownload.oAR_CH_CompanyDetails.RO_Street
                        Else
                            If tb_Street.Text <> "" Then
                                tbl_CombinedRegister_Orig(0).Street = tb_Street.Text
                            Else
                                tbl_CombinedRegister_Orig(0).Street = ""
                            End If
                        End If
                        If oCHDownload.oAR_CH_CompanyDetails.RO_PostTown <> "null field" Then
                            tbl_CombinedRegister_Orig(0).PostTown = oCHDownload.oAR_CH_CompanyDetails.RO_PostTown
                        Else
                            If tb_PostTown.Text <> "" Then
                                tbl_CombinedRegister_Orig(0).PostTown = tb_PostTown.Text
                            Else
                                tbl_CombinedRegister_Orig(0).PostTown = ""
                            End If
                        End If
                        If oCHDownload.oAR_CH_CompanyDetails.RO_County <> "null field" Then
                            tbl_CombinedRegister_Orig(0).County = oCHDownload.oAR_CH_CompanyDetails.RO_County
                        Else
                            If tb_County.Text <> "" Then
                                tbl_CombinedRegister_Orig(0).County = tb_County.Text
                            Else
                                tbl_CombinedRegister_Orig(0).County = ""
                            End If
                        End If
                        If oCHDownload.oAR_CH_CompanyDetails.RO_Country <> "null field" Then
                            tbl_CombinedRegister_Orig(0).Country = oCHDownload.oAR_CH_CompanyDetails.RO_Country
                        Else
                            ' The country fallback reads the combo value rather than a textbox. A
                            ' combo holding "UNDEF" from the normalisation above therefore carries
                            ' "UNDEF" into the Orig row.
                            If MCountryCombo.Value <> "" Then
                                tbl_CombinedRegister_Orig(0).Country = CStr(MCountryCombo.Value)
                            Else
                                tbl_CombinedRegister_Orig(0).Country = ""
                            End If
                        End If
                        If oCHDownload.oAR_CH_CompanyDetails.RO_Postcode <> "null field" Then
                            tbl_CombinedRegister_Orig(0).Postcode = oCHDownload.oAR_CH_CompanyDetails.RO_Postcode
                        Else
                            If tb_PostCode.Text <> "" Then
                                tbl_CombinedRegister_Orig(0).Postcode = tb_PostCode.Text
                            Else
                                tbl_CombinedRegister_Orig(0).Postcode = ""
                            End If
                        End If

                    End If

                    ' Called after the Orig address fields are filled from the erroneous download.
                    ' The no-error case uses checkUIAddressChanges instead.
                    checkAddressChanges()

                Else
                    checkUIAddressChanges()
                End If
            End If

            'Company Type

            If Not .IsCompanyTypeNull AndAlso Not String.IsNullOrEmpty(.CompanyType) Then
                ' A stored company type takes priority. The entity-type fallback below applies
                ' only to a new client (RefNo = 0). If neither applies, the combo keeps its
                ' previous value.
                MCompanyType.Value = .CompanyType

            ElseIf General_SelectedClient.RefNo = 0 AndAlso Not String.IsNullOrEmpty(fEntityType) Then
                MCompanyType.Value = fEntityType
            End If
            ' The comparison is skipped when the shown type, trimmed and lower-cased, is "charity
            ' incorporated".
            If Not oCHDownload Is Nothing AndAlso MCompanyType.Value.ToString.Trim.ToLower <> "charity incorporated" Then
                If General.DownloadView.Set_CHView_And_ShowDifference(MCompanyType, ToolTip1, oCHDownload.oAR_CH_CompanyDetails.CompanyType, DownloadCancelled, Is_New, 0, Nothing) Then
                    lDDiffList.Add(New DownloadDifference("Company", Utility.CompanyFields.COMPANY_TYPE, MCompanyType.Text, oCHDownload.oAR_CH_CompanyDetails.CompanyType))
                End If
            End If

            'Section 60 Exempt
            If .IsSection60Null Then
                ' A null Section 60 value defaults to "Not Exempt".
                cbo_Section60.Value = "Not Exempt"
            Else
                cbo_Section60.Value = .Section60
            End If
            If Not oCHDownload Is Nothing Then
                ' Uses Set_CHView and ignores its result. A Section 60 mismatch is therefore never
                ' added to the difference list and never written to the Orig row.
                CompanySecretary_APP.General.DownloadView.Set_CHView(cbo_Section60, ToolTip1, CStr(oCHDownload.oAR_CH_CompanyDetails.ExemptUnderSection60), DownloadCancelled, Is_New, 0, Nothing)
            End If

            'Place of Registration
            If General_SelectedClient.Type.ToLower <> "charity unincorporated" AndAlso General_SelectedClient.Type.ToLower <> "charitable trust" Then
                ' Not loaded for the two unincorporated charity types.
                MPlaceOfReg.Value = .PlaceOfReg
            End If
            ' The comparison runs for every client type, with the downloaded place proper-cased.
            ' The difference record keeps the original casing.
            If Not oCHDownload Is Nothing AndAlso General.DownloadView.Set_CHView_And_ShowDifference(MPlaceOfReg, ToolTip1, StrConv(oCHDownload.oAR_CH_CompanyDetails.PlaceOfReg, VbStrConv.ProperCase), DownloadCancelled, Is_New, 0, Nothing) Then
                lDDiffList.Add(New DownloadDifference("Company", Utility.CompanyFields.PREG, MPlaceOfReg.Text, oCHDownload.oAR_CH_CompanyDetails.PlaceOfReg))
            End If

            ' CAC No
            If .IsCACNull Then
                ' Setting Text to Nothing leaves the textbox empty, the same result as the other
                ' null branches.
                tb_CAC.Text = Nothing
            Else
                tb_CAC.Text = .CAC
            End If


            If .IsClientRefNull Then
                tb_ClientRef.Text = ""
            Else
                tb_ClientRef.Text = .ClientRef
            End If

            'Assigned To
            If .IsManagerNull OrElse String.IsNullOrEmpty(.Manager) Then
                ' With no stored manager, or an empty one, the record is assigned to the logged-in
                ' user's code.
                MAssignedTo.Value = Global.ClientManager_BLL.ClsUser.sUserCode
            Else
                MAssignedTo.Value = .Manager
            End If

            'Last Accounts Made Up To
            If .IsLast_ACS_MadeUpToNull Then
                tb_LastAccountsMadeUpTo.Text = ""
            Else
                tb_LastAccountsMadeUpTo.Text = .Last_ACS_MadeUpTo
            End If
            If Not oCHDownload Is Nothing Then
                ' The comparison depends on bShowInDiffs, but the Orig assignment below runs for
                ' every download regardless.
                If bShowInDiffs AndAlso General.DownloadView.Set_CHView_And_ShowDifference(tb_LastAccountsMadeUpTo, ToolTip1, oCHDownload.oAR_CH_CompanyDetails.AccountsLastMadeUpDate, DownloadCancelled, Is_New, 0, Nothing) Then
                    lDDiffList.Add(New DownloadDifference("Company", Utility.CompanyFields.LAST_ACCS_MADE_UP_TO, tb_LastAccountsMadeUpTo.Text, oCHDownload.oAR_CH_CompanyDetails.AccountsLastMadeUpDate))
                End If
                If Is_Download Then tbl_CombinedRegister_Orig(0).Last_ACS_MadeUpTo = oCHDownload.oAR_CH_CompanyDetails.AccountsLastMadeUpDate
            End If

            'Next Accounts Made Up To
            If .IsNext_ACS_MadeUpToNull Then
                tb_NextAccountsMadeUpTo.Text = ""
            Else
                tb_NextAccountsMadeUpTo.Text = .Next_ACS_MadeUpTo
            End If
            If Not oCHDownload Is Nothing Then
                ' The derived date is built only when the downloaded next-accounts due date parses
                ' as a date. Otherwise neither the diff check nor the Orig field is touched.
                If IsDate(oCHDownload.oAR_CH_CompanyDetails.AccountsNextDueDate) Then
                    Dim tempDte As Date = CDate(oCHDownload.oAR_CH_CompanyDetails.AccountsNextDueDate)
                    ' Goes back nine months from the due date. AddMonths clamps to the last valid
                    ' day: 30/11/2024 minus 9 months gives 29/02/2024, and 30/09/2024 gives
                    ' 30/12/2023.
                    tempDte = tempDte.AddMonths(-9)
                    ' Search for Month End.
                    Dim EndDate As Date = GetLastDateOfTheMonth(tempDte)
                    ' Compared and stored as CStr(EndDate), which for a midnight Date gives the
                    ' current culture's short date. This matches the ToShortDateString text
                    ' recorded in the difference.
                    If bShowInDiffs AndAlso General.DownloadView.Set_CHView_And_ShowDifference(tb_NextAccountsMadeUpTo, ToolTip1, CStr(EndDate), DownloadCancelled, Is_New, 0, Nothing) Then
                        lDDiffList.Add(New DownloadDifference("Company", Utility.CompanyFields.NEXT_ACCS_MADE_UP_TO, tb_NextAccountsMadeUpTo.Text, EndDate.ToShortDateString))
                    End If
                    If Is_Download Then tbl_CombinedRegister_Orig(0).Next_ACS_MadeUpTo = CStr(EndDate)
                End If
                ' Runs for every download, even when the due date was not a valid date.
                checkNextAccountsMadeUpTo()
            End If
            'Next Accounts Due
            If .IsNext_ACS_DueNull Then
                tb_NextAccountsDue.Text = ""
            Else
                tb_NextAccountsDue.Text = .Next_ACS_Due
            End If
            If Not oCHDownload Is Nothing Then
                If bShowInDiffs AndAlso General.DownloadView.Set_CHView_And_ShowDifference(tb_NextAccountsDue, ToolTip1, oCHDownload.oAR_CH_CompanyDetails.AccountsNextDueDate, DownloadCancelled, Is_New, 0, Nothing) Then
                    lDDiffList.Add(New DownloadDifference("Company", Utility.CompanyFields.NEXT_ACCS_DUE, tb_NextAccountsDue.Text, oCHDownload.oAR_CH_CompanyDetails.AccountsNextDueDate))
                End If
                If Is_Download Then tbl_CombinedRegister_Orig(0).Next_ACS_Due = oCHDownload.oAR_CH_CompanyDetails.AccountsNextDueDate

            End If

            'Last AR Made Up To
            If .IsLast_AR_MadeUpToNull Then
                tb_Last_AR_MadeUpTo.Text = ""
            Else
                tb_Last_AR_MadeUpTo.Text = .Last_AR_MadeUpTo
            End If
            ' Requires a downloaded date that parses. Otherwise the Orig value of Last_AR_MadeUpTo
            ' stays as it was.
            If Not oCHDownload Is Nothing AndAlso IsDate(oCHDownload.oAR_CH_CompanyDetails.ReturnsLastMadeUpDate) Then
                If bShowInDiffs AndAlso General.DownloadView.Set_CHView_And_ShowDifference(tb_Last_AR_MadeUpTo, ToolTip1, oCHDownload.oAR_CH_CompanyDetails.ReturnsLastMadeUpDate, DownloadCancelled, Is_New, 0, Nothing) Then
                    lDDiffList.Add(New DownloadDifference("Company", Utility.CompanyFields.LAST_AR_MADE_UP_TO, tb_Last_AR_MadeUpTo.Text, oCHDownload.oAR_CH_CompanyDetails.ReturnsLastMadeUpDate))
                End If
                If Is_Download Then tbl_CombinedRegister_Orig(0).Last_AR_MadeUpTo = oCHDownload.oAR_CH_CompanyDetails.ReturnsLastMadeUpDate
            End If
            'Next AR Due
            If .IsNext_AR_DueNull Then
                tb_Next_AR_Due.Text = ""
            Else
                tb_Next_AR_Due.Text = .Next_AR_Due
            End If
            If Not oCHDownload Is Nothing Then
                ' Reads ReturnsNextDueDate, which may already be 14 days earlier because of the
                ' adjustment at the top of the method.
                If bShowInDiffs AndAlso General.DownloadView.Set_CHView_And_ShowDifference(tb_Next_AR_Due, ToolTip1, oCHDownload.oAR_CH_CompanyDetails.ReturnsNextDueDate, DownloadCancelled, Is_New, 0, Nothing) Then
                    lDDiffList.Add(New DownloadDifference("Company", Utility.CompanyFields.NEXT_AR_DUE, tb_Next_AR_Due.Text, oCHDownload.oAR_CH_CompanyDetails.ReturnsNextDueDate))
                End If
                If Is_Download Then tbl_CombinedRegister_Orig(0).Next_AR_Due = oCHDownload.oAR_CH_CompanyDetails.ReturnsNextDueDate
            End If

            'Next AR Made Up To

            If .IsNext_AR_MadeUpToNull Then
                tb_Next_AR_MadeUpTo.Text = ""
            Else
                tb_Next_AR_MadeUpTo.Text = .Next_AR_MadeUpTo
            End If
            If Not oCHDownload Is Nothing AndAlso IsDate(oCHDownload.oAR_CH_CompanyDetails.ReturnsNextDueDate) Then
                ' The expected made-up-to date is the due date minus 14 days, taken from the
                ' possibly already shifted due date.
                Dim tempDate As Date = CDate(oCHDownload.oAR_CH_CompanyDetails.ReturnsNextDueDate)
                tempDate = tempDate.AddDays(-14)

                ' Check if it is 29th Feb
                If tempDate.Day = 29 AndAlso tempDate.Month = 2 Then
                    tempDate = tempDate.AddDays(-1)
                End If
                If bShowInDiffs AndAlso General.DownloadView.Set_CHView_And_ShowDifference(tb_Next_AR_MadeUpTo, ToolTip1, tempDate.ToShortDateString, DownloadCancelled, Is_New, 0, Nothing) Then
                    lDDiffList.Add(New DownloadDifference("Company", Utility.CompanyFields.NEXT_AR_MADE_UP_TO, tb_Next_AR_MadeUpTo.Text, tempDate.ToShortDateString))
                End If
                ' The Orig row stores the derived date as text, not the downloaded due date.
                If Is_Download Then tbl_CombinedRegister_Orig(0).Next_AR_MadeUpTo = CStr(tempDate)
            End If

            'Last Members List
            If .IsLastFullMembersListNull Then
                tb_LastMembersList.Text = ""
            Else
                tb_LastMembersList.Text = .LastFullMembersList
            End If
            If Not oCHDownload Is Nothing Then
                ' Gated by bShowInDiffs. The Orig assignment that follows still runs for every
                ' download.
                If bShowInDiffs AndAlso General.DownloadView.Set_CHView_And_ShowDifference(tb_LastMembersList, ToolTip1, oCHDownload.oAR_CH_CompanyDetails.LastFullMemDate, DownloadCancelled, Is_New, 0, Nothing) Then
                    lDDiffList.Add(New DownloadDifference("Company", Utility.CompanyFields.MEM_LIST_DATE, tb_LastMembersList.Text, oCHDownload.oAR_CH_CompanyDetails.LastFullMemDate))
                End If
                If Is_Download Then tbl_CombinedRegister_Orig(0).LastFullMembersList = oCHDownload.oAR_CH_CompanyDetails.LastFullMemDate
            End If

            'Date Of Incorporation
            If .IsDateOfIncorporationNull Then
                tb_DateOfIncorporation.Text = ""
            Else
                tb_DateOfIncorporation.Text = .DateOfIncorporation
            End If
            If Not oCHDownload Is Nothing Then
                ' Incorporation date is compared whether or not bShowInDiffs is set.
                If General.DownloadView.Set_CHView_And_ShowDifference(tb_DateOfIncorporation, ToolTip1, oCHDownload.oAR_CH_CompanyDetails.IncorporationDate, DownloadCancelled, Is_New, 0, Nothing) Then
                    lDDiffList.Add(New DownloadDifference("Company", Utility.CompanyFields.INC_DATE, tb_DateOfIncorporation.Text, oCHDownload.oAR_CH_CompanyDetails.IncorporationDate))
                End If
                If Is_Download Then tbl_CombinedRegister_Orig(0).DateOfIncorporation = oCHDownload.oAR_CH_CompanyDetails.IncorporationDate
            End If


            'Date Dissolved
            If .IsDateDissolvedNull Then
                tb_DissolvedDate.Text = ""
            Else
                tb_DissolvedDate.Text = .DateDissolved
            End If
            If Not oCHDownload Is Nothing Then
                ' Dissolution date is compared whether or not bShowInDiffs is set. The Orig row
                ' receives the downloaded value on download.
                If General.DownloadView.Set_CHView_And_ShowDifference(tb_DissolvedDate, ToolTip1, oCHDownload.oAR_CH_CompanyDetails.DisolutionDate, DownloadCancelled, Is_New, 0, Nothing) Then
                    lDDiffList.Add(New DownloadDifference("Company", Utility.CompanyFields.DIS_DATE, tb_DissolvedDate.Text, oCHDownload.oAR_CH_CompanyDetails.DisolutionDate))
                End If
                If Is_Download Then tbl_CombinedRegister_Orig(0).DateDissolved = oCHDownload.oAR_CH_CompanyDetails.DisolutionDate
            End If

            'SIC1
            If .IsSIC1Null Then
                tb_SIC1.Text = ""
                tb_SIC1_DESC.Text = ""
            Else
                tb_SIC1.Text = .SIC1
                ' The return value of SIC_CodeExists is ignored. The description box is passed as
                ' the second argument and is otherwise only cleared in the null branch above.
                oSICBLL.SIC_CodeExists(.SIC1, tb_SIC1_DESC.Text)
            End If
            If Not oCHDownload Is Nothing Then
                ' Each SIC slot is compared on its own against the matching downloaded slot, so
                ' the same codes in a different order show as several differences.
                If General.DownloadView.Set_CHView_And_ShowDifference(tb_SIC1, ToolTip1, oCHDownload.oAR_CH_CompanyDetails.SIC1, DownloadCancelled, Is_New, 0, Nothing) Then
                    lDDiffList.Add(New DownloadDifference("Company", Utility.CompanyFields.SIC_CODE_1, tb_SIC1.Text, oCHDownload.oAR_CH_CompanyDetails.SIC1))
                End If
                If Is_Download Then tbl_CombinedRegister_Orig(0).SIC1 = oCHDownload.oAR_CH_CompanyDetails.SIC1
            End If

            'SIC2
            If .IsSIC2Null Then
                tb_SIC2.Text = ""
                tb_SIC2_DESC.Text = ""
            Else
                tb_SIC2.Text = .SIC2
                ' Same pattern as SIC1, using the second code and its own description box.
                oSICBLL.SIC_CodeExists(.SIC2, tb_SIC2_DESC.Text)
            End If
            If Not oCHDownload Is Nothing Then
                If General.DownloadView.Set_CHView_And_ShowDifference(tb_SIC2, ToolTip1, oCHDownload.oAR_CH_CompanyDetails.SIC2, DownloadCancelled, Is_New, 0, Nothing) Then
                    lDDiffList.Add(New DownloadDifference("Company", Utility.CompanyFields.SIC_CODE_2, tb_SIC2.Text, oCHDownload.oAR_CH_CompanyDetails.SIC2))
                End If
                If Is_Download Then tbl_CombinedRegister_Orig(0).SIC2 = oCHDownload.oAR_CH_CompanyDetails.SIC2
            End If

            'SIC3
            If .IsSIC3Null Then
                tb_SIC3.Text = ""
                tb_SIC3_DESC.Text = ""
            Else
                tb_SIC3.Text = .SIC3
                ' Same pattern as SIC1, using the third code and its own description box.
                oSICBLL.SIC_CodeExists(.SIC3, tb_SIC3_DESC.Text)
            End If
            If Not oCHDownload Is Nothing Then
                If General.DownloadView.Set_CHView_And_ShowDifference(tb_SIC3, ToolTip1, oCHDownload.oAR_CH_CompanyDetails.SIC3, DownloadCancelled, Is_New, 0, Nothing) Then
                    lDDiffList.Add(New DownloadDifference("Company", Utility.CompanyFields.SIC_CODE_3, tb_SIC3.Text, oCHDownload.oAR_CH_CompanyDetails.SIC3))
                End If
                If Is_Download Then tbl_CombinedRegister_Orig(0).SIC3 = oCHDownload.oAR_CH_CompanyDetails.SIC3
            End If

            'SIC4
            If .IsSIC4Null Then
                tb_SIC4.Text = ""
                tb_SIC4_DESC.Text = ""
            Else
                tb_SIC4.Text = .SIC4
                ' Same pattern as SIC1, using the fourth code and its own description box.
                oSICBLL.SIC_CodeExists(.SIC4, tb_SIC4_DESC.Text)
            End If
            If Not oCHDownload Is Nothing Then
                If General.DownloadView.Set_CHView_And_ShowDifference(tb_SIC4, ToolTip1, oCHDownload.oAR_CH_CompanyDetails.SIC4, DownloadCancelled, Is_New, 0, Nothing) Then
                    lDDiffList.Add(New DownloadDifference("Company", Utility.CompanyFields.SIC_CODE_4, tb_SIC4.Text, oCHDownload.oAR_CH_CompanyDetails.SIC4))
                End If
                If Is_Download Then tbl_CombinedRegister_Orig(0).SIC4 = oCHDownload.oAR_CH_CompanyDetails.SIC4
            End If

            'Contact Telephone
            If .IsContactTelephoneNull Then
                tb_ContactTelephone3.Text = ""
            Else
                ' The contact telephone, fax and name fields are loaded from the record only and
                ' are never compared with downloaded data.
                tb_ContactTelephone3.Text = .ContactTelephone
            End If

            'Contact Fax
            If .IsContactFaxNull Then
                tb_ContactFax.Text = ""
            Else
                tb_ContactFax.Text = .ContactFax
            End If

            'Contact Name
            If .IsContactNameNull Then
                tb_ContactName.Text = ""
            Else
                tb_ContactName.Text = .ContactName
            End If

            'Doormant
            If .IsDoormantCompanyNull Then
                ' A null dormant flag shows as unchecked.
                cb_DoormantCompany.Checked = False
            Else
                cb_DoormantCompany.Checked = .DoormantCompany
            End If

            'Member of Proof
            cb_Proof.Checked = .MemberOfProof

            'CharityRegno
            If .IsCharityRegistrationNumberNull Then
                tb_CharityRegno.Text = String.Empty
            Else
                tb_CharityRegno.Text = .CharityRegistrationNumber
            End If

            'Country Of Legislation
            If Not .IsCompanyTypeNull Then
                ' Charity types are recognised by the displayed type text starting with "charit",
                ' in any case. This reads the combo set earlier, not the stored column. If the
                ' company type is null, the combo is left as it was.
                If MCompanyType.Text.ToLower.StartsWith("charit") Then
                    If .IsCountryOfLegislationNull Then
                        ' For charities, a missing country defaults to the entry at index 1, the
                        ' second item in the list.
                        cboCountryOfLegislation.SelectedIndex = 1
                    Else
                        If String.IsNullOrEmpty(.CountryOfLegislation) Then
                            cboCountryOfLegislation.SelectedIndex = 1
                        Else
                            cboCountryOfLegislation.Value = .CountryOfLegislation
                        End If
                    End If
                Else
                    If .IsCountryOfLegislationNull Then
                        ' For non-charity types, a missing country clears the selection.
                        cboCountryOfLegislation.SelectedIndex = -1
                    Else
                        If String.IsNullOrEmpty(.CountryOfLegislation) Then
                            cboCountryOfLegislation.SelectedIndex = -1
                        Else
                            cboCountryOfLegislation.Value = .CountryOfLegislation
                        End If
                    End If
                End If
            End If

            'Open Space Username
            If .IsOpenspaceUsernameNull Then
                tb_OSUsername.Text = String.Empty
            Else
                tb_OSUsername.Text = .OpenspaceUsername
            End If

            'Consent Given
            If .IsClientConsentGivenNull Then
                ' A null consent flag shows as unchecked.
                cb_ConsentGiven.Checked = False
            Else
                cb_ConsentGiven.Checked = .ClientConsentGiven
            End If

            'Company Details

            'Accounts Office Reference
            If tbl_ClientCompanyFields.Rows.Count > 0 Then
                ' These fields are read only when a client company fields row exists. Otherwise
                ' all four are blanked in the Else branch below.
                If tbl_ClientCompanyFields(0).IsAccountsOfficeRefNull Then
                    tb_AccountsOfficeRef.Text = ""
                Else
                    tb_AccountsOfficeRef.Text = tbl_ClientCompanyFields(0).AccountsOfficeRef
                End If

                'PAYE District
                If tbl_ClientCompanyFields(0).IsPAYEDistrictNull OrElse Strings.Left(tbl_ClientCompanyFields(0).PAYEDistrict, 3) = "___" Then
                    tb_PAYEDistrict.Text = ""
                Else
                    tb_PAYEDistrict.Text = tbl_ClientCompanyFields(0).PAYEDistrict
                End If

                'PAYEReference
                If tbl_ClientCompanyFields(0).IsPAYERefNull Then
                    tb_PAYERef.Text = ""
                Else
                    ' The PAYE reference is shown in upper case. Its Tag below is also trimmed, so
                    ' Tag and Text can differ only by surrounding spaces.
                    tb_PAYERef.Text = tbl_ClientCompanyFields(0).PAYERef.ToUpper
                End If

                'Year End Date
                If tbl_ClientCompanyFields(0).IsYearEndNull Then
                    tb_YearEndDate.Text = ""
                Else
                    ' Only day and month are shown. A stored year end of 31/03/2024 displays as
                    ' "31/03".
                    tb_YearEndDate.Text = CDate(tbl_ClientCompanyFields(0).YearEnd).ToString("dd/MM")
                End If
            Else
                tb_AccountsOfficeRef.Text = ""
                tb_PAYEDistrict.Text = ""
                tb_PAYERef.Text = ""
                tb_YearEndDate.Text = ""
            End If
            If Not oCHDownload Is Nothing Then
                ' The downloaded year end is built from day and month parts. A missing part
                ' becomes two spaces, so a day of "31" with no month gives "31/  ". This value is
                ' compared for every download but never written to the Orig row.
                Dim dCHYE As String = CStr(IIf(oCHDownload.oAR_CH_CompanyDetails.RefDateDay Is Nothing, "  ", oCHDownload.oAR_CH_CompanyDetails.RefDateDay))
                Dim mCHYE As String = CStr(IIf(oCHDownload.oAR_CH_CompanyDetails.RefDateMonth Is Nothing, "  ", oCHDownload.oAR_CH_CompanyDetails.RefDateMonth))

                Dim CompanyCHYE As String = dCHYE & "/" & mCHYE
                If General.DownloadView.Set_CHView_And_ShowDifference(tb_YearEndDate, ToolTip1, CompanyCHYE, DownloadCancelled, Is_New, 0, Nothing) Then
                    lDDiffList.Add(New DownloadDifference("Company", Utility.CompanyFields.YE, tb_YearEndDate.Text, CompanyCHYE))
                End If
            End If
            'Store Data
            If tbl_ClientStore.Rows.Count > 0 Then
                'Utr
                If tbl_ClientStore(0).IsUTRNull OrElse Strings.Left(tbl_ClientStore(0).UTR, 10) = "__________" Then
                    ' A UTR starting with ten underscores is an unfilled placeholder and is shown
                    ' blank.
                    tb_UTR.Text = ""
                Else
                    tb_UTR.Text = tbl_ClientStore(0).UTR
                End If

                'Tax District
                If tbl_ClientStore(0).IsTaxDistrictNull OrElse Strings.Left(tbl_ClientStore(0).TaxDistrict, 3) = "___" Then
                    ' A tax district starting with "___" is treated as blank, like the PAYE
                    ' district.
                    tb_TaxDistrict.Text = ""
                Else
                    tb_TaxDistrict.Text = tbl_ClientStore(0).TaxDistrict
                End If

                'VATNo
                If tbl_ClientStore(0).IsVATNoNull Then
                    tb_VATNo.Text = ""
                Else
                    tb_VATNo.Text = tbl_ClientStore(0).VATNo
                End If

                'Status
                If tbl_ClientStore(0).IsSTATUSNull Then
                    ' A null status selects "Active". A null UType selects "Current", as in the
                    ' no-row defaults below.
                    cboStatus.SelectedValue = "Active"
                Else
                    cboStatus.SelectedValue = tbl_ClientStore(0).STATUS
                End If

                'Information
                If tbl_ClientStore(0).IsDESCRIPTIONNull Then
                    tb_Info.Text = ""
                Else
                    tb_Info.Text = tbl_ClientStore(0).DESCRIPTION
                End If

                'UType
                If tbl_ClientStore(0).IsUTYPENull Then
                    cboUType.SelectedValue = "Current"
                Else
                    cboUType.SelectedValue = tbl_ClientStore(0).UTYPE
                End If

                'Website
                If tbl_ClientStore(0).IsWEBNull Then
                    tb_Website.Text = ""
                Else
                    tb_Website.Text = tbl_ClientStore(0).WEB
                End If

            Else
                ' With no client store row, every store field gets its default, so the Tags below
                ' always capture a defined value.
                tb_UTR.Text = ""
                tb_TaxDistrict.Text = ""
                tb_VATNo.Text = ""
                cboStatus.SelectedValue = "Active"
                cboUType.SelectedValue = "Current"
                tb_Info.Text = ""
                tb_Website.Text = ""
            End If

            'Contact
            If tbl_Contact.Rows.Count > 0 Then
                'Commpreference
                If tbl_Contact(0).Iscommunication_preferenceNull Then
                    ' A null preference clears the selection. When no contact row exists, the
                    ' combo is not touched at all.
                    cbo_CommPreference.SelectedIndex = -1
                Else
                    cbo_CommPreference.SelectedValue = tbl_Contact(0).communication_preference
                End If
            End If
            ' save original tables
            ' Company Tab

            tb_ClientRef.Tag = tb_ClientRef.Text
            ' The Tags record each field's value as loaded. They must be set after every
            ' assignment above, or the Tag would hold an earlier value than the control shows.
            tb_UTR.Tag = tb_UTR.Text
            tb_TaxDistrict.Tag = tb_TaxDistrict.Text
            tb_VATNo.Tag = tb_VATNo.Text


            tb_AccountsOfficeRef.Tag = tb_AccountsOfficeRef.Text
            tb_PAYEDistrict.Tag = tb_PAYEDistrict.Text
            tb_PAYERef.Tag = tb_PAYERef.Text.Trim.ToUpper
            tb_YearEndDate.Tag = tb_YearEndDate.Text
            cboUType.Tag = cboUType.SelectedValue
            cboStatus.Tag = cboStatus.SelectedValue
            tb_Website.Tag = tb_Website.Text
            tb_Info.Tag = tb_Info.Text
            tb_CAC.Tag = tb_CAC.Text
            cbo_CommPreference.Tag = cbo_CommPreference.SelectedValue

            'Load Address Details
            LoadAddresses()

            'Company Statement
            If .IsPSCRegisterStateNull Then
                ' A null or empty PSC register state leaves no statement selected.
                cbo_CompanyStatement.SelectedIndex = -1
            Else
                If Not String.IsNullOrEmpty(.PSCRegisterState) Then
                    cbo_CompanyStatement.SelectedValue = .PSCRegisterState
                Else
                    cbo_CompanyStatement.SelectedIndex = -1
                End If
            End If
            If bShowInDiffs AndAlso Not oCHDownload Is Nothing Then
                If Not oCHDownload.pCompanyData Is Nothing Then
                    If Not oCHDownload.pCompanyData.PSCs Is Nothing Then
                        If oCHDownload.pCompanyData.PSCs.CompanyStatement <> Nothing Then
                            ' The downloaded statement string is turned into a reference number
                            ' (taking Is_LLP into account) and then into a short statement before
                            ' comparison. The same translation is repeated for the difference
                            ' record and the Orig row. Here Set_CHView's own result decides
                            ' whether a difference is recorded.
                            If General.DownloadView.Set_CHView(cbo_CompanyStatement, ToolTip1, clsConditionManager.TranslateRefNoToShortStatement(clsConditionManager.TranslateStatement_CHStringToRefNo(oCHDownload.pCompanyData.PSCs.CompanyStatement.ToString, Is_LLP, True)), DownloadCancelled, Is_New, 0, Nothing) Then
                                lDDiffList.Add(New DownloadDifference("Company", Utility.CompanyFields.PSCREGISTERSTATEMENT, cbo_CompanyStatement.Text, clsConditionManager.TranslateRefNoToShortStatement(clsConditionManager.TranslateStatement_CHStringToRefNo(oCHDownload.pCompanyData.PSCs.CompanyStatement.ToString, Is_LLP, True))))
                            End If
                            If Is_Download Then tbl_CombinedRegister_Orig(0).PSCRegisterState = clsConditionManager.TranslateRefNoToShortStatement(clsConditionManager.TranslateStatement_CHStringToRefNo(oCHDownload.pCompanyData.PSCs.CompanyStatement.ToString, Is_LLP, True))
                        End If
                    End If
                End If
            End If
            If .IsPSCRegisterLastChangedNull Then
                ' A null or empty last-changed value sets the picker to its null-date state. A
                ' valid one sets both Value and Text.
                cc_DateFrom.IsNullDate = True
            Else
                If Not String.IsNullOrEmpty(.PSCRegisterLastChanged) Then
                    cc_DateFrom.Value = CDate(.PSCRegisterLastChanged)
                    cc_DateFrom.Text = .PSCRegisterLastChanged
                Else
                    cc_DateFrom.IsNullDate = True
                End If
            End If
            If bShowInDiffs AndAlso Not oCHDownload Is Nothing Then
                If Not oCHDownload.pCompanyData Is Nothing Then
                    If Not oCHDownload.pCompanyData.PSCs Is Nothing Then
                        If oCHDownload.pCompanyData.PSCs.CompanyStatement <> Nothing Then
                            ' The PSC last-changed date is compared with the downloaded last
                            ' return made-up date. This happens only when bShowInDiffs is set and
                            ' a company statement was downloaded.
                            If General.DownloadView.Set_CHView_And_ShowDifference(cc_DateFrom, ToolTip1, oCHDownload.oAR_CH_CompanyDetails.ReturnsLastMadeUpDate, DownloadCancelled, Is_New, 0, Nothing) Then
                                lDDiffList.Add(New DownloadDifference("Company", Utility.CompanyFields.PSCREGISTERLASTCHANGED, cc_DateFrom.Text, oCHDownload.oAR_CH_CompanyDetails.ReturnsLastMadeUpDate))
                            End If
                            If Is_Download Then tbl_CombinedRegister_Orig(0).PSCRegisterLastChanged = oCHDownload.oAR_CH_CompanyDetails.ReturnsLastMadeUpDate
                        End If
                    End If
                End If
            End If

        End With

        ' Runs after every date box above is filled, whether or not a download is present.
        SetARCSCaptions()

        If Is_Download Then
            If lDDiffList.Count > 0 Then
                ' Passes the differences to PopulateDDiffBindList and flags that the download
                ' holds changes.
                PopulateDDiffBindList(lDDiffList)
                bChangesExistInDownload = True
            Else
                ' With no differences, both difference collections are replaced by new empty ones.
                ' bChangesExistInDownload is not reset here.
                m_blstCompanyDownloadDiffs = New System.ComponentModel.BindingList(Of DownloadDifference)
                m_lstCHDownloadDiffs = New List(Of DownloadDifference)
            End If
        Else
            ' Outside download mode the status label is cleared, and any differences found while
            ' viewing downloaded data are discarded.
            SetStatusLabelText("", False, " ", Nothing)
        End If

    End Sub

#End Region

End Class
