' Shows the CoSec submission history for one registration number in a grid and lets the user open
' any row in a details dialog or poll Companies House for a submission's status. pRegistrationNo
' must be set before the form loads, because Load calls RefreshData and RefreshData queries with
' it. RefreshData runs again after every poll so the grid picks up any status change.
Imports System.Data.SqlClient
Imports CompanySecretary_APP.General.CustomerGlobal
Imports ClientManager_BLL
Imports CompanySecretary_APP.CHFilerClasses
Imports CompanySecretary_APP.General
Public Class FrmLogHistory

#Region "Constructor"

    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.Icon = My.Resources.PracticeManager

    End Sub
#End Region

    ''' <summary>
    ''' Registration number used to filter the history query; if it is never set, the empty default
    ''' is what gets passed.
    ''' </summary>
    Public Property pRegistrationNo As String = ""

    Private Sub FrmLogHistory_Load(sender As Object, e As EventArgs) Handles Me.Load
        CenterToScreen()

        ' The poll button starts hidden, so bt_ReSubmit_Click only runs once something makes it
        ' visible.
        bt_ReSubmit.Visible = False


        ' Load all the events from database.
        Try
            ' RefreshData rethrows its errors, so any load failure ends up here and is shown with
            ' the full exception text.
            RefreshData()
        Catch ex As Exception
            MsgBox("Can't load log history file." + vbCrLf + ex.ToString)
        End Try


    End Sub

    Public Sub RefreshData()

        Cursor.Current = Cursors.WaitCursor

        Try

            'Bind to data grid view
            With dg_LogHistory
                Dim bll_log As New elog_HeaderBLL

                'Get the history of the CoSec submissions
                .DataSource = bll_log.bo_GetCosecHistoryByRegNo(pRegistrationNo)


                .AutoGenerateColumns = True
                .BackgroundColor = Color.White

                .RowHeadersVisible = False
                .CellBorderStyle = DataGridViewCellBorderStyle.SingleHorizontal
                .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
                ' All columns are hidden first and then eight are shown. FilePath stays hidden but
                ' is still read by the double-click handler.
                For Each col As DataGridViewColumn In .Columns
                    col.Visible = False
                Next

                .Columns("Date").Visible = True
                .Columns("FORM_NAME").Visible = True
                .Columns("USERID").Visible = True
                .Columns("Authorisation").Visible = True
                .Columns("Log").Visible = True
                .Columns("SubType").Visible = True
                .Columns("RegistrationNo").Visible = True
                .Columns("CoSecSubNo").Visible = True


                ' Display positions are set per column; position 1 is not assigned to any of these
                ' eight columns.
                .Columns("Date").DisplayIndex = 0
                .Columns("FORM_NAME").DisplayIndex = 2
                .Columns("CoSecSubNo").DisplayIndex = 3
                .Columns("RegistrationNo").DisplayIndex = 4
                .Columns("SubType").DisplayIndex = 5
                .Columns("Log").DisplayIndex = 6
                .Columns("Authorisation").DisplayIndex = 7
                .Columns("USERID").DisplayIndex = 8

                .Columns("Date").HeaderText = "Submission Date/Time"
                .Columns("FORM_NAME").HeaderText = "Description"
                .Columns("USERID").HeaderText = "User Id"
                .Columns("Authorisation").HeaderText = "CAC Code"
                .Columns("Log").HeaderText = "History"
                .Columns("SubType").HeaderText = "Status"
                .Columns("CoSecSubNo").HeaderText = "Submission No."

                ' This format only takes effect when the Date column holds DateTime values rather
                ' than text.
                .Columns("Date").DefaultCellStyle.Format = ("dd/MM/yyyy HH:mm:ss")

                .Columns("Date").Width = 130


                .MultiSelect = False
                .AllowUserToAddRows = False

            End With


            ' If binding left no current row, the cell at column index 1 of the first row is
            ' selected so the double-click and poll handlers have a row to read.
            If dg_LogHistory.CurrentRow Is Nothing Then
                If dg_LogHistory.RowCount > 0 Then
                    dg_LogHistory.CurrentCell = dg_LogHistory.Item(1, 0)
                End If
            End If

            Cursor.Current = Cursors.Default

        Catch ex As Exception
            Throw ex
        End Try


    End Sub

    Private Sub dg_LogHistory_DataBindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles dg_LogHistory.DataBindingComplete

    End Sub

    ''' <summary>
    ''' Copies the current row's values into the details dialog and shows it modally. Because the
    ''' dialog's default instance is disposed afterwards, VB creates a fresh instance on the next
    ''' double-click.
    ''' </summary>
    Private Sub dg_LogHistory_DoubleClick(sender As Object, e As EventArgs) Handles dg_LogHistory.DoubleClick
        Dim dgr As DataGridViewRow, FilePath As String, LogHistory As String, FormDesc As String, CoSecSubNo As String, SubType As String, RegistrationNo As String
        dgr = dg_LogHistory.CurrentRow
        If dgr Is Nothing Then Exit Sub
        LogHistory = dgr.Cells("Log").Value
        FilePath = dgr.Cells("FilePath").Value
        FormDesc = dgr.Cells("FORM_NAME").Value
        CoSecSubNo = dgr.Cells("CoSecSubNo").Value
        SubType = dgr.Cells("SubType").Value
        RegistrationNo = dgr.Cells("RegistrationNo").Value

        With FrmLogHistoryDetails
            .tb_desc.Text = FormDesc
            .lb_Path.Text = FilePath
            .tb_SubNo.Text = CoSecSubNo
            .tb_LogHistory.Text = LogHistory
            .tb_Status.Text = SubType
            .tb_RegNo.Text = RegistrationNo

            .ShowDialog()
            .Dispose()
        End With

    End Sub

    Private Sub bt_ReSubmit_Click(sender As Object, e As EventArgs) Handles bt_ReSubmit.Click
        Dim bll_GetSubStatus As New GetSubmissionStatus
        Dim bll_SubmissionHistory As New elog_HeaderBLL

        ' The output folder is looked up by the operation name, and the response file is built
        ' there before any of the row checks below run.
        Dim ZipOutputLocation As String = Helpers.XML_Disk_Location("GetStatus_ByIDAndSubNo")

        Helpers.BuildResponseFile(ZipOutputLocation, CH_Postfix)

        Dim lst_Errors As New List(Of CompSec_Errors)

        ' A row without a submission number cannot be polled, so the handler stops here.
        If String.IsNullOrEmpty(dg_LogHistory.CurrentRow.Cells("CoSecSubNo").Value.ToString) Then
            MsgBox("ERROR: There is no submission number")
            Exit Sub
        End If

        Dim SubNumber As String = dg_LogHistory.CurrentRow.Cells("CoSecSubNo").Value.ToString
        Dim SubStatus As String = dg_LogHistory.CurrentRow.Cells("SubType").Value.ToString

        ' Statuses ACCEPT, ERROR and REJECT end the check; for example, a row with SubType
        ' "REJECT" only shows this message and sends no poll.
        If SubStatus = "ACCEPT" Or SubStatus = "ERROR" Or SubStatus = "REJECT" Then
            MsgBox("Submission" & " : " & SubNumber & " has a status of" & ": " & SubStatus & _
                   " therefore no further polling can be performed" & " - " & "if this is due to errors or rejections then please correct any errors and submit a new transaction")
            Exit Sub
        End If


        If MessageBox.Show(("Poll " & SubNumber & " to Companies House ?"), "Check for a response?", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If


        Cursor.Current = Cursors.WaitCursor

        Try

            ' A False result is the success path here: False reports that the poll was sent, while
            ' True shows the errors collected in lst_Errors.
            Dim bResult As Boolean = bll_GetSubStatus.ByPresenterID_And_SubmissionNumber(lst_Errors, ZipOutputLocation, General.CustomerGlobal.SenderID_GeneralFiles, SubNumber)
            ' The grid is refreshed before any message appears, so it already shows the latest
            ' status.
            RefreshData()

            If bResult = False Then
                MsgBox("Poll for submission " & SubNumber & " sent")

            Else

                MsgBox("ERROR: " & " Create XML for: " & " Get Submission Status By PresenterID And Submission Number" & vbNewLine & vbNewLine & Helpers.DisplayErrors(lst_Errors, vbNewLine))

            End If


        Catch ex As Exception

            ' The exception is added to the same error list, so it is displayed in the same format
            ' as the reported errors, and the grid is refreshed afterwards.
            Helpers.LoadSysErrors(lst_Errors, ex)
            MsgBox("SYSTEM ERROR: " & " Create XML for: " & " Get Submission Status By PresenterID And Submission Number" & vbNewLine & vbNewLine & Helpers.DisplayErrors(lst_Errors, vbNewLine))
            RefreshData()

        End Try

    End Sub

End Class
