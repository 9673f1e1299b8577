''' <summary>
''' Lets the user edit one note in a text box and notices whether it has changed since it was last
''' set or saved. Setting Note puts the value in the text box and makes it both the working copy and
''' the saved original. Save stores the text box as the new original and returns OK. Any close
''' compares the text box with the original and asks whether to save, discard or keep the form open.
''' </summary>
Public Class frmNoteDialog

    Private _Note As String

    Private _ONote As String

    Public Property Note() As String
        Get
            Return _Note
        End Get
        Set(ByVal value As String)
            If _ONote <> value Then
                _ONote = value
            End If
            _Note = value
            tb_Note.Text = _Note
        End Set
    End Property

    Private Sub btn_Close_Click(sender As System.Object, e As System.EventArgs) Handles btn_Close.Click
        Me.Close()
    End Sub

    Private Sub btn_Save_Click(sender As System.Object, e As System.EventArgs) Handles btn_Save.Click
        _Note = tb_Note.Text
        ' Making the original match here means the FormClosing check that follows finds no change,
        ' so saving never prompts.
        _ONote = _Note
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub frmNoteDialog_FormClosing(sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        _Note = tb_Note.Text
        ' VB treats Nothing and "" as equal here, so a note that was never set with an empty text
        ' box does not prompt.
        If _ONote <> _Note Then
            Dim ye As MsgBoxResult = MsgBox("This note has changed would you like to save your changes?", MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Question, "Note")
            Select Case ye
                Case MsgBoxResult.Cancel
                    ' Cancelling the close keeps the dialog open with the edited text still in
                    ' place.
                    e.Cancel = True
                    Return
                Case MsgBoxResult.Yes
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                Case MsgBoxResult.No
                    Me.DialogResult = Windows.Forms.DialogResult.Cancel
                    ' Reverting the working copy makes the Note getter return the value from
                    ' before the edit.
                    _Note = _ONote
                    Return
            End Select
        End If
    End Sub

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        Me.Icon = My.Resources.PracticeManager

        ' Add any initialization after the InitializeComponent() call.

    End Sub
End Class
