''' <summary>
''' Prints the text of RtfLog in blue across as many pages as it needs. The shared printOffset marks
''' where the next page starts: the print button resets it and starts the job, then each PrintPage
''' event advances it. The form centres itself when it loads.
''' </summary>
Public Class FrmLog

    ''' <summary>
    ''' Character index into RtfLog.Text where the next printed page begins.
    ''' </summary>
    Private printOffset As Integer = 0

    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        ' Draws as much of the remaining text as fits within the margins, wrapping long lines,
        ' and requests further pages until all text is printed.
        Dim remaining As String = RtfLog.Text.Substring(printOffset)
        Dim area As System.Drawing.RectangleF = e.MarginBounds
        Dim charsFitted As Integer = 0
        Dim linesFilled As Integer = 0
        Using fmt As New System.Drawing.StringFormat()
            ' charsFitted counts only the characters that fit within the margin area, so the draw
            ' and the offset advance both use exactly that amount.
            e.Graphics.MeasureString(remaining, RtfLog.Font, area.Size, fmt, charsFitted, linesFilled)
            e.Graphics.DrawString(remaining.Substring(0, charsFitted), RtfLog.Font, System.Drawing.Brushes.Blue, area, fmt)
        End Using
        printOffset += charsFitted
        ' Empty text gives charsFitted 0 and 0 < 0 is false, so one blank page prints.
        e.HasMorePages = printOffset < RtfLog.Text.Length
        ' Resetting at the end lets a later print start again from the top.
        If Not e.HasMorePages Then printOffset = 0
    End Sub
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        PrintDocument1.DocumentName = "Log"
        PrintDocument1.PrinterSettings.Copies = 1
        printOffset = 0
        PrintDocument1.Print()
    End Sub

    Private Sub FrmLog_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CenterToScreen()
    End Sub

    Private Sub RtfLog_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RtfLog.TextChanged

    End Sub
End Class
