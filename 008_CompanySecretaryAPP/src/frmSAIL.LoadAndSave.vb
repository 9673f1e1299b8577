' Loads, edits and saves a client's single alternative inspection location (SAIL) record, and
' queues the filings its changes call for. Load fetches the client's rows into tbl_SAIL and keeps
' a copy in tbl_SAIL_Orig. That copy is the baseline for every change check, and it is reloaded
' only after a save finishes. Save writes the record, works out which forms changed, queues
' FormAction entries in MyFormActions and shows them in the filing dialog, then writes the filed
' flags back. Closing compares the on-screen values with the baseline and offers to save, and
' Is_LLP switches the layout and form names to their LLP variants.
Imports CompanySecretary_APP.General
Imports CompanySecretary_APP.CHFilerClasses
Imports ClientManager_DAL
Imports ClientManager_DAL.ds_ClientManager
Imports ClientManager_BLL
Imports CompanySecretary_APP.General.FORMS

Partial Public Class frmSAIL
    Inherits frm_Master_Basic

    ''' <summary>
    ''' Read by Init to choose the panel layout and by the save to choose form names, so it must be
    ''' set before the form loads; changing it later does not lay the panels out again.
    ''' </summary>
    Property Is_LLP As Boolean = False


    ''' <summary>
    ''' Working copy of the client's SAIL rows; replaced on load and reloaded from the data layer
    ''' partway through each save, after the filing objects are built.
    ''' </summary>
    Private Property tbl_SAIL As New ds_ClientManager.SAILDataTable
    ''' <summary>
    ''' Baseline for change detection at close and during save; refreshed from the data layer only
    ''' at the end of a save, so edits since the last save still count as changes.
    ''' </summary>
    Private Property tbl_SAIL_Orig As New ds_ClientManager.SAILDataTable
    ''' <summary>
    ''' True when the client had no SAIL row at load; it decides between add and update and is
    ''' cleared after the first save, so later saves take the update branch.
    ''' </summary>
    Protected Property NoCurrent_SAIL As Boolean = True
    Protected Property IsPROOF As Boolean = False 'NOTE: WHEN PROOF - CAPACITATION PROTECTED.

    ''' <summary>
    ''' Init runs first because it clears both tables and blanks the address boxes; the populate
    ''' calls then fill the controls from the loaded rows.
    ''' </summary>
    Private Sub frm_SAIL_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        '(2A)
        MaximizeBox = False
        MinimizeBox = False
        CenterToScreen()
        '(3)
        Init()
        '(4)
        tb_Premisex.Select()
        Tab_Sail.SelectedTab = tp_SailAddress
        '(5A)

        Dim oBLL As New SAILBLL
        Try

            ' Copy gives an independent baseline, so edits made to tbl_SAIL through the controls
            ' leave tbl_SAIL_Orig unchanged.
            tbl_SAIL = oBLL.GetBy_Client_Id(General_SelectedClient.RepID)
            'Copy this table to the Orig.
            tbl_SAIL_Orig = tbl_SAIL.Copy

            ' Any row means an existing record, so the controls are filled and the button reads
            ' Save; no rows means the button reads Add and the first save inserts.
            If tbl_SAIL.Rows.Count > 0 Then

                PopulateAddress(tbl_SAIL)
                PopulateRecordsAtSail()
                PopulateRecordsAtCH()
                NoCurrent_SAIL = False
                bt_Save.Text = "Save"

            Else

                NoCurrent_SAIL = True
                bt_Save.Text = "Add"

            End If

            'SET TAB VIEW
            enTabView = TabView.ADD

        Catch ex As Exception

            ' Shows the full exception text, then rethrows it to whatever raised the Load event.
            MsgBox("ERR: " & ex.Message & vbNewLine & ex.ToString)
            Throw ex

        End Try
    End Sub

    ''' <summary>
    ''' LLP layout: hides the three panels that apply only to limited companies and moves the other
    ''' two up to y=90 and y=130 to close the gap, then relabels the filed boxes with the LLP form
    ''' names.
    ''' </summary>
    Private Sub Dissable_LtdCoControls()

        Dim pnl_3_Location As New Point(14, 90)
        Dim pnl_5_Location As New Point(14, 130)

        pnl_3.Location = pnl_3_Location
        pnl_5.Location = pnl_5_Location
        pnl_2.SendToBack()
        pnl_4.SendToBack()
        pnl_6.SendToBack()

        pnl_2.Visible = False
        pnl_4.Visible = False
        pnl_6.Visible = False

        lb_AD03.Text = "LLAD03 Filed"
        lb_AD04.Text = "LLAD04 Filed"
    End Sub

    ''' <summary>
    ''' Reverses Dissable_LtdCoControls: shows the three panels again and puts the other two back at
    ''' y=289 and y=385. Each method sets every position it changes, so they can run in either
    ''' order.
    ''' </summary>
    Private Sub Enable_LtdCoControls()

        pnl_2.BringToFront()
        pnl_4.BringToFront()
        pnl_6.BringToFront()

        pnl_2.Visible = True
        pnl_4.Visible = True
        pnl_6.Visible = True

        Dim pnl_3_Location As New Point(14, 289)
        Dim pnl_5_Location As New Point(14, 385)

        pnl_3.Location = pnl_3_Location
        pnl_5.Location = pnl_5_Location

        lb_AD03.Text = "AD03 Filed"
        lb_AD04.Text = "AD04 Filed"
    End Sub

    ''' <summary>
    ''' Reloads the baseline from storage rather than copying tbl_SAIL, so the next comparison
    ''' starts from what was actually saved.
    ''' </summary>
    Private Sub Refresh_OriginalTable()
        Try
            tbl_SAIL_Orig = oSAILBLL.GetBy_Client_Id(General_SelectedClient.RepID)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Resets the form to a blank state before loading: both tables, the country list, the address
    ''' helper for the client's RefNo, validation errors, the layout chosen by Is_LLP, every
    ''' filed-status box and the address boxes.
    ''' </summary>
    Private Sub Init()

        tbl_SAIL.Clear()
        tbl_SAIL_Orig.Clear()
        PopulateCountryList()
        oClientAdds = New ClientManager_BLL.ClsClientAddresses(General_SelectedClient.RefNo)

        ' Validation is switched off while errors are cleared, then set to EnableAllowFocusChange,
        ' so a field that fails validation does not keep the focus.
        AutoValidate = Windows.Forms.AutoValidate.Disable
        ErrorProvider1.Clear()
        AutoValidate = Windows.Forms.AutoValidate.EnableAllowFocusChange

        If Is_LLP Then
            Dissable_LtdCoControls()
        Else
            Enable_LtdCoControls()
        End If

        ' All filed-status boxes start unchecked, so nothing from a previously shown client is
        ' left on screen before the populate calls run.
        cb_Debentures_AD03.Checked = False
        cb_DirServContracts_AD03.Checked = False
        cb_DirsIndemnities_AD03.Checked = False
        cb_IstrEngland_AD03.Checked = False
        cb_IstrScotland_AD03.Checked = False
        cb_RegOfHistoricPSCs_AD03.Checked = False
        cb_RegOfHistoricMembers_AD03.Checked = False
        cb_PurchOwnShares_AD03.Checked = False
        cb_OwnSharesPrivateCo_AD03.Checked = False

        cb_RegOfDirectors_AD03.Checked = False
        cb_RegOfPSCs_AD03.Checked = False
        cb_RegOfMembers_AD03.Checked = False
        cb_RegOfSecs_AD03.Checked = False
        cb_Resolutions_AD03.Checked = False
        cb_RegisterOfInterests_AD03.Checked = False
        cb_ReportToMembers_AD03.Checked = False

        cb_Debentures_AD04.Checked = False
        cb_DirServContracts_AD04.Checked = False
        cb_DirsIndemnities_AD04.Checked = False
        cb_IstrEngland_AD04.Checked = False
        cb_IstrScotland_AD04.Checked = False
        cb_RegOfHistoricPSCs_AD04.Checked = False
        cb_RegOfHistoricMembers_AD04.Checked = False
        cb_PurchOwnShares_AD04.Checked = False
        cb_OwnSharesPrivateCo_AD04.Checked = False

        cb_RegOfDirectors_AD04.Checked = False
        cb_RegOfPSCs_AD04.Checked = False
        cb_RegOfMembers_AD04.Checked = False
        cb_RegOfSecs_AD04.Checked = False
        cb_Resolutions_AD04.Checked = False
        cb_RegisterOfInterests_AD04.Checked = False
        cb_ReportToMembers_AD04.Checked = False

        '(3B) Disable the CHECKBOX Controls
        'AD03
        cb_Debentures_AD03.Enabled = False
        ' The user cannot toggle these boxes; they only show the state the code gives them.
        cb_DirServContracts_AD03.Enabled = False
        cb_DirsIndemnities_AD03.Enabled = False
        cb_IstrEngland_AD03.Enabled = False
        cb_IstrScotland_AD03.Enabled = False
        cb_RegOfHistoricPSCs_AD03.Enabled = False
        cb_RegOfHistoricMembers_AD03.Enabled = False
        cb_PurchOwnShares_AD03.Enabled = False
        cb_OwnSharesPrivateCo_AD03.Enabled = False
        cb_RegOfDirectors_AD03.Enabled = False
        cb_RegOfPSCs_AD03.Enabled = False
        cb_RegOfMembers_AD03.Enabled = False
        cb_RegOfSecs_AD03.Enabled = False
        cb_Resolutions_AD03.Enabled = False
        cb_RegisterOfInterests_AD03.Enabled = False
        cb_ReportToMembers_AD03.Enabled = False

        'AD04
        cb_Debentures_AD04.Enabled = False
        cb_DirServContracts_AD04.Enabled = False
        cb_DirsIndemnities_AD04.Enabled = False
        cb_IstrEngland_AD04.Enabled = False
        cb_IstrScotland_AD04.Enabled = False
        cb_RegOfHistoricPSCs_AD04.Enabled = False
        cb_RegOfHistoricMembers_AD04.Enabled = False
        cb_PurchOwnShares_AD04.Enabled = False
        cb_OwnSharesPrivateCo_AD04.Enabled = False
        cb_RegOfDirectors_AD04.Enabled = False
        cb_RegOfPSCs_AD04.Enabled = False
        cb_RegOfHistoricMembers_AD04.Enabled = False
        cb_RegOfHistoricPSCs_AD04.Enabled = False
        cb_RegOfMembers_AD04.Enabled = False
        cb_RegOfSecs_AD04.Enabled = False
        cb_Resolutions_AD04.Enabled = False
        cb_RegisterOfInterests_AD04.Enabled = False
        cb_ReportToMembers_AD04.Enabled = False

        ' The register-at-CH boxes for the EH and EW elections are reset and disabled in the same
        ' way.
        cb_RegOfPSCs_CH_EH.Checked = False
        cb_RegOfPSCs_CH_EW.Checked = False

        cb_RegOfPSCs_CH_EH.Enabled = False
        cb_RegOfPSCs_CH_EW.Enabled = False

        Init_Controls()
    End Sub
    ''' <summary>
    ''' Blanks the address boxes and sets the country combo to its UNDEF entry.
    ''' </summary>
    Private Sub Init_Controls()

        tb_Premisex.Text = ""
        tb_Streetx.Text = ""
        tb_CareOfx.Text = ""
        tb_Countyx.Text = ""
        tb_PostCodex.Text = ""
        tb_PostTownx.Text = ""
        MCountryCombo.Value = "UNDEF"
    End Sub

    Private Sub bt_Close_Click(sender As Object, e As EventArgs) Handles bt_Close.Click
        ' Mono's Close validates every box that causes validation, so an empty or half-typed address kept the
        ' window open; FormClosing has them validate again, for a Save from its prompt or after its Cancel.
        AddressCausesValidation(False)
        Me.Close()
    End Sub
    ''' <summary>
    ''' Covers the five address boxes other than CareOf.
    ''' </summary>
    Private Sub AddressCausesValidation(value As Boolean)
        For Each tb As TextBox In {tb_Premisex, tb_Streetx, tb_PostTownx, tb_Countyx, tb_PostCodex}
            tb.CausesValidation = value
        Next
    End Sub
    Private Sub frm_SAIL_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        AddressCausesValidation(True)

        ' Copies the on-screen values into tbl_SAIL before the comparison, so edits that were
        ' typed but not saved count as changes.
        LoadUserInput_Table(tbl_SAIL)
        tbl_SAIL.GetChanges()

        ' A record that is still being added (no baseline rows) closes without a prompt; only an
        ' existing record with column differences prompts.
        If tbl_SAIL.Rows.Count >= 1 Then
            If tbl_SAIL_Orig.Rows.Count < 1 Then
                'ADDING.
                'DO NOTHING
            Else

                'COMPARE CHANGES
                Dim oColChanges As List(Of ColumnChanges) = Helpers.Detect_ColumnChanges(tbl_SAIL_Orig, tbl_SAIL)
                If oColChanges.Count > 0 Then

                    'CHANGE HAD AND WAS NOT SAVED. 
                    Dim dr_result As MsgBoxResult
                    dr_result = MsgBox("Do you want to Save your Changes?", MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Question, "Save Details")

                    ' Cancel keeps the form open; Yes runs the save and also keeps it open, and
                    ' the next close compares against the refreshed baseline; No lets the close go
                    ' ahead and drops the edits.
                    If dr_result = MsgBoxResult.Cancel Then

                        'CANCEL EVENT.
                        e.Cancel = True
                        Return
                    Else


                        If dr_result = MsgBoxResult.Yes Then


                            ' Called with Nothing arguments; the handler never reads sender or e.
                            bt_Save_Click(Nothing, Nothing)
                            e.Cancel = True
                            Return
                        End If

                        e.Cancel = False

                    End If

                End If

            End If

        End If

    End Sub
    ''' <summary>
    ''' Validates the input, writes the SAIL record, then works out which forms the change needs and
    ''' passes them to the filing dialog. A ticked historic register box sets bEFileDisabled, which
    ''' later restricts the dialog to paper filing.
    ''' </summary>
    Private Sub bt_Save_Click(sender As Object, e As EventArgs) Handles bt_Save.Click
        'APPEND: CREATE THE CONFIRMATION STATEMENT OBJECT
        PMUseTestGateway = GetSetting("CM+", "Controls", "PMUseTestGateway", False)

        If cb_RegOfHistoricMembers.Checked Or _
            cb_RegOfHistoricMembers_AD03.Checked Or _
            cb_RegOfHistoricMembers_AD04.Checked Or _
             cb_RegOfHistoricPSCs.Checked Or _
            cb_RegOfHistoricPSCs_AD03.Checked Or _
        cb_RegOfHistoricPSCs_AD04.Checked Then

            bEFileDisabled = True
        Else
            bEFileDisabled = False
        End If

        'Implement saving data.
        If enTabView <> TabView.VIEW Then

            ' VIEW mode skips validation. If validation fails, the message is shown, the Save
            ' button is disabled and nothing is written.
            If Me.ValidateChildren(ValidationConstraints.Enabled) = False Then
                MessageBox.Show("Please correct the highlighted validation errors before continuing.", "Validation", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

                bt_Save.Enabled = False
                Return
            End If

        End If

        '(2)
        Dim oClientStoreBLL As New ClientStoreBLL
        ' Looked up on every save, so queued filings carry the client's current PROOF status.
        IsPROOF = oClientStoreBLL.IsInPROOFScheme(General_SelectedClient.RefNo)

        '(3) Add/Update the SAIL Record.
        Try

            ' Inserts a new record, otherwise updates. Exceptions from this step leave the handler
            ' instead of reaching the message box at its end.
            If NoCurrent_SAIL Then

                If Not Add_SAIL() Then

                    bt_Save.Text = "Save"

                End If

            Else

                Update_SAIL()

            End If

        Catch ex As Exception

            Throw ex

        End Try

        ' Once the first save succeeds the record exists, so later saves take the update branch.
        If NoCurrent_SAIL Then

            NoCurrent_SAIL = False

        End If

        '(3) Build Objects & Call into Crystal to Present to User.

        Try

            ' Changes are measured against the baseline from load or the last save; the baseline
            ' is only refreshed at the end, so this must run before that.
            Dim cols_changes As List(Of ColumnChanges) = Detect_SAIL_Changes(tbl_SAIL_Orig, tbl_SAIL)

            'CHANGE OF SAIL ADDRESS - Filters against the CHANGE OF SAIL Column(s)
            Dim sad As New SailAddress
            Dim dict_sad As New Dictionary(Of String, Object)
            Dim tbl_sad As New ds_ClientManager.UKAddressDataTable
            Dim sailAddress As New UKAddressType


            Dim oFact As New General_ChangesFactory
            ' The factory fills dict_sad and sailAddress from tbl_SAIL and returns the address
            ' table used as the AD02 report data.
            tbl_sad = oFact.Get_NewSailAddress(tbl_SAIL, dict_sad, sailAddress)
            sad.Address = sailAddress
            'AD03 - AD03 or LLAD03 OR AD04 OR LLAD04.
            Dim rl As New RecordChangeOfLocation
            Dim dict_rl As New Dictionary(Of String, Object)
            Dim tbl_rl As New ds_ClientManager.SAILDataTable

            Dim tbl_sail2 As New ds_ClientManager.SAILDataTable

            ' tbl_ch is the report data for the AD03, AD04, EH04 and EW04 actions.
            Dim tbl_ch As DataTable = fCompanySecretary.GetSAILData(General_SelectedClient.RepID)

            ' Reloaded from storage after the address was built from the edited copy; the
            ' filed-flag updates after the dialog are applied to this reloaded table.
            tbl_SAIL = oSAILBLL.GetBy_Client_Id(General_SelectedClient.RepID)

            'AD03 - AD03 or LLAD03.
            oFact.GetNew_AD03_AD04(rl, dict_rl, cols_changes, "EDIT-MODE", True, Is_LLP)

            'AD04 - AD04 or LLAD04.
            Dim rl_AD04 As New RecordChangeOfLocation
            Dim dict_rl_AD04 As New Dictionary(Of String, Object)
            Dim tbl_rl_AD04 As New ds_ClientManager.SAILDataTable
            ' The same factory call builds both transports: True gives the AD03 form and False the
            ' AD04 form, and Is_LLP picks the LLP variant.
            oFact.GetNew_AD03_AD04(rl_AD04, dict_rl_AD04, cols_changes, "EDIT-MODE", False, Is_LLP)

            'ALWAYS CONSTRUCT A DS TABLE AS WELL.
            Dim frm As frm_CH_FormGenerator = My.Forms.frm_CH_FormGenerator
            Dim FormName As String = ""
            Dim FormDesc As String = ""
            Dim OutputReportName As String = ""
            Dim oCrystalTable As Object = New Object
            ' frm is the My.Forms default instance; it is disposed at the end, so the next save
            ' gets a new instance.
            frm.bForm_CenterScreen = True
            frm.bForm_ScreenSize = frm_Master_Parent.ScreenSize.TINY

            'FIND UPDATES TO AN EXISTING RECORD.
            Dim isUpd_Forms As New Dictionary(Of String, Boolean)
            ' WhatsChanged fills isUpd_Forms with one flag per form key that is read below (AD02,
            ' AD03, AD04, EH, EW). When it returns False, no dialog is shown and no flags are
            ' written.
            If WhatsChanged(isUpd_Forms, cols_changes) Then

                'SAIL ADDRESS.
                If enTabView = TabView.AD0 Or enTabView = TabView.ADD Then

                    'AD02 FOR CHANGE OF SAIL.
                    If isUpd_Forms("AD02") Then

                        ' The LLP AD02 report needs its address in the ds_Crystal UKAddressLLP
                        ' table, so tbl_sad is merged into a new dataset; the company form uses
                        ' tbl_sad directly.
                        If Is_LLP Then
                            FormName = "LLAD02"
                            FormDesc = "Notification of Single Altenative Inspection Location (SAIL) [LLP]"
                            OutputReportName = "LLAD02.rpt"

                            Dim ds_UpdLLAD0 As New ds_Crystal
                            ds_UpdLLAD0.UKAddressLLP.Merge(tbl_sad)
                            oCrystalTable = ds_UpdLLAD0.UKAddressLLP

                        Else
                            FormName = "AD02"
                            FormDesc = "Notification of Single Altenative Inspection Location (SAIL)"
                            OutputReportName = "AD02.rpt"
                            oCrystalTable = tbl_sad
                        End If

                        MyFormActions.Add(New FormAction With {
                                .FormName = FormName, .FormDescription = FormDesc, .Form_CH_FilerFields = dict_sad,
                                .FormCrystalReportName = OutputReportName, .FormCrystalTable = oCrystalTable,
                                .Form_CH_FilerTransport = sad,
                                .Form_CH_Sent = False, .Form_IsPROOF = IsPROOF
                                                  })

                    End If

                    ' The form names queued here are the same strings passed to
                    ' SetFiledStatus_Checkboxes after the dialog.
                    If isUpd_Forms("AD03") Then
                        If Is_LLP Then

                            MyFormActions.Add(New FormAction With {
                    .FormName = "LLAD03", .FormDescription = "Change of location of the company records to the single alternative inspection location (SAIL) [LLP]", .Form_CH_FilerFields = dict_rl,
                    .FormCrystalReportName = "LLAD03_practicemanager.rpt", .FormCrystalTable = tbl_ch,
                    .Form_CH_FilerTransport = rl,
                .Form_CH_Sent = False, .Form_IsPROOF = IsPROOF
                                      })

                        Else

                            MyFormActions.Add(New FormAction With {
                             .FormName = "AD03", .FormDescription = "Change of location of the company records to the single alternative inspection location (SAIL)", .Form_CH_FilerFields = dict_rl,
                             .FormCrystalReportName = "AD03_practicemanager.rpt", .FormCrystalTable = tbl_ch,
                             .Form_CH_FilerTransport = rl,
                         .Form_CH_Sent = False, .Form_IsPROOF = IsPROOF
                                               })

                        End If

                    End If

                    If isUpd_Forms("AD04") Then

                        If Is_LLP Then

                            MyFormActions.Add(New FormAction With {
                   .FormName = "LLAD04", .FormDescription = "Change of location of the company records to the registered office [LLP]", .Form_CH_FilerFields = dict_rl_AD04,
                   .FormCrystalReportName = "LLAD04_practicemanager.rpt", .FormCrystalTable = tbl_ch,
                   .Form_CH_FilerTransport = rl_AD04,
               .Form_CH_Sent = False, .Form_IsPROOF = IsPROOF
                                     })
                        Else

                            MyFormActions.Add(New FormAction With {
                   .FormName = "AD04", .FormDescription = "Change of location of the company records to the registered office", .Form_CH_FilerFields = dict_rl_AD04,
                   .FormCrystalReportName = "AD04_practicemanager.rpt", .FormCrystalTable = tbl_ch,
                   .Form_CH_FilerTransport = rl_AD04,
               .Form_CH_Sent = False, .Form_IsPROOF = IsPROOF
                                     })

                        End If


                    End If

                    'ELECT REGISTERs.

                Else
                    ' VIEW mode queues no AD forms; only a filed change to where registers are
                    ' held produces an EH04 or EW04 action.
                    If enTabView = TabView.VIEW Then

                        If GetFiledChanges() Then

                            Dim dict_FiledChanges As Dictionary(Of String, Object) = GetDictionaryOfChanges()

                            If dict_FiledChanges.Keys.Count > 0 Then

                                'EH04 - ELECT TO HOLD MEMBERS AT COMPANIES HOUSE.
                                Dim oFormAction As New FormAction

                                If dict_FiledChanges("CHHeldType") = "EH" Then

                                    oFormAction.FormName = "EH04"
                                    oFormAction.FormCrystalReportName = "EH04_practicemanager.rpt"
                                    oFormAction.FormDescription = "Elect to hold members at Companies House."

                                End If

                                If dict_FiledChanges("CHHeldType") = "EW" Then

                                    oFormAction.FormName = "EW04"
                                    oFormAction.FormCrystalReportName = "EW04_practicemanager.rpt"
                                    oFormAction.FormDescription = "Elect to withdraw members from Companies House."
                                End If

                                oFormAction.Form_CH_FilerFields = dict_FiledChanges
                                oFormAction.FormCrystalTable = tbl_ch
                                oFormAction.Form_CH_FilerTransport = Nothing
                                oFormAction.Form_CH_Sent = False
                                oFormAction.Form_IsPROOF = IsPROOF
                                ' No transport object and FormKey 0; UseThis_RefNo ties the action
                                ' to the selected client's RefNo.
                                oFormAction.FormKey = 0
                                oFormAction.UseThis_RefNo = General_SelectedClient.RefNo

                                MyFormActions.Add(oFormAction)

                            End If

                        End If

                    End If

                End If

                'return one doc for every update for updating the sail address??

                If bEFileDisabled Then
                    ' Set from the historic-register check at the top of the handler.
                    frm.ConfirmationStatementPaperOnly = True
                End If

                frm.FormActions = MyFormActions
                ' ShowDialog blocks until the filing dialog closes, so the flag updates below read
                ' its final FormActions.
                frm.ShowDialog()

                'UPDATE AD03/AD04 FLAGS
                If isUpd_Forms("AD03") Then

                    ' LLP forms were queued under their LLAD names, so those names are used to
                    ' read their status.
                    If Is_LLP = False Then
                        SetFiledStatus_Checkboxes(frm.FormActions, "AD03", tbl_SAIL)
                    Else
                        SetFiledStatus_Checkboxes(frm.FormActions, "LLAD03", tbl_SAIL)
                    End If

                End If

                If isUpd_Forms("AD04") Then

                    If Is_LLP = False Then

                        SetFiledStatus_Checkboxes(frm.FormActions, "AD04", tbl_SAIL)
                    Else

                        SetFiledStatus_Checkboxes(frm.FormActions, "LLAD04", tbl_SAIL)
                    End If



                End If

                ' EH and EW use the EH04 and EW04 names that the VIEW branch queued.
                If isUpd_Forms("EH") Then
                    SetFiledStatus_Checkboxes(frm.FormActions, "EH04", tbl_SAIL)
                End If

                'UPDATE: EW04 FLAGS
                If isUpd_Forms("EW") Then
                    SetFiledStatus_Checkboxes(frm.FormActions, "EW04", tbl_SAIL)
                End If


                Try

                    ' Writes the updated flags back; tbl_SAIL(0) below requires the reloaded table
                    ' to hold at least one row.
                    Update_SAIL()

                    ' Unless the debug flag is set, the client's PSC-register-at-CH setting
                    ' follows the stored EH register flag; with the flag set, it is forced to
                    ' True.
                    If Not ModGlobal.PMDebugPSC062017 Then

                        'CONTROLLED AT THE BACK END - View OPTION on Page 4
                        General_SelectedClient.Update_PSCRegisterAtCH(tbl_SAIL(0).RegisterOfPSCs_CH_EH)

                    Else
                        General_SelectedClient.PSCRegisterAtCH = True
                    End If


                Catch ex As Exception
                    Throw ex
                End Try
                ' Clearing MyFormActions and refreshing the baseline, here and again after the If,
                ' means the next save and the close check both start from the stored state;
                ' cb_FileAD02 is also unticked.
                MyFormActions.Clear()
                Refresh_OriginalTable()
                cb_FileAD02.Checked = False

            End If

            ' Disposing the default instance makes My.Forms create a fresh generator form next
            ' time.
            frm.Dispose()
            frm = Nothing

            MyFormActions.Clear()
            Refresh_OriginalTable()


        Catch ex As Exception
            ' Errors from building or filing the forms are shown here and not rethrown, unlike
            ' those from the add or update step.
            MsgBox("Error: " & ex.Message & vbNewLine & vbNewLine & ex.ToString)
        End Try

    End Sub

End Class
