Partial Public Class main

    ''' <summary>
    ''' Opens the preferences of the selected computer; main is its culture-change delegate.
    ''' </summary>
    Private Sub btnPreferencias_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreferencias.Click
        Dim formPreferencias As New preferencias(Me, selectedPCName)
        formPreferencias.Show(Me)
    End Sub

End Class
