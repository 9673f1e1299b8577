' Lets the user view and change six folder locations, shown as label text: the XML and PDF folders
' and the template and document folders for minutes and share certificates. Load fills the labels
' from the global and BLL settings and copies them into six snapshot fields. The browse handler
' changes only the labels. SaveData writes the labels to the registry and the shared settings,
' then refreshes the snapshots. On closing, any label that differs from its snapshot brings up a
' save prompt, so the snapshots must be refreshed after every save.
Imports System.IO
Imports ClientManager_BLL

Public Class FrmDialog

    ''' <summary>
    ''' Snapshot of each label's text as last loaded or saved, used only by FormClosing to detect
    ''' unsaved edits.
    ''' </summary>
    Private sXMLString As String
    Private sPDFString As String
    Private sMinsTemps As String
    Private sMinsDocs As String
    Private sSharesTemps As String
    Private sSharesDocs As String

    Private Sub FrmDialog_FormClosing(ByVal sender As Object, _
       ByVal e As System.Windows.Forms.FormClosingEventArgs) _
       Handles Me.FormClosing

        ' Compares each label with its snapshot. A single differing path is enough to ask before
        ' closing.
        If (sPDFString <> lblpdf.Text) Or (sXMLString <> lblxmlpath.Text) Or (sMinsTemps <> lblMinutesTemplates.Text) Or (sMinsDocs <> lblMinutesDocuments.Text) _
            Or (sSharesTemps <> lbl_ShareCertificateTemplate.Text) Or (sSharesDocs <> lbl_ShareCertificateDocument.Text) Then
            ' OR-ing AbortRetryIgnore (2) with OkCancel (1) gives 3, the YesNoCancel button set,
            ' so the box shows Yes, No and Cancel. No falls through and the form closes without
            ' saving.
            Select Case MsgBox("Do you want to save your changes", MsgBoxStyle.AbortRetryIgnore Or MsgBoxStyle.OkCancel Or MsgBoxStyle.Question, "Save Details")
                Case MsgBoxResult.Cancel
                    ' Cancelling the close keeps the form open with the edited labels intact.
                    e.Cancel = True
                Case MsgBoxResult.Yes
                    SaveData()
                    Exit Select
            End Select
        End If

    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        lblpdf.Text = General.CustomerGlobal.PDF_Folder
        lblxmlpath.Text = General.CustomerGlobal.XML_Folder
        lblMinutesTemplates.Text = System_InfoBLL.MinutesTemplatesPath
        lblMinutesDocuments.Text = System_InfoBLL.MinutesDocumentsPath
        lbl_ShareCertificateTemplate.Text = System_InfoBLL.ShareCertificateTemplatePath
        lbl_ShareCertificateDocument.Text = System_InfoBLL.ShareCertificateDocumentsPath


        ' The snapshot is taken after the labels are filled, so a freshly opened dialog counts as
        ' unchanged.
        sPDFString = lblpdf.Text
        sXMLString = lblxmlpath.Text
        sMinsTemps = lblMinutesTemplates.Text
        sMinsDocs = lblMinutesDocuments.Text
        sSharesTemps = lbl_ShareCertificateTemplate.Text
        sSharesDocs = lbl_ShareCertificateDocument.Text


    End Sub
    ''' <summary>
    ''' Serves both the browse buttons and clicks or double-clicks on the path labels. The control's
    ''' Tag, lower-cased, selects which path is edited, so a Tag must match one of the case strings
    ''' below or the picker opens unseeded and its result is discarded.
    ''' </summary>
    Sub browse_Click(sender As Object, e As EventArgs) Handles BtnPdf.Click, btnxml.Click, BtnTemplate.Click, BtnDoc.Click, Button1.Click, Button2.Click, lblMinutesDocuments.Click, lblMinutesTemplates.DoubleClick, lbl_ShareCertificateDocument.Click, lbl_ShareCertificateTemplate.Click, lblpdf.DoubleClick, lblxmlpath.DoubleClick


        ' The Tag text is also shown in the picker's description, for example "Please select the
        ' default location for PDF Files ".
        Dim sMsg As String = "Please select the default location for " & sender.tag & " Files "

        Select Case LCase(sender.tag)
            Case "xml"
                If Directory.Exists(lblxmlpath.Text) Then
                    FBrowser.SelectedPath = lblxmlpath.Text
                Else
                    ' A missing folder clears the start path, so the picker opens at its default
                    ' root instead of at a stale path.
                    FBrowser.SelectedPath = ""
                End If
            Case "pdf"
                If Directory.Exists(lblpdf.Text) Then
                    FBrowser.SelectedPath = lblpdf.Text
                Else
                    FBrowser.SelectedPath = ""
                End If
            Case "minutes template"
                ' The four minutes and share cases seed the picker from the saved BLL setting
                ' rather than from the label's current text.
                If Directory.Exists(System_InfoBLL.MinutesTemplatesPath) Then
                    FBrowser.SelectedPath = System_InfoBLL.MinutesTemplatesPath
                Else
                    FBrowser.SelectedPath = ""
                End If
            Case "minutes document"
                If Directory.Exists(System_InfoBLL.MinutesDocumentsPath) Then
                    FBrowser.SelectedPath = System_InfoBLL.MinutesDocumentsPath
                Else
                    FBrowser.SelectedPath = ""
                End If
            Case "shares template"
                If Directory.Exists(System_InfoBLL.ShareCertificateTemplatePath) Then
                    FBrowser.SelectedPath = System_InfoBLL.ShareCertificateTemplatePath
                Else
                    FBrowser.SelectedPath = ""
                End If
            Case "shares certificate"
                If Directory.Exists(System_InfoBLL.ShareCertificateDocumentsPath) Then
                    FBrowser.SelectedPath = System_InfoBLL.ShareCertificateDocumentsPath
                Else
                    FBrowser.SelectedPath = ""
                End If
        End Select

        FBrowser.Description = sMsg
        FBrowser.ShowNewFolderButton = True
        ' Only an OK result updates a label. Cancel leaves every path as it was.
        If FBrowser.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Select Case LCase(sender.tag)
                Case "xml"
                    lblxmlpath.Text = FBrowser.SelectedPath
                Case "pdf"
                    lblpdf.Text = FBrowser.SelectedPath
                Case "minutes template"
                    lblMinutesTemplates.Text = FBrowser.SelectedPath
                Case "minutes document"
                    lblMinutesDocuments.Text = FBrowser.SelectedPath
                Case "shares template"
                    lbl_ShareCertificateTemplate.Text = FBrowser.SelectedPath
                Case "shares certificate"
                    lbl_ShareCertificateDocument.Text = FBrowser.SelectedPath
            End Select
        Else
            Exit Sub

        End If

    End Sub


    Private Sub bt_Close_Click(sender As Object, e As EventArgs) Handles bt_Close.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Saving refreshes the snapshots, so the Close that follows raises no second prompt.
    ''' </summary>
    Private Sub bt_Save_Click(sender As Object, e As EventArgs) Handles bt_Save.Click
        SaveData()
        Me.Close()

    End Sub
    Private Sub SaveData()

        ' Each path gets a trailing backslash, so "C:\Docs" is saved as "C:\Docs\". This happens
        ' before the comparison below, so the comparison uses the normalised form.
        If Not lblpdf.Text.EndsWith("\") Then
            lblpdf.Text += "\"
        End If
        If Not lblxmlpath.Text.EndsWith("\") Then
            lblxmlpath.Text += "\"
        End If
        If Not lblMinutesTemplates.Text.EndsWith("\") Then
            lblMinutesTemplates.Text += "\"
        End If
        If Not lblMinutesDocuments.Text.EndsWith("\") Then
            lblMinutesDocuments.Text += "\"
        End If
        If Not lbl_ShareCertificateTemplate.Text.EndsWith("\") Then
            lbl_ShareCertificateTemplate.Text += "\"
        End If
        If Not lbl_ShareCertificateDocument.Text.EndsWith("\") Then
            lbl_ShareCertificateDocument.Text += "\"
        End If

        ' Initial templates and documents are copied only when the minutes template folder differs
        ' from the stored one. This must run before MinutesTemplatesPath is overwritten further
        ' down, or the change could no longer be detected.
        If System_InfoBLL.MinutesTemplatesPath <> lblMinutesTemplates.Text Then
            ' Check if templates/documents folders are included are copied to path

            Dim FixDAL As New ClientManager_BLL.ClsUpgradefix

            FixDAL.Copy_Initial_Template_Doc(lblMinutesTemplates.Text)

        End If

        ' XML and PDF are written without a section argument. The four minutes and share paths go
        ' under "paths".
        WriteRegString("XML", lblxmlpath.Text)
        WriteRegString("PDF", lblpdf.Text)

        ' save minuts and share certificate paths
        WriteRegString("minutesTemplates", lblMinutesTemplates.Text, "paths")
        WriteRegString("minutesDocuments", lblMinutesDocuments.Text, "paths")
        WriteRegString("shareCertTemplates", lbl_ShareCertificateTemplate.Text, "paths")
        WriteRegString("shareCertDocuments", lbl_ShareCertificateDocument.Text, "paths")


        ' The in-memory settings are updated as well, so the rest of the application uses the new
        ' folders without rereading the registry.
        General.CustomerGlobal.PDF_Folder = lblpdf.Text
        General.CustomerGlobal.XML_Folder = lblxmlpath.Text

        ' Set Constants
        System_InfoBLL.MinutesTemplatesPath = lblMinutesTemplates.Text
        System_InfoBLL.MinutesDocumentsPath = lblMinutesDocuments.Text
        System_InfoBLL.ShareCertificateTemplatePath = lbl_ShareCertificateTemplate.Text
        System_InfoBLL.ShareCertificateDocumentsPath = lbl_ShareCertificateDocument.Text


        ' Resynchronising the snapshots marks the dialog as saved, so FormClosing sees no
        ' differences.
        sPDFString = lblpdf.Text
        sXMLString = lblxmlpath.Text
        sMinsTemps = lblMinutesTemplates.Text
        sMinsDocs = lblMinutesDocuments.Text
        sSharesTemps = lbl_ShareCertificateTemplate.Text
        sSharesDocs = lbl_ShareCertificateDocument.Text

    End Sub

    Public Sub New()

        InitializeComponent()

        ' The icon is set after InitializeComponent, so it replaces any icon assigned by the
        ' designer.
        Icon = My.Resources.PracticeManager

    End Sub


End Class
