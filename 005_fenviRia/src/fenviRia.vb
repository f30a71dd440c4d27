' Converts objects to Base64 text and back with BinaryFormatter, limiting which types
' deserialization may create, and uses that to store per-machine, per-user settings through a DAL
' connection. remoteApplicationSettingsHandler runs a value through objectToString before handing
' it to the DAL, and runs stored text back through stringToObject, whose binder throws a
' SerializationException for any type outside its list. The file also holds a lazily created
' resource lookup and the application settings class. That class's single shared instance is
' synchronized and, in Windows Forms builds, saved on shutdown.
Imports System.Runtime.Serialization
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.IO
Imports System.Web
Imports solvirioSettings

Public Class serializer

    ''' <summary>
    ''' The result is the Base64 form of the whole BinaryFormatter stream, so passing it to
    ''' stringToObject rebuilds the object graph. Every object in the graph must be serializable, or
    ''' Serialize throws.
    ''' </summary>
    Public Shared Function objectToString(ByVal value As Object) As String
        Dim formateador As New BinaryFormatter()
        Using flujo As New MemoryStream()

            If value.GetType.Name = "String" AndAlso value = Nothing Then
                value = ""
            End If

            formateador.Serialize(flujo, value)
            Dim matrizBytes As Byte() = flujo.ToArray()
            Dim salida As String = Convert.ToBase64String(matrizBytes)
            Return salida
        End Using
    End Function
    Public Shared Function stringToObject(ByVal value As String) As Object
        ' Invalid Base64 throws a FormatException here. An empty string decodes to zero bytes,
        ' which makes Deserialize throw later, so callers screen out empty text first.
        Dim matrizBytesSalida As Byte() = Convert.FromBase64String(value)
        Dim flujo As New System.IO.MemoryStream()

        flujo.Write(matrizBytesSalida, 0, matrizBytesSalida.Length)
        Dim formateador As New BinaryFormatter()
        ' With this binder set, each type named in the stream passes through
        ' enlazadorTipos.BindToType before any instance of it is created.
        formateador.Binder = New enlazadorTipos()
        Using flujo
            ' Writing the bytes left the position at the end of the stream, so it must be rewound,
            ' or Deserialize would find no data.
            flujo.Position = 0
            Dim objetoSerializado As Object = formateador.Deserialize(flujo)
            Return objetoSerializado
        End Using
    End Function

    Private Class enlazadorTipos
        Inherits SerializationBinder

        Public Overrides Function BindToType(ByVal assemblyName As String, ByVal typeName As String) As Type
            ' Tries the exact assembly-qualified name first. If that does not resolve, it retries
            ' with only the simple assembly name, dropping version, culture and key, so data
            ' written by another build of the same assembly still binds.
            Dim tipo As Type = Type.GetType(typeName & ", " & assemblyName, False)
            If tipo Is Nothing Then
                tipo = Type.GetType(typeName & ", " & New System.Reflection.AssemblyName(assemblyName).Name, False)
            End If
            ' An unresolved type and a disallowed type both throw, which aborts the whole
            ' Deserialize call rather than skipping the object.
            If tipo Is Nothing OrElse Not tipoPermitido(tipo) Then
                Throw New SerializationException("Tipo no permitido: " & typeName)
            End If
            Return tipo
        End Function

        ''' <summary>
        ''' Allowed types are primitives, enums, String, Decimal, Date, TimeSpan, Guid, arrays and
        ''' List or Nullable of allowed types, Version and OperatingSystem, and any type from this library's,
        ''' DAL's or solvirioSettings' assembly.
        ''' </summary>
        Private Shared Function tipoPermitido(ByVal tipo As Type) As Boolean
            ' Arrays and generic types recurse into their element and argument types, so nesting
            ' is checked at any depth. For example, List(Of Integer()) passes the List test, then
            ' Integer() recurses to Integer, which is primitive, giving True. Dictionary(Of
            ' String, String) fails at the definition test.
            If tipo.IsArray Then
                Return tipoPermitido(tipo.GetElementType())
            End If
            If tipo.IsGenericType Then
                Dim definicion As Type = tipo.GetGenericTypeDefinition()
                If definicion IsNot GetType(List(Of )) AndAlso definicion IsNot GetType(Nullable(Of )) Then
                    Return False
                End If
                For Each argumento As Type In tipo.GetGenericArguments()
                    If Not tipoPermitido(argumento) Then
                        Return False
                    End If
                Next
                Return True
            End If
            If tipo.IsPrimitive OrElse tipo.IsEnum Then
                Return True
            End If
            If tipo Is GetType(String) OrElse tipo Is GetType(Decimal) OrElse tipo Is GetType(Date) _
                OrElse tipo Is GetType(TimeSpan) OrElse tipo Is GetType(Guid) _
                OrElse tipo Is GetType(Version) OrElse tipo Is GetType(OperatingSystem) Then
                Return True
            End If
            ' This is the last fallback: a type such as DAL.aplicacion, used by the procesos
            ' lists, is accepted only because of the assembly it comes from.
            Return tipo.Assembly Is GetType(serializer).Assembly OrElse tipo.Assembly Is GetType(DAL.aplicacion).Assembly _
                OrElse tipo.Assembly Is GetType(solvirioSettings.localSettings).Assembly
        End Function
    End Class

End Class

Public Class remoteApplicationSettingsHandler 'OK!
    ''' <summary>
    ''' Taken once in the constructor from DAL.DAL.defaultConnection and reused for every read and
    ''' write of this instance.
    ''' </summary>
    Dim connection As DAL.DAL

    Public Sub New()

        Me.connection = DAL.DAL.defaultConnection

    End Sub

    ''' <summary>
    ''' Returns Nothing in three cases: the stored text is empty or Nothing, deserialization fails,
    ''' or the DAL call fails. Failures are logged with the key name, message and stack trace, so
    ''' callers get the same Nothing for a missing value and a broken one, and must cast the result
    ''' themselves.
    ''' </summary>
    Public Function getValue(ByVal valueKey As DAL.DAL.userConfigValue, ByVal equipo As String, ByVal usuario As String) As Object
        Try
            Dim valor As String = connection.getUserConfigValue(valueKey, equipo, usuario)
            ' VB string equality treats Nothing as "", so this one test covers both. It keeps
            ' empty text away from stringToObject, where zero bytes would make Deserialize throw.
            If valor = "" Then
                Return Nothing
            End If
            Return serializer.stringToObject(valor)
        Catch ex As Exception
            log.Anotacion(valueKey.ToString & ex.Message & vbCrLf & ex.StackTrace)
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' Exceptions from serialization or from the DAL write are logged and swallowed, so a failed
    ''' save shows up only in the log.
    ''' </summary>
    Public Sub setValue(ByVal valueKey As DAL.DAL.userConfigValue, ByVal value As Object, ByVal equipo As String, ByVal usuario As String)
        Try
            Dim valor As String = serializer.objectToString(value)
            connection.addUserConfigValue(valueKey, valor, equipo, usuario)
        Catch ex As Exception
            log.Anotacion(valueKey.ToString & ex.Message & vbCrLf & ex.StackTrace)
        End Try
    End Sub

End Class
Namespace My.Resources

    ''' <summary>
    '''   Clase de recurso fuertemente tipado, para buscar cadenas traducidas, etc.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(), _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        '''<summary>
        '''  Devuelve la instancia de ResourceManager almacenada en caché utilizada por esta clase.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                ' The manager is created on the first access for the "fenviRia.Resources"
                ' resources in this assembly, then reused by every later access.
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("fenviRia.Resources", GetType(Resources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property

        '''<summary>
        '''  Invalida la propiedad CurrentUICulture del subproceso actual para todas las
        '''  búsquedas de recursos mediante esta clase de recurso fuertemente tipado.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property
    End Module
End Namespace
Namespace My
    
    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "10.0.0.0"),  _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase
        
        ''' <summary>
        ''' Synchronized wraps the single instance so that access to settings from several threads
        ''' is serialized.
        ''' </summary>
        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()),MySettings)
        
#Region "My.Settings Zugriff mit automatischem Speichern"
#If _MyType = "WindowsForms" Then
    Private Shared addedHandler As Boolean

    Private Shared addedHandlerLockObject As New Object

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
    Private Shared Sub AutoSaveSettings(ByVal sender As Global.System.Object, ByVal e As Global.System.EventArgs)
        ' Settings are saved only when the application's SaveMySettingsOnExit option is on.
        If My.Application.SaveMySettingsOnExit Then
            My.Settings.Save()
        End If
    End Sub
#End If
#End Region
        
        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                
#If _MyType = "WindowsForms" Then
               ' Double-checked locking: the unlocked test avoids taking the lock on every access
               ' after the first. The second test inside the lock stops two threads from both
               ' attaching the handler, which would save settings twice at shutdown.
               If Not addedHandler Then
                    SyncLock addedHandlerLockObject
                        If Not addedHandler Then
                            AddHandler My.Application.Shutdown, AddressOf AutoSaveSettings
                            addedHandler = True
                        End If
                    End SyncLock
                End If
#End If
                Return defaultInstance
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.DefaultSettingValueAttribute("http://localhost:8731/servicio/wsservicio.aspx")>  _
        Public ReadOnly Property fenviRia_licenceMaintenance_wsFenleVex() As String
            Get
                ' Reads through the settings indexer. The DefaultSettingValue attribute supplies
                ' the value when configuration holds none, and being application-scoped, the
                ' setting is read-only at runtime.
                Return CType(Me("fenviRia_licenceMaintenance_wsFenleVex"),String)
            End Get
        End Property
    End Class
End Namespace

Namespace My
    
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()>  _
    Friend Module MySettingsProperty
        
        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")>  _
        Friend ReadOnly Property Settings() As Global.fenviRia.My.MySettings
            Get
                ' Returns the same shared instance as MySettings.Default, so the first access
                ' through My.Settings also registers the shutdown save in Windows Forms builds.
                Return Global.fenviRia.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
