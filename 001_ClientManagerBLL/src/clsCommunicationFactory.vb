' Creates, loads and queries client communications stored in the COMMUNICATIONS table. A type
' string such as "letter" or "fax" chooses the absCommunication subclass in GetCommunication and
' LoadCommunication. The task-matching lookup reuses that choice, using the Communication column
' read from the database. The listing functions build Access-style SQL through the Dac data layer,
' then replace the text DATEOFCOMM value with a typed DateofComm column. GetCommunicationsForUser
' and GetCommunicationsCountForUser take the same staff code and extra filter text, so a caller
' can page through one user's communications and know the total, while
' GetCommunicationsMinMaxDatesForUser gives that user's date range.
Imports System.Data.Common
Imports System.Text
Imports DAC_DAL

Public Class clsCommunicationFactory

    ''' <summary>
    ''' Method to create a communication according to the type required
    ''' </summary>
    ''' <param name="pType">string containing type of communication required</param>
    ''' <returns>Instance of absCommunication as one of:
    ''' Letter, Phone, Fax, Email, Meeting</returns>
    Public Shared Function GetCommunication(ByVal pType As String, Optional ByVal bDebug As Boolean = False) As absCommunication
        ' Matching ignores case because pType is lowered first; an unknown type matches no case
        ' and the function returns Nothing, so callers must check the result before using it.
        Dim oCommunication As absCommunication = Nothing
        ' Debug instances are built with the bDebug constructor, which sets m_Debug; in
        ' clsCommunicationLetter that flag switches Process to the mail-merge recording path.
        If bDebug Then
            Select Case pType.ToLower
                Case "letter" : oCommunication = New clsCommunicationLetter(bDebug)
                Case "email" : oCommunication = New clsCommunicationEmail(bDebug)
                Case "phone" : oCommunication = New clsCommunicationPhone(bDebug)
                Case "fax" : oCommunication = New clsCommunicationFax(bDebug)
                Case "meeting" : oCommunication = New clsCommunicationMeeting(bDebug)
            End Select
        Else
            Select Case pType.ToLower
                Case "letter" : oCommunication = New clsCommunicationLetter()
                Case "email" : oCommunication = New clsCommunicationEmail()
                Case "phone" : oCommunication = New clsCommunicationPhone()
                Case "fax" : oCommunication = New clsCommunicationFax()
                Case "meeting" : oCommunication = New clsCommunicationMeeting()
            End Select
        End If
        Return oCommunication
    End Function

    ''' <summary>
    ''' Returns an appropriate communication of type that has been loaded from 
    ''' the requested RefNo.
    ''' </summary>
    ''' <param name="pType">String describing the type to be instantiated</param>
    ''' <param name="pRefNo">Long specifying the refno of the communication to be loaded from db</param>
    ''' <returns>absCommunication implementation appropriately initialised</returns>
    Public Shared Function LoadCommunication(ByVal pType As String, ByVal pRefNo As Long) As absCommunication
        Dim oCommunication As absCommunication = Nothing
        ' Always builds the non-debug variants, matching pType the same case-insensitive way as
        ' GetCommunication.
        Select Case pType.ToLower
            Case "letter" : oCommunication = New clsCommunicationLetter()
            Case "email" : oCommunication = New clsCommunicationEmail()
            Case "phone" : oCommunication = New clsCommunicationPhone()
            Case "fax" : oCommunication = New clsCommunicationFax()
            Case "meeting" : oCommunication = New clsCommunicationMeeting()
        End Select
        ' An unknown type skips loading and the caller gets Nothing.
        If (Not oCommunication Is Nothing) Then
            oCommunication.Load(pRefNo)
            ' Cleared after Load so a freshly read object starts as unmodified, whatever Load left
            ' in the flag; later edits can set it again.
            oCommunication.Dirty = False
        End If
        Return oCommunication
    End Function

    ''' <summary>
    ''' Returns a datatable containing the list of
    ''' communications against a client, to be used for binding.
    ''' </summary>
    ''' <param name="RefNo">Long - the refno of the client as held in Clientstore table.</param>
    ''' <param name="pErrored">bool False = no error, True = error</param>
    ''' <returns>Datatable</returns>
    ''' <remarks>Use to shore up data functionality without changing existing load methods.</remarks>
    Public Shared Function GetCommunicationsForDisplay(ByVal RefNo As Long, ByRef pErrored As Boolean) As DataTable
        Dim sSQL As New StringBuilder
        Dim oResults As DataTable
        Try
            ' Attached is True when DocPath holds a path or the grouped Comm_Attachments subquery
            ' found rows for this communication; for example an empty DocPath with 2 attachment
            ' rows gives Attached True and Attachments 2, while no path and no rows gives False
            ' with a null count.
            sSQL.Append("SELECT C.Refno, C.CLIENTNo, C.TYPE AS InOut, C.Communication, ")
            sSQL.Append("IIf([DocPath] Is Null Or [DocPath]='',IIf([Atts].[attachments] Is Null,FALSE,TRUE),TRUE) AS Attached, ")
            sSQL.Append("Atts.Attachments, C.SUBJECTYPE, C.DATEOFCOMM as DatepfCommtemp, C.SUBJECT, U.Name AS CREATEDBY, C.STATUS, C.ID ")
            sSQL.Append("FROM( (COMMUNICATIONS AS C LEFT JOIN ")
            sSQL.Append("( ")
            sSQL.Append("SELECT CommRefNo,COUNT(RefNo) AS Attachments ")
            sSQL.Append("FROM(Comm_Attachments) ")
            sSQL.Append("GROUP BY CommRefNo ")
            sSQL.Append(")  AS Atts ON C.RefNo = Atts.CommRefNo) ")
            sSQL.Append("LEFT JOIN sys_User AS U on U.Code = C.Staff) ")
            ' RefNo is a Long, so formatting it straight into the text yields only digits.
            sSQL.AppendFormat("WHERE ClientNo = {0}", RefNo)
            oResults = Dac.ExecDataReader(sSQL.ToString(), False)
            ' DATEOFCOMM comes back under a temporary alias; a typed DateTime column is added
            ' beside it and filled row by row, then the alias column is dropped so callers see
            ' only DateofComm.
            oResults.Columns.Add("DateofComm", GetType(DateTime))
            For Each oRow As DataRow In oResults.Rows
                ' A conversion failure on one row flags pErrored and is logged, but the loop
                ' carries on with the remaining rows.
                Try
                    ' Null, empty or non-date text becomes DBNull rather than a default date.
                    If oRow.IsNull("DatepfCommtemp") OrElse String.IsNullOrEmpty(CType(oRow("DatepfCommtemp"), String)) OrElse Not IsDate(oRow("DatepfCommtemp")) Then
                        oRow("DateofComm") = DBNull.Value
                    Else
                        oRow("DateofComm") = CType(oRow("DatepfCommtemp"), Date)
                    End If
                Catch ex As Exception
                    ' pErrored is only ever set to True in this function, so the caller must pass
                    ' it in as False to detect a failure.
                    pErrored = True
                    clsExceptionHandler.HandleException(ex, "clsCommunicationFactory.GetCommunicationsForDisplay:Inner")
                End Try
            Next
            oResults.Columns.Remove("DatepfCommtemp")
        Catch ex As Exception
            pErrored = True
            ' On an outer failure the caller gets Nothing, with pErrored True and the exception
            ' logged rather than thrown.
            oResults = Nothing
            clsExceptionHandler.HandleException(ex, "clsCommunicationFactory.GetCommunicationsForDisplay:Outer")
        Finally
            sSQL = Nothing
        End Try
        Return oResults
    End Function

    ''' <summary>
    ''' Provides a chunk of communications for a particular user entity
    ''' </summary>
    ''' <param name="pUser">String containing BSO code</param>
    ''' <remarks>Returns a chunk from reference number towards start of list</remarks>
    Public Shared Function GetCommunicationsForUser(ByVal pUser As String, ByVal pFilter As String, ByVal pChunkSize As Long, ByVal pDirection As Long, ByVal pThanRefno As Long, Optional ByVal pSortClause As String = "") As DataTable
        Dim oResults As DataTable = Nothing
        Dim oSQL As StringBuilder = New StringBuilder
        Try
            ' @STAFF is always parameter 0; a second @GTRefNo parameter is appended only for the
            ' directions that filter on RefNo.
            Dim oParams(0) As DbParameter
            oParams(0) = Dac.Parameter("@STAFF", pUser)
            oSQL.Append("SELECT TOP ")
            oSQL.Append(pChunkSize)
            oSQL.Append(" C.Refno, C.CLIENTNo, CC.ClientID, CC.Name, CC.[Type] AS ClientType, C.[TYPE] AS InOut, C.Communication, ")
            oSQL.Append("IIf([DocPath] Is Null Or [DocPath]='',IIf([Atts].[attachments] Is Null,FALSE,TRUE),TRUE) AS Attached, ")
            oSQL.Append("Atts.Attachments, C.SUBJECTYPE, C.DATEOFCOMM as DatepfCommtemp, C.[Time], C.SUBJECT, C.Staff AS CREATEDBY, C.STATUS, C.[ID] ")
            oSQL.Append("FROM((COMMUNICATIONS AS C LEFT JOIN ")
            oSQL.Append("( ")
            oSQL.Append("SELECT CommRefNo,COUNT(Comm_Attachments.RefNo) AS Attachments ")
            oSQL.Append("FROM(Comm_Attachments) ")
            oSQL.Append("GROUP BY CommRefNo ")
            oSQL.Append(")  AS Atts ON C.RefNo = Atts.CommRefNo) ")
            oSQL.Append("LEFT JOIN CLIENTSTORE AS CC on CC.RefNo = C.ClientNo) ")
            oSQL.Append("WHERE C.[STAFF] = @STAFF ")
            ' pFilter is appended as SQL text and may refer to the C and CC aliases;
            ' GetCommunicationsCountForUser accepts the same text, so its count covers the same
            ' rows.
            If (Not String.IsNullOrEmpty(pFilter)) Then
                oSQL.Append(" AND ")
                oSQL.Append(pFilter)
            End If
            ' Paging backwards (direction -1 or -2) from a reference number below the chunk size
            ' becomes a forward read from the start: pThanRefno 10 with pChunkSize 20 turns into
            ' direction 1 with RefNo > 0, i.e. the first 20 rows in RefNo order.
            If pDirection < 0 AndAlso pThanRefno < pChunkSize Then
                ' can't go down from here 
                pThanRefno = 0
                pDirection = 1
            End If
            ' Direction picks which chunk TOP keeps: -2 the lowest RefNos, -1 those just below
            ' pThanRefno, 0 from pThanRefno upwards inclusive, 1 strictly above it, 2 the highest;
            ' e.g. -1 with pThanRefno 50 and chunk 20 keeps the 20 largest RefNos under 50.
            Select Case pDirection
                Case -2
                    ' forward from startpoint ie away from reference number
                    oSQL.Append(" ORDER BY C.[RefNo] ASC")
                    Exit Select
                Case -1
                    oSQL.Append(" AND C.[RefNo] < @GTRefNo ORDER BY C.[RefNo] DESC")
                    ReDim Preserve oParams(1)
                    oParams(1) = Dac.Parameter("@GTRefNo", pThanRefno)
                    Exit Select
                Case 0
                    oSQL.Append(" AND C.[RefNo] >= @GTRefNo ORDER BY C.[RefNo] ASC")
                    ReDim Preserve oParams(1)
                    oParams(1) = Dac.Parameter("@GTRefNo", pThanRefno)
                    Exit Select
                Case 1
                    oSQL.Append(" AND C.[RefNo] > @GTRefNo ORDER BY C.[RefNo] ASC")
                    ReDim Preserve oParams(1)
                    oParams(1) = Dac.Parameter("@GTRefNo", pThanRefno)
                    Exit Select
                Case 2
                    oSQL.Append(" ORDER BY C.[RefNo] DESC")
            End Select
            ' pSortClause is added after the RefNo ordering as a secondary key, so it can only
            ' influence which rows TOP keeps; the final order is reset below.
            If (Not String.IsNullOrEmpty(pSortClause)) Then
                oSQL.Append(", ")
                oSQL.Append(pSortClause)
            End If
            oResults = DAC_DAL.Dac.ExecuteDataTable(oSQL.ToString(), oParams)
            If oResults IsNot Nothing Then
                ' Same text-to-date conversion as GetCommunicationsForDisplay, but without a
                ' per-row catch, so one bad value fails the whole call.
                oResults.Columns.Add("DateofComm", GetType(DateTime))
                For Each oRow As DataRow In oResults.Rows
                    If oRow.IsNull("DatepfCommtemp") OrElse String.IsNullOrEmpty(CType(oRow("DatepfCommtemp"), String)) OrElse Not IsDate(oRow("DatepfCommtemp")) Then
                        oRow("DateofComm") = DBNull.Value
                    Else
                        oRow("DateofComm") = CType(oRow("DatepfCommtemp"), Date)
                    End If
                Next
                oResults.Columns.Remove("DatepfCommtemp")
                ' re-sort by refno
                Dim oView As New DataView
                ' Descending chunks (directions -1 and 2) come back highest first; copying through
                ' a DataView sorted on RefNo hands every chunk to the caller in ascending order,
                ' in a table named COMMS.
                oResults.TableName = "COMMS"
                oView.Table = oResults
                oView.Sort = "RefNo ASC"
                oResults = oView.ToTable
            End If
        Catch ex As Exception
            ' Errors clear the result and propagate to the caller.
            oResults = Nothing
            Throw
        End Try
        Return oResults
    End Function


    Public Shared Function GetCommunicationsCountForUser(ByVal pUser As String, Optional ByVal pFilter As String = "") As Long
        Dim nCount As Long = 0
        ' CLIENTSTORE is joined as CC so that a pFilter written for GetCommunicationsForUser,
        ' which may refer to CC columns, counts the same rows.
        Dim sSQL As String = "SELECT COUNT(C.RefNo) AS CREF FROM COMMUNICATIONS AS C LEFT JOIN CLIENTSTORE AS CC ON C.ClientNo = CC.RefNo WHERE C.[STAFF] = @STAFF"
        Dim pParams(0) As DbParameter

        Try
            pParams(0) = Dac.Parameter("@STAFF", pUser)
            If Not String.IsNullOrEmpty(pFilter) Then
                sSQL &= " AND " & pFilter
            End If
            ' Any exception propagates; nCount is zeroed before the rethrow but that value is not
            ' returned.
            nCount = Dac.ExecScalar(sSQL, pParams)
        Catch ex As Exception
            nCount = 0
            Throw
        End Try
        Return nCount
    End Function

    Public Shared Function GetCommunicationsMinMaxDatesForUser(ByVal pUser As String, ByRef pMinDate As Date, ByRef pMaxDate As Date) As Boolean
        Dim oDoCs As DataTable
        Dim oParams(0) As DbParameter
        Dim pResult As Boolean = True
        ' DATEOFCOMM is compared with '' as text, so CDate converts each value before Min and Max,
        ' and empty or null entries are filtered out first.
        Dim strCriteria As String = "SELECT Min(CDate([DATEOFCOMM])) AS MINDOC, Max(CDate([DATEOFCOMM])) AS MAXDOC " _
            & "FROM COMMUNICATIONS " _
            & "WHERE COMMUNICATIONS.STAFF = @STAFF AND COMMUNICATIONS.DATEOFCOMM <>'' And COMMUNICATIONS.DATEOFCOMM Is Not Null"
        Try
            oParams(0) = Dac.Parameter("@STAFF", pUser)
            oDoCs = DAC_DAL.Dac.ExecuteDataTable(strCriteria, oParams)
            If oDoCs IsNot Nothing AndAlso oDoCs.Rows.Count > 0 Then
                ' An aggregate over no matching rows returns null, and NzDate is given Today as
                ' the fallback value for that case.
                pMinDate = GlobalFunctions.NzDate(CType(oDoCs.Rows(0).Item("MINDOC"), Object), Today).Value
                pMaxDate = GlobalFunctions.NzDate(CType(oDoCs.Rows(oDoCs.Rows.Count - 1).Item("MAXDOC"), Object), Today).Value
            Else
                ' With no result table both outputs default to Today.
                pMinDate = Today
                pMaxDate = Today
            End If
        Catch ex As Exception
            ' The function only returns normally with True; any error is rethrown after this
            ' assignment.
            pResult = False
            Throw
        Finally
            oDoCs = Nothing
        End Try
        Return pResult
    End Function


    ''' <summary>
    ''' Returns the matching communication for a given task
    ''' </summary>
    ''' <param name="pTask">absTask</param>
    ''' <returns>absCommunication</returns>
    Public Shared Function GetMatchingCommunicationForTask(ByVal pTask As absTask) As absCommunication
        Dim oResult As absCommunication = Nothing
        Try
            ' Communications and tasks are paired through the shared ID column; only the first
            ' matching communication is used.
            Dim sSQL As String = String.Format("SELECT RefNo,Communication FROM COMMUNICATIONS WHERE [ID] = @ID")
            Dim oParams(0) As DbParameter
            oParams(0) = Dac.Parameter("@ID", pTask.ID)
            Dim oResults As DataTable = DAC_DAL.Dac.ExecuteDataTable(sSQL, oParams)
            If oResults.Rows.Count > 0 Then
                Dim oCommRow As DataRow = oResults.Rows(0)
                ' The stored Communication text picks the subclass through GetCommunication, then
                ' Load fills it from RefNo; unlike LoadCommunication, Dirty is not reset
                ' afterwards.
                oResult = GetCommunication(CStr(oCommRow.Item("Communication")))
                oResult.Load(CLng(oCommRow.Item("RefNo")))
            End If
        Catch ex As Exception
            Throw
        End Try
        Return oResult
    End Function

    ''' <summary>
    ''' Returns the matching task for a given communication
    ''' </summary>
    ''' <param name="pComm">absCommunication</param>
    ''' <returns>absTask</returns>
    Public Shared Function GetMatchingTaskForCommunication(ByVal pComm As absCommunication) As absTask
        Dim oResult As absTask = Nothing
        Try
            ' Tasks are read from the Deadlines table and matched on the same ID value the
            ' communication carries.
            Dim sSQL As String = String.Format("SELECT * FROM Deadlines WHERE [ID] = @ID")
            Dim oParams(0) As DbParameter
            oParams(0) = Dac.Parameter("@ID", pComm.ID)
            Dim oResults As DataTable = DAC_DAL.Dac.ExecuteDataTable(sSQL, oParams)
            If oResults.Rows.Count > 0 Then
                Dim oTaskRow As DataRow = oResults.Rows(0)
                ' The whole row is handed to clsTaskManager.GetInstanceOf as an "Event" task; with
                ' no matching row the result stays Nothing.
                oResult = clsTaskManager.GetInstanceOf("Event", oTaskRow)
            End If
        Catch ex As Exception
            Throw
        End Try
        Return oResult
    End Function

End Class
