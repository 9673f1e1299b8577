''' <summary>
''' Company filing details held as plain strings and flags. Every string field starts as "" rather
''' than Nothing, so each compares equal to "" until a caller assigns something else.
''' </summary>
Public Class AR_CompanyDetails

    ''' <summary>
    ''' None of the String setters in this class trim, check or replace Nothing, so the "" start
    ''' lasts only until the first assignment. Setting CompanyNumber to Nothing makes its getter
    ''' return Nothing, so callers that compare with "" must allow for that. Only
    ''' ExemptUnderSection60 substitutes a value.
    ''' </summary>
    Private _CompanyNumber As String = ""
    ''' <summary>
    ''' CompanyName and CompanyNumber are stored separately. Nothing here checks that a name and a
    ''' number belong together, or that the number has any length or format.
    ''' </summary>
    Private _CompanyName As String = ""
    ''' <summary>
    ''' All date fields in this class are text. Nothing here parses or checks them, so whatever
    ''' format is assigned is kept as it is.
    ''' </summary>
    Private _ReturnDate As String = ""
    ''' <summary>
    ''' Four separate slots for SIC codes. Slots that are never set stay "".
    ''' </summary>
    Private _SIC1 As String = ""
    ''' <summary>
    ''' Slots are not compacted. If SIC1 is left "" and SIC2 is set, SIC1 still reads "" and SIC2
    ''' holds the code, so readers must check each slot rather than stop at the first empty one.
    ''' </summary>
    Private _SIC2 As String = ""
    Private _SIC3 As String = ""
    Private _SIC4 As String = ""
    ''' <summary>
    ''' CompanyType is free text. Nothing in this class ties it to flags such as
    ''' SAILRECORD_LLPMEMBERS, so a type value and that flag can disagree.
    ''' </summary>
    Private _CompanyType As String = ""
    ''' <summary>
    ''' The RO_ block and the SAIL_ block hold the same nine address parts in the same order. Code
    ''' that copies one block into the other can therefore map field by field.
    ''' </summary>
    Private _RO_CareOfName As String = ""
    ''' <summary>
    ''' Each address part is stored on its own, and no field is built from another. For example,
    ''' RO_PoBox and RO_Premise may both be filled, and RO_Postcode is not checked against
    ''' RO_PostTown or RO_Country.
    ''' </summary>
    Private _RO_Premise As String = ""
    Private _RO_Street As String = ""
    Private _RO_Thoroughfare As String = ""
    Private _RO_PostTown As String = ""
    Private _RO_Postcode As String = ""
    Private _RO_County As String = ""
    Private _RO_Country As String = ""
    Private _RO_PoBox As String = ""
    ''' <summary>
    ''' Nothing in this class copies the RO_ block into the SAIL_ block. A SAIL_ block that is never
    ''' assigned keeps nine "" values even when every RO_ field is filled.
    ''' </summary>
    Private _SAIL_CareOfName As String = ""
    Private _SAIL_Premise As String = ""
    Private _SAIL_Street As String = ""
    Private _SAIL_Thoroughfare As String = ""
    Private _SAIL_PostTown As String = ""
    Private _SAIL_Postcode As String = ""
    Private _SAIL_County As String = ""
    Private _SAIL_Country As String = ""
    Private _SAIL_PoBox As String = ""
    ''' <summary>
    ''' All SAILRECORD_ flags start False. Each is an independent Boolean, so any combination is
    ''' possible.
    ''' </summary>
    Private _SAILRECORD_MEMBER As Boolean = False
    ''' <summary>
    ''' The flags do not depend on the SAIL_ address. Every flag may be True while every SAIL_ field
    ''' is "", and the reverse also holds.
    ''' </summary>
    Private _SAILRECORD_DIR As Boolean = False
    Private _SAILRECORD_DIRCONTRACT As Boolean = False
    Private _SAILRECORD_DIRINDEM As Boolean = False
    Private _SAILRECORD_SEC As Boolean = False
    Private _SAILRECORD_RESMEET As Boolean = False
    Private _SAILRECORD_DEB As Boolean = False
    Private _SAILRECORD_CHARGEEWNI As Boolean = False
    Private _SAILRECORD_CHARGESC As Boolean = False
    Private _SAILRECORD_OWNSHRPURCH As Boolean = False
    Private _SAILRECORD_OWNSHRCAP As Boolean = False
    Private _SAILRECORD_INTEREST As Boolean = False
    Private _SAILRECORD_INVEST As Boolean = False
    Private _SAILRECORD_LLPMEMBERS As Boolean = False
    ''' <summary>
    ''' PlaceOfReg is plain text with no link to RO_Country or CompanyType.
    ''' </summary>
    Private _PlaceOfReg As String = ""
    ''' <summary>
    ''' The reference date is split into day and month strings with no year. Neither part is
    ''' range-checked.
    ''' </summary>
    Private _RefDateDay As String = ""
    ''' <summary>
    ''' Day and month are set separately, so values such as "31" and "2" are accepted together. A
    ''' reader that builds a date from them must handle impossible combinations and the missing
    ''' year.
    ''' </summary>
    Private _RefDateMonth As String = ""
    ''' <summary>
    ''' CompanyStatus and DisolutionDate are unrelated in this class. Setting a status does not fill
    ''' or clear the dissolution date, and either may be "" while the other is set.
    ''' </summary>
    Private _CompanyStatus As String = ""
    Private _DisolutionDate As String = ""
    Private _LastFullMemDate As String = ""
    ''' <summary>
    ''' No due date is worked out from a made-up date or from IncorporationDate. Each is kept as
    ''' given, so ReturnsNextDueDate may read earlier than ReturnsLastMadeUpDate without any error.
    ''' </summary>
    Private _ReturnsNextDueDate As String = ""
    Private _IncorporationDate As String = ""
    Private _ReturnsLastMadeUpDate As String = ""
    Private _AccountsNextDueDate As String = ""
    Private _AccountsLastMadeUpDate As String = ""
    ''' <summary>
    ''' This initial value does not pass through the ExemptUnderSection60 setter. The getter
    ''' therefore returns "" until the first assignment, and "Not Exempt" appears only after one.
    ''' </summary>
    Private _Section60 As String = String.Empty

    ''' <summary>
    ''' Every property from here until ExemptUnderSection60 follows one pattern: Get returns its
    ''' backing field and Set stores the value unchanged. Reading straight after a write gives back
    ''' what was written, and no property changes any other field.
    ''' </summary>
    Public Property CompanyNumber() As String
        Get
            Return _CompanyNumber
        End Get
        Set(ByVal value As String)
            _CompanyNumber = value
        End Set
    End Property
    Public Property CompanyName() As String
        Get
            Return _CompanyName
        End Get
        Set(ByVal value As String)
            _CompanyName = value
        End Set
    End Property
    Public Property ReturnDate() As String
        Get
            Return _ReturnDate
        End Get
        Set(ByVal value As String)
            _ReturnDate = value
        End Set
    End Property
    ''' <summary>
    ''' SIC1 to SIC4 map one-to-one onto their slots, so writing SIC3 leaves the other three as they
    ''' were.
    ''' </summary>
    Public Property SIC1() As String
        Get
            Return _SIC1
        End Get
        Set(ByVal value As String)
            _SIC1 = value
        End Set
    End Property
    Public Property SIC2() As String
        Get
            Return _SIC2
        End Get
        Set(ByVal value As String)
            _SIC2 = value
        End Set
    End Property
    Public Property SIC3() As String
        Get
            Return _SIC3
        End Get
        Set(ByVal value As String)
            _SIC3 = value
        End Set
    End Property
    Public Property SIC4() As String
        Get
            Return _SIC4
        End Get
        Set(ByVal value As String)
            _SIC4 = value
        End Set
    End Property
    Public Property CompanyType() As String
        Get
            Return _CompanyType
        End Get
        Set(ByVal value As String)
            _CompanyType = value
        End Set
    End Property
    ''' <summary>
    ''' The RO_ properties write only their own field, so changing RO_Street does not touch
    ''' SAIL_Street or any other address part.
    ''' </summary>
    Public Property RO_CareOfName() As String
        Get
            Return _RO_CareOfName
        End Get
        Set(ByVal value As String)
            _RO_CareOfName = value
        End Set
    End Property
    Public Property RO_Premise() As String
        Get
            Return _RO_Premise
        End Get
        Set(ByVal value As String)
            _RO_Premise = value
        End Set
    End Property
    Public Property RO_Street() As String
        Get
            Return _RO_Street
        End Get
        Set(ByVal value As String)
            _RO_Street = value
        End Set
    End Property
    Public Property RO_Thoroughfare() As String
        Get
            Return _RO_Thoroughfare
        End Get
        Set(ByVal value As String)
            _RO_Thoroughfare = value
        End Set
    End Property
    Public Property RO_PostTown() As String
        Get
            Return _RO_PostTown
        End Get
        Set(ByVal value As String)
            _RO_PostTown = value
        End Set
    End Property
    Public Property RO_Postcode() As String
        Get
            Return _RO_Postcode
        End Get
        Set(ByVal value As String)
            _RO_Postcode = value
        End Set
    End Property
    Public Property RO_County() As String
        Get
            Return _RO_County
        End Get
        Set(ByVal value As String)
            _RO_County = value
        End Set
    End Property
    Public Property RO_Country() As String
        Get
            Return _RO_Country
        End Get
        Set(ByVal value As String)
            _RO_Country = value
        End Set
    End Property
    Public Property RO_PoBox() As String
        Get
            Return _RO_PoBox
        End Get
        Set(ByVal value As String)
            _RO_PoBox = value
        End Set
    End Property

    ''' <summary>
    ''' The SAIL_ properties match the RO_ ones in name and order. A caller can copy an address by
    ''' assigning each SAIL_ property from its RO_ counterpart.
    ''' </summary>
    Public Property SAIL_CareOfName() As String
        Get
            Return _SAIL_CareOfName
        End Get
        Set(ByVal value As String)
            _SAIL_CareOfName = value
        End Set
    End Property
    Public Property SAIL_Premise() As String
        Get
            Return _SAIL_Premise
        End Get
        Set(ByVal value As String)
            _SAIL_Premise = value
        End Set
    End Property
    Public Property SAIL_Street() As String
        Get
            Return _SAIL_Street
        End Get
        Set(ByVal value As String)
            _SAIL_Street = value
        End Set
    End Property
    Public Property SAIL_Thoroughfare() As String
        Get
            Return _SAIL_Thoroughfare
        End Get
        Set(ByVal value As String)
            _SAIL_Thoroughfare = value
        End Set
    End Property
    Public Property SAIL_PostTown() As String
        Get
            Return _SAIL_PostTown
        End Get
        Set(ByVal value As String)
            _SAIL_PostTown = value
        End Set
    End Property
    Public Property SAIL_Postcode() As String
        Get
            Return _SAIL_Postcode
        End Get
        Set(ByVal value As String)
            _SAIL_Postcode = value
        End Set
    End Property
    Public Property SAIL_County() As String
        Get
            Return _SAIL_County
        End Get
        Set(ByVal value As String)
            _SAIL_County = value
        End Set
    End Property
    Public Property SAIL_Country() As String
        Get
            Return _SAIL_Country
        End Get
        Set(ByVal value As String)
            _SAIL_Country = value
        End Set
    End Property
    Public Property SAIL_PoBox() As String
        Get
            Return _SAIL_PoBox
        End Get
        Set(ByVal value As String)
            _SAIL_PoBox = value
        End Set
    End Property
    ''' <summary>
    ''' The SAILRECORD_ properties are plain pass-throughs. Setting one has no effect on the other
    ''' flags or on the SAIL_ address fields.
    ''' </summary>
    Public Property SAILRECORD_MEMBER() As Boolean
        Get
            ' A flag that is never set reads False, the same as one set to False. There is no
            ' separate state for "unknown".
            Return _SAILRECORD_MEMBER
        End Get
        Set(ByVal value As Boolean)
            _SAILRECORD_MEMBER = value
        End Set
    End Property
    Public Property SAILRECORD_DIR() As Boolean
        Get
            Return _SAILRECORD_DIR
        End Get
        Set(ByVal value As Boolean)
            _SAILRECORD_DIR = value
        End Set
    End Property
    Public Property SAILRECORD_DIRCONTRACT() As Boolean
        Get
            Return _SAILRECORD_DIRCONTRACT
        End Get
        Set(ByVal value As Boolean)
            _SAILRECORD_DIRCONTRACT = value
        End Set
    End Property
    Public Property SAILRECORD_DIRINDEM() As Boolean
        Get
            Return _SAILRECORD_DIRINDEM
        End Get
        Set(ByVal value As Boolean)
            _SAILRECORD_DIRINDEM = value
        End Set
    End Property
    Public Property SAILRECORD_SEC() As Boolean
        Get
            Return _SAILRECORD_SEC
        End Get
        Set(ByVal value As Boolean)
            _SAILRECORD_SEC = value
        End Set
    End Property
    Public Property SAILRECORD_RESMEET() As Boolean
        Get
            Return _SAILRECORD_RESMEET
        End Get
        Set(ByVal value As Boolean)
            _SAILRECORD_RESMEET = value
        End Set
    End Property
    Public Property SAILRECORD_DEB() As Boolean
        Get
            Return _SAILRECORD_DEB
        End Get
        Set(ByVal value As Boolean)
            _SAILRECORD_DEB = value
        End Set
    End Property
    Public Property SAILRECORD_CHARGEEWNI() As Boolean
        Get
            Return _SAILRECORD_CHARGEEWNI
        End Get
        Set(ByVal value As Boolean)
            _SAILRECORD_CHARGEEWNI = value
        End Set
    End Property
    Public Property SAILRECORD_CHARGESC() As Boolean
        Get
            Return _SAILRECORD_CHARGESC
        End Get
        Set(ByVal value As Boolean)
            _SAILRECORD_CHARGESC = value
        End Set
    End Property
    Public Property SAILRECORD_OWNSHRPURCH() As Boolean
        Get
            Return _SAILRECORD_OWNSHRPURCH
        End Get
        Set(ByVal value As Boolean)
            _SAILRECORD_OWNSHRPURCH = value
        End Set
    End Property
    Public Property SAILRECORD_OWNSHRCAP() As Boolean
        Get
            Return _SAILRECORD_OWNSHRCAP
        End Get
        Set(ByVal value As Boolean)
            _SAILRECORD_OWNSHRCAP = value
        End Set
    End Property
    Public Property SAILRECORD_INTEREST() As Boolean
        Get
            Return _SAILRECORD_INTEREST
        End Get
        Set(ByVal value As Boolean)
            _SAILRECORD_INTEREST = value
        End Set
    End Property
    Public Property SAILRECORD_INVEST() As Boolean
        Get
            Return _SAILRECORD_INVEST
        End Get
        Set(ByVal value As Boolean)
            _SAILRECORD_INVEST = value
        End Set
    End Property
    Public Property SAILRECORD_LLPMEMBERS() As Boolean
        Get
            Return _SAILRECORD_LLPMEMBERS
        End Get
        Set(ByVal value As Boolean)
            _SAILRECORD_LLPMEMBERS = value
        End Set
    End Property
    Public Property PlaceOfReg() As String
        Get
            Return _PlaceOfReg
        End Get
        Set(ByVal value As String)
            _PlaceOfReg = value
        End Set
    End Property
    ''' <summary>
    ''' Both reference date parts pass straight through. A "" in either part means it was never set
    ''' or was set to "".
    ''' </summary>
    Public Property RefDateDay() As String
        Get
            Return _RefDateDay
        End Get
        Set(ByVal value As String)
            _RefDateDay = value
        End Set
    End Property
    Public Property RefDateMonth() As String
        Get
            Return _RefDateMonth
        End Get
        Set(ByVal value As String)
            _RefDateMonth = value
        End Set
    End Property

    Public Property CompanyStatus() As String
        Get
            Return _CompanyStatus
        End Get
        Set(ByVal value As String)
            _CompanyStatus = value
        End Set
    End Property
    ''' <summary>
    ''' DisolutionDate is used as spelled, and callers must refer to it by this exact name.
    ''' </summary>
    Public Property DisolutionDate() As String
        Get
            Return _DisolutionDate
        End Get
        Set(ByVal value As String)
            _DisolutionDate = value
        End Set
    End Property
    Public Property LastFullMemDate() As String
        Get
            Return _LastFullMemDate
        End Get
        Set(ByVal value As String)
            _LastFullMemDate = value
        End Set
    End Property
    Public Property ReturnsNextDueDate() As String
        Get
            Return _ReturnsNextDueDate
        End Get
        Set(ByVal value As String)
            _ReturnsNextDueDate = value
        End Set
    End Property
    Public Property IncorporationDate() As String
        Get
            Return _IncorporationDate
        End Get
        Set(ByVal value As String)
            _IncorporationDate = value
        End Set
    End Property
    Public Property ReturnsLastMadeUpDate() As String
        Get
            Return _ReturnsLastMadeUpDate
        End Get
        Set(ByVal value As String)
            _ReturnsLastMadeUpDate = value
        End Set
    End Property
    Public Property AccountsNextDueDate() As String
        Get
            Return _AccountsNextDueDate
        End Get
        Set(ByVal value As String)
            _AccountsNextDueDate = value
        End Set
    End Property
    ''' <summary>
    ''' Like the returns dates, the two accounts dates are independent text. Setting one never
    ''' updates the other.
    ''' </summary>
    Public Property AccountsLastMadeUpDate() As String
        Get
            Return _AccountsLastMadeUpDate
        End Get
        Set(ByVal value As String)
            _AccountsLastMadeUpDate = value
        End Set
    End Property
    ''' <summary>
    ''' Declared without As, so the property is typed Object and accepts any value. The setter
    ''' converts the value into the String field, so reads always return a String; for example,
    ''' assigning 5 reads back as "5".
    ''' </summary>
    Public Property ExemptUnderSection60()
        Get
            ' The value comes back typed as Object, though it holds a String both before and after
            ' any assignment. Under Option Strict On, callers that need a String must convert it.
            ' A read before any assignment gives "".
            Return _Section60
        End Get
        Set(ByVal value)
            ' The assignment converts the incoming Object to String first, so True is stored as
            ' "True". The emptiness check that follows runs on the converted text. A value of " "
            ' passes it unchanged, because spaces are not treated as empty.
            _Section60 = value
            ' Nothing or "" is replaced by "Not Exempt". After any assignment the value is never
            ' empty; for example, setting "" and then reading gives "Not Exempt".
            If String.IsNullOrEmpty(_Section60) Then _Section60 = "Not Exempt"
        End Set
    End Property
End Class
