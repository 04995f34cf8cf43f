<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmArbitros
    Inherits System.Windows.Forms.Form

    'Form invalida a Dispose para limpiar la lista de componentes.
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
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmArbitros))
        Me.dgvDep = New System.Windows.Forms.DataGridView()
        Me.ToolStripCOM = New System.Windows.Forms.ToolStrip()
        Me.txtDep = New System.Windows.Forms.ToolStripTextBox()
        Me.menuCbDep = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.menuCbFutbol = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.menuFrmMNTO = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.menuFrmCompe = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator24 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.dgvDep, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStripCOM.SuspendLayout()
        Me.SuspendLayout()
        '
        'dgvDep
        '
        Me.dgvDep.BackgroundColor = System.Drawing.Color.White
        Me.dgvDep.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvDep.Location = New System.Drawing.Point(12, 30)
        Me.dgvDep.Name = "dgvDep"
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgvDep.RowsDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvDep.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvDep.Size = New System.Drawing.Size(339, 694)
        Me.dgvDep.TabIndex = 10
        Me.dgvDep.Visible = False
        '
        'ToolStripCOM
        '
        Me.ToolStripCOM.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.txtDep, Me.menuCbDep, Me.ToolStripSeparator3, Me.menuCbFutbol, Me.ToolStripSeparator5, Me.ToolStripSeparator6, Me.menuFrmMNTO, Me.ToolStripSeparator1, Me.ToolStripSeparator2, Me.menuFrmCompe, Me.ToolStripSeparator24, Me.ToolStripSeparator4})
        Me.ToolStripCOM.Location = New System.Drawing.Point(0, 0)
        Me.ToolStripCOM.Name = "ToolStripCOM"
        Me.ToolStripCOM.Size = New System.Drawing.Size(914, 25)
        Me.ToolStripCOM.TabIndex = 9
        Me.ToolStripCOM.Text = "ToolStrip1"
        '
        'txtDep
        '
        Me.txtDep.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDep.ForeColor = System.Drawing.Color.RoyalBlue
        Me.txtDep.Name = "txtDep"
        Me.txtDep.Size = New System.Drawing.Size(200, 25)
        Me.txtDep.TextBox.MinimumSize = New System.Drawing.Size(200, 0)
        '
        'menuCbDep
        '
        Me.menuCbDep.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.menuCbDep.Image = CType(resources.GetObject("menuCbDep.Image"), System.Drawing.Image)
        Me.menuCbDep.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.menuCbDep.Name = "menuCbDep"
        Me.menuCbDep.Size = New System.Drawing.Size(23, 22)
        Me.menuCbDep.Text = "ToolStripButton1"
        Me.menuCbDep.ToolTipText = "Deportes"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'menuCbFutbol
        '
        Me.menuCbFutbol.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.menuCbFutbol.Image = CType(resources.GetObject("menuCbFutbol.Image"), System.Drawing.Image)
        Me.menuCbFutbol.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.menuCbFutbol.Name = "menuCbFutbol"
        Me.menuCbFutbol.Size = New System.Drawing.Size(23, 22)
        Me.menuCbFutbol.Text = "ToolStripButton1"
        Me.menuCbFutbol.ToolTipText = "Fútbol"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 25)
        '
        'menuFrmMNTO
        '
        Me.menuFrmMNTO.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.menuFrmMNTO.Image = CType(resources.GetObject("menuFrmMNTO.Image"), System.Drawing.Image)
        Me.menuFrmMNTO.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.menuFrmMNTO.Name = "menuFrmMNTO"
        Me.menuFrmMNTO.Size = New System.Drawing.Size(161, 22)
        Me.menuFrmMNTO.Text = "Mantenimiento Árbitros"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'menuFrmCompe
        '
        Me.menuFrmCompe.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.menuFrmCompe.Image = CType(resources.GetObject("menuFrmCompe.Image"), System.Drawing.Image)
        Me.menuFrmCompe.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.menuFrmCompe.Name = "menuFrmCompe"
        Me.menuFrmCompe.Size = New System.Drawing.Size(174, 22)
        Me.menuFrmCompe.Text = "Árbitros en Competiciones"
        '
        'ToolStripSeparator24
        '
        Me.ToolStripSeparator24.Name = "ToolStripSeparator24"
        Me.ToolStripSeparator24.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 25)
        '
        'frmArbitros
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(914, 726)
        Me.Controls.Add(Me.dgvDep)
        Me.Controls.Add(Me.ToolStripCOM)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmArbitros"
        Me.ShowInTaskbar = False
        Me.Text = "ÁRBITROS"
        CType(Me.dgvDep, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStripCOM.ResumeLayout(False)
        Me.ToolStripCOM.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents dgvDep As DataGridView
    Friend WithEvents ToolStripCOM As ToolStrip
    Friend WithEvents txtDep As ToolStripTextBox
    Friend WithEvents menuCbDep As ToolStripButton
    Friend WithEvents ToolStripSeparator3 As ToolStripSeparator
    Friend WithEvents ToolStripSeparator5 As ToolStripSeparator
    Friend WithEvents menuFrmMNTO As ToolStripButton
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents menuFrmCompe As ToolStripButton
    Friend WithEvents ToolStripSeparator24 As ToolStripSeparator
    Friend WithEvents ToolStripSeparator4 As ToolStripSeparator
    Friend WithEvents menuCbFutbol As ToolStripButton
    Friend WithEvents ToolStripSeparator6 As ToolStripSeparator
    Friend WithEvents ToolTip1 As ToolTip
End Class
