' Stand-in for the report engine (CrystalDecisions.CrystalReports.Engine), a renderer that can't be had here.
' A report keeps what the program gives it (its file, data source, parameters, formula fields, selection formula and
' log-on), and its export writes a plain PDF that lists them and the rows of its data source, so that everything the
' program does after an export runs. Only the members the program uses.

Imports System.ComponentModel
Imports System.IO
Imports System.Text
Imports CrystalDecisions.Shared

Namespace CrystalDecisions.CrystalReports.Engine

    Public Class ReportDocument
        Inherits Component

        Private m_DataSource As Object
        Private ReadOnly m_Parameters As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)

        Public ReadOnly Property FileName As String = ""
        Public Property RecordSelectionFormula As String = ""
        Public ReadOnly Property DataDefinition As New DataDefinition
        Public ReadOnly Property Database As New Database
        ''' <summary>
        ''' Always empty here, while the engine lists the subreports that the report file holds.
        ''' </summary>
        Public ReadOnly Property Subreports As New Subreports
        Public ReadOnly Property ExportOptions As New ExportOptions
        Public ReadOnly Property ParameterFields As New ParameterFields

        ''' <summary>Opens a report file; a missing file fails as the engine does.</summary>
        Public Sub Load(ByVal filename As String)
            ' A missing file throws FileNotFoundException here, while the engine reports a failed
            ' load with its own LoadSaveReportException.
            If Not File.Exists(filename) Then Throw New FileNotFoundException("Load report failed.", filename)
            _FileName = filename
        End Sub

        ''' <summary>Takes a DataSet, a DataTable or a list of objects as the report's data.</summary>
        Public Sub SetDataSource(ByVal dataSource As Object)
            m_DataSource = dataSource
            ' The tables here are only the data source's own tables, rebuilt on each call, while
            ' the engine's tables come from the report file.
            Database.Tables.Clear()
            For Each table In DataTables()
                Database.Tables.Add(New Table(table.TableName))
            Next
        End Sub

        Public Sub SetParameterValue(ByVal name As String, ByVal value As Object)
            Dim discrete = TryCast(value, ParameterDiscreteValue)
            m_Parameters(name) = If(discrete Is Nothing, value, discrete.Value)
        End Sub

        Public Sub Export()
            ' Any format other than PDF, or any destination other than a disk file, throws here,
            ' while the engine exports to many formats and destinations.
            If ExportOptions.ExportFormatType <> ExportFormatType.PortableDocFormat OrElse ExportOptions.ExportDestinationType <> ExportDestinationType.DiskFile Then
                Throw New NotSupportedException("Only a PDF export to a disk file is available.")
            End If
            ExportToDisk(ExportFormatType.PortableDocFormat, CType(ExportOptions.DestinationOptions, DiskFileDestinationOptions).DiskFileName)
        End Sub

        Public Sub ExportToDisk(ByVal formatType As ExportFormatType, ByVal fileName As String)
            If formatType <> ExportFormatType.PortableDocFormat Then Throw New NotSupportedException("Only a PDF export is available.")
            ' The file holds the plain listing of the report's inputs and rows, not the report's
            ' layout as the engine renders it.
            File.WriteAllBytes(fileName, PlainPdf.Write(Listing()))
        End Sub

        Public Sub Close()
            ' Only the data source is dropped here; the file name, parameters, tables and log-on
            ' all stay set.
            m_DataSource = Nothing
        End Sub

        ''' <summary>What the report shows: its name, parameters, formulas, selection and the rows of its data.</summary>
        Public Function Listing() As List(Of String)
            Dim lines As New List(Of String)
            lines.Add("Report: " & Path.GetFileNameWithoutExtension(FileName))
            For Each parameter In m_Parameters
                lines.Add("Parameter " & parameter.Key & ": " & Convert.ToString(parameter.Value))
            Next
            For Each definition As ParameterFieldDefinition In DataDefinition.ParameterFields
                If Not m_Parameters.ContainsKey(definition.Name) AndAlso definition.CurrentValues.Count > 0 Then
                    lines.Add("Parameter " & definition.Name & ": " & Convert.ToString(definition.CurrentValues(0).Value))
                End If
            Next
            For Each formula As FormulaFieldDefinition In DataDefinition.FormulaFields
                lines.Add("Formula " & formula.Name & ": " & formula.Text)
            Next
            lines.Add("Selection: " & RecordSelectionFormula)
            For Each table In DataTables()
                lines.Add("")
                lines.Add("Table " & table.TableName & " (" & table.Rows.Count & " rows)")
                lines.Add(String.Join(" | ", table.Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName)))
                For Each row As DataRow In table.Rows
                    If row.RowState <> DataRowState.Deleted Then
                        lines.Add(String.Join(" | ", row.ItemArray.Select(Function(v) Convert.ToString(v))))
                    End If
                Next
            Next
            Return lines
        End Function

        Private Function DataTables() As List(Of DataTable)
            Dim tables As New List(Of DataTable)
            If TypeOf m_DataSource Is DataSet Then
                tables.AddRange(CType(m_DataSource, DataSet).Tables.Cast(Of DataTable))
            ElseIf TypeOf m_DataSource Is DataTable Then
                tables.Add(CType(m_DataSource, DataTable))
            ElseIf TypeOf m_DataSource Is IEnumerable Then
                Dim table As New DataTable("Items")
                table.Columns.Add("Item")
                For Each item In CType(m_DataSource, IEnumerable)
                    table.Rows.Add(Convert.ToString(item))
                Next
                tables.Add(table)
            End If
            Return tables
        End Function
    End Class

    Public Class Database
        Public ReadOnly Property Tables As New Tables
    End Class

    Public Class Tables
        Inherits List(Of Table)
    End Class

    Public Class Table
        Public Sub New(ByVal name As String)
            Me.Name = name
        End Sub

        Public ReadOnly Property Name As String
        Public ReadOnly Property LogOnInfo As TableLogOnInfo

        Public Sub ApplyLogOnInfo(ByVal logOnInfo As TableLogOnInfo)
            ' The log-on is only stored here and no database connection is made, while the engine
            ' logs the table on with it.
            _LogOnInfo = logOnInfo
        End Sub
    End Class

    Public Class Subreports
        Inherits List(Of ReportDocument)
    End Class

    Public Class DataDefinition
        Public ReadOnly Property ParameterFields As New ParameterFieldDefinitions
        Public ReadOnly Property FormulaFields As New FormulaFieldDefinitions
    End Class

    ''' <summary>
    ''' A report file here is a blank placeholder, so its parameters are the ones the program names: a definition is
    ''' made when it is first asked for.
    ''' </summary>
    Public Class ParameterFieldDefinitions
        Implements IEnumerable

        Private ReadOnly m_Fields As New List(Of ParameterFieldDefinition)

        ''' <summary>
        ''' An unknown name makes a new, empty definition here, while the engine's collection holds
        ''' only the parameters that the report file defines.
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal name As String) As ParameterFieldDefinition
            Get
                Dim field = m_Fields.FirstOrDefault(Function(f) String.Equals(f.Name, name, StringComparison.OrdinalIgnoreCase))
                If field Is Nothing Then
                    field = New ParameterFieldDefinition(name)
                    m_Fields.Add(field)
                End If
                Return field
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return m_Fields.GetEnumerator()
        End Function
    End Class

    Public Class ParameterFieldDefinition
        Private m_Values As New ParameterValues

        Public Sub New(ByVal name As String)
            Me.Name = name
        End Sub

        Public ReadOnly Property Name As String

        ''' <summary>A copy: the values count once they are applied.</summary>
        Public ReadOnly Property CurrentValues As ParameterValues
            Get
                Dim copy As New ParameterValues
                copy.AddRange(m_Values)
                Return copy
            End Get
        End Property

        Public Sub ApplyCurrentValues(ByVal values As ParameterValues)
            m_Values = values
        End Sub
    End Class

    ''' <summary>
    ''' Nothing fills this list here, so asking by name throws unless the program added a definition
    ''' itself, while the engine fills it from the report file.
    ''' </summary>
    Public Class FormulaFieldDefinitions
        Inherits List(Of FormulaFieldDefinition)

        Default Public Overloads ReadOnly Property Item(ByVal name As String) As FormulaFieldDefinition
            Get
                Dim field = Me.FirstOrDefault(Function(f) String.Equals(f.Name, name, StringComparison.OrdinalIgnoreCase))
                If field Is Nothing Then Throw New ArgumentException("Invalid field name.", NameOf(name))
                Return field
            End Get
        End Property
    End Class

    Public Class FormulaFieldDefinition
        Public Property Name As String = ""
        Public Property Text As String = ""
    End Class

    ''' <summary>Writes lines of text as a plain PDF document (Helvetica, A4, as many pages as the lines need).</summary>
    Friend NotInheritable Class PlainPdf
        Private Const LinesPerPage As Integer = 64

        Public Shared Function Write(ByVal lines As List(Of String)) As Byte()
            Dim pages = Math.Max(1, CInt(Math.Ceiling(lines.Count / LinesPerPage)))
            Dim objects As New List(Of String)
            objects.Add("<< /Type /Catalog /Pages 2 0 R >>")
            objects.Add("<< /Type /Pages /Kids [" & String.Join(" ", Enumerable.Range(0, pages).Select(Function(p) (4 + p * 2) & " 0 R")) & "] /Count " & pages & " >>")
            objects.Add("<< /Type /Font /Subtype /Type1 /BaseFont /Helvetica >>")
            For page = 0 To pages - 1
                Dim text As New StringBuilder("BT /F1 9 Tf 11 TL 40 800 Td")
                For Each line In lines.Skip(page * LinesPerPage).Take(LinesPerPage)
                    text.Append(" (" & Escape(line) & ") '")
                Next
                text.Append(" ET")
                objects.Add("<< /Type /Page /Parent 2 0 R /MediaBox [0 0 595 842] /Resources << /Font << /F1 3 0 R >> >> /Contents " & (5 + page * 2) & " 0 R >>")
                objects.Add("<< /Length " & text.Length & " >>" & vbLf & "stream" & vbLf & text.ToString() & vbLf & "endstream")
            Next
            Dim pdf As New StringBuilder("%PDF-1.4" & vbLf)
            Dim offsets As New List(Of Integer)
            For i = 0 To objects.Count - 1
                offsets.Add(pdf.Length)
                pdf.Append((i + 1) & " 0 obj" & vbLf & objects(i) & vbLf & "endobj" & vbLf)
            Next
            Dim xref = pdf.Length
            pdf.Append("xref" & vbLf & "0 " & (objects.Count + 1) & vbLf & "0000000000 65535 f " & vbLf)
            For Each offset In offsets
                pdf.Append(offset.ToString("0000000000") & " 00000 n " & vbLf)
            Next
            pdf.Append("trailer" & vbLf & "<< /Size " & (objects.Count + 1) & " /Root 1 0 R >>" & vbLf & "startxref" & vbLf & xref & vbLf & "%%EOF" & vbLf)
            Return Encoding.ASCII.GetBytes(pdf.ToString())
        End Function

        Private Shared Function Escape(ByVal line As String) As String
            Dim plain = New String(line.Select(Function(c) If(c >= " "c AndAlso c <= "~"c, c, "?"c)).ToArray())
            Return plain.Replace("\", "\\").Replace("(", "\(").Replace(")", "\)")
        End Function
    End Class

End Namespace
