' Moves option settings between the Options form's controls and the objects behind them, then
' saves them. The Update...Display methods copy a selected security group, the client-code
' schemes, timesheet, invoice and filing-presenter settings into controls. FormToClass copies
' control state back into those same objects, and SaveOptions persists each object whose Dirty
' flag is set, plus the timesheet, update-prompt, PDF-linking and presenter settings. The Save
' button runs FormToClass then SaveOptions. Switching security group relies on the combo's
' MouseDown having already run FormToClass, so pending edits are in the group before it offers to
' save them. Most handlers return early while m_Loading is set, so control changes made during
' loading do not cascade.
Imports ClientManager_BLL

Partial Public Class frmOptions
    Inherits System.Windows.Forms.Form

#Region " Security Group Panel Methods "

    ''' <summary>
    ''' Fills the security group tab from SelectedSecGroup and does nothing when no group is
    ''' selected. Besides setting checkbox states, it can move several checkboxes and change the
    ''' visibility and enabled state of the credential controls, depending on PMDebugEmailAttach and
    ''' the license flag.
    ''' </summary>
    Public Sub UpdateSecurityGroupPanelDisplay()

        Dim locTempGroup As clsGroup

        If (Not SelectedSecGroup Is Nothing) Then

            locTempGroup = SelectedSecGroup

            ' With PMDebugEmailAttach off, the save-attachments checkbox is hidden and several
            ' module and task checkboxes move to positions held in the m_...Pos fields, closing
            ' the gap. There is no Else branch, so with the flag on these controls keep whatever
            ' location they already have.
            If Not PMDebugEmailAttach Then
                'Move modules' permissions up to cover up unavailable modules
                cb_GRP_64_8Submit.Location = m_64SubmitPos
                cb_GRP_ModulesDisableFiling.Location = m_DisableFilingPos
                cb_GRP_ModulesDisableDeleteJobs.Location = m_DeleteJobsPos
                cb_GRP_ModulesCosec.Location = m_CosecPos

                'Move task permissions up to cover up unavailable modules
                cb_GRP_TaskTasks.Location = m_TasksTaskPos
                cb_GRP_TaskGroups.Location = m_TasksGrpPos

                'Option needs to be hidden (it might have to be moved but since it's the only one going to be available for each option, hiding the control will do for now
                cb_Grp_SaveEmailAttachments.Visible = False

                'move Datamining up into 2nd spot in Modules Panel
                cb_Datamining.Location = m_DataminePos
            End If
            'Tasks
            With locTempGroup.TaskPermissions
                ' Each checkbox mirrors one boolean on TaskPermissions, and FormToClass writes the
                ' same five flags back.
                cb_Grp_TaskEmail.Checked = .TaskEmail
                cb_GRP_TaskGroups.Checked = .TaskGroups
                cb_GRP_TaskTasks.Checked = .TaskTasks
                cb_GRP_TaskTimesheetBilling.Checked = .TaskTimesheetBilling
                cb_GRP_TaskViewFinancialInfo.Checked = .TaskViewFinancialInfo
            End With


            'Reports
            With locTempGroup.ReportPermissions
                'Time and Fees
                cb_GRP_Rpt_Timesheet.Checked = .Timesheet
                cb_GRP_Rpt_WIPOut.Checked = .WIPOutstanding
                cb_GRP_Rpt_WIPBill.Checked = .WIPBilling
                ' The group checkbox is derived rather than stored: it is checked if any of its
                ' child reports is allowed. For example, Timesheet False, WIPOutstanding True and
                ' WIPBilling False gives checked. FormToClass writes only the child flags.
                If .Timesheet OrElse .WIPOutstanding OrElse .WIPBilling Then
                    cb_RPT_TimeAndFees.Checked = True
                Else
                    cb_RPT_TimeAndFees.Checked = False
                End If
                'Communications
                cb_GRP_CommStaffClient.Checked = .CommsSortedByStaffClient
                cb_GRP_CommStaff.Checked = .CommsSortedByStaff
                cb_GRP_CommClient.Checked = .CommsSortedByClient
                cb_GRP_CommDetailed.Checked = .CommsClientDetailed
                ' Same any-of rule as above, applied to the four communications report flags.
                If .CommsSortedByStaff OrElse .CommsSortedByStaffClient OrElse .CommsSortedByClient OrElse .CommsClientDetailed Then
                    cb_RPT_Communications.Checked = True
                Else
                    cb_RPT_Communications.Checked = False
                End If
                'Client Listing
                cb_GRP_ClientDetailed.Checked = .ClientListingDetailed
                cb_GRP_ClientJobs.Checked = .JobsPerClient
                cb_GRP_ClientSummary.Checked = .ClientListingSummary
                ' Same any-of rule, applied to the three client listing flags.
                If .ClientListingDetailed OrElse .JobsPerClient OrElse .ClientListingSummary Then
                    cb_RPT_Client.Checked = True
                Else
                    cb_RPT_Client.Checked = False
                End If
                'Billing
                cb_GRP_InvClient.Checked = .InvoiceClients
                cb_GRP_InvNum.Checked = .InvoiceInvNumber
                cb_GRP_InvProfit.Checked = .InvoiceBuildup
                cb_GRP_InvOriginal.Checked = .PreviousBilling
                ' Same any-of rule, applied to the four billing report flags.
                If .InvoiceClients OrElse .InvoiceInvNumber OrElse .InvoiceBuildup OrElse .PreviousBilling Then
                    cb_Rpt_Billing.Checked = True
                Else
                    cb_Rpt_Billing.Checked = False
                End If
            End With

            'Menu Item
            With locTempGroup.MenuPermissions
                cb_GRP_MenuBackUp.Checked = .Backup
                cb_GRP_MenuRestore.Checked = .Restore
                cb_GRP_MenuRepair.Checked = .Repair
                cb_GRP_MenuPractice.Checked = .PracticeDetails
                cb_GRP_MenuMailMerge.Checked = .Letters
                cb_GRP_MenuOptions.Checked = .Options
                cb_GRP_MenuClientID.Checked = .ClientID
                cb_GRP_MenuTemplate.Checked = .TemplateSetup
                cb_GRP_MenuNotes.Checked = .Notes
            End With

            'Modules
            With locTempGroup.ModulePermissions
                ' The save-attachments permission is shown only when PMDebugEmailAttach is set.
                ' Otherwise the checkbox is forced off, matching FormToClass, which stores False
                ' in that case.
                If PMDebugEmailAttach Then
                    cb_Grp_SaveEmailAttachments.Checked = .CanSaveEmailAttachments
                Else
                    'force off
                    cb_Grp_SaveEmailAttachments.Checked = False
                End If
                cb_GRP_ModulesCosec.Checked = .CosecAccess
                cb_GRP_ModulesTimeManager.Checked = .TimeManagerAccess
                cb_GRP_BillOverride.Checked = .BillOverride
                cb_GRP_ModulesDisableFiling.Checked = .OptSubmission
                cb_GRP_64_8Submit.Checked = .HMRCSubmission
                cb_GRP_ModulesDisableDeleteJobs.Checked = .DisableJobDelete

                cb_GRP_CanUseBrarozoOpenspace.Checked = .UseOpenSpace

                cb_Datamining.Checked = .Datamining

                'This is no longer relevant as Openspace will work without a Name and Password defined
                lbl_TestWarning.Visible = False

                ' The credential section appears only when KIOSpace_License.Active is true.
                ' Otherwise every related control is hidden, and the group's UseOpenSpace and
                ' credential values are displayed nowhere.
                If ModGlobal.KIOSpace_License.Active Then
                    lbl_GRP_Openspace.Visible = True
                    cb_GRP_CanUseBrarozoOpenspace.Visible = True
                    grp_GRP_Credentials.Visible = True
                    lbl_GRP_OSPassword.Visible = True
                    lbl_GRP_OSUsername.Visible = True
                    tb_GRP_OSUsername.Visible = True
                    tb_GRP_OSPassword.Visible = True
                    lbl_OpenspaceSep.Visible = True
                    lnk_GRP_BRAROZOOpenSpace.Visible = True
                    btn_TestBRAROZOOpenspace.Visible = True

                    ' When the group may use the feature, UseCredentials picks the layout. Group
                    ' enables and fills the username and password boxes and the test button, while
                    ' Own and any other value disable and clear them. Only the Group case copies
                    ' the stored username and password into the boxes.
                    If .UseOpenSpace Then
                        grp_GRP_Credentials.Enabled = True

                        Select Case .UseCredentials
                            Case eOpenSpaceCredentials.Group
                                cb_GRP_UseGroup.Checked = True
                                btn_TestBRAROZOOpenspace.Enabled = True
                                lbl_TestWarning.Visible = False
                                tb_GRP_OSUsername.Enabled = True
                                tb_GRP_OSPassword.Enabled = True
                                tb_GRP_OSUsername.Text = .OpenSpaceUsername
                                tb_GRP_OSPassword.Text = .OpenSpacePassword
                                lbl_GRP_OSUsername.Enabled = True
                                lbl_GRP_OSPassword.Enabled = True

                            Case eOpenSpaceCredentials.Own
                                cb_GRP_UseUser.Checked = True
                                btn_TestBRAROZOOpenspace.Enabled = False
                                lbl_TestWarning.Visible = False
                                tb_GRP_OSUsername.Enabled = False
                                tb_GRP_OSPassword.Enabled = False
                                tb_GRP_OSUsername.Text = String.Empty
                                tb_GRP_OSPassword.Text = String.Empty
                                lbl_GRP_OSUsername.Enabled = False
                                lbl_GRP_OSPassword.Enabled = False

                            Case Else
                                ' An unrecognised mode unticks both mode checkboxes, so
                                ' FormToClass will later store None unless the user picks one.
                                cb_GRP_UseGroup.Checked = False
                                cb_GRP_UseUser.Checked = False
                                btn_TestBRAROZOOpenspace.Enabled = False
                                lbl_TestWarning.Visible = False
                                tb_GRP_OSUsername.Enabled = False
                                tb_GRP_OSPassword.Enabled = False
                                tb_GRP_OSUsername.Text = String.Empty
                                tb_GRP_OSPassword.Text = String.Empty
                                lbl_GRP_OSUsername.Enabled = False
                                lbl_GRP_OSPassword.Enabled = False
                        End Select
                    Else
                        ' With UseOpenSpace off, the whole credentials area is disabled and its
                        ' boxes are emptied. The Group and User mode checkboxes are not touched in
                        ' this branch.
                        grp_GRP_Credentials.Enabled = False
                        lbl_GRP_OSUsername.Enabled = False
                        lbl_GRP_OSPassword.Enabled = False
                        tb_GRP_OSUsername.Enabled = False
                        tb_GRP_OSPassword.Enabled = False
                        btn_TestBRAROZOOpenspace.Enabled = False
                        lbl_TestWarning.Visible = False
                        tb_GRP_OSUsername.Text = String.Empty
                        tb_GRP_OSPassword.Text = String.Empty
                    End If
                Else
                    lbl_GRP_Openspace.Visible = False
                    cb_GRP_CanUseBrarozoOpenspace.Visible = False
                    grp_GRP_Credentials.Visible = False
                    lbl_GRP_OSPassword.Visible = False
                    lbl_GRP_OSUsername.Visible = False
                    tb_GRP_OSUsername.Visible = False
                    tb_GRP_OSPassword.Visible = False
                    lbl_OpenspaceSep.Visible = False
                    btn_TestBRAROZOOpenspace.Visible = False
                    lbl_TestWarning.Visible = False
                    lnk_GRP_BRAROZOOpenSpace.Visible = False
                End If
            End With

        End If

    End Sub

#End Region

    ''' <summary>
    ''' Loads the individual and business client-code schemes from SelectedClientCodes into the
    ''' client tab. Each half is skipped when its code object is Nothing, and everything is skipped
    ''' when SelectedClientCodes is Nothing.
    ''' </summary>
    Public Function UpdateClientPanelDisplay() As Boolean

        If Not SelectedClientCodes Is Nothing Then
            With SelectedClientCodes
                'Individuals
                If Not .IndividualCode Is Nothing Then
                    With .IndividualCode
                        ' The auto-ID flag is read from ClsUser.System, not from the code object,
                        ' and FormToClass writes it back there.
                        cbo_Client_i_Auto.Checked = ClsUser.System.UseAutoIndividualID

                        tb_Client_i_Prefix.Text = .Prefix
                        cbo_Client_i_Field.SelectedItem = .CCDefault
                        ' A CCDefault equal to "custom" in any letter case swaps the
                        ' character-count spinner for the free-text Custom box.
                        ' cbo_Client_i_Field_SelectedIndexChanged applies the same rule when the
                        ' user changes the field.
                        If .CCDefault.ToLower.Equals("custom") Then
                            nud_Client_i_Chars.Visible = False
                            lbl_Client_i_Chars.Visible = False
                            lbl_Client_i_Custom.Visible = True
                            tb_Client_i_Custom.Visible = True
                        Else
                            nud_Client_i_Chars.Visible = True
                            lbl_Client_i_Chars.Visible = True
                            lbl_Client_i_Custom.Visible = False
                            tb_Client_i_Custom.Visible = False
                        End If
                        nud_Client_i_Chars.Value = .Chars
                        tb_Client_i_Custom.Text = .Custom
                        tb_Client_i_SeedFormat.Text = .Number
                        ' Number is shown twice: as text in the seed-format box, and converted
                        ' with CDec for the seed spinner. For example, "0001" appears as "0001"
                        ' and as 1. Non-numeric text makes CDec throw, and a NumericUpDown throws
                        ' when given a value outside its Minimum to Maximum range.
                        nud_Client_i_Seed.Value = CDec(.Number)
                        tb_Client_i_Suffix.Text = .EndCode
                        ' SelectedValue is matched against the SepVal column bound in
                        ' FillSeparatorsCombos, so that binding has to exist before this runs.
                        cbo_Client_i_Separator.SelectedValue = .Separator

                    End With
                End If
                'Business
                If Not .BusinessCode Is Nothing Then
                    ' Same steps as the individual block, using UseAutoBusinessID and the b_
                    ' controls.
                    With .BusinessCode

                        cbo_Client_b_Auto.Checked = ClsUser.System.UseAutoBusinessID

                        tb_Client_b_Prefix.Text = .Prefix
                        cbo_Client_b_Field.SelectedItem = .CCDefault
                        If .CCDefault.ToLower.Equals("custom") Then
                            nud_Client_b_Chars.Visible = False
                            lbl_Client_b_Chars.Visible = False
                            lbl_Client_b_Custom.Visible = True
                            tb_Client_b_Custom.Visible = True
                        Else
                            nud_Client_b_Chars.Visible = True
                            lbl_Client_b_Chars.Visible = True
                            lbl_Client_b_Custom.Visible = False
                            tb_Client_b_Custom.Visible = False
                        End If
                        nud_Client_b_Chars.Value = .Chars
                        tb_Client_b_Custom.Text = .Custom
                        tb_Client_b_SeedFormat.Text = .Number
                        nud_Client_b_Seed.Value = CDec(.Number)
                        tb_Client_b_Suffix.Text = .EndCode
                        cbo_Client_b_Separator.SelectedValue = .Separator

                    End With
                End If
            End With
        End If

    End Function

    ''' <summary>
    ''' Reads the start/end time column flag and the default working-week date through
    ''' System_InfoBLL. SaveOptions writes both back and parses the date text with CDate.
    ''' </summary>
    Public Function UpdateTimesheetPanelDisplay() As Boolean

        cb_TimeSheet_Columns.Checked = System_InfoBLL.getTimesheetStartEndTimeColumns()

        tb_WorkingWeekDate.Text = System_InfoBLL.GetDefaultDateWorkingWeek()

    End Function

    ''' <summary>
    ''' Only the invoice start number is shown, and nothing changes when no invoice preferences are
    ''' loaded.
    ''' </summary>
    Public Function UpdateInvoicePanelDisplay() As Boolean


        If Not SelectedInvoicePreferences Is Nothing Then
            nud_InvoiceNumber.Value = SelectedInvoicePreferences.StartNumber
        End If

    End Function

    ''' <summary>
    ''' Fills the filing tab from m_Presenter: presenter ID, auth code and email, the second
    ''' username and password pair, the default-presenter flag, and the three agency references.
    ''' FormToPresenter, called at the end of FormToClass, copies these controls back, and
    ''' SaveOptions uses PresenterDirty to decide whether to store them.
    ''' </summary>
    Public Function UpdateFilingPanel() As Boolean


        With m_Presenter
            tb_SUB_CH_Username.Text = .PresenterID
            tb_SUB_CH_Password.Text = .AuthCode
            tb_SUB_CH_Email.Text = .CH_Email


            tb_SUB_HMRC_Username.Text = .HMRCUserName
            tb_SUB_HMRC_Password.Text = .HMRCPassword


            cb_SUB_IncludePresenter.Checked = .DefaultPresenter


            tb_SAAgencyRef.Text = .SAAgencyRef
            tb_CTAgencyRef.Text = .CTAgencyRef
            tb_PAYEAgencyRef.Text = .PAYEAgencyRef
        End With


    End Function

    ''' <summary>
    ''' Copies every tab's control state into the in-memory settings objects: the security group
    ''' first, then the client codes, the PDF link flag and finally the presenter. Nothing is
    ''' persisted here; that is SaveOptions' job. The result is set True at the start and never
    ''' changed below, so callers that test it go on unless an exception escapes.
    ''' </summary>
    Private Function FormToClass() As Boolean

        Dim locTempGroup As clsGroup

        FormToClass = True

        If Not SelectedSecGroup Is Nothing Then
            locTempGroup = SelectedSecGroup

            With locTempGroup.TaskPermissions
                .TaskEmail = cb_Grp_TaskEmail.Checked
                .TaskGroups = cb_GRP_TaskGroups.Checked
                .TaskTasks = cb_GRP_TaskTasks.Checked
                .TaskTimesheetBilling = cb_GRP_TaskTimesheetBilling.Checked
                .TaskViewFinancialInfo = cb_GRP_TaskViewFinancialInfo.Checked
            End With


            ' Only the individual report flags are stored. The four group checkboxes are derived
            ' on display and have no field of their own.
            With locTempGroup.ReportPermissions
                'Time and Fees
                .Timesheet = cb_GRP_Rpt_Timesheet.Checked
                .WIPOutstanding = cb_GRP_Rpt_WIPOut.Checked
                .WIPBilling = cb_GRP_Rpt_WIPBill.Checked
                'Communications
                .CommsSortedByStaffClient = cb_GRP_CommStaffClient.Checked
                .CommsSortedByStaff = cb_GRP_CommStaff.Checked
                .CommsSortedByClient = cb_GRP_CommClient.Checked
                .CommsClientDetailed = cb_GRP_CommDetailed.Checked
                'Client Listing
                .ClientListingDetailed = cb_GRP_ClientDetailed.Checked
                .JobsPerClient = cb_GRP_ClientJobs.Checked
                .ClientListingSummary = cb_GRP_ClientSummary.Checked
                'Billing
                .InvoiceClients = cb_GRP_InvClient.Checked
                .InvoiceInvNumber = cb_GRP_InvNum.Checked
                .InvoiceBuildup = cb_GRP_InvProfit.Checked
                .PreviousBilling = cb_GRP_InvOriginal.Checked

            End With

            'Menu Item
            With locTempGroup.MenuPermissions
                .Backup = cb_GRP_MenuBackUp.Checked
                .Restore = cb_GRP_MenuRestore.Checked
                .Repair = cb_GRP_MenuRepair.Checked
                .PracticeDetails = cb_GRP_MenuPractice.Checked
                .Letters = cb_GRP_MenuMailMerge.Checked
                .Options = cb_GRP_MenuOptions.Checked
                .ClientID = cb_GRP_MenuClientID.Checked
                .TemplateSetup = cb_GRP_MenuTemplate.Checked
                .Notes = cb_GRP_MenuNotes.Checked
            End With

            'Modules
            With locTempGroup.ModulePermissions
                .CosecAccess = cb_GRP_ModulesCosec.Checked
                .TimeManagerAccess = cb_GRP_ModulesTimeManager.Checked
                .BillOverride = cb_GRP_BillOverride.Checked
                .OptSubmission = cb_GRP_ModulesDisableFiling.Checked
                .HMRCSubmission = cb_GRP_64_8Submit.Checked
                .DisableJobDelete = cb_GRP_ModulesDisableDeleteJobs.Checked
                .Datamining = cb_Datamining.Checked

                ' Mirrors the display rule: without PMDebugEmailAttach the permission is stored as
                ' False, whatever the hidden checkbox holds.
                If PMDebugEmailAttach Then
                    .CanSaveEmailAttachments = cb_Grp_SaveEmailAttachments.Checked
                Else
                    .CanSaveEmailAttachments = False
                End If

                ' Without an active license, the group's feature fields keep their loaded values.
                ' Otherwise the mode follows the checkboxes, and UseGroup is tested first, so if
                ' both are ticked the result is Group. Username and password are kept only in
                ' Group mode and blanked for Own and None.
                If ModGlobal.KIOSpace_License.Active Then
                    .UseOpenSpace = cb_GRP_CanUseBrarozoOpenspace.Checked
                    If cb_GRP_UseGroup.Checked Then
                        .UseCredentials = eOpenSpaceCredentials.Group
                        .OpenSpaceUsername = tb_GRP_OSUsername.Text
                        .OpenSpacePassword = tb_GRP_OSPassword.Text
                    ElseIf cb_GRP_UseUser.Checked Then
                        .UseCredentials = eOpenSpaceCredentials.Own
                        .OpenSpaceUsername = String.Empty
                        .OpenSpacePassword = String.Empty
                    Else
                        .UseCredentials = eOpenSpaceCredentials.None
                        .OpenSpaceUsername = String.Empty
                        .OpenSpacePassword = String.Empty
                    End If
                End If

            End With

        End If

        ' Writes both code schemes, plus the two auto-ID flags on ClsUser.System, which
        ' SaveOptions saves when it is Dirty.
        If Not SelectedClientCodes Is Nothing Then
            With SelectedClientCodes
                ClsUser.System.UseAutoIndividualID = cbo_Client_i_Auto.Checked
                'Individuals
                With .IndividualCode

                    .Prefix = tb_Client_i_Prefix.Text
                    ' The stored CCDefault is the selected item's text, the same text the display
                    ' code compares with "custom".
                    .CCDefault = cbo_Client_i_Field.SelectedItem.ToString
                    .Chars = nud_Client_i_Chars.Value
                    .Custom = tb_Client_i_Custom.Text
                    ' Number comes from the seed-format text box, not the seed spinner, so a
                    ' change made only in nud_Client_i_Seed is not stored by this line.
                    .Number = tb_Client_i_SeedFormat.Text
                    .EndCode = tb_Client_i_Suffix.Text
                    ' SelectedValue yields the SepVal column; for example, picking the "-" row
                    ' stores "-".
                    .Separator = cbo_Client_i_Separator.SelectedValue

                End With
                'Business
                ClsUser.System.UseAutoBusinessID = cbo_Client_b_Auto.Checked
                With .BusinessCode

                    .Prefix = tb_Client_b_Prefix.Text
                    .CCDefault = cbo_Client_b_Field.SelectedItem.ToString
                    .Chars = nud_Client_b_Chars.Value
                    .Custom = tb_Client_b_Custom.Text
                    .Number = tb_Client_b_SeedFormat.Text
                    .EndCode = tb_Client_b_Suffix.Text
                    .Separator = cbo_Client_b_Separator.SelectedValue

                End With
            End With
        End If

        ' SaveOptions compares this with m_OrgPDFLinking and calls SetPDFLinking only when the two
        ' differ.
        m_PDFlinking = cb_SYS_PDFLink.Checked

        FormToPresenter()
    End Function

    ''' <summary>
    ''' Builds one two-column table, holding the display text and the stored separator, and binds it
    ''' to both separator combos. This must run before UpdateClientPanelDisplay so that
    ''' SelectedValue can find a matching row.
    ''' </summary>
    Private Sub FillSeparatorsCombos()

        Dim tbl As New DataTable

        tbl.Columns.Add("Separator", GetType(String))
        tbl.Columns.Add("SepVal", GetType(String))

        With tbl
            ' The "None" row stores an empty value, and each other row stores the same character
            ' it displays.
            .Rows.Add(New String() {"None", ""})
            .Rows.Add(New String() {"\", "\"})
            .Rows.Add(New String() {"/", "/"})
            .Rows.Add(New String() {"-", "-"})

        End With

        Me.cbo_Client_i_Separator.DataSource = tbl
        Me.cbo_Client_i_Separator.DisplayMember = "Separator"
        Me.cbo_Client_i_Separator.ValueMember = "SepVal"

        Me.cbo_Client_b_Separator.DataSource = tbl
        Me.cbo_Client_b_Separator.DisplayMember = "Separator"
        Me.cbo_Client_b_Separator.ValueMember = "SepVal"

    End Sub

    Private Sub btn_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Save.Click

        ' Saving and the confirmation message happen only when FormToClass returns True.
        If FormToClass() Then
            SaveOptions()
            MsgBox("Save Complete.", MsgBoxStyle.Information, "Options")
        End If

    End Sub

    ''' <summary>
    ''' Persists settings in a fixed order: the security group, invoice preferences, the individual
    ''' and business codes, then system settings. Each of these is saved only when it is not Nothing
    ''' and its Dirty flag is set. After that come the timesheet settings, the invoice start number,
    ''' the update prompt, PDF linking and the presenter. It does not call FormToClass itself, so
    ''' callers must copy control state first for current edits to be included.
    ''' </summary>
    Private Sub SaveOptions()

        If SelectedSecGroup IsNot Nothing Then
            If SelectedSecGroup.Dirty = True Then SelectedSecGroup.Save()
        End If

        If Not SelectedInvoicePreferences Is Nothing Then
            If SelectedInvoicePreferences.Dirty = True Then SelectedInvoicePreferences.Save()
        End If

        If Not SelectedClientCodes Is Nothing Then
            If Not SelectedClientCodes.IndividualCode Is Nothing Then
                If SelectedClientCodes.IndividualCode.Dirty = True Then SelectedClientCodes.IndividualCode.Save()
            End If
            If Not SelectedClientCodes.BusinessCode Is Nothing Then
                If SelectedClientCodes.BusinessCode.Dirty = True Then SelectedClientCodes.BusinessCode.Save()
            End If
        End If

        If Not ClsUser.System Is Nothing Then
            If ClsUser.System.Dirty = True Then ClsUser.System.Save()
        End If

        ' A date that CDate cannot parse throws, and only its message is shown; the steps after
        ' the Try still run. If the column setter succeeds and the date then fails, the column
        ' flag is stored and the date is not.
        Try
            System_InfoBLL.setTimesheetStartEndTimeColumns(cb_TimeSheet_Columns.Checked)
            System_InfoBLL.SetDefaultDateWorkingWeek(CDate(tb_WorkingWeekDate.Text))
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

        ' When the main client manager form exists, it rebuilds its timesheet columns and
        ' TimesheetLayoutChange is set on it, so the new column setting reaches that open window.
        If Not ModGlobal.fClientManager Is Nothing Then
            fClientManager.setTimesheetColumns()
            fClientManager.TimesheetLayoutChange = True
        End If


        If Not SelectedInvoicePreferences Is Nothing Then
            SelectedInvoicePreferences.StartNumber = CLng(nud_InvoiceNumber.Value)
        End If

        ' The radio button's state is passed straight through, so an unchecked rb_AutoCheck stores
        ' False.
        System_InfoBLL.setUpdatePrompt(rb_AutoCheck.Checked)

        ' A PDF-linking change is applied only when it differs from the value recorded in
        ' m_OrgPDFLinking.
        If Not m_PDFlinking = m_OrgPDFLinking Then

            clsOptionsManager.SetPDFLinking(m_PDFlinking)

        End If

        ' The presenter is written through m_PresenterBLL only when PresenterDirty reports a
        ' change, and RefreshCredentialsDictionary follows only after such an update.
        If Not m_Presenter Is Nothing AndAlso PresenterDirty() Then
            m_PresenterBLL.bo_Update(m_Presenter)
            CompanySecretary_APP.General.CustomerGlobal.RefreshCredentialsDictionary()
        End If


    End Sub

#Region " Users and Groups Events "

    ''' <summary>
    ''' Has no Handles clause, so it runs only if it is attached elsewhere. Its body matches the
    ''' group combo's MouseDown handler.
    ''' </summary>
    Private Sub cbo_User_User_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        FormToClass()
    End Sub

    ''' <summary>
    ''' Runs when the group combo is clicked, before a new group can be picked, so pending edits are
    ''' copied into SelectedSecGroup before SelectedIndexChanged checks Dirty.
    ''' </summary>
    Private Sub cbo_GRP_Group_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cbo_GRP_Group.MouseDown
        FormToClass()
    End Sub

    ''' <summary>
    ''' Ignored while loading. When the chosen RefNo differs from the loaded group, a dirty group
    ''' triggers the save prompt, and the new group is then loaded into the same SelectedSecGroup
    ''' object and redisplayed. Answering Yes runs all of SaveOptions, not just the group save.
    ''' Answering No skips saving, and Load still runs.
    ''' </summary>
    Private Sub cbo_GRP_Group_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbo_GRP_Group.SelectedIndexChanged

        If m_Loading Then Return

        Me.Cursor = Cursors.WaitCursor

        ' Picking the group that is already loaded does nothing beyond switching the cursor to
        ' wait and back.
        If SelectedSecGroup.RefNo <> cbo_GRP_Group.SelectedValue Then
            If SelectedSecGroup.Dirty Then
                If MsgBox("You are changing Security Group." & vbNewLine & "Would you like to save your changes?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Options") = MsgBoxResult.Yes Then
                    SaveOptions()
                End If
            End If

            SelectedSecGroup.Load(CLng(cbo_GRP_Group.SelectedValue))

            UpdateSecurityGroupPanelDisplay()
        End If

        Me.Cursor = Cursors.Default

    End Sub

#End Region

#Region " General Options Events "

#End Region

#Region " Practice Setup Events "

    ''' <summary>
    ''' Opens the names form modally as a distribution-group editor with its Select button hidden,
    ''' and disposes it after it closes; nothing is read back from it.
    ''' </summary>
    Private Sub btn_DistGroups_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_DistGroups.Click

        With New frmNames

            .Text = "Distribution Groups"
            .LabelCaption = "Please enter a Group Name "
            .ValueCaption = "Distribution Group"
            .btn_Select.Visible = False

            'ShowDialog will show the form modally in the sense that the user will not be able to click on other forms and will throw an exception if you try to access it
            .ShowDialog()

            .Dispose()

        End With


    End Sub

    ''' <summary>
    ''' Modal template maintenance with the Select button hidden, disposed once closed.
    ''' </summary>
    Private Sub btn_Comms_Templates_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Comms_Templates.Click

        With New frmTemplates
            .btn_Select.Visible = False
            .ShowDialog()

            .Dispose()
        End With

    End Sub

    Private Sub btn_GradesRates_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_GradesRates.Click

        With New frmGradesAndRates
            .ShowDialog()

            .Dispose()
        End With

    End Sub

    ''' <summary>
    ''' Has no Handles clause. The title includes the logged-in user's name taken from
    ''' ClsUser.SystemUser.
    ''' </summary>
    Private Sub btn_Timesheet_UserDesc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        With New frmDescriptionsWithUserCode
            .Text = "Timesheet Descriptions for " & ClsUser.SystemUser.Name
            .LabelCaption = "Please enter a description"
            .ValueCaption = "Timesheet Description"

            'ShowDialog will show the form modally in the sense that the user will not be able to click on other forms and will throw an exception if you try to access it
            .ShowDialog()

            .Dispose()
        End With

    End Sub

    Private Sub btn_Timesheet_NonChargeable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Timesheet_NonChargeable.Click

        ' Both timesheet lookup buttons go through ShowCodeAndDescription and differ only in their
        ' lookup type key and caption.
        ShowCodeAndDescription("NonChargeableJobs", "Non-chargeable Jobs", "Please enter a code and description")

    End Sub

    Private Sub btn_Timesheet_Disbursements_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Timesheet_Disbursements.Click

        ShowCodeAndDescription("Timesheet", "Timesheet Disbursements", "Please enter a code and description")

    End Sub

    ''' <summary>
    ''' Builds a modal frmLookup from the given lookup type and captions, and disposes it after it
    ''' closes.
    ''' </summary>
    Private Sub ShowLookup(ByVal LookupType As String, ByVal FormCaption As String, ByVal LabelCaption As String, ByVal ValueCaption As String)

        With New frmLookup
            .Text = FormCaption
            .LookupType = LookupType
            .LabelCaption = LabelCaption
            .ValueCaption = ValueCaption

            'ShowDialog will show the form modally in the sense that the user will not be able to click on other forms and will throw an exception if you try to access it
            .ShowDialog()

            .Dispose()
        End With

    End Sub

    ''' <summary>
    ''' Works like ShowLookup but opens frmCodeAndDescription and reuses FormCaption as the value
    ''' caption.
    ''' </summary>
    Private Sub ShowCodeAndDescription(ByVal LookupType As String, ByVal FormCaption As String, ByVal LabelCaption As String)

        With New frmCodeAndDescription
            .Text = FormCaption
            .LookupType = LookupType
            .LabelCaption = LabelCaption
            .ValueCaption = FormCaption

            'ShowDialog will show the form modally in the sense that the user will not be able to click on other forms and will throw an exception if you try to access it
            .ShowDialog()

            .Dispose()
        End With

    End Sub

#End Region

#Region " Staff Settings Events "

    Private Sub btn_User_Maintain_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_User_Maintain.Click

        With New frmUserList
            .ShowDialog()

            .Dispose()
        End With

    End Sub

    ''' <summary>
    ''' After the security-groups dialog closes, the group combo is refilled so it reflects changes
    ''' made there. If the dialog returned a SelectedGroup, that group is selected, loaded into
    ''' SelectedSecGroup and displayed.
    ''' </summary>
    Private Sub btn_GRP_Maintain_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_GRP_Maintain.Click

        'Opens the Group Screen
        Dim locGroup As clsGroupItem

        With New frmSecurityGroups
            .ShowDialog()
            ' SelectedGroup is read before Dispose, while the dialog object still holds it.
            locGroup = .SelectedGroup
            .Dispose()
        End With


        FillGroupCombo()
        If Not locGroup Is Nothing Then
            cbo_GRP_Group.SelectedValue = locGroup.RefNo
            cbo_GRP_Group.Refresh()
            SelectedSecGroup.Load(locGroup.RefNo)
            UpdateSecurityGroupPanelDisplay()
        End If

    End Sub

#End Region

#Region " Clients Settings Events "

    ''' <summary>
    ''' Applies the "custom" rule from UpdateClientPanelDisplay when the user changes the field,
    ''' comparing the lower-cased selection text. It is skipped during loading.
    ''' </summary>
    Private Sub cbo_Client_i_Field_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbo_Client_i_Field.SelectedIndexChanged

        If m_Loading Then Return

        If cbo_Client_i_Field.SelectedItem.ToString.ToLower = "custom" Then
            nud_Client_i_Chars.Visible = False
            lbl_Client_i_Chars.Visible = False
            tb_Client_i_Custom.Visible = True
            lbl_Client_i_Custom.Visible = True
        Else
            nud_Client_i_Chars.Visible = True
            lbl_Client_i_Chars.Visible = True
            tb_Client_i_Custom.Visible = False
            lbl_Client_i_Custom.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' The business counterpart of the handler above, toggling the b_ controls.
    ''' </summary>
    Private Sub cbo_Client_b_Field_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbo_Client_b_Field.SelectedIndexChanged

        If m_Loading Then Return

        If cbo_Client_b_Field.SelectedItem.ToString.ToLower = "custom" Then

            nud_Client_b_Chars.Visible = False
            lbl_Client_b_Chars.Visible = False
            tb_Client_b_Custom.Visible = True
            lbl_Client_b_Custom.Visible = True
        Else

            nud_Client_b_Chars.Visible = True
            lbl_Client_b_Chars.Visible = True
            tb_Client_b_Custom.Visible = False
            lbl_Client_b_Custom.Visible = False
        End If

    End Sub

#End Region

#Region " Jobs and Workflow Settings Events "

    ''' <summary>
    ''' Services open only when the logged-in user's GradeID is above zero; zero or a negative value
    ''' shows the warning instead.
    ''' </summary>
    Private Sub btn_Services_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Services.Click
        'Checks if the user's grade is an administrator
        If ClsUser.SystemUser.GradeID > 0 Then
            With New frmServices
                .ShowDialog()

                .Dispose()
            End With
        Else
            MessageBox.Show("The administrator grade needs to be set before viewing Jobs and Workflow. Go to Options-Staff settings and reset the Grade. If you then log back in again you will be able to view Jobs and Workflow.", "Administrator Settings Notice", MessageBoxButtons.OK, MessageBoxIcon.Warning)

        End If

    End Sub

    Private Sub btn_WorkingPatterns_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_WorkingPatterns.Click

        With New frmDefaultPatterns
            .ShowDialog()

            .Dispose()
        End With

    End Sub

    Private Sub ln_DefaultStartDate_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles ln_DefaultStartDate.LinkClicked

        ' The picker helper receives the current text as its starting value and its result
        ' replaces the text; SaveOptions later parses that text with CDate.
        tb_WorkingWeekDate.Text = General.Helpers.Invoke_DatePicker("Default Start Date", tb_WorkingWeekDate.Text)

    End Sub

#End Region

#Region " Clients and Relationships Events "

    Private Sub btn_Relationships_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Relationships.Click

        With New frmRelationships
            .ShowDialog()

            .Dispose()
        End With

    End Sub

#End Region

#Region " Reports Settings Events "

    ''' <summary>
    ''' The group checkbox copies its own state to all three child report boxes, so unchecking it
    ''' clears Timesheet, WIP outstanding and WIP billing together. It is skipped while m_Loading is
    ''' set.
    ''' </summary>
    Private Sub cb_RPT_TimeAndFees_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cb_RPT_TimeAndFees.CheckedChanged

        If m_Loading Then Return

        cb_GRP_Rpt_Timesheet.Checked = cb_RPT_TimeAndFees.Checked
        cb_GRP_Rpt_WIPOut.Checked = cb_RPT_TimeAndFees.Checked
        cb_GRP_Rpt_WIPBill.Checked = cb_RPT_TimeAndFees.Checked

    End Sub

    ''' <summary>
    ''' Copies the communications group checkbox state to its four child report boxes.
    ''' </summary>
    Private Sub cb_RPT_Communications_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cb_RPT_Communications.CheckedChanged

        If m_Loading Then Return

        cb_GRP_CommStaffClient.Checked = cb_RPT_Communications.Checked
        cb_GRP_CommStaff.Checked = cb_RPT_Communications.Checked
        cb_GRP_CommClient.Checked = cb_RPT_Communications.Checked
        cb_GRP_CommDetailed.Checked = cb_RPT_Communications.Checked

    End Sub

    ''' <summary>
    ''' Copies the client listing group checkbox state to its three child report boxes.
    ''' </summary>
    Private Sub cb_RPT_Client_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cb_RPT_Client.CheckedChanged

        If m_Loading Then Return

        cb_GRP_ClientDetailed.Checked = cb_RPT_Client.Checked
        cb_GRP_ClientJobs.Checked = cb_RPT_Client.Checked
        cb_GRP_ClientSummary.Checked = cb_RPT_Client.Checked

    End Sub

    ''' <summary>
    ''' Copies the billing group checkbox state to its four child report boxes.
    ''' </summary>
    Private Sub cb_Rpt_Billing_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cb_Rpt_Billing.CheckedChanged

        If m_Loading Then Return

        cb_GRP_InvClient.Checked = cb_Rpt_Billing.Checked
        cb_GRP_InvNum.Checked = cb_Rpt_Billing.Checked
        cb_GRP_InvProfit.Checked = cb_Rpt_Billing.Checked
        cb_GRP_InvOriginal.Checked = cb_Rpt_Billing.Checked

    End Sub

#End Region

End Class
