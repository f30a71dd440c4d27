Imports fenviRia

''' <summary>
''' The preferences form, opened from main's btnPreferencias. It edits the program options of this
''' computer and those shared by all computers (through preferenciasBrain), the language of the
''' program, exports the configuration of the selected computer to a .seg file or to other
''' computers, and opens the licence, Windows accounts and password policy dialogs. A new language
''' is handed to the delegate (main): beforeChangeUICulture runs before the language is switched and
''' didChangeUICulture after it.
''' </summary>
Public Class preferencias

    Public Interface uiCultureChangeDelegate
        Function beforeChangeUICulture()
        Function didChangeUICulture()
    End Interface

    Public Property delegateObj As uiCultureChangeDelegate
    Public Property equipo As String
    Public Property brain As New preferenciasBrain
    ' In the order of cbIdioma's items.
    Private ReadOnly idiomas As String() = {"es-ES", "en"}

    Public Sub New(ByVal pDelegate As uiCultureChangeDelegate, ByVal pEquipo As String)
        InitializeComponent()
        delegateObj = pDelegate
        equipo = pEquipo
    End Sub

    Private Sub preferencias_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        btnExportarEquipos.Text = My.Resources.defaults.preferences_export
        cbIdioma.SelectedIndex = If(remoteSettings.currentUICultureString(My.Computer.Name).StartsWith("es"), 0, 1)

        Dim opciones As solvirioSettings.programOptions = brain.getPreferences
        cbAvisoLOPD.Checked = opciones.mostrarAvisoLOPD
        cbActualizacionesPrueba.Checked = opciones.actualizacionesPrueba

        Dim compartidas As fenviRia.programOptions = brain.getSharedPreferences
        cbBorrarRegistros.Checked = compartidas.borrarRegistrosAntiguos
        numMeses.Value = compartidas.mantenerRegistrosDuranteMeses
        cbRegistrarCifrados.Checked = compartidas.registrarCifrados
        cbActualizacionesAutomaticas.Checked = compartidas.actualizacionesAutomaticas
        cbOcultarIcono.Checked = compartidas.ocultarIconoBarraTareas
        cbOcultarAccesoDirecto.Checked = compartidas.ocultarAccesoDirectoMenuInicio
        cbOcultarParametrosConexion.Checked = compartidas.ocultarParametrosConexion
        cbModoProactivo.Checked = compartidas.modoProactivo
    End Sub

    Private Sub cbBorrarRegistros_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbBorrarRegistros.CheckedChanged
        numMeses.Enabled = cbBorrarRegistros.Checked
    End Sub

    ''' <summary>
    ''' Stores both option sets. The form is closed before a language change, because
    ''' didChangeUICulture replaces main with a new one.
    ''' </summary>
    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        Dim opciones As New solvirioSettings.programOptions
        opciones.mostrarAvisoLOPD = cbAvisoLOPD.Checked
        opciones.actualizacionesPrueba = cbActualizacionesPrueba.Checked

        Dim compartidas As New fenviRia.programOptions
        compartidas.borrarRegistrosAntiguos = cbBorrarRegistros.Checked
        compartidas.mantenerRegistrosDuranteMeses = CInt(numMeses.Value)
        compartidas.registrarCifrados = cbRegistrarCifrados.Checked
        compartidas.actualizacionesAutomaticas = cbActualizacionesAutomaticas.Checked
        compartidas.ocultarIconoBarraTareas = cbOcultarIcono.Checked
        compartidas.ocultarAccesoDirectoMenuInicio = cbOcultarAccesoDirecto.Checked
        compartidas.ocultarParametrosConexion = cbOcultarParametrosConexion.Checked
        compartidas.modoProactivo = cbModoProactivo.Checked
        brain.updatePreferences(opciones, compartidas)

        Dim idioma As String = idiomas(cbIdioma.SelectedIndex)
        Me.Close()
        If idioma <> remoteSettings.currentUICultureString(My.Computer.Name) AndAlso delegateObj IsNot Nothing Then
            delegateObj.beforeChangeUICulture()
            remoteSettings.currentUICultureString(My.Computer.Name) = idioma
            delegateObj.didChangeUICulture()
        End If
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    Private Sub btnExportarFichero_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExportarFichero.Click
        Using dialogo As New SaveFileDialog
            dialogo.Filter = "ET-Seguridad (*.seg)|*.seg"
            dialogo.DefaultExt = "seg"
            dialogo.FileName = equipo & ".seg"
            If dialogo.ShowDialog(Me) <> DialogResult.OK Then Return
            Try
                Dim exportador As New exportToFileBrain(equipo)
                exportador.export(dialogo.FileName)
                MessageBox.Show(My.Resources.defaults.export_msg1)
            Catch ex As Exception
                MessageBox.Show(My.Resources.defaults.preferences_export4 & vbCrLf & ex.Message)
            End Try
        End Using
    End Sub

    Private Sub btnExportarEquipos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExportarEquipos.Click
        Dim lista As New listaEquipos(equipo, cbExportarAplicaciones.Checked, cbExportarFicheros.Checked, cbExportarInternet.Checked)
        lista.ShowDialog(Me)
    End Sub

    Private Sub btnLicencia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLicencia.Click
        Dim licencia As New gestionarLicencia
        licencia.Show()
    End Sub

    Private Sub btnUsuariosWindows_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUsuariosWindows.Click
        Dim usuarios As New gestionarUsuariosWindows
        usuarios.Show()
    End Sub

    Private Sub btnDirectivas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDirectivas.Click
        Dim directivas As New OpcionesContrasena(equipo)
        directivas.Show()
    End Sub

End Class
