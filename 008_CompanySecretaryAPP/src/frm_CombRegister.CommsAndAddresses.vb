' Fills and drives part of the combined register form for the selected client: the minutes,
' communications and jobs/services grids, the three contact address blocks, and the ribbon buttons
' that change with the selected tab. Tab changes flow through SetRibbonFromTab, which reconfigures
' the ribbon and, for the minutes and share certificates tabs, reloads data on every visit.
' Double-clicking a grid row opens a modal editor form, and the grid is rebuilt afterwards so it
' shows any saved changes. The shared bLoading flag stops tab handling while data is being
' rebound. Each loader shows a warning label when its data call reports a partial failure.
Imports System.ComponentModel
Imports ClientManager_BLL
Imports CrystalDecisions.CrystalReports.Engine
Imports CompanySecretary_APP.DAL
Imports CompanySecretary_APP.General.UI
Imports CompanySecretary_APP.General


Partial Public Class frm_CombRegister
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Binds the client's minutes to grd_Minutes, builds the columns from the MinuteDetails
    ''' properties and then hides the internal ones, so every column named below must exist on that
    ''' type.
    ''' </summary>
    Private Sub LoadMinutes()


        Dim _Minutes As List(Of MinuteDetails)
        ' Read after the fetch to decide whether to show the partial-retrieval warning; the grid
        ' is still bound to whatever list came back.
        Dim bMinuteswarn As Boolean = False
        With grd_Minutes
            _Minutes = fCompanySecretary.getAllMinutes(General_SelectedClient.RefNo, bMinuteswarn)
            .DataSource = _Minutes
            ' RetrieveStructure rebuilds the column set from the new data source, so the hiding,
            ' captions and widths below have to be applied again on every load.
            .RetrieveStructure()
            With .RootTable

                .Columns("refno").Visible = False
                .Columns("clientno").Visible = False
                .Columns("dividendid").Visible = False
                .Columns("meetingdetails").Visible = False
                .Columns("isdividendnull").Visible = False
                .Columns("location").Visible = False
                .Columns("dategenerated").Visible = False

                ' The two visible columns are made read-only, so the grid only displays minutes.
                .Columns("subject").EditType = Janus.Windows.GridEX.EditType.NoEdit
                .Columns("dateofminutes").EditType = Janus.Windows.GridEX.EditType.NoEdit

                .Columns("Subject").Caption = "Subject"
                .Columns("dateofminutes").Caption = "Date of Meeting"

                .Columns("Subject").Width = 710
                .Columns("dateofminutes").Width = 125
                .Columns("docfilepassword").Visible = False

            End With
        End With

        ' The warning is only turned on here; nothing in this method hides it again after a later
        ' reload succeeds.
        If bMinuteswarn Then
            lblMinutesWarn.Text = "Practice Manager was unable to retrieve all the minutes information for this client. If this problem persists please call support!"
            lblMinutesWarn.Visible = True
        End If


    End Sub

    ''' <summary>
    ''' Ignores tab changes while bLoading is set, so rebinding during a load does not trigger
    ''' ribbon changes or reloads. A SelectedIndex of -1 (no tab selected) does nothing. Otherwise
    ''' the ribbon is set from the lower-cased page name and SyncTabs is given the name of the tab
    ''' control that changed.
    ''' </summary>
    Private Sub TAB_CombinedRegister_SelectedIndexChanged(ByVal sender As Object, _
                                                          ByVal e As System.EventArgs) Handles TAB_CombinedRegister.SelectedTabChanged
 
        If Not bLoading Then
            If TAB_CombinedRegister.SelectedIndex = -1 Then
            Else
                SetRibbonFromTab(TAB_CombinedRegister.TabPages(TAB_CombinedRegister.SelectedIndex).Name.ToLower)

                SyncTabs(Me.TAB_CombinedRegister.Name.ToString)
            End If

        End If

    End Sub

    ''' <summary>
    ''' Sets the ribbon buttons for the named tab page, comparing names in lower case. Tabs without
    ''' a case, and the company, more info and companies house pages (which only hide the edit
    ''' group), leave every other button as the previous tab left it. Button visibility therefore
    ''' depends on the order in which tabs are visited.
    ''' </summary>
    Public Sub SetRibbonFromTab(ByVal TabName As String)
        rbtn_Add.Text = "Add"
        rbtn_Edit.Text = "Edit"
       
        Select Case TabName.ToLower
            Case "tp_company"
                rGrp_Edit.Visible = False
            Case "tp_more_info"
                rGrp_Edit.Visible = False
            Case "tb_companies_house"
                rGrp_Edit.Visible = False
            ' The officers, share types, shareholders, links and tp_pscs cases all set the same
            ' state: the edit group shows add, edit and delete, and hides template and drop-down
            ' add.
            Case "tp_officers"
                rbtn_Delete.Visible = True
                rGrp_Edit.Visible = True
                rbtn_Template.Visible = False
                rbtn_DD_Add.Visible = False
                rbtn_Add.Visible = True
                rbtn_Edit.Visible = True
            Case "tp_share_types"
                rbtn_Delete.Visible = True
                rGrp_Edit.Visible = True
                rbtn_Template.Visible = False
                rbtn_DD_Add.Visible = False
                rbtn_Add.Visible = True
                rbtn_Edit.Visible = True
            Case "tp_shareholders"
                rbtn_Delete.Visible = True
                rGrp_Edit.Visible = True
                rbtn_Template.Visible = False
                rbtn_DD_Add.Visible = False
                rbtn_Add.Visible = True
                rbtn_Edit.Visible = True
            Case "tp_links"
                rbtn_Delete.Visible = True
                rGrp_Edit.Visible = True
                rbtn_Template.Visible = False
                rbtn_DD_Add.Visible = False
                rbtn_Add.Visible = True
                rbtn_Edit.Visible = True
            Case "tp_pscs"
                rbtn_Delete.Visible = True
                rGrp_Edit.Visible = True
                rbtn_Template.Visible = False
                rbtn_DD_Add.Visible = False
                rbtn_Add.Visible = True
                rbtn_Edit.Visible = True
            ' The documents tab shows the OpenSpace column and shows the secretary group only when
            ' isCoSecAdded is set; otherwise the group keeps its previous visibility.
            Case "tp_documents"
                rbtn_CAdd.Text = "Add"
                rbtn_CEdit.Text = "Edit"

                Me.GrdDocuments.RootTable.Columns("OpenSpace").Visible = True

                If Me.isCoSecAdded Then
                    rgrp_CSecretary.Visible = True
                End If
            Case "tp_minutes"
                ' Minutes are reloaded from the data layer each time this tab is selected, so the
                ' grid reflects changes made while other tabs were open.
                LoadMinutes()
                rbtn_CAdd.Text = "Add"
                rbtn_CEdit.Text = "Edit"

                rgrp_CSecretary.Visible = False

            Case "tp_jobs"
                ' On the jobs tab the plain Add button is replaced by the drop-down add, and
                ' delete is hidden when the user's group permissions disable job deletion.
                If ClsUser.SystemUser.Group.ModulePermissions.DisableJobDelete Then
                    rbtn_Delete.Visible = False
                Else
                    rbtn_Delete.Visible = True
                End If
                rGrp_Edit.Visible = True
                rbtn_Template.Visible = False
                rbtn_DD_Add.Visible = True
                rbtn_Add.Visible = False
                rbtn_Edit.Visible = True
            Case "tp_share_certs"
                ' The secretary buttons are renamed Create and View/Cancel for certificates, and
                ' the certificate list is refreshed on every visit.
                rbtn_CAdd.Text = "Create"
                rbtn_CEdit.Text = "View/Cancel"
                ShowShareCertificates()
                rgrp_CSecretary.Visible = False
            Case "tp_communications", "tp_dividends"
                rbtn_CAdd.Text = "Add"
                rbtn_CEdit.Text = "Edit"

                rgrp_CSecretary.Visible = False
            Case Else
        End Select

    End Sub

    ''' <summary>
    ''' For record rows flagged as joint, shows image 1 of the grid's image list in the
    ''' JointShareHolding cell; rows of other types are not checked.
    ''' </summary>
    Private Sub GrdShareHolders_FormattingRow(ByVal sender As System.Object, ByVal e As Janus.Windows.GridEX.RowLoadEventArgs) Handles GrdShareHolders.FormattingRow
        If e.Row.RowType = Janus.Windows.GridEX.RowType.Record Then
            If e.Row.Cells.Item("JointShareHolding").Value = True Then
                e.Row.Cells("JointShareHolding").ImageIndex = 1
            End If
        End If

    End Sub

#Region " Communications "
    ''' <summary>
    ''' Rebinds the communications grid to the display list for the selected client, with layout
    ''' suspended so the grid redraws only once. The old data source is cleared first so the new
    ''' list is bound from scratch rather than assigned over the existing one.
    ''' </summary>
    Private Sub ShowCommunicationDataGrid()
        Dim _Comms As New clsCommunicationFactory
        Dim bCommsWarn As Boolean = False
        grd_Comms.SuspendLayout()

        If Not grd_Comms.DataSource Is Nothing Then grd_Comms.DataSource = Nothing
        grd_Comms.DataSource = clsCommunicationFactory.GetCommunicationsForDisplay(General_SelectedClient.RefNo, bCommsWarn)

        grd_Comms.ResumeLayout()

        ' Like the minutes warning, this label is turned on when the fetch reports a partial
        ' result and is not turned off here.
        If bCommsWarn Then
            lblCommunicationsWarn.Text = "Practice Manager was unable to retrieve all the communication information for this client. If this problem persists please call support!"
            lblCommunicationsWarn.Visible = True
        End If
    End Sub

    Private Sub grd_Comms_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles grd_Comms.DoubleClick
        OpenCommunication()
    End Sub

    ''' <summary>
    ''' Marks record rows whose Attached value is True with image 4 of the grid's image list.
    ''' </summary>
    Private Sub grd_Comms_FormattingRow(ByVal sender As System.Object, ByVal e As Janus.Windows.GridEX.RowLoadEventArgs) Handles grd_Comms.FormattingRow
        If e.Row.RowType = Janus.Windows.GridEX.RowType.Record Then
            If e.Row.Cells.Item("Attached").Value = True Then
                e.Row.Cells("Attached").ImageIndex = 4
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens the selected communication in a modal communicator form, then reloads the grid and
    ''' moves back to the row index that was selected before. The form is created up front and
    ''' disposed in Finally, so it is released even when loading or showing fails. Any exception is
    ''' reported in a message box rather than passed to the caller.
    ''' </summary>
    Private Sub OpenCommunication()
        Dim fComm As New frmCommunicationsCommunicator
        Dim _CommFactory As New clsCommunicationFactory
        Dim _Communication As absCommunication
        Dim _Communicator As New clsCommunicationCommunicator
        Try
            ' Row is negative when nothing is selected; rows that are not records (for example
            ' group rows) are ignored.
            If grd_Comms.Row >= 0 Then

                If grd_Comms.CurrentRow.RowType <> Janus.Windows.GridEX.RowType.Record Then

                Else
                    ' The index is saved before the dialog because ShowCommunicationDataGrid
                    ' rebinds the grid and loses the current position. Index n then selects the
                    ' nth row of the new list, which is the same record only if the order has not
                    ' changed.
                    Dim _CurrentRow As Integer = grd_Comms.CurrentRow.RowIndex

                    ' A row with an empty Communication value opens nothing, but the move back to
                    ' its index still runs.
                    If grd_Comms.CurrentRow.Cells.Item("Communication").Value <> "" Then
                        fComm.Communicator = _Communicator

                        With fComm

                            ' The communication is loaded fresh using the row's Communication and
                            ' RefNo values, not taken from the grid's display list.
                            _Communication = clsCommunicationFactory.LoadCommunication(grd_Comms.CurrentRow.Cells("Communication").Value, _
                                                                                    grd_Comms.CurrentRow.Cells("RefNo").Value)
                            .ClientID = Me.tb_ClientRef.Text
                            .Communication = _Communication
                            .ShowDialog()
                            ShowCommunicationDataGrid()
                        End With
                    End If

                    grd_Comms.MoveTo(_CurrentRow)
                End If
            End If
        Catch ex As Exception
            MsgBox("OpenCommunication : " & vbNewLine & ex.Message, _
                   vbOKOnly, "Error in Open Communication")
        Finally
            fComm.Dispose()
        End Try
    End Sub

#End Region


    ''' <summary>
    ''' Copies the first contact row into three address blocks: main, correspondence (controls
    ''' ending in 2, item2 fields) and template (controls ending in 3, item1 fields). Each null
    ''' column becomes an empty string. After each block is filled, each control's current value is
    ''' stored in its Tag, so every field keeps a record of the value it was loaded with.
    ''' </summary>
    Private Sub LoadAddresses()
        If tbl_Contact.Rows.Count > 0 Then
            'MAIN
            If tbl_Contact(0).Isitem3TelephoneNull Then
                Me.tb_ContactTelephone.Text = ""
            Else
                Me.tb_ContactTelephone.Text = tbl_Contact(0).item3Telephone
            End If
            If tbl_Contact(0).Isitem3SalutationNull Then
                Me.tb_Salutation.Text = ""
            Else
                Me.tb_Salutation.Text = tbl_Contact(0).item3Salutation
            End If
            If tbl_Contact(0).Isitem3MobileNull Then
                Me.tb_Mobile.Text = ""
            Else
                Me.tb_Mobile.Text = tbl_Contact(0).item3Mobile
            End If

            If tbl_Contact(0).Isitem3EmailNull Then
                Me.tb_ContactEmail.Text = ""
            Else
                Me.tb_ContactEmail.Text = tbl_Contact(0).item3Email
            End If

            ' Only phone, salutation, mobile and email of the main block are set above; the Tags
            ' of the other main fields take whatever text those boxes already hold.
            Me.tb_Premise.Tag = tb_Premise.Text
            Me.tb_Street.Tag = tb_Street.Text
            Me.tb_PostTown.Tag = tb_PostTown.Text
            Me.tb_County.Tag = tb_County.Text
            Me.tb_PostCode.Tag = tb_PostCode.Text
            Me.MCountryCombo.Tag = Me.MCountryCombo.Value
            Me.tb_ContactName.Tag = tb_ContactName.Text
            Me.tb_ContactFax.Tag = tb_ContactFax.Text
            Me.tb_ContactTelephone.Tag = tb_ContactTelephone.Text
            Me.tb_Salutation.Tag = Me.tb_Salutation.Text
            Me.tb_Mobile.Tag = Me.tb_Mobile.Text
            Me.tb_ContactEmail.Tag = tb_ContactEmail.Text

            'CORRESPONDENCE
            If tbl_Contact(0).Isitem2Address1Null Then
                Me.tb_Premise2.Text = ""
            Else
                ' Address lines and country are cut to their first 50 characters; postcode,
                ' contact, phone, fax, email, salutation and mobile are copied whole.
                Me.tb_Premise2.Text = Strings.Left(tbl_Contact(0).item2Address1, 50)
            End If

            If tbl_Contact(0).Isitem2Address2Null Then
                Me.tb_Street2.Text = ""
            Else
                Me.tb_Street2.Text = Strings.Left(tbl_Contact(0).item2Address2, 50)
            End If

            If tbl_Contact(0).Isitem2Address3Null Then
                Me.tb_PostTown2.Text = ""
            Else
                Me.tb_PostTown2.Text = Strings.Left(tbl_Contact(0).item2Address3, 50)
            End If

            If tbl_Contact(0).Isitem2Address4Null Then
                Me.tb_County2.Text = ""
            Else
                Me.tb_County2.Text = Strings.Left(tbl_Contact(0).item2Address4, 50)
            End If

            If tbl_Contact(0).Isitem2PostcodeNull Then
                Me.tb_PostCode2.Text = ""
            Else
                Me.tb_PostCode2.Text = tbl_Contact(0).item2Postcode
            End If

            If tbl_Contact(0).Is_2CountryNull Then
                Me.MCountryCombo2.Value = ""
            Else
                Me.MCountryCombo2.Value = Strings.Left(tbl_Contact(0)._2Country, 50)
            End If

            If tbl_Contact(0).Isitem2ContactNull Then
                Me.tb_ContactName2.Text = ""
            Else
                Me.tb_ContactName2.Text = tbl_Contact(0).item2Contact
            End If


            If tbl_Contact(0).Isitem2TelephoneNull Then
                Me.tb_ContactTelephone2.Text = ""
            Else
                Me.tb_ContactTelephone2.Text = tbl_Contact(0).item2Telephone
            End If

            If tbl_Contact(0).Isitem2FaxNull Then
                Me.tb_ContactFax2.Text = ""
            Else
                Me.tb_ContactFax2.Text = tbl_Contact(0).item2Fax
            End If

            If tbl_Contact(0).Isitem2EmailNull Then
                Me.tb_ContactEmail2.Text = ""
            Else
                Me.tb_ContactEmail2.Text = tbl_Contact(0).item2Email
            End If

            If tbl_Contact(0).Isitem2SalutationNull Then
                Me.tb_Salutation2.Text = ""
            Else
                Me.tb_Salutation2.Text = tbl_Contact(0).item2Salutation
            End If

            If tbl_Contact(0).Isitem2MobileNull Then
                Me.tb_Mobile2.Text = ""
            Else
                Me.tb_Mobile2.Text = tbl_Contact(0).item2Mobile
            End If

            'Tags after all addresses and emails loaded
            Me.tb_Premise2.Tag = Me.tb_Premise2.Text
            Me.tb_Street2.Tag = Me.tb_Street2.Text
            Me.tb_PostTown2.Tag = Me.tb_PostTown2.Text
            Me.tb_PostCode2.Tag = Me.tb_PostCode2.Text
            Me.tb_County2.Tag = Me.tb_County2.Text
            Me.MCountryCombo2.Tag = Me.MCountryCombo2.Value
            Me.tb_ContactName2.Tag = Me.tb_ContactName2.Text
            Me.tb_ContactTelephone2.Tag = Me.tb_ContactTelephone2.Text
            Me.tb_ContactFax2.Tag = Me.tb_ContactFax2.Text
            Me.tb_ContactEmail2.Tag = Me.tb_ContactEmail2.Text
            Me.tb_Salutation2.Tag = Me.tb_Salutation2.Text
            Me.tb_Mobile2.Tag = Me.tb_Mobile2.Text


            'TEMPLATE
            If tbl_Contact(0).Isitem1Address1Null Then
                Me.tb_Premise3.Text = ""
            Else
                Me.tb_Premise3.Text = Strings.Left(tbl_Contact(0).item1Address1, 50)
            End If

            If tbl_Contact(0).Isitem1Address2Null Then
                Me.tb_Street3.Text = ""
            Else
                Me.tb_Street3.Text = Strings.Left(tbl_Contact(0).item1Address2, 50)
            End If

            If tbl_Contact(0).Isitem1Address3Null Then
                Me.tb_PostTown3.Text = ""
            Else
                Me.tb_PostTown3.Text = Strings.Left(tbl_Contact(0).item1Address3, 50)
            End If

            If tbl_Contact(0).Isitem1Address4Null Then
                Me.tb_County3.Text = ""
            Else
                Me.tb_County3.Text = Strings.Left(tbl_Contact(0).item1Address4, 50)
            End If

            If tbl_Contact(0).Isitem1PostcodeNull Then
                Me.tb_PostCode3.Text = ""
            Else
                Me.tb_PostCode3.Text = tbl_Contact(0).item1Postcode
            End If

            If tbl_Contact(0).Is_1CountryNull Then
                Me.MCountryCombo3.Value = ""
            Else
                Me.MCountryCombo3.Value = Strings.Left(tbl_Contact(0)._1Country, 50)
            End If

            If tbl_Contact(0).IsItem1ContactNull Then
                Me.tb_ContactName3.Text = ""
            Else
                Me.tb_ContactName3.Text = tbl_Contact(0).Item1Contact
            End If

            If tbl_Contact(0).Isitem1TelephoneNull Then
                Me.tb_ContactTelephone3.Text = ""
            Else
                Me.tb_ContactTelephone3.Text = tbl_Contact(0).item1Telephone
            End If

            If tbl_Contact(0).Isitem1FaxNull Then
                Me.tb_ContactFax3.Text = ""
            Else
                Me.tb_ContactFax3.Text = tbl_Contact(0).item1Fax
            End If


            If tbl_Contact(0).Isitem1EmailNull Then
                Me.tb_ContactEmail3.Text = ""
            Else
                Me.tb_ContactEmail3.Text = tbl_Contact(0).item1Email
            End If

            If tbl_Contact(0).Isitem1SalutationNull Then
                Me.tb_Salutation3.Text = ""
            Else
                Me.tb_Salutation3.Text = tbl_Contact(0).item1Salutation
            End If

            If tbl_Contact(0).Isitem1MobileNull Then
                Me.tb_Mobile3.Text = ""
            Else
                Me.tb_Mobile3.Text = tbl_Contact(0).item1Mobile
            End If

            'Tags after all addresses and emails loaded
            Me.tb_Premise3.Tag = Me.tb_Premise3.Text
            Me.tb_Street3.Tag = Me.tb_Street3.Text
            Me.tb_PostTown3.Tag = Me.tb_PostTown3.Text
            Me.tb_PostCode3.Tag = Me.tb_PostCode3.Text
            Me.tb_County3.Tag = Me.tb_County3.Text
            Me.MCountryCombo3.Tag = Me.MCountryCombo3.Value
            Me.tb_ContactName3.Tag = Me.tb_ContactName3.Text
            Me.tb_ContactTelephone3.Tag = Me.tb_ContactTelephone3.Text
            Me.tb_ContactFax3.Tag = Me.tb_ContactFax3.Text
            Me.tb_ContactEmail3.Tag = Me.tb_ContactEmail3.Text
            Me.tb_Salutation3.Tag = Me.tb_Salutation3.Text
            Me.tb_Mobile3.Tag = Me.tb_Mobile3.Text


        Else
            'MAIN
            Me.tb_Salutation.Tag = String.Empty
            ' With no contact row, only Tags are reset and the Text of the boxes stays as it was.
            ' The main premise, street, town, county, postcode, country, name, fax and telephone
            ' Tags are not reset in this branch.
            Me.tb_Mobile.Tag = String.Empty
            Me.tb_ContactEmail.Tag = String.Empty

            'CORRESPONDENCE
            Me.tb_Premise2.Tag = String.Empty
            Me.tb_Street2.Tag = String.Empty
            Me.tb_PostTown2.Tag = String.Empty
            Me.tb_PostCode2.Tag = String.Empty
            Me.tb_County2.Tag = String.Empty
            Me.MCountryCombo2.Tag = String.Empty
            Me.tb_ContactName2.Tag = String.Empty
            Me.tb_ContactTelephone2.Tag = String.Empty
            Me.tb_ContactFax2.Tag = String.Empty
            Me.tb_ContactEmail2.Tag = String.Empty
            Me.tb_Salutation2.Tag = String.Empty
            Me.tb_Mobile2.Tag = String.Empty


            'TEMPLATE
            Me.tb_Premise3.Tag = String.Empty
            Me.tb_Street3.Tag = String.Empty
            Me.tb_PostTown3.Tag = String.Empty
            Me.tb_PostCode3.Tag = String.Empty
            Me.tb_County3.Tag = String.Empty
            Me.MCountryCombo3.Tag = String.Empty
            Me.tb_ContactName3.Tag = String.Empty
            Me.tb_ContactTelephone3.Tag = String.Empty
            Me.tb_ContactFax3.Tag = String.Empty
            Me.tb_ContactEmail3.Tag = String.Empty
            Me.tb_Salutation3.Tag = String.Empty
            Me.tb_Mobile3.Tag = String.Empty
        End If
    End Sub

    ''' <summary>
    ''' Clears the UTR error once validation has passed; Validated is raised only when Validating
    ''' was not cancelled.
    ''' </summary>
    Private Sub tb_UTR_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles tb_UTR.Validated
        Me.ErrorProvider1.SetError(tb_UTR, "")
    End Sub

    ''' <summary>
    ''' An empty UTR is accepted. A non-empty UTR that fails CheckUTR cancels validation, which
    ''' keeps focus in the box until the value is corrected or cleared.
    ''' </summary>
    Private Sub tb_UTR_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles tb_UTR.Validating
        If Me.tb_UTR.Text.Length > 0 Then

            If ClientManager_BLL.GlobalFunctions.CheckUTR(tb_UTR.Text) = False Then
                e.Cancel = True
                Me.ErrorProvider1.SetError(tb_UTR, "UTR invalid")
            End If
        End If

    End Sub

    ''' <summary>
    ''' Decides whether the year-end mismatch warnings show. bDateCheck becomes True in two cases:
    ''' both the year-end box and the next-accounts box hold their empty masks, or the year end is a
    ''' valid date equal to the first five characters of the next-accounts text. Any other
    ''' combination, including one box blank and the other filled, leaves it False.
    ''' </summary>
    Private Sub tb_YearEndDate_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles tb_YearEndDate.Validating

        Dim bDateCheck As Boolean = False

        ' "  /" is what the year-end box's text reads when nothing has been typed into its mask.
        If Me.tb_YearEndDate.Text.Equals("  /") Then
            If Me.tb_NextAccountsMadeUpTo.Text.Equals(CompanySecretary_APP.General.UI.EmptyDateMask) Then
                bDateCheck = True
            End If
        Else
            If IsDate(Me.tb_YearEndDate.Text) Then
                If Not Me.tb_NextAccountsMadeUpTo.Text.Equals(CompanySecretary_APP.General.UI.EmptyDateMask) Then
                    If Me.tb_YearEndDate.Text = Mid(Me.tb_NextAccountsMadeUpTo.Text, 1, 5) Then
                        bDateCheck = True
                    End If
                End If
            Else
                ' An invalid non-empty year end cancels validation. The year-end warning is hidden
                ' here, but it is shown again below when isCoSecAdded is set, because bDateCheck
                ' is still False.
                e.Cancel = True
                Me.ErrorProvider1.SetError(tb_YearEndDate, "Invalid year end date")
                Me.lblYearEndWarn.Visible = False
            End If
        End If


        ' The warnings are updated only when isCoSecAdded is set; otherwise they keep their
        ' previous visibility.
        If Me.isCoSecAdded Then
            Me.lblNextAccWarning.Visible = Not bDateCheck
            Me.lblYearEndWarn.Visible = Not bDateCheck
        End If

    End Sub

    Private Sub tb_YearEndDate_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles tb_YearEndDate.Validated
        Me.ErrorProvider1.SetError(tb_YearEndDate, "")
    End Sub

    ''' <summary>
    ''' Rebinds the two-level jobs grid, with parent rows from the "Main" table and child rows from
    ''' the "Subs" table of the client's dataset. bLoading is forced on during the rebind and then
    ''' restored to its previous value, so handlers that test it stay quiet and a caller that was
    ''' already loading keeps its state. Passing True for bNoRefreshmenu skips rebuilding the
    ''' context menu.
    ''' </summary>
    Public Sub ShowServicesAndJobsGrid(Optional ByVal bNoRefreshmenu As Boolean = False)

        'helps the grid not get slow
        Dim bbLoading As Boolean = bLoading
        Dim bGlobalLoading As Boolean = False

        bLoading = True

        ' 0.  Set the datasource  member 
        Me.grd_JobsAndServices.DataMember = "Main"

        Me.grd_JobsAndServices.RootTable.ChildTables("Subs").DataMember = "Subs"

        'Set the datasource
        Me.grd_JobsAndServices.DataSource = _
            clsServiceManager.GetServiceDataSetForClientView(General_SelectedClient.RefNo, bGlobalLoading)

        ' Clearing the child table's sort keys keeps child rows in the order the dataset supplies
        ' them.
        Me.grd_JobsAndServices.Tables(0).ChildTables(0).SortKeys.Clear()

        If Not bNoRefreshmenu Then
            CreateServicesContextMenuAndSetToGrid()
        End If

        ' bGlobalLoading is treated as the fetch's failure flag. The message depends on the row
        ' count: zero rows means the jobs themselves could not be read, and otherwise only some
        ' job statuses were missing.
        If bGlobalLoading Then
            If Me.grd_JobsAndServices.RowCount = 0 Then
                lblServicesWarn.Text = "Practice Manager was unable to retrieve the jobs for this client. This is a data problem please call support!"
            Else
                lblServicesWarn.Text = "Practice Manager was unable to retrieve the status of every job for this client. If this problem persists please call support!"
            End If

            lblServicesWarn.Visible = True
        End If

        bLoading = False
        bLoading = bbLoading

    End Sub

    Private Sub grd_JobsAndServices_CreateMultipleValueItem(ByVal sender As System.Object, ByVal e As Janus.Windows.GridEX.CreateMultipleValueItemEventArgs) Handles grd_JobsAndServices.CreateMultipleValueItem


    End Sub

    ''' <summary>
    ''' Double-click editing is allowed only while the license is active; the grid is rebuilt
    ''' afterwards even if nothing changed.
    ''' </summary>
    Private Sub grd_JobsAndServices_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grd_JobsAndServices.DoubleClick
        If CM_License.Active = True Then
            EditJobService()
            ShowServicesAndJobsGrid()
        End If
    End Sub

    ''' <summary>
    ''' Edits the selected job in the modal workflow form, loading a fresh clsService from the row's
    ''' RefNo. If the service comes back complete and the row is a child row, the user may period
    ''' end it. The client must first pass CheckSave(1), and then the parent row's lanviria flag
    ''' decides whether the period end is offered here or the user is told to do it elsewhere.
    ''' </summary>
    Private Sub EditJobService()
        If grd_JobsAndServices.Row >= 0 Then

            If grd_JobsAndServices.CurrentRow.RowType <> Janus.Windows.GridEX.RowType.Record Then

            Else
                Dim _Service As New clsService
                Dim fServiceWorkflow As New frmServiceWorkflow

                'LoadService from the given reference
                _Service.Load(grd_JobsAndServices.CurrentRow.Cells("RefNo").Value)

                'Set the service on the form
                fServiceWorkflow.Service = _Service

                fServiceWorkflow.ClientID = tb_ClientRef.Text
                'Show the service form
                fServiceWorkflow.ShowDialog()

                fServiceWorkflow.Dispose()

                ' Parent is Nothing for top-level rows, so only child job rows are offered a
                ' period end.
                If _Service.Complete AndAlso Not grd_JobsAndServices.CurrentRow.Parent Is Nothing Then
                    ' lanviria comes from the parent service row and decides who may period end the
                    ' job.
                    Dim _bLanviria As Boolean = grd_JobsAndServices.CurrentRow.Parent.DataRow.item("lanviria")

                    'Only save client if given the OK
                    If CheckSave(1) Then

                        If _bLanviria = False Then
                            If MsgBox("Do you want to period end job " & grd_JobsAndServices.CurrentRow.Cells("ServiceName").Value.ToString & "?", _
                                          vbYesNo + vbQuestion, "Period End") = vbYes Then
                                ' DoEvents lets the form repaint after the message box closes and
                                ' before the service item is loaded and processed.
                                Application.DoEvents()

                                Dim _Item As New clsServiceItem
                                ' The next period is created from the service item referenced by
                                ' ServiceRefNo. When AddService reports success the whole form is
                                ' reloaded with InitLoad(True), and MDIMain.SYNC runs whether or
                                ' not AddService succeeded.
                                _Item.Load(grd_JobsAndServices.CurrentRow.Cells("ServiceRefNo").Value)

                                If Not _Item Is Nothing Then
                                    If modServices.AddService(Me, Nothing, _Item, True) Then
                                        InitLoad(True)
                                    End If

                                    _Item = Nothing
                                    MDIMain.SYNC()
                                End If
                            End If
                        Else
                            ' Lanviria jobs cannot be period ended from here.
                            MsgBox("Please use the relevant Lanviria software to period end job " & grd_JobsAndServices.CurrentRow.Cells("ServiceName").Value.ToString & ".", MsgBoxStyle.Information, "Period End")
                            Application.DoEvents()
                        End If
                    End If
                End If
            End If

        End If
    End Sub

End Class
