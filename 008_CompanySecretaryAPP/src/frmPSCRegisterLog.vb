Imports ClientManager_BLL

''' <summary>
''' The log of PSC statements held for a company and its PSCs, oldest first.
''' </summary>
Public Class frmPSCRegisterLog

    Private m_CompanyRefNo As Long

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        Me.Icon = My.Resources.PracticeManager

    End Sub

    Public Sub New(ByVal pCompanyRefNo As Long)
        Me.New()
        m_CompanyRefNo = pCompanyRefNo
    End Sub

    Private Sub frmPSCRegisterLog_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim bErrored As Boolean = False
        Dim tbl As DataTable = clsConditionManager.GetPSCHistory(m_CompanyRefNo, bErrored)
        If bErrored OrElse tbl Is Nothing Then
            MessageBox.Show("The PSC register log could not be read.", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' The log goes with its message: left open it stays modal over the register with nothing to show.
            Me.Close()
            Exit Sub
        End If
        grd_PSCLog.DataSource = tbl
        grd_PSCLog.RetrieveStructure()
        For Each sKey As String In New String() {"RefNo", "CompanyRefNo", "CVOfficerRefNo", "PSCType", "ConditionType", "ConditionOrdinal", "StatementOrdinal"}
            grd_PSCLog.RootTable.Columns(sKey).Visible = False
        Next
        grd_PSCLog.RootTable.Columns("OfficerName").Caption = "Name"
        grd_PSCLog.RootTable.Columns("FullStatement").Caption = "Statement"
    End Sub

End Class
