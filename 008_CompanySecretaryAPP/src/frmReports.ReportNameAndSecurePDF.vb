' Exports the report currently selected on the report form to PDF through an export dialog, and
' can pack the result into a password-protected zip. Formula prompts come from SetUpReportDetails,
' and the dialog is prefilled with a default name and folder. On OK the method applies logon
' details to every report table and copies matching prompts into formula fields. It then sets the
' selection formula from fFormula and exports. A secure export then encrypts the password, runs
' the zip tool and waits for it, and deletes the plain PDF. The method relies on fSelectedReport,
' fReportDocument and fFormula being set elsewhere in the class.
Imports ClientManager_BLL
Imports Data_Tier
Imports bc = ClientManager_BLL.clsBusinessCode
Imports vb = Microsoft.VisualBasic
Imports cor = System.Core
Imports CompanySecretary_APP.General
Imports System.IO
Partial Public Class frmReports
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every member has an explicit value, so adding one does not renumber the others. None is 19
    ''' and sits between JobProfile and WIPSummaryDetails rather than last.
    ''' </summary>
    Public Enum ReportName
        ClientSummary = 1
        ClientDetailed = 2
        ClientJobs = 3
        CommsClientStaff = 4
        CommsStaff = 5
        CommsClient = 6
        CommsStaffDetailed = 7
        TasksStaff = 8
        TasksClient = 9
        TimesheetNonCharge = 10
        TimesheetCharge = 11
        ClientWIP = 12
        WIPSummary = 13
        InvoiceClient = 14
        InvoiceRefno = 15
        InvoiceProfitDetailed = 16
        InvoiceProfitSummary = 17
        JobProfile = 18
        None = 19
        WIPSummaryDetails = 20
        PSCRegister = 21
     
    End Enum


    Private Sub SaveUsingSecurePDFForm()

        ' Keys are formula field names, and values become those fields' text.
        Dim prompts As New Dictionary(Of String, Object)

        SetUpReportDetails(prompts)

        Using frm As New frmPDFExport

            ' Only the file name part of the report's default disk location is kept. The folder
            ' comes from the configured PDF folder instead.
            Dim name As String = Path.GetFileName(PDF_Disk_Location(Me.fSelectedReport.ToString))

            frm.tb_Filename.Text = name

            frm.tb_Location.Text = CustomerGlobal.PDF_Folder
            frm.FileType = FileTypes.PDF

            If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim doc As clsDocumentSecure = New clsDocumentSecure(frm.tb_Filename.Text, frm.tb_Location.Text, frm.chk_Secure.Checked, frm.tb_NewPassword.Text)

                ' The form's Secure property replaces whatever the constructor derived from the
                ' checkbox.
                doc.Secure = frm.Secure

                Dim tLogonInfo As CrystalDecisions.Shared.TableLogOnInfo = New CrystalDecisions.Shared.TableLogOnInfo
                Dim fConnection As CrystalDecisions.Shared.ConnectionInfo = New CrystalDecisions.Shared.ConnectionInfo

                fConnection.DatabaseName = "ClientDB09A.mdb"
                fConnection.Password = clsClientM.PMPassword
                fConnection.ServerName = "Lanviria Client"
                fConnection.AllowCustomConnection = True

                tLogonInfo.ConnectionInfo = fConnection

                ' Each table gets the same connection details, so every table reaches the database
                ' with the stored password.
                For Each table As CrystalDecisions.CrystalReports.Engine.Table In Me.fReportDocument.Database.Tables
                    table.ApplyLogOnInfo(tLogonInfo)
                Next

                ' A nonzero Count converts to True, so fields are filled only when at least one
                ' prompt was added.
                If prompts IsNot Nothing AndAlso prompts.Count Then

                    For Each pF As CrystalDecisions.CrystalReports.Engine.FormulaFieldDefinition In Me.fReportDocument.DataDefinition.FormulaFields

                        ' Formula fields without a matching key keep their text, and prompt keys
                        ' with no matching field are ignored.
                        If prompts.ContainsKey(pF.Name) Then

                            Me.fReportDocument.DataDefinition.FormulaFields(pF.Name).Text = prompts(pF.Name)

                        End If
                    Next

                End If

                Me.fReportDocument.RecordSelectionFormula = fFormula

                Dim fName = Utility.SetFilePath(doc.FileLocation, doc.FileName)

                Me.fReportDocument.ExportToDisk(CrystalDecisions.[Shared].ExportFormatType.PortableDocFormat, fName)

                If doc IsNot Nothing AndAlso doc.Secure Then
                    ' A path such as C:\Out\Summary.pdf becomes C:\Out\Summary.zip, which is the
                    ' archive name passed to the zip tool.
                    Dim cName As String = Replace(fName, ".pdf", ".zip")
                    ' The zip tool is expected in the same folder as the running executable.
                    Dim zipEXE As String = Utility.SetFilePath(Path.GetDirectoryName(Application.ExecutablePath), "Lanviria Zip.exe")
                    Dim chKey As String

                    ' If the encryption step fails, the method returns with the plain PDF still on
                    ' disk and shows no message.
                    If Not clsEncryptor.EncryptRijndael(doc.Password, chKey) = True Then
                        ' Failure
                        Return
                    End If

                    ' Zip (Encrypted), waiting for the zip program, which reads the PDF deleted below
                    Shell("""" & zipEXE & """ -a """ & cName & """ """ & doc.FileLocation & """ """ & doc.FileName & """ -p:" & chKey, AppWinStyle.MinimizedFocus, True, -1)
                    ' Delete
                    If File.Exists(fName) Then
                        ' Shell is called with wait set to True and a timeout of -1, so the zip
                        ' tool has finished reading the PDF before it is deleted. Only the archive
                        ' remains.
                        File.Delete(fName)
                    End If

                    ' The message reports the zip path for a secure export and the PDF path
                    ' otherwise.
                    MessageBox.Show("File: " & cName & " has been saved.", "PDF Save", MessageBoxButtons.OK, MessageBoxIcon.Information)

                ElseIf doc IsNot Nothing Then
                    MessageBox.Show("File: " & fName & " has been saved.", "PDF Save", MessageBoxButtons.OK, MessageBoxIcon.Information)

                End If
            End If

        End Using

     

    End Sub


End Class
