Imports System.IO
Imports System.Net.WebRequestMethods
Imports System.Security.Cryptography
Imports System.Text

Public Class Crypto
    ''' <summary>
    ''' Encrypt and Decrypt both derive the cipher key from this passphrase, so changing it makes
    ''' text encrypted under the old value fail to decrypt.
    ''' </summary>
    Private Shared ReadOnly Password_ As String = "<PASSWORD>"

    ''' <summary>
    ''' Its ASCII bytes are the salt for key derivation in both methods, so a round trip only works
    ''' if Encrypt and Decrypt see the same value.
    ''' </summary>
    Private Shared MaskDes_ As String = ""

    ''' <summary>
    ''' Strips hyphens, derives a key with PasswordDeriveBytes, encrypts the UTF-8 bytes with
    ''' Rijndael in CBC mode and returns Base64; any exception gives an empty string.
    ''' </summary>
    Public Shared Function Encrypt(ByVal Value As String) As String
        Try
            ' Hyphens are removed first, so "AB-12" and "AB12" produce the same ciphertext, and
            ' Decrypt returns the text without hyphens.
            Dim PlainText As String = Replace(Value, "-", "")
            Dim Passphrase As String = Password_
            Dim HashAlgorithm As String = "MD5"
            Dim PasswordIterations As Integer = 10
            Dim KeySize As Integer = 256

            Dim initVectorBytes As Byte() = Encoding.ASCII.GetBytes(initVector)
            Dim saltValueBytes As Byte() = Encoding.ASCII.GetBytes(MaskDes_)
            Dim plainTextBytes As Byte() = Encoding.UTF8.GetBytes(PlainText)
            Dim password As New PasswordDeriveBytes(Passphrase, saltValueBytes, HashAlgorithm, PasswordIterations)
            ' 256 \ 8 = 32 bytes, which selects a 256-bit Rijndael key.
            Dim keyBytes As Byte() = password.GetBytes(KeySize \ 8)
            Dim symmetricKey As New RijndaelManaged()
            symmetricKey.Mode = CipherMode.CBC
            ' The IV from initVector must be as long as the block size, 16 bytes for the default
            ' 128-bit block, or this throws and Encrypt returns an empty string.
            Dim encryptor As ICryptoTransform = symmetricKey.CreateEncryptor(keyBytes, initVectorBytes)
            Dim memoryStream As New IO.MemoryStream()
            Dim cryptoStream As New CryptoStream(memoryStream, encryptor, CryptoStreamMode.Write)
            cryptoStream.Write(plainTextBytes, 0, plainTextBytes.Length)
            ' Writes the padded last block; without it, ToArray would miss the final block.
            cryptoStream.FlushFinalBlock()
            Dim cipherTextBytes As Byte() = memoryStream.ToArray()
            memoryStream.Close()
            cryptoStream.Close()
            Dim cipherText As String = Convert.ToBase64String(cipherTextBytes)
            Return cipherText
        Catch ex As Exception

            ' Failure here yields an empty string, while Decrypt yields Nothing, so callers must
            ' handle both results.
            Return ""
        End Try
    End Function

    Public Shared ReadOnly Property initVector As String
        Get
            Return "<IV_PLACEHOLDER>"
        End Get
    End Property

    ''' <summary>
    ''' Mirrors Encrypt step by step with the same passphrase, salt, hash, iterations, key size and
    ''' IV; bad Base64, a key mismatch or bad padding all end in Nothing.
    ''' </summary>
    Public Shared Function Decrypt(ByVal Value As String) As String

        Try
            Value = Replace(Value, "-", "")
            Dim Cipher As String = Value
            Dim Passphrase As String = Password_
            Dim HashAlgorithm As String = "MD5"
            Dim PasswordIterations As Integer = 10
            Dim KeySize As Integer = 256

            Dim initVectorBytes As Byte()
            initVectorBytes = Encoding.ASCII.GetBytes(initVector)
            Dim saltValueBytes As Byte()
            saltValueBytes = Encoding.ASCII.GetBytes(MaskDes_)
            Dim cipherTextBytes As Byte()
            cipherTextBytes = Convert.FromBase64String(Cipher)
            Dim password As New PasswordDeriveBytes(Passphrase, saltValueBytes, HashAlgorithm, PasswordIterations)
            Dim keyBytes As Byte()
            keyBytes = password.GetBytes(KeySize \ 8)
            Dim symmetricKey As New RijndaelManaged()
            symmetricKey.Mode = CipherMode.CBC
            Dim decryptor As ICryptoTransform
            decryptor = symmetricKey.CreateDecryptor(keyBytes, initVectorBytes)
            Dim memoryStream As New MemoryStream(cipherTextBytes)
            Dim cryptoStream As New CryptoStream(memoryStream, decryptor, CryptoStreamMode.Read)
            ' The buffer is sized to the ciphertext length, which the unpadded plaintext never
            ' exceeds.
            Dim plainTextBytes(cipherTextBytes.Length - 1) As Byte
            Dim decryptedByteCount As Integer
            decryptedByteCount = cryptoStream.Read(plainTextBytes, 0, plainTextBytes.Length)
            memoryStream.Close()
            cryptoStream.Close()
            Dim plainText As String
            ' Only the first decryptedByteCount bytes are decoded, so the unused tail of the
            ' buffer is dropped.
            plainText = Encoding.UTF8.GetString(plainTextBytes, 0, decryptedByteCount)
            Return plainText
        Catch

        End Try
        ' Reached only after an exception was caught inside the Try.
        Return Nothing
    End Function

End Class
