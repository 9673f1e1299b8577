' The form gathers the date a confirmation statement is made up to, plus fully-paid and
' statement-of-capital flags, and hands them back through its properties. The caller sets those
' properties before showing the form. Load copies them into the controls while m_Loading is set,
' so the change handlers do not write back. After that, the handlers keep the fields in step with
' the controls. The two report buttons build a check and confirm report from the Companies House
' download held in Download, either as a preview or as a PDF that can then be recorded against the
' client's company secretarial service.
Imports ClientManager_BLL
Imports CompanySecretary_APP.CHFilerClasses

Public Class frmConfirmationStatementSetup

    ''' <summary>
    ''' True only while Load copies fields into controls; each change handler tests it so control
    ''' events raised by Load do not overwrite the caller's values.
    ''' </summary>
    Private m_Loading As Boolean = False
    ''' <summary>
    ''' A Date compared with Nothing equals Date.MinValue, so Load treats that value as "no date
    ''' supplied by the caller".
    ''' </summary>
    Private m_Date_Of_CS As Date
    Private m_FullyPaid As Boolean
    Private m_IncludeSOC As Boolean
    Private m_Download As CHFilerClasses.CompanyData
    ''' <summary>
    ''' Sent to the report wrapped in double quotes as the HDCompanyStatement parameter.
    ''' </summary>
    Private m_CompanyStatement As String = String.Empty
    Private m_CompanyLog As DataTable = Nothing
    Private m_PSCs As DataTable = Nothing
    Private m_ListOfPSCs As List(Of CHFiler.PSCData)
    ''' <summary>
    ''' Cleared and refilled by SetUpData; the read-only property hands out this same list instance.
    ''' </summary>
    Private m_FormActions As New List(Of General.FormAction)
    ''' <summary>
    ''' No setter exists here; the form only passes this field to ProcessConfirmationStatement in
    ''' SetUpData.
    ''' </summary>
    Private m_PaperOnly As Boolean = False
    Private WithEvents frmCLAE As frmPSCsWithChangeLogAfterEvents

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.Icon = My.Resources.PracticeManager

    End Sub

    Public Property DateCSMadeUpto() As Date
        Get
            Return Me.m_Date_Of_CS
        End Get
        Set(ByVal value As Date)
            Me.m_Date_Of_CS = value
        End Set
    End Property

    Public Property FullyPaid() As Boolean
        Get
            Return Me.m_FullyPaid
        End Get
        Set(ByVal value As Boolean)
            Me.m_FullyPaid = value
        End Set
    End Property

    Public Property IncludeSOC() As Boolean
        Get
            Return Me.m_IncludeSOC
        End Get
        Set(ByVal value As Boolean)
            Me.m_IncludeSOC = value
        End Set
    End Property

    Public Property Download() As CompanyData
        Get
            Return Me.m_Download
        End Get
        Set(ByVal value As CompanyData)
            Me.m_Download = value
        End Set
    End Property

    Public Property CompanyStatement() As String
        Get
            Return Me.m_CompanyStatement
        End Get
        Set(ByVal value As String)
            Me.m_CompanyStatement = value
        End Set
    End Property

    Public Property PSCData() As List(Of CHFiler.PSCData)
        Get
            Return Me.m_ListOfPSCs
        End Get
        Set(ByVal value As List(Of CHFiler.PSCData))
            Me.m_ListOfPSCs = value
        End Set
    End Property

    Public ReadOnly Property FormActions() As List(Of General.FormAction)
        Get
            Return Me.m_FormActions
        End Get
    End Property

    Public ReadOnly Property PaperOnly() As Boolean
        Get
            Return Me.m_PaperOnly
        End Get
    End Property

    Private Sub frmConfirmationStatementSetup_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        'Set in the controls from the class variables.
        Me.m_Loading = True

        ' The checkbox rules below run only when the caller supplied a date; otherwise the
        ' checkboxes keep their designer state.
        If Me.m_Date_Of_CS <> Nothing Then

            cc_DateOfCS.Value = Me.m_Date_Of_CS
            cc_DateOfCS.Text = CStr(Me.m_Date_Of_CS)

            ' Each Type test is lower-cased, so a type of "LLP" or "Charity" also matches. Both
            ' boxes are then disabled and unticked, but m_FullyPaid and m_IncludeSOC keep the
            ' caller's values, because m_Loading blocks the handlers.
            If General_SelectedClient.Type.ToLower.Contains("no share") OrElse General_SelectedClient.Type.ToLower.Contains("guarantee") OrElse General_SelectedClient.Type.ToLower.Contains("charit") OrElse General_SelectedClient.Type.ToLower.Contains("llp") Then
                Me.cb_FullyPaid.Enabled = False
                Me.cb_IncludeSOC.Enabled = False
                Me.cb_FullyPaid.Checked = False
                Me.cb_IncludeSOC.Checked = False
            Else
                Me.cb_FullyPaid.Enabled = True
                Me.cb_FullyPaid.Checked = Me.m_FullyPaid
                Me.cb_IncludeSOC.Checked = Me.m_IncludeSOC
                ' A statement of capital that arrives already requested is locked on. An unticked
                ' box stays enabled, so the user can add it but cannot remove a preset one.
                Me.cb_IncludeSOC.Enabled = Not Me.m_IncludeSOC
            End If

        Else
            ' Adopt the control's default so DateCSMadeUpto returns a real date even if the user
            ' never touches the picker.
            Me.m_Date_Of_CS = cc_DateOfCS.Value
        End If

        Me.m_Loading = False

    End Sub

    Private Sub cc_DateOfCS_ValueChanged(sender As Object, e As EventArgs) Handles cc_DateOfCS.ValueChanged
        If Not Me.m_Loading Then
            Me.m_Date_Of_CS = cc_DateOfCS.Value
        End If
    End Sub

    Private Sub cb_FullyPaid_CheckedChanged(sender As Object, e As EventArgs) Handles cb_FullyPaid.CheckedChanged
        If Not Me.m_Loading Then
            Me.m_FullyPaid = cb_FullyPaid.Checked
        End If
    End Sub

    Private Sub cb_IncludeSOC_CheckedChanged(sender As Object, e As EventArgs) Handles cb_IncludeSOC.CheckedChanged
        If Not Me.m_Loading Then
            Me.m_IncludeSOC = cb_IncludeSOC.Checked
        End If
    End Sub

    Private Sub cc_DateOfCS_Enter(sender As Object, e As EventArgs) Handles cc_DateOfCS.Enter
        ' Validating only ever sets the error text, so entering the control is the one place it is
        ' cleared; leaving again re-runs the checks against the new value.
        ep_CSSetup.SetError(cc_DateOfCS, String.Empty)
    End Sub

    ''' <summary>
    ''' Only an error icon is set, and e.Cancel is never set, so focus can still leave. OK reads
    ''' the error text and keeps the dialog open while the date is out of range.
    ''' </summary>
    Private Sub cc_DateOfCS_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles cc_DateOfCS.Validating
        If cc_DateOfCS.Value > Date.Today Then
            ep_CSSetup.SetError(cc_DateOfCS, "Date of the Confirmation Statement cannot be in the future.")
        ElseIf cc_DateOfCS.Value < New Date(2016, 6, 30) AndAlso Not ModGlobal.PMUseTestGateway Then
            ep_CSSetup.SetError(cc_DateOfCS, "Date of the Confirmation Statement cannot be before 30/06/2016.")
        End If
    End Sub

    Private Sub btn_OK_Click(sender As Object, e As EventArgs) Handles btn_OK.Click
        ' With error text present nothing happens here, and the form stays open until the date is
        ' corrected.
        If String.IsNullOrEmpty(ep_CSSetup.GetError(cc_DateOfCS)) Then Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub btn_PreviewCNC_Click(sender As Object, e As EventArgs) Handles btn_PreviewCNC.Click
        ProduceCheckAndConfirmReport(False)
    End Sub

    Private Sub btn_PDFCNC_Click(sender As Object, e As EventArgs) Handles btn_PDFCNC.Click
        ProduceCheckAndConfirmReport(True)
    End Sub

#Region "Check & Confirm preview/PDF/Save"
    ''' <summary>
    ''' Every text parameter is wrapped in literal double quotes before it is added, while the two
    ''' unidentified-statement counts go in as numbers. With no download, only a message is shown.
    ''' </summary>
    Private Sub ProduceCheckAndConfirmReport(ByVal ToPDF As Boolean)

        Dim objView As New clsViewReport
        Dim params As New Dictionary(Of String, Object)
        Dim objPSCManager As New CHFiler.CHFiler_PSCCompanyDownloadManager
        Dim StatementCount As Long = 0
        Dim CHUnidentified As Long = 0
        Dim HDESComparison As String = String.Empty
        ' Starts as Nothing; String.IsNullOrEmpty treats that the same as empty, so the first
        ' non-empty SIC code found becomes the start of the list.
        Dim sSIC As String

        Try

            If Me.m_Download IsNot Nothing Then 'we have a download to work on

                With params

                    .Add("CompanyKey", General_SelectedClient.RefNo)
                    ' Both date parameters come from the picker's current value in dd/MM/yyyy
                    ' form, not from m_Date_Of_CS.
                    .Add("ReviewDate", """" & Format(Me.cc_DateOfCS.Value, "dd/MM/yyyy") & """")
                    .Add("CHCompanyName", """" & StrConv(GlobalFunctions.ReplaceXMLEntities(Me.m_Download.Get_AR_CompanyDetails.CompanyName), VbStrConv.ProperCase) & """")
                    .Add("CHRegistrationNumber", """" & Me.m_Download.Get_AR_CompanyDetails.CompanyNumber & """")
                    .Add("CHPlaceOfReg", """" & GlobalFunctions.ReplaceXMLEntities(Me.m_Download.Get_AR_CompanyDetails.PlaceOfReg) & """")
                    .Add("HDCSDate", """" & Format(Me.cc_DateOfCS.Value, "dd/MM/yyyy") & """")
                    .Add("HDCompanyStatement", """" & Me.m_CompanyStatement & """")

                    'also SIC now - either comma or hash separated - should deal with both.

                    If String.IsNullOrEmpty(Me.m_Download.Get_AR_CompanyDetails.SIC1) = False Then
                        sSIC = Me.m_Download.Get_AR_CompanyDetails.SIC1
                    End If

                    ' SIC1 to SIC4 are joined with "#" in order, skipping empty ones: SIC1
                    ' "62020", SIC2 empty, SIC3 "70229" gives "62020#70229".
                    If String.IsNullOrEmpty(Me.m_Download.Get_AR_CompanyDetails.SIC2) = False Then
                        If String.IsNullOrEmpty(sSIC) = False Then
                            sSIC &= "#" & Me.m_Download.Get_AR_CompanyDetails.SIC2
                        Else
                            sSIC = Me.m_Download.Get_AR_CompanyDetails.SIC2
                        End If
                    End If

                    If String.IsNullOrEmpty(Me.m_Download.Get_AR_CompanyDetails.SIC3) = False Then
                        If String.IsNullOrEmpty(sSIC) = False Then
                            sSIC &= "#" & Me.m_Download.Get_AR_CompanyDetails.SIC3
                        Else
                            sSIC = Me.m_Download.Get_AR_CompanyDetails.SIC3
                        End If
                    End If

                    If String.IsNullOrEmpty(Me.m_Download.Get_AR_CompanyDetails.SIC4) = False Then
                        If String.IsNullOrEmpty(sSIC) = False Then
                            sSIC &= "#" & Me.m_Download.Get_AR_CompanyDetails.SIC4
                        Else
                            sSIC = Me.m_Download.Get_AR_CompanyDetails.SIC4
                        End If
                    End If

                    ' With no SIC codes at all, the parameter is just a pair of quotes.
                    If String.IsNullOrEmpty(sSIC) = False Then
                        .Add("CHSICCodes2", """" & sSIC & """")
                    Else
                        .Add("CHSICCodes2", """" & String.Empty & """")
                    End If

                    ' HDESComparison stays empty unless the download has PSCs and a PSC list and
                    ' its statement is not noStatement. In that case the statement's enum name is
                    ' translated to a ref no and the stored "Statement" text for that ref is used.
                    If Me.m_Download.PSCs Is Nothing = False AndAlso Me.m_Download.PSCs.PSC Is Nothing = False AndAlso Me.m_Download.PSCs.CompanyStatement <> CHFilerClasses.StatementLinkType.noStatement Then
                        HDESComparison = CStr(clsConditionManager.GetStatementByRefNo(clsConditionManager.TranslateStatement_CHStringToRefNo(Me.m_Download.PSCs.CompanyStatement.ToString, False, True))("Statement"))
                    End If

                    .Add("CHCompanyStatement", """" & HDESComparison & """")

                    If Me.m_Download.RegisteredOfficeAddress IsNot Nothing Then

                        Dim ROAddress As CHFilerClasses.UKAddressType = Me.m_Download.RegisteredOfficeAddress

                        Dim CHAddress As String = String.Empty

                        ' Premise, Street, Thoroughfare, PostTown, County and Postcode are each
                        ' trimmed and joined with "#", skipping Nothing or empty parts: only
                        ' Premise "P" and Postcode "Q" gives "P#Q". Emptiness is tested before
                        ' trimming, so a Street of spaces adds an empty segment, giving "P##Q".
                        With ROAddress

                            If .Premise IsNot Nothing AndAlso String.IsNullOrEmpty(.Premise) = False Then
                                CHAddress = .Premise.Trim
                            End If

                            If .Street IsNot Nothing AndAlso String.IsNullOrEmpty(.Street) = False Then
                                If CHAddress.Length = 0 Then
                                    CHAddress = .Street.Trim
                                Else
                                    CHAddress = CHAddress & "#" & .Street.Trim
                                End If
                            End If

                            If .Thoroughfare IsNot Nothing AndAlso String.IsNullOrEmpty(.Thoroughfare) = False Then
                                If CHAddress.Length = 0 Then
                                    CHAddress = .Thoroughfare.Trim
                                Else
                                    CHAddress = CHAddress & "#" & .Thoroughfare.Trim
                                End If
                            End If

                            If .PostTown IsNot Nothing AndAlso String.IsNullOrEmpty(.PostTown) = False Then
                                If CHAddress.Length = 0 Then
                                    CHAddress = .PostTown.Trim
                                Else
                                    CHAddress = CHAddress & "#" & .PostTown.Trim
                                End If
                            End If

                            If .County IsNot Nothing AndAlso String.IsNullOrEmpty(.County) = False Then
                                If CHAddress.Length = 0 Then
                                    CHAddress = .County.Trim
                                Else
                                    CHAddress = CHAddress & "#" & .County.Trim
                                End If
                            End If

                            If .Postcode IsNot Nothing AndAlso String.IsNullOrEmpty(.Postcode) = False Then
                                If CHAddress.Length = 0 Then
                                    CHAddress = .Postcode.Trim
                                Else
                                    CHAddress = CHAddress & "#" & .Postcode.Trim
                                End If
                            End If

                        End With

                        .Add("CHAddress", """" & CHAddress & """")

                    Else
                        .Add("CHAddress", """" & String.Empty & """")
                    End If

                    ' CompanyKey and Download are both set before UnidentifiedStatementCount is
                    ' read. CHUnidentifieds counts statements in the download, and HDUnidentifieds
                    ' counts the active ones held for the client.
                    objPSCManager.CompanyKey = General_SelectedClient.RefNo
                    objPSCManager.Download = Me.m_Download
                    CHUnidentified = objPSCManager.UnidentifiedStatementCount
                    StatementCount = clsConditionManager.CountActiveUnidentifiedStatements(General_SelectedClient.RefNo)
                    clsPSCChangeManager.CountProcessedUnidentifieds(General_SelectedClient.RefNo)

                    .Add("CHUnidentifieds", CHUnidentified)
                    .Add("HDUnidentifieds", StatementCount)

                End With

                If ToPDF Then 'outputting PDF 

                    ' The PDF folder comes from the COSEC "PDF" setting, or else from the CM+
                    ' DataPath with "PDF\" appended. A trailing backslash is ensured in either
                    ' case, and if both settings are empty the user is asked to set a destination.
                    Dim mPDFPath As String = GetSetting("COSEC", "Controls", "PDF", "")

                    If String.IsNullOrEmpty(mPDFPath) Then

                        mPDFPath = GetSetting("CM+", "Controls", "DataPath", "")

                        If String.IsNullOrEmpty(mPDFPath) = False Then

                            If mPDFPath.EndsWith("\") = False Then mPDFPath &= "\"

                            mPDFPath &= "PDF\"

                        End If

                    Else

                        If mPDFPath.EndsWith("\") = False Then
                            mPDFPath &= "\"
                        End If

                    End If

                    If String.IsNullOrEmpty(mPDFPath) = False Then

                        Dim mDesc As String = "Confirmation Statement check and confirm report at " & Format(Date.Now, "dd/MM/yyyy HH:mm:ss")
                        ' The file name carries the time to the second with hyphens, because
                        ' Windows file names cannot hold the colons used in the description.
                        Dim mFilePath As String = mPDFPath & "Check And Confirm " & Format(Date.Now, "yyyy-MM-dd HH-mm-ss") & ".pdf"

                        objView.GenerateReportToView(General_SelectedClient.RefNo, General_SelectedClient.ClientName, "CheckAndConfirm.rpt", "{CLIENTSTORE.Refno}={@CompanyKey}", params, True, mFilePath, mDesc, False, True)


                        ' Answering Yes does not regenerate anything; SaveThePDF only records the
                        ' already written file against the client's service.
                        If MsgBox("Would you like to save the Confirmation Statement check and confirm report to the client?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Check And Confirm") = MsgBoxResult.Yes Then

                            Application.DoEvents()

                            SaveThePDF(mFilePath, mDesc)

                        End If

                        Application.DoEvents()

                    Else
                        MsgBox("Please set the PDF destination in options.", MsgBoxStyle.Information, "PDF Destination")
                    End If

                Else 'preview

                    objView.GenerateReportToView(General_SelectedClient.RefNo, General_SelectedClient.ClientName, "CheckAndConfirm.rpt", "{CLIENTSTORE.Refno}={@CompanyKey}", params, False, "", "", False, False)

                End If

            Else
                MsgBox("Please perform a Companies House Data Check before attempting to view the check and confirm report.", MsgBoxStyle.Information, "Check and Confirm")
                Application.DoEvents()
            End If

        Catch ex As Exception

            ' Rethrown with its stack intact; nothing in the click handlers catches it.
            Throw

        Finally

            params = Nothing
            objView = Nothing

        End Try

    End Sub
#End Region
#Region "Confirmation Statement Preparation"
    ''' <summary>
    ''' Clears m_FormActions first so repeated calls do not accumulate actions, then lets the
    ''' factory fill it for the client and the picker's date. Any exception is shown as a message
    ''' and turns into a False result instead of propagating.
    ''' </summary>
    Private Function SetUpData() As Boolean

        Application.DoEvents()

        Dim mRtn As Boolean = False
        Dim objFactory As New General_ChangesFactory

        Me.m_FormActions.Clear()

        Try

            objFactory.ProcessConfirmationStatement(General_SelectedClient.RefNo, Me.m_FormActions, Me.m_PaperOnly, Me.cc_DateOfCS.Value)

            mRtn = True

        Catch ex As Exception

            mRtn = False

            MsgBox(ex.Message, MsgBoxStyle.Information, "ConfirmationSetUp:SetUpData")

        Finally

            objFactory = Nothing

        End Try

        Return mRtn

    End Function

    ''' <summary>
    ''' Finds the client's services named "company secretarial", compared case-insensitively, picks
    ''' one as described in the loop below, and saves a PDF record pointing at pFilepath for the
    ''' current user. Errors are shown in a message box and not rethrown.
    ''' </summary>
    Private Sub SaveThePDF(pFilepath As String, pDescription As String)

        Dim myservices As List(Of clsService) = Nothing
        Dim cosecS As List(Of clsService) = Nothing
        Dim thisService As clsService = Nothing
        Dim thisServiceItem As clsServiceItem = Nothing

        Dim mPDF As New ClsPDFItems

        Try


            'ok, lets find out the COSEC service for the client
            '--------------------------------------------------

            myservices = clsServiceManager.GetServicesForClient(General_SelectedClient.RefNo)

            If myservices IsNot Nothing AndAlso myservices.Count > 0 Then

                cosecS = myservices.FindAll(Function(x) x.Name.ToLower = "company secretarial")

                If cosecS IsNot Nothing AndAlso cosecS.Count > 0 Then

                    For Each s As clsService In cosecS

                        ' The first incomplete service with a nonzero ref whose item has Lanviria
                        ' set is used. If none matches, nothing is saved and no message is shown.
                        If s.ServiceRefNo <> 0 AndAlso Not s.Complete Then

                            thisServiceItem = New clsServiceItem(s.ServiceRefNo)

                            If thisServiceItem IsNot Nothing AndAlso thisServiceItem.Lanviria Then

                                thisService = s
                                Exit For

                            End If

                        End If

                    Next

                End If

            End If

            ' Stays Nothing unless the loop found a match, in which case nothing is saved.
            If Not thisService Is Nothing Then

                With mPDF
                    .AssignedTo = ClsUser.sUserCode
                    .ClientNo = General_SelectedClient.RefNo
                    ' DateAdded is stored as today's date in the current culture's short date
                    ' text.
                    .DateAdded = Date.Today.ToShortDateString
                    .Description = pDescription
                    .ServiceName = thisService.Name
                    .ServiceRefno = thisService.RefNo
                    .Path = pFilepath

                End With

                mPDF.Save()

            End If

        Catch ex As Exception

            MsgBox("An error has occurred." & vbNewLine & vbNewLine & ex.Message, MsgBoxStyle.Critical, "frmConfirmationStatementSetup:SaveThePDF")

        Finally

            myservices = Nothing

            cosecS = Nothing

            thisService = Nothing

            mPDF = Nothing

            thisServiceItem = Nothing

        End Try


    End Sub

#End Region

    ''' <summary>
    ''' Only the PDF button depends on a download here. Preview stays enabled and relies on
    ''' ProduceCheckAndConfirmReport to show a message when Download is Nothing. The two labels are
    ''' toggled so that only one of them stays visible.
    ''' </summary>
    Private Sub frmConfirmationStatementSetup_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        '.........
        '... handle PDF
        '.........
        If Me.m_Download Is Nothing Then
            btn_PDFCNC.Enabled = False
            lbl_BlurbCNC.Visible = False
        Else
            btn_PDFCNC.Enabled = True
            lbl_DisabledCNC.Visible = False
        End If
        
    End Sub

    Private Sub btn_Close_Click(sender As Object, e As EventArgs) Handles btn_Close.Click

    End Sub
End Class
