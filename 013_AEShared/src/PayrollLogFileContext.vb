' Reads and writes document trace records in the sys_DocumentTrace table of the company's linked
' data source. Each public method first points Dac.DataPath at the settings' LinkedDataPath and
' then runs its SQL. ReadLogFile turns every row into a KLogFileEntry, replacing null columns with
' defaults. The single-entry WriteLogFile inserts one row using the command built by
' CreateCommandAndParameters, and the list overload calls it once per entry.
Imports QuameRia
Imports System.Collections.Generic

Public Class PayrollLogFileContext
    Inherits absKLogFile

    Public Overrides Function ReadLogFile(pComms As absApplicationSettings) As List(Of KLogFileEntry)
        Dim LogFileEntries As New List(Of KLogFileEntry)
        Dim oTable As DataTable = Nothing
        Dim oRow As DataRow = Nothing

        Dac.DataPath = pComms.LinkedDataPath
        oTable = Dac.ExecDataTable(
                                    "SELECT " _
                                     & "[RefNo]," _
                                     & "[Emp_RefNo]," _
                                     & "[Template]," _
                                     & "[DateCreated]," _
                                     & "[CreatedBy]," _
                                     & "[Location]," _
                                     & "[StageNumber]," _
                                     & "[Stagetext]," _
                                     & "[Filename] " _
                                     & "FROM sys_DocumentTrace")
        ' Null columns become 0, an empty string or Nothing (for DateCreated) before construction,
        ' so an entry never receives DBNull; an empty table returns an empty list.
        If oTable.Rows.Count > 0 Then
            For Each oRow In oTable.Rows
                Dim NewEntry As New KLogFileEntry(
                                IIf(IsDBNull(oRow("Refno")), 0, oRow("Refno")),
                                IIf(IsDBNull(oRow("EMP_RefNo")), 0, oRow("EMP_RefNo")),
                                IIf(IsDBNull(oRow("Template")), "", oRow("Template")),
                                IIf(IsDBNull(oRow("DateCreated")), Nothing, oRow("DateCreated")),
                                IIf(IsDBNull(oRow("CreatedBy")), "", oRow("CreatedBy")),
                                IIf(IsDBNull(oRow("Location")), "", oRow("Location")),
                                IIf(IsDBNull(oRow("StageNumber")), 0, oRow("StageNumber")),
                                IIf(IsDBNull(oRow("StageText")), "", oRow("StageText")),
                                IIf(IsDBNull(oRow("Filename")), "", oRow("Filename"))
                                )
                LogFileEntries.Add(NewEntry)
            Next
        End If
        oTable = Nothing
        oRow = Nothing
        Return LogFileEntries
    End Function

    Public Overrides Function WriteLogFile(pComms As absApplicationSettings, pLogfileEntry As KLogFileEntry) As Boolean
        Dac.DataPath = pComms.LinkedDataPath
        ' RefNo is not part of the insert; the returned Boolean is True when the insert affected
        ' at least one row.
        Dim cnts = CreateCommandAndParameters(pLogfileEntry)
        Return CBool(Dac.ExecNonQueryParam(cnts.SqlCommand, cnts.SQLParams))

    End Function

    Public Overrides Function WriteLogFile(pComms As absApplicationSettings, pLogfileList As Generic.List(Of KLogFileEntry)) As Int64
        WriteLogFile = 0
        If pLogfileList.Count > 0 Then
            For Each Item In pLogfileList
                ' The argument list makes this a call to the single-entry overload, while the bare
                ' function name is the return value, so the result counts entries whose write
                ' returned False, e.g. 5 entries with 2 failures returns 2. An empty list returns
                ' 0.
                If Not WriteLogFile(pComms, Item) Then WriteLogFile += 1
            Next

        End If
    End Function

    Private Function CreateCommandAndParameters(pLogfileEntry As KLogFileEntry) As CommandAndParameters
        Dim sb As New Text.StringBuilder
        Dim sbp As New Text.StringBuilder
        ' Eight parameters, indices 0 to 7; column names go into sb and placeholders into sbp in
        ' the same order, so adding a column means resizing this array and appending to both
        ' builders at matching positions.
        Dim prms(7) As Data.Common.DbParameter 'ZERO BASED

        sb.Append("INSERT INTO sys_DocumentTrace (")
        sbp.Append(" VALUES(")

        sb.Append("[EMP_RefNo], ")
        prms(0) = Dac.Parameter("@EMPRefNo", pLogfileEntry.Emp_RefNo)
        sbp.Append("@EMPRefNo, ")
        sb.Append("[Template], ")
        prms(1) = Dac.Parameter("@Template", pLogfileEntry.Template)
        sbp.Append("@Template, ")
        sb.Append("[DateCreated], ")
        prms(2) = Dac.Parameter("@DateCreated", pLogfileEntry.DateCreated)
        sbp.Append("@DateCreated, ")
        sb.Append("[CreatedBy], ")
        prms(3) = Dac.Parameter("@CreatedBy", pLogfileEntry.CreatedBy)
        sbp.Append("@CreatedBy, ")
        sb.Append("[Location], ")
        prms(4) = Dac.Parameter("@Location", pLogfileEntry.Location)
        sbp.Append("@Location, ")
        sb.Append("[StageNumber], ")
        prms(5) = Dac.Parameter("@StageNum", pLogfileEntry.StageNumber)
        sbp.Append("@StageNum, ")
        sb.Append("[StageText], ")
        prms(6) = Dac.Parameter("@StageText", pLogfileEntry.StageText)
        sbp.Append("@StageText, ")
        sb.Append("[FileName]) ")
        prms(7) = Dac.Parameter("@Filename", pLogfileEntry.sFilename)
        sbp.Append("@Filename) ")
        ' Joining the builders yields "INSERT INTO sys_DocumentTrace ([EMP_RefNo], ...,
        ' [FileName])  VALUES(@EMPRefNo, ..., @Filename) ", whose placeholders line up with prms
        ' by name.
        sb.Append(sbp.ToString)
        Return New CommandAndParameters(sb.ToString, prms)
    End Function
End Class
