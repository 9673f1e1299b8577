' Stand-in for the Janus Windows Forms grid's exporter (Janus.Windows.GridEX.Export.GridEXExporter) and print document
' (Janus.Windows.GridEX.GridEXPrintDocument), written from the callers in this repository. The exporter writes the
' grid's shown columns and rows as an Excel XML (SpreadsheetML) workbook; the print document prints them as a table.

Imports System.Drawing.Printing
Imports System.Xml

Namespace Janus.Windows.GridEX.Export

    Public Class GridEXExporter
        Inherits Component

        Public Sub New()
        End Sub

        Public Sub New(container As IContainer)
            If container IsNot Nothing Then container.Add(Me)
        End Sub

        Public Property GridEX As Janus.Windows.GridEX.GridEX
        Public Property ExportMode As ExportMode = ExportMode.AllRows
        Public Property SheetName As String = "Sheet1"
        Public Property IncludeExcelProcessingInstruction As Boolean = True
        Public Property IncludeHeaders As Boolean = True
        ''' <summary>
        ''' IncludeFormatStyle is never read in this stub, so the workbook gets no Styles element
        ''' and its cells carry no formatting; the Janus exporter writes the grid's formatting
        ''' styles into the workbook when this is True.
        ''' </summary>
        Public Property IncludeFormatStyle As Boolean = True
        ''' <summary>Kept, not acted on: the rows written are the ones the grid shows, child rows of expanded records among them.</summary>
        Public Property IncludeChildTables As Boolean

        ''' <summary>Writes the grid's shown columns and rows (or its selected rows) to the stream as an Excel XML workbook.</summary>
        Public Sub Export(stream As IO.Stream)
            If GridEX Is Nothing Then Throw New InvalidOperationException("GridEX is not set.")
            Dim cols As List(Of GridEXColumn) = GridEX.RootTable.Columns.Where(Function(c) c.Shown AndAlso Not c.ActAsSelector).ToList()
            Dim rows As GridEXRow() = If(ExportMode = ExportMode.SelectedRows, GridEX.SelectedItems, GridEX.GetRows())
            Const ss As String = "urn:schemas-microsoft-com:office:spreadsheet"
            Dim settings As New XmlWriterSettings With {.Indent = True, .Encoding = New System.Text.UTF8Encoding(False), .CloseOutput = False}
            Using w As XmlWriter = XmlWriter.Create(stream, settings)
                w.WriteStartDocument()
                If IncludeExcelProcessingInstruction Then w.WriteProcessingInstruction("mso-application", "progid=""Excel.Sheet""")
                w.WriteStartElement("Workbook", ss)
                w.WriteAttributeString("xmlns", "ss", Nothing, ss)
                w.WriteStartElement("Worksheet", ss)
                w.WriteAttributeString("Name", ss, SafeSheetName(SheetName))
                w.WriteStartElement("Table", ss)
                If IncludeHeaders Then
                    w.WriteStartElement("Row", ss)
                    For Each c As GridEXColumn In cols
                        WriteCell(w, ss, c.Caption)
                    Next
                    w.WriteEndElement()
                End If
                For Each r As GridEXRow In rows
                    w.WriteStartElement("Row", ss)
                    For Each c As GridEXColumn In cols
                        Dim v As Object = r.GetValue(c)
                        If TypeOf v Is Boolean Then
                            ' A Yes/No column, which the grid shows as a check box: an Excel Boolean cell (1 or 0).
                            WriteCell(w, ss, If(CBool(v), "1", "0"), "Boolean")
                        ElseIf c.ValueList.Count = 0 AndAlso String.IsNullOrEmpty(c.FormatString) AndAlso IsNumeric(v) AndAlso Not TypeOf v Is String Then
                            WriteCell(w, ss, Convert.ToString(v, Globalization.CultureInfo.InvariantCulture), "Number")
                        Else
                            WriteCell(w, ss, c.FormatValue(v))
                        End If
                    Next
                    w.WriteEndElement()
                Next
                w.WriteEndElement()
                w.WriteEndElement()
                w.WriteEndElement()
                w.WriteEndDocument()
            End Using
        End Sub

        Private Shared Sub WriteCell(w As XmlWriter, ss As String, text As String, Optional type As String = "String")
            w.WriteStartElement("Cell", ss)
            w.WriteStartElement("Data", ss)
            w.WriteAttributeString("Type", ss, type)
            w.WriteString(text)
            w.WriteEndElement()
            w.WriteEndElement()
        End Sub

        Private Shared Function SafeSheetName(name As String) As String
            If String.IsNullOrEmpty(name) Then Return "Sheet1"
            For Each ch As Char In ":\/?*[]"
                name = name.Replace(ch, "_"c)
            Next
            Return If(name.Length > 31, name.Substring(0, 31), name)
        End Function
    End Class

End Namespace

Namespace Janus.Windows.GridEX

    ''' <summary>Prints a grid's shown columns and rows as a table, page by page.</summary>
    Public Class GridEXPrintDocument
        Inherits PrintDocument

        Private mRows As GridEXRow()
        Private mCols As List(Of GridEXColumn)
        Private mNext As Integer
        Private mPage As Integer

        Public Property GridEX As GridEX
        Public Property FitColumns As FitColumnsMode = FitColumnsMode.NoFit
        Public Property ExpandFarColumn As Boolean
        Public Property PrintCollapsedRows As Boolean = True
        Public Property PrintHierarchical As Boolean
        Public Property RepeatHeaders As Boolean = True
        Public Property FooterDistance As Integer
        Public Property HeaderDistance As Integer
        Public Property PageHeaderLeft As String = ""
        Public Property PageHeaderCenter As String = ""
        Public Property PageHeaderRight As String = ""
        Public Property PageFooterLeft As String = ""
        Public Property PageFooterCenter As String = ""
        Public Property PageFooterRight As String = ""
        Public Property CardColumnsPerPage As Integer

        ''' <summary>The number of pages of the last preparation or printing.</summary>
        Public ReadOnly Property TotalPages As Integer

        ''' <summary>Counts the pages the grid takes.</summary>
        Public Sub PrepareDocument()
            Using bmp As New Bitmap(1, 1)
                Using g As Graphics = Graphics.FromImage(bmp)
                    Start()
                    Dim bounds As New Rectangle(0, 0, 827, 1169)
                    Dim m As New Margins(100, 100, 100, 100)
                    Try
                        bounds = DefaultPageSettings.Bounds
                        m = DefaultPageSettings.Margins
                    Catch ex As InvalidPrinterException
                        ' No printer on this machine: count the pages of an A4 sheet.
                    End Try
                    Dim area As New Rectangle(m.Left, m.Top, bounds.Width - m.Left - m.Right, bounds.Height - m.Top - m.Bottom)
                    Dim pages As Integer = 0
                    Do
                        pages += 1
                    Loop While PrintOnePage(g, area, False)
                    _TotalPages = pages
                End Using
            End Using
        End Sub

        Private Sub Start()
            If GridEX Is Nothing Then Throw New InvalidOperationException("GridEX is not set.")
            mRows = GridEX.GetRows()
            mCols = GridEX.RootTable.Columns.Where(Function(c) c.Shown AndAlso Not c.ActAsSelector).ToList()
            mNext = 0
            mPage = 0
        End Sub

        Protected Overrides Sub OnBeginPrint(e As PrintEventArgs)
            MyBase.OnBeginPrint(e)
            Start()
        End Sub

        Protected Overrides Sub OnPrintPage(e As PrintPageEventArgs)
            MyBase.OnPrintPage(e)
            Dim area As Rectangle = e.MarginBounds
            ' Mono's printer takes hundredths of an inch as points, and gives a landscape page's bounds upright: the
            ' drawing is scaled to points, and the margins are laid on the page as it is turned.
            If Not PrintController.IsPreview Then
                e.Graphics.PageUnit = GraphicsUnit.Point
                e.Graphics.ScaleTransform(0.72F, 0.72F)
                Dim page As Size = e.PageBounds.Size, m As Margins = e.PageSettings.Margins
                If e.PageSettings.Landscape AndAlso page.Height > page.Width Then page = New Size(page.Height, page.Width)
                area = New Rectangle(m.Left, m.Top, page.Width - m.Left - m.Right, page.Height - m.Top - m.Bottom)
            End If
            e.HasMorePages = PrintOnePage(e.Graphics, area, True)
            If Not e.HasMorePages Then _TotalPages = mPage
        End Sub

        ''' <summary>Lays out (and draws) one page from the next row; True when rows are left.</summary>
        Private Function PrintOnePage(g As Graphics, area As Rectangle, draw As Boolean) As Boolean
            mPage += 1
            Dim font As Font = If(GridEX.Font, Control.DefaultFont)
            Dim bold As New Font(font, FontStyle.Bold)
            Dim lineH As Integer = CInt(Math.Ceiling(font.GetHeight(g))) + 4
            Dim widths As New List(Of Single)
            Dim total As Single = mCols.Sum(Function(c) CSng(Math.Max(c.Width, 10)))
            Dim scale As Single = If(FitColumns = FitColumnsMode.NoFit OrElse total <= 0, 1.0F, area.Width / total)
            For Each c As GridEXColumn In mCols
                widths.Add(Math.Max(c.Width, 10) * scale)
            Next
            Dim y As Single = area.Top
            If Not String.IsNullOrEmpty(PageHeaderCenter) OrElse Not String.IsNullOrEmpty(PageHeaderLeft) OrElse Not String.IsNullOrEmpty(PageHeaderRight) Then
                If draw Then
                    Dim sf As New StringFormat With {.Alignment = StringAlignment.Center}
                    g.DrawString(PageHeaderCenter, bold, Brushes.Black, New RectangleF(area.Left, y, area.Width, lineH), sf)
                    g.DrawString(PageHeaderLeft, font, Brushes.Black, area.Left, y)
                    sf.Alignment = StringAlignment.Far
                    g.DrawString(PageHeaderRight, font, Brushes.Black, New RectangleF(area.Left, y, area.Width, lineH), sf)
                End If
                y += lineH * 1.5F + HeaderDistance
            End If
            If mPage = 1 OrElse RepeatHeaders Then
                If draw Then DrawLine(g, bold, area.Left, y, lineH, widths, mCols.Select(Function(c) c.Caption).ToList(), True)
                y += lineH
            End If
            While mNext < mRows.Length AndAlso y + lineH <= area.Bottom - lineH - FooterDistance
                Dim r As GridEXRow = mRows(mNext)
                If draw Then DrawLine(g, font, area.Left, y, lineH, widths, mCols.Select(Function(c) c.FormatValue(r.GetValue(c))).ToList(), False)
                y += lineH
                mNext += 1
            End While
            ' Only the footer's center text is drawn here, with "Page n" when it is blank;
            ' PageFooterLeft and PageFooterRight are kept but never printed in this stub, while
            ' the Janus print document prints the left and right footer texts as well.
            If draw Then
                Dim sf As New StringFormat With {.Alignment = StringAlignment.Center}
                Dim footer As String = If(String.IsNullOrEmpty(PageFooterCenter), "Page " & mPage, PageFooterCenter)
                g.DrawString(footer, font, Brushes.Black, New RectangleF(area.Left, area.Bottom - lineH, area.Width, lineH), sf)
            End If
            bold.Dispose()
            Return mNext < mRows.Length
        End Function

        Private Shared Sub DrawLine(g As Graphics, font As Font, x As Single, y As Single, h As Integer, widths As List(Of Single), texts As List(Of String), header As Boolean)
            Dim sf As New StringFormat With {.Trimming = StringTrimming.EllipsisCharacter, .FormatFlags = StringFormatFlags.NoWrap, .LineAlignment = StringAlignment.Center}
            For i As Integer = 0 To widths.Count - 1
                Dim rc As New RectangleF(x, y, widths(i), h)
                If header Then g.FillRectangle(Brushes.Gainsboro, rc)
                g.DrawRectangle(Pens.Gray, rc.X, rc.Y, rc.Width, rc.Height)
                g.DrawString(texts(i), font, Brushes.Black, New RectangleF(rc.X + 2, rc.Y, rc.Width - 4, rc.Height), sf)
                x += widths(i)
            Next
        End Sub
    End Class

End Namespace
