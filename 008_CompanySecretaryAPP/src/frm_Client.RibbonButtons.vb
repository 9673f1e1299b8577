' Handles the ribbon commands of the client list form: exporting the client grid to an Excel file,
' opening the communication, person and company maintenance dialogs, deleting clients, changing a
' client's entity type, running add-in installers and rebuilding the column chooser dropdown.
' Launch_Form is the hub for record editing: it loops over General_SelectedClient, opens the
' matching maintenance dialog, and then reads back the record the dialog wants to follow.
' Form-level fields carry state between dialogs: the next/previous flags, the last ribbon tab used
' and the visible column count. Handlers that change data call RefreshData afterwards so the grid
' reloads.
Imports ClientManager_BLL.Framework
Imports ClientManager_BLL
Imports System.ComponentModel
Imports Ribbon = Janus.Windows.Ribbon
Imports System.IO
Imports Janus.Windows.GridEX


Partial Public Class frm_Client
    Inherits System.Windows.Forms.Form


#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' Created with the form, but the handlers that use it create a new one if it is Nothing, so
    ''' they never call through a null reference.
    ''' </summary>
    Dim oClientStoreBLL As New ClientStoreBLL
	Dim clsReg As New clsRegistration

    ''' <summary>
    ''' Set from FollowNext and FollowPrevious after each maintenance dialog closes in Launch_Form.
    ''' </summary>
    Dim m_Next As Boolean = False
	Dim m_Previous As Boolean = False
	''' <summary>
	''' Starts at -1. It is handed to every maintenance dialog and read back after the dialog
	''' closes, so the tab chosen in one dialog is passed on to the next.
	''' </summary>
	Dim iLastRibbonTab As Long = -1
	Dim iLastTab As Integer = -1


    ''' <summary>
    ''' Set by SetColumnAddRemoveFields to the number of column entries that were checked when the
    ''' dropdown was built.
    ''' </summary>
    Dim m_VisibleColumns As Long = 0
    ''' <summary>
    ''' Read from the CM+/Controls registry section and converted to Long. It defaults to "0" when
    ''' never saved, so a first run starts below the required version of 5 on the next line.
    ''' </summary>
    Dim m_CurrentGridVersion As Long = GetSetting("CM+", "Controls", "ClientGridVersion", "0")
    Dim m_RequireGridVersion As Long = 5


    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Runs after InitializeComponent, so this icon replaces any icon the designer set.
        Me.Icon = My.Resources.PracticeManager

    End Sub

#End Region

    ''' <summary>
    ''' Writes every grid row (AllRows) to an .xls file and names the sheet after the logged-in
    ''' user.
    ''' </summary>
    Private Sub btn_ExcelExport_Click(ByVal sender As System.Object, ByVal e As Janus.Windows.Ribbon.CommandEventArgs) Handles btn_ExcelExport.Click

		Dim fsData As StreamWriter = Nothing
		Dim strFilePath As String = String.Empty

		Try

			sfd_Client.Filter = "Excel xls|*.xls"
			' A cancelled dialog or an empty file name skips the export.
			If sfd_Client.ShowDialog() = Windows.Forms.DialogResult.OK Then strFilePath = sfd_Client.FileName

			If Not String.IsNullOrEmpty(strFilePath) Then

				' The StreamWriter creates or overwrites the chosen file. Only its BaseStream is
				' handed to the exporter, and the Finally block closes it whether or not the
				' export fails.
				fsData = New StreamWriter(strFilePath)

				With grd_Export

					.GridEX = dg_Clients
					.SheetName = "Clients - " & ClsUser.sUserName
					.ExportMode = Janus.Windows.GridEX.ExportMode.AllRows
					.IncludeExcelProcessingInstruction = True

					.Export(fsData.BaseStream)

					MsgBox("Export to " & strFilePath & " complete.", MsgBoxStyle.Information, "Export Clients To Excel")

				End With

			End If

		Catch ex As Exception

			' Errors are only reported to the user. Nothing is rethrown, so the form stays open.
			MsgBox(ex.Message, MsgBoxStyle.Critical, "Export Clients To Excel")

		Finally

			' fsData is still Nothing when the dialog was cancelled, so this guard skips closing a
			' writer that was never opened.
			If fsData IsNot Nothing Then
				fsData.Close()
				fsData = Nothing
			End If

		End Try

    End Sub

    ''' <summary>
    ''' The Comms button always starts an outgoing communication of type "Letter".
    ''' </summary>
    Private Sub btn_Comms_Click(ByVal sender As System.Object, ByVal e As Janus.Windows.Ribbon.CommandEventArgs) Handles btn_Comms.Click
        AddCommunication("Letter")
    End Sub

    ''' <summary>
    ''' Builds a new outgoing, open communication that is not tied to any client (ClientNo 0, empty
    ''' ClientID). The staff code comes from the current user and the date is today. Dirty is reset
    ''' to False after these defaults are set, and the result is shown in the communicator dialog.
    ''' </summary>
    Private Function AddCommunication(ByVal Type As String)

        Dim oFact As New clsCommunicationFactory
        Dim frmCommunicator As New frmCommunicationsCommunicator
        Dim oComm As absCommunication
        Dim oCommu As New clsCommunicationCommunicator

        'Create a new communication of the requested type
        oComm = clsCommunicationFactory.GetCommunication(Type, False)
        oComm.Direction = "Out"
        oComm.Status = "Open"

        'Basic info
        oComm.ClientNo = 0
        oComm.ClientID = String.Empty
        oComm.Staff = ClsUser.SystemUser.Code()
        oComm.DateOf = Date.Today
        oComm.Dirty = False

        ' The dialog receives a fresh communicator and the same blank client identity as the
        ' communication, then opens modally.
        frmCommunicator.Communicator = oCommu
        frmCommunicator.ClientID = String.Empty
        frmCommunicator.Client_No = 0
        frmCommunicator.Communication = oComm
        frmCommunicator.ShowDialog()

    End Function

    ''' <summary>
    ''' Keeps opening maintenance dialogs for as long as a new record is being added or the selected
    ''' client has a positive RefNo. After each dialog, General_SelectedClient is overwritten with
    ''' the dialog's FollowMe record. A dialog that points FollowMe at another record therefore
    ''' reopens the loop for it, and a RefNo of 0 or less ends the loop.
    ''' </summary>
    Private Function Launch_Form(ByVal pNew As Boolean) As Boolean
        ' Launches the Form to review/edit Person details

        Dim bInvalidCode As Boolean = False

        While pNew Or bInvalidCode Or (General_SelectedClient.RefNo > 0)
            ' For an existing record, the grid cursor is moved onto the selected client first.
            ' When the current row has a different Refno, Find searches the RefNo column.
            ' iSelectedindex takes the found row's position, or 0 when no row is current after the
            ' search.
            If Not pNew Then
                If Not (dg_Clients.CurrentRow Is Nothing) Then
                    If dg_Clients.CurrentRow.Cells("Refno").Value <> General_SelectedClient.RefNo Then
                        dg_Clients.Find(New GridEXFilterCondition(dg_Clients.RootTable.Columns("RefNo"), ConditionOperator.Equal, General_SelectedClient.RefNo), 0, 1)
                        If Not (dg_Clients.CurrentRow Is Nothing) Then
                            iSelectedindex = dg_Clients.CurrentRow.Position
                        Else
                            iSelectedindex = 0
                        End If
                    Else
                        iSelectedindex = dg_Clients.CurrentRow.Position
                    End If
                End If
            End If
            ' The listed person-like and contact types open FrmPersonMaintain. Every other type,
            ' LLPs and companies included, falls to the company register dialog further down.
            Select Case General_SelectedClient.Type.ToUpper
                Case "INDIVIDUAL", "SOLE TRADER", "PARTNERSHIP", "TRUST", "OTHER", "CONTACTBUSINESS", "CONTACTINDIVIDUAL", "SOLICITOR", "BANKER", "CUSTODIAN TRUSTEE", "SENIOR MANAGEMENT", "PRINCIPAL ADVISOR"
                    ' Launch Person Screen and capture data
                    Dim frm_Person As New FrmPersonMaintain

                    With frm_Person
                        .RefNoIn = General_SelectedClient.RefNo
                        .OfficerKey = 0
                        .EntityType = General_SelectedClient.Type
                        .Is_Download = False
                        .LastRibbonTab = iLastRibbonTab
                        ' Partnerships, trusts, "other" and business contacts are marked as
                        ' non-human. Adviser-style contacts are looked up in the store, and the
                        ' remaining person types count as human.
                        Select Case General_SelectedClient.Type.ToUpper
                            Case "PARTNERSHIP", "TRUST", "OTHER", "CONTACTBUSINESS"
                                .IsHuman = False
                                .Is_LLP = False
                            Case "LLP"
                                .Is_LLP = True
                                .IsHuman = False
                            Case Else

                                Select Case General_SelectedClient.Type.ToUpper
                                    Case "SOLICITOR", "BANKER", "CUSTODIAN TRUSTEE", "SENIOR MANAGEMENT", "PRINCIPAL ADVISOR"
                                        If oClientStoreBLL Is Nothing Then
                                            oClientStoreBLL = New ClientStoreBLL
                                        End If
                                        ' The store reports 1 for human and 0 for not human. Any
                                        ' other value leaves the While loop at once, so no dialog
                                        ' is shown and the method returns.
                                        Select Case oClientStoreBLL.IsHuman(General_SelectedClient.RefNo)
                                            Case 1
                                                .IsHuman = True
                                            Case 0
                                                .IsHuman = False
                                            Case Else
                                                Exit While
                                        End Select
                                    Case Else
                                        .IsHuman = True

                                End Select

                                .Is_LLP = False
                        End Select
                        ' Matching is case-insensitive. A type such as "Company Limited by
                        ' Guarantee" or "Charity" sets Is_Guarantee to True.
                        If General_SelectedClient.Type.ToLower.Contains("guarantee") _
                       OrElse General_SelectedClient.Type.ToLower.StartsWith("charit") Then
                            .Is_Guarantee = True
                        Else
                            .Is_Guarantee = False
                        End If


                        ' A new record opens in CONTACT mode for the two contact types and in
                        ' ALLROLES mode otherwise. pNew is cleared so that later passes of the
                        ' loop treat the followed record as existing.
                        If pNew Then
                            pNew = False
                            Select Case General_SelectedClient.Type.ToUpper
                                Case "CONTACTBUSINESS", "CONTACTINDIVIDUAL"
                                    .MyMode = FrmPersonMaintain.Modes.CONTACT
                                Case Else
                                    .MyMode = FrmPersonMaintain.Modes.ALLROLES
                            End Select

                        ElseIf General_SelectedClient.RefNo = 0 Then
                            .MyMode = FrmPersonMaintain.Modes.OFFICER
                        Else
                            Select Case General_SelectedClient.Type.ToUpper
                                Case "CONTACTBUSINESS", "CONTACTINDIVIDUAL", "SOLICITOR", "BANKER", "CUSTODIAN TRUSTEE", "SENIOR MANAGEMENT", "PRINCIPAL ADVISOR"
                                    .MyMode = FrmPersonMaintain.Modes.CONTACT
                                Case Else
                                    .MyMode = FrmPersonMaintain.Modes.ALLROLES
                            End Select
                        End If

                        ' Navigation buttons follow the grid position. Row 0 leaves Previous
                        ' disabled, and with RowCount 10, Row 9 leaves Next disabled.
                        If dg_Clients.Row > 0 Then
                            .PreviousEnabled = True
                        End If
                        If dg_Clients.Row < dg_Clients.RowCount - 1 Then
                            .NextEnabled = True
                        End If

                        .ShowDialog()

                        ' The dialog's navigation choice and last ribbon tab are read back before
                        ' FollowMe replaces the selected client, which decides whether the loop
                        ' runs again.
                        m_Next = .FollowNext
                        m_Previous = .FollowPrevious
                        iLastRibbonTab = .LastRibbonTab

                        'Use details to populate form.
                        General_SelectedClient.Update_Client(.FollowMe.RefNo, .FollowMe.ClientName, .FollowMe.RepID, .FollowMe.Type)
                    End With
                    ' Each pass creates its own person form, so the one just shown is disposed
                    ' before the loop repeats.
                    frm_Person.Dispose()
                    frm_Person = Nothing


                ' Company path: a new record opens as NEW_MANUAL_CLIENT and clears pNew, and an
                ' existing record opens as EXISTING_CLIENT. LLP and guarantee flags come from the
                ' type text.
                Case Else
                    Dim frm_Company As New frm_CombRegister

                    With frm_Company
                        .EntityType = General_SelectedClient.Type
                        .LastRibbonTab = iLastRibbonTab
                        If pNew Then
                            .MyMode = frm_CombRegister.Modes.NEW_MANUAL_CLIENT
                            pNew = False
                        Else
                            .MyMode = frm_CombRegister.Modes.EXISTING_CLIENT
                        End If
                        If General_SelectedClient.Type.ToUpper = "LLP" Then
                            .Is_LLP = True
                        Else
                            .Is_LLP = False
                        End If

                        If General_SelectedClient.Type.ToLower.Contains("guarantee") _
                       OrElse General_SelectedClient.Type.ToLower.StartsWith("charit") Then
                            .Is_Guarantee = True
                        Else
                            .Is_Guarantee = False
                        End If
                        If dg_Clients.Row > 0 Then
                            .PreviousEnabled = True
                        End If
                        If dg_Clients.Row < dg_Clients.RowCount - 1 Then
                            .NextEnabled = True
                        End If

                        ' The company secretarial view is switched on only when COSEC_License
                        ' reports it as active.
                        .CosecView = COSEC_License.Active
                        .ShowDialog()

                        m_Next = .FollowNext
                        m_Previous = .FollowPrevious
                        iLastRibbonTab = .LastRibbonTab

                        ' As in the person path, FollowMe replaces the selected client, which
                        ' drives the next pass of the While loop.
                        General_SelectedClient.Update_Client(.FollowMe.RefNo, .FollowMe.ClientName, .FollowMe.RepID, .FollowMe.Type)
                    End With
                    frm_Company.Dispose()
            End Select
        End While
        Return bInvalidCode
    End Function

    ''' <summary>
    ''' The Archive button's checked state becomes the archive filter, and the grid is reloaded with
    ''' both refresh arguments set to True.
    ''' </summary>
    Private Sub btn_Archive_Click(ByVal sender As System.Object, ByVal e As Janus.Windows.Ribbon.CommandEventArgs) Handles btn_Archive.Click
        m_ShowArchived = btn_Archive.Checked
        RefreshData(True, True)
    End Sub

    ''' <summary>
    ''' Rebuilds the column chooser from scratch. Each entry's Key is the key of a grid column or
    ''' column set, and each click is routed to ColDropDown_Click. Entries are checked when their
    ''' column is visible.
    ''' </summary>
    Private Sub SetColumnAddRemoveFields()

        Dim lVis As Long = 0
        ddc_Columns.Commands.Clear()
        ' The "deadline" layout (compared case-insensitively) lists column sets. Every other
        ' layout lists individual columns.
        If dg_Clients.CurrentLayout.Key.ToLower() = "deadline" Then


            For Each oDropdown As Janus.Windows.GridEX.GridEXColumnSet In dg_Clients.RootTable.ColumnSets
                Dim NewDDColumn As New Janus.Windows.Ribbon.DropDownCommand
                NewDDColumn.Name = "ddcol_" & oDropdown.Key
                NewDDColumn.Key = oDropdown.Key
                NewDDColumn.Text = oDropdown.Caption
                If oDropdown.Visible = True Then
                    NewDDColumn.Checked = True
                    lVis = lVis + 1
                End If
                AddHandler NewDDColumn.Click, AddressOf ColDropDown_Click
                ddc_Columns.Commands.Add(NewDDColumn)
                NewDDColumn = Nothing
            Next
        Else
            For Each objColumn As GridEXColumn In dg_Clients.RootTable.Columns
                ' Columns with an empty caption are left out of the chooser and out of the visible
                ' count.
                If Not String.IsNullOrEmpty(objColumn.Caption) Then
                    Dim NewDDColumn As New Janus.Windows.Ribbon.DropDownCommand
                    NewDDColumn.Name = "ddcol_" & objColumn.Key
                    NewDDColumn.Key = objColumn.Key
                    NewDDColumn.Text = objColumn.Caption
                    If objColumn.Visible = True Then
                        NewDDColumn.Checked = True
                        lVis = lVis + 1
                    End If
                    AddHandler NewDDColumn.Click, AddressOf ColDropDown_Click
                    ddc_Columns.Commands.Add(NewDDColumn)
                    NewDDColumn = Nothing
                End If
            Next
        End If


        ' lVis counts only the checked entries that were added to the dropdown.
        m_VisibleColumns = lVis
        Me.Refresh()
    End Sub

    Private Sub btn_ShowReminders_Click(ByVal sender As System.Object, ByVal e As Janus.Windows.Ribbon.CommandEventArgs) Handles btn_ShowReminders.Click
        MDIMain.showReminderForm(Nothing)
    End Sub


    ''' <summary>
    ''' Deletes the current client, and only when the grid row is a data record rather than a group
    ''' or other row type. The one-off warning dialog is shown first unless it was suppressed
    ''' earlier. The Yes/No confirmation is asked either way.
    ''' </summary>
    Private Sub bt_Delete_Click(ByVal sender As System.Object, ByVal e As Janus.Windows.Ribbon.CommandEventArgs) Handles bt_Delete.Click
        If dg_Clients.Row >= 0 Then
            If dg_Clients.CurrentRow.RowType = Janus.Windows.GridEX.RowType.Record Then
                With dg_Clients.CurrentRow
                    ' The stored flag defaults to 0, so the warning appears until the user ticks
                    ' the box and presses OK, which saves 1.
                    If CDbl(GetSetting("CM+", "Controls", "BulkDeleteWarning", CStr(0))) = 0 Then
                        Dim BulkDeleteForm = New frmShowWarning
                        If BulkDeleteForm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                            If BulkDeleteForm.CheckBox1.Checked = True Then
                                SaveSetting("CM+", "Controls", "BulkDeleteWarning", CStr(1))
                            End If
                        End If

                    End If
                    Try

                        ' The Refno, RepID, type and name are read from the current row's cells
                        ' and passed with today's date to DeleteClientData. The success message
                        ' appears only when that call returns True.
                        If MessageBox.Show("Do you want to delete client record for " & .Cells("Name").Value.ToString & "?", "Delete Client", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                            ' purge the data
                            If fClientManager.DeleteClientData(.Cells("Refno").Value.ToString, .Cells("RepID").Value.ToString, .Cells("TYPE").Value.ToString, .Cells("Name").Value.ToString, Now.Date, True) = True Then
                            MessageBox.Show("Client data deleted for - " & .Cells("Name").Value.ToString, "Deleting Client Data", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            End If
                        End If
                    Catch ex As Exception
                        ' Errors are shown in a plain message box, and the handler still reaches
                        ' the refresh below.
                        MessageBox.Show(ex.Message)
                    End Try


                End With
                ' The grid is refreshed after every path through the With block, including a No
                ' answer or a failed delete.
                RefreshData(False, False)

            End If

        End If

    End Sub

    Private Sub SetClientViewDropdown()
    End Sub

    ''' <summary>
    ''' Runs the Word add-in installer with /norestart and waits for it to finish, then updates the
    ''' add-in view.
    ''' </summary>
    Private Sub rbtn_Word_Click(ByVal sender As System.Object, ByVal e As Janus.Windows.Ribbon.CommandEventArgs) Handles rbtn_Word.Click
        ShellandWaitCommand(GetMSIexepath("CMWordSetup.msi"), "/norestart")
        UpdateAddInView()
    End Sub

    ''' <summary>
    ''' Clears the archive filter. Grid settings are saved only when bDBExit is False and a system
    ''' user is logged in.
    ''' </summary>
    Public Sub ClearDown()
        m_ShowArchived = False
		If bDBExit = False Then
			If Not ClsUser.SystemUser Is Nothing Then

				SaveGridSettings()
            End If
        End If
    End Sub


    ''' <summary>
    ''' Reloads the grid settings with False, then rebinds the grid's data source.
    ''' </summary>
    Private Sub rbtn_Reset_Click(ByVal sender As System.Object, ByVal e As Janus.Windows.Ribbon.CommandEventArgs) Handles rbtn_Reset.Click
        LoadGridSettings(False)
        SetDataSource()

    End Sub


    ''' <summary>
    ''' Resolves a type for the current row in two stages. Lanviria-flagged services are checked
    ''' first, then the company secretarial type held in the store. The type found is written to the
    ''' grid cell, the selected client and the store, and the CoSec type is returned, or an empty
    ''' string if neither stage finds one.
    ''' </summary>
    Private Function BlankClientTypeAI() As String

        '' This function attempts to set values for blank client type 
        '' Populated with data from AI (Audit Insights)
        Dim strCoSecType As String = String.Empty
        Dim strPMType As String = String.Empty

        Dim oClientStore As New ClientStoreBLL
		' Services linked to the current row's RefNo are checked first. Only services whose item
		' has Lanviria set count.
		Dim oServices As List(Of clsService) = clsServiceManager.GetServicesForClient(dg_Clients.CurrentRow.Cells("RefNo").Value)

		If Not oServices Is Nothing Then
			For Each service As ClsService In oServices
				' Each service's item is loaded by its ServiceRefNo to read the Lanviria flag.
				Dim oServiceItem As New clsServiceItem
				oServiceItem.Load(service.ServiceRefNo)
				If Not oServiceItem Is Nothing Then
					If oServiceItem.Lanviria Then
						' Names are compared in lower case, so "SA100" also matches.
						Select Case service.Name.ToLower
							Case "sa100"	'' Individual can be Individual or Sole Trader

								' NzString with a "" default treats a null business name as empty.
								' A business name gives "Sole Trader", and no name gives
								' "Individual".
								If Not String.IsNullOrEmpty(NzString(dg_Clients.CurrentRow.Cells("BUSINESSNAME").Value, "")) Then
									strCoSecType = "Sole Trader"
								Else
									strCoSecType = "Individual"
								End If
								strPMType = strCoSecType
								' The first SA100 service found settles both types and ends the
								' search.
								Exit For

							' Any other Lanviria service clears both types, but the loop keeps
							' looking for an SA100 service.
							Case Else

								'' Leave these as empty at the moment.
								strCoSecType = String.Empty
								strPMType = String.Empty


						End Select

					End If
				End If
			Next
		End If

		' Falls back to the store only when the service check left the type empty.
		If String.IsNullOrEmpty(strCoSecType) Then

			strCoSecType = oClientStore.GetClientCosecType(dg_Clients.CurrentRow.Cells("RefNo").Value)

			If Not String.IsNullOrEmpty(strCoSecType) Then
				' convert to PMType
				strPMType = MapCompanyTypeToClientManager(strCoSecType, False)
			Else

				strCoSecType = String.Empty
				strPMType = String.Empty

			End If

		End If

		' When both stages come up empty, nothing is written and an empty string is returned.
		If Not String.IsNullOrEmpty(strCoSecType) Then

			'' Update Grids, Datasources
			dg_Clients.CurrentRow.BeginEdit()
			' The grid cell gets the CoSec type while the store gets the PM type. For SA100 the
			' two are the same string.
			dg_Clients.CurrentRow.Cells("Type").Value = strCoSecType
			dg_Clients.CurrentRow.EndEdit()

			General_SelectedClient.Update_Type(strCoSecType)


			'' Set the blank type with the previously set blank PM Type

			If oClientStore Is Nothing Then
				oClientStore = New ClientStoreBLL
			End If

			' The PM type is saved against the current row's RefNo.
			oClientStore.SetClientType(dg_Clients.CurrentRow.Cells("RefNo").Value, strPMType)

		End If

		Return strCoSecType

	End Function

    ''' <summary>
    ''' The Openspace log opens when PMShowOpenspace is set or logs already exist. Its last argument
    ''' is True when the user's Openspace credentials are not valid. Otherwise the unregistered
    ''' notice is shown.
    ''' </summary>
    Private Sub rbtn_Openspace_Click(ByVal sender As System.Object, ByVal e As Janus.Windows.Ribbon.CommandEventArgs) Handles rbtn_Openspace.Click

        If PMShowOpenspace OrElse clsSystemManager.HasOpenspaceLogs Then
			Cursor = Cursors.WaitCursor
			clsSystemManager.ShowClientOpenspaceLog(Application.ExecutablePath, 0, "", (Not ClsUser.SystemUser.OpenspaceCredentialsValid))
			Cursor = Cursors.Default
        Else
            ShowOpenspaceunregsitered()
        End If
    End Sub


    ''' <summary>
    ''' Acts only on a data record row. The dialog is given the current type and the client name,
    ''' and its two resulting types are saved together before the grid reloads.
    ''' </summary>
    Private Sub rbtn_ChangeEntity_Click(ByVal sender As System.Object, ByVal e As Janus.Windows.Ribbon.CommandEventArgs) Handles rbtn_ChangeEntity.Click
        If dg_Clients.RowCount > 0 AndAlso Not dg_Clients.CurrentRow Is Nothing AndAlso dg_Clients.CurrentRow.RowType = RowType.Record Then
            Dim oEntityTypeDialog As New frmChangeEntityTypeDialog
            Dim strCoSecType As String = String.Empty
            Dim strPMType As String = String.Empty

            ' The RefNo and name are read from the grid before the dialog opens and are used for
            ' the save that follows it.
            Dim lRefno As Long = dg_Clients.CurrentRow.Cells("Refno").Value
            Dim strName As String = dg_Clients.CurrentRow.Cells("NAME").Value

            If oClientStoreBLL Is Nothing Then
                oClientStoreBLL = New ClientStoreBLL
            End If

            With oEntityTypeDialog

                .CurrentType = dg_Clients.CurrentRow.Cells("Type").Value
                .ClientName = strName

                ' Any result other than Cancel counts as acceptance.
                If .ShowDialog <> DialogResult.Cancel Then

                    strCoSecType = .CosecType
                    strPMType = .PMType

                    oClientStoreBLL.SetClientType(lRefno, strPMType, strCoSecType)

                    RefreshData(True, False)

                End If

            End With

        End If

    End Sub


    Private Sub btn_DataMining_Click(ByVal sender As System.Object, ByVal e As Janus.Windows.Ribbon.CommandEventArgs) Handles btn_DataMining.Click

        ' The data mining form opens maximized and modally, and is disposed once it closes.
        Dim form As New frmDataMine
        form.WindowState = FormWindowState.Maximized
        form.ShowDialog()
        form.Dispose()

    End Sub

    Private Sub btn_CMOutlook_Click(ByVal sender As System.Object, ByVal e As Janus.Windows.Ribbon.CommandEventArgs) Handles btn_CMOutlook.Click
        ' m_lBitCheck selects the 32-bit or the 64-bit Outlook installer. Any other value installs
        ' nothing, but UpdateAddInView still runs.
        If m_lBitCheck = 32 Then

            ShellandWaitCommand(GetMSIexepath("CMOutlookSetup.msi"), "/norestart")

        End If

        If m_lBitCheck = 64 Then

            ShellandWaitCommand(GetMSIexepath("CMOutlook64Setup.msi"), "/norestart")

        End If
        UpdateAddInView()

    End Sub

    Private Sub ddc_Delete_Click(ByVal sender As System.Object, ByVal e As Janus.Windows.Ribbon.CommandEventArgs) Handles ddc_Delete.Click

        ' Reuses the single-client delete handler, then refreshes the main window's side panels.
        bt_Delete.InvokeOnClick()

        MDIMain.RefreshSidePanels()

    End Sub

    Private Sub ddc_BulkDelete_Click(ByVal sender As System.Object, ByVal e As Janus.Windows.Ribbon.CommandEventArgs) Handles ddc_BulkDelete.Click
        ' Bulk deletion is done by FrmSelection in DeleteData mode. The grid and side panels are
        ' refreshed after it closes, whatever happened in it.
        Dim oFrm As New FrmSelection
        oFrm.Mode = FrmSelection.Modes.DeleteData
        oFrm.ShowDialog()
        oFrm.Dispose()
        RefreshData(False, False)

        MDIMain.RefreshSidePanels()
    End Sub

    ''' <summary>
    ''' Same export as btn_ExcelExport_Click but with a fixed sheet name and its own message titles.
    ''' </summary>
    Private Sub btn_Export_Click(ByVal sender As System.Object, ByVal e As Janus.Windows.Ribbon.CommandEventArgs) Handles btn_Export.Click
		Dim fsData As StreamWriter = Nothing
		Dim strFilePath As String = String.Empty

		Try
			sfd_Client.Filter = "Excel xls|*.xls"
			If sfd_Client.ShowDialog() = Windows.Forms.DialogResult.OK Then strFilePath = sfd_Client.FileName

			If Not String.IsNullOrEmpty(strFilePath) Then

				fsData = New StreamWriter(strFilePath)

				With grd_Export
					.GridEX = dg_Clients
					.SheetName = "Clients "
					.ExportMode = Janus.Windows.GridEX.ExportMode.AllRows
					.IncludeExcelProcessingInstruction = True

					.Export(fsData.BaseStream)
					' The writer is closed here, before the success message, and again in Finally.
					' Calling Close on an already closed StreamWriter has no further effect.
					fsData.Close()
					MsgBox("Export to " & strFilePath & " complete.", MsgBoxStyle.Information, "Export Client Page To Excel")

				End With

			End If

		Catch ex As Exception

			' Errors are reported with the export's title and are not rethrown.
			MsgBox(ex.Message, MsgBoxStyle.Critical, "Export Client Page To Excel")

		Finally

			' fsData is still Nothing when the dialog was cancelled, so this guard skips closing a
			' writer that was never opened.
			If fsData IsNot Nothing Then
				fsData.Close()
				fsData = Nothing
			End If

		End Try
    End Sub

End Class
