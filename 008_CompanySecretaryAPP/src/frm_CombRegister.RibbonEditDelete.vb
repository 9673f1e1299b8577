' Routes the ribbon's Edit, Delete and Template commands on the combined register form to the
' action for whichever tab page is selected. Each handler lowers the selected page's name and
' branches on it, then acts on the current row of that page's grid, mostly by passing the row or a
' key cell to load, delete or remove routines on the form or in the business layer. Edit and
' Delete set a flag in some branches so the person-based grids are refreshed once at the end,
' while other branches reload their own grid directly. Minutes documents are opened through
' BackgroundWorker1, which receives the file path as its argument.
Imports System.IO
Imports ClientManager_BLL
Imports Janus.Windows.GridEX

Partial Public Class frm_CombRegister
    Inherits System.Windows.Forms.Form

#Region "Variables"

#End Region

#Region "Ribbon Bar"
    ''' <summary>
    ''' Handles both rbtn_Edit and rbtn_CEdit. A negative SelectedIndex means no page is selected,
    ''' so nothing happens. The page name is lowered so the Case labels match whatever casing the
    ''' page names have.
    ''' </summary>
    Private Sub rbtn_Edit_Click(sender As System.Object, e As Janus.Windows.Ribbon.CommandEventArgs) Handles rbtn_Edit.Click, rbtn_CEdit.Click

        ' Stays False unless a branch loads a PSC, officer, share class or shareholder; only then
        ' does the call at the end refresh the person-based grids.
        Dim bRefreshAfterCommand As Boolean
        ' Collects exceptions caught in the Try blocks so DisplayErrors can format them into one
        ' message.
        Dim AllErrors As New List(Of General.CompSec_Errors)

        If TAB_CombinedRegister.SelectedIndex >= 0 Then

            Select Case (DirectCast(TAB_CombinedRegister.TabPages(TAB_CombinedRegister.SelectedIndex), Global.Janus.Windows.UI.Tab.UITabPage).Name.ToLower)

                Case "tp_pscs"

                    ' Group and total rows are skipped, because only a record row has the cells
                    ' LoadPSC needs.
                    If Not grd_PSCs.CurrentRow Is Nothing AndAlso grd_PSCs.CurrentRow.RowType = RowType.Record Then
                        ' The row position is saved before LoadPSC because reloading can move the
                        ' current row. When LoadPSC returns True, MoveTo selects the saved
                        ' position again, so a row at RowIndex 3 before editing is selected again
                        ' afterwards.
                        Dim CurrID As Integer = grd_PSCs.CurrentRow.RowIndex
                        Dim bReposition As Boolean = LoadPSC(grd_PSCs.CurrentRow)
                        bRefreshAfterCommand = True
                        If bReposition Then grd_PSCs.MoveTo(CurrID)

                    End If

                Case "tp_officers"

                    Try

                        ' A RowCount of zero means an empty grid, where GetRow would have no row
                        ' to return.
                        If GrdOfficers.RowCount > 0 Then
                            Dim gr As Global.Janus.Windows.GridEX.GridEXRow = GrdOfficers.GetRow(GrdOfficers.Row)
                            LoadOfficer(gr)
                            bRefreshAfterCommand = True
                        End If
                    Catch ex As Exception
                        ' An exception while loading the officer is shown as a system error
                        ' message instead of ending the handler, and the refresh flag stays False.
                        General.Helpers.LoadSysErrors(AllErrors, ex)
                        MsgBox("SYSTEM ERROR:  Amend Officer" & vbNewLine & vbNewLine & General.Helpers.DisplayErrors(AllErrors, vbNewLine))
                        Application.DoEvents()
                    End Try

                Case "tp_share_types"

                    If GrdShareType.RowCount > 0 Then
                        Dim gr As Global.Janus.Windows.GridEX.GridEXRow = GrdShareType.GetRow(GrdShareType.Row)
                        ' The Ref_no cell is converted to Long. A value of zero or less is not
                        ' treated as a saved share class and is ignored.
                        Dim REFNO As Long = gr.Cells("Ref_no").Value

                        If REFNO > 0 Then
                            LoadShareClass(REFNO)
                            bRefreshAfterCommand = True
                        End If
                    End If
                Case "tp_shareholders"

                    Try
                        If GrdShareHolders.RowCount > 0 Then
                            Dim gr As Global.Janus.Windows.GridEX.GridEXRow = GrdShareHolders.GetRow(GrdShareHolders.Row)
                            LoadSharemember(gr)
                            bRefreshAfterCommand = True
                        End If
                    Catch ex As Exception
                        General.Helpers.LoadSysErrors(AllErrors, ex)
                        MsgBox("SYSTEM ERROR:  Amend Shareholder" & vbNewLine & vbNewLine & General.Helpers.DisplayErrors(AllErrors, vbNewLine))
                        Application.DoEvents()
                    End Try


                Case "tp_dividends"

                    Try
                        If GrdDividends.RowCount > 0 Then
                            Dim gr As Global.Janus.Windows.GridEX.GridEXRow = GrdDividends.GetRow(GrdDividends.Row)
                            ' Dividend edits pass only the REFNO key and never set the refresh
                            ' flag, so the person-based grids are left as they are.
                            LoadDividend(gr.Cells("REFNO").Value)
                        End If
                    Catch ex As Exception
                        General.Helpers.LoadSysErrors(AllErrors, ex)
                        MsgBox("SYSTEM ERROR:  Amend Shareholder" & vbNewLine & vbNewLine & General.Helpers.DisplayErrors(AllErrors, vbNewLine))
                        Application.DoEvents()
                    End Try


                Case "tp_minutes"
                    ' The cast checks that the row is bound to a MinuteDetails object, which
                    ' excludes rows that have no data item.
                    If Not grd_Minutes.CurrentRow Is Nothing AndAlso Not DirectCast(grd_Minutes.CurrentRow.DataRow, MinuteDetails) Is Nothing Then
                        ' The path is stored in the form-level fDocPath and is also passed to the
                        ' worker as its argument.
                        fDocPath = grd_Minutes.CurrentRow.Cells("location").Value
                        If Not File.Exists(fDocPath) Then
                            MessageBox.Show("The file does not exist", "Minutes Log", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        ElseIf Not BackgroundWorker1.IsBusy Then
                            BackgroundWorker1.RunWorkerAsync(fDocPath)
                        End If
                    End If

                Case "tp_communications" : OpenCommunication()

                Case "tp_jobs"

                    ' Job editing is available only when the licence is active or in trial. After
                    ' the edit the jobs grid is rebuilt.
                    If ModGlobal.CM_License.Active Or ModGlobal.CM_License.Trial Then
                        EditJobService()
                        ShowServicesAndJobsGrid(False)
                    End If

                Case "tp_links"

                    ' Row is negative when nothing is selected, and this check comes before
                    ' CurrentRow is read.
                    If grd_Links.Row >= 0 AndAlso grd_Links.CurrentRow.RowType = RowType.Record Then EditLink()
                ' Documents have no edit action, so this case does nothing.
                Case "tp_documents"
                Case "tp_share_certs" : Cancell_ShareCerts()
                ' Any page name not listed above shows a bare question mark.
                Case Else : MsgBox("?")
            End Select

            If bRefreshAfterCommand Then RefreshPersonBasedGrids(False, False, False)

        End If

    End Sub
    ''' <summary>
    ''' Handles both delete buttons. Most branches ask for confirmation first. Some branches leave
    ''' the Sub early, which also skips the shared refresh at the end.
    ''' </summary>
    Private Sub rbtn_Delete_Click(sender As System.Object, e As Janus.Windows.Ribbon.CommandEventArgs) Handles rbtn_Delete.Click, rbtn_CDelete.Click

        Dim bRefreshAfterCommand As Boolean
        Dim AllErrors As New List(Of General.CompSec_Errors)

        ' The prompt parts default to officer wording. They are replaced with trustee and charity
        ' wording when the entity type starts with "charit".
        Dim _ContactTypeQuest As String = "Is the officer ("
        Dim _ContactTypeQuest2 As String = "Remove Officer"
        Dim _ContactTypeQuest3 As String = ") resigning from the company?"

        If TAB_CombinedRegister.SelectedIndex >= 0 Then
            Select Case (DirectCast(TAB_CombinedRegister.TabPages(TAB_CombinedRegister.SelectedIndex), Global.Janus.Windows.UI.Tab.UITabPage).Name.ToLower)

                Case "tp_pscs"

                    Dim gr As Global.Janus.Windows.GridEX.GridEXRow = grd_PSCs.CurrentRow
                    If Not gr Is Nothing AndAlso gr.RowType = RowType.Record Then
                        ' A PSC that has a first submitted date must be ended through its ceased
                        ' date, not deleted, so deletion stops here and the user is told what to
                        ' do instead.
                        If clsConditionManager.GetPSCFirstSubmittedDate(gr.Cells("CVOFFICERID").Value) <> Nothing Then
                            MsgBox("You cannot delete a PSC that has been submitted in a notification to Companies House." & ControlChars.NewLine & "Please complete the 'Ceased as a PSC' date box on the PSC record.", MsgBoxStyle.Information, "Delete PSC")
                            Application.DoEvents()

                        Else
                            ' A CVOFFICERID of 0 marks a PSC row that is not linked to an officer
                            ' record, and that row is removed by its LogRef. Linked PSCs go
                            ' through Deleteofficer with False in the place the Officers tab fills
                            ' from JointShareHolding.
                            If gr.Cells("CVOFFICERID").Value = 0 Then
                                DeleteUnidentifiedPSC(gr.Cells("LogRef").Value)
                            Else
                                Deleteofficer(gr.Cells("CVOFFICERID").Value, gr.Cells("OfficerRefno").Value, gr.Cells("OFFICERTYPEID").Value, False)

                            End If

                            bRefreshAfterCommand = True

                        End If

                    End If

                Case "tp_officers"

                    If GrdOfficers.RowCount > 0 Then
                        Dim gr As Global.Janus.Windows.GridEX.GridEXRow = GrdOfficers.GetRow(GrdOfficers.Row)
                        ' The check ignores case and matches any entity type that begins with
                        ' "charit".
                        If EntityType.ToLower.StartsWith("charit") Then _
                                _ContactTypeQuest = "Is the trustee (" : _ContactTypeQuest2 = "Remove Trustee" : _ContactTypeQuest3 = ") resigning from the charity?"

                        ' Answering Yes means the officer is resigning, so the record is opened
                        ' for editing instead of being deleted. Any other answer deletes the
                        ' officer and passes the row's joint shareholding value. The refresh flag
                        ' is set in both cases.
                        If MsgBox(_ContactTypeQuest & gr.Cells("Name").Value & _ContactTypeQuest3, MsgBoxStyle.YesNo + MsgBoxStyle.Question, _ContactTypeQuest2) = MsgBoxResult.Yes Then
                            Application.DoEvents()
                            LoadOfficer(gr)
                        Else


                            Deleteofficer(gr.Cells("CVOFFICERID").Value, gr.Cells("OfficerRefno").Value, gr.Cells("OFFICERTYPEID").Value, gr.Cells("JointShareHolding").Value)
                        End If

                        bRefreshAfterCommand = True

                    End If

                Case "tp_share_types"

                    Dim objCVShareData As New clsShareData
                    Dim objSharesAllocationClass As New ClsAllocationofShares

                    If GrdShareType.RowCount > 0 Then
                        Dim gr As Global.Janus.Windows.GridEX.GridEXRow = GrdShareType.GetRow(GrdShareType.Row)

                        If Not gr Is Nothing Then
                            Dim REFNO As Long = gr.Cells("Ref_no").Value

                            If REFNO > 0 Then

                                ' A share class that has shares allocated cannot be removed; the
                                ' allocation must be removed first.
                                If objSharesAllocationClass.Hassharetypebeenallocated(REFNO) = False Then
                                    'i.e. There hasn't any been shares allocated to this particular class


                                    If objCVShareData.RemoveShareCapitalDetails(REFNO, gr.Cells("Class").Value) Then bRefreshAfterCommand = True

                                Else
                                    MsgBox("This share type can't be removed as there are currently shares allocated." & Chr(13) & "Please remove the allocation first.", MsgBoxStyle.Exclamation, "Remove share type")
                                    Application.DoEvents()
                                End If


                            End If
                        End If

                    End If

                Case "tp_shareholders"

                    Dim objCVOfficers As New CVOfficersBLL
                    Dim objShares As New ClsAllocationofShares
                    Dim ScontactID As Integer
                    Dim iOfficerNo As Long
                    Dim iStatus As Long

                    If GrdShareHolders.RowCount > 0 Then

                        Dim gr As Global.Janus.Windows.GridEX.GridEXRow = GrdShareHolders.GetRow(GrdShareHolders.Row)

                        ' OfficerRefNo holds the contact id, which is the key used by the
                        ' transaction count and by RemoveShareHolder.
                        ScontactID = gr.Cells("OfficerRefNo").Value

                        ' A blank or 0 officer number falls back to the contact's first officer id
                        ' for the selected client. The round trip through ToString keeps the same
                        ' number once it is assigned back to the Long.
                        If String.IsNullOrEmpty((gr.Cells("Officer_No").Value).ToString) OrElse gr.Cells("Officer_No").Value = 0 Then
                            iStatus = oContactBLL.GetFirstOfficerIDForContact(ScontactID, General_SelectedClient.RefNo, True)
                            iOfficerNo = iStatus.ToString


                        Else
                            iOfficerNo = gr.Cells("Officer_No").Value
                        End If


                        ' Only officer type 5 can be removed on this tab. Any other type leads to
                        ' a message pointing to the Officers tab.
                        If objCVOfficers.getOfficerType(iOfficerNo) = 5 Then 'this is a shareholder
                            ScontactID = gr.Cells("OfficerRefNo").Value 'ContactID

                            ' Any share transaction for this contact, client and officer number
                            ' blocks removal.
                            If objShares.CountSharesTransactionsByMemberAndClient(ScontactID, General_SelectedClient.RefNo, iOfficerNo) > 0 Then
                                MsgBox("This shareholder can't be removed as there are currently shares allocated. Please reallocate the shares first", MsgBoxStyle.Exclamation, "Remove Shareholder")
                                Application.DoEvents()
                            Else
                                If MsgBox("Remove " & gr.Cells("Name").Value.ToString & " from the shareholders?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Remove Shareholder") = MsgBoxResult.No Then

                                Else
                                    Application.DoEvents()
                                    objCVOfficers.RemoveShareHolder(ScontactID, General_SelectedClient.RefNo, iOfficerNo)  'ContactID, OfficerID
                                End If
                            End If
                            ' The refresh flag is set whether or not the user confirmed the
                            ' removal.
                            bRefreshAfterCommand = True
                        Else
                            MsgBox("This shareholder is an officer of the company and must be removed from the Officers tab!", MsgBoxStyle.Information, "Remove Shareholder")
                            Application.DoEvents()
                        End If
                    End If

                Case "tp_dividends"

                    Dim rspcvData As New ClsDividendData
                    Try
                        If GrdDividends.RowCount > 0 Then
                            Dim gr As Global.Janus.Windows.GridEX.GridEXRow = GrdDividends.GetRow(GrdDividends.Row)
                            ' RemoveDividend returns True on success, and only then is the
                            ' dividends grid reloaded.
                            If rspcvData.RemoveDividend(gr.Cells("REFNO").Value, gr.Cells("Name").Value) Then
                                ShowDividendsDataGrid()
                            End If

                        End If

                    Catch ex As Exception
                        General.Helpers.LoadSysErrors(AllErrors, ex)
                        MsgBox("SYSTEM ERROR:  Amend Shareholder" & vbNewLine & vbNewLine & General.Helpers.DisplayErrors(AllErrors, vbNewLine))
                    End Try


                Case "tp_minutes"

                    Dim gr As Janus.Windows.GridEX.GridEXRow = grd_Minutes.CurrentRow
                    If Not gr Is Nothing Then
                        ' The row must be bound to a MinuteDetails entry before its file is
                        ' touched.
                        Dim oMinutes As MinuteDetails = gr.DataRow
                        If Not oMinutes Is Nothing Then
                            fDocPath = grd_Minutes.CurrentRow.Cells("location").Value
                            Dim subject As String = grd_Minutes.CurrentRow.Cells("subject").Value
                            If MessageBox.Show("Do you want to remove " & subject & "?",
                                               "Deleting Minutes", MessageBoxButtons.YesNo,
                                               MessageBoxIcon.Question) = DialogResult.Yes Then
                                ' The file on disk is deleted before the database entry. If
                                ' File.Delete throws, removeMinutes is skipped and the exception
                                ' message is shown. A missing file still lets the database entry
                                ' be removed. In both paths the text returned by removeMinutes is
                                ' shown to the user.
                                If File.Exists(fDocPath) Then
                                    Try
                                        File.Delete(fDocPath)
                                        oMinutes = grd_Minutes.CurrentRow.DataRow


                                        MessageBox.Show(fCompanySecretary.removeMinutes(oMinutes), "Database Deletion",
                                                        MessageBoxButtons.OK, MessageBoxIcon.Information)

                                    Catch ex As Exception
                                        MessageBox.Show(ex.Message, "System Deletion", MessageBoxButtons.OK)
                                    End Try
                                Else
                                    MessageBox.Show("The file does not exist", "System Deletion", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                    oMinutes = grd_Minutes.CurrentRow.DataRow

                                    MessageBox.Show(fCompanySecretary.removeMinutes(oMinutes), "Database Deletion",
                                                    MessageBoxButtons.OK, MessageBoxIcon.Information)
                                End If
                            End If


                            ' The minutes grid is reloaded whatever the answer to the prompt.
                            UpdateMinutesGrid()

                        End If
                    End If
                Case "tp_communications"

                    ' With no selected row nothing is deleted. Both this case and a No answer
                    ' leave the Sub at once.
                    If grd_Comms.Row < 0 Then Exit Sub

                    If MsgBox("Delete selected communication?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Delete") = MsgBoxResult.No Then
                        Application.DoEvents()
                        Exit Sub
                    End If
                    Application.DoEvents()

                    Dim cf As New clsCommunicationFactory
                    Dim oCom As absCommunication
                    Dim cc As New clsCommunicationCommunicator

                    Try
                        ' A blank Communication cell is skipped. Otherwise the cell's value and
                        ' RefNo let the factory build the matching communication object, which the
                        ' communicator then deletes.
                        If grd_Comms.CurrentRow.RowType = RowType.Record AndAlso grd_Comms.CurrentRow.Cells("Communication").Value <> "" Then

                            oCom = clsCommunicationFactory.LoadCommunication(grd_Comms.CurrentRow.Cells("Communication").Value, grd_Comms.CurrentRow.Cells("RefNo").Value)
                            cc.DeleteCommunication(oCom)

                            ShowCommunicationDataGrid()


                        End If
                    Catch ex As Exception
                        MsgBox("btn_DeleteComm_Click : " & vbNewLine & ex.Message, , "Error in Delete Communication")
                    End Try

                Case "tp_jobs"


                    ' Deletion is blocked when no row is selected or when the user's group has job
                    ' deletion disabled.
                    If grd_JobsAndServices.Row < 0 OrElse ClsUser.SystemUser.Group.ModulePermissions.DisableJobDelete Then Exit Sub

                    If grd_JobsAndServices.CurrentRow.RowType <> RowType.Record Then Exit Sub

                    If MsgBox("Delete " & grd_JobsAndServices.CurrentRow.Cells("ServiceName").Value & " from the list of jobs?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Delete job") <> MsgBoxResult.Yes Then Exit Sub
                    Application.DoEvents()

                    Dim osrv As New clsService
                    osrv.Load(grd_JobsAndServices.CurrentRow.Cells("RefNo").Value)

                    ' If DeleteService reports failure, the Sub ends and the jobs grid is not
                    ' rebuilt.
                    If Not DeleteService(osrv) Then Exit Sub

                    ' Removing a service named VAT, in any casing, also starts the external VAT
                    ' filing program with a delete command. This happens only when
                    ' CheckPresentStatus returns False for the selected client.
                    If osrv.Name.ToLower = "vat" Then
                        Dim prog As New clsProgramVAT

                        If Not prog.CheckPresentStatus(General_SelectedClient.RefNo) Then
                            With prog
                                .SetClientData(General_SelectedClient.RefNo)
                                ' Double quotes in the company name are escaped with a backslash
                                ' and the name is wrapped in quotes, so a name such as A "B" Ltd
                                ' is passed as "A \"B\" Ltd" and stays one argument.
                                Dim args As String = " -v " & .CompanyDetail.VAT & " -n " & Chr(34) & Replace(.CompanyDetail.Name, Chr(34), "\" & Chr(34)) & Chr(34) & " -delete -nosplash"
                                ' The program's folder comes from the exePath setting read with
                                ' GetSetting, which returns an empty string when the setting is
                                ' absent. The process starts only if the file exists at the
                                ' combined path.
                                Dim VatFilerPath As String = clsClientM.sCatPath(GetSetting("CM+", "Controls", "exePath", ""), "Brarozo.VATFiler.exe")


                                If My.Computer.FileSystem.FileExists(VatFilerPath) Then
                                    If args <> "" Then
                                        System.Diagnostics.Process.Start(VatFilerPath, args)
                                    End If
                                End If

                            End With

                        End If

                    End If

                    ShowServicesAndJobsGrid(False)

                Case "tp_links"

                    ' Uses the same guard as Edit: a selected record row is required.
                    If grd_Links.Row < 0 OrElse grd_Links.CurrentRow.RowType <> RowType.Record Then Exit Sub

                    Dim LinkToDelete As New clsLink(CLng(grd_Links.CurrentRow.Cells("RefNo").Value))

                    ' On success the links grid is reloaded. On failure the message names both
                    ' linked clients.
                    If clsSystemManager.DeleteLink(LinkToDelete) Then ShowLinks() Else MsgBox("Unable to delete the relationship link between " & LinkToDelete.ClientName & " and " & LinkToDelete.AssociateClientName & "." & vbNewLine & vbNewLine & "Please contact support.", MsgBoxStyle.Critical, "Delete Relationship Link") : Application.DoEvents()

                Case "tp_documents"

                    ' The row's data item is deleted through ClsPDFItems and the documents grid is
                    ' reloaded. An unbound row is skipped.
                    If GrdDocuments.RowCount > 0 AndAlso Not GrdDocuments.CurrentRow.DataRow Is Nothing Then DirectCast(GrdDocuments.CurrentRow.DataRow, ClsPDFItems).Delete() : ShowDocuments()

                ' Passes the ribbon's sender and arguments on to the share certificate delete
                ' button's handler.
                Case "tp_share_certs" : bt_Delete_ShareCerts_Click(sender, e)

                Case Else : MsgBox("?")
            End Select


            If bRefreshAfterCommand Then RefreshPersonBasedGrids(False, False, False)

        End If

    End Sub
    ''' <summary>
    ''' For minutes, a template chosen from the configured templates folder is handed to
    ''' BackgroundWorker1, the same way Edit opens an existing minute document, and the dialog is
    ''' then disposed. For share certificates the call goes to the templates button handler.
    ''' </summary>
    Private Sub rbtn_Template_Click(sender As System.Object, e As Janus.Windows.Ribbon.CommandEventArgs) Handles rbtn_Template.Click

        Select Case (DirectCast(TAB_CombinedRegister.TabPages(TAB_CombinedRegister.SelectedIndex), Global.Janus.Windows.UI.Tab.UITabPage).Name.ToLower)
            Case "tp_minutes"

                Dim fd As New OpenFileDialog
                fd.InitialDirectory = System_InfoBLL.MinutesTemplatesPath
                If fd.ShowDialog = Windows.Forms.DialogResult.OK Then BackgroundWorker1.RunWorkerAsync(fd.FileName)
                fd.Dispose()

            Case "tp_share_certs" : btn_ShareCertificateTemplates_Click(sender, e)
            Case Else : MsgBox("?")
        End Select

    End Sub
#End Region

End Class
