' Shared helpers for the PSC change log: they read rows from the PSC_ChangeLog table through Dac,
' narrow an already loaded log DataTable in memory with DataView filters or LINQ, and compare two
' change rows into a dictionary of changed values. A typical path loads a company log, uses
' GetSpecificLog to cut it down to one officer and then to a date range, and tests or diffs the
' rows that remain. GetPSCsWithAfterEvents chains GetSpecificLog and SpecificLogHasAfterEvents for
' each PSC of a company. The class holds no state. Several filter methods rename the DataTable
' passed in as a side effect.
Imports ClientManager_DAL
Imports DAC_DAL
Imports System.Data.Common
Imports System.Reflection

Partial Public Class clsPSCChangeManager


#Region "Constructors..."


#End Region 'Constructors...

#Region "Private Fields..."


#End Region 'Private Fields...

#Region "Public Properties..."


#End Region 'Public Properties...

#Region "Public Methods..."

    ''' <summary>
    ''' Officer-level history with no date cutoff. Each catch here only rethrows, so the caller gets
    ''' the original exception and never a Nothing result.
    ''' </summary>
    Public Shared Function PSCLevelChangeHistory(ByVal OfficerKey As Long, _
                                                 Optional ByVal ChangeRowType As PSCChangeRowType = PSCChangeRowType.None) As DataTable
        Try
            Return GetChangeHistory("OfficerKey", OfficerKey, ChangeRowType, Nothing)
        Catch ex As Exception
            PSCLevelChangeHistory = Nothing
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Company-level history with no upper date limit, which is passed to GetChangeHistory as
    ''' Nothing.
    ''' </summary>
    Public Shared Function CompanyLevelChangeHistory(ByVal CompanyKey As Long, _
                                                     Optional ByVal ChangeRowType As PSCChangeRowType = PSCChangeRowType.None) As DataTable
        Try
            Return GetChangeHistory("CompanyKey", CompanyKey, ChangeRowType, Nothing)
        Catch ex As Exception
            CompanyLevelChangeHistory = Nothing
            Throw
        End Try
    End Function
    ''' <summary>
    ''' Same as the overload above, but UpToDate is passed to GetChangeHistory as the cutoff.
    ''' </summary>
    Public Shared Function CompanyLevelChangeHistory(ByVal CompanyKey As Long, _
                                                     ByVal UpToDate As DateTime, _
                                                     Optional ByVal ChangeRowType As PSCChangeRowType = PSCChangeRowType.None) As DataTable
        Try
            Return GetChangeHistory("CompanyKey", CompanyKey, ChangeRowType, UpToDate)
        Catch ex As Exception
            CompanyLevelChangeHistory = Nothing
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Get the changes between two PSCChangeRows.
    ''' </summary>
    ''' <param name="Ascendant">This value will be used as the reference. This is the row containing
    ''' the original values.</param>
    ''' <param name="Descendant">This value has been compared to the Ascendant to
    ''' determine the changes.</param>
    ''' <remarks></remarks>
    Public Shared Function ChangesDictionary(ByVal Ascendant As clsPSCChangeRow, _
                                             ByVal Descendant As clsPSCChangeRow) As Dictionary(Of String, Object)


        '      CREATE A RETURN OBJECT
        Dim objReturnValues As New Dictionary(Of String, Object)
        'OBJECT TO HOLD RETURNED VALUE AFTER CONVERSION
        Dim Returned As Object


        '      VALIDATE
        If Ascendant Is Nothing Then
            ' Nothing on either side is rejected before any reflection runs, so the loop below can
            ' read values from both objects.
            Throw New ArgumentException("Ascendant is nothing.", "Ascendant")
        End If
        If Descendant Is Nothing Then
            Throw New ArgumentException("Descendant is nothing.", "Descendant")
        End If


        '      GET PROPERTIES
        Dim pis() As PropertyInfo = Ascendant.GetType.GetProperties

        '      COMPARE PROPERTY VALUES
        For Each pi As PropertyInfo In pis

            '          EXCLUDE REFNO & DIRTY
            If pi.Name.ToLower <> "refno" AndAlso pi.Name.ToLower <> "dirty" Then
                '              GET RETURN VALUES
                Dim strAscendant As String = pi.GetValue(Ascendant, Nothing).ToString
                ' Every public property of Ascendant's runtime type is read from both objects and
                ' compared through ToString, ignoring case. A change from "abc" to "ABC" is
                ' therefore not recorded. Each compared property must return a non-Nothing value,
                ' because ToString is called on it.
                Dim strDescendant As String = pi.GetValue(Descendant, Nothing).ToString

                '              COMPARE
                If strDescendant.ToLower <> strAscendant.ToLower Then

                    'recast the returned value to its normal type
                    Returned = Convert.ChangeType(strDescendant, pi.PropertyType)
                    ' The Descendant text is converted back to the property's type. For example,
                    ' an Integer property that goes from 3 to 5 is stored as the key with the
                    ' Integer 5, not the string "5".
                    objReturnValues.Add(pi.Name, Returned)
                End If

            End If

        Next

        '      RETURN
        Return objReturnValues


    End Function

    ''' <summary>
    ''' Runs one query for the newest PSC_ChangeLog row of the officer, leaving out rows whose
    ''' PersonKey is 0. The constant columns IsLogRow (-1) and Source (empty) are added to the
    ''' selected row.
    ''' </summary>
    Public Shared Function GetLASTEntryForPSC(ByVal OfficerKey As Long, _
                                              ByVal RowType As PSCChangeRowType, _
                                              Optional ByVal bSubmitted As Boolean = False) As DataRow
        Try
            Dim sSQl As String
            ' When bSubmitted is False, the newest row is taken whatever its submission state.
            ' When it is True, only rows whose Submitted is null are considered. DateChanged DESC
            ' with RefNo DESC makes TOP 1 the latest change, and the higher RefNo wins a tie on
            ' the same DateChanged.
            If bSubmitted = False Then
                sSQl = String.Format("SELECT TOP 1 *, -1 AS [IsLogRow],'' AS [Source] FROM [PSC_ChangeLog] " _
                                & "WHERE [OfficerKey] = {0} " _
                                & "AND [PersonKey] <> 0 " _
                                & "ORDER BY [DateChanged] DESC, [RefNo] DESC", OfficerKey)
            Else
                sSQl = String.Format("SELECT TOP 1 *, -1 AS [IsLogRow],'' AS [Source] FROM [PSC_ChangeLog] " _
                                & "WHERE [OfficerKey] = {0} " _
                                & "AND [PersonKey] <> 0 and ([Submitted] is null) " _
                                & "ORDER BY [DateChanged] DESC, [RefNo] DESC", OfficerKey)

            End If
            Return Dac.ExecuteFirstDataRow(sSQl, Nothing)

        Catch ex As Exception
            GetLASTEntryForPSC = Nothing
            Throw
        End Try

    End Function

    'ver18.2
#Region "Latest row"
    ''' <summary>
    ''' In-memory version of the lookup above. It works on a log that is already loaded and does not
    ''' query the database.
    ''' </summary>
    Public Shared Function GetLASTEntryForPSC(ByVal pOfficerKey As Long, ByRef pCompanyLog As DataTable) As DataRow
        Dim LastEntry As DataRow = Nothing
        ' Last throws InvalidOperationException when no row matches the officer, and the catch
        ' turns that into Nothing. A DBNull in OfficerKey, DateChanged or RefNo fails the casts
        ' with a different exception type, which is rethrown.
        Try
            ' A single Order By sorts by DateChanged, and RefNo only breaks ties between equal
            ' DateChanged values. Last therefore yields the row with the latest DateChanged.
            Dim dataLast As Object = (From row In pCompanyLog
                            Where CType(row("OfficerKey"), Long) = pOfficerKey
                            Select row
                            Order By row.Field(Of Date)("DateChanged"), row.Field(Of Integer)("RefNo")).Last
            If dataLast IsNot Nothing Then
                LastEntry = CType(dataLast, DataRow)
            End If
        Catch exNot As InvalidOperationException
            'maybe there are no rows
            Return Nothing
        Catch ex As Exception
            LastEntry = Nothing
            Throw
        End Try
        Return LastEntry
    End Function

    ''' <summary>
    ''' Returns the final row in the table's current order, with no sorting or filtering. The
    ''' caller's row order alone decides which row counts as the latest. An empty table makes Last
    ''' throw InvalidOperationException, which becomes Nothing.
    ''' </summary>
    Public Shared Function GetLASTEntryForPSC(ByRef pSpecificLog As DataTable) As DataRow
        Dim LastEntry As DataRow = Nothing
        Try
            Dim dataLast As Object = (From row In pSpecificLog
                                Select row).Last
            If dataLast IsNot Nothing Then
                LastEntry = CType(dataLast, DataRow)
            End If
        Catch exNot As InvalidOperationException
            'maybe there are no rows
            Return Nothing
        Catch ex As Exception
            LastEntry = Nothing
            Throw
        End Try
        Return LastEntry

    End Function
#End Region

    ''' <summary>
    ''' Get the changes between two PSC change rows.
    ''' </summary>
    ''' <param name="Ascendant">This value will be used as the reference. This is the row containing
    ''' the original values.</param>
    ''' <param name="Descendant">This value has been compared to the Ascendant to
    ''' determine the changes.</param>
    ''' <remarks></remarks>
    Public Shared Function ChangesDictionary(ByVal Ascendant As DataRow, _
                                             ByVal Descendant As DataRow) As Dictionary(Of String, Object)
        'CREATE A RETURN OBJECT
        Dim objReturnValues As New Dictionary(Of String, Object)
        'OBJECT TO HOLD RETURNED VALUE AFTER CONVERSION
        Dim Returned As Object
        'VALIDATE
        If Ascendant Is Nothing Then
            Throw New ArgumentException("Ascendant is nothing.", "Ascendant")
        End If
        If Descendant Is Nothing Then
            Throw New ArgumentException("Descendant is nothing.", "Descendant")
        End If
        'COMPARE PROPERTY VALUES
        Dim dc As DataColumn
        Try
            ' Only Ascendant's columns are walked. The exclusion list drops keys, bookkeeping
            ' flags, the address columns and the company-level fields, so only PSC data values can
            ' appear in the result.
            For Each dc In Ascendant.Table.Columns
                'EXCLUDE REFNO, SUBMITTED, DATECHANGED, NOTIFCATIONROW, AND LOGROW
                If dc.ColumnName.ToLower <> "refno" _
                    AndAlso dc.ColumnName.ToLower <> "submitted" _
                    AndAlso dc.ColumnName.ToLower <> "notificationrow" _
                    AndAlso dc.ColumnName.ToLower <> "islogrow" _
                    AndAlso dc.ColumnName.ToLower <> "datechanged" _
                    AndAlso dc.ColumnName.ToLower <> "saddress1" _
                    AndAlso dc.ColumnName.ToLower <> "saddress2" _
                    AndAlso dc.ColumnName.ToLower <> "saddress3" _
                    AndAlso dc.ColumnName.ToLower <> "saddress4" _
                    AndAlso dc.ColumnName.ToLower <> "spostcode" _
                    AndAlso dc.ColumnName.ToLower <> "scountry" _
                    AndAlso dc.ColumnName.ToLower <> "officerkey" _
                    AndAlso dc.ColumnName.ToLower <> "personkey" _
                    AndAlso dc.ColumnName.ToLower <> "companyname" _
                    AndAlso dc.ColumnName.ToLower <> "companyregisteredno" _
                    AndAlso dc.ColumnName.ToLower <> "companyreviewdate" _
                    AndAlso dc.ColumnName.ToLower <> "companycac" _
                    AndAlso dc.ColumnName.ToLower <> "companytype" _
                    AndAlso dc.ColumnName.ToLower <> "pscrowtype" _
                    Then
                    '              GET RETURN VALUES
                    Dim strAscendant As String = Ascendant.Item(dc.ColumnName).ToString
                    ' The text "undef", in any case, is treated as an empty value, the same as
                    ' DBNull, whose ToString is also empty.
                    If strAscendant.ToLower = "undef" Then
                        strAscendant = ""
                    End If
                    'COMPARE
                    If Descendant.Table.Columns.Contains(dc.ColumnName) Then
                        ' A column that is missing from Descendant's table is skipped silently
                        ' rather than reported as a change.
                        Dim strDescendant As String = Descendant.Item(dc.ColumnName).ToString
                        If strDescendant.ToLower = "undef" Then
                            strDescendant = ""
                        End If
                        Dim bIsIntegerColumn = False
                        ' The next blocks give empty values the default of their column type on
                        ' both sides, so a null on one side and a default on the other compare
                        ' equal. For example, an Int32 column holding DBNull against 0 becomes "0"
                        ' versus "0", and no entry is added. Integer columns become "0", Boolean
                        ' columns become "False", and DateTime columns become Date.MinValue as
                        ' text.
                        If strDescendant = "" Then
                            'hmm..., if it is of integer type, set it to zero
                            If dc.DataType Is GetType(System.Int16) OrElse _
                                dc.DataType Is GetType(System.Int32) OrElse _
                                dc.DataType Is GetType(System.Int64) OrElse _
                                dc.DataType Is GetType(System.UInt16) OrElse _
                                dc.DataType Is GetType(System.UInt32) OrElse _
                                dc.DataType Is GetType(System.UInt64) Then

                                strDescendant = "0"
                            End If
                        End If
                        If strAscendant = "" Then
                            'hmm..., if it is of integer type, set it to zero
                            If dc.DataType Is GetType(System.Int16) OrElse _
                                dc.DataType Is GetType(System.Int32) OrElse _
                                dc.DataType Is GetType(System.Int64) OrElse _
                                dc.DataType Is GetType(System.UInt16) OrElse _
                                dc.DataType Is GetType(System.UInt32) OrElse _
                                dc.DataType Is GetType(System.UInt64) Then

                                strAscendant = "0"
                            End If
                        End If

                        'if type is boolean, use false instead if null
                        If strDescendant = "" Then
                            If dc.DataType Is GetType(System.Boolean) Then
                                strDescendant = "False"
                            End If
                        End If
                        If strAscendant = "" Then
                            If dc.DataType Is GetType(System.Boolean) Then
                                strAscendant = "False"
                            End If
                        End If

                        'if type is datetime, use min date instead of null
                        If strDescendant = "" Then
                            If dc.DataType Is GetType(System.DateTime) Then
                                strDescendant = Date.MinValue.ToString
                            End If
                        End If
                        If strAscendant = "" Then
                            If dc.DataType Is GetType(System.DateTime) Then
                                strAscendant = Date.MinValue.ToString
                            End If
                        End If

                        'compare and record difference if any
                        If strDescendant.ToLower <> strAscendant.ToLower Then
                            'recast the returned value to its normal type
                            If strDescendant = "" AndAlso dc.DataType IsNot GetType(System.String) Then
                                ' After the defaults above, only a column of another type, such as
                                ' Decimal, can still be empty here. Recording DBNull avoids
                                ' Convert.ChangeType failing on empty text. For example, a Decimal
                                ' going from 12.5 to null yields DBNull.Value, while an empty
                                ' String column yields "".
                                Returned = DBNull.Value
                            Else
                                ' The text is converted back to the column type. "5" in an Int32
                                ' column becomes 5, and a defaulted DateTime becomes Date.MinValue
                                ' again.
                                Returned = Convert.ChangeType(strDescendant, dc.DataType)
                            End If
                            objReturnValues.Add(dc.ColumnName, Returned)
                        End If
                    End If
                End If
            Next
        Catch ex As Exception
            ' Any failure, including a conversion error, shows a message box and returns Nothing
            ' rather than a partial dictionary. Callers must therefore check for Nothing.
            objReturnValues = Nothing
            MsgBox(ex.Message)
        End Try

        Return objReturnValues
        'RETURN
    End Function

    ''' <summary>
    ''' Gets the specific log of a single officer.
    ''' </summary>
    ''' <param name="OfficerKey"></param>
    ''' <param name="FullLog">A FullLog that contains the officer's log information.</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function GetSpecificLog(ByVal OfficerKey As Long, _
                                          ByVal FullLog As DataTable) As DataTable
        Dim DV As New DataView
        Dim _filter As String
        Try
            ' Renames the caller's table. The filter keeps one officer's rows and drops rows whose
            ' PersonKey is 0. ToTable copies the matching rows into a new table, so FullLog's rows
            ' are left in place.
            FullLog.TableName = "FullL"
            _filter = String.Format("OfficerKey = {0} AND PersonKey<>0", OfficerKey)

            DV.Table = FullLog
            DV.RowFilter = _filter

            Return DV.ToTable

        Catch ex As Exception
            GetSpecificLog = Nothing
            Throw
        End Try

    End Function

    Public Shared Function GetSpecificLog(ByVal FilteredLog As DataTable, _
                                          ByVal KeyDate As Date, _
                                          Optional ByVal Direction As Boolean = False) As DataTable
        Dim DV As New DataView
        Dim _filter As String
        Try
            FilteredLog.TableName = "FillL"
            ' When Direction is False, the filter keeps rows on or after KeyDate; when True, it
            ' keeps rows on or before it. Only the date part goes into the filter literal. For
            ' example, a KeyDate at 14:30 becomes midnight of that day, so with True the rows
            ' changed later that same day are dropped, while with False they are kept.
            If Direction = False Then
                _filter = String.Format("DateChanged >= #{0}#", Format(KeyDate, "MM/dd/yyyy"))
            Else
                _filter = String.Format("DateChanged <= #{0}#", Format(KeyDate, "MM/dd/yyyy"))
            End If
            DV.Table = FilteredLog
            DV.RowFilter = _filter

            Return DV.ToTable

        Catch ex As Exception
            GetSpecificLog = Nothing
            Throw
        End Try

    End Function

    Public Shared Function GetSpecificRow(ByVal FilteredLog As DataTable, _
                                         ByVal lRefno As Long) As DataRow
        Dim DV As New DataView
        Dim _filter As String

        Try
            FilteredLog.TableName = "FillL"
            ' Looks up one row by RefNo in a filtered copy. When nothing matches, no Return runs
            ' and the result is Nothing.
            _filter = "Refno = " & lRefno

            DV.Table = FilteredLog
            DV.RowFilter = _filter

            Dim NewLog = DV.ToTable
            If NewLog.Rows.Count > 0 Then
                Return NewLog.Rows(0)
            End If

        Catch ex As Exception
            GetSpecificRow = Nothing
            Throw
        End Try

    End Function

    Public Shared Function SpecificLogHasAfterEvents(ByVal FilteredLog As DataTable) As Boolean
        Dim DV As New DataView
        Dim _filter As String
        Dim iAfterEventsCount As Integer = 0
        Dim dt As DataTable

        Try
            FilteredLog.TableName = "FillL"
            ' The table must have Source, Status and Submitted columns, or setting the filter
            ' fails. When no row matches, the function ends without a Return and yields False.
            _filter = "Source = 'after' AND Status > 56 AND Submitted Is Null"
            'What I am looking for; Just an "after" event
            'That came from an entry, and not a notification.
            'Trick: NotificationRow False marks the entity totally,
            'that is it is not even included in the Rows. This is
            'the reason why CompanyRows and Notifications DO NOT SHOW
            'up in an specific log, but appear in the FullLog


            DV.Table = FilteredLog
            DV.RowFilter = _filter

            dt = DV.ToTable

            If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                Return True
            End If
        Catch ex As Exception
            SpecificLogHasAfterEvents = False
            Throw
        End Try

    End Function

    ''' <summary>
    ''' Loads the company's PSCs and keeps those whose own slice of pCompanyLog passes
    ''' SpecificLogHasAfterEvents. If the PSC query returns no rows, Nothing comes back. If
    ''' pCompanyLog is Nothing or nothing qualifies, an empty DataTable with no columns comes back.
    ''' </summary>
    Public Shared Function GetPSCsWithAfterEvents(ByVal pCompanyKey As Long, ByVal pCompanyLog As DataTable) As DataTable
        Dim bll As New ClientStoreBLL
        Dim dt As DataTable = Nothing
        Dim ptsc As DataTable = Nothing
        Dim workingT As DataTable = Nothing

        Try
            dt = bll.bo_Get_PSCsCheckData(0, 0, pCompanyKey, False)

            If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                workingT = New DataTable
                For Each r As DataRow In dt.Rows
                    If pCompanyLog IsNot Nothing Then
                        ptsc = GetSpecificLog(r.Item("OfficerKey"), pCompanyLog)
                        If ptsc IsNot Nothing AndAlso ptsc.Rows.Count > 0 AndAlso SpecificLogHasAfterEvents(ptsc) Then
                            If workingT.Rows.Count = 0 Then
                                ' The schema is cloned from the first qualifying log slice. Once a
                                ' row is imported, Rows.Count is no longer 0, so the clone happens
                                ' once. ImportRow then copies a PSC row by matching column names,
                                ' and only columns that the log schema shares with the PSC data
                                ' keep their values.
                                workingT = ptsc.Clone
                            End If
                            workingT.ImportRow(r)
                        End If
                    End If
                Next

            End If
            Return workingT

        Catch ex As Exception
            bll = Nothing
            workingT = Nothing
            Throw
        End Try

    End Function

    Public Shared Function GetLastCompaniesHouseRowDate(ByVal Log As DataTable) As Date
        Dim dt As DataTable = Log

        'GET LAST SUBMITTED ROW DATE
        Try
            ' Takes the last row in table order whose PSCRowType is 7 and returns its Submitted
            ' value through NzDate. LastOrDefault does not throw on an empty match. In that case
            ' the function falls through and returns the Date default, which equals
            ' DateTime.MinValue.
            Dim lastd As Object = (From row In dt
                         Where row.Field(Of Integer)("PSCRowType") = 7
                         Select row).LastOrDefault

            If lastd IsNot Nothing Then
                Return GlobalFunctions.NzDate(lastd("Submitted"), DateTime.MinValue)
            End If

        Catch exNot As InvalidOperationException
            'maybe there are no rows
            Return Nothing
        Catch ex As Exception
            GetLastCompaniesHouseRowDate = DateTime.MinValue
            Throw
        End Try


    End Function

    Public Shared Function GetLastCompaniesHouseRow(ByVal Log As DataTable) As DataRow

        Dim LastEntry As DataRow = Nothing

        Try
            ' Same row selection as GetLastCompaniesHouseRowDate, but it returns the row itself.
            ' Rows is walked as a non-generic sequence and each item is cast to DataRow. With no
            ' match, the result is Nothing.
            Dim lastdata As Object = (From row In CType(Log.Rows, IEnumerable) _
                            Let r = CType(row, DataRow) _
                            Where r.Field(Of Integer)("PSCRowType") = 7 _
                            Select CType(row, DataRow)).LastOrDefault
            If lastdata IsNot Nothing Then
                LastEntry = CType(lastdata, DataRow)
            End If
        Catch exNot As InvalidOperationException
            'maybe there are no rows
            Return Nothing
        Catch ex As Exception
            LastEntry = Nothing
            Throw
        End Try

        Return LastEntry

    End Function

    Public Shared Function GetLastSubmittedRowDate(ByVal Log As DataTable) As Date

        Dim DV As New DataView

        Try

            ' Keeps only Initial rows and sorts them by Submitted, newest first, so row 0 carries
            ' the latest Submitted value. With no Initial rows, the function falls through to the
            ' Date default, DateTime.MinValue.
            Log.TableName = "Logs"

            DV.Table = Log
            DV.Sort = "Submitted DESC"
            DV.RowFilter = String.Format("PSCRowType = {0}", CInt(PSCChangeRowType.Initial))

            Dim ndt = DV.ToTable

            If ndt IsNot Nothing AndAlso ndt.Rows.Count > 0 Then
                Return GlobalFunctions.NzDate(ndt(0).Item("Submitted"), DateTime.MinValue)
            End If
        Catch ex As Exception
            GetLastSubmittedRowDate = DateTime.MinValue
            Throw
        End Try


    End Function

    Public Shared Function GetLastSubmittedRow(ByVal Log As DataTable) As DataRow
        Dim DV As New DataView
        Dim SortedLog As DataTable
        Dim FinalRow As DataRow

        Try
            Log.TableName = "Logs"

            DV.Table = Log
            DV.Sort = "Submitted DESC"
            ' Rows without a Submitted date are filtered out before the descending sort, so row 0
            ' is the most recently submitted entry of any row type.
            DV.RowFilter = "Submitted Is Not Null"

            'GET LAST SUBMITTED ROW DATE
            SortedLog = DV.ToTable


            If SortedLog IsNot Nothing Then
                FinalRow = SortedLog(0)
                Return FinalRow
            End If
        Catch ex As Exception
            GetLastSubmittedRow = Nothing
            Throw
        End Try

    End Function

    Public Shared Function PSCHasNotificationRow(ByVal pOfficerKey As Long) As Boolean
        Dim sSQL As String

        Try
            ' Returns True as soon as any log row for the officer has NotificationRow equal to -1.
            ' Only RefNo is fetched, because the test only needs to know whether a row exists.
            sSQL = String.Format("SELECT [RefNo] FROM [PSC_ChangeLog] " _
                & "WHERE [OfficerKey] = {0} AND [NotificationRow] = -1", pOfficerKey)
            Dim newdt = Dac.ExecuteFirstDataRow(sSQL, Nothing)
            If newdt Is Nothing Then
                Return False
            End If
            Return True
        Catch ex As Exception
            PSCHasNotificationRow = False
            Throw
        End Try

    End Function

    ''' <summary>
    ''' This is used to get the last time when the company entered any info
    ''' against the PSC 
    ''' </summary>
    ''' <param name="CompanyRefNo"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function GetLastEntry(ByVal CompanyRefNo As Long) As DataRow
        Dim sSQl As String
        Try
            ' Considers only company-level rows, where both OfficerKey and PersonKey are 0, of
            ' type Unidentified or NoPSC. The newest is chosen by DateChanged, and then by RefNo
            ' on a tie.
            sSQl = String.Format("SELECT TOP 1 *, -1 AS [IsLogRow] FROM [PSC_ChangeLog] " _
                            & "WHERE [CompanyKey] = {0} AND [OfficerKey]=0 AND [PersonKey]=0 AND ([PSCRowType] = {1} OR [PSCRowType] = {2}) " _
                            & "ORDER BY [DateChanged] DESC, [RefNo] DESC", CompanyRefNo, CInt(PSCChangeRowType.Unidentified), CInt(PSCChangeRowType.NoPSC))


            Dim kdt As DataRow = Dac.ExecuteFirstDataRow(sSQl, Nothing)
            Return kdt
        Catch ex As Exception
            GetLastEntry = Nothing
            Throw
        End Try

    End Function

    Public Shared Function HasUnsubmittedUnidentifieds(ByVal CompanyRefNo As Long) As Boolean
        Dim sSQl As String
        Try
            ' Matches rows with Status 49 that have neither a Submitted date nor a non-empty
            ' SubmissionID. Any such row yields True; otherwise the function falls through to
            ' False.
            sSQl = String.Format("SELECT  *, -1 AS [IsLogRow] FROM [PSC_ChangeLog] " _
                            & "WHERE [CompanyKey] = {0} AND [Status] = 49 " _
                            & "AND [Submitted] is Null " _
                            & "AND ([SubmissionID] Is Null OR [SubmissionID] = '') " _
                            & "ORDER BY [DateChanged] DESC, [RefNo] DESC", CompanyRefNo)


            Dim newdt As DataTable = Dac.ExecuteDataTable(sSQl)
            If newdt IsNot Nothing AndAlso newdt.Rows.Count > 0 Then
                Return True
            End If
        Catch ex As Exception
            HasUnsubmittedUnidentifieds = False
            Throw
        End Try

    End Function
    ''' <summary>
    ''' Returns the "Submitted" date of the Initial Change Row.
    ''' </summary>
    ''' <param name="iOfficerKey"></param>
    ''' <returns>Returns the "Submitted" date of the Initial Change Row or MinValue if
    ''' it has not been submitted.</returns>
    ''' <remarks></remarks>
    Public Shared Function CompaniesHouseNotifiedOfPSC(ByVal iOfficerKey As Long) As Date
        Dim sSQL As String
        Dim dt As DataTable
        Dim params(0) As DbParameter

        Try
            ' The officer key is bound as the @OK parameter. There is no ORDER BY, so when several
            ' submitted notification rows exist, the database decides which one is first. With no
            ' match, the function returns the Date default, DateTime.MinValue.
            sSQL = "SELECT [Submitted] FROM [PSC_ChangeLog] WHERE OfficerKey = @OK AND [Submitted] Is Not Null AND [NotificationRow]<>0"

            params(0) = Dac.Parameter("@OK", iOfficerKey)

            dt = Dac.ExecuteDataTable(sSQL, params)

            If dt IsNot Nothing AndAlso dt.Rows.Count <> 0 Then
                Return GlobalFunctions.NzDate(dt(0).Item("Submitted"), Date.MinValue)
            End If
        Catch ex As Exception
            CompaniesHouseNotifiedOfPSC = Date.MinValue
            Throw
        End Try

    End Function

#End Region 'Public Methods...

#Region "Private Methods..."


#End Region 'Private Methods...

#Region "Event Handlers..."


#End Region 'Event Handlers...

End Class
