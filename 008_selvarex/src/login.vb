Imports DAL.DAL

''' <summary>
''' Presents a login window for launching an application: the user picks a name from a combo box
''' filled from the data layer and types a password. The form then checks the password, the user's
''' permission for the application, account expiry and password expiry before reporting the outcome
''' through loginDelegate. Wrong passwords raise a per-computer counter kept in remote settings,
''' keyed by user and application, and when it reaches three the user is denied that application.
''' Users with no password, or an expired one, go to a modal alertViewForm whose answers return
''' through didAccept and didCancel. delegateObj must be assigned before any button is pressed or
''' the form is closed.
''' </summary>
Public Class login
    Implements alertViewForm.alertViewFormDelegate

    Sub New(ByVal app As DAL.aplicacion, ByVal appPID As Integer, ByVal pRealName As String)

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().


        Try
            Me.SetForegroundWindow(Me.Handle)
        Catch ex As Exception
            ' user32 is not there (Mono): TopMost still brings the window to the front.
            solvirioSettings.log.Anotacion(ex)
        End Try
        System.Windows.Forms.Application.EnableVisualStyles()

        ' Fills the combo before the remembered name is applied, so that name can match an
        ' existing item.
        Me.loadUsers()
        Me.cbUsuario.Text = solvirioSettings.localSettings.lastPublicUserLogged
        Me.application = app

        Me.txtNombrePrograma.Text = pRealName
        ' Resets the cached permission after the user name and application are set, so the first
        ' read of permission queries the data layer with the final values.
        Me.permission = DAL.DAL.applicationPermissionForUser.notDetermined
        Me.PID = appPID
        Me._realName = pRealName

    End Sub


    '   bring the window to the front
    <System.Runtime.InteropServices.DllImport("user32.dll")> Public Shared Function SetForegroundWindow(ByVal hWnd As IntPtr) As Boolean
    End Function

    Public Property brain As New helperAplicacionesBrain

    ''' <summary>
    ''' Three tries. A stored count of 2 becomes 3 on the next failure, which denies access.
    ''' </summary>
    Const MAX_INTENTOS_LOGIN As Integer = 3  '  intentsos para logearse a la aplicación

    Private Property application As DAL.aplicacion
    Private Property PID As Integer
    Private _listOfUsers As List(Of DAL.publicUser)
    ''' <summary>
    ''' Loads lazily. An empty list is treated like a missing one and reloaded on every read, so a
    ''' data source with no users is queried again each time.
    ''' </summary>
    Public Property listOfUsers() As List(Of DAL.publicUser)
        Get

            If _listOfUsers Is Nothing Then
                _listOfUsers = brain.getListOfUsers
            Else
                If _listOfUsers.Count = 0 Then
                    _listOfUsers = brain.getListOfUsers
                End If
            End If

            Return _listOfUsers
        End Get
        Set(ByVal value As List(Of DAL.publicUser))
            _listOfUsers = value
        End Set
    End Property
    Public _realName As String

    Private _permission As DAL.DAL.applicationPermissionForUser = DAL.DAL.applicationPermissionForUser.notDetermined
    ''' <summary>
    ''' Cached per selection: while the cached value is notDetermined, a read asks brain for the
    ''' selected user and application. Assigning notDetermined therefore forces a fresh query on the
    ''' next read, and reading with no selected user or application fails.
    ''' </summary>
    Private Property permission As DAL.DAL.applicationPermissionForUser
        Get
            If _permission = DAL.DAL.applicationPermissionForUser.notDetermined Then
                _permission = brain.getPublicuserPermissionForApplication(selectedUser.id, application.id)
            End If

            Return _permission
        End Get
        Set(ByVal value As DAL.DAL.applicationPermissionForUser)
            _permission = value
        End Set
    End Property

    ''' <summary>
    ''' Items are added in list order, so a combo index is also an index into listOfUsers.
    ''' cbUsuario_SelectedIndexChanged relies on this.
    ''' </summary>
    Public Sub loadUsers()
        For Each user As DAL.publicUser In listOfUsers
            Me.cbUsuario.Items.Add(user.nombre)
        Next

        Me._permission = DAL.DAL.applicationPermissionForUser.notDetermined
    End Sub


    '-------------------------------------
    Public Interface loginDelegate
        ''' <summary>
        ''' Called after a successful login, including after a new or changed password is accepted.
        ''' The login form is left hidden on that path.
        ''' </summary>
        Sub didSuccessLogin(ByVal application As DAL.aplicacion, ByVal loggedUser As DAL.publicUser, ByVal PID As Integer, ByVal sender As login)
        Sub didFailLogin(ByVal application As DAL.aplicacion, ByVal loggedUser As DAL.publicUser, ByVal PID As Integer, ByVal sender As login)
        Sub didCancelLogin(ByVal application As DAL.aplicacion, ByVal loggedUser As DAL.publicUser, ByVal PID As Integer, ByVal sender As login)
        Sub didCloseLogin(ByVal application As DAL.aplicacion, ByVal loggedUser As DAL.publicUser, ByVal PID As Integer, ByVal sender As login)
    End Interface
    Public Property delegateObj As loginDelegate

    ''------------------------------------

    Private Sub btnAceptar_Click(sender As System.Object, e As System.EventArgs) Handles btnAceptar.Click

        'obtener usuario seleccionado 

        If Me.selectedUser Is Nothing Then
            Me.showErrorMessageInLabel("Debe seleccionar un usuario.")
            Return


        End If

        ' comprobar contraseña
        If Me.txtPas.Text = Me.selectedUser.password Then


            If Me.selectedUser.password = "" Then
                'No tiene contraseña, puede ser primera vez que utiliza el usuario
                ' pedimos que establezca una
                Me.launchNewPasswordForm()
                Return
            End If

            ' comprobar permiso
            If Me.permission = DAL.DAL.applicationPermissionForUser.userDenied Then
                Me.showErrorMessageInLabel("No tiene permiso para acceder a " + Me.application.pro)
                Return
            End If

            'La cuenta ha caducado?

            If Me.selectedUser.CaducidadCuenta <> CDate("1900-01-01") And Me.selectedUser.CaducidadCuenta < Now() Then
                Me.showErrorMessageInLabel("La cuenta ha caducado.")
                Return

            End If

            'la contraseña ha caducado?

            If Me.selectedUser.CaducidadPassword <> CDate("1900-01-01") And Me.selectedUser.CaducidadPassword < Now() Then
                MessageBox.Show("La contraseña ha caducado. Debe especificar una nueva.")
                Me.launchChangePasswordForm()

                Return

            End If


            delegateObj.didSuccessLogin(Me.application, Me.selectedUser, Me.PID, Me)

            'Todo OK!
        Else
            'no se pudo verificar el usuario, contraseña incorrecta,
            ' hay que controlar el número de intentos

            delegateObj.didFailLogin(Me.application, Me.selectedUser, Me.PID, Me)

            Dim accesAttempts As Integer

            ' The counter lives in remote settings under this computer's name and the key
            ' "userId-appId", so each user and application pair on each machine counts separately.
            accesAttempts = fenviRia.remoteSettings.accessAttempts(My.Computer.Name, Me.selectedUser.id.ToString + "-" + Me.application.id.ToString)

            ' The count stops at the maximum and never goes above it. A stored 3 stays 3, so every
            ' later failure still reports no permission.
            If accesAttempts < MAX_INTENTOS_LOGIN Then
                accesAttempts = accesAttempts + 1
                fenviRia.remoteSettings.accessAttempts(My.Computer.Name, Me.selectedUser.id.ToString + "-" + Me.application.id.ToString) = accesAttempts
            End If

            ' the attempt that uses up the last try denies the application
            If accesAttempts >= MAX_INTENTOS_LOGIN Then
                ' The denial is written through brain and also cached locally, so the permission
                ' check on the next click rejects the user even if the password is right.
                Me.brain.addPublicuserPermissionForApplication(Me.selectedUser.id, Me.application.id, DAL.DAL.applicationPermissionForUser.userDenied)
                Me.permission = DAL.DAL.applicationPermissionForUser.userDenied
            End If

            ' avisar de cuántos intentos quedan o si se ha agotado el número ya

            Dim interAttempts As Integer
            ' With a stored count of 0, this failure makes it 1 and leaves 2, which gives "Quedan
            ' 2 intentos.". With a stored 2, it leaves 0, which gives the no-permission message.
            interAttempts = MAX_INTENTOS_LOGIN - accesAttempts


            If interAttempts <= 0 Then
                Me.showErrorMessageInLabel("No tiene permiso para acceder a " + Me.application.pro)

            Else
                Me.showErrorMessageInLabel("Contraseña incorrecta. Quedan " + interAttempts.ToString + " intentos.")
            End If




        End If

    End Sub

    ''' <summary>
    ''' Selects and focuses the password box so the user can retype at once after any error.
    ''' </summary>
    Private Sub showErrorMessageInLabel(ByVal message As String)
        Me.txtError.Text = message
        Me.txtError.Visible = True
        Me.txtPas.SelectAll()
        Me.txtPas.Focus()

    End Sub

    Private Sub btnCancelar_Click(sender As System.Object, e As System.EventArgs) Handles btnCancelar.Click

        Me.delegateObj.didCancelLogin(Me.application, Me.selectedUser, Me.PID, Me)
    End Sub

    Public Property selectedUser As DAL.publicUser
    Public Property newPasswordAlertView As alertViewForm
    Public Property changePasswordAlertView As alertViewForm
    Private Sub cbUsuario_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cbUsuario.SelectedIndexChanged
        ' Maps the combo index straight into listOfUsers. This holds only while the combo items
        ' and the list keep the order loadUsers gave them.
        Me.selectedUser = Me.listOfUsers.Item(Me.cbUsuario.SelectedIndex)

        'Comprobar si tiene contraseña
        'Si no tiene contraseña es la primera vez
        ' que se utiliza el usuario.
        ' Pedir que establezca una.

        If Me.selectedUser.password = "" Then
            Me.launchNewPasswordForm()
            Return
        End If

        Me.txtPas.SelectAll()
        Me.txtPas.Focus()
        ' A new user was chosen, so the permission cached for the previous user is dropped.
        Me.permission = DAL.DAL.applicationPermissionForUser.notDetermined


    End Sub

    ''' <summary>
    ''' Hides the login and blocks in ShowDialog until the dialog is closed from didAccept or
    ''' didCancel. The reference is kept so didAccept can tell this dialog apart from the
    ''' new-password one.
    ''' </summary>
    Private Sub launchChangePasswordForm()
        Me.Hide()

        'mostrar la vista para cambio de contraseña
        Me.changePasswordAlertView = New alertViewForm("Establecer contraseña", "La contraseña ha caducado.  Debes establecer una nueva contraseña. Si no eres " + Me.selectedUser.nombre.ToUpper + " pulsa cancelar.", "Cancelar", "Establecer", New String() {"Nueva contraseña"})
        Me.changePasswordAlertView.delegateObj = Me
        Me.changePasswordAlertView.ShowDialog()
    End Sub

    Private Sub launchNewPasswordForm()
        Me.Hide()

        ' mostrar la vista para entrar la nueva contraseña
        Me.newPasswordAlertView = New alertViewForm("Establecer contraseña", "Como es la primera vez que usas este usuario  debes establecer una contraseña. Si no eres " + Me.selectedUser.nombre.ToUpper + " pulsa cancelar.", "Cancelar", "Establecer", New String() {"Nueva contraseña"})
        Me.newPasswordAlertView.delegateObj = Me
        Me.newPasswordAlertView.ShowDialog()
    End Sub


    ''' <summary>
    ''' Tells the two dialogs apart by comparing sender with the stored references. textBoxes holds
    ''' the single "Nueva contraseña" field, at index 0.
    ''' </summary>
    Public Sub didAccept(ByVal textBoxes As System.Collections.Generic.List(Of System.Windows.Forms.TextBox), ByVal sender As alertViewForm) Implements alertViewForm.alertViewFormDelegate.didAccept

        If sender.Equals(Me.newPasswordAlertView) Then
            'Establecer nueva contraseña x usuario

            Dim pass1 As String

            pass1 = textBoxes.Item(0).Text

            ' An empty answer sets nothing and returns to the login form.
            If pass1 = "" Then
                Me.Show()
                sender.Close()
            Else
                Me.selectedUser.password = pass1
                Me.brain.addUser(Me.selectedUser)
                sender.Close()

                ' comprobar permiso
                If Me.permission = DAL.DAL.applicationPermissionForUser.userDenied Then
                    Me.showErrorMessageInLabel("No tiene permiso para acceder a " + Me.application.pro)

                    Me.Show()

                Else
                    delegateObj.didSuccessLogin(Me.application, Me.selectedUser, Me.PID, Me)
                End If
            End If
        ElseIf sender.Equals(Me.changePasswordAlertView) Then
            'Establecer nueva contraseña x usuario

            Dim pass1 As String

            pass1 = textBoxes.Item(0).Text

            ' Compared before assignment, so typing the current password again is rejected and
            ' nothing is saved.
            If Me.selectedUser.password = pass1 Then
                MessageBox.Show("¡La contraseña debe ser diferente a la actual!")
                Me.Show()
                sender.Close()
            Else
                Me.selectedUser.password = pass1
                ' The new expiry is the old expiry plus one year, counted from the old date and
                ' not from now.
                Me.selectedUser.CaducidadPassword = Me.selectedUser.CaducidadPassword.AddYears(1)
                Me.brain.addUser(Me.selectedUser)
                sender.Close()

                delegateObj.didSuccessLogin(Me.application, Me.selectedUser, Me.PID, Me)

            End If

        End If
    End Sub

    ''' <summary>
    ''' Cancelling either dialog saves nothing and brings the login form back.
    ''' </summary>
    Public Sub didCancel(ByVal sender As alertViewForm) Implements alertViewForm.alertViewFormDelegate.didCancel
        Me.Show()


        sender.Close()

    End Sub

    Private Sub login_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Focuses the combo when no remembered user filled it, otherwise the password box.
        If Me.cbUsuario.Text = "" Then
            Me.cbUsuario.Select()

        Else
            Me.txtPas.Select()
        End If
    End Sub


    ''' <summary>
    ''' When True, closing the form does not call didCloseLogin. This lets the owner close the login
    ''' without being told of it through the delegate.
    ''' </summary>
    Public Property closeWithoutEvents As Boolean = False
    Private Sub login_FormClosing(sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        If Me.closeWithoutEvents = False Then
            delegateObj.didCloseLogin(Me.application, Me.selectedUser, Me.PID, Me)
        End If
    End Sub
End Class
