''' <summary>
''' Loads one company's header from CLIENTSTORE, plus its authentication code from
''' ClientCompanyFields, when the object is constructed with a key. The constructor runs a single
''' query and copies the first returned row into the backing fields. Callers then read or overwrite
''' those values through the plain read/write properties. Nothing is saved back to the database.
''' </summary>
Public Class clsPSCCompanyHeader

#Region "Constructors"

    Public Sub New(ByVal CompanyKey As Int64)

        ' A zero key skips the query, leaving Refno at 0, the strings at Nothing and ReviewDate at
        ' Date.MinValue.
        If CompanyKey <> 0 Then

            Try
                ' The LEFT JOIN keeps companies that have no ClientCompanyFields row; for those,
                ' CompanyCAC comes back null.
                Dim dr As DataRow

                'Need to get the other company data from clientstore
                dr = DAC_DAL.Dac.ExecuteFirstDataRow( _
                    "SELECT CS.Refno AS CompanyKey, CS.Name AS CompanyName, " & _
                        "CS.RegisteredNo AS CompanyRegisteredNo, CS.Next_AR_MadeUpTo AS CompanyReviewDate, " & _
                        "ClientCompanyFields.AuthenticationCode AS CompanyCAC, CS.TYPE AS CompanyType " & _
                        "FROM CLIENTSTORE AS CS LEFT JOIN ClientCompanyFields ON CS.Refno = ClientCompanyFields.ClientRefno " & _
                        "WHERE CS.RefNo = " & CompanyKey.ToString, Nothing)

                ' When no CLIENTSTORE row has this RefNo, the fields keep the same defaults as a
                ' zero key.
                If Not dr Is Nothing Then

                    ' Refno is taken from the row rather than from CompanyKey, so it only equals
                    ' the key when a row was found.
                    _Refno = NzLong(dr.Item("CompanyKey"), 0)
                    _Name = NzString(dr.Item("CompanyName"), "")
                    _RegisteredNo = NzString(dr.Item("CompanyRegisteredNo"), "")
                    ' ReviewDate holds CLIENTSTORE.Next_AR_MadeUpTo.
                    _ReviewDate = NzDate(dr.Item("CompanyReviewDate"), Date.MinValue)
                    _CAC = NzString(dr.Item("CompanyCAC"), "")
                    _Type = NzString(dr.Item("CompanyType"), "")

                End If

                dr = Nothing

            Catch ex As Exception

                ' Query and conversion errors reach the caller unchanged, and the object is not
                ' constructed.
                Throw

            End Try

        End If

    End Sub

#End Region

#Region "Properties"

    Private _Refno As Int64
    Public Property Refno() As Int64

        Get
            Return _Refno
        End Get
        Set(ByVal Value As Int64)
            _Refno = Value
        End Set

    End Property

    Private _Name As String
    Public Property Name() As String

        Get
            Return _Name
        End Get
        Set(ByVal Value As String)
            _Name = Value
        End Set

    End Property

    Private _RegisteredNo As String
    Public Property RegisteredNo() As String

        Get
            Return _RegisteredNo
        End Get
        Set(ByVal Value As String)
            _RegisteredNo = Value
        End Set

    End Property

    Private _ReviewDate As Date
    Public Property ReviewDate() As Date

        Get
            Return _ReviewDate
        End Get
        Set(ByVal Value As Date)
            _ReviewDate = Value
        End Set

    End Property

    Private _CAC As String
    Public Property CAC() As String

        Get
            Return _CAC
        End Get
        Set(ByVal Value As String)
            _CAC = Value
        End Set

    End Property

    Private _Type As String
    Public Property Type() As String

        Get
            Return _Type
        End Get
        Set(ByVal Value As String)
            _Type = Value
        End Set

    End Property

#End Region

End Class
