<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Progreso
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Progreso))
        Me.lblQueue = New System.Windows.Forms.Label()
        Me.pgbProgress = New System.Windows.Forms.ProgressBar()
        Me.btnAction = New System.Windows.Forms.Button()
        Me.pgbProgressTotal = New System.Windows.Forms.ProgressBar()
        Me.panelErrores = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.panelErrores.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblQueue
        '
        resources.ApplyResources(Me.lblQueue, "lblQueue")
        Me.lblQueue.BackColor = System.Drawing.Color.Transparent
        Me.lblQueue.ForeColor = System.Drawing.Color.Black
        Me.lblQueue.Name = "lblQueue"
        '
        'pgbProgress
        '
        resources.ApplyResources(Me.pgbProgress, "pgbProgress")
        Me.pgbProgress.Name = "pgbProgress"
        '
        'btnAction
        '
        resources.ApplyResources(Me.btnAction, "btnAction")
        Me.btnAction.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnAction.Name = "btnAction"
        Me.btnAction.UseVisualStyleBackColor = True
        '
        'pgbProgressTotal
        '
        resources.ApplyResources(Me.pgbProgressTotal, "pgbProgressTotal")
        Me.pgbProgressTotal.Name = "pgbProgressTotal"
        '
        'panelErrores
        '
        resources.ApplyResources(Me.panelErrores, "panelErrores")
        Me.panelErrores.Controls.Add(Me.Label1)
        Me.panelErrores.Controls.Add(Me.LinkLabel1)
        Me.panelErrores.Name = "panelErrores"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'LinkLabel1
        '
        resources.ApplyResources(Me.LinkLabel1, "LinkLabel1")
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.TabStop = True
        '
        'Progreso
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnAction
        Me.Controls.Add(Me.panelErrores)
        Me.Controls.Add(Me.lblQueue)
        Me.Controls.Add(Me.pgbProgressTotal)
        Me.Controls.Add(Me.btnAction)
        Me.Controls.Add(Me.pgbProgress)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "Progreso"
        Me.panelErrores.ResumeLayout(False)
        Me.panelErrores.PerformLayout()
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
End Class
