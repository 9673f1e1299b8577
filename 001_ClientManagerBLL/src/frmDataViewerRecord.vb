Imports System.Threading
Public Class frmDataViewerRecord

  Private lst_Records As New List(Of Record) ' List object to store records in.
  Private _Row As Janus.Windows.GridEX.GridEXRow

  Public Property Row() As Janus.Windows.GridEX.GridEXRow
    Get
      Return _Row
    End Get
    Set(ByVal value As Janus.Windows.GridEX.GridEXRow)
      _Row = value
    End Set
  End Property

  Private Sub btn_Close_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Close.Click
    Me.Close()
  End Sub

  ''' <summary>
  ''' One pool work item per cell fills lst_Records, and the form waits for every event before
  ''' binding, so the list is complete when shown. Items finish in no fixed order, so the field
  ''' order can differ from the column order.
  ''' </summary>
  Private Sub frmDataViewerRecord_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
    If _Row IsNot Nothing Then
      ' Build the manual reset event object array. This array will hold the reset signals so that the thread 
      ' can set them. Then the UI will make sure each of these signals are set before accessing the lst_Records
      ' object that the thread will update.
      Dim mreEvent(_Row.Cells.Count - 1) As ManualResetEvent

      ' Define a counter
      Dim intNum As Long = 0

      ' Iterate through the gridex cells in the gridex selected row.
      For Each objCell As Janus.Windows.GridEX.GridEXCell In _Row.Cells
        ' Add a manual reset event object to the array.
        mreEvent(intNum) = New ManualResetEvent(False)

        ' Create a new statue object with all the required information to set the record list.
        Dim objState As New StateObject

        ' Set the cell, list and event object variables to the new statue object.
        objState.Cell = objCell
        objState.List = lst_Records
        objState.MREvent = mreEvent(intNum)

        ' Add the thread.
        ThreadPool.QueueUserWorkItem(New WaitCallback(AddressOf AddRecord), objState)

        ' Increment the counter.
        intNum += 1
      Next

      ' Check if the main UI thread needs to wait for the new threads to complete so that the record list variable 
      ' is set.
      ' WaitAll causes a sequence error and completely locks the UI

      For Each mre As ManualResetEvent In mreEvent
        ' Waiting on each event in turn avoids WaitHandle.WaitAll, which is limited to 64 handles
        ' and not allowed with several handles on an STA thread.
        mre.WaitOne()
        mre.Close()
      Next

      ' So bind the list to the grid.
      grdRecord.DataSource = lst_Records
    End If
  End Sub

  ''' <summary>
  ''' Runs on a pool thread and copies one cell's column key, value and data type name into a
  ''' Record.
  ''' </summary>
  Private Sub AddRecord(ByVal State As Object)
    ' Define a new Record object.
    Dim objRecord As New Record

    ' Assign the state variable to a state object.
    Dim objState As StateObject = CType(State, StateObject)

    ' Fill the Record object with values.
    objRecord.FieldName = objState.Cell.Column.Key
    objRecord.FieldValue = objState.Cell.Value
    objRecord.FieldDataType = objState.Cell.Column.DataTypeCode.ToString

    ' Add the record to the list.
    SyncLock objState.List
      objState.List.Add(objRecord)
    End SyncLock

    ' Set the reset event for this thread.
    objState.MREvent.Set()
  End Sub
End Class

''' <summary>
''' Structure for the record information.
''' </summary>
Public Class Record
  ''' <summary>
  ''' One row of the record grid: a column key, its value, and the column's DataTypeCode as text.
  ''' </summary>
  Private _FieldName As String
  Private _FieldValue As Object
  Private _FieldDataType As String

  Public Property FieldName() As String
    Get
      Return _FieldName
    End Get
    Set(ByVal value As String)
      _FieldName = value
    End Set
  End Property

  Public Property FieldValue() As Object
    Get
      Return _FieldValue
    End Get
    Set(ByVal value As Object)
      _FieldValue = value
    End Set
  End Property

  Public Property FieldDataType() As String
    Get
      Return _FieldDataType
    End Get
    Set(ByVal value As String)
      _FieldDataType = value
    End Set
  End Property
End Class

''' <summary>
''' Used to pass objects into the ThreadPool AddRecord procedure.
''' Is used to pass objects to the ThreadPool.QueueUserWorkItem
''' so that more than one parameter can be passed to the procedure.
''' Parameters passed to the threaded procedure are defined as a state object.
''' </summary>
Public Class StateObject
  ''' <summary>
  ''' Carries the cell, the shared list and the completion event to one AddRecord call.
  ''' </summary>
  Public Cell As Janus.Windows.GridEX.GridEXCell
  Public List As List(Of Record)
  Public MREvent As ManualResetEvent
End Class
