Imports ClientManager_DAL
Imports System.Text.RegularExpressions
Imports DAC_DAL
Imports DAC_DAL.Dac
Imports System.Text
Imports System.Data.Common

''' <summary>
''' Every member is Shared, so the class is used without an instance and keeps no fields of its own;
''' the transaction the WithTrans calls run in is begun and ended through Dac, and the current user
''' comes from ClsUser.SystemUser.
''' </summary>
Public Class clsServiceManager

#Region "Route 2"

#Region "Get"


    ''' <summary>
    ''' Matches the name ignoring case and surrounding spaces, and Lanviria exactly. Returns Nothing
    ''' when no item matches.
    ''' </summary>
    Public Shared Function GetServiceItem(ByVal sDesc As String, ByVal bLanviria As Boolean) As clsServiceItem
        Dim mReturn As clsServiceItem
        ' The whole catalogue is loaded and filtered in memory, so each call costs one full
        ' ServiceItems query.
        Dim mList As List(Of clsServiceItem) = GetServiceItemList(ServiceItemFor.Both)
        ' GetServiceItemList always returns a list, so an empty catalogue simply skips the search
        ' and leaves mReturn as Nothing.
        If Not (mList Is Nothing) And mList.Count > 0 Then
            ' Both sides are lowered and trimmed, so " Payroll " matches "payroll". Because the
            ' list comes back ordered by Lanviria then ServiceName, Find returns the first
            ' duplicate in that order.
            mReturn = mList.Find(Function(x) x.ServiceName.ToLower.Trim = sDesc.ToLower.Trim And x.Lanviria = bLanviria)
        End If
        Return mReturn
    End Function

    ''' <summary>
    ''' Get the list of service items available for the given type.
    ''' </summary>
    Public Shared Function GetServiceItemList(Optional ByVal pType As ServiceItemFor = ServiceItemFor.Both) As List(Of clsServiceItem)
        ' The result is never Nothing: with no rows it is an empty list.
        Dim mReturn As New List(Of clsServiceItem)
        Dim mSql As New StringBuilder
        Dim mRow As DataRow
        Dim mTot As Long
        Dim oTable As DataTable

        mSql.Append("SELECT * FROM ServiceItems ")
        ' A specific type keeps rows of that numeric TYPE plus rows whose TYPE is 2; Both adds no
        ' WHERE clause, so every item is returned.
        If pType <> ServiceItemFor.Both Then
            mSql.Append("where ([TYPE] = ")
            mSql.Append(CLng(pType))
            mSql.Append(" OR [TYPE] = 2)")
        End If
        ' Sorting by Lanviria before ServiceName groups the two kinds of item, and GetServiceItem
        ' relies on this order when a name appears twice.
        mSql.Append(" ORDER BY Lanviria, ServiceName")
        oTable = ExecuteDataTable(mSql.ToString)
        mTot = oTable.Rows.Count
        If mTot <> 0 Then
            ' Capacity is set to the row count so the list does not regrow while rows are added.
            mReturn.Capacity = mTot
            For Each mRow In oTable.Rows
                ' Each item is built from its own row through clsServiceItem's DataRow
                ' constructor, so the row columns must match what that constructor reads.
                Dim mServiceItem As New clsServiceItem(mRow)
                mReturn.Add(mServiceItem)
            Next
        End If
        Return mReturn

    End Function


#Region "Delete"


    ''' <summary>
    ''' Delete the service item, its default deadlines and its rate grades from the database.
    ''' </summary>
    Public Shared Function DeleteServiceItemFromDatabase(ByVal pServiceItem As clsServiceItem) As Boolean
        Dim Result As Boolean = False

        Try
            ' The item and its dependent rows are deleted inside one transaction, so either all
            ' four deletes take effect or none. On any error the transaction is rolled back and
            ' the exception rethrown, so callers see an exception rather than a False result.
            BeginTrans()
            ExecNonQueryParamWithTrans(String.Format("DELETE FROM ServiceItems WHERE [RefNo] = {0}", pServiceItem.RefNo))
            ' DefaultDeadline.Service and the job_id columns of JobRateGradelog and JobRateGrade
            ' all hold the item's RefNo, which is why every delete keys on pServiceItem.RefNo.
            ExecNonQueryParamWithTrans(String.Format("DELETE FROM DefaultDeadline WHERE [Service] = {0}", pServiceItem.RefNo))
            ExecNonQueryParamWithTrans(String.Format("DELETE FROM JobRateGradelog WHERE [job_id] = {0}", pServiceItem.RefNo))
            ExecNonQueryParamWithTrans(String.Format("DELETE FROM JobRateGrade WHERE [job_id] = {0}", pServiceItem.RefNo))
            ' The result is whatever CommitTrans reports, so a commit that returns False without
            ' throwing gives False with no rollback.
            Result = CommitTrans
        Catch ex As Exception
            Result = False
            RollbackTrans()
            Throw
        End Try

        Return Result

    End Function

    ''' <summary>
    ''' Return true if and only if the service has ever been associated with a client.
    ''' </summary>
    Public Shared Function HasServiceBeenUsed(ByVal pServiceItem As clsServiceItem) As Boolean
        Dim Result As Boolean = False
        ' Counts Services rows that reference the item, whatever client or completion state they
        ' have.
        Dim SQL As String = "SELECT COUNT(*) AS C FROM SERVICES WHERE ServiceRefNo = {0}"

        ' Any count above zero means the item has at least one instance, so it returns True.
        If ExecScalar(String.Format(SQL, pServiceItem.RefNo)) > 0 Then Result = True

        Return Result

    End Function

#End Region

#End Region

#End Region

    ''' <summary>
    ''' Like GetServiceItemList, but leaves out items the client already has an instance of. A
    ''' pRefNo of 0 skips the exclusion and returns the type-filtered catalogue; Both skips the type
    ''' filter.
    ''' </summary>
    Public Shared Function GetServiceItemListNotUsedByClient(ByVal pRefNo As Long, ByVal pType As ServiceItemFor) As List(Of clsServiceItem)
        Dim mReturn As New List(Of clsServiceItem)
        Dim mSql As New System.Text.StringBuilder
        Dim mRow As DataRow
        Dim mTot As Long
        Dim oTable As DataTable

        mSql.Append("SELECT SI.* FROM ServiceItems AS SI ")

        ' With a client, the type filter follows the NOT IN clause through AND; without one, it
        ' needs its own WHERE; with Both and no client there is no WHERE at all. Example: client
        ' 12 and a specific type gives "WHERE SI.Refno Not In(SELECT ... WHERE SS.ClientNo = 12
        ' ...) AND (SI.[TYPE] = n OR SI.[TYPE] = 2)".
        If pRefNo <> 0 Then
            mSql.AppendFormat("WHERE SI.Refno Not In(")
            ' The GROUP BY reduces the subquery to one row per item the client uses, however many
            ' instances of it exist.
            mSql.AppendFormat("SELECT SS.ServiceRefNo FROM Services AS SS WHERE SS.ClientNo = {0} GROUP BY SS.ServiceRefNo)", pRefNo)
            If pType <> ServiceItemFor.Both Then mSql.Append(" AND ")
        Else
            If pType <> ServiceItemFor.Both Then mSql.Append(" WHERE ")
        End If

        If pType <> ServiceItemFor.Both Then
            mSql.Append(" (SI.[TYPE] = ")
            mSql.Append(CLng(pType))
            mSql.Append(" OR SI.[TYPE] = 2)")

        End If
        mSql.Append(" ORDER BY SI.Lanviria, SI.ServiceName")

        oTable = DAC_DAL.Dac.ExecuteDataTable(mSql.ToString)
        mTot = oTable.Rows.Count
        If mTot <> 0 Then
            mReturn.Capacity = mTot

            For Each mRow In oTable.Rows
                Dim mServiceItem As New clsServiceItem(mRow)
                mReturn.Add(mServiceItem)
            Next
        End If
        Return mReturn

    End Function

    ''' <summary>
    ''' Returns one item per distinct ServiceRefNo in the client's Services rows, with no particular
    ''' order and an empty list when the client has none.
    ''' </summary>
    Public Shared Function GetServiceItemListUsedByClient(ByVal pRefNo As Long) As List(Of clsServiceItem)
        Dim mReturn As New List(Of clsServiceItem)
        Dim mRow As DataRow
        Dim mTot As Long
        Dim mTable As DataTable
        Dim mServiceItem As clsServiceItem
        Dim mSql As String

        ' Only the item RefNo is read here; GROUP BY collapses repeated instances of the same item
        ' into one row.
        mSql = String.Format("SELECT ServiceRefno FROM [Services] WHERE[Services].[ClientNo] = {0} GROUP BY Services.ServiceRefNo", pRefNo)
        mTable = DAC_DAL.Dac.ExecuteDataTable(mSql)
        mTot = mTable.Rows.Count
        If mTot <> 0 Then
            mReturn.Capacity = mTot
            For Each mRow In mTable.Rows
                ' The other item fields come from clsServiceItem's RefNo constructor, not from
                ' this query.
                mServiceItem = New clsServiceItem(CLng(mRow("ServiceRefNo")))

                mReturn.Add(mServiceItem)
            Next
        End If
        Return mReturn

    End Function

#Region "Create"

    ''' <summary>
    ''' Matches the name exactly as given, without the trimming and lowering GetServiceItem applies,
    ''' and ignores Lanviria, so a Lanviria and a non-Lanviria item of the same name both count.
    ''' </summary>
    Public Shared Function ServiceItemExists(ByVal pName As String) As Boolean
        Dim oTable As DataRow
        Dim mReturn As Boolean = False
        Dim SQL As String = "SELECT Refno FROM ServiceItems WHERE ServiceName = @SvrName"
        Dim oParam As DbParameter() = {DAC_DAL.Dac.Parameter("@SvrName", pName)}

        ' The only way to get False is for ExecuteFirstDataRow to return Nothing, that is, no row
        ' with that name.
        oTable = DAC_DAL.Dac.ExecuteFirstDataRow(SQL, oParam)

        If Not oTable Is Nothing Then
            mReturn = True
        End If

        Return mReturn
    End Function

#End Region

#Region "ServiceRateGrade"

    ''' <summary>
    ''' Returns one more than the largest job_rate_grade_id, so a maximum of 57 gives 58. An empty
    ''' table makes MAX null, which NzDouble turns into 0, giving 1. On an error the exception is
    ''' rethrown.
    ''' </summary>
    Public Shared Function NextRateGradeID() As Long
        Dim mReturn As Long
        Dim SQL As String = "SELECT MAX([job_rate_grade_id]) AS RGID FROM JobRateGrade"
        Dim ServiceRG As DataRow
        mReturn = 1
        Try
            ServiceRG = DAC_DAL.Dac.ExecuteFirstDataRow(SQL)
            If Not ServiceRG Is Nothing Then
                ' MAX returns one row even on an empty table, so this guard only skips the
                ' increment when the driver returns no row at all.
                mReturn = CLng(NzDouble(ServiceRG("RGID"), 0)) + 1
            End If

            ServiceRG = Nothing
        Catch ex As Exception
            mReturn = 0
            Throw
        End Try
        Return mReturn

    End Function

    ''' <summary>
    ''' Returns the rate grade for one service item and grade, or Nothing when JobRateGrade has no
    ''' such row; errors are rethrown.
    ''' </summary>
    Public Shared Function GetServiceRateGrade(
    ByVal pServiceRefNo As Long,
    ByVal pGradeID As Long) As clsServiceRateGrade
        Dim mReturn As clsServiceRateGrade = Nothing
        Dim SQL As String
        Dim mRateGrade As DataRow

        SQL = String.Format("SELECT * FROM JobRateGrade WHERE [job_id] = {0} AND [grade_id] = {1}", pServiceRefNo, pGradeID)
        Try
            mRateGrade = DAC_DAL.Dac.ExecuteFirstDataRow(SQL)
            If Not mRateGrade Is Nothing Then
                mReturn = New clsServiceRateGrade(mRateGrade)
            End If
            mRateGrade = Nothing
        Catch ex As Exception
            mReturn = Nothing

            Throw
        End Try

        Return mReturn

    End Function

    ''' <summary>
    ''' Gives one service item a JobRateGrade row for every Grade row in a single INSERT ... SELECT.
    ''' Each new id is pMaxRateNo plus the grade's Grade_ID. For example, pMaxRateNo 100 with grades
    ''' 1, 2 and 3 inserts ids 101, 102 and 103, all named pRateName. The caller must therefore pass
    ''' a base that keeps every new id above the existing ones.
    ''' </summary>
    Public Shared Function CreateServiceRateGradesForService(
    ByVal pServiceItem As clsServiceItem, ByVal pRateName As String, ByVal pMaxRateNo As Long) As Boolean
        Dim mReturn As Boolean = False
        Dim SQL As New StringBuilder
        Dim mParameters(2) As DbParameter

        Try
            SQL.Append("INSERT INTO JobRateGrade ([Job_rate_grade_ID],[Job_ID],[rate_name],[grade_id]) ")
            SQL.Append("SELECT @MaxNo + Grade.[Grade_ID], @JOBID, @RateName, Grade.[Grade_ID]")
            SQL.Append("FROM Grade")

            ' The three parameters are added in the same order as they appear in the SQL text.
            mParameters(0) = DAC_DAL.Dac.Parameter("@MaxNo", pMaxRateNo)
            mParameters(1) = DAC_DAL.Dac.Parameter("@JOBID", pServiceItem.RefNo)
            mParameters(2) = DAC_DAL.Dac.Parameter("@RateName", pRateName)

            DAC_DAL.Dac.ExecNonQueryParam(SQL.ToString, mParameters)
            mReturn = True
        Catch ex As Exception

            mReturn = False
            Throw
        End Try

        Return mReturn

    End Function

    ''' <summary>
    ''' For a newly added grade, creates one rate grade on every service item, visiting the items in
    ''' RefNo order. Returns False when the catalogue is empty, True after all saves, and rethrows
    ''' any error.
    ''' </summary>
    Public Shared Function CreateServiceRateGradesForGrade(ByVal pGrade As clsGrade, Optional ByVal pRateName As String = "Rate 1") As Boolean
        Dim mReturn As Boolean = False

        Try
            Dim mServices As List(Of clsServiceItem) = GetServiceItemList()
            If Not (mServices Is Nothing) AndAlso mServices.Count > 0 Then
                ' Sorting by RefNo fixes the order in which a carried-over rate name passes from
                ' one item to the next.
                mServices.Sort(Function(x, y) x.RefNo.CompareTo(y.RefNo))
                For Each mServiceItem As clsServiceItem In mServices
                    ' The name to copy is read from the system user's own grade on this item.
                    Dim mServiceRateGrade As clsServiceRateGrade = clsServiceManager.GetServiceRateGrade(mServiceItem.RefNo, ClsUser.SystemUser.GradeID)
                    If Not mServiceRateGrade Is Nothing Then
                        ' pRateName is overwritten and not reset. An item with no rate for the
                        ' user's grade therefore takes the name used for the previous item rather
                        ' than the original default. Example: item 1 has "Rate 3" and item 2 has
                        ' no rate, so both are saved as "Rate 3".
                        pRateName = mServiceRateGrade.Name
                    End If
                    Dim ServiceRateGrade As New clsServiceRateGrade
                    With ServiceRateGrade
                        .GradeID = pGrade.RefNo
                        .Name = pRateName
                        .ServiceRefNo = mServiceItem.RefNo
                    End With

                    ServiceRateGrade.Save()
                Next

                mReturn = True
            End If

        Catch ex As Exception
            mReturn = False
            Throw
        End Try

        Return mReturn

    End Function

    ''' <summary>
    ''' Removes every service's rate for one grade in a single statement.
    ''' </summary>
    Public Shared Function DeleteServiceRateGradesForGrade(ByVal pGrade As clsGrade) As Boolean
        Dim mReturn As Boolean = False
        Dim SQL As String = String.Format("DELETE FROM JobRateGrade WHERE [grade_id] = {0}", pGrade.RefNo)

        Try
            ExecNonQuery(SQL)
            mReturn = True
        Catch ex As Exception
            ' Unlike its neighbours, this method reports an error only as False and does not
            ' rethrow it.
            mReturn = False
        End Try

        Return mReturn

    End Function

    ''' <summary>
    ''' Gives every grade's rate on one service item the same new name; returns True after the
    ''' update and rethrows any error.
    ''' </summary>
    Public Shared Function UpdateServiceRateGrades(
    ByVal pServiceItem As clsServiceItem, ByVal pNewRateName As String) As Boolean
        Dim Result As Boolean = False
        Dim SQL As String = "UPDATE JobRateGrade SET [rate_name] = @RN WHERE [job_id] = @RefNo"
        Dim oParam(1) As DbParameter

        Try
            oParam(0) = DAC_DAL.Dac.Parameter("@RN", pNewRateName)
            oParam(1) = DAC_DAL.Dac.Parameter("@RefNo", pServiceItem.RefNo)

            ExecNonQueryParam(SQL, oParam)
            Result = True
        Catch ex As Exception
            Result = False
            Throw
        End Try

        Return Result

    End Function

#End Region

#Region "Service Item Warn Days"

    ''' <summary>
    ''' Returns 0 when no item has that exact name. AddLanviriaService treats 0 as unavailable.
    ''' </summary>
    Public Shared Function GetServiceItemRefNoFromName(ByVal pServiceItemName As String) As Long
        ' Exact name match with no Lanviria filter; when several items share the name, the first
        ' row the database returns decides the result.
        Dim SQL As String = "SELECT RefNo FROM ServiceItems WHERE ServiceName = @SN"
        Dim oItoolId As DataRow
        Dim oParam(0) As DbParameter
        Dim mReturn As Long = 0

        Try
            oParam(0) = DAC_DAL.Dac.Parameter("@SN", pServiceItemName)
            oItoolId = DAC_DAL.Dac.ExecuteFirstDataRow(SQL, oParam)
            If Not oItoolId Is Nothing Then
                mReturn = NzLong(oItoolId("RefNo"), 0)
            End If

            oItoolId = Nothing
        Catch ex As Exception
            mReturn = 0
            Throw
        End Try

        Return mReturn

    End Function

    ''' <summary>
    ''' Returns 0 both when the item does not exist and when its WarnDays is null, so the caller
    ''' cannot tell these cases apart. AddLanviriaService stores this value on each new instance.
    ''' </summary>
    Public Shared Function GetServiceItemWarnDays(ByVal iServiceRefNo As Long) As Long
        Dim mWarnDays As Long = 0
        Dim mRow As DataRow

        mRow = DAC_DAL.Dac.ExecuteFirstDataRow(String.Format("SELECT [WarnDays] FROM [ServiceItems] WHERE [Refno] = {0}", iServiceRefNo))
        If Not mRow Is Nothing Then
            mWarnDays = NzLong(mRow("WarnDays"), 0)
        End If
        mRow = Nothing
        Return mWarnDays

    End Function

#End Region

#Region "Default Job Stages"

    ''' <summary>
    ''' Returns the item's relative default stages in RefNo order. Rows with a positive DateKey are
    ''' fixed deadlines and are left to GetDefaultDeadlineJobStages.
    ''' </summary>
    Public Shared Function GetDefaultJobStages(ByVal pServiceItem As clsServiceItem) As List(Of clsDefaultJobStage)
        Dim mReturn As New List(Of clsDefaultJobStage)
        Dim SQL As String
        Dim mTable As DataTable
        Dim mRow As DataRow
        Dim mTot As Long
        Dim m As Long
        Dim mJobStage As clsDefaultJobStage
        Try
            ' A null DateKey and a DateKey of 0 are both treated as "no fixed date", so this query
            ' and the DateKey > 0 query together cover every row with a non-negative key.
            SQL = String.Format("SELECT * FROM DefaultDeadline WHERE SERVICE = {0} AND (DateKey Is Null or DateKey = 0) ORDER BY RefNo", pServiceItem.RefNo)
            m = 0
            mTot = 0
            mTable = DAC_DAL.Dac.ExecDataTable(SQL)
            mTot = mTable.Rows.Count
            mReturn.Capacity = mTot
            For Each mRow In mTable.Rows
                mJobStage = New clsDefaultJobStage(mRow)
                ' Ordinal is the 0-based position in RefNo order;
                ' RecalculateDefaultStagesDatesAndDays renumbers it after edits.
                mJobStage.Ordinal = m
                mReturn.Add(mJobStage)
                mJobStage = Nothing
                m = m + 1
            Next
        Catch ex As Exception
            Throw

        End Try
        Return mReturn
    End Function

    ''' <summary>
    ''' Retrieves the default stages associated with the service item passed.
    ''' </summary>
    ''' <param name="pServiceRefNo">The Refno of the service</param>
    ''' <returns>A list of clsDefaultJobStage objects.</returns>
    Public Shared Function GetDefaultJobStages(ByVal pServiceRefNo As Long) As List(Of clsDefaultJobStage)
        ' Same query and numbering as the overload that takes a clsServiceItem, for callers that
        ' hold only the item's RefNo.
        Dim mReturn As New List(Of clsDefaultJobStage)
        Dim SQL As String
        Dim mTable As DataTable
        Dim mRow As DataRow
        Dim mTot As Long
        Dim m As Long
        Dim mJobStage As clsDefaultJobStage
        Try
            SQL = String.Format("SELECT * FROM DefaultDeadline WHERE SERVICE = {0} AND (DateKey Is Null or DateKey = 0) ORDER BY RefNo", pServiceRefNo)
            m = 0
            mTable = DAC_DAL.Dac.ExecDataTable(SQL)
            mTot = mTable.Rows.Count
            mReturn.Capacity = mTot
            For Each mRow In mTable.Rows
                mJobStage = New clsDefaultJobStage(mRow)
                mJobStage.Ordinal = m
                mReturn.Add(mJobStage)
                mJobStage = Nothing
                m = m + 1
            Next
        Catch ex As Exception
            Throw

        End Try
        Return mReturn
    End Function

    ''' <summary>
    ''' Re-dates an edited list of default stages. Stage 0 is always set to today plus its Days.
    ''' Every stage after StartIndex is chained from the previous stage's date plus its own Days.
    ''' Then Days is recomputed as the actual gap for stages 1 onward, and Ordinals are renumbered.
    ''' Example: Days 5, 3, 2 and StartIndex 0 give T+5, T+8, T+10. If stage 1 is then moved to T+9
    ''' and the method runs with StartIndex 1, stage 2 becomes T+11 and stage 1's Days becomes 4. An
    ''' empty list returns False.
    ''' </summary>
    Public Shared Function RecalculateDefaultStagesDatesAndDays(ByVal StartIndex As Long, ByRef pDefaultStages As List(Of clsDefaultJobStage)) As Boolean
        Dim mReturn As Boolean = False
        Dim ix As Long
        Dim mTot As Long
        mTot = pDefaultStages.Count
        If mTot > 0 Then
            ' Stage 0 is re-dated even when StartIndex is past it, so its date always follows
            ' today and its Days.
            pDefaultStages(0).DeadlineDate = DateTime.Today.AddDays(pDefaultStages(0).Days)
            If mTot > 1 Then
                If StartIndex + 1 <= mTot - 1 Then
                    ' Stages 1 to StartIndex keep the DeadlineDate they were given, which is how a
                    ' date edited by hand survives the recalculation.
                    For ix = StartIndex + 1 To mTot - 1
                        pDefaultStages(ix).DeadlineDate = pDefaultStages(ix - 1).DeadlineDate.AddDays(pDefaultStages(ix).Days)
                    Next
                End If
                ' This second pass runs over every stage, so Days stays consistent with the dates,
                ' including those left untouched by the chaining loop.
                For ix = 1 To mTot - 1
                    pDefaultStages(ix).Days = DateDiff(DateInterval.Day, pDefaultStages(ix - 1).DeadlineDate, pDefaultStages(ix).DeadlineDate)
                    pDefaultStages(ix).Ordinal = ix
                Next
            End If
            pDefaultStages(0).Ordinal = 0
            mReturn = True
        End If
        Return mReturn
    End Function

    ''' <summary>
    ''' Deletes one default stage row by RefNo. Nothing returns False without touching the database;
    ''' errors are rethrown.
    ''' </summary>
    Public Shared Function DeleteDefaultJobStageFromDatabase(ByVal pDefaultJobStage As clsDefaultJobStage) As Boolean
        Dim mReturn As Boolean
        Dim Msql As String = String.Empty


        mReturn = False
        Try
            If Not pDefaultJobStage Is Nothing Then
                Msql = String.Format("DELETE FROM DefaultDeadLine WHERE Refno = {0}", pDefaultJobStage.RefNo)
                ExecNonQuery(Msql)
                mReturn = True
            End If
        Catch ex As Exception
            mReturn = False
            Throw
        End Try
        Return mReturn
    End Function

    ''' <summary>
    ''' Returns the item's fixed-deadline rows (DateKey above 0), numbered 0, 1, 2 in RefNo order in
    ''' the same way as the relative stages.
    ''' </summary>
    Public Shared Function GetDefaultDeadlineJobStages(ByVal pServiceItem As clsServiceItem) As List(Of clsDefaultJobStage)
        Dim mReturn As New List(Of clsDefaultJobStage)
        Dim SQL As String
        Dim mTable As DataTable
        Dim mRow As DataRow
        Dim mTot As Long
        Dim m As Long
        Dim mJobStage As clsDefaultJobStage
        Try
            SQL = String.Format("SELECT * FROM DefaultDeadline WHERE SERVICE = {0} AND DateKey > 0 ORDER BY RefNo", pServiceItem.RefNo)
            m = 0
            mTable = Dac.ExecDataTable(SQL)
            mTot = mTable.Rows.Count
            mReturn.Capacity = mTot
            For Each mRow In mTable.Rows
                mJobStage = New clsDefaultJobStage(mRow)
                mJobStage.Ordinal = m
                mReturn.Add(mJobStage)
                mJobStage = Nothing
                m = m + 1
            Next
        Catch ex As Exception
            Throw

        End Try
        Return mReturn
    End Function

#End Region

#Region "Route 1"

#Region "Get"

    ''' <summary>
    ''' Retrieves the service with the given name from the services assigned to a client.
    ''' </summary>
    ''' <param name="iRefno">The client refno.</param>
    ''' <param name="sServiceName">The name of the service requested.</param>
    ''' <returns>The matching clsService object, or Nothing.</returns>
    Public Shared Function GetServiceFromClient(ByVal iRefno As Integer, ByVal sServiceName As String, ByVal bLanviria As Boolean) As clsService
        ' Searches the client's instances by name only, trimmed and case-insensitive. The Services
        ' query has no ORDER BY, so when several instances share a name the database's row order
        ' decides which is returned. Nothing is returned when none match.
        Dim mReturn As clsService
        Dim mList As List(Of clsService) = GetServicesForClient(iRefno)
        If Not (mList Is Nothing) AndAlso mList.Count > 0 Then
            ' The Lanviria flag passed in does not take part in the match.
            mReturn = mList.Find(Function(x) x.Name.ToLower.Trim = sServiceName.ToLower.Trim)
        End If
        Return mReturn
    End Function

    ''' <summary>
    ''' Returns every instance on the client, complete or not, wrapped by clsService's DataRow
    ''' constructor; a client with none gives an empty list.
    ''' </summary>
    Public Shared Function GetServicesForClient(ByVal pClientRefNo As Long) As List(Of clsService)
        Dim mReturn As New List(Of clsService)
        Dim SQL As String
        Dim mTable As DataTable
        Dim mRow As DataRow
        Dim mTot As Long
        Dim mService As clsService
        Try
            SQL = String.Format("SELECT * FROM Services WHERE ClientNo = {0}", pClientRefNo)
            mTable = DAC_DAL.Dac.ExecDataTable(SQL)
            mTot = mTable.Rows.Count
            mReturn.Capacity = mTot
            For Each mRow In mTable.Rows
                mService = New clsService(mRow)
                mReturn.Add(mService)
                mService = Nothing
            Next
        Catch ex As Exception
            Throw

        End Try
        Return mReturn

    End Function

    ''' <summary>
    ''' Retrieves a collection of payroll services.
    ''' </summary>
    ''' <param name="pClientRefno">The client refno</param>
    ''' <returns>A collection of clsService represnting payroll services.</returns>
    Public Shared Function GetPayrollServicesForClient(ByVal pClientRefno As Long) As List(Of clsService)
        ' Matches the literal name 'Payroll' on a Lanviria item, so payroll instances under another
        ' name are not returned.
        Dim mReturn As New List(Of clsService)
        Dim mSQL As String
        Dim mService As clsService
        Dim mTable As DataTable

        Try

            ' The inner query only picks the RefNos; its GROUP BY collapses any repeats the join
            ' could produce. The outer query then reads the full Services rows for those RefNos,
            ' so each instance appears once.
            mSQL = String.Format(
            "SELECT S2.* FROM Services AS S2 " +
            "WHERE S2.RefNo IN(" +
            "SELECT S.RefNo " +
            "FROM Services AS S " +
            "INNER JOIN ServiceItems AS SI ON S.ServiceRefno = SI.Refno " +
            "WHERE S.ServiceName ='Payroll' AND SI.Lanviria = True AND S.ClientNo = {0} " +
            "GROUP BY S.RefNo,  S.sFrequency)", pClientRefno)

            mTable = Dac.ExecDataTable(mSQL)
            mReturn.Capacity = mTable.Rows.Count
            For Each mRow As DataRow In mTable.Rows
                mService = New clsService(mRow)
                mReturn.Add(mService)
                mService = Nothing
            Next
        Catch ex As Exception
            Throw
        End Try

        Return mReturn

    End Function

    ''' <summary>
    ''' Counts a client's instances. Any adds no completion filter, Complete keeps rows with
    ''' sComplete True, and Incomplete keeps rows with sComplete False.
    ''' </summary>
    Public Shared Function GetCountOfServicesForClient(
    ByVal pClientRefNo As Long,
    Optional ByVal Condition As ServiceCompleteCondition = ServiceCompleteCondition.Any) As Long
        Dim mReturn As Long = 0
        Dim sSQL As String
        Dim ServicesRow As DataRow

        sSQL = String.Format("SELECT Count(RefNo) AS [CS] FROM Services WHERE [ClientNo] = {0}", pClientRefNo)
        Try
            ' Any other Condition value matches no Case and leaves the SQL unfiltered, the same as
            ' Any.
            Select Case Condition
                Case ServiceCompleteCondition.Complete
                    sSQL = sSQL & " AND [sComplete] = True"
                Case ServiceCompleteCondition.Incomplete
                    sSQL = sSQL & " AND [sComplete] = False"
            End Select

            ServicesRow = DAC_DAL.Dac.ExecuteFirstDataRow(sSQL)
            If Not ServicesRow Is Nothing Then
                mReturn = NzLong(ServicesRow("CS"), 0)
            End If
        Catch ex As Exception

            Throw
        Finally
            ServicesRow = Nothing
        End Try

        ' Assigning to the function name sets the return value in the same way a Return statement
        ' would.
        GetCountOfServicesForClient = mReturn

    End Function

    ''' <summary>
    ''' Retrieves all job stages (past,present,future) for a specific service.
    ''' </summary>
    ''' <returns>A list containing all job stages for the service.</returns>
    Public Shared Function GetServiceJobStagesForClient(ByVal pService As clsService) As List(Of clsJobStage)
        Dim mReturn As New List(Of clsJobStage)
        Dim msql As String
        Dim mtable As DataTable
        Dim mRow As DataRow
        Dim mTot As Long
        Dim i As Long
        Dim mjobstage As clsJobStage

        Try
            ' The LEFT JOIN keeps stages with no completing user, whose CompletedByName is then
            ' null. The DateKey filter leaves out fixed deadlines, so only the relative stages are
            ' returned.
            msql = String.Format("SELECT JS.*, SU.[Name] As CompletedByName FROM JobStages AS JS LEFT JOIN SYS_USER AS SU ON JS.[Completed_By] = SU.RefNo WHERE JS.ServiceRefNo = {0} AND (JS.DateKey Is Null OR JS.DateKey = 0) ORDER BY JS.[DeadlineDate],JS.[RefNo]", pService.RefNo)

            i = 0
            mtable = Dac.ExecDataTable(msql)
            mTot = mtable.Rows.Count
            mReturn.Capacity = mTot
            For Each mRow In mtable.Rows
                mjobstage = New clsJobStage(mRow)
                mjobstage.Ordinal = i
                mReturn.Add(mjobstage)
                mjobstage = Nothing
                i = i + 1
            Next

            If mReturn.Count > 0 Then
                ' Ordinals were given in row order, so this sort keeps the DeadlineDate, RefNo
                ' order of the query.
                mReturn.Sort(Function(x, y) x.Ordinal.CompareTo(y.Ordinal))
            End If

            ' Recomputes each stage's Days from the loaded dates, measuring the first from the
            ' service's StartDate.
            CalculateDays(mReturn, pService.StartDate)

        Catch ex As Exception
            Throw
        End Try
        Return mReturn

    End Function

    ''' <summary>
    ''' Same as GetServiceJobStagesForClient but without the DateKey filter, so fixed-deadline
    ''' stages are included. DeleteService, MoveServiceTo and the company secretarial helpers rely
    ''' on this to reach every stage.
    ''' </summary>
    Public Shared Function GetServiceJobStagesAndFixedDeadlinesForClient(ByVal pService As clsService) As List(Of clsJobStage)
        Dim mReturn As New List(Of clsJobStage)
        Dim msql As String
        Dim mtable As DataTable
        Dim mRow As DataRow
        Dim mTot As Long
        Dim i As Long
        Dim mjobstage As clsJobStage

        Try
            msql = String.Format("SELECT JS.*, SU.[Name] As CompletedByName FROM JobStages AS JS LEFT JOIN SYS_USER AS SU ON JS.[Completed_By] = SU.RefNo WHERE JS.ServiceRefNo = {0} ORDER BY JS.[DeadlineDate],JS.[RefNo]", pService.RefNo)

            i = 0
            mtable = Dac.ExecDataTable(msql)
            mTot = mtable.Rows.Count
            mReturn.Capacity = mTot
            For Each mRow In mtable.Rows
                mjobstage = New clsJobStage(mRow)
                mjobstage.Ordinal = i
                mReturn.Add(mjobstage)
                mjobstage = Nothing
                i = i + 1
            Next


            If mReturn.Count > 0 Then
                mReturn.Sort(Function(x, y) x.Ordinal.CompareTo(y.Ordinal))
            End If
            CalculateDays(mReturn, pService.StartDate)
        Catch ex As Exception

            Throw
        End Try
        Return mReturn

    End Function

    ''' <summary>
    ''' Returns only the non-fixed stages whose RefNo is greater than the service's
    ''' LastJobStageRefNo, that is, the stages added after that marker, ordered by DeadlineDate.
    ''' PeriodEndPayroll uses this set as the template for the next period.
    ''' </summary>
    Public Shared Function GetLastSetOfServiceJobStagesForClient(ByVal pService As clsService) As List(Of clsJobStage)
        Dim mReturn As New List(Of clsJobStage)
        Dim msql As String
        Dim mtable As DataTable
        Dim mRow As DataRow
        Dim mTot As Long
        Dim i As Long
        Dim mjobstage As clsJobStage

        Try
            msql = String.Format("SELECT JS.*, SU.[Name] AS CompletedByName FROM JobStages AS JS LEFT JOIN SYS_USER AS SU ON JS.[Completed_By] = SU.Refno WHERE JS.ServiceRefNo = {0} AND (JS.DateKey Is Null OR JS.DateKey = 0) AND JS.RefNo > {1} ORDER BY JS.[DeadlineDate]", pService.RefNo, pService.LastJobStageRefNo)

            i = 0
            mtable = Dac.ExecDataTable(msql)
            mTot = mtable.Rows.Count
            mReturn.Capacity = mTot
            For Each mRow In mtable.Rows
                mjobstage = New clsJobStage(mRow)
                mjobstage.Ordinal = i
                mReturn.Add(mjobstage)
                mjobstage = Nothing
                i = i + 1
            Next

            If mReturn.Count > 0 Then
                mReturn.Sort(Function(x, y) x.Ordinal.CompareTo(y.Ordinal))
            End If

            CalculateDays(mReturn, pService.StartDate)

        Catch ex As Exception
            Throw
        End Try
        Return mReturn

    End Function

    ''' <summary>
    ''' Finds the service instance whose sID equals the task's ID; the first row wins, and Nothing
    ''' is returned when there is none.
    ''' </summary>
    Public Shared Function GetMatchingServiceForTask(ByVal pTask As absTask) As clsService
        Dim mReturn As clsService = Nothing
        Dim oParam As DbParameter() = {DAC_DAL.Dac.Parameter("@ID", pTask.ID)}

        Try
            Dim mSQL As String = String.Format("SELECT * FROM Services WHERE [sID] = @ID")
            Dim mTable As DataTable = DAC_DAL.Dac.ExecuteDataTable(mSQL, oParam)
            If mTable.Rows.Count > 0 Then
                Dim oRow As DataRow = mTable.Rows(0)
                mReturn = New clsService(oRow)
            End If
        Catch ex As Exception
            Throw
        End Try

        Return mReturn

    End Function

    ''' <summary>
    ''' Looks up the Deadlines row carrying the service's ID and turns it into an "Event" task
    ''' through clsTaskManager; Nothing is returned when no row matches.
    ''' </summary>
    Public Shared Function GetMatchingTaskForService(ByVal pService As clsService) As absTask
        Dim mReturn As absTask = Nothing
        Dim oParam As DbParameter() = {DAC_DAL.Dac.Parameter("@ID", pService.ID)}

        Try
            Dim mSQL As String = String.Format("SELECT * FROM Deadlines WHERE [ID] = @ID")
            Dim mTable As DataTable = DAC_DAL.Dac.ExecuteDataTable(mSQL, oParam)
            If mTable.Rows.Count > 0 Then
                Dim oRow As DataRow = mTable.Rows(0)
                mReturn = clsTaskManager.GetInstanceOf("Event", oRow)
            End If
        Catch ex As Exception
            Throw
        End Try

        Return mReturn

    End Function

    ''' <summary>
    ''' Finds the job stage linked to a task through the shared ID, adding the completing user's
    ''' name through the same LEFT JOIN as the stage list queries.
    ''' </summary>
    Public Shared Function GetMatchingJobStageForTask(ByVal pTask As absTask) As clsJobStage
        Dim mReturn As clsJobStage = Nothing
        Dim oParam As DbParameter() = {DAC_DAL.Dac.Parameter("@ID", pTask.ID)}

        Try
            Dim mSQL As String = String.Format(
            "SELECT JS.*,SU.[Name] AS CompletedByName " +
            "FROM JobStages AS JS LEFT JOIN SYS_USER AS SU ON JS.[Completed_By] = SU.RefNo " +
            "WHERE JS.[ID] = @ID")
            Dim mTable As DataTable = DAC_DAL.Dac.ExecuteDataTable(mSQL, oParam)
            If mTable.Rows.Count > 0 Then
                Dim oRow As DataRow = mTable.Rows(0)
                mReturn = New clsJobStage(oRow)
            End If
        Catch ex As Exception
            Throw
        End Try

        Return mReturn

    End Function

    ''' <summary>
    ''' The reverse lookup of GetMatchingJobStageForTask: the Deadlines row with the stage's ID,
    ''' built as an "Event" task.
    ''' </summary>
    Public Shared Function GetMatchingTaskForJobStage(ByVal pJobStage As clsJobStage) As absTask
        Dim mReturn As absTask = Nothing
        Dim oParam As DbParameter() = {DAC_DAL.Dac.Parameter("@ID", pJobStage.ID)}

        Try
            Dim mSQL As String = String.Format("SELECT * FROM Deadlines WHERE [ID] = @ID")
            Dim mTable As DataTable = DAC_DAL.Dac.ExecuteDataTable(mSQL, oParam)
            If mTable.Rows.Count > 0 Then
                Dim oRow As DataRow = mTable.Rows(0)
                mReturn = clsTaskManager.GetInstanceOf("Event", oRow)
            End If
        Catch ex As Exception
            Throw
        End Try

        Return mReturn

    End Function

#End Region

#Region "Create"

    ''' <summary>
    ''' Writes each default stage as an "Event" task plus a job stage sharing the task's new GUID.
    ''' The task is placed at 09:00 on the stage's date (when that date has no time part) for 15
    ''' minutes, and is marked as a template. Tasks that land on the same day are laid end to end.
    ''' An empty list returns False without writing anything.
    ''' </summary>
    Public Shared Function CreateInitialJobStagesAndTasks(ByVal pService As clsService, ByVal pStages As List(Of clsDefaultJobStage)) As Boolean
        Dim Result As Boolean = False
        Dim mTask As absTask
        Dim mJobStage As clsJobStage
        Dim DL(0) As Long
        Dim PrevDeadlineDate As Date = Nothing
        Dim EndDeadlineDate As Date = Nothing

        Try
            If pStages.Count > 0 Then
                For Each mDefaultJobStage As clsDefaultJobStage In pStages
                    DL(0) = pService.ClientNo
                    ' Each stage gets a fresh task, so a list of n stages writes n tasks and n
                    ' stages.
                    mTask = clsTaskManager.GetInstanceOf("Event")
                    With mTask
                        .ClientNo = pService.ClientNo
                        .Deadline = mDefaultJobStage.DeadLine
                        ' Adding nine hours to a midnight date gives a 09:00 start; EndTime below
                        ' is set 15 minutes later.
                        .DeadlineDate = mDefaultJobStage.DeadlineDate.AddHours(9) 'EndsOn
                        .Type = mDefaultJobStage.Type
                        .Status = "In Progress"
                        .Service = pService.Name
                        .Staff = mDefaultJobStage.Staff
                        .EndTime = .DeadlineDate.AddMinutes(15)
                        .Template = True
                        .ID = CreateSafeGUID()
                        ' Nothing for a Date is the default value, so the first task, which has no
                        ' predecessor, skips the overlap check.
                        If PrevDeadlineDate <> Nothing Then
                            If PrevDeadlineDate.Date = .DeadlineDate.Date Then
                                ' A task on the same day as the previous one, starting no later
                                ' than it, is moved. Example: three stages dated the same day all
                                ' at 09:00 become 09:00–09:15, 09:15–09:30 and 09:30–09:45.
                                If .DeadlineDate.TimeOfDay <= PrevDeadlineDate.TimeOfDay Then
                                    ' The 19:45 test uses this task's own time before the move.
                                    ' Only a task whose own time is after 19:30 is sent back to
                                    ' 09:00 that day; otherwise it starts at the previous task's
                                    ' EndTime.
                                    If .DeadlineDate.TimeOfDay.Add(TimeSpan.Parse("00:15:00")) > TimeSpan.Parse("19:45:00") Then
                                        .DeadlineDate = New DateTime(.DeadlineDate.Year, .DeadlineDate.Month, .DeadlineDate.Day, 9, 0, 0)
                                        .EndTime = .DeadlineDate.AddMinutes(15)
                                    Else
                                        .DeadlineDate = EndDeadlineDate
                                        .EndTime = .DeadlineDate.AddMinutes(15)
                                    End If
                                End If
                            End If
                        End If
                        PrevDeadlineDate = .DeadlineDate
                        EndDeadlineDate = .EndTime
                        .Save(False)

                    End With

                    mJobStage = New clsJobStage()
                    With mJobStage
                        .ClientNo = pService.ClientNo
                        .Deadline = mDefaultJobStage.DeadLine
                        ' The stage keeps the default stage's date without the nine hours or any
                        ' shift made to the task, so the stage and task times can differ.
                        .DeadlineDate = mDefaultJobStage.DeadlineDate
                        .Type = mDefaultJobStage.Type
                        .Status = "In Progress"
                        .Service = pService.Name
                        .Staff = mDefaultJobStage.Staff
                        .ServiceRefNo = pService.RefNo
                        ' Sharing the ID is what lets GetMatchingTaskForJobStage and
                        ' GetMatchingJobStageForTask find one from the other.
                        .ID = mTask.ID
                    End With
                    mJobStage.Save(False)
                Next

                Result = True
            End If
        Catch ex As Exception
            Result = False
            Throw
        End Try

        Return Result

    End Function

    ''' <summary>
    ''' Create the client default job stages from the list of default job stages passed to
    ''' the client job stages.  We pass the service refno, name an client refno so that
    ''' we do not create a clientstore object inside the journstage object thereby limiting
    ''' database connections.
    ''' </summary>
    Public Shared Function TransformDefaultJobStageToJobStage(ByVal pClientRefNo As Long, ByVal pService As clsService, ByVal pDef As List(Of clsDefaultJobStage)) As List(Of clsJobStage)
        ' Builds unsaved job stages in memory, one per default stage and in the same order. A
        ' Nothing or empty pDef gives an empty list.
        Dim mReturn As New List(Of clsJobStage)
        Dim mStage As clsJobStage
        Try
            If Not pDef Is Nothing AndAlso pDef.Count > 0 Then
                mReturn.Capacity = pDef.Count
                For Each mDef As clsDefaultJobStage In pDef
                    ' The client RefNo and service are passed in so the stage can be filled
                    ' without loading the client.
                    mStage = New clsJobStage(pClientRefNo, pService, mDef)
                    mReturn.Add(mStage)
                Next

            End If
        Catch ex As Exception
            Throw

        End Try

        Return mReturn

    End Function

    ''' <summary>
    ''' Saves already-built stages with a matching task each. The slotting rule is the same as in
    ''' CreateInitialJobStagesAndTasks, but the stage's DeadlineDate is used as is and the tasks are
    ''' not templates. Completion state is copied onto each task, and each stage is joined to the
    ''' service's JobStagesHeader. An empty list returns False.
    ''' </summary>
    Public Shared Function CreateAdditionalJobStagesAndTasks(ByVal pService As clsService, ByVal pStages As List(Of clsJobStage)) As Boolean
        Dim Result As Boolean = False
        Dim mTask As absTask
        Dim DL(0) As Long
        Dim PrevDeadlineDate As Date = Nothing
        Dim EndDeadlineDate As Date = Nothing

        Try
            If pStages.Count > 0 Then
                For Each mStage As clsJobStage In pStages
                    DL(0) = pService.ClientNo
                    mTask = clsTaskManager.GetInstanceOf("Event")
                    With mTask
                        .ClientNo = pService.ClientNo
                        .Deadline = mStage.Deadline
                        ' No nine-hour offset is added here, unlike the initial creation, so the
                        ' task starts at whatever time the stage's date carries.
                        .DeadlineDate = mStage.DeadlineDate
                        .Type = mStage.Type
                        .Status = "In Progress"
                        .Service = pService.Name
                        .Staff = mStage.Staff
                        .EndTime = CType(.DeadlineDate, DateTime).AddMinutes(15)
                        .Template = False
                        .ID = CreateSafeGUID()
                        ' Reminder times are set before the slotting below, which may still move
                        ' DeadlineDate and EndTime.
                        clsTaskManager.CreateReminderTimes(mTask)
                        .Complete = mStage.Complete
                        If mStage.Complete Then
                            .DateComplete = mStage.DateComplete
                            .Complete = True
                        Else
                            .DateComplete = Nothing
                            .Complete = False
                        End If
                        ' From here on, same-day slotting as in CreateInitialJobStagesAndTasks:
                        ' move to the previous EndTime, or to 09:00 when this task's own time plus
                        ' 15 minutes passes 19:45.
                        If PrevDeadlineDate <> Nothing Then
                            If PrevDeadlineDate.Date = .DeadlineDate.Date Then
                                If .DeadlineDate.TimeOfDay <= PrevDeadlineDate.TimeOfDay Then
                                    If .DeadlineDate.TimeOfDay.Add(TimeSpan.Parse("00:15:00")) > TimeSpan.Parse("19:45:00") Then
                                        .DeadlineDate = New DateTime(.DeadlineDate.Year, .DeadlineDate.Month, .DeadlineDate.Day, 9, 0, 0)
                                        .EndTime = .DeadlineDate.AddMinutes(15)
                                    Else
                                        .DeadlineDate = EndDeadlineDate
                                        .EndTime = .DeadlineDate.AddMinutes(15)
                                    End If
                                End If
                            End If
                        End If
                        PrevDeadlineDate = .DeadlineDate
                        EndDeadlineDate = .EndTime
                        .Save(False)

                    End With
                    ' Only the task's ID is copied back to the stage; a shifted task time is not.
                    mStage.ID = mTask.ID
                    mStage.JobStagesHeaderID = pService.JobStagesHeader.ID
                    mStage.Save(False)

                Next

                Result = True
            End If
        Catch ex As Exception
            Result = False
            Throw
        End Try

        Return Result

    End Function

#End Region

    ''' <summary>
    ''' Builds the client view: "Main" holds the newest instance (highest RefNo) of each
    ''' ServiceName/Lanviria pair, and "Subs" holds every instance, related on those two columns.
    ''' Matches include services on this client and any service carrying one of the client's GUIDs
    ''' that is not "n/a". Errors are handled here: the result is Nothing and pErrored is True.
    ''' </summary>
    Public Shared Function GetServiceDataSetForClientView(ByVal pRefNo As Long, ByRef pErrored As Boolean) As DataSet
        Dim ds As New DataSet
        Dim sdDataColumn As New DataColumn
        Dim mTable, tblSubs As DataTable
        Dim ParentColumns(1) As DataColumn
        Dim ChildColumns(1) As DataColumn
        Dim StatusColumn As New DataColumn
        Dim TempStatusColumn As New DataColumn
        Dim oGUIDs As New clsOTHERGUIDs
        Dim oCC As New ClientStoreBLL

        ' The GUIDs are read before the Try, so a failure here propagates as an exception instead
        ' of setting pErrored.
        oGUIDs = DirectCast(oCC.getClientGUIDValues(pRefNo, False), clsOTHERGUIDs)
        Try
            ' Two separate Status columns are built because a DataColumn can belong to only one
            ' DataTable.
            StatusColumn.DataType = GetType(Long)
            StatusColumn.ColumnName = "Status"
            TempStatusColumn.DataType = GetType(Long)
            TempStatusColumn.ColumnName = "Status"

            Dim sln As String = String.Empty
            Dim sdb As New System.Text.StringBuilder

            ' The first query finds the highest RefNo for each ServiceName and Lanviria pair.
            ' These are the newest instances that become the Main rows.
            sdb.Append(
            "SELECT Max(s.[RefNo]) AS MaxRef FROM SERVICES s LEFT JOIN ServiceItems si ON s.[ServiceRefNo] = si.[RefNo] ")
            sdb.Append(
            "WHERE (s.[ClientNo] = " + pRefNo.ToString)
            ' Each GUID adds an OR branch unless it is "n/a" in any casing, so instances filed
            ' under the client's GUIDs count even when their ClientNo is another client.
            If oGUIDs.TAX.ToLower <> "n/a" Then sdb.Append(" OR s.GUIDTAX = '" + oGUIDs.TAX + "'")
            If oGUIDs.CT.ToLower <> "n/a" Then sdb.Append(" OR s.GUIDCT = '" + oGUIDs.CT + "'")
            If oGUIDs.AP.ToLower <> "n/a" Then sdb.Append(" OR s.GUIDAP = '" + oGUIDs.AP + "'")
            If oGUIDs.Pay.ToLower <> "n/a" Then sdb.Append(" OR s.GUIDPay = '" + oGUIDs.Pay + "'")
            If oGUIDs.Trusts.ToLower <> "n/a" Then sdb.Append(" OR s.GUIDTRUSTS = '" + oGUIDs.Trusts + "'")
            If oGUIDs.P11D.ToLower <> "n/a" Then sdb.Append(" OR s.GUIDP11D = '" + oGUIDs.P11D + "'")
            If oGUIDs.AccountsPlus.ToLower <> "n/a" Then sdb.Append(" OR s.GUIDAccountsPlus = '" + oGUIDs.AccountsPlus + "'")
            sdb.Append(") GROUP BY s.[ServiceName], si.[Lanviria]")

            mTable = DAC_DAL.Dac.ExecDataTable(sdb.ToString)

            Dim ix As Integer = 0

            ' ix stays 0, so every MaxRef is appended with a leading ", ". Values 12, 40 and 41
            ' give ", 12, 40, 41", and the Substring below trims it to "12, 40, 41".
            For Each row As DataRow In mTable.Rows

                If ix = 0 Then
                    sln = sln & ", " & row("MaxRef").ToString
                End If
            Next

            ' No matching instances leaves sln empty, and Main then falls back to the unfiltered
            ' query in the Else branch.
            If Not String.IsNullOrEmpty(sln) Then
                sln = sln.Substring(2)
            End If

            sdb.Clear()
            sdb.Append("SELECT s.[RefNo], s.[ServiceName], s.[Year], si.[Lanviria], s.ServiceRefNo FROM SERVICES s ")
            sdb.Append(" LEFT JOIN ServiceItems si ")
            sdb.Append(" ON s.[ServiceRefNo] = si.[RefNo]")
            sdb.Append(" WHERE (s.[ClientNo] = " + pRefNo.ToString)
            If oGUIDs.TAX.ToLower <> "n/a" Then sdb.Append(" OR s.GUIDTAX = '" + oGUIDs.TAX + "'")
            If oGUIDs.CT.ToLower <> "n/a" Then sdb.Append(" OR s.GUIDCT = '" + oGUIDs.CT + "'")
            If oGUIDs.AP.ToLower <> "n/a" Then sdb.Append(" OR s.GUIDAP = '" + oGUIDs.AP + "'")
            If oGUIDs.Pay.ToLower <> "n/a" Then sdb.Append(" OR s.GUIDPay = '" + oGUIDs.Pay + "'")
            If oGUIDs.Trusts.ToLower <> "n/a" Then sdb.Append(" OR s.GUIDTRUSTS = '" + oGUIDs.Trusts + "'")
            If oGUIDs.P11D.ToLower <> "n/a" Then sdb.Append(" OR s.GUIDP11D = '" + oGUIDs.P11D + "'")
            If oGUIDs.AccountsPlus.ToLower <> "n/a" Then sdb.Append(" OR s.GUIDAccountsPlus = '" + oGUIDs.AccountsPlus + "'")
            ' The IN list limits Main to one row per ServiceName and Lanviria pair, which the
            ' relation below needs as a unique parent key.
            If Not String.IsNullOrEmpty(sln) Then
                sdb.Append(") AND s.refno IN (" + sln + ") ")
                sdb.Append(" ORDER BY s.[ServiceName]")
            Else
                sdb.Append(") ORDER BY s.[ServiceName]")
            End If
            mTable = DAC_DAL.Dac.ExecDataTable(sdb.ToString)

            ' The table names "Main" and "Subs" are the names the relation and its callers look
            ' the tables up by.
            mTable.TableName = "Main"

            mTable.Columns.Add(StatusColumn)
            mTable.PrimaryKey = {mTable.Columns("RefNo")}

            sdb.Clear()
            sdb.Append("SELECT s.[RefNo], s.[ServiceName], s.[Year],")
            ' Instances with CMFlag set show no start date in Subs.
            sdb.Append("iif(s.[CMFlag]=True,null,s.[sStartDate]) AS [sStartDate],")
            sdb.Append("s.[sDateComplete], s.[sComplete], si.[Lanviria], s.[ServiceRefNo] FROM SERVICES s ")
            sdb.Append("LEFT JOIN ServiceItems si ON s.[ServiceRefNo] = si.[RefNo] ")

            sdb.Append("WHERE ([ClientNo] = " + pRefNo.ToString)
            If oGUIDs.TAX.ToLower <> "n/a" Then sdb.Append(" OR s.GUIDTAX = '" + oGUIDs.TAX + "'")
            If oGUIDs.CT.ToLower <> "n/a" Then sdb.Append(" OR s.GUIDCT = '" + oGUIDs.CT + "'")
            If oGUIDs.AP.ToLower <> "n/a" Then sdb.Append(" OR s.GUIDAP = '" + oGUIDs.AP + "'")
            If oGUIDs.Pay.ToLower <> "n/a" Then sdb.Append(" OR s.GUIDPay = '" + oGUIDs.Pay + "'")
            If oGUIDs.Trusts.ToLower <> "n/a" Then sdb.Append(" OR s.GUIDTRUSTS = '" + oGUIDs.Trusts + "'")
            If oGUIDs.P11D.ToLower <> "n/a" Then sdb.Append(" OR s.GUIDP11D = '" + oGUIDs.P11D + "'")
            If oGUIDs.AccountsPlus.ToLower <> "n/a" Then sdb.Append(" OR s.GUIDAccountsPlus = '" + oGUIDs.AccountsPlus + "'")
            sdb.Append(") ORDER BY s.[ServiceName]")

            tblSubs = Dac.ExecDataTable(sdb.ToString)
            tblSubs.TableName = "Subs"

            tblSubs.Columns.Add(TempStatusColumn)
            tblSubs.PrimaryKey = {tblSubs.Columns("RefNo")}

            ' A status failure is reported through pErrored while the dataset is still built and
            ' returned.
            pErrored = Not AddStatusColumn(pRefNo, tblSubs)

            'add tables to dataset
            ds.Tables.Add(mTable)
            ' Main must be added first; both tables must be in the DataSet before the relation can
            ' join them.
            ds.Tables.Add(tblSubs)

            'Create the relation columns
            ParentColumns(0) = ds.Tables("Main").Columns("ServiceName")
            ' The relation joins on ServiceName and Lanviria, and is added with constraints on.
            ' Main's pairs must therefore be unique and every Subs row must have a parent. A Subs
            ' row without a parent would throw, and the Catch below would turn that into pErrored
            ' with a Nothing result.
            ParentColumns(1) = ds.Tables("Main").Columns("Lanviria")
            ChildColumns(0) = ds.Tables("Subs").Columns("ServiceName")
            ChildColumns(1) = ds.Tables("Subs").Columns("Lanviria")

            'add a datarelation
            ds.Relations.Add("Subs", ParentColumns, ChildColumns, True)

        Catch ex As Exception
            ' Errors are logged through clsExceptionHandler and not rethrown; callers must check
            ' pErrored or a Nothing return.
            pErrored = True
            ds = Nothing
            clsExceptionHandler.HandleException(ex, "clsServiceManager.GetServiceDataSetForClientView")

        End Try

        Return ds

    End Function

    ''' <summary>
    ''' Deletes each stage row outright and marks its linked task deleted by stamping TimeStamp and
    ''' DeletedTimeStamp with the current time as "yyyy-MM-dd HH:mm:ss" text. Each statement runs on
    ''' its own, so an exception part-way leaves the stages already processed deleted before it is
    ''' rethrown.
    ''' </summary>
    Public Shared Function DeleteJobStagesAndTasks(ByVal pDeleted As List(Of clsJobStage)) As Boolean
        Dim Result As Boolean = False
        Dim SQL As String = String.Empty
        Dim oParam(2) As DbParameter

        Try
            If pDeleted.Count > 0 Then
                For Each mdead As clsJobStage In pDeleted
                    ' The RefNo is written straight into the SQL text; stages with a blank ID get
                    ' no task update.
                    Dac.ExecNonQuery(String.Format("DELETE FROM JobStages WHERE RefNo  = {0}", mdead.RefNo))
                    If Not String.IsNullOrEmpty(mdead.ID) Then
                        ' The task row is kept and only stamped, unlike the job stage, which is
                        ' removed.
                        SQL = "UPDATE Deadlines SET [TimeStamp] = @NW, [DeletedTimeStamp] = @DTS WHERE ID = @ID"
                        oParam(0) = Dac.Parameter("@NW", Format(Now, "yyyy-MM-dd HH:mm:ss"))
                        oParam(1) = Dac.Parameter("@DTS", Format(Now, "yyyy-MM-dd HH:mm:ss"))
                        oParam(2) = Dac.Parameter("@ID", mdead.ID)
                        ExecNonQueryParam(SQL, oParam)
                    End If
                Next

                Result = True
            Else
                ' An empty list also returns True, so the result only distinguishes success from
                ' an exception.
                Result = True
            End If

        Catch ex As Exception
            Result = False
            Throw
        End Try

        Return Result

    End Function

    ''' <summary>
    ''' Marks one stage complete today by the current system user and returns the result of its
    ''' Save. The linked task is not touched.
    ''' </summary>
    Public Shared Function CompleteJobStage(ByRef Jobstage As clsJobStage) As Boolean
        Dim Result As Boolean = False
        Dim mjob As clsJobStage

        mjob = Jobstage

        ' Both DateComplete and Date_Completed are set to today.
        mjob.Complete = True
        mjob.DateComplete = Date.Today
        mjob.Date_Completed = Date.Today
        mjob.CompletedBy = ClsUser.SystemUser.RefNo

        Result = mjob.Save(False)

        Return Result

    End Function

    ''' <summary>
    ''' Completes every open non-fixed stage of the service. Returns True whenever at least one
    ''' stage exists, whatever the individual saves report, and False when there are none.
    ''' </summary>
    Public Shared Function CompleteAllJobStages(ByRef Service As clsService) As Boolean
        Dim Result As Boolean = False
        Dim mjobstages As List(Of clsJobStage)

        ' Fixed-deadline stages are not included in this list, so they stay open.
        mjobstages = GetServiceJobStagesForClient(Service)

        If Not (mjobstages Is Nothing) AndAlso (mjobstages.Count > 0) Then
            ' Stages that are already complete are skipped, keeping their original completion date
            ' and user.
            Result = True

            For Each mjob As clsJobStage In mjobstages
                If Not mjob.Complete Then
                    CompleteJobStage(mjob)
                End If
            Next
        End If

        Return Result

    End Function

    ''' <summary>
    ''' For Lanviria payroll, the client counts as having the service only when weekly, fortnightly,
    ''' lunar and monthly payroll instances all exist, so another frequency can still be added.
    ''' Other services need any instance with that ServiceRefNo.
    ''' </summary>
    Public Shared Function ServiceExistsForClient(ByRef pService As clsServiceItem, ByVal pClientRefNo As Long) As Boolean
        Dim mReturn As Boolean = False
        Dim mSQL As String = "SELECT Count(RefNo) AS CRN FROM Services WHERE ClientNo=@CN AND ServiceRefNo = @SRN"
        Dim mParams(1) As DbParameter
        Dim mColl As List(Of clsService)

        ' The payroll branch is chosen by the item's name alone, in any casing; the Lanviria test
        ' happens inside RemovePayrollFromExistingServiceList.
        If pService.ServiceName.ToLower = "payroll" Then

            mColl = GetServicesForClient(pClientRefNo)
            If Not mColl Is Nothing AndAlso mColl.Count > 0 Then
                ' Unless the client already has all four frequencies, this removes the payroll
                ' instances with ServiceRefNo 7. The loop below then finds payroll only when the
                ' set is complete, or when the item's RefNo differs from 7.
                RemovePayrollFromExistingServiceList(pClientRefNo, mColl)
            End If

            ' GetServicesForClient always returns a list, so this loop is reached even when it is
            ' empty and then finds nothing.
            For Each mS As clsService In mColl
                If mS.ServiceRefNo = pService.RefNo Then
                    mReturn = True
                    Exit For
                End If
            Next
        Else

            mParams(0) = Dac.Parameter("@CN", pClientRefNo)
            mParams(1) = Dac.Parameter("@SRN", pService.RefNo)
            mReturn = (Dac.ExecScalar(mSQL, mParams) > 0)

        End If
        Return mReturn

    End Function

    ''' <summary>
    ''' Treats the service as used on a timesheet when any TimeSheetBuildup row for the same client
    ''' has a JobCode equal to the service's Name. Matching is by name, not by instance RefNo.
    ''' </summary>
    Public Shared Function IsServiceOnATimesheet(ByVal pService As clsService) As Boolean
        Dim mReturn As Boolean = False
        Dim mSQL As String = "SELECT COUNT(RefNo) AS TSL FROM TimeSheetBuildup WHERE [ClientNo] = @CN AND [JobCode] = @JC"
        Dim mParams(1) As DbParameter
        Dim oRow As DataRow

        Try
            mParams(0) = Dac.Parameter("@CN", pService.ClientNo)
            mParams(1) = Dac.Parameter("@JC", pService.Name)
            oRow = Dac.ExecuteFirstDataRow(mSQL, mParams)
            If Not oRow Is Nothing Then
                mReturn = NzLong(oRow("TSL"), 0) > 0
            End If
        Catch
            mReturn = False
            Throw
        Finally
            oRow = Nothing
        End Try

        Return mReturn
    End Function

    ''' <summary>
    ''' Returns True as soon as any non-fixed stage is complete, so a fully complete service also
    ''' returns True, while one with no stages returns False.
    ''' </summary>
    Public Shared Function IsServicePartiallyComplete(ByVal pService As clsService) As Boolean
        Dim mReturn As Boolean = False
        Dim mJS As List(Of clsJobStage) = GetServiceJobStagesForClient(pService)

        If Not mJS Is Nothing Then
            For Each mj As clsJobStage In mJS
                If mj.Complete Then
                    mReturn = True
                    Exit For
                End If
            Next
        End If
        mJS = Nothing

        Return mReturn

    End Function

    Public Shared Function AllJobStagesComplete(ByRef pService As clsService) As Boolean
        ' Result starts as True, so a service with no non-fixed stages counts as fully complete;
        ' fixed-deadline stages are not checked.
        Dim Result As Boolean = True
        Dim mJobStages As List(Of clsJobStage)

        Try
            mJobStages = GetServiceJobStagesForClient(pService)
            If Not (mJobStages Is Nothing) AndAlso (mJobStages.Count > 0) Then
                For Each mjs As clsJobStage In mJobStages
                    If mjs.Complete = False Then
                        Result = False
                        Exit For
                    End If
                Next
            End If
        Catch ex As Exception
            Result = False
            Throw
        Finally
            mJobStages = Nothing
        End Try
        Return Result


    End Function

    ''' <summary>
    ''' Deletes a service instance and its stages, and marks its own task and its stages' tasks
    ''' deleted, all in one transaction. When pDeleteNonServiceTasks is set, it also marks deleted
    ''' the client's future tasks under this service name whose type is not deadline, job or job
    ''' stage. Returns False without acting when BeginTrans fails; on error it rolls back and
    ''' rethrows.
    ''' </summary>
    Public Shared Function DeleteService(ByVal pService As clsService, ByVal pDeleteNonServiceTasks As Boolean) As Boolean
        Dim Result As Boolean = False
        Dim SQL As String = String.Format("DELETE FROM Services WHERE RefNo = {0}", pService.RefNo)
        Dim mStages As List(Of clsJobStage)
        Dim oParam(0) As DbParameter
        Dim oParam3(2) As DbParameter
        Dim oParam4(2) As DbParameter
        Dim oParam5(4) As DbParameter

        Try
            ' The stages, fixed ones included, are read before the rows are deleted, because their
            ' IDs are needed later to find their tasks.
            mStages = GetServiceJobStagesAndFixedDeadlinesForClient(pService)
            ' Everything from here to CommitTrans runs in the one transaction.
            If BeginTrans() Then
                DAC_DAL.Dac.ExecNonQueryParamWithTrans(SQL)
                ' The service's own "Job" task is matched through the instance's ID.
                If Not String.IsNullOrEmpty(pService.ID) Then
                    SQL = "UPDATE Deadlines SET [Timestamp] = @NW, [DeletedTimeStamp] = @DTS WHERE [ID] = @ID"
                    oParam3(0) = Dac.Parameter("@NW", Format(Now, "yyyy-MM-dd HH:mm:ss"))
                    oParam3(1) = Dac.Parameter("@DTS", Format(Now, "yyyy-MM-dd HH:mm:ss"))
                    oParam3(2) = Dac.Parameter("@ID", pService.ID)
                    DAC_DAL.Dac.ExecNonQueryParamWithTrans(SQL, oParam3)
                End If

                If Not (mStages Is Nothing) Then
                    For Each mJS As clsJobStage In mStages
                        If Not String.IsNullOrEmpty(mJS.ID) Then
                            SQL = "UPDATE Deadlines SET [TimeStamp] = @NW, [DeletedTimeStamp] = @DTS WHERE [ID] = @ID"
                            oParam4(0) = Dac.Parameter("@NW", Format(Now, "yyyy-MM-dd HH:mm:ss"))
                            oParam4(1) = Dac.Parameter("@DTS", Format(Now, "yyyy-MM-dd HH:mm:ss"))
                            oParam4(2) = Dac.Parameter("@ID", mJS.ID)
                            DAC_DAL.Dac.ExecNonQueryParamWithTrans(SQL, oParam4)
                        End If
                    Next
                End If

                ' This filter is the same as in CountDeadlinesAssociatedWithService, so the count
                ' a caller shows matches what this branch marks deleted.
                If pDeleteNonServiceTasks Then
                    SQL = "UPDATE Deadlines SET [TimeStamp] = @NW, [DeletedtimeStamp] = @DTS WHERE  [ClientNo] = @ClientNo AND [Service] = @SVR AND [DeadlineDate] >= @DD AND [DeletedtimeStamp] is null AND ([TYPE]<>'deadline' AND [TYPE]<>'job' AND [TYPE]<>'job stage')"
                    oParam5(0) = Dac.Parameter("@NW", Format(Now, "yyyy-MM-dd HH:mm:ss"))
                    oParam5(1) = Dac.Parameter("@DTS", Format(Now, "yyyy-MM-dd HH:mm:ss"))
                    oParam5(2) = Dac.Parameter("@ClientNo", pService.ClientNo)
                    oParam5(3) = Dac.Parameter("@SVR", pService.Name)
                    oParam5(4) = Dac.Parameter("@DD", Format(Now, "yyyy-MM-dd HH:mm:ss"))
                    DAC_DAL.Dac.ExecNonQueryParamWithTrans(SQL, oParam5)
                End If

                ' The stage rows are removed last, after the task updates that used their IDs read
                ' earlier.
                SQL = "DELETE FROM JobStages WHERE ServiceRefNo = @REF"
                oParam(0) = Dac.Parameter("@REF", pService.RefNo)
                DAC_DAL.Dac.ExecNonQueryParamWithTrans(SQL, oParam)

                Result = DAC_DAL.Dac.CommitTrans
            End If
        Catch ex As Exception
            ' The rollback undoes every statement in the transaction before the exception is
            ' passed on.
            DAC_DAL.Dac.RollbackTrans()
            Throw

        End Try

        Return Result

    End Function

    ''' <summary>
    ''' Counts the client's tasks under this service name that are not yet deleted, date from now
    ''' onward, and are not of type deadline, job or job stage. DeadlineDate is compared against the
    ''' current time as "yyyy-MM-dd HH:mm:ss" text.
    ''' </summary>
    Public Shared Function CountDeadlinesAssociatedWithService(ByVal pService As clsService) As Long
        Dim mReturn As Long = 0
        Dim mSQL As String = "SELECT Count(Refno) AS CREF FROM Deadlines WHERE [ClientNo] = @ClientNo AND [Service] = @SVR AND [DeadlineDate] >= @DD AND [DeletedtimeStamp] is null AND ([TYPE]<>'deadline' AND [TYPE]<>'job' AND [TYPE]<>'job stage')"
        Dim oParam(2) As DbParameter

        Try
            oParam(0) = Dac.Parameter("@ClientNo", pService.ClientNo)
            oParam(1) = Dac.Parameter("@SVR", pService.Name)
            oParam(2) = Dac.Parameter("@DD", Format(Now, "yyyy-MM-dd HH:mm:ss"))
            mReturn = Dac.ExecScalar(mSQL, oParam)
        Catch ex As Exception
            mReturn = 0
            Throw
        End Try

        Return mReturn

    End Function

    ''' <summary>
    ''' Rolls a payroll service forward by one pay period. Each stage of the latest set is cloned,
    ''' and the clone's date is pushed on by the service's frequency. When the clone falls in a
    ''' later period, it is appended to pJobStages and the whole list is re-dated. The return value
    ''' is the periodEnded of the last stage processed.
    ''' </summary>
    Public Shared Function PeriodEndPayroll(ByRef pService As clsService, ByRef pJobStages As List(Of clsJobStage)) As Boolean
        Dim periodEnded As Boolean = False
        Dim LastESCRefNo As Long = 0

        Dim mLastSetOfServiceJobStages As List(Of clsJobStage)
        mLastSetOfServiceJobStages = GetLastSetOfServiceJobStagesForClient(pService)

        For Each JS As clsJobStage In mLastSetOfServiceJobStages
            Dim NewJobStage As New clsJobStage
            NewJobStage.Clone(JS)
            ' pJobStages must not be empty, because its last element supplies the clone's Ordinal.
            NewJobStage.Ordinal = pJobStages(pJobStages.Count - 1).Ordinal + 1
            ' The frequency is matched in lower case; weekly, fortnightly and lunar add a fixed 7,
            ' 14 or 28 days.
            Select Case pService.Frequency.ToLower
                Case "weekly"
                    NewJobStage.DeadlineDate = DateAdd(DateInterval.Day, 7, NewJobStage.DeadlineDate)
                    NewJobStage.Days = 7
                    JS.Days = 7
                    periodEnded = (DateToPeriod(Intervals.Weekly, JS.DeadlineDate) < DateToPeriod(Intervals.Weekly, NewJobStage.DeadlineDate))
                Case "fortnightly"
                    NewJobStage.DeadlineDate = DateAdd(DateInterval.Day, 14, NewJobStage.DeadlineDate)
                    NewJobStage.Days = 14
                    JS.Days = 14
                    periodEnded = (DateToPeriod(Intervals.Fortnightly, JS.DeadlineDate) < DateToPeriod(Intervals.Fortnightly, NewJobStage.DeadlineDate))
                Case "lunar"
                    NewJobStage.DeadlineDate = DateAdd(DateInterval.Day, 28, NewJobStage.DeadlineDate)
                    NewJobStage.Days = 28
                    JS.Days = 28
                    periodEnded = (DateToPeriod(Intervals.Lunar, JS.DeadlineDate) < DateToPeriod(Intervals.Lunar, NewJobStage.DeadlineDate))
                Case "monthly"
                    ' Adding a month keeps the day where the next month has it and otherwise moves
                    ' to that month's last day. A stage on the 31st of a month before a 28-day
                    ' month therefore moves to the 28th, and Days is the real gap found by
                    ' DateDiff, not a fixed count.
                    NewJobStage.DeadlineDate = DateAdd(DateInterval.Month, 1, NewJobStage.DeadlineDate)
                    NewJobStage.Days = DateDiff(DateInterval.Day, JS.DeadlineDate, NewJobStage.DeadlineDate)
                    JS.Days = DateDiff(DateInterval.Day, JS.DeadlineDate, NewJobStage.DeadlineDate)
                    periodEnded = (DateToPeriod(Intervals.Monthly, JS.DeadlineDate) < DateToPeriod(Intervals.Monthly, NewJobStage.DeadlineDate))
            End Select
            ' Only clones that reach a later period than their source are added.
            If periodEnded Then
                LastESCRefNo = JS.RefNo
                ' The source stage must also be in pJobStages, matched by RefNo; its Days is
                ' updated there so the re-dating below uses the new gap.
                pJobStages.Find(Function(x) x.RefNo = LastESCRefNo).Days = JS.Days
                pJobStages.Add(NewJobStage)
                ' Re-dating from index 0 chains every later stage from its predecessor plus Days.
                ' The appended clone's date is therefore recomputed from the last stage before it
                ' rather than kept as set above.
                RecalculateDatesandDays(pJobStages, 0)
            End If
        Next

        Return periodEnded

    End Function

    ''' <summary>
    ''' Chains the dates of stages after StartIndex from their predecessors plus Days, then
    ''' recomputes Days as the actual gaps for stages 1 onward. Unlike the default-stage version,
    ''' stage 0 and Ordinals are left alone. Lists of 0 or 1 stage are unchanged. Example: dates D,
    ''' D+3 and Days 0, 3, 4 with StartIndex 0 give a third date of D+7.
    ''' </summary>
    Public Shared Sub RecalculateDatesandDays(ByRef pJobStages As List(Of clsJobStage), ByVal StartIndex As Long)
        Dim ix As Long
        With pJobStages
            Dim mTot As Long = .Count
            If mTot > 1 Then
                If StartIndex + 1 <= mTot - 1 Then
                    For ix = StartIndex + 1 To mTot - 1
                        .Item(ix).DeadlineDate = .Item(ix - 1).DeadlineDate.AddDays(.Item(ix).Days)
                    Next
                End If
                For ix = 1 To mTot - 1
                    .Item(ix).Days = DateDiff(DateInterval.Day, .Item(ix - 1).DeadlineDate, .Item(ix).DeadlineDate)
                Next

            End If
        End With
    End Sub

    ''' <summary>
    ''' Only the chaining half of RecalculateDatesandDays. Days values are used as given and never
    ''' recomputed, so stages up to StartIndex keep their dates.
    ''' </summary>
    Public Shared Sub RecalculateDates(ByRef pJobStages As List(Of clsJobStage), ByVal StartIndex As Long)
        Dim ix As Long
        With pJobStages
            Dim mTot As Long = .Count
            If mTot > 1 Then
                If StartIndex + 1 <= mTot - 1 Then
                    For ix = StartIndex + 1 To mTot - 1
                        .Item(ix).DeadlineDate = .Item(ix - 1).DeadlineDate.AddDays(.Item(ix).Days)
                    Next
                End If

            End If
        End With

    End Sub

    ''' <summary>
    ''' Recomputes Days for the single stage at StartIndex. Stage 0 is measured from the service
    ''' start date, and any other stage from its predecessor's date. An index past the end does
    ''' nothing. Example: start on the 1st and a deadline on the 15th give 14.
    ''' </summary>
    Public Shared Sub RecalculateDays(ByVal pServiceStartdate As Date, ByRef pJobstages As List(Of clsJobStage), ByVal StartIndex As Long)
        If StartIndex <= pJobstages.Count - 1 Then
            ' An unset start date falls back to today, so stage 0's Days becomes the number of
            ' days from today.
            If pServiceStartdate = Nothing Then pServiceStartdate = Date.Today
            If StartIndex = 0 Then
                pJobstages(0).Days = DateDiff(DateInterval.Day, pServiceStartdate, pJobstages(0).DeadlineDate)
            Else
                pJobstages(StartIndex).Days = DateDiff(DateInterval.Day, pJobstages(StartIndex - 1).DeadlineDate, pJobstages(StartIndex).DeadlineDate)
            End If
        End If

    End Sub

    ''' <summary>
    ''' The counterpart of RemovePayrollFromExistingServiceList. It puts the Lanviria payroll item
    ''' back when it is missing and at least one of the four frequencies is still unused, then
    ''' re-sorts the list.
    ''' </summary>
    Public Shared Sub ReAddPayrollServiceToItemList(ByVal pClientRefNo As Long, ByRef pServiceItems As List(Of clsServiceItem))
        Dim mOK As Boolean = False
        Dim mServices As List(Of clsService)
        Dim mServiceItem As clsServiceItem

        ' Nothing happens when the list already holds a Lanviria payroll item.
        If pServiceItems.Find(Function(x) x.ServiceName.ToLower = "payroll" And x.Lanviria = True) Is Nothing Then
            mServices = GetPayrollServicesForClient(pClientRefNo)
            ' A client with no Lanviria payroll instances is left without the item re-added.
            If mServices IsNot Nothing AndAlso mServices.Count <> 0 Then

                ' mOK becomes True at the first of the four frequencies with no instance, and the
                ' later checks are skipped.
                mOK = (mServices.Find(Function(x) x.Frequency.ToLower = "weekly") Is Nothing)
                If Not mOK Then
                    mOK = (mServices.Find(Function(x) x.Frequency.ToLower = "fortnightly") Is Nothing)
                    If Not mOK Then
                        mOK = (mServices.Find(Function(x) x.Frequency.ToLower = "lunar") Is Nothing)
                        If Not mOK Then
                            mOK = (mServices.Find(Function(x) x.Frequency.ToLower = "monthly") Is Nothing)

                        End If
                    End If
                End If

                If mOK Then
                    'now put  back the payroll service because we removed it to prevent recurrence of existing instruction when changing a tasks frequency
                    mServiceItem = New clsServiceItem
                    ' The item is loaded by name "PAYROLL" with Lanviria True, then placed by
                    ' clsServiceItem's own CompareTo ordering.
                    mServiceItem.Load("PAYROLL", True)
                    pServiceItems.Add(mServiceItem)
                    pServiceItems.Sort(Function(x, y) x.CompareTo(y))
                End If

            End If

        End If

    End Sub

    ''' <summary>
    ''' Removes payroll entries with ServiceRefNo 7 from pServiceList unless the client already has
    ''' Lanviria payroll instances for all four frequencies. This happens only when the list's
    ''' payroll item is Lanviria.
    ''' </summary>
    Public Shared Sub RemovePayrollFromExistingServiceList(ByVal pClientRefNo As Long, ByRef pServiceList As List(Of clsService))
        Dim mServices As List(Of clsService)
        Dim mOK As Boolean = False
        Dim mServiceItem As New clsServiceItem
        Dim mPayOldLoad As clsService

        ' Only the first instance named payroll is used to decide whether the list holds a
        ' Lanviria payroll item.
        mPayOldLoad = pServiceList.Find(Function(x) x.Name.ToLower = "payroll")
        If Not (mPayOldLoad Is Nothing) Then
            mServiceItem.Load(mPayOldLoad.ServiceRefNo)
            ' Non-Lanviria payroll lists are returned unchanged.
            If mServiceItem IsNot Nothing AndAlso mServiceItem.Lanviria Then

                mServices = GetPayrollServicesForClient(pClientRefNo)
                If mServices IsNot Nothing AndAlso mServices.Count <> 0 Then

                    ' Here mOK means every frequency is present; it turns False at the first
                    ' missing one.
                    mOK = Not (mServices.Find(Function(x) x.Frequency.ToLower = "weekly") Is Nothing)
                    If mOK Then
                        mOK = Not (mServices.Find(Function(x) x.Frequency.ToLower = "fortnightly") Is Nothing)
                        If mOK Then
                            mOK = Not (mServices.Find(Function(x) x.Frequency.ToLower = "lunar") Is Nothing)
                            If mOK Then
                                mOK = Not (mServices.Find(Function(x) x.Frequency.ToLower = "monthly") Is Nothing)

                            End If
                        End If
                    End If

                    If Not mOK Then
                        ' Every payroll instance with ServiceRefNo 7 is removed, whatever its
                        ' frequency.
                        pServiceList.RemoveAll(Function(x) x.Name.ToLower = "payroll" And x.ServiceRefNo = 7)
                    End If

                End If

            End If

        End If

    End Sub

    ''' <summary>
    ''' Returns the newest instance (highest RefNo) of the Lanviria "Company Secretarial" item for
    ''' the client, or Nothing. Every error is swallowed into Nothing.
    ''' </summary>
    Public Shared Function GetCompanySecretarialJobForClient(ByVal pClientrefNo As Long) As clsService
        Dim mReturn As clsService = Nothing
        Dim mService As New clsServiceItem
        Dim mRow As DataRow
        Dim mSQL As String = "SELECT Max(Refno) AS MREF FROM Services WHERE ClientNo = @Refno AND ServiceRefno = @SRefno"
        Dim mParams(1) As DbParameter

        Try
            ' A RefNo of 0 after loading is treated as the item not existing, and Nothing is
            ' returned without a query.
            mService.Load("Company Secretarial", True)
            If mService.RefNo <> 0 Then
                mParams(0) = Dac.Parameter("@RefNo", pClientrefNo)
                mParams(1) = Dac.Parameter("@SRefNo", mService.RefNo)
                ' With no matching instance, MAX still returns one row whose MREF is null. CLng
                ' then throws, and the Catch turns that into Nothing.
                mRow = Dac.ExecuteFirstDataRow(mSQL, mParams)
                If Not mRow Is Nothing Then
                    mReturn = New clsService(CLng(mRow("MREF")), False)
                End If
            End If
        Catch
            mReturn = Nothing
        Finally
            mRow = Nothing
            mService = Nothing
        End Try

        Return mReturn

    End Function

#Region "Service Instantiation"

    ''' <summary>
    ''' Creates a job stage for each applicable FixedDeadlines row of the job name. Each stage is
    ''' dated by GetTheDate from the row's DateKey and the period, and a task is added only when a
    ''' date results. AddLanviriaService calls this after the instance is saved, passing the new
    ''' instance RefNo. The result is always True; database errors propagate.
    ''' </summary>
    Private Shared Function CreateDeadlineJobStagesForService(ByVal JobName As String, ByVal ClientID As Long, ByVal ServiceItemRefNo As Long, ByVal ServiceRefNo As Long, ByVal Period As String, ByRef oGUIDs As clsOTHERGUIDs) As Boolean
        Dim mFixedDeadlines As System.Data.DataTable
        Dim mjobStage As clsJobStage
        Dim mDL As System.Data.DataRow
        Dim mStaff As String
        Dim mDescription As String = String.Empty
        Dim mDeadlineDate As Date = Nothing
        Dim IsLegislatedClientType As Boolean = False
        Dim IsCHClientType As Boolean = False
        Dim ClientCountry As String = String.Empty
        Dim ClientType As String = String.Empty
        Dim mActionMe As Boolean = True
        Dim oParam(0) As DbParameter

        ' A non-empty legislation country is passed to GetTheDate as its IsEnglishCharity
        ' argument, which changes the DateKey 11 offset.
        ClientCountry = ClientStoreBLL.GetClientStoreCountryForLegislation(ClientID)
        ClientType = ClientStoreBLL.GetClientType(ClientID)

        If Not String.IsNullOrEmpty(ClientType) Then
            ' The substring "charit" matches both "charity" and "charities" in the client type.
            IsCHClientType = ClientType.ToLower.Contains("charit")
            IsLegislatedClientType = IsCHFilingType(ClientType)
        End If

        oParam(0) = Dac.Parameter("@SVR", JobName)
        mFixedDeadlines = Dac.ExecuteDataTable("SELECT * FROM FixedDeadlines WHERE Service = @SVR", oParam)
        If Not mFixedDeadlines Is Nothing And mFixedDeadlines.Rows.Count > 0 Then
            For Each mDL In mFixedDeadlines.Rows
                mActionMe = True

                ' These filters apply only to AP and accounts production; every other job name
                ' takes every fixed deadline.
                If LCase(JobName) = "ap" Or LCase(JobName) = "accounts production" Then
                    If NzString(mDL("Deadline"), "").Length > 0 Then
                        ' A "charities" row is kept only for a charity client whose country is set
                        ' and is not "not registered". Rows with an empty Deadline were already
                        ' dropped above.
                        If mDL("Deadline").ToString.ToLower.Contains("charities") = True Then
                            If IsCHClientType = True Then
                                'should we action this fixed deadline just because its for charities?
                                If String.IsNullOrEmpty(ClientCountry) OrElse ClientCountry.ToLower.Equals("not registered") Then
                                    mActionMe = False
                                End If
                            Else
                                mActionMe = False
                            End If
                        End If
                        If mActionMe = True Then
                            ' A "filing" row also needs an IsCHFilingType client. Example:
                            ' "Charities filing" for a registered charity whose type is not a
                            ' filing type passes the charity test and is then dropped here.
                            If mDL("Deadline").ToString.ToLower.Contains("filing") Then
                                If Not IsLegislatedClientType Then mActionMe = False
                            End If
                        End If
                    Else
                        mActionMe = False
                    End If
                End If

                ' The stage is written even when no date can be worked out; only the task depends
                ' on the date.
                If mActionMe Then
                    'We create the job stage regardless of whether the date could be calculated.
                    'A task is only created when the deadline date is known.
                    mjobStage = New clsJobStage()

                    mjobStage.JobStagesHeaderID = 0
                    mjobStage.ClientNo = ClientID

                    mjobStage.GUIDs.TAX = oGUIDs.TAX
                    mjobStage.GUIDs.P11D = oGUIDs.P11D
                    mjobStage.GUIDs.CT = oGUIDs.CT
                    mjobStage.GUIDs.AP = oGUIDs.AP
                    mjobStage.GUIDs.Pay = oGUIDs.Pay
                    mjobStage.GUIDs.Trusts = oGUIDs.Trusts

                    ' The row's DateKey decides how the period is turned into a date; the row's
                    ' own DeadlineDate is used only for DateKey 1.
                    mDeadlineDate = GetTheDate(mDL("DateKey"), ClientID, mDL("DeadlineDate"), Period, (ClientCountry.Length > 0))

                    mjobStage.DeadlineDate = mDeadlineDate
                    mjobStage.Deadline = mDL("Deadline")
                    mjobStage.Status = "In Progress"

                    mStaff = GetClientManager(ClientID)

                    mjobStage.Staff = mStaff
                    mjobStage.Priority = String.Empty
                    mjobStage.Complete = False
                    mjobStage.Type = "Deadline"
                    mjobStage.Service = JobName

                    ' An unparsable period or an unsupported DateKey leaves the date as Nothing,
                    ' so no task is made and the stage's ID stays unset.
                    If mDeadlineDate <> Nothing Then
                        mjobStage.ID = clsTaskManager.CreateTaskForDeadLine(JobName, mDL("Deadline"), mDeadlineDate, ClientID, ServiceItemRefNo)
                    End If
                    mjobStage.ServiceRefNo = ServiceRefNo
                    mjobStage.DateKey = mDL("DateKey")
                    mjobStage.Save(False)

                    mjobStage = Nothing
                End If
            Next
        End If

        mFixedDeadlines = Nothing

        Return True

    End Function

    ''' <summary>
    ''' Sets each stage's Days from the current dates: the first stage from the service start date,
    ''' and each later stage from the stage before it in the list. Example: start on the 1st with
    ''' deadlines on the 10th and 17th gives 9 and 7. The return value stays False; the list itself
    ''' carries the result.
    ''' </summary>
    Public Shared Function CalculateDays(ByRef pList As List(Of clsJobStage), ByVal pServiceStartDate As Date) As Boolean
        Dim mReturn As Boolean = False
        Dim mStage As clsJobStage
        With pList
            For Each mStage In pList
                ' Position is found with IndexOf, so the list is assumed to hold each stage object
                ' only once.
                If .IndexOf(mStage) >= 1 Then
                    mStage.Days = DateDiff(DateInterval.Day, .Item(.IndexOf(mStage) - 1).DeadlineDate, mStage.DeadlineDate)
                Else
                    'Days ever based on the start of the service.  So we need the start date.
                    mStage.Days = DateDiff(DateInterval.Day, pServiceStartDate, mStage.DeadlineDate)
                End If
            Next

        End With

        Return mReturn

    End Function

    ''' <summary>
    ''' Returns the Status of the last row whose Period equals pYear, or -1 when the table is
    ''' Nothing or no row matches. pYear is placed inside quotes in the filter expression.
    ''' </summary>
    Public Shared Function FindStatus(ByRef StatusTable As DataTable, ByVal pYear As String) As Long
        Dim FilteredRows() As DataRow
        Dim FilteredCount As Integer
        Dim Status As Long = -1
        Dim mReturn As Long

        If Not StatusTable Is Nothing Then
            ' Select uses DataTable filter syntax, so the comparison runs on the in-memory table
            ' without a database call.
            FilteredRows = StatusTable.Select("Period = '" & pYear & "'")
            FilteredCount = FilteredRows.Count
            If FilteredCount > 0 Then
                ' When several rows share a period, the one latest in the table's order wins.
                Status = FilteredRows(FilteredCount - 1)("Status")
            Else
                Status = -1
            End If
        End If

        mReturn = Status
        Return mReturn

    End Function

    ''' <summary>
    ''' Fills Status in Subs. Rows are ordered by ServiceName, and the status table is fetched once
    ''' per change of ServiceRefNo. Rows with no Year, and non-Lanviria services, get -1.
    ''' </summary>
    Private Shared Function AddStatusColumn(ByVal pRefNo As Long, ByRef Subs As DataTable) As Boolean
        Dim LastServiceRefNo As Long = 0
        Dim Lanviria As Boolean = False
        Dim mStatusTable As DataTable = Nothing
        Dim NewService As Boolean
        Dim AllGUIDs As clsOTHERGUIDs
        Dim oCC As New ClientStoreBLL
        Dim Success As Boolean = True
        Dim LastServiceName As String = String.Empty

        If Subs.Rows.Count > 0 Then
            AllGUIDs = DirectCast(oCC.getClientGUIDValues(pRefNo, False), clsOTHERGUIDs)

            For Each row As DataRow In Subs.Rows
                ' LastServiceName is set only in the Catch. After a failed fetch, later rows of
                ' the same service therefore get -1 without another attempt; this relies on Subs
                ' being ordered by ServiceName.
                If LastServiceName <> row("ServiceName") Then
                    ' Lanviria and NewService change only when ServiceRefNo changes, so
                    ' consecutive rows of one item reuse one fetched status table.
                    If LastServiceRefNo <> row("ServiceRefno") Then
                        Lanviria = row("LanviRia")
                        LastServiceRefNo = row("ServiceRefNo")
                        NewService = True
                    End If

                    Dim SkipStatusProcessing As Boolean = False
                    ' A null or empty Year means there is no period to look up, so the row gets
                    ' -1.
                    If IsDBNull(row("Year")) OrElse row("Year") = "" Then
                        SkipStatusProcessing = True
                    End If

                    If Lanviria = True AndAlso SkipStatusProcessing = False Then
                        Try
                            ' The status table is fetched again only for a new item, or when none
                            ' has been fetched yet.
                            If (NewService) OrElse (mStatusTable Is Nothing) Then
                                'Get the status table
                                mStatusTable = clsClientM.GetServiceStatus(row("ServiceName"), AllGUIDs)
                                NewService = False
                            End If

                            row("Status") = FindStatus(mStatusTable, row("Year"))
                        Catch ex As Exception
                            ' The error is logged and not rethrown; Success becomes False, which
                            ' the caller reports through pErrored.
                            clsExceptionHandler.HandleException(ex, "clsServiceManager.AddStatusColumn")
                            Success = False
                            LastServiceName = row("ServiceName")
                            row("Status") = -1
                        End Try
                    Else
                        row("Status") = -1
                    End If
                Else
                    row("Status") = -1
                End If
            Next
        End If

        Return Success

    End Function

#End Region

#End Region

#Region "Procedure"

#Region "Add Service"

    ''' <summary>
    ''' Adds a Lanviria service instance for the client found by RepID in the GUID column mapped from
    ''' JobName. Returns the new Services RefNo, 0 when an instance already exists for that GUID,
    ''' item and Year, and -1 for an unknown job name, unknown client, missing service item or
    ''' failed save.
    ''' </summary>
    Public Shared Function AddLanviriaService(ByVal JobName As String, ByVal RepID As String, ByVal Period As String, Optional ByVal Frequency As String = "Once", Optional ByVal bByPassDeadlines As Boolean = False) As Long
        'Add a new service to the clients Job Instance table

        Dim mClientGUIDs As clsOTHERGUIDs
        Dim sGUIDField As String
        Dim lClientRefNo As Long
        Dim lServiceRefNo As Integer
        Dim MService As New clsService
        Dim mJobRefno As Long = 0
        Dim cClientSto As New ClientStoreBLL
        Dim FixedCost As Double
        Dim mRow As DataRow
        Dim oParam(2) As DbParameter
        Dim oParam2(0) As DbParameter

        Try

            mClientGUIDs = DirectCast(cClientSto.getClientGUIDValues(RepID), clsOTHERGUIDs)

            'Step 1) First retrieve the RefNo of the Service; so as to enforce referential integrity.
            Select Case JobName.ToUpper
                ' This first mapping gives the CLIENTSTORE column that holds RepID for this job
                ' name. Any other job name sets mJobRefno to -1, and every later step is skipped.
                Case "AP"
                    sGUIDField = "GUIDAP"
                Case "SA100"
                    sGUIDField = "GUIDTAX"
                Case "SA800"
                    sGUIDField = "GUIDTAX"
                Case "SA900"
                    sGUIDField = "GUIDTRUSTS"
                Case "P11D"
                    sGUIDField = "GUIDP11D"
                Case "CT600"
                    sGUIDField = "GUIDCT"
                Case "PAYROLL"
                    sGUIDField = "GUIDPAY"
                Case "COSEC", "COMPANY SECRETARIAL"
                    sGUIDField = "REPID"
                Case "ACCOUNTSPLUS", "ACCOUNTS PLUS"
                    sGUIDField = "GUIDAccountsPlus"
                Case Else
                    mJobRefno = -1
            End Select

            If mJobRefno <> -1 Then
                'Find ClientNo (Link Field)
                Dim mSQL As String = String.Format("SELECT Refno FROM CLIENTSTORE WHERE {0} = @GUID", sGUIDField)
                ' The column name comes only from the fixed mapping above; RepID is passed as a
                ' parameter.
                oParam2(0) = Dac.Parameter("@GUID", RepID)
                mRow = Dac.ExecuteFirstDataRow(mSQL, oParam2)
                If Not mRow Is Nothing Then
                    lClientRefNo = NzLong(mRow("Refno"), 0)
                Else
                    mJobRefno = -1
                End If

                ' A RepID that matches no client also ends with -1.
                If mJobRefno <> -1 Then
                    'Find Service RefNo
                    Select Case JobName.ToUpper
                        ' This second mapping gives the Services column, the client's own GUID to
                        ' match in it, and the item RefNo. AP is 4, SA100 1, SA800 2, SA900 3,
                        ' P11D 5, CT600 6 and PAYROLL 7; company secretarial and accounts plus are
                        ' looked up by name instead.
                        Case "AP"
                            sGUIDField = "GUIDAP"
                            oParam(0) = Dac.Parameter("@GUID", mClientGUIDs.AP)
                            lServiceRefNo = 4
                        Case "SA100"
                            sGUIDField = "GUIDTAX"
                            oParam(0) = Dac.Parameter("@GUID", mClientGUIDs.TAX)
                            lServiceRefNo = 1
                        Case "SA800"
                            sGUIDField = "GUIDTAX"
                            oParam(0) = Dac.Parameter("@GUID", mClientGUIDs.TAX)
                            lServiceRefNo = 2
                        Case "SA900"
                            sGUIDField = "GUIDTRUSTS"
                            oParam(0) = Dac.Parameter("@GUID", mClientGUIDs.Trusts)
                            lServiceRefNo = 3
                        Case "P11D"
                            sGUIDField = "GUIDP11D"
                            oParam(0) = Dac.Parameter("@GUID", mClientGUIDs.P11D)
                            lServiceRefNo = 5
                        Case "CT600"
                            sGUIDField = "GUIDCT"
                            oParam(0) = Dac.Parameter("@GUID", mClientGUIDs.CT)
                            lServiceRefNo = 6
                        Case "PAYROLL"
                            sGUIDField = "GUIDPAY"
                            oParam(0) = Dac.Parameter("@GUID", mClientGUIDs.Pay)
                            lServiceRefNo = 7
                        Case "COSEC", "COMPANY SECRETARIAL"
                            lServiceRefNo = CInt(GetServiceItemRefNoFromName("Company Secretarial"))
                            If lServiceRefNo <> 0 Then
                                ' Services has no RepID column: the client's own jobs are matched.
                                sGUIDField = "ClientNo"
                                ' For company secretarial, existing instances are matched on
                                ' ClientNo, using the client RefNo found above.
                                oParam(0) = Dac.Parameter("@GUID", lClientRefNo)
                            Else
                                mJobRefno = -1
                            End If
                        Case "ACCOUNTSPLUS", "ACCOUNTS PLUS"
                            lServiceRefNo = CInt(GetServiceItemRefNoFromName("Accounts Plus"))
                            If lServiceRefNo <> 0 Then
                                sGUIDField = "GUIDAccountsPlus"
                                oParam(0) = Dac.Parameter("@GUID", mClientGUIDs.AccountsPlus)
                            Else
                                mJobRefno = -1
                            End If
                    End Select

                    If mJobRefno <> -1 Then
                        ' The duplicate check needs the same GUID, item and Year. Example: an
                        ' SA100 request for period "2015" finds a row with the client's TAX GUID,
                        ' ServiceRefNo 1 and Year "2015", so nothing is inserted and 0 is
                        ' returned.
                        mSQL = String.Format("SELECT * FROM SERVICES WHERE {0} = @GUID AND ServiceRefNo = @SRN AND Year = @PERIOD", sGUIDField)
                        oParam(1) = Dac.Parameter("@SRN", lServiceRefNo)
                        oParam(2) = Dac.Parameter("@PERIOD", Period)
                        Dim mServ As DataRow = Dac.ExecuteFirstDataRow(mSQL, oParam)

                        ' An empty Frequency argument is stored as "Once", the same as the
                        ' default.
                        If String.IsNullOrEmpty(Frequency) Then
                            Frequency = "Once"
                        End If

                        ' GetFixedCost's -999 means "not a fixed-cost item" and is stored as 0.
                        ' FixedCost is then True only for an amount above 0.
                        FixedCost = GetFixedCost(lServiceRefNo)
                        If FixedCost = -999 Then FixedCost = 0

                        If mServ Is Nothing Then
                            'insert a service instance here
                            With MService
                                ' The instance copies all seven of the client's GUIDs, so the
                                ' client view and moves can later find it by any of them.
                                .GUIDs.TAX = mClientGUIDs.TAX
                                .GUIDs.P11D = mClientGUIDs.P11D
                                .GUIDs.CT = mClientGUIDs.CT
                                .GUIDs.AP = mClientGUIDs.AP
                                .GUIDs.Pay = mClientGUIDs.Pay
                                .GUIDs.Trusts = mClientGUIDs.Trusts
                                .GUIDs.AccountsPlus = mClientGUIDs.AccountsPlus
                                .ClientNo = lClientRefNo
                                .Name = JobName
                                .ServiceRefNo = lServiceRefNo
                                .FixedAmount = FixedCost
                                .FixedCost = FixedCost > 0
                                .Year = Period
                                .Complete = False
                                .Frequency = Frequency
                                ' The instance's "Job" task is saved before the instance.
                                ' bByPassDeadlines is passed as the task's completion flag, so a
                                ' bypassed instance gets an already complete task.
                                .ID = CreateTaskForService(JobName, lClientRefNo, bByPassDeadlines)
                                .WarnDays = GetServiceItemWarnDays(lServiceRefNo)
                                ' After a successful save, the new RefNo is returned. Unless
                                ' bByPassDeadlines is set, the fixed-deadline stages are then
                                ' created against that RefNo. A failed save returns -1.
                                If .Save() Then
                                    'Find the job number of the service.
                                    mJobRefno = .RefNo
                                    'Now we have the RefNo of the service.
                                    'So we need to create the jobstages for this instance of the service.

                                    If bByPassDeadlines = False Then CreateDeadlineJobStagesForService(JobName, lClientRefNo, lServiceRefNo, .RefNo, Period, mClientGUIDs)

                                Else
                                    mJobRefno = -1
                                End If

                            End With
                        End If
                        ' When an instance already existed, mJobRefno is still 0 here, which is
                        ' the value returned for duplicates.
                        MService = Nothing
                    End If
                End If
            End If
        Catch ex As Exception
            mJobRefno = -1
            Throw
        End Try

        Return mJobRefno

    End Function

    ''' <summary>
    ''' Saves an "Event" task of type "Job" with status "Unassigned" for a new service instance,
    ''' with the client manager as staff, and returns its new GUID. The caller stores that GUID as
    ''' the instance's ID. Any error is rethrown.
    ''' </summary>
    Public Shared Function CreateTaskForService(ByVal JobName As String, ByVal ClientID As Long, ByVal bComplete As Boolean) As String
        Dim mReturn As String = String.Empty
        Dim mTask As absTask

        Try

            mTask = clsTaskManager.GetInstanceOf("Event")
            mReturn = CreateSafeGUID()
            With mTask
                .ClientNo = ClientID
                .Deadline = JobName
                .Type = "Job"
                .Service = JobName
                .ID = mReturn
                .Status = "Unassigned"
                .Staff = GetClientManager(ClientID)

                clsTaskManager.CreateReminderTimes(mTask)

                ' Completion is set after the reminder times are created.
                .Complete = bComplete
                .Save(False)
            End With
            mTask = Nothing

        Catch ex As Exception
            mReturn = String.Empty
            Throw
        End Try

        Return mReturn

    End Function

    ''' <summary>
    ''' Returns the name of the user whose CODE equals the client's CMCode. It falls back to
    ''' "Administrator" when there is no such client or user, or the name is null.
    ''' </summary>
    Private Shared Function GetClientManager(ByVal pRefNo As Long) As String
        Dim mReturn As String
        Dim oRow As DataRow
        Dim oSQL As String

        Try
            ' The fallback is set first so that every path without a matching row keeps it.
            mReturn = "Administrator"
            oSQL = String.Format("SELECT SYS_USER.NAME FROM CLIENTSTORE INNER JOIN SYS_USER ON CLIENTSTORE.CMCode = SYS_USER.CODE WHERE CLIENTSTORE.Refno = {0}", pRefNo)
            oRow = DAC_DAL.Dac.ExecuteFirstDataRow(oSQL)
            If Not oRow Is Nothing Then
                mReturn = NzString(oRow("NAME"), mReturn)
            End If
        Catch
            Throw
        Finally
            oRow = Nothing
        End Try

        Return mReturn

    End Function

    ''' <summary>
    ''' Returns the item's FixedAmount, with null read as 0, when the item is flagged fixedcost. It
    ''' returns -999 when the item is not fixed-cost or does not exist. Each caller turns -999 into
    ''' its own meaning.
    ''' </summary>
    Private Shared Function GetFixedCost(ByVal ServiceRef As Long) As Double
        'called only when inserting a new service instance IFF  this site is a client store
        Dim mReturn As Double = 0
        Dim mRow As DataRow

        Try
            mRow = Dac.ExecuteFirstDataRow(String.Format("SELECT fixedAmount FROM serviceitems WHERE fixedcost = true AND Refno = {0}", ServiceRef), New DbParameter() {})
            If Not mRow Is Nothing Then
                mReturn = NzDouble(mRow("FixedAmount"), 0)
            Else
                ' -999 lets callers tell a non-fixed-cost item from a fixed-cost item whose amount
                ' is 0.
                mReturn = -999
            End If
        Catch
            Throw
        Finally
            mRow = Nothing
        End Try

        Return mReturn

    End Function

    ''' <summary>
    ''' Adds a non-Lanviria instance with frequency "Once" and a job task, but no job stages. Returns
    ''' the new RefNo, or -1 if the save fails.
    ''' </summary>
    Public Shared Function AddNonLanviriaService(ByVal pClientStore_RefNo As Long, ByVal pRepID As String, ByVal pYear As String, ByVal pServiceItem As clsServiceItem) As Long
        'Add a new service to the clients Job Instance table

        Dim mClientGUIDs As clsOTHERGUIDs
        Dim cCliSto As New ClientStoreBLL

        Dim MService As New clsService
        Dim lSvrRefNo As Long = 0
        Dim mFC As Double

        ' The GUIDs are looked up by pRepID, while ClientNo comes from pClientStore_RefNo, so the
        ' caller must pass both for the same client.
        mClientGUIDs = DirectCast(cCliSto.getClientGUIDValues(pRepID), clsOTHERGUIDs)
        mFC = GetFixedCost(pServiceItem.RefNo)

        With MService
            .GUIDs.TAX = mClientGUIDs.TAX
            .GUIDs.P11D = mClientGUIDs.P11D
            .GUIDs.CT = mClientGUIDs.CT
            .GUIDs.AP = mClientGUIDs.AP
            .GUIDs.Pay = mClientGUIDs.Pay
            .GUIDs.Trusts = mClientGUIDs.Trusts
            .GUIDs.AccountsPlus = mClientGUIDs.AccountsPlus
            .ClientNo = pClientStore_RefNo
            .Name = pServiceItem.ServiceName
            .ServiceRefNo = pServiceItem.RefNo
            ' Unlike AddLanviriaService, a fixed-cost item with an amount of 0 is still stored
            ' with FixedCost True here.
            If mFC = -999 Then
                .FixedAmount = 0
                .FixedCost = False
            Else
                .FixedAmount = mFC
                .FixedCost = True
            End If
            .Year = pYear.Trim
            .Complete = False
            .Frequency = "Once"
            ' The task is saved before the instance, so a failed instance save returns -1 with the
            ' task already written.
            .ID = CreateTaskForService(pServiceItem.ServiceName, pClientStore_RefNo, False)
            If .Save() Then
                lSvrRefNo = .RefNo
            Else
                lSvrRefNo = -1
            End If

        End With

        Return lSvrRefNo

    End Function

#End Region

    ''' <summary>
    ''' Returns the fixed deadlines defined for a service name, ordered by ColPos; the list is empty
    ''' when there are none. Errors are rethrown.
    ''' </summary>
    Public Shared Function GetFixedDeadlinesForServiceItem(ByRef pServiceItemName As String) As List(Of clsFixedDeadline)
        Dim mSQL As String = "SELECT * FROM FixedDeadlines WHERE [Service] = @SVR ORDER BY ColPos"
        Dim mTab As DataTable
        Dim mParam(0) As DbParameter
        Dim mRow As DataRow
        Dim mReturn As New List(Of clsFixedDeadline)
        Dim mFDL As clsFixedDeadline
        Dim mCount As Long = 0

        Try
            mParam(0) = Dac.Parameter("@SVR", pServiceItemName)
            mTab = Dac.ExecuteDataTable(mSQL, mParam)
            If Not mTab Is Nothing Then
                mCount = mTab.Rows.Count
                If mCount > 0 Then
                    mReturn.Capacity = mCount
                    For Each mRow In mTab.Rows
                        mFDL = New clsFixedDeadline(mRow)
                        mReturn.Add(mFDL)
                        mFDL = Nothing
                    Next
                End If
            End If

        Catch ex As Exception
            mReturn = Nothing
            Throw
        Finally
            mTab = Nothing
            mFDL = Nothing
        End Try

        Return mReturn

    End Function

    ''' <summary>
    ''' Worked example of the single-year branch: for Period "2015", an InitialDate on 31/01 gives
    ''' 31/01/2015, which falls before 05/04/2015 and so moves to 31/01/2016. One on 31/10 stays
    ''' 31/10/2015. A period longer than four characters that is not two valid dates joined by "-"
    ''' leaves the result as Nothing.
    ''' </summary>
    Public Shared Function CalculateDate(ByVal InitialDate As Date, ByVal Period As String) As Date
        'The funtion is used to calculate the deadlines for tasks which relate to a Periods.
        'InitialDate is the start date of the Period, Period is the Period.
        'InitialDate will be in the format dd/MM/yyyy and will generally coincide with the
        'start of the Period.

        'Period can be a year (2001 to 2099) or it can be each on a finite range of two dates.
        'If it contains a dash, ("-"), the deadline date being passed belongs to the first
        'year.

        'Example: The annual return for a company with a start date of 01/04/2010
        'has a made up to date 31/03/2011 and is due on the 31/01/2012.
        Dim xReturnDate As Date
        Dim mReturn As Date
        Dim prdD() As String

        ' Any period longer than four characters is treated as a range; a plain year is expected
        ' to be exactly four digits.
        If Len(Trim(Period)) > 4 Then
            prdD = Split(Period, "-")
            If UBound(prdD) = 1 Then
                If IsDate(prdD(0)) And IsDate(prdD(1)) Then
                    ' The initial date's day and month are placed in the year of the range's
                    ' second date, built as text in dd/MM/yyyy form.
                    xReturnDate = Format(DateAndTime.Day(InitialDate), "00") & "/" & Format(Month(InitialDate), "00") & "/" & Format(Year(CDate(prdD(1))), "0000")
                    'There should be a delta of one year between the return date and the initial date passed.
                    If xReturnDate < CDate(prdD(1)) Then
                        ' A date falling before the range's end is pushed on a year, so the result
                        ' always falls on or after the end of the range.
                        mReturn = DateAdd("yyyy", 1, xReturnDate)
                    Else
                        mReturn = xReturnDate
                    End If
                End If
            End If
        Else
            'The year passed is the end of the period.  Hence the deadlines for a service will be for that
            'respective year
            xReturnDate = Format(DateAndTime.Day(InitialDate), "00") & "/" & Format(Month(InitialDate), "00") & "/" & CLng(Period)
            ' For a plain year, 05/04 of that year is the cut-off: dates before it move to the
            ' next year.
            Dim xFinishDate As Date = "05/04/" & Format(CLng(Period), "0000")

            If xReturnDate < xFinishDate Then
                mReturn = DateAdd("yyyy", 1, xReturnDate)
            Else
                mReturn = xReturnDate
            End If
        End If

        ' Without a matching branch, mReturn keeps its default value of Nothing, which callers
        ' treat as "no date".
        CalculateDate = mReturn

    End Function

    ''' <summary>
    ''' Whatever the comment below says, StartOrEnd True adds onto the second date of a range, or
    ''' onto 05/04 of a plain year. False adds onto the first date, or onto 06/04 of the year
    ''' before. Months are added before days. Example: Period "2015", True and 9 months gives
    ''' 05/01/2016. A range ending 31/03/2015 with 9 months and 1 day gives 31/12/2015 and then
    ''' 01/01/2016.
    ''' </summary>
    Public Shared Function CalculatePeriodDate(ByVal Period As String, ByVal StartOrEnd As Boolean, ByVal MonthsToAdd As Long, Optional ByVal DaysToAdd As Long = 0) As Date
        'This is called to calculate a date that is dependent on the specific dates for a tax year.
        'Period can be a year (2001 to 2099) or it can be each one on a finite range of two dates.
        'If it contains a dash, ("-"), the deadline date being passed belongs to the first
        'year.

        'MonthsToAdd is the number of months it should add onto the enddate of period. eg year end of the company.

        'StartOrEnd - Which date is the one passed.
        'If True then means StartDate If False then Enddate is the date to Add on to.
        Dim mReturn As Date = Nothing
        Dim prdD() As String

        ' Strings longer than four characters are split on "-": two parts make a range, and one
        ' part is read as a single date.
        If Len(Trim(Period)) > 4 Then
            prdD = Split(Period, "-")
            If UBound(prdD) = 1 Then
                'between years
                If IsDate(prdD(0)) And IsDate(prdD(1)) Then
                    ' Both parts of a range must be valid dates, otherwise the result stays
                    ' Nothing.
                    If Not StartOrEnd Then
                        mReturn = DateAdd(DateInterval.Day, DaysToAdd, DateAdd(DateInterval.Month, MonthsToAdd, CDate(Trim(prdD(0)))))
                    Else
                        mReturn = DateAdd(DateInterval.Day, DaysToAdd, DateAdd(DateInterval.Month, MonthsToAdd, CDate(Trim(prdD(1)))))
                    End If
                End If
            ElseIf IsDate(prdD(0)) Then
                ' A single date, such as the dd/MM/yyyy made-up-to date passed by the company
                ' secretarial helpers, gets the offsets added directly, whatever StartOrEnd is.
                mReturn = DateAdd(DateInterval.Day, DaysToAdd, DateAdd(DateInterval.Month, MonthsToAdd, CDate(Trim(prdD(0)))))
            End If
        Else
            ' A plain year must be numeric, since CLng is applied to it.
            If Not StartOrEnd Then
                mReturn = DateAdd(DateInterval.Day, DaysToAdd, DateAdd(DateInterval.Month, MonthsToAdd, CDate("06/04/" & CStr(CLng(Period) - 1))))
            Else
                mReturn = DateAdd(DateInterval.Day, DaysToAdd, DateAdd(DateInterval.Month, MonthsToAdd, CDate("05/04/" & CStr(CLng(Period)))))
            End If
        End If

        CalculatePeriodDate = mReturn

    End Function

    ''' <summary>
    ''' Maps a fixed deadline's DateKey to a date for the given period. Keys 1 to 3 and 5 to 11 are
    ''' handled, except 4 and 7. Any other key returns Nothing, and
    ''' CreateDeadlineJobStagesForService then makes no task.
    ''' </summary>
    Public Shared Function GetTheDate(ByVal DateKey As Long, ByVal ClientID As Long, ByVal TheDate As Date, ByVal Period As String, Optional ByVal IsEnglishCharity As Boolean = False) As Date
        'THIS FUNCTION CALCULATES THE DATE BASED ON THE DATEKEY PASSED AND RETURNS A DATE THAT IS ASSIGNED TO THE TASK

        Dim mReturn As Date
        Dim PeriodEnds As Date

        Dim ADay As Long = 9
        Try
            mReturn = Nothing
            PeriodEnds = Nothing

            ' Only DateKey 1 uses TheDate; every other key works from the period alone.
            Select Case DateKey

                ' CalculateDate moves TheDate's day and month into the period and adds a year when
                ' it would fall before the period's cut-off.
                Case 1

                    mReturn = CalculateDate(TheDate, Period)

                ' Keys 2 and 8 both give the second date of the period with no offset.
                Case 2

                    'like year end
                    mReturn = CalculatePeriodDate(Period, True, 0, 0)

                Case 3
                    mReturn = CalculatePeriodDate(Period, True, 9, 0)

                Case 5

                    mReturn = CalculatePeriodDate(Period, False, 0, 0)

                ' Key 6 starts from the first date of the period, then adds 14 days when that date
                ' is after the cut-off in the code, or 28 days otherwise.
                Case 6

                    mReturn = CalculatePeriodDate(Period, False, 0, 0)

                    'since 2016
                    If mReturn = Nothing Then Exit Select

                    ' A Nothing result skips the adjustment through the Exit Select above, so an
                    ' unparsable period stays Nothing.
                    If mReturn > #6/30/2016# Then ' no longer year end + 1month but 2 weeks
                        mReturn = DateAdd("d", 14, mReturn)
                    Else
                        mReturn = DateAdd("d", 28, mReturn)
                    End If

                Case 8
                    mReturn = CalculatePeriodDate(Period, True, 0, 0)

                Case 9
                    mReturn = CalculatePeriodDate(Period, True, 12, 0)

                ' Key 10 is the key 3 date plus one day.
                Case 10
                    mReturn = CalculatePeriodDate(Period, True, 9, 1)
                Case 11
                    ' Key 11 adds 9 months, or 10 when the caller passes IsEnglishCharity True.
                    If IsEnglishCharity Then ADay = 10
                    mReturn = CalculatePeriodDate(Period, True, ADay, 0)
            End Select

        Catch
            Throw
        End Try
        Return mReturn
    End Function

    ''' <summary>
    ''' Adds a new stage and task for every fixed deadline, computed from the new made-up-to date,
    ''' and leaves existing stages untouched. Returns False without acting when Service is Nothing
    ''' or its item is not Lanviria.
    ''' </summary>
    Public Shared Function MoveDateOnCosecServiceFixedDeadlines(ByVal Service As clsService, ByVal New_MadeUpTo As Date) As Boolean
        Dim mResult As Boolean = False
        Dim mClientStoreBLL As ClientStoreBLL
        Dim mFixedDeadlines As List(Of clsFixedDeadline)
        Dim mjobStage As clsJobStage
        Dim mDL As clsFixedDeadline
        Dim mStaff As String
        Dim mDeadlineDate As Date
        Dim NMUT As String

        ' Both early exits return the initial False without touching the database.
        If Service Is Nothing Then Exit Function
        If Not (New clsServiceItem(Service.ServiceRefNo)).Lanviria Then Exit Function

        mClientStoreBLL = New ClientStoreBLL
        ' The made-up-to date is passed to GetTheDate as a single dd/MM/yyyy string, so
        ' CalculatePeriodDate takes its single-date branch. Example: a made-up-to of 31/03/2016
        ' with DateKey 9 dates the new stage 31/03/2017.
        NMUT = Format(New_MadeUpTo, "dd/MM/yyyy")

        Try
            mFixedDeadlines = GetFixedDeadlinesForServiceItem(Service.Name)
            If Not mFixedDeadlines Is Nothing AndAlso mFixedDeadlines.Count > 0 Then
                For Each mDL In mFixedDeadlines
                    'Recalc date for the DL and change the job stage date and the task date
                    mjobStage = New clsJobStage
                    mjobStage.ClientNo = Service.ClientNo
                    mjobStage.JobStagesHeaderID = Service.JobStagesHeader.ID
                    mjobStage.GUIDs.TAX = Service.GUIDs.TAX
                    mjobStage.GUIDs.P11D = Service.GUIDs.P11D
                    mjobStage.GUIDs.CT = Service.GUIDs.CT
                    mjobStage.GUIDs.AP = Service.GUIDs.AP
                    mjobStage.GUIDs.Pay = Service.GUIDs.Pay
                    mjobStage.GUIDs.Trusts = Service.GUIDs.Trusts
                    ' IsEnglishCharity is always False here, so DateKey 11 always adds 9 months.
                    mDeadlineDate = GetTheDate(mDL.DateKey, Service.ClientNo, mDL.DeadlineDate, NMUT, False)
                    mjobStage.DeadlineDate = mDeadlineDate
                    ' Descriptions starting "Annual Return" are renamed when the new made-up-to
                    ' date is past the cut-off; RevertCosecServiceFixedDeadlines reverses this
                    ' lookup when matching.
                    mjobStage.Deadline = PostFixDeadlineDescription(mDL.DeadLine, New_MadeUpTo)
                    mjobStage.Status = "In Progress"
                    ' Staff comes from ClientStoreBLL.getAssignedTo here, not from
                    ' GetClientManager as at creation.
                    mStaff = mClientStoreBLL.getAssignedTo(Service.ClientNo)

                    mjobStage.Staff = mStaff
                    mjobStage.Complete = False
                    mjobStage.Type = "Deadline"
                    mjobStage.Service = Service.Name
                    ' As at creation, a stage without a date gets no task and no ID.
                    If mDeadlineDate <> Nothing Then
                        mjobStage.ID = clsTaskManager.CreateTaskForDeadLine(Service.Name, PostFixDeadlineDescription(mDL.DeadLine, New_MadeUpTo), mDeadlineDate, Service.ClientNo, Service.ServiceRefNo)
                    End If
                    mjobStage.ServiceRefNo = Service.RefNo
                    mjobStage.DateKey = mDL.DateKey
                    mjobStage.Save(False)

                    mjobStage = Nothing
                Next
            End If
            mResult = True
        Catch ex As Exception
            mResult = False
            Throw ex
        End Try

        Return mResult

    End Function

    ''' <summary>
    ''' Marks every open stage of type "deadline" (compared in lower case) complete today, with its
    ''' matching task. Stages of other types stay open. Returns True, including when Service is
    ''' Nothing, and rethrows errors.
    ''' </summary>
    Public Shared Function CompleteCosecServiceFixedDeadlines(ByVal Service As clsService) As Boolean
        Dim mResult As Boolean = False
        Dim mJobStages As List(Of clsJobStage)
        Dim mTask As absTask

        Try
            If Not Service Is Nothing Then
                mJobStages = GetServiceJobStagesAndFixedDeadlinesForClient(Service)
                If Not mJobStages Is Nothing AndAlso mJobStages.Count > 0 Then
                    For Each mjob As clsJobStage In mJobStages
                        ' Fixed-deadline stages are saved with Type "Deadline", so the lower-case
                        ' comparison picks them up.
                        If mjob.Type.ToLower = "deadline" AndAlso mjob.Complete = False Then
                            mTask = GetMatchingTaskForJobStage(mjob)
                            With mjob
                                .Complete = True
                                ' Without a current system user, completion is recorded as user 1,
                                ' "Administrator".
                                If Not ClsUser.SystemUser Is Nothing Then
                                    .CompletedBy = ClsUser.SystemUser.RefNo
                                    .CompletedByName = ClsUser.sUserName
                                Else
                                    .CompletedBy = 1
                                    .CompletedByName = "Administrator"
                                End If
                                .DateComplete = Date.Today
                                .Date_Completed = Date.Today
                                .Save(False)
                            End With
                            ' A stage with no matching task is still completed.
                            If Not mTask Is Nothing Then
                                mTask.Complete = True
                                mTask.DateComplete = Date.Today
                                mTask.Save(False)
                            End If
                        End If
                    Next
                End If

            End If

            mResult = True
        Catch ex As Exception
            mResult = False
            Throw
        End Try

        Return mResult

    End Function

    ''' <summary>
    ''' For each open deadline stage, finds its fixed deadline by description and re-dates the stage
    ''' and its task from the reverted made-up-to date. The descriptions themselves are not changed
    ''' back. Stages with no matching fixed deadline are left alone.
    ''' </summary>
    Public Shared Function RevertCosecServiceFixedDeadlines(ByRef Service As clsService, ByVal Reverted_MadeUpTo As Date) As Boolean
        Dim mResult As Boolean = False
        Dim mJobStages As List(Of clsJobStage)
        Dim mDeadlineDate As Date
        Dim NMUT As String = Format(Reverted_MadeUpTo, "dd/MM/yyyy")

        Try
            If Not Service Is Nothing Then
                mJobStages = GetServiceJobStagesAndFixedDeadlinesForClient(Service)
                If Not mJobStages Is Nothing AndAlso mJobStages.Count > 0 Then
                    For Each mjob As clsJobStage In mJobStages
                        If mjob.Type.ToLower = "deadline" AndAlso Not mjob.Complete Then
                            With mjob
                                Dim srchdeadline As String = mjob.Deadline.ToLower()
                                ' The fixed deadlines are read again for every stage inside the
                                ' loop, costing one query per open deadline stage.
                                Dim lstFixedDeadlines As List(Of clsFixedDeadline) =
                                GetFixedDeadlinesForServiceItem(Service.Name)


                                Dim mFixedDeadline As clsFixedDeadline =
                                lstFixedDeadlines.Find(Function(x) x.DeadLine.ToLower = srchdeadline)
                                ' A stage renamed by PostFixDeadlineDescription no longer matches
                                ' its fixed deadline, so the match is retried with "confirmation
                                ' statement" replaced by "annual return".
                                If mFixedDeadline Is Nothing Then
                                    srchdeadline = srchdeadline.Replace("confirmation statement", "annual return")
                                    mFixedDeadline =
                                    lstFixedDeadlines.Find(Function(x) x.DeadLine.ToLower = srchdeadline)
                                End If

                                If Not (mFixedDeadline Is Nothing) Then
                                    Dim mTask As absTask = GetMatchingTaskForJobStage(mjob)
                                    mDeadlineDate =
                                        GetTheDate(mFixedDeadline.DateKey, Service.ClientNo, mFixedDeadline.DeadlineDate, NMUT, Nothing)
                                    .DeadlineDate = mDeadlineDate
                                    .Save(False)

                                    If Not mTask Is Nothing Then
                                        mTask.DeadlineDate = mDeadlineDate
                                        mTask.Save(False)
                                    End If
                                End If
                            End With
                        End If
                    Next
                End If

            End If

            mResult = True
        Catch ex As Exception
            mResult = False
            Throw
        End Try

        Return mResult

    End Function

    ''' <summary>
    ''' Picks the client's company secretarial instance with the latest Year, read as a date; ties
    ''' keep the earlier RefNo. Zero rows give Nothing, and one row is returned whatever its Year.
    ''' With several rows that all have an empty Year, nothing beats the starting value, so Nothing
    ''' is returned. Example: Years "31/03/2015", "" and "31/03/2016" return the third. A non-empty
    ''' Year must convert with CDate.
    ''' </summary>
    Public Shared Function GetCurrentCoSecService(ByVal ClientRefNo As Long) As clsService
        Dim mReturn As clsService = Nothing

        Dim mTable As DataTable
        Dim mcSecRefNo As Long = 0
        Dim mcSecYear As Date = Nothing
        Dim msql As String
        Dim mservRefNo As Long
        Dim mservYear As Date
        Dim ix As Long

        msql = String.Format("SELECT [RefNo], [Year] FROM [SERVICES] WHERE [ClientNo] = {0} AND [ServiceName] = 'Company Secretarial' ORDER BY [RefNo]", ClientRefNo)
        mTable = DAC_DAL.Dac.ExecDataTable(msql)
        If Not mTable Is Nothing Then
            ' A single instance is taken directly without reading its Year.
            If mTable.Rows.Count = 1 Then
                mcSecRefNo = NzLong(mTable(0).Item("RefNo"), 0)
            Else
                'Process each entry
                For ix = 0 To CLng(mTable.Rows.Count) - 2
                    ' The outer loop stops one row before the end and the inner loop covers the
                    ' rows after ix, so every row is compared at least once.
                    mservRefNo = NzLong(mTable(CInt(ix)).Item("RefNo"), 0)
                    If String.IsNullOrEmpty(NzString(mTable(CInt(ix)).Item("Year"), "")) Then
                        mservYear = Nothing
                    Else
                        mservYear = CDate(NzString(mTable(CInt(ix)).Item("Year"), ""))
                    End If

                    ' A strict "<" means a later row with an equal Year does not replace the
                    ' earlier one.
                    If mcSecYear < mservYear Then
                        mcSecRefNo = mservRefNo
                        mcSecYear = mservYear
                    End If
                    ' Rows here are compared again for each outer step; the running maximum makes
                    ' the repeats harmless.
                    For ix1 As Long = ix + 1 To mTable.Rows.Count - 1
                        mservRefNo = NzLong(mTable(CInt(ix1)).Item("RefNo"), 0)
                        If String.IsNullOrEmpty(NzString(mTable(CInt(ix1)).Item("Year"), "")) Then
                            mservYear = Nothing
                        Else
                            mservYear = CDate(NzString(mTable(CInt(ix1)).Item("Year"), ""))
                        End If

                        If mcSecYear < mservYear Then
                            mcSecRefNo = mservRefNo
                            mcSecYear = mservYear
                        End If
                    Next
                Next
            End If
            ' A RefNo still at 0 means no instance had a usable Year, so Nothing is returned.
            If mcSecRefNo <> 0 Then
                mReturn = New clsService(mcSecRefNo, False)
            End If
        End If
        Return mReturn

    End Function

    ''' <summary>
    ''' Returns the description unchanged unless the date is past the cut-off in the code and the
    ''' description starts with "annual return" in any casing.
    ''' </summary>
    Public Shared Function PostFixDeadlineDescription(ByVal DeadlineDescription As String, ByVal NextARMadeUpTo As Date) As String
        Dim mResult As String = DeadlineDescription

        If NextARMadeUpTo > #6/30/2016# AndAlso DeadlineDescription.ToLower.StartsWith("annual return") Then
            ' Replace is case-sensitive, so only the exact text "Annual Return" is changed;
            ' another casing passes the test above but comes back unchanged.
            mResult = DeadlineDescription.Replace("Annual Return", "Confirmation Statement")
        End If

        Return mResult

    End Function

    ''' <summary>
    ''' True when the client has at least one Services row.
    ''' </summary>
    Public Shared Function HasServices(ByVal pClientRefno As Long) As Boolean
        Dim mReturn As Boolean = False

        Try
            mReturn = Exists("RefNo", "Services", "ClientNo", pClientRefno)
        Catch ex As Exception
            mReturn = False
            Throw
        End Try

        Return mReturn

    End Function

    Public Shared Function HasTimeSheets(ByVal pClientRefno As Long) As Boolean
        Dim mReturn As Boolean = False

        Try
            mReturn = Exists("RefNo", "TimeSheetBuildup", "ClientNo", pClientRefno)
        Catch ex As Exception
            mReturn = False
            Throw
        End Try

        Return mReturn

    End Function

    ''' <summary>
    ''' Runs a TOP 1 query and reports whether any row came back. Only HasServices and HasTimeSheets
    ''' call it, with fixed field and table names.
    ''' </summary>
    Private Shared Function Exists(ByVal KeyField As String, ByVal TableName As String, ByVal ClientField As String, ByVal ClientRefno As Long) As Boolean
        Dim mReturn As Boolean = False
        ' The names are wrapped in brackets and the client RefNo is written straight into the SQL
        ' text.
        Dim mSQL As String = String.Format("SELECT TOP 1 [{0}] FROM [{1}] WHERE [{2}] = {3}", KeyField, TableName, ClientField, ClientRefno)

        Try
            Dim mTab As DataTable = Dac.ExecDataTable(mSQL)
            If Not mTab Is Nothing AndAlso mTab.Rows.Count > 0 Then
                mReturn = True
            End If
        Catch ex As Exception
            mReturn = False
            Throw
        End Try

        Return mReturn

    End Function

    ''' <summary>
    ''' Moves every matching instance of a service, with its job stages, headers and tasks, from one
    ''' client to another. For a Lanviria service (other than company secretarial and VAT, which have
    ''' no service GUID column) the service GUID is moved first, in its own transaction.
    ''' </summary>
    Public Shared Function MoveServiceTo(ByVal pFromClientRefNo As Long, ByVal pToClientRefNo As Long, ByVal ServiceRefNo As Long) As Boolean
        ' ServiceRefNo is passed to clsService's constructor as the instance to move, and the item
        ' is loaded from that instance's ServiceRefNo. For Lanviria services other than company
        ' secretarial and VAT, instances are chosen by the moved GUID; otherwise every instance
        ' with that name on the source client moves. Returns False when no instances are found.
        Dim mReturn As Boolean = False
        Dim mBLL As New ClientStoreBLL
        Dim mService As New clsService(ServiceRefNo, True)
        Dim mServiceItem As New clsServiceItem(mService.ServiceRefNo)
        Dim mNewGUIDS As String = String.Empty
        Dim mGUID As String = String.Empty
        Dim mOldGUIDS As New clsOTHERGUIDs
        Dim mOldGUIDSTS As New clsOTHERGUIDs
        Dim mNewerGUIDS As New clsOTHERGUIDs
        Dim mFromGUIDS As New clsOTHERGUIDs

        Dim mGUIDSFieldName, mGUIDNewFieldName As String
        Dim SQLF As New System.Text.StringBuilder
        Dim SQLFields As New System.Text.StringBuilder
        Dim SQLFieldsts As New System.Text.StringBuilder
        Dim pLanviRia, pFromClientEmpty As Boolean

        pLanviRia = mServiceItem.Lanviria
        pFromClientEmpty = False
        Dim OktoContinue As Boolean = False

        ' This overload returns the single GUID for this service name, first for the source client
        ' and then for the destination.
        mNewGUIDS = mBLL.getClientGUIDValues(pFromClientRefNo, mService.Name)
        mGUID = mBLL.getClientGUIDValues(pToClientRefNo, mService.Name)

        ' pFromClientEmpty is True when the destination client has "n/a" for this service, and it
        ' later stops the client record update.
        If mGUID.ToLower.Trim = "n/a" Then pFromClientEmpty = True

        ' Sets the Services GUID column and the matching GUIDASS column. Accounts plus and company
        ' secretarial set no GUIDASS name; other names set neither.
        Select Case mService.Name.ToLower.Trim
            Case "ap"
                mGUIDSFieldName = "GUIDAP"
                mGUIDNewFieldName = "GUIDASSAP"
            Case "ct600"
                mGUIDSFieldName = "GUIDCT"
                mGUIDNewFieldName = "GUIDASSCT"
            Case "sa100", "sa800"
                mGUIDSFieldName = "GUIDTAX"
                mGUIDNewFieldName = "GUIDASSTAX"
            Case "sa900"
                mGUIDSFieldName = "GUIDTrusts"
                mGUIDNewFieldName = "GUIDASSTrusts"
            Case "payroll"
                mGUIDSFieldName = "GUIDPAY"
                mGUIDNewFieldName = "GUIDASSPAY"
            Case "accounts plus"
                mGUIDSFieldName = "GUIDAccountsPlus"
            Case "p11d"
                mGUIDSFieldName = "GUIDP11D"
                mGUIDNewFieldName = "GUIDASSP11D"
            Case "company secretarial"
                mGUIDSFieldName = "REPID"
        End Select

        'The service now belongs to the client it is moved to.
        mService.ClientNo = pToClientRefNo

        ' This branch tests the instance's Lanviria flag, while the later GUID rewrite tests the
        ' item's flag held in pLanviRia.
        If mService.Lanviria Then
            If mService.Name.ToLower = "company secretarial" OrElse mService.Name.ToLower = "vat" Then
                OktoContinue = True
            Else
                'Move the service GUID from the old client to the new client.
                Dac.BeginTrans()
                Try
                    ' Both clients' GUIDs are saved before the swap, because the cross-table
                    ' rewrites at the end need the old values.
                    mOldGUIDS = mBLL.getClientGUIDValues(pToClientRefNo, False)
                    mOldGUIDSTS = mBLL.getClientGUIDValues(pFromClientRefNo, False)
                    mBLL.UpdateGUID(pToClientRefNo, mGUIDSFieldName, mNewGUIDS)
                    mBLL.UpdateGUID(pFromClientRefNo, mGUIDSFieldName, "N/A")
                    Dac.CommitTrans()
                    OktoContinue = True
                Catch ex As Exception
                    Dac.RollbackTrans()
                    OktoContinue = False
                    Throw
                End Try
            End If

        Else
            OktoContinue = True
        End If

        If OktoContinue Then
            ' The GUIDs are read again after the swap, so the moved rows are stamped with the
            ' destination's current values.
            mNewerGUIDS = mBLL.getClientGUIDValues(pToClientRefNo, False)
            mFromGUIDS = mBLL.getClientGUIDValues(pFromClientRefNo, False)

            ' Now create the timsheet GUID array to add to the Update
            With SQLFieldsts
                ' The fragment starts with ", " so it can follow the ClientNo assignment directly.
                ' The JobStages update uses it as is; Services also sets GUIDAccountsPlus.
                .AppendFormat(", [GUIDAP] = '{0}', ", mNewerGUIDS.AP)
                .AppendFormat("[GUIDCT] = '{0}', ", mNewerGUIDS.CT)
                .AppendFormat("[GUIDTAX] = '{0}', ", mNewerGUIDS.TAX)
                .AppendFormat("[GUIDTRUSTS] = '{0}', ", mNewerGUIDS.Trusts)
                .AppendFormat("[GUIDPAY] = '{0}' ", mNewerGUIDS.Pay)
            End With

            ' Now create the service GUID array to add to the Update
            With SQLFields
                .Append(SQLFieldsts.ToString)
                .AppendFormat(", [GUIDAccountsPlus] = '{0}' ", mNewerGUIDS.AccountsPlus)

            End With

            Dim ServInstances As List(Of clsService)
            ' Lanviria services (other than company secretarial and VAT) are matched on the moved GUID
            ' and name. Company secretarial, VAT and all non-Lanviria services move every instance with
            ' that name.
            If mService.Lanviria Then
                ' Matching by the moved GUID keeps other instances of the same name on the source
                ' client where they are.
                If mService.Name.ToLower <> "company secretarial" AndAlso mService.Name.ToLower <> "vat" Then
                    ServInstances = GetServiceInstancesByGUID(pFromClientRefNo, mGUIDSFieldName, mNewGUIDS, mService.Name)
                Else
                    ServInstances = GetServiceInstancesByRefNo(pFromClientRefNo, mService.Name)
                End If
            Else
                'Here we will change EVERY Instance of the service
                ServInstances = GetServiceInstancesByRefNo(pFromClientRefNo, mService.Name)
            End If

            ' With no instances found, nothing moves and False is returned; any GUID swap above
            ' has already been committed.
            If Not ServInstances Is Nothing AndAlso ServInstances.Count > 0 Then

                Dac.BeginTrans()
                Try
                    For Each mServ As clsService In ServInstances
                        'Update Services INSTANCE with pClientRefNo

                        SQLF.Clear()
                        ' Each instance is rewritten by RefNo with the destination ClientNo and
                        ' GUIDs.
                        SQLF.AppendFormat("UPDATE [{0}] SET ", "Services")
                        SQLF.AppendFormat("[ClientNo] = {0} ", pToClientRefNo)
                        SQLF.Append(SQLFields.ToString)
                        SQLF.AppendFormat("WHERE [RefNo] = {0}", mServ.RefNo)


                        Dac.ExecNonQueryParamWithTrans(SQLF.ToString)

                        'move jobstages from FromClientRefNO to pClientRefNo
                        SQLF.Clear()
                        SQLF.AppendFormat("UPDATE [{0}] SET ", "JobStages")
                        SQLF.AppendFormat("[ClientNo] = {0} ", pToClientRefNo)
                        SQLF.Append(SQLFieldsts.ToString)
                        ' Only stages still on the source client and belonging to this instance
                        ' are moved.
                        SQLF.AppendFormat("WHERE [ClientNo] = {0}", pFromClientRefNo)
                        SQLF.AppendFormat(" AND [ServiceRefNo] = {0}", mServ.RefNo)
                        Dac.ExecNonQueryParamWithTrans(SQLF.ToString)

                        'Update JobStageHeaders also
                        SQLF.Clear()
                        SQLF.AppendFormat("UPDATE [{0}] SET ", "JobStagesHeader")
                        SQLF.AppendFormat("[ClientNo] = {0} ", pToClientRefNo)
                        SQLF.AppendFormat("WHERE [ClientNo] = {0}", pFromClientRefNo)
                        SQLF.AppendFormat(" AND [ServicesRefNo] = {0}", mServ.RefNo)
                        Dac.ExecNonQueryParamWithTrans(SQLF.ToString)

                        ' The instance's own task and every occurrence returned for it are given
                        ' the destination client.
                        Dim mDeadlineTask As absTask = GetMatchingTaskForService(mServ)
                        Dim mTasks As List(Of absTask)
                        If Not (mDeadlineTask Is Nothing) Then
                            mTasks = clsTaskManager.GetAllOccurancesOfTask(mDeadlineTask)

                            If Not mTasks Is Nothing AndAlso mTasks.Count > 0 Then
                                For Each mTask As absTask In mTasks
                                    mTask.ClientNo = pToClientRefNo
                                    mTask.UpdateClientID()
                                Next

                            End If

                        End If

                        'Update the Deadline tasks associated with its jobstages.
                        Dim mCurrentTask As absTask
                        ' Every stage, fixed deadlines included, is looked at, so all stage tasks
                        ' follow the instance to the new client.
                        Dim mJobStages As List(Of clsJobStage) = GetServiceJobStagesAndFixedDeadlinesForClient(mServ)
                        If Not mJobStages Is Nothing AndAlso mJobStages.Count > 0 Then
                            For Each mj As clsJobStage In mJobStages
                                mCurrentTask = GetMatchingTaskForJobStage(mj)
                                If Not mCurrentTask Is Nothing Then
                                    mTasks = clsTaskManager.GetAllOccurancesOfTask(mCurrentTask)
                                    For Each mTask As absTask In mTasks
                                        mTask.ClientNo = pToClientRefNo
                                        mTask.UpdateClientID()
                                    Next

                                End If
                            Next


                        End If

                    Next

                    ' The commit covers the Services, JobStages and JobStagesHeader updates for
                    ' every instance together.
                    Dac.CommitTrans()
                    mReturn = True
                Catch ex As Exception
                    Dac.RollbackTrans()
                    mReturn = False
                    Throw
                End Try

                ' The GUID rewrites run after the commit, only for items flagged Lanviria and not
                ' for company secretarial or VAT.
                If pLanviRia Then
                    If mService.Name.ToLower <> "company secretarial" AndAlso mService.Name.ToLower <> "vat" Then
                        Dim mClientToUpdate As ds_ClientManager.ClientStoreDataTable = mBLL.GetBy_RefNO(CInt(pToClientRefNo))
                        ' The destination client record is updated only when it had its own GUID
                        ' for this service before the move.
                        If Not (mClientToUpdate Is Nothing) AndAlso Not pFromClientEmpty Then
                            clsClientM.UpdateClient(mClientToUpdate(0), mNewerGUIDS, False, mGUID)

                        End If
                        ' The first rewrite marks the source client's references "N/A", and the
                        ' second writes the moved GUID into the destination's references.
                        clsReflection.UpdateTablesContainingGUIDs_2("N/A", mGUIDNewFieldName, mGUIDSFieldName, mOldGUIDSTS.TAX, mOldGUIDSTS.AP, mOldGUIDSTS.CT, mOldGUIDSTS.Pay, mOldGUIDSTS.Trusts, mOldGUIDSTS.P11D, pFromClientRefNo)

                        clsReflection.UpdateTablesContainingGUIDs_2(mNewGUIDS, mGUIDNewFieldName, mGUIDSFieldName, mOldGUIDS.TAX, mOldGUIDS.AP, mOldGUIDS.CT, mOldGUIDS.Pay, mOldGUIDS.Trusts, mOldGUIDS.P11D, pToClientRefNo)
                    End If

                End If
            End If


        End If

        Return mReturn

    End Function

    ''' <summary>
    ''' Moves every timesheet, timesheet log, invoice, invoice listing and invoice header row from
    ''' one client to the other in one transaction, and rolls back and rethrows on error. The
    ''' timesheet rows also take the destination's GUIDs.
    ''' </summary>
    Public Shared Function MoveTimeSheetsAndInvoicesTo(ByVal pFromClientRefNo As Long, ByVal pToClientRefNo As Long) As Boolean
        Dim mReturn As Boolean = False
        Dim oCC As New ClientStoreBLL
        Dim UpdateFields0 As String = "UPDATE [{0}] SET "
        Dim UpdateFields As String = "[{0}] = {1} "
        Dim MoreWheres As String = "WHERE [{0}] = {1}"
        Dim SQLF As New System.Text.StringBuilder
        Dim SQLFields As New System.Text.StringBuilder
        Dim SQLFieldsts As New System.Text.StringBuilder
        Dim oGUIDs As New clsOTHERGUIDs

        ' The destination's GUIDs are read once and written into both timesheet tables.
        oGUIDs = DirectCast(oCC.getClientGUIDValues(pToClientRefNo, False), clsOTHERGUIDs)

        'GUID fields
        With SQLFields
            .AppendFormat(", [GUIDAP] = '{0}', ", oGUIDs.AP)
            .AppendFormat("[GUIDCT] = '{0}', ", oGUIDs.CT)
            .AppendFormat("[GUIDTAX] = '{0}', ", oGUIDs.TAX)
            .AppendFormat("[GUIDTRUSTS] = '{0}', ", oGUIDs.Trusts)
            .AppendFormat("[GUIDPAY] = '{0}' ", oGUIDs.Pay)
        End With


        ' The log table names its trust column GUIDTRUST, and its client column is Client_No, as
        ' used below.
        With SQLFieldsts
            .AppendFormat(", [GUIDAP] = '{0}', ", oGUIDs.AP)
            .AppendFormat("[GUIDCT] = '{0}', ", oGUIDs.CT)
            .AppendFormat("[GUIDTAX] = '{0}', ", oGUIDs.TAX)
            .AppendFormat("[GUIDTRUST] = '{0}', ", oGUIDs.Trusts)
            .AppendFormat("[GUIDPAY] = '{0}' ", oGUIDs.Pay)

        End With

        'Update Timesheet and invoices
        Dac.BeginTrans()
        Try
            'move time sheets
            SQLF.Clear()
            SQLF.AppendFormat(UpdateFields0, "TimeSheetBuildup")
            SQLF.AppendFormat(UpdateFields, "ClientNo", pToClientRefNo)
            SQLF.Append(SQLFields.ToString)
            SQLF.AppendFormat(MoreWheres, "ClientNo", pFromClientRefNo)
            Dac.ExecNonQueryParamWithTrans(SQLF.ToString)

            SQLF.Clear()
            SQLF.AppendFormat(UpdateFields0, "TimeSheetBuildupLog")
            ' For example, clients 10 and 20 give "UPDATE [TimeSheetBuildupLog] SET [Client_No] =
            ' 20 , [GUIDAP] = '...' ... WHERE [Client_No] = 10".
            SQLF.AppendFormat(UpdateFields, "Client_No", pToClientRefNo)
            SQLF.Append(SQLFieldsts.ToString)
            SQLF.AppendFormat(MoreWheres, "Client_No", pFromClientRefNo)
            Dac.ExecNonQueryParamWithTrans(SQLF.ToString)

            'move invoices and invoice listings
            SQLF.Clear()
            SQLF.AppendFormat(UpdateFields0, "Invoices")
            SQLF.AppendFormat(UpdateFields, "ClientRefNo", pToClientRefNo)
            SQLF.AppendFormat(MoreWheres, "ClientRefNo", pFromClientRefNo)
            Dac.ExecNonQueryParamWithTrans(SQLF.ToString)

            SQLF.Clear()
            SQLF.AppendFormat(UpdateFields0, "InvoiceListing")
            SQLF.AppendFormat(UpdateFields, "ClientRefNo", pToClientRefNo)
            SQLF.AppendFormat(MoreWheres, "ClientRefNo", pFromClientRefNo)
            Dac.ExecNonQueryParamWithTrans(SQLF.ToString)

            'move invoice header reference
            SQLF.Clear()
            SQLF.AppendFormat(UpdateFields0, "InvoiceHeader")
            SQLF.AppendFormat(UpdateFields, "ClientRefNo", pToClientRefNo)
            SQLF.AppendFormat(MoreWheres, "ClientRefNo", pFromClientRefNo)
            Dac.ExecNonQueryParamWithTrans(SQLF.ToString)

            ' All five updates are committed together, or all are rolled back by the Catch.
            Dac.CommitTrans()
            mReturn = True
        Catch ex As Exception
            Dac.RollbackTrans()
            mReturn = False
            Throw
        End Try

        Return mReturn

    End Function

    ''' <summary>
    ''' Returns the instances on the client whose given GUID column and name match, or Nothing, not
    ''' an empty list, when there are none.
    ''' </summary>
    Private Shared Function GetServiceInstancesByGUID(ByVal ClientRefNo As Long, ByVal GUIDField As String, ByVal ServiceGUID As String, ByVal ServiceName As String) As List(Of clsService)
        Dim mReturn As List(Of clsService)
        Dim mTable As DataTable
        Dim mRow As DataRow
        Dim Service As clsService
        Dim mParams(1) As DbParameter

        Try
            mParams(0) = Dac.Parameter("@GUID", ServiceGUID)
            mParams(1) = Dac.Parameter("@SN", ServiceName)
            mTable = DAC_DAL.Dac.ExecuteDataTable(
                String.Format(
                "SELECT * FROM [Services] WHERE [{0}] = @GUID AND ServiceName = @SN AND [ClientNo] = {1}",
                GUIDField, ClientRefNo), mParams)

            ' Callers must test for Nothing, because the list is only created when rows exist.
            If Not mTable Is Nothing AndAlso mTable.Rows.Count > 0 Then
                mReturn = New List(Of clsService)
                For Each mRow In mTable.Rows
                    Service = New clsService(mRow)
                    mReturn.Add(Service)
                Next
            End If

        Catch ex As Exception
            mReturn = Nothing
            Throw
        End Try

        Return mReturn

    End Function


    ''' <summary>
    ''' Filters on ClientNo and ServiceName; the instance RefNo plays no part. Returns Nothing when
    ''' no rows match.
    ''' </summary>
    Public Shared Function GetServiceInstancesByRefNo(ByVal ClientRefNo As Long, ByVal ServiceName As String) As List(Of clsService)
        Dim mReturn As List(Of clsService)
        Dim mTable As DataTable
        Dim mRow As DataRow
        Dim Service As clsService
        Dim mParams(0) As DbParameter

        Try
            mParams(0) = Dac.Parameter("@SN", ServiceName)
            mTable = DAC_DAL.Dac.ExecuteDataTable(String.Format("SELECT * FROM [Services] WHERE [ClientNo] = {0} AND ServiceName = @SN", ClientRefNo), mParams)
            If Not mTable Is Nothing AndAlso mTable.Rows.Count > 0 Then
                mReturn = New List(Of clsService)
                For Each mRow In mTable.Rows
                    Service = New clsService(mRow)
                    mReturn.Add(Service)
                Next
            End If

        Catch ex As Exception
            mReturn = Nothing
            Throw
        End Try

        Return mReturn

    End Function

    ''' <summary>
    ''' Keeps the first instance of each Name in list order; groups come back in the order their
    ''' names first appear.
    ''' </summary>
    Public Shared Function GetFirstInstanceOfEachService(ByRef plstService As List(Of clsService)) As List(Of clsService)

        Return plstService.GroupBy(Function(x) x.Name).Select(Function(x) x.First()).ToList()

    End Function

    ''' <summary>
    ''' Reads the whole Services table into one DataTable; errors are rethrown.
    ''' </summary>
    Public Shared Function GetAllServicesDatatable() As DataTable
        Dim mReturn As DataTable

        Try
            mReturn = DAC_DAL.Dac.ExecDataTable("SELECT * FROM [SERVICES]")
        Catch ex As Exception
            mReturn = Nothing
            Throw
        End Try

        Return mReturn

    End Function

#End Region

End Class
