Imports System.ServiceProcess
Imports System.Threading
Imports defaults = solvirio.My.Resources.defaults

''' <summary>
''' solvirio.exe's start, login, summary and licence jobs on a SQLite (standalone) database in the settings
''' folder, through the program's forms and brains; the `sc` and licence server stand-ins stand in for Windows.
''' </summary>
Public Class solvirioTests
    Implements IDisposable

    Private ReadOnly equipo As String = Environment.MachineName
    Private Shared ReadOnly raiz As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../"))

    Sub New()
        File.Delete(localSettings.sqlLiteDatabasePath)
        File.Delete(localSettings.sqlLiteInternetDatabasePath)
        localSettings.connectionString = ""
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        cerrarVentanas()
    End Sub

    ''' <summary>The database that login leaves behind: created with the program password "admin".</summary>
    Private Sub baseDeDatos()
        Dim licencia = localSettings.licenceInfo ' the demo starts now, as Startup sets it before a database is configured
        licencia.fechaInicioDemo = Now
        localSettings.licenceInfo = licencia
        baseDeDatosNueva()
    End Sub

    Private Shared Function sc(ByVal argumentos As String) As String
        Dim p = Process.Start(New ProcessStartInfo(raiz & "stubs/bin/sc", argumentos) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Dim salida = p.StandardOutput.ReadToEnd()
        p.WaitForExit()
        Return salida
    End Function

    Private Shared Function conectar(ByVal f As login, ByVal clave As String) As String
        f.WarningBox.Visible = False
        f.txtRoot.Text = clave
        f.btnConectar.PerformClick()
        esperar(Function() f.WarningBox.Visible OrElse Application.OpenForms.OfType(Of alertViewForm).Any())
        Return f.WarningBox.Text
    End Function

    <Fact>
    Public Sub silentStartAfterANewVersionRecreatesTheServicesAndSwitchesTheServiceOn()
        baseDeDatos()
        fenviRia.remoteSettings.servicioActivo(equipo) = False
        localSettings.lastProgramVersion = New Version(1, 0, 0, 0)
        Dim carpeta = Path.Combine(Path.GetTempPath(), "solvirioTests" & Guid.NewGuid().ToString("N")) & "/"
        Directory.CreateDirectory(carpeta)
        For Each programa In {"selvaRex.exe", "Encrypt2.exe"} ' the helper and the encryption tool it starts
            File.WriteAllText(carpeta & programa, "#!/bin/sh" & vbLf)
            Process.Start("chmod", "+x " & carpeta & programa).WaitForExit()
        Next
        localSettings.rutaPrograma = carpeta
        sc("delete CLOPD")

        Dim inicio As New ProcessStartInfo("mono", """" & Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "solvirio.exe") & """ /silent x=false y=true") With {.UseShellExecute = False}
        inicio.EnvironmentVariables("TMPDIR") = carpeta
        inicio.EnvironmentVariables("PATH") = raiz & "stubs/bin:" & Environment.GetEnvironmentVariable("PATH")
        Dim p = Process.Start(inicio)
        Assert.True(p.WaitForExit(120000))

        Assert.Contains("RUNNING", sc("query CLOPD"))
        Assert.Contains("RUNNING", sc("query CLOPDStart"))
        Assert.True(fenviRia.remoteSettings.servicioActivo(equipo))
        Assert.Equal(New Version(2, 0, 0, 0), localSettings.lastProgramVersion)
    End Sub

    <Fact>
    Public Sub loginRefusesAnEmptyPasswordThenCreatesTheMissingDatabaseAndOpensMain()
        File.WriteAllBytes(localSettings.sqlLiteDatabasePath, {}) ' a standalone install, database not made yet
        Dim f As New login
        f.Show()
        Assert.Equal(defaults.loginBrain_ValidarCamposResult, conectar(f, ""))

        conectar(f, "clave1")
        Dim alerta = Application.OpenForms.OfType(Of alertViewForm).Single()
        Assert.Equal(defaults.loginBrain_messageAlertView, alerta.Text)
        alerta.Invoke(Sub() alerta.btnAccept.PerformClick())

        Assert.True(esperar(Function() Application.OpenForms.OfType(Of main).Any()))
        Assert.True(f.IsDisposed)
        Assert.Equal("clave1", DAL.DAL.defaultConnection.getConfigValue(DAL.DAL.configValue.AdminPass))
        Assert.NotEqual("", localSettings.connectionString)
    End Sub

    <Fact>
    Public Sub loginRefusesAWrongPasswordAndAnEmptyServer()
        baseDeDatos()
        Dim f As New login
        f.Show()
        Assert.Equal(defaults.loginBrain_testConnectionResult, conectar(f, "otra"))
        Assert.Equal("", f.txtServidor.Text)

        File.Delete(localSettings.sqlLiteDatabasePath) ' SQL Server mode, not connected yet: the server is asked for first
        localSettings.connectionString = ""
        Assert.Equal(defaults.loginBrain_ValidarCamposResult2, conectar(f, "admin"))
        Assert.False(Application.OpenForms.OfType(Of main).Any())
    End Sub

    <Fact>
    Public Sub summarySwitchesTheServiceAndFollowsTheChosenComputer()
        baseDeDatos()
        fenviRia.remoteSettings.servicioActivo(equipo) = False
        fenviRia.remoteSettings.servicioActivo("OTRO") = False
        Dim servicio As New ServiceController("CLOPD")
        servicio.Stop()

        Dim f As New main
        f.Show()
        Assert.StartsWith(defaults.main_labelModoLicencia, f.labelModoLicencia.Text)
        Assert.StartsWith(defaults.main_summary_labelInfo1_1, f.labelInfo1.Text)
        Assert.Equal(defaults.main_summary_serviceStoppedLabel, f.labelActivoDetenido.Text)

        f.btnActivarDetener.PerformClick()
        Assert.True(esperar(Function() f.labelActivoDetenido.Text <> defaults.main_summary_serviceStoppedLabel))
        Assert.Equal(defaults.main_summary_labelActivoDetenido3 & " " & equipo & ") " & defaults.main_summary_labelActivoDetenido2, f.labelActivoDetenido.Text)
        Assert.InRange(f.btnVerInformes.Right, 0, f.Información.ClientSize.Width) ' the button follows the label, inside its box
        Assert.Equal(ServiceControllerStatus.Running, servicio.Status)
        Assert.True(fenviRia.remoteSettings.servicioActivo(equipo))

        f.cbEquipos.Items.Add("OTRO")
        f.cbEquipos.SelectedItem = "OTRO"
        Assert.Equal(defaults.main_summary_serviceStoppedLabel, f.labelActivoDetenido.Text)
    End Sub

    <Fact>
    Public Sub registerOpensTheLicenceFormOfTheLanguageAndTheServerRefusal()
        baseDeDatos()
        Dim servidor = Process.Start(New ProcessStartInfo("mono", """" & Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "LicenciasServer.exe") & """") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        servidor.StandardOutput.ReadLine() ' listening
        Try
            fenviRia.remoteSettings.currentUICultureString(equipo) = "es-ES"
            Dim f As New main
            f.Show()
            f.labelRegistrarAplicacion.PerformClick()
            Dim registro = Application.OpenForms.OfType(Of LicenciasNet.frmRegistro).Single()
            For Each campo In {"txtCif=B12345678", "txtNombre=Talleres Ruiz", "txtTelefono=912345678", "txtCodigo=ABCD-1234-EFGH-5678"}
                registro.Controls.Find(campo.Split("="c)(0), True)(0).Text = campo.Split("="c)(1)
            Next
            CType(registro.Controls.Find("btnRegistrar", True)(0), Button).PerformClick()
            Assert.Equal("Código incorrecto - Error 12", registro.Controls.Find("lblInfo", True)(0).Text)
            Assert.True(String.IsNullOrEmpty(localSettings.licenceInfo.codigoRegistro))
            Assert.StartsWith(defaults.main_labelModoLicencia, f.labelModoLicencia.Text)

            fenviRia.remoteSettings.currentUICultureString(equipo) = "en"
            Dim g As New main
            g.Show()
            g.labelRegistrarAplicacion.PerformClick()
            Assert.Single(Application.OpenForms.OfType(Of LicenciasNet.frmRegistroEN))
        Finally
            If Not servidor.HasExited Then servidor.Kill()
        End Try
    End Sub

End Class
