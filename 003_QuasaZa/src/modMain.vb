' Runs a command-line tool that uploads files to a remote document service, or shows a log or a
' client list there, for a partner identified by a staff code. Main parses arguments from the
' command line and an optional parameter file into module-level fields. It then resolves and tests
' partner credentials, either from the arguments or from the local database. It validates the
' argument combination and resolves the client before opening the log view, the client list, a
' single-file upload or a batch upload driven by a CSV file. Almost all state lives in module
' fields that the helpers read and overwrite, so the order in which Main calls them matters.
' Failure paths record a numeric code in m_ReturnValue, which Main returns and also writes to a
' return file.
Imports System.Data.Common
Imports System.IO
Imports DAC_DAL
Imports ClientManager_BLL
Imports JanusGridEX = Janus.Windows.GridEX
Imports System.ServiceModel
Imports System.ComponentModel
Imports System.Net

Module modMain
#Region "Global Variable Declarations"
    ''' <summary>
    ''' Process result code; 0 means no error has been recorded in this module. Codes set here: 1 no
    ''' arguments, 2 unpaired arguments, 3 parse error, 4 validation error, 6 partner lookup error,
    ''' 10 batch file missing, 13 batch or parameter file error, 15 grid value list error, 91 failed
    ''' credential test, 9999 service unreachable.
    ''' </summary>
    Private m_ReturnValue As Integer = 0
    ''' <summary>
    ''' The single file to upload. GetCommandLine fills it and ValidateArguments attaches its
    ''' client. For a batch, Main may replace it with the first batch entry.
    ''' </summary>
    Private m_FileInfo As New clsFileInfo
    ''' <summary>
    ''' Partner credentials, set by -usr/-pwd or, when either is empty, by GetPartnerDetails from
    ''' the staff code; passed to every service call.
    ''' </summary>
    Private m_PartnerUsername As String = String.Empty
    Private m_PartnerPassword As String = String.Empty


    ''' <summary>
    ''' Set only by the please-wait cancel handlers, which copy it to clsOpenspaceManager.Cancel.
    ''' </summary>
    Private m_Cancelled As Boolean = False
    ''' <summary>
    ''' Credential source read by GetPartnerDetails for the staff code's group, and handed to the
    ''' partner details dialog.
    ''' </summary>
    Private m_UseCredentials As eOpenSpaceCredentials

    Private WithEvents frmPW As frmPleaseWaitProgress
    ''' <summary>
    ''' Held WithEvents so frmPWB_PleaseWaitCancelled runs on cancel. That handler closes and clears
    ''' the form, which is why Main checks it for Nothing after ShowDialog.
    ''' </summary>
    Private WithEvents frmPWB As frmPleaseWaitProgressBatch
    Private WithEvents m_WebClient As WebClient

    Private m_Product As Long = 0
    Private m_Description As String = String.Empty
    Private m_Filename As String = String.Empty
    Private m_RepID As String = String.Empty
    Private m_Message As String = String.Empty
    Private m_StaffCode As String = String.Empty
    Private m_GroupRefNo As Long = 0
    Private m_ConvertToPDF As Boolean = False
    Private m_ShowLog As Boolean = False
    Private m_ShowPW As Boolean = True
    Private m_ShowClientList As Boolean = False
    Private m_Buttons As Long = 0
    Private m_Test As Boolean = False
    Private m_ClientRefNo As Long = 0
    Private m_Batch As Boolean = False
    ''' <summary>
    ''' True when a batch of several lines names one RepID throughout. Main then resolves client
    ''' credentials once and copies that client to every entry.
    ''' </summary>
    Private m_BatchHasOneClient As Boolean = False
    Private m_CredentialTest As Boolean = False
    Private m_Silent As Boolean = False
    Private m_CredentialsValid As Boolean = False
    ''' <summary>
    ''' Set from GetPartnerDetails at startup (both values found) or from the credential test after
    ''' the partner dialog. It stays False when credentials came from the arguments, so it decides
    ''' whether Main opens the partner dialog.
    ''' </summary>
    Private m_HasPartnerDetail As Boolean = False
    Private m_ClientCredentialsValid As Boolean = False

    Private m_LogScreenMessage As Long = 0
    ''' <summary>
    ''' Path given by -pf; its contents are parsed as further arguments.
    ''' </summary>
    Private m_ParamFile As String = String.Empty

    Private m_Forename As String = String.Empty
    Private m_Surname As String = String.Empty
    Private m_Name As String = String.Empty
    Private m_Email As String = String.Empty
    Private m_ClientID As String = String.Empty
    ''' <summary>
    ''' Passed to SyncClientLists, then passed negated to the client dialogs as their lists-synced
    ''' flag.
    ''' </summary>
    Private m_UnableToSyncUsers As Boolean = False

    Private m_KOSDebugActive As Boolean = False

#End Region

#Region "Main Sub Routine"
    ''' <summary>
    ''' Returns the process result code described at m_ReturnValue. Faults and exceptions anywhere
    ''' in the flow are caught here and handed to clsFaultAndExceptionManager, and the return file
    ''' is written on every path.
    ''' </summary>
    Public Function Main() As Integer
        Dim Proceed As Boolean = True
        Dim ArgError As Long = 0
        Dim clientList As List(Of clsFileInfo) = Nothing
        Try
            ' The Access engine (OleDb over SQLite) serves every query from here on; BLL casts Dac's readers to its own OleDb types.
            System.Data.OleDb.OleDbFactory.Install("ClientManagerBLL")
            ' KEYNOTE - This variables needs to be set for decryption to work
            Utility.SetPassword("YOUR_ENCRYPTION_PASSWORD", "YOUR_ENCRYPTION_SALT")
            m_KOSDebugActive = CBool(GetSetting("CM+", "Controls", "KOSDebugActive", "0"))

            ' Clear the shared cancel flag before any work; SendBatchFile stops its loop once the
            ' flag is set.
            clsOpenspaceManager.Cancel = False

            ' Get the command line...
            Dim Args() As String = System.Environment.GetCommandLineArgs()

            ' GetCommandLine treats Args(0) as the program path and reads the rest as flag/value
            ' pairs.
            Proceed = GetCommandLine(Args)

            ' The parameter file is parsed into the same fields after the command line. A value
            ' given in both places ends with the file's value.
            If Proceed AndAlso Not String.IsNullOrEmpty(m_ParamFile) Then
                Proceed = ProcessParamFile(m_ParamFile)
            End If

            'Test the login credentials if supplied
            If Proceed Then
                ' Nothing below runs without the service; otherwise a message is shown and the
                ' result is 9999.
                If clsOpenspaceManager.IsOpenSpaceAvailable() Then
                    ' Credentials missing from the arguments are looked up by staff code. If that
                    ' lookup fails, Proceed becomes False, but the credential test below still
                    ' runs with whatever values are set.
                    If String.IsNullOrEmpty(m_PartnerUsername) OrElse String.IsNullOrEmpty(m_PartnerPassword) Then
                        Proceed = GetPartnerDetails()
                        m_HasPartnerDetail = Proceed
                    End If
                    m_CredentialsValid = clsOpenspaceManager.TestCredentials(m_PartnerUsername, m_PartnerPassword, m_Silent)
                    If m_CredentialsValid = False Then
                        ' The log and the client list can still open with bad credentials. Proceed
                        ' is forced True and ArgError is carried forward: 3 when credentials are
                        ' missing, 2 when they are rejected. A non-zero ArgError later skips the
                        ' client lookup and is passed to the log view.
                        If m_ShowLog OrElse m_ShowClientList Then
                            If String.IsNullOrEmpty(m_PartnerUsername) OrElse String.IsNullOrEmpty(m_PartnerPassword) Then
                                ArgError = 3 'Methods were called requiring credentials but no credentials were supplied
                            Else
                                ArgError = 2 'Methods were called requiring credentials but all supplied credentials were invalid
                            End If
                            Proceed = True
                        End If
                    End If

                    ' In -ct mode Proceed follows the credential test and a failure returns 91; a
                    ' pass continues into the normal flow.
                    If m_CredentialTest Then
                        Proceed = m_CredentialsValid
                        If Proceed = False Then
                            m_ReturnValue = 91
                        End If
                    End If
                    '-------------------------------------------------------------------------------------

                    If Proceed Then
                        Proceed = ValidateArguments()

                        If Proceed Then
                            ' A batch file with one valid line is run as a single upload, so it
                            ' gets the approval prompt. A larger batch whose lines share one RepID
                            ' uses its first entry as m_FileInfo so client credentials are
                            ' resolved once.
                            If m_Batch Then
                                clientList = ProcessBatchFile()
                                If clientList.Count = 1 Then 'Processing a batch of one 
                                    m_Batch = False
                                    m_FileInfo = clientList(0)
                                Else 'Processing a real batch 
                                    m_BatchHasOneClient = OneClientInTheBatch(clientList)
                                    If m_BatchHasOneClient Then
                                        m_FileInfo = clientList(0)
                                    End If
                                End If
                            End If

                            'We now have the partner details by running through a staff code but have no password set by the user
                            If Not m_HasPartnerDetail Then
                                'This triggers the display of the Partner password dialog
                                If Not m_ShowLog Then
                                    ' This dialog opens whenever credentials came from the
                                    ' arguments or the staff-code lookup came up empty, unless
                                    ' only the log is wanted. Any result but Cancel re-reads and
                                    ' re-tests the details for the staff code.
                                    frmPD = New frmPartnerDetails(m_StaffCode, m_UseCredentials)
                                    Dim diagres As DialogResult = frmPD.ShowDialog()
                                    Application.DoEvents()

                                    ' Any result other than Cancel re-reads the partner details
                                    ' for the staff code. Proceed then follows m_CredentialsValid
                                    ' from a new test of those details.
                                    If diagres <> Windows.Forms.DialogResult.Cancel Then
                                        GetPartnerDetails()
                                        ArgError = clsFaultAndExceptionManager.ReturnValue
                                        m_CredentialsValid = clsOpenspaceManager.TestCredentials(m_PartnerUsername, m_PartnerPassword, m_Silent)
                                        Proceed = m_CredentialsValid
                                        m_HasPartnerDetail = Proceed
                                    Else
                                        Proceed = False
                                    End If
                                Else
                                    ' In log mode missing partner details do not stop the run;
                                    ' ArgError 3 is passed to the log view and blocks the client
                                    ' lookup below.
                                    Proceed = True
                                    ArgError = 3
                                End If
                            Else
                                ' Quiet runs proceed even when the credential test failed;
                                ' otherwise Proceed follows the test.
                                If m_Silent Then
                                    Proceed = m_Silent
                                Else
                                    Proceed = m_CredentialsValid
                                End If
                            End If

                            ' Client lists are synced only with working credentials, and in quiet
                            ' mode Proceed is then forced True.
                            If m_CredentialsValid Then
                                clsClientManager.SyncClientLists(m_PartnerUsername, m_PartnerPassword, m_Silent, m_UnableToSyncUsers)
                                If m_Silent Then
                                    Proceed = m_Silent
                                End If
                            End If

                            'Sort out the client credentials
                            'Being logged in as a client or avoid the multi client dialog
                            If Proceed OrElse m_BatchHasOneClient Then
                                ' This block is also entered with Proceed False when the batch has
                                ' one client, and can set Proceed True again. The client is
                                ' resolved only when one is known, outside client-list mode, and
                                ' with ArgError 0. In log mode no dialog is offered (pNoPrompt is
                                ' m_ShowLog) and the result does not stop the log.
                                If Not m_FileInfo.Client Is Nothing AndAlso Not m_ShowClientList AndAlso ArgError = 0 Then
                                    m_ClientCredentialsValid = GetClientCredentials(m_FileInfo, m_ShowLog)

                                    If m_ShowLog Then
                                        Proceed = True
                                    Else
                                        Proceed = m_ClientCredentialsValid
                                    End If

                                    ' Item 0 is the same object as m_FileInfo here, so the client
                                    ' just resolved is assigned to every other entry. For example,
                                    ' three lines with RepID A need one credential lookup instead
                                    ' of three.
                                    If Proceed AndAlso m_BatchHasOneClient AndAlso clientList.Count > 1 Then
                                        For i As Long = 1 To clientList.Count - 1
                                            clientList.Item(i).Client = clientList.Item(0).Client
                                        Next
                                    End If
                                End If
                            End If

                            'We now have all the required info. Call the log converter
                            If Proceed Then
                                ' Modes are exclusive in this order: log, then client list, then
                                ' upload.
                                If m_ShowLog Then
                                    ShowLog(ArgError)
                                ElseIf m_ShowClientList Then
                                    ShowClientList(Not m_UnableToSyncUsers)
                                Else
                                    If Not m_Batch Then
                                        ' A message given with -m has already turned e-approval
                                        ' on, so no approval prompt is shown.
                                        If String.IsNullOrEmpty(m_FileInfo.ApprovalCustomMsg) Then
                                            ' Only PDF output can be e-approved: either conversion
                                            ' is on, or the name ends in .pdf in any case, so
                                            ' Report.PDF qualifies. frmApproval's choice and
                                            ' message are copied to m_FileInfo; cancelling the
                                            ' dialog stops the upload.
                                            If m_ConvertToPDF OrElse m_FileInfo.Filename.ToLower.EndsWith(".pdf") Then
                                                frmAM = New frmApproval()
                                                With frmAM
                                                    .Clientname = m_FileInfo.Client.OpenspaceUsername
                                                    .Filename = m_FileInfo.Filename
                                                    .ShowDialog()
                                                    Application.DoEvents()
                                                    If Not .Cancelled Then
                                                        m_FileInfo.IsEApproval = .eApproval
                                                        m_FileInfo.ApprovalCustomMsg = .ApprovalMessage
                                                        Proceed = True
                                                    Else
                                                        Proceed = False
                                                    End If
                                                End With
                                                frmAM = Nothing
                                            Else
                                                ' Other file types are sent without e-approval, and
                                                ' only if the user answers Yes.
                                                m_FileInfo.IsEApproval = False
                                                m_FileInfo.ApprovalCustomMsg = String.Empty

                                                If MsgBox("This file type cannot be e-approved, only PDF files can be e-approved." & vbCrLf & _
                                                          "Would you like to continue with the upload?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Approval") = MsgBoxResult.No Then
                                                    Proceed = False
                                                Else
                                                    Proceed = True
                                                End If
                                            End If
                                        End If

                                        If Proceed Then
                                            'Process the one file
                                            If m_ShowPW Then
                                                ' The progress dialog calls
                                                ' clsOpenspaceManager.ProcessFile through its
                                                ' delegate, with the same arguments as the direct
                                                ' call below.
                                                frmPWB = New frmPleaseWaitProgressBatch(New frmPleaseWaitProgressBatch.ToProcess(AddressOf clsOpenspaceManager.ProcessFile), m_FileInfo, m_WebClient, m_PartnerUsername, m_PartnerPassword, m_Test, m_StaffCode, m_ConvertToPDF, True, False)
                                                frmPWB.ShowDialog()
                                                ' The cancel handler may already have closed and
                                                ' cleared frmPWB, hence the Nothing check.
                                                If Not frmPWB Is Nothing Then
                                                    frmPWB.Close()
                                                    Application.DoEvents()
                                                    frmPWB = Nothing
                                                End If
                                            Else
                                                ' Without the please-wait dialog the upload runs on
                                                ' this thread, and no BackgroundWorker is passed.
                                                clsOpenspaceManager.ProcessFile(m_FileInfo, m_WebClient, m_PartnerUsername, m_PartnerPassword, m_Test, m_StaffCode, m_ConvertToPDF, True, False, Nothing)
                                            End If
                                        End If
                                    Else
                                        'Process a batch
                                        frmPWB = New frmPleaseWaitProgressBatch(New frmPleaseWaitProgressBatch.ToBatchProcess(AddressOf SendBatchFile), clientList)
                                        ' The dialog runs SendBatchFile with clientList through
                                        ' the ToBatchProcess delegate; SendBatchFile skips entries
                                        ' without a fully resolved client.
                                        frmPWB.ShowDialog()
                                        If Not frmPWB Is Nothing Then
                                            frmPWB.Close()
                                            Application.DoEvents()
                                            frmPWB = Nothing
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                Else
                    MsgBox("BRAROZO OpenSpace is unavailable." & vbCrLf & _
                       "Please check your internet connection.", _
                       MsgBoxStyle.Information, "BRAROZO OpenSpace")
                    m_ReturnValue = 9999
                End If
            End If
        Catch ex As FaultException
            ' Service faults and other exceptions both go to clsFaultAndExceptionManager along
            ' with m_ReturnValue.
            clsFaultAndExceptionManager.FaultHandler(ex, m_ReturnValue, False)
        Catch ex As Exception
            clsFaultAndExceptionManager.ExceptionHandler(ex, m_ReturnValue, False)
        End Try

        ' A code already set in this module wins; otherwise the code held by
        ' clsFaultAndExceptionManager is returned.
        If m_ReturnValue = 0 Then m_ReturnValue = clsFaultAndExceptionManager.ReturnValue

        ' The code is written to disk before returning, so it is available both as the exit value
        ' and in the return file.
        WriteReturnFile()
        Return m_ReturnValue
    End Function
#End Region

#Region "Argument processing sub routines and functions"

    ''' <summary>
    ''' Stores flag/value pairs from Args into module fields and m_FileInfo, skipping index 0. For
    ''' example, prog -p 5 -f a.pdf has length 5, which is odd: i=1 reads -p with Args(2), and i=3
    ''' reads -f with Args(4). A length of 1 sets code 1, and an even length sets code 2; both
    ''' return False. Flags match case-insensitively, unknown flags are ignored, and a repeated flag
    ''' keeps its last value.
    ''' </summary>
    Private Function GetCommandLine(ByRef Args() As String) As Boolean
        Dim ArgCount As Long = 0
        Dim res As Boolean = False
        Try
            ArgCount = Args.Length
            If ArgCount = 1 Then
                'Assume that only one request was sent
                m_ReturnValue = 1
            ElseIf ArgCount Mod 2 = 0 Then
                m_ReturnValue = 2
            Else
                ' Only odd indices hold flags. Because the length is odd, the last odd index is
                ' Length-2, so Args(i + 1) always exists.
                For i As Long = 1 To ArgCount - 1
                    If i Mod 2 <> 0 Then
                        Select Case Args(i).ToLower
                            Case "-p", "-product"
                                m_Product = CLng(Args(i + 1))
                                m_FileInfo.Product = CLng(Args(i + 1))
                            Case "-d", "-description"
                                ' Double quotes are stripped from description, filename and
                                ' message values only.
                                m_Description = Replace(Args(i + 1), Chr(34), "")
                                m_FileInfo.Description = Replace(Args(i + 1), Chr(34), "")
                            Case "-f", "-fn", "-filename"
                                m_Filename = Replace(Args(i + 1), Chr(34), "")
                                m_FileInfo.Filename = Replace(Args(i + 1), Chr(34), "")
                            Case "-fname", "-forename"
                                m_Forename = Args(i + 1)
                            Case "-sname", "-surname"
                                m_Surname = Args(i + 1)
                            Case "-email"
                                m_Email = Args(i + 1)
                            Case "-name"
                                m_Name = Args(i + 1)
                            Case "-ci", "-clientid"
                                m_ClientID = Args(i + 1)
                            Case "-r", "-rid", "-repid", "-id"
                                m_RepID = Args(i + 1)
                                m_FileInfo.RepID = Args(i + 1)
                            Case "-m", "-msg", "-message"
                                m_Message = Replace(Args(i + 1), Chr(34), "")
                                ' -m both stores the custom message and turns e-approval on, which
                                ' makes Main skip the approval dialog.
                                m_FileInfo.ApprovalCustomMsg = Replace(Args(i + 1), Chr(34), "")
                                m_FileInfo.IsEApproval = True
                            Case "-s", "-show"
                                ' -s values are case-insensitive. log and clientlist pick a mode,
                                ' npw and pw switch the please-wait dialog off and on, and
                                ' anything else is ignored.
                                Select Case Args(i + 1).ToLower
                                    Case "log", "l"
                                        m_ShowLog = True
                                    Case "clientlist", "cl"
                                        m_ShowClientList = True
                                    Case "npw", "nopleasewait"
                                        m_ShowPW = False
                                    Case "pleasewait", "pw"
                                        m_ShowPW = True
                                    Case Else
                                        'Ignore
                                End Select
                            Case "-staffcode", "-sc"
                                m_StaffCode = Args(i + 1)
                            Case "-buttonflags", "-bf"
                                m_Buttons = CLng(Args(i + 1))
                            Case "-test", "-t"
                                ' Boolean flags go through CBool and numeric flags through CLng. A
                                ' value they cannot convert throws, and the catch returns False
                                ' with code 3.
                                m_Test = CBool(Args(i + 1))
                            Case "-batch", "-b"
                                m_Batch = CBool(Args(i + 1))
                            Case "-convert", "-c"
                                m_ConvertToPDF = CBool(Args(i + 1))
                            Case "-credentialtest", "-ct"
                                m_CredentialTest = CBool(Args(i + 1))
                            Case "-quiet", "-q"
                                m_Silent = CBool(Args(i + 1))
                            Case "-clientrefno", "-rn", "refno"
                                m_ClientRefNo = CLng(Args(i + 1))
                            Case "-grouprefno", "-grn", "-gr"
                                m_GroupRefNo = CLng(Args(i + 1))
                            Case "-pwd", "-password"
                                m_PartnerPassword = Args(i + 1)
                            Case "-usr", "-username"
                                m_PartnerUsername = Args(i + 1)
                            Case "-pf", "-paramfile"
                                m_ParamFile = Args(i + 1)

                            ' Help flags are accepted and do nothing.
                            Case "-?", "-h", "-help"
                            Case Else
                                'Ignore
                        End Select
                    End If
                Next

                res = True
            End If
        Catch ex As Exception
            res = False
            m_ReturnValue = 3
            clsFaultAndExceptionManager.ExceptionHandler(ex, m_ReturnValue, False)
        End Try

        Return res
    End Function

    'Determine if the provided arguments are valid for the arguments given 
    Private Function ValidateArguments() As Boolean
        ' Branches are tried in this order: batch, log, client list by RepID, product upload,
        ' plain client list. The first match decides. When nothing matches, the result is False
        ' and m_ReturnValue is unchanged.
        Dim Result As Boolean = False
        Try

            ' In batch mode m_Filename is the CSV batch file, which must exist.
            If m_Batch Then
                If Not File.Exists(m_Filename) Then
                    'No point in running without a batch file to process
                    m_ReturnValue = 10
                    Result = False
                Else
                    Result = True
                End If
            ElseIf m_ShowLog Then
                ' In log mode a client is resolved only when a RepID was given.
                If Not String.IsNullOrEmpty(m_RepID) Then
                    m_FileInfo.RepID = m_RepID
                    m_FileInfo.Client = GetClient(m_FileInfo)
                End If
                Result = True
            ElseIf m_ShowClientList AndAlso String.IsNullOrEmpty(m_Filename) AndAlso Not String.IsNullOrEmpty(m_RepID) Then
                'Needs a repid 
                m_FileInfo.Client = GetClient(m_FileInfo)
                ' Client list with a RepID and no file: empty client fields are filled from
                ' -fname, -sname, -name, -email and -ci, and the client is marked as present in
                ' the client store.
                With m_FileInfo.Client
                    If String.IsNullOrEmpty(.Forename) AndAlso Not String.IsNullOrEmpty(m_Forename) Then
                        .Forename = m_Forename
                    End If

                    If String.IsNullOrEmpty(.Surname) AndAlso Not String.IsNullOrEmpty(m_Surname) Then
                        .Surname = m_Surname
                    End If

                    If String.IsNullOrEmpty(.Name) AndAlso Not String.IsNullOrEmpty(m_Name) Then
                        .Name = m_Name
                    End If

                    If String.IsNullOrEmpty(.Email) AndAlso Not String.IsNullOrEmpty(m_Email) Then
                        .Email = m_Email
                    End If

                    If String.IsNullOrEmpty(.ClientID) AndAlso Not String.IsNullOrEmpty(m_ClientID) Then
                        .ClientID = m_ClientID
                    End If

                    If String.IsNullOrEmpty(m_FileInfo.RepID) AndAlso Not String.IsNullOrEmpty(m_RepID) Then
                        m_FileInfo.RepID = m_RepID
                    End If

                    .ExistsInClientStore = True
                End With
                Result = True
            ElseIf m_Product > 0 Then
                ' An upload needs a product above 0 and an existing file. A missing file gives
                ' False without setting a code.
                If File.Exists(m_Filename) Then
                    m_FileInfo.Client = GetClient(m_FileInfo)
                    Result = True
                Else
                    'File does not exist
                End If
            ElseIf Not m_Silent And m_ShowClientList Then
                ' A client list without a RepID is allowed only when not quiet; an empty RepID
                ' makes GetClient return a blank client.
                m_FileInfo.Client = GetClient(m_FileInfo)
                Result = True
            End If

        Catch ex As Exception
            'No point in running without a file to process
            m_ReturnValue = 4
            Result = False
            clsFaultAndExceptionManager.ExceptionHandler(ex, m_ReturnValue, False)
        End Try

        Return Result
    End Function

    ''' <summary>
    ''' Builds the client for a file's RepID. If the service maps the RepID to a client company
    ''' GUID, the client is built from that GUID and the product. Otherwise an empty client is
    ''' filled from the local client store by RepID. The GUID, possibly empty, is also stored on
    ''' pFileInfo. An empty RepID gives a blank client. An exception returns Nothing and reports
    ''' error 151 without touching m_ReturnValue.
    ''' </summary>
    Private Function GetClient(ByRef pFileInfo As clsFileInfo) As clsClientDetail
        Dim retVal As clsClientDetail = Nothing
        Dim foundClient As Boolean = False
        Dim clientCompanyGUID As String = String.Empty
        Try
            If Not String.IsNullOrEmpty(pFileInfo.RepID) Then
                clientCompanyGUID = clsOpenspaceManager.GetOpenSpaceClientCompanyGUID(pFileInfo.RepID, foundClient)

                pFileInfo.ClientCompanyGUID = clientCompanyGUID

                If Not String.IsNullOrEmpty(clientCompanyGUID) Then
                    retVal = New clsClientDetail(pFileInfo.ClientCompanyGUID, pFileInfo.Product)
                Else
                    retVal = New clsClientDetail()

                    'Get details from the client store
                    clsOpenspaceManager.GetClientStoreData(pFileInfo.RepID, retVal)
                End If
                ' ExistsInClientStore takes the found flag from the GUID lookup in both branches.
                retVal.ExistsInClientStore = foundClient
            Else
                retVal = New clsClientDetail()
            End If
        Catch ex As Exception
            retVal = Nothing
            clsFaultAndExceptionManager.ExceptionHandler(ex, 151, False)
        End Try
        Return retVal
    End Function

    ''' <summary>
    ''' Looks up partner credentials for m_StaffCode in the local database, decrypts the password
    ''' and sets m_UseCredentials. Returns True only when both username and password come back
    ''' non-empty; an exception returns False with code 6.
    ''' </summary>
    Private Function GetPartnerDetails() As Boolean
        Dim Result As Boolean = False
        Dim DBPs(0) As DbParameter
        Try
            ' UseCredentials, with Null read as 0, picks the source. 0 gives empty strings, 1
            ' takes SYS_USER's own columns, and 2 takes the group's Sys_ModulePermissions columns.
            ' The same choice is made for the username (OSU) and the encrypted password (OSP). For
            ' example, a user whose group has UseCredentials 2 gets both values from the module
            ' permission row.
            Dim SQL As String = "SELECT iif(iif(isnull(sys_ModulePermissions.usecredentials),0,sys_ModulePermissions.usecredentials)=0,'',"
            SQL = SQL & "iif(iif(isnull(sys_ModulePermissions.usecredentials),0,sys_ModulePermissions.usecredentials)=1,SYS_USER.OpenSpaceUsername, "
            SQL = SQL & "iif(iif(isnull(sys_ModulePermissions.usecredentials),0,sys_ModulePermissions.usecredentials)=2,sys_ModulePermissions.OpenSpaceUsername))) AS OSU, "
            SQL = SQL & "iif(iif(isnull(sys_ModulePermissions.usecredentials),0,sys_ModulePermissions.usecredentials)=0,'',"
            SQL = SQL & "iif(iif(isnull(sys_ModulePermissions.usecredentials),0,sys_ModulePermissions.usecredentials)=1,SYS_USER.encrypted_OS_password, "
            SQL = SQL & "iif(iif(isnull(sys_ModulePermissions.usecredentials),0,sys_ModulePermissions.usecredentials)=2,sys_ModulePermissions.encrypted_OS_password))) AS OSP, "
            SQL = SQL & "sys_ModulePermissions.UseCredentials "
            ' The left joins keep a user who has no group or permission row; UseCredentials is
            ' then Null and reads as 0, giving empty credentials.
            SQL = SQL & "FROM (SYS_USER LEFT JOIN Sys_UserGroups ON SYS_USER.REFNO = Sys_UserGroups.UserRefNo) LEFT JOIN Sys_ModulePermissions ON Sys_UserGroups.GroupRefNo = Sys_ModulePermissions.group_ref_no "
            SQL = SQL & "WHERE (((SYS_USER.CODE)=@CD))"
            ' The staff code is bound as the @CD parameter, not concatenated into the SQL.
            DBPs(0) = Dac.Parameter("@CD", m_StaffCode)

            Dim DR As DataRow = Dac.ExecuteFirstDataRow(SQL, DBPs)
            If Not DR Is Nothing Then
                'Assign temporary varables, to hold the credentials
                m_PartnerUsername = GlobalFunctions.NzString(DR("OSU"), "")
                ' OSP holds the stored encrypted value; a Null becomes an empty string before
                ' clsEncryptor.DecryptRijndael runs.
                m_PartnerPassword = clsEncryptor.DecryptRijndael(GlobalFunctions.NzString(DR("OSP"), ""))
                m_UseCredentials = CType(GlobalFunctions.NzLong(DR("UseCredentials"), 0), eOpenSpaceCredentials)

                'If the UseCredential field has a value of 0 then that could be because the field has not been populated with a value of
                'just because that's what it is. You cannot differentiate.
                'Its better to compare string lengths to see if valid credentials have been assigned to the above variables
                If Not String.IsNullOrEmpty(m_PartnerUsername) AndAlso Not String.IsNullOrEmpty(m_PartnerPassword) Then Result = True
            End If
        Catch ex As Exception
            Result = False
            m_ReturnValue = 6
            clsFaultAndExceptionManager.ExceptionHandler(ex, m_ReturnValue, False)
        End Try

        Return Result
    End Function
#End Region

#Region "FrmPleaseWait Events"
    ''' <summary>
    ''' Cancels the single-file please-wait. It raises the shared cancel flag and stops the form's
    ''' worker and any busy web transfer. It closes and clears the form only when the please-wait
    ''' dialog was requested.
    ''' </summary>
    Private Sub frmPW_PleaseWaitCancelled() Handles frmPW.PleaseWaitCancelled
        Try
            m_Cancelled = True
            clsOpenspaceManager.Cancel = m_Cancelled
            If frmPW.bgw_Process.IsBusy Then
                frmPW.bgw_Process.CancelAsync()
            End If
            If Not m_WebClient Is Nothing Then
                If m_WebClient.IsBusy Then
                    m_WebClient.CancelAsync()
                End If
            End If
            If m_ShowPW Then
                frmPW.Close()
                frmPW = Nothing
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
#End Region

#Region "FrmPleaseWait Batch Events"
    ''' <summary>
    ''' Cancels a batch: same steps as the single-file handler, but it always closes and clears
    ''' frmPWB. Main then finds frmPWB is Nothing after ShowDialog returns.
    ''' </summary>
    Private Sub frmPWB_PleaseWaitCancelled() Handles frmPWB.PleaseWaitCancelled
        Try
            m_Cancelled = True
            ' SendBatchFile checks this flag before each entry, so the entry already in progress
            ' is the last one started.
            clsOpenspaceManager.Cancel = m_Cancelled
            If frmPWB.bgw_Process.IsBusy Then
                frmPWB.bgw_Process.CancelAsync()
            End If
            If Not m_WebClient Is Nothing Then
                If m_WebClient.IsBusy Then
                    m_WebClient.CancelAsync()
                End If
            End If
            frmPWB.Close()
            frmPWB = Nothing
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
#End Region

#Region "Process Batch File"
    ''' <summary>
    ''' Turns each valid line of the CSV named by m_Filename into a clsFileInfo, resolving its
    ''' client with GetClient as it goes. A missing file gives an empty list. Any exception, such as
    ''' a non-numeric product, drops the whole list, returns Nothing and sets code 13.
    ''' </summary>
    Private Function ProcessBatchFile() As List(Of clsFileInfo)
        Dim retList As New List(Of clsFileInfo)
        Dim FI As clsFileInfo
        Dim fileisthere As Boolean = False
        Dim linedata As String = String.Empty
        Dim thisstring As String
        Dim streamIN As StreamReader = Nothing
        Try
            ' Check if file actually exists or not
            If File.Exists(m_Filename) Then
                fileisthere = True
            Else
                fileisthere = False
            End If
            ' If file exists
            If fileisthere = True Then
                streamIN = New StreamReader(m_Filename)
                ' Reads file to the end
                Do While streamIN.Peek <> -1
                    thisstring = streamIN.ReadLine()
                    ' Each line is product, RepID, description, file name and staff code, read as
                    ' CSV: a value in double quotes may hold a comma. Blank lines and lines with any
                    ' other number of fields are skipped silently.
                    Dim theValues() As String = New FileIO.TextFieldParser(New StringReader(thisstring)) With {.Delimiters = {","}, .HasFieldsEnclosedInQuotes = True, .TrimWhiteSpace = False}.ReadFields()

                    'If File Line holds 5 elements
                    If theValues IsNot Nothing AndAlso theValues.Count = 5 Then
                        FI = New clsFileInfo()
                        With FI
                            .Product = CLng(theValues(0))
                            .RepID = theValues(1)
                            ' Only the file-name part of the third field is kept as the
                            ' description, so C:\docs\Plan.pdf becomes Plan.pdf.
                            .Description = Path.GetFileName(theValues(2))
                            .Filename = theValues(3)
                        End With
                        'HACK 
                        m_StaffCode = theValues(4)
                        FI.Client = GetClient(FI)
                        retList.Add(FI)
                    End If
                Loop

                streamIN.Close()
            End If
        Catch ex As Exception
            retList = Nothing
            m_ReturnValue = 13
            clsFaultAndExceptionManager.ExceptionHandler(ex, m_ReturnValue, False)
        Finally
            ' Closing again in Finally covers the exception path; a second Close on a StreamReader
            ' has no further effect.
            If Not streamIN Is Nothing Then streamIN.Close()
        End Try

        Return retList
    End Function

    'Routine to run thru client list for the batch and determine 
    'if all the clients are in fact the same client 
    Private Function OneClientInTheBatch(ByVal pList As List(Of clsFileInfo)) As Boolean
        Dim retVal As Boolean = True

        Dim currentRepID As String = String.Empty
        If Not pList Is Nothing Then
            ' This returns True only if every RepID equals the first. For example, A,A,A gives
            ' True, while A,A,B gives False at index 2. A single item, an empty list or Nothing
            ' gives False.
            Select Case pList.Count - 1
                Case Is <= 0
                    retVal = False
                Case Else
                    For i As Long = 0 To pList.Count - 1
                        ' currentRepID starts empty and takes the first RepID at i = 0 without
                        ' failing; any later change of RepID ends the loop with False.
                        If Not pList(i).RepID = currentRepID Then
                            currentRepID = pList(i).RepID
                            If i > 0 Then
                                retVal = False
                                Exit For
                            End If
                        End If
                    Next
            End Select
        Else
            retVal = False
        End If

        Return retVal
    End Function

    ''' <summary>
    ''' Uploads batch entries in list order on the progress dialog's worker, passing BG through to
    ''' ProcessFile. The shared cancel flag stops the loop before the next entry. An exception ends
    ''' the batch with code 13.
    ''' </summary>
    Sub SendBatchFile(ByRef pFileList As List(Of clsFileInfo), ByRef BG As BackgroundWorker)
        Dim Percent As Long = 0
        Dim doProcess As Boolean = True
        Dim thisFilename As String = String.Empty
        Dim last_client As Boolean = False
        Dim fileinfolistcount As Long = 0

        Try
            If Not pFileList Is Nothing Then
                fileinfolistcount = pFileList.Count
            End If

            If fileinfolistcount > 0 Then
                For i As Long = 0 To fileinfolistcount - 1
                    If clsOpenspaceManager.Cancel Then Exit For


                    doProcess = True

                    'Get the first Client record out of the List
                    With pFileList(i)
                        'Get the client for a VisibleID
                        If String.IsNullOrEmpty(.Client.BRAROZOInternalID) OrElse _
                           String.IsNullOrEmpty(.Client.BRAROZOVisibleID) OrElse _
                           String.IsNullOrEmpty(.Client.BRAROZOClientType) OrElse _
                           String.IsNullOrEmpty(.Client.OpenspaceUsername) OrElse _
                           String.IsNullOrEmpty(.Client.ClientCompanyGUID) Then

                            ' An entry is skipped, not failed, when its client is missing any of
                            ' the five identifiers, for example because GetClient found no company
                            ' GUID.
                            doProcess = False

                        End If

                        If Not doProcess Then
                            Percent += 1
                        Else
                            ' E-approval follows the single-file rule (conversion on or a .pdf
                            ' name), but the user is not asked.
                            If m_ConvertToPDF OrElse .Filename.ToLower.EndsWith(".pdf") Then
                                .IsEApproval = True
                            Else
                                .IsEApproval = False
                            End If
                        End If

                        ' Every entry, sent or skipped, gets the generic approval type and no
                        ' custom message.
                        .ApprovalType = "Generic approval"
                        .ApprovalCustomMsg = String.Empty

                        ' last_client is True only at the list's final index, whether or not that
                        ' entry is sent.
                        If i = fileinfolistcount - 1 Then
                            last_client = True
                        End If

                        'Send the file
                        If doProcess Then
                            ' The batch flag is True here; the single-file path in Main passes
                            ' False in the same position.
                            clsOpenspaceManager.ProcessFile(pFileList(i), m_WebClient, m_PartnerUsername, m_PartnerPassword, m_Test, m_StaffCode, m_ConvertToPDF, last_client, True, BG)
                        End If
                    End With
                Next
            End If
        Catch ex As Exception
            'Problems with the batch file
            m_ReturnValue = 13
            clsFaultAndExceptionManager.ExceptionHandler(ex, m_ReturnValue, False)
        End Try


    End Sub

#End Region

#Region "Utility functions"

    ''' <summary>
    ''' Makes a grid column a lookup column. Its value list is cleared and refilled with one
    ''' Code/Name item per entry of AssignedToItems.PopulatedList, and comparison and grouping
    ''' switch to the value list. Returns False when the column or the populated list is Nothing. An
    ''' exception returns False and sets code 15.
    ''' </summary>
    Public Function AddUserValueListToGridEXColumn(ByVal pColumn As JanusGridEX.GridEXColumn) As Boolean
        Dim retVal As Boolean = False

        Try

            If Not pColumn Is Nothing Then
                pColumn.HasValueList = True
                Dim valAssignedToItems As JanusGridEX.GridEXValueListItemCollection = pColumn.ValueList

                If Not AssignedToItems.PopulatedList Is Nothing Then
                    Dim Rows As Long = AssignedToItems.PopulatedList.Count

                    'Clear the value list's items
                    pColumn.ValueList.Clear()
                    With valAssignedToItems
                        For r As Long = 0 To Rows - 1
                            .Add(AssignedToItems.PopulatedList(r).Code, AssignedToItems.PopulatedList(r).Name)
                        Next
                    End With

                    pColumn.CompareTarget = JanusGridEX.ColumnCompareTarget.ValueList
                    pColumn.DefaultGroupInterval = JanusGridEX.GroupInterval.Value

                    retVal = True
                End If
            End If
        Catch ex As Exception
            retVal = False
            m_ReturnValue = 15
            clsFaultAndExceptionManager.ExceptionHandler(ex, m_ReturnValue, False)
        End Try

        Return retVal
    End Function

#End Region

#Region "File I-O"
    ''' <summary>
    ''' Writes m_ReturnValue as a single line to OSBReturnFile.OSRF, replacing any earlier file, so
    ''' the code can be read from a known place after the process exits. The folder is TEMP, or the
    ''' DataPath registry setting when TEMP is empty. If both are empty, Path.Combine yields the
    ''' bare name, relative to the current directory. A write error is reported with 701 and leaves
    ''' m_ReturnValue unchanged.
    ''' </summary>
    Private Function WriteReturnFile() As Boolean
        Dim res As Boolean = False
        Dim tempPath As String = String.Empty
        Dim returnFilename As String = "OSBReturnFile.OSRF"
        Try
            tempPath = Environ("TEMP") 'Try environment
            If String.IsNullOrEmpty(tempPath) Then
                tempPath = GetSetting("CM+", "Controls", "DataPath", "")
            End If

            Dim fullPath As String = Path.Combine(tempPath, returnFilename)

            ' Create an instance of StreamWriter to write text to a file.
            Dim streamOUT As StreamWriter = New StreamWriter(fullPath)
            ' Write value to the file.
            streamOUT.WriteLine(m_ReturnValue.ToString)
            ' Close the stream.
            streamOUT.Close()
            'Success
            res = True
        Catch ex As Exception
            res = False
            clsFaultAndExceptionManager.ExceptionHandler(ex, 701, False)
        Finally

        End Try

        Return res
    End Function


#End Region

#Region "Dialog Calls"
    Private frmLV As frmLogView
    Private frmAM As frmApproval
    Private frmSCL As frmClientsOnOpenspace
    Private frmPD As frmPartnerDetails
    ''' <summary>
    ''' Shows the log view modally for m_FileInfo. m_ErrorResult is Main's ArgError: 0, or the
    ''' credential error recorded there. Always returns True.
    ''' </summary>
    Private Function ShowLog(ByVal m_ErrorResult As Long) As Boolean
        frmLV = New frmLogView(m_FileInfo, m_PartnerUsername, m_PartnerPassword, m_StaffCode, m_Product, m_ErrorResult)
        frmLV.ShowDialog()
        If Not frmLV Is Nothing Then
            frmLV.Close()
            frmLV.Dispose()
            Application.DoEvents()
            frmLV = Nothing
        End If
        Return True
    End Function

    ''' <summary>
    ''' Opens the client list modally, also passing m_FileInfo.RepID when a RepID was given.
    ''' pListsSynced is Not m_UnableToSyncUsers from Main. Always returns True.
    ''' </summary>
    Public Function ShowClientList(ByVal pListsSynced As Boolean) As Boolean
        If Not String.IsNullOrEmpty(m_RepID) Then
            frmSCL = New frmClientsOnOpenspace(m_FileInfo, m_PartnerUsername, m_PartnerPassword, m_Buttons, m_FileInfo.RepID, pListsSynced)
        Else
            frmSCL = New frmClientsOnOpenspace(m_FileInfo, m_PartnerUsername, m_PartnerPassword, m_Buttons, pListsSynced)
        End If

        frmSCL.ShowDialog()
        If Not frmSCL Is Nothing Then
            frmSCL.Close()
            frmSCL.Dispose()
            Application.DoEvents()
            frmSCL = Nothing
        End If
        Return True
    End Function

    'Starts a Pester Car, (Read : The OpenSpace Username Dialog)
    Public Function GetClientCredentials(ByVal pFileInfo As clsFileInfo, ByVal pNoPrompt As Boolean) As Boolean
        Dim retVal As Boolean = False

        If String.IsNullOrEmpty(pFileInfo.Client.ClientCompanyGUID) Then
            'Get the data from the services
            retVal = clsOpenspaceManager.GetBRAROZOClientInfo(pFileInfo.Client, m_PartnerUsername, m_PartnerPassword)

            'Do we prompt ?
            If Not pNoPrompt Then
                'Go and get it if it is not already there
                If String.IsNullOrEmpty(pFileInfo.Client.OpenspaceUsername) OrElse String.IsNullOrEmpty(pFileInfo.Client.ClientCompanyGUID) Then
                    'Get the openspace username and password
                    Dim frmOU As frmOpenspaceUsername = New frmOpenspaceUsername(pFileInfo, m_PartnerUsername, m_PartnerPassword, m_Buttons, Not m_UnableToSyncUsers)
                    Dim result As DialogResult = frmOU.ShowDialog()
                    If result <> Windows.Forms.DialogResult.Cancel Then
                        ' The typed username goes on m_FileInfo.Client; Main passes m_FileInfo as
                        ' pFileInfo, so the retry sees it.
                        m_FileInfo.Client.OpenspaceUsername = frmOU.tb_Username.Text

                        'Try again now that we have a user name
                        retVal = clsOpenspaceManager.GetBRAROZOClientInfo(pFileInfo.Client, m_PartnerUsername, m_PartnerPassword)
                    End If
                    frmOU.Close()
                    Application.DoEvents()
                    frmOU = Nothing
                Else
                    'Got all the details we need
                    retVal = True
                End If
            End If
        Else
            'Client data is got already
            retVal = True
        End If

        Return retVal
    End Function

    ''' <summary>
    ''' Reads a parameter file of flag/value pairs separated by |, deletes it, and passes the pairs
    ''' to GetCommandLine as if they came from the command line. The first line gets a leading | so
    ''' that Split leaves an empty element 0 where GetCommandLine expects the program path. For
    ''' example, -p|5|-f|a.pdf becomes |-p|5|-f|a.pdf, which splits into five elements, an odd
    ''' count. Later lines are appended with no separator. A missing file returns False with no
    ''' code; an exception sets 13.
    ''' </summary>
    Private Function ProcessParamFile(ByVal pParamFile As String) As Boolean
        Dim retVal As Boolean = False
        Dim fileIsThere As Boolean = False
        Dim streamIn As StreamReader
        Dim linedata As String = String.Empty

        Try
            'Read the param file
            If File.Exists(pParamFile) Then
                fileIsThere = True
            Else
                fileIsThere = False
            End If

            If fileIsThere Then
                streamIn = New StreamReader(pParamFile)


                ' Only one should be there anyway
                Do While streamIn.Peek <> -1
                    If linedata.Length > 0 Then
                        linedata = linedata & streamIn.ReadLine()
                    Else
                        linedata = linedata & "|" & streamIn.ReadLine()
                    End If
                Loop

                streamIn.Close()
                ' The file is deleted once read and before parsing, so a run whose arguments fail
                ' to parse still consumes it.
                File.Delete(pParamFile)

                'Now we have the params in linedata, process it as if they were call line args
                Dim theValues() As String = linedata.Split("|")

                'Process the arguments
                retVal = GetCommandLine(theValues)
            End If

        Catch ex As Exception
            m_ReturnValue = 13
            clsFaultAndExceptionManager.ExceptionHandler(ex, m_ReturnValue, False)
        End Try

        Return retVal
    End Function
#End Region
End Module
