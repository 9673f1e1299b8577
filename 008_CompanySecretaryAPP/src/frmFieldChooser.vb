Imports ClientManager_BLL.DataMine

''' <summary>
''' The data-mining field chooser: a tree of the tables and their fields. Ticking a field adds it to
''' the query and unticking removes it; ticking a table adds or removes all its fields. The owner
''' (frmDataMine) does the work in the handlers of the events raised here.
''' </summary>
Public Class frmFieldChooser

    Public Event CheckFilterEditorFor(ByVal SelectedNode As TreeNode, ByRef bExists As Boolean)
    Public Event FieldChosen(ByVal SelectedNode As TreeNode)
    Public Event FieldRemoved(ByVal SelectedNode As TreeNode)
    Public Event UpdateDisplay(ByVal DoRemove As Boolean)
    Public Event UpdateStatus(ByVal SelectedNode As TreeNode, ByVal bRemove As Boolean)
    Public Event UpdateStatus2(ByVal bRemove As Boolean)
    Public Event ClearStatus()
    Public Event FinaliseStatus(ByVal sNode As String, ByVal bRemove As Boolean)
    Public Event ApplyFilter()

    Private m_UsedFields As List(Of iSection)
    ''' <summary>
    ''' True while the ticks are set from code, so AfterCheck does not act on them.
    ''' </summary>
    Private m_Setting As Boolean = False

    Public Property NodeSelectedString As String = String.Empty
    Public Property NodesCount As Integer = 0
    Public Property NodesMaxCount As Integer = 1

    ''' <summary>
    ''' The fields in the query; setting it ticks exactly those fields.
    ''' </summary>
    Public Property UsedFields() As List(Of iSection)
        Get
            Return m_UsedFields
        End Get
        Set(ByVal value As List(Of iSection))
            m_UsedFields = value
            SetTicks()
        End Set
    End Property

    Public Sub New(ByVal lstTables As List(Of DataMineTable), ByVal pUsedFields As List(Of iSection))

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.Icon = My.Resources.PracticeManager

        m_Setting = True
        For Each oTable As DataMineTable In lstTables
            Dim tableNode As TreeNode = tv_Fields.Nodes.Add(oTable.DisplayName)
            tableNode.Tag = oTable
            For Each oField As iSection In oTable.Columns.ToList
                Dim fieldNode As TreeNode = tableNode.Nodes.Add(oField.DisplayName)
                fieldNode.Tag = oField
            Next
        Next
        m_Setting = False

        UsedFields = pUsedFields
    End Sub

    Private Sub frmFieldChooser_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' frmDataMine keeps the position in FieldCX/FieldCY when the chooser closes.
        Me.Left = CInt(Val(GetSetting("CM+", "Controls", "FieldCX", CStr(Me.Left))))
        Me.Top = CInt(Val(GetSetting("CM+", "Controls", "FieldCY", CStr(Me.Top))))
    End Sub

    Private Sub SetTicks()
        m_Setting = True
        For Each tableNode As TreeNode In tv_Fields.Nodes
            Dim iTicked As Integer = 0
            For Each fieldNode As TreeNode In tableNode.Nodes
                fieldNode.Checked = m_UsedFields IsNot Nothing AndAlso m_UsedFields.Contains(CType(fieldNode.Tag, iSection))
                If fieldNode.Checked Then iTicked += 1
            Next
            tableNode.Checked = (tableNode.Nodes.Count > 0 AndAlso iTicked = tableNode.Nodes.Count)
        Next
        m_Setting = False
    End Sub

    Private Sub tv_Fields_AfterCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tv_Fields.AfterCheck
        If m_Setting Then Return

        Dim bRemove As Boolean = Not e.Node.Checked
        Me.Cursor = Cursors.WaitCursor
        Try
            If e.Node.Parent Is Nothing Then
                ' A table: every field of it that is not already as asked.
                Dim lstNodes As New List(Of TreeNode)
                For Each fieldNode As TreeNode In e.Node.Nodes
                    If fieldNode.Checked = bRemove Then lstNodes.Add(fieldNode)
                Next
                NodesMaxCount = Math.Max(lstNodes.Count, 1)
                NodesCount = 0
                Dim bInFilter As Boolean = False
                For Each fieldNode As TreeNode In lstNodes
                    NodesCount += 1
                    NodeSelectedString = fieldNode.Text
                    RaiseEvent UpdateStatus2(bRemove)
                    If bRemove Then
                        Dim bExists As Boolean = False
                        RaiseEvent CheckFilterEditorFor(fieldNode, bExists)
                        bInFilter = bInFilter OrElse bExists
                        RaiseEvent FieldRemoved(fieldNode)
                    Else
                        RaiseEvent FieldChosen(fieldNode)
                    End If
                Next
                If bRemove Then RaiseEvent UpdateDisplay(bInFilter)
                RaiseEvent FinaliseStatus(e.Node.Text, bRemove)
            Else
                NodesMaxCount = 1
                NodesCount = 1
                NodeSelectedString = e.Node.Text
                RaiseEvent UpdateStatus(e.Node, bRemove)
                If bRemove Then
                    Dim bExists As Boolean = False
                    RaiseEvent CheckFilterEditorFor(e.Node, bExists)
                    RaiseEvent FieldRemoved(e.Node)
                    RaiseEvent UpdateDisplay(bExists)
                Else
                    RaiseEvent FieldChosen(e.Node)
                End If
                RaiseEvent FinaliseStatus(e.Node.Text, bRemove)
            End If
            RaiseEvent ApplyFilter()
        Finally
            RaiseEvent ClearStatus()
            Me.Cursor = Cursors.Default
        End Try
        ' The owner sets UsedFields again after each change; the ticks follow it.
        SetTicks()
    End Sub

    Private Sub btn_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Close.Click
        Me.Close()
    End Sub

End Class
