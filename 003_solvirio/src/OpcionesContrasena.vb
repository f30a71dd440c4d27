' Edits the password and account-lockout policy of either the named computer or the domain through
' one form. The savedOptions property caches the settings for the current context. It loads them
' from brain on first read and writes them back through brain whenever a non-null value is
' assigned, so assigning Nothing only forces a reload. Every numeric control compares itself
' against that cache to show or hide the accept button. Accepting runs net accounts for the domain
' or this machine, but for another computer it only stores the options and flags that computer.
' Domain work needs a domain admin: either the current user, or credentials taken through an alert
' and kept impersonated until the form closes.
Imports System.DirectoryServices.AccountManagement
Imports fenviRia
Imports Microsoft.Win32
Imports System.Diagnostics


Public Class OpcionesContrasena
    Implements alertViewForm.alertViewFormDelegate

    Public Property pcname As String
    ''' <summary>
    ''' Decides which brain getter and setter savedOptions uses, and whether net accounts gets the
    ''' /domain switch and alternate credentials.
    ''' </summary>
    Public Property selectedContext As context = context.local
    Public Property brain As opcionesContrasenaBrain
    Public Property usuariosBrain As gestionarUsuariosWindowsBrain = New gestionarUsuariosWindowsBrain
    ''' <summary>
    ''' Backing cache for savedOptions; Nothing means the next read reloads from brain for the
    ''' current context.
    ''' </summary>
    Private _savedOptions As fenviRia.opcionesContrasenaOptions

    Public Sub New(ByVal ppcname As String)


        Try
            pcname = ppcname
            ' brain is built for pcname before the controls exist, so the first savedOptions read
            ' in the Load handler queries that computer.
            brain = New opcionesContrasenaBrain(pcname)

            InitializeComponent()
        Catch ex As Exception

        End Try

    End Sub
    Private Sub OpcionesContrasena_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The local button is labelled with the target computer, which may be a remote one.
        btnLocal.Text = pcname
        selectContextButton(context.local)
        Call loadConfig()
        If Not usuariosBrain.computerIsConnectedToADomain Then
            btnDomain.Visible = False
        End If
    End Sub


    ''' <summary>
    ''' Each read goes through savedOptions, so the first read here triggers the lazy load for
    ''' whatever context is selected at that moment.
    ''' </summary>
    Public Sub loadConfig()

        numIdle.Value = savedOptions.tiempoInactividadEnMinutos

        numlomgmin.Value = savedOptions.longitudMinimaContrasenaMaximo14

        numvigmax.Value = savedOptions.vigenciaMaximaEnDias

        numvigmin.Value = savedOptions.vigenciaMinimaEnDias

        numrep.Value = savedOptions.diasHistorial

        numLockoutThreshold.Value = savedOptions.intentosAntesDeBloqueo

        numLockoutTime.Value = savedOptions.minutosParaDesbloqueo

    End Sub

    Private Sub loadDomainConfig()

        ' When the current Windows identity is already a domain admin, the settings load straight
        ' away; otherwise a credentials alert is shown and loading waits for didAccept.
        If Not usuariosBrain.IsDomainAdmin(System.Security.Principal.WindowsIdentity.GetCurrent) Then

            alertCredentials = New alertViewForm(My.Resources.defaults.manageUsers_alert1, My.Resources.defaults.manageUsers_alert2, My.Resources.defaults.manageUsers_alert3, My.Resources.defaults.manageUsers_alert4, {My.Resources.defaults.manageUsers_alert5, My.Resources.defaults.manageUsers_alert6})

            ' Registers this form as the delegate, so the alert's buttons come back to didAccept
            ' or didCancel.
            alertCredentials.delegateObj = Me
            alertCredentials.Show()

        Else
            loadConfig()
        End If

    End Sub

    Private Sub btnLocal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLocal.Click
        ' The cache is cleared before the context changes, and the assignment of Nothing skips the
        ' setter's save, so loadConfig reloads settings for the new context.
        savedOptions = Nothing
        selectedContext = context.local
        selectContextButton(selectedContext)
        Call loadConfig()

    End Sub

    Public Property alertCredentials As alertViewForm
    Private Sub btnDomain_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDomain.Click
        ' Same reset as for local; the domain settings load only after the admin check in
        ' loadDomainConfig passes.
        savedOptions = Nothing
        selectedContext = context.domain
        selectContextButton(selectedContext)
        Call loadDomainConfig()

    End Sub

    Private Sub selectContextButton(ByVal context As context)

        Select Case context
            Case context.domain
                btnLocal.BackColor = Color.Transparent
                btnDomain.BackColor = Color.Gainsboro
            Case Else
                btnLocal.BackColor = Color.Gainsboro
                btnDomain.BackColor = Color.Transparent
        End Select

    End Sub
    ''' <summary>
    ''' Impersonation handle that stays active after a successful login and is undone when the form
    ''' closes.
    ''' </summary>
    Public Property iu As ImpersonateUser
    Public Property user As String
    ''' <summary>
    ''' Together with user, supplies the credentials that ejectutarComando gives to the net process
    ''' in the domain context.
    ''' </summary>
    Public Property password As Security.SecureString
    Public Sub didAccept(ByVal textBoxes As System.Collections.Generic.List(Of System.Windows.Forms.TextBox), ByVal sender As alertViewForm) Implements alertViewForm.alertViewFormDelegate.didAccept
        ' Reacts only to the credentials alert; the first text box is read as the user name and
        ' the second as the password.
        If sender.Equals(alertCredentials) Then


            iu = New ImpersonateUser
            ' The credentials are tried against the current user's domain, not against pcname.
            Dim logged As Boolean = iu.Impersonate(Environment.UserDomainName, textBoxes(0).Text, textBoxes(1).Text)
            Dim isAdmin As Boolean = False


            If logged Then

                'Check if its domain admin
                isAdmin = usuariosBrain.IsDomainAdmin(System.Security.Principal.WindowsIdentity.GetCurrent)
                If Not isAdmin Then
                    ' A login without admin rights is reverted, and the alert stays open for
                    ' another try.
                    iu.Undo()

                    MessageBox.Show(My.Resources.defaults.manage_Users_msg2, My.Resources.defaults.manage_Users_msg1)
                    Return
                End If


            Else
                'Trigger wrong attempt
                MessageBox.Show(My.Resources.defaults.manage_Users_msg3, My.Resources.defaults.manage_Users_msg1)
                Return
            End If



            user = textBoxes(0).Text
            password = New Security.SecureString
            ' The password is copied character by character, because ProcessStartInfo.Password
            ' takes a SecureString.
            For Each caracter As Char In textBoxes(1).Text
                password.AppendChar(caracter)
            Next

            ' savedOptions was cleared and the context set to domain by btnDomain_Click, so this
            ' loads the domain settings.
            Call loadConfig()
            sender.Close()
        End If

    End Sub

    Public Sub didCancel(ByVal sender As alertViewForm) Implements alertViewForm.alertViewFormDelegate.didCancel
        ' Cancelling the credentials falls back to the local context and clears the cache, so the
        ' next read loads local settings.
        savedOptions = Nothing
        selectedContext = context.local
        selectContextButton(context.local)
        sender.Close()
    End Sub


    ''' <summary>
    ''' Every ValueChanged handler re-runs the full comparison, so the button hides again once all
    ''' values match the cache.
    ''' </summary>
    Private Sub numIdle_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numIdle.ValueChanged
        btnAceptar.Visible = comprobarSiHayCambios()
    End Sub

    Private Sub numlomgmin_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numlomgmin.ValueChanged
        btnAceptar.Visible = comprobarSiHayCambios()
    End Sub

    Private Sub numvigmax_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numvigmax.ValueChanged
        btnAceptar.Visible = comprobarSiHayCambios()
    End Sub

    Private Sub numvigmin_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numvigmin.ValueChanged
        btnAceptar.Visible = comprobarSiHayCambios()
    End Sub

    Private Sub numrep_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numrep.ValueChanged
        btnAceptar.Visible = comprobarSiHayCambios()
    End Sub

    ''' <summary>
    ''' Returns True at the first of the seven controls that differs from the cache. For example, if
    ''' idle is 15 against a saved 15 and history is 5 against a saved 3, the result is True.
    ''' </summary>
    Private Function comprobarSiHayCambios() As Boolean

        If numIdle.Value <> savedOptions.tiempoInactividadEnMinutos Then
            Return True
        End If
        If numlomgmin.Value <> savedOptions.longitudMinimaContrasenaMaximo14 Then
            Return True
        End If
        If numvigmax.Value <> savedOptions.vigenciaMaximaEnDias Then
            Return True
        End If
        If numvigmin.Value <> savedOptions.vigenciaMinimaEnDias Then
            Return True
        End If
        If numrep.Value <> savedOptions.diasHistorial Then
            Return True
        End If
        If numLockoutThreshold.Value <> savedOptions.intentosAntesDeBloqueo Then
            Return True
        End If
        If numLockoutTime.Value <> savedOptions.minutosParaDesbloqueo Then
            Return True
        End If

        Return False
    End Function

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click

        Dim options As New opcionesContrasenaOptions

        options.tiempoInactividadEnMinutos = numIdle.Value
        options.longitudMinimaContrasenaMaximo14 = numlomgmin.Value
        options.vigenciaMaximaEnDias = numvigmax.Value
        options.vigenciaMinimaEnDias = numvigmin.Value
        options.diasHistorial = numrep.Value
        options.intentosAntesDeBloqueo = numLockoutThreshold.Value
        options.minutosParaDesbloqueo = numLockoutTime.Value

        ' Min age above max age is rejected before anything is run or stored. A max age of 0 is
        ' unlimited, so any min age fits under it.
        If options.vigenciaMaximaEnDias <> 0 And options.vigenciaMinimaEnDias > options.vigenciaMaximaEnDias Then
            ' For example, a max of 30 with a min of 40 stops here, while a max of 0 with a min of
            ' 40 goes on.
            MessageBox.Show(My.Resources.defaults.manage_Users_msg9)
            Return
        End If
        If selectedContext = context.domain Then

            ' The cache, and through its setter brain, is updated only when net accounts exits
            ' with code 0.
            If ejectutarComando() Then

                savedOptions = options
                btnAceptar.Visible = comprobarSiHayCambios()
            End If

        Else


            ' Only the machine running this form gets net accounts run directly.
            If pcname = My.Computer.Name Then
                'Applicar directamente
                If ejectutarComando() Then
                    savedOptions = options
                    btnAceptar.Visible = comprobarSiHayCambios()
                End If
            Else
                'Aplicar a otro computador
                options.hayCambios = True
                savedOptions = options
                remoteSettings.necesitaReinicioServicio(pcname, "Everyone") = True
                btnAceptar.Visible = comprobarSiHayCambios()

            End If
        End If
    End Sub

    ''' <summary>
    ''' Builds and runs net accounts from the control values, for example "accounts /minpwlen:8
    ''' /maxpwage:42 /minpwage:1 /uniquepw:5 /lockoutthreshold:3 /lockoutduration:30 /domain". The
    ''' idle time is not part of the command.
    ''' </summary>
    Private Function ejectutarComando() As Boolean

        Dim Proceso As Process
        Dim comando As String
        Dim consola As String = ""

        'Define la longitud minima  
        consola &= " /minpwlen:" & numlomgmin.Value.ToString

        'Vigencia maxima

        'Define la vigencia máxima para las contraseñas 
        If numvigmax.Value <> 0 Then
            consola &= " /maxpwage:" & numvigmax.Value.ToString
        Else
            ' A max age of 0 in the control is sent as unlimited instead of 0.
            consola &= " /maxpwage:unlimited"
        End If

        'NET ACCOUNTS (o NET ACCOUNT) - Define o solicita información sobre las directivas de contraseña y de inicio de sesión de la cuenta para todos los usuarios

        'Vigencia minima
        consola &= " /minpwage:" & numvigmin.Value.ToString
        'history
        consola &= " /uniquepw:" & numrep.Value.ToString

        'LockoutThreshold y LockoutDuration. 
        'LockoutThreshold establece una directiva de umbral de bloqueo de la cuenta que indica el número de intentos inválidos de inicio de sesión permitidos antes de que se bloquee una cuenta de usuario; el intervalo válido es de 1 a 999 intentos inválidos. 
        consola &= " /lockoutthreshold:" & numLockoutThreshold.Value.ToString
        'LockoutDuration establece una directiva de duración de bloqueo de la cuenta que indica el número de minutos en el que se mantiene bloqueada una cuenta hasta que se desbloquea automáticamente; el rango válido es de 1 a 99 999.
        consola &= " /lockoutduration:" & numLockoutTime.Value.ToString



        Dim domainLog As String = ""
        If selectedContext = context.domain Then
            domainLog = " /domain"
        End If

        comando = "accounts" & consola & domainLog


        Dim correr As New ProcessStartInfo("net", comando)
        correr.StandardErrorEncoding = System.Text.Encoding.UTF8
        correr.CreateNoWindow = True
        ' UseShellExecute must be False both for stream redirection and for passing a user name
        ' and password to Process.Start.
        correr.UseShellExecute = False

        correr.RedirectStandardError = True
        correr.RedirectStandardInput = True
        correr.RedirectStandardOutput = True
        correr.WindowStyle = ProcessWindowStyle.Minimized

        ' Only the domain context runs net under the credentials taken in didAccept.
        If selectedContext = context.domain Then
            correr.Domain = Environment.UserDomainName
            correr.UserName = user

            correr.Password = password

        End If

        Proceso = Process.Start(correr)
        ' Waits up to 60000 ms, then judges success by the exit code.
        Proceso.WaitForExit(60000)
        If Proceso.ExitCode <> 0 Then
            'Falla
            MessageBox.Show("Error: " & Proceso.StandardError.ReadToEnd)

            Return False
        End If
        Return True

    End Function

    Private Sub OpcionesContrasena_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Reverts an impersonation left active by didAccept.
        If iu IsNot Nothing Then
            iu.Undo()
        End If

    End Sub

    Private Sub numLockoutThreshold_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numLockoutThreshold.ValueChanged
        btnAceptar.Visible = comprobarSiHayCambios()
    End Sub

    Private Sub numLockoutTime_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numLockoutTime.ValueChanged
        btnAceptar.Visible = comprobarSiHayCambios()
    End Sub

    ''' <summary>
    ''' Reads return the cached options, or load them for the selected context when the cache is
    ''' empty. Writes store the value, and a non-null value is also saved through the brain setter
    ''' that matches the context.
    ''' </summary>
    Public Property savedOptions As fenviRia.opcionesContrasenaOptions
        Get

            If _savedOptions Is Nothing Then
                If selectedContext = context.local Then
                    _savedOptions = brain.getCurrentLocalSettings
                ElseIf selectedContext = context.domain Then
                    _savedOptions = brain.getCurrentDomainSettings
                End If
            End If


            Return _savedOptions
        End Get
        Set(ByVal value As fenviRia.opcionesContrasenaOptions)
            _savedOptions = value
            If value IsNot Nothing Then

                If selectedContext = context.local Then
                    'Guardar Local
                    brain.setCurrentLocalSettings(value)
                ElseIf selectedContext = context.domain Then
                    brain.setCurrentDomainSettings(value)
                End If

            End If
        End Set
    End Property

End Class
