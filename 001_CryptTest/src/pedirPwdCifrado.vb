' Asks for and confirms a password, then encrypts a file or folder through a modal Progreso dialog
' and can attach the result to a new mail message. The constructor fixes the target path and the
' mail flag. Load fills the checkboxes from userSettings, and the checkbox handlers keep
' deleteOriginal and prepareOnline in step with them; the encrypt click reads both properties when
' it builds Progreso. For a folder, the click can also register it as a safe store, give it a
' hidden custom icon and start a Windows service before encrypting. Checkbox choices are written
' back to userSettings only after encryption finishes.
Imports System.IO
Imports System.Threading
Imports System.Globalization
Imports etencryptSettings

Public Class pedirPwdCifrado
    Property pathToEncrypt As String
    ''' <summary>
    ''' For folders Load starts this at True; otherwise it follows cbEliminarOriginal through its
    ''' CheckedChanged handler.
    ''' </summary>
    Property deleteOriginal As Boolean
    ''' <summary>
    ''' Set only by cbDescifrarOnline_CheckedChanged, and passed to Progreso as the crypto mode.
    ''' </summary>
    Property prepareOnline As Progreso.cryptoMode
    Property sendByMail As Boolean

    Public Sub New(ByVal fileOrFolderPath As String, ByVal psendByMail As Boolean)
        ' Establece la cultura actual del usuario
        Dim currentUICultureString As String = fenviRia.remoteSettings.currentUICultureString(My.Computer.Name)
        ' The UI culture is set before InitializeComponent so the form's localized resources load
        ' in the culture configured for this computer's name.
        System.Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo(currentUICultureString)

        ' El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()
        Application.EnableVisualStyles()
        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        Me.pathToEncrypt = fileOrFolderPath
        Me.sendByMail = psendByMail
    End Sub

    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        ' Application.Exit ends the whole application, not just this dialog.
        Application.Exit()
    End Sub

    Private Sub btnCifrar_Click(sender As Object, e As EventArgs) Handles btnCifrar.Click
        ' If the first password box is empty, the click does nothing and shows no message.
        If TextBox1.Text <> "" Then
            If TextBox1.Text <> TextBox2.Text Then
                MessageBox.Show("Contraseñas no coincidentes. Vuelva a intentar introducirlas.")
                ' Selecting the first box's text lets the user type over it; the second box is
                ' left as it is.
                TextBox1.SelectAll()
            Else
                Dim MyProgress As Progreso
                Dim parentDir, etEncryptIconPath, etEncryptIniPath As String
                parentDir = ""

                ' If the path is neither an existing folder nor an existing file, parentDir stays
                ' empty and Progreso is still created.
                If Directory.Exists(pathToEncrypt) = True Then          'Cifrando un directorio
                    'Directorio padre (resultado)
                    parentDir = pathToEncrypt

                    If cbAlmacenSeguro.Checked Then
                        'Crear almacén seguro
                        Dim List = etencryptSettings.localSettings.almacenesSeguros


                        ' The store records the path, the password and whether online decryption
                        ' was ticked.
                        Dim aSegu As New almacenSeguro(pathToEncrypt, TextBox1.Text, If(cbDescifrarOnline.Checked,
                                                            almacenSeguro.encryptMode.Online,
                                                            almacenSeguro.encryptMode.NoOnline))
                        ' The store is added only when it is not already in the list, so
                        ' encrypting the same folder again adds no duplicate and leaves the
                        ' restart flag unchanged.
                        If Not aSegu.isIncludedInList(List) Then
                            List.Add(aSegu)
                            etencryptSettings.localSettings.almacenesSeguros = List
                            etencryptSettings.localSettings.necesitaReinicioServicio = True
                        End If

                        'Poner icono
                        Dim iconFile As Icon = My.Resources.carpeta_segura

                        ' The trailing separator lets the file names below be appended directly;
                        ' FileInfo and Progreso also receive this changed path later.
                        If Not Me.pathToEncrypt.EndsWith(Path.DirectorySeparatorChar) Then
                            Me.pathToEncrypt = Me.pathToEncrypt + Path.DirectorySeparatorChar
                        End If
                        etEncryptIconPath = Me.pathToEncrypt & "etencrypt-icon.ico"
                        If Not File.Exists(etEncryptIconPath) Then
                            Using fic As New FileStream(etEncryptIconPath, FileMode.Create)
                                iconFile.Save(fic)
                            End Using
                        End If

                        etEncryptIniPath = Me.pathToEncrypt & "Desktop.ini"
                        If Not File.Exists(etEncryptIniPath) Then
                            ' Explorer reads Desktop.ini in a folder marked System or ReadOnly and
                            ' shows IconFile as the folder icon, which is why the folder gets the
                            ' System attribute below.
                            System.IO.File.WriteAllText(etEncryptIniPath, "[.ShellClassInfo]" & vbNewLine & "IconFile=etencrypt-icon.ico" & vbNewLine & "IconIndex=0")
                        End If

                        Try
                            'Ocultar icono e ficheros
                            Dim infoIco, infoINI As FileInfo
                            infoIco = New FileInfo(etEncryptIconPath)
                            infoIco.Attributes = FileAttributes.Hidden Or FileAttributes.System

                            infoINI = New FileInfo(etEncryptIniPath)
                            infoINI.Attributes = FileAttributes.Hidden Or FileAttributes.System

                            'Proteger la carpeta poniéndole el atributo del sistema.
                            ' Pero entonces habrá que dar privilegios a los usuarios considerados para que vean la carpeta de Windows
                            Dim infoDir As DirectoryInfo
                            infoDir = New DirectoryInfo(Me.pathToEncrypt)
                            ' Assigning Attributes replaces every existing flag, so the folder
                            ' ends up with System alone; any failure in this block is ignored and
                            ' the service is still started.
                            infoDir.Attributes = FileAttributes.System
                        Catch ex As Exception

                        End Try

                        ' Shell returns without waiting for sc to finish, and its result is not
                        ' checked.
                        Shell("sc start ETEncryptService")
                    End If
                ElseIf File.Exists(pathToEncrypt) = True Then           'Cifrando un fichero
                    'Directorio padre (resultado)
                    parentDir = pathToEncrypt.Substring(0, pathToEncrypt.LastIndexOf(Path.DirectorySeparatorChar))
                End If

                Dim finfo As New FileInfo(Me.pathToEncrypt)
                MyProgress = New Progreso(Progreso.cryptoAction.encrypt, Me.pathToEncrypt, TextBox1.Text, Me.prepareOnline, Me.deleteOriginal, parentDir, True)
                ' The form is hidden rather than closed: ShowDialog blocks until the progress
                ' window closes, and only then do the settings and mail steps run.
                Me.Hide()
                MyProgress.ShowDialog()

                ' These choices are saved only after a confirmed encryption, so Load restores them
                ' the next time.
                userSettings.prepareOnline = cbDescifrarOnline.Checked
                userSettings.deleteOriginal = cbEliminarOriginal.Checked

                'correo
                If Me.sendByMail Then 'Enviamos por correo
                    Dim fichadj, archivoAdjunto, aviso As String

                    If cbDescifrarOnline.Checked Then 'Web
                        ' For example, report.docx gives report.html when online decryption is
                        ' ticked and report.cryx otherwise.
                        fichadj = Path.GetFileNameWithoutExtension(finfo.Name) & ".html"
                        aviso = "El mensaje está listo para enviarse con los siguientes archivos o vínculos adjuntos:" & vbNewLine & fichadj _
                        & vbNewLine & vbNewLine & "Nota: para protegerse de virus, los programas de correo electrónico pueden impedir el envío o recepción de ciertos archivos adjuntos. Consulte la configuración de seguridad del programa."
                    Else 'Cifrado
                        fichadj = Path.GetFileNameWithoutExtension(finfo.Name) & ".cryx"
                        aviso = "Nota: para descifrar el fichero adjunto, deberá descargar primero ET-Encrypt para Windows en http://descifrador.example/Encrypt2.application"
                    End If
                    ' For a folder, parentDir is the folder itself; for a file, it is the
                    ' containing folder.
                    archivoAdjunto = parentDir & "\" & fichadj

                    Dim mapi As New SendFileTo.MAPI
                    Try
                        mapi.AddAttachment(archivoAdjunto)
                        mapi.SendMailPopup("Fichero cifrado: " & fichadj, aviso)

                        'Borrar archivo adjunto temporal (duda respecto a dir padre o temporal como lo deja el cifrador)
                        If File.Exists(archivoAdjunto) Then
                            File.Delete(archivoAdjunto)
                        End If
                        ' This is reached only when sending did not throw. Exceptions are
                        ' shown to the user and the form is closed.
                        Me.Close()
                    Catch ex As Exception
                        ' On failure the message is shown and the attachment file is left on disk.
                        MessageBox.Show(ex.Message)
                        Me.Close()
                    End Try
                End If
            End If
        End If
    End Sub


    Private Sub pedirPwdCifrado_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If Directory.Exists(Me.pathToEncrypt) Then
            Me.cbEliminarOriginal.Visible = False
            Me.cbAlmacenSeguro.Visible = True
            ' Folders hide the delete checkbox and show the safe-store checkbox instead.
            deleteOriginal = True
        End If

        TextBox1.Select()
        ' Setting Checked raises the matching CheckedChanged handler when the value changes, which
        ' copies the saved choice into prepareOnline; the next line does the same for
        ' deleteOriginal.
        cbDescifrarOnline.Checked = userSettings.prepareOnline
        cbEliminarOriginal.Checked = userSettings.deleteOriginal

        If Me.sendByMail Then
            ' Only the button caption changes here; the mail step itself is chosen from sendByMail
            ' in the encrypt click.
            btnCifrar.Text = "Cifrar y adjuntar a correo"
        End If
    End Sub


    Private Sub cbEliminarOriginal_CheckedChanged(sender As Object, e As EventArgs) Handles cbEliminarOriginal.CheckedChanged
        Me.deleteOriginal = cbEliminarOriginal.Checked
    End Sub

    ''' <summary>
    ''' Entering a box selects its text, so typing replaces any earlier attempt.
    ''' </summary>
    Private Sub TextBox1_Enter(sender As Object, e As EventArgs) Handles TextBox1.Enter
        TextBox1.SelectAll()
    End Sub

    Private Sub TextBox2_Enter(sender As Object, e As EventArgs) Handles TextBox2.Enter
        TextBox2.SelectAll()
    End Sub

    Private Sub cbDescifrarOnline_CheckedChanged(sender As Object, e As EventArgs) Handles cbDescifrarOnline.CheckedChanged
        If cbDescifrarOnline.Checked Then
            Me.prepareOnline = Progreso.cryptoMode.prepareToDecryptOnline
        Else
            Me.prepareOnline = Progreso.cryptoMode.normal
        End If
    End Sub
End Class
