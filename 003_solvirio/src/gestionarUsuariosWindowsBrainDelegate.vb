''' <summary>
''' Callbacks that receive the loaded windowsUser list or a failure message, each with the
''' gestionarUsuariosWindowsBrain sender.
''' </summary>
Public Interface gestionarUsuariosWindowsBrainDelegate
    Sub didFinishLoadingUsers(ByVal users As List(Of windowsUser), ByVal sender As gestionarUsuariosWindowsBrain)
    Sub didFailLoadingUsers(ByVal message As String, ByVal sender As gestionarUsuariosWindowsBrain)
End Interface
