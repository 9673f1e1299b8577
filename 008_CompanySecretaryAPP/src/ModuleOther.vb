' Builds PDF documents from Crystal Reports templates, and keeps the currently selected client as
' application-wide shared state. General_ReportFactory loads a .rpt template and gets its data in
' one of two ways: from a passed DataSet or DataTable, or by pointing every table at one database
' and applying a record selection formula. It then fills company and presenter parameters, sets a
' "Demo" watermark parameter and exports the report to a PDF file on disk, which it can also zip
' through Helpers.WriteZipFile. Failures are added to a list the caller supplies, and both report
' functions return True when any step failed. The parameterless constructor copies the client
' reference from General_SelectedClient, so that selection must be set before a factory is
' created, because SetParameters looks up company details by that number.
Imports System.IO
Imports ClientManager_DAL
Imports ClientManager_DAL.ds_ClientManager
Imports ClientManager_BLL
Imports CompanySecretary_APP.General
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

#Region "General_ReportFactory"

''' <summary>
''' Creates and exports report documents for one client reference; each Produce call loads its own
''' ReportDocument, and the template name it stores is read by later steps of the same call.
''' </summary>
Public Class General_ReportFactory
#Region "Crystal"

#Region "Consts"
    Dim CrystalFilePath As String = IO.Path.Combine(GetRegString("exepath"), "Reports\")
    ''' <summary>
    ''' Every template is loaded from this folder, through the CrystalFile getter. It is built once
    ''' per instance from the "exepath" registry value.
    ''' </summary>
    Dim CrystalFilePath2015 As String = IO.Path.Combine(GetRegString("exepath"), "Reports 2015\")
#End Region

    ''' <summary>
    ''' Holds the bare template name exactly as the caller passed it, for example "cs01.rpt". The
    ''' lowercased form of this name, not the full path, decides which extra parameters a report
    ''' receives.
    ''' </summary>
    Dim _CrystalFile As String = ""
    ''' <summary>
    ''' Only the getter adds the folder. Setting "cs01.rpt" returns exepath\Reports 2015\cs01.rpt.
    ''' If a rooted path is stored, Path.Combine returns that path unchanged.
    ''' </summary>
    Private Property CrystalFile() As String
        Set(ByVal value As String)
            _CrystalFile = value
        End Set
        Get
            Return IO.Path.Combine(CrystalFilePath2015, (_CrystalFile))
        End Get
    End Property



    ''' <summary>
    ''' Client reference used by SetParameters to look up the company's registration number and
    ''' name. A value of 0 means no client was set.
    ''' </summary>
    Dim _RefNoIn As Integer = 0
    Public Property RefNoIn() As Integer
        Set(ByVal value As Integer)
            _RefNoIn = value
        End Set
        Get
            Return _RefNoIn
        End Get
    End Property


    ''' <summary>
    ''' This produces a PML report  
    ''' </summary>
    ''' <param name="ErrList_InOut">List Of errors which is acted upon after execution</param>
    ''' <param name="PrintObject_in">Needs to be a DataSet for multiple tables datasets, otherwise, a datatable</param>
    ''' <param name="FormName_In">Form Name which is used as part of the pdf file name</param>
    ''' <param name="CrystalFile_In">Crystal report being used</param>
    ''' <param name="PdF_FilePath_InOut">Path to the save file to and it can be instigated as the path to open the pdf from</param>
    ''' <param name="ShowPresenterInfo_In">Show presenter information or not</param>
    ''' <returns>True for Error</returns>
    Public Function ProduceReport(ByRef ErrList_InOut As List(Of CompSec_Errors), _
                                  ByVal PrintObject_in As Object, _
                                  ByVal FormName_In As String, _
                                  ByVal CrystalFile_In As String, _
                                  ByRef PdF_FilePath_InOut As String, _
                                  ByVal ShowPresenterInfo_In As Boolean, _
                                  ByVal clsRegcheck As ClsRegistration, _
                                  Optional ByVal oPDFSec As clsDocumentSecure = Nothing) As Boolean
        ' Follows the documented convention: True means an error happened.
        Dim HasErrors As Boolean = False
        Dim oCryRpt As New ReportDocument


        ' The caller's input value is overwritten before anything else runs. The caller always
        ' receives the default location for this form, even when oPDFSec sends the export
        ' somewhere else.
        PdF_FilePath_InOut = Helpers.PDF_Disk_Location(FormName_In)

        Try
            ' Must be set before SetParameters, because that method reads _CrystalFile to decide
            ' whether this is a PSC report.
            CrystalFile = CrystalFile_In
            oCryRpt.Load(CrystalFile)
            ' The data is bound first, then parameters are set. The passed object must be a
            ' DataSet when the template uses several tables, otherwise a DataTable.
            oCryRpt.SetDataSource(PrintObject_in)
            SetParameters(oCryRpt, ShowPresenterInfo_In)

            ' Three cases: an inactive registration shows "Demo Version", an active trial shows
            ' "Trial Version", and a full active registration passes an empty string, which clears
            ' the watermark.
            If clsRegcheck.Active = False Then
                SetDemoText("Demo Version", oCryRpt)
            ElseIf clsRegcheck.Active = True Then
                If clsRegcheck.bTrial = True Then
                    SetDemoText("Trial Version", oCryRpt)
                Else
                    SetDemoText("", oCryRpt)
                End If
            End If

        Catch ex As Exception
            ' Any load, binding or parameter failure is recorded as error 3007 and returns at
            ' once, so no export is attempted with a half-prepared report.
            HasErrors = True
            ErrList_InOut.Add( _
                       New CompSec_Errors() With _
                           {.FriendlyErrMessage = FormName_In & " Can't load this crystal report", _
                            .ErrMessage = ex.Message, _
                            .ErrFurtherDetails = ex.ToString, _
                            .ErrSpare1 = ex.StackTrace.ToString(), _
                            .ErrNo = "3007", _
                            .ErrSource = "ProduceReport(1)", _
                            .ErrType = CStr(11)})
            Return HasErrors
        End Try

        Try
            Dim oDiskFileDestinationOptions As New CrystalDecisions.Shared.DiskFileDestinationOptions()
            ' A default PdfRtfWordFormatOptions is attached as the format options for the PDF
            ' export.
            Dim oWordOptions As New PdfRtfWordFormatOptions()
            
            ' When secure-document settings are passed, the PDF is written to their location and
            ' file name instead of the default path returned to the caller.
            If Not oPDFSec Is Nothing Then
                oDiskFileDestinationOptions.DiskFileName = Utility.SetFilePath(oPDFSec.FileLocation, oPDFSec.FileName)
            Else
                oDiskFileDestinationOptions.DiskFileName = PdF_FilePath_InOut
            End If

            With oCryRpt.ExportOptions
                .ExportDestinationType = CrystalDecisions.Shared.ExportDestinationType.DiskFile
                .ExportFormatType = CrystalDecisions.Shared.ExportFormatType.PortableDocFormat
                .DestinationOptions = oDiskFileDestinationOptions
                .FormatOptions = oWordOptions
            End With
            oCryRpt.Export()

            ' This method zips whenever oPDFSec is present. ProduceReportFormula zips only when
            ' oPDFSec.Secure is also True.
            If Not oPDFSec Is Nothing Then
                Helpers.WriteZipFile(oPDFSec, ".pdf")
            End If

        Catch ex As Exception
            ' Export or zip failures are recorded as error 3006. The function still falls through
            ' and returns True.
            HasErrors = True
            ErrList_InOut.Add( _
                       New CompSec_Errors() With _
                           {.FriendlyErrMessage = FormName_In & " Can't Save this report file(pdf) to disk", _
                            .ErrMessage = ex.Message, _
                            .ErrFurtherDetails = ex.ToString, _
                            .ErrSpare1 = ex.StackTrace.ToString(), _
                            .ErrNo = "3006", _
                            .ErrSource = "ProduceReport(2)", _
                            .ErrType = CStr(11)})
        End Try

        Return HasErrors
    End Function

    ''' <summary>
    ''' This produces a CR report based on the sql query used for optimisation 
    ''' </summary>
    ''' <param name="ErrList_InOut">List Of errors which is acted upon after execution</param>
    ''' <param name="FormName_In">Form Name which is used as part of the pdf file name</param>
    ''' <param name="CrystalFile_In">Crystal report being used</param>
    ''' <param name="PdF_FilePath_InOut">Path to the save file to and it can be instigated as the path to open the pdf from</param>
    ''' <param name="ShowPresenterInfo_In">Show presenter information or not</param>
    ''' <returns>True for Error</returns>
    Public Function ProduceReportFormula(ByRef ErrList_InOut As List(Of CompSec_Errors), _
                                            ByVal sFormula As String, _
                                            ByVal FormName_In As String, _
                                            ByVal CrystalFile_In As String, _
                                            ByRef PdF_FilePath_InOut As String, _
                                            ByVal ShowPresenterInfo_In As Boolean, _
                                            ByVal clsRegcheck As ClsRegistration, _
                                            Optional ByVal sdate As String = "", _
                                            Optional ByVal bunpaid As Boolean = False, _
                                            Optional ByVal bskipshares As Boolean = False, _
                                            Optional ByVal dtDateChanged As Date = Nothing, _
                                            Optional ByVal dtDateRegistered As Date? = Nothing, _
                                            Optional ByRef dicData As Dictionary(Of String, Object) = Nothing, _
                                            Optional ByVal oPDFSec As clsDocumentSecure = Nothing) As Boolean
        ' Same load, parameter, watermark and export sequence as ProduceReport. Here, though, the
        ' report reads its rows straight from the database, filtered by sFormula, instead of from
        ' a passed object.
        Dim HasErrors As Boolean = False
        Dim oCryRpt As New ReportDocument
        Dim TableLogonInfo As New CrystalDecisions.Shared.TableLogOnInfo
        Dim connectioninfo As New CrystalDecisions.Shared.ConnectionInfo

        PdF_FilePath_InOut = Helpers.PDF_Disk_Location(FormName_In)
        Try
            'Bug fix - Note 35
            Dim iTemp As Double = CDbl(GetSetting("cm+", "controls", "pmdebugsharesfix", 0))
            If iTemp = 1 Then
                Dim oAlloBll As New ClsAllocationofShares

                oAlloBll.MoveJointShareholdersIntoAllotmentTable()
            End If
            CrystalFile = CrystalFile_In
            oCryRpt.Load(CrystalFile)

            'Use to be just about checking whether the report had a sub report from666 and we could just redirect to a particular ODBC setup with files and copy the files runtime into the fix dir
            'Now, (after all, it is pointing to other tables - generally share transfer)
            ' The problem became with the fact that everyone pointed to ODBC called Members [which yes, could have secondly been overridden in the odbc table] but most now all point to a DB in a specific place though and because of the runtime runtime and file copy thing, I just cant be asked now to check through 

            With connectioninfo
                ' One connection is built for every table. The password comes from
                ' clsClientM.PMPassword, and AllowCustomConnection lets this logon replace the
                ' connection stored in the template.
                .DatabaseName = "ClientDB09A.mdb"
                .Password = clsClientM.PMPassword
                .ServerName = "Lanviria Client"
                .AllowCustomConnection = True
            End With


            TableLogonInfo.ConnectionInfo = connectioninfo
            ' Main-report tables get the logon here. Subreports keep their own Database.Tables, so
            ' the loop below applies the same logon to each of them too.
            For Each crtable As Table In oCryRpt.Database.Tables
                crtable.ApplyLogOnInfo(TableLogonInfo)
            Next
            For i = 0 To oCryRpt.Subreports.Count - 1
                For Each crtable As Table In oCryRpt.Subreports(i).Database.Tables
                    crtable.ApplyLogOnInfo(TableLogonInfo)
                Next
            Next

            ' Replaces any selection formula saved in the template, so only the records matching
            ' sFormula are printed.
            oCryRpt.RecordSelectionFormula = sFormula
            ' Called after the logon is applied, because setting parameter values does not depend
            ' on the data and the client lookup happens inside it.
            SetParameters(oCryRpt, ShowPresenterInfo_In)

            ' Find returns Nothing when the template has no such parameter, so these optional
            ' dates are only set on templates that declare them.
            If Not oCryRpt.ParameterFields.Find("pDateChanged", "") Is Nothing Then
                ' A Date parameter left at its default equals Nothing (01/01/0001). Any other
                ' value is passed through, and the default sends an empty string instead.
                If dtDateChanged <> Nothing Then
                    oCryRpt.SetParameterValue("pDateChanged", dtDateChanged)
                Else
                    oCryRpt.SetParameterValue("pDateChanged", "")
                End If
            End If

            ' Same guard as pDateChanged: the value is only written when the template declares
            ' pDateRegistered.
            If Not oCryRpt.ParameterFields.Find("pDateRegistered", "") Is Nothing Then
                If dtDateRegistered <> Nothing Then
                    oCryRpt.SetParameterValue("pDateRegistered", dtDateRegistered)
                Else
                    oCryRpt.SetParameterValue("pDateRegistered", "")
                End If
            End If

            'Bug fix 6185/6452 (set up form with notes for pmcs01 p&q/not/new)
            'Note 58 on p&q
            'I dont want to call the logic everywhere every time it is used on all reports, so I will just have to have a lot of hard coded stuff for specific reports and in this email p&q is dealt with for pmcs01 - need to check all other reports with p&q to ensure that they are setup correctly
            Dim sCrystalFileCheck As String = _CrystalFile.ToLower

            ' Matches on the lowercased stored name, so "CS01.RPT" still hits the first case.
            ' Templates not listed get no extra parameters.
            Select Case sCrystalFileCheck
                ' The cs01 variants need the unpaid and skip-shares flags and the ARTo date text.
                ' These are set without a Find guard, so those templates must declare all three.
                Case "cs01.rpt", "cs01full.rpt", "llcs01.rpt"
                    oCryRpt.SetParameterValue("Punpaid", bunpaid)
                    oCryRpt.SetParameterValue("Pskipshares", bskipshares)
                    oCryRpt.SetParameterValue("ARTo", sdate)

                ' PSC08 and PSC09 variants take their person details from the dictionary overload,
                ' and only when the dictionary has entries.
                Case "psc08.rpt", "llpsc08.rpt", "psc09.rpt", "llpsc09.rpt"
                    If Not dicData Is Nothing AndAlso dicData.Count > 0 Then
                        SetParameters(oCryRpt, dicData)
                    End If

            End Select

            If clsRegcheck.Active = False Then
                SetDemoText("Demo Version", oCryRpt)
            ElseIf clsRegcheck.Active = True Then
                If clsRegcheck.bTrial = True Then
                    SetDemoText("Trial Version", oCryRpt)
                Else
                    SetDemoText("", oCryRpt)
                End If
            End If

        Catch ex As Exception
            HasErrors = True
            ErrList_InOut.Add( _
                       New CompSec_Errors() With _
                           {.FriendlyErrMessage = FormName_In & " Can't load this crystal report", _
                            .ErrMessage = ex.Message, _
                            .ErrFurtherDetails = ex.ToString, _
                            .ErrSpare1 = ex.StackTrace.ToString(), _
                            .ErrNo = "3007", _
                            .ErrSource = "ProduceReport(1)", _
                            .ErrType = CStr(11)})
            Return HasErrors
        End Try

        Try
            Dim oDiskFileDestinationOptions As New CrystalDecisions.Shared.DiskFileDestinationOptions()
            Dim oWordOptions As New PdfRtfWordFormatOptions()


            If Not oPDFSec Is Nothing Then
                oDiskFileDestinationOptions.DiskFileName = Utility.SetFilePath(oPDFSec.FileLocation, oPDFSec.FileName)
            Else
                oDiskFileDestinationOptions.DiskFileName = PdF_FilePath_InOut
            End If

            With oCryRpt.ExportOptions
                .ExportDestinationType = CrystalDecisions.Shared.ExportDestinationType.DiskFile
                .ExportFormatType = CrystalDecisions.Shared.ExportFormatType.PortableDocFormat
                .DestinationOptions = oDiskFileDestinationOptions
                .FormatOptions = oWordOptions
            End With
            oCryRpt.Export()

            ' The zip step runs only for secure documents; otherwise the PDF is left as exported.
            If Not oPDFSec Is Nothing AndAlso oPDFSec.Secure Then
                Helpers.WriteZipFile(oPDFSec, ".pdf")
            End If

        Catch ex As Exception
            HasErrors = True
            ErrList_InOut.Add( _
                       New CompSec_Errors() With _
                           {.FriendlyErrMessage = FormName_In & " Can't Save this report file(pdf) to disk", _
                            .ErrMessage = ex.Message, _
                            .ErrFurtherDetails = ex.ToString, _
                            .ErrSpare1 = ex.StackTrace.ToString(), _
                            .ErrNo = "3006", _
                            .ErrSource = "ProduceReport(2)", _
                            .ErrType = CStr(11)})
        End Try

        Return HasErrors
    End Function


    ''' <summary>
    ''' Writes the watermark text only when the template declares a "Demo" parameter, so templates
    ''' without one are left alone.
    ''' </summary>
    Private Sub SetDemoText(ByVal sString As String, ByRef Doc_In As ReportDocument)
        If Not Doc_In.ParameterFields.Find("Demo", "") Is Nothing Then
            Doc_In.SetParameterValue("Demo", sString)
        End If
    End Sub

    ''' <summary>
    ''' Fills the standard parameters. The company number and name come from the ClientStore row for
    ''' RefNoIn, and presenter details come from the first SYSTEM_INFO row when ShowPresenterInfo_In
    ''' is True. Every value starts as an empty string, so each parameter always receives a value,
    ''' even when no data is found.
    ''' </summary>
    Private Sub SetParameters(ByRef Doc_In As ReportDocument, ByVal ShowPresenterInfo_In As Boolean)
        'No Company constraints necessary
        '======================
        'asterix removal added to  the pcompanydetails fields to show use ful information even when there is no asterix against a company fields
        '======================
        Dim sRegNo As String = String.Empty
        Dim sClientName As String = String.Empty
        Dim sContact As String = String.Empty
        Dim sCompany As String = String.Empty
        Dim sAddress1 As String = String.Empty
        Dim sAddress2 As String = String.Empty
        Dim sAddress3 As String = String.Empty
        Dim sPostTown As String = String.Empty
        Dim sCounty As String = String.Empty
        Dim sPostcode As String = String.Empty
        Dim sCountry As String = String.Empty
        Dim sDX As String = String.Empty
        Dim sTelno As String = String.Empty

        Dim oSI As New ClientStoreBLL
        Dim oCS As New ClientStoreDataTable
        ' A failed lookup with RefNoIn = 0 is replaced by a clearer "client number missing"
        ' exception. Any other failure is rethrown unchanged, and the caller's catch turns it into
        ' error 3007.
        Try
            oCS = oSI.GetBy_RefNO(RefNoIn)
        Catch ex As Exception
            If RefNoIn = 0 Then
                Throw New Exception("The Client Number for this Form is missing, please investigate")
            Else
                Throw
            End If
        End Try
        ' A null table or a table with no rows leaves the company number and name empty. Only the
        ' first row is read.
        If Not oCS Is Nothing Then
            If oCS.Rows.Count > 0 Then
                If Not oCS(0).IsRegisteredNoNull Then
                    sRegNo = oCS(0).RegisteredNo
                End If
                If Not oCS(0).IsNAMENull Then
                    sClientName = oCS(0).NAME
                End If
            End If
        End If

        If ShowPresenterInfo_In = True Then
            Dim osi_table As New SYSTEM_INFODataTable
            ' Only the first SYSTEM_INFO row is used. An empty table makes osi_table(0) throw,
            ' which reaches the caller's catch block.
            Try
                'InfoCoBs
                osi_table = System_InfoBLL.Get_All
                If Not osi_table(0).IsSigningNameNull Then
                    sContact = osi_table(0).SigningName
                End If
                If Not osi_table(0).IsCOMPANY_NAMENull Then
                    sCompany = osi_table(0).COMPANY_NAME
                End If
                If Not osi_table(0).IsADDRESS1Null Then
                    sAddress1 = osi_table(0).ADDRESS1
                End If
                If Not osi_table(0).IsADDRESS2Null Then
                    ' The stored address lines are shifted down one parameter: ADDRESS2 fills
                    ' Address3, ADDRESS3 fills PostTown and ADDRESS4 fills County.
                    sAddress3 = osi_table(0).ADDRESS2
                End If
                If Not osi_table(0).IsADDRESS3Null Then
                    sPostTown = osi_table(0).ADDRESS3
                End If
                If Not osi_table(0).IsADDRESS4Null Then
                    sCounty = osi_table(0).ADDRESS4
                End If
                If Not osi_table(0).IsADDRESS4Null Then
                    sPostcode = osi_table(0).POSTCODE
                End If
                If Not osi_table(0).IsCosec_CountryNull Then
                    ' The stored country code is converted to display text, and a result of
                    ' "undefined" (any case) becomes blank on the report.
                    sCountry = General.Helpers.get_CountryText(osi_table(0).Cosec_Country)
                    If sCountry.ToLower = "undefined" Then
                        sCountry = String.Empty
                    End If
                End If
                If Not osi_table(0).IsTELNONull Then
                    sTelno = osi_table(0).TELNO
                End If
            Catch ex As Exception
                Throw ex
            End Try
        End If
        With Doc_In
            ''' This is what we need to translate.. This is a hard upon rules that documents rely on to check against an asterix.
            Dim bPSCReport As Boolean
            ' A template counts as PSC when its name starts with "psc" or has "psc" at characters
            ' 3 to 5. "psc08.rpt" matches on Left and "llpsc09.rpt" matches on Mid. PSC templates
            ' are not sent the company number and name parameters.
            If Left(_CrystalFile.ToLower, 3) = "psc" Or Mid(_CrystalFile.ToLower, 3, 3) = "psc" Then
                'THIS DOES HAVE AN ASTERIX associated with it
                bPSCReport = True
            End If
            If Not bPSCReport Then
                .SetParameterValue("pCompanyDetails_CompanyNumber", sRegNo)
                .SetParameterValue("pCompanyDetails_CompanyName", sClientName)
            End If
            ' The presenter parameters are always set, and stay empty strings when
            ' ShowPresenterInfo_In is False. Every template reaching this point therefore has to
            ' declare all of them.
            .SetParameterValue("pPresenter_ContactName", sContact)
            .SetParameterValue("pPresenter_CompanyName", sCompany)
            .SetParameterValue("pPresenter_Address1", sAddress1)
            .SetParameterValue("pPresenter_Address2", sAddress2)
            .SetParameterValue("pPresenter_Address3", sAddress3)
            .SetParameterValue("pPresenter_PostTown", sPostTown)
            .SetParameterValue("pPresenter_County", sCounty)
            .SetParameterValue("pPresenter_Postcode", sPostcode)
            .SetParameterValue("pPresenter_Country", sCountry)
            .SetParameterValue("pPresenter_DX", sDX)
            .SetParameterValue("pPresenter_Telephone", sTelno)
        End With

    End Sub



    ''' <summary>
    ''' Sets the person parameters from the "ListOfPSCs" entry in pChanges. The same parameter names
    ''' are written for each list item whose Data is not Nothing, so the last such item's values are
    ''' the ones the report keeps.
    ''' </summary>
    Private Sub SetParameters(ByRef pDoc As ReportDocument, ByRef pChanges As Dictionary(Of String, Object))
        Dim lstPSCs As List(Of CHFiler.PSCData) = Nothing
        ' 01/01/0001 is used as the "no date" value for date parameters when a key is absent.
        Dim dtNULLDate As New Date(1, 1, 1)

        If Not pChanges Is Nothing AndAlso pChanges.Count > 0 Then
            If pChanges.ContainsKey("ListOfPSCs") Then
                ' The value is an Object converted to the list type on assignment, so anything
                ' other than a List(Of CHFiler.PSCData) under this key throws.
                lstPSCs = pChanges.Item("ListOfPSCs")
            End If

            If Not lstPSCs Is Nothing Then
                With pDoc

                    For Each pcs As CHFiler.PSCData In lstPSCs
                        If Not pcs.Data Is Nothing Then

                            ' Only the PSC09 variants receive the register entry date and the
                            ' withdrawal reason, each with an empty fallback.
                            If _CrystalFile.ToLower = "psc09.rpt" OrElse _CrystalFile.ToLower = "llpsc09.rpt" Then
                                If pcs.Data.ContainsKey("RegisterEntryDate") Then
                                    .SetParameterValue("pRegisterEntryDate", CDate(pcs.Data.Item("RegisterEntryDate")))
                                Else
                                    .SetParameterValue("pRegisterEntryDate", dtNULLDate)
                                End If

                                If pcs.Data.ContainsKey("WithdrawalReason") Then
                                    .SetParameterValue("pWithdrawalReason", CStr(pcs.Data.Item("WithdrawalReason")))
                                Else
                                    .SetParameterValue("pWithdrawalReason", String.Empty)
                                End If

                            End If

                            ' pStatus comes from "Status" as a Long if that key is present.
                            ' Otherwise a "Statement" string is translated to its reference number
                            ' by clsConditionManager, and with neither key it is 0.
                            If pcs.Data.ContainsKey("Status") Then
                                .SetParameterValue("pStatus", CLng(pcs.Data.Item("Status")))
                            ElseIf pcs.Data.ContainsKey("Statement") Then
                                .SetParameterValue("pStatus", clsConditionManager.TranslateStatement_StatementOnly_CHStringToRefNo(CStr(pcs.Data.Item("Statement"))))
                            Else
                                .SetParameterValue("pStatus", 0)
                            End If

                            ' Each name field prefers the direct key, then the "Linked" key, then
                            ' an empty string. With only LinkedTitle = "Mr", for example, pTitle
                            ' becomes "Mr".
                            If pcs.Data.ContainsKey("Title") Then
                                .SetParameterValue("pTitle", CStr(pcs.Data.Item("Title")))
                            ElseIf pcs.Data.ContainsKey("LinkedTitle") Then
                                .SetParameterValue("pTitle", CStr(pcs.Data.Item("LinkedTitle")))
                            Else
                                .SetParameterValue("pTitle", String.Empty)
                            End If

                            If pcs.Data.ContainsKey("Forename") Then
                                .SetParameterValue("pForename", CStr(pcs.Data.Item("Forename")))
                            ElseIf pcs.Data.ContainsKey("LinkedForename") Then
                                .SetParameterValue("pForename", CStr(pcs.Data.Item("LinkedForename")))
                            Else
                                .SetParameterValue("pForename", String.Empty)
                            End If

                            If pcs.Data.ContainsKey("Surname") Then
                                .SetParameterValue("pSurname", CStr(pcs.Data.Item("Surname")))
                            ElseIf pcs.Data.ContainsKey("LinkedSurname") Then
                                .SetParameterValue("pSurname", CStr(pcs.Data.Item("LinkedSurname")))
                            Else
                                .SetParameterValue("pSurname", String.Empty)
                            End If

                            ' A direct DateOfBirth is converted with CDate, a LinkedDateOfBirth is
                            ' passed as text, and with neither key the null date is used.
                            If pcs.Data.ContainsKey("DateOfBirth") Then
                                .SetParameterValue("pDOB", CDate(pcs.Data.Item("DateOfBirth")))
                            ElseIf pcs.Data.ContainsKey("LinkedDateOfBirth") Then
                                .SetParameterValue("pDOB", CStr(pcs.Data.Item("LinkedDateOfBirth")))
                            Else
                                .SetParameterValue("pDOB", dtNULLDate)
                            End If

                            If pcs.Data.ContainsKey("Name") Then
                                .SetParameterValue("pName", CStr(pcs.Data.Item("Name")))
                            ElseIf pcs.Data.ContainsKey("LinkedName") Then
                                .SetParameterValue("pName", CStr(pcs.Data.Item("LinkedName")))
                            Else
                                .SetParameterValue("pName", String.Empty)
                            End If

                        End If
                    Next

                End With

            End If
        End If

    End Sub


#End Region

    ''' <summary>
    ''' Takes the client from the shared selection. CInt narrows the Long RefNo, so a value above
    ''' 2147483647 throws an OverflowException here.
    ''' </summary>
    Public Sub New()
        If String.IsNullOrEmpty(CStr(General_SelectedClient.RefNo)) Then
            RefNoIn = 0
        Else
            RefNoIn = CInt(General_SelectedClient.RefNo)
        End If
    End Sub

    ''' <summary>
    ''' An empty or Nothing string gives 0. Any other string is converted implicitly to Integer, so
    ''' non-numeric text throws.
    ''' </summary>
    Public Sub New(ByVal Set_Refno As String)
        If String.IsNullOrEmpty(Set_Refno) Then
            _RefNoIn = 0
            Exit Sub
        End If
        _RefNoIn = Set_Refno
    End Sub

End Class


#End Region

#Region "General_SelectedClient"
''' <summary>
''' Application-wide record of the client currently being worked on. All members are Shared, so
''' there is one selection for the whole process. Factories copy RefNo when they are constructed, so
''' later changes do not affect factories that already exist.
''' </summary>
Public Class General_SelectedClient

    Private Shared _RefNo As Long = 0
    Public Shared Property RefNo() As Long
        Get
            Return _RefNo
        End Get
        Set(ByVal Value As Long)
            _RefNo = Value
        End Set
    End Property
    Private Shared _ClientName As String = String.Empty
    Public Shared Property ClientName() As String
        Get
            Return _ClientName
        End Get
        Set(ByVal Value As String)
            _ClientName = Value
        End Set
    End Property
    Private Shared _RepID As String = String.Empty
    Public Shared Property RepID() As String
        Get
            Return _RepID
        End Get
        Set(ByVal Value As String)
            _RepID = Value
        End Set
    End Property
    Private Shared _Type As String = String.Empty
    Public Shared Property Type() As String
        Get
            Return _Type
        End Get
        Set(ByVal Value As String)
            _Type = Value
        End Set
    End Property

    Private Shared _PSCRegCH As Boolean = False
    Public Shared Property PSCRegisterAtCH() As Boolean
        Get
            Return _PSCRegCH
        End Get
        Set(ByVal Value As Boolean)
            _PSCRegCH = Value
        End Set
    End Property


    ''' <summary>
    ''' The single-field updaters go through the public properties and leave the other fields as
    ''' they are.
    ''' </summary>
    Public Shared Sub Update_ClientRefNo(ByVal RefNoIn As Long)
        RefNo = RefNoIn
    End Sub
    Public Shared Sub Update_ClientName(ByVal ClientNameIn As String)
        ClientName = ClientNameIn
    End Sub
    Public Shared Sub Update_RepId(ByVal RepIdIn As String)
        RepID = RepIdIn
    End Sub
    Public Shared Sub Update_Type(ByVal TypeIn As String)
        Type = TypeIn
    End Sub

    Public Shared Sub Update_PSCRegisterAtCH(ByVal PSCRegCHIn As Boolean)
        PSCRegisterAtCH = PSCRegCHIn
    End Sub

    ''' <summary>
    ''' This overload sets four fields and leaves PSCRegisterAtCH at its previous value. The
    ''' five-argument overload below also sets that flag.
    ''' </summary>
    Public Shared Sub Update_Client(ByVal pRefNo As Long, ByVal pClientName As String, ByVal pRepID As String, ByVal pType As String)
        _RefNo = pRefNo
        _ClientName = pClientName
        _RepID = pRepID
        _Type = pType
    End Sub
    Public Shared Sub Update_Client(ByVal pRefNo As Long, ByVal pClientName As String, ByVal pRepID As String, ByVal pType As String, ByVal pPSCRegCH As Boolean)
        _RefNo = pRefNo
        _ClientName = pClientName
        _RepID = pRepID
        _Type = pType
        _PSCRegCH = pPSCRegCH
    End Sub

End Class

#End Region
