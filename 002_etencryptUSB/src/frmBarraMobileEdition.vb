Imports System.IO

''' <summary>
''' Password dialogs call back into this form through the two implemented interfaces, and
''' didEnterPassword tells the dialogs apart by comparing the sender with the frmPwd instances
''' stored in the properties below.
''' </summary>
Public Class frmBarraMobileEdition : Implements frmPwd.frmPwdDelegate, frmNuevoPwd.frmNuevoPwdDelegate

    Private Sub btnCerrarMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCerrarMenu.Click
        Me.Close()

    End Sub

    ''' <summary>
    ''' Holds the dialog opened from btnCifrarTodo, so that didEnterPassword can recognise its
    ''' callback as the encrypt-all request.
    ''' </summary>
    Private _frmPwdForEcrypt As frmPwd
    Property frmPwdForEcrypt() As frmPwd
        Get
            Return _frmPwdForEcrypt
        End Get
        Set(ByVal value As frmPwd)
            _frmPwdForEcrypt = value
        End Set
    End Property
    Private Sub btnCifrarTodo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCifrarTodo.Click


        'Si no hay contraseña, antes de cifrar tenemos que establecer una.
        Dim cont = localSettings.passwordInMD5
        ' The stored value counts as unset either when it is empty or when it equals the hash of
        ' an empty string. In either case a new password is requested first, and
        ' didFinishEnteringPassword then starts the encryption.
        If cont = "" Or cont = Encriptar.GetMd5Hash("") Then
            'Mostramos el formulario de crear contraseña.
            Dim frmNuevoPwd_ As New frmNuevoPwd(Me)
            frmNuevoPwd_.Show()
            ' The new dialog gets this form as its delegate, so its result still comes back to
            ' these handlers after the menu closes.
            Me.Close()
            Return
        Else
            frmPwdForEcrypt = New frmPwd(Me)
            frmPwdForEcrypt.Show()
            Me.Close()
            Return

        End If

    End Sub


    Private _frmPwdForDecrypt As frmPwd
    Property frmPwdForDecrypt() As frmPwd
        Get
            Return _frmPwdForDecrypt
        End Get
        Set(ByVal value As frmPwd)
            _frmPwdForDecrypt = value
        End Set
    End Property
    Private Sub btnDesencriptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDesencriptar.Click

        frmPwdForDecrypt = New frmPwd(Me)
        frmPwdForDecrypt.Show()
        Me.Close()
        Return

    End Sub

    ''' <summary>
    ''' Exactly one branch runs, chosen by which stored dialog sent the password. A sender that
    ''' matches none of them is ignored.
    ''' </summary>
    Public Sub didEnterPassword(ByVal password As String, ByVal sender As frmPwd) Implements frmPwd.frmPwdDelegate.didEnterPassword
        If sender.Equals(frmPwdForEcrypt) Then

            'ENCRIPTAR TODO EL CONTENIDO DE LA CARPETA SEGURA
            Dim unidad = My.Application.Info.DirectoryPath
            Dim usbEncrypter As New frmCifrar(False, password)
            ' The folder is walked recursively, so GetFiles throws if the secure folder does not
            ' exist. Each path that passes the filter is queued on the encrypter before its window
            ' is shown.
            For Each fileName As String In Directory.GetFiles(IO.Path.Combine(unidad, "carpeta segura"), "*.*", SearchOption.AllDirectories)
                'Saltamos elementos que no deben cifrarse.
                If debeIgnorarseParaCifrar(fileName) Then
                    Continue For
                End If
                usbEncrypter.aencriptar.Add(fileName)
            Next
            usbEncrypter.Show()
            sender.Close()

        ElseIf sender.Equals(frmPwdForDecrypt) Then

            'DESENCRIPTAR TODO EL CONTENIDO DE LA CARPETA SEGURA
            Dim unidad = My.Application.Info.DirectoryPath
            ' The same folder is given as both of the first two arguments, so the decrypter works
            ' inside the secure folder.
            Dim usbDecrypter As New frmDescifrar(IO.Path.Combine(unidad, "carpeta segura"), IO.Path.Combine(unidad, "carpeta segura"), True, password, False)
            For Each fileName As String In Directory.GetFiles(IO.Path.Combine(unidad, "carpeta segura"), "*.*", SearchOption.AllDirectories)
                'Saltamos elementos que no deben descifrarse.
                If debeIgnorarseParaDescifrar(fileName) Then
                    Continue For
                End If
                usbDecrypter.aencriptar.Add(fileName)
            Next
            usbDecrypter.Show()
            sender.Close()

        ElseIf sender.Equals(alertReset) Then
            sender.Close()

            'DESENCRIPTAR TODO EL CONTENIDO DE LA CARPETA SEGURA
            Dim unidad = My.Application.Info.DirectoryPath
            Dim usbDecrypter As New frmDescifrar(IO.Path.Combine(unidad, "carpeta segura"), IO.Path.Combine(unidad, "carpeta segura"), True, password, True)
            For Each fileName As String In Directory.GetFiles(IO.Path.Combine(unidad, "carpeta segura"), "*.*", SearchOption.AllDirectories)
                'Saltamos elementos que no deben descifrarse.
                If debeIgnorarseParaDescifrar(fileName) Then
                    Continue For
                End If
                usbDecrypter.aencriptar.Add(fileName)
            Next
            ' ShowDialog blocks, so the stored hash is cleared only after the decryption window
            ' has closed.
            usbDecrypter.ShowDialog()

            ' An empty value is one of the two cases btnCifrarTodo treats as having no password.
            localSettings.passwordInMD5 = ""

            Dim nuevoPwd As New frmNuevoPwd(Me)
            ' This modal dialog reports back to didFinishEnteringPassword, which re-encrypts the
            ' folder with the new password.
            nuevoPwd.ShowDialog()
            ' Dispose, not Close: Mono leaves this hidden form disabled after the dialogs, and ignores its Close.
            Me.Dispose()

        End If



    End Sub

    ''' <summary>
    ''' Returns True for every path that must not be queued for encryption: directories, paths that
    ''' no longer exist, hidden files, .htm files, files already ending in .cryx, temporary files,
    ''' the configuration file, and any path containing "~". For example, "...\carpeta
    ''' segura\~$nota.docx" is skipped. The checks are case-sensitive, so a file named "A.CRYX" is
    ''' not skipped.
    ''' </summary>
    Private Function debeIgnorarseParaCifrar(ByVal e As String) As Boolean
        'Saltamos elementos que no deben cifrarse.
        If Directory.Exists(e) Then
            Return True
        End If
        If Not File.Exists(e) Then
            Return True
        End If
        If (File.GetAttributes(e) And FileAttributes.Hidden) = FileAttributes.Hidden Then
            'No incluimos los ficheros ocultos.
            Return True
        End If
        If e.EndsWith(".htm") Then
            'No incluimos los htm porque son mensajes ocultos.
            Return True
        End If

        If e.EndsWith(".cryx") Or e.Contains("~") Or e.EndsWith(".tmp") Or e.EndsWith(".EtEncryptUsbConfig") Then
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' Keeps only existing files ending exactly in ".cryx". Everything else is skipped.
    ''' </summary>
    Private Function debeIgnorarseParaDescifrar(ByVal e As String) As Boolean
        'Ignoramos, por ejemplo, las carpetas.
        If Not File.Exists(e) Then
            Return True
        End If
        If Not e.EndsWith(".cryx") Then
            Return True
        End If
        Return False
    End Function


    Private Sub btnDescifrarTodo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDescifrarSeleccion.Click

        Dim unidad = My.Application.Info.DirectoryPath
        Dim path = IO.Path.Combine(unidad, "carpeta segura")
        ' Opens the selective-decryption window on the secure folder, and this menu closes.
        Dim frmDesencriptarSeleccion As New frmDesencriptarSeleccion(path)
        frmDesencriptarSeleccion.Show()
        Me.Close()
        Return


    End Sub

    Private Sub ToolStripButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton5.Click

        System.Diagnostics.Process.Start("http://www.gartenex.com")
        Me.Close()

    End Sub

    Private _alertReset As frmPwd
    Property alertReset() As frmPwd
        Get
            Return _alertReset
        End Get
        Set(ByVal value As frmPwd)
            _alertReset = value
        End Set
    End Property
    Private Sub btnReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReset.Click

        alertReset = New frmPwd(Me)
        alertReset.Text = "Cambiar contraseña"
        alertReset.labelPwd.Text = "Introduzca la contraseña actual"
        alertReset.Show()
        ' The menu is hidden rather than closed because the reset branch of didEnterPassword still
        ' uses it as the delegate for the new-password dialog, and only disposes it at the end.
        Me.Hide()

    End Sub


    Private Sub frmBarraMobileEdition_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        StartPosition = FormStartPosition.Manual
        ' Opens the menu at the mouse cursor.
        Location = New Point(System.Windows.Forms.Control.MousePosition.X, System.Windows.Forms.Control.MousePosition.Y)


        'Ajustamos la posicion Y hacia arriba si no hay espacio
        Dim y = My.Computer.Screen.Bounds.Bottom - System.Windows.Forms.Control.MousePosition.Y
        ' If fewer than 270 pixels remain below the cursor, the menu is moved up by 220. For
        ' example, with the screen bottom at 1080 and the cursor at Y 900, the gap is 180, so the
        ' menu goes to Y 680. With the cursor at Y 700, the gap is 380 and the menu stays at 700.
        If y < 270 Then
            Location = New Point(System.Windows.Forms.Control.MousePosition.X, System.Windows.Forms.Control.MousePosition.Y - 220)
        End If
    End Sub

    ''' <summary>
    ''' Runs after a new password has been set, either on first use or at the end of a reset. It
    ''' queues the same filtered files as the encrypt branch, but passes True as the first argument,
    ''' and it does not close any form.
    ''' </summary>
    Public Sub didFinishEnteringPassword(ByVal password As String, ByVal sender As frmNuevoPwd) Implements frmNuevoPwd.frmNuevoPwdDelegate.didFinishEnteringPassword
        'ENCRIPTAR TODO EL CONTENIDO DE LA CARPETA SEGURA
        Dim unidad = My.Application.Info.DirectoryPath
        Dim usbEncrypter As New frmCifrar(True, password)
        For Each fileName As String In Directory.GetFiles(IO.Path.Combine(unidad, "carpeta segura"), "*.*", SearchOption.AllDirectories)
            'Saltamos elementos que no deben cifrarse.
            If debeIgnorarseParaCifrar(fileName) Then
                Continue For
            End If
            usbEncrypter.aencriptar.Add(fileName)
        Next
        usbEncrypter.Show()
    End Sub

    ''' <summary>
    ''' When the user cancels, nothing is encrypted and no password is stored.
    ''' </summary>
    Public Sub didCancel(ByVal sender As frmNuevoPwd) Implements frmNuevoPwd.frmNuevoPwdDelegate.didCancel
        MessageBox.Show("No se cifrará el contenido ya que no se ha introducido contraseña.")
    End Sub
End Class
