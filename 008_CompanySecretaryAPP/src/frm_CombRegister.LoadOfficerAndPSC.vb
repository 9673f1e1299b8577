' Opens the officer and PSC maintenance dialogs for a selected register grid row, validates the
' company-detail text boxes, and decides whether the combined register may close. LoadOfficer
' looks for the matching downloaded officer using name, forename, type and birth-date keys,
' falling back to the registered number for corporates. It then shows FrmPersonMaintain and
' afterwards reloads the cosec officer list. The two LoadPSC overloads either edit the PSC in
' FrmPersonMaintain when the row has no LogRef, or use frmPSCDialog to create a PSC or record a
' statement withdrawal. Each Validating handler cancels the focus change and sets ErrorProvider1
' text on bad input, and the paired Validated handler clears it again.
Imports CompanySecretary_APP.General
Imports CompanySecretary_APP.CHFiler
Imports ClientManager_BLL
Imports CompanySecretary_APP.CHFilerClasses

Partial Public Class frm_CombRegister
    Inherits System.Windows.Forms.Form

#Region "Load  Officer  Person/PSC/Secretary"
    ''' <summary>
    ''' Opens FrmPersonMaintain for the officer in cRow. It pre-loads the matching officer from
    ''' oCHDownload when a download exists, and refreshes the cosec officer list once the dialog
    ''' closes.
    ''' </summary>
    Private Sub LoadOfficer(ByVal cRow As Janus.Windows.GridEX.GridEXRow)

        Dim lsErr As New List(Of General.CompSec_Errors)
        Dim cForm As New FrmPersonMaintain
        Dim strThisOfficerRefNo As String = cRow.Cells("OfficerRefno").Value.ToString
        Dim strThisOfficerID As String = cRow.Cells("CVOfficerID").Value.ToString
 
        Dim IsCorporate As Boolean = CBool(cRow.Cells("IsCorporation").Value)
        Dim dt As DataTable
        Dim oCompSecBLL As New ClientStoreBLL
        Dim cmdCoSecOfficer As ClientManager_BLL.AR_Officer = New ClientManager_BLL.AR_Officer
        Dim oAR_LoadData As AR_LoadData = New AR_LoadData

        ' These search keys are form-level fields, so they are cleared here so that a previous
        ' row's values cannot leak into this search. When oCHDownload is Nothing they stay empty,
        ' and cmdCoSecOfficer remains the blank AR_Officer created above.
        This_Name_Key = ""
        This_Forename_Key = ""
        This_Type_Key = ""
        This_DOB_Key = ""
        'not in CH if officer created from a PSC - saved to officers table
        If Not oCHDownload Is Nothing Then
            ' dt supplies the stored surname, forename and birth date for people, and the
            ' RegisteredNo used in the corporate fallback below. Only its first row is read.
            dt = oCompSecBLL.GetOfficerName(CLng(strThisOfficerRefNo))
            If IsCorporate Then
                ' Corporate keys come from the grid's Name cell rather than from dt, and they
                ' carry no forename or date of birth.
                This_Name_Key = cRow.Cells("Name").Value.ToString
                This_Type_Key = General.DownloadView.GetCoTypeDesc(cRow.Cells("OfficerTypeID").Value.ToString, IsCorporate)
                This_DOB_Key = ""
                This_Forename_Key = ""
            Else
                This_Name_Key = NzString(dt.Rows(0)("Surname"), "")
                This_Forename_Key = NzString(dt.Rows(0)("ForeName"), "")
                This_Type_Key = General.DownloadView.GetCoTypeDesc(cRow.Cells("OfficerTypeID").Value.ToString, IsCorporate)
                ' A DBNull birth date, or one that IsDate rejects, leaves the key as the empty
                ' string set above. A valid date is formatted with the current culture's short
                ' pattern, so 5 March 1970 under en-GB becomes "05/03/1970".
                If IsDBNull(dt.Rows(0)("DateofBirth")) Then
                    This_DOB_Key = ""
                Else
                    If IsDate(dt.Rows(0)("DateofBirth")) Then
                        Dim dr As Date = dt.Rows(0)("DateofBirth")
                        This_DOB_Key = dr.ToShortDateString()
                    End If


                End If

            End If
            oAR_LoadData.PMDebug = PMDebugVersion

            ' First lookup against the downloaded officer list, using all four keys as built
            ' above.
            cmdCoSecOfficer = oAR_LoadData.Return_SingleOfficerByKeys(This_Name_Key, This_Forename_Key, This_Type_Key, This_DOB_Key, oCHDownload.ls_Officers)
            If Not oCHDownload Is Nothing Then
                ' A lookup counts as failed either when no officer is returned or when the
                ' returned officer has CVOfficerID 0. Only corporates get a second attempt.
                If cmdCoSecOfficer Is Nothing OrElse cmdCoSecOfficer.Officer_CVOfficerID = 0 Then
                    If IsCorporate Then
                        ' For the retry, the registered number takes the place of the name key,
                        ' while the type key is kept and the forename and birth-date keys stay
                        ' empty. An empty registered number skips the retry, so cmdCoSecOfficer
                        ' keeps the failed result.
                        This_Name_Key = CStr(NzString(dt.Rows(0)("RegisteredNo"), ""))

                        If Not String.IsNullOrEmpty(This_Name_Key) Then
                            cmdCoSecOfficer = oAR_LoadData.Return_SingleOfficerByKeys(This_Name_Key, This_Forename_Key, This_Type_Key, This_DOB_Key, oCHDownload.ls_Officers)
                        End If
                    End If
                End If
            End If
        End If
        ' Only the dialog and the refresh are inside this Try, so errors during the key lookup
        ' above are not caught here.
        Try
            With cForm
                .pOfficer = cmdCoSecOfficer
                If Not IsCorporate Then
                    .IsHuman = True
                Else
                    .IsHuman = False
                End If

                .Is_Download = Me.Is_Download
                .Is_Guarantee = Me.Is_Guarantee
                .Is_LLP = Me.Is_LLP
                ' Uses a non-short-circuit And, so both flags are always evaluated. Both must be
                ' True for the dialog to treat the company as having a cosec job.
                .HasCSJob = isCoSecAdded And COSEC_License.Active
                .RefNoIn = CInt(strThisOfficerRefNo)
                ' Type IDs 8 and 9 both open charity-officer mode here. LoadPSC instead maps 9 to
                ' PSC mode.
                If cRow.DataRow("officertypeid") = 8 Or cRow.DataRow("officertypeid") = 9 Then '8=trustee, 9=charity director
                    .MyMode = FrmPersonMaintain.Modes.CHARITYOFFICER
                Else
                    .MyMode = FrmPersonMaintain.Modes.OFFICER
                End If


                .OfficerKey = CInt(strThisOfficerID)
                ' ShowDialog blocks until the user closes the form, so the refresh below always
                ' sees any changes saved in the dialog.
                .ShowDialog()
            End With

            cForm.Dispose()

            ' Reloads the officers for the selected client from the store and passes them to
            ' fCompanySecretary, so its list reflects whatever the dialog saved.
            ls_Cosec_Officers = oAR_LoadData.Load_OfficersFromCosec(General_SelectedClient.RefNo)
            fCompanySecretary.SetExistingCosecOfficers(ls_Cosec_Officers)


        Catch ex As Exception
            ' Any failure is collected into lsErr and shown as a single message, and no refresh
            ' happens.
            LoadSysErrors(lsErr, ex)
            MsgBox("SYSTEM ERROR:  Amend Officer" & vbCrLf & vbCrLf & DisplayErrors(lsErr, vbCrLf))
            Exit Sub
        End Try

    End Sub
    ''' <summary>
    ''' Edits or withdraws the PSC in cRow. It returns True unless a withdrawal row's Save call has
    ''' completed, in which case it returns False.
    ''' </summary>
    Private Function LoadPSC(ByVal cRow As Janus.Windows.GridEX.GridEXRow) As Boolean

        Dim lsErr As New List(Of General.CompSec_Errors)
        Dim cForm As FrmPersonMaintain
        Dim strThisOfficerRefNo As String = cRow.Cells("OfficerRefno").Value.ToString
        Dim strThisOfficerID As String = cRow.Cells("CVOfficerID").Value.ToString
        Dim IsCorporate As Boolean = CBool(cRow.Cells("IsCorporation").Value)
        ' A null or missing LogRef becomes 0. That value selects the plain edit path, and any
        ' non-zero value selects the statement dialog path.
        Dim lRefno As Long = NzLong(cRow.Cells("LogRef").Value, 0)


        Dim oCompSecBLL As New ClientStoreBLL
        Dim cmdCoSecOfficer As ClientManager_BLL.AR_Officer = New ClientManager_BLL.AR_Officer
        Dim oAR_LoadData As AR_LoadData = New AR_LoadData
        Dim bSave As Boolean = True


        Try

            ' This branch uses the My.Forms default instance of FrmPersonMaintain. Once it is
            ' disposed, VB creates a fresh instance the next time it is accessed.
            If lRefno = 0 Then
                ' Person or  NoN Down C H

                cForm = My.Forms.FrmPersonMaintain
                Dim myPSCDownload As DataRow = Nothing

                With cForm


                    ' The matching download is searched for in two places: first in the rows of
                    ' grdPSCDownloadDiffs, then in the download manager's full breakdown if
                    ' nothing matched there. Both searches compare OfficerKey with the row's
                    ' CVOfficerID, skip null keys, and stop at the first match.
                    If (Me.Is_Download) Then
                        If Me.grdPSCDownloadDiffs.RowCount > 0 Then
                            For Each oRow As Janus.Windows.GridEX.GridEXRow In Me.grdPSCDownloadDiffs.GetRows
                                Dim oBreakdown As CH_PSCDownload_Breakdown = CType(oRow.DataRow, CH_PSCDownload_Breakdown)
                                If Not IsDBNull(oBreakdown.AssociatedObject("OfficerKey")) AndAlso
                                    oBreakdown.AssociatedObject("OfficerKey") = cRow.Cells("CVOfficerID").Value Then
                                    myPSCDownload = oBreakdown.AssociatedObject
                                    .PSCDownload = myPSCDownload
                                    .DownloadDiffList = oBreakdown.DownloadChanges
                                    Exit For
                                End If
                            Next
                        End If
                        If myPSCDownload Is Nothing Then
                            For Each oBreakdown As CH_PSCDownload_Breakdown In CHFiler_PSCCompanyDownloadManager.DownloadBreakdown
                                If Not IsDBNull(oBreakdown.AssociatedObject("OfficerKey")) AndAlso
                                   oBreakdown.AssociatedObject("OfficerKey") = cRow.Cells("CVOfficerID").Value Then
                                    myPSCDownload = oBreakdown.AssociatedObject
                                    .PSCDownload = myPSCDownload
                                    .DownloadDiffList = oBreakdown.DownloadChanges
                                    Exit For
                                End If
                            Next

                        End If
                        ' A matched download row is turned into the officer shown in the dialog.
                        ' Without a match, the blank AR_Officer is used. Outside download mode,
                        ' pOfficer is not set here at all.
                        If Not myPSCDownload Is Nothing Then
                            .pOfficer = CreatePSCOfficer(myPSCDownload)
                        Else
                            .pOfficer = cmdCoSecOfficer
                        End If

                    End If


                    If Not IsCorporate Then
                        .IsHuman = True
                    Else
                        .IsHuman = False
                    End If

                    .Is_Download = Me.Is_Download
                    .Is_Guarantee = Me.Is_Guarantee
                    .Is_LLP = Me.Is_LLP
                    .HasCSJob = isCoSecAdded And COSEC_License.Active
                    .RefNoIn = CInt(strThisOfficerRefNo)
                    ' Type 8 opens charity-officer mode, type 9 opens PSC mode, and every other
                    ' type opens person mode.
                    Select Case cRow.DataRow("officertypeid")
                        Case 8 '8=trustee, 
                            .MyMode = FrmPersonMaintain.Modes.CHARITYOFFICER
                        Case 9 ' 9=charity director
                            .MyMode = FrmPersonMaintain.Modes.PSC
                        Case Else
                            .MyMode = FrmPersonMaintain.Modes.PERSON
                    End Select

                    .OfficerKey = CInt(strThisOfficerID)
                    .ShowDialog()
                End With
                cForm.Dispose()
            Else
                ' A non-zero LogRef means a PSC statement already exists in the log. The dialog
                ' result chooses the action: Retry creates a new PSC through FrmSelection, Yes
                ' withdraws the statement, and any other result does nothing.
                Dim oform As frmPSCDialog = New frmPSCDialog
                Dim rb As DialogResult = oform.ShowDialog()
                Select Case rb
                    Case Windows.Forms.DialogResult.Retry
                        With My.Forms.FrmSelection
                            .WithCSJob = isCoSecAdded And COSEC_License.Active
                            .Is_Download = Me.Is_Download
                            .Is_Guarantee = Me.Is_Guarantee
                            .Is_LLP = Me.Is_LLP
                            .LogRef = lRefno
                            ' The log reference is passed in as LogRef so that FrmSelection
                            ' creates the new PSC against this statement.
                            .Mode = FrmSelection.Modes.CREATE_PSC
                            .ShowDialog()
                            .Dispose()
                        End With

                    Case Windows.Forms.DialogResult.Yes

                        Dim bQSLog As New PSC_QS_HistoryLine

                        ' The PSC event checkbox is ticked before the submission check, so it
                        ' stays ticked even when the warning below is shown.
                        cb_PSCEventChange.Checked = True '4425


                        Try

                            ' Looks up the statement's own reference from the log for lRefno. A
                            ' withdrawal is only built if that statement has a submitted date.
                            Dim iRefno As Integer = bQSLog.GetStatementRefno_FromPSCQSLogForCompany(lRefno)
                            Dim bRow As New clsPSCChangeRow
                            ' check record has been  submitted first!
                            If bRow.IsPSCLogSubmittedDate(iRefno) Then

                                ' The withdrawal row always uses the same fixed translation
                                ' arguments. Statement is derived from the Status value, so Status
                                ' has to be assigned first.
                                With bRow


                                    .CompanyKey = General_SelectedClient.RefNo
                                    .PSCRowType = PSCChangeRowType.WITHDRAWAL
                                    .NotificationRow = False
                                    .StatementType = "Statement"

                                    ' cheanged for Stage 2 for Withdrawals TFS 4839
                                    .Status = clsConditionManager.TranslateStatement_OrdinalToRefNo(PSCType.outsiders,
                                                                                                    ConditionType.withdrawal,
                                                                                                    CH8_IceberSituation.RegistedOfficeNotKnown6, 1)


                                    .Statement = clsConditionManager.GetCHShortStatement(.Status, True)
                                    .DateChanged = Date.Today
                                    .Save()
                                    ' Once the withdrawal row is saved, the function returns
                                    ' False, even if the steps that follow throw.
                                    bSave = False

                                    ' The log reference is stored on the form before CheckSave
                                    ' runs with SAVE_AS.
                                    Me.SelectedQSHistoryRefNumber = lRefno


                                    Call CheckSave(CInt(Save_Type.SAVE_AS))
                                    ' Only once the withdrawal entry itself has a submitted date
                                    ' is the statement marked as withdrawn in the log.
                                    Dim iWithdraw As Integer = bQSLog.GetWithdrawalRefno_FromPSCQSLogForCompany(lRefno)
                                    If bRow.IsPSCLogSubmittedDate(iWithdraw) Then
                                        clsConditionManager.WithdrawStatementInLog(lRefno, 0)
                                    End If

                                End With
                            Else
                                MessageBox.Show("The PSC has not yet been submitted to Companies House. The withdrawal of a PSC can only occur once the form has been submitted.", "Companies House Submission", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            End If
                        Catch ex As Exception
                            ' This inner handler shows the full exception text and stops the outer
                            ' SYSTEM ERROR handler from running for failures in the withdrawal
                            ' block.
                            MessageBox.Show(ex.ToString)
                        End Try
                End Select
                oform.Dispose()
                oform = Nothing
            End If
            ' The form variable is only released here. It was already disposed on the edit path
            ' and never assigned on the dialog path.
            cForm = Nothing
        Catch ex As Exception


            LoadSysErrors(lsErr, ex)
            MsgBox("SYSTEM ERROR:  Amend PSC" & vbCrLf & vbCrLf & DisplayErrors(lsErr, vbCrLf))

            ' Lets pending window messages be processed after the error box closes.
            Application.DoEvents()
        End Try
        Return bSave
    End Function
#End Region
    ''' <summary>
    ''' Behaves like the other LoadPSC, except that the caller supplies the breakdown, so no grid
    ''' search happens. It also always uses a new FrmPersonMaintain instance. On the edit path,
    ''' BreakDown is read for DownloadChanges even outside download mode, so callers pass a
    ''' breakdown whenever LogRef is zero.
    ''' </summary>
    Private Function LoadPSC(ByVal cRow As Janus.Windows.GridEX.GridEXRow, ByVal BreakDown As CH_PSCDownload_Breakdown) As Boolean

        Dim lsErr As New List(Of General.CompSec_Errors)
        Dim cForm As FrmPersonMaintain
        Dim strThisOfficerRefNo As String = cRow.Cells("OfficerRefno").Value.ToString
        Dim strThisOfficerID As String = cRow.Cells("CVOfficerID").Value.ToString
        Dim IsCorporate As Boolean = CBool(cRow.Cells("IsCorporation").Value)
        Dim lRefno As Long = NzLong(cRow.Cells("LogRef").Value, 0)

        Dim oCompSecBLL As New ClientStoreBLL
        Dim cmdCoSecOfficer As ClientManager_BLL.AR_Officer = New ClientManager_BLL.AR_Officer
        Dim oAR_LoadData As AR_LoadData = New AR_LoadData
        Dim bSave As Boolean = True
        Try
            If lRefno = 0 Then
                ' Person or  NoN
                cForm = New FrmPersonMaintain
                With cForm
                    If (Me.Is_Download) Then
                        ' The breakdown's associated row becomes the dialog's officer. If that row
                        ' is Nothing, the blank AR_Officer is used instead.
                        Dim myPSCDownload As DataRow = BreakDown.AssociatedObject
                        If Not myPSCDownload Is Nothing Then


                            .pOfficer = CreatePSCOfficer(myPSCDownload)
                        Else
                            .pOfficer = cmdCoSecOfficer

                        End If
                        ' Assigned whether or not the associated row was Nothing.
                        .PSCDownload = BreakDown.AssociatedObject
                    End If


                    If Not IsCorporate Then
                        .IsHuman = True
                    Else
                        .IsHuman = False
                    End If
                    .Is_Download = Me.Is_Download
                    .Is_Guarantee = Me.Is_Guarantee
                    .Is_LLP = Me.Is_LLP
                    .HasCSJob = isCoSecAdded And COSEC_License.Active
                    .RefNoIn = CInt(strThisOfficerRefNo)
                    ' Uses the same type mapping as the other overload: 8 opens charity-officer
                    ' mode, 9 opens PSC mode, and anything else opens person mode.
                    Select Case cRow.DataRow("officertypeid")
                        Case 8 '8=trustee, 
                            .MyMode = FrmPersonMaintain.Modes.CHARITYOFFICER
                        Case 9 ' 9=charity director
                            .MyMode = FrmPersonMaintain.Modes.PSC
                        Case Else
                            .MyMode = FrmPersonMaintain.Modes.PERSON
                    End Select

                    .OfficerKey = CInt(strThisOfficerID)
                    ' Set for every row on this path, not only in download mode.
                    .DownloadDiffList = BreakDown.DownloadChanges
                    .ShowDialog()
                End With
                cForm.Dispose()
            Else
                ' Identical to the dialog branch of the other overload: Retry creates a PSC, Yes
                ' withdraws a submitted statement, and the return value becomes False once the
                ' withdrawal row is saved.
                Dim oform As frmPSCDialog = New frmPSCDialog
                Dim rb As DialogResult = oform.ShowDialog()
                Select Case rb
                    Case Windows.Forms.DialogResult.Retry
                        With My.Forms.FrmSelection
                            .WithCSJob = isCoSecAdded And COSEC_License.Active
                            .Is_Download = Me.Is_Download
                            .Is_Guarantee = Me.Is_Guarantee
                            .Is_LLP = Me.Is_LLP
                            .LogRef = lRefno
                            .Mode = FrmSelection.Modes.CREATE_PSC
                            .ShowDialog()
                            .Dispose()
                        End With

                    Case Windows.Forms.DialogResult.Yes

                        Dim bQSLog As New PSC_QS_HistoryLine

                        ' Ticked before the submission check, as in the other overload.
                        cb_PSCEventChange.Checked = True '4425


                        Try

                            Dim iRefno As Integer = bQSLog.GetStatementRefno_FromPSCQSLogForCompany(lRefno)
                            Dim bRow As New clsPSCChangeRow
                            ' check record has been  submitted first!
                            If bRow.IsPSCLogSubmittedDate(iRefno) Then

                                With bRow
                                    .CompanyKey = General_SelectedClient.RefNo
                                    .PSCRowType = PSCChangeRowType.WITHDRAWAL
                                    .NotificationRow = False
                                    .StatementType = "Statement"

                                    ' cheanged for Stage 2 for Withdrawals TFS 4839
                                    .Status = clsConditionManager.TranslateStatement_OrdinalToRefNo(PSCType.outsiders,
                                                                                                    ConditionType.withdrawal,
                                                                                                    CH8_IceberSituation.RegistedOfficeNotKnown6, 1)


                                    .Statement = clsConditionManager.GetCHShortStatement(.Status, True)
                                    .DateChanged = Date.Today
                                    .Save()
                                    ' From here the function returns False, whatever happens in
                                    ' the save and log steps that follow.
                                    bSave = False

                                    Me.SelectedQSHistoryRefNumber = lRefno
                                    Call CheckSave(CInt(Save_Type.SAVE_AS))

                                    Dim iWithdraw As Integer = bQSLog.GetWithdrawalRefno_FromPSCQSLogForCompany(lRefno)
                                    ' The statement is only marked withdrawn in the log when the
                                    ' withdrawal entry itself has a submitted date.
                                    If bRow.IsPSCLogSubmittedDate(iWithdraw) Then
                                        clsConditionManager.WithdrawStatementInLog(lRefno, 0)
                                    End If

                                End With
                            Else
                                MessageBox.Show("The PSC has not yet been submitted to Companies House. The withdrawal of a PSC can only occur once the form has been submitted.", "Companies House Submission", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            End If
                        Catch ex As Exception
                            MessageBox.Show(ex.ToString)
                        End Try
                End Select
                oform.Dispose()
                oform = Nothing
            End If
            cForm = Nothing


        Catch ex As Exception

            LoadSysErrors(lsErr, ex)
            MsgBox("SYSTEM ERROR:  Amend PSC" & vbCrLf & vbCrLf & DisplayErrors(lsErr, vbCrLf))

            Application.DoEvents()
        End Try
        Return bSave

    End Function


    ''' <summary>
    ''' Archived registers close without any check. Otherwise the form closes only when CheckSave
    ''' with NO_SAVE returns True, and in that case the temporary email and GDPR dictionary files
    ''' are deleted first.
    ''' </summary>
    Private Sub frm_CombinedRegister_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        If Not m_bArchived Then
            If Me.CheckSave(Save_Type.NO_SAVE) Then
                Utility.DeleteEmail64Files(clsSystemManager.DataPath)
                Helpers.DeleteUnwantedDictionaryFiles(Me.m_dicFilesGDPR)
                e.Cancel = False
            Else
                ' When closing is refused, the MDI child forms are still closed, while this form
                ' stays open.
                For Each objForm As Form In Me.MdiChildren
                    objForm.Close()
                Next


                e.Cancel = True
            End If
        End If
    End Sub

#Region "Validation routines"

#Region "Company Details"
    ''' <summary>
    ''' Both checks always run, so lsErr can hold messages from both, and they are shown together.
    ''' Cancelling keeps focus in the box until the name passes.
    ''' </summary>
    Private Sub tb_CompanyName_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles tb_CompanyName.Validating
        Dim lsErr As New List(Of General.CompSec_Errors)
        Dim bError As Boolean = False


        If CHFormClasses.CompanyName.Validate(lsErr, tb_CompanyName.Text, "Company Name") Then
            bError = True
        End If


        If General.Helpers.Required(lsErr, tb_CompanyName.Text, "Company Name") Then
            bError = True
        End If
        If bError Then
            e.Cancel = True
            ErrorProvider1.SetError(tb_CompanyName, DisplayErrors(lsErr, vbCrLf))
        End If
    End Sub
    ''' <summary>
    ''' Validated fires only after Validating did not cancel, so clearing the error here cannot hide
    ''' a current failure.
    ''' </summary>
    Private Sub tb_CompanyName_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles tb_CompanyName.Validated
        ErrorProvider1.SetError(tb_CompanyName, "")
    End Sub
#End Region

#Region "Registered Office Address"
    Private Sub tb_Premise_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles tb_Premise.Validated
        ErrorProvider1.SetError(tb_Premise, "")
    End Sub

    Private Sub tb_Street_Validated(ByVal sender As Object, ByVal e As System.EventArgs)
        ErrorProvider1.SetError(tb_Street, "")
    End Sub
    Private Sub tb_PostTown_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles tb_PostTown.Validated
        ErrorProvider1.SetError(tb_PostTown, "")
    End Sub

    ''' <summary>
    ''' Failing the county check keeps focus in the box and shows the collected messages.
    ''' </summary>
    Private Sub tb_County_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles tb_County.Validating
        Dim lsErr As New List(Of General.CompSec_Errors)
        Dim bError As Boolean = False
        If County.Validate(lsErr, "County", tb_County.Text) Then bError = True


        If bError Then
            e.Cancel = True
            ErrorProvider1.SetError(tb_County, DisplayErrors(lsErr, vbCrLf))
        End If
    End Sub
    Private Sub tb_County_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles tb_County.Validated
        ErrorProvider1.SetError(tb_County, "")
    End Sub


    ''' <summary>
    ''' The mode handling below runs even when the postcode fails and the focus change is cancelled.
    ''' </summary>
    Private Sub tb_PostCode_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles tb_PostCode.Validating
        Dim lsErr As New List(Of General.CompSec_Errors)
        Dim bError As Boolean = False

        If Postcode.Validate(lsErr, "Postcode", tb_PostCode.Text) Then bError = True

        If bError Then
            e.Cancel = True
            ErrorProvider1.SetError(tb_PostCode, DisplayErrors(lsErr, vbCrLf))
        End If

        ' For an existing client, address changes are checked once per edit, and never while the
        ' form is loading. In every other mode the edit flag is simply reset.
        Select Case Me.MyMode
            Case Modes.EXISTING_CLIENT
                If Not bLoading Then
                    If bEdit Then
                        Me.checkUIAddressChanges()
                        bEdit = False
                    End If
                End If
            Case Else
                bEdit = False
        End Select

    End Sub
    Private Sub tb_PostCode_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles tb_PostCode.Validated
        ErrorProvider1.SetError(tb_PostCode, "")
    End Sub
#End Region

    ''' <summary>
    ''' An entry equal to the empty date mask is accepted without change. A valid date is rewritten
    ''' in the culture's short format, so "1/2/2020" under en-GB becomes "01/02/2020". Any other
    ''' text cancels the focus change and shows "Invalid Date".
    ''' </summary>
    Private Sub tb_DateOfIncorporation_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles tb_DateOfIncorporation.Validating
        If Not IsDate(sender.Text) Then
            If sender.Text <> General.UI.EmptyDateMask Then
                e.Cancel = True
                ErrorProvider1.SetError(sender, "Invalid Date")
                Exit Sub
            End If
        Else
            ' Assigning the text to a Date relies on late binding and VB's implicit string-to-date
            ' conversion, which IsDate has already confirmed will work.
            Dim dt As Date = sender.Text
            sender.Text = dt.ToShortDateString
        End If

    End Sub
    Private Sub tb_DateOfIncorporation_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles tb_DateOfIncorporation.Validated
        ErrorProvider1.SetError(tb_DateOfIncorporation, "")
    End Sub

    ''' <summary>
    ''' Follows the same rules as the incorporation date: an empty mask is accepted, a valid date is
    ''' reformatted to the short pattern, and anything else is rejected.
    ''' </summary>
    Private Sub tb_Last_AR_MadeUpTo_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles tb_Last_AR_MadeUpTo.Validating
        If Not IsDate(tb_Last_AR_MadeUpTo.Text) Then
            If tb_Last_AR_MadeUpTo.Text <> General.UI.EmptyDateMask Then
                e.Cancel = True
                ErrorProvider1.SetError(tb_Last_AR_MadeUpTo, "Invalid Date")
                Exit Sub
            End If
        Else
            Dim dt As Date = tb_Last_AR_MadeUpTo.Text
            tb_Last_AR_MadeUpTo.Text = dt.ToShortDateString
        End If

    End Sub
    Private Sub tb_Last_AR_MadeUpTo_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles tb_Last_AR_MadeUpTo.Validated
        ErrorProvider1.SetError(tb_Last_AR_MadeUpTo, "")
    End Sub


    ''' <summary>
    ''' Follows the same date rules for the last accounts made-up date.
    ''' </summary>
    Private Sub tb_LastAccountsMadeUpTo_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles tb_LastAccountsMadeUpTo.Validating
        If Not IsDate(tb_LastAccountsMadeUpTo.Text) Then
            If tb_LastAccountsMadeUpTo.Text <> General.UI.EmptyDateMask Then
                e.Cancel = True
                ErrorProvider1.SetError(tb_LastAccountsMadeUpTo, "Invalid Date")
                Exit Sub
            End If
        Else
            Dim dt As Date = tb_LastAccountsMadeUpTo.Text
            tb_LastAccountsMadeUpTo.Text = dt.ToShortDateString
        End If

    End Sub
    Private Sub tb_LastAccountsMadeUpTo_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles tb_LastAccountsMadeUpTo.Validated
        ErrorProvider1.SetError(tb_LastAccountsMadeUpTo, "")
    End Sub

    ''' <summary>
    ''' Follows the same date rules for the last members list date.
    ''' </summary>
    Private Sub tb_LastMembersList_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles tb_LastMembersList.Validating
        If Not IsDate(tb_LastMembersList.Text) Then
            If tb_LastMembersList.Text <> General.UI.EmptyDateMask Then
                e.Cancel = True
                ErrorProvider1.SetError(tb_LastMembersList, "Invalid Date")
                Exit Sub
            End If
        Else
            Dim dt As Date = tb_LastMembersList.Text
            tb_LastMembersList.Text = dt.ToShortDateString
        End If

    End Sub
    ''' <summary>
    ''' Clears the "Invalid Date" message once the box passes validation.
    ''' </summary>
    Private Sub tb_LastMembersList_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles tb_LastMembersList.Validated
        ErrorProvider1.SetError(tb_LastMembersList, "")
    End Sub
#End Region

End Class
