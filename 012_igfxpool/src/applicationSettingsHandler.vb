Imports System.Security.AccessControl
''' <summary>
''' Keeps one value per file, SETTINGS_FOLDER &amp; key &amp; ".txt", as serializer text. A missing, empty
''' or unreadable file reads as Nothing.
''' </summary>
Public Class applicationSettingsHandler
    Public ReadOnly SETTINGS_FOLDER As String

    Public Sub New(ByVal folder As String)
        SETTINGS_FOLDER = folder
        If Not Directory.Exists(folder) Then
            Directory.CreateDirectory(folder)
        End If
    End Sub

    Public Shared Function defaultInCommonApplicationData() As applicationSettingsHandler
        Return New applicationSettingsHandler(Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "solvirio") & Path.DirectorySeparatorChar)
    End Function

    Public Function getValue(ByVal key As String) As Object
        Try
            Dim texto = File.ReadAllText(SETTINGS_FOLDER & key & ".txt")
            If texto = "" Then
                Return Nothing
            End If
            Return serializer.stringToObject(texto)
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    Public Sub setValue(ByVal key As String, ByVal value As Object)
        File.WriteAllText(SETTINGS_FOLDER & key & ".txt", serializer.objectToString(value))
    End Sub

    ''' <summary>Gives the Users group modify rights on the settings folder (Windows ACL).</summary>
    Public Sub allowWriteToAllUsers()
        Try
            Dim seguridad = Directory.GetAccessControl(SETTINGS_FOLDER)
            seguridad.AddAccessRule(New FileSystemAccessRule(New Security.Principal.SecurityIdentifier(Security.Principal.WellKnownSidType.BuiltinUsersSid, Nothing), FileSystemRights.Modify, InheritanceFlags.ContainerInherit Or InheritanceFlags.ObjectInherit, PropagationFlags.None, AccessControlType.Allow))
            Directory.SetAccessControl(SETTINGS_FOLDER, seguridad)
        Catch ex As Exception
            log.Anotacion(ex)
        End Try
    End Sub
End Class
