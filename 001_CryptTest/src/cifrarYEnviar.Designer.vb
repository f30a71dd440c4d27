<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class cifrarYEnviar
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(cifrarYEnviar))
        Me.btnCifrar = New System.Windows.Forms.Button()
        Me.cbDescifrarOnline = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.tbDestinatarios = New System.Windows.Forms.TextBox()
        Me.lnkContacto = New System.Windows.Forms.LinkLabel()
        Me.txtPwdInfo = New System.Windows.Forms.Label()
        Me.cbSMS = New System.Windows.Forms.CheckBox()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnCifrar
        '
        resources.ApplyResources(Me.btnCifrar, "btnCifrar")
        Me.btnCifrar.Name = "btnCifrar"
        Me.btnCifrar.UseVisualStyleBackColor = True
        '
        'cbDescifrarOnline
        '
        resources.ApplyResources(Me.cbDescifrarOnline, "cbDescifrarOnline")
        Me.cbDescifrarOnline.Name = "cbDescifrarOnline"
        Me.cbDescifrarOnline.UseVisualStyleBackColor = True
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'btnCancelar
        '
        resources.ApplyResources(Me.btnCancelar, "btnCancelar")
        Me.btnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.UseVisualStyleBackColor = True
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'TextBox2
        '
        resources.ApplyResources(Me.TextBox2, "TextBox2")
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.UseSystemPasswordChar = True
        '
        'TextBox1
        '
        resources.ApplyResources(Me.TextBox1, "TextBox1")
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.UseSystemPasswordChar = True
        '
        'Panel1
        '
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Controls.Add(Me.btnCancelar)
        Me.Panel1.Controls.Add(Me.btnCifrar)
        Me.Panel1.Name = "Panel1"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'tbDestinatarios
        '
        resources.ApplyResources(Me.tbDestinatarios, "tbDestinatarios")
        Me.tbDestinatarios.Name = "tbDestinatarios"
        '
        'lnkContacto
        '
        resources.ApplyResources(Me.lnkContacto, "lnkContacto")
        Me.lnkContacto.Name = "lnkContacto"
        Me.lnkContacto.TabStop = True
        '
        'txtPwdInfo
        '
        resources.ApplyResources(Me.txtPwdInfo, "txtPwdInfo")
        Me.txtPwdInfo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtPwdInfo.Name = "txtPwdInfo"
        '
        'cbSMS
        '
        resources.ApplyResources(Me.cbSMS, "cbSMS")
        Me.cbSMS.Name = "cbSMS"
        Me.cbSMS.UseVisualStyleBackColor = True
        '
        'cifrarYEnviar
        '
        Me.AcceptButton = Me.btnCifrar
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancelar
        Me.Controls.Add(Me.cbSMS)
        Me.Controls.Add(Me.txtPwdInfo)
        Me.Controls.Add(Me.lnkContacto)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.tbDestinatarios)
        Me.Controls.Add(Me.cbDescifrarOnline)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "cifrarYEnviar"
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents btnCifrar As Button
    Friend WithEvents cbDescifrarOnline As CheckBox
    Friend WithEvents Label2 As Label
    Friend WithEvents btnCancelar As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents TextBox2 As TextBox
    Friend WithEvents TextBox1 As TextBox
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Label3 As Label
    Friend WithEvents tbDestinatarios As TextBox
    Friend WithEvents lnkContacto As LinkLabel
    Friend WithEvents txtPwdInfo As Label
    Friend WithEvents cbSMS As CheckBox
End Class
