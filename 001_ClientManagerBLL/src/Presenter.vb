' Reads and writes one presenter settings record in the SYSTEM_INFO table and hands credentials on
' to callers. Presenter_BLL maps a database row to a Presenter_BO, decrypting stored secrets, and
' writes the object back, encrypting the auth code and HMRC password into separate columns first.
' The instance flag bContPwd links bo_Update to the two password-update methods, so they write
' only after an encryption in the same instance has succeeded. The Shared members let callers load
' the record without an instance and get a dictionary where the auth code and presenter ID are MD5
' hex digests.
Imports ClientManager_DAL
Imports DAC_DAL
Imports System.Security.Cryptography
Imports System.Text
Public Class Presenter_BLL
    ''' <summary>
    ''' Receives the encrypted text from clsEncryptor.EncryptRijndael; it is reset to "" before each
    ''' encryption so one secret's ciphertext is not reused for the next.
    ''' </summary>
    Dim sEPwd As String = ""
    ''' <summary>
    ''' Set by bo_Update from the result of the latest encryption and read by both password-update
    ''' methods, which write nothing while it is False. A new instance starts False, so calling
    ''' those methods directly returns 0.
    ''' </summary>
    Dim bContPwd As Boolean

    ''' <summary>
    ''' Loads the first row of SYSTEM_INFO into a Presenter_BO. Database errors are rethrown to the
    ''' caller. An empty table gives a default object with ID 0, so callers can test ID = 0 to
    ''' detect "no record".
    ''' </summary>
    Public Function bo_GetTop() As Presenter_BO
        Dim dt As New DataTable
        Dim dr As DataRow
        Dim sSQL As String = ""
        Dim sb As New System.Text.StringBuilder
        sb.Append(" Select Top 1 * From SYSTEM_INFO ")
        sSQL = sb.ToString
        Dim oRow As Presenter_BO = New Presenter_BO
        Try
            dt = Dac.ExecDataTable(sSQL)
        Catch ex As Exception
            Throw ex
        End Try

        ' Only row 0 is used; any further rows are ignored.
        If dt.Rows.Count > 0 Then
            dr = dt(0)
            oRow = ConvertRowToClass(dr)
        Else
            oRow.ID = 0
        End If
        Return oRow
    End Function

    ''' <summary>
    ''' Saves a presenter: each non-empty secret is encrypted and stored in its encrypted column
    ''' first, then the plain fields are written by bo_UpdateMe, whose result (1 or an exception) is
    ''' returned.
    ''' </summary>
    Public Function bo_Update(ByVal oData As Presenter_BO) As Integer
        bContPwd = False
        ' An empty auth code skips encryption, so the stored encrypted value is left as it is.
        If oData.AuthCode.Length > 0 Then
            sEPwd = ""
            ' The trimmed code is encrypted; the Boolean result decides whether the encrypted
            ' value in sEPwd is stored.
            bContPwd = clsEncryptor.EncryptRijndael(oData.AuthCode.ToString.Trim, sEPwd)

            If bContPwd = True Then
                oData.AuthCode = oData.AuthCode.ToUpper
                oData.AuthCode = sEPwd
                ' Runs before bo_UpdateMe and relies on bContPwd having just been set True above.
                Call bo_UpdateEncryptedCosecPassword(sEPwd, oData.ID)
            End If
        End If

        ' Same steps for the HMRC password. bContPwd is overwritten here, so the HMRC update
        ' depends only on this encryption's result.
        If oData.HMRCPassword.Length > 0 Then
            sEPwd = ""
            bContPwd = clsEncryptor.EncryptRijndael(oData.HMRCPassword.ToString.Trim, sEPwd)
            If bContPwd = True Then
                oData.HMRCPassword = sEPwd
                Call bo_UpdateEncryptedHMRCPassword(sEPwd, oData.ID)
            End If
        End If

        ' oData.AuthCode and oData.HMRCPassword now hold ciphertext, but bo_UpdateMe writes
        ' neither column, so the secrets reach the database only through the two calls above.
        Return bo_UpdateMe(oData, oData.ID)

    End Function
    ''' <summary>
    ''' Writes the address, contact, presenter and agency fields of the row whose Refno equals
    ''' Refno_In. Returns 1 when the statement runs without throwing; this is not a row count from
    ''' the database. Any failure is rethrown.
    ''' </summary>
    Public Function bo_UpdateMe(ByVal oData As Presenter_BO,
                                 ByVal Refno_In As Int64) As Integer


        Dim rowsAffected As Integer = 0
        Dim sb As New System.Text.StringBuilder
        Dim args() As System.Data.Common.DbParameter

        Try
            ' Sizes the array to 18 slots, indices 0 to 17, one per placeholder below.
            ReDim Preserve args(17)
            args(0) = Dac.Parameter("@Company_Name", oData.PresenterName)
            args(1) = Dac.Parameter("@Address1", oData.Premise)
            args(2) = Dac.Parameter("@Address2", oData.Street)
            args(3) = Dac.Parameter("@Address3", oData.PostTown)
            args(4) = Dac.Parameter("@Address4", oData.County)
            args(5) = Dac.Parameter("@PostCode", oData.PostCode)
            args(6) = Dac.Parameter("@Cosec_Country", oData.Country)
            args(7) = Dac.Parameter("@Telno", oData.Phone)
            args(8) = Dac.Parameter("@Faxno", oData.Fax)
            args(9) = Dac.Parameter("@E_Mail", oData.Email)
            args(10) = Dac.Parameter("@Cosec_PresenterID", oData.PresenterID)
            args(11) = Dac.Parameter("@CH_Email", oData.CH_Email)
            args(12) = Dac.Parameter("@send_presenter_detail", oData.DefaultPresenter)
            args(13) = Dac.Parameter("@HMRCUN", oData.HMRCUserName)
            args(14) = Dac.Parameter("@SAAgent", oData.SAAgencyRef)
            args(15) = Dac.Parameter("@CTAgent", oData.CTAgencyRef)
            args(16) = Dac.Parameter("@PAYEAgent", oData.PAYEAgencyRef)
            ' The key parameter is last because @Refno appears last in the SQL. Fill entries in
            ' the order their placeholders appear and keep that order when adding a column.
            args(17) = Dac.Parameter("@Refno", Refno_In)

            sb.Append("UPDATE SYSTEM_INFO SET ")
            sb.Append("SYSTEM_INFO.Company_Name=@Company_Name,")
            sb.Append("SYSTEM_INFO.Address1=@Address1,")
            sb.Append("SYSTEM_INFO.Address2=@Address2,")
            sb.Append("SYSTEM_INFO.Address3=@Address3,")
            sb.Append("SYSTEM_INFO.Address4=@Address4, ")
            sb.Append("SYSTEM_INFO.PostCode=@PostCode,")
            sb.Append("SYSTEM_INFO.Cosec_Country=@Cosec_Country, ")
            sb.Append("SYSTEM_INFO.Telno=@Telno,")
            sb.Append("SYSTEM_INFO.Faxno =@Faxno, ")
            ' The column name contains a hyphen, so it must be bracketed; its parameter is named
            ' @E_Mail because a hyphen cannot appear in it.
            sb.Append("SYSTEM_INFO.[E-Mail]=@E_Mail,")
            sb.Append("SYSTEM_INFO.Cosec_PresenterID=@Cosec_PresenterID, ")
            sb.Append("SYSTEM_INFO.CH_Email=@CH_Email, ")
            sb.Append("SYSTEM_INFO.send_presenter_detail=@send_presenter_detail, ")
            ' HMRCUserName is stored in the R64_8UserName column, the column ConvertRowToClass
            ' reads it back from.
            sb.Append("SYSTEM_INFO.R64_8UserName=@HMRCUN, ")
            sb.Append("SYSTEM_INFO.SAAgencyRef=@SAAgent, ")
            sb.Append("SYSTEM_INFO.CTAgencyRef=@CTAgent, ")
            sb.Append("SYSTEM_INFO.PAYEAgencyRef=@PAYEAgent ")
            sb.Append(" WHERE (((SYSTEM_INFO.Refno) = @Refno ))")


            ' The return value of the execute call is not used; success is inferred from the
            ' absence of an exception.
            Call Dac.ExecNonQueryParamnoscalar(sb.ToString(), args)
            rowsAffected = 1
        Catch ex As Exception
            rowsAffected = 0
            Throw ex
        End Try

        Return rowsAffected

    End Function

    ''' <summary>
    ''' Stores an encrypted auth code and blanks the plain-text Cosec_AuthCode column in the same
    ''' statement. Returns 1 after writing, or 0 without touching the database when bContPwd is
    ''' False.
    ''' </summary>
    Public Function bo_UpdateEncryptedCosecPassword(ByVal sPwd As String,
                                               ByVal Refno_In As Int64) As Integer


        Dim args(1) As System.Data.Common.DbParameter
        Dim sb As New System.Text.StringBuilder
        Dim rowsAffected As Integer = 0

        Try
            ' Guard tied to bo_Update: the write happens only after a successful EncryptRijndael
            ' in this instance.
            If bContPwd = True Then
                args(0) = Dac.Parameter("@Cosec_AuthCode", sPwd)
                args(1) = Dac.Parameter("@Refno", Refno_In)
                sb.Append("UPDATE SYSTEM_INFO SET ")
                ' Blanking the plain column matters because ConvertRowToClass falls back to
                ' Cosec_AuthCode only when the encrypted column is NULL.
                sb.Append("SYSTEM_INFO.encrypted_Cosec_AuthCode_password=@Cosec_AuthCode, SYSTEM_INFO.Cosec_AuthCode = ''")
                Call Dac.ExecNonQueryParamnoscalar(sb.ToString(), args)
                rowsAffected = 1
            End If

        Catch ex As Exception
            rowsAffected = 0
            Throw ex
        End Try

        Return rowsAffected

    End Function

    ''' <summary>
    ''' HMRC counterpart of bo_UpdateEncryptedCosecPassword: writes the encrypted password, blanks
    ''' R64_8Password, and returns 1, or 0 when bContPwd is False.
    ''' </summary>
    Public Function bo_UpdateEncryptedHMRCPassword(ByVal sPwd As String,
                                           ByVal Refno_In As Int64) As Integer


        Dim args(1) As System.Data.Common.DbParameter

        Dim sb As New System.Text.StringBuilder
        Dim rowsAffected As Integer = 0

        Try
            If bContPwd = True Then
                args(0) = Dac.Parameter("@HMRCPwd", sPwd)
                args(1) = Dac.Parameter("@Refno", Refno_In)
                sb.Append("UPDATE SYSTEM_INFO SET ")
                sb.Append("SYSTEM_INFO.encrypted_R64_8password=@HMRCPwd, SYSTEM_INFO.R64_8Password = '' ")
                Call Dac.ExecNonQueryParamnoscalar(sb.ToString(), args)
                rowsAffected = 1
            End If

        Catch ex As Exception
            rowsAffected = 0
            Throw ex
        End Try

        Return rowsAffected

    End Function
    ''' <summary>
    ''' Builds a Presenter_BO from a SYSTEM_INFO row. Each NULL text column becomes "" and a NULL
    ''' send_presenter_detail becomes False, so callers never see DBNull. Secrets are taken from the
    ''' encrypted column when present, otherwise from the plain-text column.
    ''' </summary>
    Private Function ConvertRowToClass(ByVal drow As DataRow) As Presenter_BO
        Dim dataobject As New Presenter_BO

        ' ID comes from Refno and is not NULL-checked, so a NULL Refno makes the assignment throw.
        dataobject.ID = drow("Refno")
        If IsDBNull(drow("Company_Name")) Then
            dataobject.PresenterName = ""
        Else
            dataobject.PresenterName = drow("Company_Name")
        End If

        If IsDBNull(drow("Cosec_PresenterId")) Then
            dataobject.PresenterID = ""
        Else
            dataobject.PresenterID = drow("Cosec_PresenterId")
        End If
        ' Encrypted column first: if it holds a value it is decrypted and Cosec_AuthCode is
        ' ignored. If it is NULL, the plain column is used, and "" when that is also NULL.
        If IsDBNull(drow("encrypted_Cosec_AuthCode_password")) = True Then
            If IsDBNull(drow("Cosec_AuthCode")) Then
                dataobject.AuthCode = ""
            Else
                dataobject.AuthCode = drow("Cosec_AuthCode")
            End If
        Else
            dataobject.AuthCode = clsEncryptor.DecryptRijndael(drow("encrypted_Cosec_AuthCode_password"))
        End If


        If IsDBNull(drow("CH_Email")) Then
            dataobject.CH_Email = ""
        Else
            dataobject.CH_Email = drow("CH_Email")
        End If

        If IsDBNull(drow("Cosec_Country")) Then
            dataobject.Country = ""
        Else
            dataobject.Country = drow("Cosec_Country")
        End If

        ' Column-to-property mapping: Address1 → Premise, Address2 → Street, Address3 → PostTown,
        ' Address4 → County. bo_UpdateMe writes them back in the same pairs.
        If IsDBNull(drow("Address4")) Then
            dataobject.County = ""
        Else
            dataobject.County = drow("Address4")
        End If

        If IsDBNull(drow("E-Mail")) Then
            dataobject.Email = ""
        Else
            dataobject.Email = drow("E-Mail")
        End If

        If IsDBNull(drow("Faxno")) Then
            dataobject.Fax = ""
        Else
            dataobject.Fax = drow("Faxno")
        End If

        If IsDBNull(drow("Telno")) Then
            dataobject.Phone = ""
        Else
            dataobject.Phone = drow("Telno")
        End If

        If IsDBNull(drow("PostCode")) Then
            dataobject.PostCode = ""
        Else
            dataobject.PostCode = drow("PostCode")
        End If

        If IsDBNull(drow("Address3")) Then
            dataobject.PostTown = ""
        Else
            dataobject.PostTown = drow("Address3")
        End If

        If IsDBNull(drow("Address1")) Then
            dataobject.Premise = ""
        Else
            dataobject.Premise = drow("Address1")
        End If

        If IsDBNull(drow("Address2")) Then
            dataobject.Street = ""
        Else
            dataobject.Street = drow("Address2")
        End If
        ' send_presenter_detail is assigned straight to a Boolean, so the column must hold a value
        ' convertible to Boolean.
        If IsDBNull(drow("send_presenter_detail")) Then
            dataobject.DefaultPresenter = False
        Else
            dataobject.DefaultPresenter = drow("send_presenter_detail")
        End If

        If IsDBNull(drow("R64_8UserName")) Then
            dataobject.HMRCUserName = ""
        Else
            dataobject.HMRCUserName = drow("R64_8UserName")
        End If
        ' Same rule as the auth code: a non-NULL encrypted_r64_8password wins and is decrypted;
        ' otherwise R64_8Password or "" is used.
        If IsDBNull(drow("encrypted_r64_8password")) = True Then
            If IsDBNull(drow("R64_8Password")) Then
                dataobject.HMRCPassword = ""
            Else
                dataobject.HMRCPassword = drow("R64_8Password")
            End If
        Else
            dataobject.HMRCPassword = clsEncryptor.DecryptRijndael(drow("encrypted_r64_8password"))
        End If

        ' The three agency references are read only by this instance mapper, not by
        ' ConvertSharedRowToClass.
        If IsDBNull(drow("SAAgencyRef")) Then
            dataobject.SAAgencyRef = ""
        Else
            dataobject.SAAgencyRef = drow("SAAgencyRef")
        End If

        If IsDBNull(drow("CTAgencyRef")) Then
            dataobject.CTAgencyRef = ""
        Else
            dataobject.CTAgencyRef = drow("CTAgencyRef")
        End If

        If IsDBNull(drow("PAYEAgencyRef")) Then
            dataobject.PAYEAgencyRef = ""
        Else
            dataobject.PAYEAgencyRef = drow("PAYEAgencyRef")
        End If

        Return dataobject
    End Function
    ''' <summary>
    ''' Shared version of bo_GetTop with the same empty-table result (ID 0). It maps through
    ''' ConvertSharedRowToClass, which does not fill the agency references.
    ''' </summary>
    Public Shared Function bo_GetSharedTop() As Presenter_BO
        Dim dt As New DataTable
        Dim sSQL As String = ""
        Dim sb As New System.Text.StringBuilder
        sb.Append(" Select Top 1 * From SYSTEM_INFO ")
        sSQL = sb.ToString
        Dim oRow As Presenter_BO = New Presenter_BO
        Try
            dt = Dac.ExecDataTable(sSQL)
        Catch ex As Exception
            Throw ex
        End Try
        If dt.Rows.Count > 0 Then

            oRow = ConvertSharedRowToClass(dt(0))

        Else
            oRow.ID = 0
        End If

        Return oRow
    End Function

    ''' <summary>
    ''' Builds a key/value bundle of submission settings from the stored record. AuthCode and
    ''' PresenterID are MD5 hex digests via EncryptMe, or "" when empty. The HMRC credentials and
    ''' CH_Email are passed as loaded, that is, already decrypted. ClearPresenterID carries the
    ''' unhashed ID.
    ''' </summary>
    Public Shared Function bo_GetSharedCredentials() As Dictionary(Of String, Object)
        Dim oData As Presenter_BO = New Presenter_BO
        Dim oDict As Dictionary(Of String, Object) = New Dictionary(Of String, Object)
        oData = bo_GetSharedTop()

        ' An empty value stays "" rather than being hashed, so callers can tell "not set" apart
        ' from a 32-character digest.
        If oData.AuthCode <> "" Then
            oDict.Add("AuthCode", EncryptMe(oData.AuthCode))
        Else
            oDict.Add("AuthCode", "")
        End If

        If oData.PresenterID <> "" Then
            oDict.Add("PresenterID", EncryptMe(oData.PresenterID))
        Else
            oDict.Add("PresenterID", "")
        End If


            ' The HMRC credentials are added without any further transformation.
            oDict.Add("HMRCUsername", oData.HMRCUserName)
            oDict.Add("HMRCPassword", oData.HMRCPassword)

            oDict.Add("Email", oData.CH_Email)

        ' The comparison uses the clear values loaded above, before any hashing. Only when both
        ' the ID and the code match the test pair do GatewayTest (1) and PackageRef take their
        ' test values; Method is 0 in both branches.
        If oData.PresenterID = "TEST_PRESENTER_ID" And oData.AuthCode = "TEST_AUTH_CODE" Then
            oDict.Add("PackageRef", "TEST_PACKAGE_REF")
            oDict.Add("GatewayTest", 1)
            oDict.Add("Method", 0)
        Else
            oDict.Add("PackageRef", "PACKAGE_REF")
            oDict.Add("GatewayTest", 0)
            oDict.Add("Method", 0)
        End If
        ' ClearPresenterID is added after the test check, so the caller gets the presenter ID both
        ' hashed (PresenterID) and unhashed.
        oDict.Add("DefaultPresenter", oData.DefaultPresenter)
        oDict.Add("ClearPresenterID", oData.PresenterID)
        Return oDict
    End Function

    ''' <summary>
    ''' Returns the MD5 digest of the UTF-8 bytes of password as lowercase hexadecimal. The 16-byte
    ''' hash always gives 32 characters, two per byte, for example a byte value of 10 becomes "0a".
    ''' The ByRef argument is not modified.
    ''' </summary>
    Public Shared Function EncryptMe(ByRef password As String) As String
        Dim md5 As New System.Security.Cryptography.MD5CryptoServiceProvider
        Dim md5Data As Byte() = System.Text.Encoding.UTF8.GetBytes(password)
        md5Data = md5.ComputeHash(md5Data)
        Dim strHex As New System.Text.StringBuilder
        Dim b = md5Data
        ' "x2" pads each byte to two digits, so the output length does not vary with the byte
        ' values.
        For Each bti In b
            strHex.Append(bti.ToString("x2").ToLower)
        Next
        Return strHex.ToString

    End Function
    ''' <summary>
    ''' Shared mapper matching ConvertRowToClass for identity, address, contact and secret columns,
    ''' with the same NULL-to-"" and encrypted-first rules. SAAgencyRef, CTAgencyRef and
    ''' PAYEAgencyRef are not read, so they keep the object's initial values.
    ''' </summary>
    Private Shared Function ConvertSharedRowToClass(ByVal drow As DataRow) As Presenter_BO
        Dim dataobject As New Presenter_BO

        dataobject.ID = drow("Refno")
        If IsDBNull(drow("Company_Name")) Then
            dataobject.PresenterName = ""
        Else
            dataobject.PresenterName = drow("Company_Name")
        End If

        If IsDBNull(drow("Cosec_PresenterId")) Then
            dataobject.PresenterID = ""
        Else
            dataobject.PresenterID = drow("Cosec_PresenterId")
        End If
        If IsDBNull(drow("encrypted_Cosec_AuthCode_password")) = True Then
            If IsDBNull(drow("Cosec_AuthCode")) Then
                dataobject.AuthCode = ""
            Else
                dataobject.AuthCode = drow("Cosec_AuthCode")
            End If
        Else
            ' The encrypted value is converted with ToString before decrypting, whereas the
            ' instance mapper passes the raw column value.
            dataobject.AuthCode = clsEncryptor.DecryptRijndael(drow("encrypted_Cosec_AuthCode_password").ToString)
        End If


        If IsDBNull(drow("CH_Email")) Then
            dataobject.CH_Email = ""
        Else
            dataobject.CH_Email = drow("CH_Email")
        End If

        If IsDBNull(drow("Cosec_Country")) Then
            dataobject.Country = ""
        Else
            dataobject.Country = drow("Cosec_Country")
        End If

        If IsDBNull(drow("Address4")) Then
            dataobject.County = ""
        Else
            dataobject.County = drow("Address4")
        End If

        If IsDBNull(drow("E-Mail")) Then
            dataobject.Email = ""
        Else
            dataobject.Email = drow("E-Mail")
        End If

        If IsDBNull(drow("Faxno")) Then
            dataobject.Fax = ""
        Else
            dataobject.Fax = drow("Faxno")
        End If

        If IsDBNull(drow("Telno")) Then
            dataobject.Phone = ""
        Else
            dataobject.Phone = drow("Telno")
        End If

        If IsDBNull(drow("PostCode")) Then
            dataobject.PostCode = ""
        Else
            dataobject.PostCode = drow("PostCode")
        End If

        If IsDBNull(drow("Address3")) Then
            dataobject.PostTown = ""
        Else
            dataobject.PostTown = drow("Address3")
        End If

        If IsDBNull(drow("Address1")) Then
            dataobject.Premise = ""
        Else
            dataobject.Premise = drow("Address1")
        End If

        If IsDBNull(drow("Address2")) Then
            dataobject.Street = ""
        Else
            dataobject.Street = drow("Address2")
        End If
        If IsDBNull(drow("send_presenter_detail")) Then
            dataobject.DefaultPresenter = False
        Else
            dataobject.DefaultPresenter = drow("send_presenter_detail")
        End If
        If IsDBNull(drow("R64_8UserName")) Then
            dataobject.HMRCUserName = ""
        Else
            dataobject.HMRCUserName = drow("R64_8UserName")
        End If
        ' Unlike the auth-code branch above, this test omits "= True", but it behaves the same.
        If IsDBNull(drow("encrypted_r64_8password")) Then
            If IsDBNull(drow("R64_8Password")) Then
                dataobject.HMRCPassword = ""
            Else
                dataobject.HMRCPassword = drow("R64_8Password")
            End If
        Else
            dataobject.HMRCPassword = clsEncryptor.DecryptRijndael(drow("encrypted_r64_8password").ToString)
        End If


        Return dataobject
    End Function

End Class

''' <summary>
''' Plain data holder for one SYSTEM_INFO record, filled by the mappers and read by bo_UpdateMe.
''' Each text field except the HMRC and agency ones starts as "", so a new object (ID 0) reads as an
''' empty record.
''' </summary>
Public Class Presenter_BO
    ''' <summary>
    ''' Holds the Refno key; 0 marks "no record loaded", as returned by bo_GetTop on an empty table.
    ''' </summary>
    Private _ID As Int64 = 0
    Private _PresenterName As String = ""
    Private _Premise As String = ""
    Private _Street As String = ""
    Private _PostTown As String = ""
    Private _County As String = ""
    Private _PostCode As String = ""
    Private _Country As String = ""
    Private _Phone As String = ""
    Private _Fax As String = ""
    Private _Email As String = ""
    Private _PresenterID As String = ""
    ''' <summary>
    ''' Holds the clear auth code after loading, but holds ciphertext after bo_Update has encrypted
    ''' it.
    ''' </summary>
    Private _AuthCode As String = ""
    Private _CH_Email As String = ""
    Private _DefaultPresenter As Boolean = False
    ''' <summary>
    ''' The HMRC fields have no initializer, so they are Nothing until one of the mappers assigns
    ''' them.
    ''' </summary>
    Private _HMRCUserName As String
    Private _HMRCPassword As String
    ''' <summary>
    ''' The agency fields are declared without a type and default to Nothing. When loaded through
    ''' ConvertSharedRowToClass they stay Nothing.
    ''' </summary>
    Private _SAAgencyRef


    Private _CTAgencyRef


    Private _PAYEAgencyRef

    Property ID() As Int64
        Get
            Return _ID
        End Get
        Set(value As Int64)
            _ID = value
        End Set
    End Property

    Property PresenterName() As String
        Get
            Return _PresenterName
        End Get
        Set(value As String)
            _PresenterName = value
        End Set
    End Property

    Property Premise() As String
        Get
            Return _Premise
        End Get
        Set(value As String)
            _Premise = value
        End Set
    End Property

    Property Street() As String
        Get
            Return _Street
        End Get
        Set(value As String)
            _Street = value
        End Set
    End Property

    Property PostTown() As String
        Get
            Return _PostTown
        End Get
        Set(value As String)
            _PostTown = value
        End Set
    End Property

    Property County() As String
        Get
            Return _County
        End Get
        Set(value As String)
            _County = value
        End Set
    End Property

    Property PostCode() As String
        Get
            Return _PostCode
        End Get
        Set(value As String)
            _PostCode = value
        End Set
    End Property

    Property Country() As String
        Get
            Return _Country
        End Get
        Set(value As String)
            _Country = value
        End Set
    End Property

    Property Phone() As String
        Get
            Return _Phone
        End Get
        Set(value As String)
            _Phone = value
        End Set
    End Property

    Property Fax() As String
        Get
            Return _Fax
        End Get
        Set(value As String)
            _Fax = value
        End Set
    End Property

    Property Email() As String
        Get
            Return _Email
        End Get
        Set(value As String)
            _Email = value
        End Set
    End Property

    Property PresenterID() As String
        Get
            Return _PresenterID
        End Get
        Set(value As String)
            _PresenterID = value
        End Set
    End Property

    Property AuthCode() As String
        Get
            Return _AuthCode
        End Get
        Set(value As String)
            _AuthCode = value
        End Set
    End Property

    Property CH_Email() As String
        Get
            Return _CH_Email
        End Get
        Set(value As String)
            _CH_Email = value
        End Set
    End Property

    Property DefaultPresenter() As Boolean
        Get
            Return _DefaultPresenter
        End Get
        Set(value As Boolean)
            _DefaultPresenter = value
        End Set
    End Property


    Property HMRCUserName() As String
        Get
            Return _HMRCUserName
        End Get
        Set(value As String)
            _HMRCUserName = value
        End Set
    End Property


    Property HMRCPassword() As String
        Get
            Return _HMRCPassword
        End Get
        Set(value As String)
            _HMRCPassword = value
        End Set
    End Property


    ''' <summary>
    ''' Typed as String although the backing field is untyped, so reads convert whatever the field
    ''' holds.
    ''' </summary>
    Property SAAgencyRef As String
        Get
            Return _SAAgencyRef
        End Get
        Set(ByVal value As String)
            _SAAgencyRef = value
        End Set
    End Property

    Property CTAgencyRef As String
        Get
            Return _CTAgencyRef
        End Get
        Set(ByVal value As String)
            _CTAgencyRef = value
        End Set
    End Property

    Property PAYEAgencyRef As String
        Get
            Return _PAYEAgencyRef
        End Get
        Set(ByVal value As String)
            _PAYEAgencyRef = value
        End Set
    End Property

End Class
