' Manages the person form's linked-item tabs: communications, partners or trustees, soft links to
' other clients and documents, along with ribbon navigation and the archive lock. The ribbon Add
' and Edit handlers dispatch on the selected tab page's lower-cased name to per-tab routines. Most
' of these open a modal dialog, dispose it, then reload that tab's grid. Each grid loader passes a
' warning flag to the business layer, checks it afterwards and shows that tab's warning label when
' it is True. Back, Next and a link row's column button each set form state (m_Previous, m_Next,
' iLastRibbonTab or m_FollowMe) before closing the form, so that state is left behind once the
' form has closed.
#Region " Imports "

Imports ClientManager_BLL
Imports ClientManager_BLL.clsNameManager
#End Region

Partial Public Class FrmPersonMaintain
    Inherits System.Windows.Forms.Form

#Region " Communications "
    ''' <summary>
    ''' Reopens the communication in the selected grd_Comms row in a modal communicator dialog, then
    ''' reloads the communications grid. The row checks skip the no-selection case (Row is -1) and
    ''' non-record rows such as group headers. frmC is created before the Try, so the Finally
    ''' disposes it on every path, including the early Exit Sub ones.
    ''' </summary>
    Private Sub OpenCommunication()
        'Open Communication

        Dim frmC As New frmCommunicationsCommunicator
        Dim cFactory As New clsCommunicationFactory
        Dim cCommunication As absCommunication
        Dim cCommunicator As New clsCommunicationCommunicator

        Try
            If grd_Comms.Row < 0 Then
                Exit Sub
            End If

            If grd_Comms.CurrentRow.RowType <> Janus.Windows.GridEX.RowType.Record Then
                Exit Sub
            End If

            ' A row with an empty Communication type has nothing to load, so the dialog is not
            ' shown and the grid is not refreshed.
            If grd_Comms.CurrentRow.Cells("Communication").Value <> String.Empty Then

                frmC.Communicator = cCommunicator

                With frmC
                    ' The factory builds the concrete communication from the type name and record
                    ' number held in the row. The form's reference text is passed as the client
                    ' ID.
                    cCommunication = clsCommunicationFactory.LoadCommunication(grd_Comms.CurrentRow.Cells("Communication").Value, _
                                                                          grd_Comms.CurrentRow.Cells("RefNo").Value)

                    .ClientID = tb_Reference.Text
                    .Communication = cCommunication

                    .ShowDialog()
                End With

                ' Reloaded after the dialog closes, whether or not anything was saved.
                ShowCommunicationDataGrid()

            End If

        Catch ex As Exception
            ' A failure from the factory or the dialog is shown in a message box, and the method
            ' then returns normally.
            MsgBox("OpenCommunication : " & vbNewLine & ex.Message, MsgBoxStyle.OkOnly, "Error in Open Communication")

        Finally
            frmC.Dispose()
        End Try

    End Sub
#End Region

#Region " Set default control values "
    ''' <summary>
    ''' Fills defaults for a new record. The record is always assigned to the current user. When
    ''' fEntityType is set, the contact types (individual or business) get status Active, type
    ''' "Contact" and no entity type selected. Any other value gets a "Current" client with that
    ''' entity type selected. With fEntityType empty, only the assigned user is set.
    ''' </summary>
    Private Sub SetDefaultControlValues()

        mccAssignedTo.Value = ClsUser.sUserCode

        If Not String.IsNullOrEmpty(fEntityType) Then
            Select Case fEntityType
                Case "CONTACTINDIVIDUAL", "CONTACTBUSINESS"
                    cboStatus.SelectedValue = "Active"
                    cboUType.SelectedValue = "Contact"
                    cboEntityType.SelectedValue = String.Empty
                Case Else
                    cboStatus.SelectedValue = "Active"
                    cboUType.SelectedValue = "Current"
                    cboEntityType.SelectedValue = fEntityType
            End Select
        End If

    End Sub

    ''' <summary>
    ''' Handles the Validating event of the cboStatus control.
    ''' </summary>
    ''' <param name="sender">The source of the event.</param>
    ''' <param name="e">The <see cref="System.ComponentModel.CancelEventArgs" /> instance containing the event data.</param>
    Private Sub cboStatus_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cboStatus.Validating
        ' SelectedIndex is -1 when nothing in the list is selected. This sets the error icon but
        ' leaves e.Cancel unchanged, so focus can still move on. The icon remains until the
        ' Validated handler sees a real selection.
        If cboStatus.SelectedIndex < 0 Then
            ErrorProvider1.SetError(cboStatus, "Invalid Selection")
            Return
        End If
    End Sub

    ''' <summary>
    ''' Handles the Validated event of the cboStatus control.
    ''' </summary>
    ''' <param name="sender">The source of the event.</param>
    ''' <param name="e">The <see cref="System.EventArgs" /> instance containing the event data.</param>
    Private Sub cboStatus_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboStatus.Validated
        ' Cleared only when an item is selected; otherwise the icon set in Validating stays.
        If cboStatus.SelectedIndex >= 0 Then ErrorProvider1.SetError(cboStatus, String.Empty)
    End Sub

    ''' <summary>
    ''' Handles the Validating event of the cboUType control.
    ''' </summary>
    ''' <param name="sender">The source of the event.</param>
    ''' <param name="e">The <see cref="System.ComponentModel.CancelEventArgs" /> instance containing the event data.</param>
    Private Sub cboUType_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cboUType.Validating
        ' Follows the same rule as the status combo: no list item selected shows "Invalid
        ' Selection" without cancelling validation.
        If cboUType.SelectedIndex < 0 Then
            ErrorProvider1.SetError(cboUType, "Invalid Selection")
            Return
        End If
    End Sub

    ''' <summary>
    ''' Handles the Validated event of the cboUType control.
    ''' </summary>
    ''' <param name="sender">The source of the event.</param>
    ''' <param name="e">The <see cref="System.EventArgs" /> instance containing the event data.</param>
    Private Sub cboUType_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboUType.Validated
        ' Clears the icon only once a list item is selected.
        If cboUType.SelectedIndex >= 0 Then ErrorProvider1.SetError(cboUType, String.Empty)
    End Sub
#End Region

#Region " PARTNERSHIP MEMBERS "
    ''' <summary>
    ''' Reloads the partners or trustees grid, but only while its tab is visible. The same tab
    ''' serves both lists, and its caption decides which list is fetched and which warning text is
    ''' prepared. The warning label is shown when the business call reports a problem or when
    ''' filling the officer type column fails. Nothing here hides the label again.
    ''' </summary>
    Private Sub ShowPartnershipMembers()

        Dim strMsg As String

        If UiLinks.TabPages.Item("tp_PartnershipMembers").TabVisible Then

            Dim bKeepWarning As Boolean = False

            If UiLinks.TabPages.Item("tp_PartnershipMembers").Text = "Partners" Then
                grd_PartnershipMembers.DataSource = oClientStoreBLL.GetPartnershipPartners(General_SelectedClient.RefNo, bKeepWarning)
                strMsg = "Practice Manager was unable to retrieve the partners for this client. If this problem persists please call support!"
            Else
                grd_PartnershipMembers.DataSource = oClientStoreBLL.GetTrustTrustees(General_SelectedClient.RefNo, bKeepWarning)
                strMsg = "Practice Manager was unable to retrieve the trustees for this client. If this problem persists please call support!"
            End If

            Try
                ' Loads the officer type list into the OfficerTypeID column. An exception here
                ' only sets the warning flag instead of reaching the user as an error.
                General.Helpers.FillOfficerTypeList(grd_PartnershipMembers.RootTable.Columns("OfficerTypeID"))
            Catch
                bKeepWarning = True
            End Try
            If bKeepWarning Then
                Me.lblPartnersWarn.Text = strMsg
                Me.lblPartnersWarn.Visible = True
            End If


        End If
    End Sub

    ''' <summary>
    ''' Opens a new instance of this same form, modally, for the selected partner or trustee. It
    ''' copies across the download, guarantee and LLP flags, and shares this form's entity-type data
    ''' source when one is bound. The mode follows the tab caption: "Partners" gives
    ''' PARTNERSHIPMEMBER, and anything else gives TRUSTEE. After the child closes, it is disposed
    ''' and the list is reloaded.
    ''' </summary>
    Private Sub LoadPartner()
        Dim fPerson As New FrmPersonMaintain

        If grd_PartnershipMembers.Row < 0 Then
            Exit Sub
        End If

        If grd_PartnershipMembers.CurrentRow.RowType <> Janus.Windows.GridEX.RowType.Record Then
            Exit Sub
        End If

        'perform on screen edits here.
        With fPerson
            ' IsCorporation is negated, so a corporate officer opens with IsHuman False.
            .IsHuman = Not grd_PartnershipMembers.CurrentRow.Cells("IsCorporation").Value

            .Is_Download = Me._Is_Download
            .Is_Guarantee = Me._Is_Guarantee
            .Is_LLP = Me._Is_LLP

            .RefNoIn = grd_PartnershipMembers.CurrentRow.Cells("OfficerRefNo").Value

            If UiLinks.TabPages.Item("tp_PartnershipMembers").Text = "Partners" Then
                .MyMode = Modes.PARTNERSHIPMEMBER
            Else
                .MyMode = Modes.TRUSTEE
            End If


            .OfficerKey = grd_PartnershipMembers.CurrentRow.Cells("CVOfficerID").Value
            If Me.cboEntityType.DataSource IsNot Nothing Then
                .cboEntityType.DataSource = Me.cboEntityType.DataSource
            End If
            ' Assigned after the combo's data source has been copied over.
            .EntityType = grd_PartnershipMembers.CurrentRow.Cells("EntityType").Value
            .ShowDialog()

        End With
        fPerson.Dispose()
        fPerson = Nothing

        Call ShowPartnershipMembers()

    End Sub

    Private Sub grd_PartnershipMembers_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grd_PartnershipMembers.DoubleClick
        LoadPartner()
    End Sub
#End Region

#Region " LINKS "
    ''' <summary>
    ''' Binds grd_Links to the soft links of the record identified by PersonKey. The links warning
    ''' is shown when the flag is True after the call.
    ''' </summary>
    Private Sub ShowLinks()

        Dim bKeepWarning As Boolean = False

        grd_Links.DataSource = clsSystemManager.GetSoftLinksForClient(Me.PersonKey, bKeepWarning)

        If bKeepWarning Then
            lblLinksWarn.Text = "Practice Manager was unable to retrieve all links for this client. If this problem persists please call support!"
            lblLinksWarn.Visible = True
        End If

    End Sub

    ''' <summary>
    ''' An lrefno of 0 opens the link dialog empty for a new link; any other value loads that link
    ''' into it. The dialog opens only when at least one soft relationship exists and none lacks its
    ''' counterpart. For example, 3 relationships with 0 unmatched opens the dialog, 0 relationships
    ''' gives the "no relationships" message, and 3 with 1 unmatched gives the counter-relationship
    ''' message. The advice in each message depends on whether the user code is "administrator",
    ''' compared case-insensitively.
    ''' </summary>
    Private Sub AddEditLink(ByVal lrefno As Long)

        'check number of soft relationships there are with no soft relationship in the other direction
        If clsSystemManager.CountSoftRelationships > 0 AndAlso clsSystemManager.CountSoftRelationshipsWithNoCounterAssociation() = 0 Then
            ' Reached only when relationships are set and none lacks its counter relationship.
            ' Otherwise the user is told to add those first.
            Dim LinkForm As New frmLink
            With LinkForm
                .ClientRefNo = Me.PersonKey
                .ClientID = Me.tb_Reference.Text
                ' Built from the form's current field values, which may not be saved yet.
                .ClientName = GetClientName()
                If lrefno <> 0 Then
                    .Link = New clsLink(lrefno)
                End If
                .ShowDialog()
            End With
            LinkForm.Dispose()
            ' Reloaded after the dialog, whether or not a link was saved.
            ShowLinks()
        ElseIf clsSystemManager.CountSoftRelationships = 0 Then
            If ClsUser.sUserCode.ToLower = "administrator" Then
                MsgBox("You have no relationships set." & vbNewLine & vbNewLine & "Please go to options and add a relationship first.", MsgBoxStyle.Information, "Links")
            Else
                MsgBox("You have no relationships set." & vbNewLine & vbNewLine & "Please get your system administrator to add the relationship first.", MsgBoxStyle.Information, "Links")
            End If
        Else
            If ClsUser.sUserCode.ToLower = "administrator" Then
                MsgBox("You have relationships with only one side of the relationship set." & vbNewLine & vbNewLine & "Please go to options and add the appropriate counter relationships first.", MsgBoxStyle.Information, "Links")
            Else
                MsgBox("You have relationships with only one side of the relationship set." & vbNewLine & vbNewLine & "Please get your system administrator to add the appropriate counter relationships first.", MsgBoxStyle.Information, "Links")
            End If
        End If

    End Sub
#End Region

#Region " LINKED PERSONS "


    ''' <summary>
    ''' A column button in a link row copies the associated client's ref number, type, rep ID and
    ''' name into m_FollowMe and then closes this form. Those values are left in m_FollowMe after
    ''' the form has closed. Clicks with no current row or on a non-record row are ignored.
    ''' </summary>
    Private Sub grd_Links_ColumnButtonClick(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.ColumnActionEventArgs) Handles grd_Links.ColumnButtonClick

        Dim LinkedPersonClickedRow As Janus.Windows.GridEX.GridEXRow

        If grd_Links.Row < 0 Then
            Exit Sub
        End If

        If grd_Links.CurrentRow.RowType <> Janus.Windows.GridEX.RowType.Record Then
            Exit Sub
        End If

        LinkedPersonClickedRow = grd_Links.CurrentRow

        m_FollowMe.RefNo = LinkedPersonClickedRow.Cells("AssociateClientRefNo").Value
        m_FollowMe.Type = LinkedPersonClickedRow.Cells("AssociateType").Value
        m_FollowMe.RepID = LinkedPersonClickedRow.Cells("AssociateRepID").Value
        m_FollowMe.ClientName = LinkedPersonClickedRow.Cells("AssociatedClientName").Value

        LinkedPersonClickedRow = Nothing

        Me.Close()
    End Sub
#End Region

    ''' <summary>
    ''' A plain close that leaves m_Previous, m_Next and iLastRibbonTab untouched.
    ''' </summary>
    Private Sub btn_Close_Click(ByVal sender As Object, ByVal e As Janus.Windows.Ribbon.CommandEventArgs) Handles btn_Close.Click, rbtn_CClose.Click
        Close()
    End Sub

    ''' <summary>
    ''' Back and Next differ only in which of m_Previous and m_Next is True. Both store the selected
    ''' ribbon tab's index before closing.
    ''' </summary>
    Private Sub btn_Back_Click(ByVal sender As Object, ByVal e As Janus.Windows.Ribbon.CommandEventArgs) Handles rbtn_CBack.Click, btn_Back.Click
        m_Previous = True
        m_Next = False
        iLastRibbonTab = rib_Person.SelectedTab.Index
        Close()
    End Sub

    Private Sub btn_Next_Click(ByVal sender As Object, ByVal e As Janus.Windows.Ribbon.CommandEventArgs) Handles rbtn_CNext.Click, btn_Next.Click
        m_Previous = False
        m_Next = True
        iLastRibbonTab = rib_Person.SelectedTab.Index
        Close()
    End Sub

    ''' <summary>
    ''' Chooses the action from the button caption, which SetArchiveCaption sets to "Archive" or
    ''' "Unarchive". Any caption other than "archive" (case-insensitive) unarchives. RefreshData
    ''' runs after either call.
    ''' </summary>
    Private Sub BtArchive_Click(sender As System.Object, e As Janus.Windows.Ribbon.CommandEventArgs) Handles rbtn_CArchive.Click, BtArchive.Click
        If BtArchive.Text.ToLower = "archive" Then
            ArchiveOrDeleteClient(eCheckFor.Archive, tb_Reference.Text)
        Else
            ArchiveOrDeleteClient(eCheckFor.UnArchive, tb_Reference.Text)
        End If
        RefreshData()
        Return
    End Sub

    ''' <summary>
    ''' Locks or unlocks the form based on the status combo's text. An "archived" status
    ''' (case-insensitive) selects the main ribbon tab and the person tab and hides every tab page
    ''' except page 0. It also disables page 0, saving and the editing ribbon groups. Any other
    ''' status re-enables these, with Extra and Openspace enabled only once the record has a
    ''' positive key. No value is returned.
    ''' </summary>
    Private Function SetArchiveCaption()
        If cboStatus.Text.ToLower = "archived" Then
            BtArchive.Text = "Unarchive"
            rib_Person.SelectedTab = rbt_Main
            UiLinks.SelectedTab = UiTabPerson
            UiTabPerson.TabVisible = True
            ' Processes pending window messages, including the tab selection just made, before the
            ' loop below hides pages.
            Application.DoEvents()
            With UiLinks
                ' Starts at 1, so page 0 stays visible; it is disabled just after the loop
                ' instead.
                For i As Integer = 1 To .TabPages.Count - 1
                    .TabPages(i).TabVisible = False
                Next
                .TabPages(0).Enabled = False
            End With
            rbtn_Save.Enabled = False
            rtab_MainComms.Visible = False
            ribTab_Reports.Visible = False
            rGrp_Extra.Enabled = False
            rGrp_Edit.Enabled = False
            rGrp_Shares.Enabled = False
            rgrp_AdditionalTypes.Enabled = False
            rgrp_R64_8.Enabled = False
            rgrp_Openspace.Enabled = False
            rGrp_Reports.Enabled = False
        Else
            BtArchive.Text = "Archive"
            rbtn_Save.Enabled = True
            UiLinks.TabPages(0).Enabled = True
            ' The comms ribbon tab shows only in ALLROLES mode, for a saved record, and with
            ' either licence active. In ALLROLES mode with no positive Person_Key, its visibility
            ' is left as it was; in every other mode it is hidden.
            If MyMode = Modes.ALLROLES Then
                If Me.Person_Key > 0 Then
                    Me.rtab_MainComms.Visible = CM_License.Active OrElse COSEC_License.Active
                End If
            Else
                rtab_MainComms.Visible = False
            End If

            rGrp_Extra.Enabled = Me.PersonKey > 0
            rGrp_Edit.Enabled = True
            rGrp_Shares.Enabled = True
            rgrp_AdditionalTypes.Enabled = True
            rgrp_R64_8.Enabled = True
            rgrp_Openspace.Enabled = Me.PersonKey > 0
            ' In other modes, both report settings keep whatever state they already had.
            If _MyMode = Modes.PERSON Or _MyMode = Modes.ALLROLES Or _MyMode = Modes.TRUSTEE Then
                ribTab_Reports.Visible = Me.PersonKey > 0 AndAlso PMDebugReports
                rGrp_Reports.Enabled = True
            End If
        End If
    End Function

    ''' <summary>
    ''' Shows the ribbon groups and buttons that suit the newly selected page, matched by its
    ''' lower-cased name. bLoading makes the handler ignore the event while it is already True,
    ''' including the time this handler itself is running. It is set before the Select and cleared
    ''' at the end. Several tabs call WaitForAllLoaded first. An unrecognised page name shows a
    ''' message box.
    ''' </summary>
    Private Sub UiLinks_SelectedTabChanged(ByVal sender As System.Object, ByVal e As Janus.Windows.UI.Tab.TabEventArgs) Handles UiLinks.SelectedTabChanged

        If bLoading Then
            Exit Sub
        Else
            If e.Page Is Nothing Then
                Exit Sub
            End If
            bLoading = True
        End If

        Select Case e.Page.Name.ToLower
            Case "uitabperson"
                rGrp_Shares.Visible = False
                rGrp_Edit.Visible = False
            Case "uitabofficer"
                rGrp_Shares.Visible = False
                rGrp_Edit.Visible = False
            Case "tp_psc"
                rGrp_Shares.Visible = False
                rGrp_Edit.Visible = False
            Case "uitabshare"
                rGrp_Shares.Visible = True
                rbtn_Delete.Visible = True
                rGrp_Edit.Visible = True
                rbtn_DD_Add.Visible = False
                rbtn_Add.Visible = True
                rbtn_Edit.Visible = True

            Case "uiallroles"
                WaitForAllLoaded()
                rGrp_Shares.Visible = False
                rGrp_Edit.Visible = False
            Case "uistatus"
                rGrp_Shares.Visible = False
                rGrp_Edit.Visible = False
            Case "uiservices"
                WaitForAllLoaded()
                rGrp_Shares.Visible = False
                ' Delete is shown unless the user's group permissions disable job deletion.
                If ClsUser.SystemUser.Group.ModulePermissions.DisableJobDelete = False Then
                    rbtn_Delete.Visible = True
                Else
                    rbtn_Delete.Visible = False
                End If
                rGrp_Edit.Visible = True
                rbtn_DD_Add.Visible = True
                rbtn_Add.Visible = False
                rbtn_Edit.Visible = True

            Case "uicomms"
                WaitForAllLoaded()
                rGrp_Shares.Visible = False
                rGrp_Edit.Visible = False
                rbtn_CAdd.Visible = True
                rbtn_CEdit.Visible = True
            Case "tp_partnershipmembers"
                rGrp_Shares.Visible = False
                rbtn_Delete.Visible = True
                rGrp_Edit.Visible = True
                rbtn_DD_Add.Visible = False
                rbtn_Add.Visible = True
                rbtn_Edit.Visible = True

            Case "uilink"
                WaitForAllLoaded()
                rGrp_Shares.Visible = False
                rbtn_Delete.Visible = True
                rGrp_Edit.Visible = True
                rbtn_DD_Add.Visible = False
                rbtn_Add.Visible = True
                rbtn_Edit.Visible = True
            Case "uidocuments"
                WaitForAllLoaded()
                rGrp_Shares.Visible = False
                rGrp_Edit.Visible = False
                rbtn_CAdd.Visible = True
                rbtn_CEdit.Visible = False
                GrdDocuments.RootTable.Columns("OpenSpace").Visible = True
            Case Else
                MsgBox(CStr(e.Page.Name).ToLower + "Tab not recognised.", MsgBoxStyle.OkOnly, "Change Tab")
        End Select

        bLoading = False
    End Sub

    ''' <summary>
    ''' Binds the documents grid to the PDF links of General_SelectedClient rather than PersonKey.
    ''' The documents warning is shown when the flag is True after the call.
    ''' </summary>
    Private Sub ShowDocuments()
        Dim PDFs As New ClientManager_BLL.ClsPDF
        Dim bKeepWarning As Boolean = False

        GrdDocuments.DataSource = PDFs.GetPDFLinks(General_SelectedClient.RefNo, bKeepWarning)

        If bKeepWarning Then
            lblDocumentsWarn.Text = "Practice Manager was unable to retrieve some of the information on the documents for this client. If this problem persists please call support!"
            lblDocumentsWarn.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Routes the Add buttons to the selected tab's add action. The services tab does nothing here;
    ''' on that tab the tab-change handler shows rbtn_DD_Add and hides rbtn_Add. An unrecognised tab
    ''' shows "?".
    ''' </summary>
    Private Sub rbtn_Add_Click(ByVal sender As Object, ByVal e As Janus.Windows.Ribbon.CommandEventArgs) Handles rbtn_CAdd.Click, rbtn_Add.Click

        If UiLinks.SelectedIndex < 0 Then
            Exit Sub
        End If

        Select Case UiLinks.TabPages(UiLinks.SelectedIndex).Name.ToLower
            Case "uitabshare"
                AddNewShare()
            Case "uiservices"
                Exit Sub
            Case "uicomms"
                Dim cFactory As New clsCommunicationFactory
                Dim frm As New frmCommunicationsCommunicator
                Dim cCommunication As absCommunication
                Dim cCommunicator As New clsCommunicationCommunicator

                'Create the desired communication
                With ClsUser.SystemUser
                    ' Each default falls back when unset. The type comes from the user's
                    ' DefaultComm, or "Letter". The status comes from the lookup description for
                    ' DefaultCommStatus, or "Open" when the lookup or its description is missing.
                    ' The direction comes from DefaultCommInOut, or "Out". Priority is always
                    ' "Low" and the date is today. For example, a user with no defaults gets a
                    ' Letter that is Open, Low and Out, dated today.
                    cCommunication = clsCommunicationFactory.GetCommunication( _
                                        IIf(String.IsNullOrEmpty(ClsUser.SystemUser.DefaultComm), _
                                        "Letter", ClsUser.SystemUser.DefaultComm), False)

                    Dim tLookup = clsOptionsManager.GetLookupByCode(.DefaultCommStatus)

                    Dim selStatus As String = If(tLookup IsNot Nothing, _
                                              IIf(String.IsNullOrEmpty(tLookup.Description), _
                                              "Open", tLookup.Description), "Open")

                    cCommunication.InitialiseCommunication(Me.PersonKey, Me.tb_Reference.Text, _
                                                     Date.Today, selStatus, "Low", _
                                                     IIf(String.IsNullOrEmpty(ClsUser.SystemUser.DefaultCommInOut), _
                                                            "Out", ClsUser.SystemUser.DefaultCommInOut))
                    cCommunication.Staff = .Code
                    ' Reset after initialising, so setting the defaults alone is not treated as a
                    ' change.
                    cCommunication.Dirty = False

                    'pass in the NEW communication.
                    frm.Communicator = cCommunicator
                    frm.ClientID = Me.tb_Reference.Text
                    frm.Client_No = PersonKey
                    frm.ClientName = General_SelectedClient.ClientName
                    frm.ClientRepID = General_SelectedClient.RepID
                    frm.ClientOpenspaceUsername = Me.tb_OSUsername.Text
                    frm.Communication = cCommunication
                    frm.ShowDialog()
                    frm.Dispose()
                    ' Both are refreshed only after the dialog has closed and been disposed.
                    RefreshOpenspaceDetail()
                    ShowCommunicationDataGrid()
                End With

            Case "tp_partnershipmembers"
                Try
                    If UiLinks.TabPages.Item("tp_PartnershipMembers").Text = "Partners" Then

                        ' Uses the My.Forms default instance. Setting it to Nothing after the
                        ' dialog means the next access creates a fresh form rather than reusing
                        ' this one's state. The partner and trustee branches differ only in Mode.
                        With My.Forms.FrmSelection
                            .Is_Download = Me.Is_Download
                            .Is_Guarantee = Me.Is_Guarantee
                            .Is_LLP = Me._Is_LLP
                            .Mode = FrmSelection.Modes.CREATE_PARTNER
                            .ShowDialog()
                        End With
                        My.Forms.FrmSelection = Nothing
                        ShowPartnershipMembers()
                    Else
                        With My.Forms.FrmSelection
                            .Is_Download = Me.Is_Download
                            .Is_Guarantee = Me.Is_Guarantee
                            .Is_LLP = Me._Is_LLP
                            .Mode = FrmSelection.Modes.CREATE_TRUSTEE
                            .ShowDialog()
                        End With
                        My.Forms.FrmSelection = Nothing
                        ShowPartnershipMembers()
                    End If

                Catch es As Exception
                End Try

            Case "uilink"
                AddEditLink(0)

            Case "uidocuments"
                ' Opens the PDF link dialog, then reloads the documents grid.
                Dim PDFLink As New FrmPDFLink
                PDFLink.ShowDialog()
                PDFLink.Dispose()
                ShowDocuments()

            Case Else

                MsgBox("?")

        End Select
    End Sub

    ''' <summary>
    ''' A sole trader with a business name gets that name. Otherwise title, forenames and surname
    ''' are joined by single spaces and the outer spaces trimmed. For example, "" / "Ann" / "Lee"
    ''' gives "Ann Lee", while "Mr" / "" / "Lee" gives "Mr  Lee" with two inner spaces.
    ''' </summary>
    Private Function GetClientName() As String
        Dim ClientName As String
        If cboEntityType.Text.ToLower.Trim = "sole trader" AndAlso Not String.IsNullOrEmpty(tb_BusinessName.Text) Then
            ClientName = tb_BusinessName.Text
        Else
            ClientName = (MTitle.Text.Trim & " " & tb_Forenames.Text.Trim & " " & tb_Surname.Text.Trim).Trim
        End If
        Return ClientName
    End Function

    ''' <summary>
    ''' Routes the Edit buttons to the selected tab's edit action. On the share tab, a positive
    ''' Refno in the selected allocated row is loaded for editing, and the share-class grid is
    ''' reloaded either way. Services can be edited only with an active CM licence. An unrecognised
    ''' tab shows "?".
    ''' </summary>
    Private Sub rbtn_Edit_Click(ByVal sender As Object, ByVal e As Janus.Windows.Ribbon.CommandEventArgs) Handles rbtn_CEdit.Click, rbtn_Edit.Click
        If UiLinks.SelectedIndex < 0 Then
            Exit Sub
        End If

        Select Case UiLinks.TabPages(UiLinks.SelectedIndex).Name.ToLower
            Case "uitabshare"
                'LOAD SHARE CLASS for EDIT
                If GrdAllocated.Row >= 0 Then
                    Dim refno As Long = GrdAllocated.GetRow(GrdAllocated.Row).Cells("Refno").Value
                    If refno > 0 Then LoadShareClass(refno)
                End If
                ' GetSetting reads the application's registry settings for the current user and
                ' returns 0 when the key is absent. Only a stored value of 1 passes SharesKey as
                ' the extra argument.
                If CDbl(GetSetting(appname:="cm+", section:="controls", key:="pmdebugsharesfix", default:=0)) = 1 Then
                    LoadShareClassGrid(General_SelectedClient.RefNo, _RefNoIn, SharesKey)
                Else
                    LoadShareClassGrid(General_SelectedClient.RefNo, _RefNoIn)
                End If


            Case "uiservices"
                If ModGlobal.CM_License.Active Then
                    EditJobService()
                    ShowServicesAndJobsGrid(False)
                End If
            Case "uicomms"
                OpenCommunication()

            Case "tp_partnershipmembers"
                LoadPartner()

            Case "uilink"
                If grd_Links.Row < 0 Then
                    Exit Sub
                End If

                If grd_Links.CurrentRow.RowType <> Janus.Windows.GridEX.RowType.Record Then
                    Exit Sub
                End If

                ' A RefNo of 0 here would open the dialog as for a new link.
                AddEditLink(CLng(Me.grd_Links.CurrentRow.Cells("RefNo").Value))

            Case Else
                MsgBox("?")
        End Select

    End Sub
End Class
