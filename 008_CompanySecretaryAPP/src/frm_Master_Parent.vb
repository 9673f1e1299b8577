''' <summary>
''' Base form for the application's windows: its overridable properties set the window's size,
''' centering, caption buttons and status bar, and its Load handler applies them once when the form
''' loads. Derived forms set these properties before Load runs. Load shows a wait cursor that the
''' Shown handler turns back to the default. The status methods all write to the first item of
''' StatusStrip1, and items clicked in the File menu are reported there.
''' </summary>
Public Class frm_Master_Parent
   
    ''' <summary>
    ''' Chooses how Load sizes the form: FULL maximizes it, LARGE uses the default size, MEDIUM,
    ''' SMALL and TINY shrink the default size by 5, 10 and 15 percent, and FIXED uses the fixed
    ''' size.
    ''' </summary>
    Public Enum ScreenSize
        FULL = 0
        LARGE = 1
        MEDIUM = 2
        SMALL = 3
        TINY = 4
        FIXED = 5
    End Enum
#Region "Form Properties"
    Private _bForm_CenterScreen As Boolean = False
    ''' <summary>
    ''' Holds a ScreenSize value in a String field, and the property casts it back to the enum; the
    ''' starting value is MEDIUM.
    ''' </summary>
    Private _bForm_ScreenSize As String = ScreenSize.MEDIUM
    Private _bForm_Default_Height As Integer = 550
    Private _bForm_Default_Width As Integer = 900
    ''' <summary>
    ''' The fixed size starts as the default size (550 by 900), read once at construction, so
    ''' setting the default size later does not change it.
    ''' </summary>
    Private _bForm_Fixed_Height As Integer = Me.bForm_Default_Height
    Private _bForm_Fixed_Width As Integer = Me.bForm_Default_Width
    Private _bForm_ProgressBar_Visible As Boolean = False
    Private _bForm_MaximizeBox As Boolean = False
    Private _bForm_MinimizeBox As Boolean = False
    Private _bForm_StatusStrip_Visible As Boolean = True

    Public Overridable Property bForm_CenterScreen() As Boolean
        Get
            Return Me._bForm_CenterScreen
        End Get
        Set(ByVal value As Boolean)
            ' Only True is stored, so once centering is on, this property cannot turn it off
            ' again.
            If value Then
                Me._bForm_CenterScreen = value
            End If
        End Set
    End Property
    Public Overridable Property bForm_ScreenSize() As ScreenSize
        Get
            Return CType(Me._bForm_ScreenSize, ScreenSize)
        End Get
        Set(ByVal value As ScreenSize)
            Me._bForm_ScreenSize = value
        End Set
    End Property
    Public Overridable Property bForm_Default_Height() As Integer
        Get
            Return Me._bForm_Default_Height
        End Get
        Set(ByVal value As Integer)
            Me._bForm_Default_Height = value
        End Set
    End Property
    Public Overridable Property bForm_Default_Width() As Integer
        Get
            Return Me._bForm_Default_Width
        End Get
        Set(ByVal value As Integer)
            Me._bForm_Default_Width = value
        End Set
    End Property
    Public Overridable Property bForm_Fixed_Height() As Integer
        Get
            Return Me._bForm_Fixed_Height
        End Get
        Set(ByVal value As Integer)
            Me._bForm_Fixed_Height = value
        End Set
    End Property

    Public Overridable Property bForm_Fixed_Width() As Integer
        Get
            Return Me._bForm_Fixed_Width
        End Get
        Set(ByVal value As Integer)
            Me._bForm_Fixed_Width = value
        End Set
    End Property
    Public Overridable Property bForm_ProgressBar_Visible() As Boolean
        Get
            Return Me._bForm_ProgressBar_Visible
        End Get
        Set(ByVal value As Boolean)
            Me._bForm_ProgressBar_Visible = value
        End Set
    End Property
    Public Overridable Property bForm_MaximizeBox() As Boolean
        Get
            Return Me._bForm_MaximizeBox
        End Get
        Set(ByVal value As Boolean)
            Me._bForm_MaximizeBox = value
        End Set
    End Property
    Public Overridable Property bForm_MinimizeBox() As Boolean
        Get
            Return Me._bForm_MinimizeBox
        End Get
        Set(ByVal value As Boolean)
            Me._bForm_MinimizeBox = value
        End Set
    End Property
    Public Overridable Property bForm_StatusStrip_Visible() As Boolean
        Get
            Return Me._bForm_StatusStrip_Visible
        End Get
        Set(ByVal value As Boolean)
            Me._bForm_StatusStrip_Visible = value
        End Set
    End Property
#End Region

    ''' <summary>
    ''' Reads every sizing property here, so a derived form must set them before the form loads; a
    ''' later change has no effect until the next load.
    ''' </summary>
    Public Overridable Sub frm_Master_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Cursor.Current = Cursors.WaitCursor
        Me.FormBorderStyle = FormBorderStyle.FixedSingle
        UpdateStatus("Ready")
        ' The caption takes the selected client's name at load time, so picking another client
        ' later does not change it.
        Me.Text = "Lanviria Practice Manager - " & General_SelectedClient.ClientName
        Select Case bForm_ScreenSize
            Case ScreenSize.FULL
                Me.WindowState = FormWindowState.Maximized
            Case ScreenSize.LARGE
                Me.Height = bForm_Default_Height
                Me.Width = bForm_Default_Width
            Case ScreenSize.MEDIUM
                ' Example for MEDIUM with the defaults: height 550 - 27.5 = 522.5, which the
                ' Integer conversion rounds to the even value 522, and width 900 - 45 = 855.
                Me.Height = bForm_Default_Height - (bForm_Default_Height * 0.05)
                Me.Width = bForm_Default_Width - (bForm_Default_Width * 0.05)
            Case ScreenSize.SMALL
                Me.Height = bForm_Default_Height - (bForm_Default_Height * 0.1)
                Me.Width = bForm_Default_Width - (bForm_Default_Width * 0.1)
            Case ScreenSize.TINY
                Me.Height = bForm_Default_Height - (bForm_Default_Height * 0.15)
                Me.Width = bForm_Default_Width - (bForm_Default_Width * 0.15)
            Case ScreenSize.FIXED
                Me.Height = bForm_Fixed_Height
                Me.Width = bForm_Fixed_Width
        End Select

        ' Centering runs after sizing, so it places the form at its final size.
        If Me.bForm_CenterScreen Then Me.CenterToScreen()
        Me.MaximizeBox = bForm_MaximizeBox
        Me.MinimizeBox = bForm_MinimizeBox

        ' The progress bar is hidden unless the flag is set; when it is set, the bar keeps its
        ' designer visibility.
        If bForm_ProgressBar_Visible = False Then
            Me.ToolStripProgressBar1.Visible = False
        Else
            bForm_ProgressBar_Visible = True
        End If

        If bForm_StatusStrip_Visible Then
            Me.StatusStrip1.Visible = True
        Else
            Me.StatusStrip1.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Writes to the first status strip item, so that item must be the status text; passing Nothing
    ''' leaves the text as it was.
    ''' </summary>
    Public Overridable Sub UpdateStatus(ByVal item As String)
        If item Is Nothing Then Return
        ' exit procedure if item Is Nothing
        ' update the status bar panel
        Dim StatusText As String
        StatusText = String.Format("Latest Status-> {0}", item)
        Me.StatusStrip1.Items(0).Text = StatusText
    End Sub

    ''' <summary>
    ''' Reports a chosen menu item by its text, for example "Latest Status-&gt; Save selected".
    ''' </summary>
    Public Overridable Sub UpdateStatus(ByVal item As ToolStripItem)
        If item Is Nothing Then Return
        ' exit procedure if item Is Nothing
        ' update the status bar panel
        Dim StatusText As String
        StatusText = String.Format("Latest Status-> {0} selected", item.Text)
        Me.StatusStrip1.Items(0).Text = StatusText
    End Sub

    ''' <summary>
    ''' Resets the text to "Latest Status-&gt; Ready", the same text Load shows, and also hides the
    ''' progress bar.
    ''' </summary>
    Public Overridable Sub ClearStatus()
        Dim Item As String = "Ready"
        ' update the status bar panel
        Dim StatusText As String
        StatusText = String.Format("Latest Status-> {0}", Item)
        Me.StatusStrip1.Items(0).Text = StatusText
        Me.ToolStripProgressBar1.Visible = False
    End Sub

    ''' <summary>
    ''' Ends the wait cursor that Load set, once the form is first shown.
    ''' </summary>
    Friend Overridable Sub frm_Master_Parent_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Cursor.Current = Cursors.Default()
    End Sub
    ''' <summary>
    ''' Every click in the File menu is reported in the status bar before that item's own Click
    ''' handler runs.
    ''' </summary>
    Friend Overridable Sub FileToolStripMenuItem_DropDownItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles FileToolStripMenuItem.DropDownItemClicked
        UpdateStatus(e.ClickedItem)
    End Sub
    ''' <summary>
    ''' New, Save and Print have no body here; a derived form can override them.
    ''' </summary>
    Friend Overridable Sub NewToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewToolStripMenuItem.Click
    End Sub

    Friend Overridable Sub SaveToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveToolStripMenuItem.Click
    End Sub

    Friend Overridable Sub PrintToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintToolStripMenuItem.Click
    End Sub

    Friend Overridable Sub CloseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseToolStripMenuItem.Click
        Me.Close()
    End Sub
End Class
