Imports System.ComponentModel
Imports System.Runtime.InteropServices
Imports System.Runtime.ConstrainedExecution
Imports System.Security
Imports System.Security.Permissions
Imports System.Security.Principal
Imports solvirioSettings

''' <summary>
''' The token handle and impersonation context are Shared, so only one impersonation exists across
''' all instances. Call Undo before the next Impersonate, or the earlier handle is overwritten.
''' </summary>
Public Class ImpersonateUser
    <DllImport("advapi32.dll", SetLastError:=True)>
    Public Shared Function LogonUser(ByVal lpszUsername As String, ByVal lpszDomain As String, ByVal lpszPassword As String, ByVal dwLogonType As Integer, ByVal dwLogonProvider As Integer, ByRef phToken As IntPtr) As Boolean
    End Function

    <DllImport("kernel32.dll", CharSet:=CharSet.Auto)>
    Public Shared Function CloseHandle(ByVal handle As IntPtr) As Boolean
    End Function

    Private Shared tokenHandle As IntPtr
    Private Shared impersonatedUser As WindowsImpersonationContext

    <PermissionSet(SecurityAction.Demand, Name:="FullTrust")>
    Public Function Impersonate(ByVal domainName As String, ByVal userName As String, ByVal password As String) As Boolean
        Try
            Dim tempWindowsIdentity As WindowsIdentity
            tokenHandle = IntPtr.Zero
            ' 2 is an interactive logon and 0 the default logon provider.
            Dim returnValue As Boolean = LogonUser(userName, domainName, password, 2, 0, tokenHandle)
            Dim ret As Integer
            If False = returnValue Then
                ret = System.Runtime.InteropServices.Marshal.GetLastWin32Error()
                Throw New System.ComponentModel.Win32Exception(ret)
            End If
            tempWindowsIdentity = New WindowsIdentity(tokenHandle)
            impersonatedUser = tempWindowsIdentity.Impersonate()

            Return True
        Catch ex As Exception
            log.Anotacion(ex)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Call only after Impersonate returned True; otherwise impersonatedUser is Nothing and this
    ''' throws.
    ''' </summary>
    Public Sub Undo()
        impersonatedUser.Undo()
        If tokenHandle <> IntPtr.Zero Then CloseHandle(tokenHandle)
    End Sub

End Class
