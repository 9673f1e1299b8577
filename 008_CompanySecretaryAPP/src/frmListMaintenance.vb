''' <summary>
''' The list dialog the option screens share (in the layout of frmSecurityGroups): a list of
''' records with Add, Edit, Delete and, where a caller picks one, Select. Each screen that
''' inherits it says how its records are read, added, edited and deleted.
''' </summary>
Public Class frmListMaintenance

    Private m_ValueCaption As String = String.Empty

    Public Property LabelCaption() As String
        Get
            Return lbl_Caption.Text
        End Get
        Set(ByVal value As String)
            lbl_Caption.Text = value
        End Set
    End Property

    ''' <summary>
    ''' What one record is called; the add and edit dialogs show it.
    ''' </summary>
    Public Property ValueCaption() As String
        Get
            Return m_ValueCaption
        End Get
        Set(ByVal value As String)
            m_ValueCaption = value
        End Set
    End Property

    ''' <summary>
    ''' The record chosen with Select.
    ''' </summary>
    Public Property SelectedItem As Object

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.Icon = My.Resources.PracticeManager
    End Sub

    ''' <summary>The records to list.</summary>
    Protected Overridable Function GetItems() As IList
        Return New List(Of Object)
    End Function

    ''' <summary>The property of a record the list shows.</summary>
    Protected Overridable ReadOnly Property DisplayMember() As String
        Get
            Return String.Empty
        End Get
    End Property

    ''' <summary>Adds a record; True when one was added.</summary>
    Protected Overridable Function AddItem() As Boolean
        Return False
    End Function

    ''' <summary>Edits a record; True when it changed.</summary>
    Protected Overridable Function EditItem(ByVal pItem As Object) As Boolean
        Return False
    End Function

    ''' <summary>Deletes a record after asking; True when it was deleted.</summary>
    Protected Overridable Function DeleteItem(ByVal pItem As Object) As Boolean
        Return False
    End Function

    ''' <summary>The text the delete question names a record by.</summary>
    Protected Function ItemText(ByVal pItem As Object) As String
        Return lstDisplay.GetItemText(pItem)
    End Function

    Protected Sub UpdateDisplay()
        Dim oSelected As Object = lstDisplay.SelectedItem
        lstDisplay.DataSource = Nothing
        lstDisplay.DisplayMember = DisplayMember
        lstDisplay.DataSource = GetItems()
        If oSelected IsNot Nothing Then
            For i As Integer = 0 To lstDisplay.Items.Count - 1
                If lstDisplay.GetItemText(lstDisplay.Items(i)) = lstDisplay.GetItemText(oSelected) Then lstDisplay.SelectedIndex = i
            Next
        End If
        btn_Edit.Enabled = lstDisplay.SelectedItem IsNot Nothing
        btn_Delete.Enabled = lstDisplay.SelectedItem IsNot Nothing
        btn_Select.Enabled = lstDisplay.SelectedItem IsNot Nothing
    End Sub

    Private Sub frmListMaintenance_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        UpdateDisplay()
    End Sub

    Private Sub lstDisplay_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstDisplay.SelectedIndexChanged
        btn_Edit.Enabled = lstDisplay.SelectedItem IsNot Nothing
        btn_Delete.Enabled = lstDisplay.SelectedItem IsNot Nothing
        btn_Select.Enabled = lstDisplay.SelectedItem IsNot Nothing
    End Sub

    Private Sub btn_Add_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Add.Click
        If AddItem() Then
            UpdateDisplay()
            If lstDisplay.Items.Count > 0 Then lstDisplay.SelectedIndex = lstDisplay.Items.Count - 1
        End If
    End Sub

    Private Sub btn_Edit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Edit.Click, lstDisplay.DoubleClick
        If lstDisplay.SelectedItem IsNot Nothing AndAlso EditItem(lstDisplay.SelectedItem) Then UpdateDisplay()
    End Sub

    Private Sub btn_Delete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Delete.Click
        If lstDisplay.SelectedItem IsNot Nothing AndAlso DeleteItem(lstDisplay.SelectedItem) Then UpdateDisplay()
    End Sub

    Private Sub btn_Select_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Select.Click
        SelectedItem = lstDisplay.SelectedItem
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btn_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Close.Click
        Me.Close()
    End Sub

End Class
