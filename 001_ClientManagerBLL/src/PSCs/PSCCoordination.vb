' Turns the rows of a PSC table into grid objects. Each row is either a note about a person with
' significant control, or a plain statement whose text is copied across. Notes are filled out from
' a second query on the officer's stored contact details. GetExistingPSCAndStatementObjects drives
' the work: it reads up to five condition references per note, converts each positive one through
' clsConditionManager and the DataRow overload of GetPSConditionStatement, and puts a placeholder
' in for each other one. Built objects collect in the field lstPSCs, which each call resets and
' then returns. CompanyIdentification holds a corporate PSC's registration details and is filled
' once per contact row on the corporate path.
Imports System.Text
Imports ClientManager_BLL.vb
Namespace PSCs
Public Class PSCCoordination

    ''' <summary>
    ''' GetExistingPSCAndStatementObjects replaces this with a new list at the start of every call
    ''' and returns that same list, so a list returned by an earlier call is not changed by later
    ''' calls.
    ''' </summary>
    Dim lstPSCs As List(Of IGridPSCOrStatement)


    ''' <summary>
    ''' Builds one grid object per recognised row of tbl, in table order. Rows with PSCType
    ''' "PSCNote" become corporate or individual notes, and rows with "PSCStatement" become
    ''' statement details. Any other type is skipped, and so is a note whose officer has no rows in
    ''' the contact query.
    ''' </summary>
    Public Function GetExistingPSCAndStatementObjects(tbl As DataTable, lRef As Long) As List(Of IGridPSCOrStatement)
        ' Row counter used as RowIndex. It grows for every row, skipped ones included, so RowIndex
        ' is the position in tbl, not in the result: for rows [individual note, unknown type,
        ' statement] the two objects get RowIndex 0 and 2.
        Dim x As Integer = 0
        lstPSCs = New List(Of IGridPSCOrStatement)()
        Dim lstPSCNotes As List(Of IGridPSCOrStatement) = New List(Of IGridPSCOrStatement)()
        ' A Nothing or empty tbl goes straight to returning the fresh, empty list.
        If Not tbl Is Nothing AndAlso tbl.Rows.Count > 0 Then
            x = 0
            For Each rw As DataRow In tbl.Rows
                'Is A PSC? Your either an individual PSC or a corporate PSC.
                If rw("PSCType") = "PSCNote" Then
                    Dim ct1 As Integer = 0
                    Dim ct2 As Integer = 0
                    Dim ct3 As Integer = 0
                    Dim ct4 As Integer = 0
                    Dim ct5 As Integer = 0

                    ' A NULL condition becomes 0, which later selects the "DOES NOT APPLY"
                    ' placeholder; IIf evaluates both branches, which does no harm here because
                    ' reading a DBNull column value does not fail.
                    ct1 = IIf(IsDBNull(rw("PSCcondition1")), 0, rw("PSCcondition1"))
                    ct2 = IIf(IsDBNull(rw("PSCcondition2")), 0, rw("PSCcondition2"))
                    ct3 = IIf(IsDBNull(rw("PSCcondition3")), 0, rw("PSCcondition3"))
                    ct4 = IIf(IsDBNull(rw("PSCcondition4")), 0, rw("PSCcondition4"))
                    ct5 = IIf(IsDBNull(rw("PSCcondition5")), 0, rw("PSCcondition5"))

                    Dim conDets As PSCNatureOfControl = New PSCNatureOfControl()

                    ' "REG" later marks the service address as the registered office and "RES"
                    ' marks the residential address as the same as the service address; both
                    ' checks are made only on the individual path.
                    Dim offType As String = rw("officeraddresstype")

                    Dim sSQL As String

                    Dim officerRef As Long = 0
                    ' A missing or non-numeric officer reference leaves officerRef at 0, so the
                    ' query below then asks for clientno 0.
                    Long.TryParse(rw("officerrefno").ToString(), officerRef)

                    Dim sb As StringBuilder = New StringBuilder()
                    ' Joins the client store to its contact records on refno = clientno and
                    ' returns three numbered contact slots; the code below reads slot 1 as the
                    ' business or residential address and slot 3 as the service address, and
                    ' leaves slot 2 unread.
                    sb.Append("SELECT RegisteredNo, PlaceOfReg, LegalForm, GovLaw, [Type], Title, Forename, Surname, Name, Nationality, DateOfBirth, ")
                    sb.Append("[1Contact], [1Address1], [1Address2], [1Address3], [1Address4], [1Postcode], [1Telephone], [1Fax], [1Email], [1Salutation], [1Country], ")
                    sb.Append("[2Contact], [2Address1], [2Address2], [2Address3], [2Address4], [2Postcode], [2Telephone], [2Fax], [2Email], [2Salutation], [2Country], ")
                    sb.Append("[3Contact], [3Address1], [3Address2], [3Address3], [3Address4], [3Postcode], [3Telephone], [3Fax], [3Email], [3Salutation], [3Country] ")
                    sb.Append("FROM CLIENTSTORE cs INNER JOIN Contact co ON cs.refno = co.clientno ")
                    sb.Append("WHERE clientno = " & officerRef.ToString())

                    sSQL = sb.ToString()
                    sb.Clear()
                    ' A NULL IsCorporation counts as False, so such a row is built as an
                    ' individual note.
                    Dim isCorp As Boolean = IIf(IsDBNull(rw("IsCorporation")), False, rw("isCorporation"))
                    If isCorp = True Then
                        Dim psCorp As PSCCorporateNote = New PSCCorporateNote()
                        ' Appointment and resignation dates map to notification and cessation
                        ' dates, and the Has flags are set only when the column holds a value.
                        If Not IsDBNull(rw("DateAppointed")) Then
                            psCorp.HasNotificationDate = True
                            psCorp.NotificationDate = rw("DateAppointed")
                        End If
                        If Not IsDBNull(rw("DateResigned")) Then
                            psCorp.HasCessationDate = True
                            psCorp.CessationDate = rw("DateResigned")
                        End If
                        psCorp.RowIndex = x
                        ' All five condition values, zero or not, are passed on by their position,
                        ' 1 to 5.
                        psCorp.SetControlItemToList(1, ct1)
                        psCorp.SetControlItemToList(2, ct2)
                        psCorp.SetControlItemToList(3, ct3)
                        psCorp.SetControlItemToList(4, ct4)
                        psCorp.SetControlItemToList(5, ct5)


                        Dim tblCorp As DataTable = Nothing
                        Try
                            tblCorp = DAC_DAL.Dac.ExecDataReader(sSQL, False)


                            ' With no contact rows, nothing is added for this PSC, but x still
                            ' advances.
                            If Not tblCorp Is Nothing AndAlso tblCorp.Rows.Count > 0 Then
                                Dim corpId As CompanyIdentification = New CompanyIdentification()
                                Dim corpAddr As CompanyAddress = New CompanyAddress()
                                ' The corporate name comes from the PSC row's personname, not from
                                ' the contact query.
                                psCorp.CorporateName = rw("personname")

                                ' Each contact row sets the address and identification again, so
                                ' when several rows come back the calls made for the last row are
                                ' the last ones; the same corpAddr object is passed on every pass.
                                For Each rwCorp As DataRow In tblCorp.Rows

                                    corpAddr.Premise = IIf(IsDBNull(rwCorp("1Address1")), "", rwCorp("1Address1"))
                                    corpAddr.Street = IIf(IsDBNull(rwCorp("1Address2")), "", rwCorp("1Address2"))
                                    corpAddr.Town = IIf(IsDBNull(rwCorp("1Address3")), "", rwCorp("1Address3"))
                                    corpAddr.County = IIf(IsDBNull(rwCorp("1Address4")), "", rwCorp("1Address4"))
                                    corpAddr.Postcode = IIf(IsDBNull(rwCorp("1Postcode")), "", rwCorp("1Postcode"))
                                    corpAddr.Country = IIf(IsDBNull(rwCorp("1Country")), "", rwCorp("1Country"))
                                    psCorp.SetBusinessAddress(corpAddr)

                                    ' A new identification object on every pass, so values from an
                                    ' earlier contact row never carry into the one passed on this
                                    ' pass.
                                    corpId = New CompanyIdentification()
                                    corpId.RegisteredNo = IIf(IsDBNull(rwCorp("registeredno")), "", rwCorp("registeredno"))
                                    corpId.LawGoverned = IIf(IsDBNull(rwCorp("GovLaw")), "", rwCorp("Govlaw"))
                                    corpId.LegalForm = IIf(IsDBNull(rwCorp("legalform")), "", rwCorp("legalform"))
                                    corpId.PlaceRegistered = IIf(IsDBNull(rwCorp("placeofreg")), "", rwCorp("placeofreg"))

                                    psCorp.SetCorporateId(corpId)

                                Next
                                ' Each of the five conditions adds exactly one entry, in order 1
                                ' to 5. A positive value is looked up by its reference number and
                                ' mapped; zero or a negative value gets a placeholder carrying the
                                ' condition number. So conditions 12, NULL, 0, 7, NULL give
                                ' looked-up entries at positions 1 and 4 and placeholders at 2, 3
                                ' and 5.
                                If ct1 > 0 Then
                                    Dim rwCon As DataRow
                                    ' The lookup takes the raw column value rather than ct1; it
                                    ' runs only when ct1 is positive, so the column is not NULL
                                    ' here.
                                    rwCon = clsConditionManager.GetStatementByRefNo(rw("PSCCondition1"))
                                    conDets = GetPSConditionStatement(rwCon)
                                    psCorp.NatureOfControls.Add(conDets)
                                Else
                                    conDets = New PSCNatureOfControl(1, "DOES NOT APPLY")
                                    psCorp.NatureOfControls.Add(conDets)
                                End If
                                If ct2 > 0 Then
                                    Dim rwCon As DataRow
                                    rwCon = clsConditionManager.GetStatementByRefNo(rw("PSCCondition2"))
                                    conDets = GetPSConditionStatement(rwCon)
                                    psCorp.NatureOfControls.Add(conDets)
                                Else
                                    conDets = New PSCNatureOfControl(2, "DOES NOT APPLY")
                                    psCorp.NatureOfControls.Add(conDets)
                                End If
                                If ct3 > 0 Then
                                    Dim rwCon As DataRow
                                    rwCon = clsConditionManager.GetStatementByRefNo(rw("PSCCondition3"))
                                    conDets = GetPSConditionStatement(rwCon)
                                    psCorp.NatureOfControls.Add(conDets)
                                Else
                                    conDets = New PSCNatureOfControl(3, "DOES NOT APPLY")
                                    psCorp.NatureOfControls.Add(conDets)
                                End If
                                If ct4 > 0 Then
                                    Dim rwCon As DataRow
                                    rwCon = clsConditionManager.GetStatementByRefNo(rw("PSCCondition4"))
                                    conDets = GetPSConditionStatement(rwCon)
                                    psCorp.NatureOfControls.Add(conDets)
                                Else
                                    conDets = New PSCNatureOfControl(4, "DOES NOT APPLY")
                                    psCorp.NatureOfControls.Add(conDets)
                                End If
                                If ct5 > 0 Then
                                    Dim rwCon As DataRow
                                    rwCon = clsConditionManager.GetStatementByRefNo(rw("PSCCondition5"))
                                    conDets = GetPSConditionStatement(rwCon)
                                    psCorp.NatureOfControls.Add(conDets)
                                Else
                                    conDets = New PSCNatureOfControl(5, "DOES NOT APPLY")
                                    psCorp.NatureOfControls.Add(conDets)
                                End If
                                ' The PSC is added only after all five condition entries are
                                ' built, so a failed lookup leaves it out of the list.
                                lstPSCs.Add(psCorp)

                            End If
                        Catch ex As Exception
                            ' Any failure in the query or in the condition lookups ends the whole
                            ' call, and the PSCs already built stay in lstPSCs.
                            Throw ex
                        End Try
                    Else

                        ' Individual path: the same dates and conditions as the corporate path,
                        ' plus person details and two addresses from the contact query.
                        Dim psNote As PSCIndividualNote = New PSCIndividualNote()
                        If Not IsDBNull(rw("DateAppointed")) Then
                            psNote.HasNotificationDate = True
                            psNote.NotificationDate = rw("DateAppointed")
                        End If
                        If Not IsDBNull(rw("DateResigned")) Then
                            psNote.HasCessationDate = True
                            psNote.CessationDate = rw("DateResigned")
                        End If

                        psNote.RowIndex = x
                        psNote.SetControlItemToList(1, ct1)
                        psNote.SetControlItemToList(2, ct2)
                        psNote.SetControlItemToList(3, ct3)
                        psNote.SetControlItemToList(4, ct4)
                        psNote.SetControlItemToList(5, ct5)


                        Dim tblPers As DataTable
                        Try
                            tblPers = DAC_DAL.Dac.ExecDataReader(sSQL, False)
                            If Not tblPers Is Nothing AndAlso tblPers.Rows.Count > 0 Then
                                ' One service address object is created per PSC and assigned again
                                ' on every contact row; FormName is always "PSC".
                                Dim sPrem As ServiceAddress = New ServiceAddress()
                                sPrem.FormName = "PSC"

                                Dim ad As Address = New Address()

                                For Each rwAddr As DataRow In tblPers.Rows

                                    ' Any address type other than "REG", "RES" included, clears
                                    ' this flag.
                                    If offType = "REG" Then
                                        sPrem.SameAsRegisteredOffice = True
                                    Else
                                        sPrem.SameAsRegisteredOffice = False

                                    End If

                                    ' The service address comes from contact slot 3; NULL parts
                                    ' become empty strings.
                                    sPrem.Premise = IIf(IsDBNull(rwAddr("3Address1")), "", rwAddr("3Address1"))
                                    sPrem.Street = IIf(IsDBNull(rwAddr("3Address2")), "", rwAddr("3Address2"))
                                    sPrem.Town = IIf(IsDBNull(rwAddr("3Address3")), "", rwAddr("3Address3"))
                                    sPrem.County = IIf(IsDBNull(rwAddr("3Address4")), "", rwAddr("3Address4"))
                                    sPrem.Postcode = IIf(IsDBNull(rwAddr("3Postcode")), "", rwAddr("3Postcode"))
                                    sPrem.Country = IIf(IsDBNull(rwAddr("3Country")), "", rwAddr("3Country"))


                                    psNote.ServiceAddress = sPrem

                                    Dim resAddr As ResidentialAddress = New ResidentialAddress()
                                    ' The residential address comes from contact slot 1, the same
                                    ' slot the corporate path uses for the business address.
                                    resAddr.Premise = IIf(IsDBNull(rwAddr("1Address1")), "", rwAddr("1Address1"))
                                    resAddr.Street = IIf(IsDBNull(rwAddr("1Address2")), "", rwAddr("1Address2"))
                                    resAddr.Town = IIf(IsDBNull(rwAddr("1Address3")), "", rwAddr("1Address3"))
                                    resAddr.County = IIf(IsDBNull(rwAddr("1Address4")), "", rwAddr("1Address4"))
                                    resAddr.Postcode = IIf(IsDBNull(rwAddr("1Postcode")), "", rwAddr("1Postcode"))
                                    resAddr.Country = IIf(IsDBNull(rwAddr("1Country")), "", rwAddr("1Country"))
                                    ' Only "RES" sets this flag; "REG" and every other type leave
                                    ' it False.
                                    If offType = "RES" Then
                                        resAddr.SameAsServiceAddress = True
                                    Else
                                        resAddr.SameAsServiceAddress = False

                                    End If

                                    psNote.ResidentialAddress = resAddr

                                    Dim psPers As Person = New Person()
                                    psPers.Title = IIf(IsDBNull(rwAddr("title")), "", rwAddr("title"))
                                    psPers.Forename = IIf(IsDBNull(rwAddr("forename")), "", rwAddr("forename"))
                                    psPers.Surname = IIf(IsDBNull(rwAddr("surname")), "", rwAddr("surname"))
                                    psPers.Nationality = IIf(IsDBNull(rwAddr("nationality")), "", rwAddr("nationality"))
                                    ' HasDOB tells callers whether DOB holds a real date; DOB is
                                    ' assigned only when the column is not NULL.
                                    If IsDBNull(rwAddr("DateOfBirth")) Then
                                        psPers.HasDOB = False
                                    Else
                                        psPers.HasDOB = True
                                        ' Convert.ToDateTime accepts a DateTime column value or a
                                        ' date string it can parse.
                                        psPers.DOB = Convert.ToDateTime(rwAddr("DateOfBirth"))
                                    End If
                                    psNote.Person = psPers

                                Next
                                ' Condition handling matches the corporate path: one entry per
                                ' condition in order 1 to 5, looked up when positive, a
                                ' placeholder otherwise.
                                If ct1 > 0 Then
                                    Dim rwCon As DataRow
                                    rwCon = clsConditionManager.GetStatementByRefNo(rw("PSCCondition1"))
                                    conDets = GetPSConditionStatement(rwCon)
                                    psNote.NatureOfControls.Add(conDets)
                                Else
                                    conDets = New PSCNatureOfControl(1, "DOES NOT APPLY")
                                    psNote.NatureOfControls.Add(conDets)
                                End If
                                If ct2 > 0 Then
                                    Dim rwCon As DataRow
                                    rwCon = clsConditionManager.GetStatementByRefNo(rw("PSCCondition2"))
                                    conDets = GetPSConditionStatement(rwCon)
                                    psNote.NatureOfControls.Add(conDets)
                                Else
                                    conDets = New PSCNatureOfControl(2, "DOES NOT APPLY")
                                    psNote.NatureOfControls.Add(conDets)
                                End If
                                If ct3 > 0 Then
                                    Dim rwCon As DataRow
                                    rwCon = clsConditionManager.GetStatementByRefNo(rw("PSCCondition3"))
                                    conDets = GetPSConditionStatement(rwCon)
                                    psNote.NatureOfControls.Add(conDets)
                                Else
                                    ' For individuals, the placeholder text for conditions 3 to 5
                                    ' is "DOES NOT APPLY", as for conditions 1 and 2 and all
                                    ' corporate conditions.
                                    conDets = New PSCNatureOfControl(3, "DOES NOT APPLY")
                                    psNote.NatureOfControls.Add(conDets)
                                End If
                                If ct4 > 0 Then
                                    Dim rwCon As DataRow
                                    rwCon = clsConditionManager.GetStatementByRefNo(rw("PSCCondition4"))
                                    conDets = GetPSConditionStatement(rwCon)
                                    psNote.NatureOfControls.Add(conDets)
                                Else
                                    conDets = New PSCNatureOfControl(4, "DOES NOT APPLY")
                                    psNote.NatureOfControls.Add(conDets)
                                End If
                                If ct5 > 0 Then
                                    Dim rwCon As DataRow
                                    rwCon = clsConditionManager.GetStatementByRefNo(rw("PSCCondition5"))
                                    conDets = GetPSConditionStatement(rwCon)
                                    psNote.NatureOfControls.Add(conDets)
                                Else
                                    conDets = New PSCNatureOfControl(5, "DOES NOT APPLY")
                                    psNote.NatureOfControls.Add(conDets)
                                End If
                                ' Added only once the person, both addresses and all five
                                ' conditions are in place.
                                lstPSCs.Add(psNote)

                            End If
                        Catch ex As Exception
                            Throw ex
                        End Try
                    End If
                ElseIf rw("PSCType") = "PSCStatement" Then

                    ' For statement rows the personname column holds the statement text; no query
                    ' runs and no conditions are read.
                    Dim statDets As PSCStatementDetail = New PSCStatementDetail()
                    statDets.RowIndex = x
                    statDets.Statement = rw("personname")
                    lstPSCs.Add(statDets)

                End If

                ' Advanced for every row, whatever its type or outcome, which keeps RowIndex
                ' aligned with tbl.
                x += 1
            Next
        End If
        Return lstPSCs

    End Function

    ''' <summary>
    ''' Copies the condition and statement ordinals, the reference number and the short XML
    ''' statement from one condition row. rw must hold all four columns, and any failure, a Nothing
    ''' row included, is rethrown to the caller.
    ''' </summary>
    Public Function GetPSConditionStatement(ByVal rw As DataRow) As PSCNatureOfControl
        Dim conDets As PSCNatureOfControl
        Try
            conDets = New PSCNatureOfControl()
            conDets.ConditionOrdinal = rw("conditionordinal")
            conDets.StatementOrdinal = rw("statementordinal")
            conDets.Refno = rw("refno")
            conDets.XMLStatement = rw("xmlshortstatement")
        Catch ex As Exception
            Throw ex
        End Try
        Return conDets

    End Function

    ''' <summary>
    ''' Runs sSQL and maps each returned row in the same way as the DataRow overload. Each row
    ''' replaces the previous object, so with several rows only the last is returned, and with no
    ''' rows the result is Nothing.
    ''' </summary>
    Public Function GetPSConditionStatement(ByVal sSQL As String) As PSCNatureOfControl
        Dim tbl As DataTable
        Dim conDet As PSCNatureOfControl
        Try
            tbl = DAC_DAL.Dac.ExecDataReader(sSQL, False)
            For Each rw As DataRow In tbl.Rows
                conDet = New PSCNatureOfControl()
                conDet.ConditionOrdinal = rw("conditionordinal")
                conDet.StatementOrdinal = rw("statementordinal")
                conDet.Refno = rw("refno")
                conDet.XMLStatement = rw("xmlshortstatement")

            Next
        Catch ex As Exception
            Throw ex
        End Try

        Return conDet

    End Function
End Class

''' <summary>
''' This class holds the identification details of a corporate PSC.
''' </summary>
Public Class CompanyIdentification

    Private _PlaceRegistered As String
    Private _RegisteredNo As String
    Private _LawGoverned As String
    Private _LegalForm As String
    ''' <summary>
    ''' Not assigned anywhere in this file, so objects built by PSCCoordination keep False here.
    ''' </summary>
    Private _CountryOrState As Boolean

    Sub New()

    End Sub

    Public Property PlaceRegistered() As String
        Get
            Return _PlaceRegistered
        End Get
        Set(ByVal value As String)
            _PlaceRegistered = value
        End Set
    End Property

    Public Property RegisteredNo() As String
        Get
            Return _RegisteredNo
        End Get
        Set(ByVal value As String)
            _RegisteredNo = value
        End Set
    End Property

    Public Property LawGoverned() As String
        Get
            Return _LawGoverned
        End Get
        Set(ByVal value As String)
            _LawGoverned = value
        End Set
    End Property

    Public Property LegalForm() As String
        Get
            Return _LegalForm
        End Get
        Set(ByVal value As String)
            _LegalForm = value
        End Set
    End Property

    Public Property CountryOrState() As Boolean
        Get
            Return _CountryOrState
        End Get
        Set(ByVal value As Boolean)
            _CountryOrState = value
        End Set
    End Property

    ''' <summary>
    ''' Returns a fixed type label rather than any of the stored values.
    ''' </summary>
    Public Overrides Function ToString() As String
        Return "PSCCompanyIdentification"
    End Function

End Class
End Namespace
