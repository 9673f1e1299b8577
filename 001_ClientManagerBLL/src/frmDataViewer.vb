''' <summary>
''' Shows the object placed in Data as a grid when the form loads. Double-clicking a record row or
''' pressing the view button opens that row in a modal frmDataViewerRecord. Data must be set before
''' the form is shown, because only the load handler reads it.
''' </summary>
Public Class frmDataViewer

  Private _Data As Object

  ''' <summary>
  ''' set this to the datasource of your choice
  ''' </summary>
  Public Property Data() As Object
    Get
      Return _Data
    End Get
    Set(ByVal value As Object)
      _Data = value
    End Set
  End Property

  Private Sub frmDataViewer_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
    'If the user has passed us a datasource, let's take a look at it.
    If _Data IsNot Nothing Then
      grdData.DataSource = _Data
      ' Columns are built from the bound data's own structure before rows are fetched, so no
      ' columns need to be defined in advance.
      grdData.RetrieveStructure()
      grdData.Refetch()
    End If

  End Sub

  Private Sub grdData_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdData.DoubleClick
    ' Only rows of the record type are passed on. Nothing happens when no row is current.
    If grdData.CurrentRow IsNot Nothing AndAlso grdData.CurrentRow.RowType = Janus.Windows.GridEX.RowType.Record Then
      ShowRecord(grdData.CurrentRow)
    End If
  End Sub

  Private Sub btn_View_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_View.Click
    If grdData.CurrentRow IsNot Nothing AndAlso grdData.CurrentRow.RowType = Janus.Windows.GridEX.RowType.Record Then
      ShowRecord(grdData.CurrentRow)
    End If
  End Sub

  Private Sub btn_Close_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Close.Click
    Me.Close()
  End Sub

  ''' <summary>
  ''' The row opens in a modal viewer, which is disposed once closed; no value is returned.
  ''' </summary>
  Private Function ShowRecord(ByRef Row As Janus.Windows.GridEX.GridEXRow)
    Dim frmRecord As New frmDataViewerRecord
    frmRecord.Row = Row
    frmRecord.ShowDialog()
    frmRecord.Dispose()
  End Function
End Class
