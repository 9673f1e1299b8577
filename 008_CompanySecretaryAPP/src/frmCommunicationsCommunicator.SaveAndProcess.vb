Imports ClientManager_BLL
Imports ClientManager_DAL

Partial Public Class frmCommunicationsCommunicator
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The lists of selected clients and the client table start empty, so the callers only set the
    ''' communication (and, for a merge, ClientIDs and ClientsExtra) before ShowDialog.
    ''' </summary>
    Public Sub New()
        InitializeComponent()

        m_ClientIDs = New List(Of Long)
        m_SelectedExtra = New List(Of stcSelectedClients)
        m_SelectedNoEmail = New List(Of stcSelectedClients)
        m_SelectedNoSalutation = New List(Of stcSelectedClients)
        m_SelectedSalutations = New List(Of String)
        m_DT_Clients = New DataTable
        m_Crystal = New clsViewReport
        m_SelectedEmail = String.Empty
        m_SelectedSalutation = String.Empty
    End Sub

#Region "Save and process"

    ''' <summary>
    ''' Saves the communication. With pAsk, unsaved changes are first offered to the user: Yes saves,
    ''' No leaves them unsaved and Cancel keeps the window open. Returns None when the details are not
    ''' valid or the save failed, OK when there was nothing to save.
    ''' </summary>
    Private Function Save(ByVal pAsk As Boolean) As DialogResult
        If m_Communication Is Nothing Then Return DialogResult.OK

        FormControlsToClass()
        If Not m_Communication.Dirty Then Return DialogResult.OK

        If pAsk Then
            Dim answer = MessageBox.Show("Do you want to save the changes to this " & m_Communication.Type.ToLower & "?", "Communications", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
            If answer <> DialogResult.Yes Then Return answer
        End If

        If Not Valid() Then Return DialogResult.None

        If m_Communication.Save() Then
            m_Saved = True
            If m_Communication.Type.ToLower = "email" OrElse m_Communication.Type.ToLower = "letter" Then
                m_OriginMemo = If(m_Communication.Memo.StartsWith("{\rtf"), rtb_Memo.Rtf, rtb_Memo.Text)
            End If
            SetTheRibbonButtons()
            UpdateReminderButton()
            Return DialogResult.Yes
        End If

        MsgBox("The communication could not be saved.", MsgBoxStyle.Exclamation, "Communications")
        Return DialogResult.None
    End Function

    ''' <summary>
    ''' Sends the email or merges the letter. With several clients chosen, each client gets its own
    ''' copy of the communication (its address, and its salutation in place of &lt;&lt;SALUTATION&gt;&gt;,
    ''' or the default salutation when it has none). A merged letter goes to OpenSpace when
    ''' m_SendToOpenspace is set.
    ''' </summary>
    Private Sub DoTheProcess()
        If m_Communication Is Nothing Then Exit Sub

        Dim sType As String = m_Communication.Type.ToLower
        If sType = "letter" Then
            Dim sMissing As String = CheckMergeDetails()
            If sMissing <> "" Then
                MsgBox(sMissing, MsgBoxStyle.Information, "Mail Merge")
                Exit Sub
            End If
            m_MergeSet = True
        End If
        If CheckMergeMissing() = MsgBoxResult.No Then Exit Sub

        FormControlsToClass()
        If Not Valid() Then Exit Sub

        Me.Cursor = Cursors.WaitCursor
        Try
            If m_SelectedExtra.Count > 1 Then
                Dim iDone As Integer = 0
                For Each client As stcSelectedClients In m_SelectedExtra
                    iDone += 1
                    lbl_MailMergeStatus.Text = String.Format("Processing {0} of {1}: {2}", iDone, m_SelectedExtra.Count, client.ClientName)
                    Application.DoEvents()

                    Dim pComm As absCommunication = clsCommunicationFactory.GetCommunication(m_Communication.Type, False)
                    pComm.CloneNoClientDetail(m_Communication)
                    pComm.ClientNo = client.Refno
                    pComm.ClientID = client.ClientID
                    pComm.EmailAddress = client.Email1
                    pComm.Memo = InsertSalutation(m_Communication.Memo, client.Salutation1)
                    ProcessOne(pComm, client.RepID)
                Next
                lbl_MailMergeStatus.Text = String.Format("{0} processed.", iDone)
                m_Saved = True
                Me.DialogResult = DialogResult.OK
                Me.Close()
            Else
                lbl_MailMergeStatus.Text = "Processing..."
                Application.DoEvents()
                m_Communication.Memo = InsertSalutation(m_Communication.Memo, m_SelectedSalutation)
                If ProcessOne(m_Communication, m_RepID) Then
                    m_Saved = True
                    lbl_MailMergeStatus.Text = "Processed."
                    UpdateDisplay()
                End If
            End If
        Catch ex As Exception
            lbl_MailMergeStatus.Text = String.Empty
            MsgBox("The " & sType & " could not be processed." & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, "Communications")
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Processes and saves one communication; a merged letter is then pushed to OpenSpace when asked.
    ''' </summary>
    Private Function ProcessOne(ByVal pComm As absCommunication, ByVal pRepID As String) As Boolean
        If TypeOf pComm Is clsCommunicationEmail Then DirectCast(pComm, clsCommunicationEmail).Signature = m_fileSignature
        pComm.MailMerge = m_MergeSet
        If Not pComm.Process() Then Return False
        pComm.Save()

        If m_SendToOpenspace AndAlso pComm.Attachments.Count > 0 Then
            clsSystemManager.PushToOpenSpace(Application.ExecutablePath, pComm.ClientNo, pRepID, pComm.Attachments(pComm.Attachments.Count - 1).Path, String.Empty, False)
        End If
        Return True
    End Function

    ''' <summary>
    ''' The memo with &lt;&lt;SALUTATION&gt;&gt; replaced by the salutation given, or by the default
    ''' salutation when that is blank.
    ''' </summary>
    Private Function InsertSalutation(ByVal pMemo As String, ByVal pSalutation As String) As String
        If String.IsNullOrEmpty(pMemo) Then Return pMemo
        If String.IsNullOrEmpty(pSalutation) Then pSalutation = tb_SalutaionDefault.Text
        Return pMemo.Replace("<<SALUTATION>>", pSalutation)
    End Function

    ''' <summary>
    ''' The process button reads Send for an email (Resend once sent), Merge for a letter.
    ''' </summary>
    Private Sub SetProcessButtonLable()
        If m_Communication Is Nothing Then Exit Sub
        Select Case m_Communication.Type.ToLower
            Case "email"
                btn_Process.Text = If(m_Communication.ProcessedDate.Equals(Date.MinValue), "Send", "Resend")
            Case "letter"
                btn_Process.Text = "Merge"
            Case Else
                btn_Process.Text = "Process"
        End Select
    End Sub

    ''' <summary>
    ''' Ticks the ribbon button of the communication's type, as a radio group, and lays the form out
    ''' for that type as the button itself does.
    ''' </summary>
    Private Sub RadioType(ByVal Type As String)
        btn_Letter.Checked = (Type.ToLower = "letter")
        btn_Email.Checked = (Type.ToLower = "email")
        btn_Phone.Checked = (Type.ToLower = "phone")
        btn_Fax.Checked = (Type.ToLower = "fax")
        btn_Meeting.Checked = (Type.ToLower = "meeting")

        Select Case Type.ToLower
            Case "letter"
                SetCommunication("Letter", False, True)
            Case "email"
                SetCommunication("Email", True, m_Communication.RefNo = 0 OrElse m_Communication.ProcessedDate.Equals(Date.MinValue))
            Case "phone"
                SetCommunication("Phone", False, False)
            Case "fax"
                SetCommunication("Fax", False, False)
            Case "meeting"
                SetCommunication("Meeting", False, False)
        End Select
    End Sub

#End Region

#Region "Ribbon"

    Private Sub btn_Save_Click(sender As Object, e As Janus.Windows.Ribbon.CommandEventArgs) Handles btn_Save.Click
        Save(False)
    End Sub

    Private Sub btn_Close_Click(sender As Object, e As Janus.Windows.Ribbon.CommandEventArgs) Handles btn_Close.Click
        Me.Close()
    End Sub

    Private Sub dd_StandardMerge_Click(sender As Object, e As Janus.Windows.Ribbon.CommandEventArgs) Handles dd_StandardMerge.Click
        m_SendToOpenspace = False
        DoTheProcess()
    End Sub

    Private Sub dd_Openspace_Click(sender As Object, e As Janus.Windows.Ribbon.CommandEventArgs) Handles dd_Openspace.Click
        m_SendToOpenspace = True
        DoTheProcess()
    End Sub

    ''' <summary>
    ''' Opens the reminder (a task) of this communication, or a new one tied to it by the
    ''' communication's ID; the communication is saved first so that the link holds.
    ''' </summary>
    Private Sub btn_Reminder_Click(sender As Object, e As Janus.Windows.Ribbon.CommandEventArgs) Handles btn_Reminder.Click
        If m_Communication Is Nothing Then Exit Sub
        If String.IsNullOrEmpty(m_Communication.ID) Then m_Communication.ID = Guid.NewGuid.ToString
        If Save(False) = DialogResult.None Then Exit Sub

        Dim pTask As absTask = clsCommunicationFactory.GetMatchingTaskForCommunication(m_Communication)
        If pTask Is Nothing Then
            pTask = clsTaskManager.GetInstanceOf("Event")
            pTask.ID = m_Communication.ID
            pTask.ClientNo = m_Client_No
            pTask.Deadline = m_Communication.Subject
        End If

        Using pForm As New frmTask
            pForm.Task = pTask
            pForm.ClientID = m_ClientID
            pForm.ClientRefNo = m_Client_No
            pForm.ShowDialog()
        End Using
        UpdateReminderButton()
    End Sub

    ''' <summary>
    ''' Puts the &lt;&lt;SALUTATION&gt;&gt; placeholder at the caret; each client's salutation replaces
    ''' it when the email is sent, so the clients without one are checked again.
    ''' </summary>
    Private Sub rbtn_Salutation_Click(sender As Object, e As Janus.Windows.Ribbon.CommandEventArgs) Handles rbtn_Salutation.Click
        rtb_Memo.SelectedText = "<<SALUTATION>>"
        rtb_Memo.Focus()
        GetEmailsForSelected()
        SetDisplayString()
        SetErrorLabel()
    End Sub

    ''' <summary>
    ''' Shows the email as the client chosen in the client list will get it.
    ''' </summary>
    Private Sub rbtn_EmailPreview_Click(sender As Object, e As Janus.Windows.Ribbon.CommandEventArgs) Handles rbtn_EmailPreview.Click
        Dim sName As String = m_ClientName
        Dim sSalutation As String = m_SelectedSalutation
        Dim sEmail As String = m_SelectedEmail
        If cbo_ClientIDs.Visible AndAlso cbo_ClientIDs.Value IsNot Nothing Then
            For Each client As stcSelectedClients In m_SelectedExtra
                If client.Refno = CLng(cbo_ClientIDs.Value) Then
                    sName = client.ClientName
                    sSalutation = client.Salutation1
                    sEmail = client.Email1
                End If
            Next
        End If
        MessageBox.Show("To: " & sEmail & vbCrLf & "Subject: " & cbo_Subject.Text & vbCrLf & vbCrLf & InsertSalutation(rtb_Memo.Text, sSalutation), "Email Preview - " & sName, MessageBoxButtons.OK, MessageBoxIcon.None)
    End Sub

#End Region

#Region "Controls"

    ''' <summary>
    ''' The status bar asks to be clicked to review the clients with a blank email or salutation.
    ''' </summary>
    Private Sub lblStatus_Click(sender As Object, e As EventArgs) Handles lblStatus.Click
        DisplayErrors()
    End Sub

    ''' <summary>
    ''' The chosen Outlook signature (an .htm file of the signatures folder) is added to the emails
    ''' sent; None adds none.
    ''' </summary>
    Private Sub cbo_Signature_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbo_Signature.SelectedIndexChanged
        m_fileSignature = Nothing
        If cbo_Signature.SelectedIndex <= 0 OrElse String.IsNullOrEmpty(m_SignaturePath) Then Exit Sub
        Dim sFile As String = IO.Path.Combine(m_SignaturePath, cbo_Signature.Text & ".htm")
        If IO.File.Exists(sFile) Then m_fileSignature = IO.File.ReadAllText(sFile)
    End Sub

    ''' <summary>
    ''' A blank default salutation is put back, so a client with none is never greeted by nothing.
    ''' </summary>
    Private Sub tb_SalutaionDefault_LostFocus(sender As Object, e As EventArgs) Handles tb_SalutaionDefault.LostFocus
        If tb_SalutaionDefault.Text.Trim = String.Empty Then tb_SalutaionDefault.Text = "Customer"
    End Sub

    ''' <summary>
    ''' Ctrl+B, Ctrl+I and Ctrl+U work the bold, italic and underline buttons.
    ''' </summary>
    Private Sub rtb_Memo_KeyDown(sender As Object, e As KeyEventArgs) Handles rtb_Memo.KeyDown
        If Not e.Control Then Exit Sub
        Select Case e.KeyCode
            Case Keys.B : btn_Bold.PerformClick()
            Case Keys.I : btn_Italic.PerformClick()
            Case Keys.U : btn_Underline.PerformClick()
            Case Else : Exit Sub
        End Select
        e.SuppressKeyPress = True
    End Sub

    ''' <summary>
    ''' The font, size, style and alignment buttons follow the text the caret is in.
    ''' </summary>
    Private Sub rtb_Memo_SelectionChanged(sender As Object, e As EventArgs) Handles rtb_Memo.SelectionChanged
        Dim pFont As Font = rtb_Memo.SelectionFont
        If pFont Is Nothing Then Exit Sub
        btn_Italic.ImageIndex = If(pFont.Italic, 6, 0)
        btn_Bold.ImageIndex = If(pFont.Bold, 7, 1)
        btn_Underline.ImageIndex = If(pFont.Underline, 8, 2)
        Dim iFont As Integer = cbo_Font.FindString(pFont.FontFamily.Name)
        If iFont >= 0 Then cbo_Font.SelectedIndex = iFont
        Dim iSize As Integer = cbo_FontSize.FindString(pFont.Size.ToString)
        If iSize >= 0 Then cbo_FontSize.SelectedIndex = iSize
        RadioAligment(rtb_Memo.SelectionAlignment)
    End Sub

#End Region

End Class
