' Drives the communication form's ribbon, memo formatting, hover tooltips, pre-merge prompts and
' switching of the current communication object. SetCommunication creates or swaps m_Communication
' through clsCommunicationFactory, then SetTheRibbonButtons passes a per-type exception list to
' SetEnabledOnButtonBarButtonsTo, which shows or hides each ribbon command and group. The
' formatting and alignment buttons keep their on/off state in their ImageIndex, and SetFontStyle
' and GetAlignment read that state back. FormControlsToClass copies edited control values into
' m_Communication. Every path here reads the shared m_Communication, so most members need it to be
' set first.
Imports System.Xml
Imports System.IO
Imports System.Reflection
Imports ClientManager_BLL
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Partial Public Class frmCommunicationsCommunicator
    Inherits System.Windows.Forms.Form


#Region "Global Ribbon Button Control"
    ''' <summary>
    ''' Sets Visible (not Enabled) on every ribbon command. Commands outside pExcept get pEnabled,
    ''' and named exceptions get the opposite, except for process/template commands on an
    ''' unprocessed email or letter. For example, a letter calling with True, "btn_Process" and an
    ''' empty template path hides btn_Process; with a path set, it shows it. A group is hidden only
    ''' when every one of its commands, btn_close included, ended up invisible.
    ''' </summary>
    Public Sub SetEnabledOnButtonBarButtonsTo(ByVal pEnabled As Boolean, ByVal ParamArray pExcept() As String)
        Dim NotExcluded As Boolean
        ' NotExcluded stays False whenever exceptions are given, which also guarantees pExcept is
        ' not Nothing before Contains is called below.
        If pExcept Is Nothing OrElse pExcept.Length = 0 Then
            NotExcluded = True

        End If
        Dim Invisable As Long = 0

        For Each Group As Janus.Windows.Ribbon.RibbonGroup In RibbonTab1.Groups
            Invisable = 0
            For Each cmd In Group.Commands
                ' btn_close never has its visibility changed here, but it still counts toward the
                ' group's invisible total.
                If (cmd.Name.ToLower <> "btn_close") Then
                    Dim NewValue As Boolean = pEnabled
                    ' Contains matches names case-sensitively, so the exception strings must match
                    ' the command names exactly.
                    If Not NotExcluded AndAlso pExcept.Contains(cmd.Name) Then
                        '/*** ADDED 1/6/2012 ***/
                        Dim Process As Boolean = False
                        ' Process can only become True for a communication not yet processed, i.e.
                        ' one whose ProcessedDate is still Date.MinValue.
                        If (m_Communication.ProcessedDate.Equals(Date.MinValue)) Then

                            If (cmd.name.tolower = "btn_process") OrElse _
                        (cmd.name.tolower = "btn_template") Then
                                Process = (m_Communication.Type.ToLower = "email" OrElse m_Communication.Type.ToLower = "letter")
                            End If

                        End If
                        If (Process) Then
                            ' A letter cannot be processed without a merge template, so its
                            ' process/template commands show only when a template path is present;
                            ' an email needs none.
                            If (m_Communication.Type.ToLower = "letter") Then
                                If (Not String.IsNullOrEmpty(tb_TemplatePath.Text)) Then
                                    NewValue = True
                                Else
                                    NewValue = False
                                End If
                            Else
                                NewValue = True
                            End If
                            SetProcessButtonLable()
                        Else
                            ' Any other excepted command gets the inverse of pEnabled.
                            NewValue = Not pEnabled
                        End If


                    End If
                    cmd.visible = NewValue
                End If
                ' These two commands are overridden after the exception logic, so they show for
                ' email only, whatever the caller passed. Salutation also needs the client ID
                ' combo to be visible.
                If cmd.name.tolower = "rbtn_emailpreview" OrElse cmd.name.tolower = "rbtn_salutation" Then
                    cmd.visible = (m_Communication.Type.ToLower = "email")
                    If (cmd.visible) Then
                        If (cmd.name.tolower = "rbtn_salutation") Then
                            cmd.visible = cbo_ClientIDs.Visible
                        End If
                    End If

                End If
                If cmd.name.tolower = "btn_email" Then
                    ' For an unsaved communication (RefNo 0), the email command's visibility comes
                    ' from the current user's TaskEmail permission.
                    If m_Communication.RefNo = 0 Then
                        cmd.visible = ClsUser.SystemUser.Group.TaskPermissions.TaskEmail
                    End If

                End If
                If (cmd.visible = False) Then
                    Invisable += 1
                End If
            Next
            If (Invisable = Group.Commands.Count) Then
                Group.Visible = False
            Else
                Group.Visible = True
            End If
        Next
    End Sub
#End Region

#Region "Text Formatting"


    ' Start Formatting
    Private Sub btn_Italic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Italic.Click
        ' Index 0 is italic off and 6 is italic on. Bold uses 1 and 7, and underline uses 2 and 8,
        ' so "on" is always the off index plus 6.
        SetStyleImage(btn_Italic, 0)
    End Sub
    Private Sub btn_Bold_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Bold.Click
        SetStyleImage(btn_Bold, 1)
    End Sub
    Private Sub btn_Underline_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Underline.Click
        SetStyleImage(btn_Underline, 2)
    End Sub
    ''' <summary>
    ''' Builds a FontStyle by adding the System.Drawing flag values of the buttons that are on (Bold
    ''' 1, Italic 2, Underline 4). For example, bold and underline on gives 1 + 4 = 5.
    ''' </summary>
    Private Function SetFontStyle() As FontStyle
        Dim FontStyle As Integer = 0
        If btn_Italic.ImageIndex = 6 Then FontStyle += 2
        If btn_Bold.ImageIndex = 7 Then FontStyle += 1
        If btn_Underline.ImageIndex = 8 Then FontStyle += 4

        Return FontStyle
    End Function
    ''' <summary>
    ''' Toggles the button's image between its off index and off + 6, then reapplies the combined
    ''' style from all three buttons to the selection.
    ''' </summary>
    Private Sub SetStyleImage(ByVal Btn As Button, ByVal initialImageIndex As Integer)
        If (Btn.ImageIndex = initialImageIndex) Then
            Btn.ImageIndex += 6
        Else
            Btn.ImageIndex -= 6
        End If

        ' SelectionFont is Nothing when the selection spans mixed fonts, so the control's own Font
        ' is used as the base instead.
        Dim CurrentFont As Font = If(rtb_Memo.SelectionFont, rtb_Memo.Font)
        rtb_Memo.SelectionFont = New Font(CurrentFont.FontFamily.Name, CurrentFont.Size, SetFontStyle())
        rtb_Memo.Focus()
    End Sub

    Private Sub cbo_Font_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbo_Font.SelectedIndexChanged
        ' Changes only the family, keeping the size and style of the selection, or of the control
        ' when the selection is mixed.
        Dim CurrentFont As Font = If(rtb_Memo.SelectionFont, rtb_Memo.Font)
        rtb_Memo.SelectionFont = New Font(cbo_Font.Text, CurrentFont.Size, CurrentFont.Style)
        rtb_Memo.Focus()
    End Sub
    Private Sub fp_Font_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Replaces only the family, keeping the selection's current size and style.
        rtb_Memo.SelectionFont = New Font(cbo_Font.Text, rtb_Memo.SelectionFont.Size, rtb_Memo.SelectionFont.Style)
        rtb_Memo.Focus()
    End Sub
    Private Sub cbo_FontSize_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbo_FontSize.SelectedIndexChanged
        Dim CurrentFont As Font = If(rtb_Memo.SelectionFont, rtb_Memo.Font)
        ' CSng converts the typed size, so "12" becomes 12.0. Text that is not numeric raises an
        ' InvalidCastException.
        rtb_Memo.SelectionFont = New Font(CurrentFont.FontFamily.Name, CSng(cbo_FontSize.Text), CurrentFont.Style)
        rtb_Memo.Focus()
    End Sub
    Private Sub rtb_Memo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles rtb_Memo.Click
        ' When the caret sits at the end of the memo, it reapplies the toolbar's family and button
        ' styles, so newly typed text follows the current button state.
        If (rtb_Memo.SelectionStart = rtb_Memo.Text.Length) Then
            rtb_Memo.SelectionFont = New Font(cbo_Font.Text, rtb_Memo.SelectionFont.Size, SetFontStyle())
            rtb_Memo.Focus()
        End If
    End Sub
    Private Sub btn_Left_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Left.Click
        ' Alignment buttons are off at indices 3, 4 and 5 and on at 9, 10 and 11. Clicking an
        ' already active button only refocuses the memo.
        If btn_Left.ImageIndex = 3 Then RadioAligment(HorizontalAlignment.Left)
        rtb_Memo.Focus()
    End Sub
    Private Sub btn_Center_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Center.Click
        If btn_Center.ImageIndex = 4 Then RadioAligment(HorizontalAlignment.Center)
        rtb_Memo.Focus()
    End Sub
    Private Sub btn_Right_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Right.Click
        If btn_Right.ImageIndex = 5 Then RadioAligment(HorizontalAlignment.Right)
        rtb_Memo.Focus()
    End Sub
    ''' <summary>
    ''' Keeps the three alignment buttons mutually exclusive: the chosen one gets its "on" image and
    ''' the other two revert to "off". The selection is aligned to match.
    ''' </summary>
    Private Sub RadioAligment(ByVal Align As HorizontalAlignment)
        Select Case Align
            Case HorizontalAlignment.Center
                btn_Left.ImageIndex = 3
                btn_Center.ImageIndex = 10
                btn_Right.ImageIndex = 5
                Exit Select
            Case HorizontalAlignment.Right
                btn_Left.ImageIndex = 3
                btn_Center.ImageIndex = 4
                btn_Right.ImageIndex = 11
                Exit Select
            Case HorizontalAlignment.Left
                btn_Left.ImageIndex = 9
                btn_Center.ImageIndex = 4
                btn_Right.ImageIndex = 5
                Exit Select
        End Select

        rtb_Memo.SelectionAlignment = Align
    End Sub
    ''' <summary>
    ''' Reads the alignment back from the button images. Right takes precedence over Center, and
    ''' Left is the default when neither is on.
    ''' </summary>
    Private Function GetAlignment() As HorizontalAlignment
        If btn_Right.ImageIndex = 11 Then

            Return HorizontalAlignment.Right
        ElseIf btn_Center.ImageIndex = 10 Then

            Return HorizontalAlignment.Center
        End If
        Return HorizontalAlignment.Left
    End Function
    ' End Formatting

#End Region

#Region "Tool Tips"
    ''' <summary>
    ''' Each hover handler assigns its control's tooltip text. SetToolTip replaces any earlier text,
    ''' so repeating the call on every hover is harmless.
    ''' </summary>
    Private Sub btn_Italic_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Italic.MouseHover
        ToolTip1.SetToolTip(btn_Italic, "Set the style of currently selected text to Italic")
    End Sub
    Private Sub btn_Bold_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Bold.MouseHover
        ToolTip1.SetToolTip(btn_Bold, "Set the style of currently selected text to Bold")
    End Sub
    Private Sub btn_Underline_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Underline.MouseHover
        ToolTip1.SetToolTip(btn_Underline, "Set the style of currently selected text to Underline")
    End Sub
    Private Sub btn_Left_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Left.MouseHover
        ToolTip1.SetToolTip(btn_Left, "Set the alignment of currently selected text to the Left")
    End Sub
    Private Sub btn_Center_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Center.MouseHover
        ToolTip1.SetToolTip(btn_Center, "Set the alignment of currently selected text to Center")
    End Sub
    Private Sub btn_Right_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Right.MouseHover
        ToolTip1.SetToolTip(btn_Right, "Set the alignment of currently selected text to the Right")
    End Sub

    ''' <summary>
    ''' This handler is wired to tb_ClientNo's hover event, not to a tb_RefNo control.
    ''' </summary>
    Private Sub tb_RefNo_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tb_ClientNo.MouseHover
        ToolTip1.SetToolTip(tb_ClientNo, "The Company Secretary system reference for the current client")
    End Sub
    Private Sub tb_CommunicationType_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tb_CommunicationType.MouseHover
        ToolTip1.SetToolTip(tb_CommunicationType, "The type of this communication e.g. Letter")
    End Sub
    Private Sub cbo_DateOf_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbo_DateOf.MouseHover
        ToolTip1.SetToolTip(cbo_DateOf, "The date this communication was made")
    End Sub
    Private Sub cbo_Direction_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbo_Direction.MouseHover
        ToolTip1.SetToolTip(cbo_Direction, "Whether this communication was in-bound or out-bound")
    End Sub
    Private Sub cbo_Priority_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbo_Priority.MouseHover
        ToolTip1.SetToolTip(cbo_Priority, "How important this communication is e.g. High")
    End Sub
    Private Sub cbo_Status_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbo_Status.MouseHover
        ToolTip1.SetToolTip(cbo_Status, "The current state of this communication e.g. Open or Closed")
    End Sub
    Private Sub cbo_EmailAddress_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbo_EmailAddress.MouseHover
        ToolTip1.SetToolTip(cbo_EmailAddress, "The destination for this communication")
    End Sub
    Private Sub cbo_Staff_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbo_Staff.MouseHover
        ToolTip1.SetToolTip(cbo_Staff, "The staff member that created this communication")
    End Sub


    Private Sub tb_TemplatePath_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tb_TemplatePath.MouseHover
        ToolTip1.SetToolTip(tb_TemplatePath, "The filename and path for the selected merge template")
    End Sub


    Private Sub cbo_Subject_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbo_Subject.MouseHover
        ToolTip1.SetToolTip(cbo_Subject, "The subject line for this communication")
    End Sub
    Private Sub cbo_SubjectType_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbo_SubjectType.MouseHover
        ToolTip1.SetToolTip(cbo_SubjectType, "The general content/subject type for this communication")
    End Sub
    Private Sub cbo_Signature_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbo_Signature.MouseHover
        ToolTip1.SetToolTip(cbo_Signature, "Signature profiles from the currently logged in Outlook user")
    End Sub
#End Region

#Region "Missing Details"
    ''' <summary>
    ''' Returns a blank message when a template path has been chosen; otherwise it returns the
    ''' prompt to show the user.
    ''' </summary>
    Private Function CheckMergeDetails() As String
        Dim M As String = ""
        If tb_TemplatePath.Text = "" Then M = "Please select a template document to merge into."

        Return M
    End Function

    ''' <summary>
    ''' Returns Yes without asking when both subject and memo are filled in. Otherwise it asks one
    ''' question naming what is missing and returns the user's Yes or No.
    ''' </summary>
    Private Function CheckMergeMissing() As MsgBoxResult
        Dim MissingBoth As MsgBoxResult = MsgBoxResult.Yes
        Dim m As String = String.Empty
        If cbo_Subject.Text = "" AndAlso rtb_Memo.Text = "" Then
            MissingBoth = MsgBox("You have not entered a subject or a memo." + vbCrLf + "Do you want to continue?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Mail Merge")
        ElseIf cbo_Subject.Text = "" Then
            MissingBoth = MsgBox("You have not entered a subject." + vbCrLf + "Do you want to continue?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Mail Merge")
        ElseIf rtb_Memo.Text = "" Then
            MissingBoth = MsgBox("You have not entered a memo." + vbCrLf + "Do you want to continue?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Mail Merge")
        End If
        ' Lets the form repaint the area the message box covered before the merge continues.
        Application.DoEvents()

        Return MissingBoth

    End Function

#End Region

#Region "Private methods"

    ''' <summary>
    ''' Shows the call tracker modally. Any call log it produced is appended to the memo, and the
    ''' memo's RTF is stored straight away in m_Communication.Memo.
    ''' </summary>
    Private Function StartCallTracker()
        Dim ct As New frmCommunicationCallTracker
        With ct
            .ShowDialog()
            If .CallLog <> "" Then
                rtb_Memo.AppendText(.CallLog)
                m_Communication.Memo = rtb_Memo.Rtf

            End If

        End With
        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed
        ' explicitly here.
        ct.close()
        ct.Dispose()
        Application.DoEvents()

    End Function
    ''' <returns>true if the type was changed or set</returns>
    Private Function SetCommunication(ByVal Type As String, ByVal ShowEmail As Boolean, ByVal ShowTemplatePath As Boolean) As Boolean
        ' Three outcomes: with no communication yet, one is created and the staff combo defaults
        ' to the logged-in user; a different type (compared case-insensitively) goes through
        ' ChangeCommunicationType, which the user may decline; the same type simply succeeds.
        Dim bReturn As Boolean = False

        If m_Communication Is Nothing Then
            NewCommunication(Type)
            cbo_Staff.SelectedValue = ClsUser.SystemUser.Code
            SetTheRibbonButtons()
            bReturn = True
        ElseIf Type.ToLower <> m_Communication.Type.ToLower Then
            ' They may wish to change the current communication
            bReturn = ChangeCommunicationType(Type)
            SetTheRibbonButtons()
        Else
            bReturn = True
        End If

        If bReturn Then
            Me.SuspendLayout()
            ' This is to hide / show the controls for the type of communication selected
            rbtn_EmailPreview.Visible = (m_Communication.Type.ToLower = "email") AndAlso (cbo_ClientIDs.Visible)
            lbl_SalutaionDefault.Visible = (m_Communication.Type.ToLower = "email") AndAlso (cbo_ClientIDs.Visible)
            tb_SalutaionDefault.Visible = (m_Communication.Type.ToLower = "email") AndAlso (cbo_ClientIDs.Visible)
            rbtn_Salutation.Visible = (m_Communication.Type.ToLower = "email") AndAlso (cbo_ClientIDs.Visible)
            tb_CommunicationType.Text = m_Communication.Type

            If ShowEmail Then
                ' Stacks the subject panel below the email address combo when email is shown.
                ' Otherwise it sits below the client ID combo and is brought in front of the
                ' panels it now overlaps.
                pnlSubject.Top = cbo_EmailAddress.Top + cbo_EmailAddress.Height
                pnlSubject.SendToBack() ' Hides behind the PnlOutlookGroup
            Else
                pnlSubject.Top = cbo_ClientIDs.Top + cbo_ClientIDs.Height
                pnlSubject.BringToFront() ' Move in front of PnlOutlookGroup
                btn_SearchClients.BringToFront() ' Make sure this button is visible
            End If
            If ShowTemplatePath Then
                pnlEditor.Top = pnlSubject.Top + pnlSubject.Height
                pnlEditor.SendToBack() ' Hide behind the pnlSubject
            Else
                ' Without a template path, the editor panel moves up to the subject panel's child
                ' control named "label3". That child must exist, or this line throws a
                ' NullReferenceException.
                pnlEditor.Top = pnlSubject.Controls("label3").Top + pnlSubject.Top
                pnlEditor.BringToFront() 'Move in front the pnlSubject
            End If

            rtb_Memo.Top = pnlEditor.Top + pnlEditor.Height
            ' The memo fills the rest of the form minus a 16-pixel margin. For example, a form 600
            ' high with the memo at top 250 gives a memo 334 high.
            rtb_Memo.Height = Me.Height - rtb_Memo.Top - 16
            cbo_EmailAddress.Enabled = ShowEmail
            tb_TemplatePath.Enabled = ShowTemplatePath

            Me.ResumeLayout()
        End If
        ' These run even when a type change was declined, so the process and signature controls
        ' reflect whichever communication is current.
        SetProcessVisiblity()
        SetProcessButtonLable()
        If m_Communication.Type.ToLower = "email" Then
            cbo_Signature.Visible = True
            lbl_Signature.Visible = True

        Else

            cbo_Signature.Visible = False
            lbl_Signature.Visible = False

        End If
        Return bReturn
    End Function

    Private Sub NewCommunication(ByVal Type As String)
        m_Communication = clsCommunicationFactory.GetCommunication(Type, False)

    End Sub

    Private Function ChangeCommunicationType(ByVal NewType As String) As Boolean
        ' The replacement object is built before the user is asked, so declining simply leaves
        ' m_Communication untouched.
        Dim NewComCom As absCommunication = clsCommunicationFactory.GetCommunication(NewType, False)
        ChangeCommunicationType = True
        ' Only a saved communication (RefNo not 0) asks for confirmation, e.g. "Change this
        ' communication from an email to a letter?". An unsaved one switches silently.
        If Not m_Communication.RefNo = 0 AndAlso MsgBox("Change this communication from " + _
                                                       DetermineAOrAN(m_Communication.Type) + " " + m_Communication.Type _
                                                        + " to " + DetermineAOrAN(NewType) + " " + NewType + "?", _
                                                        MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Communication Type Change") _
            = MsgBoxResult.No Then
            ChangeCommunicationType = False
        End If
        Application.DoEvents()

        If ChangeCommunicationType Then
            'we are taking the details shared between communications and copying them into the new selection
            NewComCom.Clone(m_Communication)
            m_Communication = Nothing
            m_Communication = NewComCom
            ' The new instance starts clean after Clone copies the shared details, so it is not
            ' counted as changed until the user edits it.
            m_Communication.Dirty = False ' so someone has to touch it.
            NewComCom = Nothing

            SetTheRibbonButtons()

        End If
        ' Runs whether or not the type actually changed.
        SetProcessButtonLable()


    End Function


    Private Sub SetProcessVisiblity()
        ' Does nothing while no template path is set.
        If tb_TemplatePath.Text.Length > 0 Then
            If (m_Communication.Type.ToLower = "letter") AndAlso _
            (m_Communication.ProcessedDate = Date.MinValue) AndAlso _
            ModGlobal.PMShowOpenspace Then

                ' Inside this branch PMShowOpenspace is known to be True, so btn_Process is always
                ' hidden and btn_Process2 always shown.
                btn_Process.Visible = Not ModGlobal.PMShowOpenspace
                btn_Process2.Visible = ModGlobal.PMShowOpenspace
            Else
                ' In every other case, the ribbon is recomputed from the communication type and
                ' btn_Process2 is hidden.
                SetTheRibbonButtons()
                btn_Process2.Visible = False

            End If
        End If
    End Sub


    ''' <summary>
    ''' Replaces m_Communication with a fresh instance of the given type, copying details through
    ''' CloneNoClientDetail rather than Clone. It always returns True. Unlike
    ''' ChangeCommunicationType, it neither resets Dirty nor refreshes the ribbon.
    ''' </summary>
    Private Function MultiClientCommunication(ByVal Type As String) As Boolean
        Dim NewComCom As absCommunication = clsCommunicationFactory.GetCommunication(Type, False)

        MultiClientCommunication = True
        NewComCom.CloneNoClientDetail(m_Communication)

        m_Communication = Nothing
        m_Communication = NewComCom
        NewComCom = Nothing

    End Function

    ''' <summary>
    ''' Returns "an" only for "email" in any case, "a" for any other type, and an empty string for
    ''' Nothing or an empty type.
    ''' </summary>
    Private Function DetermineAOrAN(ByVal toPreceed As String) As String
        DetermineAOrAN = String.Empty
        If Not String.IsNullOrEmpty(toPreceed) Then
            If toPreceed.ToLower = "email" Then
                DetermineAOrAN = "an"
            Else
                DetermineAOrAN = "a"
            End If
        End If

    End Function

    ''' <summary>
    ''' Writes each form value into m_Communication only when it differs, and most text fields are
    ''' compared case-insensitively. A case-only edit such as "open" to "Open" is therefore not
    ''' written.
    ''' </summary>
    Private Sub FormControlsToClass()


        If Not m_Communication Is Nothing Then
            With m_Communication
                If .ClientNo <> m_Client_No Then .ClientNo = m_Client_No
                If .Direction.ToLower <> cbo_Direction.Text.ToLower Then .Direction = cbo_Direction.Text
                If .SubjectType.ToLower <> cbo_SubjectType.Text.ToLower Then .SubjectType = cbo_SubjectType.Text
                If .ClientID.ToLower <> m_ClientID.ToLower Then .ClientID = m_ClientID
                ' SelectedValue.ToString throws a NullReferenceException if no staff member is
                ' selected.
                If .Staff.ToLower <> cbo_Staff.SelectedValue.ToString.ToLower Then .Staff = cbo_Staff.SelectedValue
                If .Job.ToLower <> tb_Job.Text.ToLower Then .Job = tb_Job.Text
                If .Subject.ToLower <> cbo_Subject.Text.ToLower Then .Subject = cbo_Subject.Text
                If .Status.ToLower <> cbo_Status.Text.ToLower Then .Status = cbo_Status.Text
                If .Priority.ToLower <> cbo_Priority.Text.ToLower Then .Priority = cbo_Priority.Text
                ' with tech dev we need to be careful when we take the memo is we could have a rtf one or a text one.
                If .Memo.StartsWith("{\rtf") Then

                    ' The memo's format follows what is already stored: an RTF memo takes the
                    ' box's Rtf, a plain one its Text. Either is written only when it differs from
                    ' the m_OriginMemo snapshot.
                    If Not m_OriginMemo = rtb_Memo.Rtf Then .Memo = rtb_Memo.Rtf
                Else

                    If Not m_OriginMemo = rtb_Memo.Text Then .Memo = rtb_Memo.Text
                End If
                If .MailMerge <> m_MergeSet Then .MailMerge = m_MergeSet
                If .TemplatePath.ToLower <> tb_TemplatePath.Text.ToLower Then .TemplatePath = tb_TemplatePath.Text
                If .EmailAddress.ToLower <> m_SelectedEmail.ToLower Then .EmailAddress = m_SelectedEmail
                If .DateOf <> cbo_DateOf.Value Then .DateOf = cbo_DateOf.Value




            End With
        End If
    End Sub

    Private Sub SetTheRibbonButtons()
        ' Chooses the exception list for the current type. With pEnabled True, listed commands are
        ' hidden unless SetEnabledOnButtonBarButtonsTo's process rule shows them. For example, a
        ' saved, unprocessed email shows btn_Template and btn_Process, while a phone call hides
        ' both. An unknown type leaves the ribbon unchanged.
        Select Case m_Communication.Type.ToLower
            Case "letter"
                SetEnabledOnButtonBarButtonsTo(True, "btn_Process", "btn_Process2", "rbtn_Salutation", "rbtn_EmailPreview")
                Exit Sub
            Case "email"
                ' An unsaved email excludes only btn_Process2, so its template and process
                ' commands stay visible through pEnabled.
                If m_Communication.RefNo = 0 Then
                    SetEnabledOnButtonBarButtonsTo(True, "btn_Process2")
                Else
                    SetEnabledOnButtonBarButtonsTo(True, "btn_Template", "btn_Process", "btn_Process2")
                End If
                Exit Sub

            Case "phone"
                If m_Communication.RefNo = 0 Then
                    SetEnabledOnButtonBarButtonsTo(True, "btn_Template", "btn_Attach", "btn_Process2", "rbtn_Salutation", "rbtn_EmailPreview")
                Else

                    SetEnabledOnButtonBarButtonsTo(True, "btn_Template", "btn_Attach", "btn_Process", "btn_Process2", "rbtn_Salutation", "rbtn_EmailPreview")
                End If
            Case "meeting"
                SetEnabledOnButtonBarButtonsTo(True, "btn_Template", "btn_Attach", "btn_Process", "btn_Process2", "rbtn_Salutation", "rbtn_EmailPreview")
            Case "fax"
                SetEnabledOnButtonBarButtonsTo(True, "btn_Template", "btn_Attach", "btn_Process", "btn_Process2", "rbtn_Salutation", "rbtn_EmailPreview")
            Case Else
                Exit Sub
        End Select

    End Sub


#End Region


End Class
