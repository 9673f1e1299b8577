' Lets the user enter or edit one share lot for the selected client's member: an allocation, a
' transfer to or from another holder, or a brought-forward balance. On load it fills the
' share-class and holder drop-downs. When lRefno names an existing lot, LoadData fills the
' controls and keeps the loaded record in dOrgDataClass, which CheckforChanges compares against
' when the form closes. Saving runs ValidateBeforeSave, Totals and SaveInformation. An allocation
' or brought-forward lot is written by the parameterless SaveData, while a transfer is written as
' two lots, one positive and one negated, each pointing at the other's refno. UiType values are
' used as 0 allocation, 1 transfer and 2 brought forward.
Imports ClientManager_BLL
Public Class FrmShareAllocation
    Inherits System.Windows.Forms.Form
#Region " Variables "
    ''' <summary>
    ''' Business object through which every read and write of share classes, holders and lots in
    ''' this form goes.
    ''' </summary>
    Dim oshareallocation As New ClsAllocationofShares
    ''' <summary>
    ''' Nothing for a new lot until a save sets it; LoadData and the parameterless SaveData both
    ''' replace it.
    ''' </summary>
    Dim dOrgDataClass As ClsShareAllocated.ShareAllotted        'Used to Save the oringinal data in the class for comparison - for checking for changes
    ''' <summary>
    ''' True when the loaded transfer lot is the positive ("from") side. SaveInformation passes it
    ''' as bReverse for the linked holder's lot and its negation for this member's lot. It starts
    ''' False, so on a new transfer this member's lot is stored negated and the chosen holder's lot
    ''' positive.
    ''' </summary>
    Dim bDirection As Boolean
    ''' <summary>
    ''' Refno of the other lot of a transfer; -1 until LoadData reads it or SaveInformation inserts
    ''' that lot.
    ''' </summary>
    Dim lLinkRefno As Long = -1
    Dim _lClientId As Long = -1
    ''' <summary>
    ''' -1 marks a new lot: SaveData inserts it and replaces the value with the new refno.
    ''' </summary>
    Dim _lRefno As Long = -1
    Dim _lMember As Long = -1
    ''' <summary>
    ''' Shares key of this member's holding, passed to GetShareMembersfortransfer and saved as
    ''' Officer_No; LoadData replaces it with the stored value, using 0 when that is DBNull.
    ''' </summary>
    Dim m_lOfficer As Long = 0
    Dim m_Joint As Boolean
    ''' <summary>
    ''' Opposite lot of a loaded transfer, read only to find its holder in the drop-down.
    ''' </summary>
    Dim oOtherTransfer As ClsShareAllocated.ShareAllotted
#End Region
#Region "Properties "
    ''' <summary>
    ''' Initializeform overwrites this with the globally selected client's refno, whatever the
    ''' caller set.
    ''' </summary>
    Public Property lClientId() As Long
        Get
            Return _lClientId
        End Get
        Set(ByVal value As Long)
            _lClientId = value
        End Set
    End Property
    ''' <summary>
    ''' Set by the caller before showing the form to edit an existing lot; left at -1 for a new one.
    ''' </summary>
    Public Property lRefno() As Long
        Get
            Return _lRefno
        End Get
        Set(ByVal value As Long)
            _lRefno = value
        End Set
    End Property
    ''' <summary>
    ''' Member who owns the lot; also sent to GetShareMembersfortransfer when the holder list is
    ''' built.
    ''' </summary>
    Public Property lMember() As Long
        Get
            Return _lMember
        End Get
        Set(ByVal value As Long)
            _lMember = value
        End Set
    End Property
    ''' <summary>
    ''' Must be set before load, because LoadMembers reads it when building the holder list.
    ''' </summary>
    Public Property lOfficerNo() As Long
        Get
            Return m_lOfficer
        End Get
        Set(ByVal value As Long)
            m_lOfficer = value
        End Set
    End Property
    Public Property JointShareHolding() As Boolean
        Get
            Return m_Joint
        End Get
        Set(ByVal value As Boolean)
            m_Joint = value
        End Set
    End Property
#End Region
#Region " Form Methods "
    Public Sub New()
        InitializeComponent()
        Icon = My.Resources.PracticeManager
    End Sub
    Private Sub bt_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Close.Click
        Close()
    End Sub
    ''' <summary>
    ''' The share classes are loaded before Initializeform, so that LoadData can set
    ''' mShareType.Value to a class already in the list.
    ''' </summary>
    Private Sub FrmShareAllocation_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CenterToScreen()
        PopulateSharelist()
        Initializeform()
    End Sub
    ''' <summary>
    ''' Members are loaded before LoadData because, for a transfer, LoadData selects the matching
    ''' row in mShareholders.
    ''' </summary>
    Public Sub Initializeform()
        Me.lClientId = General_SelectedClient.RefNo
        LoadMembers()
        If lRefno <> -1 Then
            LoadData()
            ' An empty date or 1/1/1700, the value the save methods write for "no date", disables
            ' the date picker and leaves it empty.
            If cbDate.IsNullDate = True OrElse Date.Compare(cbDate.Value, #1/1/1700#) = 0 Then
                Label2.Enabled = False
                cbDate.IsNullDate = True
                cbDate.Enabled = False
            Else
                Label2.Enabled = True
                cbDate.Enabled = True
            End If
        Else
            ' New lot: the label matches bDirection's default of False, where this member gives
            ' shares to the chosen holder.
            lblShareHolder.Text = " to shareholder :"
        End If

    End Sub
    ''' <summary>
    ''' When the client has no share classes, the class picker is hidden and lnkNoShares is shown so
    ''' the user can create one.
    ''' </summary>
    Public Sub PopulateSharelist()
        Dim dt As DataTable
        Dim dRow As DataRow

        Try
            dt = oshareallocation.getShareCapitalDetailsByClient(lClientId, False)
            If dt.Rows.Count <> 0 Then
                mShareType.Visible = True
                lblShareType.Visible = True
                ' Cleared first because this also runs again after a class is created from the
                ' link.
                mShareType.Clear()

                mShareType.DropDownList.Columns(3).Caption = "Authorised"
                mShareType.DropDownList.Columns(4).Caption = "Allotted"

                For Each dRow In dt.Rows
                    ' Row columns 0, 1, 2, 3 and 6 fill the drop-down's five columns, so columns 3
                    ' and 4 show the authorised and allotted figures.
                    mShareType.DropDownList.AddItem(dRow.Item(0), dRow.Item(1), dRow.Item(2), dRow.Item(3), dRow.Item(6))
                Next
                mShareType.DropDownList.Columns(0).Visible = False
                mShareType.ValueMember = "Refno"
                mShareType.DisplayMember = "Class"
                mShareType.SelectedIndex = 0
                ' Column 2 holds a class code; the value list shows "0" as Ordinary and "1" as
                ' Preference.
                mShareType.DropDownList.Columns(2).HasValueList = True
                mShareType.DropDownList.Columns(2).ValueList.Add("0", "Ordinary")
                mShareType.DropDownList.Columns(2).ValueList.Add("1", "Preference")
                UiType.SelectedIndex = 0
                lnkNoShares.Visible = False
            Else
                mShareType.Visible = False
                lblShareType.Visible = False
                lnkNoShares.Visible = True
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Fills the controls from the stored lot lRefno and locks UiType, so an existing lot cannot
    ''' change its method here.
    ''' </summary>
    Public Sub LoadData()

        Dim dRow As ClsShareAllocated.ShareAllotted

        dRow = oshareallocation.GetExisitingAllocationbyRefno(Me.lRefno)
        UiType.Enabled = False

        With dRow
            'set the type
            txtNoofShares.Text = .NumberofShares
            mShareType.Value = .ltype
            ' A DateAllocated of 1/1/1700, of 11/11/1918 or null counts as no allocation date, and
            ' the brought-forward date is shown instead. The transfer overloads of SaveData store
            ' a brought-forward lot's date only in BroughtForwardAllocatedDate.
            If Date.Compare(.DateAllocated, CDate("01/01/1700")) = 0 OrElse Date.Compare(.DateAllocated, CDate("11/11/1918")) = 0 OrElse .isDateAllocatedNull = True Then

                If Date.Compare(.BroughtForwardAllocatedDate, CDate("01/01/1700")) = 0 Then
                    cbDate.IsNullDate = True
                ElseIf Date.Compare(.BroughtForwardAllocatedDate, Today) = 0 Then
                    cbDate.Text = Today
                Else
                    cbDate.Value = .BroughtForwardAllocatedDate
                End If
            ElseIf Date.Compare(.DateAllocated, Today) = 0 Then
                cbDate.Text = Today
            Else
                cbDate.Value = .DateAllocated
            End If

            ' The paid date follows the same rule: 1/1/1700 or null leaves the picker empty.
            If Date.Compare(.DatePaid, CDate("01/01/1700")) = 0 OrElse .isDatePaidNull = True Then
                cbDatePaid.IsNullDate = True
            ElseIf Date.Compare(.DatePaid, Today) = 0 Then
                cbDatePaid.Text = Today
            Else
                cbDatePaid.Value = .DatePaid
            End If

            ' Transfers and brought-forward lots show absolute values because one side of a
            ' transfer is stored negated: a stored -100 shares displays as 100. Allocations are
            ' shown as stored, so a negative allocation stays negative.
            If .lMethod <> 0 Then
                TxtTotalPaid.Value = Math.Abs(.TotalPaid)
                txtAmountPayable.Value = Math.Abs(.AmountPayable)
                TxtTotalPayable.Value = Math.Abs(.TotalPayable)
                txtNoofShares.Value = Math.Abs(.NumberofShares)
            Else
                TxtTotalPaid.Value = .TotalPaid
                txtAmountPayable.Value = .AmountPayable
                TxtTotalPayable.Value = .TotalPayable
                txtNoofShares.Value = .NumberofShares
            End If
            UiType.SelectedValue = .lMethod

            If .lMethod = 1 Then 'if we are a transfer lookup the other side of the transfer
                ' The holder row is matched on both refno and shareskey of the opposite lot, since
                ' one member can appear in several rows with different holdings. The match sets
                ' mShareholders.Value to that row's ddIndex.
                oOtherTransfer = oshareallocation.GetExisitingAllocationbyRefno(dRow.lLinkRefno)

                For Each oRow As Janus.Windows.GridEX.GridEXRow In CType(mShareholders.DropDownList, Janus.Windows.GridEX.GridEX).GetRows
                    If oRow.Cells("refno").Value = oOtherTransfer.MemberNo And oRow.Cells("shareskey").Value = oOtherTransfer.Officer_No Then
                        mShareholders.Value = oRow.Cells("ddIndex").Value
                    End If
                Next
                ' bFrom is True only on the positive side written by SaveData. Setting bDirection
                ' here makes a re-save keep each lot's sign: this member's lot gets Not
                ' bDirection, and the linked lot gets bDirection.
                If .bFrom = True Then
                    lblShareHolder.Text = " from shareholder :"
                    bDirection = True
                Else
                    lblShareHolder.Text = " to shareholder :"
                    bDirection = False
                End If
            Else
                ' For non-transfers the first holder is preselected so the hidden picker always
                ' has a selected row.
                If CType(mShareholders.DropDownList, Janus.Windows.GridEX.GridEX).RecordCount > 0 Then
                    mShareholders.SelectedIndex = 0
                End If
            End If

            lLinkRefno = .lLinkRefno
            ' DBNull from the stored lot falls back to shares key 0 and a non-joint holding.
            m_lOfficer = IIf(IsDBNull(.Officer_No), 0, .Officer_No)
            m_Joint = IIf(IsDBNull(.JointShareHolding), False, .JointShareHolding)
        End With

        ' Baseline for CheckforChanges; it holds the stored, signed values, not the absolute ones
        ' displayed.
        dOrgDataClass = dRow
    End Sub
    ''' <summary>
    ''' Builds the holder drop-down for transfers. Each row gets a running index (lCount) as its
    ''' value member, so a holder is picked by position, while the hidden refno and shares-key
    ''' columns carry its identity.
    ''' </summary>
    Public Sub LoadMembers()

        Dim dt As DataTable
        Dim dRow As DataRow
        Dim sType As String
        Dim lCount As Integer = 0

        dt = oshareallocation.GetShareMembersfortransfer(lClientId, lMember, m_lOfficer)

        With mShareholders
            'set up and populate the directors with shares
            If dt.Rows.Count > 0 Then
                For Each dRow In dt.Rows
                    ' The label is "Joint Holding" for joint rows, "Shareholder" when the officer
                    ' type is "other" in any letter case, and the officer type name otherwise.
                    If dRow.Item("JointShareHolding") = 1 Then
                        sType = "Joint Holding"
                    ElseIf dRow.Item("OfficerTypeName").ToString.ToLower = "other" Then
                        sType = "Shareholder"
                    Else
                        sType = dRow.Item("OfficerTypeName")
                    End If


                    ' JointSH is stored as "Yes" or an empty string, which SaveInformation turns
                    ' back into a Boolean.
                    .DropDownList.AddItem(lCount, IIf(dRow.Item("JointShareHolding") = 0, "", "Yes"), dRow.Item("OfficerRefNo"), sType, dRow.Item("CLIENTID"), dRow.Item("Name"), dRow.Item("Officer_No"))
                    lCount += 1
                Next
                .DropDownList.Columns("ddIndex").Visible = False
                .DropDownList.Columns("OfficerType").Width = 75
                .DropDownList.Columns("CLIENTID").Width = 75
                .DropDownList.Columns("JointSH").Visible = False
                .DropDownList.Columns("RefNo").Visible = False
                .DropDownList.Columns("SharesKey").Visible = False

                .ValueMember = "ddIndex"
                .DisplayMember = "Name"
                .SelectedIndex = 0
                ' Moves the grid's current row to the first holder so that it matches
                ' SelectedIndex 0.
                CType(mShareholders.DropDownList, Janus.Windows.GridEX.GridEX).Row = 0
            Else
                ' With no holders returned, UiType's item at index 1 is removed, and the holder
                ' list stays empty.
                UiType.Items.RemoveAt(1)
            End If
        End With

    End Sub
    Public Sub SaveData() 'Used when the form is used as a data entry on its own
        Dim dRow As New ClsShareAllocated.ShareAllotted

        With dRow
            ' The count is set from the text, then set again from the numeric Value further down.
            .NumberofShares = txtNoofShares.Text
            .ltype = mShareType.Value

            ' A brought-forward lot gets the same date in both date fields, with 1/1/1700 when no
            ' date is entered. Other methods keep the brought-forward field at 1/1/1700.
            If UiType.SelectedValue = 2 Then 'Brought Forward
                If cbDate.IsNullDate = True Then
                    .BroughtForwardAllocatedDate = CDate("01/01/1700")
                Else
                    .BroughtForwardAllocatedDate = cbDate.Value
                End If

                .DateAllocated = .BroughtForwardAllocatedDate
            ElseIf cbDate.IsNullDate = True Then
                .DateAllocated = CDate("01/01/1700")
                .BroughtForwardAllocatedDate = CDate("01/01/1700")
            Else
                .DateAllocated = cbDate.Value
                .BroughtForwardAllocatedDate = CDate("01/01/1700")
            End If

            ' 1/1/1700 stands for "not paid"; LoadData and CheckforChanges read it back as an
            ' empty date.
            If cbDatePaid.IsNullDate = True Then
                .DatePaid = CDate("01/01/1700")
            Else
                .DatePaid = cbDatePaid.Value
            End If


            ' Values are stored exactly as entered, signs included; only the transfer overloads
            ' negate.
            .TotalPaid = TxtTotalPaid.Value
            .TotalPayable = TxtTotalPayable.Value
            .NumberofShares = txtNoofShares.Value
            .AmountPayable = txtAmountPayable.Value
            .lMethod = UiType.SelectedValue

            .MemberNo = lMember
            .ClientNo = lClientId
            ' The lot carries the holding's shares key, as a transfer's lots do: the holder's Shares grid
            ' reads his lots by that key (with 0 the new lot did not show until the holder was saved again).
            .Officer_No = m_lOfficer

            .JointShareHolding = m_Joint


        End With

        ' The refno returned by the insert is kept, so a second save of the same form updates the
        ' row instead of adding a duplicate.
        If Me.lRefno = -1 Then
            lRefno = oshareallocation.InsertShareAllocationDetails(dRow)
        Else
            oshareallocation.UpdateShareAllocationDetailsByRefno(dRow, Me.lRefno)
        End If
        ' Resets the baseline so the Close that follows does not report unsaved changes.
        dOrgDataClass = dRow

    End Sub

    ''' <summary>
    ''' Writes one side of a new transfer before the other side exists, so lLinkRefno is stored as
    ''' 0. SaveInformation later rewrites this lot with the six-argument overload to add the link.
    ''' </summary>
    Public Function SaveData(ByVal bReverse As Boolean, ByVal lSaveID As Long, ByVal lMemberNo As Long, ByVal lShareskey As Long, ByVal bJoint As Boolean) As Long 'Used when the form is used as a sub form for a transfer
        Dim dRow As New ClsShareAllocated.ShareAllotted

        With dRow
            .NumberofShares = txtNoofShares.Text
            .ltype = mShareType.Value

            ' Unlike the parameterless overload, a brought-forward lot here stores 1/1/1700 in
            ' DateAllocated and keeps the date only in BroughtForwardAllocatedDate.
            If UiType.SelectedValue = 2 Then 'Brought Forward
                .DateAllocated = CDate("01/01/1700")
                If cbDate.IsNullDate = True Then
                    .BroughtForwardAllocatedDate = CDate("01/01/1700")
                Else
                    .BroughtForwardAllocatedDate = cbDate.Value
                End If
            ElseIf cbDate.IsNullDate = True Then
                .DateAllocated = CDate("01/01/1700")
                .BroughtForwardAllocatedDate = CDate("01/01/1700")
            Else
                .DateAllocated = cbDate.Value
                .BroughtForwardAllocatedDate = CDate("01/01/1700")
            End If


            If cbDatePaid.IsNullDate = True Then
                .DatePaid = CDate("01/01/1700")
            Else
                .DatePaid = cbDatePaid.Value
            End If

            ' bReverse selects the sign. For example, 100 shares at 2.00 payable each, 200 in
            ' total: False stores 100, 2.00 and 200 with bFrom True; True stores -100, -2.00 and
            ' -200 with bFrom False.
            If bReverse = False Then 'Positive share lot
                'need to reverse the allocation in this transaction - put on the other lot the negative of this allocation
                .TotalPaid = TxtTotalPaid.Value
                .TotalPayable = TxtTotalPayable.Value
                .NumberofShares = txtNoofShares.Value
                .AmountPayable = txtAmountPayable.Value
                .bFrom = True

            Else 'So negative 
                .TotalPaid = (0 - TxtTotalPaid.Value)
                .TotalPayable = (0 - TxtTotalPayable.Value)
                .NumberofShares = (0 - txtNoofShares.Value)
                .AmountPayable = (0 - txtAmountPayable.Value)
                .bFrom = False
            End If

            ' The negated side links to lMember. The positive side links to the chosen holder's
            ' refno, or to lMember when that holder is the member being saved.
            If bReverse = True Then
                .lLinkMemberNo = lMember
            Else
                Dim oRow As Janus.Windows.GridEX.GridEXRow = CType(mShareholders.DropDownList, Janus.Windows.GridEX.GridEX).GetRow(mShareholders.SelectedIndex)
                'Make sure they dont make this a transfer if there are no shareholders
                If lMemberNo <> oRow.Cells("refno").Value Then
                    .lLinkMemberNo = oRow.Cells("refno").Value
                Else
                    .lLinkMemberNo = lMember
                End If
            End If

            .MemberNo = lMemberNo
            .lMethod = UiType.SelectedValue

            ' No other lot refno exists yet at this point in a new transfer.
            .lLinkRefno = 0

            .ClientNo = lClientId
            .Officer_No = lShareskey
            .JointShareHolding = bJoint

            ' -1 inserts a new lot and returns its refno; any other value updates that lot in
            ' place.
            If lSaveID = -1 Then
                lSaveID = oshareallocation.InsertShareAllocationDetails(dRow)
            Else
                oshareallocation.UpdateShareAllocationDetailsByRefno(dRow, lSaveID)
            End If
        End With



        Return lSaveID
    End Function


    ''' <summary>
    ''' Writes one side of a transfer with its link to the other lot's refno (lLinkRef); the values
    ''' and sign rules are the same as the five-argument overload.
    ''' </summary>
    Public Function SaveData(ByVal bReverse As Boolean, ByVal lSaveID As Long, ByVal lMemberNo As Long, ByVal lLinkRef As Long, ByVal lSharesKey As Long, ByVal bJoint As Boolean) As Long 'Used when the form is used as a sub form for a transfer
        Dim dRow As New ClsShareAllocated.ShareAllotted

        With dRow
            'changes incorporated for displaying six decimal points
            .NumberofShares = txtNoofShares.Text
            .ltype = mShareType.Value

            If UiType.SelectedValue = 2 Then 'Brought Forward
                .DateAllocated = CDate("01/01/1700")
                If cbDate.IsNullDate = True Then
                    .BroughtForwardAllocatedDate = CDate("01/01/1700")
                Else
                    .BroughtForwardAllocatedDate = cbDate.Value
                End If
            ElseIf cbDate.IsNullDate = True Then
                .DateAllocated = CDate("01/01/1700")
                .BroughtForwardAllocatedDate = CDate("01/01/1700")
            Else
                .DateAllocated = cbDate.Value
                .BroughtForwardAllocatedDate = CDate("01/01/1700")
            End If


            If cbDatePaid.IsNullDate = True Then
                .DatePaid = CDate("01/01/1700")
            Else
                .DatePaid = cbDatePaid.Value
            End If

            If bReverse = False Then 'Positive share lot
                'need to reverse the allocation in this transaction - put on the other lot the negative of this allocation
                .TotalPaid = TxtTotalPaid.Value
                .TotalPayable = TxtTotalPayable.Value
                .NumberofShares = txtNoofShares.Value
                .AmountPayable = txtAmountPayable.Value
                .bFrom = True

            Else 'So negative 
                .TotalPaid = (0 - TxtTotalPaid.Value)
                .TotalPayable = (0 - TxtTotalPayable.Value)
                .NumberofShares = (0 - txtNoofShares.Value)
                .AmountPayable = (0 - txtAmountPayable.Value)
                .bFrom = False
            End If
            If lMemberNo <> mShareholders.Value Then
                .lLinkMemberNo = mShareholders.Value
            Else
                .lLinkMemberNo = lMember
            End If
            ' Decides the linked member. On the negated side of a member other than lMember, it is
            ' lMember. Otherwise it is the chosen holder's refno, unless that equals lMemberNo, in
            ' which case it is lMember.
            If bReverse = True AndAlso lMemberNo <> lMember Then
                .lLinkMemberNo = lMember
            Else
                Dim oRow As Janus.Windows.GridEX.GridEXRow = CType(mShareholders.DropDownList, Janus.Windows.GridEX.GridEX).GetRow(mShareholders.SelectedIndex)
                'Make sure they dont make this a transfer if there are no shareholders
                If lMemberNo <> oRow.Cells("refno").Value Then
                    .lLinkMemberNo = oRow.Cells("refno").Value
                Else
                    .lLinkMemberNo = lMember
                End If
            End If

            .MemberNo = lMemberNo
            .lMethod = UiType.SelectedValue

            ' lLinkRef joins this lot to its partner, which LoadData later follows to find the
            ' other holder.
            .lLinkRefno = lLinkRef

            .ClientNo = lClientId
            .Officer_No = lSharesKey
            .JointShareHolding = bJoint

            If lSaveID = -1 Then
                lSaveID = oshareallocation.InsertShareAllocationDetails(dRow)
            Else
                oshareallocation.UpdateShareAllocationDetailsByRefno(dRow, lSaveID)
            End If
        End With



        Return lSaveID
    End Function
    ''' <summary>
    ''' Highlights the focused editor; CustomLostfocus and the control-specific LostFocus handlers
    ''' turn it back to white.
    ''' </summary>
    Public Sub Customgotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbDate.GotFocus, cbDatePaid.GotFocus, TxtTotalPaid.GotFocus, txtAmountPayable.GotFocus, txtNoofShares.GotFocus, mShareType.GotFocus, txtNoofShares.GotFocus, TxtTotalPayable.GotFocus
        sender.BackColor = Color.LightCyan
    End Sub
    Public Sub CustomLostfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbDate.LostFocus, cbDatePaid.LostFocus, TxtTotalPaid.LostFocus, txtNoofShares.LostFocus, mShareType.LostFocus, TxtTotalPayable.LostFocus
        sender.BackColor = Color.White

    End Sub
#End Region
#Region " Form Events "
    ''' <summary>
    ''' Save is disabled while saving and re-enabled only when validation fails. On success
    ''' SaveInformation closes the form.
    ''' </summary>
    Private Sub bt_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Save.Click

        bt_Save.Enabled = False
        If ValidateBeforeSave() = True Then
            ' Total payable is recomputed from amount × shares before the values are written.
            Totals()
            SaveInformation()
        Else
            bt_Save.Enabled = True
        End If

    End Sub
    ''' <summary>
    ''' A transfer writes two linked lots through the overloads; any other method writes this
    ''' member's single lot.
    ''' </summary>
    Private Sub SaveInformation()
        Dim lLinkOfficer As Long
        Dim bJoint As Boolean

        If UiType.SelectedValue = 1 Then 'transfer
            With CType(mShareholders.DropDownList, Janus.Windows.GridEX.GridEX).GetRow(mShareholders.SelectedIndex)
                ' Shares key and joint flag of the chosen holder; an empty JointSH means a
                ' non-joint holding.
                lLinkOfficer = .Cells("SharesKey").Value
                bJoint = IIf(.Cells("JointSH").Value = "", False, True)
            End With
            ' A new transfer needs three writes. The holder's lot is inserted first without a link
            ' (say refno 50). This member's lot is then inserted linked to 50 (say refno 51).
            ' Finally lot 50 is updated with link 51, so each lot names the other.
            If lLinkRefno = -1 And lRefno = -1 Then
                'save both sides of the transfer
                With CType(mShareholders.DropDownList, Janus.Windows.GridEX.GridEX).GetRow(mShareholders.SelectedIndex)
                    lLinkRefno = SaveData(bDirection, lLinkRefno, .Cells("refno").Value, lLinkOfficer, bJoint)
                    lRefno = SaveData(Not bDirection, lRefno, lMember, lLinkRefno, m_lOfficer, m_Joint)
                    SaveData(bDirection, lLinkRefno, .Cells("refno").Value, lRefno, lLinkOfficer, bJoint)
                End With
            Else
                'Dont need to save the positive side of the share
                SaveData(Not bDirection, lRefno, lMember, lLinkRefno, m_lOfficer, m_Joint)
                'Save the link side of the transaction back to the old officer
                With CType(mShareholders.DropDownList, Janus.Windows.GridEX.GridEX).GetRow(mShareholders.SelectedIndex)
                    ' For an existing transfer, both lots already exist and are updated in place
                    ' with the current holder, direction and link.
                    SaveData(bDirection, lLinkRefno, .Cells("refno").Value, lRefno, lLinkOfficer, bJoint)
                End With
            End If
            ' Reloads the stored lot so that dOrgDataClass matches it and the Close below does not
            ' prompt again.
            LoadData()
            Close()
        Else
            'Save and close
            SaveData()
            Close()
        End If
    End Sub
    ''' <summary>
    ''' Fills total payable only when both shares and amount per share are non-zero: 200 shares at
    ''' 0.50 gives 100. Otherwise the typed total is kept.
    ''' </summary>
    Public Sub Totals()
        'Calculate the total amount payable
        'Amending to compare nz number with 0
        If txtNoofShares.Value <> 0 AndAlso txtAmountPayable.Value <> 0 Then
            'changes for multiplication for 6 decimal places
            TxtTotalPayable.Value = txtAmountPayable.Value * txtNoofShares.Value
        End If
    End Sub
    ''' <summary>
    ''' Marks every failing field on the ErrorProvider. blnSetFocus also serves as the "error found"
    ''' flag, so the result is True only when no check failed.
    ''' </summary>
    Public Function ValidateBeforeSave() As Boolean

        'Clear error provider.
        ErrorProvider.Clear()
        Dim blnReturnValue As Boolean
        Dim blnSetFocus As Boolean

        ' A missing share class is flagged without moving focus, but it still counts as a failure.
        If mShareType.Value Is Nothing Then
            Me.ErrorProvider.SetError(Me.mShareType, "No share class information has been added/selected.")
            If blnSetFocus = False Then
                blnSetFocus = True
            End If
        End If


        ' A date is required for allocations and transfers; brought-forward lots may have none.
        If cbDate.IsNullDate = True AndAlso UiType.SelectedValue <> 2 Then
            If blnSetFocus = False Then
                cbDate.Select()
                blnSetFocus = True
            End If
            Me.ErrorProvider.SetError(Me.cbDate, "Please enter the date of the allocation")
        End If

        'Amending to compare nz number with 0
        If txtNoofShares.Value <= 0 Then
            Dim sMessage As String = String.Empty
            If txtNoofShares.Value < 0 AndAlso UiType.SelectedValue <> 0 Then
                sMessage = "Only an allocation can have a negative Number of Shares."
            ElseIf txtNoofShares.Value = 0 Then
                sMessage = "Please enter the Number of Shares"
            End If
            If Not String.IsNullOrEmpty(sMessage) Then
                If blnSetFocus = False Then
                    txtNoofShares.Select()
                    blnSetFocus = True
                End If
                Me.ErrorProvider.SetError(Me.txtNoofShares, sMessage)
            End If
        End If

        If blnSetFocus = False Then
            blnReturnValue = True
        End If

        Return blnReturnValue

    End Function
    ''' <summary>
    ''' Derives the amount per share from the total, the reverse of Totals: a total of 100 over 200
    ''' shares gives 0.50. It is skipped when either value is zero, to avoid dividing by zero.
    ''' </summary>
    Private Sub TxtTotalPayable_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtTotalPayable.LostFocus
        'Calculate the amount payable per Share
        'Amending to compare nz number with 0
        If txtNoofShares.Value <> 0 AndAlso TxtTotalPayable.Value <> 0 Then
            'changes for division for 6 decimal places
            txtAmountPayable.Value = TxtTotalPayable.Value / txtNoofShares.Value
        End If
    End Sub
    Private Sub txtNoofShares_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNoofShares.LostFocus
        General.Helpers.CtrlCheck(sender, "0")
        sender.BackColor = Color.White
    End Sub


    Private Sub txtNoofShares_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNoofShares.TextChanged
        General.Helpers.CtrlCheck(sender, "0")
    End Sub

    ''' <summary>
    ''' Leaving the per-share amount recomputes the total, so each of the two fields updates the
    ''' other.
    ''' </summary>
    Private Sub txtAmountPayable_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAmountPayable.LostFocus
        Totals()

        sender.BackColor = Color.White
    End Sub
    ''' <summary>
    ''' The holder picker is shown only for a transfer.
    ''' </summary>
    Private Sub UiType_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles UiType.SelectedIndexChanged
        If sender.selectedvalue = 1 Then
            lblShareHolder.Visible = True
            mShareholders.Visible = True
        Else
            lblShareHolder.Visible = False
            mShareholders.Visible = False
            If sender.selectedvalue = 2 Then 'if brought forward
                ' A brought-forward lot that is new, or has no date, gets an empty, disabled date.
                ' This is allowed because validation does not require a date for brought-forward
                ' lots.
                If _lRefno <= 0 OrElse cbDate.IsNullDate = True OrElse Date.Compare(cbDate.Value, #1/1/1700#) = 0 Then
                    Label2.Enabled = False
                    cbDate.IsNullDate = True
                    cbDate.Enabled = False
                Else
                    Label2.Enabled = True
                    cbDate.Enabled = True
                End If
            Else
                Label2.Enabled = True
                cbDate.Enabled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' After the new-class dialog closes, the class list is rebuilt so that a newly created class
    ''' can be selected.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkNoShares.LinkClicked
        Frm_ShareClassNew.ShowDialog()
        Frm_ShareClassNew.Dispose()
        PopulateSharelist()
    End Sub

    ''' <summary>
    ''' Runs on every close, including the Close calls after a save, which pass because the baseline
    ''' was refreshed.
    ''' </summary>
    Private Sub FrmShareAllocation_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If CloseForm() = False Then
            e.Cancel = True
        End If
    End Sub
    ''' <summary>
    ''' Prompts only when CheckforChanges finds a difference. Yes validates and saves, No discards,
    ''' and Cancel keeps the form open. Any other result reaches the end without a Return, so the
    ''' function yields False and the form stays open.
    ''' </summary>
    Public Function CloseForm() As Boolean
        If CheckforChanges() = True Then
            Select Case MsgBox("Do you want to save your changes", MsgBoxStyle.AbortRetryIgnore Or MsgBoxStyle.Question Or MsgBoxStyle.OkCancel, "Save Details")
                Case MsgBoxResult.Yes
                    If Me.ValidateBeforeSave = True Then
                        Me.Totals()
                        SaveInformation()
                        Return True
                    Else
                        Return False
                    End If
                Case MsgBoxResult.Cancel
                    Return False
                Case MsgBoxResult.No
                    Return True
            End Select
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Compares the controls with dOrgDataClass in this order: share count, class, date, paid date,
    ''' amounts, then method and member. It returns at the first difference.
    ''' </summary>
    Public Function CheckforChanges() As Boolean
        Dim bChanges As Boolean

        If Not dOrgDataClass Is Nothing Then
            With dOrgDataClass
                ' One side of a transfer is stored negated while LoadData shows absolute values,
                ' so share counts are compared without sign, except allocations, shown as stored.
                If (.lMethod = 0 AndAlso .NumberofShares <> txtNoofShares.Value) OrElse Math.Abs(.NumberofShares) <> Math.Abs(txtNoofShares.Value) Then
                    bChanges = True
                ElseIf .ltype <> mShareType.Value Then
                    bChanges = True
                Else
                    ' The date is compared against BroughtForwardAllocatedDate for brought-forward
                    ' lots and against DateAllocated otherwise. A 1/1/1700 stored value matches
                    ' only an empty picker.
                    If UiType.SelectedValue = 2 Then 'brought forward

                        If cbDate.IsNullDate = False AndAlso Date.Compare(.BroughtForwardAllocatedDate, CType("01/01/1700", DateTime)) = 0 Then
                            'if the data has been changed from a allocation or transfer to brought forward and has a date
                            bChanges = True
                        ElseIf (cbDate.IsNullDate = True AndAlso Date.Compare(.BroughtForwardAllocatedDate, CType("01/01/1700", DateTime)) = 0) OrElse Date.Compare(cbDate.Value, .BroughtForwardAllocatedDate) = 0 Then
                            'if no date in either
                        Else
                            bChanges = True
                        End If
                    Else
                        If cbDate.IsNullDate = False AndAlso Date.Compare(.DateAllocated, CType("01/01/1700", DateTime)) = 0 Then
                            'if the data has been changed from a brought forward to a allocation or transfer and has a date
                            bChanges = True
                        ElseIf (cbDate.IsNullDate = True AndAlso Date.Compare(.DateAllocated, CType("01/01/1700", DateTime)) = 0) OrElse Date.Compare(cbDate.Value, .DateAllocated) = 0 Then
                            'if no date in either
                        Else
                            bChanges = True
                        End If
                    End If
                    If bChanges = True Then
                        Return bChanges
                    End If
                    ' The paid date follows the same rule: a date entered where 1/1/1700 was
                    ' stored counts as a change, and an empty picker matches a stored 1/1/1700.
                    If cbDatePaid.IsNullDate = False AndAlso Date.Compare(.DatePaid, CType("01/01/1700", DateTime)) = 0 Then
                        bChanges = True
                    ElseIf (cbDatePaid.IsNullDate = True AndAlso Date.Compare(.DatePaid, CType("01/01/1700", DateTime)) = 0) OrElse Date.Compare(cbDatePaid.Value, .DatePaid) = 0 Then
                        'if no date in either
                    Else
                        bChanges = True
                    End If
                    If bChanges = True Then
                        Return bChanges
                    End If

                    ' Amounts are compared signed for allocations only. Other methods compare
                    ' stored absolute values with the displayed ones, matching how LoadData showed
                    ' them.
                    If UiType.SelectedValue = 0 Then
                        If .TotalPaid <> TxtTotalPaid.Value Then
                            bChanges = True
                        ElseIf .TotalPayable <> TxtTotalPayable.Value Then
                            bChanges = True
                        ElseIf .AmountPayable <> txtAmountPayable.Value Then
                            bChanges = True
                        End If

                    Else
                        If Math.Abs(.TotalPaid) <> TxtTotalPaid.Value Then
                            bChanges = True
                        ElseIf Math.Abs(.TotalPayable) <> TxtTotalPayable.Value Then
                            bChanges = True
                        ElseIf Math.Abs(.AmountPayable) <> txtAmountPayable.Value Then
                            bChanges = True
                        End If
                    End If

                    If bChanges = True Then
                        Return bChanges
                    End If
                    ' The method and owning member are checked last; a change in either counts as
                    ' unsaved data.
                    If .lMethod <> UiType.SelectedValue Then
                        bChanges = True
                    ElseIf .MemberNo <> lMember Then
                        bChanges = True
                    Else
                        'Same - changes are false from start
                    End If
                End If

            End With

        Else    'There is no original data - transfers
            ' With no baseline, closing always prompts, even when nothing was entered.
            bChanges = True
        End If

        Return bChanges

    End Function


#End Region


End Class
