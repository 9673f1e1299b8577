' Holds share allotment records and share class data, and moves share class rows between the
' CoShareCapital table and ClsShareList.ShareClass objects through shared data-access helpers such
' as ExecReader, ExecDataTable and ExecNonQueryParam. ShareAllotted is mostly a property bag, but
' its two name properties query clientstore every time they are read. clsShareData keeps one share
' class in private fields, filled either through properties or through setShareCapital, and its
' methods read, update, insert and delete CoShareCapital rows. Reads build SQL by formatting a
' numeric id into the text, while update and insert bind values through named parameters. Failures
' are rethrown to the caller rather than handled here.
Imports DAC_DAL.Dac
''' <summary>
''' The outer class only wraps ShareAllotted, so callers name it as ClsShareAllocated.ShareAllotted.
''' </summary>
Public Class ClsShareAllocated
 

    ''' <summary>
    ''' One share allotment to a member. Amounts are Double and counts are Long, and nothing here
    ''' checks that TotalPaid stays within TotalPayable.
    ''' </summary>
    Public Class ShareAllotted
        Private _Refno As Long
        Private _lType As Long
        Private _CLientNo As Long
        Private _MemberNo As Long
        Private _NumberofShares As Long
        Private _AmountPayable As Double
        Private _TotalPayable As Double
        Private _TotalPaid As Double
        Private _TReference As String
        ''' <summary>
        ''' Unset Date fields stay at Date.MinValue, which the isDateAllocatedNull and
        ''' isDatePaidNull getters treat as "no date".
        ''' </summary>
        Private _DateAllocated As Date
        Private _DatePaid As Date
        Private _lMethod As Short
        Private _lLinkRefno As Long
        Private _bfrom As Boolean
        Private _lLinkMemberNo As Long
        Private _isDateAllocatedNull As Boolean
        Private _isDatePaidNull As Boolean
        Private _MemberName As String
        Private _Officer_No As Long
        Private _Joint As Boolean

        ''' <summary>
        ''' The brought-forward date has its own stored null flag, which is kept apart from the date
        ''' value.
        ''' </summary>
        Private _BfwdAllocated As Date
        Private _isBfwdAllocatedNull As Boolean
        Property Refno() As Long
            Get
                Return _Refno
            End Get
            Set(ByVal value As Long)
                _Refno = value
            End Set
        End Property
        Property ltype() As Long
            Get
                Return _lType
            End Get
            Set(ByVal value As Long)
                _lType = value
            End Set
        End Property
        Property MemberNo() As Long
            Get
                Return _MemberNo
            End Get
            Set(ByVal value As Long)
                _MemberNo = value
            End Set
        End Property
        Property TotalPaid() As Double
            Get
                Return _TotalPaid
            End Get
            Set(ByVal value As Double)
                _TotalPaid = value
            End Set
        End Property
        Property AmountPayable() As Double
            Get
                Return _AmountPayable
            End Get
            Set(ByVal value As Double)
                _AmountPayable = value
            End Set
        End Property
        Property DateAllocated() As Date
            Get
                Return _DateAllocated
            End Get
            Set(ByVal value As Date)
                _DateAllocated = value
            End Set
        End Property


        Property DatePaid() As Date
            Get

                Return _DatePaid

            End Get
            Set(ByVal value As Date)
                _DatePaid = value
            End Set
        End Property
        Property NumberofShares() As Long
            Get
                Return _NumberofShares
            End Get
            Set(ByVal value As Long)
                _NumberofShares = value
            End Set
        End Property
        Property TReference() As String
            Get
                Return _TReference
            End Get
            Set(ByVal value As String)
                _TReference = value
            End Set
        End Property
        Property ClientNo() As Long
            Get
                Return _CLientNo
            End Get
            Set(ByVal value As Long)
                _CLientNo = value
            End Set
        End Property

        Property TotalPayable() As Double
            Get
                Return _TotalPayable
            End Get
            Set(ByVal value As Double)
                _TotalPayable = value
            End Set
        End Property
        Property lMethod() As Short
            Get
                Return _lMethod
            End Get
            Set(ByVal value As Short)
                _lMethod = value
            End Set
        End Property
        Property lLinkRefno() As Long
            Get
                Return _lLinkRefno
            End Get
            Set(ByVal value As Long)
                _lLinkRefno = value
            End Set
        End Property
        Property bFrom() As Boolean
            Get
                Return _bfrom
            End Get
            Set(ByVal value As Boolean)
                _bfrom = value
            End Set
        End Property
        Property lLinkMemberNo() As Long
            Get
                Return _lLinkMemberNo
            End Get
            Set(ByVal value As Long)
                _lLinkMemberNo = value
            End Set
        End Property
        ''' <summary>
        ''' The getter recomputes the flag from DateAllocated on every read, so a value passed to
        ''' the setter is overwritten at the next read. For example, setting True while
        ''' DateAllocated holds a real date still reads back False.
        ''' </summary>
        Property isDateAllocatedNull() As Boolean
            Get
                If (DateAllocated <> Date.MinValue) Then
                    _isDateAllocatedNull = False
                Else
                    _isDateAllocatedNull = True
                End If
                Return _isDateAllocatedNull
            End Get
            Set(ByVal value As Boolean)
                _isDateAllocatedNull = value
            End Set
        End Property
        ''' <summary>
        ''' Works like isDateAllocatedNull: DatePaid left at Date.MinValue reads as True, and any
        ''' other date reads as False.
        ''' </summary>
        Property isDatePaidNull() As Boolean

            Get
                If (DatePaid <> Date.MinValue) Then
                    _isDatePaidNull = False
                Else
                    _isDatePaidNull = True
                End If
                Return _isDatePaidNull

            End Get
            Set(ByVal value As Boolean)
                _isDatePaidNull = value
            End Set
        End Property

        ''' <summary>
        ''' Looks up the member's name in clientstore on every read, so each access costs one query
        ''' and reflects the current table contents.
        ''' </summary>
        ReadOnly Property MemberName() As String
            Get
                Dim dr As IDataReader

                Dim names As String

                ' _MemberNo is a Long formatted into the SQL text, so only digits and a sign can
                ' reach the statement.
                dr = ExecReader(String.Format("SELECT name FROM clientstore WHERE refno = {0}", _MemberNo))


                ' If several rows match, the last one read wins. If none match, names is never
                ' assigned and the property returns Nothing, not an empty string.
                While dr.Read
                  
                    ' A NULL name gives an empty string, not Nothing.
                    If Not IsDBNull(dr.Item("name")) Then
                        names = dr.Item("name")
                    Else
                        names = ""
                    End If
                End While
                dr.Close()
                Return names

            End Get

        End Property
        Property Officer_No() As Long
            Get
                Return _Officer_No
            End Get
            Set(ByVal value As Long)
                _Officer_No = value
            End Set
        End Property
        Property JointShareHolding() As Boolean
            Get

                Return _Joint

            End Get
            Set(ByVal value As Boolean)
                _Joint = value
            End Set
        End Property
        ''' <summary>
        ''' Same lookup as MemberName, but for the linked member in _lLinkMemberNo. It starts from
        ''' an empty string, so a missing row returns "" instead of Nothing.
        ''' </summary>
        ReadOnly Property ToMemberName() As String

            Get
                Dim dr As IDataReader
                Dim sToMemberName As String = ""


                dr = ExecReader(String.Format("SELECT name FROM clientstore WHERE refno = {0}", _lLinkMemberNo))


                While dr.Read

                    If Not IsDBNull(dr.Item("name")) Then
                        sToMemberName = dr.Item("name")
                    Else
                        sToMemberName = ""
                    End If
                End While
                dr.Close()
                Return sToMemberName
            End Get

        End Property
        Property BroughtForwardAllocatedDate() As Date
            Get

                Return _BfwdAllocated
            End Get

            Set(ByVal value As Date)
                _BfwdAllocated = value
            End Set
        End Property
        ''' <summary>
        ''' Unlike the other two null flags, this one returns exactly what was last set and is not
        ''' derived from BroughtForwardAllocatedDate.
        ''' </summary>
        Property isBroughtForwardAllocatedDateNull() As Boolean
            Get
                Return _isBfwdAllocatedNull
            End Get
            Set(ByVal value As Boolean)
                _isBfwdAllocatedNull = value
            End Set
        End Property
    End Class

End Class

''' <summary>
''' Holds one share capital class, the type of share a client can issue, and provides the
''' CoShareCapital read, write and delete operations. The CRUD methods work on
''' ClsShareList.ShareClass objects, not on this class's own fields.
''' </summary>
Public Class clsShareData

    'Required to hold Share Capital Data
    Private fRefno As Long
    ''' <summary>
    ''' The string and numeric fields start as "" and 0, so getters on a fresh instance never return
    ''' Nothing.
    ''' </summary>
    Private fClass As String = ""
    Private fNominalValue As Decimal = 0
    Private fAutherizedShares As Long = 0
    Private fShareType As Integer = 0
    Private fDesc As String = ""
    Private fCurrency As String = ""
    Private fVoting As String = ""

    Property Refno() As Long
        Get
            Return fRefno
        End Get
        Set(ByVal value As Long)
            fRefno = value
        End Set
    End Property

    Property ShareClass() As String
        Get
            Return fClass
        End Get
        Set(ByVal value As String)
            fClass = value
        End Set
    End Property

    Property NominalShareValue() As Decimal
        Get
            Return fNominalValue
        End Get
        Set(ByVal value As Decimal)
            fNominalValue = value
        End Set
    End Property

    Property AutherizedShares() As Long
        Get
            Return fAutherizedShares
        End Get
        Set(ByVal value As Long)
            fAutherizedShares = value
        End Set
    End Property

    Property ShareType() As Integer
        Get
            Return fShareType
        End Get
        Set(ByVal value As Integer)
            fShareType = value
        End Set
    End Property

    Property Description() As String
        Get
            Return fDesc
        End Get
        Set(ByVal value As String)
            fDesc = value
        End Set
    End Property

    ''' <summary>
    ''' The getter translates a stored ISO code into a symbol, while the setter stores the raw code.
    ''' As a result, setting "USD" reads back as "$", and any other code, such as "JPY", is returned
    ''' unchanged.
    ''' </summary>
    Property Currency() As String
        Get
            ' Case Is = compares exactly under the default binary comparison, so a lowercase code
            ' like "gbp" falls through to Case Else.
            Select Case fCurrency
                Case Is = "GBP"
                    ' Chr converts through the current ANSI code page, so 163 and 128 give the
                    ' pound and euro signs only on code pages such as Windows-1252.
                    Currency = Chr(163)
                Case Is = "USD"
                    Currency = Chr(36)
                Case Is = "EUR"
                    Currency = Chr(128)
                Case Else
                    Currency = fCurrency
            End Select

        End Get
        Set(ByVal value As String)
            fCurrency = value
        End Set
    End Property

    Property Voting() As String
        Get
            Return fVoting
        End Get
        Set(ByVal value As String)
            fVoting = value
        End Set
    End Property

    ''' <summary>
    ''' Sets every field in one call without validation. Each argument replaces the matching field,
    ''' and the currency stays as a raw code until Currency is read.
    ''' </summary>
    Public Sub setShareCapital(ByVal lRefno As Long _
                            , ByVal sClass As String _
                            , ByVal dNominalValue As Decimal _
                            , ByVal lAuthorisedShares As Long _
                            , ByVal iShareType As Integer _
                            , ByVal sDesc As String _
                            , ByVal sCurrency As String, ByVal sVoting As String)

        fRefno = lRefno
        fClass = sClass
        fNominalValue = dNominalValue
        fAutherizedShares = lAuthorisedShares
        fShareType = iShareType
        fDesc = sDesc
        fCurrency = sCurrency
        fVoting = sVoting

    End Sub

    ''' <summary>
    ''' Returns one row per allotment of the given share class. CoShareAllotment.TypeofShare joins
    ''' to CoShareCapital.ref_no, and Member_no joins to CLIENTSTORE.Refno to supply the holder's
    ''' name.
    ''' </summary>
    Public Function GetAllAllotedRecords(ByVal lRefno As Long) As DataTable
        Dim dtData As DataTable = Nothing

        ' Because the error is rethrown, the Nothing assigned in the catch is never returned.
        Try
            dtData = ExecDataTable( _
                             "SELECT CoShareAllotment.DateAllocated, CLIENTSTORE.Name, CoShareCapital.client_no, CoShareAllotment.NumberofShares, CoShareAllotment.AmountPayable, CoShareAllotment.TotalPayable, CoShareAllotment.TotalPaid" & _
                             String.Format(" FROM (CoShareCapital INNER JOIN CoShareAllotment ON CoShareCapital.ref_no = CoShareAllotment.TypeofShare) INNER JOIN CLIENTSTORE ON CoShareAllotment.Member_no = CLIENTSTORE.Refno where CoShareCapital.Ref_no = {0}", lRefno))

        Catch ex As Exception
            dtData = Nothing
            Throw
        End Try

        Return dtData
    End Function

    ''' <summary>
    ''' Collects every share class for a client, turning each row through ConvertRowtoclass. With no
    ''' matching rows it returns an empty list, not Nothing.
    ''' </summary>
    Public Function GetShareCapitalDetailsByClient(ByVal lRefno As Long) As List(Of ClsShareList.ShareClass)

        Dim oList As New List(Of ClsShareList.ShareClass)
        Try
            Dim dTable As DataTable = ExecDataTable(String.Format("SELECT * FROM [coShareCapital] WHERE [client_no] = {0}", lRefno))

            If dTable IsNot Nothing AndAlso dTable.Rows.Count > 0 Then
                For Each drow As DataRow In dTable.Rows
                    oList.Add(ConvertRowtoclass(drow))
                Next
            End If

        Catch ex As Exception
            Throw
        End Try

        Return oList

    End Function

    ''' <summary>
    ''' Returns the share class with the given Ref_No, or Nothing when no row matches.
    ''' </summary>
    Public Function GetShareCapitalDetailsByRefno(ByVal lRefno As Long) As ClsShareList.ShareClass

        Dim [cDate] As ClsShareList.ShareClass = Nothing

        Try
            Dim dRow As DataRow = ExecuteFirstDataRow(String.Format("SELECT * FROM [coShareCapital] WHERE [Ref_No] = {0}", lRefno), Nothing)

            If dRow IsNot Nothing Then
                [cDate] = ConvertRowtoclass(dRow)
            End If

        Catch ex As Exception
            [cDate] = Nothing
            ' Throw ex restarts the exception's stack trace at this line, whereas the bare Throw
            ' used elsewhere keeps the original trace.
            Throw ex
        End Try

        Return [cDate]

    End Function

    ''' <summary>
    ''' Maps one CoShareCapital row to a ShareClass. NULL optional columns become 0 or "", and a
    ''' NULL Currency becomes "GBP". ref_no and Client_No are copied without a DBNull check, so a
    ''' NULL in either raises a conversion error during the assignment.
    ''' </summary>
    Private Function ConvertRowtoclass(ByVal drow As DataRow) As ClsShareList.ShareClass
        Dim ReturnData As New ClsShareList.ShareClass
        ReturnData.Refno = drow("ref_no")

        If IsDBNull(drow("NominalValue")) Then
            ReturnData.NominalValue = 0
        Else
            ReturnData.NominalValue = drow("NominalValue")
        End If

        If IsDBNull(drow("Share_Type")) Then
            ReturnData.ShareType = 0
        Else
            ReturnData.ShareType = drow("Share_Type")
        End If

        If IsDBNull(drow("VotingRights")) Then
            ReturnData.Voting = ""
        Else
            ReturnData.Voting = drow("VotingRights")
        End If

        If IsDBNull(drow("PerscribedParticulars")) Then
            ReturnData.sParticulars = ""
        Else
            ReturnData.sParticulars = drow("PerscribedParticulars")
        End If

        If IsDBNull(drow("AuthSharecapital")) Then
            ReturnData.AuthSharecapital = 0
        Else
            ReturnData.AuthSharecapital = drow("AuthSharecapital")
        End If

        If IsDBNull(drow("Currency")) Then
            ReturnData.sCurrency = "GBP"
        Else
            ReturnData.sCurrency = drow("Currency")
        End If

        If IsDBNull(drow("Class")) Then
            ReturnData.sClass = ""
        Else
            ReturnData.sClass = drow("Class")
        End If

        ReturnData.ClientNo = drow("Client_No")

        Return ReturnData

    End Function

    ''' <summary>
    ''' Overwrites every editable column of the row identified by lrefno, including client_no, so
    ''' the caller must pass a fully populated ShareClass or existing values are replaced.
    ''' </summary>
    Public Sub UpdateShareCapitalDetailsByRefno(ByVal cdata As ClsShareList.ShareClass, ByVal lrefno As Long)

        ' PArams(8) declares upper bound 8, giving the nine slots filled below.
        Dim PArams(8) As Data.Common.DbParameter

        Try

            PArams(0) = Parameter("@sClass", cdata.sClass)
            PArams(1) = Parameter("@ClientID", cdata.ClientNo)
            PArams(2) = Parameter("@NominalValue", cdata.NominalValue)
            PArams(3) = Parameter("@AuthShareCapital", cdata.AuthSharecapital)
            PArams(4) = Parameter("@ShareType", cdata.ShareType)
            PArams(5) = Parameter("@sCurrency", cdata.sCurrency)
            PArams(6) = Parameter("@Voting", cdata.Voting)
            PArams(7) = Parameter("@Particulars", cdata.sParticulars)
            ' @Refno goes last because the parameters follow the order of the placeholders in the
            ' statement, and providers that bind by position depend on that order.
            PArams(8) = Parameter("@Refno", lrefno)

            ExecNonQueryParamnoscalar("UPDATE [CoShareCapital] " & _
                                     "SET [Class] = @sClass, [client_no] = @ClientID, [NominalValue] = @NominalValue, [AuthSharecapital] = @AuthShareCapital, [Share_Type] = @ShareType, [Currency] = @sCurrency, VotingRights = @Voting, [PerscribedParticulars] = @Particulars " & _
                                     "WHERE (((CoShareCapital.ref_no)=@Refno));", PArams)

        Catch ex As Exception
            Throw ex
        End Try

    End Sub

    ''' <summary>
    ''' Inserts a new share class from cdata and returns whatever ExecNonQueryParam yields for the
    ''' statement. The same column set as the update is written, except the key, which the table
    ''' supplies.
    ''' </summary>
    Public Function InsertShareCapitalDetails(ByVal cdata As ClsShareList.ShareClass) As Long

        Dim ReturnLRefno As Long = 0
        ' PArams(7) gives eight slots, one per column in the INSERT list, in placeholder order.
        Dim PArams(7) As Data.Common.DbParameter

        Try
            PArams(0) = Parameter("@sClass", cdata.sClass)
            PArams(1) = Parameter("@ClientID", cdata.ClientNo)
            PArams(2) = Parameter("@NominalValue", cdata.NominalValue)
            PArams(3) = Parameter("@AuthShareCapital", cdata.AuthSharecapital)
            PArams(4) = Parameter("@ShareType", cdata.ShareType)
            PArams(5) = Parameter("@sCurrency", cdata.sCurrency)
            PArams(6) = Parameter("@Voting", cdata.Voting)
            PArams(7) = Parameter("@Particulars", cdata.sParticulars)

            ReturnLRefno = ExecNonQueryParam("INSERT INTO [CoShareCapital] ([Class], [client_no], [NominalValue], [AuthSharecapital], [Share_Type], [Currency], [VotingRights], [PerscribedParticulars]) " & _
                              "VALUES(@sClass, @ClientID, @NominalValue, @AuthShareCapital, @ShareType, @sCurrency, @Voting, @Particulars)", PArams)

        Catch ex As Exception
            ' The reset to 0 is never seen by callers, because the exception is rethrown
            ' immediately.
            ReturnLRefno = 0
            Throw
        End Try

        Return ReturnLRefno


    End Function

    ''' <summary>
    ''' Asks the user through a modal MsgBox before deleting, so it blocks until answered and needs
    ''' an interactive session. It returns True only when the user chooses Yes and the DELETE does
    ''' not throw. Answering No returns False without touching the database.
    ''' </summary>
    Public Function RemoveShareCapitalDetails(ByVal lRefno As Integer, ByVal sname As String) As Boolean

        Dim bReturn As Boolean = False

        Try
            If MsgBox("Are you sure you want delete the Share Type(" & sname & ")", vbQuestion + vbYesNo, "Delete Type") = vbYes Then
                ' Only the CoShareCapital row is targeted. No CoShareAllotment rows that reference
                ' it through TypeofShare are removed by this statement.
                ExecNonQuery(String.Format("DELETE FROM CoShareCapital WHERE [Ref_no] = {0}", lRefno).ToString)
                bReturn = True
            End If
        Catch ex As Exception
            bReturn = False
            Throw
        End Try

        Return bReturn
    End Function


End Class
