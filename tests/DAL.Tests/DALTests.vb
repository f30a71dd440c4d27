''' <summary>
''' DAL jobs on a SQLite database that each test creates and logs in to, as 003's login does.
''' </summary>
Public Class DALTests
    Implements DAL.DAL.connectionDelegate, IDisposable

    Private ReadOnly db As DAL.DAL
    Private fallo As DAL.DAL.testConnectionResult? = Nothing
    Private esPorDefecto As Boolean

    ' xunit makes a new instance for each test, so each starts on a new database.
    Public Sub New()
        File.Delete(localSettings.sqlLiteDatabasePath)
        File.Delete(localSettings.sqlLiteInternetDatabasePath)
        Dim nueva As New sqlLiteDAL With {.connectionDelegateObject = Me}
        Assert.True(nueva.createDatabase("", "", "clave", False))
        Assert.True(nueva.connectionIsCorrect("", "", "clave", False))
        db = DAL.DAL.defaultConnection()
        db.connectionDelegateObject = Me
    End Sub

    ' Later test assemblies start again in SQL Server mode.
    Public Sub Dispose() Implements IDisposable.Dispose
        File.Delete(localSettings.sqlLiteDatabasePath)
        File.Delete(localSettings.sqlLiteInternetDatabasePath)
    End Sub

    Public Sub didFinishSuccessfullyConnectionIsCorrect(sqlConnectionString As String, internetConnectionString As String, isDefaultPassword As Boolean, sender As DAL.DAL) Implements DAL.DAL.connectionDelegate.didFinishSuccessfullyConnectionIsCorrect
        localSettings.connectionString = sqlConnectionString
        localSettings.internetConnectionString = internetConnectionString
        esPorDefecto = isDefaultPassword
    End Sub

    Public Sub didFailConnectionIsCorrect(resultType As DAL.DAL.testConnectionResult, errorMessage As String, sender As DAL.DAL) Implements DAL.DAL.connectionDelegate.didFailConnectionIsCorrect
        fallo = resultType
    End Sub

    Public Sub didFailCreateDatabase(errorMessage As String, sender As DAL.DAL) Implements DAL.DAL.connectionDelegate.didFailCreateDatabase
        Throw New Exception(errorMessage)
    End Sub

    Private Function ficheros(ByVal ParamArray fechas As Date()) As eventLogRows
        Dim rows As New eventLogRows()
        For Each fecha In fechas
            rows.log.Add(New EventLogRow With {.fichero = "/datos/" & fecha.Ticks & ".txt", .equipoUsado = "PC1", .usuario = "ana", .equipoAccedido = "SRV", .programa = "gedit", .fecha = fecha, .tipoAcceso = EventLogRow.tipoDeAcceso.Creado})
        Next
        Return rows
    End Function

    Private Function url(ByVal host As String, ByVal hora As Date, Optional ByVal cifrar As Boolean = False) As urlStruct
        Dim valor = Function(texto As String) If(cifrar, "encrypted_" & Encriptar.EncryptText(texto), texto)
        Return New urlStruct With {._url = valor("http://" & host & "/"), ._host = valor(host), ._referer = valor(""), ._ip = valor("10.0.0.1"), ._usuario = valor("ana"), ._equipo = valor("PC1"), ._tipoUsuario = "win", ._hora = hora.ToString("yyyy-MM-dd HH:mm:ss")}
    End Function

    <Fact>
    Public Sub D1_D2_theNewDatabaseSwitchesToSqlLiteAndChecksTheProgramPassword()
        Assert.Equal(localSettings.sqlModeValue.sqlLite, localSettings.sqlMode)
        Assert.IsType(Of sqlLiteDAL)(db)
        Assert.Equal("Data Source=" & localSettings.sqlLiteDatabasePath, localSettings.connectionString)
        Assert.False(esPorDefecto)

        Assert.False(db.connectionIsCorrect("", "", "otra", False))
        Assert.Equal(DAL.DAL.testConnectionResult.contraseñaNoCorrecta, fallo)
    End Sub

    <Fact>
    Public Sub D2_aMissingDatabaseIsReportedAndNotCreated()
        File.Delete(localSettings.sqlLiteDatabasePath)
        Assert.False(New sqlLiteDAL With {.connectionDelegateObject = Me}.connectionIsCorrect("", "", "clave", False))
        Assert.Equal(DAL.DAL.testConnectionResult.noExisteBasedeDatos, fallo)
        Assert.Equal(localSettings.sqlModeValue.sqlServer, localSettings.sqlMode)
    End Sub

    <Fact>
    Public Sub D3_configValuesAndTheDefaultPassword()
        Assert.Equal("clave", db.getConfigValue(DAL.DAL.configValue.AdminPass))
        Assert.Equal(CStr(localSettings.baseDatosUltimaVersion), db.getConfigValue(DAL.DAL.configValue.DbVersion))
        Assert.Equal("True", db.addConfigValue(DAL.DAL.configValue.AdminPass, "5555"))
        Assert.True(db.connectionIsCorrect("", "", "5555", False))
        Assert.True(esPorDefecto)
    End Sub

    <Fact>
    Public Sub D4_userConfigValuesKeepEachPcAndUserApart()
        db.addUserConfigValue(DAL.DAL.userConfigValue.monitorUSB, "si", "PC1")
        db.addUserConfigValue(DAL.DAL.userConfigValue.monitorUSB, "no", "PC1", "ana")
        db.addUserConfigValue(DAL.DAL.userConfigValue.monitorUSB, "otra vez", "PC1")
        Assert.Equal("otra vez", db.getUserConfigValue(DAL.DAL.userConfigValue.monitorUSB, "PC1"))
        Assert.Equal("no", db.getUserConfigValue(DAL.DAL.userConfigValue.monitorUSB, "PC1", "ana"))
        Assert.Null(db.getUserConfigValue(DAL.DAL.userConfigValue.monitorUSB, "PC2"))
    End Sub

    <Fact>
    Public Sub D5_applicationsAreAddedListedUpdatedAndRemoved()
        Assert.True(db.AddAplication(New List(Of aplicacion) From {New aplicacion("notepad.exe", "PC1", aplicacion.modoMonitorizacion.pedirPassword, True), New aplicacion("calc.exe", "PC1", 1, False)}))
        Dim notepad = db.getListOfApplications("PC1").Single(Function(a) a.pro = "notepad.exe")
        Assert.Equal(aplicacion.modoMonitorizacion.pedirPassword, notepad.modo)
        Assert.True(notepad.monitorizado)
        Assert.Equal(aplicacion.modoMonitorizacion.avisada, db.getListOfApplications("PC1").Single(Function(a) a.pro = "calc.exe").modo)

        notepad.modo = aplicacion.modoMonitorizacion.avisada
        Assert.True(db.AddAplication(New List(Of aplicacion) From {notepad}))
        Assert.Equal(2, db.getListOfApplications("PC1").Count)
        Assert.Equal(aplicacion.modoMonitorizacion.avisada, db.getListOfApplications("PC1").Single(Function(a) a.pro = "notepad.exe").modo)

        Assert.True(db.RemoveAplication(notepad.id))
        Assert.Equal({"calc.exe"}, db.getListOfApplications("PC1").Select(Function(a) a.pro))
        Assert.Empty(db.getListOfApplications("PC2"))
    End Sub

    <Fact>
    Public Sub D6_foldersAreAddedListedUpdatedAndRemoved()
        Assert.True(db.AddDirectory(New directorio("/datos", "PC1", True, False)))
        Assert.True(db.AddDirectory(New directorio("/datos", "PC1", False, True)))
        Dim carpeta = db.getListOfDirectories("PC1").Single()
        Assert.Equal("/datos", carpeta.nombre)
        Assert.False(carpeta.monitorizado)
        Assert.True(carpeta.indexando)
        Assert.True(db.RemoveDirectory(carpeta.id))
        Assert.Empty(db.getListOfDirectories("PC1"))
    End Sub

    <Fact>
    Public Sub D7_publicUsersAndTheirPermissionForAnApplication()
        Assert.True(db.AddPublicUser(New publicUser("ana", New Date(1900, 1, 1), New Date(2027, 1, 1), "", "")))
        Dim ana = db.getListOfPublicUsers().Single()
        Assert.Equal("ana", ana.nombre)
        Assert.Equal(New Date(1900, 1, 1), ana.CaducidadCuenta)
        Assert.Equal(New Date(2027, 1, 1), ana.CaducidadPassword)
        ana.password = "1234"
        Assert.True(db.AddPublicUser(ana))
        Assert.Equal("1234", db.getListOfPublicUsers().Single().password)

        ' No stored permission grants access; the login counts attempts and then denies it.
        Assert.Equal(DAL.DAL.applicationPermissionForUser.hasPermission, db.getPublicuserPermissionForApplication(ana.id, 7))
        Assert.True(db.addPermissionToPublicUser(7, ana.id, DAL.DAL.applicationPermissionForUser.userDenied))
        Assert.Equal(DAL.DAL.applicationPermissionForUser.notHasPermission, db.getPublicuserPermissionForApplication(ana.id, 7))
        Assert.True(db.addPermissionToPublicUser(7, ana.id, DAL.DAL.applicationPermissionForUser.userDecides))
        Assert.Equal(DAL.DAL.applicationPermissionForUser.hasPermission, db.getPublicuserPermissionForApplication(ana.id, 7))

        Assert.True(db.RemovePublicUser(ana.id))
        Assert.Empty(db.getListOfPublicUsers())
    End Sub

    <Fact>
    Public Sub D8_onePcsSettingsAreCopiedToOthersUpdatingWhatTheyHad()
        db.addUserConfigValue(DAL.DAL.userConfigValue.forbiddenURLs, "x.com", "PC1")
        db.addUserConfigValue(DAL.DAL.userConfigValue.monitorUSB, "si", "PC1")
        db.addUserConfigValue(DAL.DAL.userConfigValue.forbiddenURLs, "vieja", "PC2")
        db.AddAplication(New List(Of aplicacion) From {New aplicacion("notepad.exe", "PC1", aplicacion.modoMonitorizacion.modo113, True), New aplicacion("notepad.exe", "PC2", aplicacion.modoMonitorizacion.modoWindows, False)})
        db.AddDirectory(New directorio("/datos", "PC1", True, False))
        db.AddDirectory(New directorio("/datos", "PC2", False, False))

        Dim destinos As New List(Of String) From {"PC2", "PC3"}
        Assert.True(db.exportInternet(destinos, "PC1"))
        Assert.True(db.exportFicheros(destinos, "PC1"))
        Assert.True(db.exportAplicaciones(destinos, "PC1"))

        For Each pc In destinos
            Assert.Equal("x.com", db.getUserConfigValue(DAL.DAL.userConfigValue.forbiddenURLs, pc))
            Assert.Equal("si", db.getUserConfigValue(DAL.DAL.userConfigValue.monitorUSB, pc))
            Dim app = db.getListOfApplications(pc).Single()
            Assert.Equal(aplicacion.modoMonitorizacion.modo113, app.modo)
            Assert.True(app.monitorizado)
            Assert.True(db.getListOfDirectories(pc).Single().monitorizado)
        Next
    End Sub

    <Fact>
    Public Sub D9_D10_accessesAreLoggedAndReadBackAsTheFourReports()
        Dim hoy = Date.Today
        Assert.True(db.addNewApplicationAccess("notepad.exe", "ana", "PC1", 100, True) > 0)
        Assert.True(db.updateApplicationAccess("100", hoy.AddHours(23)))
        db.addNewApplicationAccess("calc.exe", "luis", "PC2", 101, False)
        Assert.Equal(1, db.addNewEncryption("/datos/a.txt", "ana", "PC1"))
        Assert.True(db.addNewFileAccess(ficheros(Now)))
        Assert.True(db.addNewUrlAcceses(New List(Of urlStruct) From {url("ejemplo.com", Now), url("otro.org", Now)}))

        Dim apps = db.getApplicationReport("ana", "", "", hoy, hoy)
        Assert.Equal("notepad.exe", apps.Single().Proceso)
        Assert.True(apps.Single().Permitido)
        Assert.Equal(hoy.ToString("yyyy-MM-dd") & " 23:00:00", apps.Single().FecFin)
        Assert.False(db.getApplicationReport(pcFilter:="PC2").Single().Permitido)
        Assert.Equal("/datos/a.txt", db.getEncryptionReport("an", "a.txt", "PC1").Single().Fichero)
        Dim fichero = db.getFileReport(typeFilter:="Creado", pcFilter:="PC1").Single()
        Assert.Equal("SRV", fichero.EquipoAccedido)
        Assert.False(fichero.Oculto)
        Assert.Equal("otro.org", db.getInternetReport(host:="otro").Single()._host)
        Assert.Equal(6, db.getRowCount(True, True, True, True, hoy, hoy))
    End Sub

    <Fact>
    Public Sub D9_D10_aReusedProcessIdEndsOnlyItsLastAccessAndAnApostropheFiltersTheReports()
        Dim hoy = Date.Today
        db.addNewApplicationAccess("notepad.exe", "o'brien", "PC1", 100, True)
        db.updateApplicationAccess("100", hoy.AddHours(1))
        db.addNewApplicationAccess("calc.exe", "o'brien", "PC1", 100, True)
        db.updateApplicationAccess("100", hoy.AddHours(2))
        db.addNewEncryption("/datos/a.txt", "o'brien", "PC1")

        Dim apps = db.getApplicationReport("o'brien")
        Assert.Equal(hoy.ToString("yyyy-MM-dd") & " 01:00:00", apps.Single(Function(a) a.Proceso = "notepad.exe").FecFin)
        Assert.Equal(hoy.ToString("yyyy-MM-dd") & " 02:00:00", apps.Single(Function(a) a.Proceso = "calc.exe").FecFin)
        Assert.Single(db.getEncryptionReport("o'brien"))
    End Sub

    <Fact>
    Public Sub D12_oldAccessesAreRemovedAndTheLastDatesRead()
        Dim ahora = Date.Parse(Now.ToString("yyyy-MM-dd HH:mm:ss"))
        db.addNewApplicationAccess("notepad.exe", "ana", "PC1", 100, True)
        db.addNewFileAccess(ficheros(ahora.AddDays(-60), ahora))
        db.addNewUrlAcceses(New List(Of urlStruct) From {url("viejo.com", ahora.AddDays(-60)), url("nuevo.com", ahora)})

        Assert.True(db.removeOldApplicationAccesses(1))
        Assert.True(db.removeOldFileAccesses(1))
        Assert.True(db.removeOldInternetAccesses(1))
        Assert.Single(db.getApplicationReport())
        Assert.Single(db.getFileReport())
        Assert.Equal("nuevo.com", db.getInternetReport().Single()._host)
        Assert.Equal(ahora, db.getLastFileAccessDate("PC1"))
        Assert.Equal(ahora, db.getLastInternetAccessDate("PC1"))
        Assert.Equal(Date.Today, db.getLastApplicationAccessDate("PC1").Date)
    End Sub

    <Fact>
    Public Sub reportsDecryptWhatWasStoredEncryptedAndFilterOnThePlainText()
        db.addNewUrlAcceses(New List(Of urlStruct) From {url("ejemplo.com", Now, True), url("otro.org", Now, True), url("ejemplo.com", Now)})
        Dim filas = db.getInternetReport(host:="ejemplo")
        Assert.Equal(2, filas.Count)
        Assert.All(filas, Sub(f) Assert.Equal("PC1", f._equipo))
        Assert.All(filas, Sub(f) Assert.Equal("http://ejemplo.com/", f._url))
    End Sub

    <Fact>
    Public Sub reportDatesTakeInTheWholeLastDayAndNothingOutside()
        db.addNewFileAccess(ficheros(New Date(2026, 1, 5), New Date(2026, 1, 10, 23, 30, 0), New Date(2026, 1, 12)))
        Dim filas = db.getFileReport(dateFilterFrom:=New Date(2026, 1, 6), dateFilterTo:=New Date(2026, 1, 10))
        Assert.Equal("2026-01-10 23:30:00", filas.Single().FechaAcceso)
        Assert.Equal(1, db.getRowCount(False, True, False, False, New Date(2026, 1, 6), New Date(2026, 1, 10)))
    End Sub

    <Fact>
    Public Sub accessesBeyondOneBatchOfTwentyAreAllStored()
        Dim fechas = Enumerable.Range(0, 45).Select(Function(i) Now.AddSeconds(-i)).ToArray()
        Assert.True(db.addNewFileAccess(ficheros(fechas)))
        Assert.True(db.addNewUrlAcceses(fechas.Select(Function(f) url("ejemplo.com", f)).ToList()))
        Assert.Equal(45, db.getFileReport().Count)
        Assert.Equal(45, db.getInternetReport().Count)
    End Sub

    <Fact>
    Public Sub rowCountsOfInternetAloneAndOfAllLeaveTheDatabaseReadyForTheNextCall()
        db.addNewUrlAcceses(New List(Of urlStruct) From {url("ejemplo.com", Now)})
        db.addNewEncryption("/datos/a.txt", "ana", "PC1")
        Assert.Equal(1, db.getRowCount(False, False, False, True, Date.Today, Date.Today))
        Assert.Equal(2, db.getRowCount(True, True, True, True, Date.Today, Date.Today))
        Assert.Single(db.getEncryptionReport())
        Assert.Single(db.getInternetReport())
    End Sub
End Class
