' STAND-IN for Windows' Simple MAPI mail client (SendFileTo.MAPI over MAPI32 MAPISendMail), which does
' not exist here. SendMailPopup "sends" at once: it writes the message as <ticks>.eml into the folder
' mail/ of the stand-ins folder ($ETENCRYPT_STANDINS, else <temp>/etencrypt-standins), with a copy of each
' attachment beside it in <ticks>/, so a run can read what was sent.
Imports System.IO

Namespace SendFileTo
    Public Class MAPI
        Private ReadOnly adjuntos As New List(Of String)
        Private ReadOnly para As New List(Of String)
        Private ReadOnly cco As New List(Of String)

        Public Shared ReadOnly Property carpetaCorreo As String
            Get
                Return Path.Combine(If(Environment.GetEnvironmentVariable("ETENCRYPT_STANDINS"), Path.Combine(Path.GetTempPath(), "etencrypt-standins")), "mail")
            End Get
        End Property

        Public Function AddAttachment(ByVal strAttachmentFileName As String) As Boolean
            adjuntos.Add(strAttachmentFileName)
            Return True
        End Function

        Public Function AddRecipientTo(ByVal email As String) As Boolean
            para.Add(email)
            Return True
        End Function

        Public Function AddRecipientBCC(ByVal email As String) As Boolean
            cco.Add(email)
            Return True
        End Function

        ''' <summary>Like MAPISendMail, a missing attachment fails the whole message.</summary>
        Public Function SendMailPopup(ByVal strSubject As String, ByVal strBody As String) As Integer
            Dim nombre = Now.Ticks.ToString
            Dim carpeta = Path.Combine(carpetaCorreo, nombre)
            Directory.CreateDirectory(carpeta)
            For Each adjunto In adjuntos
                File.Copy(adjunto, Path.Combine(carpeta, Path.GetFileName(adjunto)))
            Next
            File.WriteAllText(Path.Combine(carpetaCorreo, nombre & ".eml"),
                              "To: " & String.Join(", ", para) & vbCrLf & "Bcc: " & String.Join(", ", cco) & vbCrLf &
                              "Subject: " & strSubject & vbCrLf &
                              "X-Attachments: " & String.Join(", ", adjuntos.ConvertAll(Function(a) Path.GetFileName(a))) & vbCrLf & vbCrLf & strBody & vbCrLf)
            Return 0
        End Function
    End Class
End Namespace
