' Gathers one source machine's configuration into fourteen temporary files and packs them into one
' archive at a path the caller chooses. Each file holds the text that objectToString produces for
' one group of settings. The settings come from the DAL connection, from remoteSettings, from the
' local program options or from the user list. Every export writes the same file names into the
' shared folder that tempPath builds and caches.
Imports System.IO
Imports solvirioSettings.serializer
Imports DAL
Imports fenviRia
Public Class exportToFileBrain

    ''' <summary>
    ''' Built on the first read and then cached in _tempPath. An unset String compares equal to ""
    ''' in Visual Basic, so the first call enters the block. Later calls return the cached path
    ''' without checking the folder again.
    ''' </summary>
    ReadOnly Property tempPath() As String
        Get
            If _tempPath = "" Then
                _tempPath = Path.GetTempPath()
                ' Path.GetTempPath normally ends with a separator. This check keeps the join
                ' correct when it does not, so "C:\Temp" and "C:\Temp\" both give
                ' "C:\Temp\et-seguridad export\".
                If _tempPath.EndsWith("\") = False Then
                    _tempPath += "\"
                End If
                _tempPath += "et-seguridad export\"
                If Directory.Exists(_tempPath) = False Then
                    Directory.CreateDirectory(_tempPath)
                End If
            End If
            Return _tempPath
        End Get
    End Property

    ''' <summary>
    ''' The constructor sets this to the default connection. It is public, so a caller can replace
    ''' it before calling export, which uses it for the application and directory lists.
    ''' </summary>
    Public Property connection() As DAL.DAL
    ''' <summary>
    ''' Name of the machine whose settings are exported; export passes it to every per-machine
    ''' query.
    ''' </summary>
    Public Property equipoOrigen() As String
    Private _tempPath As String

    Public Sub New(ByVal _equipoOrigen As String)
        Me.connection = DAL.DAL.defaultConnection()
        Me.equipoOrigen = _equipoOrigen
    End Sub

    ''' <summary>
    ''' File.WriteAllText overwrites any file left in tempPath by an earlier export. An exception
    ''' from any query or write leaves the method before the delete below, so an existing archive at
    ''' fullDestinationPath is kept as it was.
    ''' </summary>
    Public Sub export(ByVal fullDestinationPath As String)
        Dim listOfInstalledApplicationsPath As String = tempPath + "listOfApplications"
        Dim listOfDirectoriesPath As String = tempPath + "listOfDirectories"
        Dim ignoredApplicationsPath As String = tempPath + "ignoredApplications"
        Dim filtersBlackListPath As String = tempPath + "filtersBlackList"
        Dim filtersWhiteListPath As String = tempPath + "filtersWhiteList"
        Dim monitorUSBPath As String = tempPath + "monitorUSB"
        Dim forbidAccessToSomeInternetWebsitesPath As String = tempPath + "forbidAccessToSomeInternetWebsites"
        Dim listOfForbiddenURLsPath As String = tempPath + "listOfForbiddenURLs"
        Dim monitorInternetPath As String = tempPath + "monitorInternet"
        Dim passwordAccountLocalOptionsPath As String = tempPath + "passwordAccountLocalOptions"
        Dim sendReportByMailConfigPath As String = tempPath + "sendReportByMailConfig"
        Dim programOptionsSharedPath As String = tempPath + "programOptionsShared"
        Dim programOptionsPath As String = tempPath + "programOptions"
        Dim usersPath As String = tempPath + "113users"

        File.WriteAllText(listOfInstalledApplicationsPath, objectToString(connection.getListOfApplications(Me.equipoOrigen)))
        File.WriteAllText(listOfDirectoriesPath, objectToString(connection.getListOfDirectories(Me.equipoOrigen, Nothing)))
        ' The four calls that take a second argument all pass the literal "Everyone".
        ' sendReportByMailConfig and programOptionsShared take no machine name.
        File.WriteAllText(ignoredApplicationsPath, objectToString(remoteSettings.ignoredApplications(Me.equipoOrigen, "Everyone")))
        File.WriteAllText(filtersBlackListPath, objectToString(remoteSettings.filtersBlackList(equipoOrigen)))
        File.WriteAllText(filtersWhiteListPath, objectToString(remoteSettings.filtersWhiteList(equipoOrigen)))
        File.WriteAllText(monitorUSBPath, objectToString(remoteSettings.monitorUSB(equipoOrigen, "Everyone")))
        File.WriteAllText(forbidAccessToSomeInternetWebsitesPath, objectToString(remoteSettings.forbidAccessToSomeInternetWebsites(equipoOrigen, "Everyone")))
        File.WriteAllText(listOfForbiddenURLsPath, objectToString(remoteSettings.listOfForbiddenURLs(equipoOrigen)))
        File.WriteAllText(monitorInternetPath, objectToString(remoteSettings.monitorInternet(equipoOrigen, "Everyone")))
        File.WriteAllText(passwordAccountLocalOptionsPath, objectToString(remoteSettings.passwordAccountLocalOptions(equipoOrigen)))
        File.WriteAllText(sendReportByMailConfigPath, objectToString(remoteSettings.sendReportByMailConfig))
        File.WriteAllText(programOptionsSharedPath, objectToString(remoteSettings.programOptionsShared))
        ' programOptions is read from the local settings of the machine running the export, not
        ' from the source machine.
        File.WriteAllText(programOptionsPath, objectToString(solvirioSettings.localSettings.programOptions))

        ' The user list comes from a new gestionUsuariosBrain, not from the connection.
        Dim _gestionUsuarios As New gestionUsuariosBrain
        File.WriteAllText(usersPath, objectToString(_gestionUsuarios.getListOfUsers))

        ' The old archive is removed first. An error from the delete is ignored unless the file
        ' survives, in which case the error is raised and no archive is made.
        Try
            File.Delete(fullDestinationPath)
        Catch ex As Exception
            If File.Exists(fullDestinationPath) Then
                Throw
            End If
        End Try
        ' After the block above the destination is normally gone, and the archive is built only
        ' when no file is present.
        If File.Exists(fullDestinationPath) = False Then
            ' Files are added in the order they were written. The archive itself is produced only
            ' by CreateZip, once every file has been added.
            Dim zip As New clsZip(fullDestinationPath, "")
            If File.Exists(listOfInstalledApplicationsPath) Then
                zip.AddFile(listOfInstalledApplicationsPath, "")
            End If
            If File.Exists(listOfDirectoriesPath) Then
                zip.AddFile(listOfDirectoriesPath, "")
            End If
            If File.Exists(ignoredApplicationsPath) Then
                zip.AddFile(ignoredApplicationsPath, "")
            End If
            If File.Exists(filtersBlackListPath) Then
                zip.AddFile(filtersBlackListPath, "")
            End If
            If File.Exists(filtersWhiteListPath) Then
                zip.AddFile(filtersWhiteListPath, "")
            End If
            If File.Exists(monitorUSBPath) Then
                zip.AddFile(monitorUSBPath, "")
            End If
            If File.Exists(forbidAccessToSomeInternetWebsitesPath) Then
                zip.AddFile(forbidAccessToSomeInternetWebsitesPath, "")
            End If
            If File.Exists(listOfForbiddenURLsPath) Then
                zip.AddFile(listOfForbiddenURLsPath, "")
            End If
            If File.Exists(monitorInternetPath) Then
                zip.AddFile(monitorInternetPath, "")
            End If
            If File.Exists(passwordAccountLocalOptionsPath) Then
                zip.AddFile(passwordAccountLocalOptionsPath, "")
            End If
            If File.Exists(sendReportByMailConfigPath) Then
                zip.AddFile(sendReportByMailConfigPath, "")
            End If
            If File.Exists(programOptionsSharedPath) Then
                zip.AddFile(programOptionsSharedPath, "")
            End If
            If File.Exists(programOptionsPath) Then
                zip.AddFile(programOptionsPath, "")
            End If
            If File.Exists(usersPath) Then
                zip.AddFile(usersPath, "")
            End If

            zip.CreateZip()
        End If


    End Sub

   
End Class
