' Stand-in for the Janus Windows Forms docking panels (Janus.Windows.UI.Dock), written from the callers in this
' repository. A UIPanel is a Windows Forms panel with a caption (text and an optional close button) over its inner
' container. The panel manager docks its panels into its container control as the designer's panel info says
' (left or right, with the given size), shows or hides them as they are opened and closed, and saves and loads that
' state (closed, docking side, size) under its SettingsKey in a file of the user's local application data.
' Look-only settings keep their value.

Imports System.IO
Imports System.Xml.Linq

Namespace Janus.Windows.UI.Dock

    Public Enum PanelDockStyle
        Left = 0
        Right = 1
        Top = 2
        Bottom = 3
        Fill = 4
    End Enum

    Public Enum PanelGroupStyle
        VerticalTiles = 0
        HorizontalTiles = 1
        Tab = 2
        OutlookNavigator = 3
        LightOutlook2003 = 4
    End Enum

    Public Enum PanelVisualStyle
        Standard = 0
        VS2005 = 1
        Office2003 = 2
        Office2007 = 3
        Office2010 = 4
    End Enum

    ''' <summary>How a panel's inner area is coloured (the filter editor of stubs/Janus.Grid keeps it too).</summary>
    Public Enum PanelInnerAreaStyle
        [Default] = 0
        UseFormatStyle = 1
        UseTabPageColor = 2
    End Enum

    ''' <summary>How a panel scrolls (the filter editor of stubs/Janus.Grid keeps it too).</summary>
    Public Enum ScrollMode
        None = 0
        Auto = 1
        AutoHide = 2
    End Enum

    Public Enum MdiGroupOrientation
        Horizontal = 0
        Vertical = 1
    End Enum

    Public Class PanelFormatStyle
        Public Property Font As Font
        Public Property ForeColor As Color = Color.Empty
        Public Property BackColor As Color = Color.Empty
    End Class

    Public Class TabbedMdiSettings
        Public Property GroupOrientation As MdiGroupOrientation = MdiGroupOrientation.Horizontal
        Public Property VisualStyle As PanelVisualStyle = PanelVisualStyle.Standard
    End Class

    ''' <summary>The strip an auto-hidden panel shrinks to; only its visibility is kept.</summary>
    Public Class AutoHideStrip
        Public Property Visible As Boolean = True
    End Class

    ''' <summary>The container of a panel's controls.</summary>
    Public Class UIPanelInnerContainer
        Inherits Panel
    End Class

    ''' <summary>What panels and panel groups share.</summary>
    Public MustInherit Class UIPanelBase
        Inherits Panel
        Implements ISupportInitialize

        Private mClosed As Boolean
        Friend Manager As UIPanelManager

        Public Property Id As Guid = Guid.NewGuid()
        Private mAutoHide As Boolean
        Private mExpanded As Boolean
        Private mFullSize As Size
        Private mCollapsing As Boolean
        Friend Const CollapsedSize As Integer = 26

        ''' <summary>An auto-hidden panel shrinks to its caption at the side it docks to; a click on the caption
        ''' opens it to its full size and closes it again.</summary>
        Public Property AutoHide As Boolean
            Get
                Return mAutoHide
            End Get
            Set(value As Boolean)
                mAutoHide = value
                mExpanded = False
                ApplyAutoHide()
            End Set
        End Property

        ''' <summary>True while an auto-hidden panel is shrunk to its caption.</summary>
        Friend ReadOnly Property IsCollapsed As Boolean
            Get
                Return mAutoHide AndAlso Not mExpanded
            End Get
        End Property

        Friend Sub ToggleExpanded()
            If Not mAutoHide Then Return
            mExpanded = Not mExpanded
            ApplyAutoHide()
        End Sub

        ''' <summary>Set once the manager has docked the panel; auto-hide shrinks only a docked panel.</summary>
        Friend Docked As Boolean

        Friend Sub ApplyAutoHide()
            If Not Docked Then Return
            If mFullSize.IsEmpty Then mFullSize = Size
            mCollapsing = True
            Try
                Dim sideways As Boolean = Dock = System.Windows.Forms.DockStyle.Left OrElse Dock = System.Windows.Forms.DockStyle.Right
                If IsCollapsed Then
                    If sideways Then Width = CollapsedSize Else Height = CollapsedSize
                Else
                    Size = mFullSize
                End If
            Finally
                mCollapsing = False
            End Try
            OnCollapsedChanged()
        End Sub

        Protected Overridable Sub OnCollapsedChanged()
        End Sub

        Protected Overrides Sub OnSizeChanged(e As EventArgs)
            MyBase.OnSizeChanged(e)
            If mCollapsing Then Return
            If Not Docked OrElse Not IsCollapsed Then
                mFullSize = Size
                Return
            End If
            ' A size set while shrunk is the full size to come back to; the panel stays shrunk.
            Dim sideways As Boolean = Dock = System.Windows.Forms.DockStyle.Left OrElse Dock = System.Windows.Forms.DockStyle.Right
            If sideways AndAlso Width <> CollapsedSize Then
                mFullSize = New Size(Width, mFullSize.Height)
                ApplyAutoHide()
            ElseIf Not sideways AndAlso Height <> CollapsedSize Then
                mFullSize = New Size(mFullSize.Width, Height)
                ApplyAutoHide()
            End If
        End Sub

        ''' <summary>The size the panel has when shown in full.</summary>
        Friend ReadOnly Property FullSize As Size
            Get
                Return If(mFullSize.IsEmpty, Size, mFullSize)
            End Get
        End Property
        Public Property FloatingSize As Size
        Public Property DockStyle As PanelDockStyle = PanelDockStyle.Left
        Public Property Image As Image
        Public Property BorderPanel As Boolean
        Public Property BorderCaptionColor As Color = Color.Empty
        Public ReadOnly Property CaptionFormatStyle As New PanelFormatStyle
        Public Property CaptionVisible As InheritableBoolean = InheritableBoolean.Default
        Public Property CloseButtonVisible As InheritableBoolean = InheritableBoolean.Default

        ''' <summary>A closed panel is hidden; opening it (Closed = False, or Show) brings it back.</summary>
        Public Property Closed As Boolean
            Get
                Return mClosed
            End Get
            Set(value As Boolean)
                mClosed = value
                MyBase.Visible = Not value
            End Set
        End Property

        Public Shadows Sub Show()
            Closed = False
        End Sub

        Public Shadows Sub Hide()
            Closed = True
        End Sub


        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>A dockable panel with a caption over its inner container.</summary>
    Public Class UIPanel
        Inherits UIPanelBase

        Private ReadOnly mCaption As New Panel
        Private ReadOnly mCaptionLabel As New Label
        Private ReadOnly mCloseButton As New Button
        Private mInner As UIPanelInnerContainer

        Public Sub New()
            mCaption.Dock = System.Windows.Forms.DockStyle.Top
            mCaption.Height = 24
            mCaptionLabel.Dock = System.Windows.Forms.DockStyle.Fill
            mCaptionLabel.TextAlign = ContentAlignment.MiddleLeft
            mCloseButton.Dock = System.Windows.Forms.DockStyle.Right
            mCloseButton.Width = 24
            mCloseButton.Text = "x"
            mCloseButton.FlatStyle = FlatStyle.Flat
            mCloseButton.Visible = False
            AddHandler mCloseButton.Click, Sub(s, e) Closed = True
            AddHandler mCaptionLabel.Click, Sub(s, e) ToggleExpanded()
            mCaption.Controls.Add(mCaptionLabel)
            mCaption.Controls.Add(mCloseButton)
            Controls.Add(mCaption)
        End Sub

        Public Property InnerContainer As UIPanelInnerContainer
            Get
                Return mInner
            End Get
            Set(value As UIPanelInnerContainer)
                If mInner IsNot Nothing Then Controls.Remove(mInner)
                mInner = value
                If mInner IsNot Nothing Then
                    mInner.Dock = System.Windows.Forms.DockStyle.Fill
                    Controls.Add(mInner)
                    mInner.BringToFront()
                End If
            End Set
        End Property

        Public Overrides Property Text As String
            Get
                Return MyBase.Text
            End Get
            Set(value As String)
                MyBase.Text = value
                mCaptionLabel.Text = value
            End Set
        End Property

        Public Shadows Property CaptionVisible As InheritableBoolean
            Get
                Return MyBase.CaptionVisible
            End Get
            Set(value As InheritableBoolean)
                MyBase.CaptionVisible = value
                mCaption.Visible = value <> InheritableBoolean.False
            End Set
        End Property

        Public Shadows Property CloseButtonVisible As InheritableBoolean
            Get
                Return MyBase.CloseButtonVisible
            End Get
            Set(value As InheritableBoolean)
                MyBase.CloseButtonVisible = value
                mCloseButton.Visible = value = InheritableBoolean.True
            End Set
        End Property

        Protected Overrides Sub OnCollapsedChanged()
            If mInner IsNot Nothing Then mInner.Visible = Not IsCollapsed
        End Sub

        Protected Overrides Sub OnFontChanged(e As EventArgs)
            MyBase.OnFontChanged(e)
            If CaptionFormatStyle.Font IsNot Nothing Then mCaptionLabel.Font = CaptionFormatStyle.Font
        End Sub
    End Class

    ''' <summary>A group of panels; shown as one panel.</summary>
    Public Class UIPanelGroup
        Inherits UIPanelBase
    End Class

    Public Class UIPanelCollection
        Inherits System.Collections.ObjectModel.Collection(Of UIPanelBase)

        Private ReadOnly mOwner As UIPanelManager

        Friend Sub New(owner As UIPanelManager)
            mOwner = owner
        End Sub

        Default Public Overloads ReadOnly Property Item(id As Guid) As UIPanelBase
            Get
                Return Me.FirstOrDefault(Function(p) p.Id = id)
            End Get
        End Property

        Default Public Overloads ReadOnly Property Item(name As String) As UIPanelBase
            Get
                Return Me.FirstOrDefault(Function(p) String.Equals(p.Name, name, StringComparison.OrdinalIgnoreCase))
            End Get
        End Property

        Protected Overrides Sub InsertItem(index As Integer, item As UIPanelBase)
            MyBase.InsertItem(index, item)
            item.Manager = mOwner
        End Sub
    End Class

    ''' <summary>Docks its panels into its container control and keeps their state.</summary>
    Public Class UIPanelManager
        Inherits Component
        Implements ISupportInitialize

        Private Structure DockInfo
            Public Style As PanelDockStyle
            Public Size As Size
        End Structure

        Private ReadOnly mPanels As UIPanelCollection
        Private ReadOnly mDockInfo As New Dictionary(Of Guid, DockInfo)

        Public Sub New()
            mPanels = New UIPanelCollection(Me)
        End Sub

        Public Sub New(container As IContainer)
            Me.New()
            If container IsNot Nothing Then container.Add(Me)
        End Sub

        Public Property ContainerControl As ContainerControl
        Public Property SettingsKey As String = ""
        Public Property VisualStyle As PanelVisualStyle = PanelVisualStyle.Standard
        Public ReadOnly Property TabbedMdiSettings As New TabbedMdiSettings
        Public ReadOnly Property AutoHideLeftStrip As New AutoHideStrip
        Public ReadOnly Property AutoHideRightStrip As New AutoHideStrip
        Public ReadOnly Property AutoHideTopStrip As New AutoHideStrip
        Public ReadOnly Property AutoHideBottomStrip As New AutoHideStrip

        Public ReadOnly Property Panels As UIPanelCollection
            Get
                Return mPanels
            End Get
        End Property

        ''' <summary>Panels are docked, never floating, in this stand-in: the list is empty.</summary>
        Public ReadOnly Property FloatingPanels As New List(Of UIPanelBase)

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Public Sub BeginPanelInfo()
            mDockInfo.Clear()
        End Sub

        Public Sub AddDockPanelInfo(id As Guid, dockStyle As PanelDockStyle, size As Size, visible As Boolean)
            mDockInfo(id) = New DockInfo With {.Style = dockStyle, .Size = size}
        End Sub

        Public Sub AddFloatingPanelInfo(id As Guid, location As Point, size As Size, visible As Boolean)
        End Sub

        Public Sub AddFloatingPanelInfo(id As Guid, groupStyle As PanelGroupStyle, showCaption As Boolean, location As Point, size As Size, visible As Boolean)
        End Sub

        ''' <summary>Docks every panel into the container control as its panel info says.</summary>
        Public Sub EndPanelInfo()
            For Each p As UIPanelBase In mPanels
                Dim info As DockInfo
                If mDockInfo.TryGetValue(p.Id, info) Then
                    p.DockStyle = info.Style
                    If Not info.Size.IsEmpty Then p.Size = info.Size
                End If
                ApplyDock(p)
                p.Docked = True
                p.ApplyAutoHide()
                If ContainerControl IsNot Nothing AndAlso p.Parent Is Nothing Then ContainerControl.Controls.Add(p)
            Next
        End Sub

        Private Shared Sub ApplyDock(p As UIPanelBase)
            Select Case p.DockStyle
                Case PanelDockStyle.Left : p.Dock = DockStyle.Left
                Case PanelDockStyle.Right : p.Dock = DockStyle.Right
                Case PanelDockStyle.Top : p.Dock = DockStyle.Top
                Case PanelDockStyle.Bottom : p.Dock = DockStyle.Bottom
                Case Else : p.Dock = DockStyle.Fill
            End Select
        End Sub

        Private Function SettingsFile() As String
            Dim key As String = SettingsKey
            If key = "" AndAlso ContainerControl IsNot Nothing Then key = ContainerControl.Name
            If key = "" Then key = "UIPanelManager"
            For Each c As Char In Path.GetInvalidFileNameChars()
                key = key.Replace(c, "_"c)
            Next
            Return Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "Janus.UI", key & ".xml")
        End Function

        ''' <summary>Saves each panel's closed state, docking side and size.</summary>
        Public Sub SaveComponentSettings()
            Dim file As String = SettingsFile()
            Directory.CreateDirectory(Path.GetDirectoryName(file))
            Dim doc As New XElement("Panels",
                mPanels.Select(Function(p) New XElement("Panel",
                    New XAttribute("Id", p.Id.ToString()),
                    New XAttribute("Closed", p.Closed),
                    New XAttribute("Dock", p.DockStyle.ToString()),
                    New XAttribute("Width", p.FullSize.Width),
                    New XAttribute("Height", p.FullSize.Height))))
            doc.Save(file)
        End Sub

        ''' <summary>Restores what SaveComponentSettings saved; with nothing saved the panels stay as they are.</summary>
        Public Sub LoadComponentSettings()
            Dim file As String = SettingsFile()
            If Not IO.File.Exists(file) Then Return
            Dim doc As XElement = XElement.Load(file)
            For Each e As XElement In doc.Elements("Panel")
                Dim id As Guid
                If Not Guid.TryParse(CStr(e.Attribute("Id")), id) Then Continue For
                Dim p As UIPanelBase = mPanels(id)
                If p Is Nothing Then Continue For
                Dim dockStyle As PanelDockStyle
                If [Enum].TryParse(CStr(e.Attribute("Dock")), dockStyle) Then p.DockStyle = dockStyle
                ApplyDock(p)
                p.Size = New Size(CInt(e.Attribute("Width")), CInt(e.Attribute("Height")))
                p.ApplyAutoHide()
                p.Closed = CBool(e.Attribute("Closed"))
            Next
        End Sub
    End Class

End Namespace
