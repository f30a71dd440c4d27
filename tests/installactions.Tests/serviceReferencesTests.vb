Imports System.ServiceModel
Imports solvirio_service_starter

Public Class serviceReferencesTests
    <Fact>
    Public Sub W1_signInTokenIsCheckedAndAReportReachesTheReportsService()
        Dim carpeta = Path.Combine(Path.GetTempPath(), "reports" & Guid.NewGuid().ToString("N"))
        Dim servidor = Process.Start(New ProcessStartInfo("mono", """" & Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "gartenexStandIn.exe") & """ http://localhost:8733/ """ & carpeta & """") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Try
            servidor.StandardOutput.ReadLine()
            Dim ws As New com.gartenex.id.Service1()
            Dim token = ws.requestToken("ana@empresa.es", "md5", "PC-1", "2026-12-14T10:00:00Z", "hash")
            Dim valido As Boolean, especificado As Boolean
            ws.tokenIsValid(token, "PC-1", valido, especificado)
            Assert.True(valido And especificado)
            ws.tokenIsValid(token, "PC-2", valido, especificado)
            Assert.False(valido)

            Dim informes = New ChannelFactory(Of reportsRequest.solvirioreports)(New BasicHttpBinding(), "http://localhost:8733/solvirioreports").CreateChannel()
            informes.saveReport("informe serializado")
            informes.setRequestReport("CIF", "PC-1", True, New Date(2026, 1, 1), New Date(2026, 2, 1))
            Assert.Equal("informe serializado", File.ReadAllText(Directory.GetFiles(carpeta, "*.saveReport.txt").Single()))
            Assert.StartsWith("true 2026-01-01", informes.getRequestReport("CIF", "PC-1"))
        Finally
            servidor.Kill()
        End Try
    End Sub
End Class
