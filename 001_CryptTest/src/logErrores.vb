''' <summary>
''' Encrypt2 hands the error log over as the list Progreso collects; the form itself is 002's logErrores,
''' linked into this program.
''' </summary>
Partial Class logErrores
    Public Sub New(ByVal log As List(Of String))
        Me.New(String.Join("", log))
    End Sub
End Class
