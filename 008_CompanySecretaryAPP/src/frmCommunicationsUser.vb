' Shows the current user's communications in a paged grid and lets the user add, open, delete,
' print and export them. Each page is fetched from clsCommunicationFactory in chunks, using the
' RefNo of the first or last row shown as the anchor for the next fetch. Filter-row cells, the two
' date pickers and the Include Closed toggle are turned into one SQL condition string by
' ExecFilter. SetSqlExtra is the single refresh path: it rebuilds the sort and filter, resets to
' page 1, refetches the count and rows, and then updates the ribbon's page label and navigation
' buttons. The flags m_Manual and m_NoRefresh stop date-picker events from refreshing at the wrong
' moment.
Imports ClientManager_BLL
Imports Janus.Windows.GridEX
Imports Janus.Windows.Ribbon
Imports System.IO

Public Class frmCommunicationsUser
    ''' <summary>
    ''' RefNo of the first and last rows of the page on screen; GetData passes one of them to the
    ''' factory as the anchor for the next fetch, and a value of 0 means start from the beginning.
    ''' </summary>
    Private m_FirstRefNo As Long = 0
    Private m_LastRefNo As Long = 0
    ''' <summary>
    ''' Page size. m_DataChunk is the number of rows actually requested; it equals this value except
    ''' during a Last-page fetch, when it briefly holds m_Remainder.
    ''' </summary>
    Private m_ChunkSize As Long = 200
    Private m_DataChunk As Long = m_ChunkSize
    Private m_Pages As Long = 0
    Private m_CurrentPage As Long = 1
    Private m_Count As Long = 0
    Private m_Filter As String = ""
    ''' <summary>
    ''' Earliest and latest communication dates for the user, as reported by the factory. ExecFilter
    ''' only adds date conditions when a picker differs from these.
    ''' </summary>
    Private m_StartDate As Date
    Private m_EndDate As Date
    ''' <summary>
    ''' Set to True while code assigns the date pickers, so their ValueChanged handlers do not start
    ''' a refresh partway through.
    ''' </summary>
    Private m_Manual As Boolean = False
    ''' <summary>
    ''' Number of rows on the last page, e.g. 450 rows with a chunk of 200 gives 50. It is set only
    ''' while it is still 0, and InitForm clears it.
    ''' </summary>
    Private m_Remainder As Long
    Private m_SortClause As String = String.Empty
    ''' <summary>
    ''' Set to True while a date picker's calendar is open, so value changes refetch data but leave
    ''' the page display alone until CloseUp.
    ''' </summary>
    Private m_NoRefresh As Boolean = False

    Private Sub rbtn_CommEdit_Click(sender As Object, e As Janus.Windows.Ribbon.CommandEventArgs) Handles rbtn_CommEdit.Click
        OpenCommunication()
    End Sub

    Private Sub rbtn_CommDelete_Click(sender As Object, e As Janus.Windows.Ribbon.CommandEventArgs) Handles rbtn_CommDelete.Click
        DeleteCommunication()
        ' Refresh the grid
        InitForm()
    End Sub

    Private Sub frmCommunicationsUser_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The form is hidden rather than closed unless the MDI parent itself is shutting down, so
        ' its instance and state survive.
        If Not MDIMain.MDIIsClosing Then
            e.Cancel = True
        End If
    End Sub

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        Me.Icon = My.Resources.PracticeManager
        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub frmCommunicationsUser_Load(sender As Object, e As System.EventArgs) Handles Me.Load

        InitForm()

    End Sub

    Private Sub InitForm()
        Dim oColumn As GridEXColumn
        Dim VLI As Janus.Windows.GridEX.GridEXValueListItemCollection

        ' The user's min/max dates are loaded into the pickers while m_Manual blocks their
        ' ValueChanged handlers. If the lookup fails, the pickers keep whatever values they
        ' already had.
        m_Manual = True
        ' Set up the Staff ID as a value list
        AddUserValueListToGridEXColumn(grd_Comms.RootTable.Columns("CreatedBy"))
        If clsCommunicationFactory.GetCommunicationsMinMaxDatesForUser(ClsUser.sUserCode, m_StartDate, m_EndDate) Then
            dtp_StartDate.Value = m_StartDate
            dtp_EndDate.Value = m_EndDate
        End If
        m_Manual = False

        ' These clear the paging state so that SetSqlExtra fetches from the first row and
        ' CalculatePages recomputes the last-page remainder.
        m_Remainder = 0
        m_FirstRefNo = 0
        m_LastRefNo = 0

        SetSqlExtra()

        ' Set up the value list for Communication
        oColumn = grd_Comms.RootTable.Columns("Communication")
        oColumn.HasValueList = True
        VLI = oColumn.ValueList
        VLI.Clear()
        VLI.Add("Letter", "Letter")
        VLI.Add("Email", "Email")
        VLI.Add("Phone", "Phone")
        VLI.Add("Fax", "Fax")
        VLI.Add("Meeting", "Meeting")
    End Sub

    Private Function GetData(pDirection As Long) As DataTable

        Dim lRefNo As Long = 0
        Dim dView As New DataView

        ' Direction 1 (Next and normal refresh) continues after the last row shown. Every other
        ' direction (-2, -1, 0, 2) is anchored on the first row shown, and the factory receives
        ' the direction along with it.
        If pDirection = 1 Then
            lRefNo = m_LastRefNo
        Else
            lRefNo = m_FirstRefNo
        End If
        GetData = clsCommunicationFactory.GetCommunicationsForUser(ClsUser.sUserCode, m_Filter, m_DataChunk, pDirection, lRefNo, "")
        ' On success the grid is bound here, and the anchors are taken from the first and last
        ' rows that were returned.
        If GetData IsNot Nothing And GetData.Rows.Count > 0 Then
            GetData.TableName = "COMMS"
            grd_Comms.DataSource = GetData
            m_FirstRefNo = GetData.Rows(0).Item("RefNo")
            m_LastRefNo = GetData.Rows(GetData.Rows.Count - 1).Item("RefNo")
        Else
            ' When no rows match, the anchors are reset and the stored date range collapses to
            ' today. ExecFilter compares the pickers against these dates, so this changes whether
            ' later date conditions get added.
            m_FirstRefNo = 0
            m_LastRefNo = 0
            m_StartDate = Date.Today
            m_EndDate = Date.Today
            GetData = Nothing
        End If

    End Function

    ''' <summary>
    ''' The grid is cleared before the count and page total are recomputed for the current m_Filter.
    ''' If GetData finds nothing, the grid is left empty.
    ''' </summary>
    Public Sub RefreshData(pDirection As Long)
        grd_Comms.DataSource = Nothing
        GetTotalCommunications()
        CalculatePages()
        Dim dt As DataTable = GetData(pDirection)
        If dt IsNot Nothing Then
            grd_Comms.DataSource = dt
        End If
    End Sub

    Private Sub GetTotalCommunications()
        m_Count = clsCommunicationFactory.GetCommunicationsCountForUser(ClsUser.sUserCode, m_Filter)
    End Sub

    ''' <summary>
    ''' Example: 450 rows with a chunk of 200 gives 450 Mod 200 = 50, so there are 2 + 1 = 3 pages
    ''' and m_Remainder becomes 50. With 400 rows the Mod is 0 and there are exactly 2 pages. With 0
    ''' rows there are 0 pages.
    ''' </summary>
    Private Sub CalculatePages()
        Dim l As Long = 0

        If m_Count > 0 Then
            If m_Count <= m_ChunkSize Then
                m_Pages = 1
            Else
                l = m_Count Mod m_ChunkSize
                If m_Remainder = 0 Then m_Remainder = l
                If l = 0 Then
                    m_Pages = m_Count \ m_ChunkSize
                Else
                    m_Pages = (m_Count \ m_ChunkSize) + 1
                End If
            End If
        Else
            m_Pages = 0
        End If
    End Sub

    Public Sub UpdateDisplay()
        ' The page-navigation ribbon group is hidden entirely when nothing matched.
        rGrpView.Visible = (m_Pages > 0)
        Select Case m_Pages
            Case 0
                m_CurrentPage = 0
            Case 1
                m_CurrentPage = 1
                rlblPages.Text = "Page 1 of 1"
                rbtn_Next.Enabled = False
                rbtn_Previous.Enabled = False
                rbtn_First.Enabled = False
                rbtn_Last.Enabled = False
            Case Else
                rlblPages.Text = String.Format("Page {0} of {1}", m_CurrentPage, m_Pages)
                ' These lines make Next and Previous visible; CheckButtons below then sets whether
                ' each button is enabled, based on m_CurrentPage.
                rbtn_Next.Visible = True
                rbtn_Previous.Visible = True
                rbtn_First.Enabled = True
                rbtn_Last.Enabled = True
        End Select
        ' This runs in every case, so the enabled state always ends up decided by CheckButtons,
        ' whatever the Select above set.
        CheckButtons()
    End Sub

    Private Sub CheckButtons()
        rbtn_First.Enabled = (m_CurrentPage > 1)
        rbtn_Previous.Enabled = (m_CurrentPage > 1)
        rbtn_Next.Enabled = (m_CurrentPage < m_Pages)
        rbtn_Last.Enabled = (m_CurrentPage < m_Pages)
    End Sub

#Region "Filtering"

    ''' <summary>
    ''' A grid filter change takes the same rebuild path as the ribbon controls, so the filter row
    ''' is re-read from the database side rather than applied only to the rows already loaded.
    ''' </summary>
    Private Sub grd_Comms_FilterApplied(sender As Object, e As System.EventArgs) Handles grd_Comms.FilterApplied

        SetSqlExtra()

        UpdateDisplay() ' Need to set the Pages & Current Page text.

    End Sub

    ''' <summary>
    ''' Builds m_Filter by joining conditions with AND: first one clause per non-empty filter-row
    ''' cell, then the date bounds, then the closed-status exclusion. Clearing the anchors and
    ''' setting page 1 makes the next fetch start at the top.
    ''' </summary>
    Private Sub ExecFilter()
        Dim oCell As GridEXCell
        m_Filter = ""
        m_FirstRefNo = 0
        m_LastRefNo = 0
        For Each oCell In grd_Comms.FilterRow.Cells
            If Not oCell.Value Is Nothing AndAlso Not IsDBNull(oCell.Value) AndAlso _
            Not String.IsNullOrEmpty(oCell.Value.ToString) Then
                If String.IsNullOrEmpty(m_Filter) Then
                    m_Filter = ParseToSQL(oCell)
                Else
                    m_Filter &= " AND " & ParseToSQL(oCell)
                End If
            End If
        Next

        ' Both date conditions use the same test, so either both bounds are added or neither is.
        ' Moving only the start picker still adds an end bound taken from the end picker. Dates
        ' are written as yyyy-MM-dd literals.
        If m_StartDate <> dtp_StartDate.Value OrElse m_EndDate <> dtp_EndDate.Value Then
            If Not String.IsNullOrEmpty(m_Filter) Then
                m_Filter &= " AND "
            End If
            m_Filter &= " CDate(C.[DateofComm]) >= CDate('" & Format(dtp_StartDate.Value, "yyyy-MM-dd") & "')"
        End If

        If m_StartDate <> dtp_StartDate.Value OrElse m_EndDate <> dtp_EndDate.Value Then
            If Not String.IsNullOrEmpty(m_Filter) Then
                m_Filter &= " AND "
            End If
            m_Filter &= " CDate(C.[DateofComm]) <= CDate('" & Format(dtp_EndDate.Value, "yyyy-MM-dd") & "')"
        End If


        ' Closed communications are hidden unless the Include Closed toggle is checked.
        If Not rbtn_IncludeClosed.Checked Then
            If Not String.IsNullOrEmpty(m_Filter) Then
                m_Filter &= " AND "
            End If
            m_Filter &= " C.[Status] <> 'closed'"
        End If

        m_CurrentPage = 1

    End Sub

    ''' <summary>
    ''' Turns one filter-row cell into an SQL condition. The grid column key is mapped to an aliased
    ''' table column (CC for client fields, C for communication fields), and the comparison enum
    ''' name picks the operator. Example: Subject with Contains and the value "O'Neil " gives
    ''' C.[Subject] LIKE '%o''neil%'.
    ''' </summary>
    Private Function ParseToSQL(ByRef pCell As GridEXCell) As String
        Dim sCriteria As String = ""

        Dim sColumnName As String = pCell.Column.Key.ToString.ToLower
        ' The value is lowercased and trimmed, and any single quote is doubled so it stays inside
        ' the SQL string literal.
        Dim sValue As String = pCell.Value.ToString.ToLower.Trim.Replace("'", "''")
        Dim sOperator As String = pCell.Column.FilterRowComparison.ToString.ToLower ' ConditionOperator

        Dim sColName As String = String.Empty

        Select Case sColumnName
            Case "clientid"
                sColName = "CC.[ClientID]"
            Case "name"
                sColName = "CC.[Name]"
            Case "clienttype"
                sColName = "CC.[Type]"
            Case "inout"
                sColName = "C.[TYPE]"
            Case "communication"
                sColName = "C.[Communication]"
            Case "dateofcomm"
                sColName = "C.[DATEOFCOMM]"
            Case "subject"
                sColName = "C.[Subject]"
            Case "createdby"
                sColName = "C.[Staff]"
            Case "status"
                sColName = "C.[STATUS]"
            Case Else
                sColName = String.Empty
        End Select

        Select Case sOperator
            Case "equal"
                sCriteria = sColName & " = '" & sValue & "'"
            Case "beginswith"
                sCriteria = sColName & " LIKE '" & sValue & "%'"
            Case "endswith"
                sCriteria = sColName & " LIKE '%" & sValue & "'"
            Case "contains"
                sCriteria = sColName & " LIKE '%" & sValue & "%'"
            Case "isempty"
                sCriteria = sColName & " = '' OR " & sColName & " Is Null"
            Case "notisempty"
                sCriteria = sColName & " <> '' AND " & sColName & " Is Not Null"
            ' Any comparison not listed above is treated as begins-with.
            Case Else
                sCriteria = sColName & " LIKE '" & sValue & "%'"
        End Select

        ParseToSQL = sCriteria

    End Function

    Private Sub grd_Comms_FormattingRow(sender As Object, e As RowLoadEventArgs) Handles grd_Comms.FormattingRow
        ' Show paperclip in ICON column if the "Attached" cell is true

        If e.Row.RowType = RowType.Record Then
            ' Image index 0 in the grid's image list is the paperclip; -1 shows no image.
            If e.Row.Cells("Attached").Value = True Then
                e.Row.Cells("ICON").ImageIndex = 0
            Else
                e.Row.Cells("ICON").ImageIndex = -1
            End If
        End If
    End Sub

#End Region

    Private Sub dtp_StartDate_CloseUp(sender As Object, e As System.EventArgs) Handles dtp_StartDate.CloseUp
        m_NoRefresh = False
        UpdateDisplay() ' Need to set the Pages & Current Page text.
    End Sub

    Private Sub dtp_StartDate_DropDown(sender As Object, e As System.EventArgs) Handles dtp_StartDate.DropDown
        ' Marks that the calendar is open. Each ValueChanged while it is open calls
        ' SetSqlExtra(True), and CloseUp then clears the flag and updates the page display once.
        m_NoRefresh = True
    End Sub

    Private Sub dtp_StartDate_ValueChanged(sender As Object, e As System.EventArgs) Handles dtp_StartDate.ValueChanged
        ' Programmatic changes made under m_Manual are ignored. User changes refetch data at once,
        ' and skip the page display while the calendar is open.
        If Not m_Manual Then
            SetSqlExtra(m_NoRefresh)
        End If
    End Sub

    Private Sub dtp_EndDate_CloseUp(sender As Object, e As System.EventArgs) Handles dtp_EndDate.CloseUp
        m_NoRefresh = False
        UpdateDisplay() ' Need to set the Pages & Current Page text.
    End Sub

    Private Sub dtp_EndDate_ValueChanged(sender As Object, e As System.EventArgs) Handles dtp_EndDate.ValueChanged
        If Not m_Manual Then
            SetSqlExtra(m_NoRefresh)
        End If
    End Sub

    Private Sub rbtn_ResetDates_Click(sender As Object, e As Janus.Windows.Ribbon.CommandEventArgs) Handles rbtn_ResetDates.Click
        ' Restores the pickers to the user's full date range without triggering their handlers,
        ' then refreshes once. The pickers now equal m_StartDate and m_EndDate, so no date
        ' condition is added.
        If Not m_Manual Then m_Manual = True
        dtp_StartDate.Value = m_StartDate
        dtp_EndDate.Value = m_EndDate
        m_Manual = False
        SetSqlExtra()
    End Sub

    ''' <summary>
    ''' One handler serves all five "new" dropdown commands. The command's Key chooses the
    ''' communication type that the factory creates.
    ''' </summary>
    Private Sub AddComms(sender As Object, e As Janus.Windows.Ribbon.CommandEventArgs) Handles DDLetter.Click, DDEmail.Click, DDPhone.Click, DDFax.Click, DDMeeting.Click
        Dim oBtn As DropDownCommand
        Dim oComm As clsCommunicationCommunicator
        Dim oComms As frmCommunicationsCommunicator
        Dim oAbsComm As absCommunication

        oBtn = CType(sender, Janus.Windows.Ribbon.DropDownCommand)
        ' Sending email needs the TaskEmail permission of the user's security group; the other
        ' types are not checked.
        If oBtn.Text.ToLower = "email" Then
            If Not ClsUser.SystemUser.Group.TaskPermissions.TaskEmail Then
                MsgBox("Your security group does not have permission to send emails.", MsgBoxStyle.Information, "Practice Manager")
                Exit Sub
            End If
        End If

        oComms = New frmCommunicationsCommunicator
        oComm = New clsCommunicationCommunicator
        ' A new record starts as an outgoing, open communication with no client, owned by the
        ' current user and dated today.
        oAbsComm = clsCommunicationFactory.GetCommunication(oBtn.Key, False)
        oAbsComm.Direction = "Out"
        oAbsComm.Status = "Open"
        oAbsComm.ClientNo = 0
        oAbsComm.ClientID = ""
        oAbsComm.Staff = ClsUser.SystemUser.Code
        oAbsComm.DateOf = Date.Today
        ' The record is marked not dirty so that the editor treats these defaults as unchanged.
        oAbsComm.Dirty = False
        oComms.Communicator = oComm
        oComms.ClientID = ""
        oComms.Client_No = 0
        oComms.Communication = oAbsComm
        oComms.ShowDialog()

        ' The whole form is rebuilt after the modal editor closes, so a new record shows up in the
        ' counts, dates and pages.
        InitForm()

    End Sub

#Region "Navigation"
    Private Sub rbtn_First_Click(sender As Object, e As Janus.Windows.Ribbon.CommandEventArgs) Handles rbtn_First.Click
        If m_CurrentPage > 1 Then
            m_CurrentPage = 1
            ' Each navigation button first changes m_CurrentPage, then refetches with its own
            ' direction code, then redraws the page label and buttons from the new page number.
            RefreshData(-2)
            UpdateDisplay()
        End If
    End Sub

    Private Sub rbtn_Previous_Click(sender As Object, e As Janus.Windows.Ribbon.CommandEventArgs) Handles rbtn_Previous.Click
        If m_CurrentPage > 1 Then
            m_CurrentPage -= 1
            RefreshData(-1)
            UpdateDisplay()
        End If
    End Sub

    Private Sub rbtn_Next_Click(sender As Object, e As Janus.Windows.Ribbon.CommandEventArgs) Handles rbtn_Next.Click
        If m_CurrentPage < m_Pages Then
            m_CurrentPage += 1
            RefreshData(1)
            UpdateDisplay()
        End If
    End Sub

    Private Sub rbtn_Last_Click(sender As Object, e As Janus.Windows.Ribbon.CommandEventArgs) Handles rbtn_Last.Click
        Dim lSaveChunk As Long = m_ChunkSize
        If m_CurrentPage < m_Pages Then
            m_CurrentPage = m_Pages
            ' Only the leftover rows are requested for the last page, e.g. 50 of 450. m_DataChunk
            ' is then set back to the page size.
            m_DataChunk = m_Remainder
            RefreshData(2)
            m_DataChunk = lSaveChunk
            UpdateDisplay()
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Opens the selected record in the modal editor, but only when a data row with a non-empty
    ''' communication type is selected. Afterwards the page is refetched with direction 0, anchored
    ''' on the first RefNo shown. Any exception is reported in a message box instead of being
    ''' raised.
    ''' </summary>
    Private Sub OpenCommunication()

        Dim oAbsComm As absCommunication
        Dim oComms As New frmCommunicationsCommunicator
        Dim oComm As New clsCommunicationCommunicator

        Try
            If grd_Comms.Row >= 0 Then
                If grd_Comms.CurrentRow.RowType = Janus.Windows.GridEX.RowType.Record Then
                    If Not IsDBNull(grd_Comms.CurrentRow.Cells("Communication").Value) Then
                        If grd_Comms.CurrentRow.Cells("Communication").Value <> "" Then
                            oComms.Communicator = oComm
                            oAbsComm = clsCommunicationFactory.LoadCommunication(grd_Comms.CurrentRow.Cells("Communication").Value, CLng(grd_Comms.CurrentRow.Cells("RefNo").Value))
                            With oComms
                                .ClientID = NzString(grd_Comms.CurrentRow.Cells("ClientID").Value, "")
                                .ClientName = NzString(grd_Comms.CurrentRow.Cells("Name").Value, "")
                                .Communication = oAbsComm
                                .ShowDialog()
                            End With
                            RefreshData(0)
                            UpdateDisplay()
                        End If
                    End If
                End If
            End If

        Catch ex As Exception
            MsgBox("OpenCommunication : " & vbNewLine & ex.Message, MsgBoxStyle.OkOnly, "Error in Open Communication")
        End Try

    End Sub

    ''' <summary>
    ''' Asks for confirmation using the type, the first 10 characters of the date text and the
    ''' client name. If the user agrees, the record is loaded by type and RefNo and handed to
    ''' clsCommunicationCommunicator for deletion. The click handler then calls InitForm to rebuild
    ''' the grid.
    ''' </summary>
    Private Sub DeleteCommunication()
        If grd_Comms.Row >= 0 Then
            If MsgBox("Delete " & grd_Comms.CurrentRow.Cells("Communication").Value.ToString & " of " & grd_Comms.CurrentRow.Cells("DateofComm").Value.ToString.Substring(0, 10) & " for " & grd_Comms.CurrentRow.Cells("Name").Value.ToString & "?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Delete") = MsgBoxResult.No Then
                Exit Sub
            End If
        Else
            Exit Sub
        End If

        Dim oFact As New clsCommunicationFactory
        Dim oAbsComm As absCommunication
        Dim oComm As New clsCommunicationCommunicator
        Dim sCommType As String

        Try


            If grd_Comms.CurrentRow.RowType = Janus.Windows.GridEX.RowType.Record Then
                If Not IsDBNull(grd_Comms.CurrentRow.Cells("Communication").Value) Then
                    sCommType = grd_Comms.CurrentRow.Cells("Communication").Value
                    If Not String.IsNullOrEmpty(sCommType) Then
                        oAbsComm = clsCommunicationFactory.LoadCommunication(sCommType, CLng(grd_Comms.CurrentRow.Cells("RefNo").Value))
                        oComm.DeleteCommunication(oAbsComm)
                    End If
                End If
            End If
        Catch ex As Exception
            MsgBox("btn_DeleteComm_Click : " & vbNewLine & ex.Message, MsgBoxStyle.OkOnly, "Error in Delete Communication")
        End Try

    End Sub

    Private Sub grd_Comms_DoubleClick(sender As Object, e As System.EventArgs) Handles grd_Comms.DoubleClick
        OpenCommunication()
    End Sub

    Private Sub grd_Comms_SortKeysChanged(sender As System.Object, e As System.EventArgs) Handles grd_Comms.SortKeysChanged
        SetSqlExtra()
    End Sub

    ''' <summary>
    ''' Builds a comma-separated ORDER BY list from the grid's sort keys, e.g. "C.[DATEOFCOMM] Desc,
    ''' CC.[Name] Asc". m_SortClause is only rebuilt when there is at least one sort key.
    ''' </summary>
    Private Sub GetSortClause()
        Dim clsk As GridEXSortKey
        If Not grd_Comms.RootTable.SortKeys Is Nothing Then
            If grd_Comms.RootTable.SortKeys.Count > 0 Then
                m_SortClause = String.Empty
                For Each clsk In grd_Comms.RootTable.SortKeys
                    If String.IsNullOrEmpty(m_SortClause) Then
                        m_SortClause = ColumnNameToSQLName(clsk.Column.Key) & " " & ColumnOrderToSQLOrder(clsk.SortOrder.ToString)
                    Else
                        m_SortClause &= ", " & ColumnNameToSQLName(clsk.Column.Key) & " " & ColumnOrderToSQLOrder(clsk.SortOrder.ToString)
                    End If
                Next
            End If
        End If
    End Sub

    Private Function ColumnNameToSQLName(pColumnName As String) As String
        Dim sColName As String = String.Empty
        Dim sColumnName As String = pColumnName.ToLower

        Select Case sColumnName
            Case "clientid"
                sColName = "CC.[ClientID]"
            Case "name"
                sColName = "CC.[Name]"
            Case "clienttype"
                sColName = "CC.[Type]"
            Case "inout"
                sColName = "C.[TYPE]"
            Case "communication"
                sColName = "C.[Communication]"
            Case "dateofcomm"
                sColName = "C.[DATEOFCOMM]"
            Case "subject"
                sColName = "C.[Subject]"
            Case "createdby"
                sColName = "C.[Staff]"
            Case "status"
                sColName = "C.[STATUS]"
            Case Else
                sColName = String.Empty
        End Select

        Return sColName
    End Function

    Private Function ColumnOrderToSQLOrder(pColumnSortOrder As String) As String
        Dim sSortOrder As String = String.Empty
        If pColumnSortOrder IsNot Nothing AndAlso Not String.IsNullOrEmpty(pColumnSortOrder) Then
            ' The text is cut after its last "c", so "Ascending" gives "Asc" and "Descending"
            ' gives "Desc", which SQL reads as ASC and DESC.
            sSortOrder = pColumnSortOrder.Substring(0, pColumnSortOrder.ToLower.LastIndexOf("c"c) + 1)
        End If
        Return sSortOrder
    End Function

    ''' <summary>
    ''' The order matters: the sort and filter are rebuilt first, because ExecFilter resets the
    ''' anchors that RefreshData(1) then uses. Pass True to refetch without redrawing the page label
    ''' and buttons.
    ''' </summary>
    Private Sub SetSqlExtra(Optional bNoDisplay As Boolean = False)
        GetSortClause()
        ExecFilter()
        RefreshData(1)
        If Not bNoDisplay Then
            UpdateDisplay() ' Need to set the Pages & Current Page text.
        End If
    End Sub

    Private Sub rbtnExcel_Click(sender As Object, e As Janus.Windows.Ribbon.CommandEventArgs) Handles rbtnExcel.Click
        Dim oSW As StreamWriter
        Dim sFileName As String = String.Empty

        Try
            sfd_COMMS.Filter = "Excel xls|*.xls"
            If sfd_COMMS.ShowDialog() = Windows.Forms.DialogResult.OK Then sFileName = sfd_COMMS.FileName
            If Not String.IsNullOrEmpty(sFileName) Then
                oSW = New StreamWriter(sFileName)
                With grd_export
                    .GridEX = grd_Comms
                    .SheetName = "Communications - " & ClsUser.sUserName
                    ' AllRows covers only the rows bound to the grid, which is the current page,
                    ' so the sheet holds one page of results.
                    .ExportMode = ExportMode.AllRows
                    .IncludeExcelProcessingInstruction = True
                    .Export(oSW.BaseStream)
                End With
                oSW.Close()
                MsgBox("Export to " & sFileName & " complete.", MsgBoxStyle.Information, "Export Communications Page To Excel")
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Export Communications Page To Excel")
        Finally
            If oSW IsNot Nothing Then
                oSW.Close()
                oSW = Nothing
            End If
        End Try

    End Sub

    Private Sub rbtn_IncludeClosed_Click(sender As Object, e As CommandEventArgs) Handles rbtn_IncludeClosed.Click
        SetSqlExtra()
    End Sub

    Private Sub dtp_EndDate_DropDown(sender As Object, e As EventArgs) Handles dtp_EndDate.DropDown
        m_NoRefresh = True
    End Sub

    Private Sub btn_Print_Click(sender As System.Object, e As Janus.Windows.Ribbon.CommandEventArgs) Handles btn_Print.Click
        Dim oView As New clsViewReport
        Dim oAbsComm As absCommunication
        Dim oComm As New clsCommunicationCommunicator

        ' The selected record is loaded by type and RefNo, and it is printed only if the load
        ' produced a non-zero RefNo.
        If grd_Comms.CurrentRow IsNot Nothing Then
            oAbsComm = clsCommunicationFactory.GetCommunication(grd_Comms.CurrentRow.Cells("Communication").Value.ToString, False)
            oAbsComm.Load(CLng(grd_Comms.CurrentRow.Cells("Refno").Value))
            If oAbsComm.RefNo <> 0 Then
                oComm.Print(oAbsComm, oView)
            End If
        Else
            MsgBox("There is nothing to print!", , "Communications")
        End If

        oView = Nothing
        oAbsComm = Nothing
        oComm = Nothing

    End Sub

End Class
