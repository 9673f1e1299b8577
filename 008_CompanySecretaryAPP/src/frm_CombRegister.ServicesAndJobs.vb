' Drives the jobs-and-services grid of the client register form. Row formatting picks status
' icons, cell buttons and display names, and column button clicks open the workflow, launch the
' linked program, period-end a job or move it. A context menu and a ribbon drop-down are built in
' step from the services the client does not yet have, filtered by client type and licence, and
' each add removes the matching entry from both. The add paths share CheckSave,
' modServices.AddService, InitLoad, ShowServicesAndJobsGrid and MDIMain.SYNC, and keep the
' isCoSecAdded, m_HasAP, m_HasCT600 and m_HasSA900 flags in step. Validating handlers on three
' combo boxes block leaving them with nothing selected.
Imports ClientManager_BLL
Imports System.ComponentModel
Imports Janus.Windows.Ribbon
Imports Janus.Windows.GridEX
Imports Janus.Windows.UI.CommandBars

Partial Public Class frm_CombRegister
    Inherits System.Windows.Forms.Form


#Region " Services & Jobs Grid "

    'Handles the button style and call it complete. Also gets the image to show according to the status of the row
    Private Sub grd_JobsAndServices_FormattingRow(ByVal sender As System.Object, ByVal e As Janus.Windows.GridEX.RowLoadEventArgs) Handles grd_JobsAndServices.FormattingRow
        Dim serviceName As String

        If IsNothing(e.Row) = False Then
            With e.Row
                ' Only record rows are formatted; other row types keep their default look.
                If .RowType.Equals(RowType.Record) Then
                    ' Lower-cased once so the comparisons below ignore case. The Value is read,
                    ' not the Text, so the renaming at the end, which changes only Text, never
                    ' affects this test on later passes.
                    serviceName = .Cells("ServiceName").Value.ToString.ToLower
                    ' Rows with a parent are handled as child rows: they get the start-date button
                    ' and an icon but keep their stored service name. Rows without a parent get
                    ' the period-end and launch buttons instead.
                    If Not IsNothing(.Parent) Then
                        Dim c As GridEXCell = .Cells("sStartDate")
                        ' A null start date shows a three-state button captioned Not Started.
                        ' Clicking it reaches the sstartdate case of ColumnButtonClick, which
                        ' opens the workflow dialog. Once a date exists the button is removed.
                        If IsDBNull(c.Value) Then
                            c.ButtonEnabled = True
                            c.ButtonStyle = ButtonStyle.ThreeState
                            c.Text = "Not Started"
                        Else
                            c.ButtonStyle = ButtonStyle.NoButton
                        End If
                        c = Nothing

                        'logic for inserting the icon
                        If Not IsDBNull(.Cells("Status").Value) Then
                            ' Null and negative statuses leave the icon untouched. For ap rows
                            ' status 0 maps to image 9 and status n to n + 8, so status 1 also
                            ' gives 9 and status 3 gives 11. Other services map 0 to 5 and n to n
                            ' + 4, so status 3 gives 7.
                            If .Cells("Status").Value > -1 Then
                                If serviceName = "ap" Then
                                    If .Cells("Status").Value = 0 Then
                                        .Cells("ICON").ImageIndex = 9
                                    Else
                                        .Cells("ICON").ImageIndex = .Cells("Status").Value + 8
                                    End If
                                ElseIf .Cells("Status").Value = 0 Then
                                    .Cells("ICON").ImageIndex = 5
                                Else
                                    .Cells("ICON").ImageIndex = .Cells("Status").Value + 4
                                End If
                            End If
                        End If

                        'end logic for inserting the icon


                    Else
                        ' Lanviria rows hide the period-end button, because those jobs are
                        ' period-ended in the linked software (see ColumnButtonClick). Only
                        ' Lanviria rows other than company secretarial get a launch button.
                        If .Cells("lanviria").Value = True Then
                            .Cells("periodend").ButtonStyle = ButtonStyle.NoButton
                        Else
                            .Cells("periodend").ButtonStyle = ButtonStyle.ThreeState
                        End If
                        ' The launch test reads the same flag through the key Lanviria. Company
                        ' secretarial rows never get a launch button, even when the flag is set.
                        If .Cells("Lanviria").Value = True AndAlso serviceName <> "company secretarial" Then
                            .Cells("Launch").ButtonStyle = ButtonStyle.ThreeState

                        Else
                            .Cells("Launch").ButtonStyle = ButtonStyle.NoButton
                        End If

                        'logic for inserting the icon
                        If Not IsDBNull(.Cells("Status").Value) Then
                            If .Cells("Status").Value > -1 Then

                                ' Same status-to-image mapping as for child rows above; a change
                                ' to one branch must be mirrored in the other.
                                If .Cells("ServiceName").Value.ToString.ToLower = "ap" Then
                                    If .Cells("Status").Value = 0 Then
                                        .Cells("ICON").ImageIndex = 9
                                    Else
                                        .Cells("ICON").ImageIndex = .Cells("Status").Value + 8
                                    End If
                                ElseIf .Cells("Status").Value = 0 Then
                                    .Cells("ICON").ImageIndex = 5
                                Else
                                    .Cells("ICON").ImageIndex = .Cells("Status").Value + 4
                                End If
                            End If
                        End If
                        'logic for inserting the icon

                        If serviceName = "ap" Then
                            ' Only the displayed text is replaced, and only on top-level rows. The
                            ' cell value stays ap or payroll, which the lower-cased test at the
                            ' top of this handler relies on.
                            .Cells("ServiceName").Text = "Accounts Production"
                        ElseIf serviceName = "payroll" Then
                            .Cells("ServiceName").Text = "Payroll"
                        End If
                    End If
                End If
            End With
        End If
    End Sub

    Private Sub grd_JobsAndServices_ColumnButtonClick(ByVal sender As Object, ByVal e As ColumnActionEventArgs) Handles grd_JobsAndServices.ColumnButtonClick
        ' Any exception from the button actions is logged through clsExceptionHandler and shown in
        ' the warning label rather than propagating to the grid.
        Try
            ' Buttons on non-record rows are ignored.
            If grd_JobsAndServices.CurrentRow.RowType = RowType.Record Then
                Dim service As New clsService
                Dim showGrid As Boolean = False
                ' Both flags are applied at Exit_Sub after the chosen action: refreshRequired
                ' reloads the form with InitLoad, showGrid redraws the services grid. The False
                ' defaults do nothing.
                Dim refreshRequired As Boolean = False
                Dim clientVATNumber As String

                ' The service behind the clicked row is loaded by its RefNo before the column is
                ' examined, so it is loaded for every button, move included.
                service.Load(e.Column.GridEX.CurrentRow.Cells("RefNo").Value)

                Select Case e.Column.Key.ToLower
                    ' The workflow dialog edits the loaded service; afterwards only the grid is
                    ' redrawn, without a full reload.
                    Case "sstartdate"
                        Dim frmWorkflowDetail As New frmServiceWorkflow
                        frmWorkflowDetail.Service = service
                        frmWorkflowDetail.ShowDialog()
                        frmWorkflowDetail.Dispose()
                        showGrid = True
                        refreshRequired = False
                    Case "launch"

                        ' Pending edits must pass CheckSave first. If it refuses, the jump to
                        ' Exit_Sub skips the launch with both flags still False.
                        If Not CheckSave(Changes.OK) Then GoTo Exit_Sub

                        Dim result As MsgBoxResult

                        Dim GUIDForService As String
                        ' The VAT service is launched through clsProgramVAT rather than the
                        ' generic launch below, and only after the licence check reports ok.
                        If service.Name.ToLower = "vat" Then 'VAT is a separate program
                            Dim id As Long = General_SelectedClient.RefNo
                            Dim AppVat = New clsProgramVAT
                            If Not AppVat Is Nothing Then
                                Dim app = AppVat
                                Dim cMsg As String = ""
                                Dim licenseValue As Long
                                Dim ok As Boolean
                                ' CheckLicense reports through its ByRef arguments; only ok is
                                ' read here.
                                clsClientM.CheckLicense(app, licenseValue, ok, cMsg, False)
                                If ok Then
                                    With AppVat
                                        ' SetClientData loads the company detail for the selected
                                        ' client, which supplies the VAT number and name for the
                                        ' command line.
                                        .SetClientData(id)
                                        clientVATNumber = AppVat.CompanyDetail.VAT
                                        Dim parameters As String
                                        If clientVATNumber <> "" Then
                                            ' Example: VAT number 123 and name ABC Ltd give the
                                            ' arguments -v 123 -n "ABC Ltd"; the quotes keep a
                                            ' name with spaces as one argument.
                                            parameters = " -v " & clientVATNumber & " -n """ & .CompanyDetail.Name & """"
                                            If Not .Launch(parameters) Then
                                                showGrid = False
                                            End If
                                        Else
                                            MsgBox("VAT Number is not present for selected client.")
                                        End If
                                    End With
                                Else
                                    ' Without a licence the user is offered a website. A failure
                                    ' to start it is caught here and shown as a message, so it
                                    ' never reaches the outer handler.
                                    result = MsgBox("VAT Filer is not registered, Would you like to go to our website to inquire about the module?", MsgBoxStyle.YesNo)
                                    If result = MsgBoxResult.Yes Then
                                        'GoTo Website
                                        Try
                                            Dim WebAddress As String = "https:\\vendor.example"
                                            System.Diagnostics.Process.Start(WebAddress)
                                        Catch ex As Exception
                                            Dim msg As String = "Unable to open Lanviria website."
                                            MsgBox(msg, MsgBoxStyle.Information, "Website")
                                        End Try
                                    End If
                                End If
                            End If

                        Else
                            ' Other services map the service name to a program context and a GUID
                            ' via clsClientM. A successful launch asks for a full reload at
                            ' Exit_Sub but no grid redraw. A name with no program context does
                            ' nothing.
                            Dim p As absProgram = clsClientM.GetProgramContextFromService(service.Name)
                            GUIDForService = clsClientM.GetGUIDForService(service)
                            If Not p Is Nothing Then
                                If clsClientM.Launch(p, GUIDForService) Then
                                    showGrid = False
                                    refreshRequired = True
                                End If
                            End If
                        End If
                    Case "periodend"
                        ' CheckSave must pass first, as for launch.
                        If Not CheckSave(Changes.OK) Then GoTo Exit_Sub
                        ' Only jobs outside Lanviria software are period-ended here.
                        If grd_JobsAndServices.CurrentRow.Cells("Lanviria").Value = False Then
                            ' The confirmation names the job from the stored ServiceName value, so
                            ' an ap row is shown as ap rather than its display text.
                            Dim result As MsgBoxResult = MsgBox("Are you sure you want to period end job " & grd_JobsAndServices.CurrentRow.Cells("ServiceName").Value.ToString & "?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Period End")
                            If result = MsgBoxResult.Yes Then
                                Application.DoEvents()
                                Dim serviceItem As New clsServiceItem
                                ' The period end works on the service item identified by
                                ' ServiceRefNo, not on the RefNo used to load the service above.
                                serviceItem.Load(grd_JobsAndServices.CurrentRow.Cells("ServiceRefNo").Value)
                                If serviceItem Is Nothing Then GoTo Exit_Sub

                                ' AddService gets True as its last argument here, while the
                                ' context-menu add paths pass False. On success both the reload
                                ' and the grid redraw run. MDIMain.SYNC runs whether or not the
                                ' add succeeded.
                                If modServices.AddService(Me, Nothing, serviceItem, True) Then
                                    showGrid = True
                                    refreshRequired = True
                                End If
                                serviceItem = Nothing
                                MDIMain.SYNC()
                            End If
                        Else
                            MsgBox("Please use the relevant Lanviria software to period end job " & grd_JobsAndServices.CurrentRow.Cells("ServiceName").Value.ToString & ".", MsgBoxStyle.Information, "Period End")
                            Application.DoEvents()
                        End If
                    Case "move"
                        Dim selectedClient As DataRow

                        ' The user picks the target client from dtDuplicates. Closing the picker
                        ' without a choice leaves SelectedRow as Nothing and ends with no refresh.
                        Dim frm As New frmSimpleSelection("Duplicate Clients: please select one.", dtDuplicates)
                        frm.ShowDialog()
                        selectedClient = frm.SelectedRow
                        frm.Dispose()

                        If selectedClient Is Nothing Then GoTo Exit_Sub

                        ' The status label shows a wait message for the duration of MoveService
                        ' and is cleared whether the move succeeds or fails.
                        SetStatusLabelText("Moving Services - please wait", False, " ", Nothing)
                        ' MoveService takes the current client's RefNo and name, the chosen row's
                        ' RefNo and Name columns, and the grid row's RefNo.
                        If modServices.MoveService(General_SelectedClient.RefNo, General_SelectedClient.ClientName, CType(selectedClient.Item("RefNo"), Long), CType(selectedClient.Item("Name"), String), grd_JobsAndServices.CurrentRow.Cells("RefNo").Value, False) Then
                            refreshRequired = True
                            showGrid = True
                        End If
                        SetStatusLabelText("", False, " ", Nothing)
                End Select

Exit_Sub:
                ' The reload runs before the redraw, so the grid is redrawn after the form data is
                ' reloaded.
                If refreshRequired Then
                    InitLoad(True)
                End If
                If showGrid Then
                    ShowServicesAndJobsGrid(False)
                End If
            End If
        Catch ex As Exception
            clsExceptionHandler.HandleException(ex, "frm_CombRegister:grd_JobsAndServices.ColumnButtonClick")
            lblServicesWarn.Text = "Practice Manager encountered a problem connecting to a module. Closing this client and opening it again may resolve this problem. If this problem persists, please call support!"
            lblServicesWarn.Visible = True
        End Try
    End Sub

#Region "Context Menu"

    ''' <summary>
    ''' Rebuilds both add menus on each call: the grid's context menu and the rbtn_DD_Add ribbon
    ''' drop-down. The ribbon drop-down is cleared first so no stale commands remain.
    ''' </summary>
    Private Sub CreateServicesContextMenuAndSetToGrid()
        Dim ctxmnuStrip As New ContextMenuStrip
        Dim ctxmnu_Services_AssociatedItems As List(Of clsServiceItem)
        Dim ctxmnu_Services_NoAdd_ddMain As ToolStripMenuItem
        Dim ctxmnu_Services_NoAdd_dd As New ToolStripDropDown
        Dim ctxmnu_Services_NoAdd_Item As ToolStripItem
        Dim ctxmnu_Services_NoAdd_dd_Ribbon As New UIContextMenu
        Dim ctxmnu_Services_NoAdd_Item_Ribbon As UICommand
        ' Default image. tmpImg is only reassigned for Lanviria items with a listed name. An
        ' unlisted Lanviria name reuses the image from the previous matching item.
        Dim tmpImg As Image = Me.imgStatus.Images(2)
        Dim ServiceName As String
        Dim RuleFailed As Boolean
        ' Partners and supervisors also get a New Job entry for defining a service that is not in
        ' the list.
        Dim isUserIsSenior As Boolean = (ClsUser.SystemUser.Partner = True OrElse ClsUser.SystemUser.Supervisor = True)
        ' The client type, lower-cased and trimmed, drives the per-service rules below.
        Dim strUType As String = General_SelectedClient.Type.ToLower.Trim

        ' The candidates are service items the client does not already use. The list is then
        ' handed to ReAddPayrollServiceToItemList with the client RefNo before the loop reads it.
        ctxmnu_Services_AssociatedItems = ClientManager_BLL.clsServiceManager.GetServiceItemListNotUsedByClient(General_SelectedClient.RefNo, ServiceItemFor.Client)
        clsServiceManager.ReAddPayrollServiceToItemList(General_SelectedClient.RefNo, ctxmnu_Services_AssociatedItems)


        rbtn_DD_Add.Commands.Clear()

        'if the list of items not attached to this client isn't 0
        If ctxmnu_Services_AssociatedItems.Count > 0 Then
            'set the add drop down and its icon
            ctxmnu_Services_NoAdd_ddMain = New ToolStripMenuItem("Add Job", Nothing)
            ' All four flags start True and are cleared only when an unused Lanviria item of that
            ' service is still offered. So True means no such item is left to add. With an empty
            ' list the flags are not touched.
            isCoSecAdded = True
            m_HasAP = True
            m_HasCT600 = True
            m_HasSA900 = True


            ' Each item is checked against client-type and licence rules, and RuleFailed drops it
            ' from both menus. vat and any service not named in the Select are always offered.
            For Each item As clsServiceItem In ctxmnu_Services_AssociatedItems

                RuleFailed = False
                ServiceName = item.ServiceName
                Select Case ServiceName.ToLower

                    Case "payroll"
                        ' payroll and ap get display names, and the new name is written back into
                        ' the item. So the image lookup and DropDown_services_Add later see
                        ' Accounts Production, not ap.
                        ServiceName = "Payroll"

                    Case "ap"
                        ServiceName = "Accounts Production"
                        If item.Lanviria Then
                            ' The flag is cleared before any rule runs, so it drops even for an
                            ' item the rules then filter out, such as company secretarial without
                            ' an active licence.
                            m_HasAP = False
                        End If

                    Case "sa800"

                        ' sa800 is offered only for partnership and llp clients.
                        If strUType = "partnership" OrElse strUType = "llp" Then

                        Else
                            RuleFailed = True
                        End If
                    Case "company secretarial"

                        If item.Lanviria Then
                            isCoSecAdded = False
                        End If


                        ' Company secretarial needs an active COSEC licence and is withheld from
                        ' charitable trust and charity unincorporated clients.
                        If COSEC_License.Active Then
                            If strUType = "charitable trust" OrElse strUType = "charity unincorporated" Then
                                RuleFailed = True
                            End If
                        Else
                            RuleFailed = True
                        End If

                    Case "sa900"
                        If item.Lanviria Then
                            m_HasSA900 = False
                        End If

                        ' sa900 is offered only for trust and charitable trust clients.
                        If strUType = "trust" OrElse strUType = "charitable trust" Then

                        Else
                            RuleFailed = True
                        End If

                    Case "ct600"
                        If item.Lanviria Then
                            m_HasCT600 = False
                        End If

                        ' ct600 is withheld from partnership, llp and charitable trust clients.
                        If strUType = "partnership" OrElse strUType = "llp" OrElse strUType = "charitable trust" Then
                            RuleFailed = True
                        End If

                    Case "vat"

                End Select
                If Not RuleFailed Then

                    item.ServiceName = ServiceName
                    'create a toolstriplabel and set it to the add dropdown
                    ctxmnu_Services_NoAdd_Item = ctxmnu_Services_NoAdd_dd.Items.Add(ServiceName, Nothing, AddressOf ctxmnu_Services_Add)
                    ctxmnu_Services_NoAdd_Item.Tag = item
                    ctxmnu_Services_NoAdd_Item_Ribbon = New UICommand

                    ctxmnu_Services_NoAdd_Item_Ribbon.Text = item.ServiceName
                    ctxmnu_Services_NoAdd_Item_Ribbon.Tag = item
                    AddHandler ctxmnu_Services_NoAdd_Item_Ribbon.Click, AddressOf ctxmnu_Services_Add


                    ' Entries are added to the context drop-down and to rbtn_DD_Add together, and
                    ' only for items that pass, so both lists keep the same order. The add
                    ' handlers rely on this to remove the matching entry by index.
                    Dim ddb As New DropDownCommand
                    With ddb
                        .Name = "ddcol_" & ServiceName
                        .Key = ServiceName
                        .Text = ServiceName
                        .Tag = item
                    End With

                    ' Only Lanviria items get an image, chosen by the possibly renamed service
                    ' name. Example: an ap item, renamed Accounts Production, takes image 18,
                    ' while sa100 and sa800 share image 25.
                    If item.Lanviria Then
                        Select Case item.ServiceName.ToLower
                            Case "accounts plus"
                                tmpImg = Me.imgStatus.Images(19)

                            Case "accounts production"
                                tmpImg = Me.imgStatus.Images(18)

                            Case "sa100", "sa800"
                                tmpImg = Me.imgStatus.Images(25)

                            Case "sa900"
                                tmpImg = Me.imgStatus.Images(26)

                            Case "p11d"
                                tmpImg = Me.imgStatus.Images(22)

                            Case "ct600"
                                tmpImg = Me.imgStatus.Images(21)

                            Case "payroll"
                                tmpImg = Me.imgStatus.Images(23)

                            Case "company secretarial"
                                tmpImg = Me.imgStatus.Images(20)

                            Case "vat"
                                tmpImg = Me.imgStatus.Images(27)
                        End Select

                        ddb.Image = tmpImg
                        ctxmnu_Services_NoAdd_Item_Ribbon.Image = tmpImg
                        ctxmnu_Services_NoAdd_Item.Image = tmpImg
                    End If


                    AddHandler ddb.Click, AddressOf DropDown_services_Add
                    rbtn_DD_Add.Commands.Add(ddb)
                    ddb = Nothing

                    ctxmnu_Services_NoAdd_dd_Ribbon.Commands.Add(ctxmnu_Services_NoAdd_Item_Ribbon)
                    ctxmnu_Services_NoAdd_Item = Nothing
                    ctxmnu_Services_NoAdd_Item_Ribbon = Nothing

                End If
            Next
            ' The New Job command goes into the UIContextMenu after a separator, following all
            ' service entries.
            If isUserIsSenior Then
                ctxmnu_Services_NoAdd_dd_Ribbon.Commands.AddSeparator()
                ctxmnu_Services_NoAdd_Item_Ribbon = New UICommand
                ctxmnu_Services_NoAdd_Item_Ribbon.Text = "New Job"
                ctxmnu_Services_NoAdd_Item_Ribbon.Image = Nothing
                AddHandler ctxmnu_Services_NoAdd_Item_Ribbon.Click, AddressOf ctxmnu_Services_New
                ctxmnu_Services_NoAdd_dd_Ribbon.Commands.Add(ctxmnu_Services_NoAdd_Item_Ribbon)
            End If

            ' Add Job is the first item of the strip, which the add handlers reach as Items(0).
            ' For senior users, New Job follows it.
            ctxmnu_Services_NoAdd_ddMain.DropDown = ctxmnu_Services_NoAdd_dd
            ctxmnuStrip.Items.Add(ctxmnu_Services_NoAdd_ddMain)
            ctxmnu_Services_NoAdd_ddMain = Nothing
            If isUserIsSenior Then
                ctxmnu_Services_NoAdd_ddMain = New ToolStripMenuItem("New Job", Nothing, AddressOf ctxmnu_Services_New)
                ctxmnuStrip.Items.Add(ctxmnu_Services_NoAdd_ddMain)
            End If


            grd_JobsAndServices.ContextMenuStrip = ctxmnuStrip

        Else
            ' With nothing left to add, the grid has no context menu and the ribbon drop-down
            ' stays empty. The Lanviria flags keep their previous values.
            grd_JobsAndServices.ContextMenuStrip = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Context-menu click: adds the tagged item and, on success, removes its Add Job entry and the
    ''' ribbon command at the same index.
    ''' </summary>
    Private Sub ctxmnu_Services_Add(ByVal sender As Object, ByVal e As EventArgs)

        Dim serviceItem As clsServiceItem = sender.Tag

        Dim itemRemovedIDX As Long = 0

        If ContextAdd(serviceItem) Then
            With CType(grd_JobsAndServices.ContextMenuStrip.Items(0), ToolStripMenuItem)
                'get index of item
                itemRemovedIDX = .DropDownItems.IndexOf(sender)
                .DropDownItems.Remove(sender)
                rbtn_DD_Add.Commands.RemoveAt(itemRemovedIDX)
            End With
        End If
    End Sub
    ''' <summary>
    ''' Ribbon drop-down click, the mirror of ctxmnu_Services_Add: it removes by the ribbon index,
    ''' then removes the context entry at that index. It also sets the matching Lanviria flag back
    ''' to True.
    ''' </summary>
    Private Sub DropDown_services_Add(ByVal sender As Object, e As EventArgs)

        Dim serviceItem As clsServiceItem = sender.Tag
        Dim itemRemovedIDX As Long = 0

        If ContextAdd(serviceItem) Then
            itemRemovedIDX = rbtn_DD_Add.Commands.IndexOf(sender)
            rbtn_DD_Add.Commands.Remove(sender)

            ' Adding a Lanviria item sets its flag back to True, because the service is no longer
            ' on offer.
            If serviceItem.Lanviria Then
                ' Matched against the name as stored after renaming in
                ' CreateServicesContextMenuAndSetToGrid, so an ap item arrives here as Accounts
                ' Production. Company Secretarial also re-enables the form's links and tabs.
                Select Case serviceItem.ServiceName
                    Case "Company Secretarial"
                        isCoSecAdded = True
                        EnableLinksAndTabs(True, False, 0)
                    Case "SA900"
                        m_HasSA900 = True
                    Case "CT600"
                        m_HasCT600 = True
                    Case "AP", "Accounts Production"
                        m_HasAP = True
                    Case "" 'blank
                    Case Else

                End Select
            End If
            CType(grd_JobsAndServices.ContextMenuStrip.Items(0), ToolStripMenuItem).DropDownItems.RemoveAt(itemRemovedIDX)
        End If
    End Sub

    ''' <summary>
    ''' Shared add step for both menus. It returns True only when the form is valid, CheckSave
    ''' passes and AddService succeeds, and the caller then removes the menu entry. Invalid input
    ''' shows a warning, focuses the first errored control and returns False.
    ''' </summary>
    Private Function ContextAdd(ByVal pServiceItem As clsServiceItem) As Boolean
        Dim refreshRequired As Boolean = False
        ' isCoSecAdded is captured so that, if it differs after the add and reload, links and tabs
        ' are re-enabled.
        Dim origValue As Boolean = isCoSecAdded
        If IsValid() Then
            If CheckSave(Changes.OK) Then

                If modServices.AddService(Me, Nothing, pServiceItem, False) Then

                    ' On success the grid is redrawn and the form reloaded. SYNC runs even if
                    ' AddService failed, as long as CheckSave passed.
                    ShowServicesAndJobsGrid(True)
                    InitLoad(True)
                    refreshRequired = True
                End If
                If origValue <> isCoSecAdded Then
                    EnableLinksAndTabs(True, False, 0)
                End If
                MDIMain.SYNC()
            End If
        Else
            MessageBox.Show("Please correct the highlighted validation errors before continuing.", "Validation", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            SetFocusToFirstErrored()
            Return False
        End If

        Return refreshRequired

    End Function

    ''' <summary>
    ''' New Job: the user defines a new service item in frmNewService, and Cancel only disposes the
    ''' dialog. The item is read before the dialog is disposed.
    ''' </summary>
    Private Sub ctxmnu_Services_New(ByVal sender As Object, ByVal e As EventArgs)
        Dim frmNewJob As New frmNewService

        If frmNewJob.ShowDialog() = DialogResult.OK Then
            Dim serviceItem As clsServiceItem = frmNewJob.ServiceItem
            frmNewJob.Dispose()
            frmNewJob = Nothing
            ' The save check comes after the dialog, so a refused save discards the item defined
            ' there.
            If CheckSave(Changes.OK) = False Then Exit Sub

            ' Here the reload comes before the grid redraw, the reverse of ContextAdd.
            If modServices.AddService(Me, Nothing, serviceItem, False) Then
                InitLoad(True)
                ShowServicesAndJobsGrid(False)
            End If
            MDIMain.SYNC()
        Else
            frmNewJob.Dispose()
            Exit Sub
        End If
    End Sub

#End Region

#End Region

    ''' <summary>
    ''' An empty selection sets the error text and cancels validation, which keeps focus in the
    ''' combo. The Validated handler clears the text once a value is chosen.
    ''' </summary>
    Private Sub cboUType_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles cboUType.Validating
        If cboUType.SelectedIndex = -1 Then
            ErrorProvider1.SetError(cboUType, "Type required")
            e.Cancel = True
        End If
    End Sub
    Private Sub cboUType_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboUType.Validated
        ErrorProvider1.SetError(cboUType, "")
    End Sub

    ''' <summary>
    ''' Same rule as cboUType: no selection keeps focus here and shows the error.
    ''' </summary>
    Private Sub cboStatus_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles cboStatus.Validating
        If cboStatus.SelectedIndex = -1 Then
            ErrorProvider1.SetError(cboStatus, "Status required")
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Same rule for the assignee combo.
    ''' </summary>
    Private Sub MAssignedTo_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles MAssignedTo.Validating
        If MAssignedTo.SelectedIndex = -1 Then
            ErrorProvider1.SetError(MAssignedTo, "Assigned to required")
            e.Cancel = True
        End If
    End Sub
    Private Sub MAssignedTo_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MAssignedTo.Validated
        ErrorProvider1.SetError(MAssignedTo, "")
    End Sub

    ''' <summary>
    ''' Clears the status error once cboStatus_Validating lets validation pass.
    ''' </summary>
    Private Sub cboStatus_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboStatus.Validated
        ErrorProvider1.SetError(cboStatus, "")
    End Sub

End Class
