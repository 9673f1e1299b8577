' Handles the save and filing side of the combined register form: confirming Companies House
' change flags, recording annual returns with their new dates, and deciding whether edits must be
' saved before the user moves on. CheckSave compares the user's input with the original register
' table, adds change-flag and PSC checks, then prompts or saves silently according to its mode and
' calls SaveData. The two annual-return routines show the setup dialog, build the return, write
' the rolled-forward dates to the client store row and add a Cosec service before closing the
' form. The change checkboxes, the address comparison and the session-change list share the
' ChangeAction error icons and SetChangedIcon, so ticking a box from code also runs its
' CheckedChanged handler. Minutes documents are opened on BackgroundWorker1 so the form stays
' responsive.
Imports ClientManager_BLL.DateDiff
Imports System.Data.SqlClient
Imports ClientManager_BLL
Imports ClientManager_DAL
Imports ClientManager_DAL.ds_ClientManagerTableAdapters
Imports Janus.Windows.GridEX

Imports CompanySecretary_APP.JobStages
Imports System.IO
Imports System.ComponentModel
Imports CompanySecretary_APP.NominalLedgerExport
Imports CH_API.Enums
Imports PracticeManager.BankHolidayService

Imports System.Linq
Imports CompanySecretary_APP.General
Imports CH_API

Partial Public Class frm_CombRegister
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Persists the "change made" and "filed" flags and filed dates shown on screen. The client
    ''' store and contact rows get the change checkboxes; the company fields row gets each filed
    ''' flag plus a date read from its label or text box, where text that IsDate rejects, blank
    ''' included, stores null rather than a default date. After the update MyFormActions is cleared
    ''' and the original table reloaded, so a later CheckSave compares against what was just saved.
    ''' Only SqlException is caught and shown; other errors reach the caller.
    ''' </summary>
    Private Sub SaveFiledDataChanges()
        Try
            tbl_ClientStore(0).coname_cosec_change = cb_CompanyNameChange.Checked
            oClientStoreBLL.Update(tbl_ClientStore(0))
            ' The contact row is optional; with no contact the registered office change flag is
            ' simply not stored.
            If tbl_Contact.Count > 0 Then
                tbl_Contact(0).regadd_cosec_change = cb_RegOfficeAddressChange.Checked
                oContactBLL.Update(tbl_Contact(0))
            End If

            ' Update_ClientCompanyFields is relied on to create the missing row so that index 0
            ' exists below; its error list is discarded here.
            If tbl_ClientCompanyFields.Count = 0 Then
                Dim CSError As New List(Of General.CompSec_Errors)
                Update_ClientCompanyFields(CSError)
            End If
            tbl_ClientCompanyFields(0).coname_filed = cb_CompanyNameChangeFiled.Checked
            If IsDate(lblCompanyNameDateFiled.Text) Then
                tbl_ClientCompanyFields(0).coname_datefiled = Convert.ToDateTime(lblCompanyNameDateFiled.Text)
            Else
                tbl_ClientCompanyFields(0).Setconame_datefiledNull()
            End If
            tbl_ClientCompanyFields(0).regoffice_address_filed = cb_RegOfficeAddressChangeFiled.Checked
            If IsDate(lblRegOfficeAddressChangeDateFiled.Text) Then
                tbl_ClientCompanyFields(0).regoffice_address_datefiled = Convert.ToDateTime(lblRegOfficeAddressChangeDateFiled.Text)
            Else
                tbl_ClientCompanyFields(0).Setregoffice_address_datefiledNull()
            End If
            tbl_ClientCompanyFields(0).annual_return_datachanged = cb_AnnualReturnDateChange.Checked
            tbl_ClientCompanyFields(0).annual_return_filed = cb_AnnualReturnDateChangeFiled.Checked
            If IsDate(tb_AnnualReturnDateChangeDateFiled.Text) Then
                tbl_ClientCompanyFields(0).annual_return_datefiled = Convert.ToDateTime(tb_AnnualReturnDateChangeDateFiled.Text)
            Else
                tbl_ClientCompanyFields(0).Setannual_return_datefiledNull()
            End If
            tbl_ClientCompanyFields(0).accounts_refdate_datachanged = cb_AccountsReferenceDateChange.Checked
            tbl_ClientCompanyFields(0).accounts_refdate_filed = cb_AccountsOfficeReferenceDateChangeFiled.Checked
            If IsDate(lblAccountsOfficeChangeDateFiled.Text) Then
                tbl_ClientCompanyFields(0).accounts_refdate_datefiled = Convert.ToDateTime(lblAccountsOfficeChangeDateFiled.Text)
            Else
                tbl_ClientCompanyFields(0).Setaccounts_refdate_datefiledNull()
            End If
            tbl_ClientCompanyFields(0).PSCEvent_datachanged = cb_PSCEventChange.Checked
            tbl_ClientCompanyFields(0).PSCEvent_filed = cb_PSCEventFiled.Checked
            ' The PSC event filed date is read from lbl_PSCEvent_DateChanged.
            If IsDate(lbl_PSCEvent_DateChanged.Text) Then
                tbl_ClientCompanyFields(0).PSCEvent_datefiled = Convert.ToDateTime(lbl_PSCEvent_DateChanged.Text)
            Else
                tbl_ClientCompanyFields(0).SetPSCEvent_datefiledNull()
            End If
            oClientCompanyFieldsBLL.Update(tbl_ClientCompanyFields(0))
            MyFormActions.Clear()
            Refresh_OriginalTable()
            DisplayCompanyFiledChanges()
        Catch exSQL As SqlException
            MessageBox.Show(exSQL.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Files an annual return for an LLP. The setup dialog is shown modally and every value needed
    ''' is copied out before it is disposed, since its controls cannot be read afterwards. On
    ''' success the made-up date rolls forward one year and the due date is 28 days after that: a
    ''' return made up to the last day of March gives a next made-up date at the end of March the
    ''' following year and a due date of 28 April. A leap-day made-up date becomes 28 February, due
    ''' 28 March.
    ''' </summary>
    Private Sub LLPAnnualReturn_Selected()
        Dim sPeriod As String = ""
        Dim ARForm As frm_ARSetUp

        Dim bPresenterPays As Boolean = False
        Dim bPreviewOnly As Boolean = False

        Dim oAR As General_AnnualReturn

        Dim bCancelMe As Boolean = False

        ' frm_ARSetUp is the form's default instance; after Dispose below, the next reference to
        ' it yields a new instance, so each call starts with a fresh dialog.
        ARForm = frm_ARSetUp
        ARForm.Is_LLP = True
        ARForm.pCompanyType = "LLP"

        ' The dialog's return date is pre-filled with the next made-up date currently on screen.
        If tb_Last_AR_MadeUpTo IsNot Nothing Then
            ARForm.tb_DateOfReturn.Text = tb_Next_AR_MadeUpTo.Text
        Else
            ARForm.tb_DateOfReturn.Text = ""
        End If

        ARForm.ShowDialog()
        bCancelMe = ARForm.pCancelMe
        bPreviewOnly = ARForm.pPreviewOnly
        bPresenterPays = ARForm.cb_PresenterDetails.Checked
        sPeriod = ARForm.tb_DateOfReturn.Text
        ARForm.Dispose()
        ARForm = Nothing

        ' Cancelling leaves the client data untouched and the form open.
        If bCancelMe Then Exit Sub

        ' create AR
        Cursor.Current = Cursors.WaitCursor
        ' Dates change only when AR01 is True; otherwise the user is told the return was not filed
        ' and the form stays open.
        oAR = New General_AnnualReturn(True, sPeriod, bPreviewOnly, bPresenterPays)
        Try
            If oAR.AR01 Then

                Dim oclientstore_bll As New ClientStoreBLL
                Try
                    Dim uds_clientmanager As ds_ClientManager.ClientStoreDataTable
                    uds_clientmanager = oclientstore_bll.GetBy_RefNO(General_SelectedClient.RefNo)
                    ' Exactly one client store row is expected for the selected reference; none or
                    ' several raises an error that is passed up unchanged.
                    If uds_clientmanager.Count <> 1 Then Throw New Exception("Cant read Client Store for key:" & General_SelectedClient.RefNo)
                    Dim urow_clientmanager As ds_ClientManager.CLIENTSTORERow = uds_clientmanager.Item(0)
                    With urow_clientmanager

                        ' CDate throws for text that is not a date, such as a blank return date,
                        ' and that exception also propagates to the caller.
                        Dim sPeriodDate1 As Date = CDate(sPeriod)
                        Dim sPeriodDate2 As Date = sPeriodDate1.AddYears(1)
                        Dim sPeriodDate3 As Date = sPeriodDate2.AddDays(28)
                        ' The new dates are set on the in-memory row before asking, so the message
                        ' can show them; answering No leaves them unsaved.
                        .Last_AR_MadeUpTo = sPeriodDate1
                        .Next_AR_MadeUpTo = sPeriodDate2
                        .Next_AR_Due = sPeriodDate3
                        Dim sLine1 As String = "Successfully Filed the Annual Return for " + .NAME
                        Dim sLine2 As String = "New Annual Return date values would be as follows ..."
                        Dim sLine3 As String = "Last Annual Return made up to date : " + .Last_AR_MadeUpTo.ToShortDateString
                        Dim sLine4 As String = "Next Annual Return made up to date : " + .Next_AR_MadeUpTo.ToShortDateString
                        Dim sLine5 As String = "Next Annual Return due date : " + .Next_AR_Due.ToShortDateString


                        If MessageBox.Show(sLine1 + vbNewLine + vbNewLine + sLine2 + vbNewLine + vbNewLine + sLine3 + vbNewLine + sLine4 + vbNewLine + sLine5 + vbNewLine + vbNewLine + "Do you want to save these Annual Return Dates?", "Save Dates", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                            ' Update returns the number of rows written, so anything other than 1
                            ' is treated as failure before the Cosec service is added.
                            If oclientstore_bll.Update(uds_clientmanager.Item(0)) <> 1 Then Throw New Exception("Cant update Client Store for key:" & General_SelectedClient.RefNo & " With new Annual Return Dates ")

                            Dim oJS As JobStages.JobStage = New JobStages.JobStage

                            oJS.OpenDBs()
                            ' The Cosec service is keyed by the client's RepID and the new next
                            ' made-up date as a short date string, bracketed by OpenDBs and
                            ' CloseDBs.
                            oJS.AddService("Cosec", General_SelectedClient.RepID, urow_clientmanager.Next_AR_MadeUpTo.ToShortDateString)
                            oJS.CloseDBs()
                            MsgBox("Annual return dates for: " + urow_clientmanager.NAME + " have been updated", MsgBoxStyle.Information, "Updated Dates")

                        End If


                    End With


                    ' The form closes once a return is filed, whether or not the dates were saved.
                    Me.Close()
                    Exit Sub
                Catch exErr2 As Exception
                    Throw exErr2
                End Try


            Else
                MsgBox("This Annual Return has not been filed", MsgBoxStyle.Exclamation, "Not filed")
            End If
        Catch exErr As Exception
            Throw exErr
        End Try
    End Sub

    ''' <summary>
    ''' Files an annual return for a company, carrying the setup dialog's options (changes only,
    ''' full members list, fully paid, presenter pays, preview, no changes) into
    ''' General_AnnualReturn. Unlike the LLP path, the dialog is pre-filled with the incorporation
    ''' and last members list dates, and guarantee companies skip the last-return date and members
    ''' list handling. Date roll-forward, confirmation, saving and closing follow the same pattern.
    ''' </summary>
    Private Sub AnnualReturn_Selected()
        Dim bChangesOnly As Boolean = False
        Dim bFullMembersList As Boolean = False
        Dim bFullyPaid As Boolean = False
        Dim bPresenterPays As Boolean = False
        Dim sDueDate As String = ""
        Dim sLastMadeUpDate As String = ""
        Dim ARSetupForm As frm_ARSetUp

        Dim bCancelMe As Boolean = False
        Dim bPreviewOnly As Boolean = False

        Dim bNoChanges As Boolean = False
        Dim oAR As General_AnnualReturn

        ARSetupForm = frm_ARSetUp

        ' Validation on the dialog is switched off while this form's ErrorProvider1 is cleared,
        ' then set back to EnableAllowFocusChange so invalid dialog fields do not trap focus.
        frm_ARSetUp.AutoValidate = Windows.Forms.AutoValidate.Disable
        ErrorProvider1.Clear()
        frm_ARSetUp.AutoValidate = Windows.Forms.AutoValidate.EnableAllowFocusChange
        ARSetupForm.Is_LLP = Me.Is_LLP
        ARSetupForm.pCompanyType = MCompanyType.Value
        ARSetupForm.tb_IncorporationDisp.Text = tb_DateOfIncorporation.Text
        ARSetupForm.tb_FullMembersDisp.Text = tb_LastMembersList.Text
        If tb_Last_AR_MadeUpTo IsNot Nothing Then
            ARSetupForm.tb_LastReturnDate.Text = tb_Last_AR_MadeUpTo.Text
        Else
            ARSetupForm.tb_LastReturnDate.Text = Nothing
        End If

        If tb_Last_AR_MadeUpTo IsNot Nothing Then
            ARSetupForm.tb_DateOfReturn.Text = tb_Next_AR_MadeUpTo.Text
        Else
            ARSetupForm.tb_DateOfReturn.Text = ""
        End If


        ARSetupForm.ShowDialog()
        bCancelMe = ARSetupForm.pCancelMe
        bChangesOnly = ARSetupForm.cb_ChangesOnly.Checked
        bFullMembersList = ARSetupForm.cb_FullMembersList.Checked
        bFullyPaid = ARSetupForm.cb_FullyPaid.Checked
        bPresenterPays = ARSetupForm.cb_PresenterDetails.Checked
        ' The dialog's return date becomes the new last made-up date; its last return date feeds
        ' the members list date when no full list is filed.
        sDueDate = ARSetupForm.tb_DateOfReturn.Text
        sLastMadeUpDate = ARSetupForm.tb_LastReturnDate.Text
        bPreviewOnly = ARSetupForm.pPreviewOnly
        bNoChanges = ARSetupForm.cb_NoChanges.Checked
        ARSetupForm.Dispose()
        ARSetupForm = Nothing

        If bCancelMe Then Exit Sub

        ' create AR
        Cursor.Current = Cursors.WaitCursor
        oAR = New General_AnnualReturn(bChangesOnly, bFullMembersList, bFullyPaid, bPresenterPays, sDueDate, sLastMadeUpDate, bPreviewOnly, bNoChanges, False)
        Try
            If oAR.AR01 Then

                Dim oclientstore_bll As New ClientStoreBLL
                Try
                    Dim uds_clientmanager As ds_ClientManager.ClientStoreDataTable
                    uds_clientmanager = oclientstore_bll.GetBy_RefNO(General_SelectedClient.RefNo)
                    If uds_clientmanager.Count <> 1 Then Throw New Exception("Cant read Client Store for key:" & General_SelectedClient.RefNo)
                    Dim urow_clientmanager As ds_ClientManager.CLIENTSTORERow = uds_clientmanager.Item(0)
                    With urow_clientmanager

                        Dim dDueDate As Date
                        Dim dLastMadeUpDate As Date
                        dDueDate = CDate(sDueDate)
                        ' For a guarantee company sLastMadeUpDate is never parsed, so a blank
                        ' value there cannot raise; for other types a non-date raises from CDate.
                        If Is_Guarantee = False Then
                            dLastMadeUpDate = CDate(sLastMadeUpDate)
                        End If
                        Dim sPeriodDate1 As Date = dDueDate
                        Dim sPeriodDate2 As Date = sPeriodDate1.AddYears(1)
                        Dim sPeriodDate3 As Date = sPeriodDate2.AddDays(28)
                        .Last_AR_MadeUpTo = sPeriodDate1
                        .Next_AR_MadeUpTo = sPeriodDate2
                        .Next_AR_Due = sPeriodDate3

                        If Is_Guarantee = False Then
                            ' Filing a full members list makes its date the new made-up date;
                            ' otherwise the previous last-return date from the dialog becomes the
                            ' last full list date.
                            If bFullMembersList = True Then
                                .LastFullMembersList = dDueDate
                            Else
                                .LastFullMembersList = dLastMadeUpDate
                            End If
                        End If

                        Dim sLine0 As String = "Do you want to save these Annual Return Dates?"
                        Dim sLine1 As String = "Successfully Filed the Annual Return for " + .NAME
                        Dim sLine2 As String = "New Annual Return date values would be as follows ..."
                        Dim sLine3 As String = "Last Annual Return made up to date : " + .Last_AR_MadeUpTo.ToShortDateString
                        Dim sLine4 As String = "Next Annual Return made up to date : " + .Next_AR_MadeUpTo.ToShortDateString
                        Dim sLine5 As String = "Next Annual Return due date : " + .Next_AR_Due.ToShortDateString
                        Dim sLine6 As String

                        ' Guarantee companies get an empty sixth line, leaving only a blank line
                        ' in the message.
                        If Is_Guarantee = False Then
                            sLine6 = "Last full members list date : " + .LastFullMembersList.ToShortDateString
                        Else
                            sLine6 = ""
                        End If

                        If MessageBox.Show(sLine1 + vbNewLine + vbNewLine + sLine2 + vbNewLine + vbNewLine + sLine3 + vbNewLine + sLine4 + vbNewLine + sLine5 + vbNewLine + sLine6 + vbNewLine + vbNewLine + sLine0, "Annual Return Details", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                            ' The members list date is written in this same single-row update as
                            ' the annual return dates.
                            If oclientstore_bll.Update(uds_clientmanager.Item(0)) <> 1 Then Throw New Exception("Cant update Client Store for key:" & General_SelectedClient.RefNo & " With new Annual Return Dates ")

                            Dim oJS As JobStages.JobStage = New JobStages.JobStage

                            oJS.OpenDBs()
                            oJS.AddService("Cosec", General_SelectedClient.RepID, urow_clientmanager.Next_AR_MadeUpTo.ToShortDateString)
                            oJS.CloseDBs()
                            MsgBox("Annual return dates for: " + urow_clientmanager.NAME + " have been updated")

                        End If


                    End With


                    ' As in the LLP path, the form closes after a filed return regardless of the
                    ' user's answer.
                    Me.Close()
                    Exit Sub
                Catch exErr2 As Exception
                    Throw exErr2
                End Try


            Else
                MsgBox("This Annual Return has not been filed", MsgBoxStyle.Exclamation, "Not filed")
            End If
        Catch exErr As Exception
            Throw exErr
        End Try
    End Sub

    ''' <summary>
    ''' Decides whether the user's edits must be saved and saves them via SaveData. iMode 0 asks
    ''' Yes/No/Cancel, 1 asks Yes/No before print or download actions, and 2 saves without asking.
    ''' iAns becomes 2 when changes exist that the column comparison cannot see (change flags, PSC
    ''' warnings, filed events) and is passed on to SaveData. Returns True when the caller may
    ''' continue: after a successful save, when nothing changed, or when the user answers No in mode
    ''' 0.
    ''' </summary>
    Private Function CheckSave(ByVal iMode As Integer) As Boolean
        Dim bPSCUpdate As Boolean
        Dim msgAnswer As MsgBoxResult
        ' In download mode the baseline is replaced by the kept copy, so differences are measured
        ' against those defaults rather than the last saved state.
        If Is_Download Then tbl_CombinedRegister_Orig = tbl_CombinedRegister_OrgCopy.Copy 'load defaults

        ' User input must be loaded into the working table before Detect_ColumnChanges, otherwise
        ' the comparison sees no edits.
        LoadUserInput_Table(tbl_CombinedRegister)

        '------------------------------
        '- check for changes
        Dim alColumnChanges As List(Of General.ColumnChanges) = General.Helpers.Detect_ColumnChanges(tbl_CombinedRegister_Orig, tbl_CombinedRegister)
        Dim clientWarning As Boolean
        Dim iFlags As Short
        Dim iAns As Integer
        Dim bDatesHaveChanged As Boolean

        ' #Cosec Module : save charges/ppr/psc if they fit. 
        If ModGlobal.COSEC_License.Active AndAlso isCoSecAdded Then
            'Note: don't call before loading user data via - LoadUserInput_Table(tbl_CombinedRegister)
            If CheckForCMChanges() Then
                bDatesHaveChanged = True
            Else
                bDatesHaveChanged = False
            End If

            ' clientWarning is raised only when the PSC grid has rows, there is no active company
            ' statement and neither PSCs nor PSC statements exist. And and Or evaluate every
            ' operand, so all three lookups run each time.
            If grd_PSCs.RowCount > 0 Then
                If clsConditionManager.HasActiveCompanyStatement(General_SelectedClient.RefNo) = False And Not (HasPSCs() = True Or HasPSCStatements() = True) Then
                    clientWarning = True
                Else
                    clientWarning = False
                End If
            Else
                clientWarning = False
            End If


            If bDatesHaveChanged = True Or clientWarning = True Then
                iAns = 2
            Else
                iAns = 1
            End If
        Else
            ' Without the Cosec licence or module, only CheckForCMChanges can force a save.
            If CheckForCMChanges() Then
                iAns = 2
            Else
                iAns = 1
            End If

        End If

        Dim bCanSave As Boolean
        ' The extra triggers below apply only when the activate button is hidden and the Cosec
        ' module is added.
        bCanSave = Not UiBtn_Activate.Visible And isCoSecAdded
        ' With the debug flag set the second argument is always False; otherwise it is the
        ' negation of PSCRegisterAtCH.
        If PMDebugPSC062017 Then
            bPSCUpdate = General_ChangesFactory.CompanyPSCRegisterHasChanged(General_SelectedClient.RefNo, False, Me.cbo_CompanyStatement.SelectedValue)
        Else
            bPSCUpdate = General_ChangesFactory.CompanyPSCRegisterHasChanged(General_SelectedClient.RefNo, Not General_SelectedClient.PSCRegisterAtCH, Me.cbo_CompanyStatement.SelectedValue)
        End If

        ' These extra triggers are skipped entirely in mode 1 and when iAns is already 2.
        If iAns <> 2 Then
            If iMode <> 1 Then
                If bCanSave And CHDataChangesAndFiledEvents() Then
                    ' any changes that may have been filed ?
                    iAns = 2
                ElseIf bCanSave AndAlso (cb_CompanyNameChange.Checked OrElse cb_RegOfficeAddressChange.Checked OrElse cb_AccountsReferenceDateChange.Checked) Then
                    ' With only a change checkbox ticked, mode 0 jumps past the remaining checks
                    ' with iAns still 1, so unless columns changed it returns True without
                    ' prompting; other modes switch to a silent save.
                    If iMode = 0 Then
                        GoTo SkipChecks
                    End If
                    iAns = 2
                    iMode = 2
                ElseIf bCanSave Then
                    ' A changed PSC register forces a silent save only outside mode 0; for example
                    ' mode 2 with bPSCUpdate True sets iAns to 2 and saves without a prompt.
                    If bPSCUpdate AndAlso iMode <> 0 Then
                        iAns = 2
                        iMode = 2
                    End If
                End If
            End If
        End If

SkipChecks:

        ' The distribution group is saved for any selected client before the prompt, so it is kept
        ' even if the user then answers No or Cancel.
        If General_SelectedClient.RefNo <> 0 Then
            SaveDistributionGroup()
        End If

        ' Either column edits or a forced iAns of 2 lead to the save decision; otherwise the
        ' function returns True at once.
        If alColumnChanges.Count > 0 OrElse iAns = 2 Then


            Select Case iMode
                Case 0 'normal mode, has form fields changed
                    Dim ans2 As String = "Do you want to save your changes?"

                    iFlags = MsgBoxStyle.YesNoCancel
                    msgAnswer = MsgBox(ans2, MsgBoxStyle.Question + iFlags, "Save Details")
                    ' DoEvents lets the form repaint after the message box closes and before the
                    ' save starts.
                    Application.DoEvents()


                Case 1 'brute save (used to check for save before printing and download actions are performed)
                    Dim sMsg As String = "Your changes need saving before continuing." + vbNewLine + "Do you want to save and continue?"

                    iFlags = MsgBoxStyle.YesNo
                    msgAnswer = MsgBox(sMsg, MsgBoxStyle.Question + iFlags, "Save Details")
                    Application.DoEvents()

                Case 2
                    ' Mode 2 skips the prompt and behaves as if the user answered Yes.
                    msgAnswer = MsgBoxResult.Yes
            End Select

            Select Case msgAnswer
                Case MsgBoxResult.Yes
                    'yes : if the detailson screen are okay, proceed with save
                    If SaveData(alColumnChanges, iAns) = False Then
                        Return False 'note unlike their client no save had to mean do not save!
                    End If

                    ' After a successful save the pending actions are cleared and the baseline
                    ' reloaded, so a second call finds no changes.
                    MyFormActions.Clear()
                    Call Refresh_OriginalTable()
                    Return True
                Case MsgBoxResult.Cancel
                    'cancel : return FALSE
                    Return False
                Case MsgBoxResult.No
                    'no : return FALSE
                    If iMode = 0 Then
                        tbl_CombinedRegister = tbl_CombinedRegister_Orig.Copy 'reload original data and let them carry on.
                        Return True
                    Else
                        Return False
                    End If

            End Select
        Else
            If iMode = 1 Then Return True
            Return True 'if nothing has changed
        End If

    End Function

    '''''''''''''''''''''''''''
    '' yes/no confirmations
    '''''''''''''''''''''''''''
    Private Sub cb_CompanyNameChange_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cb_CompanyNameChange.CheckedChanged
        ' Ticking the box shows a reminder icon through ChangeAction; unticking clears it with an
        ' empty message.
        If cb_CompanyNameChange.Checked Then
            ChangeAction.SetError(cb_CompanyNameChange, "Please confirm the status change at Companies House.")
        Else
            ChangeAction.SetError(cb_CompanyNameChange, "")
        End If

        ' updateUnfiledStatus recomputes the changed icon from all four change boxes, so unticking
        ' one keeps the icon while another is still ticked.
        updateUnfiledStatus()
    End Sub

    Private Sub cb_RegOfficeAddressChange_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cb_RegOfficeAddressChange.CheckedChanged
        If cb_RegOfficeAddressChange.Checked Then
            ChangeAction.SetError(cb_RegOfficeAddressChange, "Please confirm the status change at Companies House.")
        Else
            ChangeAction.SetError(cb_RegOfficeAddressChange, "")
        End If

        updateUnfiledStatus()
    End Sub

    Private Sub cb_AccountsReferenceDateChange_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cb_AccountsReferenceDateChange.CheckedChanged
        If cb_AccountsReferenceDateChange.Checked Then
            ChangeAction.SetError(cb_AccountsReferenceDateChange, "Please confirm the status change at Companies House.")
        Else
            ChangeAction.SetError(cb_AccountsReferenceDateChange, "")
        End If

        updateUnfiledStatus()
    End Sub

    ''' <summary>
    ''' The changed icon is off only when the company name, registered office, accounts reference
    ''' date and PSC event boxes are all unticked.
    ''' </summary>
    Private Sub updateUnfiledStatus()
        'unfiled warning changes, causes further control clicks to result in a check save
        If cb_CompanyNameChange.Checked = False And cb_RegOfficeAddressChange.Checked = False And cb_AccountsReferenceDateChange.Checked = False And cb_PSCEventChange.Checked = False Then
            Call SetChangedIcon(False)
        Else
            Call SetChangedIcon(True)
        End If
    End Sub

#Region "Flag Address Changes Automatically"
    ''' <summary>
    ''' Setting Checked here raises cb_RegOfficeAddressChange_CheckedChanged when the value actually
    ''' changes, which sets the same error text and reruns updateUnfiledStatus.
    ''' </summary>
    Private Sub checkAddressChanges()
        If RegisteredOfficeAddressCheck() Then 'if address has changed
            SetChangedIcon(True)

            ChangeAction.SetError(cb_RegOfficeAddressChange, "Please confirm the status change at Companies House.")
            cb_RegOfficeAddressChange.Checked = True
        Else
            ' SetChangedIcon(False) is provisional: the closing updateUnfiledStatus turns the icon
            ' back on if any other change box is ticked.
            SetChangedIcon(False)
            ChangeAction.SetError(cb_RegOfficeAddressChange, "")
            cb_RegOfficeAddressChange.Checked = False
            updateUnfiledStatus()
        End If
    End Sub

    ''' <summary>
    ''' Returns True when the address on screen differs from the first row of the original register.
    ''' Both sides are collapsed to one line with the same separator and case option before
    ''' AddressesMatch compares them together with their countries.
    ''' </summary>
    Private Function RegisteredOfficeAddressCheck() As Boolean
        Dim sBlankUIAddress As String = ClientManager_BLL.Utility.CollapseAddressToLine(" ", VbStrConv.ProperCase, tb_Premise.Text, tb_Street.Text, tb_PostTown.Text, tb_County.Text, tb_PostCode.Text)
        Dim sBlankOrigAddress As String = ClientManager_BLL.Utility.CollapseAddressToLine(" ", VbStrConv.ProperCase, tbl_CombinedRegister_Orig(0).Premise, tbl_CombinedRegister_Orig(0).Street, tbl_CombinedRegister_Orig(0).PostTown, tbl_CombinedRegister_Orig(0).County, tbl_CombinedRegister_Orig(0).Postcode)


        If ClientManager_BLL.Utility.AddressesMatch(sBlankUIAddress, MCountryCombo.Value, sBlankOrigAddress, tbl_CombinedRegister_Orig(0).Country) = False Then
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' Works like checkAddressChanges, but when the address is unchanged it falls back to the
    ''' stored regadd_cosec_change flag instead of clearing the box.
    ''' </summary>
    Private Sub checkUIAddressChanges()
        If RegisteredOfficeAddressCheck() Then 'if address has changed
            SetChangedIcon(True)

            ChangeAction.SetError(cb_RegOfficeAddressChange, "Please confirm the status change at Companies House.")
            cb_RegOfficeAddressChange.Checked = True
        Else
            ' Outside download mode, an untagged box with a non-null stored flag takes that flag
            ' for its icon, error text and checked state; if any of those conditions fails nothing
            ' is changed.
            If Not Is_Download Then
                If cb_RegOfficeAddressChange.Tag = "" AndAlso Origin_Company_Changes IsNot Nothing AndAlso Origin_Company_Changes.Rows.Count > 0 AndAlso Not IsDBNull(Origin_Company_Changes.Rows(0).Item("regadd_cosec_change")) Then
                    ' Dont need to check registered address, we will use decative regadd_cosec_change column

                    Call SetChangedIcon(CBool(Origin_Company_Changes.Rows(0).Item("regadd_cosec_change")))
                    If Origin_Company_Changes.Rows(0).Item("regadd_cosec_change") = True Then
                        ChangeAction.SetError(cb_RegOfficeAddressChange, "Please confirm the status change at Companies House.")
                    Else
                        ChangeAction.SetError(cb_RegOfficeAddressChange, "")
                    End If

                    cb_RegOfficeAddressChange.Checked = CBool(Origin_Company_Changes.Rows(0).Item("regadd_cosec_change"))
                    Exit Sub
                End If
            Else
                ' In download mode an unchanged address clears the flag, icon and error.
                SetChangedIcon(False)
                ChangeAction.SetError(cb_RegOfficeAddressChange, "")
                cb_RegOfficeAddressChange.Checked = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Session_Changes keeps each control name at most once, however often a change is reported.
    ''' </summary>
    Private Sub AddToSessionChange(ByVal ControlName As String)

        If Not Session_Changes.Contains(ControlName) Then
            Session_Changes.Add(ControlName)
        End If


    End Sub

    ''' <summary>
    ''' Records which change flags the user has newly ticked compared with each stored change row.
    ''' Only ticked boxes are compared, so unticking a stored flag is never added to
    ''' Session_Changes.
    ''' </summary>
    Private Sub AddToSessionChangesII()
        For Each r As DataRow In Origin_Company_Changes.Rows
            If cb_CompanyNameChange.Checked Then
                If cb_CompanyNameChange.Checked <> (r("coname_cosec_change")) Then
                    AddToSessionChange("coname_cosec_change")
                End If
            End If

            If cb_RegOfficeAddressChange.Checked Then
                If cb_RegOfficeAddressChange.Checked <> (r("regadd_cosec_change")) Then
                    AddToSessionChange("regadd_cosec_change")
                End If
            End If

            If cb_AccountsReferenceDateChange.Checked Then
                If cb_AccountsReferenceDateChange.Checked <> (r("accounts_refdate_datachanged")) Then
                    AddToSessionChange("accounts_refdate_datachanged")
                End If
            End If

            If cb_PSCEventChange.Checked Then
                If cb_PSCEventChange.Checked <> (r("PSCEvent_DataChanged")) Then
                    AddToSessionChange("PSCEvent_DataChanged")
                End If
            End If
        Next
    End Sub

#End Region
    ''' <summary>
    ''' Binds every minute found for the client to the grid; the warning label is only shown here
    ''' and never hidden here.
    ''' </summary>
    Private Sub UpdateMinutesGrid()
        'Read and Add data from minutes table
        Dim bPolicerNotified As Boolean = False
        Dim lMinutesFound As List(Of ClientManager_BLL.MinuteDetails)
        lMinutesFound = ModGlobal.fCompanySecretary.getAllMinutes(General_SelectedClient.RefNo, bPolicerNotified)
        grd_Minutes.DataSource = lMinutesFound

        ' A True flag after getAllMinutes shows the warning; the grid still shows whatever list
        ' was returned.
        If bPolicerNotified Then
            lblMinutesWarn.Text = "Practice Manager was unable to retrieve all the minutes information for this client. If this problem persists please call support!"
            lblMinutesWarn.Visible = True
        End If


    End Sub

    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        ' Only failures are reported; a successful start shows nothing.
        If e.Error IsNot Nothing Then MsgBox(e.Error.Message)
    End Sub

    ''' <summary>
    ''' Opening the document on the worker thread keeps the form responsive while the associated
    ''' program starts. A failure is told on the form's thread, in RunWorkerCompleted: a message box
    ''' drawn on the worker thread corrupts Mono's drawing state.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        Call Process.Start(e.Argument)

    End Sub


    ''' <summary>
    ''' Opens the minutes document under the current row. Zip files are unpacked first, using the
    ''' row's stored password decrypted with DecryptRijndael or, when none is stored, one typed into
    ''' frmFilePassword; cancelling that dialog stops without opening anything. Other files are
    ''' opened directly.
    ''' </summary>
    Private Sub grd_Minutes_DoubleClick(sender As System.Object, e As System.EventArgs) Handles grd_Minutes.DoubleClick
        If grd_Minutes.CurrentRow Is Nothing Then Exit Sub

        ' fDocPath is a form-level field, so the last chosen location stays available to other
        ' members.
        fDocPath = grd_Minutes.CurrentRow.Cells("location").Value

        If System.IO.File.Exists(fDocPath) Then

            ' The last three characters of the trimmed path, lower-cased, choose the zip route, so
            ' ".ZIP" also matches.
            If Microsoft.VisualBasic.Right(fDocPath.Trim, 3).ToLower = "zip" Then
                Dim sfileName As String = fDocPath
                Dim sPass As String
                Dim pDlg As frmFilePassword


                Try
                    If grd_Minutes.CurrentRow.Cells("DocFilePassword").Value IsNot Nothing Then
                        sPass = clsEncryptor.DecryptRijndael(grd_Minutes.CurrentRow.Cells("DocFilePassword").Value)
                    Else
                        pDlg = New frmFilePassword
                        If pDlg.ShowDialog = DialogResult.OK Then
                            sPass = pDlg.tb_Password.Text
                        Else
                            pDlg.Dispose()
                            Exit Sub
                        End If
                        pDlg.Dispose()
                    End If
                    ' ExtractZipFile returns the path of the extracted DOCX, which replaces the
                    ' zip path for opening and tracking.
                    sfileName = CompanySecretary_APP.General.Helpers.ExtractZipFile(sPass, sfileName, FileTypes.DOCX)

                    ' RunWorkerAsync raises InvalidOperationException while the worker is still
                    ' busy with an earlier document; on this path that lands in the general catch
                    ' below.
                    BackgroundWorker1.RunWorkerAsync(sfileName)

                    ' Each extracted file is recorded once in m_dicFilesGDPR, keyed by path, with
                    ' its last write time at the moment it was opened.
                    If Not m_dicFilesGDPR.ContainsKey(sfileName) Then
                        m_dicFilesGDPR.Add(sfileName, System.IO.File.GetLastWriteTime(sfileName))
                    End If
                Catch ex As Exception
                    MessageBox.Show(ex.Message)

                End Try
            Else
                Try
                    ' Only the busy-worker case is caught here, so a double-click while a document
                    ' is still starting shows that message.
                    BackgroundWorker1.RunWorkerAsync(fDocPath)
                Catch ex As InvalidOperationException
                    MessageBox.Show(ex.Message)
                End Try

            End If
        Else
            MessageBox.Show("The file does not exist", "Minutes Log", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If


    End Sub

End Class
