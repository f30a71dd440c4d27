Partial Public Class main

    ''' <summary>
    ''' Opens the reports while the licence is valid or in its demo period; otherwise says why
    ''' they are closed.
    ''' </summary>
    Private Sub btnVerInformes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVerInformes.Click
        If resumenBrain.hasValidLicence Then
            Dim formInformes As New informes
            formInformes.Show()
        Else
            MessageBox.Show(My.Resources.defaults.main_summary_btnVerInformesMsg & vbCrLf & My.Resources.defaults.main_summary_btnVerInformesMsg3, My.Resources.defaults.main_summary_btnVerInformesMsg2, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

End Class
