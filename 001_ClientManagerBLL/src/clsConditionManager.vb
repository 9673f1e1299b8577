' Holds the PSC_QuantificationStatements table in a shared in-memory copy and answers lookups
' against it, translating between reference numbers, condition and statement ordinals and short
' statement strings. The remaining methods read and change PSC_QuantificationStatementLog,
' CVOfficers and ClientStore directly. The copy is loaded when the class is first used. Each
' cached lookup calls Refresh if the copy is still Nothing, then filters a DataView, copies the
' matches with ToTable and reads the first row. A second cache, filled by GetAllRegisters, feeds
' GetRegisterSimpleState. Public methods that catch database errors rethrow them, except
' ResetCompanyPSCStatement, GetAllRegisters and the two history getters, which report failure
' through their result or pErrored.
#Region "Imports definitions"
Imports BOL_DAL
Imports CM_Common.Functions
Imports DAC_DAL
Imports DAC_DAL.Dac
#End Region

''' <summary>
''' Every member is Shared, so the three cached tables exist once per application domain and are
''' read and replaced by every caller. FullConditions and FilteredConditions hand out those same
''' table objects, not copies.
''' </summary>
Public Class clsConditionManager

#Region "Private member variables"

    ''' <summary>
    ''' Initialised by calling TrySetup, so the statement table is queried the first time the class
    ''' is touched. It runs before the other shared initialisers, while m_SetUp still holds False,
    ''' which lets Setup pass its guard. A failed load leaves the flag False and m_FullSet Nothing,
    ''' and the next cached lookup retries through Refresh.
    ''' </summary>
    Private Shared m_SetUp As Boolean = TrySetup()
    ''' <summary>
    ''' Every row of PSC_QuantificationStatements, queried in PSCType, ConditionType,
    ''' ConditionOrdinal and StatementOrdinal order. The lookups only read it through DataViews and
    ''' copies, never changing its rows.
    ''' </summary>
    Private Shared m_FullSet As DataTable
    ''' <summary>
    ''' Result of the latest GetFilteredConditions call. Each call replaces it, and Setup clears it,
    ''' so a reload discards the set built from the previous copy.
    ''' </summary>
    Private Shared m_FilteredSet As DataTable = Nothing
    ''' <summary>
    ''' Per-company register status rows built by GetAllRegisters. GetRegisterSimpleState loads it
    ''' only when it is Nothing, so the states it gives reflect the data as of that load.
    ''' </summary>
    Private Shared m_AllRegisters As DataTable
    ''' <summary>
    ''' Text form used when dates are sent as parameters; values from Date.Today come out with a
    ''' 00:00:00 time part.
    ''' </summary>
    Private Const m_DateFormat As String = "yyyy-MM-dd HH:mm:ss"

#End Region

#Region "Properties"

    ''' <summary>
    ''' Returns the shared cached table itself, so a caller that edits its rows changes what every
    ''' later lookup sees. It is Nothing while no load has succeeded.
    ''' </summary>
    Public Shared ReadOnly Property FullConditions As DataTable
        Get
            Return m_FullSet
        End Get
    End Property

    ''' <summary>
    ''' Nothing until GetFilteredConditions has built a set, and Nothing again after Setup reloads
    ''' the cache.
    ''' </summary>
    Public Shared ReadOnly Property FilteredConditions As DataTable
        Get
            Return m_FilteredSet
        End Get
    End Property

#End Region

#Region "PSC and Statement statuses - setup and translation to string constants"

    ''' <summary>
    ''' Called only from the field initialiser. It turns a load failure into False, so an exception
    ''' from the query does not escape the shared initialisation, which would leave the type
    ''' unusable.
    ''' </summary>
    Private Shared Function TrySetup() As Boolean
        Try
            Return Setup(True)
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Loads the cache only when m_SetUp is False, so a reload has to clear the flag first, as
    ''' Refresh does. The flag is raised before the query runs. If the query throws, the exception
    ''' leaves with m_SetUp already True and m_FullSet still holding its previous table. Returns
    ''' m_SetUp, which is True on every normal exit.
    ''' </summary>
    Private Shared Function Setup(Optional ByVal pUsesZeroLine As Boolean = True) As Boolean

        If Not m_SetUp Then
            m_SetUp = True

            'Load the first dataset in the database
            m_FullSet = Dac.ExecDataTable _
                ("SELECT [RefNo], [PSCType], [ConditionType], [ConditionOrdinal], [StatementOrdinal], " &
                "[Statement], [ShortStatement], [XMLShortStatement], [JSONShortStatement], [DateFrom] " &
                "FROM [PSC_QuantificationStatements] " &
                "ORDER BY [PSCType] ASC, [ConditionType] ASC, [ConditionOrdinal] ASC, [StatementOrdinal] ASC")

            ' Drops any filtered set built from the previous copy of the table.
            m_FilteredSet = Nothing

        End If

        Return m_SetUp

    End Function

    '------------------------------------------------------------------------------------
    '   Purpose:    Force a refresh of the table
    '
    '------------------------------------------------------------------------------------
    Public Shared Sub Refresh()

        ' Clearing the flag is what makes Setup reload; without it Setup would return at once. A
        ' query failure propagates out of Refresh to the caller of the lookup that triggered it.
        m_SetUp = False
        m_SetUp = Setup()

    End Sub

    '------------------------------------------------------------------------------
    '   Purpose:    Get a dataset of conditions that are to show on the cvforms
    '               ie that may have been superceded with no LLP statement that 
    '               applies to the PSC at hand
    '
    '------------------------------------------------------------------------------
    Public Shared Function GetFilteredConditions(ByVal pConditionType As ConditionType,
                                                 ByVal pPSCType As PSCType,
                                                 ByVal pConditionOrdinal As Long,
                                                 Optional ByVal pUsesZeroLine As Boolean = True,
                                                 Optional ByVal pZeroLineStatement As String = "Does not apply",
                                                 Optional ByVal pZerolineShort As String = "DOES NOT APPLY") As DataTable
        ' Two separate views: gView filters the cached table, while fView orders the copy after
        ' the zero line has been appended.
        Dim gView, fView As New DataView
        Dim gFilter As String = String.Empty

        ' Reloads only when the cache is missing, which happens after the initial load failed; a
        ' load error here reaches the caller.
        If m_FullSet Is Nothing Then Refresh()
        ' Cleared before building, so if a later step throws, FilteredConditions holds Nothing
        ' rather than the previous call's set.
        m_FilteredSet = Nothing

        If m_SetUp Then
            If m_FullSet IsNot Nothing Then
                m_FullSet.TableName = "FullSet"
                gView.Table = m_FullSet

                ' A 0 in any of the three columns marks a wildcard row that applies to every
                ' value. With enum values of 1 for the condition type and 2 for the PSC type, and
                ' ordinal 3, the filter keeps rows whose ConditionType is 1 or 0, PSCType is 2 or
                ' 0 and ConditionOrdinal is 3 or 0.
                gFilter = String.Format("(ConditionType = {0} OR ConditionType = 0) AND " &
                                        "(PSCType = {1} OR PSCType = 0) AND " &
                                        "(ConditionOrdinal = {2} OR ConditionOrdinal = 0)",
                                        CInt(pConditionType), CInt(pPSCType), pConditionOrdinal)

                gView.RowFilter = gFilter
                gView.Sort = "ConditionOrdinal ASC"

                ' ToTable copies the filtered, sorted rows into a new table, so the zero line
                ' added next does not touch the shared cache.
                fView.Table = gView.ToTable

                If pUsesZeroLine Then
                    ' Appends a placeholder row filling the first eight columns in SELECT order.
                    ' RefNo, PSCType, ConditionType, ConditionOrdinal and StatementOrdinal are all
                    ' 0, followed by the two statement texts and a null XMLShortStatement.
                    ' JSONShortStatement and DateFrom are left unset. Its ConditionOrdinal of 0
                    ' places it ahead of every row with a higher ordinal once sorted.
                    fView.Table.Rows.Add(0, 0, 0, 0, 0, pZeroLineStatement, pZerolineShort, DBNull.Value)
                End If

                ' The zero line was appended at the end, so the copy is sorted again before the
                ' final ToTable fixes that order into m_FilteredSet.
                fView.Sort = "ConditionOrdinal ASC"
                m_FilteredSet = fView.ToTable

                ' The returned table is an independent copy, so both views can be released before
                ' returning.
                gView.Dispose()
                fView.Dispose()

            End If
        Else
            m_FilteredSet = Nothing
        End If

        ' The same object is stored behind FilteredConditions, so the caller and that property
        ' share one table.
        Return m_FilteredSet

    End Function

    '------------------------------------------------------------------------------
    '   Purpose:    Get the XML for the short statement
    '
    '------------------------------------------------------------------------------
    Public Shared Function GetCHShortStatement(ByVal pStatementRefNo As Long,
                                               ByVal XMLorJSON As Boolean) As String
        Dim gView As New DataView
        Dim gTbl As DataTable = Nothing
        Dim gRow As DataRow = Nothing

        Dim gRtnVal As String = String.Empty
        Dim gFilter As String = String.Empty

        If m_FullSet Is Nothing Then Refresh()

        If m_SetUp Then
            If m_FullSet IsNot Nothing Then
                m_FullSet.TableName = "FullSet"
                gView.Table = m_FullSet

                ' CInt throws an OverflowException for a reference outside the Int32 range before
                ' any filtering happens.
                gFilter = String.Format("RefNo = {0}", CInt(pStatementRefNo))

                gView.RowFilter = gFilter

                gTbl = gView.ToTable

                If gTbl IsNot Nothing AndAlso gTbl.Rows.Count > 0 Then
                    gRow = gTbl(0)
                    If gRow IsNot Nothing Then
                        ' True reads the XML short statement and False the JSON one. A missing
                        ' row, a null value or a failed load all give an empty string.
                        If XMLorJSON Then
                            gRtnVal = NzString(gRow("XMLShortStatement"), "")
                        Else
                            gRtnVal = NzString(gRow("JSONShortStatement"), "")
                        End If
                    End If
                End If

                gView.Dispose()

            End If
        End If

        Return gRtnVal

    End Function

    ''' <summary>
    ''' Returns the first row whose RefNo matches, or Nothing when there is none. The row belongs to
    ''' the copy made by ToTable, so changing it does not alter the cache, and its table stays
    ''' reachable through the row after the view is disposed.
    ''' </summary>
    Public Shared Function GetStatementByRefNo(ByVal pRefNo As Long) As DataRow
        Dim gView As New DataView
        Dim gTbl As DataTable = Nothing
        Dim gRow As DataRow = Nothing
        Dim gReturnRow As DataRow = Nothing
        Dim gFilter As String = String.Empty

        If m_FullSet Is Nothing Then Refresh()

        If m_SetUp Then
            If m_FullSet IsNot Nothing Then
                m_FullSet.TableName = "FullSet"
                gView.Table = m_FullSet

                gFilter = String.Format("RefNo = {0}", CInt(pRefNo))

                gView.RowFilter = gFilter

                gTbl = gView.ToTable

                If gTbl IsNot Nothing AndAlso gTbl.Rows.Count > 0 Then
                    gRow = gTbl(0)
                    If gRow IsNot Nothing Then
                        gReturnRow = gRow
                    End If
                End If
                gView.Dispose()
            End If
        End If

        Return gReturnRow
    End Function
    '------------------------------------------------------------------------------------
    '   Purpose:    Return the user-preferred version of the statement, which is usually
    '               the Short Statement, but not if the user has overridden the setting
    '
    '------------------------------------------------------------------------------------
    Public Shared Function GetDisplayStatement(ByVal pStatement As String,
                                               ByVal XMLOrJSON As Boolean,
                                               ByVal ParentIsLLP As Boolean,
                                               ByVal pDefault As String) As String

        Dim gView As New DataView
        Dim gTbl As DataTable = Nothing
        Dim gRow As DataRow = Nothing

        ' Starts as pDefault so that a missing cache, no match and a null ShortStatement all give
        ' the caller's fallback.
        Dim gRtnVal As String = pDefault
        Dim gFilter As String = String.Empty

        If m_FullSet Is Nothing Then Refresh()

        If m_SetUp Then
            If m_FullSet IsNot Nothing Then
                m_FullSet.TableName = "FullSet"
                gView.Table = m_FullSet

                ' The search text is compared with the XML or JSON short form. Single quotes are
                ' doubled so the value stays one string literal in the filter; for example, it's
                ' becomes 'it''s'. ConditionType is 2 when ParentIsLLP is True and 1 otherwise.
                If XMLOrJSON Then
                    gFilter = String.Format("[XMLShortStatement] = '{0}' AND ConditionType = {1}",
                                        Replace(pStatement, "'", "''"), IIf(ParentIsLLP, 2, 1))
                Else
                    gFilter = String.Format("[JSONShortStatement] = '{0}' AND ConditionType = {1}",
                                        Replace(pStatement, "'", "''"), IIf(ParentIsLLP, 2, 1))
                End If

                gView.RowFilter = gFilter

                gTbl = gView.ToTable

                ' If several rows share the short form and ConditionType, only the first row of
                ' the copied table is used.
                If gTbl IsNot Nothing AndAlso gTbl.Rows.Count > 0 Then
                    gRow = gTbl(0)
                    If gRow IsNot Nothing Then
                        gRtnVal = NzString(gRow("ShortStatement"), pDefault)
                    End If

                End If

                gView.Dispose()

            End If
        End If

        Return gRtnVal

    End Function

    ''' <summary>
    ''' Uses the same match as GetDisplayStatement but returns ConditionOrdinal, or 0 when nothing
    ''' matches or the cache is missing. The row value is converted implicitly from Object to Long,
    ''' so a null ConditionOrdinal would raise an InvalidCastException.
    ''' </summary>
    Public Shared Function TranslateStatementToConditionNumber(ByVal pStatement As String,
                                                               ByVal XMLorJSON As Boolean,
                                                               ByVal ParentIsLLP As Boolean) As Long

        Dim gView As New DataView
        Dim gTbl As DataTable = Nothing
        Dim gRow As DataRow = Nothing

        Dim gRtnVal As Long = 0
        Dim gFilter As String = String.Empty
        Dim gSearchField As String = String.Empty

        If m_FullSet Is Nothing Then Refresh()

        If m_SetUp Then
            If m_FullSet IsNot Nothing Then
                m_FullSet.TableName = "FullSet"
                gView.Table = m_FullSet

                If XMLorJSON Then
                    gSearchField = "XMLShortStatement"
                Else
                    gSearchField = "JSONShortStatement"
                End If

                ' gSearchField is joined to the format pattern before formatting. The field name
                ' therefore becomes part of the filter text, while String.Format still fills {0}
                ' and {1}.
                gFilter = String.Format(gSearchField + " = '{0}' AND ConditionType = {1}",
                                    Replace(pStatement, "'", "''"), IIf(ParentIsLLP, 2, 1))


                gView.RowFilter = gFilter

                gTbl = gView.ToTable

                If gTbl IsNot Nothing AndAlso gTbl.Rows.Count > 0 Then
                    gRow = gTbl(0)
                    If gRow IsNot Nothing Then
                        gRtnVal = gRow("ConditionOrdinal")
                    End If
                End If

                gView.Dispose()

            End If
        End If

        Return gRtnVal

    End Function

    ''' <summary>
    ''' Same match as TranslateStatementToConditionNumber, but returns PSCType minus one, so a row
    ''' with PSCType 3 yields 2. A row with PSCType 1 and a search with no match both return 0.
    ''' </summary>
    Public Shared Function TranslateStatementToPSCFor(ByVal pStatement As String,
                                                      ByVal XMLorJSON As Boolean,
                                                      ByVal ParentIsLLP As Boolean) As Long

        Dim gView As New DataView
        Dim gTbl As DataTable = Nothing
        Dim gRow As DataRow = Nothing

        Dim gRtnVal As Long = 0
        Dim gFilter As String = String.Empty
        Dim gSearchField As String = String.Empty

        If m_FullSet Is Nothing Then Refresh()

        If m_SetUp Then
            If m_FullSet IsNot Nothing Then
                m_FullSet.TableName = "FullSet"
                gView.Table = m_FullSet

                If XMLorJSON Then
                    gSearchField = "XMLShortStatement"
                Else
                    gSearchField = "JSONShortStatement"
                End If

                gFilter = String.Format(gSearchField + " = '{0}' AND ConditionType = {1}",
                                    Replace(pStatement, "'", "''"), IIf(ParentIsLLP, 2, 1))

                gView.RowFilter = gFilter

                gTbl = gView.ToTable

                If gTbl IsNot Nothing AndAlso gTbl.Rows.Count > 0 Then
                    gRow = gTbl(0)
                    If gRow IsNot Nothing Then
                        gRtnVal = gRow("PSCType") - 1
                    End If
                End If

                gView.Dispose()

            End If
        End If

        Return gRtnVal

    End Function

    ''' <summary>
    ''' Returns ShortStatement for the first row with this RefNo, or an empty string when there is
    ''' no row, the value is null or the cache is missing. pRefNo goes into the filter as a Long,
    ''' without the CInt step that GetCHShortStatement uses.
    ''' </summary>
    Public Shared Function TranslateRefNoToShortStatement(ByVal pRefNo As Long) As String

        Dim gView As New DataView
        Dim gTbl As DataTable = Nothing
        Dim gRow As DataRow = Nothing

        Dim gRtnVal As String = String.Empty
        Dim gFilter As String = String.Empty

        If m_FullSet Is Nothing Then Refresh()

        If m_SetUp Then
            If m_FullSet IsNot Nothing Then
                m_FullSet.TableName = "FullSet"
                gView.Table = m_FullSet

                gFilter = String.Format("RefNo = {0} ", pRefNo)

                gView.RowFilter = gFilter

                gTbl = gView.ToTable

                If gTbl IsNot Nothing AndAlso gTbl.Rows.Count > 0 Then
                    gRow = gTbl(0)
                    If gRow IsNot Nothing Then
                        gRtnVal = NzString(gRow("ShortStatement"), "")
                    End If
                End If

                gView.Dispose()

            End If
        End If

        Return gRtnVal

    End Function

    ''' <summary>
    ''' Same lookup as TranslateRefNoToShortStatement, but reads the full Statement column.
    ''' </summary>
    Public Shared Function TranslateRefNoToFullStatement(ByVal pRefNo As Long) As String

        Dim gView As New DataView
        Dim gTbl As DataTable = Nothing
        Dim gRow As DataRow = Nothing

        Dim gRtnVal As String = String.Empty
        Dim gFilter As String = String.Empty

        If m_FullSet Is Nothing Then Refresh()

        If m_SetUp Then
            If m_FullSet IsNot Nothing Then
                m_FullSet.TableName = "FullSet"
                gView.Table = m_FullSet

                gFilter = String.Format("RefNo = {0} ", pRefNo)

                gView.RowFilter = gFilter

                gTbl = gView.ToTable

                If gTbl IsNot Nothing AndAlso gTbl.Rows.Count > 0 Then
                    gRow = gTbl(0)
                    If gRow IsNot Nothing Then
                        gRtnVal = NzString(gRow("Statement"), "")
                    End If
                End If

                gView.Dispose()

            End If
        End If

        Return gRtnVal

    End Function

#End Region

#Region "Methods that set the DateTo of the officer's active statement to the selected date"
    '-----------------------------------------------------------------------------------------
    '   Purpose:    Sets the date of the DateTo field of the Active statement
    '               for a given director record to the date passed in
    '-----------------------------------------------------------------------------------------
    Public Shared Function SetOfficersCurrentPSCHistoryDateTo(ByVal pCVOfficerRefNo As Long, ByVal pDateTo As Date, ByVal pStaff As String) As Boolean

        ' The function returns True or throws. The False set in the Catch is never returned,
        ' because Throw leaves first.
        Dim gRtnVal As Boolean = False
        ' Closes every log row with Active = -1 for the officer, whatever its condition. Each such
        ' row becomes inactive and gets the withdrawal date, the staff member and today's date.
        ' Rows whose Active holds another nonzero value are not touched.
        Const sql As String = "UPDATE [PSC_QuantificationStatementLog] SET [Active] = 0, [DateTo] = @DT, [Staffwithdrawn] = @SW, [DateWithdrawn] = @DW WHERE [Active] = -1 AND [CVOfficerRefNo] = @OREF"
        Dim gParam(3) As System.Data.Common.DbParameter

        Try
            ' Both dates travel as text in m_DateFormat. DateWithdrawn is today at 00:00:00, while
            ' DateTo keeps the time part of pDateTo.
            gParam(0) = Parameter("@DT", Format(pDateTo, m_DateFormat))
            gParam(1) = Parameter("@SW", pStaff)
            gParam(2) = Parameter("@DW", Format(Date.Today, m_DateFormat))
            gParam(3) = Parameter("@OREF", pCVOfficerRefNo)

            ' The affected row count is not read, so an officer with no active row still gives
            ' True.
            ExecNonQueryParam(sql, gParam)

            gRtnVal = True

        Catch ex As Exception
            gRtnVal = False
            Throw

        End Try

        Return gRtnVal

    End Function
    ''' <summary>
    ''' Same withdrawal as the overload above, limited to the officer's active rows for one
    ''' ConditionOrdinal, so other conditions held by the officer stay active.
    ''' </summary>
    Public Shared Function SetOfficersCurrentPSCHistoryDateTo(ByVal pCVOfficerRefNo As Long, ByVal pDateTo As Date, ByVal pStaff As String, ByVal condionalordinal As Integer) As Boolean

        Dim gRtnVal As Boolean = False
        Const sql As String = "UPDATE [PSC_QuantificationStatementLog] SET [Active] = 0, [DateTo] = @DT, [Staffwithdrawn] = @SW, [DateWithdrawn] = @DW WHERE [Active] = -1 AND [CVOfficerRefNo] = @OREF and ConditionOrdinal = @CONORD"
        Dim gParam(4) As System.Data.Common.DbParameter

        Try
            gParam(0) = Parameter("@DT", Format(pDateTo, m_DateFormat))
            gParam(1) = Parameter("@SW", pStaff)
            gParam(2) = Parameter("@DW", Format(Date.Today, m_DateFormat))
            gParam(3) = Parameter("@OREF", pCVOfficerRefNo)
            ' Added last to match where @CONORD sits in the SQL, the same ordering the other
            ' parameters follow.
            gParam(4) = Parameter("@CONORD", condionalordinal)

            ExecNonQueryParam(sql, gParam)

            gRtnVal = True

        Catch ex As Exception
            gRtnVal = False
            Throw

        End Try

        Return gRtnVal

    End Function
#End Region

#Region "Methods that get the DateFrom of the officer's Active statement"
    '-----------------------------------------------------------------------------------------
    '   Purpose:    Gets the date from of the statement that the CVOfficer currently has
    '               applying to his PSC interest
    '-----------------------------------------------------------------------------------------
    Public Shared Function GetOfficersCurrentDateFrom(ByVal pCVOfficerRefNo As Long) As Date

        Dim gRtnVal As Date = Nothing
        ' The active row with the highest RefNo is taken as the current one. No row and a null
        ' DateFrom both give Date.MinValue, because Nothing for a Date is
        ' Date.MinValue. Errors are rethrown.
        Const sql As String = "SELECT [DateFrom] FROM [PSC_QuantificationStatementLog] WHERE RefNo IN (SELECT MAX([RefNo]) AS R FROM [PSC_QuantificationStatementLog] WHERE [Active] <> 0 AND CVOfficerRefNo = @OREF)"
        Dim gParam(0) As System.Data.Common.DbParameter
        Dim gRow As System.Data.DataRow

        Try
            gParam(0) = Parameter("@OREF", pCVOfficerRefNo)

            gRow = ExecuteFirstDataRow(sql, gParam)

            If gRow IsNot Nothing Then
                gRtnVal = NzDate(gRow("DateFrom"), Date.MinValue)
            End If

        Catch ex As Exception
            gRtnVal = Nothing
            Throw

        End Try

        Return gRtnVal

    End Function
#End Region

#Region "Methods that update a company's status after submission of certain statements"

    '-----------------------------------------------------------------------------------------
    '   Purpose:    Gets the first date that a PSC statement was submitted
    '-----------------------------------------------------------------------------------------
    Public Shared Function GetPSCFirstSubmittedDate(ByVal pCVOfficerRefNO As Long) As Date

        Dim gRtnVal As Date = Nothing
        ' Ascending order puts the earliest submission first, and only that row is read. Rows with
        ' a null DateSubmitted or a ConditionType other than 1 or 2 are ignored.
        Const sql As String = "SELECT [DateSubmitted] FROM [PSC_QuantificationStatementLog] WHERE [DateSubmitted] Is Not Null AND [ConditionType] IN(1,2) AND [CVOfficerRefNo] = @CRef ORDER BY [DateSubmitted]"
        Dim pParam(0) As System.Data.Common.DbParameter
        Dim gRow As System.Data.DataRow

        pParam(0) = Parameter("@CRef", pCVOfficerRefNO)
        ' There is no Try block here, so a database error reaches the caller directly. No row
        ' leaves the result at Date.MinValue, the value of Nothing for a Date.
        gRow = ExecuteFirstDataRow(sql, pParam)

        If gRow IsNot Nothing Then
            gRtnVal = NzDate(gRow("DateSubmitted"), Date.MinValue)
        End If

        Return gRtnVal

    End Function
#End Region

#Region "Methods that get the statement record reference number given either the statusnumber or the conditionordinal/statement ordinal combination"

    '-----------------------------------------------------------------------------------------
    '   Purpose:    Translate statement status number to Condition-Statement System
    '               If a DB access error occurs, then the statement variable will be set to 0
    '-----------------------------------------------------------------------------------------
    Public Shared Function TranslateStatement_RefNoToOrdinal(ByVal pStatementRefNo As Long) As Long
        ' 0 is returned when the cache is missing or no row has this RefNo, which is the same
        ' result as a row whose StatementOrdinal is 0.
        Dim gRtnVal As Long = 0
        'Open a dataview over the main data
        Dim gView As New DataView
        Dim gTable As DataTable
        Dim gFilter As String = String.Empty

        If m_FullSet Is Nothing Then Refresh()

        If m_SetUp Then
            gTable = Nothing

            If m_FullSet IsNot Nothing Then
                m_FullSet.TableName = "FullSet"

                'Set the dataview to look at the main table
                gView.Table = m_FullSet

                gFilter = String.Format("RefNo = {0}",
                                        pStatementRefNo)

                gView.RowFilter = gFilter

                gTable = gView.ToTable
                If gTable IsNot Nothing AndAlso gTable.Rows.Count > 0 Then

                    gRtnVal = gTable(0)("StatementOrdinal")

                End If

                gView.Dispose()
                ' The ordinal has already been copied into gRtnVal, so both the view and the
                ' copied table can be disposed.
                gTable.Dispose()
                gView = Nothing
                gTable = Nothing
            End If
        End If

        Return gRtnVal

    End Function

    ''' <summary>
    ''' Needs an exact match on all four columns; unlike GetFilteredConditions, rows with 0 in a
    ''' column are not treated as wildcards. Returns the first matching RefNo, or 0.
    ''' </summary>
    Public Shared Function TranslateStatement_OrdinalToRefNo(ByVal pPSCType As PSCType,
                                                             ByVal pConditionType As ConditionType,
                                                             ByVal pConditionOrdinal As Long,
                                                             ByVal pStatementOrdinal As Long) As Long
        Dim gRtnVal As Long = 0
        'Open a dataview over the QuantificationStatements table
        Dim gView As New DataView
        Dim gTable As DataTable
        Dim gFilter As String = String.Empty

        If m_FullSet Is Nothing Then Refresh()

        If m_SetUp Then
            gTable = Nothing

            If m_FullSet IsNot Nothing Then
                m_FullSet.TableName = "FullSet"

                gView.Table = m_FullSet

                ' CLng turns the enums into numbers. For example, PSCType 4, ConditionType 3 and
                ' ordinals 6 and 1 give PSCType = 4 AND ConditionType = 3 AND ConditionOrdinal = 6
                ' AND StatementOrdinal = 1.
                gFilter = String.Format("PSCType = {0} AND ConditionType = {1} AND ConditionOrdinal = {2} AND StatementOrdinal = {3}",
                                        CLng(pPSCType), CLng(pConditionType), CLng(pConditionOrdinal), CLng(pStatementOrdinal))

                gView.RowFilter = gFilter

                gTable = gView.ToTable

                If gTable IsNot Nothing AndAlso gTable.Rows.Count > 0 Then

                    gRtnVal = gTable(0)("RefNo")

                End If

                gView.Dispose()
                gTable.Dispose()
                gView = Nothing
                gTable = Nothing
            End If
        End If

        Return gRtnVal

    End Function

#End Region

    ''' <summary>
    ''' Matches the text against ShortStatement, XMLShortStatement and JSONShortStatement at once,
    ''' so any of the three forms resolves to the same RefNo. Returns 0 when nothing matches.
    ''' </summary>
    Public Shared Function TranslateStatement_CHStringToRefNo(ByVal pShortStatement As String,
                                                              ByVal ParentIsLLP As Boolean,
                                                              Optional ByVal pCompanyStatement As Boolean = False) As Long

        Dim gRtnVal As Long = 0
        Dim gView As New DataView
        Dim gTable As DataTable
        Dim gFilter As String = String.Empty

        If m_FullSet Is Nothing Then Refresh()

        If m_SetUp Then
            gTable = Nothing

            If m_FullSet IsNot Nothing Then
                m_FullSet.TableName = "FullSet"

                gView.Table = m_FullSet
                ' pCompanyStatement takes priority. When it is True the ConditionType is 5 and
                ' ParentIsLLP is ignored; otherwise the ConditionType is 2 for an LLP parent and 1
                ' for any other.
                If pCompanyStatement Then
                    gFilter = String.Format("(ShortStatement = '{0}' OR XMLShortStatement = '{1}' OR JSONShortStatement = '{2}') AND ConditionType = {3}",
                                        Replace(pShortStatement, "'", "''"), Replace(pShortStatement, "'", "''"), Replace(pShortStatement, "'", "''"), 5)
                Else
                    gFilter = String.Format("(ShortStatement = '{0}' OR XMLShortStatement = '{1}' OR JSONShortStatement = '{2}') AND ConditionType = {3}",
                                        Replace(pShortStatement, "'", "''"), Replace(pShortStatement, "'", "''"), Replace(pShortStatement, "'", "''"), IIf(ParentIsLLP, 2, 1))
                End If

                gView.RowFilter = gFilter

                gTable = gView.ToTable

                If gTable IsNot Nothing AndAlso gTable.Rows.Count > 0 Then
                    gRtnVal = gTable(0)("RefNo")
                End If

                gView.Dispose()
                gTable.Dispose()
                gView = Nothing
                gTable = Nothing
            End If
        End If

        Return gRtnVal

    End Function

    ''' <summary>
    ''' Same three-column text match, restricted to PSCType 4 with no ConditionType test, so the
    ''' first matching row of any condition type gives the RefNo. The single {0} placeholder is
    ''' reused for all three columns.
    ''' </summary>
    Public Shared Function TranslateStatement_StatementOnly_CHStringToRefNo(ByVal pShortStatement As String) As Long

        Dim gRtnVal As Long = 0
        Dim gView As New DataView
        Dim gTable As DataTable
        Dim gFilter As String = String.Empty

        If m_FullSet Is Nothing Then Refresh()

        If m_SetUp Then
            gTable = Nothing

            If m_FullSet IsNot Nothing Then
                m_FullSet.TableName = "FullSet"

                gView.Table = m_FullSet

                gFilter = String.Format("(ShortStatement = '{0}' OR XMLShortStatement = '{0}' OR JSONShortStatement = '{0}') AND PSCType = 4 ",
                                        Replace(pShortStatement, "'", "''"))

                gView.RowFilter = gFilter

                gTable = gView.ToTable

                If gTable IsNot Nothing AndAlso gTable.Rows.Count > 0 Then
                    gRtnVal = gTable(0)("RefNo")
                End If

                gView.Dispose()
                gTable.Dispose()
                gView = Nothing
                gTable = Nothing
            End If
        End If

        Return gRtnVal

    End Function

    Public Shared Function TranslateStatement_CHStringToStatusRefNo(ByVal pShortStatement As String) As Long

        Dim gRtnVal As Long = 0
        Dim gView As New DataView
        Dim gTable As DataTable
        Dim gFilter As String = String.Empty

        If m_FullSet Is Nothing Then Refresh()

        If m_SetUp Then
            gTable = Nothing

            If m_FullSet IsNot Nothing Then
                m_FullSet.TableName = "FullSet"

                gView.Table = m_FullSet

                ' Underscores become spaces for the ShortStatement comparison only; the XML and
                ' JSON forms are compared with the text as given. For A_B, the filter looks for
                ' ShortStatement 'A B' or an XML or JSON form 'A_B'. A Nothing argument throws at
                ' this call.
                Dim gStatus As String = pShortStatement.Replace("_"c, " "c)

                ' Only ConditionType 6 rows are considered.
                gFilter = String.Format("(ShortStatement = '{0}' OR XMLShortStatement = '{1}' OR JSONShortStatement = '{2}') AND ConditionType = 6",
                                        Replace(gStatus, "'", "''"), Replace(pShortStatement, "'", "''"), Replace(pShortStatement, "'", "''"))

                gView.RowFilter = gFilter

                gTable = gView.ToTable

                If gTable IsNot Nothing AndAlso gTable.Rows.Count > 0 Then
                    gRtnVal = gTable(0)("RefNo")
                End If

                gView.Dispose()
                gTable.Dispose()
                gView = Nothing
                gTable = Nothing
            End If
        End If

        Return gRtnVal

    End Function

    Public Shared Function TranslateStatement_CHStringToStatementOrdinal(ByVal pShortStatement As String) As Long

        Dim gRtnVal As Long = 0
        Dim gView As New DataView
        Dim gTable As DataTable
        Dim gFilter As String = String.Empty

        If m_FullSet Is Nothing Then Refresh()

        If m_SetUp Then
            gTable = Nothing

            If m_FullSet IsNot Nothing Then
                m_FullSet.TableName = "FullSet"

                gView.Table = m_FullSet

                ' There is no type filter at all: the text may match a row of any PSCType or
                ' ConditionType, and the first matching row in the copy decides the result.
                gFilter = String.Format("(ShortStatement = '{0}' OR XMLShortStatement = '{1}' OR JSONShortStatement = '{2}')",
                                        Replace(pShortStatement, "'", "''"), Replace(pShortStatement, "'", "''"), Replace(pShortStatement, "'", "''"))

                gView.RowFilter = gFilter

                gTable = gView.ToTable

                If gTable IsNot Nothing AndAlso gTable.Rows.Count > 0 Then
                    If gTable(0)("ConditionOrdinal") = 7 Then
                        'this is a combined condition that corresponds to two entries in the log, so we need to return a "false" perfect ordinal for it
                        gRtnVal = 3
                    Else
                        gRtnVal = gTable(0)("StatementOrdinal")
                    End If

                End If

                gView.Dispose()
                gTable.Dispose()
                gView = Nothing
                gTable = Nothing
            End If
        End If

        Return gRtnVal

    End Function

    Public Shared Function PostFixStatusRefNo(ByVal pStatusRefNo) As Long
        ' pStatusRefNo has no declared type, so it arrives as Object and the Case values are
        ' compared with it late-bound. 60 gives 52, 59 gives 53, 58 gives 51 and 56 gives 50. Any
        ' other value, 57 included, comes back unchanged. The four mapped inputs are PSCStatus
        ' values that GetRegisterSimpleState tests.
        Select Case pStatusRefNo
            Case 60
                Return 52
            Case 59
                Return 53
            Case 58
                Return 51
            Case 56
                Return 50
            Case Else
                Return pStatusRefNo
        End Select
    End Function

#Region "Get history statement log information for companies and PSCs, and delete, withdraw and reset statements"

    '-------------------------------------------------------------------------------------------
    '   Purpose:    Get a dataset of elements that make up the past history of a company's
    '               PSC status
    '
    '   Parameters: pCompanyRefNo       IN      Company reference number
    '               pErrored            OUT     True if error occurs on retrieving data
    '
    '   History:    24 Mar 13   Created
    '-------------------------------------------------------------------------------------------
    Public Shared Function GetPSCStatementsFromHistory(ByVal pCompanyRefNo As Long, ByRef pErrored As Boolean) As DataTable

        'NOTE: For use with the Risk Summary 27 Mar 2013

        Const CACHE = "SELECT QSL.RefNo, QSL.StatementOrdinal AS [Statement], QSL.DateFrom, QSL.DateTo, QSL.DateSubmitted " &
                      "FROM PSC_QuantificationStatementLog AS QSL "

        ' Assigning to the function name sets the return value. The rows are the company's own log
        ' entries with ConditionOrdinal 6, ConditionType 3 and PSCType 4, with StatementOrdinal
        ' exposed under the name Statement.
        Try
            GetPSCStatementsFromHistory = Dac.ExecDataTable(CACHE & _
                String.Format("WHERE (((QSL.CompanyRefNo) = {0}) AND ((QSL.ConditionOrdinal) = 6) AND ((QSL.ConditionType) = 3) AND ((QSL.PSCType) = 4))", pCompanyRefNo))

            ' pErrored is set to False only on a non-null result. If ExecDataTable returns Nothing
            ' without throwing, the caller's value of pErrored is left unchanged.
            If GetPSCStatementsFromHistory IsNot Nothing Then
                pErrored = False
            End If

        Catch ex As Exception
            ' The error is swallowed; the caller gets Nothing with pErrored True.
            GetPSCStatementsFromHistory = Nothing
            pErrored = True

        End Try

    End Function
    '-------------------------------------------------------------------------------------------
    '   Purpose:    Get a dataset of all statements held for a company and its officers
    '
    '   Parameters: pCompanyRefno       IN      Company reference number
    '               pErrored            OUT     True if error occurs on retrieving data
    '
    '-------------------------------------------------------------------------------------------
    Public Shared Function GetPSCHistory(ByVal pCompanyRefno As Long, ByRef pErrored As Boolean) As DataTable

        Try
            ' The first SELECT takes log rows filed directly against the company, labelled Company
            ' Statement when ConditionOrdinal is 8 and Unidentified otherwise. The second takes
            ' rows of the company's type 9 officers, labelled with PersonName. Both inner-join
            ' PSC_QuantificationStatements on all four key columns, so a log row with no matching
            ' statement definition is left out. UNION drops rows identical in every column, and
            ' ORDER BY sorts the combined set by DateFrom.
            GetPSCHistory = Dac.ExecDataTable _
                ("SELECT Q1.RefNo, Q1.CompanyRefNo, Q1.CVOfficerRefNo, Q1.PSCType, Q1.ConditionType, Q1.ConditionOrdinal, " &
                "Q1.StatementOrdinal, Q1.DateFrom, Q1.DateTo, Q1.DateSubmitted, Q1.Active,QS1.Statement AS FullStatement, iif(Q1.ConditionOrdinal = 8, 'Company Statement','Unidentified') AS [OfficerName] " &
                "FROM PSC_QuantificationStatementLog AS Q1 INNER JOIN PSC_QuantificationStatements AS QS1 ON " &
                "(Q1.PSCType = QS1.PSCType) AND (Q1.StatementOrdinal = QS1.StatementOrdinal) AND (Q1.ConditionOrdinal = QS1.ConditionOrdinal) AND (Q1.ConditionType = QS1.ConditionType) " &
                String.Format("WHERE Q1.[CompanyRefNo] = {0} ", pCompanyRefno) &
                "UNION " &
                "SELECT Q2.RefNo, Q2.CompanyRefNo, Q2.CVOfficerRefNo, Q2.PSCType, Q2.ConditionType, Q2.ConditionOrdinal, " &
                "Q2.StatementOrdinal, Q2.DateFrom, Q2.DateTo, Q2.DateSubmitted, Q2.Active, QS2.Statement AS FullStatement, CV.PersonName AS [OfficerName] " &
                "FROM (PSC_QuantificationStatementLog AS Q2 INNER JOIN CVOfficers AS CV ON Q2.CVOfficerRefNo = CV.CVOfficerID) INNER JOIN PSC_QuantificationStatements AS QS2 " &
                "ON (Q2.StatementOrdinal = QS2.StatementOrdinal) AND (Q2.ConditionOrdinal = QS2.ConditionOrdinal) AND (Q2.ConditionType = QS2.ConditionType) AND (Q2.PSCType = QS2.PSCType) " &
                String.Format("WHERE CV.[CompanyID] = {0} AND CV.[OfficerTypeID] = 9 ORDER BY [DateFrom]", pCompanyRefno))

            If GetPSCHistory IsNot Nothing Then
                pErrored = False
            End If

        Catch ex As Exception
            GetPSCHistory = Nothing
            pErrored = True

        End Try

    End Function

#Region "Determining whether a company's PSC register is empty"

    ''' <summary>
    ''' Rebuilds m_AllRegisters and returns True. On any error it empties the cache and returns
    ''' False without rethrowing. It is the one place the cache is rebuilt; GetRegisterSimpleState
    ''' calls it only when the cache is Nothing.
    ''' </summary>
    Public Shared Function GetAllRegisters() As Boolean


        Dim gRtnVal As Boolean


        gRtnVal = False
        Try
            ' The first SELECT gives codes for active company log rows with a nonzero
            ' StatementOrdinal and either ConditionOrdinal 8, or ConditionOrdinal 6 with
            ' StatementOrdinal 1. The code is -3 for ordinal 6; otherwise it is -1 when
            ' StatementOrdinal is 1 and -2 when it is not. The second SELECT adds the PSCStatus of
            ' each type 9 officer whose DateResigned is not a date. UNION ALL keeps both sets
            ' whole, so a company can have several rows.
            m_AllRegisters = Dac.ExecDataTable(
                "SELECT distinct Q1.CompanyRefNo, iif(Q1.ConditionOrdinal = 6,-3, iif(Q1.StatementOrdinal = 1, '-1','-2')) as PSCSTATUS " &
                " FROM PSC_QuantificationStatementLog as Q1 " &
                " WHERE Q1.CompanyRefNo <>0 AND Q1.Active <> 0 and StatementOrdinal <> 0 and (Q1.ConditionOrdinal = 8 or (Q1.ConditionOrdinal = 6 and Q1.StatementOrdinal =1 )) " &
                " UNION ALL" &
                " SELECT distinct CV.CompanyID AS CompanyRefNo,CV.PSCStatus FROM CVOFFICERS as cv WHERE CV.OfficerTypeID=9" &
                " and not isdate(DateResigned)")
            gRtnVal = True

        Catch ex As Exception
            m_AllRegisters = Nothing
            gRtnVal = False
        End Try

        Return gRtnVal


    End Function

    ''' <summary>
    ''' Reduces a company's rows in m_AllRegisters to one label. Any negative code wins, read from
    ''' the first such row: -3 gives Unconfirmed, -2 Investigating and -1 No PSCs. Otherwise officer
    ''' statuses are tested in the fixed order 56, 58, 60, 59, 57, and the first one present
    ''' decides. For example, a company with officers at 57 and 59 gets Unconfirmed changes. No
    ''' rows, none of these values or a failed cache load all give an empty string.
    ''' </summary>
    Public Shared Function GetRegisterSimpleState(ByVal CompanyRefNo As Long) As String


        Dim gView As New DataView
        Dim gTable As DataTable
        Dim gFilter As String = String.Empty
        Dim StatusFiler As String = String.Empty
        Dim OtherTable As DataTable
        Dim rtnStatus As String = String.Empty

        gTable = Nothing
        ' Loads the register cache on first use only; later calls reuse it, so states change only
        ' after GetAllRegisters runs again.
        If m_AllRegisters Is Nothing Then GetAllRegisters()

        If m_AllRegisters IsNot Nothing Then
            'Set the dataview to look at the main table with a filter
            m_AllRegisters.TableName = "RegSet"
            gView.Table = m_AllRegisters

            'first check if the company is cases 2 or 4  (both approximately return Unconfrimed)
            StatusFiler = String.Format("CompanyRefNo = {0}", CInt(CompanyRefNo))


            'CASE 1
            gFilter = StatusFiler & " AND PSCStatus  < 0 "
            ' No sort is applied, so a company with more than one negative code gets whichever
            ' code the copied table lists first.
            gView.RowFilter = gFilter
            gTable = gView.ToTable
            If gTable IsNot Nothing AndAlso gTable.Rows.Count > 0 Then
                Dim StatItem = gTable(0)("PSCSTATUS")
                Select Case StatItem
                    Case -3
                        rtnStatus = "Unconfirmed"
                    Case -2
                        rtnStatus = "Investigating"
                    Case -1
                        rtnStatus = "No PSCs"
                End Select
            Else
                gFilter = StatusFiler
                gView.RowFilter = Nothing
                gView.RowFilter = gFilter
                OtherTable = gView.ToTable
                ' No rows at all means the company has neither qualifying log entries nor
                ' unresigned type 9 officers, reported as an empty string.
                If OtherTable Is Nothing Or OtherTable.Rows.Count = 0 Then
                    rtnStatus = ""
                Else
                    'officers only but possibly empty -- please note that against expectations a restrictions may list 0 active officers
                    gFilter = StatusFiler & " AND PSCStatus =56"
                    gView.RowFilter = Nothing
                    gView.RowFilter = gFilter
                    OtherTable = gView.ToTable
                    ' Each later test runs only when the earlier codes were absent, which sets the
                    ' priority between the statuses.
                    If OtherTable IsNot Nothing And OtherTable.Rows.Count > 0 Then
                        rtnStatus = "Unconfirmed"
                    Else
                        gFilter = StatusFiler & " AND PSCStatus =58"
                        gView.RowFilter = Nothing
                        gView.RowFilter = gFilter
                        OtherTable = gView.ToTable
                        If OtherTable IsNot Nothing And OtherTable.Rows.Count > 0 Then
                            rtnStatus = "Awaiting Response"
                        Else
                            gFilter = StatusFiler & " AND PSCStatus =60"
                            gView.RowFilter = Nothing
                            gView.RowFilter = gFilter
                            OtherTable = gView.ToTable
                            If OtherTable IsNot Nothing And OtherTable.Rows.Count > 0 Then
                                rtnStatus = "Restrictions issued"
                            Else
                                gFilter = StatusFiler & " AND PSCStatus = 59 "
                                gView.RowFilter = Nothing
                                gView.RowFilter = gFilter
                                OtherTable = gView.ToTable
                                If OtherTable IsNot Nothing And OtherTable.Rows.Count > 0 Then
                                    rtnStatus = "Unconfirmed changes"
                                Else
                                    gFilter = StatusFiler & " AND PSCStatus = 57 "
                                    gView.RowFilter = Nothing
                                    gView.RowFilter = gFilter
                                    OtherTable = gView.ToTable
                                    If OtherTable IsNot Nothing And OtherTable.Rows.Count > 0 Then
                                        rtnStatus = "Confirmed"
                                    End If
                                End If
                            End If
                        End If
                    End If

                End If

            End If

            gView.Dispose()
        End If

        gTable = Nothing
        OtherTable = Nothing


        Return rtnStatus


    End Function

    '-------------------------------------------------------------------------------------------
    '   Purpose:    Reset the PSC register state of a company
    '
    '   Parameters: pCompanyRefNo       IN      Company reference number
    '-------------------------------------------------------------------------------------------
    Public Shared Function ResetCompanyPSCStatement(ByVal pCompanyRefNo As Long) As Boolean

        ' Clears both register columns on the company's ClientStore row. Unlike the other update
        ' methods, this one swallows an error and reports it only as False.
        ResetCompanyPSCStatement = False
        Try
            Dac.ExecNonQuery(
                String.Format("UPDATE [ClientStore] SET [PSCRegisterState] = Null, [PSCRegisterLastChanged] = Null WHERE RefNo = {0}", pCompanyRefNo))
            ResetCompanyPSCStatement = True
        Catch ex As Exception
            ResetCompanyPSCStatement = False
        End Try

    End Function

    '-------------------------------------------------------------------------------------------
    '   Purpose:    Sets the date of the DateTo field of the Active statement
    '               for the company to the date passed in
    '
    '   Parameters: pCompanyRefNO       IN      Company reference
    '               pDateTo             IN      Date of the official correspondence
    '               pStaff              IN      Staff member who authorised the change
    '-------------------------------------------------------------------------------------------
    Public Shared Function SetCurrentPSCCompanyStatementDateTo(ByVal pCompanyRefNo As Long,
                                                               ByVal pDateTo As Date,
                                                               ByVal pStaff As String) As Boolean

        Dim gRtnVal As Boolean = False
        ' Closes the company's rows with Active = -1 and ConditionType 5, recording who withdrew
        ' them and today's date. Returns True or throws.
        Const sql As String = "UPDATE [PSC_QuantificationStatementLog] SET [Active] = 0, [DateTo] = @DT, [StaffWithdrawn] = @SW, [DateWithdrawn] = @DW " &
                               "WHERE [Active] = -1 AND [ConditionType] = 5 AND [CompanyRefNo] = @CREF"
        Dim gParam(3) As System.Data.Common.DbParameter

        Try
            ' DateTo is passed as a Date value, while DateWithdrawn goes as text in m_DateFormat,
            ' as in the officer versions.
            gParam(0) = Parameter("@DT", pDateTo)
            gParam(1) = Parameter("@SW", pStaff)
            gParam(2) = Parameter("@DW", Format(Date.Today, m_DateFormat))
            gParam(3) = Parameter("@CREF", pCompanyRefNo)

            ExecNonQueryParam(sql, gParam)

            gRtnVal = True

        Catch ex As Exception
            gRtnVal = False
            Throw

        End Try

        Return gRtnVal

    End Function

    '-------------------------------------------------------------------------------------------
    '   Purpose:    Determine whether a company has an active company statement
    '
    '   Parameters: pCompanyRefNo       IN      Company reference number
    '
    '   Returns:    True        - Company has an active company statement
    '               False       - Company does not have a company or other statement
    '
    '   History:    12 Jun 12   Created
    '-------------------------------------------------------------------------------------------
    Public Shared Function HasActiveCompanyStatement(ByVal pCompanyRefNo As Long) As Boolean

        ' Only the first row returned is checked, and with no ORDER BY the database decides which
        ' active ConditionType 5 row that is. A null or zero StatementOrdinal counts as no active
        ' statement.
        Const sql As String = "SELECT [RefNo],[StatementOrdinal] FROM [PSC_QuantificationStatementLog] WHERE [Active] = -1 AND [ConditionType] = 5 AND [CompanyRefNo] = @CRefNo"
        Dim gParam(0) As System.Data.Common.DbParameter
        Dim gRow As System.Data.DataRow

        HasActiveCompanyStatement = False
        Try

            gParam(0) = Parameter("@CRefNo", pCompanyRefNo)
            gRow = ExecuteFirstDataRow(sql, gParam)

            If gRow IsNot Nothing AndAlso Not NzLong(gRow("StatementOrdinal"), 0) = 0 Then
                HasActiveCompanyStatement = True
            End If

        Catch ex As Exception
            HasActiveCompanyStatement = False
            Throw
        End Try

    End Function
    '-------------------------------------------------------------------------------------------
    '   Purpose:    Determine the company status of a company
    '
    '   Parameters: pCompanyRefNo       IN      Company reference number
    '
    '   Returns:    0           - No active company statement
    '               pos long    - Company has active company statement
    '-------------------------------------------------------------------------------------------
    Public Shared Function CurrentCompanyStatement(ByVal pCompanyRefNo As Long) As Long

        ' Returns the StatementOrdinal of the first active ConditionType 5 row, or 0 when none
        ' exists or the value is null. On an error the 0 is set but the exception is rethrown, so
        ' the caller sees the exception.
        Const sql As String = "SELECT [StatementOrdinal] FROM [PSC_QuantificationStatementLog] WHERE [Active] = -1 AND [ConditionType] = 5 AND [CompanyRefNo] = @CRefNo"
        Dim gParam(0) As System.Data.Common.DbParameter
        Dim gRow As System.Data.DataRow

        CurrentCompanyStatement = 0
        Try

            gParam(0) = Parameter("@CRefNo", pCompanyRefNo)
            gRow = ExecuteFirstDataRow(sql, gParam)

            If gRow IsNot Nothing Then
                CurrentCompanyStatement = NzLong(gRow("StatementOrdinal"), 0)
            End If

        Catch ex As Exception
            CurrentCompanyStatement = 0
            Throw
        End Try

    End Function
    '-------------------------------------------------------------------------------------------
    '   Purpose:    Deletes a statement log entry
    '
    '-------------------------------------------------------------------------------------------
    Public Shared Function DeletePSCStatement(ByVal pPSCStatementRefNo As Long) As Boolean

        ' Removes the row outright rather than marking it inactive as the withdraw methods do. The
        ' affected row count is not read, so a RefNo that does not exist still returns True.
        Const sql As String = "DELETE FROM [PSC_QuantificationStatementLog] WHERE [Refno] = @SREF"
        Dim gParam(0) As System.Data.Common.DbParameter

        Try
            gParam(0) = Parameter("@SREF", pPSCStatementRefNo)
            ExecNonQueryParam(sql, gParam)
            DeletePSCStatement = True
        Catch ex As Exception
            'If there's an error, then exit
            DeletePSCStatement = False
            Throw
        End Try

    End Function

    '-------------------------------------------------------------------------------------------
    '   Purpose:    Determine whether a company has any PSCs currently
    '
    '   Parameters: pCompanyRefNo       IN      Company reference number
    '
    '   Returns:    True        - Company has active PSCs
    '               False       - Company does not have active PSCs
    '
    '-------------------------------------------------------------------------------------------
    Public Shared Function HasPSCs(ByVal pCompanyRefNo As Long) As Boolean

        ' Counts every type 9 officer of the company with no DateResigned test, so resigned
        ' officers still make this True, unlike the register cache built by GetAllRegisters.
        Dim gSQL As String = String.Format("SELECT Count(*) AS CCV FROM [CVOfficers] WHERE [OfficerTypeID] = 9 AND [CompanyID] = {0}", pCompanyRefNo)
        Dim gRow As System.Data.DataRow

        HasPSCs = False
        Try

            ' The company number is already written into the SQL text, so no parameter array is
            ' passed.
            gRow = ExecuteFirstDataRow(gSQL, Nothing)
            If gRow IsNot Nothing Then
                HasPSCs = (NzLong(gRow("CCV"), 0) > 0)
            End If

        Catch ex As Exception
            'If there's an error, then exit
            HasPSCs = False
            Throw
        End Try
    End Function

    '-------------------------------------------------------------------------------------------
    '   Purpose:    Determine whether a company has any PSC statements at all
    '
    '   Parameters: pCompanyRefNo       IN      Company reference number
    '
    '   Returns:    True        - Company has active PSC statements
    '               False       - Company does not have active PSC statements
    '
    '   History:    28 Mar 13 Created
    '-------------------------------------------------------------------------------------------
    Public Shared Function HasPSCStatements(ByVal pCompanyRefNo As Long) As Boolean

        ' Counts the same active ConditionType 5 rows that HasActiveCompanyStatement reads, but
        ' any row counts here, including one whose StatementOrdinal is 0 or null.
        Const sql As String = "SELECT Count([RefNo]) AS CPSC FROM [PSC_QuantificationStatementLog] WHERE [Active] = -1 AND [ConditionType] = 5 AND [CompanyRefNo] = @CRefNo"
        Dim gParam(0) As System.Data.Common.DbParameter
        Dim gRow As System.Data.DataRow

        HasPSCStatements = False
        Try

            gParam(0) = Parameter("@CRefNo", pCompanyRefNo)
            gRow = ExecuteFirstDataRow(sql, gParam)

            If gRow IsNot Nothing Then
                HasPSCStatements = (NzLong(gRow("CPSC"), 0) > 0)
            End If

        Catch ex As Exception
            'If there's an error, then exit
            HasPSCStatements = False
            Throw
        End Try
    End Function
    '------------------------------------------------------------------------------------
    '   Purpose:    Determine whether a company's PSC register is empty, i.e. currently
    '               has no elements at all - this is important in case the register
    '               line in the company header should be shown as empty
    '
    '   Returns:    True        - Company's register is empty
    '               False       - Company's register contains elements
    '
    '   History:    12 Jun 12   Created
    '               24 Jun 12   Changed to contain company statement
    '               16 Apr 13   Extended to check for PSC statements and PSCs
    '                           previously returned True erroneously
    '------------------------------------------------------------------------------------
    Public Shared Function PSCRegisterEmpty(ByVal pCompanyRefNo As Long) As Boolean

        'Default to a valid return
        PSCRegisterEmpty = True

        'If the company has a statement, PSCs or PSC statements the register is not empty
        If HasActiveCompanyStatement(pCompanyRefNo) OrElse HasPSCs(pCompanyRefNo) OrElse HasPSCStatements(pCompanyRefNo) Then
            ' OrElse stops at the first True, so for a company with an active company statement
            ' the officer and count queries are not run. Any of the three helpers can throw, and
            ' the exception passes through this function.
            PSCRegisterEmpty = False
        End If

    End Function

    '-------------------------------------------------------------------------------
    '   Purpose:    To determine whether a register is empty for a company that
    '               currently has a resolved status other than No PSCs Discovered
    '
    '   History:    04 Jun 13   Created
    '               11 Jun 13   Added filter for statements with no active timespan
    '
    '-------------------------------------------------------------------------------
    Public Shared Function PSCRegisterEmptyForCompany(ByVal pCompanyRefNo As Long) As Boolean
        'Default to a valid return
        Dim gRow As DataRow
        ' Starts True, so a missing result row reports the register as empty.
        PSCRegisterEmptyForCompany = True

        Try
            ' Counts active log rows with a positive StatementOrdinal that are filed against the
            ' company or belong to one of its type 9 officers. The LEFT JOIN keeps log rows with
            ' no officer, which the first branch needs. For example, one active officer row with
            ' StatementOrdinal 2 gives a count of 1 and a result of False.
            gRow = ExecuteFirstDataRow(
                "SELECT Count(PSC_QuantificationStatementLog.RefNo) AS [CRef] " &
                "FROM PSC_QuantificationStatementLog LEFT JOIN CVOfficers ON PSC_QuantificationStatementLog.CVOfficerRefNo = CVOfficers.CVOfficerID " &
                String.Format("WHERE (((PSC_QuantificationStatementLog.CompanyRefno)={0}) AND ((PSC_QuantificationStatementLog.Active)=True) AND ((PSC_QuantificationStatementLog.StatementOrdinal)>0)) ", pCompanyRefNo) &
                String.Format(" OR (((PSC_QuantificationStatementLog.Active)=True) AND ((CVOfficers.CompanyID)={0}) AND ((CVOfficers.OfficerTypeID)=9) AND ((PSC_QuantificationStatementLog.StatementOrdinal)>0))", pCompanyRefNo), Nothing)
            If gRow IsNot Nothing Then PSCRegisterEmptyForCompany = NzLong(gRow("CREF"), 0) = 0
        Catch ex As Exception
            Throw
        Finally
            gRow = Nothing
        End Try
    End Function

    '-------------------------------------------------------------------------------
    '   Purpose:    To determine whether a register ever had any statements or
    '               officers (for resignations). NOT to even take into account any
    '               withdrawn date
    '
    '   History:    04 Jun 13   Created
    '               11 Jun 13   Added filter for statements without active timespan
    '-------------------------------------------------------------------------------
    Public Shared Function PSCRegisterForCompanyHadEntries(ByVal pCompanyRefNo As Long) As Boolean
        'Default to a valid return
        Dim gRow As DataRow
        ' Starts True, so a missing result row is read as the register having had entries.
        PSCRegisterForCompanyHadEntries = True

        Try
            ' Same count as PSCRegisterEmptyForCompany without the Active test, so withdrawn and
            ' inactive rows count as past entries; rows with a zero ordinal still do not.
            gRow = ExecuteFirstDataRow(
                "SELECT Count(PSC_QuantificationStatementLog.RefNo) AS [CRef] " &
                "FROM PSC_QuantificationStatementLog LEFT JOIN CVOfficers ON PSC_QuantificationStatementLog.CVOfficerRefNo = CVOfficers.CVOfficerID " &
                String.Format("WHERE (((PSC_QuantificationStatementLog.CompanyRefno)={0}) AND ((PSC_QuantificationStatementLog.StatementOrdinal)>0)) ", pCompanyRefNo) &
                String.Format(" OR (((CVOfficers.CompanyID)={0}) AND ((CVOfficers.OfficerTypeID)=9) AND ((PSC_QuantificationStatementLog.StatementOrdinal)>0))", pCompanyRefNo), Nothing)
            If gRow IsNot Nothing Then PSCRegisterForCompanyHadEntries = NzLong(gRow("CREF"), 0) > 0
        Catch ex As Exception
            Throw
        Finally
            gRow = Nothing
        End Try
    End Function


    '-------------------------------------------------------------------------------
    '   Purpose:    Provides the latest withdrawn date from the register for a
    '               company.
    '
    '   Returns:    The date/datetime, or nothing if none is found
    '   History:    04 Jun 13   Created
    '               11 Jun 13   Added filter for officers without active timespan
    '
    '-------------------------------------------------------------------------------
    Public Shared Function PSCRegisterForCompanyMaxWithdrawnDate(ByVal pCompanyRefNo As Long) As Date
        'Default to a valid return
        Dim gRow As DataRow
        PSCRegisterForCompanyMaxWithdrawnDate = Nothing

        Try
            ' Takes the latest DateWithdrawn over the same set of rows that
            ' PSCRegisterForCompanyHadEntries counts.
            gRow = ExecuteFirstDataRow(
                "SELECT Max([DateWithdrawn]) AS MWD " &
                "FROM PSC_QuantificationStatementLog LEFT JOIN CVOfficers ON PSC_QuantificationStatementLog.CVOfficerRefNo = CVOfficers.CVOfficerID " &
                String.Format("WHERE (((PSC_QuantificationStatementLog.CompanyRefno)={0}) AND ((PSC_QuantificationStatementLog.StatementOrdinal)>0)) ", pCompanyRefNo) &
                String.Format(" OR (((CVOfficers.CompanyID)={0}) AND ((CVOfficers.OfficerTypeID)=9) AND ((PSC_QuantificationStatementLog.StatementOrdinal)>0))", pCompanyRefNo), Nothing)
            ' A null Max, when no matching row has a withdrawal date, gives Date.MinValue, which
            ' is also the Nothing start value. Callers therefore compare the result with
            ' Date.MinValue for both cases.
            If gRow IsNot Nothing Then PSCRegisterForCompanyMaxWithdrawnDate = NzDate(gRow("MWD"), Date.MinValue)
        Catch ex As Exception
            Throw
        Finally
            gRow = Nothing
        End Try
    End Function


    '-------------------------------------------------------------------------------
    '   Purpose:    To set all PSC statements for a company submitted.
    '   Parameters: Returns TRUE if successful, FALSE if an error occurs
    '
    '   History:    15 Jun 2013 Created
    '
    '   Notes:      This function operates in three parts:
    '               (1) First, the active company statement, if any, is set submitted
    '               (2) Then, any statements directly for a company, ie not belonging
    '                   to a company officer, are set submitted
    '               (3) Then, the statements for any officer of that company are set
    '                   submitted.
    '
    '-------------------------------------------------------------------------------
    Public Shared Function SetAllToSubmitted(ByVal CompanyRefNo As Long) As Boolean
        ' Each step commits on its own. A later step that throws leaves the earlier updates
        ' applied. SetAllPSCConditionsToSubmitted also returns True for a company with no type 9
        ' officers.
        SetAllToSubmitted = False
        ' Each helper returns True or throws, so this returns True or passes on the first helper's
        ' exception. The If tests only matter if a helper returns False.
        SetAllToSubmitted = SetCurrentCompanyStatementToSubmitted(CompanyRefNo)

        If SetAllToSubmitted Then
            SetAllToSubmitted = SetUnidentifiedStatementsToSubmitted(CompanyRefNo)

            If SetAllToSubmitted Then
                SetAllToSubmitted = SetAllPSCConditionsToSubmitted(CompanyRefNo)
            End If
        End If
    End Function

    '-------------------------------------------------------------------------------
    '   Purpose:    To set the current company statement for a company as submitted
    '               Please note that withdrawn company statements often have the
    '               same DateFrom and DateTo field, so the "Active" status is
    '               needed to identify an active statement
    '
    '   Parameters: Returns TRUE if successful, FALSE if an error occurs during
    '               the retrieval of data
    '
    '   History:    15 Jun 2013 Created
    '
    '-------------------------------------------------------------------------------
    Public Shared Function SetCurrentCompanyStatementToSubmitted(ByVal CompanyRefNo As Long) As Boolean

        SetCurrentCompanyStatementToSubmitted = False
        Dim gParam(1) As System.Data.Common.DbParameter

        Try
            ' Stamps today's date on the company's active ConditionType 5, ConditionOrdinal 8 rows
            ' that have no DateSubmitted yet. Earlier submission dates are kept, and running it
            ' again the same day changes nothing. Active <> 0 accepts any nonzero flag, not just
            ' -1.
            Const cSQL = "UPDATE [PSC_QuantificationStatementLog] SET [DateSubmitted] = @SD " &
                            "WHERE [CompanyRefNo] = @CREF AND [Active] <> 0 AND [ConditionType] = 5 " &
                            "AND [ConditionOrdinal] = 8 AND [DateSubmitted] Is Null"
            ' The date-only format stores today with no time part.
            gParam(0) = Parameter("@SD", Format(Date.Today, "yyyy-MM-dd"))
            gParam(1) = Parameter("@CREF", CompanyRefNo)

            ExecNonQueryParam(cSQL, gParam)

            SetCurrentCompanyStatementToSubmitted = True

        Catch ex As Exception
            SetCurrentCompanyStatementToSubmitted = False
            Throw

        End Try
    End Function

    '-------------------------------------------------------------------------------
    '   Purpose:    To set the unidentified statements for a company as submitted
    '   Parameters: Returns TRUE if successful, FALSE if an error occurs during
    '               the retrieval of data
    '
    '   History:    15 Jun 2013 Created
    '-------------------------------------------------------------------------------
    Public Shared Function SetUnidentifiedStatementsToSubmitted(ByVal CompanyRefNo As Long) As Boolean

        SetUnidentifiedStatementsToSubmitted = False
        Dim gParam(1) As System.Data.Common.DbParameter

        Try
            ' Same stamping for active rows with ConditionOrdinal 6 and StatementOrdinal 1, the
            ' combination GetAllRegisters reports as -3, narrowed here to ConditionType 3.
            Const cSQL = "UPDATE [PSC_QuantificationStatementLog] SET [DateSubmitted] = @SD " &
                            "WHERE [CompanyRefNo] = @CREF AND [Active] <> 0 AND [ConditionType] = 3 " &
                            "AND [ConditionOrdinal] = 6 AND [StatementOrdinal] = 1 AND [DateSubmitted] Is Null"
            gParam(0) = Parameter("@SD", Format(Date.Today, "yyyy-MM-dd"))
            gParam(1) = Parameter("@CREF", CompanyRefNo)

            ExecNonQueryParam(cSQL, gParam)

            SetUnidentifiedStatementsToSubmitted = True

        Catch ex As Exception
            SetUnidentifiedStatementsToSubmitted = False
            Throw

        End Try
    End Function

    '-------------------------------------------------------------------------------
    '   Purpose:    To set the statements for a company's officers as submitted
    '               ###At this stage, this function only sets the statements
    '                  for active officers as submitted.
    '   Parameters: Returns TRUE if successful, FALSE if an error occurs during
    '               the retrieval of data
    '
    '   History:    15 Jun 2013 Created
    '-------------------------------------------------------------------------------
    Public Shared Function SetAllPSCConditionsToSubmitted(ByVal CompanyRefNo As Long) As Boolean
        Dim gTable As DataTable
        SetAllPSCConditionsToSubmitted = False
        Dim gParam(0) As System.Data.Common.DbParameter

        Try
            ' Selects every type 9 officer of the company with no resignation test; the Active
            ' test in the update applies to the statements, not the officers.
            Const cSQL = "SELECT [CVOfficerID] FROM CVOfficers WHERE [CompanyID] = @CREF AND [OfficerTypeID] = 9"
            gParam(0) = Parameter("@CREF", CompanyRefNo)

            gTable = ExecuteDataTable(cSQL, gParam)

            If gTable IsNot Nothing AndAlso gTable.Rows.Count > 0 Then
                For Each gRow As DataRow In gTable.Rows
                    ' One UPDATE per officer, with the date and officer id written into the SQL
                    ' text. Each runs as its own statement, so an error partway leaves the
                    ' officers already processed stamped.
                    ExecNonQuery("UPDATE [PSC_QuantificationStatementLog] SET [DateSubmitted] = '" & Format(Date.Today, "yyyy-MM-dd") & "' " &
                                 "WHERE [CVOfficerRefNo] = " & gRow("CVOfficerID") & " AND [Active] <> 0 AND [DateSubmitted] Is Null")
                Next
            End If
            ' Also True when the company has no type 9 officers, as nothing failed.
            SetAllPSCConditionsToSubmitted = True

        Catch ex As Exception
            SetAllPSCConditionsToSubmitted = False
            Throw

        End Try


    End Function

    '-------------------------------------------------------------------------------
    '   Purpose:    To set the conditions for an individual PSC as submitted
    '   Parameters: Returns TRUE if successful, FALSE if an error occurs during
    '               the retrieval of data
    '
    '   History:    15 Jun 2013 Created
    '-------------------------------------------------------------------------------
    Public Shared Function SetPSCConditionsToSubmitted(ByVal PSCRefNo As Long) As Boolean
        SetPSCConditionsToSubmitted = False
        Dim gParam(1) As System.Data.Common.DbParameter

        Try
            ' The single-officer form of the loop in SetAllPSCConditionsToSubmitted: every active,
            ' unsubmitted row for the officer, of any condition type, gets today's date.
            Const cSQL = "UPDATE [PSC_QuantificationStatementLog] SET [DateSubmitted] = @SD " &
                         "WHERE [CVOfficerRefNo] = @CREF AND [Active] <> 0 AND [DateSubmitted] Is Null"
            gParam(0) = Parameter("@SD", Format(Date.Today, "yyyy-MM-dd"))
            gParam(1) = Parameter("@CREF", PSCRefNo)

            ExecNonQueryParam(cSQL, gParam)

            SetPSCConditionsToSubmitted = True

        Catch ex As Exception
            SetPSCConditionsToSubmitted = False
            Throw

        End Try
    End Function

#End Region



    '-------------------------------------------------------------------------------------------
    '   Purpose:    Clears the active flag on a log statement and sets its DateTo to today
    '
    '   Parameters: pLogRefNo       IN      Log reference number of statement to withdraw
    '               OfficerKey      IN      Officer key to assign to the withdrawn statement
    '
    '   History:    22 Jun 12   Created
    '               25 Feb 13   Added optional officerkey for clearing
    '                           officer statements whose details have been
    '                           migrated into offbasic
    '-------------------------------------------------------------------------------------------
    Public Shared Function WithdrawStatementInLog(ByVal pLogRefNo As Long, Optional ByVal OfficerKey As Long = 0) As Boolean

        ' Marks one log row inactive, with today at midnight as DateTo, whatever its current
        ' Active value. Unlike the officer and company withdraw methods, it leaves StaffWithdrawn
        ' and DateWithdrawn unchanged.
        WithdrawStatementInLog = False
        Dim gParam() As System.Data.Common.DbParameter
        Dim gSQL As String
        Try

            ' A nonzero OfficerKey adds the CVOfficerRefNo assignment and a third parameter; 0
            ' leaves the row's officer reference as it is.
            If OfficerKey <> 0 Then
                'Also set the officer reference on the statement
                ReDim gParam(2)
                gSQL = "UPDATE [PSC_QuantificationStatementLog] SET Active = 0, DateTo = @DT, CVOfficerRefNo = @OK WHERE RefNo = @LRef"
            Else
                ReDim gParam(1)
                gSQL = "UPDATE [PSC_QuantificationStatementLog] SET Active = 0, DateTo = @DT WHERE RefNo = @LRef"
            End If

            gParam(0) = Parameter("@DT", Format(Date.Today, "yyyy-MM-dd 00:00:00"))

            ' Parameters are filled in the order their placeholders appear in the SQL: @DT, then
            ' @OK if present, then @LRef. Binding therefore holds whether the provider matches by
            ' name or by position.
            If OfficerKey <> 0 Then
                gParam(1) = Parameter("@OK", OfficerKey)
                gParam(2) = Parameter("@LRef", pLogRefNo)
            Else
                gParam(1) = Parameter("@LRef", pLogRefNo)
            End If

            ExecNonQueryParam(gSQL, gParam)

            WithdrawStatementInLog = True

        Catch ex As Exception
            WithdrawStatementInLog = False
            Throw

        End Try

    End Function

#End Region

#Region "Functions that count statements for a company"
    Public Shared Function CountActiveUnidentifiedStatements(ByVal pCompanyRefNo As Long) As Long
        Dim gsql As String

        CountActiveUnidentifiedStatements = 0

        ' Counts the company's active rows with ConditionOrdinal 6 of any ConditionType and
        ' StatementOrdinal. That is wider than the set SetUnidentifiedStatementsToSubmitted
        ' stamps, which also requires ConditionType 3 and StatementOrdinal 1.
        gsql = "SELECT Count(*) AS CCU FROM [PSC_QuantificationStatementLog] WHERE [CompanyRefNo] = @CREF AND [ConditionOrdinal] = 6 AND [Active] <> 0"
        Dim gParam(0) As System.Data.Common.DbParameter

        Try
            gParam(0) = Parameter("@CREF", pCompanyRefNo)

            ' The scalar is converted implicitly to Long. On an error the 0 is set but the
            ' exception is rethrown, so callers see the exception rather than 0.
            CountActiveUnidentifiedStatements = ExecScalar(gsql, gParam)
        Catch ex As Exception
            CountActiveUnidentifiedStatements = 0
            Throw
        End Try

    End Function
#End Region
End Class
