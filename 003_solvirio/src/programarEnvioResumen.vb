''' <summary>
''' Form for scheduling the emailed summary report: recipient, on/off flag and interval in days,
''' plus a link to send it right away. The config property reads the settings through the helper
''' class on first use and caches them, and its setter writes them back through the helper to remote
''' settings. cargarInfo fills the controls from config on load and after a send-now request. The
''' helper also decides whether this machine is the server, which decides whether the send-now link
''' stays enabled.
''' </summary>
Public Class programarEnvioResumen

    Public Property brain As New programarEnvioResumenBrain
    Private _config As fenviRia.sendMailReportConfig
    Public Property config() As fenviRia.sendMailReportConfig
        Get
            If _config Is Nothing Then
                _config = brain.getConfig
            End If
            Return _config
        End Get
        Set(ByVal value As fenviRia.sendMailReportConfig)
            brain.setConfig(value)
        End Set
    End Property

    Private Sub linkEnviar_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linkEnviar.LinkClicked
        ' Enviar ahora: pon la fecha de último envío a cero       
        Dim c As New fenviRia.sendMailReportConfig
        c = config
        ' Nothing gives the Date its minimum value, so the next-send date computed in cargarInfo
        ' falls before today and is shown as today.
        c.fechaUltimoEnvio = Nothing
        config = c
        cargarInfo()

        ' Flags, under this computer's name, that the service needs a restart.
        brain.reiniciarServicioServidor()

    End Sub


    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAplicar.Click
        ' An empty recipient blocks Apply, tints the box and leaves the form open.
        If tbDestinatario.Text = "" Then
            tbDestinatario.Focus()
            tbDestinatario.BackColor = Color.FromArgb(255, 234, 234)
            Exit Sub
        End If


        Dim c As New fenviRia.sendMailReportConfig()
        c.destinatario = tbDestinatario.Text
        c.enabled = cbEnabled.Checked
        c.intervaloDias = NumericUpDown1.Value
        ' Carries over the last-send date so that applying new settings does not restart the
        ' schedule.
        c.fechaUltimoEnvio = config.fechaUltimoEnvio
        c.remitente = "soporte@correo.example"
        c.SMTPUsuario = "soporte@correo.example"
        c.SMTPContrasena = "SMTP_PASSWORD_PLACEHOLDER"
        c.servidorSMTP = "smtp.correo.example"

        config = c

        Me.Close()

    End Sub

    Private Sub programarEnvioResumen_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cargarInfo()
    End Sub
    Private Sub cargarInfo()
        checkIfEnabled()

        ' If this changes the checkbox, CheckedChanged fires, refreshes visibility and writes
        ' enabled back to config.
        cbEnabled.Checked = config.enabled
        tbDestinatario.Text = config.destinatario
        NumericUpDown1.Value = config.intervaloDias

        Dim viewVal As Date = config.fechaUltimoEnvio.AddDays(config.intervaloDias).Date

        ' Example: a 7-day interval with the last send 10 days ago gives 3 days ago, which is
        ' shown as today.
        If viewVal < Today Then
            viewVal = Today
        End If

        txtProximo.Text = My.Resources.defaults.reports_schedule2 & ": " & viewVal.ToShortDateString

        If Not brain.isServer Then
            linkEnviar.Enabled = False
            linkEnviar.Text = My.Resources.defaults.reports_schedule3
        End If
    End Sub
    Private Sub checkIfEnabled()
        GroupBox3.Visible = cbEnabled.Checked
        btnAplicar.Visible = cbEnabled.Checked
    End Sub

    ''' <summary>
    ''' Toggling the checkbox saves the enabled flag at once, without Apply.
    ''' </summary>
    Private Sub cbEnabled_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbEnabled.CheckedChanged
        checkIfEnabled()

        Dim c As fenviRia.sendMailReportConfig
        c = config
        c.enabled = cbEnabled.Checked
        config = c
    End Sub
End Class


Public Class programarEnvioResumenBrain
    Dim connection As DAL.DAL = DAL.DAL.defaultConnection
    Public Sub reiniciarServicioServidor()
        fenviRia.remoteSettings.necesitaReinicioServicio(My.Computer.Name) = True
    End Sub
    Public Function getConfig() As fenviRia.sendMailReportConfig
        Return fenviRia.remoteSettings.sendReportByMailConfig
    End Function
    Public Sub setConfig(ByVal newConfig As fenviRia.sendMailReportConfig)
        fenviRia.remoteSettings.sendReportByMailConfig = newConfig
    End Sub

    Public Function isServer() As Boolean
        ' In sqlServer mode this machine always counts as the server. Otherwise it counts only if
        ' the PC name in the connection string matches its own name, ignoring case.
        If solvirioSettings.localSettings.sqlModeValue.sqlServer = solvirioSettings.localSettings.sqlMode Then Return True 'Solo en una instalación se sqlServerStandAlone tendría sentido hacer esto
        Return solvirioSettings.localSettings.pcNameInConnectionString.ToLower = My.Computer.Name.ToLower
    End Function

End Class
