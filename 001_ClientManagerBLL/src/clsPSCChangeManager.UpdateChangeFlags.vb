' Clears and records PSC change-tracking flags on [CVOfficers] rows, and supplies helpers that
' read those flags and that filter and compare PSC log rows. The two update methods get candidate
' rows through ClientStoreBLL. They call WhichDataChangedFlagsAreSet on each row to learn which
' field prefixes are pending, then build one parameterised UPDATE per officer row and run it
' through Dac. Both depend on the column naming rule Prefix_DataChanged, Prefix_Filed and
' Prefix_DateFiled, so a prefix taken from one column is turned straight back into the names of
' its sibling columns. Each row is written by its own Dac call, and any database error is rethrown
' to the caller.
Imports ClientManager_DAL
Imports DAC_DAL
Imports System.Text
Partial Public Class clsPSCChangeManager

    ''' <summary>
    ''' Marks every pending change for all PSCs of one company as filed today. A CompanyRefNo of 0
    ''' does nothing and returns False. True is returned only when at least one change row was found
    ''' and the loop finished, and any database error is rethrown. CompanyRefNo is narrowed with
    ''' CInt, so a value outside the Integer range raises OverflowException before any query runs.
    ''' </summary>
    Public Shared Function UpdateALL_PSCs_ChangeFlags(ByVal CompanyRefNo As Long) As Boolean
        Dim flgSuccess As Boolean = False

        Dim sqlText As New StringBuilder()
        Dim Parameters() As System.Data.Common.DbParameter
        Dim PCount As Long

        Dim MyClientStoreBLL As New ClientStoreBLL
        Dim PSC_Changes_DT As New DataTable
        Dim THIS_PSC_NotifiedData_DT As DataTable = Nothing

        ' Date.Today carries no time of day, so every date parameter formatted with this pattern
        ' ends in 00:00:00.
        Dim MyDateParamFormat As String = "yyyy-MM-dd HH:mm:ss"

        If CompanyRefNo = 0 Then
            'no action
        Else
            'get DataChanged rows
            '====================
            'get all DataChanged changes for all pscs
            THIS_PSC_NotifiedData_DT = MyClientStoreBLL.bo_Get_ChangeActionsForThisCompany(CInt(CompanyRefNo), 9, True, "CHANGES")
            ' Empty or missing results are skipped. The first Merge into the schema-less
            ' PSC_Changes_DT takes on the columns of the returned table, which supplies the
            ' _DataChanged columns the helper later scans.
            If THIS_PSC_NotifiedData_DT IsNot Nothing AndAlso THIS_PSC_NotifiedData_DT.Rows.Count > 0 Then
                PSC_Changes_DT.Merge(THIS_PSC_NotifiedData_DT)
            End If
            THIS_PSC_NotifiedData_DT = Nothing

            'get all Filed changes for all pscs
            THIS_PSC_NotifiedData_DT = MyClientStoreBLL.bo_Get_ChangeActionsForThisCompany(CInt(CompanyRefNo), 9, False, "CHANGES")
            If THIS_PSC_NotifiedData_DT IsNot Nothing AndAlso THIS_PSC_NotifiedData_DT.Rows.Count > 0 Then
                ' Rows from both queries end up in one table. If the returned tables carry a
                ' primary key, Merge combines matching rows instead of appending them, so the same
                ' officer may be visited once or twice depending on that schema.
                PSC_Changes_DT.Merge(THIS_PSC_NotifiedData_DT)
            End If

            'update ChangeFlags for all PSCs
            '===============================

            If PSC_Changes_DT IsNot Nothing AndAlso PSC_Changes_DT.Rows.Count > 0 Then
                ' Each row produces at most one UPDATE, keyed by its CVOfficerID.
                For Each Row As DataRow In PSC_Changes_DT.Rows
                    Dim ChangedArray() As String
                    Dim i As Integer
                    ChangedArray = Nothing
                    Parameters = Nothing
                    PCount = 0

                    'get changed flags for each PSC
                    sqlText.Clear()
                    ' Returns Nothing when none of this row's _DataChanged columns is true, and
                    ' the row is then left untouched.
                    ChangedArray = WhichDataChangedFlagsAreSet(Row)

                    'reset the changed flags for PSC
                    If ChangedArray IsNot Nothing AndAlso ChangedArray.Count > 0 Then
                        ' Worked example: ChangedArray {"Name", "RegNo"} produces SET
                        ' [Name_DataChanged] = 0, [Name_Filed] = -1, [Name_DateFiled] =
                        ' @NameDate,[RegNo_DataChanged] = 0, [RegNo_Filed] = -1, [RegNo_DateFiled]
                        ' = @RegNoDate, plus two date parameters. The trailing comma is then
                        ' trimmed, and @OfficerKey becomes the third parameter.
                        sqlText.Append("UPDATE [CVOfficers] SET ")
                        For i = 0 To ChangedArray.Count - 1
                            PCount += 1
                            ' ReDim Preserve grows the array by one slot per parameter and keeps
                            ' the earlier entries. The parameter name is built from the same
                            ' prefix as the placeholder in the SQL, so the two must stay in step.
                            ReDim Preserve Parameters(PCount - 1)
                            Parameters(PCount - 1) = Dac.Parameter("@" & ChangedArray(i) & "Date", Format(Date.Today, MyDateParamFormat))
                            ' The prefix comes from the row's own column names. Every field with a
                            ' _DataChanged column is therefore expected to have matching _Filed
                            ' and _DateFiled columns in [CVOfficers], and a missing one makes this
                            ' UPDATE fail.
                            sqlText.AppendFormat("[{0}_DataChanged] = 0, [{0}_Filed] = -1, [{0}_DateFiled] = @{0}Date,", ChangedArray(i))
                        Next

                        'remove the trailing comma
                        sqlText.Length = sqlText.Length - 1
                        'add in last condition name here - using last ' i ' line number
                        PCount += 1
                        ' The WHERE parameter is always appended last, after all SET parameters.
                        ReDim Preserve Parameters(PCount - 1)
                        Parameters(PCount - 1) = Dac.Parameter("@OfficerKey", Row("CVOfficerID"))
                        sqlText.Append(" WHERE [CVOfficerID] = @OfficerKey")

                        Try
                            ' An exception here ends the loop and is rethrown. UPDATEs already
                            ' executed for earlier rows are not undone by this method.
                            Dac.ExecNonQueryParam(sqlText.ToString(), Parameters)
                        Catch ex As Exception
                            flgSuccess = False
                            Throw
                        End Try

                    End If 'data changed is set

                Next 'PSC_Changes_DT row
                ' Reached only after every row has been processed without an exception, including
                ' rows that needed no UPDATE.
                flgSuccess = True
            End If 'PSC_Changes_DT is nothing

        End If 'refno <>0

        Return flgSuccess
    End Function

    ''' <summary>
    ''' Resets change flags on the PSC rows returned for one person and officer, according to the
    ''' form being filed. Named forms touch only the fields that form covers, and outside the
    ''' already-filed branches they act only when Sent is True. An empty FormName clears every
    ''' pending _DataChanged flag without recording a filing, and an unrecognised FormName changes
    ''' nothing. Returns False when PersonKey is 0 or no rows come back, and True once all rows are
    ''' processed. Database errors are rethrown.
    ''' </summary>
    Public Shared Function UpdateTHIS_PSCs_ChangeFlags(ByVal PersonKey As Long, _
                                                       ByVal OfficerKey As Long, _
                                                       ByVal IsHuman As Boolean, _
                                                       ByVal FormName As String, _
                                                       ByVal Sent As Boolean, _
                                                       ByRef ResetCount As Long) As Boolean

        Dim flgSuccess As Boolean = False

        Dim sqlText As New StringBuilder()
        Dim Parameters() As System.Data.Common.DbParameter
        Dim PCount As Long = 0

        Dim MyClientStoreBLL As New ClientStoreBLL
        Dim PSC_Changes_DT As New DataTable
        Dim MyDateParamFormat As String = "yyyy-MM-dd HH:mm:ss"


        If PersonKey = 0 Then
            'no action
        Else
            ' PersonKey and OfficerKey are narrowed with CInt, which throws OverflowException
            ' outside the Integer range. The returned table replaces the empty one created above
            ' and may be Nothing, which the next check handles.
            PSC_Changes_DT = MyClientStoreBLL.bo_Get_ChangeActionsForThisPerson(CInt(PersonKey), 9, IsHuman, "THIS_ROLE_ONLY", -10, CInt(OfficerKey), "CHANGES")

            If PSC_Changes_DT IsNot Nothing AndAlso PSC_Changes_DT.Rows.Count > 0 Then
                For Each Row As DataRow In PSC_Changes_DT.Rows

                    Dim ChangedArray() As String
                    ChangedArray = Nothing
                    Parameters = Nothing
                    PCount = 0 'Must set to 0
                    ' ResetCount is zeroed at the start of every row, and only the empty-FormName
                    ' branch increments it. On return the caller therefore sees the count for the
                    ' last row in the table, and 0 for named forms.
                    ResetCount = 0
                    sqlText.Clear()
                    ' Stays False unless some branch appends at least one SET clause. It keeps an
                    ' UPDATE with an empty SET list from being run.
                    Dim HasSetChangedFlagsToFalse As Boolean = False

                    'get changed flags for PSC
                    ChangedArray = WhichDataChangedFlagsAreSet(Row)


                    ' A row with no pending _DataChanged flag is skipped entirely. This holds even
                    ' for PSC07 and the appointment forms, whose branches do not themselves check
                    ' ChangedArray for their own prefix.
                    If ChangedArray IsNot Nothing AndAlso ChangedArray.Count > 0 Then


                        sqlText.Append("UPDATE [CVOfficers] SET ")
                        ' VB string comparison treats Nothing as an empty string, so a FormName of
                        ' Nothing takes the String.Empty branch.
                        Select Case FormName
                            Case "PSC01", "PSC02", "LLPSC01", "LLPSC02"
                                ' The appointment forms file the Appointed prefix whenever it is
                                ' not yet filed, even if Appointed_DataChanged is not set, as long
                                ' as some other flag on the row is pending.
                                If Not NzBoolean(Row("Appointed_Filed"), False) Then
                                    'add filing flags/datefiled is blank
                                    If Sent Then
                                        sqlText.Append("[Appointed_DataChanged] = 0, [Appointed_Filed] = -1, [Appointed_DateFiled] = @AppointedDate,")
                                        PCount += 1
                                        ReDim Preserve Parameters(PCount - 1)
                                        Parameters(PCount - 1) = Dac.Parameter("@AppointedDate", Format(Date.Today, MyDateParamFormat))
                                        HasSetChangedFlagsToFalse = True
                                    End If
                                Else
                                    'already filed so only add datachanged flags if updated
                                    If ChangedArray.Contains("Appointed") Then
                                        sqlText.Append("[Appointed_DataChanged] = 0,")
                                        HasSetChangedFlagsToFalse = True
                                    End If
                                End If

                            ' For these forms, each pending prefix in this fixed list is filed
                            ' with today's date, but only when Sent is True. Pending prefixes
                            ' outside the list stay set. With Sent False nothing is appended, and
                            ' no UPDATE runs for the row.
                            Case "PSC04", "PSC05", "LLPSC04", "LLPSC05"
                                If ChangedArray.Contains("RegOffice") Then
                                    If Sent Then
                                        sqlText.Append("[RegOffice_DataChanged] = 0, [RegOffice_Filed] = -1, [RegOffice_DateFiled] = @RegOfficeDate,")
                                        PCount += 1
                                        ReDim Preserve Parameters(PCount - 1)
                                        Parameters(PCount - 1) = Dac.Parameter("@RegOfficeDate", Format(Date.Today, MyDateParamFormat))
                                        HasSetChangedFlagsToFalse = True
                                    End If
                                End If
                                If ChangedArray.Contains("Name") Then
                                    If Sent Then
                                        sqlText.Append("[Name_DataChanged] = 0, [Name_Filed] = -1, [Name_DateFiled] = @NameDate,")
                                        PCount += 1
                                        ReDim Preserve Parameters(PCount - 1)
                                        Parameters(PCount - 1) = Dac.Parameter("@NameDate", Format(Date.Today, MyDateParamFormat))
                                        HasSetChangedFlagsToFalse = True
                                    End If
                                End If
                                If ChangedArray.Contains("ServiceAddress") Then
                                    If Sent Then
                                        ' Parameter names here are abbreviations and only need to
                                        ' match their own placeholder, not the column name.
                                        sqlText.Append("[ServiceAddress_DataChanged] = 0, [ServiceAddress_Filed] = -1, [ServiceAddress_DateFiled] = @SerAdrDate,")
                                        PCount += 1
                                        ReDim Preserve Parameters(PCount - 1)
                                        Parameters(PCount - 1) = Dac.Parameter("@SerAdrDate", Format(Date.Today, MyDateParamFormat))
                                        HasSetChangedFlagsToFalse = True
                                    End If
                                End If
                                If ChangedArray.Contains("ResAddress") Then
                                    If Sent Then
                                        sqlText.Append("[ResAddress_DataChanged] = 0, [ResAddress_Filed] = -1, [ResAddress_DateFiled] = @ResAdrDate,")
                                        PCount += 1
                                        ReDim Preserve Parameters(PCount - 1)
                                        Parameters(PCount - 1) = Dac.Parameter("@ResAdrDate", Format(Date.Today, MyDateParamFormat))
                                        HasSetChangedFlagsToFalse = True
                                    End If
                                End If
                                If ChangedArray.Contains("CountryOfRes") Then
                                    If Sent Then
                                        sqlText.Append("[CountryOfRes_DataChanged] = 0, [CountryOfRes_Filed] = -1, [CountryOfRes_DateFiled] = @CORDate,")
                                        PCount += 1
                                        ReDim Preserve Parameters(PCount - 1)
                                        Parameters(PCount - 1) = Dac.Parameter("@CORDate", Format(Date.Today, MyDateParamFormat))
                                        HasSetChangedFlagsToFalse = True
                                    End If
                                End If
                                If ChangedArray.Contains("PlaceOfReg") Then
                                    If Sent Then
                                        sqlText.Append("[PlaceOfReg_DataChanged] = 0, [PlaceOfReg_Filed] = -1, [PlaceOfReg_DateFiled] = @PORDate,")
                                        PCount += 1
                                        ReDim Preserve Parameters(PCount - 1)
                                        Parameters(PCount - 1) = Dac.Parameter("@PORDate", Format(Date.Today, MyDateParamFormat))
                                        HasSetChangedFlagsToFalse = True
                                    End If
                                End If
                                If ChangedArray.Contains("Nationality") Then
                                    If Sent Then
                                        sqlText.Append("[Nationality_DataChanged] = 0, [Nationality_Filed] = -1, [Nationality_DateFiled] = @NationalityDate,")
                                        PCount += 1
                                        ReDim Preserve Parameters(PCount - 1)
                                        Parameters(PCount - 1) = Dac.Parameter("@NationalityDate", Format(Date.Today, MyDateParamFormat))
                                        HasSetChangedFlagsToFalse = True
                                    End If
                                End If
                                If ChangedArray.Contains("RegNo") Then
                                    If Sent Then
                                        sqlText.Append("[RegNo_DataChanged] = 0, [RegNo_Filed] = -1, [RegNo_DateFiled] = @RegNoDate,")
                                        PCount += 1
                                        ReDim Preserve Parameters(PCount - 1)
                                        Parameters(PCount - 1) = Dac.Parameter("@RegNoDate", Format(Date.Today, MyDateParamFormat))
                                        HasSetChangedFlagsToFalse = True
                                    End If
                                End If
                                If ChangedArray.Contains("LegalForm") Then
                                    If Sent Then
                                        sqlText.Append("[LegalForm_DataChanged] = 0, [LegalForm_Filed] = -1, [LegalForm_DateFiled] = @LegalFormDate,")
                                        PCount += 1
                                        ReDim Preserve Parameters(PCount - 1)
                                        Parameters(PCount - 1) = Dac.Parameter("@LegalFormDate", Format(Date.Today, MyDateParamFormat))
                                        HasSetChangedFlagsToFalse = True
                                    End If
                                End If
                                If ChangedArray.Contains("GovLaw") Then
                                    If Sent Then
                                        sqlText.Append("[GovLaw_DataChanged] = 0, [GovLaw_Filed] = -1, [GovLaw_DateFiled] = @GovLawDate,")
                                        PCount += 1
                                        ReDim Preserve Parameters(PCount - 1)
                                        Parameters(PCount - 1) = Dac.Parameter("@GovLawDate", Format(Date.Today, MyDateParamFormat))
                                        HasSetChangedFlagsToFalse = True
                                    End If
                                End If

                                ' LLPMemberStat is also filed by the PSC08/PSC09 group below, so
                                ' whichever of these forms is sent first clears the pending flag.
                                If ChangedArray.Contains("LLPMemberStat") Then
                                    If Sent Then
                                        sqlText.Append("[LLPMemberStat_DataChanged] = 0, [LLPMemberStat_Filed] = -1, [LLPMemberStat_DateFiled] = @LLPMemberStatDate,")
                                        PCount += 1
                                        ReDim Preserve Parameters(PCount - 1)
                                        Parameters(PCount - 1) = Dac.Parameter("@LLPMemberStatDate", Format(Date.Today, MyDateParamFormat))
                                        HasSetChangedFlagsToFalse = True
                                    End If
                                End If
                                If ChangedArray.Contains("Occupation") Then
                                    If Sent Then
                                        sqlText.Append("[Occupation_DataChanged] = 0, [Occupation_Filed] = -1, [Occupation_DateFiled] = @OccupationDate,")
                                        PCount += 1
                                        ReDim Preserve Parameters(PCount - 1)
                                        Parameters(PCount - 1) = Dac.Parameter("@OccupationDate", Format(Date.Today, MyDateParamFormat))
                                        HasSetChangedFlagsToFalse = True
                                    End If
                                End If


                            ' The cessation form files Resigned when it is not yet filed, whether
                            ' or not Resigned_DataChanged is among the pending flags.
                            Case "PSC07"
                                If Not NzBoolean(Row("Resigned_Filed"), False) Then
                                    'add filing flags/datefiled is blank
                                    If Sent Then
                                        sqlText.Append("[Resigned_DataChanged] = 0, [Resigned_Filed] = -1, [Resigned_DateFiled] = @ResignedDate,")
                                        PCount += 1
                                        ReDim Preserve Parameters(PCount - 1)
                                        Parameters(PCount - 1) = Dac.Parameter("@ResignedDate", Format(Date.Today, MyDateParamFormat))
                                        HasSetChangedFlagsToFalse = True
                                    End If
                                Else
                                    'already filed so only reset datachanged flag
                                    sqlText.Append("[Resigned_DataChanged] = 0,")
                                    ' When Resigned is already filed, this branch clears
                                    ' Resigned_DataChanged regardless of Sent and of whether that
                                    ' flag was pending.
                                    HasSetChangedFlagsToFalse = True
                                End If

                            ' These forms handle only LLPMemberStat, and any other pending prefix
                            ' on the row is left set.
                            Case "PSC08", "PSC09", "LLPSC09", "LLPSC08"
                                If ChangedArray.Contains("LLPMemberStat") Then
                                    If Sent Then
                                        sqlText.Append("[LLPMemberStat_DataChanged] = 0, [LLPMemberStat_Filed] = -1, [LLPMemberStat_DateFiled] = @LLPMemberStatDate,")
                                        PCount += 1
                                        ReDim Preserve Parameters(PCount - 1)
                                        Parameters(PCount - 1) = Dac.Parameter("@LLPMemberStatDate", Format(Date.Today, MyDateParamFormat))
                                        HasSetChangedFlagsToFalse = True
                                    End If
                                End If

                            ' Worked example: ChangedArray {"Name", "Occupation"} gives SET
                            ' [Name_DataChanged] = 0,[Occupation_DataChanged] = 0, and ResetCount
                            ' 2. No _Filed or _DateFiled column is touched and no date parameter
                            ' is added, so PCount is still 0 before the WHERE parameter.
                            Case String.Empty
                                'no form given so just reset all changed flags to false
                                For Each strChanged As String In ChangedArray
                                    'flag should always be changeflagname_DataChanged
                                    sqlText.AppendFormat("[{0}_DataChanged] = 0,", strChanged)
                                    ResetCount += 1
                                Next
                                ' ChangedArray was checked to be non-empty, so the loop above ran
                                ' at least once and ResetCount is at least 1 on this path.
                                If ResetCount > 0 Then
                                    HasSetChangedFlagsToFalse = True
                                End If

                            Case Else
                                ' An unrecognised form name runs no UPDATE for the row.
                                HasSetChangedFlagsToFalse = False

                        End Select
                        ' Cutting off the last character removes the comma that every appended SET
                        ' clause ends with. That relies on this flag being True only after at
                        ' least one clause was appended.
                        If HasSetChangedFlagsToFalse Then

                            sqlText.Length = sqlText.Length - 1

                            'add in last condition name here - using last ' i ' line number
                            PCount += 1
                            ReDim Preserve Parameters(PCount - 1)
                            ' @OfficerKey always follows the SET parameters, so on the
                            ' empty-FormName path it is the only parameter.
                            Parameters(PCount - 1) = Dac.Parameter("@OfficerKey", Row("CVOfficerID"))
                            sqlText.Append(" WHERE [CVOfficerID] = @OfficerKey")

                            Try
                                Dac.ExecNonQueryParam(sqlText.ToString(), Parameters)
                            Catch ex As Exception
                                flgSuccess = False
                                Throw
                            End Try

                        End If 'has set changed flags to false

                    End If 'changed Array <> empty



                Next 'PSC_Changes_DT row
                ' True does not mean anything was updated. Rows whose form or Sent value produced
                ' no SET clause still count as processed.
                flgSuccess = True
            End If 'PSC_Changes_DT is nothing

        End If 'personkey <>0

        Return flgSuccess
    End Function


    ''' <summary>
    ''' Returns the field prefixes whose _DataChanged column NzBoolean reads as true, in the table's
    ''' column order. For example, Name_DataChanged = True and RegNo_DataChanged = False give
    ''' {"Name"}. When no such flag is set the result is Nothing rather than an empty array, which
    ''' is why callers test IsNot Nothing before Count.
    ''' </summary>
    Public Shared Function WhichDataChangedFlagsAreSet(ByVal Row As DataRow) As String()
        Dim DataChangedAr() As String = Nothing

        Dim count As Long
        count = 0
        For Each Col As DataColumn In Row.Table.Columns
            If Col.ColumnName.EndsWith("_DataChanged") Then
                If NzBoolean(Row.Item(Col.ColumnName), False) Then
                    'changes exist
                    count += 1
                    ReDim Preserve DataChangedAr(count - 1)
                    ' EndsWith above has already ensured the suffix sits at the end. Replace,
                    ' comparing case-sensitively by default, strips it to leave the bare prefix.
                    DataChangedAr(count - 1) = Replace(Col.ColumnName, "_DataChanged", "")
                End If
            End If
        Next
        Return DataChangedAr
    End Function

    ''' <summary>
    ''' Collects prefixes from both _Filed and _DateFiled columns whose value NzBoolean reads as
    ''' true. One field can therefore contribute its prefix twice if both of its columns qualify.
    ''' Like the _DataChanged helper, it returns Nothing when nothing matches.
    ''' </summary>
    Public Shared Function WhichDataFiledFlagsAreSet(ByVal Row As DataRow) As String()
        Dim DataFiledAr() As String = Nothing
        Dim count As Long
        count = 0
        For Each Col As DataColumn In Row.Table.Columns
            If Col.ColumnName.EndsWith("_DateFiled") _
             OrElse Col.ColumnName.EndsWith("_Filed") Then
                If NzBoolean(Row.Item(Col.ColumnName), False) Then
                    'changes filed exist

                    count += 1
                    ReDim Preserve DataFiledAr(count - 1)

                    ' Stripping _DateFiled and then _Filed turns either RegNo_DateFiled or
                    ' RegNo_Filed into RegNo.
                    DataFiledAr(count - 1) = Replace(Col.ColumnName, "_DateFiled", "")
                    DataFiledAr(count - 1) = Replace(DataFiledAr(count - 1), "_Filed", "")
                End If
            End If
        Next
        Return DataFiledAr
    End Function

    ''' <summary>
    ''' Returns True when the officer's change log holds an entry whose status is not 56 and whose
    ''' RefNo is higher than that of the latest entry with CEASED set. If no entry has CEASED set,
    ''' any such entry counts. Example: RefNo 10 with CEASED set, 12 with status 56 and 15 with
    ''' another status give a latest cessation of 10. Entry 12 is excluded by its status and 15
    ''' qualifies, so the result is True.
    ''' </summary>
    Public Shared Function PSCHasCommitedStatusOtherThanUnconfirmed(ByVal PSCKey As Long) As Boolean
        Dim IsCommitedPSC As Boolean = False
        Dim SQL As String

        SQL = "SELECT P.[RefNo] FROM [PSC_ChangeLog] AS P WHERE P.[OfficerKey] = @PK AND P.[Status] <> 56 AND "
        SQL += "(P.[RefNo]>(SELECT Max(PL.[RefNo]) AS MR FROM [PSC_ChangeLog] AS PL WHERE PL.[OfficerKey] = @PK AND PL.[CEASED] Is Not Null) OR "
        ' This second subquery covers a log with no ceased entry. Max over no rows is NULL, and a
        ' comparison with NULL is never true, so without this test such officers could never
        ' match.
        SQL += "(SELECT Max(PL.[RefNo]) AS MR FROM [PSC_ChangeLog] AS PL WHERE PL.[OfficerKey] = @PK AND PL.[CEASED] Is Not Null) is null)"

        Dim Parameters(0) As System.Data.Common.DbParameter

        Try
            Parameters(0) = Dac.Parameter("@PK", PSCKey)
            ' Only the first returned row matters, and Nothing means no qualifying entry exists.
            Dim PSC_RefNos_DR As DataRow = Dac.ExecuteFirstDataRow(SQL, Parameters)
            If PSC_RefNos_DR IsNot Nothing Then
                ' A RefNo that NzLong reads as 0 counts as no entry.
                IsCommitedPSC = If(NzLong(PSC_RefNos_DR("RefNo"), 0) = 0, False, True)
            End If

        Catch ex As Exception
            IsCommitedPSC = False
            Throw
        End Try

        Return IsCommitedPSC
    End Function

    ''' <summary>
    ''' Returns a new table holding only the rows whose Source is not 'after'. The input keeps its
    ''' rows, but its TableName is overwritten with "Log". Filter comparisons ignore case unless the
    ''' table's CaseSensitive property is set. A table without a Source column makes the filter
    ''' throw, and that exception is rethrown.
    ''' </summary>
    Public Shared Function RemoveAfterEventsFromLog(ByVal Log As DataTable) As DataTable
        Dim LogView As New DataView
        Dim LogFilter As String
        Try
            Log.TableName = "Log"
            LogFilter = "Source <> 'after'"
            LogView.Table = Log
            LogView.RowFilter = LogFilter
            Return LogView.ToTable()

        Catch ex As Exception
            RemoveAfterEventsFromLog = Nothing
            Throw
        End Try

    End Function

    ''' <summary>
    ''' Works like RemoveAfterEventsFromLog but drops rows whose Source is 'upto'. Applying both in
    ''' turn removes both kinds of row.
    ''' </summary>
    Public Shared Function RemoveUptoEventsFromLog(ByVal Log As DataTable) As DataTable
        Dim LogView As New DataView
        Dim LogFilter As String
        Try
            Log.TableName = "Log"
            LogFilter = "Source <> 'upto'"
            LogView.Table = Log
            LogView.RowFilter = LogFilter
            Return LogView.ToTable()

        Catch ex As Exception
            RemoveUptoEventsFromLog = Nothing
            Throw
        End Try

    End Function

    ''' <summary>
    ''' Compares two rows as case-insensitive strings over Row1's columns, skipping RefNo,
    ''' Submitted, NotificationRow, IsLogRow, PSCRowType and the service address columns. Either row
    ''' being Nothing, or a compared column missing from Row2, gives False. Columns present only in
    ''' Row2 are ignored, so RowsMatch(a, b) and RowsMatch(b, a) can differ.
    ''' </summary>
    Public Shared Function RowsMatch(ByVal Row1 As DataRow, ByVal Row2 As DataRow) As Boolean
        Dim datavaluerow1, datavaluerow2 As String
        Dim IsMatch As Boolean = True

        If Row1 Is Nothing Then
            IsMatch = False
        ElseIf Row2 Is Nothing Then
            IsMatch = False
        Else

            Try
                ' Exit For stops at the first difference, so the result turns False as soon as one
                ' compared column disagrees.
                For Each Col As DataColumn In Row1.Table.Columns
                    'only compare columns that count, skipping refno, submitted, log and service address columns
                    If Col.ColumnName.ToLower <> "refno" Then
                        If Col.ColumnName.ToLower <> "submitted" Then
                            If Col.ColumnName.ToLower <> "notificationrow" Then
                                If Col.ColumnName.ToLower <> "islogrow" Then
                                    If Col.ColumnName.ToLower <> "saddress1" Then
                                        If Col.ColumnName.ToLower <> "saddress2" Then
                                            If Col.ColumnName.ToLower <> "saddress3" Then
                                                If Col.ColumnName.ToLower <> "saddress4" Then
                                                    If Col.ColumnName.ToLower <> "spostcode" Then
                                                        If Col.ColumnName.ToLower <> "scountry" Then
                                                            If Col.ColumnName.ToLower <> "pscrowtype" Then
                                                                datavaluerow1 = Row1(Col.ColumnName).ToString
                                                                If Row2.Table.Columns.Contains(Col.ColumnName) Then
                                                                    datavaluerow2 = Row2(Col.ColumnName).ToString
                                                                    'If Val is empty then set to 0 integer. If val is empty then set to False bool
                                                                    If datavaluerow2 = "" AndAlso Col.DataType Is GetType(Integer) Then
                                                                        datavaluerow2 = "0"
                                                                    End If
                                                                    If datavaluerow1 = "" AndAlso Col.DataType Is GetType(Integer) Then
                                                                        datavaluerow1 = "0"
                                                                    End If
                                                                    If datavaluerow2 = "" AndAlso Col.DataType Is GetType(Boolean) Then
                                                                        datavaluerow2 = "False"
                                                                    End If
                                                                    If datavaluerow1 = "" AndAlso Col.DataType Is GetType(Boolean) Then
                                                                        datavaluerow1 = "False"
                                                                    End If
                                                                    If datavaluerow2 = "" AndAlso Col.DataType Is GetType(Date) Then
                                                                        datavaluerow2 = Date.MinValue.ToString
                                                                    End If
                                                                    If datavaluerow1 = "" AndAlso Col.DataType Is GetType(Date) Then
                                                                        datavaluerow1 = Date.MinValue.ToString
                                                                    End If
                                                                    ' Both sides are lower-cased, so values that differ
                                                                    ' only in letter case count as a match.
                                                                    If datavaluerow2.ToLower = datavaluerow1.ToLower Then
                                                                    Else
                                                                        IsMatch = False
                                                                        Exit For
                                                                    End If

                                                                Else
                                                                    'column missing from second row
                                                                    IsMatch = False
                                                                    Exit For
                                                                End If
                                                            End If
                                                        End If
                                                    End If
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If

                Next
            Catch ex As Exception
                IsMatch = False
                Throw
            End Try

        End If
        Return IsMatch
    End Function


End Class
