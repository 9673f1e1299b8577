' Polls the Companies House XML gateway for the status of earlier filings recorded in a
' password-protected Access history database, and writes the results back. UpdateHistory selects
' the past month's unresolved history rows and calls SubmitDetails for each one. SubmitDetails
' writes a GetSubmissionStatus or StatusAck envelope file, posts it through SumbitHMRC and
' SubmitCH, classifies the saved reply with Checkresponse and parses error or response replies
' with ReadRespose. A status call that returns a transaction ID is followed by a second, type 2
' acknowledgement call for that ID. ReadRespose raises shared outcome counters and updates the
' matching History row, and UpdateHistory turns those counters into the user message. Caught
' exception messages land in the shared sResponse field and are appended after a ¬ separator.
Imports System.IO
Imports System.Security.Cryptography
Imports System.Text.RegularExpressions
Imports System.Text
Imports System.Data.OleDb
Imports System.Xml
Imports System.Threading
Imports System.Security.AccessControl
Public Class CheckSubmissions
    Private WithEvents Tray As NotifyIcon
    ''' <summary>
    ''' Five-minute timer (300000 ms), created disabled; SubmitDetails shortens it to 10 seconds and
    ''' enables it when a reply is only an acknowledgement, and OnTimedEvent switches it off again.
    ''' </summary>
    Private WithEvents tPoll As New System.Timers.Timer(300000)
    ''' <summary>
    ''' Holds the message of the most recent caught exception from any method here; nothing in the
    ''' class clears it, and UpdateHistory appends it to its result.
    ''' </summary>
    Dim sResponse As String
    ''' <summary>
    ''' Outcome tallies raised by ReadRespose: the first three for account filings, the CoSec ones
    ''' for rows flagged CoSec. UpdateHistory reads them to build its message; nothing in the class
    ''' resets them, so they add up across calls on one instance.
    ''' </summary>
    Dim iPending, iAccept, iReject, iCoSecPending, iCoSAccept, iCOReject As Int16
    ''' <summary>
    ''' Jet database password appended to the connection string by SetgetConnectionString; inside
    ''' SubmitDetails a parameter of the same name hides this field.
    ''' </summary>
    Dim spassword As String = "'DATABASE_PASSWORD'"
    ''' <summary>
    ''' Cached connection string; empty means it has not been built yet.
    ''' </summary>
    Dim sConnnection As String = ""
    Dim iTimer As Int16

    ''' <summary>
    ''' Progress text collected by SumbitHMRC for one submission; SubmitDetails stores it in the Log
    ''' column of the History row it inserts.
    ''' </summary>
    Private sLog As String

    ''' <summary>
    ''' Runs on each tPoll tick and disables the timer when a tick finds iTimer at 2. Traced from 0,
    ''' the first two ticks set iTimer to 1 and then 2. The third tick resets it to 0, disables the
    ''' timer and leaves it at 1, so each later enabling stops after two ticks.
    ''' </summary>
    Sub OnTimedEvent(ByVal source As Object, ByVal e As System.Timers.ElapsedEventArgs) Handles tPoll.Elapsed
        If iTimer = 2 Then
            iTimer = 0
            tPoll.Enabled = False
        End If
        iTimer = iTimer + 1
    End Sub
    ''' <summary>
    ''' Builds the Jet 4.0 OLE DB connection string once, from chhistory.mdb in the DBPATH registry
    ''' folder, and reuses it afterwards, so a DBPATH change made later in the same instance's life
    ''' is not picked up.
    ''' </summary>
    Function SetgetConnectionString() As String
        If sConnnection = "" Then
            sConnnection = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & sCatPath(GetSetting("CH FIler", "Paths", "DBPATH", ""), "chhistory.mdb") & ";Jet OLEDB:Database Password=" & spassword
        End If
        Return sConnnection
    End Function

    ''' <summary>
    ''' Checks every recent unresolved filing and returns a user message, or -1 when there is
    ''' nothing to report. For each qualifying row it runs a status request through SubmitDetails(1,
    ''' ...); a non-zero result is the transaction ID used for the acknowledgement call
    ''' SubmitDetails(2, ...). The counters that ReadRespose raises along the way drive the text
    ''' built after the loop.
    ''' </summary>
    Function UpdateHistory() As String
        Dim ConOlE As OleDbConnection
        Dim sCommand As String
        Dim dt As DataTable

        Dim bcosec As Boolean
        Dim cmd As OleDbCommand
        Dim dr As OleDb.OleDbDataReader
        Dim cmdupdate As OleDbCommand
        Dim sPwd As String
        Dim iSearch As Int16
        Dim sReturnText, sText As String
        Dim bResult As Boolean
        Try
            ' A missing database file skips all checks and yields only the 'Unable to connect'
            ' text.
            If IO.File.Exists(sCatPath(GetSetting("CH FIler", "Paths", "DBPATH", ""), "chhistory.mdb")) Then


                ' A new connection is opened per call; SubmitDetails opens its own separate
                ' connections while this reader stays open.
                ConOlE = New OleDbConnection(SetgetConnectionString)
                ConOlE.Open()
                cmd = New OleDbCommand("", ConOlE)

                ' Only rows dated within the last month whose SubType is not yet final (not N/A,
                ' ACCEPT, REJECT or ERROR) are rechecked. ReadRespose writes ACCEPT or REJECT into
                ' SubType, which drops those rows from later runs, while PENDING rows stay in.
                cmd.CommandText = "Select [TransactionID],[CoSecSubNo],[FORM_NAME],[USERID],[PASSWORD],[PASSWORDENC],[PERIOD],[Cosec] from history where SubType <> 'N/A' and  SubType <> 'ACCEPT' and  SubType <> 'REJECT' and  SubType <> 'ERROR' and [Date] >= #" & DateAdd(DateInterval.Month, -1, Now).ToString("MM/dd/yyyy") & "#"
                dr = cmd.ExecuteReader
                While dr.Read
                    ' A null CoSec counts as false, so such rows follow the account path keyed by
                    ' TransactionID.
                    If IsDBNull(dr.Item("CoSec")) Then
                        bcosec = False
                    ElseIf dr.Item("CoSec") = True Then
                        bcosec = True
                    Else
                        bcosec = False
                    End If
                    ' An encrypted password wins over the plain PASSWORD column. An empty or null
                    ' PASSWORDENC falls back to PASSWORD, and to an empty string if that is null
                    ' too. Getpassword itself returns an empty string when decryption fails.
                    If IsDBNull(dr.Item("passwordenc")) OrElse dr.Item("passwordenc") = "" Then
                        If Not IsDBNull(dr.Item("password")) Then
                            sPwd = dr.Item("password")
                        Else
                            sPwd = ""
                        End If
                    Else
                        sPwd = Getpassword(dr.Item("passwordenc"))
                    End If

                    If Not bcosec Then
                        ' Rows missing TransactionID, USERID or PERIOD are skipped without being
                        ' counted. PERIOD is passed into SubmitDetails' semail parameter and so
                        ' ends up in the envelope's EmailAddress. FORM_NAME goes into
                        ' strcompanyname, whose first 15 characters name the request file.
                        If Not IsDBNull(dr.Item("TransactionID")) And Not IsDBNull(dr.Item("USERID")) And Not IsDBNull(dr.Item("PERIOD")) And Not IsDBNull(sPwd) Then
                            ' iSearch counts attempted checks, so the method can tell 'nothing
                            ' came back' apart from 'nothing to check'.
                            iSearch = iSearch + 1
                            sText = SubmitDetails(1, dr.Item("TransactionID"), dr.Item("USERID"), sPwd, dr.Item("PERIOD"), dr.Item("FORM_NAME"), False)
                            ' SubmitDetails returns 0 when no readable reply arrived, and the
                            ' padded transaction ID when one did. Only the latter is acknowledged,
                            ' with that ID passed in as the existing ID.
                            If sText <> 0 Then
                                SubmitDetails(2, sText, dr.Item("USERID"), sPwd, dr.Item("PERIOD"), dr.Item("FORM_NAME"), False)
                            End If

                        End If
                    Else
                        ' CoSec rows are keyed by CoSecSubNo instead, and PERIOD is not required
                        ' here.
                        If Not IsDBNull(dr.Item("CoSecSubNo")) And Not IsDBNull(dr.Item("USERID")) And Not IsDBNull(sPwd) Then
                            iSearch = iSearch + 1
                            sText = SubmitDetails(1, dr.Item("CoSecSubNo"), dr.Item("USERID"), sPwd, dr.Item("PERIOD"), dr.Item("FORM_NAME"), True)
                            If sText <> 0 Then
                                SubmitDetails(2, sText, dr.Item("USERID"), sPwd, dr.Item("PERIOD"), dr.Item("FORM_NAME"), True)
                            End If
                        End If
                    End If

                End While
                dr.Close()
                cmd.Dispose()
                ConOlE.Close()
            Else
                sReturnText = "Unable to connect to file " & sCatPath(GetSetting("CH FIler", "Paths", "DBPATH", ""), "chhistory.mdb")
            End If
        Catch ex As Exception
            ' The exception message is kept for the final text. The reader and connection are
            ' closed here because the success path's closing lines were skipped.
            sResponse = ex.Message
            If dr IsNot Nothing AndAlso Not dr.IsClosed Then dr.Close()
            If ConOlE IsNot Nothing Then ConOlE.Close()
        End Try
        ' The message lists outcomes in a fixed order, one line each: accepted accounts, accepted
        ' submissions, pending submissions, pending accounts, rejected accounts, rejected
        ' submissions. Example: iAccept = 2 and iCoSecPending = 1 give '2 Accounts have been set
        ' to Accepted' and then, on a new line, 'A submission is still Pending'.
        If iAccept <> 0 Then
            bResult = True
            If iAccept > 1 Then
                sReturnText = iAccept & " Accounts have been set to Accepted"
            Else
                sReturnText = "A set of Accounts has been Accepted"
            End If

        End If
        If iCoSAccept <> 0 Then
            bResult = True
            If sReturnText <> "" Then
                sReturnText = sReturnText & vbNewLine
            End If
            If iCoSAccept > 1 Then
                sReturnText = sReturnText & iCoSAccept & " Submissions have been set to Accepted"
            Else
                sReturnText = sReturnText & "A submission has been Accepted"
            End If

        End If
        If iCoSecPending <> 0 Then
            bResult = True
            If sReturnText <> "" Then
                sReturnText = sReturnText & vbNewLine
            End If
            If iCoSecPending > 1 Then
                sReturnText = sReturnText & iCoSecPending & " Submissions are still Pending"
            Else
                sReturnText = sReturnText & "A submission is still Pending"
            End If


        End If
            If iPending <> 0 Then
                bResult = True
                If sReturnText <> "" Then
                    sReturnText = sReturnText & vbNewLine
                End If
                If iPending > 1 Then
                    sReturnText = sReturnText & iPending & " Accounts are still Pending"
                Else
                    sReturnText = sReturnText & "A set of Accounts is still Pending"
                End If


            End If
            If iReject <> 0 Then
                bResult = True
                If sReturnText <> "" Then
                    sReturnText = sReturnText & vbNewLine
                End If
                If iReject > 1 Then
                    sReturnText = sReturnText & iReject & " Accounts have been set to Rejected"
                Else
                    sReturnText = sReturnText & "A set of Accounts has been Rejected"
                End If


            End If
            If iCOReject <> 0 Then
                bResult = True
                If sReturnText <> "" Then
                    sReturnText = sReturnText & vbNewLine
                End If
                If iCOReject > 1 Then
                    sReturnText = sReturnText & iCOReject & " Submissions have been set to Rejected"
                Else
                    sReturnText = sReturnText & "A submission has been Rejected"
                End If


            End If
            ' When checks ran but no counter moved, the whole text is replaced by the connection
            ' hint.
            If iSearch > 0 And bResult = False Then
                sReturnText = " There are checks which returned no responses. Please check your internet connection."
            End If

            ' The exception text follows a ¬ separator so a caller can split the user message from
            ' the error; it is only added when there is already other text.
            If sReturnText <> "" And sResponse <> "" Then
                sReturnText = sReturnText & "¬" & sResponse
            End If
            ' Assigning -1 to the string yields '-1', the no-news marker.
            If sReturnText = "" Then
                sReturnText = -1
            End If
            Return sReturnText

    End Function
    ''' <summary>
    ''' Fills the parameter dictionary for one gateway call and writes the request file, for iType 1
    ''' (status) or 2 (acknowledgement). It posts the file with SubmitCH and returns the saved
    ''' response file path. Any exception is caught into sResponse and Nothing is returned;
    ''' Checkresponse cannot load that, so SubmitDetails ends in its own catch.
    ''' </summary>
    Function SumbitHMRC(ByVal iType As Int16, ByVal sExistingID As String, ByVal sUserName As String, ByVal sPassword As String, ByVal semail As String, ByVal itranid As String, ByVal strcompanyname As String, ByVal bcosec As Boolean) As String

        Dim oSql As OleDbCommand
        Dim dt As New DataTable
        Dim dtMain As New DataTable
        Dim dictParam As New Dictionary(Of String, String)
        Dim dictParamDouble As New Dictionary(Of String, Double)
        Dim dtKRamends As DataTable
        Dim strCompanyNumber As String
        Dim strfilename As String
        Try
            dictParam.Add("CHUserName", sUserName)
            ' Account (non-CoSec) passwords are uppercased here and later MD5-hashed into the
            ' envelope; CoSec passwords are kept as given and written unhashed.
            If bcosec = False Then
                dictParam.Add("CHPassword", UCase(sPassword))
            Else
                dictParam.Add("CHPassword", sPassword)
            End If
            dictParam.Add("Sender", "")
            dictParam.Add("Email", semail)
            dictParam.Add("transactionID", itranid)
            dictParam.Add("SubmissionID", itranid)
            dictParam.Add("ExistingID", sExistingID)
            ' Either test credential, compared case-insensitively, marks the message as a gateway
            ' test. The integer is stored in the string dictionary as '1' or '0'.
            If UCase(sUserName) = "TEST_PRESENTER_ID" Or UCase(sPassword) = "TEST_AUTH_CODE" Then
                dictParam.Add("Gatewaytest", 1)
            Else
                dictParam.Add("Gatewaytest", 0)
            End If
            ' iType 2 appends to sLog, so an acknowledgement's log continues the status request's
            ' text; any other type starts sLog afresh.
            Select Case iType
                Case 2
                Case Else
                    sLog = vbNewLine & "Creating Data..." & vbNewLine
            End Select
            ' The first 15 characters of strcompanyname become the file name stem; shorter values
            ' are used whole.
            strCompanyNumber = Left(strcompanyname, 15)
            Select Case iType

                Case 1
                    strfilename = GenerateSubmissionStatus(dictParam, dictParamDouble, strCompanyNumber, bcosec)
                Case 2
                    sLog = sLog & "Generating Acknowledgment" & vbNewLine
                    strfilename = GenerateSubmissionAck(dictParam, dictParamDouble, strCompanyNumber, bcosec)
            End Select
            Select Case iType
                Case 2
                Case Else
                    sLog = sLog & "Data Created..." & vbNewLine
                    sLog = sLog & "Submitting Data..." & vbNewLine
            End Select
            If iType = 2 Then
                sLog = sLog & "Acknowledging last Submission status created..." & vbNewLine
                sLog = sLog & "Submitting Acknowlegment..." & vbNewLine
            End If
            ' The response file path is the return value. The request file is then deleted, and
            ' any delete error is ignored.
            SumbitHMRC = SubmitCH(strfilename)

            Try


                If File.Exists(strfilename) Then
                    File.Delete(strfilename)
                End If
            Catch ex As Exception
            End Try

        Catch ex As Exception
            sResponse = ex.Message
        End Try


    End Function
    ''' <summary>
    ''' Returns the MD5 digest of the UTF-8 bytes as 32 lowercase hex characters (16 bytes, two
    ''' digits each). It is used for SenderID and, for accounts, for the password value.
    ''' </summary>
    Private Shared Function OneWayEncrypt(ByRef password As String) As String
        Dim HashedPwd() As Byte
        Dim pwdHasher As New MD5CryptoServiceProvider
        Dim PwdBytes() As Byte = UTF8Encoding.UTF8.GetBytes(password)
        HashedPwd = pwdHasher.ComputeHash(PwdBytes)
        Dim sb As New StringBuilder
        For Each hashedByte As Byte In HashedPwd
            sb.Append(hashedByte.ToString("x2").ToLower)
        Next
        Return sb.ToString
    End Function
    ''' <summary>
    ''' Decrypts a Base64 AES value stored in PASSWORDENC. The key is the 32-byte SHA-256 digest of
    ''' a fixed ASCII string, making it an AES-256 key; ECB mode needs no IV, and the default PKCS7
    ''' padding is removed. An empty input returns an empty string, and so does any failure such as
    ''' bad Base64 or bad padding.
    ''' </summary>
    Private Shared Function Getpassword(sPwd As String) As String
        Dim myAesManaged As RijndaelManaged = New RijndaelManaged()
        Dim retDecrypt As String = ""
        Dim shaM As New SHA256Cng
        Try
            If sPwd.Length > 0 Then
                myAesManaged.Key = shaM.ComputeHash(Encoding.ASCII.GetBytes("ENCRYPTION_KEY_PLACEHOLDER"))
                myAesManaged.Mode = CipherMode.ECB

                Dim decryptor As ICryptoTransform = myAesManaged.CreateDecryptor
                Dim cipherBytes() As Byte = Convert.FromBase64String(sPwd)
                retDecrypt = Encoding.UTF8.GetString(decryptor.TransformFinalBlock(cipherBytes, 0, cipherBytes.Length))
            End If
            Return retDecrypt
        Catch ex As Exception
            Return ""
        End Try
    End Function
    ''' <summary>
    ''' Performs one gateway round trip and records it. It chooses the transaction ID, posts the
    ''' request via SumbitHMRC, classifies the reply with Checkresponse and, for an error or
    ''' response reply, parses it with ReadRespose. It then inserts a History row holding sLog. It
    ''' returns 0 when no usable reply was parsed, the transaction ID when one was, and Nothing if
    ''' the loop ended on another code or an exception occurred.
    ''' </summary>
    Function SubmitDetails(ByVal itype As Int16, ByVal lExistingID As String, ByVal sUserName As String, ByVal spassword As String, ByVal semail As String, ByVal strcompanyname As String, ByVal Bcosec As Boolean) As String
        Dim sSQL, sresponsefilename, iResult As String
        Dim strInsertQry As String
        Dim cmdInsert As OleDb.OleDbCommand
        Dim bSuccess As Boolean
        Dim iCnt, iReturn As Int16
        Dim iLastID As Int64
        Dim ConOlEHistory As OleDbConnection

        Try

            ConOlEHistory = New OleDbConnection(SetgetConnectionString)
            ConOlEHistory.Open()
            cmdInsert = New OleDbCommand("", ConOlEHistory)
            Dim strtranid As String
            ' New account requests take the next number from the SubmissionNo table, padded to six
            ' digits (42 becomes 000042). CoSec requests use the current time as a 14-digit
            ' yyyyMMddHHmmss ID. Acknowledgements reuse the existing ID, padded the same way for
            ' accounts.
            If itype <> 2 Then
                If Bcosec = False Then
                    ' Passing False makes GetNewSubmissionNo also write the incremented number
                    ' back, so every account status request uses up one number.
                    strtranid = GetNewSubmissionNo(False)
                    strtranid = strtranid.PadLeft(6, "0"c)
                    lExistingID = lExistingID.PadLeft(6, "0"c)
                Else
                    strtranid = Now.ToString("yyyyMMddHHmmss")
                End If
            Else
                If Bcosec = False Then

                    strtranid = lExistingID.PadLeft(6, "0"c)
                Else
                    strtranid = lExistingID
                End If
            End If

            ' spassword here is the parameter, not the database password field.
            sresponsefilename = SumbitHMRC(itype, lExistingID, sUserName, spassword, semail, strtranid, strcompanyname, Bcosec)
            iResult = 0
            ' Checkresponse rereads the same saved file on each pass, so codes 0, 1 and 5 repeat
            ' until iCnt reaches 5. Only 2 (error) or 3 (response) ends the loop early, and 4 ends
            ' it without setting a return value.
            Do While ((iResult = 0 Or iResult = 1 Or iResult = 5) And iCnt < 5)
                iResult = Checkresponse(sresponsefilename)
                Select Case iResult
                    Case 0
                        SubmitDetails = 0
                    Case 1
                        ' An acknowledgement-only reply re-arms tPoll at 10 seconds; OnTimedEvent
                        ' only counts the ticks and stops the timer.
                        tPoll.Interval = 10000
                        tPoll.Enabled = True
                        SubmitDetails = 0
                    Case 2, 3
                        ' ReadRespose also updates the counters and the History row and deletes
                        ' the response file; its return text is not used here.
                        ReadRespose(sresponsefilename, itype, bSuccess, ConOlEHistory, Bcosec)
                        SubmitDetails = strtranid

                End Select
                iCnt = iCnt + 1
            Loop
            ' Account rows store the transaction ID in the new History row, and CoSec rows store
            ' 0. The other values go through positional ? parameters, which OleDb binds in the
            ' order they are added, not by name.
            If Not Bcosec Then
                Select Case itype
                    Case 1, 2
                        strInsertQry = "Insert into History([TransactionID],[FORM_NAME],[Date],[log]) values (" & strtranid & ",?,?,?)"
                End Select
            Else
                strInsertQry = "Insert into History([TransactionID],[FORM_NAME],[Date],[log]) values (0,?,?,?)"
            End If

            If itype = 1 Or itype = 2 Then
                cmdInsert.CommandText = strInsertQry
                ' The FORM_NAME column receives the user name.
                cmdInsert.Parameters.AddWithValue("@FormName", If(sUserName, ""))
                ' The date is stored as text from CStr(Now), so its format follows the current
                ' culture.
                cmdInsert.Parameters.AddWithValue("@Date", CStr(Now))
                cmdInsert.Parameters.AddWithValue("@Log", If(sLog, ""))
                cmdInsert.ExecuteNonQuery()

            End If


        Catch ex As Exception
            sResponse = ex.Message
        Finally
            ' The connection is closed on every path, including after a failure.
            If ConOlEHistory IsNot Nothing Then ConOlEHistory.Close()
        End Try
    End Function
    ''' <summary>
    ''' Reads the single value in the SubmissionNo table. With bNoIncrement False it adds one and
    ''' saves the result before returning it: a stored 41 returns 42 and leaves 42 stored. On any
    ''' error, such as an empty table, the message goes to sResponse and 0 is returned.
    ''' </summary>
    Function GetNewSubmissionNo(ByVal bNoIncrement) As Long
        Dim dt As New DataTable
        Dim ConOlEHistory As OleDbConnection
        Dim iReturn As Int32
        Dim strSQL As String
        Try


            ConOlEHistory = New OleDbConnection(SetgetConnectionString)
            ConOlEHistory.Open()
            Dim cmdInsert As New OleDbCommand("", ConOlEHistory)
            strSQL = "Select SubmissionNO from SubmissionNo"
            dt = dbaReturnDataTableHistory(strSQL, "tbl_history", ConOlEHistory)
            If bNoIncrement = False Then
                ' Val reads the leading number of the field's text, so a non-numeric value counts
                ' as 0.
                iReturn = Val(dt.Rows(0)("SubmissionNo")) + 1
                UpdateTransactionNo(iReturn, ConOlEHistory)
            Else
                iReturn = Val(dt.Rows(0)("SubmissionNo"))
            End If
            ConOlEHistory.Close()
            Return iReturn
        Catch ex As Exception
            sResponse = ex.Message
            If ConOlEHistory IsNot Nothing Then ConOlEHistory.Close()
        End Try
    End Function
    ''' <summary>
    ''' The UPDATE has no WHERE clause, so every row of SubmissionNo takes the new value; it runs on
    ''' the caller's open connection.
    ''' </summary>
    Sub UpdateTransactionNo(Ino As Int64, ConOlEHistory As OleDbConnection)
        Dim strUpdateQry As String
        Dim cmdupdate As OleDbCommand
        cmdupdate = New OleDbCommand("", ConOlEHistory)
        strUpdateQry = "Update SubmissionNo set SubmissionNo =" & Ino
        cmdupdate.CommandText = strUpdateQry
        cmdupdate.ExecuteNonQuery()
        cmdupdate.Dispose()

        Return
    End Sub
    ''' <summary>
    ''' Joins a folder and a file name with exactly one backslash: 'C:\Data' with 'x.xml' gives
    ''' 'C:\Data\x.xml', and 'C:\Data\' with '\x.xml' gives the same. An empty folder returns the
    ''' bare file name.
    ''' </summary>
    Private Function sCatPath(ByVal spath As String, ByVal sFile As String) As String

        If Len(spath) > 0 Then
            If Right(spath, 1) <> "\" Then spath = Trim(spath) & "\"
        End If

        ' Strips one leading backslash (code 92). sFile must not be empty, because AscW raises an
        ' error on an empty string.
        If AscW(sFile) = 92 Then sFile = Right(sFile, Len(Trim(sFile)) - 1)
        sCatPath = Trim(spath) & Trim(sFile)
    End Function
    ''' <summary>
    ''' Fills a new DataTable named tblName from sqlStr on the caller's connection and returns it. A
    ''' fill error is swallowed and the function returns Nothing, so callers must expect Nothing.
    ''' </summary>
    Friend Function dbaReturnDataTableHistory(ByVal sqlStr As String, _
    ByVal tblName As String, ConOlEHistory As OleDbConnection) As DataTable
        Dim dbAdapter As New System.Data.OleDb.OleDbDataAdapter( _
            New System.Data.OleDb.OleDbCommand(sqlStr, ConOlEHistory))
        Dim dbTable As New DataTable(tblName)
        Try
            dbAdapter.Fill(dbTable)
            Return dbTable
        Catch ex As Exception
        Finally
            If Not (dbAdapter Is Nothing) Then dbAdapter.Dispose()
        End Try
    End Function
    ''' <summary>
    ''' Classifies a saved gateway reply by substring tests on its serialized XML; these match
    ''' element text such as a Qualifier of acknowledgement, error or response. The order matters.
    ''' Acknowledgement is tested first (5 with a delete marker, else 1), then error (2), then
    ''' response (4 with delete, else 3). No match returns 0.
    ''' </summary>
    Public Function Checkresponse(ByVal strFilename As String) As Integer
        Dim XMLDoc As XmlDocument
        Dim strResponseBody As String
        Dim dt As New DataSet
        XMLDoc = New XmlDocument()
        ' With no resolver set, external DTDs or entities are not fetched while the reply loads.
        XMLDoc.XmlResolver = Nothing

        'Load the file into the XmlDocument:
        XMLDoc.Load(strFilename)

        strResponseBody = XMLDoc.OuterXml
        If InStr(1, strResponseBody, ">acknowledgement<") Then
            If InStr(1, strResponseBody, ">delete<") Then
                'delete
                Checkresponse = 5
            Else
                Checkresponse = 1
            End If
        ElseIf InStr(1, strResponseBody, ">error<") Then
            Checkresponse = 2
        ElseIf InStr(1, strResponseBody, ">response<") Then
            If InStr(1, strResponseBody, ">delete<") Then
                Checkresponse = 4
            Else
                Checkresponse = 3
            End If
        End If
    End Function
    ''' <summary>
    ''' Parses a reply file into a DataSet and turns it into readable log text from its error,
    ''' status, rejection and examiner tables. For itype 1 it also raises the outcome counters and
    ''' writes SUBTYPE, LATESTCOMMENT and the log into the matching History row. The reply file is
    ''' deleted at the end, and the log text is returned.
    ''' </summary>
    Function ReadRespose(ByVal sFilename As String, ByVal itype As Int16, ByRef bSuccess As Boolean, ConOlEHistory As OleDbConnection, ByVal bcosec As Boolean) As String
        Dim sErrh As String
        Dim sTmp As String
        Dim iErrcntr As Integer
        Dim sTransactionID As String
        Dim sQualifier As String
        Dim sregistrationNo As String
        Dim sSqlText As String
        Dim sInstanceNumber As String
        Dim sCmpnyNumber As String
        Dim sSubmissionNo As String
        Dim itransno As Int16
        Dim sHMRCstatus As String

        Dim dtStatusMR As DataSet
        Dim dtTable As DataTable
        Dim drow As DataRow
        Dim ds As New DataSet
        Dim cmdupdate As OleDbCommand
        Dim strUpdateQry As String
        Dim sExaminerComment As String
        cmdupdate = New OleDbCommand("", ConOlEHistory)
        ' ReadXml infers one table per repeating or complex element, named after that element, so
        ' the reply's elements become tables such as MessageDetails, Error, Status, Reject and
        ' Examiner.
        ds.ReadXml(sFilename)
        sTmp = ""
        Dim itable, icntr As Integer
        Dim stable As String
        ' Error tables are renamed Error0, Error1 and so on, and iErrcntr ends up as their count;
        ' only Error0 is read below.
        For icntr = 0 To ds.Tables.Count - 1
            If ds.Tables(icntr).TableName = "Error" Then
                ds.Tables(icntr).TableName = "Error" & iErrcntr
                iErrcntr = iErrcntr + 1
            End If
        Next
        If iErrcntr > 0 Then
            sErrh = "Error0"
        End If
        ' Without an error table, TransactionID and Qualifier come from the first MessageDetails
        ' row. With one, each Error0 row adds a RaisedBy, Number, Type and Text block to sTmp.
        If ds.Tables(sErrh) Is Nothing Then

            If Not ds.Tables("MessageDetails") Is Nothing Then
                sTransactionID = ds.Tables("MessageDetails").Rows(0).Item("TransactionID")
                sQualifier = ds.Tables("MessageDetails").Rows(0).Item("Qualifier")
            End If
        Else
            sTmp = ""
            For Each drow In ds.Tables(sErrh).Rows
                sTmp = sTmp & "RaisedBy : "
                sTmp = sTmp & drow.Item("RaisedBy")
                sTmp = sTmp & vbNewLine
                sTmp = sTmp & "Error Number : "
                sTmp = sTmp & drow.Item("Number")
                sTmp = sTmp & vbNewLine
                sTmp = sTmp & "Error Type : "
                sTmp = sTmp & drow.Item("Type")
                sTmp = sTmp & vbNewLine
                sTmp = sTmp & "Error Text : "
                sTmp = sTmp & drow.Item("Text")
                sTmp = sTmp & vbNewLine
            Next
        End If
        Dim stmpregno, strdescription As String
        Dim strPassportNumber As String
        Dim strSequence As String
        Dim iresult As Integer
        If itype = 0 Then
        Else
            ' For any itype except 0, status details come from the last row of a Status table, and
            ' each Status table adds one to iErrcntr. Reject and examiner details come from the
            ' first row, and the Rejections table itself is passed over.
            For icntr = 0 To ds.Tables.Count - 1
                stable = ds.Tables(icntr).TableName
                Select Case stable
                    Case "Status"
                        itable = ds.Tables(ds.Tables(icntr).TableName).Rows.Count - 1
                        ' The number after 'Status : ' is iErrcntr, the count of error and status
                        ' tables seen so far, not a status code.
                        sTmp = sTmp & vbNewLine & "Status : " & iErrcntr
                        sTmp = sTmp & vbNewLine & "Submission No : "
                        sTmp = sTmp & ds.Tables(icntr).Rows(itable).Item("SubmissionNumber")
                        sTmp = sTmp & vbNewLine & "Status Code : "
                        sTmp = sTmp & ds.Tables(icntr).Rows(itable).Item("StatusCode")
                        sTmp = sTmp & vbNewLine & "Company number : "
                        sTmp = sTmp & ds.Tables(icntr).Rows(itable).Item("CompanyNumber")
                        sSubmissionNo = ds.Tables(icntr).Rows(itable).Item("SubmissionNumber")
                        sHMRCstatus = ds.Tables(icntr).Rows(itable).Item("StatusCode")
                        sCmpnyNumber = ds.Tables(icntr).Rows(itable).Item("CompanyNumber")
                        iErrcntr = iErrcntr + 1


                    Case "Rejections"

                    Case "Reject"
                        sTmp = sTmp & vbNewLine & "Reject Code: "
                        sTmp = sTmp & ds.Tables(icntr).Rows(0).Item("RejectCode")
                        sTmp = sTmp & vbNewLine & "Description: "
                        sTmp = sTmp & ds.Tables(icntr).Rows(0).Item("Description")
                        sTmp = sTmp & vbNewLine & "Instance Number: "
                        sTmp = sTmp & ds.Tables(icntr).Rows(0).Item("InstanceNumber")
                    Case "Examiner"
                        sTmp = sTmp & vbNewLine & "Examiner Information: "
                        sTmp = sTmp & ds.Tables(icntr).Rows(0).Item("Telephone")
                        sTmp = sTmp & vbNewLine & "Examiner Comment: "
                        sTmp = sTmp & ds.Tables(icntr).Rows(0).Item("Comment")
                        ' The examiner comment is kept for LATESTCOMMENT in the itype 1 update.
                        sExaminerComment = ds.Tables(icntr).Rows(0).Item("Comment")
                End Select
            Next
        End If
        Select Case itype
            ' itype 0 counts a reply with no error or status tables as pending and reports it as
            ' submitted; SubmitDetails in this class calls with 1 or 2 only.
            Case 0
                If iErrcntr = 0 Then
                    iPending = iPending + 1
                    For icntr = 0 To ds.Tables.Count - 1
                        stable = ds.Tables(icntr).TableName
                        Select Case stable
                            Case "MessageDetails"
                                sTmp = sTmp & vbNewLine & "Transaction ID :" & ds.Tables(icntr).Rows(0).Item("TransactionID")
                                sTmp = sTmp & vbNewLine & "Gateway Timestamp :" & ds.Tables(icntr).Rows(0).Item("GatewayTimestamp")
                                sTmp = sTmp & vbNewLine & "The Accounts have been submitted to Compaines house" & vbNewLine & "The status is now set to pending until Companies House review the document"

                        End Select
                    Next
                    bSuccess = True
                End If
            Case 1
                ' Only PENDING, ACCEPT and REJECT move a counter; any other status code is logged
                ' but not counted.
                If bcosec = False Then
                    Select Case sHMRCstatus
                        Case "PENDING"
                            iPending = iPending + 1
                        Case "ACCEPT"
                            iAccept = iAccept + 1
                        Case "REJECT"
                            iReject = iReject + 1
                    End Select
                Else
                    Select Case sHMRCstatus
                        Case "PENDING"
                            iCoSecPending = iCoSecPending + 1
                        Case "ACCEPT"
                            iCoSAccept = iCoSAccept + 1
                        Case "REJECT"
                            iCOReject = iCOReject + 1
                    End Select

                End If
                If Not bcosec Then

                    ' Account rows are matched by numeric TransactionID and by the company number
                    ' with SC and NI removed, either padded to eight digits or as is. SC012345
                    ' becomes 012345 and matches 012345 or 00012345. The new log text goes before
                    ' the existing LOG value, and parameters are added in the order of the ?
                    ' marks.
                    sSqlText = "Update History set SUBTYPE = ?,LATESTCOMMENT = ?,LOG = ? + [LOG] where TransactionID = " & Val(sSubmissionNo) & " and (RegistrationNo=? or RegistrationNo=?)"
                    cmdupdate.Parameters.AddWithValue("@SubType", If(sHMRCstatus, ""))
                    cmdupdate.Parameters.AddWithValue("@LatestComment", If(sExaminerComment, ""))
                    ' The log text starts with 'Check ID', the reply's TransactionID and a
                    ' double-quote character, followed by sTmp.
                    cmdupdate.Parameters.AddWithValue("@Log", "Check ID " & sTransactionID & """" & sTmp)
                    cmdupdate.Parameters.AddWithValue("@RegNoPadded", If(Replace(Replace(sCmpnyNumber, "SC", ""), "NI", ""), "").PadLeft(8, "0"))
                    cmdupdate.Parameters.AddWithValue("@RegNo", If(Replace(Replace(sCmpnyNumber, "SC", ""), "NI", ""), ""))
                Else
                    ' CoSec rows are matched by CoSecSubNo. Their company number also has the OC
                    ' and NC prefixes stripped, and a third test matches the unaltered number.
                    ' Parameters again follow the ? order: SubType, comment, log, submission
                    ' number, then the three number forms.
                    sSqlText = "Update History set SUBTYPE = ?,LATESTCOMMENT = ?,LOG = ? + [LOG] where CoSecSubNo = ? and (RegistrationNo=? or RegistrationNo=? or RegistrationNo=?)"
                    cmdupdate.Parameters.AddWithValue("@SubType", If(sHMRCstatus, ""))
                    cmdupdate.Parameters.AddWithValue("@LatestComment", If(sExaminerComment, ""))
                    cmdupdate.Parameters.AddWithValue("@Log", "Check ID " & sTransactionID & """" & sTmp)
                    cmdupdate.Parameters.AddWithValue("@CoSecSubNo", If(sSubmissionNo, ""))
                    cmdupdate.Parameters.AddWithValue("@RegNoPadded", If(Replace(Replace(Replace(Replace(sCmpnyNumber, "SC", ""), "NI", ""), "OC", ""), "NC", ""), "").PadLeft(8, "0"))
                    cmdupdate.Parameters.AddWithValue("@RegNo", If(Replace(Replace(Replace(Replace(sCmpnyNumber, "SC", ""), "NI", ""), "OC", ""), "NC", ""), ""))
                    cmdupdate.Parameters.AddWithValue("@RegNoFull", If(sCmpnyNumber, ""))
                End If
                cmdupdate.CommandText = sSqlText
                ' If no row matches both the ID and one of the company-number forms, nothing
                ' changes.
                cmdupdate.ExecuteNonQuery()
                cmdupdate.Dispose()


            ' For an acknowledgement, success is noted only when MessageDetails has Class
            ' StatusAck and Qualifier response.
            Case 2
                For icntr = 0 To ds.Tables.Count - 1
                    stable = ds.Tables(icntr).TableName
                    Select Case stable
                        Case "MessageDetails"
                            If ds.Tables(icntr).Rows(0).Item("Class") = "StatusAck" And ds.Tables(icntr).Rows(0).Item("Qualifier") = "response" Then
                                sTmp = sTmp & vbNewLine & "Gateway Timestamp :" & ds.Tables(icntr).Rows(0).Item("GatewayTimestamp")
                                sTmp = sTmp & vbNewLine & "The Acknowledgment has been sent"
                            End If
                    End Select
                Next
        End Select
        Try
            ' The reply file is deleted whatever the outcome, and a delete failure is ignored.
            If IO.File.Exists(sFilename) Then
                IO.File.Delete(sFilename)
            End If
        Catch ex As Exception
        End Try

        Return sTmp

    End Function
    ''' <summary>
    ''' Removes every character listed by Path.GetInvalidFileNameChars, so 'Submit_A/B.XML' becomes
    ''' 'Submit_AB.XML'. An empty result becomes TmpFile, but both generators add the Submit_ prefix
    ''' first, so that fallback does not occur for them.
    ''' </summary>
    Public Function FilenameIsValid(ByVal sFileName As String) As String
        FilenameIsValid = sFileName

        For Each c As Char In Path.GetInvalidFileNameChars()

            If FilenameIsValid.Contains(c) Then
                FilenameIsValid = FilenameIsValid.Replace(c, "")
            End If

        Next
        If FilenameIsValid.Length = 0 Then FilenameIsValid = "TmpFile"


    End Function

    ''' <summary>
    ''' Writes a GetSubmissionStatus envelope to Submit_&lt;stem&gt;_&lt;ddMMyyyy&gt;.XML in the
    ''' DBPATH folder, replacing any file of that name. Failures are rethrown.
    ''' </summary>
    Function GenerateSubmissionStatus(ByVal dictParam As Dictionary(Of String, String), ByVal dictParamDouble As Dictionary(Of String, Double), strfilename As String, ByVal bcosec As Boolean)
        Dim xmlWriter As Xml.XmlTextWriter
        Dim sVal As String
        Dim strFilePath As String = GetSetting("CH FIler", "Paths", "DBPATH", "")

        Try

            ' The name is Submit_ plus the stem and today's date as ddMMyyyy, in the DBPATH
            ' folder. GenerateSubmissionAck builds the same name, so a status request and an
            ' acknowledgement for one stem on one day share a file.
            strfilename = FilenameIsValid("Submit_" & strfilename & "_" & Now.Date.ToString("ddMMyyyy") & ".XML")
            strfilename = sCatPath(strFilePath, strfilename)

            If IO.File.Exists(strfilename) Then
                IO.File.Delete(strfilename)
            End If
            xmlWriter = New Xml.XmlTextWriter(strfilename, System.Text.Encoding.UTF8)
            xmlWriter.Formatting = Xml.Formatting.Indented
            xmlWriter.Indentation = 4
            xmlWriter.IndentChar = " "

            xmlWriter.WriteStartDocument()
            ' The xmlns attribute written this way sets the default namespace for the whole
            ' envelope.
            xmlWriter.WriteStartElement("GovTalkMessage") 'Start Element
            xmlWriter.WriteStartAttribute("xmlns")
            xmlWriter.WriteValue("http://www.govtalk.gov.uk/CM/envelope") '--> Write attribute Value.
            xmlWriter.WriteEndAttribute() '--> Write the End Attrbiute.
            xmlWriter.WriteStartElement("EnvelopeVersion") 'Start Element
            xmlWriter.WriteString("2.0")
            xmlWriter.WriteEndElement()

            xmlWriter.WriteStartElement("Header") 'Start Element

            xmlWriter.WriteStartElement("MessageDetails") 'Start Element

            xmlWriter.WriteStartElement("Class") 'Start Element
            xmlWriter.WriteString("GetSubmissionStatus") '--> Write Innder Text.
            xmlWriter.WriteEndElement()

            xmlWriter.WriteStartElement("Qualifier") 'Start Element
            xmlWriter.WriteString("request") '--> Write Innder Text.
            xmlWriter.WriteEndElement()

            xmlWriter.WriteStartElement("TransactionID") 'Start Element
            xmlWriter.WriteString(dictParam("transactionID").ToString) '--> Write Innder Text.
            xmlWriter.WriteEndElement()

            xmlWriter.WriteStartElement("GatewayTest") 'Start Element
            xmlWriter.WriteString(dictParam("Gatewaytest").ToString) '--> Write Innder Text.
            xmlWriter.WriteEndElement()
            ' Closes MessageDetails; the header continues with SenderDetails.
            xmlWriter.WriteEndElement()

            xmlWriter.WriteStartElement("SenderDetails") 'Start Element

            xmlWriter.WriteStartElement("IDAuthentication") 'Start Element
            xmlWriter.WriteStartElement("SenderID") 'Start Element
            ' SenderID carries the MD5 hex of the user name, while PresenterID in the body carries
            ' it unhashed.
            xmlWriter.WriteString(OneWayEncrypt(dictParam("CHUserName").ToString))
            xmlWriter.WriteEndElement()

            xmlWriter.WriteStartElement("Authentication") 'Start Element
            xmlWriter.WriteStartElement("Method") 'Start Element
            xmlWriter.WriteString("clear") '--> Write Innder Text.
            xmlWriter.WriteEndElement()

            xmlWriter.WriteStartElement("Value") 'Start Element
            ' Account passwords, already uppercased by SumbitHMRC, are sent as MD5 hex; CoSec
            ' passwords go in as stored.
            If bcosec = False Then
                xmlWriter.WriteString(OneWayEncrypt(dictParam("CHPassword").ToString))
            Else
                xmlWriter.WriteString(dictParam("CHPassword").ToString)
            End If
            xmlWriter.WriteEndElement()
            xmlWriter.WriteEndElement()
            xmlWriter.WriteEndElement()


            xmlWriter.WriteStartElement("EmailAddress") 'Start Element
            xmlWriter.WriteString(dictParam("Email").ToString) '--> Write Innder Text.
            xmlWriter.WriteEndElement()

            ' These close SenderDetails and then Header.
            xmlWriter.WriteEndElement()
            xmlWriter.WriteEndElement()
            xmlWriter.WriteStartElement("GovTalkDetails") 'Start Element
            ' Keys is written as an empty element.
            xmlWriter.WriteStartElement("Keys") 'Start Element
            xmlWriter.WriteEndElement()

            xmlWriter.WriteStartElement("ChannelRouting") 'Start Element

            xmlWriter.WriteStartElement("Channel") 'Start Element

            xmlWriter.WriteStartElement("URI") 'Start Element

            xmlWriter.WriteString("VENDOR_ID")
            xmlWriter.WriteEndElement()
            xmlWriter.WriteStartElement("Product") 'Start Element

            xmlWriter.WriteString("Lanviria CH Filer")
            xmlWriter.WriteEndElement()
            xmlWriter.WriteStartElement("Version") 'Start Element
            xmlWriter.WriteString("1.00")
            xmlWriter.WriteEndElement()
            ' Closes Channel, ChannelRouting and GovTalkDetails in turn.
            xmlWriter.WriteEndElement()
            xmlWriter.WriteEndElement()
            xmlWriter.WriteEndElement()
            xmlWriter.WriteStartElement("Body") 'Start Element

            xmlWriter.WriteStartElement("GetSubmissionStatus") 'Start Element
            xmlWriter.WriteStartAttribute("xmlns")
            xmlWriter.WriteValue("http://xmlgw.companieshouse.gov.uk") '--> Write attribute Value.
            xmlWriter.WriteEndAttribute() '--> Write the End Attrbiute.
            xmlWriter.WriteStartAttribute("xmlns:xsi")
            xmlWriter.WriteValue("http://www.w3.org/2001/XMLSchema-instance") '--> Write attribute Value.
            xmlWriter.WriteEndAttribute() '--> Write the End Attrbiute.
            xmlWriter.WriteStartAttribute("xsi:schemaLocation")
            xmlWriter.WriteValue("http://xmlgw.companieshouse.gov.uk http://xmlgw.companieshouse.gov.uk/v2-1/schema/forms/GetSubmissionStatus-v2-8.xsd") '--> Write attribute Value.
            xmlWriter.WriteEndAttribute() '--> Write the End Attrbiute.
            ' SubmissionNumber is written only for a non-empty ExistingID. The default namespace
            ' declared on this element applies to it and to PresenterID.
            If dictParam("ExistingID").ToString <> "" Then
                xmlWriter.WriteStartElement("SubmissionNumber") 'Start Element
                xmlWriter.WriteString(dictParam("ExistingID").ToString)
                xmlWriter.WriteEndElement()

            End If
            xmlWriter.WriteStartElement("PresenterID") 'Start Element
            xmlWriter.WriteString(dictParam("CHUserName").ToString())
            xmlWriter.WriteEndElement()

            xmlWriter.WriteEndElement()
            ' WriteEndDocument also closes the still-open Body and GovTalkMessage elements.
            xmlWriter.WriteEndDocument() '--> Write the End Element for ROOT Element.

            xmlWriter.Close()
            xmlWriter = Nothing
            Return strfilename
        Catch ex As Exception
            Throw
        End Try


    End Function
    ''' <summary>
    ''' Writes a StatusAck envelope with the same header, sender and routing parts and the same file
    ''' naming as GenerateSubmissionStatus, but with an empty StatusAck body element; errors are
    ''' rethrown.
    ''' </summary>
    Function GenerateSubmissionAck(ByVal dictParam As Dictionary(Of String, String), ByVal dictParamDouble As Dictionary(Of String, Double), strfilename As String, ByVal bcosec As Boolean)
        Dim xmlWriter As Xml.XmlTextWriter

        Dim strFilePath As String = GetSetting("CH FIler", "Paths", "DBPATH", "")
        Try

            strfilename = FilenameIsValid("Submit_" & strfilename & "_" & Now.Date.ToString("ddMMyyyy") & ".XML")
            strfilename = sCatPath(strFilePath, strfilename)
            If IO.File.Exists(strfilename) Then
                IO.File.Delete(strfilename)
            End If
            xmlWriter = New Xml.XmlTextWriter(strfilename, System.Text.Encoding.UTF8)
            xmlWriter.Formatting = Xml.Formatting.Indented
            xmlWriter.Indentation = 4
            xmlWriter.IndentChar = " "

            xmlWriter.WriteStartDocument()
            xmlWriter.WriteStartElement("GovTalkMessage") 'Start Element
            xmlWriter.WriteStartAttribute("xmlns")
            xmlWriter.WriteValue("http://www.govtalk.gov.uk/CM/envelope") '--> Write attribute Value.
            xmlWriter.WriteEndAttribute() '--> Write the End Attrbiute.
            xmlWriter.WriteStartElement("EnvelopeVersion") 'Start Element
            xmlWriter.WriteString("2.0")
            xmlWriter.WriteEndElement()

            xmlWriter.WriteStartElement("Header") 'Start Element

            xmlWriter.WriteStartElement("MessageDetails") 'Start Element

            xmlWriter.WriteStartElement("Class") 'Start Element
            xmlWriter.WriteString("StatusAck") '--> Write Innder Text.
            xmlWriter.WriteEndElement()

            xmlWriter.WriteStartElement("Qualifier") 'Start Element
            xmlWriter.WriteString("request") '--> Write Innder Text.
            xmlWriter.WriteEndElement()

            xmlWriter.WriteStartElement("TransactionID") 'Start Element
            xmlWriter.WriteString(dictParam("transactionID").ToString) '--> Write Innder Text.
            xmlWriter.WriteEndElement()

            xmlWriter.WriteStartElement("GatewayTest") 'Start Element
            xmlWriter.WriteString(dictParam("Gatewaytest").ToString) '--> Write Innder Text.
            xmlWriter.WriteEndElement()
            xmlWriter.WriteEndElement()

            xmlWriter.WriteStartElement("SenderDetails") 'Start Element

            xmlWriter.WriteStartElement("IDAuthentication") 'Start Element
            xmlWriter.WriteStartElement("SenderID") 'Start Element
            xmlWriter.WriteString(OneWayEncrypt(dictParam("CHUserName").ToString))
            xmlWriter.WriteEndElement()

            xmlWriter.WriteStartElement("Authentication") 'Start Element
            xmlWriter.WriteStartElement("Method") 'Start Element
            xmlWriter.WriteString("clear") '--> Write Innder Text.
            xmlWriter.WriteEndElement()

            xmlWriter.WriteStartElement("Value") 'Start Element
            If bcosec = False Then
                xmlWriter.WriteString(OneWayEncrypt(dictParam("CHPassword").ToString))
            Else
                xmlWriter.WriteString(dictParam("CHPassword").ToString)
            End If
            xmlWriter.WriteEndElement()
            xmlWriter.WriteEndElement()
            xmlWriter.WriteEndElement()


            xmlWriter.WriteStartElement("EmailAddress") 'Start Element
            xmlWriter.WriteString(dictParam("Email").ToString) '--> Write Innder Text.
            xmlWriter.WriteEndElement()

            xmlWriter.WriteEndElement()
            xmlWriter.WriteEndElement()
            xmlWriter.WriteStartElement("GovTalkDetails") 'Start Element
            xmlWriter.WriteStartElement("Keys") 'Start Element
            xmlWriter.WriteEndElement()

            xmlWriter.WriteStartElement("ChannelRouting") 'Start Element

            xmlWriter.WriteStartElement("Channel") 'Start Element

            xmlWriter.WriteStartElement("URI") 'Start Element

            xmlWriter.WriteString("VENDOR_ID")
            xmlWriter.WriteEndElement()
            xmlWriter.WriteStartElement("Product") 'Start Element

            xmlWriter.WriteString("Lanviria CH Filer")
            xmlWriter.WriteEndElement()
            xmlWriter.WriteStartElement("Version") 'Start Element
            xmlWriter.WriteString("1.00")
            xmlWriter.WriteEndElement()
            xmlWriter.WriteEndElement()
            xmlWriter.WriteEndElement()
            xmlWriter.WriteEndElement()
            xmlWriter.WriteStartElement("Body") 'Start Element
            ' The body element carries only namespace and schema attributes.
            xmlWriter.WriteStartElement("StatusAck") 'Start Element
            xmlWriter.WriteStartAttribute("xmlns")
            xmlWriter.WriteValue("http://xmlgw.companieshouse.gov.uk") '--> Write attribute Value.
            xmlWriter.WriteEndAttribute() '--> Write the End Attrbiute.
            xmlWriter.WriteStartAttribute("xmlns:xsi")
            xmlWriter.WriteValue("http://www.w3.org/2001/XMLSchema-instance") '--> Write attribute Value.
            xmlWriter.WriteEndAttribute() '--> Write the End Attrbiute.
            xmlWriter.WriteStartAttribute("xsi:schemaLocation")
            xmlWriter.WriteValue("http://xmlgw.companieshouse.gov.uk http://xmlgw.companieshouse.gov.uk/v2-1/schema/forms/GetStatusAck-v1-1.xsd") '--> Write attribute Value.
            xmlWriter.WriteEndAttribute() '--> Write the End Attrbiute.
            xmlWriter.WriteEndElement()
            ' WriteEndDocument closes Body and GovTalkMessage.
            xmlWriter.WriteEndDocument() '--> Write the End Element for ROOT Element.

            xmlWriter.Close()
            xmlWriter = Nothing
            Return strfilename
        Catch ex As Exception
            Throw ex
        End Try


    End Function
    ''' <summary>
    ''' Posts the saved request file to the gateway, saves the reply beside it and returns the new
    ''' path. The URL comes from a registry setting that defaults to the public gateway address. Any
    ''' failure is rethrown as a new exception whose message depends on the original one.
    ''' </summary>
    Function SubmitCH(ByVal strfilename As String) As String
        Dim xmlDoc As XmlDocument
        Dim StrUri As String = GetSetting("CM+", "Controls", "CHGatewayUrl", "https://xmlgw.companieshouse.gov.uk/v1-0/xmlgw/Gateway")
        Dim uri As Uri
        Try

            uri = New Uri(StrUri)
            xmlDoc = New XmlDocument
            xmlDoc.XmlResolver = Nothing
            ' PreserveWhitespace keeps the indented layout while loading, so the posted text
            ' matches the file.
            xmlDoc.PreserveWhitespace = True
            xmlDoc.Load(strfilename)
            Dim strText As String = xmlDoc.OuterXml
            Dim request As System.Net.HttpWebRequest = System.Net.WebRequest.Create(uri)
            request.Method = "POST"
            ' Five-minute request timeout, in milliseconds.
            request.Timeout = 300000
            ' The StreamWriter's default encoding is UTF-8 without a byte order mark.
            Dim writer As New System.IO.StreamWriter(request.GetRequestStream)
            writer.Write(strText)
            writer.Close()
            Dim response As System.Net.HttpWebResponse = request.GetResponse
            Dim HMRCReader As New System.IO.StreamReader(response.GetResponseStream)

            '     insert the HMRC response into the xmlDoc variable and save it as an XML file
            xmlDoc.LoadXml(HMRCReader.ReadToEnd)
            ' Closed once read, so that its connection is given back (Mono keeps it until then: the third request to the gateway waited for one).
            response.Close()
            'Save it  
            strfilename.Replace("Submit", "Response")
            ' Every 'Submit' in the full path is replaced, so Submit_X_ddMMyyyy.XML becomes
            ' Response_X_ddMMyyyy.XML; a folder name containing Submit changes too.
            strfilename = Regex.Replace(strfilename, "Submit", "Response")
            xmlDoc.Save(strfilename)   'response 
            Return strfilename
        Catch ex As Exception
            ' Known message fragments pick the text: a network-path failure becomes a message
            ' prefixed with 2:, parse and HTTP errors get a hint appended, and anything else gets
            ' an internet-settings hint.
            If ex.Message.Contains("network path not found") Then
                Throw New Exception("2:Network Path not found.")
            ElseIf ex.Message.Contains("An error occurred while parsing") Then
                Throw New Exception(ex.Message & vbNewLine & "An error occurred while parsing entities.")
            ElseIf ex.Message.Contains("The remote server returned an error") Then
                Throw New Exception(ex.Message & vbNewLine & "Please check that you are connected to internet.")
            Else
                Throw New Exception(ex.Message & " Check your internet settings ")
            End If

        End Try
    End Function


End Class
