' Manages the form's jobs-and-services grid and its communications grid. Row formatting decides,
' for each row, which cell buttons and status icons appear. The column-button handler then acts on
' those buttons: it opens a workflow, launches an external program, period-ends a job or moves a
' service, and refreshes the grid when the action reports success. The add-job menus list the
' services this client does not yet use, filtered by entity type. They are built as a grid context
' menu and a ribbon dropdown filled in the same order, so an entry removed from one can be removed
' at the same index from the other.
Imports ClientManager_BLL

Partial Public Class FrmPersonMaintain
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Runs for each grid row as it is drawn. Rows with a parent (child rows) get a start-date
    ''' button and a status icon. Top-level rows get period-end and launch buttons, a status icon
    ''' and a friendlier display name.
    ''' </summary>
    Private Sub grd_JobsAndServices_FormattingRow(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.RowLoadEventArgs) Handles grd_JobsAndServices.FormattingRow
        If e.Row Is Nothing Then Exit Sub
        With e.Row
            If .RowType.Equals(Janus.Windows.GridEX.RowType.Record) Then
                ' A row with a parent is a child row under a service; the Else branch handles
                ' top-level rows.
                If Not .Parent Is Nothing Then
                    With .Cells("sStartDate")
                        ' A job with no start date shows a "Not Started" text button. Clicking it
                        ' reaches the "sstartdate" case in ColumnButtonClick, which opens the
                        ' workflow dialog.
                        If IsDBNull(.Value) Then
                            .ButtonEnabled = True
                            .ButtonStyle = Janus.Windows.GridEX.ButtonStyle.TextButton
                            .Text = "Not Started"
                        Else
                            .ButtonStyle = Janus.Windows.GridEX.ButtonStyle.NoButton
                        End If
                    End With
                    If Not IsDBNull(.Cells("Status").Value) Then
                        ' A negative status leaves the icon unset. Statuses 0 and 1 map to the
                        ' same image: for "ap", status 0 gives 9 and status 1 gives 1 + 8 = 9;
                        ' otherwise both give 5.
                        If .Cells("Status").Value > -1 Then
                            If .Cells("ServiceName").Value.ToString.ToLower = "ap" Then
                                If .Cells("Status").Value = 0 Then
                                    .Cells("ICON").ImageIndex = 9
                                Else
                                    ' Worked example: an "ap" row with status 3 shows image 11.
                                    .Cells("ICON").ImageIndex = .Cells("Status").Value + 8
                                End If
                            Else
                                If .Cells("Status").Value = 0 Then
                                    .Cells("ICON").ImageIndex = 5
                                Else
                                    ' Worked example: a non-"ap" row with status 3 shows image 7.
                                    .Cells("ICON").ImageIndex = .Cells("Status").Value + 4
                                End If
                            End If
                        End If
                    End If
                Else
                    ' The service name is lower-cased once here and reused by every check below.
                    ' Because only the cell's Text is rewritten further down, its Value keeps the
                    ' raw name.
                    Dim sServiceName As String = .Cells("ServiceName").Value.ToString.ToLower
                    ' Lanviria services are period-ended in their own software, so only
                    ' non-Lanviria rows show a period-end button.
                    If .Cells("lanviria").Value = True Then
                        .Cells("periodend").ButtonStyle = Janus.Windows.GridEX.ButtonStyle.NoButton
                    Else
                        .Cells("periodend").ButtonStyle = Janus.Windows.GridEX.ButtonStyle.TextButton
                    End If
                    ' Only Lanviria services other than company secretarial get a launch button.
                    If .Cells("Lanviria").Value = True AndAlso sServiceName <> "company secretarial" Then
                        .Cells("Launch").ButtonStyle = Janus.Windows.GridEX.ButtonStyle.TextButton
                    Else
                        .Cells("Launch").ButtonStyle = Janus.Windows.GridEX.ButtonStyle.NoButton
                    End If


                    ' Same status-to-image mapping as for child rows: for "ap", 0 or 1 gives 9 and
                    ' n gives n + 8; otherwise 0 or 1 gives 5 and n gives n + 4.
                    If Not IsDBNull(.Cells("Status").Value) Then
                        If .Cells("Status").Value > -1 Then
                            If sServiceName = "ap" Then
                                If .Cells("Status").Value = 0 Then
                                    .Cells("ICON").ImageIndex = 9
                                Else
                                    .Cells("ICON").ImageIndex = .Cells("Status").Value + 8
                                End If
                            Else
                                If .Cells("Status").Value = 0 Then
                                    .Cells("ICON").ImageIndex = 5
                                Else
                                    .Cells("ICON").ImageIndex = .Cells("Status").Value + 4
                                End If
                            End If
                        End If
                    End If


                    ' Only the displayed text changes. Value stays "ap" or "payroll", so later
                    ' checks on Value still match the raw names.
                    If sServiceName = "ap" Then
                        .Cells("ServiceName").Text = "Accounts Production"
                    ElseIf sServiceName = "payroll" Then
                        .Cells("ServiceName").Text = "Payroll"
                    End If

                End If
            End If
        End With

    End Sub

    ''' <summary>
    ''' Dispatches a click on a cell button by the column key. Buttons only exist where
    ''' grd_JobsAndServices_FormattingRow enabled them. The grid is reloaded only when bAddSuccess
    ''' ends up True.
    ''' </summary>
    Private Sub grd_JobsAndServices_ColumnButtonClick(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.ColumnActionEventArgs) Handles grd_JobsAndServices.ColumnButtonClick
        Try
            ' Clicks on group or header rows are ignored; only record rows carry the RefNo cell
            ' loaded below.
            If Me.grd_JobsAndServices.CurrentRow.RowType = Janus.Windows.GridEX.RowType.Record Then
                Dim svc As New clsService
                Dim bAddSuccess As Boolean = False


                ' The service is loaded before the Select, so each branch works on the clicked
                ' row's service, even those that use other cells as well.
                svc.Load(e.Column.GridEX.CurrentRow.Cells("RefNo").Value)


                Select Case e.Column.Key.ToLower
                    Case "sstartdate"
                        Dim frmWFlow As New frmServiceWorkflow
                        frmWFlow.Service = svc
                        frmWFlow.ShowDialog()
                        frmWFlow.Dispose()
                        ' The grid is refreshed after the workflow dialog closes, whatever was
                        ' done in it.
                        bAddSuccess = True
                    ' The launch branch only ever sets bAddSuccess to False, so a launch never
                    ' triggers the grid refresh at the end.
                    Case "launch"

                        ' VAT is handled apart from other programs. It needs a license check and
                        ' the client's VAT number before launching.
                        If svc.Name.ToLower = "vat" Then

                            Dim ClRefNo As Long = General_SelectedClient.RefNo
                            Dim licenseCode As Int64
                            Dim bLicensed As Boolean
                            Dim oVATLicense As clsProgramVAT
                            oVATLicense = New clsProgramVAT
                            If oVATLicense Is Nothing Then Exit Select
                            With oVATLicense
                                Dim msg As String = ""
                                ' CheckLicense fills licenseCode, bLicensed and msg for the given
                                ' program object. Only bLicensed is read afterwards.
                                clsClientM.CheckLicense(oVATLicense, licenseCode, bLicensed, msg, False)
                                If bLicensed Then
                                    With oVATLicense
                                        .SetClientData(ClRefNo)
                                        Dim VATNumber As String = .CompanyDetail.VAT
                                        Dim args As String
                                        ' With no VAT number on the client, nothing is launched
                                        ' and the user is told why.
                                        If VATNumber <> "" Then
                                            ' Worked example: a VAT number 123 and name Acme Ltd
                                            ' give the arguments ` -v 123 -n "Acme Ltd"`. The name
                                            ' is quoted so spaces stay in one argument.
                                            args = " -v " & VATNumber & " -n " & """" & .CompanyDetail.Name & """"
                                            Dim bLaunched As Boolean = .Launch(args)
                                            If Not bLaunched Then
                                                bAddSuccess = False
                                            End If
                                        Else
                                            MsgBox("VAT Number is not present for selected client.")
                                        End If

                                    End With
                                Else
                                    If MsgBox("VAT Filer is not registered, Would you like to go to our website to inquire about the module?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                                        Try
                                            Diagnostics.Process.Start("https:\\vendor.example")
                                        Catch ex As Exception
                                            MsgBox("Unable to open Lanviria website.", MsgBoxStyle.Information, "Website")
                                        End Try
                                    End If
                                End If

                            End With
                            ' Leaves the Select so the general launch path below does not run for
                            ' VAT.
                            Exit Select
                        End If

                        ' For services other than VAT, a program context is looked up by service
                        ' name and launched with the service's GUID string as its argument. When
                        ' no context is found, nothing is launched and no failure is flagged.
                        Dim doWork As ClientManager_BLL.absProgram = clsClientM.GetProgramContextFromService(svc.Name)
                        Dim args2 As String = clsClientM.GetGUIDForService(svc)
                        If doWork Is Nothing OrElse clsClientM.Launch(doWork, args2) Then

                        Else
                            bAddSuccess = False
                        End If

                    Case "periodend"
                        ' Non-Lanviria jobs are period-ended here by re-adding the service with
                        ' the period-end flag. Lanviria jobs only get a message.
                        If grd_JobsAndServices.CurrentRow.Cells("Lanviria").Value = False Then
                            Dim periodEndMsg As String = "Are you sure you want to period end job " & grd_JobsAndServices.CurrentRow.Cells("ServiceName").Value.ToString & "?"
                            If MsgBox(periodEndMsg, MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Period End") = MsgBoxResult.Yes Then
                                Dim serviceItem As New ClientManager_BLL.clsServiceItem
                                ' The service item is loaded from the row's ServiceRefNo. This is
                                ' a different cell from the RefNo used for svc above.
                                serviceItem.Load(grd_JobsAndServices.CurrentRow.Cells("ServiceRefNo").Value)
                                If Not serviceItem Is Nothing Then
                                    ' Passing True as the last argument marks this AddService call
                                    ' as a period end. The grid refreshes only if it succeeds.
                                    If modServices.AddService(Nothing, Me, serviceItem, True) Then
                                        bAddSuccess = True
                                    End If
                                    serviceItem = Nothing
                                    ' SYNC runs after the attempt whether or not AddService
                                    ' succeeded.
                                    MDIMain.SYNC()
                                End If
                            End If
                        Else
                            Dim periodEndMsg As String = "Please use the relevant Lanviria software to period end job " & grd_JobsAndServices.CurrentRow.Cells("ServiceName").Value.ToString & "."
                            MsgBox(periodEndMsg, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Period End")
                        End If

                    Case "move"
                        ' The user picks a target from the form's dtDuplicates table. Closing the
                        ' picker with no selection leaves dr as Nothing, and nothing is moved.
                        Dim frmPick As frmSimpleSelection = New frmSimpleSelection("Duplicate Client Selection", dtDuplicates)
                        frmPick.ShowDialog()
                        Dim dr As DataRow = frmPick.SelectedRow
                        frmPick.Dispose()
                        If Not dr Is Nothing Then
                            SetStatusLabelText("Moving Services - please wait", False, " ", Nothing)
                            ' Moves the clicked service (its RefNo cell) from the current client
                            ' to the chosen row's RefNo and Name. The status label is set before
                            ' the move and cleared after it.
                            Dim bsuccess As Boolean = modServices.MoveService(General_SelectedClient.RefNo, General_SelectedClient.ClientName, dr("RefNo"), dr("Name"), Me.grd_JobsAndServices.CurrentRow.Cells("RefNo").Value, False)
                            If bsuccess Then bAddSuccess = True
                            SetStatusLabelText("", False, " ", Nothing)
                        End If

                End Select

                If bAddSuccess Then ShowServicesAndJobsGrid(False)
            End If
        Catch ex As Exception
            clsExceptionHandler.HandleException(ex, "frmPersonMaintain:grd_JobsAndServices.ColumnButtonClick")
            lblServicesWarn.Text = "Practice Manager encountered a problem connecting to a module. Closing this client and re-opening it may resolve the issue. If this problem persists, please call support!"
            lblServicesWarn.Visible = True
        End Try
    End Sub


    ''' <summary>
    ''' Rebuilds the add-job choices from the services this client does not yet use. The same
    ''' filtered list fills both the grid's context menu ("Add Job" dropdown) and the ribbon
    ''' dropdown rbtn_DD_Add, in the same order. The menu handlers below depend on that order to
    ''' remove matching entries by index.
    ''' </summary>
    Private Sub CreateServicesContextMenuAndSetToGrid()
        Dim ctxmnu_New As New ContextMenuStrip
        Dim ctxmnu_Top As ToolStripMenuItem
        Dim ctxmnu_subAdd As New ToolStripDropDown
        Dim ctxmnu_SubItem As ToolStripItem


        Dim colUICmd_Services As New Janus.Windows.UI.CommandBars.UIContextMenu
        Dim uicmnd_ServiceItem As Janus.Windows.UI.CommandBars.UICommand


        Dim lstAllServices As List(Of clsServiceItem)
        ' img32 starts as image 2 and is only reassigned for items whose Lanviria flag is set, so
        ' it carries over from one such item to the next.
        Dim img32 As Image = Me.ImageList1.Images(2)
        Dim sServiceName As String = String.Empty

        Dim sEntityType As String = Me.cboEntityType.Text.ToLower
        ' Only partners or supervisors get the "New Service" entries.
        Dim bdd_AllowNewServices As Boolean = ClsUser.SystemUser.Partner OrElse ClsUser.SystemUser.Supervisor

        ' An empty entity type falls back to the individuals list, the same as "individual" or
        ' "sole trader"; every other type uses the companies list.
        If Not String.IsNullOrEmpty(sEntityType) Then
            If sEntityType = "individual" OrElse sEntityType = "sole trader" Then
                lstAllServices = clsServiceManager.GetServiceItemListNotUsedByClient(PersonKey, ServiceItemFor.Individuals)
            Else
                lstAllServices = clsServiceManager.GetServiceItemListNotUsedByClient(PersonKey, ServiceItemFor.Companies)
            End If
        Else
            lstAllServices = clsServiceManager.GetServiceItemListNotUsedByClient(PersonKey, ServiceItemFor.Individuals)
        End If
        ' The ribbon dropdown is cleared before refilling so repeated rebuilds do not duplicate
        ' entries.
        Me.rbtn_DD_Add.Commands.Clear()

        ' The list is handed to ReAddPayrollServiceToItemList before the count check and the
        ' filtering, so the emptiness test sees the list as that call leaves it.
        clsServiceManager.ReAddPayrollServiceToItemList(General_SelectedClient.RefNo, lstAllServices)


        ' When the list is non-empty but every item is filtered out, the context menu is still
        ' attached with an empty "Add Job" dropdown.
        If lstAllServices.Count > 0 Then
            ctxmnu_Top = New ToolStripMenuItem("Add Job", Nothing)
            For Each si As clsServiceItem In lstAllServices
                sServiceName = si.ServiceName
                Dim boolremove As Boolean = False

                Select Case sServiceName.ToLower
                    ' The name is remapped here and written back to si.ServiceName below. The
                    ' image lookup later therefore sees "payroll" and "accounts production", not
                    ' "ap".
                    Case "payroll" : sServiceName = "Payroll"
                    Case "ap" : sServiceName = "Accounts Production"
                    Case "sa100"
                        ' SA100 only for individuals and sole traders, SA800 only for
                        ' partnerships, SA900 only for trusts. P11D is hidden for trusts and CT600
                        ' for partnerships, LLPs and charitable trusts. Lanviria company
                        ' secretarial items are always hidden.
                        If sEntityType = "individual" OrElse sEntityType = "sole trader" Then

                        Else
                            boolremove = True
                        End If
                    ' Worked example: for entity type "partnership", SA800 stays and both SA100
                    ' and SA900 are removed.
                    Case "sa800"
                        If sEntityType <> "partnership" Then boolremove = True
                    Case "sa900"
                        If sEntityType <> "trust" Then boolremove = True
                    Case "cosec"
                        If si.Lanviria Then boolremove = True
                    Case "company secretarial"
                        If si.Lanviria Then boolremove = True
                    Case "p11d"
                        If sEntityType = "trust" Then boolremove = True
                    Case "ct600"
                        If sEntityType = "partnership" OrElse sEntityType = "llp" OrElse sEntityType = "charitable trust" Then boolremove = True
                    Case "accounts plus"
                    Case "vat"

                End Select


                If Not boolremove Then

                    ' This changes the shared service item itself, so the friendly name also
                    ' reaches the add handlers through the item's Tag.
                    si.ServiceName = sServiceName


                    ' Each kept item goes into three menus with the same Tag. The ToolStrip
                    ' dropdown and the ribbon dropdown stay in step index by index because both
                    ' are added in this one pass.
                    ctxmnu_SubItem = ctxmnu_subAdd.Items.Add(sServiceName, Nothing, AddressOf ctxmnu_Services_Add)
                    ctxmnu_SubItem.Tag = si
                    uicmnd_ServiceItem = New Janus.Windows.UI.CommandBars.UICommand
                    uicmnd_ServiceItem.Text = sServiceName
                    uicmnd_ServiceItem.Tag = si
                    AddHandler uicmnd_ServiceItem.Click, AddressOf ctxmnu_Services_Add


                    Dim newRbtn_DDItem As New Janus.Windows.Ribbon.DropDownCommand

                    ' Name and Key come from the display name, so two items that map to the same
                    ' name would share a key.
                    newRbtn_DDItem.Name = "ddcol_" & sServiceName
                    newRbtn_DDItem.Key = sServiceName
                    newRbtn_DDItem.Text = sServiceName
                    newRbtn_DDItem.Tag = si

                    ' img32 is not reset per item. A Lanviria service with no matching case keeps
                    ' the previous item's image, or image 2 for the first one. Non-Lanviria
                    ' services get no image.
                    If si.Lanviria Then
                        ' Matching uses the renamed service name. For example, an item originally
                        ' "ap" becomes "accounts production" and gets image 17.
                        Select Case si.ServiceName.ToLower
                            Case "accounts plus" : img32 = Me.ImageList1.Images(18)
                            Case "accounts production" : img32 = Me.ImageList1.Images(17)
                            Case "sa100", "sa800" : img32 = Me.ImageList1.Images(24)
                            Case "sa900" : img32 = Me.ImageList1.Images(25)
                            Case "p11d" : img32 = Me.ImageList1.Images(21)
                            Case "ct600" : img32 = ImageList1.Images(20)
                            Case "payroll" : img32 = Me.ImageList1.Images(22)
                            Case "company secretarial" : img32 = Me.ImageList1.Images(19)
                            Case "vat" : img32 = ImageList1.Images(26)
                        End Select
                        ctxmnu_SubItem.Image = img32
                        uicmnd_ServiceItem.Image = img32
                        newRbtn_DDItem.Image = img32
                    End If
                    AddHandler newRbtn_DDItem.Click, AddressOf DropDown_services_Add
                    Me.rbtn_DD_Add.Commands.Add(newRbtn_DDItem)
                    newRbtn_DDItem = Nothing

                    colUICmd_Services.Commands.Add(uicmnd_ServiceItem)

                    ctxmnu_SubItem = Nothing
                    uicmnd_ServiceItem = Nothing
                End If


            Next

            ' The separator and "New Service" are added to the UI context menu after all service
            ' items, so the service items keep their positions.
            If bdd_AllowNewServices Then
                colUICmd_Services.Commands.AddSeparator()
                uicmnd_ServiceItem = New Janus.Windows.UI.CommandBars.UICommand
                uicmnd_ServiceItem.Text = "New Service"
                AddHandler uicmnd_ServiceItem.Click, AddressOf ctxmnu_Services_New
                colUICmd_Services.Commands.Add(uicmnd_ServiceItem)
            End If


            ctxmnu_Top.DropDown = ctxmnu_subAdd
            ctxmnu_New.Items.Add(ctxmnu_Top)
            ctxmnu_Top = Nothing

            If bdd_AllowNewServices Then
                ' "New Service" sits beside "Add Job" on the top level, not inside its dropdown,
                ' so the dropdown holds only service items.
                ctxmnu_Top = New ToolStripMenuItem("New Service", Nothing, AddressOf ctxmnu_Services_New)
                ctxmnu_New.Items.Add(ctxmnu_Top)
            End If

            Me.grd_JobsAndServices.ContextMenuStrip = ctxmnu_New


        Else
            ' With nothing to add, the grid gets no context menu. The ribbon dropdown was already
            ' cleared above.
            Me.grd_JobsAndServices.ContextMenuStrip = Nothing
        End If

    End Sub


    ''' <summary>
    ''' Handles a click on an "Add Job" entry. When the add succeeds, it removes the entry from the
    ''' context dropdown and removes the ribbon command at the same index. Both removals rely on the
    ''' two lists being built in the same order.
    ''' </summary>
    Private Sub ctxmnu_Services_Add(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim si As clsServiceItem = sender.Tag
        Dim itemIdx As Long = 0
        If Me.ContextAdd(si) Then

            Dim ctxmnu_AddTop As ToolStripMenuItem = grd_JobsAndServices.ContextMenuStrip.Items(0)
            ' The index must be read before Remove, since removing the item shifts everything
            ' after it.
            itemIdx = ctxmnu_AddTop.DropDownItems.IndexOf(sender)
            ctxmnu_AddTop.DropDownItems.Remove(sender)

            ' RemoveAt is used because the ribbon entry is a different object from the clicked
            ' menu item; only the shared position links them.
            rbtn_DD_Add.Commands.RemoveAt(itemIdx)
        End If
    End Sub


    ''' <summary>
    ''' Mirror of ctxmnu_Services_Add for the ribbon dropdown: it finds the index in the ribbon
    ''' commands and removes the context-menu entry at that same index.
    ''' </summary>
    Private Sub DropDown_services_Add(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim si As clsServiceItem = sender.Tag
        Dim itemIdx As Long = 0
        If Me.ContextAdd(si) Then
            ' As above, the index is taken before the command is removed.
            itemIdx = rbtn_DD_Add.Commands.IndexOf(sender)
            rbtn_DD_Add.Commands.Remove(sender)
            ' The "Add Job" item is taken as the first entry of the grid's context menu, which is
            ' where CreateServicesContextMenuAndSetToGrid puts it.
            Dim ctxmnu_AddTop As ToolStripMenuItem = grd_JobsAndServices.ContextMenuStrip.Items(0)
            ctxmnu_AddTop.DropDownItems.RemoveAt(itemIdx)
        End If
    End Sub

    ''' <summary>
    ''' Adds one service to this client, but only when the form passes validation. It returns True
    ''' only when AddService succeeds. On invalid input it warns and moves focus to the first field
    ''' in error, returning False.
    ''' </summary>
    Private Function ContextAdd(ByVal pServiceItem As clsServiceItem) As Boolean
        ContextAdd = False
        If Me.IsValid Then
            Dim frmComb As frm_CombRegister = Nothing
            ' frmComb is passed as Nothing, the same as in the other add paths here.
            If modServices.AddService(frmComb, Me, pServiceItem, False) Then
                ShowServicesAndJobsGrid(True)
                MDIMain.SYNC()
                Return True
            End If
        Else
            MessageBox.Show("Please correct the highlighted validation errors before continuing.", "Validation", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            SetFocusToFirstErrored()
        End If
    End Function


    ''' <summary>
    ''' Lets a user create a new service type and add it to the client straight away. When that
    ''' succeeds, the grid and the add-job menus are rebuilt, since the set of unused services has
    ''' changed.
    ''' </summary>
    Private Sub ctxmnu_Services_New(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim newEntity As New frmNewService
        If newEntity.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim si As clsServiceItem = newEntity.ServiceItem
            ' The dialog is disposed only after its ServiceItem has been read, because the item
            ' comes from the dialog.
            newEntity.Dispose()
            newEntity = Nothing
            Dim frmComb As frm_CombRegister = Nothing
            If modServices.AddService(frmComb, Me, si, False) Then
                ShowServicesAndJobsGrid(False)
                MDIMain.SYNC()
                ' The menus are rebuilt in full here, whereas ContextAdd only removes single
                ' entries.
                CreateServicesContextMenuAndSetToGrid()
            End If
        Else
            newEntity.Dispose()
        End If
    End Sub


    'Communications
    Private Sub ShowCommunicationDataGrid()
        ' Loads the client's communications into grd_Comms through the factory.
        Dim factCom As clsCommunicationFactory = New clsCommunicationFactory
        'Load dataGrid
        Dim lookingForContactCommunicationData As Boolean = False
        ' The old source is detached before binding the new result, so a reload replaces the rows
        ' instead of keeping the old binding.
        If Not Me.grd_Comms.DataSource Is Nothing Then Me.grd_Comms.DataSource = Nothing
        Me.grd_Comms.DataSource = factCom.GetCommunicationsForDisplay(Me.PersonKey, lookingForContactCommunicationData)
        ' The warning is shown only when the flag comes back True from the load. The label is
        ' never hidden again here, so it stays visible once shown.
        If lookingForContactCommunicationData = True Then
            Me.lblCommunicationsWarn.Text = "Practice Manager was unable to retrieve all the communication information for this client. If this problem persists please call support!"
            Me.lblCommunicationsWarn.Visible = True
        End If
    End Sub

    Private Sub grd_Comms_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grd_Comms.DoubleClick
        Me.OpenCommunication()
    End Sub


    ''' <summary>
    ''' Only record rows whose Attached cell is True get image 4; other rows keep the default cell
    ''' image.
    ''' </summary>
    Private Sub grd_Comms_FormattingRow(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.RowLoadEventArgs) Handles grd_Comms.FormattingRow
        If e.Row.RowType = Janus.Windows.GridEX.RowType.Record Then
            If e.Row.Cells("Attached").Value = True Then
                e.Row.Cells("Attached").ImageIndex = 4
            End If
        End If
    End Sub

End Class
