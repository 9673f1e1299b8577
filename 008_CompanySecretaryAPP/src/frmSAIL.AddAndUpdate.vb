' Moves a client's SAIL address and register-location flags between the form's controls and row 0
' of the typed tbl_SAIL table, saving through SAILBLL, and works out which filings an edit calls
' for. Add_SAIL builds a fresh row with a new GUID id through LoadUserInput_Row. Update_SAIL
' rewrites row 0 through LoadUserInput_Table. PopulateAddress and PopulateRecordsAtSail work the
' other way, copying row 0 back into the controls. WhatsChanged combines a list of column changes,
' the Companies House checkboxes and enTabView into AD02, AD03, AD04, EH and EW flags, and
' GetDictionaryOfChanges builds the matching EH or EW entry. The loaders and the populate routines
' share the same checkboxes and tbl_SAIL columns, so a register added to one must be added to all
' of them.
Imports ClientManager_DAL.ds_ClientManagerTableAdapters
Imports CompanySecretary_APP.General
Imports ClientManager_BLL
Imports ClientManager_DAL

Partial Public Class frmSAIL
    Inherits frm_Master_Basic

    ''' <summary>
    ''' True only on the Companies House tab (the EH and EW boxes) when central holding is
    ''' unticked, EH is ticked and EW is not. That is the case in which GetDictionaryOfChanges adds
    ''' the EW04 withdrawal. Any other tab gives False.
    ''' </summary>
    Private Function GetFiledChangeEW() As Boolean
        ' Starts as False, the VB default for Boolean, so falling through any of the nested Ifs
        ' returns False.
        Dim FiledChangeEW As Boolean
        ' The tab test is the only gate that limits this to the Companies House tab.
        ' GetDictionaryOfChanges applies the same EH-ticked, EW-unticked test without looking at
        ' enTabView.
        If enTabView = TabView.CH Then
            If cb_RegOfPSCs_CH_Ind.Checked = False Then
                ' And evaluates both sides here, which is harmless because both operands are plain
                ' Checked reads.
                If cb_RegOfPSCs_CH_EH.Checked = True And cb_RegOfPSCs_CH_EW.Checked = False Then
                    FiledChangeEW = True
                End If
            End If
        End If
        Return FiledChangeEW
    End Function



    ''' <summary>
    ''' Reports whether an EH or EW filing is due, checking EH first. For example, if EH gives True,
    ''' EW is never read. If EH gives False and EW gives True, the result is True. If both are
    ''' False, the result is False.
    ''' </summary>
    Private Function GetFiledChanges() As Boolean
        Dim FiledChange = GetFiledChangeEH()
        If FiledChange = False Then
            FiledChange = GetFiledChangeEW()
        End If
        Return FiledChange
    End Function

    ''' <summary>
    ''' Builds the field map for a change to where the PSC register is held. Company fields go in
    ''' first, then at most one CHHeldType entry plus the matching label column. Dictionary.Add
    ''' throws on a repeated key, so nothing added by the factory may use CHHeldType or the EH or EW
    ''' column names.
    ''' </summary>
    Private Function GetDictionaryOfChanges() As Dictionary(Of String, Object)
        Dim ChangeFields As New Dictionary(Of String, Object)
        ' Holds only the label text stored under the EH or EW column name. It stays unassigned
        ' when neither branch adds an entry.
        Dim CH_EW As String

        '=================================================================
        'EW and EH 
        '=================================================================

        Dim CHHeld As New clsPSCCompanyHeader(General_SelectedClient.RefNo)
        ' The factory is given both the header built from the selected client's RefNo and
        ' ChangeFields, so whatever it adds lands in the dictionary this function returns.
        Dim Change As New General_ChangesFactory()

        'Add <Company> fields
        Change.AddCompanyFields(CHHeld, ChangeFields)

        ' The cases, traced: Ind ticked with EH and EW both unticked adds "EH". Ind unticked with
        ' EH ticked and EW unticked adds "EW". Every other combination, such as Ind ticked with EH
        ' ticked, returns the company fields alone.
        If cb_RegOfPSCs_CH_Ind.Checked = True Then
            If cb_RegOfPSCs_CH_EH.Checked = False And cb_RegOfPSCs_CH_EW.Checked = False Then
                CH_EW = "Elect to hold at Companies House (EH04)"
                ' The short code goes under CHHeldType and the readable label goes under a key
                ' taken from the tbl_SAIL column name. Renaming that column therefore changes the
                ' key callers receive.
                ChangeFields.Add("CHHeldType", "EH")
                ChangeFields.Add(tbl_SAIL.RegisterOfPSCs_CH_EHColumn.ColumnName, CH_EW)
            End If
        Else
            ' Apart from the tab test, this matches GetFiledChangeEW. On the Companies House tab
            ' the EW04 entry appears exactly when that function returns True.
            If cb_RegOfPSCs_CH_EH.Checked = True AndAlso cb_RegOfPSCs_CH_EW.Checked = False Then
                CH_EW = "Elect to withdraw from Companies House (EW04)"
                ChangeFields.Add("CHHeldType", "EW")
                ChangeFields.Add(tbl_SAIL.RegisterOfPSCs_CH_EWColumn.ColumnName, CH_EW)
            End If
        End If

        Return ChangeFields
    End Function

    ''' <summary>
    ''' Returns True when the list holds at least one entry whose ColumName equals the given name.
    ''' Find stops at the first match and returns Nothing when there is none, so an empty list gives
    ''' False. A list passed as Nothing throws on the Find call.
    ''' </summary>
    Private Function Get_AD02Changes(ByVal ColumnChangesIn As List(Of ColumnChanges), ByVal ColumNameIn As String) As Boolean

        Dim Columchanges = ColumnChangesIn.Find(Function(e) e.ColumName = ColumNameIn)

        If Columchanges IsNot Nothing Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Decides whether an address change needs AD02, and can return True only on the Add tab.
    ''' There, a change to any of the eight address columns gives True, and the checks stop at the
    ''' first hit. On any other tab the result is False whatever the list holds. Example: on the Add
    ''' tab, changes to PostTown and County return True after four lookups.
    ''' </summary>
    Private Function AD02Changes(ByVal ColumnChangesIn As List(Of ColumnChanges)) As Boolean

        If EnTabView = TabView.Add Then

            If Get_AD02Changes(ColumnChangesIn, "CareOfName") Then Return True
            If Get_AD02Changes(ColumnChangesIn, "Premise") Then Return True
            If Get_AD02Changes(ColumnChangesIn, "Street") Then Return True
            If Get_AD02Changes(ColumnChangesIn, "PostTown") Then Return True
            If Get_AD02Changes(ColumnChangesIn, "County") Then Return True
            If Get_AD02Changes(ColumnChangesIn, "Country") Then Return True
            If Get_AD02Changes(ColumnChangesIn, "PostCode") Then Return True
            If Get_AD02Changes(ColumnChangesIn, "PoBox") Then Return True

        End If

        'Any Changes to the fields below, require AD02 to be filed
        'Debentures
        'Directors Service Contracts
        'Directors Indemnities
        'Instruments of Charges held in Engalnd and Wales
        'Instruments of Charges held in Scotland
        '----------------------------------------------------------
        'Historic registers of PSCs are kept at
        'Historic registers of Members are kept at
        '----------------------------------------------------------
        'Purchase of Own Shares
        'Own Shares held in private companys
        'REgister of Directors
        'Register of PSCs
        'Register of Members
        'Register of Secs
        'Records of Resolutions

        Return False
    End Function
    ''' <summary>
    ''' Fills ChangedEntities with five keys (AD02, AD03, AD04, EH and EW) and returns True if any
    ''' of them is True. The caller sees the entries through the dictionary object it passed in.
    ''' Dictionary.Add throws on a key already present, so each call needs a dictionary that holds
    ''' none of these keys.
    ''' </summary>
    Public Function WhatsChanged(ByRef ChangedEntities As Dictionary(Of String, Boolean), ByVal ColumnChangesIn As List(Of ColumnChanges)) As Boolean

        Dim AD03Changed As Boolean = False
        Dim AD02Changed As Boolean = False
        Dim AD04Changed As Boolean = False
        Dim EHChanged As Boolean = False
        Dim AnyChanged As Boolean = False

        'AD02
        AD02Changed = AD02Changes(ColumnChangesIn)

        'AD03
        AD03Changed = AD03AndAD04Changes(ColumnChangesIn, True)

        'AD04
        AD04Changed = AD03AndAD04Changes(ColumnChangesIn, False)

        ' AD03 and AD04 above come from one helper: True asks about AD03 and False about AD04,
        ' over the same change list. Unlike GetFiledChanges, EH and EW are each worked out here,
        ' so both keys carry their own value.
        EHChanged = GetFiledChangeEH()
        Dim EWChanged = GetFiledChangeEW()
        ChangedEntities.Add("AD02", AD02Changed)
        ChangedEntities.Add("AD03", AD03Changed)
        ChangedEntities.Add("AD04", AD04Changed)
        ChangedEntities.Add("EH", EHChanged)
        ChangedEntities.Add("EW", EWChanged)

        ' Or evaluates every operand, which costs nothing since all five are already computed. A
        ' single True among them makes the result True.
        If AD02Changed Or AD03Changed Or AD04Changed Or EHChanged Or EWChanged Then
            AnyChanged = True
        Else
            AnyChanged = False
        End If


        Return AnyChanged
    End Function
    ''' <summary>
    ''' Inserts a new record. The row gets a fresh GUID string as its Id, is filled from the
    ''' controls, is added to tbl_SAIL and is then passed to SAILBLL.Add. Only a count of exactly
    ''' one is treated as success.
    ''' </summary>
    Private Function Add_SAIL() As Boolean

        Dim TransRefNo As Guid = Guid.NewGuid()
        Try
            Dim DataManager As New SAILBLL()
            ' NewRow gives a detached row with the table's schema, and the cast exposes the typed
            ' SAIL columns that LoadUserInput_Row fills.
            Dim RowIn As ds_ClientManager.SAILRow = CType(tbl_SAIL.NewRow(), ClientManager_DAL.ds_ClientManager.SAILRow)
            RowIn = LoadUserInput_Row(RowIn, TransRefNo.ToString())
            ' The row joins tbl_SAIL before the save, so it stays in the local table even when the
            ' add reports zero rows or throws.
            tbl_SAIL.Rows.Add(RowIn)
            Dim RowsAdded As Integer = DataManager.Add(RowIn)

            ' On success the pending form actions are cleared, the original table is refreshed and
            ' cb_FileAD02 is ticked. A count of zero or more than one only clears the status line.
            If RowsAdded = 1 Then
                UpdateStatus("Added New SAIL Address   at: " & Now.ToString)

                MyFormActions.Clear()
                Refresh_OriginalTable()
                cb_FileAD02.Checked = True
            Else
                ClearStatus()
            End If
        Catch ex As Exception
            ' Any exception passes back to the caller, and nothing here removes the row already
            ' added to tbl_SAIL.
            Throw ex

        End Try
    End Function

    ''' <summary>
    ''' Saves edits to the existing record. LoadUserInput_Table writes the controls into row 0 of
    ''' tbl_SAIL, creating that row if the table is empty, and the whole table goes to
    ''' SAILBLL.Update. A count of one updates the status line, any other count clears it, and
    ''' exceptions pass to the caller.
    ''' </summary>
    Private Function Update_SAIL() As Boolean

        Try
            Dim DataManager As New SAILBLL()
            ' LoadUserInput_Table changes tbl_SAIL in place and returns the same object, so the
            ' table sent to Update is the form's own table.
            Dim RowsUpdated As Integer = DataManager.Update(LoadUserInput_Table(tbl_SAIL))
            If RowsUpdated = 1 Then
                UpdateStatus("Updated SAIL Address   at: " & Now.ToString)

            Else
                ClearStatus()
            End If
        Catch ex As Exception
            Throw ex

        End Try
    End Function


    ''' <summary>
    ''' Copies every control into the given row and returns that same row. Address_Id, PoBox and
    ''' Thoroughfare are always written as empty strings. The Id comes from the caller, and the
    ''' client id is the selected client's RepID.
    ''' </summary>
    Private Function LoadUserInput_Row(ByVal RowIn As ds_ClientManager.SAILRow, ByVal IdIn As String) As ds_ClientManager.SAILRow

        RowIn.Id = IdIn
        RowIn.Address_Id = ""
        RowIn.Client_Id = General_SelectedClient.RepID
        RowIn.Premise = tb_Premisex.Text
        RowIn.Street = tb_Streetx.Text
        RowIn.CareOfName = tb_CareOfx.Text
        RowIn.Country = CStr(MCountryCombo.Value)
        RowIn.County = tb_Countyx.Text
        RowIn.PoBox = ""
        RowIn.PostCode = tb_PostCodex.Text
        RowIn.PostTown = tb_PostTownx.Text
        RowIn.Thoroughfare = ""

        'AD02 
        RowIn.RegisterOfDebHolders_Ind = cb_Debentures.CheckState
        RowIn.DirectorsServiceContracts_Ind = cb_DirServContracts.CheckState
        RowIn.DirectorsIndemnities_Ind = cb_DirsIndemnities.CheckState
        RowIn.InstrOfCharges_EWI_Ind = cb_IstrEngland.CheckState
        RowIn.InstrOfCharges_SCO_Ind = cb_IstrScotland.CheckState
        RowIn.HistoricRegisterOfPSCs_Ind = cb_RegOfHistoricPSCs.CheckState
        RowIn.HistoricRegisterOfMembers_Ind = cb_RegOfHistoricMembers.CheckState
        RowIn.OwnSharesPurchase_Ind = cb_PurchOwnShares.CheckState
        RowIn.OwnSharesPrivateCapital_Ind = cb_OwnSharesPrivateCo.CheckState
        RowIn.RegisterOfDirectors_Ind = cb_RegOfDirectors.CheckState
        RowIn.RegisterOfPSCs_Ind = cb_RegOfPSCs.CheckState
        RowIn.RegisterOfMembers_Ind = cb_RegOfMembers.CheckState
        RowIn.RegisterOfSecretaries_Ind = cb_RegOfSecs.CheckState
        RowIn.RecordsOfResolutions_Ind = cb_Resolutions.CheckState
        RowIn.ReportToMembers_Ind = cb_ReportToMembers_Ind.CheckState
        RowIn.RegisterOfInterests_Ind = cb_RegisterOfInterests_Ind.CheckState
        ' The Companies House flags read the Boolean Checked, while the register flags above take
        ' CheckState. These three values are the ones GetFiledChangeEW and GetDictionaryOfChanges
        ' test on screen.
        RowIn.RegisterOfPSCs_CH_Ind = cb_RegOfPSCs_CH_Ind.Checked
        RowIn.RegisterOfPSCs_CH_EH = cb_RegOfPSCs_CH_EH.Checked
        RowIn.RegisterOfPSCs_CH_EW = cb_RegOfPSCs_CH_EW.Checked

        'AD03 
        With RowIn
            ' AD03 and AD04 each cover the same sixteen registers as the AD02 block, in the same
            ' order. Adding a register therefore needs a line in all three blocks here, in
            ' LoadUserInput_Table and in PopulateRecordsAtSail.
            .RegisterOfDebHolders_AD03 = cb_Debentures_AD03.CheckState
            .DirectorsServiceContracts_AD03 = cb_DirServContracts_AD03.CheckState
            .DirectorsIndemnities_AD03 = cb_DirsIndemnities_AD03.CheckState
            .InstrOfCharges_EWI_AD03 = cb_IstrEngland_AD03.CheckState
            .InstrOfCharges_SCO_AD03 = cb_IstrScotland_AD03.CheckState
            .HistoricRegisterOfPSCs_AD03 = cb_RegOfHistoricPSCs_AD03.CheckState
            .HistoricRegisterOfMembers_AD03 = cb_RegOfHistoricMembers_AD03.CheckState
            .OwnSharesPurchase_AD03 = cb_PurchOwnShares_AD03.CheckState
            .OwnSharesPrivateCapital_AD03 = cb_OwnSharesPrivateCo_AD03.CheckState
            .RegisterOfDirectors_AD03 = cb_RegOfDirectors_AD03.CheckState
            .RegisterOfPSCs_AD03 = cb_RegOfPSCs_AD03.CheckState
            .RegisterOfMembers_AD03 = cb_RegOfMembers_AD03.CheckState
            .RegisterOfSecretaries_AD03 = cb_RegOfSecs_AD03.CheckState
            .RecordsOfResolutions_AD03 = cb_Resolutions_AD03.CheckState
            .RegisterOfInterests_AD03 = cb_RegisterOfInterests_AD03.CheckState
            .ReportToMembers_AD03 = cb_ReportToMembers_AD03.CheckState
        End With

        'AD04 
        With RowIn
            .RegisterOfDebHolders_AD04 = cb_Debentures_AD04.CheckState
            .DirectorsServiceContracts_AD04 = cb_DirServContracts_AD04.CheckState
            .DirectorsIndemnities_AD04 = cb_DirsIndemnities_AD04.CheckState
            .InstrOfCharges_EWI_AD04 = cb_IstrEngland_AD04.CheckState
            .InstrOfCharges_SCO_AD04 = cb_IstrScotland_AD04.CheckState
            .HistoricRegisterOfPSCs_AD04 = cb_RegOfHistoricPSCs_AD04.CheckState
            .HistoricRegisterOfMembers_AD04 = cb_RegOfHistoricMembers_AD04.CheckState

            .OwnSharesPurchase_AD04 = cb_PurchOwnShares_AD04.CheckState
            .OwnSharesPrivateCapital_AD04 = cb_OwnSharesPrivateCo_AD04.CheckState
            .RegisterOfDirectors_AD04 = cb_RegOfDirectors_AD04.CheckState
            .RegisterOfPSCs_AD04 = cb_RegOfPSCs_AD04.CheckState
            .RegisterOfMembers_AD04 = cb_RegOfMembers_AD04.CheckState
            .RegisterOfSecretaries_AD04 = cb_RegOfSecs_AD04.CheckState
            .RecordsOfResolutions_AD04 = cb_Resolutions_AD04.CheckState
            .RegisterOfInterests_AD04 = cb_RegisterOfInterests_AD04.CheckState
            .ReportToMembers_AD04 = cb_ReportToMembers_AD04.CheckState
        End With

        Return RowIn

    End Function
    ''' <summary>
    ''' Writes the controls into row 0 of the given table and returns that table. An empty table
    ''' first gets a new row with an empty Id inserted at position 0, so Item(0) always exists, and
    ''' rows after the first are never touched. Unlike LoadUserInput_Row, it leaves the Id and
    ''' Address_Id of an existing row as they are.
    ''' </summary>
    Private Function LoadUserInput_Table(ByVal tbl_in As ds_ClientManager.SAILDataTable) As ClientManager_DAL.ds_ClientManager.SAILDataTable

        If tbl_in.Rows.Count < 1 Then
            Dim RowNew As ClientManager_DAL.ds_ClientManager.SAILRow = tbl_in.NewRow

            RowNew.Id = ""
            tbl_in.Rows.InsertAt(RowNew, 0)

        End If

        With tbl_in.Item(0)
            ' Client_Id is rewritten from the selected client on every update, so the row is saved
            ' under whichever client is selected at that moment.
            .Client_Id = General_SelectedClient.RepID

            .Premise = tb_Premisex.Text
            .Street = tb_Streetx.Text

            .CareOfName = tb_CareOfx.Text
            .Country = CStr(MCountryCombo.Value)
            .County = tb_Countyx.Text

            .PoBox = ""
            .PostCode = tb_PostCodex.Text
            .PostTown = tb_PostTownx.Text
            .Thoroughfare = ""

            'AD02
            .RegisterOfDebHolders_Ind = cb_Debentures.CheckState
            .DirectorsServiceContracts_Ind = cb_DirServContracts.CheckState
            .DirectorsIndemnities_Ind = cb_DirsIndemnities.CheckState
            .InstrOfCharges_EWI_Ind = cb_IstrEngland.CheckState
            .InstrOfCharges_SCO_Ind = cb_IstrScotland.CheckState
            .HistoricRegisterOfPSCs_Ind = cb_RegOfHistoricPSCs.CheckState
            .HistoricRegisterOfMembers_Ind = cb_RegOfHistoricMembers.CheckState

            .OwnSharesPurchase_Ind = cb_PurchOwnShares.CheckState
            .OwnSharesPrivateCapital_Ind = cb_OwnSharesPrivateCo.CheckState
            .RegisterOfDirectors_Ind = cb_RegOfDirectors.CheckState
            .RegisterOfPSCs_Ind = cb_RegOfPSCs.CheckState
            .RegisterOfMembers_Ind = cb_RegOfMembers.CheckState
            .RegisterOfSecretaries_Ind = cb_RegOfSecs.CheckState
            .RecordsOfResolutions_Ind = cb_Resolutions.CheckState

            .ReportToMembers_Ind = cb_ReportToMembers_Ind.CheckState
            .RegisterOfInterests_Ind = cb_RegisterOfInterests_Ind.CheckState


            'AD03
            .RegisterOfDebHolders_AD03 = cb_Debentures_AD03.CheckState
            .DirectorsServiceContracts_AD03 = cb_DirServContracts_AD03.CheckState
            .DirectorsIndemnities_AD03 = cb_DirsIndemnities_AD03.CheckState
            .InstrOfCharges_EWI_AD03 = cb_IstrEngland_AD03.CheckState
            .InstrOfCharges_SCO_AD03 = cb_IstrScotland_AD03.CheckState
            .HistoricRegisterOfPSCs_AD03 = cb_RegOfHistoricPSCs_AD03.CheckState
            .HistoricRegisterOfMembers_AD03 = cb_RegOfHistoricMembers_AD03.CheckState
            .OwnSharesPurchase_AD03 = cb_PurchOwnShares_AD03.CheckState
            .OwnSharesPrivateCapital_AD03 = cb_OwnSharesPrivateCo_AD03.CheckState
            .RegisterOfDirectors_AD03 = cb_RegOfDirectors_AD03.CheckState
            .RegisterOfPSCs_AD03 = cb_RegOfPSCs_AD03.CheckState
            .RegisterOfMembers_AD03 = cb_RegOfMembers_AD03.CheckState
            .RegisterOfSecretaries_AD03 = cb_RegOfSecs_AD03.CheckState
            .RecordsOfResolutions_AD03 = cb_Resolutions_AD03.CheckState
            .RegisterOfInterests_AD03 = cb_RegisterOfInterests_AD03.CheckState
            .ReportToMembers_AD03 = cb_ReportToMembers_AD03.CheckState

            'AD04
            .RegisterOfDebHolders_AD04 = cb_Debentures_AD04.CheckState
            .DirectorsServiceContracts_AD04 = cb_DirServContracts_AD04.CheckState
            .DirectorsIndemnities_AD04 = cb_DirsIndemnities_AD04.CheckState
            .InstrOfCharges_EWI_AD04 = cb_IstrEngland_AD04.CheckState
            .InstrOfCharges_SCO_AD04 = cb_IstrScotland_AD04.CheckState
            .HistoricRegisterOfPSCs_AD04 = cb_RegOfHistoricPSCs_AD04.CheckState
            .HistoricRegisterOfMembers_AD04 = cb_RegOfHistoricMembers_AD04.CheckState

            .OwnSharesPurchase_AD04 = cb_PurchOwnShares_AD04.CheckState
            .OwnSharesPrivateCapital_AD04 = cb_OwnSharesPrivateCo_AD04.CheckState
            .RegisterOfDirectors_AD04 = cb_RegOfDirectors_AD04.CheckState
            .RegisterOfPSCs_AD04 = cb_RegOfPSCs_AD04.CheckState
            .RegisterOfMembers_AD04 = cb_RegOfMembers_AD04.CheckState
            .RegisterOfSecretaries_AD04 = cb_RegOfSecs_AD04.CheckState
            .RecordsOfResolutions_AD04 = cb_Resolutions_AD04.CheckState
            .RegisterOfInterests_AD04 = cb_RegisterOfInterests_AD04.CheckState
            .ReportToMembers_AD04 = cb_ReportToMembers_AD04.CheckState

            'CH Statements
            .RegisterOfPSCs_CH_Ind = cb_RegOfPSCs_CH_Ind.Checked
            .RegisterOfPSCs_CH_EH = cb_RegOfPSCs_CH_EH.Checked
            .RegisterOfPSCs_CH_EW = cb_RegOfPSCs_CH_EW.Checked

        End With

        Return tbl_in

    End Function
    ''' <summary>
    ''' Toggles the 32 AD03 and AD04 filed-status boxes between enabled and disabled, and the button
    ''' caption carries the state. If the lower-cased caption equals "enable filed status", every
    ''' box is enabled and the caption switches. Any other caption disables every box and switches
    ''' the caption back, so changing the caption text elsewhere changes which branch runs.
    ''' </summary>
    Private Sub bt_EditFiledStatus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_EditFiledStatus.Click

        If bt_EditFiledStatus.Text.ToLower = "enable filed status" Then
            cb_Debentures_AD03.Enabled = True
            cb_DirServContracts_AD03.Enabled = True
            cb_DirsIndemnities_AD03.Enabled = True
            cb_IstrEngland_AD03.Enabled = True
            cb_IstrScotland_AD03.Enabled = True
            cb_RegOfHistoricPSCs_AD03.Enabled = True
            cb_RegOfHistoricMembers_AD03.Enabled = True
            cb_PurchOwnShares_AD03.Enabled = True
            cb_OwnSharesPrivateCo_AD03.Enabled = True
            cb_RegOfDirectors_AD03.Enabled = True
            cb_RegOfPSCs_AD03.Enabled = True
            cb_RegOfMembers_AD03.Enabled = True
            cb_RegOfSecs_AD03.Enabled = True
            cb_Resolutions_AD03.Enabled = True
            cb_RegisterOfInterests_AD03.Enabled = True
            cb_ReportToMembers_AD03.Enabled = True

            cb_Debentures_AD04.Enabled = True
            cb_DirServContracts_AD04.Enabled = True
            cb_DirsIndemnities_AD04.Enabled = True
            cb_IstrEngland_AD04.Enabled = True
            cb_IstrScotland_AD04.Enabled = True
            cb_RegOfHistoricMembers_AD04.Enabled = True
            cb_RegOfHistoricPSCs_AD04.Enabled = True
            cb_PurchOwnShares_AD04.Enabled = True
            cb_OwnSharesPrivateCo_AD04.Enabled = True
            cb_RegOfDirectors_AD04.Enabled = True
            cb_RegOfPSCs_AD04.Enabled = True
            cb_RegOfMembers_AD04.Enabled = True
            cb_RegOfSecs_AD04.Enabled = True
            cb_Resolutions_AD04.Enabled = True
            cb_RegisterOfInterests_AD04.Enabled = True
            cb_ReportToMembers_AD04.Enabled = True

            bt_EditFiledStatus.Text = "Disable Filed Status"
        Else
            ' Assigning 0 to Enabled converts to False, so every box in this branch ends up
            ' disabled.
            cb_Debentures_AD03.Enabled = 0
            cb_DirServContracts_AD03.Enabled = 0
            cb_DirsIndemnities_AD03.Enabled = 0
            cb_IstrEngland_AD03.Enabled = 0
            cb_IstrScotland_AD03.Enabled = 0
            cb_RegOfHistoricPSCs_AD03.Enabled = 0
            cb_RegOfHistoricMembers_AD03.Enabled = 0
            cb_PurchOwnShares_AD03.Enabled = 0
            cb_OwnSharesPrivateCo_AD03.Enabled = 0
            cb_RegOfDirectors_AD03.Enabled = 0
            cb_RegOfPSCs_AD03.Enabled = 0
            cb_RegOfMembers_AD03.Enabled = 0
            cb_RegOfSecs_AD03.Enabled = 0
            cb_Resolutions_AD03.Enabled = 0
            cb_RegisterOfInterests_AD03.Enabled = 0
            cb_ReportToMembers_AD03.Enabled = 0

            cb_Debentures_AD04.Enabled = 0
            cb_DirServContracts_AD04.Enabled = 0
            cb_DirsIndemnities_AD04.Enabled = 0
            cb_IstrEngland_AD04.Enabled = 0
            cb_IstrScotland_AD04.Enabled = 0
            cb_RegOfHistoricMembers_AD04.Enabled = 0
            cb_RegOfHistoricPSCs_AD04.Enabled = 0
            cb_PurchOwnShares_AD04.Enabled = 0
            cb_OwnSharesPrivateCo_AD04.Enabled = 0
            cb_RegOfDirectors_AD04.Enabled = 0
            cb_RegOfPSCs_AD04.Enabled = 0
            cb_RegOfMembers_AD04.Enabled = 0
            cb_RegOfSecs_AD04.Enabled = 0
            cb_Resolutions_AD04.Enabled = 0
            cb_RegisterOfInterests_AD04.Enabled = 0
            cb_ReportToMembers_AD04.Enabled = 0

            bt_EditFiledStatus.Text = "Enable Filed Status"
        End If
    End Sub

    ''' <summary>
    ''' Loads the AD02, AD03 and AD04 boxes from row 0 of tbl_SAIL, so the table needs at least one
    ''' row first or the indexer throws. The address and the three Companies House boxes are not set
    ''' here. Assigning Checked raises CheckedChanged but not Click, so loading does not enable
    ''' bt_Save through the Click handler.
    ''' </summary>
    Protected Sub PopulateRecordsAtSail()

        'AD02 Flags
        '------------
        cb_Debentures.Checked = tbl_SAIL.Item(0).RegisterOfDebHolders_Ind
        cb_DirServContracts.Checked = tbl_SAIL.Item(0).DirectorsServiceContracts_Ind
        cb_DirsIndemnities.Checked = tbl_SAIL.Item(0).DirectorsIndemnities_Ind
        cb_IstrEngland.Checked = tbl_SAIL.Item(0).InstrOfCharges_EWI_Ind
        cb_IstrScotland.Checked = tbl_SAIL.Item(0).InstrOfCharges_SCO_Ind
        cb_RegOfHistoricPSCs.Checked = tbl_SAIL.Item(0).HistoricRegisterOfPSCs_Ind
        cb_RegOfHistoricMembers.Checked = tbl_SAIL.Item(0).HistoricRegisterOfMembers_Ind
        cb_PurchOwnShares.Checked = tbl_SAIL.Item(0).OwnSharesPurchase_Ind
        cb_OwnSharesPrivateCo.Checked = tbl_SAIL.Item(0).OwnSharesPrivateCapital_Ind
        ' Setting this box raises cb_RegOfDirectors_CheckedChanged, which may clear the AD03 and
        ' AD04 director boxes while they still hold earlier values. The assignments further down
        ' overwrite both from the row, so the final state follows the table.
        cb_RegOfDirectors.Checked = tbl_SAIL.Item(0).RegisterOfDirectors_Ind
        cb_RegOfPSCs.Checked = tbl_SAIL.Item(0).RegisterOfPSCs_Ind
        ' The same holds for members: cb_RegOfMembers_CheckedChanged can fire here, and the AD03
        ' and AD04 member boxes are reloaded below.
        cb_RegOfMembers.Checked = tbl_SAIL.Item(0).RegisterOfMembers_Ind
        cb_RegOfSecs.Checked = tbl_SAIL.Item(0).RegisterOfSecretaries_Ind
        cb_Resolutions.Checked = tbl_SAIL.Item(0).RecordsOfResolutions_Ind
        cb_RegisterOfInterests_Ind.Checked = tbl_SAIL.Item(0).RegisterOfInterests_Ind
        cb_ReportToMembers_Ind.Checked = tbl_SAIL.Item(0).ReportToMembers_Ind

        'AD03 Flags
        '------------
        cb_Debentures_AD03.Checked = tbl_SAIL.Item(0).RegisterOfDebHolders_AD03
        cb_DirServContracts_AD03.Checked = tbl_SAIL.Item(0).DirectorsServiceContracts_AD03
        cb_DirsIndemnities_AD03.Checked = tbl_SAIL.Item(0).DirectorsIndemnities_AD03
        cb_IstrEngland_AD03.Checked = tbl_SAIL.Item(0).InstrOfCharges_EWI_AD03
        cb_IstrScotland_AD03.Checked = tbl_SAIL.Item(0).InstrOfCharges_SCO_AD03
        cb_RegOfHistoricPSCs_AD03.Checked = tbl_SAIL.Item(0).HistoricRegisterOfPSCs_AD03
        cb_RegOfHistoricMembers_AD03.Checked = tbl_SAIL.Item(0).HistoricRegisterOfMembers_AD03
        cb_PurchOwnShares_AD03.Checked = tbl_SAIL.Item(0).OwnSharesPurchase_AD03
        cb_OwnSharesPrivateCo_AD03.Checked = tbl_SAIL.Item(0).OwnSharesPrivateCapital_AD03
        cb_RegOfDirectors_AD03.Checked = tbl_SAIL.Item(0).RegisterOfDirectors_AD03
        cb_RegOfPSCs_AD03.Checked = tbl_SAIL.Item(0).RegisterOfPSCs_AD03
        cb_RegOfMembers_AD03.Checked = tbl_SAIL.Item(0).RegisterOfMembers_AD03
        cb_RegOfSecs_AD03.Checked = tbl_SAIL.Item(0).RegisterOfSecretaries_AD03
        cb_Resolutions_AD03.Checked = tbl_SAIL.Item(0).RecordsOfResolutions_AD03
        cb_RegisterOfInterests_AD03.Checked = tbl_SAIL.Item(0).RegisterOfInterests_AD03
        cb_ReportToMembers_AD03.Checked = tbl_SAIL.Item(0).ReportToMembers_AD03

        'AD04 Flags
        '------------
        cb_Debentures_AD04.Checked = tbl_SAIL.Item(0).RegisterOfDebHolders_AD04
        cb_DirServContracts_AD04.Checked = tbl_SAIL.Item(0).DirectorsServiceContracts_AD04
        cb_DirsIndemnities_AD04.Checked = tbl_SAIL.Item(0).DirectorsIndemnities_AD04
        cb_IstrEngland_AD04.Checked = tbl_SAIL.Item(0).InstrOfCharges_EWI_AD04
        cb_IstrScotland_AD04.Checked = tbl_SAIL.Item(0).InstrOfCharges_SCO_AD04
        cb_RegOfHistoricPSCs_AD04.Checked = tbl_SAIL.Item(0).HistoricRegisterOfPSCs_AD04
        cb_RegOfHistoricMembers_AD04.Checked = tbl_SAIL.Item(0).HistoricRegisterOfMembers_AD04
        cb_PurchOwnShares_AD04.Checked = tbl_SAIL.Item(0).OwnSharesPurchase_AD04
        cb_OwnSharesPrivateCo_AD04.Checked = tbl_SAIL.Item(0).OwnSharesPrivateCapital_AD04
        cb_RegOfDirectors_AD04.Checked = tbl_SAIL.Item(0).RegisterOfDirectors_AD04
        cb_RegOfPSCs_AD04.Checked = tbl_SAIL.Item(0).RegisterOfPSCs_AD04
        cb_RegOfMembers_AD04.Checked = tbl_SAIL.Item(0).RegisterOfMembers_AD04
        cb_RegOfSecs_AD04.Checked = tbl_SAIL.Item(0).RegisterOfSecretaries_AD04
        cb_Resolutions_AD04.Checked = tbl_SAIL.Item(0).RecordsOfResolutions_AD04
        cb_RegisterOfInterests_AD04.Checked = tbl_SAIL.Item(0).RegisterOfInterests_AD04
        cb_ReportToMembers_AD04.Checked = tbl_SAIL.Item(0).ReportToMembers_AD04

    End Sub


    ''' <summary>
    ''' Fills the address boxes and the country combo from row 0 of the given table. True signals
    ''' failure: the result is False when all seven assignments succeed and True when any step
    ''' throws, for example on an empty table. Boxes set before the failure keep their new text.
    ''' </summary>
    Protected Function PopulateAddress(ByVal tbl_SaliIn As ds_ClientManager.SAILDataTable) As Boolean

        Dim errExist As Boolean = False
        Try
            tb_Premisex.Text = tbl_SaliIn.Item(0).Premise
            tb_Streetx.Text = tbl_SaliIn.Item(0).Street
            tb_CareOfx.Text = tbl_SaliIn.Item(0).CareOfName
            tb_Countyx.Text = tbl_SaliIn.Item(0).County
            tb_PostCodex.Text = tbl_SaliIn.Item(0).PostCode
            tb_PostTownx.Text = tbl_SaliIn.Item(0).PostTown
            ' The country goes through the combo's Value, the same property both loaders read back
            ' with CStr.
            MCountryCombo.Value = tbl_SaliIn.Item(0).Country

            Return False
        Catch ex As Exception
            Return True

        End Try

    End Function

    ''' <summary>
    ''' A user click on any of the listed flag boxes, including the three Companies House boxes,
    ''' enables bt_Save. Programmatic Checked changes do not raise Click, so the populate routines
    ''' do not turn Save on through this handler.
    ''' </summary>
    Private Sub cb_OwnSharesPrivateCo_AD03_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        cb_Debentures.Click, cb_IstrScotland.Click, cb_IstrEngland.Click, cb_OwnSharesPrivateCo.Click, _
        cb_IstrScotland_AD04.Click, cb_IstrScotland_AD03.Click, cb_IstrEngland_AD04.Click, cb_IstrEngland_AD03.Click, _
        cb_RegisterOfInterests_AD04.Click, cb_RegisterOfInterests_AD03.Click, _
        cb_ReportToMembers_AD04.Click, cb_ReportToMembers_AD03.Click, _
        cb_Debentures_AD04.Click, cb_Debentures_AD03.Click, _
        cb_OwnSharesPrivateCo_AD04.Click, cb_OwnSharesPrivateCo_AD03.Click, _
        cb_PurchOwnShares_AD04.Click, cb_PurchOwnShares_AD03.Click, cb_PurchOwnShares.Click, _
        cb_Resolutions_AD04.Click, cb_Resolutions_AD03.Click, cb_Resolutions.Click, _
        cb_RegOfSecs_AD04.Click, cb_RegOfSecs_AD03.Click, cb_RegOfSecs.Click, _
        cb_DirsIndemnities_AD04.Click, cb_DirServContracts_AD03.Click, cb_DirsIndemnities.Click, _
        cb_DirServContracts_AD04.Click, cb_DirsIndemnities_AD03.Click, cb_DirServContracts.Click, _
        cb_RegOfDirectors_AD04.Click, cb_RegOfDirectors_AD03.Click, cb_RegOfDirectors.Click, _
        cb_RegOfMembers_AD04.Click, cb_RegOfMembers_AD03.Click, cb_RegOfMembers.Click, _
        cb_RegOfPSCs_AD04.Click, cb_RegOfPSCs_AD03.Click, cb_RegOfPSCs.Click, _
        cb_RegOfHistoricMembers_AD04.Click, cb_RegOfHistoricMembers_AD03.Click, cb_RegOfHistoricMembers.Click, _
        cb_RegOfHistoricPSCs_AD04.Click, cb_RegOfHistoricPSCs_AD03.Click, cb_RegOfHistoricPSCs.Click, _
        cb_RegOfPSCs_CH_EW.Click, cb_RegOfPSCs_CH_EH.Click, cb_RegOfPSCs_CH_Ind.Click, _
        cb_ReportToMembers_Ind.Click, cb_RegisterOfInterests_Ind.Click


        bt_Save.Enabled = True

    End Sub

    ''' <summary>
    ''' When the register-of-directors box becomes ticked while both its AD03 and AD04 boxes are
    ''' ticked, both are cleared. If only one of them is ticked, or the main box is unticked,
    ''' nothing changes. Example: with AD03 and AD04 ticked, ticking the main box leaves the main
    ''' box ticked and AD03 and AD04 unticked.
    ''' </summary>
    Private Sub cb_RegOfDirectors_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles cb_RegOfDirectors.CheckedChanged

        If cb_RegOfDirectors.Checked = True Then
            If cb_RegOfDirectors_AD03.Checked = True And cb_RegOfDirectors_AD04.Checked = True Then
                cb_RegOfDirectors_AD03.Checked = False
                cb_RegOfDirectors_AD04.Checked = False
            End If

        End If
    End Sub

    ''' <summary>
    ''' Applies the same rule to the register of members: ticking the main box while both the AD03
    ''' and AD04 member boxes are ticked clears both, and any other combination is left as it is.
    ''' </summary>
    Private Sub cb_RegOfMembers_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles cb_RegOfMembers.CheckedChanged
        If cb_RegOfMembers.Checked = True Then
            If cb_RegOfMembers_AD03.Checked = True And cb_RegOfMembers_AD04.Checked = True Then
                cb_RegOfMembers_AD03.Checked = False
                cb_RegOfMembers_AD04.Checked = False
            End If

        End If
    End Sub

End Class
