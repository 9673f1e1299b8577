' Stand-in for the licence terms program, another program of the suite that can't be had here. The main program
' starts it as `LicenceTerms.exe -<product>!<agree>!<display>` and waits for it, then reads CM+\Controls\LIC:
' 0 lets the start go on, anything else ends it.
'   agree and display: the agreement is shown with Accept and Decline; Accept records 0, Decline (or closing) 1.
'   agree alone: the agreement was accepted before, so 0 is recorded and nothing is shown.
'   display alone (the Software Agreement button): the agreement is shown to read; LIC is left as it is.

Module modMain

    Public Sub Main(ByVal args() As String)
        Dim parts() As String = String.Join(" ", args).Trim().TrimStart("-"c).Split("!"c)
        Dim product As String = parts(0)
        Dim agree As Boolean = Flag(parts, 1)
        Dim display As Boolean = Flag(parts, 2)

        If Not display Then
            If agree Then SaveSetting("CM+", "Controls", "LIC", "0")
            Return
        End If

        Application.EnableVisualStyles()
        Dim accepted As Boolean = ShowAgreement(product, agree)
        If agree Then SaveSetting("CM+", "Controls", "LIC", If(accepted, "0", "1"))
    End Sub

    Private Function Flag(ByVal parts() As String, ByVal index As Integer) As Boolean
        Return parts.Length > index AndAlso String.Equals(parts(index), "True", StringComparison.OrdinalIgnoreCase)
    End Function

    ''' <summary>Shows the agreement; with agree, returns whether the user accepted it.</summary>
    Private Function ShowAgreement(ByVal product As String, ByVal agree As Boolean) As Boolean
        Using form As New Form With {.Text = "Software Agreement", .Size = New Size(560, 420), .StartPosition = FormStartPosition.CenterScreen}
            Dim terms As New TextBox With {.Multiline = True, .ReadOnly = True, .ScrollBars = ScrollBars.Vertical, .Dock = DockStyle.Fill,
                .Text = "Software agreement for Lanviria product " & product & "." & vbCrLf & vbCrLf &
                        "This stand-in has no agreement text of its own: the agreement is the one supplied with the product." & vbCrLf &
                        "Accept to use the program on its terms, or Decline to close it."}
            Dim buttons As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .FlowDirection = FlowDirection.RightToLeft, .Height = 36}
            If agree Then
                Dim decline As New Button With {.Text = "Decline", .DialogResult = DialogResult.No}
                Dim accept As New Button With {.Text = "Accept", .DialogResult = DialogResult.Yes}
                buttons.Controls.AddRange({decline, accept})
                form.CancelButton = decline
            Else
                Dim close As New Button With {.Text = "Close", .DialogResult = DialogResult.OK}
                buttons.Controls.Add(close)
                form.CancelButton = close
            End If
            form.Controls.Add(terms)
            form.Controls.Add(buttons)
            Return form.ShowDialog() = DialogResult.Yes
        End Using
    End Function

End Module
