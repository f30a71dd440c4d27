Imports System.Data.Common
Imports System.Reflection
Imports System.ComponentModel
Imports System.Data.SqlClient
Imports System.Data.SQLite
Imports solvirioSettings

''' <summary>
''' Main class to access the database.
''' </summary>
''' <remarks>
''' Use defaultConnection() to obtain an instance of this class.
''' connectionIsCorrect() and createDatabase() are implemented by the sqlServerDAL or sqlLiteDAL class, chosen by localSettings.sqlMode.
''' </remarks>
Public MustInherit Class DAL
    ''' <summary>
    ''' One command object for the whole process, reused by getSqlCommandObject for every
    ''' local-database call. Each hand-out rebinds the connection and wipes the text and parameters,
    ''' so a caller must finish with it before any other code asks for it.
    ''' </summary>
    Private Shared _command As DbCommand
    ''' <summary>
    ''' A separate reusable command for the internet database, so internet queries do not reset a
    ''' local command that is being built. It is typed Object, so the member calls made on it in
    ''' getInternetDBSqlCommandObject are late-bound.
    ''' </summary>
    Private Shared _internetDBcommand As Object
    ''' <summary>
    ''' Backing field for connectionDelegateObject. Nothing means checkProgramPassword reports its
    ''' result to no one.
    ''' </summary>
    Private _connectionDelegateObject As connectionDelegate

    ''' <summary>
    ''' Check whether a connection to the database will work with the connection string given.
    ''' </summary>
    ''' <param name="serverName">The server name ex: (local)</param>
    ''' <param name="databaseName">The database name.</param>
    ''' <param name="programPassword">The password to access the program.</param>
    ''' <param name="windowsAuthenticationMode">whether the authentication mode is windows or sql</param>
    ''' <param name="sqlUser">if sql authentication mode, the user which will be used to access the database.</param>
    ''' <param name="sqlPassword">the password to use ot connect to the databse with the sqlUser.</param>
    ''' <returns>Whether the connection is correct or not.</returns>
    ''' <remarks>Use this method every time the program is run. Call it from the form so that it ca manage the result.</remarks>
    Public MustOverride Function connectionIsCorrect(ByVal serverName As String, ByVal databaseName As String, ByVal programPassword As String, ByVal windowsAuthenticationMode As Boolean, Optional ByVal sqlUser As String = "", Optional ByVal sqlPassword As String = "") As Boolean
    ''' <summary>
    ''' Create and install the database schema and data.
    ''' </summary>
    ''' <param name="serverName">The server name ex: (local)</param>
    ''' <param name="databaseName">The database name.</param>
    ''' <param name="programPassword">The password to access the program.</param>
    ''' <param name="windowsAuthenticationMode">whether the authentication mode is windows or sql</param>
    ''' <param name="sqlUser">if sql authentication mode, the user which will be used to access the database.</param>
    ''' <param name="sqlPassword">the password to use ot connect to the databse with the sqlUser.</param>
    ''' <returns>whether the installation was correct.</returns>
    ''' <remarks>This method is run once the program is installed. Call it from the Installer class or the first form run.</remarks>
    Public MustOverride Function createDatabase(ByVal serverName As String, ByVal databaseName As String, ByVal programPassword As String, ByVal windowsAuthenticationMode As Boolean, Optional ByVal sqlUser As String = "", Optional ByVal sqlPassword As String = "") As Boolean

    ''' <summary>
    ''' Create the instance, depending on the localSettings.sqlMode value.
    ''' </summary>
    ''' <returns>An instance that implements the methods to access the database when there is at least one db version.</returns>
    ''' <remarks>The returned class depends on the localSettings.sqlMode.</remarks>
    Public Shared Function defaultConnection() As DAL
        ' Removing the handler before adding it means repeated calls to defaultConnection leave
        ' exactly one subscription. RemoveHandler on a handler that is not attached does nothing.
        RemoveHandler AppDomain.CurrentDomain.UnhandledException, AddressOf unhandledExceptionHandler
        AddHandler AppDomain.CurrentDomain.UnhandledException, AddressOf unhandledExceptionHandler
        ' The concrete subclass follows localSettings.sqlMode at the moment of the call. Any mode
        ' other than the two known ones throws, so no DAL is ever returned for an unknown mode.
        If (solvirioSettings.localSettings.sqlMode = solvirioSettings.localSettings.sqlModeValue.sqlServer) Then
            Return New sqlServerDAL()
        ElseIf (solvirioSettings.localSettings.sqlMode = solvirioSettings.localSettings.sqlModeValue.sqllite) Then
            Return New sqlLiteDAL()
        Else
            Throw New Exception("Tipo de conexión no válida. Debe ser sqlserver o sqllite.")
        End If

    End Function

    ''' <summary>
    ''' Runs for exceptions that reach the app domain unhandled and only writes the exception object
    ''' to the log. It does not keep the process from ending.
    ''' </summary>
    Public Shared Sub unhandledExceptionHandler(ByVal sender As Object, ByVal args As UnhandledExceptionEventArgs)

        solvirioSettings.log.Anotacion(args.ExceptionObject)

    End Sub

    ''' <summary>
    ''' Get the shared command object bound to the given connection, opening the connection if it is closed.
    ''' </summary>
    ''' <returns>The command, with its text and parameters cleared.</returns>
    Public Shared Function getSqlCommandObject(ByVal connection As DbConnection) As DbCommand

        ' The command is created on first use with the provider type that matches sqlMode. Later
        ' calls reuse it even when they pass a different connection.
        If _command Is Nothing Then
            If (solvirioSettings.localSettings.sqlMode = solvirioSettings.localSettings.sqlModeValue.sqlServer) Then
                _command = New SqlCommand("", connection)
            ElseIf (solvirioSettings.localSettings.sqlMode = solvirioSettings.localSettings.sqlModeValue.sqllite) Then
                _command = New SQLiteCommand(connection)
            End If
        End If

        ' The connection is rebound on every call because each caller opens its own connection
        ' with getSqlConnection. The Open covers a caller that passes a connection that is still
        ' closed.
        _command.Connection = connection
        If _command.Connection.State = ConnectionState.Closed Then
            _command.Connection.Open()
        End If
        ' Clearing here lets callers build their text with &= from empty and add the same
        ' parameter names on every call without duplicate-name errors.
        _command.CommandText = ""
        _command.Parameters.Clear()

        Return _command


    End Function

    ''' <summary>
    ''' Get a new command object for the given connection.
    ''' </summary>
    ''' <returns>A new command.</returns>
    Public Shared Function getNewSqlCommandObject(ByVal connection As DbConnection) As DbCommand

        ' Unlike getSqlCommandObject, this returns a new command each time. The existence-check
        ' helpers use it so they can run while the shared command holds a half-built batch. Any
        ' mode other than sqlServer gets a SQLite command, and the connection is not opened here.
        Dim c As DbCommand
        If (solvirioSettings.localSettings.sqlMode = solvirioSettings.localSettings.sqlModeValue.sqlServer) Then
            c = New SqlCommand("", connection)
        Else
            c = New SQLiteCommand(connection)
        End If


        Return c

    End Function

    Public Shared Function getInternetDBSqlCommandObject(ByVal connection As DbConnection) As DbCommand

        ' Same lazy reuse as getSqlCommandObject, but for the internet database. The connection is
        ' not opened here; this relies on getInternetDBSqlConnection having opened it already.
        If _internetDBcommand Is Nothing Then
            If (solvirioSettings.localSettings.sqlMode = solvirioSettings.localSettings.sqlModeValue.sqlServer) Then
                _internetDBcommand = New SqlCommand("", connection)
            ElseIf (solvirioSettings.localSettings.sqlMode = solvirioSettings.localSettings.sqlModeValue.sqllite) Then
                _internetDBcommand = New SQLiteCommand(connection)
            End If
        End If

        _internetDBcommand.connection = connection
        _internetDBcommand.CommandText = ""
        _internetDBcommand.Parameters.Clear()
        Return _internetDBcommand


    End Function

    ''' <summary>
    ''' Get an open connection. Use inside an using call
    ''' </summary>
    ''' <returns>An open connection.</returns>
    ''' <remarks>
    ''' Is used by all the methods that access the database at some point. Remember to close it after using it.
    ''' </remarks>
    Public Shared Function getSqlConnection() As DbConnection

        ' Each call creates and opens a new connection from localSettings.connectionString.
        ' Callers wrap it in Using so it is closed and disposed when they finish.
        Dim connectionString = solvirioSettings.localSettings.connectionString

        Dim connection As DbConnection = Nothing

        If (solvirioSettings.localSettings.sqlMode = solvirioSettings.localSettings.sqlModeValue.sqlServer) Then
            connection = New SqlConnection(connectionString)
        Else
            connection = New SQLiteConnection(connectionString)
        End If

        connection.Open()
        Return connection
    End Function

    ''' <summary>
    ''' Always a SQL Server connection built from oldConnectionString, whatever sqlMode is. Only the
    ''' getOld... report methods use it.
    ''' </summary>
    Public Shared Function getOldSqlConnection() As DbConnection

        Dim connectionString = solvirioSettings.localSettings.oldConnectionString

        Dim connection As DbConnection = New SqlConnection(connectionString)

        connection.Open()
        Return connection
    End Function

    ''' <summary>
    ''' Same as getSqlConnection but built from internetConnectionString, so the url data lives in a
    ''' different database from the other tables.
    ''' </summary>
    Public Shared Function getInternetDBSqlConnection() As DbConnection

        Dim connectionString = solvirioSettings.localSettings.internetConnectionString

        Dim connection As DbConnection = Nothing
        If (solvirioSettings.localSettings.sqlMode = solvirioSettings.localSettings.sqlModeValue.sqlServer) Then
            connection = New SqlConnection(connectionString)
        Else
            connection = New SQLiteConnection(connectionString)
        End If

        connection.Open()
        Return connection
    End Function

    ''' <summary>
    ''' Adds a named parameter for whichever provider is active. The value always arrives as a
    ''' string. The DbType comes from a throwaway SqlParameter built with the SqlDbType, which maps
    ''' SqlDbType to the general DbType, and both providers use it.
    ''' </summary>
    Private Sub addParameter(ByRef comando As DbCommand, ByVal name As String, ByVal value As String, ByVal type As SqlDbType)
        If (solvirioSettings.localSettings.sqlMode = solvirioSettings.localSettings.sqlModeValue.sqlServer) Then
            comando.Parameters.Add(New SqlParameter(name, value))
            ' For Bit, the string value is replaced by CBool of it, so callers pass "1" or "0" and
            ' "1" becomes True. For other types, such as Int, the value stays a string and the
            ' DbType tells the provider how to convert it.
            comando.Parameters.Item(name).DbType = New SqlParameter(name, type).DbType
            If type = SqlDbType.Bit Then comando.Parameters.Item(name).Value = CBool(value)
        ElseIf (solvirioSettings.localSettings.sqlMode = solvirioSettings.localSettings.sqlModeValue.sqllite) Then
            comando.Parameters.Add(New SQLiteParameter(name, value))
            comando.Parameters.Item(name).DbType = New SqlParameter(name, type).DbType
            If type = SqlDbType.Bit Then comando.Parameters.Item(name).Value = CBool(value)
        End If
    End Sub

    ''' <summary>
    ''' The caller sets this before connectionIsCorrect runs so that checkProgramPassword can report
    ''' its outcome back to the form.
    ''' </summary>
    Public Property connectionDelegateObject() As connectionDelegate
        Get
            Return _connectionDelegateObject
        End Get
        Set(ByVal value As connectionDelegate)
            _connectionDelegateObject = value
        End Set
    End Property

    ''' <summary>
    ''' Compares the program password with config AdminPass on an open connection and tells the connection delegate.
    ''' </summary>
    ''' <returns>Whether the password is right.</returns>
    Protected Function checkProgramPassword(ByVal connection As DbConnection, ByVal programPassword As String, ByVal sqlConnectionString As String, ByVal internetConnectionString As String) As Boolean
        ' Uses connection.CreateCommand instead of the shared command, so the query runs on the
        ' connection the subclass is testing. The key comes from the configValue enum name, so the
        ' SQL text only ever contains that fixed name.
        Dim adminPass As String
        Using comando As DbCommand = connection.CreateCommand()
            comando.CommandText = "SELECT conVal FROM config WHERE conNom='" & configValue.AdminPass.ToString() & "'"
            adminPass = CStr(comando.ExecuteScalar())
        End Using
        ' On a mismatch the delegate receives incorrectAppPassword with an empty message and the
        ' method returns False. The success callback is not called in that case.
        If adminPass <> programPassword Then
            connectionDelegateObject?.didFailConnectionIsCorrect(testConnectionResult.incorrectAppPassword, "", Me)
            Return False
        End If
        ' On success both connection strings are passed on. The isDefaultPassword flag is True
        ' only when the stored password equals a fixed literal, which lets the caller react to an
        ' unchanged default.
        connectionDelegateObject?.didFinishSuccessfullyConnectionIsCorrect(sqlConnectionString, internetConnectionString, adminPass = "5555", Me)
        Return True
    End Function

    ''' <summary>
    ''' Shrinks the database size in order to stay below 4 GB
    ''' </summary>
    Public Function shrinkDB() As Boolean

        ' Both fixed database names are handled in one T-SQL batch. Each is shrunk to leave 10
        ' percent free space, switched to simple recovery so its "_Log" file can shrink to 1 MB,
        ' then set back to full recovery. Any error is logged and turned into False.
        Try
            Using connection = getSqlConnection()

                Dim comando As DbCommand = getSqlCommandObject(connection)
                Dim nombreLocal = "solvirioDB"
                Dim nombreInternet = "solvirioInternetDB"
                ' The statements are joined with ";" into one command text, so a failure in any
                ' statement stops the batch and lands in the Catch.
                comando.CommandText = "DBCC SHRINKDATABASE (" & nombreLocal & ", 10);USE " & nombreLocal _
                & ";ALTER DATABASE " + nombreLocal + " SET RECOVERY SIMPLE;" _
                & "DBCC SHRINKFILE (" + nombreLocal + "_Log, 1);" _
                & "ALTER DATABASE " + nombreLocal + " SET RECOVERY FULL;"

                comando.CommandText &= "DBCC SHRINKDATABASE (" & nombreInternet & ", 10);USE " & nombreInternet _
                & ";ALTER DATABASE " + nombreInternet + " SET RECOVERY SIMPLE;" _
                & "DBCC SHRINKFILE (" + nombreInternet + "_Log, 1);" _
                & "ALTER DATABASE " + nombreInternet + " SET RECOVERY FULL;"

                comando.ExecuteNonQuery()

            End Using

            Return True

        Catch ex As Exception
            log.Anotacion(ex)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Copies the three internet settings of pcOrigin, as stored for user "Everyone", to every
    ''' destination PC in one batch. The values are read first with getUserConfigValue, which uses
    ''' the shared command, so they must be fetched before this method takes the command itself.
    ''' </summary>
    Public Function exportInternet(ByVal pcsDestination As List(Of String), ByVal pcOrigin As String) As Boolean
        Dim valorBloquearWebs As String = getUserConfigValue(userConfigValue.forbidAccessToSomeInternetWebsites, pcOrigin, "Everyone")
        Dim valorUrlsProhibidas As String = getUserConfigValue(userConfigValue.forbiddenURLs, pcOrigin, "Everyone")
        Dim valorMonitorizarWebs As String = getUserConfigValue(userConfigValue.monitorVisitedWebsites, pcOrigin, "Everyone")

        Using connection = getSqlConnection()
            Dim comando As DbCommand = getSqlCommandObject(connection)
            comando.CommandText = ""
            ' getUserConfigValue returns Nothing when a setting has no row. If(x, "") turns that
            ' into an empty string, so the copy writes "" instead of a null value.
            addParameter(comando, "@forbidAccess", If(valorBloquearWebs, ""), SqlDbType.VarChar)
            addParameter(comando, "@forbiddenURLs", If(valorUrlsProhibidas, ""), SqlDbType.VarChar)
            addParameter(comando, "@monitorVisited", If(valorMonitorizarWebs, ""), SqlDbType.VarChar)
            Dim pcIndex As Integer = 0
            For Each pc In pcsDestination
                ' Each destination gets its own numbered parameter, so two PCs use @pc0 and @pc1.
                ' The three value parameters are shared by every statement in the batch.
                Dim pcParam = "@pc" & pcIndex.ToString()
                addParameter(comando, pcParam, pc, SqlDbType.VarChar)
                ' An upsert per setting: update the row for this name and PC, and insert it only
                ' if nothing changed. The UPDATE matches any conUsu for that PC, while the INSERT
                ' writes 'Everyone'. The conNom literals must equal the userConfigValue member
                ' names.
                comando.CommandText &= "UPDATE configUsuarios SET conVal=@forbidAccess WHERE conNom='forbidAccessToSomeInternetWebsites' AND conPC=" & pcParam & "; " & vbCrLf
                ' SQLite has no IF statement, so the insert is a SELECT filtered by changes()=0,
                ' which is true only when the preceding UPDATE touched no row. SQL Server uses IF
                ' @@ROWCOUNT=0 for the same test.
                If (solvirioSettings.localSettings.sqlMode = solvirioSettings.localSettings.sqlModeValue.sqllite) Then
                    comando.CommandText &= "INSERT INTO configUsuarios(conNom,conVal,conPC,conUsu) SELECT 'forbidAccessToSomeInternetWebsites',@forbidAccess," & pcParam & ",'Everyone' WHERE changes()=0;" & vbCrLf & vbCrLf
                Else
                    comando.CommandText &= "IF @@ROWCOUNT=0 " & vbCrLf
                    comando.CommandText &= "INSERT INTO configUsuarios(conNom,conVal,conPC,conUsu) VALUES ('forbidAccessToSomeInternetWebsites',@forbidAccess," & pcParam & ",'Everyone');" & vbCrLf & vbCrLf
                End If
                comando.CommandText &= "UPDATE configUsuarios SET conVal=@forbiddenURLs WHERE conNom='forbiddenURLs' AND conPC=" & pcParam & "; " & vbCrLf
                If (solvirioSettings.localSettings.sqlMode = solvirioSettings.localSettings.sqlModeValue.sqllite) Then
                    comando.CommandText &= "INSERT INTO configUsuarios(conNom,conVal,conPC,conUsu) SELECT 'forbiddenURLs',@forbiddenURLs," & pcParam & ",'Everyone' WHERE changes()=0;" & vbCrLf & vbCrLf
                Else
                    comando.CommandText &= "IF @@ROWCOUNT=0" & vbCrLf
                    comando.CommandText &= "INSERT INTO configUsuarios(conNom,conVal,conPC,conUsu) VALUES ('forbiddenURLs',@forbiddenURLs," & pcParam & ",'Everyone'); " & vbCrLf & vbCrLf
                End If
                comando.CommandText &= "UPDATE configUsuarios SET conVal=@monitorVisited WHERE conNom='monitorVisitedWebsites' AND conPC=" & pcParam & "; " & vbCrLf
                If (solvirioSettings.localSettings.sqlMode = solvirioSettings.localSettings.sqlModeValue.sqllite) Then
                    comando.CommandText &= "INSERT INTO configUsuarios(conNom,conVal,conPC,conUsu) SELECT 'monitorVisitedWebsites',@monitorVisited," & pcParam & ",'Everyone' WHERE changes()=0;" & vbCrLf & vbCrLf
                Else
                    comando.CommandText &= "IF @@ROWCOUNT=0" & vbCrLf
                    comando.CommandText &= "INSERT INTO configUsuarios(conNom,conVal,conPC,conUsu) VALUES ('monitorVisitedWebsites',@monitorVisited," & pcParam & ",'Everyone'); " & vbCrLf & vbCrLf
                End If
                pcIndex += 1
            Next
            ' ExecuteNonQuery returns the total rows affected by all statements in the batch, so
            ' True means at least one row was updated or inserted. Errors of either kind are
            ' logged and return False.
            Try
                Return comando.ExecuteNonQuery() > 0
            Catch ex As AccessViolationException
                log.Anotacion(ex)
                Return False
            Catch ex As Exception
                log.Anotacion(ex)
                Return False
            End Try
        End Using
    End Function

    ''' <summary>
    ''' Uses the same upsert scheme as exportInternet for four file settings. It also copies every
    ''' directory of pcOrigin into Unidades for each destination. All reads, including
    ''' getListOfDirectories, happen before the shared command is taken.
    ''' </summary>
    Public Function exportFicheros(ByVal pcsDestination As List(Of String), ByVal pcOrigin As String) As Boolean
        Dim valorAppsIgnoradas As String = getUserConfigValue(userConfigValue.ignoredApplications, pcOrigin, "Everyone")
        Dim valorListaNegra As String = getUserConfigValue(userConfigValue.filtersBlackList, pcOrigin, "Everyone")
        Dim valorListaBlanca As String = getUserConfigValue(userConfigValue.filtersWhiteList, pcOrigin, "Everyone")
        Dim valorMonitorUSB As String = getUserConfigValue(userConfigValue.monitorUSB, pcOrigin, "Everyone")
        Dim directorios As List(Of directorio) = getListOfDirectories(pcOrigin)

        Using connection = getSqlConnection()
            Dim comando As DbCommand = getSqlCommandObject(connection)
            comando.CommandText = ""
            addParameter(comando, "@ignoredApps", If(valorAppsIgnoradas, ""), SqlDbType.VarChar)
            addParameter(comando, "@blackList", If(valorListaNegra, ""), SqlDbType.VarChar)
            addParameter(comando, "@whiteList", If(valorListaBlanca, ""), SqlDbType.VarChar)
            addParameter(comando, "@monitorUSB", If(valorMonitorUSB, ""), SqlDbType.VarChar)
            Dim pcIndex As Integer = 0
            For Each pc In pcsDestination
                Dim pcParam = "@pc" & pcIndex.ToString()
                addParameter(comando, pcParam, pc, SqlDbType.VarChar)
                comando.CommandText &= "UPDATE configUsuarios SET conVal=@ignoredApps WHERE conNom='ignoredApplications' AND conPC=" & pcParam & "; " & vbCrLf
                If (solvirioSettings.localSettings.sqlMode = solvirioSettings.localSettings.sqlModeValue.sqllite) Then
                    comando.CommandText &= "INSERT INTO configUsuarios(conNom,conVal,conPC,conUsu) SELECT 'ignoredApplications',@ignoredApps," & pcParam & ",'Everyone' WHERE changes()=0;" & vbCrLf & vbCrLf
                Else
                    comando.CommandText &= "IF @@ROWCOUNT=0 " & vbCrLf
                    comando.CommandText &= "INSERT INTO configUsuarios(conNom,conVal,conPC,conUsu) VALUES ('ignoredApplications',@ignoredApps," & pcParam & ",'Everyone');" & vbCrLf & vbCrLf
                End If
                comando.CommandText &= "UPDATE configUsuarios SET conVal=@blackList WHERE conNom='filtersBlackList' AND conPC=" & pcParam & "; " & vbCrLf
                If (solvirioSettings.localSettings.sqlMode = solvirioSettings.localSettings.sqlModeValue.sqllite) Then
                    comando.CommandText &= "INSERT INTO configUsuarios(conNom,conVal,conPC,conUsu) SELECT 'filtersBlackList',@blackList," & pcParam & ",'Everyone' WHERE changes()=0;" & vbCrLf & vbCrLf
                Else
                    comando.CommandText &= "IF @@ROWCOUNT=0" & vbCrLf
                    comando.CommandText &= "INSERT INTO configUsuarios(conNom,conVal,conPC,conUsu) VALUES ('filtersBlackList',@blackList," & pcParam & ",'Everyone'); " & vbCrLf & vbCrLf
                End If
                comando.CommandText &= "UPDATE configUsuarios SET conVal=@whiteList WHERE conNom='filtersWhiteList' AND conPC=" & pcParam & "; " & vbCrLf
                If (solvirioSettings.localSettings.sqlMode = solvirioSettings.localSettings.sqlModeValue.sqllite) Then
                    comando.CommandText &= "INSERT INTO configUsuarios(conNom,conVal,conPC,conUsu) SELECT 'filtersWhiteList',@whiteList," & pcParam & ",'Everyone' WHERE changes()=0;" & vbCrLf & vbCrLf
                Else
                    comando.CommandText &= "IF @@ROWCOUNT=0" & vbCrLf
                    comando.CommandText &= "INSERT INTO configUsuarios(conNom,conVal,conPC,conUsu) VALUES ('filtersWhiteList',@whiteList," & pcParam & ",'Everyone'); " & vbCrLf & vbCrLf
                End If
                comando.CommandText &= "UPDATE configUsuarios SET conVal=@monitorUSB WHERE conNom='monitorUSB' AND conPC=" & pcParam & "; " & vbCrLf
                If (solvirioSettings.localSettings.sqlMode = solvirioSettings.localSettings.sqlModeValue.sqllite) Then
                    comando.CommandText &= "INSERT INTO configUsuarios(conNom,conVal,conPC,conUsu) SELECT 'monitorUSB',@monitorUSB," & pcParam & ",'Everyone' WHERE changes()=0;" & vbCrLf & vbCrLf
                Else
                    comando.CommandText &= "IF @@ROWCOUNT=0" & vbCrLf
                    comando.CommandText &= "INSERT INTO configUsuarios(conNom,conVal,conPC,conUsu) VALUES ('monitorUSB',@monitorUSB," & pcParam & ",'Everyone'); " & vbCrLf & vbCrLf
                End If
                ' Directory parameters carry both indexes so names stay unique across the whole
                ' batch. The second directory of the first PC is @dir0_1, and the first directory
                ' of the second PC is @dir1_0.
                Dim dirIndex As Integer = 0
                For Each dir As directorio In directorios
                    Dim monitorizar As Short
                    ' One flag drives all five monitoring columns and is written into the text as
                    ' 1 or 0 instead of a parameter. uniEsFichero, uniRutaFichero and uniIndexando
                    ' always get 0, '-' and 1.
                    If dir.monitorizado Then
                        monitorizar = 1
                    Else
                        monitorizar = 0
                    End If
                    Dim dirParam = "@dir" & pcIndex.ToString() & "_" & dirIndex.ToString()
                    addParameter(comando, dirParam, dir.nombre, SqlDbType.VarChar)
                    ' The row is matched on name and PC, so the UPDATE rewrites its key columns
                    ' with the same values and only the flags change. When no row matched, the
                    ' INSERT that follows creates it.
                    comando.CommandText &= "UPDATE Unidades SET uniNom=" & dirParam & ", uniEquipo=" & pcParam & ", uniMonitorizar = " & monitorizar.ToString() & ", uniEsFichero=0, uniRutaFichero='-', uniMonSupresiones=" & monitorizar.ToString() & ",uniMonModificaciones=" & monitorizar.ToString() & ",uniMonCreaciones=" & monitorizar.ToString() & ",uniMonAccesos=" & monitorizar.ToString() & ",uniIndexando=1 WHERE uniNom=" & dirParam & " and uniEquipo=" & pcParam & ";" & vbCrLf
                    If (solvirioSettings.localSettings.sqlMode = solvirioSettings.localSettings.sqlModeValue.sqllite) Then
                        comando.CommandText &= "INSERT INTO Unidades (uniNom, uniEquipo, uniMonitorizar,uniEsFichero,uniRutaFichero,uniMonSupresiones,uniMonModificaciones,uniMonCreaciones,uniMonAccesos,uniIndexando) SELECT " & dirParam & ", " & pcParam & "," & monitorizar.ToString() & ",0,'-'," & monitorizar.ToString() & "," & monitorizar.ToString() & "," & monitorizar.ToString() & "," & monitorizar.ToString() & ",1 WHERE changes()=0;" & vbCrLf & vbCrLf
                    Else
                        comando.CommandText &= "IF @@ROWCOUNT=0" & vbCrLf
                        comando.CommandText &= "INSERT INTO Unidades (uniNom, uniEquipo, uniMonitorizar,uniEsFichero,uniRutaFichero,uniMonSupresiones,uniMonModificaciones,uniMonCreaciones,uniMonAccesos,uniIndexando) VALUES (" & dirParam & ", " & pcParam & "," & monitorizar.ToString() & ",0,'-'," & monitorizar.ToString() & "," & monitorizar.ToString() & "," & monitorizar.ToString() & "," & monitorizar.ToString() & ",1);" & vbCrLf & vbCrLf
                    End If
                    dirIndex += 1
                Next
                pcIndex += 1
            Next
            Try
                ' True when the combined batch changed at least one row, counting setting rows and
                ' directory rows together.
                Return comando.ExecuteNonQuery() > 0
            Catch ex As AccessViolationException
                log.Anotacion(ex)
                Return False
            Catch ex As Exception
                log.Anotacion(ex)
                Return False
            End Try
        End Using
    End Function

    Public Function exportAplicaciones(ByVal pcsDestination As List(Of String), ByVal pcOrigin As String) As Boolean
        Dim aplicaciones As List(Of aplicacion) = getListOfApplications(pcOrigin)

        Using connection = getSqlConnection()
            Dim comando As DbCommand = getSqlCommandObject(connection)
            comando.CommandText = ""
            Dim pcIndex As Integer = 0
            For Each pc In pcsDestination
                Dim pcParam = "@pc" & pcIndex.ToString()
                addParameter(comando, pcParam, pc, SqlDbType.VarChar)
                Dim appIndex As Integer = 0
                For Each app In aplicaciones
                    Dim modo As String = ""
                    ' The mode is stored as the text "113" or "win". getListOfApplications reads
                    ' "win" back as modoWindows and any other text as modo113.
                    If app.modo = aplicacion.modoMonitorizacion.modo113 Then
                        modo = "113"
                    Else
                        modo = "win"
                    End If
                    Dim monitorizar As String = ""
                    If app.monitorizado Then
                        monitorizar = "1"
                    Else
                        monitorizar = "0"
                    End If
                    Dim appParam = "@app" & pcIndex.ToString() & "_" & appIndex.ToString()
                    addParameter(comando, appParam, app.pro, SqlDbType.VarChar)
                    ' app.pro fills the name, process and path columns alike. The SQLite branch
                    ' adds an explicit ";" after the UPDATE so the INSERT starts a new statement.
                    ' The SQL Server branch separates its statements with line breaks and IF.
                    comando.CommandText &= "UPDATE Procesos SET proNom=" & appParam & ", proPro=" & appParam & ", proEquipo = " & pcParam & ", proRuta=" & appParam & ", proModoAutenticacion='" & modo & "', proMonitorizar='" & monitorizar & "' WHERE proNom=" & appParam & " and proEquipo=" & pcParam & vbCrLf
                    If (solvirioSettings.localSettings.sqlMode = solvirioSettings.localSettings.sqlModeValue.sqllite) Then
                        comando.CommandText &= ";" & vbCrLf
                        comando.CommandText &= "INSERT INTO Procesos (proNom, proPro, proEquipo,proRuta,proModoAutenticacion,proMonitorizar) SELECT " & appParam & ", " & appParam & ", " & pcParam & "," & appParam & ",'" & modo & "','" & monitorizar & "' WHERE changes()=0;" & vbCrLf & vbCrLf
                    Else
                        comando.CommandText &= "IF @@ROWCOUNT=0" & vbCrLf
                        comando.CommandText &= "INSERT INTO Procesos (proNom, proPro, proEquipo,proRuta,proModoAutenticacion,proMonitorizar) VALUES (" & appParam & ", " & appParam & ", " & pcParam & "," & appParam & ",'" & modo & "','" & monitorizar & "')" & vbCrLf & vbCrLf
                    End If
                    appIndex += 1
                Next
                pcIndex += 1
            Next
            Try
                Return comando.ExecuteNonQuery() > 0
            Catch ex As AccessViolationException
                log.Anotacion(ex)
                Return False
            Catch ex As Exception
                log.Anotacion(ex)
                Return False
            End Try
        End Using
    End Function

    ''' <summary>
    ''' Records one encryption event with both start and end set to the current time. Returns the
    ''' rows affected, normally 1, or -1 after logging an error. Uses a new command, not the shared
    ''' one.
    ''' </summary>
    Public Function addNewEncryption(ByVal fileName As String, ByVal userName As String, ByVal equipo As String) As Integer
        Using connection = getSqlConnection()
            Dim comando As DbCommand = getNewSqlCommandObject(connection)
            comando.CommandText = "INSERT INTO encriptaciones(accUsu, accFecIni, accFecFin, accPro, accEqu) VALUES(@usu, @fecIni, @fecFin, @pro, @equ);"
            Try
                addParameter(comando, "@usu", userName, SqlDbType.VarChar)
                addParameter(comando, "@fecIni", formatDateToYyMmDdString(DateTime.Now), SqlDbType.VarChar)
                addParameter(comando, "@fecFin", formatDateToYyMmDdString(DateTime.Now), SqlDbType.VarChar)
                addParameter(comando, "@pro", fileName, SqlDbType.VarChar)
                addParameter(comando, "@equ", equipo, SqlDbType.VarChar)
                Return comando.ExecuteNonQuery()
            Catch ex As Exception
                log.Anotacion(ex)
                Return -1
            End Try
        End Using
    End Function

    ''' <summary>
    ''' Only the date range is filtered in SQL. The user, file and PC filters run in memory through
    ''' getFilteredDataTable after encrypted cells are decrypted, so they match plaintext. Leaving
    ''' startDateFrom at its default, DateTime.MinValue, skips the date filter even when startDateTo
    ''' is given.
    ''' </summary>
    Public Function getEncryptionReportDT(Optional ByVal userFilter As String = "", Optional ByVal fileFilter As String = "", Optional ByVal pcFilter As String = "", Optional ByVal startDateFrom As DateTime = Nothing, Optional ByVal startDateTo As DateTime = Nothing) As DataTable
        Using connection = getSqlConnection()
            Dim comando As DbCommand = getSqlCommandObject(connection)
            comando.CommandText = "SELECT * FROM Encriptaciones WHERE 1=1 "
            If startDateFrom <> DateTime.MinValue Then
                ' The upper bound is startDateTo plus one day, so a "to" value at midnight takes
                ' in the whole last day. Dates are compared as text in the
                ' formatDateToYyMmDdString form.
                comando.CommandText &= "AND accFecIni >= '" & formatDateToYyMmDdString(startDateFrom) & "' AND accFecIni <= '" & formatDateToYyMmDdString(startDateTo.AddDays(1)) & "' "
            End If
            comando.CommandText &= "ORDER BY accId desc"
            Try
                Dim reader = comando.ExecuteReader()
                Dim table As New DataTable()
                Dim ds As New DataSet()
                ' The table sits in a DataSet with constraints turned off so that Load does not
                ' reject rows that break keys or nullability taken from the reader's schema.
                ds.EnforceConstraints = False
                ds.Tables.Add(table)
                Using reader
                    ds.Tables(0).Load(reader)
                End Using
                ' An empty filter gives LIKE '%%', which keeps every row whose column is not null.
                ' escapeLikeFilterValue makes wildcard and quote characters in the user's text
                ' match literally.
                Dim filtro = "accUsu LIKE '%" & escapeLikeFilterValue(userFilter) & "%' AND accPro LIKE '%" & escapeLikeFilterValue(fileFilter) & "%' "
                If pcFilter <> "" Then
                    ' The PC filter is an exact match, not a LIKE, and only its single quotes are
                    ' doubled.
                    filtro = filtro & "AND accEqu = '" & pcFilter.Replace("'", "''") & "'"
                End If
                Return getFilteredDataTable(table, filtro)
            Catch ex As Exception
                log.Anotacion(ex)
                Return New DataTable()
            End Try
        End Using
    End Function

    ''' <summary>
    ''' Turns the filtered table into report rows. Any conversion error, such as a null cell, throws
    ''' away the whole list: it is logged and an empty list is returned.
    ''' </summary>
    Public Function getEncryptionReport(Optional ByVal userFilter As String = "", Optional ByVal fileFilter As String = "", Optional ByVal pcFilter As String = "", Optional ByVal startDateFrom As DateTime = Nothing, Optional ByVal startDateTo As DateTime = Nothing) As List(Of encryptionReportRow)
        Try
            Dim table = getEncryptionReportDT(userFilter, fileFilter, pcFilter, startDateFrom, startDateTo)
            Dim rows As New List(Of encryptionReportRow)
            For Each row As DataRow In table.Rows
                Dim reportRow As New encryptionReportRow()
                reportRow.Equipo = CStr(row("accEqu"))
                reportRow.Fichero = CStr(row("accPro"))
                reportRow.Usuario = CStr(row("accUsu"))
                reportRow.FecIni = CStr(row("accFecIni"))
                rows.Add(reportRow)
            Next
            Return rows
        Catch ex As Exception
            log.Anotacion(ex)
            Return New List(Of encryptionReportRow)
        End Try
    End Function

    ''' <summary>
    ''' Deletes by primary key and returns True only when a row was removed. The id is sent as a
    ''' string with an Int DbType, and the provider converts it.
    ''' </summary>
    Public Function RemoveAplication(ByVal appId As Integer) As Boolean
        Try
            Using connection = getSqlConnection()
                Dim comando As DbCommand = getSqlCommandObject(connection)
                comando.CommandText = "DELETE FROM Procesos where proId = @id"
                addParameter(comando, "@id", CStr(appId), SqlDbType.Int)
                Return comando.ExecuteNonQuery() > 0
            End Using
        Catch ex As Exception
            log.Anotacion(ex)
            Return False
        End Try
    End Function

    Public Function AddAplication(ByVal apps As List(Of aplicacion)) As Boolean
        Using connection = getSqlConnection()
            Dim comando As DbCommand = getSqlCommandObject(connection)
            comando.CommandText = ""
            Try
                Dim i As Integer = 0
                For Each app In apps
                    ' applicationExists opens its own connection and uses a new command, so
                    ' calling it here does not clear the text and parameters already collected on
                    ' the shared command.
                    If applicationExists(app) Then
                        comando.CommandText &= "UPDATE Procesos SET proNom=@nom" & i.ToString() & ", proPro=@pro" & i.ToString() & ", proEquipo = @equipo" & i.ToString() & ", proRuta=@ruta" & i.ToString() & ", proModoAutenticacion=@modo" & i.ToString() & ", proMonitorizar=@monit" & i.ToString() & " WHERE proNom=@nom" & i.ToString() & " and proEquipo=@equipo" & i.ToString()
                    Else
                        comando.CommandText &= "INSERT INTO Procesos (proNom, proPro, proEquipo,proRuta,proModoAutenticacion,proMonitorizar) VALUES (@nom" & i.ToString() & ", @pro" & i.ToString() & ", @equipo" & i.ToString() & ",@ruta" & i.ToString() & ",@modo" & i.ToString() & ",@monit" & i.ToString() & ")"
                    End If
                    comando.CommandText &= ";"
                    addParameter(comando, "@nom" & i.ToString(), app.pro, SqlDbType.VarChar)
                    addParameter(comando, "@pro" & i.ToString(), app.pro, SqlDbType.VarChar)
                    addParameter(comando, "@equipo" & i.ToString(), app.equipo, SqlDbType.VarChar)
                    addParameter(comando, "@ruta" & i.ToString(), app.pro, SqlDbType.VarChar)
                    If app.modo = aplicacion.modoMonitorizacion.modo113 Then
                        addParameter(comando, "@modo" & i.ToString(), "113", SqlDbType.VarChar)
                    Else
                        addParameter(comando, "@modo" & i.ToString(), "win", SqlDbType.VarChar)
                    End If
                    ' Convert.ToInt32 gives 1 or 0, and CStr turns it into "1" or "0" for
                    ' addParameter's Bit branch to convert back to a Boolean.
                    addParameter(comando, "@monit" & i.ToString(), CStr(Convert.ToInt32(app.monitorizado)), SqlDbType.Bit)
                    i += 1
                Next
                ' With an empty list the command text stays empty. True means the batch changed at
                ' least one row.
                Return comando.ExecuteNonQuery() > 0
            Catch ex As Exception
                log.Anotacion(ex)
                Return False
            End Try
        End Using
    End Function

    ''' <summary>
    ''' A lookup error counts as "does not exist" and is not logged, so callers fall back to INSERT.
    ''' </summary>
    Private Function applicationExists(ByVal app As aplicacion) As Boolean
        Using connection = getSqlConnection()
            Dim comando As DbCommand = getNewSqlCommandObject(connection)
            comando.CommandText = "SELECT COUNT(proId) FROM procesos WHERE proNom=@nom and proEquipo=@equipo"
            Try
                addParameter(comando, "@nom", app.pro, SqlDbType.VarChar)
                addParameter(comando, "@equipo", app.equipo, SqlDbType.VarChar)
                Dim count As Integer = CInt(comando.ExecuteScalar())
                Return count > 0
            Catch ex As Exception
                Return False
            End Try
        End Using
    End Function

    ''' <summary>
    ''' Loads every Procesos row for one computer. Errors are logged and give an empty table, so
    ''' callers cannot tell a failure from a computer with no rows.
    ''' </summary>
    Private Function getListOfApplicationsDT(ByVal computerName As String) As DataTable
        Using connection = getSqlConnection()
            Dim comando As DbCommand = getSqlCommandObject(connection)
            comando.CommandText = "SELECT * FROM Procesos WHERE proEquipo = @pc"
            addParameter(comando, "@pc", computerName, SqlDbType.VarChar)
            Try
                Dim reader = comando.ExecuteReader()
                Dim table As New DataTable()
                Using reader
                    table.Load(reader)
                End Using
                Return table
            Catch ex As Exception
                log.Anotacion(ex)
                Return New DataTable()
            End Try
        End Using
    End Function

    ''' <summary>
    ''' Builds aplicacion objects with computerName as their PC and attaches the database id. A row
    ''' whose mode text is anything other than "win" becomes modo113.
    ''' </summary>
    Public Function getListOfApplications(ByVal computerName As String) As List(Of aplicacion)
        Try
            Dim table = getListOfApplicationsDT(computerName)
            Dim apps As New List(Of aplicacion)
            For Each row As DataRow In table.Rows
                Dim modo As aplicacion.modoMonitorizacion
                ' The row value is an Object, so this comparison with "win" is late-bound.
                If row("proModoAutenticacion") = "win" Then
                    modo = aplicacion.modoMonitorizacion.modoWindows
                Else
                    modo = aplicacion.modoMonitorizacion.modo113
                End If
                Dim app As New aplicacion(CStr(row("proNom")), computerName, modo, CBool(row("proMonitorizar")))
                app.id = CInt(row("proId"))
                apps.Add(app)
            Next
            Return apps
        Catch ex As Exception
            log.Anotacion(ex)
            Return New List(Of aplicacion)
        End Try
    End Function

    ''' <summary>
    ''' Inserts the access row and, in the same batch, selects the highest accId for that process,
    ''' user and PC. ExecuteScalar returns that value because the INSERT produces no result set.
    ''' Errors give -1.
    ''' </summary>
    Public Function addNewApplicationAccess(ByVal processName As String, ByVal userName As String, ByVal equipo As String, ByVal pid As Integer, ByVal permissionGranted As Boolean) As Integer
        Using connection = getSqlConnection()
            Dim comando As DbCommand = getNewSqlCommandObject(connection)
            comando.CommandText = "INSERT INTO accesos(accUsu, accFecIni, accFecFin, accPro, accEqu, Permitido, accPID) VALUES(@usu, @fecIni, @fecFin, @pro, @equ, @perm, @pid);SELECT Max(accId) AS Expr1 FROM accesos where accPro=@pro and accUsu=@usu and accEqu=@equ;"
            Try
                addParameter(comando, "@usu", userName, SqlDbType.VarChar)
                addParameter(comando, "@fecIni", formatDateToYyMmDdString(DateTime.Now), SqlDbType.VarChar)
                addParameter(comando, "@fecFin", formatDateToYyMmDdString(DateTime.Now), SqlDbType.VarChar)
                addParameter(comando, "@pro", processName, SqlDbType.VarChar)
                addParameter(comando, "@equ", equipo, SqlDbType.VarChar)
                If permissionGranted Then
                    addParameter(comando, "@perm", CStr(1), SqlDbType.Bit)
                Else
                    addParameter(comando, "@perm", CStr(0), SqlDbType.Bit)
                End If
                addParameter(comando, "@pid", CStr(pid), SqlDbType.Int)
                ' The returned id is what the caller keeps for this access.
                ' updateApplicationAccess then finds the row again through the PID, not through
                ' this id.
                Return CInt(comando.ExecuteScalar())
            Catch ex As Exception
                log.Anotacion(ex)
                Return -1
            End Try
        End Using
    End Function

    ''' <summary>
    ''' Sets the end time on the most recent access row, the one with the highest accId, for the
    ''' given PID, so older rows for a reused PID are left alone. Returns True when one row changed.
    ''' </summary>
    Public Function updateApplicationAccess(ByVal processId As String, ByVal closeDate As DateTime) As Boolean
        Using connection = getSqlConnection()
            Dim comando As DbCommand = getNewSqlCommandObject(connection)
            comando.CommandText = "UPDATE accesos SET accFecFin=@fecFin WHERE accId=(SELECT MAX(accId) FROM accesos WHERE accPID=@id);"
            Try
                addParameter(comando, "@fecFin", formatDateToYyMmDdString(closeDate), SqlDbType.VarChar)
                addParameter(comando, "@id", processId, SqlDbType.VarChar)
                Return comando.ExecuteNonQuery() > 0
            Catch ex As Exception
                log.Anotacion(ex)
                Return False
            End Try
        End Using
    End Function

    ''' <summary>
    ''' Same scheme as getEncryptionReportDT. The date range is applied in SQL; the text filters are
    ''' applied in memory after decryption, with the PC as an exact match.
    ''' </summary>
    Public Function getApplicationReportDT(Optional ByVal userFilter As String = "", Optional ByVal processFilter As String = "", Optional ByVal pcFilter As String = "", Optional ByVal startDateFrom As DateTime = Nothing, Optional ByVal startDateTo As DateTime = Nothing) As DataTable
        Using connection = getSqlConnection()
            Dim comando As DbCommand = getSqlCommandObject(connection)
            comando.CommandText = "SELECT accUsu,accFecIni,accFecFin,accPro,accEqu,Permitido,accPID FROM Accesos WHERE 1=1 "
            If startDateFrom <> DateTime.MinValue Then
                comando.CommandText &= "AND accFecIni >= '" & formatDateToYyMmDdString(startDateFrom) & "' AND accFecIni <= '" & formatDateToYyMmDdString(startDateTo.AddDays(1)) & "' "
            End If
            comando.CommandText &= "ORDER BY accId desc"
            Try
                Dim reader = comando.ExecuteReader()
                Dim table As New DataTable()
                Dim ds As New DataSet()
                ds.EnforceConstraints = False
                ds.Tables.Add(table)
                Using reader
                    ds.Tables(0).Load(reader)
                End Using
                Dim filtro = "accUsu LIKE '%" & escapeLikeFilterValue(userFilter) & "%' AND accPro LIKE '%" & escapeLikeFilterValue(processFilter) & "%' "
                If pcFilter <> "" Then
                    filtro = filtro & "AND accEqu = '" & pcFilter.Replace("'", "''") & "'"
                End If
                Return getFilteredDataTable(table, filtro)
            Catch ex As Exception
                log.Anotacion(ex)
                Return New DataTable()
            End Try
        End Using
    End Function

    ''' <summary>
    ''' Decrypts in place first so that the filter, written against plaintext, sees decrypted
    ''' values. Clone copies only the schema, and matching rows are copied by their value arrays
    ''' into a new table. A filter that DataTable.Select cannot parse throws to the caller's Catch.
    ''' </summary>
    Private Function getFilteredDataTable(ByVal table As DataTable, ByVal filter As String) As DataTable
        decryptRowsThatWereEncryptedBecauseLicenceWasExpired(table)
        Dim filtered As DataTable = table.Clone()
        For Each row As DataRow In table.Select(filter)
            filtered.Rows.Add(row.ItemArray)
        Next
        Return filtered
    End Function

    ''' <summary>
    ''' For url records, _url alone decides. When it starts with "encrypted_", all six text fields
    ''' have that prefix removed and are decrypted, and the other five fields' own prefixes are not
    ''' checked.
    ''' </summary>
    Private Sub decryptRowsThatWereEncryptedBecauseLicenceWasExpired(ByRef list As List(Of urlStruct))
        For Each url In list
            If url._url.StartsWith("encrypted_") Then
                url._equipo = solvirioSettings.Encriptar.DecryptText(url._equipo.Replace("encrypted_", ""))
                url._host = solvirioSettings.Encriptar.DecryptText(url._host.Replace("encrypted_", ""))
                url._ip = solvirioSettings.Encriptar.DecryptText(url._ip.Replace("encrypted_", ""))
                url._referer = solvirioSettings.Encriptar.DecryptText(url._referer.Replace("encrypted_", ""))
                url._url = solvirioSettings.Encriptar.DecryptText(url._url.Replace("encrypted_", ""))
                url._usuario = solvirioSettings.Encriptar.DecryptText(url._usuario.Replace("encrypted_", ""))
            End If
        Next
    End Sub

    ''' <summary>
    ''' Every column is made writable first, because a table loaded from a reader can mark columns
    ''' read-only and writing a cell would then throw.
    ''' </summary>
    Private Sub decryptRowsThatWereEncryptedBecauseLicenceWasExpired(ByRef table As DataTable)
        For Each column As DataColumn In table.Columns
            column.ReadOnly = False
        Next
        For Each row As DataRow In table.Rows
            Dim i As Integer = 0
            For Each value As Object In row.ItemArray
                ' Each cell is converted with CStr before the prefix test. A cell whose text
                ' starts with "encrypted_" is replaced by the decryption of the text after the
                ' prefix; other cells are left as they are.
                Dim text As String = CStr(value)
                If text.StartsWith("encrypted_") Then
                    row(i) = solvirioSettings.Encriptar.DecryptText(row(i).ToString().Replace("encrypted_", ""))
                End If
                i += 1
            Next
        Next
    End Sub

    ''' <summary>
    ''' Same mapping as getEncryptionReport, with the permission flag and the end time added.
    ''' </summary>
    Public Function getApplicationReport(Optional ByVal userFilter As String = "", Optional ByVal processFilter As String = "", Optional ByVal pcFilter As String = "", Optional ByVal startDateFrom As DateTime = Nothing, Optional ByVal startDateTo As DateTime = Nothing) As List(Of applicationReportRow)
        Try
            Dim table = getApplicationReportDT(userFilter, processFilter, pcFilter, startDateFrom, startDateTo)
            Dim rows As New List(Of applicationReportRow)
            For Each row As DataRow In table.Rows
                Dim reportRow As New applicationReportRow()
                reportRow.Equipo = CStr(row("accEqu"))
                reportRow.Permitido = CBool(row("Permitido"))
                reportRow.Proceso = CStr(row("accPro"))
                reportRow.Usuario = CStr(row("accUsu"))
                reportRow.FecIni = CStr(row("accFecIni"))
                reportRow.FecFin = CStr(row("accFecFin"))
                rows.Add(reportRow)
            Next
            Return rows
        Catch ex As Exception
            log.Anotacion(ex)
            Return New List(Of applicationReportRow)
        End Try
    End Function

    ''' <summary>
    ''' The cutoff counts 30 days per month, so removeOlderThanXMonths = 3 deletes rows whose start
    ''' text is earlier than now minus 90 days. ExecuteScalar is used only to run the DELETE. True
    ''' means no exception occurred, not that rows were removed.
    ''' </summary>
    Public Function removeOldApplicationAccesses(ByVal removeOlderThanXMonths As Integer) As Boolean
        Try
            Using connection = getSqlConnection()
                Dim comando As DbCommand = getSqlCommandObject(connection)
                Dim span As New TimeSpan(removeOlderThanXMonths * 30, 0, 0, 0, 0)
                Dim limite As DateTime = Now.Subtract(span)
                comando.CommandText = "DELETE FROM accesos WHERE accfecini < @fec"
                addParameter(comando, "@fec", formatDateToYyMmDdString(limite), SqlDbType.VarChar)
                comando.ExecuteScalar()
            End Using
            Return True
        Catch ex As Exception
            log.Anotacion(ex)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Returns the start time of the newest access row for the PC, using LIMIT 1 on SQLite and
    ''' TOP(1) on SQL Server.
    ''' </summary>
    Public Function getLastApplicationAccessDate(ByVal pc As String) As DateTime
        Using connection = getSqlConnection()
            Dim comando As DbCommand = getSqlCommandObject(connection)
            If (solvirioSettings.localSettings.sqlMode = solvirioSettings.localSettings.sqlModeValue.sqllite) Then
                comando.CommandText = "SELECT accFecIni FROM Accesos WHERE accEqu=@pc order by accid desc LIMIT 1"
            Else
                comando.CommandText = "SELECT top(1) accFecIni FROM Accesos WHERE accEqu=@pc order by accid desc"
            End If
            addParameter(comando, "@pc", pc, SqlDbType.VarChar)
            Try
                ' When there is no row, ExecuteScalar gives Nothing and CDate(Nothing) is
                ' DateTime.MinValue. An error also ends as MinValue, because Nothing returned as a
                ' DateTime is its default.
                Dim fecha As DateTime = CDate(comando.ExecuteScalar())
                Return fecha
            Catch ex As Exception
                log.Anotacion(ex)
                Return Nothing
            End Try
        End Using
    End Function

    ''' <summary>
    ''' Reads from the old database, filters every text field in SQL with LIKE parameters instead of
    ''' in memory, and has no decryption step. Empty filters add no condition.
    ''' </summary>
    Public Function getOldApplicationReportDT(Optional ByVal userFilter As String = "", Optional ByVal processFilter As String = "", Optional ByVal pcFilter As String = "", Optional ByVal startDateFrom As DateTime = Nothing, Optional ByVal startDateTo As DateTime = Nothing) As DataTable
        Using connection = getOldSqlConnection()
            Dim comando As DbCommand = getSqlCommandObject(connection)
            comando.CommandText = "SELECT * FROM Accesos WHERE 1=1 "
            If userFilter <> "" Then
                comando.CommandText &= "AND accUsu LIKE @usu "
                ' The % signs are added around the raw text, so % or _ typed by the user still
                ' work as LIKE wildcards here.
                addParameter(comando, "@usu", "%" & userFilter & "%", SqlDbType.VarChar)
            End If
            If processFilter <> "" Then
                comando.CommandText &= "AND accPro LIKE @pro "
                addParameter(comando, "@pro", "%" & processFilter & "%", SqlDbType.VarChar)
            End If
            If pcFilter <> "" Then
                comando.CommandText &= "AND accEqu LIKE @pc "
                addParameter(comando, "@pc", "%" & pcFilter & "%", SqlDbType.VarChar)
            End If
            If pcFilter <> "" Then
                comando.CommandText &= "AND accEqu LIKE @pc2 "
                addParameter(comando, "@pc2", "%" & pcFilter & "%", SqlDbType.VarChar)
            End If
            If startDateFrom <> DateTime.MinValue Then
                comando.CommandText &= "AND accFecIni >= '" & formatDateToYyMmDdString(startDateFrom) & "' AND accFecIni <= '" & formatDateToYyMmDdString(startDateTo.AddDays(1)) & "' "
            End If
            comando.CommandText &= "ORDER BY accId desc"
            Try
                Dim reader = comando.ExecuteReader()
                Dim table As New DataTable()
                Dim ds As New DataSet()
                ds.EnforceConstraints = False
                ds.Tables.Add(table)
                Using reader
                    ds.Tables(0).Load(reader)
                End Using
                Return table
            Catch ex As Exception
                log.Anotacion(ex)
                Return New DataTable()
            End Try
        End Using
    End Function

    Public Function getOldApplicationReport(Optional ByVal userFilter As String = "", Optional ByVal processFilter As String = "", Optional ByVal pcFilter As String = "", Optional ByVal startDateFrom As DateTime = Nothing, Optional ByVal startDateTo As DateTime = Nothing) As List(Of applicationReportRow)
        Try
            Dim table = getOldApplicationReportDT(userFilter, processFilter, pcFilter, startDateFrom, startDateTo)
            Dim rows As New List(Of applicationReportRow)
            For Each row As DataRow In table.Rows
                Dim reportRow As New applicationReportRow()
                reportRow.Equipo = CStr(row("accEqu"))
                reportRow.Permitido = CBool(row("Permitido"))
                reportRow.Proceso = CStr(row("accPro"))
                reportRow.Usuario = CStr(row("accUsu"))
                reportRow.FecIni = CStr(row("accFecIni"))
                reportRow.FecFin = CStr(row("accFecFin"))
                rows.Add(reportRow)
            Next
            Return rows
        Catch ex As Exception
            log.Anotacion(ex)
            Return New List(Of applicationReportRow)
        End Try
    End Function

    ''' <summary>
    ''' Old-database file report. All text filters go to SQL as LIKE parameters, and the date range
    ''' is written in as text, as in the other reports.
    ''' </summary>
    Public Function getOldFileReportDT(Optional ByVal nameFilter As String = "", Optional ByVal dateFilterFrom As DateTime = Nothing, Optional ByVal dateFilterTo As DateTime = Nothing, Optional ByVal typeFilter As String = "", Optional ByVal pcFilter As String = "", Optional ByVal pcAccessedFilter As String = "", Optional ByVal programUsedFilter As String = "", Optional ByVal userFilter As String = "") As DataTable
        Using connection = getOldSqlConnection()
            Dim comando As DbCommand = getSqlCommandObject(connection)
            comando.CommandText = "SELECT * FROM Ficheros WHERE 1=1 "
            If nameFilter <> "" Then
                comando.CommandText &= "AND ficNom LIKE @nom "
                addParameter(comando, "@nom", "%" & nameFilter & "%", SqlDbType.VarChar)
            End If
            If dateFilterFrom <> DateTime.MinValue Then
                comando.CommandText &= "AND ficFec >= '" & formatDateToYyMmDdString(dateFilterFrom) & "' AND ficFec <= '" & formatDateToYyMmDdString(dateFilterTo.AddDays(1)) & "' "
            End If
            If typeFilter <> "" Then
                comando.CommandText &= "AND ficTip LIKE @tip "
                addParameter(comando, "@tip", "%" & typeFilter & "%", SqlDbType.VarChar)
            End If
            If pcFilter <> "" Then
                comando.CommandText &= "AND ficIp LIKE @ip "
                addParameter(comando, "@ip", "%" & pcFilter & "%", SqlDbType.VarChar)
            End If
            If pcAccessedFilter <> "" Then
                comando.CommandText &= "AND ficIpOrigen LIKE @ipo "
                addParameter(comando, "@ipo", "%" & pcAccessedFilter & "%", SqlDbType.VarChar)
            End If
            If programUsedFilter <> "" Then
                comando.CommandText &= "AND ficPrograma LIKE @app "
                addParameter(comando, "@app", "%" & programUsedFilter & "%", SqlDbType.VarChar)
            End If
            If userFilter <> "" Then
                comando.CommandText &= "AND ficUsu LIKE @usu "
                addParameter(comando, "@usu", "%" & userFilter & "%", SqlDbType.VarChar)
            End If
            comando.CommandText &= "ORDER BY ficId desc"
            Try
                Dim reader = comando.ExecuteReader()
                Dim table As New DataTable()
                Dim ds As New DataSet()
                ds.EnforceConstraints = False
                ds.Tables.Add(table)
                Using reader
                    ds.Tables(0).Load(reader)
                    ' Returning inside the reader's Using still disposes the reader before the
                    ' table leaves the method.
                    Return table
                End Using
            Catch ex As Exception
                log.Anotacion(ex)
                Return New DataTable()
            End Try
        End Using
    End Function

    ''' <summary>
    ''' Maps Ficheros columns to fileReportRow, with ficIp reported as the PC and ficIpOrigen as the
    ''' accessed PC.
    ''' </summary>
    Public Function getOldFileReport(Optional ByVal nameFilter As String = "", Optional ByVal dateFilterFrom As DateTime = Nothing, Optional ByVal dateFilterTo As DateTime = Nothing, Optional ByVal typeFilter As String = "", Optional ByVal pcFilter As String = "", Optional ByVal pcAccessedFilter As String = "", Optional ByVal programUsedFilter As String = "", Optional ByVal userFilter As String = "") As List(Of fileReportRow)
        Try
            Dim table = getOldFileReportDT(nameFilter, dateFilterFrom, dateFilterTo, typeFilter, pcFilter, pcAccessedFilter, programUsedFilter, userFilter)
            Dim rows As New List(Of fileReportRow)
            For Each row As DataRow In table.Rows
                Dim reportRow As New fileReportRow()
                reportRow.NombreFichero = CStr(row("ficNom"))
                reportRow.FechaAcceso = CStr(row("ficFec"))
                reportRow.TipoAcceso = CStr(row("ficTip"))
                reportRow.Equipo = CStr(row("ficIp"))
                reportRow.EquipoAccedido = CStr(row("ficIpOrigen"))
                reportRow.Oculto = CBool(row("ficOcu"))
                reportRow.ProgramaUsado = CStr(row("ficPrograma"))
                reportRow.Usuario = CStr(row("ficUsu"))
                rows.Add(reportRow)
            Next
            Return rows
        Catch ex As Exception
            log.Anotacion(ex)
            Return New List(Of fileReportRow)
        End Try
    End Function

    ''' <summary>
    ''' Old-database encryption report with LIKE filters in SQL. The PC is matched with LIKE here,
    ''' where getEncryptionReportDT uses an exact match.
    ''' </summary>
    Public Function getOldEncryptionReportDT(Optional ByVal userFilter As String = "", Optional ByVal fileFilter As String = "", Optional ByVal pcFilter As String = "", Optional ByVal startDateFrom As DateTime = Nothing, Optional ByVal startDateTo As DateTime = Nothing) As DataTable
        Using connection = getOldSqlConnection()
            Dim comando As DbCommand = getSqlCommandObject(connection)
            comando.CommandText = "SELECT * FROM Encriptaciones WHERE 1=1 "
            If userFilter <> "" Then
                comando.CommandText &= "AND accUsu LIKE @usu "
                addParameter(comando, "@usu", "%" & userFilter & "%", SqlDbType.VarChar)
            End If
            If fileFilter <> "" Then
                comando.CommandText &= "AND accPro LIKE @pro "
                addParameter(comando, "@pro", "%" & fileFilter & "%", SqlDbType.VarChar)
            End If
            If pcFilter <> "" Then
                comando.CommandText &= "AND accEqu LIKE @equ "
                addParameter(comando, "@equ", "%" & pcFilter & "%", SqlDbType.VarChar)
            End If
            If startDateFrom <> DateTime.MinValue Then
                comando.CommandText &= "AND accFecIni >= '" & formatDateToYyMmDdString(startDateFrom) & "' AND accFecIni <= '" & formatDateToYyMmDdString(startDateTo.AddDays(1)) & "' "
            End If
            comando.CommandText &= "ORDER BY accId desc"
            Try
                Dim reader = comando.ExecuteReader()
                Dim table As New DataTable()
                Dim ds As New DataSet()
                ds.EnforceConstraints = False
                ds.Tables.Add(table)
                Using reader
                    ds.Tables(0).Load(reader)
                End Using
                Return table
            Catch ex As Exception
                log.Anotacion(ex)
                Return New DataTable()
            End Try
        End Using
    End Function

    Public Function getOldEncryptionReport(Optional ByVal userFilter As String = "", Optional ByVal fileFilter As String = "", Optional ByVal pcFilter As String = "", Optional ByVal startDateFrom As DateTime = Nothing, Optional ByVal startDateTo As DateTime = Nothing) As List(Of encryptionReportRow)
        Try
            Dim table = getOldEncryptionReportDT(userFilter, fileFilter, pcFilter, startDateFrom, startDateTo)
            Dim rows As New List(Of encryptionReportRow)
            For Each row As DataRow In table.Rows
                Dim reportRow As New encryptionReportRow()
                reportRow.Equipo = CStr(row("accEqu"))
                reportRow.Fichero = CStr(row("accPro"))
                reportRow.Usuario = CStr(row("accUsu"))
                reportRow.FecIni = CStr(row("accFecIni"))
                rows.Add(reportRow)
            Next
            Return rows
        Catch ex As Exception
            log.Anotacion(ex)
            Return New List(Of encryptionReportRow)
        End Try
    End Function

    ''' <summary>
    ''' Upsert of one per-user setting, keyed by enum name, PC and user. Returns the result as text:
    ''' "True" when a row changed, "False" when none did or on error.
    ''' </summary>
    Public Function addUserConfigValue(ByVal configName As userConfigValue, ByVal value As String, ByVal PcName As String, Optional ByVal userName As String = "Everyone") As String
        Using connection = getSqlConnection()
            Dim comando As DbCommand
            Dim nombre As String = configName.ToString()
            ' The existence check runs before the shared command is fetched. It opens its own
            ' connection with a new command, so it cannot disturb the command used below.
            If userConfigValueExists(nombre, PcName, userName) Then
                comando = getSqlCommandObject(connection)
                comando.CommandText = "UPDATE configUsuarios SET conVal=@val WHERE conNom=@nom AND conPC=@pc AND conUsu=@usu"
            Else
                comando = getSqlCommandObject(connection)
                comando.CommandText = "INSERT INTO configUsuarios (conNom,conPC,conVal, conUsu) VALUES (@nom,@pc,@val,@usu)"
            End If
            Try
                addParameter(comando, "@val", value, SqlDbType.VarChar)
                addParameter(comando, "@nom", nombre, SqlDbType.VarChar)
                addParameter(comando, "@pc", PcName, SqlDbType.VarChar)
                addParameter(comando, "@usu", userName, SqlDbType.VarChar)
                Return CStr(comando.ExecuteNonQuery() > 0)
            Catch ex As AccessViolationException
                log.Anotacion(ex)
                Return CStr(False)
            Catch ex As Exception
                log.Anotacion(ex)
                Return CStr(False)
            End Try
        End Using
    End Function

    ''' <summary>
    ''' Counts matching rows. An error counts as absent and is not logged, which sends
    ''' addUserConfigValue down the INSERT path.
    ''' </summary>
    Private Function userConfigValueExists(ByVal configName As String, ByVal PcName As String, Optional ByVal userName As String = "Everyone") As Boolean
        Using connection = getSqlConnection()
            Dim comando As DbCommand = getNewSqlCommandObject(connection)
            comando.CommandText = "SELECT COUNT(conNom) FROM configUsuarios WHERE conNom=@nom and conPC=@pc and conUsu=@usu"
            Try
                addParameter(comando, "@nom", configName, SqlDbType.VarChar)
                addParameter(comando, "@pc", PcName, SqlDbType.VarChar)
                addParameter(comando, "@usu", userName, SqlDbType.VarChar)
                Dim count As Integer = CInt(comando.ExecuteScalar())
                Return count > 0
            Catch ex As Exception
                Return False
            End Try
        End Using
    End Function

    ''' <summary>
    ''' Returns the setting's text for the given PC and user. With no matching row, ExecuteScalar
    ''' gives Nothing and CStr keeps it Nothing, which is why the export methods wrap the result in
    ''' If(x, ""). Errors return "".
    ''' </summary>
    Public Function getUserConfigValue(ByVal configName As userConfigValue, ByVal PcName As String, Optional ByVal userName As String = "Everyone") As String
        Using connection = getSqlConnection()
            Dim comando As DbCommand = getSqlCommandObject(connection)
            Dim nombre As String = configName.ToString()
            comando.CommandText = "SELECT conVal from configUsuarios WHERE conNom=@valname and conPC=@pc and conUsu=@usu"
            addParameter(comando, "@valname", nombre, SqlDbType.VarChar)
            addParameter(comando, "@pc", PcName, SqlDbType.VarChar)
            addParameter(comando, "@usu", userName, SqlDbType.VarChar)
            Try
                Return CStr(comando.ExecuteScalar())
            Catch ex As Exception
                log.Anotacion(ex)
                Return ""
            End Try
        End Using
    End Function

    ''' <summary>
    ''' The key is written into the text from the enum name, so only configValue names ever reach
    ''' the SQL. A missing row gives Nothing and an error gives "".
    ''' </summary>
    Public Function getConfigValue(ByVal configName As configValue) As String
        Using connection = getSqlConnection()
            Dim comando As DbCommand = getSqlCommandObject(connection)
            comando.CommandText = "SELECT conVal from config WHERE conNom='" & configName.ToString() & "'"
            Try
                Return CStr(comando.ExecuteScalar())
            Catch ex As Exception
                log.Anotacion(ex)
                Return ""
            End Try
        End Using
    End Function

    ''' <summary>
    ''' Upsert into the global config table, keyed by the enum name. Like addUserConfigValue, it
    ''' returns "True" or "False" as text.
    ''' </summary>
    Public Function addConfigValue(ByVal configName As configValue, ByVal value As String) As String
        Using connection = getSqlConnection()
            Dim comando As DbCommand
            Dim nombre As String = configName.ToString()
            If configValueExists(nombre) Then
                comando = getSqlCommandObject(connection)
                comando.CommandText = "UPDATE config SET conVal=@val WHERE conNom=@nom"
            Else
                comando = getSqlCommandObject(connection)
                comando.CommandText = "INSERT INTO config (conNom,conVal) VALUES (@nom,@val)"
            End If
            Try
                addParameter(comando, "@val", value, SqlDbType.VarChar)
                addParameter(comando, "@nom", nombre, SqlDbType.VarChar)
                Return CStr(comando.ExecuteNonQuery() > 0)
            Catch ex As Exception
                log.Anotacion(ex)
                Return CStr(False)
            End Try
        End Using
    End Function

    ''' <summary>
    ''' An error counts as absent and is not logged, so addConfigValue falls back to INSERT.
    ''' </summary>
    Private Function configValueExists(ByVal configName As String) As Boolean
        Using connection = getSqlConnection()
            Dim comando As DbCommand = getNewSqlCommandObject(connection)
            comando.CommandText = "SELECT COUNT(conNom) FROM config WHERE conNom=@nom"
            Try
                addParameter(comando, "@nom", configName, SqlDbType.VarChar)
                Dim count As Integer = CInt(comando.ExecuteScalar())
                Return count > 0
            Catch ex As Exception
                Return False
            End Try
        End Using
    End Function

    ''' <summary>
    ''' Loads every row of usuarios113 with no filter. Errors are logged and give an empty table.
    ''' </summary>
    Private Function getListOfPublicUsersDT() As DataTable
        Using connection = getSqlConnection()
            Dim comando As DbCommand = getSqlCommandObject(connection)
            comando.CommandText = "SELECT * FROM usuarios113"
            Try
                Dim reader = comando.ExecuteReader()
                Dim table As New DataTable()
                Using reader
                    table.Load(reader)
                End Using
                Return table
            Catch ex As Exception
                log.Anotacion(ex)
                Return New DataTable()
            End Try
        End Using
    End Function

    ''' <summary>
    ''' Builds publicUser objects with pwd and observaciones trimmed. If any row fails to convert,
    ''' such as a null date, the whole list is lost: the exception is logged, handed back through
    ''' pex, and an empty list is returned.
    ''' </summary>
    Public Function getListOfPublicUsers(Optional ByRef pex As Exception = Nothing) As List(Of publicUser)
        Try
            Dim table = getListOfPublicUsersDT()
            Dim users As New List(Of publicUser)
            For Each row As DataRow In table.Rows
                Dim user As New publicUser(CStr(row("login")), CDate(row("caducidad")), CDate(row("caducidadPwd")), CStr(row("pwd").trim()), CStr(row("observaciones").trim()))
                user.id = CInt(row("id"))
                users.Add(user)
            Next
            Return users
        Catch ex As Exception
            log.Anotacion(ex)
            pex = ex
            Return New List(Of publicUser)
        End Try
    End Function

    Public Function AddPublicUser(ByVal user As publicUser) As Boolean
        Using connection = getSqlConnection()
            Dim comando As DbCommand = getSqlCommandObject(connection)
            Dim esActualizacion As Boolean = False
            ' An id of 0 means a user not yet saved, so it is inserted. A non-zero id is updated
            ' only when publicUserExists finds it; otherwise that user is inserted as well.
            If user.id = 0 Then
                comando.CommandText = "INSERT INTO Usuarios113 (login, nombre, dni,caducidad,observaciones,caducidadPwd,pwd)VALUES (@login, @nombre, @dni,@caducidad,@obs,@caducidadpwd,@pwd)"
            ElseIf publicUserExists(user) Then
                esActualizacion = True
                comando.CommandText = "UPDATE Usuarios113 SET login=@login, nombre=@nombre, dni = @dni, caducidad=@caducidad, observaciones=@obs, caducidadPwd=@caducidadPwd, pwd=@pwd WHERE id=@id"
            Else
                comando.CommandText = "INSERT INTO Usuarios113 (login, nombre, dni,caducidad,observaciones,caducidadPwd,pwd)VALUES (@login, @nombre, @dni,@caducidad,@obs,@caducidadpwd,@pwd)"
            End If
            Try
                ' Both login and nombre come from user.nombre, and dni is a fixed "-". The two
                ' expiry dates are stored as DateTime.ToString() text, whose format follows the
                ' current culture.
                addParameter(comando, "@login", user.nombre, SqlDbType.VarChar)
                addParameter(comando, "@nombre", user.nombre, SqlDbType.VarChar)
                addParameter(comando, "@dni", "-", SqlDbType.VarChar)
                addParameter(comando, "@caducidad", user.CaducidadCuenta.ToString(), SqlDbType.VarChar)
                addParameter(comando, "@obs", user.observaciones, SqlDbType.VarChar)
                addParameter(comando, "@caducidadpwd", user.CaducidadPassword.ToString(), SqlDbType.VarChar)
                addParameter(comando, "@pwd", user.password, SqlDbType.VarChar)
                ' @id is added only for the UPDATE, the one statement that refers to it.
                If esActualizacion Then
                    addParameter(comando, "@id", CStr(user.id), SqlDbType.Int)
                End If
                Return comando.ExecuteNonQuery() > 0
            Catch ex As Exception
                log.Anotacion(ex)
                Return False
            End Try
        End Using
    End Function

    ''' <summary>
    ''' Checks by id alone. Errors count as absent and are not logged.
    ''' </summary>
    Private Function publicUserExists(ByVal user As publicUser) As Boolean
        Using connection = getSqlConnection()
            Dim comando As DbCommand = getNewSqlCommandObject(connection)
            comando.CommandText = "SELECT COUNT(id) FROM Usuarios113 WHERE id=@id"
            Try
                addParameter(comando, "@id", CStr(user.id), SqlDbType.Int)
                Dim count As Integer = CInt(comando.ExecuteScalar())
                Return count > 0
            Catch ex As Exception
                Return False
            End Try
        End Using
    End Function

    ''' <summary>
    ''' Deletes by id and returns True when a row was removed.
    ''' </summary>
    Public Function RemovePublicUser(ByVal userId As Integer) As Boolean
        Using connection = getSqlConnection()
            Try
                Dim comando As DbCommand = getSqlCommandObject(connection)
                comando.CommandText = "DELETE FROM Usuarios113 where id = @id"
                addParameter(comando, "@id", CStr(userId), SqlDbType.Int)
                Return comando.ExecuteNonQuery() > 0
            Catch ex As Exception
                log.Anotacion(ex)
                Return False
            End Try
        End Using
    End Function

    ''' <summary>
    ''' Upsert of one application permission for one user. Whether to update or insert is decided by
    ''' permissionToPublicUserExists.
    ''' </summary>
    Public Function addPermissionToPublicUser(ByVal applicationId As Integer, ByVal userId As Integer, ByVal permission As applicationPermissionForUser) As Boolean
        Using connection = getSqlConnection()
            Dim comando As DbCommand = getSqlCommandObject(connection)
            If permissionToPublicUserExists(applicationId, userId) Then
                comando.CommandText = "UPDATE ProcesosUsuariosPermisos SET permiso=@perm WHERE idProceso=@idproc AND idUsuario=@idUsu"
            Else
                comando.CommandText = "INSERT INTO ProcesosUsuariosPermisos (idProceso,idUsuario,permiso) VALUES (@idproc,@idUsu,@perm)"
            End If
            Try
                ' The stored codes differ from the enum numbers: denied is written as 0 and
                ' granted, with its aliases, as 3.
                If permission = applicationPermissionForUser.denied Then
                    addParameter(comando, "@perm", CStr(0), SqlDbType.Int)
                ElseIf permission = applicationPermissionForUser.granted Then
                    addParameter(comando, "@perm", CStr(3), SqlDbType.Int)
                End If
                addParameter(comando, "@idproc", CStr(applicationId), SqlDbType.Int)
                addParameter(comando, "@idUsu", CStr(userId), SqlDbType.Int)
                Return comando.ExecuteNonQuery() > 0
            Catch ex As Exception
                log.Anotacion(ex)
                Return False
            End Try
        End Using
    End Function

    ''' <summary>
    ''' Errors count as absent and are not logged, so addPermissionToPublicUser inserts.
    ''' </summary>
    Private Function permissionToPublicUserExists(ByVal applicationId As Integer, ByVal userId As Integer) As Boolean
        Using connection = getSqlConnection()
            Dim comando As DbCommand = getNewSqlCommandObject(connection)
            comando.CommandText = "SELECT COUNT(idProceso) FROM ProcesosUsuariosPermisos WHERE idProceso=@idpro and idUsuario=@idusu"
            Try
                addParameter(comando, "@idpro", CStr(applicationId), SqlDbType.Int)
                addParameter(comando, "@idusu", CStr(userId), SqlDbType.Int)
                Dim count As Integer = CInt(comando.ExecuteScalar())
                Return count > 0
            Catch ex As Exception
                Return False
            End Try
        End Using
    End Function

    Public Function getPublicuserPermissionForApplication(ByVal userId As Integer, ByVal applicationId As Integer) As applicationPermissionForUser
        Using connection = getSqlConnection()
            Dim comando As DbCommand = getSqlCommandObject(connection)
            ' Starting at 3 makes a missing permission row read as granted. If several rows match,
            ' the last one read wins. Only 0 maps to denied, and any error also returns granted.
            Dim permiso As Integer = 3
            comando.CommandText = "SELECT permiso FROM ProcesosUsuariosPermisos WHERE idUsuario=@idusu AND idProceso=@idpro"
            Try
                addParameter(comando, "@idpro", CStr(applicationId), SqlDbType.Int)
                addParameter(comando, "@idusu", CStr(userId), SqlDbType.Int)
                Dim reader = comando.ExecuteReader()
                Using reader
                    While reader.Read()
                        permiso = CInt(reader(0))
                    End While
                End Using
                If permiso = 0 Then
                    Return applicationPermissionForUser.denied
                End If
                Return applicationPermissionForUser.granted
            Catch ex As Exception
                log.Anotacion(ex)
                Return applicationPermissionForUser.granted
            End Try
        End Using
    End Function

    ''' <summary>
    ''' The date range is applied in SQL. The five text filters are applied in memory with escaped
    ''' LIKE patterns, and the PC as an exact match on ficIp, after decryption.
    ''' </summary>
    Public Function getFileReportDT(Optional ByVal nameFilter As String = "", Optional ByVal dateFilterFrom As DateTime = Nothing, Optional ByVal dateFilterTo As DateTime = Nothing, Optional ByVal typeFilter As String = "", Optional ByVal pcFilter As String = "", Optional ByVal pcAccessedFilter As String = "", Optional ByVal programUsedFilter As String = "", Optional ByVal userFilter As String = "") As DataTable
        Using connection = getSqlConnection()
            Dim comando As DbCommand = getSqlCommandObject(connection)
            comando.CommandText = "SELECT * FROM Ficheros WHERE 1=1 "
            If dateFilterFrom <> DateTime.MinValue Then
                comando.CommandText &= "AND ficFec >= '" & formatDateToYyMmDdString(dateFilterFrom) & "' AND ficFec <= '" & formatDateToYyMmDdString(dateFilterTo.AddDays(1)) & "' "
            End If
            comando.CommandText &= "ORDER BY ficId desc"
            Try
                Dim reader = comando.ExecuteReader()
                Dim table As New DataTable()
                Dim ds As New DataSet()
                ds.EnforceConstraints = False
                ds.Tables.Add(table)
                Using reader
                    ds.Tables(0).Load(reader)
                End Using
                ' Each empty filter becomes LIKE '%%', so a row is dropped only when the column is
                ' null or its text fails a given filter.
                Dim filtro = "ficNom LIKE '%" & escapeLikeFilterValue(nameFilter) & "%' AND ficTip LIKE '%" & escapeLikeFilterValue(typeFilter) & "%' AND ficIpOrigen LIKE '%" & escapeLikeFilterValue(pcAccessedFilter) & "%' AND ficPrograma LIKE '%" & escapeLikeFilterValue(programUsedFilter) & "%' AND ficUsu LIKE '%" & escapeLikeFilterValue(userFilter) & "%' "
                If pcFilter <> "" Then
                    filtro = filtro & "AND ficIp = '" & pcFilter.Replace("'", "''") & "'"
                End If
                Return getFilteredDataTable(table, filtro)
            Catch ex As Exception
                log.Anotacion(ex)
                Return New DataTable()
            End Try
        End Using
    End Function

    Public Function getFileReport(Optional ByVal nameFilter As String = "", Optional ByVal dateFilterFrom As DateTime = Nothing, Optional ByVal dateFilterTo As DateTime = Nothing, Optional ByVal typeFilter As String = "", Optional ByVal pcFilter As String = "", Optional ByVal pcAccessedFilter As String = "", Optional ByVal programUsedFilter As String = "", Optional ByVal userFilter As String = "") As List(Of fileReportRow)
        Try
            Dim table = getFileReportDT(nameFilter, dateFilterFrom, dateFilterTo, typeFilter, pcFilter, pcAccessedFilter, programUsedFilter, userFilter)
            Dim rows As New List(Of fileReportRow)
            For Each row As DataRow In table.Rows
                Dim reportRow As New fileReportRow()
                reportRow.NombreFichero = CStr(row("ficNom"))
                reportRow.FechaAcceso = CStr(row("ficFec"))
                reportRow.TipoAcceso = CStr(row("ficTip"))
                reportRow.Equipo = CStr(row("ficIp"))
                reportRow.EquipoAccedido = CStr(row("ficIpOrigen"))
                reportRow.Oculto = CBool(row("ficOcu"))
                reportRow.ProgramaUsado = CStr(row("ficPrograma"))
                reportRow.Usuario = CStr(row("ficUsu"))
                rows.Add(reportRow)
            Next
            Return rows
        Catch ex As Exception
            log.Anotacion(ex)
            Return New List(Of fileReportRow)
        End Try
    End Function

    Public Function addNewFileAccess(ByVal rows As eventLogRows) As Boolean
        Try
            Using connection = getSqlConnection()
                Dim comando As DbCommand = getNewSqlCommandObject(connection)
                comando.CommandText = ""
                Dim i As Integer = 0
                ' With i running from 0 to 19, the batch runs once the 20th row is added. For 45
                ' rows that means two batches of 20 inside the loop and one of 5 after it.
                Dim maxRows As Integer = 19
                For Each row In rows.log
                    comando.CommandText &= "INSERT INTO ficheros(ficNom, ficIp, ficFec, ficTip, ficUsu, ficOcu, ficIpOrigen, ficPrograma) VALUES (@nom" & i.ToString() & ", @ip" & i.ToString() & ", @fec" & i.ToString() & ", @tip" & i.ToString() & ", @usu" & i.ToString() & ", @ocu" & i.ToString() & ",@ipo" & i.ToString() & ",@app" & i.ToString() & ");"
                    ' Empty strings become a single space and a MinValue date becomes the current
                    ' time, so every column receives a value.
                    If row.fichero = "" Then
                        row.fichero = " "
                    End If
                    If row.equipoUsado = "" Then
                        row.equipoUsado = " "
                    End If
                    If row.fecha = DateTime.MinValue Then
                        row.fecha = DateTime.Now
                    End If
                    ' A tipoAcceso whose text is empty falls back to Accedido.
                    If row.tipoAcceso.ToString() = "" Then
                        row.tipoAcceso = EventLogRow.tipoDeAcceso.Accedido
                    End If
                    If row.usuario = "" Then
                        row.usuario = " "
                    End If
                    If row.equipoAccedido = "" Then
                        row.equipoAccedido = " "
                    End If
                    If row.programa = "" Then
                        row.programa = " "
                    End If
                    addParameter(comando, "@nom" & i.ToString(), row.fichero, SqlDbType.VarChar)
                    addParameter(comando, "@ip" & i.ToString(), row.equipoUsado, SqlDbType.VarChar)
                    addParameter(comando, "@fec" & i.ToString(), formatDateToYyMmDdString(row.fecha), SqlDbType.VarChar)
                    addParameter(comando, "@tip" & i.ToString(), row.tipoAcceso.ToString(), SqlDbType.VarChar)
                    addParameter(comando, "@usu" & i.ToString(), row.usuario, SqlDbType.VarChar)
                    ' ficOcu is always written as 0.
                    addParameter(comando, "@ocu" & i.ToString(), CStr(0), SqlDbType.Bit)
                    addParameter(comando, "@ipo" & i.ToString(), row.equipoAccedido, SqlDbType.VarChar)
                    addParameter(comando, "@app" & i.ToString(), row.programa, SqlDbType.VarChar)
                    If i < maxRows Then
                        i += 1
                    Else
                        ' After a full batch runs, the text and parameters are cleared so that the
                        ' numbering can start again at 0 without name clashes.
                        comando.ExecuteScalar()
                        i = 0
                        comando.CommandText = ""
                        comando.Parameters.Clear()
                    End If
                Next
                ' Sends the last partial batch. When the row count is a multiple of 20 the text is
                ' already empty and nothing more is sent. True means no exception occurred; rows
                ' from batches that already ran stay written even if a later batch fails.
                If comando.CommandText <> "" Then
                    comando.ExecuteScalar()
                End If
            End Using
            Return True
        Catch ex As Exception
            log.Anotacion(ex)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Same as getLastApplicationAccessDate, but for ficheros keyed by ficIp. Returns MinValue when
    ''' there is no row or on error.
    ''' </summary>
    Public Function getLastFileAccessDate(ByVal pc As String) As DateTime
        Using connection = getSqlConnection()
            Dim comando As DbCommand = getSqlCommandObject(connection)
            If (solvirioSettings.localSettings.sqlMode = solvirioSettings.localSettings.sqlModeValue.sqllite) Then
                comando.CommandText = "SELECT ficFec FROM ficheros WHERE ficIp=@pc order by ficId desc LIMIT 1"
            Else
                comando.CommandText = "SELECT top(1) ficFec FROM ficheros WHERE ficIp=@pc order by ficId desc"
            End If
            addParameter(comando, "@pc", pc, SqlDbType.VarChar)
            Try
                Dim fecha As DateTime = CDate(comando.ExecuteScalar())
                Return fecha
            Catch ex As Exception
                log.Anotacion(ex)
                Return Nothing
            End Try
        End Using
    End Function

    ''' <summary>
    ''' Same 30-day-month cutoff as removeOldApplicationAccesses, applied to ficFec.
    ''' </summary>
    Public Function removeOldFileAccesses(ByVal removeOlderThanXMonths As Integer) As Boolean
        Try
            Using connection = getSqlConnection()
                Dim comando As DbCommand = getSqlCommandObject(connection)
                Dim span As New TimeSpan(removeOlderThanXMonths * 30, 0, 0, 0, 0)
                Dim limite As DateTime = Now.Subtract(span)
                comando.CommandText = "DELETE FROM ficheros WHERE ficFec < @fec"
                addParameter(comando, "@fec", formatDateToYyMmDdString(limite), SqlDbType.VarChar)
                comando.ExecuteScalar()
            End Using
            Return True
        Catch ex As Exception
            log.Anotacion(ex)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Deletes by idUni and returns True when a row was removed.
    ''' </summary>
    Public Function RemoveDirectory(ByVal directoryId As Integer) As Boolean
        Using connection = getSqlConnection()
            Try
                Dim comando As DbCommand = getSqlCommandObject(connection)
                comando.CommandText = "DELETE FROM Unidades where idUni = @id"
                addParameter(comando, "@id", CStr(directoryId), SqlDbType.Int)
                Return comando.ExecuteNonQuery() > 0
            Catch ex As Exception
                log.Anotacion(ex)
                Return False
            End Try
        End Using
    End Function

    ''' <summary>
    ''' Upsert of one monitored directory, keyed by name and PC. monitorizado feeds uniMonitorizar
    ''' and the four per-event flags; indexando is set separately.
    ''' </summary>
    Public Function AddDirectory(ByVal dir As directorio) As Boolean
        Using connection = getSqlConnection()
            Dim comando As DbCommand = getSqlCommandObject(connection)
            If directoryExists(dir) Then
                comando.CommandText = "UPDATE Unidades SET uniNom=@nom, uniEquipo=@equipo, uniMonitorizar = @monit, uniEsFichero=@esfichero, uniRutaFichero=@unirutafic, uniMonSupresiones=@monsupre,uniMonModificaciones=@monmod,uniMonCreaciones=@moncre,uniMonAccesos=@monacc,uniIndexando=@indexando WHERE uniNom=@nom and uniEquipo=@equipo"
            Else
                comando.CommandText = "INSERT INTO Unidades (uniNom, uniEquipo, uniMonitorizar,uniEsFichero,uniRutaFichero,uniMonSupresiones,uniMonModificaciones,uniMonCreaciones,uniMonAccesos,uniIndexando) VALUES (@nom, @equipo,@monit,@esfichero,@unirutafic,@monsupre,@monmod,@moncre,@monacc,@indexando)"
            End If
            Try
                addParameter(comando, "@nom", dir.nombre, SqlDbType.VarChar)
                addParameter(comando, "@equipo", dir.equipo, SqlDbType.VarChar)
                ' boolToInt gives 1 or 0, CStr makes it "1" or "0", and addParameter's Bit branch
                ' turns it back into a Boolean.
                addParameter(comando, "@monit", CStr(boolToInt(dir.monitorizado)), SqlDbType.Bit)
                addParameter(comando, "@esfichero", CStr(0), SqlDbType.Bit)
                addParameter(comando, "@unirutafic", "-", SqlDbType.VarChar)
                addParameter(comando, "@monsupre", CStr(boolToInt(dir.monitorizado)), SqlDbType.Bit)
                addParameter(comando, "@monmod", CStr(boolToInt(dir.monitorizado)), SqlDbType.Bit)
                addParameter(comando, "@moncre", CStr(boolToInt(dir.monitorizado)), SqlDbType.Bit)
                addParameter(comando, "@monacc", CStr(boolToInt(dir.monitorizado)), SqlDbType.Bit)
                addParameter(comando, "@indexando", CStr(boolToInt(dir.indexando)), SqlDbType.Bit)
                Return comando.ExecuteNonQuery() > 0
            Catch ex As Exception
                log.Anotacion(ex)
                Return False
            End Try
        End Using
    End Function

    ''' <summary>
    ''' Errors count as absent and are not logged, so AddDirectory inserts.
    ''' </summary>
    Private Function directoryExists(ByVal dir As directorio) As Boolean
        Using connection = getSqlConnection()
            Dim comando As DbCommand = getNewSqlCommandObject(connection)
            comando.CommandText = "SELECT COUNT(iduni) FROM unidades WHERE uniNom=@nom and uniEquipo=@equipo"
            Try
                addParameter(comando, "@nom", dir.nombre, SqlDbType.VarChar)
                addParameter(comando, "@equipo", dir.equipo, SqlDbType.VarChar)
                Dim count As Integer = CInt(comando.ExecuteScalar())
                Return count > 0
            Catch ex As Exception
                Return False
            End Try
        End Using
    End Function

    ''' <summary>
    ''' Loads every Unidades row for one computer. Errors are logged and give an empty table.
    ''' </summary>
    Private Function getListOfDirectoriesDT(ByVal computerName As String) As DataTable
        Using connection = getSqlConnection()
            Dim comando As DbCommand = getSqlCommandObject(connection)
            comando.CommandText = "SELECT * FROM Unidades WHERE uniEquipo = @pc"
            addParameter(comando, "@pc", computerName, SqlDbType.VarChar)
            Try
                Dim reader = comando.ExecuteReader()
                Dim table As New DataTable()
                Using reader
                    table.Load(reader)
                End Using
                Return table
            Catch ex As Exception
                log.Anotacion(ex)
                Return New DataTable()
            End Try
        End Using
    End Function

    ''' <summary>
    ''' Builds directorio objects with computerName and the database id. A conversion failure logs
    ''' the error, sets pex and returns an empty list.
    ''' </summary>
    Public Function getListOfDirectories(ByVal computerName As String, Optional ByRef pex As Exception = Nothing) As List(Of directorio)
        Try
            Dim table = getListOfDirectoriesDT(computerName)
            Dim directorios As New List(Of directorio)
            For Each row As DataRow In table.Rows
                Dim dir As New directorio(CStr(row("uniNom")), computerName, CBool(row("uniMonitorizar")), CBool(row("uniIndexando")))
                dir.id = CInt(row("idUni"))
                directorios.Add(dir)
            Next
            Return directorios
        Catch ex As Exception
            log.Anotacion(ex)
            pex = ex
            Return New List(Of directorio)
        End Try
    End Function

    ''' <summary>
    ''' Uses the same 20-row batching as addNewFileAccess, but writes to urls in the internet
    ''' database through the internet command.
    ''' </summary>
    Public Function addNewUrlAcceses(ByVal urls As List(Of urlStruct)) As Boolean
        Try
            Using connection = getInternetDBSqlConnection()
                Dim comando As DbCommand = getInternetDBSqlCommandObject(connection)
                comando.CommandText = ""
                Dim i As Integer = 0
                Dim maxRows As Integer = 19
                For Each url In urls
                    comando.CommandText &= "INSERT INTO urls(url, host, referer, ip, usuario, equipo, tipoUsuario, hora) VALUES (@url" & i.ToString() & ", @host" & i.ToString() & ", @ref" & i.ToString() & ", @ip" & i.ToString() & ", @usu" & i.ToString() & ", @equipo" & i.ToString() & ",@tipousu" & i.ToString() & ",@hora" & i.ToString() & ");"
                    addParameter(comando, "@url" & i.ToString(), url._url, SqlDbType.VarChar)
                    addParameter(comando, "@host" & i.ToString(), url._host, SqlDbType.VarChar)
                    addParameter(comando, "@ref" & i.ToString(), url._referer, SqlDbType.VarChar)
                    addParameter(comando, "@ip" & i.ToString(), url._ip, SqlDbType.VarChar)
                    addParameter(comando, "@usu" & i.ToString(), url._usuario, SqlDbType.VarChar)
                    addParameter(comando, "@equipo" & i.ToString(), url._equipo, SqlDbType.VarChar)
                    addParameter(comando, "@tipousu" & i.ToString(), url._tipoUsuario, SqlDbType.VarChar)
                    ' _hora is text: it is parsed with CDate and rewritten in the sortable form. A
                    ' value that cannot be parsed aborts the call with False, and batches sent
                    ' before it stay written.
                    addParameter(comando, "@hora" & i.ToString(), formatDateToYyMmDdString(CDate(url._hora)), SqlDbType.VarChar)
                    If i < maxRows Then
                        i += 1
                    Else
                        comando.ExecuteScalar()
                        i = 0
                        comando.CommandText = ""
                        comando.Parameters.Clear()
                    End If
                Next
                If comando.CommandText <> "" Then
                    comando.ExecuteScalar()
                End If
            End Using
            Return True
        Catch ex As Exception
            log.Anotacion(ex)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Same 30-day-month cutoff, applied to urls.hora in the internet database.
    ''' </summary>
    Public Function removeOldInternetAccesses(ByVal removeOlderThanXMonths As Integer) As Boolean
        Try
            Using connection = getInternetDBSqlConnection()
                Dim comando As DbCommand = getInternetDBSqlCommandObject(connection)
                Dim span As New TimeSpan(removeOlderThanXMonths * 30, 0, 0, 0, 0)
                Dim limite As DateTime = Now.Subtract(span)
                comando.CommandText = "DELETE FROM urls WHERE hora < @fec"
                addParameter(comando, "@fec", formatDateToYyMmDdString(limite), SqlDbType.VarChar)
                comando.ExecuteScalar()
            End Using
            Return True
        Catch ex As Exception
            log.Anotacion(ex)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Filtering happens twice. filtroSql goes to the server with parameters, and each column
    ''' condition there also lets through rows whose value contains "encrypted_", because encrypted
    ''' text cannot match the user's plaintext.
    ''' </summary>
    Public Function getInternetReportDT(Optional ByVal url As String = "", Optional ByVal host As String = "", Optional ByVal referer As String = "", Optional ByVal ip As String = "", Optional ByVal usuario As String = "", Optional ByVal equipo As String = "", Optional ByVal tipoUsuario As String = "", Optional ByVal fechaDesde As DateTime = Nothing, Optional ByVal fechaHasta As DateTime = Nothing) As DataTable
        Using connection = getInternetDBSqlConnection()
            Dim comando As DbCommand = getInternetDBSqlCommandObject(connection)
            comando.CommandText = "SELECT * FROM urls"
            ' filtro repeats the same conditions with escaped literals. It runs in memory after
            ' getFilteredDataTable decrypts, so encrypted rows survive only if their plaintext
            ' matches.
            Dim filtro As String = "1=1 "
            Dim filtroSql As String = "1=1 "
            If url <> "" Then
                filtro = filtro & "AND (url LIKE '%" & escapeLikeFilterValue(url) & "%' "
                filtro &= "OR url LIKE '%encrypted_%') "
                filtroSql &= "AND (url LIKE @url OR url LIKE '%encrypted_%') "
                addParameter(comando, "@url", "%" & url & "%", SqlDbType.VarChar)
            End If
            If referer <> "" Then
                filtro = filtro & "AND (referer LIKE '%" & escapeLikeFilterValue(referer) & "%' "
                filtro &= "OR referer LIKE '%encrypted_%') "
                filtroSql &= "AND (referer LIKE @ref OR referer LIKE '%encrypted_%') "
                addParameter(comando, "@ref", "%" & referer & "%", SqlDbType.VarChar)
            End If
            If host <> "" Then
                filtro = filtro & "AND (host LIKE '%" & escapeLikeFilterValue(host) & "%' "
                filtro &= "OR host LIKE '%encrypted_%') "
                filtroSql &= "AND (host LIKE @host OR host LIKE '%encrypted_%') "
                addParameter(comando, "@host", "%" & host & "%", SqlDbType.VarChar)
            End If
            If ip <> "" Then
                filtro = filtro & "AND (ip LIKE '%" & escapeLikeFilterValue(ip) & "%' "
                filtro &= "OR ip LIKE '%encrypted_%') "
                filtroSql &= "AND (ip LIKE @ip OR ip LIKE '%encrypted_%') "
                addParameter(comando, "@ip", "%" & ip & "%", SqlDbType.VarChar)
            End If
            If usuario <> "" Then
                filtro = filtro & "AND (usuario LIKE '%" & escapeLikeFilterValue(usuario) & "%' "
                filtro &= "OR usuario LIKE '%encrypted_%') "
                filtroSql &= "AND (usuario LIKE @usu OR usuario LIKE '%encrypted_%') "
                addParameter(comando, "@usu", "%" & usuario & "%", SqlDbType.VarChar)
            End If
            ' The PC is an exact match in both filters. tipoUsuario has no allowance for
            ' "encrypted_" values.
            If equipo <> "" Then
                filtro = filtro & "AND (equipo = '" & equipo.Replace("'", "''") & "' "
                filtro &= "OR equipo LIKE '%encrypted_%') "
                filtroSql &= "AND (equipo = @equipo OR equipo LIKE '%encrypted_%') "
                addParameter(comando, "@equipo", equipo, SqlDbType.VarChar)
            End If
            If tipoUsuario <> "" Then
                filtro = filtro & "AND tipoUsuario LIKE '%" & escapeLikeFilterValue(tipoUsuario) & "%' "
                filtroSql &= "AND tipoUsuario LIKE @tipousu "
                addParameter(comando, "@tipousu", "%" & tipoUsuario & "%", SqlDbType.VarChar)
            End If
            ' The date clause is the same text in both filters.
            If fechaDesde <> DateTime.MinValue Then
                Dim filtroFechas As String = "AND hora >= '" & formatDateToYyMmDdString(fechaDesde) & "' AND hora <= '" & formatDateToYyMmDdString(fechaHasta.AddDays(1)) & "' "
                filtro = filtro & filtroFechas
                filtroSql &= filtroFechas
            End If
            ' WHERE and ORDER BY are added only when some filter was given. With no filters, every
            ' url row is loaded in whatever order the database returns.
            If filtro <> "1=1 " Then
                comando.CommandText &= " WHERE " & filtroSql & " ORDER BY id desc"
            End If
            Try
                Dim reader = comando.ExecuteReader()
                Dim table As New DataTable()
                Dim ds As New DataSet()
                ds.EnforceConstraints = False
                ds.Tables.Add(table)
                Using reader
                    ds.Tables(0).Load(reader)
                End Using
                ' After the in-memory filter, encrypted rows that do not match in plaintext are
                ' dropped. An empty filtro of "1=1 " keeps every row.
                Return getFilteredDataTable(table, filtro)
            Catch ex As Exception
                log.Anotacion(ex)
                Return New DataTable()
            End Try
        End Using
    End Function

    ''' <summary>
    ''' The DT call sits outside the Try because getInternetReportDT already returns an empty table
    ''' on error.
    ''' </summary>
    Public Function getInternetReport(Optional ByVal url As String = "", Optional ByVal host As String = "", Optional ByVal referer As String = "", Optional ByVal ip As String = "", Optional ByVal usuario As String = "", Optional ByVal equipo As String = "", Optional ByVal tipoUsuario As String = "", Optional ByVal fechaDesde As DateTime = Nothing, Optional ByVal fechaHasta As DateTime = Nothing) As List(Of urlStruct)
        Dim table = getInternetReportDT(url, host, referer, ip, usuario, equipo, tipoUsuario, fechaDesde, fechaHasta)
        Try
            Dim urls As New List(Of urlStruct)
            For Each row As DataRow In table.Rows
                ' Every field is converted with CStr, so a null cell aborts the loop and gives an
                ' empty list.
                Dim item As New urlStruct()
                item._url = CStr(row("url"))
                item._host = CStr(row("host"))
                item._referer = CStr(row("referer"))
                item._ip = CStr(row("ip"))
                item._usuario = CStr(row("usuario"))
                item._equipo = CStr(row("equipo"))
                item._tipoUsuario = CStr(row("tipoUsuario"))
                item._hora = CStr(row("hora"))
                urls.Add(item)
            Next
            Return urls
        Catch ex As Exception
            log.Anotacion(ex)
            Return New List(Of urlStruct)
        End Try
    End Function

    ''' <summary>
    ''' Returns the time of the newest url row for the given equipo, or MinValue when there is no
    ''' row or on error.
    ''' </summary>
    Public Function getLastInternetAccessDate(ByVal pc As String) As DateTime
        Using connection = getInternetDBSqlConnection()
            Dim comando As DbCommand = getInternetDBSqlCommandObject(connection)
            If (solvirioSettings.localSettings.sqlMode = solvirioSettings.localSettings.sqlModeValue.sqllite) Then
                comando.CommandText = "SELECT hora FROM urls WHERE equipo=@pc order by id desc LIMIT 1"
            Else
                comando.CommandText = "SELECT top(1) hora FROM urls WHERE equipo=@pc order by id desc"
            End If
            addParameter(comando, "@pc", pc, SqlDbType.VarChar)
            Try
                Dim fecha As DateTime = CDate(comando.ExecuteScalar())
                Return fecha
            Catch ex As Exception
                log.Anotacion(ex)
                Return Nothing
            End Try
        End Using
    End Function

    ''' <summary>
    ''' Counts rows in the date range for the chosen local tables with one query of SELECT COUNT(*)
    ''' pieces joined by UNION ALL, each giving one row. The internet count from its own database is
    ''' added afterwards. With applications and files chosen, counts of 12 and 30 give a total of
    ''' 42.
    ''' </summary>
    Public Function getRowCount(ByVal includeApplications As Boolean, ByVal includeFiles As Boolean, ByVal includeEncryptions As Boolean, ByVal includeInternet As Boolean, ByVal fromDate As DateTime, ByVal toDate As DateTime) As Integer
        Dim total As Integer
        Using connection = getSqlConnection()
            Dim comando As DbCommand = getSqlCommandObject(connection)
            comando.CommandText = ""
            If includeApplications Then
                comando.CommandText &= "SELECT COUNT(*) FROM accesos  "
                comando.CommandText &= "WHERE accFecIni >= '" & formatDateToYyMmDdString(fromDate) & "' AND accFecIni <= '" & formatDateToYyMmDdString(toDate.AddDays(1)) & "' UNION ALL "
            End If
            If includeFiles Then
                comando.CommandText &= "SELECT COUNT(*) FROM ficheros "
                comando.CommandText &= "WHERE ficFec >= '" & formatDateToYyMmDdString(fromDate) & "' AND ficFec <= '" & formatDateToYyMmDdString(toDate.AddDays(1)) & "' UNION ALL "
            End If
            If includeEncryptions Then
                comando.CommandText &= "SELECT COUNT(*) FROM encriptaciones "
                comando.CommandText &= "WHERE AccFecIni >= '" & formatDateToYyMmDdString(fromDate) & "' AND AccFecIni <= '" & formatDateToYyMmDdString(toDate.AddDays(1)) & "' UNION ALL "
            End If
            If comando.CommandText <> "" Then
                ' Every piece ends with " UNION ALL ", so cutting at its last occurrence removes
                ' only the trailing joiner: "A UNION ALL B UNION ALL " becomes "A UNION ALL B".
                comando.CommandText = comando.CommandText.Substring(0, comando.CommandText.LastIndexOf(" UNION ALL "))
                Try
                    Dim reader = comando.ExecuteReader()
                    total = 0
                    While reader.Read()
                        ' reader(0) is an Object, so the sum is a late-bound addition that accepts
                        ' whichever integer type each provider returns for COUNT(*).
                        total = total + reader(0)
                    End While
                    reader.Close()
                Catch ex As Exception
                    log.Anotacion(ex)
                    ' A failure in the local query returns 0 at once, without adding any internet
                    ' count.
                    Return 0
                End Try
            End If
        End Using
        ' The internet count is added after the local connection has closed. When no local table
        ' is chosen, total is still its default 0 at this point.
        If includeInternet Then
            total += getInternetRowCount(fromDate, toDate)
        End If
        Return total
    End Function

    ''' <summary>
    ''' A single count of url rows in the date range, with the same plus-one-day upper bound.
    ''' Returns 0 on error.
    ''' </summary>
    Private Function getInternetRowCount(ByVal fromDate As DateTime, ByVal toDate As DateTime) As Integer
        Using connection = getInternetDBSqlConnection()
            Dim comando As DbCommand = getInternetDBSqlCommandObject(connection)
            ' &= works here because getInternetDBSqlCommandObject has just reset the text to
            ' empty.
            comando.CommandText &= "SELECT COUNT(*) FROM urls  "
            comando.CommandText &= "WHERE hora >= '" & formatDateToYyMmDdString(fromDate) & "' AND hora <= '" & formatDateToYyMmDdString(toDate.AddDays(1)) & "'"
            Try
                Dim reader = comando.ExecuteReader()
                Dim total As Integer = 0
                While reader.Read()
                    total = total + reader(0)
                End While
                reader.Close()
                Return total
            Catch ex As Exception
                log.Anotacion(ex)
                Return 0
            End Try
        End Using
    End Function

    ''' <summary>
    ''' Returns 1 for True and 0 for False, unlike CInt(True), which is -1 in Visual Basic.
    ''' </summary>
    Private Function boolToInt(ByVal value As Boolean) As Integer
        If value Then
            Return 1
        End If
        Return 0
    End Function

    ''' <summary>
    ''' The quoted separators are literal, so the current culture cannot change them, and HH is the
    ''' 24-hour clock, so 3:05 PM gives 15:05:00. The fields run from year down to second with fixed
    ''' widths, so these strings compare in time order as text.
    ''' </summary>
    Private Function formatDateToYyMmDdString(ByVal pdate As DateTime) As String
        Return pdate.ToString("yyyy'-'MM'-'dd HH':'mm':'ss")
    End Function

    ''' <summary>
    ''' Prepares text for a DataTable.Select LIKE pattern. "[", "]", "*" and "%" are wrapped in
    ''' brackets so they match themselves, and single quotes are doubled for the string literal. For
    ''' example, "50%" becomes "50[%]", "O'Neil" becomes "O''Neil", and "[a]" becomes "[[]a[]]". A
    ''' Nothing input is returned as Nothing.
    ''' </summary>
    Private Function escapeLikeFilterValue(ByVal value As String) As String
        If value Is Nothing Then Return value
        Dim sb As New System.Text.StringBuilder()
        For Each c As Char In value
            If c = "["c OrElse c = "]"c OrElse c = "*"c OrElse c = "%"c Then
                sb.Append("[").Append(c).Append("]")
            Else
                sb.Append(c)
            End If
        Next
        Return sb.ToString().Replace("'", "''")
    End Function

End Class
