''' <summary>
''' A dialog for editing the joint shareholders linked to one officer of one company. On load, the
''' holders for CompanyID and OfficerKey are fetched into the list bound to the grid. Adding,
''' editing, picking through FrmSelection and removing all change only that in-memory list, and
''' removals of stored holders are queued. iSelectedRefno decides whether Add creates a holder or
''' edits one. Nothing reaches the store until the form closes, when FormClosing runs
''' Db_Save_JointShareNames once to insert, update and then delete. Callers then read JointChanged
''' and HasJointNames from the closed form.
''' </summary>
Public Class FrmJointShare

    ''' <summary>
    ''' These three flags are not used by this form itself; btn_JSHSelect_Click forwards them
    ''' unchanged to FrmSelection.
    ''' </summary>
    Private Is_Download As Boolean = False
    Private Is_Guarantee As Boolean = False
    Private Is_LLP As Boolean = False

    Public WriteOnly Property IsDownLoad As Boolean
        Set(value As Boolean)
            Is_Download = value
        End Set
    End Property

    Public WriteOnly Property IsGuarantee As Boolean
        Set(value As Boolean)
            Is_Guarantee = value
        End Set
    End Property

    Public WriteOnly Property IsLLP As Boolean
        Set(value As Boolean)
            Is_LLP = value
        End Set
    End Property

    Private bJointChanged As Boolean

    ''' <summary>
    ''' This turns True after any add, edit, pick, or removal of a stored holder, and turns False
    ''' again after a save that found a list. Callers can read it after the form has closed.
    ''' </summary>
    Public ReadOnly Property JointChanged As Boolean
        Get
            Return bJointChanged
        End Get
    End Property

    Private m_CompanyID As Long
    ''' <summary>
    ''' CompanyID is read only on load, to choose which holders are fetched.
    ''' </summary>
    Public Property CompanyID() As Long
        Get
            Return m_CompanyID
        End Get
        Set(value As Long)
            m_CompanyID = value
        End Set
    End Property

    Private m_PersonKey As Long
    Public Property PersonKey() As Long
        Get
            Return m_PersonKey
        End Get
        Set(value As Long)
            m_PersonKey = value
        End Set
    End Property

    Private m_OfficerKey As Long
    ''' <summary>
    ''' OfficerKey filters the holders fetched on load, becomes the member for new holders, and
    ''' fills any MemberNo of 0 at save time.
    ''' </summary>
    Public Property OfficerKey() As Long
        Get
            Return m_OfficerKey
        End Get
        Set(value As Long)
            m_OfficerKey = value
        End Set
    End Property

    ''' <summary>
    ''' This is true when the grid shows at least one joint holder. It can be read after close,
    ''' because the closed dialog keeps its grid.
    ''' </summary>
    ReadOnly Property HasJointNames() As Boolean
        Get
            Return grd_JointShareHolders.RowCount <> 0
        End Get

    End Property

#Region "Joint Share"
    ''' <summary>
    ''' lstDeleteList queues the RefNos of stored holders the user removed. dicDelete queues the
    ''' same RefNos paired with each one's member_no. Db_Save_JointShareNames replays one queue or
    ''' the other, depending on the registry setting.
    ''' </summary>
    Private lstDeleteList As New List(Of Integer)
    Private dicDelete As New Dictionary(Of Integer, Integer)
    ''' <summary>
    ''' A value of 0 means no stored holder is being edited, so the next Add appends a new one.
    ''' </summary>
    Private iSelectedRefno As Integer

    ''' <summary>
    ''' This is the store used for the load, and for every insert, update and delete at save time.
    ''' </summary>
    Private oClientStoreBll As New ClientManager_BLL.ClientStoreBLL
    Private oCVOfficersBLL As New ClientManager_BLL.CVOfficersBLL

    Private Sub btn_AddJointName_Click(sender As System.Object, e As System.EventArgs) Handles btn_AddJointName.Click
        Dim sBuilder As New System.Text.StringBuilder
        ' Only the surname is required, or the company name when Corporate is ticked. If it is
        ' empty, the message reads "Please supply Surname", a line break, then "for the joint
        ' shareholder!", and nothing changes.
        If String.IsNullOrEmpty(tb_ShareHolderName.Text) Then
            If cb_Corp.Checked = False Then
                sBuilder.Append("Surname " & vbCrLf)
            Else
                sBuilder.Append("Company Name " & vbCrLf)
            End If
        End If
        If sBuilder.ToString.Length <> 0 Then
            sBuilder.Insert(0, "Please supply ")
            sBuilder.Append("for the joint shareholder!")
            MsgBox(sBuilder.ToString, MsgBoxStyle.Information, "Joint Shareholdings")
            sBuilder = Nothing
            Exit Sub
        End If
        Try
            ' The grid is bound straight to this list, so the grid is updated by changing list
            ' items and then calling Refetch.
            Dim LL = CType(grd_JointShareHolders.DataSource, List(Of ClientManager_BLL.JointShareHolder))
            Dim JSH As ClientManager_BLL.JointShareHolder
            If iSelectedRefno = 0 Then
                ' An empty FK box gives FKRefNo 0. The new holder lives only in the list until
                ' Db_Save_JointShareNames inserts it on close.
                JSH = New ClientManager_BLL.JointShareHolder(0, General_SelectedClient.RefNo, OfficerKey, tb_ShareHolderForeName.Text, tb_ShareHolderName.Text, cb_Corp.Checked, IIf(String.IsNullOrEmpty(tb_JSH_FK_Refno.Text), 0, tb_JSH_FK_Refno.Text), "", "", "", False)
                LL.Add(JSH)
                grd_JointShareHolders.Refetch()
                ' The last row is selected so the holder just appended is the one shown.
                Dim iCount As Integer = grd_JointShareHolders.RowCount - 1
                grd_JointShareHolders.Row = iCount
            Else
                ' Editing changes the list item in place. Since the holder keeps its RefNo, the
                ' save updates it rather than inserting it.
                JSH = LL.Find(Function(f) f.RefNo = iSelectedRefno)
                JSH.Forename = tb_ShareHolderForeName.Text
                JSH.Surname = tb_ShareHolderName.Text
                JSH.Corporate = cb_Corp.Checked
                JSH.FKRefNo = IIf(String.IsNullOrEmpty(tb_JSH_FK_Refno.Text), 0, tb_JSH_FK_Refno.Text)
            End If
            ' The editor is cleared and iSelectedRefno is reset, so the next Add appends. The
            ' second Refetch shows in-place edits in the grid.
            InitJSH()
            iSelectedRefno = 0
            bJointChanged = True
            grd_JointShareHolders.Refetch()
            LL = Nothing
            JSH = Nothing
        Catch ex As Exception
            Throw New Exception("Save Joint Name To Grid", ex)
        End Try
    End Sub

    Private Sub grd_JointShareHolders_Click(sender As System.Object, e As System.EventArgs) Handles grd_JointShareHolders.Click
        Try
            If grd_JointShareHolders.RowCount <> 0 Then
                ' The current row is copied into the editor. The RefNo read below makes the next
                ' Add edit this holder.
                cb_Corp.Checked = grd_JointShareHolders.CurrentRow.Cells("Corporate").Value
                tb_ShareHolderName.Text = grd_JointShareHolders.CurrentRow.Cells("Surname").Value
                tb_ShareHolderForeName.Text = grd_JointShareHolders.CurrentRow.Cells("Forename").Value
                tb_JSH_FK_Refno.Text = grd_JointShareHolders.CurrentRow.Cells("FKRefNo").Value
                iSelectedRefno = grd_JointShareHolders.CurrentRow.Cells("RefNo").Value
                ' Val turns empty or non-numeric text into 0. A holder with a non-zero FKRefNo has
                ' its name fields and Add locked, so it can only be cleared or removed.
                If Val(tb_JSH_FK_Refno.Text) = 0 Then
                    InitJSHGridNorm()
                Else
                    InitJSHGridFK()
                End If
            End If
        Catch ex As Exception
            Throw New Exception("Joint Shareholder Grid Select", ex)
        End Try
    End Sub

    Private Sub btn_ClearJointName_Click(sender As System.Object, e As System.EventArgs) Handles btn_ClearJointName.Click
        ' This abandons any edit; with iSelectedRefno back at 0, the next Add appends.
        InitJSH()
        iSelectedRefno = 0
    End Sub

    Private Sub btn_JSHSelect_Click(sender As System.Object, e As System.EventArgs) Handles btn_JSHSelect.Click
        Dim objfrmSelection As New FrmSelection
        Try
            With objfrmSelection
                .Is_Download = Is_Download
                .Is_Guarantee = Is_Guarantee
                .Is_LLP = Is_LLP
                .Mode = FrmSelection.Modes.JOINT_SHAREHOLDER
                ' Holders already linked by FKRefNo are passed as a comma list, so the selection
                ' form can leave them out.
                .ExcludeSH = Create_Used_JSH(CType(grd_JointShareHolders.DataSource, List(Of ClientManager_BLL.JointShareHolder)))
                .ShowDialog()
                ' Nothing changes if the selection form closes without a choice.
                If .SelectedShareHolder IsNot Nothing Then
                    Dim LL As List(Of ClientManager_BLL.JointShareHolder)
                    ' A form that loaded with no list gets a new list bound to the grid, so the
                    ' picked holder has somewhere to go.
                    If grd_JointShareHolders.DataSource Is Nothing Then
                        LL = New List(Of ClientManager_BLL.JointShareHolder)
                        grd_JointShareHolders.DataSource = LL
                        grd_JointShareHolders.Refetch()
                    Else
                        LL = CType(grd_JointShareHolders.DataSource, List(Of ClientManager_BLL.JointShareHolder))
                    End If
                    Dim JSH As ClientManager_BLL.JointShareHolder = .SelectedShareHolder
                    LL.Add(JSH)
                    grd_JointShareHolders.Refetch()
                    Dim iCount As Integer = grd_JointShareHolders.RowCount - 1
                    grd_JointShareHolders.Row = iCount
                    .Close()
                    InitJSH()
                    ' The picked holder's RefNo becomes the selection, so a later Add edits it
                    ' rather than appending.
                    iSelectedRefno = JSH.RefNo
                    bJointChanged = True
                End If
            End With
        Catch ex As Exception
            ' Unlike the other handlers, this one shows errors instead of rethrowing them. Finally
            ' disposes the selection form on both paths.
            MsgBox("Select Existing" & ex.Message, MsgBoxStyle.OkOnly, "Error")
        Finally
            If objfrmSelection IsNot Nothing Then
                objfrmSelection.Dispose()
                objfrmSelection = Nothing
            End If
        End Try
    End Sub

    Private Sub btn_RemoveJointName_Click(sender As System.Object, e As System.EventArgs) Handles btn_RemoveJointName.Click
        Try
            ' The grid is disabled while the row is removed and re-enabled at the end, so the
            ' current row cannot change midway.
            grd_JointShareHolders.Enabled = False
            If grd_JointShareHolders.RowCount <> 0 Then
                If grd_JointShareHolders.CurrentRow IsNot Nothing Then
                    ' The registry value pmdebugsharesfix (default 0) picks the branch. With 1,
                    ' each removal is also recorded in dicDelete with its member number, and the
                    ' save reads the same setting.
                    If GetSetting("cm+", "controls", "pmdebugsharesfix", 0) = 1 Then
                        ' Removal is skipped when the current iSelectedRefno is already a key in
                        ' dicDelete.
                        If Not dicDelete.Keys.Contains(iSelectedRefno) Then
                            If MsgBox("Delete " & Trim(grd_JointShareHolders.CurrentRow.Cells("Forename").Value & " " & grd_JointShareHolders.CurrentRow.Cells("Surname").Value) & " from the Joint Shareholders?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Delete") = MsgBoxResult.No Then
                                'Do nothing.
                            Else
                                ' member_no is read before the row is removed from the list, while
                                ' the row still exists.
                                Dim iMemberNo As Integer = grd_JointShareHolders.CurrentRow.Cells("member_no").Value 'GET THE MEMBER_NO IE. OFFICER LINKED TO THIS JOINT ENTITY
                                Dim LL As List(Of ClientManager_BLL.JointShareHolder) = grd_JointShareHolders.DataSource
                                iSelectedRefno = grd_JointShareHolders.CurrentRow.Cells("RefNo").Value
                                ' Rows not yet stored all have RefNo 0, so the current row's own
                                ' holder is removed, not every row with its RefNo.
                                LL.Remove(grd_JointShareHolders.CurrentRow.DataRow)
                                grd_JointShareHolders.Refetch()

                                ' Only stored holders (non-zero RefNo) are queued and mark the
                                ' form changed. An unsaved holder just leaves the list, and
                                ' nothing is written for it.
                                If iSelectedRefno <> 0 Then
                                    lstDeleteList.Add(iSelectedRefno)
                                    dicDelete.Add(iSelectedRefno, iMemberNo)
                                    bJointChanged = True
                                End If
                                If LL.Count <> 0 Then
                                    InitJSH()
                                    grd_JointShareHolders.MoveToRowIndex(0)
                                    ' After a removal, the first row becomes current, and the next
                                    ' Delete acts on it. The fields are empty, so Add adds a new
                                    ' holder.
                                    iSelectedRefno = 0
                                Else
                                    ' With the list empty, there is nothing left to remove.
                                    btn_RemoveJointName.Enabled = False
                                    iSelectedRefno = 0
                                End If
                            End If
                        End If
                    Else
                        ' This branch takes the same steps, but removals are queued by RefNo
                        ' alone, so the member_no read below goes nowhere.
                        If Not lstDeleteList.Contains(iSelectedRefno) Then
                            If MsgBox("Delete " & Trim(grd_JointShareHolders.CurrentRow.Cells("Forename").Value & " " & grd_JointShareHolders.CurrentRow.Cells("Surname").Value) & " from the Joint Shareholders?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Delete") = MsgBoxResult.No Then
                                'Do nothing.
                            Else
                                Dim iMemberNo As Integer = grd_JointShareHolders.CurrentRow.Cells("member_no").Value 'GET THE MEMBER_NO IE. OFFICER LINKED TO THIS JOINT ENTITY
                                Dim LL As List(Of ClientManager_BLL.JointShareHolder) = grd_JointShareHolders.DataSource
                                iSelectedRefno = grd_JointShareHolders.CurrentRow.Cells("RefNo").Value
                                LL.Remove(grd_JointShareHolders.CurrentRow.DataRow)
                                grd_JointShareHolders.Refetch()

                                If iSelectedRefno <> 0 Then
                                    lstDeleteList.Add(iSelectedRefno)
                                    bJointChanged = True
                                End If
                                If LL.Count <> 0 Then
                                    InitJSH()
                                    grd_JointShareHolders.MoveToRowIndex(0)
                                    iSelectedRefno = 0
                                Else
                                    btn_RemoveJointName.Enabled = False
                                    iSelectedRefno = 0
                                End If
                            End If
                        End If
                    End If
                End If
            End If
            grd_JointShareHolders.Enabled = True
        Catch ex As Exception
            Throw New Exception("Remove Joint Shareholder", ex)
        End Try
    End Sub

    ''' <summary>
    ''' This builds a comma list of the non-zero FKRefNo values. For FKRefNos 5, 0, 7 it gives
    ''' "5,7"; a Nothing or empty list gives "". On error it shows a message and returns whatever
    ''' was built so far.
    ''' </summary>
    Private Function Create_Used_JSH(TheList As List(Of ClientManager_BLL.JointShareHolder)) As String
        Dim sBuilder As New System.Text.StringBuilder
        Try
            Dim L As Long = 0
            If TheList IsNot Nothing Then
                If TheList.Count > 0 Then
                    While L <= (TheList.Count - 1)
                        If TheList(L).FKRefNo <> 0 Then
                            sBuilder.Append(TheList(L).FKRefNo.ToString)
                            If L < (TheList.Count - 1) Then
                                sBuilder.Append(",")
                            End If
                        End If
                        L = L + 1
                    End While
                End If
            End If
        Catch ex As Exception
            MsgBox("Create_Used_JSH " & ex.Message, MsgBoxStyle.OkOnly, "Error")
        End Try
        Return sBuilder.ToString
    End Function

    ''' <summary>
    ''' This resets the editor to a blank, editable, non-corporate holder with FK "0". Remove stays
    ''' enabled only while the grid has rows.
    ''' </summary>
    Private Sub InitJSH()
        cb_Corp.Checked = False
        cb_Corp.Enabled = True
        tb_ShareHolderForeName.Text = ""
        tb_ShareHolderForeName.Enabled = True
        lblSHForename.Enabled = True
        tb_ShareHolderName.Text = ""
        tb_ShareHolderName.Enabled = True
        lblJSurname.Enabled = True
        tb_JSH_FK_Refno.Text = "0"
        btn_AddJointName.Enabled = True
        btn_ClearJointName.Enabled = True
        If grd_JointShareHolders.RowCount <> 0 Then
            btn_RemoveJointName.Enabled = True
        Else
            btn_RemoveJointName.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' This unlocks the editor for a holder with no FK link, keeping the values just copied from
    ''' the row.
    ''' </summary>
    Private Sub InitJSHGridNorm()
        cb_Corp.Enabled = True
        tb_ShareHolderForeName.Enabled = True
        lblSHForename.Enabled = True
        tb_ShareHolderName.Enabled = True
        lblJSurname.Enabled = True
        btn_AddJointName.Enabled = True
        btn_ClearJointName.Enabled = True
        btn_RemoveJointName.Enabled = True
    End Sub

    ''' <summary>
    ''' This locks the name fields and Add for an FK-linked holder. Clear stays enabled to unlock
    ''' the editor, and Remove stays enabled to drop the holder.
    ''' </summary>
    Private Sub InitJSHGridFK()
        cb_Corp.Enabled = False
        tb_ShareHolderForeName.Enabled = False
        lblSHForename.Enabled = False
        tb_ShareHolderName.Enabled = False
        lblJSurname.Enabled = False
        btn_AddJointName.Enabled = False
        btn_ClearJointName.Enabled = True
        btn_RemoveJointName.Enabled = True
    End Sub

    Private Function JointShareHoldingsHasRows() As Boolean
        Dim bResult As Boolean = False
        If grd_JointShareHolders.RowCount > 0 Then bResult = True
        Return bResult
    End Function

    ''' <summary>
    ''' This writes the whole in-memory list and the delete queue to the store. It is called only
    ''' from FormClosing.
    ''' </summary>
    Private Sub Db_Save_JointShareNames()
        Try
            Me.SuspendLayout()
            Dim LL As List(Of ClientManager_BLL.JointShareHolder) = CType(grd_JointShareHolders.DataSource, List(Of ClientManager_BLL.JointShareHolder))
            If LL IsNot Nothing Then
                For Each JSH As ClientManager_BLL.JointShareHolder In LL
                    Dim iMemberNo As Long = JSH.MemberNo
                    ' A MemberNo of 0 is filled with OfficerKey before writing, which ties holders
                    ' added here or picked without one to this officer.
                    If String.IsNullOrEmpty(iMemberNo.ToString) OrElse JSH.MemberNo = 0 Then
                        JSH.MemberNo = OfficerKey
                    End If
                    ' RefNo 0 marks a holder never stored, so it is inserted. Every other holder
                    ' is updated, whether it changed or not.
                    If JSH.RefNo = 0 Then
                        oClientStoreBll.Insert_Joint_ShareHolderNames(JSH.CompanyNo, JSH.MemberNo, JSH.Forename, JSH.Surname, JSH.Corporate, JSH.FKRefNo)
                    Else
                        oClientStoreBll.Update_Joint_ShareHolderNames(JSH.RefNo, JSH.Forename, JSH.Surname, JSH.Corporate, JSH.FKRefNo)
                    End If
                Next
                ' Deletes run after the inserts and updates, from whichever queue the same
                ' registry setting filled in the remove handler.
                If GetSetting("cm+", "controls", "pmdebugsharesfix", 0) = 1 Then
                    For Each KVP As KeyValuePair(Of Integer, Integer) In dicDelete
                        oClientStoreBll.Delete_Joint_ShareholderName(KVP.Key, KVP.Value)
                    Next
                Else
                    For Each iRefno As Integer In lstDeleteList
                        oClientStoreBll.Delete_Joint_ShareholderName(iRefno)
                    Next
                End If
                ' This is reached only when a list exists. With no list, nothing is written, the
                ' queues included, and JointChanged keeps its value.
                bJointChanged = False
            End If
        Catch ex As Exception
            Throw New Exception("Save Joint Share Names", ex)
        Finally
            ' Layout is resumed in Finally, so it happens even when the save throws.
            Me.ResumeLayout()
        End Try
    End Sub

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim LL As New List(Of ClientManager_BLL.JointShareHolder)
        ' CompanyID and OfficerKey must be set before the form loads, because they select the
        ' holders fetched here.
        grd_JointShareHolders.DataSource = oClientStoreBll.Get_Joint_ShareHolderNames_List(m_CompanyID, m_OfficerKey)
        grd_JointShareHolders.Refetch()
        If grd_JointShareHolders.DataSource IsNot Nothing Then
            Dim LLL As List(Of ClientManager_BLL.JointShareHolder) = CType(grd_JointShareHolders.DataSource, List(Of ClientManager_BLL.JointShareHolder))
            If LLL.Count > 0 Then
                grd_JointShareHolders.MoveFirst()
                ' When there are rows, the first one is made current so that Delete has a target
                ' straight away. The fields stay empty, so Add adds a new holder until a row is
                ' clicked.
                iSelectedRefno = 0
                btn_RemoveJointName.Enabled = True
            Else
                btn_RemoveJointName.Enabled = False
            End If
        Else
            ' With no list bound, Remove is disabled. Add cannot append to a missing list; picking
            ' through FrmSelection creates one.
            btn_RemoveJointName.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' The first close saves the changes; the closed dialog keeps its grid, so the caller can still
    ''' read JointChanged and HasJointNames. bHide lets the caller's Close go through without a
    ''' second save. Closing by any route, including the title bar, saves. (Cancelled and hidden
    ''' instead, the dialog stayed modal under Mono and the holder's form could not be used.)
    ''' </summary>
    Private Sub Form1_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Db_Save_JointShareNames rethrows its errors wrapped. Since bHide is set only after it
        ' returns, a failed save leaves bHide False, and the next close tries the save again.
        If bHide = False Then
            Db_Save_JointShareNames()
            bHide = True
        End If
    End Sub

#End Region

    ''' <summary>
    ''' The first successful FormClosing sets this, so later closes of the same instance skip the
    ''' save.
    ''' </summary>
    Private bHide As Boolean = False

    Private Sub grd_JointShareHolders_FormattingRow_1(sender As Object, e As Janus.Windows.GridEX.RowLoadEventArgs) Handles grd_JointShareHolders.FormattingRow

    End Sub

    Public Sub New()
        InitializeComponent()
        ' The icon is set after InitializeComponent, once the designer has built the form.
        Me.Icon = My.Resources.PracticeManager
    End Sub

    Private Sub btn_Close_Click(sender As Object, e As EventArgs) Handles btn_Close.Click
        ' Close raises FormClosing, which performs the save; the title-bar close takes the same
        ' route.
        Me.Close()
    End Sub


End Class
