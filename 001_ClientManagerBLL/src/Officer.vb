' Holds one officer appointment that links a client or person to an officer role, together with
' its dates, name and corporation flag. Role turns the numeric type code into a title. The address
' is loaded separately by SetAddressDetails, which looks up contact rows by Refno through Dac.
' AddressDetails stays Nothing until that call finds at least one row, so call it before reading
' the address.
Imports System.Linq
Imports DAC_DAL

''' <summary>
''' Linkage Class Between Client and Officer
''' Linkage Class Between Person and Officer
''' </summary>
Public Class Officer

#Region "Instance Fields"
    Dim fOfficerKey As Long
    Dim fRefno As Long
    ''' <summary>
    ''' Officer type code, read by Role, which maps the values 1 to 5 to titles.
    ''' </summary>
    Dim fType As Integer
    Dim fApptDate As Date
    Dim fResignDate As Date
    Dim fname As String
    Dim fIsCorp As Boolean
    ''' <summary>
    ''' Set only by SetAddressDetails, since AddressDetails exposes no setter.
    ''' </summary>
    Dim fAddress As Address
    Dim fPersonKey As Long
#End Region

#Region "Instance Properties"
    Public Property OfficerKey() As Long
        Get
            Return fOfficerKey
        End Get
        Set(ByVal Value As Long)
            fOfficerKey = Value
        End Set
    End Property
    Public Property Refno() As Long
        Get
            Refno = fRefno
        End Get
        Set(ByVal Value As Long)
            fRefno = Value
        End Set
    End Property
    Public Property Type() As Integer
        Get
            Type = fType
        End Get
        Set(ByVal Value As Integer)
            fType = Value
        End Set
    End Property
    Public Property AppointmentDate() As Date
        Get
            AppointmentDate = fApptDate
        End Get
        Set(ByVal Value As Date)
            fApptDate = Value
        End Set
    End Property
    Public Property ResignationDate() As Date
        Get
            ResignationDate = fResignDate
        End Get
        Set(ByVal Value As Date)
            fResignDate = Value
        End Set
    End Property
    Public Property OfficerName() As String
        Get
            OfficerName = fname
        End Get
        Set(ByVal Value As String)
            fname = Value
        End Set
    End Property
    Public Property IsCorporation() As Boolean
        Get
            IsCorporation = fIsCorp
        End Get
        Set(ByVal Value As Boolean)
            fIsCorp = Value
        End Set
    End Property

    Public Property PersonKey() As Long
        Get
            PersonKey = fPersonKey
        End Get
        Set(ByVal Value As Long)
            fPersonKey = Value
        End Set
    End Property
    Public ReadOnly Property Role() As String
        Get
            ' Any code outside 1 to 5, including the default 0, leaves this empty string; for
            ' example, fType 6 gives "".
            Role = ""
            Select Case fType
                Case 1 : Role = "Company Secretary"
                Case 2 : Role = "Director"
                Case 3 : Role = "Chairman"
                Case 4 : Role = "Member"
                Case 5 : Role = "Other"
            End Select
        End Get
    End Property
    Public ReadOnly Property AddressDetails() As Address
        Get
            Return fAddress
        End Get
    End Property
#End Region

#Region "Public Methods"
    Public Sub New()
        ' Only this constructor sets both dates to today; the parameterised constructor does not
        ' call it.
        ResignationDate = Today
        AppointmentDate = Today
        OfficerName = ""
        IsCorporation = False
    End Sub
    Public Sub New(ByVal lrefno As Long, ByVal sOfficerName As String, ByVal pPersonkey As Long, ByVal CorporationStatus As Boolean, ByVal OfficerTypeID As Integer, ByVal CompanyID As Long, Optional ByVal dtAppointment As Date = Nothing, Optional ByVal dtResignation As Date = Nothing)
        OfficerKey = lrefno
        ' Refno takes the person key rather than lrefno, so SetAddressDetails queries contact by
        ' the person's number; lrefno goes to OfficerKey instead.
        Refno = pPersonkey
        OfficerName = sOfficerName
        IsCorporation = CorporationStatus
        PersonKey = pPersonkey
        fType = OfficerTypeID
        ' IsDate returns True for any Date argument, so an omitted date is stored as the default
        ' Date value rather than skipped.
        If IsDate(dtResignation) Then
            ResignationDate = dtResignation
        End If
        If IsDate(dtAppointment) Then
            AppointmentDate = dtAppointment
        End If
    End Sub

    ''' <summary>
    ''' Set Address Object of Current Person
    ''' </summary>
    Public Sub SetAddressDetails()
        Dim strSQL As String = "SELECT * FROM contact WHERE clientno = " & Refno.ToString
        Try
            Dim dt As DataTable = Dac.ExecDataReader(strSQL, False)

            If dt.Rows.Count > 0 Then
                ' A new Address is built for each row, so when several rows match, only the last
                ' one is kept; when none match, fAddress keeps whatever it held before.
                For Each ro As Object In dt.Rows
                    fAddress = New Address
                    ' Null columns become empty strings. IIf evaluates both branches, which does
                    ' no harm here because reading a DBNull column does not throw.
                    fAddress.Premise = IIf(IsDBNull(ro("1Address1")) = True, "", ro("1Address1"))
                    fAddress.Street = IIf(IsDBNull(ro("1Address2")) = True, "", ro("1Address2"))
                    fAddress.Town = IIf(IsDBNull(ro("1Address3")) = True, "", ro("1Address3"))
                    fAddress.County = IIf(IsDBNull(ro("1Address4")) = True, "", ro("1Address4"))
                    fAddress.Postcode = IIf(IsDBNull(ro("1Postcode")) = True, "", ro("1Postcode"))
                    fAddress.Country = IIf(IsDBNull(ro("1Country")) = True, "", ro("1Country"))
                Next
            End If
        Catch ex As Exception
            ' Any failure in the query or the column lookups, such as a missing column name,
            ' reaches the caller.
            Throw ex
        End Try

    End Sub
#End Region


End Class
