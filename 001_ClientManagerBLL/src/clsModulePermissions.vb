' Holds one row of Sys_ModulePermissions, which has per-group module switches and OpenSpace
' credentials, and moves it between the database and the caller. Load or LoadByGroup builds a
' SELECT, and getData copies the first returned row into the fields. Save then calls InsertData
' when RefNo is 0 and UpdateData otherwise. Property setters mark the object dirty only when a
' value changes outside a load, and both save paths skip the database while nothing is dirty. The
' registry flag in bSaveEmailAttach decides whether the SaveEmailAttachments column is read and
' written, so the SQL text and the parameter counts each have two shapes.
Imports ClientManager_DAL
Imports System
Imports GlobalFunctions
Imports DAC_DAL
Imports System.Text

#Region " Class clsModulePermissions (BO, object) -  "
''' -----------------------------------------------------------------------------
''' 
''' Class	: clsModulePermissions
''' 
''' -----------------------------------------------------------------------------
''' 
Public Class clsModulePermissions

#Region " Member Variables and properties "

    ''' <summary>
    ''' Key of the row. A value of 0 means the row is not yet stored, and Save uses that to choose
    ''' an insert over an update. Only getData and a successful insert set it.
    ''' </summary>
    Private m_RefNo As Long = 0
    Private m_GroupRefNo As Long = 0
    Private m_OptSubmission As Boolean = False
    Private m_Cosec_Access As Boolean = False   'Not sure where this is going, since we have cosec in v6 and there is a column in emp_details
    Private m_TimeManagerAccess As Boolean = False
    Private m_BillOverride As Boolean = False
    Private m_HMRCSubission As Boolean
    Private m_UseOpenSpace As Boolean = False
    Private m_DisableJobDelete As Boolean = False
    ''' <summary>
    ''' Stored in the UseCredentials column as a number, which is converted to the enum when loaded.
    ''' </summary>
    Private m_UseCredentials As eOpenSpaceCredentials = eOpenSpaceCredentials.None
    Private m_OpenspaceUsername As String = String.Empty
    ''' <summary>
    ''' Holds the plain password in memory. The save paths decide whether it reaches the database
    ''' encrypted or as plain text.
    ''' </summary>
    Private m_OpenspacePassword As String = String.Empty
    Private m_CanSaveEmailAttachments As Boolean = False
    Private m_Datamining As Boolean


    ''' <summary>
    ''' Set by setters when a value changes outside a load. It is cleared after a successful load or
    ''' insert, and while it is False both save paths return True without running SQL.
    ''' </summary>
    Private m_Dirty As Boolean = False
    ''' <summary>
    ''' While True, setters change values without marking the object dirty.
    ''' </summary>
    Private m_Loading As Boolean = False

    ''' <summary>
    ''' Read from the VB registry settings for the application, with "0" as the default when the key
    ''' is absent, so the email-attachment column stays off unless the setting is "1". Load and
    ''' LoadByGroup read it again, and the save paths use whatever value it last had.
    ''' </summary>
    Private bSaveEmailAttach As Boolean = GetSetting("CM+", "Controls", "PMDebugEmailAttach", "0") = "1"

    Public ReadOnly Property RefNo() As Long
        Get
            Return m_RefNo
        End Get
    End Property

    Public Property GroupRefNo() As Long
        Get
            Return m_GroupRefNo
        End Get
        Set(ByVal Value As Long)
            ' Assigning the value the field already holds returns early, so it never marks the
            ' object dirty. The setters below follow the same pattern.
            If m_GroupRefNo = Value Then Exit Property
            m_GroupRefNo = Value
            If Not m_Loading Then m_Dirty = True
        End Set
    End Property

    Public Property OptSubmission() As Boolean
        Get
            Return m_OptSubmission
        End Get
        Set(ByVal Value As Boolean)
            If m_OptSubmission = Value Then Exit Property
            m_OptSubmission = Value
            If Not m_Loading Then m_Dirty = True
        End Set
    End Property

    Public Property CosecAccess() As Boolean
        Get
            Return m_Cosec_Access
        End Get
        Set(ByVal Value As Boolean)
            If m_Cosec_Access = Value Then Exit Property
            m_Cosec_Access = Value
            If Not m_Loading Then m_Dirty = True
        End Set
    End Property

    Public Property TimeManagerAccess() As Boolean
        Get
            Return m_TimeManagerAccess
        End Get
        Set(ByVal Value As Boolean)
            If m_TimeManagerAccess = Value Then Exit Property
            m_TimeManagerAccess = Value
            If Not m_Loading Then m_Dirty = True
        End Set
    End Property

    Public Property BillOverride() As Boolean
        Get
            Return m_BillOverride
        End Get
        Set(ByVal Value As Boolean)
            If m_BillOverride = Value Then Exit Property
            m_BillOverride = Value
            If Not m_Loading Then m_Dirty = True
        End Set
    End Property

    Public Property HMRCSubmission() As Boolean
        Get
            Return m_HMRCSubission
        End Get
        Set(ByVal Value As Boolean)
            If m_HMRCSubission = Value Then Exit Property
            m_HMRCSubission = Value
            If Not m_Loading Then m_Dirty = True
        End Set
    End Property

    Public Property DisableJobDelete() As Boolean
        Get
            Return m_DisableJobDelete
        End Get
        Set(value As Boolean)
            If m_DisableJobDelete = value Then Exit Property
            m_DisableJobDelete = value
            If Not m_Loading Then m_Dirty = True
        End Set
    End Property

    Public Property UseOpenSpace() As Boolean
        Get
            Return m_UseOpenSpace
        End Get
        Set(ByVal Value As Boolean)
            If m_UseOpenSpace = Value Then Exit Property
            m_UseOpenSpace = Value
            If Not m_Loading Then m_Dirty = True
        End Set
    End Property

    Public Property UseCredentials() As eOpenSpaceCredentials
        Get
            Return m_UseCredentials
        End Get
        Set(ByVal value As eOpenSpaceCredentials)
            If m_UseCredentials = value Then Exit Property
            m_UseCredentials = value
            If Not m_Loading Then m_Dirty = True
        End Set
    End Property

    Public Property OpenSpaceUsername() As String
        Get
            Return m_OpenspaceUsername
        End Get
        Set(ByVal Value As String)
            ' VB string equality treats Nothing and an empty string as equal, so switching between
            ' them does not mark the object dirty.
            If m_OpenspaceUsername = Value Then Exit Property
            m_OpenspaceUsername = Value
            If Not m_Loading Then m_Dirty = True
        End Set
    End Property

    Public Property Datamining() As Boolean
        Get
            Return m_Datamining
        End Get
        Set(value As Boolean)
            If m_Datamining = value Then Exit Property
            m_Datamining = value
            If Not m_Loading Then m_Dirty = True
        End Set
    End Property

    Public Property OpenSpacePassword() As String
        Get
            Return m_OpenspacePassword
        End Get
        Set(ByVal Value As String)
            If m_OpenspacePassword = Value Then Exit Property
            m_OpenspacePassword = Value
            If Not m_Loading Then m_Dirty = True
        End Set
    End Property

    Public Property CanSaveEmailAttachments() As Boolean
        Get
            Return m_CanSaveEmailAttachments
        End Get
        Set(ByVal value As Boolean)
            If m_CanSaveEmailAttachments = value Then Exit Property
            m_CanSaveEmailAttachments = value
            If Not m_Loading Then m_Dirty = True
        End Set
    End Property

    Public ReadOnly Property Dirty() As Boolean
        Get
            Return m_Dirty
        End Get
    End Property

#End Region

    Public Sub New()
        'empty Constructor
    End Sub

    ''' <summary>
    ''' A RefNo of 0 skips loading and leaves an empty object that Save will insert. If no row
    ''' matches a nonzero RefNo, the fields keep their defaults and RefNo stays 0.
    ''' </summary>
    Public Sub New(ByVal pRefNo As Long)
        If pRefNo <> 0 Then Load(pRefNo)
    End Sub

    ''' <summary>
    ''' Returns False when no row has this Ref_No, and the fields keep their previous values. The id
    ''' is a Long formatted into the SQL, so only a number can reach the query text.
    ''' </summary>
    Public Function Load(ByVal pRefNo As Long) As Boolean
        Dim loadIsSuccessful As Boolean = False
        Dim sql As New StringBuilder

        m_Loading = True
        'Check for modified tables as it's deployed then load the string
        bSaveEmailAttach = GetSetting("CM+", "Controls", "PMDebugEmailAttach", "0") = "1"
        ' The two SELECTs differ only in the trailing SaveEmailAttachments column, so the query
        ' names that column only when the setting is on.
        If bSaveEmailAttach Then
            sql.AppendFormat("SELECT [Ref_No], [Group_Ref_No], [opt_submission], [cosec_access], [TimeManagerAccess], [bill_override], [HMRCSubmission], [UseOpenSpace], [UseCredentials], [OpenSpaceUsername], [OpenSpacePassword], [encrypted_OS_password], [DisableJobDelete], [datamining], [SaveEmailAttachments] FROM Sys_ModulePermissions WHERE Ref_No = {0}", pRefNo)
        Else
            sql.AppendFormat("SELECT [Ref_No], [Group_Ref_No], [opt_submission], [cosec_access], [TimeManagerAccess], [bill_override], [HMRCSubmission], [UseOpenSpace], [UseCredentials], [OpenSpaceUsername], [OpenSpacePassword], [encrypted_OS_password], [DisableJobDelete], [datamining] FROM Sys_ModulePermissions WHERE Ref_No = {0}", pRefNo)
        End If
        Try
            If getData(sql.ToString) Then
                m_Dirty = False
                loadIsSuccessful = True
            End If
        Finally
            ' Cleared in Finally so that an exception from the query cannot leave the object in
            ' loading mode, where setters would stop marking it dirty.
            m_Loading = False
        End Try
        Return loadIsSuccessful
    End Function

    ''' <summary>
    ''' Works like Load but matches on Group_Ref_No. If several rows share the group, getData keeps
    ''' only the first row returned, and without ORDER BY the database decides which row comes
    ''' first.
    ''' </summary>
    Public Function LoadByGroup(ByVal pGroupRefNo As Long) As Boolean
        Dim loadIsSuccessful As Boolean = False
        Dim sql As New StringBuilder

        'Check for modified tables as it's deployed then load the string
        m_Loading = True
        bSaveEmailAttach = GetSetting("CM+", "Controls", "PMDebugEmailAttach", "0") = "1"
        If bSaveEmailAttach Then
            sql.AppendFormat("SELECT [Ref_No], [Group_Ref_No], [opt_submission], [cosec_access], [TimeManagerAccess], [bill_override], [HMRCSubmission], [UseOpenSpace], [UseCredentials], [OpenSpaceUsername], [OpenSpacePassword], [encrypted_OS_password], [DisableJobDelete], [datamining], [SaveEmailAttachments] FROM Sys_ModulePermissions WHERE Group_Ref_No = {0}", pGroupRefNo)
        Else
            sql.AppendFormat("SELECT [Ref_No], [Group_Ref_No], [opt_submission], [cosec_access], [TimeManagerAccess], [bill_override], [HMRCSubmission], [UseOpenSpace], [UseCredentials], [OpenSpaceUsername], [OpenSpacePassword], [encrypted_OS_password], [DisableJobDelete], [datamining] FROM Sys_ModulePermissions WHERE Group_Ref_No = {0}", pGroupRefNo)
        End If

        Try
            If getData(sql.ToString) Then
                m_Dirty = False
                loadIsSuccessful = True
            End If
        Finally
            m_Loading = False
        End Try
        Return loadIsSuccessful
    End Function

    Private Function getData(ByVal pSQL As String) As Boolean
        Dim getDataisSuccessful As Boolean = False
        Dim dt As DataTable = Dac.ExecDataReader(pSQL, False)
        ' Rows.Count converts to Boolean, so any nonzero count is True. An empty result returns
        ' False without touching the fields.
        If dt.Rows.Count Then
            With dt.Rows(0)
                ' Fields are assigned directly rather than through the properties, so loading
                ' never sets m_Dirty whatever m_Loading holds.
                m_RefNo = NzLong(.Item("Ref_No"), 0)
                m_GroupRefNo = NzLong(.Item("Group_Ref_No"), 0)
                m_OptSubmission = NzBoolean(.Item("Opt_Submission"), False)
                ' cosec_access is read as a number and any nonzero value counts as True. For
                ' example, 2 gives True, while 0 or NULL gives False.
                m_Cosec_Access = NzLong(.Item("cosec_access"), 0) <> 0
                m_TimeManagerAccess = NzBoolean(.Item("TimeManagerAccess"), False)
                m_BillOverride = NzBoolean(.Item("bill_override"), False)
                m_HMRCSubission = NzBoolean(.Item("HMRCSubmission"), False)
                m_UseOpenSpace = NzBoolean(.Item("UseOpenSpace"), False)
                ' The stored number is converted straight to eOpenSpaceCredentials, and NULL
                ' becomes 0.
                m_UseCredentials = NzLong(.Item("UseCredentials"), 0)
                m_OpenspaceUsername = NzString(.Item("OpenSpaceUsername"), "")
                ' The encrypted column is decrypted on load, so m_OpenspacePassword holds
                ' the plain password in memory. When the encrypted column is empty, the
                ' plain OpenSpacePassword column is read instead.
                If NzString(.Item("encrypted_OS_password"), "") = "" Then
                    m_OpenspacePassword = NzString(.Item("OpenSpacePassword"), "")
                Else
                    m_OpenspacePassword = clsEncryptor.DecryptRijndael(NzString(.Item("encrypted_OS_password"), ""))
                End If
                m_DisableJobDelete = NzBoolean(.Item("DisableJobDelete"), False)
                m_Datamining = NzBoolean(.Item("datamining"), False)
                ' Both checks matter. The column is selected only when the setting is on, and
                ' Columns.Contains guards against a row that lacks it. In either case the flag is
                ' forced to False.
                If dt.Columns.Contains("SaveEmailAttachments") AndAlso bSaveEmailAttach Then
                    m_CanSaveEmailAttachments = NzBoolean(.Item("SaveEmailAttachments"), False)
                Else
                    m_CanSaveEmailAttachments = False
                End If

            End With
            getDataisSuccessful = True
        End If
        Return getDataisSuccessful
    End Function

    ''' <summary>
    ''' Returns True without touching the database when nothing is dirty.
    ''' </summary>
    Public Function Save() As Boolean
        Dim isSaveSuccessful As Boolean = False
        If m_RefNo = 0 Then
            isSaveSuccessful = InsertData()
        Else
            isSaveSuccessful = UpdateData()
        End If
        Return isSaveSuccessful
    End Function

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Insert a sys_ModulePermissions 
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks>
    ''' 
    ''' </remarks>
    Private Function InsertData() As Boolean
        Dim isInsertSuccessful As Boolean = False
        Dim InsertSQL As New StringBuilder
        Dim ValueSQL As New StringBuilder
        Dim insertParams() As System.Data.Common.DbParameter
        Dim newID As Long = 0

        ' Encryption is attempted first. Its Boolean result chooses both the array size and which
        ' password columns the INSERT writes.
        Dim bUseEncryption As Boolean
        Dim sEncrypted As String = ""
        bUseEncryption = clsEncryptor.EncryptRijndael(m_OpenspacePassword, sEncrypted)

        ' Upper bounds follow the column count. There are 9 common parameters (indices 0 to 8),
        ' then two password parameters when encrypted or one when plain, then DisableJobDelete and
        ' datamining, plus SaveEmailAttachments when enabled. With encryption and the setting on,
        ' that is 9+2+2+1 = 14 parameters, upper bound 13. Without encryption and with the setting
        ' off, it is 9+1+2 = 12, upper bound 11.
        If bSaveEmailAttach Then
            If bUseEncryption Then
                ReDim insertParams(13)
            Else
                ReDim insertParams(12)
            End If
        Else
            If bUseEncryption Then
                ReDim insertParams(12)
            Else
                ReDim insertParams(11)
            End If
        End If

        If m_Dirty Then
            ' Column names and placeholders are built in two parallel builders and joined at the
            ' end. Each column must therefore be appended to both builders in the same position as
            ' its parameter.
            InsertSQL.Append("INSERT INTO Sys_ModulePermissions (")
            ValueSQL.Append(" VALUES(")

            InsertSQL.Append("[Group_Ref_No],")
            ValueSQL.Append("@GRN,")
            insertParams(0) = Dac.Parameter("@GRN", m_GroupRefNo)

            InsertSQL.Append("[Opt_Submission],")
            ValueSQL.Append("@OS,")
            insertParams(1) = Dac.Parameter("@OS", m_OptSubmission)

            InsertSQL.Append("[TimeManagerAccess], ")
            ValueSQL.Append("@TMA,")
            insertParams(2) = Dac.Parameter("@TMA", m_TimeManagerAccess)

            InsertSQL.Append("[bill_override], ")
            ValueSQL.Append("@BOVER,")
            insertParams(3) = Dac.Parameter("@BOVER", m_BillOverride)

            InsertSQL.Append("[cosec_access],")
            ValueSQL.Append("@CA,")
            insertParams(4) = Dac.Parameter("@CA", m_Cosec_Access)

            InsertSQL.Append("[HMRCSubmission], ")
            ValueSQL.Append("@HMRC, ")
            insertParams(5) = Dac.Parameter("@HMRC", m_HMRCSubission)

            InsertSQL.Append("[UseOpenSpace], ")
            ValueSQL.Append("@USEOS, ")
            insertParams(6) = Dac.Parameter("@USEOS", m_UseOpenSpace)

            InsertSQL.Append("[UseCredentials], ")
            ValueSQL.Append("@USEC, ")
            insertParams(7) = Dac.Parameter("@USEC", m_UseCredentials)

            InsertSQL.Append("[OpenSpaceUsername], ")
            ValueSQL.Append("@OSUser, ")
            ' An empty or missing username is stored as NULL rather than as an empty string.
            If String.IsNullOrEmpty(m_OpenspaceUsername) Then
                insertParams(8) = Dac.Parameter("@OSUser", DBNull.Value)
            Else
                insertParams(8) = Dac.Parameter("@OSUser", m_OpenspaceUsername)
            End If

            ' With encryption, the plain OpenSpacePassword column gets NULL and only the
            ' ciphertext is stored. getData reads the encrypted column first, so this row loads
            ' back through DecryptRijndael.
            If bUseEncryption Then
                InsertSQL.Append("[OpenSpacePassword], ")
                ValueSQL.Append("@OSPassOld, ")
                insertParams(9) = Dac.Parameter("@OSPassOld", DBNull.Value)

                InsertSQL.Append("[encrypted_OS_password], ")
                ValueSQL.Append("@OSPassNew, ")
                insertParams(10) = Dac.Parameter("@OSPassNew", sEncrypted)

                InsertSQL.Append("[DisableJobDelete], ")
                ValueSQL.Append("@DJD, ")
                If String.IsNullOrEmpty(m_DisableJobDelete) Then
                    insertParams(11) = Dac.Parameter("@DJD", DBNull.Value)
                Else
                    insertParams(11) = Dac.Parameter("@DJD", m_DisableJobDelete)
                End If

                ' datamining is appended without a trailing comma. The optional
                ' SaveEmailAttachments column therefore adds its own leading comma, and both
                ' branches close each list with ")".
                InsertSQL.Append("[datamining] ")
                ValueSQL.Append("@DATAM ")
                If String.IsNullOrEmpty(m_Datamining) Then
                    insertParams(12) = Dac.Parameter("@DATAM", DBNull.Value)
                Else
                    insertParams(12) = Dac.Parameter("@DATAM", m_Datamining)
                End If

                If bSaveEmailAttach Then
                    InsertSQL.Append(", [SaveEmailAttachments]) ")
                    ValueSQL.Append(", @SEA) ")
                    insertParams(13) = Dac.Parameter("SEA", m_CanSaveEmailAttachments)
                Else
                    InsertSQL.Append(") ")
                    ValueSQL.Append(") ")
                End If
            Else
                ' Without encryption, the password goes to the plain column (NULL when empty), and
                ' encrypted_OS_password is left out of the INSERT.
                InsertSQL.Append("[OpenSpacePassword], ")
                ValueSQL.Append("@OSPassOld, ")
                If String.IsNullOrEmpty(m_OpenspacePassword) Then
                    insertParams(9) = Dac.Parameter("@OSPassOld", DBNull.Value)
                Else
                    insertParams(9) = Dac.Parameter("@OSPassOld", m_OpenspacePassword)
                End If

                InsertSQL.Append("[DisableJobDelete], ")
                ValueSQL.Append("@DJD, ")
                If String.IsNullOrEmpty(m_DisableJobDelete) Then
                    insertParams(10) = Dac.Parameter("@DJD", DBNull.Value)
                Else
                    insertParams(10) = Dac.Parameter("@DJD", m_DisableJobDelete)
                End If

                InsertSQL.Append("[datamining] ")
                ValueSQL.Append("@DATAM ")
                If String.IsNullOrEmpty(m_Datamining) Then
                    insertParams(11) = Dac.Parameter("@DATAM", DBNull.Value)
                Else
                    insertParams(11) = Dac.Parameter("@DATAM", m_Datamining)
                End If

                If bSaveEmailAttach Then
                    InsertSQL.Append(", [SaveEmailAttachments]) ")
                    ValueSQL.Append(", @SEA) ")
                    insertParams(12) = Dac.Parameter("SEA", m_CanSaveEmailAttachments)
                Else
                    InsertSQL.Append(") ")
                    ValueSQL.Append(") ")
                End If
            End If
            ' Joins the two lists into one statement, for example "INSERT INTO
            ' Sys_ModulePermissions ([Group_Ref_No],... ) VALUES(@GRN,... )".
            InsertSQL.Append(ValueSQL.ToString())

            ' The value returned by ExecNonQueryParam is taken as the new key.
            newID = Dac.ExecNonQueryParam(InsertSQL.ToString, insertParams)

            ' A Long in an If converts to Boolean, so any nonzero value counts as success. A zero
            ' leaves RefNo at 0 and the object dirty, so a later Save attempts the insert again.
            If newID Then
                m_RefNo = newID
                m_Dirty = False
                isInsertSuccessful = True
            End If
        Else 'not m_Dirty - nothing to save.
            isInsertSuccessful = True
        End If
        Return isInsertSuccessful
    End Function

    ''' <summary>
    ''' Update a module permission record
    ''' </summary>
    ''' <returns></returns>
    Private Function UpdateData() As Boolean
        Dim isUpdateSuccessful As Boolean = False
        Dim updateSQL As New StringBuilder
        Dim updateParams() As System.Data.Common.DbParameter

        ' Indices 0 to 10 hold the common columns. When the setting is on, SaveEmailAttachments
        ' takes index 11 and the RefNo key takes 12; otherwise the key takes 11. The password is
        ' not part of this statement.
        If bSaveEmailAttach Then
            ReDim updateParams(12)
        Else
            ReDim updateParams(11)
        End If

        ' The flag columns are written in one UPDATE, and the password is written afterwards by
        ' UpdateEncryptedPassword.
        If m_Dirty Then
            updateSQL.Append("UPDATE Sys_ModulePermissions SET ")
            updateSQL.Append("[Group_Ref_No] = @GRN,")
            updateParams(0) = Dac.Parameter("@GRN", m_GroupRefNo)

            updateSQL.Append("[opt_submission] = @OS,")
            updateParams(1) = Dac.Parameter("@OS", m_OptSubmission)

            updateSQL.Append("[TimeManagerAccess] = @TMA, ")
            updateParams(2) = Dac.Parameter("@TMA", m_TimeManagerAccess)

            updateSQL.Append("[bill_override] = @BOVER, ")
            updateParams(3) = Dac.Parameter("@BOVER", m_BillOverride)

            updateSQL.Append("[cosec_access] = @CA, ")
            updateParams(4) = Dac.Parameter("@CA", m_Cosec_Access)

            updateSQL.Append("[HMRCSubmission] = @HMRC, ")
            updateParams(5) = Dac.Parameter("@HMRC", m_HMRCSubission)

            updateSQL.Append("[UseOpenSpace] = @USEOS, ")
            updateParams(6) = Dac.Parameter("@USEOS", m_UseOpenSpace)

            updateSQL.Append("[UseCredentials] = @USEC, ")
            updateParams(7) = Dac.Parameter("@USEC", m_UseCredentials)

            updateSQL.Append("[OpenSpaceUsername] = @OSUser, ")
            If String.IsNullOrEmpty(m_OpenspaceUsername) Then
                updateParams(8) = Dac.Parameter("@OSUser", DBNull.Value)
            Else
                updateParams(8) = Dac.Parameter("@OSUser", m_OpenspaceUsername)
            End If

            updateSQL.Append("[DisableJobDelete] = @DJD, ")
            If String.IsNullOrEmpty(m_DisableJobDelete) Then
                updateParams(9) = Dac.Parameter("@DJD", DBNull.Value)
            Else
                updateParams(9) = Dac.Parameter("DJD", m_DisableJobDelete)
            End If

            updateSQL.Append("[datamining] = @DATAM ")
            If String.IsNullOrEmpty(m_Datamining) Then
                updateParams(10) = Dac.Parameter("@DATAM", DBNull.Value)
            Else
                updateParams(10) = Dac.Parameter("@DATAM", m_Datamining)
            End If

            If bSaveEmailAttach Then
                updateSQL.Append(", [SaveEmailAttachments] = @SEA ")
                updateParams(11) = Dac.Parameter("@SEA", m_CanSaveEmailAttachments)

                updateSQL.Append("WHERE Ref_No = @RefNo")
                updateParams(12) = Dac.Parameter("@RefNo", m_RefNo)
            Else
                updateSQL.Append("WHERE Ref_No = @RefNo")
                updateParams(11) = Dac.Parameter("@RefNo", m_RefNo)
            End If

            Dac.ExecNonQueryParam(updateSQL.ToString, updateParams)
            ' The result returned to Save comes from this password step.
            isUpdateSuccessful = UpdateEncryptedPassword()
        Else 'not m_Dirty - nothing to save.
            isUpdateSuccessful = True
        End If
        Return isUpdateSuccessful
    End Function

    ''' <summary>
    ''' Writes the encrypted password and blanks the plain column for the row keyed by RefNo. When
    ''' EncryptRijndael returns False, nothing is written and False is returned. A database error is
    ''' rethrown to the caller.
    ''' </summary>
    Private Function UpdateEncryptedPassword()
        Dim isUpdateSuccessful As Boolean = False
        Dim updateSQL As New StringBuilder
        ' Three parameters, at indices 0 to 2.
        Dim updateParams(2) As System.Data.Common.DbParameter

        Dim sEncrypted As String = ""

        If clsEncryptor.EncryptRijndael(m_OpenspacePassword, sEncrypted) Then
            Try
                updateSQL.Append("UPDATE SYS_ModulePermissions SET ")
                updateSQL.Append("[encrypted_OS_password] = @OSPassNew, ")
                updateSQL.Append("[OpenspacePassword] = @OSPassOld ")

                updateSQL.Append("WHERE Ref_No = @RefNo")
                updateParams(0) = Dac.Parameter("@OSPassNew", sEncrypted)
                ' The plain column is set to an empty string rather than NULL, so getData falls
                ' back to it only when the encrypted column is also empty.
                updateParams(1) = Dac.Parameter("@OSPassOld", "")
                updateParams(2) = Dac.Parameter("@RefNo", m_RefNo)

                Dac.ExecNonQueryParam(updateSQL.ToString, updateParams)

                isUpdateSuccessful = True
            Catch ex As Exception
                isUpdateSuccessful = False
                Throw
            End Try
        End If
        Return isUpdateSuccessful
    End Function

End Class
#End Region
