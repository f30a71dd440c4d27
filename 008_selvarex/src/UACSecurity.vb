Imports System.Security.Principal
Imports System.Runtime.InteropServices
Imports System.ComponentModel
Imports System.Diagnostics

Public Class UACSecurity

    ''' <summary>
    ''' Needed to get UAC Shield icon on buttons
    ''' </summary>
    Friend Const BCM_FIRST As Int16 = &H1600
    ''' <summary>
    ''' &amp;H1600 + &amp;HC = &amp;H160C. With this message a nonzero lParam shows the shield and
    ''' zero removes it.
    ''' </summary>
    Friend Const BCM_SETSHIELD As Int16 = (BCM_FIRST + &HC)

    ''' <summary>
    ''' Sends a message to an associated Handle.
    ''' </summary>
    Declare Function SendMessage Lib "user32" Alias "SendMessage" (ByVal hWnd As IntPtr, ByVal msg As UInt32, ByVal wParam As UInt32, ByVal lParam As UInt32) As UInt32

    ''' <summary>
    ''' Checks whether User is run with elevated privileges.
    ''' </summary>
    ''' <returns>True if user has administrative privileges, false otherwise.</returns>
    Public Shared Function IsAdmin() As Boolean

        'Get the current user's identity
        Dim user As WindowsIdentity = WindowsIdentity.GetCurrent

        'Creates a WindowsPrincipal instance for the current user
        Dim currentPrincipal As New WindowsPrincipal(user)

        ' Under UAC a filtered administrator token is not reported in this role, so this stays
        ' False until the process runs elevated.
        Return currentPrincipal.IsInRole(WindowsBuiltInRole.Administrator)

    End Function

    ''' <summary>
    ''' Adds a UAC Shield on the button passes as parameter.
    ''' </summary>
    ''' <param name="b">Button to add the Shield on.</param>
    Public Shared Sub AddShieldToButton(ByVal b As Button)

        ' Make the button use the system's flat style (the shield
        ' only appears when it is set to FlatStyle.System)
        b.FlatStyle = FlatStyle.System

        ' Get the shield icon on the button
        SendMessage(b.Handle, BCM_SETSHIELD, 0, &HFFFFFFFFL)
    End Sub

    Public Shared Sub RestartElevated()

        Dim startInfo As New ProcessStartInfo
        ' The runas verb is only honoured when starting through the shell, so this must stay True.
        startInfo.UseShellExecute = True
        startInfo.WorkingDirectory = Environment.CurrentDirectory
        startInfo.FileName = Application.ExecutablePath

        'Indicates that the process should be started with administrator permissions.
        startInfo.Verb = "runas"
        ' A Win32Exception, such as a declined elevation prompt, leaves this instance running.
        ' Application.Exit is reached only after the new process has started.
        Try
            Dim p As Process = Process.Start(startInfo)
        Catch ex As Win32Exception
            'User clicked cancel in dialog requesting to start program as administrator
            Exit Sub
        End Try
        Application.Exit()
    End Sub

    Public Shared Sub Restart()

        Dim startInfo As New ProcessStartInfo
        startInfo.UseShellExecute = True
        startInfo.WorkingDirectory = Environment.CurrentDirectory
        startInfo.FileName = Application.ExecutablePath
        Try
            Dim p As Process = Process.Start(startInfo)
        Catch ex As Win32Exception
            'The program could not be started again
            Exit Sub
        End Try
        Application.Exit()
    End Sub

End Class
