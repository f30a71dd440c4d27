Imports System.Threading
Imports System.Windows.Forms.DataVisualization.Charting
Imports DAL
Imports defaults = solvirio.My.Resources.defaults

''' <summary>
''' solvirio.exe's reports (S11), old reports (S12) and report mail (S13) on access rows stored through DAL,
''' driven through the program's forms.
''' </summary>
Public Class informesTests
    Implements IDisposable

    Private ReadOnly equipo As String = Environment.MachineName
    Private ReadOnly db As DAL.DAL

    Sub New()
        baseDeDatosNueva()
        localSettings.internetConnectionString = "Data Source=" & localSettings.sqlLiteInternetDatabasePath
        db = DAL.DAL.defaultConnection()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        cerrarVentanas()
    End Sub

    ''' <summary>
    ''' Runs a step that opens modal windows, answering them from a timer of the same thread: message
    ''' boxes are closed (their texts returned), a save dialog saves to the given file.
    ''' </summary>
    Private Shared Function respondiendo(ByVal paso As Action, Optional ByVal fichero As String = "") As List(Of String)
        Dim textos As New List(Of String)
        Dim antes = Application.OpenForms.Cast(Of Form)().ToList()
        Dim reloj As New Windows.Forms.Timer With {.Interval = 300}
        AddHandler reloj.Tick,
            Sub()
                For Each f In Application.OpenForms.Cast(Of Form)().Except(antes).ToList()
                    If f.GetType().Name = "MessageBoxForm" Then
                        textos.Add(CStr(f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f)))
                        f.Close()
                    ElseIf f.GetType().Name = "DialogForm" Then
                        Dim controles = todos(f)
                        controles.OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = fichero
                        controles.OfType(Of Button)().First(Function(b) b.Text = "Save").PerformClick()
                    End If
                Next
            End Sub
        reloj.Start()
        paso()
        reloj.Stop()
        Return textos
    End Function

    Private Shared Function todos(ByVal c As Control) As List(Of Control)
        Dim lista As New List(Of Control)
        For Each hijo As Control In c.Controls
            lista.Add(hijo)
            lista.AddRange(todos(hijo))
        Next
        Return lista
    End Function

    Private Sub accesos()
        db.addNewApplicationAccess("winword.exe", "ana", equipo, 11, True)
        db.addNewApplicationAccess("excel.exe", "ana", equipo, 12, True)
        db.addNewApplicationAccess("contaplus.exe", "eva", "PC3", 13, False)
        Dim hora = Now.ToString("yyyy-MM-dd HH:mm:ss")
        db.addNewUrlAcceses(New List(Of urlStruct) From {
            New urlStruct With {._url = "http://www.example.com/", ._host = "www.example.com", ._referer = "", ._ip = "10.0.0.5", ._usuario = "ana", ._equipo = equipo, ._tipoUsuario = "win", ._hora = hora},
            New urlStruct With {._url = "http://juegos.example.net/", ._host = "juegos.example.net", ._referer = "", ._ip = "10.0.0.6", ._usuario = "ana", ._equipo = "PC2", ._tipoUsuario = "win", ._hora = hora}})
        fenviRia.remoteSettings.listOfComputers = New List(Of String) From {equipo, "PC2", "PC3"}
        fenviRia.remoteSettings.listOfUsers = New List(Of String) From {"ana", "eva"}
        fenviRia.remoteSettings.listOfIgnoredUsers = New List(Of String) From {"eva"}
    End Sub

    Private Shared Function celda(ByVal lista As ListView, ByVal fila As Integer, ByVal columna As Integer) As String
        Return lista.Items(fila).SubItems(columna).Text
    End Function

    <Fact>
    Public Sub S11_reportsOpenFromTheSummaryOnlyWhileTheLicenceIsValid()
        Dim lic = fenviRia.remoteSettings.licenceInfo
        lic.fechaInicioDemo = Today
        fenviRia.remoteSettings.licenceInfo = lic
        Dim f As New main
        f.Show()
        f.btnVerInformes.PerformClick()
        Assert.Single(Application.OpenForms.OfType(Of informes))

        lic.fechaInicioDemo = Today.AddDays(-40)
        fenviRia.remoteSettings.licenceInfo = lic
        Dim avisos = respondiendo(Sub() f.btnVerInformes.PerformClick())
        Assert.Equal(defaults.main_summary_btnVerInformesMsg & vbCrLf & defaults.main_summary_btnVerInformesMsg3, avisos.Single())
        Assert.Single(Application.OpenForms.OfType(Of informes))
    End Sub

    <Fact>
    Public Sub S11_reportsFilterSortMaskTheUnlicensedExportAndBlockAHost()
        accesos()
        Dim f As New informes
        f.Show()
        Assert.Contains("PC3", f.txtInfEquipo.Items.Cast(Of String))

        f.aplicacionesConsultar.PerformClick()
        Assert.Equal(3, f.lvAplicaciones.VirtualListSize)
        f.lvAplicaciones.GetType().GetMethod("OnColumnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f.lvAplicaciones, {New ColumnClickEventArgs(1)})
        Assert.Equal({"winword.exe", "excel.exe"}, f.applicationReportRows.Take(2).Select(Function(r) r.Proceso))
        Assert.Equal("eva", f.applicationReportRows(2).Usuario)
        Assert.Equal(defaults.main_reports_usuarioNoLicenciado, celda(f.lvAplicaciones, 2, 1))

        f.aplicacionesCbUsuario.Checked = True
        f.txtInfUsuario.Text = "ana"
        f.aplicacionesConsultar.PerformClick()
        Assert.Equal(2, f.lvAplicaciones.VirtualListSize)

        Dim fichero = Path.Combine(Path.GetTempPath(), "informe aplicaciones " & Guid.NewGuid().ToString("N") & ".xls")
        respondiendo(Sub() f.aplicacionesExportarExcel.PerformClick(), fichero)
        Dim exportado = File.ReadAllText(fichero)
        File.Delete(fichero)
        Assert.Contains("<accPro>excel.exe</accPro>", exportado)
        Assert.DoesNotContain("contaplus.exe", exportado)

        f.internetCbEquipo.Checked = True
        f.internetTbEquipo.Text = "PC2"
        f.internetConsultar.PerformClick()
        Assert.Equal("juegos.example.net", celda(f.lvInternet, 0, 1))
        f.selectedInternetRow = f.internetReportRows(0) ' the row the context menu opened on
        Dim avisos = respondiendo(Sub() f.RestringirEnEquipoToolStripMenuItem.PerformClick())
        Assert.StartsWith(defaults.main_reports24 & " juegos.example.net", avisos.Single())
        Assert.Contains("juegos.example.net", fenviRia.remoteSettings.listOfForbiddenURLs("PC2"))
        Assert.True(fenviRia.remoteSettings.forbidAccessToSomeInternetWebsites("PC2", "Everyone"))
    End Sub

    <Fact>
    Public Sub S11_chartsHoldOnePointPerApplicationOrHostWithItsCount()
        accesos()
        db.addNewApplicationAccess("excel.exe", "ana", equipo, 14, True)
        Dim f As New informes
        f.Show()
        f.PieToolStripMenuItem.PerformClick()
        f.ToolStripMenuItem2.PerformClick()
        Dim series = Application.OpenForms.OfType(Of plot).Select(Function(g) g.Controls.OfType(Of Chart).Single().Series.Single()).ToList()
        Dim puntos = Function(s As Series) s.Points.Select(Function(p) p.AxisLabel & " " & p.YValues(0)).OrderBy(Function(t) t)
        Assert.Equal(SeriesChartType.Pie, series(0).ChartType)
        Assert.Equal({"contaplus.exe 1", "excel.exe 2", "winword.exe 1"}, puntos(series(0)))
        Assert.Equal(SeriesChartType.Bar, series(1).ChartType)
        Assert.Equal({"juegos.example.net 1", "www.example.com 1"}, puntos(series(1)))
    End Sub

    <Fact>
    Public Sub S12_oldReportsAskForTheOldDatabaseAndNeitherListNorExportWithoutIt()
        Dim f As New informes
        f.Show()
        f.lnkInformes.GetType().GetMethod("OnLinkClicked", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f.lnkInformes, {New LinkLabelLinkClickedEventArgs(f.lnkInformes.Links(0))})
        Dim alerta = Application.OpenForms.OfType(Of alertViewForm).Single()
        todos(alerta).OfType(Of TextBox).Single().Text = "Server=127.0.0.1,1;Database=vieja;User Id=sa;Password=x;Connect Timeout=2"
        alerta.btnAccept.PerformClick()

        Dim viejos = Application.OpenForms.OfType(Of oldInformes).Single()
        Assert.StartsWith("Server=127.0.0.1,1;", localSettings.oldConnectionString)
        viejos.aplicacionesConsultar.PerformClick()
        Assert.Empty(viejos.applicationReportRows)
        Dim fichero = Path.Combine(Path.GetTempPath(), "informe viejo " & Guid.NewGuid().ToString("N") & ".xls")
        Dim avisos = respondiendo(Sub() viejos.aplicacionesExportarExcel.PerformClick(), fichero)
        Assert.StartsWith("Se ha producido un error", avisos.Single()) ' not the rows of the current database
        Assert.False(File.Exists(fichero))
        viejos.Close()
        Assert.Equal("", localSettings.oldConnectionString)
    End Sub

    <Fact>
    Public Sub S13_theReportMailIsScheduledAndKeptAndTheSummaryMailRefusesAnEmptyAddress()
        Dim ultimoEnvio = New Date(2026, 12, 1)
        fenviRia.remoteSettings.sendReportByMailConfig = New fenviRia.sendMailReportConfig With {.fechaUltimoEnvio = ultimoEnvio}
        Dim programar As New programarInformes
        programar.Show()
        programar.cbEnabled.Checked = True
        programar.tbDestinatario.Text = "jefe@empresa.example"
        programar.tbSmtp.Text = "smtp.empresa.example"
        programar.tbMail.Text = "informes@empresa.example"
        programar.NumericUpDown1.Value = 7
        programar.btnAplicar.PerformClick()
        Dim otra As New programarInformes
        otra.Show()
        Assert.True(otra.cbEnabled.Checked)
        Assert.Equal("smtp.empresa.example", otra.tbSmtp.Text)
        Assert.Equal(7D, otra.NumericUpDown1.Value)
        Assert.Equal(ultimoEnvio, fenviRia.remoteSettings.sendReportByMailConfig.fechaUltimoEnvio)

        Dim resumen As New programarEnvioResumen
        resumen.Show()
        resumen.tbDestinatario.Text = ""
        resumen.btnAplicar.PerformClick()
        Assert.True(resumen.Visible)
        Assert.Equal("jefe@empresa.example", fenviRia.remoteSettings.sendReportByMailConfig.destinatario)
        resumen.tbDestinatario.Text = "gerente@empresa.example"
        resumen.NumericUpDown1.Value = 3
        resumen.btnAplicar.PerformClick()
        Dim guardada = fenviRia.remoteSettings.sendReportByMailConfig
        Assert.Equal("gerente@empresa.example", guardada.destinatario)
        Assert.Equal(3, guardada.intervaloDias)
        Assert.Equal(ultimoEnvio, guardada.fechaUltimoEnvio)
    End Sub

End Class
