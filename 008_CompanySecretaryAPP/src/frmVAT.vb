Imports ClientManager_BLL

Public Class frmVAT
    Private m_Refno As Long
    Private m_ServiceRefno As Long
    Private m_StartNow As Boolean
    ''' <summary>
    ''' The VAT service item the job is made of (the register sets it by this name).
    ''' </summary>
    Public m_ServiceItem As ClientManager_BLL.clsServiceItem

    Public Property RefNo() As Long
        Get
            Return m_Refno
        End Get
        Set(ByVal value As Long)
            m_Refno = value
        End Set
    End Property

    Public ReadOnly Property ServiceRefNo() As Long
        Get
            Return m_ServiceRefno
        End Get
    End Property

    Public ReadOnly Property StartServiceNow() As Boolean
        Get
            Return m_StartNow
        End Get
    End Property

#Region " Form Management & Initialisation "
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.Icon = My.Resources.PracticeManager
    End Sub

    Private Sub frmVAT_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Init()
    End Sub

    Private Sub btn_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Close.Click
        Me.Close()
    End Sub

    Private Sub Init()
        PopulateCombos()
        ' Without an active licence only Start is offered, so StartServiceNow is always True.
        btn_Defer.Visible = CM_License.Active
    End Sub

    Private Sub PopulateCombos()
        Dim dtYEar As New DataTable
        Dim dcYEAR As New DataColumn
        dcYEAR.ColumnName = "Year"
        dcYEAR.DataType = GetType(System.Int32)
        dtYEar.Columns.Add(dcYEAR)

        For intYEar As Integer = 2008 To Date.Today.Year + 1
            dtYEar.Rows.Add(intYEar)
        Next
        Dim top As Integer
        If Now.Year = ClientManager_BLL.clsClientM.TAXVersion + 1 Then
            top = 1
        Else
            top = 2
        End If
        With cbo_Year
            .DataSource = dtYEar
            .ValueMember = "Year"
            .DisplayMember = "Year"
            ' The current year, or next year once the tax program is on this year's version (as
            ' the non-Lanviria jobs pick it).
            .SelectedIndex = dtYEar.Rows.Count - top
        End With

    End Sub
#End Region

    Private Function PartCreate() As Long
        ' Stays 0 on a licence failure.
        PartCreate = 0
        Dim objVAT As New ClientManager_BLL.clsProgramVAT
        Dim lngLicenseLimit As Long
        Dim blnLimitReached As Boolean

        If clsClientM.CheckLicense(objVAT, lngLicenseLimit, blnLimitReached, "", False) Then
            ' The VAT job has no product GUID of its own: it is the VAT service item's instance
            ' for the year, which is also what the VAT licence counts.
            PartCreate = clsServiceManager.AddNonLanviriaService(m_Refno, General_SelectedClient.RepID, cbo_Year.Text, m_ServiceItem)
        Else
            If blnLimitReached Then
                ' A reached limit other than 0 shows no message here.
                If lngLicenseLimit = 0 Then
                    Dim frmLimit As New frmLicenseLimitReached
                    frmLimit.Product = "VAT"
                    frmLimit.ShowDialog()
                    frmLimit.Dispose()
                End If
            Else
                MsgBox("VAT is not registered")
            End If
        End If

        objVAT = Nothing
    End Function

    Private Sub btn_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Save.Click
        m_StartNow = True
        Finish()
    End Sub

    Private Sub btn_Defer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Defer.Click
        m_StartNow = False
        Finish()
    End Sub

    Private Sub Finish()
        ' OK is returned even when no job was added; the caller checks ServiceRefNo.
        m_ServiceRefno = PartCreate()
        DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
End Class
