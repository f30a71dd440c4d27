''' <summary>
''' Returns the licensed names with the ignored ones removed, and can also return only the ignored
''' names. The names are computers when the licence is per computer and users otherwise.
''' </summary>
Public Class gestionarLicenciaBrain
    Function getListOfLicencedPCsOrUsers() As List(Of String)
        Dim retorno As List(Of String)
        Dim licence As fenviRia.licenceInfoInDB = fenviRia.remoteSettings.licenceInfo()
        If licence.isPerComputer() = True Then
            retorno = fenviRia.remoteSettings.listOfComputers
            ' Each ignored name is removed only once, because List.Remove drops just the first
            ' match: {A, B, A} with A ignored gives {B, A}.
            For Each pc As String In fenviRia.remoteSettings.listOfIgnoredComputers()
                If retorno.Contains(pc) Then
                    retorno.Remove(pc)
                End If
            Next

        Else
            retorno = fenviRia.remoteSettings.listOfUsers
            For Each pc As String In fenviRia.remoteSettings.listOfIgnoredUsers()
                If retorno.Contains(pc) Then
                    retorno.Remove(pc)
                End If
            Next
        End If
        Return retorno

    End Function

    Function getListOfIgnoredPCsOrUsers() As List(Of String)
        Dim licence As fenviRia.licenceInfoInDB = fenviRia.remoteSettings.licenceInfo()

        If licence.isPerComputer() = True Then
            Return fenviRia.remoteSettings.listOfIgnoredComputers
        End If
        Return fenviRia.remoteSettings.listOfIgnoredUsers

    End Function
End Class
