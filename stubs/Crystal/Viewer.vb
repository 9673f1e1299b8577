' Stand-in for the report viewer control (CrystalDecisions.Windows.Forms): shows the listing of the report it is given
' under a tool strip (export and print buttons), and prints it where a printer is installed.

Imports System.Drawing
Imports System.Drawing.Printing
Imports CrystalDecisions.CrystalReports.Engine

Namespace CrystalDecisions.Windows.Forms

    Public Enum ToolPanelViewType
        None = 0
        GroupTree = 1
        ParameterPanel = 2
    End Enum

    Public Class ViewerEventArgs
        Inherits EventArgs
        Public Property Handled As Boolean
    End Class

    Public Delegate Sub RefreshEventHandler(ByVal source As Object, ByVal e As ViewerEventArgs)

    Public Class CrystalReportViewer
        Inherits UserControl

        Private ReadOnly m_Tools As New ToolStrip With {.Dock = DockStyle.Top}
        Private ReadOnly m_Page As New TextBox With {.Multiline = True, .ReadOnly = True, .ScrollBars = ScrollBars.Both, .WordWrap = False, .Dock = DockStyle.Fill, .Font = New Font(FontFamily.GenericMonospace, 9)}
        Private m_ReportSource As Object

        Public Event ReportRefresh As RefreshEventHandler

        Public Sub New()
            m_Tools.Items.Add(New ToolStripButton("Export", Nothing, AddressOf Export_Click))
            m_Tools.Items.Add(New ToolStripButton("Print", Nothing, Sub() PrintReport()))
            m_Tools.Items.Add(New ToolStripButton("Refresh", Nothing, Sub() RefreshReport()))
            Controls.Add(m_Page)
            Controls.Add(m_Tools)
        End Sub

        ''' <summary>
        ''' These settings are only stored here, and the tool strip and page ignore them, while the
        ''' viewer shows or hides its buttons, panels and tooltips by them.
        ''' </summary>
        Public Property ActiveViewIndex As Integer
        Public Property EnableDrillDown As Boolean = True
        Public Property EnableRefresh As Boolean = True
        Public Property EnableToolTips As Boolean = True
        Public Property ReuseParameterValuesOnRefresh As Boolean
        Public Property ShowCloseButton As Boolean = True
        Public Property ShowGroupTreeButton As Boolean = True
        Public Property ShowParameterPanelButton As Boolean = True
        Public Property ToolPanelView As ToolPanelViewType

        Public Property ReportSource As Object
            Get
                Return m_ReportSource
            End Get
            Set(ByVal value As Object)
                m_ReportSource = value
                ShowReport()
            End Set
        End Property

        Public Overrides Sub Refresh()
            ShowReport()
            MyBase.Refresh()
        End Sub

        ''' <summary>
        ''' Does nothing here, while the viewer changes its zoom level.
        ''' </summary>
        Public Sub Zoom(ByVal zoomLevel As Integer)
        End Sub

        Private Sub RefreshReport()
            Dim e As New ViewerEventArgs
            RaiseEvent ReportRefresh(Me, e)
            If Not e.Handled Then ShowReport()
        End Sub

        Private Sub ShowReport()
            Dim report = TryCast(m_ReportSource, ReportDocument)
            m_Page.Lines = If(report Is Nothing, New String() {}, report.Listing().ToArray())
        End Sub

        ''' <summary>Saves the report as a PDF file the user chooses.</summary>
        Public Sub ExportReport()
            Dim report = TryCast(m_ReportSource, ReportDocument)
            If report Is Nothing Then Return
            ' Offers PDF only, while the viewer's export lets the user choose among the engine's
            ' formats.
            Using dialog As New SaveFileDialog With {.Filter = "PDF files (*.pdf)|*.pdf", .DefaultExt = "pdf"}
                If dialog.ShowDialog(Me) = DialogResult.OK Then
                    report.ExportToDisk(CrystalDecisions.Shared.ExportFormatType.PortableDocFormat, dialog.FileName)
                End If
            End Using
        End Sub

        Private Sub Export_Click(ByVal sender As Object, ByVal e As EventArgs)
            ExportReport()
        End Sub

        ''' <summary>Prints the listing on the default printer; with no printer installed there is nothing to print on.</summary>
        Public Sub PrintReport()
            ' Returns with nothing printed when no printer is installed, and otherwise prints the
            ' text listing, not the report's layout.
            If m_ReportSource Is Nothing OrElse PrinterSettings.InstalledPrinters.Count = 0 Then Return
            Dim lines As List(Of String) = Nothing
            Dim nextLine = 0
            Using document As New PrintDocument
                AddHandler document.PrintPage, Sub(s, e)
                                                   ' Drawn in points within the margins (hundredths of an inch): Mono's printer takes its
                                                   ' default unit as points, which put the right of the page past its edge.
                                                   e.Graphics.PageUnit = GraphicsUnit.Point
                                                   Dim area As New RectangleF(e.MarginBounds.X * 0.72F, e.MarginBounds.Y * 0.72F, e.MarginBounds.Width * 0.72F, e.MarginBounds.Height * 0.72F)
                                                   ' A line wider than the page goes on in the lines below it (the letters are all as wide).
                                                   If lines Is Nothing Then
                                                       Dim perLine = Math.Max(1, CInt(Math.Floor(area.Width * 100 / e.Graphics.MeasureString(New String("x"c, 100), m_Page.Font).Width)) - 1)
                                                       lines = m_Page.Lines.SelectMany(Function(l) Enumerable.Range(0, Math.Max(1, (l.Length + perLine - 1) \ perLine)).Select(Function(i) Mid(l, i * perLine + 1, perLine))).ToList()
                                                   End If
                                                   Dim y = area.Top
                                                   Do While nextLine < lines.Count AndAlso y < area.Bottom
                                                       e.Graphics.DrawString(lines(nextLine), m_Page.Font, Brushes.Black, area.Left, y)
                                                       y += e.Graphics.MeasureString("x", m_Page.Font).Height
                                                       nextLine += 1
                                                   Loop
                                                   e.HasMorePages = nextLine < lines.Count
                                               End Sub
                document.Print()
            End Using
        End Sub
    End Class

End Namespace
