<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmJugadores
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmJugadores))
        Me.dgvDep = New System.Windows.Forms.DataGridView()
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.txtDep = New System.Windows.Forms.ToolStripTextBox()
        Me.menuCbDep = New System.Windows.Forms.ToolStripButton()
        Me.menuCbFutbol = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.menuFrmJUG = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.menuFrmJUG_Buscar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.menuFrmJUG_Seleccion = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.menuFrmJUG_Motor = New System.Windows.Forms.ToolStripButton()
        Me.menuFrmJUG_CambioDorsales = New System.Windows.Forms.ToolStripButton()
        CType(Me.dgvDep, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'dgvDep
        '
        Me.dgvDep.BackgroundColor = System.Drawing.Color.White
        Me.dgvDep.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvDep.Location = New System.Drawing.Point(0, 32)
        Me.dgvDep.Name = "dgvDep"
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgvDep.RowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvDep.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvDep.Size = New System.Drawing.Size(370, 714)
        Me.dgvDep.TabIndex = 11
        Me.dgvDep.Visible = False
        '
        'ToolStrip
        '
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.txtDep, Me.menuCbDep, Me.menuCbFutbol, Me.ToolStripSeparator3, Me.ToolStripSeparator1, Me.menuFrmJUG, Me.ToolStripSeparator5, Me.menuFrmJUG_Buscar, Me.ToolStripSeparator6, Me.menuFrmJUG_Seleccion, Me.ToolStripSeparator2, Me.ToolStripSeparator4, Me.menuFrmJUG_Motor, Me.menuFrmJUG_CambioDorsales})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.Size = New System.Drawing.Size(914, 32)
        Me.ToolStrip.TabIndex = 10
        Me.ToolStrip.Text = "ToolStrip1"
        '
        'txtDep
        '
        Me.txtDep.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDep.ForeColor = System.Drawing.Color.RoyalBlue
        Me.txtDep.Name = "txtDep"
        Me.txtDep.Size = New System.Drawing.Size(160, 32)
        Me.txtDep.TextBox.MinimumSize = New System.Drawing.Size(160, 0)
        '
        'menuCbDep
        '
        Me.menuCbDep.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.menuCbDep.Image = CType(resources.GetObject("menuCbDep.Image"), System.Drawing.Image)
        Me.menuCbDep.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.menuCbDep.Name = "menuCbDep"
        Me.menuCbDep.Size = New System.Drawing.Size(23, 29)
        Me.menuCbDep.Text = "ToolStripButton1"
        '
        'menuCbFutbol
        '
        Me.menuCbFutbol.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.menuCbFutbol.Image = CType(resources.GetObject("menuCbFutbol.Image"), System.Drawing.Image)
        Me.menuCbFutbol.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.menuCbFutbol.Name = "menuCbFutbol"
        Me.menuCbFutbol.Size = New System.Drawing.Size(23, 29)
        Me.menuCbFutbol.Text = "ToolStripButton1"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 32)
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 32)
        '
        'menuFrmJUG
        '
        Me.menuFrmJUG.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.menuFrmJUG.Image = CType(resources.GetObject("menuFrmJUG.Image"), System.Drawing.Image)
        Me.menuFrmJUG.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.menuFrmJUG.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.menuFrmJUG.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.menuFrmJUG.Name = "menuFrmJUG"
        Me.menuFrmJUG.Size = New System.Drawing.Size(121, 29)
        Me.menuFrmJUG.Text = "Mantenimiento"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 32)
        '
        'menuFrmJUG_Buscar
        '
        Me.menuFrmJUG_Buscar.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.menuFrmJUG_Buscar.Image = CType(resources.GetObject("menuFrmJUG_Buscar.Image"), System.Drawing.Image)
        Me.menuFrmJUG_Buscar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.menuFrmJUG_Buscar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.menuFrmJUG_Buscar.Name = "menuFrmJUG_Buscar"
        Me.menuFrmJUG_Buscar.Size = New System.Drawing.Size(89, 29)
        Me.menuFrmJUG_Buscar.Text = "Búsqueda"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 32)
        '
        'menuFrmJUG_Seleccion
        '
        Me.menuFrmJUG_Seleccion.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.menuFrmJUG_Seleccion.Image = CType(resources.GetObject("menuFrmJUG_Seleccion.Image"), System.Drawing.Image)
        Me.menuFrmJUG_Seleccion.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.menuFrmJUG_Seleccion.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.menuFrmJUG_Seleccion.Name = "menuFrmJUG_Seleccion"
        Me.menuFrmJUG_Seleccion.Size = New System.Drawing.Size(146, 29)
        Me.menuFrmJUG_Seleccion.Text = "Jugadores Selección"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 32)
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 32)
        '
        'menuFrmJUG_Motor
        '
        Me.menuFrmJUG_Motor.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.menuFrmJUG_Motor.Image = CType(resources.GetObject("menuFrmJUG_Motor.Image"), System.Drawing.Image)
        Me.menuFrmJUG_Motor.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.menuFrmJUG_Motor.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.menuFrmJUG_Motor.Name = "menuFrmJUG_Motor"
        Me.menuFrmJUG_Motor.Size = New System.Drawing.Size(187, 29)
        Me.menuFrmJUG_Motor.Text = "Jugadores Motor-Ciclismo"
        '
        'menuFrmJUG_CambioDorsales
        '
        Me.menuFrmJUG_CambioDorsales.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.menuFrmJUG_CambioDorsales.Image = CType(resources.GetObject("menuFrmJUG_CambioDorsales.Image"), System.Drawing.Image)
        Me.menuFrmJUG_CambioDorsales.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.menuFrmJUG_CambioDorsales.Name = "menuFrmJUG_CambioDorsales"
        Me.menuFrmJUG_CambioDorsales.Size = New System.Drawing.Size(160, 20)
        Me.menuFrmJUG_CambioDorsales.Text = "Cambio Masivo Dorsales"
        Me.menuFrmJUG_CambioDorsales.Visible = False
        '
        'frmJugadores
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(914, 748)
        Me.Controls.Add(Me.dgvDep)
        Me.Controls.Add(Me.ToolStrip)
        Me.IsMdiContainer = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmJugadores"
        Me.ShowInTaskbar = False
        Me.Text = "J U G A D O R E S"
        CType(Me.dgvDep, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dgvDep As System.Windows.Forms.DataGridView
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents txtDep As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents menuCbDep As System.Windows.Forms.ToolStripButton
    Friend WithEvents menuCbFutbol As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents menuFrmJUG As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents menuFrmJUG_Buscar As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents menuFrmJUG_Seleccion As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents menuFrmJUG_CambioDorsales As System.Windows.Forms.ToolStripButton
    Friend WithEvents menuFrmJUG_Motor As System.Windows.Forms.ToolStripButton
End Class
