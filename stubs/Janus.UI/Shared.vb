' Shared pieces of the Janus Windows Forms stand-in (stubs/Janus.UI): the keyed lists that the ribbon, tab, bar and
' command collections are, and the strip item that explorer-bar and button-bar items share. Written for this stand-in.

Namespace Janus.Windows.UI

    ''' <summary>
    ''' A list that is also looked up by key (keys compare without case) and tells its owner of every change.
    ''' </summary>
    Public MustInherit Class KeyedItemCollection(Of T As Class)
        Inherits System.Collections.ObjectModel.Collection(Of T)

        Friend Event Changed As EventHandler

        Protected MustOverride Function GetKey(item As T) As String

        Public Sub AddRange(items As T())
            If items Is Nothing Then Return
            For Each i As T In items
                Add(i)
            Next
        End Sub

        Default Public Overloads ReadOnly Property Item(key As String) As T
            Get
                Return Me.FirstOrDefault(Function(i) String.Equals(GetKey(i), key, StringComparison.OrdinalIgnoreCase))
            End Get
        End Property

        Public Overloads Function Contains(key As String) As Boolean
            Return Item(key) IsNot Nothing
        End Function

        Protected Overridable Sub OnChanged()
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As T)
            MyBase.InsertItem(index, item)
            OnChanged()
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            MyBase.RemoveItem(index)
            OnChanged()
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            OnChanged()
        End Sub

        Protected Overrides Sub SetItem(index As Integer, item As T)
            MyBase.SetItem(index, item)
            OnChanged()
        End Sub
    End Class

    ''' <summary>An item of an explorer bar or button bar: its text, image, visibility and enabled state show at once.</summary>
    Public MustInherit Class BarItemBase
        Private mText As String = ""
        Private mVisible As Boolean = True
        Private mEnabled As Boolean = True
        Private mImage As Image
        Friend Button As ToolStripButton

        Public Property Key As String = ""
        Public Property Tag As Object

        Public Property Text As String
            Get
                Return mText
            End Get
            Set(value As String)
                mText = If(value, "")
                If Button IsNot Nothing Then Button.Text = mText
            End Set
        End Property

        Public Property Image As Image
            Get
                Return mImage
            End Get
            Set(value As Image)
                mImage = value
                If Button IsNot Nothing Then Button.Image = value
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return mVisible
            End Get
            Set(value As Boolean)
                mVisible = value
                If Button IsNot Nothing Then Button.Available = value
            End Set
        End Property

        Public Property Enabled As Boolean
            Get
                Return mEnabled
            End Get
            Set(value As Boolean)
                mEnabled = value
                If Button IsNot Nothing Then Button.Enabled = value
            End Set
        End Property

        ''' <summary>Makes the strip button that shows the item; a click on it runs onClick.</summary>
        Friend Function CreateButton(onClick As Action) As ToolStripButton
            Dim b As New ToolStripButton(mText, mImage) With {.Tag = Me, .Name = Key, .Available = mVisible, .Enabled = mEnabled}
            AddHandler b.Click, Sub(s, e) onClick()
            Button = b
            Return b
        End Function
    End Class

End Namespace

Namespace Janus.Windows.UI

    ''' <summary>A bar drawn as a tool strip of groups of items (explorer bar, button bar).</summary>
    Public MustInherit Class StripBarBase
        Inherits Control
        Implements ISupportInitialize

        Friend ReadOnly Strip As New ToolStrip

        Protected Sub New()
            Strip.Dock = DockStyle.Fill
            Strip.GripStyle = ToolStripGripStyle.Hidden
            Strip.LayoutStyle = ToolStripLayoutStyle.VerticalStackWithOverflow
            Controls.Add(Strip)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Rebuild()
        End Sub

        ''' <summary>The caption (or "" for none) and the items of each group, in order.</summary>
        Protected MustOverride Function GroupsToShow() As IEnumerable(Of KeyValuePair(Of String, IEnumerable(Of BarItemBase)))

        ''' <summary>Raises the bar's item click for an item.</summary>
        Protected MustOverride Sub OnItemClick(item As BarItemBase)

        Protected Overridable Sub StyleButton(button As ToolStripButton)
        End Sub

        Friend Sub Rebuild()
            Strip.Items.Clear()
            For Each g As KeyValuePair(Of String, IEnumerable(Of BarItemBase)) In GroupsToShow()
                If g.Key <> "" Then Strip.Items.Add(New ToolStripLabel(g.Key) With {.Font = New Font(Strip.Font, FontStyle.Bold)})
                For Each i As BarItemBase In g.Value
                    Dim item As BarItemBase = i
                    Dim b As ToolStripButton = i.CreateButton(Sub() If item.Enabled Then OnItemClick(item))
                    StyleButton(b)
                    Strip.Items.Add(b)
                Next
            Next
        End Sub
    End Class

End Namespace
