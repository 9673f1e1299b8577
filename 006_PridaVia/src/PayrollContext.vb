' Implements IContext for the payroll list. It binds PAY_EMPLOYEE rows to the grid of
' frmPayrollList and reads each row's SendSelect tick box. When printing, it fills a template for
' each ticked employee through KCommsTemplateParser. All data access goes through the shared Dac,
' whose DataPath is set from the settings both when ApplicationSettings is assigned and again in
' Show. Each printed letter is written to the log-file handler and sets the employee's
' AENotificationSent value. The settings, company, template and log-file handlers must be assigned
' before Show or PrintOut, which read them directly.
Imports AEShared
Imports QuameRia
Imports DocumentFormat.OpenXml
Imports DocumentFormat.OpenXml.Packaging
Imports DocumentFormat.OpenXml.Wordprocessing

Public Class PayrollContext
    Implements IContext

    Private m_Comms As absApplicationSettings = Nothing
    ''' <summary>
    ''' The parameterless constructor keeps this new form. The other constructor replaces it with
    ''' the passed form, which must be a frmPayrollList or the cast throws.
    ''' </summary>
    Private m_Form As frmPayrollList = New frmPayrollList()
    Private m_Logfile As absKLogFile = Nothing
    Private m_Templates As absTemplates = Nothing
    Private m_Company As absCompany = Nothing

    Public Sub New()

    End Sub

    Public Sub New(ByVal pComms As absApplicationSettings, ByVal pForm As Form, ByVal pTemplates As absTemplates, pCompany As absCompany)
        m_Form = CType(pForm, frmPayrollList)
        m_Comms = pComms
        m_Templates = pTemplates
        m_Company = pCompany
    End Sub

    Property ApplicationSettings() As absApplicationSettings Implements IContext.ApplicationSettings
        Get
            Return m_Comms
        End Get
        Set(ByVal value As absApplicationSettings)
            m_Comms = value
            ' Points Dac at the linked data path, then runs CheckDataPath. When that succeeds, the
            ' path becomes LocalApplicationData\VirtualStore plus the linked path minus its first
            ' three characters, so "C:\Pay\Data" gives "...\VirtualStore\Pay\Data".
            Dac.DataPath = m_Comms.LinkedDataPath
            If CheckDataPath(0) Then
                Dac.DataPath = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "\VirtualStore\" & m_Comms.LinkedDataPath.Substring(3)
            End If
        End Set
    End Property

    Property LogfileHandler() As absKLogFile Implements IContext.LogfileHandler
        Get
            Return m_Logfile
        End Get
        Set(ByVal value As absKLogFile)
            m_Logfile = value
        End Set
    End Property

    Property TemplateHandler() As absTemplates Implements IContext.TemplateHandler
        Get
            Return m_Templates
        End Get
        Set(ByVal value As absTemplates)
            m_Templates = value
        End Set
    End Property

    Property Company() As absCompany Implements IContext.Company
        Get
            Return m_Company
        End Get
        Set(ByVal value As absCompany)
            m_Company = value
        End Set
    End Property

    ''' <summary>
    ''' Clears SendSelect on every row by moving the grid's current row to each index in turn, which
    ''' leaves the last row current. Layout is suspended and a wait cursor shown while this runs.
    ''' </summary>
    Public Sub DeSelectAll() Implements IContext.DeSelectAll
        With m_Form
            .Cursor = Cursors.WaitCursor
            .SuspendLayout()
            If .grdEmployees.RowCount <> 0 Then
                For iloop As Integer = 0 To .grdEmployees.RowCount - 1
                    .grdEmployees.Row = iloop
                    .grdEmployees.CurrentRow.Cells("SendSelect").Value = False
                Next
            End If
            .ResumeLayout(False)
            .Cursor = Cursors.Default
        End With
    End Sub

    ''' <summary>
    ''' Returns True only if Dac connects and accepts a write. The update sets serial_no to itself,
    ''' so no data changes. Any exception gives False.
    ''' </summary>
    Public Function CheckDataPath(ByVal iloop As Integer) As Boolean
        Try
            Dac.ConnectionCheck()
            Dac.ExecNonQuery("Update SYS_COMPANY set serial_no = serial_no")
            Return True
        Catch
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Makes two passes over the grid. The first counts ticked rows to size the progress bar. The
    ''' second queries each ticked employee, fills the template, logs the output and sets the
    ''' notification value.
    ''' </summary>
    Public Sub PrintOut(ByVal TemplatePath As String, ByRef m_Prb As frmProgress) Implements IContext.PrintOut
        Dim CommsData As DataTable = Nothing
        Dim OutPutFileName As String = String.Empty
        Dim TotalCount As Int64 = 0
        Dim StepSize As Int64 = 0
        Dim LogFile As KLogFileEntry = Nothing
        Dim sqlstr As New System.Text.StringBuilder
        Dim countIterations As Int64
        Dim OutPutName As String
        'first pass for count.
        With m_Form
            If .grdEmployees.RowCount <> 0 Then
                For iloop As Integer = 0 To .grdEmployees.RowCount - 1
                    .grdEmployees.Row = iloop
                    If .grdEmployees.CurrentRow.Cells("SendSelect").Value = True Then
                        TotalCount += 1
                    End If
                Next
            End If
        End With

        ' From 100 ticked rows upward, the bar is capped at 100 steps and advances once every
        ' StepSize rows. CLng rounds to even, so 250 rows give StepSize 2 (250/100 = 2.5) and 125
        ' possible advances, which the check below stops at 100. Below 100, each ticked row is one
        ' step, and zero rows give a bar maximum of 0.
        If TotalCount >= 100 Then
            StepSize = CLng(TotalCount / 100)
            TotalCount = 100
        Else
            StepSize = 1
        End If

        With m_Prb
            .lblMessage.Text = "Creating Output"
            .OutPutPath = m_Templates.OutputPath
            .pbBar.Maximum = TotalCount
            .pbBar.Value = 0
            Application.DoEvents()
        End With

        With m_Form
            If .grdEmployees.RowCount <> 0 Then
                For iloop As Integer = 0 To .grdEmployees.RowCount - 1
                    .grdEmployees.Row = iloop
                    ' This is tested before countIterations is incremented, so (countIterations +
                    ' 1) is the row's 1-based position among ticked rows. With StepSize 2 the bar
                    ' moves on the 2nd, 4th, 6th ticked row, and so on.
                    If .grdEmployees.CurrentRow.Cells("SendSelect").Value = True AndAlso (countIterations + 1) Mod StepSize = 0 AndAlso m_Prb.pbBar.Value < TotalCount Then
                        m_Prb.pbBar.Value += 1
                    End If

                    If .grdEmployees.CurrentRow.Cells("SendSelect").Value = True Then
                        countIterations += 1

                        sqlstr.Clear()
                        sqlstr.Append("SELECT PE.TITLE, PE.FORENAME, PE.SURNAME, PE.ADDRESS1, PE.ADDRESS2, PE.ADDRESS3, PE.ADDRESS4, PE.POSTCODE, PE.AEASSESMENTDATE, PE.DeferDate, PP.NAME AS PensionProviderName ")
                        sqlstr.Append("FROM PAY_EMPLOYEE AS PE LEFT JOIN PAY_PENSIONS AS PP ON PE.PENSIONLINK = PP.REFNO ")
                        ' The LEFT JOIN keeps employees with no matching pension provider; for
                        ' them PensionProviderName comes back null.
                        sqlstr.AppendFormat("WHERE PE.RefNo = {0}", CLng(.grdEmployees.CurrentRow.Cells("RefNo").Value))
                        CommsData = Dac.ExecDataTable(sqlstr.ToString)

                        Dim tparser As New KCommsTemplateParser(TemplatePath, m_Templates.OutputPath, CommsData, m_Company)
                        tparser.setBookmarks()
                        ' The returned name is treated as the output file's full path; a blank
                        ' result skips both the log entry and the notification update.
                        OutPutFileName = tparser.ProcessBookmarks()

                        'Do logfile entry.
                        If Not String.IsNullOrEmpty(OutPutFileName.Trim) Then
                            ' Strips the output folder and its separator, which relies on the file
                            ' lying inside OutputPath: "C:\Out\letter.docx" with OutputPath
                            ' "C:\Out" gives "letter.docx".
                            OutPutName = OutPutFileName.Substring(m_Templates.OutputPath.Length + 1)
                            LogFile = New KLogFileEntry(0, .grdEmployees.CurrentRow.Cells("Refno").Value, TemplatePath, Date.Today, Environment.UserName, m_Templates.OutputPath, OutPutName)
                            ' Stage 1 is written for every printed employee, whether or not the
                            ' log write below succeeds.
                            setAENotificationSent(.grdEmployees.CurrentRow.Cells("RefNo").Value, 1)
                            If Not m_Logfile.WriteLogFile(m_Comms, LogFile) Then
                                MsgBox("Unable to write log entry", MsgBoxStyle.Information, "Log File")
                            End If
                        End If
                    End If
                    ' DoEvents after each row lets the progress form repaint during the loop.
                    Application.DoEvents()
                Next
            End If
        End With

        ' Hands the count of processed ticked rows to the progress form before closing it. Because
        ' m_Prb is ByRef, setting it to Nothing also clears the caller's variable.
        m_Prb.lmaxletters = countIterations
        m_Prb.Close()
        m_Prb = Nothing
    End Sub

    Public Sub SelectAll() Implements IContext.SelectAll
        With m_Form
            .Cursor = Cursors.WaitCursor
            .SuspendLayout()
            If .grdEmployees.RowCount <> 0 Then
                For iloop As Integer = 0 To .grdEmployees.RowCount - 1
                    .grdEmployees.Row = iloop
                    .grdEmployees.CurrentRow.Cells("SendSelect").Value = True
                Next
            End If
            .Cursor = Cursors.Default
            .ResumeLayout(False)
        End With
    End Sub

    ''' <summary>
    ''' Returns True at the first ticked row, which leaves that row current; when no row is ticked,
    ''' the last row stays current.
    ''' </summary>
    Public Function Selected() As Boolean Implements IContext.Selected
        Dim RetVal As Boolean = False
        With m_Form
            .SuspendLayout()
            If .grdEmployees.RowCount <> 0 Then
                For iloop As Integer = 0 To .grdEmployees.RowCount - 1
                    .grdEmployees.Row = iloop
                    If .grdEmployees.CurrentRow.Cells("SendSelect").Value = True Then
                        RetVal = True
                        Exit For
                    End If
                Next
            End If
            .ResumeLayout(False)
        End With
        Return RetVal
    End Function

    ''' <summary>
    ''' With LinkedTable set, only employees whose Employee_ID appears in TEMP_TABLE are listed,
    ''' ordered by TEMP_TABLE's Refno; otherwise every PAY_EMPLOYEE row is loaded.
    ''' </summary>
    Public Sub Show() Implements IContext.Show
        Dim sqlStr As String = String.Empty
        Try
            Dac.DataPath = m_Comms.LinkedDataPath

            With m_Form
                .Text = "Payroll - " & m_Company.CompanyName
                .Stage = m_Comms.LinkedStage
                If m_Comms.LinkedTable Then
                    sqlStr = "SELECT PE.Refno,PE.Employee_ID,PE.DEPT,PE.SURNAME,PE.FORENAME,PE.DOB,PE.AESTATUS, PE.AENotificationSent FROM PAY_EMPLOYEE AS PE INNER JOIN TEMP_TABLE AS TT ON PE.Employee_ID = TT.Employee_ID order by tt.Refno"
                Else
                    sqlStr = "SELECT Refno,Employee_ID,DEPT,SURNAME,FORENAME,DOB,AESTATUS, AENotificationSent FROM PAY_EMPLOYEE"
                End If
                .GridDataTable = Dac.ExecDataTable(sqlStr)

                setDepartmentList()

                ' MDIComms here is the VB default form instance, so the list becomes a child of
                ' the running shell and uses its visual style manager.
                .MdiParent = MDIComms
                .SetVisualStyleManager(MDIComms.VisualStyleManager1)
                .Show()

                ' After the form is shown, a nonzero LinkedRefno ticks the first row with that
                ' RefNo, so that employee arrives preselected.
                If m_Comms.LinkedRefno <> 0 Then
                    For iloop As Integer = 0 To .grdEmployees.RowCount - 1
                        .grdEmployees.Row = iloop
                        If .grdEmployees.CurrentRow.Cells("RefNo").Value = m_Comms.LinkedRefno Then
                            .grdEmployees.CurrentRow.Cells("SendSelect").Value = True
                            Exit For
                        End If
                    Next
                End If
            End With
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

#Region "Private Sub/Functions"

    ''' <summary>
    ''' Turns the DEPT column into a lookup: codes from SYS_LOOKUP rows of type 'DP' are displayed
    ''' as their descriptions, and CompareTarget.Value makes comparisons use the stored code rather
    ''' than the text.
    ''' </summary>
    Private Sub setDepartmentList()
        Dim drTable As DataTable = Nothing
        Dim SSCColumn As Janus.Windows.GridEX.GridEXColumn

        Try

            SSCColumn = m_Form.grdEmployees.RootTable.Columns("DEPT")
            drTable = Dac.ExecDataTable("SELECT CODE,DESC FROM SYS_LOOKUP WHERE [TYPE] = 'DP'")
            SSCColumn.HasValueList = True

            Dim valuelist As Janus.Windows.GridEX.GridEXValueListItemCollection = SSCColumn.ValueList
            For Each drRow As DataRow In drTable.Rows
                valuelist.Add(drRow("CODE"), CType(drRow("DESC"), String))
            Next

            SSCColumn.CompareTarget = Janus.Windows.GridEX.ColumnCompareTarget.Value
            SSCColumn.DefaultGroupInterval = Janus.Windows.GridEX.GroupInterval.LabelValue

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Sets AENotificationSent to pStage for one employee. Both numbers are concatenated into the
    ''' SQL text, and the result of ExecNonQuery is returned as the Boolean.
    ''' </summary>
    Private Function setAENotificationSent(ByVal pRefNo As Int64, ByVal pStage As Int64) As Boolean
        Dim iAdded As Boolean = False

        Try
            iAdded = Dac.ExecNonQuery("UPDATE PAY_EMPLOYEE SET AENotificationSent = " & pStage.ToString & " WHERE RefNo = " & pRefNo.ToString)
        Catch ex As Exception
            Throw ex
        End Try
        Return iAdded

    End Function

#End Region

End Class
