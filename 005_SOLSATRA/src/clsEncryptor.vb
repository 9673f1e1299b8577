Imports System
Imports System.Text
Imports System.IO
Imports System.Security.Cryptography
Imports System.Security.Cryptography.X509Certificates
Public Class clsEncryptor

    Public Sub New()
    End Sub

    Public Sub New(ByVal sKey As String)
    End Sub

    Private Function TruncateHash( _
                ByVal key As String, _
                ByVal ilength As Integer) As Byte()

    End Function
#Region "Encode /Decode Base64"
    Public Shared Function EncryptBase64(ByVal sPwd As String) As String
        Try
            Dim sEncPwd As String = Convert.ToBase64String(Encoding.UTF8.GetBytes(sPwd))
            Return sEncPwd
        Catch ex As Exception
            Return sPwd
        End Try

    End Function
    Public Shared Function DecryptBase64(ByVal sPwd As String) As String
        Try
            Dim sDecPwd As String = Encoding.UTF8.GetString(Convert.FromBase64String(sPwd))
            Return sDecPwd
        Catch ex As Exception

            Return sPwd
        End Try

    End Function

#End Region

#Region "Password Encryptor"
    Public Shared Function CreateHash256(ByVal sPwd As String, ByVal sSalt As String) As String
        Dim sha256 As SHA256 = SHA256Managed.Create()
        Dim bytResult As Byte()
        Dim bytvalue As Byte()
        Dim sHash As String = ""

        bytvalue = System.Text.Encoding.UTF8.GetBytes("A" & sSalt & "_" & sPwd & "_B" & sSalt)
        Try
            bytResult = sha256.ComputeHash(bytvalue)
            sHash = Convert.ToBase64String(bytResult)
            Return sHash
        Catch ex As Exception
            Throw ex
        End Try

    End Function
    Public Shared Function IsPasswordValid(ByVal sEnterPwd As String, ByVal sDBPwd As String) As Boolean
        Dim bResult As Boolean = False
        If CreateHash256(sEnterPwd, "_Lanviria") = sDBPwd Then
            bResult = True
        End If
        Return bResult
    End Function
    Public Shared Function IsPasswordValid(ByVal sEnterPwd As String, ByVal sDBPwd As String, ByVal iSalt As Integer) As Boolean
        Dim bResult As Boolean = False
        If CreateHash256(sEnterPwd, iSalt.ToString) = sDBPwd Then
            bResult = True
        End If
        Return bResult
    End Function

#End Region
#Region "Rijndeal Encryption"
    Public Shared Function EncryptRijndael(ByVal sPwd As String) As String
        Dim rjDecrypt As New RijndaelManaged
        Dim bResult As String = ""
        Dim sha As New SHA256Cng
        Try
            If sPwd.Length > 0 Then
                rjDecrypt.Key = sha.ComputeHash(Encoding.ASCII.GetBytes("ENCRYPTION_KEY_PLACEHOLDER"))
                rjDecrypt.Mode = CipherMode.ECB
                Dim encr As ICryptoTransform = rjDecrypt.CreateEncryptor
                Dim Byt As Byte() = Encoding.UTF8.GetBytes(sPwd)
                bResult = Convert.ToBase64String(encr.TransformFinalBlock(Byt, 0, Byt.Length))
            End If
            Return bResult

        Catch ex As Exception
            Throw ex
        End Try

    End Function
    Public Shared Function EncryptRijndael(ByVal sPwd As String, ByRef sPwdEnc As String) As Boolean
        Dim rjDecrypt As New RijndaelManaged
        Dim sha As New SHA256Cng
        Dim ibret As Boolean = False
        sPwdEnc = ""
        Try
            If sPwd.Length > 0 Then
                rjDecrypt.Key = sha.ComputeHash(Encoding.ASCII.GetBytes("RIJNDAEL_KEY_PLACEHOLDER"))
                rjDecrypt.Mode = CipherMode.ECB
                Dim encr As ICryptoTransform = rjDecrypt.CreateEncryptor
                Dim Byt As Byte() = Encoding.UTF8.GetBytes(sPwd)
                sPwdEnc = Convert.ToBase64String(encr.TransformFinalBlock(Byt, 0, Byt.Length))
                ibret = True
            End If
            Return ibret

        Catch ex As Exception
            Throw ex
        End Try

    End Function

    Public Shared Function DecryptRijndael(ByVal sPwd As String) As String
        Dim rjDecrypt As New RijndaelManaged
        Dim bResult As String = ""
        Dim sha As New SHA256Cng
        Try
            If sPwd.Length > 0 Then
                rjDecrypt.Key = sha.ComputeHash(Encoding.ASCII.GetBytes("RIJNDAEL_KEY_PLACEHOLDER"))
                rjDecrypt.Mode = CipherMode.ECB
                Dim encr As ICryptoTransform = rjDecrypt.CreateDecryptor
                Dim Byt As Byte() = Convert.FromBase64String(sPwd)

                bResult = Encoding.UTF8.GetString(encr.TransformFinalBlock(Byt, 0, Byt.Length))
            End If
            Return bResult

        Catch ex As Exception
            Throw ex
        End Try

    End Function
#End Region
End Class
