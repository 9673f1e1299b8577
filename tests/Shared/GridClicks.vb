Imports System.Reflection
Imports System.Windows.Forms

''' <summary>
''' Test helper: the left mouse button on a cell of a grid (the DataGridView it shows its rows in), as the mouse sends
''' it to the window.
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
        Dim at As New IntPtr((cell.Y + cell.Height \ 2) << 16 Or x)
        Cursor.Position = view.PointToScreen(New Drawing.Point(x, cell.Y + cell.Height \ 2))
        Dim wndProc As MethodInfo = GetType(Control).GetMethod("WndProc", BindingFlags.NonPublic Or BindingFlags.Instance)
        For Each msg As Integer In messages
            wndProc.Invoke(view, {Message.Create(view.Handle, msg, If(msg = &H202, IntPtr.Zero, New IntPtr(1)), at)})
        Next
        Application.DoEvents()
    End Sub

End Class
