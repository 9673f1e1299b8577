''' <summary>
''' Holds one member's line of a dividend allocation as plain settable values. These cover the
''' dividend and officer it belongs to, the share count, rate per share, tax credit and amount paid,
''' and waiver, joint-holding and selection flags. No property computes or checks another.
''' DividendPaid is not derived from NumberofShares and RatePerShare here, and OfficerDetail is kept
''' apart from OfficerID and Officer_No, so whoever fills an instance must keep these values
''' consistent.
''' </summary>
Public Class ClsMemberAllocation

    Private _Refno As Long
    Private _lDivID As Long
    Private _lOfficerID As Long
    Private _bwaiver As Boolean
    Private _sName As String
    Private _RatePerShare As Double
    Private _TaxCredit As Double
    Private _DividendPaid As Double
    Private _NumberofShares As Long
    ''' <summary>
    ''' Selection flag, read and written only through SELECTEDITEM; like every Boolean field here it
    ''' starts as False.
    ''' </summary>
    Private _SELECTED As Boolean
    ''' <summary>
    ''' Object reference that stays Nothing until assigned; setting OfficerID or Officer_No does not
    ''' update it, and setting it does not update them.
    ''' </summary>
    Private _OfficerDetail As Officer
    Private _Officer_No As Long
    Private _Joint As Boolean

    Property SELECTEDITEM() As Boolean
        Get
            Return _SELECTED
        End Get
        Set(ByVal value As Boolean)
            _SELECTED = value
        End Set
    End Property
    Public Property NumberofShares() As Long
        Get
            Return _NumberofShares
        End Get
        Set(ByVal value As Long)
            _NumberofShares = value
        End Set
    End Property
    Public Property DividendPaid() As Double
        Get
            Return _DividendPaid
        End Get
        Set(ByVal value As Double)
            _DividendPaid = value
        End Set
    End Property
  
    Public Property TaxCredit() As Double
        Get
            Return _TaxCredit
        End Get
        Set(ByVal value As Double)
            _TaxCredit = value
        End Set
    End Property
    Public Property RatePerShare() As Double
        Get
            Return _RatePerShare
        End Get
        Set(ByVal value As Double)
            _RatePerShare = value
        End Set
    End Property

    Public Property Refno() As Long
        Get
            Return _Refno
        End Get
        Set(ByVal value As Long)
            _Refno = value
        End Set
    End Property
    Public Property OfficerID() As Long
        Get
            Return _lOfficerID
        End Get
        Set(ByVal value As Long)
            _lOfficerID = value
        End Set
    End Property
    Public Property sName() As String
        Get
            Return _sName
        End Get
        Set(ByVal value As String)
            _sName = value
        End Set
    End Property
    ''' <summary>
    ''' Exposes _bwaiver under a different name; setting the waiver here changes nothing in
    ''' DividendPaid or TaxCredit.
    ''' </summary>
    Public Property bwaiverset() As Boolean
        Get
            Return _bwaiver
        End Get
        Set(ByVal value As Boolean)
            _bwaiver = value
        End Set
    End Property
    ''' <summary>
    ''' Exposes _lDivID under this name, so code searching for the field name will not find callers
    ''' by it.
    ''' </summary>
    Public Property lDivdendidID() As Long
        Get
            Return _lDivID
        End Get
        Set(ByVal value As Long)
            _lDivID = value
        End Set
    End Property
    Public Property OfficerDetail() As Officer
        Get
            Return _OfficerDetail
        End Get
        Set(ByVal value As Officer)
            _OfficerDetail = value
        End Set
    End Property
    Public Property Officer_No() As Long
        Get
            Return _Officer_No
        End Get
        Set(ByVal value As Long)
            _Officer_No = value
        End Set
    End Property

    Public Property JointShareHolding() As Boolean
        Get
            Return _Joint
        End Get
        Set(ByVal value As Boolean)
            _Joint = value
        End Set
    End Property
End Class
