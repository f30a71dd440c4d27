Partial Class main
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(main))
        Me.mainContainer = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer3 = New System.Windows.Forms.SplitContainer()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.tvAplicaciones = New System.Windows.Forms.TreeView()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.tsbAnadirAplicacion = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiOffice = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiA3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiEurowin = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmiTodasAnteriores = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmiExaminar = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmiEscribirManual = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsbEliminar = New System.Windows.Forms.ToolStripButton()
        Me.panelSinAplicaciones = New System.Windows.Forms.Panel()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.PictureBox6 = New System.Windows.Forms.PictureBox()
        Me.panelConAplicaciones = New System.Windows.Forms.Panel()
        Me.pbUsuarios = New System.Windows.Forms.PictureBox()
        Me.txtNombreEjecutable = New System.Windows.Forms.Label()
        Me.linkUsuariosSinAcceso = New System.Windows.Forms.LinkLabel()
        Me.cbPedirPwd = New System.Windows.Forms.CheckBox()
        Me.cbGenerarInforme = New System.Windows.Forms.CheckBox()
        Me.btnAplicarAplicaciones = New System.Windows.Forms.Button()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer4 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer5 = New System.Windows.Forms.SplitContainer()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.tvFicheros = New System.Windows.Forms.TreeView()
        Me.ToolStrip4 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripDropDownButton2 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemEscritorio = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.DescargasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.UnidadesUSBToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DToolStripMenuItem = New System.Windows.Forms.ToolStripSeparator()
        Me.TodasLasAnterioresToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmiBuscarCarpeta = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.EscribirManualmenteLaRutaDeLaCarpetaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsbEliminarCarpeta = New System.Windows.Forms.ToolStripButton()
        Me.labelLiteFicheros = New System.Windows.Forms.Label()
        Me.panelConCarpetas = New System.Windows.Forms.Panel()
        Me.txtFiltrosTip = New System.Windows.Forms.LinkLabel()
        Me.ContextMenuStripPathClick = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CopiarRutaEnElPortapapelesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PictureBox8 = New System.Windows.Forms.PictureBox()
        Me.PictureBox7 = New System.Windows.Forms.PictureBox()
        Me.btnAplicarFicheros = New System.Windows.Forms.Button()
        Me.linkEstablecerFiltros = New System.Windows.Forms.LinkLabel()
        Me.linkAplicacionesIgnoradas = New System.Windows.Forms.LinkLabel()
        Me.linkRutaCarpeta = New System.Windows.Forms.LinkLabel()
        Me.txtNombreCarpeta = New System.Windows.Forms.Label()
        Me.txtRutaCarpeta = New System.Windows.Forms.Label()
        Me.cbMonitorizarCarpeta = New System.Windows.Forms.CheckBox()
        Me.txtUnidadesUSB = New System.Windows.Forms.Label()
        Me.cbBloquearUSB = New System.Windows.Forms.CheckBox()
        Me.panelSinCarpetas = New System.Windows.Forms.Panel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.PictureBox5 = New System.Windows.Forms.PictureBox()
        Me.TabControl = New System.Windows.Forms.TabControl()
        Me.TabResumen = New System.Windows.Forms.TabPage()
        Me.Información = New System.Windows.Forms.GroupBox()
        Me.btnVerInformes = New System.Windows.Forms.Button()
        Me.labelInfo3 = New System.Windows.Forms.LinkLabel()
        Me.labelInfo2 = New System.Windows.Forms.LinkLabel()
        Me.labelInfo1 = New System.Windows.Forms.LinkLabel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.pbInfo3 = New System.Windows.Forms.PictureBox()
        Me.pbInfo2 = New System.Windows.Forms.PictureBox()
        Me.pbInfo1 = New System.Windows.Forms.PictureBox()
        Me.btnActivarDetener = New System.Windows.Forms.Button()
        Me.labelActivoDetenido = New System.Windows.Forms.Label()
        Me.pbActivoInactivo = New System.Windows.Forms.PictureBox()
        Me.stripRojoVerde = New System.Windows.Forms.ToolStrip()
        Me.labelServicioActivo = New System.Windows.Forms.ToolStripLabel()
        Me.TabAplicaciones = New System.Windows.Forms.TabPage()
        Me.TabFicheros = New System.Windows.Forms.TabPage()
        Me.TabInternet = New System.Windows.Forms.TabPage()
        Me.labelLiteInternet = New System.Windows.Forms.Label()
        Me.btnAplicarInternet = New System.Windows.Forms.Button()
        Me.panelInternet = New System.Windows.Forms.Panel()
        Me.lvWebsRestringidas = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ToolStrip3 = New System.Windows.Forms.ToolStrip()
        Me.tsbAñadirPaginaRestringida = New System.Windows.Forms.ToolStripButton()
        Me.tsbEliminarPaginaRestringida = New System.Windows.Forms.ToolStripButton()
        Me.cbImpedirWebs = New System.Windows.Forms.CheckBox()
        Me.cbMonitorizarInternet = New System.Windows.Forms.CheckBox()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.labelBreadCrumb = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripSeparator()
        Me.searchBox = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.labelModoLicencia = New System.Windows.Forms.ToolStripLabel()
        Me.labelRegistrarAplicacion = New System.Windows.Forms.ToolStripLabel()
        Me.btnPreferencias = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.cbEquipos = New System.Windows.Forms.ToolStripComboBox()
        Me.labelEquipo = New System.Windows.Forms.ToolStripLabel()
        Me.Highlighter1 = New DevComponents.DotNetBar.Validator.Highlighter()
        Me.TimerCheckCLOPD = New System.Windows.Forms.Timer(Me.components)
        Me.toolTipControl = New System.Windows.Forms.ToolTip(Me.components)
        Me.balloonControl = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolStripDropDownButton1 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ExaminarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.AplicacionesMicrosoftOfficeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AplicacionesMicrosoftOfficeToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.AplicacionesA3ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AplicacionesEurowinToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WinsuiteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EscribirNombreManualmenteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EscribaElNombreDeLaAplicaciónYPulseIntroToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripTextBox1 = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton()
        CType(Me.mainContainer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.mainContainer.Panel1.SuspendLayout()
        Me.mainContainer.Panel2.SuspendLayout()
        Me.mainContainer.SuspendLayout()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        CType(Me.SplitContainer3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer3.Panel1.SuspendLayout()
        Me.SplitContainer3.Panel2.SuspendLayout()
        Me.SplitContainer3.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.panelSinAplicaciones.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelConAplicaciones.SuspendLayout()
        CType(Me.pbUsuarios, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.SplitContainer4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer4.Panel1.SuspendLayout()
        Me.SplitContainer4.Panel2.SuspendLayout()
        Me.SplitContainer4.SuspendLayout()
        CType(Me.SplitContainer5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer5.Panel1.SuspendLayout()
        Me.SplitContainer5.Panel2.SuspendLayout()
        Me.SplitContainer5.SuspendLayout()
        Me.ToolStrip4.SuspendLayout()
        Me.panelConCarpetas.SuspendLayout()
        Me.ContextMenuStripPathClick.SuspendLayout()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelSinCarpetas.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl.SuspendLayout()
        Me.TabResumen.SuspendLayout()
        Me.Información.SuspendLayout()
        CType(Me.pbInfo3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbInfo2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbInfo1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbActivoInactivo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.stripRojoVerde.SuspendLayout()
        Me.TabAplicaciones.SuspendLayout()
        Me.TabFicheros.SuspendLayout()
        Me.TabInternet.SuspendLayout()
        Me.panelInternet.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.ToolStrip3.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'mainContainer
        '
        resources.ApplyResources(Me.mainContainer, "mainContainer")
        Me.mainContainer.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.mainContainer.Name = "mainContainer"
        '
        'mainContainer.Panel1
        '
        Me.mainContainer.Panel1.Controls.Add(Me.SplitContainer2)
        '
        'mainContainer.Panel2
        '
        Me.mainContainer.Panel2.Controls.Add(Me.panelSinAplicaciones)
        Me.mainContainer.Panel2.Controls.Add(Me.panelConAplicaciones)
        '
        'SplitContainer2
        '
        resources.ApplyResources(Me.SplitContainer2, "SplitContainer2")
        Me.SplitContainer2.Name = "SplitContainer2"
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.SplitContainer3)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.ToolStrip2)
        '
        'SplitContainer3
        '
        resources.ApplyResources(Me.SplitContainer3, "SplitContainer3")
        Me.SplitContainer3.Name = "SplitContainer3"
        '
        'SplitContainer3.Panel1
        '
        Me.SplitContainer3.Panel1.Controls.Add(Me.Label5)
        '
        'SplitContainer3.Panel2
        '
        Me.SplitContainer3.Panel2.Controls.Add(Me.tvAplicaciones)
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'tvAplicaciones
        '
        Me.tvAplicaciones.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.tvAplicaciones, "tvAplicaciones")
        Me.tvAplicaciones.FullRowSelect = True
        Me.tvAplicaciones.HideSelection = False
        Me.tvAplicaciones.ItemHeight = 26
        Me.tvAplicaciones.Name = "tvAplicaciones"
        Me.tvAplicaciones.ShowLines = False
        Me.tvAplicaciones.ShowPlusMinus = False
        Me.tvAplicaciones.ShowRootLines = False
        '
        'ToolStrip2
        '
        Me.ToolStrip2.BackColor = System.Drawing.Color.Transparent
        Me.ToolStrip2.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbAnadirAplicacion, Me.tsbEliminar})
        resources.ApplyResources(Me.ToolStrip2, "ToolStrip2")
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        '
        'tsbAnadirAplicacion
        '
        Me.tsbAnadirAplicacion.AutoToolTip = False
        Me.tsbAnadirAplicacion.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbAnadirAplicacion.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem7, Me.ToolStripSeparator2, Me.tsmiExaminar, Me.ToolStripSeparator4, Me.tsmiEscribirManual})
        resources.ApplyResources(Me.tsbAnadirAplicacion, "tsbAnadirAplicacion")
        Me.tsbAnadirAplicacion.Name = "tsbAnadirAplicacion"
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiOffice, Me.tsmiA3, Me.tsmiEurowin, Me.ToolStripSeparator6, Me.tsmiTodasAnteriores})
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        resources.ApplyResources(Me.ToolStripMenuItem7, "ToolStripMenuItem7")
        '
        'tsmiOffice
        '
        Me.tsmiOffice.Name = "tsmiOffice"
        resources.ApplyResources(Me.tsmiOffice, "tsmiOffice")
        '
        'tsmiA3
        '
        Me.tsmiA3.Name = "tsmiA3"
        resources.ApplyResources(Me.tsmiA3, "tsmiA3")
        '
        'tsmiEurowin
        '
        Me.tsmiEurowin.Name = "tsmiEurowin"
        resources.ApplyResources(Me.tsmiEurowin, "tsmiEurowin")
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        resources.ApplyResources(Me.ToolStripSeparator6, "ToolStripSeparator6")
        '
        'tsmiTodasAnteriores
        '
        Me.tsmiTodasAnteriores.Name = "tsmiTodasAnteriores"
        resources.ApplyResources(Me.tsmiTodasAnteriores, "tsmiTodasAnteriores")
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        resources.ApplyResources(Me.ToolStripSeparator2, "ToolStripSeparator2")
        '
        'tsmiExaminar
        '
        Me.tsmiExaminar.Name = "tsmiExaminar"
        resources.ApplyResources(Me.tsmiExaminar, "tsmiExaminar")
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        resources.ApplyResources(Me.ToolStripSeparator4, "ToolStripSeparator4")
        '
        'tsmiEscribirManual
        '
        Me.tsmiEscribirManual.Name = "tsmiEscribirManual"
        resources.ApplyResources(Me.tsmiEscribirManual, "tsmiEscribirManual")
        '
        'tsbEliminar
        '
        Me.tsbEliminar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        resources.ApplyResources(Me.tsbEliminar, "tsbEliminar")
        Me.tsbEliminar.Name = "tsbEliminar"
        '
        'panelSinAplicaciones
        '
        Me.panelSinAplicaciones.Controls.Add(Me.Label9)
        Me.panelSinAplicaciones.Controls.Add(Me.PictureBox3)
        Me.panelSinAplicaciones.Controls.Add(Me.PictureBox2)
        Me.panelSinAplicaciones.Controls.Add(Me.Label7)
        Me.panelSinAplicaciones.Controls.Add(Me.PictureBox6)
        resources.ApplyResources(Me.panelSinAplicaciones, "panelSinAplicaciones")
        Me.panelSinAplicaciones.Name = "panelSinAplicaciones"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = My.Resources.Resources.aplicaciones_info
        resources.ApplyResources(Me.PictureBox3, "PictureBox3")
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = My.Resources.Resources.arrow3
        resources.ApplyResources(Me.PictureBox2, "PictureBox2")
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.TabStop = False
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'PictureBox6
        '
        Me.PictureBox6.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox6.BackgroundImage = My.Resources.Resources.gaussianblur_app
        resources.ApplyResources(Me.PictureBox6, "PictureBox6")
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.TabStop = False
        '
        'panelConAplicaciones
        '
        Me.panelConAplicaciones.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.panelConAplicaciones.Controls.Add(Me.pbUsuarios)
        Me.panelConAplicaciones.Controls.Add(Me.txtNombreEjecutable)
        Me.panelConAplicaciones.Controls.Add(Me.linkUsuariosSinAcceso)
        Me.panelConAplicaciones.Controls.Add(Me.cbPedirPwd)
        Me.panelConAplicaciones.Controls.Add(Me.cbGenerarInforme)
        Me.panelConAplicaciones.Controls.Add(Me.btnAplicarAplicaciones)
        resources.ApplyResources(Me.panelConAplicaciones, "panelConAplicaciones")
        Me.panelConAplicaciones.Name = "panelConAplicaciones"
        '
        'pbUsuarios
        '
        Me.pbUsuarios.Image = My.Resources.Resources.group
        resources.ApplyResources(Me.pbUsuarios, "pbUsuarios")
        Me.pbUsuarios.Name = "pbUsuarios"
        Me.pbUsuarios.TabStop = False
        '
        'txtNombreEjecutable
        '
        resources.ApplyResources(Me.txtNombreEjecutable, "txtNombreEjecutable")
        Me.txtNombreEjecutable.Name = "txtNombreEjecutable"
        '
        'linkUsuariosSinAcceso
        '
        resources.ApplyResources(Me.linkUsuariosSinAcceso, "linkUsuariosSinAcceso")
        Me.linkUsuariosSinAcceso.Name = "linkUsuariosSinAcceso"
        Me.linkUsuariosSinAcceso.TabStop = True
        Me.balloonControl.SetToolTip(Me.linkUsuariosSinAcceso, resources.GetString("linkUsuariosSinAcceso.ToolTip"))
        '
        'cbPedirPwd
        '
        resources.ApplyResources(Me.cbPedirPwd, "cbPedirPwd")
        Me.cbPedirPwd.Name = "cbPedirPwd"
        Me.cbPedirPwd.UseVisualStyleBackColor = True
        '
        'cbGenerarInforme
        '
        resources.ApplyResources(Me.cbGenerarInforme, "cbGenerarInforme")
        Me.cbGenerarInforme.Name = "cbGenerarInforme"
        Me.cbGenerarInforme.UseVisualStyleBackColor = True
        '
        'btnAplicarAplicaciones
        '
        Me.btnAplicarAplicaciones.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.btnAplicarAplicaciones, "btnAplicarAplicaciones")
        Me.btnAplicarAplicaciones.Name = "btnAplicarAplicaciones"
        Me.btnAplicarAplicaciones.UseVisualStyleBackColor = False
        '
        'SplitContainer1
        '
        resources.ApplyResources(Me.SplitContainer1, "SplitContainer1")
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.SplitContainer4)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.labelLiteFicheros)
        Me.SplitContainer1.Panel2.Controls.Add(Me.panelConCarpetas)
        Me.SplitContainer1.Panel2.Controls.Add(Me.panelSinCarpetas)
        '
        'SplitContainer4
        '
        resources.ApplyResources(Me.SplitContainer4, "SplitContainer4")
        Me.SplitContainer4.Name = "SplitContainer4"
        '
        'SplitContainer4.Panel1
        '
        Me.SplitContainer4.Panel1.Controls.Add(Me.SplitContainer5)
        '
        'SplitContainer4.Panel2
        '
        Me.SplitContainer4.Panel2.Controls.Add(Me.ToolStrip4)
        '
        'SplitContainer5
        '
        resources.ApplyResources(Me.SplitContainer5, "SplitContainer5")
        Me.SplitContainer5.Name = "SplitContainer5"
        '
        'SplitContainer5.Panel1
        '
        Me.SplitContainer5.Panel1.Controls.Add(Me.Label8)
        '
        'SplitContainer5.Panel2
        '
        Me.SplitContainer5.Panel2.Controls.Add(Me.tvFicheros)
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'tvFicheros
        '
        Me.tvFicheros.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.tvFicheros, "tvFicheros")
        Me.tvFicheros.FullRowSelect = True
        Me.tvFicheros.HideSelection = False
        Me.tvFicheros.ItemHeight = 26
        Me.tvFicheros.Name = "tvFicheros"
        Me.tvFicheros.ShowLines = False
        Me.tvFicheros.ShowPlusMinus = False
        Me.tvFicheros.ShowRootLines = False
        '
        'ToolStrip4
        '
        Me.ToolStrip4.BackColor = System.Drawing.Color.Transparent
        Me.ToolStrip4.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip4.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripDropDownButton2, Me.tsbEliminarCarpeta})
        resources.ApplyResources(Me.ToolStrip4, "ToolStrip4")
        Me.ToolStrip4.Name = "ToolStrip4"
        Me.ToolStrip4.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        '
        'ToolStripDropDownButton2
        '
        Me.ToolStripDropDownButton2.AutoToolTip = False
        Me.ToolStripDropDownButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripDropDownButton2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem3, Me.ToolStripSeparator1, Me.tsmiBuscarCarpeta, Me.ToolStripSeparator7, Me.EscribirManualmenteLaRutaDeLaCarpetaToolStripMenuItem})
        resources.ApplyResources(Me.ToolStripDropDownButton2, "ToolStripDropDownButton2")
        Me.ToolStripDropDownButton2.Name = "ToolStripDropDownButton2"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItemEscritorio, Me.ToolStripMenuItem5, Me.DescargasToolStripMenuItem, Me.ToolStripSeparator5, Me.UnidadesUSBToolStripMenuItem, Me.DToolStripMenuItem, Me.TodasLasAnterioresToolStripMenuItem})
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        resources.ApplyResources(Me.ToolStripMenuItem3, "ToolStripMenuItem3")
        '
        'ToolStripMenuItemEscritorio
        '
        Me.ToolStripMenuItemEscritorio.Name = "ToolStripMenuItemEscritorio"
        resources.ApplyResources(Me.ToolStripMenuItemEscritorio, "ToolStripMenuItemEscritorio")
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        resources.ApplyResources(Me.ToolStripMenuItem5, "ToolStripMenuItem5")
        '
        'DescargasToolStripMenuItem
        '
        Me.DescargasToolStripMenuItem.Name = "DescargasToolStripMenuItem"
        resources.ApplyResources(Me.DescargasToolStripMenuItem, "DescargasToolStripMenuItem")
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        resources.ApplyResources(Me.ToolStripSeparator5, "ToolStripSeparator5")
        '
        'UnidadesUSBToolStripMenuItem
        '
        Me.UnidadesUSBToolStripMenuItem.Name = "UnidadesUSBToolStripMenuItem"
        resources.ApplyResources(Me.UnidadesUSBToolStripMenuItem, "UnidadesUSBToolStripMenuItem")
        '
        'DToolStripMenuItem
        '
        Me.DToolStripMenuItem.Name = "DToolStripMenuItem"
        resources.ApplyResources(Me.DToolStripMenuItem, "DToolStripMenuItem")
        '
        'TodasLasAnterioresToolStripMenuItem
        '
        Me.TodasLasAnterioresToolStripMenuItem.Name = "TodasLasAnterioresToolStripMenuItem"
        resources.ApplyResources(Me.TodasLasAnterioresToolStripMenuItem, "TodasLasAnterioresToolStripMenuItem")
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        resources.ApplyResources(Me.ToolStripSeparator1, "ToolStripSeparator1")
        '
        'tsmiBuscarCarpeta
        '
        Me.tsmiBuscarCarpeta.Name = "tsmiBuscarCarpeta"
        resources.ApplyResources(Me.tsmiBuscarCarpeta, "tsmiBuscarCarpeta")
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        resources.ApplyResources(Me.ToolStripSeparator7, "ToolStripSeparator7")
        '
        'EscribirManualmenteLaRutaDeLaCarpetaToolStripMenuItem
        '
        Me.EscribirManualmenteLaRutaDeLaCarpetaToolStripMenuItem.Name = "EscribirManualmenteLaRutaDeLaCarpetaToolStripMenuItem"
        resources.ApplyResources(Me.EscribirManualmenteLaRutaDeLaCarpetaToolStripMenuItem, "EscribirManualmenteLaRutaDeLaCarpetaToolStripMenuItem")
        '
        'tsbEliminarCarpeta
        '
        Me.tsbEliminarCarpeta.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        resources.ApplyResources(Me.tsbEliminarCarpeta, "tsbEliminarCarpeta")
        Me.tsbEliminarCarpeta.Name = "tsbEliminarCarpeta"
        '
        'labelLiteFicheros
        '
        resources.ApplyResources(Me.labelLiteFicheros, "labelLiteFicheros")
        Me.labelLiteFicheros.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.labelLiteFicheros.Name = "labelLiteFicheros"
        '
        'panelConCarpetas
        '
        Me.panelConCarpetas.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.panelConCarpetas.Controls.Add(Me.txtFiltrosTip)
        Me.panelConCarpetas.Controls.Add(Me.PictureBox8)
        Me.panelConCarpetas.Controls.Add(Me.PictureBox7)
        Me.panelConCarpetas.Controls.Add(Me.btnAplicarFicheros)
        Me.panelConCarpetas.Controls.Add(Me.linkEstablecerFiltros)
        Me.panelConCarpetas.Controls.Add(Me.linkAplicacionesIgnoradas)
        Me.panelConCarpetas.Controls.Add(Me.linkRutaCarpeta)
        Me.panelConCarpetas.Controls.Add(Me.txtNombreCarpeta)
        Me.panelConCarpetas.Controls.Add(Me.txtRutaCarpeta)
        Me.panelConCarpetas.Controls.Add(Me.cbMonitorizarCarpeta)
        Me.panelConCarpetas.Controls.Add(Me.txtUnidadesUSB)
        Me.panelConCarpetas.Controls.Add(Me.cbBloquearUSB)
        resources.ApplyResources(Me.panelConCarpetas, "panelConCarpetas")
        Me.panelConCarpetas.Name = "panelConCarpetas"
        '
        'txtFiltrosTip
        '
        resources.ApplyResources(Me.txtFiltrosTip, "txtFiltrosTip")
        Me.txtFiltrosTip.ContextMenuStrip = Me.ContextMenuStripPathClick
        Me.txtFiltrosTip.DisabledLinkColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtFiltrosTip.ForeColor = System.Drawing.Color.Silver
        Me.txtFiltrosTip.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
        Me.txtFiltrosTip.LinkColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtFiltrosTip.Name = "txtFiltrosTip"
        Me.txtFiltrosTip.TabStop = True
        '
        'ContextMenuStripPathClick
        '
        Me.ContextMenuStripPathClick.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CopiarRutaEnElPortapapelesToolStripMenuItem})
        Me.ContextMenuStripPathClick.Name = "ContextMenuStripPathClick"
        resources.ApplyResources(Me.ContextMenuStripPathClick, "ContextMenuStripPathClick")
        '
        'CopiarRutaEnElPortapapelesToolStripMenuItem
        '
        Me.CopiarRutaEnElPortapapelesToolStripMenuItem.Name = "CopiarRutaEnElPortapapelesToolStripMenuItem"
        resources.ApplyResources(Me.CopiarRutaEnElPortapapelesToolStripMenuItem, "CopiarRutaEnElPortapapelesToolStripMenuItem")
        '
        'PictureBox8
        '
        Me.PictureBox8.Image = My.Resources.Resources.window_cross
        resources.ApplyResources(Me.PictureBox8, "PictureBox8")
        Me.PictureBox8.Name = "PictureBox8"
        Me.PictureBox8.TabStop = False
        '
        'PictureBox7
        '
        Me.PictureBox7.Image = My.Resources.Resources.filter
        resources.ApplyResources(Me.PictureBox7, "PictureBox7")
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.TabStop = False
        '
        'btnAplicarFicheros
        '
        Me.btnAplicarFicheros.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.btnAplicarFicheros, "btnAplicarFicheros")
        Me.btnAplicarFicheros.Name = "btnAplicarFicheros"
        Me.btnAplicarFicheros.UseVisualStyleBackColor = False
        '
        'linkEstablecerFiltros
        '
        resources.ApplyResources(Me.linkEstablecerFiltros, "linkEstablecerFiltros")
        Me.linkEstablecerFiltros.Name = "linkEstablecerFiltros"
        Me.linkEstablecerFiltros.TabStop = True
        Me.balloonControl.SetToolTip(Me.linkEstablecerFiltros, resources.GetString("linkEstablecerFiltros.ToolTip"))
        '
        'linkAplicacionesIgnoradas
        '
        resources.ApplyResources(Me.linkAplicacionesIgnoradas, "linkAplicacionesIgnoradas")
        Me.linkAplicacionesIgnoradas.Name = "linkAplicacionesIgnoradas"
        Me.linkAplicacionesIgnoradas.TabStop = True
        Me.balloonControl.SetToolTip(Me.linkAplicacionesIgnoradas, resources.GetString("linkAplicacionesIgnoradas.ToolTip"))
        '
        'linkRutaCarpeta
        '
        resources.ApplyResources(Me.linkRutaCarpeta, "linkRutaCarpeta")
        Me.linkRutaCarpeta.ContextMenuStrip = Me.ContextMenuStripPathClick
        Me.linkRutaCarpeta.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.linkRutaCarpeta.LinkColor = System.Drawing.Color.Black
        Me.linkRutaCarpeta.Name = "linkRutaCarpeta"
        Me.linkRutaCarpeta.TabStop = True
        '
        'txtNombreCarpeta
        '
        resources.ApplyResources(Me.txtNombreCarpeta, "txtNombreCarpeta")
        Me.txtNombreCarpeta.Name = "txtNombreCarpeta"
        '
        'txtRutaCarpeta
        '
        resources.ApplyResources(Me.txtRutaCarpeta, "txtRutaCarpeta")
        Me.txtRutaCarpeta.Name = "txtRutaCarpeta"
        '
        'cbMonitorizarCarpeta
        '
        resources.ApplyResources(Me.cbMonitorizarCarpeta, "cbMonitorizarCarpeta")
        Me.cbMonitorizarCarpeta.Name = "cbMonitorizarCarpeta"
        Me.cbMonitorizarCarpeta.UseVisualStyleBackColor = True
        '
        'txtUnidadesUSB
        '
        resources.ApplyResources(Me.txtUnidadesUSB, "txtUnidadesUSB")
        Me.txtUnidadesUSB.Name = "txtUnidadesUSB"
        '
        'cbBloquearUSB
        '
        resources.ApplyResources(Me.cbBloquearUSB, "cbBloquearUSB")
        Me.cbBloquearUSB.Name = "cbBloquearUSB"
        Me.cbBloquearUSB.UseVisualStyleBackColor = True
        '
        'panelSinCarpetas
        '
        Me.panelSinCarpetas.Controls.Add(Me.PictureBox1)
        Me.panelSinCarpetas.Controls.Add(Me.Label11)
        Me.panelSinCarpetas.Controls.Add(Me.PictureBox4)
        Me.panelSinCarpetas.Controls.Add(Me.Label12)
        Me.panelSinCarpetas.Controls.Add(Me.PictureBox5)
        resources.ApplyResources(Me.panelSinCarpetas, "panelSinCarpetas")
        Me.panelSinCarpetas.Name = "panelSinCarpetas"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.arrow3
        resources.ApplyResources(Me.PictureBox1, "PictureBox1")
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.TabStop = False
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        '
        'PictureBox4
        '
        Me.PictureBox4.Image = My.Resources.Resources.aplicaciones_info
        resources.ApplyResources(Me.PictureBox4, "PictureBox4")
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.TabStop = False
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.Name = "Label12"
        '
        'PictureBox5
        '
        Me.PictureBox5.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox5.BackgroundImage = My.Resources.Resources.gaussianblur_folder
        resources.ApplyResources(Me.PictureBox5, "PictureBox5")
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.TabStop = False
        '
        'TabControl
        '
        Me.TabControl.Controls.Add(Me.TabResumen)
        Me.TabControl.Controls.Add(Me.TabAplicaciones)
        Me.TabControl.Controls.Add(Me.TabFicheros)
        Me.TabControl.Controls.Add(Me.TabInternet)
        resources.ApplyResources(Me.TabControl, "TabControl")
        Me.TabControl.Multiline = True
        Me.TabControl.Name = "TabControl"
        Me.TabControl.SelectedIndex = 0
        '
        'TabResumen
        '
        Me.TabResumen.Controls.Add(Me.Información)
        Me.TabResumen.Controls.Add(Me.stripRojoVerde)
        resources.ApplyResources(Me.TabResumen, "TabResumen")
        Me.TabResumen.Name = "TabResumen"
        Me.TabResumen.UseVisualStyleBackColor = True
        '
        'Información
        '
        Me.Información.Controls.Add(Me.btnVerInformes)
        Me.Información.Controls.Add(Me.labelInfo3)
        Me.Información.Controls.Add(Me.labelInfo2)
        Me.Información.Controls.Add(Me.labelInfo1)
        Me.Información.Controls.Add(Me.Label1)
        Me.Información.Controls.Add(Me.pbInfo3)
        Me.Información.Controls.Add(Me.pbInfo2)
        Me.Información.Controls.Add(Me.pbInfo1)
        Me.Información.Controls.Add(Me.btnActivarDetener)
        Me.Información.Controls.Add(Me.labelActivoDetenido)
        Me.Información.Controls.Add(Me.pbActivoInactivo)
        resources.ApplyResources(Me.Información, "Información")
        Me.Información.Name = "Información"
        Me.Información.TabStop = False
        '
        'btnVerInformes
        '
        Me.btnVerInformes.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.btnVerInformes, "btnVerInformes")
        Me.btnVerInformes.Name = "btnVerInformes"
        Me.toolTipControl.SetToolTip(Me.btnVerInformes, resources.GetString("btnVerInformes.ToolTip"))
        Me.balloonControl.SetToolTip(Me.btnVerInformes, resources.GetString("btnVerInformes.ToolTip1"))
        Me.btnVerInformes.UseVisualStyleBackColor = False
        '
        'labelInfo3
        '
        resources.ApplyResources(Me.labelInfo3, "labelInfo3")
        Me.labelInfo3.LinkColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.labelInfo3.Name = "labelInfo3"
        Me.labelInfo3.TabStop = True
        Me.balloonControl.SetToolTip(Me.labelInfo3, resources.GetString("labelInfo3.ToolTip"))
        '
        'labelInfo2
        '
        resources.ApplyResources(Me.labelInfo2, "labelInfo2")
        Me.labelInfo2.LinkColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.labelInfo2.Name = "labelInfo2"
        Me.labelInfo2.TabStop = True
        Me.balloonControl.SetToolTip(Me.labelInfo2, resources.GetString("labelInfo2.ToolTip"))
        '
        'labelInfo1
        '
        resources.ApplyResources(Me.labelInfo1, "labelInfo1")
        Me.labelInfo1.LinkColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.labelInfo1.Name = "labelInfo1"
        Me.labelInfo1.TabStop = True
        Me.balloonControl.SetToolTip(Me.labelInfo1, resources.GetString("labelInfo1.ToolTip"))
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label1.Name = "Label1"
        '
        'pbInfo3
        '
        resources.ApplyResources(Me.pbInfo3, "pbInfo3")
        Me.pbInfo3.Name = "pbInfo3"
        Me.pbInfo3.TabStop = False
        '
        'pbInfo2
        '
        resources.ApplyResources(Me.pbInfo2, "pbInfo2")
        Me.pbInfo2.Name = "pbInfo2"
        Me.pbInfo2.TabStop = False
        '
        'pbInfo1
        '
        Me.pbInfo1.Image = My.Resources.Resources.info2
        resources.ApplyResources(Me.pbInfo1, "pbInfo1")
        Me.pbInfo1.Name = "pbInfo1"
        Me.pbInfo1.TabStop = False
        '
        'btnActivarDetener
        '
        Me.btnActivarDetener.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.btnActivarDetener, "btnActivarDetener")
        Me.btnActivarDetener.Name = "btnActivarDetener"
        Me.btnActivarDetener.UseVisualStyleBackColor = False
        '
        'labelActivoDetenido
        '
        resources.ApplyResources(Me.labelActivoDetenido, "labelActivoDetenido")
        Me.labelActivoDetenido.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.labelActivoDetenido.Name = "labelActivoDetenido"
        '
        'pbActivoInactivo
        '
        Me.pbActivoInactivo.Image = My.Resources.Resources.general_ko
        resources.ApplyResources(Me.pbActivoInactivo, "pbActivoInactivo")
        Me.pbActivoInactivo.Name = "pbActivoInactivo"
        Me.pbActivoInactivo.TabStop = False
        '
        'stripRojoVerde
        '
        resources.ApplyResources(Me.stripRojoVerde, "stripRojoVerde")
        Me.stripRojoVerde.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.stripRojoVerde.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.stripRojoVerde.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.labelServicioActivo})
        Me.stripRojoVerde.Name = "stripRojoVerde"
        Me.stripRojoVerde.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        '
        'labelServicioActivo
        '
        resources.ApplyResources(Me.labelServicioActivo, "labelServicioActivo")
        Me.labelServicioActivo.ForeColor = System.Drawing.Color.White
        Me.labelServicioActivo.Name = "labelServicioActivo"
        '
        'TabAplicaciones
        '
        Me.TabAplicaciones.Controls.Add(Me.mainContainer)
        resources.ApplyResources(Me.TabAplicaciones, "TabAplicaciones")
        Me.TabAplicaciones.Name = "TabAplicaciones"
        Me.TabAplicaciones.UseVisualStyleBackColor = True
        '
        'TabFicheros
        '
        Me.TabFicheros.Controls.Add(Me.SplitContainer1)
        resources.ApplyResources(Me.TabFicheros, "TabFicheros")
        Me.TabFicheros.Name = "TabFicheros"
        Me.TabFicheros.UseVisualStyleBackColor = True
        '
        'TabInternet
        '
        Me.TabInternet.Controls.Add(Me.labelLiteInternet)
        Me.TabInternet.Controls.Add(Me.btnAplicarInternet)
        Me.TabInternet.Controls.Add(Me.panelInternet)
        Me.TabInternet.Controls.Add(Me.cbImpedirWebs)
        Me.TabInternet.Controls.Add(Me.cbMonitorizarInternet)
        resources.ApplyResources(Me.TabInternet, "TabInternet")
        Me.TabInternet.Name = "TabInternet"
        Me.TabInternet.UseVisualStyleBackColor = True
        '
        'labelLiteInternet
        '
        resources.ApplyResources(Me.labelLiteInternet, "labelLiteInternet")
        Me.labelLiteInternet.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.labelLiteInternet.Name = "labelLiteInternet"
        '
        'btnAplicarInternet
        '
        Me.btnAplicarInternet.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.btnAplicarInternet, "btnAplicarInternet")
        Me.btnAplicarInternet.Name = "btnAplicarInternet"
        Me.btnAplicarInternet.UseVisualStyleBackColor = False
        '
        'panelInternet
        '
        Me.panelInternet.Controls.Add(Me.lvWebsRestringidas)
        Me.panelInternet.Controls.Add(Me.Panel1)
        resources.ApplyResources(Me.panelInternet, "panelInternet")
        Me.panelInternet.Name = "panelInternet"
        '
        'lvWebsRestringidas
        '
        Me.lvWebsRestringidas.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1})
        resources.ApplyResources(Me.lvWebsRestringidas, "lvWebsRestringidas")
        Me.lvWebsRestringidas.FullRowSelect = True
        Me.lvWebsRestringidas.GridLines = True
        Me.lvWebsRestringidas.HideSelection = False
        Me.lvWebsRestringidas.Name = "lvWebsRestringidas"
        Me.lvWebsRestringidas.UseCompatibleStateImageBehavior = False
        Me.lvWebsRestringidas.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        resources.ApplyResources(Me.ColumnHeader1, "ColumnHeader1")
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.ToolStrip3)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'ToolStrip3
        '
        Me.ToolStrip3.BackColor = System.Drawing.Color.Transparent
        Me.ToolStrip3.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbAñadirPaginaRestringida, Me.tsbEliminarPaginaRestringida})
        resources.ApplyResources(Me.ToolStrip3, "ToolStrip3")
        Me.ToolStrip3.Name = "ToolStrip3"
        Me.ToolStrip3.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        '
        'tsbAñadirPaginaRestringida
        '
        Me.tsbAñadirPaginaRestringida.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        resources.ApplyResources(Me.tsbAñadirPaginaRestringida, "tsbAñadirPaginaRestringida")
        Me.tsbAñadirPaginaRestringida.Name = "tsbAñadirPaginaRestringida"
        '
        'tsbEliminarPaginaRestringida
        '
        Me.tsbEliminarPaginaRestringida.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        resources.ApplyResources(Me.tsbEliminarPaginaRestringida, "tsbEliminarPaginaRestringida")
        Me.tsbEliminarPaginaRestringida.Name = "tsbEliminarPaginaRestringida"
        '
        'cbImpedirWebs
        '
        resources.ApplyResources(Me.cbImpedirWebs, "cbImpedirWebs")
        Me.cbImpedirWebs.Name = "cbImpedirWebs"
        Me.cbImpedirWebs.UseVisualStyleBackColor = True
        '
        'cbMonitorizarInternet
        '
        resources.ApplyResources(Me.cbMonitorizarInternet, "cbMonitorizarInternet")
        Me.cbMonitorizarInternet.Name = "cbMonitorizarInternet"
        Me.cbMonitorizarInternet.UseVisualStyleBackColor = True
        '
        'ToolStripLabel1
        '
        resources.ApplyResources(Me.ToolStripLabel1, "ToolStripLabel1")
        Me.ToolStripLabel1.ForeColor = System.Drawing.Color.White
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        resources.ApplyResources(Me.ToolStripButton1, "ToolStripButton1")
        Me.ToolStripButton1.ForeColor = System.Drawing.Color.White
        Me.ToolStripButton1.Name = "ToolStripButton1"
        '
        'labelBreadCrumb
        '
        resources.ApplyResources(Me.labelBreadCrumb, "labelBreadCrumb")
        Me.labelBreadCrumb.ForeColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.labelBreadCrumb.Margin = New System.Windows.Forms.Padding(5)
        Me.labelBreadCrumb.Name = "labelBreadCrumb"
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripButton3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.ToolStripButton3, "ToolStripButton3")
        Me.ToolStripButton3.Margin = New System.Windows.Forms.Padding(5)
        Me.ToolStripButton3.Name = "ToolStripButton3"
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripButton2.Margin = New System.Windows.Forms.Padding(5)
        Me.ToolStripButton2.Name = "ToolStripButton2"
        resources.ApplyResources(Me.ToolStripButton2, "ToolStripButton2")
        '
        'searchBox
        '
        Me.searchBox.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.searchBox.ForeColor = System.Drawing.SystemColors.WindowFrame
        Me.searchBox.Margin = New System.Windows.Forms.Padding(5, 5, 3, 5)
        Me.searchBox.Name = "searchBox"
        resources.ApplyResources(Me.searchBox, "searchBox")
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripLabel2.ForeColor = System.Drawing.Color.Gray
        Me.ToolStripLabel2.Margin = New System.Windows.Forms.Padding(5)
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        resources.ApplyResources(Me.ToolStripLabel2, "ToolStripLabel2")
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.Color.Transparent
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.labelModoLicencia, Me.labelRegistrarAplicacion, Me.btnPreferencias, Me.ToolStripSeparator3, Me.cbEquipos, Me.labelEquipo})
        resources.ApplyResources(Me.ToolStrip1, "ToolStrip1")
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        '
        'labelModoLicencia
        '
        resources.ApplyResources(Me.labelModoLicencia, "labelModoLicencia")
        Me.labelModoLicencia.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.labelModoLicencia.Name = "labelModoLicencia"
        '
        'labelRegistrarAplicacion
        '
        resources.ApplyResources(Me.labelRegistrarAplicacion, "labelRegistrarAplicacion")
        Me.labelRegistrarAplicacion.IsLink = True
        Me.labelRegistrarAplicacion.Name = "labelRegistrarAplicacion"
        '
        'btnPreferencias
        '
        Me.btnPreferencias.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btnPreferencias.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnPreferencias.Image = My.Resources.Resources.gear1
        resources.ApplyResources(Me.btnPreferencias, "btnPreferencias")
        Me.btnPreferencias.Margin = New System.Windows.Forms.Padding(5)
        Me.btnPreferencias.Name = "btnPreferencias"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripSeparator3.Margin = New System.Windows.Forms.Padding(5)
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        resources.ApplyResources(Me.ToolStripSeparator3, "ToolStripSeparator3")
        '
        'cbEquipos
        '
        Me.cbEquipos.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.cbEquipos.Margin = New System.Windows.Forms.Padding(5)
        Me.cbEquipos.Name = "cbEquipos"
        resources.ApplyResources(Me.cbEquipos, "cbEquipos")
        '
        'labelEquipo
        '
        Me.labelEquipo.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        resources.ApplyResources(Me.labelEquipo, "labelEquipo")
        Me.labelEquipo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.labelEquipo.Name = "labelEquipo"
        '
        'Highlighter1
        '
        Me.Highlighter1.ContainerControl = Me
        resources.ApplyResources(Me.Highlighter1, "Highlighter1")
        Me.Highlighter1.LicenseKey = "YOUR-DOTNETBAR-LICENSE-KEY"
        '
        'TimerCheckCLOPD
        '
        Me.TimerCheckCLOPD.Enabled = True
        Me.TimerCheckCLOPD.Interval = 1000
        '
        'toolTipControl
        '
        Me.toolTipControl.AutoPopDelay = 5000
        Me.toolTipControl.InitialDelay = 100
        Me.toolTipControl.ReshowDelay = 100
        '
        'balloonControl
        '
        Me.balloonControl.AutoPopDelay = 7000
        Me.balloonControl.InitialDelay = 500
        Me.balloonControl.IsBalloon = True
        Me.balloonControl.ReshowDelay = 100
        Me.balloonControl.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.balloonControl.ToolTipTitle = "Help"
        '
        'ToolStripDropDownButton1
        '
        Me.ToolStripDropDownButton1.AutoToolTip = False
        Me.ToolStripDropDownButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripDropDownButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExaminarToolStripMenuItem, Me.ToolStripMenuItem2, Me.AplicacionesMicrosoftOfficeToolStripMenuItem, Me.EscribirNombreManualmenteToolStripMenuItem})
        resources.ApplyResources(Me.ToolStripDropDownButton1, "ToolStripDropDownButton1")
        Me.ToolStripDropDownButton1.Name = "ToolStripDropDownButton1"
        '
        'ExaminarToolStripMenuItem
        '
        Me.ExaminarToolStripMenuItem.Name = "ExaminarToolStripMenuItem"
        resources.ApplyResources(Me.ExaminarToolStripMenuItem, "ExaminarToolStripMenuItem")
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        resources.ApplyResources(Me.ToolStripMenuItem2, "ToolStripMenuItem2")
        '
        'AplicacionesMicrosoftOfficeToolStripMenuItem
        '
        Me.AplicacionesMicrosoftOfficeToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AplicacionesMicrosoftOfficeToolStripMenuItem1, Me.AplicacionesA3ToolStripMenuItem, Me.AplicacionesEurowinToolStripMenuItem, Me.WinsuiteToolStripMenuItem})
        Me.AplicacionesMicrosoftOfficeToolStripMenuItem.Name = "AplicacionesMicrosoftOfficeToolStripMenuItem"
        resources.ApplyResources(Me.AplicacionesMicrosoftOfficeToolStripMenuItem, "AplicacionesMicrosoftOfficeToolStripMenuItem")
        '
        'AplicacionesMicrosoftOfficeToolStripMenuItem1
        '
        Me.AplicacionesMicrosoftOfficeToolStripMenuItem1.Name = "AplicacionesMicrosoftOfficeToolStripMenuItem1"
        resources.ApplyResources(Me.AplicacionesMicrosoftOfficeToolStripMenuItem1, "AplicacionesMicrosoftOfficeToolStripMenuItem1")
        '
        'AplicacionesA3ToolStripMenuItem
        '
        Me.AplicacionesA3ToolStripMenuItem.Name = "AplicacionesA3ToolStripMenuItem"
        resources.ApplyResources(Me.AplicacionesA3ToolStripMenuItem, "AplicacionesA3ToolStripMenuItem")
        '
        'AplicacionesEurowinToolStripMenuItem
        '
        Me.AplicacionesEurowinToolStripMenuItem.Name = "AplicacionesEurowinToolStripMenuItem"
        resources.ApplyResources(Me.AplicacionesEurowinToolStripMenuItem, "AplicacionesEurowinToolStripMenuItem")
        '
        'WinsuiteToolStripMenuItem
        '
        Me.WinsuiteToolStripMenuItem.Name = "WinsuiteToolStripMenuItem"
        resources.ApplyResources(Me.WinsuiteToolStripMenuItem, "WinsuiteToolStripMenuItem")
        '
        'EscribirNombreManualmenteToolStripMenuItem
        '
        Me.EscribirNombreManualmenteToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EscribaElNombreDeLaAplicaciónYPulseIntroToolStripMenuItem, Me.ToolStripTextBox1})
        Me.EscribirNombreManualmenteToolStripMenuItem.Name = "EscribirNombreManualmenteToolStripMenuItem"
        resources.ApplyResources(Me.EscribirNombreManualmenteToolStripMenuItem, "EscribirNombreManualmenteToolStripMenuItem")
        '
        'EscribaElNombreDeLaAplicaciónYPulseIntroToolStripMenuItem
        '
        resources.ApplyResources(Me.EscribaElNombreDeLaAplicaciónYPulseIntroToolStripMenuItem, "EscribaElNombreDeLaAplicaciónYPulseIntroToolStripMenuItem")
        Me.EscribaElNombreDeLaAplicaciónYPulseIntroToolStripMenuItem.Name = "EscribaElNombreDeLaAplicaciónYPulseIntroToolStripMenuItem"
        '
        'ToolStripTextBox1
        '
        resources.ApplyResources(Me.ToolStripTextBox1, "ToolStripTextBox1")
        Me.ToolStripTextBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ToolStripTextBox1.Name = "ToolStripTextBox1"
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        resources.ApplyResources(Me.ToolStripButton4, "ToolStripButton4")
        Me.ToolStripButton4.Name = "ToolStripButton4"
        '
        'main
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.TabControl)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "main"
        Me.mainContainer.Panel1.ResumeLayout(False)
        Me.mainContainer.Panel2.ResumeLayout(False)
        CType(Me.mainContainer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.mainContainer.ResumeLayout(False)
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        Me.SplitContainer2.Panel2.PerformLayout()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.ResumeLayout(False)
        Me.SplitContainer3.Panel1.ResumeLayout(False)
        Me.SplitContainer3.Panel1.PerformLayout()
        Me.SplitContainer3.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer3.ResumeLayout(False)
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.panelSinAplicaciones.ResumeLayout(False)
        Me.panelSinAplicaciones.PerformLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelConAplicaciones.ResumeLayout(False)
        Me.panelConAplicaciones.PerformLayout()
        CType(Me.pbUsuarios, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.Panel2.PerformLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.SplitContainer4.Panel1.ResumeLayout(False)
        Me.SplitContainer4.Panel2.ResumeLayout(False)
        Me.SplitContainer4.Panel2.PerformLayout()
        CType(Me.SplitContainer4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer4.ResumeLayout(False)
        Me.SplitContainer5.Panel1.ResumeLayout(False)
        Me.SplitContainer5.Panel1.PerformLayout()
        Me.SplitContainer5.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer5.ResumeLayout(False)
        Me.ToolStrip4.ResumeLayout(False)
        Me.ToolStrip4.PerformLayout()
        Me.panelConCarpetas.ResumeLayout(False)
        Me.panelConCarpetas.PerformLayout()
        Me.ContextMenuStripPathClick.ResumeLayout(False)
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelSinCarpetas.ResumeLayout(False)
        Me.panelSinCarpetas.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl.ResumeLayout(False)
        Me.TabResumen.ResumeLayout(False)
        Me.Información.ResumeLayout(False)
        Me.Información.PerformLayout()
        CType(Me.pbInfo3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbInfo2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbInfo1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbActivoInactivo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.stripRojoVerde.ResumeLayout(False)
        Me.stripRojoVerde.PerformLayout()
        Me.TabAplicaciones.ResumeLayout(False)
        Me.TabFicheros.ResumeLayout(False)
        Me.TabInternet.ResumeLayout(False)
        Me.TabInternet.PerformLayout()
        Me.panelInternet.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ToolStrip3.ResumeLayout(False)
        Me.ToolStrip3.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
