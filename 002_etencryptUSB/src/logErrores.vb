''' <summary>
''' Shows the error log of an encryption or decryption run.
''' </summary>
Public Class logErrores
    Public Sub New(ByVal log As String)
        InitializeComponent()
        txtLog.Text = log
    End Sub
End Class
