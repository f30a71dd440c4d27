<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class OpcionesContrasena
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(OpcionesContrasena))
        Me.Label10 = New System.Windows.Forms.Label()
        Me.numIdle = New System.Windows.Forms.NumericUpDown()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.numrep = New System.Windows.Forms.NumericUpDown()
        Me.numvigmin = New System.Windows.Forms.NumericUpDown()
        Me.numvigmax = New System.Windows.Forms.NumericUpDown()
        Me.numlomgmin = New System.Windows.Forms.NumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.btnDomain = New System.Windows.Forms.Button()
        Me.btnLocal = New System.Windows.Forms.Button()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.numLockoutTime = New System.Windows.Forms.NumericUpDown()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.numLockoutThreshold = New System.Windows.Forms.NumericUpDown()
        CType(Me.numIdle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numrep, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numvigmin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numvigmax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numlomgmin, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.numLockoutTime, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numLockoutThreshold, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.ImageKey = My.Resources.defaults.manageUsers_alert
        Me.Label10.Name = "Label10"
        '
        'numIdle
        '
        resources.ApplyResources(Me.numIdle, "numIdle")
        Me.numIdle.Maximum = New Decimal(New Integer() {49710, 0, 0, 0})
        Me.numIdle.Name = "numIdle"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.ImageKey = My.Resources.defaults.manageUsers_alert
        Me.Label9.Name = "Label9"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.ImageKey = My.Resources.defaults.manageUsers_alert
        Me.Label8.Name = "Label8"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.ImageKey = My.Resources.defaults.manageUsers_alert
        Me.Label7.Name = "Label7"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.ImageKey = My.Resources.defaults.manageUsers_alert
        Me.Label6.Name = "Label6"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.ImageKey = My.Resources.defaults.manageUsers_alert
        Me.Label5.Name = "Label5"
        '
        'btnAceptar
        '
        resources.ApplyResources(Me.btnAceptar, "btnAceptar")
        Me.btnAceptar.ImageKey = My.Resources.defaults.manageUsers_alert
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.UseVisualStyleBackColor = True
        '
        'numrep
        '
        resources.ApplyResources(Me.numrep, "numrep")
        Me.numrep.Maximum = New Decimal(New Integer() {24, 0, 0, 0})
        Me.numrep.Name = "numrep"
        '
        'numvigmin
        '
        resources.ApplyResources(Me.numvigmin, "numvigmin")
        Me.numvigmin.Maximum = New Decimal(New Integer() {49710, 0, 0, 0})
        Me.numvigmin.Name = "numvigmin"
        '
        'numvigmax
        '
        resources.ApplyResources(Me.numvigmax, "numvigmax")
        Me.numvigmax.Maximum = New Decimal(New Integer() {49710, 0, 0, 0})
        Me.numvigmax.Name = "numvigmax"
        '
        'numlomgmin
        '
        resources.ApplyResources(Me.numlomgmin, "numlomgmin")
        Me.numlomgmin.Maximum = New Decimal(New Integer() {14, 0, 0, 0})
        Me.numlomgmin.Name = "numlomgmin"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.ImageKey = My.Resources.defaults.manageUsers_alert
        Me.Label4.Name = "Label4"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.ImageKey = My.Resources.defaults.manageUsers_alert
        Me.Label3.Name = "Label3"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.ImageKey = My.Resources.defaults.manageUsers_alert
        Me.Label2.Name = "Label2"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.ImageKey = My.Resources.defaults.manageUsers_alert
        Me.Label1.Name = "Label1"
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label11.ImageKey = My.Resources.defaults.manageUsers_alert
        Me.Label11.Name = "Label11"
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label12.ImageKey = My.Resources.defaults.manageUsers_alert
        Me.Label12.Name = "Label12"
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label13.ImageKey = My.Resources.defaults.manageUsers_alert
        Me.Label13.Name = "Label13"
        '
        'Label14
        '
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label14.ImageKey = My.Resources.defaults.manageUsers_alert
        Me.Label14.Name = "Label14"
        '
        'Label15
        '
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label15.ImageKey = My.Resources.defaults.manageUsers_alert
        Me.Label15.Name = "Label15"
        '
        'btnDomain
        '
        resources.ApplyResources(Me.btnDomain, "btnDomain")
        Me.btnDomain.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.btnDomain.ForeColor = System.Drawing.Color.Blue
        Me.btnDomain.ImageKey = My.Resources.defaults.manageUsers_alert
        Me.btnDomain.Name = "btnDomain"
        Me.btnDomain.UseVisualStyleBackColor = True
        '
        'btnLocal
        '
        resources.ApplyResources(Me.btnLocal, "btnLocal")
        Me.btnLocal.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.btnLocal.ForeColor = System.Drawing.Color.Blue
        Me.btnLocal.ImageKey = My.Resources.defaults.manageUsers_alert
        Me.btnLocal.Name = "btnLocal"
        Me.btnLocal.UseVisualStyleBackColor = True
        '
        'Label16
        '
        resources.ApplyResources(Me.Label16, "Label16")
        Me.Label16.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label16.ImageKey = My.Resources.defaults.manageUsers_alert
        Me.Label16.Name = "Label16"
        '
        'Panel1
        '
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.Label20)
        Me.Panel1.Controls.Add(Me.Label21)
        Me.Panel1.Controls.Add(Me.Label22)
        Me.Panel1.Controls.Add(Me.numLockoutTime)
        Me.Panel1.Controls.Add(Me.Label17)
        Me.Panel1.Controls.Add(Me.Label18)
        Me.Panel1.Controls.Add(Me.Label19)
        Me.Panel1.Controls.Add(Me.numLockoutThreshold)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label15)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Label14)
        Me.Panel1.Controls.Add(Me.numlomgmin)
        Me.Panel1.Controls.Add(Me.Label13)
        Me.Panel1.Controls.Add(Me.numvigmax)
        Me.Panel1.Controls.Add(Me.Label12)
        Me.Panel1.Controls.Add(Me.numvigmin)
        Me.Panel1.Controls.Add(Me.Label11)
        Me.Panel1.Controls.Add(Me.numrep)
        Me.Panel1.Controls.Add(Me.Label10)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.numIdle)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Name = "Panel1"
        '
        'Label20
        '
        resources.ApplyResources(Me.Label20, "Label20")
        Me.Label20.ImageKey = My.Resources.defaults.manageUsers_alert
        Me.Label20.Name = "Label20"
        '
        'Label21
        '
        resources.ApplyResources(Me.Label21, "Label21")
        Me.Label21.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label21.ImageKey = My.Resources.defaults.manageUsers_alert
        Me.Label21.Name = "Label21"
        '
        'Label22
        '
        resources.ApplyResources(Me.Label22, "Label22")
        Me.Label22.ImageKey = My.Resources.defaults.manageUsers_alert
        Me.Label22.Name = "Label22"
        '
        'numLockoutTime
        '
        resources.ApplyResources(Me.numLockoutTime, "numLockoutTime")
        Me.numLockoutTime.Maximum = New Decimal(New Integer() {49710, 0, 0, 0})
        Me.numLockoutTime.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.numLockoutTime.Name = "numLockoutTime"
        Me.numLockoutTime.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'Label17
        '
        resources.ApplyResources(Me.Label17, "Label17")
        Me.Label17.ImageKey = My.Resources.defaults.manageUsers_alert
        Me.Label17.Name = "Label17"
        '
        'Label18
        '
        resources.ApplyResources(Me.Label18, "Label18")
        Me.Label18.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label18.ImageKey = My.Resources.defaults.manageUsers_alert
        Me.Label18.Name = "Label18"
        '
        'Label19
        '
        resources.ApplyResources(Me.Label19, "Label19")
        Me.Label19.ImageKey = My.Resources.defaults.manageUsers_alert
        Me.Label19.Name = "Label19"
        '
        'numLockoutThreshold
        '
        resources.ApplyResources(Me.numLockoutThreshold, "numLockoutThreshold")
        Me.numLockoutThreshold.Maximum = New Decimal(New Integer() {49710, 0, 0, 0})
        Me.numLockoutThreshold.Name = "numLockoutThreshold"
        '
        'OpcionesContrasena
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.btnDomain)
        Me.Controls.Add(Me.btnLocal)
        Me.Controls.Add(Me.btnAceptar)
        Me.Controls.Add(Me.Label16)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "OpcionesContrasena"
        CType(Me.numIdle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numrep, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numvigmin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numvigmax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numlomgmin, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.numLockoutTime, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numLockoutThreshold, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents numIdle As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents numrep As System.Windows.Forms.NumericUpDown
    Friend WithEvents numvigmin As System.Windows.Forms.NumericUpDown
    Friend WithEvents numvigmax As System.Windows.Forms.NumericUpDown
    Friend WithEvents numlomgmin As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents btnDomain As System.Windows.Forms.Button
    Friend WithEvents btnLocal As System.Windows.Forms.Button
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents numLockoutTime As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents numLockoutThreshold As System.Windows.Forms.NumericUpDown
End Class
