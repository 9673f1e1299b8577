' Applies one-off schema and data repairs to the client-manager database during an upgrade,
' sending SQL through the Dac and DacHistory data-access layers to add columns, backfill empty
' values, relink officers to links and rebuild deadline and job-stage rows. The link-management
' methods take a last-checked LinkManagement RefNo, which GetLastCheckedLinkRefNo reads from
' SYSTEM_INFO and UpdateLastCheckedRefNo writes back. The two fixed-deadline inserters open a Dac
' transaction and call private Create* helpers that use the transactional executor, so a whole run
' commits or rolls back as one unit. Nationality chains a table probe, a download, a file check
' and a bulk insert, and passes state between those steps through the two Nationality properties.
Imports DAC_DAL
Imports ClientManager_DAL


Public Class ClsUpgradefix
    ''' <summary>
    ''' Used as the Type value of fixed-deadline rows, and also as a column name when a row is read
    ''' with row(m_Dead), which reads the Deadline column.
    ''' </summary>
    Private Const m_Dead As String = "Deadline"
    Private Const m_InProg As String = "In Progress"
#Region "Change Fix Code Here"

    ''' <summary>
    ''' Insert shared by CreateTaskForDeadLine, inside a transaction, and
    ''' CreateTaskForMissingDeadLine, outside one. It takes nine parameters in the order of the
    ''' VALUES list, with EndTime last.
    ''' </summary>
    Private Const TSQL As String = "INSERT INTO [DeadLines] (ClientNo,DeadlineDate,Deadline,[Type],[Service],[ID],[Status],[Staff],[EndTime]) " & _
        "VALUES(@CREF,@DLD,@DL,@TYPE,@SVR,@ID,@STA,@STF,@ET)"

    ''' <summary>
    ''' Each DDL statement sits in its own Try with an empty Catch, so one failure, for example a
    ''' column that already exists, does not stop the statements after it. This lets the method be
    ''' run again on a database that is already upgraded.
    ''' </summary>
    Public Sub AddnewCosecFields()
        Dim SQLt As String
        Try
            SQLt = "ALTER TABLE HISTORY ADD Column [CoSec] YESNO"
            ' History columns go through DacHistory, while the SYSTEM_INFO columns further down go
            ' through Dac.
            DAC_DAL.DacHistory.ExecNonQuery(SQLt)
        Catch ex As Exception

        End Try
        Try
            SQLt = "ALTER TABLE HISTORY ADD Column [CoSecSubNo] nvarchar(6)"
            DAC_DAL.DacHistory.ExecNonQuery(SQLt)
        Catch ex As Exception

        End Try
        ' Widens FORM_NAME to 160 characters. The CS01 history lookup in ResetPSCChangeLog filters
        ' on this column.
        SQLt = "ALTER TABLE HISTORY ALTER COLUMN [FORM_NAME] nvarchar(160)"
        Try
            DAC_DAL.DacHistory.ExecNonQuery(SQLt)
        Catch ex As Exception

        End Try
        SQLt = "ALTER TABLE [SYSTEM_INFO] ADD COLUMN [Agreement] nvarchar(50)"
        Try
            DAC_DAL.Dac.ExecNonQuery(SQLt)
        Catch ex As Exception

        End Try

        SQLt = "ALTER TABLE [SYSTEM_INFO] ADD COLUMN [Telerik] YESNO"
        Try
            DAC_DAL.Dac.ExecNonQuery(SQLt)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Alters the Name column only when the reported MaxLength differs from 160, so a second run
    ''' issues no DDL. Any error, including a missing Name column, is swallowed.
    ''' </summary>
    Public Sub FixClientstoreNameFieldLength()
        Dim bll As New ClientStoreBLL
        Try
            Dim dt As DataTable = bll.GetClientStoreDatabaseFieldDefaults
            If Not dt Is Nothing Then
                If dt.Columns("Name").MaxLength <> 160 Then
                    Dac.ExecNonQuery("ALTER TABLE [Clientstore] ALTER COLUMN [NAME] nvarchar(160)")
                End If
            End If
        Catch ex As Exception
            ' Do nothing.
        End Try
    End Sub

    ''' <summary>
    ''' Replaces null Officer_No values with 0. Unlike the schema fixes, a failure here is rethrown
    ''' to the caller.
    ''' </summary>
    Public Sub Fix_OfficerNo_In_ShareAllotments()
        Dim SQL As String = "UPDATE CoShareAllotment SET Officer_No = 0 WHERE Officer_No is null"
        Try
            Dac.ExecNonQuery(SQL)
        Catch Ex As Exception
            Throw Ex
        End Try
    End Sub

    ''' <summary>
    ''' Copies each named document from the DOCS subfolder of the OrgFile registry path into
    ''' TemplatePath. A copy happens only when the source exists and the target does not, so
    ''' existing templates are never overwritten. An empty setting or an empty TemplatePath makes
    ''' the method do nothing.
    ''' </summary>
    Public Sub Copy_Initial_Template_Doc_Mark2(ByVal TemplatePath As String, ByVal sFileName() As String)

        Dim OrgFile As String
        Try

            ' VB's GetSetting reads the Paths\OrgFile value under an application key built from
            ' the tax version. It returns "" when the value is absent, and that skips all copying.
            OrgFile = GetSetting("Tax " & clsClientM.TAXVersion.ToString(), "Paths", "OrgFile", "")
            If Not String.IsNullOrEmpty(OrgFile) Then
                If Not String.IsNullOrEmpty(TemplatePath) Then
                    ' Both paths are normalised to end in a backslash before file names are
                    ' appended. For example, OrgFile "X:\Org" becomes "X:\Org\DOCS\", and
                    ' TemplatePath "X:\T" becomes "X:\T\".
                    If Not OrgFile.EndsWith("\") Then OrgFile &= "\"
                    OrgFile &= "DOCS\"

                    If Not TemplatePath.EndsWith("\") Then TemplatePath &= "\"

                    ' An empty sFileName array runs no iterations. A Nothing array throws on
                    ' Length, and the outer Catch rethrows that error.
                    For t As Long = 0 To sFileName.Length - 1
                        If FileIO.FileSystem.FileExists(OrgFile & sFileName(t)) AndAlso Not FileIO.FileSystem.FileExists(TemplatePath & sFileName(t)) Then
                            ' Each copy failure is swallowed, so one locked or unreadable file
                            ' does not stop the rest of the list.
                            Try
                                FileIO.FileSystem.CopyFile(OrgFile & sFileName(t), TemplatePath & sFileName(t))
                            Catch ex As Exception
                                'Do nothing
                            End Try
                        End If
                    Next
                End If

            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Does the same as Copy_Initial_Template_Doc_Mark2 but with a fixed list of the two minutes
    ''' templates, so existing files in TemplatePath are left untouched.
    ''' </summary>
    Public Sub Copy_Initial_Template_Doc(ByVal TemplatePath As String)
        Dim OrgFile As String
        Dim sFileName() As String
        Try

            OrgFile = GetSetting("Tax " & clsClientM.TAXVersion.ToString(), "Paths", "OrgFile", "")
            sFileName = New String() {"Minutes of a Meeting of the Directors.docx", "Minutes of a Meeting of the Members (LLP).docx"}
            If Not String.IsNullOrEmpty(OrgFile) Then
                If Not String.IsNullOrEmpty(TemplatePath) Then
                    If Not OrgFile.EndsWith("\") Then OrgFile &= "\"
                    OrgFile &= "DOCS\"

                    If Not TemplatePath.EndsWith("\") Then TemplatePath &= "\"

                    For t As Long = 0 To sFileName.Length - 1
                        If FileIO.FileSystem.FileExists(OrgFile & sFileName(t)) AndAlso Not FileIO.FileSystem.FileExists(TemplatePath & sFileName(t)) Then
                            Try
                                FileIO.FileSystem.CopyFile(OrgFile & sFileName(t), TemplatePath & sFileName(t))
                            Catch ex As Exception
                                'Do nothing
                            End Try
                        End If
                    Next
                End If

            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Deletes share allotments whose Member_no and client_no pair matches no CVOfficers row. The
    ''' LEFT JOIN leaves CVOfficerID null for those rows, and the WHERE clause keeps exactly those.
    ''' DISTINCTROW with the CoShareAllotment.* target makes the delete apply to the allotment table
    ''' alone.
    ''' </summary>
    Public Sub DeleteOrphanedShareAllotment()
        Dim sb As New System.Text.StringBuilder
        Try
            sb.Append("DELETE DISTINCTROW CoShareAllotment.*  FROM CoShareAllotment ")
            sb.Append("LEFT JOIN CVOfficers ON (CoShareAllotment.Member_no = CVOfficers.OfficerRefno) ")
            sb.Append("AND (CoShareAllotment.client_no = CVOfficers.CompanyID) ")
            sb.Append("WHERE(((CVOfficers.CVOfficerID) Is Null))")
            Dac.ExecNonQuery(sb.ToString)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Fills CVOfficerID on LinkManagement rows that lack it by matching each officer to a link
    ''' with the same client, associate and role description. Officers with an appointment date are
    ''' tried first against links made on that day. Officers without a date, plus dated officers
    ''' that found no same-day link, are then matched without a date. Errors are only shown in a
    ''' message box and are not passed to the caller.
    ''' </summary>
    Public Sub UpdateLinkManagementWithOfficerID(ByVal pLastCheckedLinkRefNo As Long)
        Dim sb As New Text.StringBuilder
        Dim dt As DataTable = Nothing, dt1 As DataTable = Nothing, dt2 As DataTable = Nothing
        Dim dv As New DataView
        Dim aDv As DataRowView = Nothing
        Dim missingOfficers As New DataTable
        Dim aDr As DataRow

        Try
            ' Selects companies that still have at least one officer with no LinkManagement row
            ' above the last-checked RefNo. Raising that RefNo therefore shrinks the set of
            ' companies processed.
            sb.AppendFormat("SELECT DISTINCT MainCSView.Refno AS CompanyID FROM MainCSView WHERE Exists(SELECT CV.CVOfficerID FROM CVOfficers AS CV WHERE CV.CompanyID = MainCSView.RefNo AND NOT EXISTS(SELECT LM.RefNo FROM LinkManagement AS LM WHERE LM.CVOfficerID = CV.CVOfficerID and LM.RefNo > {0}))", pLastCheckedLinkRefNo)
            dt = Dac.ExecDataTable(sb.ToString)
            If dt.Rows.Count > 0 Then
                sb.Clear()
                ' Loads every unlinked link row once into a DataView. Later writes to the view
                ' rows keep this copy in step with the database, so a link claimed by one officer
                ' no longer matches the "CVOfficerID is null OR = 0" part of later filters.
                sb.Append("SELECT Link_Ref_ID, DATELINKED, ClientNo, AssosiateClientID, DescriptionOfAss, CVOfficerID FROM LinkManagement WHERE (CVOFFICERID is null or CVOFFICERID = 0)")
                dt2 = Dac.ExecDataTable(sb.ToString)
                If dt2.Rows.Count > 0 Then
                    dt2.TableName = "LINK"
                    dv.Table = dt2
                    'Loop through Companies.
                    For Each aDr In dt.Rows
                        sb.Clear()
                        ' Only officer types 1, 2, 4, 5 and 6 are considered. This query takes
                        ' those with an appointment date, and the next one takes those without.
                        sb.AppendFormat("SELECT CVOfficerID, OfficerRefNo, OfficerTypeID, DateAppointed FROM CVOfficers WHERE DateAppointed is not null AND CompanyID = {0} AND OfficertypeID IN(1,2,4,5,6)", aDr("CompanyID"))
                        dt1 = Dac.ExecDataTable(sb.ToString)
                        sb.Clear()
                        sb.AppendFormat("SELECT CVOfficerID, OfficerRefNo, OfficerTypeID, DateAppointed FROM CVOfficers WHERE DateAppointed is null AND CompanyID = {0} AND OfficertypeID IN(1,2,4,5,6)", aDr("CompanyID"))
                        ' Each company starts missingOfficers afresh with its undated officers.
                        ' Dated officers that fail the same-day match are added to it further
                        ' down.
                        missingOfficers = Dac.ExecDataTable(sb.ToString)
                        For Each officerLoop As DataRow In dt1.Rows
                            sb.Clear()
                            ' Builds a whole-day window from the appointment date. An officer
                            ' appointed at 14:30 matches links whose DATELINKED falls between
                            ' 00:00:00 and 23:59:59 of that same day.
                            sb.AppendFormat("DATELINKED >= '{0}' AND DATELINKED <= '{1}' AND ", Format(officerLoop("DateAppointed"), "yyyy-MM-dd 00:00:00"), Format(officerLoop("DateAppointed"), "yyyy-MM-dd 23:59:59"))
                            sb.AppendFormat("ClientNo = {0} AND ", aDr("CompanyID"))
                            sb.AppendFormat("AssosiateClientID = {0} AND ", officerLoop("OfficerRefNo"))
                            ' Maps the officer type to the text stored in DescriptionOfAss: 6 is
                            ' Partner, 2 is Director and 1 is Company Secretary. Types 4 and 5
                            ' fall through to Member.
                            Select Case officerLoop("OfficerTypeID")
                                Case 9
                                    sb.Append("DescriptionOfAss = 'PSC'")
                                Case 6
                                    sb.Append("DescriptionOfAss = 'Partner'")
                                Case 2
                                    sb.Append("DescriptionOfAss = 'Director'")
                                Case 1
                                    sb.Append("DescriptionOfAss = 'Company Secretary'")
                                Case Else
                                    sb.Append("DescriptionOfAss = 'Member'")
                            End Select

                            sb.Append(" AND (CVOfficerID is null OR CVOfficerID = 0) AND Link_Ref_ID is not null")
                            dv.RowFilter = String.Empty
                            dv.RowFilter = sb.ToString()
                            ' Only the first matching link is claimed. In this dated pass, each
                            ' officer fills at most one link row.
                            If dv.Count > 0 Then
                                aDv = dv(0)
                                aDv("CVOfficerID") = officerLoop("CVOfficerID")
                                ' The callers' filters require Link_Ref_ID is not null, so
                                ' converting the Object value to the Long parameter never meets
                                ' DBNull.
                                UpdateOfficerLink(aDv("Link_ref_id"), officerLoop("CVOfficerID"))
                            Else
                                ' ImportRow copies the officer into missingOfficers. Both tables
                                ' come from the same four-column select, so the columns line up by
                                ' name.
                                missingOfficers.ImportRow(officerLoop)
                            End If
                        Next
                        ' Undated pass: there is no date condition, and every still-unlinked
                        ' matching link row is assigned to the officer. Dated officers added by
                        ' ImportRow are handled after the company's undated ones.
                        For Each officerLoop As DataRow In missingOfficers.Rows
                            sb.Clear()
                            sb.AppendFormat("ClientNo = {0} AND ", aDr("CompanyID"))
                            sb.AppendFormat("AssosiateClientID = {0} AND ", officerLoop("OfficerRefNo"))
                            Select Case officerLoop("OfficerTypeID")
                                Case 9
                                    sb.Append("DescriptionOfAss = 'PSC'")
                                Case 6
                                    sb.Append("DescriptionOfAss = 'Partner'")
                                Case 2
                                    sb.Append("DescriptionOfAss = 'Director'")
                                Case 1
                                    sb.Append("DescriptionOfAss = 'Company Secretary'")
                                Case Else
                                    sb.Append("DescriptionOfAss = 'Member'")
                            End Select

                            sb.Append(" AND (CVOfficerID is null OR CVOfficerID = 0) AND Link_Ref_ID is not null")
                            dv.RowFilter = String.Empty
                            dv.RowFilter = sb.ToString()
                            For Each aDrv As DataRowView In dv
                                UpdateOfficerLink(aDrv("Link_Ref_ID"), officerLoop("CVOfficerID"))
                                aDrv("CVOfficerID") = officerLoop("CVOfficerID")
                            Next
                        Next

                    Next
                End If

            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Works like UpdateLinkManagementWithOfficerID but only for Clientstore rows of Type
    ''' 'Partnership' and only for partners (type 6), with the description always 'Partner'. All
    ''' partner rows across every company are loaded once and split per company in memory with
    ''' DataTable.Select. Nothing is done when either the company list or the partner list is empty.
    ''' </summary>
    Public Sub UpdateLinkManagementWithOfficerIDForPartnerships(ByVal pLastCheckedLinkRefNo As Long)
        Dim sb As New Text.StringBuilder
        Dim dt As DataTable = Nothing, dt1 As DataTable = Nothing
        Dim dv As New DataView
        Dim aDv As DataRowView = Nothing
        Dim aDrA() As DataRow = Nothing
        Dim missingOfficers As New DataTable
        Dim aDr As DataRow
        Dim addressCount As Long
        Try
            dt = Dac.ExecDataTable(String.Format("SELECT DISTINCT Clientstore.Refno AS CompanyID FROM Clientstore WHERE Clientstore.[Type]='Partnership' AND Exists(SELECT CV.CVOfficerID FROM CVOfficers AS CV WHERE CV.CompanyID = Clientstore.RefNo AND NOT EXISTS(SELECT LM.RefNo FROM LinkManagement AS LM WHERE LM.CVOfficerID = CV.CVOfficerID AND LM.RefNo > {0}))", pLastCheckedLinkRefNo))
            ' Loads every type 6 officer in the database, not just those of the selected
            ' partnerships. The per-company Select further down narrows the list.
            missingOfficers = Dac.ExecDataTable("SELECT CVOfficerID, OfficerRefNo, OfficerTypeID, DateAppointed,CompanyID FROM CVOfficers WHERE  OfficertypeID =6")
            If dt.Rows.Count > 0 And missingOfficers.Rows.Count > 0 Then
                    sb.Clear()
                    sb.Append("SELECT Link_Ref_ID, DATELINKED, ClientNo, AssosiateClientID, DescriptionOfAss, CVOfficerID FROM LinkManagement WHERE (CVOFFICERID is null or CVOFFICERID = 0)")
                    dt1 = Dac.ExecDataTable(sb.ToString)
                    If dt1.Rows.Count > 0 Then
                        dt1.TableName = "LINK"
                        dv.Table = dt1
                        'Loop through Companies.
                        For Each aDr In dt.Rows
                            sb.Clear()
                                If missingOfficers.Rows.Count > 0 Then
                                    Dim aDar() As DataRow = missingOfficers.Select("DateAppointed Is Not null and CompanyID =" & aDr("CompanyID"))
                                    ' aDrA starts as the company's undated partners and becomes
                                    ' the list for the second, date-free pass. addressCount tracks
                                    ' its length so that unmatched dated partners can be appended.
                                    aDrA = missingOfficers.Select("DateAppointed Is  null and CompanyID =" & aDr("CompanyID"))
                                    addressCount = aDrA.Length
                                    For Each officerLoop As DataRow In aDar
                                        sb.Clear()
                                        sb.AppendFormat("DATELINKED >= '{0}' AND DATELINKED <= '{1}' AND ", Format(officerLoop("DateAppointed"), "yyyy-MM-dd 00:00:00"), Format(officerLoop("DateAppointed"), "yyyy-MM-dd 23:59:59"))
                                        sb.AppendFormat("ClientNo = {0} AND ", aDr("CompanyID"))
                                        sb.AppendFormat("AssosiateClientID = {0} AND ", officerLoop("OfficerRefNo"))
                                        sb.Append("DescriptionOfAss = 'Partner'")
                                        sb.Append(" AND (CVOfficerID is null OR CVOfficerID = 0) AND Link_Ref_ID is not null")
                                        dv.RowFilter = String.Empty
                                        dv.RowFilter = sb.ToString()
                                        If dv.Count > 0 Then
                                            aDv = dv(0)
                                            aDv("CVOfficerID") = officerLoop("CVOfficerID")
                                            UpdateOfficerLink(aDv("Link_ref_id"), officerLoop("CVOfficerID"))
                                        Else
                                            ' Grows the array by one slot and appends the
                                            ' unmatched partner. With two undated partners and one
                                            ' unmatched dated partner, aDrA ends with three
                                            ' entries and addressCount is 3.
                                            ReDim Preserve aDrA(addressCount)
                                            aDrA(addressCount) = officerLoop
                                            addressCount += 1
                                        End If
                                    Next
                                    For Each officerLoop As DataRow In aDrA
                                        sb.Clear()

                                        sb.AppendFormat("ClientNo = {0} AND ", aDr("CompanyID"))
                                        sb.AppendFormat("AssosiateClientID = {0} AND ", officerLoop("OfficerRefNo"))
                                        sb.Append("DescriptionOfAss = 'Partner'")
                                        sb.Append(" AND (CVOfficerID is null OR CVOfficerID = 0) AND Link_Ref_ID is not null")
                                        dv.RowFilter = String.Empty
                                        dv.RowFilter = sb.ToString()
                                        For Each aDrv As DataRowView In dv
                                            UpdateOfficerLink(aDrv("Link_Ref_ID"), officerLoop("CVOfficerID"))
                                            aDrv("CVOfficerID") = officerLoop("CVOfficerID")
                                        Next
                                    Next
                                End If

                        Next
                    End If

            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Writes the officer ID into LinkManagement for link LDR. A link ID of 0 is skipped so no row
    ''' is touched for it.
    ''' </summary>
    Private Sub UpdateOfficerLink(ByVal LDR As Long, ByVal ODR As Long)

        If Not LDR.Equals(0) Then
            Dac.ExecNonQuery(String.Format("UPDATE LinkManagement SET CVOfficerID = {0} WHERE RefNo = {1} OR Link_Ref_ID = {2} AND (CVOfficerID is null or CVOfficerID = 0)", ODR, LDR, LDR))
        End If
    End Sub


    ''' <summary>
    ''' Reads the stored last-checked link RefNo from the first SYSTEM_INFO row. It returns 0 when
    ''' there is no row or the value is null, and rethrows any query error.
    ''' </summary>
    Public Function GetLastCheckedLinkRefNo() As Long
        Dim LCLR As Long = 0
        Dim SQL As String = "SELECT [LastCheckedLinkRefNo] FROM [SYSTEM_INFO]"
        Dim dr As DataRow
        Try
            dr = Dac.ExecuteFirstDataRow(SQL, Nothing)
            If Not dr Is Nothing Then
                LCLR = GlobalFunctions.NzLong(dr("LastCheckedLinkRefNo"), 0)
            End If
        Catch ex As Exception
            LCLR = 0
            Throw
        Finally
            dr = Nothing
        End Try
        Return LCLR
    End Function

    ''' <summary>
    ''' The UPDATE has no WHERE clause, so every SYSTEM_INFO row receives the value. Because the
    ''' Catch rethrows, the method either returns True or throws; it never returns False.
    ''' </summary>
    Public Function UpdateLastCheckedRefNo(ByVal LCLR As Long) As Boolean
        Dim success As Boolean = True
        Dim SQL As String = String.Format("UPDATE [SYSTEM_INFO] SET [LastCheckedLinkRefno] = {0}", LCLR)
        Try
            Dac.ExecNonQuery(SQL)
        Catch ex As Exception
            success = False
            Throw
        End Try
        Return success
    End Function

    ''' <summary>
    ''' Returns the highest LinkManagement RefNo. Max over an empty table yields null, which comes
    ''' back as 0.
    ''' </summary>
    Public Function GetCurrentMaxLinkRefNo() As Long
        Dim CMLR As Long = 0
        Dim SQL As String = "SELECT Max([RefNo]) AS MRN FROM [LinkManagement]"
        Dim dr As DataRow
        Try
            dr = Dac.ExecuteFirstDataRow(SQL, Nothing)
            If Not dr Is Nothing Then
                CMLR = GlobalFunctions.NzLong(dr("MRN"), 0)
            End If
        Catch ex As Exception
            CMLR = 0
            Throw
        Finally
            dr = Nothing
        End Try
        Return CMLR
    End Function

    ''' <summary>
    ''' Runs four updates in a fixed order with no Try, so a failure stops the sequence and reaches
    ''' the caller. The first and third updates only touch job stages whose PMSet is 0 or null. The
    ''' last update then sets PMSet on all stages, so it must stay last, and it also makes later
    ''' runs skip stages already handled.
    ''' </summary>
    Public Sub UpdateServicesAndJobStages()
        Dim sb As New System.Text.StringBuilder
        sb.Clear()
        ' For flagged services (CMFLAG non-zero) that have a completed job stage not yet marked
        ' PMSet, copies the header's StartDate into Services.sStartDate.
        Dac.ExecNonQuery("UPDATE (Services INNER JOIN JobStagesHeader ON Services.Refno = JobStagesHeader.ServicesRefno) INNER JOIN JobStages ON JobStagesHeader.ID = JobStages.JobStagesHeaderID SET Services.sStartDate = [JobStagesHeader].[StartDate] WHERE (JobStages.Complete<>0 AND Services.CMFLAG<>0 AND (Jobstages.PMSet = 0 OR JobStages.PMSet Is Null))")

        sb.Clear()
        sb.Append("UPDATE Services INNER JOIN JobStagesHeader ON Services.RefNo = JobStagesHeader.ServicesRefno SET ")
        sb.Append("Services.[sComplete] = JobStagesHeader.[Complete], ")
        sb.Append("Services.[sDateComplete] = JobStagesHeader.[DateCompleted], ")
        sb.Append("Services.[sFrequency] = JobStagesHeader.[Frequency] ")
        ' Copies completion and frequency only where the service's frequency is blank, so services
        ' that already have a frequency keep their values on a rerun.
        sb.Append("WHERE ((Services.[sFrequency] is null or Services.[sFrequency] = ''))")
        Dac.ExecNonQuery(sb.ToString)

        sb.Clear()
        sb.Append("UPDATE JobStages INNER JOIN JobStagesHeader ")
        sb.Append("ON JobStages.JobStagesHeaderID = JobStagesHeader.ID ")
        sb.Append("SET JobStages.ServiceRefno = JobStagesHeader.ServicesRefNo ")
        ' Stamps each unmarked stage that lacks a ServiceRefNo with its header's non-zero
        ' ServicesRefNo.
        sb.Append("WHERE ((Jobstages.ServiceRefNo is null or Jobstages.ServiceRefNo = 0) ")
        sb.Append("AND (JobstagesHeader.ServicesRefNo is not null and JobstagesHeader.ServicesRefNo <> 0) AND (Jobstages.PMSet = 0 OR JobStages.PMSet Is Null))")
        Dac.ExecNonQuery(sb.ToString)

        sb.Clear()
        Dac.ExecNonQuery("UPDATE JobStages SET [PMSet] = True WHERE [PMSet] Is Null OR [PMSet] = 0")
    End Sub

    ''' <summary>
    ''' Restores a missing ClientNo (0) on services by matching all four GUIDTAX, GUIDP11D, GUIDAP
    ''' and GUIDCT values against a client. Services whose seven GUID fields are all 'N/A' are
    ''' excluded. Errors are swallowed.
    ''' </summary>
    Public Sub UpdateServicesWithoutClientID()
        Dim SQL As String
        Dim sb As New System.Text.StringBuilder

        sb.Append("UPDATE CLIENTSTORE c INNER JOIN Services s ON (c.GUIDTAX = s.GUIDTAX) AND (c.GUIDP11D = s.GUIDP11D) ")
        sb.Append("AND (c.GUIDAP = s.GUIDAP) AND (c.GUIDCT = s.GUIDCT) ")
        sb.Append("SET s.ClientNo = c.Refno ")
        sb.Append("WHERE (((s.ClientNo)=0) AND NOT (s.GUIDTAX = 'N/A' AND s.GUIDCT = 'N/A' AND s.GUIDP11D = 'N/A' AND s.GUIDAP = 'N/A' AND s.GUIDAccountsPlus = 'N/A' AND s.GUIDTrusts = 'N/A' AND s.GUIDPay = 'N/A'))")
        SQL = sb.ToString()

        Try
            Dac.ExecNonQuery(SQL)
        Catch Ex As Exception

        End Try
    End Sub

    Public Sub FixDeadLines()
        ' Gives deadlines with no snooze time a snooze time equal to their deadline date. Rows
        ' with no deadline date are left alone.
        Dim sql As String = "UPDATE Deadlines SET [SnoozeTime]=[DeadlineDate] WHERE [SnoozeTime] is null AND [DeadlineDate] is not null"
        Dac.ExecNonQuery(sql)
    End Sub

    Public Sub FixPersonName()
        Try
            ' Copies the client's Name into the officer's PersonName where the two differ. Under
            ' SQL null comparison, rows where either value is null are not updated.
            Dac.ExecNonQuery("UPDATE CVOfficers INNER JOIN CLIENTSTORE ON CVOfficers.OfficerRefno = CLIENTSTORE.Refno SET CVOfficers.PersonName = [CLIENTSTORE].[Name] WHERE (((CVOfficers.PersonName)<>[CLIENTSTORE].[Name]));")
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Rebuilds deadline tasks for every service flagged with CMFLAG. For each service it creates
    ''' one Job task, and for each fixed deadline of that service's name it creates a job stage and,
    ''' when a date is found, a Deadlines row. All writes run in one transaction that also clears
    ''' CMFLAG. Any failure rolls back and rethrows, leaving the flags set so the run can be
    ''' repeated.
    ''' </summary>
    Public Sub InsertFixedDeadlinesForOtherModules()
        Dim SQL As String
        Dim dt As DataTable = Nothing
        Dim js As clsJobStage = Nothing
        Dim PrevSRef As Long = 0
        Dim LastSRef As Long = 0
        Dim CurSRef As Long = 0
        Dim CurDeadline As String = String.Empty
        Dim UseCurDeadline As Boolean = True
        Try
            ' Joins each flagged service with a non-empty Year to every FixedDeadlines row of the
            ' same service name, giving one row per service and fixed deadline. The ORDER BY keeps
            ' all rows of one service together, which the PrevSRef change check below depends on.
            ' The manager name falls back from the CMCode user to the ASSIGNEDTO user.
            SQL = "SELECT CLIENTSTORE.Refno AS ClientRefno, CLIENTSTORE.[TYPE], CLIENTSTORE.[CountryForLegislation], IIf(IsNull([SYS_USER].[NAME]),[SYS_USER_1].[Name],[SYS_USER].[NAME]) AS ClientManagerName, " & _
                   "Services.Refno AS ServiceRefno, Services.ServiceName, FixedDeadlines.Deadline AS FDDeadline, FixedDeadlines.DeadlineDate AS FDDate, " & _
                   "FixedDeadlines.DateKey AS FDDateKey, Services.GUIDTAX, Services.GUIDCT, Services.GUIDAP, Services.GUIDPay, Services.GUIDTRUSTS, " & _
                   "Services.GUIDP11D, Services.GUIDAccountsPlus, Services.Year AS PERIOD, CLIENTSTORE.Last_AR_MadeUpTo, Services.sID, TestCheck.ServiceRefNo AS CJS " & _
                   "FROM ((((Services " & _
                   "INNER JOIN CLIENTSTORE ON Services.ClientNo = CLIENTSTORE.Refno) " & _
                   "INNER JOIN FixedDeadlines ON Services.ServiceName = FixedDeadlines.Service) " & _
                   "LEFT JOIN SYS_USER ON CLIENTSTORE.CMCode = SYS_USER.CODE) " & _
                   "LEFT JOIN SYS_USER AS SYS_USER_1 ON CLIENTSTORE.ASSIGNEDTO = SYS_USER_1.CODE) " & _
                   "LEFT JOIN TestCheck ON Services.Refno = TestCheck.ServiceRefNo " & _
                   "WHERE ((Services.CMFLAG <> 0 AND Services.CMFLAG Is Not Null) AND Services.Year <> '') " & _
                   "ORDER BY Services.ServiceName, CLIENTSTORE.Refno,Services.RefNo"
            dt = Dac.ExecDataTable(SQL)
            If Not dt Is Nothing Then
                If dt.Rows.Count > 0 Then
                    Dim dr As DataRow
                    Dim iCount As Long = dt.Rows.Count - 1
                    Dim lp As Long
                    ' The transaction opens only after the read, and every write from here on goes
                    ' through the WithTrans executor or helpers that use it.
                    Dac.BeginTrans()
                    For lp = 0 To iCount
                        dr = dt.Rows(lp)
                        CurSRef = GlobalFunctions.NzLong(dr("ServiceRefno"), 0)
                        If CurSRef > LastSRef Then LastSRef = CurSRef
                        ' Per-service setup runs only on the first row of each service. With
                        ' ServiceRefno values 10, 10, 11, the first row of 10 and the row of 11
                        ' trigger it, and the second row of 10 does not.
                        If Not CurSRef = PrevSRef Then
                            PrevSRef = CurSRef
                            ' CJS comes from a LEFT JOIN on TestCheck, so a service with no
                            ' TestCheck row reads as 0. Such a service has its 'job stage' rows
                            ' deleted and gets an unassigned Job task that reuses its existing
                            ' sID.
                            If GlobalFunctions.NzLong(dr("CJS"), 0) = 0 Then
                                Dac.ExecNonQueryParamWithTrans(String.Format("DELETE FROM JobStages WHERE [TYPE]='job stage' AND [ServiceRefNo] = {0}", CurSRef), Nothing)
                                CurDeadline = GlobalFunctions.NzString(dr("sID"), "")
                                CurDeadline = CreateUnassignedTaskForJob(dr("ClientRefNo"), dr("ServiceName"), dr("ClientManagerName"), CurDeadline)
                                Dac.ExecNonQueryParamWithTrans("UPDATE Services SET [sID]=@SID WHERE RefNo = @REF", New System.Data.Common.DbParameter() {Dac.Parameter("@SID", CurDeadline), Dac.Parameter("@REF", dr("ServiceRefNo"))})

                            Else
                                CurDeadline = GlobalFunctions.NzString(dr("sID"), "")
                                ' A service with a TestCheck row gets a completed Job task
                                ' instead, followed by task events for its existing job stages.
                                ' The task ID returned here is written back to Services.sID.
                                CurDeadline = CreateTaskForServiceAndComplete(dr("ClientRefNo"), dr("ServiceName"), dr("ClientManagerName"), CurDeadline)
                                Dac.ExecNonQueryParamWithTrans("UPDATE Services SET [sID]=@SID WHERE RefNo = @REF", New System.Data.Common.DbParameter() {Dac.Parameter("@SID", CurDeadline), Dac.Parameter("@REF", dr("ServiceRefNo"))})
                                CreateJobStageTasks(dr("ServiceRefNo"))
                            End If
                        End If

                        ' Defaults to creating the fixed deadline for each row. Only AP and
                        ' Accounts Production rows can be filtered out below.
                        UseCurDeadline = True
                        Select Case GlobalFunctions.NzString(dr("ServiceName"), "").ToLower
                            Case "ap", "accounts production"
                                If Not String.IsNullOrEmpty(GlobalFunctions.NzString(dr("FDDeadline"), "")) Then
                                    ' Lower-casing before a Binary InStr makes both tests
                                    ' case-insensitive. A Type of "Charitable Company" with a
                                    ' country set keeps a "charities filing" deadline, since that
                                    ' type is not in IsCHFilingType's list. "Charitable Trust"
                                    ' passes the charity test but is dropped by the filing test.
                                    If InStr(1, dr("FDDeadline").ToString.ToLower, "charities", CompareMethod.Binary) > 0 Then
                                        If InStr(1, dr("Type").ToString.ToLower, "charit", CompareMethod.Binary) > 0 Then
                                            ' A charity with no CountryForLegislation, or with
                                            ' "not registered", gets no charities deadline.
                                            If GlobalFunctions.NzString(dr("CountryForLegislation"), "") = "" OrElse GlobalFunctions.NzString(dr("CountryForLegislation"), "").ToLower = "not registered" Then
                                                UseCurDeadline = False
                                            Else
                                                UseCurDeadline = True
                                            End If
                                        Else
                                            UseCurDeadline = False
                                        End If
                                    End If
                                    If UseCurDeadline AndAlso InStr(1, dr("FDDeadline").ToString.ToLower, "filing", CompareMethod.Binary) > 0 Then
                                        If Not IsCHFilingType(GlobalFunctions.NzString(dr("Type"), "")) Then
                                            UseCurDeadline = False
                                        End If
                                    End If
                                Else
                                    ' An AP row whose fixed deadline has no text creates no job
                                    ' stage.
                                    UseCurDeadline = False
                                End If
                            Case Else
                                UseCurDeadline = True
                        End Select

                        If UseCurDeadline Then
                            js = New clsJobStage
                            With js
                                .JobStagesHeaderID = 0
                                .ClientNo = dr("ClientRefno")
                                .GUIDs.TAX = GlobalFunctions.NzString(dr("GUIDTAX"), "")
                                .GUIDs.P11D = GlobalFunctions.NzString(dr("GUIDP11D"), "")
                                .GUIDs.CT = GlobalFunctions.NzString(dr("GUIDCT"), "")
                                .GUIDs.AP = GlobalFunctions.NzString(dr("GUIDAP"), "")
                                .GUIDs.Pay = GlobalFunctions.NzString(dr("GUIDPAY"), "")
                                .GUIDs.Trusts = GlobalFunctions.NzString(dr("GUIDTrusts"), "")
                                .GUIDs.AccountsPlus = GlobalFunctions.NzString(dr("GUIDAccountsPlus"), "")
                                ' GetTheDate receives False as its last argument on every row
                                ' here. The per-service variant passes True for England and Wales
                                ' clients.
                                .DeadlineDate = clsServiceManager.GetTheDate(dr("FDDateKey"), dr("ClientRefno"), dr("FDDate"), GlobalFunctions.NzString(dr("PERIOD"), ""), False)
                                .Deadline = dr("FDDeadline")
                                .Status = m_InProg
                                .Staff = GlobalFunctions.NzString(dr("ClientManagerName"), "")
                                .Priority = String.Empty
                                .Complete = False
                                .Type = m_Dead
                                .Service = GlobalFunctions.NzString(dr("ServiceName"), "")
                                .ServiceRefNo = CurSRef
                                .DateKey = dr("FDDateKey")
                                ' New Date is the default date value, which means no date was
                                ' found. In that case no Deadlines row is inserted and the job
                                ' stage is saved without a Deadlines ID.
                                If Not .DeadlineDate.Equals(New Date) Then .ID = CreateTaskForDeadLine(js)
                                .Save(True)
                            End With
                        End If

                    Next
                    ' Clears CMFLAG on every flagged service inside the same transaction, so the
                    ' flags stay set if anything before the commit fails.
                    Dac.ExecNonQueryParamWithTrans("UPDATE SERVICES SET CMFlag = False WHERE CMFLAG = True", Nothing)
                    Dac.CommitTrans()
                End If
            End If
        Catch ex As Exception
            Dac.RollbackTrans()
            Throw
        Finally
            js = Nothing
            dt = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Inserts a Deadline-type Deadlines row with status In Progress and a fresh GUID, then returns
    ''' that GUID to become the job stage's ID. EndTime is the deadline plus 15 minutes, so a 09:00
    ''' deadline ends at 09:15. The message box appears before the error is rethrown to the caller,
    ''' which rolls back.
    ''' </summary>
    Private Function CreateTaskForDeadLine(ByRef pJobStage As clsJobStage) As String
        Dim m_Guid As String
        ' Nine parameters (0 to 8), one per TSQL placeholder, in the VALUES order.
        Dim Params(8) As System.Data.Common.DbParameter
        Try
            m_Guid = GlobalFunctions.CreateSafeGUID()

            Params(0) = Dac.Parameter("@CREF", pJobStage.ClientNo)
            Params(1) = Dac.Parameter("@DLD", pJobStage.DeadlineDate)
            Params(2) = Dac.Parameter("@DL", pJobStage.Deadline)
            Params(3) = Dac.Parameter("@TYPE", m_Dead)
            Params(4) = Dac.Parameter("@SVR", pJobStage.Service)
            Params(5) = Dac.Parameter("@ID", m_Guid)
            Params(6) = Dac.Parameter("@STA", m_InProg)
            Params(7) = Dac.Parameter("@STF", pJobStage.Staff)
            Params(8) = Dac.Parameter("@ET", pJobStage.DeadlineDate.AddMinutes(15))

            Dac.ExecNonQueryParamWithTrans(TSQL, Params)
        Catch ex As Exception
            MsgBox("An error has occurred." & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "ClsUpgradeFix:CreateTaskForDeadLine")
            Throw
        End Try
        Return m_Guid
    End Function

    ''' <summary>
    ''' Inserts an unassigned Job row with a null DeadlineDate and no EndTime. It reuses pJobGuid
    ''' when one is given, so the service's sID stays the same across reruns. Only when pJobGuid is
    ''' empty is a new GUID generated.
    ''' </summary>
    Private Function CreateUnassignedTaskForJob(ByRef pClientRefNo As Long, ByVal pJobName As String, ByVal pClientManager As String, ByVal pJobGuid As String) As String
        Dim m_Guid As String
        Dim Params(7) As System.Data.Common.DbParameter
        Dim SQLI As String = "INSERT INTO [DeadLines] (ClientNo,DeadlineDate,Deadline,[Type],[Service],[ID],[Status],[Staff]) " & _
            "VALUES(@CREF,@DLD,@DL,@TYPE,@SVR,@ID,@STA,@STF)"
        Try
            If String.IsNullOrEmpty(pJobGuid) Then
                m_Guid = GlobalFunctions.CreateSafeGUID()
            Else
                m_Guid = pJobGuid
            End If

            Params(0) = Dac.Parameter("@CREF", pClientRefNo)
            Params(1) = Dac.Parameter("@DLD", DBNull.Value)
            Params(2) = Dac.Parameter("@DL", pJobName)
            Params(3) = Dac.Parameter("@TYPE", "Job")
            Params(4) = Dac.Parameter("@SVR", pJobName)
            Params(5) = Dac.Parameter("@ID", m_Guid)
            Params(6) = Dac.Parameter("@STA", "unassigned")
            Params(7) = Dac.Parameter("@STF", pClientManager)

            Dac.ExecNonQueryParamWithTrans(SQLI, Params)
        Catch ex As Exception
            Throw
        End Try
        Return m_Guid
    End Function

    ''' <summary>
    ''' Inserts a Job row already marked Complete, dated today, with an EndTime 15 minutes from now
    ''' and Complete set to -1, the integer form of True. Unlike CreateUnassignedTaskForJob, it
    ''' always generates a new GUID and does not use pJobGuid.
    ''' </summary>
    Private Function CreateTaskForServiceAndComplete(ByRef pClientRefNo As Long, ByVal pJobName As String, ByVal pClientManager As String, ByVal pJobGuid As String) As String
        Dim m_Guid As String
        Dim Params(10) As System.Data.Common.DbParameter
        Dim SQLI As String = "INSERT INTO [DeadLines] (ClientNo,DeadlineDate,Deadline,[Type],[Service],[ID],[Status],[Staff],[EndTime],[DateComplete],[Complete]) " & _
            "VALUES(@CREF,@DLD,@DL,@TYPE,@SVR,@ID,@STA,@STF,@ET,@DTCOMP,@COMP)"
        Try

            m_Guid = GlobalFunctions.CreateSafeGUID()

            Params(0) = Dac.Parameter("@CREF", pClientRefNo)
            Params(1) = Dac.Parameter("@DLD", Format(Date.Today, "yyyy-MM-dd"))
            Params(2) = Dac.Parameter("@DL", pJobName)
            Params(3) = Dac.Parameter("@TYPE", "Job")
            Params(4) = Dac.Parameter("@SVR", pJobName)
            Params(5) = Dac.Parameter("@ID", m_Guid)
            Params(6) = Dac.Parameter("@STA", "Complete")
            Params(7) = Dac.Parameter("@STF", pClientManager)
            Params(8) = Dac.Parameter("@ET", Format(Now.AddMinutes(15), "yyyy-MM-dd HH:mm:ss"))
            Params(9) = Dac.Parameter("@DTCOMP", Format(Date.Today, "yyyy-MM-dd"))
            Params(10) = Dac.Parameter("@COMP", -1)

            Dac.ExecNonQueryParamWithTrans(SQLI, Params)
        Catch ex As Exception
            Throw
        End Try
        Return m_Guid
    End Function

    ''' <summary>
    ''' Creates a task event for each JobStages row of the service. Stages without an ID are first
    ''' given a new GUID, which is also written back to the stage. Same-day stages are then shifted
    ''' so they do not start at or before the previous one. Returns True, or throws.
    ''' </summary>
    Private Function CreateJobStageTasks(ByVal pServiceRefno As Long) As Boolean
        Dim dt As DataTable
        Dim t As absTask = Nothing
        Dim OK As Boolean = False
        Dim PriorDay As Date = Nothing
        Dim PriorTime As Date = Nothing
        Try
            dt = Dac.ExecDataTable(String.Format("SELECT * FROM JobStages WHERE ServiceRefNo = {0}", pServiceRefno))
            If Not dt Is Nothing Then
                For Each row As DataRow In dt.Rows
                    t = New clsTaskEvent
                    With t
                        .ClientNo = GlobalFunctions.NzLong(row("ClientNo"), 0)
                        ' m_Dead is used here as the column name, so this reads the stage's
                        ' Deadline text.
                        .Deadline = GlobalFunctions.NzString(row(m_Dead), "")
                        If Not IsDBNull(row("DeadlineDate")) Then
                            .DeadlineDate = row("DeadlineDate")
                            .EndTime = GlobalFunctions.NzDate(row("DeadlineDate"), New Date).Value.AddMinutes(15)
                        End If
                        .Type = GlobalFunctions.NzString(row("Type"), "")
                        .Complete = GlobalFunctions.NzBoolean(row("Complete"), False)
                        .DateComplete = GlobalFunctions.NzDate(row("DateComplete"), New Date)
                        .Status = GlobalFunctions.NzString(row("Status"), "")
                        .Service = GlobalFunctions.NzString(row("Service"), "")
                        .Staff = GlobalFunctions.NzString(row("Staff"), "")

                        If IsDBNull(row("ID")) Then
                            .ID = GlobalFunctions.CreateSafeGUID()
                            UpdateJobstageID(row("RefNo"), .ID)
                        Else
                            .ID = row("ID")
                        End If
                        clsTaskManager.CreateReminderTimes(t)

                        ' Check for consecutive events on the same day. If one would run past the working day move it to the start of the day.
                        If Not PriorDay = Nothing Then
                            If .DeadlineDate.Date = PriorDay.Date Then
                                If .DeadlineDate.TimeOfDay <= PriorDay.TimeOfDay Then
                                    If .DeadlineDate.TimeOfDay.Add(TimeSpan.Parse("00:15:00")) > TimeSpan.Parse("19:45:00") Then
                                        .DeadlineDate = New Date(.DeadlineDate.Year, .DeadlineDate.Month, .DeadlineDate.Day, 9, 0, 0)
                                        .EndTime = .DeadlineDate.AddMinutes(15)
                                    Else
                                        .DeadlineDate = PriorTime
                                        .EndTime = .DeadlineDate.AddMinutes(15)
                                    End If
                                End If
                            End If
                        End If
                        ' Remembers this stage's adjusted start and end for the next row. Reminder
                        ' times were already created before any shift.
                        PriorDay = .DeadlineDate
                        PriorTime = .EndTime
                        .Save(True)
                    End With
                Next
            End If
            OK = True
        Catch ex As Exception
            OK = False
            Throw
        Finally
            dt = Nothing
            t = Nothing
        End Try
        Return OK
    End Function

    ''' <summary>
    ''' Stores a generated GUID as the ID of one JobStages row using the transactional executor, so
    ''' the write joins the caller's open transaction. Returns True, or rethrows.
    ''' </summary>
    Private Function UpdateJobstageID(ByVal pJSRefNo As Long, ByVal pGUID As String) As Boolean
        Dim SQL As String
        Dim OK As Boolean = False
        Dim Params(1) As System.Data.Common.DbParameter
        SQL = "UPDATE [JobStages] SET [ID] = @G WHERE [RefNo] = @RefNo"
        Try
            Params(0) = Dac.Parameter("@G", pGUID)
            Params(1) = Dac.Parameter("@RefNo", pJSRefNo)
            Dac.ExecNonQueryParamWithTrans(SQL, Params)
            OK = True
        Catch ex As Exception
            OK = False
            Throw
        End Try
        Return OK
    End Function

    ''' <summary>
    ''' Looks up the client's manager name and last annual return made-up date. The INNER JOIN to
    ''' SYS_USER means a client without a matching manager code returns no row, so the defaults
    ''' "Administrator" and Nothing are kept.
    ''' </summary>
    Private Sub GetClientManagerNameAndDates(ByVal ClientRefno As Long, ByRef m_ClientManager As String, ByRef m_Last_AR_MadeUpTo As Date)
        Dim dr As DataRow
        Try
            m_ClientManager = "Administrator"
            m_Last_AR_MadeUpTo = Nothing
            dr = Dac.ExecuteFirstDataRow(String.Format("SELECT SYS_USER.NAME,CS.[Last_AR_MadeUpTo] FROM CLIENTSTORE AS CS INNER JOIN SYS_USER ON CS.CMCode = SYS_USER.CODE WHERE CS.Refno = {0}", ClientRefno), Nothing)
            If Not dr Is Nothing Then
                m_ClientManager = GlobalFunctions.NzString(dr("NAME"), m_ClientManager)
                m_Last_AR_MadeUpTo = GlobalFunctions.NzDate(dr("Last_AR_MadeUpTo"), New Date)
            End If
        Catch ex As Exception
            Throw
        Finally
            dr = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' The single-service form of InsertFixedDeadlinesForOtherModules. It limits the query to
    ''' pServiceRefNo, clears only that service's CMFLAG and returns True once committed. It returns
    ''' False when the service is not flagged or matches no fixed deadline. It also differs in its
    ''' AP filtering and in the last argument passed to GetTheDate.
    ''' </summary>
    Public Function InsertFixedDeadlinesForOtherModulesByService(ByVal pServiceRefNo As Long) As Boolean
        Dim SQL As String
        Dim dt As DataTable = Nothing
        Dim js As clsJobStage = Nothing
        Dim PrevSRef As Long = 0
        Dim LastSRef As Long = 0
        Dim CurSRef As Long = 0
        Dim CurDeadline As String = String.Empty
        Dim UseCurDeadline As Boolean = True
        Dim OK As Boolean = False
        Dim forCentralHallMeth As Boolean = False
        Try
            SQL = "SELECT CLIENTSTORE.Refno AS ClientRefno, CLIENTSTORE.[TYPE], CLIENTSTORE.[CountryForLegislation], IIf(IsNull([SYS_USER].[NAME]),[SYS_USER_1].[Name],[SYS_USER].[NAME]) AS ClientManagerName, " & _
                   "Services.Refno AS ServiceRefno, Services.ServiceName, FixedDeadlines.Deadline AS FDDeadline, FixedDeadlines.DeadlineDate AS FDDate, " & _
                   "FixedDeadlines.DateKey AS FDDateKey, Services.GUIDTAX, Services.GUIDCT, Services.GUIDAP, Services.GUIDPay, Services.GUIDTRUSTS, " & _
                   "Services.GUIDP11D, Services.GUIDAccountsPlus, Services.Year AS PERIOD, CLIENTSTORE.Last_AR_MadeUpTo, Services.sID, TestCheck.ServiceRefNo AS CJS " & _
                   "FROM ((((Services " & _
                   "INNER JOIN CLIENTSTORE ON Services.ClientNo = CLIENTSTORE.Refno) " & _
                   "INNER JOIN FixedDeadlines ON Services.ServiceName = FixedDeadlines.Service) " & _
                   "LEFT JOIN SYS_USER ON CLIENTSTORE.CMCode = SYS_USER.CODE) " & _
                   "LEFT JOIN SYS_USER AS SYS_USER_1 ON CLIENTSTORE.ASSIGNEDTO = SYS_USER_1.CODE) " & _
                   "LEFT JOIN TestCheck ON Services.Refno = TestCheck.ServiceRefNo " & _
                   String.Format("WHERE ((Services.CMFLAG <> 0 AND Services.CMFLAG Is Not Null) AND Services.Year <> '' AND Services.Refno = {0}) ", pServiceRefNo) & _
                   "ORDER BY Services.ServiceName, CLIENTSTORE.Refno,Services.RefNo"
            dt = Dac.ExecDataTable(SQL)
            If Not dt Is Nothing Then
                If dt.Rows.Count > 0 Then
                    Dim dr As DataRow
                    Dim isCharitable As Boolean = False
                    Dim isCHFiling As Boolean = False
                    Dim CompanyType As String
                    Dim iCount As Long = dt.Rows.Count - 1
                    Dim lp As Long
                    Dac.BeginTrans()
                    For lp = 0 To iCount
                        dr = dt.Rows(lp)
                        'Determine the company type
                        isCharitable = False
                        isCHFiling = False
                        ' The charity and filing flags depend only on the client type, so they are
                        ' worked out once per row before the per-service setup.
                        CompanyType = GlobalFunctions.NzString(dr("Type"), "")
                        If Not String.IsNullOrEmpty(CompanyType) Then
                            If CompanyType.ToLower.Contains("charit") Then
                                isCharitable = True
                            End If

                            isCHFiling = IsCHFilingType(CompanyType)
                        End If
                        CurSRef = GlobalFunctions.NzLong(dr("ServiceRefno"), 0)
                        If CurSRef > LastSRef Then LastSRef = CurSRef
                        If Not CurSRef = PrevSRef Then
                            PrevSRef = CurSRef
                            If GlobalFunctions.NzLong(dr("CJS"), 0) = 0 Then
                                Dac.ExecNonQueryParamWithTrans(String.Format("DELETE FROM JobStages WHERE [TYPE]='job stage' AND [ServiceRefNo] = {0}", CurSRef), Nothing)
                                CurDeadline = GlobalFunctions.NzString(dr("sID"), "")
                                CurDeadline = CreateUnassignedTaskForJob(dr("ClientRefNo"), dr("ServiceName"), dr("ClientManagerName"), CurDeadline)
                                Dac.ExecNonQueryParamWithTrans("UPDATE Services SET [sID]=@SID WHERE RefNo = @REF", New System.Data.Common.DbParameter() {Dac.Parameter("@SID", CurDeadline), Dac.Parameter("@REF", dr("ServiceRefNo"))})

                            Else
                                CurDeadline = GlobalFunctions.NzString(dr("sID"), "")
                                CurDeadline = CreateTaskForServiceAndComplete(dr("ClientRefNo"), dr("ServiceName"), dr("ClientManagerName"), CurDeadline)
                                Dac.ExecNonQueryParamWithTrans("UPDATE Services SET [sID]=@SID WHERE RefNo = @REF", New System.Data.Common.DbParameter() {Dac.Parameter("@SID", CurDeadline), Dac.Parameter("@REF", dr("ServiceRefNo"))})
                                CreateJobStageTasks(dr("ServiceRefNo"))
                            End If
                        End If
                        UseCurDeadline = True
                        Select Case GlobalFunctions.NzString(dr("ServiceName"), "").ToLower
                            Case "ap", "accounts production"
                                ' There is no blank-deadline check here. A null FDDeadline gives
                                ' "" from ToString, so neither InStr test fires and the row is
                                ' kept.
                                If InStr(1, dr("FDDeadline").ToString.ToLower, "charities", CompareMethod.Binary) > 0 Then
                                    If isCharitable Then
                                        If GlobalFunctions.NzString(dr("CountryForLegislation"), "") = "" OrElse GlobalFunctions.NzString(dr("CountryForLegislation"), "").ToLower = "not registered" Then
                                            UseCurDeadline = False
                                        End If
                                    Else
                                        UseCurDeadline = False
                                    End If
                                End If
                                If UseCurDeadline AndAlso InStr(1, dr("FDDeadline").ToString.ToLower, "filing", CompareMethod.Binary) > 0 Then
                                    If Not isCHFiling Then
                                        UseCurDeadline = False
                                    End If
                                End If
                        End Select

                        If UseCurDeadline Then
                            js = New clsJobStage
                            With js
                                .JobStagesHeaderID = 0
                                .ClientNo = dr("ClientRefno")
                                .GUIDs.TAX = GlobalFunctions.NzString(dr("GUIDTAX"), "")
                                .GUIDs.P11D = GlobalFunctions.NzString(dr("GUIDP11D"), "")
                                .GUIDs.CT = GlobalFunctions.NzString(dr("GUIDCT"), "")
                                .GUIDs.AP = GlobalFunctions.NzString(dr("GUIDAP"), "")
                                .GUIDs.Pay = GlobalFunctions.NzString(dr("GUIDPAY"), "")
                                .GUIDs.Trusts = GlobalFunctions.NzString(dr("GUIDTrusts"), "")
                                .GUIDs.AccountsPlus = GlobalFunctions.NzString(dr("GUIDAccountsPlus"), "")
                                ' Only clients whose CountryForLegislation is exactly "england and
                                ' wales", ignoring case, pass True to GetTheDate.
                                If GlobalFunctions.NzString(dr("CountryForLegislation"), "").ToLower = "england and wales" Then
                                    forCentralHallMeth = True
                                Else
                                    forCentralHallMeth = False
                                End If
                                .DeadlineDate = clsServiceManager.GetTheDate(dr("FDDateKey"), dr("ClientRefno"), dr("FDDate"), GlobalFunctions.NzString(dr("PERIOD"), ""), forCentralHallMeth)
                                .Deadline = dr("FDDeadline")
                                .Status = m_InProg
                                .Staff = GlobalFunctions.NzString(dr("ClientManagerName"), "")
                                .Priority = String.Empty
                                .Complete = False
                                .Type = m_Dead
                                .Service = GlobalFunctions.NzString(dr("ServiceName"), "")
                                .ServiceRefNo = CurSRef
                                .DateKey = dr("FDDateKey")
                                If Not .DeadlineDate.Equals(New Date) Then
                                    .ID = CreateTaskForDeadLine(js)
                                End If
                                .Save(True)
                            End With
                        End If

                    Next
                    ' Clears CMFLAG for this one service inside the transaction, so other flagged
                    ' services are left for their own run.
                    Dac.ExecNonQueryParamWithTrans(String.Format("UPDATE SERVICES SET CMFlag = False WHERE CMFLAG = True AND RefNo = {0}", pServiceRefNo), Nothing)
                    Dac.CommitTrans()
                    OK = True

                End If
            End If

        Catch ex As Exception
            Dac.RollbackTrans()
            OK = False
            Throw
        Finally
            js = Nothing
            dt = Nothing
        End Try
        Return OK
    End Function
    ''' <summary>
    ''' Finds AP filing deadlines that sit next to an End of Accounting Period deadline (RefNo one
    ''' higher or lower) for the same client and service, where the period end is 365 or 366 days
    ''' earlier. Each one's own date is then moved back three months, so a filing deadline twelve
    ''' months after period end becomes nine months after it.
    ''' </summary>
    Public Function CorrectAPFixedFilingDeadlines() As Boolean
        Dim success As Boolean = True
        Dim JSDataTable As DataTable
        Dim JSDataRow As DataRow
        Dim afdDeadline As Date
        Dim aedDeadline As Date
        Dim aRefNoLong As Long
        Try
            JSDataTable = Dac.ExecDataTable("SELECT DL.Refno, DL.ClientNo, DL.DeadlineDate, DateDiff('d',[DL].[Deadlinedate],[DL_1].[deadlinedate]) AS IsWrong " & _
                                         "FROM Deadlines AS DL INNER JOIN DeadLines AS DL_1 ON (DL.SERVICE = DL_1.SERVICE) AND (DL.ClientNo = DL_1.ClientNo) " & _
                                         "WHERE (((DL.Deadline)='filing DeadLine') AND ((DL.Type)='deadline') AND ((DL.SERVICE)='AP') AND ((DL_1.Deadline)='End of Accounting Period') AND " & _
                                         "((DL_1.Type)='deadline') AND ((DateDiff('d',[DL].[Deadlinedate],[DL_1].[deadlinedate]))=-365 Or " & _
                                         "(DateDiff('d',[DL].[Deadlinedate],[DL_1].[deadlinedate]))=-366) AND ((DL_1.Refno)=[DL].[refno]+1 Or (DL_1.Refno)=[DL].[refno]-1))")
            If Not JSDataTable Is Nothing Then
                For Each JSDataRow In JSDataTable.Rows
                    aedDeadline = JSDataRow("DeadlineDate")
                    ' aedDeadline holds DL.DeadlineDate, the filing deadline itself, not the
                    ' period-end date. DateAdd clamps to month end, so a date on the 31st moved
                    ' back three months to a 30-day month lands on the 30th.
                    afdDeadline = DateAdd(DateInterval.Month, -3, aedDeadline)
                    aRefNoLong = JSDataRow("RefNo")
                    SetCorrectAPFilingDeadline(aRefNoLong, afdDeadline)
                Next
            End If
        Catch ex As Exception
            success = False
            Throw
        End Try
        Return success
    End Function

    ''' <summary>
    ''' Loads the Event task with this RefNo and its matching job stage. It sets both to the new
    ''' date, sets the task's EndTime 15 minutes later and saves both. If no matching job stage is
    ''' found, nothing is changed.
    ''' </summary>
    Public Function SetCorrectAPFilingDeadline(ByVal pRefNo As Long, ByVal pDeadlineDate As Date) As Boolean
        Dim success As Boolean = True
        Dim params(2) As System.Data.Common.DbParameter
        Dim aTask As absTask
        Dim aJobStage As clsJobStage
        Try
            aTask = clsTaskManager.GetInstanceOf("Event")
            aTask.Load(pRefNo)
            If Not aTask Is Nothing Then
                aJobStage = clsServiceManager.GetMatchingJobStageForTask(aTask)
                If Not aJobStage Is Nothing Then
                    ' We have got the deadline and jobstage to correct.
                    aTask.DeadlineDate = pDeadlineDate
                    aTask.EndTime = pDeadlineDate.AddMinutes(15)
                    aJobStage.DeadlineDate = aTask.DeadlineDate
                    aTask.Save(False)
                    aJobStage.Save(False)
                    aTask = Nothing
                    aJobStage = Nothing
                End If
            End If
        Catch ex As Exception
            success = False
            Throw
        End Try
        Return success
    End Function

    ''' <summary>
    ''' Returns False for the listed non-company types and True for any other type, including an
    ''' empty string or an unknown value. For example, "Limited Company" returns True. A Nothing
    ''' argument throws inside the Try and returns False.
    ''' </summary>
    Private Function IsCHFilingType(ByVal pType As String) As Boolean
        Dim lOK As Boolean = False
        Try
            Select Case pType.ToUpper
                Case "INDIVIDUAL", "SOLE TRADER", "PARTNERSHIP", "TRUST", "OTHER", "CHARITABLE TRUST", "CHARITY UNINCORPORATED"
                    lOK = False
                Case Else
                    lOK = True
            End Select
        Catch ex As Exception
            lOK = False
        End Try
        Return lOK
    End Function

    ''' <summary>
    ''' Sets ADMINISTRATOR on clients with no AssignedTo. Failure is reported only through the False
    ''' return, not thrown.
    ''' </summary>
    Public Function FixBlankAssignedTo() As Boolean

        Dim lOK As Boolean = True
        Dim sSQL As String = "UPDATE [Clientstore] SET [AssignedTo] = 'ADMINISTRATOR' WHERE [AssignedTo] Is Null OR [AssignedTo] = ''"

        Try

            Dac.ExecNonQuery(sSQL)
            lOK = True

        Catch ex As Exception
            lOK = False
        End Try

        Return lOK
    End Function

    ''' <summary>
    ''' Seeds PSC_ChangeLog from statement check data for companies that have
    ''' quantification-statement logs but no change-log rows yet. Companies with any existing change
    ''' row are skipped, so a rerun adds nothing for them. Only rows with a non-blank Statement are
    ''' saved.
    ''' </summary>
    Public Function FixChangeLog() As Boolean
        Dim lOK As Boolean = True
        Dim lContinue As Boolean = True
        Dim cd As New ClientStoreBLL
        Dim fdr As DataRow
        Dim dt As DataTable
        Dim ftt As DataTable
        Dim sbFLD As String
        Dim dv As New DataView
        Dim fdt As DataTable
        Dim dr As DataRow
        Try

            ftt = Dac.ExecDataTable("SELECT PSC_QuantificationStatementLog.CompanyRefno " & _
                                                "FROM(PSC_QuantificationStatementLog) " & _
                                                "GROUP BY PSC_QuantificationStatementLog.CompanyRefno " & _
                                                "HAVING (((PSC_QuantificationStatementLog.CompanyRefno)<>0))")

            If Not ftt Is Nothing AndAlso ftt.Rows.Count > 0 Then

                ' The check data is loaded once and filtered per company through the DataView.
                dt = cd.bo_Get_PSCsStatementCheckData("Statement")
                If Not dt Is Nothing AndAlso dt.Rows.Count <> 0 Then
                    dt.TableName = "Logs"
                    dv.Table = dt

                    For Each dr In ftt.Rows
                        lContinue = True
                        fdr = Dac.ExecuteFirstDataRow(String.Format("SELECT Count(*) AS [CPSC] FROM [PSC_ChangeLog] WHERE [CompanyKey] = {0}", dr("CompanyRefno")), Nothing)
                        If Not fdr Is Nothing AndAlso GlobalFunctions.NzLong(fdr("CPSC"), 0) > 0 Then
                            lContinue = False
                        End If

                        If lContinue Then
                            ' fdr was used for the count query and is reused as the loop variable
                            ' below.
                            fdr = Nothing
                            sbFLD = String.Format("CompanyKey = {0}", dr("CompanyRefNo"))
                            dv.RowFilter = sbFLD
                            fdt = dv.ToTable

                            If Not fdt Is Nothing AndAlso fdt.Rows.Count > 0 Then

                                For Each fdr In fdt.Rows
                                    If Not String.IsNullOrEmpty(GlobalFunctions.NzString(fdr("Statement"), "").Trim) Then
                                        Dim newCe As New clsPSCChangeRow(fdr)
                                        newCe.Save()
                                    End If
                                Next
                            End If
                        End If
                    Next
                End If
            End If
        Catch ex As Exception
            lOK = False
            Throw
        End Try
        Return lOK
    End Function

    ''' <summary>
    ''' Deletes only Statement-type change rows of PSCRowType 2 with status 0, an empty Statement
    ''' and all five conditions at 0.
    ''' </summary>
    Public Function RemoveStatementEmptyChangeLogRows() As Boolean

        Dim lok As Boolean = False
        Dim sSQL As String = "DELETE FROM [PSC_ChangeLog] WHERE [Status]=0 AND [StatementType] = 'Statement' AND ([Statement] Is Null OR [Statement] = '') "
        sSQL &= " AND [Condition1] = 0 AND [Condition2] = 0 AND [Condition3] = 0 AND [Condition4] = 0 AND [Condition5] = 0 AND [PSCRowType] = 2"

        Try

            Dac.ExecNonQuery(sSQL)
            lok = True

        Catch ex As Exception

            lok = False
            Throw
        End Try
        Return lok
    End Function

    ''' <summary>
    ''' Finds job-stage deadlines whose service has no JobStagesHeader and no JobStages row sharing
    ''' the deadline's ID, for service items flagged False in the ServiceItems column of that name.
    ''' For each one it saves the service and, if a header with a non-zero ID then exists, adds a
    ''' JobStage copying the deadline's fields. The return value is True once the query has run,
    ''' even when nothing was found.
    ''' </summary>
    Public Function FixInsertMissingJobStagesForNonLanviriaJobs() As Boolean
        Dim lOK As Boolean = False
        Dim dt As DataTable
        Dim bFnd As Boolean = False
        Dim ser As clsService
        Try
            dt = Dac.ExecDataTable("SELECT Services.Refno AS ServiceRefNo, DeadLines.Refno AS DLRefNo, DeadLines.ClientNo, " &
                                   "DeadLines.GUIDTAX, DeadLines.GUIDP11D, DeadLines.GUIDCT, DeadLines.GUIDAP, DeadLines.GUIDPay, " &
                                   "DeadLines.GUIDTRUSTS, DeadLines.DeadlineDate, DeadLines.Deadline, DeadLines.Status, DeadLines.Staff, " &
                                   "DeadLines.Priority, DeadLines.Complete, DeadLines.DateComplete, DeadLines.Type, DeadLines.SERVICE, " &
                                   "DeadLines.ID, DeadLines.Link, DeadLines.Delay, Services.sStartDate " &
                                   "FROM ServiceItems INNER JOIN ((Services INNER JOIN (DeadLines LEFT JOIN JobStages ON DeadLines.ID = JobStages.ID) ON " &
                                   "(Services.ServiceName = DeadLines.SERVICE) AND (Services.ClientNo = DeadLines.ClientNo)) LEFT JOIN JobStagesHeader ON " &
                                   "Services.Refno = JobStagesHeader.ServicesRefno) ON ServiceItems.Refno = Services.ServiceRefno " &
                                   "WHERE (((DeadLines.Type)='job stage') AND ((JobStages.Refno) Is Null) AND ((JobStagesHeader.ID) Is Null) AND ((ServiceItems.Lanviria)=False))")

            ' bFnd carries the result of the first Try into the second, so processing is skipped
            ' when the query returned no rows.
            If Not dt Is Nothing AndAlso dt.Rows.Count > 0 Then
                ' We have rows to process.
                bFnd = True
            End If
            lOK = True
        Catch ex As Exception
            lOK = False
            Throw
        End Try
        Try
            If bFnd Then
                Dim js As clsJobStage
                For Each dr As DataRow In dt.Rows
                    If GlobalFunctions.NzLong(dr("ServiceRefno"), 0) <> 0 Then

                        ser = New clsService(GlobalFunctions.NzLong(dr("ServiceRefno"), 0), False)
                        If Not ser Is Nothing AndAlso ser.RefNo <> 0 Then
                            ser.Save()
                            If Not ser.JobStagesHeader Is Nothing AndAlso Not ser.JobStagesHeader.ID = 0 Then
                                js = New clsJobStage
                                With js
                                    .ClientNo = GlobalFunctions.NzLong(dr("ClientNo"), 0)
                                    ' Missing GUIDs default to "N/A" here, while the
                                    ' fixed-deadline builders above default them to "".
                                    .GUIDs.TAX = GlobalFunctions.NzString(dr("GUIDTAX"), "N/A")
                                    .GUIDs.P11D = GlobalFunctions.NzString(dr("GUIDP11D"), "N/A")
                                    .GUIDs.CT = GlobalFunctions.NzString(dr("GUIDCT"), "N/A")
                                    .GUIDs.AP = GlobalFunctions.NzString(dr("GUIDAP"), "N/A")
                                    .GUIDs.Pay = GlobalFunctions.NzString(dr("GUIDPay"), "N/A")
                                    .GUIDs.Trusts = GlobalFunctions.NzString(dr("GUIDTRUSTS"), "N/A")
                                    .DeadlineDate = GlobalFunctions.NzDate(dr("DeadlineDate"), New Date)
                                    .Deadline = GlobalFunctions.NzString(dr(m_Dead), "")
                                    .Status = GlobalFunctions.NzString(dr("Status"), "")
                                    .Staff = GlobalFunctions.NzString(dr("Staff"), "")
                                    .Priority = GlobalFunctions.NzString(dr("Priority"), "")
                                    .Complete = GlobalFunctions.NzBoolean(dr("Complete"), False)
                                    .DateComplete = GlobalFunctions.NzDate(dr("DateComplete"), New Date)
                                    .Type = GlobalFunctions.NzString(dr("Type"), "")
                                    .Service = GlobalFunctions.NzString(dr("Service"), "")
                                    .ID = GlobalFunctions.NzString(dr("ID"), "")
                                    .Link = GlobalFunctions.NzBoolean(dr("Link"), False)
                                    ' Every stage added here gets Delay "1", whatever the source
                                    ' deadline's Delay was, and is tied to the header and service
                                    ' just saved.
                                    .Delay = "1"
                                    .JobStagesHeaderID = ser.JobStagesHeader.ID
                                    .ServiceRefNo = ser.RefNo
                                    .Save(False)
                                End With
                            End If
                        End If


                    End If
                Next
            End If
        Catch ex As Exception
            Throw
        End Try
        Return lOK
    End Function

    Public Sub ResetPSCChangeLog()
        ' Reset the Submitted field in the PSC_ChangeLog where the company has no accepted
        ' or pending confirmation statement filing covering the change.
        Dim SQL As String
        Dim CompDT As DataTable
        Dim HistDT As DataTable
        Dim rvDT As DataTable
        Dim aDV As New DataView
        Dim lCN As Long
        Dim sRegNo As String
        Dim sFilt As String
        Dim subType As String
        Dim sDR As Date
        Dim lApp As Long

        Try

            ' Companies with change rows that have a Submitted date but no SubmissionID, with
            ' their registration number.
            SQL = "SELECT CL.[CompanyKey], CS.Name, CS.RegisteredNo "
            SQL &= "FROM [PSC_ChangeLog] AS CL LEFT JOIN [ClientStore] AS CS ON CL.[CompanyKey] = CS.[RefNo] "
            SQL &= "WHERE CL.[Submitted] Is Not Null AND CL.[SubmissionID] Is Null "
            SQL &= "GROUP BY CL.[CompanyKey], CS.Name, CS.RegisteredNo"

            ' All CS01 confirmation statement history rows, in DATE order. Because the view below
            ' has no Sort, each filtered copy keeps that order, so its last row is the latest and
            ' its first row the earliest.
            Dim sHSQL As String = "SELECT [REFNO], [RegistrationNo], [form_name], [SubType], [DATE], [CoSec], [CoSecSubNo] "
            sHSQL &= "FROM [History] "
            sHSQL &= "WHERE [form_name] Like 'CS01 ConfirmationStatement for%'"
            sHSQL &= "ORDER BY [DATE]"

            CompDT = Dac.ExecDataTable(SQL)
            HistDT = DacHistory.ExecuteDataTable(sHSQL)

            If Not CompDT Is Nothing AndAlso CompDT.Rows.Count > 0 AndAlso Not HistDT Is Nothing AndAlso HistDT.Rows.Count > 0 Then
                HistDT.TableName = "Hist"
                aDV.Table = HistDT
                For Each CompRow As DataRow In CompDT.Rows
                    lCN = GlobalFunctions.NzLong(CompRow("CompanyKey"), 0)
                    ' Check we have a Reg No.
                    sRegNo = GlobalFunctions.NzString(CompRow("RegisteredNo"), "").Trim
                    If Not String.IsNullOrEmpty(sRegNo) Then
                        ' Need to see if the latest Subtype is 'accept' or 'pending'
                        sFilt = String.Format("RegistrationNo = '{0}'", sRegNo)
                        aDV.RowFilter = sFilt
                        ' HistDT is reassigned to the filtered copy, but aDV still wraps the
                        ' original table, so later filters still see all companies' rows.
                        HistDT = aDV.ToTable
                        If Not HistDT Is Nothing AndAlso HistDT.Rows.Count > 0 Then
                            subType = GlobalFunctions.NzString(HistDT.Rows(HistDT.Rows.Count - 1)("SubType"), "")
                            If Not subType.ToLower.Trim = "accept" AndAlso Not subType.ToLower.Trim = "pending" Then
                                ' remove Submission details and reset
                                sFilt = String.Format("(SubType = 'accept' OR SubType = 'pending') AND RegistrationNo = '{0}'", sRegNo)
                                aDV.RowFilter = sFilt
                                rvDT = aDV.ToTable
                                If rvDT Is Nothing OrElse rvDT.Rows.Count = 0 Then
                                    ' No accepted or pending submission so the date doesn't matter.
                                    Dac.ExecNonQuery(String.Format("UPDATE [PSC_ChangeLog] SET [Submitted] = NULL WHERE [CompanyKey] = {0} AND [SubmissionID] Is Null", lCN))
                                Else
                                    ' Takes the latest accepted or pending CS01 and finds every
                                    ' CS01 with a higher REFNO. Submitted is cleared on change
                                    ' rows dated on or after the earliest of those later filings.
                                    lApp = GlobalFunctions.NzLong(rvDT.Rows(rvDT.Rows.Count - 1)("REFNO"), 0)
                                    If lApp <> 0 Then
                                        ' Get every subsequent submission of a CS01
                                        sFilt = String.Format("REFNO > {0} AND RegistrationNo = '{1}'", lApp, sRegNo)
                                        aDV.RowFilter = sFilt
                                        rvDT = aDV.ToTable
                                        If Not rvDT Is Nothing AndAlso rvDT.Rows.Count > 0 Then
                                            sDR = rvDT.Rows(0)("DATE")
                                            ' A hash date literal is read in month/day/year order,
                                            ' so the date is formatted MM/dd/yyyy regardless of
                                            ' the machine's locale.
                                            Dac.ExecNonQuery(String.Format("UPDATE [PSC_ChangeLog] SET [Submitted] = NULL WHERE [CompanyKey] = {0} AND [Submitted] >= #{1}#  AND [SubmissionID] Is Null", lCN, Format(sDR, "MM/dd/yyyy")))
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                Next
            End If
        Catch ex As Exception
            MsgBox("A problem occured whilst updating the PSC Register, please contact support." & vbNewLine & vbNewLine & ex.Message, MsgBoxStyle.Critical, "PSC Register Date Reset")
        End Try
    End Sub

    ''' <summary>
    ''' Finds incomplete, dated Deadline-type job stages that have no Deadlines row with the same ID
    ''' and inserts one for each. Only the highest service RefNo per client and service name is
    ''' considered, and only when that group's Year value passes the threshold in the HAVING clause.
    ''' </summary>
    Public Sub InsertMissingDeadlines()
        Dim SQL As New Text.StringBuilder
        Dim dt As DataTable
        SQL.Append("SELECT JS.[Refno], JS.[JobStagesHeaderID], JS.[ClientNo], JS.[GUIDTAX], JS.[GUIDP11D], JS.[GUIDCT], JS.[GUIDAP], JS.[GUIDPay], JS.[GUIDTRUSTS], ")
        SQL.Append("JS.[DeadlineDate], JS.[Deadline], JS.[Status], JS.[Staff], JS.[Priority], JS.[Complete], JS.[DateComplete], JS.[Type], JS.[Service], ")
        SQL.Append("JS.[ID], JS.[Link], JS.[Delay], JS.[completed_by], JS.[date_completed], JS.[notes], JS.[ServiceRefNo], JS.[DateKey], JS.[PMSet] ")
        SQL.Append("FROM JobStages AS JS LEFT JOIN DeadLines AS DL ON JS.[ID] = DL.[ID] ")
        SQL.Append("WHERE (JS.[Complete]=0 Or JS.[Complete] Is Null) AND JS.[DeadlineDate] Is Not Null AND JS.[Type]='deadline' AND DL.[Refno] Is Null AND JS.[ServiceRefNo] In(")
        SQL.Append("SELECT Max(Services.[Refno]) AS MaxOfRefno ")
        SQL.Append("FROM Services ")
        SQL.Append("GROUP BY Services.[ClientNo], Services.[ServiceName] ")
        ' RIGHT([year],4) takes the last four characters, so a Year spanning two years is judged
        ' by its second year. A null or empty Year counts as 0.
        SQL.Append("HAVING Max(IIf([year] Is Null Or [year]='',0,VAL(RIGHT([year],4))))>2014)")
        Try
            dt = DAC_DAL.Dac.ExecuteDataTable(SQL.ToString)
            If Not dt Is Nothing AndAlso dt.Rows.Count > 0 Then
                For Each R As DataRow In dt.Rows
                    CreateTaskForMissingDeadLine(R)
                Next
            End If
        Catch ex As Exception
            MsgBox("An error has occurred." & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "ClsUpgradeFix:InsertMissingDeadlines")
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Reuses the job stage's own ID as the Deadlines ID, so on the next run the LEFT JOIN finds
    ''' the row and does not insert it again. It uses the non-transactional executor. The CDate call
    ''' never sees a null because the caller's query requires DeadlineDate to be set.
    ''' </summary>
    Private Sub CreateTaskForMissingDeadLine(ByRef Row As DataRow)
        Dim Params(8) As System.Data.Common.DbParameter
        Try
            Params(0) = Dac.Parameter("@CREF", Row("ClientNo"))
            Params(1) = Dac.Parameter("@DLD", Row("DeadlineDate"))
            Params(2) = Dac.Parameter("@DL", Row(m_Dead))
            Params(3) = Dac.Parameter("@TYPE", m_Dead)
            Params(4) = Dac.Parameter("@SVR", Row("Service"))
            Params(5) = Dac.Parameter("@ID", Row("ID"))
            Params(6) = Dac.Parameter("@STA", m_InProg)
            Params(7) = Dac.Parameter("@STF", Row("Staff"))
            Params(8) = Dac.Parameter("@ET", CDate(Row("DeadlineDate")).AddMinutes(15))

            Dac.ExecNonQueryParam(TSQL, Params)
        Catch ex As Exception
            MsgBox("An error has occurred." & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "ClsUpgradeFix:CreateTaskForMissingDeadLine")
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Creates SIC_History with an auto-numbered key and four SIC code columns. Any failure, such
    ''' as the table already existing, is swallowed.
    ''' </summary>
    Public Sub CreateSICHistory()
        Dim SQL As String
        SQL = "CREATE TABLE SIC_History("
        SQL &= "RefNo INT Identity(1,1) PRIMARY KEY, "
        SQL &= "ClientstoreRefNo INT NULL, "
        SQL &= "SIC1 VARCHAR(10) NULL, "
        SQL &= "SIC2 VARCHAR(10) NULL, "
        SQL &= "SIC3 VARCHAR(10) NULL, "
        SQL &= "SIC4 VARCHAR(10) NULL)"
        Try
            Dac.ExecNonQuery(SQL)
        Catch ex As Exception

        End Try
    End Sub


    Public Sub FixBadCharityLinks()
        Dim SQL As String
        ' Relabels links described as 'charity' to 'Company' when the associated client's TYPE
        ' does not begin with 'charit'.
        SQL = "UPDATE Linkmanagement SET DescriptionOfAss = 'Company' WHERE RefNo In"
        SQL &= "("
        SQL &= "SELECT LM.[Refno] "
        SQL &= "FROM [Linkmanagement] AS LM INNER JOIN [CLIENTSTORE] AS CS ON LM.[AssosiateClientID] = CS.Refno "
        SQL &= "WHERE LM.[DescriptionofAss]='charity' AND CS.[TYPE] Not Like 'charit%'"
        SQL &= ")"
        Try
            Dac.ExecNonQuery(SQL)
        Catch ex As Exception
            MsgBox("An error has occurred." & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "ClsUpgradeFix:FixBadCharityLinks")
            Throw
        End Try

    End Sub

    Public Sub FixBadAllocationBroughtForward()
        Dim SQL As String
        ' Fills an empty DateAllocated from BFwdDateAllocated. Rows with neither date, or with
        ' DateAllocated already set, are left alone.
        SQL = "UPDATE [CoShareAllotment] SET [DateAllocated] = [BFwdDateAllocated] WHERE [DateAllocated] Is Null AND [BFwdDateAllocated] Is Not Null"
        Try
            Dac.ExecNonQuery(SQL)
        Catch ex As Exception
            MsgBox("An error has occurred." & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "ClsUpgradeFix:FixBadAllocationBroughtForward")
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' For the latest Company Secretarial service of each client, looks for an incomplete 'Annual
    ''' Return Made up to' deadline stage dated before the client's Next_AR_MadeUpTo. For each such
    ''' service it completes the fixed deadlines and then moves them to that date, in that order.
    ''' </summary>
    Public Sub FixCosecFixedDeadlineDates()
        Dim SQL As String
        Dim dt As DataTable
        Dim JS As clsService
        Dim FixedD As Date
        SQL = "SELECT CLIENTSTORE.Refno AS CRef, JobStages.ServiceRefNo AS SRef, CLIENTSTORE.[Next_AR_MadeUpTo] "
        SQL &= "FROM CLIENTSTORE INNER JOIN JobStages ON CLIENTSTORE.Refno = JobStages.ClientNo "
        SQL &= "WHERE (((JobStages.ServiceRefNo) In ("
        SQL &= "SELECT Max(Services.Refno) AS MaxOfRefno FROM Services WHERE (((Services.ServiceName)='Company Secretarial')) GROUP BY Services.ClientNo)) "
        SQL &= "AND ((JobStages.Service)='Company Secretarial') AND ((CLIENTSTORE.[Next_AR_MadeUpTo])>[DeadlineDate]) "
        SQL &= "AND ((JobStages.Deadline)='Annual Return Made up to') AND ((Jobstages.Complete)=0) AND ((JobStages.Type)='Deadline'))"
        Try
            dt = Dac.ExecDataTable(SQL)
            If Not dt Is Nothing AndAlso dt.Rows.Count > 0 Then
                For Each R As DataRow In dt.Rows
                    If GlobalFunctions.NzLong(R("SRef"), 0) <> 0 Then
                        JS = New clsService(GlobalFunctions.NzLong(R("SRef"), 0), False)
                        FixedD = GlobalFunctions.NzDate(R("Next_AR_MadeUpTo"), New Date)
                        ' A null Next_AR_MadeUpTo becomes the default date and skips the service.
                        ' The query's comparison already excludes null dates, so this check guards
                        ' the conversion.
                        If Not FixedD = New Date AndAlso Not JS Is Nothing Then
                            clsServiceManager.CompleteCosecServiceFixedDeadlines(JS)
                            clsServiceManager.MoveDateOnCosecServiceFixedDeadlines(JS, FixedD)
                        End If
                    End If
                Next
            End If
        Catch ex As Exception
            MsgBox("An error has occurred." & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "ClsUpgradeFix:FixCosecFixedDeadlineDates")
            Throw
        End Try

    End Sub

    Public Sub FixARToCS_Descriptions()
        ' From 30th June 2016 the AR will no longer be an entity so we change the descriptions.
        Dim SQL As String
        Dim params(0) As System.Data.Common.DbParameter
        Dim sqljs As String
        Dim sqldl As String
        Dim sqlfd As String
        Dim sqlfdl As String

        Dim jsparams() As System.Data.Common.DbParameter
        Dim dlparams() As System.Data.Common.DbParameter
        Dim fdparams() As System.Data.Common.DbParameter
        Dim fdlparams() As System.Data.Common.DbParameter
        Dim dt As DataTable
        ' This read is only a gate. If no made-up-to stage lies after the cut-off, none of the
        ' four renames runs, including the filing-deadline renames.
        SQL = "SELECT RefNo FROM [JobStages] WHERE [Deadline] = 'Annual Return Made up to' AND [Type] = 'deadline' AND [DeadlineDate] > @DD"
        Try
            params(0) = Dac.Parameter("@DD", Format(New Date(2016, 6, 30), "yyyy-MM-dd"))
            dt = Dac.ExecuteDataTable(SQL, params)

            If Not dt Is Nothing AndAlso dt.Rows.Count > 0 Then
                ' We have JobStages to change.
                sqljs = "UPDATE [Jobstages] SET [Deadline] = 'Confirmation Statement Made up to' WHERE [Deadline] = 'Annual Return Made up to' AND [Type] = 'deadline' AND [DeadlineDate] > @DD"
                sqldl = "UPDATE [Deadlines] SET [Deadline] = 'Confirmation Statement Made up to' WHERE [Deadline] = 'Annual Return Made up to' AND [Type] = 'deadline' AND [DeadlineDate] > @DD"
                sqlfd = "UPDATE [Jobstages] SET [Deadline] = 'Confirmation Statement Filing Deadline' WHERE [Deadline] = 'Annual Return Filing Deadline' AND [Type] = 'deadline' AND [DeadlineDate] > @DD"
                sqlfdl = "UPDATE [Deadlines] SET [Deadline] = 'Confirmation Statement Filing Deadline' WHERE [Deadline] = 'Annual Return Filing Deadline' AND [Type] = 'deadline' AND [DeadlineDate] > @DD"

                ReDim jsparams(0)
                ReDim dlparams(0)
                ReDim fdparams(0)
                ReDim fdlparams(0)

                jsparams(0) = Dac.Parameter("@DD", Format(New Date(2016, 6, 30), "yyyy-MM-dd"))
                dlparams(0) = Dac.Parameter("@DD", Format(New Date(2016, 6, 30), "yyyy-MM-dd"))
                fdparams(0) = Dac.Parameter("@DD", Format(New Date(2016, 6, 30), "yyyy-MM-dd"))
                fdlparams(0) = Dac.Parameter("@DD", Format(New Date(2016, 6, 30), "yyyy-MM-dd"))

                Dac.ExecNonQueryParam(sqljs, jsparams)
                Dac.ExecNonQueryParam(sqldl, dlparams)
                Dac.ExecNonQueryParam(sqlfd, fdparams)
                Dac.ExecNonQueryParam(sqlfdl, fdlparams)
            End If
        Catch ex As Exception
            MsgBox("An error has occurred." & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "ClsUpgradeFix:FixARToCS_Descriptions")
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' For type 5 and 6 change rows not yet notified, looks up the company's withdrawn condition-8
    ''' quantification logs. Status 54 is matched to statement ordinal 1 and status 55 to ordinal 2,
    ''' using a withdrawal date equal to the change date. The first matching log's DateEntered and
    ''' DateWithdrawn are copied into Notified and Ceased.
    ''' </summary>
    Public Sub FixChangelogCompanyStatements()
        ' Replace the company statements in the PSC_ChangeLog with the correct ones from Log
        Dim SQL As String
        Dim CurDT As DataTable = Nothing
        Dim HistDT As String
        Dim View As DataView
        Dim SQLu As String
        Dim HistoricalDT As DataTable = Nothing
        Dim LastComp As Long = 0
        SQL = "SELECT PSC_ChangeLog.CompanyKey, PSC_ChangeLog.DateChanged, PSC_ChangeLog.RefNo, PSC_ChangeLog.Status "
        SQL &= "FROM PSC_ChangeLog "
        ' Ordered by CompanyKey so each company's rows arrive together and its history is queried
        ' only once, when LastComp changes.
        SQL &= "WHERE (((PSC_ChangeLog.PSCRowType)=5 Or (PSC_ChangeLog.PSCRowType)=6) AND ((PSC_ChangeLog.Notified) Is Null)) "
        SQL &= "ORDER BY PSC_ChangeLog.CompanyKey, PSC_ChangeLog.DateChanged, PSC_ChangeLog.RefNo"

        HistDT = "SELECT PSC_QuantificationStatementLog.DateEntered, PSC_QuantificationStatementLog.RefNo, PSC_QuantificationStatementLog.DateWithdrawn, PSC_QuantificationStatementLog.ConditionOrdinal, PSC_QuantificationStatementLog.StatementOrdinal "
        HistDT &= "FROM PSC_QuantificationStatementLog "
        HistDT &= "WHERE ((Not (PSC_QuantificationStatementLog.DateWithdrawn) Is Null) AND ((PSC_QuantificationStatementLog.ConditionOrdinal)=8) AND ((PSC_QuantificationStatementLog.CompanyRefno)={0})) "
        HistDT &= "ORDER BY PSC_QuantificationStatementLog.DateEntered, PSC_QuantificationStatementLog.RefNo"

        Try
            CurDT = Dac.ExecDataTable(SQL)
            If Not CurDT Is Nothing AndAlso CurDT.Rows.Count > 0 Then
                Dim aDataRow As DataRow
                Dim rvDT As DataTable
                Dim sView As String
                Dim aRow As DataRow
                For Each aDataRow In CurDT.Rows
                    If Not LastComp = GlobalFunctions.NzLong(aDataRow("CompanyKey"), 0) AndAlso GlobalFunctions.NzLong(aDataRow("CompanyKey"), 0) <> 0 Then
                        LastComp = GlobalFunctions.NzLong(aDataRow("CompanyKey"), 0)
                        HistoricalDT = Dac.ExecDataTable(String.Format(HistDT, LastComp))
                        HistoricalDT.TableName = "OldLog"
                        View = New DataView(HistoricalDT)
                    End If
                    ' Because this check needs HistoricalDT to be set, View is only used after it
                    ' has been built.
                    If Not HistoricalDT Is Nothing AndAlso HistoricalDT.Rows.Count > 0 Then
                        Select Case GlobalFunctions.NzLong(aDataRow("Status"), 0)
                            Case 54
                                sView = "StatementOrdinal = 1 AND DateWithdrawn = '" & Format(GlobalFunctions.NzDate(aDataRow("DateChanged"), New Date), "yyyy-MM-dd") & "'"
                            Case 55
                                sView = "StatementOrdinal = 2 AND DateWithdrawn = '" & Format(GlobalFunctions.NzDate(aDataRow("DateChanged"), New Date), "yyyy-MM-dd") & "'"
                            Case Else
                                sView = String.Empty
                        End Select
                        If Not String.IsNullOrEmpty(sView) Then
                            View.RowFilter = sView
                            rvDT = View.ToTable
                            If Not rvDT Is Nothing AndAlso rvDT.Rows.Count > 0 Then
                                aRow = rvDT.Rows(0)
                                SQLu = "UPDATE [PSC_ChangeLog] SET "
                                If GlobalFunctions.NzDate(aRow("DateEntered"), New Date) <> New Date Then
                                    ' A missing date in the log becomes an explicit Null rather
                                    ' than the default date, and the other dates are written as
                                    ' yyyy-MM-dd text.
                                    SQLu &= "[Notified] = '" & Format(GlobalFunctions.NzDate(aRow("DateEntered"), New Date), "yyyy-MM-dd") & "', "
                                Else
                                    SQLu &= "[Notified] = Null, "
                                End If
                                If GlobalFunctions.NzDate(aRow("DateWithdrawn"), New Date) <> New Date Then
                                    SQLu &= "[Ceased] = '" & Format(GlobalFunctions.NzDate(aRow("DateWithdrawn"), New Date), "yyyy-MM-dd") & "' "
                                Else
                                    SQLu &= "[Ceased] = Null "
                                End If
                                SQLu &= String.Format("WHERE [Refno] = {0}", aDataRow("RefNo"))
                                Dac.ExecNonQuery(SQLu)
                            End If
                        End If
                    End If
                Next
            End If
        Catch ex As Exception
            MsgBox("An error has occurred." & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "ClsUpgradeFix:FixChangelogCompanyStatements")
            Throw
        End Try
    End Sub

    Public Sub FixServiceNames()
        Dim SQL As String
        ' Although the join is LEFT, the <> test is not true when ServiceItems has no match, so
        ' services without an item keep their name.
        SQL = "UPDATE Services LEFT JOIN ServiceItems ON Services.ServiceRefno = ServiceItems.Refno "
        SQL &= "SET Services.ServiceName = [ServiceItems].[ServiceName] "
        SQL &= "WHERE (((Services.ServiceName)<>[ServiceItems].[ServiceName]))"
        Try
            Dac.ExecNonQuery(SQL)
        Catch ex As Exception
            MsgBox("An error has occurred." & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "ClsUpgradeFix:FixServiceName")
            Throw

        End Try
    End Sub

    Public Sub FixPSCChangeLogCondition4()
        Dim SQL As String
        Dim dt As DataTable
        ' Selects officers with a change row where condition 4 is set together with condition 1, 2
        ' or 3. The WHERE clause on PSC_ChangeLog makes the LEFT JOIN act as an inner join.
        SQL = "SELECT CVOfficers.CVOfficerID AS OfficerKey, CVOfficers.CompanyID AS CompanyKey, CVOfficers.OfficerRefno AS PersonKey, CVOfficers.PSCCondition4 "
        SQL &= "FROM CVOfficers LEFT JOIN PSC_ChangeLog ON CVOfficers.CVOfficerID = PSC_ChangeLog.OfficerKey "
        SQL &= "WHERE (((PSC_ChangeLog.Condition1)>0) AND ((PSC_ChangeLog.Condition4)>0)) OR (((PSC_ChangeLog.Condition2)>0) AND ((PSC_ChangeLog.Condition4)>0)) OR (((PSC_ChangeLog.Condition3)>0) AND ((PSC_ChangeLog.Condition4)>0)) "
        SQL &= "GROUP BY CVOfficers.CVOfficerID, CVOfficers.CompanyID, CVOfficers.OfficerRefno, CVOfficers.PSCCondition4"
        Try
            dt = Dac.ExecDataTable(SQL)
            If Not dt Is Nothing AndAlso dt.Rows.Count > 0 Then
                For Each R As DataRow In dt.Rows
                    ' Only officers whose own PSCCondition4 is 0 or null are passed to
                    ' FixThisPSCsCondition4.
                    If GlobalFunctions.NzLong(R("PSCCondition4"), 0) = 0 Then
                        clsPSCChangeManager.FixThisPSCsCondition4(R("OfficerKey"))
                    End If
                Next
            End If
        Catch ex As Exception
            MsgBox("An error has occurred." & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "ClsUpgradeFix:FixPSCChangeLogCondition4")
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Makes clients visible until the visible count reaches iMaxCount, and 99999 means all
    ''' clients. With iMaxCount 50 and 42 visible, up to eight hidden, non-archived clients are
    ''' unhidden. A count already at or above the limit hides nothing.
    ''' </summary>
    Public Shared Sub MakeVisibleUpTo(ByVal iMaxCount As Long)
        If Not iMaxCount = 99999 Then
            Dim SQL As String
            Dim Cnt As Long

            SQL = "SELECT COUNT(*) AS VisibleClients FROM [Clientstore] WHERE [Invisible]=0"
            Try
                Cnt = Dac.ExecScalarvalue(SQL)
            Catch ex As Exception
                Throw
            End Try


            Try
                If Cnt < iMaxCount Then
                    ' Make enough visible.

                    SQL = "UPDATE [ClientStore] AS CS "
                    SQL &= "SET CS.[Invisible] = 0 "
                    SQL &= "WHERE CS.[RefNo] IN ("
                    SQL &= String.Format("SELECT TOP {0} C.[Refno] FROM [Clientstore] AS C WHERE C.[Invisible] <> 0 AND C.[Status]<>'archived'", iMaxCount - Cnt)
                    SQL &= ")"

                    Dac.ExecNonQuery(SQL)
                End If
            Catch ex As Exception
                Throw
            End Try
        Else
            ' Make all visible regardless of Count.
            Dac.ExecNonQuery("UPDATE [ClientStore] AS CS SET CS.[Invisible] = 0 where CS.[Invisible] <> 0")
        End If
    End Sub


    ''' <summary>
    ''' Fills the Nationality table when it is empty. The steps are: probe the table, download the
    ''' list to sPath, read it, check for the end marker, create the table if the probe failed, then
    ''' insert. Returns True when the table was already populated or the insert succeeded. Every
    ''' other path reaches End Function and returns False, the default.
    ''' </summary>
    Public Function Nationality(ByVal sPath As String) As Boolean

        CheckIfNationalityTableExist()
        If Not NationalityTableIsPopulated Then
            'We try to download the CSV from the website
            If SaveNationalityFileFromTheWeb(sPath) Then
                Dim NationalityList As List(Of String) = ReadNationality(sPath)
                If CheckValidNationalityFile(sPath, NationalityList) Then
                    'Now if the table is not there we must create it
                    If Not NationalityTableExist Then
                        CreateNationalityTable()
                    End If
                    If PopulateNationalityTable(NationalityList) Then
                        Return True
                    Else
                        MsgBox("Error downloading Nationalities. Contact Lanviria Support.", MsgBoxStyle.Exclamation)
                    End If
                End If
            End If
        Else
            Return True
        End If

    End Function

    ''' <summary>
    ''' Downloads the nationality list to sPath only if a first request reaches the same URI it
    ''' asked for. A redirect changes ResponseUri, and a WebException such as a 404 also makes it
    ''' return False. The response and the WebClient are released in Finally.
    ''' </summary>
    Private Function SaveNationalityFileFromTheWeb(ByVal sPath As String) As Boolean
        Dim wrq As System.Net.WebRequest
        Dim wrs As System.Net.WebResponse = Nothing
        Dim web As New System.Net.WebClient
        Dim Success As Boolean
        Try
            wrq = System.Net.WebRequest.Create("http://www.vendor.example/registrations/Docs/Nationality1.csv")
            wrs = wrq.GetResponse
            If wrs.ResponseUri = wrq.RequestUri Then
                'page exists
                Success = True
                web.DownloadFile("http://www.vendor.example/registrations/Docs/Nationality1.csv", sPath)
                Success = True
            End If
        Catch ex As Net.WebException
            'page does not exist
            Success = False
        Finally
            If wrs IsNot Nothing Then wrs.Close()
            web.Dispose()
        End Try
        Return Success
    End Function

    ''' <summary>
    ''' Inserts each non-empty line as its own row and collects any insert errors. One failed row
    ''' makes it return False, but the rows already inserted stay. The single parameter array is
    ''' reused for each insert.
    ''' </summary>
    Private Function PopulateNationalityTable(ByVal lst As List(Of String)) As Boolean

        Dim SQL As String
        Dim ErrString As String = ""
        Dim prmColl(0) As System.Data.Common.DbParameter
        Dim Success As Boolean = False
        For i As Integer = 0 To lst.Count - 1
            If lst(i).ToString.Length > 0 Then
                SQL = "INSERT INTO Nationality(Nationality) VALUES (@NAT)"

                prmColl(0) = Dac.Parameter("@NAT", lst(i))
                Try
                    Dac.ExecNonQueryParam(SQL, prmColl)
                Catch ex As Exception
                    ErrString &= ex.Message
                End Try
            End If
        Next
        If ErrString.Length > 0 Then
            Success = False
        Else
            Success = True
        End If

        Return Success
    End Function

    Public Property NationalityTableExist() As Boolean
        Get
            Return _NationalityTableExist
        End Get
        Set(ByVal value As Boolean)
            _NationalityTableExist = value
        End Set
    End Property
    Private _NationalityTableExist As Boolean

    Public Property NationalityTableIsPopulated() As Boolean
        Get
            Return _NationalityTableIsPopulated
        End Get
        Set(ByVal value As Boolean)
            _NationalityTableIsPopulated = value
        End Set
    End Property
    Private _NationalityTableIsPopulated As Boolean

    ''' <summary>
    ''' Sets NationalityTableExist when the TOP 1 query runs, and sets NationalityTableIsPopulated
    ''' when it returns a row. A failing query, for example a missing table, is swallowed and leaves
    ''' both flags as they were.
    ''' </summary>
    Private Sub CheckIfNationalityTableExist()
        Dim SQL As String
        Dim dt As DataTable
        SQL = "SELECT TOP 1 refno FROM Nationality"
        Try
            dt = Dac.ExecDataReader(SQL, False)
            NationalityTableExist = True
            If dt.Rows.Count > 0 Then
                NationalityTableIsPopulated = True
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Creates the table with an auto-numbered refno and a 100-character Nationality column. Errors
    ''' are rethrown.
    ''' </summary>
    Private Sub CreateNationalityTable()
        Dim SQL As String
        ' Create the Nationality table.

        Dim sbSQL As New System.Text.StringBuilder
        sbSQL.Append("CREATE TABLE Nationality(")
        sbSQL.Append("refno AUTOINCREMENT, ")
        sbSQL.Append("Nationality TEXT(100)) ")

        SQL = sbSQL.ToString()
        Try
            Dac.ExecNonQuery(SQL)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Returns every line of the file except the first, which is treated as a header. An empty file
    ''' gives an empty list.
    ''' </summary>
    Private Function ReadNationality(ByVal sPath As String) As List(Of String)
        Dim i As Integer = 0
        Dim d As New Dictionary(Of Integer, String)
        Dim lst As New List(Of String)
        Dim sline As String
        Using inFile As System.IO.StreamReader = New System.IO.StreamReader(New System.IO.FileStream(sPath, IO.FileMode.Open, IO.FileAccess.ReadWrite))
            Do Until inFile.Peek = -1
                sline = inFile.ReadLine()
                If i <> 0 Then
                    lst.Add(sline)
                End If
                i += 1
            Loop
        End Using
        Return lst

    End Function

    ''' <summary>
    ''' The file is valid only when its last line is the end marker, compared in upper case. The
    ''' marker is removed from the list in place so it is not inserted. A file with a header, three
    ''' names and the marker yields three entries; any other case returns False by default.
    ''' </summary>
    Private Function CheckValidNationalityFile(ByVal sPath As String, ByVal lst As List(Of String)) As Boolean
        If Not lst Is Nothing AndAlso lst.Count > 0 Then
            If lst(lst.Count - 1).ToUpper = "-----ENDOFFILE-----" Then
                CheckValidNationalityFile = True
                lst.RemoveAt(lst.Count - 1)
            End If
        End If
    End Function

    ''' <summary>
    ''' Encrypts plain passwords in SYS_USER, SYS_ModulePermissions and SYSTEM_INFO where the
    ''' matching encrypted column is empty. Each write stores the ciphertext and blanks the plain
    ''' column. Rows are first queued in parallel arrays, indexed by pcounter, and are written after
    ''' each table's scan. Individual UPDATE failures are collected in errstring rather than thrown.
    ''' </summary>
    Public Sub UpdateEncryptedPasswords()
        Dim SQL As String
        Dim dt As DataTable
        SQL = "SELECT * FROM SYS_USER"
        Try
            dt = Dac.ExecDataReader(SQL, False)

            Dim refnocol() As Integer
            Dim fieldcol() As String
            Dim paramcol() As String
            Dim passwordcol() As String
            Dim fieldcol2() As String
            Dim paramcol2() As String
            Dim passwordcol2() As String

            Dim pwd As String
            Dim sNewPWD As String
            Dim pcounter As Integer = 0
            Dim errstring As String
            If dt.Rows.Count > 0 Then
                For n As Integer = 0 To dt.Rows.Count - 1
                    pwd = dt(n)("openspacepassword").ToString()
                    sNewPWD = ""
                    'check if the openspacepassword has been encrypted yet and if not we do it now
                    If dt(n)("encrypted_OS_password").ToString.Length = 0 Then
                        If pwd.Length > 0 Then
                            If clsEncryptor.EncryptRijndael(pwd, sNewPWD) Then
                                ' All four arrays are grown together, so refnocol, fieldcol,
                                ' paramcol and passwordcol share the same index for each entry.
                                ReDim Preserve refnocol(pcounter)
                                ReDim Preserve fieldcol(pcounter)
                                ReDim Preserve paramcol(pcounter)
                                ReDim Preserve passwordcol(pcounter)

                                refnocol(pcounter) = dt(n)("refno")
                                fieldcol(pcounter) = "encrypted_OS_password"
                                paramcol(pcounter) = "openspacepassword"
                                passwordcol(pcounter) = sNewPWD
                                pcounter += 1
                            End If
                        End If
                    End If
                    sNewPWD = ""
                    pwd = dt(n)("kfpwd").ToString
                    If dt(n)("encrypted_KF_password").ToString.Length = 0 Then
                        If pwd.Length > 0 Then
                            If clsEncryptor.EncryptRijndael(pwd, sNewPWD) Then

                                ReDim Preserve refnocol(pcounter)
                                ReDim Preserve fieldcol(pcounter)
                                ReDim Preserve paramcol(pcounter)
                                ReDim Preserve passwordcol(pcounter)

                                refnocol(pcounter) = dt(n)("refno")
                                fieldcol(pcounter) = "encrypted_KF_password"
                                paramcol(pcounter) = "kfpwd"
                                passwordcol(pcounter) = sNewPWD
                                pcounter += 1
                            End If
                        End If
                    End If
                Next
            End If

            ' refnocol stays Nothing when nothing was queued, which skips the write loop.
            If Not refnocol Is Nothing Then
                For y As Integer = 0 To refnocol.Length - 1
                    ' The column names in the SQL come only from the literals queued above, and
                    ' the values are passed as parameters.
                    Dim updatestring As String = "UPDATE SYS_USER SET " & fieldcol(y) & "= @PARAM1, " & paramcol(y) & "= @PARAM2 WHERE refno = @PARAM3 "
                    Dim prmColl(2) As System.Data.Common.DbParameter
                    prmColl(0) = Dac.Parameter("@PARAM1", passwordcol(y))
                    prmColl(1) = Dac.Parameter("@PARAM2", "")
                    prmColl(2) = Dac.Parameter("@PARAM3", refnocol(y))
                    Try
                        Dac.ExecNonQueryParam(updatestring, prmColl)
                    Catch ex As Exception
                        errstring &= ex.Message
                    End Try
                Next
            End If

            ' Now we do the module permission passwords.
            SQL = "SELECT * FROM SYS_ModulePermissions"
            dt = Dac.ExecDataReader(SQL, False)

            pcounter = 0
            ' Erase sets the arrays back to Nothing so the module-permission pass starts with an
            ' empty queue keyed on ref_no.
            Erase refnocol, fieldcol, paramcol, passwordcol

            If dt.Rows.Count > 0 Then
                For n As Integer = 0 To dt.Rows.Count - 1
                    pwd = dt(n)("openspacepassword").ToString()
                    sNewPWD = ""
                    'check if the openspacepassword has been encrypted yet and if not we do it now
                    If dt(n)("encrypted_OS_password").ToString.Length = 0 Then
                        If pwd.Length > 0 Then
                            If clsEncryptor.EncryptRijndael(pwd, sNewPWD) Then
                                ReDim Preserve refnocol(pcounter)
                                ReDim Preserve fieldcol(pcounter)
                                ReDim Preserve paramcol(pcounter)
                                ReDim Preserve passwordcol(pcounter)

                                refnocol(pcounter) = dt(n)("ref_no")
                                fieldcol(pcounter) = "encrypted_OS_password"
                                paramcol(pcounter) = "openspacepassword"
                                passwordcol(pcounter) = sNewPWD
                                pcounter += 1
                            End If
                        End If
                    End If
                Next
            End If
            errstring = ""
            If Not refnocol Is Nothing Then
                For y As Integer = 0 To refnocol.Length - 1
                    Dim updatestring As String = "UPDATE SYS_ModulePermissions SET " & fieldcol(y) & "= @PARAM1, " & paramcol(y) & "= @PARAM2 WHERE ref_no = @PARAM3 "
                    Dim prmColl(2) As System.Data.Common.DbParameter
                    prmColl(0) = Dac.Parameter("@PARAM1", passwordcol(y))
                    prmColl(1) = Dac.Parameter("@PARAM2", "")
                    prmColl(2) = Dac.Parameter("@PARAM3", refnocol(y))
                    Try
                        Dac.ExecNonQueryParam(updatestring, prmColl)
                    Catch ex As Exception
                        errstring &= ex.Message
                    End Try
                Next
            End If

            ' Now we do the System Info Passwords
            SQL = "SELECT * FROM SYSTEM_INFO"
            dt = Dac.ExecDataReader(SQL, False)

            pcounter = 0

            If dt.Rows.Count > 0 Then

                For n As Integer = 0 To dt.Rows.Count - 1
                    pwd = dt(n)("cosec_authcode").ToString()

                    sNewPWD = ""
                    If dt(n)("encrypted_cosec_authcode_password").ToString.Length = 0 Then
                        If pwd.Length > 0 Then
                            If clsEncryptor.EncryptRijndael(pwd, sNewPWD) Then
                                ' SYSTEM_INFO entries use their own set of arrays with no key
                                ' array, because the UPDATE below has no WHERE clause.
                                ReDim Preserve fieldcol2(pcounter)
                                ReDim Preserve paramcol2(pcounter)
                                ReDim Preserve passwordcol2(pcounter)

                                fieldcol2(pcounter) = "encrypted_cosec_authcode_password"
                                paramcol2(pcounter) = "cosec_authcode"
                                passwordcol2(pcounter) = sNewPWD
                                pcounter += 1
                            End If
                        End If
                    End If

                    sNewPWD = ""
                    pwd = dt(n)("r64_8password").ToString()
                    If dt(n)("encrypted_r64_8password").ToString.Length = 0 Then
                        If pwd.Length > 0 Then
                            If clsEncryptor.EncryptRijndael(pwd, sNewPWD) Then
                                ReDim Preserve fieldcol2(pcounter)
                                ReDim Preserve paramcol2(pcounter)
                                ReDim Preserve passwordcol2(pcounter)

                                fieldcol2(pcounter) = "encrypted_r64_8password"
                                paramcol2(pcounter) = "r64_8password"
                                passwordcol2(pcounter) = sNewPWD
                                pcounter += 1
                            End If
                        End If
                    End If

                Next
            End If
            errstring = ""
            If Not passwordcol2 Is Nothing Then
                ' SYSTEM_INFO holds a single row so no key is needed.
                For y As Integer = 0 To passwordcol2.Length - 1
                    Dim updatestring As String = "UPDATE SYSTEM_INFO SET " & fieldcol2(y) & "= @PARAM1, " & paramcol2(y) & "= @PARAM2 "
                    Dim prmColl(1) As System.Data.Common.DbParameter
                    prmColl(0) = Dac.Parameter("@PARAM1", passwordcol2(y))
                    prmColl(1) = Dac.Parameter("@PARAM2", "")
                    Try
                        Dac.ExecNonQueryParam(updatestring, prmColl)
                    Catch ex As Exception
                        errstring &= ex.Message
                    End Try
                Next
            End If

        Catch ex As Exception
            Throw ex
        End Try
    End Sub


    ''' <summary>
    ''' Makes sure the write-off placeholder client with refno -1 exists, inserting it once with
    ''' type Other and invisible set to -1. When the row is already present nothing is written, so
    ''' repeat calls are harmless.
    ''' </summary>
    Public Sub SetUpDummyClient()
        Dim dt As DataTable
        Dim params(6) As System.Data.Common.DbParameter
        dt = Dac.ExecDataReader("SELECT * FROM [Clientstore] WHERE refno = -1", False)
        If Not dt Is Nothing Then
            params(0) = clsClientM.Parameter("@PARAM1", -1)
            params(1) = clsClientM.Parameter("@PARAM2", "XXX-WRITE-OFF ID")
            params(2) = clsClientM.Parameter("@PARAM3", "XXX-WRITE-OFF CLIENT NAME")
            params(3) = clsClientM.Parameter("@PARAM4", "Other")
            params(4) = clsClientM.Parameter("@PARAM5", "WRITE-OFF STAFF MEM")
            params(5) = clsClientM.Parameter("@PARAM6", "WRITE-OFF STAFF MEM")
            params(6) = clsClientM.Parameter("@PARAM7", -1)

            If dt.Rows.Count = 0 Then
                ' The write-off client doesn't exist so create it.
                Dac.ExecNonQueryParam("INSERT INTO Clientstore(refno, clientid, name, [type], lockedto, assignedto, invisible) VALUES(@PARAM1,@PARAM2,@PARAM3,@PARAM4,@PARAM5,@PARAM6,@PARAM7) ", params)
            End If
        End If
    End Sub

#End Region


End Class
