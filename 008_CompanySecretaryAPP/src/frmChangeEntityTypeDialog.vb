''' <summary>
''' Changes the type of a client: the company secretarial type chosen (CosecType) and the
''' Practice Manager type it maps to (PMType).
''' </summary>
Public Class frmChangeEntityTypeDialog

    Private Shared ReadOnly EntityTypes As String() = {"Individual", "Sole Trader", "Private Company Limited by Shares",
        "Private Company Limited by Guarantee (no share cap)", "Private Company Limited by Shares (Exempt)",
        "Private Company Limited by Guarantee (Exempt)", "Private Unlimited Company with Share Capital",
        "Private Unlimited Company without Share Capital", "Charity Incorporated", "Charity Unincorporated",
        "Charitable Trust", "LLP", "Trust", "Partnership", "Other"}

    ''' <summary>
    ''' The client's type now; it is preselected.
    ''' </summary>
    Public Property CurrentType As String

    Public Property ClientName As String

    Public ReadOnly Property CosecType() As String
        Get
            Return cbo_EntityTypes.Text
        End Get
    End Property

    ''' <summary>
    ''' The Practice Manager type of the chosen type; a type with no company mapping keeps its name.
    ''' </summary>
    Public ReadOnly Property PMType() As String
        Get
            Dim sType As String = MapCompanyTypeToClientManager(CosecType, False)
            If String.IsNullOrEmpty(sType) Then sType = CosecType
            Return sType
        End Get
    End Property

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        Me.Icon = My.Resources.PracticeManager
        cbo_EntityTypes.Items.AddRange(EntityTypes)

    End Sub

    Private Sub frmChangeEntityTypeDialog_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        lblCaption.Text = "Choose the new type of " & ClientName & " (now " & CurrentType & ")."
        For i As Integer = 0 To cbo_EntityTypes.Items.Count - 1
            If String.Equals(cbo_EntityTypes.Items(i).ToString, CurrentType, StringComparison.OrdinalIgnoreCase) Then
                cbo_EntityTypes.SelectedIndex = i
                Exit For
            End If
        Next
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If cbo_EntityTypes.SelectedIndex < 0 Then
            MessageBox.Show("Please choose the new type.", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

End Class
