<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class welcome
    Inherits System.Windows.Forms.Form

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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(welcome))
        Me.pbBienvenido = New System.Windows.Forms.PictureBox()
        Me.labelBienvenido = New System.Windows.Forms.Label()
        Me.btnContinuar = New System.Windows.Forms.Button()
        CType(Me.pbBienvenido, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pbBienvenido
        '
        resources.ApplyResources(Me.pbBienvenido, "pbBienvenido")
        Me.pbBienvenido.Name = "pbBienvenido"
        Me.pbBienvenido.TabStop = False
        '
        'labelBienvenido
        '
        resources.ApplyResources(Me.labelBienvenido, "labelBienvenido")
        Me.labelBienvenido.Name = "labelBienvenido"
        '
        'btnContinuar
        '
        resources.ApplyResources(Me.btnContinuar, "btnContinuar")
        Me.btnContinuar.Name = "btnContinuar"
        Me.btnContinuar.UseVisualStyleBackColor = True
        '
        'welcome
        '
        Me.AcceptButton = Me.btnContinuar
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.btnContinuar)
        Me.Controls.Add(Me.labelBienvenido)
        Me.Controls.Add(Me.pbBienvenido)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "welcome"
        CType(Me.pbBienvenido, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents pbBienvenido As System.Windows.Forms.PictureBox
    Friend WithEvents labelBienvenido As System.Windows.Forms.Label
    Friend WithEvents btnContinuar As System.Windows.Forms.Button
End Class
