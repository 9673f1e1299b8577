' Helpers for building and adjusting a PSC change history held in DataTables and in the
' PSC_ChangeLog table. One routine turns a single change-log row into a result row with a DateFrom
' and DateTo span. It finds DateTo by filtering the full history through a DataView RowFilter and
' taking the earliest later matching row. Another routine reads back the FName, CVOfficerRefNo and
' StatementRefNo columns that the first one writes. The rest convert a log table to row objects,
' reorder it, or push a value onto later unsubmitted log rows in the database.
Imports System.Data.Common
Imports DAC_DAL

Partial Public Class clsPSCChangeManager


    ''' <summary>
    ''' Appends one row to dtResult for drThisRow and returns True. Any error is rethrown, so the
    ''' False branch never reaches the caller.
    ''' </summary>
    Private Shared Function ExtractEnteredAndWithdrawnRow(ByVal sFieldName As String, ByRef dtFullHistory As DataTable, ByRef drThisRow As DataRow, ByRef dtResult As DataTable) As Boolean
        Dim bReturn As Boolean = False
        Dim sRowFilter As String = vbNullString
        Dim dtTemp As DataTable
        Dim dView As New DataView
        Try
            'set the dtFullHistory as the table of the dataview
            dView.Table = dtFullHistory
            Dim drNext As DataRow
            Dim nrow As DataRow = dtResult.NewRow

            'POPULATE DATAROW WITH EMPLOYEE DETAILS
            nrow("RefNo") = NzLong(drThisRow("RefNo"), 0)
            nrow("CVOfficerRefNo") = NzLong(drThisRow("OfficerKey"), 0)
            nrow("OfficerName") = NzString(drThisRow("PSCName"), "")

            'POPULATE DATAROW
            If sFieldName.ToLower = "companystatement" Then
                ' Company statements take the statement reference from the Status column rather
                ' than from sFieldName. DateFrom is the Notified date, and stays null when
                ' Notified is missing.
                nrow("StatementRefNo") = NzLong(drThisRow("Status"), 0)
                nrow("FullStatement") = clsConditionManager.TranslateRefNoToFullStatement(NzLong(drThisRow("Status"), 0))
                'Ticket #27353 - DatFrom should be the Notified date.
                If NzDate(NzDate(drThisRow("Notified"), Date.MinValue), Date.MinValue) <> Date.MinValue Then
                    nrow("DateFrom") = NzDate(drThisRow("Notified"), Date.MinValue)
                Else
                    nrow("DateFrom") = DBNull.Value
                End If
            Else
                ' For other fields, the value in the named column is the statement reference and
                ' DateFrom is the change date.
                nrow("StatementRefNo") = NzLong(drThisRow(sFieldName), 0)
                nrow("FullStatement") = clsConditionManager.TranslateRefNoToFullStatement(NzLong(drThisRow(sFieldName), 0))
                nrow("DateFrom") = NzDate(drThisRow("DateChanged"), Date.MinValue)
            End If

            nrow("FName") = sFieldName

            ' A missing Submitted date is stored as DBNull, so unsubmitted changes stay
            ' distinguishable from submitted ones.
            If NzDate(drThisRow("Submitted"), Date.MinValue) <> Date.MinValue Then
                nrow("DateSubmitted") = NzDate(drThisRow("Submitted"), Date.MinValue)
            Else
                nrow("DateSubmitted") = DBNull.Value
            End If

            ' 20090824 - [Ticket #19074] ==============================================================
            If sFieldName.ToLower <> "companystatement" Then
                ' For status, a later row on or after this change date ends the span if it ceases
                ' the PSC or changes status; for unidentified PSCs it must have the same status
                ' instead. Example: RefNo 40 with Status 2 gives ((RefNo > 40 AND DateChanged >=
                ' 'd' AND Status <> 2) OR (RefNo > 40 AND Ceased Not Is Null)), and the officer
                ' clause below then applies to both branches.
                If sFieldName.ToLower = "status" Then
                    If NzString(drThisRow("PSCName"), "").ToLower = "unidentified" Then
                        sRowFilter = String.Format("((RefNo > {0} AND DateChanged >= '{1}' AND {2} = {3}) OR (RefNo > {0} AND Ceased Not Is Null))", NzLong(drThisRow("RefNo"), 0), Format(NzDate(drThisRow("DateChanged"), Date.MinValue), "yyyy-MM-dd"), sFieldName, NzLong(drThisRow(sFieldName), 0))
                    Else
                        sRowFilter = String.Format("((RefNo > {0} AND DateChanged >= '{1}' AND {2} <> {3}) OR (RefNo > {0} AND Ceased Not Is Null))", NzLong(drThisRow("RefNo"), 0), Format(NzDate(drThisRow("DateChanged"), Date.MinValue), "yyyy-MM-dd"), sFieldName, NzLong(drThisRow(sFieldName), 0))
                    End If
                Else
                    ' Other fields only require a later RefNo on or after the change date here;
                    ' the value difference is added per officer below.
                    sRowFilter = String.Format("RefNo > {0} AND DateChanged >= '{1}'", NzLong(drThisRow("RefNo"), 0), Format(NzDate(drThisRow("DateChanged"), Date.MinValue), "yyyy-MM-dd"))
                End If
            End If

            ' Narrows the filter by PSC kind. Unidentified PSCs match rows of PSCRowType 3, and
            ' named officers match their own OfficerKey. Non-status fields also require a
            ' different value, so the first match is where the value changed.
            Select Case NzString(drThisRow("PSCName"), "").ToLower
                Case "company statement"
                    sRowFilter &= String.Format("RefNo = {0}", NzLong(drThisRow("RefNo"), 0))
                Case "unidentified"
                    sRowFilter &= " AND PSCRowType = 3"
                Case Else
                    If sFieldName.ToLower = "status" Then
                        sRowFilter &= String.Format(" AND OfficerKey = {0}", NzLong(drThisRow("OfficerKey"), 0))
                    Else
                        sRowFilter &= String.Format(" AND OfficerKey = {0} AND {1} <> {2}", NzLong(drThisRow("OfficerKey"), 0), sFieldName, NzLong(drThisRow(sFieldName), 0))
                    End If
            End Select

            dView.RowFilter = sRowFilter

            ' Sort dtFullHistory
            dView.Sort = "DateChanged ASC, Refno ASC"
            dtTemp = dView.ToTable

            ' Take only the first result in the date / 'semantic' order
            If Not (dtTemp Is Nothing) AndAlso dtTemp.Rows.Count > 0 Then
                drNext = dtTemp(0)
                ' For status and company statements of identified PSCs, the span ends at the next
                ' row's Ceased date, null if absent. Otherwise it ends at the next row's
                ' DateChanged. With no match, DateTo is never assigned.
                If (sFieldName.ToLower = "status" OrElse sFieldName.ToLower = "companystatement") AndAlso NzString(drThisRow("PSCName"), "").ToLower <> "unidentified" Then
                    If NzDate(drNext("Ceased"), Date.MinValue) <> Date.MinValue Then
                        nrow("DateTo") = drNext("Ceased")
                    Else
                        nrow("DateTo") = DBNull.Value
                    End If
                Else
                    If NzDate(drNext("DateChanged"), Date.MinValue) <> Date.MinValue Then
                        nrow("DateTo") = NzDate(drNext("DateChanged"), Date.MinValue)
                    Else
                        nrow("DateTo") = DBNull.Value
                    End If
                End If

            End If

            ' dtResult must already have every column assigned above, or the assignments throw
            ' before the row is added.
            dtResult.Rows.Add(nrow)
            bReturn = True
        Catch ex As Exception
            bReturn = False
            Throw
        End Try
        Return bReturn
    End Function

    ''' <summary>
    ''' Returns True only when the last row with this field name and officer has StatementRefNo
    ''' equal to iValue. A null or empty table gives False. "Last" follows the table's current row
    ''' order, since no sort is applied.
    ''' </summary>
    Private Shared Function FieldAndValueExistsAsLastInResults(ByVal iOfficerKey As Long, ByVal sFieldName As String, ByVal iValue As Long, ByRef dtResults As DataTable) As Boolean
        Dim bReturn As Boolean = False
        Dim dView As New DataView
        If Not (dtResults Is Nothing) AndAlso dtResults.Rows.Count > 0 Then

            ' Renames the caller's table as a side effect.
            dtResults.TableName = "Res"
            Dim sRowFilter As String = String.Format("FName = '{0}' AND CVOfficerRefno = {1}", sFieldName, iOfficerKey)
            dView.Table = dtResults
            dView.RowFilter = sRowFilter
            Dim dt As DataTable = dView.ToTable
            Dim dr As DataRow
            If Not (dt Is Nothing) AndAlso dt.Rows.Count > 0 Then
                dr = dt(dt.Rows.Count - 1)
                If dr IsNot Nothing Then
                    If NzLong(dr("StatementRefNo"), 0) = iValue Then
                        bReturn = True
                    End If
                End If
            End If
        End If
        Return bReturn
    End Function

    ''' <summary>
    ''' Converts a DAtaTable to List of clsPSCChangeRow.
    ''' </summary>
    ''' <param name="Table">The Database.Table to convert.</param>
    Private Shared Function ToPSCChangeRowList(ByVal Table As DataTable) As List(Of clsPSCChangeRow)
        ' Builds one clsPSCChangeRow per DataRow, in table order. Null or empty input yields an
        ' empty list, while any exception during conversion yields Nothing instead of a partial
        ' list.
        Dim ReturnList As New List(Of clsPSCChangeRow)
        Dim row As clsPSCChangeRow

        Try

            If Not (Table Is Nothing) AndAlso (Table.Rows.Count > 0) Then
                For Each aDataRow As DataRow In Table.Rows
                    row = New clsPSCChangeRow(aDataRow)
                    ReturnList.Add(row)
                    row = Nothing
                Next
            End If
        Catch ex As Exception
            ReturnList = Nothing
        End Try
        Return ReturnList
    End Function

    ''' <summary>
    ''' Puts PSC_ChangeRow rows (PSCRowType = 7) at the top of SpecificLog results.
    ''' </summary>
    ''' <param name="SpecificLog">PSCChangeLogs.</param>
    Private Shared Function MoveCHRowToTopOfHistory(ByVal SpecificLog As DataTable) As DataTable
        ' Returns a clone of SpecificLog with its PSCRowType 7 row first, followed by the other
        ' rows. With no type 7 row, the result is a copy of all rows. Null or empty input, or more
        ' than one type 7 row, returns Nothing.
        Dim bOKToProceed As Boolean = True
        Dim sRowFilter As String
        Dim dvOldToNew As DataView
        Dim dt As DataTable
        Dim dtNew As DataTable

        If (SpecificLog IsNot Nothing) AndAlso (SpecificLog.Rows.Count > 0) Then
            'Set the RowFilter and create a dataview
            sRowFilter = String.Format("[PSCRowType] = {0}", 7L)
            ' Renames the caller's table as a side effect.
            SpecificLog.TableName = "Log"
            dvOldToNew = New DataView
            dvOldToNew.Table = SpecificLog
            dvOldToNew.RowFilter = sRowFilter
            dt = dvOldToNew.ToTable
            If Not (dt Is Nothing) AndAlso (dt.Rows.Count > 0) Then
                ' Exactly one type 7 row is moved to the front; two or more stop all further
                ' copying.
                If dt.Rows.Count = 1 Then
                    'Just bring PSCChangeLog.PSCRowType = 7 records to the top of the list
                    dtNew = New DataTable
                    dtNew = SpecificLog.Clone
                    dtNew.ImportRow(dt(0))
                Else
                    dtNew = Nothing
                    bOKToProceed = False
                End If
            End If

            'Get and import the rest
            If bOKToProceed Then
                sRowFilter = String.Format("[PSCRowType] <> {0}", 7L)
                dvOldToNew.RowFilter = sRowFilter
                dt = dvOldToNew.ToTable
                If Not (dt Is Nothing) AndAlso dt.Rows.Count > 0 Then
                    If dtNew Is Nothing Then
                        dtNew = New DataTable
                    End If
                    ' This also covers the no-type-7 case, where dtNew starts empty and must
                    ' receive the log's schema before rows are imported.
                    If dtNew.Rows.Count = 0 Then
                        dtNew = SpecificLog.Clone
                    End If
                    For Each row As DataRow In dt.Rows
                        dtNew.ImportRow(row)
                    Next
                End If
            End If
        End If

        Return dtNew
    End Function

    ''' <summary>
    ''' Sets the named column to pValue in one UPDATE on the officer's unsubmitted PSC_ChangeLog
    ''' rows dated on or after pFromDate. Returns True, or rethrows any error.
    ''' </summary>
    Private Shared Function ReflectPSCFieldValueFromDateToUnsubmitted(ByVal pOfficerKey As Long, ByVal pFromDate As DateTime, _
                                                                      ByVal pFieldName As String, ByVal pValue As Object) As Boolean
        Dim sSQL As String

        Dim params(3) As DbParameter

        Try
            ' The column name cannot be a parameter, so it is bracketed with any closing bracket
            ' doubled. @P2 carries the same value as @P, so rows already holding it are not
            ' rewritten.
            sSQL = String.Format("UPDATE [PSC_ChangeLog] SET [{0}] = @P WHERE [OfficerKey] = @OK AND [Submitted] Is Null AND [DateChanged] >= @DC AND [{0}] <> @P2 ", Replace(pFieldName, "]", "]]"))
            Dim vType As Type = pValue.GetType
            ' The runtime type of pValue picks the typed Dac.Parameter overload. String, Integer,
            ' Long, Date and Boolean are the handled cases.
            Select Case vType
                Case GetType(String)
                    params(0) = Dac.Parameter("@P", CType(pValue, String))
                    params(3) = Dac.Parameter("@P2", CType(pValue, String))
                Case GetType(Integer)
                    params(0) = Dac.Parameter("@P", CType(pValue, Integer))
                    params(3) = Dac.Parameter("@P2", CType(pValue, Integer))
                Case GetType(Long)
                    params(0) = Dac.Parameter("@P", CType(pValue, Long))
                    params(3) = Dac.Parameter("@P2", CType(pValue, Long))
                Case GetType(Date)
                    params(0) = Dac.Parameter("@P", CType(pValue, Date))
                    params(3) = Dac.Parameter("@P2", CType(pValue, Date))
                Case GetType(Boolean)
                    params(0) = Dac.Parameter("@P", CType(pValue, Boolean))
                    params(3) = Dac.Parameter("@P2", CType(pValue, Boolean))
            End Select
            params(1) = Dac.Parameter("@OK", pOfficerKey)
            params(2) = Dac.Parameter("@DC", pFromDate)

            Dac.ExecNonQueryParam(sSQL, params)
            Return True

        Catch ex As Exception
            ReflectPSCFieldValueFromDateToUnsubmitted = False
            Throw
        End Try
    End Function

End Class
