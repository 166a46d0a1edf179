Imports System.IO
Imports System.Text
Imports System.Security
Imports System.Security.Cryptography

#Region "< DES 加密後解密 >"
''' <summary>
''' Encrypt and Decrypt build their DES transforms from the same fixed 8-byte key and IV, so Decrypt
''' can only restore text that Encrypt produced with these values.
''' </summary>
Public Class encode

    '[ 加密 ] 
    Public Function Encrypt(ByVal StrInput As String) As String

        ' Encoding.Default is the machine's ANSI code page, so text restores correctly only where
        ' both calls use the same code page.
        Dim objInput As Byte() = Encoding.Default.GetBytes(StrInput)
        Dim ObjEncrytStream As New MemoryStream
        Dim objDES As New DESCryptoServiceProvider

        Dim objEncry As New CryptoStream(ObjEncrytStream, _
                                   objDES.CreateEncryptor(Encoding.Default.GetBytes("DESKEY00"), _
                                                          Encoding.Default.GetBytes("DESIV000")), _
                                   CryptoStreamMode.Write)


        objEncry.Write(objInput, 0, objInput.Length)
        ' FlushFinalBlock pads and writes the last block; for example, 5 input bytes become 8
        ' cipher bytes, which is 12 Base64 characters.
        objEncry.FlushFinalBlock()

        Return Convert.ToBase64String(ObjEncrytStream.ToArray())

    End Function
    '[ 解密 ]
    Public Function Decrypt(ByVal StrInput As String) As String

        ' Non-Base64 input throws FormatException here, and wrong-length or badly padded data
        ' throws at FlushFinalBlock.
        Dim objInput As Byte() = Convert.FromBase64String(StrInput)
        Dim objDcrytStream As New MemoryStream
        Dim objDES As New DESCryptoServiceProvider

        Dim objDcry As New CryptoStream(objDcrytStream, _
                                   objDES.CreateDecryptor(Encoding.Default.GetBytes("DESKEY00"), _
                                                          Encoding.Default.GetBytes("DESIV000")), _
                                   CryptoStreamMode.Write)


        objDcry.Write(objInput, 0, objInput.Length)
        objDcry.FlushFinalBlock()

        Return Encoding.Default.GetString(objDcrytStream.ToArray())

    End Function

End Class
#End Region ''< DES 加密後解密 >
