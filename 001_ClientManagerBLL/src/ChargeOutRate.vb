''' <summary>
''' Holds one charge-out rate as a plain data object: a reference number, a name, an amount and a
''' date, each read and written through a property over its own private field, with no checks on
''' assigned values.
''' </summary>
Public Class ChargeOutRate
    Private fRefno As Long
    Private fRateName As String
    Private fRateAmount As Double
    Private fRateDate As Date
    Private fDatabaseVal As Boolean

    Public Property Refno As Long
        Get
            Return fRefno
        End Get
        Set(value As Long)
            fRefno = value
        End Set
    End Property

    Public Property RateName As String
        Get
            Return fRateName
        End Get
        Set(value As String)
            fRateName = value
        End Set
    End Property

    Public Property RateAmount As Double
        Get
            Return fRateAmount
        End Get
        Set(value As Double)
            fRateAmount = value
        End Set
    End Property

    Public Property RateDate As Date
        Get
            Return fRateDate
        End Get
        Set(value As Date)
            fRateDate = value
        End Set
    End Property

    ''' <summary>
    ''' Gives a new rate an empty name, zero amount and a fixed default date, so none starts as
    ''' Nothing; Refno keeps its Long default of 0.
    ''' </summary>
    Public Sub New()
        RateName = ""
        RateAmount = 0
        RateDate = #1/1/2000#
    End Sub
End Class
