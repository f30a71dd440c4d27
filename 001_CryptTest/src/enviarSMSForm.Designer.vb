<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class enviarSMSForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(enviarSMSForm))
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.labelDescripcion = New System.Windows.Forms.Label()
        Me.linkTarifas = New System.Windows.Forms.LinkLabel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.linkAlta = New System.Windows.Forms.LinkLabel()
        Me.opcionesLogin = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.btnIniciarSesion = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tbContraseña = New System.Windows.Forms.TextBox()
        Me.tbUsuario = New System.Windows.Forms.TextBox()
        Me.grupoEnviarSMS = New System.Windows.Forms.GroupBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtCuerpo = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtTo = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.grupoOpcionesAdicionales = New System.Windows.Forms.GroupBox()
        Me.tbAcuseRecibo = New System.Windows.Forms.TextBox()
        Me.tbRemitente = New System.Windows.Forms.TextBox()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.OpcionesLoggedIn = New System.Windows.Forms.GroupBox()
        Me.btnCerrarSesion = New System.Windows.Forms.Button()
        Me.LinkLabel4 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel3 = New System.Windows.Forms.LinkLabel()
        Me.lblCreditosDisponibles = New System.Windows.Forms.Label()
        Me.lblUsuarioLogged = New System.Windows.Forms.Label()
        Me.lblCoste = New System.Windows.Forms.Label()
        Me.btnEnviarSMS = New System.Windows.Forms.Button()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.Panel2.SuspendLayout()
        Me.opcionesLogin.SuspendLayout()
        Me.grupoEnviarSMS.SuspendLayout()
        Me.grupoOpcionesAdicionales.SuspendLayout()
        Me.OpcionesLoggedIn.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel2
        '
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2.Controls.Add(Me.labelDescripcion)
        Me.Panel2.Controls.Add(Me.linkTarifas)
        Me.Panel2.Controls.Add(Me.Panel1)
        Me.Panel2.Controls.Add(Me.linkAlta)
        Me.Panel2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Panel2.Name = "Panel2"
        '
        'labelDescripcion
        '
        resources.ApplyResources(Me.labelDescripcion, "labelDescripcion")
        Me.labelDescripcion.ImageKey = Global.CryptTest.My.Resources.defaults.SMS_credits
        Me.labelDescripcion.Name = "labelDescripcion"
        '
        'linkTarifas
        '
        resources.ApplyResources(Me.linkTarifas, "linkTarifas")
        Me.linkTarifas.ImageKey = Global.CryptTest.My.Resources.defaults.SMS_credits
        Me.linkTarifas.Name = "linkTarifas"
        Me.linkTarifas.TabStop = True
        '
        'Panel1
        '
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'linkAlta
        '
        resources.ApplyResources(Me.linkAlta, "linkAlta")
        Me.linkAlta.ImageKey = Global.CryptTest.My.Resources.defaults.SMS_credits
        Me.linkAlta.Name = "linkAlta"
        Me.linkAlta.TabStop = True
        '
        'opcionesLogin
        '
        resources.ApplyResources(Me.opcionesLogin, "opcionesLogin")
        Me.opcionesLogin.Controls.Add(Me.Label3)
        Me.opcionesLogin.Controls.Add(Me.LinkLabel1)
        Me.opcionesLogin.Controls.Add(Me.btnIniciarSesion)
        Me.opcionesLogin.Controls.Add(Me.Label2)
        Me.opcionesLogin.Controls.Add(Me.Label1)
        Me.opcionesLogin.Controls.Add(Me.tbContraseña)
        Me.opcionesLogin.Controls.Add(Me.tbUsuario)
        Me.opcionesLogin.Controls.Add(Me.Panel2)
        Me.opcionesLogin.Name = "opcionesLogin"
        Me.opcionesLogin.TabStop = False
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.ImageKey = Global.CryptTest.My.Resources.defaults.SMS_credits
        Me.Label3.Name = "Label3"
        '
        'LinkLabel1
        '
        resources.ApplyResources(Me.LinkLabel1, "LinkLabel1")
        Me.LinkLabel1.ImageKey = Global.CryptTest.My.Resources.defaults.SMS_credits
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.TabStop = True
        '
        'btnIniciarSesion
        '
        resources.ApplyResources(Me.btnIniciarSesion, "btnIniciarSesion")
        Me.btnIniciarSesion.ImageKey = Global.CryptTest.My.Resources.defaults.SMS_credits
        Me.btnIniciarSesion.Name = "btnIniciarSesion"
        Me.btnIniciarSesion.UseVisualStyleBackColor = True
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.ImageKey = Global.CryptTest.My.Resources.defaults.SMS_credits
        Me.Label2.Name = "Label2"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.ImageKey = Global.CryptTest.My.Resources.defaults.SMS_credits
        Me.Label1.Name = "Label1"
        '
        'tbContraseña
        '
        resources.ApplyResources(Me.tbContraseña, "tbContraseña")
        Me.tbContraseña.Name = "tbContraseña"
        Me.tbContraseña.UseSystemPasswordChar = True
        '
        'tbUsuario
        '
        resources.ApplyResources(Me.tbUsuario, "tbUsuario")
        Me.tbUsuario.Name = "tbUsuario"
        '
        'grupoEnviarSMS
        '
        resources.ApplyResources(Me.grupoEnviarSMS, "grupoEnviarSMS")
        Me.grupoEnviarSMS.Controls.Add(Me.Label7)
        Me.grupoEnviarSMS.Controls.Add(Me.Label6)
        Me.grupoEnviarSMS.Controls.Add(Me.txtCuerpo)
        Me.grupoEnviarSMS.Controls.Add(Me.Label5)
        Me.grupoEnviarSMS.Controls.Add(Me.txtTo)
        Me.grupoEnviarSMS.Controls.Add(Me.Label4)
        Me.grupoEnviarSMS.Name = "grupoEnviarSMS"
        Me.grupoEnviarSMS.TabStop = False
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.ImageKey = Global.CryptTest.My.Resources.defaults.SMS_credits
        Me.Label7.Name = "Label7"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label6.ImageKey = Global.CryptTest.My.Resources.defaults.SMS_credits
        Me.Label6.Name = "Label6"
        '
        'txtCuerpo
        '
        Me.txtCuerpo.AcceptsReturn = True
        resources.ApplyResources(Me.txtCuerpo, "txtCuerpo")
        Me.txtCuerpo.Name = "txtCuerpo"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.ImageKey = Global.CryptTest.My.Resources.defaults.SMS_credits
        Me.Label5.Name = "Label5"
        '
        'txtTo
        '
        resources.ApplyResources(Me.txtTo, "txtTo")
        Me.txtTo.Name = "txtTo"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.ImageKey = Global.CryptTest.My.Resources.defaults.SMS_credits
        Me.Label4.Name = "Label4"
        '
        'grupoOpcionesAdicionales
        '
        resources.ApplyResources(Me.grupoOpcionesAdicionales, "grupoOpcionesAdicionales")
        Me.grupoOpcionesAdicionales.BackColor = System.Drawing.Color.Transparent
        Me.grupoOpcionesAdicionales.Controls.Add(Me.tbAcuseRecibo)
        Me.grupoOpcionesAdicionales.Controls.Add(Me.tbRemitente)
        Me.grupoOpcionesAdicionales.Controls.Add(Me.CheckBox2)
        Me.grupoOpcionesAdicionales.Controls.Add(Me.CheckBox1)
        Me.grupoOpcionesAdicionales.Name = "grupoOpcionesAdicionales"
        Me.grupoOpcionesAdicionales.TabStop = False
        '
        'tbAcuseRecibo
        '
        resources.ApplyResources(Me.tbAcuseRecibo, "tbAcuseRecibo")
        Me.tbAcuseRecibo.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.tbAcuseRecibo.Name = "tbAcuseRecibo"
        '
        'tbRemitente
        '
        resources.ApplyResources(Me.tbRemitente, "tbRemitente")
        Me.tbRemitente.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.tbRemitente.Name = "tbRemitente"
        '
        'CheckBox2
        '
        resources.ApplyResources(Me.CheckBox2, "CheckBox2")
        Me.CheckBox2.ImageKey = Global.CryptTest.My.Resources.defaults.SMS_credits
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'CheckBox1
        '
        resources.ApplyResources(Me.CheckBox1, "CheckBox1")
        Me.CheckBox1.ImageKey = Global.CryptTest.My.Resources.defaults.SMS_credits
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'OpcionesLoggedIn
        '
        resources.ApplyResources(Me.OpcionesLoggedIn, "OpcionesLoggedIn")
        Me.OpcionesLoggedIn.BackColor = System.Drawing.Color.Transparent
        Me.OpcionesLoggedIn.Controls.Add(Me.btnCerrarSesion)
        Me.OpcionesLoggedIn.Controls.Add(Me.LinkLabel4)
        Me.OpcionesLoggedIn.Controls.Add(Me.LinkLabel2)
        Me.OpcionesLoggedIn.Controls.Add(Me.LinkLabel3)
        Me.OpcionesLoggedIn.Controls.Add(Me.lblCreditosDisponibles)
        Me.OpcionesLoggedIn.Controls.Add(Me.lblUsuarioLogged)
        Me.OpcionesLoggedIn.Name = "OpcionesLoggedIn"
        Me.OpcionesLoggedIn.TabStop = False
        '
        'btnCerrarSesion
        '
        resources.ApplyResources(Me.btnCerrarSesion, "btnCerrarSesion")
        Me.btnCerrarSesion.ImageKey = Global.CryptTest.My.Resources.defaults.SMS_credits
        Me.btnCerrarSesion.Name = "btnCerrarSesion"
        Me.btnCerrarSesion.UseVisualStyleBackColor = True
        '
        'LinkLabel4
        '
        resources.ApplyResources(Me.LinkLabel4, "LinkLabel4")
        Me.LinkLabel4.ImageKey = Global.CryptTest.My.Resources.defaults.SMS_credits
        Me.LinkLabel4.Name = "LinkLabel4"
        Me.LinkLabel4.TabStop = True
        '
        'LinkLabel2
        '
        resources.ApplyResources(Me.LinkLabel2, "LinkLabel2")
        Me.LinkLabel2.ImageKey = Global.CryptTest.My.Resources.defaults.SMS_credits
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.TabStop = True
        '
        'LinkLabel3
        '
        resources.ApplyResources(Me.LinkLabel3, "LinkLabel3")
        Me.LinkLabel3.ImageKey = Global.CryptTest.My.Resources.defaults.SMS_credits
        Me.LinkLabel3.Name = "LinkLabel3"
        Me.LinkLabel3.TabStop = True
        '
        'lblCreditosDisponibles
        '
        resources.ApplyResources(Me.lblCreditosDisponibles, "lblCreditosDisponibles")
        Me.lblCreditosDisponibles.ImageKey = Global.CryptTest.My.Resources.defaults.SMS_credits
        Me.lblCreditosDisponibles.Name = "lblCreditosDisponibles"
        '
        'lblUsuarioLogged
        '
        resources.ApplyResources(Me.lblUsuarioLogged, "lblUsuarioLogged")
        Me.lblUsuarioLogged.ImageKey = Global.CryptTest.My.Resources.defaults.SMS_credits
        Me.lblUsuarioLogged.Name = "lblUsuarioLogged"
        '
        'lblCoste
        '
        resources.ApplyResources(Me.lblCoste, "lblCoste")
        Me.lblCoste.ForeColor = System.Drawing.Color.Black
        Me.lblCoste.ImageKey = Global.CryptTest.My.Resources.defaults.SMS_credits
        Me.lblCoste.Name = "lblCoste"
        '
        'btnEnviarSMS
        '
        resources.ApplyResources(Me.btnEnviarSMS, "btnEnviarSMS")
        Me.btnEnviarSMS.ImageKey = Global.CryptTest.My.Resources.defaults.SMS_credits
        Me.btnEnviarSMS.Name = "btnEnviarSMS"
        Me.btnEnviarSMS.UseVisualStyleBackColor = True
        '
        'btnCancelar
        '
        resources.ApplyResources(Me.btnCancelar, "btnCancelar")
        Me.btnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancelar.ImageKey = Global.CryptTest.My.Resources.defaults.SMS_credits
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.UseVisualStyleBackColor = True
        '
        'enviarSMSForm
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancelar
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnEnviarSMS)
        Me.Controls.Add(Me.lblCoste)
        Me.Controls.Add(Me.grupoOpcionesAdicionales)
        Me.Controls.Add(Me.grupoEnviarSMS)
        Me.Controls.Add(Me.OpcionesLoggedIn)
        Me.Controls.Add(Me.opcionesLogin)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "enviarSMSForm"
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.opcionesLogin.ResumeLayout(False)
        Me.opcionesLogin.PerformLayout()
        Me.grupoEnviarSMS.ResumeLayout(False)
        Me.grupoEnviarSMS.PerformLayout()
        Me.grupoOpcionesAdicionales.ResumeLayout(False)
        Me.grupoOpcionesAdicionales.PerformLayout()
        Me.OpcionesLoggedIn.ResumeLayout(False)
        Me.OpcionesLoggedIn.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents labelDescripcion As System.Windows.Forms.Label
    Friend WithEvents linkTarifas As System.Windows.Forms.LinkLabel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents linkAlta As System.Windows.Forms.LinkLabel
    Friend WithEvents opcionesLogin As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents btnIniciarSesion As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tbContraseña As System.Windows.Forms.TextBox
    Friend WithEvents tbUsuario As System.Windows.Forms.TextBox
    Friend WithEvents grupoEnviarSMS As System.Windows.Forms.GroupBox
    Friend WithEvents txtTo As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtCuerpo As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents grupoOpcionesAdicionales As System.Windows.Forms.GroupBox
    Friend WithEvents tbAcuseRecibo As System.Windows.Forms.TextBox
    Friend WithEvents tbRemitente As System.Windows.Forms.TextBox
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents OpcionesLoggedIn As System.Windows.Forms.GroupBox
    Friend WithEvents LinkLabel4 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel3 As System.Windows.Forms.LinkLabel
    Friend WithEvents lblCreditosDisponibles As System.Windows.Forms.Label
    Friend WithEvents lblUsuarioLogged As System.Windows.Forms.Label
    Friend WithEvents lblCoste As System.Windows.Forms.Label
    Friend WithEvents btnEnviarSMS As System.Windows.Forms.Button
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents btnCerrarSesion As System.Windows.Forms.Button
End Class
