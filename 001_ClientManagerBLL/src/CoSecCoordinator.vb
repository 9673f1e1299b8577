' Coordinates company-secretarial paperwork for a client. It turns meetings into minutes documents
' through MinuteDetails, builds share-certificate and general mail-merge documents through
' clsMailMerge, and loads Company or clsClient objects for those merges. Most methods create a
' fresh Company or merge object per call and delegate to it, so the class keeps little state of
' its own: a debug flag, passed on when share certificates are read, and a list of existing
' officers that callers store and read back. Documents are made by setting bookmarks, then
' processing them against a template or file name, then optionally saving the result.
Imports ClientManager_DAL
Imports ClientManager_BLL.clsEnums
Imports System.Linq
Imports ClientManager_BLL.PSCs
Public Class CoSecCoordinator
    ''' <summary>
    ''' Both constructors start this as an empty list, and the setter ignores Nothing, so it is
    ''' never Nothing.
    ''' </summary>
    Private m_ExisitingCosecOfficers As List(Of AR_Officer)

    Private _PMDebug As Boolean
    ''' <summary>
    ''' Within this class the flag only reaches the Company built in GetShareCertificateInfo; the
    ''' parameterless constructor leaves it False.
    ''' </summary>
    Public Property PMDebug() As Boolean
        Get
            Return _PMDebug
        End Get
        Set(ByVal value As Boolean)
            _PMDebug = value
        End Set
    End Property

    Public Sub New()
        m_ExisitingCosecOfficers = New List(Of AR_Officer)
    End Sub

    Public Sub New(ByVal bDebug As Boolean)
        PMDebug = bDebug
        m_ExisitingCosecOfficers = New List(Of AR_Officer)
    End Sub

    ''' <summary>
    ''' Bookmarks must be set before processBookmarks runs, and the minutes log is saved only once
    ''' the document name is known; the log gets 0 as its third argument where the other overload
    ''' passes divID.
    ''' </summary>
    Public Function RecordMinutes(ByVal oComp As Company, ByVal oMeet As Meeting, ByVal fName As String, Optional ByVal oPDFSec As clsDocumentSecure = Nothing) As String
        Dim oMinutes As New MinuteDetails(oMeet)

        oMinutes.SetBookmarksForAClient()
        Dim docName As String = oMinutes.processBookmarks(fName, oPDFSec)

        'save minutes to company
        oComp.saveMinutesLog(oMinutes, oMeet, 0)
        Return docName
    End Function

    Public Function RecordMinutes(ByVal oComp As Company, ByVal oMeet As Meeting, ByVal fName As String, ByVal divID As Long, Optional ByVal oPDFSec As clsDocumentSecure = Nothing)
        Dim oMinutes As New MinuteDetails(oMeet)

        oMinutes.SetBookmarksForAClient()
        Dim docName As String = oMinutes.processBookmarks(fName, oPDFSec)


        Dim sLoc As Object
        Dim sPass As String
        ' For a secured document the stored location points at the zip instead of the docx, e.g.
        ' "Board.docx" becomes "Board.zip", and the password is kept only in encrypted form.
        If Not oPDFSec Is Nothing Then
            If oPDFSec.Secure Then
                sLoc = Replace(docName, ".docx", ".zip")
                oMinutes.Location = sLoc

                ' If encryption returns False the minutes keep whatever password they already had,
                ' and the log is still saved.
                If clsEncryptor.EncryptRijndael(oPDFSec.Password, sPass) Then
                    oMinutes.DocFilePassword = sPass
                End If
            End If
        End If
        'save minutes to company
        oComp.saveMinutesLog(oMinutes, oMeet, divID)
        Return docName
    End Function
    ''' <summary>
    ''' Produces the same document as RecordMinutes without securing it and without writing a
    ''' minutes log.
    ''' </summary>
    Public Function RecordMinutesNoSave(ByVal oMeet As Meeting, ByVal fName As String) As String
        Dim oMinutes As New MinuteDetails(oMeet)

        oMinutes.SetBookmarksForAClient()
        Dim docName As String = oMinutes.processBookmarks(fName, Nothing)

        Return docName
    End Function
    Public Function ProcessCommunicationBookmarks(ByVal tblCon As ClientManager_DAL.ds_ClientManager.ContactDataTable, ByVal tblClient As ClientManager_DAL.ds_ClientManager.ClientStoreDataTable, ByVal oMeet As Meeting, ByVal fName As String) As String
        Dim oMinutes As New MinuteDetails(oMeet)

        ' Bookmarks here come from the contact table instead of the client bookmarks used for
        ' recorded minutes.
        oMinutes.setBookmarksFromContactTable(tblCon)
        Dim docName As String = oMinutes.processBookmarks(fName, Nothing)

        Return docName
    End Function
    Public Function RecordShareCertificates(ByVal oComp As Company, ByVal oShareCert As ShareCertificate, ByVal sTemplate As String)
        Dim oMerge As New MailMergeDocument
        Dim oMailMerge As New clsMailMerge
        Dim sDoc As String
        ' The merge takes a map from share class to its allotments; this one always holds a single
        ' entry, the certificate's class with all its allocations.
        Dim lstCap As New Dictionary(Of ClsShareList.ShareClass, System.Collections.Generic.List(Of ClsShareAllocated.ShareAllotted))
        Dim lstAllots As New List(Of ClsShareAllocated.ShareAllotted)

        For Each Allot In oShareCert.ListShareAllocations
            lstAllots.Add(Allot)
        Next

        lstCap.Add(oShareCert.GetShareCapital, lstAllots)

        oMailMerge.SetBookmarksClient(oComp, oMerge)
        oMailMerge.SetBookMarksForSharesWithCertificates(lstCap, oShareCert, oMerge)

        ' The merged file goes to the share-certificate folder, and the result is then saved onto
        ' the certificate.
        sDoc = oMailMerge.ProcessBookMarks(oMerge, sTemplate, System_InfoBLL.ShareCertificateDocumentsPath)

        oShareCert.Save(sDoc)

        Return sDoc

    End Function

    Public Function CreateShareCertificateDoc(ByVal oComp As Company, ByVal oShareCert As ShareCertificate,
                                              ByVal sTemplate As String, Optional ByVal oPDFSec As clsDocumentSecure = Nothing) As String
        Dim oMerge As New MailMergeDocument
        Dim oMailMerge As New clsMailMerge
        Dim sDoc As String

        Dim lstCap As New Dictionary(Of ClsShareList.ShareClass, List(Of ClsShareAllocated.ShareAllotted))
        Dim lstAllots As New List(Of ClsShareAllocated.ShareAllotted)
        Dim sDocName As String = ""

        For Each Allot In oShareCert.ListShareAllocations
            lstAllots.Add(Allot)
        Next

        lstCap.Add(oShareCert.GetShareCapital, lstAllots)

        oMailMerge.SetBookmarksClient(oComp, oMerge)
        oMailMerge.SetBookMarksForSharesWithCertificates(lstCap, oShareCert, oMerge)

        ' The output name joins member and share detail with an underscore, e.g. "A" and "B" give
        ' "A_B".
        sDocName = oShareCert.MemberName & "_" & oShareCert.ShareDetail

        ' Unlike RecordShareCertificates, the result is returned without calling Save on the
        ' certificate.
        sDoc = oMailMerge.ProcessBookMarksII(oMerge, sTemplate, sDocName, System_InfoBLL.ShareCertificateDocumentsPath, oPDFSec)
        Return sDoc
    End Function

    Public Function RecordMailMerge(ByVal lref As Long, ByVal sType As String, ByVal oDoc As MailMergeDocument, ByVal sTemplate As String, ByVal enDoc As MailMergeDocument.TypeOfDoc) As String
        Dim oMailMerge As New clsMailMerge
        Dim sDoc As String
        ' The type check ignores case, so "Company Limited By Shares" takes the company branch; an
        ' sType of Nothing throws on ToLower.
        If sType.ToLower = "company limited by shares" Or sType.ToLower = "company limited by guarantee" Then
            Dim oComp As New Company
            ' Replaces the Company just created with a fully loaded one from getCompanyDetails.
            oComp = getCompanyDetails(lref)
            oMailMerge.SetBookmarksClient(oComp, oDoc)
            oMailMerge.SetBookMarksForNoMinutes(oDoc)

            'no minutes or no share certificates
            oMailMerge.SetBookMarksNullShareCertificates(oDoc)

            sDoc = oMailMerge.ProcessBookMarks(oDoc, sTemplate, System_InfoBLL.ShareCertificateDocumentsPath)

        Else
            ' Every other type is merged as a plain client with only its details and addresses
            ' loaded.
            Dim oClient As clsClient
            oClient = GetClientDetail(lref)

            oMailMerge.SetBookmarksClient(oClient, oDoc)

            sDoc = oMailMerge.ProcessBookMarks(oDoc, sTemplate, System_InfoBLL.ShareCertificateDocumentsPath)

        End If


        Return sDoc
    End Function

    ''' <summary>
    ''' pErrored is passed through ByRef, so the Company's error flag reaches the caller.
    ''' </summary>
    Public Function GetShareCertificateInfo(ByVal lRefno As Long, ByRef pErrored As Boolean) As List(Of ShareCertificate)
        Dim oComp As New Company(PMDebug)
        Return oComp.GetShareCertificates(lRefno, pErrored)
    End Function

    Public Function getAllMinutes(ByVal oComp As Company) As List(Of MinuteDetails)
        Return oComp.getAllMinutes
    End Function

    Public Function getAllMinutes(ByVal lRefno As Long, ByRef pErrored As Boolean) As List(Of MinuteDetails)
        Dim oComp As New Company
        Return oComp.getAllMinutes(lRefno, pErrored)

    End Function

    ''' <summary>
    ''' Spilts out the title, forename, or surname from the office bearer
    ''' </summary>
    ''' <param name="rw"></param>
    ''' <param name="colName"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetPSCOfficerKeys(ByVal rw As DataRow, ByVal colName As String) As PSCOfficerKey
        ' Splits on single spaces: word one is the title, word two the forename, the last word the
        ' surname, e.g. "Mr X Y"; middle words are skipped, so "Mr John Paul Smith" gives Mr, John
        ' and Smith. A two-word value sets no surname. A DBNull column value throws
        ' on the cast.
        Dim st() As String
        Dim sTitle As String
        Dim sForename As String
        Dim sSurname As String

        Dim pKey As PSCOfficerKey

        Dim str As String = CType(rw(colName), String)
        st = Strings.Split(str, " ")

        ' A one-word value sets only the title, and an empty string splits into one empty word, so
        ' the title becomes "".
        For iLoop = 0 To st.Count - 1
            If iLoop = 0 Then
                pKey.TitleKey = st(iLoop)
            ElseIf iLoop = 1 Then
                pKey.ForeNameKey = st(iLoop)
            ElseIf iLoop = st.Count - 1 Then
                pKey.SurnameKey = st(iLoop)
            Else
                ' Middle words are skipped, so the title and forename already set are kept.
            End If
        Next

        Return pKey

    End Function

    Public Function GetExistingPSCAndStatementObjects(oPSCManager As PSCCoordination, tbl As DataTable, lRef As Long) As List(Of IGridPSCOrStatement)
        Return oPSCManager.GetExistingPSCAndStatementObjects(tbl, lRef)
    End Function

    ''' <summary>
    ''' Loads only details and addresses, a lighter load than getCompanyDetails, which also loads
    ''' officers, shareholders, dividends and shares.
    ''' </summary>
    Public Function GetClientDetail(ByVal lref As Long) As clsClient
        Dim oClient = New clsClient
        oClient.setCompanyDetails(lref)
        oClient.setAddresses()

        Return oClient
    End Function
    Public Function getMinutesBySubject(ByVal oComp As Company, ByVal sSubject As String) As List(Of MinuteDetails)
        Return oComp.getMinutesBySubject(sSubject)
    End Function

    ''' <summary>
    ''' Each part is loaded by its own call on the same object, starting with the company details.
    ''' </summary>
    Public Function getCompanyDetails(ByVal lRef As Long) As Company
        Dim oComp As New Company

        oComp.setCompanyDetails(lRef)
        oComp.setAddresses()
        oComp.setUpOfficers()
        oComp.setUpShareholders()
        oComp.setCompanyDividendList()
        oComp.setUpShares()

        Return oComp
    End Function

    Public Function removeMinutes(ByVal oCompany As Company, ByVal oMinutes As MinuteDetails) As String
        Dim sStatus As String
        If oCompany.removeMinutes(oMinutes) Then

            ' The status ends in a space, so several statuses can be appended into one message.
            sStatus = oMinutes.Subject & " remove successful. "
        Else
            sStatus = oMinutes.Subject & " remove failure. "
        End If
        Return sStatus
    End Function
    Public Function removeMinutes(ByVal oMinutes As MinuteDetails) As String
        Dim sStatus As String

        If oMinutes.remove Then
            sStatus = oMinutes.Subject & " remove successful. "
        Else
            sStatus = oMinutes.Subject & " remove failure. "
        End If
        Return sStatus
    End Function

    ''' <summary>
    ''' Each of these checks passes the two dates straight to the meeting, which decides how the
    ''' range is applied.
    ''' </summary>
    Public Function areThereAnyAppointments(ByVal oMeeting As Meeting, ByVal date1 As Date, ByVal date2 As Date) As Boolean
        Return oMeeting.areThereAnyAppointedOfficers(date1, date2)
    End Function

    Public Function areThereAnyResignations(ByVal oMeeting As Meeting, ByVal date1 As Date, ByVal date2 As Date) As Boolean
        Return oMeeting.areThereAnyResignedOfficers(date1, date2)
    End Function

    Public Function areThereAnyDividends(ByVal oMeeting As Meeting, ByVal date1 As Date, ByVal date2 As Date) As Boolean
        Return oMeeting.areThereAnyDividends(date1, date2)
    End Function

    Public Function areThereAnySharesAllotted(ByVal oMeeting As Meeting, ByVal date1 As Date, ByVal date2 As Date) As Boolean
        Return oMeeting.areThereAnyAllottedShares(date1, date2)
    End Function

    Public Function areThereAnySharesTransferred(ByVal oMeeting As Meeting, ByVal date1 As Date, ByVal date2 As Date) As Boolean
        Return oMeeting.areThereAnyTransferredShares(date1, date2)
    End Function

    ''' <summary>
    ''' The reference goes into the call here, whereas the check below passes it to the Company
    ''' constructor.
    ''' </summary>
    Public Function GetLatestCertificateNumberForCompany(ByVal lRefno As Long) As Long
        Dim oComp As New Company
        Return (oComp.GetLatestCertificateNumber(lRefno))
    End Function
    Public Function CheckCertificateNumberIsTakenForCompany(ByVal lClientRef As Long, ByVal iCertNo As Integer) As Boolean
        Dim oComp As New Company(lClientRef)
        Return oComp.CheckShareCertificateNumberIsTaken(iCertNo)
    End Function

    Public Function GetSAILData(ByVal sRep As String) As DataTable
        Dim ds As New DataSet
        Dim tbl As DataTable
        Try
            ' Single quotes in the value are doubled so it stays inside the string literal, e.g.
            ' A'B becomes A''B.
            tbl = DAC_DAL.Dac.ExecDataReader("SELECT * FROM SAIL WHERE client_id = '" & Replace(sRep, "'", "''") & "' ", False)
            tbl.TableName = "SAIL"
        Catch ex As Exception
            Throw ex
        End Try

        Return tbl

    End Function

    ''' <summary>
    ''' Returns the held list itself, not a copy, so changes a caller makes show up in later calls.
    ''' </summary>
    Public Function GetExistingCosecOfficers() As List(Of AR_Officer)
        Return m_ExisitingCosecOfficers
    End Function

    Public Sub SetExistingCosecOfficers(lstOfficers As List(Of AR_Officer))
        ' Nothing is ignored and the earlier list is kept; any other list is stored by reference.
        If Not lstOfficers Is Nothing Then
            m_ExisitingCosecOfficers = lstOfficers
        End If
    End Sub

End Class
