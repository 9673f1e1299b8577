' Keeps the SAIL form's register checkboxes consistent, fills and validates its single set of
' address fields, and enables or disables the Companies House tab. When a register's main checkbox
' is ticked while both its AD03 and AD04 boxes are ticked, the handlers clear both. Load_Address
' copies one of the addresses held in oClientAdds into the shared address boxes and country combo,
' then validates every child control. Each Validating handler passes the text to a CHFilerClasses
' validator and blocks focus changes until it passes; the matching Validated handler clears the
' error mark. Switching tabs records the view in enTabView and decides from the first tbl_SAIL row
' whether the Companies House controls are usable.
Imports CompanySecretary_APP.General
Imports System.ComponentModel
Imports CompanySecretary_APP.CHFilerClasses

Partial Public Class frmSAIL
    Inherits frm_Master_Basic


    ''' <summary>
    ''' Business-layer SAIL object, created once for each instance of the form.
    ''' </summary>
    Dim oSAILBLL As New ClientManager_BLL.SAILBLL





    ''' <summary>
    ''' Every register handler in this file follows the same rule and acts only when its main box
    ''' becomes ticked. For example, ticking the main box while AD03 and AD04 are both ticked clears
    ''' both of them; with only AD03 ticked, nothing changes. Unticking the main box never touches
    ''' AD03 or AD04.
    ''' </summary>
    Private Sub cb_DirServContracts_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cb_DirServContracts.CheckedChanged
        If cb_DirServContracts.Checked = True Then
            If cb_DirServContracts_AD03.Checked = True And cb_DirServContracts_AD04.Checked = True Then
                cb_DirServContracts_AD03.Checked = False
                cb_DirServContracts_AD04.Checked = False
            End If
        End If
    End Sub

    Private Sub cb_DirsIndemnities_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cb_DirsIndemnities.CheckedChanged
        If cb_DirsIndemnities.Checked = True Then
            If cb_DirsIndemnities_AD03.Checked = True And cb_DirsIndemnities_AD04.Checked = True Then
                cb_DirsIndemnities_AD03.Checked = False
                cb_DirsIndemnities_AD04.Checked = False
            End If
        End If
    End Sub

    Private Sub cb_RegOfSecs_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cb_RegOfSecs.CheckedChanged
        If cb_RegOfSecs.Checked = True Then
            If cb_RegOfSecs_AD03.Checked = True And cb_RegOfSecs_AD04.Checked = True Then
                cb_RegOfSecs_AD03.Checked = False
                cb_RegOfSecs_AD04.Checked = False
            End If
        End If
    End Sub

    Private Sub cb_Resolutions_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cb_Resolutions.CheckedChanged
        If cb_Resolutions.Checked = True Then
            If cb_Resolutions_AD03.Checked = True And cb_Resolutions_AD04.Checked = True Then
                cb_Resolutions_AD03.Checked = False
                cb_Resolutions_AD04.Checked = False
            End If
        End If
    End Sub

    Private Sub cb_PurchOwnShares_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cb_PurchOwnShares.CheckedChanged
        If cb_PurchOwnShares.Checked = True Then
            If cb_PurchOwnShares_AD03.Checked = True And cb_PurchOwnShares_AD04.Checked = True Then
                cb_PurchOwnShares_AD03.Checked = False
                cb_PurchOwnShares_AD04.Checked = False
            End If
        End If
    End Sub

    Private Sub cb_OwnSharesPrivateCo_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cb_OwnSharesPrivateCo.CheckedChanged
        If cb_OwnSharesPrivateCo.Checked = True Then
            If cb_OwnSharesPrivateCo_AD03.Checked = True And cb_OwnSharesPrivateCo_AD04.Checked = True Then
                cb_OwnSharesPrivateCo_AD03.Checked = False
                cb_OwnSharesPrivateCo_AD04.Checked = False
            End If
        End If
    End Sub

    Private Sub cb_Debentures_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cb_Debentures.CheckedChanged
        If cb_Debentures.Checked = True Then
            If cb_Debentures_AD03.Checked = True And cb_Debentures_AD04.Checked = True Then
                cb_Debentures_AD03.Checked = False
                cb_Debentures_AD04.Checked = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' England and Scotland exclude each other: ticking one unticks the other. That untick raises
    ''' the other box's handler, which does nothing because it only acts when its own box is ticked,
    ''' so the two handlers cannot loop.
    ''' </summary>
    Private Sub cb_IstrEngland_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cb_IstrEngland.CheckedChanged
        If Me.cb_IstrEngland.Checked = True Then
            Me.cb_IstrScotland.Checked = False
            If cb_IstrEngland_AD03.Checked = True And cb_IstrEngland_AD04.Checked = True Then
                cb_IstrEngland_AD03.Checked = False
                cb_IstrEngland_AD04.Checked = False
            End If
        End If
    End Sub

    Private Sub cb_IstrScotland_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cb_IstrScotland.CheckedChanged
        If Me.cb_IstrScotland.Checked = True Then
            Me.cb_IstrEngland.Checked = False
            If cb_IstrScotland_AD03.Checked = True And cb_IstrScotland_AD04.Checked = True Then
                cb_IstrScotland_AD03.Checked = False
                cb_IstrScotland_AD04.Checked = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' MyMode must match exactly and in upper case: "REGISTERED", "BUSINESS", "BILLING" or
    ''' "PRESENTER". Any other value leaves the fields as they are, though validation below still
    ''' runs. Postcodes are upper-cased as they are copied, so a lower-case stored postcode is shown
    ''' in capitals.
    ''' </summary>
    Private Sub Load_Address(ByVal MyMode As String)

        Try


            With Me.oClientAdds

                If MyMode = "REGISTERED" Then

                    Me.tb_Premisex.Text = .REG_Premise
                    Me.tb_Streetx.Text = .REG_Street
                    Me.tb_PostTownx.Text = .REG_PostTown
                    Me.tb_Countyx.Text = .REG_County
                    Me.tb_PostCodex.Text = .REG_Postcode.ToUpper
                    Me.MCountryCombo.Value = .REG_Country

                ElseIf MyMode = "BUSINESS" Then

                    Me.tb_Premisex.Text = .BUS_Premise
                    Me.tb_Streetx.Text = .BUS_Street
                    Me.tb_PostTownx.Text = .BUS_PostTown
                    Me.tb_Countyx.Text = .BUS_County
                    Me.tb_PostCodex.Text = .BUS_Postcode.ToUpper
                    Me.MCountryCombo.Value = .BUS_Country

                ElseIf MyMode = "BILLING" Then


                    Me.tb_Premisex.Text = .BIL_Premise
                    Me.tb_Streetx.Text = .BIL_Street
                    Me.tb_PostTownx.Text = .BIL_PostTown
                    Me.tb_Countyx.Text = .BIL_County
                    Me.tb_PostCodex.Text = .BIL_Postcode.ToUpper
                    Me.MCountryCombo.Value = .BIL_Country

                ElseIf MyMode = "PRESENTER" Then


                    Me.tb_Premisex.Text = .PRS_Premise
                    Me.tb_Streetx.Text = .PRS_Street
                    Me.tb_PostTownx.Text = .PRS_PostTown
                    Me.tb_Countyx.Text = .PRS_County
                    Me.tb_PostCodex.Text = .PRS_Postcode.ToUpper
                    Me.MCountryCombo.Value = .PRS_Country

                End If

            End With

        Catch ex As Exception
            ' An exception, such as calling ToUpper on a postcode that is Nothing, ends the copy
            ' at that point. Fields already assigned keep their new values and the rest keep their
            ' old ones.
            MsgBox("File load error " & vbNewLine & vbNewLine & ex.ToString)
        End Try

        ' This runs after the Try block, so it also runs after a load error. It raises Validating
        ' on every enabled child control, so errors show at once and any failing address field
        ' switches the form to the address tab.
        ValidateChildren(ValidationConstraints.Enabled)

    End Sub


    ''' <summary>
    ''' A click on any address box or the country combo marks the form as changed by enabling Save.
    ''' </summary>
    Private Sub tb_CareOfx_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tb_Streetx.Click, tb_Countyx.Click, tb_PostTownx.Click, tb_Premisex.Click, MCountryCombo.Click, tb_PostCodex.Click
        Me.bt_Save.Enabled = True
    End Sub

    ''' <summary>
    ''' A separate TextBox held by the form. The two handlers named with this prefix are wired to
    ''' the address boxes, not to this instance.
    ''' </summary>
    Private tb_CareOfx As New TextBox
    ''' <summary>
    ''' A keypress does the same as a click, but only for the text boxes: the country combo is not
    ''' in this Handles list.
    ''' </summary>
    Private Sub tb_CareOfx_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tb_Streetx.KeyPress, tb_PostTownx.KeyPress, tb_Countyx.KeyPress, tb_Premisex.KeyPress, tb_PostCodex.KeyPress
        Me.bt_Save.Enabled = True
    End Sub

#Region "Validation"

    ''' <summary>
    ''' The validator returns True when it has added errors to MyErrors. In that case e.Cancel keeps
    ''' focus in the box, and the address tab is brought forward so the user can see the failing
    ''' field. The errors are joined with line breaks into a single ErrorProvider message.
    ''' </summary>
    Private Sub tb_Premise_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles tb_Premisex.Validating

        Dim MyErrors As New List(Of CompSec_Errors)
        If CHFilerClasses.Premise.Validate(MyErrors, "Premise", tb_Premisex.Text) = True Then
            Me.Tab_Sail.SelectedTab = Me.tp_SailAddress
            e.Cancel = True
            Me.ErrorProvider1.SetError(tb_Premisex, Helpers.DisplayErrors(MyErrors, vbCrLf))
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' WinForms raises Validated only when Validating was not cancelled, so clearing the message
    ''' here means the value has passed.
    ''' </summary>
    Private Sub tb_Premise_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles tb_Premisex.Validated
        ErrorProvider1.SetError(tb_Premisex, "")
    End Sub

    ''' <summary>
    ''' Same pattern as Premise, using the Street validator and its label.
    ''' </summary>
    Private Sub tb_Street_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles tb_Streetx.Validating

        Dim MyErrors As New List(Of CompSec_Errors)
        If CHFilerClasses.Street.Validate(MyErrors, "Street", tb_Streetx.Text) = True Then
            Me.Tab_Sail.SelectedTab = Me.tp_SailAddress
            e.Cancel = True
            Me.ErrorProvider1.SetError(tb_Streetx, Helpers.DisplayErrors(MyErrors, vbCrLf))
            Exit Sub
        End If
    End Sub


    Private Sub tb_Street_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles tb_Streetx.Validated
        ErrorProvider1.SetError(tb_Streetx, "")
    End Sub


    ''' <summary>
    ''' Same pattern, using the PostTown validator with the label "Post Town".
    ''' </summary>
    Private Sub tb_PostTown_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles tb_PostTownx.Validating

        Dim MyErrors As New List(Of CompSec_Errors)
        If CHFilerClasses.PostTown.Validate(MyErrors, "Post Town", tb_PostTownx.Text) = True Then
            Me.Tab_Sail.SelectedTab = Me.tp_SailAddress
            e.Cancel = True
            Me.ErrorProvider1.SetError(tb_PostTownx, Helpers.DisplayErrors(MyErrors, vbCrLf))
            Exit Sub
        End If

    End Sub

    Private Sub tb_PostTown_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles tb_PostTownx.Validated
        ErrorProvider1.SetError(tb_PostTownx, "")
    End Sub

    ''' <summary>
    ''' Same pattern, using the County validator.
    ''' </summary>
    Private Sub tb_County_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles tb_Countyx.Validating

        Dim MyErrors As New List(Of CompSec_Errors)
        If CHFilerClasses.County.Validate(MyErrors, "County", tb_Countyx.Text) = True Then
            Me.Tab_Sail.SelectedTab = Me.tp_SailAddress
            e.Cancel = True
            Me.ErrorProvider1.SetError(tb_Countyx, Helpers.DisplayErrors(MyErrors, vbCrLf))
            Exit Sub
        End If


    End Sub

    Private Sub tb_County_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles tb_Countyx.Validated
        ErrorProvider1.SetError(tb_Countyx, "")
    End Sub

    ''' <summary>
    ''' The raw text is validated as typed. Only Load_Address upper-cases postcodes, so a value
    ''' typed by hand reaches the validator unchanged.
    ''' </summary>
    Private Sub tb_PostCode_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles tb_PostCodex.Validating

        Dim MyErrors As New List(Of CompSec_Errors)
        If CHFilerClasses.Postcode.Validate(MyErrors, "postcode", tb_PostCodex.Text) = True Then
            Me.Tab_Sail.SelectedTab = Me.tp_SailAddress
            e.Cancel = True
            Me.ErrorProvider1.SetError(tb_PostCodex, Helpers.DisplayErrors(MyErrors, vbCrLf))
            Exit Sub
        End If


    End Sub

    Private Sub tb_PostCode_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles tb_PostCodex.Validated
        ErrorProvider1.SetError(tb_PostCodex, "")
    End Sub

    ''' <summary>
    ''' Overwrites whatever is in the address boxes with the business address. Save is enabled even
    ''' if loading failed and a message box was shown.
    ''' </summary>
    Private Sub bt_CopyBusinessAddress_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bt_CopyBusinessAddress.Click
        Call Load_Address("BUSINESS")
        Me.bt_Save.Enabled = True
    End Sub

    ''' <summary>
    ''' Same as the business copy, but for the billing address.
    ''' </summary>
    Private Sub bt_CopyBillingAddress_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bt_CopyBillingAddress.Click
        Call Load_Address("BILLING")
        Me.bt_Save.Enabled = True
    End Sub

    ''' <summary>
    ''' Same as the business copy, but for the presenter's address.
    ''' </summary>
    Private Sub bt_CopyPresentersAddress_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bt_CopyPresentersAddress.Click
        Call Load_Address("PRESENTER")
        Me.bt_Save.Enabled = True
    End Sub

    ''' <summary>
    ''' Fills the country combo from the lookup table. Column 1 of each row is added as the item
    ''' value and column 2 as the display text. The second dropdown column takes the combo width
    ''' left after the first; for example, a 300-wide combo with an 80-wide first column gives 220.
    ''' The first item is selected only when there are rows. Any failure, such as a Nothing table,
    ''' is shown in a message box, and the combo keeps whatever was added before the failure.
    ''' </summary>
    Public Sub PopulateCountryList()


        Dim CountryLookup As New ClientManager_BLL.CountryLookups

        Try
            Dim dt As DataTable
            dt = CountryLookup.bo_GetAllCountryCodes(1)

            For Each row As DataRow In dt.Rows
                MCountryCombo.DropDownList.AddItem(row.Item(1), row.Item(2))
            Next

            MCountryCombo.DropDownList.Columns(1).Width = Me.MCountryCombo.Width - Me.MCountryCombo.DropDownList.Columns(0).Width

            MCountryCombo.ValueMember = "Code"
            MCountryCombo.DisplayMember = "Country"
            If dt.Rows.Count > 0 Then
                MCountryCombo.SelectedIndex = 0
            End If

        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try

    End Sub

    Private Sub tb_PostCodex_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tb_PostCodex.TextChanged

    End Sub

#End Region

    Private MyFormActions As New List(Of General.FormAction)

    ''' <summary>
    ''' Sets the form icon from the project resources once the designer controls exist.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.Icon = My.Resources.PracticeManager

    End Sub

    ''' <summary>
    ''' Same rule for the PSC register: ticking the main box clears AD03 and AD04 only when both are
    ''' ticked.
    ''' </summary>
    Private Sub cb_RegOfPSCs_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cb_RegOfPSCs.CheckedChanged
        If cb_RegOfPSCs.Checked = True Then
            If cb_RegOfPSCs_AD03.Checked = True And cb_RegOfPSCs_AD04.Checked = True Then
                cb_RegOfPSCs_AD03.Checked = False
                cb_RegOfPSCs_AD04.Checked = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same rule for the historic PSC register.
    ''' </summary>
    Private Sub cb_RegOfHistoricPSCs_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cb_RegOfHistoricPSCs.CheckedChanged
        If cb_RegOfHistoricPSCs.Checked = True Then
            If cb_RegOfHistoricPSCs_AD03.Checked = True And cb_RegOfHistoricPSCs_AD04.Checked = True Then
                cb_RegOfHistoricPSCs_AD03.Checked = False
                cb_RegOfHistoricPSCs_AD04.Checked = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same rule for the historic members register.
    ''' </summary>
    Private Sub cb_RegOfHistoricMembers_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cb_RegOfHistoricMembers.CheckedChanged
        If cb_RegOfHistoricMembers.Checked = True Then
            If cb_RegOfHistoricMembers_AD03.Checked = True And cb_RegOfHistoricMembers_AD04.Checked = True Then
                cb_RegOfHistoricMembers_AD03.Checked = False
                cb_RegOfHistoricMembers_AD04.Checked = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Tab names are lower-cased before matching, so their capitalisation does not matter. A tab
    ''' that matches none of the names leaves enTabView unchanged. Save is enabled on every tab
    ''' switch, but DisableCHTab below can turn it off again.
    ''' </summary>
    Private Sub Tab_Sail_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Tab_Sail.SelectedIndexChanged
        Select Case Tab_Sail.SelectedTab.Name.ToLower
            Case "tp_recordsatch"
                enTabView = TabView.CH
            Case "tp_recordsatsail"
                enTabView = TabView.AD0
            Case "tp_sailaddress"
                enTabView = TabView.ADD
        End Select
        Me.bt_Save.Enabled = True

        If Tab_Sail.SelectedTab Is tp_RecordsAtCH Then ' Records at Companies House
            If tbl_SAIL.Rows.Count > 0 Then
                If Not tbl_SAIL(0).RegisterOfPSCs_Ind Then
                    ' And binds tighter than Or in VB, so this reads (not AD03 and not AD04) or
                    ' (AD03 and AD04): the tab is enabled only when the two flags agree. For
                    ' example, AD03 True and AD04 False disables it, while both False or both True
                    ' enables it.
                    If Not tbl_SAIL(0).RegisterOfPSCs_AD03 And Not tbl_SAIL(0).RegisterOfPSCs_AD04 Or tbl_SAIL(0).RegisterOfPSCs_AD03 And tbl_SAIL(0).RegisterOfPSCs_AD04 Then
                        EnableCHTab()
                    Else
                        ' disable otherwise
                        DisableCHTab()
                    End If
                Else
                    ' disable otherwise
                    DisableCHTab()
                End If
            Else
                ' With no SAIL row loaded, nothing can rule the tab out, so it is enabled.
                EnableCHTab()
            End If
        End If
    End Sub

    ''' <summary>
    ''' The section currently shown. The tab handler sets CH, AD0 or ADD; VIEW is never assigned in
    ''' this file.
    ''' </summary>
    Private Enum TabView
        CH
        AD0
        ADD
        VIEW
    End Enum

    ''' <summary>
    ''' Even when enabled, the EH and EW boxes stay locked; only the edit button below unlocks them.
    ''' The notice is cleared and Save is allowed.
    ''' </summary>
    Private Sub EnableCHTab()
        Me.cb_RegOfPSCs_CH_EH.Enabled = False
        Me.cb_RegOfPSCs_CH_EW.Enabled = False
        Me.btn_EditCHStatus.Enabled = True
        Me.lbl_DisableCH.Text = ""
        Me.bt_Save.Enabled = True


    End Sub

    ''' <summary>
    ''' Locks the edit button and Save as well as the boxes, and shows the notice explaining why.
    ''' </summary>
    Private Sub DisableCHTab()
        Me.cb_RegOfPSCs_CH_EH.Enabled = False
        Me.cb_RegOfPSCs_CH_EW.Enabled = False
        Me.btn_EditCHStatus.Enabled = False
        Me.lbl_DisableCH.Text = "The Companies House details are not available."
        Me.bt_Save.Enabled = False
    End Sub
    ''' <summary>
    ''' The toggle reads the button caption without regard to case. Any caption other than "enable
    ''' ch status" takes the locking branch, and each branch swaps the caption so the next click
    ''' does the opposite.
    ''' </summary>
    Private Sub btn_EditCHStatus_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_EditCHStatus.Click
        If Me.btn_EditCHStatus.Text.ToLower = "enable ch status" Then
            Me.cb_RegOfPSCs_CH_EH.Enabled = True
            Me.cb_RegOfPSCs_CH_EW.Enabled = True
            Me.btn_EditCHStatus.Text = "Disable CH Status"
        Else
            Me.cb_RegOfPSCs_CH_EH.Enabled = False
            Me.cb_RegOfPSCs_CH_EW.Enabled = False
            Me.btn_EditCHStatus.Text = "Enable CH Status"
        End If
    End Sub

    ''' <summary>
    ''' Copies the Companies House flags from the first SAIL row. An empty table leaves the boxes
    ''' unchanged. The main box is set first, so its handler sees the old EH and EW values; the next
    ''' two lines then load the row's own EH and EW, so the stored values are what end up shown.
    ''' </summary>
    Private Sub PopulateRecordsAtCH()

        If tbl_SAIL.Rows.Count > 0 Then
            Me.cb_RegOfPSCs_CH_Ind.Checked = tbl_SAIL(0).RegisterOfPSCs_CH_Ind
            Me.cb_RegOfPSCs_CH_EH.Checked = tbl_SAIL(0).RegisterOfPSCs_CH_EH
            Me.cb_RegOfPSCs_CH_EW.Checked = tbl_SAIL(0).RegisterOfPSCs_CH_EW
        End If
    End Sub

    ''' <summary>
    ''' Same rule as the other registers: ticking the main Companies House box clears EH and EW only
    ''' when both are ticked.
    ''' </summary>
    Private Sub cb_RegOfPSCs_CH_Ind_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cb_RegOfPSCs_CH_Ind.CheckedChanged

        If cb_RegOfPSCs_CH_Ind.Checked = True Then
            If Me.cb_RegOfPSCs_CH_EH.Checked = True And Me.cb_RegOfPSCs_CH_EW.Checked = True Then
                Me.cb_RegOfPSCs_CH_EH.Checked = False
                Me.cb_RegOfPSCs_CH_EW.Checked = False
            End If
        End If

    End Sub

    ''' <summary>
    ''' Same rule for the register of interests and its AD03 and AD04 boxes.
    ''' </summary>
    Private Sub cb_RegisterOfInterests_Ind_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cb_RegisterOfInterests_Ind.CheckedChanged
        If cb_RegisterOfInterests_Ind.Checked = True Then
            If Me.cb_RegisterOfInterests_AD03.Checked = True And Me.cb_RegisterOfInterests_AD04.Checked = True Then
                cb_RegisterOfInterests_AD03.Checked = False
                cb_RegisterOfInterests_AD04.Checked = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same rule for the report to members and its AD03 and AD04 boxes.
    ''' </summary>
    Private Sub cb_ReportToMembers_Ind_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cb_ReportToMembers_Ind.CheckedChanged

        If cb_ReportToMembers_Ind.Checked = True Then
            If Me.cb_ReportToMembers_AD03.Checked = True And Me.cb_ReportToMembers_AD04.Checked = True Then
                cb_ReportToMembers_AD03.Checked = False
                cb_ReportToMembers_AD04.Checked = False
            End If
        End If

    End Sub

End Class
