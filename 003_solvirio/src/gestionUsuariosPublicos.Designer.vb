<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class gestionUsuariosPublicos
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(gestionUsuariosPublicos))
        Me.mainContainer = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer3 = New System.Windows.Forms.SplitContainer()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.tvUsuarios = New System.Windows.Forms.TreeView()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.tsbAnadirUsuario = New System.Windows.Forms.ToolStripButton()
        Me.tsbEliminar = New System.Windows.Forms.ToolStripButton()
        Me.txtNombre = New System.Windows.Forms.Label()
        Me.panelConUsuarios = New System.Windows.Forms.Panel()
        Me.LinkLabelCerrar = New System.Windows.Forms.LinkLabel()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.tbOsbervaciones = New System.Windows.Forms.TextBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.dtCaducidadCuenta = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cbCaducidad = New System.Windows.Forms.CheckBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.txtPasswordHint = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.tbPwd = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.btnVerPassword = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.dtCaducidadPwd = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cbCaducidadPwd = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtTitlePermiso = New System.Windows.Forms.Label()
        Me.cbPermisoAplicacion = New System.Windows.Forms.CheckBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.btnAplicarUsuarios = New System.Windows.Forms.Button()
        Me.panelSinUsuarios = New System.Windows.Forms.Panel()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Highlighter1 = New DevComponents.DotNetBar.Validator.Highlighter()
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
        Me.panelConUsuarios.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.dtCaducidadCuenta, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.dtCaducidadPwd, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.panelSinUsuarios.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'mainContainer
        '
        Me.mainContainer.BackColor = System.Drawing.Color.White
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
        Me.mainContainer.Panel2.Controls.Add(Me.txtNombre)
        Me.mainContainer.Panel2.Controls.Add(Me.panelConUsuarios)
        Me.mainContainer.Panel2.Controls.Add(Me.panelSinUsuarios)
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
        Me.SplitContainer3.Panel2.Controls.Add(Me.tvUsuarios)
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'tvUsuarios
        '
        Me.tvUsuarios.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.tvUsuarios, "tvUsuarios")
        Me.tvUsuarios.FullRowSelect = True
        Me.tvUsuarios.HideSelection = False
        Me.tvUsuarios.ItemHeight = 26
        Me.tvUsuarios.LabelEdit = True
        Me.tvUsuarios.Name = "tvUsuarios"
        Me.tvUsuarios.ShowLines = False
        Me.tvUsuarios.ShowPlusMinus = False
        Me.tvUsuarios.ShowRootLines = False
        '
        'ToolStrip2
        '
        Me.ToolStrip2.BackColor = System.Drawing.Color.Transparent
        Me.ToolStrip2.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbAnadirUsuario, Me.tsbEliminar})
        resources.ApplyResources(Me.ToolStrip2, "ToolStrip2")
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        '
        'tsbAnadirUsuario
        '
        Me.tsbAnadirUsuario.AutoToolTip = False
        Me.tsbAnadirUsuario.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        resources.ApplyResources(Me.tsbAnadirUsuario, "tsbAnadirUsuario")
        Me.tsbAnadirUsuario.Name = "tsbAnadirUsuario"
        '
        'tsbEliminar
        '
        Me.tsbEliminar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        resources.ApplyResources(Me.tsbEliminar, "tsbEliminar")
        Me.tsbEliminar.Name = "tsbEliminar"
        '
        'txtNombre
        '
        resources.ApplyResources(Me.txtNombre, "txtNombre")
        Me.txtNombre.Name = "txtNombre"
        '
        'panelConUsuarios
        '
        Me.panelConUsuarios.BackColor = System.Drawing.Color.White
        Me.panelConUsuarios.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.panelConUsuarios.Controls.Add(Me.LinkLabelCerrar)
        Me.panelConUsuarios.Controls.Add(Me.Label13)
        Me.panelConUsuarios.Controls.Add(Me.GroupBox5)
        Me.panelConUsuarios.Controls.Add(Me.GroupBox4)
        Me.panelConUsuarios.Controls.Add(Me.GroupBox2)
        Me.panelConUsuarios.Controls.Add(Me.GroupBox3)
        Me.panelConUsuarios.Controls.Add(Me.GroupBox1)
        Me.panelConUsuarios.Controls.Add(Me.btnAplicarUsuarios)
        resources.ApplyResources(Me.panelConUsuarios, "panelConUsuarios")
        Me.panelConUsuarios.Name = "panelConUsuarios"
        '
        'LinkLabelCerrar
        '
        resources.ApplyResources(Me.LinkLabelCerrar, "LinkLabelCerrar")
        Me.LinkLabelCerrar.Name = "LinkLabelCerrar"
        Me.LinkLabelCerrar.TabStop = True
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.Name = "Label13"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Label4)
        Me.GroupBox5.Controls.Add(Me.tbOsbervaciones)
        resources.ApplyResources(Me.GroupBox5, "GroupBox5")
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.TabStop = False
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'tbOsbervaciones
        '
        resources.ApplyResources(Me.tbOsbervaciones, "tbOsbervaciones")
        Me.tbOsbervaciones.Name = "tbOsbervaciones"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label3)
        Me.GroupBox4.Controls.Add(Me.dtCaducidadCuenta)
        Me.GroupBox4.Controls.Add(Me.Label8)
        Me.GroupBox4.Controls.Add(Me.cbCaducidad)
        resources.ApplyResources(Me.GroupBox4, "GroupBox4")
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.TabStop = False
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'dtCaducidadCuenta
        '
        '
        '
        '
        Me.dtCaducidadCuenta.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.dtCaducidadCuenta.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtCaducidadCuenta.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDown
        Me.dtCaducidadCuenta.ButtonDropDown.Visible = True
        resources.ApplyResources(Me.dtCaducidadCuenta, "dtCaducidadCuenta")
        '
        '
        '
        Me.dtCaducidadCuenta.MonthCalendar.AnnuallyMarkedDates = CType(resources.GetObject("dtCaducidadCuenta.MonthCalendar.AnnuallyMarkedDates"), Date())
        '
        '
        '
        Me.dtCaducidadCuenta.MonthCalendar.BackgroundStyle.BackColor = System.Drawing.SystemColors.Window
        Me.dtCaducidadCuenta.MonthCalendar.BackgroundStyle.Class = ""
        Me.dtCaducidadCuenta.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtCaducidadCuenta.MonthCalendar.ClearButtonVisible = True
        '
        '
        '
        Me.dtCaducidadCuenta.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.dtCaducidadCuenta.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90
        Me.dtCaducidadCuenta.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.dtCaducidadCuenta.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.dtCaducidadCuenta.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.dtCaducidadCuenta.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1
        Me.dtCaducidadCuenta.MonthCalendar.CommandsBackgroundStyle.Class = ""
        Me.dtCaducidadCuenta.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtCaducidadCuenta.MonthCalendar.DisplayMonth = New Date(2010, 5, 1, 0, 0, 0, 0)
        Me.dtCaducidadCuenta.MonthCalendar.FirstDayOfWeek = System.DayOfWeek.Monday
        Me.dtCaducidadCuenta.MonthCalendar.MarkedDates = CType(resources.GetObject("dtCaducidadCuenta.MonthCalendar.MarkedDates"), Date())
        Me.dtCaducidadCuenta.MonthCalendar.MonthlyMarkedDates = CType(resources.GetObject("dtCaducidadCuenta.MonthCalendar.MonthlyMarkedDates"), Date())
        '
        '
        '
        Me.dtCaducidadCuenta.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.dtCaducidadCuenta.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90
        Me.dtCaducidadCuenta.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.dtCaducidadCuenta.MonthCalendar.NavigationBackgroundStyle.Class = ""
        Me.dtCaducidadCuenta.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtCaducidadCuenta.MonthCalendar.TodayButtonVisible = True
        Me.dtCaducidadCuenta.MonthCalendar.WeeklyMarkedDays = CType(resources.GetObject("dtCaducidadCuenta.MonthCalendar.WeeklyMarkedDays"), System.DayOfWeek())
        Me.dtCaducidadCuenta.Name = "dtCaducidadCuenta"
        Me.dtCaducidadCuenta.Style = DevComponents.DotNetBar.eDotNetBarStyle.Windows7
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label8.Name = "Label8"
        '
        'cbCaducidad
        '
        resources.ApplyResources(Me.cbCaducidad, "cbCaducidad")
        Me.cbCaducidad.Name = "cbCaducidad"
        Me.cbCaducidad.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.txtPasswordHint)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.tbPwd)
        Me.GroupBox2.Controls.Add(Me.btnVerPassword)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'txtPasswordHint
        '
        resources.ApplyResources(Me.txtPasswordHint, "txtPasswordHint")
        Me.txtPasswordHint.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtPasswordHint.Name = "txtPasswordHint"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'tbPwd
        '
        '
        '
        '
        Me.tbPwd.Border.Class = "TextBoxBorder"
        Me.tbPwd.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.tbPwd, "tbPwd")
        Me.tbPwd.Name = "tbPwd"
        Me.tbPwd.UseSystemPasswordChar = True
        '
        'btnVerPassword
        '
        resources.ApplyResources(Me.btnVerPassword, "btnVerPassword")
        Me.btnVerPassword.Name = "btnVerPassword"
        Me.btnVerPassword.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label1)
        Me.GroupBox3.Controls.Add(Me.dtCaducidadPwd)
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Controls.Add(Me.cbCaducidadPwd)
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'dtCaducidadPwd
        '
        '
        '
        '
        Me.dtCaducidadPwd.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.dtCaducidadPwd.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtCaducidadPwd.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDown
        Me.dtCaducidadPwd.ButtonDropDown.Visible = True
        resources.ApplyResources(Me.dtCaducidadPwd, "dtCaducidadPwd")
        '
        '
        '
        Me.dtCaducidadPwd.MonthCalendar.AnnuallyMarkedDates = CType(resources.GetObject("dtCaducidadPwd.MonthCalendar.AnnuallyMarkedDates"), Date())
        '
        '
        '
        Me.dtCaducidadPwd.MonthCalendar.BackgroundStyle.BackColor = System.Drawing.SystemColors.Window
        Me.dtCaducidadPwd.MonthCalendar.BackgroundStyle.Class = ""
        Me.dtCaducidadPwd.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtCaducidadPwd.MonthCalendar.ClearButtonVisible = True
        '
        '
        '
        Me.dtCaducidadPwd.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.dtCaducidadPwd.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90
        Me.dtCaducidadPwd.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.dtCaducidadPwd.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.dtCaducidadPwd.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.dtCaducidadPwd.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1
        Me.dtCaducidadPwd.MonthCalendar.CommandsBackgroundStyle.Class = ""
        Me.dtCaducidadPwd.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtCaducidadPwd.MonthCalendar.DisplayMonth = New Date(2010, 5, 1, 0, 0, 0, 0)
        Me.dtCaducidadPwd.MonthCalendar.FirstDayOfWeek = System.DayOfWeek.Monday
        Me.dtCaducidadPwd.MonthCalendar.MarkedDates = CType(resources.GetObject("dtCaducidadPwd.MonthCalendar.MarkedDates"), Date())
        Me.dtCaducidadPwd.MonthCalendar.MonthlyMarkedDates = CType(resources.GetObject("dtCaducidadPwd.MonthCalendar.MonthlyMarkedDates"), Date())
        '
        '
        '
        Me.dtCaducidadPwd.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.dtCaducidadPwd.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90
        Me.dtCaducidadPwd.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.dtCaducidadPwd.MonthCalendar.NavigationBackgroundStyle.Class = ""
        Me.dtCaducidadPwd.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtCaducidadPwd.MonthCalendar.TodayButtonVisible = True
        Me.dtCaducidadPwd.MonthCalendar.WeeklyMarkedDays = CType(resources.GetObject("dtCaducidadPwd.MonthCalendar.WeeklyMarkedDays"), System.DayOfWeek())
        Me.dtCaducidadPwd.Name = "dtCaducidadPwd"
        Me.dtCaducidadPwd.Style = DevComponents.DotNetBar.eDotNetBarStyle.Windows7
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label6.Name = "Label6"
        '
        'cbCaducidadPwd
        '
        resources.ApplyResources(Me.cbCaducidadPwd, "cbCaducidadPwd")
        Me.cbCaducidadPwd.Name = "cbCaducidadPwd"
        Me.cbCaducidadPwd.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtTitlePermiso)
        Me.GroupBox1.Controls.Add(Me.cbPermisoAplicacion)
        Me.GroupBox1.Controls.Add(Me.Label11)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'txtTitlePermiso
        '
        resources.ApplyResources(Me.txtTitlePermiso, "txtTitlePermiso")
        Me.txtTitlePermiso.Name = "txtTitlePermiso"
        '
        'cbPermisoAplicacion
        '
        resources.ApplyResources(Me.cbPermisoAplicacion, "cbPermisoAplicacion")
        Me.cbPermisoAplicacion.Name = "cbPermisoAplicacion"
        Me.cbPermisoAplicacion.UseVisualStyleBackColor = True
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label11.Name = "Label11"
        '
        'btnAplicarUsuarios
        '
        Me.btnAplicarUsuarios.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.btnAplicarUsuarios, "btnAplicarUsuarios")
        Me.btnAplicarUsuarios.Name = "btnAplicarUsuarios"
        Me.btnAplicarUsuarios.UseVisualStyleBackColor = False
        '
        'panelSinUsuarios
        '
        Me.panelSinUsuarios.BackColor = System.Drawing.Color.White
        Me.panelSinUsuarios.Controls.Add(Me.Label9)
        Me.panelSinUsuarios.Controls.Add(Me.PictureBox3)
        Me.panelSinUsuarios.Controls.Add(Me.PictureBox2)
        Me.panelSinUsuarios.Controls.Add(Me.Label7)
        resources.ApplyResources(Me.panelSinUsuarios, "panelSinUsuarios")
        Me.panelSinUsuarios.Name = "panelSinUsuarios"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = My.Resources.Resources.usuarios_info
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
        'Highlighter1
        '
        Me.Highlighter1.ContainerControl = Me
        resources.ApplyResources(Me.Highlighter1, "Highlighter1")
        Me.Highlighter1.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F"
        '
        'gestionUsuariosPublicos
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.LinkLabelCerrar
        Me.Controls.Add(Me.mainContainer)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "gestionUsuariosPublicos"
        Me.ShowInTaskbar = False
        Me.mainContainer.Panel1.ResumeLayout(False)
        Me.mainContainer.Panel2.ResumeLayout(False)
        Me.mainContainer.Panel2.PerformLayout()
        CType(Me.mainContainer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.mainContainer.ResumeLayout(False)
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        Me.SplitContainer2.Panel2.PerformLayout()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.ResumeLayout(False)
        Me.SplitContainer3.Panel1.ResumeLayout(False)
        Me.SplitContainer3.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer3.ResumeLayout(False)
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.panelConUsuarios.ResumeLayout(False)
        Me.panelConUsuarios.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.dtCaducidadCuenta, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.dtCaducidadPwd, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.panelSinUsuarios.ResumeLayout(False)
        Me.panelSinUsuarios.PerformLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents mainContainer As System.Windows.Forms.SplitContainer
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents SplitContainer3 As System.Windows.Forms.SplitContainer
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents tvUsuarios As System.Windows.Forms.TreeView
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbEliminar As System.Windows.Forms.ToolStripButton
    Friend WithEvents panelConUsuarios As System.Windows.Forms.Panel
    Friend WithEvents btnAplicarUsuarios As System.Windows.Forms.Button
    Friend WithEvents panelSinUsuarios As System.Windows.Forms.Panel
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Highlighter1 As DevComponents.DotNetBar.Validator.Highlighter
    Friend WithEvents tbPwd As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents dtCaducidadPwd As DevComponents.Editors.DateTimeAdv.DateTimeInput
    Friend WithEvents btnVerPassword As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents tbOsbervaciones As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents dtCaducidadCuenta As DevComponents.Editors.DateTimeAdv.DateTimeInput
    Friend WithEvents cbPermisoAplicacion As System.Windows.Forms.CheckBox
    Friend WithEvents txtTitlePermiso As System.Windows.Forms.Label
    Friend WithEvents tsbAnadirUsuario As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents cbCaducidadPwd As System.Windows.Forms.CheckBox
    Friend WithEvents cbCaducidad As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtPasswordHint As System.Windows.Forms.Label
    Friend WithEvents txtNombre As System.Windows.Forms.Label
    Friend WithEvents LinkLabelCerrar As System.Windows.Forms.LinkLabel
    Friend WithEvents Label13 As System.Windows.Forms.Label
End Class
