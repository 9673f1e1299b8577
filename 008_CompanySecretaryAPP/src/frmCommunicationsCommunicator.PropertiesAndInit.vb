' Holds the settable state and load-time setup for the communication editor form: callers fill the
' public properties (an existing Communication, client identity, lookup tables, client ID lists)
' before the form is shown, and each property simply reads or writes a private field. On Load,
' Init binds the lookup combos and then UpdateDisplay, which either sets defaults for a new
' communication (Communication is Nothing) or copies the existing communication's fields into the
' controls. When client IDs were passed in, Init then processes them and shows their details. On
' closing, an existing communication with m_Saved still False goes through Save(True), and a
' Cancel result keeps the form open.
Option Strict On
Imports ClientManager_BLL
Imports ClientManager_DAL

Partial Public Class frmCommunicationsCommunicator
    Inherits System.Windows.Forms.Form

    Public Property ContactTable As ds_ClientManager.ContactDataTable
        Get
            Return m_contactTable
        End Get
        Set(ByVal value As ds_ClientManager.ContactDataTable)
            m_contactTable = value
        End Set
    End Property

    Public Property ClientstoreTable As ds_ClientManager.ClientStoreDataTable
        Get
            Return m_clientstoreTable
        End Get
        Set(ByVal value As ds_ClientManager.ClientStoreDataTable)
            m_clientstoreTable = value
        End Set
    End Property

    Public Property CompanyTable As ds_ClientManager.ClientCompanyFieldsDataTable
        Get
            Return m_companyTable
        End Get
        Set(ByVal value As ds_ClientManager.ClientCompanyFieldsDataTable)
            m_companyTable = value
        End Set
    End Property

    ''' <summary>
    ''' Typed as a plain DataTable, unlike the three strongly typed ds_ClientManager tables above.
    ''' </summary>
    Public Property IndividualTable As DataTable
        Get
            Return m_individualTable
        End Get
        Set(ByVal value As DataTable)
            m_individualTable = value
        End Set
    End Property

    ''' <summary>
    ''' When True, UpdateDisplay hides the reminder button as its last step.
    ''' </summary>
    Public Property FromTask As Boolean
        Get
            Return m_FromTask
        End Get
        Set(ByVal value As Boolean)
            m_FromTask = value
        End Set
    End Property

    Public Property Client_No As Long
        Get
            Return m_Client_No
        End Get
        Set(ByVal value As Long)
            m_Client_No = value
        End Set
    End Property

    Public Property Communicator As clsCommunicationCommunicator
        Get
            Return m_Communicator
        End Get
        Set(ByVal value As clsCommunicationCommunicator)
            m_Communicator = value
        End Set
    End Property

    ''' <summary>
    ''' Nothing means a new communication; UpdateDisplay, InitButtonBar and FormClosing all branch
    ''' on this.
    ''' </summary>
    Public Property Communication As absCommunication
        Get
            Return m_Communication
        End Get
        Set(ByVal value As absCommunication)
            m_Communication = value
        End Set
    End Property

    Public Property ClientID As String
        Get
            Return m_ClientID
        End Get
        Set(ByVal value As String)
            m_ClientID = value
        End Set
    End Property

    Public Property ClientName As String
        Get
            Return m_ClientName
        End Get
        Set(ByVal value As String)
            m_ClientName = value
        End Set
    End Property

    ''' <summary>
    ''' Backed by m_RepID, not a field named after the property.
    ''' </summary>
    Public Property ClientRepID As String
        Get
            Return m_RepID
        End Get
        Set(ByVal value As String)
            m_RepID = value
        End Set
    End Property

    Public Property ClientOpenspaceUsername As String
        Get
            Return m_OSUsername
        End Get
        Set(ByVal value As String)
            m_OSUsername = value
        End Set
    End Property

    ''' <summary>
    ''' Init processes these only when the list is non-null and has at least one entry.
    ''' </summary>
    Public Property ClientIDs As List(Of Long)
        Get
            Return m_ClientIDs
        End Get
        Set(ByVal value As List(Of Long))
            m_ClientIDs = value
        End Set
    End Property

    Public Property ClientsExtra As List(Of stcSelectedClients)
        Get
            Return m_SelectedExtra
        End Get
        Set(ByVal value As List(Of stcSelectedClients))
            m_SelectedExtra = value
        End Set
    End Property

    ''' <summary>
    ''' Only an existing communication that has not been saved is passed to Save(True); a new one
    ''' closes without this check.
    ''' </summary>
    Private Sub frmCommunicationsCommunicator_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Me.Cursor = Cursors.Default
        If m_Communication IsNot Nothing Then
            If m_Saved = False Then
                Dim msg = Save(True)
                ' Setting e.Cancel aborts the close, so the form stays open when Save returns
                ' DialogResult.Cancel.
                If msg = Windows.Forms.DialogResult.Cancel Then e.Cancel = True
            End If
        End If
    End Sub

    Private Sub frmCommunicationsCommunicator_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Init()
    End Sub

    Private Sub Init()
        ' The combos must have their data sources and value members bound before UpdateDisplay
        ' sets SelectedValue on them, so this order matters.
        InitComboBoxes()
        UpdateDisplay()

        If m_ClientIDs IsNot Nothing Then
            If m_ClientIDs.Count > 0 Then
                ' The no-email selection is cleared first so ProcessClients builds it from this
                ' client list alone.
                m_SelectedNoEmail.Clear()
                ProcessClients()
                SetDisplayString("")
                SetErrorLabel()
                ShowClientDetails()
            End If
        End If
        lbl_MailMergeStatus.Text = ""
    End Sub

    Private Sub UpdateDisplay()
        If m_Communication Is Nothing Then
            tb_ClientNo.Text = SetClientName()
            cbo_Direction.SelectedValue = "Out"
            cbo_Priority.SelectedValue = "Low"
            cbo_Status.SelectedValue = "Open"
            ' A new communication defaults to the logged-in user, matched against the staff
            ' combo's Code value member.
            cbo_Staff.SelectedValue = ClsUser.SystemUser.Code
            lblStatus.Text = String.Empty
            lblStatus.Visible = False

            rbtn_EmailPreview.Visible = False

            ' lbl_SalutaionDefault, tb_SalutaionDefault, rbtn_Salutation
            lbl_SalutaionDefault.Visible = False
            tb_SalutaionDefault.Visible = False
            rbtn_Salutation.Visible = False

        Else
            With m_Communication

                m_Client_No = .ClientNo
                cbo_Direction.SelectedValue = .Direction
                cbo_Priority.SelectedValue = .Priority
                cbo_Status.SelectedValue = .Status

                tb_CommunicationType.Text = .Type
                ' A DateOf equal to #12:00:00 AM# (Date.MinValue) counts as unset and shows
                ' today's date instead.
                cbo_DateOf.Value = CDate(IIf(.DateOf = #12:00:00 AM#, Today, .DateOf))
                cbo_EmailAddress.Text = .EmailAddress
                ' The address is also kept in m_SelectedEmail, separate from the combo text, which
                ' the user can edit.
                m_SelectedEmail = .EmailAddress
                cbo_SubjectType.SelectedValue = .SubjectType

                cbo_Staff.SelectedValue = .Staff
                cbo_Subject.Text = .Subject
                tb_Job.Text = .Job

                ' A memo beginning with an RTF header is loaded as rich text, otherwise as plain
                ' text; m_OriginMemo is read back from the control so it matches the control's own
                ' form of the same content.
                If .Memo.StartsWith("{\rtf") Then
                    rtb_Memo.Rtf = .Memo
                    m_OriginMemo = rtb_Memo.Rtf
                Else
                    rtb_Memo.Text = .Memo
                    m_OriginMemo = rtb_Memo.Text
                End If

                'backward compatibility
                If m_Client_No <= 0 Then   ' No Clientno
                    tb_ClientNo.Visible = False
                    cbo_ClientIDs.Visible = True
                    btn_SearchClients.Visible = True
                    m_ClientID = String.Empty

                Else
                    tb_ClientNo.Visible = True
                    cbo_ClientIDs.Visible = False
                    btn_SearchClients.Visible = False
                    tb_ClientNo.Text = SetClientName()
                    m_ClientID = .ClientID
                    m_MergeSet = .MailMerge
                End If

                UpdateAttachmentButton()
                UpdateReminderButton()

                ' Email-only controls are shown when Type equals "email" in any letter case.
                rbtn_EmailPreview.Visible = m_Communication.Type.ToLower = "email"
                lbl_SalutaionDefault.Visible = m_Communication.Type.ToLower = "email"
                tb_SalutaionDefault.Visible = m_Communication.Type.ToLower = "email"
                rbtn_Salutation.Visible = m_Communication.Type.ToLower = "email"

                lbl_SalutaionDefault.Visible = m_Communication.Type.ToLower = "email"
                tb_SalutaionDefault.Visible = m_Communication.Type.ToLower = "email"

                ' Only emails and letters get a status line; any other type hides the status and
                ' the signature picker.
                If m_Communication.Type.ToLower = "email" OrElse m_Communication.Type.ToLower = "letter" Then
                    Dim sent As String
                    If m_Communication.Type.ToLower = "email" Then
                        sent = "sent"
                    Else
                        sent = "created"
                    End If

                    ' An unset ProcessedDate (Date.MinValue) means not yet processed, so an
                    ' outgoing item shows "Draft."; once processed, an outgoing letter reads e.g.
                    ' "This letter was created on dd/MM/yyyy." and an email uses "sent". Incoming
                    ' items show no status either way.
                    If m_Communication.ProcessedDate.Equals(Date.MinValue) Then
                        If m_Communication.Direction.ToLower = "out" Then
                            lblStatus.BackColor = Color.LightGreen
                            lblStatus.ForeColor = Color.Black
                            lblStatus.Text = "Draft."
                            lblStatus.Visible = True
                        Else
                            lblStatus.Text = String.Empty
                            lblStatus.Visible = False
                        End If

                    Else
                        If m_Communication.Direction.ToLower = "out" Then
                            lblStatus.BackColor = SystemColors.GradientInactiveCaption
                            lblStatus.ForeColor = Color.Black
                            lblStatus.Text = String.Format("This {0} was {1} on {2}.", m_Communication.Type.ToLower, sent, Format(CDate(m_Communication.ProcessedDate), "dd/MM/yyyy"))
                            lblStatus.Visible = True
                        Else
                            lblStatus.Text = String.Empty
                            lblStatus.Visible = False
                        End If
                    End If

                Else
                    lblStatus.Text = String.Empty
                    lblStatus.Visible = False
                    cbo_Signature.Visible = False
                    lbl_Signature.Visible = False

                End If

            End With

        End If

        InitButtonBar()
        InitFonts()
        ' Only an existing communication has a Type to select; alignment is reset to Left in both
        ' cases.
        If m_Communication IsNot Nothing Then RadioType(m_Communication.Type)
        RadioAligment(HorizontalAlignment.Left)

        GetEmailsForSelected(False, False)

        ' Runs after InitButtonBar and the reminder caption update, so it overrides both.
        If m_FromTask Then btn_Reminder.Visible = False
    End Sub

    ''' <summary>
    ''' Caption carries the count, e.g. three attachments give "Attachments(3)"; m_Communication
    ''' must be non-null, which holds because only the existing-communication branch calls this.
    ''' </summary>
    Private Sub UpdateAttachmentButton()
        If m_Communication.Attachments.Count > 0 Then
            btn_Attach.Text = String.Format("Attachments({0})", m_Communication.Attachments.Count)
        Else
            btn_Attach.Text = "Attachments"
        End If
    End Sub

    ''' <summary>
    ''' The caption shows "(set)" whenever the factory finds a task linked to this communication.
    ''' </summary>
    Private Sub UpdateReminderButton()
        Dim pTask = clsCommunicationFactory.GetMatchingTaskForCommunication(m_Communication)

        If pTask IsNot Nothing Then
            btn_Reminder.Text = "Reminder(set)"
        Else
            btn_Reminder.Text = "Reminder"
        End If
    End Sub

    ''' <summary>
    ''' Builds "ID : Name" when both are known, e.g. ID "C001" and name "Smith" give "C001 : Smith".
    ''' If the name is empty it is looked up by the communication's ClientNo, or by m_Client_No when
    ''' non-zero, cached in m_ClientName, and returned alone, so the ID is dropped in that case.
    ''' </summary>
    Private Function SetClientName() As String
        Dim clientname = String.Empty

        If Not String.IsNullOrEmpty(m_ClientID) Then
            clientname = m_ClientID
        End If

        If Not String.IsNullOrEmpty(m_ClientName) Then
            If Not String.IsNullOrEmpty(clientname) Then
                clientname &= " : " & m_ClientName
            Else
                clientname = m_ClientName
            End If

        ElseIf m_Communication IsNot Nothing Then
            m_ClientName = ClientStoreBLL.GetClientNameFromRefno(m_Communication.ClientNo)
            clientname = m_ClientName

        ElseIf Not m_Client_No = 0 Then
            m_ClientName = ClientStoreBLL.GetClientNameFromRefno(m_Client_No)
            clientname = m_ClientName
        End If

        Return clientname
    End Function

    ''' <summary>
    ''' A new communication enables the listed buttons by name; an existing one takes its button
    ''' states from SetTheRibbonButtons.
    ''' </summary>
    Private Sub InitButtonBar()
        ' A new Communication we can print templates, attach & process.
        If m_Communication Is Nothing Then
            SetEnabledOnButtonBarButtonsTo(True, New String() {"btn_Print", "btn_Templates", "btn_Attachment", "btn_Process", "btn_Process2"})
        Else
            'existing communication
            SetTheRibbonButtons()
        End If

    End Sub

    Private Sub InitComboBoxes()
        ' The three-letter codes select which lookup list clsOptionsManager returns.
        Dim statuss = clsOptionsManager.GetLookupList("SCS")
        Dim subjects = clsOptionsManager.GetLookupList("SJT")
        Dim subjectType = clsOptionsManager.GetLookupList("SBJ")
        Dim staffList = clsOptionsManager.GetSimpleUsersList()

        'set our signature url
        m_SignaturePath = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)

        ' "None" is added first and index 0 is selected at the end, so it is the default; if
        ' either folder is missing, it is the only entry.
        cbo_Signature.Items.Add("None")
        ' a path to the signatures 
        If IO.Directory.Exists(m_SignaturePath) Then
            m_SignaturePath = System.IO.Path.Combine(m_SignaturePath, "Microsoft", "Signatures")
            If IO.Directory.Exists(m_SignaturePath) Then
                'get the files and load the combo
                m_SignaturePath = Utility.SetDirPath(m_SignaturePath)
                Dim files = IO.Directory.GetFiles(m_SignaturePath)
                For i = 0 To files.Count - 1
                    Dim FileName As String = IO.Path.GetFileName(files(i))
                    ' The name is cut at its first dot and duplicates skipped, so "Work.htm",
                    ' "Work.rtf" and "Work.txt" give one "Work" entry.
                    Dim nPosition = InStr(FileName, ".")
                    If nPosition > 0 Then FileName = Microsoft.VisualBasic.Left(FileName, nPosition - 1)
                    If cbo_Signature.Items.Contains(FileName) = False Then
                        cbo_Signature.Items.Add(FileName)
                    End If
                Next
            End If
        End If
        cbo_Signature.SelectedIndex = 0

        ' hook up the combo Statuss
        cbo_Status.DataSource = statuss
        ' Status and subject type use DESCRIPTION as both text and value, so selection by stored
        ' text works.
        cbo_Status.DisplayMember = "DESCRIPTION"
        ' The communication keeps the text of its status and subject type (FormControlsToClass), so
        ' UpdateDisplay selects them by that text.
        cbo_Status.ValueMember = "DESCRIPTION"
        'hook up subjects
        cbo_Subject.DataSource = subjects
        cbo_Subject.DisplayMember = "DESCRIPTION"
        ' The subject's value member is CODE, but UpdateDisplay sets this combo through Text
        ' rather than SelectedValue.
        cbo_Subject.ValueMember = "CODE"
        'hook the subject type
        cbo_SubjectType.DataSource = subjectType
        cbo_SubjectType.DisplayMember = "DESCRIPTION"
        cbo_SubjectType.ValueMember = "DESCRIPTION"

        'hook up staff
        cbo_Staff.DataSource = staffList
        cbo_Staff.DisplayMember = "Name"
        ' Staff selection works by user Code, both for the default user and a communication's
        ' stored Staff value.
        cbo_Staff.ValueMember = "Code"

        ' Must run after the lookups because Init's later client processing depends on the form
        ' being set up.
        SetUpClientIDDatatable()

    End Sub

    Private Sub InitFonts()
        ' set us on the font drop downs
        Dim fonts As New Drawing.Text.InstalledFontCollection()
        ' Fills the font combo with every installed family name.
        For Each font As Drawing.FontFamily In fonts.Families
            cbo_Font.Items.Add(font.Name)
        Next

        ' The size list is 8 to 12, then 14 to 28 in steps of 2, then 36, 52 and 68 (72 is not
        ' reached with step 16).
        For i As Long = 8 To 12
            cbo_FontSize.Items.Add(i.ToString)
        Next
        For i As Long = 14 To 28 Step 2
            cbo_FontSize.Items.Add(i.ToString)
        Next
        For i As Long = 36 To 72 Step 16
            cbo_FontSize.Items.Add(i.ToString)
        Next

        cbo_Font.SelectedIndex = cbo_Font.FindString(rtb_Memo.Font.FontFamily.Name)
        ' FindString matches by prefix; when the memo's size is absent it is inserted before the
        ' first larger entry, e.g. 8.25 goes in before "9", so the list stays ascending.
        If cbo_FontSize.FindString(rtb_Memo.Font.Size.ToString) = -1 Then
            For i As Integer = 0 To cbo_FontSize.Items.Count - 1 Step 1
                If Val(cbo_FontSize.Items(i)) > rtb_Memo.Font.Size Then
                    cbo_FontSize.Items.Insert(i, rtb_Memo.Font.Size.ToString)
                    Exit For
                End If
            Next
        End If
        Application.DoEvents()
        ' A size larger than every entry (e.g. 72) is never inserted, so this finds nothing and
        ' leaves no size selected (index -1).
        cbo_FontSize.SelectedIndex = cbo_FontSize.FindString(rtb_Memo.Font.Size.ToString)

    End Sub

End Class
