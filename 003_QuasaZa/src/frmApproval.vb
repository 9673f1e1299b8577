''' <summary>
''' Dialog for choosing, before an upload, whether a document needs e-Approval and which wording to
''' use: generic, tax, or a custom message the user types. The caller sets Filename and Clientname
''' before showing it, because the Load handler copies them into the label and the prebuilt message.
''' The checkbox and the three radio buttons all go through checkoptions, which keeps the message
''' box's text, its enabled state and m_UseGeneric in step. After the dialog closes, the caller
''' reads Cancelled, eApproval, UseGenericMessage and ApprovalMessage.
''' </summary>
Public Class frmApproval

    ''' <summary>
    ''' Stays empty unless OK is pressed with e-Approval on and the generic option off; it then
    ''' holds the tax or custom text.
    ''' </summary>
    Private m_ApprovalMessage As String = String.Empty
    Private m_eApproval As Boolean = True
    Private m_UseGeneric As Boolean = True
    ''' <summary>
    ''' Set only by a confirmed Cancel, so closing the window any other way leaves it False.
    ''' </summary>
    Private m_Cancelled As Boolean = False
    Private m_Filename As String = String.Empty
    Private m_ClientName As String

    Private Const sGenericMessage As String = "agrees and approves the contents of this document"
    Private Const sTaxMessage As String = "confirms that the information is correct and complete to the best of their knowledge and belief."

    Public ReadOnly Property eApproval() As Boolean
        Get
            Return m_eApproval
        End Get
    End Property

    Public ReadOnly Property UseGenericMessage() As Boolean
        Get
            Return m_UseGeneric
        End Get
    End Property

    Public ReadOnly Property ApprovalMessage() As String
        Get
            Return m_ApprovalMessage
        End Get
    End Property
    Public ReadOnly Property Cancelled() As Boolean
        Get
            Return m_Cancelled
        End Get
    End Property

    Public Property Filename() As String
        Get
            Return m_Filename
        End Get
        Set(ByVal value As String)
            m_Filename = value
        End Set
    End Property

    Public Property Clientname() As String
        Get
            Return m_ClientName
        End Get
        Set(ByVal value As String)
            m_ClientName = value
        End Set
    End Property


    Private Sub frmApproval_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        lblFileName.Text = m_Filename
        cb_RequiresEA.Checked = m_eApproval

        ' If the generic radio was not already checked, checking it runs checkoptions through its
        ' handler, which sets the same text again.
        If m_UseGeneric Then

            RdoGenApproval.Checked = True

            lblApprovalMsg.Enabled = False
            tb_Message.Enabled = False
            'Add client name to the approval message
            tb_Message.Text = m_ClientName & " " & sGenericMessage

        Else

            RdoCustomApproval.Checked = True

            lblApprovalMsg.Enabled = True
            tb_Message.Enabled = True
        End If
    End Sub

    Private Sub btn_OK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_OK.Click
        ' close the dialog
        If m_UseGeneric = False AndAlso m_eApproval Then
            ' The tax option also reaches this check, because checkoptions clears m_UseGeneric for
            ' it, but its text is never empty; only a blank custom message keeps the dialog open.
            If tb_Message.Text.Length = 0 Then
                MsgBox("Please enter an approval message.", MsgBoxStyle.Information, "Approval")
                tb_Message.Focus()
                Exit Sub
            Else
                m_ApprovalMessage = tb_Message.Text
            End If
        End If
        Me.Close()
    End Sub
    Private Sub cb_RequiresEA_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cb_RequiresEA.CheckedChanged
        m_eApproval = cb_RequiresEA.Checked

        'Disable message if requires e-Approval is unticked
        If Not (m_eApproval) Then
            lblApprovalMsg.Enabled = False
            tb_Message.Enabled = False
        Else
            ' Re-ticking restores the text box state for the selected radio; with the custom
            ' option selected, this also clears any message already typed.
            checkoptions()
        End If

        'Disable Approval options if requires e-Approval is unticked
        RdoCustomApproval.Enabled = m_eApproval
        RdoGenApproval.Enabled = m_eApproval
        RdoTaxApproval.Enabled = m_eApproval

    End Sub

    Private Sub btn_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Cancel.Click
        ' Only a Yes answer marks the upload as cancelled; No leaves the dialog open.
        If MsgBox("Are you sure you want to cancel the upload to OpenSpace?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Approval") = MsgBoxResult.Yes Then
            m_Cancelled = True
            Me.Close()
        End If
    End Sub

    Private Sub RdoCustomApproval_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RdoCustomApproval.CheckedChanged

        checkoptions()

    End Sub
    Private Sub RdoTaxApproval_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RdoTaxApproval.CheckedChanged

        checkoptions()

    End Sub

    Private Sub checkoptions()
        ' Reads which radio is checked, not which one raised the event, so every handler gets the
        ' same result. With m_ClientName empty or Nothing, VB's & treats it as empty, so the text
        ' starts with a single space.
        If RdoTaxApproval.Checked Then
            lblApprovalMsg.Enabled = False
            tb_Message.Enabled = False
            ' Kept False so that OK copies the fixed tax wording into ApprovalMessage.
            m_UseGeneric = False
            tb_Message.Text = m_ClientName & " " & sTaxMessage


        ElseIf (RdoGenApproval.Checked) Then
            lblApprovalMsg.Enabled = False
            tb_Message.Enabled = False
            tb_Message.Text = m_ClientName & " " & sGenericMessage
            m_UseGeneric = True

        Else
            lblApprovalMsg.Enabled = True
            tb_Message.Enabled = True
            ' Custom starts blank, so OK will not close until the user types something.
            tb_Message.Text = ""
            m_UseGeneric = False
        End If

    End Sub


    Private Sub RdoGenApproval_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RdoGenApproval.CheckedChanged

        checkoptions()

    End Sub
End Class
