' Builds the list of field changes for a SAIL record and sets the form-filing checkboxes when the
' record is loaded. Detect_SAIL_Changes compares each main indicator checkbox with its _AD03 and
' _AD04 partners to get the flag changes. It then either adds one Premise entry when cb_FileAD02
' is ticked, or calls Detect_SAIL_AddressChanges to compare the first original row with its edited
' counterpart. SetFiledStatus_Checkboxes ticks _AD03, _AD04 and PSC EH/EW boxes from the record's
' stored flags. Get_AD03AndAD04Changes, AD03AndAD04Changes and GetFiledChangeEH then test the
' change list or the checkboxes, so they depend on the state those earlier steps leave behind.
Imports ClientManager_DAL.ds_ClientManager
Imports CompanySecretary_APP.General
Partial Public Class frmSAIL
    Inherits frm_Master_Basic


#Region "Detect Changes"

    ''' <summary>
    ''' Returns one ColumnChanges entry per indicator whose main checkbox disagrees with its AD03
    ''' box, then adds column entries, so indicator entries always come first. A flag is reported
    ''' True→False when the main box is ticked and AD03 is not. It is reported False→True when the
    ''' main box is unticked, AD03 is ticked and AD04 is unticked. Both tests depend on the main
    ''' box's state, so at most one entry is added per indicator. The two table parameters are used
    ''' only in the non-AD02 branch.
    ''' </summary>
    Private Function Detect_SAIL_Changes(ByVal Original_TableIn As DataTable, ByVal Edited_TabliIn As DataTable) As List(Of ColumnChanges)
        ' The list is filled in a fixed order, the same order as the checkbox tests below, and the
        ' address helper appends to the same instance.
        Dim MyColumnChanges As List(Of ColumnChanges) = New List(Of ColumnChanges)

        ' Detect changes to indiviudal check boxes
        'Forms: AD03
        If cb_RegOfMembers.Checked = True And cb_RegOfMembers_AD03.Checked = False Then MyColumnChanges.Add(New ColumnChanges With {.ColumName = "RegisterOfMembers_Ind", .OrigValue = True, .NewValue = False})
        ' Example: cb_RegOfMembers unticked, AD03 ticked and AD04 unticked gives
        ' RegisterOfMembers_Ind False→True. If AD04 is also ticked, no entry is added for this
        ' flag at all.
        If cb_RegOfMembers.Checked = False And cb_RegOfMembers_AD03.Checked = True And cb_RegOfMembers_AD04.Checked = False Then MyColumnChanges.Add(New ColumnChanges With {.ColumName = "RegisterOfMembers_Ind", .OrigValue = False, .NewValue = True})

        ' Every pair below follows the same two rules, each with its own checkbox trio and column
        ' name; only the column name text ties an entry to a database field.
        If cb_RegOfDirectors.Checked = True And cb_RegOfDirectors_AD03.Checked = False Then MyColumnChanges.Add(New ColumnChanges With {.ColumName = "RegisterOfDirectors_Ind", .OrigValue = True, .NewValue = False})
        If cb_RegOfDirectors.Checked = False And cb_RegOfDirectors_AD03.Checked = True And cb_RegOfDirectors_AD04.Checked = False Then MyColumnChanges.Add(New ColumnChanges With {.ColumName = "RegisterOfDirectors_Ind", .OrigValue = False, .NewValue = True})

        If cb_RegOfPSCs.Checked = True And cb_RegOfPSCs_AD03.Checked = False Then MyColumnChanges.Add(New ColumnChanges With {.ColumName = "RegisterOfPSCs_Ind", .OrigValue = True, .NewValue = False})
        If cb_RegOfPSCs.Checked = False And cb_RegOfPSCs_AD03.Checked = True And cb_RegOfPSCs_AD04.Checked = False Then MyColumnChanges.Add(New ColumnChanges With {.ColumName = "RegisterOfPSCs_Ind", .OrigValue = False, .NewValue = True})

        If cb_DirServContracts.Checked = True And cb_DirServContracts_AD03.Checked = False Then MyColumnChanges.Add(New ColumnChanges With {.ColumName = "DirectorsServiceContracts_Ind", .OrigValue = True, .NewValue = False})
        If cb_DirServContracts.Checked = False And cb_DirServContracts_AD03.Checked = True And cb_DirServContracts_AD04.Checked = False Then MyColumnChanges.Add(New ColumnChanges With {.ColumName = "DirectorsServiceContracts_Ind", .OrigValue = False, .NewValue = True})

        If cb_DirsIndemnities.Checked = True And cb_DirsIndemnities_AD03.Checked = False Then MyColumnChanges.Add(New ColumnChanges With {.ColumName = "DirectorsIndemnities_Ind", .OrigValue = True, .NewValue = False})
        If cb_DirsIndemnities.Checked = False And cb_DirsIndemnities_AD03.Checked = True And cb_DirsIndemnities_AD04.Checked = False Then MyColumnChanges.Add(New ColumnChanges With {.ColumName = "DirectorsIndemnities_Ind", .OrigValue = False, .NewValue = True})

        If cb_RegOfSecs.Checked = True And cb_RegOfSecs_AD03.Checked = False Then MyColumnChanges.Add(New ColumnChanges With {.ColumName = "RegisterOfSecretaries_Ind", .OrigValue = True, .NewValue = False})
        If cb_RegOfSecs.Checked = False And cb_RegOfSecs_AD03.Checked = True And cb_RegOfSecs_AD04.Checked = False Then MyColumnChanges.Add(New ColumnChanges With {.ColumName = "RegisterOfSecretaries_Ind", .OrigValue = False, .NewValue = True})

        If cb_Resolutions.Checked = True And cb_Resolutions_AD03.Checked = False Then MyColumnChanges.Add(New ColumnChanges With {.ColumName = "RecordsOfResolutions_Ind", .OrigValue = True, .NewValue = False})
        If cb_Resolutions.Checked = False And cb_Resolutions_AD03.Checked = True And cb_Resolutions_AD04.Checked = False Then MyColumnChanges.Add(New ColumnChanges With {.ColumName = "RecordsOfResolutions_Ind", .OrigValue = False, .NewValue = True})

        If cb_PurchOwnShares.Checked = True And cb_PurchOwnShares_AD03.Checked = False Then MyColumnChanges.Add(New ColumnChanges With {.ColumName = "OwnSharesPurchase_Ind", .OrigValue = True, .NewValue = False})
        If cb_PurchOwnShares.Checked = False And cb_PurchOwnShares_AD03.Checked = True And cb_PurchOwnShares_AD04.Checked = False Then MyColumnChanges.Add(New ColumnChanges With {.ColumName = "OwnSharesPurchase_Ind", .OrigValue = False, .NewValue = True})

        If cb_OwnSharesPrivateCo.Checked = True And cb_OwnSharesPrivateCo_AD03.Checked = False Then MyColumnChanges.Add(New ColumnChanges With {.ColumName = "OwnSharesPrivateCapital_Ind", .OrigValue = True, .NewValue = False})
        If cb_OwnSharesPrivateCo.Checked = False And cb_OwnSharesPrivateCo_AD03.Checked = True And cb_OwnSharesPrivateCo_AD04.Checked = False Then MyColumnChanges.Add(New ColumnChanges With {.ColumName = "OwnSharesPrivateCapital_Ind", .OrigValue = False, .NewValue = True})

        If cb_Debentures.Checked = True And cb_Debentures_AD03.Checked = False Then MyColumnChanges.Add(New ColumnChanges With {.ColumName = "RegisterOfDebHolders_Ind", .OrigValue = True, .NewValue = False})
        If cb_Debentures.Checked = False And cb_Debentures_AD03.Checked = True And cb_Debentures_AD04.Checked = False Then MyColumnChanges.Add(New ColumnChanges With {.ColumName = "RegisterOfDebHolders_Ind", .OrigValue = False, .NewValue = True})

        If cb_ReportToMembers_Ind.Checked = True And cb_ReportToMembers_AD03.Checked = False Then MyColumnChanges.Add(New ColumnChanges With {.ColumName = "ReportToMembers_Ind", .OrigValue = True, .NewValue = False})
        If cb_ReportToMembers_Ind.Checked = False And cb_ReportToMembers_AD03.Checked = True And cb_ReportToMembers_AD04.Checked = False Then MyColumnChanges.Add(New ColumnChanges With {.ColumName = "ReportToMembers_Ind", .OrigValue = False, .NewValue = True})

        If cb_RegisterOfInterests_Ind.Checked = True And cb_RegisterOfInterests_AD03.Checked = False Then MyColumnChanges.Add(New ColumnChanges With {.ColumName = "RegisterOfInterests_Ind", .OrigValue = True, .NewValue = False})
        If cb_RegisterOfInterests_Ind.Checked = False And cb_RegisterOfInterests_AD03.Checked = True And cb_RegisterOfInterests_AD04.Checked = False Then MyColumnChanges.Add(New ColumnChanges With {.ColumName = "RegisterOfInterests_Ind", .OrigValue = False, .NewValue = True})

        '---- 
        'LLP actions :: changes 
        '----
        If cb_IstrEngland.Checked = True And cb_IstrEngland_AD03.Checked = False Then MyColumnChanges.Add(New ColumnChanges With {.ColumName = "InstrOfCharges_EWI_Ind", .OrigValue = True, .NewValue = False})
        ' The LLP-labelled pairs below use the same rule, but they are tested regardless of
        ' company type, so an unticked trio simply produces no entry.
        If cb_IstrEngland.Checked = False And cb_IstrEngland_AD03.Checked = True And cb_IstrEngland_AD04.Checked = False Then MyColumnChanges.Add(New ColumnChanges With {.ColumName = "InstrOfCharges_EWI_Ind", .OrigValue = False, .NewValue = True})

        If cb_IstrScotland.Checked = True And cb_IstrScotland_AD03.Checked = False Then MyColumnChanges.Add(New ColumnChanges With {.ColumName = "InstrOfCharges_SCO_Ind", .OrigValue = True, .NewValue = False})
        If cb_IstrScotland.Checked = False And cb_IstrScotland_AD03.Checked = True And cb_IstrScotland_AD04.Checked = False Then MyColumnChanges.Add(New ColumnChanges With {.ColumName = "InstrOfCharges_SCO_Ind", .OrigValue = False, .NewValue = True})

        If cb_RegOfHistoricPSCs.Checked = True And cb_RegOfHistoricPSCs_AD03.Checked = False Then MyColumnChanges.Add(New ColumnChanges With {.ColumName = "HistoricRegisterOfPSCs_Ind", .OrigValue = True, .NewValue = False})
        If cb_RegOfHistoricPSCs.Checked = False And cb_RegOfHistoricPSCs_AD03.Checked = True And cb_RegOfHistoricPSCs_AD04.Checked = False Then MyColumnChanges.Add(New ColumnChanges With {.ColumName = "HistoricRegisterOfPSCs_Ind", .OrigValue = False, .NewValue = True})

        If cb_RegOfHistoricMembers.Checked = True And cb_RegOfHistoricMembers_AD03.Checked = False Then MyColumnChanges.Add(New ColumnChanges With {.ColumName = "HistoricRegisterOfMembers_Ind", .OrigValue = True, .NewValue = False})
        If cb_RegOfHistoricMembers.Checked = False And cb_RegOfHistoricMembers_AD03.Checked = True And cb_RegOfHistoricMembers_AD04.Checked = False Then MyColumnChanges.Add(New ColumnChanges With {.ColumName = "HistoricRegisterOfMembers_Ind", .OrigValue = False, .NewValue = True})


        ' With AD02 ticked, the only column entry is Premise, with an empty original value and the
        ' new value taken from row 0 of tbl_SAIL. That table must therefore hold at least one row.
        ' Per-column comparison of the tables is skipped completely in this case.
        If cb_FileAD02.Checked = True Then
            'Detect AD02 changes
            MyColumnChanges.Add(New ColumnChanges With {.ColumName = "Premise", .OrigValue = "", .NewValue = tbl_SAIL.Item(0).Premise})
        Else
            'Detect changes to individual locations
            Detect_SAIL_AddressChanges(Original_TableIn, Edited_TabliIn, MyColumnChanges)
        End If

        ' The caller receives indicator entries followed by either the Premise entry or the
        ' differing non-flag columns. If nothing changed, the list is empty rather than Nothing.
        Return MyColumnChanges

    End Function
    ''' <summary>
    ''' Appends to the caller's list; it returns nothing itself. Only the first row of the original
    ''' table is compared, and it is matched to the edited table by its ID value through Rows.Find.
    ''' That call needs a primary key on the edited table. If either table has no rows, the method
    ''' leaves the list untouched.
    ''' </summary>
    Private Sub Detect_SAIL_AddressChanges(ByVal Original_TableIn As DataTable, ByVal Edited_TabliIn As DataTable, ByRef MyColumnChanges As List(Of ColumnChanges))

        If Original_TableIn.Rows.Count < 1 Or Edited_TabliIn.Rows.Count < 1 Then Exit Sub
        Dim DifferList As New List(Of KeyValuePair(Of String, String))
        Dim AdditionalLocations As New List(Of DataRow)

        'Get original row
        Dim OrigRowView As DataRow = Original_TableIn.Rows(0)

        'Find matching row in edited table
        Dim EditRowView As DataRow = Edited_TabliIn.Rows.Find(OrigRowView.Item("ID"))

        'Check if changes exist
        For Each col As DataColumn In Original_TableIn.Columns
            ' Object.Equals is used only to decide whether any column differs; two DBNull values
            ' count as equal here. The first differing column triggers one full pass over every
            ' column, and then the method exits.
            If Not OrigRowView.Item(col.ColumnName).Equals(EditRowView.Item(col.ColumnName)) Then
                'Changes exist

                For Each item As DataColumn In Original_TableIn.Columns
                    ' DBNull values are overwritten with "" in the rows themselves, so the
                    ' caller's tables are changed, not just a copy. Afterwards a null on one side
                    ' and text on the other compare as "" against that text.
                    If IsDBNull(OrigRowView(item.ColumnName)) Then OrigRowView.Item(item.ColumnName) = ""
                    If IsDBNull(EditRowView(item.ColumnName)) Then EditRowView.Item(item.ColumnName) = ""
                    ' Example: Postcode null in the original and "AB1" in the edited row becomes
                    ' "" against "AB1", so it is reported. Null on both sides becomes "" against
                    ' "", so it is not reported.
                    If Not IsDBNull(OrigRowView.Item(item.ColumnName)) And Not IsDBNull(EditRowView.Item(item.ColumnName)) AndAlso EditRowView.Item(item.ColumnName) <> OrigRowView.Item(item.ColumnName) Then
                        DifferList.Add(New KeyValuePair(Of String, String)(item.ColumnName, IIf(Not IsDBNull(OrigRowView.Item(item.ColumnName)), OrigRowView.Item(item.ColumnName), "")))

                        If Not IsDBNull(OrigRowView.Item(item.ColumnName)) Then
                            ' Contains is a substring test: RegisterOfPSCs_CH_Ind is skipped
                            ' because it contains "_Ind", but RegisterOfPSCs_CH_EH is reported.
                            ' Columns skipped here are the flag columns whose changes
                            ' Detect_SAIL_Changes already derives from the checkboxes.
                            If Not (item.ColumnName.Contains("_Ind") Or item.ColumnName.Contains("_AD03") Or item.ColumnName.Contains("_AD04")) Then
                                ' Both values are stored as read from the rows after the
                                ' null-to-"" rewrite, so a formerly null side appears as "".
                                MyColumnChanges.Add(New ColumnChanges With {.ColumName = item.ColumnName.ToString, .OrigValue = OrigRowView.Item(item.ColumnName), .NewValue = EditRowView.Item(item.ColumnName)})
                            End If
                        End If

                    End If
                Next

                AdditionalLocations.Add(EditRowView)

                ' Stopping here is enough, because the inner loop has already compared every
                ' column; the outer loop exists only to find the first difference.
                Exit Sub
            End If
        Next
    End Sub

#End Region

#Region "Form initialisation"


    ''' <summary>
    ''' Does nothing unless Helpers.Get_FormsMarkedAsSentToCH reports FormNameIn as marked in
    ''' FormActionsIn. In that case it enables saving and, for each register, ticks one filing box
    ''' from row 0 of tbl_in. When the register's _Ind flag is True, it ticks the AD03 box for an
    ''' AD03-type form name. Otherwise, when the _AD03 flag is True, it ticks the AD04 box for an
    ''' AD04-type name. It only ever sets boxes to ticked, never clears them.
    ''' </summary>
    Private Sub SetFiledStatus_Checkboxes(ByVal FormActionsIn As List(Of FormAction), ByVal FormNameIn As String, ByVal tbl_in As SAILDataTable)

        If Helpers.Get_FormsMarkedAsSentToCH(FormActionsIn, FormNameIn) = True Then

            bt_Save.Enabled = True
            UpdateStatus("Ready")
            ' Non-LLP records match the form names "AD03" and "AD04" and cover the full register
            ' set. LLP records match "LLAD03" and "LLAD04" and cover a smaller set, so a
            ' mismatched name ticks nothing.
            If Is_LLP = False Then
                ' Example: RegisterOfDirectors_Ind False and RegisterOfDirectors_AD03 True, called
                ' with "AD04", ticks cb_RegOfDirectors_AD04. Called with "AD03", the same record
                ' ticks nothing.
                If tbl_in.Item(0).RegisterOfDirectors_Ind = True Then
                    If FormNameIn = "AD03" Then cb_RegOfDirectors_AD03.Checked = True
                Else
                    If tbl_in.Item(0).RegisterOfDirectors_AD03 = True Then
                        If FormNameIn = "AD04" Then cb_RegOfDirectors_AD04.Checked = True
                    End If
                End If

                If tbl_in.Item(0).RegisterOfDebHolders_Ind = True Then
                    If FormNameIn = "AD03" Then cb_Debentures_AD03.Checked = True
                Else
                    If tbl_in.Item(0).RegisterOfDebHolders_AD03 = True Then
                        If FormNameIn = "AD04" Then cb_Debentures_AD04.Checked = True
                    End If
                End If

                If tbl_in.Item(0).DirectorsServiceContracts_Ind = True Then
                    If FormNameIn = "AD03" Then cb_DirServContracts_AD03.Checked = True
                Else
                    If tbl_in.Item(0).DirectorsServiceContracts_AD03 = True Then
                        If FormNameIn = "AD04" Then cb_DirServContracts_AD04.Checked = True
                    End If
                End If

                If tbl_in.Item(0).DirectorsIndemnities_Ind = True Then
                    If FormNameIn = "AD03" Then cb_DirsIndemnities_AD03.Checked = True
                Else
                    If tbl_in.Item(0).DirectorsIndemnities_AD03 = True Then
                        If FormNameIn = "AD04" Then cb_DirsIndemnities_AD04.Checked = True
                    End If
                End If


                If tbl_in.Item(0).InstrOfCharges_EWI_Ind = True Then
                    If FormNameIn = "AD03" Then cb_IstrEngland_AD03.Checked = True
                Else
                    If tbl_in.Item(0).InstrOfCharges_EWI_AD03 = True Then
                        If FormNameIn = "AD04" Then cb_IstrEngland_AD04.Checked = True
                    End If
                End If


                If tbl_in.Item(0).InstrOfCharges_SCO_Ind = True Then
                    If FormNameIn = "AD03" Then cb_IstrScotland_AD03.Checked = True
                Else
                    If tbl_in.Item(0).InstrOfCharges_SCO_AD03 = True Then
                        If FormNameIn = "AD04" Then cb_IstrScotland_AD04.Checked = True
                    End If
                End If

                If tbl_in.Item(0).HistoricRegisterOfPSCs_Ind = True Then
                    If FormNameIn = "AD03" Then cb_RegOfHistoricPSCs_AD03.Checked = True
                Else
                    If tbl_in.Item(0).HistoricRegisterOfPSCs_AD03 = True Then
                        If FormNameIn = "AD04" Then cb_RegOfHistoricPSCs_AD04.Checked = True
                    End If
                End If

                If tbl_in.Item(0).HistoricRegisterOfMembers_Ind = True Then
                    If FormNameIn = "AD03" Then cb_RegOfHistoricMembers_AD03.Checked = True
                Else
                    If tbl_in.Item(0).HistoricRegisterOfMembers_AD03 = True Then
                        If FormNameIn = "AD04" Then cb_RegOfHistoricMembers_AD04.Checked = True
                    End If
                End If

                If tbl_in.Item(0).OwnSharesPurchase_Ind = True Then
                    If FormNameIn = "AD03" Then cb_PurchOwnShares_AD03.Checked = True
                Else
                    If tbl_in.Item(0).OwnSharesPurchase_AD03 = True Then
                        If FormNameIn = "AD04" Then cb_PurchOwnShares_AD04.Checked = True
                    End If
                End If
                If tbl_in.Item(0).OwnSharesPrivateCapital_Ind = True Then
                    If FormNameIn = "AD03" Then cb_OwnSharesPrivateCo_AD03.Checked = True
                Else
                    If tbl_in.Item(0).OwnSharesPrivateCapital_AD03 = True Then
                        If FormNameIn = "AD04" Then cb_OwnSharesPrivateCo_AD04.Checked = True
                    End If
                End If

                If tbl_in.Item(0).RegisterOfMembers_Ind = True Then
                    If FormNameIn = "AD03" Then cb_RegOfMembers_AD03.Checked = True
                Else
                    If tbl_in.Item(0).RegisterOfMembers_AD03 = True Then
                        If FormNameIn = "AD04" Then cb_RegOfMembers_AD04.Checked = True
                    End If
                End If

                If tbl_in.Item(0).RegisterOfSecretaries_Ind = True Then
                    If FormNameIn = "AD03" Then cb_RegOfSecs_AD03.Checked = True
                Else
                    If tbl_in.Item(0).RegisterOfSecretaries_AD03 = True Then
                        If FormNameIn = "AD04" Then cb_RegOfSecs_AD04.Checked = True
                    End If
                End If

                If tbl_in.Item(0).RecordsOfResolutions_Ind = True Then
                    If FormNameIn = "AD03" Then cb_Resolutions_AD03.Checked = True
                Else
                    If tbl_in.Item(0).RecordsOfResolutions_AD03 = True Then
                        If FormNameIn = "AD04" Then cb_Resolutions_AD04.Checked = True
                    End If
                End If

                If tbl_in.Item(0).RegisterOfInterests_Ind = True Then
                    If FormNameIn = "AD03" Then cb_RegisterOfInterests_AD03.Checked = True
                Else
                    If tbl_in.Item(0).RegisterOfInterests_AD03 = True Then
                        If FormNameIn = "AD04" Then cb_RegisterOfInterests_AD04.Checked = True
                    End If
                End If

                If tbl_in.Item(0).ReportToMembers_Ind = True Then
                    If FormNameIn = "AD03" Then cb_ReportToMembers_AD03.Checked = True
                Else
                    If tbl_in.Item(0).ReportToMembers_AD03 = True Then
                        If FormNameIn = "AD04" Then cb_ReportToMembers_AD04.Checked = True
                    End If
                End If

                If tbl_in.Item(0).RegisterOfPSCs_Ind = True Then
                    If FormNameIn = "AD03" Then cb_RegOfPSCs_AD03.Checked = True
                Else
                    If tbl_in.Item(0).RegisterOfPSCs_AD03 = True Then
                        If FormNameIn = "AD04" Then cb_RegOfPSCs_AD04.Checked = True
                    End If
                End If
            Else
                'LLP table items

                If tbl_in.Item(0).RegisterOfMembers_Ind = True Then
                    ' The same Ind/AD03 cascade applies here; only the form names carry the LL
                    ' prefix.
                    If FormNameIn = "LLAD03" Then cb_RegOfMembers_AD03.Checked = True
                Else
                    If tbl_in.Item(0).RegisterOfMembers_AD03 = True Then
                        If FormNameIn = "LLAD04" Then cb_RegOfMembers_AD04.Checked = True
                    End If
                End If

                If tbl_in.Item(0).InstrOfCharges_EWI_Ind = True Then
                    If FormNameIn = "LLAD03" Then cb_IstrEngland_AD03.Checked = True
                Else
                    If tbl_in.Item(0).InstrOfCharges_EWI_AD03 = True Then
                        If FormNameIn = "LLAD04" Then cb_IstrEngland_AD04.Checked = True
                    End If
                End If


                If tbl_in.Item(0).InstrOfCharges_SCO_Ind = True Then
                    If FormNameIn = "LLAD03" Then cb_IstrScotland_AD03.Checked = True
                Else
                    If tbl_in.Item(0).InstrOfCharges_SCO_AD03 = True Then
                        If FormNameIn = "LLAD04" Then cb_IstrScotland_AD04.Checked = True
                    End If
                End If

                If tbl_in.Item(0).HistoricRegisterOfPSCs_Ind = True Then
                    If FormNameIn = "LLAD03" Then cb_RegOfHistoricPSCs_AD03.Checked = True
                Else
                    If tbl_in.Item(0).HistoricRegisterOfPSCs_AD03 = True Then
                        If FormNameIn = "LLAD04" Then cb_RegOfHistoricPSCs_AD04.Checked = True
                    End If
                End If

                If tbl_in.Item(0).HistoricRegisterOfMembers_Ind = True Then
                    If FormNameIn = "LLAD03" Then cb_RegOfHistoricMembers_AD03.Checked = True
                Else
                    If tbl_in.Item(0).HistoricRegisterOfMembers_AD03 = True Then
                        If FormNameIn = "LLAD04" Then cb_RegOfHistoricMembers_AD04.Checked = True
                    End If
                End If

                If tbl_in.Item(0).RegisterOfDebHolders_Ind = True Then
                    If FormNameIn = "LLAD03" Then cb_Debentures_AD03.Checked = True
                Else
                    If tbl_in.Item(0).RegisterOfDebHolders_AD03 = True Then
                        If FormNameIn = "LLAD04" Then cb_Debentures_AD04.Checked = True
                    End If
                End If

                If tbl_in.Item(0).RegisterOfPSCs_Ind = True Then
                    If FormNameIn = "LLAD03" Then cb_RegOfPSCs_AD03.Checked = True
                Else
                    If tbl_in.Item(0).RegisterOfPSCs_AD03 = True Then
                        If FormNameIn = "LLAD04" Then cb_RegOfPSCs_AD04.Checked = True
                    End If
                End If


            End If

            'EH EW Filed PSC register change : we avoid EWI EHI PSC since they share the same filed change field in the DB 

            If tbl_in.Item(0).RegisterOfPSCs_CH_Ind = True Then
                ' This PSC block runs for both LLP and non-LLP records. For "EH04", a True
                ' RegisterOfPSCs_CH_Ind ticks the EH box and clears the EW box, so only one of the
                ' pair stays ticked.
                If FormNameIn = "EH04" Then
                    cb_RegOfPSCs_CH_EH.Checked = True
                    cb_RegOfPSCs_CH_EW.Checked = False
                End If
            End If
            ' For "EW04", the test is on the stored RegisterOfPSCs_CH_EH flag rather than CH_Ind:
            ' EW is ticked and EH is cleared. Since each call has a single form name, at most one
            ' of these two blocks changes the boxes.
            If tbl_in.Item(0).RegisterOfPSCs_CH_EH = True Then
                If FormNameIn = "EW04" Then
                    cb_RegOfPSCs_CH_EW.Checked = True
                    cb_RegOfPSCs_CH_EH.Checked = False
                End If
            End If


        End If


    End Sub
#End Region

#Region "AD03 AD04 detect"
    ''' <summary>
    ''' Find returns the first entry whose column name matches and whose NewValue equals StateIn, or
    ''' Nothing if none does. The result is True exactly when such an entry exists. Example: a list
    ''' holding RegisterOfMembers_Ind False→True gives True for StateIn True and False for StateIn
    ''' False.
    ''' </summary>
    Private Function Get_AD03AndAD04Changes(ByVal ColumnChangesIn As List(Of CompanySecretary_APP.General.ColumnChanges), ByVal ColumNameIn As String, ByVal StateIn As Boolean) As Boolean
        ' Detect first whether changes exist to items in form AD03 or AD04
        If ColumnChangesIn.Find(Function(x) x.ColumName = ColumNameIn And x.NewValue = StateIn) IsNot Nothing Then Return True Else Return False
    End Function


    ''' <summary>
    ''' Only in the TabView.AD0 view does this check a fixed set of indicator columns against
    ''' StateIn. It returns True on the first one found in ColumnChangesIn. Checking order does not
    ''' affect the result, only how soon it returns.
    ''' </summary>
    Private Function AD03AndAD04Changes(ByVal ColumnChangesIn As List(Of CompanySecretary_APP.General.ColumnChanges), ByVal StateIn As Boolean) As Boolean

        ' Detect first whether changes exist to items in form AD03 or AD04
        If enTabView = TabView.AD0 Then

            ' Pass True to ask whether any flag is being switched on, or False to ask whether any
            ' is being switched off, since Detect_SAIL_Changes records both directions.
            If Get_AD03AndAD04Changes(ColumnChangesIn, "RegisterOfDebHolders_Ind", StateIn) Then
                Return True
            ElseIf Get_AD03AndAD04Changes(ColumnChangesIn, "DirectorsServiceContracts_Ind", StateIn) Then
                Return True
            ElseIf Get_AD03AndAD04Changes(ColumnChangesIn, "DirectorsIndemnities_Ind", StateIn) Then
                Return True
            ElseIf Get_AD03AndAD04Changes(ColumnChangesIn, "InstrOfCharges_EWI_Ind", StateIn) Then
                Return True
            ElseIf Get_AD03AndAD04Changes(ColumnChangesIn, "InstrOfCharges_SCO_Ind", StateIn) Then
                Return True
            ElseIf Get_AD03AndAD04Changes(ColumnChangesIn, "HistoricRegisterOfPSCs_Ind", StateIn) Then
                Return True
            ElseIf Get_AD03AndAD04Changes(ColumnChangesIn, "HistoricRegisterOfMembers_Ind", StateIn) Then
                Return True
            ElseIf Get_AD03AndAD04Changes(ColumnChangesIn, "OwnSharesPurchase_Ind", StateIn) Then
                Return True
            ElseIf Get_AD03AndAD04Changes(ColumnChangesIn, "OwnSharesPrivateCapital_Ind", StateIn) Then
                Return True

            ElseIf Get_AD03AndAD04Changes(ColumnChangesIn, "RegisterOfDirectors_Ind", StateIn) Then
                Return True

            ElseIf Get_AD03AndAD04Changes(ColumnChangesIn, "RegisterOfPSCs_Ind", StateIn) Then
                Return True

            ElseIf Get_AD03AndAD04Changes(ColumnChangesIn, "RegisterOfMembers_Ind", StateIn) Then
                Return True

            ElseIf Get_AD03AndAD04Changes(ColumnChangesIn, "RegisterOfSecretaries_Ind", StateIn) Then
                Return True
            ElseIf Get_AD03AndAD04Changes(ColumnChangesIn, "RecordsOfResolutions_Ind", StateIn) Then
                Return True
            ElseIf Get_AD03AndAD04Changes(ColumnChangesIn, "RegisterOfInterests_Ind", StateIn) Then
                Return True
            ElseIf Get_AD03AndAD04Changes(ColumnChangesIn, "ReportToMembers_Ind", StateIn) Then
                Return True

            End If

        End If
        ' Nothing converts to False for a Boolean return, so the result is False in any other tab
        ' view or when no listed flag matches.
        Return Nothing
    End Function


    ''' <summary>
    ''' Reads the checkboxes directly rather than the change list. It returns True only when
    ''' enTabView is 0, cb_RegOfPSCs_CH_Ind is ticked, and neither the EH nor the EW box is ticked.
    ''' Every other case falls through to the default False.
    ''' </summary>
    Private Function GetFiledChangeEH() As Boolean


        '---
        'PSC EH EW for private companies
        '---
        If enTabView = 0 Then
            'Only available to PLC and Private Ltd Co's
            If cb_RegOfPSCs_CH_Ind.Checked = True AndAlso (cb_RegOfPSCs_CH_EH.Checked = False And cb_RegOfPSCs_CH_EW.Checked = False) Then Return True
        End If
    End Function


#End Region

End Class
