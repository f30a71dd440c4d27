Partial Class oldInformes
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(oldInformes))
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.lvAplicaciones = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Equipo = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader6 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.labelNumAplicaciones = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.aplicacionesConsultar = New System.Windows.Forms.ToolStripButton()
        Me.aplicacionesExportarExcel = New System.Windows.Forms.ToolStripButton()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtInfUsuario = New System.Windows.Forms.TextBox()
        Me.aplicacionesCbProceso = New System.Windows.Forms.CheckBox()
        Me.aplicacionesCbUsuario = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtInfProceso = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.aplicacionesCbFecha = New System.Windows.Forms.CheckBox()
        Me.aplicacionesCbEquipo = New System.Windows.Forms.CheckBox()
        Me.DateTimePicker2 = New System.Windows.Forms.DateTimePicker()
        Me.txtInfEquipo = New System.Windows.Forms.TextBox()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.lvFicheros = New System.Windows.Forms.ListView()
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader8 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader9 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader10 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader11 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader12 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader7 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.StatusStrip2 = New System.Windows.Forms.StatusStrip()
        Me.labelNumFicheros = New System.Windows.Forms.ToolStripStatusLabel()
        Me.toolstripFicheros = New System.Windows.Forms.ToolStrip()
        Me.ficherosConsultar = New System.Windows.Forms.ToolStripButton()
        Me.ficherosExportarExcel = New System.Windows.Forms.ToolStripButton()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.ficherosCbProgramaUsado = New System.Windows.Forms.CheckBox()
        Me.ficherosTbProgramaUsado = New System.Windows.Forms.TextBox()
        Me.ficherosCbEquipoAccedido = New System.Windows.Forms.CheckBox()
        Me.ficherosTbEquipoAccedido = New System.Windows.Forms.TextBox()
        Me.ficherosCbUsuario = New System.Windows.Forms.CheckBox()
        Me.ficherosTbUsuario = New System.Windows.Forms.TextBox()
        Me.ficherosTbFichero = New System.Windows.Forms.TextBox()
        Me.ficherosCbTipo = New System.Windows.Forms.CheckBox()
        Me.ficherosCbFichero = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ficherosTbTipo = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ficherosCbFecha = New System.Windows.Forms.CheckBox()
        Me.ficherosCbEquipo = New System.Windows.Forms.CheckBox()
        Me.ficherosDtHasta = New System.Windows.Forms.DateTimePicker()
        Me.ficherosTbEquipo = New System.Windows.Forms.TextBox()
        Me.ficherosDtDesde = New System.Windows.Forms.DateTimePicker()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.lvInternet = New System.Windows.Forms.ListView()
        Me.ColumnHeader13 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader14 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader15 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader16 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader17 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader18 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader19 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.StatusStrip3 = New System.Windows.Forms.StatusStrip()
        Me.labelNumWebs = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStrip3 = New System.Windows.Forms.ToolStrip()
        Me.internetConsultar = New System.Windows.Forms.ToolStripButton()
        Me.internetExportarExcel = New System.Windows.Forms.ToolStripButton()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.internetCbEquipo = New System.Windows.Forms.CheckBox()
        Me.internetTbEquipo = New System.Windows.Forms.TextBox()
        Me.internetCbUsuario = New System.Windows.Forms.CheckBox()
        Me.internetTbUsuario = New System.Windows.Forms.TextBox()
        Me.internetCbIp = New System.Windows.Forms.CheckBox()
        Me.internetTbIp = New System.Windows.Forms.TextBox()
        Me.internetTbPagina = New System.Windows.Forms.TextBox()
        Me.internetCbHost = New System.Windows.Forms.CheckBox()
        Me.internetCbPagina = New System.Windows.Forms.CheckBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.internetTbHost = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.internetCbFecha = New System.Windows.Forms.CheckBox()
        Me.internetCbReferer = New System.Windows.Forms.CheckBox()
        Me.internetDtHasta = New System.Windows.Forms.DateTimePicker()
        Me.internetTbReferer = New System.Windows.Forms.TextBox()
        Me.internetDtDesde = New System.Windows.Forms.DateTimePicker()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.lvCifrados = New System.Windows.Forms.ListView()
        Me.ColumnHeader20 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader21 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader22 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader24 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.StatusStrip4 = New System.Windows.Forms.StatusStrip()
        Me.labelNumEncryptions = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.cifradosConsultar = New System.Windows.Forms.ToolStripButton()
        Me.cifradosExportarExcel = New System.Windows.Forms.ToolStripButton()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.cifradosTbUsuario = New System.Windows.Forms.TextBox()
        Me.CifradosCbFichero = New System.Windows.Forms.CheckBox()
        Me.CifradosCbUsuario = New System.Windows.Forms.CheckBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cifradosTbFichero = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.CifradosCbFecha = New System.Windows.Forms.CheckBox()
        Me.CifradosCbEquipo = New System.Windows.Forms.CheckBox()
        Me.cifradosDtHasta = New System.Windows.Forms.DateTimePicker()
        Me.cifradosTbEquipo = New System.Windows.Forms.TextBox()
        Me.cifradosDtDesde = New System.Windows.Forms.DateTimePicker()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.StatusStrip2.SuspendLayout()
        Me.toolstripFicheros.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.StatusStrip3.SuspendLayout()
        Me.ToolStrip3.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.StatusStrip4.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.TabControl1.ItemSize = New System.Drawing.Size(124, 38)
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Multiline = True
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1029, 601)
        Me.TabControl1.TabIndex = 1
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.lvAplicaciones)
        Me.TabPage1.Controls.Add(Me.StatusStrip1)
        Me.TabPage1.Controls.Add(Me.ToolStrip1)
        Me.TabPage1.Controls.Add(Me.Panel1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 42)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(1021, 555)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Informe de aplicaciones"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'lvAplicaciones
        '
        Me.lvAplicaciones.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.Equipo, Me.ColumnHeader4, Me.ColumnHeader5, Me.ColumnHeader6})
        Me.lvAplicaciones.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvAplicaciones.FullRowSelect = True
        Me.lvAplicaciones.GridLines = True
        Me.lvAplicaciones.Location = New System.Drawing.Point(3, 154)
        Me.lvAplicaciones.Name = "lvAplicaciones"
        Me.lvAplicaciones.Size = New System.Drawing.Size(1015, 376)
        Me.lvAplicaciones.TabIndex = 5
        Me.lvAplicaciones.UseCompatibleStateImageBehavior = False
        Me.lvAplicaciones.View = System.Windows.Forms.View.Details
        Me.lvAplicaciones.VirtualMode = True
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "usuario"
        Me.ColumnHeader1.Width = 70
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Proceso"
        Me.ColumnHeader2.Width = 82
        '
        'Equipo
        '
        Me.Equipo.Text = "Equipo"
        Me.Equipo.Width = 88
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Permitido"
        Me.ColumnHeader4.Width = 74
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Fecha inicio"
        Me.ColumnHeader5.Width = 136
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "Fecha cierre"
        Me.ColumnHeader6.Width = 160
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.labelNumAplicaciones})
        Me.StatusStrip1.Location = New System.Drawing.Point(3, 530)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(1015, 22)
        Me.StatusStrip1.SizingGrip = False
        Me.StatusStrip1.TabIndex = 4
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'labelNumAplicaciones
        '
        Me.labelNumAplicaciones.Name = "labelNumAplicaciones"
        Me.labelNumAplicaciones.Size = New System.Drawing.Size(0, 17)
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.Color.Transparent
        Me.ToolStrip1.BackgroundImage = CType(resources.GetObject("ToolStrip1.BackgroundImage"), System.Drawing.Image)
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.aplicacionesConsultar, Me.aplicacionesExportarExcel})
        Me.ToolStrip1.Location = New System.Drawing.Point(3, 106)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip1.Size = New System.Drawing.Size(1015, 48)
        Me.ToolStrip1.TabIndex = 2
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'aplicacionesConsultar
        '
        Me.aplicacionesConsultar.AutoSize = False
        Me.aplicacionesConsultar.Image = My.Resources.Resources.zoom1
        Me.aplicacionesConsultar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.aplicacionesConsultar.Name = "aplicacionesConsultar"
        Me.aplicacionesConsultar.Size = New System.Drawing.Size(62, 45)
        Me.aplicacionesConsultar.Text = "Consultar"
        Me.aplicacionesConsultar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'aplicacionesExportarExcel
        '
        Me.aplicacionesExportarExcel.AutoSize = False
        Me.aplicacionesExportarExcel.Image = My.Resources.Resources.spreadsheet1
        Me.aplicacionesExportarExcel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.aplicacionesExportarExcel.Name = "aplicacionesExportarExcel"
        Me.aplicacionesExportarExcel.Size = New System.Drawing.Size(100, 45)
        Me.aplicacionesExportarExcel.Text = "Exportar a Excel"
        Me.aplicacionesExportarExcel.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(3, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1015, 103)
        Me.Panel1.TabIndex = 3
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtInfUsuario)
        Me.GroupBox1.Controls.Add(Me.aplicacionesCbProceso)
        Me.GroupBox1.Controls.Add(Me.aplicacionesCbUsuario)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.txtInfProceso)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.aplicacionesCbFecha)
        Me.GroupBox1.Controls.Add(Me.aplicacionesCbEquipo)
        Me.GroupBox1.Controls.Add(Me.DateTimePicker2)
        Me.GroupBox1.Controls.Add(Me.txtInfEquipo)
        Me.GroupBox1.Controls.Add(Me.DateTimePicker1)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1015, 92)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Filtros de la consulta"
        '
        'txtInfUsuario
        '
        Me.txtInfUsuario.Enabled = False
        Me.txtInfUsuario.Location = New System.Drawing.Point(80, 30)
        Me.txtInfUsuario.Name = "txtInfUsuario"
        Me.txtInfUsuario.Size = New System.Drawing.Size(114, 22)
        Me.txtInfUsuario.TabIndex = 38
        '
        'aplicacionesCbProceso
        '
        Me.aplicacionesCbProceso.AutoSize = True
        Me.aplicacionesCbProceso.Location = New System.Drawing.Point(12, 59)
        Me.aplicacionesCbProceso.Name = "aplicacionesCbProceso"
        Me.aplicacionesCbProceso.Size = New System.Drawing.Size(66, 17)
        Me.aplicacionesCbProceso.TabIndex = 41
        Me.aplicacionesCbProceso.Text = "Proceso"
        Me.aplicacionesCbProceso.UseVisualStyleBackColor = True
        '
        'aplicacionesCbUsuario
        '
        Me.aplicacionesCbUsuario.AutoSize = True
        Me.aplicacionesCbUsuario.Location = New System.Drawing.Point(12, 33)
        Me.aplicacionesCbUsuario.Name = "aplicacionesCbUsuario"
        Me.aplicacionesCbUsuario.Size = New System.Drawing.Size(66, 17)
        Me.aplicacionesCbUsuario.TabIndex = 40
        Me.aplicacionesCbUsuario.Text = "Usuario"
        Me.aplicacionesCbUsuario.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(848, 13)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(36, 13)
        Me.Label2.TabIndex = 51
        Me.Label2.Text = "Hasta"
        '
        'txtInfProceso
        '
        Me.txtInfProceso.Enabled = False
        Me.txtInfProceso.Location = New System.Drawing.Point(80, 56)
        Me.txtInfProceso.Name = "txtInfProceso"
        Me.txtInfProceso.Size = New System.Drawing.Size(114, 22)
        Me.txtInfProceso.TabIndex = 39
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(579, 14)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(39, 13)
        Me.Label1.TabIndex = 50
        Me.Label1.Text = "Desde"
        '
        'aplicacionesCbFecha
        '
        Me.aplicacionesCbFecha.AutoSize = True
        Me.aplicacionesCbFecha.Checked = True
        Me.aplicacionesCbFecha.CheckState = System.Windows.Forms.CheckState.Checked
        Me.aplicacionesCbFecha.Location = New System.Drawing.Point(460, 33)
        Me.aplicacionesCbFecha.Name = "aplicacionesCbFecha"
        Me.aplicacionesCbFecha.Size = New System.Drawing.Size(56, 17)
        Me.aplicacionesCbFecha.TabIndex = 42
        Me.aplicacionesCbFecha.Text = "Fecha"
        Me.aplicacionesCbFecha.UseVisualStyleBackColor = True
        '
        'aplicacionesCbEquipo
        '
        Me.aplicacionesCbEquipo.AutoSize = True
        Me.aplicacionesCbEquipo.Location = New System.Drawing.Point(214, 33)
        Me.aplicacionesCbEquipo.Name = "aplicacionesCbEquipo"
        Me.aplicacionesCbEquipo.Size = New System.Drawing.Size(63, 17)
        Me.aplicacionesCbEquipo.TabIndex = 45
        Me.aplicacionesCbEquipo.Text = "Equipo"
        Me.aplicacionesCbEquipo.UseVisualStyleBackColor = True
        '
        'DateTimePicker2
        '
        Me.DateTimePicker2.Location = New System.Drawing.Point(762, 30)
        Me.DateTimePicker2.Name = "DateTimePicker2"
        Me.DateTimePicker2.Size = New System.Drawing.Size(200, 22)
        Me.DateTimePicker2.TabIndex = 47
        '
        'txtInfEquipo
        '
        Me.txtInfEquipo.Enabled = False
        Me.txtInfEquipo.Location = New System.Drawing.Point(282, 30)
        Me.txtInfEquipo.Name = "txtInfEquipo"
        Me.txtInfEquipo.Size = New System.Drawing.Size(107, 22)
        Me.txtInfEquipo.TabIndex = 44
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Location = New System.Drawing.Point(522, 31)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(200, 22)
        Me.DateTimePicker1.TabIndex = 46
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.lvFicheros)
        Me.TabPage2.Controls.Add(Me.StatusStrip2)
        Me.TabPage2.Controls.Add(Me.toolstripFicheros)
        Me.TabPage2.Controls.Add(Me.Panel2)
        Me.TabPage2.Location = New System.Drawing.Point(4, 42)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(1021, 555)
        Me.TabPage2.TabIndex = 4
        Me.TabPage2.Text = "Informe de ficheros"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'lvFicheros
        '
        Me.lvFicheros.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader3, Me.ColumnHeader8, Me.ColumnHeader9, Me.ColumnHeader10, Me.ColumnHeader11, Me.ColumnHeader12, Me.ColumnHeader7})
        Me.lvFicheros.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvFicheros.FullRowSelect = True
        Me.lvFicheros.GridLines = True
        Me.lvFicheros.Location = New System.Drawing.Point(3, 154)
        Me.lvFicheros.Name = "lvFicheros"
        Me.lvFicheros.Size = New System.Drawing.Size(1015, 376)
        Me.lvFicheros.TabIndex = 5
        Me.lvFicheros.UseCompatibleStateImageBehavior = False
        Me.lvFicheros.View = System.Windows.Forms.View.Details
        Me.lvFicheros.VirtualMode = True
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Fichero"
        Me.ColumnHeader3.Width = 351
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "Tipo"
        Me.ColumnHeader8.Width = 88
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "Usuario"
        Me.ColumnHeader9.Width = 86
        '
        'ColumnHeader10
        '
        Me.ColumnHeader10.Text = "Equipo"
        Me.ColumnHeader10.Width = 107
        '
        'ColumnHeader11
        '
        Me.ColumnHeader11.Text = "Equipo accedido"
        Me.ColumnHeader11.Width = 119
        '
        'ColumnHeader12
        '
        Me.ColumnHeader12.Text = "Programa usado"
        Me.ColumnHeader12.Width = 193
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "Fecha"
        Me.ColumnHeader7.Width = 113
        '
        'StatusStrip2
        '
        Me.StatusStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.labelNumFicheros})
        Me.StatusStrip2.Location = New System.Drawing.Point(3, 530)
        Me.StatusStrip2.Name = "StatusStrip2"
        Me.StatusStrip2.Size = New System.Drawing.Size(1015, 22)
        Me.StatusStrip2.SizingGrip = False
        Me.StatusStrip2.TabIndex = 4
        Me.StatusStrip2.Text = "StatusStrip2"
        '
        'labelNumFicheros
        '
        Me.labelNumFicheros.Name = "labelNumFicheros"
        Me.labelNumFicheros.Size = New System.Drawing.Size(0, 17)
        '
        'toolstripFicheros
        '
        Me.toolstripFicheros.BackColor = System.Drawing.Color.Transparent
        Me.toolstripFicheros.BackgroundImage = CType(resources.GetObject("toolstripFicheros.BackgroundImage"), System.Drawing.Image)
        Me.toolstripFicheros.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.toolstripFicheros.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ficherosConsultar, Me.ficherosExportarExcel})
        Me.toolstripFicheros.Location = New System.Drawing.Point(3, 106)
        Me.toolstripFicheros.Name = "toolstripFicheros"
        Me.toolstripFicheros.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.toolstripFicheros.Size = New System.Drawing.Size(1015, 48)
        Me.toolstripFicheros.TabIndex = 2
        Me.toolstripFicheros.Text = "ToolStrip2"
        '
        'ficherosConsultar
        '
        Me.ficherosConsultar.AutoSize = False
        Me.ficherosConsultar.Image = My.Resources.Resources.zoom1
        Me.ficherosConsultar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ficherosConsultar.Name = "ficherosConsultar"
        Me.ficherosConsultar.Size = New System.Drawing.Size(62, 45)
        Me.ficherosConsultar.Text = "Consultar"
        Me.ficherosConsultar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ficherosExportarExcel
        '
        Me.ficherosExportarExcel.AutoSize = False
        Me.ficherosExportarExcel.Image = My.Resources.Resources.spreadsheet1
        Me.ficherosExportarExcel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ficherosExportarExcel.Name = "ficherosExportarExcel"
        Me.ficherosExportarExcel.Size = New System.Drawing.Size(100, 45)
        Me.ficherosExportarExcel.Text = "Exportar a Excel"
        Me.ficherosExportarExcel.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.GroupBox2)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(3, 3)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1015, 103)
        Me.Panel2.TabIndex = 3
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.ficherosCbProgramaUsado)
        Me.GroupBox2.Controls.Add(Me.ficherosTbProgramaUsado)
        Me.GroupBox2.Controls.Add(Me.ficherosCbEquipoAccedido)
        Me.GroupBox2.Controls.Add(Me.ficherosTbEquipoAccedido)
        Me.GroupBox2.Controls.Add(Me.ficherosCbUsuario)
        Me.GroupBox2.Controls.Add(Me.ficherosTbUsuario)
        Me.GroupBox2.Controls.Add(Me.ficherosTbFichero)
        Me.GroupBox2.Controls.Add(Me.ficherosCbTipo)
        Me.GroupBox2.Controls.Add(Me.ficherosCbFichero)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.ficherosTbTipo)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.ficherosCbFecha)
        Me.GroupBox2.Controls.Add(Me.ficherosCbEquipo)
        Me.GroupBox2.Controls.Add(Me.ficherosDtHasta)
        Me.GroupBox2.Controls.Add(Me.ficherosTbEquipo)
        Me.GroupBox2.Controls.Add(Me.ficherosDtDesde)
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox2.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(1015, 92)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Filtros de la consulta"
        '
        'ficherosCbProgramaUsado
        '
        Me.ficherosCbProgramaUsado.AutoSize = True
        Me.ficherosCbProgramaUsado.Location = New System.Drawing.Point(659, 63)
        Me.ficherosCbProgramaUsado.Name = "ficherosCbProgramaUsado"
        Me.ficherosCbProgramaUsado.Size = New System.Drawing.Size(110, 17)
        Me.ficherosCbProgramaUsado.TabIndex = 57
        Me.ficherosCbProgramaUsado.Text = "Programa usado"
        Me.ficherosCbProgramaUsado.UseVisualStyleBackColor = True
        '
        'ficherosTbProgramaUsado
        '
        Me.ficherosTbProgramaUsado.Enabled = False
        Me.ficherosTbProgramaUsado.Location = New System.Drawing.Point(775, 60)
        Me.ficherosTbProgramaUsado.Name = "ficherosTbProgramaUsado"
        Me.ficherosTbProgramaUsado.Size = New System.Drawing.Size(118, 22)
        Me.ficherosTbProgramaUsado.TabIndex = 56
        '
        'ficherosCbEquipoAccedido
        '
        Me.ficherosCbEquipoAccedido.AutoSize = True
        Me.ficherosCbEquipoAccedido.Location = New System.Drawing.Point(423, 63)
        Me.ficherosCbEquipoAccedido.Name = "ficherosCbEquipoAccedido"
        Me.ficherosCbEquipoAccedido.Size = New System.Drawing.Size(112, 17)
        Me.ficherosCbEquipoAccedido.TabIndex = 55
        Me.ficherosCbEquipoAccedido.Text = "Equipo accedido"
        Me.ficherosCbEquipoAccedido.UseVisualStyleBackColor = True
        '
        'ficherosTbEquipoAccedido
        '
        Me.ficherosTbEquipoAccedido.Enabled = False
        Me.ficherosTbEquipoAccedido.Location = New System.Drawing.Point(541, 60)
        Me.ficherosTbEquipoAccedido.Name = "ficherosTbEquipoAccedido"
        Me.ficherosTbEquipoAccedido.Size = New System.Drawing.Size(107, 22)
        Me.ficherosTbEquipoAccedido.TabIndex = 54
        '
        'ficherosCbUsuario
        '
        Me.ficherosCbUsuario.AutoSize = True
        Me.ficherosCbUsuario.Location = New System.Drawing.Point(214, 32)
        Me.ficherosCbUsuario.Name = "ficherosCbUsuario"
        Me.ficherosCbUsuario.Size = New System.Drawing.Size(66, 17)
        Me.ficherosCbUsuario.TabIndex = 53
        Me.ficherosCbUsuario.Text = "Usuario"
        Me.ficherosCbUsuario.UseVisualStyleBackColor = True
        '
        'ficherosTbUsuario
        '
        Me.ficherosTbUsuario.Enabled = False
        Me.ficherosTbUsuario.Location = New System.Drawing.Point(282, 29)
        Me.ficherosTbUsuario.Name = "ficherosTbUsuario"
        Me.ficherosTbUsuario.Size = New System.Drawing.Size(107, 22)
        Me.ficherosTbUsuario.TabIndex = 52
        '
        'ficherosTbFichero
        '
        Me.ficherosTbFichero.Enabled = False
        Me.ficherosTbFichero.Location = New System.Drawing.Point(80, 30)
        Me.ficherosTbFichero.Name = "ficherosTbFichero"
        Me.ficherosTbFichero.Size = New System.Drawing.Size(114, 22)
        Me.ficherosTbFichero.TabIndex = 38
        '
        'ficherosCbTipo
        '
        Me.ficherosCbTipo.AutoSize = True
        Me.ficherosCbTipo.Location = New System.Drawing.Point(12, 59)
        Me.ficherosCbTipo.Name = "ficherosCbTipo"
        Me.ficherosCbTipo.Size = New System.Drawing.Size(48, 17)
        Me.ficherosCbTipo.TabIndex = 41
        Me.ficherosCbTipo.Text = "Tipo"
        Me.ficherosCbTipo.UseVisualStyleBackColor = True
        '
        'ficherosCbFichero
        '
        Me.ficherosCbFichero.AutoSize = True
        Me.ficherosCbFichero.Location = New System.Drawing.Point(12, 33)
        Me.ficherosCbFichero.Name = "ficherosCbFichero"
        Me.ficherosCbFichero.Size = New System.Drawing.Size(64, 17)
        Me.ficherosCbFichero.TabIndex = 40
        Me.ficherosCbFichero.Text = "Fichero"
        Me.ficherosCbFichero.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(811, 12)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(36, 13)
        Me.Label3.TabIndex = 51
        Me.Label3.Text = "Hasta"
        '
        'ficherosTbTipo
        '
        Me.ficherosTbTipo.Enabled = False
        Me.ficherosTbTipo.Location = New System.Drawing.Point(80, 56)
        Me.ficherosTbTipo.Name = "ficherosTbTipo"
        Me.ficherosTbTipo.Size = New System.Drawing.Size(114, 22)
        Me.ficherosTbTipo.TabIndex = 39
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(542, 13)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(39, 13)
        Me.Label4.TabIndex = 50
        Me.Label4.Text = "Desde"
        '
        'ficherosCbFecha
        '
        Me.ficherosCbFecha.AutoSize = True
        Me.ficherosCbFecha.Checked = True
        Me.ficherosCbFecha.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ficherosCbFecha.Location = New System.Drawing.Point(423, 33)
        Me.ficherosCbFecha.Name = "ficherosCbFecha"
        Me.ficherosCbFecha.Size = New System.Drawing.Size(56, 17)
        Me.ficherosCbFecha.TabIndex = 42
        Me.ficherosCbFecha.Text = "Fecha"
        Me.ficherosCbFecha.UseVisualStyleBackColor = True
        '
        'ficherosCbEquipo
        '
        Me.ficherosCbEquipo.AutoSize = True
        Me.ficherosCbEquipo.Location = New System.Drawing.Point(214, 59)
        Me.ficherosCbEquipo.Name = "ficherosCbEquipo"
        Me.ficherosCbEquipo.Size = New System.Drawing.Size(63, 17)
        Me.ficherosCbEquipo.TabIndex = 45
        Me.ficherosCbEquipo.Text = "Equipo"
        Me.ficherosCbEquipo.UseVisualStyleBackColor = True
        '
        'ficherosDtHasta
        '
        Me.ficherosDtHasta.Location = New System.Drawing.Point(725, 29)
        Me.ficherosDtHasta.Name = "ficherosDtHasta"
        Me.ficherosDtHasta.Size = New System.Drawing.Size(200, 22)
        Me.ficherosDtHasta.TabIndex = 47
        '
        'ficherosTbEquipo
        '
        Me.ficherosTbEquipo.Enabled = False
        Me.ficherosTbEquipo.Location = New System.Drawing.Point(282, 56)
        Me.ficherosTbEquipo.Name = "ficherosTbEquipo"
        Me.ficherosTbEquipo.Size = New System.Drawing.Size(107, 22)
        Me.ficherosTbEquipo.TabIndex = 44
        '
        'ficherosDtDesde
        '
        Me.ficherosDtDesde.Location = New System.Drawing.Point(485, 30)
        Me.ficherosDtDesde.Name = "ficherosDtDesde"
        Me.ficherosDtDesde.Size = New System.Drawing.Size(200, 22)
        Me.ficherosDtDesde.TabIndex = 46
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.lvInternet)
        Me.TabPage5.Controls.Add(Me.StatusStrip3)
        Me.TabPage5.Controls.Add(Me.ToolStrip3)
        Me.TabPage5.Controls.Add(Me.Panel3)
        Me.TabPage5.Location = New System.Drawing.Point(4, 42)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(1021, 555)
        Me.TabPage5.TabIndex = 5
        Me.TabPage5.Text = "Informe de páginas web visitadas"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'lvInternet
        '
        Me.lvInternet.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader13, Me.ColumnHeader14, Me.ColumnHeader15, Me.ColumnHeader16, Me.ColumnHeader17, Me.ColumnHeader18, Me.ColumnHeader19})
        Me.lvInternet.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvInternet.FullRowSelect = True
        Me.lvInternet.GridLines = True
        Me.lvInternet.Location = New System.Drawing.Point(3, 154)
        Me.lvInternet.Name = "lvInternet"
        Me.lvInternet.Size = New System.Drawing.Size(1015, 376)
        Me.lvInternet.TabIndex = 5
        Me.lvInternet.UseCompatibleStateImageBehavior = False
        Me.lvInternet.View = System.Windows.Forms.View.Details
        Me.lvInternet.VirtualMode = True
        '
        'ColumnHeader13
        '
        Me.ColumnHeader13.Text = "Página"
        Me.ColumnHeader13.Width = 295
        '
        'ColumnHeader14
        '
        Me.ColumnHeader14.Text = "Host"
        Me.ColumnHeader14.Width = 151
        '
        'ColumnHeader15
        '
        Me.ColumnHeader15.Text = "Referer"
        Me.ColumnHeader15.Width = 166
        '
        'ColumnHeader16
        '
        Me.ColumnHeader16.Text = "IP"
        Me.ColumnHeader16.Width = 136
        '
        'ColumnHeader17
        '
        Me.ColumnHeader17.Text = "Usuario"
        Me.ColumnHeader17.Width = 136
        '
        'ColumnHeader18
        '
        Me.ColumnHeader18.Text = "Equipo"
        Me.ColumnHeader18.Width = 120
        '
        'ColumnHeader19
        '
        Me.ColumnHeader19.Text = "Fecha"
        Me.ColumnHeader19.Width = 114
        '
        'StatusStrip3
        '
        Me.StatusStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.labelNumWebs})
        Me.StatusStrip3.Location = New System.Drawing.Point(3, 530)
        Me.StatusStrip3.Name = "StatusStrip3"
        Me.StatusStrip3.Size = New System.Drawing.Size(1015, 22)
        Me.StatusStrip3.SizingGrip = False
        Me.StatusStrip3.TabIndex = 4
        Me.StatusStrip3.Text = "StatusStrip3"
        '
        'labelNumWebs
        '
        Me.labelNumWebs.Name = "labelNumWebs"
        Me.labelNumWebs.Size = New System.Drawing.Size(0, 17)
        '
        'ToolStrip3
        '
        Me.ToolStrip3.BackColor = System.Drawing.Color.Transparent
        Me.ToolStrip3.BackgroundImage = CType(resources.GetObject("ToolStrip3.BackgroundImage"), System.Drawing.Image)
        Me.ToolStrip3.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.internetConsultar, Me.internetExportarExcel})
        Me.ToolStrip3.Location = New System.Drawing.Point(3, 106)
        Me.ToolStrip3.Name = "ToolStrip3"
        Me.ToolStrip3.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip3.Size = New System.Drawing.Size(1015, 48)
        Me.ToolStrip3.TabIndex = 2
        Me.ToolStrip3.Text = "ToolStrip3"
        '
        'internetConsultar
        '
        Me.internetConsultar.AutoSize = False
        Me.internetConsultar.Image = My.Resources.Resources.zoom1
        Me.internetConsultar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.internetConsultar.Name = "internetConsultar"
        Me.internetConsultar.Size = New System.Drawing.Size(62, 45)
        Me.internetConsultar.Text = "Consultar"
        Me.internetConsultar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'internetExportarExcel
        '
        Me.internetExportarExcel.AutoSize = False
        Me.internetExportarExcel.Image = My.Resources.Resources.spreadsheet1
        Me.internetExportarExcel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.internetExportarExcel.Name = "internetExportarExcel"
        Me.internetExportarExcel.Size = New System.Drawing.Size(100, 45)
        Me.internetExportarExcel.Text = "Exportar a Excel"
        Me.internetExportarExcel.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.GroupBox3)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.Location = New System.Drawing.Point(3, 3)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1015, 103)
        Me.Panel3.TabIndex = 3
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.internetCbEquipo)
        Me.GroupBox3.Controls.Add(Me.internetTbEquipo)
        Me.GroupBox3.Controls.Add(Me.internetCbUsuario)
        Me.GroupBox3.Controls.Add(Me.internetTbUsuario)
        Me.GroupBox3.Controls.Add(Me.internetCbIp)
        Me.GroupBox3.Controls.Add(Me.internetTbIp)
        Me.GroupBox3.Controls.Add(Me.internetTbPagina)
        Me.GroupBox3.Controls.Add(Me.internetCbHost)
        Me.GroupBox3.Controls.Add(Me.internetCbPagina)
        Me.GroupBox3.Controls.Add(Me.Label5)
        Me.GroupBox3.Controls.Add(Me.internetTbHost)
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Controls.Add(Me.internetCbFecha)
        Me.GroupBox3.Controls.Add(Me.internetCbReferer)
        Me.GroupBox3.Controls.Add(Me.internetDtHasta)
        Me.GroupBox3.Controls.Add(Me.internetTbReferer)
        Me.GroupBox3.Controls.Add(Me.internetDtDesde)
        Me.GroupBox3.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox3.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(1015, 92)
        Me.GroupBox3.TabIndex = 0
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Filtros de la consulta"
        '
        'internetCbEquipo
        '
        Me.internetCbEquipo.AutoSize = True
        Me.internetCbEquipo.Location = New System.Drawing.Point(617, 63)
        Me.internetCbEquipo.Name = "internetCbEquipo"
        Me.internetCbEquipo.Size = New System.Drawing.Size(63, 17)
        Me.internetCbEquipo.TabIndex = 57
        Me.internetCbEquipo.Text = "Equipo"
        Me.internetCbEquipo.UseVisualStyleBackColor = True
        '
        'internetTbEquipo
        '
        Me.internetTbEquipo.Enabled = False
        Me.internetTbEquipo.Location = New System.Drawing.Point(685, 60)
        Me.internetTbEquipo.Name = "internetTbEquipo"
        Me.internetTbEquipo.Size = New System.Drawing.Size(107, 22)
        Me.internetTbEquipo.TabIndex = 56
        '
        'internetCbUsuario
        '
        Me.internetCbUsuario.AutoSize = True
        Me.internetCbUsuario.Location = New System.Drawing.Point(423, 63)
        Me.internetCbUsuario.Name = "internetCbUsuario"
        Me.internetCbUsuario.Size = New System.Drawing.Size(66, 17)
        Me.internetCbUsuario.TabIndex = 55
        Me.internetCbUsuario.Text = "Usuario"
        Me.internetCbUsuario.UseVisualStyleBackColor = True
        '
        'internetTbUsuario
        '
        Me.internetTbUsuario.Enabled = False
        Me.internetTbUsuario.Location = New System.Drawing.Point(491, 60)
        Me.internetTbUsuario.Name = "internetTbUsuario"
        Me.internetTbUsuario.Size = New System.Drawing.Size(107, 22)
        Me.internetTbUsuario.TabIndex = 54
        '
        'internetCbIp
        '
        Me.internetCbIp.AutoSize = True
        Me.internetCbIp.Location = New System.Drawing.Point(214, 59)
        Me.internetCbIp.Name = "internetCbIp"
        Me.internetCbIp.Size = New System.Drawing.Size(35, 17)
        Me.internetCbIp.TabIndex = 53
        Me.internetCbIp.Text = "IP"
        Me.internetCbIp.UseVisualStyleBackColor = True
        '
        'internetTbIp
        '
        Me.internetTbIp.Enabled = False
        Me.internetTbIp.Location = New System.Drawing.Point(282, 57)
        Me.internetTbIp.Name = "internetTbIp"
        Me.internetTbIp.Size = New System.Drawing.Size(107, 22)
        Me.internetTbIp.TabIndex = 52
        '
        'internetTbPagina
        '
        Me.internetTbPagina.Enabled = False
        Me.internetTbPagina.Location = New System.Drawing.Point(80, 30)
        Me.internetTbPagina.Name = "internetTbPagina"
        Me.internetTbPagina.Size = New System.Drawing.Size(114, 22)
        Me.internetTbPagina.TabIndex = 38
        '
        'internetCbHost
        '
        Me.internetCbHost.AutoSize = True
        Me.internetCbHost.Location = New System.Drawing.Point(12, 59)
        Me.internetCbHost.Name = "internetCbHost"
        Me.internetCbHost.Size = New System.Drawing.Size(50, 17)
        Me.internetCbHost.TabIndex = 41
        Me.internetCbHost.Text = "Host"
        Me.internetCbHost.UseVisualStyleBackColor = True
        '
        'internetCbPagina
        '
        Me.internetCbPagina.AutoSize = True
        Me.internetCbPagina.Location = New System.Drawing.Point(12, 33)
        Me.internetCbPagina.Name = "internetCbPagina"
        Me.internetCbPagina.Size = New System.Drawing.Size(61, 17)
        Me.internetCbPagina.TabIndex = 40
        Me.internetCbPagina.Text = "Página"
        Me.internetCbPagina.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(816, 12)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(36, 13)
        Me.Label5.TabIndex = 51
        Me.Label5.Text = "Hasta"
        '
        'internetTbHost
        '
        Me.internetTbHost.Enabled = False
        Me.internetTbHost.Location = New System.Drawing.Point(80, 56)
        Me.internetTbHost.Name = "internetTbHost"
        Me.internetTbHost.Size = New System.Drawing.Size(114, 22)
        Me.internetTbHost.TabIndex = 39
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(547, 13)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(39, 13)
        Me.Label6.TabIndex = 50
        Me.Label6.Text = "Desde"
        '
        'internetCbFecha
        '
        Me.internetCbFecha.AutoSize = True
        Me.internetCbFecha.Checked = True
        Me.internetCbFecha.CheckState = System.Windows.Forms.CheckState.Checked
        Me.internetCbFecha.Location = New System.Drawing.Point(423, 33)
        Me.internetCbFecha.Name = "internetCbFecha"
        Me.internetCbFecha.Size = New System.Drawing.Size(56, 17)
        Me.internetCbFecha.TabIndex = 42
        Me.internetCbFecha.Text = "Fecha"
        Me.internetCbFecha.UseVisualStyleBackColor = True
        '
        'internetCbReferer
        '
        Me.internetCbReferer.AutoSize = True
        Me.internetCbReferer.Location = New System.Drawing.Point(214, 32)
        Me.internetCbReferer.Name = "internetCbReferer"
        Me.internetCbReferer.Size = New System.Drawing.Size(63, 17)
        Me.internetCbReferer.TabIndex = 45
        Me.internetCbReferer.Text = "Referer"
        Me.internetCbReferer.UseVisualStyleBackColor = True
        '
        'internetDtHasta
        '
        Me.internetDtHasta.Location = New System.Drawing.Point(730, 29)
        Me.internetDtHasta.Name = "internetDtHasta"
        Me.internetDtHasta.Size = New System.Drawing.Size(200, 22)
        Me.internetDtHasta.TabIndex = 47
        '
        'internetTbReferer
        '
        Me.internetTbReferer.Enabled = False
        Me.internetTbReferer.Location = New System.Drawing.Point(282, 29)
        Me.internetTbReferer.Name = "internetTbReferer"
        Me.internetTbReferer.Size = New System.Drawing.Size(107, 22)
        Me.internetTbReferer.TabIndex = 44
        '
        'internetDtDesde
        '
        Me.internetDtDesde.Location = New System.Drawing.Point(490, 30)
        Me.internetDtDesde.Name = "internetDtDesde"
        Me.internetDtDesde.Size = New System.Drawing.Size(200, 22)
        Me.internetDtDesde.TabIndex = 46
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.lvCifrados)
        Me.TabPage3.Controls.Add(Me.StatusStrip4)
        Me.TabPage3.Controls.Add(Me.ToolStrip2)
        Me.TabPage3.Controls.Add(Me.Panel4)
        Me.TabPage3.Location = New System.Drawing.Point(4, 42)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(1021, 555)
        Me.TabPage3.TabIndex = 6
        Me.TabPage3.Text = "Informe de cifrados"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'lvCifrados
        '
        Me.lvCifrados.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader20, Me.ColumnHeader21, Me.ColumnHeader22, Me.ColumnHeader24})
        Me.lvCifrados.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvCifrados.FullRowSelect = True
        Me.lvCifrados.GridLines = True
        Me.lvCifrados.Location = New System.Drawing.Point(3, 145)
        Me.lvCifrados.Name = "lvCifrados"
        Me.lvCifrados.Size = New System.Drawing.Size(1015, 385)
        Me.lvCifrados.TabIndex = 5
        Me.lvCifrados.UseCompatibleStateImageBehavior = False
        Me.lvCifrados.View = System.Windows.Forms.View.Details
        Me.lvCifrados.VirtualMode = True
        '
        'ColumnHeader20
        '
        Me.ColumnHeader20.Text = "usuario"
        Me.ColumnHeader20.Width = 157
        '
        'ColumnHeader21
        '
        Me.ColumnHeader21.Text = "Fichero"
        Me.ColumnHeader21.Width = 432
        '
        'ColumnHeader22
        '
        Me.ColumnHeader22.Text = "Equipo"
        Me.ColumnHeader22.Width = 116
        '
        'ColumnHeader24
        '
        Me.ColumnHeader24.Text = "Fecha"
        Me.ColumnHeader24.Width = 174
        '
        'StatusStrip4
        '
        Me.StatusStrip4.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.labelNumEncryptions})
        Me.StatusStrip4.Location = New System.Drawing.Point(3, 530)
        Me.StatusStrip4.Name = "StatusStrip4"
        Me.StatusStrip4.Size = New System.Drawing.Size(1015, 22)
        Me.StatusStrip4.SizingGrip = False
        Me.StatusStrip4.TabIndex = 4
        Me.StatusStrip4.Text = "StatusStrip4"
        '
        'labelNumEncryptions
        '
        Me.labelNumEncryptions.Name = "labelNumEncryptions"
        Me.labelNumEncryptions.Size = New System.Drawing.Size(0, 17)
        '
        'ToolStrip2
        '
        Me.ToolStrip2.BackColor = System.Drawing.Color.Transparent
        Me.ToolStrip2.BackgroundImage = CType(resources.GetObject("ToolStrip2.BackgroundImage"), System.Drawing.Image)
        Me.ToolStrip2.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cifradosConsultar, Me.cifradosExportarExcel})
        Me.ToolStrip2.Location = New System.Drawing.Point(3, 97)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip2.Size = New System.Drawing.Size(1015, 48)
        Me.ToolStrip2.TabIndex = 2
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'cifradosConsultar
        '
        Me.cifradosConsultar.AutoSize = False
        Me.cifradosConsultar.Image = My.Resources.Resources.zoom1
        Me.cifradosConsultar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cifradosConsultar.Name = "cifradosConsultar"
        Me.cifradosConsultar.Size = New System.Drawing.Size(62, 45)
        Me.cifradosConsultar.Text = "Consultar"
        Me.cifradosConsultar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'cifradosExportarExcel
        '
        Me.cifradosExportarExcel.AutoSize = False
        Me.cifradosExportarExcel.Image = My.Resources.Resources.spreadsheet1
        Me.cifradosExportarExcel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cifradosExportarExcel.Name = "cifradosExportarExcel"
        Me.cifradosExportarExcel.Size = New System.Drawing.Size(100, 45)
        Me.cifradosExportarExcel.Text = "Exportar a Excel"
        Me.cifradosExportarExcel.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.GroupBox4)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel4.Location = New System.Drawing.Point(3, 3)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(1015, 94)
        Me.Panel4.TabIndex = 3
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.cifradosTbUsuario)
        Me.GroupBox4.Controls.Add(Me.CifradosCbFichero)
        Me.GroupBox4.Controls.Add(Me.CifradosCbUsuario)
        Me.GroupBox4.Controls.Add(Me.Label7)
        Me.GroupBox4.Controls.Add(Me.cifradosTbFichero)
        Me.GroupBox4.Controls.Add(Me.Label8)
        Me.GroupBox4.Controls.Add(Me.CifradosCbFecha)
        Me.GroupBox4.Controls.Add(Me.CifradosCbEquipo)
        Me.GroupBox4.Controls.Add(Me.cifradosDtHasta)
        Me.GroupBox4.Controls.Add(Me.cifradosTbEquipo)
        Me.GroupBox4.Controls.Add(Me.cifradosDtDesde)
        Me.GroupBox4.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox4.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox4.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(1015, 92)
        Me.GroupBox4.TabIndex = 0
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Filtros de la consulta"
        '
        'cifradosTbUsuario
        '
        Me.cifradosTbUsuario.Enabled = False
        Me.cifradosTbUsuario.Location = New System.Drawing.Point(80, 30)
        Me.cifradosTbUsuario.Name = "cifradosTbUsuario"
        Me.cifradosTbUsuario.Size = New System.Drawing.Size(114, 22)
        Me.cifradosTbUsuario.TabIndex = 38
        '
        'CifradosCbFichero
        '
        Me.CifradosCbFichero.AutoSize = True
        Me.CifradosCbFichero.Location = New System.Drawing.Point(12, 59)
        Me.CifradosCbFichero.Name = "CifradosCbFichero"
        Me.CifradosCbFichero.Size = New System.Drawing.Size(64, 17)
        Me.CifradosCbFichero.TabIndex = 41
        Me.CifradosCbFichero.Text = "Fichero"
        Me.CifradosCbFichero.UseVisualStyleBackColor = True
        '
        'CifradosCbUsuario
        '
        Me.CifradosCbUsuario.AutoSize = True
        Me.CifradosCbUsuario.Location = New System.Drawing.Point(12, 33)
        Me.CifradosCbUsuario.Name = "CifradosCbUsuario"
        Me.CifradosCbUsuario.Size = New System.Drawing.Size(66, 17)
        Me.CifradosCbUsuario.TabIndex = 40
        Me.CifradosCbUsuario.Text = "Usuario"
        Me.CifradosCbUsuario.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(848, 13)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(36, 13)
        Me.Label7.TabIndex = 51
        Me.Label7.Text = "Hasta"
        '
        'cifradosTbFichero
        '
        Me.cifradosTbFichero.Enabled = False
        Me.cifradosTbFichero.Location = New System.Drawing.Point(80, 56)
        Me.cifradosTbFichero.Name = "cifradosTbFichero"
        Me.cifradosTbFichero.Size = New System.Drawing.Size(114, 22)
        Me.cifradosTbFichero.TabIndex = 39
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(579, 14)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(39, 13)
        Me.Label8.TabIndex = 50
        Me.Label8.Text = "Desde"
        '
        'CifradosCbFecha
        '
        Me.CifradosCbFecha.AutoSize = True
        Me.CifradosCbFecha.Checked = True
        Me.CifradosCbFecha.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CifradosCbFecha.Location = New System.Drawing.Point(460, 33)
        Me.CifradosCbFecha.Name = "CifradosCbFecha"
        Me.CifradosCbFecha.Size = New System.Drawing.Size(56, 17)
        Me.CifradosCbFecha.TabIndex = 42
        Me.CifradosCbFecha.Text = "Fecha"
        Me.CifradosCbFecha.UseVisualStyleBackColor = True
        '
        'CifradosCbEquipo
        '
        Me.CifradosCbEquipo.AutoSize = True
        Me.CifradosCbEquipo.Location = New System.Drawing.Point(214, 33)
        Me.CifradosCbEquipo.Name = "CifradosCbEquipo"
        Me.CifradosCbEquipo.Size = New System.Drawing.Size(63, 17)
        Me.CifradosCbEquipo.TabIndex = 45
        Me.CifradosCbEquipo.Text = "Equipo"
        Me.CifradosCbEquipo.UseVisualStyleBackColor = True
        '
        'cifradosDtHasta
        '
        Me.cifradosDtHasta.Location = New System.Drawing.Point(762, 30)
        Me.cifradosDtHasta.Name = "cifradosDtHasta"
        Me.cifradosDtHasta.Size = New System.Drawing.Size(200, 22)
        Me.cifradosDtHasta.TabIndex = 47
        '
        'cifradosTbEquipo
        '
        Me.cifradosTbEquipo.Enabled = False
        Me.cifradosTbEquipo.Location = New System.Drawing.Point(282, 30)
        Me.cifradosTbEquipo.Name = "cifradosTbEquipo"
        Me.cifradosTbEquipo.Size = New System.Drawing.Size(107, 22)
        Me.cifradosTbEquipo.TabIndex = 44
        '
        'cifradosDtDesde
        '
        Me.cifradosDtDesde.Location = New System.Drawing.Point(522, 31)
        Me.cifradosDtDesde.Name = "cifradosDtDesde"
        Me.cifradosDtDesde.Size = New System.Drawing.Size(200, 22)
        Me.cifradosDtDesde.TabIndex = 46
        '
        'oldInformes
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1029, 601)
        Me.Controls.Add(Me.TabControl1)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "oldInformes"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Informes de la monitorización (versión 4.4 y anteriores)"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.StatusStrip2.ResumeLayout(False)
        Me.StatusStrip2.PerformLayout()
        Me.toolstripFicheros.ResumeLayout(False)
        Me.toolstripFicheros.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        Me.StatusStrip3.ResumeLayout(False)
        Me.StatusStrip3.PerformLayout()
        Me.ToolStrip3.ResumeLayout(False)
        Me.ToolStrip3.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.StatusStrip4.ResumeLayout(False)
        Me.StatusStrip4.PerformLayout()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
