Imports DAL

Partial Public Class main

#Region "Files tab"
    ' Folder rows carry their directorio in Tag; USB monitoring is a computer setting, shown as one
    ' more node without a Tag.
    Private Sub loadListOfDirectoriesTreeView()
        tvFicheros.Nodes.Clear()
        For Each d As directorio In listOfDirectories
            tvFicheros.Nodes.Add(New TreeNode(nombreCarpeta(d.nombre)) With {.Tag = d})
        Next
        If fileBrain.monitorUSBIsActive Then tvFicheros.Nodes.Add(My.Resources.defaults.main_files_USB)

        If tvFicheros.Nodes.Count > 0 Then tvFicheros.SelectedNode = tvFicheros.Nodes(tvFicheros.Nodes.Count - 1)
        btnAplicarFicheros.Visible = False
        showOrHideTutorialPanels()
    End Sub

    ' The usual folders keep their variables, so they are shown by their name.
    Private Function nombreCarpeta(ByVal ruta As String) As String
        Select Case ruta
            Case desktopPath, desktopPathXP : Return My.Resources.defaults.main_files_Desktop
            Case documentsPath, documentsPathXP : Return My.Resources.defaults.main_files_Documents
            Case downloadPath : Return My.Resources.defaults.main_files_Downloads
        End Select
        Return ruta
    End Function

    Private Sub tvFicheros_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvFicheros.AfterSelect
        _currentlySelectedDirectory = TryCast(e.Node.Tag, directorio)
        Dim esUSB As Boolean = _currentlySelectedDirectory Is Nothing

        txtNombreCarpeta.Text = e.Node.Text
        txtRutaCarpeta.Visible = Not esUSB
        linkRutaCarpeta.Visible = Not esUSB
        cbMonitorizarCarpeta.Visible = Not esUSB
        txtUnidadesUSB.Visible = esUSB
        cbBloquearUSB.Visible = esUSB
        If esUSB Then
            cbBloquearUSB.Checked = fenviRia.remoteSettings.usbBloqueado(selectedPCName)
        Else
            linkRutaCarpeta.Text = _currentlySelectedDirectory.nombre
            toolTipControl.SetToolTip(linkRutaCarpeta, My.Resources.defaults.main_files_tooltip)
            cbMonitorizarCarpeta.Checked = _currentlySelectedDirectory.monitorizado
        End If
    End Sub

    Private Sub panelSinCarpetas_VisibleChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles panelSinCarpetas.VisibleChanged
        If panelSinCarpetas.Visible Then
            Highlighter1.SetHighlightColor(ToolStrip4, DevComponents.DotNetBar.Validator.eHighlightColor.Green)
        Else
            Highlighter1.SetHighlightColor(ToolStrip4, DevComponents.DotNetBar.Validator.eHighlightColor.None)
        End If

        panelConCarpetas.Visible = Not panelSinCarpetas.Visible
        tsbEliminarCarpeta.Enabled = tvFicheros.Nodes.Count > 0
    End Sub

    Private Sub recargarCarpetas()
        listOfDirectories = Nothing
        loadListOfDirectoriesTreeView()
    End Sub

    ' The usual folders: those already in the list are left as they are.
    Private Sub añadirCarpetasHabituales(ByVal ParamArray rutas() As String)
        Dim nuevas As String() = rutas.Where(Function(r) Not listOfDirectories.Exists(Function(d) d.nombre = r)).ToArray
        If nuevas.Length > 0 AndAlso Not fileBrain.addDirectories(nuevas) Then MessageBox.Show(My.Resources.defaults.main_files_Msg2)
        recargarCarpetas()
    End Sub

    Private Sub añadirCarpeta(ByVal ruta As String)
        If listOfDirectories.Exists(Function(d) d.nombre = ruta) Then
            MessageBox.Show(My.Resources.defaults.main_files_Msg1)
        Else
            fileBrain.addDirectory(ruta)
            recargarCarpetas()
        End If
    End Sub

    Private Sub ToolStripMenuItemEscritorio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemEscritorio.Click
        añadirCarpetasHabituales(desktopPath)
    End Sub

    Private Sub ToolStripMenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem5.Click
        añadirCarpetasHabituales(documentsPath)
    End Sub

    Private Sub DescargasToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DescargasToolStripMenuItem.Click
        añadirCarpetasHabituales(downloadPath)
    End Sub

    Private Sub UnidadesUSBToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UnidadesUSBToolStripMenuItem.Click
        fileBrain.addMonitorUSB()
        recargarCarpetas()
    End Sub

    Private Sub TodasLasAnterioresToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TodasLasAnterioresToolStripMenuItem.Click
        fileBrain.addMonitorUSB()
        añadirCarpetasHabituales(desktopPath, documentsPath, downloadPath)
    End Sub

    Private Sub tsmiBuscarCarpeta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiBuscarCarpeta.Click
        Dim fbd As New FolderBrowserDialog
        If fbd.ShowDialog() = DialogResult.OK Then añadirCarpeta(fbd.SelectedPath)
    End Sub

    Private Sub EscribirManualmenteLaRutaDeLaCarpetaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EscribirManualmenteLaRutaDeLaCarpetaToolStripMenuItem.Click
        _alertViewAñadirCarpeta = New alertViewForm(My.Resources.defaults.main_files_alertViewAñadirCarpeta1, My.Resources.defaults.main_files_alertViewAñadirCarpeta2, My.Resources.defaults.main_files_alertViewAñadirCarpeta3, My.Resources.defaults.main_files_alertViewAñadirCarpeta4, New String() {My.Resources.defaults.main_files_alertViewAñadirCarpeta5})
        _alertViewAñadirCarpeta.delegateObj = Me
        _alertViewAñadirCarpeta.ShowDialog()
    End Sub

    Private Sub tsbEliminarCarpeta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbEliminarCarpeta.Click
        If tvFicheros.SelectedNode Is Nothing Then Exit Sub
        If _currentlySelectedDirectory Is Nothing Then
            _alertViewEliminarUSB = New alertViewForm(My.Resources.defaults.main_files_alertViewEliminarUSB, My.Resources.defaults.main_files_alertViewEliminarUSB2, My.Resources.defaults.main_files_alertViewEliminarUSB3, My.Resources.defaults.main_files_alertViewEliminarUSB4, New String() {})
            _alertViewEliminarUSB.delegateObj = Me
            _alertViewEliminarUSB.ShowDialog()
        Else
            _alertViewEliminarCarpeta = New alertViewForm(My.Resources.defaults.main_files_alertViewEliminarCarpeta, My.Resources.defaults.main_files_alertViewEliminarCarpeta2 & " " & tvFicheros.SelectedNode.Text & " " & My.Resources.defaults.main_files_alertViewEliminarCarpeta3, My.Resources.defaults.main_files_alertViewEliminarCarpeta4, My.Resources.defaults.main_files_alertViewEliminarCarpeta5, New String() {})
            _alertViewEliminarCarpeta.delegateObj = Me
            _alertViewEliminarCarpeta.ShowDialog()
        End If
    End Sub

    ' Apply shows while the check boxes differ from what is stored for the selected node.
    Private Sub cbMonitorizarCarpeta_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbMonitorizarCarpeta.CheckedChanged, cbBloquearUSB.CheckedChanged
        If _currentlySelectedDirectory Is Nothing Then
            btnAplicarFicheros.Visible = cbBloquearUSB.Checked <> fenviRia.remoteSettings.usbBloqueado(selectedPCName)
        Else
            btnAplicarFicheros.Visible = cbMonitorizarCarpeta.Checked <> _currentlySelectedDirectory.monitorizado
        End If
    End Sub

    Private Sub btnAplicarFicheros_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAplicarFicheros.Click
        If _currentlySelectedDirectory Is Nothing Then
            fileBrain.configureUSBLock(cbBloquearUSB.Checked)
        Else
            _currentlySelectedDirectory.monitorizado = cbMonitorizarCarpeta.Checked
            fileBrain.updateDirectory(_currentlySelectedDirectory)
        End If
        btnAplicarFicheros.Visible = False
    End Sub

    Private Sub linkRutaCarpeta_LinkClicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles linkRutaCarpeta.LinkClicked, CopiarRutaEnElPortapapelesToolStripMenuItem.Click
        Clipboard.SetText(linkRutaCarpeta.Text)
    End Sub

    Private Sub linkEstablecerFiltros_LinkClicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles linkEstablecerFiltros.LinkClicked, txtFiltrosTip.LinkClicked
        Dim formFiltros As New filtros(selectedPCName)
        formFiltros.ShowDialog()
    End Sub

    Private Sub linkAplicacionesIgnoradas_LinkClicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles linkAplicacionesIgnoradas.LinkClicked
        Dim formIgnoradas As New aplicacionesIgnoradas(selectedPCName)
        formIgnoradas.ShowDialog()
    End Sub
#End Region

#Region "Internet tab"
    Private Sub loadListOfForbiddenURLs()
        lvWebsRestringidas.Items.Clear()
        For Each url As String In listOfForbiddenURLs
            lvWebsRestringidas.Items.Add(url)
        Next
    End Sub

    Private Sub loadInternetTab()
        cbMonitorizarInternet.Checked = fenviRia.remoteSettings.monitorInternet(selectedPCName)
        cbImpedirWebs.Checked = fenviRia.remoteSettings.forbidAccessToSomeInternetWebsites(selectedPCName)
        btnAplicarInternet.Visible = False
    End Sub

    Private Sub cbMonitorizarInternet_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbMonitorizarInternet.CheckedChanged, cbImpedirWebs.CheckedChanged
        btnAplicarInternet.Visible = cbMonitorizarInternet.Checked <> fenviRia.remoteSettings.monitorInternet(selectedPCName) OrElse cbImpedirWebs.Checked <> fenviRia.remoteSettings.forbidAccessToSomeInternetWebsites(selectedPCName)
    End Sub

    Private Sub btnAplicarInternet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAplicarInternet.Click
        internetBrain.setMonitorInternet(cbMonitorizarInternet.Checked)
        internetBrain.setForbidInternet(cbImpedirWebs.Checked)
        internetBrain.setNeedsRestartService()
        btnAplicarInternet.Visible = False
    End Sub

    Private Sub tsbAñadirPaginaRestringida_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbAñadirPaginaRestringida.Click
        _alertAñadirWeb = New alertViewForm(My.Resources.defaults.main_web_alertAñadirWeb, My.Resources.defaults.main_web_alertAñadirWeb2, My.Resources.defaults.main_web_alertAñadirWeb3, My.Resources.defaults.main_web_alertAñadirWeb4, New String() {My.Resources.defaults.main_web_alertAñadirWeb5})
        _alertAñadirWeb.delegateObj = Me
        _alertAñadirWeb.ShowDialog()
    End Sub

    Private Sub tsbEliminarPaginaRestringida_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbEliminarPaginaRestringida.Click
        If lvWebsRestringidas.SelectedItems.Count = 0 Then Exit Sub
        For Each item As ListViewItem In lvWebsRestringidas.SelectedItems
            internetBrain.removeForbiddenURL(item.Text)
        Next
        internetBrain.setNeedsRestartService()
        listOfForbiddenURLs = Nothing
        loadListOfForbiddenURLs()
    End Sub
#End Region

#Region "Alert forms"
    Public Sub didAccept(ByVal textBoxes As List(Of TextBox), ByVal sender As alertViewForm) Implements alertViewForm.alertViewFormDelegate.didAccept
        If sender Is alertMail Then
            Dim config = fenviRia.remoteSettings.sendReportByMailConfig
            config.destinatario = textBoxes(0).Text
            fenviRia.remoteSettings.sendReportByMailConfig = config
            closeMailAlert()
            Exit Sub
        End If

        ' An empty name, path or address is refused: the alert stays open.
        If textBoxes.Count > 0 AndAlso textBoxes(0).Text.Trim = "" Then Exit Sub
        sender.Close()

        If sender Is alertViewAñadirAplicacion Then
            If Not appBrain.addApplication(textBoxes(0).Text.Trim) Then
                MessageBox.Show(My.Resources.defaults.main_applications_ups2 & " " & My.Resources.defaults.main_applications_ups3, My.Resources.defaults.main_applications_ups)
            End If
            listOfApplications = Nothing
            loadListOfApplicationsTreeView()
        ElseIf sender Is alertViewEliminarAplicacion Then
            appBrain.removeApplication(currentlySelectedApp)
            listOfApplications = Nothing
            loadListOfApplicationsTreeView()
        ElseIf sender Is _alertViewAñadirCarpeta Then
            añadirCarpeta(textBoxes(0).Text.Trim)
        ElseIf sender Is _alertViewEliminarCarpeta Then
            fileBrain.removeDirectory(_currentlySelectedDirectory)
            recargarCarpetas()
        ElseIf sender Is _alertViewEliminarUSB Then
            fileBrain.removeMonitorUSB()
            recargarCarpetas()
        ElseIf sender Is _alertAñadirWeb Then
            internetBrain.addForbiddenURL(textBoxes(0).Text.Trim)
            internetBrain.setNeedsRestartService()
            listOfForbiddenURLs = Nothing
            loadListOfForbiddenURLs()
        End If
    End Sub

    Public Sub didCancel(ByVal sender As alertViewForm) Implements alertViewForm.alertViewFormDelegate.didCancel
        If sender Is alertMail Then closeMailAlert() Else sender.Close()
    End Sub

    ' showMailPopup hid and disabled this form while the mail alert is open.
    Private Sub closeMailAlert()
        alertMail.Close()
        Me.Enabled = True
        Me.Opacity = 1
    End Sub
#End Region

End Class
