Imports System.Security.Cryptography
Imports System.Text
''' <summary>
''' The USB edition keeps only the MD5 of its password, as lowercase hex.
''' </summary>
Public Class Encriptar
    Public Shared Function GetMd5Hash(ByVal input As String) As String
        Dim sb As New StringBuilder
        Using md5Hash = MD5.Create()
            For Each b In md5Hash.ComputeHash(Encoding.UTF8.GetBytes(input))
                sb.Append(b.ToString("x2"))
            Next
        End Using
        Return sb.ToString
    End Function
End Class
