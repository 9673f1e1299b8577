' Records uploaded files in the OpenspaceLog table and reads them back as clsLogEntry objects.
' Each WriteEntry overload fills a new clsLogEntry and calls its Save. When the file was renamed
' before upload, it then points Pdflink rows at the new name. The read methods join each log row
' to OpenspaceClientDetail and build one entry per returned row.
' UpdateEntryWithOpenspaceInformation copies approval state onto the row with a matching file
' GUID, and GetDates returns a padded activity date range. Every method catches its own
' exceptions, passes them to clsFaultAndExceptionManager.ExceptionHandler and returns Nothing or
' False instead of throwing.
Imports System.Data.Common
Imports System.Text
Imports QuasaZa.OpenspaceService1
Imports ClientManager_BLL.GlobalFunctions
Imports DAC_DAL.Dac

Public Class clsLogManager
    ''' <summary>
    ''' Returns a blank, unsaved clsLogEntry when any of the three objects is Nothing, and returns
    ''' Nothing when an exception occurs, so callers must check for both cases.
    ''' </summary>
    Public Shared Function WriteEntry(ByRef Fileinfo As QuasaZa.clsFileInfo, ByRef Request As QuasaZa.OpenspaceService1.UploadRequest3, ByRef Result As QuasaZa.OpenspaceService1.FileUploadResult, Usercode As String) As clsLogEntry
        Dim pLogentry As New clsLogEntry
        Try
            ' All three inputs are required because every one of them supplies columns. If any is
            ' missing, the Try body does nothing and no row is written.
            If Not Request Is Nothing AndAlso Not Result Is Nothing AndAlso Not Fileinfo Is Nothing Then
                With pLogentry
                    .Product = Fileinfo.Product
                    .BRAROZOBatchID = Request.BatchID
                    .BRAROZOClientCompanyGUID = Request.ClientCompanyId
                    .BRAROZOFileGUID = Result.FileIdentifier
                    .FullPath = Fileinfo.Filename
                    .Description = Fileinfo.Description
                    .Status = "Uploaded"
                    ' CStr of a Boolean gives the text "True" or "False", so that text is what
                    ' gets stored as the upload result.
                    .UploadResult = CStr(Result.Success)
                    .ApproveResult = "Pending"
                    .ApproveRequest = Request.eApprovalUpload
                    .ApproveMessage = Fileinfo.ApprovalCustomMsg
                    .Staff = Usercode
                    .DateCreated = Now
                    .LastUpdated = Now
                    .LastUpdatedBy = Usercode
                    ' Save runs before the Pdflink rewrite, so if Save throws, Pdflink is left
                    ' untouched and the caller gets Nothing.
                    .Save()
                    ' A differing name means the file was stored under a new name. Pdflink rows
                    ' still holding orgFilename are moved to Filename.
                    If Fileinfo.Filename <> Fileinfo.orgFilename Then
                        'update file to be pdf
                        UpdateFilenameindocstopdf(Fileinfo)

                    End If
                End With
            End If
        Catch ex As Exception
            ' Nothing tells the caller the log write failed, rather than handing back a partly
            ' filled entry.
            pLogentry = Nothing
            clsFaultAndExceptionManager.ExceptionHandler(ex, clsFaultAndExceptionManager.eFAElocation.Classes_clsLogManager_WriteEntry, False)
        End Try
        Return pLogentry
    End Function

    ''' <summary>
    ''' Errors are logged and swallowed here, so a failed Pdflink update never makes WriteEntry
    ''' return Nothing.
    ''' </summary>
    Private Shared Sub UpdateFilenameindocstopdf(cFileinfo As clsFileInfo)
        Dim params(1) As DbParameter
        Try

            ' For example, orgFilename "a.docx" and Filename "a.pdf" change every Pdflink row with
            ' Path "a.docx" to "a.pdf". Rows with other paths are not touched.
            params(0) = Parameter("@Path", cFileinfo.Filename)
            params(1) = Parameter("@Path1", cFileinfo.orgFilename)

            ' ExecuteDataTable runs the UPDATE and its returned table is ignored, so the number of
            ' rows changed is never checked.
            ExecuteDataTable("Update Pdflink set path = @path where Path = @Path1", params)

        Catch ex As Exception
            clsFaultAndExceptionManager.ExceptionHandler(ex, clsFaultAndExceptionManager.eFAElocation.Classes_clsLogManager_WriteEntry, False)
        End Try

    End Sub



    ''' <summary>
    ''' Zero GUIDs fill the batch, client and file columns because the file was never sent to BRAROZO.
    ''' A Fileinfo of Nothing raises inside the Try, so Nothing is returned.
    ''' </summary>
    Public Shared Function WriteEntry(ByRef Fileinfo As QuasaZa.clsFileInfo, Usercode As String) As clsLogEntry
        '-- Success is defined as a file added in the openspace log, but not uploaded to brarozo.
        Dim pLogentry As New clsLogEntry
        ' Unlike the other overload, there is no Request or Result to read, so the GUID columns
        ' are filled with zero GUIDs.
        Try
            With pLogentry
                .Product = Fileinfo.Product
                .BRAROZOBatchID = System.Guid.Empty.ToString
                .BRAROZOClientCompanyGUID = System.Guid.Empty.ToString
                .BRAROZOFileGUID = System.Guid.Empty.ToString
                .FullPath = Fileinfo.Filename
                .Description = Fileinfo.Description
                .Status = "Uploaded"
                .UploadResult = CStr(True)
                .ApproveResult = "Pending"
                ' The approval request is always set to True here, while the other overload takes
                ' it from Request.eApprovalUpload.
                .ApproveRequest = True
                .ApproveMessage = Fileinfo.ApprovalCustomMsg
                .Staff = Usercode
                .DateCreated = Now
                .LastUpdatedBy = Usercode
                .LastUpdated = Now
                .Save()

                ' This is the same rename check as the other overload, so a renamed file also gets
                ' its Pdflink rows updated.
                If Fileinfo.Filename <> Fileinfo.orgFilename Then

                    UpdateFilenameindocstopdf(Fileinfo)

                End If
            End With

        Catch ex As Exception
            pLogentry = Nothing
            clsFaultAndExceptionManager.ExceptionHandler(ex, clsFaultAndExceptionManager.eFAElocation.Classes_clsLogManager_WriteEntry2, False)
        End Try
        Return pLogentry
    End Function

    ''' <summary>
    ''' The clsLogEntry constructor does the loading by RefNo. Any exception it raises turns into a
    ''' Nothing result.
    ''' </summary>
    Public Shared Function ReadEntry(RefNo As Long) As QuasaZa.clsLogEntry
        Dim pLogEntry As QuasaZa.clsLogEntry
        Try
            pLogEntry = New QuasaZa.clsLogEntry(RefNo)
        Catch ex As Exception
            clsFaultAndExceptionManager.ExceptionHandler(ex, clsFaultAndExceptionManager.eFAElocation.Classes_clsLogManager_ReadEntry, False)
            pLogEntry = Nothing
        End Try
        Return pLogEntry
    End Function

    ''' <summary>
    ''' The INNER JOIN drops log rows whose client GUID has no OpenspaceClientDetail row. This
    ''' includes zero-GUID rows from the second WriteEntry, unless a detail row with that GUID
    ''' exists.
    ''' </summary>
    Public Shared Function ReadAllEntries() As List(Of QuasaZa.clsLogEntry)
        Dim pList As New List(Of QuasaZa.clsLogEntry)
        Dim TSQL As New StringBuilder
        TSQL.Append("SELECT OL.*, CS.Name, CS.ClientID FROM OpenspaceLog AS OL INNER JOIN OpenspaceClientDetail AS CS ON CS.ClientCompanyGUID = OL.BRAROZOClientCompanyGUID ORDER BY OL.RefNo")

        Try
            Dim dt As DataTable = ExecuteDataTable(TSQL.ToString)
            If dt Is Nothing = False Then
                Dim LE As QuasaZa.clsLogEntry
                ' The row index is a Long and is narrowed with CInt, because DataRowCollection is
                ' indexed by Integer.
                For rows As Long = 0 To dt.Rows.Count - 1
                    LE = New QuasaZa.clsLogEntry(dt.Rows(CInt(rows)))
                    If LE Is Nothing = False Then
                        pList.Add(LE)
                    End If
                    LE = Nothing
                Next
            End If
        Catch ex As Exception
            ' Returning Nothing on error lets callers tell a failure apart from an empty list,
            ' which means no rows matched.
            pList = Nothing
            clsFaultAndExceptionManager.ExceptionHandler(ex, clsFaultAndExceptionManager.eFAElocation.Classes_clsLogManager_ReadAllEntries, False)
        End Try
        Return pList
    End Function

    ''' <summary>
    ''' This is the same query as above, limited to one client GUID passed as a parameter. It also
    ''' excludes rows without a matching OpenspaceClientDetail entry.
    ''' </summary>
    Public Shared Function ReadAllEntries(pClientCompanyGUID As String) As List(Of QuasaZa.clsLogEntry)
        Dim pList As New List(Of QuasaZa.clsLogEntry)
        Dim TSQL As New StringBuilder
        TSQL.Append("SELECT OL.*, CS.Name, CS.ClientID FROM OpenspaceLog AS OL ")
        TSQL.Append("INNER JOIN OpenspaceClientDetail AS CS ON OL.BRAROZOClientCompanyGUID = CS.ClientCompanyGUID ")
        TSQL.Append("WHERE OL.BRAROZOClientCompanyGUID = @CCG ")
        TSQL.Append("ORDER BY OL.RefNo")

        Dim params(0) As DbParameter
        Try
            params(0) = Parameter("@CCG", pClientCompanyGUID)
            Dim dt As DataTable = ExecuteDataTable(TSQL.ToString, params)
            If dt Is Nothing = False Then
                Dim LE As QuasaZa.clsLogEntry
                For rows As Long = 0 To dt.Rows.Count - 1
                    LE = New QuasaZa.clsLogEntry(dt.Rows(CInt(rows)))
                    If LE Is Nothing = False Then
                        pList.Add(LE)
                    End If
                    LE = Nothing
                Next
            End If
        Catch ex As Exception
            pList = Nothing
            clsFaultAndExceptionManager.ExceptionHandler(ex, clsFaultAndExceptionManager.eFAElocation.Classes_clsLogManager_ReadAllEntries2, False)
        End Try
        Return pList
    End Function

    ''' <summary>
    ''' This narrows the client filter further to a single Product value. Both values are
    ''' parameters.
    ''' </summary>
    Public Shared Function ReadAllEntries(pClientCompanyGUID As String, pProduct As Long) As List(Of QuasaZa.clsLogEntry)
        Dim pList As New List(Of QuasaZa.clsLogEntry)
        Dim TSQL As New StringBuilder
        TSQL.Append("SELECT OL.*, CS.Name, CS.ClientID FROM OpenspaceLog AS OL INNER JOIN OpenspaceClientDetail AS CS ON OL.BRAROZOClientCompanyGUID = CS.ClientCompanyGUID WHERE OL.BRAROZOClientCompanyGUID = @CCG AND OL.Product = @PROD ORDER BY OL.RefNo")

        Dim params(1) As DbParameter
        Try
            params(0) = Parameter("@CCG", pClientCompanyGUID)
            params(1) = Parameter("@PROD", pProduct)
            Dim dt As DataTable = ExecuteDataTable(TSQL.ToString, params)
            If dt Is Nothing = False Then
                Dim LE As QuasaZa.clsLogEntry
                For rows As Long = 0 To dt.Rows.Count - 1
                    LE = New QuasaZa.clsLogEntry(dt.Rows(CInt(rows)))
                    If LE Is Nothing = False Then
                        pList.Add(LE)
                    End If
                    LE = Nothing
                Next
            End If
        Catch ex As Exception
            pList = Nothing
            clsFaultAndExceptionManager.ExceptionHandler(ex, clsFaultAndExceptionManager.eFAElocation.Classes_clsLogManager_ReadAllEntries3, False)
        End Try
        Return pList
    End Function

    ''' <summary>
    ''' This refreshes the approval columns of a log row from FileInformation2, matched on
    ''' BRAROZOFileGUID. It returns False when pFI is Nothing, when FileIdentifier is empty, or when
    ''' the UPDATE throws.
    ''' </summary>
    Public Shared Function UpdateEntryWithOpenspaceInformation(ByRef pFI As FileInformation2, pUsercode As String) As Boolean
        Dim pSuccess As Boolean = False
        Dim params(7) As DbParameter
        Try
            If pFI Is Nothing = False Then
                ' Without a file identifier there is no row to match, so the method skips the
                ' database and returns False.
                If String.IsNullOrEmpty(NzString(pFI.FileIdentifier, "")) = False Then
                    Dim TSQL As New StringBuilder
                    TSQL.Append("UPDATE [OpenspaceLog] SET ")
                    TSQL.Append("[Status] = @STAT, ")
                    ' Each value from the service goes through NzString or NzDate with a fallback,
                    ' so a missing value is written as "" rather than left out of the SET list.
                    params(0) = Parameter("@STAT", NzString(pFI.eApprovalStatus, ""))
                    TSQL.Append("[ApprovalType] = @AppType, ")
                    params(1) = Parameter("@AppType", NzString(pFI.eApprovalType, ""))
                    TSQL.Append("[LastActivityDate] = @LACTD, ")
                    ' A missing last activity falls back to Date.MinValue, which is stored as
                    ' "0001-01-01 00:00:00". Dates are sent as text in yyyy-MM-dd HH:mm:ss form.
                    params(2) = Parameter("@LACTD", Format(NzDate(pFI.eApprovalLastActivity, Date.MinValue), "yyyy-MM-dd HH:mm:ss"))
                    TSQL.Append("[LastActivityUser] = @LACTU, ")
                    params(3) = Parameter("@LACTU", NzString(pFI.eApprovalLastActivityUser, ""))
                    TSQL.Append("[RejectionReason] = @RR, ")
                    params(4) = Parameter("@RR", NzString(pFI.eApprovalRejectionReason, ""))
                    TSQL.Append("[LastUpdated] = @LUD, ")
                    params(5) = Parameter("@LUD", Format(Now, "yyyy-MM-dd HH:mm:ss"))
                    TSQL.Append("[LastUpdatedBy] = @LUB ")
                    params(6) = Parameter("@LUB", pUsercode)
                    TSQL.Append("WHERE [BRAROZOFileGUID] = @IFG")
                    params(7) = Parameter("@IFG", pFI.FileIdentifier)
                    ' The affected row count is not checked, so True means the statement ran, even
                    ' if no row has this BRAROZOFileGUID.
                    ExecNonQueryParam(TSQL.ToString, params)
                    pSuccess = True
                End If
            End If
        Catch ex As Exception
            pSuccess = False
            clsFaultAndExceptionManager.ExceptionHandler(ex, clsFaultAndExceptionManager.eFAElocation.Classes_clsLogManager_UpdateRegister, False)
        End Try
        Return pSuccess
    End Function

    ''' <summary>
    ''' This sets StartDate and EndDate to the span of LastActivityDate, for one client or for all
    ''' clients when the GUID is Nothing or empty. Each bound is padded by one day.
    ''' </summary>
    Public Shared Function GetDates(BRAROZOClientCompanyGUID As String, ByRef StartDate As Date, ByRef EndDate As Date) As Boolean
        Dim pSuccess As Boolean = False
        Dim pTSQL As String = String.Empty
        Dim params(0) As DbParameter
        Try
            Dim dr As DataRow
            If String.IsNullOrEmpty(BRAROZOClientCompanyGUID) = False Then
                pTSQL = "SELECT Min([LastActivityDate]) As SD, Max([LastActivityDate]) AS ED FROM [OpenspaceLog] WHERE [BRAROZOClientCompanyGUID] = @ICCG"
                params(0) = Parameter("@ICCG", BRAROZOClientCompanyGUID)
                ' ExecuteFirstDataRow returns only the single aggregate row.
                dr = ExecuteFirstDataRow(pTSQL, params)
            Else
                pTSQL = "SELECT Min([LastActivityDate]) As SD, Max([LastActivityDate]) AS ED FROM [OpenspaceLog]"
                dr = ExecuteFirstDataRow(pTSQL, Nothing)
            End If

            ' With no matching rows, MIN and MAX come back null, so the fallbacks apply. StartDate
            ' becomes yesterday at midnight and EndDate the day after tomorrow at midnight.
            If dr Is Nothing = False Then
                StartDate = NzDate(dr("SD"), Now).Value
                ' Truncating to the date drops the time of day before the padding is added.
                StartDate = StartDate.Date
                EndDate = NzDate(dr("ED"), Now.AddDays(1)).Value
                EndDate = EndDate.Date
                ' For example, SD at 14:30 on day D becomes midnight of D-1, and ED on day E
                ' becomes midnight of E+1. The range therefore runs a full day past both the first
                ' and last activity days.
                StartDate = DateAdd(DateInterval.Day, -1, StartDate)
                EndDate = DateAdd(DateInterval.Day, 1, EndDate)
                pSuccess = True
            End If
        Catch ex As Exception
            pSuccess = False
            ' Nothing for a Date is Date.MinValue, so on failure both ByRef outputs are reset to
            ' that value and the method returns False.
            StartDate = Nothing
            EndDate = Nothing
            clsFaultAndExceptionManager.ExceptionHandler(ex, clsFaultAndExceptionManager.eFAElocation.Classes_clsLogManager_GetDates, False)
        End Try
        Return pSuccess
    End Function

End Class 'END CLASS DEFINITION clsLogManager


'-- Defines the constants that will be used as Approval type.
Public NotInheritable Class Approval
    ''' <summary>
    ''' These are plain string constants rather than enum members, so any comparison against them is
    ''' by exact text.
    ''' </summary>
    Public Const Tax As String = "Tax return approval"
    Public Const Generic As String = "Generic approval"
    Public Const Custom As String = "Custom approval"
End Class 'END CLASS DEFINITION Approval
