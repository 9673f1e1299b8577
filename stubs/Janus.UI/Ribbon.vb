' Stand-in for the Janus Windows Forms ribbon (Janus.Windows.Ribbon): the ribbon control with its tabs and groups,
' the backstage (File) view, the quick-access commands and the ribbon status bar, written from the callers in this
' repository. The ribbon is drawn with tool strips: a strip of tabs (File, the visible tabs, Help) and a strip of the
' selected tab's groups. The ribbon of a form shown as an MDI child merges into its MDI parent's ribbon: its tabs'
' groups join the parent's tab of the same key (keys compare without case), in MergeOrder, while the child is shown,
' and leave when it is hidden or closed; the child's own ribbon hides meanwhile. Look-only settings keep their value.

Imports Janus.Windows.Common

Namespace Janus.Windows.Ribbon

    ''' <summary>
    ''' Keeps the ribbon's two tool strips in step with its tabs, groups and commands. Each tab,
    ''' group or command that changes raises LayoutChanged, and each command collection raises
    ''' Changed; all of these lead to RebuildLayout, which empties both strips and fills them again
    ''' with fresh items from each command's CreateItem, after unhooking the old items from their
    ''' commands. Watch keeps a set of what it has hooked, so each part gets one handler however
    ''' often it is seen. Between BeginInit and EndInit nothing is rebuilt, and EndInit rebuilds
    ''' once. A merged child hands its rebuild to the parent, and the parent, while it has children,
    ''' checks them on Application.Idle and on every rebuild, letting go of any whose form is
    ''' disposed, hidden or gone. The backstage is a panel laid over the whole form while open and
    ''' disposed when it closes; the status bar fills its strip with the left commands, a spring
    ''' label, then the right commands.
    ''' </summary>
    Public Enum VisualStyle
        Office2007 = 0
        Office2010 = 1
    End Enum

    Public Enum ControlBoxMode
        [Default] = 0
        None = 1
        MinimizeBox = 2
        MinimizeCloseBox = 3
        MinimizeAndCloseButtons = 4
        ApplicationClose = 5
        TabsAndControlBox = 6
    End Enum

    Public Enum ControlBoxDoubleClickAction
        None = 0
        MinimizeRestoreRibbon = 1
    End Enum

    Public Class TabEventArgs
        Inherits EventArgs

        Public Sub New(tab As RibbonTab, previousTab As RibbonTab)
            Me.Tab = tab
            Me.PreviousTab = previousTab
        End Sub

        Public ReadOnly Property Tab As RibbonTab
        Public ReadOnly Property PreviousTab As RibbonTab
    End Class

    Public Class TabCancelEventArgs
        Inherits CancelEventArgs

        Public Sub New(tab As RibbonTab)
            Me.Tab = tab
        End Sub

        Public ReadOnly Property Tab As RibbonTab
    End Class

    Public Delegate Sub TabEventHandler(sender As Object, e As TabEventArgs)
    Public Delegate Sub TabCancelEventHandler(sender As Object, e As TabCancelEventArgs)

    ''' <summary>A group of commands on a tab.</summary>
    Public Class RibbonGroup
        Inherits Component
        Implements IImageListProvider

        Private mVisible As Boolean = True
        Private mEnabled As Boolean = True
        Private WithEvents mCommands As New CommandCollection

        Friend Event LayoutChanged As EventHandler

        Public Property Key As String = ""
        Public Property Name As String = ""
        Public Property Text As String = ""
        Public Property Image As Image
        Public Property ImageKey As String = ""
        Public Property MergeOrder As Integer
        Public Property CenterItems As Boolean
        Public Property AllowAutoSizeItems As Boolean = True
        Public Property ItemsSpace As Integer
        Public ReadOnly Property DialogButtonSuperTipSettings As New SuperTipSettings
        Friend Property Ribbon As Ribbon

        Public ReadOnly Property Commands As CommandCollection
            Get
                Return mCommands
            End Get
        End Property

        Public Property Visible As Boolean
            Get
                Return mVisible
            End Get
            Set(value As Boolean)
                If mVisible = value Then Return
                mVisible = value
                RaiseEvent LayoutChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property Enabled As Boolean
            Get
                Return mEnabled
            End Get
            Set(value As Boolean)
                If mEnabled = value Then Return
                mEnabled = value
                RaiseEvent LayoutChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Public ReadOnly Property ImageList As ImageList Implements IImageListProvider.ImageList
            Get
                Return If(Ribbon Is Nothing, Nothing, Ribbon.ImageList)
            End Get
        End Property

        Private Sub mCommands_Changed(sender As Object, e As EventArgs) Handles mCommands.Changed
            RaiseEvent LayoutChanged(Me, EventArgs.Empty)
        End Sub
    End Class

    Public Class RibbonGroupCollection
        Inherits Janus.Windows.UI.KeyedItemCollection(Of RibbonGroup)

        Protected Overrides Function GetKey(item As RibbonGroup) As String
            Return item.Key
        End Function
    End Class

    ''' <summary>A tab of the ribbon.</summary>
    Public Class RibbonTab
        Inherits Component

        Private mVisible As Boolean = True
        Private mText As String = ""
        Private WithEvents mGroups As New RibbonGroupCollection

        Friend Event LayoutChanged As EventHandler

        Public Property Key As String = ""
        Public Property Name As String = ""
        Public Property AllowMerge As Boolean = True
        Public Property MergeType As CommandMergeType = CommandMergeType.Default
        Public Property Tag As Object
        Friend Property Ribbon As Ribbon

        Public ReadOnly Property Groups As RibbonGroupCollection
            Get
                Return mGroups
            End Get
        End Property

        Public Property Text As String
            Get
                Return mText
            End Get
            Set(value As String)
                mText = If(value, "")
                RaiseEvent LayoutChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return mVisible
            End Get
            Set(value As Boolean)
                If mVisible = value Then Return
                mVisible = value
                RaiseEvent LayoutChanged(Me, EventArgs.Empty)
            End Set
        End Property

        ''' <summary>The position of the tab in its ribbon's Tabs, or -1.</summary>
        Public ReadOnly Property Index As Integer
            Get
                If Ribbon Is Nothing Then Return -1
                Return Ribbon.Tabs.IndexOf(Me)
            End Get
        End Property

        Private Sub mGroups_Changed(sender As Object, e As EventArgs) Handles mGroups.Changed
            RaiseEvent LayoutChanged(Me, EventArgs.Empty)
        End Sub
    End Class

    Public Class RibbonTabCollection
        Inherits Janus.Windows.UI.KeyedItemCollection(Of RibbonTab)

        Private ReadOnly mOwner As Ribbon

        Friend Sub New(owner As Ribbon)
            mOwner = owner
        End Sub

        Protected Overrides Function GetKey(item As RibbonTab) As String
            Return item.Key
        End Function

        ''' <summary>The tab with this key (without case), or else with this name.</summary>
        Default Public Overloads ReadOnly Property Item(key As String) As RibbonTab
            Get
                Return If(MyBase.Item(key), Me.FirstOrDefault(Function(t) String.Equals(t.Name, key, StringComparison.OrdinalIgnoreCase)))
            End Get
        End Property

        Protected Overrides Sub InsertItem(index As Integer, item As RibbonTab)
            MyBase.InsertItem(index, item)
            mOwner.TabAdded(item)
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            Dim t As RibbonTab = Me(index)
            MyBase.RemoveItem(index)
            mOwner.TabRemoved(t)
        End Sub

        Protected Overrides Sub ClearItems()
            Dim all As New List(Of RibbonTab)(Me)
            MyBase.ClearItems()
            For Each t As RibbonTab In all
                mOwner.TabRemoved(t)
            Next
        End Sub
    End Class

    ''' <summary>The ribbon: tabs of groups of commands, a backstage (File) view and quick-access commands.</summary>
    Public Class Ribbon
        Inherits Control
        Implements ISupportInitialize

        Private ReadOnly mTabs As RibbonTabCollection
        Private ReadOnly mTabStrip As New ToolStrip
        Private ReadOnly mBody As New ToolStrip
        Private mSelectedTab As RibbonTab
        Private mInitialising As Boolean
        Private mForm As Form
        Private mMergedInto As Ribbon
        Private mHiddenByMerge As Boolean
        Private ReadOnly mMerged As New List(Of Ribbon)
        Private ReadOnly mWatched As New HashSet(Of Object)
        Private mBackstage As Panel
        Private mBackstagePage As Panel
        Private mImageList As ImageList

        Public Event BackstageOpening As CancelEventHandler
        Public Event BackstageClosing As CancelEventHandler
        Public Event ChangingSelectedTab As TabCancelEventHandler
        Public Event SelectedTabChanged As TabEventHandler
        ''' <summary>Raised by a click on the help button, with the help button as the command.</summary>
        Public Shadows Event Click As CommandEventHandler

        Public Sub New()
            mTabs = New RibbonTabCollection(Me)
            Dock = DockStyle.Top
            Height = 110
            mTabStrip.GripStyle = ToolStripGripStyle.Hidden
            mTabStrip.Dock = DockStyle.Top
            mTabStrip.Name = "RibbonTabStrip"
            mBody.GripStyle = ToolStripGripStyle.Hidden
            mBody.Dock = DockStyle.Fill
            mBody.Name = "RibbonGroupStrip"
            mBody.ImageScalingSize = New Size(32, 32)
            mBody.LayoutStyle = ToolStripLayoutStyle.Flow
            Controls.Add(mBody)
            Controls.Add(mTabStrip)
            HelpButton.Key = "HelpButton"
            HelpButton.Text = "?"
            HelpButton.Visible = False
            AddHandler HelpButton.Click, Sub(s, e) RaiseEvent Click(Me, New CommandEventArgs(HelpButton))
            AddHandler BackstageCommands.Changed, Sub(s, e) RebuildLayout()
            AddHandler QuickAccessCommands.Changed, Sub(s, e) RebuildLayout()
        End Sub

#Region " Settings "

        Public ReadOnly Property Tabs As RibbonTabCollection
            Get
                Return mTabs
            End Get
        End Property

        Public ReadOnly Property BackstageCommands As New CommandCollection
        Public ReadOnly Property QuickAccessCommands As New CommandCollection
        Public ReadOnly Property HelpButton As New ButtonCommand
        Public ReadOnly Property SuperTipComponent As New JanusSuperTip
        Public Property BackstageMenuData As String = ""
        Public Property AllowMinimize As Boolean = True
        Public Property EnableGlassEffect As Boolean = True
        Public Property MinimizeOnDoubleClick As Boolean = True
        Public Property ShowCustomizeButton As Boolean = True
        Public Property ShowQuickCustomizeMenu As Boolean = True
        Public Property ShowShortcutInMenus As Boolean
        Public Property ShowShortcutInToolTips As Boolean
        Public Property FirstTabOffset As Integer
        Public Property ControlBoxMode As ControlBoxMode = ControlBoxMode.Default
        Public Property ControlBoxDoubleClickAction As ControlBoxDoubleClickAction = ControlBoxDoubleClickAction.MinimizeRestoreRibbon
        Public Property VisualStyle As VisualStyle = VisualStyle.Office2007

        Public Property ImageList As ImageList
            Get
                Return mImageList
            End Get
            Set(value As ImageList)
                mImageList = value
                mBody.ImageList = value
                RebuildLayout()
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            mInitialising = True
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            mInitialising = False
            RebuildLayout()
        End Sub

#End Region

#Region " Tabs "

        Public Property SelectedTab As RibbonTab
            Get
                Return mSelectedTab
            End Get
            Set(value As RibbonTab)
                SelectTab(value)
            End Set
        End Property

        ''' <summary>Selects a tab as a click on it does: ChangingSelectedTab may cancel, SelectedTabChanged follows.</summary>
        Private Sub SelectTab(tab As RibbonTab)
            If tab Is mSelectedTab Then Return
            Dim changing As New TabCancelEventArgs(tab)
            RaiseEvent ChangingSelectedTab(Me, changing)
            If changing.Cancel Then
                RebuildLayout()
                Return
            End If
            Dim previous As RibbonTab = mSelectedTab
            mSelectedTab = tab
            RebuildLayout()
            RaiseEvent SelectedTabChanged(Me, New TabEventArgs(tab, previous))
        End Sub

        Friend Sub TabAdded(tab As RibbonTab)
            tab.Ribbon = Me
            Watch(tab)
            ' The first tab added is selected at once, with no event (there is no previous tab).
            If mSelectedTab Is Nothing AndAlso tab.Visible Then mSelectedTab = tab
            RebuildLayout()
        End Sub

        Friend Sub TabRemoved(tab As RibbonTab)
            If tab.Ribbon Is Me Then tab.Ribbon = Nothing
            If tab Is mSelectedTab Then mSelectedTab = Nothing
            RebuildLayout()
        End Sub

        Private Sub Watch(o As Object)
            If Not mWatched.Add(o) Then Return
            If TypeOf o Is RibbonTab Then
                AddHandler DirectCast(o, RibbonTab).LayoutChanged, AddressOf PartChanged
            ElseIf TypeOf o Is RibbonGroup Then
                AddHandler DirectCast(o, RibbonGroup).LayoutChanged, AddressOf PartChanged
            ElseIf TypeOf o Is CommandBase Then
                AddHandler DirectCast(o, CommandBase).LayoutChanged, AddressOf PartChanged
            End If
        End Sub

        Private Sub PartChanged(sender As Object, e As EventArgs)
            ' A tab hidden while selected gives way to the first visible tab.
            If TypeOf sender Is RibbonTab AndAlso sender Is mSelectedTab AndAlso Not mSelectedTab.Visible Then
                Dim first As RibbonTab = mTabs.FirstOrDefault(Function(t) t.Visible)
                If first IsNot Nothing Then
                    SelectTab(first)
                    Return
                End If
            End If
            RebuildLayout()
        End Sub

#End Region

#Region " MDI merge "

        Protected Overrides Sub OnParentChanged(e As EventArgs)
            MyBase.OnParentChanged(e)
            Dim f As Form = FindForm()
            If f Is mForm Then Return
            If mForm IsNot Nothing Then
                RemoveHandler mForm.VisibleChanged, AddressOf FormStateChanged
                RemoveHandler mForm.FormClosed, AddressOf FormClosedHandler
                RemoveHandler mForm.ParentChanged, AddressOf FormStateChanged
            End If
            mForm = f
            If mForm IsNot Nothing Then
                AddHandler mForm.VisibleChanged, AddressOf FormStateChanged
                AddHandler mForm.FormClosed, AddressOf FormClosedHandler
                AddHandler mForm.ParentChanged, AddressOf FormStateChanged
            End If
            UpdateMerge(False)
        End Sub

        Private Sub FormStateChanged(sender As Object, e As EventArgs)
            UpdateMerge(False)
        End Sub

        Private Sub FormClosedHandler(sender As Object, e As FormClosedEventArgs)
            UpdateMerge(True)
        End Sub

        ''' <summary>Merges into the MDI parent's ribbon while the form is a shown MDI child; leaves it otherwise.</summary>
        Private Sub UpdateMerge(closing As Boolean)
            Dim target As Ribbon = Nothing
            If Not closing AndAlso mForm IsNot Nothing AndAlso Not mForm.IsDisposed AndAlso mForm.Visible AndAlso mForm.MdiParent IsNot Nothing Then
                target = FindRibbon(mForm.MdiParent)
            End If
            If target Is mMergedInto Then Return
            If mMergedInto IsNot Nothing Then mMergedInto.RemoveMerged(Me)
            mMergedInto = target
            If target IsNot Nothing Then
                ClearStrips()
                target.AddMerged(Me)
                If Visible Then
                    mHiddenByMerge = True
                    Visible = False
                End If
            Else
                If mHiddenByMerge Then
                    mHiddenByMerge = False
                    Visible = True
                End If
                RebuildLayout()
            End If
        End Sub

        Private Shared Function FindRibbon(parent As Control) As Ribbon
            For Each c As Control In parent.Controls
                If TypeOf c Is Ribbon Then Return DirectCast(c, Ribbon)
            Next
            For Each c As Control In parent.Controls
                If TypeOf c Is MdiClient Then Continue For
                Dim r As Ribbon = FindRibbon(c)
                If r IsNot Nothing Then Return r
            Next
            Return Nothing
        End Function

        Private Sub AddMerged(child As Ribbon)
            If Not mMerged.Contains(child) Then mMerged.Add(child)
            If mMerged.Count = 1 Then AddHandler Application.Idle, AddressOf PruneMerged
            RebuildLayout()
        End Sub

        ''' <summary>
        ''' Lets go of the ribbons of children that were hidden: Mono raises no VisibleChanged when an MDI child is hidden,
        ''' so the parent looks at its children when it is idle and before it draws.
        ''' </summary>
        Private Sub PruneMerged(sender As Object, e As EventArgs)
            For Each child As Ribbon In mMerged.ToList()
                child.UpdateMerge(False)
            Next
        End Sub

        Private Sub RemoveMerged(child As Ribbon)
            mMerged.Remove(child)
            If mMerged.Count = 0 Then RemoveHandler Application.Idle, AddressOf PruneMerged
            RebuildLayout()
        End Sub

        ''' <summary>The ribbons merged into this one (the shown MDI children's ribbons).</summary>
        Friend ReadOnly Property MergedRibbons As IList(Of Ribbon)
            Get
                Return mMerged.AsReadOnly()
            End Get
        End Property

        ''' <summary>The tabs shown: own visible tabs, then merged tabs that match none of them.</summary>
        Private Function ShownTabs() As List(Of RibbonTab)
            Dim shown As List(Of RibbonTab) = mTabs.Where(Function(t) t.Visible).ToList()
            For Each child As Ribbon In mMerged
                For Each t As RibbonTab In child.Tabs
                    If t.Visible AndAlso FindOwnTab(t) Is Nothing Then shown.Add(t)
                Next
            Next
            Return shown
        End Function

        Private Function FindOwnTab(childTab As RibbonTab) As RibbonTab
            If Not childTab.AllowMerge OrElse childTab.MergeType = CommandMergeType.New Then Return Nothing
            For Each t As RibbonTab In mTabs
                If String.Equals(t.Key, childTab.Key, StringComparison.OrdinalIgnoreCase) Then Return t
            Next
            Return Nothing
        End Function

        ''' <summary>The groups shown on a tab: its own and those of the merged tabs of the same key, in MergeOrder.</summary>
        Friend Function ShownGroups(tab As RibbonTab) As List(Of RibbonGroup)
            Dim groups As New List(Of RibbonGroup)(tab.Groups)
            If tab.Ribbon Is Me Then
                For Each child As Ribbon In mMerged
                    For Each t As RibbonTab In child.Tabs
                        If FindOwnTab(t) Is tab Then groups.AddRange(t.Groups)
                    Next
                Next
            End If
            Return groups.Select(Function(g, i) New With {g, i}).
                OrderBy(Function(x) x.g.MergeOrder).ThenBy(Function(x) x.i).
                Select(Function(x) x.g).ToList()
        End Function

#End Region

#Region " Drawing "

        Protected Overrides Sub OnHandleCreated(e As EventArgs)
            MyBase.OnHandleCreated(e)
            RebuildLayout()
        End Sub

        Public Overrides Sub Refresh()
            RebuildLayout()
            MyBase.Refresh()
        End Sub

        ''' <summary>Rebuilds the tab strip and the group strip from the tabs, groups and commands.</summary>
        Friend Sub RebuildLayout()
            If mInitialising Then Return
            For Each child As Ribbon In mMerged.ToList()
                If child.mForm Is Nothing OrElse child.mForm.IsDisposed OrElse Not child.mForm.Visible Then
                    ' Leaving rebuilds this ribbon again.
                    child.UpdateMerge(True)
                    Return
                End If
            Next
            ClearStrips()
            ' A merged ribbon's commands show on the parent's ribbon only (a control can be on one strip at a time).
            If mMergedInto IsNot Nothing Then
                mMergedInto.RebuildLayout()
                Return
            End If

            If BackstageCommands.Count > 0 Then
                Dim file As New ToolStripButton("File") With {.Name = "Backstage"}
                AddHandler file.Click, Sub(s, e) OpenBackstage()
                mTabStrip.Items.Add(file)
            End If
            For Each c As CommandBase In QuickAccessCommands
                mTabStrip.Items.Add(c.CreateItem(mImageList, False))
            Next
            If QuickAccessCommands.Count > 0 Then mTabStrip.Items.Add(New ToolStripSeparator)
            If mSelectedTab IsNot Nothing AndAlso Not mSelectedTab.Visible Then mSelectedTab = Nothing
            For Each t As RibbonTab In ShownTabs()
                Watch(t)
                Dim tabButton As New ToolStripButton(t.Text) With {.Tag = t, .Name = t.Name, .Checked = t Is mSelectedTab}
                Dim target As RibbonTab = t
                AddHandler tabButton.Click, Sub(s, e) SelectTab(target)
                mTabStrip.Items.Add(tabButton)
            Next
            If HelpButton.Visible Then
                Dim help As ToolStripItem = HelpButton.CreateItem(mImageList, False)
                help.Alignment = ToolStripItemAlignment.Right
                mTabStrip.Items.Add(help)
            End If

            If mSelectedTab Is Nothing Then Return
            Dim first As Boolean = True
            Dim owner As Ribbon = If(mSelectedTab.Ribbon Is Nothing, Me, mSelectedTab.Ribbon)
            For Each g As RibbonGroup In owner.ShownGroups(mSelectedTab)
                Watch(g)
                If g.Ribbon Is Nothing Then g.Ribbon = owner
                If Not g.Visible Then Continue For
                If Not first Then mBody.Items.Add(New ToolStripSeparator)
                first = False
                If g.Text <> "" Then
                    mBody.Items.Add(New ToolStripLabel(g.Text) With {.Font = New Font(mBody.Font, FontStyle.Bold), .Tag = g})
                End If
                For Each c As CommandBase In g.Commands
                    Watch(c)
                    AddCommand(c, g.Enabled)
                Next
            Next
        End Sub

        Private Sub ClearStrips()
            For Each item As ToolStripItem In mBody.Items.Cast(Of ToolStripItem).Concat(mTabStrip.Items.Cast(Of ToolStripItem)).ToList()
                Dim c As CommandBase = TryCast(item.Tag, CommandBase)
                If c IsNot Nothing Then c.Items.Remove(item)
            Next
            mTabStrip.Items.Clear()
            mBody.Items.Clear()
        End Sub

        Private Sub AddCommand(c As CommandBase, enabled As Boolean)
            If TypeOf c Is ButtonGroup Then
                For Each inner As CommandBase In c.Commands
                    Watch(inner)
                    AddCommand(inner, enabled AndAlso c.Visible)
                Next
                Return
            End If
            Dim item As ToolStripItem = c.CreateItem(mImageList, False)
            If Not enabled Then item.Enabled = False
            mBody.Items.Add(item)
        End Sub

#End Region

#Region " Backstage "

        ''' <summary>Opens the backstage (File) view over the form, unless BackstageOpening cancels.</summary>
        Friend Sub OpenBackstage()
            If mBackstage IsNot Nothing Then Return
            Dim opening As New CancelEventArgs
            RaiseEvent BackstageOpening(Me, opening)
            If opening.Cancel Then Return
            Dim f As Form = FindForm()
            If f Is Nothing Then Return

            mBackstage = New Panel With {.Dock = DockStyle.Fill, .Name = "Backstage", .BackColor = SystemColors.Window}
            mBackstagePage = New Panel With {.Dock = DockStyle.Fill, .AutoScroll = True}
            Dim menu As New ToolStrip With {.Dock = DockStyle.Left, .LayoutStyle = ToolStripLayoutStyle.VerticalStackWithOverflow,
                                            .GripStyle = ToolStripGripStyle.Hidden, .AutoSize = False, .Width = 200}
            Dim back As New ToolStripButton("Back")
            AddHandler back.Click, Sub(s, e) CloseBackstage()
            menu.Items.Add(back)
            Dim firstTab As BackstageTab = Nothing
            For Each c As CommandBase In BackstageCommands
                Watch(c)
                Dim item As ToolStripItem
                If TypeOf c Is BackstageTab Then
                    Dim bt As BackstageTab = DirectCast(c, BackstageTab)
                    item = New ToolStripButton
                    c.Bind(item, mImageList)
                    AddHandler item.Click, Sub(s, e)
                                               ShowBackstagePage(bt)
                                               bt.PerformClick()
                                           End Sub
                    If firstTab Is Nothing AndAlso bt.Visible Then firstTab = bt
                Else
                    ' A plain command closes the backstage, then runs.
                    Dim cmd As CommandBase = c
                    item = New ToolStripButton
                    c.Bind(item, mImageList)
                    AddHandler item.Click, Sub(s, e)
                                               If CloseBackstage() Then cmd.PerformClick()
                                           End Sub
                End If
                menu.Items.Add(item)
            Next
            mBackstage.Controls.Add(mBackstagePage)
            mBackstage.Controls.Add(menu)
            f.Controls.Add(mBackstage)
            mBackstage.BringToFront()
            If firstTab IsNot Nothing Then ShowBackstagePage(firstTab)
        End Sub

        Private Sub ShowBackstagePage(tab As BackstageTab)
            If mBackstagePage Is Nothing Then Return
            For Each c As Control In mBackstagePage.Controls.Cast(Of Control).ToList()
                c.Visible = False
                mBackstagePage.Controls.Remove(c)
            Next
            If tab.TabPage Is Nothing Then Return
            tab.TabPage.Dock = DockStyle.Fill
            mBackstagePage.Controls.Add(tab.TabPage)
            tab.TabPage.Visible = True
        End Sub

        ''' <summary>Closes the backstage view unless BackstageClosing cancels; True when it closed.</summary>
        Friend Function CloseBackstage() As Boolean
            If mBackstage Is Nothing Then Return True
            Dim closing As New CancelEventArgs
            RaiseEvent BackstageClosing(Me, closing)
            If closing.Cancel Then Return False
            For Each c As Control In mBackstagePage.Controls.Cast(Of Control).ToList()
                c.Visible = False
                mBackstagePage.Controls.Remove(c)
            Next
            For Each item As ToolStripItem In mBackstage.Controls.OfType(Of ToolStrip).SelectMany(Function(s) s.Items.Cast(Of ToolStripItem)).ToList()
                Dim c As CommandBase = TryCast(item.Tag, CommandBase)
                If c IsNot Nothing Then c.Items.Remove(item)
            Next
            Dim panel As Panel = mBackstage
            mBackstage = Nothing
            mBackstagePage = Nothing
            If panel.Parent IsNot Nothing Then panel.Parent.Controls.Remove(panel)
            panel.Dispose()
            Return True
        End Function

        ''' <summary>True while the backstage view is open.</summary>
        Friend ReadOnly Property IsBackstageOpen As Boolean
            Get
                Return mBackstage IsNot Nothing
            End Get
        End Property

#End Region

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then
                If mMergedInto IsNot Nothing Then mMergedInto.RemoveMerged(Me)
                mMergedInto = Nothing
                If mForm IsNot Nothing Then
                    RemoveHandler mForm.VisibleChanged, AddressOf FormStateChanged
                    RemoveHandler mForm.FormClosed, AddressOf FormClosedHandler
                    RemoveHandler mForm.ParentChanged, AddressOf FormStateChanged
                    mForm = Nothing
                End If
            End If
            MyBase.Dispose(disposing)
        End Sub

    End Class

    ''' <summary>The status bar of a ribbon form: left and right panels of commands.</summary>
    Public Class RibbonStatusBar
        Inherits Control

        Private ReadOnly mStrip As New StatusStrip

        Public Sub New()
            Dock = DockStyle.Bottom
            Height = 24
            mStrip.Dock = DockStyle.Fill
            mStrip.SizingGrip = False
            Controls.Add(mStrip)
            AddHandler LeftPanelCommands.Changed, Sub(s, e) RebuildLayout()
            AddHandler RightPanelCommands.Changed, Sub(s, e) RebuildLayout()
        End Sub

        Public ReadOnly Property LeftPanelCommands As New CommandCollection
        Public ReadOnly Property RightPanelCommands As New CommandCollection
        Public ReadOnly Property SuperTipComponent As New JanusSuperTip
        Public Property VisualStyle As VisualStyle = VisualStyle.Office2007
        Public Property ImageList As ImageList

        Public Overrides Sub Refresh()
            RebuildLayout()
            MyBase.Refresh()
        End Sub

        Private Sub RebuildLayout()
            For Each item As ToolStripItem In mStrip.Items.Cast(Of ToolStripItem).ToList()
                Dim c As CommandBase = TryCast(item.Tag, CommandBase)
                If c IsNot Nothing Then c.Items.Remove(item)
            Next
            mStrip.Items.Clear()
            For Each c As CommandBase In LeftPanelCommands
                mStrip.Items.Add(c.CreateItem(ImageList, False))
            Next
            mStrip.Items.Add(New ToolStripStatusLabel With {.Spring = True})
            For Each c As CommandBase In RightPanelCommands
                mStrip.Items.Add(c.CreateItem(ImageList, False))
            Next
        End Sub
    End Class

End Namespace
