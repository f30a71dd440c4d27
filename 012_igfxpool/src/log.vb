''' <summary>
''' Appends a dated line (an exception or a text) to log.txt in the settings folder. Never throws.
''' </summary>
Public Class log
    Public Shared Sub Anotacion(ByVal o As Object)
        Try
            Dim carpeta = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "solvirio")
            Directory.CreateDirectory(carpeta)
            File.AppendAllText(Path.Combine(carpeta, "log.txt"), Now.ToString("yyyy-MM-dd HH:mm:ss") & " " & Convert.ToString(o) & Environment.NewLine)
        Catch
        End Try
    End Sub
End Class
