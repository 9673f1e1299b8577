' Switches the options form between its panels and loads the stored options when the form opens.
' Clicking an explorer bar item hides every panel, then docks, shows and focuses the one matched
' by the item's key. Load runs InitForm with m_Loading set to True for the whole call. InitForm
' sets spinner ranges, loads the group list, invoice preferences, PDF linking and presenter
' values, fills each panel, and then selects the client item. Close copies form values back
' through FormToClass and offers to save only when one of the checked option objects is dirty.
Imports ClientManager_BLL

Partial Public Class frmOptions
    Inherits System.Windows.Forms.Form

#Region "Form Level Methods"

    Private Sub ExplorerBar1_ItemClick(ByVal sender As System.Object, ByVal e As Janus.Windows.ExplorerBar.ItemEventArgs) Handles exbUserOptions.ItemClick

        ' Every panel is hidden first, so a key that matches no Case leaves all panels hidden.
        AllPanelsInvisible()

        ' Keys are lowercased before the match, so a key such as "optClient" still matches
        ' "optclient".
        Select Case e.Item.Key.ToLower
            Case "optuser"
                ThisPanel("pnlUser")
            Case "optgroup"
                ThisPanel("pnlGroup")
            Case "optclient"
                ThisPanel("pnlClient")
            Case "optcomms"
                ThisPanel("pnlComms")
            Case "optdistgroups"
                ' The key differs in case from the field pnlDistGroups; the Controls string lookup
                ' ignores case, so it still finds the panel.
                ThisPanel("pnlDistgroups")
            Case "optgraderates"
                ThisPanel("pnlGradeRates")
            Case "optinvoicing"
                ThisPanel("pnlInvoice")
            Case "opttimesheet"
                ThisPanel("pnlTimesheet")
            Case "optservices"
                ThisPanel("pnlServices")
            Case "optupdate"
                ThisPanel("pnlUpdates")
            Case "optfiling"
                ThisPanel("pnlFiling")
            Case "optsystem"
                ThisPanel("pnlSystem")
        End Select

    End Sub

    ''' <summary>
    ''' Each panel named in the Select must also be hidden here, or it would stay visible when
    ''' another panel is chosen.
    ''' </summary>
    Private Sub AllPanelsInvisible()

        pnlUser.Visible = False
        pnlGroup.Visible = False
        pnlClient.Visible = False
        pnlComms.Visible = False
        pnlDistGroups.Visible = False
        pnlGradeRates.Visible = False
        pnlInvoice.Visible = False
        pnlTimesheet.Visible = False
        pnlServices.Visible = False
        pnlUpdates.Visible = False
        pnlFiling.Visible = False
        pnlSystem.Visible = False

    End Sub

    Private Sub frmUserOptions_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Shows the initial panel
        m_Loading = True
        InitForm()
        m_Loading = False

    End Sub

#End Region

#Region "Form Wide Methods"

    Private Sub ThisPanel(ByVal panelName As String)
        ' The lookup finds only direct children of the form, so a panel placed inside another
        ' container would not be found here.
        Me.Controls(panelName).Dock = DockStyle.Fill
        Me.Controls(panelName).Visible = True

        Me.Controls(panelName).Focus()

    End Sub

    Private Sub InitForm()

        Me.Cursor = Cursors.WaitCursor

        ' Fixed positions are stored in fields; only the assignments appear here.
        m_64SubmitPos = New Point(25, 302)
        m_DisableFilingPos = New Point(25, 273)
        m_DeleteJobsPos = New Point(25, 244)
        m_CosecPos = New Point(25, 214)
        m_TasksTaskPos = New Point(25, 184)
        m_TasksGrpPos = New Point(25, 153)
        m_DataminePos = New Point(25, 330)

        ' Ensure all panels are invisible
        AllPanelsInvisible()

        ' The number of digits the seed and chars can contain
        nud_Client_b_Seed.Minimum = 1
        nud_Client_b_Seed.Maximum = 99999
        nud_Client_i_Seed.Minimum = 1
        nud_Client_i_Seed.Maximum = 99999
        nud_Client_b_Chars.Minimum = 1
        nud_Client_b_Chars.Maximum = 99
        nud_Client_i_Chars.Minimum = 1
        nud_Client_i_Chars.Maximum = 99

        nud_InvoiceNumber.Minimum = 1
        nud_InvoiceNumber.Maximum = 9999999

        ' The client panel is shown first, to match the client item selected at the end of this
        ' method.
        ThisPanel("pnlClient")

        m_PDFlinking = clsOptionsManager.GetPDFLinking

        ' m_OrgPDFLinking keeps the loaded value apart from m_PDFlinking.
        m_OrgPDFLinking = m_PDFlinking

        FillGroupCombo()
        ' Needs FillGroupCombo first, so SelectedValue holds the RefNo of the first listed group;
        ' with an empty list SelectedValue is Nothing, and CLng turns that into 0.
        SelectedSecGroup.Load(CLng(cbo_GRP_Group.SelectedValue))

        FillSeparatorsCombos()

        SelectedInvoicePreferences = clsOptionsManager.GetInvoicePreferences

        m_Presenter = m_PresenterBLL.bo_GetTop
        m_OPresenter = m_PresenterBLL.bo_GetTop

        UpdateSecurityGroupPanelDisplay()

        UpdateClientPanelDisplay()

        UpdateTimesheetPanelDisplay()

        UpdateInvoicePanelDisplay()

        UpdateUserPanelDisplay()

        UpdateFilingPanel()

        UpdateSystemPanelDisplay()

        exbUserOptions.SelectedItem = exbUserOptions.Groups(0).Items("optClient")
        Me.Cursor = Cursors.Default

    End Sub

    Private Sub FillGroupCombo()

        Dim grplist As List(Of clsGroupItem) = clsOptionsManager.GetSimpleGroupsList()
        ' Any group named admin, in any letter case, is left out of the combo.
        grplist.RemoveAll(Function(x) x.Name.ToLower = "admin")

        cbo_GRP_Group.DisplayMember = "Name"
        ' RefNo becomes the SelectedValue that InitForm passes to SelectedSecGroup.Load.
        cbo_GRP_Group.ValueMember = "RefNo"

        cbo_GRP_Group.DataSource = grplist

    End Sub

    Private Sub btn_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Close.Click

        ' FormToClass runs before the dirty check; if it returns False, AndAlso skips the prompt
        ' and the form closes without saving.
        Dim val As Boolean = FormToClass()
        If SelectedSecGroup.Dirty OrElse SelectedInvoicePreferences.Dirty OrElse SelectedClientCodes.BusinessCode.Dirty OrElse SelectedClientCodes.IndividualCode.Dirty Then      ' changes have been made
            If val AndAlso MsgBox("Save your changes?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Options") = MsgBoxResult.Yes Then
                ' save changes
                SaveOptions()
            End If
        End If

        ' The form closes whether or not the changes were saved.
        Me.Close()

    End Sub

    Private Sub btn_Statuses_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Client_Statuses.Click

        ' Each lookup button passes a three-letter code and three captions to ShowLookup.
        ShowLookup("STS", "Client Status", "Please enter a Client Status", "Client Status")

    End Sub

    Private Sub btn_Types_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Client_Types.Click

        ShowLookup("TYP", "Client Types", "Please enter a Client Type", "Client Type")

    End Sub

    Private Sub btn_Subjects_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Comms_Subjects.Click

        ShowLookup("SBJ", "Communication Subjects", "Please enter a Subject", "Communication Subject")

    End Sub

    Private Sub btn_SubjectTypes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Comms_SubjectTypes.Click

        ShowLookup("SJT", "Communication Subject Types", "Please enter a Subject Type", "Communication Subject Type")

    End Sub

    Private Sub btn_CommsStatus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Comms_CommsStatus.Click

        ShowLookup("SCS", "Communication Status", "Please enter a Status", "Communication Status")

    End Sub


    Private Sub UpdateUserPanelDisplay()

        ' Only the value 2 selects manual checking; any other value, not just 1, selects
        ' automatic.
        If System_InfoBLL.PromptUpdate = 2 Then    ' manual only
            rb_AutoCheck.Checked = False
            rb_ManualCheck.Checked = True
        Else            ' ==1 = auto only
            rb_AutoCheck.Checked = True
            rb_ManualCheck.Checked = False
        End If

        ' Reads key LastChecked in section Controls of the "CM+" settings; when it is missing, the
        ' label shows just "Last checked:".
        lblChecked.Text = "Last checked:" & GetSetting("CM+", "Controls", "LastChecked", "")

    End Sub


#End Region

End Class
