' STAND-IN for the Lleida.net SMS web service (the client class enviarSMS of Encrypt2), which cannot be
' reached here. The accounts are lines "user;password;name;credits" in sms/accounts.txt of the stand-ins
' folder ($ETENCRYPT_STANDINS, else <temp>/etencrypt-standins); a missing file means no connection. Each
' message sent is appended to sms/sent.txt ("number;sender;receipt mail;text") and its cost is taken from
' the account: 1 credit, +0.5 with a sender name, +0.1 with a receipt.
Imports System.IO
Imports System.Globalization
Imports System.Text.RegularExpressions

Public Class enviarSMS
    Private Shared ReadOnly carpeta As String = Path.Combine(If(Environment.GetEnvironmentVariable("ETENCRYPT_STANDINS"), Path.Combine(Path.GetTempPath(), "etencrypt-standins")), "sms")

    Private Function cuenta(usuario As String, contraseña As String, ByRef lineas As String(), ByRef indice As Integer) As String()
        Dim fichero = Path.Combine(carpeta, "accounts.txt")
        If Not File.Exists(fichero) Then Throw New System.Net.WebException("No connection to the SMS service.")
        lineas = File.ReadAllLines(fichero)
        For indice = 0 To lineas.Length - 1
            Dim campos = lineas(indice).Split(";"c)
            If campos.Length = 4 AndAlso campos(0) = usuario AndAlso campos(1) = contraseña Then Return campos
        Next
        Return Nothing
    End Function

    ''' <summary>{"True", name, credits} for a valid login, {"False", "", ""} otherwise.</summary>
    Public Function infoUsuario(usuario As String, contraseña As String) As List(Of String)
        Dim lineas As String() = Nothing, indice As Integer
        Dim campos = cuenta(usuario, contraseña, lineas, indice)
        If campos Is Nothing Then Return New List(Of String) From {"False", "", ""}
        Return New List(Of String) From {"True", campos(2), campos(3)}
    End Function

    ''' <summary>Refuses a bad login, a number that is not +digits, or too few credits.</summary>
    Public Function enviar(usuario As String, contraseña As String, telefonos As String(), texto As String, remitente As String, acuseRecibo As String) As Boolean
        Dim lineas As String() = Nothing, indice As Integer
        Dim campos = cuenta(usuario, contraseña, lineas, indice)
        If campos Is Nothing Then Return False
        For Each telefono In telefonos
            If Not Regex.IsMatch(telefono, "^\+[0-9]{6,15}$") Then Return False
        Next
        Dim coste = telefonos.Length * (1 + If(remitente <> "", 0.5, 0) + If(acuseRecibo <> "", 0.1, 0))
        Dim creditos = Double.Parse(campos(3), CultureInfo.InvariantCulture)
        If creditos < coste Then Return False
        campos(3) = (creditos - coste).ToString(CultureInfo.InvariantCulture)
        lineas(indice) = String.Join(";", campos)
        File.WriteAllLines(Path.Combine(carpeta, "accounts.txt"), lineas)
        For Each telefono In telefonos
            File.AppendAllText(Path.Combine(carpeta, "sent.txt"), telefono & ";" & remitente & ";" & acuseRecibo & ";" & texto.Replace(vbCrLf, " ").Replace(vbLf, " ") & Environment.NewLine)
        Next
        Return True
    End Function
End Class
