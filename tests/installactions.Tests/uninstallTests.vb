Imports Microsoft.Win32

''' <summary>
''' Runs solviriouninstall.exe as the installer does (name="5": full UI), or by hand with no argument,
''' on a SQLite database with program password "clave", and answers its dialogs with xdotool.
''' </summary>
Public Class uninstallTests
    Implements DAL.DAL.connectionDelegate

    Private ReadOnly programa As String = Path.Combine(Path.GetTempPath(), "programa" & Guid.NewGuid().ToString("N")) & "/"
    Private Const RUN = "SOFTWARE\Microsoft\Windows\CurrentVersion\Run"

    Public Sub New()
        File.Delete(localSettings.sqlLiteDatabasePath)
        File.Delete(localSettings.sqlLiteInternetDatabasePath)
        Dim nueva As New DAL.sqlLiteDAL With {.connectionDelegateObject = Me}
        Assert.True(nueva.createDatabase("", "", "clave", False))
        Assert.True(nueva.connectionIsCorrect("", "", "clave", False))
        Directory.CreateDirectory(programa & "sub")
        File.WriteAllText(programa & "selvaRex.exe", "")
        localSettings.rutaPrograma = programa
        File.WriteAllText(localSettings.rutaCarpetaConfiguracionLocal & "procesosService.txt", "")
        For Each servicio In {"CLOPD", "CLOPDStart"}
            Process.Start("sc", "create " & servicio & " binPath= x").WaitForExit()
        Next
        Using inicio = Registry.LocalMachine.CreateSubKey(RUN)
            inicio.SetValue("ET-Seguridad helper", "selvaRex.exe")
            inicio.Flush()
        End Using
    End Sub

    Public Sub didFinishSuccessfullyConnectionIsCorrect(sqlConnectionString As String, internetConnectionString As String, isDefaultPassword As Boolean, sender As DAL.DAL) Implements DAL.DAL.connectionDelegate.didFinishSuccessfullyConnectionIsCorrect
        localSettings.connectionString = sqlConnectionString
        localSettings.internetConnectionString = internetConnectionString
    End Sub

    Public Sub didFailConnectionIsCorrect(resultType As DAL.DAL.testConnectionResult, errorMessage As String, sender As DAL.DAL) Implements DAL.DAL.connectionDelegate.didFailConnectionIsCorrect
    End Sub

    Public Sub didFailCreateDatabase(errorMessage As String, sender As DAL.DAL) Implements DAL.DAL.connectionDelegate.didFailCreateDatabase
        Throw New Exception(errorMessage)
    End Sub

    Private Shared Function xdo(ByVal argumentos As String) As String
        Dim p = Process.Start(New ProcessStartInfo("xdotool", argumentos) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Dim salida = p.StandardOutput.ReadToEnd()
        p.WaitForExit(20000)
        Return salida
    End Function

    ''' <summary>
    ''' Starts the uninstaller, types the password into its prompt, then presses Return on the newest
    ''' window once per step (waiting first for the window named in the step, if any). Without a window
    ''' manager Mono loses the focus after a message box, so each step clicks into the form first.
    ''' </summary>
    Private Function desinstalar(ByVal argumentos As String, ByVal contraseña As String, ByVal ParamArray pasos As String()) As Integer
        Dim p = Process.Start(New ProcessStartInfo("mono", """" & Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "solviriouninstall.exe") & """ " & argumentos) With {.UseShellExecute = False})
        xdo("search --sync --onlyvisible --name ""Desinstalar ET-Seguridad"" windowfocus --sync type --delay 50 " & contraseña)
        For Each paso In pasos
            Threading.Thread.Sleep(1000)
            If paso <> "" Then xdo("search --sync --onlyvisible --name """ & paso & """")
            Dim ventana = xdo("search --onlyvisible --maxdepth 1 --name """"").Split({vbLf}, StringSplitOptions.RemoveEmptyEntries).Max(Function(w) CLng(w))
            xdo("windowfocus --sync " & ventana & " mousemove --window " & ventana & " 100 87 click 1 key Return")
        Next
        Assert.True(p.WaitForExit(60000))
        Return p.ExitCode
    End Function

    <Fact>
    Public Sub N1_startedByHandItAsksThePasswordAndThreeWrongOnesStopTheUninstall()
        ' Accept, then the message box, three times; the last message says there are no more tries.
        Dim codigo = desinstalar("", "mala", "", "", "", "", "", "", "")
        Assert.Equal(1, codigo)
        Assert.True(File.Exists(programa & "selvaRex.exe"))
        Assert.True(File.Exists(localSettings.rutaCarpetaConfiguracionLocal & "procesosService.txt"))
        Assert.Contains("ET-Seguridad helper", File.ReadAllText("/etc/mono/registry/LocalMachine/" & RUN.ToLower.Replace("\", "/") & "/values.xml"))
    End Sub

    <Fact>
    Public Sub N1_rightPasswordStopsTheProgramsAndRemovesServicesRegistrySettingsFilesAndAsksForTheDatabase()
        ' A running selvaRex.exe (any long-running program under that name).
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "gartenexStandIn.exe"), programa & "selvaRex.exe", True)
        Dim ayudante = Process.Start(New ProcessStartInfo("mono", """" & programa & "selvaRex.exe"" http://localhost:8799/ " & programa & "sub") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        ayudante.StandardOutput.ReadLine()

        Dim codigo = desinstalar("name=""5""", "clave", "", "Eliminar base de datos")
        Assert.Equal(0, codigo)
        Assert.True(ayudante.HasExited)
        Assert.Empty(Directory.GetFileSystemEntries(programa))
        ' Mono keeps the registry as files and caches it per process: read what the uninstaller left.
        Assert.DoesNotContain("ET-Seguridad helper", File.ReadAllText("/etc/mono/registry/LocalMachine/" & RUN.ToLower.Replace("\", "/") & "/values.xml"))
        Assert.Equal("", installActionsTests.servicio("CLOPD") & installActionsTests.servicio("CLOPDStart"))
        ' Accepting the database question also removes the SQLite files.
        Assert.False(File.Exists(localSettings.sqlLiteDatabasePath))
        Assert.False(Directory.Exists(localSettings.rutaCarpetaConfiguracionLocal.TrimEnd("\"c, "/"c)) AndAlso File.Exists(localSettings.rutaCarpetaConfiguracionLocal & "procesosService.txt"))
    End Sub
End Class
