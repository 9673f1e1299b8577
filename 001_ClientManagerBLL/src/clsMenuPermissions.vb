' Keeps one Sys_MenuPermissions row, a group reference plus a set of Boolean menu flags, and
' writes changes back through Dac. Load (by RefNo) and LoadByGroup (by GroupRefNo) each build a
' SELECT and hand it to getData, which copies the first row into the fields; the caller then
' clears Dirty. Setters raise Dirty only on a real change made outside a load. Save inserts when
' RefNo is 0 and updates otherwise, and neither writes while the record is clean.
Imports DAC_DAL
Public Class clsMenuPermissions

#Region "Private Variables"
    ''' <summary>
    ''' Zero marks a record not yet inserted; InsertData sets it from the key the insert returns.
    ''' </summary>
    Private m_RefNo As Int64 = 0
    ''' <summary>
    ''' LoadByGroup finds a record by this value rather than by RefNo.
    ''' </summary>
    Private m_GroupRefNo As Int64 = 0
    ''' <summary>
    ''' Each flag below maps to the column of the same name and is False for a new record or a NULL
    ''' column.
    ''' </summary>
    Private m_PracticeDetails As Boolean = False
    Private m_Letters As Boolean = False
    Private m_Backup As Boolean = False
    Private m_Repair As Boolean = False
    Private m_Restore As Boolean = False
    Private m_Settings As Boolean = False
    Private m_Options As Boolean = False
    Private m_ClientID As Boolean = False
    Private m_TemplateSetup As Boolean = False
    Private m_Notes As Boolean = False
    ''' <summary>
    ''' Raised by a setter on a real change and cleared after a load or a successful write;
    ''' InsertData and UpdateData do nothing while it is False.
    ''' </summary>
    Private m_Dirty As Boolean = False
    Private m_Loading As Boolean = False
#End Region

#Region "Properties"
    ReadOnly Property RefNo As Int64
        Get
            Return m_RefNo
        End Get
    End Property

    Public Property GroupRefNo As Int64
        Get
            Return m_GroupRefNo
        End Get
        Set(value As Int64)
            ' Comparing before assigning means re-setting the same value leaves the record clean.
            ' Every setter below follows this pattern: PracticeDetails False set to True marks
            ' Dirty, and setting True again does not.
            If Not m_GroupRefNo = value Then
                m_GroupRefNo = value
                If m_Loading = False Then m_Dirty = True
            End If
        End Set
    End Property

    Public Property PracticeDetails As Boolean
        Get
            Return m_PracticeDetails
        End Get
        Set(value As Boolean)
            If Not m_PracticeDetails = value Then
                m_PracticeDetails = value
                If m_Loading = False Then m_Dirty = True
            End If
        End Set
    End Property

    Public Property Letters As Boolean
        Get
            Return m_Letters
        End Get
        Set(value As Boolean)
            If Not m_Letters = value Then
                m_Letters = value
                If m_Loading = False Then m_Dirty = True
            End If
        End Set
    End Property

    Public Property Backup As Boolean
        Get
            Return m_Backup
        End Get
        Set(value As Boolean)
            If Not m_Backup = value Then
                m_Backup = value
                If m_Loading = False Then m_Dirty = True
            End If
        End Set
    End Property

    Public Property Repair As Boolean
        Get
            Return m_Repair
        End Get
        Set(value As Boolean)
            If Not m_Repair = value Then
                m_Repair = value
                If m_Loading = False Then m_Dirty = True
            End If
        End Set
    End Property

    Public Property Restore As Boolean
        Get
            Return m_Restore
        End Get
        Set(value As Boolean)
            If Not m_Restore = value Then
                m_Restore = value
                If m_Loading = False Then m_Dirty = True
            End If
        End Set
    End Property

    Public Property Settings As Boolean
        Get
            Return m_Settings
        End Get
        Set(value As Boolean)
            If Not m_Settings = value Then
                m_Settings = value
                If m_Loading = False Then m_Dirty = True
            End If
        End Set
    End Property

    Public Property Options As Boolean
        Get
            Return m_Options
        End Get
        Set(value As Boolean)
            If Not m_Options = value Then
                m_Options = value
                If m_Loading = False Then m_Dirty = True
            End If
        End Set
    End Property

    Property ClientID As Boolean
        Get
            Return m_ClientID
        End Get
        Set(value As Boolean)
            If Not m_ClientID = value Then
                m_ClientID = value
                If m_Loading = False Then m_Dirty = True
            End If
        End Set
    End Property

    Property TemplateSetup As Boolean
        Get
            Return m_TemplateSetup
        End Get
        Set(value As Boolean)
            If Not m_TemplateSetup = value Then
                m_TemplateSetup = value
                If m_Loading = False Then m_Dirty = True
            End If
        End Set
    End Property

    Property Notes As Boolean
        Get
            Return m_Notes
        End Get
        Set(value As Boolean)
            If Not m_Notes = value Then
                m_Notes = value
                If m_Loading = False Then m_Dirty = True
            End If
        End Set
    End Property

    ReadOnly Property Dirty As Boolean
        Get
            Return m_Dirty
        End Get
    End Property

#End Region

#Region "Constructors"
    Sub New()
        'Constructor
    End Sub

    ''' <summary>
    ''' The Boolean from Load is discarded, so a caller can only tell a miss by RefNo still being 0.
    ''' </summary>
    Sub New(ByVal pRefNo As Int64)
        If Not pRefNo = 0 Then
            Load(pRefNo)
        End If
    End Sub

#End Region

#Region "Methods"

    ''' <summary>
    ''' Looks up one row by its key. With no match the fields and Dirty keep their earlier values,
    ''' and False is returned.
    ''' </summary>
    Function Load(pRefNo As Int64) As Boolean
        Dim ReturnValue As Boolean = False
        Dim SQL As New System.Text.StringBuilder

        'Set Loading Status
        m_Loading = True

        'Build SQL Command
        SQL.AppendFormat("SELECT * FROM Sys_MenuPermissions WHERE RefNo = {0}", pRefNo)

        ' getData copies the row itself, so Dirty is cleared here only once a row was found.
        If getData(SQL.ToString) Then
            m_Dirty  = False
            ReturnValue = True
        End If

        'ReSet Loading Status
        m_Loading = False

        Return ReturnValue

    End Function

    ''' <summary>
    ''' If several rows share the GroupRefNo, only the first one returned is used. getData also sets
    ''' RefNo from it, so a later Save updates that same row.
    ''' </summary>
    Function LoadByGroup(pGroupRefNo As Int64) As Boolean

        Dim ReturnValue As Boolean = False
        Dim SQL As New System.Text.StringBuilder

        'Set Loading Status
        m_Loading = True

        'Build SQL Command
        SQL.AppendFormat("SELECT * FROM Sys_MenuPermissions WHERE GroupRefNo = {0}", pGroupRefNo)

        ' As in Load, a group with no row leaves the fields and Dirty as they were.
        If getData(SQL.ToString) Then
            m_Dirty  = False
            ReturnValue = True
        End If

        'ReSet Loading Status
        m_Loading = False

        Return ReturnValue

    End Function

    ''' <summary>
    ''' Fills every field from the first row of the result, writing the private fields directly, so
    ''' no setter runs and nothing is marked dirty. An empty result leaves the fields untouched and
    ''' returns False.
    ''' </summary>
    Private Function getData(ByVal pSQL As String) As Boolean

        Dim dt As DataTable
        Dim ReturnValue As Boolean = False

        dt = Dac.ExecDataReader(pSQL, False)
        If dt.Rows.Count = 0 Then
            Exit Function
        Else
            Dim row As DataRow = dt.Rows(0)
            ' NULL columns fall back to 0 for the two keys and False for the flags, the same
            ' values a new object starts with.
            m_RefNo = IIf(IsDBNull(row("RefNo")), 0, row("RefNo"))
            m_GroupRefNo = IIf(IsDBNull(row("GroupRefNo")), 0, row("GroupRefNo"))
            m_PracticeDetails = IIf(IsDBNull(row("PracticeDetails")), False, row("PracticeDetails"))
            m_Letters = IIf(IsDBNull(row("Letters")), False, row("Letters"))
            m_Backup = IIf(IsDBNull(row("Backup")), False, row("Backup"))
            m_Repair = IIf(IsDBNull(row("Repair")), False, row("Repair"))
            m_Restore = IIf(IsDBNull(row("Restore")), False, row("Restore"))
            m_Settings = IIf(IsDBNull(row("Settings")), False, row("Settings"))
            m_Options = IIf(IsDBNull(row("Options")), False, row("Options"))
            m_ClientID = IIf(IsDBNull(row("ClientID")), False, row("ClientID"))
            m_TemplateSetup = IIf(IsDBNull(row("TemplateSetup")), False, row("TemplateSetup"))
            m_Notes = IIf(IsDBNull(row("Notes")), False, row("Notes"))
            ReturnValue = True
        End If

        Return ReturnValue

    End Function

    ''' <summary>
    ''' A clean record returns True on either path with no database call.
    ''' </summary>
    Function Save() As Boolean

        Dim ReturnValue As Boolean = False

        If m_RefNo = 0 Then
            ReturnValue = InsertData()
        Else
            ReturnValue = UpdateData()
        End If

        Return ReturnValue

    End Function

    Private Function InsertData() As Boolean

        Dim ReturnValue As Boolean = False
        Dim SQL As New System.Text.StringBuilder
        Dim vals As New System.Text.StringBuilder
        Dim params(10) As System.Data.Common.DbParameter
        Dim newRefNo As Int64 = 0

        ' A new but unchanged object inserts nothing and keeps RefNo 0, even though Save returns
        ' True.
        If m_Dirty  Then
            'Create SQL string
            SQL.Append("INSERT INTO Sys_MenuPermissions (")
            vals.Append(" VALUES(")

            SQL.Append("[GroupRefNo],")
            vals.Append("@GroupRefNo,")
            ' Parameters fill params in the same order as the placeholders, indexes 0 to 10 for
            ' the eleven columns. GroupRefNo is written as it stands, 0 included.
            params(0) = Dac.Parameter("@GroupRefNo", m_GroupRefNo)

            SQL.Append("[PracticeDetails],")
            vals.Append("@PracticeDetails,")
            params(1) = Dac.Parameter("@PracticeDetails", m_PracticeDetails)

            SQL.Append("[Letters],")
            vals.Append("@Letters,")
            params(2) = Dac.Parameter("@Letters", m_Letters)

            SQL.Append("[Backup],")
            vals.Append("@Backup,")
            params(3) = Dac.Parameter("@Backup", m_Backup)

            SQL.Append("[Repair],")
            vals.Append("@Repair,")
            params(4) = Dac.Parameter("@Repair", m_Repair)

            SQL.Append("[Restore],")
            vals.Append("@Restore,")
            params(5) = Dac.Parameter("@Restore", m_Restore)

            SQL.Append("[Settings],")
            vals.Append("@Settings,")
            params(6) = Dac.Parameter("@Settings", m_Settings)

            SQL.Append("[Options],")
            vals.Append("@Options,")
            params(7) = Dac.Parameter("@Options", m_Options)

            SQL.Append("[ClientID],")
            vals.Append("@ClientID,")
            params(8) = Dac.Parameter("@ClientID", m_ClientID)

            SQL.Append("[TemplateSetup],")
            vals.Append("@TemplateSetup,")
            params(9) = Dac.Parameter("@TemplateSetup", m_TemplateSetup)

            SQL.Append("[Notes])")
            vals.Append("@Notes)")
            params(10) = Dac.Parameter("@Notes", m_Notes)

            SQL.Append(vals.ToString())

            ' A non-zero result is taken as the new row's key. On zero, RefNo stays 0 and Dirty
            ' stays set, so Save returns False and the next Save attempts the insert again.
            newRefNo = Dac.ExecNonQueryParam(SQL.ToString, params)

            ' the function returns the new refno
            If Not newRefNo = 0 Then
                'Update Class properties 
                m_RefNo = newRefNo
                m_Dirty  = False
                ReturnValue = True
            End If

        Else
            ReturnValue = True
        End If

        Return ReturnValue
    End Function

    ''' <summary>
    ''' Rewrites every column of the row whose RefNo matches, not only the changed ones.
    ''' </summary>
    Private Function UpdateData() As Boolean

        Dim ReturnValue As Boolean = False
        Dim SQL As New System.Text.StringBuilder
        ' Twelve slots hold the eleven column values at 0 to 10 and the WHERE key at 11.
        Dim params(11) As System.Data.Common.DbParameter

        If m_Dirty  Then
            SQL.Append("UPDATE Sys_MenuPermissions SET ")

            SQL.Append("[GroupRefNo] = @GroupRefNo,")
            params(0) = Dac.Parameter("@GroupRefNo", m_GroupRefNo)

            SQL.Append("[PracticeDetails] = @PracticeDetails,")
            params(1) = Dac.Parameter("@PracticeDetails", m_PracticeDetails)

            SQL.Append("[Letters] = @Letters,")
            params(2) = Dac.Parameter("@Letters", m_Letters)

            SQL.Append("[Backup] = @Backup,")
            params(3) = Dac.Parameter("@Backup", m_Backup)

            SQL.Append("[Repair] = @Repair,")
            params(4) = Dac.Parameter("@Repair", m_Repair)

            SQL.Append("[Restore] = @Restore,")
            params(5) = Dac.Parameter("@Restore", m_Restore)

            SQL.Append("[Settings] = @Settings,")
            params(6) = Dac.Parameter("@Settings", m_Settings)

            SQL.Append("[Options] = @Options,")
            params(7) = Dac.Parameter("@Options", m_Options)

            SQL.Append("[ClientID] = @ClientID,")
            params(8) = Dac.Parameter("@ClientID", m_ClientID)

            SQL.Append("[TemplateSetup] = @TemplateSetup,")
            params(9) = Dac.Parameter("@TemplateSetup", m_TemplateSetup)

            SQL.Append("[Notes] = @Notes ")
            params(10) = Dac.Parameter("@Notes", m_Notes)

            SQL.Append("WHERE RefNo = @RefNo")
            params(11) = Dac.Parameter("@RefNo", m_RefNo)

            ' Dirty is cleared and True returned after this call whatever it returns, including
            ' when no row matches RefNo.
            Dac.ExecNonQueryParam(SQL.ToString, params)
            m_Dirty  = False
            ReturnValue = True
        Else
            ' A clean record needs no write and counts as saved.
            ReturnValue = True
        End If

        Return ReturnValue

    End Function

#End Region

End Class
