' Reads and writes values under HKEY_LOCAL_MACHINE and HKEY_CLASSES_ROOT through two classes with
' the same shape. Each read opens the key read-only and returns its value as a String. Each write
' first creates every missing segment of the path, then reopens the full path writable to set the
' value. Exceptions are passed to solvirioSettings.log.Anotacion instead of being thrown, so
' callers get "" or Nothing back rather than an error.
Imports Microsoft.Win32

Namespace RegistryClass
Public Class HKLM

    ''' <summary>
    ''' Returns "" when the key itself is missing, but Nothing when the key exists and the value
    ''' does not, or when an exception was logged. A Using block over Nothing is allowed in VB, so
    ''' the null check can sit inside it.
    ''' </summary>
    Shared Function read(ByVal registryPath As String, ByVal entry As String) As String
        Dim registryKey As String = Nothing

        Try
            Dim key As RegistryKey = Registry.LocalMachine.OpenSubKey(registryPath, False)
            Using (key)
                If (key Is Nothing) Then
                    registryKey = ""
                    Return registryKey
                End If

                registryKey = key.GetValue(entry)
                Return registryKey
            End Using
        Catch ex As Exception
            solvirioSettings.log.Anotacion(ex)
        End Try

        Return registryKey
    End Function

    ''' <summary>
    ''' Creates the path one segment at a time, each under the path built so far. E.g.
    ''' "SOFTWARE\A\B" creates SOFTWARE, then SOFTWARE\A, then SOFTWARE\A\B, keeping keys that
    ''' already exist. The value keeps its kind: a String is stored as REG_SZ, an Integer as
    ''' REG_DWORD. Failures such as denied write access are logged, not thrown.
    ''' </summary>
    Shared Sub write(ByVal registryPath As String, ByVal entry As String, ByVal value As Object)
        Try
            Dim nodos = registryPath.Split("\")
            Dim root = ""

            For Each nodo In nodos
                Dim PrimaryKey As RegistryKey = Registry.LocalMachine.OpenSubKey(root, True)
                Using (PrimaryKey)
                    Using (PrimaryKey.CreateSubKey(nodo))
                    End Using
                End Using
                ' The prefix keeps a trailing backslash, so for "SOFTWARE\A" the first pass
                ' creates "SOFTWARE" under the root and the second opens "SOFTWARE\" and creates
                ' "A" under it.
                root &= nodo & "\"
            Next

            Dim key As RegistryKey = Registry.LocalMachine.OpenSubKey(registryPath, True)
            Using (key)
                key.SetValue(entry, value)
            End Using
        Catch ex As Exception
            solvirioSettings.log.Anotacion(ex)
        End Try
    End Sub
End Class

Public Class HKCR

    Shared Function read(ByVal registryPath As String, ByVal entry As String) As String
        Dim registryKey As String = Nothing

        Try
            Dim key As RegistryKey = Registry.ClassesRoot.OpenSubKey(registryPath, False)
            Using (key)
                If (key Is Nothing) Then
                    registryKey = ""
                    Return registryKey
                End If

                registryKey = key.GetValue(entry)
                Return registryKey
            End Using
        Catch ex As Exception
            solvirioSettings.log.Anotacion(ex)
        End Try

        Return registryKey
    End Function

    ''' <summary>
    ''' Builds the path with the same steps as HKLM.write, but the value parameter is a String, so
    ''' values written here are always stored as REG_SZ.
    ''' </summary>
    Shared Sub write(ByVal registryPath As String, ByVal entry As String, ByVal value As String)
        Try
            Dim nodos = registryPath.Split("\")
            Dim root = ""

            For Each nodo In nodos
                Dim PrimaryKey As RegistryKey = Registry.ClassesRoot.OpenSubKey(root, True)
                Using (PrimaryKey)
                    Using (PrimaryKey.CreateSubKey(nodo))
                    End Using
                End Using
                root &= nodo & "\"
            Next

            Dim key As RegistryKey = Registry.ClassesRoot.OpenSubKey(registryPath, True)
            Using (key)
                key.SetValue(entry, value)
            End Using
        Catch ex As Exception
            solvirioSettings.log.Anotacion(ex)
        End Try
    End Sub

    Shared Sub removeKeyAndSubkeys(ByVal registryPath As String)
        Try
            ' DeleteSubKeyTree removes the key together with all its descendants; a key that does
            ' not exist raises an exception, which is logged like any other failure.
            Registry.ClassesRoot.DeleteSubKeyTree(registryPath)
        Catch ex As Exception
            solvirioSettings.log.Anotacion(ex)
        End Try

    End Sub
End Class
End Namespace
