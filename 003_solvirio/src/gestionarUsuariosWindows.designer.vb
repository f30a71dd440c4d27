<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class gestionarUsuariosWindows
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(gestionarUsuariosWindows))
        Me.mainContainer = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer3 = New System.Windows.Forms.SplitContainer()
        Me.loadingGif = New System.Windows.Forms.PictureBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.tvUsuarios = New System.Windows.Forms.TreeView()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnDomain = New System.Windows.Forms.Button()
        Me.btnLocal = New System.Windows.Forms.Button()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripDropDownButton1 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.AdminUsercanInstallProgramsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RegularUsercannotInstallProgramsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsbEliminar = New System.Windows.Forms.ToolStripButton()
        Me.txtNombre = New System.Windows.Forms.Label()
        Me.panelConUsuarios = New System.Windows.Forms.Panel()
        Me.txtRole = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cbHastaHora = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.cbDesdeHora = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cbHastaDia = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cbDesdeDia = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.btnExpirePassword = New System.Windows.Forms.Button()
        Me.btnChangePassword = New System.Windows.Forms.Button()
        Me.cbContraseñaObligatoria = New System.Windows.Forms.CheckBox()
        Me.cbPuedeCambiarPwd = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.dtCaducidadCuenta = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtTitlePermiso = New System.Windows.Forms.Label()
        Me.cbNuncaExpira = New System.Windows.Forms.CheckBox()
        Me.btnAplicar = New System.Windows.Forms.Button()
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
        CType(Me.loadingGif, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.panelConUsuarios.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.dtCaducidadCuenta, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'mainContainer
        '
        resources.ApplyResources(Me.mainContainer, "mainContainer")
        Me.mainContainer.BackColor = System.Drawing.Color.White
        Me.mainContainer.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.mainContainer.Name = "mainContainer"
        '
        'mainContainer.Panel1
        '
        resources.ApplyResources(Me.mainContainer.Panel1, "mainContainer.Panel1")
        Me.mainContainer.Panel1.Controls.Add(Me.SplitContainer2)
        '
        'mainContainer.Panel2
        '
        resources.ApplyResources(Me.mainContainer.Panel2, "mainContainer.Panel2")
        Me.mainContainer.Panel2.Controls.Add(Me.txtNombre)
        Me.mainContainer.Panel2.Controls.Add(Me.panelConUsuarios)
        '
        'SplitContainer2
        '
        resources.ApplyResources(Me.SplitContainer2, "SplitContainer2")
        Me.SplitContainer2.Name = "SplitContainer2"
        '
        'SplitContainer2.Panel1
        '
        resources.ApplyResources(Me.SplitContainer2.Panel1, "SplitContainer2.Panel1")
        Me.SplitContainer2.Panel1.Controls.Add(Me.SplitContainer3)
        '
        'SplitContainer2.Panel2
        '
        resources.ApplyResources(Me.SplitContainer2.Panel2, "SplitContainer2.Panel2")
        Me.SplitContainer2.Panel2.Controls.Add(Me.ToolStrip2)
        '
        'SplitContainer3
        '
        resources.ApplyResources(Me.SplitContainer3, "SplitContainer3")
        Me.SplitContainer3.Name = "SplitContainer3"
        '
        'SplitContainer3.Panel1
        '
        resources.ApplyResources(Me.SplitContainer3.Panel1, "SplitContainer3.Panel1")
        Me.SplitContainer3.Panel1.Controls.Add(Me.loadingGif)
        Me.SplitContainer3.Panel1.Controls.Add(Me.Label5)
        '
        'SplitContainer3.Panel2
        '
        resources.ApplyResources(Me.SplitContainer3.Panel2, "SplitContainer3.Panel2")
        Me.SplitContainer3.Panel2.Controls.Add(Me.Panel2)
        Me.SplitContainer3.Panel2.Controls.Add(Me.Panel1)
        '
        'loadingGif
        '
        resources.ApplyResources(Me.loadingGif, "loadingGif")
        Me.loadingGif.Image = Global.solvirio.My.Resources.Resources.ajax_loader
        Me.loadingGif.Name = "loadingGif"
        Me.loadingGif.TabStop = False
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.ImageKey = Global.solvirio.My.Resources.defaults.manageUsers_alert
        Me.Label5.Name = "Label5"
        '
        'Panel2
        '
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Controls.Add(Me.tvUsuarios)
        Me.Panel2.Name = "Panel2"
        '
        'tvUsuarios
        '
        resources.ApplyResources(Me.tvUsuarios, "tvUsuarios")
        Me.tvUsuarios.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tvUsuarios.FullRowSelect = True
        Me.tvUsuarios.HideSelection = False
        Me.tvUsuarios.ImageKey = Global.solvirio.My.Resources.defaults.manageUsers_alert
        Me.tvUsuarios.ItemHeight = 26
        Me.tvUsuarios.LabelEdit = True
        Me.tvUsuarios.Name = "tvUsuarios"
        Me.tvUsuarios.SelectedImageKey = Global.solvirio.My.Resources.defaults.manageUsers_alert
        Me.tvUsuarios.ShowLines = False
        Me.tvUsuarios.ShowPlusMinus = False
        Me.tvUsuarios.ShowRootLines = False
        '
        'Panel1
        '
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Controls.Add(Me.btnDomain)
        Me.Panel1.Controls.Add(Me.btnLocal)
        Me.Panel1.Name = "Panel1"
        '
        'btnDomain
        '
        resources.ApplyResources(Me.btnDomain, "btnDomain")
        Me.btnDomain.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.btnDomain.ForeColor = System.Drawing.Color.Blue
        Me.btnDomain.ImageKey = Global.solvirio.My.Resources.defaults.manageUsers_alert
        Me.btnDomain.Name = "btnDomain"
        Me.btnDomain.UseVisualStyleBackColor = True
        '
        'btnLocal
        '
        resources.ApplyResources(Me.btnLocal, "btnLocal")
        Me.btnLocal.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.btnLocal.ForeColor = System.Drawing.Color.Blue
        Me.btnLocal.ImageKey = Global.solvirio.My.Resources.defaults.manageUsers_alert
        Me.btnLocal.Name = "btnLocal"
        Me.btnLocal.UseVisualStyleBackColor = True
        '
        'ToolStrip2
        '
        resources.ApplyResources(Me.ToolStrip2, "ToolStrip2")
        Me.ToolStrip2.BackColor = System.Drawing.Color.Transparent
        Me.ToolStrip2.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripDropDownButton1, Me.tsbEliminar})
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        '
        'ToolStripDropDownButton1
        '
        resources.ApplyResources(Me.ToolStripDropDownButton1, "ToolStripDropDownButton1")
        Me.ToolStripDropDownButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripDropDownButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AdminUsercanInstallProgramsToolStripMenuItem, Me.RegularUsercannotInstallProgramsToolStripMenuItem})
        Me.ToolStripDropDownButton1.Name = "ToolStripDropDownButton1"
        '
        'AdminUsercanInstallProgramsToolStripMenuItem
        '
        resources.ApplyResources(Me.AdminUsercanInstallProgramsToolStripMenuItem, "AdminUsercanInstallProgramsToolStripMenuItem")
        Me.AdminUsercanInstallProgramsToolStripMenuItem.Name = "AdminUsercanInstallProgramsToolStripMenuItem"
        '
        'RegularUsercannotInstallProgramsToolStripMenuItem
        '
        resources.ApplyResources(Me.RegularUsercannotInstallProgramsToolStripMenuItem, "RegularUsercannotInstallProgramsToolStripMenuItem")
        Me.RegularUsercannotInstallProgramsToolStripMenuItem.Name = "RegularUsercannotInstallProgramsToolStripMenuItem"
        '
        'tsbEliminar
        '
        resources.ApplyResources(Me.tsbEliminar, "tsbEliminar")
        Me.tsbEliminar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbEliminar.Name = "tsbEliminar"
        '
        'txtNombre
        '
        resources.ApplyResources(Me.txtNombre, "txtNombre")
        Me.txtNombre.ImageKey = Global.solvirio.My.Resources.defaults.manageUsers_alert
        Me.txtNombre.Name = "txtNombre"
        '
        'panelConUsuarios
        '
        resources.ApplyResources(Me.panelConUsuarios, "panelConUsuarios")
        Me.panelConUsuarios.BackColor = System.Drawing.Color.White
        Me.panelConUsuarios.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.panelConUsuarios.Controls.Add(Me.txtRole)
        Me.panelConUsuarios.Controls.Add(Me.GroupBox3)
        Me.panelConUsuarios.Controls.Add(Me.GroupBox2)
        Me.panelConUsuarios.Controls.Add(Me.GroupBox1)
        Me.panelConUsuarios.Controls.Add(Me.btnAplicar)
        Me.panelConUsuarios.Name = "panelConUsuarios"
        '
        'txtRole
        '
        resources.ApplyResources(Me.txtRole, "txtRole")
        Me.txtRole.ImageKey = Global.solvirio.My.Resources.defaults.manageUsers_alert
        Me.txtRole.Name = "txtRole"
        '
        'GroupBox3
        '
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Controls.Add(Me.cbHastaHora)
        Me.GroupBox3.Controls.Add(Me.Label10)
        Me.GroupBox3.Controls.Add(Me.cbDesdeHora)
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Controls.Add(Me.cbHastaDia)
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Controls.Add(Me.cbDesdeDia)
        Me.GroupBox3.Controls.Add(Me.Label1)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label6.ImageKey = Global.solvirio.My.Resources.defaults.manageUsers_alert
        Me.Label6.Name = "Label6"
        '
        'cbHastaHora
        '
        resources.ApplyResources(Me.cbHastaHora, "cbHastaHora")
        Me.cbHastaHora.FormattingEnabled = True
        Me.cbHastaHora.Items.AddRange(New Object() {resources.GetString("cbHastaHora.Items"), resources.GetString("cbHastaHora.Items1"), resources.GetString("cbHastaHora.Items2"), resources.GetString("cbHastaHora.Items3"), resources.GetString("cbHastaHora.Items4"), resources.GetString("cbHastaHora.Items5"), resources.GetString("cbHastaHora.Items6"), resources.GetString("cbHastaHora.Items7"), resources.GetString("cbHastaHora.Items8"), resources.GetString("cbHastaHora.Items9"), resources.GetString("cbHastaHora.Items10"), resources.GetString("cbHastaHora.Items11"), resources.GetString("cbHastaHora.Items12"), resources.GetString("cbHastaHora.Items13"), resources.GetString("cbHastaHora.Items14"), resources.GetString("cbHastaHora.Items15"), resources.GetString("cbHastaHora.Items16"), resources.GetString("cbHastaHora.Items17"), resources.GetString("cbHastaHora.Items18"), resources.GetString("cbHastaHora.Items19"), resources.GetString("cbHastaHora.Items20"), resources.GetString("cbHastaHora.Items21"), resources.GetString("cbHastaHora.Items22"), resources.GetString("cbHastaHora.Items23")})
        Me.cbHastaHora.Name = "cbHastaHora"
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label10.ImageKey = Global.solvirio.My.Resources.defaults.manageUsers_alert
        Me.Label10.Name = "Label10"
        '
        'cbDesdeHora
        '
        resources.ApplyResources(Me.cbDesdeHora, "cbDesdeHora")
        Me.cbDesdeHora.FormattingEnabled = True
        Me.cbDesdeHora.Items.AddRange(New Object() {resources.GetString("cbDesdeHora.Items"), resources.GetString("cbDesdeHora.Items1"), resources.GetString("cbDesdeHora.Items2"), resources.GetString("cbDesdeHora.Items3"), resources.GetString("cbDesdeHora.Items4"), resources.GetString("cbDesdeHora.Items5"), resources.GetString("cbDesdeHora.Items6"), resources.GetString("cbDesdeHora.Items7"), resources.GetString("cbDesdeHora.Items8"), resources.GetString("cbDesdeHora.Items9"), resources.GetString("cbDesdeHora.Items10"), resources.GetString("cbDesdeHora.Items11"), resources.GetString("cbDesdeHora.Items12"), resources.GetString("cbDesdeHora.Items13"), resources.GetString("cbDesdeHora.Items14"), resources.GetString("cbDesdeHora.Items15"), resources.GetString("cbDesdeHora.Items16"), resources.GetString("cbDesdeHora.Items17"), resources.GetString("cbDesdeHora.Items18"), resources.GetString("cbDesdeHora.Items19"), resources.GetString("cbDesdeHora.Items20"), resources.GetString("cbDesdeHora.Items21"), resources.GetString("cbDesdeHora.Items22"), resources.GetString("cbDesdeHora.Items23")})
        Me.cbDesdeHora.Name = "cbDesdeHora"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label4.ImageKey = Global.solvirio.My.Resources.defaults.manageUsers_alert
        Me.Label4.Name = "Label4"
        '
        'cbHastaDia
        '
        resources.ApplyResources(Me.cbHastaDia, "cbHastaDia")
        Me.cbHastaDia.FormattingEnabled = True
        Me.cbHastaDia.Items.AddRange(New Object() {resources.GetString("cbHastaDia.Items"), resources.GetString("cbHastaDia.Items1"), resources.GetString("cbHastaDia.Items2"), resources.GetString("cbHastaDia.Items3"), resources.GetString("cbHastaDia.Items4"), resources.GetString("cbHastaDia.Items5"), resources.GetString("cbHastaDia.Items6")})
        Me.cbHastaDia.Name = "cbHastaDia"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label3.ImageKey = Global.solvirio.My.Resources.defaults.manageUsers_alert
        Me.Label3.Name = "Label3"
        '
        'cbDesdeDia
        '
        resources.ApplyResources(Me.cbDesdeDia, "cbDesdeDia")
        Me.cbDesdeDia.FormattingEnabled = True
        Me.cbDesdeDia.Items.AddRange(New Object() {resources.GetString("cbDesdeDia.Items"), resources.GetString("cbDesdeDia.Items1"), resources.GetString("cbDesdeDia.Items2"), resources.GetString("cbDesdeDia.Items3"), resources.GetString("cbDesdeDia.Items4"), resources.GetString("cbDesdeDia.Items5"), resources.GetString("cbDesdeDia.Items6")})
        Me.cbDesdeDia.Name = "cbDesdeDia"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.ImageKey = Global.solvirio.My.Resources.defaults.manageUsers_alert
        Me.Label1.Name = "Label1"
        '
        'GroupBox2
        '
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.btnExpirePassword)
        Me.GroupBox2.Controls.Add(Me.btnChangePassword)
        Me.GroupBox2.Controls.Add(Me.cbContraseñaObligatoria)
        Me.GroupBox2.Controls.Add(Me.cbPuedeCambiarPwd)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label9.ImageKey = Global.solvirio.My.Resources.defaults.manageUsers_alert
        Me.Label9.Name = "Label9"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label7.ImageKey = Global.solvirio.My.Resources.defaults.manageUsers_alert
        Me.Label7.Name = "Label7"
        '
        'btnExpirePassword
        '
        resources.ApplyResources(Me.btnExpirePassword, "btnExpirePassword")
        Me.btnExpirePassword.BackColor = System.Drawing.Color.Transparent
        Me.btnExpirePassword.ImageKey = Global.solvirio.My.Resources.defaults.manageUsers_alert
        Me.btnExpirePassword.Name = "btnExpirePassword"
        Me.btnExpirePassword.UseVisualStyleBackColor = False
        '
        'btnChangePassword
        '
        resources.ApplyResources(Me.btnChangePassword, "btnChangePassword")
        Me.btnChangePassword.BackColor = System.Drawing.Color.Transparent
        Me.btnChangePassword.ImageKey = Global.solvirio.My.Resources.defaults.manageUsers_alert
        Me.btnChangePassword.Name = "btnChangePassword"
        Me.btnChangePassword.UseVisualStyleBackColor = False
        '
        'cbContraseñaObligatoria
        '
        resources.ApplyResources(Me.cbContraseñaObligatoria, "cbContraseñaObligatoria")
        Me.cbContraseñaObligatoria.ImageKey = Global.solvirio.My.Resources.defaults.manageUsers_alert
        Me.cbContraseñaObligatoria.Name = "cbContraseñaObligatoria"
        Me.cbContraseñaObligatoria.UseVisualStyleBackColor = True
        '
        'cbPuedeCambiarPwd
        '
        resources.ApplyResources(Me.cbPuedeCambiarPwd, "cbPuedeCambiarPwd")
        Me.cbPuedeCambiarPwd.ImageKey = Global.solvirio.My.Resources.defaults.manageUsers_alert
        Me.cbPuedeCambiarPwd.Name = "cbPuedeCambiarPwd"
        Me.cbPuedeCambiarPwd.UseVisualStyleBackColor = True
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.ImageKey = Global.solvirio.My.Resources.defaults.manageUsers_alert
        Me.Label2.Name = "Label2"
        '
        'GroupBox1
        '
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Controls.Add(Me.dtCaducidadCuenta)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.txtTitlePermiso)
        Me.GroupBox1.Controls.Add(Me.cbNuncaExpira)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'dtCaducidadCuenta
        '
        resources.ApplyResources(Me.dtCaducidadCuenta, "dtCaducidadCuenta")
        '
        '
        '
        Me.dtCaducidadCuenta.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.dtCaducidadCuenta.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtCaducidadCuenta.ButtonClear.DisplayPosition = CType(resources.GetObject("dtCaducidadCuenta.ButtonClear.DisplayPosition"), Integer)
        Me.dtCaducidadCuenta.ButtonClear.Image = DirectCast(resources.GetObject("dtCaducidadCuenta.ButtonClear.Image"), System.Drawing.Image)
        Me.dtCaducidadCuenta.ButtonClear.Text = resources.GetString("dtCaducidadCuenta.ButtonClear.Text")
        Me.dtCaducidadCuenta.ButtonCustom.DisplayPosition = CType(resources.GetObject("dtCaducidadCuenta.ButtonCustom.DisplayPosition"), Integer)
        Me.dtCaducidadCuenta.ButtonCustom.Image = DirectCast(resources.GetObject("dtCaducidadCuenta.ButtonCustom.Image"), System.Drawing.Image)
        Me.dtCaducidadCuenta.ButtonCustom.Text = resources.GetString("dtCaducidadCuenta.ButtonCustom.Text")
        Me.dtCaducidadCuenta.ButtonCustom2.DisplayPosition = CType(resources.GetObject("dtCaducidadCuenta.ButtonCustom2.DisplayPosition"), Integer)
        Me.dtCaducidadCuenta.ButtonCustom2.Image = DirectCast(resources.GetObject("dtCaducidadCuenta.ButtonCustom2.Image"), System.Drawing.Image)
        Me.dtCaducidadCuenta.ButtonCustom2.Text = resources.GetString("dtCaducidadCuenta.ButtonCustom2.Text")
        Me.dtCaducidadCuenta.ButtonDropDown.DisplayPosition = CType(resources.GetObject("dtCaducidadCuenta.ButtonDropDown.DisplayPosition"), Integer)
        Me.dtCaducidadCuenta.ButtonDropDown.Image = DirectCast(resources.GetObject("dtCaducidadCuenta.ButtonDropDown.Image"), System.Drawing.Image)
        Me.dtCaducidadCuenta.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDown
        Me.dtCaducidadCuenta.ButtonDropDown.Text = resources.GetString("dtCaducidadCuenta.ButtonDropDown.Text")
        Me.dtCaducidadCuenta.ButtonDropDown.Visible = True
        Me.dtCaducidadCuenta.ButtonFreeText.DisplayPosition = CType(resources.GetObject("dtCaducidadCuenta.ButtonFreeText.DisplayPosition"), Integer)
        Me.dtCaducidadCuenta.ButtonFreeText.Image = DirectCast(resources.GetObject("dtCaducidadCuenta.ButtonFreeText.Image"), System.Drawing.Image)
        Me.dtCaducidadCuenta.ButtonFreeText.Text = resources.GetString("dtCaducidadCuenta.ButtonFreeText.Text")
        Me.dtCaducidadCuenta.CustomFormat = Global.solvirio.My.Resources.defaults.manageUsers_alert
        '
        '
        '
        Me.dtCaducidadCuenta.MonthCalendar.AnnuallyMarkedDates = CType(resources.GetObject("dtCaducidadCuenta.MonthCalendar.AnnuallyMarkedDates"), Date())
        '
        '
        '
        Me.dtCaducidadCuenta.MonthCalendar.BackgroundStyle.BackColor = System.Drawing.SystemColors.Window
        Me.dtCaducidadCuenta.MonthCalendar.BackgroundStyle.Class = Global.solvirio.My.Resources.defaults.manageUsers_alert
        Me.dtCaducidadCuenta.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtCaducidadCuenta.MonthCalendar.Category = resources.GetString("dtCaducidadCuenta.MonthCalendar.Category")
        Me.dtCaducidadCuenta.MonthCalendar.ClearButtonVisible = True
        Me.dtCaducidadCuenta.MonthCalendar.CommandParameter = resources.GetObject("dtCaducidadCuenta.MonthCalendar.CommandParameter")
        '
        '
        '
        Me.dtCaducidadCuenta.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.dtCaducidadCuenta.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90
        Me.dtCaducidadCuenta.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.dtCaducidadCuenta.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.dtCaducidadCuenta.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.dtCaducidadCuenta.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1
        Me.dtCaducidadCuenta.MonthCalendar.CommandsBackgroundStyle.Class = Global.solvirio.My.Resources.defaults.manageUsers_alert
        Me.dtCaducidadCuenta.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtCaducidadCuenta.MonthCalendar.DayNames = CType(resources.GetObject("dtCaducidadCuenta.MonthCalendar.DayNames"), String())
        Me.dtCaducidadCuenta.MonthCalendar.Description = resources.GetString("dtCaducidadCuenta.MonthCalendar.Description")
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
        Me.dtCaducidadCuenta.MonthCalendar.NavigationBackgroundStyle.Class = Global.solvirio.My.Resources.defaults.manageUsers_alert
        Me.dtCaducidadCuenta.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtCaducidadCuenta.MonthCalendar.Tag = resources.GetString("dtCaducidadCuenta.MonthCalendar.Tag")
        Me.dtCaducidadCuenta.MonthCalendar.Text = resources.GetString("dtCaducidadCuenta.MonthCalendar.Text")
        Me.dtCaducidadCuenta.MonthCalendar.TodayButtonVisible = True
        Me.dtCaducidadCuenta.MonthCalendar.Tooltip = resources.GetString("dtCaducidadCuenta.MonthCalendar.Tooltip")
        Me.dtCaducidadCuenta.MonthCalendar.WeeklyMarkedDays = CType(resources.GetObject("dtCaducidadCuenta.MonthCalendar.WeeklyMarkedDays"), System.DayOfWeek())
        Me.dtCaducidadCuenta.Name = "dtCaducidadCuenta"
        Me.dtCaducidadCuenta.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label8.ImageKey = Global.solvirio.My.Resources.defaults.manageUsers_alert
        Me.Label8.Name = "Label8"
        '
        'txtTitlePermiso
        '
        resources.ApplyResources(Me.txtTitlePermiso, "txtTitlePermiso")
        Me.txtTitlePermiso.ImageKey = Global.solvirio.My.Resources.defaults.manageUsers_alert
        Me.txtTitlePermiso.Name = "txtTitlePermiso"
        '
        'cbNuncaExpira
        '
        resources.ApplyResources(Me.cbNuncaExpira, "cbNuncaExpira")
        Me.cbNuncaExpira.ImageKey = Global.solvirio.My.Resources.defaults.manageUsers_alert
        Me.cbNuncaExpira.Name = "cbNuncaExpira"
        Me.cbNuncaExpira.UseVisualStyleBackColor = True
        '
        'btnAplicar
        '
        resources.ApplyResources(Me.btnAplicar, "btnAplicar")
        Me.btnAplicar.BackColor = System.Drawing.Color.Transparent
        Me.btnAplicar.ImageKey = Global.solvirio.My.Resources.defaults.manageUsers_alert
        Me.btnAplicar.Name = "btnAplicar"
        Me.btnAplicar.UseVisualStyleBackColor = False
        '
        'gestionarUsuariosWindows
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.mainContainer)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "gestionarUsuariosWindows"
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
        CType(Me.loadingGif, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.panelConUsuarios.ResumeLayout(False)
        Me.panelConUsuarios.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.dtCaducidadCuenta, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents mainContainer As System.Windows.Forms.SplitContainer
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents SplitContainer3 As System.Windows.Forms.SplitContainer
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents tvUsuarios As System.Windows.Forms.TreeView
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbEliminar As System.Windows.Forms.ToolStripButton
    Friend WithEvents txtNombre As System.Windows.Forms.Label
    Friend WithEvents panelConUsuarios As System.Windows.Forms.Panel
    Friend WithEvents btnAplicar As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtTitlePermiso As System.Windows.Forms.Label
    Friend WithEvents cbNuncaExpira As System.Windows.Forms.CheckBox
    Friend WithEvents dtCaducidadCuenta As DevComponents.Editors.DateTimeAdv.DateTimeInput
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cbHastaHora As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents cbDesdeHora As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cbHastaDia As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cbDesdeDia As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnChangePassword As System.Windows.Forms.Button
    Friend WithEvents cbContraseñaObligatoria As System.Windows.Forms.CheckBox
    Friend WithEvents cbPuedeCambiarPwd As System.Windows.Forms.CheckBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnDomain As System.Windows.Forms.Button
    Friend WithEvents btnLocal As System.Windows.Forms.Button
    Friend WithEvents loadingGif As System.Windows.Forms.PictureBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents btnExpirePassword As System.Windows.Forms.Button
    Friend WithEvents txtRole As System.Windows.Forms.Label
    Friend WithEvents ToolStripDropDownButton1 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents AdminUsercanInstallProgramsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RegularUsercannotInstallProgramsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
