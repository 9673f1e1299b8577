' Stand-in for the Janus Windows Forms tab control (Janus.Windows.UI.Tab), written from the callers in this repository,
' over the Windows Forms TabControl. TabPages holds every page in the designer's order; a page whose TabVisible is
' False leaves the underlying TabControl and comes back at its place. Pages are found by key or name (without case).
' Look-only settings keep their value.

Namespace Janus.Windows.UI.Tab

    Public Enum TabVisualStyle
        Standard = 0
        VS2005 = 1
        Office2003 = 2
        OfficeXP = 3
        Office2007 = 4
        Office2010 = 5
    End Enum

    Public Class TabEventArgs
        Inherits EventArgs

        Public Sub New(page As UITabPage)
            Me.Page = page
        End Sub

        Public ReadOnly Property Page As UITabPage
    End Class

    Public Delegate Sub TabEventHandler(sender As Object, e As TabEventArgs)

    ''' <summary>The look of the tab headers.</summary>
    Public Class TabFormatStyle
        Public Property Font As Font
        Public Property ForeColor As Color = Color.Empty
        Public Property BackColor As Color = Color.Empty
    End Class

    Public Class TabStateStyles
        Public ReadOnly Property FormatStyle As New TabFormatStyle
        Public ReadOnly Property SelectedFormatStyle As New TabFormatStyle
        Public ReadOnly Property HotFormatStyle As New TabFormatStyle
    End Class

    ''' <summary>A page of a UITab.</summary>
    Public Class UITabPage
        Inherits TabPage

        Private mTabVisible As Boolean = True
        Private mImage As Image
        Friend Owner As UITab

        ' A hidden page, out of the TabControl, binds its lists through its UITab's BindingContext, as while it was in it.
        Public Overrides Property BindingContext As BindingContext
            Get
                If MyBase.BindingContext Is Nothing AndAlso Parent Is Nothing AndAlso Owner IsNot Nothing Then Return Owner.BindingContext
                Return MyBase.BindingContext
            End Get
            Set(value As BindingContext)
                MyBase.BindingContext = value
            End Set
        End Property

        Public Property Key As String = ""

        Public Property TabVisible As Boolean
            Get
                Return mTabVisible
            End Get
            Set(value As Boolean)
                If mTabVisible = value Then Return
                mTabVisible = value
                If Owner IsNot Nothing Then Owner.SyncPages()
            End Set
        End Property

        Public Property Image As Image
            Get
                Return mImage
            End Get
            Set(value As Image)
                mImage = value
            End Set
        End Property

        ''' <summary>The page's position in its UITab's TabPages, or -1.</summary>
        Public ReadOnly Property Index As Integer
            Get
                If Owner Is Nothing Then Return -1
                Return Owner.TabPages.IndexOf(Me)
            End Get
        End Property

        Public Property Selected As Boolean
            Get
                Return Owner IsNot Nothing AndAlso Owner.SelectedTab Is Me
            End Get
            Set(value As Boolean)
                If value AndAlso Owner IsNot Nothing Then Owner.SelectedTab = Me
            End Set
        End Property
    End Class

    Public Class UITabPageCollection
        Inherits KeyedItemCollection(Of UITabPage)

        Private ReadOnly mOwner As UITab

        Friend Sub New(owner As UITab)
            mOwner = owner
        End Sub

        Protected Overrides Function GetKey(item As UITabPage) As String
            Return item.Key
        End Function

        ''' <summary>The page with this key, or else this name (without case).</summary>
        Default Public Overloads ReadOnly Property Item(key As String) As UITabPage
            Get
                Return If(MyBase.Item(key), Me.FirstOrDefault(Function(p) String.Equals(p.Name, key, StringComparison.OrdinalIgnoreCase)))
            End Get
        End Property

        Protected Overrides Sub InsertItem(index As Integer, item As UITabPage)
            item.Owner = mOwner
            MyBase.InsertItem(index, item)
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            Me(index).Owner = Nothing
            MyBase.RemoveItem(index)
        End Sub

        Protected Overrides Sub ClearItems()
            For Each p As UITabPage In Me
                p.Owner = Nothing
            Next
            MyBase.ClearItems()
        End Sub

        Protected Overrides Sub OnChanged()
            MyBase.OnChanged()
            mOwner.SyncPages()
        End Sub
    End Class

    ''' <summary>A tab control whose pages can be hidden and shown again (TabVisible).</summary>
    Public Class UITab
        Inherits TabControl
        Implements ISupportInitialize

        Private ReadOnly mPages As UITabPageCollection
        Private mShowTabs As Boolean = True
        Private mSyncing As Boolean
        Private mLastPage As UITabPage
        Private mItemSize As Size

        Public Shadows Event SelectedTabChanged As TabEventHandler

        Public Sub New()
            mPages = New UITabPageCollection(Me)
        End Sub

        Public Shadows ReadOnly Property TabPages As UITabPageCollection
            Get
                Return mPages
            End Get
        End Property

        Public Property SettingsKey As String = ""
        Public Property FirstTabOffset As Integer
        Public Property VisualStyle As TabVisualStyle = TabVisualStyle.Standard
        Public ReadOnly Property TabsStateStyles As New TabStateStyles

        Public Shadows Property SelectedTab As UITabPage
            Get
                Return TryCast(MyBase.SelectedTab, UITabPage)
            End Get
            Set(value As UITabPage)
                If value Is Nothing OrElse Not MyBase.TabPages.Contains(value) Then Return
                MyBase.SelectedTab = value
            End Set
        End Property

        ''' <summary>The index in TabPages (hidden pages count) of the selected page.</summary>
        Public Shadows Property SelectedIndex As Integer
            Get
                Dim p As UITabPage = SelectedTab
                If p Is Nothing Then Return -1
                Return mPages.IndexOf(p)
            End Get
            Set(value As Integer)
                If value < 0 OrElse value >= mPages.Count Then Return
                SelectedTab = mPages(value)
            End Set
        End Property

        ''' <summary>False hides the tab headers; the pages stay.</summary>
        Public Property ShowTabs As Boolean
            Get
                Return mShowTabs
            End Get
            Set(value As Boolean)
                If mShowTabs = value Then Return
                mShowTabs = value
                If value Then
                    Appearance = TabAppearance.Normal
                    If Not mItemSize.IsEmpty Then MyBase.ItemSize = mItemSize
                Else
                    mItemSize = MyBase.ItemSize
                    Appearance = TabAppearance.FlatButtons
                    SizeMode = TabSizeMode.Fixed
                    MyBase.ItemSize = New Size(0, 1)
                End If
            End Set
        End Property

        Private mAutoHeight As Boolean

        ''' <summary>A width given with a height of 0 keeps the headers' height to their text, as Janus does (at a fixed height of 0 Mono draws no headers).</summary>
        Public Shadows Property ItemSize As Size
            Get
                Return MyBase.ItemSize
            End Get
            Set(value As Size)
                mAutoHeight = value.Width > 0 AndAlso value.Height = 0
                MyBase.ItemSize = If(mAutoHeight, New Size(value.Width, FontHeight + 7), value)
            End Set
        End Property

        Protected Overrides Sub OnFontChanged(e As EventArgs)
            MyBase.OnFontChanged(e)
            If mAutoHeight Then ItemSize = New Size(MyBase.ItemSize.Width, 0)
        End Sub

        Private mInitialising As Boolean

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            mInitialising = True
        End Sub

        ''' <summary>The page selected when the designer's code ends counts as the start: no change is raised for it.</summary>
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            mInitialising = False
            mLastPage = SelectedTab
        End Sub

        ''' <summary>Puts the visible pages, in TabPages order, into the underlying TabControl.</summary>
        Friend Sub SyncPages()
            Dim wanted As List(Of UITabPage) = mPages.Where(Function(p) p.TabVisible).ToList()
            Dim current As List(Of TabPage) = MyBase.TabPages.Cast(Of TabPage).ToList()
            If wanted.Cast(Of TabPage).SequenceEqual(current) Then Return
            Dim selected As TabPage = MyBase.SelectedTab
            mSyncing = True
            Try
                For Each p As TabPage In current
                    If Not wanted.Contains(TryCast(p, UITabPage)) Then MyBase.TabPages.Remove(p)
                Next
                For i As Integer = 0 To wanted.Count - 1
                    Dim at As Integer = MyBase.TabPages.IndexOf(wanted(i))
                    If at = i Then Continue For
                    If at >= 0 Then MyBase.TabPages.Remove(wanted(i))
                    MyBase.TabPages.Insert(i, wanted(i))
                Next
                If selected IsNot Nothing AndAlso MyBase.TabPages.Contains(selected) Then MyBase.SelectedTab = selected
                ' Mono shows no page in place of a selected page removed: the one now selected is selected again, which shows it.
                Dim shown As TabPage = MyBase.SelectedTab
                If shown IsNot Nothing AndAlso Not shown.Visible Then MyBase.SelectedIndex = -1 : MyBase.SelectedTab = shown
            Finally
                mSyncing = False
            End Try
            If MyBase.SelectedTab IsNot mLastPage Then RaiseChanged()
        End Sub

        Protected Overrides Sub OnSelectedIndexChanged(e As EventArgs)
            MyBase.OnSelectedIndexChanged(e)
            If Not mSyncing Then RaiseChanged()
        End Sub

        Private Sub RaiseChanged()
            Dim page As UITabPage = SelectedTab
            If mInitialising Then
                mLastPage = page
                Return
            End If
            If page Is mLastPage Then Return
            mLastPage = page
            RaiseEvent SelectedTabChanged(Me, New TabEventArgs(page))
        End Sub
    End Class

End Namespace
