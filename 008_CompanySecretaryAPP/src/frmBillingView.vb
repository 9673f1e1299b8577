' Windows Forms screen for raising client bills within a billing session. A client is picked by ID
' or from a selection dialog, a second dialog chooses an interim or a final bill, and the bill is
' saved through the client manager. For a final bill the unbilled timesheets fill the WIP grid,
' the checked rows make up the timesheet total, and profit is the bill plus the interim bills
' minus that total. Confirmed bills collect in a session list that is compared with the suspended
' bills read from the database, which decides whether Suspend is offered. Handlers change fields
' such as fTypBill first and call UpdateView last to redraw buttons and tabs, and writes to the
' total text boxes chain into profit recalculation.
Imports ClientManager_DAL
Imports ClientManager_BLL
Imports Janus.Windows.GridEX
Imports System.ComponentModel

Public Class frmBillingView

    ''' <summary>
    ''' Key of the selected client; 0 means no client, which tb_Client_TextChanged and bt_Next_Click
    ''' both test for.
    ''' </summary>
    Dim fClientRef As Long
    Dim fClientName As String
    Dim fClientID As String
    ''' <summary>
    ''' Running sum of TimesheetTotal over the client's interim bills, rebuilt from 0 in
    ''' createNewInvoice and cleared in resetInvoiceFields.
    ''' </summary>
    Dim totalinterimtimesheet As Double
    ''' <summary>
    ''' True while a final bill is being prepared; it picks the profit formula in CalculateProfit
    ''' and the branch taken in ConfirmInvoice and tb_BillTotal_TextChanged.
    ''' </summary>
    Dim bFinal As Boolean


    ''' <summary>
    ''' Bills in the running session: it starts as the suspended bills and grows by one with each
    ''' confirmed invoice; grdInvoices is bound to it.
    ''' </summary>
    Dim fLstOfCurrentSessionInvoices As List(Of Invoice)
    ''' <summary>
    ''' Baseline of the suspended bills as last read from the database; a Count different from the
    ''' session list enables Suspend and prompts on close.
    ''' </summary>
    Dim flstOfDBSessionInvoices As List(Of Invoice)

    ''' <summary>
    ''' Timesheets for the final bill; first bound to grdWIP, later replaced by the checked rows
    ''' whenever the selector column changes.
    ''' </summary>
    Dim fLstOfTimesheets As List(Of Timesheet)

    Dim fLstOfInterimInvoices As List(Of Invoice)

    Dim bInvoice As Boolean

    ''' <summary>
    ''' Timesheet total last parsed by CalculateProfit, which writes it as a side effect;
    ''' createNewInvoice reads it for the opening profit.
    ''' </summary>
    Dim dbTimesheetTotal As Double


    Dim fUser As ClsUser
    Dim NumInvoices As Long
    Dim bSuspend As Boolean
    Dim fTypBill As BillType
    ''' <summary>
    ''' Set by tb_BillTotal_KeyDown when the key is not a digit, decimal point or Backspace, or when
    ''' Shift is held; the KeyPress that follows then swallows the character.
    ''' </summary>
    Dim bNonNumEntered As Boolean
    Dim bOverrideBills As Boolean
    Dim sNextBillNumber As String
    ''' <summary>
    ''' Drives btn_SelectAll: it checks all rows when False and unchecks them when True, and
    ''' UpdateView shows "Clear All" when True and "Select All" when False.
    ''' </summary>
    Dim fSelection As Boolean

    ''' <summary>
    ''' Read from the client manager when the form loads and again in UpdateBillingView.
    ''' </summary>
    Dim fLastBilledTimestamp As DateTime
    Public ReadOnly Property LastBilledTimestamp() As Date
        Get
            Return fLastBilledTimestamp
        End Get
    End Property

    ''' <summary>
    ''' Set at the end of the Load handler, after the session bills are loaded and the view is
    ''' drawn.
    ''' </summary>
    Dim fFormLoaded As Boolean
    Public ReadOnly Property FormLoaded() As Boolean
        Get
            Return fFormLoaded
        End Get
    End Property

    ''' <summary>
    ''' Decimal points typed into tb_BillTotal, counted in KeyDown and checked in KeyPress;
    ''' createNewInvoice resets it for each new bill.
    ''' </summary>
    Dim iDecPtCount As Integer

    ''' <summary>
    ''' Starts a bill for the selected client. A dialog picks final or interim; on OK the entry
    ''' fields and grids are cleared, the client's interim bills are shown and summed, and for a
    ''' final bill the unbilled timesheets are loaded with every row checked. On Cancel the bill
    ''' type becomes None. In both cases the next bill number is shown and UpdateView redraws the
    ''' form.
    ''' </summary>
    Private Sub createNewInvoice(ByVal lRefNo As Long)

        'Amount of interim invoices raised, so far
        Dim dTotalInterimInvoices As Double

        Dim dProfit As Double


        Dim objInvoiceSelect As New frmInvoiceSelect


        ' Reset so the KeyPress checks on decimal points start clean for the new bill total.
        iDecPtCount = 0

        If objInvoiceSelect.ShowDialog() = Windows.Forms.DialogResult.OK Then

            Dim objInvoice As New Invoice

            tb_BillTotal.Text = ""
            tb_InterimTotal.Text = ""
            tb_Narrative.Text = ""
            tb_Profit.Text = "0"
            tb_TimesheetTotal.Text = ""
            totalinterimtimesheet = 0

            ' Unbinding both grids first means rows from the previous client do not stay on screen
            ' if a new load is empty or fails.
            grdWIP.DataSource = Nothing
            grdInterimInvoices.DataSource = Nothing

            ccboBillDate.Enabled = True
            tb_BillTotal.Enabled = True
            tb_Narrative.Enabled = True
            bt_Next.Enabled = True
            bt_ConfirmInvoice.Enabled = True


            ' Only the final bill path uses the WIP tab, so it gets the Next button; an interim
            ' bill is confirmed straight from the bill tab.
            If objInvoiceSelect.rb_FinalBill.Checked Then
                bFinal = True
                ftypBill = BillType.FinalBill
                bt_Next.Visible = True
                bt_ConfirmInvoice.Visible = False
            Else
                bFinal = False
                ftypBill = BillType.InterimBill
                bt_Next.Visible = False
                bt_ConfirmInvoice.Visible = True
            End If

            'Amount of interim invoices raised
            fLstOfInterimInvoices = ModGlobal.fClientManager.GetInterimBills(fClientRef)

            grdInterimInvoices.DataSource = fLstOfInterimInvoices
            grdInterimInvoices.RetrieveStructure()
            setUpInterimInvoiceGrid()

            For Each objInterimInvoice As Invoice In fLstOfInterimInvoices

                totalinterimtimesheet += objInterimInvoice.TimesheetTotal

            Next

            If fLstOfInterimInvoices.Count > 0 Then

                ' TotalBill is read only after GetInterimTotals returns True; on False the interim
                ' total box stays empty and dTotalInterimInvoices stays 0.
                If ModGlobal.fClientManager.GetInterimTotals(fClientRef) = True Then

                    dTotalInterimInvoices = ModGlobal.fClientManager.TotalBill()

                    tb_InterimTotal.Text = FormatCurrency(dTotalInterimInvoices)

                End If

            End If

            If bFinal = True Then

                Try

                    ' The returned list is bound as it is, and CheckAllRecords then ticks every
                    ' row, so by default the whole WIP goes onto the bill.
                    fLstOfTimesheets = ModGlobal.fClientManager.getUnbilledTimesheets(fClientRef, 0)
                    cmdAddWIP.Enabled = True

                    grdWIP.DataSource = fLstOfTimesheets


                    grdWIP.RetrieveStructure()
                    setUpWIPGrid()
                    grdWIP.CheckAllRecords()

                    ' GetWIPTotal writes tb_TimesheetTotal, whose TextChanged handler runs
                    ' CalculateProfit and so sets dbTimesheetTotal; that has to happen before
                    ' dProfit is worked out below.
                    GetWIPTotal()

                    If fLstOfTimesheets.Count > 0 Then

                        bInvoice = True

                    Else

                        ' With no timesheets the user may still go on to a zero-WIP final bill;
                        ' answering No drops the bill type to None and returns before the next
                        ' bill number is fetched.
                        If MsgBox("You have no passed time for this final bill." + Environment.NewLine + _
                                  "Do you want to continue ?", MsgBoxStyle.Question + _
                                                      MsgBoxStyle.YesNo + MsgBoxStyle.Critical, "Billing") = MsgBoxResult.No Then
                            tb_BillTotal.Enabled = False

                            tb_Narrative.Enabled = False

                            ftypBill = BillType.None

                            UpdateView()

                            Exit Sub

                        End If

                    End If

                    ' Opening profit for a final bill before any bill total is typed: interim
                    ' bills minus WIP, e.g. £300 of interim bills against £450 of WIP gives -£150.
                    dProfit = dTotalInterimInvoices - dbTimesheetTotal

                    tb_Profit.Text = FormatCurrency(dProfit)

                Catch ex As Exception

                    ' A failed timesheet load is reported, and the method goes on to fetch the
                    ' bill number with the WIP grid left unbound.
                    MessageBox.Show(ex.Message)

                End Try

            End If


            frmInvoiceSelect = Nothing

        Else

            ' Cancelling the dialog leaves no bill in progress; UpdateView below then clears the
            ' client box for the None type.
            fTypBill = BillType.None

        End If


        objInvoiceSelect.Dispose()

        ' GetNextBillNumber only fills the display box; ConfirmInvoice takes the number it saves
        ' under from setNextInvoiceNumber.
        sNextBillNumber = ModGlobal.fClientManager.GetNextBillNumber()
        tb_BillNumber.Text = sNextBillNumber

        UpdateView()


    End Sub

    ''' <summary>
    ''' Adds TotalAmount over fLstOfTimesheets; after grdWIP_CellValueChanged rebuilds that list,
    ''' this is the total of the checked rows only, e.g. rows of £120 and £80 give 200.
    ''' </summary>
    Public Function GetTimesheetTotal() As Double

        Dim i As Long
        Dim sum As Double

        For i = 0 To fLstOfTimesheets.Count - 1
            sum += fLstOfTimesheets(i).TotalAmount
        Next
        Return sum

    End Function


    ''' <summary>
    ''' The form closes only while MDIMain.MDIIsClosing is True; any other close is cancelled and
    ''' the form stays open. When the application is closing, a session list whose Count differs
    ''' from the database baseline prompts: Yes suspends the session, No clears the bill in
    ''' progress, and Cancel stops the close.
    ''' </summary>
    Private Sub frmBillingView_FormClosing(ByVal sender As Object, _
                                           ByVal e As FormClosingEventArgs) _
                                           Handles Me.FormClosing


        'checking have any more invoices to complete their billing session

        If MDIMain.MDIIsClosing Then

            ' Only the numbers of bills are compared, so the prompt appears when bills have been
            ' confirmed since the last load or suspend.
            If fLstOfCurrentSessionInvoices.Count <> flstOfDBSessionInvoices.Count Then

                Dim result = MessageBox.Show( _
                            "The billing session details have changed. Do you want to suspend the session?", _
                            "Billing Session Warning", _
                            MessageBoxButtons.YesNoCancel, _
                            MessageBoxIcon.Warning)

                If result = DialogResult.Yes Then

                    ' InvokeOnClick raises the ribbon command's Click, which runs
                    ' btn_Suspend_Click and saves the session list.
                    btn_Suspend.InvokeOnClick()

                ElseIf result = DialogResult.No Then


                    btn_ClearBill.InvokeOnClick()


                Else

                    e.Cancel = True

                End If

            End If

        Else

            e.Cancel = True

        End If

    End Sub


    ''' <summary>
    ''' LoadCurrentSessionBills has to run before UpdateView, which reads the Count of both session
    ''' lists.
    ''' </summary>
    Private Sub frmBillingView_Load(sender As Object, e As EventArgs) Handles Me.Load

        fLastBilledTimestamp = fClientManager.GetLastBilledTimestamp

        fUser = New ClsUser()

        LoadCurrentSessionBills()

        'Setup the Bill Type to None

        ftypBill = BillType.None

        UpdateView()

        fFormLoaded = True

    End Sub

    ''' <summary>
    ''' Styles the session grid after RetrieveStructure has built its columns from Invoice, so each
    ''' key used here has to exist. Internal fields are hidden, money columns use the "c" currency
    ''' format, the shown columns are read-only, and rows sort by invoicenumber, descending.
    ''' </summary>
    Private Sub setUpSessionInvoiceGrid()

        With grdInvoices.RootTable

            .Columns("final").Visible = False
            .Columns("staff").Visible = False
            .Columns("clientref").Visible = False
            .Columns("invoiceref").Visible = False
            .Columns("narrative").Visible = False
            grdInvoices.GroupByBoxVisible = False

            .Columns("invoicenumber").Width = 100
            .Columns("profit").FormatString = "c"
            .Columns("timesheettotal").FormatString = "c"
            .Columns("finalbill").FormatString = "c"
            .Columns("interimbill").FormatString = "c"

            .Columns("invoicenumber").EditType = EditType.NoEdit
            .Columns("invoicedate").EditType = EditType.NoEdit
            .Columns("finalbill").EditType = EditType.NoEdit
            .Columns("timesheettotal").EditType = EditType.NoEdit
            .Columns("interimbill").EditType = EditType.NoEdit
            .Columns("profit").EditType = EditType.NoEdit
            .Columns("clientname").EditType = EditType.NoEdit
            .Columns("clientcode").EditType = EditType.NoEdit
            .Columns("invoicenumber").Caption = "Bill No"

        End With

        grdInvoices.ColumnAutoSizeMode = ColumnAutoSizeMode.DataCellsAndColumnHeaders
        grdInvoices.ColumnAutoResize = True

        'Set up column sort

        Dim sortCol As GridEXColumn = grdInvoices.RootTable.Columns("invoicenumber")

        Dim key1 As GridEXSortKey = New GridEXSortKey(sortCol, Janus.Windows.GridEX.SortOrder.Descending)

        grdInvoices.RootTable.SortKeys.Add(key1)


    End Sub
    ''' <summary>
    ''' Gives the client's interim bills grid the same hidden columns and currency formats as the
    ''' session grid, without read-only columns or sorting, and with EditMode switched on.
    ''' </summary>
    Private Sub setUpInterimInvoiceGrid()

        With grdInterimInvoices.RootTable


            .Columns("invoicenumber").Caption = "Bill Number"

            .Columns("final").Visible = False
            .Columns("staff").Visible = False
            .Columns("clientref").Visible = False
            .Columns("invoiceref").Visible = False
            .Columns("narrative").Visible = False

            .Columns("interimbill").FormatString = "c"
            .Columns("finalbill").FormatString = "c"
            .Columns("timesheettotal").FormatString = "c"
            .Columns("profit").FormatString = "c"

            grdInterimInvoices.GroupByBoxVisible = False

            grdInterimInvoices.EditMode = EditMode.EditOn

            grdInterimInvoices.ColumnAutoSizeMode = ColumnAutoSizeMode.DataCellsAndColumnHeaders

            grdInterimInvoices.ColumnAutoResize = True

            grdInterimInvoices.GroupByBoxVisible = False

        End With

    End Sub
    ''' <summary>
    ''' Hides the internal Timesheet fields, makes the shown ones read-only and formats totalamount
    ''' as currency.
    ''' </summary>
    Private Sub setUpWIPGrid()

        'Grid setups
        Dim amountCol As GridEXColumn = grdWIP.RootTable.Columns("totalamount")

        With grdWIP.RootTable

            .Columns("type").Visible = False
            .Columns("starttime").Visible = False
            .Columns("endtime").Visible = False
            .Columns("passed").Visible = False
            .Columns("billed").Visible = False
            .Columns("load").Visible = False
            .Columns("refno").Visible = False
            .Columns("clientno").Visible = False
            .Columns("hasjob").Visible = False
            .Columns("hasstaff").Visible = False
            .Columns("hasdate").Visible = False
            .Columns("dirty").Visible = False
            .Columns("job").Visible = False
            .Columns("user").Visible = False
            .Columns("rateid").Visible = False
            .Columns("jobrategradeid").Visible = False

            .Columns("clientid").EditType = EditType.NoEdit
            .Columns("clientname").EditType = EditType.NoEdit
            .Columns("jobcode").EditType = EditType.NoEdit
            .Columns("description").EditType = EditType.NoEdit
            .Columns("staffcode").EditType = EditType.NoEdit
            .Columns("datesheet").EditType = EditType.NoEdit
            .Columns("totaltime").EditType = EditType.NoEdit
            .Columns("units").EditType = EditType.NoEdit
            .Columns("totalamount").EditType = EditType.NoEdit
            .Columns("fixedcost").EditType = EditType.NoEdit

            .Columns("totalamount").FormatString = "c"

            ' Unbound checkbox column keyed "keySel" that acts as the row selector; GetWIPTotal,
            ' grdWIP_Click and grdWIP_CellValueChanged all look it up by this key.
            Dim col As GridEXColumn = New GridEXColumn("keySel", ColumnType.CheckBox)

            col.Caption = "Selector"

            col.ActAsSelector = True

            col.UseHeaderSelector = False
            .Columns.Add(col)

        End With

        grdWIP.ColumnAutoSizeMode = ColumnAutoSizeMode.DataCellsAndColumnHeaders

        grdWIP.ColumnAutoResize = True
        grdWIP.GroupByBoxVisible = False


    End Sub

    ''' <summary>
    ''' Moves from the bill tab to the WIP tab for a final bill. ValidateChildren first runs
    ''' tb_BillTotal_Validating, so a bill total that does not parse stops the move here.
    ''' </summary>
    Private Sub bt_Next_Click(ByVal sender As Object, ByVal e As EventArgs) Handles bt_Next.Click

        If ValidateChildren() Then

            ' The test is on the raw text, so only an empty box or exactly "0" asks for
            ' confirmation; "0.00" goes through without a prompt.
            If (tb_BillTotal.TextLength = 0 Or tb_BillTotal.Text = "0") Then

                If MsgBox("You have entered a final bill value of £0.00. Is this correct?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.Critical, "Billing") = MsgBoxResult.No Then
                    ' Selecting the whole text lets the user type over the value at once.
                    tb_BillTotal.SelectionStart = 0
                    tb_BillTotal.SelectionLength = 999
                    tb_BillTotal.Focus()
                    Exit Sub

                End If

            End If

            ' With no client selected (ref 0) the tab does not change.
            If (fClientRef > 0) Then
                tabBilling.SelectedTab = tabBilling.TabPages("keywip")

            End If

        End If

    End Sub

    ''' <summary>
    ''' Lets timesheets of associated clients join the final bill: the dialog gets this client's
    ''' name and ref, and on OK its AssociatedTimesheets are appended to fLstOfTimesheets.
    ''' </summary>
    Private Sub cmdAddWIP_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdAddWIP.Click

        Dim objClientSelection As New frmInvoiceAssociateClients()

        objClientSelection.ClientName = fClientName
        objClientSelection.CurrentClientRef = fClientRef


        If objClientSelection.ShowDialog = Windows.Forms.DialogResult.OK Then

            fLstOfTimesheets.AddRange(objClientSelection.AssociatedTimesheets)

            ' Refetch makes grdWIP reread its bound list so that appended rows show.
            grdWIP.Refetch()

            ' Cleared so that the toggle button reads "Select All" after UpdateView.
            fSelection = False

        End If

        objClientSelection.Dispose()

        UpdateView()

    End Sub


    ''' <summary>
    ''' Confirm button on the WIP tab for a final bill; UpdateView then redraws for the None type
    ''' that resetInvoiceFields leaves behind.
    ''' </summary>
    Private Sub bt_ConfirmFinal_Click(ByVal sender As Object, ByVal e As EventArgs) Handles bt_ConfirmFinal.Click

        ConfirmInvoice()

        UpdateView()

    End Sub

    ''' <summary>
    ''' Returns the form to its no-bill state after a confirm or a Clear: entry fields and totals
    ''' are emptied, grids unbound, the bill tab selected and the bill type set to None.
    ''' </summary>
    Private Sub resetInvoiceFields()

        bInvoice = False


        'Clear all the text boxes

        tb_BillNumber.Text = ""

        ccboBillDate.Value = DateTime.Now

        tb_BillTotal.Text = ""
        tb_TimesheetTotal.Text = ""
        dbTimesheetTotal = 0
        tb_Profit.Text = "0"

        cmdAddWIP.Enabled = False

        bt_Next.Visible = False
        bt_ConfirmInvoice.Visible = False

        fSelection = True
        btn_SelectAll.Text = "Select All"

        tb_InterimTotal.Text = ""
        lblClientDetails.Text = "Client id and name."
        tb_Narrative.Text = ""
        lblTotal.Text = "Total WIP = 0.00"
        ' fClientRef is cleared before tb_Client below, so that the TextChanged handler sees empty
        ' text with ref 0 and runs this reset once more plus UpdateView; on that second pass the
        ' text is already empty, so no further event fires.
        fClientRef = 0
        totalinterimtimesheet = 0

        grdWIP.DataSource = Nothing

        grdInterimInvoices.DataSource = Nothing

        tabBilling.SelectedTab = tabBilling.TabPages("keyBill")
        ftypBill = BillType.None
        tb_Client.Text = ""
        tb_Client.Focus()

    End Sub
    ''' <summary>
    ''' Empty text gives 0. Otherwise aString is passed to String.Format as the format with "0.00"
    ''' as its argument, so a plain number comes back unchanged and the assignment converts it to
    ''' Double, e.g. "125.5" gives 125.5.
    ''' </summary>
    Private Function NullStringCheckDouble(ByVal aString As String) As Double

        If aString.Length = 0 Then

            NullStringCheckDouble = 0

        Else

            NullStringCheckDouble = String.Format(aString, "0.00")

        End If

    End Function

    ''' <summary>
    ''' Reads the timesheet, interim and bill totals from their text boxes; each has "£" stripped
    ''' and goes through Double.TryParse, and text that fails counts as 0. An interim bill gives
    ''' bill minus timesheet total. A final bill gives bill plus interim minus timesheet total, e.g.
    ''' a £500 bill, £200 of interim bills and £650 of WIP give 50.
    ''' </summary>
    Private Function CalculateProfit() As Double
        Dim dIT As String
        Dim dTT As String
        Dim dBT As String
        Dim interimtotal As Double
        Dim billtotal As Double
        Dim result As Double


        dTT = tb_TimesheetTotal.Text.Replace("£", "")

        ' As a side effect dbTimesheetTotal keeps the parsed timesheet total for createNewInvoice.
        If Not Double.TryParse(dTT, dbTimesheetTotal) Then

            dbTimesheetTotal = 0

        Else

            dbTimesheetTotal = NullStringCheckDouble(dTT)

        End If

        dIT = tb_InterimTotal.Text.Replace("£", "")

        If Not Double.TryParse(dIT, interimtotal) Then

            interimtotal = 0

        Else

            interimtotal = NullStringCheckDouble(dIT)

        End If

        dBT = tb_BillTotal.Text.Replace("£", "")

        If Not Double.TryParse(dBT, billtotal) Then

            billtotal = 0

        Else

            billtotal = NullStringCheckDouble(dBT)

        End If

        ' For an interim bill tb_BillTotal_TextChanged copies the bill into the timesheet box, so
        ' this normally comes to 0, e.g. 300 - 300.
        If bFinal = False Then

            result = billtotal - dbTimesheetTotal

        Else

            result = billtotal + interimtotal - dbTimesheetTotal

        End If

        Return result

    End Function

    Private Sub tb_InterimTotal_TextChanged(ByVal sender As Object, ByVal e As EventArgs)

        tb_Profit.Text = FormatCurrency(CalculateProfit())

    End Sub
    ''' <summary>
    ''' Every write to the timesheet box, whether from GetWIPTotal, grdWIP_CellValueChanged or the
    ''' interim copy in tb_BillTotal_TextChanged, refreshes the profit shown.
    ''' </summary>
    Private Sub tb_TimesheetTotal_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles tb_TimesheetTotal.TextChanged

        tb_Profit.Text = FormatCurrency(CalculateProfit())

    End Sub

    ''' <summary>
    ''' Saves the bill in progress. After a Yes to the warning, setNextInvoiceNumber supplies the
    ''' bill number. A final bill gets an invoice header, is linked to the client's interim bills
    ''' and marks the checked WIP rows as billed; an interim bill is stored with CreatInvoice. The
    ''' saved invoice then joins the session list and grid and the entry fields are reset, while
    ''' answering No returns with nothing saved.
    ''' </summary>
    Private Sub ConfirmInvoice()

        Dim objInvoice As New Invoice

        Dim lRefNo As Long
        Dim lInvoiceRef As Long

        objInvoice.ClientCode = UCase(fClientID)
        objInvoice.ClientRef = fClientRef
        objInvoice.InvoiceDate = ccboBillDate.Value.Date
        objInvoice.Staff = ClsUser.sUserCode
        objInvoice.ClientName = fClientName

        If tb_Profit.TextLength > 0 Then

            objInvoice.Profit = tb_Profit.Text

        Else

            objInvoice.Profit = 0

        End If

        objInvoice.Narrative = tb_Narrative.Text

        'Set the Type of Bill
        If bFinal = True Then


            If MsgBox("Once timesheets have been added to a bill, the process cannot be reversed." _
                      + Environment.NewLine + "Do you want to continue?", MsgBoxStyle.Question + _
                               MsgBoxStyle.YesNo + MsgBoxStyle.Critical, "Billing") = MsgBoxResult.No Then

                Exit Sub

            End If

            Try

                ' If setNextInvoiceNumber throws, the error is shown and the invoice goes on
                ' without a number being set here.
                tb_BillNumber.Text = ModGlobal.fClientManager.setNextInvoiceNumber()


                objInvoice.InvoiceNumber = tb_BillNumber.Text.Trim()

            Catch ex As Exception

                MessageBox.Show("There was an error creating a new bill number. Press OK to continue.",
                                "Billing", MessageBoxButtons.OK, MessageBoxIcon.Error)

            End Try

            objInvoice.InterimBill = 0
            objInvoice.Final = True

        Else 'interim bill set up


            If MsgBox("Once an interim bill has been created, it cannot be deleted." _
                      + Environment.NewLine + "Do you want to continue?", MsgBoxStyle.Question + _
                               MsgBoxStyle.YesNo + MsgBoxStyle.Critical, "Billing") = MsgBoxResult.No Then

                Exit Sub

            End If

            Try

                tb_BillNumber.Text = ModGlobal.fClientManager.setNextInvoiceNumber()

                objInvoice.InvoiceNumber = tb_BillNumber.Text.Trim()

            Catch ex As Exception

                MessageBox.Show("There was an error creating a new bill number. Press OK to continue.",
                                 "Billing", MessageBoxButtons.OK, MessageBoxIcon.Error)

            End Try


            ' For an interim bill the typed amount is the InterimBill value, and the final and
            ' timesheet amounts are 0.
            objInvoice.InterimBill = NullStringCheckDouble(tb_BillTotal.Text)
            objInvoice.FinalBill = 0
            objInvoice.TimesheetTotal = 0
            objInvoice.Final = False

        End If

        ' Profit is recomputed from the text boxes at save time, replacing the value set from
        ' tb_Profit above.
        objInvoice.Profit = CalculateProfit()

        tb_Profit.Text = String.Format(objInvoice.Profit, "Currency")

        If bFinal = True Then


            objInvoice.Final = True
            ' The final bill's amounts come from the text boxes through NullStringCheckDouble.
            objInvoice.FinalBill = NullStringCheckDouble(tb_BillTotal.Text)
            objInvoice.TimesheetTotal = NullStringCheckDouble(tb_TimesheetTotal.Text)
            objInvoice.InterimBill = NullStringCheckDouble(tb_InterimTotal.Text)

            ' The header is created first because its returned ref becomes the invoice's
            ' InvoiceRef and is the ref that the interim bills and timesheets are tied to below.
            lInvoiceRef = ModGlobal.fClientManager.CreateNewInvoiceHeader(objInvoice)
            objInvoice.InvoiceRef = lInvoiceRef

            'Final bill, attach to interim bills.
            'Find the most recent interim bill header.

            If ModGlobal.fClientManager.DoInterimInvoicesExist(fClientRef) = False Then

                'Create interim bill header

                Dim objInterimInv As New Invoice

                ' When the client has no interim bills, a zero-amount interim record is created
                ' that carries the final bill's number and InvoiceRef.
                objInterimInv.ClientCode = objInvoice.ClientCode
                objInterimInv.ClientRef = objInvoice.ClientRef
                objInterimInv.InvoiceNumber = objInvoice.InvoiceNumber
                objInterimInv.Final = False
                objInterimInv.InterimBill = 0
                objInterimInv.TimesheetTotal = 0
                objInterimInv.Staff = ClsUser.sUserCode
                objInterimInv.InvoiceDate = String.Format(objInvoice.InvoiceDate, "dd,mm,yyyy")
                objInterimInv.Final = False
                objInterimInv.InvoiceRef = objInvoice.InvoiceRef

                lRefNo = ModGlobal.fClientManager.CreatInvoice(objInterimInv)

            End If

            'Need to set all the open bills to the newly created final bill.

            Try

                ' Ties the client's open interim bills to the new final header.
                ModGlobal.fClientManager.AssignFinalIdToInterim(lInvoiceRef, fClientRef)


                'Update all the timesheets as billed and archived to final bill

                Dim lsttimesheet As New List(Of Timesheet)
                Dim objtimesheet As Timesheet
                Dim row As GridEXRow

                ' The timesheets marked as billed are taken from the rows checked in grdWIP, not
                ' from fLstOfTimesheets.
                For Each row In grdWIP.GetCheckedRows

                    objtimesheet = row.DataRow

                    lsttimesheet.Add(objtimesheet)

                Next

                If lsttimesheet.Count > 0 Then

                    Try

                        ' An error here is reported, but the header was already created above, so
                        ' the final bill is still added to the session below.
                        ModGlobal.fClientManager.UpdateToBilledTimesheets(lsttimesheet, lInvoiceRef, True)

                    Catch ex As Exception

                        MessageBox.Show("An error occurred updating the selected timesheets. Press OK to continue.",
                                        "Billing", MessageBoxButtons.OK, MessageBoxIcon.Information)

                    End Try

                End If

            Catch ex As Exception

                MessageBox.Show(ex.ToString)

            End Try


        Else

            objInvoice.Final = False
            objInvoice.TimesheetTotal = NullStringCheckDouble(tb_TimesheetTotal.Text)
            ' CreatInvoice returns the new ref, which becomes the invoice's InvoiceRef after
            ' Profit is taken back from the profit box.
            lRefNo = ModGlobal.fClientManager.CreatInvoice(objInvoice)

            objInvoice.Profit = tb_Profit.Text
            objInvoice.InvoiceRef = lRefNo

        End If

        ' List(Of T) raises no change events, so the grid is rebound and its structure rebuilt
        ' before setUpSessionInvoiceGrid reapplies the column settings.
        fLstOfCurrentSessionInvoices.Add(objInvoice)

        grdInvoices.DataSource = fLstOfCurrentSessionInvoices
        grdInvoices.RetrieveStructure()
        setUpSessionInvoiceGrid()

        resetInvoiceFields()

    End Sub

    ''' <summary>
    ''' Confirm button shown on the bill tab for an interim bill.
    ''' </summary>
    Private Sub bt_ConfirmInvoice_Click(ByVal sender As Object, ByVal e As EventArgs) Handles bt_ConfirmInvoice.Click

        'Interim and Final Bill are the same up to this point. Need to update the tables in the DB.

        ConfirmInvoice()

        UpdateView()

    End Sub
    ''' <summary>
    ''' Reads the suspended bills twice: the first list is the working session bound to grdInvoices,
    ''' and the second is the baseline it is compared with. The baseline is created before the Try,
    ''' so it is not Nothing even when the read fails.
    ''' </summary>
    Private Sub LoadCurrentSessionBills()

        'Initialise sessions

        flstOfDBSessionInvoices = New List(Of Invoice)

        Try

            fLstOfCurrentSessionInvoices = fClientManager.getSuspendedBills()
            flstOfDBSessionInvoices = fClientManager.getSuspendedBills()

            grdInvoices.DataSource = fLstOfCurrentSessionInvoices
            grdInvoices.MoveFirst()


        Catch ex As Exception

            MessageBox.Show("There was an error retrieving the current session bills.",
                                "Billing", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

    End Sub

    ''' <summary>
    ''' Saves the list bound to grdInvoices as suspended bills, then reloads both lists so that
    ''' their Counts match and UpdateView disables Suspend. An empty session saves nothing but is
    ''' still reloaded.
    ''' </summary>
    Private Sub btn_Suspend_Click(ByVal sender As Object, ByVal e As Janus.Windows.Ribbon.CommandEventArgs) Handles btn_Suspend.Click

        Dim lstOfInvoicesInSession = DirectCast(grdInvoices.DataSource, List(Of Invoice))

        'Suspend the current session of Bills.

        If (lstOfInvoicesInSession.Count > 0) Then

            Try

                fClientManager.SuspendBills(lstOfInvoicesInSession)

                MessageBox.Show("The current billing session has been saved.", "Billing",
                                MessageBoxButtons.OK, MessageBoxIcon.Information)

            Catch ex As Exception

                MessageBox.Show(ex.Message)

            End Try

        End If

        LoadCurrentSessionBills()

        UpdateView()

    End Sub

    ''' <summary>
    ''' Yes deletes the suspended bills and so ends the session; No suspends the session instead,
    ''' through btn_Suspend_Click. Both paths reload the lists from the database and redraw.
    ''' </summary>
    Private Sub bt_Finish_Click(ByVal sender As Object, ByVal e As Janus.Windows.Ribbon.CommandEventArgs) Handles btn_Finish.Click


        If (MessageBox.Show("Do you want to close and clear the current billing session?",
                            "Billing Session",
                            MessageBoxButtons.YesNo,
                            MessageBoxIcon.Question) = DialogResult.Yes) Then

            bSuspend = True

            Try

                fClientManager.DeleteSuspendedBills()

                MessageBox.Show("The current billing session has been cleared.",
                                "Billing Session",
                                MessageBoxButtons.OK,
                                MessageBoxIcon.Information)

            Catch ex As Exception

                MessageBox.Show(ex.ToString)

            End Try

        Else

            btn_Suspend_Click(sender, e)

        End If

        LoadCurrentSessionBills()
        UpdateView()

    End Sub

    Private Sub bt_SearchClient_Click(ByVal sender As Object, ByVal e As Janus.Windows.Ribbon.CommandEventArgs)

        Dim objClientSelection As New FrmSelection()

        objClientSelection.Mode = FrmSelection.Modes.AllSingleSelect

        If objClientSelection.ShowDialog = Windows.Forms.DialogResult.OK Then


            fClientID = CType(objClientSelection.GRDSelection.CurrentRow.Cells("client id").Value, String)
            fClientName = CType(objClientSelection.GRDSelection.CurrentRow.Cells("name").Value, String)
            fClientRef = CType(objClientSelection.GRDSelection.CurrentRow.Cells("refno").Value, Int64)

            createNewInvoice(fClientRef)

        End If

        objClientSelection.Dispose()

    End Sub

    ''' <summary>
    ''' Runs on any cell change but acts only for the keySel selector column. fLstOfTimesheets is
    ''' replaced by a new list holding just the checked rows' Timesheet objects, which
    ''' GetTimesheetTotal then sums for the label and the timesheet box; grdWIP stays bound to the
    ''' earlier list object.
    ''' </summary>
    Private Sub grdWIP_CellValueChanged(ByVal sender As Object, ByVal e As ColumnActionEventArgs) Handles grdWIP.CellValueChanged

        Dim keySel As GridEXColumn = grdWIP.RootTable.Columns("keySel")

        Dim rowSel As GridEXRow

        fLstOfTimesheets = New List(Of Timesheet)

        If e.Column.Equals(keySel) Then

            Dim objRows As GridEXRow() = grdWIP.GetCheckedRows()

            If objRows.Count > 0 Then

                fSelection = True

            Else

                fSelection = False

            End If

            Dim objTimesheet As Timesheet

            For Each rowSel In objRows

                objTimesheet = rowSel.DataRow

                fLstOfTimesheets.Add(objTimesheet)

            Next

            lblTotal.Text = "Total WIP = " & FormatCurrency(GetTimesheetTotal())

            ' The plain number is written here, not currency; CalculateProfit parses either form.
            tb_TimesheetTotal.Text = CType(GetTimesheetTotal(), String)

            tb_Profit.Text = FormatCurrency(CalculateProfit())


            ' UpdateBillingView refreshes the shown bill number and last billed timestamp before
            ' redrawing.
            UpdateBillingView()

        End If

    End Sub
    ''' <summary>
    ''' Clearing the client box while no client ref is set resets the whole bill; Backspace in
    ''' tb_Client_PreviewKeyDown sets the ref to 0 first, so deleting the ID clears the form.
    ''' </summary>
    Private Sub tb_Client_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles tb_Client.TextChanged


        If tb_Client.Text = "" And fClientRef = 0 Then
            resetInvoiceFields()
            UpdateView()

        End If

    End Sub

    ''' <summary>
    ''' Picks a client from FrmSelection, reading refno, client id and name from the current row
    ''' with DBNull turned into empty text, then starts a bill for that client with
    ''' createNewInvoice.
    ''' </summary>
    Private Sub btn_AddBill_Click(ByVal sender As Object, ByVal e As Janus.Windows.Ribbon.CommandEventArgs) Handles btn_AddBill.Click

        Dim objClientSelection As New FrmSelection()

        objClientSelection.Mode = FrmSelection.Modes.AllSingleSelect

        If objClientSelection.ShowDialog = Windows.Forms.DialogResult.OK Then

            Dim strClientID As String
            Dim strClientName As String

            With objClientSelection.GRDSelection
                fClientRef = .GetValue("refno")
                If (.GetValue("client id") Is DBNull.Value) Then
                    strClientID = ""
                Else
                    strClientID = .GetValue("client id")
                End If

                If (.GetValue("name") Is DBNull.Value) Then
                    strClientName = ""
                Else
                    strClientName = .GetValue("name")
                End If

            End With

            fClientID = strClientID
            fClientName = strClientName

            tb_Client.Text = fClientID
            lblClientDetails.Text = fClientName
            lblClientDetails.Width = fClientName.Length

            createNewInvoice(fClientRef)

            UpdateView()

            ' Setting "0" fires tb_BillTotal_TextChanged; selecting all of it lets the first digit
            ' replace it, while KeyPress refuses a decimal point typed over that selected "0".
            tb_BillTotal.Text = "0"
            tb_BillTotal.SelectionStart = 0
            tb_BillTotal.SelectionLength = 9999
            tb_BillTotal.Focus()


        End If

        objClientSelection.Dispose()

    End Sub

    Private Sub btn_ClearBill_Click(ByVal sender As Object, ByVal e As Janus.Windows.Ribbon.CommandEventArgs) Handles btn_ClearBill.Click

        resetInvoiceFields()

    End Sub

    ''' <summary>
    ''' Puts the cursor in the client box once the form is on screen and clears the client label.
    ''' </summary>
    Private Sub frmBillingView_Shown(sender As Object, e As EventArgs) Handles Me.Shown

        tb_Client.Focus()
        lblClientDetails.Text = ""

    End Sub
    ''' <summary>
    ''' Checks or unchecks every WIP row depending on fSelection, then recomputes the checked total.
    ''' </summary>
    Private Sub btn_SelectAll_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_SelectAll.Click

        If Not fSelection Then

            grdWIP.CheckAllRecords()
            fSelection = True

        Else

            grdWIP.UnCheckAllRecords()
            fSelection = False

        End If

        GetWIPTotal()

        UpdateView()

    End Sub
    ''' <summary>
    ''' Redraws controls from state. ftypBill decides the WIP tab, the buttons, the type label and
    ''' whether the bill total can be edited. Suspend is enabled only when the session list Count
    ''' differs from the baseline, Finish only when the session holds a bill, and the Select All
    ''' caption follows fSelection. Both session lists have to be loaded before it runs.
    ''' </summary>
    Public Sub UpdateView()

        'Initial state of all tabs

        bt_Next.Visible = False
        bt_ConfirmInvoice.Visible = False
        tb_BillTotal.Enabled = False


        btn_Suspend.Enabled = False
        btn_Finish.Enabled = False

        Select Case ftypBill
            Case BillType.FinalBill

                tabBilling.TabPages("keywip").Enabled = True
                bt_Next.Visible = True
                bt_ConfirmInvoice.Visible = False
                lbl_InvoiceType.Text = "Final Bill"
                tb_BillTotal.Enabled = True
            Case BillType.InterimBill

                tabBilling.TabPages("keywip").Enabled = False
                bt_Next.Visible = False
                bt_ConfirmInvoice.Visible = True
                lbl_InvoiceType.Text = "Interim Bill"
                tb_BillTotal.Enabled = True
            Case BillType.None

                tabBilling.TabPages("keywip").Enabled = False
                bt_Next.Visible = False
                bt_ConfirmInvoice.Visible = False
                lbl_InvoiceType.Text = ""
                ' With fClientRef at 0, clearing the client box fires tb_Client_TextChanged, which
                ' resets the bill fields as well.
                tb_Client.Text = ""
                lblClientDetails.Text = "Client Name: "
        End Select


        If fLstOfCurrentSessionInvoices.Count = flstOfDBSessionInvoices.Count Then

            btn_Suspend.Enabled = False

        Else

            btn_Suspend.Enabled = True

        End If


        If fLstOfCurrentSessionInvoices.Count > 0 Then

            btn_Finish.Enabled = True

        Else

            btn_Finish.Enabled = False

        End If

        If bOverrideBills Then
            tb_BillNumber.ReadOnly = False

        Else
            tb_BillNumber.Enabled = True

        End If

        If fSelection = False Then

            btn_SelectAll.Text = "Select All"

        Else

            btn_SelectAll.Text = "Clear All"

        End If


    End Sub

    Private Sub bt_Back_Click(ByVal sender As Object, ByVal e As EventArgs) Handles bt_Back.Click

        tabBilling.SelectedTab = tabBilling.TabPages("keybill")

    End Sub

    ''' <summary>
    ''' Shows the next bill number only while a bill is in progress, and rereads the last billed
    ''' timestamp before redrawing.
    ''' </summary>
    Public Sub UpdateBillingView()

        If ftypBill <> BillType.None Then

            tb_BillNumber.Text = ModGlobal.fClientManager.GetNextBillNumber()

        End If

        fLastBilledTimestamp = ModGlobal.fClientManager.GetLastBilledTimestamp()


        UpdateView()


    End Sub
    ''' <summary>
    ''' Filters keys using what tb_BillTotal_KeyDown recorded, since KeyDown runs before KeyPress
    ''' for the same key. It refuses a second decimal point, a point into an empty box or over a
    ''' selected lone "0", any non-numeric key, and a digit once two digits follow the point.
    ''' </summary>
    Private Sub tb_BillTotal_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles tb_BillTotal.KeyPress

        ' A count of 2 means a second point was just typed; that key is dropped and the count goes
        ' back to 1.
        If iDecPtCount > 1 Then
            e.Handled = True
            iDecPtCount = 1
        End If

        If iDecPtCount > 0 Then

            If tb_BillTotal.TextLength = 1 And tb_BillTotal.Text = "0" Then

                If tb_BillTotal.SelectedText.Length > 0 Then

                    e.Handled = True
                    iDecPtCount = 0

                End If

            End If

            ' With a point counted and the box empty, the key is refused and the count returns to
            ' 0, so the text cannot start with a point.
            If tb_BillTotal.TextLength = 0 Then

                e.Handled = True
                iDecPtCount = 0

            End If

        End If

        If bNonNumEntered Then

            'Disable key press
            e.Handled = True

            Exit Sub

        End If

        If Char.IsDigit(e.KeyChar) Then
            Dim iPtLocation As Integer



            ' InStr is 1-based: for "12.34" the point is at 3 and 5 - 3 = 2 digits already follow,
            ' so another digit is refused; for "12.3", 4 - 3 = 1 and the digit is allowed. The
            ' whole text is measured, not the caret position.
            iPtLocation = InStr(1, tb_BillTotal.Text, ".", CompareMethod.Text)

            'there is already a decimal point

            If iPtLocation > 0 Then

                If (tb_BillTotal.Text.Length - iPtLocation) > 1 Then

                    e.Handled = True

                End If

            End If

        End If

    End Sub

    ''' <summary>
    ''' Classifies the key for the KeyPress that follows: top-row digits have key codes 48 to 57 and
    ''' numeric-pad digits 96 to 105. Together with Decimal, OemPeriod and Backspace these are the
    ''' accepted keys, and any other key sets bNonNumEntered.
    ''' </summary>
    Private Sub tb_BillTotal_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tb_BillTotal.KeyDown

        'Set default value before key down event starts

        bNonNumEntered = False

        Dim iKeyCode As Integer

        iKeyCode = CInt(e.KeyCode)

        'check for numbers

        'zero is from 48 and 9 is 57 injanus
        If (iKeyCode < 48 OrElse iKeyCode > 57) Then

            'if not pressed then check for numeric pad key presses
            If Not (iKeyCode >= 96 AndAlso iKeyCode <= 105) Then

                'and this is not the decimal point on  keyboard then
                If Not (e.KeyCode = Keys.Decimal) And Not (e.KeyCode = Keys.Back) And Not (e.KeyCode = Keys.OemPeriod) Then
                    bNonNumEntered = True

                End If

            End If

        End If


        'treats all numeric pad buttons as number pad not just the number keys which is correct
        If ModifierKeys = Keys.Shift Then

            ' Shift held on its own marks the key as non-numeric, so shifted digit keys that type
            ' symbols are refused.
            bNonNumEntered = True

        End If

        ' Each point key raises the count that KeyPress checks.
        If e.KeyCode = Keys.Decimal Or e.KeyCode = Keys.OemPeriod Then
            iDecPtCount = iDecPtCount + 1
        End If

        If e.KeyCode = Keys.Back Then

            If tb_BillTotal.Text.Length > 0 Then

                ' Backspace lowers the count when the text ends in a point; the last character is
                ' checked, not the one before the caret.
                If tb_BillTotal.Text(tb_BillTotal.TextLength - 1) = "." Then
                    iDecPtCount = iDecPtCount - 1

                End If

            End If

        End If

    End Sub

    ''' <summary>
    ''' For an interim bill the typed amount is copied as currency into the timesheet box, whose own
    ''' handler recomputes profit; for a final bill profit is recomputed directly. For example,
    ''' typing 300 on an interim bill shows £300.00 as the timesheet total and a profit of 0.
    ''' </summary>
    Private Sub tb_BillTotal_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles tb_BillTotal.TextChanged

        Dim sMyStr As String

        If bFinal = False Then

            sMyStr = tb_BillTotal.Text

            If sMyStr <> "" Then

                tb_TimesheetTotal.Text = FormatCurrency(tb_BillTotal.Text)

            Else

                tb_TimesheetTotal.Text = ""

            End If

        Else

            tb_Profit.Text = FormatCurrency(CalculateProfit())

        End If

    End Sub
    ''' <summary>
    ''' Cancelling keeps focus in the box. IsTextInteger shows its tooltip and the error icon is set
    ''' here; the Validated handler clears the error text once the check passes.
    ''' </summary>
    Private Sub tb_BillTotal_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles tb_BillTotal.Validating

        If Not IsTextInteger(tb_BillTotal) Then

            e.Cancel = True

            ErrorProvider1.SetError(tb_BillTotal, "invalid number")

        End If

        If (isMultipleDecPt(tb_BillTotal)) Then

            e.Cancel = True

        End If
    End Sub

    Private Sub tb_BillTotal_Validated(ByVal sender As Object, ByVal e As EventArgs) Handles tb_BillTotal.Validated


        ErrorProvider1.SetError(tb_BillTotal, "")


    End Sub

    ''' <summary>
    ''' Accepts empty text and anything Decimal.TryParse accepts, such as "12.50". On failure it
    ''' shows a five-second tooltip below the box and selects the text for retyping.
    ''' </summary>
    Private Function IsTextInteger(ByVal target As TextBox) As Boolean


        If target.TextLength = 0 Then
            Return True

        End If
        Dim ctr As Decimal = 0


        If Not Decimal.TryParse(target.Text, ctr) Then

            ToolTip1.Show("Text entered must be a number.",
                          target, 0, target.Height, 5000)

            target.SelectAll()

            Return False

        Else

            ToolTip1.SetToolTip(target, String.Empty)

            Return True

        End If

    End Function

    ''' <summary>
    ''' Empty text returns False at once, without scanning.
    ''' </summary>
    Private Function isMultipleDecPt(ByVal target As TextBox) As Boolean

        Dim iDecPtCount As Integer


        If target.TextLength > 0 Then

            For i = 0 To target.Text.Length - 1

                If target.Text(i).Equals(Keys.Decimal) Or target.Text(i).Equals(Keys.OemPeriod) Then

                    iDecPtCount = iDecPtCount + 1

                End If

            Next

            If iDecPtCount > 1 Then

                Return True

            Else

                Return False

            End If
        Else

            Return False

        End If

    End Function
    ''' <summary>
    ''' Handles keys in the client ID box. Backspace forgets the selected client. Tab or Enter looks
    ''' the typed ID up with FindClientFromId and starts a bill for that client, falling back to the
    ''' client selector when the box is empty or no client matches. Other keys are ignored.
    ''' </summary>
    Private Sub tb_Client_PreviewKeyDown(ByVal sender As Object, ByVal e As PreviewKeyDownEventArgs) Handles tb_Client.PreviewKeyDown

        Dim cClient As clsClient
        Dim strClientDetail As String


        Select Case e.KeyCode

            ' Key codes compare as numbers: in the Keys enum 8 is Back, 9 is Tab and 13 is Enter.
            Case 8  ' Backspace
                GoTo BackSpacePressed

            Case 9 ' Tab
                GoTo TabPressed

            Case 13 'Enter
                GoTo TabPressed

        End Select

        Exit Sub


TabPressed:

        If tb_Client.Text.Length > 0 Then

            cClient = fClientManager.FindClientFromId(tb_Client.Text)

            If Not cClient Is Nothing Then


                'We have found the client 


                fClientID = cClient.ClientID
                fClientName = cClient.ClientName
                fClientRef = cClient.Refno

                strClientDetail = cClient.ClientName

                lblClientDetails.Text = strClientDetail
                lblClientDetails.Width = strClientDetail.Length

                ' createNewInvoice opens the bill type dialog; if that is cancelled, UpdateView
                ' clears the client box again.
                createNewInvoice(cClient.Refno)

                UpdateView()

                ' Same preset as in btn_AddBill_Click: "0" is shown fully selected so that the
                ' first digit typed replaces it.
                tb_BillTotal.Text = "0"
                tb_BillTotal.SelectionStart = 0
                tb_BillTotal.SelectionLength = 9999
                tb_BillTotal.Focus()

            Else

                'We haven't found the client


                btn_AddBill.InvokeOnClick()

                Exit Sub

            End If

        Else

            btn_AddBill.InvokeOnClick()

        End If

        Exit Sub

BackSpacePressed:

        ' Clearing the ref lets tb_Client_TextChanged reset the form once the text becomes empty.
        fClientRef = 0
        fClientName = ""
        fClientID = ""

        Exit Sub


    End Sub

    ''' <summary>
    ''' A click in the selector column recomputes the checked total.
    ''' </summary>
    Private Sub grdWIP_Click(ByVal sender As Object, ByVal e As EventArgs) Handles grdWIP.Click

        Dim grdWIPColumnKey As GridEXColumn

        grdWIPColumnKey = grdWIP.CurrentColumn

        If Not grdWIPColumnKey Is Nothing Then

            If grdWIPColumnKey.Key = "keySel" Then

                GetWIPTotal()

            End If

        End If

    End Sub

    ''' <summary>
    ''' Asks Janus GetTotal for the sum of totalamount over rows whose keySel cell equals "true",
    ''' which are the checked rows; e.g. checked rows of £120 and £80 give £200.00. Writing the
    ''' timesheet box fires its TextChanged handler, which recomputes profit and dbTimesheetTotal.
    ''' </summary>
    Private Sub GetWIPTotal()

        Dim grdWIPColumnKey As GridEXColumn
        Dim gridFilter As GridEXFilterCondition
        Dim gridTotal As Decimal

        grdWIPColumnKey = grdWIP.RootTable.Columns("keySel")
        gridFilter = New GridEXFilterCondition(grdWIPColumnKey, ConditionOperator.Equal, "true")


        Dim amountCol As GridEXColumn = grdWIP.RootTable.Columns("totalamount")

        gridTotal = grdWIP.GetTotal(amountCol, AggregateFunction.Sum, gridFilter)

        lblTotal.Text = "Total WIP = " & FormatCurrency(gridTotal)

        tb_TimesheetTotal.Text = FormatCurrency(gridTotal)

    End Sub

    Private Sub grdWIP_FormattingRow(ByVal sender As Object, ByVal e As RowLoadEventArgs) Handles grdWIP.FormattingRow
    End Sub


    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        Me.Icon = My.Resources.PracticeManager

        ' The client manager is created only when none exists yet, so one that was already set up
        ' is reused.
        If fClientManager Is Nothing Then

            fClientManager = New CMCoordinator()

        End If

    End Sub
    ''' <summary>
    ''' Type of bill in progress; None means no bill, and UpdateView maps each value to the enabled
    ''' WIP tab, the visible buttons and the type label.
    ''' </summary>
    Public Enum BillType

        None = 0
        InterimBill = 1
        FinalBill = 2

    End Enum
End Class
