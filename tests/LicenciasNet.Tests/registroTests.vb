' The registration forms' jobs, run through the forms' own handlers against the licence server stand-in,
' which refuses every registration. No test makes a licence or telephone code: they all stay behind the checks.
Public Class servidorLicencias
    Implements IDisposable
    Private ReadOnly proceso As Process

    Public Sub New()
        Dim inicio As New ProcessStartInfo("mono", """" & Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "LicenciasServer.exe") & """") With {.UseShellExecute = False, .RedirectStandardOutput = True}
        proceso = Process.Start(inicio)
        proceso.StandardOutput.ReadLine() ' "listening" (or the end, when one already listens on the port)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If Not proceso.HasExited Then proceso.Kill()
    End Sub
End Class

' What the program's main form is to the forms: it hears whether a registration finished or a purchase was asked for.
Public Class mainFalso
    Implements frmRegistro.frmRegistroDelegate, frmRegistroEN.frmRegistroENDelegate
    Public registros As Integer, compras As Integer

    Public Sub didFinishRegistration(sender As frmRegistro, nombre As String, cif As String, telefono As String, correo As String, contacto As String, pmodule As Integer, codigoRegistro As String, codigo As String) Implements frmRegistro.frmRegistroDelegate.didFinishRegistration
        registros += 1
    End Sub
    Public Sub didFinishRegistrationEN(sender As frmRegistroEN, correo As String, pmodule As Integer, codigoRegistro As String, codigo As String) Implements frmRegistroEN.frmRegistroENDelegate.didFinishRegistration
        registros += 1
    End Sub
    Public Sub registerProductClick(sender As frmRegistroEN) Implements frmRegistroEN.frmRegistroENDelegate.registerProductClick
        compras += 1
    End Sub
End Class

Public Class registroTests
    Implements IClassFixture(Of servidorLicencias)

    Private ReadOnly main As New mainFalso

    Private Shared Sub pulsarEnlace(ByVal enlace As LinkLabel)
        GetType(LinkLabel).GetMethod("OnLinkClicked", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(enlace, {New LinkLabelLinkClickedEventArgs(enlace.Links(0))})
    End Sub

    <Fact>
    Public Sub internetRegistrationRefusesMalformedFieldsAndShowsTheServerRefusal()
        Using f As New frmRegistro(main)
            f.Show()
            f.btnRegistrar.PerformClick()
            Assert.Equal("Código incorrecto", f.lblInfo.Text)

            f.txtCif.Text = "B-1234567"
            f.txtCodigo.Text = "ABCD-1234-EFGH-5678"
            f.btnRegistrar.PerformClick()
            Assert.Equal("El CIF/NIF debe ir sin espacios y sin carácteres especiales", f.lblInfo.Text)

            f.txtCif.Text = "B12345678"
            f.txtNombre.Text = "Talleres Ruiz"
            f.txtTelefono.Text = "912345678"
            f.btnRegistrar.PerformClick()
            Assert.Equal("Código incorrecto - Error 12", f.lblInfo.Text)
            Assert.Equal("Registrar", f.btnRegistrar.Text)
            Assert.Equal(0, main.registros)
        End Using
    End Sub

    <Fact>
    Public Sub telephoneRegistrationRefusesAWrongCode()
        Using f As New frmRegistro(main)
            f.Show()
            f.rbTelefono.Checked = True
            Assert.True(f.gbTelefono.Visible)
            f.txtCIF2.Text = "B 1234567"
            f.Button1.PerformClick()
            Assert.Equal("El CIF/NIF debe ir sin espacios ni carácteres especiales", f.lblInfo2.Text)

            f.txtCIF2.Text = "B12345678"
            f.txtCodigo2.Text = "ej45c2"
            f.Button1.PerformClick()
            Assert.Equal("Código incorrecto", f.lblInfo2.Text)
            Assert.Equal(0, main.registros)
        End Using
    End Sub

    <Fact>
    Public Sub englishRegistrationIsRefusedByTheServer()
        Using f As New frmRegistroEN(main, "ann@example.org", frmRegistroEN.versionValue.enNormal)
            f.Show()
            f.btnRegistrar.PerformClick()
            Assert.Equal("Incorrect code", f.lblInfo.Text)

            f.txtCodigo.Text = "ABCD-1234-EFGH-5678"
            f.btnRegistrar.PerformClick()
            Assert.Equal("Incorrect code - Error 12", f.lblInfo.Text)
            Assert.Equal("Register", f.btnRegistrar.Text)
            Assert.Equal(0, main.registros)
        End Using
    End Sub

    <Fact>
    Public Sub englishPurchaseLinkCallsBackTheDelegate()
        Using f As New frmRegistroEN(main, frmRegistroEN.versionValue.enNormal)
            f.Show()
            pulsarEnlace(f.LinkLabel1)
            Assert.Equal(1, main.compras)
        End Using
    End Sub

    <Fact>
    Public Sub spanishFormHandsCustomersAbroadToTheEnglishForm()
        Dim f As New frmRegistro(main)
        f.Show()
        pulsarEnlace(f.LinkLabel2)
        Assert.True(f.IsDisposed)
        Dim en = Application.OpenForms.OfType(Of frmRegistroEN).Single()
        Assert.Same(main, en.delegateObj)
        en.Close()
    End Sub
End Class
