''' <summary>
''' Shows the caller's ColumnChanges dictionary as a read-only, two-column grid of field names and
''' values. Cancel closes the form.
''' </summary>
Public Class frm_ViewData

    ''' <summary>
    ''' This must be set before the form loads. If it is Nothing, or holds a Nothing value, the Load
    ''' loop throws.
    ''' </summary>
    Public Property ColumnChanges As Dictionary(Of String, Object)

    Private Sub frm_ViewData_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim dt As New DataTable

        dt.Columns.Add("Field Name", GetType(String))
        dt.Columns.Add("Data", GetType(String))

        Dim dictColumnChanges As New Dictionary(Of String, Object)
        ' The empty dictionary is thrown away, so the loop reads the caller's own dictionary.
        dictColumnChanges = Me.ColumnChanges

        For Each items In dictColumnChanges
            ' Each pair becomes one row. For example, ("Name", 5) shows as "Name" and "5".
            dt.Rows.Add(items.Key.ToString, items.Value.ToString)
        Next

        dt.AcceptChanges()

        With dg_ViewData
            .DataSource = dt
            .RowHeadersVisible = False
            .BackgroundColor = Color.White
            .AllowUserToAddRows = False
            .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
            .AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.AllCells
            ' Selection colours match the normal colours, so a selected cell shows no highlight.
            .DefaultCellStyle.SelectionBackColor = .DefaultCellStyle.BackColor
            .DefaultCellStyle.SelectionForeColor = .DefaultCellStyle.ForeColor

            ' set column headers to center alignment
            .ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            ' wrap text
            .Columns("Field Name").DefaultCellStyle.WrapMode = DataGridViewTriState.True
            .Columns("Data").DefaultCellStyle.WrapMode = DataGridViewTriState.True
        End With

    End Sub

    Private Sub bt_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Cancel.Click
        Me.Close()
    End Sub
End Class
