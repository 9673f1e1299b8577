' Keeps one row of the Services table in memory, with change tracking, loading and saving, and
' keeps a job stages header in step with it. Property setters set a dirty flag only when a value
' really changes and only while no load is running. Load and LoadWithServiceItem run a query, hand
' the first row to RowToClass or RowToClassWithServiceItem, then clear that flag. Save inserts
' when RefNo is 0 and updates otherwise, and after a successful write copies client, dates,
' completion, name and frequency into the header. When a mapped row has CMFLAG set and the job has
' a complete stage, mapping calls Start, which completes the matching task, clears CMFLAG and
' saves the row straight away.
Imports DAC_DAL
Imports System.Data.Common
Imports System.Text

Public Class clsService
    ''' <summary>
    ''' Primary key of the row. 0 means the row is not yet stored, which is what makes Save choose
    ''' InsertData. Only row mapping and a successful insert set it.
    ''' </summary>
    Private m_RefNo As Long = 0
    Private m_ClientNo As Long = 0
    ''' <summary>
    ''' Holds the seven GUID link columns. Its own Dirty flag is folded into this object's through
    ''' the Dirty getter, and it is cleared together with m_Dirty by the row constructor and by both
    ''' save paths.
    ''' </summary>
    Private m_OtherGUIDs As New clsOTHERGUIDs
    Private m_ServiceName As String = String.Empty
    Private m_ServiceRefno As Long = 0
    Private m_Year As String = String.Empty
    Private m_FixedAmount As Double = 0
    Private m_FixedCost As Boolean = False
    Private m_sComplete As Boolean = False
    Private m_sStartDate As Date = Date.MinValue
    ''' <summary>
    ''' Nullable, but row mapping stores Date.MinValue for a NULL column. Both save paths and
    ''' WriteJobStagesHeader therefore treat either Nothing or MinValue as no completion date.
    ''' </summary>
    Private m_sDateComplete As Date?
    Private m_sFrequency As String = String.Empty
    Private m_sID As String = String.Empty
    Private m_WarnDays As Long = 0
    Private m_CMFLAG As Boolean = False
    Private m_ExternalClientNo As Long = 0
    ''' <summary>
    ''' Filled only by CheckCM, which runs only for rows with CMFLAG set. For any other row
    ''' HasACompleteStage stays False.
    ''' </summary>
    Private m_AtLeastOneCompleteStage As Boolean = False
    ''' <summary>
    ''' Decides whether InsertData or UpdateData writes anything; a clean object saves nothing.
    ''' </summary>
    Private m_Dirty As Boolean = False
    ''' <summary>
    ''' True only inside Load and LoadWithServiceItem, so setters called then don't mark the object
    ''' dirty. The row mappers write the fields directly in any case.
    ''' </summary>
    Private m_Loading As Boolean = False
    ''' <summary>
    ''' Created on first need by ReadJobStagesHeader and reused after that.
    ''' </summary>
    Private m_JobStagesHeader As clsJobStagesHeader
    ''' <summary>
    ''' Header reads and writes happen only while today's date is before this value. From then on
    ''' both are skipped and report success.
    ''' </summary>
    Private m_JSHCuttOff As Date = #5/6/2050#
    ''' <summary>
    ''' Filled only by RowToClassWithServiceItem and sent by neither save statement.
    ''' </summary>
    Private m_Lanviria As Boolean

#Region "PROPERTIES[GET;SET]"
    Public ReadOnly Property RefNo As Long
        Get
            Return m_RefNo
        End Get
    End Property

    Public Property ClientNo As Long
        Get
            Return m_ClientNo
        End Get
        Set(value As Long)
            ' Each setter in this region follows this pattern: assign only when the value differs,
            ' and mark dirty unless a load is running. Assigning an equal value therefore leaves a
            ' clean object clean.
            If m_ClientNo <> value Then
                m_ClientNo = value
                If Not m_Loading Then m_Dirty = True
            End If
        End Set
    End Property

    Public ReadOnly Property GUIDs As clsOTHERGUIDs
        Get
            Return m_OtherGUIDs
        End Get
    End Property

    Public Property Name As String
        Get
            Return m_ServiceName
        End Get
        Set(value As String)
            If m_ServiceName <> value Then
                m_ServiceName = value
                If Not m_Loading Then m_Dirty = True
            End If
        End Set
    End Property

    Public Property ServiceRefNo As Long
        Get
            Return m_ServiceRefno
        End Get
        Set(value As Long)
            If m_ServiceRefno <> value Then
                m_ServiceRefno = value
                If Not m_Loading Then m_Dirty = True
            End If
        End Set
    End Property

    Public Property Year As String
        Get
            Return m_Year
        End Get
        Set(value As String)
            If m_Year <> value Then
                m_Year = value
                If Not m_Loading Then m_Dirty = True
            End If
        End Set
    End Property

    Public Property FixedAmount As Double
        Get
            Return m_FixedAmount
        End Get
        Set(value As Double)
            If m_FixedAmount <> value Then
                m_FixedAmount = value
                If Not m_Loading Then m_Dirty = True
            End If
        End Set
    End Property

    Public Property FixedCost As Boolean
        Get
            Return m_FixedCost
        End Get
        Set(value As Boolean)
            If m_FixedCost <> value Then
                m_FixedCost = value
                If Not m_Loading Then m_Dirty = True
            End If
        End Set
    End Property

    Public Property Complete As Boolean
        Get
            Return m_sComplete
        End Get
        Set(value As Boolean)
            If m_sComplete <> value Then
                m_sComplete = value
                If Not m_Loading Then m_Dirty = True
            End If
        End Set
    End Property

    Public Property StartDate As Date
        Get
            Return m_sStartDate
        End Get
        Set(value As Date)
            If m_sStartDate <> value Then
                m_sStartDate = value
                If Not m_Loading Then m_Dirty = True
            End If
        End Set
    End Property

    Public Property DateComplete As Date
        Get
            ' Returns Date.MinValue while no completion date is held.
            Return m_sDateComplete.GetValueOrDefault()
        End Get
        Set(value As Date)
            ' With no value held yet, any assignment is stored and marks the object dirty, even
            ' one equal to the MinValue the getter would have returned.
            If Not m_sDateComplete.HasValue OrElse m_sDateComplete.Value <> value Then
                m_sDateComplete = value
                If Not m_Loading Then m_Dirty = True
            End If
        End Set
    End Property

    Public Property Frequency As String
        Get
            Return m_sFrequency
        End Get
        Set(value As String)
            If m_sFrequency <> value Then
                m_sFrequency = value
                If Not m_Loading Then m_Dirty = True
            End If
        End Set
    End Property

    Public Property ID As String
        Get
            Return m_sID
        End Get
        Set(value As String)
            If m_sID <> value Then
                m_sID = value
                If Not m_Loading Then m_Dirty = True
            End If
        End Set
    End Property

    Public Property WarnDays As Long
        Get
            Return m_WarnDays
        End Get
        Set(value As Long)
            If m_WarnDays <> value Then
                m_WarnDays = value
                If Not m_Loading Then m_Dirty = True
            End If
        End Set
    End Property

    Public Property CMFlag As Boolean
        Get
            Return m_CMFLAG
        End Get
        Set(value As Boolean)
            If m_CMFLAG <> value Then
                m_CMFLAG = value
                If Not m_Loading Then m_Dirty = True
            End If
        End Set
    End Property

    Public Property LastJobStageRefNo As Long
        Get
            ' Reads and writes the same field that both save statements send to the
            ' ExternalClientNo column.
            Return m_ExternalClientNo
        End Get
        Set(value As Long)
            If m_ExternalClientNo <> value Then
                m_ExternalClientNo = value
                If Not m_Loading Then m_Dirty = True
            End If
        End Set
    End Property

    Public Property Dirty As Boolean
        Get
            ' A pending change in the GUID links is copied into m_Dirty here and stays there
            ' until a save or this setter clears it. InsertData tests m_Dirty; UpdateData
            ' tests this property.
            If m_OtherGUIDs.Dirty Then m_Dirty = True
            Return m_Dirty
        End Get
        Set(value As Boolean)
            m_Dirty = value
        End Set
    End Property

    Public Property Lanviria As Boolean
        Get
            Return m_Lanviria
        End Get
        Set(value As Boolean)
            ' Unlike the other setters, this one does not mark the object dirty.
            m_Lanviria = value
        End Set
    End Property

    Public ReadOnly Property HasACompleteStage As Boolean
        Get
            Return m_AtLeastOneCompleteStage
        End Get
    End Property

    Public ReadOnly Property JobStagesHeader As clsJobStagesHeader
        Get
            Return m_JobStagesHeader
        End Get
    End Property
#End Region

#Region "CONSTRUCTORS"
    ''' <summary>
    ''' Default Class Constructor
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()
        'do nothing
    End Sub

    ''' <summary>
    ''' Row Constructor - instantiates class object based on DataRow
    ''' </summary>
    ''' <param name="pDataRow">A DataRow containing data.</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal pDataRow As DataRow)
        ' A Nothing row leaves the defaults, with RefNo 0, so a later Save inserts. No loading
        ' flag is set on this path. Both dirty flags are cleared after a successful mapping
        ' instead, which drops whatever the mapping left set.
        If Not pDataRow Is Nothing Then
            If RowToClass(pDataRow) Then
                m_Dirty = False
                m_OtherGUIDs.Dirty = m_Dirty
            End If
        End If
    End Sub

    ''' <summary>
    ''' Secondary Constructor - will load itself
    ''' </summary>
    ''' <param name="pRefNo"> RefNo of the record in the table</param>
    Public Sub New(ByVal pRefNo As Long, Optional ByVal bServiceItem As Boolean = False)
        ' RefNo 0 gives an empty object that Save will insert. With bServiceItem set, the
        ' ServiceItems join is used and Lanviria is loaded as well.
        If pRefNo <> 0 Then
            If bServiceItem = False Then
                Load(pRefNo)
            Else
                LoadWithServiceItem(pRefNo)
            End If
        End If
    End Sub
#End Region

#Region "[LOAD]"
    ''' <summary>
    ''' Loads a matching service record from the database
    ''' </summary>
    ''' <param name="pRefNo">The RefNo of the matching row in the table.</param>
    ''' <returns>Boolean True if Load succeeds, else false.</returns>
    Public Function Load(ByVal pRefNo As Long) As Boolean
        Dim bReturn As Boolean = False
        Dim SQL As String
        Dim Params(0) As DbParameter

        'suppress changed flags
        m_Loading = True
        ' The GUID holder gets the same loading flag for the length of the mapping and has it
        ' reset afterwards.
        m_OtherGUIDs.Loading = m_Loading

        Params(0) = Dac.Parameter("@Refno", pRefNo)
        SQL = "SELECT * FROM Services WHERE [RefNo] = @RefNo"
        ' False when no row has that RefNo. The fields then keep their earlier values and the
        ' dirty flag is not reset.
        If (getData(SQL, Params)) Then
            ' Cleared after mapping, so a freshly loaded object writes nothing on Save until a
            ' property changes.
            m_Dirty = False
            bReturn = True
        End If

        'restore changed flags
        m_Loading = False
        m_OtherGUIDs.Loading = m_Loading
        Return bReturn
    End Function

    Public Function LoadWithServiceItem(ByVal pRefNo As Long) As Boolean
        Dim bReturn As Boolean = False
        Dim SQL As String
        Dim Params(0) As DbParameter

        'suppress changed flags
        m_Loading = True
        m_OtherGUIDs.Loading = m_Loading

        Params(0) = Dac.Parameter("@Refno", pRefNo)
        Dim sb As New System.Text.StringBuilder
        ' Services columns are given a job prefix so they stay apart from the joined ServiceItems
        ' columns. RowToClassWithServiceItem reads them by these aliases, and DataRow lookup by
        ' column name is not case sensitive.
        sb.Append("SELECT s.refno As jobrefno, clientno, s.servicerefno AS jobservicerefno, s.servicename AS jobservicename, s.year AS jobyear, s.fixedamount AS jobfixedamount, s.fixedcost AS jobfixedcost, scomplete, sstartdate,")
        ' Because of the inner join, a job whose ServiceRefno matches no ServiceItems row
        ' loads nothing, and the call returns False.
        sb.Append("sdatecomplete, sid, s.warndays AS jobwarndays, cmflag, externalclientno, lanviria, GUIDTAX, GUIDCT, GUIDAp, GUIDpay, GUIDTrusts, GUIDP11D, GUIDAccountsPlus, sFrequency FROM Services s INNER JOIN ServiceItems si ON s.servicerefno = si.refno WHERE s.RefNo = @RefNo")
        SQL = sb.ToString
        ' Same outcome rules as Load: False and unchanged fields when the join finds no row.
        If (getData2(SQL, Params)) Then
            m_Dirty = False
            bReturn = True
        End If

        'restore changed flags
        m_Loading = False
        m_OtherGUIDs.Loading = m_Loading
        Return bReturn
    End Function

    Private Function getData(ByVal pSQL As String, ByVal ParamArray Par() As DbParameter) As Boolean
        Dim bReturn As Boolean = False
        ' Only the first row is mapped. An empty result returns False without touching any field.
        Dim dt As DataTable = Dac.ExecuteDataTable(pSQL, Par)

        If dt.Rows.Count <> 0 Then
            Dim dr As DataRow = dt.Rows(0)
            If RowToClass(dr) Then
                bReturn = True
            End If
        End If
        Return bReturn
    End Function

    Private Function getData2(ByVal pSQL As String, ByVal ParamArray Par() As DbParameter) As Boolean
        Dim bReturn As Boolean = False
        Dim dt As DataTable = Dac.ExecuteDataTable(pSQL, Par)

        If dt.Rows.Count <> 0 Then
            Dim dr As DataRow = dt.Rows(0)
            ' Maps through the reader for the aliased joined columns rather than RowToClass.
            If RowToClassWithServiceItem(dr) Then
                bReturn = True
            End If
        End If
        Return bReturn
    End Function

#End Region

#Region "SAVE"
    ''' <summary>
    ''' Saves changes to the database
    ''' </summary>
    ''' <returns>boolean</returns>
    ''' <remarks></remarks>
    Public Function Save() As Boolean
        Dim bReturn As Boolean = False

        ' A RefNo of 0 means the row was never stored. Example: a new object is inserted, and if
        ' the insert returns 57, RefNo becomes 57 and the next Save runs UpdateData WHERE RefNo =
        ' 57.
        If m_RefNo = 0 Then
            bReturn = InsertData()
        Else
            bReturn = UpdateData()
        End If

        ' The header is synced only after the row write succeeds, and its own result does not
        ' change what Save returns.
        If bReturn Then
            'JobStagesHeader - bring in line with Job Stages
            WriteJobStagesHeader()
        End If
        Return bReturn
    End Function

    ''' <summary>
    ''' Updates the Database with a new record
    ''' </summary>
    ''' <returns>boolean</returns>
    ''' <remarks></remarks>
    Public Function InsertData() As Boolean
        Dim RtnVal As Boolean = False
        ' Build the query string and fill the parameter array
        Dim sql As New StringBuilder
        Dim prms As New StringBuilder
        ' Twenty-one slots, indexes 0 to 20, filled in the same order as the columns appended to
        ' both builders. A new column needs an entry in the column list, the values list and this
        ' array.
        Dim Params(20) As DbParameter
        Dim NewID As Long = 0

        ' When nothing is marked changed, no row is written and the call still returns True,
        ' leaving RefNo at 0.
        If m_Dirty = True Then
            sql.Append("INSERT INTO Services (")
            prms.Append(" VALUES(")

            sql.Append("[ClientNo],")
            prms.Append("@ClientNo,")
            Params(0) = Dac.Parameter("@ClientNo", m_ClientNo)

            sql.Append("[GUIDTAX],")
            prms.Append("@GTAX,")
            ' An empty GUID link is stored as the text N/A rather than NULL, here and in the six
            ' blocks that follow.
            If String.IsNullOrEmpty(m_OtherGUIDs.TAX) Then
                Params(1) = Dac.Parameter("@GTAX", "N/A")
            Else
                Params(1) = Dac.Parameter("@GTAX", m_OtherGUIDs.TAX)
            End If

            sql.Append("[GUIDCT],")
            prms.Append("@GCT,")
            If String.IsNullOrEmpty(m_OtherGUIDs.CT) Then
                Params(2) = Dac.Parameter("@GCT", "N/A")
            Else
                Params(2) = Dac.Parameter("@GCT", m_OtherGUIDs.CT)
            End If

            sql.Append("[GUIDAP],")
            prms.Append("@GAP,")
            If String.IsNullOrEmpty(m_OtherGUIDs.AP) Then
                Params(3) = Dac.Parameter("@GAP", "N/A")
            Else
                Params(3) = Dac.Parameter("@GAP", m_OtherGUIDs.AP)
            End If

            sql.Append("[GUIDPay],")
            prms.Append("@GPAY,")
            If String.IsNullOrEmpty(m_OtherGUIDs.Pay) Then
                Params(4) = Dac.Parameter("@GPAY", "N/A")
            Else
                Params(4) = Dac.Parameter("@GPAY", m_OtherGUIDs.Pay)
            End If

            sql.Append("[GUIDTRUSTS],")
            prms.Append("@GTRUST,")
            If String.IsNullOrEmpty(m_OtherGUIDs.Trusts) Then
                Params(5) = Dac.Parameter("@GTRUST", "N/A")
            Else
                Params(5) = Dac.Parameter("@GTRUST", m_OtherGUIDs.Trusts)
            End If

            sql.Append("[GUIDP11D],")
            prms.Append("@GP11D,")
            If String.IsNullOrEmpty(m_OtherGUIDs.P11D) Then
                Params(6) = Dac.Parameter("@GP11D", "N/A")
            Else
                Params(6) = Dac.Parameter("@GP11D", m_OtherGUIDs.P11D)
            End If

            sql.Append("[GUIDAccountsPlus],")
            prms.Append("@GAPLUS,")
            If String.IsNullOrEmpty(m_OtherGUIDs.AccountsPlus) Then
                Params(7) = Dac.Parameter("@GAPLUS", "N/A")
            Else
                Params(7) = Dac.Parameter("@GAPLUS", m_OtherGUIDs.AccountsPlus)
            End If

            sql.Append("[ServiceName],")
            prms.Append("@SNAME,")
            ' Empty name, year and sID are stored as NULL. sFrequency further down is sent as it
            ' is, so an empty frequency is stored as an empty string.
            If String.IsNullOrEmpty(m_ServiceName) Then
                Params(8) = Dac.Parameter("@SNAME", DBNull.Value)
            Else
                Params(8) = Dac.Parameter("@SNAME", m_ServiceName)
            End If

            sql.Append("[ServiceRefno],")
            prms.Append("@SREFNO,")
            Params(9) = Dac.Parameter("@SREFNO", m_ServiceRefno)

            sql.Append("[YEAR],")
            prms.Append("@SYEAR,")
            If String.IsNullOrEmpty(m_Year) Then
                Params(10) = Dac.Parameter("@SYEAR", DBNull.Value)
            Else
                Params(10) = Dac.Parameter("@SYEAR", m_Year)
            End If

            sql.Append("[FixedAmount],")
            prms.Append("@FIXEDA,")
            Params(11) = Dac.Parameter("@FIXEDA", m_FixedAmount)

            sql.Append("[FixedCost],")
            prms.Append("@FIXEDC,")
            Params(12) = Dac.Parameter("@FIXEDC", m_FixedCost)

            sql.Append("[sComplete],")
            prms.Append("@SCOMP,")
            Params(13) = Dac.Parameter("@SCOMP", m_sComplete)

            sql.Append("[sStartDate],")
            prms.Append("@SSDATE,")
            ' Date.MinValue stands for no start date and becomes NULL. Any other date is sent as
            ' text in yyyy-MM-dd HH:mm:ss form, which keeps the time to the second.
            If m_sStartDate.Equals(Date.MinValue) Then
                Params(14) = Dac.Parameter("@SSDATE", DBNull.Value)
            Else
                Params(14) = Dac.Parameter("@SSDATE", Format(m_sStartDate, "yyyy-MM-dd HH:mm:ss"))
            End If

            sql.Append("[sDateComplete],")
            prms.Append("@SDCOMP,")
            ' Both Nothing and MinValue mean no completion date, matching what row mapping stores
            ' for a NULL column.
            If m_sDateComplete Is Nothing Then
                Params(15) = Dac.Parameter("@SDCOMP", DBNull.Value)
            ElseIf m_sDateComplete.Equals(Date.MinValue) Then
                Params(15) = Dac.Parameter("@SDCOMP", DBNull.Value)
            Else
                Params(15) = Dac.Parameter("@SDCOMP", Format(m_sDateComplete, "yyyy-MM-dd HH:mm:ss"))
            End If

            sql.Append("[sFrequency],")
            prms.Append("@SFREQ,")
            Params(16) = Dac.Parameter("@SFREQ", m_sFrequency)

            sql.Append("[sID], ")
            prms.Append("@sID, ")
            If String.IsNullOrEmpty(m_sID) Then
                Params(17) = Dac.Parameter("@sID", DBNull.Value)
            Else
                Params(17) = Dac.Parameter("@sID", m_sID)
            End If

            sql.Append("[WarnDays],")
            prms.Append("@WRND,")
            Params(18) = Dac.Parameter("@WRND", m_WarnDays)

            sql.Append("[ExternalClientNo],")
            prms.Append("@ExCNo,")
            Params(19) = Dac.Parameter("@ExCNo", m_ExternalClientNo)

            ' The last column closes both lists, so joining the two builders gives one INSERT INTO
            ' Services (...) VALUES(...) statement.
            sql.Append("[CMFLAG])")
            prms.Append("@CMFLAG)")
            Params(20) = Dac.Parameter("@CMFLAG", m_CMFLAG)

            sql.Append(prms.ToString)

            ' The value ExecNonQueryParam returns is taken as the new RefNo. A 0 counts as
            ' failure: RefNo stays 0 and the object stays dirty, so a later Save tries the insert
            ' again.
            NewID = Dac.ExecNonQueryParam(sql.ToString, Params)
            If NewID <> 0 Then
                m_RefNo = NewID
                m_Dirty = False
                m_OtherGUIDs.Dirty = m_Dirty
                RtnVal = True
            End If
        Else
            RtnVal = True
        End If
        Return RtnVal
    End Function

    ''' <summary>
    ''' Updates the database with changes
    ''' </summary>
    ''' <returns>boolean</returns>
    ''' <remarks></remarks>
    Public Function UpdateData() As Boolean
        Dim RtnVal As Boolean = False
        ' Build the query string and fill the parameter array
        Dim sql As New StringBuilder
        ' Twenty-two slots: the same twenty-one values as the insert, plus RefNo for the WHERE
        ' clause at index 21.
        Dim Params(21) As DbParameter

        ' Build the query SQL and Parameters
        If Dirty = True Then
            sql.Append("UPDATE Services SET ")

            sql.Append("[ClientNo] = @ClientNo,")
            Params(0) = Dac.Parameter("@ClientNo", m_ClientNo)

            sql.Append("[GUIDTAX] = @GTAX,")
            ' The value mapping matches InsertData: empty GUID links become N/A, empty name, year
            ' and sID become NULL, and MinValue dates become NULL.
            If String.IsNullOrEmpty(m_OtherGUIDs.TAX) Then
                Params(1) = Dac.Parameter("@GTAX", "N/A")
            Else
                Params(1) = Dac.Parameter("@GTAX", m_OtherGUIDs.TAX)
            End If

            sql.Append("[GUIDCT] = @GCT,")
            If String.IsNullOrEmpty(m_OtherGUIDs.CT) Then
                Params(2) = Dac.Parameter("@GCT", "N/A")
            Else
                Params(2) = Dac.Parameter("@GCT", m_OtherGUIDs.CT)
            End If

            sql.Append("[GUIDAP] = @GAP,")
            If String.IsNullOrEmpty(m_OtherGUIDs.AP) Then
                Params(3) = Dac.Parameter("@GAP", "N/A")
            Else
                Params(3) = Dac.Parameter("@GAP", m_OtherGUIDs.AP)
            End If

            sql.Append("[GUIDPay] = @GPAY,")
            If String.IsNullOrEmpty(m_OtherGUIDs.Pay) Then
                Params(4) = Dac.Parameter("@GPAY", "N/A")
            Else
                Params(4) = Dac.Parameter("@GPAY", m_OtherGUIDs.Pay)
            End If

            sql.Append("[GUIDTRUSTS] = @GTRUST,")
            If String.IsNullOrEmpty(m_OtherGUIDs.Trusts) Then
                Params(5) = Dac.Parameter("@GTRUST", "N/A")
            Else
                Params(5) = Dac.Parameter("@GTRUST", m_OtherGUIDs.Trusts)
            End If

            sql.Append("[GUIDP11D] = @GP11D,")
            If String.IsNullOrEmpty(m_OtherGUIDs.P11D) Then
                Params(6) = Dac.Parameter("@GP11D", "N/A")
            Else
                Params(6) = Dac.Parameter("@GP11D", m_OtherGUIDs.P11D)
            End If

            sql.Append("[GUIDAccountsPlus] = @GAPLUS,")
            If String.IsNullOrEmpty(m_OtherGUIDs.AccountsPlus) Then
                Params(7) = Dac.Parameter("@GAPLUS", "N/A")
            Else
                Params(7) = Dac.Parameter("@GAPLUS", m_OtherGUIDs.AccountsPlus)
            End If

            sql.Append("[ServiceName] = @SNAME,")
            If String.IsNullOrEmpty(m_ServiceName) Then
                Params(8) = Dac.Parameter("@SNAME", DBNull.Value)
            Else
                Params(8) = Dac.Parameter("@SNAME", m_ServiceName)
            End If

            sql.Append("[ServiceRefno] = @SREFNO,")
            Params(9) = Dac.Parameter("@SREFNO", m_ServiceRefno)

            sql.Append("[YEAR] = @SYEAR,")
            If String.IsNullOrEmpty(m_Year) Then
                Params(10) = Dac.Parameter("@SYEAR", DBNull.Value)
            Else
                Params(10) = Dac.Parameter("@SYEAR", m_Year)
            End If

            sql.Append("[FixedAmount] = @FIXEDA,")
            Params(11) = Dac.Parameter("@FIXEDA", m_FixedAmount)

            sql.Append("[FixedCost] = @FIXEDC,")
            Params(12) = Dac.Parameter("@FIXEDC", m_FixedCost)

            sql.Append("[sComplete] = @SCOMP,")
            Params(13) = Dac.Parameter("@SCOMP", m_sComplete)

            sql.Append("[sStartDate] = @SSDATE,")
            If m_sStartDate.Equals(Date.MinValue) Then
                Params(14) = Dac.Parameter("@SSDATE", DBNull.Value)
            Else
                Params(14) = Dac.Parameter("@SSDATE", Format(m_sStartDate, "yyyy-MM-dd HH:mm:ss"))
            End If

            sql.Append("[sDateComplete] = @SDCOMP,")
            If m_sDateComplete Is Nothing Then
                Params(15) = Dac.Parameter("@SDCOMP", DBNull.Value)
            ElseIf m_sDateComplete.Equals(Date.MinValue) Then
                Params(15) = Dac.Parameter("@SDCOMP", DBNull.Value)
            Else
                Params(15) = Dac.Parameter("@SDCOMP", Format(m_sDateComplete, "yyyy-MM-dd HH:mm:ss"))
            End If

            sql.Append("[sFrequency] = @SFREQ,")
            Params(16) = Dac.Parameter("@SFREQ", m_sFrequency)

            sql.Append("[sID] = @sID,")
            If String.IsNullOrEmpty(m_sID) Then
                Params(17) = Dac.Parameter("@sID", DBNull.Value)
            Else
                Params(17) = Dac.Parameter("@sID", m_sID)
            End If

            sql.Append("[WarnDays] = @WRND,")
            Params(18) = Dac.Parameter("@WRND", m_WarnDays)

            sql.Append("[ExternalClientNo] = @ExCN,")
            Params(19) = Dac.Parameter("@ExCN", m_ExternalClientNo)

            sql.Append("[CMFLAG] = @CMFLAG ")
            Params(20) = Dac.Parameter("@CMFLAG", m_CMFLAG)

            sql.Append("WHERE RefNo = @RefNo")
            Params(21) = Dac.Parameter("@RefNo", m_RefNo)

            ' Every column is rewritten, not only the changed ones. The flags are cleared and True
            ' is returned once the call comes back, without looking at what it returns.
            Dac.ExecNonQueryParam(sql.ToString, Params)
            m_Dirty = False
            m_OtherGUIDs.Dirty = m_Dirty
            RtnVal = True
        Else
            RtnVal = True
        End If
        Return RtnVal
    End Function
#End Region

#Region "CLASS TO ROW AND ROW TO CLASS"
    ''' <summary>
    ''' Maps a plain Services row into the fields, bypassing the setters, so these assignments set
    ''' no dirty flag. Every column read without a Contains test must exist in the row's table, or
    ''' the indexer throws; NULLs become the given defaults. RefNo and the other fields are mapped
    ''' before CheckCM runs, because Start may save the whole row from these values.
    ''' </summary>
    Public Function RowToClass(ByVal DR As DataRow) As Boolean
        Dim RtnVal As Boolean = False
        Try
            m_RefNo = NzLong(DR("RefNo"), 0)
            m_ClientNo = NzLong(DR("ClientNo"), 0)
            m_ServiceName = NzString(DR("ServiceName"), "")
            m_ServiceRefno = NzLong(DR("ServiceRefno"), 0)
            m_Year = NzString(DR("YEAR"), "")
            m_FixedAmount = NzDouble(DR("FixedAmount"), 0)
            m_FixedCost = NzBoolean(DR("FixedCost"), False)
            m_sComplete = NzBoolean(DR("sComplete"), False)
            m_sStartDate = NzDate(DR("sStartDate"), Date.MinValue)
            m_sDateComplete = NzDate(DR("sDateComplete"), Date.MinValue)
            m_sFrequency = NzString(DR("sFrequency"), "")
            m_sID = NzString(DR("sID"), "")
            m_WarnDays = NzLong(DR("WarnDays"), 0)
            m_CMFLAG = NzBoolean(DR("CMFLAG"), False)
            m_ExternalClientNo = NzLong(DR("ExternalClientNo"), 0)
            ' The GUID columns are optional. When one is absent from the table, the holder keeps
            ' its previous value for that link.
            If DR.Table.Columns.Contains("GUIDTAX") Then m_OtherGUIDs.TAX = NzString(DR("GUIDTAX"), "")
            If DR.Table.Columns.Contains("GUIDCT") Then m_OtherGUIDs.CT = NzString(DR("GUIDCT"), "")
            If DR.Table.Columns.Contains("GUIDAP") Then m_OtherGUIDs.AP = NzString(DR("GUIDAP"), "")
            If DR.Table.Columns.Contains("GUIDPay") Then m_OtherGUIDs.Pay = NzString(DR("GUIDPay"), "")
            If DR.Table.Columns.Contains("GUIDTRUSTS") Then m_OtherGUIDs.Trusts = NzString(DR("GUIDTRUSTS"), "")
            If DR.Table.Columns.Contains("GUIDP11D") Then m_OtherGUIDs.P11D = NzString(DR("GUIDP11D"), "")
            If DR.Table.Columns.Contains("GUIDAccountsPlus") Then m_OtherGUIDs.AccountsPlus = NzString(DR("GUIDAccountsPlus"), "")

            ' Order matters: CheckCM can call Start, which saves the row and syncs the header. The
            ' header is read afterwards, so it reflects that save.
            If m_CMFLAG = True Then CheckCM()
            ReadJobStagesHeader()
            RtnVal = True

        Catch ex As Exception
            RtnVal = False
            ' The exception is rethrown, so this function never returns False; callers get either
            ' True or the exception.
            Throw
        End Try
        Return RtnVal
    End Function

    Public Function RowToClassWithServiceItem(ByVal DR As DataRow) As Boolean
        Dim RtnVal As Boolean = False
        Try
            ' Same mapping as RowToClass, but from the aliased columns of LoadWithServiceItem. A
            ' row from the plain Services query fails here on the first aliased column.
            m_RefNo = NzLong(DR("JobRefNo"), 0)
            m_ClientNo = NzLong(DR("ClientNo"), 0)
            m_ServiceName = NzString(DR("JobServiceName"), "")
            m_ServiceRefno = NzLong(DR("JobServiceRefno"), 0)
            m_Year = NzString(DR("JobYear"), "")
            m_FixedAmount = NzDouble(DR("JobFixedAmount"), 0)
            m_FixedCost = NzBoolean(DR("JobFixedCost"), False)
            m_sComplete = NzBoolean(DR("sComplete"), False)
            m_sStartDate = NzDate(DR("sStartDate"), Date.MinValue)
            m_sDateComplete = NzDate(DR("sDateComplete"), Date.MinValue)
            m_sFrequency = NzString(DR("sFrequency"), "")
            m_sID = NzString(DR("sID"), "")
            m_WarnDays = NzLong(DR("JobWarnDays"), 0)
            m_CMFLAG = NzBoolean(DR("CMFLAG"), False)
            m_ExternalClientNo = NzLong(DR("ExternalClientNo"), 0)
            ' Lanviria is read only on this path; Load leaves it unchanged.
            m_Lanviria = NzBoolean(DR("Lanviria"), False)
            If DR.Table.Columns.Contains("GUIDTAX") Then m_OtherGUIDs.TAX = NzString(DR("GUIDTAX"), "")
            If DR.Table.Columns.Contains("GUIDCT") Then m_OtherGUIDs.CT = NzString(DR("GUIDCT"), "")
            If DR.Table.Columns.Contains("GUIDAP") Then m_OtherGUIDs.AP = NzString(DR("GUIDAP"), "")
            If DR.Table.Columns.Contains("GUIDPay") Then m_OtherGUIDs.Pay = NzString(DR("GUIDPay"), "")
            If DR.Table.Columns.Contains("GUIDTRUSTS") Then m_OtherGUIDs.Trusts = NzString(DR("GUIDTRUSTS"), "")
            If DR.Table.Columns.Contains("GUIDP11D") Then m_OtherGUIDs.P11D = NzString(DR("GUIDP11D"), "")
            If DR.Table.Columns.Contains("GUIDAccountsPlus") Then m_OtherGUIDs.AccountsPlus = NzString(DR("GUIDAccountsPlus"), "")

            If m_CMFLAG = True Then CheckCM()
            ReadJobStagesHeader()
            RtnVal = True

        Catch ex As Exception
            RtnVal = False
            Throw
        End Try
        Return RtnVal
    End Function

#End Region

#Region "CORE CLOSE MONTH"
    ''' <summary>
    ''' Runs only for rows with CMFLAG set. With a complete stage and a matching task, Start
    ''' completes the task and saves the row. Without a complete stage the start date is cleared in
    ''' memory only, and nothing is written.
    ''' </summary>
    Private Sub CheckCM()
        'run any neccessary CM logic here
        m_AtLeastOneCompleteStage = HasAtLeastOneStageComplete()
        If m_AtLeastOneCompleteStage = True Then
            Dim tsk As absTask = clsServiceManager.GetMatchingTaskForService(Me)
            If Not tsk Is Nothing Then
                ' The stored start date is passed as it is, and Start turns a MinValue into today.
                Start(tsk, m_sStartDate)
            End If
            tsk = Nothing
        Else
            m_sStartDate = Date.MinValue
        End If
    End Sub

    ''' <summary>
    ''' Marks the given task complete as of the start date, then saves this job with CMFLAG cleared.
    ''' Example: with StartDate = Date.MinValue, both the task's DateComplete and the job's start
    ''' date become Date.Today. If the task save fails, CMFLAG stays set, the job is not saved and
    ''' False is returned.
    ''' </summary>
    Public Function Start(ByVal pTask As absTask, ByVal StartDate As Date) As Boolean
        Dim RtnVal As Boolean = False
        ' Set directly rather than through a setter, so Save writes the row even when Start runs
        ' in the middle of a load.
        m_Dirty = True
        If StartDate = Date.MinValue Then StartDate = Date.Today
        m_sStartDate = StartDate

        If Not pTask Is Nothing Then
            pTask.DateComplete = StartDate
            pTask.Complete = True
            pTask.Status = "Complete"
            RtnVal = pTask.Save(False)
        Else
            'no associated task
            RtnVal = True
        End If

        If RtnVal = True Then
            m_CMFLAG = False
            ' Save inserts when RefNo is 0 and updates otherwise, then syncs the header.
            RtnVal = Save()
        End If
        Return RtnVal
    End Function

    ''' <summary>
    ''' Counts the JobStages rows for this job whose Complete is true, and any count above 0 gives
    ''' True. With RefNo 0 no count is run and the result is False, but the upgrade step below still
    ''' runs first.
    ''' </summary>
    Private Function HasAtLeastOneStageComplete() As Boolean
        Dim RtnVal As Boolean = False
        Dim upgrade As New ClsUpgradefix
        Dim dr As DataRow
        Try
            'need to update JobStages table to remove 'unknown' NULL values for Complete field
            upgrade.UpdateServicesAndJobStages()

            If Not m_RefNo = 0 Then

                ' RefNo is a Long, so it goes into the SQL text as digits.
                dr = Dac.ExecuteFirstDataRow(String.Format("SELECT COUNT([RefNo]) AS [JSC] FROM [JobStages] WHERE [ServiceRefno] = {0} AND [Complete] = TRUE", m_RefNo))

                If Not dr Is Nothing Then
                    RtnVal = NzLong(dr("JSC"), 0) > 0
                End If
            End If

        Catch ex As Exception
            Throw
        Finally
            upgrade = Nothing
            dr = Nothing
        End Try
        Return RtnVal
    End Function

    ''' <summary>
    ''' Copies the job's client, start date, completion flag, name, RefNo and frequency into the
    ''' header and saves it. Returns the header's own save result, or True past the cut-off.
    ''' </summary>
    Private Function WriteJobStagesHeader() As Boolean
        Dim RtnVal As Boolean = False
        If Date.Today < m_JSHCuttOff Then
            If m_JobStagesHeader Is Nothing Then
                ReadJobStagesHeader()
                ' Checked only when the header had never been read. A header already held is
                ' reused whatever its ID.
                If m_JobStagesHeader.ID = 0 Then m_JobStagesHeader = New clsJobStagesHeader()
            End If

            With m_JobStagesHeader
                .ClientNo = m_ClientNo
                .StartDate = m_sStartDate
                ' With no completion date, DateCompleted keeps whatever the header already held.
                If m_sDateComplete IsNot Nothing AndAlso Not m_sDateComplete.Equals(Date.MinValue) Then
                    .DateCompleted = m_sDateComplete.Value
                End If
                .Complete = m_sComplete
                .Job = m_ServiceName
                .ServicesRefno = m_RefNo
                .Frequency = m_sFrequency
                .CopyStartDate = True
                RtnVal = .Save()
            End With
        Else
            'effectively as if we'd saved successfully
            RtnVal = True
        End If
        Return RtnVal
    End Function

    ''' <summary>
    ''' Loads the header for this job into the single reused instance. Past the cut-off nothing is
    ''' read, and m_JobStagesHeader may stay Nothing.
    ''' </summary>
    Private Function ReadJobStagesHeader() As Boolean
        Dim RtnVal As Boolean = False

        If Date.Today < m_JSHCuttOff Then
            If m_JobStagesHeader Is Nothing Then m_JobStagesHeader = New clsJobStagesHeader

            ' The header's Load receives this object, so this runs only after the row's fields
            ' have been mapped.
            RtnVal = m_JobStagesHeader.Load(Me)
        Else
            'effectively, as if we'd read successfully
            RtnVal = True
        End If
        Return RtnVal
    End Function
#End Region

End Class
