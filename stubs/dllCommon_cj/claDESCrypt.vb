' Stand-in for the maker's library dllCommon_cj: DES encryption of a text, the result in Base64.
Imports System.Security.Cryptography

Public Class claDESCrypt
    Private za_Key() As Byte

    ''' <summary>The 8-byte DES key (also the IV) is taken from the MD5 hash of cKey.</summary>
    Public Sub New(ByVal cKey As String)
        Dim aHash() As Byte
        Using oMd5 As MD5 = MD5.Create()
            aHash = oMd5.ComputeHash(Text.Encoding.UTF8.GetBytes(cKey))
        End Using
        ReDim za_Key(7)
        Array.Copy(aHash, za_Key, 8)
    End Sub

    Public Function EncryptData(ByVal cText As String) As String
        Using oDes As New DESCryptoServiceProvider()
            Dim aIn() As Byte = Text.Encoding.UTF8.GetBytes(cText)
            Dim aOut() As Byte = oDes.CreateEncryptor(za_Key, za_Key).TransformFinalBlock(aIn, 0, aIn.Length)
            Return Convert.ToBase64String(aOut)
        End Using
    End Function

    Public Function DecryptData(ByVal cText As String) As String
        Using oDes As New DESCryptoServiceProvider()
            Dim aIn() As Byte = Convert.FromBase64String(cText)
            Dim aOut() As Byte = oDes.CreateDecryptor(za_Key, za_Key).TransformFinalBlock(aIn, 0, aIn.Length)
            Return Text.Encoding.UTF8.GetString(aOut)
        End Using
    End Function
End Class
