' Checks whether the process holds the Administrator role, marks a WinForms button with the UAC
' shield, and relaunches the current executable either elevated or as-is. Each relaunch closes
' this instance only after the new process has started.
Imports System.Security.Principal
Imports System.Runtime.InteropServices
Imports System.Diagnostics
Imports System.Windows.Forms

Public Class UACSecurity
    <DllImport("user32", EntryPoint:="SendMessage")> _
    Public Shared Function SendMessage(ByVal hWnd As IntPtr, ByVal msg As UInteger, ByVal wParam As UInteger, ByVal lParam As UInteger) As UInteger

    End Function

    Friend Const BCM_FIRST As Short = &H1600S
    ''' <summary>
    ''' Evaluates to &amp;H1600 + &amp;HC = &amp;H160C; sent to a button it toggles the shield icon,
    ''' and the nonzero lParam in AddShieldToButton turns it on.
    ''' </summary>
    Friend Const BCM_SETSHIELD As Short = BCM_FIRST + &HC
    Public Shared Function IsAdmin() As Boolean

        Dim user As WindowsIdentity = WindowsIdentity.GetCurrent()

        Dim principal As WindowsPrincipal = New WindowsPrincipal(user)

        Return principal.IsInRole(WindowsBuiltInRole.Administrator)

    End Function

    Public Shared Sub AddShieldToButton(ByVal b As Button)

        ' The shield is drawn by the native button control, which renders it only when the button
        ' uses the system flat style.
        b.FlatStyle = FlatStyle.System

        UACSecurity.SendMessage(b.Handle, BCM_SETSHIELD, 0, &HFFFFFFFFUI)

    End Sub

    Public Shared Sub RestartElevated(Optional ByVal args As String = "")

        Dim startInfo As ProcessStartInfo = New ProcessStartInfo()

        startInfo.UseShellExecute = True

        startInfo.WorkingDirectory = Environment.CurrentDirectory

        startInfo.FileName = Application.ExecutablePath

        ' "runas" asks for elevation through the UAC prompt and needs UseShellExecute set to True.
        ' If the user declines, Process.Start throws Win32Exception, the method returns, and the
        ' current instance keeps running.
        startInfo.Verb = "runas"

        If args <> "" Then

            startInfo.Arguments = args

        End If

        Try

            Dim p As Process = Process.Start(startInfo)

        Catch ex As System.ComponentModel.Win32Exception

            Return

        End Try

        Application.Exit()

    End Sub


    Public Shared Sub Restart()

        Dim startInfo As ProcessStartInfo = New ProcessStartInfo()

        startInfo.UseShellExecute = True

        startInfo.WorkingDirectory = Environment.CurrentDirectory

        startInfo.FileName = Application.ExecutablePath


        Try

            Dim p As Process = Process.Start(startInfo)

        Catch ex As System.ComponentModel.Win32Exception

            Return

        End Try

        Application.Exit()

    End Sub

End Class
