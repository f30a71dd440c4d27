''' <summary>
''' How ET-Encrypt is used, shown by /welcome and by the configurator's "how it works" button.
''' </summary>
Public Class welcome
    Inherits Form

    Public Sub New()
        Dim pasos As New Label With {.Location = New Point(20, 20), .Size = New Size(440, 265), .Font = New Font("Segoe UI", 9.75!),
            .Text = "Bienvenido a ET-Encrypt." & vbNewLine & vbNewLine &
                    "1. Pulse con el botón derecho sobre un archivo o una carpeta y elija """ & My.Resources.defaults.encrypt & """. Escriba la contraseña dos veces: se crea un archivo .cryx." & vbNewLine & vbNewLine &
                    "2. Para recuperarlo, elija """ & My.Resources.defaults.decrypt & """ sobre el .cryx, o ábralo con doble clic para verlo y que se vuelva a cifrar al cerrarlo." & vbNewLine & vbNewLine &
                    "3. """ & My.Resources.defaults.encrypt_and_send & """ adjunta el archivo cifrado a un correo y puede enviar la contraseña por SMS." & vbNewLine & vbNewLine &
                    "4. Una carpeta cifrada como almacén seguro cifra sola los archivos nuevos."}
        Dim cerrar As New Button With {.Text = My.Resources.defaults.progress_close, .Location = New Point(365, 285), .Size = New Size(95, 27), .DialogResult = DialogResult.OK}
        Me.Text = "ET-Encrypt"
        Me.ClientSize = New Size(480, 325)
        Me.FormBorderStyle = FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.AcceptButton = cerrar
        Me.Controls.Add(pasos)
        Me.Controls.Add(cerrar)
        AddHandler cerrar.Click, Sub() Me.Close()
    End Sub
End Class
