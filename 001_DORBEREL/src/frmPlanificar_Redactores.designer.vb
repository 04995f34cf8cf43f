<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPlanificar_Redactores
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPlanificar_Redactores))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.txt_FechaDesde = New System.Windows.Forms.ToolStripTextBox()
        Me.txt_FechaHasta = New System.Windows.Forms.ToolStripTextBox()
        Me.cbCriterios = New System.Windows.Forms.ToolStripComboBox()
        Me.btnBuscar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.cbRedactores = New System.Windows.Forms.ToolStripComboBox()
        Me.btnActualizar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.cbMaquinas = New System.Windows.Forms.ToolStripComboBox()
        Me.StatusStripPLA = New System.Windows.Forms.StatusStrip()
        Me.StatusStripPLA1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusStripCAL1_TEXT = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusStripCAL2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusStripCAL2_TEXT = New System.Windows.Forms.ToolStripStatusLabel()
        Me.dgvPla = New System.Windows.Forms.DataGridView()
        Me.btn_Excel = New System.Windows.Forms.Button()
        Me.btn_Word = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.txt_Rtf = New System.Windows.Forms.RichTextBox()
        Me.ToolStrip1.SuspendLayout()
        Me.StatusStripPLA.SuspendLayout()
        CType(Me.dgvPla, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.txt_FechaDesde, Me.txt_FechaHasta, Me.cbCriterios, Me.btnBuscar, Me.ToolStripSeparator1, Me.ToolStripSeparator2, Me.cbRedactores, Me.btnActualizar, Me.ToolStripSeparator3, Me.ToolStripLabel1, Me.ToolStripSeparator4, Me.cbMaquinas})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(908, 25)
        Me.ToolStrip1.TabIndex = 1
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'txt_FechaDesde
        '
        Me.txt_FechaDesde.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_FechaDesde.Name = "txt_FechaDesde"
        Me.txt_FechaDesde.Size = New System.Drawing.Size(80, 25)
        Me.txt_FechaDesde.TextBox.MinimumSize = New System.Drawing.Size(80, 0)
        Me.txt_FechaDesde.TextBoxTextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt_FechaHasta
        '
        Me.txt_FechaHasta.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_FechaHasta.Name = "txt_FechaHasta"
        Me.txt_FechaHasta.Size = New System.Drawing.Size(80, 25)
        Me.txt_FechaHasta.TextBox.MinimumSize = New System.Drawing.Size(80, 0)
        Me.txt_FechaHasta.TextBoxTextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cbCriterios
        '
        Me.cbCriterios.Name = "cbCriterios"
        Me.cbCriterios.Size = New System.Drawing.Size(150, 25)
        '
        'btnBuscar
        '
        Me.btnBuscar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnBuscar.Image = CType(resources.GetObject("btnBuscar.Image"), System.Drawing.Image)
        Me.btnBuscar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnBuscar.Name = "btnBuscar"
        Me.btnBuscar.Size = New System.Drawing.Size(23, 22)
        Me.btnBuscar.Text = "ToolStripButton1"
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
        'cbRedactores
        '
        Me.cbRedactores.AutoSize = False
        Me.cbRedactores.Enabled = False
        Me.cbRedactores.Name = "cbRedactores"
        Me.cbRedactores.Size = New System.Drawing.Size(150, 23)
        '
        'btnActualizar
        '
        Me.btnActualizar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnActualizar.Enabled = False
        Me.btnActualizar.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnActualizar.Image = CType(resources.GetObject("btnActualizar.Image"), System.Drawing.Image)
        Me.btnActualizar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnActualizar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnActualizar.Name = "btnActualizar"
        Me.btnActualizar.Size = New System.Drawing.Size(23, 22)
        Me.btnActualizar.Text = "Grabar Redactores"
        Me.btnActualizar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(95, 22)
        Me.ToolStripLabel1.Text = "Unidad Crónicas"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 25)
        '
        'cbMaquinas
        '
        Me.cbMaquinas.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbMaquinas.Name = "cbMaquinas"
        Me.cbMaquinas.Size = New System.Drawing.Size(121, 25)
        '
        'StatusStripPLA
        '
        Me.StatusStripPLA.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StatusStripPLA1, Me.StatusStripCAL1_TEXT, Me.StatusStripCAL2, Me.StatusStripCAL2_TEXT})
        Me.StatusStripPLA.Location = New System.Drawing.Point(0, 726)
        Me.StatusStripPLA.Name = "StatusStripPLA"
        Me.StatusStripPLA.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.StatusStripPLA.Size = New System.Drawing.Size(908, 22)
        Me.StatusStripPLA.TabIndex = 76
        Me.StatusStripPLA.Text = "StatusStrip1"
        '
        'StatusStripPLA1
        '
        Me.StatusStripPLA1.AutoSize = False
        Me.StatusStripPLA1.BorderStyle = System.Windows.Forms.Border3DStyle.Raised
        Me.StatusStripPLA1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusStripPLA1.ForeColor = System.Drawing.Color.Gray
        Me.StatusStripPLA1.Image = CType(resources.GetObject("StatusStripPLA1.Image"), System.Drawing.Image)
        Me.StatusStripPLA1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.StatusStripPLA1.Name = "StatusStripPLA1"
        Me.StatusStripPLA1.Size = New System.Drawing.Size(120, 17)
        Me.StatusStripPLA1.Text = "Servidor"
        Me.StatusStripPLA1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'StatusStripCAL1_TEXT
        '
        Me.StatusStripCAL1_TEXT.AutoSize = False
        Me.StatusStripCAL1_TEXT.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusStripCAL1_TEXT.ForeColor = System.Drawing.Color.Gray
        Me.StatusStripCAL1_TEXT.Image = CType(resources.GetObject("StatusStripCAL1_TEXT.Image"), System.Drawing.Image)
        Me.StatusStripCAL1_TEXT.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.StatusStripCAL1_TEXT.Name = "StatusStripCAL1_TEXT"
        Me.StatusStripCAL1_TEXT.Size = New System.Drawing.Size(120, 17)
        Me.StatusStripCAL1_TEXT.Text = "Servicios"
        Me.StatusStripCAL1_TEXT.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'StatusStripCAL2
        '
        Me.StatusStripCAL2.AutoSize = False
        Me.StatusStripCAL2.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.StatusStripCAL2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusStripCAL2.ForeColor = System.Drawing.Color.Gray
        Me.StatusStripCAL2.Image = CType(resources.GetObject("StatusStripCAL2.Image"), System.Drawing.Image)
        Me.StatusStripCAL2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.StatusStripCAL2.Name = "StatusStripCAL2"
        Me.StatusStripCAL2.Size = New System.Drawing.Size(120, 17)
        Me.StatusStripCAL2.Text = "Asignados"
        Me.StatusStripCAL2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'StatusStripCAL2_TEXT
        '
        Me.StatusStripCAL2_TEXT.AutoSize = False
        Me.StatusStripCAL2_TEXT.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusStripCAL2_TEXT.ForeColor = System.Drawing.Color.Gray
        Me.StatusStripCAL2_TEXT.Image = CType(resources.GetObject("StatusStripCAL2_TEXT.Image"), System.Drawing.Image)
        Me.StatusStripCAL2_TEXT.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.StatusStripCAL2_TEXT.Name = "StatusStripCAL2_TEXT"
        Me.StatusStripCAL2_TEXT.Size = New System.Drawing.Size(130, 17)
        Me.StatusStripCAL2_TEXT.Text = "Sin Asignar"
        Me.StatusStripCAL2_TEXT.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dgvPla
        '
        Me.dgvPla.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.dgvPla.BackgroundColor = System.Drawing.Color.White
        Me.dgvPla.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvPla.Location = New System.Drawing.Point(9, 46)
        Me.dgvPla.Name = "dgvPla"
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgvPla.RowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvPla.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvPla.Size = New System.Drawing.Size(890, 668)
        Me.dgvPla.TabIndex = 75
        '
        'btn_Excel
        '
        Me.btn_Excel.Enabled = False
        Me.btn_Excel.Image = CType(resources.GetObject("btn_Excel.Image"), System.Drawing.Image)
        Me.btn_Excel.Location = New System.Drawing.Point(859, 1)
        Me.btn_Excel.Name = "btn_Excel"
        Me.btn_Excel.Size = New System.Drawing.Size(40, 24)
        Me.btn_Excel.TabIndex = 77
        Me.ToolTip1.SetToolTip(Me.btn_Excel, "Excel")
        Me.btn_Excel.UseVisualStyleBackColor = True
        '
        'btn_Word
        '
        Me.btn_Word.Enabled = False
        Me.btn_Word.Image = CType(resources.GetObject("btn_Word.Image"), System.Drawing.Image)
        Me.btn_Word.Location = New System.Drawing.Point(813, 1)
        Me.btn_Word.Name = "btn_Word"
        Me.btn_Word.Size = New System.Drawing.Size(40, 24)
        Me.btn_Word.TabIndex = 78
        Me.ToolTip1.SetToolTip(Me.btn_Word, "Plantillas Word")
        Me.btn_Word.UseVisualStyleBackColor = True
        '
        'txt_Rtf
        '
        Me.txt_Rtf.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_Rtf.Location = New System.Drawing.Point(35, 158)
        Me.txt_Rtf.Name = "txt_Rtf"
        Me.txt_Rtf.Size = New System.Drawing.Size(818, 381)
        Me.txt_Rtf.TabIndex = 79
        Me.txt_Rtf.Text = ""
        Me.txt_Rtf.Visible = False
        '
        'frmPlanificar_Redactores
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(908, 748)
        Me.Controls.Add(Me.txt_Rtf)
        Me.Controls.Add(Me.btn_Word)
        Me.Controls.Add(Me.btn_Excel)
        Me.Controls.Add(Me.StatusStripPLA)
        Me.Controls.Add(Me.dgvPla)
        Me.Controls.Add(Me.ToolStrip1)
        Me.MinimizeBox = False
        Me.Name = "frmPlanificar_Redactores"
        Me.ShowInTaskbar = False
        Me.Text = "A S I G N A R      R E D A C T O R E S"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.StatusStripPLA.ResumeLayout(False)
        Me.StatusStripPLA.PerformLayout()
        CType(Me.dgvPla, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents txt_FechaDesde As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents txt_FechaHasta As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents cbCriterios As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents btnBuscar As System.Windows.Forms.ToolStripButton
    Friend WithEvents StatusStripPLA As System.Windows.Forms.StatusStrip
    Friend WithEvents StatusStripPLA1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusStripCAL1_TEXT As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusStripCAL2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusStripCAL2_TEXT As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents dgvPla As System.Windows.Forms.DataGridView
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cbRedactores As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents btnActualizar As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cbMaquinas As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents btn_Excel As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents btn_Word As System.Windows.Forms.Button
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents txt_Rtf As System.Windows.Forms.RichTextBox
End Class
