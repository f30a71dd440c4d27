Imports System.Data.SqlClient

''' <summary>
''' DAL on a SQL Server: the main database and its internet database (the same name with "Internet" before a final "DB").
''' Connection strings take the forms the installer (004) writes.
''' </summary>
Public Class sqlServerDAL
    Inherits DAL

    ''' <summary>
    ''' Dates are kept as text "yyyy-MM-dd HH:mm:ss", as DAL writes and compares them.
    ''' </summary>
    Private Const SCHEMA As String = "
CREATE TABLE config(conNom varchar(50) PRIMARY KEY, conVal varchar(max));
CREATE TABLE configUsuarios(conNom varchar(100), conPC varchar(255), conUsu varchar(255), conVal varchar(max), PRIMARY KEY(conNom, conPC, conUsu));
CREATE TABLE Procesos(proId int IDENTITY PRIMARY KEY, proNom varchar(500), proPro varchar(500), proEquipo varchar(255), proRuta varchar(500), proModoAutenticacion varchar(10), proMonitorizar bit);
CREATE TABLE Unidades(idUni int IDENTITY PRIMARY KEY, uniNom varchar(500), uniEquipo varchar(255), uniMonitorizar bit, uniEsFichero bit, uniRutaFichero varchar(500), uniMonSupresiones bit, uniMonModificaciones bit, uniMonCreaciones bit, uniMonAccesos bit, uniIndexando bit);
CREATE TABLE accesos(accId int IDENTITY PRIMARY KEY, accUsu varchar(255), accFecIni varchar(19), accFecFin varchar(19), accPro varchar(500), accEqu varchar(255), Permitido bit, accPID int);
CREATE TABLE encriptaciones(accId int IDENTITY PRIMARY KEY, accUsu varchar(255), accFecIni varchar(19), accFecFin varchar(19), accPro varchar(1000), accEqu varchar(255));
CREATE TABLE ficheros(ficId int IDENTITY PRIMARY KEY, ficNom varchar(1000), ficIp varchar(255), ficFec varchar(19), ficTip varchar(50), ficUsu varchar(255), ficOcu bit, ficIpOrigen varchar(255), ficPrograma varchar(500));
CREATE TABLE usuarios113(id int IDENTITY PRIMARY KEY, login varchar(255), nombre varchar(255), dni varchar(50), caducidad varchar(50), observaciones varchar(1000), caducidadPwd varchar(50), pwd varchar(255));
CREATE TABLE ProcesosUsuariosPermisos(idProceso int, idUsuario int, permiso int, PRIMARY KEY(idProceso, idUsuario));
INSERT INTO config(conNom, conVal) VALUES ('AdminPass', @pass), ('DbVersion', @version);"

    Private Const INTERNET_SCHEMA As String = "
CREATE TABLE urls(id int IDENTITY PRIMARY KEY, url varchar(2000), host varchar(500), referer varchar(2000), ip varchar(50), usuario varchar(255), equipo varchar(255), tipoUsuario varchar(50), hora varchar(19));"

    Private Function buildConnectionString(ByVal serverName As String, ByVal databaseName As String, ByVal windowsAuthenticationMode As Boolean, ByVal sqlUser As String, ByVal sqlPassword As String) As String
        If windowsAuthenticationMode Then
            Return "Data Source=" & serverName & ";Trusted_Connection=yes;initial catalog=" & databaseName
        End If
        Return "Server=" & serverName & ";Uid=" & sqlUser & ";Pwd=" & sqlPassword & ";initial catalog=" & databaseName
    End Function

    Private Function internetDatabaseName(ByVal databaseName As String) As String
        If databaseName.EndsWith("DB") Then
            Return databaseName.Substring(0, databaseName.Length - 2) & "InternetDB"
        End If
        Return databaseName & "Internet"
    End Function

    Public Overrides Function connectionIsCorrect(ByVal serverName As String, ByVal databaseName As String, ByVal programPassword As String, ByVal windowsAuthenticationMode As Boolean, Optional ByVal sqlUser As String = "", Optional ByVal sqlPassword As String = "") As Boolean
        Dim sqlConnectionString = buildConnectionString(serverName, databaseName, windowsAuthenticationMode, sqlUser, sqlPassword)
        Dim internetConnectionString = buildConnectionString(serverName, internetDatabaseName(databaseName), windowsAuthenticationMode, sqlUser, sqlPassword)
        Try
            Using connection As New SqlConnection(sqlConnectionString)
                connection.Open()
                Return checkProgramPassword(connection, programPassword, sqlConnectionString, internetConnectionString)
            End Using
        Catch ex As SqlException
            log.Anotacion(ex)
            Dim result As testConnectionResult = testConnectionResult.serverNotAvailable
            If ex.Number = 4060 Then
                result = testConnectionResult.databaseNotExists
            ElseIf ex.Number = 18456 Then
                result = testConnectionResult.userOrPasswordIncorrect
            End If
            connectionDelegateObject?.didFailConnectionIsCorrect(result, ex.Message, Me)
            Return False
        Catch ex As Exception
            log.Anotacion(ex)
            connectionDelegateObject?.didFailConnectionIsCorrect(testConnectionResult.otherError, ex.Message, Me)
            Return False
        End Try
    End Function

    Public Overrides Function createDatabase(ByVal serverName As String, ByVal databaseName As String, ByVal programPassword As String, ByVal windowsAuthenticationMode As Boolean, Optional ByVal sqlUser As String = "", Optional ByVal sqlPassword As String = "") As Boolean
        Try
            Using connection As New SqlConnection(buildConnectionString(serverName, "master", windowsAuthenticationMode, sqlUser, sqlPassword))
                connection.Open()
                Using comando As New SqlCommand("CREATE DATABASE [" & databaseName & "]; CREATE DATABASE [" & internetDatabaseName(databaseName) & "];", connection)
                    comando.ExecuteNonQuery()
                End Using
            End Using
            Using connection As New SqlConnection(buildConnectionString(serverName, internetDatabaseName(databaseName), windowsAuthenticationMode, sqlUser, sqlPassword))
                connection.Open()
                Using comando As New SqlCommand(INTERNET_SCHEMA, connection)
                    comando.ExecuteNonQuery()
                End Using
            End Using
            Using connection As New SqlConnection(buildConnectionString(serverName, databaseName, windowsAuthenticationMode, sqlUser, sqlPassword))
                connection.Open()
                Using comando As New SqlCommand(SCHEMA, connection)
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

    ''' <summary>
    ''' Brings a database of an older schema version to this build's version.
    ''' </summary>
    ''' <param name="fromVersion">The DbVersion the database holds.</param>
    ''' <param name="data">Keys "host", "user", "pass" and "db"; an empty user means Windows authentication.</param>
    ''' <remarks>Version 1 is the only schema, so only DbVersion changes.</remarks>
    Public Function updateDatabase(ByVal fromVersion As Integer, ByVal data As Hashtable) As Boolean
        Try
            Using connection As New SqlConnection(buildConnectionString(CStr(data("host")), CStr(data("db")), CStr(data("user")) = "", CStr(data("user")), CStr(data("pass"))))
                connection.Open()
                Using comando As New SqlCommand("UPDATE config SET conVal=@version WHERE conNom='DbVersion'", connection)
                    comando.Parameters.AddWithValue("@version", CStr(solvirioSettings.localSettings.baseDatosUltimaVersion))
                    Return comando.ExecuteNonQuery() > 0
                End Using
            End Using
        Catch ex As Exception
            log.Anotacion(ex)
            Return False
        End Try
    End Function
End Class
