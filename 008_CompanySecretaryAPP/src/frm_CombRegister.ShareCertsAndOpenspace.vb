' Handles the share-certificate and Openspace parts of the combined register form, plus
' charity-dependent layout and validation of the company fields. Producing certificates collects
' choices in a dialog, builds one document per certificate, optionally zips each with an encrypted
' password, saves each certificate record, then stitches the documents into one file passed to
' BackgroundWorker1. Produce, cancel and delete all end by reloading the grid through
' ShowShareCertificates, and generated files are logged with their write times in the form's
' m_dicFilesGDPR dictionary. Openspace actions pass CheckSave first, call clsSystemManager, then
' RefreshOpenspaceDetail copies the current details into the form's tables and controls.
Imports System.ComponentModel
Imports ClientManager_BLL
Imports Janus.Windows.GridEX
Imports CompanySecretary_APP.General

Partial Public Class frm_CombRegister
    Inherits System.Windows.Forms.Form

#Region "Share Certificates"

    ''' <summary>
    ''' Builds the certificate dialog with the client's share classes, a suggested date and number,
    ''' and default options, then generates, secures, saves and stitches every certificate the
    ''' dialog returns.
    ''' </summary>
    Private Sub bt_Produce_ShareCerts_Click(sender As Object, e As EventArgs)
        Dim sh As New clsShareData
        Dim dlg As New frmShareCertificateInfo()
        Dim shareClasses = sh.GetShareCapitalDetailsByClient(General_SelectedClient.RefNo)
        dlg.cboShareType.DataSource = shareClasses
        dlg.cboShareType.DisplayMember = "sClass"
        dlg.cboShareType.ValueMember = "Refno"

        ' When the client has exactly one share class it is preselected, so the user need not pick
        ' it; with several classes the combo is left for the user.
        If Not (dlg.cboShareType.DataSource Is Nothing) AndAlso shareClasses.Count = 1 Then dlg.cboShareType.SelectedValue = shareClasses.Item(0).Refno
        dlg.tb_CertificateDate.Text = Now.Date.ToShortDateString

        Try
            ' Suggests the next free number as the company's latest certificate number plus one,
            ' e.g. latest 7 gives 8; a lookup failure only shows the exception and leaves the box
            ' empty.
            dlg.tb_CertificateNo.Text = fCompanySecretary.GetLatestCertificateNumberForCompany(General_SelectedClient.RefNo) + 1
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        End Try

        dlg.rbn_DirectorAndSecretary.Checked = True
        dlg.rbn_FullyPaid.Checked = True
        dlg.rbn_SpaceSeparate.Checked = True
        dlg.chk_CommonSealOfCompany.Checked = True

        ' fCompany is a form-level field refreshed here and later passed to
        ' CreateShareCertificateDoc for every certificate.
        fCompany = fCompanySecretary.getCompanyDetails(General_SelectedClient.RefNo)

        If (dlg.ShowDialog() = Windows.Forms.DialogResult.OK) Then
            Dim filePaths As New List(Of String)
            Dim shareDocsPath As String = System_InfoBLL.ShareCertificateDocumentsPath
            Dim setPath As Boolean
            Dim runFiles As Boolean

            For Each certificate As ShareCertificate In dlg.ListOfCertificates
                Dim newCert As String = ""
                Try
                    ' The default file name joins the member name and the certificate's file
                    ' location, reduced by GetFileName to its last path part.
                    Dim newfilename As String = IO.Path.GetFileName(Helpers.Doc_Disk_Location(certificate.MemberName & "_" & certificate.FileLocation))

                    ' These locals have no initialiser, so VB keeps their values between loop
                    ' passes; later certificates therefore reuse the secure flag and password
                    ' chosen for the first one.
                    Dim secure As Boolean
                    Dim password As String

                    ' The export dialog appears only on the first pass; setPath becomes True even
                    ' if it is cancelled, so it is never shown twice in one run.
                    If Not setPath Then
                        Dim f As New frmPDFExport
                        f.tb_Filename.Text = newfilename
                        f.tb_Location.Text = shareDocsPath
                        f.FileType = FileTypes.DOCX
                        ' FileCount tells the export dialog how many certificates will be written
                        ' with these settings.
                        f.FileCount = dlg.ListOfCertificates.Count
                        If f.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                            newfilename = f.tb_Filename.Text
                            shareDocsPath = f.tb_Location.Text
                            secure = f.Secure
                            password = f.tb_NewPassword.Text
                            ' runFiles stays False unless the export dialog returns OK, in which
                            ' case no documents are built and the stitch step below is skipped.
                            runFiles = True
                        End If
                        f.Dispose()
                        setPath = True
                    End If

                    If runFiles Then
                        Dim secDoc As clsDocumentSecure = New clsDocumentSecure(newfilename, shareDocsPath, secure, password)
                        secDoc.ApplicationPath = Application.ExecutablePath
                        newCert = fCompanySecretary.CreateShareCertificateDoc(fCompany, certificate, dlg.lbl_TemplatePath.Text, secDoc)
                        ' Only a document that really exists on disk joins the stitch list and
                        ' becomes the certificate's file location.
                        If IO.File.Exists(newCert) Then
                            If Not secDoc Is Nothing AndAlso secDoc.Secure Then
                                ' Secured documents are logged with their last write time; the key
                                ' check avoids the exception Dictionary.Add raises for a duplicate
                                ' path.
                                If Not m_dicFilesGDPR.ContainsKey(newCert) Then m_dicFilesGDPR.Add(newCert, IO.File.GetLastWriteTime(newCert))
                            End If
                            clsDocumentStitcher.DocumentPaths.Add(newCert)
                            certificate.FileLocation = newCert
                        End If

                        If Not secDoc Is Nothing AndAlso secDoc.Secure Then
                            ' The zip sits next to the document with the extension swapped, e.g.
                            ' C:\Certs\Smith_1.docx becomes C:\Certs\Smith_1.zip.
                            Dim securedFilePath As String = Replace(newCert, ".docx", ".zip")
                            ' The zip tool is expected in the same folder as the running
                            ' executable.
                            Dim zipPath As String = Utility.SetFilePath(IO.Path.GetDirectoryName(secDoc.ApplicationPath), "Lanviria Zip.exe")
                            Dim encodedPass As String
                            If clsEncryptor.EncryptRijndael(secDoc.Password, encodedPass) Then
                                ' The zip is protected with the encrypted form of the password,
                                ' and that same encrypted string is stored in DocFilePassword
                                ' below. The stored value is therefore what opens the archive.
                                ' Shell waits for the zip tool, which reads the document.
                                Shell("""" & zipPath & """ -a """ & securedFilePath & """ """ & secDoc.FileLocation & """ """ & secDoc.FileName & """ -p:" & encodedPass, AppWinStyle.MinimizedFocus, True, -1)
                            End If
                            ' For a secured certificate the record keeps the zip path and the
                            ' encrypted password; for an unsecured one it keeps the document path
                            ' set above.
                            certificate.DocFilePassword = encodedPass
                            certificate.FileLocation = securedFilePath
                            certificate.Save()
                        Else
                            certificate.Save()
                        End If
                    End If
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                End Try

            Next
            ' Stitching combines every document added to clsDocumentStitcher in this run into one
            ' file placed in the configured certificate documents folder.
            If runFiles Then
                clsDocumentStitcher.StitchedDocumentPath = System_InfoBLL.ShareCertificateDocumentsPath
                Dim stitchedShareCertificate As String = clsDocumentStitcher.Stitch()
                ' The stitcher is used through shared members, so its state outlives this handler;
                ' Reset follows straight after Stitch.
                clsDocumentStitcher.Reset()
                If IO.File.Exists(stitchedShareCertificate) Then
                    ' RunWorkerAsync throws InvalidOperationException while the worker is busy, so
                    ' a busy worker only gets a message naming where the combined file was saved.
                    If BackgroundWorker1.IsBusy Then
                        MessageBox.Show("Another document is still being processed. The combined certificate was saved to " & stitchedShareCertificate, "Share Certificates", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Else
                        BackgroundWorker1.RunWorkerAsync(stitchedShareCertificate)
                    End If
                    If Not m_dicFilesGDPR.ContainsKey(stitchedShareCertificate) Then m_dicFilesGDPR.Add(stitchedShareCertificate, IO.File.GetLastWriteTime(stitchedShareCertificate))
                Else
                    MessageBox.Show("The file does not exist", "Share Certificates", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            End If
            ' The grid is reloaded after any OK from the dialog, so newly saved certificates
            ' appear even if some failed.
            ShowShareCertificates()
        End If
        dlg.Dispose()
    End Sub

    ''' <summary>
    ''' Shows or hides fields by entity type and moves the date and tax rows so the visible ones
    ''' stay stacked without gaps, at steps of about 24 pixels with labels 3 pixels lower to line up
    ''' with their boxes.
    ''' </summary>
    Private Sub SetCharityView()
        ' Any entity type containing CHARIT in upper case, such as Charity or Charitable trust,
        ' takes the charity branch; everything else gets the company layout.
        If Not EntityType.ToUpper.Contains("CHARIT") Then
            tb_CharityRegno.Visible = False
            lblCharityRegNo.Visible = False
            cboCountryOfLegislation.Visible = False
            lblCountryOfLegislation.Visible = False
            tb_RegisteredNo.Visible = True
            lb_RegNo.Visible = True
            MPlaceOfReg.Visible = True
            lb_PlaceOfReg.Visible = True
            tb_CAC.Visible = True
            lb_PROOF.Visible = True
            cb_Proof.Visible = True
            cb_DoormantCompany.Visible = True
            UITabDetails.TabPages("SICCODES").TabVisible = True

            ' In the company layout only the dormant box and the date rows are placed; the other
            ' rows keep their current positions.
            cb_DoormantCompany.Top = 297
            tb_DissolvedDate.Top = 272
            lb_DissolvedDate.Top = tb_DissolvedDate.Top + 3

            ln_DissolvedDate.Top = lb_DissolvedDate.Top
            tb_DateOfIncorporation.Top = 248
            lb_DateOfIncorporation.Top = tb_DateOfIncorporation.Top + 3

            ln_DateOfIncorporation.Top = lb_DateOfIncorporation.Top
            tb_YearEndDate.Top = 224
            lblYearEnd.Top = tb_YearEndDate.Top + 3
            lblYearEndWarn.Top = tb_YearEndDate.Top - 3
        Else
            Me.tp_Company.Text = "Charity"

            Me.UiTabAddress1.Text = "Principal Address"

            tb_CharityRegno.Visible = True
            lblCharityRegNo.Visible = True
            cboCountryOfLegislation.Visible = True
            lblCountryOfLegislation.Visible = True

            ' Only the exact lower-case names below get the reduced layout; any other charity type
            ' falls to Case Else.
            Select Case EntityType.ToLower
                Case "charity unincorporated", "charitable trust"
                    tb_RegisteredNo.Visible = False
                    lb_RegNo.Visible = False
                    MPlaceOfReg.Visible = False
                    lb_PlaceOfReg.Visible = False
                    tb_CAC.Visible = False
                    lb_PROOF.Visible = False
                    cb_Proof.Visible = False
                    ' A charitable trust also loses the dormant flag and the SIC codes tab, while
                    ' an unincorporated charity keeps both with the dormant box at 272.
                    If EntityType.ToLower = "charitable trust" Then
                        cb_DoormantCompany.Visible = False
                        UITabDetails.TabPages("SICCODES").TabVisible = False
                    Else
                        UITabDetails.TabPages("SICCODES").TabVisible = True
                        cb_DoormantCompany.Visible = True
                        cb_DoormantCompany.Top = 272
                    End If
                    ' With the registration rows hidden, everything moves up one step from the
                    ' full charity layout, e.g. year end from 272 to 200 and UTR from 80 to the
                    ' top slot at 8.
                    tb_DissolvedDate.Top = 248
                    lb_DissolvedDate.Top = tb_DissolvedDate.Top + 3

                    ln_DissolvedDate.Top = lb_DissolvedDate.Top
                    tb_DateOfIncorporation.Top = 224
                    lb_DateOfIncorporation.Top = tb_DateOfIncorporation.Top + 3

                    ln_DateOfIncorporation.Top = lb_DateOfIncorporation.Top
                    tb_YearEndDate.Top = 200
                    lblYearEnd.Top = tb_YearEndDate.Top + 3
                    lblYearEndWarn.Top = tb_YearEndDate.Top - 3

                    cboCountryOfLegislation.Top = 176
                    lblCountryOfLegislation.Top = cboCountryOfLegislation.Top + 3

                    tb_CharityRegno.Top = 152
                    lblCharityRegNo.Top = tb_CharityRegno.Top + 3

                    tb_PAYEDistrict.Top = 128
                    lbl_PAYEDistrict.Top = tb_PAYEDistrict.Top + 3

                    tb_PAYERef.Top = 104
                    lbl_PAYEReference.Top = tb_PAYERef.Top + 3

                    tb_AccountsOfficeRef.Top = 80
                    lbl_AccountOffRef.Top = tb_AccountsOfficeRef.Top + 3

                    tb_VATNo.Top = 56
                    lbl_VatNo.Top = tb_VATNo.Top + 3

                    tb_TaxDistrict.Top = 32
                    lblTaxDistrict.Top = tb_TaxDistrict.Top + 3

                    tb_UTR.Top = 8
                    lbl_UTR.Top = tb_UTR.Top + 3

                    ' Unincorporated charities and trusts hide the third address tab and relabel
                    ' the two dates as Started and Ceased.
                    UiTabAddress3.TabVisible = False

                    lb_DateOfIncorporation.Text = "Started"
                    lb_DissolvedDate.Text = "Ceased"
                ' Charities registered as companies show both charity and company fields, so the
                ' rows run from the registration number at 8 down to the dormant box at 348.
                Case Else
                    tb_CharityRegno.Visible = True
                    lblCharityRegNo.Visible = True
                    cboCountryOfLegislation.Visible = True
                    lblCountryOfLegislation.Visible = True
                    tb_RegisteredNo.Visible = True
                    lb_RegNo.Visible = True
                    MPlaceOfReg.Visible = True
                    lb_PlaceOfReg.Visible = True
                    tb_CAC.Visible = True
                    lb_PROOF.Visible = True
                    cb_Proof.Visible = True
                    UiTabAddress3.TabVisible = True

                    lb_DateOfIncorporation.Text = "Date of incorporation"
                    lb_DissolvedDate.Text = "Date dissolved"

                    cb_DoormantCompany.Top = 348
                    tb_DissolvedDate.Top = 321
                    lb_DissolvedDate.Top = tb_DissolvedDate.Top + 3

                    ln_DissolvedDate.Top = lb_DissolvedDate.Top
                    tb_DateOfIncorporation.Top = 297
                    lb_DateOfIncorporation.Top = tb_DateOfIncorporation.Top + 3

                    ln_DateOfIncorporation.Top = lb_DateOfIncorporation.Top
                    tb_YearEndDate.Top = 272
                    lblYearEnd.Top = tb_YearEndDate.Top + 3
                    lblYearEndWarn.Top = tb_YearEndDate.Top - 3

                    cboCountryOfLegislation.Top = 248
                    lblCountryOfLegislation.Top = cboCountryOfLegislation.Top + 3

                    tb_CharityRegno.Top = 224
                    lblCharityRegNo.Top = tb_CharityRegno.Top + 3

                    tb_PAYEDistrict.Top = 200
                    lbl_PAYEDistrict.Top = tb_PAYEDistrict.Top + 3

                    tb_PAYERef.Top = 176
                    lbl_PAYEReference.Top = tb_PAYERef.Top + 3

                    tb_AccountsOfficeRef.Top = 152
                    lbl_AccountOffRef.Top = tb_AccountsOfficeRef.Top + 3

                    tb_VATNo.Top = 128
                    lbl_VatNo.Top = tb_VATNo.Top + 3

                    tb_TaxDistrict.Top = 104
                    lblTaxDistrict.Top = tb_TaxDistrict.Top + 3

                    tb_UTR.Top = 80
                    lbl_UTR.Top = tb_UTR.Top + 3

                    tb_CAC.Top = 56
                    lb_PROOF.Top = tb_CAC.Top + 3
                    cb_Proof.Top = tb_CAC.Top + 1

                    MPlaceOfReg.Top = 32
                    lb_PlaceOfReg.Top = MPlaceOfReg.Top + 3

                    tb_RegisteredNo.Top = 8
                    lb_RegNo.Top = tb_RegisteredNo.Top + 3
            End Select

        End If

    End Sub

    ''' <summary>
    ''' Lets the user pick a template from the configured template folder and hands its path to
    ''' BackgroundWorker1, the same worker that receives the stitched certificate.
    ''' </summary>
    Private Sub btn_ShareCertificateTemplates_Click(sender As Object, e As EventArgs)
        Dim templateDialog As New OpenFileDialog
        templateDialog.InitialDirectory = System_InfoBLL.ShareCertificateTemplatePath
        If templateDialog.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            BackgroundWorker1.RunWorkerAsync(templateDialog.FileName)
        End If
        templateDialog.Dispose()
    End Sub

    Private Sub grdShareCertificates_DoubleClick(sender As Object, e As EventArgs) Handles grdShareCertificates.DoubleClick
        Cancell_ShareCerts()
    End Sub

    ''' <summary>
    ''' Opens the selected grid row for viewing, and only its cancelled flag and notes can be
    ''' changed and saved.
    ''' </summary>
    Private Sub Cancell_ShareCerts()
        Dim dlg As New frmShareCertificateAmend
        Dim cert As ShareCertificate
        Dim currentRow As GridEXRow

        dlg.Text = "View/Cancel Share Certificate"

        If Not (grdShareCertificates.CurrentRow Is Nothing) Then
            If Not grdShareCertificates.CurrentRow.DataRow Is Nothing Then
                ' The grid's DataRow is the ShareCertificate object itself, so edits made here go
                ' straight to the record that Save writes.
                cert = CType(grdShareCertificates.CurrentRow.DataRow, ShareCertificate)
                currentRow = grdShareCertificates.CurrentRow
                With dlg
                    .tb_CompanyName.Text = General_SelectedClient.ClientName
                    .tb_MemberName.Text = cert.MemberName
                    .ckb_Cancelled.Checked = cert.Cancelled
                    .tb_NumShares.Text = cert.TotalNumberOfShares
                    .tb_ShareType.Text = cert.ShareDetail
                    .rtb_Notes.Text = cert.Notes
                    .dp_CertificateDate.Value = cert.CertificateDate
                    .tb_CertificateNo.Text = cert.CertificateNo
                    .FilePath = cert.FileLocation
                    .ckb_Cancelled.Visible = True
                    .FilePassword = cert.DocFilePassword
                    If .ShowDialog = System.Windows.Forms.DialogResult.OK Then
                        cert.Cancelled = .ckb_Cancelled.Checked
                        cert.Notes = .rtb_Notes.Text
                        cert.Save()
                    End If
                    .Dispose()
                End With
                ' Reloading replaces the grid's data source, and MoveTo then tries to return the
                ' selection to the row that was edited.
                ShowShareCertificates()
            End If
            grdShareCertificates.MoveTo(currentRow)
        End If
    End Sub

    ''' <summary>
    ''' Shows the selected row read-only, taking values from grid cells by column key rather than
    ''' from the bound object.
    ''' </summary>
    Private Sub bt_View_ShareCerts_Click(sender As Object, e As EventArgs)
        Dim dlg As New frmShareCertificateAmend
        dlg.Text = "View Share Certficate Details"
        dlg.tb_CompanyName.Text = General_SelectedClient.ClientName
        With dlg
            If Not (grdShareCertificates.CurrentRow Is Nothing) Then
                If Not grdShareCertificates.CurrentRow.DataRow Is Nothing Then
                    .tb_MemberName.Text = Me.grdShareCertificates.CurrentRow.Cells("membername").Value
                    .ckb_Cancelled.Checked = Me.grdShareCertificates.CurrentRow.Cells("cancelled").Value
                    .tb_NumShares.Text = Me.grdShareCertificates.CurrentRow.Cells("noofshares").Value
                    .tb_ShareType.Text = Me.grdShareCertificates.CurrentRow.Cells("sharedetail").Value
                    .rtb_Notes.Text = Me.grdShareCertificates.CurrentRow.Cells("notes").Value
                    .dp_CertificateDate.Value = Me.grdShareCertificates.CurrentRow.Cells("certificatedate").Value
                    .tb_CertificateNo.Text = Me.grdShareCertificates.CurrentRow.Cells("certificateno").Value
                    .FilePath = Me.grdShareCertificates.CurrentRow.Cells("filelocation").Value
                End If
            End If
            ' Read-only mode hides OK and relabels Cancel as Close, so the dialog result is not
            ' used.
            .btn_ViewDoc.Visible = True
            .ckb_Cancelled.Enabled = False
            .rtb_Notes.ReadOnly = True
            .rtb_Notes.BackColor = Color.LightYellow
            .OK_Button.Visible = False
            .Cancel_Button.Text = "Close"
            .ShowDialog()
            .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' After confirmation, deletes the selected certificate record and then the file it points to.
    ''' </summary>
    Private Sub bt_Delete_ShareCerts_Click(sender As Object, e As EventArgs)
        Dim filepath As String

        If Not (grdShareCertificates.CurrentRow Is Nothing) Then
            ' The file path is read before the record is deleted, while the current row still
            ' holds it.
            filepath = Me.grdShareCertificates.CurrentRow.Cells("filelocation").Value
            If MessageBox.Show("Do you want to delete the share certificate log and its related document?", "Deleting Share Certificate", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                Try
                    Dim obj = CType(Me.grdShareCertificates.CurrentRow.DataRow, ShareCertificate)
                    obj.Delete()

                    ' A missing file only shows a message; the record has already been deleted at
                    ' that point.
                    If IO.File.Exists(filepath) Then
                        IO.File.Delete(filepath)
                    Else
                        MessageBox.Show("The file does not exist", "System Deletion", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "System Deletion", MessageBoxButtons.OK)
                End Try
            End If
            ShowShareCertificates()
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Opens the client's Openspace log when Openspace is enabled or logs already exist, otherwise
    ''' shows the unregistered notice.
    ''' </summary>
    Private Sub rbtn_Openspace_Click(ByVal sender As Object, ByVal e As Janus.Windows.Ribbon.CommandEventArgs) Handles rbtn_Openspace.Click

        If PMShowOpenspace OrElse clsSystemManager.HasOpenspaceLogs() Then
            If (CheckSave(Check.OpenSpace)) Then

                Me.Cursor = Cursors.WaitCursor
                ' The last argument is True when the current user's Openspace credentials are not
                ' valid; when the call returns, the form reloads its Openspace fields.
                clsSystemManager.ShowClientOpenspaceLog(Application.ExecutablePath, General_SelectedClient.RefNo, General_SelectedClient.RepID, Not ClsUser.SystemUser.OpenspaceCredentialsValid)

                ' on return
                RefreshOpenspaceDetail()
                Me.Cursor = Cursors.Default
            End If
        Else
            ShowOpenspaceunregsitered()
        End If

    End Sub

    ''' <summary>
    ''' Validated runs only after Validating has passed, so it clears any error left from an earlier
    ''' failed attempt.
    ''' </summary>
    Private Sub cboCountryOfLegislation_Validated(sender As Object, e As EventArgs) Handles cboCountryOfLegislation.Validated
        ErrorProvider1.SetError(cboCountryOfLegislation, String.Empty)
    End Sub

    ''' <summary>
    ''' Blocks leaving the combo while the company type starts with charit and no country is chosen;
    ''' e.Cancel keeps focus on the control.
    ''' </summary>
    Private Sub cboCountryOfLegislation_Validating(sender As Object, e As CancelEventArgs) Handles cboCountryOfLegislation.Validating
        If MCompanyType.Text.ToLower.StartsWith("charit") AndAlso String.IsNullOrEmpty(cboCountryOfLegislation.Text) Then
            ErrorProvider1.SetError(cboCountryOfLegislation, "A charity must have a country for legislation.")
            e.Cancel = True
        End If
    End Sub

    Private Sub tb_CharityRegno_Validated(sender As Object, e As EventArgs) Handles tb_CharityRegno.Validated
        ErrorProvider1.SetError(tb_CharityRegno, String.Empty)
    End Sub

    ''' <summary>
    ''' Rejects a charity registration number longer than 8 characters, e.g. 123456789; an empty box
    ''' passes. Length counts characters, not only digits.
    ''' </summary>
    Private Sub tb_CharityRegno_Validating(sender As Object, e As CancelEventArgs) Handles tb_CharityRegno.Validating
        If MCompanyType.Text.ToLower.StartsWith("charit") AndAlso Not String.IsNullOrEmpty(tb_CharityRegno.Text) AndAlso tb_CharityRegno.Text.Length > 8 Then
            e.Cancel = True
            ErrorProvider1.SetError(tb_CharityRegno, "The charity registration number cannot be greater than 8 digits.")
        End If
    End Sub


#Region "OPENSPACE FUNCTIONS"

    ' refresh the 'openspace' data on the client manager
    Private Function RefreshOpenspaceDetail() As Boolean
        ' refresh the Openspace data

        Dim bGiven As Boolean
        Dim sUsername As String
        Dim sGUID As String
        Dim sCommPref As String

        ' RefNo converts to Boolean, so any nonzero reference runs the refresh and zero skips
        ' straight to updating the buttons.
        If General_SelectedClient.RefNo Then

            ' The username, consent flag, communication preference and GUID read here are copied
            ' into every table and control below.
            clsSystemManager.GetOpenspaceUserDetail(General_SelectedClient.RefNo, sUsername, bGiven, sCommPref, sGUID)
            If Not tbl_ClientStore Is Nothing AndAlso tbl_ClientStore.Rows.Count > 0 Then
                If Not tbl_ClientStore(0) Is Nothing Then
                    tbl_ClientStore(0).OpenspaceUsername = sUsername
                    tbl_ClientStore(0).ClientCompanyGUID = sGUID
                    tbl_ClientStore(0).ClientConsentGiven = bGiven
                End If
            End If
            If Not tbl_Contact Is Nothing AndAlso tbl_Contact.Rows.Count > 0 Then
                If Not tbl_Contact(0) Is Nothing Then
                    tbl_Contact(0).communication_preference = sCommPref
                End If
            End If

            ' Both the working combined-register row and its _Orig copy receive the same values,
            ' so they stay equal for these fields.
            If Not _tbl_CombinedRegister Is Nothing Then
                If Not _tbl_CombinedRegister(0) Is Nothing Then
                    _tbl_CombinedRegister(0).OpenspaceUsername = sUsername
                    _tbl_CombinedRegister(0).ClientCompanyGUID = sGUID
                    _tbl_CombinedRegister(0).ClientConsentGiven = bGiven
                End If
            End If
            If Not _tbl_CombinedRegister_Orig Is Nothing Then
                If Not _tbl_CombinedRegister_Orig(0) Is Nothing Then
                    _tbl_CombinedRegister_Orig(0).OpenspaceUsername = sUsername
                    _tbl_CombinedRegister_Orig(0).ClientCompanyGUID = sGUID
                    _tbl_CombinedRegister_Orig(0).ClientConsentGiven = bGiven
                End If
            End If

            tb_OSUsername.Text = sUsername
            ' The GUID is kept in the username box's Tag and the loaded preference in the combo's
            ' Tag, so each control holds it with its displayed value.
            tb_OSUsername.Tag = sGUID
            cb_ConsentGiven.Checked = bGiven
            cbo_CommPreference.SelectedValue = sCommPref
            cbo_CommPreference.Tag = sCommPref
        End If
        ' Button states are refreshed whether or not a client reference was present.
        DisplayTheOpenspaceButtons()
    End Function

    ''' <summary>
    ''' Lets the user link the client to an Openspace client, passing the form's name, reference and
    ''' email to the picker.
    ''' </summary>
    Private Sub btn_SelectOpenSpaceClient_Click(sender As Object, e As EventArgs) Handles btn_SelectOpenSpaceClient.Click
        If PMShowOpenspace Then

            If (CheckSave(Check.OpenSpace)) Then

                ' The form refreshes only when the picker reports a selection; otherwise the
                ' fields keep their values.
                If clsSystemManager.ShowOpenspaceClientList(Application.ExecutablePath, 0, General_SelectedClient.RefNo, General_SelectedClient.RepID, tb_CompanyName.Text, tb_ClientRef.Text, tb_ContactEmail.Text) Then

                    ' on return
                    RefreshOpenspaceDetail()
                End If

            End If
        Else
            ShowOpenspaceunregsitered()
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Reloads the certificate grid and shows the warning label only when the lookup reports,
    ''' through failed, that some information could not be read.
    ''' </summary>
    Private Sub ShowShareCertificates()
        Dim failed As Boolean = False
        grdShareCertificates.DataSource = fCompanySecretary.GetShareCertificateInfo(General_SelectedClient.RefNo, failed)
        If failed Then
            lblShareCertificatesWarn.Text = "Practice Manager was unable to retrieve some of the information on the share certificates for this client. If this problem persists please call support!"
            lblShareCertificatesWarn.Visible = True
        Else
            lblShareCertificatesWarn.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Record rows exclude group and header rows, and only a cell whose Openspace value is SEND is
    ''' drawn as a link, all others as text.
    ''' </summary>
    Private Sub GrdDocuments_FormattingRow(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.RowLoadEventArgs) Handles GrdDocuments.FormattingRow
        If e.Row.RowType = RowType.Record Then
            If e.Row.Cells("Openspace").Value = "SEND" Then
                e.Row.Cells("Openspace").CellDisplayType = ColumnType.Link
            Else
                e.Row.Cells("Openspace").CellDisplayType = ColumnType.Text
            End If
        End If
    End Sub

End Class
