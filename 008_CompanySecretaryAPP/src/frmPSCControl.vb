''' <summary>
''' Lets the user preview or save as PDF a register report for one company, identified by the
''' reference number, name and PSC flag given to the constructor or the properties. Both report
''' buttons build the same argument dictionary and selection formula from those fields, then call
''' clsViewReport.GenerateReportToView. The PDF path also passes a file path and a heading. The
''' internal-use flag is kept in m_Internal by the rb_Internal handler and is read only when a
''' button is clicked.
''' </summary>
Public Class frmPSCControl

#Region " CONSTRUCTORS "

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.Icon = My.Resources.PracticeManager
    End Sub

    ''' <summary>
    ''' Stores the company details that both report handlers read. The parameterless constructor
    ''' leaves reference 0, an empty name and no PSCs.
    ''' </summary>
    Public Sub New(ByVal pCompanyRefNo As Long, ByVal pCompanyName As String, ByVal pHasPSCs As Boolean)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.Icon = My.Resources.PracticeManager
        m_CompanyRefNo = pCompanyRefNo
        m_CompanyName = pCompanyName
        m_HasPSCs = pHasPSCs
    End Sub

#End Region

#Region " PUBLIC PROPERTIES "
    ''' <summary>
    ''' Defaults to internal use until rb_Internal changes it.
    ''' </summary>
    Private m_Internal As Boolean = True
    Private m_CompanyRefNo As Long = 0
    Private m_CompanyName As String = String.Empty
    Private m_HasPSCs As Boolean = False

    Public Property CompanyRefNo() As Long
        Get
            Return m_CompanyRefNo
        End Get
        Set(ByVal value As Long)
            m_CompanyRefNo = value
        End Set
    End Property

    Public Property CompanyName() As String
        Get
            Return m_CompanyName
        End Get
        Set(ByVal value As String)
            m_CompanyName = value
        End Set
    End Property

    Public Property HasPSCs() As Boolean
        Get
            Return m_HasPSCs
        End Get
        Set(ByVal value As Boolean)
            m_HasPSCs = value
        End Set
    End Property

#End Region

#Region " EVENTS HANDLING "

    Private Sub frmPSCControl_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.grb_RegisterState.Visible = False        'REMOVING FEATURE TO BACKDATE REGISTER   29/08/13
        ' Checking the box runs cb_CurrentYear_CheckedChanged when the state changes, which
        ' disables the up-to label and date control. The report handlers use today's date, not
        ' cc_PSCRegUpto.
        cb_CurrentYear.Checked = True


    End Sub

    Private Sub cb_CurrentYear_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cb_CurrentYear.CheckedChanged
        lbl_UpTo.Enabled = Not cb_CurrentYear.Checked
        cc_PSCRegUpto.Enabled = Not cb_CurrentYear.Checked
    End Sub

    Private Sub btn_Print_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Print.Click
        Dim clsReport As New clsViewReport
        Dim arguments As New Dictionary(Of String, Object)
        Dim pselectFormula As String = String.Empty
        Dim _ReviewDate As DateTime = Date.Today

        Try
            Me.Cursor = Cursors.WaitCursor

            arguments.Add("CompanyKey", Me.m_CompanyRefNo)

            ' The date goes to the report as formula text Date(year,month,day), with zero-padded
            ' month and day.
            arguments.Add("ReviewDate", "Date(" & Format(_ReviewDate, "yyyy,MM,dd") & ")")
            ' IIf returns an Object, so the report gets -1 for internal use, following the
            ' True-as-minus-one convention, and 0 otherwise.
            arguments.Add("InternalUse", IIf(m_Internal = True, -1, 0))
            arguments.Add("HasPSCs", Me.m_HasPSCs)

            ' With no PSCs, the report is filtered only on the company, for example
            ' "{CLIENTSTORE.Refno} = 1234". With PSCs, change-log rows dated after the ReviewDate
            ' formula are also excluded.
            If Me.m_HasPSCs = False Then
                pselectFormula = "{CLIENTSTORE.Refno} = " & Me.m_CompanyRefNo.ToString
            Else
                pselectFormula = "{CLIENTSTORE.Refno} = " & Me.m_CompanyRefNo.ToString & " and {PSC_ChangeLog.DateChanged}<= {@ReviewDate}"
            End If

            ' Same call as btn_PDF_Click, but with the export flag False and an empty file path
            ' and heading.
            clsReport.GenerateReportToView(Me.m_CompanyRefNo, Me.m_CompanyName, "PSCRegister.rpt", pselectFormula, arguments, False, "", "", False, False)

        Catch ex As Exception
            ' Any failure, including from the report call, is shown as a message. Finally restores
            ' the cursor either way.
            MsgBox(ex.Message, MsgBoxStyle.Information, "PSC Register Preview")
        Finally
            Me.Cursor = Cursors.Default
        End Try


    End Sub

    Private Sub btn_PDF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_PDF.Click
        Dim clsReport As New clsViewReport
        Dim arguments As New Dictionary(Of String, Object)
        Dim pselectFormula As String = String.Empty
        Dim _ReviewDate As DateTime = Date.Today
        Dim pdfFilename As String
        Dim pdfWithDate As String = Format(Date.Today, "yyyy-MM-dd")

        Dim meetingHeading As String = String.Empty
        Try
            Me.Cursor = Cursors.WaitCursor

            pdfFilename = General.CustomerGlobal.PDF_Folder
            ' Builds "PSC Register <company name> <yyyy-MM-dd>.pdf" in the configured PDF folder.
            ' GetFilename's result replaces this, so its return value is the path used.
            pdfFilename = IO.Path.Combine(pdfFilename, "PSC Register " & m_CompanyName & " " & pdfWithDate & ".pdf")
            pdfFilename = ClientManager_BLL.GlobalFunctions.GetFilename(pdfFilename)

            ' The heading carries the same yyyy-MM-dd date as the file name.
            meetingHeading = "PSC Register " & pdfWithDate

            arguments.Add("CompanyKey", Me.m_CompanyRefNo)
            arguments.Add("ReviewDate", "Date(" & Format(_ReviewDate, "yyyy,MM,dd") & ")")
            arguments.Add("InternalUse", IIf(m_Internal = True, -1, 0))
            arguments.Add("HasPSCs", Me.m_HasPSCs)

            If Me.m_HasPSCs = False Then
                pselectFormula = "{CLIENTSTORE.Refno} = " & Me.m_CompanyRefNo.ToString
            Else
                pselectFormula = "{CLIENTSTORE.Refno} = " & Me.m_CompanyRefNo.ToString & " and {PSC_ChangeLog.DateChanged}<= {@ReviewDate}"
            End If

            clsReport.GenerateReportToView(Me.m_CompanyRefNo, Me.m_CompanyName, "PSCRegister.rpt", pselectFormula, arguments, True, pdfFilename, meetingHeading, True, False)

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information, "PSC Register Preview")
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub btn_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Close.Click
        Me.Close()
    End Sub

    Private Sub rb_Internal_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rb_Internal.CheckedChanged
        ' Fires for both checking and unchecking, so m_Internal always mirrors the radio button.
        m_Internal = rb_Internal.Checked
    End Sub


#End Region

End Class
