<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class login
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(login))
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtServidor = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtUsuario = New System.Windows.Forms.TextBox()
        Me.txtPassword = New System.Windows.Forms.TextBox()
        Me.cbAutenticacion = New System.Windows.Forms.ComboBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtRoot = New System.Windows.Forms.TextBox()
        Me.btnConectar = New System.Windows.Forms.Button()
        Me.Highlighter1 = New DevComponents.DotNetBar.Validator.Highlighter()
        Me.BalloonTip1 = New DevComponents.DotNetBar.BalloonTip()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.txtProgress = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.WarningBox = New DevComponents.DotNetBar.Controls.WarningBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.timerFirstConnectionToolTipShow = New System.Windows.Forms.Timer(Me.components)
        Me.txtVersion = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CheckBox1
        '
        resources.ApplyResources(Me.CheckBox1, "CheckBox1")
        Me.BalloonTip1.SetBalloonCaption(Me.CheckBox1, My.Resources.defaults.manageUsers_alert)
        Me.BalloonTip1.SetBalloonText(Me.CheckBox1, My.Resources.defaults.manageUsers_alert)
        Me.Highlighter1.SetHighlightColor(Me.CheckBox1, CType(resources.GetObject("CheckBox1.HighlightColor"), DevComponents.DotNetBar.Validator.eHighlightColor))
        Me.Highlighter1.SetHighlightOnFocus(Me.CheckBox1, CType(resources.GetObject("CheckBox1.HighlightOnFocus"), Boolean))
        Me.CheckBox1.ImageKey = My.Resources.defaults.manageUsers_alert
        Me.CheckBox1.Name = "CheckBox1"
        Me.ToolTip1.SetToolTip(Me.CheckBox1, My.Resources.defaults.manageUsers_alert)
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.BalloonTip1.SetBalloonCaption(Me.Panel1, My.Resources.defaults.manageUsers_alert)
        Me.BalloonTip1.SetBalloonText(Me.Panel1, My.Resources.defaults.manageUsers_alert)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.txtServidor)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.txtUsuario)
        Me.Panel1.Controls.Add(Me.txtPassword)
        Me.Panel1.Controls.Add(Me.cbAutenticacion)
        Me.Highlighter1.SetHighlightColor(Me.Panel1, CType(resources.GetObject("Panel1.HighlightColor"), DevComponents.DotNetBar.Validator.eHighlightColor))
        Me.Highlighter1.SetHighlightOnFocus(Me.Panel1, CType(resources.GetObject("Panel1.HighlightOnFocus"), Boolean))
        Me.Panel1.Name = "Panel1"
        Me.ToolTip1.SetToolTip(Me.Panel1, My.Resources.defaults.manageUsers_alert)
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.BalloonTip1.SetBalloonCaption(Me.Label3, My.Resources.defaults.manageUsers_alert)
        Me.BalloonTip1.SetBalloonText(Me.Label3, My.Resources.defaults.manageUsers_alert)
        Me.Highlighter1.SetHighlightColor(Me.Label3, CType(resources.GetObject("Label3.HighlightColor"), DevComponents.DotNetBar.Validator.eHighlightColor))
        Me.Highlighter1.SetHighlightOnFocus(Me.Label3, CType(resources.GetObject("Label3.HighlightOnFocus"), Boolean))
        Me.Label3.ImageKey = My.Resources.defaults.manageUsers_alert
        Me.Label3.Name = "Label3"
        Me.ToolTip1.SetToolTip(Me.Label3, My.Resources.defaults.manageUsers_alert)
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.BalloonTip1.SetBalloonCaption(Me.Label4, My.Resources.defaults.manageUsers_alert)
        Me.BalloonTip1.SetBalloonText(Me.Label4, My.Resources.defaults.manageUsers_alert)
        Me.Highlighter1.SetHighlightColor(Me.Label4, CType(resources.GetObject("Label4.HighlightColor"), DevComponents.DotNetBar.Validator.eHighlightColor))
        Me.Highlighter1.SetHighlightOnFocus(Me.Label4, CType(resources.GetObject("Label4.HighlightOnFocus"), Boolean))
        Me.Label4.ImageKey = My.Resources.defaults.manageUsers_alert
        Me.Label4.Name = "Label4"
        Me.ToolTip1.SetToolTip(Me.Label4, My.Resources.defaults.manageUsers_alert)
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.BalloonTip1.SetBalloonCaption(Me.Label6, My.Resources.defaults.manageUsers_alert)
        Me.BalloonTip1.SetBalloonText(Me.Label6, My.Resources.defaults.manageUsers_alert)
        Me.Highlighter1.SetHighlightColor(Me.Label6, CType(resources.GetObject("Label6.HighlightColor"), DevComponents.DotNetBar.Validator.eHighlightColor))
        Me.Highlighter1.SetHighlightOnFocus(Me.Label6, CType(resources.GetObject("Label6.HighlightOnFocus"), Boolean))
        Me.Label6.ImageKey = My.Resources.defaults.manageUsers_alert
        Me.Label6.Name = "Label6"
        Me.ToolTip1.SetToolTip(Me.Label6, My.Resources.defaults.manageUsers_alert)
        '
        'txtServidor
        '
        resources.ApplyResources(Me.txtServidor, "txtServidor")
        Me.BalloonTip1.SetBalloonCaption(Me.txtServidor, My.Resources.defaults.manageUsers_alert)
        Me.BalloonTip1.SetBalloonText(Me.txtServidor, My.Resources.defaults.manageUsers_alert)
        Me.txtServidor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Highlighter1.SetHighlightColor(Me.txtServidor, CType(resources.GetObject("txtServidor.HighlightColor"), DevComponents.DotNetBar.Validator.eHighlightColor))
        Me.Highlighter1.SetHighlightOnFocus(Me.txtServidor, CType(resources.GetObject("txtServidor.HighlightOnFocus"), Boolean))
        Me.txtServidor.Name = "txtServidor"
        Me.ToolTip1.SetToolTip(Me.txtServidor, My.Resources.defaults.manageUsers_alert)
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.BalloonTip1.SetBalloonCaption(Me.Label5, My.Resources.defaults.manageUsers_alert)
        Me.BalloonTip1.SetBalloonText(Me.Label5, My.Resources.defaults.manageUsers_alert)
        Me.Highlighter1.SetHighlightColor(Me.Label5, CType(resources.GetObject("Label5.HighlightColor"), DevComponents.DotNetBar.Validator.eHighlightColor))
        Me.Highlighter1.SetHighlightOnFocus(Me.Label5, CType(resources.GetObject("Label5.HighlightOnFocus"), Boolean))
        Me.Label5.ImageKey = My.Resources.defaults.manageUsers_alert
        Me.Label5.Name = "Label5"
        Me.ToolTip1.SetToolTip(Me.Label5, My.Resources.defaults.manageUsers_alert)
        '
        'txtUsuario
        '
        resources.ApplyResources(Me.txtUsuario, "txtUsuario")
        Me.BalloonTip1.SetBalloonCaption(Me.txtUsuario, My.Resources.defaults.manageUsers_alert)
        Me.BalloonTip1.SetBalloonText(Me.txtUsuario, My.Resources.defaults.manageUsers_alert)
        Me.txtUsuario.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Highlighter1.SetHighlightColor(Me.txtUsuario, CType(resources.GetObject("txtUsuario.HighlightColor"), DevComponents.DotNetBar.Validator.eHighlightColor))
        Me.Highlighter1.SetHighlightOnFocus(Me.txtUsuario, CType(resources.GetObject("txtUsuario.HighlightOnFocus"), Boolean))
        Me.txtUsuario.Name = "txtUsuario"
        Me.ToolTip1.SetToolTip(Me.txtUsuario, My.Resources.defaults.manageUsers_alert)
        '
        'txtPassword
        '
        resources.ApplyResources(Me.txtPassword, "txtPassword")
        Me.BalloonTip1.SetBalloonCaption(Me.txtPassword, My.Resources.defaults.manageUsers_alert)
        Me.BalloonTip1.SetBalloonText(Me.txtPassword, My.Resources.defaults.manageUsers_alert)
        Me.txtPassword.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Highlighter1.SetHighlightColor(Me.txtPassword, CType(resources.GetObject("txtPassword.HighlightColor"), DevComponents.DotNetBar.Validator.eHighlightColor))
        Me.Highlighter1.SetHighlightOnFocus(Me.txtPassword, CType(resources.GetObject("txtPassword.HighlightOnFocus"), Boolean))
        Me.txtPassword.Name = "txtPassword"
        Me.ToolTip1.SetToolTip(Me.txtPassword, My.Resources.defaults.manageUsers_alert)
        '
        'cbAutenticacion
        '
        resources.ApplyResources(Me.cbAutenticacion, "cbAutenticacion")
        Me.BalloonTip1.SetBalloonCaption(Me.cbAutenticacion, My.Resources.defaults.manageUsers_alert)
        Me.BalloonTip1.SetBalloonText(Me.cbAutenticacion, My.Resources.defaults.manageUsers_alert)
        Me.cbAutenticacion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbAutenticacion.FormattingEnabled = True
        Me.Highlighter1.SetHighlightColor(Me.cbAutenticacion, CType(resources.GetObject("cbAutenticacion.HighlightColor"), DevComponents.DotNetBar.Validator.eHighlightColor))
        Me.Highlighter1.SetHighlightOnFocus(Me.cbAutenticacion, CType(resources.GetObject("cbAutenticacion.HighlightOnFocus"), Boolean))
        Me.cbAutenticacion.Items.AddRange(New Object() {resources.GetString("cbAutenticacion.Items"), resources.GetString("cbAutenticacion.Items1")})
        Me.cbAutenticacion.Name = "cbAutenticacion"
        Me.ToolTip1.SetToolTip(Me.cbAutenticacion, My.Resources.defaults.manageUsers_alert)
        '
        'GroupBox1
        '
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.BalloonTip1.SetBalloonCaption(Me.GroupBox1, My.Resources.defaults.manageUsers_alert)
        Me.BalloonTip1.SetBalloonText(Me.GroupBox1, My.Resources.defaults.manageUsers_alert)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.txtRoot)
        Me.Highlighter1.SetHighlightColor(Me.GroupBox1, CType(resources.GetObject("GroupBox1.HighlightColor"), DevComponents.DotNetBar.Validator.eHighlightColor))
        Me.Highlighter1.SetHighlightOnFocus(Me.GroupBox1, CType(resources.GetObject("GroupBox1.HighlightOnFocus"), Boolean))
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        Me.ToolTip1.SetToolTip(Me.GroupBox1, My.Resources.defaults.manageUsers_alert)
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.BalloonTip1.SetBalloonCaption(Me.Label1, My.Resources.defaults.manageUsers_alert)
        Me.BalloonTip1.SetBalloonText(Me.Label1, My.Resources.defaults.manageUsers_alert)
        Me.Highlighter1.SetHighlightColor(Me.Label1, CType(resources.GetObject("Label1.HighlightColor"), DevComponents.DotNetBar.Validator.eHighlightColor))
        Me.Highlighter1.SetHighlightOnFocus(Me.Label1, CType(resources.GetObject("Label1.HighlightOnFocus"), Boolean))
        Me.Label1.ImageKey = My.Resources.defaults.manageUsers_alert
        Me.Label1.Name = "Label1"
        Me.ToolTip1.SetToolTip(Me.Label1, My.Resources.defaults.manageUsers_alert)
        '
        'txtRoot
        '
        resources.ApplyResources(Me.txtRoot, "txtRoot")
        Me.BalloonTip1.SetBalloonCaption(Me.txtRoot, My.Resources.defaults.manageUsers_alert)
        Me.BalloonTip1.SetBalloonText(Me.txtRoot, My.Resources.defaults.manageUsers_alert)
        Me.txtRoot.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Highlighter1.SetHighlightColor(Me.txtRoot, CType(resources.GetObject("txtRoot.HighlightColor"), DevComponents.DotNetBar.Validator.eHighlightColor))
        Me.Highlighter1.SetHighlightOnFocus(Me.txtRoot, CType(resources.GetObject("txtRoot.HighlightOnFocus"), Boolean))
        Me.txtRoot.Name = "txtRoot"
        Me.ToolTip1.SetToolTip(Me.txtRoot, My.Resources.defaults.manageUsers_alert)
        '
        'btnConectar
        '
        resources.ApplyResources(Me.btnConectar, "btnConectar")
        Me.BalloonTip1.SetBalloonCaption(Me.btnConectar, My.Resources.defaults.manageUsers_alert)
        Me.BalloonTip1.SetBalloonText(Me.btnConectar, My.Resources.defaults.manageUsers_alert)
        Me.Highlighter1.SetHighlightColor(Me.btnConectar, CType(resources.GetObject("btnConectar.HighlightColor"), DevComponents.DotNetBar.Validator.eHighlightColor))
        Me.Highlighter1.SetHighlightOnFocus(Me.btnConectar, CType(resources.GetObject("btnConectar.HighlightOnFocus"), Boolean))
        Me.btnConectar.ImageKey = My.Resources.defaults.manageUsers_alert
        Me.btnConectar.Name = "btnConectar"
        Me.ToolTip1.SetToolTip(Me.btnConectar, My.Resources.defaults.manageUsers_alert)
        Me.btnConectar.UseVisualStyleBackColor = True
        '
        'Highlighter1
        '
        Me.Highlighter1.ContainerControl = Me
        resources.ApplyResources(Me.Highlighter1, "Highlighter1")
        Me.Highlighter1.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F"
        '
        'Panel2
        '
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.BalloonTip1.SetBalloonCaption(Me.Panel2, My.Resources.defaults.manageUsers_alert)
        Me.BalloonTip1.SetBalloonText(Me.Panel2, My.Resources.defaults.manageUsers_alert)
        Me.Panel2.Controls.Add(Me.GroupBox1)
        Me.Panel2.Controls.Add(Me.btnConectar)
        Me.Highlighter1.SetHighlightColor(Me.Panel2, CType(resources.GetObject("Panel2.HighlightColor"), DevComponents.DotNetBar.Validator.eHighlightColor))
        Me.Highlighter1.SetHighlightOnFocus(Me.Panel2, CType(resources.GetObject("Panel2.HighlightOnFocus"), Boolean))
        Me.Panel2.Name = "Panel2"
        Me.ToolTip1.SetToolTip(Me.Panel2, My.Resources.defaults.manageUsers_alert)
        '
        'ProgressBar1
        '
        resources.ApplyResources(Me.ProgressBar1, "ProgressBar1")
        Me.BalloonTip1.SetBalloonCaption(Me.ProgressBar1, My.Resources.defaults.manageUsers_alert)
        Me.BalloonTip1.SetBalloonText(Me.ProgressBar1, My.Resources.defaults.manageUsers_alert)
        Me.Highlighter1.SetHighlightColor(Me.ProgressBar1, CType(resources.GetObject("ProgressBar1.HighlightColor"), DevComponents.DotNetBar.Validator.eHighlightColor))
        Me.Highlighter1.SetHighlightOnFocus(Me.ProgressBar1, CType(resources.GetObject("ProgressBar1.HighlightOnFocus"), Boolean))
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Style = System.Windows.Forms.ProgressBarStyle.Marquee
        Me.ToolTip1.SetToolTip(Me.ProgressBar1, My.Resources.defaults.manageUsers_alert)
        '
        'txtProgress
        '
        resources.ApplyResources(Me.txtProgress, "txtProgress")
        Me.BalloonTip1.SetBalloonCaption(Me.txtProgress, My.Resources.defaults.manageUsers_alert)
        Me.BalloonTip1.SetBalloonText(Me.txtProgress, My.Resources.defaults.manageUsers_alert)
        Me.Highlighter1.SetHighlightColor(Me.txtProgress, CType(resources.GetObject("txtProgress.HighlightColor"), DevComponents.DotNetBar.Validator.eHighlightColor))
        Me.Highlighter1.SetHighlightOnFocus(Me.txtProgress, CType(resources.GetObject("txtProgress.HighlightOnFocus"), Boolean))
        Me.txtProgress.ImageKey = My.Resources.defaults.manageUsers_alert
        Me.txtProgress.Name = "txtProgress"
        Me.ToolTip1.SetToolTip(Me.txtProgress, My.Resources.defaults.manageUsers_alert)
        '
        'Panel3
        '
        resources.ApplyResources(Me.Panel3, "Panel3")
        Me.BalloonTip1.SetBalloonCaption(Me.Panel3, My.Resources.defaults.manageUsers_alert)
        Me.BalloonTip1.SetBalloonText(Me.Panel3, My.Resources.defaults.manageUsers_alert)
        Me.Panel3.Controls.Add(Me.txtProgress)
        Me.Panel3.Controls.Add(Me.ProgressBar1)
        Me.Highlighter1.SetHighlightColor(Me.Panel3, CType(resources.GetObject("Panel3.HighlightColor"), DevComponents.DotNetBar.Validator.eHighlightColor))
        Me.Highlighter1.SetHighlightOnFocus(Me.Panel3, CType(resources.GetObject("Panel3.HighlightOnFocus"), Boolean))
        Me.Panel3.Name = "Panel3"
        Me.ToolTip1.SetToolTip(Me.Panel3, My.Resources.defaults.manageUsers_alert)
        '
        'WarningBox
        '
        resources.ApplyResources(Me.WarningBox, "WarningBox")
        Me.WarningBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(196, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.BalloonTip1.SetBalloonCaption(Me.WarningBox, My.Resources.defaults.manageUsers_alert)
        Me.BalloonTip1.SetBalloonText(Me.WarningBox, My.Resources.defaults.manageUsers_alert)
        Me.WarningBox.CloseButtonVisible = False
        Me.Highlighter1.SetHighlightColor(Me.WarningBox, CType(resources.GetObject("WarningBox.HighlightColor"), DevComponents.DotNetBar.Validator.eHighlightColor))
        Me.Highlighter1.SetHighlightOnFocus(Me.WarningBox, CType(resources.GetObject("WarningBox.HighlightOnFocus"), Boolean))
        Me.WarningBox.Name = "WarningBox"
        Me.ToolTip1.SetToolTip(Me.WarningBox, My.Resources.defaults.manageUsers_alert)
        '
        'PictureBox1
        '
        resources.ApplyResources(Me.PictureBox1, "PictureBox1")
        Me.BalloonTip1.SetBalloonCaption(Me.PictureBox1, My.Resources.defaults.manageUsers_alert)
        Me.BalloonTip1.SetBalloonText(Me.PictureBox1, My.Resources.defaults.manageUsers_alert)
        Me.Highlighter1.SetHighlightColor(Me.PictureBox1, CType(resources.GetObject("PictureBox1.HighlightColor"), DevComponents.DotNetBar.Validator.eHighlightColor))
        Me.Highlighter1.SetHighlightOnFocus(Me.PictureBox1, CType(resources.GetObject("PictureBox1.HighlightOnFocus"), Boolean))
        Me.PictureBox1.Image = My.Resources.Resources.et_seguridad_banner
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox1, My.Resources.defaults.manageUsers_alert)
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        Me.ToolTip1.ShowAlways = True
        Me.ToolTip1.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.ToolTip1.ToolTipTitle = "Contraseña"
        '
        'timerFirstConnectionToolTipShow
        '
        Me.timerFirstConnectionToolTipShow.Enabled = True
        Me.timerFirstConnectionToolTipShow.Interval = 500
        '
        'txtVersion
        '
        resources.ApplyResources(Me.txtVersion, "txtVersion")
        Me.txtVersion.BackColor = System.Drawing.Color.White
        Me.BalloonTip1.SetBalloonCaption(Me.txtVersion, My.Resources.defaults.manageUsers_alert)
        Me.BalloonTip1.SetBalloonText(Me.txtVersion, My.Resources.defaults.manageUsers_alert)
        Me.txtVersion.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Highlighter1.SetHighlightColor(Me.txtVersion, CType(resources.GetObject("txtVersion.HighlightColor"), DevComponents.DotNetBar.Validator.eHighlightColor))
        Me.Highlighter1.SetHighlightOnFocus(Me.txtVersion, CType(resources.GetObject("txtVersion.HighlightOnFocus"), Boolean))
        Me.txtVersion.ImageKey = My.Resources.defaults.manageUsers_alert
        Me.txtVersion.Name = "txtVersion"
        Me.ToolTip1.SetToolTip(Me.txtVersion, My.Resources.defaults.manageUsers_alert)
        '
        'login
        '
        Me.AcceptButton = Me.btnConectar
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BalloonTip1.SetBalloonCaption(Me, My.Resources.defaults.manageUsers_alert)
        Me.BalloonTip1.SetBalloonText(Me, My.Resources.defaults.manageUsers_alert)
        Me.Controls.Add(Me.txtVersion)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.WarningBox)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.CheckBox1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel3)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Highlighter1.SetHighlightColor(Me, CType(resources.GetObject("$this.HighlightColor"), DevComponents.DotNetBar.Validator.eHighlightColor))
        Me.Highlighter1.SetHighlightOnFocus(Me, CType(resources.GetObject("$this.HighlightOnFocus"), Boolean))
        Me.MaximizeBox = False
        Me.Name = "login"
        Me.ShowIcon = False
        Me.ToolTip1.SetToolTip(Me, My.Resources.defaults.manageUsers_alert)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtServidor As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtUsuario As System.Windows.Forms.TextBox
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents cbAutenticacion As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtRoot As System.Windows.Forms.TextBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents btnConectar As System.Windows.Forms.Button
    Friend WithEvents WarningBox As DevComponents.DotNetBar.Controls.WarningBox
    Friend WithEvents Highlighter1 As DevComponents.DotNetBar.Validator.Highlighter
    Friend WithEvents BalloonTip1 As DevComponents.DotNetBar.BalloonTip
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents txtProgress As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents timerFirstConnectionToolTipShow As System.Windows.Forms.Timer
    Friend WithEvents txtVersion As System.Windows.Forms.Label

End Class
