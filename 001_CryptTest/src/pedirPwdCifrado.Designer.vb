<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class pedirPwdCifrado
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(pedirPwdCifrado))
        Me.cbEliminarOriginal = New System.Windows.Forms.CheckBox()
        Me.btnCifrar = New System.Windows.Forms.Button()
        Me.cbDescifrarOnline = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.cbAlmacenSeguro = New System.Windows.Forms.CheckBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'cbEliminarOriginal
        '
        resources.ApplyResources(Me.cbEliminarOriginal, "cbEliminarOriginal")
        Me.cbEliminarOriginal.Name = "cbEliminarOriginal"
        Me.ToolTip1.SetToolTip(Me.cbEliminarOriginal, resources.GetString("cbEliminarOriginal.ToolTip"))
        Me.cbEliminarOriginal.UseVisualStyleBackColor = True
        '
        'btnCifrar
        '
        resources.ApplyResources(Me.btnCifrar, "btnCifrar")
        Me.btnCifrar.Name = "btnCifrar"
        Me.ToolTip1.SetToolTip(Me.btnCifrar, resources.GetString("btnCifrar.ToolTip"))
        Me.btnCifrar.UseVisualStyleBackColor = True
        '
        'cbDescifrarOnline
        '
        resources.ApplyResources(Me.cbDescifrarOnline, "cbDescifrarOnline")
        Me.cbDescifrarOnline.Name = "cbDescifrarOnline"
        Me.ToolTip1.SetToolTip(Me.cbDescifrarOnline, resources.GetString("cbDescifrarOnline.ToolTip"))
        Me.cbDescifrarOnline.UseVisualStyleBackColor = True
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        Me.ToolTip1.SetToolTip(Me.Label2, resources.GetString("Label2.ToolTip"))
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        Me.ToolTip1.SetToolTip(Me.Label1, resources.GetString("Label1.ToolTip"))
        '
        'btnCancelar
        '
        resources.ApplyResources(Me.btnCancelar, "btnCancelar")
        Me.btnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancelar.Name = "btnCancelar"
        Me.ToolTip1.SetToolTip(Me.btnCancelar, resources.GetString("btnCancelar.ToolTip"))
        Me.btnCancelar.UseVisualStyleBackColor = True
        '
        'TextBox2
        '
        resources.ApplyResources(Me.TextBox2, "TextBox2")
        Me.TextBox2.Name = "TextBox2"
        Me.ToolTip1.SetToolTip(Me.TextBox2, resources.GetString("TextBox2.ToolTip"))
        Me.TextBox2.UseSystemPasswordChar = True
        '
        'TextBox1
        '
        resources.ApplyResources(Me.TextBox1, "TextBox1")
        Me.TextBox1.Name = "TextBox1"
        Me.ToolTip1.SetToolTip(Me.TextBox1, resources.GetString("TextBox1.ToolTip"))
        Me.TextBox1.UseSystemPasswordChar = True
        '
        'Panel1
        '
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Controls.Add(Me.btnCancelar)
        Me.Panel1.Controls.Add(Me.btnCifrar)
        Me.Panel1.Name = "Panel1"
        Me.ToolTip1.SetToolTip(Me.Panel1, resources.GetString("Panel1.ToolTip"))
        '
        'cbAlmacenSeguro
        '
        resources.ApplyResources(Me.cbAlmacenSeguro, "cbAlmacenSeguro")
        Me.cbAlmacenSeguro.Name = "cbAlmacenSeguro"
        Me.ToolTip1.SetToolTip(Me.cbAlmacenSeguro, resources.GetString("cbAlmacenSeguro.ToolTip"))
        Me.cbAlmacenSeguro.UseVisualStyleBackColor = True
        '
        'ToolTip1
        '
        Me.ToolTip1.AutomaticDelay = 1
        Me.ToolTip1.IsBalloon = True
        '
        'pedirPwdCifrado
        '
        Me.AcceptButton = Me.btnCifrar
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancelar
        Me.Controls.Add(Me.cbEliminarOriginal)
        Me.Controls.Add(Me.cbDescifrarOnline)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.cbAlmacenSeguro)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "pedirPwdCifrado"
        Me.ToolTip1.SetToolTip(Me, resources.GetString("$this.ToolTip"))
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cbEliminarOriginal As System.Windows.Forms.CheckBox
    Friend WithEvents btnCifrar As System.Windows.Forms.Button
    Friend WithEvents cbDescifrarOnline As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents cbAlmacenSeguro As System.Windows.Forms.CheckBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
