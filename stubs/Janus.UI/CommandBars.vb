' Stand-in for the Janus Windows Forms command bars (Janus.Windows.UI.CommandBars) and status bar
' (Janus.Windows.UI.StatusBar), written from the callers in this repository. A UIContextMenu is a Windows Forms
' context menu strip built from its UICommands; a click raises the command's Click and the menu's CommandClick, each
' with the command. The command manager keeps its commands, menus and rebars; the rebars are empty docked bars.
' Look-only settings keep their value.

Namespace Janus.Windows.UI.CommandBars

    Public Class CommandEventArgs
        Inherits EventArgs

        Public Sub New(command As UICommand)
            Me.Command = command
        End Sub

        Public ReadOnly Property Command As UICommand
    End Class

    Public Delegate Sub CommandEventHandler(sender As Object, e As CommandEventArgs)

    ''' <summary>A menu or toolbar command.</summary>
    Public Class UICommand
        Inherits Component

        Public Event Click As CommandEventHandler

        Public Sub New()
        End Sub

        Public Sub New(key As String)
            Me.Key = key
        End Sub

        Public Property Key As String = ""
        Public Property Name As String = ""
        Public Property Text As String = ""
        Public Property Image As Image
        Public Property Tag As Object
        Public Property Enabled As Boolean = True
        Public Property Visible As Boolean = True
        Friend Property IsSeparator As Boolean

        Friend Sub PerformClick()
            RaiseEvent Click(Me, New CommandEventArgs(Me))
        End Sub
    End Class

    Public Class UICommandCollection
        Inherits KeyedItemCollection(Of UICommand)

        Protected Overrides Function GetKey(item As UICommand) As String
            Return item.Key
        End Function

        Public Sub AddSeparator()
            Add(New UICommand("Separator") With {.IsSeparator = True})
        End Sub
    End Class

    ''' <summary>A context menu of UICommands, shown as a Windows Forms context menu strip.</summary>
    Public Class UIContextMenu
        Inherits ContextMenuStrip
        Implements ISupportInitialize

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Public Event CommandClick As CommandEventHandler

        Public Property Key As String = ""
        Public Property CommandManager As UICommandManager
        Public Property UseThemes As InheritableBoolean = InheritableBoolean.Default
        Public Property VisualStyle As VisualStyle = VisualStyle.Standard
        Public ReadOnly Property Commands As New UICommandCollection

        ''' <summary>The menu's items are made from Commands each time it opens.</summary>
        Protected Overrides Sub OnOpening(e As CancelEventArgs)
            Items.Clear()
            For Each c As UICommand In Commands
                If c.IsSeparator Then
                    Items.Add(New ToolStripSeparator)
                    Continue For
                End If
                Dim cmd As UICommand = c
                Dim item As New ToolStripMenuItem(c.Text, c.Image) With {.Tag = c, .Enabled = c.Enabled, .Available = c.Visible}
                AddHandler item.Click, Sub(s, a) PerformCommandClick(cmd)
                Items.Add(item)
            Next
            ' An empty menu still opens: the base cancels the opening of a strip with no items.
            If Items.Count = 0 Then Items.Add(New ToolStripSeparator)
            MyBase.OnOpening(e)
        End Sub

        ''' <summary>Runs a command of the menu as a click on it does.</summary>
        Public Sub PerformCommandClick(command As UICommand)
            command.PerformClick()
            RaiseEvent CommandClick(Me, New CommandEventArgs(command))
        End Sub
    End Class

    Public Class UIContextMenuCollection
        Inherits KeyedItemCollection(Of UIContextMenu)

        Protected Overrides Function GetKey(item As UIContextMenu) As String
            Return item.Key
        End Function
    End Class

    ''' <summary>A docked bar that holds command bars; empty in this stand-in.</summary>
    Public Class UIRebar
        Inherits Panel
        Implements ISupportInitialize

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Public Property CommandManager As UICommandManager
    End Class

    ''' <summary>The context menu the manager gives edit boxes; only its key is kept.</summary>
    Public Class EditContextMenuSettings
        Public Property Key As String = ""
    End Class

    ''' <summary>Keeps a form's commands, context menus and rebars.</summary>
    Public Class UICommandManager
        Inherits Component
        Implements ISupportInitialize

        Public Sub New()
        End Sub

        Public Sub New(container As IContainer)
            If container IsNot Nothing Then container.Add(Me)
        End Sub

        Public ReadOnly Property Commands As New UICommandCollection
        Public ReadOnly Property ContextMenus As New UIContextMenuCollection
        Public ReadOnly Property EditContextMenu As New EditContextMenuSettings
        Public Property ContainerControl As ContainerControl
        Public Property Id As Guid
        Public Property TopRebar As UIRebar
        Public Property BottomRebar As UIRebar
        Public Property LeftRebar As UIRebar
        Public Property RightRebar As UIRebar

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace

Namespace Janus.Windows.UI.StatusBar

    ''' <summary>A status bar; the designer gives it no panels in this repository.</summary>
    Public Class UIStatusBar
        Inherits System.Windows.Forms.StatusStrip

        Public Property PanelsBorderColor As Color = Color.Empty
        Public Property VisualStyle As VisualStyle = VisualStyle.Standard
    End Class

End Namespace
