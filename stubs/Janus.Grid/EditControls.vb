' Stand-in for the Janus Windows Forms edit controls (Janus.Windows.EditControls): buttons, check boxes, radio
' buttons, combo boxes, group boxes and a progress bar on the Windows Forms controls, written from the callers in this
' repository. The look settings (visual style, colour scheme, themes, alignment) keep their value.

Namespace Janus.Windows.EditControls

    Public Enum ButtonStyle
        Button = 0
        Checkbox = 1
        DropDownButton = 2
    End Enum

    Public Enum ComboStyle
        Combo = 0
        DropDownList = 1
    End Enum

    Public Enum TextAlignment
        Near = 0
        Center = 1
        Far = 2
    End Enum

    Public Enum ImageHorizontalAlignment
        Near = 0
        Center = 1
        Far = 2
        [Empty] = 3
    End Enum

    Public Enum ImageVerticalAlignment
        Near = 0
        Center = 1
        Far = 2
        Bottom = 3
        [Empty] = 4
    End Enum

    Public Enum FrameStyle
        None = 0
        Etched = 1
        Top = 2
    End Enum

    ''' <summary>Colours of a control's face.</summary>
    Public Class ControlAppearance
        Public Property ControlColor As Color = Color.Empty
        Public Property ControlTextColor As Color = Color.Empty
        Public Property BorderColor As Color = Color.Empty
    End Class

    ''' <summary>How a progress bar's bar looks.</summary>
    Public Class ProgressFormatStyle
        Public Property BackColor As Color = Color.Empty
        Public Property BackColorGradient As Color = Color.Empty
        Public Property ForeColor As Color = Color.Empty
        Public Property BackgroundGradientMode As Janus.Windows.UI.BackgroundGradientMode
        Public Property BackgroundImageDrawMode As Janus.Windows.UI.BackgroundImageDrawMode
        Public Property BackgroundImage As Image
    End Class

    Public Class UIButton
        Inherits Button

        Private mChecked As Boolean

        Public Property ButtonStyle As ButtonStyle = ButtonStyle.Button
        Public Property VisualStyle As Janus.Windows.UI.VisualStyle = Janus.Windows.UI.VisualStyle.Standard
        Public Property OfficeColorScheme As Janus.Windows.UI.OfficeColorScheme
        Public Property VisualStyleManager As Janus.Windows.Common.VisualStyleManager
        Public Property TextHorizontalAlignment As TextAlignment = TextAlignment.Center
        Public Property TextVerticalAlignment As TextAlignment = TextAlignment.Center
        Public Property ImageHorizontalAlignment As ImageHorizontalAlignment = ImageHorizontalAlignment.Empty
        Public Property ImageVerticalAlignment As ImageVerticalAlignment = ImageVerticalAlignment.Empty
        Public Property ImageSize As Size = New Size(16, 16)
        Public Property HighlightActiveButton As Boolean = True
        Public Property ShowFocusRectangle As Boolean = True
        Public Property UseThemes As Boolean = True
        Public Property Icon As Icon
        Public Property Key As String = ""
        Public Property ToolTipText As String = ""
        ''' <summary>A menu shown under the button when it is clicked.</summary>
        Public Property DropDownContextMenu As ContextMenuStrip

        Public Property Checked As Boolean
            Get
                Return mChecked
            End Get
            Set(value As Boolean)
                If mChecked = value Then Return
                mChecked = value
                Invalidate()
                RaiseEvent CheckedChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Public Event CheckedChanged As EventHandler

        Protected Overrides Sub OnClick(e As EventArgs)
            If ButtonStyle = ButtonStyle.Checkbox Then Checked = Not Checked
            MyBase.OnClick(e)
            If DropDownContextMenu IsNot Nothing Then DropDownContextMenu.Show(Me, New Point(0, Height))
        End Sub

        Protected Overrides Sub OnPaint(pevent As PaintEventArgs)
            MyBase.OnPaint(pevent)
            If ButtonStyle = ButtonStyle.Checkbox AndAlso mChecked Then
                ControlPaint.DrawBorder(pevent.Graphics, ClientRectangle, SystemColors.Highlight, ButtonBorderStyle.Solid)
            End If
        End Sub
    End Class

    Public Class UICheckBox
        Inherits CheckBox

        Public Property VisualStyle As Janus.Windows.UI.VisualStyle = Janus.Windows.UI.VisualStyle.Standard
        Public Property OfficeColorScheme As Janus.Windows.UI.OfficeColorScheme
        Public Property VisualStyleManager As Janus.Windows.Common.VisualStyleManager
        Public Property TextVerticalAlignment As TextAlignment = TextAlignment.Center
        Public Property UseThemes As Boolean = True
        Public Property ShowFocusRectangle As Boolean = True
        Public Property ToolTipText As String = ""
    End Class

    Public Class UIRadioButton
        Inherits RadioButton

        Public Property VisualStyle As Janus.Windows.UI.VisualStyle = Janus.Windows.UI.VisualStyle.Standard
        Public Property OfficeColorScheme As Janus.Windows.UI.OfficeColorScheme
        Public Property VisualStyleManager As Janus.Windows.Common.VisualStyleManager
        Public Property TextVerticalAlignment As TextAlignment = TextAlignment.Center
        Public Property UseThemes As Boolean = True
        Public Property ShowFocusRectangle As Boolean = True
        Public Property ToolTipText As String = ""
    End Class

    ''' <summary>An item of a UIComboBox: it shows Text and stands for Value.</summary>
    Public Class UIComboBoxItem
        Public Sub New()
        End Sub

        Public Sub New(text As String)
            Me.Text = text
            Me.Value = text
        End Sub

        Public Sub New(text As String, value As Object)
            Me.Text = text
            Me.Value = value
        End Sub

        Public Property Text As String = ""
        Public Property Value As Object
        Public Property IsSeparator As Boolean
        Public Property Image As Image
        Public Property ImageIndex As Integer = -1
        Public Property ImageKey As String = ""
        Public Property Tag As Object
        Public ReadOnly Property FormatStyle As New ItemFormatStyle

        ''' <summary>The position of the item in its combo box.</summary>
        Public ReadOnly Property Index As Integer
            Get
                If Owner Is Nothing Then Return -1
                Return Owner.Items.IndexOf(Me)
            End Get
        End Property

        Friend Property Owner As UIComboBox

        ''' <summary>True for an object added as it is (Items.Add(object)): the box's DisplayMember and ValueMember
        ''' name its properties that are shown and stand for it.</summary>
        Friend Property IsObject As Boolean

        ''' <summary>The value the item stands for: Value, or its ValueMember property for an object.</summary>
        Friend ReadOnly Property BoxValue As Object
            Get
                If Not IsObject OrElse Owner Is Nothing Then Return Value
                Return MemberOf(Value, Owner.ValueMember)
            End Get
        End Property

        Private Shared Function MemberOf(o As Object, member As String) As Object
            If o Is Nothing OrElse String.IsNullOrEmpty(member) Then Return o
            Dim p As System.Reflection.PropertyInfo = o.GetType().GetProperty(member, System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.IgnoreCase)
            Return If(p Is Nothing, o, p.GetValue(o, Nothing))
        End Function

        Public Overrides Function ToString() As String
            If IsObject AndAlso Owner IsNot Nothing Then Return CStr(If(MemberOf(Value, Owner.DisplayMember), ""))
            Return Text
        End Function
    End Class

    Public Class ItemFormatStyle
        Public Property Alpha As Integer = 255
        Public Property ForeColor As Color = Color.Empty
        Public Property BackColor As Color = Color.Empty
        Public Property FontBold As Janus.Windows.UI.InheritableBoolean
    End Class

    ''' <summary>The items of a UIComboBox, kept in step with the Windows Forms list.</summary>
    Public Class UIComboBoxItemCollection
        Inherits System.Collections.ObjectModel.Collection(Of UIComboBoxItem)

        Private ReadOnly mOwner As UIComboBox

        Friend Sub New(owner As UIComboBox)
            mOwner = owner
        End Sub

        Public Overloads Function Add(text As String, value As Object) As UIComboBoxItem
            Dim it As New UIComboBoxItem(text, value)
            Add(it)
            Return it
        End Function

        ''' <summary>Adds an item; a value that is not a UIComboBoxItem shows as its text.</summary>
        Public Overloads Function Add(value As Object) As UIComboBoxItem
            Dim it As UIComboBoxItem = TryCast(value, UIComboBoxItem)
            If it Is Nothing Then it = New UIComboBoxItem(If(value Is Nothing, "", value.ToString()), value) With {.IsObject = value IsNot Nothing AndAlso Not TypeOf value Is String AndAlso Not value.GetType().IsPrimitive}
            MyBase.Add(it)
            Return it
        End Function

        ''' <summary>The item with this value or text (Nothing if none has it).</summary>
        Default Public Overloads ReadOnly Property Item(key As String) As UIComboBoxItem
            Get
                Return Me.FirstOrDefault(Function(it) Equals(it.Value, key) OrElse it.Text = key)
            End Get
        End Property

        ''' <summary>Whether an item has this value or text (or is this item).</summary>
        Public Overloads Function Contains(value As Object) As Boolean
            For Each it As UIComboBoxItem In Me
                If it Is value OrElse Equals(it.Value, value) OrElse (TypeOf value Is String AndAlso it.Text = CStr(value)) Then Return True
            Next
            Return False
        End Function

        Public Sub AddRange(items As UIComboBoxItem())
            For Each it As UIComboBoxItem In items
                MyBase.Add(it)
            Next
        End Sub

        ''' <summary>True while the items are made from a DataSource's rows, which the Windows Forms list already shows.</summary>
        Private mBound As Boolean

        ''' <summary>A bound box's items are its DataSource's rows, each showing its DisplayMember and standing for its ValueMember.</summary>
        Friend Sub ShowRows(rows As IEnumerable(Of UIComboBoxItem))
            mBound = True
            Try
                Clear()
                For Each it As UIComboBoxItem In rows
                    Add(it)
                Next
            Finally
                mBound = False
            End Try
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As UIComboBoxItem)
            item.Owner = mOwner
            MyBase.InsertItem(index, item)
            If Not mBound Then mOwner.BaseItems.Insert(index, item)
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            MyBase.RemoveItem(index)
            mOwner.BaseItems.RemoveAt(index)
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            If Not mBound Then mOwner.BaseItems.Clear()
        End Sub

        Protected Overrides Sub SetItem(index As Integer, item As UIComboBoxItem)
            item.Owner = mOwner
            MyBase.SetItem(index, item)
            mOwner.BaseItems(index) = item
        End Sub
    End Class

    Public Class UIComboBox
        Inherits ComboBox

        Public Sub New()
            Items = New UIComboBoxItemCollection(Me)
        End Sub

        Public Property VisualStyle As Janus.Windows.UI.VisualStyle = Janus.Windows.UI.VisualStyle.Standard
        Public Property OfficeColorScheme As Janus.Windows.UI.OfficeColorScheme
        Public Property VisualStyleManager As Janus.Windows.Common.VisualStyleManager
        Public Property BorderStyle As Janus.Windows.UI.BorderStyle = Janus.Windows.UI.BorderStyle.FixedSingle
        Public Property FlatBorderColor As Color = Color.Empty
        Public Property UseThemes As Boolean = True
        Public ReadOnly Property ControlAppearance As New ControlAppearance
        Public Property TextAlignment As TextAlignment = TextAlignment.Near
        Public Property ShowFocusRectangle As Boolean = True

        Public Event SelectedItemChanged As EventHandler

        Friend ReadOnly Property BaseItems As ObjectCollection
            Get
                Return MyBase.Items
            End Get
        End Property

        Public Shadows ReadOnly Property Items As UIComboBoxItemCollection

        Public Property ComboStyle As ComboStyle
            Get
                Return If(DropDownStyle = ComboBoxStyle.DropDownList, ComboStyle.DropDownList, ComboStyle.Combo)
            End Get
            Set(value As ComboStyle)
                DropDownStyle = If(value = ComboStyle.DropDownList, ComboBoxStyle.DropDownList, ComboBoxStyle.DropDown)
            End Set
        End Property

        ''' <summary>True when the typed text is none of the items' texts.</summary>
        Public ReadOnly Property NotInList As Boolean
            Get
                If String.IsNullOrEmpty(Text) Then Return False
                Return FindStringExact(Text) < 0
            End Get
        End Property

        ''' <summary>The value of the selected item (the bound value when the box has a DataSource).</summary>
        Public Shadows Property SelectedValue As Object
            Get
                If DataSource IsNot Nothing Then Return MyBase.SelectedValue
                Dim it As UIComboBoxItem = TryCast(MyBase.SelectedItem, UIComboBoxItem)
                Return If(it Is Nothing, Nothing, it.BoxValue)
            End Get
            Set(value As Object)
                If DataSource IsNot Nothing Then
                    ' Mono finds a bound value only of the same type (a Long finds no Integer key): else the item whose value has its text.
                    MyBase.SelectedValue = value
                    If value IsNot Nothing AndAlso MyBase.SelectedIndex < 0 Then
                        For i As Integer = 0 To MyBase.Items.Count - 1
                            If String.Equals(CStr(FilterItemOnProperty(MyBase.Items(i), ValueMember)), value.ToString()) Then SelectedIndex = i : Return
                        Next
                    End If
                    Return
                End If
                For i As Integer = 0 To Items.Count - 1
                    Dim v As Object = Items(i).BoxValue
                    If Equals(v, value) OrElse (value IsNot Nothing AndAlso v IsNot Nothing AndAlso v.ToString() = value.ToString()) Then
                        SelectedIndex = i
                        Return
                    End If
                Next
                SelectedIndex = -1
            End Set
        End Property

        ''' <summary>The selected item (of a bound box, the item of its selected row).</summary>
        Public Shadows Property SelectedItem As Object
            Get
                If DataSource IsNot Nothing AndAlso SelectedIndex >= 0 AndAlso SelectedIndex < Items.Count Then Return Items(SelectedIndex)
                Return MyBase.SelectedItem
            End Get
            Set(value As Object)
                If DataSource IsNot Nothing AndAlso TypeOf value Is UIComboBoxItem Then SelectedIndex = Items.IndexOf(DirectCast(value, UIComboBoxItem)) Else MyBase.SelectedItem = value
            End Set
        End Property

        Protected Overrides Sub OnSelectedIndexChanged(e As EventArgs)
            MyBase.OnSelectedIndexChanged(e)
            RaiseEvent SelectedItemChanged(Me, e)
            If DataSource Is Nothing Then OnSelectedValueChanged(e)
        End Sub

        Protected Overrides Sub OnDataSourceChanged(e As EventArgs)
            MyBase.OnDataSourceChanged(e)
            ShowBoundRows()
        End Sub

        Protected Overrides Sub OnDisplayMemberChanged(e As EventArgs)
            MyBase.OnDisplayMemberChanged(e)
            ShowBoundRows()
        End Sub

        Protected Overrides Sub OnValueMemberChanged(e As EventArgs)
            MyBase.OnValueMemberChanged(e)
            ShowBoundRows()
        End Sub

        ''' <summary>Items as the Windows Forms list holds them: a bound box's rows (none once it is unbound), else its own items.</summary>
        Private Sub ShowBoundRows()
            If Items Is Nothing Then Return
            Items.ShowRows(MyBase.Items.Cast(Of Object).Select(Function(o) If(TryCast(o, UIComboBoxItem), New UIComboBoxItem(GetItemText(o), FilterItemOnProperty(o, ValueMember)))).ToList())
        End Sub
    End Class

    ''' <summary>A group box whose content can scroll (a Panel with a caption and a frame).</summary>
    Public Class UIGroupBox
        Inherits Panel
        Implements ISupportInitialize

        Public Sub New()
            SetStyle(ControlStyles.ResizeRedraw Or ControlStyles.OptimizedDoubleBuffer, True)
            Padding = New Padding(3, 16, 3, 3)
        End Sub

        Public Property VisualStyle As Janus.Windows.UI.VisualStyle = Janus.Windows.UI.VisualStyle.Standard
        Public Property OfficeColorScheme As Janus.Windows.UI.OfficeColorScheme
        Public Property VisualStyleManager As Janus.Windows.Common.VisualStyleManager
        Public Property BorderColor As Color = Color.Empty
        Public Property FrameStyle As FrameStyle = FrameStyle.Etched
        Public Property UseThemes As Boolean = True
        Public Property Image As Image
        Public Property TextAlignment As TextAlignment = TextAlignment.Near

        <Browsable(True)>
        Public Overrides Property Text As String
            Get
                Return MyBase.Text
            End Get
            Set(value As String)
                MyBase.Text = value
                Invalidate()
            End Set
        End Property

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim top As Integer = Font.Height \ 2
            Dim r As New Rectangle(0, top, Width - 1, Height - top - 1)
            If FrameStyle <> FrameStyle.None Then
                Using p As New Pen(If(BorderColor.IsEmpty, SystemColors.ControlDark, BorderColor))
                    If FrameStyle = FrameStyle.Top Then
                        e.Graphics.DrawLine(p, 0, top, Width, top)
                    Else
                        e.Graphics.DrawRectangle(p, r)
                    End If
                End Using
            End If
            If Not String.IsNullOrEmpty(Text) Then
                Dim sz As Size = TextRenderer.MeasureText(Text, Font)
                Using b As New SolidBrush(BackColor)
                    e.Graphics.FillRectangle(b, 6, 0, sz.Width, sz.Height)
                End Using
                TextRenderer.DrawText(e.Graphics, Text, Font, New Point(6, 0), ForeColor)
            End If
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class UIProgressBar
        Inherits ProgressBar

        Public Property VisualStyle As Janus.Windows.UI.VisualStyle = Janus.Windows.UI.VisualStyle.Standard
        Public Property OfficeColorScheme As Janus.Windows.UI.OfficeColorScheme
        Public Property BorderStyle As Janus.Windows.UI.BorderStyle = Janus.Windows.UI.BorderStyle.FixedSingle
        Public Property FlatBorderColor As Color = Color.Empty
        ''' <summary>
        ''' Nothing in this stub draws a percentage, so this setting only keeps its value. Janus's
        ''' UIProgressBar shows the percentage text on the bar when it is set.
        ''' </summary>
        Public Property ShowPercentage As Boolean
        Public ReadOnly Property ProgressFormatStyle As New ProgressFormatStyle
    End Class

End Namespace
