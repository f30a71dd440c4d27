' Validates login fields, checks the connection through a DAL.DAL and reports outcomes to a
' loginBrainDelegate. This class implements the DAL connection callbacks and registers itself as
' the connection's delegate in the constructor, so results the connection reports arrive at
' didFinishSuccessfullyConnectionIsCorrect or didFailConnectionIsCorrect. When the database is
' missing, a modal alert asks for confirmation. Accepting it runs createDB on a new thread, which
' creates the database, waits and calls connectToDatabase again with the stored properties.
' Delegate methods can therefore be called from that background thread.
Imports solvirioSettings

Public Class loginBrain
    Implements DAL.DAL.connectionDelegate
    Implements alertViewForm.alertViewFormDelegate


    Public Interface loginBrainDelegate
        Sub didFinishLoginSuccessfully(ByVal sqlConnectionString As String, ByVal sender As loginBrain)
        Sub didFailLogin(ByVal errorMessage As String, ByVal sender As loginBrain)
        Sub didFailFieldValidation(ByVal errorMessage As String, ByVal sender As loginBrain)
        Sub didCancelDatabaseCreation(ByVal sender As loginBrain)
        Sub didStartDatabaseCreation(ByVal sender As loginBrain)
        Sub didFinishDatabaseCreation(ByVal sender As loginBrain)
    End Interface
    Public Property delegateObj As loginBrainDelegate
    Public Property connection As DAL.DAL = DAL.DAL.defaultConnection
    Public Property dataBaseProperties As New DAL.databasePropertiesStruct

    Public Sub New()
        ' Registration happens only here, so assigning a different connection afterwards does not
        ' make it call back into this object.
        connection.connectionDelegateObject = Me
    End Sub

    Public Sub connectToDatabase(ByVal serverName As String, ByVal databaseName As String, ByVal programPassword As String, ByVal authenticationMode As sqlAuthenticationMode, Optional ByVal sqlUser As String = "", Optional ByVal sqlPassword As String = "")
        Try
            ' Stored before validation so that createDB can replay exactly these values after the
            ' database is created.
            dataBaseProperties.serverName = serverName
            dataBaseProperties.databaseName = databaseName
            dataBaseProperties.programPassword = programPassword
            dataBaseProperties.authenticationMode = authenticationMode
            dataBaseProperties.sqlUser = sqlUser
            dataBaseProperties.sqlPassword = sqlPassword
            Dim validationError As String = ValidarCampos(serverName, databaseName, programPassword, authenticationMode, sqlUser, sqlPassword)
            ' ValidarCampos returns "ok" on success, and any other string is a localized message
            ' for the first field that failed.
            If validationError <> "ok" Then
                delegateObj.didFailFieldValidation(validationError, Me)
                Return
            End If

            If Not connection.connectionIsCorrect(serverName, databaseName, programPassword, authenticationMode, sqlUser, sqlPassword) Then
                ' Returns without notifying delegateObj here, since the outcome is left to the
                ' connection callbacks.
                Return
            End If

            ' Only a server in SQL Server mode compares schema versions. If the local
            ' baseDatosUltimaVersion is 7 and the stored DbVersion is 5, updateDatabase gets 5
            ' plus the host, user, pass and db keys.
            If localSettings.isServer AndAlso localSettings.sqlMode = localSettings.sqlModeValue.SQLMode_SqlServer Then
                Dim locVersion As Integer = localSettings.baseDatosUltimaVersion
                Dim remoteVersion As Integer = connection.getConfigValue(DAL.DAL.configValue.DbVersion)

                If locVersion > remoteVersion Then
                    Dim serverDal As New DAL.SqlServerDAL
                    Dim dic As New Hashtable
                    dic.Add("host", serverName)
                    dic.Add("user", sqlUser)
                    dic.Add("pass", sqlPassword)
                    dic.Add("db", databaseName)
                    serverDal.updateDatabase(remoteVersion, dic)
                End If

            End If

        Catch ex As Exception
            ' Any exception, from validation, the connection check or the upgrade, reaches the
            ' delegate as didFailLogin with its message.
            delegateObj.didFailLogin(ex.Message, Me)
        End Try



    End Sub


    Public Sub didFailConnectionIsCorrect(resultType As DAL.DAL.testConnectionResult, errorMessage As String, sender As DAL.DAL) Implements DAL.DAL.connectionDelegate.didFailConnectionIsCorrect
        Dim idioma As String = fenviRia.remoteSettings.currentUICultureString(My.Computer.Name)
        ' Sets the UI culture of the current thread only, before any resource string is read, so
        ' messages come in the language from remote settings.
        System.Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo(idioma)

        ' Known results map to localized field-validation messages. A missing database opens a
        ' modal alert whose buttons return to didAccept or didCancel here. Unknown results pass on
        ' the DAL's own message.
        Select Case resultType
            Case DAL.DAL.testConnectionResult.noExisteBasedeDatos
                Me.message = New alertViewForm(My.Resources.defaults.loginBrain_messageAlertView, My.Resources.defaults.loginBrain_messageAlertView2, My.Resources.defaults.loginBrain_messageAlertView3, My.Resources.defaults.loginBrain_messageAlertView4)
                message.delegateObj = Me
                message.ShowDialog()
            Case DAL.DAL.testConnectionResult.contraseñaNoCorrecta
                delegateObj.didFailFieldValidation(My.Resources.defaults.loginBrain_testConnectionResult, Me)
            Case DAL.DAL.testConnectionResult.ficheroConfiguracionNOExiste
                delegateObj.didFailFieldValidation(My.Resources.defaults.loginBrain_testConnectionResult2, Me)
            Case DAL.DAL.testConnectionResult.servidorNoAccesible
                delegateObj.didFailFieldValidation(My.Resources.defaults.loginBrain_testConnectionResult3, Me)
            Case DAL.DAL.testConnectionResult.usuarioNoValido
                delegateObj.didFailFieldValidation(My.Resources.defaults.loginBrain_testConnectionResult4, Me)
            Case Else
                delegateObj.didFailFieldValidation(errorMessage, Me)
        End Select

    End Sub

    Public Property setProgramPasswordAlert As alertViewForm

    Public Sub didFinishSuccessfullyConnectionIsCorrect(sqlConnectionString As String, internetConnectionString As String, isDefaultPassword As Boolean, sender As DAL.DAL) Implements DAL.DAL.connectionDelegate.didFinishSuccessfullyConnectionIsCorrect
        ' Saved before notifying the delegate, so requiresSetNonDefaultPassword can already see a
        ' non-empty connectionString.
        localSettings.connectionString = sqlConnectionString
        localSettings.internetConnectionString = internetConnectionString
        delegateObj.didFinishLoginSuccessfully(sqlConnectionString, Me)
    End Sub

    Private Function ValidarCampos(ByVal serverName As String, ByVal databaseName As String, ByVal programPassword As String, ByVal authenticationMode As sqlAuthenticationMode, Optional ByVal sqlUser As String = "", Optional ByVal sqlPassword As String = "") As String
        Dim idioma As String = fenviRia.remoteSettings.currentUICultureString(My.Computer.Name)
        System.Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo(idioma)

        ' SqlCE mode only requires the program password. Other modes check server, then database,
        ' then SQL password and user for sqlServer authentication only, then the program password,
        ' and the first failure wins.
        If localSettings.sqlMode = localSettings.sqlModeValue.SQLMode_SqlCE Then
            If programPassword.Length = 0 Then Return My.Resources.defaults.loginBrain_ValidarCamposResult
        Else
            If serverName.Length = 0 Then Return My.Resources.defaults.loginBrain_ValidarCamposResult2
            If databaseName.Length = 0 Then Return My.Resources.defaults.loginBrain_ValidarCamposResult3
            If authenticationMode = sqlAuthenticationMode.sqlServer Then
                If sqlPassword.Length = 0 Then Return My.Resources.defaults.loginBrain_ValidarCamposResult4
                If sqlUser.Length = 0 Then Return My.Resources.defaults.loginBrain_ValidarCamposResult5
            End If
            If programPassword.Length = 0 Then Return My.Resources.defaults.loginBrain_ValidarCamposResult6
        End If

        Return "ok"
    End Function

    Public Sub didAccept(textBoxes As System.Collections.Generic.List(Of System.Windows.Forms.TextBox), sender As alertViewForm) Implements alertViewForm.alertViewFormDelegate.didAccept
        ' Closes the alert before starting the thread so the slow database creation does not block
        ' the UI.
        If sender.Equals(message) Then
            message.Close()
            Dim businessThread As New Threading.Thread(AddressOf createDB)
            businessThread.Start()
        End If
    End Sub

    Private Sub createDB()
        delegateObj.didStartDatabaseCreation(Me)
        ' If createDatabase returns False, nothing further is raised here, and failure is left to
        ' didFailCreateDatabase.
        If connection.createDatabase(dataBaseProperties.serverName, dataBaseProperties.databaseName, dataBaseProperties.programPassword, dataBaseProperties.authenticationMode, dataBaseProperties.sqlUser, dataBaseProperties.sqlPassword) Then
            ' Pauses three seconds before reconnecting.
            System.Threading.Thread.Sleep(3000)
            connectToDatabase(dataBaseProperties.serverName, dataBaseProperties.databaseName, dataBaseProperties.programPassword, CType(dataBaseProperties.authenticationMode, sqlAuthenticationMode), dataBaseProperties.sqlUser, dataBaseProperties.sqlPassword)
            ' Raised after connectToDatabase returns, whatever its outcome.
            delegateObj.didFinishDatabaseCreation(Me)
        End If
    End Sub

    Public Sub didCancel(sender As alertViewForm) Implements alertViewForm.alertViewFormDelegate.didCancel
        ' message is Nothing if no creation alert was ever shown, yet didCancelDatabaseCreation is
        ' raised for any cancelled alert.
        If message IsNot Nothing Then
            message.Close()
        End If
        delegateObj.didCancelDatabaseCreation(Me)
    End Sub

    Dim message As alertViewForm

    Public Sub didFailCreateDatabase(errorMessage As String, sender As DAL.DAL) Implements DAL.DAL.connectionDelegate.didFailCreateDatabase
        delegateObj.didFailLogin(errorMessage, Me)
    End Sub

    Function requiresSetNonDefaultPassword() As Boolean
        ' With no stored connectionString this returns True. Otherwise it compares the AdminPass
        ' config value with a fixed literal.
        If localSettings.connectionString <> "" Then
            Dim val As String = connection.getConfigValue(DAL.DAL.configValue.AdminPass)
            Return val = "5555"
        End If
        Return True

    End Function

End Class
