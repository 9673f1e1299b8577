' Drives the client list grid on the client form: it creates new clients of a chosen type, opens
' the selected client, switches between saved grid layouts, colours deadline cells by urgency, and
' prints the grid with a custom preview. New and opened clients both pass through
' General_SelectedClient and Launch_Form, then RefreshData rebinds the grid. RefreshData keeps the
' user's column layout across the rebind. BringBackRowPosition uses the shared iSelectedindex,
' iFirstRow and m_SelectedRefNo fields to restore the selection. Printing first fills
' m_TotalPages, and the preview's added page buttons then read it.
Imports CompanySecretary_APP.ModGlobal
Imports CompanySecretary_APP.modGeneral
Imports System.IO.Directory
Imports ClientManager_BLL.clsFileDocument
Imports Janus.Windows.Ribbon
Imports Janus.Windows.GridEX
Imports Janus.Windows.GridEX.EditControls
Imports ClientManager_BLL.clsCommunication
Imports CompanySecretary_APP.frmCommunication
Imports System.Drawing.Printing
Imports System.Drawing

Partial Public Class frm_Client
    Inherits System.Windows.Forms.Form

    'used for printing

#Region "Grid and Refresh"

    ''' <summary>
    ''' Restores the grid position after a reload. Index 0 simply selects the first row. Otherwise
    ''' the first visible row and the selected index are put back, and the row is then checked
    ''' against the remembered RefNo, because rebinding can reorder rows.
    ''' </summary>
    Private Sub BringBackRowPosition()
        If dg_Clients.RowCount > 0 AndAlso iSelectedindex = 0 Then
            dg_Clients.Row = 0
        ElseIf dg_Clients.RowCount > 0 AndAlso iSelectedindex > 0 Then
            ' The scroll position is put back before the row is selected, so the selected row is
            ' shown within the same visible window as before.
            dg_Clients.FirstRow = iFirstRow

            ' After a reload with fewer rows the old index may be past the end. For example, index
            ' 12 with 10 rows falls back to row 0.
            If iSelectedindex > dg_Clients.RowCount - 1 Then
                iSelectedindex = 0
            End If
            dg_Clients.Row = iSelectedindex

            ' If the row now at the old index holds another client, the grid is searched for the
            ' row whose RefNo equals m_SelectedRefNo, and that row is selected.
            If m_SelectedRefNo <> dg_Clients.CurrentRow.Cells("RefNo").Value Then
                Dim gridEXFilterCon As New GridEXFilterCondition(dg_Clients.RootTable.Columns("RefNo"),
                                                                 ConditionOperator.Equal, m_SelectedRefNo)
                dg_Clients.Find(gridEXFilterCon, 0, 1)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Rebinds the grid. bRefresh True keeps the current row; False moves to the first row.
    ''' bLoadSettings True saves the column layout before the rebind and reloads it afterwards.
    ''' </summary>
    Friend Sub RefreshData(ByVal bRefresh As Boolean, ByVal bLoadSettings As Boolean)
        ' The settings must be saved before SetDataSource replaces the data, so that
        ' LoadComponentSettings below can reapply them.
        If bLoadSettings = True Then
            dg_Clients.SaveSettings = True
            dg_Clients.SaveComponentSettings()
        End If

        SetDataSource()

        ' SetTypes(False) runs only after the saved layout is back, so it works on the restored
        ' columns.
        If bLoadSettings = True Then
            dg_Clients.LoadComponentSettings()
            SetTypes(False)
        End If

        ' A False bRefresh is the new-client path from ProcessNewClient, and it selects the first
        ' row whenever the grid has any.
        If bRefresh = False Then
            If dg_Clients.RowCount > 0 Then
                dg_Clients.Row = 0
            End If
        End If


    End Sub

    ''' <summary>
    ''' Loads the list of users as the allowed values of the AssignedTo column.
    ''' </summary>
    Public Sub SetAssignedToCol()
        AddUserValueListToGridEXColumn(dg_Clients.RootTable.Columns("AssignedTo"))
    End Sub

#End Region

#Region "Open/Add Client"


    ''' <summary>
    ''' One handler for every create command. The command's Key chooses the client type in
    ''' ProcessNewClient. sender is late-bound here, so Key is read at run time.
    ''' </summary>
    Private Sub bt_Create_Click(ByVal sender As Object,
                                ByVal e As Janus.Windows.Ribbon.CommandEventArgs) _
        Handles dd_CreateCoGuarantee.Click, dd_CreateCoShares.Click,
                dd_CreateIndividual.Click, dd_CreatePartner.Click, dd_CreateSole.Click,
                dd_CreateTrust.Click, dd_CreateLLP.Click, dd_CreateOther.Click, dd_CreateCharityIncorporated.Click,
                dd_CreateCharityUnincorporated.Click, dd_CreateCharitableTrust.Click, dd_CreateContactIndividual.Click,
                dd_CreateContactBusiness.Click

        ' Check  REG Expire

        If ModGlobal.CM_License.Active Then
            ' When the licence is active, a new client is created only if this check returns True.
            ' Otherwise the click does nothing and shows no message.
            Dim bExpire As Boolean = clsReg.isPMLicenceFree(CM_License.Max, "")

            If bExpire = True Then
                Call ProcessNewClient(sender.Key)
            End If

        Else
            Call ProcessNewClient(sender.Key)
        End If

    End Sub

    ''' <summary>
    ''' Prepares General_SelectedClient as a blank record of the type named by the command key,
    ''' opens the client form for it, and reloads the grid.
    ''' </summary>
    Private Sub ProcessNewClient(ByVal sType As String)
        ' RefNo 0 and an empty RepID mark the record as new and not yet stored.
        General_SelectedClient.RefNo = 0
        General_SelectedClient.RepID = String.Empty

        Try
            ' The key is upper-cased before matching, so "keyCreateTrust" and "KEYCREATETRUST"
            ' pick the same case. A key that matches no case leaves Type and ClientName as they
            ' were.
            Select Case sType.ToUpper
                Case "KEYCREATEINDIVIDUAL"
                    General_SelectedClient.Type = "Individual"
                    General_SelectedClient.ClientName = "New Individual"
                Case "KEYCREATESOLE"
                    General_SelectedClient.Type = "Sole Trader"
                    General_SelectedClient.ClientName = "New Sole Trader"
                Case "KEYCREATEPARTNER"
                    General_SelectedClient.Type = "Partnership"
                    General_SelectedClient.ClientName = "New Partnership"
                Case "KEYCREATETRUST"
                    General_SelectedClient.Type = "Trust"
                    General_SelectedClient.ClientName = "New Trust"
                Case "KEYCREATECHARITABLETRUST"
                    General_SelectedClient.Type = "Charitable Trust"
                    General_SelectedClient.ClientName = "New Charitable Trust"
                Case "KEYCREATECHARITYINCORPORATED"
                    General_SelectedClient.Type = "Charity Incorporated"
                    General_SelectedClient.ClientName = "New Charity Incorporated"
                Case "KEYCREATECHARITYUNINCORPORATED"
                    General_SelectedClient.Type = "Charity Unincorporated"
                    General_SelectedClient.ClientName = "New Charity Unincorporated"
                Case "KEYCREATEOTHER"
                    General_SelectedClient.Type = "Other"
                    General_SelectedClient.ClientName = "New Other"
                Case "KEYCREATESHARES"
                    General_SelectedClient.Type = "Private Company Limited by Shares"
                    General_SelectedClient.ClientName = "New Company Limited by Shares"
                Case "KEYCREATEGUARANTEE"
                    General_SelectedClient.Type = "Private Company Limited by Guarantee (no share cap)"
                    General_SelectedClient.ClientName = "New Company Limited by Guarantee"
                Case "KEYCREATELLP"
                    General_SelectedClient.Type = "LLP"
                    General_SelectedClient.ClientName = "New LLP"
                Case "KEYCREATECONTACTINDIVIDUAL"
                    General_SelectedClient.Type = "CONTACTINDIVIDUAL"
                    General_SelectedClient.ClientName = "New Contact Individual"
                Case "KEYCREATECONTACTBUSINESS"
                    General_SelectedClient.Type = "CONTACTBUSINESS"
                    General_SelectedClient.ClientName = "New Contact Business"
            End Select

            ' Launch_Form(True) opens the form in create mode. RefreshData(False, True) then
            ' reloads with the layout kept and selects the first row. Any exception is shown to
            ' the user as a message box.
            Call Launch_Form(True)
            Call RefreshData(False, True)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Switches the grid between four stored layouts, chosen by the ribbon button's Key (1 to 4).
    ''' The grid's settings are saved before the switch, and the data is reloaded afterwards.
    ''' </summary>
    Private Sub ChangeGridView(ByVal sender As Object,
                               ByVal e As Janus.Windows.Ribbon.CommandEventArgs) _
        Handles bt_ViewClients.Click, bt_ViewCompanyType.Click, bt_ViewJobs.Click, bt_ViewContacts.Click

        ' The data source is detached first, so the grid is unbound while its settings are saved
        ' and the layout is replaced.
        Me.dg_Clients.DataSource = Nothing
        SaveGridSettings()

        ' Only layouts 1 and 2 set an ImageList. Deadline and Contacts keep whichever image list
        ' was set last.
        Select Case sender.Key
            Case 1
                dg_Clients.ImageList = IList_Grid
                dg_Clients.CurrentLayout = dg_Clients.Layouts("ClientView")
            Case 2
                dg_Clients.ImageList = IlstCompany
                dg_Clients.CurrentLayout = dg_Clients.Layouts("Company")
            Case 3
                dg_Clients.CurrentLayout = dg_Clients.Layouts("Deadline")
            Case 4
                dg_Clients.CurrentLayout = dg_Clients.Layouts("Contacts")
        End Select

        ' A new layout has no remembered position, so the selection goes back to the top.
        iSelectedindex = 0

        ReadClientDetails()

    End Sub

    ''' <summary>
    ''' Opens the client under the mouse on double-click. Group headers and other non-record rows,
    ''' and rows with a negative position, are ignored.
    ''' </summary>
    Private Sub dg_Clients_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dg_Clients.DoubleClick

        If Not sender.currentrow Is Nothing Then
            If sender.currentrow.RowType = Janus.Windows.GridEX.RowType.Record Then
                ' The tab indexes are reset before opening, so the client form does not reuse the
                ' tabs last viewed.
                If sender.currentrow.Position >= 0 Then
                    iLastRibbonTab = 0
                    iLastTab = 0
                    Call OpenTheClient()
                End If
            End If
        End If

    End Sub

    Private Sub bt_Open_Click(ByVal sender As Object,
                              ByVal e As Janus.Windows.Ribbon.CommandEventArgs) Handles bt_Open.Click
        If Not dg_Clients.CurrentRow Is Nothing Then
            If dg_Clients.CurrentRow.RowType = Janus.Windows.GridEX.RowType.Record Then
                iLastRibbonTab = 0
                iLastTab = 0
                Call OpenTheClient()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens the selected client and loops for as long as the client form asks for the next or
    ''' previous record. Each pass moves the grid one row and opens that row's client.
    ''' </summary>
    Sub OpenTheClient()

        ' open this client
        Dim bDialogOK As Boolean = True

        Dim bcontinue As Boolean = True
        ' m_Next and m_Previous are cleared at the start of each pass. Only a request made during
        ' that pass's Launch_Form keeps the loop going.
        While bcontinue
            m_Next = False
            m_Previous = False

            OpenSelectedClient()

            bDialogOK = True
            If General_SelectedClient.RefNo > 0 Then

                ' check the client type
                If String.IsNullOrEmpty(General_SelectedClient.Type) AndAlso String.IsNullOrEmpty(BlankClientTypeAI) Then
                    ' A client with no Type is asked for one before opening, but only when
                    ' BlankClientTypeAI is also empty. Cancelling, or choosing no type, means the
                    ' client is not opened.
                    Dim oClientTypeDialog As New frmClientTypeDialog
                    oClientTypeDialog.messageIcon = MessageBoxIcon.Question

                    If oClientTypeDialog.ShowDialog = DialogResult.Cancel Then
                        bDialogOK = False
                    Else
                        If Not String.IsNullOrEmpty(oClientTypeDialog.ProperType) Then
                            Dim sType = CStr(oClientTypeDialog.ProperType)
                            Dim sDisplayType = CStr(oClientTypeDialog.DisplayType)

                            ' The grid cell, the in-memory client and the stored record are all
                            ' given the chosen type, so the three agree without a reload. The grid
                            ' gets ProperType, while the client gets DisplayType.
                            dg_Clients.CurrentRow.BeginEdit()
                            dg_Clients.CurrentRow.Cells("Type").Value = sType
                            dg_Clients.CurrentRow.EndEdit()
                            General_SelectedClient.Update_Type(sDisplayType)

                            'SET THE VALUE
                            If oClientStoreBLL Is Nothing Then oClientStoreBLL = New ClientManager_BLL.ClientStoreBLL
                            ' The BLL object is created on first use and then kept in the field,
                            ' and it writes the type under the current row's RefNo.
                            oClientStoreBLL.SetClientType(dg_Clients.CurrentRow.Cells("RefNo").Value, sType)

                        Else
                            bDialogOK = False
                        End If
                    End If


                    ' The dialog is disposed whichever way it closed, because it was shown
                    ' modally.
                    oClientTypeDialog.Dispose()
                    oClientTypeDialog = Nothing
                End If

                ' The client form is shown only for a stored client (RefNo above 0) that has a
                ' type. RefreshData(True, True) then reloads while keeping the current row.
                If bDialogOK Then
                    TrackFeature("PracticeManager.Client.Open")

                    Launch_Form(False)

                    Call RefreshData(True, True)
                End If
            End If

            ' MoveNext and MovePrevious change the grid's current row, which the next pass of
            ' OpenSelectedClient reads.
            If m_Next Then
                dg_Clients.MoveNext()
                bcontinue = True
            ElseIf m_Previous Then
                dg_Clients.MovePrevious()
                bcontinue = True
            Else
                bcontinue = False
            End If
        End While

    End Sub

    ''' <summary>
    ''' Colours cells as each row is drawn, but only in the Deadline and Company layouts. Every
    ''' other layout is left with its default style.
    ''' </summary>
    Private Sub dg_Clients_FormattingRow(sender As System.Object, e As Janus.Windows.GridEX.RowLoadEventArgs) _
        Handles dg_Clients.FormattingRow

        ' Layout keys are compared in lower case, so "Deadline" matches the "deadline" case.
        Dim sKey As String = Me.dg_Clients.CurrentLayout.Key.ToLower


        Select Case sKey
            Case "deadline"
                If e.Row.RowType = Janus.Windows.GridEX.RowType.Record Then

                    ' Each service has a pair of date columns. Both are skipped when both are
                    ' null. Otherwise each non-null date is coloured using that service's warning
                    ' days.
                    If IsDBNull(e.Row.Cells("SA_1").Value) AndAlso
                        IsDBNull(e.Row.Cells("SA_2").Value) Then
                    Else
                        Dim iWarnDate As Long

                        ' The warning period for SA depends on the client type: individual and
                        ' sole trader use the SA100 days, trust uses the SA900 days, and any other
                        ' type uses the SA800 days.
                        Select Case e.Row.Cells("Type").Value.ToString.ToLower
                            Case "individual", "sole trader"
                                iWarnDate = ClientManager_BLL.clsServiceItemHeaders.WarndaysSA100
                            Case "trust"
                                iWarnDate = ClientManager_BLL.clsServiceItemHeaders.WarndaysSA900
                            Case Else
                                iWarnDate = ClientManager_BLL.clsServiceItemHeaders.WarndaysSA800
                        End Select

                        If Not IsDBNull(e.Row.Cells("SA_1").Value) Then
                            e.Row.Cells("SA_1").FormatStyle = GetFormatStyleWarning(CheckCellWarn(e.Row.Cells("SA_1"), iWarnDate))
                        End If
                        If Not IsDBNull(e.Row.Cells("SA_2")) Then
                            e.Row.Cells("SA_2").FormatStyle = GetFormatStyleWarning(CheckCellWarn(e.Row.Cells("SA_2"), iWarnDate))
                        End If
                    End If

                    If IsDBNull(e.Row.Cells("CT_1").Value) AndAlso
                        IsDBNull(e.Row.Cells("CT_2").Value) Then
                    Else
                        Dim iWarnDate As Long = ClientManager_BLL.clsServiceItemHeaders.WarndaysCT600
                        If Not IsDBNull(e.Row.Cells("CT_1").Value) Then
                            e.Row.Cells("CT_1").FormatStyle = GetFormatStyleWarning(CheckCellWarn(e.Row.Cells("CT_1"), iWarnDate))
                        End If
                        If Not IsDBNull(e.Row.Cells("CT_2")) Then
                            e.Row.Cells("CT_2").FormatStyle = GetFormatStyleWarning(CheckCellWarn(e.Row.Cells("CT_2"), iWarnDate))
                        End If
                    End If

                    If IsDBNull(e.Row.Cells("AC_1").Value) AndAlso
                        IsDBNull(e.Row.Cells("AC_2").Value) Then
                    Else
                        Dim iWarnDate As Long = ClientManager_BLL.clsServiceItemHeaders.WarndaysAP
                        If Not IsDBNull(e.Row.Cells("AC_1").Value) Then
                            e.Row.Cells("AC_1").FormatStyle = GetFormatStyleWarning(CheckCellWarn(e.Row.Cells("AC_1"), iWarnDate))
                        End If
                        If Not IsDBNull(e.Row.Cells("AC_2").Value) Then
                            e.Row.Cells("AC_2").FormatStyle = GetFormatStyleWarning(CheckCellWarn(e.Row.Cells("AC_2"), iWarnDate))
                        End If
                    End If

                    ' P1 has a single date column, so only P1_1 is checked.
                    If IsDBNull(e.Row.Cells("P1_1").Value) Then
                    Else
                        Dim iWarnDate As Long = ClientManager_BLL.clsServiceItemHeaders.WarndaysP11D
                        e.Row.Cells("P1_1").FormatStyle = GetFormatStyleWarning(CheckCellWarn(e.Row.Cells("P1_1"), iWarnDate))
                    End If
                    ' The CoSec warning days also apply to the LastFullMembersList date.
                    If IsDBNull(e.Row.Cells("CO_1").Value) AndAlso
                        IsDBNull(e.Row.Cells("CO_2").Value) Then
                    Else
                        Dim iWarnDate As Long = ClientManager_BLL.clsServiceItemHeaders.WarndaysCoSec

                        If Not IsDBNull(e.Row.Cells("CO_1")) Then
                            e.Row.Cells("CO_1").FormatStyle = GetFormatStyleWarning(CheckCellWarn(e.Row.Cells("CO_1"), iWarnDate))
                        End If
                        If Not IsDBNull(e.Row.Cells("CO_2").Value) Then
                            e.Row.Cells("CO_2").FormatStyle = GetFormatStyleWarning(CheckCellWarn(e.Row.Cells("CO_2"), iWarnDate))
                        End If

                        If Not IsDBNull(e.Row.Cells("LastFullMembersList")) Then
                            e.Row.Cells("LastFullMembersList").FormatStyle = GetFormatStyleWarning(CheckCellWarn(e.Row.Cells("LastFullMembersList"), iWarnDate))
                        End If
                    End If
                End If

            ' The Cells.Count > 1 check passes over rows with one cell or none before any named
            ' column is read.
            Case "company"
                If e.Row.RowType = Janus.Windows.GridEX.RowType.Record AndAlso e.Row.Cells.Count > 1 Then
                    If Not IsDBNull(e.Row.Cells("COMPANYID").Value) Then
                        e.Row.Cells("Status").ImageIndex = 0
                    End If
                    ' The accounts due date is checked with a fixed 28 days. A red result (3) sets
                    ' Status image 1, and an orange result sets image 0.
                    Dim iExpireStatus As Long = CheckCellWarn(e.Row.Cells("Next_ACS_Due"), 28)
                    e.Row.Cells("Next_ACS_Due").FormatStyle = GetFormatStyleWarning(iExpireStatus)

                    Select Case iExpireStatus
                        Case 1, 2
                            e.Row.Cells("Status").ImageIndex = 0
                        Case 3
                            e.Row.Cells("Status").ImageIndex = 1
                    End Select

                    ' The return due date is checked next. Any result from 1 to 3 replaces the
                    ' Status image set from the accounts date, while a result of 0 keeps it.
                    iExpireStatus = CheckCellWarn(e.Row.Cells("Next_AR_Due"), 28)
                    e.Row.Cells("Next_AR_Due").FormatStyle = GetFormatStyleWarning(iExpireStatus)

                    Select Case iExpireStatus
                        Case 1, 2
                            e.Row.Cells("Status").ImageIndex = 0
                        Case 3
                            e.Row.Cells("Status").ImageIndex = 1
                    End Select

                    ' A company first registered within the registration period gets image 2 in
                    ' the Active column.
                    If CheckDateRegistered(e.Row.Cells("RegDateFirstFiled")) = 1 Then
                        e.Row.Cells("Active").ImageIndex = 2
                    End If

                End If
        End Select
    End Sub

    ''' <summary>
    ''' Returns 1 only when both registration dates are set and the cell holds a date strictly
    ''' between them. Any other case returns 0.
    ''' </summary>
    Private Function CheckDateRegistered(ByVal cCell As GridEXCell) As Integer
        Dim iReturn As Long = 0
        If Not String.IsNullOrEmpty(clsReg.StartDate) AndAlso Not String.IsNullOrEmpty(clsReg.EndDate) Then
            If Not IsDBNull(cCell.Value) AndAlso IsDate(cCell.Value) Then
                Dim TipDate As Date
                TipDate = DirectCast(cCell.Value, Date)

                If CDate(clsReg.StartDate) < TipDate AndAlso CDate(clsReg.EndDate) > TipDate Then
                    iReturn = 1
                End If
            End If
        End If

        Return iReturn
    End Function

    ''' <summary>
    ''' Ranks a date cell as 3 (past), 1 (due soon) or 0 (not soon). A null, non-date or in-between
    ''' value reaches the end with no Return, and VB then gives the Integer default 0.
    ''' </summary>
    Private Function CheckCellWarn(ByVal cCell As GridEXCell, ByVal WarnDays As Long) As Integer

        If IsDBNull(cCell.Value) = False Then
            If IsDate(cCell.Value) Then
                Dim tDate As Date = DirectCast(cCell.Value, Date)
                ' Anything before the current moment, including earlier today, counts as overdue.
                If tDate < Date.Now Then
                    Return 3  ' Red
                ElseIf tDate.Date.AddDays(-(WarnDays - 5)) < Date.Now Then
                    Return 1   ' Orange
                ElseIf tDate.AddDays(-(WarnDays)) > Date.Now Then
                    Return 0   ' BLACK
                End If
            End If
        End If

    End Function

    ''' <summary>
    ''' Builds a new style for each call, mapping 0 and 2 to black, 1 to orange-red and 3 to red.
    ''' Any other value gets a style with no fore colour set.
    ''' </summary>
    Private Function GetFormatStyleWarning(ByVal iStyle As Integer) As GridEXFormatStyle

        Dim cFormat As New GridEXFormatStyle
        Select Case iStyle

            Case 0
                '' Black
                cFormat.ForeColor = Color.Black
            Case 1
                cFormat.ForeColor = Color.OrangeRed
            Case 2
                cFormat.ForeColor = Color.Black
            Case 3
                cFormat.ForeColor = Color.Red
        End Select
        Return cFormat
    End Function

    Private Sub dd_Letter_Click(ByVal sender As Object,
                                ByVal e As Janus.Windows.Ribbon.CommandEventArgs) Handles dd_Letter.Click
        Call AddCommunication("Letter")
    End Sub

    Private Sub dd_Email_Click(ByVal sender As Object,
                               ByVal e As Janus.Windows.Ribbon.CommandEventArgs) Handles dd_Email.Click

        ' Sending email depends on the current user's group task permission. Letters have no such
        ' check.
        If ClientManager_BLL.ClsUser.SystemUser.Group.TaskPermissions.TaskEmail Then
            Call AddCommunication("Email")

        Else
            MsgBox("Your security group does not have permission to send emails.", MsgBoxStyle.Information, "Practice Manager")
        End If


    End Sub

    ''' <summary>
    ''' Lays out the whole grid as a landscape print document, records its page count for the added
    ''' navigation buttons, and shows it in the preview dialog sized to the main window.
    ''' </summary>
    Private Sub btn_Print_Click(ByVal sender As Object,
                                ByVal e As Janus.Windows.Ribbon.CommandEventArgs) Handles btn_Print.Click
        ' Print preview
        MDIMain.Cursor = Cursors.WaitCursor

        With grd_Printer
            .GridEX = dg_Clients

            With .DefaultPageSettings
                ' PageSettings margins are measured in hundredths of an inch, so 35 is about a
                ' third of an inch on each side.
                .Landscape = True
                With .Margins
                    .Top = 35
                    .Bottom = 35
                    .Left = 35
                    .Right = 35
                End With
            End With
            .FooterDistance = 35

            ' PrepareDocument must run before TotalPages is read, because the page count comes
            ' from the laid-out document.
            .PrepareDocument()
            m_TotalPages = .TotalPages

        End With

        MDIMain.Cursor = Cursors.Default

        ' set properties of ppd
        With ppd_Clients
            .Document = grd_Printer
            .Width = MDIMain.Width
            .Height = MDIMain.Height
            .ShowDialog()

        End With
    End Sub

#Region " CUSTOM  PPD CONTROLS,  STATUS BAR  "

    ''' <summary>
    ''' Adds first, previous, next and last page buttons to the preview toolbar. Their images are
    ''' appended to the toolbar's ImageList by CopyImagesToPPD.
    ''' </summary>
    Private Sub AddPPDControls()

        Dim btnFirstPage As New ToolStripButton
        Dim btnPreviousPage As New ToolStripButton
        Dim btnNextPage As New ToolStripButton
        Dim btnLastPage As New ToolStripButton
        Dim iList As ImageList
        ' The buttons go on the PrintPreviewDialog's own toolbar, a ToolStrip named "toolstrip1".
        ' A preview dialog without one (Mono's has a ToolBar) keeps its own page buttons.
        Dim oToolStrip As ToolStrip = TryCast(ppd_Clients.Controls("toolstrip1"), ToolStrip)
        If oToolStrip Is Nothing Then Exit Sub


        ' The toolbar's own ImageList is used, so the buttons can refer to the appended images by
        ' index.
        iList = oToolStrip.ImageList

        Call CopyImagesToPPD(iList)

        btnLastPage.Name = "btnLastPage"
        btnLastPage.Alignment = ToolStripItemAlignment.Right
        btnLastPage.Height = 24
        btnLastPage.Width = 24
        btnLastPage.ToolTipText = "Last Page"
        ' CopyImagesToPPD appends four images in first, previous, next, last order. So Count-1 is
        ' the last-page image and Count-4 is the first-page image.
        btnLastPage.ImageIndex = iList.Images.Count - 1
        btnLastPage.DisplayStyle = ToolStripItemDisplayStyle.Image
        btnLastPage.Visible = True

        btnNextPage.Name = "btnNextPage"
        btnNextPage.Alignment = ToolStripItemAlignment.Right
        btnNextPage.Height = 24
        btnNextPage.Width = 24
        btnNextPage.ToolTipText = "Next Page"
        btnNextPage.ImageIndex = iList.Images.Count - 2
        btnNextPage.DisplayStyle = ToolStripItemDisplayStyle.Image
        btnNextPage.Visible = True

        btnPreviousPage.Name = "btnPreviousPage"
        btnPreviousPage.Alignment = ToolStripItemAlignment.Right
        btnPreviousPage.Height = 24
        btnPreviousPage.Width = 24
        btnPreviousPage.ToolTipText = "Previous Page"
        btnPreviousPage.ImageIndex = iList.Images.Count - 3
        btnPreviousPage.DisplayStyle = ToolStripItemDisplayStyle.Image
        btnPreviousPage.Visible = True

        btnFirstPage.Name = "btnFirstPage"
        btnFirstPage.Alignment = ToolStripItemAlignment.Right
        btnFirstPage.Height = 24
        btnFirstPage.Width = 24
        btnFirstPage.ToolTipText = "First Page"
        btnFirstPage.ImageIndex = iList.Images.Count - 4
        btnFirstPage.DisplayStyle = ToolStripItemDisplayStyle.Image
        btnFirstPage.Visible = True

        AddHandler btnLastPage.Click, AddressOf btnLastPage_Click
        AddHandler btnNextPage.Click, AddressOf btnNextPage_Click
        AddHandler btnPreviousPage.Click, AddressOf btnPreviousPage_Click
        AddHandler btnFirstPage.Click, AddressOf btnFirstPage_Click

        ' Right-aligned items are placed starting from the right edge. Adding Last first therefore
        ' gives First, Previous, Next, Last reading left to right.
        With oToolStrip.Items
            .Add(btnLastPage)
            .Add(btnNextPage)
            .Add(btnPreviousPage)
            .Add(btnFirstPage)
        End With

    End Sub

    ''' <summary>
    ''' Appends images 5 to 8 of IList_Grid, in that order, to the given list. IList_Grid must hold
    ''' at least nine images.
    ''' </summary>
    Private Sub CopyImagesToPPD(ByRef iList As ImageList)

        Dim buttons As ImageList
        Dim oImage As Drawing.Image

        buttons = IList_Grid

        oImage = buttons.Images(5)
        iList.Images.Add(oImage)
        oImage = buttons.Images(6)
        iList.Images.Add(oImage)
        oImage = buttons.Images(7)
        iList.Images.Add(oImage)
        oImage = buttons.Images(8)
        iList.Images.Add(oImage)

    End Sub


    ''' <summary>
    ''' These handlers have no parameters. VB's relaxed delegate conversion lets AddHandler attach
    ''' them to Click anyway.
    ''' </summary>
    Sub btnLastPage_Click()
        ppd_Clients.PrintPreviewControl.StartPage = Me.m_TotalPages

    End Sub
    Sub btnNextPage_Click()
        ' Paging forward stops once StartPage reaches the count recorded when printing began.
        If ppd_Clients.PrintPreviewControl.StartPage < Me.m_TotalPages Then

            ppd_Clients.PrintPreviewControl.StartPage += 1

        End If
    End Sub
    Sub btnPreviousPage_Click()
        ' StartPage is zero-based, so going back stops at the first page.
        If ppd_Clients.PrintPreviewControl.StartPage > 0 Then

            ppd_Clients.PrintPreviewControl.StartPage -= 1

        End If
    End Sub
    Sub btnFirstPage_Click()

        ppd_Clients.PrintPreviewControl.StartPage = 0

    End Sub

#End Region


End Class
