Imports System.Security.Cryptography
Imports System.Text
''' <summary>
''' Reversible encryption of short texts (connection strings, report values) as Base64 of TripleDES
''' output, with this project's own key.
''' </summary>
Public Class Encriptar
    Private Shared ReadOnly clave As Byte() = MD5.Create().ComputeHash(Encoding.UTF8.GetBytes("solvirio.localSettings"))
    Private Shared ReadOnly vector As Byte() = {83, 111, 108, 118, 105, 82, 105, 111}

    Private Shared Function proveedor() As TripleDESCryptoServiceProvider
        Return New TripleDESCryptoServiceProvider With {.Key = clave, .IV = vector}
    End Function

    Public Shared Function EncryptText(ByVal texto As String) As String
        Dim bytes = Encoding.UTF8.GetBytes(If(texto, ""))
        Using cifrador = proveedor().CreateEncryptor()
            Return Convert.ToBase64String(cifrador.TransformFinalBlock(bytes, 0, bytes.Length))
        End Using
    End Function

    Public Shared Function DecryptText(ByVal texto As String) As String
        Dim bytes = Convert.FromBase64String(texto)
        Using descifrador = proveedor().CreateDecryptor()
            Return Encoding.UTF8.GetString(descifrador.TransformFinalBlock(bytes, 0, bytes.Length))
        End Using
    End Function
End Class
