' Lets the user browse, organise and pick .docx mail-merge templates kept in two folder trees, a
' master root and a company root, shown together under one "Templates" node. The tree is rebuilt
' from disk by clearing it and running SetRoot for the master root and then for the company root,
' and SetRoot recurses through PopulateTreeView; the commands change files or folders on disk
' first and then rebuild. m_SelectedNode is set on mouse down and restored by RefreshTheTree, and
' it is the target of most commands. Each node's Tag holds its full path, and a dot in the last
' name part marks a file. In management mode the button bar drives the commands; in selection mode
' btn_Select stores the chosen path in SelectedTemplatePath and closes the form.
Imports AEShared
Imports System.Security.Permissions
Imports System.Windows.Forms.TreeView
Imports Janus.Windows.UI.Dock
Imports System.ComponentModel
Imports Janus.Windows.GridEX
Imports System.IO
Imports System.Reflection
Imports System.Data.SqlClient
Imports DocumentFormat.OpenXml.Packaging
Imports System.Collections.Generic
Imports Janus.Windows.EditControls
Imports System.Windows.Forms.VisualStyles

Public Class frmTemplateManager
    
    ''' <summary>
    ''' Starts as the master root, but each SetRoot call overwrites it, so after loading or any
    ''' rebuild it holds the company root, or an empty string when that folder is missing. Category
    ''' creation, renaming and the Add dialog form their paths by appending a name directly to it.
    ''' </summary>
    Dim rootDir As String = MDIComms.Context.TemplateHandler.MasterPath
    Dim rootSDir As String = MDIComms.Context.TemplateHandler.SpecificPath
    ''' <summary>
    ''' Text of the node under the last mouse press, or of a newly created category; the rename
    ''' treats it as the folder's current name under rootDir.
    ''' </summary>
    Dim LabelEdit As String = String.Empty
    Dim labelNew As String = String.Empty
    ''' <summary>
    ''' Node the commands act on. It is set on mouse down, replaced by RefreshTheTree with the
    ''' matching node of the rebuilt tree, and is Nothing after a press on empty space.
    ''' </summary>
    Dim m_SelectedNode As TreeNode
    ''' <summary>
    ''' Returned by SelectedTemplatePath; it stays the company root unless btn_Select stores a
    ''' template file path.
    ''' </summary>
    Dim m_SelectedTemplatePath As String = rootSDir
    Dim m_Management As Boolean = True
    ''' <summary>
    ''' Set before a dialog or external program is opened, so the next Activated event rebuilds the
    ''' tree once and picks up files changed meanwhile.
    ''' </summary>
    Dim bTreeActive As Boolean = False
    ''' <summary>
    ''' Supplies MasterPath and SpecificPath to the copy-button logic, AddTemplate and CopyTo, so it
    ''' must be set before those run; the tree building reads MDIComms.Context.TemplateHandler
    ''' instead.
    ''' </summary>
    Dim my_TemplateHandler As absTemplates

#Region "Properties"
    Public ReadOnly Property SelectedTemplatePath() As String
        Get
            Return m_SelectedTemplatePath
        End Get
    End Property

    ''' <summary>
    ''' Read only in Load, so it has to be set before the form is first shown.
    ''' </summary>
    Public Property Management() As Boolean
        Get
            Return m_Management
        End Get
        Set(ByVal value As Boolean)
            Try
                m_Management = value
            Catch ex As Exception
                Throw ex
            End Try
        End Set
    End Property

    Public Property TemplateHandler() As absTemplates
        Get
            Return my_TemplateHandler
        End Get
        Set(ByVal value As absTemplates)
            my_TemplateHandler = value
        End Set
    End Property
#End Region

    ''' <summary>
    ''' Uses reflection to hand vsm to each control directly in Controls that has a property named
    ''' VisualStyleManager, matched without regard to case. Nested controls are not visited, Nothing
    ''' changes nothing, and errors are shown in a message box rather than thrown.
    ''' </summary>
    Public Sub SetVisualStyleManager(ByRef vsm As Janus.Windows.Common.VisualStyleManager)
        Try
            If Not vsm Is Nothing Then
                For Each ctrl As Control In Controls
                    Dim props As PropertyInfo() = ctrl.GetType().GetProperties()
                    For Each prop As PropertyInfo In props
                        If prop.Name.ToLower() = "visualstylemanager" Then
                            prop.SetValue(ctrl, vsm, Nothing)
                        End If
                    Next
                Next
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Runs the deferred rebuild; the flag is cleared first, so each flagged action causes one
    ''' rebuild.
    ''' </summary>
    Private Sub frmTemplateManager_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        If bTreeActive Then
            bTreeActive = False
            RefreshTheTree()
        End If
    End Sub

    Private Sub frmTemplateManager_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' The master pass creates the shared "Templates" root and the company pass fills that
            ' same node, so the order matters: SetRoot(True) only looks the root up and never
            ' creates it.
            Call SetRoot(False)
            Call SetRoot(True)
            TreeView1.ExpandAll()
            ' Starts with the root selected, so commands that need a category or a file do
            ' nothing, or ask for a category, until another node is pressed.
            m_SelectedNode = TreeView1.Nodes(0)
            TreeView1.SelectedNode = m_SelectedNode
            btn_Select.Visible = Not m_Management

            If m_Management Then
                Me.Text = "Template Management"
            Else
                Me.Text = "Template Selection"
                ' Selection mode hides the command bar and shortens the window.
                bbrTemplate.Visible = False
                Me.Height = 395
            End If

            ' Select and both copy buttons start disabled; TreeView1_MouseDown enables them once a
            ' suitable node is pressed.
            Me.btn_Select.Enabled = False
            Me.bbrTemplate.Groups(0).Items.Item("btnCopyToMaster").Enabled = False
            Me.bbrTemplate.Groups(0).Items.Item("btnCopyToCompany").Enabled = False

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' iter False is the master pass: it adds the "Templates" root node and fills it from
    ''' MasterPath. iter True is the company pass: it finds that node and adds SpecificPath's
    ''' contents beneath it, or nothing when that folder is missing. Each pass leaves rootDir set to
    ''' the path it used, and when the company pass runs it overwrites the root's Tag with its path.
    ''' </summary>
    Private Sub SetRoot(ByVal iter As Boolean)
        Try
            Dim node As TreeNode

            If iter = True Then
                node = TreeView1.Nodes.Item("Templates")
            Else
                node = TreeView1.Nodes.Add("Templates")
                node.Name = "Templates"
            End If

            If iter Then
                If Directory.Exists(MDIComms.Context.TemplateHandler.SpecificPath) Then
                    rootDir = MDIComms.Context.TemplateHandler.SpecificPath
                Else
                    rootDir = ""
                End If
            Else
                rootDir = MDIComms.Context.TemplateHandler.MasterPath
            End If

            ' This is a case-sensitive substring test on the whole path text, not on the last
            ' folder name; a root that fails it adds no nodes.
            If rootDir.Contains("Templates") = True Then
                node.Tag = rootDir
                node.ImageIndex = 0
                node.SelectedImageIndex = 0

                PopulateTreeView(rootDir, node, iter)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Adds a node for each file in dir, then a node for each subfolder, recursing into each one.
    ''' Tags receive full paths and Names receive bare names, which later lookups search by. Company
    ''' files get image 2, master files image 1, and folders image 0. A folder that denies access
    ''' gets an "Access Denied" child with no Tag, and any other error propagates to SetRoot.
    ''' </summary>
    Private Sub PopulateTreeView(ByVal dir As String, ByVal parentNode As TreeNode, ByVal Iter As Boolean)
        Dim folder As String = String.Empty
        Try
            Dim fileName As String
            Dim files As String() = Directory.GetFiles(dir)
            Dim folders As String()

            If files.Length <> 0 Then
                Dim fileNode As TreeNode = Nothing
                For Each file As String In files
                    fileName = Path.GetFileName(file)
                    fileNode = parentNode.Nodes.Add(fileName, fileName)

                    If fileNode IsNot Nothing Then
                        fileNode.Text = fileName
                        fileNode.Tag = file
                        fileNode.Name = fileName
                        fileNode.ImageIndex = IIf(Iter, 2, 1)
                        fileNode.SelectedImageIndex = IIf(Iter, 2, 1)
                    End If
                Next
            End If

            folders = Directory.GetDirectories(dir)

            If folders.Length <> 0 Then
                Dim childNode As TreeNode = Nothing
                Dim Childname As String = String.Empty
                For Each folder In folders
                    Childname = Path.GetFileName(folder)
                    ' On the master pass, a folder reuses a node with that name under the parent,
                    ' or gets a new one if none exists. On the company pass, every folder gets a
                    ' new node.
                    If Iter = False Then
                        childNode = parentNode.Nodes.Item(Childname)
                        If childNode Is Nothing Then childNode = parentNode.Nodes.Add(Childname, Childname)
                    Else
                        childNode = parentNode.Nodes.Add(Childname, Childname)
                    End If

                    If childNode IsNot Nothing Then
                        childNode.Tag = folder
                        childNode.Name = Path.GetFileName(folder)
                        childNode.ImageIndex = 0
                        childNode.SelectedImageIndex = 0
                        PopulateTreeView(folder, childNode, Iter)
                    End If
                Next
            End If
        Catch ex As UnauthorizedAccessException
            parentNode.Nodes.Add("Access Denied")
        End Try
    End Sub

    Private Sub bbrTemplate_ItemClick(ByVal sender As Object, ByVal e As Janus.Windows.ButtonBar.ItemEventArgs) Handles bbrTemplate.ItemClick
        Try
            ' Keys are lowered before matching, so the cases must stay lower case, and unknown
            ' keys are ignored. CopyTo has no handler of its own, so its errors end in the message
            ' box here.
            Select Case e.Item.Key.ToLower
                Case "btncategoriesnew"
                    CreateNewCategory()
                Case "btncategoriesdelete"
                    DeleteCategory()
                Case "btntemplateadd"
                    AddTemplate()
                Case "btntemplatenew"
                    NewTemplate()
                Case "btntemplateedit"
                    EditTemplate()
                Case "btntemplatedelete"
                    DeleteTemplate()
                Case "btncopytomaster"
                    CopyTo(True)
                Case "btncopytocompany"
                    CopyTo(False)
            End Select
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Renames the folder behind the edited node. The old and new paths are both rootDir plus a
    ''' name, so only an entry directly under rootDir is found. The root, a label that is Nothing
    ''' (text unchanged or edit cancelled) and an empty label all cancel the edit, and so does a
    ''' name already used by a folder under rootDir.
    ''' </summary>
    Private Sub TreeView1_AfterLabelEdit(ByVal sender As Object, ByVal e As NodeLabelEditEventArgs) Handles TreeView1.AfterLabelEdit
        Try
            If Not m_SelectedNode Is Nothing Then
                If m_SelectedNode.Parent Is Nothing Or String.IsNullOrEmpty(e.Label) Then
                    e.CancelEdit = True
                    ' Clearing the target here leaves later commands without a node until another
                    ' press.
                    m_SelectedNode = Nothing
                ElseIf m_SelectedNode IsNot Nothing Then
                    If Directory.Exists(rootDir & e.Label) Then
                        e.CancelEdit = True
                        m_SelectedNode.EndEdit(True)
                    Else
                        ' The write permission on the old path is demanded before the rename; a
                        ' SecurityException cancels the edit and shows its own message.
                        Dim filePermission As New FileIOPermission(FileIOPermissionAccess.Write, rootDir & LabelEdit)
                        Dim CurrentName As String = rootDir & LabelEdit
                        Dim NewName As String = rootDir & e.Label
                        filePermission.AddPathList(FileIOPermissionAccess.Read Or FileIOPermissionAccess.Write, rootDir & LabelEdit)

                        Try
                            filePermission.Demand()
                            ' Rename is the Visual Basic FileSystem rename. Tags are changed only
                            ' after it succeeds, so a failure leaves the tree's paths matching the
                            ' disk.
                            Rename(CurrentName, NewName)
                            ' This node's Tag and the paths of the nodes under it are updated to
                            ' the new folder.
                            RetagChildren(m_SelectedNode, CStr(m_SelectedNode.Tag), NewName)
                            m_SelectedNode.Tag = NewName
                            m_SelectedNode.EndEdit(False)
                        Catch fs As System.Security.SecurityException
                            e.CancelEdit = True
                            MsgBox(fs.Message, MsgBoxStyle.OkOnly, "Security exception")
                        Catch ex As Exception
                            e.CancelEdit = True

                            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "General Exception")
                        End Try
                    End If
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Recursively rewrites each descendant whose Tag begins with oldPath. With oldPath "C:\T\Old"
    ''' and newPath "C:\T\New", a child tagged "C:\T\Old\a.docx" becomes "C:\T\New\a.docx". Nodes
    ''' with no Tag, or outside the prefix, keep theirs, but their children are still visited.
    ''' </summary>
    Private Sub RetagChildren(ByVal node As TreeNode, ByVal oldPath As String, ByVal newPath As String)
        For Each child As TreeNode In node.Nodes
            If child.Tag IsNot Nothing AndAlso child.Tag.ToString.StartsWith(oldPath) Then
                child.Tag = newPath & child.Tag.ToString.Substring(oldPath.Length)
            End If
            RetagChildren(child, oldPath, newPath)
        Next
    End Sub

    ''' <summary>
    ''' Records the pressed node as the command target, including on right presses that start a copy
    ''' drag.
    ''' </summary>
    Private Sub TreeView1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TreeView1.MouseDown
        Try
            m_SelectedNode = Me.TreeView1.GetNodeAt(e.X, e.Y)

            If Not m_SelectedNode Is Nothing Then
                'make label edit textbox text editable
                LabelEdit = m_SelectedNode.Text
                ' Select is enabled only when the last name part contains a dot, the test used
                ' throughout to mean a file.
                btn_Select.Enabled = Path.GetFileName(m_SelectedNode.Tag.ToString).Contains(".")

                ' The company test runs first, so a path containing both roots enables only Copy To
                ' Master. A Tag whose file or folder name contains a dot is taken to mean a template file.
                If m_SelectedNode.Tag.ToString.Contains(my_TemplateHandler.SpecificPath) AndAlso Path.GetFileName(m_SelectedNode.Tag.ToString).Contains(".") Then
                    Me.bbrTemplate.Groups(0).Items.Item("btnCopyToMaster").Enabled = True
                    Me.bbrTemplate.Groups(0).Items.Item("btnCopyToCompany").Enabled = False
                ElseIf m_SelectedNode.Tag.ToString.Contains(my_TemplateHandler.MasterPath) AndAlso Path.GetFileName(m_SelectedNode.Tag.ToString).Contains(".") Then
                    Me.bbrTemplate.Groups(0).Items.Item("btnCopyToMaster").Enabled = False
                    Me.bbrTemplate.Groups(0).Items.Item("btnCopyToCompany").Enabled = True
                Else
                    Me.bbrTemplate.Groups(0).Items.Item("btnCopyToMaster").Enabled = False
                    Me.bbrTemplate.Groups(0).Items.Item("btnCopyToCompany").Enabled = False
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

#Region "Treeview Command Control functions"
    ''' <summary>
    ''' Creates the first free folder from "New Category1" to "New Category100" under rootDir,
    ''' rebuilds the tree, then opens the new node's label so that AfterLabelEdit renames the folder
    ''' to what the user types. With "New Category1" and "New Category2" present, the loop stops at
    ''' i = 3 and creates "New Category3"; when all hundred exist, i reaches 101 and the warning is
    ''' shown.
    ''' </summary>
    Private Sub CreateNewCategory()
        Dim i As Long = 1
        Dim newCatBase As String = "New Category"
        Dim sNewName As String = newCatBase & i.ToString
        Dim nodeNew As New TreeNode

        Try
            While Directory.Exists(rootDir & sNewName) = True AndAlso i <= 100
                i = i + 1

                sNewName = newCatBase & i.ToString()

            End While

            If i <= 100 Then
                MkDir(rootDir & sNewName)

                TreeView1.Nodes.Clear()
                Call SetRoot(False)
                Call SetRoot(True)
                TreeView1.ExpandAll()
                ' The new node is looked up by key among the root's direct children only; when it
                ' is not found, no edit starts.
                m_SelectedNode = TreeView1.Nodes(0).Nodes(sNewName)

                If Not m_SelectedNode Is Nothing Then
                    'make label edit textbox text editable
                    LabelEdit = m_SelectedNode.Text
                    ' BeginEdit needs label editing enabled on the tree, so it is switched on
                    ' first.
                    TreeView1.LabelEdit = True

                    If Not m_SelectedNode.IsEditing Then
                        m_SelectedNode.BeginEdit()
                    End If
                End If
            Else
                MsgBox("Too many categories named 'New Category'!", MsgBoxStyle.Critical, "Unable to add a New Category!")
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the selected category folder after confirmation; the root and file nodes are
    ''' ignored. The warning about templates counts only files directly in the folder, not those in
    ''' subfolders, and any answer other than No deletes.
    ''' </summary>
    Private Sub DeleteCategory()
        Dim sMsg As String = String.Empty

        Try
            If Not m_SelectedNode.Parent Is Nothing Then
                If Not Path.GetFileName(m_SelectedNode.Tag.ToString).Contains(".") Then
                    Dim filesNames() As String = Directory.GetFiles(m_SelectedNode.Tag.ToString)

                    If filesNames.Length > 0 Then
                        sMsg = "There are templates in the selected category " & m_SelectedNode.Text _
                            & "." & vbCrLf & "Are you sure you want to delete this category?"
                    Else
                        sMsg = String.Format("Delete Category {0}.", m_SelectedNode.Text)
                    End If
                    Dim resp As MsgBoxResult = MsgBox(sMsg, MsgBoxStyle.YesNo Or MsgBoxStyle.Information, "Delete Category")

                    If resp <> MsgBoxResult.No Then
                        If Directory.Exists(m_SelectedNode.Tag.ToString) Then
                            ' The delete is recursive, so subfolders and the templates inside them
                            ' go too.
                            Directory.Delete(m_SelectedNode.Tag.ToString, True)
                        End If

                        TreeView1.Nodes.Clear()
                        Call SetRoot(False)
                        Call SetRoot(True)
                        TreeView1.ExpandAll()
                    End If
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Copies a .docx chosen in a file dialog into the top of MasterPath under its own name, asking
    ''' before overwriting. The dialog result is not checked; clearing FileName beforehand leaves
    ''' SafeFileName empty on cancel, so nothing is copied.
    ''' </summary>
    Private Sub AddTemplate()
        Try
            Dim sAuthor As String = String.Empty

            ' Flagged so that the form's reactivation after the dialog also rebuilds the tree, in
            ' addition to the explicit rebuild below.
            bTreeActive = True

            With OpenFileDialog
                .Title = "Select mail merge template"
                .InitialDirectory = rootDir
                .Filter = "Word Files(*.docx)|*.docx"
                .FilterIndex = 1
                .FileName = ""
                .ShowDialog()
            End With

            If OpenFileDialog.SafeFileName <> "" Then
                ' CopyFile takes the destination first and the source second.
                Call CopyFile(my_TemplateHandler.MasterPath + OpenFileDialog.SafeFileName, OpenFileDialog.FileName)
            End If

            RefreshTheTree()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the selected template file after a Yes/No prompt that shows the node's Name. Folders
    ''' and the root are ignored, and the tree is rebuilt only when the file existed.
    ''' </summary>
    Private Sub DeleteTemplate()
        Try
            If Not m_SelectedNode.Parent Is Nothing Then
                If Path.GetFileName(m_SelectedNode.Tag.ToString).Contains(".") Then
                    Dim iResponse As MsgBoxResult = MsgBox("Delete Template " & m_SelectedNode.Name & "?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Are You Sure?")

                    If iResponse <> MsgBoxResult.No Then
                        If File.Exists(m_SelectedNode.Tag) Then
                            File.Delete(m_SelectedNode.Tag)

                            RefreshTheTree()
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the selected template with the program the system associates with its type. The flag
    ''' makes the tree rebuild when the user returns to this form, so saved changes appear; the flag
    ''' is set even when the node is not a file.
    ''' </summary>
    Private Sub EditTemplate()
        Try
            Dim sAuthor As String = String.Empty

            bTreeActive = True

            If Not m_SelectedNode.Parent Is Nothing Then
                If Path.GetFileName(m_SelectedNode.Tag.ToString).Contains(".") Then

                    Process.Start(m_SelectedNode.Tag)
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub NewTemplate()
        Dim i As Long = 1
        Dim sNewName As String = "New Template" & i.ToString & ".docx"

        Try
            ' The target must be a category node; the root or a file only brings the prompt.
            If Not m_SelectedNode.Parent Is Nothing AndAlso Not Path.GetFileName(m_SelectedNode.Tag.ToString).Contains(".") Then
                bTreeActive = True

                ' The blank is copied into the category under the first free name, "New
                ' Template1.docx" and on, and the copy is opened, so the blank stays as it is.
                ' "Blank.docx" is a relative path, resolved against the process's current directory.
                While File.Exists(m_SelectedNode.Tag & "\" & sNewName)
                    i = i + 1
                    sNewName = "New Template" & i.ToString & ".docx"
                End While
                File.Copy("Blank.docx", m_SelectedNode.Tag & "\" & sNewName)
                Process.Start(m_SelectedNode.Tag & "\" & sNewName)
            Else
                MsgBox("Please select a category first!", MsgBoxStyle.Information, "New Template")
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Clears and rebuilds the whole tree from disk, then reselects the previous node. The lookup
    ''' searches all levels for nodes with the old Name and takes the first whose Tag equals the old
    ''' Tag, so a file with the same name in another folder is not picked. The lambda reads
    ''' m_SelectedNode before the assignment completes, so it compares against the old node. With no
    ''' match, or no earlier selection, the root becomes selected.
    ''' </summary>
    Private Sub RefreshTheTree()
        Try
            bTreeActive = False

            TreeView1.Nodes.Clear()
            Call SetRoot(False)
            Call SetRoot(True)
            TreeView1.ExpandAll()

            If Not m_SelectedNode Is Nothing AndAlso m_SelectedNode.Name <> "" Then
                m_SelectedNode = Array.Find(TreeView1.Nodes.Find(m_SelectedNode.Name, True), Function(n As TreeNode) Object.Equals(n.Tag, m_SelectedNode.Tag))
            Else
                m_SelectedNode = Nothing
            End If

            If Not m_SelectedNode Is Nothing Then
                TreeView1.SelectedNode = m_SelectedNode
            Else
                m_SelectedNode = TreeView1.Nodes(0)
                TreeView1.SelectedNode = TreeView1.Nodes(0)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
#End Region

#Region "Drag and Drop functions"

    ''' <summary>
    ''' A left-button drag offers a move and a right-button drag a copy. DragEnter adopts this as
    ''' the effect that DragDrop later checks.
    ''' </summary>
    Private Sub TreeView1_ItemDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles TreeView1.ItemDrag
        Try

            'Set the drag node and initiate the DragDrop 
            If e.Button = Windows.Forms.MouseButtons.Left Then
                DoDragDrop(e.Item, DragDropEffects.Move)
            ElseIf e.Button = Windows.Forms.MouseButtons.Right Then
                DoDragDrop(e.Item, DragDropEffects.Copy)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub


    Private Sub treeView1_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles TreeView1.DragEnter
        Try

            e.Effect = e.AllowedEffect
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Changes only TreeView1.SelectedNode as a drop hint; m_SelectedNode is left as it was.
    ''' </summary>
    Private Sub treeView1_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles TreeView1.DragOver
        Try

            ' Retrieve the client coordinates of the drop location.
            Dim targetPoint As Point = Me.TreeView1.PointToClient(New Point(e.X, e.Y))

            ' Select the node at the mouse position.
            Me.TreeView1.SelectedNode = Me.TreeView1.GetNodeAt(targetPoint)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Moves or copies a template file into the category under the drop point. Drops on empty
    ''' space, drags of folders and drops onto the file's own folder return early without a rebuild.
    ''' The target must be a non-root category, and a file of the same name already there makes the
    ''' drop change nothing on disk.
    ''' </summary>
    Private Sub treeView1_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles TreeView1.DragDrop
        Try

            Dim targetPoint As Point = TreeView1.PointToClient(New Point(e.X, e.Y))
            Dim targetNode As TreeNode = TreeView1.GetNodeAt(targetPoint)
            Dim draggedNode As TreeNode = CType(e.Data.GetData(GetType(TreeNode)), TreeNode)

            'Make sure the target is correct
            If targetNode Is Nothing Then
                Exit Sub
            End If

            'Make sure you are not dragging a category
            If draggedNode Is Nothing Then
                Exit Sub
            ElseIf Path.GetFileName(draggedNode.Tag.ToString).Contains(".") = False Then
                Exit Sub
            ElseIf String.Equals(Path.GetDirectoryName(draggedNode.Tag.ToString), CStr(targetNode.Tag), StringComparison.OrdinalIgnoreCase) Then
                Exit Sub
            End If

            'Make sure the target node isn't the same as the dragged node
            If Not draggedNode.Equals(targetNode) Then
                'Make sure that you are not trying to drop a node on one of its children
                If Not ContainsNode(draggedNode, targetNode) Then
                    'Make sure that I am not trying to drop it into a category
                    If targetNode.Parent IsNot Nothing AndAlso Path.GetFileName(targetNode.Tag.ToString).Contains(".") = False Then
                        'Check if a template of the same name exists in the target destination
                        If File.Exists(targetNode.Tag & "\" & draggedNode.Name) = False Then
                            'Copy the file to the new directory
                            If e.Effect = DragDropEffects.Move Then
                                ' The file keeps its name. The node is detached and re-added under
                                ' the target, but its Tag still holds the old path. If
                                ' m_SelectedNode is this node, the rebuild below finds no node
                                ' with that Tag and selects the root.
                                File.Move(CType(draggedNode.Tag, String), CType(targetNode.Tag & "\" & draggedNode.Name, String))
                                draggedNode.Remove()
                                targetNode.Nodes.Add(draggedNode)

                            ElseIf e.Effect = DragDropEffects.Copy Then
                                ' Copy leaves the source in place; the cloned node shows the copy
                                ' until the rebuild replaces every node.
                                File.Copy(CType(draggedNode.Tag, String), CType(targetNode.Tag & "\" & draggedNode.Name, String))
                                targetNode.Nodes.Add(CType(draggedNode.Clone, TreeNode))

                            End If
                        End If
                    End If
                End If
            End If

            'Refresh the Tree
            RefreshTheTree()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' True when node1 is an ancestor of node2, found by walking up node2's parents. With root &gt;
    ''' A &gt; B, ContainsNode(A, B) is true and ContainsNode(B, A) is false. A node is not its own
    ''' ancestor, and reaching the root returns False.
    ''' </summary>
    Private Function ContainsNode(ByVal node1 As TreeNode, ByVal node2 As TreeNode) As Boolean
        Try

            If node2.Parent Is Nothing Then
                Return False
            End If

            If node2.Parent.Equals(node1) Then
                Return True
            End If

            Return ContainsNode(node1, node2.Parent)
        Catch ex As Exception
            MsgBox(ex.Message)
            Return False
        End Try
    End Function

#End Region

    Private Sub btn_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Close.Click
        Try
            Me.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Only a file node is accepted; its path becomes SelectedTemplatePath for the caller to read
    ''' after the form closes, and a folder leaves the form open.
    ''' </summary>
    Private Sub btn_Select_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Select.Click
        Try
            If Not m_SelectedNode Is Nothing AndAlso Path.GetFileName(m_SelectedNode.Tag.ToString).Contains(".") Then
                m_SelectedTemplatePath = m_SelectedNode.Tag

                Me.Close()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Copies the selected template to the same relative place under the other root by swapping the
    ''' root prefix in its path, then asks before overwriting and creates missing folders. Replace
    ''' is case-sensitive and swaps every occurrence of the root text.
    ''' </summary>
    Private Sub CopyTo(ByVal Master As Boolean)
        Dim sDest As String = String.Empty
        Dim sSource As String = m_SelectedNode.Tag

        If Master Then
            sDest = m_SelectedNode.Tag.ToString.Replace(my_TemplateHandler.SpecificPath, my_TemplateHandler.MasterPath)
            ' Collapses doubled backslashes left by the swap while keeping the first character
            ' apart, so a leading "\\" survives. "C:\M\\Cat\a.docx" becomes "C:\M\Cat\a.docx",
            ' while "\\srv\M\a.docx" keeps both leading backslashes.
            sDest = sDest.Substring(0, 1) & sDest.Substring(1).Replace("\\", "\")
        Else
            sDest = m_SelectedNode.Tag.ToString.Replace(my_TemplateHandler.MasterPath, my_TemplateHandler.SpecificPath)
        End If

        Call CopyFile(sDest, sSource)

        RefreshTheTree()
    End Sub


    ''' <summary>
    ''' Copies srcFileName to destFilename, creating the destination folder first. An existing
    ''' destination brings a Yes/No/Cancel prompt: Yes overwrites, and No and Cancel both leave the
    ''' file untouched. An empty source does nothing.
    ''' </summary>
    Private Sub CopyFile(ByVal destFilename As String, ByVal srcFileName As String)
        Dim MR As MsgBoxResult = 0

        If srcFileName <> "" Then
            If File.Exists(destFilename) Then
                MR = MsgBox("File : " & destFilename & vbCrLf & "Overwrite?", MsgBoxStyle.YesNoCancel, "Destination File Exists")
                Select Case MR
                    Case MsgBoxResult.Yes
                        If CreateDestination(destFilename) = True Then
                            File.Copy(srcFileName, destFilename, True)
                        End If
                    Case MsgBoxResult.Cancel
                        Exit Sub
                    Case MsgBoxResult.No
                        ' do nothing
                End Select
            Else
                If CreateDestination(destFilename) = True Then
                    File.Copy(srcFileName, destFilename, True)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns True when the folder part of pDestination exists or could be created. The folder is
    ''' everything before the last backslash: for "C:\T\Cat\a.docx" InStrRev gives 9 and
    ''' Substring(0, 8) yields "C:\T\Cat". A path with no backslash makes InStrRev return 0,
    ''' Substring throws, and the message box is followed by False.
    ''' </summary>
    Private Function CreateDestination(ByVal pDestination As String) As Boolean
        Dim DestPath As String

        CreateDestination = False

        Try
            DestPath = pDestination.Substring(0, InStrRev(pDestination, "\", -1) - 1)
            If Directory.Exists(DestPath) = False Then
                Directory.CreateDirectory(DestPath)
            End If

            CreateDestination = True
        Catch ex As Exception
            MsgBox(ex.Message)
            CreateDestination = False
        End Try
    End Function
End Class
