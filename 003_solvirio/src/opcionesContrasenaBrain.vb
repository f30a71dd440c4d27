Imports fenviRia

Public Class opcionesContrasenaBrain
    Property pcname As String

    Sub New(ByVal ppcname As String)
        pcname = ppcname
    End Sub

    Function getCurrentLocalSettings() As fenviRia.opcionesContrasenaOptions
        Return remoteSettings.passwordAccountLocalOptions(pcname)
    End Function

    ''' <summary>
    ''' Sets both change flags on the object passed in, even when no value differs, and then stores
    ''' it for this computer.
    ''' </summary>
    Sub setCurrentLocalSettings(ByVal opc As fenviRia.opcionesContrasenaOptions)
        opc.hayCambios = True
        opc.hayCambiosParaHelper = True

        remoteSettings.passwordAccountLocalOptions(pcname) = opc
    End Sub

    Function getCurrentDomainSettings() As fenviRia.opcionesContrasenaOptions
        Return remoteSettings.passwordAccountDomainOptions
    End Function

    ''' <summary>
    ''' Domain settings are not per computer, so pcname plays no part here.
    ''' </summary>
    Sub setCurrentDomainSettings(ByVal opc As fenviRia.opcionesContrasenaOptions)
        opc.hayCambios = True
        opc.hayCambiosParaHelper = True

        remoteSettings.passwordAccountDomainOptions = opc
    End Sub

End Class
