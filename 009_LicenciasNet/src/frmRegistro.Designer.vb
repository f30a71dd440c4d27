<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRegistro
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRegistro))
        Me.gbInternet = New System.Windows.Forms.GroupBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.lblInfo = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.btnRegistrar = New System.Windows.Forms.Button()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtCodigo = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtPContacto = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtCorreo = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtTelefono = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtCif = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtNombre = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.gbTelefono = New System.Windows.Forms.GroupBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtCIF2 = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.lblInfo2 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtCodigo2 = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtCodB = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.txtCodA = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.rbInternet = New System.Windows.Forms.RadioButton()
        Me.rbTelefono = New System.Windows.Forms.RadioButton()
        Me.RichTextBox2 = New System.Windows.Forms.RichTextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel()
        Me.gbInternet.SuspendLayout()
        Me.gbTelefono.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'gbInternet
        '
        Me.gbInternet.BackColor = System.Drawing.Color.White
        Me.gbInternet.Controls.Add(Me.Label13)
        Me.gbInternet.Controls.Add(Me.lblInfo)
        Me.gbInternet.Controls.Add(Me.Label11)
        Me.gbInternet.Controls.Add(Me.Label10)
        Me.gbInternet.Controls.Add(Me.btnRegistrar)
        Me.gbInternet.Controls.Add(Me.Label9)
        Me.gbInternet.Controls.Add(Me.Label8)
        Me.gbInternet.Controls.Add(Me.Label7)
        Me.gbInternet.Controls.Add(Me.txtCodigo)
        Me.gbInternet.Controls.Add(Me.Label6)
        Me.gbInternet.Controls.Add(Me.txtPContacto)
        Me.gbInternet.Controls.Add(Me.Label5)
        Me.gbInternet.Controls.Add(Me.txtCorreo)
        Me.gbInternet.Controls.Add(Me.Label4)
        Me.gbInternet.Controls.Add(Me.txtTelefono)
        Me.gbInternet.Controls.Add(Me.Label3)
        Me.gbInternet.Controls.Add(Me.txtCif)
        Me.gbInternet.Controls.Add(Me.Label2)
        Me.gbInternet.Controls.Add(Me.txtNombre)
        Me.gbInternet.Controls.Add(Me.Label1)
        Me.gbInternet.Location = New System.Drawing.Point(20, 119)
        Me.gbInternet.Name = "gbInternet"
        Me.gbInternet.Size = New System.Drawing.Size(329, 388)
        Me.gbInternet.TabIndex = 0
        Me.gbInternet.TabStop = False
        Me.gbInternet.Text = "Internet"
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(10, 20)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(313, 33)
        Me.Label13.TabIndex = 19
        Me.Label13.Text = "Si ya has registrado una licencia anteriormente, sólo hace falta que introduzcas " & _
            "el CIF/NIF y el código."
        '
        'lblInfo
        '
        Me.lblInfo.ForeColor = System.Drawing.Color.Red
        Me.lblInfo.Location = New System.Drawing.Point(6, 301)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(317, 30)
        Me.lblInfo.TabIndex = 18
        Me.lblInfo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Red
        Me.Label11.Location = New System.Drawing.Point(310, 261)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(14, 16)
        Me.Label11.TabIndex = 17
        Me.Label11.Text = "*"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Red
        Me.Label10.Location = New System.Drawing.Point(310, 115)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(14, 16)
        Me.Label10.TabIndex = 16
        Me.Label10.Text = "*"
        '
        'btnRegistrar
        '
        Me.btnRegistrar.BackColor = System.Drawing.Color.LightSteelBlue
        Me.btnRegistrar.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnRegistrar.Location = New System.Drawing.Point(106, 341)
        Me.btnRegistrar.Name = "btnRegistrar"
        Me.btnRegistrar.Size = New System.Drawing.Size(102, 31)
        Me.btnRegistrar.TabIndex = 15
        Me.btnRegistrar.Text = "Registrar"
        Me.btnRegistrar.UseVisualStyleBackColor = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(133, 279)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(162, 13)
        Me.Label9.TabIndex = 14
        Me.Label9.Text = "Ejemplo. XXXX-XXXX-XXXX-XXXX"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(9, 62)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(151, 17)
        Me.Label8.TabIndex = 13
        Me.Label8.Text = "Datos de identificación"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(10, 233)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(135, 17)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "Código del producto"
        '
        'txtCodigo
        '
        Me.txtCodigo.Location = New System.Drawing.Point(124, 255)
        Me.txtCodigo.MaxLength = 19
        Me.txtCodigo.Name = "txtCodigo"
        Me.txtCodigo.Size = New System.Drawing.Size(186, 22)
        Me.txtCodigo.TabIndex = 11
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(10, 257)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(45, 13)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "Código"
        '
        'txtPContacto
        '
        Me.txtPContacto.Location = New System.Drawing.Point(124, 188)
        Me.txtPContacto.MaxLength = 50
        Me.txtPContacto.Name = "txtPContacto"
        Me.txtPContacto.Size = New System.Drawing.Size(186, 22)
        Me.txtPContacto.TabIndex = 9
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(9, 190)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(112, 13)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Persona de contacto"
        '
        'txtCorreo
        '
        Me.txtCorreo.Location = New System.Drawing.Point(124, 162)
        Me.txtCorreo.MaxLength = 50
        Me.txtCorreo.Name = "txtCorreo"
        Me.txtCorreo.Size = New System.Drawing.Size(186, 22)
        Me.txtCorreo.TabIndex = 7
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(9, 164)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(102, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Correo electrónico"
        '
        'txtTelefono
        '
        Me.txtTelefono.Location = New System.Drawing.Point(124, 136)
        Me.txtTelefono.MaxLength = 9
        Me.txtTelefono.Name = "txtTelefono"
        Me.txtTelefono.Size = New System.Drawing.Size(186, 22)
        Me.txtTelefono.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(9, 138)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(52, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Teléfono"
        '
        'txtCif
        '
        Me.txtCif.Location = New System.Drawing.Point(124, 110)
        Me.txtCif.MaxLength = 9
        Me.txtCif.Name = "txtCif"
        Me.txtCif.Size = New System.Drawing.Size(186, 22)
        Me.txtCif.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(9, 112)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(50, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "CIF / NIF"
        '
        'txtNombre
        '
        Me.txtNombre.Location = New System.Drawing.Point(124, 84)
        Me.txtNombre.MaxLength = 50
        Me.txtNombre.Name = "txtNombre"
        Me.txtNombre.Size = New System.Drawing.Size(186, 22)
        Me.txtNombre.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 86)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(48, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Nombre"
        '
        'gbTelefono
        '
        Me.gbTelefono.BackColor = System.Drawing.Color.White
        Me.gbTelefono.Controls.Add(Me.Label12)
        Me.gbTelefono.Controls.Add(Me.txtCIF2)
        Me.gbTelefono.Controls.Add(Me.Label21)
        Me.gbTelefono.Controls.Add(Me.Label15)
        Me.gbTelefono.Controls.Add(Me.lblInfo2)
        Me.gbTelefono.Controls.Add(Me.Label14)
        Me.gbTelefono.Controls.Add(Me.Button1)
        Me.gbTelefono.Controls.Add(Me.Label16)
        Me.gbTelefono.Controls.Add(Me.Label17)
        Me.gbTelefono.Controls.Add(Me.Label18)
        Me.gbTelefono.Controls.Add(Me.txtCodigo2)
        Me.gbTelefono.Controls.Add(Me.Label19)
        Me.gbTelefono.Controls.Add(Me.txtCodB)
        Me.gbTelefono.Controls.Add(Me.Label23)
        Me.gbTelefono.Controls.Add(Me.txtCodA)
        Me.gbTelefono.Controls.Add(Me.Label24)
        Me.gbTelefono.Location = New System.Drawing.Point(20, 119)
        Me.gbTelefono.Name = "gbTelefono"
        Me.gbTelefono.Size = New System.Drawing.Size(329, 335)
        Me.gbTelefono.TabIndex = 4
        Me.gbTelefono.TabStop = False
        Me.gbTelefono.Text = "Teléfono"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Red
        Me.Label12.Location = New System.Drawing.Point(310, 160)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(14, 16)
        Me.Label12.TabIndex = 24
        Me.Label12.Text = "*"
        '
        'txtCIF2
        '
        Me.txtCIF2.Location = New System.Drawing.Point(124, 158)
        Me.txtCIF2.MaxLength = 19
        Me.txtCIF2.Name = "txtCIF2"
        Me.txtCIF2.Size = New System.Drawing.Size(186, 22)
        Me.txtCIF2.TabIndex = 22
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(16, 160)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(44, 13)
        Me.Label21.TabIndex = 21
        Me.Label21.Text = "CIF/NIF"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(102, 14)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(115, 24)
        Me.Label15.TabIndex = 19
        Me.Label15.Text = "900 00 00 00"
        '
        'lblInfo2
        '
        Me.lblInfo2.ForeColor = System.Drawing.Color.Red
        Me.lblInfo2.Location = New System.Drawing.Point(6, 261)
        Me.lblInfo2.Name = "lblInfo2"
        Me.lblInfo2.Size = New System.Drawing.Size(317, 30)
        Me.lblInfo2.TabIndex = 18
        Me.lblInfo2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Red
        Me.Label14.Location = New System.Drawing.Point(310, 206)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(14, 16)
        Me.Label14.TabIndex = 17
        Me.Label14.Text = "*"
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button1.Location = New System.Drawing.Point(106, 295)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(102, 31)
        Me.Button1.TabIndex = 15
        Me.Button1.Text = "Registrar"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(130, 227)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(86, 13)
        Me.Label16.TabIndex = 14
        Me.Label16.Text = "Ejemplo. ej45c2"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(16, 53)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(243, 13)
        Me.Label17.TabIndex = 13
        Me.Label17.Text = "Códigos necesarios para el registro telefónico"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(16, 134)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(233, 13)
        Me.Label18.TabIndex = 12
        Me.Label18.Text = "Introducir licencia facilitada por el operador"
        '
        'txtCodigo2
        '
        Me.txtCodigo2.Location = New System.Drawing.Point(124, 204)
        Me.txtCodigo2.MaxLength = 19
        Me.txtCodigo2.Name = "txtCodigo2"
        Me.txtCodigo2.Size = New System.Drawing.Size(186, 22)
        Me.txtCodigo2.TabIndex = 11
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(16, 206)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(45, 13)
        Me.Label19.TabIndex = 10
        Me.Label19.Text = "Código"
        '
        'txtCodB
        '
        Me.txtCodB.Enabled = False
        Me.txtCodB.Location = New System.Drawing.Point(124, 101)
        Me.txtCodB.MaxLength = 9
        Me.txtCodB.Name = "txtCodB"
        Me.txtCodB.Size = New System.Drawing.Size(186, 22)
        Me.txtCodB.TabIndex = 3
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(16, 103)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(55, 13)
        Me.Label23.TabIndex = 2
        Me.Label23.Text = "Código B"
        '
        'txtCodA
        '
        Me.txtCodA.Enabled = False
        Me.txtCodA.Location = New System.Drawing.Point(124, 75)
        Me.txtCodA.MaxLength = 50
        Me.txtCodA.Name = "txtCodA"
        Me.txtCodA.Size = New System.Drawing.Size(186, 22)
        Me.txtCodA.TabIndex = 1
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(16, 77)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(55, 13)
        Me.Label24.TabIndex = 0
        Me.Label24.Text = "Código A"
        '
        'rbInternet
        '
        Me.rbInternet.AutoSize = True
        Me.rbInternet.Checked = True
        Me.rbInternet.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbInternet.Location = New System.Drawing.Point(77, 87)
        Me.rbInternet.Name = "rbInternet"
        Me.rbInternet.Size = New System.Drawing.Size(90, 28)
        Me.rbInternet.TabIndex = 2
        Me.rbInternet.TabStop = True
        Me.rbInternet.Text = "Internet"
        Me.rbInternet.UseVisualStyleBackColor = True
        '
        'rbTelefono
        '
        Me.rbTelefono.AutoSize = True
        Me.rbTelefono.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbTelefono.Location = New System.Drawing.Point(189, 87)
        Me.rbTelefono.Name = "rbTelefono"
        Me.rbTelefono.Size = New System.Drawing.Size(103, 28)
        Me.rbTelefono.TabIndex = 3
        Me.rbTelefono.Text = "Teléfono"
        Me.rbTelefono.UseVisualStyleBackColor = True
        '
        'RichTextBox2
        '
        Me.RichTextBox2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RichTextBox2.ForeColor = System.Drawing.Color.Gray
        Me.RichTextBox2.Location = New System.Drawing.Point(20, 515)
        Me.RichTextBox2.Name = "RichTextBox2"
        Me.RichTextBox2.Size = New System.Drawing.Size(326, 115)
        Me.RichTextBox2.TabIndex = 20
        Me.RichTextBox2.Text = resources.GetString("RichTextBox2.Text")
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.YellowGreen
        Me.Panel1.Controls.Add(Me.LinkLabel1)
        Me.Panel1.Location = New System.Drawing.Point(-13, -61)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(402, 100)
        Me.Panel1.TabIndex = 21
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel1.LinkColor = System.Drawing.Color.White
        Me.LinkLabel1.Location = New System.Drawing.Point(25, 70)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(185, 17)
        Me.LinkLabel1.TabIndex = 0
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "Obtén un código de licencia!"
        Me.LinkLabel1.VisitedLinkColor = System.Drawing.Color.White
        '
        'LinkLabel2
        '
        Me.LinkLabel2.AutoSize = True
        Me.LinkLabel2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel2.LinkColor = System.Drawing.Color.Black
        Me.LinkLabel2.Location = New System.Drawing.Point(12, 42)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(202, 15)
        Me.LinkLabel2.TabIndex = 34
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "Si vives fuera de España, haz clic aquí"
        Me.LinkLabel2.VisitedLinkColor = System.Drawing.Color.White
        '
        'frmRegistro
        '
        Me.AcceptButton = Me.btnRegistrar
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(370, 628)
        Me.Controls.Add(Me.LinkLabel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.gbInternet)
        Me.Controls.Add(Me.rbTelefono)
        Me.Controls.Add(Me.rbInternet)
        Me.Controls.Add(Me.RichTextBox2)
        Me.Controls.Add(Me.gbTelefono)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmRegistro"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Registrar aplicación"
        Me.gbInternet.ResumeLayout(False)
        Me.gbInternet.PerformLayout()
        Me.gbTelefono.ResumeLayout(False)
        Me.gbTelefono.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents gbInternet As System.Windows.Forms.GroupBox
    Friend WithEvents txtCodigo As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtPContacto As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtCorreo As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtTelefono As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtCif As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtNombre As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents btnRegistrar As System.Windows.Forms.Button
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents rbInternet As System.Windows.Forms.RadioButton
    Friend WithEvents rbTelefono As System.Windows.Forms.RadioButton
    Friend WithEvents lblInfo As System.Windows.Forms.Label
    Friend WithEvents gbTelefono As System.Windows.Forms.GroupBox
    Friend WithEvents lblInfo2 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtCodigo2 As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtCodB As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents txtCodA As System.Windows.Forms.TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents RichTextBox2 As System.Windows.Forms.RichTextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtCIF2 As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel
End Class
