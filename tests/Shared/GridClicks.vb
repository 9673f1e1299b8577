Imports System.Reflection
Imports System.Windows.Forms

''' <summary>
''' Test helper: the left mouse button on a control, or on a cell of a grid (the DataGridView it shows its rows in), as
''' the mouse sends it to the window.
''' </summary>
Public NotInheritable Class GridClicks

    Private Sub New()
    End Sub

    ''' <summary>The left button's messages (down 0x201, up 0x202, double-click 0x203) on a cell of the grid: at its middle,
    ''' or as far from its right edge as fromRight says (a cell's button).</summary>
    Public Shared Sub ClickCell(grid As Control, row As Integer, column As Integer, messages As Integer(), Optional fromRight As Integer = 0)
        Dim view As DataGridView = grid.Controls.OfType(Of DataGridView).First()
        Dim cell As Drawing.Rectangle = view.GetCellDisplayRectangle(column, row, False)
        Dim x As Integer = If(fromRight > 0, cell.Right - fromRight, cell.X + cell.Width \ 2)
        Dim at As New Drawing.Point(x, cell.Y + cell.Height \ 2)
        Cursor.Position = view.PointToScreen(at)
        SendMouse(view, messages.Select(Function(msg) (msg, at)).ToArray())
    End Sub

    ''' <summary>
    ''' Mouse messages at points of a control, as the mouse sends them: the left button down (0x201), a move with it down
    ''' (0x200), the button up (0x202).
    ''' </summary>
    Public Shared Sub SendMouse(target As Control, ParamArray steps As (Msg As Integer, At As Drawing.Point)())
        Dim wndProc As MethodInfo = GetType(Control).GetMethod("WndProc", BindingFlags.NonPublic Or BindingFlags.Instance)
        For Each s In steps
            wndProc.Invoke(target, {Message.Create(target.Handle, s.Msg, If(s.Msg = &H202, IntPtr.Zero, New IntPtr(1)), New IntPtr(s.At.Y << 16 Or s.At.X))})
        Next
        Application.DoEvents()
    End Sub

End Class
