Imports DevComponents.DotNetBar
Imports LicenciasNet
Imports System.Type
Imports System.Runtime
Imports solvirioSettings
Imports System.ServiceProcess
Imports fenviRia
Imports preferencias
Imports System.Threading.Thread
Imports System.Threading
Imports auxClasses
Imports System.DirectoryServices
Imports Microsoft.Win32

Partial Public Class main
    Inherits System.Windows.Forms.Form

    Implements alertViewForm.alertViewFormDelegate
    Implements frmRegistro.frmRegistroDelegate
    Implements frmRegistroEN.frmRegistroENDelegate
    Implements uiCultureChangeDelegate
    Implements import.importDelegate

    ''' <summary>
    ''' Runs after the culture has changed. It reinstalls encrypt2 and waits for it, restarts the
    ''' notify icon so it picks up the new language, then opens a fresh main form before closing
    ''' this one. Any error is swallowed, which can leave the old form open.
    ''' </summary>
    Public Function didChangeUICulture() Implements uiCultureChangeDelegate.didChangeUICulture
        Try

            Shell(localSettings.rutaPrograma() + "Encrypt2.exe /install", vbHide, True)

            Dim proceso As System.Diagnostics.Process


            For Each proceso In procesos.getProcessesByProgramName("obvaVio")
                proceso.Kill()
            Next

            System.Diagnostics.Process.Start(localSettings.rutaPrograma() + "obvaVio.exe")

            Dim mainform As New main
            mainform.Show()
            ' f is set by beforeChangeUICulture. If it is Nothing, this throws and the catch skips
            ' closing this form.
            f.Close()
            Me.Close()

        Catch ex As Exception

        End Try

        Return Nothing
    End Function

    Public Property f() As loadingIndeterminate
        Get
            Return _f
        End Get
        Set(ByVal value As loadingIndeterminate)
            _f = value
        End Set
    End Property

    ''' <summary>
    ''' Shows the loading form that didChangeUICulture closes later, and uninstalls encrypt2 before
    ''' the culture switch.
    ''' </summary>
    Function beforeChangeUICulture() Implements uiCultureChangeDelegate.beforeChangeUICulture
        Try
            f = New loadingIndeterminate(My.Resources.defaults.main_changeLanguage)
            f.Show()

            Shell(localSettings.rutaPrograma() + "Encrypt2.exe /uninstall", vbHide, True)

        Catch ex As Exception

        End Try

        Return Nothing
    End Function

    Public Sub didFinishImport(ByVal sender As import) Implements import.importDelegate.didFinishImport
        ' In sqlMode 0 the selected computer is taken from the combo box before the interface is
        ' rebuilt.
        If localSettings.sqlMode = localSettings.sqlModeValue.sqlServer Then
            selectedPCName = cbEquipos.SelectedItem
        End If

        resetInterfaceWithNewPCName()
    End Sub

    Public Sub registerProductClick(ByVal sender As frmRegistroEN) Implements frmRegistroEN.frmRegistroENDelegate.registerProductClick
        ' The fork setting picks which licence purchase page opens.
        If localSettings.fork = 1 Then
            System.Diagnostics.Process.Start("http://solvirio.example/_solvirioParental/getlicence.aspx")
        Else
            System.Diagnostics.Process.Start("http://solvirio.example/_solvirioWin/getlicence.aspx")
        End If
    End Sub

End Class

''' <summary>
''' Edits the allowed-application list of one computer. Each successful change flags a service and
''' helper restart under "Everyone".
''' </summary>
Public Class aplicacionesBrain

    Public Property connection() As DAL.DAL
        Get
            Return _connection
        End Get
        Set(ByVal value As DAL.DAL)
            _connection = value
        End Set
    End Property
    Dim _connection As DAL.DAL

    Public Property PCName() As String
        Get
            Return _PCName
        End Get
        Set(ByVal value As String)
            _PCName = value
        End Set
    End Property
    Dim _PCName As String

    Public Sub New(ByVal pc As String)
        Me.connection = DAL.DAL.defaultConnection()
        Me.PCName = pc
    End Sub

    ''' <summary>
    ''' Updates go through the same AddAplication call as inserts. Both restart flags are set so the
    ''' service and the helper reload the list.
    ''' </summary>
    Public Function updateApplication(ByVal application As DAL.aplicacion) As Boolean
        Dim x As New List(Of DAL.aplicacion)
        x.Add(application)
        If Me.connection.AddAplication(x) Then
            remoteSettings.necesitaReinicioServicio(application.equipo, "Everyone") = True
            remoteSettings.necesitaReinicioHelper(application.equipo, "Everyone") = True

            Return True
        End If
        Return False
    End Function

    Public Function addApplication(ByVal applicationNameIncludingExtension As String) As Boolean

        ' The check runs before the loading thread starts, so there is no thread to abort on this
        ' path. The name comparison ignores case.
        If applicationNameIncludingExtension.ToString.ToLower = "solvirio.exe" Then
            MessageBox.Show("¡No puedes añadir el propio et-seguridad a la lista!")
            Return False
        End If

        Dim thread = New Thread(AddressOf showLoading)
        thread.Start("Añadiendo aplicación...")

        Dim aplicacion As New DAL.aplicacion(applicationNameIncludingExtension, PCName, 1, True)

        Dim x As New List(Of DAL.aplicacion)
        x.Add(aplicacion)

        If Me.connection.AddAplication(x) Then
            remoteSettings.necesitaReinicioServicio(aplicacion.equipo, "Everyone") = True
            remoteSettings.necesitaReinicioHelper(aplicacion.equipo, "Everyone") = True

            thread.Abort()

            Return True
        End If

        thread.Abort()

        Return False
    End Function
    Public Function addApplications(ByVal applicationNamesIncludingExtension As List(Of String)) As Boolean

        Dim thread = New Thread(AddressOf showLoading)
        thread.Start("Añadiendo aplicaciones...")

        'Esto no lo hace el servicio sino la instancia de la interfaz.
        'Entonces lo podemos hacer más lento, porque no importa.
        System.Threading.Thread.Sleep(2000)

        Dim aplicaciones As New List(Of DAL.aplicacion)

        For Each applicationNameIncludingExtension As String In applicationNamesIncludingExtension

            Dim aplicacion As New DAL.aplicacion(applicationNameIncludingExtension, PCName, 1, True)

            If applicationNameIncludingExtension.ToString.ToLower = "solvirio.exe" Then
                MessageBox.Show("¡No puedes añadir el propio et-seguridad a la lista!")
            Else
                aplicaciones.Add(aplicacion)
            End If
        Next

        If Me.connection.AddAplication(aplicaciones) Then
            ' All entries are built with PCName, so the first entry's computer stands for the
            ' whole batch.
            remoteSettings.necesitaReinicioServicio(aplicaciones(0).equipo, "Everyone") = True
            remoteSettings.necesitaReinicioHelper(aplicaciones(0).equipo, "Everyone") = True

            thread.Abort()

            Return True
        End If

        thread.Abort()

        Return False

    End Function

    ''' <summary>
    ''' Application.Run runs its own message loop on this separate thread, so the caller keeps working.
    ''' The window ends only when the thread is aborted; the Finally takes it down then. (A modal
    ''' loop here would disable the forms of every thread under Mono, and an abort leaves them so.)
    ''' </summary>
    Private Sub showLoading(ByVal param As String)
        Dim f = New loadingIndeterminate(param)
        Try
            Application.Run(f)
        Finally
            f.Dispose()
        End Try
    End Sub
    Public Function getListOfApplications(ByVal computerName As String) As List(Of DAL.aplicacion)
        Return Me.connection.getListOfApplications(computerName)
    End Function
    Public Function removeApplication(ByVal Application As DAL.aplicacion) As Boolean

        Dim thread = New Thread(AddressOf showLoading)
        thread.Start("Eliminando...")

        If Me.connection.RemoveAplication(Application.id) Then
            remoteSettings.necesitaReinicioServicio(Application.equipo, "Everyone") = True
            remoteSettings.necesitaReinicioHelper(Application.equipo, "Everyone") = True

            thread.Abort()

            Return True
        Else
            thread.Abort()

            Return False
        End If
    End Function
End Class

''' <summary>
''' Edits the watched folders, USB monitoring and USB lock of one computer in the database and
''' remote settings.
''' </summary>
Public Class ficherosBrain

    Public Property connection() As DAL.DAL
        Get
            Return _connection
        End Get
        Set(ByVal value As DAL.DAL)
            _connection = value
        End Set
    End Property
    Dim _connection As DAL.DAL

    Public Property PCName() As String
        Get
            Return _PCName
        End Get
        Set(ByVal value As String)
            _PCName = value
        End Set
    End Property
    Dim _PCName As String


    Public Sub New(ByVal pc As String)
        Me.connection = DAL.DAL.defaultConnection()
        Me.PCName = pc
    End Sub

    Public Function monitorUSBIsActive() As Boolean
        Return remoteSettings.monitorUSB(Me.PCName, "Everyone")
    End Function
    Public Sub addMonitorUSB()
        remoteSettings.monitorUSB(Me.PCName, "Everyone") = True
        remoteSettings.necesitaReinicioHelper(Me.PCName, "Everyone") = True
    End Sub
    Public Sub removeMonitorUSB()
        remoteSettings.monitorUSB(Me.PCName, "Everyone") = False
        ' Turning off USB monitoring also clears the lock, as unticking it does (the registry of this
        ' computer too), so storage is not left locked without monitoring.
        configureUSBLock(False)
        remoteSettings.necesitaReinicioHelper(Me.PCName, "Everyone") = True
        remoteSettings.necesitaReinicioServicio(Me.PCName, "Everyone") = True
    End Sub


    Public Function addDirectory(ByVal directoryPath As String) As Boolean

        Dim realFolderPath As String = getRealFolderPathFromFolderPathWithVariables(directoryPath)
        Dim realUnit As String = Environ("HOMEDRIVE")
        If realUnit <> "" Then
            ' Rejects a bare drive root on the home drive. "C:\" (length 3) is refused, while
            ' "C:\a" (length 4) passes. Roots of other drives are not checked.
            If realFolderPath.Length < 4 And realFolderPath.StartsWith(realUnit) Then
                MessageBox.Show("No se puede añadir la unidad " & realFolderPath & " entera. Por favor, escoja una carpeta de su interior.")
                Return False
            End If
        Else
            MessageBox.Show("Advertencia: si la ruta contiene variables como %HOMEDRIVE% no funcionará", "Advertencia", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If

        If Not System.IO.Directory.Exists(realFolderPath) Then
            MessageBox.Show("La ruta: " & realFolderPath & vbCrLf & "No es una ruta válida")
            Return False
        End If

        Dim thread = New Thread(AddressOf showLoading)
        thread.Start("Añadiendo carpeta...")

        ' The path is stored with its variables unexpanded, so it can resolve differently on each
        ' monitored computer. The stop-monitor list is keyed by this same unexpanded text.
        Dim directorio = New DAL.directorio(directoryPath, Me.PCName, True, False)

        If Me.connection.AddDirectory(directorio) Then
            Dim remoteSettingsNoMonitoredFolders = remoteSettings.directoryPathsWithVariablesToStopMonitor(Me.PCName, "Everyone")

            ' Taking the folder off the stop-monitor list is what makes the helper watch it again.
            If remoteSettingsNoMonitoredFolders.Contains(directoryPath) Then
                remoteSettingsNoMonitoredFolders.Remove(directoryPath)
            End If

            remoteSettings.directoryPathsWithVariablesToStopMonitor(Me.PCName, "Everyone") = remoteSettingsNoMonitoredFolders

            remoteSettings.necesitaReinicioHelper(Me.PCName, "Everyone") = True

            thread.Abort()

            Return True
        End If

        thread.Abort()

        Return False
    End Function
    Public Function addDirectories(ByVal directoriesPaths() As String) As Boolean

        Dim thread = New Thread(AddressOf showLoading)
        thread.Start("Añadiendo carpeta...")

        Dim error_variables As Boolean = False

        Try

            For Each directoryPath In directoriesPaths

                Dim realFolderPath As String = getRealFolderPathFromFolderPathWithVariables(directoryPath)
                Dim realUnit As String = Environ("HOMEDRIVE")
                ' Unlike addDirectory, this does not check that the folder exists. It also does
                ' not skip the check when HOMEDRIVE is empty. One drive root ends the whole batch,
                ' and folders added before it stay added.
                If realFolderPath.Length < 4 And realFolderPath.StartsWith(realUnit) Then
                    MessageBox.Show("No se puede añadir la unidad " & realFolderPath & " entera. Por favor, escoja una carpeta de su interior.")
                    thread.Abort()
                    Return False
                End If

                Dim directorio = New DAL.directorio(directoryPath, Me.PCName, True, False)

                If connection.AddDirectory(directorio) Then
                    Dim remoteSettingsNoMonitoredFolders = remoteSettings.directoryPathsWithVariablesToStopMonitor(PCName, "Everyone")

                    If remoteSettingsNoMonitoredFolders.Contains(directoryPath) Then
                        remoteSettingsNoMonitoredFolders.Remove(directoryPath)
                    End If

                    remoteSettings.directoryPathsWithVariablesToStopMonitor(PCName, "Everyone") = remoteSettingsNoMonitoredFolders

                    Thread.Sleep(200)

                    remoteSettings.necesitaReinicioHelper(PCName, "Everyone") = True

                    Thread.Sleep(200)

                Else
                    error_variables = True
                End If

            Next

        Catch ex As Exception
            ' Exceptions are only shown. The result then reflects just the AddDirectory failures
            ' seen before the exception.
            MessageBox.Show(ex.Message + vbNewLine + ex.StackTrace)
        End Try

        Thread.Sleep(300)

        thread.Abort()

        Return Not error_variables
    End Function
    Public Function updateDirectory(ByVal directory As DAL.directorio) As Boolean
        If Me.connection.AddDirectory(directory) Then
            ' Monitored folders are removed from the stop-monitor list and unmonitored ones are
            ' added to it. The Contains checks keep the list free of duplicates.
            If directory.monitorizado Then
                Dim noMonitoredFolders = remoteSettings.directoryPathsWithVariablesToStopMonitor(PCName, "Everyone")

                If noMonitoredFolders.Contains(directory.nombre) Then
                    noMonitoredFolders.Remove(directory.nombre)
                End If

                remoteSettings.directoryPathsWithVariablesToStopMonitor(PCName, "Everyone") = noMonitoredFolders
                remoteSettings.necesitaReinicioHelper(PCName, "Everyone") = True

                Return True
            Else
                Dim remoteSettingsNoMonitoredFolders = remoteSettings.directoryPathsWithVariablesToStopMonitor(PCName, "Everyone")
                If Not remoteSettingsNoMonitoredFolders.Contains(directory.nombre) Then
                    remoteSettingsNoMonitoredFolders.Add(directory.nombre)
                End If
                remoteSettings.directoryPathsWithVariablesToStopMonitor(PCName, "Everyone") = remoteSettingsNoMonitoredFolders

                remoteSettings.necesitaReinicioHelper(PCName, "Everyone") = True


                Return True
            End If
        End If

        Return False
    End Function
    Public Sub configureUSBLock(ByVal locked As Boolean)
        remoteSettings.usbBloqueado(PCName) = locked
        remoteSettings.necesitaReinicioServicio(PCName, "Everyone") = True

        ' Other computers pick up the new lock through the service restart flag. Only the local
        ' computer gets the registry change at once.
        If PCName = My.Computer.Name Then
            updateUSBLock()
        End If
    End Sub
    Public Sub updateUSBLock()

        ' Reads the lock flag of the computer running this code, not PCName. This is why
        ' configureUSBLock calls it only for the local computer.
        If remoteSettings.usbBloqueado(My.Computer.Name) Then
            'Deshabilitamos el USB
            solvirio.RegistryClass.HKLM.write("SYSTEM\CurrentControlSet\services\USBSTOR", "Start", 4)
            solvirio.RegistryClass.HKLM.write("SYSTEM\CurrentControlSet\Control\StorageDevicePolicies", "WriteProtect", 1)
        Else
            'Habilitamos el USB
            solvirio.RegistryClass.HKLM.write("SYSTEM\CurrentControlSet\services\USBSTOR", "Start", 3)
            solvirio.RegistryClass.HKLM.write("SYSTEM\CurrentControlSet\Control\StorageDevicePolicies", "WriteProtect", 0)
        End If

        Threading.Thread.Sleep(500)
        ' Blocks the calling thread until gpupdate ends; gpupdate itself waits up to 60 seconds.
        Shell("gpupdate /wait:60", vbHide, True)
    End Sub

    ''' <summary>
    ''' Rebuilds a path by expanding %NAME% parts. Every non-empty piece between % signs is looked
    ''' up as an environment variable, and kept literally if none exists. For example,
    ''' "%HOMEDRIVE%\Users" splits into "", "HOMEDRIVE" and "\Users", which gives "C:" + "\Users" =
    ''' "C:\Users". A literal piece that happens to match a variable name is replaced too.
    ''' </summary>
    Private Function getRealFolderPathFromFolderPathWithVariables(ByVal folderPathWithVariables As String)
        Dim realFolderPath = ""
        For Each fold In folderPathWithVariables.Split("%")
            If fold = "" Then
                Continue For
            End If

            Dim realFolderValue = Environ(fold)

            If realFolderValue = Nothing Then
                realFolderPath = realFolderPath + fold
            Else
                realFolderPath = realFolderPath + realFolderValue
            End If


        Next
        Return realFolderPath
    End Function
    Public Function getListOfDirectories(ByVal computerName As String) As List(Of DAL.directorio)
        Dim exception As Exception = Nothing
        Return Me.connection.getListOfDirectories(computerName, exception)
    End Function
    Public Function removeDirectory(ByVal directory As DAL.directorio) As Boolean

        Dim thread = New Thread(AddressOf showLoading)
        thread.Start("Eliminando...")

        If Me.connection.RemoveDirectory(directory.id) Then
            Dim remoteSettingsNoMonitoredFolders = remoteSettings.directoryPathsWithVariablesToStopMonitor(PCName, "Everyone")
            ' After removal the path is put on the stop-monitor list so the helper stops watching
            ' it.
            If Not remoteSettingsNoMonitoredFolders.Contains(directory.nombre) Then
                remoteSettingsNoMonitoredFolders.Add(directory.nombre)
            End If
            remoteSettings.directoryPathsWithVariablesToStopMonitor(PCName, "Everyone") = remoteSettingsNoMonitoredFolders
            remoteSettings.necesitaReinicioHelper(PCName, "Everyone") = True

            thread.Abort()

            Return True
        Else
            thread.Abort()

            Return False
        End If
    End Function


    Public Function removeDirectories(ByVal directories() As DAL.directorio) As Boolean
        Dim thread = New Thread(AddressOf showLoading)
        thread.Start("Eliminando...")

        Dim shitHappened As Boolean = False
        For Each directory In directories
            If Me.connection.RemoveDirectory(directory.id) Then
                Dim remoteSettingsNoMonitoredFolders = remoteSettings.directoryPathsWithVariablesToStopMonitor(PCName, "Everyone")
                If Not remoteSettingsNoMonitoredFolders.Contains(directory.nombre) Then
                    remoteSettingsNoMonitoredFolders.Add(directory.nombre)
                End If
                remoteSettings.directoryPathsWithVariablesToStopMonitor(PCName, "Everyone") = remoteSettingsNoMonitoredFolders
                remoteSettings.necesitaReinicioHelper(PCName, "Everyone") = True

            Else
                shitHappened = True
            End If
        Next

        thread.Abort()

        Return Not shitHappened
    End Function
    Private Sub showLoading(ByVal param As String)
        Dim f = New loadingIndeterminate(param)
        Try
            Application.Run(f)
        Finally
            f.Dispose()
        End Try
    End Sub
End Class
''' <summary>
''' Edits the internet settings of one computer. None of these setters flags a restart; callers use
''' setNeedsRestartService for that.
''' </summary>
Public Class internetBrain

    Public Property PCName() As String
        Get
            Return _PCName
        End Get
        Set(ByVal value As String)
            _PCName = value
        End Set
    End Property
    Dim _PCName As String

    Public Sub New(ByVal pc As String)
        Me.PCName = pc
    End Sub
    Public Function setMonitorInternet(ByVal monitor As Boolean) As Boolean
        remoteSettings.monitorInternet(Me.PCName, "Everyone") = monitor
        Return True
    End Function
    Public Function setForbidInternet(ByVal forbid As Boolean) As Boolean
        remoteSettings.forbidAccessToSomeInternetWebsites(Me.PCName, "Everyone") = forbid
        Return True
    End Function
    Public Sub setNeedsRestartService()
        remoteSettings.necesitaReinicioServicio(Me.PCName, "Everyone") = True
    End Sub
    Public Sub addForbiddenURL(ByVal url As String)

        ' Read-modify-write of the whole list. Adding an existing URL or removing an absent one
        ' still writes the list back unchanged.
        Dim urls = remoteSettings.listOfForbiddenURLs(Me.PCName)

        If urls.Contains(url) = False Then
            urls.Add(url)
        End If

        remoteSettings.listOfForbiddenURLs(Me.PCName) = urls

    End Sub
    Public Sub removeForbiddenURL(ByVal url As String)

        Dim urls = remoteSettings.listOfForbiddenURLs(Me.PCName)

        If urls.Contains(url) Then
            urls.Remove(url)
        End If

        remoteSettings.listOfForbiddenURLs(Me.PCName) = urls

    End Sub
    Public Function getListOfForbiddenURLs() As List(Of String)
        Dim urls = remoteSettings.listOfForbiddenURLs(Me.PCName)
        Return urls
    End Function

End Class
''' <summary>
''' Summary actions for one computer: licence state, computer lists and the monitoring service.
''' </summary>
Public Class resumenBrain

    Public Property PCName() As String
        Get
            Return _PCName
        End Get
        Set(ByVal value As String)
            _PCName = value
        End Set
    End Property
    Dim _PCName As String

    Public Sub New(ByVal pc As String)
        ' The controller always targets the local service. Remote computers are handled only
        ' through the remote settings.
        Me.ServiceController = New System.ServiceProcess.ServiceController("CLOPD")
        Me.PCName = pc
    End Sub

    Public Function hasValidLicence() As Boolean
        Return remoteSettings.licenceInfo.activeEitherBecauseIsInDemoOrBecauseLicenceIsValid() = licenceInfoInDB.licenceValidationValue.okActivated
    End Function
    Public Property listaEquipos() As List(Of String)
        Get
            Return remoteSettings.listOfComputers
        End Get
        Set(ByVal value As List(Of String))
            remoteSettings.listOfComputers = value
        End Set
    End Property
    Public Property listaEquiposIgnorados() As List(Of String)
        Get
            Return remoteSettings.listOfIgnoredComputers
        End Get
        Set(ByVal value As List(Of String))
            remoteSettings.listOfIgnoredComputers = value
        End Set
    End Property
    Dim _ServiceController As System.ServiceProcess.ServiceController
    Private Property ServiceController() As System.ServiceProcess.ServiceController
        Get
            Return _ServiceController
        End Get
        Set(ByVal value As System.ServiceProcess.ServiceController)
            _ServiceController = value
        End Set
    End Property

    Public Function activarServicioCLOPD() As Boolean
        Try
            ' The settings are written first, so remote computers get the new state even if
            ' starting the local service fails.
            remoteSettings.servicioActivo(Me.PCName, "Everyone") = True
            remoteSettings.necesitaReinicioHelper(Me.PCName, "Everyone") = True

            If Me.PCName = My.Computer.Name Then
                Me.ServiceController.Start()
                ' WaitForStatus has no timeout here and blocks until the service reports Running.
                Me.ServiceController.WaitForStatus(ServiceProcess.ServiceControllerStatus.Running)

                setHelperAsStartProgram()

                ' The helper is registered for startup and then launched without waiting for it.
                Shell("selvaRex.exe", AppWinStyle.MinimizedFocus, False)
            End If

            Return True
        Catch ex As Exception
            log.Anotacion(ex)
            Return False
        End Try

    End Function
    Public Function detenerServicioCLOPD() As Boolean
        Try
            remoteSettings.servicioActivo(Me.PCName, "Everyone") = False
            remoteSettings.necesitaReinicioHelper(Me.PCName, "Everyone") = True
            If Me.PCName = My.Computer.Name Then
                Me.ServiceController.Stop()
                Me.ServiceController.WaitForStatus(ServiceProcess.ServiceControllerStatus.Stopped)
            End If

            Return True
        Catch ex As Exception
            log.Anotacion(ex)
            Return False
        End Try

    End Function


    Public Function getServiceStatus() As System.ServiceProcess.ServiceControllerStatus
        Try
            If Me.PCName = My.Computer.Name Then
                Me.ServiceController.Refresh()
                Return Me.ServiceController.Status
            Else
                ' For remote computers the status comes from the stored flag, not from querying
                ' the service.
                If remoteSettings.servicioActivo(Me.PCName, "Everyone") = True Then
                    Return ServiceProcess.ServiceControllerStatus.Running
                Else
                    Return ServiceProcess.ServiceControllerStatus.Stopped
                End If
            End If
        Catch ex As Exception
            ' If reading the status throws, the local service is stopped and reported as Stopped.
            ' Any exception from this Stop call itself reaches the caller.
            Me.ServiceController.Stop()
            Me.ServiceController.WaitForStatus(ServiceProcess.ServiceControllerStatus.Stopped)
            Return ServiceProcess.ServiceControllerStatus.Stopped
        End Try

    End Function

    Public Sub setHelperAsStartProgram()

        Dim ruta = localSettings.rutaPrograma()
        Dim rutaPrograma = ruta & "selvaRex.exe"
        ' The path is quoted so the Run entry still works when the program folder contains spaces.
        saveRegistryValue("ET-Seguridad helper", """" & rutaPrograma & """", "SOFTWARE\Microsoft\Windows\CurrentVersion\Run")
    End Sub
    Private Sub removeHelperAsStartProgram()
        deleteRegistryValue("ET-Seguridad helper", "SOFTWARE\Microsoft\Windows\CurrentVersion\Run")
    End Sub

    Private Sub saveRegistryValue(ByVal campo As String, ByVal valor As String, ByVal rutaRegedit As String)
        Try
            Dim subkey As Microsoft.Win32.RegistryKey
            ' Writing under HKLM needs administrator rights. Failures are logged and not rethrown.
            subkey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(rutaRegedit, True)
            subkey.CreateSubKey(campo).Close()
            subkey.Close()

            subkey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(rutaRegedit, True)
            subkey.SetValue(campo, valor)
            subkey.Close()
        Catch ex As Exception
            log.Anotacion(ex)
        End Try
    End Sub
    Private Sub deleteRegistryValue(ByVal campo As String, ByVal rutaRegedit As String)
        Try
            Dim subkey As Microsoft.Win32.RegistryKey
            subkey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(rutaRegedit, True)
            subkey.DeleteSubKey(campo, False)
            subkey.Close()

            subkey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(rutaRegedit, True)
            ' DeleteValue is told not to throw when the value is absent.
            subkey.DeleteValue(campo, False)
            subkey.Close()
        Catch ex As Exception
            log.Anotacion(ex)
        End Try
    End Sub


    Public Function timeSpanOK() As Boolean

        Try

            Dim reportObject = remoteSettings.reportObject(Me.PCName)

            ' With no report stored yet, the computer is treated as on time.
            If reportObject Is Nothing Then
                Return True
            End If

            Dim timezoneIsOK = True

            Dim timeDifference As TimeSpan = Now() - reportObject.lastDateServiceActive
            ' The service's last activity must be less than 60 seconds before Now; any error
            ' counts as not on time.
            Dim maxTimeAllowed As New TimeSpan(0, 0, 60)

            Return timeDifference < maxTimeAllowed

        Catch ex As Exception
            Return False
        End Try

    End Function


End Class
