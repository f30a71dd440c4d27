''' <summary>
''' Edits the settings for scheduled email reports. On load, the form fills its controls from a
''' config object that it fetches lazily from brain. Apply builds a new config from the controls,
''' passes it to brain and closes the form. Toggling the enabled box saves at once and shows or
''' hides the settings groups. Changing the interval arms a timer that recalculates a size estimate.
''' The send link clears the last-sent date, reloads the view and restarts the server service; the
''' form disables it when brain says this is not the server.
''' </summary>
Public Class programarInformes

    Public Property brain As New programarInformesBrain

    Private _config As fenviRia.sendMailReportConfig

    Public Property config As fenviRia.sendMailReportConfig
        Get
            If _config Is Nothing Then
                ' Only the first read fetches from brain; later reads return the cached object.
                _config = brain.getConfig()
            End If
            Return _config
        End Get
        Set(value As fenviRia.sendMailReportConfig)
            ' The value goes only to brain; the cached _config field is left unchanged here.
            brain.setConfig(value)
        End Set
    End Property

    Private Sub programarInformes_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        cargarInfo()
    End Sub

    Private Sub cargarInfo()
        checkIfEnabled()
        ' If this changes the checkbox, CheckedChanged fires and writes the config back to brain.
        cbEnabled.Checked = config.enabled
        tbSmtp.Text = config.servidorSMTP
        tbNombreUsuario.Text = config.SMTPUsuario
        tbContraseñaUsuario.Text = config.SMTPContrasena
        tbDestinatario.Text = config.destinatario
        tbMail.Text = config.remitente
        tbContrasenaCifrado.Text = config.CifradoContrasena
        tbConfirmarContrasenaCifrado.Text = config.CifradoContrasena
        NumericUpDown1.Value = config.intervaloDias
        ' Example: last sent on the 1st with an interval of 7 gives the 8th; a date already past
        ' shows as today.
        Dim proxima_fecha As Date = config.fechaUltimoEnvio.AddDays(config.intervaloDias).Date
        If proxima_fecha < Today Then proxima_fecha = Today
        txtProximo.Text = My.Resources.defaults.reports_schedule2 & ": " & proxima_fecha.ToShortDateString
        If Not brain.isServer Then
            linkEnviar.Enabled = False
            linkEnviar.Text = My.Resources.defaults.reports_schedule3
        End If
    End Sub

    Private Sub cbEnabled_CheckedChanged(sender As Object, e As EventArgs) Handles cbEnabled.CheckedChanged
        checkIfEnabled()
        Dim db = config
        db.enabled = cbEnabled.Checked
        config = db
    End Sub

    Private Sub checkIfEnabled()
        GroupBox1.Visible = cbEnabled.Checked
        GroupBox2.Visible = cbEnabled.Checked
        GroupBox3.Visible = cbEnabled.Checked
        btnAplicar.Visible = cbEnabled.Checked
        If cbEnabled.Checked Then
            labelExplicacion.Text = My.Resources.defaults.reports_schedule
        Else
            labelExplicacion.Text = My.Resources.defaults.reports_schedule1
        End If
    End Sub

    Private Sub btnAplicar_Click(sender As Object, e As EventArgs) Handles btnAplicar.Click

        ' A mismatch returns before anything is saved.
        If tbContrasenaCifrado.Text <> tbConfirmarContrasenaCifrado.Text Then
            MessageBox.Show(My.Resources.defaults.manage_Users_msg10)
            tbConfirmarContrasenaCifrado.Focus()
            Return
        End If

        Dim db As New fenviRia.sendMailReportConfig

        ' Keeps the last-sent date, so applying changes does not move the schedule.
        db.fechaUltimoEnvio = config.fechaUltimoEnvio
        db.CifradoContrasena = tbContrasenaCifrado.Text
        db.destinatario = tbDestinatario.Text
        db.enabled = cbEnabled.Checked
        db.intervaloDias = NumericUpDown1.Value
        db.remitente = tbMail.Text
        db.servidorSMTP = tbSmtp.Text
        db.SMTPContrasena = tbContraseñaUsuario.Text
        db.SMTPUsuario = tbNombreUsuario.Text

        config = db
        Me.Close()
    End Sub

    Private Sub NumericUpDown1_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDown1.ValueChanged
        ' Each change re-arms the timer, so the tick computes once after the changes stop.
        TimerUpdateEstimation.Enabled = True
    End Sub

    Private Sub TimerUpdateEstimation_Tick(sender As Object, e As EventArgs) Handles TimerUpdateEstimation.Tick
        TimerUpdateEstimation.Enabled = False

        Dim valor As Double = brain.getEstamacionEnMB(True, True, True, True, 1) * NumericUpDown1.Value
        txtEstimacion.Text = My.Resources.defaults.reports_schedule4 & Math.Round(valor, 2).ToString & " MB"
    End Sub

    Private Sub linkEnviar_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles linkEnviar.LinkClicked
        Dim db As New fenviRia.sendMailReportConfig
        db = config
        ' Nothing for a Date is Date.MinValue, so the reload shows today as the next send.
        db.fechaUltimoEnvio = Nothing
        config = db

        cargarInfo()

        brain.reiniciarServicioServidor()
    End Sub
End Class
