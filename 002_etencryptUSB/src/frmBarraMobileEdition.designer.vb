<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBarraMobileEdition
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBarraMobileEdition))
        Me.ToolStripEx1 = New etencrypt_USB.ToolStripEx
        Me.btnCifrarTodo = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.btnDesencriptar = New System.Windows.Forms.ToolStripButton
        Me.btnDescifrarSeleccion = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.btnReset = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator
        Me.btnCerrarMenu = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton5 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripEx1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStripEx1
        '
        Me.ToolStripEx1.ClickThrough = True
        Me.ToolStripEx1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStripEx1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnCifrarTodo, Me.ToolStripSeparator3, Me.btnDesencriptar, Me.btnDescifrarSeleccion, Me.ToolStripSeparator2, Me.btnReset, Me.ToolStripSeparator10, Me.btnCerrarMenu, Me.ToolStripSeparator1, Me.ToolStripButton5})
        Me.ToolStripEx1.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.VerticalStackWithOverflow
        Me.ToolStripEx1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStripEx1.Name = "ToolStripEx1"
        Me.ToolStripEx1.Size = New System.Drawing.Size(197, 163)
        Me.ToolStripEx1.TabIndex = 0
        Me.ToolStripEx1.Text = "ToolStripEx1"
        '
        'btnCifrarTodo
        '
        Me.btnCifrarTodo.AutoToolTip = False
        Me.btnCifrarTodo.ForeColor = System.Drawing.Color.Black
        Me.btnCifrarTodo.Image = My.Resources.Resources.encrypt
        Me.btnCifrarTodo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCifrarTodo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnCifrarTodo.Name = "btnCifrarTodo"
        Me.btnCifrarTodo.Size = New System.Drawing.Size(195, 20)
        Me.btnCifrarTodo.Text = "Cifrar carpeta segura"
        Me.btnCifrarTodo.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.btnCifrarTodo.TextDirection = System.Windows.Forms.ToolStripTextDirection.Horizontal
        Me.btnCifrarTodo.ToolTipText = "Cifra todo el contenido de la carpeta segura"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(195, 6)
        '
        'btnDesencriptar
        '
        Me.btnDesencriptar.AutoToolTip = False
        Me.btnDesencriptar.ForeColor = System.Drawing.Color.Black
        Me.btnDesencriptar.Image = My.Resources.Resources.key
        Me.btnDesencriptar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDesencriptar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnDesencriptar.Name = "btnDesencriptar"
        Me.btnDesencriptar.Size = New System.Drawing.Size(195, 20)
        Me.btnDesencriptar.Text = "Descifrar carpeta segura"
        Me.btnDesencriptar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDesencriptar.TextDirection = System.Windows.Forms.ToolStripTextDirection.Horizontal
        Me.btnDesencriptar.ToolTipText = "Descifra todo el contenido de la carpeta segura. Esto también la desactiva."
        '
        'btnDescifrarSeleccion
        '
        Me.btnDescifrarSeleccion.AutoToolTip = False
        Me.btnDescifrarSeleccion.ForeColor = System.Drawing.Color.Black
        Me.btnDescifrarSeleccion.Image = My.Resources.Resources.key
        Me.btnDescifrarSeleccion.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDescifrarSeleccion.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnDescifrarSeleccion.Name = "btnDescifrarSeleccion"
        Me.btnDescifrarSeleccion.Size = New System.Drawing.Size(195, 20)
        Me.btnDescifrarSeleccion.Text = "Descifrar una selección"
        Me.btnDescifrarSeleccion.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDescifrarSeleccion.TextDirection = System.Windows.Forms.ToolStripTextDirection.Horizontal
        Me.btnDescifrarSeleccion.ToolTipText = "Muestra un diálogo que permite seleccionar los ficheros que queramos descifrar."
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(195, 6)
        '
        'btnReset
        '
        Me.btnReset.AutoToolTip = False
        Me.btnReset.ForeColor = System.Drawing.Color.Black
        Me.btnReset.Image = My.Resources.Resources.key2
        Me.btnReset.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnReset.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnReset.Name = "btnReset"
        Me.btnReset.Size = New System.Drawing.Size(195, 20)
        Me.btnReset.Text = "Cambiar contraseña"
        Me.btnReset.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnReset.TextDirection = System.Windows.Forms.ToolStripTextDirection.Horizontal
        Me.btnReset.ToolTipText = "Muestra las preferencias del programa"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(195, 6)
        '
        'btnCerrarMenu
        '
        Me.btnCerrarMenu.ForeColor = System.Drawing.Color.Black
        Me.btnCerrarMenu.Image = My.Resources.Resources.cross
        Me.btnCerrarMenu.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCerrarMenu.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnCerrarMenu.Name = "btnCerrarMenu"
        Me.btnCerrarMenu.Size = New System.Drawing.Size(195, 20)
        Me.btnCerrarMenu.Text = "Cerrar menú"
        Me.btnCerrarMenu.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCerrarMenu.TextDirection = System.Windows.Forms.ToolStripTextDirection.Horizontal
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(195, 6)
        '
        'ToolStripButton5
        '
        Me.ToolStripButton5.ForeColor = System.Drawing.Color.DimGray
        Me.ToolStripButton5.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripButton5.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton5.Name = "ToolStripButton5"
        Me.ToolStripButton5.Size = New System.Drawing.Size(195, 19)
        Me.ToolStripButton5.Tag = "www.gartenex.com"
        Me.ToolStripButton5.Text = "Un programa de Meltavel Team Lleida"
        Me.ToolStripButton5.TextDirection = System.Windows.Forms.ToolStripTextDirection.Horizontal
        '
        'frmBarraMobileEdition
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(197, 133)
        Me.Controls.Add(Me.ToolStripEx1)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmBarraMobileEdition"
        Me.ShowInTaskbar = False
        Me.Text = "frmBarra"
        Me.TopMost = True
        Me.ToolStripEx1.ResumeLayout(False)
        Me.ToolStripEx1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStripEx1 As etencrypt_USB.ToolStripEx
    Friend WithEvents btnCifrarTodo As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnDesencriptar As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnDescifrarSeleccion As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnReset As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnCerrarMenu As System.Windows.Forms.ToolStripButton

    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton5 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
End Class
