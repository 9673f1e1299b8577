' Shows an RTF file from a path in a rich text box, with a "don't show again" check box and a
' print button. The file loads whenever a path is given, either to the constructor or to the
' RTFDocumentPath setter. A missing or empty path raises no error; instead it sets ErrorMessage,
' which the caller can check. DontShowAgain mirrors the check box for the caller to read after
' closing. Printing hands the file to write.exe and needs a default printer.
Imports System.IO
Imports System.Security.Permissions, System.Text, System.Net.Mail
Imports System.Reflection, System.Drawing.Printing
Imports System.Diagnostics, System.ComponentModel

Public Class frmTextDialogWithDontShowAgain

    ' Constructor 
    Sub New()
        InitializeComponent()
        Me.Icon = My.Resources.PracticeManager
    End Sub

    Sub New(ByVal pRTFDocumentPath As String)
        InitializeComponent()
        Me.Icon = My.Resources.PracticeManager
        Me.m_DocumentPath = pRTFDocumentPath
        LoadDocument()
    End Sub

    Private m_DocumentPath As String = String.Empty
    Private m_DontShowAgain As Boolean = False
    Private m_ErrorMessage As String = String.Empty

    Public Property RTFDocumentPath() As String
        Get
            Return m_DocumentPath
        End Get
        Set(ByVal value As String)
            m_DocumentPath = value
            LoadDocument()
        End Set
    End Property

    Public ReadOnly Property DontShowAgain() As Boolean
        Get
            Return m_DontShowAgain
        End Get
    End Property


    ''' <summary>
    ''' Empty after a successful load; otherwise it describes why the last load did not happen.
    ''' </summary>
    Public ReadOnly Property ErrorMessage() As String
        Get
            Return m_ErrorMessage
        End Get
    End Property

    ''' <summary>
    ''' On failure the rich text box keeps whatever it showed before. LoadFile(String) expects RTF
    ''' content, and any exception it raises is not caught here, so it reaches the constructor or
    ''' setter caller.
    ''' </summary>
    Private Sub LoadDocument()

        If Not String.IsNullOrEmpty(m_DocumentPath) Then
            If File.Exists(m_DocumentPath) Then
                rtb_Display.LoadFile(m_DocumentPath)
                m_ErrorMessage = String.Empty
            Else
                m_ErrorMessage = String.Format("The file {0} does not exist.", m_DocumentPath)
                Exit Sub
            End If
        Else
            m_ErrorMessage = "The document path cannot be empty."
            Exit Sub
        End If

    End Sub

    Private Sub cb_DontShowAgain_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cb_DontShowAgain.CheckedChanged
        ' Kept in step on every toggle, so the value is current even if the form is closed with
        ' the window's close box.
        m_DontShowAgain = cb_DontShowAgain.Checked
    End Sub

    Private Sub btn_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Close.Click
        Me.Close()
    End Sub

    Private Sub btn_Print_Click(sender As System.Object, e As System.EventArgs) Handles btn_Print.Click

        Dim procDisplayDocument As ProcessStartInfo = Nothing

        Try
            ' With no default printer or a missing file, nothing happens and no message is shown.
            If Not String.IsNullOrEmpty(DefaultPrinterName) AndAlso File.Exists(m_DocumentPath) Then

                ' run process
                procDisplayDocument = New ProcessStartInfo()
                Using printProcess As New Process

                procDisplayDocument.FileName = "write.exe"
                ' /p --> /Print
                procDisplayDocument.Arguments = "/p """ + m_DocumentPath + """"
                procDisplayDocument.UseShellExecute = True
                procDisplayDocument.WindowStyle = ProcessWindowStyle.Hidden
                procDisplayDocument.CreateNoWindow = True
                printProcess.StartInfo = procDisplayDocument
                printProcess.Start()
                ' Waits at most two seconds. The Using block then disposes only the Process object
                ' and does not stop write.exe.
                printProcess.WaitForExit(2000)
                End Using

            End If

        Catch ex As Exception
            MsgBox("An error occurred." & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Print")
        Finally
            procDisplayDocument = Nothing
        End Try

    End Sub

    Private Function DefaultPrinterName() As String

        ' A new PrinterSettings starts out pointing at the system default printer.
        Dim pkInstalledPrinters As PrinterSettings = New PrinterSettings()
        Dim pkDefaultPrinter As String = String.Empty

        Try
            pkDefaultPrinter = pkInstalledPrinters.PrinterName
        Catch ex As Exception
            ' An empty name makes the print button do nothing.
            pkDefaultPrinter = ""
        Finally
            pkInstalledPrinters = Nothing
        End Try

        Return pkDefaultPrinter

    End Function

End Class
