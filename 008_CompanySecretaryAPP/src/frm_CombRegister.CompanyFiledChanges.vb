' Keeps the Companies House change-tracking part of the combined register form in step with the
' data. DisplayCompanyFiledChanges fills the change and filed checkboxes and the filed-date
' labels. It reads them from a fresh business-layer query, or, while the form is loading, from the
' form's own typed tables, and copies the values into Origin_Company_Changes. Each tracked control
' sets bEdit on TextChanged. Its Validating handler then, for an existing client only, compares
' the control with row 0 of tbl_CombinedRegister_Orig, ticks or clears the matching change
' checkbox, puts a prompt against it, and shows or hides the tab marker through SetChangedIcon.
' bLoading starts True and is cleared only after InitializeComponent, so events raised during
' designer setup are ignored.
Imports CompanySecretary_APP.CHFilerClasses
Imports CompanySecretary_APP.PMIO
Imports System.ServiceModel
Imports DocumentFormat.OpenXml
Imports System.ComponentModel.DataAnnotations
Imports System.Linq


Partial Public Class frm_CombRegister
    Inherits System.Windows.Forms.Form

#Region "Class Variables"
    Dim clsReg As ClientManager_BLL.ClsRegistration = New ClientManager_BLL.ClsRegistration
    ''' <summary>
    ''' Single dirty flag shared by every tracked control. TextChanged sets it, and the next
    ''' Validating handler that runs uses it and clears it, so a comparison runs only when some
    ''' tracked field has been typed into since the last validation.
    ''' </summary>
    Dim bEdit As Boolean = False
    Private Session_Changes As New List(Of String)
    ''' <summary>
    ''' Snapshot of the company change flags as they were first shown. DisplayCompanyFiledChanges
    ''' rebuilds it on every call, either by merging the query result into it or by writing row 0
    ''' column by column.
    ''' </summary>
    Private Origin_Company_Changes As New DataTable
    Private fEntityType As String = String.Empty
    Private m_Next As Boolean = False
    Private m_Previous As Boolean = False
    Private m_PreviousEnabled As Boolean = False
    Private m_NextEnabled As Boolean = False
    Private m_JobsIndex As Long = 0
    Private m_JobsChildIndex As Long = 0
    Private m_Manual As Boolean = False
    Private m_StopCascade As Boolean = False
    Private m_HasCT600 As Boolean = True
    Private m_HasSA900 As Boolean = True

    Private m_HasAP As Boolean = True
    Private m_APChange As Boolean = False

    Private ls_CH_Officers As New List(Of ClientManager_BLL.AR_Officer)
    Private ls_Cosec_Officers As New List(Of ClientManager_BLL.AR_Officer)

    Private ls_All_Officers As New List(Of ClientManager_BLL.AR_Officer)

    Private This_Name_Key As String = ""
    Private This_Forename_Key As String = ""
    Private This_Type_Key As String = ""
    Private This_DOB_Key As String = ""

    Private m_lstMatchedPSCDownloads As New List(Of DownloadedPSC)
    Private m_lstPSCDownloads As New List(Of DownloadedPSC)

    ' dont delete - saves code change
    Private m_OriginalFormWidth As Integer = 880

    Private m_DownloadFormWidth As Integer = 1225

    Private m_ConfirmationStatementSignal As Boolean = False

    Private FATAL_ERROR As Boolean = False

    Private ReEditDateValues As Boolean = False

#End Region

#Region " DAL Declares"
    Private oClientStoreBLL As New ClientManager_BLL.ClientStoreBLL
    Private tbl_ClientStore As New ClientManager_DAL.ds_ClientManager.ClientStoreDataTable

    Private oContactBLL As New ClientManager_BLL.ContactBLL
    Private tbl_Contact As New ClientManager_DAL.ds_ClientManager.ContactDataTable

    Private oCVOfficersBLL As New ClientManager_BLL.CVOfficersBLL

    Private oClientCompanyFieldsBLL As New ClientManager_BLL.ClientCompanyFieldsBLL
    Private tbl_ClientCompanyFields As New ClientManager_DAL.ds_ClientManager.ClientCompanyFieldsDataTable

    Private oSICBLL As New ClientManager_BLL.SICBLL

    Private MyFormActions As New List(Of General.FormAction)
#End Region

    Private bChangesExistInDownload As Boolean = False
    Private bHiding As Boolean = False
    Private oPBO As New ClientManager_BLL.Presenter_BO
    Private oPBLL As New ClientManager_BLL.Presenter_BLL

    ''' <summary>
    ''' Does nothing unless a client with a positive RefNo is selected. The two branches fill the
    ''' same checkboxes and labels from different sources: a new query when the form is not loading,
    ''' or the already-loaded typed tables while it is.
    ''' </summary>
    Private Sub DisplayCompanyFiledChanges()
        If General_SelectedClient.RefNo > 0 Then

            ' Replaced rather than cleared, so no columns or rows from an earlier client survive
            ' into the new snapshot.
            Origin_Company_Changes = New DataTable
            If Not bLoading Then
                Dim tbl As DataTable = oClientStoreBLL.GetChangeActionsForCompanyOnly(General_SelectedClient.RefNo)

                ' Merge into an empty table copies the query's columns as well as its rows, so the
                ' snapshot ends up with the same shape as the result.
                Origin_Company_Changes.Merge(tbl)

                If Not tbl Is Nothing Then
                    If tbl.Rows.Count > 0 Then
                        ' Only row 0 is read. Every flag in this block is given False as its
                        ' fallback and is set in both branches, so each call overwrites whatever
                        ' the previous client left on screen.
                        If ClientManager_BLL.GlobalFunctions.NzBoolean(tbl(0)("coname_cosec_change"), False) Then
                            cb_CompanyNameChange.Checked = True
                        Else
                            cb_CompanyNameChange.Checked = False
                        End If

                        If ClientManager_BLL.GlobalFunctions.NzBoolean(tbl(0)("coname_filed"), False) Then
                            cb_CompanyNameChangeFiled.Checked = True
                        Else
                            cb_CompanyNameChangeFiled.Checked = False
                        End If

                        ' NzDate falls back to Date.MinValue, and the time-only literal #12:00:00
                        ' AM# equals Date.MinValue in VB. So a missing date blanks the label,
                        ' while a real one is shown as day/month/year with 24-hour time.
                        If (IsDate(ClientManager_BLL.GlobalFunctions.NzDate(tbl(0)("coname_datefiled"), Date.MinValue))) Then
                            If (ClientManager_BLL.GlobalFunctions.NzDate(tbl(0)("coname_datefiled"), Date.MinValue)) <> #12:00:00 AM# Then
                                lblCompanyNameDateFiled.Text = Format(tbl(0)("coname_datefiled"), "dd/MM/yyyy HH:mm:ss")
                            Else
                                lblCompanyNameDateFiled.Text = ""
                            End If
                        Else
                            lblCompanyNameDateFiled.Text = ""
                        End If

                        If ClientManager_BLL.GlobalFunctions.NzBoolean(tbl(0)("regadd_cosec_change"), False) Then
                            cb_RegOfficeAddressChange.Checked = True
                        Else
                            cb_RegOfficeAddressChange.Checked = False
                        End If

                        If ClientManager_BLL.GlobalFunctions.NzBoolean(tbl(0)("regoffice_address_filed"), False) Then
                            cb_RegOfficeAddressChangeFiled.Checked = True
                        Else
                            cb_RegOfficeAddressChangeFiled.Checked = False
                        End If

                        ' Same missing-date test as the company name date above.
                        If IsDate(ClientManager_BLL.GlobalFunctions.NzDate(tbl(0)("regoffice_address_datefiled"), Date.MinValue)) Then
                            If (ClientManager_BLL.GlobalFunctions.NzDate(tbl(0)("regoffice_address_datefiled"), Date.MinValue)) <> #12:00:00 AM# Then
                                lblRegOfficeAddressChangeDateFiled.Text = Format(tbl(0)("regoffice_address_datefiled"), "dd/MM/yyyy HH:mm:ss")
                            Else
                                lblRegOfficeAddressChangeDateFiled.Text = ""
                            End If
                        Else
                            lblRegOfficeAddressChangeDateFiled.Text = ""
                        End If

                        If ClientManager_BLL.GlobalFunctions.NzBoolean(tbl(0)("accounts_refdate_datachanged"), False) Then
                            cb_AccountsReferenceDateChange.Checked = True
                        Else
                            cb_AccountsReferenceDateChange.Checked = False
                        End If

                        If ClientManager_BLL.GlobalFunctions.NzBoolean(tbl(0)("accounts_refdate_filed"), False) Then
                            cb_AccountsOfficeReferenceDateChangeFiled.Checked = True
                        Else
                            cb_AccountsOfficeReferenceDateChangeFiled.Checked = False
                        End If

                        ' Same missing-date test again, for the accounts reference date.
                        If IsDate(ClientManager_BLL.GlobalFunctions.NzDate(tbl(0)("accounts_refdate_datefiled"), Date.MinValue)) Then
                            If (ClientManager_BLL.GlobalFunctions.NzDate(tbl(0)("accounts_refdate_datefiled"), Date.MinValue)) <> #12:00:00 AM# Then
                                lblAccountsOfficeChangeDateFiled.Text = Format(tbl(0)("accounts_refdate_datefiled"), "dd/MM/yyyy HH:mm:ss")
                            Else
                                lblAccountsOfficeChangeDateFiled.Text = ""
                            End If
                        Else
                            lblAccountsOfficeChangeDateFiled.Text = ""
                        End If

                        ' The PSC flags are only touched when the column holds a value, so a
                        ' DBNull leaves the checkbox as it was. Unlike the three pairs above, no
                        ' filed-date label is set in this branch.
                        If Not IsDBNull(tbl(0)("pscevent_datachanged")) Then
                            If ClientManager_BLL.GlobalFunctions.NzBoolean(tbl(0)("pscevent_datachanged"), False) Then
                                cb_PSCEventChange.Checked = True
                            Else
                                cb_PSCEventChange.Checked = False
                            End If
                        End If

                        If Not IsDBNull(tbl(0)("pscevent_filed")) Then
                            If ClientManager_BLL.GlobalFunctions.NzBoolean(tbl(0)("pscevent_filed"), False) Then
                                cb_PSCEventFiled.Checked = True
                            Else
                                cb_PSCEventFiled.Checked = False
                            End If
                        End If

                    End If
                End If
            Else
                ' While loading, the snapshot is built from the form's typed tables instead of a
                ' new query. The writes to Origin_Company_Changes(0) below need this call to leave
                ' exactly one row to write into.
                InitialiseOriginCompanyChangesTable()

                If Not tbl_ClientStore Is Nothing Then
                    If tbl_ClientStore.Rows.Count > 0 Then
                        ' In this branch a flag is only ever set to True. A False or null value
                        ' leaves both the checkbox and the snapshot column untouched.
                        If tbl_ClientStore(0).Isconame_cosec_changeNull = False AndAlso tbl_ClientStore(0).coname_cosec_change = True Then
                            cb_CompanyNameChange.Checked = True
                            Origin_Company_Changes(0)("coname_cosec_change") = True
                        End If

                        ' The company-name filed flag and date are read inside the ClientStore
                        ' check. They are therefore skipped when tbl_ClientStore has no rows, even
                        ' if tbl_ClientCompanyFields has one.
                        If Not tbl_ClientCompanyFields Is Nothing Then
                            If tbl_ClientCompanyFields.Rows.Count > 0 Then
                                If tbl_ClientCompanyFields(0).Isconame_filedNull = False AndAlso tbl_ClientCompanyFields(0).coname_filed = True Then
                                    cb_CompanyNameChangeFiled.Checked = True
                                    Origin_Company_Changes(0)("coname_filed") = True
                                End If

                                If tbl_ClientCompanyFields(0).Isconame_datefiledNull = False Then
                                    If IsDate(tbl_ClientCompanyFields(0).coname_datefiled) Then
                                        lblCompanyNameDateFiled.Text = Format(tbl_ClientCompanyFields(0).coname_datefiled, "dd/MM/yyyy HH:mm:ss")
                                        ' The typed Date value goes into the snapshot, not the
                                        ' formatted label text.
                                        Origin_Company_Changes(0)("coname_datefiled") = tbl_ClientCompanyFields(0).coname_datefiled
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If

                If Not tbl_Contact Is Nothing Then
                    If tbl_Contact.Rows.Count > 0 Then
                        If tbl_Contact(0).Isregadd_cosec_changeNull = False AndAlso tbl_Contact(0).regadd_cosec_change = True Then
                            cb_RegOfficeAddressChange.Checked = True
                            Origin_Company_Changes(0)("regadd_cosec_change") = True
                        End If

                        ' Same nesting as the company name: the registered-office filed flag and
                        ' date are read only when tbl_Contact has a row.
                        If Not tbl_ClientCompanyFields Is Nothing Then
                            If tbl_ClientCompanyFields.Rows.Count > 0 Then
                                If tbl_ClientCompanyFields(0).Isregoffice_address_filedNull = False AndAlso tbl_ClientCompanyFields(0).regoffice_address_filed = True Then
                                    cb_RegOfficeAddressChangeFiled.Checked = True
                                    Origin_Company_Changes(0)("regoffice_address_filed") = True
                                End If

                                If tbl_ClientCompanyFields(0).Isregoffice_address_datefiledNull = False Then
                                    If IsDate(tbl_ClientCompanyFields(0).regoffice_address_datefiled) Then
                                        lblRegOfficeAddressChangeDateFiled.Text = Format(tbl_ClientCompanyFields(0).regoffice_address_datefiled, "dd/MM/yyyy HH:mm:ss")
                                        Origin_Company_Changes(0)("regoffice_address_datefiled") = tbl_ClientCompanyFields(0).regoffice_address_datefiled
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If

                If Not tbl_ClientCompanyFields Is Nothing Then
                    If tbl_ClientCompanyFields.Rows.Count > 0 Then
                        If tbl_ClientCompanyFields(0).Isaccounts_refdate_datachangedNull = False AndAlso tbl_ClientCompanyFields(0).accounts_refdate_datachanged = True Then
                            cb_AccountsReferenceDateChange.Checked = True
                            Origin_Company_Changes(0)("accounts_refdate_datachanged") = True
                        End If

                        If tbl_ClientCompanyFields(0).Isaccounts_refdate_filedNull = False AndAlso tbl_ClientCompanyFields(0).accounts_refdate_filed = True Then
                            cb_AccountsOfficeReferenceDateChangeFiled.Checked = True
                            Origin_Company_Changes(0)("accounts_refdate_filed") = True
                        End If

                        If tbl_ClientCompanyFields(0).Isaccounts_refdate_datefiledNull = False Then
                            If IsDate(tbl_ClientCompanyFields(0).accounts_refdate_datefiled) Then
                                lblAccountsOfficeChangeDateFiled.Text = Format(tbl_ClientCompanyFields(0).accounts_refdate_datefiled, "dd/MM/yyyy HH:mm:ss")
                                Origin_Company_Changes(0)("accounts_refdate_datefiled") = tbl_ClientCompanyFields(0).accounts_refdate_datefiled
                            End If
                        End If

                        ' PSC values are assigned directly rather than only on True. Here a stored
                        ' False does clear the checkbox, unlike the flags above.
                        If Not tbl_ClientCompanyFields(0).IsPSCEvent_datachangedNull Then
                            cb_PSCEventChange.Checked = tbl_ClientCompanyFields(0).PSCEvent_datachanged
                            Origin_Company_Changes(0)("pscevent_datachanged") = tbl_ClientCompanyFields(0).PSCEvent_datachanged
                        End If

                        If Not tbl_ClientCompanyFields(0).IsPSCEvent_filedNull Then
                            cb_PSCEventFiled.Checked = tbl_ClientCompanyFields(0).PSCEvent_filed
                            Origin_Company_Changes(0)("pscevent_filed") = tbl_ClientCompanyFields(0).PSCEvent_filed
                        End If


                        If Not tbl_ClientCompanyFields(0).IsPSCEvent_datefiledNull Then
                            If IsDate(tbl_ClientCompanyFields(0).PSCEvent_datefiled) Then
                                ' The PSC date reaches the label through the default
                                ' Date-to-String conversion, not the dd/MM/yyyy HH:mm:ss format
                                ' used for the other three dates.
                                lbl_PSCEvent_DateChanged.Text = tbl_ClientCompanyFields(0).PSCEvent_datefiled
                                Origin_Company_Changes(0)("pscevent_datefiled") = tbl_ClientCompanyFields(0).PSCEvent_datefiled
                            End If
                        End If

                    End If
                End If

            End If


        End If

    End Sub

    ''' <summary>
    ''' Shows or hides the Companies House tab's marker by image index: 0 picks the first image in
    ''' the tab control's image list and -1 shows none. It returns at once unless isCoSecAdded is
    ''' set, so a form without that flag never shows the marker.
    ''' </summary>
    Private Sub SetChangedIcon(ByVal bShow As Boolean)
        If isCoSecAdded = False Then Exit Sub

        If bShow Then
            tp_Companies_House.ImageIndex = 0
        Else
            tp_Companies_House.ImageIndex = -1
        End If
    End Sub

#Region "CheckChangesOnUI"
    ''' <summary>
    ''' Besides marking the form as edited, pushes the typed name straight to fCompany when that
    ''' object exists, so it sees the new name before any validation runs.
    ''' </summary>
    Private Sub tb_CompanyName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tb_CompanyName.TextChanged

        If bLoading Or Not isCoSecAdded Then Exit Sub

        bEdit = True

        If Not fCompany Is Nothing Then
            fCompany.ClientName = tb_CompanyName.Text
        End If
    End Sub

    ''' <summary>
    ''' The address parts only raise bEdit. The comparison with the stored register happens when the
    ''' box is left, in its Validating handler.
    ''' </summary>
    Private Sub tb_Premise_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tb_Premise.TextChanged
        If bLoading Then Exit Sub
        If Not isCoSecAdded Then Exit Sub

        bEdit = True
    End Sub

    Private Sub tb_Street_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tb_Street.TextChanged
        If bLoading Then Exit Sub
        If Not isCoSecAdded Then Exit Sub

        bEdit = True
    End Sub

    Private Sub tb_PostTown_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tb_PostTown.TextChanged
        If bLoading Then Exit Sub
        If Not isCoSecAdded Then Exit Sub

        bEdit = True
    End Sub

    Private Sub tb_County_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tb_County.TextChanged
        If bLoading Then Exit Sub
        If Not isCoSecAdded Then Exit Sub

        bEdit = True
    End Sub

    ''' <summary>
    ''' Validating fires as focus leaves the box. Only an existing client is compared with the
    ''' stored register. In any other mode bEdit is just cleared, so the flag does not carry over
    ''' into the next control that validates.
    ''' </summary>
    Private Sub tb_CompanyName_Validating_1(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles tb_CompanyName.Validating
        If MyMode = frm_CombRegister.Modes.EXISTING_CLIENT Then
            If Not bLoading Then
                If bEdit = True Then
                    checkCompanyNameChanges()
                    bEdit = False
                End If
            End If
        Else
            bEdit = False
        End If
    End Sub

    ''' <summary>
    ''' Both sides are upper-cased, so retyping the same name in another case counts as no change
    ''' and clears the prompt. It reads row 0 of tbl_CombinedRegister_Orig, so that table must hold
    ''' a row whenever an existing client is validated.
    ''' </summary>
    Private Sub checkCompanyNameChanges()
        If tbl_CombinedRegister_Orig(0).Item("companyname").ToString.ToUpper <> tb_CompanyName.Text.ToUpper Then
            SetChangedIcon(True)
            ' Puts a prompt against the change checkbox; the Else branch clears it again with an
            ' empty message.
            ChangeAction.SetError(cb_CompanyNameChange, "Please confirm the status change at Companies House.")
            cb_CompanyNameChange.Checked = True
        Else
            ' Reverting this field hides the tab marker without looking at the other tracked
            ' fields.
            SetChangedIcon(False)
            ChangeAction.SetError(cb_CompanyNameChange, "")
            cb_CompanyNameChange.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' All four address text boxes and the country combo route to the same checkUIAddressChanges
    ''' call, so leaving any of them after an edit runs one shared address check.
    ''' </summary>
    Private Sub tb_Premise_Validating_1(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles tb_Premise.Validating
        If MyMode = frm_CombRegister.Modes.EXISTING_CLIENT Then
            If Not bLoading Then
                If bEdit = True Then
                    checkUIAddressChanges()
                    bEdit = False
                End If
            End If
        Else
            bEdit = False
        End If
    End Sub

    Private Sub tb_Street_Validating_1(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles tb_Street.Validating
        If MyMode = frm_CombRegister.Modes.EXISTING_CLIENT Then
            If Not bLoading Then
                If bEdit = True Then
                    checkUIAddressChanges()
                    bEdit = False
                End If
            End If
        Else
            bEdit = False
        End If
    End Sub

    Private Sub tb_PostTown_Validating_1(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles tb_PostTown.Validating
        If MyMode = frm_CombRegister.Modes.EXISTING_CLIENT Then
            If Not bLoading Then
                If bEdit = True Then
                    checkUIAddressChanges()
                    bEdit = False
                End If
            End If
        Else
            bEdit = False
        End If
    End Sub

    Private Sub tb_County_Validating_1(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles tb_County.Validating
        If MyMode = frm_CombRegister.Modes.EXISTING_CLIENT Then
            If Not bLoading Then
                If bEdit = True Then
                    checkUIAddressChanges()
                    bEdit = False
                End If
            End If
        Else
            bEdit = False
        End If
    End Sub

    ''' <summary>
    ''' Same pattern as the address text boxes, applied to the country combo.
    ''' </summary>
    Private Sub MCountryCombo_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MCountryCombo.Validating
        If MyMode = frm_CombRegister.Modes.EXISTING_CLIENT Then
            If Not bLoading Then
                If bEdit = True Then
                    checkUIAddressChanges()
                    bEdit = False
                End If
            End If
        Else
            bEdit = False
        End If
    End Sub

    Private Sub tb_NextAccountsMadeUpTo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tb_NextAccountsMadeUpTo.TextChanged
        If bLoading Or Not isCoSecAdded Then Exit Sub

        ' When the box holds only the separators of its empty mask, nothing has been typed. That
        ' text is not counted as an edit, so tabbing through or clearing an empty box triggers no
        ' comparison.
        If tb_NextAccountsMadeUpTo.Text = "  /  /" Then
            Exit Sub
        End If
        bEdit = True
    End Sub

    Private Sub tb_NextAccountsMadeUpTo_Validating_1(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles tb_NextAccountsMadeUpTo.Validating
        If MyMode = frm_CombRegister.Modes.EXISTING_CLIENT Then
            If Not bLoading Then
                If bEdit Then
                    checkNextAccountsMadeUpTo()
                    bEdit = False
                End If
            End If
        Else
            bEdit = False
        End If
    End Sub


    ''' <summary>
    ''' Ticks the accounts reference date change box when the stored next-accounts value differs
    ''' from the box's text.
    ''' </summary>
    Private Sub checkNextAccountsMadeUpTo()
        ' Compares the stored column value with the box's text exactly as typed, with no date
        ' parsing. So the same date written in a different form from the stored one counts as a
        ' change.
        If tbl_CombinedRegister_Orig(0).Item("Next_ACS_MadeUpTo") <> tb_NextAccountsMadeUpTo.Text Then
            SetChangedIcon(True)
            ChangeAction.SetError(cb_AccountsReferenceDateChange, "Please confirm the status change at Companies House.")
            cb_AccountsReferenceDateChange.Checked = True
        Else
            SetChangedIcon(False)

            ChangeAction.SetError(cb_AccountsReferenceDateChange, "")
            cb_AccountsReferenceDateChange.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Same test as checkNextAccountsMadeUpTo, written inline. It handles validation of
    ''' ln_NextAccountsMadeUpTo but reads the text of tb_NextAccountsMadeUpTo.
    ''' </summary>
    Private Sub ln_NextAccountsMadeUpTo_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ln_NextAccountsMadeUpTo.Validating
        If MyMode = frm_CombRegister.Modes.EXISTING_CLIENT Then
            If Not bLoading Then
                If bEdit Then
                    'NextAccMadeUpTo
                    If tbl_CombinedRegister_Orig(0).Item("Next_ACS_MadeUpTo") <> tb_NextAccountsMadeUpTo.Text Then
                        SetChangedIcon(True)
                        ChangeAction.SetError(cb_AccountsReferenceDateChange, "Please confirm the status change at Companies House.")
                        cb_AccountsReferenceDateChange.Checked = True
                    Else
                        SetChangedIcon(False)

                        ChangeAction.SetError(cb_AccountsReferenceDateChange, "")
                        cb_AccountsReferenceDateChange.Checked = False
                    End If

                    bEdit = False
                End If
            End If
        Else
            bEdit = False
        End If
    End Sub

#End Region

#Region "Class Property Declarations"

    ''' <summary>
    ''' Working and baseline copies of the register row. The Validating checks compare controls
    ''' against row 0 of the _Orig table, never the working one.
    ''' </summary>
    Property tbl_CombinedRegister() As New ClientManager_DAL.ds_ClientManager.CombinedRegisterDataTable
    Property tbl_CombinedRegister_Orig() As New ClientManager_DAL.ds_ClientManager.CombinedRegisterDataTable

    ''' <summary>
    ''' Public field, so code outside this class can read or replace this copy directly.
    ''' </summary>
    Public tbl_CombinedRegister_OrgCopy As New ClientManager_DAL.ds_ClientManager.CombinedRegisterDataTable
    Dim tb_CareOf As New TextBox
    ''' <summary>
    ''' Starts True so that control events raised while InitializeComponent runs exit early; the
    ''' constructor clears it.
    ''' </summary>
    Dim bLoading As Boolean = True

#End Region

#Region "Initialise Form Object"

    ''' <summary>
    ''' Builds the designer controls and sets the form icon. It then sets report visibility from the
    ''' user's rights: with PMDebugReports on, the whole reports ribbon tab is shown or hidden,
    ''' otherwise only the reports group. Finally it creates the PSC coordination object.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        Icon = My.Resources.PracticeManager

        ' Add any initialization after the InitializeComponent() call.
        bEdit = False
        ' Cleared only after InitializeComponent, so text values set by the designer have not
        ' raised bEdit or triggered any comparison.
        bLoading = False

        rbtn_ClientReports.Visible = True
        If ModGlobal.PMDebugReports Then
            ribTab_Reports.Visible = ClientManager_BLL.ClsUser.CanUseAtLeastOneReport
        Else
            rGrp_Reports.Visible = ClientManager_BLL.ClsUser.CanUseAtLeastOneReport
        End If

        m_PSCManager = New ClientManager_BLL.PSCs.PSCCoordination

    End Sub

#End Region

End Class
