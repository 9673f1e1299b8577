' Shows a list of errors in a dialog and can print them. The caller must set pHeader and pMessage
' before the form loads, because Load reads both. Load joins the list into one text block, and
' Print sends that text to the printer.
Imports CompanySecretary_APP.General
Imports System
Imports System.Drawing
Imports System.Drawing.Printing
Public Class frm_Error

    Public Property pMessage() As List(Of CompSec_Errors)


    Public Property pHeader As String

#Region "Form Events"

    Private Sub frm_Error_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Me.CenterToScreen()

        Dim fLine As String = vbCrLf
        Dim fText As String = ""

        Dim errType As Integer

        ' pMessage must not be Nothing here, or For Each throws.
        For Each err As CompSec_Errors In pMessage

            errType = err.ErrType

            ' Entries whose ErrNo contains "END_OF_BLOCK" get no type label; their details follow
            ' after a blank line.
            If Not err.ErrNo.Contains("END_OF_BLOCK") Then
                fText &= fLine + Helpers.Display_ErrrorType(err.ErrType) + ": " + fLine + err.ErrMessage + fLine
            Else
                fText &= err.ErrMessage & fLine & fLine & err.ErrFurtherDetails
            End If
        Next

        tb_ErrorType.Text = pHeader
        tb_ErrorMessage.Text = fText

        ' Puts the caret at the start with nothing selected, so the text does not show as
        ' highlighted.
        tb_ErrorMessage.Select(0, 0)

    End Sub

    Private Sub bt_Cancel_Click(sender As Object, e As EventArgs) Handles bt_Cancel.Click
        Me.Close()
    End Sub

    Private Sub btnPrint_Click(sender As Object, e As EventArgs) Handles btnPrint.Click
        PrintDocument1.DocumentName = "Error List"
        PrintDocument1.PrinterSettings.Copies = 1
        PrintDocument1.Print()
    End Sub

    Private Sub PrintDocument1_PrintPage(sender As Object, e As PrintPageEventArgs) Handles PrintDocument1.PrintPage
        ' All the text is drawn once at (100, 100), and HasMorePages stays False, so only one page
        ' prints.
        e.Graphics.DrawString(tb_ErrorMessage.Text, tb_ErrorMessage.Font, Brushes.Blue, 100, 100)
    End Sub

#End Region

End Class
