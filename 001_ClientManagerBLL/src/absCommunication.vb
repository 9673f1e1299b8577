' Holds one client communication record in memory, tracks edits to it, and persists it and its
' attachments to the Communications and COMM_ATTACHMENTS tables. Load fills the fields with
' m_Loading raised so the property setters do not mark the object changed, then reads the
' attachment rows. Setters flag m_Dirty and stamp the modified date. Save then inserts or updates
' depending on whether m_RefNo is still zero, and always saves attachments afterwards so they can
' take the record's reference number. Subclasses supply Process and ProcessCommunication, and can
' use the shared client lookup tables and coordinator objects held here.
Imports ClientManager_DAL
Imports System.Text
Imports DAC_DAL.Dac
Imports System.Data.Common

Public MustInherit Class absCommunication

#Region " Exposed Variables "
    ''' <summary>
    ''' Empty RTF document used as the starting memo for new records and as the memo when the MEMO
    ''' column is null on load.
    ''' </summary>
    Private Const c_RTF As String = "{\rtf1\ansi\ansicpg1252\deff0\deflang2057{\fonttbl{\f0\fnil\fcharset0 Verdana;}}" & vbNewLine & _
                                   "\viewkind4\uc1\pard\f0\fs18\par" & vbNewLine & _
                                 "}" & vbNewLine
    ''' <summary>
    ''' Communications dated before this cutoff report their own date as the processed date; see
    ''' ProcessedDate.
    ''' </summary>
    Private c_CutOff As New Date(2015, 5, 29)

    Protected m_RefNo As Long
    Protected m_ClientNo As Long
    Protected m_Direction As String
    Protected m_CommunicationType As String
    Protected m_SubjectType As String
    Protected m_ClientID As String
    Protected m_Staff As String
    Protected m_Job As String
    Protected m_Subject As String
    Protected m_DateOf As Date
    Protected m_TimeOf As String
    Protected m_Status As String
    Protected m_Priority As String
    Protected m_Memo As String
    Protected m_DateCreated As Date
    Protected m_DateModified As Date
    Protected m_DocumentLink As Long
    Protected m_Internal As Boolean
    Protected m_EmailAddress As String
    Protected m_DocumentPath As String
    Protected m_MailMerge As Boolean
    ''' <summary>
    ''' Raised by setters, Load side effects and cloning. Read through Dirty, which also folds in
    ''' attachment changes, but Update checks this field alone.
    ''' </summary>
    Protected m_Dirty As Boolean
    Protected m_Attachments As List(Of clsCommunicationAttachment)
    Protected m_TemplatePath As String
    ''' <summary>
    ''' True only while Load is copying a row into the fields, so setters called during loading
    ''' leave m_Dirty and the modified date alone.
    ''' </summary>
    Protected m_Loading As Boolean
    Protected m_Text As String
    Protected m_Html As String
    Protected m_CoSec As CoSecCoordinator
    Protected m_Company As Company
    Protected m_Meeting As Meeting
    Protected m_User As clsSystemUser
    Protected m_SavePath As String
    Protected m_OutputFileName As String
    Protected m_ID As String
    Protected m_ProcessedDate As Date
    Protected m_ClientType As String
    Protected m_Debug As Boolean

    ''' <summary>
    ''' Lookup tables that callers assign through the matching properties; the Get...Table methods
    ''' fetch fresh copies but do not store them here.
    ''' </summary>
    Private m_ContactTable As ds_ClientManager.ContactDataTable
    Private m_ClientstoreTable As ds_ClientManager.ClientStoreDataTable
    Private m_CompanyTable As ds_ClientManager.ClientCompanyFieldsDataTable
    Private m_IndividualTable As DataTable

#End Region

#Region " Public Overides Functions "


    Public MustOverride Function Process() As Boolean
    Public MustOverride Function ProcessCommunication() As Boolean

    ''' <summary>
    ''' For a communication with nothing to produce or send: the first run sets the processed date.
    ''' </summary>
    Protected Function RecordProcessed() As Boolean
        If m_ProcessedDate.Equals(Date.MinValue) Then
            m_ProcessedDate = Now
            m_Dirty = True
        End If
        Return True
    End Function

#End Region

#Region "Public Property"
    Public ReadOnly Property RefNo() As Long
        Get
            Return m_RefNo
        End Get
    End Property

    ''' <summary>
    ''' Every tracked setter follows the same pattern: it acts only when the value actually changes,
    ''' and outside Load it marks the object dirty and calls MakeModified.
    ''' </summary>
    Public Property ClientNo() As Long
        Get
            Return m_ClientNo
        End Get
        Set(ByVal value As Long)
            If m_ClientNo <> value Then
                m_ClientNo = value
                If Not m_Loading Then
                    m_Dirty = True
                    MakeModified()
                End If
            End If
        End Set
    End Property

    Public Property Direction() As String
        Get
            Return m_Direction
        End Get
        Set(ByVal value As String)
            ' String setters compare case-insensitively, so changing only the letter case is
            ' ignored. For example, setting "in" when the value is "IN" keeps "IN" and does not
            ' mark the object dirty.
            If m_Direction.ToLower <> value.ToLower Then
                m_Direction = value
                If Not m_Loading Then
                    m_Dirty = True
                    MakeModified()
                End If
            End If
        End Set
    End Property

    Public ReadOnly Property Type() As String
        Get
            Return m_CommunicationType
        End Get
    End Property

    Public Property SubjectType() As String
        Get
            Return m_SubjectType
        End Get
        Set(ByVal value As String)
            If m_SubjectType.ToLower <> value.ToLower Then
                m_SubjectType = value
                If Not m_Loading Then
                    m_Dirty = True
                    MakeModified()
                End If
            End If
        End Set
    End Property

    Public Property ClientID() As String
        Get
            Return m_ClientID
        End Get
        Set(ByVal value As String)
            If m_ClientID.ToLower <> value.ToLower Then
                m_ClientID = value
                If Not m_Loading Then
                    m_Dirty = True
                    MakeModified()
                End If
            End If
        End Set
    End Property

    Public Property Staff() As String
        Get
            Return m_Staff
        End Get
        Set(ByVal value As String)
            If m_Staff.ToLower <> value.ToLower Then
                m_Staff = value
                If Not m_Loading Then
                    m_Dirty = True
                    MakeModified()
                End If
            End If
        End Set
    End Property

    Public Property Job() As String
        Get
            Return m_Job
        End Get
        Set(ByVal value As String)
            If m_Job.ToLower <> value.ToLower Then
                m_Job = value
                If Not m_Loading Then
                    m_Dirty = True
                    MakeModified()
                End If
            End If
        End Set
    End Property

    Public Property Subject() As String
        Get
            Return m_Subject
        End Get
        Set(ByVal value As String)
            If m_Subject.ToLower <> value.ToLower Then
                m_Subject = value
                If Not m_Loading Then
                    m_Dirty = True
                    MakeModified()
                End If
            End If
        End Set
    End Property

    Public Property DateOf() As Date
        Get
            Return m_DateOf
        End Get
        Set(ByVal value As Date)
            If m_DateOf <> value Then
                m_DateOf = value
                If Not m_Loading Then
                    m_Dirty = True
                    MakeModified()
                End If
            End If
        End Set
    End Property

    Public Property TimeOf() As String
        Get
            Return m_TimeOf
        End Get
        Set(ByVal value As String)
            If m_TimeOf.ToLower <> value.ToLower Then
                m_TimeOf = value
                If Not m_Loading Then
                    m_Dirty = True
                    MakeModified()
                End If
            End If
        End Set
    End Property

    Public Property Status() As String
        Get
            Return m_Status
        End Get
        Set(ByVal value As String)
            If m_Status.ToLower <> value.ToLower Then
                m_Status = value
                If Not m_Loading Then
                    m_Dirty = True
                    MakeModified()
                End If
            End If
        End Set
    End Property

    Public Property Priority() As String
        Get
            Return m_Priority
        End Get
        Set(ByVal value As String)
            If m_Priority.ToLower <> value.ToLower Then
                m_Priority = value
                If Not m_Loading Then
                    m_Dirty = True
                    MakeModified()
                End If
            End If
        End Set
    End Property

    Public Property Memo() As String
        Get
            Return m_Memo
        End Get
        Set(ByVal value As String)
            If m_Memo.ToLower <> value.ToLower Then
                m_Memo = value
                If Not m_Loading Then
                    m_Dirty = True
                    MakeModified()
                End If
            End If
        End Set
    End Property

    ''' <summary>
    ''' Chooses by the communication date rather than by whether processing happened. With m_DateOf
    ''' before c_CutOff it returns m_DateOf even if m_ProcessedDate is set; otherwise it returns
    ''' m_ProcessedDate, which is Date.MinValue until RecordProcessed or Load sets it.
    ''' </summary>
    Public ReadOnly Property ProcessedDate() As Date
        Get
            If m_DateOf < c_CutOff Then
                Return m_DateOf
            Else
                Return m_ProcessedDate
            End If
        End Get
    End Property

    ''' <summary>
    ''' HTML and TEXT are plain holders with no dirty tracking and no persistence in SaveNew or
    ''' Update.
    ''' </summary>
    Public Property HTML() As String
        Get
            Return m_Html
        End Get
        Set(ByVal value As String)
            m_Html = value
        End Set
    End Property

    Public Property TEXT() As String
        Get
            Return m_Text
        End Get
        Set(ByVal value As String)
            m_Text = value
        End Set
    End Property

    Public ReadOnly Property DateCreated() As Date
        Get
            Return m_DateCreated
        End Get
    End Property

    Public ReadOnly Property DateModified() As Date
        Get
            Return m_DateModified
        End Get
    End Property

    Public Property DocumentLink() As Long
        Get
            Return m_DocumentLink
        End Get
        Set(ByVal value As Long)
            If m_DocumentLink <> value Then
                m_DocumentLink = value
                If Not m_Loading Then
                    m_Dirty = True
                    MakeModified()
                End If
            End If
        End Set
    End Property

    Public Property Internal() As Boolean
        Get
            Return m_Internal
        End Get
        Set(ByVal value As Boolean)
            If m_Internal <> value Then
                m_Internal = value
                If Not m_Loading Then
                    m_Dirty = True
                    MakeModified()
                End If
            End If
        End Set
    End Property

    Public Property EmailAddress() As String
        Get
            Return m_EmailAddress
        End Get
        Set(ByVal value As String)
            If m_EmailAddress.ToLower <> value.ToLower Then
                m_EmailAddress = value
                If Not m_Loading Then
                    m_Dirty = True
                    MakeModified()
                End If
            End If
        End Set
    End Property

    ''' <summary>
    ''' Besides storing the path, makes sure an attachment for it exists. If no attachment path
    ''' matches case-insensitively, a new clsCommunicationAttachment for the current m_RefNo is
    ''' added to m_Attachments. Load relies on this by assigning the stored path after
    ''' LoadAttachments.
    ''' </summary>
    Public Property DocumentPath() As String
        Get
            Return m_DocumentPath
        End Get
        Set(ByVal value As String)
            If m_DocumentPath.ToLower <> value.ToLower Then
                Dim Found As Boolean = False

                m_DocumentPath = value
                For Each attachment As clsCommunicationAttachment In m_Attachments
                    If attachment.Path.ToLower = m_DocumentPath.ToLower Then
                        Found = True
                    End If
                Next

                If Not Found Then
                    Dim atmt As New clsCommunicationAttachment(m_RefNo, m_DocumentPath)
                    m_Attachments.Add(atmt)
                End If

                If Not m_Loading Then
                    m_Dirty = True
                    MakeModified()
                End If

            End If
        End Set
    End Property

    Public Property MailMerge() As Boolean
        Get
            Return m_MailMerge
        End Get
        Set(ByVal value As Boolean)
            If m_MailMerge <> value Then
                m_MailMerge = value
                If Not m_Loading Then
                    m_Dirty = True
                    MakeModified()
                End If
            End If
        End Set
    End Property

    Public Property TemplatePath() As String
        Get
            Return m_TemplatePath
        End Get
        Set(ByVal value As String)
            If m_TemplatePath.ToLower <> value.ToLower Then
                m_TemplatePath = value
                If Not m_Loading Then
                    m_Dirty = True
                    MakeModified()
                End If
            End If
        End Set
    End Property

    ''' <summary>
    ''' Reading is sticky: one dirty attachment sets m_Dirty itself, so it stays true after that
    ''' attachment is saved, until Dirty is set to False.
    ''' </summary>
    Public Property Dirty() As Boolean
        Get

            For Each attachment As clsCommunicationAttachment In m_Attachments
                If attachment.Dirty Then
                    m_Dirty = True
                    Exit For
                End If
            Next

            Return m_Dirty

        End Get
        Set(ByVal value As Boolean)

            ' Setting pushes the same flag to every attachment, so Dirty = False clears the whole
            ' object graph in one call.
            m_Dirty = value

            For Each attachment As clsCommunicationAttachment In m_Attachments
                attachment.Dirty = value
            Next


        End Set
    End Property

    ''' <summary>
    ''' Reloads from COMM_ATTACHMENTS whenever the list is empty for a saved record. A saved
    ''' communication with no attachments therefore queries the database on every read.
    ''' </summary>
    Public ReadOnly Property Attachments() As List(Of clsCommunicationAttachment)
        Get
            If m_Attachments Is Nothing Or (m_Attachments.Count = 0 AndAlso m_RefNo <> 0) Then
                LoadAttachments()
            End If

            Return m_Attachments
        End Get
    End Property

    Public ReadOnly Property HasAttachments() As Boolean
        Get

            Dim Result As Boolean = True

            ' Reads Attachments twice, so this check can itself trigger LoadAttachments.
            If Attachments Is Nothing OrElse Attachments.Count = 0 Then
                Result = False
            End If

            Return Result

        End Get
    End Property

    Public Property ID() As String
        Get
            Return m_ID
        End Get
        Set(ByVal value As String)
            ' Compared case-sensitively and, unlike the other tracked setters, does not call
            ' MakeModified.
            If m_ID <> value Then
                m_ID = value
                If Not m_Loading Then
                    m_Dirty = True
                End If

            End If

        End Set
    End Property

    Public Property Coordinator() As CoSecCoordinator
        Set(ByVal value As CoSecCoordinator)
            m_CoSec = value
        End Set
        Get
            Return m_CoSec
        End Get
    End Property

    Public Property User() As clsSystemUser
        Set(ByVal value As clsSystemUser)
            m_User = value
        End Set
        Get
            Return m_User
        End Get
    End Property

    Public Property SavePath() As String
        Set(ByVal value As String)
            m_SavePath = value
        End Set
        Get
            Return m_SavePath
        End Get
    End Property

    Public Property OutputFilename() As String
        Set(ByVal value As String)
            m_OutputFileName = value
        End Set
        Get
            Return m_OutputFileName
        End Get
    End Property

    Public Property ClientType() As String
        Get
            Return m_ClientType
        End Get
        Set(ByVal Value As String)
            If m_ClientType.ToLower <> Value.ToLower Then
                m_ClientType = Value
                If Not m_Loading Then
                    m_Dirty = True
                    MakeModified()
                End If
            End If
        End Set
    End Property

    Public Property ContactTable() As ds_ClientManager.ContactDataTable
        Get
            Return m_ContactTable
        End Get
        Set(ByVal value As ds_ClientManager.ContactDataTable)
            m_ContactTable = value
        End Set
    End Property

    Public Property ClientstoreTable() As ds_ClientManager.ClientStoreDataTable
        Get
            Return m_ClientstoreTable
        End Get
        Set(ByVal value As ds_ClientManager.ClientStoreDataTable)
            m_ClientstoreTable = value
        End Set
    End Property

    Public Property CompanyTable() As ds_ClientManager.ClientCompanyFieldsDataTable
        Get
            Return m_CompanyTable
        End Get
        Set(ByVal value As ds_ClientManager.ClientCompanyFieldsDataTable)
            m_CompanyTable = value
        End Set
    End Property

    Public Property IndividualTable() As DataTable
        Get
            Return m_IndividualTable
        End Get
        Set(ByVal value As DataTable)
            m_IndividualTable = value
        End Set
    End Property

#End Region

#Region " Private Functions "

    ''' <summary>
    ''' Only saved records (non-zero m_RefNo) get a modified stamp. A new record keeps
    ''' Date.MinValue, which SaveNew writes as NULL.
    ''' </summary>
    Protected Sub MakeModified()
        If m_RefNo <> 0 Then
            m_DateModified = Date.Today
        End If
    End Sub

#End Region

#Region " Public Methods "

    ''' <summary>
    ''' Attachments are saved after the main row in both branches, so a newly inserted record has
    ''' its m_RefNo set before SaveAttachments copies it to unsaved attachments. The result reflects
    ''' only the main record.
    ''' </summary>
    Public Function Save() As Boolean
        Dim Result As Boolean = False

        If m_RefNo = 0 Then
            Result = SaveNew()
        Else
            Result = Update()
        End If

        SaveAttachments()

        Return Result

    End Function


    Private Function SaveNew() As Boolean
        Dim sqlStatement As New StringBuilder
        Dim sqlValues As New StringBuilder
        Dim Result As Boolean = False
        Dim RowsAffected As Long = 0
        ' Twenty-two parameters (indices 0 to 21), one for each column listed in the INSERT; the
        ' column list and the VALUES list are built in step so positions match.
        Dim Parameters(21) As DbParameter

        sqlStatement.Append("INSERT INTO Communications (")
        sqlValues.Append(" VALUES(")
        sqlStatement.Append("[CLIENTNo], ")
        Parameters(0) = Parameter("@ClientNo", m_ClientNo)
        sqlValues.Append("@Clientno, ")

        sqlStatement.Append("[TYPE], ")
        Parameters(1) = Parameter("@TYPE", m_Direction)
        sqlValues.Append("@TYPE, ")

        sqlStatement.Append("[Communication], ")
        Parameters(2) = Parameter("@COMMT", m_CommunicationType)
        sqlValues.Append("@COMMT, ")

        sqlStatement.Append("[SUBJECTYPE], ")
        Parameters(3) = Parameter("@SUBT", m_SubjectType)
        sqlValues.Append("@SUBT, ")


        sqlStatement.Append("[CLIENT], ")
        Parameters(4) = Parameter("@Client", m_ClientID)
        sqlValues.Append("@Client, ")

        sqlStatement.Append("[STAFF], ")
        Parameters(5) = Parameter("@STAFF", m_Staff)
        sqlValues.Append("@STAFF, ")

        sqlStatement.Append("[JOB], ")
        Parameters(6) = Parameter("@JOB", m_Job)
        sqlValues.Append("@JOB, ")

        sqlStatement.Append("[SUBJECT], ")
        Parameters(7) = Parameter("@SUB", m_Subject)
        sqlValues.Append("@SUB, ")

        sqlStatement.Append("[DATEOFCOMM], ")
        ' The date is sent as a dd/MM/yyyy string rather than a Date value, so the column's
        ' interpretation depends on that text format.
        Parameters(8) = Parameter("@DOfC", Format(m_DateOf, "dd/MM/yyyy"))
        sqlValues.Append("@DOfC, ")

        sqlStatement.Append("[TIME], ")
        ' An empty time defaults to the current clock time, zero-padded, e.g. 9:05:03 becomes
        ' "09:05:03". IIf evaluates both branches, so the current time is formatted even when
        ' m_TimeOf is used.
        Parameters(9) = Parameter("@TIME", IIf(String.IsNullOrEmpty(m_TimeOf),
                                           (Format(Now.TimeOfDay.Hours, "00") & ":" & Format(Now.TimeOfDay.Minutes, "00") & ":" & Format(Now.TimeOfDay.Seconds, "00")),
                                           m_TimeOf))
        sqlValues.Append("@TIME, ")

        sqlStatement.Append("[STATUS], ")
        Parameters(10) = Parameter("@STATUS", m_Status)
        sqlValues.Append("@STATUS, ")

        sqlStatement.Append("PRIORITY, ")
        Parameters(11) = Parameter("@PRI", m_Priority)
        sqlValues.Append("@PRI, ")

        sqlStatement.Append("[MEMO], ")
        Parameters(12) = Parameter("@MEM", m_Memo)
        sqlValues.Append("@MEM, ")

        sqlStatement.Append("[DateCreaded], ")
        Parameters(13) = Parameter("@DC", m_DateCreated)
        sqlValues.Append("@DC, ")

        sqlStatement.Append("[DateModified], ")
        ' Date.MinValue means the record was never modified, so NULL is stored instead.
        If m_DateModified.Equals(Date.MinValue) Then
            Parameters(14) = Parameter("@DM", DBNull.Value)
        Else
            Parameters(14) = Parameter("@DM", m_DateModified)
        End If
        sqlValues.Append("@DM, ")

        sqlStatement.Append("[DocumentLink], ")
        Parameters(15) = Parameter("@DLink", m_DocumentLink)
        sqlValues.Append("@DLink, ")

        sqlStatement.Append("[Internal], ")
        Parameters(16) = Parameter("@Inter", m_Internal)
        sqlValues.Append("@Inter, ")

        sqlStatement.Append("DocPath, ")
        Parameters(17) = Parameter("@DPath", m_DocumentPath)
        sqlValues.Append("@DPath, ")

        sqlStatement.Append("[MailMerge], ")
        Parameters(18) = Parameter("@MM", m_MailMerge)
        sqlValues.Append("@MM, ")

        sqlStatement.Append("[EmailAddr], ")
        Parameters(19) = Parameter("@Email", m_EmailAddress)
        sqlValues.Append("@Email, ")

        sqlStatement.Append("[ID], ")
        If String.IsNullOrEmpty(m_ID) Then
            Parameters(20) = Parameter("@IDD", DBNull.Value)
        Else
            Parameters(20) = Parameter("@IDD", m_ID)
        End If
        sqlValues.Append("@IDD, ")

        sqlStatement.Append("[ProcessedDate]) ")
        ' Unprocessed communications store NULL; processed ones send a yyyy-MM-dd HH:mm:ss string.
        If m_ProcessedDate.Equals(Date.MinValue) Then
            Parameters(21) = Parameter("@PRD", DBNull.Value)
        Else
            Parameters(21) = Parameter("@PRD", Format(m_ProcessedDate, "yyyy-MM-dd HH:mm:ss"))
        End If
        sqlValues.Append("@PRD) ")

        sqlStatement.Append(sqlValues.ToString)
        RowsAffected = ExecNonQueryParam(sqlStatement.ToString, Parameters)

        ' A non-zero return from ExecNonQueryParam counts as success and is kept as m_RefNo, which
        ' routes the next Save to Update.
        If RowsAffected <> 0 Then

            m_RefNo = RowsAffected
            m_Dirty = False
            Result = True

        End If

        Return Result

    End Function


    Private Function Update() As Boolean
        Dim sb As New StringBuilder
        Dim Result As Boolean = False
        ' Eighteen parameters (indices 0 to 17). ClientNo, CLIENT, PRIORITY and DateCreaded are
        ' not in the SET list, so Update leaves those columns as they were inserted.
        Dim Parameters(17) As DbParameter

        ' Checks the field, not the Dirty property, so a change confined to attachments skips the
        ' row update; SaveAttachments still runs from Save. A clean record returns True without
        ' touching the database.
        If m_Dirty Then

            sb.Append("UPDATE Communications SET ")
            sb.Append("[TYPE] = @TP, ")
            Parameters(0) = Parameter("@TP", m_Direction)

            sb.Append("[TIME] = @TIME, ")
            Parameters(1) = Parameter("@TIME", IIf(String.IsNullOrEmpty(m_TimeOf),
                                               (Format(Now.TimeOfDay.Hours, "00") & ":" & Format(Now.TimeOfDay.Minutes, "00") & ":" & Format(Now.TimeOfDay.Seconds, "00")),
                                               m_TimeOf))

            sb.Append("Communication = @COMMT, ")
            Parameters(2) = Parameter("@COMMT", m_CommunicationType)
            sb.Append("SUBJECTYPE = @SUBT, ")
            Parameters(3) = Parameter("@SUBT", m_SubjectType)

            sb.Append("JOB = @JOB, ")
            Parameters(4) = Parameter("@JOB", m_Job)
            sb.Append("SUBJECT = @SUB, ")
            Parameters(5) = Parameter("@SUB", m_Subject)
            sb.Append("DATEOFCOMM = @DOfC, ")
            Parameters(6) = Parameter("@DOfC", Format(m_DateOf, "dd/MM/yyyy"))
            sb.Append("[STATUS] = @STATUS, ")
            Parameters(7) = Parameter("@STATUS", m_Status)

            sb.Append("[MEMO] = @MEM, ")
            Parameters(8) = Parameter("@MEM", m_Memo)

            sb.Append("DateModified = @DM, ")
            ' The stored modified date is always today on update, whatever m_DateModified holds in
            ' memory.
            Parameters(9) = Parameter("@DM", Date.Today)
            sb.Append("DocumentLink = @DLink, ")
            Parameters(10) = Parameter("@DLink", m_DocumentLink)
            sb.Append("[Internal] = @Inter, ")
            Parameters(11) = Parameter("@Inter", m_Internal)
            sb.Append("DocPath = @DPath, ")
            Parameters(12) = Parameter("@DPath", m_DocumentPath)
            sb.Append("MailMerge = @MM, ")
            Parameters(13) = Parameter("@MM", m_MailMerge)
            sb.Append("EmailAddr = @Email, ")
            Parameters(14) = Parameter("@Email", m_EmailAddress)

            sb.Append("[ID] = @IDD, ")
            If String.IsNullOrEmpty(m_ID) Then
                Parameters(15) = Parameter("@IDD", DBNull.Value)
            Else
                Parameters(15) = Parameter("@IDD", m_ID)
            End If

            sb.Append("[ProcessedDate] = @PRD, ")
            If m_ProcessedDate.Equals(Date.MinValue) Then
                Parameters(16) = Parameter("@PRD", DBNull.Value)
            Else
                Parameters(16) = Parameter("@PRD", Format(m_ProcessedDate, "yyyy-MM-dd HH:mm:ss"))
            End If

            ' Staff is the last SET item and so has no trailing comma before the WHERE clause.
            sb.Append("Staff = @Staff ")
            Parameters(17) = Parameter("@Staff", m_Staff)

            sb.AppendFormat("WHERE RefNo = {0}", m_RefNo)

            ExecNonQueryParam(sb.ToString, Parameters)

            ' Success is assumed once the statement runs; the affected row count is not checked.
            m_Dirty = False
            Result = True

        Else

            Result = True

        End If

        Return Result

    End Function


    ''' <summary>
    ''' If no row matches pRefNo, nothing changes and the object keeps its current values. Nulls
    ''' fall back to empty strings, zero, False or c_RTF for the memo.
    ''' </summary>
    Public Sub Load(ByVal pRefNo As Long)
        Dim sql As String = String.Format("SELECT Refno,ClientNo,[Type],Communication,SUBJECTYPE,CLIENT,STAFF,JOB,SUBJECT,DATEOFCOMM,[TIME],[STATUS],[PRIORITY],[MEMO],DateCreaded,DateModified,DocumentLink,[Internal],DocPath,MailMerge,EmailAddr,ID,ProcessedDate FROM COMMUNICATIONS WHERE RefNo = {0}", pRefNo)
        Dim dt As DataTable = Nothing
        Dim dr As DataRow = Nothing
        Dim DocPath As String = String.Empty

        dt = ExecDataTable(sql)

        If dt.Rows.Count > 0 Then
            ' Raised before the field copies so the DocumentPath setter call below does not mark
            ' the record dirty.
            m_Loading = True
            dr = dt.Rows(0)
            m_RefNo = IIf(IsDBNull(dr.Item("Refno")), 0, dr.Item("RefNo"))
            m_ClientID = IIf(IsDBNull(dr.Item("Client")), 0, dr.Item("Client"))
            m_ClientNo = IIf(IsDBNull(dr.Item("ClientNo")), 0, dr.Item("ClientNo"))
            m_Direction = IIf(IsDBNull(dr.Item("TYPE")), String.Empty, dr.Item("TYPE"))
            m_SubjectType = IIf(IsDBNull(dr.Item("SubjecType")), String.Empty, dr.Item("SubjecType"))
            m_Staff = IIf(IsDBNull(dr.Item("STAFF")), String.Empty, dr.Item("STAFF"))
            m_Job = IIf(IsDBNull(dr.Item("JOB")), String.Empty, dr.Item("JOB"))
            m_Subject = IIf(IsDBNull(dr.Item("Subject")), String.Empty, dr.Item("Subject"))
            m_DateOf = IIf(IsDBNull(dr.Item("DATEOFCOMM")), Nothing, dr.Item("DATEOFCOMM"))
            m_TimeOf = IIf(IsDBNull(dr.Item("TIME")), String.Empty, dr.Item("TIME"))
            m_Status = IIf(IsDBNull(dr.Item("STATUS")), String.Empty, dr.Item("STATUS"))
            m_Priority = IIf(IsDBNull(dr.Item("PRIORITY")), String.Empty, dr.Item("PRIORITY"))
            m_Memo = IIf(IsDBNull(dr.Item("MEMO")), c_RTF, dr.Item("MEMO"))
            If Not IsDBNull(dr.Item("DateCreaded")) Then m_DateCreated = dr.Item("DateCreaded")
            If Not IsDBNull(dr.Item("DateModified")) Then m_DateModified = dr.Item("DateModified")
            m_DocumentLink = IIf(IsDBNull(dr.Item("DocumentLink")), 0, dr.Item("DocumentLink"))
            m_Internal = IIf(IsDBNull(dr.Item("Internal")), False, dr.Item("Internal"))
            DocPath = IIf(IsDBNull(dr.Item("DocPath")), String.Empty, dr.Item("Docpath"))
            m_MailMerge = IIf(IsDBNull(dr.Item("MailMerge")), False, dr.Item("MailMerge"))
            m_EmailAddress = IIf(IsDBNull(dr.Item("EmailAddr")), String.Empty, dr.Item("EmailAddr"))
            m_ID = GlobalFunctions.NzString(dr.Item("ID"), "")
            m_ProcessedDate = GlobalFunctions.NzDate(dr.Item("ProcessedDate"), Date.MinValue)

            ' Attachments load before the document path is applied, so the setter's duplicate
            ' check sees the stored attachments and adds one only when none has the same path.
            LoadAttachments()

            If Not String.IsNullOrEmpty(DocPath.Trim) Then
                DocumentPath = DocPath
            End If

            ' Cleared explicitly because the attachment list may have changed while loading.
            m_Dirty = False
            m_Loading = False
        End If

    End Sub


    ''' <summary>
    ''' Appends to the existing list without clearing it; each attachment row is loaded by its own
    ''' RefNo through clsCommunicationAttachment.Load.
    ''' </summary>
    Private Sub LoadAttachments()
        Dim sql As String = String.Format("SELECT RefNo FROM COMM_ATTACHMENTS WHERE CommRefNo = {0}", m_RefNo)
        Dim dtAttach As DataTable = Nothing
        Dim l_Add As clsCommunicationAttachment

        dtAttach = ExecDataTable(sql)

        If m_Attachments Is Nothing Then
            m_Attachments = New List(Of clsCommunicationAttachment)
        End If

        For Each atmt As DataRow In dtAttach.Rows
            l_Add = New clsCommunicationAttachment
            l_Add.Load(CLng(atmt.Item("RefNo")))
            m_Attachments.Add(l_Add)
        Next

    End Sub


    ''' <summary>
    ''' Only attachments with an empty ContentID are written. Unsaved ones (RefNo 0) first take this
    ''' communication's RefNo so they link to the parent row.
    ''' </summary>
    Private Sub SaveAttachments()

        For Each attachment As clsCommunicationAttachment In m_Attachments
            If String.IsNullOrEmpty(attachment.ContentID) Then
                If attachment.RefNo = 0 Then
                    attachment.CommunicationRefNo = m_RefNo
                End If
                attachment.Save()  'We write each attachment separate as we could be only dealing with one.
            End If
        Next
        If m_Attachments.Count > 0 Then
            ' Drops every attachment that has a ContentID from the in-memory list after saving. VB
            ' string comparison treats Nothing as equal to String.Empty, so a Nothing ContentID is
            ' kept.
            m_Attachments.RemoveAll(Function(x As clsCommunicationAttachment) x.ContentID <> String.Empty)
        End If
    End Sub

    ''' <summary>
    ''' Removes the attachment from the list, deletes its table row if it was ever saved, and clears
    ''' m_DocumentPath when the paths match. That last step does not set m_Dirty. Returns False only
    ''' when Attachment is Nothing.
    ''' </summary>
    Public Function RemoveAttachment(ByVal Attachment As clsCommunicationAttachment) As Boolean
        Dim sb As New StringBuilder
        Dim Result As Boolean = False

        Try
            If Attachment IsNot Nothing Then
                m_Attachments.Remove(Attachment)
                If Attachment.RefNo <> 0 Then

                    sb.AppendFormat("DELETE FROM COMM_ATTACHMENTS WHERE RefNo = {0}", Attachment.RefNo)
                    ExecNonQuery(sb.ToString)

                End If

                If Attachment.Path.ToLower = m_DocumentPath.ToLower Then
                    m_DocumentPath = ""
                End If

                Result = True

            End If

        Catch ex As Exception
            ' Rethrows with the original stack trace intact.
            Throw

        End Try

        Return Result

    End Function


    ''' <summary>
    ''' Crystal is late-bound, so GenerateReporttoView is resolved at run time and a missing member
    ''' only fails when Print is called. The selection formula limits the report to this record,
    ''' e.g. RefNo 42 gives {COMMUNICATIONS.Refno}=42.
    ''' </summary>
    Public Function Print(ByVal Crystal As Object) As Boolean
        Dim Result As Boolean = False
        Dim Ds As DataSet
        Dim l_Selection As String
        Dim l_ReportName As String

        Try
            Ds = CreateDataSet()

            l_ReportName = "CommSingle.rpt"


            l_Selection = "{COMMUNICATIONS.Refno}=" & m_RefNo.ToString
            Crystal.GenerateReporttoView(l_ReportName, Ds, l_Selection)

            Result = True

        Catch ex As Exception
            Throw ex

        End Try

        Return Result

    End Function


    ''' <summary>
    ''' Loads whole tables and names each one so the report can bind to it by table name; row
    ''' filtering is left to the report's selection formula.
    ''' </summary>
    Private Function CreateDataSet() As DataSet
        Dim DS As New DataSet
        Dim DT As DataTable

        DT = ExecDataTable("SELECT * FROM Communications")
        DT.TableName = "Communications"
        DS.Tables.Add(DT)

        DT = ExecDataTable("SELECT * FROM CLIENTSTORE")
        DT.TableName = "CLIENTSTORE"
        DS.Tables.Add(DT)

        DT = ExecDataTable("SELECT * FROM SYS_USER")
        DT.TableName = "SYS_USER"
        DS.Tables.Add(DT)

        Return DS

    End Function


    ''' <summary>
    ''' Keeps the source's RefNo, so saving the copy updates the same database row. Attachments are
    ''' deep-copied with Clone(atmt, False) and appended to any already in the list. Type, template
    ''' path, ID and processed date are not copied.
    ''' </summary>
    Public Function Clone(ByVal Comm As absCommunication) As Boolean
        Dim Result As Boolean = False

        If Comm IsNot Nothing Then
            m_RefNo = Comm.RefNo
            m_ClientNo = Comm.ClientNo
            m_Direction = Comm.Direction
            m_SubjectType = Comm.SubjectType
            m_ClientID = Comm.ClientID
            m_Staff = Comm.Staff
            m_Job = Comm.Job
            m_Subject = Comm.Subject
            m_DateOf = Comm.DateOf
            m_TimeOf = Comm.TimeOf
            m_Status = Comm.Status
            m_Priority = Comm.Priority
            m_Memo = Comm.m_Memo
            m_DateCreated = Comm.DateCreated
            m_DateModified = Comm.DateModified
            m_DocumentLink = Comm.DocumentLink
            m_Internal = Comm.Internal
            m_EmailAddress = Comm.EmailAddress
            m_DocumentPath = Comm.DocumentPath
            m_MailMerge = Comm.MailMerge

            If m_Attachments Is Nothing Then
                m_Attachments = New List(Of clsCommunicationAttachment)
            End If
            ' Reading Comm.Attachments can trigger a database load on the source communication.
            If Comm.Attachments IsNot Nothing Then
                For Each atmt As clsCommunicationAttachment In Comm.Attachments
                    Dim new_Atmt As New clsCommunicationAttachment
                    new_Atmt.Clone(atmt, False)
                    m_Attachments.Add(new_Atmt)
                Next
            End If

            ' Marked dirty so the next Save writes all copied values through Update.
            m_Dirty = True

            Result = True

        End If

        Return Result

    End Function


    ''' <summary>
    ''' Produces an unsaved copy: RefNo, ClientNo and ClientID are cleared, so Save takes the INSERT
    ''' path. The attachment list is replaced rather than appended to, and only attachments flagged
    ''' UserAdded are copied.
    ''' </summary>
    Public Function CloneNoClientDetail(ByVal Comm As absCommunication) As Boolean
        Dim Result As Boolean = False

        If Comm IsNot Nothing Then
            m_RefNo = 0
            m_ClientNo = 0
            m_Direction = Comm.Direction
            m_SubjectType = Comm.SubjectType
            m_ClientID = String.Empty
            m_Staff = Comm.Staff
            m_Job = Comm.Job
            m_Subject = Comm.Subject
            m_DateOf = Comm.DateOf
            m_TimeOf = Comm.TimeOf
            m_Status = Comm.Status
            m_Priority = Comm.Priority
            m_Memo = Comm.m_Memo
            m_DateCreated = Comm.DateCreated
            m_DateModified = Comm.DateModified
            m_DocumentLink = Comm.DocumentLink
            m_Internal = Comm.Internal
            m_EmailAddress = Comm.EmailAddress
            m_DocumentPath = Comm.DocumentPath
            m_MailMerge = Comm.MailMerge
            m_TemplatePath = Comm.TemplatePath

            m_Attachments = New List(Of clsCommunicationAttachment)
            If Comm.Attachments IsNot Nothing AndAlso Comm.Attachments.Count > 0 Then
                For Each atmt As clsCommunicationAttachment In Comm.Attachments
                    If atmt.UserAdded Then
                        Dim new_Atmt As New clsCommunicationAttachment
                        new_Atmt.Clone(atmt, True)
                        m_Attachments.Add(new_Atmt)
                        new_Atmt = Nothing
                    End If
                Next
            End If

            m_Dirty = True

            Result = True

        End If

        Return Result

    End Function


    ''' <summary>
    ''' Builds the output name from the template file name and client. For example, template
    ''' C:\T\Letter.docx with client ABC: InStrRev gives 5, and Substring(5) gives Letter.docx,
    ''' because the 1-based position skips the backslash in a 0-based Substring. The extension is
    ''' docx, the base name up to the first dot is Letter, and the result is "Letter - ABC.docx".
    ''' </summary>
    Public Function CreateFileName() As String
        Dim FileName As String

        FileName = m_TemplatePath.Substring(InStrRev(m_TemplatePath, "\"))
        Dim Ext As String = FileName.Substring(InStrRev(FileName, "."))
        ' Uses the first dot, so a.b.docx yields base a. With no dot, InStr returns 0, Math.Max
        ' keeps the length at 0, the base becomes empty and the whole name becomes the extension.
        FileName = FileName.Substring(0, Math.Max(InStr(FileName, ".") - 1, 0))

        If Not String.IsNullOrEmpty(m_ClientID) Then
            FileName += " - " & m_ClientID & "." & Ext
        Else
            FileName += "." & Ext
        End If

        Return FileName

    End Function

#End Region

#Region " Initialisers "
    ''' <summary>
    ''' Every string field starts empty rather than Nothing, and m_Attachments starts as an empty
    ''' list; the case-insensitive setters and the attachment loops depend on that. The creation
    ''' date is today and the modified and processed dates are Date.MinValue, meaning not set.
    ''' </summary>
    Public Sub New()
        m_RefNo = 0
        m_ClientNo = 0
        m_Direction = String.Empty
        m_CommunicationType = String.Empty
        m_SubjectType = String.Empty
        m_ClientID = String.Empty
        m_Staff = String.Empty
        m_Job = String.Empty
        m_Subject = String.Empty
        m_DateOf = Date.MinValue
        m_TimeOf = String.Empty
        m_Status = String.Empty
        m_Priority = String.Empty
        m_Memo = c_RTF
        m_DateCreated = Date.Today
        m_DateModified = Date.MinValue
        m_DocumentLink = 0
        m_Internal = False
        m_EmailAddress = String.Empty
        m_DocumentPath = String.Empty
        m_MailMerge = False
        m_Dirty = False
        m_Attachments = New List(Of clsCommunicationAttachment)
        m_TemplatePath = String.Empty
        m_Loading = False
        m_Text = String.Empty
        m_CoSec = New CoSecCoordinator
        m_Company = New Company()
        m_Meeting = New Meeting()
        m_User = New clsSystemUser
        m_SavePath = String.Empty
        m_OutputFileName = String.Empty
        m_ProcessedDate = Date.MinValue
        m_ClientType = String.Empty
    End Sub

#End Region

#Region "Additional Functions"

    ''' <summary>
    ''' Writes the fields directly, bypassing the setters, and leaves the object clean. A new record
    ''' still inserts on Save because SaveNew does not check m_Dirty.
    ''' </summary>
    Public Sub InitialiseCommunication(ByVal ClientRefNo As Long, ByVal ClientID As String, ByVal DateOfCommunication As Date, ByVal Status As String, ByVal Priority As String, ByVal Direction As String)

        m_ClientNo = ClientRefNo
        m_ClientID = ClientID
        m_DateOf = DateOfCommunication
        m_Status = Status
        m_Priority = Priority
        m_Direction = Direction
        m_Dirty = False

    End Sub

    ''' <summary>
    ''' Each Get...Table call builds a new BLL and returns a fresh table. It does not fill the
    ''' matching ...Table property, which callers assign themselves.
    ''' </summary>
    Public Function GetContactTable() As ds_ClientManager.ContactDataTable
        Dim Result As ds_ClientManager.ContactDataTable
        Dim BLL As New ContactBLL

        Try
            Result = BLL.GetAll()

        Catch ex As Exception
            Throw ex

        End Try
        Return Result

    End Function

    Public Function GetClientstoreTable() As ds_ClientManager.ClientStoreDataTable
        Dim Result As ds_ClientManager.ClientStoreDataTable
        Dim BLL As New ClientStoreBLL

        Try
            Result = BLL.GetAll()

        Catch ex As Exception
            Throw ex

        End Try
        Return Result

    End Function

    Public Function GetCompanyTable() As ds_ClientManager.ClientCompanyFieldsDataTable
        Dim Result As ds_ClientManager.ClientCompanyFieldsDataTable
        Dim BLL As New ClientCompanyFieldsBLL

        Try
            Result = BLL.Get_All()

        Catch ex As Exception
            Throw ex

        End Try
        Return Result

    End Function

    ''' <summary>
    ''' Individual client data comes from ClientStoreBLL as an untyped DataTable, unlike the typed
    ''' tables above.
    ''' </summary>
    Public Function GetIndividualTable() As DataTable
        Dim Result As DataTable
        Dim BLL As New ClientStoreBLL

        Try
            Result = BLL.GetIndividualTable()

        Catch ex As Exception
            Throw ex

        End Try
        Return Result

    End Function
#End Region

End Class
