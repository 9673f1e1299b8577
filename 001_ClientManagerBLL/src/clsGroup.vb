' Represents one row of Sys_Groups together with its four permission sets, and writes changes back
' through DAC_DAL. Data comes in through Load or the DataRow constructor. Both go through
' RowToClass, which fills the scalar fields and then calls LoadByGroup on each permission set.
' Property setters mark the group dirty unless m_Loading is set, and the Dirty getter and Save
' also fold in the permission sets' own flags. Save runs an INSERT when RefNo is 0 and an UPDATE
' otherwise, then saves the permission sets with the group's number as GroupRefNo.
Imports System.Text
Imports ClientManager_DAL
Imports DAC_DAL
Imports System.ComponentModel.DataAnnotations

Public Class clsGroup

#Region "Fields"
    ''' <summary>
    ''' Zero means the group is not yet stored. Save uses it to choose InsertData over UpdateData,
    ''' and a successful InsertData replaces it with the number the insert returns.
    ''' </summary>
    Private m_RefNo As Long
    Private m_Name As String
    Private m_Priority As Double
    ''' <summary>
    ''' Set by the property setters and by the permission roll-up in Dirty and Save. Cleared only
    ''' after a successful Load, RowToClass from the DataRow constructor, or a successful save.
    ''' </summary>
    Private m_Dirty As Boolean
    ''' <summary>
    ''' True only while Load runs, so that setters called then do not flag changes. It is reset in a
    ''' Finally block so an exception cannot leave it on.
    ''' </summary>
    Private m_Loading As Boolean
    Private m_MenuPermissions As clsMenuPermissions

    Private m_ReportPermissions As clsReportPermissions
    Private m_ModulePermissions As clsModulePermissions
    Private m_TaskPermissions As clsTaskPermissions

#End Region

#Region "Properties"

    Public ReadOnly Property RefNo() As Long
        Get
            Return m_RefNo
        End Get
    End Property

    ''' <summary>
    ''' These annotations take effect only through IsValid. Save does not call IsValid, so callers
    ''' must validate before saving.
    ''' </summary>
    <Required(ErrorMessage:="Name is required")> _
    <StringLength(50, ErrorMessage:="Name length cannot exceed 50 characters")> _
    Public Property Name() As String
        Get
            Return m_Name
        End Get
        Set(ByVal value As String)
            ' VB string equality treats Nothing and String.Empty as equal, so switching between
            ' them does not mark the group dirty.
            If Not m_Name = value Then
                m_Name = value
                If Not m_Loading Then m_Dirty = True
            End If
        End Set
    End Property

    Public Property Priority() As Double

        Get
            Return m_Priority
        End Get
        Set(ByVal value As Double)
            If Not (m_Priority = value) Then
                m_Priority = value
                If Not m_Loading Then m_Dirty = True

            End If
        End Set

    End Property

    Public ReadOnly Property Dirty() As Boolean
        Get
            ' Once any permission set reports dirty, the result is stored in m_Dirty. The group
            ' then stays dirty until a save or load clears it, even if that permission set's flag
            ' later goes back to False.
            If Not m_Dirty Then
                m_Dirty = m_MenuPermissions.Dirty Or _
                       m_ReportPermissions.Dirty Or _
                       m_ModulePermissions.Dirty Or _
                       m_TaskPermissions.Dirty
            End If
            Return m_Dirty
        End Get

    End Property

    Public ReadOnly Property MenuPermissions() As clsMenuPermissions
        Get
            Return m_MenuPermissions
        End Get
    End Property

    Public ReadOnly Property ModulePermissions() As clsModulePermissions
        Get
            Return m_ModulePermissions
        End Get

    End Property

    Public ReadOnly Property ReportPermissions() As clsReportPermissions
        Get
            Return m_ReportPermissions
        End Get
    End Property

    Public ReadOnly Property TaskPermissions() As clsTaskPermissions
        Get
            Return m_TaskPermissions
        End Get
    End Property

#End Region

#Region "Constructors"

    Public Sub New()
        m_RefNo = 0
        m_Name = String.Empty
        m_Priority = 0
        m_Dirty = False
        m_Loading = False
        m_MenuPermissions = New clsMenuPermissions
        m_ReportPermissions = New clsReportPermissions
        m_ModulePermissions = New clsModulePermissions
        m_TaskPermissions = New clsTaskPermissions
    End Sub
    ''' <summary>
    ''' RefNo stays 0 unless Load finds the row. Load's result is ignored, so a missing row yields
    ''' an empty, clean group with RefNo 0.
    ''' </summary>
    Public Sub New(ByVal pRefNo As Long)
        m_RefNo = 0
        m_Name = String.Empty
        m_Priority = 0
        m_Dirty = False
        m_Loading = False

        m_MenuPermissions = New clsMenuPermissions
        m_ReportPermissions = New clsReportPermissions
        m_ModulePermissions = New clsModulePermissions
        m_TaskPermissions = New clsTaskPermissions
        If pRefNo <> 0 Then
            Load(pRefNo)
        End If
    End Sub
    ''' <summary>
    ''' A Nothing row keeps the defaults. Otherwise RowToClass either succeeds or rethrows, so a row
    ''' lacking RefNo, Name or Priority makes construction fail.
    ''' </summary>
    Public Sub New(ByVal pDatarow As DataRow)
        m_RefNo = 0
        m_Name = String.Empty
        m_Priority = 0
        m_Dirty = False
        m_Loading = False

        m_MenuPermissions = New clsMenuPermissions
        m_ReportPermissions = New clsReportPermissions
        m_ModulePermissions = New clsModulePermissions
        m_TaskPermissions = New clsTaskPermissions
        If Not pDatarow Is Nothing Then
            If RowToClass(pDatarow) = True Then
                m_Dirty = False
            End If
        End If
    End Sub

#End Region


#Region "Methods"

    Public Function Load(ByVal pRefNo As Long) As Boolean
        Dim bOK As Boolean = False
        Dim aDaTable As System.Data.DataTable
        Dim aDaRow As System.Data.DataRow
        Dim sb As New StringBuilder
        m_Loading = True
        Try
        ' pRefNo is a Long and is formatted straight into the statement text. Only the first
        ' returned row is used.
        sb.AppendFormat("SELECT [RefNo], [Name], [Priority] FROM Sys_Groups WHERE RefNo = {0}", pRefNo)
        aDaTable = DAC_DAL.Dac.ExecDataReader(sb.ToString, False)

        If aDaTable.Rows.Count <> 0 Then
            aDaRow = aDaTable.Rows(0)
            If RowToClass(aDaRow) = True Then
                m_Dirty = False
                bOK = True
            End If
        End If
        Finally
            m_Loading = False
        End Try
        Return bOK
    End Function
    ''' <summary>
    ''' Maps DBNull to defaults: a NULL Priority becomes 0 and a NULL Name becomes String.Empty. It
    ''' then loads each permission set for the mapped RefNo. It either returns True or rethrows, so
    ''' False never reaches a caller.
    ''' </summary>
    Private Function RowToClass(ByVal DR As DataRow)
        Dim Ret As Boolean = False
        Try

            m_RefNo = CLng(IIf(DR.Item("RefNo").Equals(System.DBNull.Value), 0, DR.Item("RefNo")))
            m_Name = CStr(IIf(DR.Item("Name").Equals(System.DBNull.Value), String.Empty, DR.Item("Name")))
            m_Priority = CDbl(IIf(DR.Item("Priority").Equals(System.DBNull.Value), 0, DR.Item("Priority")))

            ' These calls must come after m_RefNo is set because they key on it. A row with a NULL
            ' RefNo loads the sets for group 0.
            m_MenuPermissions.LoadByGroup(m_RefNo)
            m_TaskPermissions.LoadByGroup(m_RefNo)
            m_ReportPermissions.LoadByGroup(m_RefNo)
            m_ModulePermissions.LoadByGroup(m_RefNo)

            Ret = True
        Catch ex As Exception
            Ret = False
            Throw
        End Try
        Return Ret
    End Function


    Public Function Save() As Boolean
        Dim RetVal As Boolean = False
        ' InsertData and UpdateData read m_Dirty directly, so the permission sets' flags are
        ' rolled in here first. Without this, a change made only to permissions would not be
        ' written.
        If Not m_Dirty Then
            m_Dirty = m_MenuPermissions.Dirty Or _
               m_ReportPermissions.Dirty Or _
               m_ModulePermissions.Dirty Or _
               m_TaskPermissions.Dirty
        End If


        ' Example: a group built with New() has RefNo 0 and goes to InsertData, while one loaded
        ' as RefNo 12 goes to UpdateData.
        If m_RefNo = 0 Then
            RetVal = InsertData()
        Else
            RetVal = UpdateData()
        End If

        Return RetVal
    End Function

    Private Function InsertData() As Boolean
        Dim bReturn As Boolean = False
        Dim sbFields As New StringBuilder
        Dim sbValues As New StringBuilder
        Dim aDbParameters(1) As System.Data.Common.DbParameter
        Dim aGroupNumber As Long = 0
        If m_Dirty Then
            sbFields.Append("INSERT INTO Sys_Groups (")
            sbValues.Append(" VALUES(")
            sbFields.Append("[Name],")
            sbValues.Append("@Name,")
            ' Empty names are stored as NULL, and RowToClass turns NULL back into String.Empty, so
            ' the value round-trips.
            If String.IsNullOrEmpty(m_Name) Then
                aDbParameters(0) = DAC_DAL.Dac.Parameter("@Name", System.DBNull.Value)
            Else
                aDbParameters(0) = DAC_DAL.Dac.Parameter("@Name", m_Name)
            End If

            sbFields.Append("[Priority])")
            sbValues.Append("@Priority)")
            aDbParameters(1) = DAC_DAL.Dac.Parameter("@Priority", m_Priority)

            sbFields.Append(sbValues.ToString)
            ' The return value is taken as the new group's RefNo and is handed to each permission
            ' set as GroupRefNo.
            aGroupNumber = DAC_DAL.Dac.ExecNonQueryParam(sbFields.ToString, aDbParameters)
            ' A RefNo of 0 marks a permission set that has never been stored, so a new group
            ' writes each such set even if it was not edited.
            If m_ModulePermissions.Dirty OrElse m_ModulePermissions.RefNo = 0 Then
                m_ModulePermissions.GroupRefNo = aGroupNumber
                m_ModulePermissions.Save()
            End If
            If m_MenuPermissions.Dirty OrElse m_MenuPermissions.RefNo = 0 Then
                m_MenuPermissions.GroupRefNo = aGroupNumber
                m_MenuPermissions.Save()
            End If
            If m_TaskPermissions.Dirty OrElse m_TaskPermissions.RefNo = 0 Then
                m_TaskPermissions.GroupRefNo = aGroupNumber
                m_TaskPermissions.Save()
            End If
            If m_ReportPermissions.Dirty OrElse m_ReportPermissions.RefNo = 0 Then
                m_ReportPermissions.GroupRefNo = aGroupNumber
                m_ReportPermissions.Save()
            End If


            ' The permission sets are saved before this check, so they receive aGroupNumber even
            ' when it is 0. In that case the group keeps RefNo 0, stays dirty and returns False.
            If aGroupNumber <> 0 Then
                m_RefNo = aGroupNumber
                m_Dirty = False
                bReturn = True
            End If
        Else
            ' Nothing changed, so nothing is written and the call counts as success.
            bReturn = True
        End If
        Return bReturn
    End Function
    Private Function UpdateData() As Boolean
        Dim bReturn As Boolean = False
        Dim sb As New StringBuilder
        Dim aDbParameters(2) As System.Data.Common.DbParameter
        If m_Dirty Then

            sb.Append("UPDATE Sys_Groups SET ")


            sb.Append("[Name] = @Name,")
            If String.IsNullOrEmpty(m_Name) Then
                aDbParameters(0) = DAC_DAL.Dac.Parameter("@Name", System.DBNull.Value)
            Else
                aDbParameters(0) = DAC_DAL.Dac.Parameter("@Name", m_Name)
            End If

            sb.Append("[Priority] = @Priority ")
            aDbParameters(1) = DAC_DAL.Dac.Parameter("@Priority", m_Priority)

            sb.Append("WHERE RefNo = @RefNo")
            aDbParameters(2) = DAC_DAL.Dac.Parameter("@RefNo", m_RefNo)
            ' The return value is not used. Success is reported once the statement runs without
            ' throwing.
            DAC_DAL.Dac.ExecNonQueryParam(sb.ToString, aDbParameters)

            ' Unlike InsertData, only dirty permission sets are saved here, and unchanged ones are
            ' left alone.
            If m_ModulePermissions.Dirty Then
                m_ModulePermissions.GroupRefNo = m_RefNo
                m_ModulePermissions.Save()
            End If
            If m_MenuPermissions.Dirty Then
                m_MenuPermissions.GroupRefNo = m_RefNo
                m_MenuPermissions.Save()
            End If
            If m_TaskPermissions.Dirty Then
                m_TaskPermissions.GroupRefNo = m_RefNo
                m_TaskPermissions.Save()
            End If
            If m_ReportPermissions.Dirty Then
                m_ReportPermissions.GroupRefNo = m_RefNo
                m_ReportPermissions.Save()
            End If


            m_Dirty = False
            bReturn = True
        Else
            bReturn = True
        End If
        Return bReturn
    End Function
    ''' <summary>
    ''' Passes this instance to clsValidator and returns the list it builds. The Required and
    ''' StringLength rules on Name are the annotations declared in this class.
    ''' </summary>
    Public Function IsValid() As List(Of ValidationResult)
        Return clsValidator.IsValid(Me)
    End Function

#End Region


End Class
