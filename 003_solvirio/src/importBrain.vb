' Unpacks an exported bundle into a fixed folder under the user's temp directory and applies its
' pieces to this computer's settings and database. There is one public method per group offered in
' the import form. Each piece is a separate file in that folder. It is read as text, turned back
' into an object by solvirioSettings.serializer, and stored in remoteSettings, the local settings
' or the DAL connection, mostly keyed by My.Computer.Name. The constructor must run first because
' it does the extraction. finishImport belongs last, since it deletes the folder the other methods
' read from.
Imports System.IO
Imports fenviRia

Public Class importBrain
    Private Property exportedFilePath As String
    Private _tempPath As String
    ''' <summary>
    ''' Built on first read: an unset String compares equal to "" in VB, so the first call creates
    ''' both the path and the folder. With a temp path of C:\Temp, the result is
    ''' C:\Temp\et-seguridad import\.
    ''' </summary>
    ReadOnly Property tempPath As String
        Get
            If _tempPath = "" Then
                _tempPath = Path.GetTempPath
                If Not _tempPath.EndsWith("\") Then _tempPath = _tempPath & "\"
                _tempPath = _tempPath & "et-seguridad import\"
                If Not Directory.Exists(_tempPath) Then
                    Directory.CreateDirectory(_tempPath)
                End If
            End If
            Return _tempPath
        End Get
    End Property
    Private Property connection As DAL.DAL = DAL.DAL.defaultConnection
    ''' <summary>
    ''' These initializers read tempPath while the object is being constructed, before the
    ''' constructor body runs, so the folder already exists when ExtractAll writes into it.
    ''' </summary>
    Private Property path1 As String = tempPath & "listOfApplications"
    Private Property path2 As String = tempPath & "listOfDirectories"
    Private Property path3 As String = tempPath & "ignoredApplications"
    Private Property path4 As String = tempPath & "filtersBlackList"
    Private Property path5 As String = tempPath & "filtersWhiteList"
    Private Property path6 As String = tempPath & "monitorUSB"
    Private Property path7 As String = tempPath & "forbidAccessToSomeInternetWebsites"
    Private Property path8 As String = tempPath & "listOfForbiddenURLs"
    Private Property path9 As String = tempPath & "monitorInternet"
    Private Property path10 As String = tempPath & "passwordAccountLocalOptions"
    Private Property path11 As String = tempPath & "sendReportByMailConfig"
    Private Property path12 As String = tempPath & "programOptionsShared"
    Private Property path13 As String = tempPath & "programOptions"
    Private Property path14 As String = tempPath & "113users"
    Sub New(ByVal pExportedFilePath As String)
        'descomprimimos el archivo en la carpeta temporal
        Dim zip As clsZip
        exportedFilePath = pExportedFilePath
        zip = New clsZip(exportedFilePath, "")
        ' A file missing from the bundle makes the matching import method throw on ReadAllText,
        ' which the form counts as an error.
        zip.ExtractAll(tempPath)
    End Sub
    Sub importApplications()
        Dim newListOfApps As New List(Of DAL.aplicacion)
        For Each app As DAL.aplicacion In solvirioSettings.serializer.stringToObject(IO.File.ReadAllText(path1))
            ' Each imported entry is reassigned to this computer before saving, whatever machine
            ' it was exported from.
            app.equipo = My.Computer.Name
            newListOfApps.Add(app)
        Next
        connection.AddAplication(newListOfApps)
    End Sub
    Sub importFilesFiltersAndIgnoredApplications()
        Dim data As String = IO.File.ReadAllText(path2)
        Dim lst As List(Of DAL.directorio) = solvirioSettings.serializer.stringToObject(data)
        For Each app As DAL.directorio In lst
            app.equipo = My.Computer.Name
            connection.AddDirectory(app)
        Next
        ' Settings that take two keys are stored under this computer and "Everyone"; the one-key
        ' settings are stored under the computer alone.
        remoteSettings.ignoredApplications(My.Computer.Name, "Everyone") = solvirioSettings.serializer.stringToObject(IO.File.ReadAllText(path3))
        remoteSettings.filtersBlackList(My.Computer.Name) = solvirioSettings.serializer.stringToObject(IO.File.ReadAllText(path4))
        remoteSettings.filtersWhiteList(My.Computer.Name) = solvirioSettings.serializer.stringToObject(IO.File.ReadAllText(path5))
        remoteSettings.monitorUSB(My.Computer.Name, "Everyone") = solvirioSettings.serializer.stringToObject(IO.File.ReadAllText(path6))
    End Sub
    Sub importInternetConfiguration()
        remoteSettings.forbidAccessToSomeInternetWebsites(My.Computer.Name, "Everyone") = solvirioSettings.serializer.stringToObject(IO.File.ReadAllText(path7))
        remoteSettings.listOfForbiddenURLs(My.Computer.Name) = solvirioSettings.serializer.stringToObject(IO.File.ReadAllText(path8))
        remoteSettings.monitorInternet(My.Computer.Name, "Everyone") = solvirioSettings.serializer.stringToObject(IO.File.ReadAllText(path9))
    End Sub
    Sub importSettings()
        remoteSettings.programOptionsShared = solvirioSettings.serializer.stringToObject(IO.File.ReadAllText(path12))
        solvirioSettings.localSettings.programOptions = solvirioSettings.serializer.stringToObject(IO.File.ReadAllText(path13))
        Dim brain As New preferenciasBrain
        ' Runs only after both option sets have been stored, passing the local and shared options
        ' just read from the bundle.
        brain.updatePreferences(solvirioSettings.localSettings.programOptions, remoteSettings.programOptionsShared)
    End Sub
    Sub importEmailSettings()
        remoteSettings.sendReportByMailConfig = solvirioSettings.serializer.stringToObject(IO.File.ReadAllText(path11))
    End Sub
    Sub importWindowsLocalDirectives()
        remoteSettings.passwordAccountLocalOptions(My.Computer.Name) = solvirioSettings.serializer.stringToObject(IO.File.ReadAllText(path10))
    End Sub
    Sub importPublicUsers()
        Dim brain As New gestionUsuariosBrain
        'trae los usuarios en el archivo
        Dim list As List(Of DAL.publicUser) = solvirioSettings.serializer.stringToObject(IO.File.ReadAllText(path14))
        'trae los usuarios en la base de datos
        Dim listDB As List(Of DAL.publicUser) = brain.getListOfUsers()
        For Each user As DAL.publicUser In list

            ' Users are matched by nombre only; a name already in the database is skipped, so
            ' existing users are never overwritten.
            If listDB.Find(Function(x) x.nombre = user.nombre) Is Nothing Then
                brain.addUser(user)
            End If
        Next
    End Sub
    Sub finishImport()
        ' Both restart flags are set on every finish, even if no step ran or some step failed.
        remoteSettings.necesitaReinicioServicio(My.Computer.Name, "Everyone") = True
        remoteSettings.necesitaReinicioHelper(My.Computer.Name, "Everyone") = True

        ' The folder is removed after the flags are set; a failed delete is ignored, so the finish
        ' still completes.
        Try
            System.IO.Directory.Delete(tempPath, True)
        Catch ex As Exception

        End Try
    End Sub


End Class
