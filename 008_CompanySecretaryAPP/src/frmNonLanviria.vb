' A dialog that asks for a year and creates a service part for the currently selected client from
' the caller's service item. The caller must set ServiceItem before showing the form, because Load
' runs Init, which reads the item's name and then fills the year list. Save and Defer both
' validate, record whether to start now, and call Finish. Finish creates the part and closes with
' OK. Afterwards the caller reads ServiceRefNo and StartServiceNow.
Imports ClientManager_BLL.clsServiceManager

Public Class frmNonLanviria

    Private m_ServiceName As Object
    Private m_RefNo As Long
    ''' <summary>
    ''' Stays 0 unless Finish runs, so closing with btn_Close leaves it at 0.
    ''' </summary>
    Private m_ServiceRefNo As Long = 0
    Private m_ServiceItem As ClientManager_BLL.clsServiceItem
    ''' <summary>
    ''' Save sets this to True and Defer sets it to False; callers read it through StartServiceNow.
    ''' </summary>
    Private m_StartNow As Boolean = False

    Public Property RefNo() As Long
        Get
            Return m_RefNo
        End Get
        Set(ByVal value As Long)
            m_RefNo = value
        End Set
    End Property

    Public Property ServiceName() As Object
        Get
            Return m_ServiceName
        End Get
        Set(ByVal value As Object)
            m_ServiceName = value
        End Set
    End Property

    Public ReadOnly Property ServiceRefNo() As Long
        Get
            Return m_ServiceRefNo
        End Get
    End Property

    Public Property ServiceItem() As ClientManager_BLL.clsServiceItem
        Get
            Return m_ServiceItem
        End Get
        Set(ByVal value As ClientManager_BLL.clsServiceItem)
            m_ServiceItem = value
        End Set
    End Property
    Public ReadOnly Property StartServiceNow() As Boolean
        Get
            Return m_StartNow
        End Get
    End Property


    ' Load form and set up parameters.
    Private Sub frmNonLanviria_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Init()

    End Sub

    Private Sub btn_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Close.Click
        Me.Close()
    End Sub


    Private Sub Init()
        Me.Text = m_ServiceItem.ServiceName

        PopulateCombos()

        ' Deferring is only offered when CM_License.Active is true; otherwise Save is the only way
        ' to finish.
        btn_Defer.Visible = CM_License.Active
    End Sub


    ' Populate all comboboxes.
    Private Sub PopulateCombos()
        Dim dt_Combo As New DataTable
        Dim dColumn As DataColumn

        dColumn = New DataColumn()
        dColumn.ColumnName = "Year"
        dColumn.DataType = GetType(System.Int32)
        dt_Combo.Columns.Add(dColumn)

        ' Years run from 2008 through next year, so the last row is always Date.Today.Year + 1.
        For counter As Integer = 2008 To Date.Today.Year + 1
            dt_Combo.Rows.Add(counter)
        Next

        Dim top As Integer
        If Now.Year = ClientManager_BLL.clsClientM.TAXVersion + 1 Then
            top = 1
        Else
            top = 2
        End If

        With cbo_Year
            .DataSource = dt_Combo
            .ValueMember = "Year"
            .DisplayMember = "Year"
            ' If today is 2024, rows are 2008..2025. Then top 1 selects 2025, and top 2 selects
            ' 2024.
            .SelectedIndex = dt_Combo.Rows.Count - top
        End With


    End Sub


    Private Sub btn_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Save.Click
        ' ValidateChildren triggers cbo_Year_Validating; a cancelled validation returns False and
        ' the form stays open.
        If ValidateChildren = True Then
            m_StartNow = True
            Finish()
        End If
    End Sub

    Private Sub btn_Defer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Defer.Click
        If ValidateChildren = True Then
            m_StartNow = False
            Finish()
        End If
    End Sub


    Private Sub Finish()
        ' The part is created before DialogResult is set, so ServiceRefNo is filled by the time
        ' ShowDialog returns OK.
        m_ServiceRefNo = PartCreate()
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub


    Private Sub cbo_Year_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cbo_Year.Validating
        If cbo_Year.SelectedIndex = -1 Then
            e.Cancel = True
            ep_NonLanviria.SetError(Me.cbo_Year, "A year is required.")
        End If
    End Sub


#Region " Build Service Part "

    Private Function PartCreate() As Long

        ' The year text is passed through CLng, so non-numeric text throws here rather than
        ' passing a bad string on.
        Return AddNonLanviriaService(General_SelectedClient.RefNo, General_SelectedClient.RepID, CStr(CLng(cbo_Year.Text)), m_ServiceItem)

    End Function

#End Region


    Public Sub New()
        InitializeComponent()
        Me.Icon = My.Resources.PracticeManager
    End Sub

End Class
