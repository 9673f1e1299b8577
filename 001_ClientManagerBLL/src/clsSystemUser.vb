' Holds one SYS_USER row as an object that forms can bind to. The constructors and Load fill the
' fields through RowToClass. Property setters mark the object dirty, and most of them raise
' PropertyChanged, but only when no Load is running. Save writes changes back with an INSERT or an
' UPDATE, chosen by whether RefNo is still zero, and then inserts or updates the separate
' Sys_UserGroups row, tracked by m_UserGroupRefNo and m_GroupRefno. The Openspace password sits
' decrypted in memory and is written to an encrypted column through clsEncryptor, while login
' passwords are hashed by ResetPassword and checked by ValidatePassword.
Imports System.ComponentModel.DataAnnotations
Imports System.ComponentModel
Imports System.Data.Common
Imports System.Security.Cryptography
Imports System.Text
Imports DAC_DAL

''' <summary>
''' Maps to the SYS_USER table
''' </summary>
''' <remarks></remarks>
Public Class clsSystemUser
    Implements INotifyPropertyChanged

    ''' <summary>
    ''' Property notification event used to repopulate ListBoxes on forms
    ''' </summary>
    ''' <remarks></remarks>
    Public Event PropertyChanged(sender As System.Object, e As System.ComponentModel.PropertyChangedEventArgs) Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
#Region "Declarations"
    ''' <summary>
    ''' Primary key of the SYS_USER row. Zero means the user has never been inserted, and Save uses
    ''' that to choose InsertData over UpdateData. Only RowToClass and a successful InsertData
    ''' assign it.
    ''' </summary>
    Private m_RefNo As Long = 0
    Private m_CODE As String = String.Empty
    Private m_Name As String = String.Empty
    ''' <summary>
    ''' The stored login password as read from the row, trimmed. After ResetPassword it holds the
    ''' CreateHash256 result. No property exposes it, so only ResetPassword, ValidatePassword,
    ''' IsPasswordSet and the INSERT/UPDATE statements touch it.
    ''' </summary>
    Private m_Password As String = String.Empty
    ''' <summary>
    ''' Read from the password_encrypted column in RowToClass. ValidatePassword uses it to choose
    ''' between the clsEncryptor check and a plain string comparison.
    ''' </summary>
    Private m_bPasswordEncrypted As Boolean

    Private m_Supervisor As Boolean = False
    Private m_Partner As Boolean = False

    Private m_TypeOfBar As Long = 0
    Private m_Search As Long = 0

    Private m_Notes As Boolean = False
    ''' <summary>
    ''' A new object starts with 10, but RowToClass turns a NULL NoteNumber column into 0 rather
    ''' than back into 10.
    ''' </summary>
    Private m_NoteNumber As Long = 10

    ''' <summary>
    ''' A new user starts with "All" here and in m_StaffSetting. A loaded row with NULL in these
    ''' columns gives an empty string instead, which InsertData and UpdateData then write back as
    ''' DBNull.
    ''' </summary>
    Private m_Staff As String = "All"
    Private m_StaffSetting As String = "All"
    ''' <summary>
    ''' m_StaffType, m_SearchService, m_CommStaff, m_CommType, m_CommINOUT, m_TaskComplete,
    ''' m_TaskStatus and m_SignatureName have no public property. They only carry the loaded column
    ''' values through to the INSERT or UPDATE, so a save keeps whatever was read.
    ''' </summary>
    Private m_StaffType As String = String.Empty
    Private m_SearchService As String = String.Empty

    Private m_TaskList As Boolean = True
    Private m_CommStaff As String = String.Empty
    Private m_CommType As String = String.Empty
    Private m_CommINOUT As String = String.Empty
    Private m_DefaultComm As String = String.Empty
    Private m_DefaultCommINOUT As String = String.Empty
    Private m_DefaultCommStatus As String = String.Empty

    Private m_TaskComplete As Boolean = False
    Private m_Unit As String = String.Empty
    Private m_Time As Double = 0.0
    Private m_TaskStatus As String = String.Empty

    Private m_Signature As String = String.Empty
    Private m_JobTitle As String = String.Empty
    Private m_SignatureName As String = String.Empty
    Private m_OutlookName As String = String.Empty

    Private m_Grade_ID As Long = 0

    Private m_Print_Options As Boolean = False


    ' Not sure if these ar used
    Private m_UserGroupRefNo As Long = 0
    ''' <summary>
    ''' m_GroupRefno is the group the user belongs to. The field above it, m_UserGroupRefNo, is the
    ''' key of the linking Sys_UserGroups row, and a zero there makes Save insert a new linking row
    ''' instead of updating one.
    ''' </summary>
    Private m_GroupRefno As Long = 0
    ''' <summary>
    ''' Created once and never replaced. RowToClass and Save only call Load on it, so the Group
    ''' property always returns this same instance, refreshed in place when m_GroupRefno is
    ''' non-zero.
    ''' </summary>
    Private m_Group As New clsGroup

    ''' <summary>
    ''' Set by the setters and through the Dirty property, and cleared after a successful load,
    ''' insert or update. InsertData and UpdateData skip the database entirely while it is False.
    ''' </summary>
    Private m_Dirty As Boolean = False
    ''' <summary>
    ''' True only while Load runs, and reset in its Finally block. Any setter called in that window
    ''' stores the value without marking the object dirty or raising PropertyChanged. The DataRow
    ''' and code constructors call RowToClass without setting it, but RowToClass writes fields
    ''' directly, so they still do not dirty the object.
    ''' </summary>
    Private m_Loading As Boolean = False

    ''' <summary>
    ''' This and the two lists below are replaced wholesale by RefreshLists, not filled in place. A
    ''' caller that kept a reference from the properties before a reload still holds the old list.
    ''' </summary>
    Private m_ViewableUsers As New System.Collections.Generic.List(Of clsAllowedUser)

    Private m_ViewableDiaries As New System.Collections.Generic.List(Of UserDiaryICanSee)

    Private m_WhoCanViewMyDiary As New System.Collections.Generic.List(Of clsAllowedDiaryUser)

    ''' <summary>
    ''' Code and name as last read or written. UpdateData hands each pair to clsReflection alongside
    ''' the new value and then moves the snapshot forward, so the next update compares against what
    ''' was just saved.
    ''' </summary>
    Private m_oldcode As String = String.Empty
    Private m_oldname As String = String.Empty

    Private m_OpenspaceUsername As String = String.Empty
    ''' <summary>
    ''' Kept decrypted in memory. RowToClass reads it from encrypted_OS_password when that column is
    ''' not NULL, otherwise from the plain OpenspacePassword column.
    ''' </summary>
    Private m_OpenspacePassword As String = String.Empty
    ''' <summary>
    ''' Never read from or written to the database by this class. It lives only on the in-memory
    ''' object.
    ''' </summary>
    Private m_OpenspaceCredentialsValid As Boolean = False

    Private m_DayShift As Long = 0

    ''' <summary>
    ''' Used only in RowToClass's debug branch to decrypt the Openspace password. It is supplied by
    ''' the debug constructors or created by the DebugFlag setter.
    ''' </summary>
    Private m_oEncryptor As clsEncryptor
    ''' <summary>
    ''' Chooses which DecryptRijndael call RowToClass makes. It is set by the debug constructors and
    ''' by the DebugFlag property.
    ''' </summary>
    Private m_bDebugFlag As Boolean
#End Region
    ' -------------------------------------------


#Region "Properties"

    ''' <summary>
    ''' No setter. The value only changes through RowToClass or when InsertData stores the key of
    ''' the new row.
    ''' </summary>
    Public ReadOnly Property RefNo() As Long
        Get
            Return m_RefNo
        End Get
    End Property

    ''' <summary>
    ''' Read through DataAnnotations when IsValid calls ValidationHelper. With the attribute's
    ''' default settings an empty string fails as well as Nothing, so a blank code is reported as an
    ''' error.
    ''' </summary>
    <Required(ErrorMessage:="A code is required")>
    Public Property Code() As String
        Get
            Return m_CODE
        End Get
        Set(ByVal value As String)
            ' The setter writes only when the value differs, so assigning the current value
            ' neither dirties nor notifies. VB's string <> treats Nothing and "" as equal, so
            ' setting Code to Nothing while it holds "" does nothing at all.
            If m_CODE <> value Then
                m_CODE = value
                If Not m_Loading Then
                    m_Dirty = True
                    ' Only this setter and the Name, Supervisor, Partner, Unit, Time, Signature,
                    ' JobTitle, OutlookName and GradeID setters raise PropertyChanged. The rest of
                    ' the settable properties only set m_Dirty, so bound list boxes are not told
                    ' about them.
                    NotifyPropertyChanged("Code")
                End If
            End If
        End Set
    End Property

    <Required(ErrorMessage:="A name is required")>
    Public Property Name() As String
        Get
            Return m_Name
        End Get
        Set(ByVal value As String)
            If m_Name <> value Then
                m_Name = value
                If Not m_Loading Then
                    m_Dirty = True
                    NotifyPropertyChanged("Name")
                End If
            End If
        End Set
    End Property

    Public Property Supervisor() As Boolean
        Get
            Return m_Supervisor
        End Get
        Set(ByVal value As Boolean)
            If m_Supervisor <> value Then
                m_Supervisor = value
                If Not m_Loading Then
                    m_Dirty = True
                    NotifyPropertyChanged("Supervisor")
                End If
            End If
        End Set
    End Property

    Public Property Partner() As Boolean
        Get
            Return m_Partner
        End Get
        Set(ByVal value As Boolean)
            If m_Partner <> value Then
                m_Partner = value
                If Not m_Loading Then
                    m_Dirty = True
                    NotifyPropertyChanged("Partner")
                End If
            End If
        End Set
    End Property

    ''' <summary>
    ''' TypeOfBar marks the object dirty but raises no PropertyChanged, unlike Code and Name.
    ''' </summary>
    Public Property TypeOfBar() As Long
        Get
            Return m_TypeOfBar
        End Get
        Set(ByVal value As Long)
            If m_TypeOfBar <> value Then
                m_TypeOfBar = value
                If Not m_Loading Then
                    m_Dirty = True
                End If
            End If
        End Set
    End Property

    Public Property Search() As Long
        Get
            Return m_Search
        End Get
        Set(ByVal value As Long)
            If m_Search <> value Then
                m_Search = value
                If Not m_Loading Then
                    m_Dirty = True
                End If
            End If
        End Set
    End Property

    Public Property Notes() As Boolean
        Get
            Return m_Notes
        End Get
        Set(ByVal value As Boolean)
            If m_Notes <> value Then
                m_Notes = value
                If Not m_Loading Then
                    m_Dirty = True
                End If
            End If
        End Set
    End Property

    Public Property NoteNumber() As Long
        Get
            Return m_NoteNumber
        End Get
        Set(ByVal value As Long)
            If m_NoteNumber <> value Then
                m_NoteNumber = value
                If Not m_Loading Then
                    m_Dirty = True
                End If
            End If
        End Set
    End Property

    Public Property TaskList() As Boolean
        Get
            Return m_TaskList
        End Get
        Set(ByVal value As Boolean)
            If m_TaskList <> value Then
                m_TaskList = value
                If Not m_Loading Then
                    m_Dirty = True
                End If
            End If
        End Set
    End Property

    Public Property DefaultComm() As String
        Get
            Return m_DefaultComm
        End Get
        Set(ByVal value As String)
            If m_DefaultComm <> value Then
                m_DefaultComm = value
                If Not m_Loading Then
                    m_Dirty = True
                End If
            End If
        End Set
    End Property

    Public Property DefaultCommInOut() As String
        Get
            Return m_DefaultCommINOUT
        End Get
        Set(ByVal value As String)
            If m_DefaultCommINOUT <> value Then
                m_DefaultCommINOUT = value
                If Not m_Loading Then
                    m_Dirty = True
                End If
            End If
        End Set
    End Property

    Public Property DefaultCommStatus() As String
        Get
            Return m_DefaultCommStatus
        End Get
        Set(ByVal value As String)
            If m_DefaultCommStatus <> value Then
                m_DefaultCommStatus = value
                If Not m_Loading Then
                    m_Dirty = True
                End If
            End If
        End Set
    End Property

    Public Property Unit() As String
        Get
            Return m_Unit
        End Get
        Set(ByVal value As String)
            If m_Unit <> value Then
                m_Unit = value
                If Not m_Loading Then
                    m_Dirty = True
                    NotifyPropertyChanged("Unit")
                End If
            End If
        End Set
    End Property

    Public Property Time() As Double
        Get
            Return m_Time
        End Get
        Set(ByVal value As Double)
            ' Exact Double comparison, so a value that differs only in its last bits still counts
            ' as a change and dirties the object.
            If m_Time <> value Then
                m_Time = value
                If Not m_Loading Then
                    m_Dirty = True
                    NotifyPropertyChanged("Time")
                End If
            End If
        End Set
    End Property

    Public Property Signature() As String
        Get
            Return m_Signature
        End Get
        Set(ByVal value As String)
            If m_Signature <> value Then
                m_Signature = value
                If Not m_Loading Then
                    m_Dirty = True
                    NotifyPropertyChanged("Signature")
                End If
            End If
        End Set
    End Property

    Public Property JobTitle() As String
        Get
            Return m_JobTitle
        End Get
        Set(ByVal value As String)
            If m_JobTitle <> value Then
                m_JobTitle = value
                If Not m_Loading Then
                    m_Dirty = True
                    NotifyPropertyChanged("JobTitle")
                End If
            End If
        End Set
    End Property

    Public Property OutlookName() As String
        Get
            Return m_OutlookName
        End Get
        Set(ByVal value As String)
            If m_OutlookName <> value Then
                m_OutlookName = value
                If Not m_Loading Then
                    m_Dirty = True
                    NotifyPropertyChanged("OutlookName")
                End If
            End If
        End Set
    End Property

    Public Property GradeID() As Long
        Get
            Return m_Grade_ID
        End Get
        Set(ByVal value As Long)
            If m_Grade_ID <> value Then
                m_Grade_ID = value
                If Not m_Loading Then
                    m_Dirty = True
                    NotifyPropertyChanged("GradeID")
                End If
            End If
        End Set
    End Property

    Public Property Print_Options() As Boolean
        Get
            Return m_Print_Options
        End Get
        Set(ByVal value As Boolean)
            If m_Print_Options <> value Then
                m_Print_Options = value
                If Not m_Loading Then
                    m_Dirty = True
                End If
            End If
        End Set
    End Property

    ''' <summary>
    ''' Changes only the in-memory group key. Group is not reloaded here. Save writes the key into
    ''' Sys_UserGroups and then reloads Group from it.
    ''' </summary>
    Public Property GroupRefNo() As Long
        Get
            Return m_GroupRefno
        End Get
        Set(ByVal value As Long)
            If m_GroupRefno <> value Then
                m_GroupRefno = value
                If Not m_Loading Then
                    m_Dirty = True
                End If
            End If
        End Set
    End Property

    ''' <summary>
    ''' A plain flag with no checks. Setting True forces the next Save to write every column.
    ''' Setting False makes InsertData or UpdateData skip the write and return True, and Save then
    ''' still writes the timestamp and runs its group-row step.
    ''' </summary>
    Public Property Dirty() As Boolean
        Get
            Return m_Dirty
        End Get
        Set(ByVal value As Boolean)
            m_Dirty = value
        End Set
    End Property

    ''' <summary>
    ''' Always the same clsGroup instance, reloaded in place by RowToClass and Save.
    ''' </summary>
    Public ReadOnly Property Group() As clsGroup
        Get
            Return m_Group
        End Get
    End Property

    ''' <summary>
    ''' The current list built by the last RefreshLists call. Adding to it changes only memory,
    ''' since nothing in this class writes these lists back.
    ''' </summary>
    Public ReadOnly Property UserWhoseClientsICanSee() As System.Collections.Generic.List(Of clsAllowedUser)
        Get
            Return m_ViewableUsers
        End Get
    End Property

    Public ReadOnly Property UserWhoCanSeeMyDiary() As System.Collections.Generic.List(Of clsAllowedDiaryUser)
        Get
            Return m_WhoCanViewMyDiary
        End Get
    End Property

    Public ReadOnly Property DiariesICanSee() As System.Collections.Generic.List(Of UserDiaryICanSee)
        Get
            Return m_ViewableDiaries
        End Get
    End Property

    Public Property OpenspaceUsername() As String
        Get
            Return m_OpenspaceUsername
        End Get
        Set(value As String)
            If m_OpenspaceUsername <> value Then
                m_OpenspaceUsername = value
                If Not m_Loading Then
                    m_Dirty = True

                End If
            End If
        End Set
    End Property

    Public Property OpenspacePassword() As String
        Get
            Return m_OpenspacePassword
        End Get
        Set(value As String)
            If m_OpenspacePassword <> value Then
                m_OpenspacePassword = value
                If Not m_Loading Then
                    m_Dirty = True
                End If
            End If
        End Set
    End Property

    ''' <summary>
    ''' The setter marks the object dirty, but neither INSERT nor UPDATE includes this value, so it
    ''' does not survive a reload.
    ''' </summary>
    Public Property OpenspaceCredentialsValid() As Boolean
        Get
            Return m_OpenspaceCredentialsValid
        End Get
        Set(value As Boolean)
            If m_OpenspaceCredentialsValid <> value Then
                m_OpenspaceCredentialsValid = value
                If Not m_Loading Then
                    m_Dirty = True
                End If
            End If
        End Set
    End Property


    ''' <summary>
    ''' The stored value is read only when the row has a DayShift column, and both INSERT and UPDATE
    ''' write it.
    ''' </summary>
    Public Property DayShift() As Long
        Get
            Return m_DayShift
        End Get
        Set(value As Long)
            If m_DayShift <> value Then
                m_DayShift = value
                If Not m_Loading Then
                    m_Dirty = True
                End If
            End If
        End Set
    End Property

    ' New: Add DebugFlag flag
    ' Need to pass in a working encryption object if in debug mode.
    ' An object needs to be passed in, not new'd up, as the enryption class will try
    ' to open a form there is no access to, if this class new's the object up
    Public Property DebugFlag() As Boolean
        Get
            Return m_bDebugFlag
        End Get
        Set(value As Boolean)
            ' The flag alone decides which decryption call RowToClass makes on the next load.
            ' Nothing already loaded is re-decrypted.
            m_bDebugFlag = value

            ' A default encryptor is created only when none exists, so one handed to a debug
            ' constructor is kept. Turning the flag off leaves the object in place, and RowToClass
            ' then simply ignores it.
            If m_oEncryptor Is Nothing Then
                m_oEncryptor = New clsEncryptor()
            End If
        End Set
    End Property

#End Region ' Properties

#Region "Constructors"
    ''' <summary>
    ''' Leaves every field at its declared default with RefNo 0, so the first Save takes the
    ''' InsertData path.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub

    ' New: For debugging only. 
    Public Sub New(oCrypt As clsEncryptor)
        MyBase.New()
        ' The flag and the encryptor are set before anything is read, so a later Load on this
        ' object decrypts through the injected encryptor.
        m_bDebugFlag = True
        m_oEncryptor = oCrypt

    End Sub

    Sub New(ByVal pRefNo As Long)
        MyBase.New()
        ' Zero skips the database and gives a blank new user. For a non-zero key, Load's Boolean
        ' result is ignored, so a key with no row also leaves a blank object whose RefNo is still
        ' 0.
        If pRefNo <> 0 Then
            Load(pRefNo)
        End If
    End Sub

    Sub New(ByVal pDatarow As DataRow)
        MyBase.New()
        If Not pDatarow Is Nothing Then
            ' RowToClass either returns True or throws, so this test only matters as a guard.
            ' Fields are written directly, so the row never marks the object dirty, and clearing
            ' m_Dirty keeps that explicit.
            If RowToClass(pDatarow) Then
                m_Dirty = False
            End If
        End If
    End Sub

    Sub New(ByVal pDatarow As DataRow, ByVal oCrpyt As clsEncryptor)
        MyBase.New()
        m_bDebugFlag = True
        ' The flag and the encryptor must be set before RowToClass runs, because that is where the
        ' encrypted Openspace password is decrypted with the injected object.
        m_oEncryptor = oCrpyt
        If Not pDatarow Is Nothing Then
            If RowToClass(pDatarow) Then
                m_Dirty = False
            End If
        End If
    End Sub

    Sub New(ByVal sCode As String)
        MyBase.New()

        Dim sSQl As String

        'check database for record matching sQualifier & sValue
        sSQl = "SELECT * FROM SYS_USER WHERE code = '" & Replace(sCode, "'", "''") & "' "

        ' The single quotes in the code are doubled, so a code such as AB'C becomes the literal
        ' 'AB''C' inside the query. The plain SELECT returns SYS_USER columns only, so RowToClass
        ' takes its unqualified RefNo branch and fetches the group through get_sys_UserGroups.
        Try
            Dim dt As DataTable = Dac.ExecDataReader(sSQl, False)
            If dt.Rows.Count > 0 Then
                Dim dr As DataRow
                ' Every matching row goes through RowToClass in turn, so with duplicate codes the
                ' last row read wins. With no match the object stays blank with RefNo 0.
                For i As Integer = 0 To dt.Rows.Count - 1
                    dr = dt.Rows(i)
                    If RowToClass(dr) Then
                        m_Dirty = False
                    End If
                Next
            End If

        Catch ex As Exception
            ' A bare Throw rethrows the original exception with its stack unchanged. The Try adds
            ' no handling of its own.
            Throw
        End Try

    End Sub
#End Region ' Constructors

#Region "Methods"

    Public Function Load(ByVal RefNo As Long) As Boolean
        Dim bOK As Boolean = False
        Dim sSQL As New Text.StringBuilder
        Dim dt As DataTable
        Dim dr As DataRow

        ' Set before the query and cleared in Finally, so even a failed query or a throwing
        ' RowToClass leaves the setters back in normal mode.
        m_Loading = True
        Try
            sSQL.Append("SELECT SYS_USER.*, Sys_UserGroups.* ")
            sSQL.Append("FROM SYS_USER ")
            ' LEFT JOIN keeps a user who has no group row. Those group columns then come back NULL
            ' and RowToClass turns them into zero. RowToClass looks for table-qualified column
            ' names to tell this joined shape from a plain SYS_USER row.
            sSQL.Append("LEFT JOIN Sys_UserGroups ON SYS_USER.REFNO = Sys_UserGroups.UserRefNo ")
            ' RefNo is a Long, so it is formatted straight into the text without quoting. For
            ' example, 42 produces WHERE (((SYS_USER.REFNO)=42)).
            sSQL.AppendFormat("WHERE (((SYS_USER.REFNO)={0}))", RefNo)
            dt = Dac.ExecDataReader(sSQL.ToString, False)
            ' The row count is converted to Boolean, so any non-zero count is True. Only the first
            ' row is used, so a user linked to several groups picks up only the first joined row's
            ' group.
            If dt.Rows.Count Then
                dr = dt.Rows(0)
                If RowToClass(dr) Then
                    bOK = True
                    m_Dirty = False
                End If
            End If
        Finally
            m_Loading = False
        End Try
        ' False only when no row matched. In that case no field has been touched and the dirty
        ' flag keeps its previous value.
        Return bOK
    End Function

    ''' <summary>
    ''' Copies one row into the fields directly, bypassing the setters, so no dirty flag and no
    ''' events. The Catch sets False and then rethrows, so a caller sees either True or an
    ''' exception, never a False return.
    ''' </summary>
    Private Function RowToClass(ByVal DR As DataRow) As Boolean
        Dim bOK As Boolean = False

        Try
            If DR.Table.Columns.Contains("SYS_User.RefNo") Then
                ' IIf evaluates both arguments and returns Object, and the assignment converts it
                ' to the field's type. Reading a DBNull cell in the unused branch does not throw,
                ' so that is harmless here, but a non-numeric value would fail at the conversion.
                m_RefNo = IIf(DR("SYS_User.RefNo").Equals(DBNull.Value), 0, DR("SYS_User.RefNo"))
            Else
                m_RefNo = IIf(DR("RefNo").Equals(DBNull.Value), 0, DR("RefNo"))
            End If
            m_CODE = IIf(DR("CODE").Equals(DBNull.Value), String.Empty, DR("CODE"))
            ' Snapshots taken at load time. UpdateData later passes them to clsReflection as the
            ' previous code and name.
            m_oldcode = m_CODE
            m_Name = IIf(DR("Name").Equals(DBNull.Value), String.Empty, DR("Name"))
            m_oldname = m_Name
            ' Trimmed so padding on a fixed-width column does not take part in the comparison in
            ' ValidatePassword.
            m_Password = IIf(DR("Password").Equals(DBNull.Value), String.Empty, DR("Password")).ToString.Trim
            m_bPasswordEncrypted = IIf(DR("password_encrypted").Equals(DBNull.Value), False, DR("password_encrypted"))
            m_Supervisor = IIf(DR("Supervisor").Equals(DBNull.Value), False, DR("Supervisor"))
            m_Partner = IIf(DR("Partner").Equals(DBNull.Value), False, DR("Partner"))
            m_TypeOfBar = IIf(DR("TypeOfBar").Equals(DBNull.Value), 0, DR("TypeOfBar"))
            m_Search = IIf(DR("Search").Equals(DBNull.Value), 0, DR("Search"))
            m_Notes = IIf(DR("Notes").Equals(DBNull.Value), False, DR("Notes"))
            ' A NULL column gives 0 here, not the declared default of 10.
            m_NoteNumber = IIf(DR("NoteNumber").Equals(DBNull.Value), 0, DR("NoteNumber"))
            m_Staff = IIf(DR("Staff").Equals(DBNull.Value), String.Empty, DR("Staff"))
            m_StaffSetting = IIf(DR("StaffSetting").Equals(DBNull.Value), String.Empty, DR("StaffSetting"))
            m_StaffType = IIf(DR("StaffType").Equals(DBNull.Value), String.Empty, DR("StaffType"))
            m_SearchService = IIf(DR("SearchService").Equals(DBNull.Value), String.Empty, DR("SearchService"))
            m_TaskList = IIf(DR("TaskList").Equals(DBNull.Value), False, DR("TaskList"))
            m_CommStaff = IIf(DR("CommStaff").Equals(DBNull.Value), String.Empty, DR("CommStaff"))
            m_CommType = IIf(DR("CommType").Equals(DBNull.Value), String.Empty, DR("CommType"))
            m_CommINOUT = IIf(DR("CommInOut").Equals(DBNull.Value), String.Empty, DR("CommInOut"))
            m_DefaultComm = IIf(DR("DefaultComm").Equals(DBNull.Value), String.Empty, DR("DefaultComm"))
            ' The null test uses DefaultCommInOut and the read uses DefaultCommINOUT. DataRow
            ' lookup by name falls back to a case-insensitive match when no exact-case column
            ' exists, so both reach the same column.
            m_DefaultCommINOUT = IIf(DR("DefaultCommInOut").Equals(DBNull.Value), String.Empty, DR("DefaultCommINOUT"))
            m_DefaultCommStatus = IIf(DR("DefaultCommStatus").Equals(DBNull.Value), String.Empty, DR("DefaultCommStatus"))
            m_TaskComplete = IIf(DR("TaskComplete").Equals(DBNull.Value), False, DR("TaskComplete"))
            m_Unit = IIf(DR("Unit").Equals(DBNull.Value), String.Empty, DR("Unit"))
            m_Time = IIf(DR("Time").Equals(DBNull.Value), 0.0, DR("Time"))
            m_TaskStatus = IIf(DR("TaskStatus").Equals(DBNull.Value), String.Empty, DR("TaskStatus"))

            m_Signature = IIf(DR("Signature").Equals(DBNull.Value), String.Empty, DR("Signature"))
            m_JobTitle = IIf(DR("JobTitle").Equals(DBNull.Value), String.Empty, DR("JobTitle"))
            m_SignatureName = IIf(DR("SignatureName").Equals(DBNull.Value), String.Empty, DR("SignatureName"))
            m_OutlookName = IIf(DR("OutlookName").Equals(DBNull.Value), String.Empty, DR("OutlookName"))

            m_Grade_ID = IIf(DR("Grade_ID").Equals(DBNull.Value), 0, DR("Grade_ID"))

            m_Print_Options = IIf(DR("Print_Options").Equals(DBNull.Value), False, DR("Print_Options"))

            ' Added openspace access credentials (for annoying SSO logins)
            m_OpenspaceUsername = NzString(DR("OpenspaceUsername"), "")

            ' The encrypted column takes precedence. The plain OpenspacePassword column is read
            ' only when encrypted_OS_password is NULL, and UpdateEncryptedPassword blanks that
            ' plain column once an encrypted copy is written.
            If IsDBNull(DR("encrypted_OS_password")) Then
                m_OpenspacePassword = NzString(DR("OpenspacePassword"), "")
            Else
                ' New: If debugging, pass in the test enryptor objecct and use that, else default to using the app's working folder
                If m_bDebugFlag Then
                    ' In debug mode the encryptor injected through a constructor or DebugFlag is
                    ' passed in. The other branch calls the overload that takes no encryptor.
                    m_OpenspacePassword = clsEncryptor.DecryptRijndael(NzString(DR("encrypted_OS_password"), ""), m_oEncryptor)
                Else
                    m_OpenspacePassword = clsEncryptor.DecryptRijndael(NzString(DR("encrypted_OS_password"), ""))
                End If
            End If

            ' A joined row from Load carries the group columns with it. Any other row shape leads
            ' to a separate query by m_RefNo, which is why the key has to be set at the top of
            ' this method first.
            If DR.Table.Columns.Contains("sys_UserGROUPs.RefNo") Then
                ' The check looks for sys_UserGROUPs.RefNo while the read uses
                ' sys_UserGROUPS.RefNo. The case-insensitive name lookup resolves both to the same
                ' column.
                m_UserGroupRefNo = IIf(DR("sys_UserGROUPs.RefNo").Equals(DBNull.Value), 0, DR("sys_UserGROUPS.RefNo"))

                If DR.Table.Columns.Contains("GroupRefNo") Then
                    m_GroupRefno = IIf(DR("GroupRefNo").Equals(DBNull.Value), 0, DR("GroupRefNo"))
                End If
            Else
                get_sys_UserGroups()
            End If

            If DR.Table.Columns.Contains("DayShift") Then
                ' Optional column. When it is absent, m_DayShift keeps whatever value it already
                ' had, which is 0 on a new object.
                m_DayShift = NzLong(DR("DayShift"), 0)
            End If

            If m_GroupRefno <> 0 Then
                ' Only a non-zero key reloads the group. With no group, m_Group keeps whatever it
                ' last held.
                m_Group.Load(m_GroupRefno)
            End If

            ' Runs last because the options manager receives Me and presumably relies on the key
            ' and group just loaded.
            RefreshLists()

            bOK = True

        Catch ex As Exception
            bOK = False
            Throw
        End Try

        Return bOK
    End Function

    ''' <summary>
    ''' Some properties (such as the list of users whose clients this user can see) are actually stored in database tables
    ''' that are not part pf the SYS_User table. To keep these properties interfaces consistent with the rest, we load up their
    ''' values from the lookup tables here. This avoids the need to write access methods to get at them at the top level, like
    ''' clsSysmac has to. 
    ''' </summary>
    ''' <remarks></remarks>
    Public Function RefreshLists()
        ' Each call assigns a fresh list returned by clsOptionsManager, dropping the previous
        ' instances. Call it again after changing the underlying tables to see the change here.
        m_ViewableUsers = clsOptionsManager.GetAllowedUsersList(Me)
        m_ViewableDiaries = clsOptionsManager.GetDiariesICanView(Me)
        m_WhoCanViewMyDiary = clsOptionsManager.GetAllowedDiaryUserList(Me)
    End Function

    Public Function Save() As Boolean
        Dim bOK As Boolean = False

        ' A zero key means the row does not exist yet. For example, after New() RefNo is 0, so
        ' this goes to InsertData, which stores the new key.
        If m_RefNo <> 0 Then
            bOK = UpdateData()
        Else
            bOK = InsertData()
        End If

        If bOK Then
            ' The users timestamp is written after every successful Save, even when the dirty flag
            ' made the insert or update a no-op.
            clsSystemManager.WriteTimestamp(eTimeStampColumn.Users)
            ' A linking row that is already known gets its GroupRefNo updated. Otherwise a new
            ' Sys_UserGroups row is inserted, and its returned key becomes m_UserGroupRefNo, so
            ' the next Save updates it instead.
            If m_UserGroupRefNo <> 0 Then
                UpdateUserGroup()
            Else
                InsertUserGroup()
            End If

            If m_GroupRefno <> 0 Then
                ' Reloads Group so it matches the key that was just written.
                m_Group.Load(m_GroupRefno)
            End If


        End If
        Return bOK
    End Function

    ''' <summary>
    ''' Builds a parameterised INSERT with the column list and VALUES list side by side. The
    ''' Openspace password is encrypted first so that the array can be sized before any parameter is
    ''' filled.
    ''' </summary>
    Private Function InsertData() As Boolean

        Dim bOK As Boolean = False
        Dim sSQL As New Text.StringBuilder
        Dim sSQLValues As New Text.StringBuilder
        Dim oParams() As DbParameter
        Dim iResult As Long = 0
        Dim bIsEncryptedOK As Boolean
        Dim encryptedOSPassword As String = ""

        Try
            ' ---------------------------------------------
            ' New: Check if password can be encrypted... cannot do this if no password yet
            ' ---------------------------------------------
            bIsEncryptedOK = clsEncryptor.EncryptRijndael(m_OpenspacePassword, encryptedOSPassword)

            ' Only want to write out to the sql if there is a reason... reduces the need to resize the params array if no encryption is possible
            If bIsEncryptedOK = True Then
                ' ReDim (33) gives 34 slots, indices 0 to 33. Slot 33 exists only when encryption
                ' succeeded. Without it the array has 33 slots, 0 to 32, which exactly fits the
                ' always-present parameters.
                ReDim Preserve oParams(33)
            Else
                ReDim Preserve oParams(32)
            End If
            ' ---------------------------------------------

            ' Continue with Save only if object has been changed by user
            If m_Dirty Then

                ' Columns and placeholders are appended in the same order as the array indexes.
                ' Keeping the three aligned matters whenever the provider binds parameters by
                ' position rather than by name.
                sSQL.Append("INSERT INTO SYS_USER (")
                sSQLValues.Append("VALUES(")

                sSQL.Append("CODE,")
                sSQLValues.Append("@CODE,")
                ' Empty strings are stored as DBNull. The same rule applies to every string column
                ' below except OpenspaceUsername, which is always sent as its string value.
                If String.IsNullOrEmpty(m_CODE) Then
                    oParams(0) = Dac.Parameter("@CODE", DBNull.Value)
                Else
                    oParams(0) = Dac.Parameter("@CODE", m_CODE)
                End If

                sSQL.Append("NAME,")
                sSQLValues.Append("@NAME,")
                If String.IsNullOrEmpty(m_Name) Then
                    oParams(1) = Dac.Parameter("@NAME", DBNull.Value)
                Else
                    oParams(1) = Dac.Parameter("@NAME", m_Name)
                End If

                sSQL.Append("[PASSWORD],")
                sSQLValues.Append("@PWD,")
                If String.IsNullOrEmpty(m_Password) Then
                    oParams(2) = Dac.Parameter("@PWD", DBNull.Value)
                Else
                    oParams(2) = Dac.Parameter("@PWD", m_Password)
                End If

                sSQL.Append("SUPERVISOR,")
                sSQLValues.Append("@SUPER,")
                ' Boolean and numeric fields are always sent as values, never as NULL.
                oParams(3) = Dac.Parameter("@SUPER", m_Supervisor)

                sSQL.Append("PARTNER,")
                sSQLValues.Append("@PARTNER,")
                oParams(4) = Dac.Parameter("@PARTNER", m_Partner)

                sSQL.Append("[TypeOfBar],")
                sSQLValues.Append("@TOB,")
                oParams(5) = Dac.Parameter("@TOB", m_TypeOfBar)

                sSQL.Append("[Search],")
                sSQLValues.Append("@Search,")
                oParams(6) = Dac.Parameter("@Search", m_Search)

                sSQL.Append("[Notes],")
                sSQLValues.Append("@NOTES,")
                oParams(7) = Dac.Parameter("@NOTES", m_Notes)

                sSQL.Append("[NoteNumber],")
                sSQLValues.Append("@NNumber,")
                oParams(8) = Dac.Parameter("@NNumber", m_NoteNumber)

                sSQL.Append("[Staff],")
                sSQLValues.Append("@Staff,")
                If String.IsNullOrEmpty(m_Staff) Then
                    oParams(9) = Dac.Parameter("@Staff", DBNull.Value)
                Else
                    oParams(9) = Dac.Parameter("@Staff", m_Staff)
                End If

                sSQL.Append("[StaffSetting],")
                sSQLValues.Append("@StaffSet,")
                If String.IsNullOrEmpty(m_StaffSetting) Then
                    oParams(10) = Dac.Parameter("@StaffSet", DBNull.Value)
                Else
                    oParams(10) = Dac.Parameter("@StaffSet", m_StaffSetting)
                End If

                sSQL.Append("[StaffType],")
                sSQLValues.Append("@StaffType,")
                If String.IsNullOrEmpty(m_StaffType) Then
                    oParams(11) = Dac.Parameter("@StaffType", DBNull.Value)
                Else
                    oParams(11) = Dac.Parameter("@StaffType", m_StaffType)
                End If

                sSQL.Append("[SearchService],")
                sSQLValues.Append("@SearchServ,")
                If String.IsNullOrEmpty(m_SearchService) Then
                    oParams(12) = Dac.Parameter("@SearchServ", DBNull.Value)
                Else
                    oParams(12) = Dac.Parameter("@SearchServ", m_SearchService)
                End If

                sSQL.Append("[TaskList],")
                sSQLValues.Append("@TaskList,")
                oParams(13) = Dac.Parameter("@TaskList", m_TaskList)

                sSQL.Append("[CommStaff],")
                sSQLValues.Append("@CommStaff,")
                If String.IsNullOrEmpty(m_CommStaff) Then
                    oParams(14) = Dac.Parameter("@CommStaff", DBNull.Value)
                Else
                    oParams(14) = Dac.Parameter("@CommStaff", m_CommStaff)
                End If

                sSQL.Append("[CommType],")
                sSQLValues.Append("@CommType,")
                If String.IsNullOrEmpty(m_CommType) Then
                    oParams(15) = Dac.Parameter("@CommType", DBNull.Value)
                Else
                    oParams(15) = Dac.Parameter("@CommType", m_CommType)
                End If

                sSQL.Append("[CommInOut],")
                sSQLValues.Append("@CommInOut,")
                If String.IsNullOrEmpty(m_CommINOUT) Then
                    oParams(16) = Dac.Parameter("@CommInOut", DBNull.Value)
                Else
                    oParams(16) = Dac.Parameter("@CommInOut", m_CommINOUT)
                End If

                sSQL.Append("[DefaultComm],")
                sSQLValues.Append("@DefaultComm,")
                If String.IsNullOrEmpty(m_DefaultComm) Then
                    oParams(17) = Dac.Parameter("@DefaultComm", DBNull.Value)
                Else
                    oParams(17) = Dac.Parameter("@DefaultComm", m_DefaultComm)
                End If

                sSQL.Append("[DefaultCommInOut],")
                sSQLValues.Append("@DefaultCommInOut,")
                If String.IsNullOrEmpty(m_DefaultCommINOUT) Then
                    oParams(18) = Dac.Parameter("@DefaultCommInOut", DBNull.Value)
                Else
                    oParams(18) = Dac.Parameter("@DefaultCommInOut", m_DefaultCommINOUT)
                End If

                sSQL.Append("[DefaultCommStatus],")
                sSQLValues.Append("@DefaultCommStatus,")
                If String.IsNullOrEmpty(m_DefaultCommStatus) Then
                    oParams(19) = Dac.Parameter("@DefaultCommStatus", DBNull.Value)
                Else
                    oParams(19) = Dac.Parameter("@DefaultCommStatus", m_DefaultCommStatus)
                End If

                sSQL.Append("[TaskComplete],")
                sSQLValues.Append("@TaskComp,")
                oParams(20) = Dac.Parameter("@TaskComp", m_TaskComplete)

                sSQL.Append("[Unit],")
                sSQLValues.Append("@Unit,")
                If String.IsNullOrEmpty(m_Unit) Then
                    oParams(21) = Dac.Parameter("@Unit", DBNull.Value)
                Else
                    oParams(21) = Dac.Parameter("@Unit", m_Unit)
                End If

                sSQL.Append("[Time],")
                sSQLValues.Append("@TIME,")
                ' Time is sent as the Double held in memory, defaulting to 0.0 for a new user.
                oParams(22) = Dac.Parameter("@TIME", m_Time)

                sSQL.Append("[TaskStatus],")
                sSQLValues.Append("@TaskStatus,")
                If String.IsNullOrEmpty(m_TaskStatus) Then
                    oParams(23) = Dac.Parameter("@TaskStatus", DBNull.Value)
                Else
                    oParams(23) = Dac.Parameter("@TaskStatus", m_TaskStatus)
                End If

                sSQL.Append("[Signature],")
                sSQLValues.Append("@Signature,")
                If String.IsNullOrEmpty(m_Signature) Then
                    oParams(24) = Dac.Parameter("@Signature", DBNull.Value)
                Else
                    oParams(24) = Dac.Parameter("@Signature", m_Signature)
                End If

                sSQL.Append("[JobTitle],")
                sSQLValues.Append("@JobTitle,")
                If String.IsNullOrEmpty(m_JobTitle) Then
                    oParams(25) = Dac.Parameter("@JobTitle", DBNull.Value)
                Else
                    oParams(25) = Dac.Parameter("@JobTitle", m_JobTitle)
                End If

                sSQL.Append("[SignatureName],")
                sSQLValues.Append("@SignatureName,")
                If String.IsNullOrEmpty(m_SignatureName) Then
                    oParams(26) = Dac.Parameter("@SignatureName", DBNull.Value)
                Else
                    oParams(26) = Dac.Parameter("@SignatureName", m_SignatureName)
                End If

                sSQL.Append("[OutlookName],")
                sSQLValues.Append("@OutlookName,")
                If String.IsNullOrEmpty(m_OutlookName) Then
                    oParams(27) = Dac.Parameter("@OutlookName", DBNull.Value)
                Else
                    oParams(27) = Dac.Parameter("@OutlookName", m_OutlookName)
                End If

                sSQL.Append("[Grade_ID],")
                sSQLValues.Append("@GradeID,")
                oParams(28) = Dac.Parameter("@GradeID", m_Grade_ID)

                sSQL.Append("[Print_Options],")
                sSQLValues.Append("@PRINTO,")
                oParams(29) = Dac.Parameter("@PRINTO", m_Print_Options)

                ' The trailing space before the next column name is harmless inside the column
                ' list.
                sSQL.Append("[DayShift], ")
                sSQLValues.Append("@DSHIFT, ")
                oParams(30) = Dac.Parameter("@DSHIFT", m_DayShift)

                sSQL.Append("[OpenspaceUsername],")
                sSQLValues.Append("@OSUser,")
                oParams(31) = Dac.Parameter("@OSUser", m_OpenspaceUsername)

                ' New: encrytped os password 
                sSQL.Append("[password_notset]")
                ' Every new user is inserted with password_notset True. ClearResetPassword is what
                ' later sets it back to 0.
                sSQLValues.Append("@PwdReset")
                oParams(32) = Dac.Parameter("@PwdReset", True)

                ' The closing parentheses are added here because the list may end with or without
                ' the encrypted password column.
                If bIsEncryptedOK Then

                    ' Column, parameter and placeholder are all added together, so slot 33 is
                    ' filled only in the case where it was allocated.
                    sSQL.Append(",[encrypted_OS_password])")
                    oParams(33) = Dac.Parameter("@OSPassNew", encryptedOSPassword)
                    sSQLValues.Append(",@OSPassNew)")
                Else
                    sSQL.Append(")")
                    sSQLValues.Append(")")
                End If

                ' The finished statement reads INSERT INTO SYS_USER (…) VALUES(…) with both lists
                ' in the same order.
                sSQL.Append(sSQLValues.ToString)

                iResult = Dac.ExecNonQueryParam(sSQL.ToString, oParams)
                ' A non-zero result is stored as the new RefNo. Zero leaves bOK False and the
                ' object still dirty, so Save skips the timestamp and group steps.
                If iResult <> 0 Then
                    m_RefNo = iResult
                    bOK = True
                    m_Dirty = False
                End If
            Else
                ' Nothing changed, so success is reported without a database call.
                bOK = True
            End If

        Catch ex As Exception
            bOK = False
            Throw
        End Try
        Return bOK
    End Function

    ''' <summary>
    ''' Writes every column back by RefNo, including unchanged ones. Code and name changes are
    ''' passed on to clsReflection, then the encrypted Openspace password is written separately.
    ''' </summary>
    Public Function UpdateData() As Boolean
        Dim bOK As Boolean = False
        Dim sSQL As New Text.StringBuilder

        Try
            ' Continue with Save only if object has been changed by user
            If m_Dirty Then

                ' 33 slots, indices 0 to 32. The order differs from InsertData (JobTitle is at 24
                ' and Signature at 30), but it matches the placeholder order of this UPDATE.
                Dim oParams(32) As DbParameter

                sSQL.Append("UPDATE SYS_USER SET ")

                sSQL.Append("CODE = @CODE,")
                If String.IsNullOrEmpty(m_CODE) Then
                    oParams(0) = Dac.Parameter("@CODE", DBNull.Value)
                Else
                    oParams(0) = Dac.Parameter("@CODE", m_CODE)
                End If

                sSQL.Append("NAME = @NAME,")
                If String.IsNullOrEmpty(m_Name) Then
                    oParams(1) = Dac.Parameter("@NAME", DBNull.Value)
                Else
                    oParams(1) = Dac.Parameter("@NAME", m_Name)
                End If

                sSQL.Append("[PASSWORD] = @PWD,")
                If String.IsNullOrEmpty(m_Password) Then
                    oParams(2) = Dac.Parameter("@PWD", DBNull.Value)
                Else
                    oParams(2) = Dac.Parameter("@PWD", m_Password)
                End If

                sSQL.Append("SUPERVISOR = @SUPER,")
                oParams(3) = Dac.Parameter("@SUPER", m_Supervisor)

                sSQL.Append("PARTNER = @PARTNER,")
                oParams(4) = Dac.Parameter("@PARTNER", m_Partner)

                sSQL.Append("[TypeOfBar] = @TOB,")
                oParams(5) = Dac.Parameter("@TOB", m_TypeOfBar)

                sSQL.Append("[Search] = @Search,")
                oParams(6) = Dac.Parameter("@Search", m_Search)

                sSQL.Append("[Notes] = @NOTES,")
                oParams(7) = Dac.Parameter("@NOTES", m_Notes)

                sSQL.Append("[NoteNumber] = @NNumber,")
                oParams(8) = Dac.Parameter("@NNumber", m_NoteNumber)

                sSQL.Append("[Staff] = @Staff,")
                If String.IsNullOrEmpty(m_Staff) Then
                    oParams(9) = Dac.Parameter("@Staff", DBNull.Value)
                Else
                    oParams(9) = Dac.Parameter("@Staff", m_Staff)
                End If

                sSQL.Append("[StaffSetting] = @StaffSet,")
                If String.IsNullOrEmpty(m_StaffSetting) Then
                    oParams(10) = Dac.Parameter("@StaffSet", DBNull.Value)
                Else
                    oParams(10) = Dac.Parameter("@StaffSet", m_StaffSetting)
                End If

                sSQL.Append("[StaffType] = @StaffType,")
                If String.IsNullOrEmpty(m_StaffType) Then
                    oParams(11) = Dac.Parameter("@StaffType", DBNull.Value)
                Else
                    oParams(11) = Dac.Parameter("@StaffType", m_StaffType)
                End If

                sSQL.Append("[SearchService] = @SearchServ,")
                If String.IsNullOrEmpty(m_SearchService) Then
                    oParams(12) = Dac.Parameter("@SearchServ", DBNull.Value)
                Else
                    oParams(12) = Dac.Parameter("@SearchServ", m_SearchService)
                End If

                sSQL.Append("[TaskList] = @TaskList,")
                oParams(13) = Dac.Parameter("@TaskList", m_TaskList)

                sSQL.Append("[CommStaff] = @CommStaff,")
                If String.IsNullOrEmpty(m_CommStaff) Then
                    oParams(14) = Dac.Parameter("@CommStaff", DBNull.Value)
                Else
                    oParams(14) = Dac.Parameter("@CommStaff", m_CommStaff)
                End If

                sSQL.Append("[CommType] = @CommType,")
                If String.IsNullOrEmpty(m_CommType) Then
                    oParams(15) = Dac.Parameter("@CommType", DBNull.Value)
                Else
                    oParams(15) = Dac.Parameter("@CommType", m_CommType)
                End If

                sSQL.Append("[CommInOut] = @CommInOut,")
                If String.IsNullOrEmpty(m_CommINOUT) Then
                    oParams(16) = Dac.Parameter("@CommInOut", DBNull.Value)
                Else
                    oParams(16) = Dac.Parameter("@CommInOut", m_CommINOUT)
                End If

                sSQL.Append("[DefaultComm] = @DefaultComm,")
                If String.IsNullOrEmpty(m_DefaultComm) Then
                    oParams(17) = Dac.Parameter("@DefaultComm", DBNull.Value)
                Else
                    oParams(17) = Dac.Parameter("@DefaultComm", m_DefaultComm)
                End If

                sSQL.Append("[DefaultCommInOut] = @DefaultCommInOut,")
                If String.IsNullOrEmpty(m_DefaultCommINOUT) Then
                    oParams(18) = Dac.Parameter("@DefaultCommInOut", DBNull.Value)
                Else
                    oParams(18) = Dac.Parameter("@DefaultCommInOut", m_DefaultCommINOUT)
                End If

                sSQL.Append("[DefaultCommStatus] = @DefaultCommStatus,")
                If String.IsNullOrEmpty(m_DefaultCommStatus) Then
                    oParams(19) = Dac.Parameter("@DefaultCommStatus", DBNull.Value)
                Else
                    oParams(19) = Dac.Parameter("@DefaultCommStatus", m_DefaultCommStatus)
                End If

                sSQL.Append("[TaskComplete] = @TaskComp,")
                oParams(20) = Dac.Parameter("@TaskComp", m_TaskComplete)

                sSQL.Append("[Unit] = @Unit,")
                If String.IsNullOrEmpty(m_Unit) Then
                    oParams(21) = Dac.Parameter("@Unit", DBNull.Value)
                Else
                    oParams(21) = Dac.Parameter("@Unit", m_Unit)
                End If

                sSQL.Append("[Time] = @TIME,")
                oParams(22) = Dac.Parameter("@TIME", m_Time)

                sSQL.Append("[TaskStatus] = @TaskStatus,")
                If String.IsNullOrEmpty(m_TaskStatus) Then
                    oParams(23) = Dac.Parameter("@TaskStatus", DBNull.Value)
                Else
                    oParams(23) = Dac.Parameter("@TaskStatus", m_TaskStatus)
                End If

                sSQL.Append("[JobTitle] = @JobTitle,")
                If String.IsNullOrEmpty(m_JobTitle) Then
                    oParams(24) = Dac.Parameter("@JobTitle", DBNull.Value)
                Else
                    oParams(24) = Dac.Parameter("@JobTitle", m_JobTitle)
                End If

                sSQL.Append("[OutlookName] = @OutlookName,")
                If String.IsNullOrEmpty(m_OutlookName) Then
                    oParams(25) = Dac.Parameter("@OutlookName", DBNull.Value)
                Else
                    oParams(25) = Dac.Parameter("@OutlookName", m_OutlookName)
                End If

                sSQL.Append("[Grade_ID] = @GradeID,")
                oParams(26) = Dac.Parameter("@GradeID", m_Grade_ID)

                sSQL.Append("[Print_Options] = @PRINTO, ")
                oParams(27) = Dac.Parameter("@PRINTO", m_Print_Options)

                sSQL.Append("[DayShift] = @DSHIFT, ")
                oParams(28) = Dac.Parameter("@DSHIFT", m_DayShift)

                sSQL.Append("[OpenspaceUsername] = @OSUser,")
                oParams(29) = Dac.Parameter("@OSUser", m_OpenspaceUsername)

                sSQL.Append("[Signature] = @Signature,")
                If String.IsNullOrEmpty(m_Signature) Then
                    oParams(30) = Dac.Parameter("@Signature", DBNull.Value)
                Else
                    oParams(30) = Dac.Parameter("@Signature", m_Signature)
                End If

                ' The last SET item has no comma, and its trailing space separates it from WHERE.
                sSQL.Append("[SignatureName] = @SignatureName ")
                If String.IsNullOrEmpty(m_SignatureName) Then
                    oParams(31) = Dac.Parameter("@SignatureName", DBNull.Value)
                Else
                    oParams(31) = Dac.Parameter("@SignatureName", m_SignatureName)
                End If

                sSQL.Append("WHERE RefNo = @RefNo")
                oParams(32) = Dac.Parameter("@RefNo", m_RefNo)

                ' The affected-row count is not examined, so an UPDATE that matches no row still
                ' continues as success.
                Dac.ExecNonQueryParam(sSQL.ToString, oParams)

                ' Update Reflection Definitions

                clsReflection.Update_UserCode(m_CODE, m_oldcode, False)
                ' Like the code call above it, this passes the new value first and the value
                ' loaded or last saved second.
                clsReflection.Update_UserName(m_Name, m_oldname, False)

                ' The snapshots move forward so that the next update compares against the values
                ' just written.
                m_oldcode = m_CODE
                m_oldname = m_Name


                ' Update encrypted password if changed
                bOK = UpdateEncryptedPassword()


                ' The method reports success once the main UPDATE has run, whatever
                ' UpdateEncryptedPassword returned, and the object is marked clean.
                bOK = True
                m_Dirty = False

            Else
                ' No changes, so nothing is written. Reflection and the encrypted password are
                ' untouched.
                bOK = True

            End If

        Catch ex As Exception
            bOK = False
            Throw
        End Try
        Return bOK
    End Function

    ''' <summary>
    ''' Encrypts the in-memory Openspace password. When the encryptor returns True, it stores the
    ''' result and blanks the plain column in the same UPDATE. When the encryptor returns False,
    ''' nothing is written and False is returned.
    ''' </summary>
    Private Function UpdateEncryptedPassword() As Boolean

        Dim bOK As Boolean = False
        Dim sSQL As New Text.StringBuilder
        ' Three slots, one each for the new value, the blanked plain column and the key.
        Dim oParams(2) As DbParameter

        ' Need a temporary var to store the encrypted password
        Dim encryptedPWD As String = ""

        ' ABit of C++ style programming here:
        ' use VB function call as an argument here. 
        ' It will be aded to the argument stack like in C++, and that value will
        ' be available to us after it runs the bool EncryptRijndael method (ie: it will retain it's [out] value).

        If clsEncryptor.EncryptRijndael(m_OpenspacePassword, encryptedPWD) Then

            Try

                ' Update the class with the encrypted pwd
                sSQL.Append("UPDATE SYS_USER SET ")
                sSQL.Append("[encrypted_OS_password] = @OSPassNew, ")

                oParams(0) = Dac.Parameter("@OSPassNew", encryptedPWD)

                ' If previous code updated the OS password defined in the class, 
                sSQL.Append("[OpenspacePassword] = @OSPassOld ")
                ' The plain column is set to an empty string so that only the encrypted copy
                ' remains. RowToClass reads the encrypted column first in any case.
                oParams(1) = Dac.Parameter("@OSPassOld", "")

                sSQL.Append("WHERE RefNo = @RefNo")
                oParams(2) = Dac.Parameter("@RefNo", m_RefNo)

                Dac.ExecNonQueryParam(sSQL.ToString, oParams)

                bOK = True

            Catch ex As Exception
                bOK = False
                Throw
            End Try

        End If

        ' True only when encryption succeeded and the UPDATE ran without throwing.
        Return bOK

    End Function

    ''' <summary>
    ''' Looks up the user's linking row when the loaded row did not include group columns. It
    ''' depends on m_RefNo already being set.
    ''' </summary>
    Private Function get_sys_UserGroups() As Boolean
        Dim sSQL As New Text.StringBuilder
        Dim dt As DataTable
        Dim dr As DataRow
        Dim bOK As Boolean = False

        Try
            sSQL.AppendFormat("SELECT RefNo, UserRefNo, GroupRefno FROM  Sys_UserGroups WHERE UserRefNo = {0}", m_RefNo)
            dt = Dac.ExecDataReader(sSQL.ToString, False)
            ' Only the first linking row is used. With no row, both group keys keep their values,
            ' so on a fresh load they stay zero and Save will insert a linking row.
            If dt.Rows.Count Then
                dr = dt.Rows(0)
                m_GroupRefno = IIf(dr("GroupRefNo").Equals(DBNull.Value), 0, dr("GroupRefNo"))
                m_UserGroupRefNo = IIf(dr("RefNo").Equals(DBNull.Value), 0, dr("RefNo"))
                bOK = True
            End If

        Catch ex As Exception
            bOK = False
            Throw
        End Try

        Return bOK

    End Function

    ''' <summary>
    ''' Hashes the new password and writes it with both flags in one UPDATE by RefNo. With RefNo
    ''' still 0 the WHERE targets key 0, so call it only on a saved user.
    ''' </summary>
    Public Function ResetPassword(ByVal pPassword As String, Optional ByVal bReset As Boolean = False) As Boolean
        Dim bOK As Boolean = False
        Dim sSQL As New Text.StringBuilder
        Dim oParams(3) As DbParameter
        Dim sEncryptedPassword As String
        Dim bPasswordEncrypted As Boolean = False

        ' The argument must not be Nothing, because .Length would throw. An empty string skips
        ' hashing, leaving sEncryptedPassword as Nothing and sending password_encrypted as 0.
        If pPassword.Length > 0 Then
            ' The password is trimmed and the user's key is passed as the second argument.
            ' ValidatePassword passes the same RefNo to IsPasswordValid, so a hash made under one
            ' key is checked under that same key.
            sEncryptedPassword = clsEncryptor.CreateHash256(pPassword.Trim, m_RefNo.ToString)
            bPasswordEncrypted = True

        End If
        Try
            sSQL.Append("UPDATE SYS_USER SET [PASSWORD] = @PWD, [password_encrypted] = @PWDEN , [password_notset] = @BSETPWD WHERE RefNo = @RefNo")
            oParams(0) = Dac.Parameter("@PWD", sEncryptedPassword)
            If bPasswordEncrypted Then
                oParams(1) = Dac.Parameter("@PWDEN", 1)
            Else
                oParams(1) = Dac.Parameter("@PWDEN", 0)
            End If

            ' bReset sets password_notset to 1, which ClearResetPassword later sets back to 0. It
            ' defaults to False, which writes 0.
            If bReset Then
                oParams(2) = Dac.Parameter("@BSETPWD", 1)
            Else
                oParams(2) = Dac.Parameter("@BSETPWD", 0)
            End If

            oParams(3) = Dac.Parameter("@RefNo", m_RefNo)

            Dac.ExecNonQueryParam(sSQL.ToString, oParams)
            ' The in-memory password takes the new value only after the UPDATE has succeeded.
            m_Password = sEncryptedPassword
            bOK = True

        Catch ex As Exception
            bOK = False
            Throw
        End Try
        Return bOK
    End Function

    Private Sub NotifyPropertyChanged(ByVal Info As String)
        ' Raised only from setters running outside Load, with the property name as a literal
        ' string. Renaming a property needs the matching string changed too.
        RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(Info))
    End Sub

    ''' <summary>
    ''' Invokes the Data Annotations IsValid method to validate the object's current state
    ''' </summary>
    ''' <returns>Returns Nothing or an empty List if the class is valid, 
    ''' otherwise returns A list of validation Errors to indicate what's invalid</returns>
    ''' <remarks></remarks>
    Public Function IsValid() As List(Of ValidationResult)
        ' Runs the DataAnnotations rules on this instance. Here that means the Required attributes
        ' on Code and Name.
        Return ValidationHelper.ValidateEntity(Of clsSystemUser)(Me).Errors
    End Function

    ''' <summary>
    ''' Links the user to m_GroupRefno with a new Sys_UserGroups row. The returned value is kept as
    ''' the linking row's key, so zero gives False and the next Save will try to insert again.
    ''' </summary>
    Public Function InsertUserGroup() As Boolean
        Dim bOK As Boolean = False
        Dim sSQLValues As New Text.StringBuilder
        Dim sSQL As New Text.StringBuilder
        Dim oParams(1) As DbParameter

        sSQL.Append("INSERT INTO sys_UserGroups (")
        sSQLValues.Append(" VALUES(")

        sSQL.Append("UserRefNo ,")
        sSQLValues.Append("@URN, ")
        oParams(0) = Dac.Parameter("@URN", m_RefNo)

        sSQL.Append("GroupRefNo)")
        sSQLValues.Append("@GRN)")
        oParams(1) = Dac.Parameter("@GRN", m_GroupRefno)

        sSQL.Append(sSQLValues.ToString)

        ' The return of ExecNonQueryParam is stored as the row key, the same way InsertData stores
        ' the new user's RefNo.
        m_UserGroupRefNo = Dac.ExecNonQueryParam(sSQL.ToString, oParams)

        If m_UserGroupRefNo <> 0 Then
            bOK = True
        End If

        Return bOK
    End Function

    ''' <summary>
    ''' Rewrites GroupRefNo on the linking row identified by m_UserGroupRefNo. It always returns
    ''' True, whether or not a row matched.
    ''' </summary>
    Public Function UpdateUserGroup() As Boolean
        Dim sSQL As New Text.StringBuilder
        Dim oParams(1) As DbParameter

        sSQL.Append("UPDATE sys_UserGroups SET ")

        sSQL.Append("GroupRefNo = @GRN ")
        oParams(0) = Dac.Parameter("@GRN", m_GroupRefno)

        sSQL.Append("WHERE RefNo = @RN")
        oParams(1) = Dac.Parameter("@RN", m_UserGroupRefNo)

        Dac.ExecNonQueryParam(sSQL.ToString, oParams)

        Return True
    End Function

    ''' <summary>
    ''' Returns a value indicating whether a password had been set.
    ''' </summary>
    ''' <remarks>When running in Development or DEBUG mode, the presence of a password invokes a dialog
    ''' requesting the password. When running in production or RELEASE mode, the password is checked or verified.</remarks>
    Public Function IsPasswordSet() As Boolean

#If DEBUG Then

        ' In a DEBUG build, the answer depends on whether a stored password is present.
        If m_Password.Length > 0 Then
            Return True
        Else
            Return False
        End If

#Else
        ' In a release build this always returns True, whatever the stored value.
        Return True

#End If

    End Function

    ''' <summary>
    ''' Verifies the submitted password against the one in the database. Handles both encrypted and unencrypted paswords
    ''' </summary>
    ''' <param name="sPassword"></param>
    ''' <returns></returns>
    ''' <remarks>During maintenance operations (where the system is run in DBBUG mode) an unencrypted password may be 
    ''' assigned to a user when Sysmac is run (normally after a database sync operation). However, in production mode,
    ''' passwords will always be expected to be true.</remarks>
    Public Function ValidatePassword(ByVal sPassword As String) As Boolean
        Dim bOK As Boolean = False

        ' With a stored password, the check depends on how it was stored. With no stored password,
        ' only an empty submission passes: for example, stored "" and submitted "" gives True,
        ' while submitted "abc" gives False.
        If m_Password IsNot String.Empty Then
            If m_bPasswordEncrypted Then
                ' The user's key is passed along, matching the second argument that ResetPassword
                ' gave to CreateHash256.
                bOK = clsEncryptor.IsPasswordValid(sPassword, m_Password, m_RefNo)
            Else
                ' An unencrypted stored password must equal the submitted text exactly. The
                ' submitted text is not trimmed, although the stored value was trimmed when it was
                ' loaded.
                If m_Password = sPassword Then
                    bOK = True
                End If
            End If

        ElseIf sPassword = String.Empty Then
            bOK = True
        End If

        Return bOK
    End Function

    ''' <summary>
    ''' Whenever a reset password request occurs, it calls the ResetPassword method. That sets the user's static password and the reset property to True. 
    ''' Upon success, the system will allow login via security check prompt.
    ''' When the security check is satisfied, this code below nulls out the reset flag, so forcing the user
    ''' to login again via the standard SM login form (where the new static password is used.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub ClearResetPassword()
        Dim sSQL As String
        Dim oParams(1) As DbParameter

        ' Sets password_notset back to 0 for this user only, undoing what ResetPassword with
        ' bReset True and InsertData set.
        sSQL = "UPDATE SYS_USER SET [password_notset] = @PwdReset WHERE RefNo = @RefNo".ToString

        Try
            oParams(0) = Dac.Parameter("@PwdReset", 0)
            oParams(1) = Dac.Parameter("@RefNo", m_RefNo)
            ' Only the key and the flag are sent. The in-memory object has no field for this flag,
            ' so nothing here changes locally.
            Dac.ExecNonQueryParam(sSQL, oParams)
        Catch ex As Exception
            Throw ex
        End Try

    End Sub
#End Region ' Methods
End Class
