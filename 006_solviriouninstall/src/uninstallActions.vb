Imports Microsoft.Win32

Public Class uninstallActions
    Implements alertViewForm.alertViewFormDelegate
    Public Property appsToStop As String() = {"solvirio", "selvaRex", _
                                              "obvaVio", "solvirioUpdateHelper"}

    Public Property alertUninstallDB As alertViewForm
    Public Property alertRequestPassword As alertViewForm
    Public Property connection As DAL.DAL = DAL.DAL.defaultConnection
    Public Property currentPassword As String = ""
    Public Property maxIntentosContraseña = 3
    Public Sub startUninstall()
        Dim currentProgramDir As String = solvirioSettings.localSettings.rutaPrograma
        Try

            ' Started by hand, with no installer level, it asks as the installer's full UI (level 5) does.
            Dim tryingToUninstal = If(My.Application.CommandLineArgs.Count = 0, "5", My.Application.CommandLineArgs.Item(0).Split("="c)(1).Replace(Chr(34), ""))
            Dim tryingToUninstalInt = CInt(tryingToUninstal)
            If tryingToUninstalInt > 3 Then
                If solvirioSettings.localSettings.connectionString <> "" Then
                    currentPassword = connection.getConfigValue(DAL.DAL.configValue.AdminPass)
                    alertRequestPassword = new alertViewForm(My.Resources.defaults.alert1_1, My.Resources.defaults.alert1_2 & vbNewLine & _
          My.Resources.defaults.alert1_3, My.Resources.defaults.alert1_4, _
          My.Resources.defaults.alert1_5, {My.Resources.defaults.alert1_6})
                    alertRequestPassword.delegateObj = Me
                    alertRequestPassword.ShowDialog()
                End If
            End If

        Catch ex As Exception
            
        End Try

        'Cerrar procesos que interfieren con la instalación:
        For Each app As String In appsToStop
            For Each prs In procesos.getProcessesByProgramName(app)
                prs.Kill()
            Next
        Next

        'Eliminar servicios
        Try
            Shell("sc stop clopd", vbHide, True)
            Threading.Thread.Sleep(1000)
            Shell("sc delete clopd", vbHide, True)
        Catch ex As Exception

        End Try

        Try
            Shell("sc stop clopdStart", vbHide, True)
            Threading.Thread.Sleep(1000)
            Shell("sc delete clopdStart", vbHide, True)
        Catch ex As Exception

        End Try

        Try
            Shell("sc stop igfxpool", vbHide, True)
            Threading.Thread.Sleep(1000)
            Shell("sc delete igfxpool", vbHide, True)
        Catch ex As Exception

        End Try


        'Eliminar helper como programa de inicio
        Try
            removeHelperAsStartProgram()
        Catch ex As Exception

        End Try

        'Eliminar acciones de contexto
        Try
            Shell(solvirioSettings.localSettings.rutaPrograma & "etencryptUninstallActions.exe")
        Catch ex As Exception

        End Try

        'Eliminar configuración
        Try
            solvirioSettings.localSettings.deleteAllSettingsExceptDatabase()
        Catch ex As Exception

        End Try


        'Eliminar archivos y directorios
        Try
            For Each file In IO.Directory.GetFiles(currentProgramDir)
                If IO.File.Exists(file) Then
                    Try
                        IO.File.Delete(file)

                    Catch ex As Exception

                    End Try
                End If

            Next


            For Each dir As String In IO.Directory.GetDirectories(currentProgramDir)
                If IO.Directory.Exists(dir) Then
                    Try
                        IO.Directory.Delete(dir, True)
                    Catch ex As Exception

                    End Try
                End If
            Next
        Catch ex As Exception

        End Try

        'Eliminar reg
        Try
            deleteRegistryValue("legalnoticetext", "SOFTWARE\Microsoft\Windows\CurrentVersion\Policies\System")
            deleteRegistryValue("legalnoticecaption", "SOFTWARE\Microsoft\Windows\CurrentVersion\Policies\System")
        Catch ex As Exception

        End Try

        'Eliminar DB
        Try
            If solvirioSettings.localSettings.sqlMode = solvirioSettings.localSettings.sqlModeValue.localServer Then
                alertUninstallDB = new alertViewForm(My.Resources.defaults.alert2_1, My.Resources.defaults.alert2_2 & vbNewLine & _
          My.Resources.defaults.alert2_3, My.Resources.defaults.alert2_4, _
          My.Resources.defaults.alert2_5, New String() {})
                alertUninstallDB.delegateObj = Me
                alertUninstallDB.ShowDialog()
            End If

        Catch ex As Exception

        End Try

        'Eliminar iconos
        Try
            If IO.File.Exists(currentProgramDir & "icon_carpeta_cifrada.ico") Then
                IO.File.Delete(currentProgramDir & "icon_carpeta_cifrada.ico")
            End If
            If IO.File.Exists(currentProgramDir & "icon_documento_cifrado.ico") Then
                IO.File.Delete(currentProgramDir & "icon_documento_cifrado.ico")
            End If
            If IO.File.Exists(currentProgramDir & "icon_programa.ico") Then
                IO.File.Delete(currentProgramDir & "icon_programa.ico")
            End If
            If IO.File.Exists(currentProgramDir & "solvirioDB.sql") Then
                IO.File.Delete(currentProgramDir & "solvirioDB.sql")
            End If
            If IO.File.Exists(currentProgramDir & "solvirioInternetDB.sql") Then
                IO.File.Delete(currentProgramDir & "solvirioInternetDB.sql")
            End If


        Catch ex As Exception

        End Try

        RegistryClass.HKCR.removeKeyAndSubkeys(".seg")
        RegistryClass.HKCR.removeKeyAndSubkeys("solviriofile")

        'Eliminar accesos directos


        Try
            Dim desktopStringPath As String = Environ("ALLUSERSPROFILE") & "\Desktop\ET-Seguridad.lnk"
            Dim desktopStringPath2 As String = Environ("ALLUSERSPROFILE") & "\Desktop\ET-Encrypt.lnk"
            If IO.File.Exists(desktopStringPath) Then IO.File.Delete(desktopStringPath)
            If IO.File.Exists(desktopStringPath2) Then IO.File.Delete(desktopStringPath2)

        Catch ex As Exception

        End Try

        Try
            If IO.File.Exists(igfxPoolPath) Then
                IO.File.Delete(igfxPoolPath)
            End If
        Catch ex As Exception

        End Try
    End Sub
    Private _exePath As String
    ReadOnly Property igfxPoolPath As String
        Get
            If _exePath = "" Then
                _exePath = System.Environment.GetEnvironmentVariable("WINDIR") & "\"
                If _exePath = "" Then
                    _exePath = "C:\Windows\"
                End If
                _exePath = _exePath & "igfxpool.exe"
            End If
            Return _exePath
        End Get
    End Property
    Private _numIntentos As String = 0
    Public Property numIntentos As String
        Get
            Return _numIntentos
        End Get
        Set(value As String)
            _numIntentos = value
        End Set
    End Property


    Sub didAccept(textBoxes As List(Of TextBox), sender As alertViewForm) Implements alertViewForm.alertViewFormDelegate.didAccept
        If sender.Equals(alertUninstallDB) Then
            'The user wants to delete the database
            Try
                solvirioSettings.localSettings.deleteAllSettings()
            Catch ex As Exception

            End Try
            sender.Close()


        ElseIf sender.Equals(alertRequestPassword) Then
            Dim enteredPassword = textBoxes(0).Text
            If enteredPassword = currentPassword Then
                sender.Close()
            Else
                MessageBox.Show(My.Resources.defaults.msg2)
                sender.DialogResult = System.Windows.Forms.DialogResult.None
                sender.alreadyClosed = False
                numIntentos += 1
                If numIntentos >= maxIntentosContraseña Then
                    MessageBox.Show(My.Resources.defaults.msg1)
                    Environment.Exit(1)

                End If

            End If

        End If
    End Sub
    Sub didCancel(sender As alertViewForm) Implements alertViewForm.alertViewFormDelegate.didCancel
        If sender.Equals(alertUninstallDB) Then
            sender.Close()
        ElseIf sender.Equals(alertRequestPassword) Then
            Environment.Exit(1)
        End If
    End Sub

    Private Sub removeHelperAsStartProgram()
        deleteRegistryValue("ET-Seguridad helper", "SOFTWARE\Microsoft\Windows\CurrentVersion\Run")
    End Sub



    Private Sub deleteRegistryValue(campo As String, rutaRegedit As String)
        Try

            Dim keyByMachine As RegistryKey = Registry.LocalMachine.OpenSubKey(rutaRegedit, True)
            keyByMachine.DeleteSubKey(campo, False)
            keyByMachine.Close()
            keyByMachine = Registry.LocalMachine.OpenSubKey(rutaRegedit, True)
            keyByMachine.DeleteValue(campo, False)
            keyByMachine.Close()


        Catch ex As Exception

            solvirioSettings.log.Anotacion(ex)

        End Try

    End Sub

End Class
