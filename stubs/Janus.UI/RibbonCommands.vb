' Stand-in for the Janus Windows Forms ribbon commands (Janus.Windows.Ribbon): the commands a ribbon, its backstage,
' its quick-access bar and its status bar hold, written from the callers in this repository. A command is shown by
' the ribbon as a tool strip item whose Tag is the command; a click raises the command's Click with the command as
' sender. Look-only settings keep their value.

Imports Janus.Windows.Common

Namespace Janus.Windows.Ribbon

    Public Enum CommandSizeStyle
        [Default] = 0
        Small = 1
        Normal = 2
        Standard = 3
        Large = 4
        Normal_WithImageAndTextBelow = 5
        ImageAndTextOnStatusBar = 6
    End Enum

    Public Enum CommandStyle
        [Default] = 0
        Image = 1
        Text = 2
        TextOnly = 3
        ImageAndText = 4
        DropDownButton = 5
    End Enum

    Public Enum CommandMergeType
        [Default] = 0
        [New] = 1
        Merge = 2
        Replace = 3
        Remove = 4
    End Enum

    Public Enum PanelBehavior
        [Default] = 0
        ImageAndText = 1
        Combo = 2
    End Enum

    Public Class CommandEventArgs
        Inherits EventArgs

        Public Sub New(command As CommandBase)
            Me.Command = command
        End Sub

        Public ReadOnly Property Command As CommandBase
    End Class

    Public Delegate Sub CommandEventHandler(sender As Object, e As CommandEventArgs)

    ''' <summary>A list of commands; looked up by index or by key (keys compare without case).</summary>
    Public Class CommandCollection
        Inherits Janus.Windows.UI.KeyedItemCollection(Of CommandBase)

        Protected Overrides Function GetKey(item As CommandBase) As String
            Return item.Key
        End Function

        Protected Overrides Sub InsertItem(index As Integer, item As CommandBase)
            If item.Siblings Is Nothing Then item.Siblings = Me
            MyBase.InsertItem(index, item)
        End Sub
    End Class

    ''' <summary>
    ''' What every ribbon command shares. The tool strip items that show the command are kept, so that a change of
    ''' text, image, visibility, enabled or checked state shows at once.
    ''' </summary>
    Public Class CommandBase
        Inherits Component

        Private mText As String = ""
        Private mVisible As Boolean = True
        Private mEnabled As Boolean = True
        Private mChecked As Boolean
        Private mImage As Image
        Private mImageIndex As Integer = -1
        Private ReadOnly mItems As New List(Of ToolStripItem)
        Private WithEvents mCommands As New CommandCollection

        Public Event Click As CommandEventHandler

        ''' <summary>Raised when the sub-commands or a look-changing setting changes, so a showing ribbon rebuilds.</summary>
        Friend Event LayoutChanged As EventHandler

        Public Property Key As String = ""
        Public Property Name As String = ""
        Public Property Tag As Object
        Public Property Description As String = ""
        Public Property ToolTipText As String = ""
        Public Property Shortcut As Shortcut = Shortcut.None
        Public Property SizeStyle As CommandSizeStyle = CommandSizeStyle.Default
        Public Property Style As CommandStyle = CommandStyle.Default
        Public Property SupertipSettingsData As String = ""
        Public Property LargeImage As Image
        Public Property Icon As Icon
        Public Property CheckOnClick As Boolean
        Public Property ActAsOptionButton As Boolean
        ''' <summary>The commands this one was first added to (an option button unchecks the others there).</summary>
        Friend Property Siblings As CommandCollection

        ''' <summary>The sub-commands (a drop-down's menu, a button group's buttons).</summary>
        Public ReadOnly Property Commands As CommandCollection
            Get
                Return mCommands
            End Get
        End Property

        Public Property Text As String
            Get
                Return mText
            End Get
            Set(value As String)
                mText = If(value, "")
                SyncItems()
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return mVisible
            End Get
            Set(value As Boolean)
                mVisible = value
                SyncItems()
                ' Mono lays a strip out again only for an item it has placed: one shown after it was hidden is placed now.
                For Each item As ToolStripItem In mItems
                    If item.Owner IsNot Nothing Then item.Owner.PerformLayout()
                Next
            End Set
        End Property

        Public Property Enabled As Boolean
            Get
                Return mEnabled
            End Get
            Set(value As Boolean)
                mEnabled = value
                SyncItems()
            End Set
        End Property

        Public Property Checked As Boolean
            Get
                Return mChecked
            End Get
            Set(value As Boolean)
                mChecked = value
                SyncItems()
            End Set
        End Property

        Public Property Image As Image
            Get
                Return mImage
            End Get
            Set(value As Image)
                mImage = value
                SyncItems()
            End Set
        End Property

        Public Property ImageIndex As Integer
            Get
                Return mImageIndex
            End Get
            Set(value As Integer)
                mImageIndex = value
                SyncItems()
            End Set
        End Property

        ''' <summary>Raises Click as a user's click does (check-on-click and option buttons included).</summary>
        Public Sub InvokeOnClick()
            PerformClick()
        End Sub

        Friend Sub PerformClick()
            If Not mEnabled Then Return
            If ActAsOptionButton Then
                mChecked = True
                SyncItems()
                If Siblings IsNot Nothing Then
                    For Each c As CommandBase In Siblings
                        If c IsNot Me AndAlso c.ActAsOptionButton Then c.Checked = False
                    Next
                End If
            ElseIf CheckOnClick Then
                mChecked = Not mChecked
                SyncItems()
            End If
            OnClick(New CommandEventArgs(Me))
        End Sub

        Protected Overridable Sub OnClick(e As CommandEventArgs)
            RaiseEvent Click(Me, e)
        End Sub

        Private Sub mCommands_Changed(sender As Object, e As EventArgs) Handles mCommands.Changed
            ' A drop-down builds its menu as it opens: its item changes only with its first or last sub-command.
            If TypeOf Me Is DropDownCommand AndAlso (mCommands.Count > 0) = mHadCommands Then Return
            mHadCommands = mCommands.Count > 0
            RaiseEvent LayoutChanged(Me, EventArgs.Empty)
        End Sub

        Private mHadCommands As Boolean

#Region " Tool strip items "

        Friend ReadOnly Property Items As List(Of ToolStripItem)
            Get
                Return mItems
            End Get
        End Property

        ''' <summary>Makes the tool strip item that shows this command (images come from the ribbon's image list).</summary>
        Friend Overridable Function CreateItem(images As ImageList, inMenu As Boolean) As ToolStripItem
            Dim item As ToolStripItem
            If inMenu Then
                item = New ToolStripMenuItem
            Else
                item = New ToolStripButton
            End If
            AddHandler item.Click, Sub(s, e) PerformClick()
            Bind(item, images)
            Return item
        End Function

        Friend Sub Bind(item As ToolStripItem, images As ImageList)
            item.Tag = Me
            item.Name = Name
            mItems.Add(item)
            SyncItem(item, images)
        End Sub

        Friend Sub ReleaseItems()
            mItems.Clear()
            For Each c As CommandBase In mCommands
                c.ReleaseItems()
            Next
        End Sub

        Private Sub SyncItems()
            For Each item As ToolStripItem In mItems
                SyncItem(item, Nothing)
            Next
        End Sub

        Protected Overridable Sub SyncItem(item As ToolStripItem, images As ImageList)
            If TypeOf item Is ToolStripControlHost Then
                item.Available = mVisible
                item.Enabled = mEnabled
                Return
            End If
            item.Text = mText
            item.ToolTipText = If(ToolTipText <> "", ToolTipText, Description)
            item.Available = mVisible
            item.Enabled = mEnabled
            Dim img As Image = mImage
            If img Is Nothing AndAlso mImageIndex >= 0 Then
                If images Is Nothing AndAlso item.Owner IsNot Nothing Then images = item.Owner.ImageList
                If images IsNot Nothing AndAlso mImageIndex < images.Images.Count Then img = images.Images(mImageIndex)
            End If
            Select Case Style
                Case CommandStyle.Text, CommandStyle.TextOnly
                    item.DisplayStyle = ToolStripItemDisplayStyle.Text
                Case CommandStyle.Image
                    item.DisplayStyle = If(img Is Nothing, ToolStripItemDisplayStyle.Text, ToolStripItemDisplayStyle.Image)
                Case Else
                    item.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText
            End Select
            If item.DisplayStyle <> ToolStripItemDisplayStyle.Text Then item.Image = img
            If TypeOf item Is ToolStripButton Then
                DirectCast(item, ToolStripButton).Checked = mChecked
            ElseIf TypeOf item Is ToolStripMenuItem Then
                DirectCast(item, ToolStripMenuItem).Checked = mChecked
            ElseIf TypeOf item Is ToolStripDropDownButton AndAlso mChecked Then
                item.Font = New Font(item.Font, FontStyle.Bold)
            End If
        End Sub

#End Region

    End Class

    ''' <summary>A push button.</summary>
    Public Class ButtonCommand
        Inherits CommandBase
    End Class

    ''' <summary>A button with a menu of sub-commands; with no sub-commands it acts as a button.</summary>
    Public Class DropDownCommand
        Inherits CommandBase

        Friend Overrides Function CreateItem(images As ImageList, inMenu As Boolean) As ToolStripItem
            If Commands.Count = 0 Then Return MyBase.CreateItem(images, inMenu)
            Dim item As ToolStripDropDownItem
            If inMenu Then
                item = New ToolStripMenuItem
            ElseIf Style = CommandStyle.DropDownButton Then
                item = New ToolStripSplitButton
                AddHandler DirectCast(item, ToolStripSplitButton).ButtonClick, Sub(s, e) PerformClick()
            Else
                item = New ToolStripDropDownButton
            End If
            ' The menu is built each time it opens, so that sub-commands added or removed later show.
            item.DropDownItems.Add(New ToolStripSeparator)
            AddHandler item.DropDownOpening,
                Sub(s, e)
                    For Each old As ToolStripItem In item.DropDownItems
                        For Each c As CommandBase In Commands
                            c.Items.Remove(old)
                        Next
                    Next
                    item.DropDownItems.Clear()
                    For Each c As CommandBase In Commands
                        item.DropDownItems.Add(c.CreateItem(images, True))
                    Next
                End Sub
            Bind(item, images)
            Return item
        End Function
    End Class

    ''' <summary>A text label; a click raises Click.</summary>
    Public Class LabelCommand
        Inherits CommandBase

        Friend Overrides Function CreateItem(images As ImageList, inMenu As Boolean) As ToolStripItem
            If inMenu Then Return MyBase.CreateItem(images, True)
            Dim item As New ToolStripLabel
            AddHandler item.Click, Sub(s, e) PerformClick()
            Bind(item, images)
            Return item
        End Function
    End Class

    ''' <summary>A line between commands.</summary>
    Public Class SeparatorCommand
        Inherits CommandBase

        Friend Overrides Function CreateItem(images As ImageList, inMenu As Boolean) As ToolStripItem
            Dim item As New ToolStripSeparator
            Bind(item, images)
            Return item
        End Function

        Protected Overrides Sub SyncItem(item As ToolStripItem, images As ImageList)
            item.Available = Visible
        End Sub
    End Class

    ''' <summary>A row of buttons shown together.</summary>
    Public Class ButtonGroup
        Inherits CommandBase
    End Class

    ''' <summary>Base of the commands that show a control (combo box, check box, any container).</summary>
    Public MustInherit Class HostCommandBase
        Inherits CommandBase

        Private mHost As ToolStripControlHost

        Public Property ControlWidth As Integer

        Protected MustOverride ReadOnly Property HostedControl As Control

        ''' <summary>
        ''' A new host each time, taking the control from the host before: under Mono a host put on a second strip does
        ''' not carry its control there. Hosts are kept from finalizing, because Mono's host disposes its control then.
        ''' </summary>
        Friend Overrides Function CreateItem(images As ImageList, inMenu As Boolean) As ToolStripItem
            If HostedControl Is Nothing Then Return MyBase.CreateItem(images, inMenu)
            If mHost IsNot Nothing Then
                If mHost.Owner IsNot Nothing Then mHost.Owner.Items.Remove(mHost)
                Items.Remove(mHost)
            End If
            If HostedControl.Parent IsNot Nothing Then HostedControl.Parent.Controls.Remove(HostedControl)
            mHost = New ToolStripControlHost(HostedControl)
            GC.SuppressFinalize(mHost)
            If ControlWidth > 0 Then mHost.Width = ControlWidth
            HostedControl.Visible = True
            Bind(mHost, images)
            Return mHost
        End Function
    End Class

    ''' <summary>A combo box on the ribbon; its selection events are raised by the command.</summary>
    Public Class ComboBoxCommand
        Inherits HostCommandBase

        Private WithEvents mCombo As New Janus.Windows.EditControls.UIComboBox

        Public Event SelectedIndexChanged As EventHandler
        Public Event SelectedValueChanged As EventHandler

        Public ReadOnly Property ComboBox As Janus.Windows.EditControls.UIComboBox
            Get
                Return mCombo
            End Get
        End Property

        Protected Overrides ReadOnly Property HostedControl As Control
            Get
                Return mCombo
            End Get
        End Property

        Private Sub mCombo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles mCombo.SelectedIndexChanged
            RaiseEvent SelectedIndexChanged(Me, e)
        End Sub

        Private Sub mCombo_SelectedValueChanged(sender As Object, e As EventArgs) Handles mCombo.SelectedValueChanged
            RaiseEvent SelectedValueChanged(Me, e)
        End Sub
    End Class

    ''' <summary>A check box on the ribbon.</summary>
    Public Class CheckBoxCommand
        Inherits HostCommandBase

        Private ReadOnly mCheck As New Janus.Windows.EditControls.UICheckBox

        Public ReadOnly Property CheckBox As Janus.Windows.EditControls.UICheckBox
            Get
                Return mCheck
            End Get
        End Property

        Protected Overrides ReadOnly Property HostedControl As Control
            Get
                Return mCheck
            End Get
        End Property
    End Class

    ''' <summary>Shows any control of the form (e.g. a panel of date pickers) on the ribbon.</summary>
    Public Class ContainerControlCommand
        Inherits HostCommandBase

        Public Property Control As Control

        Protected Overrides ReadOnly Property HostedControl As Control
            Get
                Return Control
            End Get
        End Property
    End Class

    ''' <summary>The look of a status bar panel's text.</summary>
    Public Class PanelForegroundStyle
        Public Property FontBold As Boolean
        Public Property ForeColor As Color = Color.Empty
    End Class

    ''' <summary>A text panel of the ribbon's status bar.</summary>
    Public Class StatusBarPanel
        Inherits CommandBase

        Public Property AutoSize As Boolean
        Public Property Width As Integer
        Public Property PanelBehavior As PanelBehavior = PanelBehavior.Default
        Public ReadOnly Property ForegroundStyle As New PanelForegroundStyle

        Friend Overrides Function CreateItem(images As ImageList, inMenu As Boolean) As ToolStripItem
            Dim item As New ToolStripStatusLabel
            AddHandler item.Click, Sub(s, e) PerformClick()
            If Not AutoSize AndAlso Width > 0 Then
                item.AutoSize = False
                item.Width = Width
            End If
            If ForegroundStyle.FontBold Then item.Font = New Font(item.Font, FontStyle.Bold)
            If Not ForegroundStyle.ForeColor.IsEmpty Then item.ForeColor = ForegroundStyle.ForeColor
            Bind(item, images)
            Return item
        End Function
    End Class

    ''' <summary>A page of the backstage (File) view: clicking it shows its TabPage.</summary>
    Public Class BackstageTab
        Inherits CommandBase

        Public Property Font As Font
        Public Property TabPage As BackstageTabControl
    End Class

    ''' <summary>The page a backstage tab shows: a plain container of the form's controls.</summary>
    Public Class BackstageTabControl
        Inherits Panel

        Public Sub New()
            Visible = False
        End Sub
    End Class

End Namespace
