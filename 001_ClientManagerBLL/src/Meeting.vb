' Gathers the data for one company meeting's minutes: the heading details, a venue built from a
' company address, and the officer, dividend and share events that fall within a date range.
' setCompany must run before setEvents, the areThereAny checks or the share loaders, because every
' query reads the stored company's Refno and the share loaders walk its Shares. Each areThereAny
' function counts matching database rows so a caller can test a range before loading. setEvents
' then fills only the lists whose flags are true, either through the Dac data layer or through the
' company's own share lookups. Results stay in fields and are read back through read-only
' properties, each of which is Nothing until its loader has run.
Imports System.Data.Common
Imports System.Text
Imports DAC_DAL

Public Class Meeting
    'Top part of the report
    Private fSubject As String
    Private fDateOfMeeting As Date
    ''' <summary>
    ''' Set only by setCompany; the constructors leave it Nothing, so any query or share loader
    ''' called before setCompany fails when it reads Refno or Shares.
    ''' </summary>
    Private fCompany As Company
    Private fVenue As String
    Private fChairman As String

    'Mid part of report - Dividends
    Private fDividendSelect As ClsDividend.DividendPaid

    'Details Appointed/Resigned
    Private fLstAppointedOfficers As List(Of Officer)
    Private fLstResignedOfficers As List(Of Officer)
    Private fLstDividendsPaid As List(Of ClsDividend.DividendPaid)
    Private fLstOfficersPresent As List(Of Officer)
    'Share allocation/transfers
    Private fLstSharesAllotted As List(Of ClsShareAllocated.ShareAllotted)
    ''' <summary>
    ''' Filled by setAllottedShares with one key per share class in the company's Shares, mapped to
    ''' the allotments dated in range; a class with none in range still gets an empty list.
    ''' </summary>
    Private fDicShareDetails As Dictionary(Of ClsShareList.ShareClass, List(Of ClsShareAllocated.ShareAllotted))
    ''' <summary>
    ''' Filled by setShareTransfers like fDicShareDetails, but it holds only transfer entries
    ''' flagged bFrom, with their member numbers swapped.
    ''' </summary>
    Private fDicShareTransfers As Dictionary(Of ClsShareList.ShareClass, List(Of ClsShareAllocated.ShareAllotted))

#Region "Properties"
    Public Property Subject() As String
        Get
            Return fSubject
        End Get
        Set(value As String)
            fSubject = value
        End Set
    End Property
    Public Property DateOfMeeting() As Date
        Get
            Return fDateOfMeeting
        End Get
        Set(value As Date)
            fDateOfMeeting = value
        End Set
    End Property

    Public Property Venue() As String
        Get
            Return fVenue
        End Get
        Set(value As String)
            fVenue = value
        End Set
    End Property

    ''' <summary>
    ''' Splits on the comma alone, so the ", " plus new line written by setVenue leaves a space and
    ''' line break at the start of every piece after the first. For example, "Unit 2, " &amp;
    ''' vbNewLine &amp; "Leeds" gives {"Unit 2", " " &amp; vbNewLine &amp; "Leeds"}. A comma inside
    ''' one address part splits that part too. An empty Venue gives an empty array, and a Venue set
    ''' to Nothing makes this getter throw.
    ''' </summary>
    Public ReadOnly Property VenueDetails As String()
        Get
            Dim MySeparator() As String = New String() {","}
            Return fVenue.Split(MySeparator, StringSplitOptions.RemoveEmptyEntries)
        End Get
    End Property

    Public Property Chairman() As String
        Get
            Return fChairman
        End Get
        Set(value As String)
            fChairman = value
        End Set
    End Property

    Public Property DividendSelect As ClsDividend.DividendPaid
        Get
            Return fDividendSelect
        End Get
        Set(value As ClsDividend.DividendPaid)
            fDividendSelect = value
        End Set
    End Property

    Public ReadOnly Property AppointedOfficers As List(Of Officer)
        Get
            Return fLstAppointedOfficers
        End Get
    End Property

    Public ReadOnly Property ResignedOfficers As List(Of Officer)
        Get
            Return fLstResignedOfficers
        End Get
    End Property

    Public ReadOnly Property DividendsPaid As List(Of ClsDividend.DividendPaid)
        Get
            Return fLstDividendsPaid
        End Get
    End Property

    Public ReadOnly Property OfficersPresent As List(Of Officer)
        Get
            Return fLstOfficersPresent
        End Get
    End Property

    Public ReadOnly Property CompanyDetails As Company
        Get
            Return fCompany
        End Get
    End Property

    Public ReadOnly Property SharesAllotted As List(Of ClsShareAllocated.ShareAllotted)
        Get
            Return fLstSharesAllotted
        End Get
    End Property

    Public ReadOnly Property ShareDetails As Dictionary(Of ClsShareList.ShareClass, List(Of ClsShareAllocated.ShareAllotted))
        Get
            Return fDicShareDetails
        End Get
    End Property

    Public ReadOnly Property ShareTransferDetails As Dictionary(Of ClsShareList.ShareClass, List(Of ClsShareAllocated.ShareAllotted))
        Get
            Return fDicShareTransfers
        End Get
    End Property

#End Region

#Region "Meeting Constructors"

    ''' <summary>
    ''' Starts with today's date and empty strings so Venue and VenueDetails work before any details
    ''' are set; the event lists and company are still Nothing.
    ''' </summary>
    Public Sub New()
        DateOfMeeting = Today
        Venue = ""
        Chairman = ""
        Subject = ""
    End Sub

    ''' <summary>
    ''' Goes through the property setters, so an aVenue of Nothing is stored as Nothing and
    ''' VenueDetails would then throw.
    ''' </summary>
    Public Sub New(ByVal aDate As Date, ByVal aVenue As String, ByVal aChairman As String, ByVal aSubject As String)
        DateOfMeeting = aDate
        Venue = aVenue
        Chairman = aChairman
        Subject = aSubject
    End Sub

#End Region

#Region "Set Details Etc"

    Public Sub setCompany(ByVal oCompany As Company)
        fCompany = oCompany
    End Sub

    ''' <summary>
    ''' Builds the venue text from one address only, and does not store oCompany. The business
    ''' address wins whenever it is not blank; the registered office is used only when the business
    ''' address is blank.
    ''' </summary>
    Public Sub setVenue(ByVal oCompany As Company)
        Dim sAppendComma As Boolean
        Dim strBuilder As New StringBuilder
        ' Each non-empty part is written in the order Premise, Street, Town, County, Postcode. The
        ' separator goes before a part only once something has already been written, so empty
        ' parts leave no stray commas. For example, Premise "Unit 2", an empty Street and Town
        ' "Leeds" give "Unit 2, " & vbNewLine & "Leeds".
        If Not oCompany.BusinessAddress.isBlank Then
            If Not String.IsNullOrEmpty(oCompany.BusinessAddress.Premise) Then
                strBuilder.Append(oCompany.BusinessAddress.Premise)
                sAppendComma = True
            End If
            If Not String.IsNullOrEmpty(oCompany.BusinessAddress.Street) Then
                If sAppendComma Then
                    strBuilder.Append(", " & vbNewLine)
                End If
                strBuilder.Append(oCompany.BusinessAddress.Street)
                sAppendComma = True
            End If
            If Not String.IsNullOrEmpty(oCompany.BusinessAddress.Town) Then
                If sAppendComma Then
                    strBuilder.Append(", " & vbNewLine)
                End If
                strBuilder.Append(oCompany.BusinessAddress.Town)
                sAppendComma = True
            End If
            If Not String.IsNullOrEmpty(oCompany.BusinessAddress.County) Then
                If sAppendComma Then
                    strBuilder.Append(", " & vbNewLine)
                End If
                strBuilder.Append(oCompany.BusinessAddress.County)
                sAppendComma = True
            End If
            If Not String.IsNullOrEmpty(oCompany.BusinessAddress.Postcode) Then
                If sAppendComma Then
                    strBuilder.Append(", " & vbNewLine)
                End If
                ' Postcode is the last part, so the flag is not set after it.
                strBuilder.Append(oCompany.BusinessAddress.Postcode)
            End If

        ElseIf Not oCompany.RegisteredOfficeAddress.isBlank Then
            ' Same build as the business address branch, read from the registered office fields.
            If Not String.IsNullOrEmpty(oCompany.RegisteredOfficeAddress.Premise) Then
                strBuilder.Append(oCompany.RegisteredOfficeAddress.Premise)
                sAppendComma = True
            End If
            If Not String.IsNullOrEmpty(oCompany.RegisteredOfficeAddress.Street) Then
                If sAppendComma Then
                    strBuilder.Append(", " & vbNewLine)
                End If
                strBuilder.Append(oCompany.RegisteredOfficeAddress.Street)
                sAppendComma = True
            End If
            If Not String.IsNullOrEmpty(oCompany.RegisteredOfficeAddress.Town) Then
                If sAppendComma Then
                    strBuilder.Append(", " & vbNewLine)
                End If
                strBuilder.Append(oCompany.RegisteredOfficeAddress.Town)
                sAppendComma = True
            End If
            If Not String.IsNullOrEmpty(oCompany.RegisteredOfficeAddress.County) Then
                If sAppendComma Then
                    strBuilder.Append(", " & vbNewLine)
                End If
                strBuilder.Append(oCompany.RegisteredOfficeAddress.County)
                sAppendComma = True
            End If
            If Not String.IsNullOrEmpty(oCompany.RegisteredOfficeAddress.Postcode) Then
                If sAppendComma Then
                    strBuilder.Append(", " & vbNewLine)
                End If
                strBuilder.Append(oCompany.RegisteredOfficeAddress.Postcode)
            End If
        End If
        ' When both addresses are blank the builder is empty, so Venue becomes "" and any earlier
        ' venue is replaced.
        Venue = strBuilder.ToString
    End Sub

    ''' <summary>
    ''' Uses one inclusive date range for every requested section, run in the order appointments,
    ''' resignations, dividends, allotments, transfers. Sections whose flag is False keep whatever
    ''' list they held before, which may be Nothing. The officer and dividend loaders rethrow on
    ''' failure, so an error in one skips every section after it.
    ''' </summary>
    Public Sub setEvents(ByVal date1 As Date, ByVal date2 As Date, ByVal appointments As Boolean, ByVal resignations As Boolean, ByVal dividendsPaid As Boolean, ByVal allottedShares As Boolean, ByVal transferredShares As Boolean)
        If appointments Then
            setAppointedOfficers(date1, date2)
        End If
        If resignations Then
            setResignedOfficers(date1, date2)
        End If
        If dividendsPaid Then
            setDividendsPaid(date1, date2)
        End If
        If allottedShares Then
            setAllottedShares(date1, date2)
        End If
        If transferredShares Then
            setShareTransfers(date1, date2)
        End If

    End Sub

#End Region

#Region "Appointed/Resigned"

    'Appointed
    Private Sub setAppointedOfficers(ByVal date1 As Date, ByVal date2 As Date)
        Dim strBuilder As New StringBuilder
        ' A new list on every call, so loading a second range replaces the first rather than
        ' adding to it.
        fLstAppointedOfficers = New List(Of Officer)
        strBuilder.Append("SELECT cvofficerid, companyid, officerrefno, officertypeid, personName, isCorporation, dateappointed, dateresigned FROM CVOfficers WHERE companyid = @compid ")
        ' Both ends of the range are inclusive, matching the count in
        ' areThereAnyAppointedOfficers.
        strBuilder.Append("AND dateappointed >= @date1 and dateappointed <= @date2 ")
        strBuilder.Append("AND (officertypeid = 1 or officertypeid = 2 or officertypeid = 4)")          '***** Directors, LLP members and Company Secretaries
        Dim strQuery = strBuilder.ToString
        ' pars(2) declares three elements (indexes 0 to 2), one for each named parameter in the
        ' query.
        Dim pars(2) As DbParameter
        pars(0) = Dac.Parameter("@compid", CompanyDetails.Refno)
        pars(1) = Dac.Parameter("@date1", date1)
        pars(2) = Dac.Parameter("@date2", date2)
        Dim oOfficer As Officer
        Try
            Dim dTable = Dac.ExecuteDataTable(strQuery, pars)
            For Each dataRow In dTable.Rows
                ' Only the appointment is reported here, so the resignation date passed to Officer
                ' is always the fixed value 01/01/1900 rather than the column value.
                oOfficer = New Officer(dataRow("cvofficerid"), dataRow("personName"), dataRow("officerrefno"), dataRow("isCorporation"), dataRow("officertypeid"), dataRow("companyid"), dataRow("dateappointed"), #01/01/1900#)
                fLstAppointedOfficers.Add(oOfficer)
            Next
        Catch ex As Exception
            ' On failure the message is shown and the error is passed on, so no minutes are made
            ' from a partial list.
            MsgBox(ex.Message)
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Uses the same company, date and officer-type filter as setAppointedOfficers, but only counts
    ''' the rows. A failed query shows its message and is not rethrown, so iResult stays 0 and the
    ''' function returns False.
    ''' </summary>
    Public Function areThereAnyAppointedOfficers(ByVal date1 As Date, ByVal date2 As Date) As Boolean
        Dim strBuilder As New StringBuilder
        strBuilder.Append("SELECT COUNT(cvofficerid) As noOfficers FROM CVOfficers ")
        strBuilder.Append("WHERE (dateappointed >= @date1 AND dateappointed <= @date2 ")
        strBuilder.Append("AND (officertypeid = 1 or officertypeid = 2 or officertypeid = 4)")
        strBuilder.Append("AND companyid = @compid) ")
        Dim strQuery As String = strBuilder.ToString
        Dim pars(2) As DbParameter
        pars(0) = Dac.Parameter("@date1", date1)
        pars(1) = Dac.Parameter("@date2", date2)
        pars(2) = Dac.Parameter("@compid", CompanyDetails.Refno)
        Dim iResult As Integer = 0
        Try
            ' The scalar COUNT is converted to Integer on assignment; zero matching rows gives 0,
            ' and so False.
            iResult = Dac.ExecScalar(strQuery, pars)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        If iResult > 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    'Resigned
    Private Sub setResignedOfficers(ByVal date1 As Date, ByVal date2 As Date)
        Dim strBuilder As New StringBuilder
        ' Recreated on each call, so a later range replaces the earlier list.
        fLstResignedOfficers = New List(Of Officer)
        strBuilder.Append("SELECT CVOfficerID, companyid, officerrefno, officertypeid, personName, isCorporation, dateappointed, dateresigned FROM CVOfficers WHERE companyid = @compid ")
        strBuilder.Append("AND dateresigned >= @date1 and dateresigned <= @date2 ")
        strBuilder.Append("AND (officertypeid = 1 or officertypeid = 2 or officertypeid = 4)")          '***** Directors, LLP members and Company Secretaries
        Dim pars(2) As DbParameter
        pars(0) = Dac.Parameter("@compid", CompanyDetails.Refno)
        pars(1) = Dac.Parameter("@date1", date1)
        pars(2) = Dac.Parameter("@date2", date2)
        Dim strQuery = strBuilder.ToString
        Dim oOfficer As Officer
        Try
            Dim dTable = Dac.ExecuteDataTable(strQuery, pars)
            For Each dataRow In dTable.Rows
                ' Mirrors the appointed loader: the appointment date is the fixed 01/01/1900 and
                ' only the resignation date comes from the row.
                oOfficer = New Officer(dataRow("CVOfficerID"), dataRow("personName"), dataRow("officerrefno"), dataRow("isCorporation"), dataRow("officertypeid"), dataRow("companyid"), #01/01/1900#, dataRow("dateresigned"))
                fLstResignedOfficers.Add(oOfficer)
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Counts with the same filter setResignedOfficers uses. On a query error it shows the message
    ''' and returns False instead of throwing.
    ''' </summary>
    Public Function areThereAnyResignedOfficers(ByVal date1 As Date, ByVal date2 As Date) As Boolean
        Dim strBuilder As New StringBuilder
        strBuilder.Append("SELECT COUNT(cvofficerid) AS noOfficers FROM CVOfficers ")
        strBuilder.Append("WHERE (dateresigned >= @date1 AND dateresigned <= @date2 ")
        strBuilder.Append("AND (officertypeid = 1 or officertypeid = 2 or officertypeid = 4)")
        strBuilder.Append("AND companyid = @compid)")
        Dim strQuery As String = strBuilder.ToString
        Dim pars(2) As DbParameter
        pars(0) = Dac.Parameter("@date1", date1)
        pars(1) = Dac.Parameter("@date2", date2)
        pars(2) = Dac.Parameter("@compid", fCompany.Refno)
        Dim iResult As Integer = 0
        Try
            iResult = Dac.ExecScalar(strQuery, pars)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        If iResult > 0 Then
            Return True
        Else
            Return False
        End If
    End Function

#End Region

#Region "Dividends"

    ''' <summary>
    ''' Loads each dividend paid to the company within the inclusive date range, joined to its share
    ''' capital row. Each dividend gets the share class details from that row and then its member
    ''' allocation before it is added. Any failure is shown and rethrown, leaving the list holding
    ''' only the rows added so far.
    ''' </summary>
    Private Sub setDividendsPaid(ByVal date1 As Date, ByVal date2 As Date)
        Dim strBuilder As New StringBuilder
        Dim pars(2) As DbParameter
        pars(0) = Dac.Parameter("@compid", fCompany.Refno)
        pars(1) = Dac.Parameter("@date1", date1)
        pars(2) = Dac.Parameter("@date2", date2)
        Dim oDividend As ClsDividend.DividendPaid
        Dim iId As Integer
        Dim ishareclass As String
        Dim dPAR As Decimal
        Dim iAuthSharecapital As Long
        Dim iSharetype As Integer
        Dim sOtherDesc As String
        Dim scurrency As String
        Dim Votingrights As String
        fLstDividendsPaid = New List(Of ClsDividend.DividendPaid)
        strBuilder.Append("SELECT d.refno AS drefno, paymentdate, holdersat, taxrate, totalrate, dividendtype, descriptionofdiv, ")
        strBuilder.Append("csc.ref_no As cscrefno, [class], nominalvalue, authsharecapital, share_type, othersharedesc, [currency], votingrights ")
        strBuilder.Append("FROM Dividends d ")
        ' The inner join drops any dividend whose dividendtype has no matching CoShareCapital
        ' ref_no, so such dividends never reach the list.
        strBuilder.Append("INNER JOIN CoShareCapital csc ON d.dividendtype = csc.ref_no ")
        strBuilder.Append("WHERE d.client_no = @compid ")
        strBuilder.Append("AND paymentdate >= @Date1 and paymentdate <= @Date2 ")
        Dim strQuery As String = strBuilder.ToString
        Try
            Dim dTable As DataTable = Dac.ExecuteDataTable(strQuery, pars)
            For Each dataRow In dTable.Rows
                oDividend = New ClsDividend.DividendPaid
                oDividend.Refno = dataRow("drefno")
                oDividend.PaymentDate = dataRow("paymentdate")
                ' A dividend saved without a holders date or description is still listed; the
                ' date takes the 01/01/1700 no-date value that ClsDividendData also reads back.
                oDividend.Holdexdate = IIf(IsDBNull(dataRow("holdersat")), "01/01/1700", dataRow("holdersat"))
                oDividend.TaxRate = dataRow("taxrate")
                oDividend.TotalRate = dataRow("totalrate")
                oDividend.ldivtype = dataRow("dividendtype")
                oDividend.DescriptionofDiv = NzString(dataRow("descriptionofdiv"))

                ' Each share capital column is read null-safe: text columns default to "" and
                ' numeric columns to 0, so a partly filled share capital row still produces a
                ' dividend.
                If dataRow("class").Equals(DBNull.Value) Then
                    ishareclass = ""
                Else
                    ishareclass = dataRow("class")
                End If
                If dataRow("dividendtype").Equals(DBNull.Value) Then
                    iId = 0
                Else
                    iId = dataRow("dividendtype")
                End If
                If dataRow("nominalvalue").Equals(DBNull.Value) Then
                    dPAR = 0
                Else
                    dPAR = dataRow("nominalvalue")
                End If
                If dataRow("authsharecapital").Equals(DBNull.Value) Then
                    iAuthSharecapital = 0
                Else
                    iAuthSharecapital = dataRow("authsharecapital")
                End If
                If dataRow("share_type").Equals(DBNull.Value) Then
                    iSharetype = 0
                Else
                    iSharetype = dataRow("share_type")
                End If
                If dataRow("othersharedesc").Equals(DBNull.Value) Then
                    sOtherDesc = ""
                Else
                    sOtherDesc = dataRow("othersharedesc")
                End If
                If dataRow("currency").Equals(DBNull.Value) Then
                    scurrency = ""
                Else
                    scurrency = dataRow("currency")
                End If
                If dataRow("votingrights").Equals(DBNull.Value) Then
                    Votingrights = ""
                Else
                    Votingrights = dataRow("votingrights")
                End If
                ' The share capital details are set on the dividend first, and setMemberAllocation
                ' is called after them.
                oDividend.setShareCapital(iId, ishareclass, dPAR, iAuthSharecapital, iSharetype, sOtherDesc, scurrency, Votingrights)
                oDividend.setMemberAllocation()
                fLstDividendsPaid.Add(oDividend)
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Counts rows in Dividends alone, without the CoShareCapital join used by setDividendsPaid, so
    ''' it can return True for a range whose dividends that loader would drop. On a query error it
    ''' returns False.
    ''' </summary>
    Public Function areThereAnyDividends(ByVal date1 As Date, ByVal date2 As Date) As Boolean
        Dim strBuilder As New StringBuilder
        strBuilder.Append("SELECT COUNT(refno) AS noDividends FROM Dividends ")
        strBuilder.Append("WHERE (paymentdate >= @date1 AND paymentdate <= @date2 ")
        strBuilder.Append("AND client_no = @compid)")
        Dim strQuery As String = strBuilder.ToString
        Dim pars(2) As DbParameter
        pars(0) = Dac.Parameter("@date1", date1)
        pars(1) = Dac.Parameter("@date2", date2)
        pars(2) = Dac.Parameter("@compid", fCompany.Refno)
        Dim iResult As Integer = 0
        Try
            iResult = Dac.ExecScalar(strQuery, pars)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        If iResult > 0 Then
            Return True
        Else
            Return False
        End If
    End Function

#End Region

#Region "Allotted Shares"

    ''' <summary>
    ''' Does not query the database itself; it asks the stored company for each share class's
    ''' allocations and keeps those dated within the inclusive range. Entries with no date are
    ''' skipped. The dictionary is rebuilt on each call.
    ''' </summary>
    Public Sub setAllottedShares(ByVal date1 As Date, ByVal date2 As Date)


        Dim lstShares As New List(Of ClsShareAllocated.ShareAllotted)
        Dim lstSharesTemp As List(Of ClsShareAllocated.ShareAllotted)
        Dim sharename As ClsShareList.ShareClass
        fDicShareDetails = New Dictionary(Of ClsShareList.ShareClass, List(Of ClsShareAllocated.ShareAllotted))

        ' Dictionary.Add throws if fCompany.Shares holds the same share class twice.
        For Each item In fCompany.Shares
            sharename = item
            lstShares = fCompany.getShareAllocation(sharename)
            lstSharesTemp = New List(Of ClsShareAllocated.ShareAllotted)
            For Each shareTemp As ClsShareAllocated.ShareAllotted In lstShares
                If Not shareTemp.isDateAllocatedNull Then
                    If shareTemp.DateAllocated >= date1 Then
                        If shareTemp.DateAllocated <= date2 Then
                            lstSharesTemp.Add(shareTemp)
                        End If

                    End If
                End If
            Next
            ' Added even when lstSharesTemp is empty, so every share class in the company appears
            ' as a key.
            fDicShareDetails.Add(sharename, lstSharesTemp)


        Next

    End Sub

    ''' <summary>
    ''' Counts CoShareAllotment rows with method = 0, while areThereAnyTransferredShares counts
    ''' method = 1 in the same table. As with the other checks, an error returns False.
    ''' </summary>
    Public Function areThereAnyAllottedShares(ByVal date1 As Date, ByVal date2 As Date) As Boolean
        Dim strBuilder As New StringBuilder
        strBuilder.Append("SELECT COUNT(ref_no) AS noSharesAllotted FROM CoShareAllotment ")
        strBuilder.Append("WHERE (dateallocated >= @date1 AND dateallocated <= @date2 ")
        strBuilder.Append("AND client_no = @compid AND method = 0)")
        Dim strQuery As String = strBuilder.ToString
        Dim pars(2) As DbParameter
        pars(0) = Dac.Parameter("@date1", date1)
        pars(1) = Dac.Parameter("@date2", date2)
        pars(2) = Dac.Parameter("@compid", fCompany.Refno)
        Dim iResult As Integer = 0
        Try
            iResult = Dac.ExecScalar(strQuery, pars)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        If iResult > 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    'Share transfers
    Public Sub setShareTransfers(ByVal date1 As Object, ByVal date2 As Object)
        ' Rebuilt on every call. Both dates are declared As Object, so the DateAllocated
        ' comparisons below are resolved at run time against whatever values are passed in.
        fDicShareTransfers = New Dictionary(Of ClsShareList.ShareClass, List(Of ClsShareAllocated.ShareAllotted))
        Dim lstShares As List(Of ClsShareAllocated.ShareAllotted)
        Dim lstSharesTemp As List(Of ClsShareAllocated.ShareAllotted)
        Dim oShareName As ClsShareList.ShareClass
        For Each item In fCompany.Shares
            oShareName = item
            lstShares = fCompany.getShareTransfers(oShareName)
            lstSharesTemp = New List(Of ClsShareAllocated.ShareAllotted)
            For Each sharetransfer As ClsShareAllocated.ShareAllotted In lstShares
                ' An entry is kept only when it has a date, the date falls in the inclusive range,
                ' and bFrom is True; all other transfer entries are left out.
                If Not sharetransfer.isDateAllocatedNull Then
                    If sharetransfer.DateAllocated >= date1 Then
                        If sharetransfer.DateAllocated <= date2 Then
                            If sharetransfer.bFrom = True Then
                                Dim iTransferedTo As Long
                                iTransferedTo = sharetransfer.MemberNo
                                ' Swaps the two member numbers on the entry object itself before
                                ' it is stored. For example, MemberNo 12 with lLinkMemberNo 34
                                ' becomes MemberNo 34 with lLinkMemberNo 12.
                                sharetransfer.MemberNo = sharetransfer.lLinkMemberNo
                                sharetransfer.lLinkMemberNo = iTransferedTo

                                lstSharesTemp.Add(sharetransfer)

                            End If


                        End If

                    End If
                End If
            Next
            ' As with allotments, every share class gets a key, even when no transfer falls in
            ' range.
            fDicShareTransfers.Add(oShareName, lstSharesTemp)


        Next

    End Sub

    ''' <summary>
    ''' Uses the same inclusive range and company filter as the allotment check, but counts method =
    ''' 1 rows. It does not apply the bFrom test used by setShareTransfers, and it returns False on
    ''' error.
    ''' </summary>
    Public Function areThereAnyTransferredShares(ByVal date1 As Date, ByVal date2 As Date) As Boolean
        Dim strBuilder As New StringBuilder
        strBuilder.Append("SELECT COUNT(ref_no) AS noSharesTransferred FROM CoShareAllotment ")
        strBuilder.Append("WHERE (dateallocated >= @date1 AND dateallocated <= @date2 ")
        strBuilder.Append("AND client_no = @compid AND method = 1)")
        Dim strQuery As String = strBuilder.ToString
        Dim pars(2) As DbParameter
        pars(0) = Dac.Parameter("@date1", date1)
        pars(1) = Dac.Parameter("@date2", date2)
        pars(2) = Dac.Parameter("@compid", fCompany.Refno)
        Dim iResult As Integer = 0
        Try
            iResult = Dac.ExecScalar(strQuery, pars)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        If iResult > 0 Then
            Return True
        Else
            Return False
        End If
    End Function

#End Region

#Region "Officers Present"

    Public Sub setOfficersPresent(ByVal lstOfficers As List(Of Officer))
        ' Copies the references into a new list, so adding to or removing from the caller's list
        ' afterwards does not change this one. The Officer objects themselves are not copied, and
        ' a Nothing argument throws at the loop.
        fLstOfficersPresent = New List(Of Officer)
        For Each o As Officer In lstOfficers
            fLstOfficersPresent.Add(o)
        Next
    End Sub

#End Region

End Class
