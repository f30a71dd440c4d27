Public Class localSettingsTests
    Private ReadOnly carpeta As String = applicationSettingsHandler.defaultInCommonApplicationData().SETTINGS_FOLDER

    <Fact>
    Public Sub L1_connectionSettingsAreStoredEncryptedAndReadBack()
        localSettings.connectionString = "Data Source=PC1\SQLEXPRESS;Initial Catalog=SolviRioDB"
        localSettings.internetConnectionString = "Data Source=PC1\SQLEXPRESS;Initial Catalog=SolviRioInternetDB"
        localSettings.datosconexion_nombreServidor = "PC1\SQLEXPRESS"
        localSettings.datosconexion_contraseñaSql = "secreta"
        localSettings.datosconexion_contraseñaSql = ""

        Assert.DoesNotContain("PC1", File.ReadAllText(carpeta & "connectionString.txt"))
        Assert.Equal("Data Source=PC1\SQLEXPRESS;Initial Catalog=SolviRioDB", localSettings.connectionString)
        Assert.Equal("Data Source=PC1\SQLEXPRESS;Initial Catalog=SolviRioInternetDB", localSettings.internetConnectionString)
        Assert.Equal("PC1\SQLEXPRESS", localSettings.datosconexion_nombreServidor)
        ' A blank password leaves the stored one.
        Assert.Equal("secreta", localSettings.datosconexion_contraseñaSql)
        Assert.Equal("PC1", localSettings.pcNameInConnectionString)
    End Sub

    <Fact>
    Public Sub L2_sqlModeIsSqlLiteExactlyWhileTheDatabaseFileExists()
        File.Delete(localSettings.sqlLiteDatabasePath)
        Assert.Equal(localSettings.sqlModeValue.sqlServer, localSettings.sqlMode)
        File.WriteAllText(localSettings.sqlLiteDatabasePath, "")
        Assert.Equal(localSettings.sqlModeValue.sqlLite, localSettings.sqlMode)
        File.Delete(localSettings.sqlLiteDatabasePath)
        Assert.Equal(localSettings.sqlModeValue.sqlServer, localSettings.sqlMode)
    End Sub

    <Fact>
    Public Sub L3_L4_pathsAndStateAreKeptForTheNextStart()
        localSettings.rutaPrograma = Path.GetTempPath()
        localSettings.lastProgramVersion = New Version(2, 3, 4, 5)
        localSettings.licenceInfo = New licenceInfo("Empresa", "B12345678", "600", "a@b.es", "Ana", 7, "REG", New Date(2026, 1, 2), "COD")
        localSettings.programOptions = New programOptions With {.mostrarAvisoLOPD = True}
        localSettings.directoriesWhoseAuditPermissionsAreBeingModified = New List(Of String) From {"C:\datos"}

        ' A new handler reads only what the files hold, as the next process does.
        Dim siguiente = applicationSettingsHandler.defaultInCommonApplicationData()
        Assert.Equal(Path.GetTempPath(), siguiente.getValue("rutaPrograma"))
        Assert.Equal(New Version(2, 3, 4, 5), siguiente.getValue("lastProgramVersion"))
        Dim licencia As licenceInfo = siguiente.getValue("licenceInfo")
        Assert.Equal("B12345678", licencia.cif)
        Assert.Equal(7, licencia.pmodule)
        Assert.True(CType(siguiente.getValue("programOptions"), programOptions).mostrarAvisoLOPD)
        Assert.Equal("C:\datos", CType(siguiente.getValue("directoriesWhoseAuditPermissionsAreBeingModified"), List(Of String))(0))
    End Sub

    <Fact>
    Public Sub L4_missingValuesGiveTheirDefaults()
        For Each f In {"lastProgramVersion", "licenceInfo", "programOptions", "numberOfFailedLicenceChecks"}
            File.Delete(carpeta & f & ".txt")
        Next
        File.WriteAllText(carpeta & "betaUpdates.txt", "not base64")

        Assert.Equal(New Version(1, 0, 0, 0), localSettings.lastProgramVersion)
        Assert.Equal("", localSettings.licenceInfo.cif)
        Assert.False(localSettings.programOptions.mostrarAvisoLOPD)
        Assert.Equal(0, localSettings.numberOfFailedLicenceChecks)
        Assert.False(localSettings.betaUpdates)
    End Sub

    <Fact>
    Public Sub L5_wipingKeepsExactlyTheListedFiles()
        For Each f In {"dbseguridad.db", "dbseguridadInternet.db", "licenceInfo.txt", "a.txt", "programOptions.txt", "z.txt"}
            File.WriteAllText(carpeta & f, "x")
        Next
        Directory.CreateDirectory(carpeta & "sub")

        localSettings.deleteAllSettingsExceptDatabase()
        Assert.Equal({"dbseguridad.db", "dbseguridadInternet.db", "licenceInfo.txt", "programOptions.txt"}, nombres())
        Assert.Empty(Directory.GetDirectories(carpeta))

        localSettings.deleteAllSettings()
        Assert.Equal({"licenceInfo.txt", "programOptions.txt"}, nombres())
    End Sub

    Private Function nombres() As String()
        Return Directory.GetFiles(carpeta).Select(Function(f) Path.GetFileName(f)).OrderBy(Function(f) f, StringComparer.Ordinal).ToArray()
    End Function
End Class
