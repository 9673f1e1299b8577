' Represents a company client on top of clsClient. One constructor fills the base fields from
' dataset tables. The setUp and set methods query the database through DAC_DAL.Dac to fill the
' officer, shareholder, share class and dividend lists that the read-only properties expose. Those
' lists stay Nothing until their loader runs, so certificate generation needs setUpShares to have
' run first, and the per-shareholder variant also needs setUpShareholders. Minutes log rows and
' share certificates are read into MinuteDetails and ShareCertificate objects. saveUpdate writes
' client, company-field and contact rows back with parameter-based UPDATEs, while saveNew inserts
' only the basic client row.
Imports System.Text
Imports System.Data.Common

Imports DAC_DAL.Utility
''' <summary>
''' Company-specific client built on clsClient. ToString returns a fixed marker string, and Equals
''' uses that string to recognise another company before it compares fields.
''' </summary>
Public Class Company
    Inherits ClientManager_BLL.clsClient

    ''' <summary>
    ''' Holds officers of type 1 or 2, or of type 4 for an LLP. setUpOfficers rebuilds it from
    ''' scratch, and it is Nothing until that method runs.
    ''' </summary>
    Private fLstOfficers As List(Of Officer)
    ''' <summary>
    ''' Returns the live list rather than a copy, so a caller that adds or removes officers changes
    ''' this company's list.
    ''' </summary>
    Public ReadOnly Property Officers As List(Of Officer)
        Get
            Return fLstOfficers
        End Get
    End Property
    ''' <summary>
    ''' Share classes loaded by setUpShares, each carrying its own allocations. Both certificate
    ''' generators loop over this list.
    ''' </summary>
    Private fLstShares As List(Of ClsShareList.ShareClass)
    ''' <summary>
    ''' Every CVOfficers row for the company, whatever its officer type, each with address details
    ''' loaded. setUpShareholders builds it.
    ''' </summary>
    Private fLstShareholders As List(Of Officer)
    ''' <summary>
    ''' Dividends joined to their share class, built by setCompanyDividendList.
    ''' </summary>
    Private fLstDividends As List(Of ClsDividend.DividendPaid)

    Public ReadOnly Property Shareholders As List(Of Officer)
        Get
            Return fLstShareholders
        End Get
    End Property
    Public ReadOnly Property Shares As List(Of ClsShareList.ShareClass)
        Get
            Return fLstShares
        End Get
    End Property
    ''' <summary>
    ''' list of dividends paid to company
    ''' </summary>
    ''' <value>list of dividends</value>
    ''' <returns>list of dividends</returns>
    ''' <remarks></remarks>
    Public ReadOnly Property DividendsList() As List(Of ClsDividend.DividendPaid)
        Get
            ' Hands back the stored reference, so the result is Nothing until
            ' setCompanyDividendList has run.
            Dim f = fLstDividends

            Return f
        End Get
    End Property

    ''' <summary>
    ''' Set only through PMDebug, which the two constructors taking bDebug assign.
    ''' </summary>
    Private _PMDebug As Boolean

    Public Property PMDebug() As Boolean
        Get
            Return _PMDebug
        End Get
        Set(ByVal value As Boolean)
            _PMDebug = value
        End Set
    End Property

    ''' <summary>
    ''' Constructor for company
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()
        ' This constructor and the bDebug one clear the two reference fields held by the base
        ' class and set the corporate address type. The Refno-based constructors below do neither.
        MyBase.New()
        fAccountsOfficeReference = ""
        fAuthenticationCode = ""
        setCorporateAddressType()
    End Sub

    ''' <summary>
    ''' constructor for company
    ''' </summary>
    ''' <param name="bDebug">Debug settings</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal bDebug As Boolean)
        MyBase.new()
        fAccountsOfficeReference = ""
        fAuthenticationCode = ""
        setCorporateAddressType()
        PMDebug = bDebug
    End Sub

    ''' <summary>
    ''' Only sets Refno. Nothing is loaded, so callers fill details and lists through the other
    ''' methods.
    ''' </summary>
    Public Sub New(ByVal lRefno As Long)
        MyBase.New()
        MyBase.Refno = lRefno
    End Sub

    Public Sub New(ByVal lRefno As Long, ByVal bDebug As Boolean)
        MyBase.New()
        MyBase.Refno = lRefno
        PMDebug = bDebug
    End Sub
    ''' <summary>
    ''' constructor with ref and type set
    ''' </summary>
    ''' <param name="lRefno">client refno</param>
    ''' <param name="sType">client type</param>
    ''' <remarks></remarks>
    ''' 
    Public Sub New(ByVal lRefno As Long, ByVal sType As String)
        MyBase.New()
        MyBase.Refno = lRefno
        MyBase.ClientType = sType
    End Sub
    ''' <summary>
    ''' Constructor using company ref no and dataset data
    ''' </summary>
    ''' <param name="lRefno">Refno of company</param>
    ''' <param name="tblClient">Dataset client table of all clients</param>
    ''' <param name="tblContact">Dataset contact table for all clients</param>
    ''' <param name="tblCompany">Dataset company table of all companys</param>
    ''' <param name="tblIndividual">Dataset individual table</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal lRefno As Long, ByVal tblClient As ClientManager_DAL.ds_ClientManager.ClientStoreDataTable, ByVal tblContact As ClientManager_DAL.ds_ClientManager.ContactDataTable, ByVal tblCompany As ClientManager_DAL.ds_ClientManager.ClientCompanyFieldsDataTable, ByVal tblIndividual As DataTable)
        ' Each table is viewed through a DataView filtered by the client number, and only the
        ' first matching row of each view is used. A missing row leaves that table's fields unset.
        Dim vwClient As New DataView(tblClient)
        Dim vwCompany As New DataView(tblCompany)
        Dim vwContact As New DataView(tblContact)
        Dim vwIndividual As New DataView(tblIndividual)

        Dim drv As DataRowView
        Dim drCom As DataRowView
        Dim drInd As DataRowView

        MyBase.Refno = lRefno

        ' The filter is built from a Long, so it is always a numeric comparison such as "refno =
        ' 42".
        vwClient.RowFilter = "refno = " + lRefno.ToString
        ' If no client row matches, Refno is still set but the name, type and other client fields
        ' keep their previous values.
        If vwClient.Count > 0 Then
            drv = vwClient(0)

            ' IIf evaluates both branches, but reading a DBNull column does not throw, so each
            ' field gets either the column value or "".
            MyBase.ClientType = IIf(IsDBNull(drv("type")), "", drv("type"))

            MyBase.ClientID = IIf(IsDBNull(drv("clientid")), "", drv("clientid"))
            MyBase.Title = IIf(IsDBNull(drv("title")), "", drv("title"))
            MyBase.Forename = IIf(IsDBNull(drv("forename")), "", drv("forename"))
            MyBase.Surname = IIf(IsDBNull(drv("surname")), "", drv("surname"))
            MyBase.Gender = IIf(IsDBNull(drv("gender")), "", drv("gender"))
            MyBase.AssignedTo = IIf(IsDBNull(drv("assignedto")), "", drv("assignedto"))
            MyBase.RegisteredNumber = IIf(IsDBNull(drv("registeredno")), "", drv("registeredno"))
            MyBase.NINO = IIf(IsDBNull(drv("nino")), "", drv("nino"))
            ' DateOfBirth is left untouched when the column is null rather than being set to a
            ' default.
            If Not IsDBNull(drv("dateofbirth")) Then
                MyBase.DateOfBirth = drv("dateofbirth")
            End If
            MyBase.Status = IIf(IsDBNull(drv("status")), "", drv("status"))

            ' PAYE fields from the client row are only taken for individuals. A company-fields row
            ' further down can overwrite them for any type.
            If MyBase.ClientType.ToLower = "individual" Then
                'individual
                MyBase.PAYEDistrict = IIf(IsDBNull(drv("payedistrict")), "", drv("payedistrict"))
                MyBase.PAYEReference = IIf(IsDBNull(drv("payeref")), "", drv("payeref"))
            End If
            MyBase.VATNo = IIf(IsDBNull(drv("vatno")), "", drv("vatno"))

            'For USerType = 0 And 2 Companies the name is different as follows
            Select Case MyBase.ClientType.ToLower
                Case "soletrader"
                    MyBase.ClientName = IIf(IsDBNull(drv("bname")), "", drv("bname"))
                Case "individual"
                    MyBase.ClientName = MyBase.Forename & " " & MyBase.Surname
                Case Else
                    MyBase.ClientName = IIf(IsDBNull(drv("name")), "", drv("name"))
            End Select

        End If
        ' The ClientType read from the client row decides which date column below is stored in
        ' StartedTrading.
        vwCompany.RowFilter = "clientrefno = " & MyBase.Refno.ToString
        If vwCompany.Count > 0 Then
            drCom = vwCompany(0)
            ' Both spellings "sole trader" and "soletrader" are accepted here, unlike the naming
            ' Select above, which matches only "soletrader".
            If MyBase.ClientType.ToLower = "sole trader" Or MyBase.ClientType.ToLower = "soletrader" Or MyBase.ClientType.ToLower = "partnership" Or MyBase.ClientType.ToLower = "trust" Then
                'Sole traders, partner and trusts have started trading date
                If Not IsDBNull(drCom("startedtradingdate")) Then
                    MyBase.StartedTrading = drCom("startedtradingdate")
                End If
            Else
                'other companies have incorporation begin date so we
                'put it in the startedtrading
                If Not IsDBNull(drCom("incorporationdate")) Then
                    MyBase.StartedTrading = drCom("incorporationdate")
                End If
            End If
            If Not IsDBNull(drCom("cessationdate")) Then
                MyBase.CessationDate = drCom("cessationdate")
            End If
            ' Each text column maps null to "", while the date columns are assigned only when
            ' present.
            MyBase.AuthenticationCode = IIf(IsDBNull(drCom("authenticationcode")), "", drCom("authenticationcode"))

            ' These overwrite any PAYE values taken from the client row whenever a company-fields
            ' row exists.
            MyBase.PAYEDistrict = IIf(IsDBNull(drCom("payedistrict")), "", drCom("payedistrict"))
            MyBase.PAYEReference = IIf(IsDBNull(drCom("payeref")), "", drCom("payeref"))
            MyBase.AccountsOfficeReference = IIf(IsDBNull(drCom("accountsofficeref")), "", drCom("accountsofficeref"))
            MyBase.EmployerRef = IIf(IsDBNull(drCom("employerref")), "", drCom("employerref"))

            ' A null year end leaves YearEnd as it was, which the isYearEndNull check in
            ' saveUpdate depends on.
            If Not IsDBNull(drCom("yearend")) Then
                MyBase.YearEnd = drCom("yearend")
            End If

        End If

        ' This runs after the company table, so for individuals, partnerships and sole traders the
        ' reference from this table replaces the one read from the company-fields row. The
        ' replacement happens even when the column is null, giving "".
        vwIndividual.RowFilter = "clientrefno = " & MyBase.Refno.ToString
        If vwIndividual.Count > 0 Then
            drInd = vwIndividual(0)
            If MyBase.ClientType.ToLower = "individual" Or MyBase.ClientType.ToLower = "partnership" Or MyBase.ClientType.ToLower = "sole trader" Or MyBase.ClientType.ToLower = "soletrader" Then
                MyBase.AccountsOfficeReference = IIf(IsDBNull(drInd("accounts_office_ref")), "", drInd("accounts_office_ref"))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the officer list from CVOfficers. The SQL already restricts rows to types 1, 2 and
    ''' 4. The loop then keeps type 4 only for an LLP, and types 1 and 2 only for other clients.
    ''' </summary>
    Public Sub setUpOfficers()
        Dim objOfficer As Officer
        Dim sb As New StringBuilder
        ' A new list is created on each call, so repeated calls do not pile up duplicates.
        fLstOfficers = New List(Of Officer)
        Dim rdr As IDataReader


        Try
            sb.Append("SELECT CVOfficerID,companyid, officerrefno, officertypeid, personName, isCorporation, dateappointed, dateresigned FROM CVOfficers WHERE companyid = " & MyBase.Refno & " ")
            sb.Append("AND (officertypeid = 1 or officertypeid = 2 or officertypeid = 4)")

            rdr = DAC_DAL.Dac.ExecReader(sb.ToString)
            While rdr.Read
                objOfficer = Nothing
                ' The match is case-sensitive, so only a ClientType of exactly "LLP" takes this
                ' branch. An LLP's type 1 and 2 rows are dropped.
                If MyBase.ClientType = "LLP" Then
                    If rdr("officertypeid") = 4 Then  '4 for LLP members 
                        'officerid As Long, ByVal sPersonName As String, ByVal lOfficerRefno As Long, ByVal bIsCorporation As Boolean, ByVal iOTypeId As Integer, ByVal lCompanyid As Long
                        objOfficer = New Officer(rdr("CVOfficerID"), rdr("personname"), rdr("officerrefno"), rdr("iscorporation"), rdr("officertypeid"), rdr("companyid"), #1/1/1900#, #1/1/1900#)
                        If rdr("dateresigned") IsNot DBNull.Value Then
                            objOfficer.ResignationDate = rdr("dateresigned")
                        End If
                        If rdr("dateappointed") IsNot DBNull.Value Then
                            objOfficer.AppointmentDate = rdr("dateappointed")
                        End If
                    End If
                ElseIf rdr("officertypeid") = 1 Or rdr("officertypeid") = 2 Then
                    '1 & 2, directors, secretaries etc 
                    'officerid As Long, ByVal sPersonName As String, ByVal lOfficerRefno As Long, ByVal bIsCorporation As Boolean, ByVal iOTypeId As Integer, ByVal lCompanyid As Long
                    objOfficer = New Officer(rdr("CVOfficerID"), rdr("personname"), rdr("officerrefno"), rdr("iscorporation"), rdr("officertypeid"), rdr("companyid"), #1/1/1900#, #1/1/1900#)
                    If rdr("dateresigned") IsNot DBNull.Value Then
                        objOfficer.ResignationDate = rdr("dateresigned")
                    End If
                    If rdr("dateappointed") IsNot DBNull.Value Then
                        objOfficer.AppointmentDate = rdr("dateappointed")
                    End If
                End If
                ' Rows that matched neither branch, such as a type 4 row for a non-LLP client,
                ' leave objOfficer as Nothing and are skipped.
                If objOfficer IsNot Nothing Then fLstOfficers.Add(objOfficer)
            End While
        Catch ex As Exception
            ' Errors end the loop with a message box and are not rethrown. Officers read before
            ' the error stay in the list.
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Unlike setUpOfficers there is no officer-type filter, so every officer row for the company
    ''' becomes a shareholder. GenerateShareCertificatesGW matches these by Refno against allotment
    ''' member numbers.
    ''' </summary>
    Public Sub setUpShareholders()
        Dim objOfficer As Officer
        Dim sb As New StringBuilder
        Dim objShares As New ClsAllocationofShares
        fLstShareholders = New List(Of Officer)
        Dim rdr As IDataReader

      
        Try
            'Use CVOfficers table for short query, object will have all necessary fields for shareholder
            sb.Append("SELECT CVOfficerID, companyid, officerrefno, officertypeid, personName, isCorporation, dateappointed, dateresigned FROM CVOfficers WHERE companyid = " & MyBase.Refno & " ")

            rdr = DAC_DAL.Dac.ExecReader(sb.ToString)
            While rdr.Read


                'officerid As Long, ByVal sPersonName As String, ByVal lOfficerRefno As Long, ByVal bIsCorporation As Boolean, ByVal iOTypeId As Integer, ByVal lCompanyid As Long
                objOfficer = New Officer(rdr("CVOfficerID"), rdr("personname"), rdr("officerrefno"), rdr("iscorporation"), rdr("officertypeid"), rdr("companyid"), #1/1/1900#, #1/1/1900#)
                If rdr("dateresigned") IsNot DBNull.Value Then
                    objOfficer.ResignationDate = rdr("dateresigned")
                End If
                If rdr("dateappointed") IsNot DBNull.Value Then
                    objOfficer.AppointmentDate = rdr("dateappointed")
                End If

                ' Each shareholder's address is loaded as the row is read, which means one
                ' SetAddressDetails call per officer row.
                objOfficer.SetAddressDetails()
                fLstShareholders.Add(objOfficer)
            End While
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' The INNER JOIN drops any dividend whose dividendtype has no matching CoShareCapital ref_no,
    ''' so the list only holds dividends tied to a share class of some client.
    ''' </summary>
    Public Sub setCompanyDividendList()
        Dim objDiv As ClsDividend.DividendPaid
        Dim _sb As New StringBuilder
        Dim rdrD As IDataReader

        'create dividend list for current disposing company
        'this list can be used for removing or updating the dates
        'of minutes for dividends in the Minutes.minutes_log table

        fLstDividends = New List(Of ClsDividend.DividendPaid)
        ' The list is replaced before the query runs, so a failed query leaves it empty, or filled
        ' up to the failing row, rather than holding an earlier load.
        Try

            _sb.Append("SELECT paymentdate, descriptionofdiv, signedby, totalrate, taxrate, holdersat, d.refno As drefno, dividendtype,  ")
            _sb.Append("cc.ref_no As ccrefno, [class], nominalvalue, authsharecapital, share_type, othersharedesc, [currency], votingrights ")
            _sb.Append("FROM Dividends d ")
            _sb.Append("INNER JOIN CoShareCapital cc ON d.dividendtype = cc.ref_no ")
            _sb.Append("WHERE d.client_no = " & MyBase.Refno)

            'open and fill reader with dividends for disposing company
            rdrD = DAC_DAL.Dac.ExecReader(_sb.ToString)

            'parse through reader and create dividends
            While rdrD.Read

                objDiv = New ClsDividend.DividendPaid

                ' A dividend saved without a date or description is still listed; its dates take
                ' the 01/01/1700 no-date value that ClsDividendData also reads back. The other
                ' columns are read without a DBNull check.
                objDiv.PaymentDate = IIf(IsDBNull(rdrD("paymentdate")), "01/01/1700", rdrD("paymentdate"))
                objDiv.DescriptionofDiv = NzString(rdrD("descriptionofdiv"))
                objDiv.Signedby = rdrD("signedby")
                objDiv.TotalRate = rdrD("totalrate")
                objDiv.TaxRate = rdrD("taxrate")

                objDiv.Holdexdate = IIf(IsDBNull(rdrD("holdersat")), "01/01/1700", rdrD("holdersat"))

                'dividend refno not dividend type or share refno
                objDiv.Refno = rdrD("drefno")

                Dim sClass As String
                Dim iType As Integer
                Dim decNominal As Decimal
                Dim lAuthSC As Long
                Dim iShareType As Integer
                Dim sOther As String
                Dim sCurrency As String
                Dim sVoting As String

                ' Each column from the share class side is mapped to "" or 0 when null before it
                ' is passed to setShareCapital.
                If rdrD("class").Equals(DBNull.Value) Then
                    sClass = ""
                Else
                    sClass = rdrD("class")
                End If
                ' dividendtype is the join key to cc.ref_no, so iType holds the refno of the share
                ' class.
                If rdrD("dividendtype").Equals(DBNull.Value) Then
                    iType = 0
                Else
                    iType = rdrD("dividendtype")
                End If
                If rdrD("nominalvalue").Equals(DBNull.Value) Then
                    decNominal = 0
                Else
                    decNominal = rdrD("nominalvalue")
                End If
                If rdrD("authsharecapital").Equals(DBNull.Value) Then
                    lAuthSC = 0
                Else
                    lAuthSC = rdrD("authsharecapital")
                End If
                If rdrD("share_type").Equals(DBNull.Value) Then
                    iShareType = 0
                Else
                    iShareType = rdrD("share_type")
                End If
                If rdrD("othersharedesc").Equals(DBNull.Value) Then
                    sOther = ""
                Else
                    sOther = rdrD("othersharedesc")
                End If
                If rdrD("currency").Equals(DBNull.Value) Then
                    sCurrency = ""
                Else
                    sCurrency = rdrD("currency")
                End If
                If rdrD("votingrights").Equals(DBNull.Value) Then
                    sVoting = ""
                Else
                    sVoting = rdrD("votingrights")
                End If

                objDiv.setShareCapital(iType, sClass, decNominal, lAuthSC, iShareType, sOther, sCurrency, sVoting)
                fLstDividends.Add(objDiv)
            End While
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Rebuilds fLstShares from every cosharecapital row of this client. It must run before either
    ''' certificate generator, since both loop over Shares.
    ''' </summary>
    Public Sub setUpShares()
        'gets shares from share table and 
        'creates ShareClass objects and populates
        'share allocation UserRecords and adds to Shares list 
        'which is actually of type clsshareList.ShareClass
        'the variable that shareallocations are then added to
        'otherwise the shareclass being fLstShares are not updated
        'so when a new share allocation is added to the dataset,
        'and the list is populated again from the dataset
        Dim objsc As ClsShareList.ShareClass
        Dim sb As New StringBuilder
        Dim strSQL As String
        Dim rdr As IDataReader


        sb.Append("SELECT * FROM cosharecapital WHERE client_no = ")
        sb.Append(MyBase.Refno)
        strSQL = sb.ToString

        ' The list is replaced before reading, so a failed query leaves an empty or partial list
        ' rather than the previous classes.
        fLstShares = New List(Of ClsShareList.ShareClass)
        Try
            rdr = DAC_DAL.Dac.ExecReader(strSQL)
            While rdr.Read
                objsc = New ClsShareList.ShareClass
                ' ref_no is read without a null check and becomes the key that the certificate
                ' generators compare with iShare.
                objsc.Refno = rdr("ref_no")
                If Not IsDBNull(rdr("class")) Then
                    objsc.sClass = rdr("class")
                Else
                    objsc.sClass = ""
                End If
                If Not IsDBNull(rdr("othersharedesc")) Then
                    objsc.OtherDesc = rdr("othersharedesc")
                Else
                    objsc.OtherDesc = ""
                End If
                If Not IsDBNull(rdr("nominalvalue")) Then
                    objsc.NominalValue = rdr("nominalvalue")
                Else
                    objsc.NominalValue = 0
                End If
                If Not IsDBNull(rdr("authsharecapital")) Then
                    objsc.AuthSharecapital = rdr("authsharecapital")
                Else
                    objsc.AuthSharecapital = 0
                End If
                ' ShareType has no Else branch, so a null share_type leaves the default value of
                ' the new object.
                If Not IsDBNull(rdr("share_type")) Then
                    objsc.ShareType = rdr("share_type")
                End If
                If Not IsDBNull(rdr("currency")) Then
                    objsc.sCurrency = rdr("currency")
                Else
                    objsc.sCurrency = ""
                End If
                If Not IsDBNull(rdr("votingrights")) Then
                    objsc.Voting = rdr("votingrights")
                Else
                    objsc.Voting = ""
                End If
                If Not IsDBNull(rdr("perscribedparticulars")) Then
                    objsc.sParticulars = rdr("perscribedparticulars")
                Else
                    objsc.sParticulars = ""
                End If

                ' Each class loads its own allocations before it is added, which means one extra
                ' load per share class row.
                objsc.setUpShareAllocations()

                fLstShares.Add(objsc)
            End While
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Reads the "3"-prefixed Contact columns, the same columns saveUpdate writes from
    ''' RegisteredOfficeAddress. If no contact row exists, an empty Address is returned. If several
    ''' exist, the last row read wins.
    ''' </summary>
    Public Function getRegisteredOfficeAddress() As Address
        'gets registered office address from contacts
        Dim objRegAddress As New Address
        Dim rdrC1 As Data.Common.DbDataReader
        Dim sSQL As New StringBuilder

        sSQL.Append("SELECT [3Address1], [3Address2], [3Address3], [3Address4], [3Postcode], [3Telephone], [3Country] FROM Contact ")
        sSQL.Append("WHERE clientno = " & MyBase.Refno)

        ' The query runs outside the Try, so a failure here propagates to the caller. Once it
        ' succeeds, the Finally closes the reader even if a field assignment throws.
        rdrC1 = DAC_DAL.Dac.ExecReader(sSQL.ToString)
        objRegAddress = New Address

        Try
            While rdrC1.Read
                objRegAddress.Premise = rdrC1("3Address1").ToString
                objRegAddress.Street = rdrC1("3Address2").ToString
                objRegAddress.Town = rdrC1("3Address3").ToString
                objRegAddress.County = rdrC1("3Address4").ToString
                objRegAddress.Country = rdrC1("3Country").ToString
                objRegAddress.Postcode = rdrC1("3Postcode").ToString
            End While
        Finally
            rdrC1.Close()
        End Try
        Return objRegAddress
    End Function
    ''' <summary>
    ''' An lRefno of 0 means this company, and rows come back newest first by date_generated.
    ''' pErrored is only ever set to True and never cleared, so the caller must pass it in as False.
    ''' </summary>
    Public Function getAllMinutes(ByVal lRefno As Long, ByRef pErrored As Boolean) As List(Of MinuteDetails)

        Dim sSQL As String


        'array list to hold MinuteDetails objects
        Dim arrMinutesLogs As New List(Of MinuteDetails)

        Dim objMinuteDetails As MinuteDetails
        Dim objMeeting As Meeting

        'is lRefno = 0 then get current company
        If lRefno = 0 Then
            lRefno = Me.Refno
        End If

        sSQL = "SELECT * FROM Minutes_log WHERE clientno = " & CStr(lRefno) & " " & _
                "ORDER BY date_generated desc "

        Dim rdrMinutes As IDataReader

        Try
            rdrMinutes = DAC_DAL.Dac.ExecReader(sSQL)


            While rdrMinutes.Read

                ' A bad row is logged through clsExceptionHandler and skipped, while the remaining
                ' rows still load.
                Try
                    objMeeting = New Meeting
                    objMinuteDetails = New MinuteDetails(objMeeting)

                    ' refno, location, subject and date_generated are read without null checks, so
                    ' a null in one of them fails only that row through the inner handler.
                    objMinuteDetails.Refno = rdrMinutes("refno")
                    objMinuteDetails.Location = rdrMinutes("location_of_document")
                    objMinuteDetails.Subject = rdrMinutes("subject")
                    objMinuteDetails.DateGenerated = rdrMinutes("date_generated")

                    If Not IsDBNull(rdrMinutes("date_of_minutes")) Then
                        objMeeting.DateOfMeeting = rdrMinutes("date_of_minutes")
                    End If

                    ' isDividendNull marks minutes that have no dividend. DividendID is set only
                    ' when dividend_id has a value.
                    If rdrMinutes("dividend_id").Equals(DBNull.Value) Then
                        objMinuteDetails.isDividendNull = True
                    Else
                        objMinuteDetails.DividendID = rdrMinutes("dividend_id")
                    End If

                    'added docfile pwd to minutes object
                    'read from storedb and set the pwd string value
                    If Not rdrMinutes("docfile_password").Equals(DBNull.Value) Then
                        ' The password is set only when present, so saveMinutesLog's choice to
                        ' store an empty password as null reads back as an unset password.
                        objMinuteDetails.DocFilePassword = rdrMinutes("docfile_password").ToString
                    End If
                    'add new minutefile object to index list
                    arrMinutesLogs.Add(objMinuteDetails)

                Catch ex As Exception
                    pErrored = True
                    clsExceptionHandler.HandleException(ex, "Company.getAllMinutes:Inner")
                End Try

            End While
        Catch ex As Exception
            pErrored = True
            ' On an outer failure, such as the query itself failing, the caller receives Nothing
            ' instead of a partial list, with pErrored True.
            arrMinutesLogs = Nothing
            clsExceptionHandler.HandleException(ex, "Company.getAllMinutes:Outer")
        End Try

        Return arrMinutesLogs
    End Function
    ''' <summary>
    ''' Overload for this company that starts the error flag at False and does not pass it back.
    ''' </summary>
    Public Function getAllMinutes() As List(Of MinuteDetails)
        Dim pErrored As Boolean = False
        Return getAllMinutes(Me.Refno, pErrored)

    End Function
    ''' <summary>
    ''' Matches the subject exactly for this company, with no ORDER BY. A quote inside subj is
    ''' doubled, so it's becomes it''s and the SQL literal stays closed.
    ''' </summary>
    Public Function getMinutesBySubject(ByVal subj As String) As List(Of MinuteDetails)
        Dim sSQL As String

        'array list to hold MinuteDetails objects
        Dim arrMinutesLogs As New List(Of MinuteDetails)

        Dim objMinuteDetails As MinuteDetails
        Dim objMeeting As Meeting

        sSQL = "SELECT * FROM Minutes_log WHERE clientno = " & CStr(Me.Refno) & " " & _
                "AND subject =  '" & Replace(subj, "'", "''") & "' "



        ' docfile_password is not read here, so returned items leave DocFilePassword unset. Errors
        ' end the loop with a message box and return what was read.
        Dim rdrMinutes As IDataReader
        Try
            rdrMinutes = DAC_DAL.Dac.ExecReader(sSQL)

            While rdrMinutes.Read

                objMeeting = New Meeting
                objMinuteDetails = New MinuteDetails(objMeeting)

                objMinuteDetails.Refno = rdrMinutes("refno")
                objMinuteDetails.Location = rdrMinutes("location_of_document")
                objMinuteDetails.Subject = rdrMinutes("subject")
                objMinuteDetails.DateGenerated = rdrMinutes("date_generated")

                If Not IsDBNull(rdrMinutes("date_of_minutes")) Then
                    objMeeting.DateOfMeeting = rdrMinutes("date_of_minutes")
                End If

                If rdrMinutes("dividend_id").Equals(DBNull.Value) Then
                    objMinuteDetails.isDividendNull = True
                Else
                    objMinuteDetails.DividendID = rdrMinutes("dividend_id")
                End If

                'add new minutefile object to index list
                arrMinutesLogs.Add(objMinuteDetails)

            End While
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try


        Return arrMinutesLogs
    End Function
    ''' <summary>
    ''' Filters only by dividend_id, not by client number, and returns rows newest first. Nulls are
    ''' handled as in getAllMinutes.
    ''' </summary>
    Public Function getMinutesByDividend(ByVal divID As Long) As List(Of MinuteDetails)
        Dim sSQL As String

        'array list to hold MinuteDetails objects
        Dim arrMinutesLogs As New List(Of MinuteDetails)

        Dim objMinuteDetails As MinuteDetails
        Dim objMeeting As Meeting
        Dim _sb As New System.Text.StringBuilder
        _sb.Append("SELECT * FROM Minutes_log WHERE dividend_id = " & CStr(divID) & " ")
        _sb.Append("ORDER BY date_generated desc")
        sSQL = _sb.ToString

        Dim rdrMinutes As IDataReader
        Try
            rdrMinutes = DAC_DAL.Dac.ExecReader(sSQL)

            While rdrMinutes.Read

                objMeeting = New Meeting
                objMinuteDetails = New MinuteDetails(objMeeting)

                objMinuteDetails.Refno = rdrMinutes("refno")
                objMinuteDetails.Location = rdrMinutes("location_of_document")
                objMinuteDetails.Subject = rdrMinutes("subject")
                objMinuteDetails.DateGenerated = rdrMinutes("date_generated")

                If Not IsDBNull(rdrMinutes("date_of_minutes")) Then
                    objMeeting.DateOfMeeting = rdrMinutes("date_of_minutes")

                End If

                If rdrMinutes("dividend_id").Equals(DBNull.Value) Then
                    objMinuteDetails.isDividendNull = True
                Else
                    objMinuteDetails.DividendID = rdrMinutes("dividend_id")
                End If
                'added docfile pwd to minutes object
                'read from storedb and set the pwd string value
                If Not rdrMinutes("docfile_password").Equals(DBNull.Value) Then
                    objMinuteDetails.DocFilePassword = rdrMinutes("docfile_password").ToString
                End If
                'add new minutefile object to index list
                arrMinutesLogs.Add(objMinuteDetails)

            End While

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try


        Return arrMinutesLogs
    End Function


    ''' <summary>
    ''' Both share helpers pass straight through to the given ShareClass, so they work for any class
    ''' object, not only one held in Shares.
    ''' </summary>
    Public Function getShareAllocation(ByVal oShare As ClsShareList.ShareClass) As List(Of ClsShareAllocated.ShareAllotted)
        Return oShare.getShareAllocation
    End Function
    Public Function getShareTransfers(ByVal oShare As ClsShareList.ShareClass) As List(Of ClsShareAllocated.ShareAllotted)
        Return oShare.getShareTransfers
    End Function

    ''' <summary>
    ''' Inserts one minutes_log row for this company. It returns the ExecNonQueryParam result boxed
    ''' as Object, or 0 when a DbException was caught and shown.
    ''' </summary>
    Public Function saveMinutesLog(ByVal oMins As MinuteDetails, ByVal oMeet As Meeting, Optional ByVal lDiv As Long = 0) As Object
        Dim NonQueryResult As Integer
        Dim ErrMsg As String = ""

        Dim _sb As New Text.StringBuilder()
        Dim _Params(6) As DbParameter
        _Params(0) = DAC_DAL.Dac.Parameter("@CLIENTNO", MyBase.Refno)
        ' The value is built from the current date and time in the machine's short date and short
        ' time formats, so the text sent depends on regional settings.
        _Params(1) = DAC_DAL.Dac.Parameter("@DATEGEN", Now.ToShortDateString & " " & Now.ToShortTimeString)
        _Params(2) = DAC_DAL.Dac.Parameter("@SUBJ", oMeet.Subject)
        _Params(3) = DAC_DAL.Dac.Parameter("@LOC", oMins.Location)
        _Params(4) = DAC_DAL.Dac.Parameter("@DATEMEETING", oMeet.DateOfMeeting)
        ' A dividend id of 0 or less, including the default, is written as a database null, which
        ' the minutes loaders read back as isDividendNull = True.
        If lDiv > 0 Then
            _Params(5) = DAC_DAL.Dac.Parameter("@DIVID", lDiv)
        Else

            _Params(5) = DAC_DAL.Dac.Parameter("@DIVID", DBNull.Value)
        End If
        'added @PWD to params list
        'cant add a parameter with null value
        'cant add TextBox.Text either
        If oMins.DocFilePassword IsNot Nothing AndAlso oMins.DocFilePassword.Length > 0 Then
            _Params(6) = DAC_DAL.Dac.Parameter("@PWD", oMins.DocFilePassword)
        Else
            _Params(6) = DAC_DAL.Dac.Parameter("@PWD", DBNull.Value)
        End If

        _sb.Append("INSERT INTO minutes_log(clientno, date_generated, subject, location_of_document, date_of_minutes, dividend_id, docfile_password) ")
        _sb.Append("VALUES (@CLIENTNO, @DATEGEN, @SUBJ, @LOC, @DATEMEETING, @DIVID, @PWD)")
        Dim InsertSql = _sb.ToString
        Try
            NonQueryResult = DAC_DAL.Dac.ExecNonQueryParam(InsertSql, _Params)
        Catch ex As System.Data.Common.DbException
            MsgBox(ex.ToString)
        End Try

        Return NonQueryResult
    End Function

    ''' <summary>
    ''' Deletion is handled by the MinuteDetails object itself, and its result is returned
    ''' unchanged.
    ''' </summary>
    Public Function removeMinutes(ByVal oMinutes As MinuteDetails) As Boolean
        Return oMinutes.remove
    End Function


    ''' <summary>
    ''' Busines rule, cancelled share certificate are flagged and not removed.
    ''' </summary>
    ''' <param name="lClientRefno"></param>
    ''' <param name="pErrored"></param>
    ''' <returns>List of share certificates for the client</returns>
    Public Function GetShareCertificates(ByVal lClientRefno As Long, ByRef pErrored As Boolean) As List(Of ShareCertificate)
        Dim sSQL As String

        Dim arrList As New List(Of ShareCertificate)
        sSQL = "SELECT * FROM sharecertificate WHERE client_no = " & lClientRefno.ToString & " ORDER BY refno ASC"

        Dim dtCert As DataTable

        Try
            dtCert = DAC_DAL.Dac.ExecDataReader(sSQL, False)
            If dtCert.Rows.Count > 0 Then
                For Each dr As DataRow In dtCert.Rows
                    Dim objShareCert As New ShareCertificate
                    Try
                        objShareCert.Refno = dr.Item("refno")
                        ' HasDateGenerated records whether a date exists, because CertificateDate
                        ' is left unset when the column is null.
                        If IsDBNull(dr.Item("date_generated")) Then
                            objShareCert.HasDateGenerated = False
                        Else
                            objShareCert.HasDateGenerated = True
                            objShareCert.CertificateDate = dr.Item("date_generated")
                        End If
                        objShareCert.CertificateNo = IIf(IsDBNull(dr.Item("cert_number")), "", dr.Item("cert_number"))
                        objShareCert.FileLocation = IIf(IsDBNull(dr.Item("filepath")), "", dr.Item("filepath"))
                        objShareCert.SignedBy = IIf(IsDBNull(dr.Item("signed_by")), "", dr.Item("signed_by"))

                        objShareCert.ClientNo = IIf(IsDBNull(dr.Item("client_no")), "", dr.Item("client_no"))
                        objShareCert.MemberName = IIf(IsDBNull(dr.Item("member_name")), "", dr.Item("member_name"))
                        ' Numeric columns default to 0 and text columns to "" when null, so every
                        ' certificate that is added has each field assigned.
                        objShareCert.TotalNumberOfShares = IIf(IsDBNull(dr.Item("total_no_shares")), 0, dr.Item("total_no_shares"))
                        objShareCert.ShareDetail = IIf(IsDBNull(dr.Item("share_detail")), 0, dr.Item("share_detail"))

                        objShareCert.Cancelled = IIf(IsDBNull(dr.Item("cancelled")), 0, dr.Item("cancelled"))

                        objShareCert.Notes = IIf(IsDBNull(dr.Item("notes")), "", dr.Item("notes"))
                        objShareCert.DocFilePassword = IIf(IsDBNull(dr.Item("docfile_password")), "", dr.Item("docfile_password"))

                        arrList.Add(objShareCert)
                    Catch ex As Exception
                        pErrored = True
                        clsExceptionHandler.HandleException(ex, "Company.GetShareCertificates:Inner")
                    End Try
                Next
            End If
        Catch ex As Exception
            pErrored = True
            arrList = Nothing
            clsExceptionHandler.HandleException(ex, "Company.GetShareCertificates:Outer")
        End Try

        Return arrList

    End Function

    ''' <summary>
    ''' Returns the certificates of client lRefno that at least one allotment references, each with
    ''' those allotments attached. Errors end the loop with a message box, and the certificates
    ''' built so far are returned.
    ''' </summary>
    Public Function GetAllShareCertificates(ByVal lRefno As Long) As List(Of ShareCertificate)
        Dim sSQL As String
        Dim arrList As New List(Of ShareCertificate)
        Dim _sb As New StringBuilder
        Dim _sb2 As New StringBuilder
        _sb.Append("SELECT sc.refno, sc.date_generated, sc.cert_number, sc.filepath, sc.signed_by ")
        _sb.Append("FROM sharecertificate sc ")
        ' Returns the certificates of client lRefno that at least one allotment points at through
        ' share_cert_id.
        _sb.Append("WHERE sc.client_no = @CLIENTNO AND EXISTS (SELECT * FROM coshareallotment csa WHERE csa.share_cert_id = sc.refno)")
        sSQL = _sb.ToString

        ' The builder is reused for the per-certificate allotment query, which clears it again for
        ' each certificate.
        _sb.Clear()

        Dim dtCert As DataTable

        Try
            dtCert = DAC_DAL.Dac.ExecuteDataTable(sSQL, DAC_DAL.Dac.Parameter("@CLIENTNO", lRefno))
            If dtCert.Rows.Count > 0 Then
                For Each dr As DataRow In dtCert.Rows
                    Dim objShareCert As New ShareCertificate
                    If IsDBNull(dr("date_generated")) Then
                        objShareCert.HasDateGenerated = False
                    Else
                        objShareCert.HasDateGenerated = True
                        objShareCert.CertificateDate = dr("date_generated")
                    End If

                    objShareCert.CertificateNo = dr("cert_number")
                    objShareCert.SignedBy = dr("signed_by")

                    objShareCert.Refno = dr("refno")
                    objShareCert.FileLocation = dr("filepath")
                    ''''''''''''''''''''
                    'get shares allocated 
                    ''''''''''''''''''''
                    _sb.Clear()
                    _sb.Append("SELECT csa.ref_no AS csarefno, csa.TypeofShare, csa.NumberofShares, csa.Member_no ")
                    ' The inner joins return an allotment only when its share class exists in
                    ' CoShareCapital and its member exists in CLIENTSTORE.
                    _sb.Append("FROM (CoShareCapital csc INNER JOIN CoShareAllotment csa ON csc.ref_no = csa.TypeofShare) ")
                    _sb.Append("INNER JOIN CLIENTSTORE c ON csa.Member_no = c.Refno ")

                    ' The certificate refno is a number, so embedding it keeps the query numeric.
                    _sb.Append("WHERE csa.share_cert_id = " & objShareCert.Refno.ToString)

                    sSQL = _sb.ToString

                    Dim dtAlloc As DataTable = DAC_DAL.Dac.ExecDataReader(sSQL, False)
                    If dtAlloc.Rows.Count > 0 Then
                        Dim lArr As New List(Of ClsShareAllocated.ShareAllotted)
                        For Each dtRow As DataRow In dtAlloc.Rows
                            Dim oShareAlloc As New ClsShareAllocated.ShareAllotted
                            oShareAlloc.Refno = dtRow("csarefno")
                            oShareAlloc.NumberofShares = dtRow("numberofshares")
                            oShareAlloc.ltype = dtRow("typeofshare")
                            lArr.Add(oShareAlloc)
                        Next
                        objShareCert.ListShareAllocations.AddRange(lArr)
                    End If

                    arrList.Add(objShareCert)
                Next
            End If
        Catch et As Exception
            MsgBox(et.ToString)
        End Try

        Return arrList
    End Function

    ''' <summary>
    ''' Passing an empty amount string is what makes GenerateShareCertificates mark each certificate
    ''' as fully paid.
    ''' </summary>
    Public Function GenerateShareCertificateFullyPaid(ByVal dtStart As Date, ByVal dtEnd As Date, ByVal iStartNo As Integer, ByVal dtCertificate As Date, ByVal eSignedBy As ShareCertificate.SignedByType, ByVal iShareRefno As Integer, ByVal bSeal As Boolean, ByVal iStyle As Short) As List(Of ShareCertificate)
        Return GenerateShareCertificates(dtStart, dtEnd, iStartNo, dtCertificate, eSignedBy, iShareRefno, bSeal, iStyle, "")
    End Function
    ''' <summary>
    ''' A non-empty sAmount marks the certificates as partly paid and copies the amount text onto
    ''' each one.
    ''' </summary>
    Public Function GenerateShareCertificateAmountPaid(ByVal dtStart As Date, ByVal dtEnd As Date, ByVal iStartNo As Integer, ByVal dtCertificate As Date, ByVal eSignedBy As ShareCertificate.SignedByType, ByVal iShareRefno As Integer, ByVal bSeal As Boolean, ByVal iStyle As Short, ByVal sAmount As String) As List(Of ShareCertificate)
        Return GenerateShareCertificates(dtStart, dtEnd, iStartNo, dtCertificate, eSignedBy, iShareRefno, bSeal, iStyle, sAmount)
    End Function

    ''' <summary>
    ''' Per-shareholder variant. For share class iShare it walks Shareholders and gives each
    ''' shareholder one certificate holding all their allotments in the date range. It needs
    ''' setUpShares and setUpShareholders first, because both lists are Nothing until loaded.
    ''' </summary>
    Private Function GenerateShareCertificatesGW(ByVal dt1 As Date, ByVal dt2 As Date, ByVal iCertNo As Integer, ByVal dtCert As Date, ByVal eSignBy As ShareCertificate.SignedByType, ByVal iShare As Integer, ByVal bSeal As Boolean, ByVal iStyle As Short, ByVal sAmountPaid As String) As List(Of ShareCertificate)
        'generate share certificates
        'starting and ending of certificate,
        'starting at share allocation granted
        ' and ending at share allocation revoked
        'shares had to be granted on date selected and shares
        'are never cancelled so that part is ignored


        'Generate Share Certificates objects for all shareholders
        'list to return index list of shareCertificates for all shareholders

        Dim arrList As New List(Of ShareCertificate)
        Dim iCertNumber As Integer = iCertNo

        Dim objShareCert As ShareCertificate
        Dim objAlloc As ClsShareAllocated.ShareAllotted

        Dim arrBetweenDates As List(Of ClsShareAllocated.ShareAllotted)

        ' Records shareholder refnos once one of their allotments is found, so a refno that
        ' appears twice in Shareholders is processed only the first time.
        Dim lstIDS As New List(Of Long)
        For Each objShare As ClsShareList.ShareClass In Me.Shares
            'get SharesList for particular share class (share type)
            'so we get one certificate for each share type
            If objShare.Refno = iShare Then
                ' Only the class whose Refno equals iShare is processed, so one call covers one
                ' share class.
                Dim oShare = objShare
                'use each shareholder in th elist of shareholders for each company
                For Each objShareholder In Me.Shareholders
                    arrBetweenDates = New List(Of ClsShareAllocated.ShareAllotted)
                    ' The refno is added inside the inner loop, but that loop keeps running for
                    ' the current shareholder, so all their later allotments are still checked.
                    If Not lstIDS.Contains(objShareholder.Refno) Then
                        'if share holders refno
                        'is not in the temporary list, lstIDS
                        'check share allocations of particular shareclass
                        For Each objAlloc In oShare.GetAllShareAllotments
                            'check if shareholders refno is equal allocated shares refno

                            If objShareholder.Refno = objAlloc.MemberNo Then
                                'if true get the date the shares was allocated 
                                'if the date allocated is between the two dates selected 
                                'add lAllocRef to index listof allocation refnos 'arrAllocRefnos'
                                lstIDS.Add(objShareholder.Refno)

                                'is this allocation between the two dates chosen 1st july 2008 and 28th july 2008
                                '07/01/2008 to 07/28/2008
                                If objAlloc.lMethod = 2 Then
                                    'BF method
                                    'bf1 current
                                    If objAlloc.BroughtForwardAllocatedDate >= dt1 And objAlloc.BroughtForwardAllocatedDate <= dt2 Then
                                        ' Both bounds are inclusive, so an allotment dated exactly
                                        ' dt2 is added. lMethod 2 compares the brought-forward
                                        ' date, and other methods compare the allocation date.
                                        arrBetweenDates.Add(objAlloc)

                                    End If
                                Else
                                    'bf0 old records
                                    If objAlloc.DateAllocated >= dt1 And objAlloc.DateAllocated <= dt2 Then
                                        arrBetweenDates.Add(objAlloc)

                                    End If
                                End If
                            End If

                        Next
                    End If

                    'use list of arrAllocsBetweeDates created earlier
                    If arrBetweenDates.Count > 0 Then
                        'we have allocations for a particular shareHolder
                        Dim iShareTot As Integer = 0
                        For Each oAlloc As ClsShareAllocated.ShareAllotted In arrBetweenDates
                            iShareTot += oAlloc.NumberofShares
                        Next
                        ' A shareholder whose in-range allotments total 0 gets no certificate and
                        ' uses up no number.
                        If iShareTot > 0 Then
                            objShareCert = New ShareCertificate(Me)
                            For Each oAlloc As ClsShareAllocated.ShareAllotted In arrBetweenDates
                                objShareCert.SetShareAllocation(oAlloc)
                            Next
                            objShareCert.SetShareCapital(objShare)
                            ' Numbers run consecutively from iCertNo in shareholder order.
                            ' Starting at 5 with three qualifying shareholders gives 5, 6 and 7.
                            objShareCert.CertificateNo = iCertNumber
                            objShareCert.CertificateDate = dtCert
                            objShareCert.SignedBy = eSignBy
                            objShareCert.ClientNo = Me.Refno
                            objShareCert.CommonSealofCompany = bSeal
                            objShareCert.SetShareholderAddressDetails(iStyle)

                            objShareCert.SetTotalNumberOfShares()
                            Dim iType = objShare.ShareType
                            objShareCert.ShareDetail = objShare.sClass

                            If sAmountPaid = "" Then
                                objShareCert.FullyPaid = True
                                objShareCert.AmountPaid = ""
                            Else
                                objShareCert.FullyPaid = False
                                objShareCert.AmountPaid = sAmountPaid
                            End If
                            objShareCert.SetDetailsForShareHoldings()

                            arrList.Add(objShareCert)
                            iCertNumber += 1
                        End If


                    End If

                Next
            End If

        Next

        Return arrList
    End Function


    ''' <summary>
    ''' Returns the highest certificate number for client lRef, or 0 when none exist, because MAX
    ''' over no rows returns one null row. Numbers 3 and 7 give 7. Any failure is rethrown.
    ''' </summary>
    Public Function GetLatestCertificateNumber(ByVal lRef As Long) As Long
        Dim sSQL As String
        Dim MaxCertNo As Long = 0

        sSQL = "SELECT MAX(cert_number) AS maxcertno FROM sharecertificate WHERE client_no =  " & lRef.ToString
        Try
            Dim dtreader As DataTable = DAC_DAL.Dac.ExecDataReader(sSQL, False)

            If dtreader.Rows.Count > 0 Then
                MaxCertNo = IIf(IsDBNull(dtreader(0)("maxcertno")) = True, 0, dtreader(0)("maxcertno"))
            End If

        Catch ex As Exception
            Throw ex
        End Try

        Return MaxCertNo
    End Function
    ''' <summary>
    ''' Checks the numbers of this company rather than a passed client. Every row is compared
    ''' without stopping early, and null numbers are skipped.
    ''' </summary>
    Public Function CheckShareCertificateNumberIsTaken(ByVal iCertno As Integer) As Boolean
        Dim sSQL As String
        Dim Taken As Boolean = False

        sSQL = "SELECT cert_number FROM sharecertificate WHERE client_no =  " & Me.Refno.ToString
        Try
            Dim dtreader As DataTable = DAC_DAL.Dac.ExecDataReader(sSQL, False)

            If dtreader.Rows.Count > 0 Then
                For Each objrow As DataRow In dtreader.Rows
                    If Not IsDBNull(objrow("cert_number")) Then
                        If objrow("cert_number") = iCertno Then
                            Taken = True
                        End If
                    End If
                Next

            End If

        Catch ex As Exception
            Throw ex
        End Try

        Return Taken
    End Function

    ''' <summary>
    ''' Saves the client, company and contact details of the company
    ''' </summary>
    ''' <returns>true if success</returns>
    ''' <remarks></remarks>
    Public Function saveUpdate() As Boolean
        'save the client info in the clientstore table
        'then save the company spectific info 
        Dim sb As New StringBuilder()
        ' One parameter array is resized and reused across the three UPDATEs, so its size must
        ' match the placeholders of the current statement.
        Dim params() As DbParameter
        Dim iResult As Long = 0
        Dim sbupdate As New StringBuilder()
        ' On the still-empty array this creates 12 slots, indices 0 to 11, one for each
        ' CLIENTSTORE column below.
        ReDim Preserve params(11)
        Try
            'create update for company based clients
            sbupdate.Append("UPDATE [CLIENTSTORE] SET ")
            sbupdate.Append("NAME = ")
            params(0) = DAC_DAL.Dac.Parameter("@NAME", ClientName)
            sbupdate.Append("@NAME,")
            sbupdate.Append("RegisteredNo = ")
            params(1) = DAC_DAL.Dac.Parameter("@RegisteredNo", RegisteredNumber)
            sbupdate.Append("@RegisteredNo,")
            sbupdate.Append("Type = ")
            params(2) = DAC_DAL.Dac.Parameter("@Type", ClientType)
            sbupdate.Append("@Type,")
            sbupdate.Append("ASSIGNEDTO = ")
            params(3) = DAC_DAL.Dac.Parameter("@ASSIGNEDTO", AssignedTo)
            sbupdate.Append("@ASSIGNEDTO,")
            sbupdate.Append("STATUS = ")
            params(4) = DAC_DAL.Dac.Parameter("@STATUS", Status)
            sbupdate.Append("@STATUS,")
            sbupdate.Append("CLIENTID = ")
            params(5) = DAC_DAL.Dac.Parameter("@ClientID", ClientID)
            sbupdate.Append("@ClientID, ")
            sbupdate.Append("UTYPE = ")
            params(6) = DAC_DAL.Dac.Parameter("@UTYPE", RecordType)
            sbupdate.Append("@UTYPE, ")
            sbupdate.Append("UTR = ")
            params(7) = DAC_DAL.Dac.Parameter("@UTR", UTR)
            sbupdate.Append("@UTR, ")
            sbupdate.Append("TaxDistrict = ")
            params(8) = DAC_DAL.Dac.Parameter("@TAXDIST", TaxDistrict)
            sbupdate.Append("@TAXDIST, ")
            sbupdate.Append("PAYERef = ")
            params(9) = DAC_DAL.Dac.Parameter("@PAYERef", PAYEReference)
            sbupdate.Append("@PAYERef, ")
            sbupdate.Append("PAYEDistrict = ")
            params(10) = DAC_DAL.Dac.Parameter("@PAYEDist", PAYEDistrict)
            sbupdate.Append("@PAYEDist, ")
            sbupdate.Append("VATNo = ")
            params(11) = DAC_DAL.Dac.Parameter("@VATNo", VATNo)
            sbupdate.Append("@VATNo ")
            ' Refno is formatted straight into the WHERE clause as a number.
            sbupdate.AppendFormat(" where Refno = {0}", Refno)

            ' iResult is overwritten by each UPDATE, so only the CONTACT update decides the
            ' returned value.
            iResult = DAC_DAL.Dac.ExecNonQueryParamnoscalar(sbupdate.ToString, params)

            sbupdate = New StringBuilder()
            sbupdate.Append("UPDATE [CLIENTCOMPANYFIELDS] SET ")
            ' ReDim Preserve to 3 shrinks the array to four slots, dropping the CLIENTSTORE
            ' parameters above index 3. Slots 0 to 3 are then overwritten.
            ReDim Preserve params(3)
            sbupdate.Append("TaxRef = ")
            params(0) = DAC_DAL.Dac.Parameter("@UTR", UTR)
            sbupdate.Append("@UTR,")
            sbupdate.Append("AccountsOfficeRef = ")
            params(1) = DAC_DAL.Dac.Parameter("@ACCOFFICEREF", AccountsOfficeReference)
            sbupdate.Append("@ACCOFFICEREF,")
            sbupdate.Append("PAYERef = ")
            params(2) = DAC_DAL.Dac.Parameter("@PAYEREF", PAYEReference)
            sbupdate.Append("@PAYEREF,")
            sbupdate.Append("PAYEDistrict = ")
            params(3) = DAC_DAL.Dac.Parameter("@PAYEDIST", PAYEDistrict)
            sbupdate.Append("@PAYEDIST")
            ' ctr holds the last used index, and each non-null date grows the array by one slot
            ' and appends its column. With incorporation and year end set but no cessation date,
            ' ctr goes from 3 to 4 to 5, the array has six slots, and the SQL ends with ",
            ' IncorporationDate = @INCORPDATE, YearEnd = @YEAREND".
            Dim ctr As Integer = 3
            ' A null date is left out of the SQL entirely, so the stored column keeps its value
            ' rather than being cleared.
            If Me.isIncorporationDateNull = False Then

                ctr = ctr + 1
                ReDim Preserve params(ctr)
                sbupdate.Append(", IncorporationDate = ")
                params(ctr) = DAC_DAL.Dac.Parameter("@INCORPDATE", IncorporationDate)

                sbupdate.Append("@INCORPDATE")
            End If

            If Me.isCessationDateNull = False Then

                ctr = ctr + 1
                ReDim Preserve params(ctr)
                sbupdate.Append(", CessationDate = ")
                params(ctr) = DAC_DAL.Dac.Parameter("@CESSDATE", CessationDate)
                sbupdate.Append("@CESSDATE")
            End If

            If Me.isYearEndNull = False Then

                ctr = ctr + 1
                ReDim Preserve params(ctr)
                sbupdate.Append(", YearEnd = ")
                params(ctr) = DAC_DAL.Dac.Parameter("@YEAREND", YearEnd)
                sbupdate.Append("@YEAREND")
            End If
            sbupdate.AppendFormat(" where clientrefno = {0}", Refno)
            iResult = DAC_DAL.Dac.ExecNonQueryParamnoscalar(sbupdate.ToString, params)

            sbupdate = New StringBuilder()
            sbupdate.Append("UPDATE [CONTACT] SET ")
            ' Grows the array to 36 slots. Slots 0 to 35 are all reassigned below, so no
            ' company-field parameter survives into this statement.
            ReDim Preserve params(35)
            ' Columns prefixed 1 take BusinessAddress, 2 take BillingAddress and 3 take
            ' RegisteredOfficeAddress. getRegisteredOfficeAddress reads the same 3 columns back.
            sbupdate.Append("[1Address1] = ")
            params(0) = DAC_DAL.Dac.Parameter("@1ADD1", BusinessAddress.Premise)
            sbupdate.Append("@1ADD1,")
            sbupdate.Append("[1Address2] = ")
            params(1) = DAC_DAL.Dac.Parameter("@1ADD2", BusinessAddress.Street)
            sbupdate.Append("@1ADD2,")
            sbupdate.Append("[1Address3] = ")
            params(2) = DAC_DAL.Dac.Parameter("@1ADD3", BusinessAddress.Town)
            sbupdate.Append("@1ADD3,")
            sbupdate.Append("[1Address4] = ")
            params(3) = DAC_DAL.Dac.Parameter("@1ADD4", BusinessAddress.County)
            sbupdate.Append("@1ADD4,")
            sbupdate.Append("[1Postcode] = ")
            params(4) = DAC_DAL.Dac.Parameter("@1POST", BusinessAddress.Postcode)
            sbupdate.Append("@1POST,")
            sbupdate.Append("[1Telephone] = ")
            params(5) = DAC_DAL.Dac.Parameter("@1TEL", BusinessAddress.Telephone)
            sbupdate.Append("@1TEL,")
            sbupdate.Append("[1Fax] = ")
            params(6) = DAC_DAL.Dac.Parameter("@1FAX", BusinessAddress.Fax)
            sbupdate.Append("@1FAX,")
            sbupdate.Append("[1Email] = ")
            params(7) = DAC_DAL.Dac.Parameter("@1EMAIL", BusinessAddress.Email)
            sbupdate.Append("@1EMAIL, ")
            sbupdate.Append("[1Salutation] = ")
            params(8) = DAC_DAL.Dac.Parameter("@1SAL", BusinessAddress.Salutation)
            sbupdate.Append("@1SAL,")
            sbupdate.Append("[1Contact] = ")
            params(9) = DAC_DAL.Dac.Parameter("@1CON", BusinessAddress.Contact)
            sbupdate.Append("@1CON,")
            sbupdate.Append("[1Country] = ")
            params(10) = DAC_DAL.Dac.Parameter("@1CTRY", BusinessAddress.Country)
            sbupdate.Append("@1CTRY,")
            sbupdate.Append("[1Mobile] = ")
            params(11) = DAC_DAL.Dac.Parameter("@1MOB", BusinessAddress.Mobile)
            sbupdate.Append("@1MOB,")

            'params for billing address
            sbupdate.Append("[2Address1] = ")
            params(12) = DAC_DAL.Dac.Parameter("@2ADD1", BillingAddress.Premise)
            sbupdate.Append("@2ADD1,")
            sbupdate.Append("[2Address2] = ")
            params(13) = DAC_DAL.Dac.Parameter("@2ADD2", BillingAddress.Street)
            sbupdate.Append("@2ADD2,")
            sbupdate.Append("[2Address3] = ")
            params(14) = DAC_DAL.Dac.Parameter("@2ADD3", BillingAddress.Town)
            sbupdate.Append("@2ADD3,")
            sbupdate.Append("[2Address4] = ")
            params(15) = DAC_DAL.Dac.Parameter("@2ADD4", BillingAddress.County)
            sbupdate.Append("@2ADD4,")
            sbupdate.Append("[2Postcode] = ")
            params(16) = DAC_DAL.Dac.Parameter("@2POST", BillingAddress.Postcode)
            sbupdate.Append("@2POST,")
            sbupdate.Append("[2Telephone] = ")
            params(17) = DAC_DAL.Dac.Parameter("@2TEL", BillingAddress.Telephone)
            sbupdate.Append("@2TEL,")
            sbupdate.Append("[2Fax] = ")
            params(18) = DAC_DAL.Dac.Parameter("@2FAX", BillingAddress.Fax)
            sbupdate.Append("@2FAX,")
            sbupdate.Append("[2Email] = ")
            params(19) = DAC_DAL.Dac.Parameter("@2EMAIL", BillingAddress.Email)
            sbupdate.Append("@2EMAIL, ")
            sbupdate.Append("[2Salutation] = ")
            params(20) = DAC_DAL.Dac.Parameter("@2SAL", BillingAddress.Salutation)
            sbupdate.Append("@2SAL,")
            sbupdate.Append("[2Contact] = ")
            params(21) = DAC_DAL.Dac.Parameter("@2CON", BillingAddress.Contact)
            sbupdate.Append("@2CON,")
            sbupdate.Append("[2Country] = ")
            params(22) = DAC_DAL.Dac.Parameter("@2CTRY", BillingAddress.Country)
            sbupdate.Append("@2CTRY,")
            sbupdate.Append("[2Mobile] = ")
            params(23) = DAC_DAL.Dac.Parameter("@2MOB", BillingAddress.Mobile)
            sbupdate.Append("@2MOB,")
            'params for registered office
            sbupdate.Append("[3Address1] = ")
            params(24) = DAC_DAL.Dac.Parameter("@3ADD1", RegisteredOfficeAddress.Premise)
            sbupdate.Append("@3ADD1,")
            sbupdate.Append("[3Address2] = ")
            params(25) = DAC_DAL.Dac.Parameter("@3ADD2", RegisteredOfficeAddress.Street)
            sbupdate.Append("@3ADD2,")
            sbupdate.Append("[3Address3] = ")
            params(26) = DAC_DAL.Dac.Parameter("@3ADD3", RegisteredOfficeAddress.Town)
            sbupdate.Append("@3ADD3,")
            sbupdate.Append("[3Address4] = ")
            params(27) = DAC_DAL.Dac.Parameter("@3ADD4", RegisteredOfficeAddress.County)
            sbupdate.Append("@3ADD4,")
            sbupdate.Append("[3Postcode] = ")
            params(28) = DAC_DAL.Dac.Parameter("@3POST", RegisteredOfficeAddress.Postcode)
            sbupdate.Append("@3POST,")
            sbupdate.Append("[3Telephone] = ")
            params(29) = DAC_DAL.Dac.Parameter("@3TEL", RegisteredOfficeAddress.Telephone)
            sbupdate.Append("@3TEL,")
            sbupdate.Append("[3Fax] = ")
            params(30) = DAC_DAL.Dac.Parameter("@3FAX", RegisteredOfficeAddress.Fax)
            sbupdate.Append("@3FAX,")
            sbupdate.Append("[3Email] = ")
            params(31) = DAC_DAL.Dac.Parameter("@3EMAIL", RegisteredOfficeAddress.Email)
            sbupdate.Append("@3EMAIL, ")
            sbupdate.Append("[3Salutation] = ")
            params(32) = DAC_DAL.Dac.Parameter("@3SAL", RegisteredOfficeAddress.Salutation)
            sbupdate.Append("@3SAL,")
            sbupdate.Append("[3Contact] = ")
            params(33) = DAC_DAL.Dac.Parameter("@3CON", RegisteredOfficeAddress.Contact)
            sbupdate.Append("@3CON,")
            sbupdate.Append("[3Country] = ")
            params(34) = DAC_DAL.Dac.Parameter("@3CTRY", RegisteredOfficeAddress.Country)
            sbupdate.Append("@3CTRY,")
            sbupdate.Append("[3Mobile] = ")
            params(35) = DAC_DAL.Dac.Parameter("@3MOB", RegisteredOfficeAddress.Mobile)
            sbupdate.Append("@3MOB")
            sbupdate.AppendFormat(" where clientno = {0}", Refno)

            iResult = DAC_DAL.Dac.ExecNonQueryParamnoscalar(sbupdate.ToString, params)

        Catch ex As Exception
            ' Any failure is rethrown to the caller. UPDATEs that ran before the failing one are
            ' not undone by this method.
            Throw ex
        End Try

        ' True when the last call, the CONTACT update, returned a non-zero result.
        Return iResult <> 0
    End Function
    Public Overrides Function Equals(ByVal oObj As Object) As Boolean
        ' Another company is recognised only by its ToString text, after which members of oObj are
        ' read late-bound. A mismatch clears the flag, but every comparison still runs.
        Dim bIsEqual As Boolean = oObj IsNot Nothing AndAlso oObj.ToString = "Client Company Object"
        'concrete equals
        If bIsEqual Then

            ' Three addresses and eight scalar fields are compared. Name, refno, client id and
            ' type are not, so two companies that differ only in those fields count as equal.
            If Not BusinessAddress.Equals(oObj.BusinessAddress) Then
                bIsEqual = False
            End If
            If Not BillingAddress.Equals(oObj.BillingAddress) Then
                bIsEqual = False
            End If
            If Not RegisteredOfficeAddress.Equals(oObj.RegisteredOfficeAddress) Then
                bIsEqual = False
            End If

            If Not StartedTrading = oObj.StartedTrading Then
                bIsEqual = False
            End If
            If Not AccountsOfficeReference = oObj.AccountsOfficeReference Then
                bIsEqual = False
            End If
            If Not UTR = oObj.UTR Then
                bIsEqual = False
            End If
            If Not TaxDistrict = oObj.TaxDistrict Then
                bIsEqual = False
            End If
            If Not PAYEDistrict = oObj.PAYEDistrict Then
                bIsEqual = False
            End If
            If Not PAYEReference = oObj.PAYEReference Then
                bIsEqual = False
            End If
            If Not VATNo = oObj.VATNo Then
                bIsEqual = False
            End If
            If Not AssignedTo = oObj.AssignedTo Then
                bIsEqual = False
            End If
        End If

        Return bIsEqual

    End Function
    ''' <summary>
    ''' This exact text is the type test that Equals relies on, so changing it changes equality.
    ''' </summary>
    Public Overrides Function ToString() As String
        Return "Client Company Object"
    End Function
    ''' <summary>
    ''' Inserts only clientid, name and type into clientstore. It returns True on success and
    ''' rethrows any failure, so it never returns False, and saveUpdate must be used for everything
    ''' else.
    ''' </summary>
    Public Function saveNew() As Boolean
        Dim params() As DbParameter

        Dim bResult As Boolean
        Dim sbupdate As New StringBuilder()
        'create record in clientstore
        sbupdate.Append("INSERT INTO clientstore (clientid, name, [type]) ")
        sbupdate.Append("VALUES (@CLIENTID, @NAME, @TYPE)")
        ReDim params(2)
        params(0) = DAC_DAL.Dac.Parameter("@CLIENTID", Me.ClientID)
        params(1) = DAC_DAL.Dac.Parameter("@NAME", Me.ClientName)
        params(2) = DAC_DAL.Dac.Parameter("@TYPE", Me.ClientType)
        Try
            DAC_DAL.Dac.ExecNonQueryParam(sbupdate.ToString, params)
            bResult = True

        Catch ex As Exception
            Throw ex
        End Try

        Return bResult

    End Function
    ''' <summary>
    ''' Current generator. For share class iShare it groups the class's allotments dated from dt1 to
    ''' dt2 into one certificate per holder. It then drops certificates whose shares total 0 or
    ''' less, and numbers and fills the rest. It needs setUpShares first, since Shares is Nothing
    ''' until loaded.
    ''' </summary>
    Private Function GenerateShareCertificates(ByVal dt1 As Date, ByVal dt2 As Date, ByVal iCertNo As Integer, ByVal dtCert As Date, ByVal eSignBy As ShareCertificate.SignedByType, ByVal iShare As Integer, ByVal bSeal As Boolean, ByVal iStyle As Short, ByVal sAmountPaid As String) As List(Of ShareCertificate)
        'new code only generates certificates for those with allocations
        'for that share type for the period selected in the dates 
        'generate share certificates
        'starting and ending of certificate,
        'starting at share allocation granted
        ' and ending at share allocation revoked
        'shares had to be granted on date selected and shares
        'are never cancelled so that part is ignored


        'Generate Share Certificates objects for all shareholders
        'list to return index list of shareCertificates for all shareholders

        Dim arrList As New List(Of ShareCertificate)
        Dim iCertNumber As Integer = iCertNo

        Dim bAddCert As Boolean = False
        ' Certificates with no net shares are gathered here and removed after the check loop,
        ' because removing from arrList while iterating over it would throw.
        Dim lstCertsWithNoAllocations As New List(Of ShareCertificate)

        For Each objShare As ClsShareList.ShareClass In Shares
            'get SharesList for particular share then allocations within that
            'so we get one certificate for each share type
            If objShare.Refno = iShare Then
                Dim oShare = objShare
                Dim arrBetweenDates As New List(Of ClsShareAllocated.ShareAllotted)
                Dim iType = oShare.ShareType

                'get the shareholders allocations
                For Each objAlloc As ClsShareAllocated.ShareAllotted In oShare.GetAllShareAllotments

                    Dim oExistCert As ShareCertificate

                    'do we have a certificate for the joint shareholders or not
                    'joint if it has officer attached 
                    'asociates only have no officer attached
                    If arrList.Count > 0 Then
                        If objAlloc.JointShareHolding = True Then
                            oExistCert = arrList.Find(Function(x) x.OfficerKey = objAlloc.Officer_No)
                        Else
                            oExistCert = arrList.Find(Function(x) x.PersonKey = objAlloc.MemberNo AndAlso x.OfficerKey = 0)
                        End If
                    End If

                    ' Uses the same inclusive date test as the per-shareholder variant: lMethod 2
                    ' compares the brought-forward date, and other methods compare the allocation
                    ' date.
                    If objAlloc.lMethod = 2 Then
                        'BF method
                        'bf1 current
                        If objAlloc.BroughtForwardAllocatedDate >= dt1 And objAlloc.BroughtForwardAllocatedDate <= dt2 Then
                            bAddCert = True


                        End If
                    Else
                        'bf0 old records
                        If objAlloc.DateAllocated >= dt1 And objAlloc.DateAllocated <= dt2 Then
                            bAddCert = True

                        End If
                    End If

                    If bAddCert Then
                        ' Reset so that the next allotment is judged on its own dates.
                        bAddCert = False
                        If oExistCert Is Nothing Then
                            oExistCert = New ShareCertificate(Me)
                            With oExistCert
                                .SetShareCapital(oShare)
                                ' A temporary number. Every certificate gets iCertNumber here, and
                                ' the final loop renumbers the ones that survive.
                                .CertificateNo = iCertNumber

                                If objAlloc.JointShareHolding = True Then
                                    .OfficerKey = objAlloc.Officer_No
                                    .PersonKey = objAlloc.MemberNo
                                Else
                                    .OfficerKey = 0
                                    .PersonKey = objAlloc.MemberNo
                                End If
                            End With

                            arrList.Add(oExistCert)
                        End If
                        ' Only allotments inside the range reach this point, so out-of-range
                        ' allotments never create or extend a certificate.
                        oExistCert.ListShareAllocations.Add(objAlloc)

                    End If
                Next
            End If
        Next

        'final iteration of certificates
        'to remove all CERTs with no allocations
        'excercise in clarity of code using a second list
        'to add ones with no allocation to - why not just add null allocation list
        'to certificate.listallocations.add, or the total allocated to toalnumberofshares maybe?

        'Check for zero allocations
        Dim iAlloc As Long
        For Each oCert In arrList
            iAlloc = 0
            For Each oAlloc In oCert.ListShareAllocations
                iAlloc += oAlloc.NumberofShares
            Next
            ' A certificate whose allotments sum to 0 shares is dropped and takes no number.
            If iAlloc <= 0 Then
                lstCertsWithNoAllocations.Add(oCert)
            End If
        Next

        'now remove all certs with zero allocations
        For Each oCert In lstCertsWithNoAllocations
            arrList.Remove(oCert)
        Next

        'Apply certificate number, and other universal properties
        For Each oCert In arrList
            ' Numbering runs after the removals, so it has no gaps. Starting at 10 with three
            ' certificates, one of them dropped, the other two get 10 and 11 in the order they
            ' were created.
            oCert.CertificateNo = iCertNumber
            oCert.CertificateDate = dtCert
            oCert.SignedBy = eSignBy
            oCert.ClientNo = Me.Refno
            oCert.CommonSealofCompany = bSeal
            oCert.SetShareholderAddressDetails(iStyle)

            ' Totals and holding details are computed only now, after each certificate's allotment
            ' list is final.
            oCert.SetTotalNumberOfShares()
            ' The share class set when the certificate was created supplies the class text.
            oCert.ShareDetail = oCert.GetShareCapital.sClass

            If sAmountPaid = "" Then
                oCert.FullyPaid = True
                oCert.AmountPaid = ""
            Else
                oCert.FullyPaid = False
                oCert.AmountPaid = sAmountPaid
            End If
            oCert.SetDetailsForShareHoldings()

            iCertNumber += 1
        Next

        Return arrList

    End Function

End Class
