' Runs a per-user background helper. Main registers a crash handler and starts a 500 ms timer,
' whose first tick runs startActions. startActions quits if this user already has another selvaRex
' instance, adds the user to the remote user list, launches the tray program if it is missing, and
' then wires the helper's timers. getProcessOwner serves both the duplicate check and the crash
' handler.
Option Explicit On
Imports System.Management
Module start_helper
    Property timerStart As Timer = New Timer
    Property timer As Timer = New Timer
    Property timer2 As Timer = New Timer
    Property timerShort As Timer = New Timer

    Sub Main()
        Dim currentDomain As AppDomain = AppDomain.CurrentDomain
        AddHandler currentDomain.UnhandledException, AddressOf unhandledExceptionHandler

        timerStart.Interval = 500
        timerStart.Enabled = True
        AddHandler timerStart.Tick, AddressOf startActions

        If fenviRia.remoteSettings.servicioActivo(My.Computer.Name, "Everyone") Then timerStart.Start()
        ' With no form, Application.Run still runs the message loop that delivers the Tick events,
        ' and it returns only after Application.Exit.
        Application.Run()
    End Sub

    Private Sub startActions()
        My.User.InitializeWithWindowsUser()
        'Si hay otra instance de helper killme
        Dim runningInstances As Integer = 0
        For Each proceso As Process In procesos.getProcessesByProgramName("selvaRex")
            If getProcessOwner(proceso.Id) = My.User.Name Then runningInstances += 1
        Next
        ' The count includes this process, so a value of 2 means another instance already belongs
        ' to this user.
        If runningInstances > 1 Then
            Application.Exit()
            Return
        End If
        timerStart.Stop()
        timerStart.Enabled = False
        ' Stopping the timer and then releasing it makes startActions run only once.
        timerStart = Nothing
        Threading.Thread.Sleep(2000)
        'montar lista de usuarios
        Dim listOfUsers As List(Of String) = fenviRia.remoteSettings.listOfUsers
        ' The list is written back only when the user is new, so each user appears once.
        If Not listOfUsers.Contains(My.User.Name) Then
            listOfUsers.Add(My.User.Name)
            fenviRia.remoteSettings.listOfUsers = listOfUsers
        End If
        'end of montar lista usuarios
        Dim isNotifyIconRunning As Boolean = False
        For Each proceso As Process In procesos.getProcessesByProgramName("obvaVio")
            If getProcessOwner(proceso.Id) = My.User.Name Then
                isNotifyIconRunning = True
                Exit For
            End If
        Next
        If Not isNotifyIconRunning Then 'iniciar icono de bandeja
            Try
                Process.Start(solvirioSettings.localSettings.rutaPrograma & "obvaVio.exe")
            Catch ex As Exception
                solvirioSettings.log.Anotacion(ex)
            End Try
        End If
        Dim helper As New helper
        ' Only the 700 ms timer depends on the service being active; timer2 and timerShort always
        ' start.
        If fenviRia.remoteSettings.servicioActivo(My.Computer.Name, "Everyone") Then
            timer.Interval = 700
            timer.Enabled = True
            AddHandler timer.Tick, AddressOf helper.timerTick
            timer.Start()
        End If
        timer2.Interval = 1000
        timer2.Enabled = True
        AddHandler timer2.Tick, AddressOf helper.timerTick2
        timer2.Start()

        'cosas para hacer al inicio
        timerShort.Interval = 4000
        timerShort.Enabled = True
        AddHandler timerShort.Tick, AddressOf helper.timerShortTick
        timerShort.Start()
    End Sub

    Function getProcessOwner(ByVal procId As String) As String
        Try
            ' CLng makes the id numeric before it is concatenated into the query, so a non-numeric
            ' id throws and goes to the Catch.
            Dim query As New SelectQuery("SELECT * FROM Win32_Process WHERE ProcessId = " & CLng(procId).ToString())
            Dim search As ManagementObjectSearcher = New ManagementObjectSearcher(query)
            Dim info As ManagementObject
            getProcessOwner = ""
            For Each info In search.Get()
                If info("ProcessId") = procId Then
                    Dim s() As String = New String(1) {}
                    info.InvokeMethod("GetOwner", s)
                    getProcessOwner = s(1) & "\" & s(0)
                End If
            Next
        Catch ex As Exception
            solvirioSettings.log.Anotacion(ex)
            ' If the lookup fails, the process counts as the current user's.
            getProcessOwner = My.User.Name
        End Try
        Return getProcessOwner
    End Function

    Sub unhandledExceptionHandler(ByVal sender As Object, ByVal args As UnhandledExceptionEventArgs)
        solvirioSettings.log.Anotacion(args.ExceptionObject)
        ' Kills this user's processes with this name, this one last.
        Dim currentId As Integer = Process.GetCurrentProcess().Id
        For Each proceso As Process In Process.GetProcessesByName("selvaRex")
            If proceso.Id <> currentId AndAlso getProcessOwner(proceso.Id) = My.User.Name Then
                Try
                    proceso.Kill()
                Catch ex As Exception
                    solvirioSettings.log.Anotacion(ex)
                End Try
            End If
        Next
        Process.GetCurrentProcess().Kill()
    End Sub

End Module
