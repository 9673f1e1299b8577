''' <summary>
''' Lets the user view, add and remove the file attachments of one communication object, which the
''' caller must supply through the Communication property before the form loads. Load and every
''' change call ShowList, which rebinds the list control to that communication's Attachments. Each
''' entry shows its AttachmentName and carries its Path as the value. View, double-click and Delete
''' all work from the selected entry's path. Add builds a new attachment in memory and appends it to
''' the same collection.
''' </summary>
Public Class frmCommunicationAttachments
    Private m_Comm As ClientManager_BLL.absCommunication
    Public Property Communication() As ClientManager_BLL.absCommunication
        Get
            Return m_Comm
        End Get
        Set(ByVal value As ClientManager_BLL.absCommunication)
            m_Comm = value
        End Set
    End Property
    Private Sub frmCommunicationAttachments_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.ShowList()
    End Sub

    Private Sub ShowList()
        Try
            ' Clearing the data source first makes the control rebind. Assigning the same list
            ' object again would not show items added or removed since the last bind.
            Me.grdAttachments.DataSource = Nothing

            Me.grdAttachments.DataSource = Me.m_Comm.Attachments

            ' View passes SelectedValue, which is the path, to the shell, and Delete uses it to
            ' find the attachment. The displayed name is only used in the delete prompt.
            Me.grdAttachments.DisplayMember = "AttachmentName"
            Me.grdAttachments.ValueMember = "Path"
            Me.grdAttachments.Refresh()
        Catch ex As Exception
            MsgBox("Error ShowList Attachment : " & vbNewLine & vbNewLine & ex.Message, MsgBoxStyle.Exclamation, "Attachment")
        End Try
    End Sub

    Private Sub btn_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Close.Click
        Me.Close()
    End Sub

    Private Sub btn_View_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_View.Click
        Me.ViewAttachment()
    End Sub

    Private Sub grdAttachments_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdAttachments.DoubleClick
        Me.ViewAttachment()
    End Sub

    Private Sub btn_Add_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Add.Click
        Dim Path As String = String.Empty
        Try
            With Me.OpenAttachment
                .Multiselect = False
                ' Clearing the name first means a cancelled dialog leaves FileName empty, so
                ' nothing is added even though the dialog result is not checked.
                .FileName = String.Empty
                .ShowDialog()

                If Not String.IsNullOrEmpty(.FileName) Then
                    Dim attachment As New ClientManager_BLL.clsCommunicationAttachment

                    ' The new attachment is tied to the communication by its RefNo and flagged as
                    ' user-added. It exists only in the in-memory collection until something else
                    ' persists it.
                    attachment.CommunicationRefNo = Me.m_Comm.RefNo
                    attachment.Path = .FileName
                    attachment.UserAdded = True

                    Me.m_Comm.Attachments.Add(attachment)

                    Me.ShowList()
                End If
            End With
        Catch ex As Exception
            MsgBox("Error Adding Attachment : " & vbNewLine & vbNewLine & ex.Message, MsgBoxStyle.Exclamation, "Attachment")
        End Try
    End Sub

    Private Sub ViewAttachment()
        Try
            ' With nothing selected this does nothing.
            If Me.grdAttachments.SelectedItem Is Nothing Then Exit Sub
            ' Starting the path opens the file in whatever program is associated with it. A
            ' missing file or an unknown type raises an exception, which is reported in the
            ' message box below.
            Process.Start(Me.grdAttachments.SelectedValue.ToString)

        Catch ex As Exception
            MsgBox("Error Viewing Attachment : " & vbNewLine & vbNewLine & ex.Message, MsgBoxStyle.Exclamation, "Attachment")
        End Try

    End Sub

    Private Sub btn_Delete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Delete.Click
        Dim msg As String
        Dim Path As String = String.Empty

        If Me.grdAttachments.SelectedItem Is Nothing Then Exit Sub
        ' The prompt names the entry by its displayed text, not its path.
        msg = "Remove " & Trim(Me.grdAttachments.Text.ToString) & " from the list of attachments?"
        If MsgBox(msg, MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Remove Attachment") = MsgBoxResult.No Then Exit Sub

        Path = Me.grdAttachments.SelectedValue.ToString

        ' Find returns the first attachment whose path matches. If two entries share a path, only
        ' the first is passed to RemoveAttachment.
        Me.m_Comm.RemoveAttachment(Me.m_Comm.Attachments.Find(Function(x) x.Path = Path))

        Me.ShowList()
    End Sub

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        Me.InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.Icon = My.Resources.PracticeManager
    End Sub
End Class
