' Collects meeting details for generating company minutes: on load it builds a fresh Meeting from
' the Company the caller assigned, fills the chairman list and officer checklist from that
' company's officers, and shows the meeting's default venue, date and chairman. Continue requires
' a subject and a template chosen through the template button. It then copies the form's values
' into the Meeting, builds a suggested file name from the client name, subject and current time,
' and opens the export dialog. When DividendMinutes is False, an events dialog first picks the
' date range and event types to include. A confirmed export leaves a clsDocumentSecure in
' PDFSecureObject and closes with OK, for the caller to read along with MeetingDetails.
Imports ClientManager_BLL
Imports ClientManager_DAL
Imports System.IO
Imports Janus.Windows.GridEX

Public Class frmOfficerSelection

#Region "Properties"
    ''' <summary>
    ''' Created anew on every load by setCompanyMinutes, so any Meeting from an earlier showing of
    ''' the form is replaced; every other method here reads or fills this one instance.
    ''' </summary>
    Private oMeeting As ClientManager_BLL.Meeting
    Private fVenueAddress As Address
    ''' <summary>
    ''' Set only by the template button after the file passes validation; its file name, up to the
    ''' first dot, is the fallback subject in the suggested export name.
    ''' </summary>
    Private fTemplateFilePath As String
    ''' <summary>
    ''' Chooses the Continue path: False asks for an events range first, True goes straight to
    ''' export.
    ''' </summary>
    Private fDividendMinutes As Boolean
    Private fCompany As Company
    ''' <summary>
    ''' Stays Nothing until an export dialog is confirmed, so callers must check it before use.
    ''' </summary>
    Private m_oPDFSec As clsDocumentSecure

    Public ReadOnly Property MeetingDetails() As Meeting
        Get
            MeetingDetails = oMeeting
        End Get
    End Property

    Public Property VenueAddress() As Address
        Get
            VenueAddress = fVenueAddress
        End Get
        Set(ByVal value As Address)
            fVenueAddress = value
        End Set
    End Property

    Public Property CompanyDetails() As Company
        Get
            CompanyDetails = fCompany
        End Get
        Set(ByVal value As Company)
            fCompany = value
        End Set
    End Property

    ''' <summary>
    ''' Template file path set from the frmOfficerSelection form
    ''' </summary>
    ''' <value>File path to the selected template</value>
    ''' <remarks>Used when selecting Minutes templates for execution</remarks>
    Public Property TemplateFilePath() As String
        Get
            TemplateFilePath = fTemplateFilePath
        End Get
        Set(ByVal value As String)
            fTemplateFilePath = value
        End Set
    End Property

    Public Property DividendMinutes() As Boolean
        Get
            DividendMinutes = fDividendMinutes
        End Get
        Set(ByVal value As Boolean)
            fDividendMinutes = value
        End Set
    End Property

    Public ReadOnly Property PDFSecureObject() As clsDocumentSecure
        Get
            Return m_oPDFSec
        End Get
    End Property

#End Region

    ''' <summary>
    ''' CompanyDetails must be assigned before the form is shown, because every step here reads
    ''' fCompany. The order matters: the chairman list is filled before updateMeetingView tries to
    ''' select the meeting's chairman in it, and the Meeting is created before setVenue and
    ''' updateMeetingView use it.
    ''' </summary>
    Private Sub frmOfficerSelection_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cboChairman.Items.Clear()
        For Each oOfficer As Officer In fCompany.Officers
            cboChairman.Items.Add(oOfficer.OfficerName)
        Next
        setCompanyMinutes()
        setVenue()
        updateMeetingView()
        populateOfficers()
    End Sub

    ''' <summary>
    ''' Checks the subject before the template, so with both missing only the subject error shows.
    ''' Past both checks the form always closes, with OK only when the export dialog was confirmed.
    ''' </summary>
    Private Sub btnContinue_Click(sender As System.Object, e As System.EventArgs) Handles btnContinue.Click
        Dim lstOfficers As New List(Of Officer)
        Dim oMinuteDocxExport As frmPDFExport
        Dim sFileName As String

        If checkSubjectField() Then
            If checkTemplateField() Then
                ' Created before the branch so both paths can use it; each path disposes it
                ' itself.
                oMinuteDocxExport = New frmPDFExport

                If DividendMinutes = False Then
                    Dim dEvent As New frm_Events
                    With dEvent
                        ' The events dialog defaults to the year ending today, both ends truncated
                        ' to midnight.
                        .dtEnd.Value = Now.Date
                        .dtStart.Value = DateAdd("yyyy", -1, Now).Date
                        .RefreshCheckboxes()
                    End With
                    If (dEvent.ShowDialog = Windows.Forms.DialogResult.OK) Then
                        ' Only an OK from the events dialog goes on; the chosen range and the five
                        ' event flags are stored on the Meeting before the officer and detail
                        ' fields are copied.
                        oMeeting.setEvents(dEvent.dtStart.Value, dEvent.dtEnd.Value, dEvent.chkOfficerAppointment.Checked, dEvent.chkOfficerResignations.Checked, dEvent.chkDividends.Checked, dEvent.chkShareAllotment.Checked, dEvent.chkShareTransfer.Checked)
                        ' Each checked row's DataRow is an Officer, because the dropdown is bound
                        ' to fCompany.Officers in populateOfficers.
                        For Each oOfficer As GridEXRow In Me.cboOfficers.DropDownList.GetCheckedRows
                            lstOfficers.Add(oOfficer.DataRow)
                        Next 'Adds selected officers to oMeeting property

                        oMeeting.setOfficersPresent(lstOfficers)
                        oMeeting.DateOfMeeting = dtMeeting.Value
                        oMeeting.Venue = txtVenue.Text
                        oMeeting.Chairman = cboChairman.Text
                        oMeeting.Subject = txtSubject.Text

                        Dim cleanSub As String = ""
                        Dim CleanClon As String = ""
                        Try
                            ' Drops every character that is not a word character, hyphen,
                            ' underscore, dot, bracket or asterisk, so "Smith & Co. Ltd" becomes
                            ' "SmithCo.Ltd". A regex timeout is shown to the user and leaves the
                            ' name empty.
                            CleanClon = System.Text.RegularExpressions.Regex.Replace(Me.MeetingDetails.CompanyDetails.ClientName, "[^\w\-_.()*]", "")
                        Catch ex As TimeoutException
                            MsgBox(ex.Message)
                        End Try
                        'remove special characters
                        If Me.MeetingDetails.Subject = "" Then
                            ' Takes the template's file name up to its first dot: for a path
                            ' ending "\Minutes.v2.docx", StartPosition points at the last
                            ' backslash, sFileNameAndType is "Minutes.v2.docx", FilesubLen is 8
                            ' and cleanSub is "Minutes".
                            Dim StartPosition As Integer = InStrRev(Me.TemplateFilePath, "\")
                            Dim sFileNameAndType As String = Mid(Me.TemplateFilePath, (StartPosition + 1), Len(Me.TemplateFilePath))
                            Dim FilesubLen As Integer = InStr(1, sFileNameAndType, ".")
                            cleanSub = Strings.Left(sFileNameAndType, FilesubLen - 1)
                        Else
                            ' Each character that is invalid in a file name, plus backslash,
                            ' becomes an underscore, so "Q1/Q2 review" becomes "Q1_Q2 review".
                            cleanSub = System.Text.RegularExpressions.Regex.Replace(Me.MeetingDetails.Subject, "[" + New String(Path.GetInvalidFileNameChars()) + "\\" + "]", "_")
                        End If

                        ' The short date and time follow the current culture; slashes and colons
                        ' are swapped for underscores, so a time of 14:05 adds "14_05".
                        Dim dtReplace As String = Replace(Now.ToShortDateString, "/", "_") + "_" + Replace(Now.ToShortTimeString, ":", "_")

                        ' Whatever path the helper builds, only its last segment is kept as the
                        ' suggested name; the folder is given separately as MinutesDocumentsPath.
                        sFileName = Path.GetFileName(General.Helpers.DOCX_Disk_Location(System_InfoBLL.MinutesDocumentsPath, CleanClon + "_" + cleanSub + "_" + dtReplace.ToString))
                        oMinuteDocxExport.tb_Filename.Text = sFileName
                        oMinuteDocxExport.tb_Location.Text = System_InfoBLL.MinutesDocumentsPath

                        oMinuteDocxExport.FileType = FileTypes.DOCX
                        If oMinuteDocxExport.ShowDialog() = DialogResult.OK Then
                            ' The name and folder are read back from the export dialog, so any
                            ' edits the user made there win over the suggested values.
                            m_oPDFSec = New clsDocumentSecure(oMinuteDocxExport.tb_Filename.Text, oMinuteDocxExport.tb_Location.Text, oMinuteDocxExport.chk_Secure.Checked, oMinuteDocxExport.tb_NewPassword.Text)
                            m_oPDFSec.Secure = oMinuteDocxExport.Secure
                            m_oPDFSec.ApplicationPath = Application.ExecutablePath
                            Me.DialogResult = Windows.Forms.DialogResult.OK
                        End If
                        oMinuteDocxExport.Dispose()
                    Else
                        ' Cancelling the events dialog closes this form with Cancel and leaves
                        ' PDFSecureObject unset.
                        Me.DialogResult = Windows.Forms.DialogResult.Cancel
                        oMinuteDocxExport.Dispose()
                    End If
                    dEvent.Dispose()
                Else
                    ' Same steps as the events path, minus the events dialog; the file name here
                    ' comes from Doc_Disk_Location instead of DOCX_Disk_Location.
                    For Each oOfficer As GridEXRow In Me.cboOfficers.DropDownList.GetCheckedRows
                        lstOfficers.Add(oOfficer.DataRow)
                    Next 'Adds selected officers to oMeeting property

                    oMeeting.setOfficersPresent(lstOfficers)
                    oMeeting.DateOfMeeting = dtMeeting.Value
                    oMeeting.Venue = txtVenue.Text
                    oMeeting.Chairman = cboChairman.Text
                    oMeeting.Subject = txtSubject.Text

                    Dim cleanSub As String = ""
                    Dim CleanClon As String = ""
                    Try
                        CleanClon = System.Text.RegularExpressions.Regex.Replace(Me.MeetingDetails.CompanyDetails.ClientName, "[^\w\-_.()*]", "")
                    Catch ex As TimeoutException
                        MsgBox(ex.Message)
                    End Try
                    'remove special characters
                    If Me.MeetingDetails.Subject = "" Then
                        Dim StartPosition As Integer = InStrRev(Me.TemplateFilePath, "\")
                        Dim sFileNameAndType As String = Mid(Me.TemplateFilePath, (StartPosition + 1), Len(Me.TemplateFilePath))
                        Dim FilesubLen As Integer = InStr(1, sFileNameAndType, ".")
                        cleanSub = Strings.Left(sFileNameAndType, FilesubLen - 1)
                    Else
                        cleanSub = System.Text.RegularExpressions.Regex.Replace(Me.MeetingDetails.Subject, "[" + New String(Path.GetInvalidFileNameChars()) + "\\" + "]", "_")
                    End If

                    Dim dtReplace As String = Replace(Now.ToShortDateString, "/", "_") + "_" + Replace(Now.ToShortTimeString, ":", "_")

                    sFileName = Path.GetFileName(General.Helpers.Doc_Disk_Location(CleanClon + "_" + cleanSub + "_" + dtReplace.ToString))
                    oMinuteDocxExport.tb_Filename.Text = sFileName
                    oMinuteDocxExport.tb_Location.Text = System_InfoBLL.MinutesDocumentsPath
                    oMinuteDocxExport.FileType = FileTypes.DOCX
                    If oMinuteDocxExport.ShowDialog() = DialogResult.OK Then
                        m_oPDFSec = New clsDocumentSecure(oMinuteDocxExport.tb_Filename.Text, oMinuteDocxExport.tb_Location.Text, oMinuteDocxExport.chk_Secure.Checked, oMinuteDocxExport.tb_NewPassword.Text)
                        m_oPDFSec.Secure = oMinuteDocxExport.Secure
                        m_oPDFSec.ApplicationPath = Application.ExecutablePath
                        Me.DialogResult = Windows.Forms.DialogResult.OK
                    End If
                    oMinuteDocxExport.Dispose()
                End If

                ' Reached on every path past the template check, including when the export dialog
                ' was cancelled, which leaves the form's result unset.
                Me.Close()
            Else
                MessageBox.Show("Please select a template before generating minutes.", "Template required", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If

        End If
    End Sub
#Region "Functions"

    ''' <summary>
    ''' Must run before setVenue and updateMeetingView, which both dereference oMeeting.
    ''' </summary>
    Private Sub setCompanyMinutes()
        oMeeting = New Meeting
        oMeeting.setCompany(fCompany)
    End Sub

    Private Sub setVenue()
        oMeeting.setVenue(fCompany)
    End Sub

    ''' <summary>
    ''' RetrieveStructure builds columns from the Officer type, so each column hidden below must
    ''' exist on it by that exact name. Only OfficerName stays visible, while Refno is the value
    ''' member.
    ''' </summary>
    Private Sub populateOfficers()

        With cboOfficers
            .DropDownDataSource = fCompany.Officers
            .RetrieveStructure()
            .DropDownDisplayMember = "OfficerName"
            .DropDownValueMember = "Refno"
            With .DropDownList
                .Columns("Refno").Visible = False
                .Columns("AppointmentDate").Visible = False
                .Columns("ResignationDate").Visible = False
                .Columns("Role").Visible = False
                .Columns("Type").Visible = False
                .Columns("isCorporation").Visible = False
                .Columns("PersonKey").Visible = False
                .Columns("OfficerKey").Visible = False
                .Columns("AddressDetails").Visible = False
                .Columns("OfficerName").Width = 250
            End With
        End With

    End Sub

    ''' <summary>
    ''' Selects the first chairman entry whose text equals the meeting's chairman; with no match the
    ''' selection is left as it was.
    ''' </summary>
    Private Sub updateMeetingView()
        txtVenue.Text = oMeeting.Venue
        dtMeeting.Value = oMeeting.DateOfMeeting
        For i As Integer = 0 To cboChairman.Items.Count - 1
            If cboChairman.Items.Item(i).Text = oMeeting.Chairman Then
                cboChairman.SelectedIndex = i
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' Copies the form into the Meeting just as Continue does, but closes without checks, events or
    ''' export.
    ''' </summary>
    Private Sub btnSave_Click(sender As System.Object, e As System.EventArgs)
        Dim lstOfficers As New List(Of Officer)

        For Each oOfficer As GridEXRow In Me.cboOfficers.DropDownList.GetCheckedRows
            lstOfficers.Add(oOfficer.DataRow)
        Next 'Adds selected officers to oMeeting property

        oMeeting.setOfficersPresent(lstOfficers)
        oMeeting.DateOfMeeting = dtMeeting.Value
        oMeeting.Venue = txtVenue.Text
        oMeeting.Chairman = cboChairman.Text
        oMeeting.Subject = txtSubject.Text
        Me.Close()
    End Sub


    ''' <summary>
    ''' Button behaviour for setting the Minutes templates
    ''' </summary>
    ''' <remarks>Used when selecting Minutes templates for execution</remarks>
    Private Sub btnMinutesTemplate_Click(sender As System.Object, e As System.EventArgs) Handles btnMinutesTemplate.Click
        ' Only a file that passes ClsxmlValidation becomes the template; on failure or an
        ' exception the earlier template, if any, is kept.
        Dim fBrowseTemplates As OpenFileDialog
        Dim oValidator As New ClientManager_BLL.ClsxmlValidation

        fBrowseTemplates = New OpenFileDialog
        fBrowseTemplates.InitialDirectory = System_InfoBLL.MinutesTemplatesPath
        fBrowseTemplates.Filter = "Documents | *.docx"
        If fBrowseTemplates.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Try
                Dim sValidate As String = fBrowseTemplates.FileName
                If oValidator.ValidateFile(sValidate) Then
                    lblTemplate.Text = fBrowseTemplates.FileName
                    TemplateFilePath = fBrowseTemplates.FileName
                    fBrowseTemplates.Dispose()
                Else
                    MessageBox.Show("An invalid template has been selected, Please select a valid docx file.", "Invalid file", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Template File Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
        ' Runs after any outcome, so the error icon always reflects whether a template is now set.
        checkTemplateField()
    End Sub

#End Region


    ''' <summary>
    ''' Shared by Continue and live typing: an empty subject shows the error icon, and setting an
    ''' empty message clears it.
    ''' </summary>
    Private Function checkSubjectField() As Boolean
        If txtSubject.Text = "" Then
            ErrorProvider1.SetError(txtSubject, "Field Required")
            Return False
        Else
            ErrorProvider1.SetError(txtSubject, "")
            Return True
        End If
    End Function

    ''' <summary>
    ''' Reads the label rather than TemplateFilePath, since the label is set together with it only
    ''' after validation.
    ''' </summary>
    Private Function checkTemplateField() As Boolean
        If lblTemplate.Text = "" Then
            ErrorProvider1.SetError(lblTemplate, "Field Required")
            Return False
        Else
            ErrorProvider1.SetError(lblTemplate, "")
            Return True
        End If
    End Function

#Region "Control Events"

    ''' <summary>
    ''' Revalidates on each keystroke so the error icon clears as soon as text is entered.
    ''' </summary>
    Private Sub txtSubject_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtSubject.TextChanged
        checkSubjectField()
    End Sub

#End Region

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.Icon = My.Resources.PracticeManager

    End Sub
End Class
