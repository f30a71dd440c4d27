' Keeps this machine's program settings. A single shared applicationSettingsHandler backs every
' property, and each property reads or writes one named key and substitutes a default when that
' key is missing. Connection strings and the SQL password pass through Encriptar on the way in and
' out, so the stored values are ciphertext. Path properties build locations under the handler's
' SETTINGS_FOLDER and create missing folders on first read. sqlMode infers the database mode from
' whether the SQLite file exists there, so the delete methods, which wipe that folder except for
' chosen files, can change what sqlMode reports.
Imports System.IO
Public Class localSettings
    ''' <summary>
    ''' Created once, when the class is first used, and shared by every member. Paths are built by
    ''' appending names directly to SETTINGS_FOLDER, so that value must already end with a directory
    ''' separator.
    ''' </summary>
    Shared settings As applicationSettingsHandler = applicationSettingsHandler.defaultInCommonApplicationData()

#Region "métodos"
    ''' <summary>
    ''' Keeps both SQLite database files along with the licence, connection and option files.
    ''' Everything else in the settings folder is removed, including every subfolder such as config
    ''' and reports.
    ''' </summary>
    Public Shared Sub deleteAllSettingsExceptDatabase()
        deleteFilesFromDirectory(settings.SETTINGS_FOLDER, New String() {"dbseguridad.db", "dbseguridadInternet.db", "licenceInfo.txt", "datosconexion_contraseñaSql.txt", "datosconexion_modoAutenticacion.txt", "datosconexion_nombreServidor.txt", "datosconexion_usuarioSql.txt", "programOptions.txt"})
    End Sub

    ''' <summary>
    ''' Same wipe as deleteAllSettingsExceptDatabase, but the database files are not in the keep
    ''' list. Removing dbseguridad.db makes sqlMode report sqlServer afterwards.
    ''' </summary>
    Public Shared Sub deleteAllSettings()
        deleteFilesFromDirectory(settings.SETTINGS_FOLDER, New String() {"licenceInfo.txt", "datosconexion_contraseñaSql.txt", "datosconexion_modoAutenticacion.txt", "datosconexion_nombreServidor.txt", "datosconexion_usuarioSql.txt", "programOptions.txt"})
    End Sub

    ''' <summary>
    ''' Delegates to the shared handler, so it acts on the same folder that every property here
    ''' uses.
    ''' </summary>
    Public Shared Sub allowWriteToAllUsersInlocalSettingsFolder()
        settings.allowWriteToAllUsers()
    End Sub

    ''' <summary>
    ''' Top-level files whose full path ends with one of the exception names are kept. The match is
    ''' a case-insensitive suffix test, so for example C:\x\DBSeguridad.DB matches "dbseguridad.db",
    ''' and so would any file name merely ending in that text. Subdirectories are not checked
    ''' against the list and are always deleted recursively.
    ''' </summary>
    Private Shared Sub deleteFilesFromDirectory(ByVal directory As String, ByVal exceptions As String())
        Dim verificado = False
        For Each f In IO.Directory.GetFiles(directory)
            For Each settingsFile In exceptions
                ' Compares against the full path returned by GetFiles, not the bare file name,
                ' which is why a suffix test is used.
                If f.ToLower.EndsWith(settingsFile.ToLower) Then
                    verificado = True
                End If
            Next

            If Not verificado Then
                File.Delete(f)
            End If
            ' Reset before the next file, otherwise one kept file would protect every file after
            ' it.
            verificado = False
        Next

        ' Runs after the file loop and removes folders created by the path properties below, for
        ' example config\ and reports\.
        For Each d In IO.Directory.GetDirectories(directory)
            IO.Directory.Delete(d, True)
        Next
    End Sub


    ''' <summary>
    ''' general shares the value 0 with solvirioStd, so comparisons against either name give the
    ''' same result.
    ''' </summary>
    Enum forkValue
        solvirioStd = 0
        controlParental = 1
        general = solvirioStd
        EN = 2
        ETIDEntrust = 3
    End Enum
    ''' <summary>
    ''' Many names alias only two underlying values, 0 and 1. For example sqlModeValue.Local =
    ''' sqlModeValue.sqlLite is True, and Remote, privateMode and SQLMode_SqlServer all equal
    ''' sqlServer.
    ''' </summary>
    Enum sqlModeValue
        sqlServer = 0
        sqlLite = 1
        Remote = sqlServer
        SQLMode_SqlServer = sqlServer
        privateMode = sqlServer
        Local = sqlLite
        sqlStandalone = sqlLite
        SQLMode_SqlCE = sqlLite
        embedded_server_mode_only = sqlLite
        localServer = sqlLite
        publicMode = sqlLite
    End Enum

    ' Build-time values of this edition.
    Public Const fork As forkValue = forkValue.general
    Public Const baseDatosUltimaVersion As Integer = 1
    Public Const _IS_CUSTOM_INSTALL As Boolean = False
    Public Const _CUSTOM_SERVERNAME As String = ""
    Public Const _CUSTOM_SQLUSER As String = ""
    Public Const _CUSTOM_SQLPASSWORD As String = ""
    Public Const _CUSTOM_SHOWSHORTCUTS As Boolean = True
    Public Const _CUSTOM_LOPDWARNING As Boolean = False
#End Region

#Region "propiedades"
    ''' <summary>
    ''' Nothing is stored for the mode. It is sqlLite exactly when dbseguridad.db exists in the
    ''' settings folder, so deleting or restoring that file switches the mode, and isServer and
    ''' pcNameInConnectionString follow it.
    ''' </summary>
    Public Shared ReadOnly Property sqlMode As sqlModeValue
        Get
            If File.Exists(settings.SETTINGS_FOLDER & "dbseguridad.db") Then
                Return sqlModeValue.sqlLite
            Else
                Return sqlModeValue.sqlServer
            End If
        End Get
    End Property

    ''' <summary>
    ''' Reading this property creates the config folder when it is absent, so callers can write into
    ''' the returned path straight away.
    ''' </summary>
    Public Shared ReadOnly Property rutaCarpetaConfiguracionLocal As String
        Get
            Dim ruta = settings.SETTINGS_FOLDER & "config\"
            If Not Directory.Exists(ruta) Then
                Directory.CreateDirectory(ruta)
            End If
            Return ruta
        End Get
    End Property

    Public Shared ReadOnly Property sqlLiteInternetDatabasePath As String
        Get
            Dim ruta = settings.SETTINGS_FOLDER & "dbseguridadInternet.db"
            Return ruta
        End Get
    End Property

    ''' <summary>
    ''' A missing key yields 0. Otherwise the stored value is converted implicitly to Integer when
    ''' returned.
    ''' </summary>
    Public Shared Property installActionsPerformed As Integer
        Get
            Dim result As String = settings.getValue("installActionsPerformed")
            If result Is Nothing Then
                Return 0
            End If
            Return result
        End Get
        Set(value As Integer)
            settings.setValue("installActionsPerformed", value)
        End Set
    End Property
    ''' <summary>
    ''' Stored encrypted through Encriptar and decrypted on each read. When no value is stored, an
    ''' empty string is returned without calling DecryptText.
    ''' </summary>
    Public Shared Property connectionString As String
        Get
            Dim deline As String = settings.getValue("connectionString")

            If deline Is Nothing Then
                Return ""
            End If

            Return Encriptar.DecryptText(deline)
        End Get
        Set(value As String)
            settings.setValue("connectionString", Encriptar.EncryptText(value))
        End Set
    End Property
    ''' <summary>
    ''' Only meaningful in sqlServer mode. In SQLite mode the database lives locally, so this
    ''' machine's name is returned.
    ''' </summary>
    Public Shared ReadOnly Property pcNameInConnectionString() As String
        Get
            Try
                If sqlMode = sqlModeValue.sqlServer Then
                    ' Takes the value of the first ;-separated pair regardless of its key. For
                    ' "Data Source=PC01\SQLEXPRESS;Initial Catalog=db" this yields
                    ' PC01\SQLEXPRESS, and the instance part after the backslash is then dropped,
                    ' giving PC01.
                    Dim tmp = connectionString.Split(";")(0)
                    Dim tmp2 = tmp.Split("=")(1)
                    Dim tmp3 = tmp2
                    If tmp2.Contains("\") Then
                        tmp3 = tmp2.Split("\")(0)
                    End If
                    Return tmp3
                Else
                    Return My.Computer.Name
                End If
            Catch ex As Exception
                Return ""
            End Try
        End Get
    End Property

    ''' <summary>
    ''' Same encrypt-on-write and decrypt-on-read scheme as connectionString, kept under its own
    ''' key.
    ''' </summary>
    Public Shared Property internetConnectionString As String
        Get
            Dim result As String = settings.getValue("internetConnectionString")
            If result Is Nothing Then
                Return ""
            End If
            Return Encriptar.DecryptText(result)
        End Get
        Set(value As String)
            settings.setValue("internetConnectionString", Encriptar.EncryptText(value))
        End Set
    End Property

    Public Shared ReadOnly Property sqlLiteDatabasePath() As String
        Get
            Dim ruta As String = settings.SETTINGS_FOLDER & "dbseguridad.db"
            Return ruta
        End Get
    End Property
    Public Shared Property datosconexion_nombreServidor() As String
        Get
            Dim result As String = settings.getValue("datosconexion_nombreServidor")
            If result Is Nothing Then
                Return ""
            End If
            Return result
        End Get
        Set(ByVal value As String)
            settings.setValue("datosconexion_nombreServidor", value)
        End Set
    End Property
    Public Shared Property datosconexion_modoAutenticacion() As String
        Get
            Dim result As String = settings.getValue("datosconexion_modoAutenticacion")
            If result Is Nothing Then
                Return ""
            End If
            Return result
        End Get
        Set(ByVal value As String)
            settings.setValue("datosconexion_modoAutenticacion", value)
        End Set
    End Property
    Public Shared Property datosconexion_nombreBaseDatos() As String
        Get
            Dim result As String = settings.getValue("datosconexion_nombreBaseDatos")
            If result Is Nothing Then
                Return ""
            End If
            Return result
        End Get
        Set(ByVal value As String)
            settings.setValue("datosconexion_nombreBaseDatos", value)
        End Set
    End Property
    Public Shared Property datosconexion_usuarioSql() As String
        Get
            Dim result As String = settings.getValue("datosconexion_usuarioSql")
            If result Is Nothing Then
                Return ""
            End If
            Return result
        End Get
        Set(ByVal value As String)
            settings.setValue("datosconexion_usuarioSql", value)
        End Set
    End Property
    ''' <summary>
    ''' Decrypted on read like the connection strings. A missing key returns an empty string.
    ''' </summary>
    Public Shared Property datosconexion_contraseñaSql() As String
        Get
            Dim result As String = settings.getValue("datosconexion_contraseñaSql")
            If result Is Nothing Then
                Return ""
            End If
            Return Encriptar.DecryptText(result)
        End Get
        Set(ByVal value As String)
            ' Assigning an empty string leaves the previously stored password untouched, so a
            ' blank field in a form does not erase a saved password.
            If value <> "" Then
                settings.setValue("datosconexion_contraseñaSql", Encriptar.EncryptText(value))
            End If
        End Set
    End Property

    Public Shared Property betaUpdates As Boolean
        Get
            Dim result As Boolean = settings.getValue("betaUpdates")
            If Not result Then
                result = False
            End If
            Return result
        End Get
        Set(value As Boolean)
            settings.setValue("betaUpdates", value)
        End Set
    End Property

    ''' <summary>
    ''' A missing key becomes an empty string. Any failure while creating the directory, including
    ''' the one for an empty path, is swallowed, so this getter never throws and may return a path
    ''' that does not exist.
    ''' </summary>
    Public Shared Property rutaPrograma() As String
        Get
            Dim result As String = settings.getValue("rutaPrograma")
            If result Is Nothing Then
                result = ""
            End If
            If Not Directory.Exists(result) Then
                Try
                    Directory.CreateDirectory(result)
                Catch ex As System.Exception
                End Try
            End If
            Return result
        End Get
        Set(ByVal value As String)
            settings.setValue("rutaPrograma", value)
        End Set
    End Property
    Public Shared Property rutaFicherosBD() As String
        Get
            Dim result As String = settings.getValue("rutaFicherosBD")
            If result Is Nothing Then
                ' The default is appended to rutaPrograma. If that is empty, the result is the
                ' relative path "ficheros base de datos\", resolved against the current working
                ' directory. Unlike rutaPrograma, a failure to create the directory here
                ' propagates to the caller.
                result = rutaPrograma & "ficheros base de datos\"
            End If

            If Not Directory.Exists(result) Then
                Directory.CreateDirectory(result)
            End If
            Return result
        End Get
        Set(ByVal value As String)
            settings.setValue("rutaFicherosBD", value)
        End Set
    End Property
    Public Shared Property currentUser As String
        Get
            Dim result As String = settings.getValue("currentUser")
            If result Is Nothing Then
                Return ""
            End If
            Return result
        End Get
        Set(value As String)
            settings.setValue("currentUser", value)
        End Set
    End Property
    Public Shared Property lastProgramVersion As Version
        Get
            Dim result As Version = settings.getValue("lastProgramVersion")
            If result Is Nothing Then
                result = New Version(1, 0, 0, 0)
            End If
            Return result
        End Get
        Set(value As Version)
            settings.setValue("lastProgramVersion", value)
        End Set
    End Property

    Public Shared Property lastPublicUserLogged As String
        Get
            Dim result As String = settings.getValue("lastPublicUserLogged")
            If result Is Nothing Then
                result = ""
            End If
            Return result
        End Get
        Set(value As String)
            settings.setValue("lastPublicUserLogged", value)
        End Set
    End Property
    ''' <summary>
    ''' When nothing is stored, a new empty list is returned but not saved. Additions to it only
    ''' persist once the list is assigned back through the setter.
    ''' </summary>
    Public Shared Property directoriesWhoseAuditPermissionsAreBeingModified As List(Of String)
        Get
            Dim result As List(Of String) = settings.getValue("directoriesWhoseAuditPermissionsAreBeingModified")
            If result Is Nothing Then
                Return New List(Of String)
            End If
            Return result
        End Get
        Set(value As List(Of String))
            settings.setValue("directoriesWhoseAuditPermissionsAreBeingModified", value)
        End Set
    End Property
    Public Shared Property isUpdatingSignal As Boolean
        Get
            Dim result As Boolean = settings.getValue("isUpdatingSignal")
            If Not result Then
                result = False
            End If
            Return result
        End Get
        Set(value As Boolean)
            settings.setValue("isUpdatingSignal", value)
        End Set
    End Property
    Public Shared Property endOfUpdate As Boolean
        Get
            Dim result As Boolean = settings.getValue("endOfUpdate")
            If Not result Then
                result = False
            End If
            Return result
        End Get
        Set(value As Boolean)
            settings.setValue("endOfUpdate", value)
        End Set
    End Property

    ''' <summary>
    ''' The file name embeds both dates from ToShortDateString, whose format follows the current
    ''' culture. Slashes become dashes so the name is a valid file name, for example d/m/yyyy turns
    ''' into d-m-yyyy, while other separators such as dots stay as they are.
    ''' </summary>
    Public Shared ReadOnly Property rutaInformeDeAplicaciones(ByVal fromDate As Date, ByVal toDate As Date) As String
        Get
            Dim ruta As String = settings.SETTINGS_FOLDER
            Dim fecha2 As String = toDate.ToShortDateString.Replace("/", "-")
            Dim fecha1 As String = fromDate.ToShortDateString.Replace("/", "-")
            ruta = ruta & "reports\informes de aplicaciones\"
            ' Reading any of the report path properties creates its reports subfolder as a side
            ' effect, so the returned path can be written immediately.
            If Not Directory.Exists(ruta) Then
                Directory.CreateDirectory(ruta)
            End If
            Dim rutaFinal As String = ruta & "aplicaciones Del " & fecha1 & " al " & fecha2 & ".xls"
            Return rutaFinal
        End Get
    End Property
    Public Shared ReadOnly Property rutaInformeDeFicheros(ByVal fromDate As Date, ByVal toDate As Date) As String
        Get
            Dim ruta As String = settings.SETTINGS_FOLDER
            Dim fecha2 As String = toDate.ToShortDateString.Replace("/", "-")
            Dim fecha1 As String = fromDate.ToShortDateString.Replace("/", "-")
            ruta = ruta & "reports\informes de ficheros\"
            If Not Directory.Exists(ruta) Then
                Directory.CreateDirectory(ruta)
            End If
            Dim rutaFinal As String = ruta & "ficheros Del " & fecha1 & " al " & fecha2 & ".xls"
            Return rutaFinal
        End Get
    End Property
    Public Shared ReadOnly Property rutaInformeDeCifrados(ByVal fromDate As Date, ByVal toDate As Date) As String
        Get
            Dim ruta As String = settings.SETTINGS_FOLDER
            Dim fecha2 As String = toDate.ToShortDateString.Replace("/", "-")
            Dim fecha1 As String = fromDate.ToShortDateString.Replace("/", "-")
            ruta = ruta & "reports\informes de cifrados\"
            If Not Directory.Exists(ruta) Then
                Directory.CreateDirectory(ruta)
            End If
            Dim rutaFinal As String = ruta & "cifrados Del " & fecha1 & " al " & fecha2 & ".xls"
            Return rutaFinal
        End Get
    End Property
    Public Shared ReadOnly Property rutaInformeDeInternet(ByVal fromDate As Date, ByVal toDate As Date) As String
        Get
            Dim ruta As String = settings.SETTINGS_FOLDER
            Dim fecha2 As String = toDate.ToShortDateString.Replace("/", "-")
            Dim fecha1 As String = fromDate.ToShortDateString.Replace("/", "-")
            ruta = ruta & "reports\informes de internet\"
            If Not Directory.Exists(ruta) Then
                Directory.CreateDirectory(ruta)
            End If
            Dim rutaFinal As String = ruta & "historial Del " & fecha1 & " al " & fecha2 & ".xls"
            Return rutaFinal
        End Get
    End Property
    ''' <summary>
    ''' Built the same way as the report paths, but with a .jpg extension for the chart image. The
    ''' folder is the one named in the string below.
    ''' </summary>
    Public Shared ReadOnly Property rutaGraficaAplicaciones(ByVal fromDate As Date, ByVal toDate As Date) As String
        Get
            Dim ruta As String = settings.SETTINGS_FOLDER
            Dim fecha2 As String = toDate.ToShortDateString.Replace("/", "-")
            Dim fecha1 As String = fromDate.ToShortDateString.Replace("/", "-")
            ruta = ruta & "reports\informes de cifrados\"
            If Not Directory.Exists(ruta) Then
                Directory.CreateDirectory(ruta)
            End If
            Dim rutaFinal As String = ruta & "aplicaciones Del " & fecha1 & " al " & fecha2 & ".jpg"
            Return rutaFinal
        End Get
    End Property
    Public Shared ReadOnly Property rutaGraficaInternet(ByVal fromDate As Date, ByVal toDate As Date) As String
        Get
            Dim ruta As String = settings.SETTINGS_FOLDER
            Dim fecha2 As String = toDate.ToShortDateString.Replace("/", "-")
            Dim fecha1 As String = fromDate.ToShortDateString.Replace("/", "-")
            ruta = ruta & "reports\informes de cifrados\"
            If Not Directory.Exists(ruta) Then
                Directory.CreateDirectory(ruta)
            End If
            Dim rutaFinal As String = ruta & "internet Del " & fecha1 & " al " & fecha2 & ".jpg"
            Return rutaFinal
        End Get
    End Property

    Public Shared Property segExtensionInstalled As Boolean
        Get
            Dim result As Boolean = settings.getValue("segExtensionInstalled")
            If Not result Then
                result = False
            End If
            Return result
        End Get
        Set(value As Boolean)
            settings.setValue("segExtensionInstalled", value)
        End Set
    End Property
    ''' <summary>
    ''' The stored value is converted implicitly to Integer. Since Nothing for an Integer is 0, a
    ''' stored 0 and a missing key both end up returning 0.
    ''' </summary>
    Public Shared Property numberOfFailedLicenceChecks As Integer
        Get
            Dim deline As Integer = settings.getValue("numberOfFailedLicenceChecks")
            If deline = Nothing Then
                deline = 0
            End If
            Return deline
        End Get
        Set(value As Integer)
            settings.setValue("numberOfFailedLicenceChecks", value)
        End Set
    End Property
    ''' <summary>
    ''' Decrypted through Encriptar from a fixed ciphertext on every read; nothing is read from the
    ''' settings store.
    ''' </summary>
    Public Shared ReadOnly Property secret As String
        Get
            Return Encriptar.DecryptText("L/Wq8Yr0xOU=")
        End Get
    End Property
    Public Shared Property reportsToken As String
        Get
            Dim result As String = settings.getValue("reportsToken")
            If result Is Nothing Then
                result = ""
            End If
            Return result
        End Get
        Set(value As String)
            settings.setValue("reportsToken", value)
        End Set
    End Property
    Public Shared Property reportsVersion As Version
        Get
            Dim result As Version = settings.getValue("reportsVersion")
            If result Is Nothing Then
                result = New Version(1, 0, 0, 0)
            End If
            Return result
        End Get
        Set(value As Version)
            settings.setValue("reportsVersion", value)
        End Set
    End Property

    ''' <summary>True on the PC that holds the database: SQLite mode, or the server named in the connection string.</summary>
    Public Shared ReadOnly Property isServer As Boolean
        Get
            ' OrElse skips the connection-string parse entirely in SQLite mode. In server mode,
            ' the host parsed by pcNameInConnectionString must equal this machine's name ignoring
            ' case. A failed parse yields an empty string and therefore False.
            Return sqlMode = sqlModeValue.sqlLite OrElse pcNameInConnectionString.ToUpper = My.Computer.Name.ToUpper
        End Get
    End Property
    ''' <summary>
    ''' Kept under its own key with the same Encriptar round trip as connectionString.
    ''' </summary>
    Public Shared Property oldConnectionString As String
        Get
            Dim result As String = settings.getValue("oldConnectionString")
            If result Is Nothing Then
                Return ""
            End If
            Return Encriptar.DecryptText(result)
        End Get
        Set(value As String)
            settings.setValue("oldConnectionString", Encriptar.EncryptText(value))
        End Set
    End Property
    ''' <summary>
    ''' A missing key yields a freshly constructed programOptions, which is not saved until it is
    ''' assigned back through the setter.
    ''' </summary>
    Public Shared Property programOptions As programOptions
        Get
            Dim result As programOptions = settings.getValue("programOptions")
            If result Is Nothing Then
                Return New programOptions
            End If
            Return result
        End Get
        Set(value As programOptions)
            settings.setValue("programOptions", value)
        End Set
    End Property
    ''' <summary>
    ''' Like programOptions, a missing key returns a new, unsaved licenceInfo. licenceInfo.txt is in
    ''' both delete keep lists, so the stored value survives either wipe.
    ''' </summary>
    Public Shared Property licenceInfo As licenceInfo
        Get
            Dim deline As licenceInfo = settings.getValue("licenceInfo")
            If deline Is Nothing Then
                Return New licenceInfo
            End If
            Return deline
        End Get
        Set(value As licenceInfo)
            settings.setValue("licenceInfo", value)
        End Set
    End Property

#End Region
End Class
