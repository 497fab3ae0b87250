Imports System.Security.Cryptography
Imports System.Text
Imports System.IO

Public Class Security
    ''' <summary>
    ''' Shared by both wrappers; Left keeps at most 8 characters, and DES needs those to encode to
    ''' exactly 8 UTF-8 bytes.
    ''' </summary>
    Protected key As String

    Sub New()
        key = "$!#blahblahblah!#$" 'salt
    End Sub

    Function encryptString(ByVal strtext As String) As String
        Return Encrypt(strtext, key)
    End Function

    Function decryptString(ByVal strtext As String) As String
        Return Decrypt(strtext, key)
    End Function

    Private Function Encrypt(ByVal strText As String, ByVal strEncrKey As String) As String

        Dim byKey As Byte() = {}
        ' Must equal the IV in Decrypt, or the first decrypted block comes out wrong.
        Dim IV As Byte() = {&H12, &H34, &H56, &H78, &H90, &HAB, &HCD, &HEF}

        Try
            byKey = System.Text.Encoding.UTF8.GetBytes(Left(strEncrKey, 8))

            Dim des As New DESCryptoServiceProvider()
            Dim inputByteArray As Byte() = Encoding.UTF8.GetBytes(strText)
            Dim ms As New MemoryStream()
            Dim cs As New CryptoStream(ms, des.CreateEncryptor(byKey, IV), CryptoStreamMode.Write)

            cs.Write(inputByteArray, 0, inputByteArray.Length)
            ' FlushFinalBlock pads and writes the last block before ms is read; for example, 5
            ' input bytes pad to one 8-byte block, giving 12 Base64 characters.
            cs.FlushFinalBlock()

            Return Convert.ToBase64String(ms.ToArray())

        Catch ex As Exception
            ' On any failure the exception message becomes the result, so the return value is not
            ' always Base64.
            Return ex.Message
        End Try

    End Function

    Private Function Decrypt(ByVal strText As String, ByVal sDecrKey As String) As String

        Dim byKey As Byte() = {}
        Dim IV As Byte() = {&H12, &H34, &H56, &H78, &H90, &HAB, &HCD, &HEF}
        Dim inputByteArray(strText.Length) As Byte

        byKey = System.Text.Encoding.UTF8.GetBytes(Left(sDecrKey, 8))

        Dim des As New DESCryptoServiceProvider()
        ' Unlike Encrypt, there is no Try here, so invalid Base64 or a padding mismatch throws to
        ' the caller.
        inputByteArray = Convert.FromBase64String(strText)
        Dim ms As New MemoryStream()
        Dim cs As New CryptoStream(ms, des.CreateDecryptor(byKey, IV), CryptoStreamMode.Write)

        cs.Write(inputByteArray, 0, inputByteArray.Length)
        cs.FlushFinalBlock()

        Return Encoding.UTF8.GetString(ms.ToArray())

    End Function

End Class
