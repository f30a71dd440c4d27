Imports System.Reflection
Imports System.Windows.Forms
Imports etencrypt_USB.cryptoLib

''' <summary>
''' Jobs U1-U6 of etencrypt USB.exe, run through its own forms. The folder beside the program (this
''' test's bin folder) plays the stick, so its "carpeta segura" is made anew for each test. Modal
''' windows are answered from a timer, as a user would.
''' </summary>
Public Class etencryptUSBTests
    Implements IDisposable

    Private ReadOnly carpeta As String = Path.Combine(etencrypt_USB.My.MyProject.Application.Info.DirectoryPath, "carpeta segura")
    Private mensajes As Integer

    Public Sub New()
        If Directory.Exists(carpeta) Then Directory.Delete(carpeta, True)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each f In Application.OpenForms.Cast(Of Form).ToList()
            f.Close()
        Next
        If Directory.Exists(carpeta) Then Directory.Delete(carpeta, True)
    End Sub

    Private Sub esperar()
        For i = 1 To 30
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Next
    End Sub

    ''' <summary>Closes every message box and hands any other new modal window to responder.</summary>
    Private Function responderDialogos(ByVal responder As Action(Of Form)) As Timer
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               Dim f = Application.OpenForms(Application.OpenForms.Count - 1)
                               If f.GetType.Name.Contains("MessageBox") Then
                                   mensajes += 1
                                   f.Close()
                               ElseIf f.Modal Then
                                   ' Answered after the tick, so that a message box it opens is closed by the next tick.
                                   t.Stop()
                                   f.BeginInvoke(Sub()
                                                     t.Start()
                                                     responder(f)
                                                 End Sub)
                               End If
                           End Sub
        t.Start()
        Return t
    End Function

    Private Sub nuevoPwd(ByVal f As Form, ByVal pwd1 As String, ByVal pwd2 As String)
        Dim n = CType(f, frmNuevoPwd)
        n.txtPwd.Text = pwd1
        n.txtPwd2.Text = pwd2
        n.btnAceptar.PerformClick()
    End Sub

    ''' <summary>Makes the stick's folder with a password and one file.</summary>
    Private Sub preparar(ByVal pwd As String)
        Directory.CreateDirectory(Path.Combine(carpeta, "sub"))
        localSettings.passwordInMD5 = Encriptar.GetMd5Hash(pwd)
        File.WriteAllText(Path.Combine(carpeta, "a.txt"), "hola")
        File.WriteAllText(Path.Combine(carpeta, "sub", "b.v2.doc"), "mundo")
    End Sub

    Private Sub cifrarTodo(ByVal pwd As String)
        Dim barra As New frmBarraMobileEdition
        barra.Show()
        barra.btnCifrarTodo.PerformClick()
        barra.frmPwdForEcrypt.txtPwd.Text = pwd
        barra.frmPwdForEcrypt.btnAceptar.PerformClick()
        esperar()
    End Sub

    <Fact>
    Public Sub U1_firstStartCreatesTheFolderAndRefusesAMismatchedNewPassword()
        Dim intentos = 0
        Dim md5AlFallar As String = Nothing
        Dim t = responderDialogos(Sub(f)
                                      If TypeOf f Is frmNuevoPwd Then
                                          intentos += 1
                                          If intentos = 1 Then
                                              nuevoPwd(f, "uno", "dos")
                                              md5AlFallar = localSettings.passwordInMD5
                                          Else
                                              nuevoPwd(f, "uno", "uno")
                                          End If
                                      End If
                                  End Sub)
        etencrypt_USB.My.MyProject.Application.arranquePrograma(Nothing, New ApplicationServices.StartupEventArgs(New ObjectModel.ReadOnlyCollection(Of String)({})))
        t.Stop()

        Assert.True(File.Exists(Path.Combine(carpeta, "Desktop.ini")))
        Assert.Equal("", md5AlFallar)
        Assert.Equal(2, intentos)
        Assert.Equal(Encriptar.GetMd5Hash("uno"), localSettings.passwordInMD5)
    End Sub

    <Fact>
    Public Sub U2_encryptAllTurnsEveryFileIntoCryxAndDeletesTheOriginals()
        preparar("clave")
        cifrarTodo("clave")

        Assert.False(File.Exists(Path.Combine(carpeta, "a.txt")))
        Assert.True(File.Exists(Path.Combine(carpeta, "a.cryx")))
        Assert.True(File.Exists(Path.Combine(carpeta, "sub", "b.v2.cryx")))
        Assert.True(File.Exists(Path.Combine(carpeta, "password.EtEncryptUsbConfig")))
    End Sub

    <Fact>
    Public Sub U3_decryptAllRefusesAWrongPasswordAndRestoresTheFilesWithTheRightOne()
        preparar("clave")
        cifrarTodo("clave")
        Dim t = responderDialogos(Sub(f)
                                  End Sub)
        Dim barra As New frmBarraMobileEdition
        barra.Show()
        barra.btnDesencriptar.PerformClick()
        barra.frmPwdForDecrypt.txtPwd.Text = "otra"
        barra.frmPwdForDecrypt.btnAceptar.PerformClick()
        t.Stop()
        Assert.Equal(1, mensajes)
        Assert.True(File.Exists(Path.Combine(carpeta, "a.cryx")))

        barra.frmPwdForDecrypt.txtPwd.Text = "clave"
        barra.frmPwdForDecrypt.btnAceptar.PerformClick()
        esperar()

        Assert.Equal("hola", File.ReadAllText(Path.Combine(carpeta, "a.txt")))
        Assert.Equal("mundo", File.ReadAllText(Path.Combine(carpeta, "sub", "b.v2.doc")))
        Assert.False(File.Exists(Path.Combine(carpeta, "a.cryx")))
    End Sub

    <Fact>
    Public Sub U4_decryptASelectionCopiesItIntoAnotherFolderAndKeepsTheCryx()
        preparar("clave")
        cifrarTodo("clave")
        Dim destino = Path.Combine(Path.GetTempPath(), "usb-seleccion-" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(destino)

        Dim seleccion As New frmDesencriptarSeleccion(carpeta)
        seleccion.Show()
        seleccion.TreeView1.Nodes.Find(Path.Combine(carpeta, "sub"), True)(0).Checked = True
        seleccion.selectedPath = destino
        seleccion.didEnterPassword("clave", Nothing)
        esperar()

        Assert.Equal("mundo", File.ReadAllText(Path.Combine(destino, "sub", "b.v2.doc")))
        Assert.False(File.Exists(Path.Combine(destino, "a.txt")))
        Assert.True(File.Exists(Path.Combine(carpeta, "sub", "b.v2.cryx")))
        Directory.Delete(destino, True)
    End Sub

    <Fact>
    Public Sub U5_changePasswordChecksTheOldOneAndReencryptsWithTheNewOne()
        preparar("vieja")
        cifrarTodo("vieja")
        Dim t = responderDialogos(Sub(f)
                                      If TypeOf f Is frmNuevoPwd Then nuevoPwd(f, "nueva", "nueva")
                                  End Sub)
        Dim barra As New frmBarraMobileEdition
        barra.Show()
        barra.btnReset.PerformClick()
        barra.alertReset.txtPwd.Text = "otra"
        barra.alertReset.btnAceptar.PerformClick()
        Assert.Equal(Encriptar.GetMd5Hash("vieja"), localSettings.passwordInMD5)

        barra.alertReset.txtPwd.Text = "vieja"
        barra.alertReset.btnAceptar.PerformClick()
        esperar()
        t.Stop()
        ' The hidden toolbar, the main form, is gone, so the program ends when the last window closes.
        Assert.True(barra.IsDisposed)

        Assert.Equal(Encriptar.GetMd5Hash("nueva"), localSettings.passwordInMD5)
        Dim salida = Path.Combine(carpeta, "a")
        Using c As New Crypto
            Assert.Throws(Of ArgumentException)(Sub() c.DecryptFile(Path.Combine(carpeta, "a.cryx"), salida, "vieja"))
            Assert.Equal("txt", c.DecryptFile(Path.Combine(carpeta, "a.cryx"), salida, "nueva"))
        End Using
        Assert.Equal("hola", File.ReadAllText(salida & ".txt"))
    End Sub

    <Fact>
    Public Sub U6_theErrorLogLinkShowsTheFilesThatFailed()
        preparar("clave")
        Dim enUso = Path.Combine(carpeta, "sub", "b.v2.doc")
        Using New FileStream(enUso, FileMode.Open, FileAccess.Read, FileShare.None)
            cifrarTodo("clave")
        End Using
        Dim progreso = Application.OpenForms.OfType(Of frmCifrar).Last()
        Assert.True(progreso.panelErrores.Visible)

        GetType(LinkLabel).GetMethod("OnLinkClicked", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(progreso.LinkLabel1, {New LinkLabelLinkClickedEventArgs(progreso.LinkLabel1.Links(0))})

        Dim log = Application.OpenForms.OfType(Of logErrores).Last()
        Assert.Contains(enUso, log.txtLog.Text)
        Assert.Equal("mundo", File.ReadAllText(enUso))
    End Sub

    <Fact>
    Public Sub aFileEncryptedByEncrypt2DecryptsHereAndTheOtherWayRound()
        Directory.CreateDirectory(carpeta)
        File.WriteAllText(Path.Combine(carpeta, "a.txt"), "hola")
        Using escritorio As New CryptTest.cryptoLib.Crypto, usb As New Crypto
            escritorio.EncryptFile(Path.Combine(carpeta, "a.txt"), Path.Combine(carpeta, "a.cryx"), "clave", False)
            Assert.Equal("txt", usb.DecryptFile(Path.Combine(carpeta, "a.cryx"), Path.Combine(carpeta, "b"), "clave"))
            usb.EncryptFile(Path.Combine(carpeta, "b.txt"), Path.Combine(carpeta, "b.cryx"), "clave", False)
            escritorio.DecryptFile(Path.Combine(carpeta, "b.cryx"), Path.Combine(carpeta, "c"), "clave")
        End Using
        Assert.Equal("hola", File.ReadAllText(Path.Combine(carpeta, "c.txt")))
    End Sub
End Class
