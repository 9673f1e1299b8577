' Holds invoice records and loads a client's interim invoices and their summed totals from the
' Invoices table through DAC_DAL.Dac.ExecReader. Invoice is a plain data holder for one row.
' Invoices keeps Invoice objects in a VB Collection, fills lists of Invoice from query rows, and
' uses ns to turn null or DBNull column values into trimmed strings. GetInterimTotals writes its
' sums into fields that TotalBill and TotalTimesheet expose, so those read 0 until it has run.
Imports System.Text

Public Class Invoice

#Region "Variables"
    Private fInvoiceRef As Long
    Private fInvoiceDate As Date
    Private fInvoiceNumber As String
    Private fInterimBill As Double
    Private fFinalBill As Double
    Private fProfit As Double
    Private fTimesheetTotal As Double
    Private fClientRef As Long
    Private fClientCode As String
    Private fClientName As String
    Private fStaff As String
    Private fFinal As Boolean
    Private fNarrative As String
#End Region

#Region "Properties"
    Public Property InvoiceNumber() As String
        Get
            Return fInvoiceNumber
        End Get
        Set(ByVal value As String)
            fInvoiceNumber = value
        End Set
    End Property

    Public Property Final() As Boolean
        Get
            Return fFinal
        End Get
        Set(ByVal value As Boolean)
            fFinal = value
        End Set
    End Property

    Public Property Staff() As String
        Get
            Return fStaff
        End Get
        Set(ByVal value As String)
            fStaff = value
        End Set
    End Property

    Public Property ClientName() As String
        Get
            Return fClientName
        End Get
        Set(ByVal value As String)
            fClientName = value
        End Set
    End Property

    Public Property ClientCode() As String
        Get
            Return fClientCode
        End Get
        Set(ByVal value As String)
            fClientCode = value
        End Set
    End Property

    Public Property ClientRef() As Long
        Get
            Return fClientRef
        End Get
        Set(ByVal value As Long)
            fClientRef = value
        End Set
    End Property

    Public Property InvoiceDate() As Date
        Get
            Return fInvoiceDate
        End Get
        Set(ByVal value As Date)
            fInvoiceDate = value
        End Set
    End Property

    Public Property InterimBill() As Double
        Get
            Return fInterimBill
        End Get
        Set(ByVal value As Double)
            fInterimBill = value
        End Set
    End Property

    Public Property FinalBill() As Double
        Get
            Return fFinalBill
        End Get
        Set(ByVal value As Double)
            fFinalBill = value
        End Set
    End Property

    Public Property TimesheetTotal() As Double
        Get
            Return fTimesheetTotal
        End Get
        Set(ByVal value As Double)
            fTimesheetTotal = value
        End Set
    End Property

    Public Property Profit() As Double
        Get
            Return fProfit
        End Get
        Set(ByVal value As Double)
            fProfit = value
        End Set
    End Property

    ''' <summary>
    ''' InvoiceRef is separate from InvoiceNumber: GetInterimBills puts the InvoiceRef column into
    ''' InvoiceNumber and leaves this property at 0.
    ''' </summary>
    Public Property InvoiceRef() As Long
        Get
            Return fInvoiceRef
        End Get
        Set(ByVal value As Long)
            fInvoiceRef = value
        End Set
    End Property

    Public Property Narrative() As String
        Get
            Return fNarrative
        End Get
        Set(ByVal value As String)
            fNarrative = value
        End Set
    End Property
#End Region

    ''' <summary>
    ''' Two invoices count as equal when their InvoiceNumber strings match. oObj is read late-bound,
    ''' so any object with an InvoiceNumber member can be compared.
    ''' </summary>
    Public Overloads Overrides Function Equals(ByVal oObj As Object) As Boolean
        If InvoiceNumber = oObj.InvoiceNumber Then
            Return True
        End If
        Return False
    End Function
End Class

Public Class Invoices


#Region "Variables"
    ''' <summary>
    ''' Backing store for Add, Item and Count. It is created in New, so every other member relies on
    ''' the constructor having run.
    ''' </summary>
    Private mCol As Collection
    Private fTotalBill As Double
    Private fTotalTimesheet As Double
#End Region

#Region "Properties"
    ''' <summary>
    ''' Returns the internal collection itself, so callers can change its contents directly.
    ''' </summary>
    Public ReadOnly Property fd() As Collection
        Get
            Return mCol
        End Get
    End Property

    'Grand total of the invoice to be displayed and stored
    ReadOnly Property TotalBill() As Double
        Get
            Return fTotalBill
        End Get
    End Property
    'Grand total of the timesheet to be displayed and stored
    ReadOnly Property TotalTimesheet() As Double
        Get
            Return fTotalTimesheet
        End Get
    End Property


    Public ReadOnly Property Count() As Long
        Get
            Count = mCol.Count
        End Get
    End Property

    'Item to retrieve one entry from a collection
    Default Public ReadOnly Property Item(ByVal vntIndexKey As Object) As Invoice
        Get
            ' The Collection accepts either a 1-based numeric position or the string key given to
            ' Add. For example, Item(1) returns the first entry added.
            Item = mCol.Item(vntIndexKey)
        End Get
    End Property
#End Region

    ''' <summary>
    ''' An empty skey adds the invoice with no key. A key that is already in the collection makes
    ''' the Collection throw, and nothing is added.
    ''' </summary>
    Public Function Add(ByVal objNewMember As Invoice, Optional ByVal skey As String = "") As Invoice
        If Len(skey) = 0 Then
            mCol.Add(objNewMember)
        Else
            mCol.Add(objNewMember, skey)
        End If

        'return the object created
        Add = objNewMember
        'let garbage collection clear the memmory so add procedure can end
        objNewMember = Nothing

    End Function


    Public Sub New()
        mCol = New Collection
    End Sub

    ''' <summary>
    ''' Builds one Invoice for each Invoices row of client refno whose InvoiceFinalID is 0, joined
    ''' to Clientstore to get the client's name and code.
    ''' </summary>
    Public Function GetInterimBills(ByVal refno As Long) As List(Of Invoice)
        Dim thisReader As IDataReader
        Dim temp As Invoice
        Dim aryInvoice As New List(Of Invoice)
        ' The query runs before the Try block, so if ExecReader fails, the Finally block is never
        ' reached.
        thisReader = DAC_DAL.Dac.ExecReader("Select Clientstore.Name,Clientstore.ClientID,Invoices.* from Invoices,Clientstore where InvoiceFinalID = 0 AND ClientStore.Refno = Invoices.ClientRefno and Invoices.ClientRefno = " & refno)
        Try
        With thisReader
            While .Read
                temp = New Invoice()
                ' Columns read without ns are converted directly. A DBNull in clientrefno,
                ' InterimBill, TimesheetTotal or DateCreated will raise a conversion error and end
                ' the loop.
                temp.ClientRef = .Item("clientrefno")
                temp.ClientName = ns(.Item("Name"))
                temp.ClientCode = ns(.Item("ClientID"))
                temp.InvoiceNumber = ns(.Item("InvoiceRef"))
                temp.Staff = ns(.Item("Staff"))
                temp.InterimBill = .Item("InterimBill")
                temp.TimesheetTotal = .Item("TimesheetTotal")
                ' Final is forced to False because the query selects only rows with InvoiceFinalID
                ' = 0.
                temp.Final = False
                temp.Narrative = ns(.Item("Narrative"))
                temp.InvoiceDate = .Item("DateCreated")
                aryInvoice.Add(temp)
            End While

        End With
        Finally
            ' Closing the reader here releases it even when a row conversion above throws.
            thisReader.Close()
        End Try
        Return aryInvoice
    End Function

    ''' <summary>
    ''' Turns Nothing or DBNull into an empty string and trims any other value unless bNoTrim is
    ''' True. For example, "  A1 " becomes "A1", or stays "  A1 " when bNoTrim is True.
    ''' </summary>
    Public Function ns(ByVal sInput As Object, Optional ByVal bNoTrim As Boolean = False) As String

        'input:   sInput, Object to test. Must be an Object, a String, or any subtype of either. 
        'input:   bNoTrim, Boolean, indicating whether space characters should be trimmed from returned value. 

        If sInput Is Nothing OrElse IsDBNull(sInput) Then
            'input is Nothing or DBNull
            Return ""
        Else
            If bNoTrim Then
                'do not use Trim()
                Return CStr(sInput)
            Else
                Return Trim(CStr(sInput))
            End If
        End If

    End Function
    Public Overloads Function DoubleNullTest(ByVal number As Object) As Double
        Return DoubleNullTest
    End Function

    ''' <summary>
    ''' Nothing and an empty string both give 0. Any other value goes through CLng, so a value such
    ''' as "12" gives 12.
    ''' </summary>
    Public Overloads Function NumberNullTest(ByVal number As Object) As Long
        If number Is Nothing Then
            Return 0
        ElseIf number = "" Then  'empty string
            Return 0
        Else
            Return CLng(number)
        End If
    End Function

    ''' <summary>
    ''' Sets fTotalBill and fTotalTimesheet for client refno. It returns True only if the reader
    ''' produced a row; otherwise it keeps the default False.
    ''' </summary>
    Function GetInterimTotals(ByVal refno As Long) As Boolean
        Dim sbSQL As New StringBuilder
        Dim sSQL As String
        Dim thisReader As IDataReader = Nothing
        'Run query to get the timesheet and invoice totals
        'Store the invoiceAmount and TimesheetTotal into the Invoices Object

        sbSQL.Append("Select sum(InterimBill) as SumInterimBill, sum(TimesheetTotal) as SumTotalTimesheet from invoices where ")
        ' Restricts the sums to the same set as GetInterimBills, rows with InvoiceFinalID = 0, and
        ' also requires FinalInvoice to be false.
        sbSQL.Append(" ClientRefno=" & refno & " AND FinalInvoice=false and InvoiceFinalID=0 and FinalInvoice=false")
        sSQL = sbSQL.ToString

        Try
            thisReader = DAC_DAL.Dac.ExecReader(sSQL)
            With thisReader
                Do While .Read

                    ' SUM over no matching rows returns NULL, which is mapped to 0 here. For
                    ' example, a client with no interim invoices gets TotalBill = 0 and
                    ' TotalTimesheet = 0.
                    fTotalBill = IIf(IsDBNull(thisReader.Item("SumInterimbill")), 0, thisReader.Item("SumInterimbill"))
                    fTotalTimesheet = IIf(IsDBNull(thisReader.Item("sumtotaltimesheet")), 0, thisReader.Item("sumtotaltimesheet"))
                    ' An aggregate with no GROUP BY yields a single row, so the loop body runs
                    ' once and sets the result to True even when both sums are 0.
                    GetInterimTotals = True

                Loop
            End With
        Catch ex As Exception
            Throw ex
        Finally
            If thisReader IsNot Nothing Then thisReader.Close()
        End Try
    End Function
End Class
