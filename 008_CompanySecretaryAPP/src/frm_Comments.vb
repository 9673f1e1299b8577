' Lets the user edit the comments and status of one event-log row and save them back. On load, the
' row is fetched by Id through oLog_EventsBLL into tbl_Events, and Save edits that same table in
' place before passing it to Update. The caller must set Id before showing the form. After a
' successful save, the caller can read the saved values from MemoString and StatusString.
Imports ClientManager_BLL
Imports ClientManager_DAL
Public Class frm_Comments
    Private _Id As String = ""
    Private _MemoString As String = ""
    Private _StatusString As String = ""
    Dim tbl_Events As New ClientManager_DAL.ds_ClientManager.Log_EventsDataTable
    Dim oLog_EventsBLL As New Log_EventsBLL

    Public Property Id() As String
        Get
            Return _Id
        End Get

        Set(ByVal value As String)
            _Id = value
        End Set
    End Property

    Public Property MemoString() As String
        Get
            Return _MemoString
        End Get

        Set(ByVal value As String)
            _MemoString = value
        End Set
    End Property

    Public Property StatusString() As String
        Get
            Return _StatusString
        End Get

        Set(ByVal value As String)
            _StatusString = value
        End Set
    End Property

    Private Sub frm_Comments_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ClearStatus()
        Try
            ' Id is used as given to fetch the rows; if the fetch throws, the form stays open with
            ' empty fields and tbl_Events keeps its empty initial table.
            tbl_Events = oLog_EventsBLL.GetBy_Id(Me.Id)
        Catch Exp As Exception
            MsgBox("Error: Can't load Event Log!")
            Exit Sub
        End Try

        ' Only the first returned row is shown and later edited.
        tb_MemoString.Text = tbl_Events.Item(0).Comments
        dd_StatusString.SelectedItem = tbl_Events.Item(0).Event_Status
    End Sub

    Private Sub bt_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Cancel.Click
        Me.Close()
    End Sub

    Private Sub bt_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Save.Click
        Try
            tbl_Events.Item(0).Comments = Me.tb_MemoString.Text
            tbl_Events.Item(0).Event_Status = dd_StatusString.SelectedItem.ToString
            ' A return of 1 is taken as success; any other count shows a warning and leaves the
            ' public properties unchanged.
            If oLog_EventsBLL.Update(tbl_Events) = 1 Then
                UpdateStatus("Updated Log Events file At : " + Now.ToString)

                ' The properties are set only after a successful update, so otherwise they keep
                ' their empty defaults or the last saved values.
                Me.MemoString = Me.tb_MemoString.Text
                Me.StatusString = dd_StatusString.SelectedItem.ToString

            Else
                MsgBox("Warning: Can't update Event Log!")
                Exit Sub
            End If
        Catch Exp As Exception
            MsgBox("Error: Can't update Event Log!")
            ClearStatus()

            Exit Sub
        End Try
    End Sub
End Class
