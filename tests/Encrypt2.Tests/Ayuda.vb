Imports System.Threading
''' <summary>
''' Shared steps of the Encrypt2 tests: a demo licence inside its period, a clean folder, the window
''' pump and the closing of the dialogs a job opens.
''' </summary>
Module Ayuda
    Public ReadOnly standins As String = Path.Combine(Path.GetTempPath(), "etencrypt-standins")
    Public ReadOnly programa As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../bin/Encrypt2.exe"))

    Sub demoEnCurso()
        Dim licencia = solvirioSettings.localSettings.licenceInfo
        licencia.fechaInicioDemo = Now
        solvirioSettings.localSettings.licenceInfo = licencia
    End Sub

    Function carpetaNueva(nombre As String) As String
        Dim carpeta = Path.Combine(Path.GetTempPath(), "encrypt2-tests", nombre)
        If Directory.Exists(carpeta) Then Directory.Delete(carpeta, True)
        Directory.CreateDirectory(carpeta)
        Return carpeta
    End Function

    Function cifrado(origen As String, destino As String, contraseña As String) As String
        Using c As New cryptoLib.Crypto
            c.EncryptFile(origen, destino, contraseña, False)
        End Using
        Return destino
    End Function

    ''' <summary>Pumps window messages until the condition holds (20 s at most).</summary>
    Function esperar(condicion As Func(Of Boolean)) As Boolean
        Dim limite = Now.AddSeconds(20)
        While Not condicion() AndAlso Now < limite
            Application.DoEvents()
            Thread.Sleep(20)
        End While
        Return condicion()
    End Function

    ''' <summary>Runs the action; each form for which cerrar holds meanwhile is closed, and its type name returned.</summary>
    Function cerrando(accion As Action, cerrar As Func(Of Form, Boolean)) As List(Of String)
        Dim vistos As New List(Of String)
        Dim reloj As New Windows.Forms.Timer With {.Interval = 250}
        AddHandler reloj.Tick, Sub()
                                   For Each f In Application.OpenForms.Cast(Of Form).ToList()
                                       If f.Visible AndAlso cerrar(f) Then vistos.Add(f.GetType.Name) : f.Close()
                                   Next
                               End Sub
        reloj.Start()
        accion()
        esperar(Function() True)
        reloj.Stop()
        Return vistos
    End Function

    ''' <summary>
    ''' Runs a job on a thread of its own, as the program runs one job per process: the quit message
    ''' that Application.Exit leaves at the end of a job stays in that thread's queue.
    ''' </summary>
    Sub enHilo(accion As Action)
        Dim fallo As Exception = Nothing
        Dim hilo As New Thread(Sub()
                                   Try
                                       accion()
                                   Catch ex As Exception
                                       fallo = ex
                                   End Try
                               End Sub)
        hilo.SetApartmentState(ApartmentState.STA)
        hilo.Start()
        hilo.Join()
        If fallo IsNot Nothing Then Throw New Exception(fallo.Message, fallo)
    End Sub

    Function esMensaje(f As Form) As Boolean
        Return f.GetType.Name = "MessageBoxForm"
    End Function

    ''' <summary>Runs xdotool, which types and clicks into the program's windows as its user does.</summary>
    Sub xdo(argumentos As String)
        Process.Start(New ProcessStartInfo("xdotool", argumentos) With {.UseShellExecute = False}).WaitForExit(20000)
    End Sub

    Function ejecutar(ParamArray argumentos As String()) As Process
        Dim inicio As New ProcessStartInfo("mono", """" & programa & """ " & String.Join(" ", argumentos.Select(Function(a) """" & a & """"))) With {.UseShellExecute = False}
        Return Process.Start(inicio)
    End Function
End Module
