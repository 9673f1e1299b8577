' Saves the combined company register form. It checks dates and validation, then stops the save or
' asks the user about duplicate company names, registration numbers and client IDs. For existing
' clients it works out which fields changed and writes them through the Update_ helpers. A filing
' dialog asks the user whether to submit or commit, and a Yes is needed before any Companies House
' FormAction is queued on MyFormActions. New clients are inserted instead, and their queue is
' cleared. Queued actions go to frm_CH_FormGenerator when annual-update-type filings or
' officer/PSC changes are found. Afterwards the filed statuses, the e-log button and the PSC
' change log are updated.
Imports ClientManager_BLL
Imports ClientManager_DAL
Imports System.Data.SqlClient
Imports Janus.Windows.GridEX
Imports CompanySecretary_APP.General
Imports CompanySecretary_APP.CHFilerClasses
Imports CompanySecretary_APP.ds_CoSecOfficersTableAdapters
Imports CompanySecretary_APP.ModGlobal
Imports ClientManager_BLL.GlobalFunctions
Imports ClientManager_BLL.SecureString
Imports ClientManager_BLL.clsPSCChangeManager
Imports CompanySecretary_APP.Excel6

Partial Public Class frm_CombRegister
    Inherits System.Windows.Forms.Form

    'EXTERNAL FORM CONTROLS

    'LOCAL ELEMENTS 
#Region "SAVE DATA"
    ''' <summary>
    ''' ColumnChanges is ByRef. When it is Nothing, it is computed from the form input and handed
    ''' back to the caller. The function returns False on date inconsistency, validation failure, a
    ''' blocked duplicate, a cancelled prompt or an exception caught during the update. Otherwise it
    ''' returns True.
    ''' </summary>
    Private Function SaveData(ByRef ColumnChanges As List(Of CompanySecretary_APP.General.ColumnChanges), Optional ByVal isavecm As Integer = 0) As Boolean
        ' Runs the form's control validation first, so the checks below read values after any
        ' Validating handlers have run.
        Validate()

        ReEditDateValues = False
        ' TestDate_Consistency returns True when dates need re-editing. True ends the save with
        ' False before any other check or write.
        ReEditDateValues = TestDate_Consistency()
        If ReEditDateValues Then Return False

        ' IsValid fails when a control holds a validation error. The user is warned, focus moves
        ' to the first errored control, and nothing is written.
        If Not IsValid() Then
            MessageBox.Show("Please correct the highlighted validation errors before continuing.", "Validation", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            SetFocusToFirstErrored()
            Return False
        End If
        'SET VALUE IF NOT SPECIFIED ABOVE  
        Dim bHasBeenArchived As Boolean = False

        Dim _MessageCaption As String = String.Empty

        'coname check 
        If (Not String.IsNullOrEmpty(tb_CompanyName.Text.Trim)) Then
            ' The name lookup runs only when there is no stored row or the stored CompanyName
            ' differs from the text box, so re-saving an unchanged name raises no duplicate
            ' prompt. When tbl_CombinedRegister_Orig is Nothing, the Else branch runs the lookup
            ' unconditionally.
            If Not tbl_CombinedRegister_Orig Is Nothing Then
                If tbl_CombinedRegister_Orig.Rows.Count = 0 OrElse tbl_CombinedRegister_Orig.Rows(0)("CompanyName") <> tb_CompanyName.Text Then
                    ' bHasBeenArchived is read after the lookup to tell the two duplicate cases
                    ' apart. An archived duplicate lets the user go on with OK. A live duplicate
                    ' blocks the save outright.
                    If Not oClientStoreBLL.IsCompanyNameUnique(tb_CompanyName.Text, General_SelectedClient.RefNo, bHasBeenArchived) Then
                        If bHasBeenArchived Then
                            If (MsgBox("A existing company named " & tb_CompanyName.Text.Trim & " already exists but is archived." & vbNewLine & vbNewLine & "Do you want to continue with the save?", MsgBoxStyle.OkCancel + MsgBoxStyle.Question, "Duplicate name") = MsgBoxResult.Cancel) Then
                                Return False
                            End If
                        Else
                            MsgBox("An existing company named " & tb_CompanyName.Text & " already exists. Please enter a different name.", MsgBoxStyle.Information, "Duplicate name")
                            Return False
                        End If
                    End If
                End If
            Else
                ' Same two outcomes as above, for when no original table was loaded.
                If Not oClientStoreBLL.IsCompanyNameUnique(tb_CompanyName.Text, General_SelectedClient.RefNo, bHasBeenArchived) Then
                    If bHasBeenArchived Then
                        If (MsgBox("A existing company named " & tb_CompanyName.Text.Trim & " already exists but is archived." & vbNewLine & vbNewLine & "Do you want to continue with the save?", MsgBoxStyle.OkCancel + MsgBoxStyle.Question, "Duplicate name") = MsgBoxResult.Cancel) Then
                            Return False
                        End If
                    Else
                        MsgBox("An existing company named " & tb_CompanyName.Text & " already exists. Please enter a different name.", MsgBoxStyle.Information, "Duplicate name")
                        Return False
                    End If
                End If
            End If
        End If

        'regno check 
        If Not String.IsNullOrEmpty(tb_RegisteredNo.Text.Trim) Then
            If Not tbl_CombinedRegister_Orig Is Nothing Then
                ' Mirrors the name check. NzString turns a null stored RegisteredNo into an empty
                ' string, so a stored null against a typed 12345 counts as changed and is looked
                ' up.
                If tbl_CombinedRegister_Orig.Rows.Count = 0 OrElse Not GlobalFunctions.NzString(tbl_CombinedRegister_Orig.Rows(0)("RegisteredNo"), "") = tb_RegisteredNo.Text Then
                    ' bHasBeenArchived is not reset after the name check and is passed again here.
                    ' Its value after this call decides between the OK/Cancel prompt and the hard
                    ' stop.
                    If Not oClientStoreBLL.IsRegNoUnique(tb_RegisteredNo.Text, General_SelectedClient.RefNo, bHasBeenArchived) Then
                        If bHasBeenArchived Then
                            If (MsgBox("A registration number of " & tb_RegisteredNo.Text & " already exists but is archived." & vbNewLine & vbNewLine & "Do you want to continue with the save?", MsgBoxStyle.OkCancel + MsgBoxStyle.Question, "Duplicate number") = MsgBoxResult.Cancel) Then
                                Return False
                            End If
                        Else
                            MsgBox("A registration number of " & tb_RegisteredNo.Text & " already exists. Please enter a different registration number.", MsgBoxStyle.Information, "Duplicate number")
                            Return False
                        End If
                    End If
                End If
            Else
                If Not oClientStoreBLL.IsRegNoUnique(tb_RegisteredNo.Text, General_SelectedClient.RefNo, bHasBeenArchived) Then
                    If bHasBeenArchived Then
                        If (MsgBox("A registration number of " & tb_RegisteredNo.Text & " already exists but is archived." & vbNewLine & vbNewLine & "Do you want to continue with the save?", MsgBoxStyle.OkCancel + MsgBoxStyle.Question, "Duplicate number") = MsgBoxResult.Cancel) Then
                            Return False
                        End If
                    Else
                        MsgBox("A registration number of " & tb_RegisteredNo.Text & " already exists. Please enter a different registration number.", MsgBoxStyle.Information, "Duplicate number")
                        Return False
                    End If
                End If
            End If
        End If

        'clientref check 
        If (Not String.IsNullOrEmpty(tb_ClientRef.Text.Trim)) Then
            ' No client ID check happens while the text still equals the Tag's text. The
            ' comparison with the stored ClientRef ignores case, so changing only case (ab1 to
            ' AB1) is not looked up. A duplicate client ID has no archived branch and always
            ' blocks.
            If Not tb_ClientRef.Tag.ToString = tb_ClientRef.Text Then
                If Not tbl_CombinedRegister_Orig Is Nothing Then
                    If tbl_CombinedRegister_Orig.Rows.Count = 0 OrElse Not GlobalFunctions.NzString(tbl_CombinedRegister_Orig.Rows(0)("ClientRef"), "").ToUpper = tb_ClientRef.Text.ToUpper Then
                        If Not clsOptionsManager.IsUniqueClientCode(tb_ClientRef.Text) Then
                            MsgBox("A Client ID of " & tb_ClientRef.Text & " already exists. Please enter a different Client ID.", MsgBoxStyle.Information, "Duplicate Client ID")
                            Return False
                        End If
                    End If
                Else
                    If Not clsOptionsManager.IsUniqueClientCode(tb_ClientRef.Text) Then
                        MsgBox("A Client ID of " & tb_ClientRef.Text & " already exists. Please enter a different Client ID.", MsgBoxStyle.Information, "Duplicate Client ID")
                        Return False
                    End If
                End If
            End If
        End If

        Dim bpscregcshchanged As Boolean
        ' PMDebugPSC062017 chooses the second argument: False when set, otherwise the negation of
        ' PSCRegisterAtCH(). The resulting flag decides both the statement-date update below and
        ' whether the filing dialog can appear.
        If PMDebugPSC062017 = True Then
            bpscregcshchanged = General_ChangesFactory.CompanyPSCRegisterHasChanged(General_SelectedClient.RefNo, False, cbo_CompanyStatement.SelectedValue)
        Else
            bpscregcshchanged = General_ChangesFactory.CompanyPSCRegisterHasChanged(General_SelectedClient.RefNo, Not General_SelectedClient.PSCRegisterAtCH(), cbo_CompanyStatement.SelectedValue)
        End If

        If bpscregcshchanged = True Then
            ' This runs before the Try block, so an exception here goes to the caller rather than
            ' the Catch below. The statement date is set from cc_DateFrom only when the stored
            ' current statement differs from the combo. A history row is written only if the
            ' company has neither PSCs nor PSC statements.
            If clsConditionManager.CurrentCompanyStatement(General_SelectedClient.RefNo) <> cbo_CompanyStatement.SelectedValue Then
                clsConditionManager.SetCurrentPSCCompanyStatementDateTo(General_SelectedClient.RefNo, cc_DateFrom.Value.Date, clsUser.sUserCode)
                If HasPSCs() = False AndAlso HasPSCStatements() = False Then
                    WritePSCRegisterCompanyStatementHistory()
                End If
            End If
        End If

        Dim changefact As New General_ChangesFactory
        Dim myerrors As List(Of CompSec_Errors) = New List(Of CompSec_Errors)
        Dim styp As String = ""
        Dim snam As String = ""
        Dim sprv As String = ""
        Dim mydatasourceII As Object = New Object
        ' Stays False unless the filing dialog returns Yes. The AA01, NM01, NM04 and AD01 enqueues
        ' below all test it, so without a Yes fields are still saved but nothing is queued for
        ' filing.
        Dim bIsOKForProceedings As Boolean = False
        Dim bHasSessionChanges As Boolean
        ' Set only on the PSC-commit paths of the dialog. Later it makes the form generator
        ' auto-commit to the PSC register.
        Dim bIsUpdateConfirmationS_Signal As Boolean = False
        Dim bIsCSAnnualUpdate As Boolean = False
        Try
            'DETECT CHANGES AND SET VARIABLES UP    
            Dim bFieldsChanged As Boolean = False
            Dim bChangesToForms As Dictionary(Of String, Boolean) = New Dictionary(Of String, Boolean)
            Dim AccountingReferenceChangeOption As String = ""
            ' These two dates are passed to CoSecFilingDialog. They keep the default Date value
            ' unless a PSC commit question is chosen.
            Dim ACLargeCompanyStart As Date = Nothing
            Dim MyChangeOfNameDate As Date = Nothing
            ' A caller that passes an existing list skips the reload, so tbl_CombinedRegister is
            ' refreshed from the controls only on this path.
            If ColumnChanges Is Nothing Then
                LoadUserInput_Table(tbl_CombinedRegister)
                ColumnChanges = General.Helpers.Detect_ColumnChanges(tbl_CombinedRegister_Orig, tbl_CombinedRegister)
            End If

            ' Session changes count only when UiBtn_Activate is hidden and isCoSecAdded is True.
            bHasSessionChanges = Not UiBtn_Activate.Visible And isCoSecAdded
            If MyMode = Modes.EXISTING_CLIENT OrElse MyMode = Modes.COMPANIES_HOUSE_UPDATE Then
                If bHasSessionChanges Then
                    ' Fills Session_Changes, which must happen before its Count is read on the
                    ' next line.
                    AddToSessionChangesII()
                    ' The dialog needs at least one trigger: a session change, a ticked
                    ' name/office/accounting-date checkbox, or a PSC statement change.
                    If Session_Changes.Count > 0 Or cb_CompanyNameChange.Checked Or cb_RegOfficeAddressChange.Checked Or cb_AccountsReferenceDateChange.Checked Or bpscregcshchanged = True Then
                        Dim questionmsg As String
                        If PMDebugPSC062017 = False Then
                            ' With the flag clear and the PSC register not held at Companies
                            ' House, a PSC-only change asks to commit to the PSC Register. A PSC
                            ' change plus other changes asks to submit and commit. Anything else
                            ' asks to submit to Companies House. Both commit paths use today and
                            ' the company's maximum committed date as the dialog dates.
                            If General_SelectedClient.PSCRegisterAtCH() = False AndAlso bpscregcshchanged <> False AndAlso Session_Changes.Count = 0 AndAlso cb_CompanyNameChange.Checked = False AndAlso cb_RegOfficeAddressChange.Checked = False AndAlso cb_AccountsReferenceDateChange.Checked = False Then
                                questionmsg = "Do you want to commit the changes to the PSC Register?"
                                ACLargeCompanyStart = Date.Today
                                MyChangeOfNameDate = clsPSCChangeManager.CompanyMaximumCommitedDate(General_SelectedClient.RefNo)
                                bIsUpdateConfirmationS_Signal = True
                            ElseIf General_SelectedClient.PSCRegisterAtCH() = False AndAlso bpscregcshchanged <> False Then
                                questionmsg = "Do you want to submit and commit the changes?"
                                ACLargeCompanyStart = Date.Today
                                MyChangeOfNameDate = clsPSCChangeManager.CompanyMaximumCommitedDate(General_SelectedClient.RefNo)
                                bIsUpdateConfirmationS_Signal = True
                            Else
                                questionmsg = "Do you want to submit the changes to Companies House?"
                                bIsUpdateConfirmationS_Signal = False
                            End If
                        Else
                            questionmsg = "Do you want to submit the changes to Companies House?"
                            bIsUpdateConfirmationS_Signal = False
                        End If
                        ' Yes sets bIsOKForProceedings. Ignore and any other unlisted result leave
                        ' it False. No also leaves it False and unticks reminder checkboxes.
                        Select Case ModGlobal.CoSecFilingDialog(questionmsg, MessageBoxIcon.Question, False, ACLargeCompanyStart, MyChangeOfNameDate, False)
                            Case MsgBoxResult.Ignore
                                bIsOKForProceedings = False
                            Case MsgBoxResult.Yes
                                bIsOKForProceedings = True
                            Case MsgBoxResult.No
                                ' Only the checkboxes whose keys are in Session_Changes are
                                ' unticked. For example, a session holding just
                                ' regadd_cosec_change unticks only cb_RegOfficeAddressChange.
                                If Session_Changes.Count > 0 Then
                                    If Session_Changes.Contains("accounts_refdate_datachanged") Then
                                        cb_AccountsReferenceDateChange.Checked = False
                                    End If
                                    If Session_Changes.Contains("regadd_cosec_change") Then
                                        cb_RegOfficeAddressChange.Checked = False
                                    End If
                                    If Session_Changes.Contains("coname_cosec_change") Then
                                        cb_CompanyNameChange.Checked = False
                                    End If
                                    If Session_Changes.Contains("pscevent_datachanged") Then
                                        cb_PSCEventChange.Checked = False
                                    End If
                                Else
                                    Dim bSeeIfUserWantsToClearReminders As Boolean
                                    ' With no session changes the dialog came from ticked
                                    ' checkboxes or a PSC change alone. Any answer other than No
                                    ' to this follow-up unticks all four reminder checkboxes.
                                    bSeeIfUserWantsToClearReminders = (MsgBox("All changes are reminders from previous edits!" & vbNewLine & "Would you like to Clear All Previous Reminders", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Filing") <> MsgBoxResult.No)
                                    If bSeeIfUserWantsToClearReminders Then
                                        cb_AccountsReferenceDateChange.Checked = False
                                        cb_RegOfficeAddressChange.Checked = False
                                        cb_CompanyNameChange.Checked = False
                                        cb_PSCEventChange.Checked = False
                                    End If
                                End If
                        End Select
                    End If
                End If
            End If
            ' Fills bChangesToForms and AccountingReferenceChangeOption from ColumnChanges and the
            ' Yes/No outcome. Dictionary.Item throws KeyNotFoundException for any key read below
            ' that was not added, and that lands in the Catch.
            bFieldsChanged = WhatsChanged(bChangesToForms, ColumnChanges, AccountingReferenceChangeOption, bIsOKForProceedings, isavecm)
            If MyMode = Modes.EXISTING_CLIENT OrElse MyMode = Modes.COMPANIES_HOUSE_UPDATE Then
                'GLOBAL CALLS 
                frm_CH_FormGenerator.bForm_ScreenSize = frm_Master_Parent.ScreenSize.TINY

                ' Nothing in this block runs unless WhatsChanged reports a change, including the
                ' final UpdateClient call.
                If bFieldsChanged Then
                    'CHANGE OF ACC REF DATE 
                    If bChangesToForms.Item("AA01") = True And Not MyMode = Modes.COMPANIES_HOUSE_UPDATE Then
                        Dim bUpdateContinue As Boolean = False
                        Dim bUpdateClient As Boolean = True

                        Dim bAreAllFieldsUpdatable As Boolean = False

                        Dim MyACChangeTable As New ds_Crystal.AA01_AC_RefDateDataTable
                        ' The options dialog runs only for a ticked checkbox plus a Yes. It
                        ' supplies whether to continue, whether to update the client, and the
                        ' report table. Otherwise the save continues with client update on and an
                        ' empty AA01 table.
                        If cb_AccountsReferenceDateChange.Checked = True AndAlso bIsOKForProceedings = True Then
                            Dim frm As frm_ACRefDateChangeOptions
                            frm = frm_ACRefDateChangeOptions
                            frm.MyMode = frm_ACRefDateChangeOptions.Modes.CHANGES
                            frm.OldDate = tbl_CombinedRegister_Orig(0).Next_ACS_MadeUpTo
                            frm.NewDate = tb_NextAccountsMadeUpTo.Text
                            frm.ShowDialog()
                            bUpdateContinue = frm.DoContinue
                            MyACChangeTable = frm.tbl_Crystal
                            If frm.cb_Update.Checked = True Then
                                bUpdateClient = True
                            Else
                                bUpdateClient = False
                            End If
                            frm.Dispose()
                        Else
                            bUpdateContinue = True
                        End If
                        If bUpdateContinue = True Then
                            If bUpdateClient = True Then

                                Try
                                    ' The return value works as an error flag. False lets the AA01
                                    ' be queued, and True shows the try-later message. If the
                                    ' dialog turned client update off, the flag stays False and
                                    ' the form is still queued.
                                    bAreAllFieldsUpdatable = Update_ClientCompanyFields(myerrors)
                                Catch ex As Exception
                                    Throw ex
                                End Try
                            End If
                            ' Is_LLP picks the LLP form code, description and report file. The
                            ' same choice is made for NM01 and AD01.
                            If Is_LLP = True Then
                                styp = "LLAA01"
                                snam = "Change of accounting reference date [LLP]"
                                sprv = "LLAA01.rpt"
                            Else
                                styp = "AA01"
                                snam = "Change of accounting reference date"
                                sprv = "AA01.rpt"
                            End If
                            mydatasourceII = MyACChangeTable
                            If bIsOKForProceedings = True Then
                                If bAreAllFieldsUpdatable = False Then
                                    Dim myFormPassThru As New ChangeAccountingReferenceDate
                                    Dim myFormCHFilerFieldsDictionary As New Dictionary(Of String, Object)
                                    ' Fills the filer field dictionary and the transport object
                                    ' from the AA01 table. The FormAction bundles them with the
                                    ' report name, table and proof flag for the form generator.
                                    changefact.Get_NewAC_RefDate(MyACChangeTable, myFormCHFilerFieldsDictionary, myFormPassThru)
                                    MyFormActions.Add(New FormAction With {.FormName = styp, .FormDescription = snam, .Form_CH_FilerFields = myFormCHFilerFieldsDictionary, .FormCrystalReportName = sprv, .FormCrystalTable = mydatasourceII, .Form_CH_FilerTransport = myFormPassThru, .Form_IsPROOF = cb_Proof.Checked})
                                Else
                                    MsgBox("Can't change accounting reference date - Please try later.")
                                End If
                            End If
                        End If
                    ElseIf MyMode = Modes.COMPANIES_HOUSE_UPDATE Then
                        'normal update -- but with companies house update 
                        Try
                            ' In COMPANIES_HOUSE_UPDATE mode the company fields are written
                            ' without queuing an AA01, and the return value is ignored.
                            Update_ClientCompanyFields(myerrors)
                        Catch ex As Exception
                            Throw ex
                        End Try
                    End If

                    'CHANGE OF NAME RESOLUTION 
                    If bChangesToForms.Item("NM01") = True Or bChangesToForms.Item("NM01_SAME_DAY_SERVICE") = True Then
                        Dim bAreAllFieldsUpdatable As Boolean
                        Dim smycharge_code As String = ""
                        If bChangesToForms.Item("NM01_SAME_DAY_SERVICE") = True Then
                            smycharge_code = "S"
                        Else
                            smycharge_code = "£"
                        End If

                        ' Both updates run whatever the first returns. The flag ends True if
                        ' either returns True, which shows the try-later message instead of
                        ' queuing. Sync_General_SelectedClient runs only when both return False.
                        bAreAllFieldsUpdatable = False
                        If Update_ClientStore(myerrors) = True Then
                            bAreAllFieldsUpdatable = True
                        End If
                        If Update_ClientCompanyFields(myerrors) = True Then
                            bAreAllFieldsUpdatable = True
                        End If
                        If bAreAllFieldsUpdatable = False Then
                            Sync_General_SelectedClient()
                            If bIsOKForProceedings = True Then
                                Dim myFormPassThru As New ChangeOfNameType
                                Dim myFormCHFilerFieldsDictionary As New Dictionary(Of String, Object)
                                Dim ReportDataTable As New ClientManager_DAL.ds_ClientManager.CombinedRegisterDataTable
                                Dim eChangeOfNameReviewMode As String = "EDIT-MODE"
                                Dim sChangeOfNameNew As String = ""
                                Dim sChangeOfNameOld As String = ""
                                ' REPORT-MODE, with the new name and stored previous name, is used
                                ' when there are no column changes or the name-change box is
                                ' ticked. Otherwise EDIT-MODE is passed with empty names alongside
                                ' ColumnChanges.
                                If ColumnChanges.Count = 0 Or cb_CompanyNameChange.Checked Then
                                    eChangeOfNameReviewMode = "REPORT-MODE"
                                    sChangeOfNameNew = tb_CompanyName.Text
                                    If tbl_CombinedRegister(0).IsPreviousCompanyNameNull Then
                                        sChangeOfNameOld = ""
                                    Else
                                        sChangeOfNameOld = tbl_CombinedRegister(0).PreviousCompanyName
                                    End If
                                End If
                                ReportDataTable = changefact.Process_NM01_NM04_Changes(myFormPassThru, myFormCHFilerFieldsDictionary, ColumnChanges, eChangeOfNameReviewMode, "NM01", bChangesToForms.Item("NM01_SAME_DAY_SERVICE"), sChangeOfNameNew, sChangeOfNameOld, AccountingReferenceChangeOption)
                                ' Reads the first returned row, so Process_NM01_NM04_Changes must
                                ' return at least one row or the Catch below is reached.
                                MyPreviousName = ReportDataTable(0).CompanyName
                                If Is_LLP = True Then
                                    styp = "LLNM01"
                                    snam = "Notice of change of name by resolution [LLP]"
                                    sprv = "LLNM01.rpt"
                                    mydatasourceII = ReportDataTable
                                Else
                                    styp = "NM01"
                                    snam = "Notice of change of name by resolution"
                                    sprv = "NM01.rpt"
                                    mydatasourceII = ReportDataTable
                                End If
                                MyFormActions.Add(New FormAction With {.FormName = styp, .FormDescription = snam, .Form_CH_FilerFields = myFormCHFilerFieldsDictionary, .FormCrystalReportName = sprv, .FormCrystalTable = mydatasourceII, .Form_CH_FilerTransport = myFormPassThru, .Form_CH_Sent = False, .Form_CH_Charge_Code = smycharge_code, .Form_IsPROOF = cb_Proof.Checked})
                            End If
                        Else
                            MsgBox("Can't change Company Name by resolution - Please try later.")
                        End If
                    End If

                    'CHANGE OF NAME ARTICLES 
                    If bChangesToForms.Item("NM04") = True Or bChangesToForms.Item("NM04_SAME_DAY_SERVICE") = True Then
                        ' Follows NM01, with three differences: REPORT-MODE needs both no column
                        ' changes and a ticked name-change box, the accounting reference option is
                        ' passed empty, and there is no LLP variant.
                        Dim bAreAllFieldsUpdatable As Boolean
                        Dim smycharge_code As String = ""
                        If bChangesToForms.Item("NM04_SAME_DAY_SERVICE") = True Then
                            smycharge_code = "S"
                        Else
                            smycharge_code = "£"
                        End If
                        bAreAllFieldsUpdatable = False
                        If Update_ClientStore(myerrors) = True Then
                            bAreAllFieldsUpdatable = True
                        End If
                        If Update_ClientCompanyFields(myerrors) = True Then
                            bAreAllFieldsUpdatable = True
                        End If

                        If bAreAllFieldsUpdatable = False Then
                            Sync_General_SelectedClient()
                            If bIsOKForProceedings = True Then
                                Dim myFormPassThru As New ChangeOfNameType
                                Dim myFormCHFilerFieldsDictionary As New Dictionary(Of String, Object)
                                Dim ReportDataTable As New ClientManager_DAL.ds_ClientManager.CombinedRegisterDataTable
                                Dim eChangeOfNameReviewMode As String = "EDIT-MODE"
                                Dim sChangeOfNameNew As String = ""
                                Dim sChangeOfNameOld As String = ""
                                If ColumnChanges.Count = 0 And cb_CompanyNameChange.Checked Then
                                    eChangeOfNameReviewMode = "REPORT-MODE"
                                    sChangeOfNameNew = tb_CompanyName.Text
                                    If tbl_CombinedRegister(0).IsPreviousCompanyNameNull Then
                                        sChangeOfNameOld = ""
                                    Else
                                        sChangeOfNameOld = tbl_CombinedRegister(0).PreviousCompanyName
                                    End If
                                End If
                                ReportDataTable = changefact.Process_NM01_NM04_Changes(myFormPassThru, myFormCHFilerFieldsDictionary, ColumnChanges, eChangeOfNameReviewMode, "NM04", bChangesToForms.Item("NM04_SAME_DAY_SERVICE"), sChangeOfNameNew, sChangeOfNameOld, "")
                                MyPreviousName = ReportDataTable(0).CompanyName
                                MyFormActions.Add(New FormAction With {.FormName = "NM04", .FormDescription = "Notice of change of name by means provided for in the articles", .Form_CH_FilerFields = myFormCHFilerFieldsDictionary, .FormCrystalReportName = "NM04.rpt", .FormCrystalTable = ReportDataTable, .Form_CH_FilerTransport = myFormPassThru, .Form_CH_Sent = False, .Form_CH_Charge_Code = smycharge_code, .Form_IsPROOF = cb_Proof.Checked})
                            End If
                        Else
                            MsgBox("Can't change Company Name by articles - Please try later.")
                        End If
                    End If

                    'CHANGE OF REG OFFICE 
                    If bChangesToForms.Item("AD01") = True Then
                        ' Both results are treated as error flags. The AD01 is queued only when
                        ' both are False and the user chose Yes. The contact and company updates
                        ' happen even without a Yes.
                        Dim bHasContactErrors As Boolean = False
                        Dim bHasClientErrors As Boolean = False
                        Try
                            bHasContactErrors = Update_Contact(myerrors)
                            bHasClientErrors = Update_ClientCompanyFields(myerrors)
                        Catch ex As Exception
                            Throw ex
                        End Try
                        If bIsOKForProceedings = True Then
                            If bHasContactErrors = False And bHasClientErrors = False Then
                                Dim myFormPassThru As New ChangeRegisteredOfficeAddressType
                                Dim myFormCHFilerFieldsDictionary As New Dictionary(Of String, Object)
                                Dim MyChangeAddressData As New ClientManager_DAL.ds_ClientManager.UKAddressDataTable
                                Dim MyChangeAddress As New UKAddressType

                                ' Builds the address table from tbl_CombinedRegister and fills
                                ' MyChangeAddress, which becomes the transport's Address. The LLP
                                ' report takes the rows merged into a ds_Crystal UKAddressLLP
                                ' table. The other report takes the address table itself.
                                MyChangeAddressData = changefact.Get_NewRegAddress(tbl_CombinedRegister, myFormCHFilerFieldsDictionary, MyChangeAddress)
                                myFormPassThru.Address = MyChangeAddress
                                Dim myDs As ds_Crystal
                                If Is_LLP = True Then
                                    styp = "LLAD01"
                                    snam = "Change of registered office address [LLP]"
                                    sprv = "LLAD01.rpt"
                                    myDs = New ds_Crystal
                                    myDs.UKAddressLLP.Merge(MyChangeAddressData)
                                    mydatasourceII = myDs
                                Else
                                    styp = "AD01"
                                    snam = "Change of registered office address"
                                    sprv = "AD01.rpt"
                                    mydatasourceII = MyChangeAddressData
                                End If
                                MyFormActions.Add(New FormAction With {.FormName = styp, .FormDescription = snam, .Form_CH_FilerFields = myFormCHFilerFieldsDictionary, .FormCrystalReportName = sprv, .FormCrystalTable = mydatasourceII, .Form_CH_FilerTransport = myFormPassThru, .Form_IsPROOF = cb_Proof.Checked})
                            Else
                                MsgBox("Can't change registered office address - Please try later.")
                            End If
                        End If
                    End If

                    'SAVE RegData 
                    If bChangesToForms.Item("REGDATA") = True Then
                        ' REGDATA changes only update the client store, and no filing is queued.
                        Update_ClientStore(myerrors)
                    End If

                    ' Compares MyMode with the enum's zero value. With queued actions, the flag
                    ' becomes True if a name, office or accounting-date form is queued while its
                    ' checkbox is still ticked, or if any PSC08 or PSC09 action is in the queue.
                    ' With an empty queue the mode becomes EXISTING_CLIENT.
                    If MyMode = 0 Then 'LIMITATION SOLUTION FOR MULTIPLE ASSIGNMENT 2014 CH FORMS 
                        If MyFormActions.Count > 0 Then
                            For i = 0 To MyFormActions.Count - 1
                                If (MyFormActions(i).FormName = "NM01" Or MyFormActions(i).FormName = "NM04" Or MyFormActions(i).FormName = "LLNM01") AndAlso cb_CompanyNameChange.Checked = True Then
                                    bIsCSAnnualUpdate = True
                                End If
                                If (MyFormActions(i).FormName = "AD01" Or MyFormActions(i).FormName = "LLAD01") AndAlso cb_RegOfficeAddressChange.Checked = True Then
                                    bIsCSAnnualUpdate = True
                                End If
                                If (MyFormActions(i).FormName = "AA01" Or MyFormActions(i).FormName = "LLAA01") AndAlso cb_AccountsReferenceDateChange.Checked = True Then
                                    bIsCSAnnualUpdate = True
                                End If
                                If MyFormActions(i).FormName = "PSC08" Or MyFormActions(i).FormName = "PSC09" Then
                                    bIsCSAnnualUpdate = True
                                End If
                            Next
                            If bIsCSAnnualUpdate Then
                            End If
                        Else
                            MyMode = Modes.EXISTING_CLIENT
                        End If
                    End If

                    'SAVE UNFILED 
                    If bChangesToForms.Item("UnfiledClient") = True Then
                        Update_ClientStore(myerrors)
                    End If

                    'SAVE UNFILED CONTACT 
                    If bChangesToForms.Item("UnfiledContact") = True Then
                        Update_Contact(myerrors)
                    End If

                    'SAVE NONFILEABLES 
                    UpdateNonFileableChanges(bChangesToForms, myerrors)

                    'UPDATE CLIENT 
                    Dim oClientStoreBLL As ClientManager_BLL.ClientStoreBLL = New ClientManager_BLL.ClientStoreBLL
                    ' Writes the first tbl_ClientStore row back with the client's GUID values and
                    ' m_APChange. This comes after every filing and unfiled update above.
                    clsClientM.UpdateClient(tbl_ClientStore(0), oClientStoreBLL.getClientGUIDValues(General_SelectedClient.RefNo, False), m_APChange, "")
                End If
            End If

            'FORM IS NEW -- INSERT CLIENT 
            If MyMode = Modes.NEW_MANUAL_CLIENT Or MyMode = Modes.NEW_DOWNLOAD_CLIENT Then
                ' Inserts the new client. Clearing MyFormActions means no filing forms from this
                ' save reach the generator. Refresh_OriginalTable runs after the insert.
                CreateNewClientData(bChangesToForms, myerrors)
                MyFormActions.Clear()
                Refresh_OriginalTable()
            End If

            'RE-ORDER 
            Dim SubmitUpdateConfirmationSignalII As Boolean = False
            ' The queue-based flag is kept because bIsCSAnnualUpdate is overwritten next by the
            ' officer/PSC detection. The generator opens if either is True, so a queued AD01 with
            ' its box ticked opens it even with no officer changes.
            SubmitUpdateConfirmationSignalII = bIsCSAnnualUpdate
            bIsCSAnnualUpdate = RegisterDetectAnyChangesToOfficersPSCs(CInt(General_SelectedClient.RefNo), bChangesToForms)
            If bIsCSAnnualUpdate = True Or SubmitUpdateConfirmationSignalII = True Then
                ' When m_ConfirmationStatementSignal is True the generator is skipped entirely,
                ' along with UpdateFiledStatus.
                If m_ConfirmationStatementSignal = False Then
                    frm_CH_FormGenerator.QSHistoryRefNumber = SelectedQSHistoryRefNumber
                    frm_CH_FormGenerator.FormActions = MyFormActions
                    If bIsUpdateConfirmationS_Signal = True Then
                        ' Only the PSC-commit dialog paths get here, and ACLargeCompanyStart then
                        ' holds the today's date set for them.
                        frm_CH_FormGenerator.AutoCommitToPSCRegister(ACLargeCompanyStart)
                    End If
                    ' The dialog shows only with queued actions, but UpdateFiledStatus and Dispose
                    ' run either way.
                    If frm_CH_FormGenerator.FormActions.Count > 0 Then
                        frm_CH_FormGenerator.ShowDialog()
                    End If
                    UpdateFiledStatus(bChangesToForms)
                    frm_CH_FormGenerator.Dispose()
                End If
            End If
        Catch ex As Exception
            ' Errors are reported here and the function returns False, so the caller does not
            ' treat the save as complete.
            MsgBox("Error: " & ex.Message & vbNewLine & vbNewLine & ex.ToString)
            ' DisplayErrors joins whatever the Update_ helpers added to myerrors, one per line.
            MsgBox("SYSTEM ERROR:  Update Combined Register: " & vbNewLine & vbNewLine & General.Helpers.DisplayErrors(myerrors, vbNewLine))
            Return False
        End Try

        ' This runs only when no error was caught above.
        SaveFiledDataChanges()

        ' The e-log button is shown when history logs exist. A lookup failure hides it rather than
        ' failing the save. A count of zero leaves its visibility unchanged.
        Try
            Dim myNumberOfLogs As Integer
            Dim mylogbll As New ClientManager_BLL.elog_HeaderBLL
            myNumberOfLogs = mylogbll.bo_GetNoOf_HistoryLogsBy_RefNo(CInt(General_SelectedClient.RefNo))
            If myNumberOfLogs > 0 Then
                bt_eLogs.Visible = True
            End If
        Catch ex As Exception
            bt_eLogs.Visible = False
        End Try

        ' This runs on every save that got past validation and finished the filing steps without an error.
        ClientManager_BLL.clsPSCChangeManager.UpdatePSCChangeLogForCorporateOfficer(CInt(General_SelectedClient.RefNo))

        ' Reached only after validation, the duplicate checks and the filing steps finished
        ' without a caught exception.
        Return True
    End Function
    Public Sub UpdatePSCChangeLogForCorporateOfficers()
    End Sub
#End Region
End Class
