' Binds the client grid to the data for its current layout and keeps its per-user layout file, its
' column-visibility ribbon menu, the selected client and a recent-client history in step with it.
' The usual path is SetFormForLoggedInUser, then ReadClientDetails, then LoadGridSettings, then
' SetDataSource, which picks a query by layout key, and finally SetTypes. SaveGridSettings writes
' to the same path that LoadGridSettings reads, and that path is built from the current layout
' key, so save and load must run under the same layout. The members share form fields such as
' m_VisibleColumns, m_SelectedRefNo, iSelectedindex and sView.
Imports CompanySecretary_APP.ModGlobal
Imports ClientManager_BLL
Imports ClientManager_BLL.GlobalFunctions
Imports ClientManager_DAL.ds_ClientManager
Imports System.IO
Imports Janus.Windows.Ribbon
Imports Janus.Windows.GridEX
Imports Microsoft.VisualBasic
Imports System
Imports System.Windows.Forms

Partial Public Class frm_Client
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns -1 when the grid has no current row, so callers can test for no selection without a
    ''' null check; otherwise the Refno cell is converted with CLng.
    ''' </summary>
    Public ReadOnly Property CurrentRowRefno() As Long
        Get
            Dim lRtn As Long = -1
            If Not dg_Clients.CurrentRow Is Nothing Then
                lRtn = CLng(dg_Clients.CurrentRow.Cells("Refno").Value)
            End If
            Return lRtn
        End Get
    End Property
    Public ReadOnly Property sReadDataPath() As String
        Get
            ' Reads the per-user VB settings store under application "CM+", section "Controls",
            ' and gets an empty string when the value has never been saved.
            Return (GetSetting("CM+", "Controls", "DataPath", ""))
        End Get
    End Property
    ''' <summary>
    ''' The layout is loaded before the data source is set because SetDataSource chooses its query
    ''' from CurrentLayout.Key, which loading a layout file can change.
    ''' </summary>
    Public Sub ReadClientDetails()

        LoadGridSettings()

        SetDataSource()
        SetAssignedToCol()


        dg_Clients.Refresh()

    End Sub
    ''' <summary>
    ''' Brings each ribbon column command's check mark into line with the visibility of the grid
    ''' column whose key matches it, ignoring case; a column with no matching command is left alone.
    ''' </summary>
    Public Sub ReadShowColDropDown()

        Dim i As Integer
        Dim j As Integer

        With dg_Clients.RootTable
            For i = 0 To .Columns.Count - 1
                With ddc_Columns.Commands
                    For j = 0 To .Count - 1
                        If (.Item(j).Key.ToUpper = dg_Clients.RootTable.Columns(i).Key.ToUpper) Then
                            CType(.Item(j), Janus.Windows.Ribbon.DropDownCommand).Checked = dg_Clients.RootTable.Columns(i).Visible
                            Exit For
                        End If
                    Next
                End With
            Next
        End With
    End Sub

    ''' <summary>
    ''' Each listed ribbon command toggles the grid column or column set that has the same key,
    ''' ignoring case, and m_VisibleColumns counts how many are shown.
    ''' </summary>
    Private Sub ColDropDown_Click(ByVal sender As System.Object, ByVal e As Janus.Windows.Ribbon.CommandEventArgs) Handles dd_ColCode.Click, dd_ColName.Click, dd_ColTitle.Click, dd_ColForename.Click, dd_ColSurname.Click, dd_ColContact.Click, dd_ColPhone.Click, dd_ColEmail.Click, dd_ColFax.Click, dd_ColType.Click, dd_ColMobile.Click, dd_ColWeb.Click, dd_ColAssigned.Click, dd_ColType2.Click, dd_ColStatus.Click, dd_ColBusName.Click, dd_ColVATNo.Click, dd_ColUTR.Click
        Dim sKey As String
        Dim bState As Boolean
        Dim dCmd As DropDownCommand
        Dim i As Integer


        dCmd = CType(sender, DropDownCommand)
        sKey = dCmd.Key.ToUpper
        ' The check state is flipped here by the handler, so bState is the state the user asked
        ' for.
        dCmd.Checked = Not dCmd.Checked
        bState = dCmd.Checked

        ' Stops the user from hiding the last visible column: with m_VisibleColumns at 1, an
        ' uncheck is undone and the counter stays at 1.
        If (Not bState) AndAlso m_VisibleColumns <= 1 Then
            dCmd.Checked = True
            Exit Sub
        End If



        ' The counter changes even if no column or column set with this key is found below.
        If bState = False Then
            m_VisibleColumns -= 1
        Else
            m_VisibleColumns += 1
        End If

        ' The deadline layout groups its fields into column sets, so there the command key is
        ' matched against set keys rather than column keys.
        If (dg_Clients.CurrentLayout.Key.ToLower = "deadline") Then
            With dg_Clients.RootTable
                For i = 0 To .ColumnSets.Count - 1
                    If (.ColumnSets.Item(i).Key.ToUpper = sKey) Then
                        .ColumnSets.Item(i).Visible = bState
                        Exit For
                    End If
                Next
            End With

        Else
            With dg_Clients.RootTable
                sKey = sKey.ToUpper
                For i = 0 To .Columns.Count - 1
                    If (.Columns.Item(i).Key.ToUpper = sKey) Then
                        .Columns.Item(i).Visible = bState
                        Exit For
                    End If
                Next
            End With
        End If

    End Sub

    ''' <summary>
    ''' Builds DataPath\UserCode_LayoutKey plus the grid version plus ".gxl"; for example, path
    ''' "D:\Data", user "ABC", layout "company" and version 3 give "D:\Data\ABC_company3.gxl".
    ''' Changing m_RequireGridVersion therefore changes the filename, so layouts saved under another
    ''' version are not picked up.
    ''' </summary>
    Private Function sGetCurrentLayoutPath() As String
        Dim sFilename As String
        Dim sPath As String
        Dim sBuf As System.Text.StringBuilder = New System.Text.StringBuilder


        sPath = sReadDataPath.ToString
        ' The layout key is also kept in the form field sView as a side effect.
        sView = dg_Clients.CurrentLayout.Key
        sBuf.Append(sPath)
        sBuf.Append("\")
        sBuf.Append(ClientManager_BLL.ClsUser.sUserCode)
        sBuf.Append("_")
        sBuf.Append(sView)
        sBuf.Append(m_RequireGridVersion.ToString)
        sBuf.Append(".gxl")
        sFilename = sBuf.ToString

        Return sFilename
    End Function
    ''' <summary>
    ''' When no layout file exists, the grid keeps its designed layout; a load error is shown to the
    ''' user and the form carries on.
    ''' </summary>
    Private Sub LoadGridSettings(Optional ByVal bReset As Boolean = False)
        Dim sFilename As String = ""
        Dim fi As FileInfo

        sFilename = sGetCurrentLayoutPath()
        fi = New FileInfo(sFilename)
        If fi.Exists Then
            Try
                Dim oFileSt As New System.IO.FileStream(fi.FullName, IO.FileMode.Open)
                dg_Clients.LoadLayoutFile(oFileSt)
                oFileSt.Close()
            Catch ex As System.Exception
                MessageBox.Show(ex.Message)
            End Try
        End If
        ' Filters are cleared in every case, so a layout file never brings back saved row filters.
        dg_Clients.RemoveFilters()

    End Sub
    Private Sub SaveGridSettings()
        Try
            ' FileMode.Create overwrites any existing file for this user and layout.
            Dim oFileSt As New System.IO.FileStream(sGetCurrentLayoutPath(), IO.FileMode.Create)
            dg_Clients.SaveLayoutFile(oFileSt)
            oFileSt.Close()
        Catch ex As System.Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The form cannot be closed on its own: closing is cancelled unless the MDI main window is
    ''' closing, and the layout is saved only when a system user is logged in.
    ''' </summary>
    Private Sub Frm_Client_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Not MDIMain.MDIIsClosing Then
            e.Cancel = True
        Else
            If Not ClsUser.SystemUser Is Nothing Then

                SaveGridSettings()
            End If

        End If
    End Sub

    ''' <summary>
    ''' Delete and data-mining controls start hidden, and ddc_Delete is shown again at the end;
    ''' SetFormForLoggedInUser later sets their final visibility from the user and licences.
    ''' </summary>
    Private Sub Frm_Client_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        btn_DataMining.Visible = False
        ddc_DeleteOption.Visible = False
        ddc_BulkDelete.Visible = False
        ddc_Delete.Visible = False
        bt_Delete.Visible = True
        RbnClients.Refresh()
        UpdateAddInView()
        AddPPDControls()
        ddc_Delete.Visible = True

    End Sub

    ''' <summary>
    ''' Shows install buttons for the Word and Outlook add-ins when their stored "Installed" value
    ''' is below a threshold and the matching setup package exists. The add-ins group is shown only
    ''' if at least one button is shown.
    ''' </summary>
    Private Sub UpdateAddInView()
        Dim sMessage As String = String.Empty
        rGrp_Addins.Visible = False
        rbtn_Word.Visible = False
        btn_CMOutlook.Visible = False
        Try

            Dim WordShowButton As Boolean
            ' A non-numeric stored value makes CInt throw, which leads to the Catch and keeps the
            ' whole group hidden.
            If (CInt(GetSetting("CMWORD", "controls", "Installed", "0")) < 5) AndAlso (File.Exists(GetMSIexepath("CMWordSetup.msi"))) Then
                rbtn_Word.Visible = True
                WordShowButton = True

            End If
            ' The Outlook package is chosen by the bitness the utility reports; any value other
            ' than 32 or 64 leaves the Outlook button hidden.
            If (CInt(GetSetting("CMOUTLOOK", "controls", "Installed", "0")) < 2) Then
                m_lBitCheck = ClientManager_BLL.Utility.CheckOutlookBitness
                If m_lBitCheck = 32 Then

                    If (File.Exists(GetMSIexepath("CMOutlookSetup.msi"))) Then
                        btn_CMOutlook.Visible = True
                        WordShowButton = True
                    End If

                End If
                If m_lBitCheck = 64 Then

                    If (File.Exists(GetMSIexepath("CMOutlook64Setup.msi"))) Then
                        btn_CMOutlook.Visible = True
                        WordShowButton = True
                    End If

                End If

            End If
            If WordShowButton Then
                rGrp_Addins.Visible = True
            End If
        Catch ex As Exception
            rGrp_Addins.Visible = False

        End Try

    End Sub

    ''' <summary>
    ''' Reloads the grid and then sets the ribbon from licences and from whether the user code is
    ''' "administrator", ignoring case. Later assignments override earlier ones, so the order
    ''' matters, for example bt_Delete is forced False further down whatever the user.
    ''' </summary>
    Public Sub SetFormForLoggedInUser()
        Dim bShowExcelExport As Boolean

        iSelectedindex = 0

        ReadClientDetails()


        PMShowOpenspace = KIOSpace_License.Active AndAlso ClsUser.SystemUser.Group.ModulePermissions.UseOpenSpace AndAlso _
                                                          clsSystemManager.QuasaZaModuleExists(Application.ExecutablePath)


        ' Moves to the first row only when there is one, since setting Row on an empty grid has no
        ' row to select.
        If dg_Clients.RowCount > 0 Then
            dg_Clients.Row = 0
        End If

        bt_ViewCompanyType.Visible = COSEC_License.Active
        bt_ViewJobs.Visible = CM_License.Active

        btn_Archive.Visible = ClsUser.sUserCode.ToLower = "administrator"
        bt_Delete.Visible = ClsUser.sUserCode.ToLower = "administrator"


        ddc_DeleteOption.Visible = ClsUser.sUserCode.ToLower = "administrator"
        ddc_BulkDelete.Visible = ClsUser.sUserCode.ToLower = "administrator"
        ddc_Delete.Visible = ClsUser.sUserCode.ToLower = "administrator"


        If Not CM_License.Active Then
            bt_ViewJobs.Visible = False
        End If


        ' bShowExcelExport is always True here, so the Openspace group and button are always
        ' shown.
        bShowExcelExport = True

        rgrp_Openspace.Visible = bShowExcelExport
        rbtn_Openspace.Visible = bShowExcelExport

        rbtn_ChangeEntity.Visible = ClsUser.sUserCode.ToLower = "administrator"

        '' Date 05/10/18 datamining function
        btn_DataMining.Visible = False
        bt_Delete.Visible = False
        If CM_License.Active Then
            ' This test uses SystemUser.Name, whereas the other administrator checks use
            ' sUserCode; Comms is shown whenever Data Mining is not.
            If (ClientManager_BLL.ClsUser.SystemUser.Name.ToLower = "administrator") Or (ClientManager_BLL.ClsUser.SystemUser.Group.ModulePermissions.Datamining = True) Then
                btn_DataMining.Visible = True
                btn_DataMining.Enabled = True
                btn_Comms.Visible = False
            Else
                btn_Comms.Visible = True
            End If
        Else
            btn_Comms.Visible = True

        End If

        rbtn_DistributionGroups.Visible = False
        btn_ExcelExport.Visible = False
        btn_Print.Visible = False
        RbnClients.Refresh()
        ' Called with the default argument, so the Type column gets the client-type list,
        ' replacing any contact list that SetDataSource set.
        SetTypes()
    End Sub

    ''' <summary>
    ''' Clears the root table filter, then searches the grid for the row whose REPID equals sRepID
    ''' and returns whether Find succeeded; any exception shows a message with the stack trace and
    ''' returns False.
    ''' </summary>
    Public Function FindRowByRepID(ByVal sRepID As String) As Boolean
        Dim bRtn As Boolean = False
        Try
            Dim col As GridEXColumn
            Dim objFilterCondition As GridEXFilterCondition

            col = dg_Clients.RootTable.Columns("REPID")
            objFilterCondition = New GridEXFilterCondition
            dg_Clients.RootTable.RemoveFilter()
            objFilterCondition.AddCondition(New GridEXFilterCondition(col, ConditionOperator.Equal, sRepID))

            bRtn = dg_Clients.Find(objFilterCondition, -1, 1)


        Catch ex As Exception
            bRtn = False
            MsgBox(ex.Message & vbNewLine & vbNewLine & ex.StackTrace, MsgBoxStyle.Critical, "Find Client From History")
        End Try

        Return bRtn
    End Function

    ''' <summary>
    ''' Acts only on a real record row, not on group or other row types. It stores the row position,
    ''' makes sure the client has a REPID, publishes the client to General_SelectedClient and pushes
    ''' "Name_REPID" onto the user's history.
    ''' </summary>
    Public Sub OpenSelectedClient()
        Dim sRepID As String = String.Empty
        Dim sClientName As String
        Dim sHistoryItem As String

        If Not dg_Clients.CurrentRow Is Nothing Then
            If dg_Clients.CurrentRow.RowType = RowType.Record Then

                Dim gr As GridEXRow = dg_Clients.CurrentRow
                ' The first visible row and the selected index are kept in form fields so the grid
                ' position can be restored after a reload.
                iFirstRow = dg_Clients.FirstRow

                m_SelectedRefNo = CLng(gr.Cells("RefNo").Value)
                Dim sBuf As System.Text.StringBuilder

                sBuf = New System.Text.StringBuilder
                sClientName = String.Empty
                iSelectedindex = gr.RowIndex

                If IsDBNull(gr.Cells("REPID").Value) Then
                    ' A client with no REPID yet gets one from the BLL, so the history and SAIL
                    ' lookups below always have an ID.
                    sRepID = oClientStoreBLL.AddNewREPID(m_SelectedRefNo)
                Else
                    sRepID = CStr(gr.Cells("REPID").Value)
                End If

                ' With no company name, the name is built from title, forename and surname and
                ' then trimmed as a whole; "Mr", "" and "Jones" give "Mr  Jones" with a double
                ' space inside.
                If IsDBNull(gr.Cells("Name").Value) Then
                    sClientName = (NzString(gr.Cells("Title").Value.ToString.Trim, "") & " " & _
                                   NzString(gr.Cells("Forename").Value.ToString.Trim, "") & " " & _
                                   NzString(gr.Cells("Surname").Value.ToString.Trim, "")).Trim()
                Else
                    sClientName = gr.Cells("Name").Value.ToString.Trim
                End If


                sBuf.Append(sClientName)
                sBuf.Append("_")
                sBuf.Append(sRepID)

                'Save the selected client information in filecabinetsettings so that documents added 
                'to filecabinet are filed against the selected client

                General_SelectedClient.Update_ClientRefNo(m_SelectedRefNo)
                General_SelectedClient.Update_ClientName(sClientName)
                General_SelectedClient.Update_RepId(sRepID)
                General_SelectedClient.Update_Type(NzString(gr.Cells("type").Value, ""))
                ' The PSC flag is first reset to False, so a failed or empty SAIL lookup leaves
                ' False; the debug flag forces True without a lookup.
                If Not PMDebugPSC062017 Then
                    Dim SAILBLL As New ClientManager_BLL.SAILBLL
                    General_SelectedClient.Update_PSCRegisterAtCH(False)
                    Try
                        Dim SailDT As ClientManager_DAL.ds_ClientManager.SAILDataTable = SAILBLL.GetBy_Client_Id(sRepID)
                        If SailDT.Rows.Count > 0 Then
                            General_SelectedClient.Update_PSCRegisterAtCH(SailDT(0).RegisterOfPSCs_CH_EH)
                        End If
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try
                Else
                    General_SelectedClient.PSCRegisterAtCH = True
                End If


                sHistoryItem = sBuf.ToString
                SaveSetting("Cosec", "History", ClsUser.sUserCode & "_ClientHistory", sGetClientHistory(sHistoryItem))
            End If
        End If
    End Sub
    ''' <summary>
    ''' Keeps a pipe-separated most-recent-first list of at most five items. The given item is
    ''' removed, doubled and edge pipes are tidied, and unless bdelete is set the item is added at
    ''' the front. For example, "A|B|C|D|E" with "F" becomes "F|A|B|C|D|E", and as UBound 5 is over
    ''' 4 it is cut to "F|A|B|C|D". With "C", the list becomes "C|A|B|D|E".
    ''' </summary>
    Public Function sGetClientHistory(ByVal sRepID As String, Optional ByVal bdelete As Boolean = False) As String
        Dim sHistory As String
        Dim aList As String()
        Dim iMaxLstLen As Integer = 4
        Dim sUserCode As String = ClsUser.sUserCode

        sHistory = GetSetting("CoSec", "History", sUserCode & "_ClientHistory", "")
        If Len(sHistory) > 0 Then
            ' Removal is a plain substring replace, so the item must be the exact stored text.
            If InStr(sHistory, sRepID) <> 0 Then
                sHistory = Replace(sHistory, sRepID, "")
            End If

            sHistory = Replace(sHistory, "||", "|")

            If Strings.Left(sHistory, 1) = "|" Then
                sHistory = Mid(sHistory, 2, Len(sHistory) - 1)
            End If
            If Strings.Right(sHistory, 1) = "|" Then
                sHistory = Strings.Left(sHistory, Len(sHistory) - 1)
            End If
            If bdelete = False Then
                sHistory = sRepID & "|" & sHistory
            End If
            If Strings.Right(sHistory, 1) = "|" Then
                sHistory = Strings.Left(sHistory, Len(sHistory) - 1)
            End If
            aList = Split(sHistory, "|")
            If UBound(aList) > iMaxLstLen Then
                sHistory = aList(0) & "|" & aList(1) & "|" & aList(2) & "|" & aList(3) & "|" & aList(4)
            End If
        Else
            ' With no stored history the result is the item alone.
            sHistory = sRepID
        End If
        Return sHistory
    End Function


    ''' <summary>
    ''' Chooses the query and post-processing from the current layout key. Every query except the
    ''' contacts one is limited by the user's allowed AssignedTo codes and the m_ShowArchived flag.
    ''' After binding, the row position and the column menu are restored.
    ''' </summary>
    Public Sub SetDataSource()


        Dim p As Boolean = False
        Select Case dg_Clients.CurrentLayout.Key.ToLower
            Case "deadline"
                Dim dt As DataTable = oClientStoreBLL.get_ClientViewDeadlines(" AssignedTo " & ClsUser.AllowedUsersInClauseCode, m_ShowArchived)

                dg_Clients.DataSource = dt
                ' Column sets are shown or hidden from which deadline columns the query returned.
                HideShowColumnSetsByData(dt)
                BringBackRowPosition()
                SetColumnAddRemoveFields()
            Case "company"
                clsReg.GetRegistrationPeriod(23)
                ' The Active column is hidden when the registration's MaxNumber is above 100 and
                ' shown otherwise.
                If clsReg.MaxNumber > 100 Then
                    dg_Clients.RootTable.Columns("Active").Visible = False
                Else
                    dg_Clients.RootTable.Columns("Active").Visible = True
                End If


                clsConditionManager.GetAllRegisters()
                Dim dt As DataTable = oClientStoreBLL.bo_GetAll_CoSecClients(" AssignedTo " & ClsUser.AllowedUsersInClauseCode, m_ShowArchived)
                If dt IsNot Nothing Then

                    ' PSCReg is a computed column added to the table before binding, filled per
                    ' row from the register state for that row's RefNo.
                    dt.Columns.Add(New DataColumn With {.ColumnName = "PSCReg", .DataType = GetType(String)})
                    For Each r As DataRow In dt.Rows
                        r.Item("PSCReg") = clsConditionManager.GetRegisterSimpleState(CType(r.Item("RefNo"), Long))
                    Next

                End If
                dg_Clients.DataSource = dt
                BringBackRowPosition()
                SetColumnAddRemoveFields()

            Case "contacts"
                dg_Clients.DataSource = oClientStoreBLL.bo_GetAllClientStoreContactDisplay
                BringBackRowPosition()
                SetColumnAddRemoveFields()
                ' force the view to go back to the Client
                SetClientViewDropdown()
                ' p marks the contacts layout so SetTypes loads the contact-role list.
                p = True
            Case Else
                dg_Clients.DataSource = oClientStoreBLL.bo_GetAllClientStoreDataDisplay2(" AssignedTo " & ClsUser.AllowedUsersInClauseCode, m_ShowArchived, CM_License.Active)
                BringBackRowPosition()
                SetColumnAddRemoveFields()
                SetClientViewDropdown()

        End Select
        SetTypes(p)

    End Sub
    ''' <summary>
    ''' Replaces the Type column's value list, with the same text used as value and display: client
    ''' entity types by default, contact roles when bContacts is True.
    ''' </summary>
    Private Sub SetTypes(Optional ByVal bContacts As Boolean = False)
        ' Add the possible values to the lists
        Dim c As GridEXColumn = dg_Clients.RootTable.Columns("Type")
        c.HasValueList = True

        If Not (bContacts) Then
            With c.ValueList
                .Clear()
                .Add("Individual", "Individual")

                .Add("Company limited by shares", "Company limited by shares")
                .Add("Company limited by guarantee", "Company limited by guarantee")
                .Add("Charity Incorporated", "Charity Incorporated")
                .Add("Charity Unincorporated", "Charity Unincorporated")
                .Add("Charitable Trust", "Charitable Trust")

                .Add("Partnership", "Partnership")
                .Add("LLP", "LLP")
                .Add("Trust", "Trust")

                .Add("Sole Trader", "Sole Trader")
                .Add("Other", "Other")
            End With
        Else
            With c.ValueList
                .Clear()
                .Add("Solicitor", "Solicitor")
                .Add("Banker", "Banker")
                .Add("Custodian Trustee", "Custodian Trustee")
                .Add("Senior Management", "Senior Management")
                .Add("Principal Advisor", "Principal Advisor")
            End With
        End If

        c = Nothing

    End Sub

    ''' <summary>
    ''' A Nothing or empty table leaves every column set as it was. Otherwise each set is shown only
    ''' if the table has at least one of its columns; for example, a table with only CT_2 shows
    ''' CorporationTax.
    ''' </summary>
    Private Sub HideShowColumnSetsByData(ByRef DT As DataTable)


        If DT Is Nothing Then
            Exit Sub
        End If
        If DT.Rows.Count = 0 Then
            Exit Sub
        End If
        ' Tax column set
        If Not (DT.Columns.Contains("SA_1") Or DT.Columns.Contains("SA_2")) Then
            dg_Clients.RootTable.ColumnSets("Tax").Visible = False
        Else
            dg_Clients.RootTable.ColumnSets("Tax").Visible = True
        End If
        ' P11D column set
        If Not (DT.Columns.Contains("P1_1")) Then
            dg_Clients.RootTable.ColumnSets("P11D").Visible = False
        Else
            dg_Clients.RootTable.ColumnSets("P11D").Visible = True
        End If

        ' Accounts column set
        If Not (DT.Columns.Contains("AC_1") Or DT.Columns.Contains("AC_2")) Then
            dg_Clients.RootTable.ColumnSets("Accounts").Visible = False
        Else
            dg_Clients.RootTable.ColumnSets("Accounts").Visible = True
        End If
        ' Annual return column set
        If Not (DT.Columns.Contains("CO_1") Or DT.Columns.Contains("CO_2")) Then
            dg_Clients.RootTable.ColumnSets("AnnualReturn").Visible = False
        Else
            dg_Clients.RootTable.ColumnSets("AnnualReturn").Visible = True
        End If


        ' Corp Tax column set
        If Not (DT.Columns.Contains("CT_1") Or DT.Columns.Contains("CT_2") Or DT.Columns.Contains("CT_3")) Then
            dg_Clients.RootTable.ColumnSets("CorporationTax").Visible = False
        Else
            dg_Clients.RootTable.ColumnSets("CorporationTax").Visible = True
        End If
    End Sub

End Class
