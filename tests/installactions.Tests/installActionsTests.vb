Public Class installActionsTests
    Private Shared Function ejecutar(ByVal exe As String, ByVal argumentos As String, ByVal carpeta As String) As Integer
        Dim p = Process.Start(New ProcessStartInfo("mono", """" & Path.Combine(AppDomain.CurrentDomain.BaseDirectory, exe) & """ " & argumentos) With {.UseShellExecute = False, .WorkingDirectory = carpeta})
        p.WaitForExit(60000)
        Return p.ExitCode
    End Function

    Private Shared Function servicios() As String
        Dim f = If(Environment.GetEnvironmentVariable("SC_STATE"), "/etc/mono/registry/sc-services")
        Return If(File.Exists(f), File.ReadAllText(f), "")
    End Function

    <Fact>
    Public Sub I1_postInstallRecreatesTheServiceAndWritesTheConnectionFromConfigIni()
        Dim carpeta = Path.Combine(Path.GetTempPath(), "setup " & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(carpeta)
        File.WriteAllLines(Path.Combine(carpeta, "config.ini"), {"[sql]", "; comentario", "servername=PC1\SQLEXPRESS", "integratedsecurity=false", "sqluser=sa", "sqlpassword=clave", "startservice=false"})
        localSettings.rutaPrograma = carpeta & "/"

        ejecutar("solvirioinstallactions.exe", "/dir=""" & carpeta & """", carpeta)

        Assert.Matches("(?im)^CLOPDStart RUNNING auto .*solvirioStarter\.exe", servicios())
        Assert.Equal("PC1\SQLEXPRESS", localSettings.datosconexion_nombreServidor)
        Assert.Equal("Autenticación de SQL Server", localSettings.datosconexion_modoAutenticacion)
        Assert.Equal("Server=PC1\SQLEXPRESS;Uid=sa;Pwd=clave;initial catalog=SolviRioDB", localSettings.connectionString)
        Assert.Equal("Server=PC1\SQLEXPRESS;Uid=sa;Pwd=clave;initial catalog=SolviRioInternetDB", localSettings.internetConnectionString)
    End Sub
End Class
