Imports System.IO
Namespace My
    Partial Friend Class MyApplication
        Implements frmNuevoPwd.frmNuevoPwdDelegate

        <Global.System.Diagnostics.DebuggerStepThrough()> _
        Public Sub New()
            MyBase.New(Global.Microsoft.VisualBasic.ApplicationServices.AuthenticationMode.Windows)
            ' Only one copy of the program may run at a time.
            Me.IsSingleInstance = True
            Me.EnableVisualStyles = False
            Me.SaveMySettingsOnExit = False
            ' The application ends when the last open form closes, not when the main form does.
            Me.ShutdownStyle = Global.Microsoft.VisualBasic.ApplicationServices.ShutdownMode.AfterAllFormsClose
        End Sub

        <Global.System.Diagnostics.DebuggerStepThrough()> _
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = My.Forms.frmBarraMobileEdition
        End Sub

        ''' <summary>
        ''' Runs before the main form is created. Setting e.Cancel stops startup, so the main form
        ''' never opens.
        ''' </summary>
        Public Sub arranquePrograma(sender As Object, e As Microsoft.VisualBasic.ApplicationServices.StartupEventArgs) Handles Me.Startup
            Dim psswrd As String

            ' Compares the first two characters of the working directory (for example "c:") with
            ' the home drive, ignoring case. The program refuses to run from that drive, so it
            ' only starts from another drive.
            If System.Environment.CurrentDirectory.Substring(0, 2).ToLower = LCase(Environ("HOMEDRIVE")) Then

                MessageBox.Show("El programa no se puede ejecutar en esta unidad.", "Unidad no válida")
                e.Cancel = True
                Exit Sub

            End If

            ' The secure folder is ensured before the password check, so it exists even on a first
            ' run.
            crearCarpetaSegura()

            psswrd = localSettings.passwordInMD5
            ' An empty stored hash and the MD5 hash of an empty string both count as "no password
            ' set". Either one opens the modal new-password dialog.
            If psswrd = "" Or psswrd = Encriptar.GetMd5Hash("") Then
                Dim v As New frmNuevoPwd(Me)
                v.ShowDialog()
            End If
        End Sub

        Private Sub crearCarpetaSegura()
            ' Returning early here means the icon, Desktop.ini and attributes are only written
            ' when the folder is first created.
            If Directory.Exists(My.Application.Info.DirectoryPath & "\carpeta segura") Then
                Exit Sub
            End If

            Directory.CreateDirectory(My.Application.Info.DirectoryPath & "\carpeta segura")
            Dim fs = New FileStream(My.Application.Info.DirectoryPath & "\carpeta segura\folder_lock.ico", FileMode.OpenOrCreate)
            My.Resources.folder_lock.Save(fs)
            fs.Close()
            File.WriteAllText(My.Application.Info.DirectoryPath & "\carpeta segura\Desktop.ini", My.Resources.Desktop)

            Dim fichero As New System.IO.FileInfo(My.Application.Info.DirectoryPath & "\carpeta segura\folder_lock.ico")
            fichero.Attributes = FileAttributes.Hidden Or FileAttributes.System
            fichero = New System.IO.FileInfo(My.Application.Info.DirectoryPath & "\carpeta segura\Desktop.ini")
            fichero.Attributes = FileAttributes.Hidden Or FileAttributes.System

            Dim di = New System.IO.DirectoryInfo(My.Application.Info.DirectoryPath & "\carpeta segura")
            ' Explorer applies a folder's Desktop.ini only when the folder has the System (or
            ' ReadOnly) attribute, which is why it is set here.
            di.Attributes = FileAttributes.System

            MessageBox.Show("Se ha creado una carpeta llamada ""Carpeta Segura"" en la raíz. En esta carpeta es donde se cifrarán los ficheros." + vbNewLine + _
                            "Pulse ""cifrar carpeta segura"" para establecer una contraseña.")
        End Sub

        Public Sub didFinishEnteringPassword(ByVal password As String, ByVal sender As frmNuevoPwd) Implements frmNuevoPwd.frmNuevoPwdDelegate.didFinishEnteringPassword

        End Sub

        Public Sub didCancel(ByVal sender As frmNuevoPwd) Implements frmNuevoPwd.frmNuevoPwdDelegate.didCancel

        End Sub

        Private Sub MyApplication_UnhandledException(sender As Object, e As Microsoft.VisualBasic.ApplicationServices.UnhandledExceptionEventArgs) Handles Me.UnhandledException
            ' Keeps the application running after an unhandled exception instead of letting it
            ' close.
            e.ExitApplication = False
        End Sub
    End Class

End Namespace
