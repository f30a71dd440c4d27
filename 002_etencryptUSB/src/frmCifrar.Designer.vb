<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCifrar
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
        Me.lblQueue = New System.Windows.Forms.Label()
        Me.pgbProgress = New System.Windows.Forms.ProgressBar()
        Me.btnAction = New System.Windows.Forms.Button()
        Me.pgbProgressTotal = New System.Windows.Forms.ProgressBar()
        Me.panelErrores = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.panelErrores.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblQueue
        '
        Me.lblQueue.AutoSize = True
        Me.lblQueue.BackColor = System.Drawing.Color.Transparent
        Me.lblQueue.ForeColor = System.Drawing.Color.Black
        Me.lblQueue.Location = New System.Drawing.Point(12, 8)
        Me.lblQueue.Name = "lblQueue"
        Me.lblQueue.Size = New System.Drawing.Size(46, 13)
        Me.lblQueue.TabIndex = 18
        Me.lblQueue.Text = "Cifrando"
        '
        'pgbProgress
        '
        Me.pgbProgress.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pgbProgress.Location = New System.Drawing.Point(12, 54)
        Me.pgbProgress.Name = "pgbProgress"
        Me.pgbProgress.Size = New System.Drawing.Size(332, 23)
        Me.pgbProgress.TabIndex = 17
        '
        'btnAction
        '
        Me.btnAction.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnAction.Location = New System.Drawing.Point(126, 159)
        Me.btnAction.Name = "btnAction"
        Me.btnAction.Size = New System.Drawing.Size(86, 23)
        Me.btnAction.TabIndex = 20
        Me.btnAction.Text = "Cancelar"
        Me.btnAction.UseVisualStyleBackColor = True
        '
        'pgbProgressTotal
        '
        Me.pgbProgressTotal.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pgbProgressTotal.Location = New System.Drawing.Point(12, 25)
        Me.pgbProgressTotal.Name = "pgbProgressTotal"
        Me.pgbProgressTotal.Size = New System.Drawing.Size(332, 23)
        Me.pgbProgressTotal.TabIndex = 22
        '
        'panelErrores
        '
        Me.panelErrores.Controls.Add(Me.Label1)
        Me.panelErrores.Controls.Add(Me.LinkLabel1)
        Me.panelErrores.Location = New System.Drawing.Point(92, 185)
        Me.panelErrores.Name = "panelErrores"
        Me.panelErrores.Size = New System.Drawing.Size(154, 21)
        Me.panelErrores.TabIndex = 26
        Me.panelErrores.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(21, 5)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(67, 13)
        Me.Label1.TabIndex = 23
        Me.Label1.Text = "Hay errores: "
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(90, 5)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(39, 13)
        Me.LinkLabel1.TabIndex = 24
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "ver log"
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(12, 84)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(332, 69)
        Me.PictureBox1.TabIndex = 27
        Me.PictureBox1.TabStop = False
        '
        'frmCifrar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnAction
        Me.ClientSize = New System.Drawing.Size(352, 214)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.panelErrores)
        Me.Controls.Add(Me.lblQueue)
        Me.Controls.Add(Me.pgbProgressTotal)
        Me.Controls.Add(Me.btnAction)
        Me.Controls.Add(Me.pgbProgress)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "cifrar"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Cifrando archivos"
        Me.panelErrores.ResumeLayout(False)
        Me.panelErrores.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblQueue As System.Windows.Forms.Label
    Friend WithEvents pgbProgress As System.Windows.Forms.ProgressBar
    Friend WithEvents btnAction As System.Windows.Forms.Button
    Friend WithEvents pgbProgressTotal As System.Windows.Forms.ProgressBar
    Friend WithEvents panelErrores As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
End Class
