' Holds one row of Sys_TaskPermissions, a set of task flags tied to a group, and moves it between
' this object and the database. Load or LoadByGroup builds a SELECT and passes it to getData,
' which copies the first returned row into the fields. The property setters mark the object dirty
' when a value really changes. Save then calls InsertData while RefNo is still 0 and UpdateData
' otherwise. m_Dirty and m_Loading are the shared state: a save reaches the database only while
' m_Dirty is True, and m_Loading stops the setters from raising it.
Imports DAC_DAL.Dac
Imports System.Text

Public Class clsTaskPermissions
#Region " Declarations "
    ''' <summary>
    ''' Zero means the row has not been stored yet, and Save uses that to choose between insert and
    ''' update. Only getData and a successful InsertData change it.
    ''' </summary>
    Private m_RefNo As Long = 0
    Private m_GroupRefNo As Long = 0
    Private m_TaskEmail As Boolean = False
    Private m_TaskGroups As Boolean = False
    Private m_TaskTasks As Boolean = False
    Private m_TaskTimesheetBilling As Boolean = False
    Private m_TaskViewFinancialInfo As Boolean = False
    ''' <summary>
    ''' Set by the property setters on a real change, and cleared after a successful load or save.
    ''' While it is False, Save writes nothing and still returns True.
    ''' </summary>
    Private m_Dirty As Boolean = False
    ''' <summary>
    ''' While this is True, the setters change values without setting m_Dirty. Load and LoadByGroup
    ''' raise it around their read.
    ''' </summary>
    Private m_Loading As Boolean = False
#End Region

#Region " Contructors "
    Public Sub New()

    End Sub

    ''' <summary>
    ''' A zero pRefNo skips the load and leaves a blank object that Save will insert. The result of
    ''' Load is ignored here, so a RefNo with no matching row also leaves the defaults in place.
    ''' </summary>
    Public Sub New(ByVal pRefNo As Long)
        If pRefNo <> 0 Then
            Load(pRefNo)
        End If
    End Sub
#End Region

#Region " Public Properties "
    Public ReadOnly Property RefNo() As Long
        Get
            Return m_RefNo
        End Get
    End Property

    Public Property GroupRefNo() As Long
        Get
            Return m_GroupRefNo
        End Get
        Set(ByVal value As Long)
            ' Assigning the value already held is ignored, so setting a loaded value again does
            ' not force an update.
            If m_GroupRefNo <> value Then
                m_GroupRefNo = value
                If m_Loading = False Then
                    m_Dirty = True
                End If
            End If
        End Set
    End Property

    Public Property TaskEmail() As Boolean
        Get
            Return m_TaskEmail
        End Get
        Set(ByVal value As Boolean)
            If m_TaskEmail <> value Then
                m_TaskEmail = value
                If m_Loading = False Then
                    m_Dirty = True
                End If
            End If
        End Set
    End Property

    Public Property TaskGroups() As Boolean
        Get
            Return m_TaskGroups
        End Get
        Set(ByVal value As Boolean)
            If m_TaskGroups <> value Then
                m_TaskGroups = value
                If m_Loading = False Then
                    m_Dirty = True
                End If
            End If
        End Set
    End Property

    Public Property TaskTasks() As Boolean
        Get
            Return m_TaskTasks
        End Get
        Set(ByVal value As Boolean)
            If m_TaskTasks <> value Then
                m_TaskTasks = value
                If m_Loading = False Then
                    m_Dirty = True
                End If
            End If
        End Set
    End Property

    Public Property TaskTimesheetBilling() As Boolean
        Get
            Return m_TaskTimesheetBilling
        End Get
        Set(ByVal value As Boolean)
            If m_TaskTimesheetBilling <> value Then
                m_TaskTimesheetBilling = value
                If m_Loading = False Then
                    m_Dirty = True
                End If
            End If
        End Set
    End Property

    Public Property TaskViewFinancialInfo() As Boolean
        Get
            Return m_TaskViewFinancialInfo
        End Get
        Set(ByVal value As Boolean)
            If m_TaskViewFinancialInfo <> value Then
                m_TaskViewFinancialInfo = value
                If m_Loading = False Then
                    m_Dirty = True
                End If
            End If
        End Set
    End Property

    Public ReadOnly Property Dirty() As Boolean
        Get
            Return m_Dirty
        End Get
    End Property

#End Region

#Region " Loading Functions "
    ''' <summary>
    ''' When no row has this RefNo, it returns False and leaves every field and m_Dirty as they
    ''' were.
    ''' </summary>
    Public Function Load(ByVal pRefNo As Long) As Boolean
        Dim bReturn As Boolean = False
        Dim sSQL As New StringBuilder

        m_Loading = True
        sSQL.AppendFormat("SELECT * FROM Sys_TaskPermissions WHERE RefNo = {0}", pRefNo)

        If getData(sSQL.ToString) = True Then
            m_Dirty = False
            bReturn = True
        End If
        m_Loading = False

        Return bReturn
    End Function

    ''' <summary>
    ''' Finds the permissions by their group instead of by id. If several rows share the group,
    ''' getData takes whichever row comes first in the result.
    ''' </summary>
    Public Function LoadByGroup(ByVal pGroupRefNo As Long) As Boolean
        Dim bReturn As Boolean = False
        Dim sSQL As New StringBuilder

        m_Loading = True
        sSQL.AppendFormat("SELECT * FROM Sys_TaskPermissions WHERE GroupRefNo = {0}", pGroupRefNo)
        If getData(sSQL.ToString) = True Then
            m_Dirty = False
            bReturn = True
        End If
        m_Loading = False

        Return bReturn
    End Function

    ''' <summary>
    ''' Rows.Count is tested as a Boolean, so any non-zero count means found, and only row 0 is
    ''' read. A NULL column gives 0 for the ids and False for the flags. The fields are written
    ''' directly rather than through the properties, so m_Dirty is left for the caller to clear.
    ''' </summary>
    Private Function getData(ByVal pSQL As String) As Boolean
        Dim bReturn As Boolean = False

        Dim dt As DataTable
        dt = ExecDataReader(pSQL, False)

        If dt.Rows.Count Then
            Dim dr As DataRow = dt.Rows(0)
            m_RefNo = IIf(IsDBNull(dr.Item("RefNo")), 0, dr.Item("RefNo"))
            m_GroupRefNo = IIf(IsDBNull(dr.Item("GrouprefNo")), 0, dr.Item("GroupRefNo"))
            m_TaskEmail = IIf(IsDBNull(dr.Item("TaskEmail")), False, dr.Item("TaskEmail"))
            m_TaskGroups = IIf(IsDBNull(dr.Item("TaskGroups")), False, dr.Item("TaskGroups"))
            m_TaskTasks = IIf(IsDBNull(dr.Item("TaskTasks")), False, dr.Item("TaskTasks"))
            m_TaskTimesheetBilling = IIf(IsDBNull(dr.Item("TaskTimesheetBilling")), False, dr.Item("TaskTimesheetBilling"))
            m_TaskViewFinancialInfo = IIf(IsDBNull(dr.Item("TaskViewFinancialInfo")), False, dr.Item("TaskViewFinancialInfo"))

            bReturn = True
        End If

        Return bReturn
    End Function
#End Region

#Region " Saving Functions "
    ''' <summary>
    ''' Example: a new object with TaskEmail set to True has RefNo 0 and m_Dirty True, so InsertData
    ''' runs; on a non-zero id, RefNo takes that id and later saves go to UpdateData. A new object
    ''' that was never changed is not inserted and keeps RefNo 0.
    ''' </summary>
    Public Function Save() As Boolean
        Dim bReturn As Boolean = False

        If m_RefNo = 0 Then
            bReturn = InsertData()
        Else
            bReturn = UpdateData()
        End If

        Return bReturn
    End Function

    Private Function InsertData() As Boolean
        Dim bReturn As Boolean = False
        Dim sSQLa As New StringBuilder
        Dim sSQLb As New StringBuilder
        ' An upper bound of 5 gives six slots, one for each column written, and every slot is
        ' filled below.
        Dim oPara(5) As Data.Common.DbParameter
        Dim lNewID As Long = 0

        If m_Dirty = True Then
            sSQLa.Append("INSERT INTO Sys_TaskPermissions (")
            sSQLb.Append(" VALUES(")

            sSQLa.Append("[GroupRefNo],")
            sSQLb.Append("@GroupRefNo,")
            oPara(0) = Parameter("@GroupRefNo", m_GroupRefNo)

            sSQLa.Append("[TaskEmail],")
            sSQLb.Append("@TaskEmail,")
            oPara(1) = Parameter("@TaskEmail", m_TaskEmail)

            sSQLa.Append("[TaskGroups],")
            sSQLb.Append("@TaskGroups,")
            oPara(2) = Parameter("@TaskGroups", m_TaskGroups)

            sSQLa.Append("[TaskTasks],")
            sSQLb.Append("@TaskTasks,")
            oPara(3) = Parameter("@TaskTasks", m_TaskTasks)

            sSQLa.Append("[TaskTimesheetBilling],")
            sSQLb.Append("@TaskTimesheetBilling,")
            oPara(4) = Parameter("@TaskTimesheetBilling", m_TaskTimesheetBilling)

            ' The last column closes both lists with ')'. The finished text reads INSERT INTO
            ' Sys_TaskPermissions ([GroupRefNo],...,[TaskViewFinancialInfo])
            ' VALUES(@GroupRefNo,...,@TaskViewFinancialInfo).
            sSQLa.Append("[TaskViewFinancialInfo])")
            sSQLb.Append("@TaskViewFinancialInfo)")
            oPara(5) = Parameter("@TaskViewFinancialInfo", m_TaskViewFinancialInfo)

            sSQLa.Append(sSQLb.ToString)

            lNewID = ExecNonQueryParam(sSQLa.ToString, oPara)
            ' The Long result is tested as a Boolean and taken as the new RefNo. A zero result
            ' leaves RefNo at 0 and m_Dirty True and returns False, so the next Save tries the
            ' insert again.
            If lNewID Then
                m_RefNo = lNewID
                m_Dirty = False
                bReturn = True
            End If
        Else
            'nothing has changed
            bReturn = True
        End If

        Return bReturn
    End Function

    Private Function UpdateData() As Boolean
        Dim bReturn As Boolean = False
        Dim sSQL As New StringBuilder
        ' Seven slots: the six columns plus @RefNo for the WHERE clause.
        Dim oPara(6) As Data.Common.DbParameter

        If m_Dirty = True Then
            sSQL.Append("UPDATE Sys_TaskPermissions SET ")

            sSQL.Append("[GroupRefNo] = @GroupRefNo,")
            oPara(0) = Parameter("@GroupRefNo", m_GroupRefNo)

            sSQL.Append("[TaskEmail] = @TaskEmail,")
            oPara(1) = Parameter("@TaskEmail", m_TaskEmail)

            sSQL.Append("[TaskGroups] = @TaskGroups,")
            oPara(2) = Parameter("@TaskGroups", m_TaskGroups)

            sSQL.Append("[TaskTasks] = @TaskTasks,")
            oPara(3) = Parameter("@TaskTasks", m_TaskTasks)

            sSQL.Append("[TaskTimesheetBilling] = @TaskTimesheetBilling,")
            oPara(4) = Parameter("@TaskTimesheetBilling", m_TaskTimesheetBilling)

            sSQL.Append("[TaskViewFinancialInfo] = @TaskViewFinancialInfo ")
            oPara(5) = Parameter("@TaskViewFinancialInfo", m_TaskViewFinancialInfo)

            sSQL.Append("WHERE RefNo = @RefNo")
            oPara(6) = Parameter("@RefNo", m_RefNo)

            ' Once this call returns without throwing, the object counts as saved, because its
            ' return value is not read.
            ExecNonQueryParam(sSQL.ToString, oPara)

            m_Dirty = False
            bReturn = True
        Else
            'nothing has changed
            bReturn = True
        End If

        Return bReturn
    End Function
#End Region

End Class
