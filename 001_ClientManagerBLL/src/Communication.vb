' Stores communication attachments in the COMM_ATTACHMENTS table with dirty tracking, loads and
' deletes a client's stored communications, and sends a communication as an Outlook email.
' Attachment setters mark the object dirty only while it is not loading, and Save chooses an
' insert or an update depending on whether RefNo is still zero. Before sending, the email class
' generates any mail-merge letter and appends it to the attachment list. It then sends either in
' process through Outlook automation and the Redemption library, or through an external 64-bit
' helper executable, depending on the Outlook bitness read from the registry. The first successful
' send stamps the processed date and marks the communication dirty.
Imports Microsoft.Office.Interop
Imports System.Text
Imports System.IO
Imports System.Data.Common
Imports System.Windows.Forms
Imports DAC_DAL
Imports ClientManager_BLL.Redemption

''' <summary>
''' One attachment row: a file path linked to a communication by CommRefNo. A non-empty ContentID
''' makes the email code embed the file instead of attaching it plainly.
''' </summary>
Public Class clsCommunicationAttachment
    ''' <summary>
    ''' Zero means the row has not been inserted yet. Save relies on this to choose SaveNew over
    ''' Update.
    ''' </summary>
    Protected m_RefNo As Long = 0
    Protected m_CommRefNo As Long = 0
    Protected m_Path As String = String.Empty
    ''' <summary>
    ''' Set by the property setters when a value actually changes, and by Clone. It is cleared after
    ''' a successful Load, insert or update.
    ''' </summary>
    Protected m_Dirty As Boolean = False
    ''' <summary>
    ''' Raised only for the duration of Load, so that setter calls made during loading would not
    ''' mark the object dirty.
    ''' </summary>
    Protected m_Loading As Boolean = False
    Protected m_ContentID As String = String.Empty
    ''' <summary>
    ''' Exposed as UserAdded. This file only copies it in Clone and never persists it.
    ''' </summary>
    Protected m_HumanAdded As Boolean = False

    Sub New()

    End Sub

    Sub New(ByVal pCommunicationRefNo As Long, ByVal pPath As String)
        m_CommRefNo = pCommunicationRefNo
        m_Path = pPath
    End Sub

    Sub New(ByVal pCommunicationRefNo As Long, ByVal pPath As String, ByVal pContentID As String)
        m_CommRefNo = pCommunicationRefNo
        m_Path = pPath
        m_ContentID = pContentID
    End Sub

    Public ReadOnly Property RefNo As Long
        Get
            Return m_RefNo
        End Get
    End Property

    Public Property CommunicationRefNo As Long
        Get
            Return m_CommRefNo
        End Get
        Set(value As Long)
            If m_CommRefNo <> value Then
                m_CommRefNo = value
                If Not m_Loading Then m_Dirty = True
            End If
        End Set
    End Property

    Public Property Path As String
        Get
            Return m_Path
        End Get
        Set(value As String)
            ' The comparison ignores case, so setting "c:\a.pdf" over "C:\A.pdf" neither stores
            ' the new casing nor marks the object dirty.
            If m_Path.ToLower <> value.ToLower Then
                m_Path = value
                If Not m_Loading Then m_Dirty = True
            End If
        End Set
    End Property

    Public Property ContentID As String
        Get
            Return m_ContentID
        End Get
        Set(value As String)
            If m_ContentID <> value Then
                m_ContentID = value
                If Not m_Loading Then m_Dirty = True
            End If
        End Set
    End Property

    Public ReadOnly Property AttachmentName As String
        Get
            If Not String.IsNullOrEmpty(m_Path) Then
                ' Returns the text after the last backslash. For "C:\Docs\letter.pdf", InStrRev
                ' gives 8 and Mid starts at 9, yielding "letter.pdf". A path with no backslash
                ' gives 0, so the whole path is returned.
                Return Mid(m_Path, InStrRev(m_Path, "\") + 1)
            Else
                Return String.Empty
            End If
        End Get
    End Property

    Public Property UserAdded As Boolean
        Get
            Return m_HumanAdded
        End Get
        Set(value As Boolean)
            m_HumanAdded = value
        End Set
    End Property

    Public Property Dirty As Boolean
        Get
            Return m_Dirty
        End Get
        Set(value As Boolean)
            m_Dirty = value
        End Set
    End Property

    ''' <summary>
    ''' Returns True without any database call when nothing has changed. Otherwise it returns the
    ''' result of the insert or update, and the object stays dirty if that write fails.
    ''' </summary>
    Public Function Save() As Boolean
        Dim bAns As Boolean = False
        If m_Dirty Then
            If RefNo = 0 Then
                bAns = SaveNew()
            Else
                bAns = Update()
            End If
        Else
            bAns = True
        End If

        Return bAns
    End Function

    Public Sub Load(ByVal RefNo As Long)
        Dim T As DataTable = Nothing
        Dim R As DataRow = Nothing

        ' Only RefNo, CommRefNo and Path are read, so ContentID and UserAdded keep whatever values
        ' the object already held.
        T = Dac.ExecDataTable(String.Format("SELECT RefNo,CommRefNo,Path FROM COMM_ATTACHMENTS WHERE RefNo = {0}", RefNo))

        ' If no row matches, the object is left exactly as it was.
        If T.Rows.Count > 0 Then
            m_Loading = True
            R = T.Rows(0)
            ' DBNull columns fall back to 0 or an empty string.
            m_RefNo = IIf(IsDBNull(R.Item("RefNo")), 0, R.Item("Refno"))
            m_CommRefNo = IIf(IsDBNull(R.Item("CommRefno")), 0, R.Item("CommRefNo"))
            m_Path = IIf(IsDBNull(R.Item("Path")), String.Empty, R.Item("Path"))
            m_Dirty = False
            m_Loading = False
        End If
    End Sub

    Private Function SaveNew() As Boolean
        Dim InsertSQL As New StringBuilder
        Dim ValueSQL As New StringBuilder
        Dim Params(1) As DbParameter
        Dim lRef As Long = 0
        Dim bAns As Boolean = False

        InsertSQL.Append("INSERT INTO COMM_ATTACHMENTS (")
        ValueSQL.Append(" VALUES(")

        InsertSQL.Append("CommRefNo, ")
        Params(0) = Dac.Parameter("@CREF", m_CommRefNo)
        ValueSQL.Append("@CREF, ")

        InsertSQL.Append("Path) ")
        Params(1) = Dac.Parameter("@PATH", m_Path)
        ValueSQL.Append("@PATH) ")

        InsertSQL.Append(ValueSQL.ToString)

        ' The value returned by ExecNonQueryParam is taken as the new RefNo. A zero result counts
        ' as failure and leaves the object dirty and unsaved.
        lRef = Dac.ExecNonQueryParam(InsertSQL.ToString, Params)

        If lRef <> 0 Then
            m_RefNo = lRef
            m_Dirty = False
            bAns = True
        End If

        Return bAns
    End Function

    Private Function Update() As Boolean
        Dim sSQL As New StringBuilder
        Dim Params(0) As DbParameter
        Dim bAns As Boolean = False

        ' Only the Path column is written back. RefNo identifies the row.
        sSQL.AppendFormat("UPDATE COMM_ATTACHMENTS SET [Path] = @PATH WHERE RefNo = {0}", m_RefNo)
        Params(0) = Dac.Parameter("@PATH", m_Path)

        bAns = (Dac.ExecNonQueryParam(sSQL.ToString, Params) <> 0)

        If bAns Then m_Dirty = False

        Return bAns
    End Function

    ''' <summary>
    ''' Copies every field from Attachment. With AsNew, RefNo is reset to 0 so that the next Save
    ''' inserts a new row instead of overwriting the source's row. The copy is always marked dirty.
    ''' Returns False and changes nothing when Attachment is Nothing.
    ''' </summary>
    Public Function Clone(Attachment As clsCommunicationAttachment, Optional AsNew As Boolean = False) As Boolean
        Dim bAns As Boolean = False

        If Attachment IsNot Nothing Then
            If AsNew Then
                m_RefNo = 0
            Else
                m_RefNo = Attachment.RefNo
            End If
            m_CommRefNo = Attachment.CommunicationRefNo
            m_Path = Attachment.Path
            m_ContentID = Attachment.ContentID
            m_HumanAdded = Attachment.UserAdded
            m_Dirty = True
            bAns = True
        End If
        Return bAns
    End Function
End Class

Public Class clsCommunicationCommunicator
    ''' <summary>
    ''' Caches the last list that was loaded. The same List instance is returned to callers and is
    ''' cleared and refilled in place on a reload.
    ''' </summary>
    Dim my_List As New List(Of absCommunication)
    Dim m_Crystal As Object

    ''' <summary>
    ''' Keeps the given object and hands it to the communication's own Print. Its meaning is left to
    ''' that method.
    ''' </summary>
    Public Function Print(pCommunication As absCommunication, Crystal As Object) As Boolean
        m_Crystal = Crystal
        Return pCommunication.Print(m_Crystal)
    End Function

    Public Function Communications(ByVal pClientRefNo As Long, ReRead As Boolean) As List(Of absCommunication)
        ' The cache is not keyed by client. With ReRead False and a non-empty list, the stored
        ' list is returned whatever pClientRefNo is passed.
        If ReRead Or my_List.Count = 0 Then
            Dim T As DataTable = Nothing
            Dim sSQL As String = String.Empty

            my_List.Clear()

            T = Dac.ExecDataTable(String.Format("SELECT Refno,Communication FROM Communications WHERE CLIENTNo = {0}", pClientRefNo))
            For Each R As DataRow In T.Rows
                ' Each row's Communication value and RefNo are passed to the factory, which builds
                ' and loads the matching communication object.
                Dim pCommunication As absCommunication = clsCommunicationFactory.LoadCommunication(R("Communication"), R("RefNo"))
                my_List.Add(pCommunication)
            Next
        End If

        Return my_List
    End Function

    Public Function NewCommunication(ByVal pClientRefno As Long, pCommunicationType As String) As absCommunication
        ' Delegates creation entirely to the factory, passing False as its second argument.
        Return clsCommunicationFactory.GetCommunication(pCommunicationType, False)
    End Function

    Public Function DeleteCommunication(pCommunication As absCommunication) As Boolean
        Dim bAns As Boolean = False
        Dim sSQL As String = String.Format("DELETE FROM COMMUNICATIONS WHERE RefNo = {0}", pCommunication.RefNo)

        ' Any failure is rethrown to the caller, so a value is returned only after the delete
        ' succeeds, and that value is always True.
        Try
            Dac.ExecNonQuery(sSQL)
            bAns = True
        Catch ex As Exception
            bAns = False
            Throw
        End Try

        Return bAns
    End Function
End Class

Public Class clsCommunicationEmail
    Inherits absCommunication

    ''' <summary>
    ''' Appended as-is after the HTML produced from the memo, in both send paths.
    ''' </summary>
    Dim m_Signature As String
    ''' <summary>
    ''' Remembers the attachment that ProcessMerge added, so repeated calls can find it by reference
    ''' in m_Attachments.
    ''' </summary>
    Private m_MergeAttachment As clsCommunicationAttachment
    Public Property Signature As String
        Get
            Return m_Signature
        End Get
        Set(value As String)
            m_Signature = value
        End Set
    End Property

    Sub New()
        MyBase.New()

        m_CommunicationType = "Email"
    End Sub

    Sub New(bDebug As Boolean)
        MyBase.New()

        m_CommunicationType = "Email"
        m_Debug = bDebug
    End Sub

    ''' <summary>
    ''' Unknown bitness falls back to the in-process 32-bit path. Any exception from that path is
    ''' replaced with an ApplicationException that carries a user-facing message.
    ''' </summary>
    Public Overrides Function Process() As Boolean
        Dim bAns As Boolean = False

        Select Case CheckOutlookBitness()
            Case OutlookVersion.Office64Bit
                bAns = Process64Bit()
            Case OutlookVersion.Office32Bit
                bAns = Process32Bit()
            Case Else
                'If the bitness can't be worked out, assume 64 bit is not available
                Try
                    bAns = Process32Bit()
                Catch Ex As Exception
                    'Throw a more obvious message for the user
                    Throw New ApplicationException("Unable to determine the version of Outlook installed." + vbCrLf + _
                                                   "Please call Lanviria support.")
                End Try
        End Select

        ' DateTime.MinValue marks a communication that has never been processed. Only the first
        ' successful send sets the date, and resending keeps the original date.
        If bAns And m_ProcessedDate.Equals(DateTime.MinValue) Then
            m_ProcessedDate = Now
            m_Dirty = True
        End If

        Return bAns
    End Function

    ''' <summary>
    ''' Follows the same bitness selection and processed-date rule as Process.
    ''' </summary>
    Public Overrides Function ProcessCommunication() As Boolean
        Dim bAns As Boolean = False

        Select Case CheckOutlookBitness()
            Case OutlookVersion.Office64Bit
                bAns = Process64Bit()
            Case OutlookVersion.Office32Bit
                bAns = Process32Bit()
            Case Else
                'If the bitness can't be worked out, assume 64 bit is not available
                Try
                    bAns = Process32Bit()
                Catch Ex As Exception
                    'Throw a more obvious message for the user
                    Throw New ApplicationException("Unable to determine the version of Outlook installed." + vbCrLf + _
                                                   "Please call Lanviria support.")
                End Try
        End Select

        If bAns And m_ProcessedDate.Equals(DateTime.MinValue) Then
            m_ProcessedDate = Now
            m_Dirty = True
        End If

        Return bAns
    End Function

    Private Function Process32Bit() As Boolean
        ' Captured before the Outlook.Application object is created, so an empty array means
        ' Outlook was not already running.
        Dim k() As Process = System.Diagnostics.Process.GetProcessesByName("Outlook")

        Dim bAns As Boolean = False
        Dim objOutlook As New Outlook.Application
        Dim objEmail As Outlook.MailItem
        Dim objNS As Outlook.NameSpace
        Dim mySafeMail As Global.Redemption.SafeMailItem
        Dim rtf2html As New RTFtoHTML
        Dim BodyHTML As String
        Dim oMapiUtils As Global.Redemption.MAPIUtils
        Dim bLoggedOn As Boolean = False

        Try
            mySafeMail = RedemptionLoader.new_SafeMailItem()
            oMapiUtils = RedemptionLoader.new_MAPIUtils()

            ' ProcessMerge must run before the attachment loop because it appends the merged
            ' letter to m_Attachments. A later call reuses that attachment, so processing the
            ' same object twice still attaches the letter once.
            ProcessMerge()

            objNS = objOutlook.GetNamespace("MAPI")
            objNS.Logon(, , , )
            bLoggedOn = True
            If k.Count = 0 Then
                ' Outlook was not running, give it time to start
                System.Threading.Thread.Sleep(CInt(CStr(CDbl(GetSetting("CM+", "controls", "EmailDelay", CStr(1))) * 1000)))
            End If

            ' Set the mail item variable to a new Outlook mail item
            objEmail = objOutlook.CreateItem(Outlook.OlItemType.olMailItem)
            ' Recipients are added and the message is sent through the Redemption wrapper, while
            ' the subject, body and attachments are set on the Outlook item itself.
            mySafeMail.Item = objEmail

            If m_Attachments.Count > 0 Then
                For Each a As clsCommunicationAttachment In m_Attachments
                    If Not String.IsNullOrEmpty(a.ContentID) Then
                        ' Attachments that carry a content ID are added as embedded items, and the
                        ' content ID is stored on the attachment through the property accessor.
                        objEmail.Attachments.Add(a.Path, Outlook.OlAttachmentType.olEmbeddeditem).PropertyAccessor.SetProperty("http://schemas.microsoft.com/mapi/proptag/0x3712001E", a.ContentID)

                    Else
                        objEmail.Attachments.Add(a.Path)
                    End If

                Next
            End If

            ' Set the recipient, subject and body of the email message.
            mySafeMail.Recipients.Add(m_EmailAddress)

            objEmail.Subject = m_Subject

            objEmail.BodyFormat = Outlook.OlBodyFormat.olFormatHTML

            ' The memo is held as RTF and converted to HTML to serve as the message body.
            rtf2html.rtf = m_Memo

            BodyHTML = rtf2html.html

            If Not m_Signature Is Nothing Then
                objEmail.HTMLBody = BodyHTML & m_Signature
            Else
                objEmail.HTMLBody = BodyHTML
            End If

            ' After Send, DeliverNow and SendAndReceive push the message out of the outbox instead
            ' of waiting for Outlook's own schedule.
            mySafeMail.Send()

            oMapiUtils.DeliverNow()

            objNS.SendAndReceive(False)
            bAns = True

        Catch Ex As Exception
            ' Any failure, including a failed Logon or send, only yields False. Logoff runs
            ' in Finally once Logon has succeeded.
            bAns = False
        Finally
            If mySafeMail IsNot Nothing Then
                mySafeMail = Nothing
            End If

            If objEmail IsNot Nothing Then
                objEmail = Nothing
            End If

            If objNS IsNot Nothing Then
                ' Logoff is attempted only after a successful Logon, and any error it raises is
                ' swallowed so that cleanup can finish.
                If bLoggedOn Then
                    Try
                        objNS.Logoff()
                    Catch
                    End Try
                End If
                objNS = Nothing
            End If

            If objOutlook IsNot Nothing Then
                objOutlook = Nothing
            End If
        End Try

        Return bAns
    End Function

    Private Function Process64Bit() As Boolean
        Dim bAns As Boolean = False
        Dim iRC As Integer = 0
        ' A fresh GUID per call gives each send its own pair of temporary body and attachment
        ' files.
        Dim sGUID As String = GlobalFunctions.CreateSafeGUID()
        Dim sBody As String = String.Empty
        Dim sAtts As String = String.Empty
        Dim sEmail As String = "-email "
        Dim sSubject As String = "-sub "
        Dim sBDY As String = "-body "
        Dim sATT As String = "-att "
        Dim sArgs As String = String.Empty
        Dim RTF2HTML As New RTFtoHTML

        Try
            ProcessMerge()

            'Get path for TEMP files
            Dim sPath As String = GetSetting("CM+", "Controls", "DataPath", "")

            'Get path for application (PMEmail64.exe)
            Dim sAPP As String = Application.StartupPath

            If Not sPath.EndsWith("\") Then sPath = sPath + "\"
            If Not sAPP.EndsWith("\") Then sAPP = sAPP + "\"

            If Not String.IsNullOrEmpty(sAPP) Then
                sAPP = sAPP + "PMEmail64.exe "

                Dim fBDY As String = sPath + sGUID + ".bdy"
                Dim fATT As String = sPath + sGUID + ".att"

                RTF2HTML.rtf = m_Memo
                sBody = RTF2HTML.html
                If m_Signature IsNot Nothing Then sBody = sBody + m_Signature

                ' The body file is always written, even when the body is empty. It is passed to
                ' the helper only when the body is non-empty.
                Dim oBODY As New StreamWriter(fBDY)
                oBODY.Write(sBody)
                oBODY.Close()

                If m_Attachments.Count > 0 Then
                    For Each _a As clsCommunicationAttachment In m_Attachments
                        ' Each attachment contributes a path and a content ID, all joined by "|".
                        ' For "a.pdf" without an ID and "img.png" with ID "img1", this produces
                        ' "a.pdf||img.png|img1|". The trailing bar is then removed.
                        sAtts = sAtts + _a.Path + "|" + _a.ContentID + "|"
                    Next

                    If sAtts.EndsWith("|") Then sAtts = sAtts.Substring(0, sAtts.Length - 1)

                    Dim oATT As New StreamWriter(fATT)
                    oATT.Write(sAtts)
                    oATT.Close()
                End If

                ' The address is always passed, wrapped in quotes, with any embedded quote escaped
                ' as \". Appending "" turns Nothing into an empty string.
                sArgs = sEmail + """" + (m_EmailAddress & "").Replace("""", "\""") + """"

                ' Only pass the subject if there is one
                If Not String.IsNullOrEmpty(m_Subject) Then sArgs = sArgs + " " + sSubject + """" + m_Subject.Replace("""", "\""") + """"
                If Not String.IsNullOrEmpty(sBody) Then sArgs = sArgs + " " + sBDY + """" + fBDY + """"
                If Not String.IsNullOrEmpty(sAtts) Then sArgs = sArgs + " " + sATT + """" + fATT + """"

                Dim oPME As New Process
                oPME.StartInfo.FileName = sAPP
                oPME.StartInfo.Arguments = sArgs
                oPME.StartInfo.WindowStyle = ProcessWindowStyle.Normal

                oPME.Start()
                ' The call blocks until the helper exits. Exit code 0 means success, and any other
                ' code is shown to the user and returns False.
                oPME.WaitForExit()
                iRC = oPME.ExitCode
                oPME.Close()

                If iRC = 0 Then
                    bAns = True
                Else
                    MsgBox(String.Format("PMEmail64 Returned Error {0}", iRC), MsgBoxStyle.Critical, "Email Send")
                    bAns = False
                End If
            End If
        Catch Ex As Exception
            Throw
        End Try


        Return bAns

    End Function

    ''' <summary>
    ''' Checks Office versions 16.0, 15.0 and 14.0 in turn, first through the default registry view
    ''' and then through the explicit 64-bit view. The first Bitness value found stops the search.
    ''' </summary>
    Private Function CheckOutlookBitness() As Long
        Dim sBit As String = ""
        Dim iBitness As Long = 0
        ' Loop counter for the Office version, formatted as "16.0", "15.0" and "14.0" with the
        ' invariant culture so that a local decimal separator cannot change the key name.
        Dim x As Long = 16


        ' Check the registry for Office 16.0 down to 14.0
        Do
            sBit = CStr(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\Software\Microsoft\Office\" + x.ToString("0.0", System.Globalization.CultureInfo.InvariantCulture) + "\Outlook", "Bitness", ""))
            If sBit <> "" Then
                If sBit = "x64" Then
                    ' A value other than "x64" or "x86" still ends the search but leaves the
                    ' result at 0, which callers treat as unknown.
                    iBitness = OutlookVersion.Office64Bit
                ElseIf sBit = "x86" Then
                    iBitness = OutlookVersion.Office32Bit
                End If
                Exit Do
            End If
            x -= 1
        Loop While x >= 14
        ' Runs only when the first pass found nothing, for example when a 32-bit process cannot
        ' see keys that exist only in the 64-bit view.
        If sBit = "" Then
            ' Check the 64 bit view of the registry
            Dim registry64 = Microsoft.Win32.RegistryKey.OpenBaseKey(Microsoft.Win32.RegistryHive.LocalMachine, Microsoft.Win32.RegistryView.Registry64)
            x = 16
            Do
                Dim outLookKey = registry64.OpenSubKey("Software\Microsoft\Office\" + x.ToString("0.0", System.Globalization.CultureInfo.InvariantCulture) + "\Outlook")
                If outLookKey IsNot Nothing Then sBit = CStr(outLookKey.GetValue("bitness"))
                If sBit <> "" Then
                    If sBit = "x64" Then
                        iBitness = OutlookVersion.Office64Bit
                    ElseIf sBit = "x86" Then
                        iBitness = OutlookVersion.Office32Bit
                    End If
                    Exit Do
                End If
                x -= 1
            Loop While x >= 14
        End If

        ' Returns 0 when no version between 16.0 and 14.0 has a Bitness value.
        Return iBitness
    End Function

    ''' <summary>
    ''' Runs only when m_MailMerge is set. It generates the merged letter at a temporary path
    ''' and adds it as an attachment, reusing the one added by an earlier call, which the Path
    ''' setter marks dirty.
    ''' </summary>
    Private Function ProcessMerge() As Boolean
        Dim bAns As Boolean = False

        If m_MailMerge Then
            Try
                ' The company details, meeting, output file name and template path all come from
                ' the base communication. The merged letter is built from them.
                m_Company = m_CoSec.getCompanyDetails(ClientNo)
                m_Meeting.Subject = m_OutputFileName
                m_Meeting.setCompany(m_Company)

                ' Does not save to disk, keeps in TEMP location automatically
                m_SavePath = m_CoSec.RecordMinutesNoSave(m_Meeting, m_TemplatePath)

                Dim attach As New clsCommunicationAttachment
                For Each a As clsCommunicationAttachment In m_Attachments
                    ' The lookup is by reference, so only the exact object recorded in
                    ' m_MergeAttachment is reused. On the first call, the freshly created
                    ' attachment is used instead.
                    If a Is m_MergeAttachment Then attach = a
                Next

                ' On a new attachment, this marks it dirty because its empty path differs from
                ' m_SavePath. Its CommunicationRefNo stays 0 unless it is set elsewhere.
                attach.Path = m_SavePath

                If attach IsNot m_MergeAttachment Then
                    m_MergeAttachment = attach
                    m_Attachments.Add(attach)
                End If


                bAns = True
            Catch
                Throw
            End Try
        Else
            bAns = True
        End If

        Return bAns
    End Function
End Class
