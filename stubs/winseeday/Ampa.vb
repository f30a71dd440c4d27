' Stand-in for winseeday.Ampa, a third-party licensing library that no package registry serves.
' GetSerial gives the machine-bound serial that 009_LicenciasNet stores as the registration code:
' the same product on the same machine always gets the same serial, another machine or product another one.
Imports System.Security.Cryptography
Imports System.Text

Public Class Ampa
    Public Function GetSerial(ByVal product As String) As String
        Dim hash = MD5.Create().ComputeHash(Encoding.UTF8.GetBytes(Environment.MachineName.ToUpperInvariant() & "|" & product))
        Dim hex = BitConverter.ToString(hash, 0, 8).Replace("-", "")
        Return String.Join("-", Enumerable.Range(0, 4).Select(Function(i) hex.Substring(i * 4, 4)))
    End Function
End Class
