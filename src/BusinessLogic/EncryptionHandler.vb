Imports System.Security.Cryptography

Namespace BusinessLogic
''' <summary>
''' AES cipher of the registration values. Encrypt and Decrypt use the program's own fixed key;
''' DecryptByKey uses a key made from the text it is given.
''' </summary>
Public Class EncryptionHandler

    Private Const ProgramKey As String = "FieldFinder.Registration"
    Private _Cipher As SymmetricAlgorithm = CreateCipher(ProgramKey)

    ''' <summary>
    ''' Base64 of the cipher text.
    ''' </summary>
    Public Function Encrypt(ByVal text As String) As String
        Dim data As Byte() = System.Text.Encoding.UTF8.GetBytes(text)
        Using transform As ICryptoTransform = _Cipher.CreateEncryptor()
            Return Convert.ToBase64String(transform.TransformFinalBlock(data, 0, data.Length))
        End Using
    End Function

    ''' <summary>
    ''' Nothing or an empty text gives an empty text.
    ''' </summary>
    Public Function Decrypt(ByVal text As String) As String
        If String.IsNullOrEmpty(text) Then Return String.Empty
        Return DecryptWith(_Cipher, Convert.FromBase64String(text))
    End Function

    ''' <summary>
    ''' The serial's text as bytes, one byte a character.
    ''' </summary>
    Public Function ParseKey(ByVal serial As String) As Byte()
        Return System.Text.Encoding.GetEncoding(28591).GetBytes(serial)
    End Function

    ''' <summary>
    ''' Data that was not encrypted with this key fails with the cipher's own exception.
    ''' </summary>
    Public Function DecryptByKey(ByVal key As String, ByVal data As Byte()) As String
        Using cipher As SymmetricAlgorithm = CreateCipher(key)
            Return DecryptWith(cipher, data)
        End Using
    End Function

    Public Sub Close()
        _Cipher.Dispose()
    End Sub

    Private Shared Function DecryptWith(ByVal cipher As SymmetricAlgorithm, ByVal data As Byte()) As String
        Using transform As ICryptoTransform = cipher.CreateDecryptor()
            Return System.Text.Encoding.UTF8.GetString(transform.TransformFinalBlock(data, 0, data.Length))
        End Using
    End Function

    ''' <summary>
    ''' The key is the SHA-256 of the text and the IV its MD5.
    ''' </summary>
    Private Shared Function CreateCipher(ByVal keyText As String) As SymmetricAlgorithm
        Dim cipher As SymmetricAlgorithm = Aes.Create()
        Dim keyBytes As Byte() = System.Text.Encoding.UTF8.GetBytes(keyText)
        Using sha As SHA256 = SHA256.Create(), md5Hash As MD5 = MD5.Create()
            cipher.Key = sha.ComputeHash(keyBytes)
            cipher.IV = md5Hash.ComputeHash(keyBytes)
        End Using
        Return cipher
    End Function

End Class
End Namespace
