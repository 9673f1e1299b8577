' Shows a grid of logged filing events, either for the selected client or for every client
' depending on Mode, with the rows fetched through Log_EventsBLL. On load, Refresh_Me binds the
' rows and sets the buttons, then init lays out the columns and sorts newest first. Viewing a row
' opens its stored file with the default program and waits for that program to close. AD04 XML
' files are first turned into a temporary HTML page through an XSLT, which is deleted afterwards.
' Mode must be set before the form is shown, because both loading and layout branch on it.
Imports System.Windows.Forms
Public Class frm_EventLog

    Private Sub frm_EventLog_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            Me.CenterToScreen()
            Me.Refresh_Me()
            Me.MinimizeBox = False
        Catch ex As Exception
            Throw ex
        End Try
        ' Init runs after Refresh_Me so the grid already holds the bound rows its column settings
        ' and sort act on.
        Init()
    End Sub

    Private Sub init()
        ClearStatus()
        With dg_EventLog
            .Columns("Client_Id").Visible = False
            .Columns("Id").Visible = False
            .Columns("Location").Visible = False
            .Columns("Owner_Ref").Visible = False
            ' Owner_Name is shown only when listing all clients, where rows from different clients
            ' are mixed, and is relabelled as the client name.
            If Mode = Modes.CURRENT_CLIENT Then
                .Columns("Owner_Name").Visible = False
            Else
                .Columns("Owner_Name").Visible = True
                .Columns("Owner_Name").HeaderText = "Client Name"
            End If
            .Columns("Event_Time").HeaderText = "Time Created"
            .Columns("Event_Type").HeaderText = "Form Type"
            .Columns("Event_Name").HeaderText = "Form Name"
            .Columns("Description").HeaderText = "Form Description"
            .Columns("Event_Status").HeaderText = "Form Status"
            .Columns("Charges").HeaderText = "e-filing Charges"

            .BackgroundColor = Color.White
            .RowHeadersVisible = False
            .CellBorderStyle = DataGridViewCellBorderStyle.SingleHorizontal

            'Cell autosize preferences seems to need to go in this order
            .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
            .DefaultCellStyle.WrapMode = DataGridViewTriState.True

            ' Moves Charges to display position 1 whatever its place in the bound data.
            .Columns("Charges").DisplayIndex = 1

            ' In Fill mode the free width is shared in proportion to FillWeight, so Description
            ' (150) gets six times the share of Charges (25), but no column shrinks below its
            ' MinimumWidth.
            .Columns("Charges").MinimumWidth = 45
            .Columns("Charges").FillWeight = 25
            .Columns("Event_Time").MinimumWidth = 95
            .Columns("Event_Time").FillWeight = 50
            .Columns("Event_Type").MinimumWidth = 45
            .Columns("Event_Type").FillWeight = 25
            .Columns("Event_Name").MinimumWidth = 45
            .Columns("Event_Name").FillWeight = 25
            If Mode = Modes.ALL_CIENTS Then
                .Columns("Owner_Name").MinimumWidth = 100
                .Columns("Owner_Name").FillWeight = 120
            End If
            .Columns("Description").MinimumWidth = 100
            .Columns("Description").FillWeight = 150
            .Columns("Comments").MinimumWidth = 140
            .Columns("Comments").FillWeight = 90
            .Columns("Event_Status").MinimumWidth = 80
            .Columns("Event_Status").FillWeight = 45

            .Columns("Charges").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns("Charges").ToolTipText = "e-Filing Charges Key: " & vbCrLf & _
                                              "£ = A charge has been incurred at Companies House." & vbCrLf & _
                                              "S = A SAME DAY SERVICE charge has been incurred at Companies House."
            ' Sorting a bound grid needs a data source that supports sorting, otherwise
            ' DataGridView raises an exception here.
            .Sort(dg_EventLog.Columns("Event_Time"), System.ComponentModel.ListSortDirection.Descending)
        End With
    End Sub

    ''' <summary>
    ''' Reloads the grid for the current Mode and is Friend so other forms can ask for a refresh; an
    ''' unrecognised mode shows a message and closes the form instead of loading.
    ''' </summary>
    Friend Sub Refresh_Me()
        Dim _BM As New ClientManager_BLL.Log_EventsBLL
        Try
            If Mode = Modes.CURRENT_CLIENT Then
                dg_EventLog.DataSource = _BM.GetBy_Client_Id(General_SelectedClient.RepID)
            ElseIf Mode = Modes.ALL_CIENTS Then
                dg_EventLog.DataSource = _BM.Get_All()
            Else
                MsgBox("Unknown Run mode - will close this window.")
                Me.Close()
            End If
        Catch ex As Exception
            Throw ex
        End Try
        ' The row-based buttons are enabled only while at least one row is listed, so View, Add
        ' Comment and Delete have a current row to work on.
        If dg_EventLog.RowCount < 1 Then
            bt_View.Enabled = False
            bt_AddComment.Enabled = False
            bt_Delete.Enabled = False
        Else
            bt_View.Enabled = True
            bt_AddComment.Enabled = True
            bt_Delete.Enabled = True
        End If
    End Sub

    Private Sub bt_Close_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bt_Close.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Also wired to the grid's DoubleClick, so double-clicking a row views it.
    ''' </summary>
    Private Sub bt_View_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dg_EventLog.DoubleClick, bt_View.Click

        If dg_EventLog.RowCount > 0 Then 'prevents blank row from being selected when empty
            Dim _Type As String = dg_EventLog.CurrentRow.Cells("Event_Type").Value
            Dim _Location As String = dg_EventLog.CurrentRow.Cells("Location").Value
            Try
                ' PDFs open in the associated viewer, and WaitForExit blocks this form until that
                ' viewer closes. When Process.Start returns Nothing, because an existing process
                ' took the file, the status is updated straight away.
                If _Type = "PDF" Then
                    Dim _P1 As Process = Process.Start(_Location)
                    If _P1 IsNot Nothing Then _P1.WaitForExit()
                    If _P1 Is Nothing OrElse _P1.HasExited Then
                        UpdateStatus("Viewed PDF At: " & Now.ToString)
                    End If
                ElseIf _Type = "XML" Then
                    ' Only AD04 is rendered. Its stylesheet is named after the event, so "AD04"
                    ' loads XSL_Folder + "AD04.xslt", and a Location of "C:\f\a.xml" writes the
                    ' page to "C:\f\a.html".
                    If dg_EventLog.CurrentRow.Cells("Event_Name").Value = "AD04" Then
                        Dim _XMLDoc As New Xml.XmlDocument
                        Dim _XSLFile As String = dg_EventLog.CurrentRow.Cells("Event_Name").Value + ".xslt"
                        Dim _XSLFull As String = General.CustomerGlobal.XSL_Folder + _XSLFile
                        Dim _Transform As New Xml.Xsl.XslCompiledTransform
                        Dim _Target As String = _Location.Replace(".xml", ".html")
                        _Transform.Load(_XSLFull)
                        _Transform.Transform(_Location, _Target)
                        Dim _P2 As Process = Process.Start(_Target)
                        If _P2 IsNot Nothing Then _P2.WaitForExit()
                        If _P2 Is Nothing OrElse _P2.HasExited Then
                            Try
                                MsgBox("Viewed XML At: " & Now.ToString)
                                UpdateStatus("Viewed XML At: " & Now.ToString)
                                ' The generated HTML is removed once the viewer has exited,
                                ' leaving only the original XML on disk.
                                System.IO.File.Delete(_Target)
                            Catch ex As Exception
                                Throw ex
                            End Try
                        End If
                    Else
                        Dim _P1 As Process = Process.Start(_Location)
                        If _P1 IsNot Nothing Then _P1.WaitForExit()
                        If _P1 Is Nothing OrElse _P1.HasExited Then
                            Try
                                UpdateStatus("Viewed XML At: " & Now.ToString)
                            Catch ex As Exception
                                Throw ex
                            End Try
                        End If
                    End If
                End If
            Catch ex As Exception
                ' Any failure in the branches above, including the rethrown inner errors, ends
                ' here as one generic message.
                MsgBox("Error: Cant open that file")
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Hands the current row's Id, comments and status to the frm_Comments dialog. After the dialog
    ''' closes, the edited memo and status are copied back into the grid cells.
    ''' </summary>
    Private Sub bt_AddComment_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bt_AddComment.Click
        With frm_Comments
            .Id = dg_EventLog.CurrentRow.Cells("Id").Value
            .MemoString = dg_EventLog.CurrentRow.Cells("Comments").Value
            .StatusString = dg_EventLog.CurrentRow.Cells("Event_Status").Value
            .lb_Title.Text = dg_EventLog.CurrentRow.Cells("Event_Name").Value + " - Add eFile Memo Data"
            .ShowDialog()
            dg_EventLog.CurrentRow.Cells("Comments").Value = .MemoString
            dg_EventLog.CurrentRow.Cells("Event_Status").Value = .StatusString
        End With
    End Sub

    Private Sub dg_EventLog_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg_EventLog.CellContentClick

    End Sub

    Private Sub bt_Delete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Delete.Click

    End Sub

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        ' The icon is set after InitializeComponent so it overrides whatever the designer
        ' assigned.
        Me.Icon = My.Resources.PracticeManager
    End Sub

    Enum Modes
        CURRENT_CLIENT = 0
        ALL_CIENTS = 1
    End Enum
    ''' <summary>
    ''' Defaults to single-client mode when the caller never sets Mode.
    ''' </summary>
    Private _Mode As Modes = Modes.CURRENT_CLIENT
    ''' <summary>
    ''' Exposed as String but stored as Modes. Values pass through Visual Basic's implicit
    ''' conversion, so callers must supply something convertible to the enum, such as
    ''' Modes.ALL_CIENTS or "1".
    ''' </summary>
    Public Property Mode() As String
        Get
            Return _Mode
        End Get
        Set(ByVal value As String)
            _Mode = value
        End Set
    End Property
End Class
