''' <summary>
''' Opens or saves a data-mining query (.dmq) under the query folder. The folders below it are the
''' categories. Load returns the chosen file in SelectedPath; Save builds the path from the chosen
''' folder and the name typed, and raises SaveQuery for the owner to write it.
''' </summary>
Public Class frmQueryOpenSave

    ''' <summary>
    ''' Only Save mode raises SaveQuery, with the full .dmq path, after the name is checked and
    ''' before the dialog closes; the owner writes the file, since this form writes none.
    ''' </summary>
    Public Event SaveQuery(ByVal sPath As String)

    Private m_RootPath As String
    Private m_Mode As QueryFormMode

    Public Property SelectedPath As String = String.Empty

    Public Sub New(ByVal pPath As String, ByVal pMode As QueryFormMode)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.Icon = My.Resources.PracticeManager
        ' m_RootPath may be empty or name a folder that does not exist; the tree is then left
        ' empty and OK falls back to this path.
        m_RootPath = pPath
        m_Mode = pMode
    End Sub

    Private Sub frmQueryOpenSave_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim bLoad As Boolean = (m_Mode = QueryFormMode.Load)
        Me.Text = If(bLoad, "Open Query", "Save Query")
        lbl_Name.Visible = Not bLoad
        tb_Name.Visible = Not bLoad

        tv_Queries.Nodes.Clear()
        ' Without an existing root folder no node is added, so SelectedNode stays Nothing and
        ' btn_OK uses m_RootPath itself.
        If Not String.IsNullOrEmpty(m_RootPath) AndAlso IO.Directory.Exists(m_RootPath) Then
            Dim rootNode As TreeNode = tv_Queries.Nodes.Add("Queries")
            rootNode.Tag = m_RootPath
            AddFolder(rootNode, m_RootPath, bLoad)
            rootNode.Expand()
            tv_Queries.SelectedNode = rootNode
        End If
    End Sub

    ''' <summary>
    ''' Recurses depth first: at each level the subfolders are added before the folder's own .dmq
    ''' files, and files are added only in Load mode. Each Tag holds the full path of a folder or a
    ''' file, and btn_OK tells the two apart with File.Exists.
    ''' </summary>
    Private Sub AddFolder(ByVal pNode As TreeNode, ByVal pFolder As String, ByVal pWithFiles As Boolean)
        For Each sFolder As String In IO.Directory.GetDirectories(pFolder)
            Dim folderNode As TreeNode = pNode.Nodes.Add(IO.Path.GetFileName(sFolder))
            folderNode.Tag = sFolder
            AddFolder(folderNode, sFolder, pWithFiles)
        Next
        If pWithFiles Then
            For Each sFile As String In IO.Directory.GetFiles(pFolder, "*.dmq")
                Dim fileNode As TreeNode = pNode.Nodes.Add(IO.Path.GetFileNameWithoutExtension(sFile))
                fileNode.Tag = sFile
            Next
        End If
    End Sub

    Private Sub tv_Queries_NodeMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles tv_Queries.NodeMouseDoubleClick
        ' In Load mode a double-click on a file node acts as OK; a double-click on a folder node
        ' does not.
        If m_Mode = QueryFormMode.Load AndAlso IO.File.Exists(CStr(e.Node.Tag)) Then btn_OK.PerformClick()
    End Sub

    Private Sub btn_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_OK.Click
        ' A Tag is a folder or file path, so sNodePath may be either; btn_OK decides what it needs
        ' from that.
        Dim sNodePath As String = If(tv_Queries.SelectedNode Is Nothing, m_RootPath, CStr(tv_Queries.SelectedNode.Tag))

        If m_Mode = QueryFormMode.Load Then
            If Not IO.File.Exists(sNodePath) Then
                MessageBox.Show("Please select a query.", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return
            End If
            SelectedPath = sNodePath
        Else
            Dim sName As String = tb_Name.Text.Trim
            ' The name is trimmed first, so an all-space name counts as empty; any other name must
            ' also pass FilenameIsValid.
            If sName.Length = 0 OrElse Not FilenameIsValid(sName) Then
                MessageBox.Show("Please enter a valid name for the query.", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return
            End If
            If IO.File.Exists(sNodePath) Then sNodePath = IO.Path.GetDirectoryName(sNodePath)
            ' With the folder "C:\Q\Sales" selected and the name "Budget", SelectedPath becomes
            ' "C:\Q\Sales\Budget.dmq".
            SelectedPath = IO.Path.Combine(sNodePath, sName & ".dmq")
            RaiseEvent SaveQuery(SelectedPath)
        End If

        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

End Class
