' Handles the person maintenance form's save, setup, load and close steps. Loading fills the
' lookup combos before InitLoad, then picks the individual or corporate view for an existing
' person, merges downloaded differences into a binding list and sets ribbon groups by mode and
' permissions. Closing runs ClosingProcess, which asks to save when the record is new or when a
' change is found by comparing stored rows with copies refilled from the controls; a CANCEL result
' keeps the form open. Update_PSC copies per-field filing flags and dates onto the PSC officer row
' before the BLL update, and ProcessNewPerson sets defaults for an unsaved record.
Imports System.IO
Imports ClientManager_BLL.clsTblPerson
Imports CompanySecretary_APP.ModGlobal
Imports System.Data.SqlClient
Imports ClientManager_BLL

Partial Public Class FrmPersonMaintain
    Inherits System.Windows.Forms.Form

#Region "Region for SavingData"


    ''' <summary>
    ''' Added routine to save the PSC row values to the DB
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function Update_PSC() As Boolean
        ' PopulatePSCRow fills the main values first. Each field group then takes its DataChanged
        ' and Filed flags from checkboxes and its filing date from a text box. The result is True
        ' only when oCVofficersBLL.Update returns non-zero. Any exception is shown in a message
        ' box and False is returned, so callers never receive it.
        Dim bSuccess As Boolean = False

        Try

            ' PSC_row and PSCRow name the same row object, so flags set through PSC_row land on
            ' the row that PopulatePSCRow fills and that Update later sends.
            Dim PSC_row As ClientManager_DAL.ds_ClientManager.CVOfficersRow = PSCRow
            PopulatePSCRow(PSCRow)

            If _IsHuman Then
                PSC_row.Name_DataChanged = cb_Name_DataChangedPSC.Checked
                PSC_row.Name_Filed = cb_Name_FiledPSC.Checked
                ' Every date box follows one rule: text that IsDate accepts is assigned and
                ' converted by the row, while blank or unparsable text sets the column to DB null
                ' instead of raising.
                If IsDate(tb_Name_DateFiledPSC.Text) Then
                    PSC_row.Name_DateFiled = tb_Name_DateFiledPSC.Text
                Else
                    PSC_row.SetName_DateFiledNull()
                End If

                PSC_row.Occupation_DataChanged = cb_Nature_DataChanged.Checked
                PSC_row.Occupation_Filed = cb_Nature_Filed.Checked
                If IsDate(tb_Nature_DateFiled.Text) Then
                    PSC_row.Occupation_DateFiled = tb_Nature_DateFiled.Text
                Else
                    PSC_row.SetOccupation_DateFiledNull()
                End If

                ' The LLP member status columns are fed from the PSC event controls in both the
                ' human and the corporate branch.
                PSC_row.LLPMemberStat_DataChanged = cb_PSCEvent_DataChanged.Checked
                PSC_row.LLPMemberStat_Filed = cb_PSCEvent_Filed.Checked
                If IsDate(tb_PSCEvent_datefiled.Text) Then
                    PSC_row.LLPMemberStat_DateFiled = tb_PSCEvent_datefiled.Text
                Else
                    PSC_row.SetLLPMemberStat_DateFiledNull()
                End If

                PSC_row.Nationality_DataChanged = cb_Nationality_DataChangedPSC.Checked
                PSC_row.Nationality_Filed = cb_Nationality_FiledPSC.Checked
                If IsDate(tb_Nationality_DateFiledPSC.Text) Then
                    PSC_row.Nationality_DateFiled = tb_Nationality_DateFiledPSC.Text
                Else
                    PSC_row.SetNationality_DateFiledNull()
                End If

            Else
                ' Corporate
                PSC_row.Name_DataChanged = cb_CorpName_DataChangedPSC.Checked
                ' Corporate name flags come from the CorpName checkboxes, but the filing date is
                ' read from the same name date box the human branch uses.
                PSC_row.Name_Filed = cb_CorpName_FiledPSC.Checked
                If IsDate(tb_Name_DateFiledPSC.Text) Then
                    PSC_row.Name_DateFiled = tb_Name_DateFiledPSC.Text
                Else
                    PSC_row.SetName_DateFiledNull()
                End If

                PSC_row.RegNo_DataChanged = cb_RegNo_DataChangedPSC.Checked
                PSC_row.RegNo_Filed = cb_RegNo_FiledPSC.Checked
                If IsDate(tb_RegNo_DateFiledPSC.Text) Then
                    PSC_row.RegNo_DateFiled = tb_RegNo_DateFiledPSC.Text
                Else
                    PSC_row.SetRegNo_DateFiledNull()
                End If

                PSC_row.RegNo_DataChanged = cb_RegNo_DataChangedPSC.Checked
                PSC_row.RegNo_Filed = cb_RegNo_FiledPSC.Checked
                If IsDate(tb_RegNo_DateFiledPSC.Text) Then
                    PSC_row.RegNo_DateFiled = tb_RegNo_DateFiledPSC.Text
                Else
                    PSC_row.SetRegNo_DateFiledNull()
                End If

                PSC_row.PlaceOfReg_DataChanged = cb_PlaceOfReg_DataChangedPSC.Checked
                PSC_row.PlaceOfReg_Filed = cb_PlaceOfReg_FiledPSC.Checked
                If IsDate(tb_PlaceOfReg_DateFiledPSC.Text) Then
                    PSC_row.PlaceOfReg_DateFiled = tb_PlaceOfReg_DateFiledPSC.Text
                Else
                    PSC_row.SetPlaceOfReg_DateFiledNull()
                End If

                PSC_row.LegalForm_DataChanged = cb_LegalForm_DataChangedPSC.Checked
                PSC_row.LegalForm_Filed = cb_LegalForm_FiledPSC.Checked
                If IsDate(tb_LegalForm_DateFiledPSC.Text) Then
                    PSC_row.LegalForm_DateFiled = tb_LegalForm_DateFiledPSC.Text
                Else
                    PSC_row.SetLegalForm_DateFiledNull()
                End If

                PSC_row.GovLaw_DataChanged = cb_GovLaw_DataChangedPSC.Checked
                PSC_row.GovLaw_Filed = cb_GovLaw_FiledPSC.Checked
                If IsDate(tb_GovLaw_DateFiledPSC.Text) Then
                    PSC_row.GovLaw_DateFiled = tb_GovLaw_DateFiledPSC.Text
                Else
                    PSC_row.SetGovLaw_DateFiledNull()
                End If

                PSC_row.LLPMemberStat_DataChanged = cb_PSCEvent_DataChanged.Checked
                PSC_row.LLPMemberStat_Filed = cb_PSCEvent_Filed.Checked
                If IsDate(tb_PSCEvent_datefiled.Text) Then
                    PSC_row.LLPMemberStat_DateFiled = tb_PSCEvent_datefiled.Text
                Else
                    PSC_row.SetLLPMemberStat_DateFiledNull()
                End If
            End If

            ' These groups apply to both human and corporate PSCs and are written after the
            ' branch-specific fields.
            PSC_row.ServiceAddress_DataChanged = cb_ServiceAddress_DataChangedPSC.Checked
            PSC_row.ServiceAddress_Filed = cb_ServiceAddress_FiledPSC.Checked
            If IsDate(tb_ServiceAddress_DateFiledPSC.Text) Then
                PSC_row.ServiceAddress_DateFiled = tb_ServiceAddress_DateFiledPSC.Text
            Else
                PSC_row.SetServiceAddress_DateFiledNull()
            End If

            PSC_row.CountryOfRes_DataChanged = cb_CountryOfRes_DataChangedPSC.Checked
            PSC_row.CountryOfRes_Filed = cb_CountryOfRes_FiledPSC.Checked
            If IsDate(tb_CountryOfRes_DateFiledPSC.Text) Then
                PSC_row.CountryOfRes_DateFiled = tb_CountryOfRes_DateFiledPSC.Text
            Else
                PSC_row.SetCountryOfRes_DateFiledNull()
            End If

            PSC_row.Appointed_DataChanged = cb_Appointed_DataChangedPSC.Checked
            PSC_row.Appointed_Filed = cb_Appointed_FiledPSC.Checked
            If IsDate(tb_Appointed_DateFiledPSC.Text) Then
                PSC_row.Appointed_DateFiled = tb_Appointed_DateFiledPSC.Text
            Else
                PSC_row.SetAppointed_DateFiledNull()
            End If

            PSC_row.Resigned_DataChanged = cb_Resigned_DataChangedPSC.Checked
            PSC_row.Resigned_Filed = cb_Resigned_FiledPSC.Checked
            If IsDate(tb_Resigned_DateFiledPSC.Text) Then
                PSC_row.Resigned_DateFiled = tb_Resigned_DateFiledPSC.Text
            Else
                PSC_row.SetResigned_DateFiledNull()
            End If

            ' Residential address flags read the checkboxes without the PSC suffix, while the date
            ' comes from the PSC date box.
            PSC_row.ResAddress_DataChanged = cb_ResAddress_DataChanged.Checked
            PSC_row.ResAddress_Filed = cb_ResAddress_Filed.Checked
            If IsDate(tb_ResAddress_DateFiledPSC.Text) Then
                PSC_row.ResAddress_DateFiled = tb_ResAddress_DateFiledPSC.Text
            Else
                PSC_row.SetResAddress_DateFiledNull()
            End If

            PSC_row.RegOffice_DataChanged = cb_RegOffice_DataChangedPSC.Checked
            PSC_row.RegOffice_Filed = cb_RegOffice_FiledPSC.Checked
            If IsDate(tb_RegOffice_DateFiledPSC.Text) Then
                PSC_row.RegOffice_DateFiled = tb_RegOffice_DateFiledPSC.Text
            Else
                PSC_row.SetRegOffice_DateFiledNull()
            End If

            ' Clearing the local reference does not affect the update, which is passed the PSCRow
            ' member.
            PSC_row = Nothing
            If oCVofficersBLL.Update(PSCRow) <> 0 Then
                bSuccess = True
            End If


        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        Return bSuccess

    End Function

#End Region 'Methods

#Region "Methods"


#Region "Setup Forms"

    ''' <summary>
    ''' Hidden: the reference and entity type controls move up into the business name row, with
    ''' labels 3 pixels lower so their text lines up with the inputs. Shown: they sit one row down,
    ''' so with business name Top 10 and Height 20, tb_Reference.Top is 33 and lb_Reference.Top is
    ''' 36. pnlBoth moves between 150 and 152 to match.
    ''' </summary>
    Private Sub SetupSoleTrader(ByVal bShowSoletrader As Boolean)

        tb_BusinessName.Visible = bShowSoletrader
        lbl_BusinessName.Visible = bShowSoletrader
        If bShowSoletrader = False Then
            lb_Reference.Top = tb_BusinessName.Top + 3
            tb_Reference.Top = tb_BusinessName.Top
            lb_CompanyType.Top = tb_BusinessName.Top + 3
            cboEntityType.Top = tb_BusinessName.Top
            Me.pnlBoth.Top = 150
        Else

            tb_Reference.Top = tb_BusinessName.Top + tb_BusinessName.Height + 3
            lb_Reference.Top = tb_BusinessName.Top + tb_BusinessName.Height + 6
            lb_CompanyType.Top = tb_BusinessName.Top + tb_BusinessName.Height + 6
            cboEntityType.Top = tb_BusinessName.Top + tb_BusinessName.Height + 3
            Me.pnlBoth.Top = 152

        End If
    End Sub

#End Region 'Setup Forms

#Region "Close Tab"


    ''' <summary>
    ''' The FormClosing handler cancels the close only for CANCEL, so QUIT and UNKNOWN both let the
    ''' form close.
    ''' </summary>
    Private Enum CloseType
        CANCEL
        SAVE
        QUIT
        UNKNOWN
    End Enum
    ''' <summary>
    ''' Validate first commits the focused control so the change checks see its value. A new person,
    ''' or a new officer outside ALLROLES and CONTACT modes, always gets the save prompt; otherwise
    ''' the prompt appears only when a change is found. A successful save returns CANCEL so the form
    ''' stays open. A failed save leaves by Exit Function with the unassigned return value, the
    ''' enum's first member CANCEL, so the form stays open in that case too.
    ''' </summary>
    Private Function ClosingProcess() As CloseType
        Dim msgResult As MsgBoxResult

        Me.Validate()

        ' Stays UNKNOWN and is returned only when the flow reaches SKIP, which lets the close
        ' proceed.
        Dim CloseType As CloseType = Nothing
        CloseType = CloseType.UNKNOWN

        If (PersonKey = 0) OrElse (_OfficerKey = 0 AndAlso _MyMode <> Modes.ALLROLES AndAlso _MyMode <> Modes.CONTACT) Then

            msgResult = MsgBox("Do you want to save your changes", MsgBoxStyle.YesNoCancel + MsgBoxStyle.Question, "Save Details")
            ' DoEvents processes pending window messages, such as repainting the area the dialog
            ' covered, before any save runs.
            Application.DoEvents()
            Select Case msgResult
                Case MsgBoxResult.Yes
                    If PersonKey = 0 Then
                        ' With the licence active, a new person marked visible in Practice Manager
                        ' is saved only if isPMLicenceFree allows it; otherwise CANCEL is returned
                        ' without saving.
                        If CM_License.Active Then
                            If cb_VisibleToClientManager.Checked = True Then
                                Dim objRegistration As New ClsRegistration
                                Dim bRes As Boolean = objRegistration.isPMLicenceFree(CM_License.Max, " or uncheck the 'Make visible to Practice Manager' checkbox.")
                                If bRes = True Then
                                    If ProcessSaveData() Then
                                        Return CloseType.CANCEL
                                    Else
                                        Exit Function
                                    End If
                                Else
                                    Return CloseType.CANCEL
                                End If
                            Else
                                If ProcessSaveData() Then
                                    Return CloseType.CANCEL
                                Else
                                    Exit Function
                                End If
                            End If
                        Else
                            If ProcessSaveData() Then
                                Return CloseType.CANCEL
                            Else
                                Exit Function
                            End If
                        End If
                    Else
                        '' errors need to be handled so only an exit cancel is made in datasave successful
                        If ProcessSaveData() Then
                            Return CloseType.CANCEL
                        Else
                            Exit Function
                        End If

                    End If

                Case MsgBoxResult.Cancel

                    Return CloseType.CANCEL
                Case MsgBoxResult.No
                    Return CloseType.QUIT
            End Select


        Else
            ' The prompt is skipped only when joint shareholding did not change, the person row
            ' matches its stored copy, Detect_Any_Change and DetectIndividualChanges find nothing,
            ' and either there is no PSC key or PSCConditionChange reports False.
            If Not bJointChanged Then
                If General.Helpers.Detect_ColumnChanges(ccheckrow, _tbl_Person(0)).Count <= 0 _
                    AndAlso Not Detect_Any_Change(tbl_ClientStore, tbl_Contact) _
                    AndAlso Not DetectIndividualChanges() Then

                    ' For an existing PSC, PSCConditionChange is asked with a zero key, False and
                    ' 0L; a True result falls through to the save prompt.
                    If PSCKey <> 0 Then

                        Dim lThisKey As Long = 0
                        Dim bRes As Boolean = PSCConditionChange(lThisKey, False, 0L)
                        If Not bRes Then
                            GoTo SKIP
                        End If
                    Else
                        GoTo SKIP
                    End If

                End If

            End If

            msgResult = MsgBox("Do you want to save your changes", MsgBoxStyle.YesNoCancel + MsgBoxStyle.Question, "Save Details")
            Application.DoEvents()
            Select Case msgResult
                Case MsgBoxResult.Yes
                    '' errors need to be handled so only an exit cancel is made in datasave successful
                    If ProcessSaveData() Then
                        Return CloseType.CANCEL
                    Else
                        Exit Function
                    End If

                Case MsgBoxResult.Cancel

                    Return CloseType.CANCEL
                Case MsgBoxResult.No

                    ' Declining the save for an officer whose joint shareholder box is ticked now,
                    ' while OriginalJointCondition is False, unticks the box and deletes all joint
                    ' shareholder names stored for this officer under the selected client.
                    If _OfficerKey <> 0 Then
                        If cb_Add_JSHNames.Checked Then
                            If OriginalJointCondition = False Then

                                cb_Add_JSHNames.Checked = False
                                oClientStoreBLL.Delete_All_Joint_ShareholderNames_For_Officer(General_SelectedClient.RefNo, _OfficerKey)

                            End If
                        End If

                    End If

                    Return CloseType.QUIT
            End Select
        End If
SKIP:
        ' The distribution group is saved only on this no-prompt path, and only for an existing
        ' person in ALLROLES mode.
        If _MyMode = Modes.ALLROLES AndAlso PersonKey <> 0 Then
            SavedistributionGroup()

        End If

        ClosingProcess = CloseType
    End Function

    ''' <summary>
    ''' Returns True when the client, contact or officer data on the form differs from its stored
    ''' row. Each table is merged into fresh tables so comparison rows can be refilled from the
    ''' controls without touching the form's tables. Each table must hold a row 0, which is read
    ''' without a check. Later tables are checked only while no change has been found.
    ''' </summary>
    Private Function Detect_Any_Change(ByVal pClientTable As ClientManager_DAL.ds_ClientManager.ClientStoreDataTable, _
                                       ByVal pContactTable As ClientManager_DAL.ds_ClientManager.ContactDataTable) As Boolean

        Dim bChange As Boolean

        Dim dsClient As New ClientManager_DAL.ds_ClientManager.ClientStoreDataTable
        Dim lstColumnChanges As List(Of General.ColumnChanges)
        Dim dsClient_save As New ClientManager_DAL.ds_ClientManager.ClientStoreDataTable

        Dim dsContact As New ClientManager_DAL.ds_ClientManager.ContactDataTable
        Dim dsContact_save As New ClientManager_DAL.ds_ClientManager.ContactDataTable
        Dim dsOfficer As New ClientManager_DAL.ds_ClientManager.CVOfficersDataTable

        dsClient.Merge(pClientTable)
        dsClient_save.Merge(pClientTable)

        dsContact.Merge(pContactTable)
        dsContact_save.Merge(pContactTable)
        dsOfficer.Merge(tbl_CVofficers)


        Dim row As ClientManager_DAL.ds_ClientManager.CLIENTSTORERow = Nothing
        Dim row_save As ClientManager_DAL.ds_ClientManager.CLIENTSTORERow = Nothing

        row = dsClient(0)
        row_save = dsClient_save(0)

        ' Compares the stored client row with a copy that PopulateClientRow refills from the
        ' controls.
        lstColumnChanges = General.Helpers.Detect_ColumnChanges(row, PopulateClientRow(row_save))

        If lstColumnChanges.Count > 0 Then
            bChange = True
            ' One or two changed columns count only if at least one is neither tobefiledas nor
            ' cosectype. ToBeFiledAs alone, or with CoSecType, gives False; ToBeFiledAs plus any
            ' other column gives True; three or more changes always give True.
            If lstColumnChanges.Count <= 2 Then
                bChange = False

                For Each cc As General.ColumnChanges In lstColumnChanges

                    If cc.ColumName.ToLower = "tobefiledas" OrElse cc.ColumName.ToLower = "cosectype" Then
                        Continue For
                    End If

                    bChange = True
                    Exit For
                Next

            End If

        End If

        Dim contactrow As ClientManager_DAL.ds_ClientManager.ContactRow = Nothing
        Dim contactrow_save As ClientManager_DAL.ds_ClientManager.ContactRow = Nothing


        contactrow = dsContact(0)
        contactrow_save = dsContact_save(0)

        If Not bChange Then
            lstColumnChanges = General.Helpers.Detect_ColumnChanges(contactrow, PopulateContactRow(contactrow_save))
            If lstColumnChanges.Count > 0 Then bChange = True

        End If

        ' add officers detect

        If _OfficerKey <> 0 AndAlso Not bChange Then
            Dim drOfficer As ClientManager_DAL.ds_ClientManager.CVOfficersRow = Nothing
            drOfficer = dsOfficer(0)
            ' Runs only for an existing officer; the form's first CVofficers row is refilled and
            ' compared with the merged copy.
            lstColumnChanges = General.Helpers.Detect_ColumnChanges(drOfficer, PopulateOfficer(tbl_CVofficers(0)))
            If lstColumnChanges.Count > 0 Then bChange = True
        End If

        Return bChange


    End Function


    ''' <summary>
    ''' Cancels the close when ClosingProcess returns CANCEL. Otherwise, for an officer outside PSC
    ''' mode, it stores the joint shareholding flag and refreshes SharesKey through
    ''' Reflect_OfficerID. It then deletes the email files in the data path and the files recorded
    ''' in m_dicFilesGDPR.
    ''' </summary>
    Private Sub FrmPersonMaintain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        WaitForAllLoaded()
        If ClosingProcess() = CloseType.CANCEL Then
            e.Cancel = True
        Else

            ''this fix and code should be kept until roll out.
            '' only a partial fix for the changes need a full fix. QAT017

            If _OfficerKey <> 0 AndAlso _MyMode <> Modes.PSC Then


                ' The pmdebugsharesfix value in the cm+ controls settings picks the flag source.
                ' At 1 it is whether JointShareHoldingsHasRows finds rows; otherwise it is the
                ' checkbox state, and the default 0 applies when the setting is absent.
                If GetSetting("cm+", "controls", "pmdebugsharesfix", 0) = 1 Then
                    Dim bs As Boolean = JointShareHoldingsHasRows()
                    oCVofficersBLL.setOfficerJointShareHolding(General_SelectedClient.RefNo, _OfficerKey, bs)


                Else
                    oCVofficersBLL.setOfficerJointShareHolding(General_SelectedClient.RefNo, _OfficerKey, cb_Add_JSHNames.Checked)

                End If




                ' The officer type is read from the first CVofficers row, so that table must hold
                ' a row here.
                SharesKey = oCVofficersBLL.Reflect_OfficerID(General_SelectedClient.RefNo, PersonKey, _OfficerKey, SharesKey, tbl_CVofficers.Rows(0).Item("OfficerTypeID"), JointShareHoldingsHasRows())

            End If

            ClientManager_BLL.Utility.DeleteEmail64Files(clsSystemManager.DataPath)
            CompanySecretary_APP.General.Helpers.DeleteUnwantedDictionaryFiles(m_dicFilesGDPR)

        End If


    End Sub
    ''' <summary>
    ''' bLoading is True from the lookup setup through the end of this method. Lookups, countries,
    ''' titles, legislation, entity types and charity officer types are filled before InitLoad, and
    ''' the individual or corporate view is chosen only when PersonKey is non-zero.
    ''' </summary>
    Private Sub FrmPersonMaintain_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        SetStatusLabelText("Loading", False, " ", Nothing)
        ' PMDebugReports decides whether the reports ribbon tab or the reports group carries
        ' report access. The other one is hidden, and the shown one appears only when the user may
        ' use at least one report.
        If (PMDebugReports) Then
            ribTab_Reports.Visible = ClsUser.CanUseAtLeastOneReport
            rGrp_Reports.Visible = False
        Else
            ribTab_Reports.Visible = False
            rGrp_Reports.Visible = ClsUser.CanUseAtLeastOneReport
        End If
        ' The nationality combo replaces the text box when PMDebugNationality is set; when hidden,
        ' it is moved to Left 305.
        If PMDebugNationality = True Then
            cbo_Nationality.Visible = True
            cbo_Nationality.Left = 173
            cbo_Nationality.Top = 52
            tb_Nationality.Visible = False

        Else

            cbo_Nationality.Visible = False
            cbo_Nationality.Left = 305
            cbo_Nationality.Top = 52
            tb_Nationality.Visible = True

        End If

        With m_SuperTipSettings
            .WordWrap = True
            .ToolTipStyle = Janus.Windows.Common.ToolTipStyle.Office2007
        End With

        rGrp_Edit.Visible = False
        rGrp_Shares.Visible = False


        btn_Back.Visible = m_PreviousEnabled
        btn_Next.Visible = m_NextEnabled

        rbtn_CBack.Visible = m_PreviousEnabled
        rbtn_CNext.Visible = m_NextEnabled

        ' Navigation groups are hidden when neither back nor next is available, and shown when
        ' either one is.
        If m_PreviousEnabled = False AndAlso m_NextEnabled = False Then
            rgrp_Move.Visible = False
            rgrp_CMove.Visible = False
        Else
            rgrp_Move.Visible = True
            rgrp_CMove.Visible = True
        End If


        'This is because of a breaking change between Janus versions 1 and 4
        With cboStatus
            With .Items
                ' STS lookups are added as items rather than bound as a data source, and
                ' Description serves as both the display and the value.
                For Each sType As ClientManager_BLL.clsLookup In clsOptionsManager.GetLookupList("STS")
                    .Add(sType)
                Next
            End With

            .DisplayMember = "Description"
            .ValueMember = "Description"
        End With


        cboUType.DataSource = clsOptionsManager.GetLookupList("TYP")
        cboUType.DisplayMember = "Description"
        cboUType.ValueMember = "Description"

        ' The users list shows names and stores the user code as the value.
        mccAssignedTo.DataSource = clsOptionsManager.GetSimpleUsersList()
        mccAssignedTo.DataMember = "code"
        mccAssignedTo.DisplayMember = "name"
        mccAssignedTo.ValueMember = "code"

        bLoading = True

        ' populate in comm prefs
        Me.CenterToScreen()

        cbo_CommPreference.Items.Add("None", "None")
        cbo_CommPreference.Items.Add("Email", "Email")
        cbo_CommPreference.Items.Add("Letter", "Letter")

        If _MyMode = Modes.PERSON Then
            ' for the 'Person' mydoce hide the shoarhodler tiles
            PnlShareholder.Visible = False
            'set the visilabe pnl
            pnlIndividual.BringToFront()
        End If

        If PMDebugNationality = True Then
            PopulateNaltionalityList()
        End If

        PopulateCountryList()

        PopulateMTitleList()

        ' populate countries combos
        PopulateLegislation()

        ' get the correct entity list
        PopulateEntityTypes()

        PopulateCharityOfficerTypes()

        InitLoad()


        ' initLoad fist so cboEntity Type does not jump from the default soletrader exclude behaviour.
        '  also the EntityType combo needs to be populated before we can set the person data items.

        ' after this point the load events fire oFficerEvents and adreesses are retrieved from the 
        ' different reolated tables.
        ' *** Adresses


        If PersonKey <> 0 Then
            ' there ia now a member loaded get the details and populate the form
            If _IsHuman = True Then
                ' persons use the same tab
                SetIndividualview(iLastRibbonTab)

                tb_Forenames.Select()


            Else
                ' not a human set coprorate
                ' corps need xtab for
                SetCorporateview(iLastRibbonTab)

            End If

        End If

        If _Is_Download Then
            m_bindlstOfficerDDiffs = New System.ComponentModel.BindingList(Of DownloadDifference)

            ' Downloaded differences come from the first breakdown entry when it has changes,
            ' otherwise from _DownloadDiffList. Only one source is merged, and an existing list is
            ' kept and extended.
            If _OfficerDownloadBreakdown IsNot Nothing OrElse _DownloadDiffList IsNot Nothing Then

                If m_lstOfficerDDiffs Is Nothing Then
                    m_lstOfficerDDiffs = New List(Of DownloadDifference)
                End If
                ' A field already listed, by reference identity of PropertyInfo or by its label
                ' (the register names a field otherwise, but the names of one field share one
                ' label), is left out, so each field appears once and the form's own row stands.
                Dim listed = Function(odd As DownloadDifference) m_lstOfficerDDiffs.Find(Function(p) p.PropertyInfo Is odd.PropertyInfo OrElse (odd.Description <> "" AndAlso p.Description = odd.Description)) IsNot Nothing
                If _OfficerDownloadBreakdown IsNot Nothing AndAlso _OfficerDownloadBreakdown.Count > 0 AndAlso _OfficerDownloadBreakdown(0) IsNot Nothing _
                    AndAlso _OfficerDownloadBreakdown(0).DownloadChanges IsNot Nothing _
                    AndAlso _OfficerDownloadBreakdown(0).DownloadChanges.Count > 0 Then
                    ' listed is checked against the growing list, so duplicates within the same
                    ' source are dropped too.
                    For Each odd As DownloadDifference In _OfficerDownloadBreakdown(0).DownloadChanges

                        If Not listed(odd) Then
                            m_lstOfficerDDiffs.Add(odd)
                        End If
                    Next

                ElseIf _DownloadDiffList IsNot Nothing AndAlso _DownloadDiffList.Count > 0 Then
                    For Each odd As DownloadDifference In _DownloadDiffList
                        If Not listed(odd) Then
                            m_lstOfficerDDiffs.Add(odd)
                        End If
                    Next
                End If

                If m_lstOfficerDDiffs IsNot Nothing Then

                    PopulateOfficerDDiffBindingList(m_lstOfficerDDiffs)

                End If


            End If
        End If

        ' Runs validation on all child controls while bedit is True, then clears bedit.
        If _Is_Download Then
            bedit = True
            ValidateChildren()

            bedit = False

        End If


        SetFormWidth()

        ' The archive button is shown only to the user code administrator, in any letter case, in
        ' ALLROLES mode, for a saved person.
        BtArchive.Visible = (ClsUser.sUserCode.ToLower = "administrator") AndAlso _MyMode = Modes.ALLROLES AndAlso PersonKey <> 0

        SetArchiveCaption()

        If _MyMode = Modes.ALLROLES Then


            m_HMRCSubmission = ClsUser.SystemUser.Group.ModulePermissions.HMRCSubmission

            If m_HMRCSubmission = True Then

                rgrp_R64_8.Visible = True

                ' Client type picks the 64-8 options: individual shows PAYE only; sole trader or
                ' partnership shows PAYE and CIS; any other type shows neither.
                Select Case General_SelectedClient.Type.ToLower
                    Case "individual"

                        ddc_64_8PAYE.Visible = True
                        ddc_64_8CIS.Visible = False
                    Case "sole trader", "partnership"

                        ddc_64_8PAYE.Visible = True
                        ddc_64_8CIS.Visible = True
                    Case Else

                        ddc_64_8PAYE.Visible = False
                        ddc_64_8CIS.Visible = False

                End Select

            Else

                rgrp_R64_8.Visible = False

            End If


            ' This overrides the visibility set above: a new person never sees the group, and an
            ' existing one sees it exactly when the HMRCSubmission permission is set.
            If PersonKey = 0 Then

                rgrp_R64_8.Visible = False

            Else

                ' display if user is in an enabled role
                If ClsUser.SystemUser.Group.ModulePermissions.HMRCSubmission Then

                    rgrp_R64_8.Visible = True

                Else

                    rgrp_R64_8.Visible = False

                End If

            End If
            Update64_8View()

        Else

            rgrp_R64_8.Visible = False

        End If

        ' Created fresh on each load; FormClosing passes it to DeleteUnwantedDictionaryFiles.
        m_dicFilesGDPR = New Dictionary(Of String, DateTime)


        UpdateRegisteredNumberFieldLength()
        DisplayTheOpenspaceButtons()


        MTitle.Focus()

        bLoading = False

    End Sub

    ''' <summary>
    ''' Sets the download row, default authorisations, the registered office address choice, the
    ''' first gender entry, and address tab captions that depend on whether the record is human or
    ''' corporate. Downloaded data is applied after the view is set, and SetDefaultControlValues
    ''' runs last. Any exception is rethrown unchanged to the caller.
    ''' </summary>
    Private Sub ProcessNewPerson()


        Try

            SetDownloadRow()

            bFiled = False
            cb_UseDefaultAuth.Checked = True ' *** Aplies only to new officers
            SetupDefaultsAuths(cb_UseDefaultAuth.Checked)
            ' The visibility checkbox is hidden in ALLROLES and CONTACT modes but still ticked.
            ' ClosingProcess reads it when saving a new person under an active licence.
            cb_VisibleToClientManager.Visible = Not (_MyMode = Modes.ALLROLES Or _MyMode = Modes.CONTACT)
            cb_VisibleToClientManager.Checked = True


            rb_RegisteredOfficeAddress.Checked = True

            ' PSC mode, or an additional PSC, also defaults the PSC address choice to the
            ' registered office.
            If (_MyMode = Modes.PSC OrElse PSCAdditional) Then
                rb_RegisteredOfficeAddressPSC.Checked = True
            End If

            cboGender.SelectedIndex = 0

            cmdLocked.Enabled = False

            If _IsHuman Then
                ' It's a Human
                tp_Address1.Text = "Home Address" ' While retaining indetification
                tp_Address2.Text = "Business Address" ' While retaining indetification.
                tp_Address3.Text = "Billing Address" 'While retaining indetification. This could be changed
                ' Do not let the code change the .tag, as this will force rename of Directory on save. The tag MUST only be set once in filemanager.

                SetIndividualview(0)

                tb_Forenames.Select()


            Else
                ' It's a Corporate
                ' Do not let the code change the .tag, as this will force rename of Directory on save. The tag MUST only be set once in filemanager.
                tp_Address1.Text = "Business Address" ' While retaining indetification
                tp_Address2.Text = "Billing Address" ' While retaining indetification.
                tp_Address3.Text = "Registered Office"   'While retaining indetification. This could be changed
                SetCorporateview(0)

            End If

            If _Is_Download Then

                PopulateDataDownload(True)

            End If


            SetDefaultControlValues()


        Catch ex As Exception
            Throw
        End Try

    End Sub

#End Region

#End Region 'Methods

End Class
