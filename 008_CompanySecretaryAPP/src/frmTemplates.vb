' Lets the user browse, organise and pick mail-merge templates stored as files in a folder tree
' under a data path read from the application's saved settings. SetRoot and PopulateTreeView build
' the tree so that each node's Tag holds its full disk path, and image index 0 marks folders.
' MouseDown records m_SelectedNode, and every button, the rename and the drag-drop handlers act on
' that node and then rebuild the tree from disk. m_TreeActive is raised before a dialog or
' external program opens, so the Activated event rebuilds the tree once on return. After the form
' closes with OK, the caller reads SelectedPath or ClearTemplatePath.
#Region "Imports directives.."
Imports System.Security
Imports System.Security.Permissions
Imports System.Windows.Forms
#End Region

Public Class frmTemplates
  ''' <summary>
  ''' Template root folder, always ending in a backslash once Load has set it; if the setting is
  ''' empty it stays empty and no tree is built.
  ''' </summary>
  Private RootDir As String = String.Empty
  ''' <summary>
  ''' The node that category, template and rename actions work on; set by MouseDown and
  ''' CreateNewCategory, and set to Nothing when the pointer hits no node.
  ''' </summary>
  Private m_SelectedNode As TreeNode
  ''' <summary>
  ''' Node text captured before a label edit begins; AfterLabelEdit uses it as the old name on disk.
  ''' </summary>
  Private m_Labeledit As String
  ''' <summary>
  ''' Raised before opening a file dialog or external program; Activated consumes it to refresh the
  ''' tree once.
  ''' </summary>
  Private m_TreeActive As Boolean = False
  Private m_SelectedPath As String = String.Empty
  Private m_ShowClearButton As Boolean = False
  Private m_ClearTemplatePath As Boolean = False

  Public Sub New()
    InitializeComponent()
    Me.Icon = My.Resources.PracticeManager
  End Sub

  ''' <summary>
  ''' Full path of the chosen template; stays empty unless the Select button closed the form.
  ''' </summary>
  Public ReadOnly Property SelectedPath() As String
    Get
      Return m_SelectedPath
    End Get
  End Property

  ''' <summary>
  ''' Must be set before the form loads, because Load copies it into btn_Clear.Visible only once.
  ''' </summary>
  Public Property ShowClearButton As Boolean
    Get
      Return m_ShowClearButton
    End Get
    Set(ByVal value As Boolean)
      m_ShowClearButton = value
    End Set
  End Property

  ''' <summary>
  ''' True only when Clear closed the form; that path also returns OK, so callers must check this
  ''' before reading SelectedPath.
  ''' </summary>
  Public ReadOnly Property ClearTemplatePath As Boolean
    Get
      Return m_ClearTemplatePath
    End Get
  End Property

#Region "Form events.."
  ''' <summary>
  ''' The flag is cleared before the rebuild so later activations do not rebuild again.
  ''' </summary>
  Private Sub frmTemplates_Activated(sender As Object, e As EventArgs) Handles Me.Activated
    If m_TreeActive Then
      m_TreeActive = False
      RefreshTheTree()
    End If
  End Sub

  Private Sub frmTemplates_Load(sender As Object, e As EventArgs) Handles Me.Load
    ' When the setting is missing, the whole setup below is skipped, leaving an empty tree and no
    ' selected node.
    RootDir = GetSetting("CM+", "Controls", "DataPath")

    If Not String.IsNullOrEmpty(RootDir) Then
      ' Both "D:\Data" and "D:\Data\" become "D:\Data\MailMergeTemplates\".
      If Not RootDir.EndsWith("\") Then
        RootDir &= "\MailMergeTemplates\"
      Else
        RootDir &= "MailMergeTemplates\"
      End If

      ' Created up front so the directory listing in PopulateTreeView does not throw on first use.
      If Not IO.Directory.Exists(RootDir) Then
        IO.Directory.CreateDirectory(RootDir)
      End If

      'Set tv_Templates
      SetRoot()
      tv_Templates.ExpandAll()

      ' At start only category actions are offered, and Select stays disabled until a template
      ' node is clicked.
      grp_Categories.Visible = True
      grp_Template.Visible = False

      btn_Select.Enabled = False

      btn_Clear.Visible = m_ShowClearButton

      ' Node 0 is the "Categories" root that SetRoot adds.
      m_SelectedNode = tv_Templates.Nodes.Item(0)
      tv_Templates.SelectedNode = m_SelectedNode

      '#FOCUS, WHY NOT
      tv_Templates.Select()
    End If
  End Sub
#End Region

#Region "Categories buttons.."
  Private Sub btn_AddCategory_Click(sender As Object, e As EventArgs) Handles btn_AddCategory.Click
    CreateNewCategory()
  End Sub

  ''' <summary>
  ''' Finds the first free name from "New Category1" to "New Category100" in the target folder,
  ''' creates that folder, rebuilds the tree and opens the new node for label editing; the rename
  ''' then goes through AfterLabelEdit. If "New Category100" also exists, the counter reaches 101,
  ''' the loop stops and the error message is shown.
  ''' </summary>
  Private Sub CreateNewCategory()
    Dim lNextFolderNum As Long = 1
    Dim lNewFolder As String = "New Category"
    Dim lFolderName As String = lNewFolder & lNextFolderNum.ToString
    Dim lNode As New TreeNode

    Try
      Dim lParentDir As String = m_SelectedNode.Tag
      Dim lParentPath As String = m_SelectedNode.FullPath
      ' A selected .docx template is replaced by its folder, and by its parent node's path, so the
      ' new category is created beside the template.
      If lParentDir.EndsWith(".docx") Then
        lParentDir = IO.Path.GetDirectoryName(lParentDir)
        lParentPath = m_SelectedNode.Parent.FullPath
      End If

      ' The root Tag ends in a backslash but folder Tags from GetDirectories do not; this evens
      ' them out before concatenating.
      If Not lParentDir.EndsWith("\") Then lParentDir &= "\"

      'Find an unused folder name.
      Do While IO.Directory.Exists(lParentDir & lFolderName) AndAlso lNextFolderNum <= 100
        lNextFolderNum += 1
        lFolderName = lNewFolder & lNextFolderNum.ToString
      Loop

      If lNextFolderNum <= 100 Then
        'Create Folder.
        IO.Directory.CreateDirectory(lParentDir & lFolderName)

        'Set tv_Templates
        tv_Templates.Nodes.Clear()
        SetRoot()
        tv_Templates.ExpandAll()

        'Select folder added.
        m_SelectedNode = Array.Find(tv_Templates.Nodes.Find(lFolderName, True), Function(n As TreeNode) n.Parent.FullPath = lParentPath)

        If m_SelectedNode IsNot Nothing Then
          ' Kept as the old name so the rename in AfterLabelEdit can find the folder on disk.
          m_Labeledit = m_SelectedNode.Text

          'Start label editing
          tv_Templates.LabelEdit = True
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

  Private Sub btn_DeleteCategory_Click(sender As Object, e As EventArgs) Handles btn_DeleteCategory.Click
    DeleteCategory()
  End Sub

  ''' <summary>
  ''' Acts only on non-root folder nodes; a file node fails the Directory.Exists test, so nothing
  ''' happens.
  ''' </summary>
  Private Sub DeleteCategory()
    Try

      ' Only existing folder paths below the root can be
      ' deleted.
      If m_SelectedNode.Parent IsNot Nothing AndAlso IO.Directory.Exists(CStr(m_SelectedNode.Tag)) Then    'If not top node.
        ' Counts files in all subfolders too, only to choose the stronger warning text.
        Dim lFiles() As String = IO.Directory.GetFiles(m_SelectedNode.Tag, "*", IO.SearchOption.AllDirectories)
        Dim lMsg As String = String.Empty

        If lFiles.Length > 0 Then
          lMsg = "There are templates in the selected category " & m_SelectedNode.Text & "." & vbCrLf & "Are you sure you want to delete this category?"
        Else
          lMsg = "Delete Category " & m_SelectedNode.Text & "."
        End If

        ' Only Yes and No are offered, so anything but No goes ahead.
        If MsgBox(lMsg, MsgBoxStyle.Information Or MsgBoxStyle.YesNo, "Delete Category") <> MsgBoxResult.No Then
          If IO.Directory.Exists(m_SelectedNode.Tag) Then
            ' The recursive delete removes every template and subfolder inside the category.
            IO.Directory.Delete(m_SelectedNode.Tag, True)
          End If

          'Reset tv_Templates.
          tv_Templates.Nodes.Clear()
          SetRoot()
          tv_Templates.ExpandAll()
        End If
      End If

    Catch ex As Exception
      MsgBox(ex.Message)
    End Try
  End Sub
#End Region

#Region "Template buttons.."
  Private Sub btn_NewTemplate_Click(sender As Object, e As EventArgs) Handles btn_NewTemplate.Click
    NewTemplate()
  End Sub

  Private Sub btn_AddTemplate_Click(sender As Object, e As EventArgs) Handles btn_AddTemplate.Click
    AddTemplate()
  End Sub

  Private Sub btn_EditTemplate_Click(sender As Object, e As EventArgs) Handles btn_EditTemplate.Click
    EditTemplate()
  End Sub

  Private Sub btn_DeleteTemplate_Click(sender As Object, e As EventArgs) Handles btn_DeleteTemplate.Click
    DeleteTemplate()
  End Sub
#End Region

#Region "General buttons.."
  Private Sub btn_Select_Click(sender As Object, e As EventArgs) Handles btn_Select.Click
    Try
      ' Folder names come from the disk listing without an extension, so a dot in the Tag is taken
      ' to mean a template file.
      If m_SelectedNode IsNot Nothing AndAlso m_SelectedNode.Tag.ToString.Contains(".") Then
        Me.DialogResult = DialogResult.OK
        m_SelectedPath = m_SelectedNode.Tag
        Me.Close()
      End If

    Catch ex As Exception
      MsgBox(ex.Message)
    End Try
  End Sub

  Private Sub btn_Close_Click(sender As Object, e As EventArgs) Handles btn_Close.Click
    Me.DialogResult = DialogResult.Cancel
    Me.Close()
  End Sub

  ''' <summary>
  ''' Returns OK with ClearTemplatePath raised, and SelectedPath left as it was.
  ''' </summary>
  Private Sub btn_Clear_Click(sender As Object, e As EventArgs) Handles btn_Clear.Click
    m_ClearTemplatePath = True
    Me.DialogResult = DialogResult.OK
    Me.Close()
  End Sub
#End Region

#Region "Tree procedures.."
  ''' <summary>
  ''' Adds the single "Categories" root, tagged with RootDir and drawn with folder image 0, then
  ''' fills it recursively; callers other than Load clear Nodes first so the root stays at index 0.
  ''' </summary>
  Private Sub SetRoot()
    Try
      Dim lRootNode As TreeNode = tv_Templates.Nodes.Add("Categories")
      lRootNode.Name = "Categories"
      lRootNode.Tag = RootDir
      lRootNode.ImageIndex = 0
      lRootNode.SelectedImageIndex = 0
      PopulateTreeView(RootDir, lRootNode)

    Catch ex As Exception
      MsgBox(ex.Message)
    End Try
  End Sub

  ''' <summary>
  ''' Adds files first, then subfolders, recursing into each folder. Each node's key and Name are
  ''' the bare file or folder name and its Tag is the full path. Folders get image 0, while files
  ''' get ImageFromFile's index, which is at least 1, so other code can tell files from folders by
  ''' image index.
  ''' </summary>
  Private Sub PopulateTreeView(ByVal dir As String, ByVal parentNode As TreeNode)
    Dim lFolder As String = String.Empty

    Try
      Dim lFileName As String
      Dim lImageIndex As Long
      Dim lFiles() As String = IO.Directory.GetFiles(dir)
      Dim lFolders() As String

      'Add the files.
      If lFiles.Length <> 0 Then
        Dim lFileNode As TreeNode = Nothing

        For Each lFile As String In lFiles
          lFileName = IO.Path.GetFileName(lFile)
          lFileNode = parentNode.Nodes.Add(lFileName, lFileName)

          If lFileNode IsNot Nothing Then
            lFileNode.Text = lFileName
            lFileNode.Tag = lFile
            lFileNode.Name = lFileName
            lImageIndex = ImageFromFile(lFile)
            lFileNode.ImageIndex = CInt(lImageIndex)
            lFileNode.SelectedImageIndex = CInt(lImageIndex)
          End If
        Next
      End If

      'Add the sub folders.
      lFolders = IO.Directory.GetDirectories(dir)
      If lFolders.Length <> 0 Then
        Dim lFolderNode As TreeNode = Nothing
        Dim lFolderName As String = String.Empty

        For Each lFolder In lFolders
          lFolderName = IO.Path.GetFileName(lFolder)
          lFolderNode = parentNode.Nodes.Add(lFolderName, lFolderName)

          If lFolderNode IsNot Nothing Then
            lFolderNode.Tag = lFolder
            lFolderNode.Name = IO.Path.GetFileName(lFolder)
            lFolderNode.ImageIndex = 0
            lFolderNode.SelectedImageIndex = 0
            PopulateTreeView(lFolder, lFolderNode)
          End If
        Next
      End If

    Catch ex As UnauthorizedAccessException
      ' Only access errors are absorbed here, as a placeholder node with no Tag; other errors go
      ' up to the caller's handler.
      parentNode.Nodes.Add("Access Denied")
    End Try
  End Sub

  ''' <summary>
  ''' Maps the extension, case-insensitively, to an image-list index; unknown extensions get 1. For
  ''' example "Letter.DOCX" gives ".docx", which gives 2.
  ''' </summary>
  Private Function ImageFromFile(ByVal Filename As String) As Long
    Dim lReturnValue As Long = 1
    Dim lExtension As String = IO.Path.GetExtension(Filename).ToLower

    Select Case lExtension
      Case ".doc", ".docx", ".rtf"
        lReturnValue = 2
      Case ".xls", ".xlsx"
        lReturnValue = 3
      Case ".pdf"
        lReturnValue = 4
      Case ".html", ".htm"
        lReturnValue = 5
      Case ".xml"
        lReturnValue = 6
    End Select

    Return lReturnValue
  End Function
#End Region

#Region "Mouse event.."
  ''' <summary>
  ''' Checks the new label, renames the file or folder on disk and fixes the Tags. A root edit is
  ''' cancelled. An empty or Nothing label, which is what an unchanged or abandoned edit gives, is
  ''' ignored.
  ''' </summary>
  Private Sub tv_Templates_AfterLabelEdit(sender As Object, e As NodeLabelEditEventArgs) Handles tv_Templates.AfterLabelEdit
    Try
      If m_SelectedNode IsNot Nothing Then
        If m_SelectedNode.Parent Is Nothing Then
          'Not allowed to rename the default level.
          e.CancelEdit = True
          m_SelectedNode = Nothing

        ElseIf m_SelectedNode IsNot Nothing AndAlso Not String.IsNullOrEmpty(e.Label) Then
          Dim lIsValid As Boolean = True
          ' The folder with a trailing separator, e.g. "C:\T\Cat\a.docx" gives "C:\T\Cat\". For a
          ' folder, its Tag has no trailing "\", so this yields its parent folder.
          Dim lParentDir As String = IO.Path.GetDirectoryName(m_SelectedNode.Tag.ToString) & IO.Path.DirectorySeparatorChar

          ' The root also uses image 0, but it was ruled out above, so index 0 here means a
          ' category folder.
          If m_SelectedNode.ImageIndex = 0 Then    'If directory.
            ' Folder names are checked as a full path and must not collide with an existing
            ' folder; file names are checked on their own and must not collide with an existing
            ' file.
            If Not PathIsValid(lParentDir & e.Label) OrElse IO.Directory.Exists(lParentDir & e.Label) Then
              'Not allowed to rename with invalid file name.
              e.CancelEdit = True
              m_SelectedNode.EndEdit(True)
              lIsValid = False
            End If
          Else    'If file.
            If Not FilenameIsValid(e.Label) OrElse IO.File.Exists(lParentDir & e.Label) Then
              'Not allowed to rename with invalid file name.
              e.CancelEdit = True
              m_SelectedNode.EndEdit(True)
              lIsValid = False
            End If
          End If

          If lIsValid Then
            ' Demand throws SecurityException when the callers lack read and write access to the
            ' old path; the handler below cancels the edit.
            Dim lFilePermission As New FileIOPermission(FileIOPermissionAccess.Write, lParentDir & m_Labeledit)
            Dim lFileSource As String = lParentDir & m_Labeledit
            Dim lFileDestination As String = lParentDir & e.Label

            lFilePermission.AddPathList(FileIOPermissionAccess.Read Or FileIOPermissionAccess.Write, lParentDir & m_Labeledit)

            Try
              'Obtain the FileIOPermission using a Demand functions to check the permissions of the method's
              'calling application.
              lFilePermission.Demand()
              ' The source path is built from the text saved before editing, not from the Tag;
              ' VB's Rename handles both files and folders.
              Rename(lFileSource, lFileDestination)

              'Finish renaming.
              m_SelectedNode.EndEdit(False)
              ' A folder rename changes the paths of everything beneath it, so the descendants'
              ' Tags are rebuilt from the new path.
              m_SelectedNode.Tag = lFileDestination
              UpdateChildTags(m_SelectedNode)

            Catch lSecurityEx As SecurityException
              e.CancelEdit = True
              MsgBox(lSecurityEx.Message, MsgBoxStyle.OkOnly, "Security exception")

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
  ''' Recursively sets each child's Tag to its parent's Tag joined with the child's Name. After
  ''' renaming a folder to "C:\T\Letters2", child "a.docx" gets "C:\T\Letters2\a.docx". Untagged
  ''' placeholder nodes keep Nothing but are still walked.
  ''' </summary>
  Private Sub UpdateChildTags(ByVal pNode As TreeNode)
    For Each lChild As TreeNode In pNode.Nodes
      If lChild.Tag IsNot Nothing Then lChild.Tag = IO.Path.Combine(CStr(pNode.Tag), lChild.Name)
      UpdateChildTags(lChild)
    Next
  End Sub

  Private Sub tv_Templates_MouseDown(sender As Object, e As MouseEventArgs) Handles tv_Templates.MouseDown
    ' This hit test runs before any button click, so it decides which node every later action
    ' works on.
    m_SelectedNode = tv_Templates.GetNodeAt(e.X, e.Y)

    If m_SelectedNode IsNot Nothing Then
      'Save current node text before renaming.
      m_Labeledit = m_SelectedNode.Text

      ' The root is matched by having no parent. It also uses image 0, so it must be tested
      ' before the folder test.
      If m_SelectedNode.Parent Is Nothing Then
        grp_Categories.Visible = True
        grp_Template.Visible = False
        btn_Select.Enabled = False

        Exit Sub
      End If

      ' A folder shows both groups, with the template group placed 5 pixels to the right of the
      ' category group; a file shows only the template group in the category group's place and
      ' enables Select.
      If m_SelectedNode.ImageIndex = 0 Then
        grp_Categories.Visible = True
        grp_Template.Visible = True
        grp_Template.Left = grp_Categories.Left + grp_Categories.Width + 5
        btn_Select.Enabled = False
      Else
        grp_Categories.Visible = False
        grp_Template.Visible = True
        grp_Template.Left = grp_Categories.Left
        btn_Select.Enabled = True
      End If
    End If
  End Sub
#End Region

#Region "General procedures.."
  ''' <summary>
  ''' Rebuilds the tree from disk and lowers m_TreeActive so the next activation does not rebuild
  ''' again; with no recorded node it selects the root.
  ''' </summary>
  Private Sub RefreshTheTree()
    Try
      m_TreeActive = False
      tv_Templates.Nodes.Clear()
      SetRoot()
      tv_Templates.ExpandAll()

      If m_SelectedNode IsNot Nothing Then
        tv_Templates.SelectedNode = m_SelectedNode
      Else
        'Default to top "Categories" folder.
        tv_Templates.SelectedNode = tv_Templates.Nodes.Item(0)
      End If

    Catch ex As Exception
      MsgBox(ex.Message)
    End Try
  End Sub
#End Region

#Region "Template procedures.."
  ''' <summary>
  ''' Targets the selected folder, or a template's containing folder, then asks for a .docx starting
  ''' in My Documents and copies it into the target through CopyFile.
  ''' </summary>
  Private Sub AddTemplate()
    Try
      Dim lTemplateDir As String = String.Empty
      Dim lParentDir As String = String.Empty

      lParentDir = m_SelectedNode.Tag

      If m_SelectedNode.ImageIndex <> 0 Then
        lParentDir = IO.Path.GetDirectoryName(lParentDir)
      End If

      If Not lParentDir.EndsWith("\") Then lParentDir &= "\"

      m_TreeActive = True

      With ofd_Template
        .Title = "Select template"
        .InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
        .Filter = "Word Files(*.docx)|*.docx"
        .FilterIndex = 1
        .FileName = ""
        .ShowDialog()
      End With

      ' The dialog's result is not checked; because FileName was reset, an empty SafeFileName is
      ' taken to mean nothing was chosen.
      If Not String.IsNullOrEmpty(ofd_Template.SafeFileName) Then
        ' CopyFile takes the destination first and the source second.
        CopyFile(lParentDir & ofd_Template.SafeFileName, ofd_Template.FileName)
        RefreshTheTree()
      End If

    Catch ex As Exception
      MsgBox(ex.Message)
    End Try
  End Sub

  ''' <summary>
  ''' Deletes only non-root nodes whose Tag has a dot, after confirmation; the prompt shows Name,
  ''' which is the bare file name.
  ''' </summary>
  Private Sub DeleteTemplate()
    Try
      'Template file
      If m_SelectedNode.Parent IsNot Nothing AndAlso m_SelectedNode.Tag.ToString.Contains(".") AndAlso
         MsgBox("Delete Template " & m_SelectedNode.Name & "?", vbQuestion + vbYesNo, "Are You Sure?") <> MsgBoxResult.No Then
        If IO.File.Exists(m_SelectedNode.Tag) Then
          IO.File.Delete(m_SelectedNode.Tag)
          RefreshTheTree()
        End If
      End If

    Catch ex As Exception
      MsgBox(ex.Message)
    End Try
  End Sub

  ''' <summary>
  ''' Opens a .docx template in its associated program; the raised flag makes the tree refresh when
  ''' the user returns to this form.
  ''' </summary>
  Private Sub EditTemplate()
    Try
      Dim lTemplateDir As String = String.Empty

      m_TreeActive = True

      If CStr(m_SelectedNode.Tag).EndsWith(".docx") Then
        Process.Start(CStr(m_SelectedNode.Tag))
      End If

    Catch ex As Exception
      MsgBox(ex.Message)
    End Try
  End Sub

  ''' <summary>
  ''' Resolves the target folder, asks for a name, forces a .docx extension, writes an empty Word
  ''' document, refreshes the tree and opens the new file. A root selection does nothing and shows
  ''' no message.
  ''' </summary>
  Private Sub NewTemplate()
    Dim lNewTemplateName As String = String.Empty
    Dim lParentDir As String = String.Empty

    Try
      If m_SelectedNode.Parent IsNot Nothing Then    'If not top node.
        lParentDir = m_SelectedNode.Tag.ToString

        ' A file node is replaced by its containing folder.
        If m_SelectedNode.ImageIndex <> 0 Then
          lParentDir = IO.Path.GetDirectoryName(lParentDir)
        End If

        If Not String.IsNullOrEmpty(lParentDir) Then    'A Category.
          m_TreeActive = True

          'Get a new template name.
          lNewTemplateName = GetNewFileName(lParentDir)

          If Not String.IsNullOrEmpty(lNewTemplateName) Then   'A name for the new template was entered.
            If Not lNewTemplateName.EndsWith(".docx") Then
              ' "Letter.dotx" has its last dot at 1-based position 7, so Substring(0, 6) gives
              ' "Letter", which then becomes "Letter.docx"; "Letter" with no dot becomes
              ' "Letter.docx" directly.
              If lNewTemplateName.Contains(".") Then lNewTemplateName = lNewTemplateName.Substring(0, InStrRev(lNewTemplateName, ".") - 1)
              lNewTemplateName &= ".docx"
            End If

            ' CreateNewFile either returns True or throws into the handler below.
            If CreateNewFile(IO.Path.Combine(lParentDir, lNewTemplateName)) Then
              RefreshTheTree()

              Process.Start(IO.Path.Combine(lParentDir, lNewTemplateName))
            End If
          End If
        Else
          MsgBox("Please select a category first!", MsgBoxStyle.Information, "New Template")
        End If
      End If

    Catch ex As Exception
      MsgBox(ex.Message)
    End Try
  End Sub

  ''' <summary>
  ''' When the destination exists, only Yes overwrites it; No and Cancel both leave it as it is.
  ''' </summary>
  Private Sub CopyFile(destFilename As String, srcFileName As String)
    Dim lResult As MsgBoxResult = Nothing

    'Check if the destination file exists.
    If IO.File.Exists(destFilename) Then
      'Need to copy.
      lResult = MsgBox("File : " & destFilename & vbCrLf & "Overwrite?", MsgBoxStyle.YesNoCancel, "Destination File Exists")

      Select Case lResult
        Case MsgBoxResult.Cancel
          Exit Sub

        Case MsgBoxResult.Yes
          If CreateDestination(destFilename) Then
            IO.File.Copy(srcFileName, destFilename, True)
          End If
      End Select
    Else
      'Check if the destination folder exists, create otherwise.
      If CreateDestination(destFilename) Then
        IO.File.Copy(srcFileName, destFilename, True)
      End If
    End If
  End Sub

  ''' <summary>
  ''' Takes everything before the last backslash as the folder. For "C:\T\Cat\a.docx" InStrRev
  ''' returns 9, so Substring(0, 8) gives "C:\T\Cat", which is created if missing; any error is
  ''' shown and False is returned.
  ''' </summary>
  Private Function CreateDestination(ByVal pDestination As String) As Boolean
    Dim lReturnValue As Boolean = False

    Try
      Dim lDestDir As String = pDestination.Substring(0, InStrRev(pDestination, "\") - 1)

      'Check, if destination directory exists, if not create.
      If Not IO.Directory.Exists(lDestDir) Then
        IO.Directory.CreateDirectory(lDestDir)
      End If

      lReturnValue = True

    Catch ex As Exception
      MsgBox(ex.Message)
      lReturnValue = False
    End Try

    Return lReturnValue
  End Function

  ''' <summary>
  ''' Shows frmValueDialog modally with file validation set and the target folder passed in, then
  ''' returns its ReturnValue, or an empty string if it is empty or the dialog fails.
  ''' </summary>
  Private Function GetNewFileName(ByVal pPath As String) As String
    Dim lObjDialog As New frmValueDialog
    Dim lReturnDialog As String = String.Empty
    Dim lReturnValue As String = String.Empty

    Try
      With lObjDialog
        .ValidationType = eValidationType.File
        .Text = "New Template"
        .Path = pPath
        .LabelDisplay = "Please enter a name for the new template without the extension (e.g. .docx)"
        .ShowDialog()

        lReturnDialog = .ReturnValue
      End With

      If Not String.IsNullOrEmpty(lReturnDialog) Then lReturnValue = lReturnDialog

    Catch ex As Exception
      lReturnValue = String.Empty
      MsgBox(ex.Message, MsgBoxStyle.Critical, "Create New Template: Get New File Name")

    Finally
      lObjDialog = Nothing
    End Try

    Return lReturnValue
  End Function

  ''' <summary>
  ''' Writes a minimal Word package through the Open XML SDK: a main part whose body holds one empty
  ''' paragraph with one empty run. The file is written when the Using block disposes the package.
  ''' </summary>
  Private Function CreateNewFile(ByVal pFileName As String) As Boolean
    ' Create a Wordprocessing document.
    Using package As DocumentFormat.OpenXml.Packaging.WordprocessingDocument = DocumentFormat.OpenXml.Packaging.WordprocessingDocument.Create(pFileName, DocumentFormat.OpenXml.WordprocessingDocumentType.Document)

      ' Add a new main document part. 
      Dim mainPart As DocumentFormat.OpenXml.Packaging.MainDocumentPart = package.AddMainDocumentPart()

      ' Create the Document DOM.
      mainPart.Document = New DocumentFormat.OpenXml.Wordprocessing.Document()

      ' Create the Body. Add the Body to the Document. 
      ' Add a Paragraph to the Body. Add a Run to the Paragraph.  
      mainPart.Document.AppendChild(Of DocumentFormat.OpenXml.Wordprocessing.Body)(New DocumentFormat.OpenXml.Wordprocessing.Body).AppendChild(Of DocumentFormat.OpenXml.Wordprocessing.Paragraph)(New DocumentFormat.OpenXml.Wordprocessing.Paragraph).AppendChild(New DocumentFormat.OpenXml.Wordprocessing.Run)

    End Using

    Return True
  End Function
#End Region

#Region "Drag and Drop.."
  ''' <summary>
  ''' Screen coordinates are turned into tree coordinates to find the drop target; the dragged
  ''' TreeNode comes out of the drag data.
  ''' </summary>
  Private Sub tv_Templates_DragDrop(sender As Object, e As Windows.Forms.DragEventArgs) Handles tv_Templates.DragDrop
    Try
      Dim lClientPoint As System.Drawing.Point = tv_Templates.PointToClient(New System.Drawing.Point(e.X, e.Y))
      Dim lDestinationNode As TreeNode = tv_Templates.GetNodeAt(lClientPoint)
      Dim lSourceNode As TreeNode = DirectCast(e.Data.GetData(GetType(TreeNode)), TreeNode)

      ' The destination lying above the source in the tree means the drop target is the folder the
      ' file already sits in, or one of its ancestors, so the drop is ignored.
      If lSourceNode Is Nothing OrElse lDestinationNode Is Nothing OrElse Not lSourceNode.Tag.ToString.Contains(".") OrElse ContainsNode(lDestinationNode, lSourceNode) Then Exit Sub

      ' Also refuses a drop onto the file itself, onto the root, onto another file, or into a
      ' folder that already has a file with that name.
      If Not lSourceNode.Equals(lDestinationNode) AndAlso Not ContainsNode(lSourceNode, lDestinationNode) AndAlso
              lDestinationNode.Parent IsNot Nothing AndAlso Not lDestinationNode.Tag.ToString.Contains(".") AndAlso
              Not IO.File.Exists(lDestinationNode.Tag & "\" & lSourceNode.Name) Then
        ' Effect is the AllowedEffect from DragEnter, which ItemDrag chose from the mouse button.
        If e.Effect = DragDropEffects.Move Then
          'Move.
          IO.File.Move(lSourceNode.Tag, lDestinationNode.Tag & "\" & lSourceNode.Name)
          lSourceNode.Remove()
          lDestinationNode.Nodes.Add(lSourceNode)

        ElseIf e.Effect = DragDropEffects.Copy Then
          'Copy.
          IO.File.Copy(lSourceNode.Tag, lDestinationNode.Tag & "\" & lSourceNode.Name)
          lDestinationNode.Nodes.Add(DirectCast(lSourceNode.Clone, TreeNode))
        End If
      End If

      ' Runs after every drop that got past the first check, so the node changes above are
      ' replaced by what is actually on disk.
      RefreshTheTree()

    Catch ex As Exception
      MsgBox(ex.Message)
    End Try
  End Sub

  ''' <summary>
  ''' Returns True when node1 is a proper ancestor of node2, by walking up node2's parents. For
  ''' root, then Cat, then a.docx: ContainsNode(root, a.docx) sees parent Cat, which is not root, so
  ''' it recurses with Cat, whose parent is root, giving True.
  ''' </summary>
  Private Function ContainsNode(node1 As TreeNode, node2 As TreeNode) As Boolean
    Try
      'Check the parent node of the second node.
      If node2.Parent Is Nothing Then Return False

      If node2.Parent.Equals(node1) Then Return True

      'If the parent node is not null or equals to the first node,
      'call the function recursively using the parent node.
      Return ContainsNode(node1, node2.Parent)

    Catch ex As Exception
      MsgBox(ex.Message)
      Return False
    End Try
  End Function

  Private Sub tv_Templates_DragEnter(sender As Object, e As Windows.Forms.DragEventArgs) Handles tv_Templates.DragEnter
    Try
      ' Accepts whatever effect the drag was started with, move or copy.
      e.Effect = e.AllowedEffect

    Catch ex As Exception
      MsgBox(ex.Message)
    End Try
  End Sub

  ''' <summary>
  ''' Only highlights the node under the pointer; m_SelectedNode is left unchanged.
  ''' </summary>
  Private Sub tv_Templates_DragOver(sender As Object, e As Windows.Forms.DragEventArgs) Handles tv_Templates.DragOver
    Try
      'Select the node under the mouse pointer.
      Dim lClientPoint As System.Drawing.Point = tv_Templates.PointToClient(New System.Drawing.Point(e.X, e.Y))
      tv_Templates.SelectedNode = tv_Templates.GetNodeAt(lClientPoint)

    Catch ex As Exception
      MsgBox(ex.Message)
    End Try
  End Sub

  Private Sub tv_Templates_ItemDrag(sender As Object, e As Windows.Forms.ItemDragEventArgs) Handles tv_Templates.ItemDrag
    Try
      ' A left-button drag moves and a right-button drag copies; other buttons start no drag.
      If e.Button = System.Windows.Forms.MouseButtons.Left Then
        'Move.
        DoDragDrop(e.Item, DragDropEffects.Move)
      ElseIf e.Button = System.Windows.Forms.MouseButtons.Right Then
        'Copy.
        DoDragDrop(e.Item, DragDropEffects.Copy)
      End If

    Catch ex As Exception
      MsgBox(ex.Message)
    End Try
  End Sub
#End Region
End Class
