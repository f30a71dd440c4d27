' Handles the filter controls, column sorting and export for four report views on one form:
' application use, file access, internet access and encryption. Each filter checkbox turns its
' text box or date pickers on or off. Clearing the text on uncheck keeps a disabled filter out of
' the export queries, which read the text boxes directly. A column click reorders the in-memory
' row list behind its list view and flips one sort-direction flag that all four views share. Each
' export gets a DataTable from brain, writes it as XML to a user-chosen .xls path kept in
' rutaInforme, and shows a shared alert whose delegate callbacks, implemented here, either open
' that path or just close the alert.
Imports DAL
Imports System.IO
Imports System.Text.RegularExpressions

Partial Public Class oldInformes
    Inherits System.Windows.Forms.Form
    Implements alertViewForm.alertViewFormDelegate
#Region "Informe ficheros"
    ''' <summary>
    ''' Every filter checkbox handler here works the same way. The box can be edited only while
    ''' checked, and unchecking empties it. The matching export handler reads Text without looking
    ''' at the checkbox, so an unchecked filter reaches the query as an empty string rather than as
    ''' stale text.
    ''' </summary>
    Private Sub ficherosCbTipo_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles ficherosCbTipo.CheckedChanged
        Me.ficherosTbTipo.Enabled = Me.ficherosCbTipo.Checked
        If (Me.ficherosCbTipo.Checked = False) Then
            Me.ficherosTbTipo.Text = ""
        End If
    End Sub

    Private Sub ficherosCbUsuario_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles ficherosCbUsuario.CheckedChanged
        Me.ficherosTbUsuario.Enabled = Me.ficherosCbUsuario.Checked
        If (Me.ficherosCbUsuario.Checked = False) Then
            Me.ficherosTbUsuario.Text = ""
        End If
    End Sub

    Private Sub ficherosCbEquipo_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles ficherosCbEquipo.CheckedChanged
        Me.ficherosTbEquipo.Enabled = Me.ficherosCbEquipo.Checked
        If (Me.ficherosCbEquipo.Checked = False) Then
            Me.ficherosTbEquipo.Text = ""
        End If
    End Sub

    Private Sub ficherosCbEquipoAccedido_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles ficherosCbEquipoAccedido.CheckedChanged
        Me.ficherosTbEquipoAccedido.Enabled = Me.ficherosCbEquipoAccedido.Checked
        If (Me.ficherosCbEquipoAccedido.Checked = False) Then
            Me.ficherosTbEquipoAccedido.Text = ""
        End If
    End Sub

    Private Sub ficherosCbProgramaUsado_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles ficherosCbProgramaUsado.CheckedChanged
        Me.ficherosTbProgramaUsado.Enabled = Me.ficherosCbProgramaUsado.Checked
        If (Me.ficherosCbProgramaUsado.Checked = False) Then
            Me.ficherosTbProgramaUsado.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Date toggles only enable or disable the pickers, and the pickers keep their values.
    ''' ficherosExportarExcel_Click therefore checks ficherosCbFecha itself and replaces both bounds
    ''' with Nothing when it is unchecked.
    ''' </summary>
    Private Sub ficherosCbFecha_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles ficherosCbFecha.CheckedChanged
        Me.ficherosDtDesde.Enabled = Me.ficherosCbFecha.Checked
        Me.ficherosDtHasta.Enabled = Me.ficherosCbFecha.Checked
    End Sub
    ''' <summary>
    ''' Same toggle for the encryption report's pickers. cifradosExportarExcel_Click reads
    ''' CifradosCbFecha to decide whether the picked range is sent or both bounds become Nothing.
    ''' </summary>
    Private Sub CifradosCbFecha_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CifradosCbFecha.CheckedChanged
        Me.cifradosDtDesde.Enabled = Me.CifradosCbFecha.Checked
        Me.cifradosDtHasta.Enabled = Me.CifradosCbFecha.Checked
    End Sub
#End Region

#Region "Informe internet"

    ''' <summary>
    ''' Internet filters follow the same enable-and-clear rule. A cleared box reaches
    ''' getInternetReportDataTable as an empty argument.
    ''' </summary>
    Private Sub internetCbPagina_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles internetCbPagina.CheckedChanged
        Me.internetTbPagina.Enabled = Me.internetCbPagina.Checked
        If (Me.internetCbPagina.Checked = False) Then
            Me.internetTbPagina.Text = ""
        End If
    End Sub

    Private Sub internetCbHost_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles internetCbHost.CheckedChanged
        Me.internetTbHost.Enabled = Me.internetCbHost.Checked
        If (Me.internetCbHost.Checked = False) Then
            Me.internetTbHost.Text = ""
        End If
    End Sub

    Private Sub internetCbReferer_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles internetCbReferer.CheckedChanged
        Me.internetTbReferer.Enabled = Me.internetCbReferer.Checked
        If (Me.internetCbReferer.Checked = False) Then
            Me.internetTbReferer.Text = ""
        End If
    End Sub

    Private Sub internetCbIp_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles internetCbIp.CheckedChanged
        Me.internetTbIp.Enabled = Me.internetCbIp.Checked
        If (Me.internetCbIp.Checked = False) Then
            Me.internetTbIp.Text = ""
        End If
    End Sub

    Private Sub internetCbUsuario_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles internetCbUsuario.CheckedChanged
        Me.internetTbUsuario.Enabled = Me.internetCbUsuario.Checked
        If (Me.internetCbUsuario.Checked = False) Then
            Me.internetTbUsuario.Text = ""
        End If
    End Sub

    Private Sub internetCbEquipo_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles internetCbEquipo.CheckedChanged
        Me.internetTbEquipo.Enabled = Me.internetCbEquipo.Checked
        If (Me.internetCbEquipo.Checked = False) Then
            Me.internetTbEquipo.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' The internet pickers stay set while disabled. internetExportarExcel_Click checks
    ''' internetCbFecha to decide whether their values are used.
    ''' </summary>
    Private Sub internetCbFecha_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles internetCbFecha.CheckedChanged
        Me.internetDtDesde.Enabled = Me.internetCbFecha.Checked
        Me.internetDtHasta.Enabled = Me.internetCbFecha.Checked
    End Sub
#End Region

#Region "Informe cifrados"

    ''' <summary>
    ''' Encryption filters follow the same enable-and-clear rule and feed
    ''' getEncryptionReportDataTable through their Text values.
    ''' </summary>
    Private Sub CifradosCbUsuario_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CifradosCbUsuario.CheckedChanged
        Me.cifradosTbUsuario.Enabled = Me.CifradosCbUsuario.Checked
        If (Me.CifradosCbUsuario.Checked = False) Then
            Me.cifradosTbUsuario.Text = ""
        End If
    End Sub

    Private Sub CifradosCbFichero_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CifradosCbFichero.CheckedChanged
        Me.cifradosTbFichero.Enabled = Me.CifradosCbFichero.Checked
        If (Me.CifradosCbFichero.Checked = False) Then
            Me.cifradosTbFichero.Text = ""
        End If
    End Sub

    Private Sub CifradosCbEquipo_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CifradosCbEquipo.CheckedChanged
        Me.cifradosTbEquipo.Enabled = Me.CifradosCbEquipo.Checked
        If (Me.CifradosCbEquipo.Checked = False) Then
            Me.cifradosTbEquipo.Text = ""
        End If
    End Sub
#End Region

#Region "Ordenar por columnas"

    'Por columnas
    Private Sub lvAplicaciones_ColumnClick(sender As System.Object, e As System.Windows.Forms.ColumnClickEventArgs) Handles lvAplicaciones.ColumnClick
        ' With no rows there is nothing to reorder, so the handler returns before any query is
        ' built and sortAscending is left as it was.
        If applicationReportRows.Count = 0 Then
            Return
        End If
        Dim aplicacionesOrdenadas As IEnumerable(Of applicationReportRow) = Nothing
        ' The clicked column index picks the sort key: columns 0 to 5 map to Usuario, Proceso,
        ' Equipo, Permitido, FecIni and FecFin, in that order.
        Select Case e.Column
            Case 0
                ' sortAscending is read here and flipped only at the end, so one flag drives the
                ' direction across all four lists. Example: the flag is True and the user clicks
                ' column 1, so rows sort by Proceso from A to Z and the flag becomes False. A next
                ' click on any column of any list then sorts descending.
                If sortAscending Then
                    aplicacionesOrdenadas = From applicationReportRow In applicationReportRows Order By applicationReportRow.Usuario
                Else
                    aplicacionesOrdenadas = From applicationReportRow In applicationReportRows Order By applicationReportRow.Usuario Descending
                End If
            Case 1
                If sortAscending Then
                    aplicacionesOrdenadas = From applicationReportRow In applicationReportRows Order By applicationReportRow.Proceso
                Else
                    aplicacionesOrdenadas = From applicationReportRow In applicationReportRows Order By applicationReportRow.Proceso Descending
                End If
            Case 2
                If sortAscending Then
                    aplicacionesOrdenadas = From applicationReportRow In applicationReportRows Order By applicationReportRow.Equipo
                Else
                    aplicacionesOrdenadas = From applicationReportRow In applicationReportRows Order By applicationReportRow.Equipo Descending
                End If
            Case 3
                If sortAscending Then
                    aplicacionesOrdenadas = From applicationReportRow In applicationReportRows Order By applicationReportRow.Permitido
                Else
                    aplicacionesOrdenadas = From applicationReportRow In applicationReportRows Order By applicationReportRow.Permitido Descending
                End If
            Case 4
                If sortAscending Then
                    aplicacionesOrdenadas = From applicationReportRow In applicationReportRows Order By applicationReportRow.FecIni
                Else
                    aplicacionesOrdenadas = From applicationReportRow In applicationReportRows Order By applicationReportRow.FecIni Descending
                End If
            Case 5
                If sortAscending Then
                    aplicacionesOrdenadas = From applicationReportRow In applicationReportRows Order By applicationReportRow.FecFin
                Else
                    aplicacionesOrdenadas = From applicationReportRow In applicationReportRows Order By applicationReportRow.FecFin Descending
                End If
        End Select

        ' ToList runs the deferred LINQ query and replaces the field with a new sorted list. The
        ' control is refreshed only after that, so it repaints with the reordered rows.
        applicationReportRows = aplicacionesOrdenadas.ToList
        Me.lvAplicaciones.Refresh()

        ' cambiar el estado de secuencia
        sortAscending = Not sortAscending
    End Sub

    ''' <summary>
    ''' File-access rows use the same scheme. Columns 0 to 6 are Usuario, Equipo, EquipoAccedido,
    ''' ProgramaUsado, TipoAcceso, NombreFichero and FechaAcceso.
    ''' </summary>
    Private Sub lvFicheros_ColumnClick(sender As System.Object, e As System.Windows.Forms.ColumnClickEventArgs) Handles lvFicheros.ColumnClick
        If fileReportRows.Count = 0 Then
            Return
        End If
        Dim ficherosOrdenados As IEnumerable(Of fileReportRow) = Nothing
        Select Case e.Column
            Case 0
                If sortAscending Then
                    ficherosOrdenados = From fileReportRow In fileReportRows Order By fileReportRow.Usuario
                Else
                    ficherosOrdenados = From fileReportRow In fileReportRows Order By fileReportRow.Usuario Descending
                End If
            Case 1
                If sortAscending Then
                    ficherosOrdenados = From fileReportRow In fileReportRows Order By fileReportRow.Equipo
                Else
                    ficherosOrdenados = From fileReportRow In fileReportRows Order By fileReportRow.Equipo Descending
                End If
            Case 2
                If sortAscending Then
                    ficherosOrdenados = From fileReportRow In fileReportRows Order By fileReportRow.EquipoAccedido
                Else
                    ficherosOrdenados = From fileReportRow In fileReportRows Order By fileReportRow.EquipoAccedido Descending
                End If
            Case 3
                If sortAscending Then
                    ficherosOrdenados = From fileReportRow In fileReportRows Order By fileReportRow.ProgramaUsado
                Else
                    ficherosOrdenados = From fileReportRow In fileReportRows Order By fileReportRow.ProgramaUsado Descending
                End If
            Case 4
                If sortAscending Then
                    ficherosOrdenados = From fileReportRow In fileReportRows Order By fileReportRow.TipoAcceso
                Else
                    ficherosOrdenados = From fileReportRow In fileReportRows Order By fileReportRow.TipoAcceso Descending
                End If
            Case 5
                If sortAscending Then
                    ficherosOrdenados = From fileReportRow In fileReportRows Order By fileReportRow.NombreFichero
                Else
                    ficherosOrdenados = From fileReportRow In fileReportRows Order By fileReportRow.NombreFichero Descending
                End If
            Case 6
                If sortAscending Then
                    ficherosOrdenados = From fileReportRow In fileReportRows Order By fileReportRow.FechaAcceso
                Else
                    ficherosOrdenados = From fileReportRow In fileReportRows Order By fileReportRow.FechaAcceso Descending
                End If
        End Select

        ' The field is replaced before the refresh, so the repaint uses the new order.
        fileReportRows = ficherosOrdenados.ToList
        Me.lvFicheros.Refresh()

        ' cambiar el estado de secuencia
        sortAscending = Not sortAscending
    End Sub

    ''' <summary>
    ''' Internet rows are urlStruct values sorted on their underscore fields. Columns 0 to 6 are
    ''' _usuario, _equipo, _url, _host, _referer, _ip and _hora.
    ''' </summary>
    Private Sub lvInternet_ColumnClick(sender As System.Object, e As System.Windows.Forms.ColumnClickEventArgs) Handles lvInternet.ColumnClick
        If internetReportRows.Count = 0 Then
            Return
        End If
        Dim internetOrdenado As IEnumerable(Of urlStruct) = Nothing
        Select Case e.Column
            Case 0
                If sortAscending Then
                    internetOrdenado = From urlStruct In internetReportRows Order By urlStruct._usuario
                Else
                    internetOrdenado = From urlStruct In internetReportRows Order By urlStruct._usuario Descending
                End If
            Case 1
                If sortAscending Then
                    internetOrdenado = From urlStruct In internetReportRows Order By urlStruct._equipo
                Else
                    internetOrdenado = From urlStruct In internetReportRows Order By urlStruct._equipo Descending
                End If
            Case 2
                If sortAscending Then
                    internetOrdenado = From urlStruct In internetReportRows Order By urlStruct._url
                Else
                    internetOrdenado = From urlStruct In internetReportRows Order By urlStruct._url Descending
                End If
            Case 3
                If sortAscending Then
                    internetOrdenado = From urlStruct In internetReportRows Order By urlStruct._host
                Else
                    internetOrdenado = From urlStruct In internetReportRows Order By urlStruct._host Descending
                End If
            Case 4
                If sortAscending Then
                    internetOrdenado = From urlStruct In internetReportRows Order By urlStruct._referer
                Else
                    internetOrdenado = From urlStruct In internetReportRows Order By urlStruct._referer Descending
                End If
            Case 5
                If sortAscending Then
                    internetOrdenado = From urlStruct In internetReportRows Order By urlStruct._ip
                Else
                    internetOrdenado = From urlStruct In internetReportRows Order By urlStruct._ip Descending
                End If
            Case 6
                If sortAscending Then
                    internetOrdenado = From urlStruct In internetReportRows Order By urlStruct._hora
                Else
                    internetOrdenado = From urlStruct In internetReportRows Order By urlStruct._hora Descending
                End If
        End Select

        ' As in the other handlers, the field gets a new list before the control is refreshed and
        ' the shared flag is flipped.
        internetReportRows = internetOrdenado.ToList
        Me.lvInternet.Refresh()

        ' cambiar el estado de secuencia
        sortAscending = Not sortAscending
    End Sub

    ''' <summary>
    ''' Encryption rows have four sortable columns: 0 Usuario, 1 Fichero, 2 Equipo and 3 FecIni.
    ''' </summary>
    Private Sub lvCifrados_ColumnClick(sender As System.Object, e As System.Windows.Forms.ColumnClickEventArgs) Handles lvCifrados.ColumnClick
        If encryptionReportRows.Count = 0 Then
            Return
        End If
        Dim encryptionOrdenado As IEnumerable(Of encryptionReportRow) = Nothing
        Select Case e.Column
            Case 0
                If sortAscending Then
                    encryptionOrdenado = From encryptionReportRow In encryptionReportRows Order By encryptionReportRow.Usuario
                Else
                    encryptionOrdenado = From encryptionReportRow In encryptionReportRows Order By encryptionReportRow.Usuario Descending
                End If
            Case 1
                If sortAscending Then
                    encryptionOrdenado = From encryptionReportRow In encryptionReportRows Order By encryptionReportRow.Fichero
                Else
                    encryptionOrdenado = From encryptionReportRow In encryptionReportRows Order By encryptionReportRow.Fichero Descending
                End If
            Case 2
                If sortAscending Then
                    encryptionOrdenado = From encryptionReportRow In encryptionReportRows Order By encryptionReportRow.Equipo
                Else
                    encryptionOrdenado = From encryptionReportRow In encryptionReportRows Order By encryptionReportRow.Equipo Descending
                End If
            Case 3
                If sortAscending Then
                    encryptionOrdenado = From encryptionReportRow In encryptionReportRows Order By encryptionReportRow.FecIni
                Else
                    encryptionOrdenado = From encryptionReportRow In encryptionReportRows Order By encryptionReportRow.FecIni Descending
                End If
        End Select

        ' Materialising the query replaces encryptionReportRows, so later clicks sort this new
        ' order again.
        encryptionReportRows = encryptionOrdenado.ToList
        Me.lvCifrados.Refresh()

        ' cambiar el estado de secuencia
        sortAscending = Not sortAscending
    End Sub
#End Region

#Region "Exportar a excel"

#Region "aplicaciones"
    ''' <summary>
    ''' Exports the application report. It reads its own controls (DateTimePicker1, DateTimePicker2,
    ''' aplicacionesCbFecha and the txtInf boxes), not the ficheros filters above.
    ''' </summary>
    Private Sub aplicacionesExportarExcel_Click(sender As System.Object, e As System.EventArgs) Handles aplicacionesExportarExcel.Click
        Try
            ' Rebuilding each DateTime from year, month and day drops the time of day. Example: a
            ' picker showing 14:35 on the 3rd gives midnight of the 3rd for both bounds.
            Dim desde As DateTime = New DateTime(Me.DateTimePicker1.Value.Year, Me.DateTimePicker1.Value.Month, Me.DateTimePicker1.Value.Day)
            Dim hasta As DateTime = New DateTime(Me.DateTimePicker2.Value.Year, Me.DateTimePicker2.Value.Month, Me.DateTimePicker2.Value.Day)
            If aplicacionesCbFecha.Checked = False Then
                ' Nothing assigned to a DateTime is DateTime.MinValue. That value is what brain
                ' receives for both bounds when the date filter is unchecked.
                desde = Nothing
                hasta = Nothing
            End If

            ' cargar los datos en un datatable, llamando a la función auxiliar 
            Dim dsTabla As DataTable = brain.getApplicationReportDataTable(txtInfUsuario.Text, txtInfProceso.Text, txtInfEquipo.Text, desde, hasta)

            ' crear un cuadro de diálogo para guardar
            Dim dialogo As SaveFileDialog = New SaveFileDialog
            ' The dialog opens on the desktop with a suggested name and offers only the .xls
            ' filter. WriteXml below still writes the DataTable as XML whatever the extension is.
            dialogo.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
            dialogo.FileName = "informe aplicaciones.xls"
            dialogo.Filter = "Archivo de excel (*.xls)|*.xls"
            If (dialogo.ShowDialog = Windows.Forms.DialogResult.OK) Then
                ' The chosen path is stored before writing because didAccept opens rutaInforme
                ' later. Every export overwrites it, so the alert opens whichever report was saved
                ' last.
                rutaInforme = dialogo.FileName
                If (dialogo.FileName <> "") Then
                    ' The table name becomes the element name around each row in the written XML.
                    ' All four exports use "Accesos".
                    dsTabla.TableName = "Accesos"
                    dsTabla.WriteXml(dialogo.FileName)
                End If

                ' mostrar un cuadro de diálogo para abrir el archivo al primer guardado, si no el usuario puede abrirlo luego
                If (File.Exists(dialogo.FileName) = True) Then
                    ' alertInformeAplicaciones is shared by all four exports. Setting delegateObj
                    ' to this form sends the alert's accept and cancel callbacks to didAccept and
                    ' didCancel. Show is modeless, so this handler finishes while the alert stays
                    ' open.
                    alertInformeAplicaciones = New alertViewForm("Informe generado", "Se ha generado el informe correctamente. ¿Desea abrirlo ahora?", "No abrir", "Abrir ahora", New String() {})
                    alertInformeAplicaciones.delegateObj = Me
                    alertInformeAplicaciones.Show()
                End If
            End If
        Catch ex As Exception
            ' Any exception from the query, the dialog or the file write ends up here. The
            ' exception is discarded and only this generic message is shown.
            MessageBox.Show("Se ha producido un error al generar el informe. Inténtelo con otros filtros.")
        End Try
    End Sub
#End Region

#Region "ficheros"
    ''' <summary>
    ''' Same flow as the application export but with the file-access filters. ficherosTbFichero is
    ''' passed first although it has no checkbox handler in this region.
    ''' </summary>
    Private Sub ficherosExportarExcel_Click(sender As System.Object, e As System.EventArgs) Handles ficherosExportarExcel.Click
        Try
            ' The time of day is dropped as in the application export, so both bounds are whole
            ' days.
            Dim desde As DateTime = New DateTime(ficherosDtDesde.Value.Year, ficherosDtDesde.Value.Month, ficherosDtDesde.Value.Day)
            Dim hasta As DateTime = New DateTime(ficherosDtHasta.Value.Year, ficherosDtHasta.Value.Month, ficherosDtHasta.Value.Day)
            If ficherosCbFecha.Checked = False Then
                desde = Nothing
                hasta = Nothing
            End If

            ' cargar los datos en un datatable, llamando a la función auxiliar 
            Dim dsTabla As DataTable = brain.getFileReportDataTable(ficherosTbFichero.Text, desde, hasta, ficherosTbTipo.Text, ficherosTbEquipo.Text, ficherosTbEquipoAccedido.Text, ficherosTbProgramaUsado.Text, ficherosTbUsuario.Text)

            ' crear un cuadro de diálogo para guardar
            Dim dialogo As SaveFileDialog = New SaveFileDialog
            dialogo.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
            dialogo.FileName = "informe accesos ficheros.xls"
            dialogo.Filter = "Archivo de excel (*.xls)|*.xls"
            If (dialogo.ShowDialog = Windows.Forms.DialogResult.OK) Then
                rutaInforme = dialogo.FileName
                ' An empty file name returns at once, so neither the existence check nor the
                ' prompt runs.
                If (dialogo.FileName <> "") Then
                    dsTabla.TableName = "Accesos"
                    dsTabla.WriteXml(dialogo.FileName)
                Else
                    Return
                End If

                ' mostrar un cuadro de diálogo para abrir el archivo al primer guardado, si no el usuario puede abrirlo luego
                If (File.Exists(dialogo.FileName) = True) Then
                    alertInformeAplicaciones = New alertViewForm("Informe generado", "Se ha generado el informe correctamente. ¿Desea abrirlo ahora?", "No abrir", "Abrir ahora", New String() {})
                    alertInformeAplicaciones.delegateObj = Me
                    alertInformeAplicaciones.Show()
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("Se ha producido un error al generar el informe. Inténtelo con otros filtros.")
        End Try
    End Sub
#End Region

#Region "internet"
    ''' <summary>
    ''' Same flow for the internet report, with one extra step that rewrites the file after it is
    ''' saved. The seventh argument to getInternetReportDataTable is always an empty string here.
    ''' </summary>
    Private Sub internetExportarExcel_Click(sender As System.Object, e As System.EventArgs) Handles internetExportarExcel.Click
        Try
            ' Date bounds are truncated to midnight and become DateTime.MinValue when
            ' internetCbFecha is unchecked.
            Dim desde As DateTime = New DateTime(internetDtDesde.Value.Year, internetDtDesde.Value.Month, internetDtDesde.Value.Day)
            Dim hasta As DateTime = New DateTime(internetDtHasta.Value.Year, internetDtHasta.Value.Month, internetDtHasta.Value.Day)
            If internetCbFecha.Checked = False Then
                desde = Nothing
                hasta = Nothing
            End If

            ' cargar los datos en un datatable, llamando a la función auxiliar 
            Dim dsTabla As DataTable = brain.getInternetReportDataTable(internetTbPagina.Text, internetTbHost.Text, internetTbReferer.Text, internetTbIp.Text, internetTbUsuario.Text, internetTbEquipo.Text, "", desde, hasta)

            ' crear un cuadro de diálogo para guardar
            Dim dialogo As SaveFileDialog = New SaveFileDialog
            dialogo.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
            dialogo.FileName = "informe accesos internet.xls"
            dialogo.Filter = "Archivo de excel (*.xls)|*.xls"
            If (dialogo.ShowDialog = Windows.Forms.DialogResult.OK) Then
                rutaInforme = dialogo.FileName
                ' An empty file name returns early, before the read-back step below, which would
                ' otherwise try to read a file that was never written.
                If (dialogo.FileName <> "") Then
                    dsTabla.TableName = "Accesos"
                    dsTabla.WriteXml(dialogo.FileName)
                Else
                    Return
                End If

                ' hay que borrar los caracteres que no pueden leerse como código html / xml de la descripcion de las URLs
                Const RegexPattern3 As String = "&#.{2,3}"
                ' The whole saved file is read back into memory, and the pattern is applied to all
                ' of it, not only to the URL fields.
                Dim miTexto3 As String = File.ReadAllText(dialogo.FileName)
                ' This removes "&#" plus the next two or three characters of any kind, greedily.
                ' "&#233;" becomes ";", and "&#38;" disappears completely.
                miTexto3 = Regex.Replace(miTexto3, RegexPattern3, "")
                ' This overwrites the XML just written by WriteXml, so the saved report is the
                ' filtered text and not the raw serialization.
                File.WriteAllText(dialogo.FileName, miTexto3)

                ' mostrar un cuadro de diálogo para abrir el archivo al primer guardado, si no el usuario puede abrirlo luego
                If (File.Exists(dialogo.FileName) = True) Then
                    alertInformeAplicaciones = New alertViewForm("Informe generado", "Se ha generado el informe correctamente. ¿Desea abrirlo ahora?", "No abrir", "Abrir ahora", New String() {})
                    alertInformeAplicaciones.delegateObj = Me
                    alertInformeAplicaciones.Show()
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("Se ha producido un error al generar el informe. Inténtelo con otros filtros.")
        End Try
    End Sub
#End Region

#Region "cifrados"
    ''' <summary>
    ''' Encryption export, following the application flow. An empty file name does not return here;
    ''' the File.Exists check alone decides whether the prompt appears.
    ''' </summary>
    Private Sub cifradosExportarExcel_Click(sender As System.Object, e As System.EventArgs) Handles cifradosExportarExcel.Click
        Try
            ' Whole-day bounds again; with CifradosCbFecha unchecked both become DateTime.MinValue
            ' before reaching getEncryptionReportDataTable.
            Dim desde As DateTime = New DateTime(cifradosDtDesde.Value.Year, cifradosDtDesde.Value.Month, cifradosDtDesde.Value.Day)
            Dim hasta As DateTime = New DateTime(cifradosDtHasta.Value.Year, cifradosDtHasta.Value.Month, cifradosDtHasta.Value.Day)
            If CifradosCbFecha.Checked = False Then
                desde = Nothing
                hasta = Nothing
            End If

            ' cargar los datos en un datatable, llamando a la función auxiliar 
            Dim dsTabla As DataTable = brain.getEncryptionReportDataTable(cifradosTbUsuario.Text, cifradosTbFichero.Text, cifradosTbEquipo.Text, desde, hasta)

            ' crear un cuadro de diálogo para guardar
            Dim dialogo As SaveFileDialog = New SaveFileDialog
            dialogo.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
            dialogo.FileName = "informe cifrados.xls"
            dialogo.Filter = "Archivo de excel (*.xls)|*.xls"
            If (dialogo.ShowDialog = Windows.Forms.DialogResult.OK) Then
                rutaInforme = dialogo.FileName
                If (dialogo.FileName <> "") Then
                    ' The XML row element is "Accesos" here too, the same name the other three
                    ' reports use.
                    dsTabla.TableName = "Accesos"
                    dsTabla.WriteXml(dialogo.FileName)
                End If

                ' mostrar un cuadro de diálogo para abrir el archivo al primer guardado, si no el usuario puede abrirlo luego
                If (File.Exists(dialogo.FileName) = True) Then
                    alertInformeAplicaciones = New alertViewForm("Informe generado", "Se ha generado el informe correctamente. ¿Desea abrirlo ahora?", "No abrir", "Abrir ahora", New String() {})
                    alertInformeAplicaciones.delegateObj = Me
                    alertInformeAplicaciones.Show()
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("Se ha producido un error al generar el informe. Inténtelo con otros filtros.")
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Called by the shared alert through its delegate. Process.Start with a file path opens it
    ''' with the program associated with its extension, and the alert that raised the callback is
    ''' closed afterwards. The textBoxes list is not used.
    ''' </summary>
    Public Sub didAccept(textBoxes As System.Collections.Generic.List(Of System.Windows.Forms.TextBox), sender As alertViewForm) Implements alertViewForm.alertViewFormDelegate.didAccept
        Process.Start(rutaInforme)
        sender.Close()
    End Sub

    ''' <summary>
    ''' Only closes the alert. rutaInforme keeps the last saved path until the next export replaces
    ''' it.
    ''' </summary>
    Public Sub didCancel(sender As alertViewForm) Implements alertViewForm.alertViewFormDelegate.didCancel
        sender.Close()
    End Sub
#End Region


    ''' <summary>
    ''' TabPage5 is taken out of TabControl1 when the form loads, so its tab never appears although
    ''' the page object still exists.
    ''' </summary>
    Private Sub oldInformes_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Me.TabControl1.TabPages.Remove(Me.TabPage5)
    End Sub

    ''' <summary>
    ''' Every close of this form, however it is triggered, resets the shared oldConnectionString
    ''' setting to an empty string.
    ''' </summary>
    Private Sub oldInformes_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        solvirioSettings.localSettings.oldConnectionString = ""
    End Sub

End Class
