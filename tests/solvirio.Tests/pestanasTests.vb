Imports DAL
Imports Microsoft.Win32
Imports defaults = solvirio.My.Resources.defaults

''' <summary>
''' solvirio.exe's applications (S5), public users (S6), files (S7) and internet (S8) jobs on a SQLite
''' database, driven through main and the forms it opens; the alerts are answered as a user would.
''' </summary>
Public Class pestanasTests
    Implements IDisposable

    Private ReadOnly equipo As String = Environment.MachineName
    Private ReadOnly db As DAL.DAL

    Sub New()
        baseDeDatosNueva()
        db = DAL.DAL.defaultConnection()
        ' Windows names the user's home drive and folder; the usual folders are written with them.
        Environment.SetEnvironmentVariable("HOMEDRIVE", "/")
        Environment.SetEnvironmentVariable("HOMEPATH", "tmp")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        cerrarVentanas()
    End Sub

    ''' <summary>
    ''' Runs a step that opens alerts, answering each open alert in turn from a timer of the same thread.
    ''' </summary>
    Private Shared Sub respondiendo(ByVal paso As Action, ByVal ParamArray respuestas() As Action(Of alertViewForm))
        Dim pendientes As New Queue(Of Action(Of alertViewForm))(respuestas)
        Dim reloj As New Windows.Forms.Timer With {.Interval = 300}
        AddHandler reloj.Tick,
            Sub()
                Dim alerta = Application.OpenForms.OfType(Of alertViewForm)().FirstOrDefault(Function(a) a.Visible)
                If alerta IsNot Nothing AndAlso pendientes.Count > 0 Then pendientes.Dequeue()(alerta)
            End Sub
        reloj.Start()
        paso()
        Dim fin = Now.AddSeconds(10) ' an alert shown without waiting is answered here
        Do While pendientes.Count > 0 AndAlso Now < fin
            Application.DoEvents()
            Threading.Thread.Sleep(50)
        Loop
        reloj.Stop()
        Assert.Empty(pendientes)
    End Sub

    Private Shared Sub aceptar(ByVal alerta As alertViewForm)
        alerta.btnAccept.PerformClick()
    End Sub

    Private Shared Function escribir(ByVal texto As String) As Action(Of alertViewForm)
        Return Sub(alerta)
                   alerta.textBoxes(0).Text = texto
                   alerta.btnAccept.PerformClick()
               End Sub
    End Function

    Private Shared Function nombres(ByVal arbol As TreeView) As List(Of String)
        Return arbol.Nodes.Cast(Of TreeNode)().Select(Function(n) n.Text).ToList()
    End Function

    <Fact>
    Public Sub applicationsAddedByPresetAndByNameRemovedAndTheirFlagsAppliedSurviveARestart()
        Dim f As New main
        f.Show()
        f.TabControl.SelectedTab = f.TabAplicaciones
        f.tsmiOffice.PerformClick()
        ' An empty name leaves the alert open; the name typed next is added.
        respondiendo(Sub() f.tsmiEscribirManual.PerformClick(), AddressOf aceptar, escribir("nomina.exe"))
        ' The alert's message and caption are each at least a line of their font high: Mono draws no text in a lower label.
        Assert.All(f.alertViewAñadirAplicacion.panel.Controls.OfType(Of Label)(), Sub(l) Assert.InRange(l.Height, TextRenderer.MeasureText(l.Text, l.Font).Height, 1000))
        Assert.Equal({"winword.exe", "excel.exe", "msaccess.exe", "outlook.exe", "powerpnt.exe", "onenote.exe", "nomina.exe"}, nombres(f.tvAplicaciones))

        f.tvAplicaciones.SelectedNode = f.tvAplicaciones.Nodes(0)
        f.cbPedirPwd.Checked = True
        f.cbGenerarInforme.Checked = False
        Assert.True(f.btnAplicarAplicaciones.Visible)
        f.btnAplicarAplicaciones.PerformClick()
        Assert.False(f.btnAplicarAplicaciones.Visible)

        f.tvAplicaciones.SelectedNode = f.tvAplicaciones.Nodes(1)
        respondiendo(Sub() f.tsbEliminar.PerformClick(), AddressOf aceptar)

        Dim g As New main
        g.Show()
        Assert.Equal({"winword.exe", "msaccess.exe", "outlook.exe", "powerpnt.exe", "onenote.exe", "nomina.exe"}, nombres(g.tvAplicaciones))
        Dim word = CType(g.tvAplicaciones.Nodes(0).Tag, aplicacion)
        Assert.Equal(aplicacion.modoMonitorizacion.pedirPassword, word.modo)
        Assert.False(word.monitorizado)
    End Sub

    <Fact>
    Public Sub publicUsersOfAnApplicationAreAddedGivenPasswordExpiryAndPermissionAndRemoved()
        Assert.True(db.AddAplication(New List(Of aplicacion) From {New aplicacion("winword.exe", equipo, aplicacion.modoMonitorizacion.pedirPassword, True)}))
        Dim word = db.getListOfApplications(equipo).Single()
        Dim f As New gestionUsuariosPublicos(word)
        f.Show()
        Assert.True(f.panelSinUsuarios.Visible)

        respondiendo(Sub() f.tsbAnadirUsuario.PerformClick(), escribir("ana"))
        f.tbPwd.Text = "1234"
        f.cbCaducidad.Checked = True
        f.cbPermisoAplicacion.Checked = False
        Assert.True(f.btnAplicarUsuarios.Visible)
        f.btnAplicarUsuarios.PerformClick()

        Dim ana = db.getListOfPublicUsers(Nothing).Single()
        Assert.Equal({"ana", "1234"}, {ana.nombre, ana.password})
        Assert.Equal(Now.AddDays(365).Date, ana.CaducidadCuenta.Date)
        Assert.Equal(DAL.DAL.applicationPermissionForUser.notHasPermission, db.getPublicuserPermissionForApplication(ana.id, word.id))

        respondiendo(Sub() f.tsbEliminar.PerformClick(), AddressOf aceptar)
        Assert.Empty(db.getListOfPublicUsers(Nothing))
        Assert.True(f.panelSinUsuarios.Visible)
    End Sub

    <Fact>
    Public Sub foldersUsbMonitoringAndLockFiltersAndIgnoredApplicationsOfThePC()
        Dim carpeta = Path.Combine(Path.GetTempPath(), "pestanas" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(carpeta)
        Dim f As New main
        f.Show()
        f.TabControl.SelectedTab = f.TabFicheros
        Assert.True(f.panelSinCarpetas.Visible)
        f.TodasLasAnterioresToolStripMenuItem.PerformClick()
        respondiendo(Sub() f.EscribirManualmenteLaRutaDeLaCarpetaToolStripMenuItem.PerformClick(), escribir(carpeta))
        Assert.Equal({defaults.main_files_Desktop, defaults.main_files_Documents, defaults.main_files_Downloads, carpeta, defaults.main_files_USB}, nombres(f.tvFicheros))
        Assert.True(fenviRia.remoteSettings.monitorUSB(equipo))

        ' The typed folder: stop watching it, then remove it.
        f.tvFicheros.SelectedNode = f.tvFicheros.Nodes(3)
        f.cbMonitorizarCarpeta.Checked = False
        f.btnAplicarFicheros.PerformClick()
        Assert.False(db.getListOfDirectories(equipo).Single(Function(d) d.nombre = carpeta).monitorizado)
        Assert.Contains(carpeta, fenviRia.remoteSettings.directoryPathsWithVariablesToStopMonitor(equipo))
        respondiendo(Sub() f.tsbEliminarCarpeta.PerformClick(), AddressOf aceptar)
        Assert.Equal(3, db.getListOfDirectories(equipo).Count)

        ' USB drives: lock writing (the registry of this PC), then stop watching them, which unlocks them too.
        f.tvFicheros.SelectedNode = f.tvFicheros.Nodes(3)
        f.cbBloquearUSB.Checked = True
        f.btnAplicarFicheros.PerformClick()
        Assert.True(fenviRia.remoteSettings.usbBloqueado(equipo))
        Using usb = Registry.LocalMachine.OpenSubKey("SYSTEM\CurrentControlSet\services\USBSTOR"), politica = Registry.LocalMachine.OpenSubKey("SYSTEM\CurrentControlSet\Control\StorageDevicePolicies")
            Assert.Equal(4, usb.GetValue("Start"))
            Assert.Equal(1, politica.GetValue("WriteProtect"))
            Assert.Equal(RegistryValueKind.DWord, politica.GetValueKind("WriteProtect"))
        End Using
        respondiendo(Sub() f.tsbEliminarCarpeta.PerformClick(), AddressOf aceptar)
        Assert.False(fenviRia.remoteSettings.monitorUSB(equipo))
        Assert.Equal(3, f.tvFicheros.Nodes.Count)
        Using usb = Registry.LocalMachine.OpenSubKey("SYSTEM\CurrentControlSet\services\USBSTOR"), politica = Registry.LocalMachine.OpenSubKey("SYSTEM\CurrentControlSet\Control\StorageDevicePolicies")
            Assert.Equal(3, usb.GetValue("Start"))
            Assert.Equal(0, politica.GetValue("WriteProtect"))
        End Using

        Dim formFiltros As New filtros(equipo)
        formFiltros.Show()
        formFiltros.extensionesTipicas.PerformClick()
        Assert.Contains(".pdf", fenviRia.remoteSettings.filtersWhiteList(equipo))
        Dim ignoradas As New aplicacionesIgnoradas(equipo)
        ignoradas.Show()
        respondiendo(Sub() ignoradas.EscribirManualmente.PerformClick(), escribir("Backup"))
        Assert.Equal({"backup.exe"}, fenviRia.remoteSettings.ignoredApplications(equipo))
    End Sub

    <Fact>
    Public Sub internetMonitoringAndBlockingAreAppliedAndForbiddenSitesAddedAndRemoved()
        Dim f As New main
        f.Show()
        f.TabControl.SelectedTab = f.TabInternet
        f.cbMonitorizarInternet.Checked = True
        f.cbImpedirWebs.Checked = True
        Assert.True(f.btnAplicarInternet.Visible)
        f.btnAplicarInternet.PerformClick()
        Assert.True(fenviRia.remoteSettings.monitorInternet(equipo))
        Assert.True(fenviRia.remoteSettings.forbidAccessToSomeInternetWebsites(equipo))

        fenviRia.remoteSettings.necesitaReinicioServicio(equipo) = False
        ' An empty address leaves the alert open; the address typed next is forbidden.
        respondiendo(Sub() f.tsbAñadirPaginaRestringida.PerformClick(), AddressOf aceptar, escribir("www.juegos.example"))
        Assert.Equal({"www.juegos.example"}, fenviRia.remoteSettings.listOfForbiddenURLs(equipo))
        Assert.True(fenviRia.remoteSettings.necesitaReinicioServicio(equipo))

        f.lvWebsRestringidas.Items(0).Selected = True
        f.tsbEliminarPaginaRestringida.PerformClick()
        Assert.Empty(fenviRia.remoteSettings.listOfForbiddenURLs(equipo))
        Assert.Equal(0, f.lvWebsRestringidas.Items.Count)
    End Sub

End Class
