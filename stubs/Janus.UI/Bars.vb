' Stand-in for the Janus Windows Forms explorer bar (Janus.Windows.ExplorerBar) and button bar
' (Janus.Windows.ButtonBar), written from the callers in this repository. Each is drawn as a tool strip of its groups'
' items (a caption label before each shown group); a click on an item raises ItemClick with the item. Items and groups
' are found by key (without case) or index; an item's text, image, Visible and Enabled show at once.
' Look-only settings keep their value.

Namespace Janus.Windows.ExplorerBar

    Public Enum AlphaMode
        Opaque = 0
        Transparent = 1
        UseAlpha = 2
    End Enum

    Public Enum BackgroundThemeStyle
        [Default] = 0
        None = 1
        ControlExplorerBarSelectedBackground = 2
    End Enum

    Public Enum ForegroundThemeStyle
        [Default] = 0
        None = 1
        SystemColors = 2
    End Enum

    Public Enum BorderStyle
        None = 0
        FixedSingle = 1
        Flat = 2
    End Enum

    Public Enum Effect
        None = 0
        Glow = 1
        Shadow = 2
    End Enum

    Public Enum TriState
        [Default] = 0
        [True] = 1
        [False] = 2
    End Enum

    Public Enum VisualStyle
        Standard = 0
        Office2003 = 1
        Office2007 = 2
        Office2010 = 3
    End Enum

    Public Class FormatStyle
        Public Property ForeColor As Color = Color.Empty
        Public Property BackColor As Color = Color.Empty
        Public Property BackColorAlphaMode As AlphaMode = AlphaMode.Opaque
        Public Property BackgroundThemeStyle As BackgroundThemeStyle = BackgroundThemeStyle.Default
        Public Property ForegroundThemeStyle As ForegroundThemeStyle = ForegroundThemeStyle.Default
        Public Property Font As Font
    End Class

    Public Class StateStyles
        Public ReadOnly Property FormatStyle As New FormatStyle
        Public ReadOnly Property HotFormatStyle As New FormatStyle
        Public ReadOnly Property PressedFormatStyle As New FormatStyle
        Public ReadOnly Property SelectedFormatStyle As New FormatStyle
    End Class

    Public Class VisualStyleAreas
        Public Property SelectedItemStyle As VisualStyle = VisualStyle.Standard
    End Class

    Public Class ItemEventArgs
        Inherits EventArgs

        Public Sub New(item As ExplorerBarItem)
            Me.Item = item
        End Sub

        Public ReadOnly Property Item As ExplorerBarItem
    End Class

    Public Delegate Sub ItemEventHandler(sender As Object, e As ItemEventArgs)

    Public Class ExplorerBarItem
        Inherits Janus.Windows.UI.BarItemBase

        Public ReadOnly Property StateStyles As New StateStyles
    End Class

    Public Class ExplorerBarItemCollection
        Inherits Janus.Windows.UI.KeyedItemCollection(Of ExplorerBarItem)

        Protected Overrides Function GetKey(item As ExplorerBarItem) As String
            Return item.Key
        End Function
    End Class

    Public Class ExplorerBarGroup
        Public Property Key As String = ""
        Public Property Text As String = ""
        Public Property ShowGroupBorder As TriState = TriState.Default
        Public Property ShowGroupCaption As Boolean = True
        Public ReadOnly Property Items As New ExplorerBarItemCollection
        Public ReadOnly Property StateStyles As New StateStyles
        Public ReadOnly Property ItemsStateStyles As New StateStyles
    End Class

    Public Class ExplorerBarGroupCollection
        Inherits Janus.Windows.UI.KeyedItemCollection(Of ExplorerBarGroup)

        Protected Overrides Function GetKey(item As ExplorerBarGroup) As String
            Return item.Key
        End Function
    End Class

    ''' <summary>A vertical list of groups of items; with KeepSelection the clicked item stays selected.</summary>
    Public Class ExplorerBar
        Inherits Janus.Windows.UI.StripBarBase

        Private WithEvents mGroups As New ExplorerBarGroupCollection
        Private mSelectedItem As ExplorerBarItem

        Public Event ItemClick As ItemEventHandler

        Public ReadOnly Property Groups As ExplorerBarGroupCollection
            Get
                Return mGroups
            End Get
        End Property

        Public Property AlphaMode As AlphaMode = AlphaMode.Opaque
        Public ReadOnly Property BackgroundFormatStyle As New FormatStyle
        Public Property BorderStyle As BorderStyle = BorderStyle.FixedSingle
        Public Property Effect As Effect = Effect.None
        Public Property FlatBorderColor As Color = Color.Empty
        Public ReadOnly Property GroupsStateStyles As New StateStyles
        Public ReadOnly Property ItemsStateStyles As New StateStyles
        Public ReadOnly Property SpecialGroupsStateStyles As New StateStyles
        Public Property KeepSelection As Boolean
        Public Property VisualStyle As VisualStyle = VisualStyle.Standard
        Public ReadOnly Property VisualStyleAreas As New VisualStyleAreas

        ''' <summary>The selected item; setting it marks it and raises no event.</summary>
        Public Property SelectedItem As ExplorerBarItem
            Get
                Return mSelectedItem
            End Get
            Set(value As ExplorerBarItem)
                mSelectedItem = value
                For Each b As ToolStripButton In Strip.Items.OfType(Of ToolStripButton)()
                    b.Checked = b.Tag Is value
                Next
            End Set
        End Property

        Private Sub mGroups_Changed(sender As Object, e As EventArgs) Handles mGroups.Changed
            Rebuild()
        End Sub

        Protected Overrides Function GroupsToShow() As IEnumerable(Of KeyValuePair(Of String, IEnumerable(Of Janus.Windows.UI.BarItemBase)))
            Return mGroups.Select(Function(g) New KeyValuePair(Of String, IEnumerable(Of Janus.Windows.UI.BarItemBase))(
                If(g.ShowGroupCaption, g.Text, ""), g.Items.Cast(Of Janus.Windows.UI.BarItemBase)))
        End Function

        Protected Overrides Sub StyleButton(button As ToolStripButton)
            button.TextAlign = ContentAlignment.MiddleLeft
            button.Checked = button.Tag Is mSelectedItem
        End Sub

        ''' <summary>Raises ItemClick for an item as a click on it does.</summary>
        Public Sub PerformItemClick(item As ExplorerBarItem)
            OnItemClick(item)
        End Sub

        Protected Overrides Sub OnItemClick(item As Janus.Windows.UI.BarItemBase)
            If Not item.Enabled Then Return
            If KeepSelection Then SelectedItem = DirectCast(item, ExplorerBarItem)
            RaiseEvent ItemClick(Me, New ItemEventArgs(DirectCast(item, ExplorerBarItem)))
        End Sub
    End Class

End Namespace

Namespace Janus.Windows.ButtonBar

    Public Enum Alignment
        Near = 0
        Center = 1
        Far = 2
    End Enum

    Public Enum BorderStyle
        None = 0
        FixedSingle = 1
        Tab = 2
    End Enum

    Public Enum ButtonBarOrientation
        Vertical = 0
        Horizontal = 1
    End Enum

    Public Enum GroupAppearance
        [Default] = 0
        Flat = 1
    End Enum

    Public Enum ItemAppearance
        [Default] = 0
        Flat = 1
    End Enum

    Public Enum ImageDrawMode
        Normal = 0
        Tile = 1
        Stretch = 2
    End Enum

    Public Enum SelectionArea
        Items = 0
        Image = 1
    End Enum

    Public Enum UnfoldEffect
        None = 0
        Increase = 1
    End Enum

    Public Enum VisualStyle
        Standard = 0
        Office2003 = 1
        Office2007 = 2
        Office2010 = 3
    End Enum

    Public Class VisualStyleAreas
        Public Property ControlBorderStyle As VisualStyle = VisualStyle.Standard
        Public Property GroupsStyle As VisualStyle = VisualStyle.Standard
        Public Property ItemsStyle As VisualStyle = VisualStyle.Standard
    End Class

    Public Class ItemEventArgs
        Inherits EventArgs

        Public Sub New(item As ButtonBarItem)
            Me.Item = item
        End Sub

        Public ReadOnly Property Item As ButtonBarItem
    End Class

    Public Delegate Sub ItemEventHandler(sender As Object, e As ItemEventArgs)

    Public Class ButtonBarItem
        Inherits Janus.Windows.UI.BarItemBase

        Public Property ImageAlignment As Alignment = Alignment.Center
    End Class

    Public Class ButtonBarItemCollection
        Inherits Janus.Windows.UI.KeyedItemCollection(Of ButtonBarItem)

        Protected Overrides Function GetKey(item As ButtonBarItem) As String
            Return item.Key
        End Function
    End Class

    Public Class ButtonBarGroup
        Public Property Key As String = ""
        Public Property Text As String = ""
        Public Property TextAlignment As Alignment = Alignment.Center
        Public Property BackGroundImageDrawMode As ImageDrawMode = ImageDrawMode.Normal
        Public ReadOnly Property Items As New ButtonBarItemCollection
    End Class

    Public Class ButtonBarGroupCollection
        Inherits Janus.Windows.UI.KeyedItemCollection(Of ButtonBarGroup)

        Protected Overrides Function GetKey(item As ButtonBarGroup) As String
            Return item.Key
        End Function
    End Class

    ''' <summary>A bar of large buttons in groups.</summary>
    Public Class ButtonBar
        Inherits Janus.Windows.UI.StripBarBase

        Private WithEvents mGroups As New ButtonBarGroupCollection
        Private mOrientation As ButtonBarOrientation = ButtonBarOrientation.Vertical
        Private mLargeImageSize As New Size(32, 32)

        Public Event ItemClick As ItemEventHandler

        Public Sub New()
            Strip.ImageScalingSize = mLargeImageSize
        End Sub

        Public ReadOnly Property Groups As ButtonBarGroupCollection
            Get
                Return mGroups
            End Get
        End Property

        Public Property AllowDragGroups As Boolean = True
        Public Property BorderStyle As BorderStyle = BorderStyle.FixedSingle
        Public Property GroupAppearance As GroupAppearance = GroupAppearance.Default
        Public Property ItemAppearance As ItemAppearance = ItemAppearance.Default
        Public Property HeaderGroupVisible As Boolean = True
        Public Property KeepSelection As Boolean = True
        Public Property SelectionArea As SelectionArea = SelectionArea.Items
        Public Property UnfoldEffect As UnfoldEffect = UnfoldEffect.None
        Public Property VisualStyle As VisualStyle = VisualStyle.Standard
        Public ReadOnly Property VisualStyleAreas As New VisualStyleAreas
        Public Property VisualStyleManager As Janus.Windows.Common.VisualStyleManager

        Public Property Orientation As ButtonBarOrientation
            Get
                Return mOrientation
            End Get
            Set(value As ButtonBarOrientation)
                mOrientation = value
                Strip.LayoutStyle = If(value = ButtonBarOrientation.Horizontal, ToolStripLayoutStyle.HorizontalStackWithOverflow,
                                       ToolStripLayoutStyle.VerticalStackWithOverflow)
            End Set
        End Property

        Public Property LargeImageSize As Size
            Get
                Return mLargeImageSize
            End Get
            Set(value As Size)
                mLargeImageSize = value
                Strip.ImageScalingSize = value
            End Set
        End Property

        Private Sub mGroups_Changed(sender As Object, e As EventArgs) Handles mGroups.Changed
            Rebuild()
        End Sub

        Protected Overrides Function GroupsToShow() As IEnumerable(Of KeyValuePair(Of String, IEnumerable(Of Janus.Windows.UI.BarItemBase)))
            Return mGroups.Select(Function(g) New KeyValuePair(Of String, IEnumerable(Of Janus.Windows.UI.BarItemBase))(
                If(HeaderGroupVisible, g.Text, ""), g.Items.Cast(Of Janus.Windows.UI.BarItemBase)))
        End Function

        Protected Overrides Sub StyleButton(button As ToolStripButton)
            button.TextImageRelation = TextImageRelation.ImageAboveText
        End Sub

        ''' <summary>Raises ItemClick for an item as a click on it does.</summary>
        Public Sub PerformItemClick(item As ButtonBarItem)
            OnItemClick(item)
        End Sub

        ''' <summary>
        ''' KeepSelection is never read here, so this stub keeps no selected item and never marks
        ''' the clicked button, unlike the Janus button bar, which leaves the last clicked item
        ''' selected when KeepSelection is set.
        ''' </summary>
        Protected Overrides Sub OnItemClick(item As Janus.Windows.UI.BarItemBase)
            If Not item.Enabled Then Return
            RaiseEvent ItemClick(Me, New ItemEventArgs(DirectCast(item, ButtonBarItem)))
        End Sub
    End Class

End Namespace
