Imports System.IO
Imports System.Text.RegularExpressions
Imports System.Windows.Forms.DataVisualization.Charting
Imports DAL
Imports fenviRia

Partial Public Class informes

    ''' <summary>
    ''' The computer and user filters of the four tabs offer the computers and users the database
    ''' knows.
    ''' </summary>
    Private Sub informes_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim equipos As String() = remoteSettings.listOfComputers.ToArray
        Dim usuarios As String() = remoteSettings.listOfUsers.ToArray
        For Each combo As ComboBox In {txtInfEquipo, ficherostbequipo, internetTbEquipo, cifradosTbEquipo}
            combo.Items.AddRange(equipos)
            combo.AutoCompleteCustomSource.AddRange(equipos)
        Next
        For Each combo As ComboBox In {txtInfUsuario, ficherosTbUsuario, internetTbUsuario, cifradosTbUsuario}
            combo.Items.AddRange(usuarios)
            combo.AutoCompleteCustomSource.AddRange(usuarios)
        Next
    End Sub

#Region "Sort columns"

    ' As the other lists: each click sorts by the column, in the direction shared by all lists, and flips it.
    Private Function ordenar(Of T)(ByVal filas As List(Of T), ByVal campo As Func(Of T, String)) As List(Of T)
        Dim ordenadas = If(sortAscending, filas.OrderBy(campo), filas.OrderByDescending(campo)).ToList
        sortAscending = Not sortAscending
        Return ordenadas
    End Function

    Private Sub lvCifrados_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lvCifrados.ColumnClick
        If encryptionReportRows Is Nothing OrElse encryptionReportRows.Count = 0 Then Exit Sub
        Dim campos As Func(Of encryptionReportRow, String)() = {Function(x) x.Usuario, Function(x) x.Fichero, Function(x) x.Equipo, Function(x) x.FecIni}
        encryptionReportRows = ordenar(encryptionReportRows, campos(e.Column))
        lvCifrados.Refresh()
    End Sub

    Private Sub lvInternet_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lvInternet.ColumnClick
        If internetReportRows Is Nothing OrElse internetReportRows.Count = 0 Then Exit Sub
        Dim campos As Func(Of urlStruct, String)() = {Function(x) x._url, Function(x) x._host, Function(x) x._referer, Function(x) x._ip, Function(x) x._usuario, Function(x) x._equipo, Function(x) x._hora}
        internetReportRows = ordenar(internetReportRows, campos(e.Column))
        lvInternet.Refresh()
    End Sub

#End Region

#Region "Exportar a excel"

    ' As in oldInformes: the table is written as XML under an .xls name, then the user may open it.
    Private Sub exportarInforme(ByVal tabla As DataTable, ByVal nombreFichero As String, Optional ByVal quitarEntidades As Boolean = False)
        Dim dialogo As New SaveFileDialog
        dialogo.Title = My.Resources.defaults.main_reports7
        dialogo.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
        dialogo.FileName = nombreFichero
        dialogo.Filter = "Archivo de excel (*.xls)|*.xls"
        If dialogo.ShowDialog <> Windows.Forms.DialogResult.OK OrElse dialogo.FileName = "" Then Exit Sub
        Try
            rutaInforme = dialogo.FileName
            tabla.TableName = "Accesos"
            tabla.WriteXml(rutaInforme)
            ' The URL texts may hold character references that a spreadsheet can't read.
            If quitarEntidades Then File.WriteAllText(rutaInforme, Regex.Replace(File.ReadAllText(rutaInforme), "&#.{2,3}", ""))

            alertInformeAplicaciones = New alertViewForm(My.Resources.defaults.main_reports6, My.Resources.defaults.main_reports8 & " " & My.Resources.defaults.main_reports9, "No abrir", "Abrir ahora", New String() {})
            alertInformeAplicaciones.delegateObj = Me
            alertInformeAplicaciones.Show()
        Catch ex As Exception
            solvirioSettings.log.Anotacion(ex)
            MessageBox.Show(My.Resources.defaults.main_reports10)
        End Try
    End Sub

    ' Each export takes the filters of its tab, as its query does; Nothing turns a date filter off.
    Private Function fecha(ByVal picker As DateTimePicker, ByVal filtrar As CheckBox) As DateTime
        If Not filtrar.Checked Then Return Nothing
        Return picker.Value.Date
    End Function

    Private Sub aplicacionesExportarExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles aplicacionesExportarExcel.Click
        exportarInforme(brain.getApplicationReportDataTable(txtInfUsuario.Text, txtInfProceso.Text, txtInfEquipo.Text, fecha(DateTimePicker1, aplicacionesCbFecha), fecha(DateTimePicker2, aplicacionesCbFecha)), "informe aplicaciones.xls")
    End Sub

    Private Sub ficherosExportarExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ficherosExportarExcel.Click
        exportarInforme(brain.getFileReportDataTable(ficherosTbFichero.Text, fecha(ficherosDtDesde, ficherosCbFecha), fecha(ficherosDtHasta, ficherosCbFecha), ficherosTbTipo.Text, ficherostbequipo.Text, ficherosTbEquipoAccedido.Text, ficherosTbProgramaUsado.Text, ficherosTbUsuario.Text), "informe accesos ficheros.xls")
    End Sub

    Private Sub internetExportarExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles internetExportarExcel.Click
        exportarInforme(brain.getInternetReportDataTable(internetTbPagina.Text, internetTbHost.Text, internetTbReferer.Text, internetTbIp.Text, internetTbUsuario.Text, internetTbEquipo.Text, "", fecha(internetDtDesde, internetCbFecha), fecha(internetDtHasta, internetCbFecha)), "informe accesos internet.xls", True)
    End Sub

    Private Sub cifradosExportarExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cifradosExportarExcel.Click
        exportarInforme(brain.getEncryptionReportDataTable(cifradosTbUsuario.Text, cifradosTbFichero.Text, cifradosTbEquipo.Text, fecha(cifradosDtDesde, CifradosCbFecha), fecha(cifradosDtHasta, CifradosCbFecha)), "informe cifrados.xls")
    End Sub

#End Region

#Region "Charts"

    ' A chart shows the rows of the last query of its tab; before any query it runs the query.
    Private Sub PieToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PieToolStripMenuItem.Click, BarsToolStripMenuItem.Click
        If applicationReportRows Is Nothing Then aplicacionesConsultar.PerformClick()
        Dim grafica As New plot(applicationReportRows, If(sender Is PieToolStripMenuItem, SeriesChartType.Pie, SeriesChartType.Bar))
        grafica.Show()
    End Sub

    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click, ToolStripMenuItem2.Click
        If internetReportRows Is Nothing Then internetConsultar.PerformClick()
        Dim grafica As New plot(internetReportRows, If(sender Is ToolStripMenuItem1, SeriesChartType.Pie, SeriesChartType.Bar))
        grafica.Show()
    End Sub

#End Region

    ' The general programs schedule the full report mail; the EN fork only the summary mail.
    Private Sub btnProgramarEnvio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProgramarEnvio.Click
        If solvirioSettings.localSettings.fork = solvirioSettings.localSettings.forkValue.EN Then
            Dim programar As New programarEnvioResumen
            programar.ShowDialog(Me)
        Else
            Dim programar As New programarInformes
            programar.ShowDialog(Me)
        End If
    End Sub

    ' The reports of an old database: the alert asks for its connection string.
    Private Sub lnkInformes_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkInformes.LinkClicked
        Dim alerta As alertViewForm = alertOldDatabase
        alerta.delegateObj = Me
        alerta.Show()
    End Sub

End Class
