' Part of the person maintenance form. It fills a person row's service address from its address
' type and merges downloaded legal-form and governing-law values into the form's
' download-difference list. It also drives the save. InitLoad prepares the form, clears
' Session_Changes and sets bCSActive, which ProcessSaveData reads later, so InitLoad has to run
' first. ProcessSaveData validates, runs the PSC condition checks, asks about Companies House
' forms and saves, then passes three flags to CheckAndFileChanges, which queues officer and PSC
' forms into one list, shows the form generator and writes back filing flags.
Imports ClientManager_BLL
Imports ClientManager_DAL
Imports System.Data.OleDb
Imports System.Windows.Forms
Imports System.Runtime.InteropServices
Imports System.Security.Permissions
Imports Janus.Windows.GridEX
Imports System.ComponentModel
Imports System.ComponentModel.DataAnnotations
Imports CompanySecretary_APP.MandatoryFieldExtensions
Partial Public Class FrmPersonMaintain
    Inherits System.Windows.Forms.Form

#Region "private class variables, properties"

    'Declare a CVOfficers BLL object
    'Declare a CVOfficers DataTable object

    'Declare a PersonRow object

    'Done introduce update flag because may need to override coding or invoke extra coding if just updating.

    'Related to Holdings.

#End Region

#Region "populate tobefiled comboboxes"

    ''' <summary>
    ''' Sets the six Service* fields of crow from the source chosen by OfficerAddressType, turning
    ''' null source fields into empty strings, so every branch leaves all six fields non-null. Any
    ''' other type code clears all six.
    ''' </summary>
    Public Sub SetOfficerDetails(crow As ds_ClientManager.PersonRow)
        Select Case crow.OfficerAddressType
            Case "OTH"
                Try
                    'Retrieve Service Address from the Companies Addresses table (just in case the Service Address has been defined)
                    tbl_CVCompanyAddresses = oCVCompanyAddressesBLL.GetBy_CompanyID(_OfficerKey)
                    If tbl_CVCompanyAddresses.Count > 0 Then
                        'the company : row exists : populate local fields from this row
                        If tbl_CVCompanyAddresses.Item(0).IsAddress1Null Then
                            crow.ServiceAdd1 = String.Empty
                        Else
                            crow.ServiceAdd1 = tbl_CVCompanyAddresses.Item(0).Address1
                        End If

                        If tbl_CVCompanyAddresses.Item(0).IsAddress2Null Then
                            crow.ServiceAdd2 = String.Empty
                        Else
                            crow.ServiceAdd2 = tbl_CVCompanyAddresses.Item(0).Address2
                        End If

                        If tbl_CVCompanyAddresses.Item(0).IsPostTownNull Then
                            crow.ServiceTown = String.Empty
                        Else
                            crow.ServiceTown = tbl_CVCompanyAddresses.Item(0).PostTown
                        End If

                        If tbl_CVCompanyAddresses.Item(0).IsCountyNull Then
                            crow.ServiceCounty = String.Empty
                        Else
                            crow.ServiceCounty = tbl_CVCompanyAddresses.Item(0).County
                        End If

                        If tbl_CVCompanyAddresses.Item(0).IsPostcodeNull Then
                            crow.ServicePostcode = String.Empty
                        Else
                            crow.ServicePostcode = tbl_CVCompanyAddresses.Item(0).Postcode
                        End If

                        ' Country falls back to UNDEF when it is null or empty, unlike the other
                        ' fields here and unlike the no-row branch below, which leaves the country
                        ' empty.
                        If tbl_CVCompanyAddresses.Item(0).IsCountryNull Then
                            crow.ServiceCountry = "UNDEF"
                        ElseIf tbl_CVCompanyAddresses.Item(0).Country = "" Then
                            crow.ServiceCountry = "UNDEF"
                        Else
                            crow.ServiceCountry = tbl_CVCompanyAddresses.Item(0).Country
                        End If


                    Else
                        'no address row : clear all address fields
                        crow.ServiceAdd1 = String.Empty
                        crow.ServiceAdd2 = String.Empty
                        crow.ServiceTown = String.Empty
                        crow.ServiceCounty = String.Empty
                        crow.ServicePostcode = String.Empty
                        crow.ServiceCountry = String.Empty
                    End If
                Catch ex As Exception
                    ' Rethrows with the original stack trace, so a data-layer failure reaches the
                    ' caller unchanged.
                    Throw
                End Try


            ' Residential type copies the row's own home address into the service address, mapping
            ' CountryOfResidence to ServiceCountry; a null country becomes empty, not UNDEF.
            Case "RES"

                If crow.IsAdd1Null Then
                    crow.ServiceAdd1 = String.Empty
                Else
                    crow.ServiceAdd1 = crow.Add1
                End If

                If crow.IsAdd2Null Then
                    crow.ServiceAdd2 = String.Empty
                Else
                    crow.ServiceAdd2 = crow.Add2
                End If

                If crow.IsTownNull Then
                    crow.ServiceTown = String.Empty
                Else
                    crow.ServiceTown = crow.Town
                End If

                If crow.IsCountyNull Then
                    crow.ServiceCounty = String.Empty
                Else
                    crow.ServiceCounty = crow.County
                End If

                If crow.IsPostcodeNull Then
                    crow.ServicePostcode = String.Empty
                Else
                    crow.ServicePostcode = crow.Postcode
                End If

                If crow.IsCountryOfResidenceNull Then
                    crow.ServiceCountry = String.Empty
                Else
                    crow.ServiceCountry = crow.CountryOfResidence
                End If

            Case "REG"
                ' Registered office type puts General.CustomerGlobal.RegOfficeText in the first
                ' service line for a human and clears the rest; for a non-human it clears all six
                ' fields.
                If _IsHuman Then

                    crow.ServiceAdd1 = General.CustomerGlobal.RegOfficeText
                    crow.ServiceAdd2 = String.Empty
                    crow.ServiceTown = String.Empty
                    crow.ServiceCounty = String.Empty
                    crow.ServicePostcode = String.Empty
                    crow.ServiceCountry = String.Empty
                Else

                    crow.ServiceAdd1 = String.Empty
                    crow.ServiceAdd2 = String.Empty
                    crow.ServiceTown = String.Empty
                    crow.ServiceCounty = String.Empty
                    crow.ServicePostcode = String.Empty
                    crow.ServiceCountry = String.Empty
                End If
            Case Else
                'undefined type

                crow.ServiceAdd1 = String.Empty
                crow.ServiceAdd2 = String.Empty
                crow.ServiceTown = String.Empty
                crow.ServiceCounty = String.Empty
                crow.ServicePostcode = String.Empty
                crow.ServiceCountry = String.Empty

        End Select

    End Sub

#End Region


    ''' <summary>
    ''' Runs unless the form is in SHAREHOLDER mode for a record that is neither an additional PSC
    ''' nor has a PSCKey. When the within-EEA box is ticked, the governing-law and legal-form change
    ''' flags are unticked and their ChangeAction errors cleared; SetTabPins runs whether the box is
    ''' ticked or not.
    ''' </summary>
    Private Sub Init_WithinEEAControls(bEnable As Boolean)
        If Not _MyMode = Modes.SHAREHOLDER OrElse PSCAdditional OrElse PSCKey <> 0 Then
            If cb_WithinTheEEA.Checked Then
                cb_GovLaw_DataChanged.Checked = False
                cb_LegalForm_DataChanged.Checked = False

                ChangeAction.SetError(cb_GovLaw_DataChanged, "")
                ChangeAction.SetError(cb_LegalForm_DataChanged, "")

            End If
            SetTabPins()

        End If


    End Sub

    ''' <summary>
    ''' Merges the legal-form and governing-law download differences after a Companies House
    ''' download that found the officer. It returns at once while bLoading or bUpdate is set, and
    ''' the save code raises bLoading while it ticks checkboxes.
    ''' </summary>
    Public Sub ProcessDownloadedEEA()
        'Process EEA where 'not within EEA'
        If bLoading OrElse bUpdate Then Exit Sub
        If Not (Is_Download AndAlso CHOfficerFound) Then Exit Sub
        Dim bExistingPerson As Boolean = False
        Dim cb_EEA As New CheckBox

        Select Case _MyMode
            Case FrmPersonMaintain.Modes.PSC
                ' In PSC mode bExistingPerson, passed to Set_CHView, is True only when OfficerKey
                ' is 0. In other modes it is True only for an additional PSC whose PSCKey is 0,
                ' and otherwise it stays False.
                bExistingPerson = (OfficerKey = 0)
            Case Else
                If PSCAdditional Then bExistingPerson = (PSCKey = 0)
        End Select

        ' Picks the difference source in this order: a copy of the binding list, then the plain
        ' list, then a new empty list. The Find calls below therefore never run on Nothing.
        Dim lstOfficerDDiffs As List(Of ClientManager_BLL.DownloadDifference)
        If m_bindlstOfficerDDiffs IsNot Nothing Then
            lstOfficerDDiffs = m_bindlstOfficerDDiffs.ToList
        ElseIf Not m_lstOfficerDDiffs Is Nothing Then
            lstOfficerDDiffs = m_lstOfficerDDiffs
        Else : lstOfficerDDiffs = New List(Of DownloadDifference)
        End If
        Dim cr_dd_Legal_Form As DownloadDifference = lstOfficerDDiffs.Find(Function(x) x.FieldName = Utility.OfficerFields.OfficerLegalForm.ToString)
        Dim cr_dd_Gov_Law As DownloadDifference = lstOfficerDDiffs.Find(Function(x) x.FieldName = Utility.OfficerFields.OfficerGovLaw.ToString)
        ' When no legal-form difference exists but the textbox holds text, the field is marked as
        ' a download view and a new difference is built from the textbox text and
        ' pOfficer.OfficerLegalForm. With an empty textbox nothing is marked and the local stays
        ' Nothing. Governing law below follows the same pattern.
        If cr_dd_Legal_Form Is Nothing Then
            If Not String.IsNullOrEmpty(tb_LegalForm.Text) Then
                General.DownloadView.Set_CHView(tb_LegalForm, ToolTip1, bExistingPerson)
                cr_dd_Legal_Form = New DownloadDifference("Officer", Utility.OfficerFields.OfficerLegalForm, tb_LegalForm.Text, pOfficer.OfficerLegalForm, 0)
            End If
        Else
            General.DownloadView.Set_CHView(tb_LegalForm, ToolTip1, bExistingPerson)
        End If
        If cr_dd_Gov_Law Is Nothing Then
            If Not String.IsNullOrEmpty(tb_GoverningLaw.Text) Then
                General.DownloadView.Set_CHView(tb_GoverningLaw, ToolTip1, bExistingPerson)
                cr_dd_Gov_Law = New DownloadDifference("Officer", Utility.OfficerFields.OfficerGovLaw, tb_GoverningLaw.Text, pOfficer.OfficerGovLaw, 0)
            End If
        Else
            General.DownloadView.Set_CHView(tb_GoverningLaw, ToolTip1, bExistingPerson)
        End If

        ' With a binding list present, each difference is toggled: one the list already contains
        ' is marked Dirty and removed, and any other is marked clean and added. A difference found
        ' above came from a copy of this list, so it is removed; one built above is added unless
        ' the list already reports containing it.
        If Not m_bindlstOfficerDDiffs Is Nothing Then
            If Not cr_dd_Legal_Form Is Nothing Then
                If m_bindlstOfficerDDiffs.Contains(cr_dd_Legal_Form) Then
                    cr_dd_Legal_Form.Dirty = True
                    m_bindlstOfficerDDiffs.Remove(cr_dd_Legal_Form)
                Else
                    cr_dd_Legal_Form.Dirty = False
                    m_bindlstOfficerDDiffs.Add(cr_dd_Legal_Form)
                End If
            End If
            If Not cr_dd_Gov_Law Is Nothing Then
                If m_bindlstOfficerDDiffs.Contains(cr_dd_Gov_Law) Then
                    cr_dd_Gov_Law.Dirty = True
                    m_bindlstOfficerDDiffs.Remove(cr_dd_Gov_Law)
                Else
                    cr_dd_Gov_Law.Dirty = False
                    m_bindlstOfficerDDiffs.Add(cr_dd_Gov_Law)
                End If
            End If
        Else
            ' Without a binding list, the list is built from lstOfficerDDiffs. That list holds
            ' only differences that were already stored, because the ones built above exist only
            ' in the locals.
            PopulateOfficerDDiffBindingList(lstOfficerDDiffs)
        End If
        DDiffBindListRefetch()
    End Sub

#Region "Save/Update - Central Method"
    ''' <summary>
    ''' Central save. It returns True when the save did not go ahead and False after a save. For
    ''' example, IsValid returning False leaves bValid False, the warning is shown and the result is
    ''' True.
    ''' </summary>
    Public Function ProcessSaveData() As Boolean
        Dim bValid As Boolean
        Try

            ' Clears error marks left from an earlier attempt before IsValid runs.
            Me.ErrorProvider1.Clear()
            bValid = Me.IsValid
            ' These flags reach CheckAndFileChanges as bSkipOff (bChangeNotice), bSkipPSC
            ' (bChangeCancel) and bAppoint (bChangePSC08Filed). bFiled set to True skips every
            ' Companies House prompt.
            Dim bChangeNotice As Boolean
            Dim bChangeCancel As Boolean
            Dim bFiled As Boolean
            Dim bChangePSC08Filed As Boolean

            If bValid Then
                'if isDirty - check - do we need to check date fields and text fields for both Add Person and Edit.
                If (_MyMode = Modes.PSC AndAlso Not PersonKey = 0) OrElse
                    (Not PSCKey = 0 OrElse PSCAdditional) Then

                    ' Each PSC check runs only if the one before it passed. A False from any of
                    ' them leaves bValid False, skips the save entirely and makes the method
                    ' return True without showing the validation message.
                    bValid = HasAnsweredAtLeastOneCondition()
                    If bValid Then
                        bValid = PSCCeasedWarn()
                        If bValid Then
                            SetConditionsOnCeased()
                        End If
                    End If
                End If
                If bValid Then
                    Dim bPartnerOfficer As Boolean
                    ' Officer and charity-officer modes take bPartnerOfficer from the client
                    ' type's Companies House filing test. Every other mode treats it as True, so
                    ' only those two modes can skip the prompts on this ground.
                    If (_MyMode = Modes.CHARITYOFFICER OrElse _MyMode = Modes.OFFICER) Then
                        bPartnerOfficer = IsCHFilingType(General_SelectedClient.Type)
                    Else
                        bPartnerOfficer = True
                    End If

                    ' bFiled starts True only when the organisation row has Appointed_Filed set.
                    ' For an additional PSC it is forced back to False when there is no PSCOrigin,
                    ' or when PSCOrigin is explicitly unfiled.
                    If Not cOrgRow Is Nothing Then
                        If Not cOrgRow.IsAppointed_FiledNull AndAlso cOrgRow("Appointed_Filed") = True Then
                            bFiled = True
                        End If
                    End If

                    If PSCAdditional Then

                        If Not PSCOrigin Is Nothing Then
                            If Not PSCOrigin.IsAppointed_FiledNull AndAlso PSCOrigin("Appointed_Filed") = False Then
                                bFiled = False
                            End If
                        Else
                            bFiled = False
                        End If
                    End If

                    ' The listed modes, an inactive company secretarial job (bCSActive, set in
                    ' InitLoad) and a client type that fails the filing test all mark the record
                    ' filed, so none of the prompts below appear.
                    If _MyMode = Modes.SHAREHOLDER OrElse _MyMode = Modes.ALLROLES OrElse _
                   _MyMode = Modes.PARTNERSHIPMEMBER OrElse _MyMode = Modes.TRUSTEE _
                   OrElse _MyMode = Modes.CONTACT _
                   OrElse Not bCSActive OrElse Not bPartnerOfficer Then
                        bFiled = True
                    End If

                    If Not bFiled Then
                        If Me.UiLinks.TabPages.Item("tp_PSC").TabVisible Then 'PSC
                            ' PSC prompts apply to three cases: an existing person whose PSC
                            ' appointment changed, a person with no officer record yet, and a new
                            ' additional PSC on an existing officer.
                            If (cb_Appointed_DataChangedPSC.Checked AndAlso Not PersonKey = 0) OrElse
                            (OfficerKey = 0 AndAlso Not PersonKey = 0) OrElse
                            (Not OfficerKey = 0 AndAlso PSCKey = 0 AndAlso PSCAdditional) Then

                                If Not cb_Appointed_FiledPSC.Checked And cb_Appointed_DataChangedPSC.Checked Then
                                    'here need to be answer a question
                                    If General_SelectedClient.PSCRegisterAtCH Or ModGlobal.PMDebugPSC062017 Then
                                        Dim ResType As MsgBoxResult = MsgBox("Do you want to generate a notification form for filing at Companies House?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Notification of a PSC")
                                        ' Processes pending window messages after the dialog
                                        ' closes, before the next dialog or the save runs.
                                        System.Windows.Forms.Application.DoEvents()
                                        If ResType = Microsoft.VisualBasic.MsgBoxResult.No Then

                                            Dim dr As Microsoft.VisualBasic.MsgBoxResult = MsgBox("Has Companies House been previously notified of PSC(" & tb_Tobefiledas & ") for this company?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Notification of a PSC")
                                            System.Windows.Forms.Application.DoEvents()
                                            If dr = Microsoft.VisualBasic.MsgBoxResult.Yes Then

                                                ' bLoading is raised around these checkbox writes,
                                                ' so ProcessDownloadedEEA returns at once if it is
                                                ' reached meanwhile. The PSC is then recorded as
                                                ' already notified, with no form wanted.
                                                bLoading = True
                                                cb_Appointed_DataChangedPSC.Checked = False
                                                cb_Appointed_FiledPSC.Checked = True
                                                bPSCFiled = True
                                                bLoading = False
                                            Else
                                                ' Declining both questions sets bChangeCancel, which
                                                ' skips the PSC step in CheckAndFileChanges. The
                                                ' change flag stays ticked only when a PSC status is
                                                ' selected (non-zero).
                                                bChangeCancel = True
                                                If cbo_PSCStatus.SelectedValue <> 0 Then
                                                    cb_Appointed_DataChangedPSC.Checked = True
                                                Else
                                                    cb_Appointed_DataChangedPSC.Checked = False
                                                End If
                                            End If
                                        Else
                                            cb_Appointed_DataChangedPSC.Checked = True
                                            bChangePSC08Filed = True
                                        End If
                                    Else
                                        bChangePSC08Filed = True
                                    End If
                                Else
                                    ' When the PSC is already filed or unchanged, PSC filing is
                                    ' skipped; if no status is selected, the PSC event change flag
                                    ' is ticked instead.
                                    bChangeCancel = True
                                    If cbo_PSCStatus.SelectedValue = 0 Then
                                        cb_PSCEvent_DataChanged.Checked = True
                                    End If
                                End If
                            Else
                                ' Outside the three prompt cases, a new additional PSC or a new
                                ' PSC-mode officer with no status selected still gets its event
                                ' flag ticked.
                                If cbo_PSCStatus.SelectedValue = 0 And
                                ((PSCKey = 0 AndAlso PSCAdditional) Or (OfficerKey = 0 And MyMode = Modes.PSC)) Then
                                    cb_PSCEvent_DataChanged.Checked = True
                                End If

                            End If
                        Else
                            ' With the PSC tab hidden there is nothing to notify, so the PSC step
                            ' is skipped.
                            bChangeCancel = True
                        End If


                        If Me.UiLinks.TabPages.Item("uiofficer").TabVisible Then 'Officer
                            ' Officer prompts run for a changed appointment, or for a new officer
                            ' on an existing person, and only while the appointment is not marked
                            ' filed.
                            If cb_Appointed_DataChanged.Checked OrElse (_OfficerKey = 0 AndAlso Not PersonKey = 0) Then
                                If Not cb_Appointed_Filed.Checked Then
                                    'here need to be answer a question
                                    Dim ResType As MsgBoxResult = MsgBox("Do you want to generate an appointment form for filing at Companies House?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Appoint Officer")
                                    System.Windows.Forms.Application.DoEvents()
                                    If ResType = Microsoft.VisualBasic.MsgBoxResult.No Then

                                        Dim dr As Microsoft.VisualBasic.MsgBoxResult = MsgBox("Has this officer(" & tb_Tobefiledas & ") been previously appointed at Companies House as an officer for this company?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Appoint Officer")
                                        System.Windows.Forms.Application.DoEvents()
                                        If dr = Microsoft.VisualBasic.MsgBoxResult.Yes Then

                                            bLoading = True
                                            cb_Appointed_DataChanged.Checked = False
                                            cb_Appointed_Filed.Checked = True
                                            bLoading = False
                                        Else
                                            ' bChangeNotice makes CheckAndFileChanges skip
                                            ' outstanding officer changes. When bChangeCancel is
                                            ' also set, the whole filing step is skipped.
                                            bChangeNotice = True
                                            cb_Appointed_DataChanged.Checked = True
                                        End If
                                    Else
                                        cb_Appointed_DataChanged.Checked = True
                                        ' Choosing to generate the appointment form also sets
                                        ' bChangePSC08Filed, which reaches CheckAndFileChanges as
                                        ' bAppoint.
                                        bChangePSC08Filed = True
                                    End If
                                End If
                            End If
                        End If


                    End If

                    'Introduce accurate way of checking diary form generation requirements when addition of new person:-
                    CheckSave()
                    ' CheckSave runs first. SaveData is reached whatever the user answered above,
                    ' so the answers change what is filed but not what is stored.
                    SaveData()

                    ' Only existing officers outside PSC mode sync SharesKey. The officer type is
                    ' read from the first row of tbl_CVofficers, so that table must hold at least
                    ' one row here; the joint-holdings result is passed along with it.
                    If _OfficerKey <> 0 AndAlso Not _MyMode = Modes.PSC Then
                        Dim bHasJointHoldings As Boolean = JointShareHoldingsHasRows()
                        SharesKey = Me.oCVofficersBLL.Reflect_OfficerID(General_SelectedClient.RefNo, PersonKey, _OfficerKey,
                                                                        SharesKey, tbl_CVofficers.Rows(0)("OfficerTypeID"),
                                                                        bHasJointHoldings)
                    End If

                    If COSEC_License.Active Then

                        ' Filing is skipped only when both the officer and the PSC steps were
                        ' declined. For example, bChangeCancel True with bChangeNotice False still
                        ' runs the officer step alone.
                        If Not (bChangeCancel And bChangeNotice) Then
                            CheckAndFileChanges(bChangePSC08Filed, bChangeNotice, bChangeCancel)
                        End If

                    End If

                    ' RefreshData runs after every completed save, whether or not any forms were
                    ' generated.
                    RefreshData()
                End If

            Else
                'Validating after first Store.
                MessageBox.Show("Please correct the highlighted validation errors before continuing.", "Validation", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                SetFocusToFirstErrored()
            End If
        Catch ex As Exception
            Throw
        End Try
        Return Not bValid
    End Function

    ''' <summary>
    ''' Collects outstanding officer and PSC forms into fSrf, shows them through a single form
    ''' generator call, then writes back filing flags for the forms handled. bSkipOff and bSkipPSC
    ''' drop the officer or PSC step, and bAppoint is passed to both the officer processing and the
    ''' generator.
    ''' </summary>
    Private Sub CheckAndFileChanges(bAppoint As Boolean, bSkipOff As Boolean, bSkipPSC As Boolean)
        Try
            Cursor.Current = Cursors.WaitCursor
            Dim oPCHFactory As New General_ChangesFactory
            Dim DTs_OPS As New DataTable, DTs_CHO As New DataTable
            Dim fSrf As New List(Of General.FormAction)
            ' ChangeSrfDataPresent is a code passed to ShowFormGenerator: 0 means nothing queued
            ' yet, 1 officer forms queued, 2 PSC forms without officer forms, and 3 both.
            ' DataPresent is False converted to 0.
            Dim DataPresent As Long = False
            Dim ChangeSrfDataPresent As Long = DataPresent
            Dim bPSCsDataPresent As Boolean = False
            Dim sNewPersonID As Long
            Dim sNewChangeID As Long

            Dim sMessage As String = String.Empty
            If Not bSkipOff Then
                ' Officer forms are appended to fSrf, and the two tables filled here go on to
                ' ShowFormGenerator. Session_Changes, cleared in InitLoad, is passed to every
                ' factory call in this method.
                oPCHFactory.ProcessAllOutstandingOfficerChanges(_RefNoIn, fSrf, DTs_OPS, DTs_CHO, "", -10, -10, False, Session_Changes, bAppoint,
                                                                _MyMode = Modes.ALLROLES)
                If fSrf.Count > 0 Then ChangeSrfDataPresent = 1
                ' This ID is what the PSC-mode calls below receive; if the officer step is skipped
                ' it stays 0 there.
                If _MyMode = Modes.PSC Then
                    sNewPersonID = OfficerKey
                ElseIf PSCKey <> 0 OrElse PSCAdditional Then
                    sNewPersonID = PSCKey   'fixed bug - Edit person did not create new form246a.
                End If
            End If
            If Not bSkipPSC Then

                'Process PSCs
                If _MyMode = Modes.PSC Then
                    ' The debug flag switches to the 062017 processing, which takes a PSC-shaped
                    ' row built from the person and officer rows. That call passes False where the
                    ' older call passes the negated PSCRegisterAtCH. PSCDownload is passed only
                    ' for a download that produced one.
                    If PMDebugPSC062017 Then
                        Dim transPerson As DataRow = clsPSCChangeManager.Transform_PersonAndOfficerRowToPSCDataRow(General_SelectedClient.RefNo, PersonKey, OfficerKey, _IsHuman, cOrgRow)
                        If Is_Download AndAlso PSCDownload IsNot Nothing Then
                            bPSCsDataPresent = oPCHFactory.ProcessPSCEntity062017(0, sNewPersonID, Person_Key, fSrf, True, False, Session_Changes, PSCDownload, transPerson)
                        Else
                            bPSCsDataPresent = oPCHFactory.ProcessPSCEntity062017(0, sNewPersonID, Person_Key, fSrf, True, False, Session_Changes, , transPerson)
                        End If
                    Else
                        If Is_Download AndAlso PSCDownload IsNot Nothing Then
                            bPSCsDataPresent = oPCHFactory.ProcessPSCEntity(0, sNewPersonID, Person_Key, fSrf, True, Not General_SelectedClient.PSCRegisterAtCH, Session_Changes, PSCDownload)
                        Else
                            bPSCsDataPresent = oPCHFactory.ProcessPSCEntity(0, sNewPersonID, Person_Key, fSrf, True, Not General_SelectedClient.PSCRegisterAtCH, Session_Changes, )
                        End If
                    End If
                    ' In PSC mode the code is raised only outside debug mode, only when the client
                    ' does not register PSCs at Companies House, and only when the list holds
                    ' forms. A prior 1 becomes 3; otherwise it becomes 2.
                    If bPSCsDataPresent AndAlso Not PMDebugPSC062017 Then
                        If Not General_SelectedClient.PSCRegisterAtCH AndAlso fSrf.Count > 0 Then
                            If ChangeSrfDataPresent = 0 Then
                                ChangeSrfDataPresent = 2
                            Else
                                ChangeSrfDataPresent = 3
                            End If
                        End If
                    End If
                Else
                    If PMDebugPSC062017 Then
                        Dim transPerson As DataRow = clsPSCChangeManager.Transform_PersonAndOfficerRowToPSCDataRow(General_SelectedClient.RefNo, PersonKey, OfficerKey, _IsHuman, cOrgRow, PSCOrigin)
                        ' Other modes process by _RefNoIn with a zero person ID, and here the
                        ' transformed row also takes PSCOrigin.
                        bPSCsDataPresent = oPCHFactory.ProcessPSCEntity062017(0, 0, _RefNoIn, fSrf, True, False, Session_Changes, , transPerson)
                    Else
                        bPSCsDataPresent = oPCHFactory.ProcessPSCEntity(0, 0, _RefNoIn, fSrf, True, Not General_SelectedClient.PSCRegisterAtCH, Session_Changes)
                    End If
                    ' Unlike in PSC mode, this update also runs with the debug flag set.
                    ' fSrf.Count includes officer forms, so the code becomes 2 only when the
                    ' officer step queued none.
                    If bPSCsDataPresent AndAlso Not General_SelectedClient.PSCRegisterAtCH AndAlso fSrf.Count > 0 Then
                        If ChangeSrfDataPresent = 0 Then
                            ChangeSrfDataPresent = 2
                        Else
                            ChangeSrfDataPresent = 3
                        End If
                    End If
                End If

                ' The ID is reset after PSC processing: OfficerKey in PSC mode, PSCKey for a PSC
                ' record, else -10. When bSkipPSC is True this block is skipped, so the ID from
                ' the officer step stays, or 0 if that step was skipped too.
                If _MyMode = Modes.PSC Then
                    sNewPersonID = OfficerKey
                ElseIf PSCKey <> 0 OrElse PSCAdditional Then
                    sNewPersonID = PSCKey   'fixed bug - Edit person did not create new form246a.
                Else : sNewPersonID = -10
                End If
            End If


            If fSrf.Count > 0 Then

                ' The generator runs only when some step queued a form, and the flag write-back
                ' below needs its result to be above zero.
                If oPCHFactory.ShowFormGenerator(_RefNoIn, fSrf, DTs_OPS, DTs_CHO, "", -10, sNewPersonID,
                                                 False, Session_Changes, bAppoint, _MyMode = Modes.ALLROLES, , , ChangeSrfDataPresent) > 0 Then

                    ' Aggregates the PSC08/PSC09 family: any unsent form sets 2, which then
                    ' sticks, and otherwise a sent form sets 1. For example, sent then unsent
                    ' gives 1 then 2, while unsent then sent stays 2. The single PSC08 update
                    ' below therefore runs only when every such form was sent.
                    Dim PSC08After_InformationGenered As Integer = 0
                    For Each iSingleForm As General.FormAction In fSrf
                        Select Case iSingleForm.FormName.ToLower
                            Case "psc08", "psc09", "llpsc08", "llpsc09"
                                If Not iSingleForm.Form_CH_Sent Then PSC08After_InformationGenered = 2 Else If PSC08After_InformationGenered <> 2 Then PSC08After_InformationGenered = 1
                            Case Else
                                ' Every other form updates the PSC change flags individually,
                                ' using its own name and sent state.
                                clsPSCChangeManager.UpdateTHIS_PSCs_ChangeFlags(PersonKey, sNewPersonID, Not IsHuman, iSingleForm.FormName, iSingleForm.Form_CH_Sent, sNewChangeID)
                        End Select
                    Next
                    If PSC08After_InformationGenered = 1 Then clsPSCChangeManager.UpdateTHIS_PSCs_ChangeFlags(PersonKey, sNewPersonID, Not IsHuman, "PSC08", True, sNewChangeID)


                    ' Condition status moves to submitted only when the filed forms include ones
                    ' carrying conditions and sNewPersonID is non-zero.
                    If CHFiler.CHFiler_PSC.PSCFormsWithConditionsFiled(fSrf) AndAlso sNewPersonID <> 0 Then
                        clsConditionManager.SetPSCConditionsToSubmitted(sNewPersonID)
                    End If
                    'Restrictions on one PSC can be extended to next PSC 
                    CHFiler.CHFiler_PSC.PSCRestrictionsNoticeFiled_UpdatePSCs(fSrf)
                    ' With a restriction signal pending, the reason chosen in cbo_WithdrawalReason
                    ' is saved onto the change row for m_LastRestrictionRefNo. This happens only
                    ' when ValidateWithdrawalReason(False) accepts it.
                    If m_RestrictionsSignal AndAlso ValidateWithdrawalReason(False) Then
                        Dim pscr As New clsPSCChangeRow(m_LastRestrictionRefNo)
                        pscr.WithdrawalReason = cbo_WithdrawalReason.SelectedValue
                        pscr.Save()
                    End If
                End If
            End If

        Catch ex As Exception
            Throw
        Finally
            ' Restores the normal cursor both on success and on rethrow.
            Cursor.Current = Cursors.Default
        End Try

    End Sub

#End Region


#Region "Form Initialisation"
    ''' <summary>
    ''' Prepares the form for an existing or a new person; a non-zero _RefNoIn becomes PersonKey,
    ''' and PersonKey picks the branch. bCSActive is set last from the licence and _HasCSJob, and
    ''' ProcessSaveData reads it.
    ''' </summary>
    Public Sub InitLoad()
        If Not _RefNoIn = 0 Then PersonKey = _RefNoIn
        ' Empties the session change list that CheckAndFileChanges passes to the factory, so it
        ' starts empty for this person.
        Session_Changes.Clear()
        Me.cmdLocked.Visible = False

        If Not PersonKey = 0 Then
            ' The lock button shows only for an existing person opened under the user code
            ' administrator, compared without regard to case.
            If ClsUser.sUserCode.ToLower = "administrator" Then
                cmdLocked.Visible = True
            End If
            ProcessExistingPerson()
            ' Archived entries are removed from the list unless the person's own status is
            ' Archived.
            If Not cboStatus.Text = "Archived" Then RemoveArchivedFromList()
            ReportsGroup()
            rGrp_Edit.Visible = False
        Else
            ProcessNewPerson()
            rgrp_Move.Visible = False
            rgrp_CMove.Visible = False
            BtArchive.Visible = False
            rbtn_CArchive.Visible = False
            ' PersonKey was zero on entering this branch, so this test holds only if
            ' ProcessNewPerson set a key for a downloaded record. In that case the PSC tab, or the
            ' officer tab at index 1, is opened.
            If Is_Download AndAlso Not PersonKey = 0 Then
                If MyMode = Modes.PSC Then
                    UiLinks.TabPages.Item("tp_PSC").TabVisible = True
                    PopulateConditions()
                Else
                    UiLinks.TabPages.Item(1).TabVisible = True
                    UiLinks.SelectedTab = UiTabOfficer
                End If
            End If
            rgrp_Move.Visible = False
            rgrp_CMove.Visible = False
            ' With the reports debug flag set, the whole reports ribbon tab is hidden; otherwise
            ' only the reports group is hidden.
            If PMDebugReports Then
                ribTab_Reports.Visible = False
            Else
                rGrp_Reports.Visible = False
            End If
            rGrp_Edit.Visible = False
            rtab_MainComms.Visible = False
        End If

        bCSActive = COSEC_License.Active AndAlso _HasCSJob

    End Sub
#End Region


End Class
