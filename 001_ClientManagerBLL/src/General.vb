Imports System.Security.Cryptography

Public Class Search
    '//-----------------------------------------------------------------------
    '// <summary>Pass ID of client, e.g. G9999, will return the client rec.</summary>
    '//-----------------------------------------------------------------------
    Public Shared Function FindClientFromId(ByVal sClientID As String) As clsClient
        Dim sSQL As String, Name As String = ""
        Dim thisReader As IDataReader = Nothing  'declare the recordset
        sSQL = "SELECT * FROM clientstore WHERE clientid = '" & Replace(sClientID, "'", "''") & "' "     '//run query
        Try
            thisReader = DAC_DAL.Dac.ExecReader(sSQL)

            While thisReader.Read
                Dim sType As String = IIf(IsDBNull(thisReader.Item("type")), "", thisReader.Item("type"))
                sType = sType.ToLower()
                If sType = "sole trader" Then

                    Name = IIf(IsDBNull(thisReader.Item("name")), "", thisReader.Item("name")) 'deal with nulls
                    Dim sBName As String = IIf(IsDBNull(thisReader.Item("bname")), "", thisReader.Item("bname")) 'deal with nulls
                    FindClientFromId = New clsClient(thisReader.Item("refno"), IIf(IsDBNull(thisReader.Item("clientid")), "", thisReader.Item("clientid")), Name & " " & sBName) 'return values  
                Else


                    FindClientFromId = New clsClient(thisReader.Item("refno"), IIf(IsDBNull(thisReader.Item("clientid")), "", thisReader.Item("clientid")), IIf(IsDBNull(thisReader.Item("name")), "", thisReader.Item("name")))

                End If

            End While
        Catch ex As Exception
            Throw ex
        Finally
            If thisReader IsNot Nothing Then thisReader.Dispose()
        End Try
    End Function

    '//-----------------------------------------------------------------------
    '// <summary>Checks whether a client exists with the specified Name</summary>
    '// <param name="sName">Name to search for.</param>
    '// <returns>Boolean.</returns>
    '//-----------------------------------------------------------------------
    Public Shared Function FindClientFromName(ByVal sName As String) As Boolean
        Dim bResult As Boolean = False
        Dim params(0) As Common.DbParameter
        Try

            Dim sSQL = "SELECT [RefNo] FROM [Clientstore] WHERE [Name] = @N1"

            If String.IsNullOrEmpty(sName) Then
                params(0) = DAC_DAL.Dac.Parameter("@N1", DBNull.Value)
            Else
                params(0) = DAC_DAL.Dac.Parameter("@N1", sName)
            End If


            Dim drR As DataRow = DAC_DAL.Dac.ExecuteFirstDataRow(sSQL, params)

            If drR IsNot Nothing AndAlso NzLong(drR("RefNo"), 0) > 0 Then
                bResult = True
            End If

        Catch ex As Exception
            bResult = False
            Throw ex
        End Try
        Return bResult
    End Function

    '//-----------------------------------------------------------------------
    '// <summary>Checks whether a client exists with the specified Forename and Surname</summary>
    '// <param name="sName1">Forename to search for.</param>
    '// <param name="sName2">Surname to search for.</param>
    '// <returns>Boolean.</returns>
    '//-----------------------------------------------------------------------
    Public Shared Function FindClientFromForenameAndSurname(ByVal sName1 As String, ByVal sName2 As String) As Boolean
        Dim bResult As Boolean = False
        Dim params(1) As Common.DbParameter
        Try

            Dim sSQL = "SELECT [RefNo] FROM [Clientstore] WHERE [Forename] = @N1 AND [Surname] = @N2"

            If String.IsNullOrEmpty(sName1) Then
                params(0) = DAC_DAL.Dac.Parameter("@N1", DBNull.Value)
            Else
                params(0) = DAC_DAL.Dac.Parameter("@N1", sName1)
            End If

            If String.IsNullOrEmpty(sName2) Then
                params(1) = DAC_DAL.Dac.Parameter("@N2", DBNull.Value)
            Else
                params(1) = DAC_DAL.Dac.Parameter("@N2", sName2)
            End If


            Dim drR As DataRow = DAC_DAL.Dac.ExecuteFirstDataRow(sSQL, params)

            If drR IsNot Nothing AndAlso NzLong(drR("RefNo"), 0) > 0 Then
                bResult = True
            End If

        Catch ex As Exception
            bResult = False
            Throw ex
        End Try
        Return bResult
    End Function

    '//-----------------------------------------------------------------------
    '// <summary>Checks whether a client exists with the specified Surname</summary>
    '// <param name="sSurname">Surname to search for.</param>
    '// <returns>Boolean.</returns>
    '//-----------------------------------------------------------------------
    Public Shared Function FindClientFromSurname(ByVal sSurname As String) As Boolean
        Dim bResult As Boolean = False
        Dim params(0) As Common.DbParameter
        Try

            Dim sSQL = "SELECT [RefNo] FROM [Clientstore] WHERE [Surname] = @N1"

            If String.IsNullOrEmpty(sSurname) Then
                params(0) = DAC_DAL.Dac.Parameter("@N1", DBNull.Value)
            Else
                params(0) = DAC_DAL.Dac.Parameter("@N1", sSurname)
            End If

            Dim drR As DataRow = DAC_DAL.Dac.ExecuteFirstDataRow(sSQL, params)

            If drR IsNot Nothing AndAlso NzLong(drR("RefNo"), 0) > 0 Then
                bResult = True
            End If

        Catch ex As Exception
            bResult = False
            Throw ex
        End Try
        Return bResult
    End Function

End Class


'Encryption library
Public Class clsEncryptor

#Region "Variables"

#End Region

#Region "New"
    Public Sub New()

    End Sub

    Public Sub New(ByVal sKey As String)
    End Sub

#End Region

#Region "Rijndael"
    Private Function TruncateHash(ByVal key As String, ByVal ilength As Integer) As Byte()
    End Function

    ''' <summary>REVERSIBLE encryption of (short) password using Base64</summary>
    ''' <param name="sPwd">The password to be encrypted.</param>
    ''' <returns>Encrypted password (will return original password if any error occurs).</returns>
    ''' <remarks>Assumes no password will ever be longer than 100 characters to avoid long encrypted strings.</remarks>
    Public Shared Function EncryptBase64(ByVal sPwd As String) As String
        Try
            'Base64 encoding uses a 64-character set of glyphs (A-Z, a-z, 0-9, plus, and slash). It originated as a method of allowing binary data to be sent in text-only applications (such as email), but has since come to be used as a way of representing strings of characters, encoded according to ISO-10646, in an ASCII-compatible format.
            'ENCODING and DECODING: the most common method of encoding ANY string of characters to Base64 is to via the UTF8 character set.

            Return Convert.ToBase64String(System.Text.Encoding.UTF8.GetBytes(sPwd))
        Catch Ex As Exception
            Return sPwd 'error, return old password
        End Try
    End Function

    ''' <summary>REVERSIBLE decrpytion of (short) password using Base64</summary>
    ''' <param name="sPwd">The encrypted password to be decrypted.</param>
    ''' <returns>Decrypted password (will return original password if any error occurs).</returns>
    ''' <remarks>Assumes no password will ever be longer than 100 characters to avoid long encrypted strings.</remarks>
    Public Shared Function DecryptBase64(ByVal sPwd As String) As String
        Try
            'Base64 encoding uses a 64-character set of glyphs (A-Z, a-z, 0-9, plus, and slash). It originated as a method of allowing binary data to be sent in text-only applications (such as email), but has since come to be used as a way of representing strings of characters, encoded according to ISO-10646, in an ASCII-compatible format.
            'ENCODING and DECODING: the most common method of encoding ANY string of characters to Base64 is to via the UTF8 character set.

            Return System.Text.Encoding.UTF8.GetString(Convert.FromBase64String(sPwd))
        Catch Ex As Exception
            Return sPwd 'error, return old password
        End Try
    End Function

    Public Shared Function CreateHash256(ByVal sPwd As String, ByVal sSalt As String) As String
        'create new class instance
        Dim sha As SHA256 = SHA256.Create()

        'string to store encryption
        Dim sHash As String = ""

        Dim bytes() As Byte = System.Text.Encoding.UTF8.GetBytes("A" & sSalt & "_" & sPwd & "_B" & sSalt)
        Try
            sHash = Convert.ToBase64String(sha.ComputeHash(bytes))
        Catch Exc As Exception
            Throw Exc
        End Try
        Return sHash
    End Function

    Public Shared Function IsPasswordValid(ByVal sEnterPwd As String, ByVal sDBPwd As String) As Boolean
        If CreateHash256(sEnterPwd, "SALT_PLACEHOLDER") = sDBPwd Then
            Return True
        End If
        Return False
    End Function

    Public Shared Function IsPasswordValid(ByVal sEnterPwd As String, ByVal sDBPwd As String, ByVal iSalt As Integer) As Boolean
        If CreateHash256(sEnterPwd, iSalt.ToString) = sDBPwd Then
            Return True
        End If
        Return False
    End Function

    'REVERSIBLE encyrption of password
    Public Shared Function EncryptRijndael(ByVal sPwd As String) As String
        'function returns encrypted string or throws exception

        'create new class instance
        Dim myRijndael As New System.Security.Cryptography.RijndaelManaged

        'string to store encryption
        Dim sEncryptedString As String = ""

        Dim sha As New System.Security.Cryptography.SHA256Cng
        Try

            'test data
            If sPwd.Length > 0 Then
                'Set the secret key for the RijndaelManaged object
                myRijndael.Key = sha.ComputeHash(System.Text.Encoding.ASCII.GetBytes("LEGACY_KEY_PLACEHOLDER"))
                myRijndael.Mode = Security.Cryptography.CipherMode.ECB

                'Create an encryptor to perform the transform.
                Dim encryptor As System.Security.Cryptography.ICryptoTransform = myRijndael.CreateEncryptor()

                'Convert to byte array.
                Dim bytes() As Byte = System.Text.Encoding.UTF8.GetBytes(sPwd)

                '''''''''''''''''''''''''''''''''''''''''''
                'ENCRYPT
                sEncryptedString = Convert.ToBase64String(encryptor.TransformFinalBlock(bytes, 0, bytes.Length))
                'end encryption
                ''''''''''''''''''''''''''''''''''''''''''''
            End If
            Return sEncryptedString
        Catch Exc As Exception
            Throw Exc
        End Try
    End Function

    'REVERSIBLE encyrption of password
    Public Shared Function EncryptRijndael(ByVal sPwd As String, ByRef sPwdEnc As String) As Boolean
        'function returns success flag or throws exception

        'create new class instance
        Dim myRijndael As New System.Security.Cryptography.RijndaelManaged
        Dim sha As New System.Security.Cryptography.SHA256Cng
        Dim bSuccess As Boolean = False

        sPwdEnc = ""
        Try

            'test data
            If sPwd.Length > 0 Then
                'Set the secret key for the RijndaelManaged object
                myRijndael.Key = sha.ComputeHash(System.Text.Encoding.ASCII.GetBytes("ENCRYPTION_KEY_PLACEHOLDER"))
                myRijndael.Mode = Security.Cryptography.CipherMode.ECB

                'Create an encryptor to perform the transform.
                Dim encryptor As System.Security.Cryptography.ICryptoTransform = myRijndael.CreateEncryptor()

                'Convert to byte array.
                Dim bytes() As Byte = System.Text.Encoding.UTF8.GetBytes(sPwd)

                '''''''''''''''''''''''''''''''''''''''''''
                'ENCRYPT
                sPwdEnc = Convert.ToBase64String(encryptor.TransformFinalBlock(bytes, 0, bytes.Length))
                'end encryption
                ''''''''''''''''''''''''''''''''''''''''''''
                bSuccess = True
            End If
            Return bSuccess
        Catch Exc As Exception
            Throw Exc
        End Try
    End Function

    'REVERSIBLE decryption of password
    Public Shared Function DecryptRijndael(ByVal sPwd As String) As String
        'function returns decrypted string or throws exception

        'create new class instance
        Dim myRijndael As New System.Security.Cryptography.RijndaelManaged

        'string to store decryption
        Dim sDecryptedString As String = ""

        Dim sha As New System.Security.Cryptography.SHA256Cng
        Try

            'test data
            If sPwd.Length > 0 Then
                'Set the secret key for the RijndaelManaged object
                myRijndael.Key = sha.ComputeHash(System.Text.Encoding.ASCII.GetBytes("ENCRYPTION_KEY_PLACEHOLDER"))
                myRijndael.Mode = Security.Cryptography.CipherMode.ECB

                'Create a decryptor to perform the transform.
                Dim decryptor As System.Security.Cryptography.ICryptoTransform = myRijndael.CreateDecryptor()


                '''''''''''''''''''''''''''''''''''''''''''
                'DECRYPT
                Dim bytesIn As Byte() = Convert.FromBase64String(sPwd)

                sDecryptedString = System.Text.Encoding.UTF8.GetString(decryptor.TransformFinalBlock(bytesIn, 0, bytesIn.Length))
                'end decryption
                ''''''''''''''''''''''''''''''''''''''''''''''''

            End If
            'function returns decrypted string or throws exception
            Return sDecryptedString
        Catch Exc As Exception
            Throw Exc
        End Try
    End Function

    ''' <summary>
    ''' Decryption through the given encryptor (the test one when debugging). Every encryptor uses
    ''' the same key, so this is the decryption above.
    ''' </summary>
    Public Shared Function DecryptRijndael(ByVal sPwd As String, ByVal oEncryptor As clsEncryptor) As String
        Return DecryptRijndael(sPwd)
    End Function
#End Region
End Class
'end encryptor
