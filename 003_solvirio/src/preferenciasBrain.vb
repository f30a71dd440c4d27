Imports Microsoft.Win32
Imports solvirioSettings
Imports fenviRia

Public Class preferenciasBrain
    ''' <summary>
    ''' Stores local and shared preferences, then sets or removes the logon notice. The notice is
    ''' changed only for the general fork; other forks leave the registry as it is.
    ''' </summary>
    Public Function updatePreferences(ByVal preferencias As solvirioSettings.programOptions, ByVal preferenciasCompartidas As fenviRia.programOptions) As Boolean
        localSettings.programOptions = preferencias
        ' betaUpdates is kept equal to actualizacionesPrueba on every save.
        localSettings.betaUpdates = preferencias.actualizacionesPrueba
        remoteSettings.programOptionsShared = preferenciasCompartidas

        If localSettings.fork = localSettings.forkValue.general Then
            If preferencias.mostrarAvisoLOPD Then
                setLOPDMessage()
            Else
                removeLOPDMessage()
            End If
        End If

        Return True
    End Function

    ''' <summary>
    ''' Same as updatePreferences, but the shared preferences are left unchanged.
    ''' </summary>
    Public Function updateLocalPreferencesOnly(ByVal preferencias As solvirioSettings.programOptions) As Boolean
        localSettings.programOptions = preferencias
        localSettings.betaUpdates = preferencias.actualizacionesPrueba

        If localSettings.fork = localSettings.forkValue.general Then
            If preferencias.mostrarAvisoLOPD Then
                setLOPDMessage()
            Else
                removeLOPDMessage()
            End If
        End If

        Return True
    End Function

    Public Function getPreferences() As solvirioSettings.programOptions
        Return localSettings.programOptions
    End Function

    Public Function getSharedPreferences() As fenviRia.programOptions
        Return remoteSettings.programOptionsShared
    End Function

    ''' <summary>
    ''' Windows shows legalnoticecaption and legalnoticetext from this policy key in a dialog before
    ''' logon. Writing under HKEY_LOCAL_MACHINE needs administrator rights; a failure is only
    ''' logged.
    ''' </summary>
    Private Sub setLOPDMessage()
        Dim rutaPrograma As String = localSettings.rutaPrograma

        Dim textoAdvertencia_Reducido As String = "Conforme a lo dispuesto en la Ley 15/1999 de Protección de Datos de Carácter Personal y al Reglamento que la desarrolla, se informa de que: " +
           "Se obtendrá un registro de accesos de las aplicaciones y ficheros que ejecute el usuario durante la sesión. || " +
           "Cualquier intento de acceso no autorizado por parte del usuario a datos protegidos se considerará una falta y se resolverá de acuerdo a los procedimientos y normativas que le sean de aplicación en la organización. También se considerarán incluidos en este apartado los intentos de desactivación de los controles y medidas de seguridad implementados por el Responsable de Seguridad. || " +
           "Cada usuario será responsable de la confidencialidad de su contraseña y, en caso de que la misma sea conocida fortuita o fraudulentamente por personas no autorizadas, deberá comunicarlo al Responsable de Seguridad y proceder a su cambio. || " +
           "Cualquier usuario que tenga conocimiento de una incidencia es responsable de la comunicación de la misma al Administrador del sistema o, en su caso, del registro de la misma en el sistema de registro de incidencias de la organización. El conocimiento y la no notificación de una incidencia por parte de un usuario será considerado como una falta contra la seguridad del Fichero por parte de ese usuario. || " +
           "Cuando la salida de datos del Fichero se realice por medio de correo electrónico, los envíos se realizarán siempre y únicamente desde una dirección de correo controlada por el Responsable de Seguridad, dejando constancia de estos envíos en el directorio histórico de esa dirección de correo o en algún otro sistema de registro de salidas que permita conocer en cualquier momento los envíos realizados, a quien iban dirigidos y la información enviada. || " +
           "Cuando los datos del Fichero deban ser enviados fuera del recinto físicamente protegido donde se encuentra ubicado el Fichero, bien sea mediante un soporte físico de grabación de datos o bien a través del correo electrónico, deberán ser cifrados – será obligatorio en caso de tratarse de datos de nivel alto- de forma que solo puedan ser leídos e interpretados por su/s destinatario/s."

        saveRegistryValue("legalnoticetext", textoAdvertencia_Reducido, "SOFTWARE\Microsoft\Windows\CurrentVersion\Policies\System")
        Dim legalnoticecaption As String = "LOPD"
        saveRegistryValue("legalnoticecaption", legalnoticecaption, "SOFTWARE\Microsoft\Windows\CurrentVersion\Policies\System")
    End Sub

    Private Sub removeLOPDMessage()
        deleteRegistryValue("legalnoticetext", "SOFTWARE\Microsoft\Windows\CurrentVersion\Policies\System")
        deleteRegistryValue("legalnoticecaption", "SOFTWARE\Microsoft\Windows\CurrentVersion\Policies\System")
    End Sub

    Private Sub saveRegistryValue(ByVal campo As String, ByVal valor As String, ByVal rutaRegedit As String)
        Try
            ' OpenSubKey returns Nothing when the path is missing. The resulting exception is
            ' caught and logged, and no value is written.
            Dim key As RegistryKey = Registry.LocalMachine.OpenSubKey(rutaRegedit, True)
            key.CreateSubKey(campo).Close()
            key.Close()
            key = Registry.LocalMachine.OpenSubKey(rutaRegedit, True)
            key.SetValue(campo, valor)
            key.Close()
        Catch ex As Exception
            log.Anotacion(ex)
        End Try
    End Sub

    Private Sub deleteRegistryValue(ByVal campo As String, ByVal rutaRegedit As String)
        Try
            Dim key As RegistryKey = Registry.LocalMachine.OpenSubKey(rutaRegedit, True)
            key.DeleteSubKey(campo, False)
            key.Close()
            key = Registry.LocalMachine.OpenSubKey(rutaRegedit, True)
            ' DeleteValue is told not to throw when the value is absent, so removing a notice that
            ' was never set does nothing.
            key.DeleteValue(campo, False)
            key.Close()
        Catch ex As Exception
            log.Anotacion(ex)
        End Try
    End Sub

End Class
