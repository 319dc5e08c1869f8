Imports System.Security.Cryptography
Imports System.IO
Imports System.Text

Public Class Class_Cryptograpy

    Private key As Byte() = System.Text.Encoding.ASCII.GetBytes("KEY_PLACEHOLDER_24_BYTES")
    Private iv As Byte() = System.Text.Encoding.ASCII.GetBytes("IV_PLACE")

    Function Encrypt(ByVal plainText As String) As Byte()
        ' Turn the input into a stream
        Dim Encoder As New System.Text.UTF8Encoding
        Dim inputInBytes As Byte() = Encoder.GetBytes(plainText)

        Dim des As New TripleDESCryptoServiceProvider
        Dim desencrypt As ICryptoTransform = des.CreateEncryptor(key, iv)
        Dim ms As New MemoryStream
        Dim cs As New CryptoStream(ms, desencrypt, CryptoStreamMode.Write)
        cs.Write(inputInBytes, 0, inputInBytes.Length)
        cs.FlushFinalBlock()

        ms.Position = 0

        ' Read encrypted value back out of the stream
        Dim encryptedBytes(ms.Length - 1) As Byte
        ms.Read(encryptedBytes, 0, ms.Length)
        cs.Close()
        Return encryptedBytes
    End Function


    ''' <summary>
    ''' Decrypts a Byte array data given.
    ''' </summary>
    ''' <param name="inputInBytes">Encrypted Byte array you want to be decoded.</param>
    ''' <returns>The string of decrypted value of the input Byte Array.</returns>
    ''' <remarks>This function uses Triple DES transformation algorithm.</remarks> 
    Function Decrypt(ByVal inputInBytes As Byte()) As String
        ' Turn the input into a stream
        Dim des As New TripleDESCryptoServiceProvider
        Dim desdecrypt As ICryptoTransform = des.CreateDecryptor(key, iv)
        Dim ms As New MemoryStream
        Dim decryptedBytes As Byte()
        Dim cs As New CryptoStream(ms, desdecrypt, CryptoStreamMode.Write)
        cs.Write(inputInBytes, 0, inputInBytes.Length)
        cs.FlushFinalBlock()

        ms.Position = 0

        ReDim decryptedBytes(ms.Length - 1)
        ' Read decrypted value back out of the stream
        ms.Read(decryptedBytes, 0, ms.Length)
        cs.Close()
        Dim utf8 As UTF8Encoding = New UTF8Encoding()
        Return utf8.GetString(decryptedBytes)
    End Function

    Sub New()
    End Sub

End Class
