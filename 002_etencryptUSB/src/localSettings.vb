Imports System.IO
''' <summary>
''' The settings of the USB edition live on the stick, in the secure folder (a *.EtEncryptUsbConfig
''' file, which encrypting skips), so the password goes with the stick.
''' </summary>
Public Class localSettings
    Private Shared ReadOnly Property archivoPassword As String
        Get
            Return Path.Combine(My.Application.Info.DirectoryPath, "carpeta segura", "password.EtEncryptUsbConfig")
        End Get
    End Property

    Public Shared Property passwordInMD5 As String
        Get
            If File.Exists(archivoPassword) Then
                Return File.ReadAllText(archivoPassword)
            End If
            Return ""
        End Get
        Set(ByVal value As String)
            File.WriteAllText(archivoPassword, value)
        End Set
    End Property
End Class
