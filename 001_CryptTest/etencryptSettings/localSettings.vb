''' <summary>
''' ET-Encrypt's machine settings, one value per file in CommonApplicationData\etencrypt\ (read by
''' Encrypt2.exe and by the ETEncryptService).
''' </summary>
Public Class localSettings
    Friend Shared settings As New applicationSettingsHandler(Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "etencrypt") & Path.DirectorySeparatorChar)

    Enum etencryptSoftwareMode
        None
        personal
        corporate
    End Enum

    ''' <summary>Removes the machine settings; the installation mode stays.</summary>
    Public Shared Sub deleteAllSettings()
        For Each f In Directory.GetFiles(settings.SETTINGS_FOLDER)
            If Not f.EndsWith("programMode.txt") Then File.Delete(f)
        Next
    End Sub

    Public Shared Sub allowWriteToAllUsersInlocalSettingsFolder()
        settings.allowWriteToAllUsers()
    End Sub

    ''' <summary>Written by the installer; a missing value means the retail (personal) edition.</summary>
    Public Shared ReadOnly Property programMode As etencryptSoftwareMode
        Get
            Dim deline = settings.getValue("programMode")
            If deline Is Nothing Then Return etencryptSoftwareMode.personal
            Return deline
        End Get
    End Property

    Public Shared Property rutaPrograma As String
        Get
            Dim result As String = settings.getValue("rutaPrograma")
            If result Is Nothing Then result = AppDomain.CurrentDomain.BaseDirectory
            If Not result.EndsWith(Path.DirectorySeparatorChar) Then result &= Path.DirectorySeparatorChar
            Return result
        End Get
        Set(value As String)
            settings.setValue("rutaPrograma", value)
        End Set
    End Property

    Public Shared Property lastProgramVersion As Version
        Get
            Dim result As Version = settings.getValue("lastProgramVersion")
            If result Is Nothing Then result = New Version(1, 0, 0, 0)
            Return result
        End Get
        Set(value As Version)
            settings.setValue("lastProgramVersion", value)
        End Set
    End Property

    Public Shared Property cifradoAntiguo As Boolean
        Get
            Dim result = settings.getValue("cifradoAntiguo")
            Return result IsNot Nothing AndAlso CBool(result)
        End Get
        Set(value As Boolean)
            settings.setValue("cifradoAntiguo", value)
        End Set
    End Property

    ''' <summary>A new list when none is stored; changes persist only when assigned back.</summary>
    Public Shared Property almacenesSeguros As List(Of almacenSeguro)
        Get
            Dim result As List(Of almacenSeguro) = settings.getValue("almacenesSeguros")
            If result Is Nothing Then Return New List(Of almacenSeguro)
            Return result
        End Get
        Set(value As List(Of almacenSeguro))
            settings.setValue("almacenesSeguros", value)
        End Set
    End Property

    ''' <summary>Tells the ETEncryptService to reload the secure stores.</summary>
    Public Shared Property necesitaReinicioServicio As Boolean
        Get
            Dim result = settings.getValue("necesitaReinicioServicio")
            Return result IsNot Nothing AndAlso CBool(result)
        End Get
        Set(value As Boolean)
            settings.setValue("necesitaReinicioServicio", value)
        End Set
    End Property
End Class
