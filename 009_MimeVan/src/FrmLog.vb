Public Class FrmLog

    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        ' Draws the whole text as one block on a single page; HasMorePages is never set, so longer
        ' text is cut off.
        e.Graphics.DrawString(RtfLog.Text, RtfLog.Font, System.Drawing.Brushes.Blue, 100, 100)
    End Sub
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        PrintDocument1.DocumentName = "Log"
        PrintDocument1.PrinterSettings.Copies = 1
        PrintDocument1.Print()
    End Sub

    Private Sub FrmLog_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CenterToScreen()
    End Sub

    Private Sub RtfLog_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RtfLog.TextChanged

    End Sub
End Class
