''' <summary>
''' frmDialogWithDate with a legend under the question saying what the answers do: in
''' submit-and-commit mode (pBothLegend) Yes both files the changes and commits them to the
''' registers on the date chosen.
''' </summary>
Public Class frmDialogWithDateAndLegend
    Inherits frmDialogWithDate

    Private WithEvents lbl_Legend As New System.Windows.Forms.Label

    Public Sub New(ByVal pDate As Date, ByVal pMinDate As Date, ByVal pQuestion As String, ByVal pInformation As String,
                   ByVal pTitle As String, ByVal pIcon As MessageBoxIcon, ByVal pShowNo As Boolean, ByVal pShowRemind As Boolean, ByVal pBothLegend As Boolean)
        MyBase.New(pDate, pMinDate, pQuestion, pInformation, pTitle, pIcon, pShowNo, pShowRemind)
        If pBothLegend Then
            lbl_Legend.Text = "Yes: submit to Companies House and commit to the registers on this date." & vbCrLf & "No: clear the changes.  Remind: decide later."
        Else
            lbl_Legend.Text = "Yes: go ahead with the changes on this date." & vbCrLf & "No: clear the changes.  Remind: decide later."
        End If
        lbl_Legend.AutoSize = False
        lbl_Legend.SetBounds(12, Me.ClientSize.Height, Me.ClientSize.Width - 24, 34)
        Me.Height += 40
        Me.Controls.Add(lbl_Legend)
    End Sub

End Class
