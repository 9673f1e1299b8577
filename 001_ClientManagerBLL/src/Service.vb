' Holds the values of one service as plain get/set properties: a reference number, name, a
' Lanviria flag, type and header numbers, a year, and a fixed-cost flag with its amount. No
' property validates or changes what it is given, and nothing here loads or saves the values, so
' any code that fills the object must set each value itself.
Imports System.Data.Common
Imports DAC_DAL
Public Class Service

#Region "Properties"

    Private fRefno As Int64
    Public Property Refno() As Int64
        Get
            Return fRefno
        End Get
        Set(ByVal value As Int64)
            fRefno = value
        End Set
    End Property

    Private fServiceName As String
    Public Property ServiceName() As String
        Get
            Return fServiceName
        End Get
        Set(ByVal value As String)
            fServiceName = value
        End Set
    End Property

    Private fLanviria As Boolean
    Public Property Lanviria() As Boolean
        Get
            Return fLanviria
        End Get
        Set(ByVal value As Boolean)
            fLanviria = value
        End Set
    End Property

    Private fServiceType As Int64
    Public Property ServiceType() As Int64
        Get
            Return fServiceType
        End Get
        Set(ByVal value As Int64)
            fServiceType = value
        End Set
    End Property

    Private fServiceHeader As Int64
    Public Property ServiceHeader() As Int64
        Get
            Return fServiceHeader
        End Get
        Set(ByVal value As Int64)
            fServiceHeader = value
        End Set
    End Property

    Private fYear As Int64
    Public Property Year() As Int64
        Get
            Return fYear
        End Get
        Set(ByVal value As Int64)
            fYear = value
        End Set
    End Property

    ''' <summary>
    ''' Holds if the service is a fixed amount for the period affected
    ''' </summary>
    Private fFixedCost As Boolean
    ''' <summary>
    ''' Stored apart from FixedAmount; this class does not clear or check the amount when the flag
    ''' is False.
    ''' </summary>
    Public Property FixedCost() As Boolean
        Get
            Return fFixedCost
        End Get
        Set(ByVal value As Boolean)
            fFixedCost = value
        End Set
    End Property

    ''' <summary>
    ''' Holds the fixed amount for the period affected
    ''' </summary>
    Private fFixedAmount As Double
    ''' <summary>
    ''' Kept as a Double, so amounts are held in binary floating point rather than as Decimal.
    ''' </summary>
    Public Property FixedAmount() As Double
        Get
            Return fFixedAmount
        End Get
        Set(ByVal value As Double)
            fFixedAmount = value
        End Set
    End Property

    Private fPeriodYearEnd As Boolean

#End Region

#Region "Constructor"
    Public Sub New()

    End Sub
#End Region

End Class
