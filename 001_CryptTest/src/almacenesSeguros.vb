''' <summary>
''' Form that, on load, adds one ListView1 row for each entry of
''' etencryptSettings.localSettings.almacenesSeguros, with ruta as the item text and contraseña as
''' its subitem; btnCerrar just closes the form.
''' </summary>
Public Class almacenesSeguros
    Public Property almacenes() As List(Of etencryptSettings.almacenSeguro) = etencryptSettings.localSettings.almacenesSeguros

    Private Sub almacenesSeguros_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        For Each almacen As etencryptSettings.almacenSeguro In almacenes
            Dim fila As New ListViewItem(almacen.ruta)

            fila.SubItems.Add(almacen.contraseña)

            ListView1.Items.Add(fila)
        Next
    End Sub

    Private Sub btnCerrar_Click(sender As System.Object, e As System.EventArgs) Handles btnCerrar.Click
        Me.Close()
    End Sub
End Class
