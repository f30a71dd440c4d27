''' <summary>
''' Asks for the password of the secure folder and hands it to its delegate only when its MD5 matches
''' the one kept on the stick.
''' </summary>
Public Class frmPwd
    Public Interface frmPwdDelegate
        Sub didEnterPassword(ByVal password As String, ByVal sender As frmPwd)
    End Interface

    Private delegado As frmPwdDelegate

    Public Sub New(ByVal pdelegado As frmPwdDelegate)
        InitializeComponent()
        delegado = pdelegado
    End Sub

    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        If Encriptar.GetMd5Hash(txtPwd.Text) <> localSettings.passwordInMD5 Then
            MessageBox.Show("La contraseña no es correcta.", Me.Text)
            txtPwd.SelectAll()
            Exit Sub
        End If
        delegado.didEnterPassword(txtPwd.Text, Me)
        If Not Me.IsDisposed Then Me.Close()
    End Sub

    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub
End Class
