''' <summary>
''' A dialog for picking a date range and seeing which kinds of company-secretary events fall within
''' it. Checkstartdate guards both OK and Refresh by flagging the end picker when it precedes the
''' start. OK closes with DialogResult.OK only when the range passes. RefreshCheckboxes reads the
''' company in fCompany and the meeting details from frmOfficerSelection, then ticks each event box
''' from a fCompanySecretary query over the range.
''' </summary>
Public Class frm_Events
    Private Sub OK_Button_Click(sender As System.Object, e As System.EventArgs) Handles OK_Button.Click
        If Checkstartdate() = True Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub

    Private Sub Cancel_Button_Click(sender As System.Object, e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Function Checkstartdate() As Boolean
        ' Only the date parts are compared, so a start and end on the same day, say 5 March to 5
        ' March, is a valid range.
        If dtEnd.Value.Date < dtStart.Value.Date Then
            ErrorProvider1.SetError(dtEnd, "Invalid Date Range")
            Return False
        End If

        ' Setting an empty message removes any error icon left by an earlier failed check.
        ErrorProvider1.SetError(dtEnd, "")
        Return True
    End Function

    Private Sub btnRefresh_Click(sender As System.Object, e As System.EventArgs) Handles btnRefresh.Click
        If Checkstartdate() = True Then
            RefreshCheckboxes()
        End If
    End Sub

    Public Sub RefreshCheckboxes()
        Dim startDate As Date = dtStart.Value.Date
        Dim endDate As Date = dtEnd.Value.Date
        Dim cosecType As String = LCase(CType(fCompany, ClientManager_BLL.clsClient).CosecType)
        Dim clientType As String = LCase(CType(fCompany, ClientManager_BLL.clsClient).ClientType)

        ' Both types were lowercased, so matching ignores case. For these company types the
        ' share-related boxes are hidden, and their Checked state is left as it was.
        If cosecType.Equals("private unlimited company without share capital") OrElse cosecType.Equals("llp") _
            OrElse cosecType.Equals("private company limited by guarantee (exempt)") OrElse clientType.Equals("company limited by guarantee") _
            OrElse clientType.Equals("llp") OrElse cosecType.Equals("private company limited by guarantee (no share cap)") Then
            chkDividends.Visible = False
            chkShareAllotment.Visible = False
            chkShareTransfer.Visible = False
        Else
            chkDividends.Visible = True
            chkShareAllotment.Visible = True
            chkShareTransfer.Visible = True
            chkDividends.Checked = fCompanySecretary.areThereAnyDividends(frmOfficerSelection.MeetingDetails, startDate, endDate)
            chkShareAllotment.Checked = fCompanySecretary.areThereAnySharesAllotted(frmOfficerSelection.MeetingDetails, startDate, endDate)
            chkShareTransfer.Checked = fCompanySecretary.areThereAnySharesTransferred(frmOfficerSelection.MeetingDetails, startDate, endDate)
        End If

        ' Appointments and resignations are refreshed for every company type, outside the
        ' share-capital branch.
        chkOfficerAppointment.Checked = fCompanySecretary.areThereAnyAppointments(frmOfficerSelection.MeetingDetails, startDate, endDate)
        chkOfficerResignations.Checked = fCompanySecretary.areThereAnyResignations(frmOfficerSelection.MeetingDetails, startDate, endDate)
    End Sub

    ''' <summary>
    ''' The Validated handlers only show or clear the error and never refresh the checkboxes.
    ''' </summary>
    Private Sub dtStart_Validated(sender As Object, e As System.EventArgs) Handles dtStart.Validated
        Checkstartdate()
    End Sub

    Private Sub dtEnd_Validated(sender As Object, e As System.EventArgs) Handles dtEnd.Validated
        Checkstartdate()
    End Sub

    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        Me.Icon = My.Resources.PracticeManager
    End Sub

End Class
