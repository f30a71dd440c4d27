<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class editarContacto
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(editarContacto))
        Me.lblNombre = New System.Windows.Forms.Label()
        Me.lblMail = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnVerPwd = New System.Windows.Forms.Button()
        Me.tbPwd = New System.Windows.Forms.TextBox()
        Me.btnAplicar = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'lblNombre
        '
        resources.ApplyResources(Me.lblNombre, "lblNombre")
        Me.lblNombre.Name = "lblNombre"
        '
        'lblMail
        '
        resources.ApplyResources(Me.lblMail, "lblMail")
        Me.lblMail.Name = "lblMail"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'btnVerPwd
        '
        resources.ApplyResources(Me.btnVerPwd, "btnVerPwd")
        Me.btnVerPwd.Name = "btnVerPwd"
        Me.btnVerPwd.UseVisualStyleBackColor = True
        '
        'tbPwd
        '
        resources.ApplyResources(Me.tbPwd, "tbPwd")
        Me.tbPwd.Name = "tbPwd"
        Me.tbPwd.UseSystemPasswordChar = True
        '
        'btnAplicar
        '
        resources.ApplyResources(Me.btnAplicar, "btnAplicar")
        Me.btnAplicar.Name = "btnAplicar"
        Me.btnAplicar.UseVisualStyleBackColor = True
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'editarContacto
        '
        Me.AcceptButton = Me.btnAplicar
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnAplicar)
        Me.Controls.Add(Me.tbPwd)
        Me.Controls.Add(Me.btnVerPwd)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lblMail)
        Me.Controls.Add(Me.lblNombre)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "editarContacto"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lblNombre As Label
    Friend WithEvents lblMail As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents btnVerPwd As Button
    Friend WithEvents tbPwd As TextBox
    Friend WithEvents btnAplicar As Button
    Friend WithEvents Label1 As Label
End Class
