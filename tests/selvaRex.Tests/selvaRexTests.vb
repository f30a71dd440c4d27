Imports selvarex

''' <summary>
''' selvaRex's jobs on a SQLite database where this PC has one application in "ask password" mode
''' (a copy of sleep named selvarexapp, so no other process is taken for it) and public users.
''' </summary>
Public Class selvaRexTests
    Implements IDisposable

    Private ReadOnly equipo As String = Environment.MachineName
    Private ReadOnly carpeta As String = Path.Combine(Path.GetTempPath(), "selvaRexTests " & Guid.NewGuid().ToString("N")) & "/"
    Private ReadOnly conexion As DAL.DAL
    Private ReadOnly app As DAL.aplicacion
    Private ReadOnly iniciados As New List(Of Process)

    Sub New()
        Directory.CreateDirectory(carpeta)
        File.Delete(localSettings.sqlLiteDatabasePath)
        File.Delete(localSettings.sqlLiteInternetDatabasePath)
        Assert.True(New DAL.sqlLiteDAL().createDatabase("", "", "admin", False))
        localSettings.connectionString = "Data Source=" & localSettings.sqlLiteDatabasePath
        conexion = DAL.DAL.defaultConnection
        conexion.AddAplication(New List(Of DAL.aplicacion) From {New DAL.aplicacion("selvarexapp.exe", equipo, DAL.aplicacion.modoMonitorizacion.pedirPassword, True)})
        app = conexion.getListOfApplications(equipo)(0)
        For Each usuario In {New DAL.publicUser("ana", #1/1/1900#, #1/1/1900#, "clave1", ""), New DAL.publicUser("luis", #1/1/1900#, #1/1/1900#, "clave2", ""), New DAL.publicUser("eva", Now.AddDays(-1), #1/1/1900#, "clave3", "")}
            conexion.AddPublicUser(usuario)
        Next
        fenviRia.remoteSettings.servicioActivo(equipo) = True
        localSettings.lastPublicUserLogged = ""
        File.Copy("/bin/sleep", carpeta & "selvarexapp")
        iniciar("chmod", "+x """ & carpeta & "selvarexapp""").WaitForExit()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each f In Application.OpenForms.OfType(Of login)().ToList()
            f.closeWithoutEvents = True
            f.Close()
        Next
        For Each p In iniciados
            If Not p.HasExited Then p.Kill()
        Next
    End Sub

    Private Function iniciar(ByVal programa As String, ByVal argumentos As String) As Process
        Dim p = Process.Start(New ProcessStartInfo(programa, argumentos) With {.UseShellExecute = False})
        iniciados.Add(p)
        Return p
    End Function

    ''' <summary>Starts the controlled application and lets the helper find it.</summary>
    Private Function loginParaLaAplicacion(ByVal ayudante As helper) As login
        Dim antes = Application.OpenForms.OfType(Of login)().ToList()
        iniciar(carpeta & "selvarexapp", "60")
        Threading.Thread.Sleep(300)
        ayudante.timerTick(Nothing, EventArgs.Empty)
        Return Application.OpenForms.OfType(Of login)().Except(antes).Single()
    End Function

    Private Shared Sub entrar(ByVal f As login, ByVal usuario As String, ByVal clave As String)
        Dim combo = CType(f.Controls.Find("cbUsuario", True)(0), ComboBox)
        combo.SelectedIndex = combo.Items.IndexOf(usuario)
        f.Controls.Find("txtPas", True)(0).Text = clave
        CType(f.Controls.Find("btnAceptar", True)(0), Button).PerformClick()
        Application.DoEvents()
    End Sub

    <Fact>
    Public Sub H1_startUpAddsTheUserAndStartsObvaVio_aSecondStartEndsItself()
        fenviRia.remoteSettings.listOfUsers = New List(Of String)
        File.WriteAllText(carpeta & "obvaVio.exe", "#!/bin/sh" & vbLf & "touch ""$0.ran""" & vbLf)
        iniciar("chmod", "+x """ & carpeta & "obvaVio.exe""").WaitForExit()
        localSettings.rutaPrograma = carpeta
        Dim exe = """" & Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "selvaRex.exe") & """"

        Dim primero = iniciar("mono", exe)
        Dim limite = Now.AddSeconds(20)
        While Not File.Exists(carpeta & "obvaVio.exe.ran") AndAlso Now < limite
            Threading.Thread.Sleep(200)
        End While

        Assert.True(File.Exists(carpeta & "obvaVio.exe.ran"))
        Assert.Contains(fenviRia.remoteSettings.listOfUsers, Function(u) u.EndsWith(Environment.UserName))
        Dim segundo = iniciar("mono", exe)
        Assert.True(segundo.WaitForExit(20000))
        Assert.False(primero.HasExited)
    End Sub

    <Fact>
    Public Sub H2_startingTheControlledApplicationBringsUpItsLoginOnce()
        Dim ayudante As New helper
        ayudante.timerShortTick(Nothing, EventArgs.Empty)
        Dim f = loginParaLaAplicacion(ayudante)
        ayudante.timerTick(Nothing, EventArgs.Empty)

        Assert.Single(Application.OpenForms.OfType(Of login)())
        Assert.Equal("selvarexapp.exe", f.Controls.Find("txtNombrePrograma", True)(0).Text)
        Assert.Equal(New String() {"ana", "luis", "eva"}, CType(f.Controls.Find("cbUsuario", True)(0), ComboBox).Items.Cast(Of String)())
    End Sub

    <Fact>
    Public Sub H3_theRightPasswordLetsTheApplicationRunThreeWrongOnesDenyIt()
        Dim ayudante As New helper
        ayudante.timerShortTick(Nothing, EventArgs.Empty)

        Dim f = loginParaLaAplicacion(ayudante)
        entrar(f, "ana", "clave1")
        Assert.True(f.IsDisposed)
        Assert.False(iniciados.Last().HasExited)
        Assert.Equal("ana", localSettings.lastPublicUserLogged)

        f = loginParaLaAplicacion(ayudante)
        entrar(f, "luis", "mala")
        entrar(f, "luis", "mala")
        Assert.False(f.IsDisposed)
        entrar(f, "luis", "mala")
        Assert.True(iniciados.Last().WaitForExit(5000))
        Assert.Equal(DAL.DAL.applicationPermissionForUser.userDenied, conexion.getPublicuserPermissionForApplication(conexion.getListOfPublicUsers()(1).id, app.id))
    End Sub

    <Fact>
    Public Sub H3_anExpiredAccountIsRefused()
        Dim ayudante As New helper
        ayudante.timerShortTick(Nothing, EventArgs.Empty)

        Dim f = loginParaLaAplicacion(ayudante)
        entrar(f, "eva", "clave3")

        Assert.Equal("La cuenta ha caducado.", f.Controls.Find("txtError", True)(0).Text)
        Assert.False(iniciados.Last().HasExited)
    End Sub
End Class
