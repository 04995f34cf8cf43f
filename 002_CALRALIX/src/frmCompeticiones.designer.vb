<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCompeticiones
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCompeticiones))
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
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
        Me.menuFrmHIS = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator24 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.menuFrmGENERAR = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.menuFrmPuntosyClf = New System.Windows.Forms.ToolStripSplitButton()
        Me.menuFrmPuntos = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFrmTitulos = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSplitButton1 = New System.Windows.Forms.ToolStripSplitButton()
        Me.Util_Asignar_Fechas = New System.Windows.Forms.ToolStripMenuItem()
        Me.Util_idCompeOpta = New System.Windows.Forms.ToolStripMenuItem()
        Me.dgvDep = New System.Windows.Forms.DataGridView()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.MnLCompeSDAPI = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripCOM.SuspendLayout()
        CType(Me.dgvDep, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStripCOM
        '
        Me.ToolStripCOM.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.txtDep, Me.menuCbDep, Me.ToolStripSeparator3, Me.menuCbFutbol, Me.ToolStripSeparator5, Me.ToolStripSeparator6, Me.menuFrmMNTO, Me.ToolStripSeparator1, Me.ToolStripSeparator2, Me.menuFrmHIS, Me.ToolStripSeparator24, Me.ToolStripSeparator4, Me.menuFrmGENERAR, Me.ToolStripSeparator7, Me.menuFrmPuntosyClf, Me.ToolStripSeparator8, Me.ToolStripSplitButton1})
        Me.ToolStripCOM.Location = New System.Drawing.Point(0, 0)
        Me.ToolStripCOM.Name = "ToolStripCOM"
        Me.ToolStripCOM.Size = New System.Drawing.Size(914, 25)
        Me.ToolStripCOM.TabIndex = 2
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
        Me.menuCbFutbol.Text = "menuCbFutbol"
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
        Me.menuFrmMNTO.Size = New System.Drawing.Size(113, 22)
        Me.menuFrmMNTO.Text = "Mantenimiento"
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
        'menuFrmHIS
        '
        Me.menuFrmHIS.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.menuFrmHIS.Image = CType(resources.GetObject("menuFrmHIS.Image"), System.Drawing.Image)
        Me.menuFrmHIS.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.menuFrmHIS.Name = "menuFrmHIS"
        Me.menuFrmHIS.Size = New System.Drawing.Size(134, 22)
        Me.menuFrmHIS.Text = "Competiciones UID"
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
        'menuFrmGENERAR
        '
        Me.menuFrmGENERAR.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.menuFrmGENERAR.Image = CType(resources.GetObject("menuFrmGENERAR.Image"), System.Drawing.Image)
        Me.menuFrmGENERAR.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.menuFrmGENERAR.Name = "menuFrmGENERAR"
        Me.menuFrmGENERAR.Size = New System.Drawing.Size(73, 22)
        Me.menuFrmGENERAR.Text = "Generar"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 25)
        '
        'menuFrmPuntosyClf
        '
        Me.menuFrmPuntosyClf.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuFrmPuntos, Me.mnuFrmTitulos})
        Me.menuFrmPuntosyClf.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.menuFrmPuntosyClf.Image = CType(resources.GetObject("menuFrmPuntosyClf.Image"), System.Drawing.Image)
        Me.menuFrmPuntosyClf.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.menuFrmPuntosyClf.Name = "menuFrmPuntosyClf"
        Me.menuFrmPuntosyClf.Size = New System.Drawing.Size(152, 22)
        Me.menuFrmPuntosyClf.Text = "Puntos y Clasificados"
        '
        'menuFrmPuntos
        '
        Me.menuFrmPuntos.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.menuFrmPuntos.Name = "menuFrmPuntos"
        Me.menuFrmPuntos.Size = New System.Drawing.Size(237, 22)
        Me.menuFrmPuntos.Text = "Puntos Clasificación (Motor)"
        '
        'mnuFrmTitulos
        '
        Me.mnuFrmTitulos.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuFrmTitulos.Name = "mnuFrmTitulos"
        Me.mnuFrmTitulos.Size = New System.Drawing.Size(237, 22)
        Me.mnuFrmTitulos.Text = "Titulos, Ascensos y Descensos"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripSplitButton1
        '
        Me.ToolStripSplitButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Util_Asignar_Fechas, Me.Util_idCompeOpta, Me.MnLCompeSDAPI})
        Me.ToolStripSplitButton1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripSplitButton1.Image = CType(resources.GetObject("ToolStripSplitButton1.Image"), System.Drawing.Image)
        Me.ToolStripSplitButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripSplitButton1.Name = "ToolStripSplitButton1"
        Me.ToolStripSplitButton1.Size = New System.Drawing.Size(94, 22)
        Me.ToolStripSplitButton1.Text = "Utilidades"
        '
        'Util_Asignar_Fechas
        '
        Me.Util_Asignar_Fechas.Name = "Util_Asignar_Fechas"
        Me.Util_Asignar_Fechas.Size = New System.Drawing.Size(313, 22)
        Me.Util_Asignar_Fechas.Text = "Asignar Fechas de Inicio y Fin"
        '
        'Util_idCompeOpta
        '
        Me.Util_idCompeOpta.Name = "Util_idCompeOpta"
        Me.Util_idCompeOpta.Size = New System.Drawing.Size(313, 22)
        Me.Util_idCompeOpta.Text = "Asignar idCompeOpta"
        '
        'dgvDep
        '
        Me.dgvDep.BackgroundColor = System.Drawing.Color.White
        Me.dgvDep.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvDep.Location = New System.Drawing.Point(12, 28)
        Me.dgvDep.Name = "dgvDep"
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgvDep.RowsDefaultCellStyle = DataGridViewCellStyle9
        Me.dgvDep.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvDep.Size = New System.Drawing.Size(339, 716)
        Me.dgvDep.TabIndex = 8
        Me.dgvDep.Visible = False
        '
        'MnLCompeSDAPI
        '
        Me.MnLCompeSDAPI.Name = "MnLCompeSDAPI"
        Me.MnLCompeSDAPI.Size = New System.Drawing.Size(313, 22)
        Me.MnLCompeSDAPI.Text = "Listar Competiciones con Resultados SDAPI"
        Me.MnLCompeSDAPI.Visible = False
        '
        'frmCompeticiones
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(914, 748)
        Me.Controls.Add(Me.dgvDep)
        Me.Controls.Add(Me.ToolStripCOM)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCompeticiones"
        Me.ShowInTaskbar = False
        Me.Text = "C O M P E T I C I O N E S"
        Me.ToolStripCOM.ResumeLayout(False)
        Me.ToolStripCOM.PerformLayout()
        CType(Me.dgvDep, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStripCOM As System.Windows.Forms.ToolStrip
    Friend WithEvents menuFrmMNTO As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents menuFrmGENERAR As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator24 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents menuFrmHIS As System.Windows.Forms.ToolStripButton
    Friend WithEvents txtDep As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents menuCbDep As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents dgvDep As System.Windows.Forms.DataGridView
    Friend WithEvents menuCbFutbol As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSplitButton1 As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents Util_Asignar_Fechas As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Util_idCompeOpta As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuFrmPuntosyClf As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents menuFrmPuntos As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFrmTitulos As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnLCompeSDAPI As System.Windows.Forms.ToolStripMenuItem
End Class
