''' <summary>
''' Names a data-mining query and picks its category (a folder under the query folder, listed by the
''' caller in cbo_Categories). A distinct query gets "_dist" in its file name, which is how opening
''' it turns Distinct back on.
''' </summary>
Public Class frmSaveDataMineQuery

    Public Property DefaultQueryPath As String = String.Empty
    Public Property DistinctQuery As Boolean = False
    Public Property SelectedFolder As String = String.Empty
    Public Property SelectedFilename As String = String.Empty
    Public Property ValidFile As Boolean = False

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.Icon = My.Resources.PracticeManager
    End Sub

    Private Sub frmSaveDataMineQuery_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        cbo_Categories.Items.Insert(0, New Janus.Windows.EditControls.UIComboBoxItem("(none)", DefaultQueryPath))
        cbo_Categories.SelectedIndex = 0
        If SelectedFolder.Length > 0 Then
            For i As Integer = 0 To cbo_Categories.Items.Count - 1
                If String.Equals(CStr(cbo_Categories.Items(i).Value), SelectedFolder, StringComparison.OrdinalIgnoreCase) Then cbo_Categories.SelectedIndex = i
            Next
        End If
        If SelectedFilename.Length > 0 Then tb_Name.Text = IO.Path.GetFileNameWithoutExtension(SelectedFilename).Replace("_dist", "")
    End Sub

    Private Sub btn_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_OK.Click
        Dim sName As String = tb_Name.Text.Trim
        If sName.Length = 0 OrElse Not FilenameIsValid(sName) Then
            MessageBox.Show("Please enter a valid name for the query.", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If

        SelectedFolder = If(cbo_Categories.SelectedIndex < 0, DefaultQueryPath, CStr(cbo_Categories.Items(cbo_Categories.SelectedIndex).Value))
        SelectedFilename = IO.Path.Combine(SelectedFolder, sName & If(DistinctQuery, "_dist", "") & ".dmq")
        ValidFile = True

        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

End Class
