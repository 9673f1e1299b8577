' Stand-in for the Janus Windows Forms common types (Janus.Windows.Common): visual style manager, colour schemes,
' super tips and layout references, written from the callers in this repository. Look-only settings keep their value.
' The Janus.UI stand-in (stubs/Janus.UI) uses these same types.

Namespace Janus.Windows.Common

    Public Enum VisualStyle
        [Default] = 0
        Standard = 1
        Office2003 = 2
        Office2007 = 3
        Office2010 = 4
    End Enum

    Public Enum OfficeColorScheme
        [Default] = 0
        Blue = 1
        Silver = 2
        Black = 3
        Custom = 4
        Black_Silver = 5
    End Enum

    Public Enum ToolTipStyle
        Standard = 0
        Office2007 = 1
    End Enum

    ''' <summary>An object that gives an image list to super tips (ribbon groups and controls).</summary>
    Public Interface IImageListProvider
        ReadOnly Property ImageList As ImageList
    End Interface

    ''' <summary>A named set of colours, kept by a VisualStyleManager.</summary>
    Public Class JanusColorScheme
        Public Property Name As String = ""
        Public Property ActiveCaptionColor As Color = Color.Empty
        Public Property ActiveCaptionTextColor As Color = Color.Empty
        Public Property ControlColor As Color = Color.Empty
        Public Property ControlDarkColor As Color = Color.Empty
        Public Property ControlTextColor As Color = Color.Empty
        Public Property DisabledColor As Color = Color.Empty
        Public Property GrayTextColor As Color = Color.Empty
        Public Property HighlightColor As Color = Color.Empty
        Public Property HighlightTextColor As Color = Color.Empty
        Public Property InfoColor As Color = Color.Empty
        Public Property InfoTextColor As Color = Color.Empty
        Public Property MenuColor As Color = Color.Empty
        Public Property MenuTextColor As Color = Color.Empty
        Public Property WindowColor As Color = Color.Empty
        Public Property WindowTextColor As Color = Color.Empty
        Public Property OfficeColorScheme As OfficeColorScheme = OfficeColorScheme.Default
        Public Property OfficeCustomColor As Color = Color.Empty
        Public Property UseThemes As Boolean = True
        Public Property VisualStyle As VisualStyle = VisualStyle.Default
    End Class

    Public Class JanusColorSchemeCollection
        Inherits System.Collections.ObjectModel.Collection(Of JanusColorScheme)

        Default Public Overloads ReadOnly Property Item(name As String) As JanusColorScheme
            Get
                For Each s As JanusColorScheme In Me
                    If String.Equals(s.Name, name, StringComparison.OrdinalIgnoreCase) Then Return s
                Next
                Return Nothing
            End Get
        End Property
    End Class

    ''' <summary>Keeps the colour schemes that controls name; controls point at it through VisualStyleManager.</summary>
    Public Class VisualStyleManager
        Inherits Component

        Public Sub New()
        End Sub

        Public Sub New(container As IContainer)
            If container IsNot Nothing Then container.Add(Me)
        End Sub

        Public ReadOnly Property ColorSchemes As New JanusColorSchemeCollection
        Public Property DefaultColorScheme As String = ""
    End Class

    ''' <summary>The text and look of one super tip.</summary>
    Public Class SuperTipSettings
        Public Property Text As String = ""
        Public Property HeaderText As String = ""
        Public Property FooterText As String = ""
        Public Property ToolTipStyle As ToolTipStyle = ToolTipStyle.Standard
        Public Property WordWrap As Boolean = True
        Public Property ImageListProvider As IImageListProvider
    End Class

    ''' <summary>Shows super tips over controls, through a Windows Forms ToolTip.</summary>
    Public Class JanusSuperTip
        Inherits Component

        Private ReadOnly mTip As New ToolTip
        Private ReadOnly mSettings As New Dictionary(Of Control, SuperTipSettings)

        Public Sub New()
            mTip.AutoPopDelay = 5000
            mTip.InitialDelay = 500
        End Sub

        Public Sub New(container As IContainer)
            Me.New()
            If container IsNot Nothing Then container.Add(Me)
        End Sub

        Public Property AutoPopDelay As Integer
            Get
                Return mTip.AutoPopDelay
            End Get
            Set(value As Integer)
                mTip.AutoPopDelay = value
            End Set
        End Property

        Public Property InitialDelay As Integer
            Get
                Return mTip.InitialDelay
            End Get
            Set(value As Integer)
                mTip.InitialDelay = value
            End Set
        End Property

        Public Property ImageList As ImageList
        Public Property Font As Font

        Public Sub SetSuperTip(control As Control, settings As SuperTipSettings)
            If control Is Nothing Then Return
            If settings Is Nothing Then
                mSettings.Remove(control)
                mTip.SetToolTip(control, Nothing)
            Else
                mSettings(control) = settings
                mTip.SetToolTip(control, settings.Text)
            End If
        End Sub

        Public Function GetSuperTip(control As Control) As SuperTipSettings
            Dim s As SuperTipSettings = Nothing
            mSettings.TryGetValue(control, s)
            Return s
        End Function

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then mTip.Dispose()
            MyBase.Dispose(disposing)
        End Sub
    End Class

End Namespace

Namespace Janus.Windows.Common.Layouts

    ''' <summary>An object a saved layout refers to by path (e.g. an image of a column), set by the designer.</summary>
    Public Class JanusLayoutReference
        Public Sub New(path As String)
            Me.Path = path
        End Sub

        Public ReadOnly Property Path As String
        Public Property Instance As Object
    End Class

End Namespace
