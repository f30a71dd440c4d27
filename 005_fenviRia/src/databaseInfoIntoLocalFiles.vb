''' <summary>
''' Stores configuration lists as Base64 text files in a local settings folder, one file per list,
''' using serializer's binary round trip. Each getter reads and deserializes the whole file, and
''' each setter serializes the list and overwrites the file, so nothing is cached and every read
''' sees the latest write. The per-program lists append the programUsed name to the file name, which
''' keeps separate Service and Helper copies. The folder path is read from local settings once, when
''' the class is first used.
''' </summary>
Public Class databaseInfoIntoLocalFiles

    ''' <summary>
    ''' The path is joined to file names with plain concatenation, so it must already end with a
    ''' directory separator, or the name gets glued onto the folder name.
    ''' </summary>
    Private Shared Property rutaConfiguracionesLocales As String = solvirioSettings.localSettings.rutaCarpetaConfiguracionLocal

    Enum programUsed
        Service
        Helper
    End Enum
    ''' <summary>
    ''' For example, procesos(programUsed.Helper) reads and writes "procesosHelper.txt".
    ''' File.ReadAllText throws if the file does not exist yet. stringToObject returns Object, so a
    ''' file that holds some other type fails with a cast error when the value is returned.
    ''' </summary>
    Public Shared Property procesos(ByVal program As programUsed) As List(Of DAL.aplicacion)
        Get
            Return solvirioSettings.serializer.stringToObject(System.IO.File.ReadAllText(rutaConfiguracionesLocales & "procesos" & program.ToString & ".txt"))
        End Get
        Set(ByVal value As List(Of DAL.aplicacion))
            System.IO.File.WriteAllText(rutaConfiguracionesLocales & "procesos" & program.ToString & ".txt", solvirioSettings.serializer.objectToString(value))
        End Set
    End Property
    Public Shared Property directoriosAMonitorizar(ByVal program As programUsed) As List(Of String)
        Get
            Return solvirioSettings.serializer.stringToObject(System.IO.File.ReadAllText(rutaConfiguracionesLocales & "directoriosAMonitorizar" & program.ToString & ".txt"))
        End Get
        Set(ByVal value As List(Of String))
            System.IO.File.WriteAllText(rutaConfiguracionesLocales & "directoriosAMonitorizar" & program.ToString & ".txt", solvirioSettings.serializer.objectToString(value))
        End Set
    End Property
    Public Shared Property directoriosADejarDeMonitorizar(ByVal program As programUsed) As List(Of String)
        Get
            Return solvirioSettings.serializer.stringToObject(System.IO.File.ReadAllText(rutaConfiguracionesLocales & "directoriosADejarDeMonitorizar" & program.ToString & ".txt"))
        End Get
        Set(ByVal value As List(Of String))
            System.IO.File.WriteAllText(rutaConfiguracionesLocales & "directoriosADejarDeMonitorizar" & program.ToString & ".txt", solvirioSettings.serializer.objectToString(value))
        End Set
    End Property
    ''' <summary>
    ''' This list and websRestringidas are not split by program, so both Service and Helper share a
    ''' single file.
    ''' </summary>
    Public Shared Property aplicacionesIgnoradas() As List(Of String)
        Get
            Return solvirioSettings.serializer.stringToObject(System.IO.File.ReadAllText(rutaConfiguracionesLocales & "aplicacionesIgnoradas.txt"))
        End Get
        Set(ByVal value As List(Of String))
            System.IO.File.WriteAllText(rutaConfiguracionesLocales & "aplicacionesIgnoradas.txt", solvirioSettings.serializer.objectToString(value))
        End Set
    End Property
    Public Shared Property websRestringidas() As List(Of String)
        Get
            Return solvirioSettings.serializer.stringToObject(System.IO.File.ReadAllText(rutaConfiguracionesLocales & "websRestringidas.txt"))
        End Get
        Set(ByVal value As List(Of String))
            System.IO.File.WriteAllText(rutaConfiguracionesLocales & "websRestringidas.txt", solvirioSettings.serializer.objectToString(value))
        End Set
    End Property


End Class
