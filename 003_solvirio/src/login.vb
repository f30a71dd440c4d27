Imports auxClasses

''' <summary>
''' Login form that collects the server, database root, authentication mode and SQL credentials,
''' then hands them to loginBrain on a worker thread. It reacts to the brain's delegate callbacks in
''' one of three ways: it shows a warning, it shows the progress panel, or it saves the connection
''' fields, opens the main form and closes itself.
''' </summary>
Public Class login
    Implements loginBrain.loginBrainDelegate


    ''' <summary>
    ''' The form owns its own loginBrain. login_Load sets the brain's delegateObj to this form so
    ''' that its callbacks come back here.
    ''' </summary>
    Public Property brain As New loginBrain
    ''' <summary>
    ''' Starts as SQL Server authentication. cbAutenticacion_SelectedIndexChanged switches it, and
    ''' connectToDatabase passes the current value to the brain.
    ''' </summary>
    Public Property authenticationMode As sqlAuthenticationMode = sqlAuthenticationMode.sqlServer
    ''' <summary>
    ''' These four fields are filled from the text boxes on the UI thread in btnConectar_Click. The
    ''' worker thread then reads plain strings instead of touching controls.
    ''' </summary>
    Private connServidor As String
    Private connRoot As String
    Private connUsuario As String
    Private connPassword As String


    ''' <summary>
    ''' The UI culture is set before InitializeComponent, so the designer code loads resources in
    ''' the culture that remote settings give for this machine's name.
    ''' </summary>
    Public Sub New()
        Dim localLang = fenviRia.remoteSettings.currentUICultureString(My.Computer.Name)
        Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo(localLang)

        InitializeComponent()

    End Sub



    ''' <summary>
    ''' Any exception while reading the shared option is swallowed, and the connection options stay
    ''' as they are.
    ''' </summary>
    Private Sub hideConnectionOptionsIfNecessary()
        Try : If fenviRia.remoteSettings.programOptionsShared.ocultarParametrosConexion Then
                ocultarOpciones()
                CheckBox1.Visible = False
            End If : Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' In standalone SQL mode the options and their toggle are hidden entirely. Otherwise the
    ''' fields are prefilled from local settings.
    ''' </summary>
    Private Sub login_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim dir = Environment.GetFolderPath(Environment.SpecialFolder.Recent)
        ' This must run before any connect attempt, or the brain has no form to report its results
        ' to.
        brain.delegateObj = Me
        If solvirioSettings.localSettings.sqlMode = solvirioSettings.localSettings.sqlModeValue.sqlStandalone Then
            ocultarOpciones()
            CheckBox1.Visible = False
        Else
            hideConnectionOptionsIfNecessary()
            txtServidor.Text = solvirioSettings.localSettings.datosconexion_nombreServidor
            ' Appending "" turns Nothing into an empty string, so ToLower cannot fail. Any stored
            ' mode containing "windows" selects the second authentication text, and anything else
            ' selects the first.
            If (solvirioSettings.localSettings.datosconexion_modoAutenticacion & "").ToLower.Contains("windows") Then
                cbAutenticacion.Text = My.Resources.defaults.login_autenticacion2
            Else
                cbAutenticacion.Text = My.Resources.defaults.login_autenticacion1
            End If
            txtUsuario.Text = solvirioSettings.localSettings.datosconexion_usuarioSql
            txtPassword.Text = solvirioSettings.localSettings.datosconexion_contraseñaSql
            ' A saved server name collapses the options panel. The user can reopen it with
            ' CheckBox1.
            If txtServidor.Text <> "" Then
                ocultarOpciones()
            End If
        End If

        'label with software version
        txtVersion.Text = My.Resources.defaults.login_version & " " & solvirioSettings.localSettings.lastProgramVersion.ToString

    End Sub

    ''' <summary>
    ''' On every activation, if there is still no connection string, the login caption is attached
    ''' as a tooltip to txtRoot.
    ''' </summary>
    Private Sub login_Loaded(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated
        If solvirioSettings.localSettings.connectionString = "" Then
            Dim a As String = My.Resources.defaults.login_caption

            ToolTip1.SetToolTip(txtRoot, a)

        End If
    End Sub

    ''' <summary>
    ''' Runs once. On a first connection it shows the caption beside txtRoot for 12000 ms, then
    ''' stops the timer so the tip does not reappear.
    ''' </summary>
    Private Sub timerFirstConnectionToolTipShow_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles timerFirstConnectionToolTipShow.Tick
        If solvirioSettings.localSettings.connectionString = "" Then
            Dim a As String = My.Resources.defaults.login_caption

            ToolTip1.Show(a, txtRoot, 12000)

        End If
        timerFirstConnectionToolTipShow.Stop()
    End Sub

    ''' <summary>
    ''' Clears the previous warning and highlight, disables both input panels and shows the progress
    ''' panel before the worker starts. showMessageInWarning reverses this when the brain reports a
    ''' failure or a cancellation.
    ''' </summary>
    Private Sub btnConectar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConectar.Click
        WarningBox.Visible = False
        Highlighter1.SetHighlightColor(txtRoot, DevComponents.DotNetBar.Validator.eHighlightColor.None)
        Highlighter1.UpdateHighlights()
        Panel1.Enabled = False
        Panel2.Enabled = False
        Panel3.Visible = True
        txtProgress.Text = My.Resources.defaults.login_conectando
        connServidor = txtServidor.Text
        connRoot = txtRoot.Text
        connUsuario = txtUsuario.Text
        connPassword = txtPassword.Text
        'in a thread
        Dim t As System.Threading.Thread = New Threading.Thread(AddressOf connectToDatabase)
        t.Start()

    End Sub


    ''' <summary>
    ''' Runs on the worker thread with the values snapshotted in btnConectar_Click. The database
    ''' name is fixed as "solvirioDB".
    ''' </summary>
    Private Sub connectToDatabase()
        Me.brain.connectToDatabase(connServidor, "solvirioDB", connRoot, Me.authenticationMode, connUsuario, connPassword)
    End Sub


    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged

        If CheckBox1.Checked Then
            mostrarOpciones()
        Else
            ocultarOpciones()
        End If

    End Sub

    ''' <summary>
    ''' Shrinks Panel1 in steps of 10, shrinking the form and moving Panel2 up by the same amount so
    ''' the layout stays aligned. For example, a height of 30 takes three passes: the form loses 30
    ''' and Panel2 rises 30.
    ''' </summary>
    Private Sub ocultarOpciones()
        While Panel1.Height > 0
            Panel1.Height -= 10
            Me.Height -= 10
            Panel2.Location = New Point(Panel2.Location.X, Panel2.Location.Y - 10)
        End While
        txtRoot.Select()
    End Sub

    ''' <summary>
    ''' Grows until the height passes 167. From 0 this takes 17 steps, reaching 170, and the form
    ''' grows by 170. Hiding from 170 takes the same 17 steps back to 0, so repeated toggling leaves
    ''' the layout where it started.
    ''' </summary>
    Private Sub mostrarOpciones()
        While Panel1.Height <= 167
            Panel1.Height += 10
            Me.Height += 10
            Panel2.Location = New Point(Panel2.Location.X, Panel2.Location.Y + 10)
        End While


    End Sub

    ''' <summary>
    ''' Windows authentication clears and disables the user and password boxes. Switching back to
    ''' SQL authentication re-enables them but does not restore the cleared values.
    ''' </summary>
    Private Sub cbAutenticacion_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbAutenticacion.SelectedIndexChanged

        If cbAutenticacion.Text.ToLower.Contains("windows") Then
            authenticationMode = sqlAuthenticationMode.windows
            txtUsuario.Text = ""
            txtPassword.Text = ""
            txtUsuario.Enabled = False
            txtPassword.Enabled = False
        Else
            authenticationMode = sqlAuthenticationMode.sqlServer
            txtUsuario.Enabled = True
            txtPassword.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Maps the warning text back to the field it concerns by comparing it with the resource
    ''' strings loginBrain reports. In sqlServer mode it first ticks CheckBox1 so the connection
    ''' fields are visible before a balloon points at them.
    ''' </summary>
    Private Sub WarningBox_OptionsClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WarningBox.OptionsClick
        If CheckBox1.Checked = False And solvirioSettings.localSettings.sqlMode = solvirioSettings.localSettings.sqlModeValue.sqlServer Then
            CheckBox1.Checked = True
        End If
        ' The cases compare the exact text. A message that differs in any way from these resources
        ' goes to Case Else.
        Select Case WarningBox.Text
            Case My.Resources.defaults.loginBrain_testConnectionResult3 'nombre servidor col
                BalloonTip1.SetBalloonCaption(Me.txtServidor, My.Resources.defaults.login_warningBoxBallon)
                BalloonTip1.SetBalloonText(Me.txtServidor, My.Resources.defaults.login_warningBoxText)
                Highlighter1.SetHighlightColor(Me.txtServidor, DevComponents.DotNetBar.Validator.eHighlightColor.Red)
                BalloonTip1.ShowBalloon(Me.txtServidor)
                Me.txtServidor.Focus()
                Me.txtServidor.SelectAll()

            Case My.Resources.defaults.loginBrain_testConnectionResult2 'modo de autenticacion col
                BalloonTip1.SetBalloonCaption(Me.txtUsuario, My.Resources.defaults.login_warningBoxBallon2)
                BalloonTip1.SetBalloonText(Me.txtUsuario, My.Resources.defaults.login_warningBoxText2)
                Highlighter1.SetHighlightColor(Me.txtUsuario, DevComponents.DotNetBar.Validator.eHighlightColor.Red)
                Highlighter1.SetHighlightColor(Me.txtPassword, DevComponents.DotNetBar.Validator.eHighlightColor.Red)
                BalloonTip1.ShowBalloon(Me.txtUsuario)
                Me.txtUsuario.Focus()
                Me.txtUsuario.SelectAll()

            Case My.Resources.defaults.loginBrain_testConnectionResult
                BalloonTip1.SetBalloonCaption(Me.txtRoot, My.Resources.defaults.login_warningBoxBallon3)
                BalloonTip1.SetBalloonText(Me.txtRoot, My.Resources.defaults.login_warningBoxText3)
                Highlighter1.SetHighlightColor(Me.txtRoot, DevComponents.DotNetBar.Validator.eHighlightColor.Red)
                BalloonTip1.ShowBalloon(Me.txtRoot)
                Me.txtRoot.Focus()
                Me.txtRoot.SelectAll()

            Case My.Resources.defaults.loginBrain_ValidarCamposResult2
                BalloonTip1.SetBalloonCaption(Me.txtServidor, My.Resources.defaults.login_warningBoxBallon4)
                BalloonTip1.SetBalloonText(Me.txtServidor, My.Resources.defaults.login_warningBoxText4 & vbNewLine & My.Computer.Name & "\lopd" & vbNewLine)
                Highlighter1.SetHighlightColor(Me.txtServidor, DevComponents.DotNetBar.Validator.eHighlightColor.Red)
                BalloonTip1.ShowBalloon(Me.txtServidor)
                Me.txtServidor.Focus()
                Me.txtServidor.SelectAll()

            Case My.Resources.defaults.loginBrain_ValidarCamposResult7
                BalloonTip1.SetBalloonCaption(Me.cbAutenticacion, My.Resources.defaults.login_warningBoxBallon5)
                BalloonTip1.SetBalloonText(Me.cbAutenticacion, My.Resources.defaults.login_warningBoxText5)
                Highlighter1.SetHighlightColor(Me.cbAutenticacion, DevComponents.DotNetBar.Validator.eHighlightColor.Red)
                BalloonTip1.ShowBalloon(Me.cbAutenticacion)
                Me.cbAutenticacion.Focus()

            Case My.Resources.defaults.loginBrain_ValidarCamposResult4
                BalloonTip1.SetBalloonCaption(Me.txtUsuario, My.Resources.defaults.login_warningBoxBallon6)
                BalloonTip1.SetBalloonText(Me.txtUsuario, My.Resources.defaults.login_warningBoxText6)
                Highlighter1.SetHighlightColor(Me.txtUsuario, DevComponents.DotNetBar.Validator.eHighlightColor.Red)
                BalloonTip1.ShowBalloon(Me.txtUsuario)
                Me.txtUsuario.Focus()
                Me.txtUsuario.SelectAll()

            Case My.Resources.defaults.loginBrain_ValidarCamposResult
                BalloonTip1.SetBalloonCaption(Me.txtRoot, My.Resources.defaults.login_warningBoxBallon7)
                BalloonTip1.SetBalloonText(Me.txtRoot, My.Resources.defaults.login_warningBoxText7)
                Highlighter1.SetHighlightColor(Me.txtRoot, DevComponents.DotNetBar.Validator.eHighlightColor.Red)
                BalloonTip1.ShowBalloon(Me.txtRoot)
                Me.txtRoot.Focus()
                Me.txtRoot.SelectAll()

            Case Else
                ' When the text contains "$", only the segment between the first and second "$" is
                ' shown. For example, "a$b$c" shows "b".
                If WarningBox.Text.Contains("$") Then
                    MessageBox.Show(WarningBox.Text.Split("$"c)(1))

                Else
                    MessageBox.Show(WarningBox.Text)
                End If


        End Select
    End Sub

    ''' <summary>
    ''' These delegate types are used with Invoke to run UI updates on the form's thread from the
    ''' brain's worker-thread callbacks.
    ''' </summary>
    Public Delegate Sub closeFormCallBack()
    Public Delegate Sub showMessageInWarningCallBack(ByVal errorMessage As String)
    Public Delegate Sub showLoadingCallback()

    ''' <summary>
    ''' The brain calls this from the worker thread. Control.Invoke runs showMessageInWarning on the
    ''' UI thread, and the worker waits until it has finished.
    ''' </summary>
    Public Sub didFailFieldValidation(ByVal errorMessage As String, ByVal sender As loginBrain) Implements loginBrain.loginBrainDelegate.didFailFieldValidation
        If Me.InvokeRequired Then
            Dim showWarningCallback As New showMessageInWarningCallBack(AddressOf showMessageInWarning)
            Me.Invoke(showWarningCallback, errorMessage)
        End If
    End Sub


    ''' <summary>
    ''' Shared handler for failures and cancellation. An empty message hides the warning box, and
    ''' every call re-enables both panels and hides the progress panel, undoing btnConectar_Click.
    ''' </summary>
    Private Sub showMessageInWarning(ByVal errorMessage As String)
        WarningBox.Text = errorMessage
        If errorMessage = "" Then
            WarningBox.Visible = False
        Else
            WarningBox.Visible = True
        End If
        WarningBox.OptionsText = My.Resources.defaults.login_sugerencias
        Me.Refresh()
        Panel1.Enabled = True
        Panel2.Enabled = True
        Panel3.Visible = False

    End Sub

    Public Sub didFailLogin(ByVal errorMessage As String, ByVal sender As loginBrain) Implements loginBrain.loginBrainDelegate.didFailLogin
        If Me.InvokeRequired Then
            Dim showWarningCallback As New showMessageInWarningCallBack(AddressOf showMessageInWarning)
            Me.Invoke(showWarningCallback, errorMessage)
        End If
    End Sub


    ''' <summary>
    ''' The connection string argument is not used here. Only closeForm is marshalled to the UI
    ''' thread.
    ''' </summary>
    Public Sub didFinishLoginSuccessfully(ByVal sqlConnectionString As String, ByVal sender As loginBrain) Implements loginBrain.loginBrainDelegate.didFinishLoginSuccessfully
        If Me.InvokeRequired Then
            Dim closeFormCB As New closeFormCallBack(AddressOf closeForm)
            Me.Invoke(closeFormCB)
        End If
    End Sub

    ''' <summary>
    ''' Saves the current control values, not the worker snapshot, to local settings. It then opens
    ''' the main form and closes the login form.
    ''' </summary>
    Public Sub closeForm()
        solvirioSettings.localSettings.datosconexion_nombreServidor = txtServidor.Text
        solvirioSettings.localSettings.datosconexion_modoAutenticacion = cbAutenticacion.Text
        solvirioSettings.localSettings.datosconexion_usuarioSql = txtUsuario.Text
        solvirioSettings.localSettings.datosconexion_contraseñaSql = txtPassword.Text
        Dim mainForm As New main
        mainForm.Show()
        Me.Close()


    End Sub

    ''' <summary>
    ''' Switches the progress text to the database-creation message and makes sure the progress
    ''' panel is visible.
    ''' </summary>
    Public Sub didStartDatabaseCreation(ByVal sender As loginBrain) Implements loginBrain.loginBrainDelegate.didStartDatabaseCreation
        If Me.InvokeRequired Then
            Dim showLoadingCB As New showLoadingCallback(AddressOf showLoading)
            Me.Invoke(showLoadingCB)
        End If
    End Sub

    Public Sub didFinishDatabaseCreation(ByVal sender As loginBrain) Implements loginBrain.loginBrainDelegate.didFinishDatabaseCreation

    End Sub

    ''' <summary>
    ''' Passing an empty message hides the warning and restores the inputs, returning the form to an
    ''' editable state.
    ''' </summary>
    Public Sub didCancelDatabaseCreation(ByVal sender As loginBrain) Implements loginBrain.loginBrainDelegate.didCancelDatabaseCreation
        If Me.InvokeRequired Then
            Dim showWarningCallback As New showMessageInWarningCallBack(AddressOf showMessageInWarning)
            Me.Invoke(showWarningCallback, "")
        End If
    End Sub


    Private Sub showLoading()
        txtProgress.Text = My.Resources.defaults.login_creando
        Panel3.Visible = True


    End Sub

End Class
