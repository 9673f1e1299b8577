Imports ClientManager_BLL

''' <summary>
''' Lists the unbilled work in progress of the clients associated with the client being billed, so
''' that ticked entries go onto the same bill (AssociatedTimesheets).
''' </summary>
Public Class frmInvoiceAssociateClients

    Public Property ClientName As String = String.Empty
    Public Property CurrentClientRef As Long = 0
    Public Property AssociatedTimesheets As New List(Of Timesheet)

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.Icon = My.Resources.PracticeManager
    End Sub

    Private Sub frmInvoiceAssociateClients_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        lbl_Client.Text = "Unbilled work of the clients associated with " & ClientName
        clb_Timesheets.Items.Clear()
        For Each lRefNo As Long In ModGlobal.fClientManager.GetAssociatedClientIds(CurrentClientRef)
            For Each oTS As Timesheet In ModGlobal.fClientManager.getUnbilledTimesheets(lRefNo, 0)
                clb_Timesheets.Items.Add(New TimesheetItem(oTS))
            Next
        Next
        btn_OK.Enabled = clb_Timesheets.Items.Count > 0
    End Sub

    Private Sub btn_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_OK.Click
        AssociatedTimesheets.Clear()
        For Each oItem As TimesheetItem In clb_Timesheets.CheckedItems
            AssociatedTimesheets.Add(oItem.Timesheet)
        Next
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' One line of the list: the timesheet and the text it shows.
    ''' </summary>
    Private Class TimesheetItem
        Public ReadOnly Timesheet As Timesheet

        Public Sub New(ByVal pTimesheet As Timesheet)
            Timesheet = pTimesheet
        End Sub

        Public Overrides Function ToString() As String
            Return Timesheet.ClientName & "   " & Timesheet.DateSheet.ToShortDateString & "   " & Timesheet.Description & "   " & Timesheet.TotalAmount.ToString("0.00")
        End Function
    End Class

End Class
