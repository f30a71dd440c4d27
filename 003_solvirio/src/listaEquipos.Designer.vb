<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class listaEquipos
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(listaEquipos))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.cbselectall = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.lvEquipos = New System.Windows.Forms.CheckedListBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.btnExportar = New System.Windows.Forms.Button()
        Me.progressBar = New System.Windows.Forms.ProgressBar()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.cbselectall)
        Me.Panel1.Controls.Add(Me.Label1)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'cbselectall
        '
        resources.ApplyResources(Me.cbselectall, "cbselectall")
        Me.cbselectall.Name = "cbselectall"
        Me.cbselectall.UseVisualStyleBackColor = True
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.progressBar)
        Me.Panel2.Controls.Add(Me.lvEquipos)
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Name = "Panel2"
        '
        'lvEquipos
        '
        Me.lvEquipos.CheckOnClick = True
        Me.lvEquipos.FormattingEnabled = True
        resources.ApplyResources(Me.lvEquipos, "lvEquipos")
        Me.lvEquipos.Name = "lvEquipos"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.btnExportar)
        resources.ApplyResources(Me.Panel3, "Panel3")
        Me.Panel3.Name = "Panel3"
        '
        'btnExportar
        '
        resources.ApplyResources(Me.btnExportar, "btnExportar")
        Me.btnExportar.Name = "btnExportar"
        Me.btnExportar.UseVisualStyleBackColor = True
        '
        'progressBar
        '
        resources.ApplyResources(Me.progressBar, "progressBar")
        Me.progressBar.Name = "progressBar"
        '
        'listaEquipos
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "listaEquipos"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents lvEquipos As System.Windows.Forms.CheckedListBox
    Friend WithEvents btnExportar As System.Windows.Forms.Button
    Friend WithEvents cbselectall As System.Windows.Forms.CheckBox
    Friend WithEvents progressBar As System.Windows.Forms.ProgressBar
End Class
