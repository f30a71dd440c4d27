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
            Dim deline = settings.getValue("prepareOnline")
            Return deline IsNot Nothing AndAlso CBool(deline)
        End Get
        Set(value As Boolean)
            settings.setValue("prepareOnline", value)
        End Set
    End Property

    Public Shared Property deleteOriginal As Boolean
        Get
            Dim deline = settings.getValue("deleteOriginal")
            Return deline IsNot Nothing AndAlso CBool(deline)
        End Get
        Set(value As Boolean)
            settings.setValue("deleteOriginal", value)
        End Set
    End Property

    Public Shared Property outlookContacts As List(Of agendaOutlookContact)
        Get
            Dim deline As List(Of agendaOutlookContact) = settings.getValue("outlookContacts")
            If deline Is Nothing Then Return New List(Of agendaOutlookContact)
            Return deline
        End Get
        Set(value As List(Of agendaOutlookContact))
            settings.setValue("outlookContacts", value)
        End Set
    End Property

    Public Shared Property lleidaNetSMSLogin As lleidanetSMSLoginInfo
        Get
            Dim deline As lleidanetSMSLoginInfo = settings.getValue("lleidaNetSMSLogin")
            If deline Is Nothing Then Return New lleidanetSMSLoginInfo("", "")
            Return deline
        End Get
        Set(value As lleidanetSMSLoginInfo)
            settings.setValue("lleidaNetSMSLogin", value)
        End Set
    End Property
End Class
