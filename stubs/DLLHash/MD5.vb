' Stand-in for DLLHash, a third-party COM library (interface MD5, coclass MD5Class) that no package registry serves.
' CalculateMD5 gives the MD5 of the text's UTF-8 bytes as 32 lower-case hex digits (as the form's sample code "ej45c2").
Public Interface MD5
    Function CalculateMD5(ByVal text As String) As String
End Interface

Public Class MD5Class
    Implements MD5

    Public Function CalculateMD5(ByVal text As String) As String Implements MD5.CalculateMD5
        Dim hash = System.Security.Cryptography.MD5.Create().ComputeHash(System.Text.Encoding.UTF8.GetBytes(text))
        Return BitConverter.ToString(hash).Replace("-", "").ToLowerInvariant()
    End Function
End Class
