''' <summary>
''' Appends a dated line (an exception or a text) to log.txt in the settings folder. Never throws.
''' </summary>
Public Class log
    Public Shared Sub Anotacion(ByVal o As Object)
        Try
            File.AppendAllText(applicationSettingsHandler.defaultInCommonApplicationData().SETTINGS_FOLDER & "log.txt", Now.ToString("yyyy-MM-dd HH:mm:ss") & " " & Convert.ToString(o) & Environment.NewLine)
        Catch
        End Try
    End Sub
End Class
