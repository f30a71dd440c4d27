Imports solvirioSettings

''' <summary>
''' First-run form, shown by Startup while no database is configured yet. It shows the welcome image
''' of this edition and language, and closes to let the login form appear.
''' </summary>
Public Class welcome

    Private Sub welcome_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If localSettings.fork = localSettings.forkValue.controlParental Then
            If Threading.Thread.CurrentThread.CurrentUICulture.Name.StartsWith("es") Then
                pbBienvenido.Image = My.Resources.bienvenido_cp_es
            Else
                pbBienvenido.Image = My.Resources.bienvenido_cp_en
            End If
        Else
            pbBienvenido.Image = My.Resources.defaults.bienvenido
        End If
    End Sub

    Private Sub btnContinuar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnContinuar.Click
        Me.Close()
    End Sub

End Class
