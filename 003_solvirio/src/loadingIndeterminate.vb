Public Class loadingIndeterminate
    Public Sub New(ByVal title As String)

        ' This call is required by the designer.
        InitializeComponent()
        ' Replaces the designer caption shown in the title bar.
        Me.Text = title
        ' Add any initialization after the InitializeComponent() call.

    End Sub
End Class
