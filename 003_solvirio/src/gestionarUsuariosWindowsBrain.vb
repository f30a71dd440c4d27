Imports System.ComponentModel
Imports System.DirectoryServices.AccountManagement

''' <summary>
''' Loads, creates and removes Windows accounts in a local or domain context. Results of user
''' loading come back through delegateObj, which must be set before getUsers is called.
''' </summary>
Public Class gestionarUsuariosWindowsBrain
    Property delegateObj As gestionarUsuariosWindowsBrainDelegate

    ''' <summary>
    ''' Returns at once. The user list, or an error message, arrives later through delegateObj when
    ''' the worker completes.
    ''' </summary>
    Sub getUsers(ByVal context As ContextType)
        Dim worker As New System.ComponentModel.BackgroundWorker
        AddHandler worker.DoWork, AddressOf getUsersBackgroundTask
        AddHandler worker.RunWorkerCompleted, AddressOf getUsersBackgroundTaskEnded
        worker.WorkerSupportsCancellation = True
        worker.RunWorkerAsync(context)
    End Sub

    Private Sub getUsersBackgroundTask(ByVal sender As BackgroundWorker, ByVal e As DoWorkEventArgs)
        Try
            Dim listOfUsers As New List(Of windowsUser)

            ' The argument is the ContextType that getUsers handed to RunWorkerAsync.
            Dim type As ContextType = CType(e.Argument, ContextType)
            Dim context As New PrincipalContext(type)
            Dim queryUser As New UserPrincipal(context)
            Dim searchUser As New PrincipalSearcher(queryUser)
            For Each Item In searchUser.FindAll
                ' Each search hit is looked up again by its SID. The cast relies on every hit
                ' being a user, which the UserPrincipal query filter provides.
                Dim userName As UserPrincipal = CType(Principal.FindByIdentity(Item.Context, Item.Sid.ToString()), UserPrincipal)
                Dim usuarioWindows As New windowsUser
                usuarioWindows.properties = userName
                listOfUsers.Add(usuarioWindows)
            Next

            e.Result = listOfUsers
        Catch ex As Exception
            ' A String result is how a failure reaches the completion handler.
            e.Result = ex.Message
            sender.CancelAsync()
        End Try


    End Sub

    Private Sub getUsersBackgroundTaskEnded(ByVal sender As BackgroundWorker, ByVal e As RunWorkerCompletedEventArgs)
        ' The failure is recognised by the type of the result; a result of any other type is
        ' passed on as the user list.
        If e.Cancelled = True OrElse TypeOf e.Result Is String Then
            delegateObj.didFailLoadingUsers(e.Result, Me)
        Else
            delegateObj.didFinishLoadingUsers(e.Result, Me)
        End If
    End Sub

    ''' <summary>
    ''' Does nothing if an account with this SAM name already exists; in that case isAdmin is not
    ''' applied either.
    ''' </summary>
    Sub createNewUser(ByVal userName As String, ByVal context As ContextType, ByVal isAdmin As Boolean)
        Dim contextoPrincipal As New PrincipalContext(context)
        Dim usuarioPrincipal As UserPrincipal
        usuarioPrincipal = UserPrincipal.FindByIdentity(contextoPrincipal, IdentityType.SamAccountName, userName)

        'Si el usuario no existe...
        If usuarioPrincipal Is Nothing Then
            ' Each account starts with a random password of its own, which no one knows until it is
            ' set with the change-password item.
            Dim aleatorio(17) As Byte
            Using generador As New Security.Cryptography.RNGCryptoServiceProvider
                generador.GetBytes(aleatorio)
            End Using
            usuarioPrincipal = New UserPrincipal(contextoPrincipal, userName, Convert.ToBase64String(aleatorio) & "0Aa", True)
            usuarioPrincipal.UserCannotChangePassword = False
            usuarioPrincipal.PasswordNeverExpires = False
            ' The account must be saved before ExpirePasswordNow, which works only on a stored
            ' principal. Expiring it makes the user choose a new password at first logon.
            usuarioPrincipal.Save()
            usuarioPrincipal.ExpirePasswordNow()

            If isAdmin = True Then
                Dim newUserLocal As New windowsUser
                newUserLocal.properties = usuarioPrincipal
                newUserLocal(If(context = ContextType.Domain, solvirio.context.domain, solvirio.context.local)) = isAdmin
            End If
        End If

    End Sub

    ''' <summary>
    ''' An unknown SID is ignored without error.
    ''' </summary>
    Sub removeUser(ByVal sid As String, ByVal context As ContextType)
        Dim ContextoPrincipal As New PrincipalContext(context)
        Dim usuario As UserPrincipal
        usuario = UserPrincipal.FindByIdentity(ContextoPrincipal, IdentityType.Sid, sid)

        'Si el usuario existe...
        If Not usuario Is Nothing Then
            usuario.Delete()
        End If

    End Sub

    ''' <summary>
    ''' Builds the Domain Admins group SID from the domain's own SID and checks it against the
    ''' groups in the given identity's token. GetDomain throws when the domain cannot be reached, so
    ''' check computerIsConnectedToADomain first.
    ''' </summary>
    Function IsDomainAdmin(ByVal identity As Security.Principal.WindowsIdentity) As Boolean

        Dim domain As System.DirectoryServices.ActiveDirectory.Domain =
    System.DirectoryServices.ActiveDirectory.Domain.GetDomain(New System.DirectoryServices.ActiveDirectory.DirectoryContext(System.DirectoryServices.ActiveDirectory.DirectoryContextType.Domain, getDomainName))

        Using groupEntry As System.DirectoryServices.DirectoryEntry = domain.GetDirectoryEntry
            Dim groupAdminSid As Security.Principal.SecurityIdentifier
            Dim groupAdminSidByteArray As Byte() = DirectCast(groupEntry.Properties("objectSid").Value, Byte())
            Dim groupAdminSidSI As New Security.Principal.SecurityIdentifier(groupAdminSidByteArray, 0)
            groupAdminSid = New Security.Principal.SecurityIdentifier(Security.Principal.WellKnownSidType.AccountDomainAdminsSid, groupAdminSidSI)

            Dim principalUsuario As New Security.Principal.WindowsPrincipal(identity)
            Dim resultadoIsDomainAdmin As Boolean = principalUsuario.IsInRole(groupAdminSid)

            Return resultadoIsDomainAdmin
        End Using

    End Function

    Private Function getDomainName() As String
        Dim properties As System.Net.NetworkInformation.IPGlobalProperties = System.Net.NetworkInformation.IPGlobalProperties.GetIPGlobalProperties
        Return properties.DomainName
    End Function

    ''' <summary>
    ''' Any exception, including the one thrown when the computer is not joined to a domain, is
    ''' reported as False.
    ''' </summary>
    Function computerIsConnectedToADomain() As Boolean
        Try
            Dim currentDomain As System.DirectoryServices.ActiveDirectory.Domain = System.DirectoryServices.ActiveDirectory.Domain.GetComputerDomain
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

End Class
