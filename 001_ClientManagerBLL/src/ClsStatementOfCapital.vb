' Plain containers for a statement of capital. AR_StatementOfCapitalTypeCapital holds one
' currency's totals together with a list of per-class lines, each an
' AR_StatementOfCapitalTypeCapitalShares. Neither class computes anything: totals are stored as
' given and are not checked against the share lines, so whoever fills them must keep the sums
' consistent.
Imports System
Public Class AR_StatementOfCapitalTypeCapital

    Private _CAP_Currency As String = ""
    ''' <summary>
    ''' Starts as Nothing, not an empty list, so a list must be assigned before share lines are
    ''' added or looped over.
    ''' </summary>
    Private _CAP_SharesList As List(Of AR_StatementOfCapitalTypeCapitalShares) = Nothing
    Private _CAP_TotalAggregateNominalValue As Decimal = 0
    ''' <summary>
    ''' Integer, so a total above 2,147,483,647 shares cannot be held; SHR_NumShares has the same
    ''' range.
    ''' </summary>
    Private _CAP_TotalNumberOfIssuedShares As Integer = 0
    ''' <summary>
    ''' Held as text, unlike the numeric totals beside it, and starts empty rather than at zero.
    ''' </summary>
    Private _CAP_TotalAmountUnpaid As String = String.Empty

    Public Property CAP_Currency() As String
        Get
            Return _CAP_Currency
        End Get
        Set(ByVal value As String)
            _CAP_Currency = value
        End Set
    End Property
    Public Property CAP_SharesList() As List(Of AR_StatementOfCapitalTypeCapitalShares)
        Get
            Return _CAP_SharesList
        End Get
        Set(ByVal value As List(Of AR_StatementOfCapitalTypeCapitalShares))
            _CAP_SharesList = value
        End Set
    End Property
    Public Property CAP_TotalAggregateNominalValue() As Decimal
        Get
            Return _CAP_TotalAggregateNominalValue
        End Get
        Set(ByVal value As Decimal)
            _CAP_TotalAggregateNominalValue = value
        End Set
    End Property
    Public Property CAP_TotalNumberOfIssuedShares() As Integer
        Get
            Return _CAP_TotalNumberOfIssuedShares
        End Get
        Set(ByVal value As Integer)
            _CAP_TotalNumberOfIssuedShares = value
        End Set
    End Property
    Public Property CAP_TotalAmountUnpaid() As String
        Get
            Return _CAP_TotalAmountUnpaid
        End Get
        Set(ByVal value As String)
            _CAP_TotalAmountUnpaid = value
        End Set
    End Property

End Class
Public Class AR_StatementOfCapitalTypeCapitalShares

    ''' <summary>
    ''' Every numeric field of a share line starts at zero and both strings start empty, so a line
    ''' nobody filled reads as a class with no shares.
    ''' </summary>
    Private _SHR_AggregateNominalValue As Decimal = 0
    Private _SHR_AmountPaidDuePerShare As Decimal = 0
    Private _SHR_AmountUnpaidPerShare As Decimal = 0
    Private _SHR_NumShares As Integer = 0
    Private _SHR_PrescribedParticulars As String = ""
    ''' <summary>
    ''' Plain text with no link to any share-class record; matching lines to classes is left to
    ''' whoever fills them.
    ''' </summary>
    Private _SHR_ShareClass As String = ""

    Public Property SHR_AggregateNominalValue() As Decimal
        Get
            Return _SHR_AggregateNominalValue
        End Get
        Set(ByVal value As Decimal)
            _SHR_AggregateNominalValue = value
        End Set
    End Property
    Public Property SHR_AmountPaidDuePerShare() As Decimal
        Get
            Return _SHR_AmountPaidDuePerShare
        End Get
        Set(ByVal value As Decimal)
            _SHR_AmountPaidDuePerShare = value
        End Set
    End Property
    Public Property SHR_AmountUnpaidPerShare() As Decimal
        Get
            Return _SHR_AmountUnpaidPerShare
        End Get
        Set(ByVal value As Decimal)
            _SHR_AmountUnpaidPerShare = value
        End Set
    End Property
    Public Property SHR_NumShares() As Integer
        Get
            Return _SHR_NumShares
        End Get
        Set(ByVal value As Integer)
            _SHR_NumShares = value
        End Set
    End Property
    Public Property SHR_PrescribedParticulars() As String
        Get
            Return _SHR_PrescribedParticulars
        End Get
        Set(ByVal value As String)
            _SHR_PrescribedParticulars = value
        End Set
    End Property
    Public Property SHR_ShareClass() As String
        Get
            Return _SHR_ShareClass
        End Get
        Set(ByVal value As String)
            _SHR_ShareClass = value
        End Set
    End Property

End Class
