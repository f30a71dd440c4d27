<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class gestionarLicencia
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(gestionarLicencia))
        Me.labelExplicacion = New System.Windows.Forms.Label()
        Me.btnDeslicenciar = New System.Windows.Forms.Button()
        Me.btnLicenciar = New System.Windows.Forms.Button()
        Me.lvEquiposLicenciados = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvEquiposIgnorados = New System.Windows.Forms.ListView()
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.SuspendLayout()
        '
        'labelExplicacion
        '
        Me.labelExplicacion.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelExplicacion.Location = New System.Drawing.Point(13, 9)
        Me.labelExplicacion.Name = "labelExplicacion"
        Me.labelExplicacion.Size = New System.Drawing.Size(463, 105)
        Me.labelExplicacion.TabIndex = 0
        Me.labelExplicacion.Text = resources.GetString("labelExplicacion.Text")
        '
        'btnDeslicenciar
        '
        Me.btnDeslicenciar.Location = New System.Drawing.Point(205, 254)
        Me.btnDeslicenciar.Name = "btnDeslicenciar"
        Me.btnDeslicenciar.Size = New System.Drawing.Size(75, 23)
        Me.btnDeslicenciar.TabIndex = 1
        Me.btnDeslicenciar.Text = ">"
        Me.btnDeslicenciar.UseVisualStyleBackColor = True
        '
        'btnLicenciar
        '
        Me.btnLicenciar.Location = New System.Drawing.Point(205, 283)
        Me.btnLicenciar.Name = "btnLicenciar"
        Me.btnLicenciar.Size = New System.Drawing.Size(75, 23)
        Me.btnLicenciar.TabIndex = 2
        Me.btnLicenciar.Text = "<"
        Me.btnLicenciar.UseVisualStyleBackColor = True
        '
        'lvEquiposLicenciados
        '
        Me.lvEquiposLicenciados.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1})
        Me.lvEquiposLicenciados.FullRowSelect = True
        Me.lvEquiposLicenciados.GridLines = True
        Me.lvEquiposLicenciados.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvEquiposLicenciados.Location = New System.Drawing.Point(12, 135)
        Me.lvEquiposLicenciados.Name = "lvEquiposLicenciados"
        Me.lvEquiposLicenciados.Size = New System.Drawing.Size(172, 305)
        Me.lvEquiposLicenciados.TabIndex = 3
        Me.lvEquiposLicenciados.UseCompatibleStateImageBehavior = False
        Me.lvEquiposLicenciados.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Licenciados"
        Me.ColumnHeader1.Width = 167
        '
        'lvEquiposIgnorados
        '
        Me.lvEquiposIgnorados.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader2})
        Me.lvEquiposIgnorados.FullRowSelect = True
        Me.lvEquiposIgnorados.GridLines = True
        Me.lvEquiposIgnorados.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvEquiposIgnorados.Location = New System.Drawing.Point(303, 135)
        Me.lvEquiposIgnorados.Name = "lvEquiposIgnorados"
        Me.lvEquiposIgnorados.Size = New System.Drawing.Size(172, 305)
        Me.lvEquiposIgnorados.TabIndex = 4
        Me.lvEquiposIgnorados.UseCompatibleStateImageBehavior = False
        Me.lvEquiposIgnorados.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Sin licenciar"
        Me.ColumnHeader2.Width = 167
        '
        'gestionarLicencia
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(488, 452)
        Me.Controls.Add(Me.lvEquiposIgnorados)
        Me.Controls.Add(Me.lvEquiposLicenciados)
        Me.Controls.Add(Me.btnLicenciar)
        Me.Controls.Add(Me.btnDeslicenciar)
        Me.Controls.Add(Me.labelExplicacion)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "gestionarLicencia"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Gestionar licencia"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents labelExplicacion As System.Windows.Forms.Label
    Friend WithEvents btnDeslicenciar As System.Windows.Forms.Button
    Friend WithEvents btnLicenciar As System.Windows.Forms.Button
    Friend WithEvents lvEquiposLicenciados As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvEquiposIgnorados As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
End Class
