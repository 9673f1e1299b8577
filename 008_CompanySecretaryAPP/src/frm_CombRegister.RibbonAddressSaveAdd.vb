' Implements three ribbon commands on the combined-register form: editing all addresses in one
' dialog, saving, and adding a record to whichever tab is open. The address command copies the
' form's three address blocks into frmAllAddresses, shows it modally, then copies the edited
' values back. Save and Add both depend on CheckSave before committing or opening dialogs that may
' span clients. Add dispatches on the selected tab page's lowercased name; only some branches set
' the refresh flag that reloads the person-based grids at the end.
Imports Janus.Windows.Ribbon
Imports ClientManager_BLL
Imports ClientManager_DAL
Imports ClientManager_DAL.ds_ClientManager
Imports System.IO

Partial Public Class frm_CombRegister
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Address blocks are swapped on the way in: the form's "3" controls fill the dialog's first
    ''' section and the unsuffixed controls fill its third, while section 2 maps straight across.
    ''' The OK branch reverses the same mapping, so both sides must be kept in step.
    ''' </summary>
    Private Sub rbtn_AllAddress_Click(ByVal sender As System.Object, ByVal e As Janus.Windows.Ribbon.CommandEventArgs) Handles rbtn_AllAddress.Click
        Dim f As New frmAllAddresses

        ' Each of the dialog's three country combos is bound to Utility.TableOfCountries, showing
        ' the country name but storing the code, and gets its own code and country columns before
        ' its Value is set.
        With f
            .MCountryCombo.DataSource = Utility.TableOfCountries
            .MCountryCombo.DataMember = "code"
            .MCountryCombo.DisplayMember = "country"
            .MCountryCombo.ValueMember = "code"
            .MCountryCombo.DropDownList.Columns.Add("code")
            .MCountryCombo.DropDownList.Columns.Add("country")

            'populate address1 section

            .grp1.Text = UiTabAddress1.Text

            .tb_Premise.Text = tb_Premise3.Text
            .tb_Street.Text = tb_Street3.Text
            .tb_PostTown.Text = tb_PostTown3.Text
            .tb_County.Text = tb_County3.Text
            .tb_PostCode.Text = tb_PostCode3.Text
            .MCountryCombo.Value = MCountryCombo3.Value
            .tb_ContactName.Text = tb_ContactName3.Text
            .tb_Salutation.Text = tb_Salutation3.Text
            .tb_Telephone.Text = tb_ContactTelephone3.Text
            .tb_Fax.Text = tb_ContactFax3.Text
            .tb_Email.Text = tb_ContactEmail3.Text
            .tb_Mobile.Text = tb_Mobile3.Text

            'populate address2 section

            .MCountryCombo2.DataSource = Utility.TableOfCountries
            .MCountryCombo2.DataMember = "code"
            .MCountryCombo2.DisplayMember = "country"
            .MCountryCombo2.ValueMember = "code"
            .MCountryCombo2.DropDownList.Columns.Add("code")
            .MCountryCombo2.DropDownList.Columns.Add("country")

            .grp2.Text = UiTabAddress2.Text

            .tb_Premise2.Text = tb_Premise2.Text
            .tb_Street2.Text = tb_Street2.Text
            .tb_PostTown2.Text = tb_PostTown2.Text
            .tb_County2.Text = tb_County2.Text
            .tb_PostCode2.Text = tb_PostCode2.Text
            .MCountryCombo2.Value = MCountryCombo2.Value
            .tb_ContactName2.Text = tb_ContactName2.Text
            .tb_Salutation2.Text = tb_Salutation2.Text
            .tb_Telephone2.Text = tb_ContactTelephone2.Text
            .tb_Fax2.Text = tb_ContactFax2.Text
            .tb_Email2.Text = tb_ContactEmail2.Text
            .tb_Mobile2.Text = tb_Mobile2.Text

            'populate address3 section

            .MCountryCombo3.DataSource = Utility.TableOfCountries
            .MCountryCombo3.DataMember = "code"
            .MCountryCombo3.DisplayMember = "country"
            .MCountryCombo3.ValueMember = "code"
            .MCountryCombo3.DropDownList.Columns.Add("code")
            .MCountryCombo3.DropDownList.Columns.Add("country")

            ' Section 3 is only filled when the third address tab is visible; otherwise the dialog
            ' is shrunk so nothing can be copied into or out of that section.
            If UiTabAddress3.TabVisible Then

                .grp3.Text = UiTabAddress3.Text

                .tb_Premise3.Text = tb_Premise.Text
                .tb_Street3.Text = tb_Street.Text
                .tb_PostTown3.Text = tb_PostTown.Text
                .tb_County3.Text = tb_County.Text
                .tb_PostCode3.Text = tb_PostCode.Text
                .MCountryCombo3.Value = MCountryCombo.Value
                .tb_ContactName3.Text = tb_ContactName.Text
                .tb_Salutation3.Text = tb_Salutation.Text
                .tb_Telephone3.Text = tb_ContactTelephone.Text
                .tb_Fax3.Text = tb_ContactFax.Text
                .tb_Email3.Text = tb_ContactEmail.Text
                .tb_Mobile3.Text = tb_Mobile.Text

                ' VB's And does not short-circuit, so AreAddressFieldsBlank(panelAddress1) runs
                ' even when the tab title is not "Registered Office". RegAddress is only built
                ' when the title matches exactly and that helper returns False.
                If UiTabAddress3.Text = "Registered Office" And Not AreAddressFieldsBlank(panelAddress1) Then

                    ' RegAddress holds the registered office values from the unsuffixed controls
                    ' as they were before the dialog opened.
                    .RegAddress = New Address
                    .RegAddress.Premise = tb_Premise.Text
                    .RegAddress.Street = tb_Street.Text
                    .RegAddress.Town = tb_PostTown.Text
                    .RegAddress.County = tb_County.Text
                    .RegAddress.Postcode = tb_PostCode.Text
                    .RegAddress.Country = MCountryCombo.Value
                    .RegAddress.Contact = tb_ContactName.Text
                    .RegAddress.Email = tb_ContactEmail.Text
                    .RegAddress.Salutation = tb_Salutation.Text
                    .RegAddress.Fax = tb_ContactFax.Text
                    .RegAddress.Mobile = tb_Mobile.Text
                    .RegAddress.Telephone = tb_ContactTelephone.Text

                End If

            Else

                ' e.g. Private company back to LLP so no contact addresses so can not copy address on all address form

                .Width = 612
                ' This hides the section-3 group and every copy button that reads from or writes
                ' to section 3, including the practice-to-3 button.
                .grp3.Visible = False
                .btnCopy2to3.Visible = False
                .btnCopy3to2.Visible = False
                .btnCopy3to1.Visible = False
                .btnCopy1to3.Visible = False
                .btnCopyPracticeto3.Visible = False

            End If

        End With

        ' Nothing is written back unless the user confirms with OK; the dialog is disposed
        ' whatever it returns.
        Dim ans As DialogResult = f.ShowDialog()

        If ans = Windows.Forms.DialogResult.OK Then
            ' The unsuffixed address controls are overwritten only when tab 3 is visible, matching
            ' the earlier condition that filled section 3.
            If UiTabAddress3.TabVisible Then
            tb_Premise.Text = f.tb_Premise3.Text
            tb_Street.Text = f.tb_Street3.Text
            tb_PostTown.Text = f.tb_PostTown3.Text
            tb_PostCode.Text = f.tb_PostCode3.Text
            tb_County.Text = f.tb_County3.Text
            MCountryCombo.Value = f.MCountryCombo3.Value
            tb_ContactName.Text = f.tb_ContactName3.Text
            tb_ContactTelephone.Text = f.tb_Telephone3.Text
            tb_Salutation.Text = f.tb_Salutation3.Text
            tb_ContactEmail.Text = f.tb_Email3.Text
            tb_ContactFax.Text = f.tb_Fax3.Text
            tb_Mobile.Text = f.tb_Mobile3.Text
            End If

            tb_Premise2.Text = f.tb_Premise2.Text
            tb_Street2.Text = f.tb_Street2.Text
            tb_PostTown2.Text = f.tb_PostTown2.Text
            tb_PostCode2.Text = f.tb_PostCode2.Text
            tb_County2.Text = f.tb_County2.Text
            MCountryCombo2.Value = f.MCountryCombo2.Value
            tb_ContactName2.Text = f.tb_ContactName2.Text
            tb_ContactTelephone2.Text = f.tb_Telephone2.Text
            tb_Salutation2.Text = f.tb_Salutation2.Text
            tb_ContactEmail2.Text = f.tb_Email2.Text
            tb_ContactFax2.Text = f.tb_Fax2.Text
            tb_Mobile2.Text = f.tb_Mobile2.Text

            tb_Premise3.Text = f.tb_Premise.Text
            tb_Street3.Text = f.tb_Street.Text
            tb_PostTown3.Text = f.tb_PostTown.Text
            tb_PostCode3.Text = f.tb_PostCode.Text
            tb_County3.Text = f.tb_County.Text
            MCountryCombo3.Value = f.MCountryCombo.Value
            tb_ContactName3.Text = f.tb_ContactName.Text
            tb_ContactTelephone3.Text = f.tb_Telephone.Text
            tb_Salutation3.Text = f.tb_Salutation.Text
            tb_ContactEmail3.Text = f.tb_Email.Text
            tb_ContactFax3.Text = f.tb_Fax.Text
            tb_Mobile3.Text = f.tb_Mobile.Text


            ' Address changes are only checked for an existing client that has the company
            ' secretarial job added, and only when the dialog reports the registered office
            ' changed.
            If f.RegOfficeAddressChange Then
                If MyMode = Modes.EXISTING_CLIENT And isCoSecAdded Then
                    checkUIAddressChanges()
                End If
            End If

        End If

        f.Dispose()

    End Sub

    ''' <summary>
    ''' Handles both save buttons. When CheckSave(2) returns False, nothing is reloaded, but
    ''' Session_Changes is still cleared below.
    ''' </summary>
    Private Sub rbtn_Save_Click(ByVal sender As System.Object, ByVal e As Janus.Windows.Ribbon.CommandEventArgs) Handles rbtn_Save.Click, rbtn_CSave.Click
        If CheckSave(2) Then
            If Is_Download = True Then
                ' In download mode, the original table is deep-copied with DataTable.Copy into the
                ' comparison copy, then the controls are repopulated from it and the download
                ' panel is closed.
                tbl_CombinedRegister_OrgCopy = CType(tbl_CombinedRegister_Orig.Copy, ds_ClientManager.CombinedRegisterDataTable)
                PopulateControls()
                OpenAndCloseDownloadPanel(False)
            Else
                ' Otherwise links and tabs are re-enabled, and the index of the currently selected
                ' ribbon tab is passed along.
                EnableLinksAndTabs(True, False, rib_CombReg.SelectedTab.Index)
            End If
        End If

        Session_Changes.Clear()
    End Sub

    ''' <summary>
    ''' Does nothing when no tab page is selected. The refresh flag is set by the officer, PSC,
    ''' share type and shareholder branches; the other branches refresh their own grids.
    ''' </summary>
    Private Sub rbtn_Add_Click(ByVal sender As System.Object, ByVal e As Janus.Windows.Ribbon.CommandEventArgs) Handles rbtn_Add.Click, rbtn_CAdd.Click
        Dim refresh As Boolean
        Dim errs As New List(Of General.CompSec_Errors)

        If TAB_CombinedRegister.SelectedIndex >= 0 Then

            Select Case TAB_CombinedRegister.TabPages.Item(TAB_CombinedRegister.SelectedIndex).Name.ToLower
                Case "tp_officers"

                    Dim frmSel As FrmSelection

                    Try
                        ' FrmSelection is the VB default form instance; after Dispose, the next
                        ' reference to FrmSelection yields a fresh instance.
                        frmSel = FrmSelection
                        ' The secretarial-job flag here needs both the added job and an active
                        ' licence.
                        frmSel.WithCSJob = isCoSecAdded And COSEC_License.Active
                        frmSel.Is_Download = Is_Download
                        frmSel.Is_Guarantee = Is_Guarantee
                        frmSel.Is_LLP = Is_LLP

                        ' Example: a non-LLP whose company type is "Charitable Trust" lowercases
                        ' to "charitable trust" and gets CREATE_CHARITYOFFICER; an LLP gets
                        ' CREATE_LLPMEMBER whatever its type.
                        If Not Is_LLP Then
                            Select Case MCompanyType.Value.ToString.ToLower
                                Case "charity incorporated", "charitable trust"
                                    frmSel.Mode = FrmSelection.Modes.CREATE_CHARITYOFFICER

                                Case Else
                                    frmSel.Mode = FrmSelection.Modes.CREATE_OFFICER
                            End Select
                        Else
                            frmSel.Mode = FrmSelection.Modes.CREATE_LLPMEMBER
                        End If


                        frmSel.ShowDialog()

                        frmSel.Dispose() : frmSel = Nothing
                        ' refresh is set only when the dialog closes without an exception.
                        refresh = True
                    Catch ex As Exception
                        General.Helpers.LoadSysErrors(errs, ex)
                        MsgBox("SYSTEM ERROR:  Add Officer: " & vbCrLf & vbCrLf & General.Helpers.DisplayErrors(errs, vbCrLf))
                    End Try


                Case "tp_pscs"
                    Dim is_Unknown_PSC As Boolean
                    Try

                        Dim frmSel = FrmSelection
                        frmSel.WithCSJob = isCoSecAdded And COSEC_License.Active
                        frmSel.Is_Download = Is_Download
                        frmSel.Is_Guarantee = Is_Guarantee
                        frmSel.Is_LLP = Is_LLP
                        frmSel.Mode = FrmSelection.Modes.CREATE_PSC

                        frmSel.ShowDialog()
                        ' The unknown-PSC choice is read from the form before it is disposed; when
                        ' set, an unidentified PSC statement is added in a separate step after the
                        ' dialog.
                        is_Unknown_PSC = frmSel.AddUnknownPSCStatement

                        frmSel.Dispose()

                        If is_Unknown_PSC Then

                            AddUnidentifiedPSC(False)

                        End If

                    Catch ex As Exception
                        General.Helpers.LoadSysErrors(errs, ex)
                        MsgBox("SYSTEM ERROR:  Add Officer: " & vbCrLf & vbCrLf & General.Helpers.DisplayErrors(errs, vbCrLf))
                    End Try


                    ' Unlike the officer branch, refresh is set here even when an exception was
                    ' caught.
                    refresh = True


                Case "tp_share_types"

                    AddNewShare()
                    refresh = True
                    Exit Select


                Case "tp_shareholders"
                    Try
                        Dim frmSel = FrmSelection
                        ' The shareholder dialog's job flag depends only on isCoSecAdded, with no
                        ' licence check.
                        frmSel.WithCSJob = isCoSecAdded
                        frmSel.Is_Guarantee = Is_Guarantee
                        frmSel.Is_LLP = Is_LLP
                        frmSel.Is_Download = Is_Download
                        frmSel.Mode = FrmSelection.Modes.CREATE_SHAREHOLDER
                        frmSel.ShowDialog()
                        frmSel.Dispose()
                        refresh = True
                    Catch ex As Exception
                        General.Helpers.LoadSysErrors(errs, ex)
                        MsgBox("SYSTEM ERROR:  Add Shareholder: " & vbCrLf & vbCrLf & General.Helpers.DisplayErrors(errs, vbCrLf))
                    End Try


                ' Requires a successful CheckSave(1) first. The dialog result is not examined; the
                ' dividends grid is reloaded after any close.
                Case "tp_dividends"
                    'can span clients

                    If CheckSave(1) Then
                        Dim f As New FrmDividends
                        Dim y As DialogResult = f.ShowDialog()


                        ShowDividendsDataGrid()

                    End If

                Case "tp_minutes"
                    If CheckSave(1) Then

                        ' Company details are reloaded from the selected client's RefNo before
                        ' being handed to the officer selection dialog, whose continue button is
                        ' relabelled "Next".
                        fCompany = fCompanySecretary.getCompanyDetails(General_SelectedClient.RefNo)
                        frmOfficerSelection.CompanyDetails = fCompany
                        frmOfficerSelection.DividendMinutes = False
                        frmOfficerSelection.btnContinue.Text = "Next"
                        If frmOfficerSelection.ShowDialog = Windows.Forms.DialogResult.OK Then
                            ' RecordMinutes returns the path of the minutes document it produced;
                            ' that path is used for GDPR tracking, the zip name and the background
                            ' work.
                            Dim strmeetingFileName As String = fCompanySecretary.RecordMinutes(fCompany, frmOfficerSelection.MeetingDetails, frmOfficerSelection.TemplateFilePath, 0, frmOfficerSelection.PDFSecureObject)
                            If Not frmOfficerSelection.PDFSecureObject Is Nothing Then
                                If frmOfficerSelection.PDFSecureObject.Secure Then
                                    ' The file's last write time is stored only the first time a
                                    ' given path is seen, so repeated minutes with the same name
                                    ' keep the earliest recorded time.
                                    If Not m_dicFilesGDPR.ContainsKey(strmeetingFileName) Then
                                        m_dicFilesGDPR.Add(strmeetingFileName, File.GetLastWriteTime(strmeetingFileName))
                                    End If

                                    Dim strZippedFileName As String

                                    Dim sTempPassword As String = Nothing

                                    ' Replace changes every ".docx" in the path. Example:
                                    ' "C:\Minutes\Board.docx" becomes "C:\Minutes\Board.zip"; a
                                    ' path without ".docx" stays unchanged.
                                    strZippedFileName = Replace(strmeetingFileName, ".docx", ".zip")

                                    Dim Path As String
                                    ' The local variable Path shadows System.IO.Path, which is why
                                    ' the directory lookup is written out in full. The archiver is
                                    ' expected to sit in the executable's folder.
                                    Path = Utility.SetFilePath(System.IO.Path.GetDirectoryName(Application.ExecutablePath), "Lanviria Zip.exe")

                                    ' The archive is only created when EncryptRijndael returns
                                    ' True; the password passed on the command line is the value
                                    ' it places in sTempPassword.
                                    If clsEncryptor.EncryptRijndael(frmOfficerSelection.PDFSecureObject.Password, sTempPassword) Then
                                        ' Every path is wrapped in quotes so spaces survive on the
                                        ' command line. Shell waits for the archiver, which reads the
                                        ' document that the background work below opens.
                                        Shell("""" & Path & """" & " -a " & """" & strZippedFileName & """" & " " & """" & frmOfficerSelection.PDFSecureObject.FileLocation & """" & " " & """" & frmOfficerSelection.PDFSecureObject.FileName & """" & " -p:" & sTempPassword, AppWinStyle.MinimizedFocus, True, -1)
                                    End If

                                End If
                            End If
                            ' The minutes grid is updated and the background work started whether
                            ' or not the document was secured. RunWorkerAsync throws if
                            ' BackgroundWorker1 is still busy from an earlier run.
                            UpdateMinutesGrid()
                            BackgroundWorker1.RunWorkerAsync(strmeetingFileName)

                        End If
                        ' The selection dialog is disposed after any result, but only inside the
                        ' CheckSave block, since it is not shown otherwise.
                        frmOfficerSelection.Dispose()
                    End If
                Case "tp_communications"
                    Dim commfactory As New clsCommunicationFactory
                    Dim f_commsComm As New frmCommunicationsCommunicator
                    Dim commcommunicateor As New clsCommunicationCommunicator
                    Dim absComm As absCommunication
                    Dim l_channel As clsLookup

                    If CheckSave(1) Then
                        ' Each user default falls back when empty: communication type "Letter",
                        ' status "Open" (also when the lookup is missing or has no description)
                        ' and direction "Out". Priority is always "Low" and the date is today.
                        absComm = clsCommunicationFactory.GetCommunication(IIf(String.IsNullOrEmpty(ClsUser.SystemUser.DefaultComm), "Letter", ClsUser.SystemUser.DefaultComm), False)
                        l_channel = clsOptionsManager.GetLookupByCode(ClsUser.SystemUser.DefaultCommStatus)
                        Dim status As String

                        If l_channel IsNot Nothing Then
                            status = IIf(String.IsNullOrEmpty(l_channel.Description), "Open", l_channel.Description)
                        Else
                            status = "Open"
                        End If

                        Dim inOUt As String = IIf(String.IsNullOrEmpty(ClsUser.SystemUser.DefaultCommInOut), "Out", ClsUser.SystemUser.DefaultCommInOut)

                        absComm.InitialiseCommunication(General_SelectedClient.RefNo, tb_ClientRef.Text, Date.Today, status, "Low", inOUt)
                        absComm.Staff = ClsUser.SystemUser.Code
                        ' Dirty is cleared after initialisation and the staff assignment, so the
                        ' dialog starts from an unmodified communication.
                        absComm.Dirty = False

                        f_commsComm.Communicator = commcommunicateor
                        f_commsComm.ClientID = tb_ClientRef.Text
                        f_commsComm.Client_No = General_SelectedClient.RefNo
                        f_commsComm.ClientName = General_SelectedClient.ClientName
                        f_commsComm.ClientRepID = General_SelectedClient.RepID
                        f_commsComm.ClientOpenspaceUsername = tb_OSUsername.Text

                        f_commsComm.Communication = absComm

                        f_commsComm.ShowDialog()
                        ' After the dialog closes, the Openspace details and the communications
                        ' grid are refreshed, whatever the outcome.
                        RefreshOpenspaceDetail()
                        ShowCommunicationDataGrid()
                        f_commsComm = Nothing
                        absComm = Nothing
                        commcommunicateor = Nothing
                        l_channel = Nothing
                    End If
                ' The jobs tab has no add action here.
                Case "tp_jobs"

                Case "tp_links"
                    'No need to check for save as we will be populating off a stored database copy

                    If clsSystemManager.CountSoftRelationships > 0 AndAlso clsSystemManager.CountSoftRelationshipsWithNoCounterAssociation = 0 Then

                        Dim f As New frmLink
                        f.ClientRefNo = General_SelectedClient.RefNo
                        f.ClientID = tb_ClientRef.Text.Trim
                        f.ClientName = tb_CompanyName.Text.Trim

                        Dim dr As DialogResult = f.ShowDialog()

                        f.Dispose()

                        ShowLinks()

                    Else
                        If clsSystemManager.CountSoftRelationships = 0 Then
                            ' The message wording depends on whether the current user code is
                            ' "administrator", ignoring case; admins are sent to options, others
                            ' to their administrator.
                            If ClientManager_BLL.ClsUser.sUserCode.ToLower = "administrator" Then
                                MsgBox("You have no relationships set." & vbNewLine & vbNewLine & _
                                       "Please go to options and add a relationship first.", MsgBoxStyle.Information, "Links")
                            Else
                                MsgBox("You have no relationships set." & vbNewLine & vbNewLine & _
                                       "Please get your system administrator to add the relationship first.", MsgBoxStyle.Information, "Links")
                            End If
                        Else
                            If ClientManager_BLL.ClsUser.sUserCode.ToLower = "administrator" Then
                                MsgBox("You have relationships with only one side of the relationship set." & vbNewLine & vbNewLine & _
                                       "Please go to options and add the appropriate counter relationships first.", MsgBoxStyle.Information, "Links")
                            Else
                                MsgBox("You have relationships with only one side of the relationship set." & vbNewLine & vbNewLine & _
                                       "Please get your system administrator to add the appropriate counter relationships first.", MsgBoxStyle.Information, "Links")
                            End If
                        End If

                        ' DoEvents lets the form repaint after the message box closes.
                        Application.DoEvents()
                    End If

                Case "tp_documents"

                    Dim f As New FrmPDFLink

                    Dim ans = f.ShowDialog

                    ' The documents list is reloaded after any close of the link dialog.
                    ShowDocuments()

                Case "tp_share_certs"

                    ' Adding on the share certificates tab reuses the produce-certificates
                    ' handler, passing on the same sender and event arguments.
                    bt_Produce_ShareCerts_Click(sender, e)


                Case Else
                    ' Reached for any tab page name not listed above.
                    MsgBox("?")
            End Select

            ' Only the four person- and share-related branches set refresh, and all three options
            ' passed to RefreshPersonBasedGrids are False.
            If refresh Then
                RefreshPersonBasedGrids(False, False, False)
            End If

        End If


    End Sub


End Class
