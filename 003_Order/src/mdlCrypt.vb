Option Explicit On

Imports System
Imports System.IO
Imports System.Text
Imports System.Security.Cryptography

Module mdlCrypt

    Public Function Decrypt(ByVal cipherText As String) As String

        Dim PasswordBytes As Byte()
        Dim SaltValueBytes As Byte()

        Dim RawPassword As String = "PASSWORD_PLACEHOLDER"

        Dim SaltValue As String = "mySaltValue"                         'nemenit
        Dim HashAlgorithm As String = "SHA1"                            'nemenit
        Dim PasswordIterations As Integer = 2                           'nemenit
        Dim InitVector As String = "@1B2c3D4e5F6g7H8"                   'nemenit
        Dim KeySize As Integer = 256                                    'nemenit

        PasswordBytes = ASCIIEncoding.ASCII.GetBytes(InitVector)
        SaltValueBytes = ASCIIEncoding.ASCII.GetBytes(SaltValue)

        ' Convert our cipher text into a byte array.
        Dim CipherTextBytes() As Byte
        CipherTextBytes = Convert.FromBase64String(cipherText)

        Dim DerivedPassword As New PasswordDeriveBytes(RawPassword, _
                                                       SaltValueBytes, _
                                                       HashAlgorithm, _
                                                       PasswordIterations)

        ' Derive the key from the password so it can be passed to the symmetric algorithm
        Dim KeyBytes() As Byte
        KeyBytes = DerivedPassword.GetBytes(KeySize \ 8)

        Dim SymmetricKey As New RijndaelManaged

        ' Setup the symmetric algorithm for Cipher Block Chaining (CBC)
        SymmetricKey.Mode = System.Security.Cryptography.CipherMode.CBC

        ' Decrypt the cipher text.
        Dim Decryptor As ICryptoTransform
        Decryptor = SymmetricKey.CreateDecryptor(KeyBytes, PasswordBytes)

        Dim MemoryStream As New MemoryStream(CipherTextBytes)

        ' Set up a cryptostream for Reading mode
        Dim CryptoStream As CryptoStream
        CryptoStream = New CryptoStream(MemoryStream, Decryptor, CryptoStreamMode.Read)

        ' Array to hold the decrypted bytes.
        Dim DecryptedBytes(CipherTextBytes.Length - 1) As Byte

        ' Stream the cipher text in, get the plain text.
        Dim DecryptTextLen As Integer
        DecryptTextLen = CryptoStream.Read(DecryptedBytes, 0, DecryptedBytes.Length)

        MemoryStream.Close()
        CryptoStream.Close()

        ' Convert the read bytes into text.
        Dim DecryptText As String
        DecryptText = Encoding.UTF8.GetString(DecryptedBytes, 0, DecryptTextLen)

        Return DecryptText

    End Function


End Module
