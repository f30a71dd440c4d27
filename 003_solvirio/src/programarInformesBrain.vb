''' <summary>
''' Backs the scheduled mail-report settings. It reads and writes the mail-report configuration in
''' remote settings and flags the service for restart for this machine. It also estimates report
''' size from a row count over a date window and tells whether this PC acts as server. The default
''' DAL connection is captured once at construction and used for the count.
''' </summary>
Public Class programarInformesBrain
    Private connection As DAL.DAL
    Public Sub New()
        connection = DAL.DAL.defaultConnection
    End Sub

    Public Sub reiniciarServicioServidor()
        fenviRia.remoteSettings.necesitaReinicioServicio(My.Computer.Name, "Everyone") = True
    End Sub


    Public Function getConfig() As fenviRia.sendMailReportConfig
        Return fenviRia.remoteSettings.sendReportByMailConfig
    End Function
    Public Sub setConfig(ByVal newConfig As fenviRia.sendMailReportConfig)
        fenviRia.remoteSettings.sendReportByMailConfig = newConfig
    End Sub


    Public Function getEstamacionEnMB(ByVal includeapps As Boolean, _
                                      ByVal includefiles As Boolean, _
                                      ByVal includeEncryptions As Boolean, _
                                      ByVal includeInternet As Boolean, _
                                      ByVal numberOfDays As Integer) As Double
        ' The window ends yesterday and starts numberOfDays + 1 days back. With numberOfDays = 7,
        ' minDate is 1 day ago and maxDate is 8 days ago, and the earlier date is passed first to
        ' getRowCount.
        Dim minDate As Date = Today.Subtract(New TimeSpan(1, 0, 0, 0))
        Dim maxDate As Date = Today.Subtract(New TimeSpan((numberOfDays + 1), 0, 0, 0))
        Dim numberOfRows As Integer = connection.getRowCount(includeapps, includefiles, includeEncryptions, includeInternet, maxDate, minDate)
        ' Each counted row adds 0.00013 MB, so 10,000 rows give 1.3 MB.
        Dim estimated_ammount_mb As Double = 0.00013 * numberOfRows
        Return estimated_ammount_mb
    End Function

    Public Function isServer() As Boolean
        ' Embedded-server-only mode always counts as server. Otherwise the names are compared
        ' case-insensitively, so "SRV01" matches "srv01".
        If solvirioSettings.localSettings.sqlMode = solvirioSettings.localSettings.sqlModeValue.embedded_server_mode_only Then
            Return True
        Else
            Return solvirioSettings.localSettings.pcNameInConnectionString.ToLower = My.Computer.Name.ToLower
        End If
    End Function

End Class
