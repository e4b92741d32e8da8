' Stand-in for ZenvaVex.cngCipher.clsCipher (the maker's library can't be had): Triple DES, an
' 8-byte-block cipher, with a key of this stand-in's own; the cipher text is Base64.
Imports System.Security.Cryptography
Imports System.Text

Namespace ZenvaVex.cngCipher

    Public Class clsCipher
        Private Shared ReadOnly mbytKey As Byte() = Encoding.ASCII.GetBytes("DirectoryComment-StandIn")
        Private Shared ReadOnly mbytIV As Byte() = Encoding.ASCII.GetBytes("ZenvaVex")

        Public Function mfnc_strEncrypt(ByVal strValue As String) As String
            Using objCipher As New TripleDESCryptoServiceProvider, objTransform As ICryptoTransform = objCipher.CreateEncryptor(mbytKey, mbytIV)
                Dim bytPlain As Byte() = Encoding.UTF8.GetBytes(strValue)
                Return Convert.ToBase64String(objTransform.TransformFinalBlock(bytPlain, 0, bytPlain.Length))
            End Using
        End Function

        Public Function mfnc_strDecrypt(ByVal strValue As String) As String
            Using objCipher As New TripleDESCryptoServiceProvider, objTransform As ICryptoTransform = objCipher.CreateDecryptor(mbytKey, mbytIV)
                Dim bytCipher As Byte() = Convert.FromBase64String(strValue)
                Return Encoding.UTF8.GetString(objTransform.TransformFinalBlock(bytCipher, 0, bytCipher.Length))
            End Using
        End Function
    End Class

End Namespace
