''' <summary>
''' The work of the per-user helper, driven by the timers of start_helper. It watches for the
''' processes of the applications that this PC runs in "ask password" mode and shows the login for
''' each one: the process runs on when a public user logs in, and is ended when the login fails for
''' good, is cancelled or closed. It restarts itself when the administrator asks for it.
''' </summary>
Public Class helper
    Implements login.loginDelegate

    ' Read at start (timerShortTick); a change in the list comes through necesitaReinicioHelper.
    Public Property aplicaciones As List(Of DAL.aplicacion)
    ' PIDs already looked at, so each process is asked for only once.
    Private procesosVistos As New List(Of Integer)

    ''' <summary>
    ''' Cosas para hacer al inicio: reads the applications that ask for a password on this PC.
    ''' </summary>
    Sub timerShortTick(ByVal sender As Object, ByVal e As EventArgs)
        start_helper.timerShort.Stop()
        aplicaciones = DAL.DAL.defaultConnection.getListOfApplications(My.Computer.Name).FindAll(Function(app) app.modo = DAL.aplicacion.modoMonitorizacion.pedirPassword)
    End Sub

    ''' <summary>
    ''' Shows the login for every new process of this user that belongs to one of the applications.
    ''' </summary>
    Sub timerTick(ByVal sender As Object, ByVal e As EventArgs)
        If aplicaciones Is Nothing Then Return
        Dim procesos As Process() = Process.GetProcesses()
        procesosVistos.RemoveAll(Function(pid) Not procesos.Any(Function(p) p.Id = pid))
        For Each proceso As Process In procesos
            If procesosVistos.Contains(proceso.Id) Then Continue For
            Try
                ' "winword.exe" is the process WINWORD
                Dim app As DAL.aplicacion = aplicaciones.Find(Function(a) String.Equals(IO.Path.GetFileNameWithoutExtension(a.pro), proceso.ProcessName, StringComparison.OrdinalIgnoreCase))
                procesosVistos.Add(proceso.Id)
                If app IsNot Nothing AndAlso getProcessOwner(proceso.Id) = My.User.Name Then
                    Dim loginForm As New login(app, proceso.Id, app.pro)
                    loginForm.delegateObj = Me
                    loginForm.Show()
                End If
            Catch ex As Exception
                solvirioSettings.log.Anotacion(ex)
            End Try
        Next
    End Sub

    ''' <summary>
    ''' The administrator changed what the helper reads at start: start again.
    ''' </summary>
    Sub timerTick2(ByVal sender As Object, ByVal e As EventArgs)
        If fenviRia.remoteSettings.necesitaReinicioHelper(My.Computer.Name) Then
            fenviRia.remoteSettings.necesitaReinicioHelper(My.Computer.Name) = False
            UACSecurity.Restart()
        End If
    End Sub

    Public Sub didSuccessLogin(ByVal application As DAL.aplicacion, ByVal loggedUser As DAL.publicUser, ByVal PID As Integer, ByVal sender As login) Implements login.loginDelegate.didSuccessLogin
        solvirioSettings.localSettings.lastPublicUserLogged = loggedUser.nombre
        sender.closeWithoutEvents = True
        sender.Close()
    End Sub

    Public Sub didFailLogin(ByVal application As DAL.aplicacion, ByVal loggedUser As DAL.publicUser, ByVal PID As Integer, ByVal sender As login) Implements login.loginDelegate.didFailLogin
        ' login counts the attempt after this call; once that has denied the user, the application ends.
        sender.BeginInvoke(New MethodInvoker(Sub()
                                                 If sender.brain.getPublicuserPermissionForApplication(loggedUser.id, application.id) = DAL.DAL.applicationPermissionForUser.userDenied Then
                                                     endProcess(PID)
                                                     sender.closeWithoutEvents = True
                                                     sender.Close()
                                                 End If
                                             End Sub))
    End Sub

    Public Sub didCancelLogin(ByVal application As DAL.aplicacion, ByVal loggedUser As DAL.publicUser, ByVal PID As Integer, ByVal sender As login) Implements login.loginDelegate.didCancelLogin
        endProcess(PID)
        sender.closeWithoutEvents = True
        sender.Close()
    End Sub

    Public Sub didCloseLogin(ByVal application As DAL.aplicacion, ByVal loggedUser As DAL.publicUser, ByVal PID As Integer, ByVal sender As login) Implements login.loginDelegate.didCloseLogin
        endProcess(PID)
    End Sub

    Private Sub endProcess(ByVal PID As Integer)
        Try
            Process.GetProcessById(PID).Kill()
        Catch ex As Exception
            ' It has already ended.
        End Try
    End Sub

End Class
