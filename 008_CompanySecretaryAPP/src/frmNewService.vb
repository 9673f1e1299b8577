Imports ClientManager_BLL

''' <summary>
''' Creates a job type of the practice's own (a service item that is not a Lanviria one) and
''' returns it in ServiceItem, for the caller to add to the client.
''' </summary>
Public Class frmNewService

    Private m_ServiceItem As clsServiceItem

    ''' <summary>
    ''' The job type saved; set when the dialog returns OK.
    ''' </summary>
    Public ReadOnly Property ServiceItem() As clsServiceItem
        Get
            Return m_ServiceItem
        End Get
    End Property

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        Me.Icon = My.Resources.PracticeManager
        cbo_Type.Items.AddRange(New Object() {"Individuals", "Companies", "Both"})
        cbo_Type.SelectedIndex = ServiceItemFor.Both

    End Sub

    Private Sub chk_FixedCost_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chk_FixedCost.CheckedChanged
        tb_FixedAmount.Enabled = chk_FixedCost.Checked
    End Sub

    Private Sub OK_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        If tb_ServiceName.Text.Trim = "" Then
            MessageBox.Show("Please enter the name of the job.", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        If chk_FixedCost.Checked AndAlso Not IsNumeric(tb_FixedAmount.Text) Then
            MessageBox.Show("Please enter the fixed amount.", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        If tb_WarnDays.Text.Trim <> "" AndAlso Not IsNumeric(tb_WarnDays.Text) Then
            MessageBox.Show("Please enter the number of days as a number.", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        Dim oItem As New clsServiceItem
        With oItem
            .ServiceName = tb_ServiceName.Text.Trim
            .Lanviria = False
            .Type = cbo_Type.SelectedIndex
            .PeriodYearEnd = chk_PeriodYearEnd.Checked
            .FixedCost = chk_FixedCost.Checked
            If chk_FixedCost.Checked Then .FixedAmount = CDbl(tb_FixedAmount.Text)
            If tb_WarnDays.Text.Trim <> "" Then .WarnDays = CLng(tb_WarnDays.Text)
        End With
        If Not oItem.Save() Then
            MessageBox.Show("The job could not be saved.", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        m_ServiceItem = oItem
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

End Class
