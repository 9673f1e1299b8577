' Shows the submission history from a password-protected Jet database in a grid and opens a chosen
' entry's log in a separate dialog. On load the form works out a data folder from a saved registry
' path, creates a subfolder there, stores it as the database path if none is saved yet, and builds
' the connection from that stored setting. RefreshHistory builds a filtered, date-sorted query
' from the filter combo and the hide checkbox, fills a DataTable through dbaReturnDataTableHistory
' and binds it to the grid. The filter button and the checkbox both rerun that same refresh.
Imports System.Data.OleDb
Public Class FrmHistory
    Dim bload As Boolean
    Dim m_SelectedStyle As DataGridViewCellStyle
    Dim m_SelectedRow As Integer = -1
    Dim strXmlPath As String
    Dim sDBFilename As String = "chhistory.mdb"
    Dim ConOlEHistory As System.Data.OleDb.OleDbConnection

    Private Sub FrmHistory_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CenterToScreen()
        m_SelectedStyle = New DataGridViewCellStyle
        m_SelectedStyle.BackColor = Color.PaleTurquoise

        Dim s As String
        s = GetSetting("CM+", "Controls", "DataPath")
        If s = "" Then
            s = Environ("APPDATA") & "\Lanviria Data\"
        End If
        ' Uppercases the path, drops any \CM+ segment and collapses doubled backslashes; a UNC
        ' path such as \\SERVER\SHARE\ collapses to \SERVER\SHARE\ here, which the next line
        ' repairs by prefixing one backslash.
        s = Replace(Replace(UCase(s), "\CM+", ""), "\\", "\")
        If Microsoft.VisualBasic.Left(s, 1) = "\" Then s = "\" & s
        ChkHidenon.Checked = True

        Try
            ' MkDir throws when the folder already exists, so the error is swallowed and loading
            ' continues.
            MkDir(s & "\CHFiler")
        Catch ex As Exception
        End Try
        strXmlPath = Replace(s & "\CHFiler", "\\", "\")
        ' A database path saved earlier is kept; the computed folder is stored only when the
        ' setting is empty, and the connection below reads the setting rather than strXmlPath.
        If GetSetting("CH FIler", "Paths", "DBPATH", "") = "" Then
            If Microsoft.VisualBasic.Left(strXmlPath, 1) = "\" Then strXmlPath = "\" & strXmlPath
            SaveSetting("CH FIler", "Paths", "DBPATH", strXmlPath)
        End If

        cboFilter.SelectedIndex = 0
        ConOlEHistory = New System.Data.OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & sCatPath(GetSetting("CH FIler", "Paths", "DBPATH", ""), sDBFilename) & ";Jet OLEDB:Database Password='<DB_PASSWORD>'")
        Call RefreshHistory()
    End Sub

    Private Sub RefreshHistory()
        Dim sql As String
        bload = True
        ' Submission No shows TransactionID when Cosec is 0 and CoSecSubNo otherwise; the alias
        ' order fixes the column indexes used for widths here and in the double-click handler.
        sql = "SELECT history.[DATE] AS [Submitted on], history.[FORM_NAME] AS [Company Name], history.RegistrationNo AS [Reg No], history.SubType AS Status, IIf([Cosec]=0,[TransactionID],[CoSecSubNo]) AS [Submission No], history.Log AS Submission FROM history"

        ' ALL returns every status, minus 'N/A' rows when the checkbox is ticked; any other choice
        ' matches that status exactly, with quotes doubled so it's becomes it''s.
        If cboFilter.Text = "ALL" Then
            If ChkHidenon.Checked = True Then
                sql = sql & " where SubType <> 'N/A'"
            End If
        Else
            sql = sql & " where subtype = '" & Replace(cboFilter.Text, "'", "''") & "'"
        End If
        sql = sql & " order by date desc"

        Dim dt As DataTable
        dt = dbaReturnDataTableHistory(sql, "tbl_history")
        With DBGrdHistory
            .DataSource = dt
            ' Styling and widths need at least one row; with an empty result the grid stays bound
            ' but unformatted.
            If .RowCount > 0 Then
                .CurrentRow.DefaultCellStyle = m_SelectedStyle
                .Columns(0).Width = 100
                .Columns(1).Width = 170
                .Columns(2).Width = 65
                .Columns(3).Width = 70
                .Columns(4).Width = 70
                .Columns(5).Width = 130
                m_SelectedRow = 0
                .Columns(0).HeaderCell.SortGlyphDirection = SortOrder.Descending
            End If
        End With
        bload = False
    End Sub

    Friend Function dbaReturnDataTableHistory(ByVal sqlStr As String, ByVal tblName As String) As DataTable

        Dim adpt As OleDbDataAdapter = New OleDbDataAdapter(New OleDbCommand(sqlStr, ConOlEHistory))
        Dim dt As DataTable = New DataTable(tblName)
        Try
            adpt.Fill(dt)
            Return dt
        Catch ex As Exception
            MsgBox("error!")
            MsgBox(ex.Message)
        Finally
            If (Not adpt Is Nothing) Then adpt.Dispose()
        End Try

    End Function

    Private Function sCatPath(ByVal spath As String, ByVal sFile As String) As String
        '-adds a slash to a path if it doesnt have one
        '-removes a slash from a filename if there is one
        Dim Stri As String
        If spath.Length > 0 Then
            If Microsoft.VisualBasic.Right(spath, 1) <> "\" Then spath = Trim(spath) & "\"
        End If
        ' A leading backslash (code 92) is stripped from the file name, so ("C:\Data",
        ' "\chhistory.mdb") gives C:\Data\chhistory.mdb.
        If AscW(sFile) = 92 Then sFile = Microsoft.VisualBasic.Right(sFile, Len(Trim(sFile)) - 1)
        Stri = Trim(spath) & Trim(sFile)
        Return Stri
    End Function

    Private Sub ChkHidenon_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkHidenon.CheckedChanged
        If ChkHidenon.Visible = True Then
            Call RefreshHistory()
        End If
    End Sub

    Private Sub BtnFilter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnFilter.Click
        Call RefreshHistory()
    End Sub

    Private Sub DBGrdHistory_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DBGrdHistory.DoubleClick
        Dim DW As DataGridViewRow
        Dim FLog As New FrmLog

        If DBGrdHistory.RowCount > 0 Then
            DW = DBGrdHistory.CurrentRow
            ' DataBoundItem indexes follow the SELECT: 0 is the date, 1 the company name and 5 the
            ' log text.
            FLog.RtfLog.Text = "Name - " & (DW.DataBoundItem(1)).ToString & vbCrLf & DW.DataBoundItem(5).ToString
            FLog.Text = "Submission View - " & DW.DataBoundItem(1).ToString & " " & DBGrdHistory.CurrentRow.DataBoundItem(0).ToString
            FLog.TopMost = True
            FLog.ShowDialog()
            ' ShowDialog does not dispose the form, so it is released here once it closes.
            FLog.Dispose()
        End If
        DW = Nothing
    End Sub

    Private Sub DBGrdHistory_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DBGrdHistory.CellContentClick

    End Sub
End Class
