Imports System.Runtime.Serialization

''' <summary>
''' fenviRia's jobs on a SQLite database created through DAL in the settings folder before remoteSettings
''' is first used (its handler picks the backend once).
''' </summary>
Public Class baseDeDatosSQLite
    Implements IDisposable

    Sub New()
        For Each f In {localSettings.sqlLiteDatabasePath, localSettings.sqlLiteInternetDatabasePath}
            File.Delete(f)
        Next
        Assert.True(New DAL.sqlLiteDAL().createDatabase("", "", "clave", True))
        ' As 003's login stores them once the program password is accepted.
        localSettings.connectionString = "Data Source=" & localSettings.sqlLiteDatabasePath
        localSettings.internetConnectionString = "Data Source=" & localSettings.sqlLiteInternetDatabasePath
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each f In {localSettings.sqlLiteDatabasePath, localSettings.sqlLiteInternetDatabasePath, applicationSettingsHandler.defaultInCommonApplicationData().SETTINGS_FOLDER & "licenceInfo.txt"}
            File.Delete(f)
        Next
    End Sub
End Class

Public Class fenviRiaTests
    Implements IClassFixture(Of baseDeDatosSQLite)

    Private Shared Function licencia(ByVal pmodule As Integer, ByVal codigoRegistro As String, ByVal fechaInicioDemo As Date) As licenceInfoInDB
        Dim local As New solvirioSettings.licenceInfo("Empresa", "B12345678", "", "", "", pmodule, codigoRegistro, Now, "")
        local.fechaInicioDemo = fechaInicioDemo
        Return New licenceInfoInDB(local)
    End Function

    <Fact>
    Public Sub F1_valuesRoundTripPerPcPerUserAndForEveryoneUnderDalKeys()
        remoteSettings.servicioActivo("PC1") = True
        remoteSettings.servicioActivo("PC1", "ana") = False
        remoteSettings.listOfComputers = New List(Of String) From {"PC2", "PC1"}
        remoteSettings.programOptionsShared = New fenviRia.programOptions With {.mantenerRegistrosDuranteMeses = 6}
        remoteSettings.sendReportByMailConfig = New sendMailReportConfig With {.destinatario = "jefe@empresa.example"}

        Assert.True(remoteSettings.servicioActivo("PC1"))
        Assert.False(remoteSettings.servicioActivo("PC1", "ana"))
        Assert.False(remoteSettings.servicioActivo("PC2"))
        Assert.Equal({"PC1", "PC2"}, remoteSettings.listOfComputers)
        Assert.Equal(6, remoteSettings.programOptionsShared.mantenerRegistrosDuranteMeses)
        Assert.Equal("jefe@empresa.example", remoteSettings.sendReportByMailConfig.destinatario)
        ' DAL's exports copy rows by these names.
        Assert.NotEqual("", DAL.DAL.defaultConnection.getUserConfigValue(DAL.DAL.userConfigValue.listOfPCs, "Everyone"))

        ' Without a shared licence, the local one is read; once stored, the shared one wins.
        localSettings.licenceInfo = New solvirioSettings.licenceInfo("Local", "A1", "", "", "", 0, "", Now, "")
        Assert.Equal("A1", remoteSettings.licenceInfo.cif)
        remoteSettings.licenceInfo = licencia(1, "R1", Now)
        Assert.Equal("B12345678", remoteSettings.licenceInfo.cif)
    End Sub

    <Fact>
    Public Sub F2_serializerAcceptsTheSuitesTypesAndRefusesForeignOnes()
        Dim version = fenviRia.serializer.stringToObject(fenviRia.serializer.objectToString(New Version(1, 2, 3)))
        Dim local = CType(fenviRia.serializer.stringToObject(fenviRia.serializer.objectToString(New solvirioSettings.licenceInfo("", "C9", "", "", "", 0, "", Now, ""))), solvirioSettings.licenceInfo)

        Assert.Equal(New Version(1, 2, 3), version)
        Assert.Equal("C9", local.cif)
        Assert.Throws(Of SerializationException)(Function() fenviRia.serializer.stringToObject(fenviRia.serializer.objectToString(New Hashtable)))
    End Sub

    <Fact>
    Public Sub F3_cacheFilesRoundTrip()
        databaseInfoIntoLocalFiles.procesos(databaseInfoIntoLocalFiles.programUsed.Helper) = New List(Of DAL.aplicacion) From {New DAL.aplicacion("word.exe", "PC1", DAL.aplicacion.modoMonitorizacion.modoWindows, True)}
        databaseInfoIntoLocalFiles.websRestringidas = New List(Of String) From {"juegos.example"}

        Assert.Equal("word.exe", databaseInfoIntoLocalFiles.procesos(databaseInfoIntoLocalFiles.programUsed.Helper).Single().pro)
        Assert.Equal({"juegos.example"}, databaseInfoIntoLocalFiles.websRestringidas)
    End Sub

    <Fact>
    Public Sub F4_maintenanceCheckAsksTheServerAndIsRefused()
        ' A stand-in already listening on the port answers instead.
        Dim servidor As New Threading.Thread(Sub()
                                                 Try
                                                     licenceMaintenanceServer.standIn.Main(New String() {})
                                                 Catch ex As Exception
                                                 End Try
                                             End Sub)
        servidor.IsBackground = True
        servidor.Start()
        Threading.Thread.Sleep(500)
        Dim motivo As String = ""

        Assert.False(licencia(1, "R1", Now).lookOnTheServerIfHasMaintenance(motivo))
        Assert.Equal("Sin contrato de mantenimiento", motivo)
    End Sub

    <Fact>
    Public Sub demoIsValidInsideItsPeriodOnly()
        Assert.Equal(licenceInfoInDB.licenceTypes.demo, licencia(1, "", Now).licenceMode())
        Assert.Equal(licenceInfoInDB.licenceValidationValue.Valid, licencia(0, "", Now.AddDays(-29)).activeEitherBecauseIsInDemoOrBecauseLicenceIsValid())
        Assert.Equal(licenceInfoInDB.licenceValidationValue.demoExpired, licencia(0, "", Now.AddDays(-30)).activeEitherBecauseIsInDemoOrBecauseLicenceIsValid())
        Assert.Equal(licenceInfoInDB.licenceValidationValue.demoExpired, licencia(0, "", Now.AddDays(1)).activeEitherBecauseIsInDemoOrBecauseLicenceIsValid())
    End Sub

    <Fact>
    Public Sub licenceOverItsSeatCountIsOutOfRange()
        remoteSettings.listOfComputers = New List(Of String) From {"PC1", "PC2", "PC3", "PC4", "PC5", "PC6"}
        remoteSettings.listOfIgnoredComputers = New List(Of String) From {"PC6"}
        remoteSettings.listOfUsers = New List(Of String) From {"ana", "luis", "eva"}
        remoteSettings.listOfIgnoredUsers = New List(Of String)
        Dim cincoEquipos = licencia(1, "R1", Now)
        Dim dosUsuarios = licencia(31, "R1", Now)

        Assert.True(cincoEquipos.isPerComputer)
        Assert.Equal(licenceInfoInDB.licenceValidationValue.licenceIsValid, cincoEquipos.activeEitherBecauseIsInDemoOrBecauseLicenceIsValid())
        remoteSettings.listOfIgnoredComputers = New List(Of String)
        Assert.Equal(licenceInfoInDB.licenceValidationValue.licenseOutOfRange, cincoEquipos.activeEitherBecauseIsInDemoOrBecauseLicenceIsValid())
        Assert.True(dosUsuarios.isPerUser)
        Assert.Equal(licenceInfoInDB.licenceValidationValue.licenseOutOfRange, dosUsuarios.activeEitherBecauseIsInDemoOrBecauseLicenceIsValid())
    End Sub
End Class
