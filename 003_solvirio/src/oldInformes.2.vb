' Part of a Windows form that runs four filtered reports (applications, encrypted files, file
' accesses and web visits) and shows them in virtual-mode list views. Each query button's handler
' reads its filter boxes and date pickers, asks brain for the rows, and stores them in the
' matching report list. It then sets the list view's VirtualListSize, so the control pulls each
' visible row through its RetrieveVirtualItem handler. That handler decrypts the row's fields on
' first display and masks rows whose computer or user is in the ignored list. The filter
' checkboxes enable their inputs, and several also clear them.
Imports System.Globalization
Imports DAL
Imports solvirioSettings
Imports fenviRia
Imports System.DirectoryServices.AccountManagement

Partial Public Class oldInformes
    Inherits System.Windows.Forms.Form
    Implements alertViewForm.alertViewFormDelegate

    ''' <summary>
    ''' Every report query, the licence mode checked by the row handlers and the ignored list come
    ''' from this one instance, created with the form.
    ''' </summary>
    Public Property brain As oldInformesBrain = New oldInformesBrain

#Region "Properties"

    ''' <summary>
    ''' Each of these four lists is replaced whole by its query handler, and read by index from the
    ''' matching RetrieveVirtualItem handler; the view's VirtualListSize is set to the list's Count
    ''' so indexes stay in range.
    ''' </summary>
    Public Property applicationReportRows As List(Of applicationReportRow)
    Public Property encryptionReportRows As List(Of encryptionReportRow)
    Public Property fileReportRows As List(Of fileReportRow)
    Public Property internetReportRows As List(Of urlStruct)

    Public Property sortAscending As Boolean

    Public Property rutaInforme As String

    ''' <summary>
    ''' Loaded lazily from brain on the first read and then kept, so later reads reuse it; assigning
    ''' it also writes the same list to remoteSettings.listOfIgnoredComputers.
    ''' </summary>
    Private Property listOfIgnored As List(Of String)
        Get
            If _listOfIgnored Is Nothing Then
                _listOfIgnored = brain.getListOfIgnoredPCsOrUsers
            End If
            Return _listOfIgnored
        End Get
        Set(value As List(Of String))
            remoteSettings.listOfIgnoredComputers = value
            _listOfIgnored = value
        End Set
    End Property

#End Region

#Region "vertual mode support"

    Private Sub lvAplicaciones_RetrieveVirtualItem(ByVal sender As Object, ByVal e As System.Windows.Forms.RetrieveVirtualItemEventArgs) _
    Handles lvAplicaciones.RetrieveVirtualItem
        Try
            ' The same myCache and firstItem pair is consulted by all four list views; an index
            ' falling inside the cached window is served from it without building a new item.
            If myCache IsNot Nothing AndAlso e.ItemIndex >= firstItem AndAlso e.ItemIndex < firstItem + myCache.Length Then
                e.Item = myCache(e.ItemIndex - firstItem)
            Else

                Dim row = applicationReportRows.Item(e.ItemIndex)

                ' Equipo acts as the marker for the whole row: decrypted values are written back
                ' into the stored row, so once the prefix is gone later requests for this index
                ' skip decryption and the licence check.
                If row.Equipo.StartsWith("encrypted_") Then
                    row.Equipo = Encriptar.DecryptText(row.Equipo.Replace("encrypted_", ""))
                    row.Usuario = Encriptar.DecryptText(row.Usuario.Replace("encrypted_", ""))
                    row.Proceso = Encriptar.DecryptText(row.Proceso.Replace("encrypted_", ""))

                    ' In per-computer licensing the computer name is matched against the ignored
                    ' list, otherwise the user name is; a match replaces only the process text,
                    ' and the replacement stays in the stored row.
                    If brain.lic.isPerComputer = True Then
                        If listOfIgnored.Contains(row.Equipo) Then
                            row.Proceso = "-Equipo no licenciado-"
                        End If
                    Else
                        If listOfIgnored.Contains(row.Usuario) Then
                            row.Proceso = "-Usuario no licenciado-"
                        End If
                    End If
                End If

                'agregamos la línea
                Dim lV1 As New ListViewItem
                lV1.Text = row.Usuario

                lV1.SubItems.Add(row.Proceso)
                lV1.SubItems.Add(row.Equipo)
                lV1.SubItems.Add(row.Permitido)
                lV1.SubItems.Add(row.FecIni)
                lV1.SubItems.Add(row.FecFin)
                e.Item = lV1
            End If
        Catch ex As Exception
            ' Any failure, such as a decrypt error or an index past the list's end, becomes a
            ' one-column row holding the exception message, so the view always receives an item
            ' for the index it asked for.
            e.Item = New ListViewItem(ex.Message)
        End Try
    End Sub

    Private Sub lvCifrados_RetrieveVirtualItem(ByVal sender As Object, ByVal e As System.Windows.Forms.RetrieveVirtualItemEventArgs) _
    Handles lvCifrados.RetrieveVirtualItem
        Try
            If myCache IsNot Nothing AndAlso e.ItemIndex >= firstItem AndAlso e.ItemIndex < firstItem + myCache.Length Then
                e.Item = myCache(e.ItemIndex - firstItem)
            Else

                Dim row = encryptionReportRows.Item(e.ItemIndex)

                ' Same scheme as the applications view: Equipo marks an encrypted row, and only
                ' Equipo, Usuario and Fichero are decrypted; a match in the ignored list replaces
                ' just the file name.
                If row.Equipo.StartsWith("encrypted_") Then
                    row.Equipo = Encriptar.DecryptText(row.Equipo.Replace("encrypted_", ""))
                    row.Usuario = Encriptar.DecryptText(row.Usuario.Replace("encrypted_", ""))
                    row.Fichero = Encriptar.DecryptText(row.Fichero.Replace("encrypted_", ""))

                    If brain.lic.isPerComputer = True Then
                        If listOfIgnored.Contains(row.Equipo) Then
                            row.Fichero = "-Equipo no licenciado-"
                        End If
                    Else
                        If listOfIgnored.Contains(row.Usuario) Then
                            row.Fichero = "-Usuario no licenciado-"
                        End If
                    End If
                End If

                'agregamos la línea
                Dim lV1 As New ListViewItem
                lV1.Text = row.Usuario

                lV1.SubItems.Add(row.Fichero)
                lV1.SubItems.Add(row.Equipo)
                lV1.SubItems.Add(row.FecIni)
                e.Item = lV1
            End If
        Catch ex As Exception
            e.Item = New ListViewItem(ex.Message)
        End Try
    End Sub

    Private Sub lvFicheros_RetrieveVirtualItem(ByVal sender As Object, ByVal e As System.Windows.Forms.RetrieveVirtualItemEventArgs) _
    Handles lvFicheros.RetrieveVirtualItem
        Try
            If myCache IsNot Nothing AndAlso e.ItemIndex >= firstItem AndAlso e.ItemIndex < firstItem + myCache.Length Then
                e.Item = myCache(e.ItemIndex - firstItem)
            Else

                Dim row = fileReportRows.Item(e.ItemIndex)

                ' Here the file name is the marker, and five fields are decrypted together;
                ' TipoAcceso and FechaAcceso are shown as stored.
                If row.NombreFichero.StartsWith("encrypted_") Then
                    row.NombreFichero = Encriptar.DecryptText(row.NombreFichero.Replace("encrypted_", ""))
                    row.Equipo = Encriptar.DecryptText(row.Equipo.Replace("encrypted_", ""))
                    row.EquipoAccedido = Encriptar.DecryptText(row.EquipoAccedido.Replace("encrypted_", ""))
                    row.Usuario = Encriptar.DecryptText(row.Usuario.Replace("encrypted_", ""))
                    row.ProgramaUsado = Encriptar.DecryptText(row.ProgramaUsado.Replace("encrypted_", ""))

                    ' A match in the ignored list replaces only the file name, so user, computers
                    ' and program stay visible for an unlicensed entry.
                    If brain.lic.isPerComputer = True Then
                        If listOfIgnored.Contains(row.Equipo) Then
                            row.NombreFichero = "-Equipo no licenciado-"
                        End If
                    Else
                        If listOfIgnored.Contains(row.Usuario) Then
                            row.NombreFichero = "-Usuario no licenciado-"
                        End If
                    End If
                End If

                'agregamos la línea
                Dim lV1 As New ListViewItem
                lV1.Text = row.NombreFichero

                lV1.SubItems.Add(row.TipoAcceso)
                lV1.SubItems.Add(row.Usuario)
                lV1.SubItems.Add(row.Equipo)
                lV1.SubItems.Add(row.EquipoAccedido)
                lV1.SubItems.Add(row.ProgramaUsado)
                lV1.SubItems.Add(row.FechaAcceso)
                e.Item = lV1
            End If
        Catch ex As Exception
            e.Item = New ListViewItem(ex.Message)
        End Try
    End Sub

    Private Sub lvInternet_RetrieveVirtualItem(ByVal sender As Object, ByVal e As System.Windows.Forms.RetrieveVirtualItemEventArgs) _
    Handles lvInternet.RetrieveVirtualItem
        Try
            If myCache IsNot Nothing AndAlso e.ItemIndex >= firstItem AndAlso e.ItemIndex < firstItem + myCache.Length Then
                e.Item = myCache(e.ItemIndex - firstItem)
            Else

                Dim row = internetReportRows.Item(e.ItemIndex)


                ' _url is the marker; after masking it holds the "no licenciado" text, which also
                ' lacks the prefix, so a masked row is not decrypted again either.
                If row._url.StartsWith("encrypted_") Then
                    row._equipo = Encriptar.DecryptText(row._equipo.Replace("encrypted_", ""))
                    row._host = Encriptar.DecryptText(row._host.Replace("encrypted_", ""))
                    row._ip = Encriptar.DecryptText(row._ip.Replace("encrypted_", ""))
                    row._referer = Encriptar.DecryptText(row._referer.Replace("encrypted_", ""))
                    row._url = Encriptar.DecryptText(row._url.Replace("encrypted_", ""))
                    row._usuario = Encriptar.DecryptText(row._usuario.Replace("encrypted_", ""))

                    ' All four browsing fields (host, referer, url and ip) are replaced for an
                    ' ignored computer or user, leaving only user, computer and time readable.
                    If brain.lic.isPerComputer = True Then
                        If listOfIgnored.Contains(row._equipo) Then
                            row._host = "-Equipo no licenciado-"
                            row._referer = "-Equipo no licenciado-"
                            row._url = "-Equipo no licenciado-"
                            row._ip = "-Equipo no licenciado-"
                        End If
                    Else
                        If listOfIgnored.Contains(row._usuario) Then
                            row._host = "-Usuario no licenciado-"
                            row._ip = "-Usuario no licenciado-"
                            row._referer = "-Usuario no licenciado-"
                            row._url = "-Usuario no licenciado-"
                        End If
                    End If
                End If

                'agregamos la línea
                Dim lV1 As New ListViewItem
                lV1.Text = row._url

                lV1.SubItems.Add(row._host)
                lV1.SubItems.Add(row._referer)
                lV1.SubItems.Add(row._ip)
                lV1.SubItems.Add(row._usuario)
                lV1.SubItems.Add(row._equipo)
                Dim dateD As Date

                Dim culInfo As CultureInfo = CultureInfo.InvariantCulture
                ' The quoted separators are matched literally, so _hora must have exactly
                ' four-digit year, two-digit month, day, 24-hour hour, minute and second, or
                ' ParseExact throws and the catch below shows the error in this row.
                Dim dateFormat = "yyyy'-'MM'-'dd HH':'mm':'ss"


                ' _hora is never decrypted, so it must already be plain text in this exact layout.
                dateD = Date.ParseExact(row._hora, dateFormat, culInfo)

                ' ToString without arguments formats the parsed time in the current culture, so
                ' the column's display can differ from the stored invariant text.
                lV1.SubItems.Add(dateD.ToString)
                e.Item = lV1
            End If
        Catch ex As Exception
            ' A bad _hora lands here too, so the whole row shows only the parse error message.
            e.Item = New ListViewItem(ex.Message)
        End Try
    End Sub

#End Region

#Region "consultar"

    Private Sub aplicacionesConsultar_Click(sender As System.Object, e As System.EventArgs) Handles aplicacionesConsultar.Click
        ' Only year, month and day are kept, so a picker time of 15:42 becomes 00:00 on the same
        ' day; the picked range is passed as whole-day starts.
        Dim fI = New DateTime(DateTimePicker1.Value.Year, DateTimePicker1.Value.Month, DateTimePicker1.Value.Day)
        Dim fF = New DateTime(DateTimePicker2.Value.Year, DateTimePicker2.Value.Month, DateTimePicker2.Value.Day)
        ' With the date filter off, both bounds become the default DateTime value, and that is
        ' what brain receives in place of a range.
        If aplicacionesCbFecha.Checked = False Then
            fI = Nothing
            fF = Nothing
        End If
        applicationReportRows = brain.getApplicationReport(txtInfUsuario.Text, txtInfProceso.Text, txtInfEquipo.Text, fI, fF)
        labelNumAplicaciones.Text = applicationReportRows.Count.ToString & " elementos listados"
        ' Setting the size makes the view request rows again through RetrieveVirtualItem; Refresh
        ' repaints the visible rows from the new list.
        lvAplicaciones.VirtualListSize = applicationReportRows.Count
        lvAplicaciones.Refresh()
    End Sub

    Private Sub cifradosConsultar_Click(sender As System.Object, e As System.EventArgs) Handles cifradosConsultar.Click
        Dim fI = New DateTime(cifradosDtDesde.Value.Year, cifradosDtDesde.Value.Month, cifradosDtDesde.Value.Day)
        Dim fF = New DateTime(cifradosDtHasta.Value.Year, cifradosDtHasta.Value.Month, cifradosDtHasta.Value.Day)
        If CifradosCbFecha.Checked = False Then
            fI = Nothing
            fF = Nothing
        End If
        ' The order of arguments differs from the visible boxes: user, file, computer, then the
        ' two dates, matching getEncryptionReport's parameters.
        encryptionReportRows = brain.getEncryptionReport(cifradosTbUsuario.Text, cifradosTbFichero.Text, cifradosTbEquipo.Text, fI, fF)
        labelNumEncryptions.Text = encryptionReportRows.Count.ToString() & " elementos listados"
        lvCifrados.VirtualListSize = encryptionReportRows.Count
        lvCifrados.Refresh()
    End Sub


    Private Sub ficherosConsultar_Click(sender As System.Object, e As System.EventArgs) Handles ficherosConsultar.Click
        Dim fI = New DateTime(ficherosDtDesde.Value.Year, ficherosDtDesde.Value.Month, ficherosDtDesde.Value.Day)
        Dim fF = New DateTime(ficherosDtHasta.Value.Year, ficherosDtHasta.Value.Month, ficherosDtHasta.Value.Day)
        If ficherosCbFecha.Checked = False Then
            fI = Nothing
            fF = Nothing
        End If
        ' getFileReport takes the dates second and third, between the file name and the access
        ' type, unlike the other report calls.
        fileReportRows = brain.getFileReport(ficherosTbFichero.Text, fI, fF, ficherosTbTipo.Text, ficherosTbEquipo.Text, ficherosTbEquipoAccedido.Text, ficherosTbProgramaUsado.Text, ficherosTbUsuario.Text)
        labelNumFicheros.Text = fileReportRows.Count.ToString & " elementos listados"
        lvFicheros.VirtualListSize = fileReportRows.Count
        lvFicheros.Refresh()
    End Sub

    Private Sub internetConsultar_Click(sender As System.Object, e As System.EventArgs) Handles internetConsultar.Click
        Dim fI = New DateTime(internetDtDesde.Value.Year, internetDtDesde.Value.Month, internetDtDesde.Value.Day)
        Dim fF = New DateTime(internetDtHasta.Value.Year, internetDtHasta.Value.Month, internetDtHasta.Value.Day)
        If internetCbFecha.Checked() = False Then
            fI = Nothing
            fF = Nothing
        End If
        'Aquí va a capturarse la información relativa a la búsqueda que se quiere efctuar
        internetReportRows = brain.getInternetReport(internetTbPagina.Text, internetTbHost.Text, internetTbReferer.Text, internetTbIp.Text, internetTbUsuario.Text, internetTbEquipo.Text, "", fI, fF)
        labelNumWebs.Text = internetReportRows.Count.ToString() & " elementos listados"
        lvInternet.VirtualListSize = internetReportRows.Count
        lvInternet.Refresh()
    End Sub

    Private Sub aplicacionesCbUsuario_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles aplicacionesCbUsuario.CheckedChanged
        ' Unchecking both disables the box and empties it, so the next query sends an empty user
        ' filter instead of stale text.
        txtInfUsuario.Enabled = aplicacionesCbUsuario.Checked
        If aplicacionesCbUsuario.Checked = False Then
            txtInfUsuario.Text = ""
        End If
    End Sub

    Private Sub aplicacionesCbProceso_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles aplicacionesCbProceso.CheckedChanged
        txtInfProceso.Enabled = aplicacionesCbProceso.Checked
        If aplicacionesCbProceso.Checked = False Then
            txtInfProceso.Text = ""
        End If
    End Sub

    Private Sub aplicacionesCbEquipo_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles aplicacionesCbEquipo.CheckedChanged
        txtInfEquipo.Enabled = aplicacionesCbEquipo.Checked
        If aplicacionesCbEquipo.Checked = False Then
            txtInfEquipo.Text = ""
        End If
    End Sub

    Private Sub aplicacionesCbFecha_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles aplicacionesCbFecha.CheckedChanged
        ' The pickers keep their values while disabled; aplicacionesConsultar ignores them through
        ' the checkbox state, not through Enabled.
        DateTimePicker1.Enabled = aplicacionesCbFecha.Checked
        DateTimePicker2.Enabled = aplicacionesCbFecha.Checked
    End Sub

    Private Sub ficherosCbFichero_CheckedChanged(sender As Object, e As EventArgs) Handles ficherosCbFichero.CheckedChanged
        ' As with the application filters, unchecking clears the file-name box so
        ' ficherosConsultar sends an empty file filter.
        ficherosTbFichero.Enabled = ficherosCbFichero.Checked
        If ficherosCbFichero.Checked = False Then
            ficherosTbFichero.Text = ""
        End If
    End Sub

#End Region

End Class
