Public Class installActionsTests
    Private Shared Function ejecutar(ByVal exe As String, ByVal argumentos As String, ByVal carpeta As String) As Integer
        Dim p = Process.Start(New ProcessStartInfo("mono", """" & Path.Combine(AppDomain.CurrentDomain.BaseDirectory, exe) & """ " & argumentos) With {.UseShellExecute = False, .WorkingDirectory = carpeta})
        p.WaitForExit(60000)
        Return p.ExitCode
    End Function

    ''' <summary>What the sc stand-in keeps of a service (Mono's registry, as Windows' Services key), or "".</summary>
    Friend Shared Function servicio(ByVal nombre As String) As String
        Dim f = "/etc/mono/registry/LocalMachine/system/currentcontrolset/services/" & nombre.ToLower & "/values.xml"
        Return If(File.Exists(f), File.ReadAllText(f), "")
    End Function

    <Fact>
    Public Sub I1_postInstallRecreatesTheServiceAndWritesTheConnectionFromConfigIni()
        Dim carpeta = Path.Combine(Path.GetTempPath(), "setup " & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(carpeta)
        File.WriteAllLines(Path.Combine(carpeta, "config.ini"), {"[sql]", "; comentario", "servername=PC1\SQLEXPRESS", "integratedsecurity=false", "sqluser=sa", "sqlpassword=clave", "startservice=false"})
        localSettings.rutaPrograma = carpeta & "/"

        ejecutar("solvirioinstallactions.exe", "/dir=""" & carpeta & """", carpeta)

        Assert.Matches("(?s)Status""\ntype=""int"">4<.*Start""\ntype=""int"">2<.*solvirioStarter\.exe", servicio("CLOPDStart"))
        Assert.Equal("PC1\SQLEXPRESS", localSettings.datosconexion_nombreServidor)
        Assert.Equal("Autenticación de SQL Server", localSettings.datosconexion_modoAutenticacion)
        Assert.Equal("Server=PC1\SQLEXPRESS;Uid=sa;Pwd=clave;initial catalog=SolviRioDB", localSettings.connectionString)
        Assert.Equal("Server=PC1\SQLEXPRESS;Uid=sa;Pwd=clave;initial catalog=SolviRioInternetDB", localSettings.internetConnectionString)
    End Sub
End Class
