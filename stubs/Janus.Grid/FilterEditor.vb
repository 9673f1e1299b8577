' Stand-in for the Janus Windows Forms filter editor (Janus.Windows.FilterEditor.FilterEditor), written from the
' callers in this repository: the user builds a filter on the columns of the SourceControl grid (a column, an operator
' and a value per line, joined with And), FilterCondition holds it, FilterConditionChanged tells of a change, and with
' AutoApply the grid's RootTable takes it as its filter.

Imports Janus.Windows.GridEX

Namespace Janus.Windows.FilterEditor

    Public Class FilterEditor
        Inherits UserControl

        Private ReadOnly mColumn As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Width = 120, .DisplayMember = "Caption"}
        Private ReadOnly mOperator As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Width = 110}
        Private ReadOnly mValue As New TextBox With {.Width = 120}
        Private ReadOnly mAdd As New Button With {.Text = "Add", .Width = 50}
        Private ReadOnly mClear As New Button With {.Text = "Clear", .Width = 50}
        Private ReadOnly mLines As New ListBox With {.Dock = DockStyle.Fill, .IntegralHeight = False}
        Private mCondition As GridEXFilterCondition
        Private mSource As Janus.Windows.GridEX.GridEX

        Public Sub New()
            Dim bar As New FlowLayoutPanel With {.Dock = DockStyle.Top, .AutoSize = True, .WrapContents = True}
            bar.Controls.AddRange(New Control() {mColumn, mOperator, mValue, mAdd, mClear})
            Controls.Add(mLines)
            Controls.Add(bar)
            For Each op As ConditionOperator In [Enum].GetValues(GetType(ConditionOperator))
                If op <> ConditionOperator.None AndAlso op <> ConditionOperator.In AndAlso op <> ConditionOperator.NotIn AndAlso
                   op <> ConditionOperator.Between AndAlso op <> ConditionOperator.NotBetween Then mOperator.Items.Add(op)
            Next
            mOperator.SelectedItem = ConditionOperator.Equal
            AddHandler mAdd.Click, AddressOf AddLine
            AddHandler mClear.Click, Sub(s, e) FilterCondition = Nothing
        End Sub

        Public Event FilterConditionChanged As EventHandler

        Public Property AllowFilterByFieldValue As Boolean
        Public Property AllowNegateRootCondition As Boolean
        Public Property AutoApply As Boolean
        Public Property AutomaticHeightResize As Boolean
        Public Property EditControlWidth As Integer
        ''' <summary>The look of the inner area (a Janus.Windows.UI.Dock.PanelInnerAreaStyle value; kept).</summary>
        Public Property InnerAreaStyle As Integer
        ''' <summary>How the editor scrolls (a Janus.Windows.UI.Dock.ScrollMode value; kept).</summary>
        Public Property ScrollMode As Integer
        Public Property ScrollStep As Integer
        Public Property MinSize As Size
        Public Property VisualStyle As Janus.Windows.UI.VisualStyle
        Public Property VisualStyleManager As Janus.Windows.Common.VisualStyleManager

        ''' <summary>The grid whose columns the filter is made on.</summary>
        Public Property SourceControl As Janus.Windows.GridEX.GridEX
            Get
                Return mSource
            End Get
            Set(value As Janus.Windows.GridEX.GridEX)
                mSource = value
                Reload()
            End Set
        End Property

        ''' <summary>The filter built (Nothing: none).</summary>
        Public Property FilterCondition As GridEXFilterCondition
            Get
                Return mCondition
            End Get
            Set(value As GridEXFilterCondition)
                mCondition = value
                ShowLines()
                Changed()
            End Set
        End Property

        ''' <summary>Reads the source grid's columns again.</summary>
        Public Sub Reload()
            mColumn.Items.Clear()
            If mSource Is Nothing Then Return
            For Each c As GridEXColumn In mSource.RootTable.Columns
                If c.Visible Then mColumn.Items.Add(c)
            Next
            If mColumn.Items.Count > 0 Then mColumn.SelectedIndex = 0
            ShowLines()
        End Sub

        ''' <summary>Gives the source grid the filter.</summary>
        Public Sub ApplyFilter()
            If mSource IsNot Nothing Then mSource.RootTable.FilterCondition = mCondition
        End Sub

        Private Sub AddLine(sender As Object, e As EventArgs)
            Dim col As GridEXColumn = TryCast(mColumn.SelectedItem, GridEXColumn)
            If col Is Nothing OrElse mOperator.SelectedItem Is Nothing Then Return
            Dim line As New GridEXFilterCondition(col, DirectCast(mOperator.SelectedItem, ConditionOperator), mValue.Text)
            Dim root As GridEXFilterCondition = If(mCondition, New GridEXFilterCondition)
            root.AddCondition(LogicalOperator.And, line)
            mCondition = root
            mValue.Clear()
            ShowLines()
            Changed()
        End Sub

        Private Sub ShowLines()
            mLines.Items.Clear()
            If mCondition Is Nothing Then Return
            For Each c As GridEXFilterCondition In mCondition.Conditions
                If c.Column IsNot Nothing Then mLines.Items.Add(String.Format("{0} {1} {2} {3}", c.LogicalOperator, c.Column.Caption, c.ConditionOperator, c.Value1))
            Next
        End Sub

        Private Sub Changed()
            If AutoApply Then ApplyFilter()
            RaiseEvent FilterConditionChanged(Me, EventArgs.Empty)
        End Sub
    End Class

End Namespace
