Imports System.DirectoryServices.AccountManagement
Imports System.Threading
Imports fenviRia
Imports defaults = solvirio.My.Resources.defaults

''' <summary>
''' solvirio.exe's preferences, export and import, licence seats, Windows accounts and password policy
''' (jobs S9, S10, S14, S15, S16) on a SQLite database, through the program's forms and brains; the
''' AccountManagement and `net` stand-ins stand in for Windows. Message boxes are answered by a timer.
''' </summary>
Public Class preferenciasTests
    Implements IDisposable, preferencias.uiCultureChangeDelegate

    Private ReadOnly equipo As String = Environment.MachineName
    Private ReadOnly cambiosDeIdioma As New List(Of String)
    Private mensajes As Integer
    Private WithEvents cerrador As New Windows.Forms.Timer With {.Interval = 100, .Enabled = True}

    Sub New()
        baseDeDatosNueva()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        cerrador.Dispose()
        cerrarVentanas()
    End Sub

    ' Closes each message box the forms show (it runs inside their modal loop) and counts them.
    Private Sub cerrador_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles cerrador.Tick
        For Each caja In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.GetType().Name = "MessageBoxForm").ToList()
            mensajes += 1
            caja.Close()
        Next
    End Sub

    Private Sub aplicacion(ByVal nombre As String)
        DAL.DAL.defaultConnection().AddAplication(New List(Of DAL.aplicacion) From {New DAL.aplicacion(nombre, equipo, 1, True)})
    End Sub

    Public Function beforeChangeUICulture() As Object Implements preferencias.uiCultureChangeDelegate.beforeChangeUICulture
        cambiosDeIdioma.Add("antes " & remoteSettings.currentUICultureString(equipo))
        Return Nothing
    End Function

    Public Function didChangeUICulture() As Object Implements preferencias.uiCultureChangeDelegate.didChangeUICulture
        cambiosDeIdioma.Add("después " & remoteSettings.currentUICultureString(equipo))
        Return Nothing
    End Function

    <Fact>
    Public Sub S9_preferencesKeepTheOptionsAndHandANewLanguageToMain()
        remoteSettings.currentUICultureString(equipo) = "es-ES"
        Dim f As New preferencias(Me, equipo)
        f.Show()
        f.cbAvisoLOPD.Checked = True
        f.numMeses.Value = 6
        f.cbOcultarIcono.Checked = True
        f.cbIdioma.SelectedIndex = 1 ' English
        f.btnAceptar.PerformClick()

        Assert.True(localSettings.programOptions.mostrarAvisoLOPD)
        Assert.Equal(6, remoteSettings.programOptionsShared.mantenerRegistrosDuranteMeses)
        Assert.True(remoteSettings.programOptionsShared.ocultarIconoBarraTareas)
        Assert.Equal({"antes es-ES", "después en"}, cambiosDeIdioma)

        Dim otraVez As New preferencias(Me, equipo) ' reopened: the kept options, and no new language
        otraVez.Show()
        Assert.True(otraVez.cbAvisoLOPD.Checked)
        Assert.Equal(6D, otraVez.numMeses.Value)
        otraVez.btnAceptar.PerformClick()
        Assert.Equal(2, cambiosDeIdioma.Count)

        ' main takes the change: the running tray icon ends and starts again, so one runs.
        Dim carpeta = Path.Combine(Path.GetTempPath(), "preferencias" & Guid.NewGuid().ToString("N")) & "/"
        Directory.CreateDirectory(carpeta)
        File.WriteAllText(carpeta & "Encrypt2.exe", "#!/bin/sh" & vbLf)
        File.WriteAllText(carpeta & "obvaVio.exe", "#!/bin/sh" & vbLf & "sleep 60" & vbLf)
        Process.Start("chmod", "+x " & carpeta & "Encrypt2.exe " & carpeta & "obvaVio.exe").WaitForExit()
        localSettings.rutaPrograma = carpeta
        Process.Start(carpeta & "obvaVio.exe")
        Assert.True(esperar(Function() procesos.getProcessesByProgramName("obvaVio").Count = 1))
        Dim conMain As New preferencias(New main, equipo)
        conMain.Show()
        conMain.cbIdioma.SelectedIndex = 0 ' Spanish
        conMain.btnAceptar.PerformClick()
        Assert.True(esperar(Function() procesos.getProcessesByProgramName("obvaVio").Count = 1))
        procesos.getProcessesByProgramName("obvaVio").ForEach(Sub(p) p.Kill())
    End Sub

    <Fact>
    Public Sub S9_theConfigurationOfOnePCIsCopiedToTheChosenPCs()
        aplicacion("winword.exe")
        remoteSettings.listOfForbiddenURLs(equipo) = New List(Of String) From {"juegos.example"}
        remoteSettings.listOfComputers = New List(Of String) From {equipo, "PC-2", "PC-3"}

        Dim lista As New listaEquipos(equipo, True, False, True)
        Assert.Equal({"PC-2", "PC-3"}, lista.brain.listaEquipos)
        Assert.True(lista.brain.exportarConfiguracion2(New List(Of String) From {"PC-2"}, True, False, True))

        Assert.Equal({"winword.exe"}, DAL.DAL.defaultConnection().getListOfApplications("PC-2").Select(Function(a) a.pro))
        Assert.Equal({"juegos.example"}, remoteSettings.listOfForbiddenURLs("PC-2"))
        Assert.Empty(DAL.DAL.defaultConnection().getListOfApplications("PC-3"))
    End Sub

    <Fact>
    Public Sub S10_aSegFileImportsItsChosenPartsOnAnotherDatabase()
        aplicacion("winword.exe")
        remoteSettings.listOfForbiddenURLs(equipo) = New List(Of String) From {"juegos.example"}
        remoteSettings.programOptionsShared = New fenviRia.programOptions With {.mantenerRegistrosDuranteMeses = 6}
        Dim seg = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".seg")
        Call New exportToFileBrain(equipo).export(seg)

        baseDeDatosNueva()
        Dim f As New import(seg)
        f.Show()
        f.cbList.SetItemChecked(0, True) ' applications
        f.cbList.SetItemChecked(3, True) ' program options
        f.btnImport.PerformClick()
        File.Delete(seg)

        Assert.Equal(1, mensajes)
        Assert.Equal({"winword.exe"}, DAL.DAL.defaultConnection().getListOfApplications(equipo).Select(Function(a) a.pro))
        Assert.Equal(6, remoteSettings.programOptionsShared.mantenerRegistrosDuranteMeses)
        Assert.Empty(remoteSettings.listOfForbiddenURLs(equipo)) ' not chosen
    End Sub

    <Fact>
    Public Sub S14_usersMoveToIgnoredOverTheSeatLimitAndNotBackBeyondIt()
        remoteSettings.listOfUsers = New List(Of String) From {"ana", "luis"} ' the demo licence has no seats
        Dim f As New gestionarLicencia
        f.Show()
        Assert.Equal(2, f.lvEquiposLicenciados.Items.Count)

        f.lvEquiposLicenciados.Items(1).Selected = True
        f.btnDeslicenciar.PerformClick()
        Assert.Equal({"luis"}, remoteSettings.listOfIgnoredUsers)
        Assert.Equal({"ana"}, f.lvEquiposLicenciados.Items.Cast(Of ListViewItem).Select(Function(i) i.Text))

        f.lvEquiposIgnorados.Items(0).Selected = True
        f.btnLicenciar.PerformClick() ' no free seat: refused with a message
        Assert.Equal(1, mensajes)
        Assert.Equal({"luis"}, remoteSettings.listOfIgnoredUsers)
        Assert.Equal(1, f.lvEquiposIgnorados.Items.Count)
    End Sub

    <Fact>
    Public Sub S15_localAccountsAreListedCreatedChangedAndDeleted()
        Dim f As New gestionarUsuariosWindows
        f.Show()
        Assert.True(esperar(Function() f.tvUsuarios.Nodes.Count > 0))

        f.AdminUsercanInstallProgramsToolStripMenuItem.PerformClick()
        f.alertAnadirUsuarioAdmin.textBoxes(0).Text = "pruebaS15"
        f.didAccept(f.alertAnadirUsuarioAdmin.textBoxes, f.alertAnadirUsuarioAdmin)
        Dim nodo As TreeNode = Nothing
        Assert.True(esperar(Function()
                                nodo = f.tvUsuarios.Nodes.Cast(Of TreeNode).FirstOrDefault(Function(n) n.Text = "pruebaS15")
                                Return nodo IsNot Nothing
                            End Function))
        f.tvUsuarios.SelectedNode = nodo
        Assert.True(esperar(Function() f.txtRole.Text = defaults.manageUsers_label1)) ' an administrator

        f.cbNuncaExpira.Checked = True
        f.btnAplicar.PerformClick()
        f.btnChangePassword.PerformClick()
        f.alertChangePassword.textBoxes(0).Text = "Nueva123"
        f.alertChangePassword.textBoxes(1).Text = "Nueva123"
        f.didAccept(f.alertChangePassword.textBoxes, f.alertChangePassword)
        Dim guardada = UserPrincipal.FindByIdentity(New PrincipalContext(ContextType.Machine), IdentityType.SamAccountName, "pruebaS15")
        Assert.True(guardada.PasswordNeverExpires)

        f.tsbEliminar.PerformClick()
        f.didAccept(f.alertEliminarUsuario.textBoxes, f.alertEliminarUsuario)
        Assert.Null(UserPrincipal.FindByIdentity(New PrincipalContext(ContextType.Machine), IdentityType.SamAccountName, "pruebaS15"))
        Assert.Equal(3, mensajes) ' created, password changed, deleted
    End Sub

    <Fact>
    Public Sub S16_thePasswordPolicyIsAppliedAndKeptForThisPCAndOutOfRangeValuesAreRefused()
        Dim f As New OpcionesContrasena(equipo)
        f.Show()
        f.numlomgmin.Value = 8
        f.numvigmax.Value = 42
        f.numvigmin.Value = 50 ' over the maximum age
        f.btnAceptar.PerformClick()
        f.numvigmin.Value = 1
        f.numLockoutThreshold.Value = 1500 ' `net accounts` takes 0 to 999
        f.btnAceptar.PerformClick()
        Assert.Equal(2, mensajes)
        Assert.Equal(0, remoteSettings.passwordAccountLocalOptions(equipo).longitudMinimaContrasenaMaximo14)

        f.numLockoutThreshold.Value = 3
        f.numIdle.Value = 10
        f.btnAceptar.PerformClick()
        Dim guardadas = remoteSettings.passwordAccountLocalOptions(equipo)
        Assert.Equal({8, 42, 1, 3, 10}, {guardadas.longitudMinimaContrasenaMaximo14, guardadas.vigenciaMaximaEnDias, guardadas.vigenciaMinimaEnDias, guardadas.intentosAntesDeBloqueo, guardadas.tiempoInactividadEnMinutos})
        Assert.False(f.btnAceptar.Visible)

        f.numvigmax.Value = 0 ' unlimited, under which a minimum age of 1 fits
        f.btnAceptar.PerformClick()
        Assert.Equal(2, mensajes)
        Assert.Equal(0, remoteSettings.passwordAccountLocalOptions(equipo).vigenciaMaximaEnDias)
    End Sub

End Class
