Imports System
Imports Microsoft
Imports System.ServiceProcess
Imports System.IO
Imports System.Windows.Forms
Imports System.Data
Imports System.Data.SqlClient
Imports System.Diagnostics
Imports solvirioSettings
Imports fenviRia
Imports System.Security.Principal
Imports auxClasses
Imports System.Threading
Imports System.Security.AccessControl
Imports Microsoft.VisualBasic.ApplicationServices

Namespace My
Partial Friend Class MyApplication
    Dim instalador As String = ""

    Public Property alertNewPassword As alertViewForm

    Public Sub arranquePrograma(sender As Object, e As StartupEventArgs) Handles Me.Startup
        Dim argument1 As String = ""
        Dim argument2 As String = ""
        Dim argument3 As String = ""


        ' With a single argument both variables stay empty, so none of the switches below match
        ' it.
        If My.Application.CommandLineArgs.Count > 1 Then
            argument1 = My.Application.CommandLineArgs(0)
            argument2 = My.Application.CommandLineArgs(1)
        End If



        ' Elevation comes first because the sc commands, the HKCR writes and the process kills
        ' below need administrator rights. Only the first two arguments are passed to the elevated
        ' copy, joined by a space.
        If Not UACSecurity.IsAdmin() Then
            UACSecurity.RestartElevated(argument1 + " " + argument2)
            ' Cancelling Startup ends this unelevated instance before the login form is created.
            e.Cancel = True
            Return
        End If

        Dim silentMode As Boolean = False
        If My.Application.CommandLineArgs.Count > 0 Then
            If argument1 = "/import" Then
                If My.Application.CommandLineArgs.Count > 1 Then
                    ' The ".seg" handler registered in installSegExtensionIfNotInstalled launches
                    ' the program this way, with the file path as the second argument.
                    Dim import As New import(argument2)
                    import.ShowDialog()
                    e.Cancel = True
                    Return
                Else
                    e.Cancel = True
                    Return
                End If
            End If

            If argument1 = "/silent" Then
                ' "/silent" expects two more arguments of the form name=value. The text after the
                ' first "=" is used: the second argument sets the notice preference and the third
                ' switches the service, as in "x=true".
                argument2 = My.Application.CommandLineArgs(1).Split("=")(1)
                argument3 = My.Application.CommandLineArgs(2).Split("=")(1)
                silentMode = True 'SI EL ARGUMENTO 1 CONTIENE "/SILENT" SIGNIFICA QUE SE HA LLAMADO A ESTE PROGRAMA CON UN INSTALADOR SILENCIOSO AL QUE SE HA INDICADO QUE SE QUIERE REINICIAR TODO DESPUES DE INSTALAR

            End If

            If argument1 = "/showmsg" Then
                MessageBox.Show(argument2)
                e.Cancel = True
                Return
            End If

        End If


        installSegExtensionIfNotInstalled()

        ' The local licence is copied to the cymeren only on the database server, and only
        ' when both the registration code and the CIF are filled in.
        If isServer() Then
            Dim ql As solvirioSettings.licenceInfo = localSettings.licenceInfo
            If ql.codigoRegistro <> "" And ql.cif <> "" Then
                remoteSettings.licenceInfo = New fenviRia.licenceInfoInDB(ql)
            End If
        End If

        ' This block runs once per version. lastProgramVersion is written only at the end of the
        ' Try, so if an earlier Shell call throws, the whole block runs again on the next start.
        If My.Application.Info.Version() > localSettings.lastProgramVersion Then 'SI PRIMERA VEZ QUE SE CARGA ESTE PROGRAMA TRAS SER ACTUALIZADO
            eliminarVersionAnterior() 'SE BORRAN TAREAS PROGRAMADAS ANTIGUAS Y SE CREAN LAS NUEVAS

            Dim binariosLocation As String = localSettings.rutaPrograma
            Dim svcServicioExe As String = binariosLocation + "solvirioService.exe"
            Dim svcArranqueExe As String = binariosLocation + "solvirioStarter.exe"
            Dim cfgHelperExe As String = binariosLocation + "selvaRex.exe"


            Try
                ' Each service is stopped before it is deleted, with pauses, so it is gone before
                ' being re-created under the same name. sc needs the space after "binPath=" and
                ' "start=".
                Interaction.Shell("sc stop CLOPD", AppWinStyle.Hide, True)
                System.Threading.Thread.Sleep(500)
                Interaction.Shell("sc delete CLOPD", AppWinStyle.Hide, True)
                System.Threading.Thread.Sleep(500)
                Interaction.Shell("sc create CLOPD binPath= """ + svcServicioExe + """ start= auto", AppWinStyle.Hide, True)
                Interaction.Shell("sc description CLOPD ""Servicio ET-Seguridad""", AppWinStyle.MinimizedFocus)
                System.Threading.Thread.Sleep(200)
                ' Failure actions restart the service 1000 ms after each of the first two
                ' failures. The failure count resets after 60 seconds, and the reboot message is
                ' empty.
                Interaction.Shell("sc failure CLOPD reset= 60 reboot="""" actions= run/1000/run/1000", AppWinStyle.Hide, True)
                Interaction.Shell("sc stop CLOPDStart", AppWinStyle.Hide, True)
                System.Threading.Thread.Sleep(500)
                Interaction.Shell("sc delete CLOPDStart", AppWinStyle.Hide, True)
                System.Threading.Thread.Sleep(500)
                Interaction.Shell("sc create CLOPDStart binPath= """ + svcArranqueExe + """ start= auto", AppWinStyle.Hide, True)
                Interaction.Shell("sc description CLOPD ""Servicio ET-Seguridad""", AppWinStyle.MinimizedFocus)
                System.Threading.Thread.Sleep(200)
                Interaction.Shell("sc failure CLOPDStart reset= 60 reboot="""" actions= run/1000/run/1000", AppWinStyle.Hide, True)
                System.Threading.Thread.Sleep(200)

                ' Only the starter service is started here, and Startup does not wait for it.
                Interaction.Shell("sc start CLOPDStart", AppWinStyle.Hide, False) 'ARRANCAR SERVICIO
                localSettings.lastProgramVersion = My.Application.Info.Version 'ACTUALIZAR NUMERO DE VERSIÓN ACTUAL

            Catch ex As Exception

            End Try

            Dim licenciaCopiada As licenceInfo = localSettings.licenceInfo 'PARA QUE CARGUE EL NOMBRE DE LA EMPRESA, SI NO LO HACE, ENTONCES LA CADENA DE CONEXION LA SOBREESCRIBE
            Interaction.Shell(cfgHelperExe, AppWinStyle.MinimizedFocus)

            If localSettings.fork = localSettings.forkValue.general Then
                Dim cfgExecFolder As String = binariosLocation + "Encrypt2.exe /install"
                Interaction.Shell(cfgExecFolder, AppWinStyle.MinimizedFocus)
            End If

            localSettings.allowWriteToAllUsersInlocalSettingsFolder() 'PARA QUE TODOS LOS USUARIOS PUEDAN LEER EN LA CARPETA "SETTINGS"

            Dim resumenB As New resumenBrain(My.Computer.Name)
            resumenB.setHelperAsStartProgram()

        End If


        If silentMode = True Then 'MODO SILENCIOSO DE INSTALACIÓN (NO COMPONENTES GRÁFICOS, SOLO CREAR CARPETAS Y REGISTROS NECESARIOS)
            'ACTUALIZAR ESTADO DEL SERVICIO (DETENER O INICIAR SEGÚN SE HAYA DADO LA ORDEN DESDE EL SERVIDOR)
            Dim tiempos As Integer = 0
            ' This polls every 5 seconds. After the eleventh wait (about 55 s) with no connection
            ' string, the silent run ends without changing anything.
            Do While localSettings.connectionString = ""
                System.Threading.Thread.Sleep(5000)
                tiempos += 1
                If tiempos > 10 Then 'Salir si se ha superado el tiempo de espera para conectar con el servidor
                    e.Cancel = True
                    Return
                End If
            Loop
            ' The comparison ignores case. Any value other than "true" stops the service.
            If argument3.ToLower = "true" Then
                remoteSettings.servicioActivo(My.Computer.Name) = True
                Interaction.Shell("sc start CLOPD", AppWinStyle.Hide, True) 'ARRANCAR SERVICIO
            Else
                remoteSettings.servicioActivo(My.Computer.Name) = False
                Interaction.Shell("sc stop CLOPD", AppWinStyle.Hide, True) 'PARAR SERVICIO
            End If

            Dim preferencias As New preferenciasBrain 'CREAR OBJETO DONDE ESTAN LAS PREFERENCIAS DEL CLIENTE LEÍDAS DESDE REGISTRO
            Dim lprefereneces As solvirioSettings.programOptions = preferencias.getPreferences
            lprefereneces.mostrarAvisoLOPD = (argument2.ToLower = "true")
            preferencias.updateLocalPreferencesOnly(lprefereneces) 'ACTUALIZAR REGISTRO (PERO NO LA BASE DE DATOS PORQUE NO SE SABE AÚN SI HAY CONEXION, Y SE CORRE EL RIESGO DE QUE SOBREESCRIBA LO QUE HAY ACTUALMENTE)

            Dim mainForm As New main
            mainForm.initializeActions()

            ' Silent mode always ends here, so no login form is shown.
            e.Cancel = True
            Return
        End If

        ' Every start without a connection string resets the demo start date to the current time.
        If localSettings.connectionString = "" Then 'sql no conectado


            If localSettings.fork <> 1 Then 'Para S.T del ayuntamiento, no se mostrará nada, y se desactivarán automáticamente todas las preferencias, para que no pregunte
                Dim cPreferencias As New preferenciasBrain
                cPreferencias.updateLocalPreferencesOnly(cPreferencias.getPreferences) 'desactivarlas por completo (solo en local)                
            End If

            Dim licenciaActual As licenceInfo = localSettings.licenceInfo
            licenciaActual.fechaInicioDemo = Now
            localSettings.licenceInfo = licenciaActual

            Dim w As New welcome
            w.ShowDialog()
        End If


    End Sub

    ''' <summary>
    ''' This is never true without a connection string. Otherwise it is true when sqlMode is 1, or
    ''' when the PC name in the connection string matches this computer, ignoring case.
    ''' </summary>
    Private Function isServer() As Boolean
        If localSettings.connectionString = "" Then Return False
        If localSettings.sqlMode = 1 Then Return True
        Return (localSettings.pcNameInConnectionString.ToLower = My.Computer.Name.ToLower)
    End Function

    ''' <summary>
    ''' Because IsSingleInstance is set, a second launch (such as opening a .seg file) arrives here.
    ''' Only "/import" with a path is handled, and the running main form is handed to the import
    ''' dialog.
    ''' </summary>
    Private Sub MyApplication_StartupNextInstance(sender As Object, e As StartupNextInstanceEventArgs) Handles Me.StartupNextInstance
        If e.CommandLine.Count > 0 Then
            Dim argument1 As String = e.CommandLine(0)
            If argument1 = "/import" Then
                If e.CommandLine.Count > 1 Then
                    Dim argument2 As String = e.CommandLine(1)
                    Dim import As New import(argument2)
                    import.delegateObj = My.Application.OpenForms.OfType(Of import.importDelegate)().FirstOrDefault() 'SI EL PROGRAMA ESTÁ CORRIENDO, PASAR AL DE IMPORTAR EL NUEVO FICHERO PARA QUE LO CONTROLE
                    import.ShowDialog()
                    Return
                End If

            End If

        End If
    End Sub

    Public Sub excepcion(sender As Object, e As Microsoft.VisualBasic.ApplicationServices.UnhandledExceptionEventArgs) Handles Me.UnhandledException
        ' This keeps the application running after an unhandled exception. The exception is only
        ' logged.
        e.ExitApplication = False
        solvirioSettings.log.Anotacion(e.Exception)
    End Sub

    Private Sub installSegExtensionIfNotInstalled()
        Try
            ' The flag is set only after the icon file and all three HKCR keys are written, so a
            ' failure retries on the next start. FileMode.Create overwrites any existing icon
            ' file.
            If Not localSettings.segExtensionInstalled Then
                Dim icon As String = localSettings.rutaPrograma + "rutaIconoFicheroConfig.ico"
                Dim executable As String = localSettings.rutaPrograma + My.Application.Info.AssemblyName + ".exe"
                Using fs As New FileStream(icon, FileMode.Create)
                    My.Resources.icono_solvirio_file.Save(fs)
                End Using
                RegistryClass.HKCR.write(".seg", "", "solviriofile")
                RegistryClass.HKCR.write("solviriofile\DefaultIcon", "", """" + icon + """")
                ' "%1" is quoted so that paths with spaces arrive as one argument.
                RegistryClass.HKCR.write("solviriofile\shell\open\command", "", """" + executable + """ /import ""%1""")
                localSettings.segExtensionInstalled = True
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub eliminarVersionAnterior()
        runBeforeUninstallScripts()

        Dim rutaBinario As String = ""
        'Comprobar si el programa está instalado por msi o está instalador antiguo
        rutaBinario = Me.search("DisplayName", "UninstallString", nombreInstaller, "Software\Wow6432Node\Microsoft\Windows\CurrentVersion\Uninstall")
        If rutaBinario = "" Then rutaBinario = Me.search("DisplayName", "UninstallString", nombreInstaller, "Software\Microsoft\Windows\CurrentVersion\Uninstall")

        If rutaBinario <> "" Then
            MessageBox.Show("Se ha detectado una versión anterior del programa instalada." + Chr(13) + Chr(10) + "Se va a proceder a su eliminación (no se perderán los datos existentes).", "Atención", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' The msiexec "/I" install switch becomes an uninstall, and "/passive" shows only a
            ' progress bar. Shell waits until the uninstaller finishes.
            rutaBinario = rutaBinario.Replace("/I", "/uninstall ") + " /passive"


            Interaction.Shell(rutaBinario, AppWinStyle.Hide, True)
        End If
    End Sub

    Private Sub runBeforeUninstallScripts() 'script a ejecutar antes del desinstalador (para el líquido antiguo)
        Try
            'Algunas versiones antiguas no tienen aquí el servicio de arranque, por lo que hay que matarlas manualmente antes de desinstalar

            If Process.GetProcessesByName("config").Length <> 0 Then 'ELIMINAR PROCESO CONFIG
                For Each proceso As Process In Process.GetProcessesByName("config")
                    proceso.Kill()
                Next
            End If

            If Process.GetProcessesByName("seguridad").Length <> 0 Then 'ELIMINAR PROCESO SEGURIDAD
                For Each proceso As Process In Process.GetProcessesByName("seguridad")
                    proceso.Kill()
                Next
            End If

            ' Each of these loops has its own Try, so one failed Kill does not skip the remaining
            ' process names.
            Try
                For Each proceso As Process In Process.GetProcessesByName("estadoCLOPD")
                    proceso.Kill()
                Next
            Catch ex As Exception

            End Try

            Try
                For Each proceso As Process In Process.GetProcessesByName("CLOPD")
                    proceso.Kill()
                Next
            Catch ex As Exception

            End Try

            Try
                For Each proceso As Process In Process.GetProcessesByName("chua")
                    proceso.Kill()
                Next
            Catch ex As Exception

            End Try

            Try
                For Each proceso As Process In Process.GetProcessesByName("historyQuansat")
                    proceso.Kill()
                Next
            Catch ex As Exception

            End Try

        Catch ex As Exception

        End Try
    End Sub

    Private Function estaInstalado() As Boolean
        'comprobar si esta instalado
        Dim rutaBinario As String = ""
        'Comprobar si el programa está instalado por msi o está instalador antiguo
        rutaBinario = Me.search("DisplayName", "UninstallString", nombreInstaller, "Software\Wow6432Node\Microsoft\Windows\CurrentVersion\Uninstall")
        If rutaBinario = "" Then rutaBinario = Me.search("DisplayName", "UninstallString", nombreInstaller, "Software\Microsoft\Windows\CurrentVersion\Uninstall")

        Return (rutaBinario <> "")
    End Function
    Dim nombreInstaller As String = "AT-Seguridad Business Server"
    ''' <summary>
    ''' This returns the campoBuscado value of the first subkey whose campoDeBusqueda starts with
    ''' cadenaDeBusqueda, ignoring case. It returns Nothing when no subkey matches or the key cannot
    ''' be read. In VB, Nothing compares equal to "", so the callers' "" tests cover the not-found
    ''' case.
    ''' </summary>
    Public Function search(ByVal campoDeBusqueda As String, campoBuscado As String, ByVal cadenaDeBusqueda As String, rutaRegedit As String) As String
        Dim valor As String = Nothing
        Try

            Dim parametroComparado As String = ""

            For Each claveRegistro As String In Microsoft.Win32.Registry.LocalMachine.OpenSubKey(rutaRegedit, False).GetSubKeyNames()
                Dim CurrentKey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(rutaRegedit + "\" + claveRegistro, False)

                ' A subkey without the searched value throws here and is skipped.
                Try
                    parametroComparado = CurrentKey.GetValue(campoDeBusqueda).ToString.ToLower

                    If parametroComparado.StartsWith(cadenaDeBusqueda.ToLower) Then
                        valor = CurrentKey.GetValue(campoBuscado)
                        CurrentKey.Close()
                        Exit For
                    End If
                Catch ex As Exception
                End Try
                CurrentKey.Close()
            Next

        Catch ex As Exception

        End Try
        Return valor
    End Function

End Class
End Namespace
