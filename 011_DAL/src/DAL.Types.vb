Partial Public MustInherit Class DAL

    ''' <summary>
    ''' Callbacks through which a DAL reports the result of a connection check. checkProgramPassword
    ''' calls the two ConnectionIsCorrect members through the connectionDelegateObject property and
    ''' passes itself as sender. It calls nothing when no object is set.
    ''' </summary>
    Public Interface connectionDelegate
        Sub didFailConnectionIsCorrect(ByVal resultType As testConnectionResult, ByVal errorMessage As String, ByVal sender As DAL)
        Sub didFinishSuccessfullyConnectionIsCorrect(ByVal sqlConnectionString As String, ByVal internetConnectionString As String, ByVal isDefaultPassword As Boolean, ByVal sender As DAL)
        Sub didFailCreateDatabase(ByVal errorMessage As String, ByVal sender As DAL)

    End Interface

    ''' <summary>
    ''' Result codes of a connection check. The Spanish-named members at the end are aliases, each
    ''' assigned an English member, so noExisteBasedeDatos and databaseNotExists are the same value
    ''' and compare equal.
    ''' </summary>
    Public Enum testConnectionResult
        connectionOk
        serverNotAvailable
        serverNotFound
        userOrPasswordIncorrect
        databaseNotExists
        incorrectAppPassword
        otherError
        ficheroConfiguracionNOExiste
        noExisteBasedeDatos = databaseNotExists
        contraseñaNoCorrecta = incorrectAppPassword
        servidorNoAccesible = serverNotAvailable
        usuarioNoValido = userOrPasswordIncorrect
    End Enum

    ''' <summary>
    ''' Values that can be stored at the config table.
    ''' </summary>
    Public Enum configValue
        ''' <summary>
        ''' Each member's name, through ToString(), is the conNom key in the config table, so
        ''' renaming a member changes which row is read or written.
        ''' </summary>
        AdminPass
        DbVersion
    End Enum

    ''' <summary>
    ''' Only three distinct values exist and the other members alias them. The database does not
    ''' hold these numbers: addPermissionToPublicUser stores 0 for denied and 3 for granted.
    ''' </summary>
    Public Enum applicationPermissionForUser
        granted = 0
        denied = 1
        notdefined = 2
        hasPermission = granted
        userDecides = granted
        notHasPermission = denied
        userDenied = denied
        notDetermined = notdefined

    End Enum
    ''' <summary>
    ''' Values that are stored in the configUsuarios table as config values.
    ''' </summary>
    ''' <remarks>These values can be configured by the administrator using the mainForm GUI.</remarks>
    Public Enum userConfigValue
        ''' <summary>
        ''' Each member's ToString() name is the conNom key in configUsuarios, so names must stay
        ''' stable. The export methods also write some of these names as literal SQL text.
        ''' </summary>
        necesitaReinicioServicio
        necesitaReinicioHelper
        servicioActivo
        directoryPathsToMonitor
        directoryPathsToStopMonitor
        directoryPathsWithVariablesToStopMonitor
        monitorVisitedWebsites
        forbidAccessToSomeInternetWebsites
        listOfDeniedWebsites
        accessAttempts
        ignoredApplications
        listOfPCs
        listOfIgnoredPCs
        listOfUsers
        listOfIgnoredUsers
        programOptionsShared
        licenceInfo
        forbiddenURLs
        saveEncryptions
        filtersWhiteList
        filtersBlackList
        monitorUSB
        report
        sendReportByMailConfig
        sendMailSummaryReportConfig
        currentUICultureString
        opcionesContrasenaLocalOptions
        opcionesContrasenaDomainOptions
        usbLocked
    End Enum



End Class
