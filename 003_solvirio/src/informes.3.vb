' Backs the report form's four virtual list views (applications, encryptions, file access,
' internet) with row lists that brain returns from the filters on each tab. A "Consultar" click
' stores the result list in a field, sizes the matching list view and refreshes it; the list view
' then calls its RetrieveVirtualItem handler once per visible index. That handler decrypts rows
' marked "encrypted_", masks rows for entries in listOfIgnored and turns the stored date text into
' display dates. The myCache and firstItem fields are shared by all four handlers, and the
' sortAscending flag is shared by both column-click sorters. The internet context menu captures
' one row when it opens, and its items open, copy or restrict that row's address.
Imports solvirio.clases

Imports System.IO
Imports DAL
Imports System.ServiceProcess
Imports System.Globalization
Imports System.DirectoryServices
Imports System.DirectoryServices.AccountManagement

Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Charts
Imports System.Windows.Forms.DataVisualization
Imports System.Windows.Forms.DataVisualization.Charting


Partial Public Class informes
    Inherits System.Windows.Forms.Form
    Implements alertViewForm.alertViewFormDelegate

#Region "lvAplicaciones_RetrieveVirtualItem"

    ''' <summary>
    ''' Builds the ListViewItem for one index of applicationReportRows. Its columns are user,
    ''' process, computer, allowed, start and end, and lvAplicaciones_ColumnClick sorts by the same
    ''' column numbers.
    ''' </summary>
    Private Sub lvAplicaciones_RetrieveVirtualItem(ByVal sender As Object, ByVal e As System.Windows.Forms.RetrieveVirtualItemEventArgs) Handles lvAplicaciones.RetrieveVirtualItem
        Try
            'Check to see If the requested item is currently in the cache
            If Not myCache Is Nothing Then
                ' A hit needs the index to fall in the half-open range starting at firstItem; for
                ' example, with firstItem 40 and 10 cached items, indexes 40 to 49 are served from
                ' myCache.
                If e.ItemIndex >= firstItem AndAlso e.ItemIndex < firstItem + myCache.Length Then
                    'A cache hit, so get the ListViewItem from the cache instead of making a new one.
                    e.Item = myCache(e.ItemIndex - firstItem)
                    Return
                End If
            End If

            ' A cache miss, so create a new ListViewItem And pass it back.
            Dim appRow As applicationReportRow = applicationReportRows(e.ItemIndex)

            ' Only the computer field's prefix decides whether the row is decrypted, but user and
            ' process are decrypted in the same branch. Replace removes every occurrence of the
            ' marker from the text, not only the leading one.
            If appRow.Equipo.StartsWith("encrypted_") Then
                appRow.Equipo = solvirioSettings.Encriptar.DecryptText(appRow.Equipo.Replace("encrypted_", ""))

                appRow.Usuario = solvirioSettings.Encriptar.DecryptText(appRow.Usuario.Replace("encrypted_", ""))

                appRow.Proceso = solvirioSettings.Encriptar.DecryptText(appRow.Proceso.Replace("encrypted_", ""))
            End If

            ' DAL already decrypts the rows it reads, so masking applies to every row. With
            ' per-computer licensing the computer name is looked up in listOfIgnored, otherwise
            ' the user name.
            If brain.lic.isPerComputer Then
                If listOfIgnored.Contains(appRow.Equipo) Then
                    ' Only the process column is replaced with the notice; the user and computer
                    ' columns stay readable.
                    appRow.Proceso = My.Resources.defaults.main_reports_equipoNoLicenciado
                End If
            Else
                If listOfIgnored.Contains(appRow.Usuario) Then
                    appRow.Proceso = My.Resources.defaults.main_reports_usuarioNoLicenciado
                End If
            End If

            ' Subitems must be added in the column order of the list view, because the sorter's
            ' column indexes assume it.
            Dim applicationListViewItem As New ListViewItem
            applicationListViewItem.Text = appRow.Usuario
            applicationListViewItem.SubItems.Add(appRow.Proceso)
            applicationListViewItem.SubItems.Add(appRow.Equipo)
            applicationListViewItem.SubItems.Add(CStr(appRow.Permitido))

            ' ParseExact accepts only the fixed invariant layout of four-digit year, month, day,
            ' then 24-hour time with seconds. Any other text throws, and the Catch below turns the
            ' whole row into that message.
            Dim provider As CultureInfo = CultureInfo.InvariantCulture
            Dim format As String = "yyyy'-'MM'-'dd HH':'mm':'ss"
            Dim dt As DateTime = DateTime.ParseExact(appRow.FecIni, format, provider)
            ' ToString without a format shows the date in the current culture's default pattern,
            ' so the displayed text may differ from the stored text.
            applicationListViewItem.SubItems.Add(dt.ToString)
            dt = DateTime.ParseExact(appRow.FecFin, format, provider)
            applicationListViewItem.SubItems.Add(dt.ToString)

            e.Item = applicationListViewItem
        Catch ex As Exception
            ' A failure while building an item shows its message in that row only.
            e.Item = New ListViewItem(ex.Message)
        End Try
    End Sub

#End Region


#Region "lvCifrados_RetrieveVirtualItem"
    ''' <summary>
    ''' Builds one lvCifrados row from encryptionReportRows with columns user, file and computer,
    ''' plus a start date. Unlike the applications report, it has no end date.
    ''' </summary>
    Private Sub lvCifrados_RetrieveVirtualItem(ByVal sender As Object, ByVal e As System.Windows.Forms.RetrieveVirtualItemEventArgs) Handles lvCifrados.RetrieveVirtualItem
        Try
            'Check to see If the requested item is currently in the cache
            If Not myCache Is Nothing Then
                If e.ItemIndex >= firstItem AndAlso e.ItemIndex < firstItem + myCache.Length Then
                    'A cache hit, so get the ListViewItem from the cache instead of making a new one.
                    e.Item = myCache(e.ItemIndex - firstItem)
                    Return
                End If
            End If

            ' A cache miss, so create a new ListViewItem And pass it back.
            Dim row As encryptionReportRow = encryptionReportRows(e.ItemIndex)

            ' The computer field's prefix alone decides whether user, computer and file are
            ' decrypted together.
            If row.Equipo.StartsWith("encrypted_") Then
                row.Equipo = solvirioSettings.Encriptar.DecryptText(row.Equipo.Replace("encrypted_", ""))

                row.Usuario = solvirioSettings.Encriptar.DecryptText(row.Usuario.Replace("encrypted_", ""))

                row.Fichero = solvirioSettings.Encriptar.DecryptText(row.Fichero.Replace("encrypted_", ""))

                ' The stored file text holds the Spanish words "Cifrado" and "Descifrado", which
                ' are swapped for resource strings when the interface is not Spanish. Replace is
                ' case-sensitive, so replacing "Cifrado" first leaves "Descifrado", whose
                ' "cifrado" is lowercase, intact for the second Replace.
                If Not languageIsSpanish Then
                    Dim original As String = row.Fichero.Replace("Cifrado", My.Resources.defaults.main_reports_encrypted)
                    original = original.Replace("Descifrado", My.Resources.defaults.main_reports_decrypted)
                    row.Fichero = original
                End If
            End If

            ' Masking replaces only the file column, keyed on the computer name under per-computer
            ' licensing and on the user name otherwise.
            If brain.lic.isPerComputer Then
                If listOfIgnored.Contains(row.Equipo) Then
                    row.Fichero = My.Resources.defaults.main_reports_equipoNoLicenciado
                End If
            Else
                If listOfIgnored.Contains(row.Usuario) Then
                    row.Fichero = My.Resources.defaults.main_reports_usuarioNoLicenciado
                End If
            End If

            Dim encryptionReportListViewItem As New ListViewItem
            encryptionReportListViewItem.Text = row.Usuario

            ' This translation runs on every cache miss, including rows that were not decrypted
            ' above and rows whose file text was just replaced by the unlicensed notice.
            If Not languageIsSpanish Then
                Dim original As String = row.Fichero.Replace("Cifrado", My.Resources.defaults.main_reports_encrypted)
                original = original.Replace("Descifrado", My.Resources.defaults.main_reports_decrypted)
                row.Fichero = original
            End If

            encryptionReportListViewItem.SubItems.Add(row.Fichero)
            encryptionReportListViewItem.SubItems.Add(row.Equipo)

            Dim provider As CultureInfo = CultureInfo.InvariantCulture
            Dim format As String = "yyyy'-'MM'-'dd HH':'mm':'ss"
            ' Only the start time is shown; it uses the same exact invariant layout as the other
            ' reports.
            Dim dt As DateTime = DateTime.ParseExact(row.FecIni, format, provider)
            encryptionReportListViewItem.SubItems.Add(dt.ToString)

            e.Item = encryptionReportListViewItem
        Catch ex As Exception
            ' A failing row shows just the exception message as its first column, and the other
            ' rows are still built.
            e.Item = New ListViewItem(ex.Message)
        End Try
    End Sub

#End Region

#Region "lvFicheros_RetrieveVirtualItem"
    ''' <summary>
    ''' Builds one lvFicheros row from fileReportRows. Its columns are file name, access type, user,
    ''' computer, accessed computer, program used and access date, matching cases 0 to 6 of
    ''' lvFicheros_ColumnClick.
    ''' </summary>
    Private Sub lvFicheros_RetrieveVirtualItem(ByVal sender As Object, ByVal e As System.Windows.Forms.RetrieveVirtualItemEventArgs) Handles lvFicheros.RetrieveVirtualItem
        Try
            'Check to see If the requested item is currently in the cache
            If Not myCache Is Nothing Then
                If e.ItemIndex >= firstItem AndAlso e.ItemIndex < firstItem + myCache.Length Then
                    'A cache hit, so get the ListViewItem from the cache instead of making a new one.
                    e.Item = myCache(e.ItemIndex - firstItem)
                    Return
                End If
            End If

            ' A cache miss, so create a new ListViewItem And pass it back.
            Dim row As fileReportRow = fileReportRows(e.ItemIndex)

            ' Here the file name's prefix gates decryption of all five text fields at once.
            If row.NombreFichero.StartsWith("encrypted_") Then
                row.NombreFichero = solvirioSettings.Encriptar.DecryptText(row.NombreFichero.Replace("encrypted_", ""))

                row.Equipo = solvirioSettings.Encriptar.DecryptText(row.Equipo.Replace("encrypted_", ""))

                row.EquipoAccedido = solvirioSettings.Encriptar.DecryptText(row.EquipoAccedido.Replace("encrypted_", ""))

                row.Usuario = solvirioSettings.Encriptar.DecryptText(row.Usuario.Replace("encrypted_", ""))

                row.ProgramaUsado = solvirioSettings.Encriptar.DecryptText(row.ProgramaUsado.Replace("encrypted_", ""))
            End If

            ' An ignored computer or user hides only the file name; the access type, user,
            ' computers and program remain visible.
            If brain.lic.isPerComputer Then
                If listOfIgnored.Contains(row.Equipo) Then
                    row.NombreFichero = My.Resources.defaults.main_reports_equipoNoLicenciado
                End If
            Else
                If listOfIgnored.Contains(row.Usuario) Then
                    row.NombreFichero = My.Resources.defaults.main_reports_usuarioNoLicenciado
                End If
            End If

            Dim fileReportLisVewItem As New ListViewItem
            fileReportLisVewItem.Text = row.NombreFichero
            ' The access type is stored as a Spanish word. In other languages each of the four
            ' known words is replaced by its resource string, and any other text passes through
            ' unchanged.
            If languageIsSpanish Then
                fileReportLisVewItem.SubItems.Add(row.TipoAcceso)
            Else
                Dim original As String = row.TipoAcceso.Replace("Accedido", My.Resources.defaults.main_reports17)
                original = original.Replace("Modificado", My.Resources.defaults.main_reports18)
                original = original.Replace("Eliminado", My.Resources.defaults.main_reports19)
                original = original.Replace("Creado", My.Resources.defaults.main_reports20)
                fileReportLisVewItem.SubItems.Add(original)
            End If
            fileReportLisVewItem.SubItems.Add(row.Usuario)
            fileReportLisVewItem.SubItems.Add(row.Equipo)
            fileReportLisVewItem.SubItems.Add(row.EquipoAccedido)
            fileReportLisVewItem.SubItems.Add(row.ProgramaUsado)

            Dim provider As CultureInfo = CultureInfo.InvariantCulture
            Dim format As String = "yyyy'-'MM'-'dd HH':'mm':'ss"
            ' FechaAcceso must match the exact year-first invariant layout, or the Catch turns the
            ' row into an error message.
            Dim dt As DateTime = DateTime.ParseExact(row.FechaAcceso, format, provider)
            fileReportLisVewItem.SubItems.Add(dt.ToString)

            e.Item = fileReportLisVewItem
        Catch ex As Exception
            e.Item = New ListViewItem(ex.Message)
        End Try
    End Sub

#End Region

#Region "lvInternet_RetrieveVirtualItem"
    ''' <summary>
    ''' Builds one lvInternet row from internetReportRows. The columns are URL, host, referer, IP,
    ''' user, computer and time, and the decrypted or masked values are written back into the stored
    ''' urlStruct object.
    ''' </summary>
    Private Sub lvInternet_RetrieveVirtualItem(ByVal sender As Object, ByVal e As System.Windows.Forms.RetrieveVirtualItemEventArgs) Handles lvInternet.RetrieveVirtualItem
        Try
            'Check to see If the requested item is currently in the cache
            If Not myCache Is Nothing Then
                If e.ItemIndex >= firstItem AndAlso e.ItemIndex < firstItem + myCache.Length Then
                    'A cache hit, so get the ListViewItem from the cache instead of making a new one.
                    e.Item = myCache(e.ItemIndex - firstItem)
                    Return
                End If
            End If

            ' A cache miss, so create a new ListViewItem And pass it back.
            Dim row As urlStruct = internetReportRows(e.ItemIndex)

            ' The URL's prefix gates decryption of all six text fields, and _url is decrypted
            ' last. After that the prefix is gone, so a later cache miss on the same object skips
            ' this branch.
            If row._url.StartsWith("encrypted_") Then
                row._equipo = solvirioSettings.Encriptar.DecryptText(row._equipo.Replace("encrypted_", ""))

                row._host = solvirioSettings.Encriptar.DecryptText(row._host.Replace("encrypted_", ""))

                row._ip = solvirioSettings.Encriptar.DecryptText(row._ip.Replace("encrypted_", ""))

                row._referer = solvirioSettings.Encriptar.DecryptText(row._referer.Replace("encrypted_", ""))

                row._url = solvirioSettings.Encriptar.DecryptText(row._url.Replace("encrypted_", ""))

                row._usuario = solvirioSettings.Encriptar.DecryptText(row._usuario.Replace("encrypted_", ""))
            End If

            ' Host, referer, URL and IP are all overwritten with the notice, while user and
            ' computer stay visible. Because the object itself is changed, the context menu later
            ' sees the masked values too.
            If brain.lic.isPerComputer Then
                If listOfIgnored.Contains(row._equipo) Then
                    row._host = My.Resources.defaults.main_reports_equipoNoLicenciado
                    row._referer = My.Resources.defaults.main_reports_equipoNoLicenciado
                    row._url = My.Resources.defaults.main_reports_equipoNoLicenciado
                    row._ip = My.Resources.defaults.main_reports_equipoNoLicenciado
                End If
            Else
                If listOfIgnored.Contains(row._usuario) Then
                    row._host = My.Resources.defaults.main_reports_usuarioNoLicenciado
                    row._ip = My.Resources.defaults.main_reports_usuarioNoLicenciado
                    row._referer = My.Resources.defaults.main_reports_usuarioNoLicenciado
                    row._url = My.Resources.defaults.main_reports_usuarioNoLicenciado
                End If
            End If

            Dim internetReportListViewItem As New ListViewItem
            internetReportListViewItem.Text = row._url
            internetReportListViewItem.SubItems.Add(row._host)
            internetReportListViewItem.SubItems.Add(row._referer)
            internetReportListViewItem.SubItems.Add(row._ip)
            internetReportListViewItem.SubItems.Add(row._usuario)
            internetReportListViewItem.SubItems.Add(row._equipo)

            Dim provider As CultureInfo = CultureInfo.InvariantCulture
            Dim format As String = "yyyy'-'MM'-'dd HH':'mm':'ss"
            ' _hora goes through the same exact invariant parse as the other reports' dates.
            Dim dt As DateTime = DateTime.ParseExact(row._hora, format, provider)
            internetReportListViewItem.SubItems.Add(dt.ToString)

            e.Item = internetReportListViewItem
        Catch ex As Exception
            e.Item = New ListViewItem(ex.Message)
        End Try
    End Sub

#End Region

#Region "Fecha visualización"

    ''' <summary>
    ''' Runs the applications query. Each filter text box is empty when its checkbox is off, because
    ''' the CheckedChanged handlers below clear it.
    ''' </summary>
    Private Sub aplicacionesConsultar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles aplicacionesConsultar.Click
        ' Rebuilding the date from year, month and day drops the picker's time of day, so both
        ' bounds sit at midnight of the chosen days.
        Dim dtDesde As DateTime = New DateTime(DateTimePicker1.Value.Year, DateTimePicker1.Value.Month, DateTimePicker1.Value.Day)
        Dim dtHasta As DateTime = New DateTime(DateTimePicker2.Value.Year, DateTimePicker2.Value.Month, DateTimePicker2.Value.Day)

        ' With the date filter off, both bounds become DateTime's default value, and brain
        ' receives those values instead of the picked days.
        If aplicacionesCbFecha.Checked = False Then
            dtDesde = Nothing
            dtHasta = Nothing
        End If
        applicationReportRows = brain.getApplicationReport(txtInfUsuario.Text, txtInfProceso.Text, txtInfEquipo.Text, dtDesde, dtHasta)

        labelNumAplicaciones.Text = applicationReportRows.Count.ToString & " " & My.Resources.defaults.main_reports5
        ' Setting VirtualListSize to the new count tells the list view how many indexes exist;
        ' Refresh then makes it ask lvAplicaciones_RetrieveVirtualItem for the visible ones.
        lvAplicaciones.VirtualListSize = applicationReportRows.Count
        lvAplicaciones.Refresh()
    End Sub

    ''' <summary>
    ''' Runs the encryption query with the same pattern: truncated dates, default dates when the
    ''' checkbox is off, a count label, and then list size and refresh.
    ''' </summary>
    Private Sub cifradosConsultar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cifradosConsultar.Click
        Dim dtDesde As DateTime = New DateTime(cifradosDtDesde.Value.Year, cifradosDtDesde.Value.Month, cifradosDtDesde.Value.Day)
        Dim dtHasta As DateTime = New DateTime(cifradosDtHasta.Value.Year, cifradosDtHasta.Value.Month, cifradosDtHasta.Value.Day)

        If Not CifradosCbFecha.Checked Then
            dtDesde = Nothing
            dtHasta = Nothing
        End If

        ' The three filter texts are user, file and computer, taken from text boxes that are
        ' emptied whenever their checkbox is cleared.
        encryptionReportRows = brain.getEncryptionReport(cifradosTbUsuario.Text, cifradosTbFichero.Text, cifradosTbEquipo.Text, dtDesde, dtHasta)
        labelNumEncryptions.Text = encryptionReportRows.Count.ToString & " " & My.Resources.defaults.main_reports5
        lvCifrados.VirtualListSize = encryptionReportRows.Count
        lvCifrados.Refresh()
    End Sub

    ''' <summary>
    ''' Runs the file-access query. brain.getFileReport takes the file filter and the two dates
    ''' before the type, computer, accessed computer, program and user filters.
    ''' </summary>
    Private Sub ficherosConsultar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ficherosConsultar.Click
        Dim dtDesde As DateTime = New DateTime(ficherosDtDesde.Value.Year, ficherosDtDesde.Value.Month, ficherosDtDesde.Value.Day)
        Dim dtHasta As DateTime = New DateTime(ficherosDtHasta.Value.Year, ficherosDtHasta.Value.Month, ficherosDtHasta.Value.Day)

        If Not ficherosCbFecha.Checked Then
            dtDesde = Nothing
            dtHasta = Nothing
        End If

        ' The argument order here differs from the other reports and must follow getFileReport's
        ' parameter order.
        fileReportRows = brain.getFileReport(ficherosTbFichero.Text, dtDesde, dtHasta, ficherosTbTipo.Text, ficherostbequipo.Text, ficherosTbEquipoAccedido.Text, ficherosTbProgramaUsado.Text, ficherosTbUsuario.Text)
        labelNumFicheros.Text = fileReportRows.Count.ToString & " " & My.Resources.defaults.main_reports5
        lvFicheros.VirtualListSize = fileReportRows.Count
        lvFicheros.Refresh()
    End Sub

    ''' <summary>
    ''' Runs the internet query. The seventh argument to getInternetReport is always an empty
    ''' string, and the dates follow it.
    ''' </summary>
    Private Sub internetConsultar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles internetConsultar.Click
        Dim dtDesde As DateTime = New DateTime(internetDtDesde.Value.Year, internetDtDesde.Value.Month, internetDtDesde.Value.Day)
        Dim dtHasta As DateTime = New DateTime(internetDtHasta.Value.Year, internetDtHasta.Value.Month, internetDtHasta.Value.Day)

        If Not internetCbFecha.Checked Then
            dtDesde = Nothing
            dtHasta = Nothing
        End If

        ' The filter texts are page, host, referer, IP, user and computer, in that order.
        internetReportRows = brain.getInternetReport(internetTbPagina.Text, internetTbHost.Text, internetTbReferer.Text, internetTbIp.Text, internetTbUsuario.Text, internetTbEquipo.Text, "", dtDesde, dtHasta)
        labelNumWebs.Text = internetReportRows.Count.ToString & " " & My.Resources.defaults.main_reports5
        lvInternet.VirtualListSize = internetReportRows.Count
        lvInternet.Refresh()
    End Sub


    ''' <summary>
    ''' Each filter checkbox enables its text box and empties it when unchecked, so a cleared filter
    ''' sends an empty string rather than stale text.
    ''' </summary>
    Private Sub aplicacionesCbUsuario_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles aplicacionesCbUsuario.CheckedChanged
        txtInfUsuario.Enabled = aplicacionesCbUsuario.Checked
        If aplicacionesCbUsuario.Checked = False Then txtInfUsuario.Text = ""
    End Sub

    Private Sub aplicacionesCbProceso_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles aplicacionesCbProceso.CheckedChanged
        txtInfProceso.Enabled = aplicacionesCbProceso.Checked
        If aplicacionesCbProceso.Checked = False Then txtInfProceso.Text = ""
    End Sub

    Private Sub aplicacionesCbEquipo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles aplicacionesCbEquipo.CheckedChanged
        txtInfEquipo.Enabled = aplicacionesCbEquipo.Checked
        If aplicacionesCbEquipo.Checked = False Then txtInfEquipo.Text = ""
    End Sub

    ''' <summary>
    ''' Date checkboxes only enable or disable the pickers and keep their values; the query handlers
    ''' decide whether those values are used.
    ''' </summary>
    Private Sub aplicacionesCbFecha_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles aplicacionesCbFecha.CheckedChanged
        DateTimePicker1.Enabled = aplicacionesCbFecha.Checked
        DateTimePicker2.Enabled = aplicacionesCbFecha.Checked
    End Sub

    ''' <summary>
    ''' Same enable-and-clear pattern for the file report filters.
    ''' </summary>
    Private Sub ficherosCbFichero_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ficherosCbFichero.CheckedChanged
        ficherosTbFichero.Enabled = ficherosCbFichero.Checked
        If ficherosCbFichero.Checked = False Then ficherosTbFichero.Text = ""
    End Sub

    Private Sub ficherosCbTipo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ficherosCbTipo.CheckedChanged
        ficherosTbTipo.Enabled = ficherosCbTipo.Checked
        If ficherosCbTipo.Checked = False Then ficherosTbTipo.Text = ""
    End Sub

    Private Sub ficherosCbUsuario_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ficherosCbUsuario.CheckedChanged
        ficherosTbUsuario.Enabled = ficherosCbUsuario.Checked
        If ficherosCbUsuario.Checked = False Then ficherosTbUsuario.Text = ""
    End Sub

    Private Sub ficherosCbEquipo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ficherosCbEquipo.CheckedChanged
        ficherostbequipo.Enabled = ficherosCbEquipo.Checked
        If ficherosCbEquipo.Checked = False Then ficherostbequipo.Text = ""
    End Sub

    Private Sub ficherosCbEquipoAccedido_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ficherosCbEquipoAccedido.CheckedChanged
        ficherosTbEquipoAccedido.Enabled = ficherosCbEquipoAccedido.Checked
        If ficherosCbEquipoAccedido.Checked = False Then ficherosTbEquipoAccedido.Text = ""
    End Sub

    Private Sub ficherosCbProgramaUsado_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ficherosCbProgramaUsado.CheckedChanged
        ficherosTbProgramaUsado.Enabled = ficherosCbProgramaUsado.Checked
        If ficherosCbProgramaUsado.Checked = False Then ficherosTbProgramaUsado.Text = ""
    End Sub

    ''' <summary>
    ''' Enables or disables both file report pickers together; the picked days are kept even while
    ''' disabled.
    ''' </summary>
    Private Sub ficherosCbFecha_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ficherosCbFecha.CheckedChanged
        ficherosDtDesde.Enabled = ficherosCbFecha.Checked
        ficherosDtHasta.Enabled = ficherosCbFecha.Checked
    End Sub


    ''' <summary>
    ''' Same enable-and-clear pattern for the internet report filters.
    ''' </summary>
    Private Sub internetCbPagina_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles internetCbPagina.CheckedChanged
        internetTbPagina.Enabled = internetCbPagina.Checked
        If internetCbPagina.Checked = False Then internetTbPagina.Text = ""
    End Sub

    Private Sub internetCbHost_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles internetCbHost.CheckedChanged
        internetTbHost.Enabled = internetCbHost.Checked
        If internetCbHost.Checked = False Then internetTbHost.Text = ""
    End Sub

    Private Sub internetCbReferer_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles internetCbReferer.CheckedChanged
        internetTbReferer.Enabled = internetCbReferer.Checked
        If internetCbReferer.Checked = False Then internetTbReferer.Text = ""
    End Sub

    Private Sub internetCbIp_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles internetCbIp.CheckedChanged
        internetTbIp.Enabled = internetCbIp.Checked
        If internetCbIp.Checked = False Then internetTbIp.Text = ""
    End Sub

    Private Sub internetCbUsuario_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles internetCbUsuario.CheckedChanged
        internetTbUsuario.Enabled = internetCbUsuario.Checked
        If internetCbUsuario.Checked = False Then internetTbUsuario.Text = ""
    End Sub

    Private Sub internetCbEquipo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles internetCbEquipo.CheckedChanged
        internetTbEquipo.Enabled = internetCbEquipo.Checked
        If internetCbEquipo.Checked = False Then internetTbEquipo.Text = ""
    End Sub

    ''' <summary>
    ''' Enables or disables both internet pickers together, and ficherosConsultar-style handling in
    ''' internetConsultar_Click ignores them when unchecked.
    ''' </summary>
    Private Sub internetCbFecha_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles internetCbFecha.CheckedChanged
        internetDtDesde.Enabled = internetCbFecha.Checked
        internetDtHasta.Enabled = internetCbFecha.Checked
    End Sub

#End Region


#Region "ListView contextual menu (internet)"

    ''' <summary>
    ''' Holds the internet row captured when the context menu opened, so the menu item handlers act
    ''' on that row.
    ''' </summary>
    Public Property selectedInternetRow() As urlStruct
        Get
            Return _selectedInternetRow
        End Get
        Set(ByVal value As urlStruct)
            _selectedInternetRow = value
        End Set
    End Property

    ''' <summary>
    ''' Captures the first selected index from internetReportRows. Sorting reorders that list in
    ''' place of the view's items, so view index and list index refer to the same row.
    ''' </summary>
    Private Sub InternetContextMenuStrip_Opened(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InternetContextMenuStrip.Opened
        selectedInternetRow = internetReportRows.Item(lvInternet.SelectedIndices(0))
        ' The restrict item's caption names the host and the computer that a click would pass to
        ' brain.addForbiddenURL.
        RestringirEnEquipoToolStripMenuItem.Text = My.Resources.defaults.main_reports22 & " " & selectedInternetRow._host & " " & My.Resources.defaults.main_reports23 & " " & selectedInternetRow._equipo
    End Sub

    ''' <summary>
    ''' Opens the captured URL in the shell's default handler.
    ''' </summary>
    Private Sub AbrirToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AbrirToolStripMenuItem.Click
        If Not selectedInternetRow Is Nothing Then
            Dim visitedUri As Uri = Nothing
            ' Only text that parses as an absolute http or https URI is launched; anything else,
            ' such as the unlicensed notice placed in _url, does nothing.
            If Uri.TryCreate(selectedInternetRow._url, UriKind.Absolute, visitedUri) AndAlso
                (visitedUri.Scheme = Uri.UriSchemeHttp OrElse visitedUri.Scheme = Uri.UriSchemeHttps) Then
                ' Process.Start on an http or https address hands it to the system's default
                ' browser.
                System.Diagnostics.Process.Start(visitedUri.AbsoluteUri)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Copies the URL text as stored in the row, which is the decrypted or masked value if the row
    ''' was displayed.
    ''' </summary>
    Private Sub CopiarDirecciónEnElPortapapelesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopiarDirecciónEnElPortapapelesToolStripMenuItem.Click
        If Not selectedInternetRow Is Nothing Then Clipboard.SetText(selectedInternetRow._url)
    End Sub

    ''' <summary>
    ''' Asks brain to forbid the captured host on the captured computer.
    ''' </summary>
    Private Sub RestringirEnEquipoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RestringirEnEquipoToolStripMenuItem.Click
        If Not selectedInternetRow Is Nothing Then
            ' The confirmation appears only when addForbiddenURL returns True; a False result
            ' shows nothing.
            If brain.addForbiddenURL(selectedInternetRow._host, selectedInternetRow._equipo) Then
                MessageBox.Show(My.Resources.defaults.main_reports24 & " " & selectedInternetRow._host & " " & My.Resources.defaults.main_reports25 & " " & selectedInternetRow._equipo & vbCrLf & " " & My.Resources.defaults.main_reports26)
            End If
        End If
    End Sub

#End Region

#Region "Check/Uncheck Filters"

    ''' <summary>
    ''' Enable-and-clear handlers for the encryption report's user, file and computer filters,
    ''' following the same rule as the other tabs.
    ''' </summary>
    Private Sub CifradosCbUsuario_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CifradosCbUsuario.CheckedChanged
        cifradosTbUsuario.Enabled = CifradosCbUsuario.Checked
        If CifradosCbUsuario.Checked = False Then cifradosTbUsuario.Text = ""
    End Sub

    Private Sub CifradosCbFichero_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CifradosCbFichero.CheckedChanged
        cifradosTbFichero.Enabled = CifradosCbFichero.Checked
        If CifradosCbFichero.Checked = False Then cifradosTbFichero.Text = ""
    End Sub

    Private Sub CifradosCbEquipo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CifradosCbEquipo.CheckedChanged
        cifradosTbEquipo.Enabled = CifradosCbEquipo.Checked
        If CifradosCbEquipo.Checked = False Then cifradosTbEquipo.Text = ""
    End Sub

#End Region

#Region "Sort columns"

    ''' <summary>
    ''' Sorts applicationReportRows by the clicked column and refreshes the list view. The count
    ''' does not change, so VirtualListSize stays valid.
    ''' </summary>
    Private Sub lvAplicaciones_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lvAplicaciones.ColumnClick
        ' With no rows, the click is ignored, and sortAscending does not flip.
        If applicationReportRows.Count = 0 Then Exit Sub
        Dim sortedAppRows As IEnumerable(Of applicationReportRow) = Nothing
        ' The column numbers follow the subitem order built in lvAplicaciones_RetrieveVirtualItem:
        ' 0 user, 1 process, 2 computer, 3 allowed, 4 start, 5 end.
        Select Case e.Column
            Case 0 'User
                If sortAscending Then
                    sortedAppRows = applicationReportRows.OrderBy(Function(x) x.Usuario)
                Else
                    sortedAppRows = applicationReportRows.OrderByDescending(Function(x) x.Usuario)
                End If
            Case 1 'Process
                If sortAscending Then
                    sortedAppRows = applicationReportRows.OrderBy(Function(x) x.Proceso)
                Else
                    sortedAppRows = applicationReportRows.OrderByDescending(Function(x) x.Proceso)
                End If
            Case 2 'Computer
                If sortAscending Then
                    sortedAppRows = applicationReportRows.OrderBy(Function(x) x.Equipo)
                Else
                    sortedAppRows = applicationReportRows.OrderByDescending(Function(x) x.Equipo)
                End If
            Case 3 'Allowed
                If sortAscending Then
                    sortedAppRows = applicationReportRows.OrderBy(Function(x) x.Permitido)
                Else
                    sortedAppRows = applicationReportRows.OrderByDescending(Function(x) x.Permitido)
                End If
            Case 4 'Start
                If sortAscending Then
                    ' Start and end are compared as their stored text. The zero-padded, year-first
                    ' layout makes text order match time order.
                    sortedAppRows = applicationReportRows.OrderBy(Function(x) x.FecIni)
                Else
                    sortedAppRows = applicationReportRows.OrderByDescending(Function(x) x.FecIni)
                End If
            Case 5 'End
                If sortAscending Then
                    sortedAppRows = applicationReportRows.OrderBy(Function(x) x.FecFin)
                Else
                    sortedAppRows = applicationReportRows.OrderByDescending(Function(x) x.FecFin)
                End If
        End Select

        ' ToList materialises the ordering into a new list. Masked or decrypted values already
        ' written into the rows take part in the comparison.
        applicationReportRows = sortedAppRows.ToList
        lvAplicaciones.Refresh()

        ' The direction flips after every sort, whatever column was clicked, and the flag is
        ' shared with lvFicheros_ColumnClick. Clicking one view can therefore set the direction
        ' used on the next click in the other.
        sortAscending = Not sortAscending
    End Sub

    ''' <summary>
    ''' Sorts fileReportRows with the same toggling rules. Columns 0 to 6 follow the subitem order
    ''' of lvFicheros_RetrieveVirtualItem.
    ''' </summary>
    Private Sub lvFicheros_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lvFicheros.ColumnClick
        If fileReportRows.Count = 0 Then Exit Sub
        Dim sortedFileRows As IEnumerable(Of fileReportRow) = Nothing
        Select Case e.Column
            Case 0 'File
                If sortAscending Then
                    sortedFileRows = fileReportRows.OrderBy(Function(x) x.NombreFichero)
                Else
                    sortedFileRows = fileReportRows.OrderByDescending(Function(x) x.NombreFichero)
                End If
            Case 1 'Access type
                If sortAscending Then
                    sortedFileRows = fileReportRows.OrderBy(Function(x) x.TipoAcceso)
                Else
                    sortedFileRows = fileReportRows.OrderByDescending(Function(x) x.TipoAcceso)
                End If
            Case 2 'user
                If sortAscending Then
                    sortedFileRows = fileReportRows.OrderBy(Function(x) x.Usuario)
                Else
                    sortedFileRows = fileReportRows.OrderByDescending(Function(x) x.Usuario)
                End If
            Case 3 'Computer
                If sortAscending Then
                    sortedFileRows = fileReportRows.OrderBy(Function(x) x.Equipo)
                Else
                    sortedFileRows = fileReportRows.OrderByDescending(Function(x) x.Equipo)
                End If
            Case 4 'Accessed computer
                If sortAscending Then
                    sortedFileRows = fileReportRows.OrderBy(Function(x) x.EquipoAccedido)
                Else
                    sortedFileRows = fileReportRows.OrderByDescending(Function(x) x.EquipoAccedido)
                End If
            Case 5 'Used program
                If sortAscending Then
                    sortedFileRows = fileReportRows.OrderBy(Function(x) x.ProgramaUsado)
                Else
                    sortedFileRows = fileReportRows.OrderByDescending(Function(x) x.ProgramaUsado)
                End If
            Case 6 'date
                If sortAscending Then
                    ' FechaAcceso is sorted as text, which is chronological for the fixed
                    ' year-first layout.
                    sortedFileRows = fileReportRows.OrderBy(Function(x) x.FechaAcceso)
                Else
                    sortedFileRows = fileReportRows.OrderByDescending(Function(x) x.FechaAcceso)
                End If
        End Select

        ' Replaces the list with the sorted copy so that later index lookups by the virtual list
        ' view follow the new order.
        fileReportRows = sortedFileRows.ToList
        lvFicheros.Refresh()

        ' Flipping after the sort means two clicks on the same column give opposite orders.
        sortAscending = Not sortAscending
    End Sub


#End Region

End Class
