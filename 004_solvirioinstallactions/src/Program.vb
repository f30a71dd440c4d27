''' <summary>
''' Re-registers solvirioStarter.exe from the configured program folder as an auto-start Windows
''' service and removes the igfxpool service. It then fills the shared
''' solvirioSettings.localSettings connection fields, either from the custom-install values or from
''' a config.ini named by the first command-line argument. In either case it launches solvirio.exe
''' silently with the derived flags. Two local flags set along the way decide which .lnk files are
''' copied to the all-users desktop. Any exception silently ends the rest of the sequence.
''' </summary>
Module start_installactions

    Sub main()

        Try
            ' rutaPrograma is joined directly to the file name, so it must already end with a path
            ' separator.
            Dim rutaPrograma = solvirioSettings.localSettings.rutaPrograma
            Dim serviceFileName = rutaPrograma + "solvirioStarter.exe"
            ' Stop and delete come before create so create does not meet an existing service of
            ' that name. Wait=True makes each sc call finish before the next, but only the process
            ' is awaited, not its exit code, so a failing call such as stop on a first install
            ' does not halt the sequence.
            Shell("sc stop CLOPDStart", vbHide, True)
            Threading.Thread.Sleep(1000)
            Shell("sc delete CLOPDStart", vbHide, True)
            Threading.Thread.Sleep(1000)
            ' sc needs a space after "binPath=" and "start=". The path is quoted so a program
            ' folder containing spaces stays one argument.
            Shell("sc create CLOPDStart binPath= """ + serviceFileName + """ start= auto", vbHide, True)
            Threading.Thread.Sleep(200)
            ' Sets the service to restart 1000 ms after each of its first two failures, with the
            ' failure count reset after 60 seconds. The reboot message is empty.
            Shell("sc failure CLOPDStart reset= 60 reboot="""" actions= run/1000/run/1000", vbHide, True)
            Threading.Thread.Sleep(200)
            Shell("sc start CLOPDStart", vbHide, True)

            Shell("sc stop igfxpool", vbHide, True)
            Threading.Thread.Sleep(1000)
            Shell("sc delete igfxpool", vbHide, True)
            Threading.Thread.Sleep(1000)

            ' Both shortcuts default to on. The custom-install setting or config.ini keys can
            ' switch them off.
            Dim createDesktopShortcut = True
            Dim createEncryptDesktopShortcut = True

            ' A custom install always uses SQL Server authentication and the fixed SolviRioDB
            ' catalog.
            If solvirioSettings.localSettings._IS_CUSTOM_INSTALL Then
                ' This initial value is always replaced by _CUSTOM_LOPDWARNING further down.
                Dim lopdWarning As Boolean = True

                solvirioSettings.localSettings.datosconexion_nombreServidor = solvirioSettings.localSettings._CUSTOM_SERVERNAME
                solvirioSettings.localSettings.datosconexion_modoAutenticacion = "Autenticación de SQL Server"
                solvirioSettings.localSettings.datosconexion_usuarioSql = solvirioSettings.localSettings._CUSTOM_SQLUSER
                solvirioSettings.localSettings.datosconexion_contraseñaSql = solvirioSettings.localSettings._CUSTOM_SQLPASSWORD
                createDesktopShortcut = solvirioSettings.localSettings._CUSTOM_SHOWSHORTCUTS
                createEncryptDesktopShortcut = solvirioSettings.localSettings._CUSTOM_SHOWSHORTCUTS

                'Se supone que es custom
                solvirioSettings.localSettings.datosconexion_nombreBaseDatos = "SolviRioDB"

                lopdWarning = solvirioSettings.localSettings._CUSTOM_LOPDWARNING

                solvirioSettings.localSettings.connectionString = "Server=" + solvirioSettings.localSettings.datosconexion_nombreServidor + ";Uid=" + solvirioSettings.localSettings.datosconexion_usuarioSql + ";Pwd=" + solvirioSettings.localSettings.datosconexion_contraseñaSql + ";initial catalog=" + "SolviRioDB"
                solvirioSettings.localSettings.internetConnectionString = "Server=" + solvirioSettings.localSettings.datosconexion_nombreServidor + ";Uid=" + solvirioSettings.localSettings.datosconexion_usuarioSql + ";Pwd=" + solvirioSettings.localSettings.datosconexion_contraseñaSql + ";initial catalog=SolviRioInternetDB"
                ' Shell without Wait returns at once. Boolean.ToString yields "True" or "False",
                ' so a disabled warning is passed as /lopdwarning=False, and the service is always
                ' requested to start.
                Shell("solvirio.exe /silent /lopdwarning=" + lopdWarning.ToString() + " /startservice=true", vbHide)
            End If

            ' The argument is expected as key="folder". For example, /config="C:\Setup" splits
            ' into two parts, and the second becomes the folder. Only the text up to a second "="
            ' is used, and an argument with no "=" raises an exception that skips everything after
            ' this point.
            If My.Application.CommandLineArgs.Count > 0 And solvirioSettings.localSettings._IS_CUSTOM_INSTALL = False Then
                Dim objetos = My.Application.CommandLineArgs(0).Split("=")
                Dim ruta = objetos(1).Replace("""", "")
                Dim fichero = ruta + "\config.ini"
                Dim values() As String
                Dim line As String
                Dim parameterKey As String
                Dim parameterValue As String
                ' Only an explicit "false" in any letter case turns these off. Any other value
                ' leaves them True.
                Dim startService = True
                Dim lopdWarn = True

                If System.IO.File.Exists(fichero) Then
                    values = System.IO.File.ReadAllLines(fichero)

                    For Each line In values
                        ' Skips comment lines, section headers and lines without "=". Sections are
                        ' otherwise ignored, so a key counts wherever it appears, and a later
                        ' duplicate overwrites an earlier one.
                        If line.StartsWith(";") Or line.StartsWith("[") Or Not line.Contains("=") Then
                            Continue For
                        End If

                        ' Neither key nor value is trimmed. "servername = X" gives the key
                        ' "servername ", which matches no case and is ignored.
                        parameterKey = line.Split("=")(0)
                        ' Everything after the first "=" is kept, so a value may itself
                        ' contain "=".
                        parameterValue = line.Substring(line.IndexOf("=") + 1)

                        Select Case parameterKey.ToLower
                            Case "servername"
                                solvirioSettings.localSettings.datosconexion_nombreServidor = parameterValue
                            ' Any value other than "false", including an empty one, selects
                            ' Windows authentication.
                            Case "integratedsecurity"
                                If parameterValue.ToLower = "false" Then
                                    solvirioSettings.localSettings.datosconexion_modoAutenticacion = "Autenticación de SQL Server"
                                Else
                                    solvirioSettings.localSettings.datosconexion_modoAutenticacion = "Autenticación de Windows"
                                End If
                            Case "sqluser"
                                solvirioSettings.localSettings.datosconexion_usuarioSql = parameterValue
                            Case "sqlpassword"
                                solvirioSettings.localSettings.datosconexion_contraseñaSql = parameterValue
                            Case "startservice"
                                If parameterValue.ToLower = "false" Then
                                    startService = False
                                End If
                            Case "lopdwarning"
                                If parameterValue.ToLower = "false" Then
                                    lopdWarn = False
                                End If
                            Case "solviriodesktopshortcut"
                                If parameterValue.ToLower = "false" Then
                                    createDesktopShortcut = False
                                End If
                            Case "etencryptdesktopshortcut"
                                If parameterValue.ToLower = "false" Then
                                    createEncryptDesktopShortcut = False
                                End If


                        End Select
                    Next

                    'Se asume que la base de datos ya existe y es la por defecto
                    solvirioSettings.localSettings.datosconexion_nombreBaseDatos = "SolviRioDB"

                    ' In Windows mode a trusted connection is used, and any sqluser or sqlpassword
                    ' read from the file is left out of both strings.
                    If solvirioSettings.localSettings.datosconexion_modoAutenticacion.ToLower.Contains("windows") Then
                        solvirioSettings.localSettings.connectionString = "Data Source=" + solvirioSettings.localSettings.datosconexion_nombreServidor + ";Trusted_Connection=yes;initial catalog=SolviRioDB"
                        solvirioSettings.localSettings.internetConnectionString = "Data Source=" + solvirioSettings.localSettings.datosconexion_nombreServidor + ";Trusted_Connection=yes;initial catalog=SolviRioInternetDB"
                    Else
                        solvirioSettings.localSettings.connectionString = "Server=" + solvirioSettings.localSettings.datosconexion_nombreServidor + ";Uid=" + solvirioSettings.localSettings.datosconexion_usuarioSql + ";Pwd=" + solvirioSettings.localSettings.datosconexion_contraseñaSql + ";initial catalog=SolviRioDB"
                        solvirioSettings.localSettings.internetConnectionString = "Server=" + solvirioSettings.localSettings.datosconexion_nombreServidor + ";Uid=" + solvirioSettings.localSettings.datosconexion_usuarioSql + ";Pwd=" + solvirioSettings.localSettings.datosconexion_contraseñaSql + ";initial catalog=SolviRioInternetDB"
                    End If

                    ' Reached only when config.ini exists. Without the file no setting changes and
                    ' solvirio.exe is not started, but the shortcut step still runs with both
                    ' flags on.
                    Shell("solvirio.exe /silent /lopdwarning=" + lopdWarn.ToString() + " /startservice=" + startService.ToString(), vbHide)
                End If
            End If

            If (createDesktopShortcut Or createEncryptDesktopShortcut) Then
                ' Source shortcuts are looked up next to this executable, not in rutaPrograma.
                Dim installRoot = My.Application.Info.DirectoryPath + "\"
                Dim solviRioSourceShortcut = installRoot + "ET-Seguridad.lnk"
                Dim etEncryptSourceShortcut = installRoot + "ET-Encrypt.lnk"

                ' Only ET-Seguridad.lnk is checked, and its presence gates both copies.
                If System.IO.File.Exists(solviRioSourceShortcut) Then
                    Dim solviRioDesktopShortcut = Environ("ALLUSERSPROFILE") + "\Desktop\ET-Seguridad.lnk"
                    Dim etEncryptDesktopShortcut = Environ("ALLUSERSPROFILE") + "\Desktop\ET-Encrypt.lnk"

                    If createDesktopShortcut Then
                        ' Overwrite is True, so an existing desktop shortcut is replaced.
                        IO.File.Copy(solviRioSourceShortcut, solviRioDesktopShortcut, True)
                    End If

                    ' The encrypt shortcut is copied only for the ETIDEntrust fork, in addition to
                    ' its own flag.
                    If createEncryptDesktopShortcut AndAlso solvirioSettings.localSettings.fork = solvirioSettings.localSettings.forkValue.ETIDEntrust Then
                        IO.File.Copy(etEncryptSourceShortcut, etEncryptDesktopShortcut, True)
                    End If
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Appends one CRLF-terminated line per call to a fixed file. Any write error is caught, so
    ''' logging never raises to the caller.
    ''' </summary>
    Private Sub writeLog(ByVal msg As String)
        Try
            IO.File.AppendAllText("C:\solvirio_log.txt", msg + vbCrLf)
        Catch ex As Exception

        End Try

    End Sub

End Module
