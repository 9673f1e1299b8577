''' <summary>
''' Shows a DataTable in a GridEX grid and lets the user pick one record, by double-click or the
''' Select button. The table comes from the captioned constructor or from the DataSource property
''' before the form loads. Init binds it to the grid once, whichever of the constructor or Load runs
''' it first. The chosen DataRow is read from SelectedRow after the form closes.
''' </summary>
Public Class frmSimpleSelection

    ' Constructor 
    Sub New()
        InitializeComponent()
        Me.Icon = My.Resources.PracticeManager
    End Sub

    Sub New(ByVal pCaption As String, ByVal pDataSource As DataTable)
        InitializeComponent()
        Me.Icon = My.Resources.PracticeManager
        Me.Text = pCaption
        Me.dtDatasource = pDataSource
        Init()

    End Sub

    '  private variable
    Private bSetup As Boolean = False
    Private dtDatasource As DataTable
    Private drSelected As DataRow

    ' Public properties
    Public Property DataSource() As DataTable
        Get
            Return dtDatasource
        End Get
        Set(ByVal value As DataTable)
            dtDatasource = value
        End Set
    End Property

    ''' <summary>
    ''' Stays Nothing if the form is closed without choosing a record row.
    ''' </summary>
    Public ReadOnly Property SelectedRow() As DataRow
        Get
            Return drSelected
        End Get
    End Property

    Private Sub frmSimpleSelection_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Init()
    End Sub

    Private Sub Init()
        ' The first call sets the flag, so with the two-argument constructor the Load call does
        ' nothing. A DataSource assigned after that first call is never bound to the grid.
        If bSetup = False Then
            bSetup = True
            If dtDatasource IsNot Nothing Then
                grdRecord.DataSource = dtDatasource
            End If
        End If

    End Sub


    ' select the current record 
    Private Sub grdRecord_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grdRecord.DoubleClick
        SelectRow()
    End Sub

    Private Sub btn_Select_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Select.Click
        SelectRow()
    End Sub

    Private Sub btn_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Close.Click
        Me.Close()
    End Sub

    Private Sub SelectRow()

        If grdRecord.CurrentRow IsNot Nothing Then
            ' Other row types, such as group headers, are ignored and the form stays open.
            If grdRecord.CurrentRow.RowType = Janus.Windows.GridEX.RowType.Record Then
                ' With a DataTable as the source, each grid row wraps a DataRowView, and .Row
                ' gives the underlying table row.
                drSelected = DirectCast(grdRecord.CurrentRow.DataRow, DataRowView).Row
                Me.Close()
            End If
        End If

    End Sub

End Class
