<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFacturacion
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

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
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFacturacion))
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.dgvFac = New System.Windows.Forms.DataGridView()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.txt_FechaDesde = New System.Windows.Forms.ToolStripTextBox()
        Me.txt_FechaHasta = New System.Windows.Forms.ToolStripTextBox()
        Me.cbFacturacion = New System.Windows.Forms.ToolStripComboBox()
        Me.cbTiposFAC = New System.Windows.Forms.ToolStripComboBox()
        Me.btnBuscar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.btn_Excel = New System.Windows.Forms.Button()
        Me.btn_Cartas = New System.Windows.Forms.Button()
        Me.StatusStripPLA = New System.Windows.Forms.StatusStrip()
        Me.StatusStrip_MYsql = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusStrip_BASE = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusStrip_IRPF = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusStrip_GASTOS = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusStrip_PAGAR = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusStrip_COL = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusStrip_NO = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.PictureBoxChecked = New System.Windows.Forms.PictureBox()
        Me.PictureBoxUnChecked = New System.Windows.Forms.PictureBox()
        Me.dgvAUX = New System.Windows.Forms.DataGridView()
        Me.dgvFacCAB = New System.Windows.Forms.DataGridView()
        Me.btn_modelo190 = New System.Windows.Forms.Button()
        CType(Me.dgvFac, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.StatusStripPLA.SuspendLayout()
        CType(Me.PictureBoxChecked, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxUnChecked, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvAUX, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvFacCAB, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgvFac
        '
        Me.dgvFac.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvFac.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvFac.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvFac.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvFac.Location = New System.Drawing.Point(9, 50)
        Me.dgvFac.Name = "dgvFac"
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgvFac.RowsDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvFac.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvFac.Size = New System.Drawing.Size(890, 657)
        Me.dgvFac.TabIndex = 21
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.txt_FechaDesde, Me.txt_FechaHasta, Me.cbFacturacion, Me.cbTiposFAC, Me.btnBuscar, Me.ToolStripSeparator1, Me.ToolStripSeparator2})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(908, 25)
        Me.ToolStrip1.TabIndex = 20
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'txt_FechaDesde
        '
        Me.txt_FechaDesde.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_FechaDesde.MaxLength = 7
        Me.txt_FechaDesde.Name = "txt_FechaDesde"
        Me.txt_FechaDesde.Size = New System.Drawing.Size(80, 25)
        Me.txt_FechaDesde.TextBox.MinimumSize = New System.Drawing.Size(80, 0)
        Me.txt_FechaDesde.TextBoxTextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt_FechaHasta
        '
        Me.txt_FechaHasta.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_FechaHasta.MaxLength = 7
        Me.txt_FechaHasta.Name = "txt_FechaHasta"
        Me.txt_FechaHasta.Size = New System.Drawing.Size(80, 25)
        Me.txt_FechaHasta.TextBox.MinimumSize = New System.Drawing.Size(80, 0)
        Me.txt_FechaHasta.TextBoxTextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cbFacturacion
        '
        Me.cbFacturacion.Name = "cbFacturacion"
        Me.cbFacturacion.Size = New System.Drawing.Size(150, 25)
        '
        'cbTiposFAC
        '
        Me.cbTiposFAC.Name = "cbTiposFAC"
        Me.cbTiposFAC.Size = New System.Drawing.Size(200, 25)
        '
        'btnBuscar
        '
        Me.btnBuscar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnBuscar.Image = CType(resources.GetObject("btnBuscar.Image"), System.Drawing.Image)
        Me.btnBuscar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnBuscar.Name = "btnBuscar"
        Me.btnBuscar.Size = New System.Drawing.Size(23, 22)
        Me.btnBuscar.Text = "Buscar"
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
        'btn_Excel
        '
        Me.btn_Excel.Image = CType(resources.GetObject("btn_Excel.Image"), System.Drawing.Image)
        Me.btn_Excel.Location = New System.Drawing.Point(850, 1)
        Me.btn_Excel.Name = "btn_Excel"
        Me.btn_Excel.Size = New System.Drawing.Size(48, 29)
        Me.btn_Excel.TabIndex = 76
        Me.btn_Excel.UseVisualStyleBackColor = True
        '
        'btn_Cartas
        '
        Me.btn_Cartas.Enabled = False
        Me.btn_Cartas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Cartas.Image = CType(resources.GetObject("btn_Cartas.Image"), System.Drawing.Image)
        Me.btn_Cartas.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Cartas.Location = New System.Drawing.Point(761, 1)
        Me.btn_Cartas.Name = "btn_Cartas"
        Me.btn_Cartas.Size = New System.Drawing.Size(78, 29)
        Me.btn_Cartas.TabIndex = 77
        Me.btn_Cartas.Text = "Cartas"
        Me.btn_Cartas.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_Cartas.UseVisualStyleBackColor = True
        '
        'StatusStripPLA
        '
        Me.StatusStripPLA.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StatusStrip_MYsql, Me.StatusStrip_BASE, Me.StatusStrip_IRPF, Me.StatusStrip_GASTOS, Me.StatusStrip_PAGAR, Me.StatusStrip_COL, Me.StatusStrip_NO})
        Me.StatusStripPLA.Location = New System.Drawing.Point(0, 726)
        Me.StatusStripPLA.Name = "StatusStripPLA"
        Me.StatusStripPLA.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.StatusStripPLA.Size = New System.Drawing.Size(908, 22)
        Me.StatusStripPLA.TabIndex = 78
        Me.StatusStripPLA.Text = "StatusStrip1"
        '
        'StatusStrip_MYsql
        '
        Me.StatusStrip_MYsql.AutoSize = False
        Me.StatusStrip_MYsql.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusStrip_MYsql.Image = CType(resources.GetObject("StatusStrip_MYSQL.Image"), System.Drawing.Image)
        Me.StatusStrip_MYsql.Name = "StatusStrip_MYSQL"
        Me.StatusStrip_MYsql.Size = New System.Drawing.Size(130, 17)
        Me.StatusStrip_MYsql.Text = "SERVER_MYSQL"
        '
        'StatusStrip_BASE
        '
        Me.StatusStrip_BASE.AutoSize = False
        Me.StatusStrip_BASE.BorderStyle = System.Windows.Forms.Border3DStyle.Raised
        Me.StatusStrip_BASE.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusStrip_BASE.ForeColor = System.Drawing.Color.Gray
        Me.StatusStrip_BASE.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.StatusStrip_BASE.Name = "StatusStrip_BASE"
        Me.StatusStrip_BASE.Size = New System.Drawing.Size(120, 17)
        Me.StatusStrip_BASE.Text = "Base"
        Me.StatusStrip_BASE.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'StatusStrip_IRPF
        '
        Me.StatusStrip_IRPF.AutoSize = False
        Me.StatusStrip_IRPF.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusStrip_IRPF.ForeColor = System.Drawing.Color.Gray
        Me.StatusStrip_IRPF.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.StatusStrip_IRPF.Name = "StatusStrip_IRPF"
        Me.StatusStrip_IRPF.Size = New System.Drawing.Size(120, 17)
        Me.StatusStrip_IRPF.Text = "IRPF"
        Me.StatusStrip_IRPF.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'StatusStrip_GASTOS
        '
        Me.StatusStrip_GASTOS.AutoSize = False
        Me.StatusStrip_GASTOS.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusStrip_GASTOS.ForeColor = System.Drawing.Color.Gray
        Me.StatusStrip_GASTOS.Name = "StatusStrip_GASTOS"
        Me.StatusStrip_GASTOS.Size = New System.Drawing.Size(120, 17)
        Me.StatusStrip_GASTOS.Text = "Gastos"
        Me.StatusStrip_GASTOS.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'StatusStrip_PAGAR
        '
        Me.StatusStrip_PAGAR.AutoSize = False
        Me.StatusStrip_PAGAR.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusStrip_PAGAR.ForeColor = System.Drawing.Color.Gray
        Me.StatusStrip_PAGAR.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.StatusStrip_PAGAR.Name = "StatusStrip_PAGAR"
        Me.StatusStrip_PAGAR.Size = New System.Drawing.Size(120, 17)
        Me.StatusStrip_PAGAR.Text = "A Pagar"
        Me.StatusStrip_PAGAR.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'StatusStrip_COL
        '
        Me.StatusStrip_COL.AutoSize = False
        Me.StatusStrip_COL.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusStrip_COL.ForeColor = System.Drawing.Color.Gray
        Me.StatusStrip_COL.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.StatusStrip_COL.Name = "StatusStrip_COL"
        Me.StatusStrip_COL.Size = New System.Drawing.Size(120, 17)
        Me.StatusStrip_COL.Text = "Colaboradores"
        Me.StatusStrip_COL.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'StatusStrip_NO
        '
        Me.StatusStrip_NO.AutoSize = False
        Me.StatusStrip_NO.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.StatusStrip_NO.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusStrip_NO.ForeColor = System.Drawing.Color.Gray
        Me.StatusStrip_NO.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.StatusStrip_NO.Name = "StatusStrip_NO"
        Me.StatusStrip_NO.Size = New System.Drawing.Size(120, 17)
        Me.StatusStrip_NO.Text = "No Cobran"
        Me.StatusStrip_NO.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(800, 686)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(72, 20)
        Me.Button1.TabIndex = 79
        Me.Button1.Text = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'PictureBoxChecked
        '
        Me.PictureBoxChecked.Image = CType(resources.GetObject("PictureBoxChecked.Image"), System.Drawing.Image)
        Me.PictureBoxChecked.Location = New System.Drawing.Point(805, 528)
        Me.PictureBoxChecked.Name = "PictureBoxChecked"
        Me.PictureBoxChecked.Size = New System.Drawing.Size(20, 18)
        Me.PictureBoxChecked.TabIndex = 80
        Me.PictureBoxChecked.TabStop = False
        Me.PictureBoxChecked.Visible = False
        '
        'PictureBoxUnChecked
        '
        Me.PictureBoxUnChecked.Image = CType(resources.GetObject("PictureBoxUnChecked.Image"), System.Drawing.Image)
        Me.PictureBoxUnChecked.Location = New System.Drawing.Point(805, 552)
        Me.PictureBoxUnChecked.Name = "PictureBoxUnChecked"
        Me.PictureBoxUnChecked.Size = New System.Drawing.Size(20, 18)
        Me.PictureBoxUnChecked.TabIndex = 81
        Me.PictureBoxUnChecked.TabStop = False
        Me.PictureBoxUnChecked.Visible = False
        '
        'dgvAUX
        '
        Me.dgvAUX.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.dgvAUX.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvAUX.Location = New System.Drawing.Point(178, 227)
        Me.dgvAUX.Name = "dgvAUX"
        Me.dgvAUX.Size = New System.Drawing.Size(616, 174)
        Me.dgvAUX.TabIndex = 82
        Me.dgvAUX.Visible = False
        '
        'dgvFacCAB
        '
        Me.dgvFacCAB.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvFacCAB.BackgroundColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvFacCAB.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvFacCAB.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvFacCAB.Enabled = False
        Me.dgvFacCAB.Location = New System.Drawing.Point(9, 32)
        Me.dgvFacCAB.Name = "dgvFacCAB"
        Me.dgvFacCAB.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.dgvFacCAB.Size = New System.Drawing.Size(890, 20)
        Me.dgvFacCAB.TabIndex = 83
        '
        'btn_modelo190
        '
        Me.btn_modelo190.Enabled = False
        Me.btn_modelo190.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_modelo190.Image = CType(resources.GetObject("btn_modelo190.Image"), System.Drawing.Image)
        Me.btn_modelo190.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_modelo190.Location = New System.Drawing.Point(660, 1)
        Me.btn_modelo190.Name = "btn_modelo190"
        Me.btn_modelo190.Size = New System.Drawing.Size(78, 29)
        Me.btn_modelo190.TabIndex = 84
        Me.btn_modelo190.Text = "M 190"
        Me.btn_modelo190.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_modelo190.UseVisualStyleBackColor = True
        '
        'frmFacturacion
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(908, 748)
        Me.Controls.Add(Me.btn_modelo190)
        Me.Controls.Add(Me.btn_Cartas)
        Me.Controls.Add(Me.dgvFacCAB)
        Me.Controls.Add(Me.dgvAUX)
        Me.Controls.Add(Me.PictureBoxUnChecked)
        Me.Controls.Add(Me.PictureBoxChecked)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.StatusStripPLA)
        Me.Controls.Add(Me.btn_Excel)
        Me.Controls.Add(Me.dgvFac)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Name = "frmFacturacion"
        Me.ShowInTaskbar = False
        Me.Text = "F A C T U R A C I Ó N"
        CType(Me.dgvFac, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.StatusStripPLA.ResumeLayout(False)
        Me.StatusStripPLA.PerformLayout()
        CType(Me.PictureBoxChecked, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxUnChecked, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvAUX, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvFacCAB, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dgvFac As System.Windows.Forms.DataGridView
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents txt_FechaDesde As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents txt_FechaHasta As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents cbFacturacion As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents btnBuscar As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cbTiposFAC As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents btn_Excel As System.Windows.Forms.Button
    Friend WithEvents btn_Cartas As System.Windows.Forms.Button
    Friend WithEvents StatusStripPLA As System.Windows.Forms.StatusStrip
    Friend WithEvents StatusStrip_MYsql As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusStrip_BASE As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusStrip_IRPF As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusStrip_GASTOS As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusStrip_PAGAR As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusStrip_COL As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusStrip_NO As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents PictureBoxChecked As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBoxUnChecked As System.Windows.Forms.PictureBox
    Friend WithEvents dgvAUX As System.Windows.Forms.DataGridView
    Friend WithEvents dgvFacCAB As System.Windows.Forms.DataGridView
    Friend WithEvents btn_modelo190 As System.Windows.Forms.Button
End Class
