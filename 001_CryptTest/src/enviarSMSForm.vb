' A Windows Forms dialog that signs the user in to an SMS account, shows the account name and
' remaining credits, and sends a message that starts out holding the file password to one or more
' phone numbers. Login state lives in the stored SMS login in etencryptSettings.userSettings. The
' login button writes it, LoginOrNot reads it to pick the visible panel and refresh account info,
' and the logout button resets it to empty strings. Sending runs comprobaciones first, then
' normalizes numbers with tratarTelefonos before calling enviarSMS.enviar.
Imports CryptTest.enviarSMS
Imports System.Windows.Forms.MessageBox
Imports CryptTest.My.Resources
Imports System.Threading
Imports System.Globalization
Public Class enviarSMSForm

    Property filePassword As String
    ''' <summary>
    ''' Displayed cost per message in credits. It starts at 1 and the checkbox handlers add 0.5 for
    ''' a custom sender and 0.1 for a delivery receipt, so with both checked the label reads 1.6.
    ''' </summary>
    Private coste As Double = 1

    Sub New(Optional pfilePassword As String = "")
        'PARA DEFINIR LA CULTURA ACTUAL
        Dim str As String = fenviRia.remoteSettings.currentUICultureString(My.Computer.Name)
        Dim cul As CultureInfo = New CultureInfo(str)
        Thread.CurrentThread.CurrentUICulture = cul

        ' Llamada necesaria al diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        filePassword = pfilePassword
    End Sub

    Private Sub btnIniciarSesion_Click(sender As Object, e As EventArgs) Handles btnIniciarSesion.Click
        Try
            Dim smssender As New enviarSMS
            ' The returned list holds the validity flag at index 0, the user name at 1 and the
            ' credits at 2. The next line converts index 0 to Boolean implicitly, so a value that
            ' cannot convert lands in the catch and shows the connection error.
            Dim infoUsuarioList As List(Of String) = smssender.infoUsuario(tbUsuario.Text, tbContraseña.Text)
            Dim validLogin As Boolean = infoUsuarioList(0), nombreUsuario As String, creditos As Double
            If validLogin Then
                ' Credentials are saved only after the service accepts them, so LoginOrNot then
                ' sees a non-empty user and shows the logged-in panel.
                Dim newSMSlogin As New etencryptSettings.lleidanetSMSLoginInfo(tbUsuario.Text, tbContraseña.Text)
                etencryptSettings.userSettings.lleidaNetSMSLogin = newSMSlogin
                nombreUsuario = infoUsuarioList(1) : creditos = infoUsuarioList(2)

                Label1.Text = defaults.SMS_User + " " + nombreUsuario
                Label2.Text = defaults.SMS_messagesleft + " " + creditos.ToString

                ' LoginOrNot queries the service a second time to fill the logged-in labels.
                LoginOrNot()
            Else
                MessageBox.Show(defaults.SMS_passwordIncorrect)
            End If
        Catch ex As Exception
            MessageBox.Show(defaults.SMS_internetConnection, defaults.SMS_internetConnectionTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub LoginOrNot()
        Dim altura As Short
        Dim newSMSlogin As etencryptSettings.lleidanetSMSLoginInfo = etencryptSettings.userSettings.lleidaNetSMSLogin
        Dim usu As String = "", pass As String = ""
        usu = newSMSlogin.usuario : pass = newSMSlogin.contraseña
        altura = 555

        ' An empty user name means logged out, which is how btnCerrarSesion leaves it. The form
        ' shrinks to 180 pixels showing only the login panel, otherwise it grows to 555 and
        ' enables the send groups.
        If usu = "" Then
            OpcionesLoggedIn.Visible = False
            opcionesLogin.Visible = True
            Me.Height = 180
        Else
            OpcionesLoggedIn.Visible = True
            opcionesLogin.Visible = False
            Me.Height = altura
            grupoEnviarSMS.Enabled = True
            grupoOpcionesAdicionales.Enabled = True

            Dim smssender1 As New enviarSMS
            ' A service failure shows the connection error but leaves the logged-in panel visible
            ' with stale labels.
            Try
                Dim infoUsuarioList As List(Of String) = smssender1.infoUsuario(usu, pass)
                Dim validLogin As Boolean = infoUsuarioList(0)
                If validLogin Then
                    Dim nombreUsuario As String, creditos As String
                    nombreUsuario = infoUsuarioList(1) : creditos = infoUsuarioList(2)
                    lblUsuarioLogged.Text = defaults.SMS_User + " " + nombreUsuario
                    lblCreditosDisponibles.Text = defaults.SMS_creditsleft + " " + creditos
                End If
            Catch ex As Exception
                MessageBox.Show(defaults.SMS_internetConnection, defaults.SMS_internetConnectionTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If


    End Sub

    Private Sub enviarSMSForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' The body is prefilled before LoginOrNot runs, so it appears even when the login
            ' check fails. Any other exception during Load is swallowed.
            txtCuerpo.Text = defaults.SMS_filePasswordIs + " " + filePassword
            LoginOrNot()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub btnEnviarSMS_Click(sender As Object, e As EventArgs) Handles btnEnviarSMS.Click
        Dim envioOk As Boolean
        Dim acuseRecibo As String, remitente As String, telefonos() As String, newSMSlogin As etencryptSettings.lleidanetSMSLoginInfo

        'comprobaciones obligatorias
        If Not comprobaciones() Then Exit Sub
        Try
            Dim smssender As New enviarSMS
            telefonos = tratarTelefonos(txtTo.Text)
            remitente = "" : acuseRecibo = ""
            ' Unchecked options pass empty strings to enviar.
            If CheckBox1.Checked Then remitente = tbRemitente.Text
            If CheckBox2.Checked Then acuseRecibo = tbAcuseRecibo.Text
            newSMSlogin = etencryptSettings.userSettings.lleidaNetSMSLogin
            envioOk = smssender.enviar(newSMSlogin.usuario, newSMSlogin.contraseña, telefonos, txtCuerpo.Text, remitente, acuseRecibo)
            If envioOk Then
                ' On success the dialog closes before the confirmation appears. On failure it
                ' stays open so the user can retry.
                Me.Close()
                MessageBox.Show(defaults.SMS_sent)
            Else
                MessageBox.Show(defaults.SMS_error)
            End If
        Catch ex As Exception
            MessageBox.Show(defaults.SMS_internetConnection, defaults.SMS_internetConnectionTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Function comprobaciones() As Boolean
        'comprobaciones del formulario
        If CheckBox2.Checked Then
            ' The only check is for an "@", so any text containing one passes.
            If Not tbAcuseRecibo.Text.Contains("@") Then
                MessageBox.Show(defaults.SMS_mailnotvalid)
                Return False
            End If
        End If
        If txtTo.Text = "" Then
            MessageBox.Show(defaults.SMS_recipientnotvalid, defaults.SMS_recipientnotvalidTitle, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If
        If txtCuerpo.Text = "" Then
            MessageBox.Show(defaults.SMS_messagenotvalid, defaults.SMS_messagenotvalidTitle, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Example: "(34) 600111222, +44 7700, 612" becomes "+34600111222", "+44 7700" and "+34612".
    ''' </summary>
    Private Function tratarTelefonos(churro As String) As String()
        'turns all phone numbers into a string() with prefixes
        Dim listaNumeros() As String, numero As String, finalString As String, numerosTratados() As String

        ' The trailing comma guarantees a final separator. The empty piece it produces after the
        ' split is dropped by the checks below.
        If churro.EndsWith(",") = False Then churro += ","

        listaNumeros = churro.Split(",")
        finalString = ""
        For Each telf In listaNumeros
            numero = telf.Trim()
            If numero.StartsWith("(") Then
                ' The skip of +2 passes over the ")" and one following space. With no ")", the
                ' index is -1+2=1, which just drops the "(". If ")" is the last character,
                ' Math.Min caps the index at the length, so the result is empty and is skipped.
                numero = numero.Substring(Math.Min(numero.LastIndexOf(")") + 2, numero.Length))
            End If
            ' Numbers without a leading "+" get the +34 country code.
            If Not numero.StartsWith("+") And numero <> "" Then
                numero = "+34" + numero
            End If
            If numero <> "" Then
                finalString += numero + ","
            End If
        Next
        ' The final comma added in the loop is removed before splitting, so no empty last element
        ' is returned.
        numerosTratados = finalString.Remove(finalString.LastIndexOf(",")).Split(",")

        Return numerosTratados
    End Function

    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox1.CheckedChanged
        'remitente
        tbRemitente.Enabled = CheckBox1.Checked
        ' Toggling always clears the field, so a value typed while the box was checked is
        ' discarded when it is unchecked.
        tbRemitente.Text = ""
        If CheckBox1.Checked Then
            coste += 0.5
        Else
            coste -= 0.5
        End If
        ' The label shows the running total from coste, which only these two handlers change.
        lblCoste.Text = defaults.SMS_cost + " " + coste.ToString + " " + defaults.SMS_credits
    End Sub

    Private Sub CheckBox2_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox2.CheckedChanged
        'acuse de recibo
        tbAcuseRecibo.Enabled = CheckBox2.Checked
        tbAcuseRecibo.Text = ""
        If CheckBox2.Checked Then
            coste += 0.1
        Else
            coste -= 0.1
        End If
        lblCoste.Text = defaults.SMS_cost + " " + coste.ToString + " " + defaults.SMS_credits
    End Sub

    Private Sub txtCuerpo_TextChanged(sender As Object, e As EventArgs) Handles txtCuerpo.TextChanged
        'contador de texto
        Dim lengthMessages As Short = 160
        ' Any listed accented or inverted-punctuation character drops the limit from 160 to 70.
        ' For example, a 10-character text containing "ñ" shows 60. The count goes negative once
        ' the text exceeds the limit.
        If tieneCaracteresEspeciales(txtCuerpo.Text) = True Then lengthMessages = 70
        Label6.Text = lengthMessages - txtCuerpo.Text.Length
    End Sub

    Private Function tieneCaracteresEspeciales(txt As String) As Boolean
        Dim result As Boolean = False
        ' Only these exact characters count. Others, such as "ö", keep the 160 limit.
        If (txt.Contains("ñ") Or txt.Contains("Ñ") Or txt.Contains("á") _
            Or txt.Contains("à") Or txt.Contains("í") Or txt.Contains("ì") _
            Or txt.Contains("ú") Or txt.Contains("ù") Or txt.Contains("é") _
            Or txt.Contains("è") Or txt.Contains("ó") Or txt.Contains("ò") _
            Or txt.Contains("ï") Or txt.Contains("ü") Or txt.Contains("ç") _
            Or txt.Contains("â") Or txt.Contains("ê") Or txt.Contains("î") _
             Or txt.Contains("ô") Or txt.Contains("û") Or txt.Contains("¿") _
             Or txt.Contains("¡")) Then
            result = True
        End If
        Return result
    End Function

    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    Private Sub LinkLabel3_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        ' Opens the default browser with the stored user name and the localized language parameter
        ' appended to the query.
        Process.Start("https://tpv.lleida.net/smsmasivo/?banc=bankinter&login=" + etencryptSettings.userSettings.lleidaNetSMSLogin.usuario + "&lang=" + defaults.SMS_langparam)
    End Sub

    Private Sub LinkLabel4_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel4.LinkClicked
        Process.Start("https://mobile.lleida.net/index.html?login=" + etencryptSettings.userSettings.lleidaNetSMSLogin.usuario + "&lang=" + defaults.SMS_langparam)

    End Sub

    Private Sub LinkLabel2_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        Process.Start("http://www.lleida.net/tarifas.html?lang=" + defaults.SMS_langparam)
    End Sub

    Private Sub linkAlta_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles linkAlta.LinkClicked
        Process.Start("http://smsmasivo.lleida.net/alta.html?act=13&ini=2&lang=" + defaults.SMS_langparam)
    End Sub
    Private Sub linkTarifas_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles linkTarifas.LinkClicked
        Process.Start("http://www.lleida.net/tarifas.html?lang=" + defaults.SMS_langparam)
    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Process.Start("http://smsmasivo.lleida.net/alta.html?act=13&ini=2&lang=" + defaults.SMS_langparam)
    End Sub

    Private Sub btnCerrarSesion_Click(sender As Object, e As EventArgs) Handles btnCerrarSesion.Click
        ' Logging out stores empty credentials, which LoginOrNot treats as logged out.
        etencryptSettings.userSettings.lleidaNetSMSLogin = New etencryptSettings.lleidanetSMSLoginInfo("", "")
        LoginOrNot()
    End Sub
End Class
