' Stand-in for the Janus Windows Forms grid (Janus.Windows.GridEX): a saved grid layout, written from the callers in
' this repository. The layout string is this stand-in's own XML (the designers' layout strings were not kept):
'   <GridEXLayout><Table Key="" DataMember="">
'     <Column Key="Refno" DataMember="Refno" Caption="Ref" ColumnType="Text" EditType="NoEdit" Visible="True"
'             Width="60" ActAsSelector="False" FormatString="" ColumnSet="" ButtonStyle="NoButton" ButtonText="" />
'     <ColumnSet Key="Tax" Caption="Tax" Visible="True" />
'   </Table>
'   <DropDown Key="cbo_Staff" DisplayMember="Staff" ValueMember="Staff"><Table ...><Column ... /></Table></DropDown>
' </GridEXLayout>
' A column's DropDown="cbo_Staff" offers in its combo the rows of the grid's drop-down of that key.
' A Table element may hold the Table elements of its child tables (Key and DataMember name the relation).
' A string in another form is kept and ignored: the grid's columns then come from the bound data.

Imports System.Xml.Linq

Namespace Janus.Windows.GridEX

    Public Class GridEXLayout
        Public Sub New()
        End Sub

        Public Property Key As String = ""
        Public Property Description As String = ""
        Public Property LayoutString As String = ""
        Public Property IsCurrentLayout As Boolean
        Public Property Tag As Object
        Public ReadOnly Property LayoutReferences As New List(Of Janus.Windows.Common.Layouts.JanusLayoutReference)

        Friend Property Owner As GridEX

        ''' <summary>Stores the owner grid's present columns in this layout.</summary>
        Public Sub Update()
            If Owner IsNot Nothing Then LayoutString = Write(Owner.RootTable)
        End Sub

        Friend Shared Function Write(table As GridEXTable) As String
            Dim t As New XElement("Table", New XAttribute("Key", table.Key), New XAttribute("DataMember", table.DataMember))
            For Each c As GridEXColumn In table.Columns
                t.Add(New XElement("Column",
                    New XAttribute("Key", c.Key), New XAttribute("DataMember", c.DataMember),
                    New XAttribute("Caption", c.Caption), New XAttribute("ColumnType", c.ColumnType.ToString()),
                    New XAttribute("EditType", c.EditType.ToString()), New XAttribute("Visible", c.Visible),
                    New XAttribute("Width", c.Width), New XAttribute("ActAsSelector", c.ActAsSelector),
                    New XAttribute("FormatString", c.FormatString), New XAttribute("ColumnSet", c.ColumnSetKey),
                    New XAttribute("ButtonStyle", c.ButtonStyle.ToString()), New XAttribute("ButtonText", c.ButtonText),
                    If(c.DropDown Is Nothing, Nothing, New XAttribute("DropDown", c.DropDown.Key))))
            Next
            For Each cs As GridEXColumnSet In table.ColumnSets
                t.Add(New XElement("ColumnSet", New XAttribute("Key", cs.Key), New XAttribute("Caption", cs.Caption), New XAttribute("Visible", cs.Visible)))
            Next
            For Each k As GridEXSortKey In table.SortKeys
                If k.Column IsNot Nothing Then t.Add(New XElement("SortKey", New XAttribute("Column", k.Column.Key), New XAttribute("SortOrder", k.SortOrder.ToString())))
            Next
            Return New XElement("GridEXLayout", t).ToString()
        End Function

        ''' <summary>Fills a table from a layout string of this stand-in's form; False when the string has another form.</summary>
        Friend Shared Function Read(layout As String, table As GridEXTable) As Boolean
            If String.IsNullOrWhiteSpace(layout) Then Return False
            Dim root As XElement
            Try
                root = XElement.Parse(layout)
            Catch ex As System.Xml.XmlException
                Return False
            End Try
            Dim t As XElement = root.Element("Table")
            If root.Name.LocalName <> "GridEXLayout" OrElse t Is Nothing Then Return False
            Dim grid As GridEX = table.GridEX
            If grid IsNot Nothing Then
                For Each x As XElement In root.Elements("DropDown")
                    Dim d As GridEXDropDown = grid.DropDowns(CStr(x.Attribute("Key")))
                    d.DisplayMember = If(CStr(x.Attribute("DisplayMember")), "")
                    d.ValueMember = If(CStr(x.Attribute("ValueMember")), "")
                    d.DesignTimeLayout = New GridEXLayout With {.LayoutString = New XElement("GridEXLayout", x.Element("Table")).ToString()}
                Next
            End If
            ReadTable(t, table)
            Return True
        End Function

        ''' <summary>Fills a table, and the child tables that its element holds, from a Table element.</summary>
        Private Shared Sub ReadTable(t As XElement, table As GridEXTable)
            table.Key = CStr(t.Attribute("Key"))
            table.DataMember = CStr(t.Attribute("DataMember"))
            Dim grid As GridEX = table.GridEX
            Dim cols As New List(Of GridEXColumn)
            For Each x As XElement In t.Elements("Column")
                Dim c As New GridEXColumn(CStr(x.Attribute("Key")))
                c.DataMember = If(CStr(x.Attribute("DataMember")), "")
                If x.Attribute("Caption") IsNot Nothing Then c.Caption = CStr(x.Attribute("Caption"))
                If x.Attribute("ColumnType") IsNot Nothing Then c.ColumnType = DirectCast([Enum].Parse(GetType(ColumnType), CStr(x.Attribute("ColumnType"))), ColumnType)
                If x.Attribute("EditType") IsNot Nothing Then c.EditType = DirectCast([Enum].Parse(GetType(EditType), CStr(x.Attribute("EditType"))), EditType)
                If x.Attribute("Visible") IsNot Nothing Then c.Visible = CBool(x.Attribute("Visible"))
                If x.Attribute("Width") IsNot Nothing Then c.Width = CInt(x.Attribute("Width"))
                If x.Attribute("ActAsSelector") IsNot Nothing Then c.ActAsSelector = CBool(x.Attribute("ActAsSelector"))
                If x.Attribute("FormatString") IsNot Nothing Then c.FormatString = CStr(x.Attribute("FormatString"))
                If x.Attribute("ColumnSet") IsNot Nothing Then c.ColumnSetKey = CStr(x.Attribute("ColumnSet"))
                If x.Attribute("ButtonStyle") IsNot Nothing Then c.ButtonStyle = DirectCast([Enum].Parse(GetType(ButtonStyle), CStr(x.Attribute("ButtonStyle"))), ButtonStyle)
                If x.Attribute("ButtonText") IsNot Nothing Then c.ButtonText = CStr(x.Attribute("ButtonText"))
                If x.Attribute("DropDown") IsNot Nothing AndAlso grid IsNot Nothing Then c.DropDown = grid.DropDowns(CStr(x.Attribute("DropDown")))
                ' The string holds no value lists: a column the table already has keeps its list.
                Dim old As GridEXColumn = table.Columns.Find(c.Key)
                If old IsNot Nothing AndAlso old.HasValueList Then
                    c.HasValueList = True
                    c.ValueList.AddRange(old.ValueList.ToArray())
                End If
                cols.Add(c)
            Next
            table.ColumnSets.Clear()
            For Each x As XElement In t.Elements("ColumnSet")
                table.ColumnSets.Add(New GridEXColumnSet With {.Key = CStr(x.Attribute("Key")), .Caption = CStr(x.Attribute("Caption")), .Visible = x.Attribute("Visible") Is Nothing OrElse CBool(x.Attribute("Visible"))})
            Next
            table.Columns.Clear()
            table.Columns.AddRange(cols.ToArray())
            table.SortKeys.Clear()
            For Each x As XElement In t.Elements("SortKey")
                Dim c As GridEXColumn = table.Columns.Find(CStr(x.Attribute("Column")))
                If c IsNot Nothing Then table.SortKeys.Add(c, DirectCast([Enum].Parse(GetType(SortOrder), CStr(x.Attribute("SortOrder"))), SortOrder))
            Next
            If t.Elements("Table").Any() Then
                table.ChildTables.Clear()
                For Each x As XElement In t.Elements("Table")
                    Dim child As New GridEXTable With {.FromLayout = True}
                    table.ChildTables.Add(child)
                    ReadTable(x, child)
                Next
            End If
        End Sub
    End Class

    Public Class GridEXLayoutCollection
        Inherits System.Collections.ObjectModel.Collection(Of GridEXLayout)

        Private ReadOnly mGrid As GridEX

        Friend Sub New(grid As GridEX)
            mGrid = grid
        End Sub

        Default Public Overloads ReadOnly Property Item(key As String) As GridEXLayout
            Get
                For Each l As GridEXLayout In Me
                    If String.Equals(l.Key, key, StringComparison.OrdinalIgnoreCase) Then Return l
                Next
                Return Nothing
            End Get
        End Property

        Public Sub AddRange(layouts As GridEXLayout())
            For Each l As GridEXLayout In layouts
                Add(l)
            Next
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As GridEXLayout)
            item.Owner = mGrid
            MyBase.InsertItem(index, item)
            If item.IsCurrentLayout Then mGrid.CurrentLayout = item
        End Sub
    End Class

End Namespace
