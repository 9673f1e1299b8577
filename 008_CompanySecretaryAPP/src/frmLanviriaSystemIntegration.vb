' Imports client, job and officer/partner records from the chosen Lanviria products (SA100, SA800,
' SA900, CT600, AP) into Practice Manager. Import runs each checked product in a fixed order
' through an iImportable held in a WithEvents field, so its ReportStatus events drive the progress
' bar and results box, then adds up the per-product counts and prints them. On load, the
' XML100/XML800/XML900 registry flags can switch the form into an auto-import mode that hides the
' choices, ticks the matching boxes and starts Import from the Shown event. After a successful
' auto run those flags are written back to "0".
Imports ClientManager_BLL
Imports Janus.Windows

Public Class frmLanviriaSystemIntegration

    ''' <summary>
    ''' ImportThis takes this field ByRef and sets it to Nothing in its Finally block, so it is
    ''' already cleared once each product's call returns.
    ''' </summary>
    Private WithEvents oImportable As iImportable

    ''' <summary>
    ''' True only while Import runs; FormClosing cancels any close while it is set.
    ''' </summary>
    Private bBusy As Boolean = False

    ''' <summary>
    ''' Client store count, read again before each product so that clients added earlier in the same
    ''' run are included; it is passed to the importer together with CM_License.Max.
    ''' </summary>
    Private iCurrentClientCount As Long

    ''' <summary>
    ''' Set on load when any XML flag is "1"; it makes Shown start Import at once, and it makes
    ''' Import reset the flags afterwards.
    ''' </summary>
    Private bAutoImport As Boolean

    ''' <summary>
    ''' {0} is filled with clsClientM.TAXVersion.
    ''' </summary>
    Private Const WarnNormal As String = "Create Fixed Deadlines imports the deadlines for the current job only, eg: Imports only Filing Tax Deadline for {0}."
    ''' <summary>
    ''' {0} is the return description and {1} the module, e.g. "You have SA100 returns in Tax, these
    ''' are now being imported...".
    ''' </summary>
    Private Const WarnAuto As String = "You have {0} in {1}, these are now being imported into Practice Manager."

    ''' <summary>
    ''' Only the product boxes count here, so ticking Create Deadlines on its own still shows the
    ''' error.
    ''' </summary>
    Private Sub btn_Import_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Import.Click

        'Lets go to import:
        If cb_APImport.Checked OrElse _
               cb_CT600Import.Checked OrElse _
               cb_SA100Import.Checked OrElse _
               cb_SA800Import.Checked OrElse _
               cb_SA900Import.Checked Then
            Me.Import()
        Else
            MessageBox.Show("Please select one of the Lanviria Services to import data from that product into Practice Manager.", "Lanviria Import", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

    End Sub

    ''' <summary>
    ''' Products run in the order SA100, SA800, SA900, CT600, AP, and their counts are summed into
    ''' oTotals. Controls stay locked and the cursor stays busy until the Finally block, even after
    ''' an error.
    ''' </summary>
    Private Sub Import()

        Dim s As String

        Dim oTotals As stcImportResults
        Dim oResults As stcImportResults

        Try
            Call EnableDisable(False)
            bBusy = True
            Me.Cursor = Cursors.WaitCursor

            ' Cleared so the box shows only this run's messages.
            tb_Results.Text = String.Empty

            'Work through all the systems selected - SA100, CT600 aswell...

            If cb_SA100Import.Checked Then 'TAX
                ' SA100, SA800 and SA900 share clsProgramTAX and differ only in the assessment
                ' string passed on to the importer.
                oImportable = New clsProgramTAX()
                oResults = ImportThis("SA100", oImportable)

                oTotals.Clients += oResults.Clients
                oTotals.Matters += oResults.Matters
                oTotals.Officers += oResults.Officers
                oImportable = Nothing
            End If

            If cb_SA800Import.Checked Then 'TAX
                oImportable = New clsProgramTAX()
                oResults = ImportThis("SA800", oImportable)

                oTotals.Clients += oResults.Clients
                oTotals.Matters += oResults.Matters
                oTotals.Officers += oResults.Officers
                oImportable = Nothing
            End If

            If cb_SA900Import.Checked Then 'TAX
                oImportable = New clsProgramTAX()
                oResults = ImportThis("SA900", oImportable)

                oTotals.Clients += oResults.Clients
                oTotals.Matters += oResults.Matters
                oTotals.Officers += oResults.Officers
                oImportable = Nothing
            End If

            If cb_CT600Import.Checked Then 'CT
                ' CT600 uses its own importer and passes an empty assessment string.
                oImportable = New clsProgramCT()

                'Empty string for CT600.
                oResults = ImportThis("", oImportable)

                oTotals.Clients += oResults.Clients
                oTotals.Matters += oResults.Matters
                oTotals.Officers += oResults.Officers
                oImportable = Nothing
            End If

            If cb_APImport.Checked Then 'AP
                oImportable = New clsProgramAP()
                oResults = ImportThis("AP", oImportable)

                oTotals.Clients += oResults.Clients
                oTotals.Matters += oResults.Matters
                oTotals.Officers += oResults.Officers
                oImportable = Nothing
            End If


            ' Zero totals print nothing; 1 prints "1 client imported." and 3 prints "3 clients
            ' imported.". Jobs and officers below follow the same rule.
            If oTotals.Clients > 0 Then
                If oTotals.Clients = 1 Then
                    s = oTotals.Clients.ToString() + " client imported."
                Else
                    s = oTotals.Clients.ToString() + " clients imported."
                End If

                Call OutputMessage(s)
            End If

            If oTotals.Matters > 0 Then
                If oTotals.Matters = 1 Then
                    s = oTotals.Matters.ToString() + " job imported."
                Else
                    s = oTotals.Matters.ToString() + " jobs imported."
                End If

                Call OutputMessage(s)
            End If

            If oTotals.Officers > 0 Then
                If oTotals.Officers = 1 Then
                    s = oTotals.Officers.ToString() + " officer/partner imported."
                Else
                    s = oTotals.Officers.ToString() + " officers/partners imported."
                End If

                Call OutputMessage(s)
            End If

            'Reset XML100 and/or XML800 by saving flags:
            If bAutoImport Then
                ' All three flags are cleared, whichever were set, using the same TAX and TRUSTS
                ' keys that Load reads. An exception jumps past this point, so the flags stay "1"
                ' and the next load runs the auto import again.
                SaveSetting(String.Format("TAX {0}", clsClientM.TAXVersion), "Controls", "XML100", "0")
                SaveSetting(String.Format("TAX {0}", clsClientM.TAXVersion), "Controls", "XML800", "0")
                SaveSetting(String.Format("TRUSTS {0}", clsClientM.TRUSTSVersion), "Controls", "XML900", "0")
            End If

        Catch ex As Exception

            ' This includes the exception ImportThis raises for a null service list, whose Source
            ' holds the explanation; it is shown with the "Import Error" title, and any other
            ' exception gets "Practice Manager Error".
            If TypeOf (ex) Is NullReferenceException Then
                MsgBox("" & ex.Source & vbNewLine & _
                       vbNewLine & _
                       ex.Message & vbNewLine & _
                       vbNewLine & _
                       "Please call support.", MsgBoxStyle.Critical, "Import Error")
            Else
                MsgBox("" & ex.Source & vbNewLine & _
                       vbNewLine & _
                       ex.Message & vbNewLine & _
                       vbNewLine & _
                       "Please call support.", MsgBoxStyle.Critical, "Practice Manager Error")
            End If

        Finally
            If Not (oImportable Is Nothing) Then
                oImportable = Nothing
            End If

            Me.Cursor = Cursors.Default

            bBusy = False
            Call EnableDisable(True)
        End Try


    End Sub

    ''' <summary>
    ''' Loads the service list, builds the AP client-type list, reads the client count and hands
    ''' everything to the importer. Exceptions are rethrown to Import's handler. Because oImportable
    ''' is ByRef, the Finally block clears the caller's variable too.
    ''' </summary>
    Private Function ImportThis(ByVal sAssessment As String, ByRef oImportable As iImportable) As stcImportResults

        Dim oImportResults As stcImportResults

        Try

            OutputMessage("Initialising Import...")

            Dim AllServices As Data.DataTable = ClientManager_BLL.clsServiceManager.GetAllServicesDatatable

            ' DoEvents lets the form repaint the message before the blocking calls.
            Application.DoEvents()

            If AllServices Is Nothing Then
                Throw New NullReferenceException() With {.Source = "Service Manager is returning a null set for the service list."}
            End If

            Dim selectedCheckedItems As GridEX.GridEXRow()

            ' Stays empty for every product except AP.
            Dim selectedList As System.Collections.Generic.List(Of PMSelectedObject) = New List(Of PMSelectedObject)
            ''Changing the client type list for AP.
            If sAssessment = "AP" Then
                selectedCheckedItems = grd_ClientTypes.GetCheckedRows
                ' With no types ticked, the user is told and Nothing is returned without the
                ' importer ever being called.
                If selectedCheckedItems.Length = 0 Then
                    MessageBox.Show("Please select some client types from the grid and then continue the import from the AP product", "Import from AP", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Return Nothing
                Else
                    Dim sh As PMSelectedObject

                    For Each row As GridEX.GridEXRow In selectedCheckedItems
                        sh = CType(row.DataRow, PMSelectedObject)

                        ' Matches the descriptions built in Load, ignoring case. "Limited
                        ' Companies" becomes two entries (FRS 2, FRSE 5) and "LLPs" becomes two
                        ' (3, 6), while other types pass through unchanged. Ticking Sole Traders
                        ' and LLPs therefore gives three entries.
                        Select Case sh.Description.ToLower
                            Case "limited companies"
                                sh = New PMSelectedObject("Limited Co FRS", 2)
                                selectedList.Add(sh)
                                sh = New PMSelectedObject("Limited Co FRSE", 5)
                                selectedList.Add(sh)
                            Case "llps"
                                sh = New PMSelectedObject("LLP FRS", 3)
                                selectedList.Add(sh)
                                sh = New PMSelectedObject("LLP FRSE", 6)
                                selectedList.Add(sh)
                            Case Else
                                selectedList.Add(sh)
                        End Select
                    Next
                End If
            End If

            iCurrentClientCount = ClientStoreBLL.GetClientstoreCount

            Application.DoEvents()

            ' The Create Deadlines box decides whether the importer also creates fixed deadlines.
            oImportResults = oImportable.ImportRecordsIntoPracticeManager(AllServices, iCurrentClientCount, sAssessment, CM_License.Max, cb_CreateDeadlines.Checked, selectedList)

        Catch ex As Exception
            Throw
        Finally
            oImportable = Nothing
        End Try

        Return oImportResults

    End Function

    Private Sub btn_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Close.Click

        Me.Close()

    End Sub

    ''' <summary>
    ''' Any percentage below the bar's Minimum is ignored completely, message included.
    ''' </summary>
    Private Sub oImportable_ReportStatus(ByVal sMessage As String, ByVal iCompletePercent As Long) Handles oImportable.ReportStatus

        If (iCompletePercent >= pbar_Import.Minimum) Then
            pbar_Import.Value = CInt(iCompletePercent)

            If Not String.IsNullOrEmpty(sMessage) Then
                OutputMessage(sMessage)
            End If

            ' The import runs on the UI thread, so Refresh forces the bar to repaint between
            ' steps.
            pbar_Import.Refresh()
        End If

    End Sub

    ''' <summary>
    ''' Locks or unlocks every selection control and both buttons, so nothing can change while an
    ''' import runs.
    ''' </summary>
    Private Sub EnableDisable(ByVal bEnabled As Boolean)

        Label1.Enabled = bEnabled
        btn_Import.Enabled = bEnabled
        btn_Close.Enabled = bEnabled
        cb_SA100Import.Enabled = bEnabled
        cb_SA800Import.Enabled = bEnabled
        cb_SA900Import.Enabled = bEnabled
        cb_CT600Import.Enabled = bEnabled
        cb_CreateDeadlines.Enabled = bEnabled
        lbl_CreateWarning.Enabled = bEnabled

        cb_APImport.Enabled = bEnabled
        grd_ClientTypes.Enabled = bEnabled

    End Sub

    ''' <summary>
    ''' Disabling btn_Close does not stop the window's own close box, so closing is blocked here
    ''' too.
    ''' </summary>
    Private Sub frmLanviriaSystemIntegration_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        If (bBusy = True) Then
            e.Cancel = True
        End If

    End Sub

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.Icon = My.Resources.PracticeManager
    End Sub

    ''' <summary>
    ''' Empty messages are skipped. Each message is preceded by a newline, so the first line of the
    ''' box stays blank.
    ''' </summary>
    Private Sub OutputMessage(ByVal sMessage As String)

        If sMessage.Length > 0 Then
            tb_Results.AppendText(vbNewLine + sMessage)
        End If

    End Sub

    Private Sub frmLanviriaSystemIntegration_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' To save a headache later:

        Dim bXML100 As Boolean = False
        Dim bXML800 As Boolean = False
        Dim bXML900 As Boolean = False

        ' A flag counts only when its stored value is "1"; a missing key reads as "0".
        bXML100 = (GetSetting(String.Format("TAX {0}", clsClientM.TAXVersion), "Controls", "XML100", "0") = "1")
        bXML800 = (GetSetting(String.Format("TAX {0}", clsClientM.TAXVersion), "Controls", "XML800", "0") = "1")
        bXML900 = (GetSetting(String.Format("TRUSTS {0}", clsClientM.TRUSTSVersion), "Controls", "XML900", "0") = "1")


        Dim sh As PMSelectedObject
        Dim selectableClient As System.Collections.Generic.List(Of PMSelectedObject) = New List(Of PMSelectedObject)

        ''Changing the client type list for AP.
        sh = New PMSelectedObject("Sole Traders", ClientManager_BLL.clsClientM.ClientTypes.clientsoletrader)
        selectableClient.Add(sh)
        sh = New PMSelectedObject("Partnerships", ClientManager_BLL.clsClientM.ClientTypes.clientpartnership)
        selectableClient.Add(sh)
        sh = New PMSelectedObject("Limited Companies", ClientManager_BLL.clsClientM.ClientTypes.clientcompany)
        selectableClient.Add(sh)
        sh = New PMSelectedObject("Charities", ClientManager_BLL.clsClientM.ClientTypes.clientcharity)
        selectableClient.Add(sh)
        sh = New PMSelectedObject("LLPs", ClientManager_BLL.clsClientM.ClientTypes.clientllp)
        selectableClient.Add(sh)

        'Click to add a checkbox to the client types grids.
        Dim oCol As New GridEX.GridEXColumn("selecttype", GridEX.ColumnType.CheckBox, GridEX.EditType.CheckBox)
        ' As the selector column, it supplies the rows that GetCheckedRows returns.
        oCol.ActAsSelector = True

        With grd_ClientTypes
            .DataSource = selectableClient
            .RetrieveStructure()
            .RootTable.Caption = "Import from the AP Client Types"
            .RootTable.TableHeader = Janus.Windows.GridEX.InheritableBoolean.True
            ' DBValue is hidden, so only the description and the checkbox show.
            .RootTable.Columns("DBValue").Visible = False
            .RootTable.Columns("Description").Width = 225

            .RootTable.Columns.Insert(0, oCol)
            .RootTable.Columns("selecttype").Width = 40

            'Select all of the types.
            .CheckAllRecords()
        End With

        ' Sets the grid's starting visibility from the AP box.
        Call UpdateAPDisplay()

        'Is there any auto-import waiting?
        If bXML100 OrElse _
            bXML800 OrElse _
            bXML900 Then

            'There is, setttle in for the ride - the user will be prevented from doing much, and cannot
            'deselect the og thing anyway.

            lbl_CreateWarning.Top = Label1.Top

            ' Any two set flags give the "multiple return types" text; otherwise the single set
            ' flag picks the message.
            If (bXML100 AndAlso bXML800) _
                OrElse (bXML100 AndAlso bXML900) _
                OrElse (bXML800 AndAlso bXML900) Then
                lbl_CreateWarning.Text = String.Format(WarnAuto, "multiple return types", "other modules")
            ElseIf bXML100 Then
                lbl_CreateWarning.Text = String.Format(WarnAuto, "SA100 returns", "Tax")
            ElseIf bXML800 Then
                lbl_CreateWarning.Text = String.Format(WarnAuto, "SA800 returns", "Tax")
            Else
                lbl_CreateWarning.Text = String.Format(WarnAuto, "SA900 returns", "Trusts")
            End If

            ' The results box moves up and grows into the space left by the hidden controls.
            tb_Results.Top = lbl_CreateWarning.Top + lbl_CreateWarning.Height
            tb_Results.Height = pbar_Import.Top - tb_Results.Top - 1

            Label1.Visible = False
            cb_CreateDeadlines.Visible = False
            cb_CT600Import.Visible = False
            cb_SA100Import.Visible = False
            cb_SA800Import.Visible = False
            cb_SA900Import.Visible = False

            ' Auto mode always creates deadlines and never imports CT600; this code leaves the AP
            ' box as it is.
            cb_CreateDeadlines.Checked = True
            cb_CT600Import.Checked = False
            cb_SA100Import.Checked = bXML100
            cb_SA800Import.Checked = bXML800
            cb_SA900Import.Checked = bXML900

            ' With the Import button hidden, the run starts from the Shown event instead.
            btn_Import.Visible = False
            bAutoImport = True

            'Going straight to Lanviria XML100/800/900
        Else

            ' Manual mode shows the deadline warning for the current tax version.
            lbl_CreateWarning.Text = String.Format(WarnNormal, clsClientM.TAXVersion.ToString)

            bAutoImport = False
        End If


    End Sub

    ''' <summary>
    ''' Runs here rather than in Load, so the form is already on screen before the blocking import
    ''' begins.
    ''' </summary>
    Private Sub frmLanviriaSystemIntegration_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        If bAutoImport Then
            Call Import()
        End If
    End Sub

    Private Sub cb_APImport_CheckedChanged(sender As Object, e As EventArgs) Handles cb_APImport.CheckedChanged
        Call UpdateAPDisplay()
    End Sub

    ''' <summary>
    ''' The client-type grid is shown only while the AP import is ticked.
    ''' </summary>
    Private Sub UpdateAPDisplay()
        If cb_APImport.Checked Then
            grd_ClientTypes.Visible = True
        Else
            grd_ClientTypes.Visible = False
        End If
    End Sub
End Class
