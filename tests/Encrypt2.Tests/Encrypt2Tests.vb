Imports System.Reflection
Imports Microsoft.Win32
''' <summary>
''' One test per job of Encrypt2.exe (E1-E11 of issue 10), through the program's own forms and classes,
''' and the licence gate in front of /e, /r and /m.
''' </summary>
Public Class Encrypt2Tests
    Public Sub New()
        demoEnCurso()
        localSettings.cifradoAntiguo = False
    End Sub

    <Fact>
    Sub E1_install_writes_the_verbs_and_the_service_and_uninstall_removes_them()
        For Each verbo In {"/uninstall", "/install"}
            Using p = ejecutar(verbo)
                Assert.True(p.WaitForExit(60000))
            End Using
        Next
        Assert.Contains("/r", CStr(Registry.ClassesRoot.OpenSubKey("etencryptfile\shell\open\command").GetValue("")))
        Assert.NotNull(Registry.ClassesRoot.OpenSubKey("*\shell\" & CryptTest.My.Resources.defaults.encrypt & "\command"))
        Assert.Contains("RUNNING", servicio())
        Using p = ejecutar("/uninstall")
            Assert.True(p.WaitForExit(60000))
        End Using
        Assert.Null(Registry.ClassesRoot.OpenSubKey("etencryptfile"))
        Assert.DoesNotContain("RUNNING", servicio())
    End Sub

    Private Function servicio() As String
        Using sc = Process.Start(New ProcessStartInfo("sc", "query ETEncryptService") With {.UseShellExecute = False, .RedirectStandardOutput = True})
            Return sc.StandardOutput.ReadToEnd()
        End Using
    End Function

    <Fact>
    Sub E2_configurator_keeps_the_old_format_option_and_opens_its_links()
        Dim f As New configurador
        f.Show()
        Assert.False(f.cbCifrarAnterior.Checked)
        f.cbCifrarAnterior.Checked = True
        Assert.True(localSettings.cifradoAntiguo)
        Dim abiertos As New List(Of String)
        For Each enlace In {f.lnkAlmacenesSeguros, f.lnkSMS, f.lnkDestinatarios}
            abiertos.AddRange(cerrando(Sub() GetType(LinkLabel).GetMethod("OnLinkClicked", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(enlace, {New LinkLabelLinkClickedEventArgs(enlace.Links(0))}),
                                       Function(d) esMensaje(d) OrElse TypeOf d Is almacenesSeguros OrElse TypeOf d Is enviarSMSForm OrElse
                                                   (TypeOf d Is agendaOutlook AndAlso (DirectCast(d, agendaOutlook).ListView1.Visible OrElse DirectCast(d, agendaOutlook).lblEstado.Text = CryptTest.My.Resources.defaults.contacts_nooutlook))))
        Next
        f.Close()
        Assert.Equal({"almacenesSeguros", "enviarSMSForm", "agendaOutlook"}, abiertos.Where(Function(n) n <> "MessageBoxForm"))
    End Sub

    <Fact>
    Sub E3_encrypts_a_file_and_a_folder_store_refusing_mismatched_or_empty_passwords()
        Dim c = carpetaNueva("e3")
        Dim nota = Path.Combine(c, "nota.txt")
        File.WriteAllText(nota, "hola")
        enHilo(Sub()
        Dim f As New pedirPwdCifrado(nota, False)
        f.Show()
        f.TextBox1.Text = "clave" : f.TextBox2.Text = "otra"
        Assert.Equal({"MessageBoxForm"}, cerrando(Sub() f.btnCifrar.PerformClick(), AddressOf esMensaje))
        f.TextBox1.Text = "" : f.TextBox2.Text = ""
        f.btnCifrar.PerformClick()
        Assert.Equal({"nota.txt"}, Directory.GetFiles(c).Select(AddressOf Path.GetFileName))
        f.TextBox1.Text = "clave" : f.TextBox2.Text = "clave" : f.cbEliminarOriginal.Checked = True
        f.btnCifrar.PerformClick()
        esperar(Function() Not File.Exists(nota))
        Assert.Equal({"nota.cryx"}, Directory.GetFiles(c).Select(AddressOf Path.GetFileName))
        End Sub)
        Assert.EndsWith("txt       06", Text.Encoding.ASCII.GetString(File.ReadAllBytes(Path.Combine(c, "nota.cryx")), 0, 256))

        Dim almacen = Path.Combine(c, "almacen")
        Directory.CreateDirectory(Path.Combine(almacen, "sub"))
        File.WriteAllText(Path.Combine(almacen, "a.txt"), "uno")
        File.WriteAllText(Path.Combine(almacen, "sub", "LEEME"), "dos")
        enHilo(Sub()
        Dim g As New pedirPwdCifrado(almacen, False)
        g.Show()
        g.cbAlmacenSeguro.Checked = True
        g.TextBox1.Text = "clave2" : g.TextBox2.Text = "clave2"
        g.btnCifrar.PerformClick()
        esperar(Function() Not File.Exists(Path.Combine(almacen, "sub", "LEEME")))
        End Sub)
        Assert.Equal({"Desktop.ini", "a.cryx", "etencrypt-icon.ico", Path.Combine("sub", "LEEME.cryx")},
                     Directory.GetFiles(almacen, "*", SearchOption.AllDirectories).Select(Function(a) a.Substring(almacen.Length + 1)).OrderBy(Function(a) a, StringComparer.Ordinal))
        Assert.Contains(localSettings.almacenesSeguros, Function(a) a.ruta = almacen AndAlso a.contraseña = "clave2")

        ' Prepared for decrypting online, a file with no extension gets its page.
        File.WriteAllText(Path.Combine(c, "LEEME"), "sin extensión")
        Using crypto As New cryptoLib.Crypto
            Assert.Empty(cerrando(Sub() crypto.EncryptFile(Path.Combine(c, "LEEME"), Path.Combine(c, "LEEME.cryx"), "clave", True), AddressOf esMensaje))
        End Using
        Assert.True(File.Exists(Path.Combine(c, "LEEME.html")))
    End Sub

    <Fact>
    Sub E4_decrypts_back_to_the_same_bytes_and_names_and_a_wrong_password_loses_nothing_and_ends()
        Dim c = carpetaNueva("e4")
        Dim datos(300000) As Byte
        Call New Random(4).NextBytes(datos)
        File.WriteAllBytes(Path.Combine(c, "informe.v2.docx"), datos)
        File.WriteAllText(Path.Combine(c, "informe.docx"), "otro")
        Directory.CreateDirectory(Path.Combine(c, "sub.d"))
        File.WriteAllText(Path.Combine(c, "sub.d", "LEEME"), "sin extensión")
        cifrado(Path.Combine(c, "informe.v2.docx"), Path.Combine(c, "informe.v2.cryx"), "clave")
        cifrado(Path.Combine(c, "sub.d", "LEEME"), Path.Combine(c, "sub.d", "LEEME.cryx"), "clave")
        File.Delete(Path.Combine(c, "informe.v2.docx")) : File.Delete(Path.Combine(c, "sub.d", "LEEME"))

        ' As its user does: the password typed into the program, OK on the message, and the program ends.
        ' Run decrypts into the temp folder, so a failed run leaves the file beside the .cryx alone.
        For Each verbo In {"/d", "/r"}
            File.WriteAllText(Path.Combine(c, "informe.v2"), "aparte")
            Using p = ejecutar(verbo, Path.Combine(c, "informe.v2.cryx"))
                xdo("search --sync --onlyvisible --name ""^(Descifrar|Abrir) "" windowfocus --sync %1 sleep 1 type --delay 50 otra")
                xdo("key Return search --sync --onlyvisible --name ^OK$ mousemove --window %1 5 5 sleep 0.5 click 1")
                Assert.True(p.WaitForExit(20000), verbo)
            End Using
        Next
        Assert.Equal({"informe.docx", "informe.v2", "informe.v2.cryx"}, Directory.GetFiles(c).Select(AddressOf Path.GetFileName).OrderBy(Function(a) a, StringComparer.Ordinal))
        Using crypto As New cryptoLib.Crypto
            Assert.Throws(Of ArgumentException)(Function() crypto.DecryptFile(Path.Combine(c, "informe.v2.cryx"), Path.Combine(c, "informe.v2"), "otra"))
            Assert.Equal("aparte", File.ReadAllText(Path.Combine(c, "informe.v2")))
            ' Texts keep their accents, and an empty file has a hash.
            Assert.Equal("año", crypto.DecryptStringFromBase64String(crypto.EncryptStringToBase64String("año", "clave"), "clave"))
            File.WriteAllText(Path.Combine(c, "vacío"), "")
            Assert.Equal(Convert.ToBase64String(Security.Cryptography.SHA512.Create().ComputeHash({})), crypto.HashFileToBase64String(Path.Combine(c, "vacío")))
        End Using

        enHilo(Sub()
        Dim f As New pedirPwdDescifrado(c, pedirPwdDescifrado.decryptMode.decrypt)
        f.Show()
        f.TextBox1.Text = "clave"
        cerrando(Sub() f.btnDescifrar.PerformClick(), Function(d) TypeOf d Is Progreso AndAlso DirectCast(d, Progreso).numberOfProcessedFiles = 2)
        End Sub)
        Assert.Equal(datos, File.ReadAllBytes(Path.Combine(c, "informe.v2.docx")))
        Assert.Equal("otro", File.ReadAllText(Path.Combine(c, "informe.docx")))
        Assert.Equal("sin extensión", File.ReadAllText(Path.Combine(c, "sub.d", "LEEME")))
        Assert.Empty(Directory.GetFiles(c, "*.cryx", SearchOption.AllDirectories))
    End Sub

    <Fact>
    Sub E5_run_opens_the_file_in_its_program_and_encrypts_it_again_when_that_ends()
        Dim c = carpetaNueva("e5")
        Dim editor = Path.Combine(c, "editor.sh")
        File.WriteAllText(editor, "#!/bin/sh" & vbLf & "echo editado >> ""$1""" & vbLf)
        Process.Start("chmod", "+x " & editor).WaitForExit()
        Environment.SetEnvironmentVariable("VISUAL", editor)
        File.WriteAllText(Path.Combine(c, "doc.v2.txt"), "hola" & vbLf)
        Dim cryx = cifrado(Path.Combine(c, "doc.v2.txt"), Path.Combine(c, "doc.v2.cryx"), "clave")
        File.Delete(Path.Combine(c, "doc.v2.txt"))
        Dim antes = File.ReadAllBytes(cryx)

        enHilo(Sub()
                   Dim f As New pedirPwdDescifrado(cryx, pedirPwdDescifrado.decryptMode.run)
                   f.Show()
                   f.TextBox1.Text = "clave"
                   f.btnDescifrar.PerformClick()
                   Assert.True(esperar(Function() Not File.Exists(Path.Combine(Path.GetTempPath(), "doc.v2.txt")) AndAlso Not File.ReadAllBytes(cryx).SequenceEqual(antes)))
               End Sub)
        Using crypto As New cryptoLib.Crypto
            Assert.Equal("txt", crypto.DecryptFile(cryx, Path.Combine(c, "doc.v2"), "clave"))
        End Using
        Assert.Equal("hola" & vbLf & "editado" & vbLf, File.ReadAllText(Path.Combine(c, "doc.v2.txt")))
    End Sub

    <Fact>
    Sub E6_encrypt_and_send_hands_the_encrypted_file_to_the_mail_client()
        Dim c = carpetaNueva("e6")
        Dim leeme = Path.Combine(c, "LEEME")
        File.WriteAllText(leeme, "sin extensión")
        Dim antes = If(Directory.Exists(SendFileTo.MAPI.carpetaCorreo), Directory.GetFiles(SendFileTo.MAPI.carpetaCorreo, "*.eml"), {})
        Dim f As New cifrarYEnviar(leeme)
        f.Show()
        f.tbDestinatarios.Text = "ana@example.com"
        f.TextBox1.Text = "clave" : f.TextBox2.Text = "clave"
        f.btnCifrar.PerformClick()
        Dim correo = Directory.GetFiles(SendFileTo.MAPI.carpetaCorreo, "*.eml").Except(antes).Single()
        Assert.Contains("To: ana@example.com", File.ReadAllText(correo))
        Dim adjunto = Path.Combine(correo.Replace(".eml", ""), "LEEME.cryx")
        Using crypto As New cryptoLib.Crypto
            crypto.DecryptFile(adjunto, Path.Combine(c, "recibido"), "clave")
        End Using
        Assert.Equal("sin extensión", File.ReadAllText(Path.Combine(c, "recibido")))
        Assert.False(File.Exists(Path.Combine(c, "LEEME.cryx")))
    End Sub

    <Fact>
    Sub E7_agenda_lists_the_outlook_contacts_and_keeps_a_contacts_password()
        Directory.CreateDirectory(standins)
        File.WriteAllLines(Path.Combine(standins, "outlook-contacts.txt"), {"Ana López;ana@example.com", "Luis Pérez;luis@example.com"})
        userSettings.outlookContacts = New List(Of agendaOutlookContact)
        Dim f As New agendaOutlook(False)
        f.Show()
        Assert.True(esperar(Function() f.ListView1.Visible))
        Assert.Equal({"Ana López", "Luis Pérez"}, f.listOfContacts.Select(Function(a) a.nombre))
        Dim editar As New editarContacto(f.listOfContacts(1))
        editar.Show()
        editar.tbPwd.Text = "secreta"
        editar.btnAplicar.PerformClick()
        f.Close()
        Dim otra As New agendaOutlook(True)
        otra.Show()
        Assert.True(esperar(Function() otra.ListView1.Visible))
        Assert.Equal({"", "secreta"}, otra.listOfContacts.Select(Function(a) a.password))
        otra.Close()
    End Sub

    <Fact>
    Sub E8_sms_with_the_password_reaches_the_sms_service_and_a_bad_number_is_refused()
        Dim sms = Path.Combine(standins, "sms")
        Directory.CreateDirectory(sms)
        File.WriteAllText(Path.Combine(sms, "accounts.txt"), "ana;secreto;Ana López;10" & vbLf)
        File.Delete(Path.Combine(sms, "sent.txt"))
        userSettings.lleidaNetSMSLogin = New lleidanetSMSLoginInfo("", "")
        Dim f As New enviarSMSForm("clave")
        f.Show()
        f.tbUsuario.Text = "ana" : f.tbContraseña.Text = "secreto"
        f.btnIniciarSesion.PerformClick()
        Assert.Equal("ana", userSettings.lleidaNetSMSLogin.usuario)
        f.txtTo.Text = "600x11"
        Assert.Equal({"MessageBoxForm"}, cerrando(Sub() f.btnEnviarSMS.PerformClick(), AddressOf esMensaje))
        Assert.False(File.Exists(Path.Combine(sms, "sent.txt")))
        f.txtTo.Text = "600111222, +447123456"
        cerrando(Sub() f.btnEnviarSMS.PerformClick(), AddressOf esMensaje)
        Dim texto = ";;;" & CryptTest.My.Resources.defaults.SMS_filePasswordIs & " clave"
        Assert.Equal({"+34600111222" & texto, "+447123456" & texto}, File.ReadAllLines(Path.Combine(sms, "sent.txt")))
        Assert.Equal("ana;secreto;Ana López;8", File.ReadAllLines(Path.Combine(sms, "accounts.txt")).Single())
    End Sub

    <Fact>
    Sub E9_secure_stores_are_listed()
        localSettings.almacenesSeguros = New List(Of almacenSeguro) From {New almacenSeguro("/srv/seguro", "clave", almacenSeguro.encryptMode.NoOnline)}
        Dim f As New almacenesSeguros
        f.Show()
        Assert.Equal({"/srv/seguro", "clave"}, f.ListView1.Items(0).SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text))
        f.Close()
    End Sub

    <Fact>
    Sub E10_usb_copies_the_usb_edition_to_the_drive()
        Dim unidad = carpetaNueva("e10")
        Environment.SetEnvironmentVariable("HOMEDRIVE", "/home")
        Dim original = File.ReadAllBytes(Path.Combine(Path.GetDirectoryName(programa), "etencrypt USB.exe"))
        Using p = ejecutar("/usb", unidad)
            ' The copy is whole once it has the original's length; the program is ended only then.
            Assert.True(esperar(Function() File.Exists(Path.Combine(unidad, "etencrypt USB.exe")) AndAlso New FileInfo(Path.Combine(unidad, "etencrypt USB.exe")).Length = original.Length))
            p.Kill()
        End Using
        Assert.Equal(original, File.ReadAllBytes(Path.Combine(unidad, "etencrypt USB.exe")))
    End Sub

    <Fact>
    Sub E11_welcome_opens_with_the_steps()
        Dim f As New welcome
        f.Show()
        Assert.True(f.Controls.Cast(Of Control).Any(Function(c) c.Text.Contains(CryptTest.My.Resources.defaults.encrypt_and_send)))
        f.Close()
    End Sub

    <Fact>
    Sub licence_gate_lets_a_demo_inside_its_period_through_and_stops_an_expired_one()
        Dim licenceIsValid = GetType(welcome).Assembly.GetType("CryptTest.start_etencrypt").GetMethod("licenceIsValid", BindingFlags.NonPublic Or BindingFlags.Static)
        Assert.True(licenceIsValid.Invoke(Nothing, Nothing))
        Dim licencia = solvirioSettings.localSettings.licenceInfo
        licencia.fechaInicioDemo = Now.AddDays(-31)
        solvirioSettings.localSettings.licenceInfo = licencia
        Assert.False(licenceIsValid.Invoke(Nothing, Nothing))
    End Sub
End Class
