''' <summary>
''' Per-user settings of ET-Encrypt, kept in CommonApplicationData\etencrypt\users\&lt;user&gt;\.
''' </summary>
Public Class userSettings
    Shared settings As New applicationSettingsHandler(localSettings.settings.SETTINGS_FOLDER & "users" & Path.DirectorySeparatorChar & Environment.UserName & Path.DirectorySeparatorChar)

    Public Shared Sub deleteAllSettings()
        For Each f In Directory.GetFiles(settings.SETTINGS_FOLDER)
            File.Delete(f)
        Next
    End Sub

    Public Shared Property prepareOnline As Boolean
        Get
            Dim result = settings.getValue("prepareOnline")
            Return result IsNot Nothing AndAlso CBool(result)
        End Get
        Set(value As Boolean)
            settings.setValue("prepareOnline", value)
        End Set
    End Property

    Public Shared Property deleteOriginal As Boolean
        Get
            Dim result = settings.getValue("deleteOriginal")
            Return result IsNot Nothing AndAlso CBool(result)
        End Get
        Set(value As Boolean)
            settings.setValue("deleteOriginal", value)
        End Set
    End Property

    Public Shared Property outlookContacts As List(Of agendaOutlookContact)
        Get
            Dim result As List(Of agendaOutlookContact) = settings.getValue("outlookContacts")
            If result Is Nothing Then Return New List(Of agendaOutlookContact)
            Return result
        End Get
        Set(value As List(Of agendaOutlookContact))
            settings.setValue("outlookContacts", value)
        End Set
    End Property

    Public Shared Property lleidaNetSMSLogin As lleidanetSMSLoginInfo
        Get
            Dim result As lleidanetSMSLoginInfo = settings.getValue("lleidaNetSMSLogin")
            If result Is Nothing Then Return New lleidanetSMSLoginInfo("", "")
            Return result
        End Get
        Set(value As lleidanetSMSLoginInfo)
            settings.setValue("lleidaNetSMSLogin", value)
        End Set
    End Property
End Class
