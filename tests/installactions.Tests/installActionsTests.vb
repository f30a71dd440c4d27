Public Class installActionsTests
    ''' <summary>Runs the program from its folder, as the README does, with the all-users profile in the given folder.</summary>
    Private Shared Function ejecutar(ByVal exe As String, ByVal argumentos As String, ByVal carpeta As String) As Integer
        Dim inicio As New ProcessStartInfo("mono", """" & Path.Combine(AppDomain.CurrentDomain.BaseDirectory, exe) & """ " & argumentos) With {.UseShellExecute = False, .WorkingDirectory = AppDomain.CurrentDomain.BaseDirectory}
        inicio.EnvironmentVariables("ALLUSERSPROFILE") = carpeta
        Dim p = Process.Start(inicio)
        p.WaitForExit(60000)
        Return p.ExitCode
    End Function

    ''' <summary>What the sc stand-in keeps of a service (Mono's registry, as Windows' Services key), or "".</summary>
    Friend Shared Function servicio(ByVal nombre As String) As String
        Dim f = "/etc/mono/registry/LocalMachine/system/currentcontrolset/services/" & nombre.ToLower & "/values.xml"
        Return If(File.Exists(f), File.ReadAllText(f), "")
    End Function

    <Fact>
    Public Sub I1_postInstallRecreatesTheServiceAppliesConfigIniAndCopiesTheShortcut()
        Dim carpeta = Path.Combine(Path.GetTempPath(), "setup " & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Path.Combine(carpeta, "Desktop"))
        File.WriteAllLines(Path.Combine(carpeta, "config.ini"), {"[sql]", "; comentario", "servername=PC1\SQLEXPRESS", "integratedsecurity=false", "sqluser=sa", "sqlpassword=cla=ve", "startservice=false", "lopdwarning=true"})
        File.WriteAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "ET-Seguridad.lnk"), "")
        For Each programa In {"selvaRex.exe", "Encrypt2.exe"} ' what solvirio.exe runs on the first start of a version
            File.WriteAllText(Path.Combine(carpeta, programa), "#!/bin/sh" & vbLf)
            Process.Start("chmod", "+x """ & Path.Combine(carpeta, programa) & """").WaitForExit()
        Next
        localSettings.rutaPrograma = carpeta & "/"

        ejecutar("solvirioinstallactions.exe", "/dir=""" & carpeta & """", carpeta)
        Dim fin = Now.AddSeconds(120) ' the silent solvirio.exe that it starts and does not wait for
        Do While procesos.getProcessesByProgramName("solvirio").Any() AndAlso Now < fin
            Threading.Thread.Sleep(500)
        Loop

        Assert.True(File.Exists(Path.Combine(carpeta, "Desktop", "ET-Seguridad.lnk")))
        Assert.True(localSettings.programOptions.mostrarAvisoLOPD)

        Assert.Matches("(?s)Status""\ntype=""int"">4<.*Start""\ntype=""int"">2<.*solvirioStarter\.exe", servicio("CLOPDStart"))
        Assert.Equal("PC1\SQLEXPRESS", localSettings.datosconexion_nombreServidor)
        Assert.Equal("Autenticación de SQL Server", localSettings.datosconexion_modoAutenticacion)
        Assert.Equal("Server=PC1\SQLEXPRESS;Uid=sa;Pwd=cla=ve;initial catalog=SolviRioDB", localSettings.connectionString)
        Assert.Equal("Server=PC1\SQLEXPRESS;Uid=sa;Pwd=cla=ve;initial catalog=SolviRioInternetDB", localSettings.internetConnectionString)
    End Sub
End Class
