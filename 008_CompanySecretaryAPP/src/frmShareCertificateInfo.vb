' Checks the dialog's choices in a fixed order and stops at the first one that is missing, with a
' message. It then passes them to one of two generators on fCompany, depending on whether an
' amount paid was chosen. The result is kept in m_lstCertificates and exposed through
' ListOfCertificates. The dialog closes with OK only when that list holds at least one
' certificate. SignedBy turns the radio buttons into the signing type, and the Template button
' fills lbl_TemplatePath, which OK requires to exist on disk.
Imports ClientManager_BLL

''' <summary>
''' Asks how the share certificates of one share class are produced (allotment period, date and
''' first number, signatories, paid, address style, seal and template). On Produce it builds
''' ListOfCertificates from the company in fCompany, which the caller loads before showing it.
''' </summary>
Public Class frmShareCertificateInfo

    ''' <summary>
    ''' Starts as an empty list, so a caller that reads ListOfCertificates before any Produce gets
    ''' no certificates rather than Nothing.
    ''' </summary>
    Private m_lstCertificates As New List(Of ShareCertificate)

    ''' <summary>
    ''' One certificate for each member with allotments of the class in the period.
    ''' </summary>
    Public ReadOnly Property ListOfCertificates() As List(Of ShareCertificate)
        Get
            Return m_lstCertificates
        End Get
    End Property

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        Me.Icon = My.Resources.PracticeManager
        ' The period defaults to 1900 through today, so every allotment up to now is included
        ' unless the user narrows it.
        dtp_AllottedFrom.Value = New Date(1900, 1, 1)
        dtp_AllottedTo.Value = Date.Today

    End Sub

    ''' <summary>
    ''' The buttons are tested in this order, and director-and-secretary is the result when none of
    ''' the four is checked.
    ''' </summary>
    Private Function SignedBy() As ShareCertificate.SignedByType
        If rbn_TwoDirectors.Checked Then Return ShareCertificate.SignedByType.TwoDirectors
        If rbn_Secretary.Checked Then Return ShareCertificate.SignedByType.Secretary
        If rbn_Director.Checked Then Return ShareCertificate.SignedByType.Director
        If rbn_DirectorPlusWitness.Checked Then Return ShareCertificate.SignedByType.DirectorPlusWitness
        Return ShareCertificate.SignedByType.DirectorAndSecretary
    End Function

    Private Sub rbn_AmountPaid_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbn_AmountPaid.CheckedChanged
        ' The amount box can only be typed into while its option is chosen; OK reads it only in
        ' that case.
        tb_AmountPaid.Enabled = rbn_AmountPaid.Checked
    End Sub

    Private Sub btn_Template_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Template.Click
        Using dlg As New OpenFileDialog
            dlg.InitialDirectory = System_InfoBLL.ShareCertificateTemplatePath
            If dlg.ShowDialog(Me) = DialogResult.OK Then
                lbl_TemplatePath.Text = dlg.FileName
            End If
        End Using
    End Sub

    Private Sub OK_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        If cboShareType.SelectedValue Is Nothing Then
            MessageBox.Show("Please choose the share class.", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        If Not IsDate(tb_CertificateDate.Text) Then
            MessageBox.Show("Please enter the date of the certificates.", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        If Not IsNumeric(tb_CertificateNo.Text) Then
            MessageBox.Show("Please enter the number of the first certificate.", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        If rbn_AmountPaid.Checked AndAlso tb_AmountPaid.Text.Trim = "" Then
            MessageBox.Show("Please enter the amount paid.", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        ' The label holds the chosen template path, so a cleared or moved file is caught here
        ' before any certificate is built.
        If Not IO.File.Exists(lbl_TemplatePath.Text) Then
            MessageBox.Show("Please choose the template of the certificates.", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' The comma-separated address style is passed as 2, and any other choice as 1.
        Dim iStyle As Short = If(rbn_CommaSeparate.Checked, 2S, 1S)
        If rbn_AmountPaid.Checked Then
            ' Date drops the time part of both pickers, so the period covers whole days. The
            ' amount paid goes through as trimmed text, and only this generator takes it.
            m_lstCertificates = fCompany.GenerateShareCertificateAmountPaid(dtp_AllottedFrom.Value.Date, dtp_AllottedTo.Value.Date, CInt(tb_CertificateNo.Text), CDate(tb_CertificateDate.Text),
                                                                         SignedBy, CInt(cboShareType.SelectedValue), chk_CommonSealOfCompany.Checked, iStyle, tb_AmountPaid.Text.Trim)
        Else
            m_lstCertificates = fCompany.GenerateShareCertificateFullyPaid(dtp_AllottedFrom.Value.Date, dtp_AllottedTo.Value.Date, CInt(tb_CertificateNo.Text), CDate(tb_CertificateDate.Text),
                                                                        SignedBy, CInt(cboShareType.SelectedValue), chk_CommonSealOfCompany.Checked, iStyle)
        End If
        ' An empty or missing list keeps the dialog open, so the user can change the class or the
        ' period.
        If m_lstCertificates Is Nothing OrElse m_lstCertificates.Count = 0 Then
            MessageBox.Show("No shares of this class were allotted in the period.", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

End Class
