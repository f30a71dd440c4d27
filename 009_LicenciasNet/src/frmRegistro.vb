Imports winseeday
Imports LicenciasNet.net.solvonia.licencias
Imports DLLHash

Public Class frmRegistro

#Region "Objetos"

    ''' <summary>
    ''' Callback contract for whoever opened the form. Both the online path (btnRegistrar_Click) and
    ''' the phone-code path (Button1_Click) call didFinishRegistration once, after a license has
    ''' been matched. The pmodule argument is the Modulo of the matched Licencia.
    ''' </summary>
    Public Interface frmRegistroDelegate
        Sub didFinishRegistration(ByVal sender As frmRegistro, ByVal nombre As String, ByVal cif As String, ByVal telefono As String, ByVal correoElectronico As String, ByVal personaContacto As String, ByVal pmodule As Integer, ByVal codigoRegistro As String, ByVal codigoLicenciaQueDamosNosotros As String)
    End Interface
    ''' <summary>
    ''' Set by both constructors and passed on unchanged to frmRegistroEN by LinkLabel2. It is not
    ''' checked for Nothing before use, so callers must supply it.
    ''' </summary>
    Public Property delegateObj As frmRegistroDelegate

#End Region

    ''' <summary>
    ''' Maps a result code to its Licencia. It is filled by llenarLicencias during Load, and every
    ''' lookup in TratarResultado, btnRegistrar_Click and Button1_Click depends on that having run
    ''' first.
    ''' </summary>
    Friend Licencias As Hashtable
    Public rutaReg As String = "CSeguridad"

    Public loading As New loadingIndeterminate("Contactando con el servidor")

    Public Sub New(ByVal delegateObject As frmRegistroDelegate)
        ' Llamada necesaria para el diseñador.
        InitializeComponent()
        Me.delegateObj = delegateObject
    End Sub

    ''' <summary>
    ''' Prefills the form for a returning customer. The CIF is copied into both txtCif (online tab)
    ''' and txtCIF2 (phone tab) so either path starts from the same value.
    ''' </summary>
    Public Sub New(ByVal nombre As String, ByVal cif As String, ByVal tel As String, ByVal mail As String, ByVal contacto As String, ByVal codigo As String, ByVal codigoGarteNex As String, delegateObject As frmRegistroDelegate)
        ' Llamada necesaria para el diseñador.
        InitializeComponent()
        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        Me.txtNombre.Text = nombre
        Me.txtCif.Text = cif
        Me.txtCIF2.Text = cif
        Me.txtTelefono.Text = tel
        Me.txtCorreo.Text = mail
        Me.txtPContacto.Text = contacto
        Me.txtCodigo.Text = codigo
        Me.delegateObj = delegateObject
    End Sub

    ''' <summary>
    ''' Online flow: validate the input, send it to the web service, reject known error codes,
    ''' confirm the reply is a known license code, then notify the delegate. After success the same
    ''' button is relabelled "Cerrar", and the first check turns the next click into a close.
    ''' </summary>
    Private Sub btnRegistrar_Click(sender As Object, e As EventArgs) Handles btnRegistrar.Click
        If btnRegistrar.Text = "Cerrar" Then
            Me.Close()
            Exit Sub
        End If

        If (validar) Then
            Dim printStdId = registrarNet()

            ' A recognised error leaves the form open with the data fields enabled so the user can
            ' correct them and retry. HayErrores has already written the message.
            If HayErrores(printStdId) Then
                Me.txtCorreo.Enabled = True
                Me.txtNombre.Enabled = True
                Me.txtPContacto.Enabled = True
                Me.txtTelefono.Enabled = True
                Exit Sub 'SALIMOS FUERA
            End If

            ' TratarResultado shows its own message box on failure; this label is an extra,
            ' shorter notice on the form.
            If Not TratarResultado(printStdId) Then Me.lblInfo.Text = "Se ha producido un error" : Exit Sub

            ' TratarResultado returned True only if this trimmed code is a key in Licencias, so
            ' lic is not Nothing here.
            Dim lic As Licencia = Licencias(printStdId.Trim)

            ' The registration code comes from winseeday.Ampa with a fixed argument. It does not
            ' depend on anything typed into the form.
            Dim codigoRegistro = (New winseeday.Ampa).GetSerial("solvirio")

            delegateObj.didFinishRegistration(Me, txtNombre.Text, txtCif.Text, txtTelefono.Text, txtCorreo.Text, txtPContacto.Text, lic.Modulo, codigoRegistro, txtCodigo.Text)

            Me.lblInfo.Text = "Aplicación registrada"
            Me.btnRegistrar.Text = "Cerrar"
        End If
    End Sub

    ''' <summary>
    ''' Returns True unless a rule fails, in which case it sets lblInfo and returns False. A CIF
    ''' such as "B-123" is rejected for its hyphen. A code of 18 or 20 characters fails the
    ''' exact-length check of 19.
    ''' </summary>
    Private Function validar() As Boolean
        validar = True
        If (txtCif.Text.Contains("-") Or txtCif.Text.Contains(" ") Or txtCif.Text.Contains("*") Or txtCif.Text.Contains("/")) Then
            Me.lblInfo.Text = "El CIF/NIF debe ir sin espacios y sin carácteres especiales"
            Return False
        End If
        If (txtCodigo.Text.Length <> 19) Then
            Me.lblInfo.Text = "Código incorrecto"
            Return False
        End If
    End Function

    ''' <summary>
    ''' Sends the form data plus the local machine name to the registro web service. The returned
    ''' string is either an "ER…" error code or a license code that should be a key in Licencias.
    ''' </summary>
    Private Function registrarNet() As String
        Dim ws As New registro
        Dim numeroSerie As String = ""
        numeroSerie = ws.Registrar(txtCif.Text, txtNombre.Text, txtTelefono.Text, txtCorreo.Text, txtPContacto.Text, txtCodigo.Text, System.Environment.MachineName)
        Return numeroSerie
    End Function

    ''' <summary>
    ''' Returns True only for the seven listed error codes, showing the matching message for each.
    ''' Any other string, including an unlisted error, returns False and goes on to TratarResultado,
    ''' which rejects anything not in Licencias.
    ''' </summary>
    Private Function HayErrores(ByVal errorX As String) As Boolean
        HayErrores = True
        Select Case errorX
            Case "ER0012"
                Me.lblInfo.Text = "Código incorrecto - Error 12"
            Case "ER0011"
                Me.lblInfo.Text = "El código ya esta en uso - Error 11"
            Case "ER0001"
                Me.lblInfo.Text = "CIF Incorrecto - Error 1"
            Case "ER0002"
                Me.lblInfo.Text = "El código no tiene un formato valido - Error 2"
            Case "ER0003"
                Me.lblInfo.Text = "El nombre y teléfono son necesarios para clientes nuevos - Error 3"
            Case "ER0004"
                Me.lblInfo.Text = "El nombre y teléfono son necesarios para clientes nuevos - Error 4"
            Case "ER0005"
                Me.lblInfo.Text = "El CIF - NIF no tiene un formato válido - Error 5"
            Case Else
                HayErrores = False
        End Select
    End Function

    ''' <summary>
    ''' Trims the reply before lookup, so surrounding whitespace from the service does not matter. A
    ''' Hashtable indexer returns Nothing for a missing key, which produces the "update the program"
    ''' message. Because llenarLicencias stores each entry under its own aplNum, any entry that is
    ''' found also passes the equality test.
    ''' </summary>
    Private Function TratarResultado(ByVal resultado As String) As Boolean
        Dim lic As Licencia = Licencias(resultado.Trim)
        If lic Is Nothing Then MsgBox("Actualice el programa de registro", 16, "Error") : Return False
        If resultado.Trim = lic.aplNum Then
            Return True
        End If

        MsgBox("Se ha producido un error registrando la aplicación, no se puede registrar via Internet", 16, "Error")
        Return False
    End Function

    ''' <summary>
    ''' Close is called when the user is not an administrator, but the remaining lines of this
    ''' handler still run. Licencias is therefore filled either way.
    ''' </summary>
    Private Sub frmRegistro_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If Not Me.EsAdministrador Then MsgBox("Es necesario tener permisos de administración para instalar la licencia. Inicie sesión con una cuenta de administrador.") : Me.Close()
        Me.txtCodA.Text = System.Environment.MachineName
        ' Takes four characters starting at index 1 of the text box's hash code. For example,
        ' 123456789 gives "2345", and -123456789 gives "1234". This value is the seed
        ' Button1_Click hashes, so it must be the one shown to the user when the phone code is
        ' issued.
        txtCodB.Text = txtCodB.GetHashCode().ToString.Substring(1, 4)
        Me.llenarLicencias()
    End Sub

    ''' <summary>
    ''' Binds My.User to the current Windows identity before the role check. Without that call,
    ''' IsInRole would not test the logged-on account.
    ''' </summary>
    Public Function EsAdministrador() As Boolean
        ' Initialize the User object
        My.User.InitializeWithWindowsUser()

        Return My.User.IsInRole(ApplicationServices.BuiltInRole.Administrator)
    End Function

    ''' <summary>
    ''' Rebuilds the table from scratch on each call. Hashtable.Add throws ArgumentException on a
    ''' duplicate key, so every code added here must be unique.
    ''' </summary>
    Friend Sub llenarLicencias()
        'LLENAMOS EL HASHTABLE
        Me.Licencias = New Hashtable
        ' The second argument and the key are the same string, which TratarResultado relies on.
        ' The third argument is the Modulo later sent to the delegate as pmodule.
        Dim lic As Licencia = New Licencia("AT-SEGURIDAD Business Server 1 Usuario", "OK0720", 15, "Software\CSeguridad", "CLAVE_LICENCIA", 0, 0, 0)
        Me.Licencias.Add("OK0720", lic)
        lic = New Licencia("AT-SEGURIDAD Business Server 5 Usuarios", "OK0708", 1, "Software\CSeguridad", "CLAVE_LICENCIA", 0, 0, 0)
        Me.Licencias.Add("OK0708", lic)
        lic = New Licencia("AT-SEGURIDAD Business Server 10 Usuarios", "OK0709", 2, "Software\CSeguridad", "CLAVE_LICENCIA", 0, 0, 0)
        Me.Licencias.Add("OK0709", lic)
        lic = New Licencia("AT-SEGURIDAD Business Server 15 Usuarios", "OK0721", 16, "Software\CSeguridad", "CLAVE_LICENCIA", 0, 0, 0)
        Me.Licencias.Add("OK0721", lic)
        lic = New Licencia("AT-SEGURIDAD Business Server 20 Usuarios", "OK0722", 17, "Software\CSeguridad", "CLAVE_LICENCIA", 0, 0, 0)
        Me.Licencias.Add("OK0722", lic)
        lic = New Licencia("AT-SEGURIDAD Business Server 25 Usuarios", "OK0710", 3, "Software\CSeguridad", "CLAVE_LICENCIA", 0, 0, 0)
        Me.Licencias.Add("OK0710", lic)
        lic = New Licencia("AT-SEGURIDAD Business Server 30 Usuarios", "OK0723", 18, "Software\CSeguridad", "CLAVE_LICENCIA", 0, 0, 0)
        Me.Licencias.Add("OK0723", lic)
        lic = New Licencia("AT-SEGURIDAD Business Server 35 Usuarios", "OK0724", 19, "Software\CSeguridad", "CLAVE_LICENCIA", 0, 0, 0)
        Me.Licencias.Add("OK0724", lic)
        lic = New Licencia("AT-SEGURIDAD Business Server 40 Usuarios", "OK0725", 20, "Software\CSeguridad", "CLAVE_LICENCIA", 0, 0, 0)
        Me.Licencias.Add("OK0725", lic)
        lic = New Licencia("AT-SEGURIDAD Business Server 50 Usuarios", "OK0711", 4, "Software\CSeguridad", "CLAVE_LICENCIA", 0, 0, 0)
        Me.Licencias.Add("OK0711", lic)
        lic = New Licencia("AT-SEGURIDAD Business Server 100 Usuarios", "OK0712", 5, "Software\CSeguridad", "CLAVE_LICENCIA", 0, 0, 0)
        Me.Licencias.Add("OK0712", lic)
        lic = New Licencia("AT-SEGURIDAD Business Server 200 Usuarios", "OK0713", 6, "Software\CSeguridad", "CLAVE_LICENCIA", 0, 0, 0)
        Me.Licencias.Add("OK0713", lic)
        lic = New Licencia("AT-SEGURIDAD Business Server +300 Usuarios", "OK0740", 7, "Software\CSeguridad", "CLAVE_LICENCIA", 0, 0, 0)
        Me.Licencias.Add("OK0740", lic)
        lic = New Licencia("AT-SEGURIDAD Business Server LITE 1 Usuario", "OK0726", 21, "Software\CSeguridad", "CLAVE_LICENCIA", 0, 0, 0)
        Me.Licencias.Add("OK0726", lic)
        lic = New Licencia("AT-SEGURIDAD Business Server LITE 5 Usuarios", "OK0714", 8, "Software\CSeguridad", "CLAVE_LICENCIA", 0, 0, 0)
        Me.Licencias.Add("OK0714", lic)
        lic = New Licencia("AT-SEGURIDAD Business Server LITE 10 Usuarios", "OK0715", 9, "Software\CSeguridad", "CLAVE_LICENCIA", 0, 0, 0)
        Me.Licencias.Add("OK0715", lic)
        lic = New Licencia("AT-SEGURIDAD Business Server LITE 15 Usuarios", "OK0727", 22, "Software\CSeguridad", "CLAVE_LICENCIA", 0, 0, 0)
        Me.Licencias.Add("OK0727", lic)
        lic = New Licencia("AT-SEGURIDAD Business Server LITE 20 Usuarios", "OK0728", 23, "Software\CSeguridad", "CLAVE_LICENCIA", 0, 0, 0)
        Me.Licencias.Add("OK0728", lic)
        lic = New Licencia("AT-SEGURIDAD Business Server LITE 25 Usuarios", "OK0716", 10, "Software\CSeguridad", "CLAVE_LICENCIA", 0, 0, 0)
        Me.Licencias.Add("OK0716", lic)
        lic = New Licencia("AT-SEGURIDAD Business Server LITE 50 Usuarios", "OK0717", 11, "Software\CSeguridad", "CLAVE_LICENCIA", 0, 0, 0)
        Me.Licencias.Add("OK0717", lic)
        lic = New Licencia("AT-SEGURIDAD Business Server LITE 100 Usuarios", "OK0718", 12, "Software\CSeguridad", "CLAVE_LICENCIA", 0, 0, 0)
        Me.Licencias.Add("OK0718", lic)
        lic = New Licencia("AT-SEGURIDAD Business Server LITE 200 Usuarios", "OK0719", 13, "Software\CSeguridad", "CLAVE_LICENCIA", 0, 0, 0)
        Me.Licencias.Add("OK0719", lic)
        lic = New Licencia("AT-SEGURIDAD Business Server +300 Usuarios LITE", "OK0741", 14, "Software\CSeguridad", "CLAVE_LICENCIA", 0, 0, 0)
        Me.Licencias.Add("OK0741", lic)

        lic = New Licencia("ET-Seguridad 1 Usuario", "ETSE1", 30, "Software\CSeguridad", "CLAVE_LICENCIA", 0, 0, 0)
        Me.Licencias.Add("ETSE1", lic)
        'Creo las demás

        Dim contador As Integer = 2, startNumber As Integer = 31
        ' Adds entries for 2 to 300 users with Modulo = users + 29. ETSE2 gets 31 and ETSE300 gets
        ' 329, which leaves 330 free for ETSEL1.
        While contador < 301
            lic = New Licencia("ET-Seguridad Server" & contador.ToString & " Usuarios", "ETSE" & contador.ToString, startNumber, "Software\CSeguridad", "CLAVE_LICENCIA", 0, 0, 0)
            Me.Licencias.Add("ETSE" & contador.ToString, lic)
            contador += 1
            startNumber += 1
        End While

        lic = New Licencia("ET-Seguridad LITE 1 Usuario", "ETSEL1", 330, "Software\CSeguridad", "CLAVE_LICENCIA", 0, 0, 0)
        Me.Licencias.Add("ETSEL1", lic)
        'Creo las demás

        contador = 2
        startNumber = 331
        ' Same pattern with Modulo = users + 329. ETSEL2 gets 331 and ETSEL300 gets 629, so these
        ' numbers do not overlap the ETSE range.
        While contador < 301
            lic = New Licencia("ET-Seguridad LITE " & contador.ToString & " Usuarios", "ETSEL" & contador.ToString, startNumber, "Software\CSeguridad", "CLAVE_LICENCIA", 0, 0, 0)
            Me.Licencias.Add("ETSEL" & contador.ToString, lic)
            contador += 1
            startNumber += 1
        End While
    End Sub

    ''' <summary>
    ''' Shows exactly one of the two registration methods, the internet group box or the phone group
    ''' box, depending on the radio button.
    ''' </summary>
    Private Sub rbInternet_CheckedChanged(sender As Object, e As EventArgs) Handles rbInternet.CheckedChanged
        If rbInternet.Checked Then
            gbInternet.Visible = True
            gbTelefono.Visible = False
        Else
            gbInternet.Visible = False
            gbTelefono.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Phone-code path: there is no server call. Every license is tried in turn by hashing the seed
    ''' in txtCodB together with that license's aplNum, and the first entry whose derived code
    ''' equals txtCodigo2 is registered. Hashtable enumeration order is unspecified, so which entry
    ''' wins only matters if two codes collide.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim md5 As DLLHash.MD5 = New MD5Class
        Dim lic As Licencia
        If Button1.Text = "Cerrar" Then
            Me.Close()
            Exit Sub
        End If

        If txtCIF2.Text.Contains("-") Or txtCIF2.Text.Contains(" ") Then
            Me.lblInfo2.Text = "El CIF/NIF debe ir sin espacios ni carácteres especiales"
            Exit Sub
        End If

        'COMPROBAMOS EL CODIGO
        Dim enum2 As IDictionaryEnumerator = Me.Licencias.GetEnumerator
        While enum2.MoveNext
            lic = enum2.Value

            ' Mid is 1-based. Start 2 with length 5 skips the first hex character of the MD5 text,
            ' so "abcdefgh…" yields "bcdef".
            Dim resultadoHashLocal = Mid(md5.CalculateMD5(txtCodB.Text.Trim & lic.aplNum), 2, 5)

            If txtCodigo2.Text = resultadoHashLocal Then
                ' The code passed in is taken from a table entry, so the lookup inside
                ' TratarResultado finds it.
                TratarResultado(lic.aplNum)
                Dim codigoRegistro = (New winseeday.Ampa).GetSerial("solvirio")
                delegateObj.didFinishRegistration(Me, txtNombre.Text, txtCif.Text, txtTelefono.Text, txtCorreo.Text, txtPContacto.Text, lic.Modulo, codigoRegistro, txtCodigo2.Text)
                Exit Sub
            End If
        End While
        ' Reached only when no license produced a matching code.
        lblInfo2.Text = "Código incorrecto"
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs)
        'Licencia caducada
        MsgBox("Es necesario actualizar la licencia. El proceso es gratuito y automático. Sólo es necesario introducir el CIF/NIF", vbOKOnly, "Actualizar licencia")
    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' Opens the page in the system's default handler for web addresses.
        System.Diagnostics.Process.Start("http://www.licencias.example/getlicence.aspx")
    End Sub

    Private Sub LinkLabel2_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        ' Hands the same delegate to frmRegistroEN with versionValue.std, then closes this form.
        ' The callback can therefore still be delivered from the other form.
        Dim frmRegistro = New frmRegistroEN(Me.delegateObj, frmRegistroEN.versionValue.std)
        frmRegistro.Show()
        Me.Close()
    End Sub
End Class
