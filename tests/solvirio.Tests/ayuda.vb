Imports System.Threading

''' <summary>What the solvirio tests share: a new database, waiting on the UI thread, closing the forms.</summary>
Module ayuda
    ' The program's application framework passes an exception in a window procedure to its UnhandledException
    ' handler, which logs it; without one Mono closes every window (Application.Exit). The loading window's
    ' thread is aborted by the program, at times while that window handles a message.
    Sub New()
        AddHandler Application.ThreadException, Sub(s, e) solvirioSettings.log.Anotacion(e.Exception)
    End Sub

    ''' <summary>A new, empty database, as login creates it (program password "admin").</summary>
    Sub baseDeDatosNueva()
        File.Delete(localSettings.sqlLiteDatabasePath)
        File.Delete(localSettings.sqlLiteInternetDatabasePath)
        Assert.True(New DAL.sqlLiteDAL().createDatabase("", "", "admin", False))
        localSettings.connectionString = "Data Source=" & localSettings.sqlLiteDatabasePath
    End Sub

    ''' <summary>Runs the UI thread's messages until the condition holds, for up to 30 seconds.</summary>
    Function esperar(ByVal condicion As Func(Of Boolean)) As Boolean
        Dim fin = Now.AddSeconds(30)
        Do Until condicion() OrElse Now > fin
            Application.DoEvents()
            Thread.Sleep(50)
        Loop
        Return condicion()
    End Function

    Sub cerrarVentanas()
        For Each f In Application.OpenForms.Cast(Of Form)().ToList()
            f.Dispose()
        Next
    End Sub
End Module
