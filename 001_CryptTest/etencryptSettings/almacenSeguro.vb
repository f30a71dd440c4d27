''' <summary>A secure store: a folder whose new files the ETEncryptService encrypts with its password.</summary>
<Serializable()>
Public Class almacenSeguro
    Enum encryptMode
        Online
        NoOnline
    End Enum

    Public Property ruta As String
    Public Property contraseña As String
    Public Property modo As encryptMode

    Public Sub New(ruta As String, contraseña As String, modo As encryptMode)
        Me.ruta = ruta
        Me.contraseña = contraseña
        Me.modo = modo
    End Sub

    ''' <summary>A store is listed when one with the same folder is.</summary>
    Public Function isIncludedInList(lista As List(Of almacenSeguro)) As Boolean
        Return lista.Exists(Function(a) a.ruta = ruta)
    End Function
End Class

''' <summary>An Outlook contact with the password assigned to it for sending files.</summary>
<Serializable()>
Public Class agendaOutlookContact
    Public Property nombre As String
    Public Property mail As String
    Public Property password As String

    Public Sub New(nombre As String, mail As String, password As String)
        Me.nombre = nombre
        Me.mail = mail
        Me.password = password
    End Sub
End Class

''' <summary>The Lleida.net SMS account of the user.</summary>
<Serializable()>
Public Class lleidanetSMSLoginInfo
    Public Property usuario As String
    Public Property contraseña As String

    Public Sub New(usuario As String, contraseña As String)
        Me.usuario = usuario
        Me.contraseña = contraseña
    End Sub
End Class

''' <summary>Appends a dated line to log.txt in the settings folder. Never throws.</summary>
Public Class log
    Public Shared Sub Anotacion(ByVal o As Object)
        Try
            File.AppendAllText(localSettings.settings.SETTINGS_FOLDER & "log.txt", Now.ToString("yyyy-MM-dd HH:mm:ss") & " " & Convert.ToString(o) & Environment.NewLine)
        Catch
        End Try
    End Sub
End Class
