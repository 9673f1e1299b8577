' Looks up SIC codes: the whole SIC table is loaded through SICBLL into a typed dataset and shown
' in a grid through a BindingSource. Typing or pressing Search narrows the rows in memory by
' setting the BindingSource filter across code, description and section. No further data access is
' made. Pressing Select or double-clicking a row copies that row's SIC_Code into SIC_Code_InOut
' and closes, and the caller reads the property afterwards.
Imports ClientManager_BLL
Imports ClientManager_DAL

Public Class frm_SIC

    Dim bs_SIC As New BindingSource
    Dim oSICBLL As New SICBLL
    Dim ds As New ds_ClientManager

    ''' <summary>
    ''' Holds the chosen code after the form closes. It is left unchanged when the user closes
    ''' without choosing.
    ''' </summary>
    Private _SIC_Code_InOut As String

    Public Property SIC_Code_InOut() As String
        Get
            Return _SIC_Code_InOut
        End Get
        Set(ByVal Value As String)
            _SIC_Code_InOut = Value
        End Set
    End Property

    Private Sub frm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        RefreshDataset()

        bs_SIC.DataSource = ds
        bs_SIC.DataMember = ds.SIC.TableName
        dg_SIC.DataSource = bs_SIC

        dg_SIC.AutoGenerateColumns = True

        'Make the cells fit to the screen and style
        Try
            With dg_SIC
                .Columns("ID").Visible = False
                .RowHeadersVisible = False
                .BackgroundColor = Color.White
                .AllowUserToAddRows = False
                .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
                .AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.AllCells

                .Columns("SIC_Code").Width = 50
                .Columns("SIC_Code").HeaderText = "Code"
                .Columns("SIC_Desc").HeaderText = "Description"
                .Columns("SIC_Section").HeaderText = "Group"

                .ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

                .Columns("SIC_Code").DefaultCellStyle.WrapMode = DataGridViewTriState.True
                .Columns("SIC_Desc").DefaultCellStyle.WrapMode = DataGridViewTriState.True
                .Columns("SIC_Section").DefaultCellStyle.WrapMode = DataGridViewTriState.True
            End With
        Catch ex As Exception
            ' Any failure while styling, such as a column name not present in the table, lands
            ' here. The grid is already bound, so the data still shows.
            MsgBox("Can't Load SIC Table")
        End Try
    End Sub

    '---------------------------------------------------------------------
    ' Reload the whole dataset in its unfiltered state.
    '---------------------------------------------------------------------
    Private Function RefreshDataset() As Boolean
        bs_SIC.Filter = ""
        RefreshDataset = oSICBLL.Fill_All(ds.SIC)
        ' Marks the freshly filled rows as unchanged; the Boolean from Fill_All is only returned,
        ' not checked here.
        ds.AcceptChanges()
    End Function

    ''' <summary>
    ''' Makes user text literal inside a LIKE filter expression. Wildcard and bracket characters are
    ''' wrapped in brackets, and single quotes are doubled so they cannot end the quoted pattern.
    ''' Example: 50% becomes 50[%], and O'Neil becomes O''Neil.
    ''' </summary>
    Private Function EscapeLikeValue(ByVal value As String) As String
        If value Is Nothing Then Return ""
        Dim sb As New System.Text.StringBuilder
        For Each c As Char In value
            Select Case c
                Case "["c, "]"c, "*"c, "%"c
                    sb.Append("[").Append(c).Append("]")
                Case "'"c
                    sb.Append("''")
                Case Else
                    sb.Append(c)
            End Select
        Next
        Return sb.ToString
    End Function

    Private Sub bt_Search_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Search.Click
        Cursor.Current = Cursors.WaitCursor

        ' An empty box gives the pattern '**', which matches every non-null value.
        bs_SIC.Filter = String.Format("SIC_Code like '*{0}*' OR SIC_Desc like '*{0}*' OR SIC_Section like '*{0}*'", EscapeLikeValue(tb_Search.Text))

    End Sub

    Private Sub bt_View_All_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_View_All.Click
        Cursor.Current = Cursors.WaitCursor

        bs_SIC.Filter = ""

        tb_Search.Text = ""
    End Sub

    Private Sub bt_Select_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Select.Click

        ' When the filter leaves no rows, nothing is written and the form still closes.
        If dg_SIC.CurrentRow IsNot Nothing Then
            Me.SIC_Code_InOut = dg_SIC.CurrentRow.Cells("SIC_Code").Value.ToString
        End If

        Me.Close()

    End Sub

    Private Sub bt_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Close.Click

        Me.Close()

    End Sub

    Private Sub tb_Search_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tb_Search.TextChanged
        Cursor.Current = Cursors.WaitCursor

        bs_SIC.Filter = String.Format("SIC_Code like '*{0}*' OR SIC_Desc like '*{0}*' OR SIC_Section like '*{0}*'", EscapeLikeValue(tb_Search.Text))
    End Sub

    Private Sub dg_SIC_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg_SIC.CellDoubleClick
        ' RowIndex is -1 for the header row, so double-clicking a header neither selects nor
        ' closes.
        If e.RowIndex >= 0 Then
            Me.SIC_Code_InOut = dg_SIC.Rows(e.RowIndex).Cells("SIC_Code").Value.ToString

            Me.Close()
        End If
    End Sub

    Private Sub dg_SIC_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg_SIC.CellContentClick

    End Sub
End Class
