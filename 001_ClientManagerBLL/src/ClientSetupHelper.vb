' Holds client setup data: address variants built on Address, a person record, and a form class
' that reads and writes a fixed set of columns on one clientstore row, chosen by refno. The
' address subclasses only add fields and override ToString with fixed labels; ServiceAddress
' appends its FormName to the label. R64_8Form builds its UPDATE and SELECT statements as text and
' passes them to Dac. String values are escaped by doubling single quotes before they go into the
' statement. ClientRefno must be set, normally through the Int64 constructor, before Save or
' GetDetails is called, because both use it as the only row filter.
Imports System.Text
Imports DAC_DAL

Public Class ResidentialAddress
    Inherits Address


    Public Sub New()
        MyBase.New()
    End Sub

    Private _SameAsServiceAddress As Boolean
    Public Property SameAsServiceAddress() As Boolean
        Get
            Return _SameAsServiceAddress
        End Get
        Set(ByVal Value As Boolean)
            _SameAsServiceAddress = Value
        End Set
    End Property

    Private _SecureAddressIndicator As Boolean
    Public Property SecureAddressIndicator() As Boolean
        Get
            Return _SecureAddressIndicator
        End Get
        Set(ByVal Value As Boolean)
            _SecureAddressIndicator = Value
        End Set
    End Property

    ''' <summary>
    ''' Returns a constant label, so two instances with different flag values give the same text.
    ''' </summary>
    Overrides Function tostring() As String
        Return "ResidentialAddress"
    End Function
End Class

Public Class CompanyAddress
    Inherits Address
    Public Sub New()
        MyBase.new()
    End Sub

    Private careofNameField As String
    Public Property CareofName() As String
        Get
            Return Me.careofNameField
        End Get
        Set(ByVal value As String)
            Me.careofNameField = value
        End Set
    End Property

    Private poBoxField As String
    Public Property PoBox() As String
        Get
            Return Me.poBoxField
        End Get
        Set(ByVal value As String)
            Me.poBoxField = value
        End Set
    End Property
    Overrides Function tostring() As String
        Return "CompanyAddress"
    End Function
End Class

Public Class Person

    Public Sub New()

    End Sub

    Private m_title As String
    Private m_forename As String
    Private m_otherForenames As String
    Private m_surname As String
    ''' <summary>
    ''' DOB is a DateTime value type, so when nothing is assigned it holds DateTime.MinValue rather
    ''' than Nothing; HasDOB is kept as a separate flag beside it.
    ''' </summary>
    Private m_DOB As DateTime
    Private m_Nationality As String
    Public Property Title() As String
        Get
            Return m_title
        End Get
        Set(ByVal value As String)
            m_title = value
        End Set
    End Property
    Public Property Forename() As String
        Get
            Return m_forename
        End Get
        Set(ByVal value As String)
            m_forename = value
        End Set
    End Property
    Public Property OtherForenames() As String
        Get
            Return m_otherForenames
        End Get
        Set(ByVal value As String)
            m_otherForenames = value
        End Set
    End Property
    Public Property Surname() As String
        Get
            Return m_surname
        End Get
        Set(ByVal value As String)
            m_surname = value
        End Set
    End Property
    Public Property DOB() As DateTime
        Get
            Return m_DOB
        End Get
        Set(ByVal value As DateTime)
            m_DOB = value
        End Set
    End Property
    Public Property Nationality() As String
        Get
            Return m_Nationality
        End Get
        Set(ByVal value As String)
            m_Nationality = value
        End Set
    End Property
    Private _HasDOB As Boolean
    Public Property HasDOB() As Boolean
        Get
            Return _HasDOB
        End Get
        Set(ByVal Value As Boolean)
            _HasDOB = Value
        End Set
    End Property

End Class


Public Class ServiceAddress
    Inherits Address


    Public Sub New()
        MyBase.New()
    End Sub

    Private _SameAsRegisteredOffice As Boolean
    Public Property SameAsRegisteredOffice() As Boolean
        Get
            Return _SameAsRegisteredOffice
        End Get
        Set(ByVal Value As Boolean)
            _SameAsRegisteredOffice = Value
        End Set
    End Property

    Private _FormName As String
    Public Property FormName() As String
        Get
            Return _FormName
        End Get
        Set(ByVal Value As String)
            _FormName = Value
        End Set
    End Property
    ''' <summary>
    ''' VB's &amp; treats a Nothing FormName as empty, so the result is just "ServiceAddress" until
    ''' FormName is set; with FormName "A1" it gives "ServiceAddressA1".
    ''' </summary>
    Overrides Function tostring() As String
        Return "ServiceAddress" & FormName
    End Function
End Class

Public Class R64_8Form

    ''' <summary>
    ''' Filled only by GetDetails from the type column, and set to "Other" when that column is null.
    ''' </summary>
    Private fClientType As String

    Private _ClientRefno As Int64
    Public Property ClientRefno() As Int64
        Get
            Return _ClientRefno
        End Get
        Set(ByVal Value As Int64)
            _ClientRefno = Value
        End Set
    End Property

    Private _PAYE As Boolean
    Public Property PAYE() As Boolean
        Get
            Return _PAYE
        End Get
        Set(ByVal Value As Boolean)
            _PAYE = Value
        End Set
    End Property

    Private _PAYERef As String
    Public Property PAYERef() As String
        Get
            Return _PAYERef
        End Get
        Set(ByVal Value As String)
            _PAYERef = Value
        End Set
    End Property

    Private _SelfEmployed As Boolean
    Public Property SelfEmployed() As Boolean
        Get
            Return _SelfEmployed
        End Get
        Set(ByVal Value As Boolean)
            _SelfEmployed = Value
        End Set
    End Property

    Private _SelfAssessment As Boolean
    Public Property SelfAssessment() As Boolean
        Get
            Return _SelfAssessment
        End Get
        Set(ByVal Value As Boolean)
            _SelfAssessment = Value
        End Set
    End Property

    Private _UTRIssued As Boolean
    Public Property UTRIssued() As Boolean
        Get
            Return _UTRIssued
        End Get
        Set(ByVal Value As Boolean)
            _UTRIssued = Value
        End Set
    End Property

    Private _TaxCredits As Boolean
    Public Property TaxCredits() As Boolean
        Get
            Return _TaxCredits
        End Get
        Set(ByVal Value As Boolean)
            _TaxCredits = Value
        End Set
    End Property

    Private _JointClaimantName As String
    Public Property JointClaimantName() As String
        Get
            Return _JointClaimantName
        End Get
        Set(ByVal Value As String)
            _JointClaimantName = Value
        End Set
    End Property

    Private _JointClaimantNINO As String
    Public Property JointClaimantNINO() As String
        Get
            Return _JointClaimantNINO
        End Get
        Set(ByVal Value As String)
            _JointClaimantNINO = Value
        End Set
    End Property

    Private _VATNo As String
    Public Property VATNo() As String
        Get
            Return _VATNo
        End Get
        Set(ByVal Value As String)
            _VATNo = Value
        End Set
    End Property

    Private _VAT As Boolean
    Public Property VAT() As Boolean
        Get
            Return _VAT
        End Get
        Set(ByVal Value As Boolean)
            _VAT = Value
        End Set
    End Property


    Private _IsVATRegistered As Boolean
    Public Property IsVATRegistered() As Boolean
        Get
            Return _IsVATRegistered
        End Get
        Set(ByVal Value As Boolean)
            _IsVATRegistered = Value
        End Set
    End Property

    Private _NINO As String
    Public Property NINO() As String
        Get
            Return _NINO
        End Get
        Set(ByVal Value As String)
            _NINO = Value
        End Set
    End Property

    Private _TaxReturn As Boolean
    Public Property TaxReturn() As Boolean
        Get
            Return _TaxReturn
        End Get
        Set(ByVal Value As Boolean)
            _TaxReturn = Value
        End Set
    End Property

    ''' <summary>
    ''' Leaves ClientRefno at 0, so Save or GetDetails then filter on refno = 0.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(lClient As Int64)
        ClientRefno = lClient
    End Sub

    ''' <summary>
    ''' Doubles every single quote so the value can sit inside a quoted SQL literal; for example
    ''' O'Neil becomes O''Neil.
    ''' </summary>
    Private Shared Function SqlText(ByVal sValue As String) As String
        Return Replace(sValue, "'", "''")
    End Function

    ''' <summary>
    ''' Save the R64-8 information
    ''' </summary>
    Public Sub Save()
        Dim sb As New StringBuilder

        sb.Append("UPDATE clientstore SET ")
        ' Boolean.ToString gives True or False, and these flags are placed in the statement
        ' without quotes.
        sb.Append("R64_8PAYE = " & PAYE.ToString() & ", ")
        sb.Append("R64_8SelfEmployed = " & SelfEmployed.ToString() & ", ")
        sb.Append("R64_8HasTaxCredits = " & TaxCredits.ToString() & ", ")
        sb.Append("R64_8JointClaimantName = '" & SqlText(JointClaimantName) & "', ")
        ' The NINO is upper-cased before escaping, so "ab12" is stored as "AB12" whatever case the
        ' caller used.
        sb.Append("R64_8JointClaimantNINO = '" & SqlText(UCase(JointClaimantNINO)) & "', ")
        sb.Append("R64_8VATRegNumber = '" & SqlText(VATNo) & "', ")
        ' Unlike the other flags, VAT is concatenated inside quotes, so it is written as the text
        ' 'True' or 'False'.
        sb.Append("R64_8VAT = '" & VAT & "', ")
        sb.Append("UTRIssued = " & UTRIssued.ToString() & ", ")
        sb.Append("isSelfAssessment = " & SelfAssessment.ToString() & ", ")
        sb.Append("nino = '" & SqlText(NINO) & "', ")
        sb.Append("payeref = '" & SqlText(PAYERef) & "', ")
        ' The last SET item has no trailing comma; a column added after it needs a comma added
        ' here, or the statement becomes invalid.
        sb.Append("r64_8_taxreturn = " & TaxReturn.ToString() & " ")
        ' ClientRefno is numeric, so it is appended unquoted; this clause limits the update to
        ' that client's row.
        sb.Append("WHERE refno = " & ClientRefno.ToString() & " ")

        Dim s As string = sb.ToString
        ' Any failure from the execution is passed back to the caller, so Save reports problems
        ' only by throwing.
        Try
            Dac.execnonquery(s)
        Catch ex As Exception
            Throw ex
        End Try

    End Sub
    ''' <summary>
    ''' Get R64_8 details
    ''' </summary>
    Public Function GetDetails() As Boolean
        Dim sb As New StringBuilder

        ' Only these columns are read, so properties whose columns are not selected here keep
        ' whatever values they already hold.
        sb.Append("SELECT R64_8PAYE, R64_8SelfEmployed, R64_8HasTaxCredits, R64_8JointClaimantName, R64_8JointClaimantNINo, R64_8VAT, UTRIssued, isSelfAssessment, [TYPE], r64_8_taxreturn ")
        sb.Append("FROM clientstore WHERE refno = " & ClientRefno.ToString)

        Dim s As String = sb.ToString

        Try
            Dim oDataTable As DataTable = Dac.execdatareader(s, False)
            ' When no row matches, every property keeps its current value and the method still
            ' returns True.
            If oDataTable.Rows.Count > 0 Then
                Dim oRow As DataRow = oDataTable.Rows(0)

                ' These columns are assigned without a DBNull check; a null would fail the
                ' implicit conversion to Boolean, raising an exception that the Catch below
                ' rethrows.
                PAYE = oRow.Item("R64_8PAYE")
                SelfEmployed = oRow.Item("R64_8SelfEmployed")
                TaxCredits = oRow.Item("R64_8HasTaxCredits")
                ' IIf evaluates both branches before choosing, so both column reads always happen;
                ' a null name becomes an empty string.
                JointClaimantName = IIf(IsDBNull(oRow.Item("R64_8JointClaimantName")), "", oRow.Item("R64_8JointClaimantName"))
                JointClaimantNINO = IIf(IsDBNull(oRow.Item("R64_8jointClaimantNINO")), "", oRow.Item("R64_8jointClaimantNINO"))
                ' A null column gives the string "False", which the implicit conversion to the
                ' Boolean property turns into False.
                VAT = IIf(IsDBNull(oRow.Item("R64_8VAT")), "False", oRow.Item("R64_8VAT"))
                UTRIssued = oRow.Item("UTRIssued")
                SelfAssessment = oRow.Item("isSelfAssessment")
                ' A null type falls back to "Other", so fClientType is never left as DBNull after
                ' a row is read.
                fClientType = IIf(IsDBNull(oRow.Item("type")), "Other", oRow.Item("type"))
                TaxReturn = IIf(IsDBNull(oRow.Item("r64_8_taxreturn")), False, oRow.Item("r64_8_taxreturn"))
            End If
            ' True is returned whether or not a row was found; callers can only detect a failure
            ' through the exception.
            Return True
        Catch ex As Exception
            Throw ex
        End Try

    End Function

    Overrides Function tostring() As String
        Return "R64-8 Form"
    End Function
End Class
