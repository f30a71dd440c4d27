' Entry point of a Windows Forms tool that encrypts and decrypts files and hooks itself into the
' Explorer shell. `main` sets the UI culture, then runs `setRegistryConfiguration` on each start;
' that routine only does work when the running version is newer than the one recorded. After that,
' `main` dispatches on the command-line switch. The shell verbs written under HKCR start this same
' executable with `/r`, `/d`, `/e`, `/m` or `/usb` and a quoted path, so they loop back into the
' `Select Case` in `main`. `/uninstall` reverses the registration through
' `removeRegistryConfiguration`.
Imports System.Threading
Imports System.Reflection
Imports System.Globalization
Imports CryptTest.RegistryClass.HKCR
Imports System.IO
Imports fenviRia
Imports etencryptSettings
Imports System.Runtime.InteropServices
Imports System
Imports System.Windows.Forms
Imports UACSecurity

Module start_etencrypt
    ''' <summary>
    ''' STAThread is required for Windows Forms, whose dialogs and clipboard rely on single-threaded
    ''' COM.
    ''' </summary>
    <STAThread()> _
    Public Sub main()
        ' Any exception in startup or in a form run is caught and discarded below, so a failure
        ' ends the process without a message.
        Try
            ' The culture is looked up by machine name and applied before any form is built or
            ' resource string is read, so `My.Resources` text comes out in that language; an
            ' unknown culture name throws and ends the run silently.
            Dim currentcultureString As String = remoteSettings.currentUICultureString(My.Computer.Name)
            Dim currentCulture As CultureInfo = New CultureInfo(currentcultureString)
            Thread.CurrentThread.CurrentUICulture = currentCulture
            ' This call runs on every start but returns at once unless the running version is
            ' newer than the recorded one.
            setRegistryConfiguration()
            ' With no arguments, non-corporate modes open the configuration form and return.
            ' Corporate mode only warns a non-admin user and then falls through;
            ' `checkIfArgumentsAreCorrect` rejects zero arguments, so the run ends there.
            If My.Application.CommandLineArgs.Count = 0 Then
                If localSettings.programMode = localSettings.etencryptSoftwareMode.corporate Then
                    If UACSecurity.IsAdmin = False Then
                        MessageBox.Show(My.Resources.defaults.main_1)
                    End If
                Else
                    Dim form = New configurador
                    Application.Run(form)
                    Exit Sub
                End If
            End If
            If checkIfArgumentsAreCorrect() Then
                Dim primerArgumento As String = My.Application.CommandLineArgs(0)
                ' Lowercasing makes no difference in practice: `checkIfArgumentsAreCorrect`
                ' compares case-sensitively, so only lowercase switches get this far.
                Select Case primerArgumento.ToLower
                    Case "/e"
                        ' Encrypting, running and encrypt-and-send need a valid licence;
                        ' decrypting and USB install do not, so existing `.cryx` files can still
                        ' be decrypted.
                        If licenceIsValid() = False Then
                            MessageBox.Show(My.Resources.defaults.main_2)
                            Application.Exit()
                        Else
                            Dim elPath As String = My.Application.CommandLineArgs(1)
                            Dim form = New pedirPwdCifrado(elPath, False)
                            Application.Run(form)
                        End If
                    Case "/d"
                        Dim elPath As String = My.Application.CommandLineArgs(1)
                        Dim form = New pedirPwdDescifrado(elPath, pedirPwdDescifrado.decryptMode.decrypt)
                        Application.Run(form)
                    ' `/r` is the default open verb for `.cryx` files, so double-clicking an
                    ' encrypted file lands here.
                    Case "/r"
                        If licenceIsValid() = False Then
                            MessageBox.Show(My.Resources.defaults.main_2)
                            Application.Exit()
                        Else
                            Dim elPath As String = My.Application.CommandLineArgs(1)
                            Dim form = New pedirPwdDescifrado(elPath, pedirPwdDescifrado.decryptMode.run)
                            Application.Run(form)
                        End If
                    Case "/m"
                        If licenceIsValid() = False Then
                            MessageBox.Show(My.Resources.defaults.main_2)
                            Application.Exit()
                        Else
                            Dim elPath As String = My.Application.CommandLineArgs(1)
                            Dim form = New cifrarYEnviar(elPath)
                            Application.Run(form)
                        End If
                    Case "/uninstall"
                        removeRegistryConfiguration()
                    Case "/welcome"
                        Dim form = New welcome()
                        Application.Run(form)
                    Case "/install"
                        ' Registration failures during an explicit install are discarded.
                        Try
                            setRegistryConfiguration()
                        Catch ex As Exception

                        End Try
                    Case "/usb"
                        Dim usbPath As String = My.Application.CommandLineArgs(1)
                        ' Quotes are stripped and the executable name is appended to the selected
                        ' drive path; the result is the copy target.
                        usbPath = usbPath.Replace("""", "") & IO.Path.DirectorySeparatorChar & "etencrypt USB.exe"
                        ' A target on the system's home drive (for example "C:") is refused, so
                        ' the portable executable is only copied to other drives. An existing copy
                        ' is left untouched and the user is told so.
                        If usbPath.StartsWith(Environ("HOMEDRIVE")) Then
                            MessageBox.Show(My.Resources.defaults.main_5)
                        Else
                            If System.IO.File.Exists(usbPath) = False Then
                                System.IO.File.Copy(localSettings.rutaPrograma & "etencrypt USB.exe", usbPath, True)
                                MessageBox.Show(My.Resources.defaults.main_6)
                            Else
                                MessageBox.Show(My.Resources.defaults.main_7)
                            End If
                        End If
                        Application.Exit()
                End Select
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Corporate and any other non-personal mode pass unconditionally. Personal mode passes only
    ''' when the remote licence state equals `isValidCorrectValidation`, which per its name covers
    ''' both demo and paid use.
    ''' </summary>
    Private Function licenceIsValid() As Boolean
        If localSettings.programMode <> localSettings.etencryptSoftwareMode.personal Then Return True
        Return remoteSettings.licenceInfo.activeEitherBecauseIsInDemoOrBecauseLicenceIsValid = licenceInfoInDB.licenceValidationValue.isValidCorrectValidation
    End Function

    ''' <summary>
    ''' Accepts exactly two shapes: one argument that is `/uninstall`, `/welcome` or `/install`, or
    ''' two arguments whose first is a path-taking switch. For example, "/d x.cryx" is accepted,
    ''' while "/welcome x" reaches the two-argument check and is rejected.
    ''' </summary>
    Private Function checkIfArgumentsAreCorrect() As Boolean
        If My.Application.CommandLineArgs.Count = 1 Then
            Select Case My.Application.CommandLineArgs(0)
                Case "/uninstall", "/welcome", "/install"
                    Return True
            End Select
        End If
        If My.Application.CommandLineArgs.Count = 2 Then
            Select Case My.Application.CommandLineArgs(0)
                Case "/e", "/d", "/m", "/usb", "/r"
                Case Else
                    Return False
            End Select
        Else
            Return False
        End If

        Return True
    End Function

    Private Sub setRegistryConfiguration()
        If Not (My.Application.Info.Version > localSettings.lastProgramVersion) Then Exit Sub ' Llevo a cabo el proceso de instalación solo si la versión instalada es diferente
        If UACSecurity.IsAdmin() = False Then
            RestartElevated("")
            Exit Sub
        End If
        localSettings.allowWriteToAllUsersInlocalSettingsFolder()

        Dim icono_documento As String = localSettings.rutaPrograma & "icon_documento_cifrado.ico"
        Dim icono_programa As String = localSettings.rutaPrograma & "icon_programa.ico"
        Dim icono_carpeta As String = localSettings.rutaPrograma & "icon_carpeta_cifrada.ico"

        Dim programa As String = localSettings.rutaPrograma & My.Application.Info.AssemblyName & ".exe"

        Dim etDLL As String = localSettings.rutaPrograma & "etencryptSettings.dll"
        Dim DALDLL As String = localSettings.rutaPrograma & "DAL.dll"
        Dim etRemoteDLL As String = localSettings.rutaPrograma & "fenviRia.dll"

        ' In corporate mode the executable and its three DLLs are copied under Program
        ' Files\<company>\ET-Encrypt, and `programa` is repointed so that every shell verb below
        ' starts that copy. The icons stay in `rutaPrograma`.
        If localSettings.programMode = localSettings.etencryptSoftwareMode.corporate Then 'copiamos los archivos a la carpeta ProgramFiles, más segura.
            Dim programFilesFolder As String = System.Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles) & "\" & My.Application.Info.CompanyName & "\ET-Encrypt\"
            System.IO.Directory.CreateDirectory(programFilesFolder)
            Dim programaEnProgramFiles As String = programFilesFolder & My.Application.Info.AssemblyName & ".exe"
            Dim etDLLEnProgramFiles As String = programFilesFolder & "etencryptSettings.dll"
            Dim DALDLLEnProgramFiles As String = programFilesFolder & "DAL.dll"
            Dim etRemoteDLLEnProgramFiles As String = programFilesFolder & "fenviRia.dll"

            IO.File.Copy(programa, programaEnProgramFiles, True)
            IO.File.Copy(etDLL, etDLLEnProgramFiles, True)
            IO.File.Copy(DALDLL, DALDLLEnProgramFiles, True)
            IO.File.Copy(etRemoteDLL, etRemoteDLLEnProgramFiles, True)


            ' The batch file runs the copied executable with `/uninstall`.
            File.WriteAllText(programFilesFolder & "Desinstalar.bat", My.Application.Info.AssemblyName & ".exe /uninstall")
            programa = programaEnProgramFiles
        End If

        ' The icon files are regenerated from embedded resources on each install;
        ' `FileMode.Create` overwrites older icons.
        Using iconStream As New FileStream(icono_documento, FileMode.Create)
            My.Resources.Resources.documento_cifrado.Save(iconStream)
        End Using
        Using iconStream As New FileStream(icono_programa, FileMode.Create)
            My.Resources.Resources.et_encrypt_icon.Save(iconStream)
        End Using
        Using iconStream As New FileStream(icono_carpeta, FileMode.Create)
            My.Resources.Resources.carpeta_segura.Save(iconStream)
        End Using

        ' `.cryx` is mapped to the `etencryptfile` ProgID. Each command quotes both the program
        ' and "%1", so paths with spaces arrive as a single second argument, which is what
        ' `checkIfArgumentsAreCorrect` expects.
        write(".cryx", "", "etencryptfile")
        write("etencryptfile\DefaultIcon", "", Chr(34) & icono_documento & Chr(34))
        write("etencryptfile\shell\open\command", "", Chr(34) & programa & Chr(34) & " /r " & Chr(34) & "%1" & Chr(34))
        write("etencryptfile\shell\" & My.Resources.defaults.decrypt & "\command", "", Chr(34) & programa & Chr(34) & " /d " & Chr(34) & "%1" & Chr(34))
        write("etencryptfile\shell\" & My.Resources.defaults.decrypt, "icon", icono_programa)

        ' The decrypt verb is added to whatever ProgID `.html` currently points to, read from that
        ' extension's default value.
        Dim directorio As String = read(".html", "")
        write(directorio & "\shell\" & My.Resources.defaults.decrypt & "\command", "", Chr(34) & programa & Chr(34) & " /d " & Chr(34) & "%1" & Chr(34))
        write(directorio & "\shell\" & My.Resources.defaults.decrypt, "icon", icono_programa)

        write("Directory\shell\" & My.Resources.defaults.decrypt_folder & "\command", "", Chr(34) & programa & Chr(34) & " /d " & Chr(34) & "%1" & Chr(34))
        write("Directory\shell\" & My.Resources.defaults.decrypt_folder, "icon", icono_programa)

        ' Folder and file encryption, encrypt-and-send and the background service are set up only
        ' outside corporate mode.
        If localSettings.programMode <> localSettings.etencryptSoftwareMode.corporate Then
            write("Directory\shell\" & My.Resources.defaults.encrypt_folder & "\command", "", Chr(34) & programa & Chr(34) & " /e " & Chr(34) & "%1" & Chr(34))
            write("Directory\shell\" & My.Resources.defaults.encrypt_folder, "icon", icono_programa)

#If Not DEBUG Then
        ' The generic encrypt verb is skipped in DEBUG builds. `appliesTo` hides it on `.cryx` and
        ' `.html` files, which already carry a decrypt verb.
        write("*\shell\" & My.Resources.defaults.encrypt & "\command", "", Chr(34) & programa & Chr(34) & " /e " & Chr(34) & "%1" & Chr(34))
        write("*\shell\" & My.Resources.defaults.encrypt, "icon", icono_programa)
        write("*\shell\" & My.Resources.defaults.encrypt, "appliesTo", "NOT System.FileExtension:=.cryx AND NOT System.FileExtension:=.html")
#End If

            write("*\shell\" & My.Resources.defaults.encrypt_and_send & "\command", "", Chr(34) & programa & Chr(34) & " /m " & Chr(34) & "%1" & Chr(34))
            write("*\shell\" & My.Resources.defaults.encrypt_and_send, "icon", icono_programa)
            write("*\shell\" & My.Resources.defaults.encrypt_and_send, "appliesTo", "NOT System.FileExtension:=.cryx AND NOT System.FileExtension:=.html")

            Dim programPath As String = localSettings.rutaPrograma
            Dim etencryptServicePath As String = programPath & "etencryptService.exe"
            ' The service is rebuilt from scratch: stop, delete, create with automatic start, set
            ' restart-after-1000-ms failure actions, then start. Each `sc` call waits for exit,
            ' and the pauses give the service manager time before the next step.
            Shell("sc stop ETEncryptService", AppWinStyle.Hide, True)
            Thread.Sleep(1000)
            Shell("sc delete ETEncryptService", AppWinStyle.Hide, True)
            Thread.Sleep(1000)
            Shell("sc create ETEncryptService binPath= """ & etencryptServicePath & """ start= auto", AppWinStyle.Hide, True)
            Thread.Sleep(200)
            Shell("sc failure ETEncryptService reset= 60 reboot="""" actions= run/1000/run/1000", AppWinStyle.Hide, True)
            Thread.Sleep(200)
            Shell("sc start ETEncryptService", AppWinStyle.Hide, True)
        End If

        ' The USB install verb on drives is registered in every mode.
        write("Drive\shell\" & My.Resources.defaults.install_USB & "\command", "", Chr(34) & programa & Chr(34) & " /usb " & Chr(34) & "%1" & Chr(34))
        write("Drive\shell\" & My.Resources.defaults.install_USB, "icon", icono_programa)

        ' The version is recorded last, so an exception earlier leaves it unchanged and the next
        ' start retries the whole install.
        localSettings.lastProgramVersion = My.Application.Info.Version
    End Sub

    Private Sub removeRegistryConfiguration()
        If UACSecurity.IsAdmin() = False Then
            ' The elevated copy is passed `/uninstall`, so it comes straight back to this routine.
            RestartElevated("/uninstall")
            Exit Sub
        End If
        Try
            ' Service errors are ignored so that key and settings removal still runs.
            Shell("sc stop ETEncryptService", AppWinStyle.Hide, True)
            Thread.Sleep(1000)
            Shell("sc delete ETEncryptService", AppWinStyle.Hide, True)
        Catch ex As Exception

        End Try

        removeKeyAndSubkeys(".cryx")
        removeKeyAndSubkeys("etencryptfile")
        ' The `.html` decrypt verb is located by reading the current `.html` ProgID again, the
        ' same way it was found when written.
        Dim directorio As String = read(".html", "")
        removeKeyAndSubkeys(directorio & "\shell\" & My.Resources.defaults.decrypt & "\")
        removeKeyAndSubkeys("Directory\shell\" & My.Resources.defaults.decrypt_folder)
        removeKeyAndSubkeys("Directory\shell\" & My.Resources.defaults.encrypt_folder)
        removeKeyAndSubkeys("*\shell\" & My.Resources.defaults.encrypt_and_send)
        removeKeyAndSubkeys("Drive\shell\" & My.Resources.defaults.install_USB)
        removeKeyAndSubkeys("*\shell\" & My.Resources.defaults.encrypt)

        ' Both setting stores are cleared after the shell keys are gone.
        localSettings.deleteAllSettings()
        userSettings.deleteAllSettings()

        If localSettings.programMode = localSettings.etencryptSoftwareMode.corporate Then
            MessageBox.Show(My.Resources.defaults.main_8)
        End If
    End Sub
End Module
