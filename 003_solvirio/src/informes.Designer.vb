Partial Class informes
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(informes))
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
        Me.aplicacionesGrafica = New System.Windows.Forms.ToolStripSplitButton()
        Me.PieToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BarsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtInfUsuario = New System.Windows.Forms.ComboBox()
        Me.txtInfEquipo = New System.Windows.Forms.ComboBox()
        Me.aplicacionesCbProceso = New System.Windows.Forms.CheckBox()
        Me.aplicacionesCbUsuario = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtInfProceso = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.aplicacionesCbFecha = New System.Windows.Forms.CheckBox()
        Me.aplicacionesCbEquipo = New System.Windows.Forms.CheckBox()
        Me.DateTimePicker2 = New System.Windows.Forms.DateTimePicker()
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
        Me.ficherosTbUsuario = New System.Windows.Forms.ComboBox()
        Me.ficherostbequipo = New System.Windows.Forms.ComboBox()
        Me.ficherosCbProgramaUsado = New System.Windows.Forms.CheckBox()
        Me.ficherosTbProgramaUsado = New System.Windows.Forms.TextBox()
        Me.ficherosCbEquipoAccedido = New System.Windows.Forms.CheckBox()
        Me.ficherosTbEquipoAccedido = New System.Windows.Forms.TextBox()
        Me.ficherosCbUsuario = New System.Windows.Forms.CheckBox()
        Me.ficherosTbFichero = New System.Windows.Forms.TextBox()
        Me.ficherosCbTipo = New System.Windows.Forms.CheckBox()
        Me.ficherosCbFichero = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ficherosTbTipo = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ficherosCbFecha = New System.Windows.Forms.CheckBox()
        Me.ficherosCbEquipo = New System.Windows.Forms.CheckBox()
        Me.ficherosDtHasta = New System.Windows.Forms.DateTimePicker()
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
        Me.InternetContextMenuStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AbrirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopiarDirecciónEnElPortapapelesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.RestringirEnEquipoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusStrip3 = New System.Windows.Forms.StatusStrip()
        Me.labelNumWebs = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStrip3 = New System.Windows.Forms.ToolStrip()
        Me.internetConsultar = New System.Windows.Forms.ToolStripButton()
        Me.internetExportarExcel = New System.Windows.Forms.ToolStripButton()
        Me.internetGrafica = New System.Windows.Forms.ToolStripSplitButton()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.internetTbUsuario = New System.Windows.Forms.ComboBox()
        Me.internetTbEquipo = New System.Windows.Forms.ComboBox()
        Me.internetCbEquipo = New System.Windows.Forms.CheckBox()
        Me.internetCbUsuario = New System.Windows.Forms.CheckBox()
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
        Me.cifradosTbUsuario = New System.Windows.Forms.ComboBox()
        Me.cifradosTbEquipo = New System.Windows.Forms.ComboBox()
        Me.CifradosCbFichero = New System.Windows.Forms.CheckBox()
        Me.CifradosCbUsuario = New System.Windows.Forms.CheckBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cifradosTbFichero = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.CifradosCbFecha = New System.Windows.Forms.CheckBox()
        Me.CifradosCbEquipo = New System.Windows.Forms.CheckBox()
        Me.cifradosDtHasta = New System.Windows.Forms.DateTimePicker()
        Me.cifradosDtDesde = New System.Windows.Forms.DateTimePicker()
        Me.lnkInformes = New System.Windows.Forms.LinkLabel()
        Me.btnProgramarEnvio = New System.Windows.Forms.Button()
        Me.aplicacionesVisualizar = New System.Windows.Forms.ToolStripButton()
        Me.aplicacionesExportar = New System.Windows.Forms.ToolStripButton()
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
        Me.InternetContextMenuStrip.SuspendLayout()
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
        resources.ApplyResources(Me.TabControl1, "TabControl1")
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Multiline = True
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        '
        'TabPage1
        '
        resources.ApplyResources(Me.TabPage1, "TabPage1")
        Me.TabPage1.Controls.Add(Me.lvAplicaciones)
        Me.TabPage1.Controls.Add(Me.StatusStrip1)
        Me.TabPage1.Controls.Add(Me.ToolStrip1)
        Me.TabPage1.Controls.Add(Me.Panel1)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.ToolTipText = My.Resources.defaults.manageUsers_alert
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'lvAplicaciones
        '
        resources.ApplyResources(Me.lvAplicaciones, "lvAplicaciones")
        Me.lvAplicaciones.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.Equipo, Me.ColumnHeader4, Me.ColumnHeader5, Me.ColumnHeader6})
        Me.lvAplicaciones.FullRowSelect = True
        Me.lvAplicaciones.GridLines = True
        Me.lvAplicaciones.Name = "lvAplicaciones"
        Me.lvAplicaciones.UseCompatibleStateImageBehavior = False
        Me.lvAplicaciones.View = System.Windows.Forms.View.Details
        Me.lvAplicaciones.VirtualMode = True
        '
        'ColumnHeader1
        '
        resources.ApplyResources(Me.ColumnHeader1, "ColumnHeader1")
        '
        'ColumnHeader2
        '
        resources.ApplyResources(Me.ColumnHeader2, "ColumnHeader2")
        '
        'Equipo
        '
        resources.ApplyResources(Me.Equipo, "Equipo")
        '
        'ColumnHeader4
        '
        resources.ApplyResources(Me.ColumnHeader4, "ColumnHeader4")
        '
        'ColumnHeader5
        '
        resources.ApplyResources(Me.ColumnHeader5, "ColumnHeader5")
        '
        'ColumnHeader6
        '
        resources.ApplyResources(Me.ColumnHeader6, "ColumnHeader6")
        '
        'StatusStrip1
        '
        resources.ApplyResources(Me.StatusStrip1, "StatusStrip1")
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.labelNumAplicaciones})
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.SizingGrip = False
        '
        'labelNumAplicaciones
        '
        resources.ApplyResources(Me.labelNumAplicaciones, "labelNumAplicaciones")
        Me.labelNumAplicaciones.Name = "labelNumAplicaciones"
        Me.labelNumAplicaciones.Text = My.Resources.defaults.manageUsers_alert
        '
        'ToolStrip1
        '
        resources.ApplyResources(Me.ToolStrip1, "ToolStrip1")
        Me.ToolStrip1.BackColor = System.Drawing.Color.Transparent
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.aplicacionesConsultar, Me.aplicacionesExportarExcel, Me.aplicacionesGrafica})
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        '
        'aplicacionesConsultar
        '
        resources.ApplyResources(Me.aplicacionesConsultar, "aplicacionesConsultar")
        Me.aplicacionesConsultar.Image = My.Resources.Resources.zoom1
        Me.aplicacionesConsultar.Name = "aplicacionesConsultar"
        '
        'aplicacionesExportarExcel
        '
        resources.ApplyResources(Me.aplicacionesExportarExcel, "aplicacionesExportarExcel")
        Me.aplicacionesExportarExcel.Image = My.Resources.Resources.spreadsheet1
        Me.aplicacionesExportarExcel.Name = "aplicacionesExportarExcel"
        '
        'aplicacionesGrafica
        '
        resources.ApplyResources(Me.aplicacionesGrafica, "aplicacionesGrafica")
        Me.aplicacionesGrafica.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PieToolStripMenuItem, Me.BarsToolStripMenuItem})
        Me.aplicacionesGrafica.Image = My.Resources.Resources.stats_pie
        Me.aplicacionesGrafica.Name = "aplicacionesGrafica"
        '
        'PieToolStripMenuItem
        '
        resources.ApplyResources(Me.PieToolStripMenuItem, "PieToolStripMenuItem")
        Me.PieToolStripMenuItem.Name = "PieToolStripMenuItem"
        '
        'BarsToolStripMenuItem
        '
        resources.ApplyResources(Me.BarsToolStripMenuItem, "BarsToolStripMenuItem")
        Me.BarsToolStripMenuItem.Name = "BarsToolStripMenuItem"
        '
        'Panel1
        '
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Name = "Panel1"
        '
        'GroupBox1
        '
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Controls.Add(Me.txtInfUsuario)
        Me.GroupBox1.Controls.Add(Me.txtInfEquipo)
        Me.GroupBox1.Controls.Add(Me.aplicacionesCbProceso)
        Me.GroupBox1.Controls.Add(Me.aplicacionesCbUsuario)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.txtInfProceso)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.aplicacionesCbFecha)
        Me.GroupBox1.Controls.Add(Me.aplicacionesCbEquipo)
        Me.GroupBox1.Controls.Add(Me.DateTimePicker2)
        Me.GroupBox1.Controls.Add(Me.DateTimePicker1)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'txtInfUsuario
        '
        resources.ApplyResources(Me.txtInfUsuario, "txtInfUsuario")
        Me.txtInfUsuario.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtInfUsuario.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtInfUsuario.FormattingEnabled = True
        Me.txtInfUsuario.Name = "txtInfUsuario"
        '
        'txtInfEquipo
        '
        resources.ApplyResources(Me.txtInfEquipo, "txtInfEquipo")
        Me.txtInfEquipo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtInfEquipo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtInfEquipo.FormattingEnabled = True
        Me.txtInfEquipo.Name = "txtInfEquipo"
        '
        'aplicacionesCbProceso
        '
        resources.ApplyResources(Me.aplicacionesCbProceso, "aplicacionesCbProceso")
        Me.aplicacionesCbProceso.ImageKey = My.Resources.defaults.manageUsers_alert
        Me.aplicacionesCbProceso.Name = "aplicacionesCbProceso"
        Me.aplicacionesCbProceso.UseVisualStyleBackColor = True
        '
        'aplicacionesCbUsuario
        '
        resources.ApplyResources(Me.aplicacionesCbUsuario, "aplicacionesCbUsuario")
        Me.aplicacionesCbUsuario.ImageKey = My.Resources.defaults.manageUsers_alert
        Me.aplicacionesCbUsuario.Name = "aplicacionesCbUsuario"
        Me.aplicacionesCbUsuario.UseVisualStyleBackColor = True
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.ImageKey = My.Resources.defaults.manageUsers_alert
        Me.Label2.Name = "Label2"
        '
        'txtInfProceso
        '
        resources.ApplyResources(Me.txtInfProceso, "txtInfProceso")
        Me.txtInfProceso.Name = "txtInfProceso"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.ImageKey = My.Resources.defaults.manageUsers_alert
        Me.Label1.Name = "Label1"
        '
        'aplicacionesCbFecha
        '
        resources.ApplyResources(Me.aplicacionesCbFecha, "aplicacionesCbFecha")
        Me.aplicacionesCbFecha.Checked = True
        Me.aplicacionesCbFecha.CheckState = System.Windows.Forms.CheckState.Checked
        Me.aplicacionesCbFecha.ImageKey = My.Resources.defaults.manageUsers_alert
        Me.aplicacionesCbFecha.Name = "aplicacionesCbFecha"
        Me.aplicacionesCbFecha.UseVisualStyleBackColor = True
        '
        'aplicacionesCbEquipo
        '
        resources.ApplyResources(Me.aplicacionesCbEquipo, "aplicacionesCbEquipo")
        Me.aplicacionesCbEquipo.ImageKey = My.Resources.defaults.manageUsers_alert
        Me.aplicacionesCbEquipo.Name = "aplicacionesCbEquipo"
        Me.aplicacionesCbEquipo.UseVisualStyleBackColor = True
        '
        'DateTimePicker2
        '
        resources.ApplyResources(Me.DateTimePicker2, "DateTimePicker2")
        Me.DateTimePicker2.Name = "DateTimePicker2"
        '
        'DateTimePicker1
        '
        resources.ApplyResources(Me.DateTimePicker1, "DateTimePicker1")
        Me.DateTimePicker1.Name = "DateTimePicker1"
        '
        'TabPage2
        '
        resources.ApplyResources(Me.TabPage2, "TabPage2")
        Me.TabPage2.Controls.Add(Me.lvFicheros)
        Me.TabPage2.Controls.Add(Me.StatusStrip2)
        Me.TabPage2.Controls.Add(Me.toolstripFicheros)
        Me.TabPage2.Controls.Add(Me.Panel2)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.ToolTipText = My.Resources.defaults.manageUsers_alert
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'lvFicheros
        '
        resources.ApplyResources(Me.lvFicheros, "lvFicheros")
        Me.lvFicheros.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader3, Me.ColumnHeader8, Me.ColumnHeader9, Me.ColumnHeader10, Me.ColumnHeader11, Me.ColumnHeader12, Me.ColumnHeader7})
        Me.lvFicheros.FullRowSelect = True
        Me.lvFicheros.GridLines = True
        Me.lvFicheros.Name = "lvFicheros"
        Me.lvFicheros.UseCompatibleStateImageBehavior = False
        Me.lvFicheros.View = System.Windows.Forms.View.Details
        Me.lvFicheros.VirtualMode = True
        '
        'ColumnHeader3
        '
        resources.ApplyResources(Me.ColumnHeader3, "ColumnHeader3")
        '
        'ColumnHeader8
        '
        resources.ApplyResources(Me.ColumnHeader8, "ColumnHeader8")
        '
        'ColumnHeader9
        '
        resources.ApplyResources(Me.ColumnHeader9, "ColumnHeader9")
        '
        'ColumnHeader10
        '
        resources.ApplyResources(Me.ColumnHeader10, "ColumnHeader10")
        '
        'ColumnHeader11
        '
        resources.ApplyResources(Me.ColumnHeader11, "ColumnHeader11")
        '
        'ColumnHeader12
        '
        resources.ApplyResources(Me.ColumnHeader12, "ColumnHeader12")
        '
        'ColumnHeader7
        '
        resources.ApplyResources(Me.ColumnHeader7, "ColumnHeader7")
        '
        'StatusStrip2
        '
        resources.ApplyResources(Me.StatusStrip2, "StatusStrip2")
        Me.StatusStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.labelNumFicheros})
        Me.StatusStrip2.Name = "StatusStrip2"
        Me.StatusStrip2.SizingGrip = False
        '
        'labelNumFicheros
        '
        resources.ApplyResources(Me.labelNumFicheros, "labelNumFicheros")
        Me.labelNumFicheros.Name = "labelNumFicheros"
        Me.labelNumFicheros.Text = My.Resources.defaults.manageUsers_alert
        '
        'toolstripFicheros
        '
        resources.ApplyResources(Me.toolstripFicheros, "toolstripFicheros")
        Me.toolstripFicheros.BackColor = System.Drawing.Color.Transparent
        Me.toolstripFicheros.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.toolstripFicheros.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ficherosConsultar, Me.ficherosExportarExcel})
        Me.toolstripFicheros.Name = "toolstripFicheros"
        Me.toolstripFicheros.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        '
        'ficherosConsultar
        '
        resources.ApplyResources(Me.ficherosConsultar, "ficherosConsultar")
        Me.ficherosConsultar.Image = My.Resources.Resources.zoom1
        Me.ficherosConsultar.Name = "ficherosConsultar"
        '
        'ficherosExportarExcel
        '
        resources.ApplyResources(Me.ficherosExportarExcel, "ficherosExportarExcel")
        Me.ficherosExportarExcel.Image = My.Resources.Resources.spreadsheet1
        Me.ficherosExportarExcel.Name = "ficherosExportarExcel"
        '
        'Panel2
        '
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Controls.Add(Me.GroupBox2)
        Me.Panel2.Name = "Panel2"
        '
        'GroupBox2
        '
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Controls.Add(Me.ficherosTbUsuario)
        Me.GroupBox2.Controls.Add(Me.ficherostbequipo)
        Me.GroupBox2.Controls.Add(Me.ficherosCbProgramaUsado)
        Me.GroupBox2.Controls.Add(Me.ficherosTbProgramaUsado)
        Me.GroupBox2.Controls.Add(Me.ficherosCbEquipoAccedido)
        Me.GroupBox2.Controls.Add(Me.ficherosTbEquipoAccedido)
        Me.GroupBox2.Controls.Add(Me.ficherosCbUsuario)
        Me.GroupBox2.Controls.Add(Me.ficherosTbFichero)
        Me.GroupBox2.Controls.Add(Me.ficherosCbTipo)
        Me.GroupBox2.Controls.Add(Me.ficherosCbFichero)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.ficherosTbTipo)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.ficherosCbFecha)
        Me.GroupBox2.Controls.Add(Me.ficherosCbEquipo)
        Me.GroupBox2.Controls.Add(Me.ficherosDtHasta)
        Me.GroupBox2.Controls.Add(Me.ficherosDtDesde)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'ficherosTbUsuario
        '
        resources.ApplyResources(Me.ficherosTbUsuario, "ficherosTbUsuario")
        Me.ficherosTbUsuario.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ficherosTbUsuario.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.ficherosTbUsuario.FormattingEnabled = True
        Me.ficherosTbUsuario.Name = "ficherosTbUsuario"
        '
        'ficherostbequipo
        '
        resources.ApplyResources(Me.ficherostbequipo, "ficherostbequipo")
        Me.ficherostbequipo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ficherostbequipo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.ficherostbequipo.FormattingEnabled = True
        Me.ficherostbequipo.Name = "ficherostbequipo"
        '
        'ficherosCbProgramaUsado
        '
        resources.ApplyResources(Me.ficherosCbProgramaUsado, "ficherosCbProgramaUsado")
        Me.ficherosCbProgramaUsado.ImageKey = My.Resources.defaults.manageUsers_alert
        Me.ficherosCbProgramaUsado.Name = "ficherosCbProgramaUsado"
        Me.ficherosCbProgramaUsado.UseVisualStyleBackColor = True
        '
        'ficherosTbProgramaUsado
        '
        resources.ApplyResources(Me.ficherosTbProgramaUsado, "ficherosTbProgramaUsado")
        Me.ficherosTbProgramaUsado.Name = "ficherosTbProgramaUsado"
        '
        'ficherosCbEquipoAccedido
        '
        resources.ApplyResources(Me.ficherosCbEquipoAccedido, "ficherosCbEquipoAccedido")
        Me.ficherosCbEquipoAccedido.ImageKey = My.Resources.defaults.manageUsers_alert
        Me.ficherosCbEquipoAccedido.Name = "ficherosCbEquipoAccedido"
        Me.ficherosCbEquipoAccedido.UseVisualStyleBackColor = True
        '
        'ficherosTbEquipoAccedido
        '
        resources.ApplyResources(Me.ficherosTbEquipoAccedido, "ficherosTbEquipoAccedido")
        Me.ficherosTbEquipoAccedido.Name = "ficherosTbEquipoAccedido"
        '
        'ficherosCbUsuario
        '
        resources.ApplyResources(Me.ficherosCbUsuario, "ficherosCbUsuario")
        Me.ficherosCbUsuario.ImageKey = My.Resources.defaults.manageUsers_alert
        Me.ficherosCbUsuario.Name = "ficherosCbUsuario"
        Me.ficherosCbUsuario.UseVisualStyleBackColor = True
        '
        'ficherosTbFichero
        '
        resources.ApplyResources(Me.ficherosTbFichero, "ficherosTbFichero")
        Me.ficherosTbFichero.Name = "ficherosTbFichero"
        '
        'ficherosCbTipo
        '
        resources.ApplyResources(Me.ficherosCbTipo, "ficherosCbTipo")
        Me.ficherosCbTipo.ImageKey = My.Resources.defaults.manageUsers_alert
        Me.ficherosCbTipo.Name = "ficherosCbTipo"
        Me.ficherosCbTipo.UseVisualStyleBackColor = True
        '
        'ficherosCbFichero
        '
        resources.ApplyResources(Me.ficherosCbFichero, "ficherosCbFichero")
        Me.ficherosCbFichero.ImageKey = My.Resources.defaults.manageUsers_alert
        Me.ficherosCbFichero.Name = "ficherosCbFichero"
        Me.ficherosCbFichero.UseVisualStyleBackColor = True
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.ImageKey = My.Resources.defaults.manageUsers_alert
        Me.Label3.Name = "Label3"
        '
        'ficherosTbTipo
        '
        resources.ApplyResources(Me.ficherosTbTipo, "ficherosTbTipo")
        Me.ficherosTbTipo.Name = "ficherosTbTipo"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.ImageKey = My.Resources.defaults.manageUsers_alert
        Me.Label4.Name = "Label4"
        '
        'ficherosCbFecha
        '
        resources.ApplyResources(Me.ficherosCbFecha, "ficherosCbFecha")
        Me.ficherosCbFecha.Checked = True
        Me.ficherosCbFecha.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ficherosCbFecha.ImageKey = My.Resources.defaults.manageUsers_alert
        Me.ficherosCbFecha.Name = "ficherosCbFecha"
        Me.ficherosCbFecha.UseVisualStyleBackColor = True
        '
        'ficherosCbEquipo
        '
        resources.ApplyResources(Me.ficherosCbEquipo, "ficherosCbEquipo")
        Me.ficherosCbEquipo.ImageKey = My.Resources.defaults.manageUsers_alert
        Me.ficherosCbEquipo.Name = "ficherosCbEquipo"
        Me.ficherosCbEquipo.UseVisualStyleBackColor = True
        '
        'ficherosDtHasta
        '
        resources.ApplyResources(Me.ficherosDtHasta, "ficherosDtHasta")
        Me.ficherosDtHasta.Name = "ficherosDtHasta"
        '
        'ficherosDtDesde
        '
        resources.ApplyResources(Me.ficherosDtDesde, "ficherosDtDesde")
        Me.ficherosDtDesde.Name = "ficherosDtDesde"
        '
        'TabPage5
        '
        resources.ApplyResources(Me.TabPage5, "TabPage5")
        Me.TabPage5.Controls.Add(Me.lvInternet)
        Me.TabPage5.Controls.Add(Me.StatusStrip3)
        Me.TabPage5.Controls.Add(Me.ToolStrip3)
        Me.TabPage5.Controls.Add(Me.Panel3)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.ToolTipText = My.Resources.defaults.manageUsers_alert
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'lvInternet
        '
        resources.ApplyResources(Me.lvInternet, "lvInternet")
        Me.lvInternet.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader13, Me.ColumnHeader14, Me.ColumnHeader15, Me.ColumnHeader16, Me.ColumnHeader17, Me.ColumnHeader18, Me.ColumnHeader19})
        Me.lvInternet.ContextMenuStrip = Me.InternetContextMenuStrip
        Me.lvInternet.FullRowSelect = True
        Me.lvInternet.GridLines = True
        Me.lvInternet.Name = "lvInternet"
        Me.lvInternet.UseCompatibleStateImageBehavior = False
        Me.lvInternet.View = System.Windows.Forms.View.Details
        Me.lvInternet.VirtualMode = True
        '
        'ColumnHeader13
        '
        resources.ApplyResources(Me.ColumnHeader13, "ColumnHeader13")
        '
        'ColumnHeader14
        '
        resources.ApplyResources(Me.ColumnHeader14, "ColumnHeader14")
        '
        'ColumnHeader15
        '
        resources.ApplyResources(Me.ColumnHeader15, "ColumnHeader15")
        '
        'ColumnHeader16
        '
        resources.ApplyResources(Me.ColumnHeader16, "ColumnHeader16")
        '
        'ColumnHeader17
        '
        resources.ApplyResources(Me.ColumnHeader17, "ColumnHeader17")
        '
        'ColumnHeader18
        '
        resources.ApplyResources(Me.ColumnHeader18, "ColumnHeader18")
        '
        'ColumnHeader19
        '
        resources.ApplyResources(Me.ColumnHeader19, "ColumnHeader19")
        '
        'InternetContextMenuStrip
        '
        resources.ApplyResources(Me.InternetContextMenuStrip, "InternetContextMenuStrip")
        Me.InternetContextMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AbrirToolStripMenuItem, Me.CopiarDirecciónEnElPortapapelesToolStripMenuItem, Me.ToolStripSeparator1, Me.RestringirEnEquipoToolStripMenuItem})
        Me.InternetContextMenuStrip.Name = "InternetContextMenuStrip"
        '
        'AbrirToolStripMenuItem
        '
        resources.ApplyResources(Me.AbrirToolStripMenuItem, "AbrirToolStripMenuItem")
        Me.AbrirToolStripMenuItem.Name = "AbrirToolStripMenuItem"
        '
        'CopiarDirecciónEnElPortapapelesToolStripMenuItem
        '
        resources.ApplyResources(Me.CopiarDirecciónEnElPortapapelesToolStripMenuItem, "CopiarDirecciónEnElPortapapelesToolStripMenuItem")
        Me.CopiarDirecciónEnElPortapapelesToolStripMenuItem.Name = "CopiarDirecciónEnElPortapapelesToolStripMenuItem"
        '
        'ToolStripSeparator1
        '
        resources.ApplyResources(Me.ToolStripSeparator1, "ToolStripSeparator1")
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        '
        'RestringirEnEquipoToolStripMenuItem
        '
        resources.ApplyResources(Me.RestringirEnEquipoToolStripMenuItem, "RestringirEnEquipoToolStripMenuItem")
        Me.RestringirEnEquipoToolStripMenuItem.Name = "RestringirEnEquipoToolStripMenuItem"
        '
        'StatusStrip3
        '
        resources.ApplyResources(Me.StatusStrip3, "StatusStrip3")
        Me.StatusStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.labelNumWebs})
        Me.StatusStrip3.Name = "StatusStrip3"
        Me.StatusStrip3.SizingGrip = False
        '
        'labelNumWebs
        '
        resources.ApplyResources(Me.labelNumWebs, "labelNumWebs")
        Me.labelNumWebs.Name = "labelNumWebs"
        Me.labelNumWebs.Text = My.Resources.defaults.manageUsers_alert
        '
        'ToolStrip3
        '
        resources.ApplyResources(Me.ToolStrip3, "ToolStrip3")
        Me.ToolStrip3.BackColor = System.Drawing.Color.Transparent
        Me.ToolStrip3.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.internetConsultar, Me.internetExportarExcel, Me.internetGrafica})
        Me.ToolStrip3.Name = "ToolStrip3"
        Me.ToolStrip3.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        '
        'internetConsultar
        '
        resources.ApplyResources(Me.internetConsultar, "internetConsultar")
        Me.internetConsultar.Image = My.Resources.Resources.zoom1
        Me.internetConsultar.Name = "internetConsultar"
        '
        'internetExportarExcel
        '
        resources.ApplyResources(Me.internetExportarExcel, "internetExportarExcel")
        Me.internetExportarExcel.Image = My.Resources.Resources.spreadsheet1
        Me.internetExportarExcel.Name = "internetExportarExcel"
        '
        'internetGrafica
        '
        resources.ApplyResources(Me.internetGrafica, "internetGrafica")
        Me.internetGrafica.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.ToolStripMenuItem2})
        Me.internetGrafica.Image = My.Resources.Resources.stats_pie
        Me.internetGrafica.Name = "internetGrafica"
        '
        'ToolStripMenuItem1
        '
        resources.ApplyResources(Me.ToolStripMenuItem1, "ToolStripMenuItem1")
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        '
        'ToolStripMenuItem2
        '
        resources.ApplyResources(Me.ToolStripMenuItem2, "ToolStripMenuItem2")
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        '
        'Panel3
        '
        resources.ApplyResources(Me.Panel3, "Panel3")
        Me.Panel3.Controls.Add(Me.GroupBox3)
        Me.Panel3.Name = "Panel3"
        '
        'GroupBox3
        '
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Controls.Add(Me.internetTbUsuario)
        Me.GroupBox3.Controls.Add(Me.internetTbEquipo)
        Me.GroupBox3.Controls.Add(Me.internetCbEquipo)
        Me.GroupBox3.Controls.Add(Me.internetCbUsuario)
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
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'internetTbUsuario
        '
        resources.ApplyResources(Me.internetTbUsuario, "internetTbUsuario")
        Me.internetTbUsuario.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.internetTbUsuario.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.internetTbUsuario.FormattingEnabled = True
        Me.internetTbUsuario.Name = "internetTbUsuario"
        '
        'internetTbEquipo
        '
        resources.ApplyResources(Me.internetTbEquipo, "internetTbEquipo")
        Me.internetTbEquipo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.internetTbEquipo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.internetTbEquipo.FormattingEnabled = True
        Me.internetTbEquipo.Name = "internetTbEquipo"
        '
        'internetCbEquipo
        '
        resources.ApplyResources(Me.internetCbEquipo, "internetCbEquipo")
        Me.internetCbEquipo.ImageKey = My.Resources.defaults.manageUsers_alert
        Me.internetCbEquipo.Name = "internetCbEquipo"
        Me.internetCbEquipo.UseVisualStyleBackColor = True
        '
        'internetCbUsuario
        '
        resources.ApplyResources(Me.internetCbUsuario, "internetCbUsuario")
        Me.internetCbUsuario.ImageKey = My.Resources.defaults.manageUsers_alert
        Me.internetCbUsuario.Name = "internetCbUsuario"
        Me.internetCbUsuario.UseVisualStyleBackColor = True
        '
        'internetCbIp
        '
        resources.ApplyResources(Me.internetCbIp, "internetCbIp")
        Me.internetCbIp.ImageKey = My.Resources.defaults.manageUsers_alert
        Me.internetCbIp.Name = "internetCbIp"
        Me.internetCbIp.UseVisualStyleBackColor = True
        '
        'internetTbIp
        '
        resources.ApplyResources(Me.internetTbIp, "internetTbIp")
        Me.internetTbIp.Name = "internetTbIp"
        '
        'internetTbPagina
        '
        resources.ApplyResources(Me.internetTbPagina, "internetTbPagina")
        Me.internetTbPagina.Name = "internetTbPagina"
        '
        'internetCbHost
        '
        resources.ApplyResources(Me.internetCbHost, "internetCbHost")
        Me.internetCbHost.ImageKey = My.Resources.defaults.manageUsers_alert
        Me.internetCbHost.Name = "internetCbHost"
        Me.internetCbHost.UseVisualStyleBackColor = True
        '
        'internetCbPagina
        '
        resources.ApplyResources(Me.internetCbPagina, "internetCbPagina")
        Me.internetCbPagina.ImageKey = My.Resources.defaults.manageUsers_alert
        Me.internetCbPagina.Name = "internetCbPagina"
        Me.internetCbPagina.UseVisualStyleBackColor = True
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.ImageKey = My.Resources.defaults.manageUsers_alert
        Me.Label5.Name = "Label5"
        '
        'internetTbHost
        '
        resources.ApplyResources(Me.internetTbHost, "internetTbHost")
        Me.internetTbHost.Name = "internetTbHost"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.ImageKey = My.Resources.defaults.manageUsers_alert
        Me.Label6.Name = "Label6"
        '
        'internetCbFecha
        '
        resources.ApplyResources(Me.internetCbFecha, "internetCbFecha")
        Me.internetCbFecha.Checked = True
        Me.internetCbFecha.CheckState = System.Windows.Forms.CheckState.Checked
        Me.internetCbFecha.ImageKey = My.Resources.defaults.manageUsers_alert
        Me.internetCbFecha.Name = "internetCbFecha"
        Me.internetCbFecha.UseVisualStyleBackColor = True
        '
        'internetCbReferer
        '
        resources.ApplyResources(Me.internetCbReferer, "internetCbReferer")
        Me.internetCbReferer.ImageKey = My.Resources.defaults.manageUsers_alert
        Me.internetCbReferer.Name = "internetCbReferer"
        Me.internetCbReferer.UseVisualStyleBackColor = True
        '
        'internetDtHasta
        '
        resources.ApplyResources(Me.internetDtHasta, "internetDtHasta")
        Me.internetDtHasta.Name = "internetDtHasta"
        '
        'internetTbReferer
        '
        resources.ApplyResources(Me.internetTbReferer, "internetTbReferer")
        Me.internetTbReferer.Name = "internetTbReferer"
        '
        'internetDtDesde
        '
        resources.ApplyResources(Me.internetDtDesde, "internetDtDesde")
        Me.internetDtDesde.Name = "internetDtDesde"
        '
        'TabPage3
        '
        resources.ApplyResources(Me.TabPage3, "TabPage3")
        Me.TabPage3.Controls.Add(Me.lvCifrados)
        Me.TabPage3.Controls.Add(Me.StatusStrip4)
        Me.TabPage3.Controls.Add(Me.ToolStrip2)
        Me.TabPage3.Controls.Add(Me.Panel4)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.ToolTipText = My.Resources.defaults.manageUsers_alert
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'lvCifrados
        '
        resources.ApplyResources(Me.lvCifrados, "lvCifrados")
        Me.lvCifrados.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader20, Me.ColumnHeader21, Me.ColumnHeader22, Me.ColumnHeader24})
        Me.lvCifrados.FullRowSelect = True
        Me.lvCifrados.GridLines = True
        Me.lvCifrados.Name = "lvCifrados"
        Me.lvCifrados.UseCompatibleStateImageBehavior = False
        Me.lvCifrados.View = System.Windows.Forms.View.Details
        Me.lvCifrados.VirtualMode = True
        '
        'ColumnHeader20
        '
        resources.ApplyResources(Me.ColumnHeader20, "ColumnHeader20")
        '
        'ColumnHeader21
        '
        resources.ApplyResources(Me.ColumnHeader21, "ColumnHeader21")
        '
        'ColumnHeader22
        '
        resources.ApplyResources(Me.ColumnHeader22, "ColumnHeader22")
        '
        'ColumnHeader24
        '
        resources.ApplyResources(Me.ColumnHeader24, "ColumnHeader24")
        '
        'StatusStrip4
        '
        resources.ApplyResources(Me.StatusStrip4, "StatusStrip4")
        Me.StatusStrip4.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.labelNumEncryptions})
        Me.StatusStrip4.Name = "StatusStrip4"
        Me.StatusStrip4.SizingGrip = False
        '
        'labelNumEncryptions
        '
        resources.ApplyResources(Me.labelNumEncryptions, "labelNumEncryptions")
        Me.labelNumEncryptions.Name = "labelNumEncryptions"
        Me.labelNumEncryptions.Text = My.Resources.defaults.manageUsers_alert
        '
        'ToolStrip2
        '
        resources.ApplyResources(Me.ToolStrip2, "ToolStrip2")
        Me.ToolStrip2.BackColor = System.Drawing.Color.Transparent
        Me.ToolStrip2.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cifradosConsultar, Me.cifradosExportarExcel})
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        '
        'cifradosConsultar
        '
        resources.ApplyResources(Me.cifradosConsultar, "cifradosConsultar")
        Me.cifradosConsultar.Image = My.Resources.Resources.zoom1
        Me.cifradosConsultar.Name = "cifradosConsultar"
        '
        'cifradosExportarExcel
        '
        resources.ApplyResources(Me.cifradosExportarExcel, "cifradosExportarExcel")
        Me.cifradosExportarExcel.Image = My.Resources.Resources.spreadsheet1
        Me.cifradosExportarExcel.Name = "cifradosExportarExcel"
        '
        'Panel4
        '
        resources.ApplyResources(Me.Panel4, "Panel4")
        Me.Panel4.Controls.Add(Me.GroupBox4)
        Me.Panel4.Name = "Panel4"
        '
        'GroupBox4
        '
        resources.ApplyResources(Me.GroupBox4, "GroupBox4")
        Me.GroupBox4.Controls.Add(Me.cifradosTbUsuario)
        Me.GroupBox4.Controls.Add(Me.cifradosTbEquipo)
        Me.GroupBox4.Controls.Add(Me.CifradosCbFichero)
        Me.GroupBox4.Controls.Add(Me.CifradosCbUsuario)
        Me.GroupBox4.Controls.Add(Me.Label7)
        Me.GroupBox4.Controls.Add(Me.cifradosTbFichero)
        Me.GroupBox4.Controls.Add(Me.Label8)
        Me.GroupBox4.Controls.Add(Me.CifradosCbFecha)
        Me.GroupBox4.Controls.Add(Me.CifradosCbEquipo)
        Me.GroupBox4.Controls.Add(Me.cifradosDtHasta)
        Me.GroupBox4.Controls.Add(Me.cifradosDtDesde)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.TabStop = False
        '
        'cifradosTbUsuario
        '
        resources.ApplyResources(Me.cifradosTbUsuario, "cifradosTbUsuario")
        Me.cifradosTbUsuario.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cifradosTbUsuario.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.cifradosTbUsuario.FormattingEnabled = True
        Me.cifradosTbUsuario.Name = "cifradosTbUsuario"
        '
        'cifradosTbEquipo
        '
        resources.ApplyResources(Me.cifradosTbEquipo, "cifradosTbEquipo")
        Me.cifradosTbEquipo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cifradosTbEquipo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.cifradosTbEquipo.FormattingEnabled = True
        Me.cifradosTbEquipo.Name = "cifradosTbEquipo"
        '
        'CifradosCbFichero
        '
        resources.ApplyResources(Me.CifradosCbFichero, "CifradosCbFichero")
        Me.CifradosCbFichero.ImageKey = My.Resources.defaults.manageUsers_alert
        Me.CifradosCbFichero.Name = "CifradosCbFichero"
        Me.CifradosCbFichero.UseVisualStyleBackColor = True
        '
        'CifradosCbUsuario
        '
        resources.ApplyResources(Me.CifradosCbUsuario, "CifradosCbUsuario")
        Me.CifradosCbUsuario.ImageKey = My.Resources.defaults.manageUsers_alert
        Me.CifradosCbUsuario.Name = "CifradosCbUsuario"
        Me.CifradosCbUsuario.UseVisualStyleBackColor = True
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.ImageKey = My.Resources.defaults.manageUsers_alert
        Me.Label7.Name = "Label7"
        '
        'cifradosTbFichero
        '
        resources.ApplyResources(Me.cifradosTbFichero, "cifradosTbFichero")
        Me.cifradosTbFichero.Name = "cifradosTbFichero"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.ImageKey = My.Resources.defaults.manageUsers_alert
        Me.Label8.Name = "Label8"
        '
        'CifradosCbFecha
        '
        resources.ApplyResources(Me.CifradosCbFecha, "CifradosCbFecha")
        Me.CifradosCbFecha.Checked = True
        Me.CifradosCbFecha.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CifradosCbFecha.ImageKey = My.Resources.defaults.manageUsers_alert
        Me.CifradosCbFecha.Name = "CifradosCbFecha"
        Me.CifradosCbFecha.UseVisualStyleBackColor = True
        '
        'CifradosCbEquipo
        '
        resources.ApplyResources(Me.CifradosCbEquipo, "CifradosCbEquipo")
        Me.CifradosCbEquipo.ImageKey = My.Resources.defaults.manageUsers_alert
        Me.CifradosCbEquipo.Name = "CifradosCbEquipo"
        Me.CifradosCbEquipo.UseVisualStyleBackColor = True
        '
        'cifradosDtHasta
        '
        resources.ApplyResources(Me.cifradosDtHasta, "cifradosDtHasta")
        Me.cifradosDtHasta.Name = "cifradosDtHasta"
        '
        'cifradosDtDesde
        '
        resources.ApplyResources(Me.cifradosDtDesde, "cifradosDtDesde")
        Me.cifradosDtDesde.Name = "cifradosDtDesde"
        '
        'lnkInformes
        '
        resources.ApplyResources(Me.lnkInformes, "lnkInformes")
        Me.lnkInformes.ImageKey = My.Resources.defaults.manageUsers_alert
        Me.lnkInformes.Name = "lnkInformes"
        Me.lnkInformes.TabStop = True
        '
        'btnProgramarEnvio
        '
        resources.ApplyResources(Me.btnProgramarEnvio, "btnProgramarEnvio")
        Me.btnProgramarEnvio.FlatAppearance.BorderSize = 0
        Me.btnProgramarEnvio.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btnProgramarEnvio.Image = My.Resources.Resources.clock
        Me.btnProgramarEnvio.ImageKey = My.Resources.defaults.manageUsers_alert
        Me.btnProgramarEnvio.Name = "btnProgramarEnvio"
        Me.btnProgramarEnvio.UseVisualStyleBackColor = True
        '
        'aplicacionesVisualizar
        '
        resources.ApplyResources(Me.aplicacionesVisualizar, "aplicacionesVisualizar")
        Me.aplicacionesVisualizar.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.aplicacionesVisualizar.Image = My.Resources.Resources.zoom1
        Me.aplicacionesVisualizar.Name = "aplicacionesVisualizar"
        '
        'aplicacionesExportar
        '
        resources.ApplyResources(Me.aplicacionesExportar, "aplicacionesExportar")
        Me.aplicacionesExportar.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.aplicacionesExportar.Image = My.Resources.Resources.spreadsheet1
        Me.aplicacionesExportar.Name = "aplicacionesExportar"
        '
        'informes
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.btnProgramarEnvio)
        Me.Controls.Add(Me.lnkInformes)
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MinimizeBox = False
        Me.Name = "informes"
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
        Me.InternetContextMenuStrip.ResumeLayout(False)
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
        Me.PerformLayout()

    End Sub
End Class
