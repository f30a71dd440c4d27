''' <summary>
''' Marked Serializable to hold SMTP report settings, with a default for every field. When
''' fechaUltimoEnvio has never been set, it fills itself in the first time it is read.
''' </summary>
<Serializable()> _
Public Class sendMailReportConfig
    Public Property enabled() As Boolean = False
    Public Property servidorSMTP() As String = ""
    Public Property remitente() As String = ""
    Public Property destinatario() As String = ""
    Public Property SMTPUsuario() As String = ""
    Public Property SMTPContrasena() As String = ""
    Public Property CifradoContrasena() As String = ""
    Public Property intervaloDias() As Integer = 1
    Private _fechaUltimoEnvio As Date
    Public Property fechaUltimoEnvio() As Date
        Set(ByVal value As Date)
            _fechaUltimoEnvio = value
        End Set
        Get
            ' Date.MinValue means the date was never set. The getter then stores today minus
            ' intervaloDias, for example yesterday with the default of 1, so the result depends on
            ' intervaloDias at the moment of that first read.
            If _fechaUltimoEnvio = Date.MinValue Then
                _fechaUltimoEnvio = Today.Subtract(New TimeSpan(Me.intervaloDias, 0, 0, 0))
            End If
            Return _fechaUltimoEnvio
        End Get
    End Property

End Class
