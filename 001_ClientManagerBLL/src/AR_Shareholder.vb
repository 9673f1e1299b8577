''' <summary>
''' Holds one shareholding record as plain read/write properties: share class, type and currency,
''' quantities, method and reference numbers, transfer and membership dates, the holder's name and
''' address, and match-related fields. Each setter stores whatever it is given without validation.
''' The class has no methods, copying or derived values, so callers must keep any consistency
''' between its fields.
''' </summary>
Public Class AR_Shareholder
    Private _ShareholderSource As String = ""
    Private _ShareClass As String = ""
    Private _ShareType As String = ""
    ''' <summary>
    ''' The quantities are Integer, so they can be negative and cannot exceed Integer.MaxValue;
    ''' nothing here rejects either case.
    ''' </summary>
    Private _NumberHeld As Integer = 0
    Private _TransactionQty As Integer = 0
    ''' <summary>
    ''' _Method and _CAP_Refno start at -1, while the other numeric fields start at 0, so a fresh
    ''' instance holds -1 in both until a caller assigns them, and reading code can tell an
    ''' untouched value from an assigned 0.
    ''' </summary>
    Private _Method As Integer = -1
    Private _CAP_Refno As Integer = -1
    ''' <summary>
    ''' The three dates start as Nothing, which for a Date is DateTime.MinValue, not a null; to test
    ''' whether a date was set, a caller must compare it with Nothing or MinValue.
    ''' </summary>
    Private _TransferDate As Date = Nothing
    Private _MemberJoinDate As Date = Nothing
    Private _MemberLeavingDate As Date = Nothing
    Private _Currency As String = ""
    Private _ShareholderName As String = ""
    Private _ShareholderForename As String = ""
    Private _ShareholderPremise As String = ""
    Private _ShareholderStreet As String = ""
    Private _ShareholderThoroughfare As String = ""
    Private _ShareholderPostTown As String = ""
    Private _ShareholderCounty As String = ""
    Private _ShareholderCountry As String = ""
    Private _ShareholderPostcode As String = ""
    Private _ShareholderCareOfName As String = ""
    Private _ShareholderPoBox As String = ""
    Private _ShareholderSuggest As String = ""
    Private _ShareholderMatchErrors As Integer = 0
    Private _ShareholderRefno As Integer = 0
    ''' <summary>
    ''' This is a string rather than a Boolean, and its contents are never interpreted in this
    ''' class.
    ''' </summary>
    Private _IsCorporate As String = ""
    ''' <summary>
    ''' _Officer_No is a Long, while _ShareholderRefno and _CAP_Refno are Integer, so moving a value
    ''' from it into those fields overflows above Integer.MaxValue.
    ''' </summary>
    Private _Officer_No As Long = 0

    ''' <summary>
    ''' The getter and setter, like all of them here, use the backing field directly, so assigning
    ''' Nothing stores a null in place of the empty-string initial value.
    ''' </summary>
    Public Property ShareholderSource() As String
        Get
            Return _ShareholderSource
        End Get
        Set(value As String)
            _ShareholderSource = value
        End Set
    End Property
    Public Property ShareClass() As String
        Get
            Return _ShareClass
        End Get
        Set(value As String)
            _ShareClass = value
        End Set
    End Property
    Public Property ShareType() As String
        Get
            Return _ShareType
        End Get
        Set(value As String)
            _ShareType = value
        End Set
    End Property
    Public Property NumberHeld() As Integer
        Get
            Return _NumberHeld
        End Get
        Set(value As Integer)
            _NumberHeld = value
        End Set
    End Property
    Public Property TransactionQty() As Integer
        Get
            Return _TransactionQty
        End Get
        Set(value As Integer)
            _TransactionQty = value
        End Set
    End Property
    Public Property Method() As Integer
        Get
            Return _Method
        End Get
        Set(value As Integer)
            _Method = value
        End Set
    End Property
    Public Property CAP_Refno() As Integer
        Get
            Return _CAP_Refno
        End Get
        Set(value As Integer)
            _CAP_Refno = value
        End Set
    End Property
    ''' <summary>
    ''' Returns DateTime.MinValue when no transfer date has been assigned, and the same holds for
    ''' MemberJoinDate and MemberLeavingDate.
    ''' </summary>
    Public Property TransferDate() As Date
        Get
            Return _TransferDate
        End Get
        Set(value As Date)
            _TransferDate = value
        End Set
    End Property
    Public Property MemberJoinDate() As Date
        Get
            Return _MemberJoinDate
        End Get
        Set(value As Date)
            _MemberJoinDate = value
        End Set
    End Property
    Public Property MemberLeavingDate() As Date
        Get
            Return _MemberLeavingDate
        End Get
        Set(value As Date)
            _MemberLeavingDate = value
        End Set
    End Property
    Public Property Currency() As String
        Get
            Return _Currency
        End Get
        Set(value As String)
            _Currency = value
        End Set
    End Property
    Public Property ShareholderName() As String
        Get
            Return _ShareholderName
        End Get
        Set(value As String)
            _ShareholderName = value
        End Set
    End Property
    Public Property ShareholderForename() As String
        Get
            Return _ShareholderForename
        End Get
        Set(value As String)
            _ShareholderForename = value
        End Set
    End Property
    Public Property ShareholderPremise() As String
        Get
            Return _ShareholderPremise
        End Get
        Set(value As String)
            _ShareholderPremise = value
        End Set
    End Property
    Public Property ShareholderStreet() As String
        Get
            Return _ShareholderStreet
        End Get
        Set(value As String)
            _ShareholderStreet = value
        End Set
    End Property
    Public Property ShareholderThoroughfare() As String
        Get
            Return _ShareholderThoroughfare
        End Get
        Set(value As String)
            _ShareholderThoroughfare = value
        End Set
    End Property
    Public Property ShareholderPostTown() As String
        Get
            Return _ShareholderPostTown
        End Get
        Set(value As String)
            _ShareholderPostTown = value
        End Set
    End Property
    Public Property ShareholderCounty() As String
        Get
            Return _ShareholderCounty
        End Get
        Set(value As String)
            _ShareholderCounty = value
        End Set
    End Property
    Public Property ShareholderCountry() As String
        Get
            Return _ShareholderCountry
        End Get
        Set(value As String)
            _ShareholderCountry = value
        End Set
    End Property
    Public Property ShareholderPostcode() As String
        Get
            Return _ShareholderPostcode
        End Get
        Set(value As String)
            _ShareholderPostcode = value
        End Set
    End Property
    Public Property ShareholderCareOfName() As String
        Get
            Return _ShareholderCareOfName
        End Get
        Set(value As String)
            _ShareholderCareOfName = value
        End Set
    End Property
    Public Property ShareholderPoBox() As String
        Get
            Return _ShareholderPoBox
        End Get
        Set(value As String)
            _ShareholderPoBox = value
        End Set
    End Property
    Public Property ShareholderSuggest() As String
        Get
            Return _ShareholderSuggest
        End Get
        Set(value As String)
            _ShareholderSuggest = value
        End Set
    End Property
    Public Property ShareholderMatchErrors() As Integer
        Get
            Return _ShareholderMatchErrors
        End Get
        Set(value As Integer)
            _ShareholderMatchErrors = value
        End Set
    End Property
    Public Property ShareholderRefno() As Integer
        Get
            Return _ShareholderRefno
        End Get
        Set(value As Integer)
            _ShareholderRefno = value
        End Set
    End Property
    Public Property IsCorporate() As String
        Get
            Return _IsCorporate
        End Get
        Set(value As String)
            _IsCorporate = value
        End Set
    End Property
    Public Property Officer_No() As Long
        Get
            Return _Officer_No
        End Get
        Set(value As Long)
            _Officer_No = value
        End Set
    End Property
End Class
