' Reads and writes the ignored-applications setting for one PC through remoteSettings, always
' under PCName paired with "Everyone". Each change method fetches the current list, edits it and
' writes the whole list back. It then sets necesitaReinicioServicio to True, so every add or
' remove raises that flag even when the list did not change.
Imports fenviRia

Public Class aplicacionesIgnoradasBrain
    Property PCName As String
    Sub New(ByVal pc As String)
        PCName = pc
    End Sub

    Function getIgnoredApps() As List(Of String)
        Return remoteSettings.ignoredApplications(PCName, "Everyone")
    End Function

    Sub addIgnoredApp(appExecutableNameIncludingDotExe As String)
        Dim listaActual As List(Of String) = remoteSettings.ignoredApplications(PCName, "Everyone")
        ' List Contains compares strings by exact, case-sensitive match, so "App.exe" and
        ' "app.exe" would both be kept.
        If Not listaActual.Contains(appExecutableNameIncludingDotExe) Then
            listaActual.Add(appExecutableNameIncludingDotExe)
        End If
        remoteSettings.ignoredApplications(PCName, "Everyone") = listaActual
        remoteSettings.necesitaReinicioServicio(PCName, "Everyone") = True
    End Sub

    Sub addIgnoredApps(appExecutableNamesIncludingDotExe() As String)
        Dim listaActual As List(Of String) = remoteSettings.ignoredApplications(PCName, "Everyone")
        ' Names repeated within the array are added once, because each added name is already in
        ' listaActual when later entries are checked.
        For Each app As String In appExecutableNamesIncludingDotExe
            If Not listaActual.Contains(app) Then
                listaActual.Add(app)
            End If
        Next
        remoteSettings.ignoredApplications(PCName, "Everyone") = listaActual
        remoteSettings.necesitaReinicioServicio(PCName, "Everyone") = True

    End Sub

    Sub removeIgnoredApp(appExecutableNameIncludingDotExe As String)
        Dim listaActual As List(Of String) = remoteSettings.ignoredApplications(PCName, "Everyone")
        If listaActual.Contains(appExecutableNameIncludingDotExe) Then
            listaActual.Remove(appExecutableNameIncludingDotExe)
        End If

        remoteSettings.ignoredApplications(PCName, "Everyone") = listaActual
        remoteSettings.necesitaReinicioServicio(PCName, "Everyone") = True

    End Sub


End Class
