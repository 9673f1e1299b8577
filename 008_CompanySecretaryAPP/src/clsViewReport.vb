' Loads Crystal Reports files and either shows them in a modal FrmViewer or exports them to PDF.
' Each path loads a ReportDocument, sets its record selection formula, may fill parameters,
' formula-field text or a bound data source, and logs every table on to the same client database
' before the report runs. Two methods keep the loaded document in fReportDocument and pass this
' instance to the viewer as ReportView. RefreshReport relies on that document, together with the
' inputs stored by the DataSet overload, to bind fresh data to the same document. Most paths
' resolve report names against GetRegStringReportsPath, and one uses a fixed folder under the exe
' path.
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Collections.Generic

Public Class clsViewReport
    Dim CrystalFilePath As String = System.IO.Path.Combine(GetRegString("exepath"), "Reports\")
    ''' <summary>
    ''' Only the first GenerateReportToView overload loads from this folder. The trailing backslash
    ''' lets a file name be appended with &amp;, so an exe path of C:\App gives C:\App\Reports 2015\
    ''' plus the name.
    ''' </summary>
    Dim CrystalFilePath2015 As String = System.IO.Path.Combine(GetRegString("exepath"), "Reports 2015\")
    ''' <summary>
    ''' Shared by the DataSet-and-parameters overload, GenerateReportToViewWithParameters and
    ''' RefreshReport. Those two show methods leave it loaded rather than closing it in a Finally,
    ''' which lets RefreshReport work on the same document later.
    ''' </summary>
    Dim fReportDocument As ReportDocument
    ''' <summary>
    ''' These five properties are set only by the overload that takes a DataSet and a parameter
    ''' dictionary. RefreshReport reads oReportClass and ReportParameterDictionary from them.
    ''' </summary>
    Public Property oReportClass As Object
    Public Property ReportFilePath As String
    Public Property ReportDataSet As System.Data.DataSet
    Public Property ReportFormula As String
    Public Property ReportParameterDictionary As Dictionary(Of String, String)

    ''' <summary>
    ''' Binds Datain directly to the report, so the report shows that object's data and no database
    ''' logon is applied. Errors go to a message box instead of the caller, and the Finally closes
    ''' and disposes the document whether or not the viewer opened.
    ''' </summary>
    Public Sub GenerateReportToView(ByVal CrystalFile_In As String, ByVal Datain As Object, ByVal sformula As String)

        Cursor.Current = Cursors.WaitCursor

        Dim rptFile As New CrystalDecisions.CrystalReports.Engine.ReportDocument

        Try

            Dim frmView As New FrmViewer

            rptFile.Load(CrystalFilePath2015 & CrystalFile_In)

            rptFile.SetDataSource(Datain)

            rptFile.RecordSelectionFormula = sformula

            frmView.crviewer.ReportSource = rptFile

            ' The wait cursor is cleared before ShowDialog, because ShowDialog blocks until the
            ' user closes the viewer.
            Cursor.Current = Cursors.Default

            frmView.ShowDialog()

            frmView.Dispose()

        Catch ex As Exception

            MessageBox.Show(ex.Message.ToString, "Crystal Report", MessageBoxButtons.OK)

        Finally

            rptFile.Close()
            rptFile.Dispose()

        End Try
    End Sub

    ''' <summary>
    ''' Runs the report against its own database tables with no bound data. The viewer's refresh,
    ''' drill-down and parameter panel are switched off, so the user sees only this one selection.
    ''' </summary>
    Public Sub GenerateReportToView(ByVal CrystalFile_In As String, ByVal sformula As String)

        Cursor.Current = Cursors.WaitCursor

        Dim oConnInfo As New CrystalDecisions.Shared.ConnectionInfo
        Dim oTblLogin As New CrystalDecisions.Shared.TableLogOnInfo
        ' It starts as Nothing so the Finally can tell whether GetReportDocument returned a
        ' document before an exception.
        Dim defInstance As ReportDocument = Nothing

        Try

            Dim frmview As New FrmViewer

            defInstance = GetReportDocument(CrystalFile_In)

            defInstance.RecordSelectionFormula = sformula

            frmview.crviewer.ReportSource = defInstance

            frmview.crviewer.EnableRefresh = False
            frmview.crviewer.EnableDrillDown = False
            frmview.crviewer.ShowParameterPanelButton = False
            frmview.crviewer.EnableToolTips = True

            ' Every path in this class uses the same database name, server name and PMPassword.
            ' They are put in one ConnectionInfo and applied to each table in turn.
            oConnInfo.DatabaseName = "ClientDB09A.mdb"
            oConnInfo.Password = ClientManager_BLL.clsClientM.PMPassword
            oConnInfo.ServerName = "Lanviria Client"
            oConnInfo.AllowCustomConnection = True

            oTblLogin.ConnectionInfo = oConnInfo

            ' Only the main report's tables get the logon here. Subreport tables are logged on
            ' only in the overload that takes a company reference number.
            For Each tbl As CrystalDecisions.CrystalReports.Engine.Table In defInstance.Database.Tables
                tbl.ApplyLogOnInfo(oTblLogin)

            Next

            Cursor.Current = Cursors.Default

            frmview.ShowDialog()

            frmview.Dispose()

        Catch ex As Exception

            MessageBox.Show(ex.Message.ToString, "Crystal Report", MessageBoxButtons.OK)

        Finally

            If Not defInstance Is Nothing Then
                defInstance.Close()
                defInstance.Dispose()
            End If

        End Try

    End Sub

    ''' <summary>
    ''' Records its inputs in the properties so RefreshReport can repeat the binding and parameter
    ''' steps. It has no Finally, so fReportDocument stays loaded after the viewer closes.
    ''' </summary>
    Public Sub GenerateReportToView(ByVal CrystalFile_In As String, ByVal Datain As Object, ByVal sformula As String, ByVal dicParams As Dictionary(Of String, String), ByVal oReport As Object)

        Cursor.Current = Cursors.WaitCursor


        ReportFilePath = CrystalFile_In
        ' This cast runs before the Try. A Datain that is not a DataSet therefore throws
        ' InvalidCastException to the caller instead of showing the message box.
        ReportDataSet = DirectCast(Datain, System.Data.DataSet)
        ReportFormula = sformula
        ReportParameterDictionary = dicParams
        oReportClass = oReport

        Dim oConnInfo As New CrystalDecisions.Shared.ConnectionInfo
        Dim oTblLogin As New CrystalDecisions.Shared.TableLogOnInfo


        Dim rptParam As CrystalDecisions.Shared.ParameterDiscreteValue
        Dim rptParamFields As CrystalDecisions.CrystalReports.Engine.ParameterFieldDefinitions

        Dim rptCurrentParamVal As CrystalDecisions.Shared.ParameterValues
        Dim rptParamField As CrystalDecisions.CrystalReports.Engine.ParameterFieldDefinition

        Try

            fReportDocument = GetReportDocument(CrystalFile_In)

            fReportDocument.SetDataSource(Datain)

            fReportDocument.RecordSelectionFormula = sformula

            rptParamFields = fReportDocument.DataDefinition.ParameterFields

            ' dicParams must not be Nothing here; a Nothing dictionary fails inside the Try and
            ' ends in the message box. Each key must name a parameter defined in the report.
            For Each param As String In dicParams.Keys

                rptParamField = rptParamFields(param)

                rptCurrentParamVal = rptParamField.CurrentValues

                rptParam = New CrystalDecisions.Shared.ParameterDiscreteValue
                'Set the parameter value to be passed into the report.	
                rptParam.Value = dicParams(param)

                'Change the current value of the parameter in the Current Value collection. 
                rptCurrentParamVal.Add(rptParam)
                'Add the parameter to the report. 
                rptParamField.ApplyCurrentValues(rptCurrentParamVal)
                'Add the parameter value to the reportdocument internal parameter collection.	
                fReportDocument.SetParameterValue(param, rptParam)


            Next

            oConnInfo.DatabaseName = "ClientDB09A.mdb"
            oConnInfo.Password = ClientManager_BLL.clsClientM.PMPassword
            oConnInfo.ServerName = "Lanviria Client"
            oConnInfo.AllowCustomConnection = True

            oTblLogin.ConnectionInfo = oConnInfo

            For Each tbl As CrystalDecisions.CrystalReports.Engine.Table In fReportDocument.Database.Tables
                tbl.ApplyLogOnInfo(oTblLogin)

            Next

            Dim frmView As New FrmViewer

            frmView.crviewer.ReportSource = fReportDocument
            ' With this setting, a viewer refresh keeps the current parameter values instead of
            ' prompting for them again.
            frmView.crviewer.ReuseParameterValuesOnRefresh = True

            Cursor.Current = Cursors.Default

            ' Gives the viewer a reference to this instance, and through it to fReportDocument and
            ' the stored inputs.
            frmView.ReportView = Me

            frmView.ShowDialog()

            frmView.Dispose()

        Catch ex As Exception

            MessageBox.Show(ex.Message.ToString, "Crystal Report", MessageBoxButtons.OK)

        End Try


    End Sub

    ''' <summary>
    ''' Loads a report by name from the registry reports folder and logs on both the main report and
    ''' its subreports. It then replaces the text of named formula fields and either shows the
    ''' report or exports it to PDF. There is no Catch, so errors, including the missing-filename
    ''' exception, reach the caller. The Finally still closes and disposes the document.
    ''' </summary>
    Public Sub GenerateReportToView(ByVal pCompanyRefNo As Long,
                                    ByVal pCompanyName As String,
                                    ByVal pReportName As String,
                                    ByVal pSelectionFormula As String,
                                    ByVal pFormulaFields As Dictionary(Of String, Object),
                                    ByVal pPDF As Boolean,
                                    Optional ByVal pSaveAsFilename As String = "",
                                    Optional ByVal pDescription As String = "",
                                    Optional ByVal pLink As Boolean = False,
                                    Optional ByVal AndWait As Boolean = False)


        Dim rptFile As New CrystalDecisions.CrystalReports.Engine.ReportDocument

        Try

        Dim sRptFileFullPath As String = String.Empty

        Dim oTblLogin As New CrystalDecisions.Shared.TableLogOnInfo
        Dim oConnInfo As New CrystalDecisions.Shared.ConnectionInfo

        Cursor.Current = Cursors.WaitCursor

        ' The name is appended with plain &, so the registry path must end with a separator.
        sRptFileFullPath = ModGlobal.GetRegStringReportsPath() & pReportName

        rptFile.Load(sRptFileFullPath)

        oConnInfo.DatabaseName = "ClientDB09A.mdb"
        oConnInfo.Password = ClientManager_BLL.clsClientM.PMPassword
        oConnInfo.ServerName = "Lanviria Client"
        oConnInfo.AllowCustomConnection = True

        oTblLogin.ConnectionInfo = oConnInfo

        For Each tbl As CrystalDecisions.CrystalReports.Engine.Table In rptFile.Database.Tables
            tbl.ApplyLogOnInfo(oTblLogin)
        Next

        ' Subreports keep their own table lists, so each one needs the same logon applied
        ' separately.
        For i As Integer = 0 To rptFile.Subreports.Count - 1
            For Each tbl As CrystalDecisions.CrystalReports.Engine.Table In rptFile.Subreports(i).Database.Tables
                tbl.ApplyLogOnInfo(oTblLogin)
            Next
        Next

        ' pFormulaFields must not be Nothing, because Count is read without a check; an empty
        ' dictionary skips the loop.
        If Not pFormulaFields.Count = 0 Then
            For Each rptFormulaField As CrystalDecisions.CrystalReports.Engine.FormulaFieldDefinition In rptFile.DataDefinition.FormulaFields
                If pFormulaFields.ContainsKey(rptFormulaField.Name) Then
                    ' The value becomes the formula's source text. Names are matched through
                    ' pFormulaFields.ContainsKey, so case follows that dictionary's comparer, and
                    ' keys that match no formula are ignored.
                    rptFile.DataDefinition.FormulaFields.Item(rptFormulaField.Name).Text = CStr(pFormulaFields.Item(rptFormulaField.Name))
                End If
            Next
        End If

        rptFile.RecordSelectionFormula = pSelectionFormula

        Cursor.Current = Cursors.Default

        ' pPDF False shows the viewer and ignores the file name, description, pLink and AndWait.
        If Not pPDF Then
            Me.ToViewer(rptFile)
        Else
            ' Both values are checked only after the report has been loaded and logged on. Either
            ' one empty throws, and the Finally still disposes the report.
            If pSaveAsFilename = "" OrElse pDescription = "" Then
                Dim x As New System.Exception
                Throw New System.Exception("You must supply a SaveAsFilename and a Description when saving to PDF", x)
            Else
                Me.ToPDF(pCompanyRefNo, pCompanyName, rptFile, pSaveAsFilename, pDescription, pLink, AndWait)
            End If

        End If

        Finally

            ' Runs after ToViewer or ToPDF returns, so the viewer and the export both finish with
            ' the document before it is disposed.
            rptFile.Close()
            rptFile.Dispose()

        End Try

    End Sub

    ''' <summary>
    ''' Works like the DataSet-and-parameters overload but binds no data source, and parameter
    ''' values may be any object. Either dictionary may be Nothing and is then skipped. It does not
    ''' write the stored properties, so they keep whatever an earlier call set.
    ''' </summary>
    Public Sub GenerateReportToViewWithParameters(ByVal sReportName As String, ByVal sformula As String, ByVal dicParams As Dictionary(Of String, Object), ByVal dicFields As Dictionary(Of String, Object))

        Cursor.Current = Cursors.WaitCursor

        Dim oConnInfo As New CrystalDecisions.Shared.ConnectionInfo
        Dim oTblLogin As New CrystalDecisions.Shared.TableLogOnInfo

        Dim rptParam As CrystalDecisions.Shared.ParameterDiscreteValue
        Dim rptParamFields As CrystalDecisions.CrystalReports.Engine.ParameterFieldDefinitions

        Dim rptCurrentParamVal As CrystalDecisions.Shared.ParameterValues
        Dim rptParamField As CrystalDecisions.CrystalReports.Engine.ParameterFieldDefinition

        Try

            fReportDocument = GetReportDocument(sReportName)

            fReportDocument.RecordSelectionFormula = sformula


            'Report parameters
            rptParamFields = fReportDocument.DataDefinition.ParameterFields

            If Not dicParams Is Nothing Then
                For Each param As String In dicParams.Keys

                    rptParamField = rptParamFields(param)

                    rptCurrentParamVal = rptParamField.CurrentValues

                    rptParam = New CrystalDecisions.Shared.ParameterDiscreteValue
                    'Set the parameter value to be passed into the report.	
                    rptParam.Value = dicParams(param)

                    'Change the current value of the parameter in the Current Value collection. 
                    rptCurrentParamVal.Add(rptParam)
                    'Add the parameter to the report. 
                    rptParamField.ApplyCurrentValues(rptCurrentParamVal)
                    'Add the parameter value to the reportdocument internal parameter collection.	
                    fReportDocument.SetParameterValue(param, rptParam)

                Next
            End If

            ' The Count test lets an empty dictionary skip the walk over every formula field in
            ' the report.
            If Not dicFields Is Nothing AndAlso Not dicFields.Count = 0 Then

                For Each rptFormulaField As CrystalDecisions.CrystalReports.Engine.FormulaFieldDefinition In fReportDocument.DataDefinition.FormulaFields
                    If dicFields.ContainsKey(rptFormulaField.Name) Then
                        fReportDocument.DataDefinition.FormulaFields.Item(rptFormulaField.Name).Text = CStr(dicFields.Item(rptFormulaField.Name))
                    End If
                Next

            End If

            oConnInfo.DatabaseName = "ClientDB09A.mdb"
            oConnInfo.Password = ClientManager_BLL.clsClientM.PMPassword
            oConnInfo.ServerName = "Lanviria Client"
            oConnInfo.AllowCustomConnection = True

            oTblLogin.ConnectionInfo = oConnInfo

            For Each tbl As CrystalDecisions.CrystalReports.Engine.Table In fReportDocument.Database.Tables
                tbl.ApplyLogOnInfo(oTblLogin)

            Next

            Dim frmView As New FrmViewer

            frmView.crviewer.ReportSource = fReportDocument
            frmView.crviewer.ReuseParameterValuesOnRefresh = True
            Cursor.Current = Cursors.Default

            ' The viewer gets this instance as ReportView here as well, even though this method
            ' stores no data source or parameter dictionary for RefreshReport.
            frmView.ReportView = Me

            frmView.ShowDialog()

            frmView.Dispose()

        Catch ex As Exception

            MessageBox.Show(ex.Message.ToString, "Crystal Report", MessageBoxButtons.OK)

        End Try


    End Sub


    ''' <summary>
    ''' Shows an already prepared report. The caller owns the document and disposes it, so this
    ''' method only disposes its own form.
    ''' </summary>
    Private Sub ToViewer(ByVal pReport As ReportDocument)

        Dim frmview As New FrmViewer

        Try

            Cursor.Current = Cursors.WaitCursor

            With frmview

                .crviewer.ReportSource = pReport

                .ShowDialog()

                .Dispose()

            End With

        Catch ex As Exception

            ' Throw without an argument passes the error to the caller with its original stack
            ' trace.
            Throw

        Finally

            frmview = Nothing

            Cursor.Current = Cursors.Default

        End Try

    End Sub


    ''' <summary>
    ''' Exports the report to pSaveAsFilename as a PDF, may record the file against the client, and
    ''' then tries to open it with the program associated with PDF files. Any export or save error
    ''' is passed on to the caller.
    ''' </summary>
    Private Sub ToPDF(ByVal pCompanyRefNo As Long,
                      ByVal pCompanyName As String,
                      ByVal pReport As ReportDocument,
                      ByVal pSaveAsFilename As String,
                      ByVal pDescription As String,
                      ByVal pLink As Boolean,
                      Optional ByRef AndWait As Boolean = False)

        Dim oDiskDestOptions As New CrystalDecisions.Shared.DiskFileDestinationOptions
        Dim options As New CrystalDecisions.Shared.PdfRtfWordFormatOptions
        Dim sPDFPath As String = String.Empty

        Dim oDocItem As New ClientManager_BLL.ClsPDFItems


        Try

            Cursor.Current = Cursors.WaitCursor

            ' pSaveAsFilename is used as given as the full export path.
            oDiskDestOptions.DiskFileName = pSaveAsFilename

            With pReport.ExportOptions
                .ExportDestinationType = CrystalDecisions.Shared.ExportDestinationType.DiskFile
                .ExportFormatType = CrystalDecisions.Shared.ExportFormatType.PortableDocFormat
                .DestinationOptions = oDiskDestOptions
                .FormatOptions = options
            End With

            ' The export runs first, so the link record below is saved only when the file was
            ' written without an exception.
            pReport.Export()

            If pLink Then

                oDocItem.ClientNo = pCompanyRefNo
                ' CStr of Date.Today gives the current culture's short date with no time part,
                ' because Today's time is midnight.
                oDocItem.DateAdded = CStr(Date.Today)
                oDocItem.AssignedTo = ClientManager_BLL.ClsUser.sUserCode
                oDocItem.Description = pDescription
                oDocItem.Path = pSaveAsFilename
                oDocItem.Misc = True
                oDocItem.AssignedTo = ClientManager_BLL.ClsUser.sUserCode
                oDocItem.ServiceRefno = 0
                oDocItem.Save()

            End If

            Dim aProcess As Process = Nothing
            ' A PDF that no program here opens (Mono: "Access denied") is still written and kept.
            Try
                aProcess = System.Diagnostics.Process.Start(pSaveAsFilename)
            Catch exOpen As System.ComponentModel.Win32Exception
            End Try

            ' Process.Start returns Nothing when the file is passed to a program that is already
            ' running, and then AndWait has no process to wait for.
            If Not aProcess Is Nothing Then
                ' AndWait blocks this thread until the opened program exits. DoEvents then
                ' processes the window messages that queued while it waited.
                If AndWait Then
                    aProcess.WaitForExit()
                    System.Windows.Forms.Application.DoEvents()
                End If
                aProcess.Dispose()
            End If

        Catch ex As Exception

            Throw

        Finally

            oDocItem = Nothing
            oDiskDestOptions = Nothing
            options = Nothing

            Cursor.Current = Cursors.Default

        End Try

    End Sub

    ''' <summary>
    ''' Builds the path by adding the name to the registry reports folder with no separator, so the
    ''' folder value must end with one. For example, C:\Reports\ plus a.rpt gives C:\Reports\a.rpt.
    ''' </summary>
    Private Function GetReportDocument(ByVal sReport) As ReportDocument

        Dim fReportDoc As New ReportDocument
        Dim sFilePath As String

        sFilePath = GetRegStringReportsPath() + sReport


        Try
            fReportDoc.Load(sFilePath)
        Catch ex As Exception
            Throw ex
        End Try


        Return fReportDoc

    End Function

    ''' <summary>
    ''' Rebinds fReportDocument to a DataSet from oReportClass.GetDataSource and re-applies each
    ''' stored parameter value and the table logon. It returns the same document instance. It relies
    ''' on the DataSet-and-parameters overload having run first, since the document, the source
    ''' object and the dictionary all come from that call. Errors are not caught here.
    ''' </summary>
    Public Function RefreshReport() As ReportDocument
        ' oReportClass is typed Object, so GetDataSource is resolved at run time, and an object
        ' without it fails here.
        Dim ds As Data.DataSet = (oReportClass.GetDataSource())
        fReportDocument.SetDataSource(ds)
        Dim oConnInfo As New CrystalDecisions.Shared.ConnectionInfo
        Dim oTblLogin As New CrystalDecisions.Shared.TableLogOnInfo
        Dim rptParam As CrystalDecisions.Shared.ParameterDiscreteValue
        Dim rptParamFields As CrystalDecisions.CrystalReports.Engine.ParameterFieldDefinitions

        Dim rptCurrentParamVal As CrystalDecisions.Shared.ParameterValues
        Dim rptParamField As CrystalDecisions.CrystalReports.Engine.ParameterFieldDefinition
        rptParamFields = fReportDocument.DataDefinition.ParameterFields


        ' The values come from ReportParameterDictionary as stored when the report was first
        ' shown.
        For Each param As String In ReportParameterDictionary.Keys

            rptParamField = rptParamFields(param)

            rptCurrentParamVal = rptParamField.CurrentValues

            rptParam = New CrystalDecisions.Shared.ParameterDiscreteValue
            'Set the parameter value to be passed into the report.	
            rptParam.Value = ReportParameterDictionary(param)

            'Change the current value of the parameter in the Current Value collection. 
            rptCurrentParamVal.Add(rptParam)
            'Add the parameter to the report. 
            rptParamField.ApplyCurrentValues(rptCurrentParamVal)
            'Add the parameter value to the reportdocument internal parameter collection.	
            fReportDocument.SetParameterValue(param, rptParam)


        Next

        oConnInfo.DatabaseName = "ClientDB09A.mdb"
        oConnInfo.Password = ClientManager_BLL.clsClientM.PMPassword
        oConnInfo.ServerName = "Lanviria Client"
        oConnInfo.AllowCustomConnection = True

        oTblLogin.ConnectionInfo = oConnInfo

        ' The logon is applied again after the data source is replaced, in the same way as when
        ' the report was first shown.
        For Each tbl As CrystalDecisions.CrystalReports.Engine.Table In fReportDocument.Database.Tables
            tbl.ApplyLogOnInfo(oTblLogin)

        Next


        Return fReportDocument


    End Function

End Class
