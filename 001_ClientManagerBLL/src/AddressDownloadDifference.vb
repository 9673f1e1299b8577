''' <summary>
''' A download difference on a whole address. The held and downloaded addresses are kept as they
''' were given (an Address or its one-line text), and the values shown are their one-line text.
''' The address types (e.g. "RES", "SER") of both sides are kept for the service address choice.
''' </summary>
Public Class AddressDownloadDifference
    Inherits DownloadDifference

    Private _CurrentAddress As Object
    Private _DownloadAddress As Object

    Public ReadOnly Property CurrentAddress() As Object
        Get
            Return _CurrentAddress
        End Get
    End Property

    Public ReadOnly Property DownloadAddress() As Object
        Get
            Return _DownloadAddress
        End Get
    End Property

    Public Property CurrentAddressType() As String = String.Empty

    Public Property DownloadAddressType() As String = String.Empty

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal sSection As String, ByVal sDesc As String, ByVal oCurrent As Object, ByVal oDownload As Object, ByVal sFieldName As String)
        MyBase.New(sSection, sDesc, AddressLine(oCurrent), AddressLine(oDownload))
        m_Field = sFieldName
        _CurrentAddress = oCurrent
        _DownloadAddress = oDownload
    End Sub

    ''' <summary>
    ''' Copies the base fields and, from another address difference, the addresses and their types.
    ''' </summary>
    Public Overrides Sub Clone(ByRef oDiff As DownloadDifference)
        MyBase.Clone(oDiff)
        Dim oAddr As AddressDownloadDifference = TryCast(oDiff, AddressDownloadDifference)
        If oAddr IsNot Nothing Then
            _CurrentAddress = oAddr.CurrentAddress
            _DownloadAddress = oAddr.DownloadAddress
            CurrentAddressType = oAddr.CurrentAddressType
            DownloadAddressType = oAddr.DownloadAddressType
        End If
    End Sub

    ''' <summary>
    ''' An Address as one line of its filled parts (premise, street, town, county, postcode,
    ''' country); anything else as its text.
    ''' </summary>
    Private Shared Function AddressLine(ByVal oAddress As Object) As String
        Dim oAdd As Address = TryCast(oAddress, Address)
        If oAdd Is Nothing Then
            Return If(oAddress Is Nothing, String.Empty, oAddress.ToString)
        End If
        Dim lstParts As New List(Of String)
        For Each sPart As String In New String() {oAdd.Premise, oAdd.Street, oAdd.Town, oAdd.County, oAdd.Postcode, oAdd.Country}
            If Not String.IsNullOrEmpty(sPart) AndAlso sPart.Trim <> String.Empty Then lstParts.Add(sPart.Trim)
        Next
        Return String.Join(", ", lstParts)
    End Function
End Class
