Imports System.Security.Cryptography
Imports System.Text

''' <summary>
''' Symmetric encryption of short texts (passwords, security values) with AES, keyed from the key
''' given to the constructor. The output is Base64, so it stays on one line of an INI file.
''' </summary>
Public Class Crypt_class
    Private msModuleName As String = "Crypt_class"
    Private mKey() As Byte
    Private mIV() As Byte

    Public Sub New(ByVal sKey As String)
        Using oSha As SHA256 = SHA256.Create()
            mKey = oSha.ComputeHash(Encoding.UTF8.GetBytes(sKey))
        End Using
        Using oMD5 As MD5 = MD5.Create()
            mIV = oMD5.ComputeHash(Encoding.UTF8.GetBytes(sKey))
        End Using
    End Sub

    Public Function EncryptData(ByVal sPlainText As String) As String
        Using oAes As Aes = Aes.Create()
            Using oTransform As ICryptoTransform = oAes.CreateEncryptor(mKey, mIV)
                Dim aPlain() As Byte = Encoding.UTF8.GetBytes(sPlainText)
                Return Convert.ToBase64String(oTransform.TransformFinalBlock(aPlain, 0, aPlain.Length))
            End Using
        End Using
    End Function

    Public Function DecryptData(ByVal sEncryptedText As String) As String
        Using oAes As Aes = Aes.Create()
            Using oTransform As ICryptoTransform = oAes.CreateDecryptor(mKey, mIV)
                Dim aCipher() As Byte = Convert.FromBase64String(sEncryptedText)
                Return Encoding.UTF8.GetString(oTransform.TransformFinalBlock(aCipher, 0, aCipher.Length))
            End Using
        End Using
    End Function
End Class
