<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class preferencias
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(preferencias))
        Me.gbIdioma = New System.Windows.Forms.GroupBox()
        Me.lblIdioma = New System.Windows.Forms.Label()
        Me.cbIdioma = New System.Windows.Forms.ComboBox()
        Me.gbOpcionesLocales = New System.Windows.Forms.GroupBox()
        Me.cbAvisoLOPD = New System.Windows.Forms.CheckBox()
        Me.cbActualizacionesPrueba = New System.Windows.Forms.CheckBox()
        Me.gbOpcionesCompartidas = New System.Windows.Forms.GroupBox()
        Me.cbBorrarRegistros = New System.Windows.Forms.CheckBox()
        Me.numMeses = New System.Windows.Forms.NumericUpDown()
        Me.lblMeses = New System.Windows.Forms.Label()
        Me.cbRegistrarCifrados = New System.Windows.Forms.CheckBox()
        Me.cbActualizacionesAutomaticas = New System.Windows.Forms.CheckBox()
        Me.cbOcultarIcono = New System.Windows.Forms.CheckBox()
        Me.cbOcultarAccesoDirecto = New System.Windows.Forms.CheckBox()
        Me.cbOcultarParametrosConexion = New System.Windows.Forms.CheckBox()
        Me.cbModoProactivo = New System.Windows.Forms.CheckBox()
        Me.gbExportar = New System.Windows.Forms.GroupBox()
        Me.btnExportarFichero = New System.Windows.Forms.Button()
        Me.btnExportarEquipos = New System.Windows.Forms.Button()
        Me.cbExportarAplicaciones = New System.Windows.Forms.CheckBox()
        Me.cbExportarFicheros = New System.Windows.Forms.CheckBox()
        Me.cbExportarInternet = New System.Windows.Forms.CheckBox()
        Me.gbAdministracion = New System.Windows.Forms.GroupBox()
        Me.btnLicencia = New System.Windows.Forms.Button()
        Me.btnUsuariosWindows = New System.Windows.Forms.Button()
        Me.btnDirectivas = New System.Windows.Forms.Button()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.gbIdioma.SuspendLayout()
        Me.gbOpcionesLocales.SuspendLayout()
        Me.gbOpcionesCompartidas.SuspendLayout()
        Me.gbExportar.SuspendLayout()
        Me.gbAdministracion.SuspendLayout()
        CType(Me.numMeses, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'gbIdioma
        '
        Me.gbIdioma.Controls.Add(Me.lblIdioma)
        Me.gbIdioma.Controls.Add(Me.cbIdioma)
        resources.ApplyResources(Me.gbIdioma, "gbIdioma")
        Me.gbIdioma.Name = "gbIdioma"
        Me.gbIdioma.TabIndex = 0
        Me.gbIdioma.TabStop = False
        '
        'lblIdioma
        '
        resources.ApplyResources(Me.lblIdioma, "lblIdioma")
        Me.lblIdioma.Name = "lblIdioma"
        Me.lblIdioma.TabIndex = 1
        '
        'cbIdioma
        '
        resources.ApplyResources(Me.cbIdioma, "cbIdioma")
        Me.cbIdioma.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbIdioma.FormattingEnabled = True
        Me.cbIdioma.Items.AddRange(New Object() {resources.GetString("cbIdioma.Items"), resources.GetString("cbIdioma.Items1")})
        Me.cbIdioma.Name = "cbIdioma"
        Me.cbIdioma.TabIndex = 2
        '
        'gbOpcionesLocales
        '
        Me.gbOpcionesLocales.Controls.Add(Me.cbAvisoLOPD)
        Me.gbOpcionesLocales.Controls.Add(Me.cbActualizacionesPrueba)
        resources.ApplyResources(Me.gbOpcionesLocales, "gbOpcionesLocales")
        Me.gbOpcionesLocales.Name = "gbOpcionesLocales"
        Me.gbOpcionesLocales.TabIndex = 3
        Me.gbOpcionesLocales.TabStop = False
        '
        'cbAvisoLOPD
        '
        resources.ApplyResources(Me.cbAvisoLOPD, "cbAvisoLOPD")
        Me.cbAvisoLOPD.Name = "cbAvisoLOPD"
        Me.cbAvisoLOPD.TabIndex = 4
        Me.cbAvisoLOPD.UseVisualStyleBackColor = True
        '
        'cbActualizacionesPrueba
        '
        resources.ApplyResources(Me.cbActualizacionesPrueba, "cbActualizacionesPrueba")
        Me.cbActualizacionesPrueba.Name = "cbActualizacionesPrueba"
        Me.cbActualizacionesPrueba.TabIndex = 5
        Me.cbActualizacionesPrueba.UseVisualStyleBackColor = True
        '
        'gbOpcionesCompartidas
        '
        Me.gbOpcionesCompartidas.Controls.Add(Me.cbBorrarRegistros)
        Me.gbOpcionesCompartidas.Controls.Add(Me.numMeses)
        Me.gbOpcionesCompartidas.Controls.Add(Me.lblMeses)
        Me.gbOpcionesCompartidas.Controls.Add(Me.cbRegistrarCifrados)
        Me.gbOpcionesCompartidas.Controls.Add(Me.cbActualizacionesAutomaticas)
        Me.gbOpcionesCompartidas.Controls.Add(Me.cbOcultarIcono)
        Me.gbOpcionesCompartidas.Controls.Add(Me.cbOcultarAccesoDirecto)
        Me.gbOpcionesCompartidas.Controls.Add(Me.cbOcultarParametrosConexion)
        Me.gbOpcionesCompartidas.Controls.Add(Me.cbModoProactivo)
        resources.ApplyResources(Me.gbOpcionesCompartidas, "gbOpcionesCompartidas")
        Me.gbOpcionesCompartidas.Name = "gbOpcionesCompartidas"
        Me.gbOpcionesCompartidas.TabIndex = 6
        Me.gbOpcionesCompartidas.TabStop = False
        '
        'cbBorrarRegistros
        '
        resources.ApplyResources(Me.cbBorrarRegistros, "cbBorrarRegistros")
        Me.cbBorrarRegistros.Name = "cbBorrarRegistros"
        Me.cbBorrarRegistros.TabIndex = 7
        Me.cbBorrarRegistros.UseVisualStyleBackColor = True
        '
        'numMeses
        '
        resources.ApplyResources(Me.numMeses, "numMeses")
        Me.numMeses.Maximum = New Decimal(New Integer() {120, 0, 0, 0})
        Me.numMeses.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numMeses.Value = New Decimal(New Integer() {24, 0, 0, 0})
        Me.numMeses.Name = "numMeses"
        Me.numMeses.TabIndex = 8
        '
        'lblMeses
        '
        resources.ApplyResources(Me.lblMeses, "lblMeses")
        Me.lblMeses.Name = "lblMeses"
        Me.lblMeses.TabIndex = 9
        '
        'cbRegistrarCifrados
        '
        resources.ApplyResources(Me.cbRegistrarCifrados, "cbRegistrarCifrados")
        Me.cbRegistrarCifrados.Name = "cbRegistrarCifrados"
        Me.cbRegistrarCifrados.TabIndex = 10
        Me.cbRegistrarCifrados.UseVisualStyleBackColor = True
        '
        'cbActualizacionesAutomaticas
        '
        resources.ApplyResources(Me.cbActualizacionesAutomaticas, "cbActualizacionesAutomaticas")
        Me.cbActualizacionesAutomaticas.Name = "cbActualizacionesAutomaticas"
        Me.cbActualizacionesAutomaticas.TabIndex = 11
        Me.cbActualizacionesAutomaticas.UseVisualStyleBackColor = True
        '
        'cbOcultarIcono
        '
        resources.ApplyResources(Me.cbOcultarIcono, "cbOcultarIcono")
        Me.cbOcultarIcono.Name = "cbOcultarIcono"
        Me.cbOcultarIcono.TabIndex = 12
        Me.cbOcultarIcono.UseVisualStyleBackColor = True
        '
        'cbOcultarAccesoDirecto
        '
        resources.ApplyResources(Me.cbOcultarAccesoDirecto, "cbOcultarAccesoDirecto")
        Me.cbOcultarAccesoDirecto.Name = "cbOcultarAccesoDirecto"
        Me.cbOcultarAccesoDirecto.TabIndex = 13
        Me.cbOcultarAccesoDirecto.UseVisualStyleBackColor = True
        '
        'cbOcultarParametrosConexion
        '
        resources.ApplyResources(Me.cbOcultarParametrosConexion, "cbOcultarParametrosConexion")
        Me.cbOcultarParametrosConexion.Name = "cbOcultarParametrosConexion"
        Me.cbOcultarParametrosConexion.TabIndex = 14
        Me.cbOcultarParametrosConexion.UseVisualStyleBackColor = True
        '
        'cbModoProactivo
        '
        resources.ApplyResources(Me.cbModoProactivo, "cbModoProactivo")
        Me.cbModoProactivo.Name = "cbModoProactivo"
        Me.cbModoProactivo.TabIndex = 15
        Me.cbModoProactivo.UseVisualStyleBackColor = True
        '
        'gbExportar
        '
        Me.gbExportar.Controls.Add(Me.btnExportarFichero)
        Me.gbExportar.Controls.Add(Me.btnExportarEquipos)
        Me.gbExportar.Controls.Add(Me.cbExportarAplicaciones)
        Me.gbExportar.Controls.Add(Me.cbExportarFicheros)
        Me.gbExportar.Controls.Add(Me.cbExportarInternet)
        resources.ApplyResources(Me.gbExportar, "gbExportar")
        Me.gbExportar.Name = "gbExportar"
        Me.gbExportar.TabIndex = 16
        Me.gbExportar.TabStop = False
        '
        'btnExportarFichero
        '
        resources.ApplyResources(Me.btnExportarFichero, "btnExportarFichero")
        Me.btnExportarFichero.Name = "btnExportarFichero"
        Me.btnExportarFichero.TabIndex = 17
        Me.btnExportarFichero.UseVisualStyleBackColor = True
        '
        'btnExportarEquipos
        '
        resources.ApplyResources(Me.btnExportarEquipos, "btnExportarEquipos")
        Me.btnExportarEquipos.Name = "btnExportarEquipos"
        Me.btnExportarEquipos.TabIndex = 18
        Me.btnExportarEquipos.UseVisualStyleBackColor = True
        '
        'cbExportarAplicaciones
        '
        Me.cbExportarAplicaciones.Checked = True
        Me.cbExportarAplicaciones.CheckState = System.Windows.Forms.CheckState.Checked
        resources.ApplyResources(Me.cbExportarAplicaciones, "cbExportarAplicaciones")
        Me.cbExportarAplicaciones.Name = "cbExportarAplicaciones"
        Me.cbExportarAplicaciones.TabIndex = 19
        Me.cbExportarAplicaciones.UseVisualStyleBackColor = True
        '
        'cbExportarFicheros
        '
        Me.cbExportarFicheros.Checked = True
        Me.cbExportarFicheros.CheckState = System.Windows.Forms.CheckState.Checked
        resources.ApplyResources(Me.cbExportarFicheros, "cbExportarFicheros")
        Me.cbExportarFicheros.Name = "cbExportarFicheros"
        Me.cbExportarFicheros.TabIndex = 20
        Me.cbExportarFicheros.UseVisualStyleBackColor = True
        '
        'cbExportarInternet
        '
        Me.cbExportarInternet.Checked = True
        Me.cbExportarInternet.CheckState = System.Windows.Forms.CheckState.Checked
        resources.ApplyResources(Me.cbExportarInternet, "cbExportarInternet")
        Me.cbExportarInternet.Name = "cbExportarInternet"
        Me.cbExportarInternet.TabIndex = 21
        Me.cbExportarInternet.UseVisualStyleBackColor = True
        '
        'gbAdministracion
        '
        Me.gbAdministracion.Controls.Add(Me.btnLicencia)
        Me.gbAdministracion.Controls.Add(Me.btnUsuariosWindows)
        Me.gbAdministracion.Controls.Add(Me.btnDirectivas)
        resources.ApplyResources(Me.gbAdministracion, "gbAdministracion")
        Me.gbAdministracion.Name = "gbAdministracion"
        Me.gbAdministracion.TabIndex = 22
        Me.gbAdministracion.TabStop = False
        '
        'btnLicencia
        '
        resources.ApplyResources(Me.btnLicencia, "btnLicencia")
        Me.btnLicencia.Name = "btnLicencia"
        Me.btnLicencia.TabIndex = 23
        Me.btnLicencia.UseVisualStyleBackColor = True
        '
        'btnUsuariosWindows
        '
        resources.ApplyResources(Me.btnUsuariosWindows, "btnUsuariosWindows")
        Me.btnUsuariosWindows.Name = "btnUsuariosWindows"
        Me.btnUsuariosWindows.TabIndex = 24
        Me.btnUsuariosWindows.UseVisualStyleBackColor = True
        '
        'btnDirectivas
        '
        resources.ApplyResources(Me.btnDirectivas, "btnDirectivas")
        Me.btnDirectivas.Name = "btnDirectivas"
        Me.btnDirectivas.TabIndex = 25
        Me.btnDirectivas.UseVisualStyleBackColor = True
        '
        'btnAceptar
        '
        resources.ApplyResources(Me.btnAceptar, "btnAceptar")
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.TabIndex = 26
        Me.btnAceptar.UseVisualStyleBackColor = True
        '
        'btnCancelar
        '
        resources.ApplyResources(Me.btnCancelar, "btnCancelar")
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.TabIndex = 27
        Me.btnCancelar.UseVisualStyleBackColor = True
        '
        'preferencias
        '
        Me.AcceptButton = Me.btnAceptar
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancelar
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnAceptar)
        Me.Controls.Add(Me.gbAdministracion)
        Me.Controls.Add(Me.gbExportar)
        Me.Controls.Add(Me.gbOpcionesCompartidas)
        Me.Controls.Add(Me.gbOpcionesLocales)
        Me.Controls.Add(Me.gbIdioma)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "preferencias"
        Me.gbIdioma.ResumeLayout(False)
        Me.gbIdioma.PerformLayout()
        Me.gbOpcionesLocales.ResumeLayout(False)
        Me.gbOpcionesLocales.PerformLayout()
        Me.gbOpcionesCompartidas.ResumeLayout(False)
        Me.gbOpcionesCompartidas.PerformLayout()
        Me.gbExportar.ResumeLayout(False)
        Me.gbExportar.PerformLayout()
        Me.gbAdministracion.ResumeLayout(False)
        Me.gbAdministracion.PerformLayout()
        CType(Me.numMeses, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gbIdioma As System.Windows.Forms.GroupBox
    Friend WithEvents lblIdioma As System.Windows.Forms.Label
    Friend WithEvents cbIdioma As System.Windows.Forms.ComboBox
    Friend WithEvents gbOpcionesLocales As System.Windows.Forms.GroupBox
    Friend WithEvents cbAvisoLOPD As System.Windows.Forms.CheckBox
    Friend WithEvents cbActualizacionesPrueba As System.Windows.Forms.CheckBox
    Friend WithEvents gbOpcionesCompartidas As System.Windows.Forms.GroupBox
    Friend WithEvents cbBorrarRegistros As System.Windows.Forms.CheckBox
    Friend WithEvents numMeses As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblMeses As System.Windows.Forms.Label
    Friend WithEvents cbRegistrarCifrados As System.Windows.Forms.CheckBox
    Friend WithEvents cbActualizacionesAutomaticas As System.Windows.Forms.CheckBox
    Friend WithEvents cbOcultarIcono As System.Windows.Forms.CheckBox
    Friend WithEvents cbOcultarAccesoDirecto As System.Windows.Forms.CheckBox
    Friend WithEvents cbOcultarParametrosConexion As System.Windows.Forms.CheckBox
    Friend WithEvents cbModoProactivo As System.Windows.Forms.CheckBox
    Friend WithEvents gbExportar As System.Windows.Forms.GroupBox
    Friend WithEvents btnExportarFichero As System.Windows.Forms.Button
    Friend WithEvents btnExportarEquipos As System.Windows.Forms.Button
    Friend WithEvents cbExportarAplicaciones As System.Windows.Forms.CheckBox
    Friend WithEvents cbExportarFicheros As System.Windows.Forms.CheckBox
    Friend WithEvents cbExportarInternet As System.Windows.Forms.CheckBox
    Friend WithEvents gbAdministracion As System.Windows.Forms.GroupBox
    Friend WithEvents btnLicencia As System.Windows.Forms.Button
    Friend WithEvents btnUsuariosWindows As System.Windows.Forms.Button
    Friend WithEvents btnDirectivas As System.Windows.Forms.Button
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
End Class
