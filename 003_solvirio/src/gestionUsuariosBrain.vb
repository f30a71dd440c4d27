' Wraps the shared default DAL connection for managing public users and their per-application
' permissions. Each call goes straight to the DAL and returns its result.
Imports DAL
Imports DAL.DAL
Imports fenviRia

Public Class gestionUsuariosBrain
    Private WithEvents connection As DAL.DAL = DAL.DAL.defaultConnection

    Function getListOfUsers() As List(Of publicUser)
        Return connection.getListOfPublicUsers(Nothing)
    End Function

    Function addUser(user As publicUser) As Boolean
        Return connection.AddPublicUser(user)
    End Function
    Function removeUser(user As publicUser) As Boolean
        Return connection.RemovePublicUser(user.id)
    End Function

    Function getPublicuserPermissionForApplication(userId As Integer, applicationId As Integer) As DAL.DAL.applicationPermissionForUser
        Return connection.getPublicuserPermissionForApplication(userId, applicationId)
    End Function

    Function addPublicuserPermissionForApplication(userId As Integer, applicationId As Integer, permission As DAL.DAL.applicationPermissionForUser) As Boolean

        ' Choosing userDecides first resets the accessAttempts count stored for this computer
        ' under the key userId-applicationId (user 5 and application 12 give "5-12"). The
        ' permission is then saved, with applicationId passed before userId.
        If permission = applicationPermissionForUser.userDecides Then
            remoteSettings.accessAttempts(My.Computer.Name, userId & "-" & applicationId) = 0
        End If

        Return connection.addPermissionToPublicUser(applicationId, userId, permission)
    End Function

End Class
