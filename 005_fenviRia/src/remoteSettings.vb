Imports System.Threading
Imports DAL
Imports solvirioSettings

''' <summary>
''' Shared accessors over one settings store, keyed by a userConfigValue entry, a computer and a
''' user. Global values use "Everyone" as both computer and user. Per-computer values use
''' "Everyone" as the user.
''' </summary>
Public Class remoteSettings
    ''' <summary>
    ''' A single handler instance serves every caller of this type.
    ''' </summary>
    Private Shared settings As New remoteApplicationSettingsHandler

    ''' <summary>
    ''' Configuracion que indica si se debe reiniciar el servicio del agente
    ''' cuando se renueve la licencia
    ''' </summary>
    Public Shared Property necesitaReinicioServicio(equipo As String, Optional ByVal usuario As String = "Everyone") As Boolean
        Get
            ' CBool turns a missing value (Nothing) into False. A stored value that cannot
            ' convert to Boolean throws InvalidCastException. The other Boolean settings below
            ' behave the same way.
            Dim result = CBool(settings.getValue(userConfigValue.necesitaReinicioServicio, equipo, usuario))
            If Not result Then
                result = False
            End If

            Return result
        End Get
        Set(ByVal value As Boolean)
            settings.setValue(userConfigValue.necesitaReinicioServicio, value, equipo, usuario)
        End Set
    End Property

    ''' <summary>
    ''' Configuracion que indica si se debe reiniciar el proceso Helper
    ''' cuando se renueve la licencia
    ''' </summary>
    Public Shared Property necesitaReinicioHelper(equipo As String, Optional ByVal usuario As String = "Everyone") As Boolean
        Get
            Dim result = CBool(settings.getValue(userConfigValue.necesitaReinicioHelper, equipo, usuario))
            If Not result Then
                result = False
            End If

            Return result
        End Get
        Set(ByVal value As Boolean)
            settings.setValue(userConfigValue.necesitaReinicioHelper, value, equipo, usuario)
        End Set
    End Property

    ''' <summary>
    ''' Indica si el Servicio esta activo
    ''' </summary>
    Public Shared Property servicioActivo(equipo As String, Optional ByVal usuario As String = "Everyone") As Boolean
        Get
            Dim result = CBool(settings.getValue(userConfigValue.servicioActivo, equipo, usuario))
            If Not result Then
                result = False
            End If

            Return result
        End Get
        Set(ByVal value As Boolean)
            settings.setValue(userConfigValue.servicioActivo, value, equipo, usuario)
        End Set
    End Property

    ''' <summary>
    ''' Lista con las direcciones de directorios que deseamos monitorizar.
    ''' </summary>
    Public Shared Property directoryPathsToMonitor(equipo As String, ByVal Optional usuario As String = "Everyone") As List(Of String)
        Get
            ' A missing list reads as a new empty list each time. Changing that list stores
            ' nothing until it is assigned back through the setter. The other list settings
            ' behave the same way. A stored value of another type throws InvalidCastException
            ' on this assignment.
            Dim result As List(Of String) = settings.getValue(userConfigValue.directoryPathsToMonitor, equipo, usuario)
            If result Is Nothing Then
                Return New List(Of String)
            End If
            Return result
        End Get
        Set(ByVal value As List(Of String))
            settings.setValue(userConfigValue.directoryPathsToMonitor, value, equipo, usuario)
        End Set
    End Property

    ''' <summary>
    ''' Lista con las direcciones de directorios que NO deseamos monitorizar.
    ''' </summary>
    Public Shared Property directoryPathsToStopMonitor(equipo As String, ByVal Optional usuario As String = "Everyone") As List(Of String)
        Get
            ' This list is read and written independently of directoryPathsToMonitor, so
            ' nothing here stops a path from appearing in both.
            Dim result As List(Of String) = settings.getValue(userConfigValue.directoryPathsToStopMonitor, equipo, usuario)
            If result Is Nothing Then
                Return New List(Of String)
            End If
            Return result
        End Get
        Set(ByVal value As List(Of String))
            settings.setValue(userConfigValue.directoryPathsToStopMonitor, value, equipo, usuario)
        End Set
    End Property

    ''' <summary>
    ''' Lista con las direcciones de directorios con Variables que NO deseamos monitorizar.
    ''' </summary>
    Public Shared Property directoryPathsWithVariablesToStopMonitor(equipo As String, ByVal Optional usuario As String = "Everyone") As List(Of String)
        Get
            ' Entries are returned exactly as stored. Nothing here expands the variables they
            ' contain.
            Dim result As List(Of String) = settings.getValue(userConfigValue.directoryPathsWithVariablesToStopMonitor, equipo, usuario)
            If result Is Nothing Then
                Return New List(Of String)
            End If
            Return result
        End Get
        Set(ByVal value As List(Of String))
            settings.setValue(userConfigValue.directoryPathsWithVariablesToStopMonitor, value, equipo, usuario)
        End Set
    End Property

    ''' <summary>
    ''' Nos indica si debemos monitorizar el Internet
    ''' </summary>
    Public Shared Property monitorInternet(equipo As String, Optional ByVal usuario As String = "Everyone") As Boolean
        Get
            Dim result = CBool(settings.getValue(userConfigValue.monitorVisitedWebsites, equipo, usuario))
            If Not result Then
                result = False
            End If

            Return result
        End Get
        Set(ByVal value As Boolean)
            settings.setValue(userConfigValue.monitorVisitedWebsites, value, equipo, usuario)
        End Set
    End Property

    ''' <summary>
    ''' Nos indica si debemos prohibir el acceso a determinadas webs
    ''' </summary>
    Public Shared Property forbidAccessToSomeInternetWebsites(equipo As String, Optional ByVal usuario As String = "Everyone") As Boolean
        Get
            Dim result = CBool(settings.getValue(userConfigValue.forbidAccessToSomeInternetWebsites, equipo, usuario))

            If Not result Then
                result = False
            End If

            Return result
        End Get
        Set(ByVal value As Boolean)
            settings.setValue(userConfigValue.forbidAccessToSomeInternetWebsites, value, equipo, usuario)
        End Set
    End Property

    ''' <summary>
    ''' En este listado nos indica las direcciones Url que no se deben abrir
    ''' </summary>
    Public Shared Property listOfDeniedWebsites(equipo As String, Optional ByVal usuario As String = "Everyone") As List(Of String)
        Get
            Dim result As List(Of String) = settings.getValue(userConfigValue.listOfDeniedWebsites, equipo, usuario)
            If result Is Nothing Then
                Return New List(Of String)
            End If
            Return result
        End Get
        Set(ByVal value As List(Of String))
            settings.setValue(userConfigValue.listOfDeniedWebsites, value, equipo, usuario)
        End Set
    End Property

    ''' <summary>
    ''' El numero de intentos permitidos por el administrador
    ''' Cuando se alcanza este numero de intentos maximo de acceso a una web no permitida
    ''' se notificara a traves del sistema de notificacion escogido
    ''' </summary>
    Public Shared Property accessAttempts(equipo As String, Optional ByVal usuario As String = "Everyone") As Integer
        Get
            ' CInt turns a missing value into 0, so an unset limit reads as 0.
            Dim result = CInt(settings.getValue(userConfigValue.accessAttempts, equipo, usuario))

            If result = 0 Then
                result = 0
            End If

            Return result
        End Get
        Set(ByVal value As Integer)
            settings.setValue(userConfigValue.accessAttempts, value, equipo, usuario)
        End Set
    End Property

    ''' <summary>
    ''' Listado con las aplicaciones ignoradas por el programa.
    ''' </summary>
    Public Shared Property ignoredApplications(equipo As String, Optional ByVal usuario As String = "Everyone") As List(Of String)
        Get
            Dim result As List(Of String) = settings.getValue(userConfigValue.ignoredApplications, equipo, usuario)
            If result Is Nothing Then
                Return New List(Of String)
            End If
            Return result
        End Get
        Set(ByVal value As List(Of String))
            settings.setValue(userConfigValue.ignoredApplications, value, equipo, usuario)
        End Set
    End Property

    ''' <summary>
    ''' Listado de todos los equipos existentes
    ''' </summary>
    Public Shared Property listOfComputers As List(Of String)
        Get
            ' The computer list is global and is always read with "Everyone" for both keys. It
            ' is sorted in place with the default string comparer, which follows the current
            ' culture.
            Dim result As List(Of String) = settings.getValue(userConfigValue.listOfPCs, "Everyone", "Everyone")
            If result IsNot Nothing Then
                result.Sort()
            End If
            If result Is Nothing Then
                Return New List(Of String)
            End If
            Return result
        End Get
        Set(ByVal value As List(Of String))
            ' Order is not enforced on write. Only the getter sorts.
            settings.setValue(userConfigValue.listOfPCs, value, "Everyone", "Everyone")
        End Set
    End Property

    ''' <summary>
    ''' Listado de todos los equipos que deben ser ignorados por nuestro sistema de permisos
    ''' </summary>
    Public Shared Property listOfIgnoredComputers As List(Of String)
        Get
            ' Unlike listOfComputers, this list and the user lists are returned in stored
            ' order.
            Dim result As List(Of String) = settings.getValue(userConfigValue.listOfIgnoredPCs, "Everyone", "Everyone")
            If result Is Nothing Then
                Return New List(Of String)
            End If
            Return result
        End Get
        Set(ByVal value As List(Of String))
            settings.setValue(userConfigValue.listOfIgnoredPCs, value, "Everyone", "Everyone")
        End Set
    End Property

    ''' <summary>
    ''' Listado de todos los usuarios existentes
    ''' </summary>
    Public Shared Property listOfUsers As List(Of String)
        Get
            Dim result As List(Of String) = settings.getValue(userConfigValue.listOfUsers, "Everyone", "Everyone")
            If result Is Nothing Then
                Return New List(Of String)
            End If

            Return result
        End Get
        Set(ByVal value As List(Of String))
            settings.setValue(userConfigValue.listOfUsers, value, "Everyone", "Everyone")
        End Set
    End Property

    ''' <summary>
    ''' Listado de usuarios a ignorar por nuestro sistema de permisos
    ''' </summary>
    Public Shared Property listOfIgnoredUsers As List(Of String)
        Get
            Dim result As List(Of String) = settings.getValue(userConfigValue.listOfIgnoredUsers, "Everyone", "Everyone")
            If result Is Nothing Then
                Return New List(Of String)
            End If

            Return result
        End Get
        Set(ByVal value As List(Of String))
            settings.setValue(userConfigValue.listOfIgnoredUsers, value, "Everyone", "Everyone")
        End Set
    End Property

    ''' <summary>
    ''' Configuraciones del programa
    ''' </summary>
    Public Shared Property programOptionsShared As programOptions
        Get
            ' When nothing is stored, a default programOptions is returned but not saved.
            ' Assign it back to persist it.
            Dim result As programOptions = settings.getValue(userConfigValue.programOptionsShared, "Everyone", "Everyone")
            If result Is Nothing Then
                result = New programOptions
            End If
            Return result
        End Get
        Set(ByVal value As programOptions)
            settings.setValue(userConfigValue.programOptionsShared, value, "Everyone", "Everyone")
        End Set
    End Property

    ''' <summary>
    ''' Me guarda la ultima informacion de la licencia desde la ultima conexion con el servidor
    ''' </summary>
    Public Shared Property licenceInfo As licenceInfoInDB
        Get
            ' The value saved in the shared store always wins over localSettings. The fallback
            ' is not written back here.
            Dim result As licenceInfoInDB = settings.getValue(userConfigValue.licenceInfo, "Everyone", "Everyone")

            If result Is Nothing Then
                'Si no hay nada guardado en la base de datos de configuraciones seguras
                'Cargamos los datos de licencia que hallamos metido por uno de los mantenimientos
                'Que nos lo envia el servicio de mantenimientos del licenciamiento que esta instalado en el servidor.
                result = New licenceInfoInDB(solvirioSettings.localSettings.licenceInfo)
            End If
            ' This never returns Nothing, so isWELDETIX can read cif without a null check.
            Return result
        End Get
        Set(ByVal value As licenceInfoInDB)
            settings.setValue(userConfigValue.licenceInfo, value, "Everyone", "Everyone")
        End Set
    End Property

    ''' <summary>
    ''' Me indica que direcciones Url no se deben visitar
    ''' </summary>
    Public Shared Property listOfForbiddenURLs(ByVal equipo As String) As List(Of String)
        Get
            ' This is per computer only. The user key is always "Everyone", so there is no
            ' per-user variant of this list.
            Dim result As List(Of String) = settings.getValue(userConfigValue.forbiddenURLs, equipo, "Everyone")
            If result Is Nothing Then
                Return New List(Of String)
            End If

            Return result
        End Get
        Set(ByVal value As List(Of String))
            settings.setValue(userConfigValue.forbiddenURLs, value, equipo, "Everyone")
        End Set
    End Property

    ''' <summary>
    ''' Me proporciona las listas blancas establecidas por la empresa desde Limitador App.
    ''' </summary>
    Public Shared Property filtersWhiteList(ByVal equipo As String) As List(Of String)
        Get
            Dim result As List(Of String) = settings.getValue(userConfigValue.filtersWhiteList, equipo, "Everyone")
            If result Is Nothing Then
                Return New List(Of String)
            End If

            Return result
        End Get
        Set(ByVal value As List(Of String))
            settings.setValue(userConfigValue.filtersWhiteList, value, equipo, "Everyone")
        End Set
    End Property

    ''' <summary>
    ''' Me proporciona las listas negras establecidas por la empresa desde Limitador App.
    ''' </summary>
    Public Shared Property filtersBlackList(ByVal equipo As String) As List(Of String)
        Get
            Dim result As List(Of String) = settings.getValue(userConfigValue.filtersBlackList, equipo, "Everyone")
            If result Is Nothing Then
                Return New List(Of String)
            End If

            Return result
        End Get
        Set(ByVal value As List(Of String))
            settings.setValue(userConfigValue.filtersBlackList, value, equipo, "Everyone")
        End Set
    End Property

    ''' <summary>
    ''' Me indica si debo bloquear o no el acceso a memorias USB e impresoras
    ''' </summary>
    Public Shared Property monitorUSB(equipo As String, Optional ByVal usuario As String = "Everyone") As Boolean
        Get
            ' This can be set per user, unlike usbBloqueado, which is keyed by computer only.
            Dim result = CBool(settings.getValue(userConfigValue.monitorUSB, equipo, usuario))
            If Not result Then
                result = False
            End If

            Return result
        End Get
        Set(ByVal value As Boolean)
            settings.setValue(userConfigValue.monitorUSB, value, equipo, usuario)
        End Set
    End Property

    ''' <summary>
    ''' Guarda el objeto de informe seleccionado por el usuario a traves de panel.
    ''' </summary>
    Public Shared Property reportObject(equipo As String) As DAL.reportInfoObject
        Get
            ' Unlike the other object settings, this returns Nothing when no report has been
            ' saved for the computer, so callers must check for it.
            Dim result As DAL.reportInfoObject = settings.getValue(userConfigValue.report, equipo, "Everyone")
            Return result
        End Get
        Set(ByVal value As DAL.reportInfoObject)
            settings.setValue(userConfigValue.report, value, equipo, "Everyone")
        End Set
    End Property

    ''' <summary>
    ''' Carga la configuracion por defecto para el envio de informes por mail
    ''' </summary>
    Public Shared Property sendReportByMailConfig As sendMailReportConfig
        Get
            ' The default configuration returned when nothing is stored is not persisted.
            Dim result As sendMailReportConfig = settings.getValue(userConfigValue.sendReportByMailConfig, "Everyone", "Everyone")
            If result Is Nothing Then
                result = New sendMailReportConfig
            End If
            Return result
        End Get
        Set(ByVal value As sendMailReportConfig)
            settings.setValue(userConfigValue.sendReportByMailConfig, value, "Everyone", "Everyone")
        End Set
    End Property

    ''' <summary>
    ''' Indica el CurrentUICultureString que debe llevar el servicio de Agente para interactuar con el usuario
    ''' </summary>
    Public Shared Property currentUICultureString(ByVal equipo As String) As String
        Get
            ' The fallback depends on the calling thread's UI culture. Two processes can
            ' therefore get different defaults for the same computer until a value is stored.
            Dim result As String = settings.getValue(userConfigValue.currentUICultureString, equipo, "Everyone")
            If result Is Nothing Then
                ' Any culture whose name starts with "es", such as es-MX, maps to "es-ES".
                ' Every other culture maps to "en".
                If Threading.Thread.CurrentThread.CurrentUICulture.Name.StartsWith("es") Then
                    Return "es-ES"
                Else
                    Return "en"
                End If
            Else
                Return result
            End If
        End Get
        Set(ByVal value As String)
            settings.setValue(userConfigValue.currentUICultureString, value, equipo, "Everyone")
        End Set
    End Property

    ''' <summary>
    ''' Me indica las configuraciones por defecto establecidas a nivel de equipo local por el usuario local
    ''' </summary>
    Public Shared Property passwordAccountLocalOptions(ByVal equipo As String) As opcionesContrasenaOptions
        Get
            ' Local password options are per computer, while the domain options below are
            ' global. A missing value reads as a new default object that is not stored.
            Dim result As opcionesContrasenaOptions = settings.getValue(userConfigValue.opcionesContrasenaLocalOptions, equipo, "Everyone")
            If result Is Nothing Then
                Return New opcionesContrasenaOptions
            End If
            Return result
        End Get
        Set(ByVal value As opcionesContrasenaOptions)
            settings.setValue(userConfigValue.opcionesContrasenaLocalOptions, value, equipo, "Everyone")
        End Set
    End Property

    ''' <summary>
    ''' Me indica las configuraciones de dominio por defecto establecidas a nivel de equipo
    ''' La contrarsena de dominio la estable el servicio de servidor al validar la licencia o al iniciar el dominio,
    ''' </summary>
    Public Shared Property passwordAccountDomainOptions As opcionesContrasenaOptions
        Get
            Dim result As opcionesContrasenaOptions = settings.getValue(userConfigValue.opcionesContrasenaDomainOptions, "Everyone", "Everyone")
            If result Is Nothing Then
                Return New opcionesContrasenaOptions
            End If
            Return result
        End Get
        Set(ByVal value As opcionesContrasenaOptions)
            settings.setValue(userConfigValue.opcionesContrasenaDomainOptions, value, "Everyone", "Everyone")
        End Set
    End Property

    ''' <summary>
    ''' Configuracion que indica si se debe bloquear o no el USB
    ''' </summary>
    Public Shared Property usbBloqueado(equipo As String) As Boolean
        Get
            Dim result = CBool(settings.getValue(userConfigValue.usbLocked, equipo, "Everyone"))
            If Not result Then
                result = False
            End If

            Return result
        End Get
        Set(ByVal value As Boolean)
            settings.setValue(userConfigValue.usbLocked, value, equipo, "Everyone")
        End Set
    End Property

    ''' <summary>
    ''' Nos indica si el equipo al que estamos conectados pertenece a un cliente concreto.
    ''' Necesario para activar componentes adicionales para esta empresa.
    ''' </summary>
    Public Shared ReadOnly Property isWELDETIX As Boolean
        Get
            ' This is True only when cif equals this one literal. Any other value, including
            ' Nothing, gives False. Each access calls settings.getValue through licenceInfo.
            Select Case licenceInfo.cif
                Case "G59390450"
                    Return True
                Case Else
                    Return False
            End Select
        End Get
    End Property
End Class
