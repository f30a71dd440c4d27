''' <summary>
''' Asks twice for a new password, keeps its MD5 on the stick and hands the password to its delegate.
''' </summary>
Public Class frmNuevoPwd
    Public Interface frmNuevoPwdDelegate
        Sub didFinishEnteringPassword(ByVal password As String, ByVal sender As frmNuevoPwd)
        Sub didCancel(ByVal sender As frmNuevoPwd)
    End Interface

    Private delegado As frmNuevoPwdDelegate

    Public Sub New(ByVal pdelegado As frmNuevoPwdDelegate)
        InitializeComponent()
        delegado = pdelegado
    End Sub

    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        If txtPwd.Text = "" Then
            MessageBox.Show("Introduzca una contraseña.", Me.Text)
            Exit Sub
        End If
        If txtPwd.Text <> txtPwd2.Text Then
            MessageBox.Show("Las contraseñas no coinciden.", Me.Text)
            txtPwd2.SelectAll()
            Exit Sub
        End If
        localSettings.passwordInMD5 = Encriptar.GetMd5Hash(txtPwd.Text)
        delegado.didFinishEnteringPassword(txtPwd.Text, Me)
        Me.Close()
    End Sub

    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        delegado.didCancel(Me)
        Me.Close()
    End Sub
End Class
