Imports System.Data.SQLite
Imports System.IO

''' <summary>
''' DAL on two SQLite files in the settings folder: dbseguridad.db and dbseguridadInternet.db.
''' While dbseguridad.db exists, localSettings.sqlMode is sqlLite and defaultConnection() returns this class.
''' Server, database and SQL user are not used.
''' </summary>
Public Class sqlLiteDAL
    Inherits DAL

    ''' <summary>
    ''' Dates are kept as text "yyyy-MM-dd HH:mm:ss", as DAL writes and compares them.
    ''' </summary>
    Private Const SCHEMA As String = "
CREATE TABLE config(conNom TEXT PRIMARY KEY, conVal TEXT);
CREATE TABLE configUsuarios(conNom TEXT, conPC TEXT, conUsu TEXT, conVal TEXT, PRIMARY KEY(conNom, conPC, conUsu));
CREATE TABLE Procesos(proId INTEGER PRIMARY KEY AUTOINCREMENT, proNom TEXT, proPro TEXT, proEquipo TEXT, proRuta TEXT, proModoAutenticacion TEXT, proMonitorizar BIT);
CREATE TABLE Unidades(idUni INTEGER PRIMARY KEY AUTOINCREMENT, uniNom TEXT, uniEquipo TEXT, uniMonitorizar BIT, uniEsFichero BIT, uniRutaFichero TEXT, uniMonSupresiones BIT, uniMonModificaciones BIT, uniMonCreaciones BIT, uniMonAccesos BIT, uniIndexando BIT);
CREATE TABLE accesos(accId INTEGER PRIMARY KEY AUTOINCREMENT, accUsu TEXT, accFecIni TEXT, accFecFin TEXT, accPro TEXT, accEqu TEXT, Permitido BIT, accPID INTEGER);
CREATE TABLE encriptaciones(accId INTEGER PRIMARY KEY AUTOINCREMENT, accUsu TEXT, accFecIni TEXT, accFecFin TEXT, accPro TEXT, accEqu TEXT);
CREATE TABLE ficheros(ficId INTEGER PRIMARY KEY AUTOINCREMENT, ficNom TEXT, ficIp TEXT, ficFec TEXT, ficTip TEXT, ficUsu TEXT, ficOcu BIT, ficIpOrigen TEXT, ficPrograma TEXT);
CREATE TABLE usuarios113(id INTEGER PRIMARY KEY AUTOINCREMENT, login TEXT, nombre TEXT, dni TEXT, caducidad TEXT, observaciones TEXT, caducidadPwd TEXT, pwd TEXT);
CREATE TABLE ProcesosUsuariosPermisos(idProceso INTEGER, idUsuario INTEGER, permiso INTEGER, PRIMARY KEY(idProceso, idUsuario));
INSERT INTO config(conNom, conVal) VALUES ('AdminPass', @pass), ('DbVersion', @version);"

    Private Const INTERNET_SCHEMA As String = "
CREATE TABLE urls(id INTEGER PRIMARY KEY AUTOINCREMENT, url TEXT, host TEXT, referer TEXT, ip TEXT, usuario TEXT, equipo TEXT, tipoUsuario TEXT, hora TEXT);"

    Private ReadOnly Property sqlConnectionString As String
        Get
            Return "Data Source=" & solvirioSettings.localSettings.sqlLiteDatabasePath
        End Get
    End Property

    Private ReadOnly Property internetConnectionString As String
        Get
            Return "Data Source=" & solvirioSettings.localSettings.sqlLiteInternetDatabasePath
        End Get
    End Property

    Public Overrides Function connectionIsCorrect(ByVal serverName As String, ByVal databaseName As String, ByVal programPassword As String, ByVal windowsAuthenticationMode As Boolean, Optional ByVal sqlUser As String = "", Optional ByVal sqlPassword As String = "") As Boolean
        Try
            ' An empty file is a standalone install whose database is not created yet.
            If Not File.Exists(solvirioSettings.localSettings.sqlLiteDatabasePath) OrElse New FileInfo(solvirioSettings.localSettings.sqlLiteDatabasePath).Length = 0 Then
                connectionDelegateObject?.didFailConnectionIsCorrect(testConnectionResult.databaseNotExists, "", Me)
                Return False
            End If
            Using connection As New SQLiteConnection(sqlConnectionString)
                connection.Open()
                Return checkProgramPassword(connection, programPassword, sqlConnectionString, internetConnectionString)
            End Using
        Catch ex As Exception
            log.Anotacion(ex)
            connectionDelegateObject?.didFailConnectionIsCorrect(testConnectionResult.otherError, ex.Message, Me)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Creates the internet database, then the main one with the program password; the main file switches the suite to SQLite.
    ''' </summary>
    Public Overrides Function createDatabase(ByVal serverName As String, ByVal databaseName As String, ByVal programPassword As String, ByVal windowsAuthenticationMode As Boolean, Optional ByVal sqlUser As String = "", Optional ByVal sqlPassword As String = "") As Boolean
        Try
            Using connection As New SQLiteConnection(internetConnectionString)
                connection.Open()
                Using comando As New SQLiteCommand(INTERNET_SCHEMA, connection)
                    comando.ExecuteNonQuery()
                End Using
            End Using
            Using connection As New SQLiteConnection(sqlConnectionString)
                connection.Open()
                Using comando As New SQLiteCommand(SCHEMA, connection)
                    comando.Parameters.AddWithValue("@pass", programPassword)
                    comando.Parameters.AddWithValue("@version", CStr(solvirioSettings.localSettings.baseDatosUltimaVersion))
                    comando.ExecuteNonQuery()
                End Using
            End Using
            Return True
        Catch ex As Exception
            log.Anotacion(ex)
            connectionDelegateObject?.didFailCreateDatabase(ex.Message, Me)
            Return False
        End Try
    End Function
End Class
