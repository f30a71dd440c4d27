' Stand-in for the Windows service manager: System.ServiceProcess.ServiceController, whose Mono
' build throws NotImplementedException on Linux. Only the members the suite calls. The state of
' each service is kept in the (Mono-emulated) registry, HKLM\SYSTEM\CurrentControlSet\Services\<name>,
' value Status; a service never started is Stopped.
Imports Microsoft.Win32

Namespace Global.System.ServiceProcess

    Public Enum ServiceControllerStatus
        Stopped = 1
        StartPending = 2
        StopPending = 3
        Running = 4
        ContinuePending = 5
        PausePending = 6
        Paused = 7
    End Enum

    Public Class ServiceController
        Private ReadOnly keyPath As String

        Public Sub New(ByVal name As String)
            keyPath = "SYSTEM\CurrentControlSet\Services\" & name
        End Sub

        Public ReadOnly Property Status As ServiceControllerStatus
            Get
                Using key As RegistryKey = Registry.LocalMachine.OpenSubKey(keyPath)
                    If key Is Nothing Then Return ServiceControllerStatus.Stopped
                    Return CType(key.GetValue("Status", ServiceControllerStatus.Stopped), ServiceControllerStatus)
                End Using
            End Get
        End Property

        ' Status is read from the store each time, so there is nothing to refresh.
        Public Sub Refresh()
        End Sub

        Public Sub Start()
            setStatus(ServiceControllerStatus.Running)
        End Sub

        Public Sub [Stop]()
            setStatus(ServiceControllerStatus.Stopped)
        End Sub

        Public Sub WaitForStatus(ByVal desiredStatus As ServiceControllerStatus)
            Do While Status <> desiredStatus
                Threading.Thread.Sleep(250)
            Loop
        End Sub

        Private Sub setStatus(ByVal value As ServiceControllerStatus)
            Using key As RegistryKey = Registry.LocalMachine.CreateSubKey(keyPath)
                key.SetValue("Status", CInt(value))
            End Using
        End Sub
    End Class

End Namespace
