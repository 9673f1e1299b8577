' Lets the user take each pending form action bound into the grid and do one of three things with
' it: produce its PDF (a preview, or a saved copy for filing by post), e-file it as XML to
' Companies House, or commit it to the local PSC register. Selecting a row runs SetUpBySelection,
' which sets the buttons from the row's hidden flag columns. The print and e-file handlers read
' the same current row, call the report factory or the filer's Create_XML, and write the outcome
' back into those flag cells, so selecting the row again shows its new state. A successful e-file
' reuses ProduceForm with logging off and a filter chosen by form name, while
' AutoCommitToPSCRegister commits PSC actions straight from FormActions without the grid.
#Region " Imports "

Option Explicit On

Imports CompanySecretary_APP.CHFilerClasses
Imports CompanySecretary_APP.CHFiler

#End Region

''' <summary>
''' Callers fill FormActions before the form loads, because Load binds that list to the grid;
''' QSHistoryRefNumber and ConfirmationStatementPaperOnly are read later, at selection and e-file
''' time.
''' </summary>
Public Class frm_CH_FormGenerator

#Region " Private Objects "

    ''' <summary>
    ''' Paths of preview PDFs whose viewer could not be waited on, or whose deletion failed, in
    ''' ProduceForm; bt_Close_Click tries each one again.
    ''' </summary>
    Private fPreviewDocList As New List(Of String)

    ''' <summary>
    ''' One registration object serves the period lookup on load, the trial and licence checks in
    ''' CheckTheLicense, and every report call, which receives it as an argument.
    ''' </summary>
    Private clsReg As New ClientManager_BLL.ClsRegistration
    ''' <summary>
    ''' Set once in init from the selected client's type. Together with CS it blocks the paper CS01
    ''' in release builds and, in debug builds, selects the LLCS01 report.
    ''' </summary>
    Private LLP As Boolean = False
    ''' <summary>
    ''' True when the current row's form name is cs01 or llcs01 in any letter case; recomputed on
    ''' every selection.
    ''' </summary>
    Private CS As Boolean = False
    ''' <summary>
    ''' Recomputed on every selection from whether the form name starts with psc or llpsc.
    ''' </summary>
    Private PSC As Boolean = False

#End Region

#Region " Form Transport Objects "

    ''' <summary>
    ''' Holds the transport of the row being e-filed. bt_eFile_Click copies the row's
    ''' Form_CH_FilerTransport cell here, then may replace it with the result of
    ''' IncorporateDateOfChange for date-of-change forms.
    ''' </summary>
    Private _CH_FilerTransport As ITransportable
    Public Property CH_FilerTransport() As ITransportable
        Get
            Return _CH_FilerTransport
        End Get
        Set(ByVal value As ITransportable)
            _CH_FilerTransport = value
        End Set
    End Property

#End Region

#Region " Public Properties "

    ''' <summary>
    ''' The per-row Form_IsPROOF cell, not this property, is what CheckPROOF receives on selection.
    ''' </summary>
    Private _IsPROOF As Boolean = False
    Public Property IsPROOF() As Boolean
        Get
            Return _IsPROOF
        End Get
        Set(ByVal value As Boolean)
            _IsPROOF = value
        End Set
    End Property

    ''' <summary>
    ''' True while the current row has already been e-filed; CheckPROOF then leaves bt_ProduceForm
    ''' as SetUpBySelection left it instead of re-applying the LLP CS01 rule.
    ''' </summary>
    Private AR_PreviewOnly As Boolean = False
    ''' <summary>
    ''' Refresh_Me binds this list to the grid, and AutoCommitToPSCRegister removes each PSC action
    ''' it handles from the same list.
    ''' </summary>
    Private _FormActions As New List(Of General.FormAction)
    Public Property FormActions() As List(Of General.FormAction)
        Get
            Return _FormActions
        End Get
        Set(ByVal value As List(Of General.FormAction))
            _FormActions = value
        End Set
    End Property

    ''' <summary>
    ''' When True, every selection disables e-filing and shows the paper-only message, whatever the
    ''' row holds.
    ''' </summary>
    Private _CSPaperOnly As Boolean = False
    Public Property ConfirmationStatementPaperOnly() As Boolean
        Get
            Return _CSPaperOnly
        End Get
        Set(ByVal value As Boolean)
            _CSPaperOnly = value
        End Set
    End Property

    ''' <summary>
    ''' Handed to the PSC filer before it builds XML, and used to record a statement withdrawal
    ''' after a PSC form is filed by post.
    ''' </summary>
    Private _QSHistoryRefNumber As Integer
    Public Property QSHistoryRefNumber() As Integer
        Get
            Return _QSHistoryRefNumber
        End Get
        Set(ByVal value As Integer)
            _QSHistoryRefNumber = value
        End Set
    End Property

#End Region

#Region " Form Events "

    ''' <summary>
    ''' Validation is switched off while the disclaimer panel and error provider are set up. It is
    ''' then switched back on with focus change allowed, so a failing date box reports its error
    ''' without trapping focus.
    ''' </summary>
    Private Sub frm_MainEventHandler_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        Me.AutoValidate = Windows.Forms.AutoValidate.Disable
        Me.CenterToScreen()

        ' Reads the registry flag that BtnDisclaim_Click saves; with the default of 0 the panel
        ' shows until the user dismisses it once.
        If CBool(GetSetting("COSEC", "Controls", "Disclaim", 0)) Then
            PanelDisclaim.Visible = False

        Else
            PanelDisclaim.Visible = True

        End If

        ErrorProvider1.Clear()

        Me.AutoValidate = System.Windows.Forms.AutoValidate.EnableAllowFocusChange

        clsReg.GetRegistrationPeriod(23)

        Try

            ' The grid must be bound before init, because most of the columns init looks up by
            ' name only exist once the bound list has produced them.
            Me.Refresh_Me()

        Catch ex As Exception

            Throw ex

        End Try
        ' The push checkbox is offered only when the global push setting is on; ProduceForm reads
        ' it after a preview.
        cb_OpenspacePush.Visible = PMShowOpenspace
        Me.init()

    End Sub

#End Region

#Region " Procedures "


    ''' <summary>
    ''' Shapes the grid after binding. It hides the bookkeeping columns that the handlers still read
    ''' through CurrentRow, orders and labels the visible columns, and records whether the selected
    ''' client is an LLP. A column name that the binding did not produce would throw here.
    ''' </summary>
    Private Sub init()

        With dg_SelectFormsList

            .ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

            .Columns("FormDescription").DefaultCellStyle.WrapMode = DataGridViewTriState.True
            .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
            .AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.AllCells

            ' These columns are hidden rather than removed, because ProduceForm, bt_eFile_Click
            ' and SetUpBySelection read and write their cells by name.
            .Columns("Form_CH_FilerFields").Visible = False
            .Columns("FormCrystalReportName").Visible = False
            .Columns("FormCrystalTable").Visible = False
            .Columns("Form_CH_FilerTransport").Visible = False
            .Columns("Form_PDF_Printed").Visible = False
            .Columns("Form_ReportLocation").Visible = False
            .Columns("Form_CH_Sent").Visible = False
            .Columns("Form_CH_eFIle_Sent").Visible = False
            .Columns("Form_CH_Charge_Code").Visible = True
            .Columns("UseThis_RefNo").Visible = False
            .Columns("FormKey").Visible = False
            .Columns("Form_AR_Presenter").Visible = False
            .Columns("CommitToRegisterOnly").Visible = False
            .Columns("FiledByPost").Visible = False
            .Columns("Form_IsPROOF").Visible = False
            .Columns("ln_Preview").Visible = False

            ' DisplayIndex changes only the on-screen order; lookups by column name are
            ' unaffected.
            .Columns("Form_CH_Charge_Code").DisplayIndex = 1
            .Columns("cb_Presenter").DisplayIndex = 2
            .Columns("FormName").DisplayIndex = 4
            .Columns("FormDescription").DisplayIndex = 5
            .Columns("FormClient").DisplayIndex = 6

            .Columns("FormName").ReadOnly = True
            .Columns("FormDescription").ReadOnly = True
            .Columns("Form_CH_Charge_Code").ReadOnly = True
            .Columns("FormClient").ReadOnly = True

            .Columns("FormName").HeaderText = "Form Name"
            .Columns("FormDescription").HeaderText = "Form Description"
            .Columns("cb_Presenter").HeaderText = "Presenter"
            .Columns("Form_CH_Charge_Code").HeaderText = "e-Filing Charges"
            .Columns("FormClient").HeaderText = "Client"

            .Columns("cb_Presenter").Width = 60
            .Columns("FormName").Width = 86
            .Columns("Form_CH_Charge_Code").Width = 50
            .Columns("FormClient").Width = 200

            .Columns("FormName").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns("FormDescription").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft

            .Columns("FormName").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns("Form_CH_Charge_Code").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns("Form_CH_Charge_Code").ToolTipText = "After clicking e-file button below for this form. There may be an e-filing charge incurred at Companies House." & vbNewLine & vbNewLine & "e-Filing Charges Key: " & vbNewLine & "£ = A charge will be incurred at Companies House." & vbNewLine & "S = A SAME DAY SERVICE (Possibly higher) charge will be incurred at Companies House."  ' <- Placed here as Visual Basic Designer Section is unable to cope with newlines.

            .BackgroundColor = Color.White
            .RowHeadersVisible = False
            .CellBorderStyle = DataGridViewCellBorderStyle.SingleHorizontal

            ' View and email stay off until a row whose Form_PDF_Printed is True is selected.
            bt_pdfAction_Email.Enabled = False
            bt_pdfAction_View.Enabled = False


            ' The type is compared in lower case, so LLP and llp both match.
            LLP = (General_SelectedClient.Type.ToLower = "llp")

        End With

    End Sub

    ''' <summary>
    ''' Rebinds the grid to the current FormActions list. A binding error is shown in a message box
    ''' rather than thrown, so callers carry on with the old rows.
    ''' </summary>
    Friend Sub Refresh_Me()

        Try
            Me.dg_SelectFormsList.DataSource = FormActions

        Catch ex As Exception

            MsgBox(ex.Message & vbNewLine & ex.ToString)  ' Takes the message that appears in the box above. Moves to new line, then takes a message of what is in the Try procedure. 

        End Try

    End Sub

#Region " Print Forms "


    ''' <summary>
    ''' Each leftover preview file is deleted on its own. A locked or missing file is skipped, so
    ''' the remaining files are still tried and the form still closes.
    ''' </summary>
    Private Sub bt_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Close.Click

        If fPreviewDocList.Count > 0 Then

            For i = 0 To fPreviewDocList.Count - 1

                Try

                    IO.File.Delete(fPreviewDocList.Item(i))

                Catch ex As Exception

                End Try

            Next

        End If

        Me.Close()

    End Sub

    ''' <summary>
    ''' Builds the current row's PDF. With PreviewOnly the file is opened, waited on and then
    ''' deleted unless it was pushed. Otherwise the user first picks a name and location; on success
    ''' the row's flags are set, the event is logged unless pNolog, and the file is linked to the
    ''' client's documents. A non-empty sFormula selects the path that passes PSC and confirmation
    ''' statement values into the report, and ByPostOnly also writes the first PSC with data to the
    ''' change log.
    ''' </summary>
    Private Sub ProduceForm(ByVal PreviewOnly As Boolean, Optional ByVal pNolog As Boolean = False, Optional ByVal sFormula As String = "", Optional ByVal ByPostOnly As Boolean = False)

        ' Stops before any dialog when the helper's PDF precheck fails.
        If Not General.Helpers.CheckPDFContinue() Then Exit Sub

        ' Runs the Validating handlers of the enabled controls, so an invalid or future date of
        ' change stops production here.
        If Not Me.ValidateChildren(Windows.Forms.ValidationConstraints.Enabled) Then
            MessageBox.Show("Please correct the highlighted validation errors before continuing.", "Validation", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        Dim oPDFSecure As ClientManager_BLL.clsDocumentSecure = Nothing

        If Not PreviewOnly Then

            ' Suggests a file name taken from the helper's disk location for this form, with the
            ' customer's PDF folder as the default location.
            Dim SuggestedPDFName As String = IO.Path.GetFileName(General.Helpers.PDF_Disk_Location(dg_SelectFormsList.CurrentRow.Cells("FormName").Value))

            Dim fPDFExport As New frmPDFExport
            fPDFExport.tb_Filename.Text = SuggestedPDFName
            fPDFExport.tb_Location.Text = General.CustomerGlobal.PDF_Folder
            fPDFExport.FileType = FileTypes.PDF

            With fPDFExport
                ' Cancelling the export dialog leaves oPDFSecure as Nothing, which makes the test
                ' below skip all production for a non-preview run.
                If .ShowDialog() = Windows.Forms.DialogResult.OK Then

                    oPDFSecure = New ClientManager_BLL.clsDocumentSecure(.tb_Filename.Text, .tb_Location.Text, .chk_Secure.Checked, .tb_NewPassword.Text)
                    oPDFSecure.Secure = .Secure

                End If

                .Dispose()
            End With

        End If

        ' A preview always goes ahead; a save goes ahead only when the export dialog returned OK.
        If PreviewOnly Or oPDFSecure IsNot Nothing Then  ' Use of Variable is not intuitive here... Needs to be 'IF NOT PrintOnly AND oPDFSecure Is Nothing' then RETURN. 

            Cursor.Current = Cursors.WaitCursor
            Me.UpdateStatus("Producing PDF .... please wait")

            Dim FormName As String = dg_SelectFormsList.CurrentRow.Cells("FormName").Value
            Dim FormDesc As String = dg_SelectFormsList.CurrentRow.Cells("FormDescription").Value
            ' The row's change dictionary. The formula path reads ARFully, ARTo and ARChanges from
            ' it, and a key missing on the PSC branches throws into the catch below.
            Dim FormChangesDic As Dictionary(Of String, Object) = dg_SelectFormsList.CurrentRow.Cells("Form_CH_FilerFields").Value

            Dim ErrReport As Boolean = False

            Dim ListOfErrors As New List(Of General.CompSec_Errors)
            Dim ReportToUse As General_ReportFactory


            ' A non-zero UseThis_Refno builds the factory for that client reference; zero uses the
            ' default constructor.
            If dg_SelectFormsList.CurrentRow.Cells("UseThis_Refno").Value <> 0 Then
                ReportToUse = New General_ReportFactory(dg_SelectFormsList.CurrentRow.Cells("UseThis_Refno").Value)
            Else
                ReportToUse = New General_ReportFactory
            End If


            ' Logical report name from the row. On the formula path, PSC and the statement-only
            ' name are replaced below with actual report file names.
            Dim CrystalReport As String = dg_SelectFormsList.CurrentRow.Cells("FormCrystalReportName").Value

            ' Data table for the path without a formula; date-of-change forms get it back with
            ' their first row's date updated.
            Dim PrintOBJ As Object = dg_SelectFormsList.CurrentRow.Cells("FormCrystalTable").Value

            Dim ReportLocation As String = ""

            ' Presenter checkbox value, filled from Form_AR_Presenter when the grid was bound and
            ' editable by the user.
            Dim presenter_required As Boolean = dg_SelectFormsList.CurrentRow.Cells("cb_Presenter").Value

            Try

                ' An empty filter selects the data table path. PrintDetails passes an empty filter
                ' for any report name outside its PSC lists.
                If sFormula = "" Then
                    ' Old method... formulae not yet implemented for entire Form_Action...

                    'User input date of change test.. Things  start here
                    If IsDateOfChangeInputAllowed(FormName) Then
                        ' Writes the date box value into the first Officer_Changes row before the
                        ' table is rendered.
                        PrintOBJ = IncorporateDateOfChange(PrintOBJ)

                    End If

                    If oPDFSecure IsNot Nothing Then

                        ErrReport = ReportToUse.ProduceReport(ListOfErrors, PrintOBJ, FormName, CrystalReport, ReportLocation, presenter_required, clsReg, oPDFSecure)

                    Else
                        ErrReport = ReportToUse.ProduceReport(ListOfErrors, PrintOBJ, FormName, CrystalReport, ReportLocation, presenter_required, clsReg, Nothing)

                    End If


                Else
                    ' New method using formula destined to transport PSC data to rpt

                    Dim is_Sole_Corp_Present As Boolean
                    Dim other_corp_reason As String
                    Dim person_with_sig_auth_present As Boolean

                    ' First pass fills the three report values. The two PSC names read them from
                    ' the dictionary, with person_with_sig_auth_present taken as the inverse of
                    ' ARChanges. Other reports start from is_Sole_Corp_Present = True and read the
                    ' other two only when the dictionary carries ARChanges.
                    Select Case CrystalReport

                        Case "PSC", "PSCStatementonly"
                            is_Sole_Corp_Present = FormChangesDic("ARFully")
                            other_corp_reason = FormChangesDic("ARTo")
                            person_with_sig_auth_present = Not (FormChangesDic("ARChanges"))

                        Case Else
                            is_Sole_Corp_Present = True
                            ' Only the confirmation statement's dictionary holds these; a PSC form's report takes none of them.
                            If FormChangesDic.ContainsKey("ARChanges") Then
                                person_with_sig_auth_present = Not (FormChangesDic("ARChanges"))
                                other_corp_reason = FormChangesDic("ARTo")
                            End If

                    End Select

                    ' Second pass maps the logical name to a report file. In debug builds PSC
                    ' picks LLCS01 for an LLP, or asks the user for the full or the short CS01.
                    ' Release builds use CS01Full when the retrieval type is DownloadNew or the
                    ' full report is already downloaded, and CS01 otherwise.
                    Select Case CrystalReport

                        Case "PSC"

                            If PMDebugVersion Then

                                If LLP Then

                                    CrystalReport = "LLCS01.rpt"
                                    GoTo SkipOver

                                Else

                                    ' MessageBox.Show returns a DialogResult whose Yes and No
                                    ' values equal MsgBoxResult.Yes and No, so the comparisons
                                    ' below hold.
                                    Dim rp As Int16 = MessageBox.Show("If you want to view the full version of CS01 form click 'Yes' otherwise click 'No' for the shorter version?", "View Confirmation Statement", MessageBoxButtons.YesNoCancel)

                                    If rp = MsgBoxResult.Yes Then

                                        CrystalReport = "CS01Full.rpt"

                                    ElseIf rp = MsgBoxResult.No Then

                                        CrystalReport = "CS01.rpt"

                                    Else

                                        ' Cancel leaves the whole procedure; being inside the Try,
                                        ' the Finally still restores the cursor.
                                        Exit Sub

                                    End If

                                End If

                            Else
                                Dim frtxt = General.Helpers.FileRetrievalType()
                                If frtxt = "DownloadNew" Then
                                    CrystalReport = "CS01Full.rpt"
                                Else
                                    If CS01Full.IsCS01FullDownloaded Then
                                        CrystalReport = "CS01Full.rpt"
                                    Else
                                        CrystalReport = "CS01.rpt"
                                    End If
                                End If
                            End If


                        ' Statement-only forms render on the short CS01 report with
                        ' is_Sole_Corp_Present True and the other two values taken from the
                        ' dictionary.
                        Case "PSCStatementOnly"

                            is_Sole_Corp_Present = True
                            person_with_sig_auth_present = Not (FormChangesDic("ARChanges"))
                            other_corp_reason = FormChangesDic("ARTo")
                            CrystalReport = "CS01.rpt"

                    End Select

' Reached either by falling out of the Select or by the GoTo for an LLP in debug builds; both then
' resolve the dates the same way.
SkipOver:
                    Dim Dte As Date

                    ' For the 04, 05, 08 and 09 PSC forms, Dte is whatever IncorporateDateOfChange
                    ' returns after writing the box date into each PSC's DateChanged. The 01, 02,
                    ' 03 and 07 forms keep Dte at its default, and other forms set it explicitly,
                    ' so both end at Date(1, 1, 1).
                    Select Case FormName.ToLower
                        Case "psc04", "psc05", "psc08", "psc09", "llpsc04", "llpsc05", "llpsc08", "llpsc09"

                            With FormChangesDic

                                Dte = IncorporateDateOfChange(FormChangesDic)

                            End With

                        Case "psc01", "psc02", "psc03", "psc07", "llpsc01", "llpsc02", "llpsc03", "llpsc07"

                        Case Else

                            Dte = New Date(1, 1, 1)

                    End Select
                    ' DT2 is the report's effective date: the Date(1, 1, 1) sentinel becomes
                    ' today, and any other Dte is used as it is. For example, a PSC04 whose box
                    ' holds date D gives Dte = DT2 = D, while a PSC01 gives DT2 = today.
                    Dim tstDteOne As New Date(1, 1, 1)
                    Dim DT2 As Nullable(Of DateTime)
                    If IsDate(Dte) Then
                        If Dte = tstDteOne Then
                            ' Going through the short date string drops the time part, so DT2 is
                            ' today at midnight.
                            DT2 = Now.ToShortDateString
                        Else
                            DT2 = Dte
                        End If
                    Else
                        DT2 = Now.Today
                    End If
                    If oPDFSecure IsNot Nothing Then

                        ErrReport = ReportToUse.ProduceReportFormula(ListOfErrors, sFormula, FormName, CrystalReport, ReportLocation, presenter_required, clsReg, _
                                                                     other_corp_reason, is_Sole_Corp_Present, person_with_sig_auth_present, Dte, DT2, FormChangesDic, oPDFSecure)
                    Else
                        ErrReport = ReportToUse.ProduceReportFormula(ListOfErrors, sFormula, FormName, CrystalReport, ReportLocation, presenter_required, clsReg, _
                                                                    other_corp_reason, is_Sole_Corp_Present, person_with_sig_auth_present, Dte, DT2, FormChangesDic, Nothing)

                    End If

                End If

                ' True means the factory put errors into ListOfErrors. They are shown, and the row
                ' is left unprinted.
                If ErrReport Then

                    MsgBox("ERROR:  Print PDF Report for:  " & FormDesc & vbNewLine & vbNewLine & General.Helpers.DisplayErrors(ListOfErrors, vbNewLine))

                    Me.ClearStatus()

                Else

                    If PreviewOnly Then

                        Me.UpdateStatus("Opened PDF for Preview only at :" & Now.ToString())

                        ' Opens the file with its associated program and blocks this screen until
                        ' that process exits. If no process object comes back, or waiting fails,
                        ' the catch keeps the path for deletion on Close.
                        Dim p = Process.Start(ReportLocation)
                        Try
                            p.WaitForExit()
                            If p.HasExited Then

                                ' The push runs unless the user answers No.
                                If cb_OpenspacePush.Checked AndAlso MsgBox("You have marked this file for sending to OpenSpace, send now?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Send To OpenSpace") <> MsgBoxResult.No Then
                                    Dim RefToUse As Long = 0
                                    Dim RepToUse As String = String.Empty
                                    ' The push goes to the row's client reference, or to the
                                    ' selected client's reference and rep when the row's reference
                                    ' is zero.
                                    RefToUse = dg_SelectFormsList.CurrentRow.Cells("UseThis_Refno").Value
                                    If RefToUse = 0 Then
                                        RefToUse = General_SelectedClient.RefNo
                                        RepToUse = General_SelectedClient.RepID
                                    End If
                                    ClientManager_BLL.clsSystemManager.PushToOpenSpace(Application.ExecutablePath, RefToUse, RepToUse, ReportLocation, String.Empty, False)

                                End If
                                ' The preview is kept whenever the push box is ticked, even if the
                                ' user declined the push. A failed delete is rethrown into the
                                ' outer catch, so the path is tried again on Close.
                                Try
                                    If cb_OpenspacePush.Checked = False Then
                                        IO.File.Delete(ReportLocation)
                                    End If
                                Catch ex As Exception
                                    Throw ex
                                End Try
                            End If

                        Catch ex As Exception
                            fPreviewDocList.Add(ReportLocation)
                        End Try

                        ' A preview ends here, with no log entry, no row flags and no document
                        ' link.
                        Return

                    End If

                    ' pNolog is True when bt_eFile_Click calls this after a submission, because
                    ' that handler has already logged its own XML event.
                    If Not pNolog Then

                        Try

                            Dim log As New ClientManager_BLL.Log_EventsBLL
                            log.Insert(Guid.NewGuid.ToString, General_SelectedClient.RepID, System.DateTime.Now, "PDF", FormName, ReportLocation, _
                                       "", dg_SelectFormsList.CurrentRow.Cells("FormClient").Value, FormDesc, "", "FORM FILED", " ")


                        Catch ex As Exception

                            Throw ex

                        End Try

                    End If

                    ' ErrReport is already False on this path. Only the paper button sets
                    ' ByPostOnly, and then the first PSC with data is written to the change log
                    ' with today's date; a form whose changes hold no PSC (NM01, AD01) has none.
                    Dim PSCpostChanges As CHFiler.PSCData = If(ByPostOnly, GetPSCData(FormChangesDic), Nothing)
                    If ErrReport = False And PSCpostChanges IsNot Nothing Then
                        ' The change log reference returned here links a statement withdrawal to
                        ' the QS history entry that was set on this screen.
                        Dim ChangeRef As Integer = CHFiler.CHFiler_PSC.WriteChangeLog(PSCpostChanges, "", Date.Today)
                        If PSCpostChanges.DataType = CHFiler.PSCDataType.StatementWithdrawal Then
                            ClientManager_BLL.Utility.UpdateWithdrawalDetailToQSlog(QSHistoryRefNumber, ChangeRef)
                        End If
                    End If

                    ' SetUpBySelection reads these cells on the next selection: Form_PDF_Printed
                    ' enables view and email and blocks a second production, and FiledByPost
                    ' records that this copy was for paper filing.
                    dg_SelectFormsList.CurrentRow.Cells("Form_ReportLocation").Value = ReportLocation
                    dg_SelectFormsList.CurrentRow.Cells("Form_CH_Sent").Value = True
                    dg_SelectFormsList.CurrentRow.Cells("Form_PDF_Printed").Value = True

                    dg_SelectFormsList.CurrentRow.Cells("FiledByPost").Value = ByPostOnly
                    bt_pdfAction_Email.Enabled = True
                    bt_pdfAction_View.Enabled = True
                    bt_ProduceForm.Enabled = False
                    bt_Preview_PDF.Enabled = False

                    If oPDFSecure IsNot Nothing Then

                        'Add Document on PDF produced to Link Document Table
                        If oPDFSecure.Secure Then
                            'Only Zip file can have password
                            Dim zipName = Replace(oPDFSecure.FileName, ".pdf", ".zip")
                            ' A secured export is stored as a zip with the same base name, so the
                            ' document link points at the zip; for example, AD01.pdf becomes
                            ' AD01.zip in the chosen folder.
                            ReportLocation = ClientManager_BLL.Utility.SetFilePath(oPDFSecure.FileLocation, zipName)
                            Me.UpdateStatus("Saved  PDF for FORM " & zipName & " At: " & oPDFSecure.FileLocation)
                        Else
                            ReportLocation = ClientManager_BLL.Utility.SetFilePath(oPDFSecure.FileLocation, oPDFSecure.FileName)
                            Me.UpdateStatus("Saved  PDF for FORM " & oPDFSecure.FileName & " At: " & oPDFSecure.FileLocation)
                        End If

                        ' A UseThis_RefNo of zero is replaced by the selected client's reference
                        ' inside AddToDocumentsList.
                        AddToDocumentsList(dg_SelectFormsList.CurrentRow.Cells("UseThis_RefNo").Value, ReportLocation, dg_SelectFormsList.CurrentRow.Cells("FormName").Value, oPDFSecure)

                    End If

                End If

                Exit Sub

            Catch ex As Exception

                ' Any exception puts the row back to unprinted and unsent, so its buttons are
                ' offered again on the next selection.
                dg_SelectFormsList.CurrentRow.Cells("Form_PDF_Printed").Value = False
                dg_SelectFormsList.CurrentRow.Cells("Form_CH_Sent").Value = False

                General.Helpers.LoadSysErrors(ListOfErrors, ex)
                MsgBox("SYSTEM ERROR:  Create XML for: Notification of Single Altenative Inspection Location (SAIL)" & vbNewLine & vbNewLine & General.Helpers.DisplayErrors(ListOfErrors, vbNewLine))

                Me.ClearStatus()

            Finally

                Cursor.Current = Cursors.Default

            End Try

        End If

    End Sub

#End Region

    ''' <summary>
    ''' Submits the current row to Companies House or commits it to the local register. It
    ''' validates, checks, asks for confirmation and checks the licence, then picks a report filter
    ''' and fills date fields by form name. XML is built by the PSC filer for rows without a
    ''' transport, or by the row's own transport. Status may be polled, the event is logged and the
    ''' sent flags are set; when accepted, the saved PDF is made through ProduceForm. Temporary XML
    ''' files are deleted at the end of the normal path.
    ''' </summary>
    Private Sub bt_eFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_eFile.Click

        If Not Me.ValidateChildren(Windows.Forms.ValidationConstraints.Enabled) Then
            MessageBox.Show("Please correct the highlighted validation errors before continuing.", "Validation", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If Not General.Helpers.CheckxmlContinue() Then Exit Sub

        Dim FormName As String = dg_SelectFormsList.CurrentRow.Cells("FormName").Value
        Dim FormDesc As String = dg_SelectFormsList.CurrentRow.Cells("FormDescription").Value
        Dim ReportFN As String
        Dim ReportFD As String
        Dim commit As Boolean = False

        ' When the presenter details check returns False, nothing below runs and no confirmation
        ' is shown.
        If General.CustomerGlobal.CheckPresenterDetailsmessage Then

            ' The button text, which SetUpBySelection sets from CommitToRegisterOnly, chooses the
            ' commit wording and the commit flag later passed to Create_XML.
            If bt_eFile.Text.ToLower = "commit" Then
                ReportFN = "Are you sure you want to commit: " & FormName & ": " & FormDesc & " to the local PSC Register?"
                ReportFD = "Commit to the local PSC Register?"
            Else
                ReportFN = "Are you sure you want to send: " & FormName & ": " & FormDesc & " to Companies House?"
                ReportFD = "Send to Companies House?"
            End If

            ' Any answer except No goes ahead.
            If MessageBox.Show(ReportFN, ReportFD, MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> Windows.Forms.DialogResult.No Then

                If bt_eFile.Text.ToLower = "commit" Then
                    Me.UpdateStatus("Committing to local PSC Register.... please wait")
                    commit = True
                Else
                    Me.UpdateStatus("Sending form to Companies House.... please wait")
                End If

                Cursor.Current = Cursors.WaitCursor

                ' Returns here when the licence check fails; CheckTheLicense has already updated
                ' the status bar.
                If CheckTheLicense(False) = False Then
                    Exit Sub
                End If

                ' wait() later sets Maximum to its length in milliseconds, so steps taken after a
                ' wait move the bar by 2 out of that larger range.
                ToolStripProgressBar1.Maximum = 100
                ToolStripProgressBar1.Step = 2
                ToolStripProgressBar1.Value = ToolStripProgressBar1.Minimum
                ToolStripProgressBar1.Visible = True

                ' The transport cell is Nothing or DBNull for PSC forms, which then take the
                ' CHFiler_PSC branch below.
                Dim ITrans As ITransportable = dg_SelectFormsList.CurrentRow.Cells("Form_CH_FilerTransport").Value
                CH_FilerTransport = ITrans

                Dim XMLName As String = General.Helpers.XML_Disk_Location(FormName)

                Dim ErrXML As Boolean = False

                Dim ListOfErrors As New List(Of General.CompSec_Errors)
                Dim FormChangesDic As Dictionary(Of String, Object) = dg_SelectFormsList.CurrentRow.Cells("Form_CH_FilerFields").Value
                Dim FormFilter As String = String.Empty
                Dim qsReportName As String
                Dim qReportName As String
                Dim qsStatusReportName As String

                ' Inserts _CH before the first dot of the XML name; for example, AP01.xml gives
                ' AP01_CH.xml. InStr is 1-based, hence the minus one for the 0-based Insert. The
                ' file is deleted with the others at the end.
                qsReportName = XMLName
                Dim iDotLocation = InStr(XMLName, ".")
                qsReportName = qsReportName.Insert(iDotLocation - 1, "_CH")

                ' The form name picks the filter later passed to ProduceForm: an officer key for
                ' PSC 01, 02, 07, 04 and 05, the client reference for 08 and 09, and the company
                ' ID for other rows whose report name is PSC. Forms 04, 05, 08 and 09 also copy
                ' the date box into each PSC's DateChanged and RegisterEntryDate before the XML is
                ' built.
                Select Case FormName.ToLower

                    Case "psc01", "psc02", "llpsc01", "llpsc02", "psc07", "llpsc07"

                        ' For example, a FormKey of 42 gives a filter ending in OfficerKey}=42.
                        FormFilter = "{GetCurrentPSCRowsII.ReviewMark} = 1 and {GetCurrentPSCRowsII.OfficerKey}=" & dg_SelectFormsList.CurrentRow.Cells("FormKey").Value

                    Case "psc04", "psc05", "llpsc04", "llpsc05"

                        FormFilter = "{GetCurrentPSCRowsII.ReviewMark} = 1 and {GetCurrentPSCRowsII.OfficerKey}=" & dg_SelectFormsList.CurrentRow.Cells("FormKey").Value
                        IncorporateNewField("DateChanged", FormChangesDic)
                        IncorporateNewField("RegisterEntryDate", FormChangesDic)

                    Case "psc08", "psc09", "llpsc08", "llpsc09"

                        FormFilter = "{ClientStore.RefNo} = " & dg_SelectFormsList.CurrentRow.Cells("UseThis_Refno").Value
                        IncorporateNewField("DateChanged", FormChangesDic)
                        IncorporateNewField("RegisterEntryDate", FormChangesDic)


                    Case Else
                        'User input date of change test.. Things  start here
                        If IsDateOfChangeInputAllowed(FormName) Then
                            ' For date-of-change forms the transport is replaced by the result of
                            ' IncorporateDateOfChange, which sets its DateOfChange from the box.
                            CH_FilerTransport = IncorporateDateOfChange(CH_FilerTransport)

                        End If

                        If dg_SelectFormsList.CurrentRow.Cells("FormCrystalReportName").Value = "PSC" Then
                            FormFilter = "{CVOfficers.CompanyID} = " & dg_SelectFormsList.CurrentRow.Cells("UseThis_Refno").Value
                        End If

                End Select

                Try
                    Dim ReturnUUID As String = ""
                    ToolStripProgressBar1.PerformStep()
                    ' Rows without a transport are PSC forms. The history reference is handed to
                    ' the PSC filer first, then Create_XML builds the XML from the dictionary,
                    ' with commit selecting register-only.
                    If dg_SelectFormsList.CurrentRow.Cells("Form_CH_FilerTransport").Value Is Nothing OrElse IsDBNull(dg_SelectFormsList.CurrentRow.Cells("Form_CH_FilerTransport").Value) Then
                        CHFiler_PSC.SetQSHistoryRefNumber(QSHistoryRefNumber)
                        'PSC
                        ErrXML = CHFiler_PSC.Create_XML(FormName, XMLName, ListOfErrors, ReturnUUID, dg_SelectFormsList.CurrentRow.Cells("FormKey").Value, dg_SelectFormsList.CurrentRow.Cells("UseThis_Refno").Value, FormChangesDic, True, commit)
                    Else
                        ' Transport rows pass their client reference when it is non-zero, and an
                        ' empty string otherwise.
                        If dg_SelectFormsList.CurrentRow.Cells("UseThis_Refno").Value <> 0 Then
                            ErrXML = CH_FilerTransport.Create_XML(ListOfErrors, XMLName, FormChangesDic, ReturnUUID, Nothing, Nothing, dg_SelectFormsList.CurrentRow.Cells("UseThis_Refno").Value)
                        Else
                            ErrXML = CH_FilerTransport.Create_XML(ListOfErrors, XMLName, FormChangesDic, ReturnUUID, Nothing, Nothing, "")
                        End If
                    End If
                    ToolStripProgressBar1.PerformStep()
                    If ErrXML = False Then
                        Me.UpdateStatus("Submitting " & FormName & " to Companies House")
                        ' Waits five seconds, keeping the screen responsive, before the status
                        ' poll below.
                        wait(5)
                    End If


                    Dim iStatusPollAccept As Boolean = True


                    If ErrXML = False Then

                        Try
                            ' Status is polled only when the Poll registry value is 0, which is
                            ' the default. Any other value skips polling, and the submission
                            ' counts as accepted.
                            If GetSetting("COSEC", "Controls", "Poll", 0) = 0 Then

                                qReportName = General.Helpers.XML_Disk_Location("GetStatus_ByIDAndSubNo")

                                Dim ListOfErrors2 As New List(Of General.CompSec_Errors)

                                Dim ID As New CHFilerClasses.GetSubmissionStatus
                                ' Any error collected by the status query marks the submission as
                                ' not accepted, so the sent flags become False and no PDF is
                                ' produced.
                                ID.ByPresenterID_And_SubmissionNumber(ListOfErrors2, qReportName, General.CustomerGlobal.SenderID_GeneralFiles, ReturnUUID)


                                If ListOfErrors2.Count = 0 Then

                                    Me.UpdateStatus("Submission status accepted")
                                    wait(5)

                                Else

                                    Dim ErrMessage As New frm_Error
                                    ErrMessage.tb_ErrorType.WordWrap = True
                                    ErrMessage.pMessage = ListOfErrors2
                                    ErrMessage.pHeader = General_SelectedClient.ClientName & vbNewLine & FormName & ": " & FormDesc
                                    ErrMessage.ShowDialog()
                                    ErrMessage.Dispose()
                                    ErrMessage = Nothing

                                    iStatusPollAccept = False

                                    Me.ClearStatus()

                                End If
                                ' Same _CH naming as for the XML file, applied to the status query
                                ' file.
                                qsStatusReportName = qReportName
                                iDotLocation = InStr(qReportName, ".")
                                qsStatusReportName = qsStatusReportName.Insert(iDotLocation - 1, "_CH")

                            End If

                            Try

                                ' The e-file event is logged with the row's charge code even when
                                ' the status poll did not accept the submission.
                                Dim ell As New ClientManager_BLL.Log_EventsBLL
                                Dim riim As Guid = Guid.NewGuid

                                ell.Insert(riim.ToString, General_SelectedClient.RepID, System.DateTime.Now, "XML", FormName, XMLName, "", _
                                           dg_SelectFormsList.CurrentRow.Cells("FormClient").Value, FormDesc, "", "FORM e-FILED", dg_SelectFormsList.CurrentRow.Cells("Form_CH_Charge_Code").Value)

                            Catch ex As Exception

                                ' Throw keeps the stack trace and lands in the catch below, which
                                ' clears the sent flags and re-enables the button.
                                Throw

                            End Try

                            ToolStripProgressBar1.PerformStep()

                            ' Both sent flags take the poll result; SetUpBySelection turns e-file
                            ' and paper filing off for a row whose Form_CH_eFIle_Sent is True.
                            dg_SelectFormsList.CurrentRow.Cells("Form_CH_Sent").Value = iStatusPollAccept
                            dg_SelectFormsList.CurrentRow.Cells("Form_CH_eFIle_Sent").Value = iStatusPollAccept
                            bt_eFile.Enabled = False

                            ToolStripProgressBar1.PerformStep()
                            ToolStripProgressBar1.Value = 100
                            ToolStripProgressBar1.Visible = False
                            If iStatusPollAccept Then

                                ' Produces the saved PDF with logging off and the filter chosen
                                ' above. The export dialog still appears, and cancelling it leaves
                                ' the row e-filed but unprinted.
                                ProduceForm(False, True, FormFilter)

                                If bt_eFile.Text.ToLower = "commit" Then
                                    Me.UpdateStatus("Commit to PSC Register completed at: " & Now.ToString())
                                Else
                                    Me.UpdateStatus("Filed new submission " & ReturnUUID & " for FORM " & FormName & ":  to Companies House At: " & Now.ToString())
                                End If

                            End If

                        Catch ex As Exception
                            ' A failure after the XML was built re-enables e-filing and clears
                            ' both sent flags, so the user can try again.
                            Cursor.Current = Cursors.Default

                            bt_eFile.Enabled = True
                            dg_SelectFormsList.CurrentRow.Cells("Form_CH_Sent").Value = False
                            dg_SelectFormsList.CurrentRow.Cells("Form_CH_eFIle_Sent").Value = False
                            General.Helpers.LoadSysErrors(ListOfErrors, ex)
                            Dim Err1 As New frm_Error
                            Err1.tb_ErrorType.WordWrap = True
                            Err1.pMessage = ListOfErrors
                            Err1.pHeader = General_SelectedClient.ClientName & vbNewLine & FormName & ": " & FormDesc
                            Err1.ShowDialog()
                            Err1.Dispose()
                            Err1 = Nothing
                        Finally
                            Cursor.Current = Cursors.Default
                        End Try


                    Else
                        ' Create_XML returned True: its own errors are shown and the row is left
                        ' unsent.
                        Dim Err1 As New frm_Error
                        Err1.tb_ErrorType.WordWrap = True
                        Err1.pMessage = ListOfErrors
                        Err1.pHeader = General_SelectedClient.ClientName & vbNewLine & FormName & ": " & FormDesc
                        Err1.ShowDialog()
                        Err1.Dispose()
                        Err1 = Nothing
                        Me.ClearStatus()

                    End If

                    ' The two status file names are Nothing when polling was skipped; File.Exists
                    ' then returns False and those deletes are skipped.
                    If IO.File.Exists(XMLName) Then
                        IO.File.Delete(XMLName)
                    End If
                    If IO.File.Exists(qReportName) Then
                        IO.File.Delete(qReportName)
                    End If
                    If IO.File.Exists(qsReportName) Then
                        IO.File.Delete(qsReportName)
                    End If
                    If IO.File.Exists(qsStatusReportName) Then
                        IO.File.Delete(qsStatusReportName)
                    End If

                Catch ex As Exception

                    dg_SelectFormsList.CurrentRow.Cells("Form_CH_Sent").Value = False
                    dg_SelectFormsList.CurrentRow.Cells("Form_CH_eFIle_Sent").Value = False
                    General.Helpers.LoadSysErrors(ListOfErrors, ex)

                    ' Uses the error form's default instance instead of creating a new one.
                    With frm_Error
                        .pMessage = ListOfErrors
                        .pHeader = General_SelectedClient.ClientName & vbNewLine & FormName & ": " & FormDesc
                        .ShowDialog()
                        .Dispose()

                    End With
                    Me.ClearStatus()

                Finally

                    Cursor.Current = Cursors.Default

                End Try

            End If

        End If

    End Sub

    ''' <summary>
    ''' Maps the text in Form_AR_Presenter onto each row's Presenter checkbox. IGNORE takes the
    ''' customer's default presenter, TRUE and FALSE set the box directly, and any other value
    ''' leaves it unchanged.
    ''' </summary>
    Private Sub dg_SelectFormsList_DataBindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles dg_SelectFormsList.DataBindingComplete

        With dg_SelectFormsList

            For i = 0 To .Rows.Count - 1

                If dg_SelectFormsList.Rows(i).Cells("Form_AR_Presenter").Value = "IGNORE" Then

                    dg_SelectFormsList.Rows(i).Cells("cb_Presenter").Value = General.CustomerGlobal.DefaultPresenter

                ElseIf dg_SelectFormsList.Rows(i).Cells("Form_AR_Presenter").Value = "TRUE" Then

                    dg_SelectFormsList.Rows(i).Cells("cb_Presenter").Value = True

                ElseIf dg_SelectFormsList.Rows(i).Cells("Form_AR_Presenter").Value = "FALSE" Then

                    dg_SelectFormsList.Rows(i).Cells("cb_Presenter").Value = False


                End If

            Next

        End With

    End Sub

    Private Sub dg_SelectFormsList_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dg_SelectFormsList.SelectionChanged

        ' Mono's grid raises this while the screen is disposed, when its rows have no values or no row is current.
        If Disposing OrElse dg_SelectFormsList.CurrentRow Is Nothing Then Exit Sub
        SetUpBySelection()

    End Sub

    ''' <summary>
    ''' Derives every button state and label from the current row's hidden cells. Later steps
    ''' override earlier ones in this order: printed state, e-filed state, empty change data, commit
    ''' label, date box, PROOF and paper-only. For example, a row that is both printed and e-filed
    ''' ends with e-file, produce and preview disabled and only view and email enabled.
    ''' </summary>
    Private Sub SetUpBySelection()

        Dim dic As New Dictionary(Of String, Object)

        With dg_SelectFormsList

            CS = ((.CurrentRow.Cells("FormName").Value.ToString.ToLower = "cs01") Or (.CurrentRow.Cells("FormName").Value.ToString.ToLower = "llcs01"))

            PSC = .CurrentRow.Cells("FormName").Value.ToString.ToLower.StartsWith("psc") Or .CurrentRow.Cells("FormName").Value.ToString.ToLower.StartsWith("llpsc")

            ToolStripProgressBar1.Visible = False
            Me.UpdateStatus("Ready")

            If .CurrentRow.Cells("Form_PDF_Printed").Value = True Then

                bt_pdfAction_Email.Enabled = True
                bt_pdfAction_View.Enabled = True
                bt_ProduceForm.Enabled = False
                bt_Preview_PDF.Enabled = False

            Else

                bt_pdfAction_Email.Enabled = False
                bt_pdfAction_View.Enabled = False

                ' Debug builds allow paper output for every unprinted row, including the LLP CS01
                ' that release builds block.
                If PMDebugVersion Then
                    bt_ProduceForm.Enabled = True
                    bt_Preview_PDF.Enabled = True
                Else

                    If LLP AndAlso CS Then
                        bt_ProduceForm.Enabled = False
                        bt_Preview_PDF.Enabled = False
                        Me.UpdateStatus("Unable to produce the paper form CS01 for an LLP.")

                    Else
                        bt_ProduceForm.Enabled = True
                        bt_Preview_PDF.Enabled = True

                    End If
                End If

            End If

            ' An e-filed row also blocks paper filing, and AR_PreviewOnly records this for
            ' CheckPROOF.
            If .CurrentRow.Cells("Form_CH_eFIle_Sent").Value = True Then

                bt_eFile.Enabled = False
                bt_ProduceForm.Enabled = False
                AR_PreviewOnly = True

            Else

                bt_eFile.Enabled = True
                AR_PreviewOnly = False

            End If

            ' A dictionary that exists but is empty means there is nothing to file, so e-file and
            ' paper are switched off; a Nothing dictionary leaves the buttons as they were set
            ' above.
            dic = dg_SelectFormsList.CurrentRow.Cells("Form_CH_FilerFields").Value


            If dic IsNot Nothing Then

                If dic.Count < 1 Then

                    bt_eFile.Enabled = False
                    bt_ProduceForm.Enabled = False

                End If

            End If

            ' The debug flag forces the e-File label. Otherwise CommitToRegisterOnly turns the
            ' button into Commit, which bt_eFile_Click reads back from the text.
            If PMDebugPSC062017 = True Then
                bt_eFile.Text = "e-File"
            Else
                If dg_SelectFormsList.CurrentRow.Cells("CommitToRegisterOnly").Value Then
                    bt_eFile.Text = "Commit"
                Else
                    bt_eFile.Text = "e-File"
                End If

            End If

            ' Each time a date-of-change form is selected the box is reset to now, discarding any
            ' earlier entry; for other forms it is cleared and hidden.
            If IsDateOfChangeInputAllowed(.CurrentRow.Cells("FormName").Value) Then
                Me.tb_DateOfChange.Text = Now
                Me.lb_DateOfChange.Visible = True
                Me.tb_DateOfChange.Visible = True
                Me.ln_DateOfChange.Visible = True
            Else
                Me.tb_DateOfChange.Text = ""
                Me.lb_DateOfChange.Visible = False
                Me.tb_DateOfChange.Visible = False
                Me.ln_DateOfChange.Visible = False

            End If

            Me.lb_FileActions.Text = "File " & .CurrentRow.Cells("FormName").Value & " Form"

            ' Runs after the e-filed check so that AR_PreviewOnly is current; it may change the
            ' produce button's text, its enabled state and the status bar.
            CheckPROOF(.CurrentRow.Cells("Form_IsPROOF").Value)

            ' The paper-only message replaces whatever status CheckPROOF left.
            If _CSPaperOnly Then

                bt_eFile.Enabled = False
                Me.UpdateStatus("This Confirmation Statement contains statements that can only be filed on paper.")

            End If


        End With

    End Sub

    ''' <summary>
    ''' Opens the path that ProduceForm stored in the row, using its associated program.
    ''' </summary>
    Private Sub bt_pdfAction_View_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_pdfAction_View.Click
        ToolStripProgressBar1.Visible = False
        Me.UpdateStatus("Opening PDF to View at :" & Now.ToString())
        Process.Start(dg_SelectFormsList.CurrentRow.Cells("Form_ReportLocation").Value)

    End Sub

    Private Sub bt_pdfAction_Email_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_pdfAction_Email.Click

        ToolStripProgressBar1.Visible = False
        Me.UpdateStatus("Opening PDF to Email at :" & Now.ToString())

    End Sub

    ''' <summary>
    ''' When the Showmsg setting is True, which is the default, the poller dialog opens unless the
    ''' checker process is already running. Its default instance is disposed either way, so a fresh
    ''' one is created the next time it is used.
    ''' </summary>
    Private Sub frm_MainEventHandler_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        If GetSetting("CH FIler", "Controls", "Showmsg", "True") = "True" Then

            If CheckandRun() Then

                FrmPoller.ShowDialog()

            End If
            FrmPoller.Dispose()
        End If

    End Sub

    ''' <summary>
    ''' SetUpBySelection, ProduceForm and bt_eFile_Click all consult this list. Adding a name here
    ''' shows the date box for that form and feeds the box value into its data.
    ''' </summary>
    Private Function IsDateOfChangeInputAllowed(ByVal FormNameIn As String) As Boolean

        '' This function examines the form name passed to it. The form names allowed for user to input a value for the date of change are specified.
        '' A return value of TRUE shows to the form procedures that the special date of change input is allowed, 
        '' A return value of FALSE shows to the form procedures that the default Date Of Change variable value should be used.
        '' Form names that need to show date of change will be added here.

        IsDateOfChangeInputAllowed = False

        Select Case FormNameIn

            Case "CH01", "CH02", "CH03", "CH04", "LLCH01", "LLCH02", "LLCH03", "LLCH04"

                IsDateOfChangeInputAllowed = True

            Case "PSC04", "PSC05", "PSC08", "PSC09"

                IsDateOfChangeInputAllowed = True

            Case "LLPSC04", "LLPSC05", "LLPSC08", "LLPSC09"

                IsDateOfChangeInputAllowed = True

            Case Else

                IsDateOfChangeInputAllowed = False

        End Select

    End Function


#Region " Check Licence / CHFiler "

    ''' <summary>
    ''' True when no process with the checker's name is running, which is the condition FormClosing
    ''' needs before showing the poller.
    ''' </summary>
    Private Function CheckandRun() As Boolean

        If ProcessesRunning("Lanviria Companies House Filing Checker") > 0 Then
            CheckandRun = False
        Else
            CheckandRun = True
        End If

    End Function

    Private Function ProcessesRunning(ByVal ProcessName As String) As Integer

        Try

            ' GetUpperBound(0) + 1 is the array length: two matches give 1 + 1 = 2 and none gives
            ' -1 + 1 = 0. A lookup error also counts as 0.
            ProcessesRunning = Process.GetProcessesByName(ProcessName).GetUpperBound(0) + 1

        Catch ex As Exception

            ProcessesRunning = 0

        End Try

    End Function

#End Region

    ''' <summary>
    ''' Treats the print object as an Officer_Changes table and writes the date box value into its
    ''' first row, accepting the change so the row is no longer pending. An object of another type,
    ''' or an empty table, throws into ProduceForm's catch.
    ''' </summary>
    Private Function IncorporateDateOfChange(ByRef PrintObjectIn As Object) As Object

        Dim DOC As Date
        Dim oc As ds_Crystal.Officer_ChangesDataTable

        If PrintObjectIn Is Nothing Then Return Nothing

        oc = PrintObjectIn

        Dim DOCRow As ds_Crystal.Officer_ChangesRow = oc(0)
        ' Converts the text to a Date using the current culture. By now ValidateChildren has
        ' checked that it is a date and not after today.
        DOC = Me.tb_DateOfChange.Text

        DOCRow.DateOfChange = DOC
        oc.AcceptChanges()

        Return oc

    End Function

    ''' <summary>
    ''' Casts the transport to OfficerChangeDetailsType, sets its DateOfChange from the box and
    ''' returns it for bt_eFile_Click to keep.
    ''' </summary>
    Private Function IncorporateDateOfChange(ByVal CH_FilerTransport_In As ITransportable) As OfficerChangeDetailsType

        Dim oc As New OfficerChangeDetailsType

        oc = CH_FilerTransport_In

        Dim DOC As Date = Me.tb_DateOfChange.Text

        oc.DateOfChange = DOC


        Return oc

    End Function

    ''' <summary>
    ''' Walks every PSC in ListOfPSCs and sets DateChanged from the box wherever that key exists. It
    ''' returns the box date when any PSC had the key, and Date(1, 1, 1) otherwise, which
    ''' ProduceForm turns into today. The PSC data is changed in place, so the row's dictionary
    ''' holds the new dates.
    ''' </summary>
    Private Function IncorporateDateOfChange(ByRef pFormActionChanges As Dictionary(Of String, Object)) As Date
        Dim lsPSC As List(Of PSCData)
        Dim oPSC As PSCData
        Dim sDate As New Date(1, 1, 1)
        If pFormActionChanges IsNot Nothing AndAlso pFormActionChanges.Count > 0 Then
            If pFormActionChanges.ContainsKey("ListOfPSCs") Then
                lsPSC = pFormActionChanges("ListOfPSCs")
            End If
            If lsPSC IsNot Nothing Then
                For Each oPSC In lsPSC
                    If oPSC.Data IsNot Nothing Then
                        If oPSC.Data.ContainsKey("DateChanged") Then
                            sDate = Me.tb_DateOfChange.Text
                            ' Writes only when the value differs, leaving an equal date untouched.
                            If oPSC.Data("DateChanged") <> sDate Then
                                oPSC.Data("DateChanged") = sDate
                            End If
                        End If
                    End If
                Next
            End If
        End If
        Return sDate
    End Function

    ''' <summary>
    ''' The same walk as the dictionary IncorporateDateOfChange, but for a named field.
    ''' bt_eFile_Click uses it for DateChanged and RegisterEntryDate on forms 04, 05, 08 and 09; the
    ''' results live only in the PSC data.
    ''' </summary>
    Private Sub IncorporateNewField(ByVal sFieldName As String, ByRef dicFormActionChanges As Dictionary(Of String, Object))
        Dim lsPSC As List(Of PSCData)
        Dim oPSC As PSCData
        Dim sDate As New Date(1, 1, 1)
        If dicFormActionChanges IsNot Nothing AndAlso dicFormActionChanges.Count > 0 Then
            If dicFormActionChanges.ContainsKey("ListOfPSCs") Then
                lsPSC = dicFormActionChanges("ListOfPSCs")
            End If
            If lsPSC IsNot Nothing Then
                For Each oPSC In lsPSC
                    If oPSC.Data IsNot Nothing Then
                        If oPSC.Data.ContainsKey(sFieldName) Then
                            sDate = Me.tb_DateOfChange.Text
                            If oPSC.Data(sFieldName) <> sDate Then
                                oPSC.Data(sFieldName) = sDate
                            End If
                        End If
                    End If
                Next
            End If
        End If

    End Sub

    ''' <summary>
    ''' Returns the first PSC in ListOfPSCs whose Data is set. When none has Data, the loop variable
    ''' still holds the last PSC, and that one is returned. A missing key, an empty list or an empty
    ''' dictionary returns Nothing, and ProduceForm then skips the change log.
    ''' </summary>
    Private Function GetPSCData(ByRef pFormActionChanges As Dictionary(Of String, Object)) As PSCData
        Dim lsPSC As List(Of PSCData)
        Dim oPSC As PSCData
        Dim sDate As New Date(1, 1, 1)
        If pFormActionChanges IsNot Nothing AndAlso pFormActionChanges.Count > 0 Then
            If pFormActionChanges.ContainsKey("ListOfPSCs") Then
                lsPSC = pFormActionChanges("ListOfPSCs")
            End If
            If lsPSC IsNot Nothing Then
                For Each oPSC In lsPSC
                    If oPSC.Data IsNot Nothing Then
                        Return oPSC
                    End If
                Next
            End If
        End If
        Return oPSC
    End Function

#Region " Method to Invoke Date Picker "

    ''' <summary>
    ''' Opens the date picker seeded with the current text and writes the chosen value back into the
    ''' box.
    ''' </summary>
    Private Sub ln_DateOfChange_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles ln_DateOfChange.LinkClicked

        Me.tb_DateOfChange.Text = General.Helpers.Invoke_DatePicker("Date of change", Me.tb_DateOfChange.Text)

    End Sub

#End Region

#Region " Masked Text Box Validate "

    ''' <summary>
    ''' An empty mask becomes today. Text that is not a date, or a date after today, cancels
    ''' validation and sets the error, which ValidateChildren in ProduceForm and bt_eFile_Click then
    ''' reports. A good date is rewritten in short date form, dropping any time part.
    ''' </summary>
    Private Sub tb_DateOfChange_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles tb_DateOfChange.Validating

        If Me.tb_DateOfChange.Text = General.UI.EmptyDateMask Then
            Me.tb_DateOfChange.Text = Today
        End If


        If Not IsDate(Me.tb_DateOfChange.Text) Then

            e.Cancel = True
            Me.ErrorProvider1.SetError(Me.tb_DateOfChange, "Invalid Date")

        Else
            Dim dd As Date
            dd = Me.tb_DateOfChange.Text

            If dd > Today Then

                e.Cancel = True
                Me.ErrorProvider1.SetError(Me.tb_DateOfChange, "Date cannot be in the future")

            Else
                Me.tb_DateOfChange.Text = dd.ToShortDateString
            End If
        End If

    End Sub

    Private Sub tb_DateOfChange_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles tb_DateOfChange.Validated

        ' If the control passed all validation...
        ErrorProvider1.SetError(Me.tb_DateOfChange, "")

    End Sub

    ''' <summary>
    ''' Any edit clears the error icon; a value that is still invalid sets it again at the next
    ''' validation.
    ''' </summary>
    Private Sub tb_DateOfChange_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tb_DateOfChange.TextChanged

        ErrorProvider1.SetError(Me.tb_DateOfChange, "")

    End Sub

#End Region

    ''' <summary>
    ''' A PROOF row gets a relabelled, disabled paper button and a panel tooltip. Any other row gets
    ''' the post label and, unless it is already e-filed, the LLP CS01 block again. Both branches
    ''' overwrite the status bar, clearing messages set earlier in SetUpBySelection.
    ''' </summary>
    Private Sub CheckPROOF(ByVal IsProofIn As Boolean)

        Dim ProofString As String = "Organisation subscribes to PROOF - This form must be e-filed"

        If IsProofIn Then

            bt_ProduceForm.Text = "PROOF SCHEME"
            bt_ProduceForm.Enabled = False

            Me.ToolTip1.SetToolTip(Me.Panel1, ProofString)

            Me.UpdateStatus(ProofString)

        Else

            bt_ProduceForm.Text = "File PDF by Post"

            If Not AR_PreviewOnly Then

                If LLP Then

                    If CS Then

                        bt_ProduceForm.Enabled = False

                    End If

                End If

            End If

            Me.ToolTip1.SetToolTip(Me.Panel1, "")

            Me.ClearStatus()

        End If

    End Sub

    ''' <summary>
    ''' Saves 1 under the same registry key that Load reads, so the disclaimer stays hidden on later
    ''' opens.
    ''' </summary>
    Private Sub BtnDisclaim_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDisclaim.Click
        SaveSetting("COSEC", "Controls", "Disclaim", 1)
        PanelDisclaim.Visible = False
    End Sub

    #Region " Production of PDF Forms "

    Private Sub bt_Preview_PDF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Preview_PDF.Click

        Me.PrintDetails(True)

    End Sub

    ''' <summary>
    ''' Chooses the report filter from the row's report name and calls ProduceForm; the PSC report
    ''' runs only when GetExistingCosecOfficers returns at least one entry. For example, PSC04.rpt
    ''' with FormKey 17 gives the ReviewMark and OfficerKey filter ending in =17, while an unlisted
    ''' name gives an empty filter, which sends ProduceForm down its data table path.
    ''' </summary>
    Private Sub PrintDetails(ByVal bPreview As Boolean, Optional ByVal bPostOnly As Boolean = False)

        Dim crystalFilter As String = String.Empty
        Dim ReportFormat As Object = dg_SelectFormsList.CurrentRow.Cells("FormCrystalReportName").Value

        ' Shouldn't this be a Case Select? 

        If ReportFormat = "PSC" Then

            crystalFilter = "{CVOfficers.CompanyID} = " & dg_SelectFormsList.CurrentRow.Cells("UseThis_Refno").Value

        ElseIf ReportFormat = "PSC01.rpt" OrElse ReportFormat = "PSC02.rpt" OrElse ReportFormat = "PSC04.rpt" OrElse ReportFormat = "PSC05.rpt" OrElse ReportFormat = "PSC07.rpt" OrElse ReportFormat = "LLPSC01.rpt" OrElse ReportFormat = "LLPSC02.rpt" OrElse ReportFormat = "LLPSC04.rpt" OrElse ReportFormat = "LLPSC05.rpt" OrElse ReportFormat = "LLPSC07.rpt" Then

            crystalFilter = "{GetCurrentPSCRowsII.ReviewMark} = 1 and {GetCurrentPSCRowsII.OfficerKey}=" & dg_SelectFormsList.CurrentRow.Cells("FormKey").Value

        ElseIf ReportFormat = "PSC08.rpt" OrElse ReportFormat = "PSC09.rpt" OrElse ReportFormat = "LLPSC08.rpt" OrElse ReportFormat = "LLPSC09.rpt" Then
            crystalFilter = "{ClientStore.RefNo} = " & dg_SelectFormsList.CurrentRow.Cells("UseThis_Refno").Value

        Else

            crystalFilter = String.Empty

        End If

        If dg_SelectFormsList.CurrentRow.Cells("FormCrystalReportName").Value = "PSC" Then

            If fCompanySecretary.GetExistingCosecOfficers.Count > 0 Then

                ProduceForm(bPreview, , crystalFilter, bPostOnly)

            Else

                MessageBox.Show("There are no officers, pscs or shareholders present.", "Confirmation Statement Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

            End If

        Else

            ProduceForm(bPreview, , crystalFilter, bPostOnly)

        End If


    End Sub

    ''' <summary>
    ''' Returns the RefNo of the last PSC in the list that has a PSCRow, or 0 when none has one.
    ''' </summary>
    Private Function ExtractPSCChangeLogRefNo(ByVal pFormActionChanges As Dictionary(Of String, Object)) As Long
        Dim lsPSC As List(Of PSCData)
        Dim oPSC As PSCData
        Dim lLogRefNo As Long = 0
        If pFormActionChanges IsNot Nothing AndAlso pFormActionChanges.Count > 0 Then
            If pFormActionChanges.ContainsKey("ListOfPSCs") Then
                lsPSC = pFormActionChanges("ListOfPSCs")
            End If
            If lsPSC IsNot Nothing Then
                For Each oPSC In lsPSC
                    If oPSC.PSCRow IsNot Nothing Then
                        lLogRefNo = oPSC.PSCRow("RefNo")
                    End If
                Next
            End If
        End If
        Return lLogRefNo
    End Function

    ''' <summary>
    ''' Checks the licence with the PDF wording, then produces the saved PDF with ByPostOnly set,
    ''' which also writes the PSC change log.
    ''' </summary>
    Private Sub bt_ProduceForm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_ProduceForm.Click

        If CheckTheLicense(True) Then

            Me.PrintDetails(False, True)

        End If

    End Sub

    ''' <summary>
    ''' Picks the client reference from the explicit argument, otherwise from the row's
    ''' UseThis_Refno, or the selected client when that is zero, and checks it. A trial registration
    ''' always fails, with PDFMsg choosing the message wording. A full registration fails only when
    ''' isalicenceFree returns False for that reference.
    ''' </summary>
    Private Function CheckTheLicense(ByVal PDFMsg As Boolean, Optional ByVal lCurrentRefno As Long = 0) As Boolean

        Dim LicenceOK As Boolean = True
        Dim RefToUse As Long
        Dim Msg As String = String.Empty
        Dim Msg2 As String = String.Empty

        If lCurrentRefno = 0 Then
            If dg_SelectFormsList.CurrentRow.Cells("UseThis_Refno").Value = 0 Then
                RefToUse = General_SelectedClient.RefNo
            Else
                RefToUse = dg_SelectFormsList.CurrentRow.Cells("UseThis_Refno").Value
            End If
        Else
            RefToUse = lCurrentRefno
        End If

        If Not clsReg.bTrial Then

            If clsReg.isalicenceFree(RefToUse) = False Then
                Me.UpdateStatus("Sending Aborted.. no valid licence")
                LicenceOK = False



            End If


        Else

            If PDFMsg Then

                Msg = "PDF Printing is disabled for a Trial Licence"


                Msg2 = "E-filing not valid using a Trial Licence"


            Else

                Msg = "E-Filing is disabled for Trial Licence"

                Msg2 = "E-filing not valid using a Trial Licence"

            End If

            MsgBox(Msg, MsgBoxStyle.Information, "Trial Licence")
            Me.UpdateStatus(Msg2)
            LicenceOK = False

        End If

        Return LicenceOK

    End Function

#End Region

#Region " Document Linking "

    ''' <summary>
    ''' Links the saved file to the client's company secretarial job. A zero reference falls back to
    ''' the selected client, and when no such job exists nothing is saved. For a secured export the
    ''' password is stored encrypted and left unset if encryption fails; any exception ends in a
    ''' message box and is not rethrown.
    ''' </summary>
    Private Sub AddToDocumentsList(ByVal pClientRefNo As Long, ByVal pPath As String, ByVal pFormName As String, ByVal oPDF As ClientManager_BLL.clsDocumentSecure)

        Dim oPDFItem As New ClientManager_BLL.ClsPDFItems
        Dim oPDFImportJOb As ClientManager_BLL.clsService

        Try

            If pClientRefNo = 0 Then pClientRefNo = General_SelectedClient.RefNo


            'Find the company secretarial job for client ref no to Add the document to linkdocument table.
            oPDFImportJOb = ClientManager_BLL.clsServiceManager.GetCompanySecretarialJobForClient(pClientRefNo)
            If oPDFImportJOb IsNot Nothing Then
                With oPDFItem
                    .AssignedTo = ClientManager_BLL.ClsUser.sUserCode
                    .ClientNo = pClientRefNo
                    .DateAdded = Date.Today
                    .Description = pFormName
                    .ServiceRefno = oPDFImportJOb.RefNo
                    .OtherGUIDs = oPDFImportJOb.GUIDs
                    .Path = pPath
                    If oPDF.Secure Then
                        Dim encPass = ""
                        'Only Zip file can have password
                        Dim zipName = Replace(ClientManager_BLL.Utility.SetFilePath(oPDF.FileLocation, oPDF.FileName), ".pdf", ".zip")
                        If ClientManager_BLL.clsEncryptor.EncryptRijndael(oPDF.Password, encPass) Then
                            .DocFilePassword = encPass
                        End If
                    Else
                        .DocFilePassword = ""
                    End If
                    .Save()
                End With

            End If
        Catch Ex As Exception
            MsgBox("Unable to add the document link!", MsgBoxStyle.Information, "Document Linking")
        Finally
            oPDFItem = Nothing
            oPDFImportJOb = Nothing
        End Try

    End Sub

#End Region

#Region "auto commit "
    ''' <summary>
    ''' Commits every PSC and LLPSC form action to the local register without using the grid,
    ''' stopping at the first presenter, licence or exception failure. A pWithDate other than
    ''' Nothing first overwrites DateChanged. The result is True only when at least one PSC action
    ''' ran, nothing failed and no errors were collected.
    ''' </summary>
    Public Function AutoCommitToPSCRegister(ByVal pWithDate As DateTime) As Boolean

        ' Use of this function as follows.  If bResult remains true, then this message box has executed successfully. Otherwise, it will display no message and remain false, indicating
        ' that its parent routine should do nothing. Must therefore remember to set bResult = True in first instance. 

        Dim bResult As Boolean

        If _FormActions IsNot Nothing AndAlso _FormActions.Count > 0 Then

            Dim ListOfErrors As New List(Of General.CompSec_Errors)

            ' Iterates over a copy, so FormActions.Remove inside the loop does not break the
            ' enumeration.
            For Each oFormAction In _FormActions.ToList()

                If oFormAction.FormName.StartsWith("PSC") OrElse oFormAction.FormName.StartsWith("LLPSC") Then

                    Dim FormName As String = oFormAction.FormName
                    Dim FormDesc As String = oFormAction.FormDescription
                    Dim FormRefNo As Long = oFormAction.UseThis_RefNo
                    Dim XMLName As String = General.Helpers.XML_Disk_Location(FormName)

                    bResult = True

                    If General.CustomerGlobal.CheckPresenterDetailsmessage() = False Then

                        bResult = False

                    End If

                    If CheckTheLicense(False, FormRefNo) = False Then

                        bResult = False

                    End If

                    If bResult Then

                        Try

                            Dim ReturnUUID As String = ""

                            ' Nothing for a DateTime is its default value, so passing that default
                            ' skips the date override.
                            If pWithDate <> Nothing Then


                                Dim Dic As Dictionary(Of String, Object) = oFormAction.Form_CH_FilerFields

                                CHFiler_PSC.AlterDateChangedTo(Dic, pWithDate)

                                oFormAction.Form_CH_FilerFields = Dic

                            End If

                            ' As in bt_eFile_Click, a True result means Create_XML put errors into
                            ' ListOfErrors. The action is still removed and the loop carries on,
                            ' and the errors are shown together after the loop.
                            If CHFiler_PSC.Create_XML(FormName, XMLName, ListOfErrors, ReturnUUID, oFormAction.FormKey, _
                                                      oFormAction.UseThis_RefNo, oFormAction.Form_CH_FilerFields, True, True) Then

                                FormActions.Remove(oFormAction)

                            Else

                                'Begin code block to remove date changed flags from PSC register

                                Dim bPSChasDIN As Boolean = False
                                Dim iPsc As Long = 0
                                Dim lFormKey As Long = 0
                                Dim iPersonKey As Long = 0
                                Dim lChangeLogRefNo As Long = 0

                                If oFormAction.Form_CH_FilerFields IsNot Nothing Then
                                    ' Reads the first PSC's IsCorporation, PersonKey and, if
                                    ' present, ChangeLogRefNo through late binding; a missing list
                                    ' or key throws into the catch below.
                                    bPSChasDIN = oFormAction.Form_CH_FilerFields("ListOfPSCs").item(0).data("IsCorporation")
                                    iPsc = oFormAction.Form_CH_FilerFields("ListOfPSCs").item(0).data("PersonKey")
                                    If oFormAction.Form_CH_FilerFields("ListOfPSCs").item(0).data.containskey("ChangeLogRefNo") Then
                                        lChangeLogRefNo = oFormAction.Form_CH_FilerFields("ListOfPSCs").item(0).data("ChangeLogRefNo")
                                    End If


                                End If

                                ' FormKey is compared as text and then converted; an empty key
                                ' leaves lFormKey at 0, which skips the flag reset below.
                                If oFormAction.FormKey <> "" Then
                                    lFormKey = oFormAction.FormKey
                                End If
                                'for new PSC added to register, no changes will have been made yet, so don`t need to remove any new flagged bits, and don`t need
                                'to enter along the lines of ClientManager_BLL.clsPSCChangeManager.UpdateTHIS_PSCs_ChangeFlags if there`s been an add, because
                                'changeflags will stay as 0. Changes set the changeflags to 1, so only need to run this object if dealing with a change to an existing
                                'PSC.
                                If lFormKey <> 0 Then
                                    Dim FltrID As Long

                                    ClientManager_BLL.clsPSCChangeManager.UpdateTHIS_PSCs_ChangeFlags(iPsc, lFormKey, bPSChasDIN, oFormAction.FormName, True, _
                                                                                                  FltrID)

                                    If lChangeLogRefNo <> 0 Then

                                        ' Must also update PSCs history to record restrictions status when forms applied to change restrictions. 

                                        Dim oCVOfficers As New ClientManager_BLL.CVOfficersBLL()

                                        Call oCVOfficers.Update_PSCs_RestrictionsRefNo(lFormKey, lChangeLogRefNo)

                                    End If

                                End If

                                'End code block to remove date changed flags from PSC register

                                FormActions.Remove(oFormAction)

                            End If

                        Catch ex As Exception

                            General.Helpers.LoadSysErrors(ListOfErrors, ex)
                            ' Uses the error form's default instance.
                            Dim Err1 As frm_Error = frm_Error
                            Err1.pMessage = ListOfErrors
                            Err1.pHeader = General_SelectedClient.ClientName & vbNewLine & FormName & ": " & FormDesc
                            Err1.ShowDialog()
                            Err1.Dispose()
                            bResult = False
                            Err1 = Nothing

                        End Try

                    End If

                    If bResult = False Then

                        ' Leaves the loop at the first failure; actions not yet reached stay in
                        ' FormActions.
                        GoTo ExitFromLoop

                    End If

                End If

            Next

ExitFromLoop:

            ' Create_XML errors reach this point with bResult still True; they are shown once and
            ' turn the result False. After a presenter, licence or exception failure bResult is
            ' already False, so collected errors are not shown again here.
            If ListOfErrors.Count > 0 Then

                If bResult Then

                    Dim ErrMessage As New frm_Error
                    ErrMessage.tb_ErrorType.WordWrap = True
                    ErrMessage.pMessage = ListOfErrors
                    ErrMessage.pHeader = General_SelectedClient.ClientName & vbNewLine & "PSC Register Commit"
                    ErrMessage.ShowDialog()
                    ErrMessage.Dispose()
                    ErrMessage = Nothing

                    bResult = False

                End If

            End If

        End If

        Return bResult

    End Function

#End Region

#Region " Timer for screen display objects "

    ''' <summary>
    ''' Waits interval seconds while pumping the message loop, so the screen repaints and the
    ''' progress bar follows elapsed milliseconds. For example, wait(5) sets Maximum to 5000 and
    ''' loops until 5000 ms have passed. DoEvents also lets other clicks run during the wait.
    ''' </summary>
    Private Sub wait(ByVal interval As Integer)

        Dim sw As New Stopwatch
        Dim int As Integer = interval * 1000
        ToolStripProgressBar1.Maximum = int
        sw.Start()
        Do While sw.ElapsedMilliseconds < int
            ToolStripProgressBar1.Value = sw.ElapsedMilliseconds
            Application.DoEvents()
        Loop

        sw.Stop()

    End Sub
#End Region

#End Region

    ''' <summary>
    ''' Applies the selection rules once the form is visible, for the row that is current after
    ''' binding. An empty grid keeps the view and email buttons that init disabled.
    ''' </summary>
    Private Sub frm_CH_FormGenerator_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        If dg_SelectFormsList.RowCount > 0 AndAlso dg_SelectFormsList.CurrentRow IsNot Nothing Then
            SetUpBySelection()
        End If
    End Sub
End Class
