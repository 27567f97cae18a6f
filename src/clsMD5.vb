''' <summary>
''' Computes the MD5 digest of a string's UTF-8 bytes and returns it as 32 uppercase hexadecimal
''' characters, with BitConverter's dashes removed.
''' </summary>
Public Class clsMD5

    '******************************************************************************
    'プロシージャ名 : DigestStrToHexStr
    '機能           : 文字列のMD5ダイジェストを16進文字列で返す
    '******************************************************************************
    Public Function DigestStrToHexStr(ByVal strSource As String) As String
        Dim md5 As New System.Security.Cryptography.MD5CryptoServiceProvider
        Dim bytHash As Byte() = md5.ComputeHash(System.Text.Encoding.UTF8.GetBytes(strSource))

        DigestStrToHexStr = BitConverter.ToString(bytHash).Replace("-", "")
    End Function

End Class
