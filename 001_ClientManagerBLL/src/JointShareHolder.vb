' Provides two unrelated classes: a joint share holder record and a set of country and currency
' lookups. JointShareHolder can be built from values or from a data row, and both constructors
' apply the same rule. When a nonzero FK RefNo is present, the linked record's corporate flag and
' names replace the holder's own. A corporate link keeps its name in Surname and clears Forename.
' CountryLookups converts the compact codes GBSCT, GBNIR, GBENG and GBWLS to hyphenated forms
' before the description lookups. It also maps those hyphenated codes directly to the region names
' without querying the table.
Imports DAC_DAL
Imports System.Text
Imports System.Data.Common

Public Class JointShareHolder

    Private mCompanyNo As Long
    ' 1177 : Update references to CID by replacing it with RefNo
    Private mRefNo As Long
    Private mMember_No As Long
    Private mForename As String
    Private mSurname As String
    Private mCorporate As Boolean
    ''' <summary>
    ''' Zero means the holder's own names and corporate flag are used. Any other value makes the
    ''' constructors take them from the linked FK fields instead.
    ''' </summary>
    Private mFKRefNo As Long

    ''' <summary>
    ''' Shares the mMember_No field with MemberNo, so setting either one changes both.
    ''' </summary>
    Public Property Member_No() As Long
        Set(ByVal value As Long)
            mMember_No = value
        End Set
        Get
            Return mMember_No
        End Get
    End Property

    ''' <summary>
    ''' The holder's own names and corporate flag are stored first. When pFKRefNo is nonzero they
    ''' are overwritten: a corporate link takes pFKName as Surname with an empty Forename, and a
    ''' non-corporate link takes pFKForename and pFKSurname.
    ''' </summary>
    Public Sub New(ByVal pRefno As Long, ByVal pCompanyNo As Long, ByVal pMemberNo As Long, ByVal pForename As String, ByVal pSurname As String, ByVal pCorporate As Boolean, _
                   ByVal pFKRefNo As Long, ByVal pFKName As String, ByVal pFKForename As String, ByVal pFKSurname As String, ByVal pFKCorporate As Boolean)
        CompanyNo = pCompanyNo
        mRefNo = pRefno
        mMember_No = pMemberNo
        mForename = pForename
        mSurname = pSurname
        mCorporate = pCorporate
        mFKRefNo = pFKRefNo

        If mFKRefNo = 0 Then
            'Do nothing
        Else
            mCorporate = pFKCorporate
            If mCorporate = True Then
                mForename = ""
                mSurname = pFKName
            Else
                mForename = pFKForename
                mSurname = pFKSurname
            End If
        End If

    End Sub

    Sub New(ByVal pRow As DataRow)
        'Hydrates a JointShareHolder from a row of the Joint table.
        Try
            With pRow
                mCompanyNo = NzLong(.Item("Company_No"), 0)
                mRefNo = NzLong(.Item("Refno"), 0)
                mMember_No = NzLong(.Item("Member_No"), 0)
                mForename = NzString(.Item("Forename"), "")
                mSurname = NzString(.Item("Surname"), "")
                mCorporate = NzBoolean(.Item("Corporate"), False)
                mFKRefNo = NzLong(.Item("FK_RefNo"), 0)

                ' The FKCorporate, FKName, FKForename and FKSurname columns are read only when
                ' FK_RefNo is nonzero, so a row with no link does not need them.
                If FKRefNo = 0 Then
                    'Do nothing
                Else
                    mCorporate = NzBoolean(.Item("FKCorporate"), False)
                    If mCorporate = True Then
                        mForename = ""
                        mSurname = NzString(.Item("FKName"), "")
                    Else
                        mForename = NzString(.Item("FKForename"), "")
                        mSurname = NzString(.Item("FKSurname"), "")
                    End If
                End If
            End With

        Catch ex As Exception
            ' Any failure while reading the row, such as a missing column, is rethrown as one
            ' general exception with the original as its inner exception.
            Throw New Exception("Class JointShareHolder - DataRow passed to New is not in the correct format!", ex)
        End Try
    End Sub

    Public Property CompanyNo() As Long
        Get
            Return mCompanyNo
        End Get
        Set(ByVal value As Long)
            mCompanyNo = value
        End Set
    End Property

    ' 1177 : Update references to CID by replacing it with RefNo
    Public Property RefNo() As Long
        Get
            Return mRefNo
        End Get
        Set(ByVal value As Long)
            mRefNo = value
        End Set
    End Property

    Public Property MemberNo() As Long
        Get
            Return mMember_No
        End Get
        Set(ByVal value As Long)
            mMember_No = value
        End Set
    End Property

    Public Property Forename() As String
        Get
            Return mForename
        End Get
        Set(ByVal value As String)
            mForename = value
        End Set
    End Property

    Public Property Surname() As String
        Get
            Return mSurname
        End Get
        Set(ByVal value As String)
            mSurname = value
        End Set
    End Property

    Public Property Corporate() As Boolean
        Get
            Return mCorporate
        End Get
        Set(ByVal value As Boolean)
            mCorporate = value
        End Set
    End Property

    Public Property FKRefNo() As Long
        Get
            Return mFKRefNo
        End Get
        Set(ByVal value As Long)
            mFKRefNo = value
        End Set
    End Property

    Public ReadOnly Property Named() As String
        Get
            ' LTrim removes the leading space left by an empty forename, so a corporate holder
            ' with Surname "Acme Ltd" gives "Acme Ltd" and "Jo" "Lee" gives "Jo Lee".
            Return LTrim(mForename & " " & mSurname)
        End Get
    End Property
End Class

Public Class CountryLookups

#Region "Get Country Codes"

    Public Function bo_GetCurrencyCodes() As DataTable
        Try
            Return Dac.ExecDataReader("Select Country,Code From CurrencyCodes ORDER BY RefNo ASC", False)
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    Public Function bo_GetAllCountryCodes(ByVal Itype As Integer) As DataTable
        Try
            Dim params(0) As DbParameter

            ' The parameter is the string "0", so the query returns only countries whose Type
            ' column for the chosen list differs from "0".
            params(0) = Dac.Parameter("@Type", "0")

            Dim CountryCodeSQLString As String = "Select RefNo, Country,Code From CountryCodes"

            ' An Itype of 2 or 3 selects the matching Type and TypeOrder columns. Every other
            ' value, including 0 or 1, falls back to Type1 and TypeOrder1.
            Select Case Itype
                Case 2
                    CountryCodeSQLString += " where Type2 <> @Type order by TypeOrder2"
                Case 3
                    CountryCodeSQLString += " where Type3 <> @Type order by TypeOrder3"
                Case Else
                    CountryCodeSQLString += " where Type1 <> @Type order by TypeOrder1"
            End Select
            Return Dac.ExecuteDataTable(CountryCodeSQLString, params)
        Catch ex As Exception
            Throw ex
        End Try
    End Function

#End Region

#Region "Lookup Country code/description"
    Public Function bo_GetCountryDesc(ByVal CodeIn As String) As String
        Dim sSQL As String = ""
        Dim sbSQL As New StringBuilder
        Dim CodeToUse As String

        ' Uses the same mapping as bo_GetCountryCode: for example, "GBSCT" is looked up as
        ' "GB-SCT", and other codes pass through unchanged.
        Select Case CodeIn
            Case "GBSCT"
                CodeToUse = "GB-SCT"
            Case "GBNIR"
                CodeToUse = "GB-NIR"
            Case "GBENG"
                CodeToUse = "GB-ENG"
            Case "GBWLS"
                CodeToUse = "GB-WLS"
            Case Else
                CodeToUse = CodeIn
        End Select

        sbSQL.AppendFormat("Select Country, Code From CountryCodes where Code = '{0}'", EscapeSingleQuotes(CodeToUse))
        sSQL = sbSQL.ToString

        Dim Refrec As DataTable
        Try
            Refrec = Dac.ExecDataTable(sSQL)
        Catch ex As Exception
            Throw ex
        End Try

        ' Returns "Undefined" when no code matches, and an empty string when the matched row has a
        ' null Country.
        If Refrec.Rows.Count > 0 Then
            Dim Refrow As DataRow = Refrec.Rows.Item(0)
            bo_GetCountryDesc = IIf(IsDBNull(Refrow("Country")), String.Empty, Refrow("Country"))
        Else
            bo_GetCountryDesc = "Undefined"
        End If
    End Function

    Public Function bo_GetCountryCode(ByVal CodeIn As String) As String

        Dim CodeToUse As String

        Select Case CodeIn
            Case "GBSCT"
                CodeToUse = "GB-SCT"
            Case "GBNIR"
                CodeToUse = "GB-NIR"
            Case "GBENG"
                CodeToUse = "GB-ENG"
            Case "GBWLS"
                CodeToUse = "GB-WLS"
            Case Else
                CodeToUse = CodeIn
        End Select
        bo_GetCountryCode = CodeToUse
    End Function

    Public Function GetCountryFromCode(ByVal sCode As String) As String
        Dim params(0) As DbParameter
        Dim drCountry As DataRow
        ' The code is normalised first. If no row matches, the normalised code itself is returned,
        ' so "GBSCT" with no table entry yields "GB-SCT" rather than an empty string.
        sCode = bo_GetCountryCode(sCode)
        params(0) = Dac.Parameter("@Cde", sCode)
        Try
            drCountry = Dac.ExecuteFirstDataRow("SELECT [Country] FROM [CountryCodes] WHERE [Code] = @Cde", params)
            If Not drCountry Is Nothing Then
                Return NzString(drCountry.Item("Country"), "")
            Else
                Return sCode
            End If

        Catch ex As Exception

            GetCountryFromCode = String.Empty
            Throw ex
        End Try
    End Function

    Public Function GetCountryCodeFromDesc(ByVal sCodeIn As String) As String
        'Takes      a country description and returns the code.

        'GBSCT - United Kingdom Scotland, Olds GB-SCT , Code = "GB-SCT", description = Scotland
        'GBNIR - United Kingdom Northern Ireland, Olds GB-NIR , Code = "GB-NIR", description = Northern Ireland
        'GBENG - United Kingdom England, Olds GB-ENG , Code = "GB-ENG", description = England
        'GBWLS - United Kingdom Wales, Olds GB-WLS , Code = "GB-WLS", description = Wales

        'GBSPL - United Kingdom Scottish Partnerships (GB-SPL)  No Longer Used
        'GBNPL - United Kingdom Northern Irish Partnerships (GB-NPL)  No Longer Used

        Dim drtbl As DataTable
        Dim drCountry As DataRow

        Dim sbSQL As New StringBuilder
        Dim sSQL As String = ""

        Dim CodeToUse As String = "UNDEF"
        ' The four hyphenated GB codes return their region names, for example "GB-WLS" gives
        ' "Wales", and jump past the query. Every other input is treated as a description and
        ' looked up in the Country column.
        Select Case sCodeIn
            Case "GB-SCT"
                CodeToUse = "Scotland"
                GoTo ReturnCode
            Case "GB-NIR"
                CodeToUse = "Northern Ireland"
                GoTo ReturnCode
            Case "GB-ENG"
                CodeToUse = "England"
                GoTo ReturnCode
            Case "GB-WLS"
                CodeToUse = "Wales"
                GoTo ReturnCode
            Case Else
                sbSQL.AppendFormat("Select Code From CountryCodes where Country = '{0}'", EscapeSingleQuotes(sCodeIn))
                sSQL = sbSQL.ToString

                Try
                    drtbl = Dac.ExecDataTable(sSQL)
                Catch ex As Exception
                    Throw ex
                End Try

                ' "UNDEF" stays as the result when no row matches or the matched Code is null.
                If drtbl.Rows.Count > 0 Then
                    drCountry = drtbl.Rows.Item(0)
                    CodeToUse = IIf(IsDBNull(drCountry("code")), "UNDEF", drCountry("code"))
                End If
        End Select

ReturnCode:

        Return CodeToUse
    End Function


#End Region
End Class
