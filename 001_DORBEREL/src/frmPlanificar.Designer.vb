<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPlanificar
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPlanificar))
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.txt_FechaDesde = New System.Windows.Forms.ToolStripTextBox()
        Me.txt_FechaHasta = New System.Windows.Forms.ToolStripTextBox()
        Me.cbCriterios = New System.Windows.Forms.ToolStripComboBox()
        Me.btnBuscar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.dgvPla = New System.Windows.Forms.DataGridView()
        Me.StatusStripPLA = New System.Windows.Forms.StatusStrip()
        Me.StatusStrip_MYSQL = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusStrip_SER = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusStrip_PLA = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusStrip_SIN = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusStrip_FIN = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusStrip_ESP = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusStrip_EXC = New System.Windows.Forms.ToolStripStatusLabel()
        Me.btn_Excel = New System.Windows.Forms.Button()
        Me.btn_email = New System.Windows.Forms.Button()
        Me.btn_Especiales = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolStrip1.SuspendLayout()
        CType(Me.dgvPla, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStripPLA.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.txt_FechaDesde, Me.txt_FechaHasta, Me.cbCriterios, Me.btnBuscar, Me.ToolStripSeparator1, Me.ToolStripSeparator2})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(908, 25)
        Me.ToolStrip1.TabIndex = 0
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
        'dgvPla
        '
        Me.dgvPla.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvPla.BackgroundColor = System.Drawing.Color.White
        Me.dgvPla.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvPla.Location = New System.Drawing.Point(9, 40)
        Me.dgvPla.Name = "dgvPla"
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgvPla.RowsDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvPla.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvPla.Size = New System.Drawing.Size(890, 668)
        Me.dgvPla.TabIndex = 19
        '
        'StatusStripPLA
        '
        Me.StatusStripPLA.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StatusStrip_MYSQL, Me.StatusStrip_SER, Me.StatusStrip_PLA, Me.StatusStrip_SIN, Me.StatusStrip_FIN, Me.StatusStrip_ESP, Me.StatusStrip_EXC})
        Me.StatusStripPLA.Location = New System.Drawing.Point(0, 726)
        Me.StatusStripPLA.Name = "StatusStripPLA"
        Me.StatusStripPLA.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.StatusStripPLA.Size = New System.Drawing.Size(908, 22)
        Me.StatusStripPLA.TabIndex = 74
        Me.StatusStripPLA.Text = "StatusStrip1"
        '
        'StatusStrip_MYSQL
        '
        Me.StatusStrip_MYSQL.AutoSize = False
        Me.StatusStrip_MYSQL.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusStrip_MYSQL.Image = CType(resources.GetObject("StatusStrip_MYSQL.Image"), System.Drawing.Image)
        Me.StatusStrip_MYSQL.Name = "StatusStrip_MYSQL"
        Me.StatusStrip_MYSQL.Size = New System.Drawing.Size(130, 17)
        Me.StatusStrip_MYSQL.Text = "SERVER_MYSQL"
        '
        'StatusStrip_SER
        '
        Me.StatusStrip_SER.AutoSize = False
        Me.StatusStrip_SER.BorderStyle = System.Windows.Forms.Border3DStyle.Raised
        Me.StatusStrip_SER.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusStrip_SER.ForeColor = System.Drawing.Color.Gray
        Me.StatusStrip_SER.Image = CType(resources.GetObject("StatusStrip_SER.Image"), System.Drawing.Image)
        Me.StatusStrip_SER.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.StatusStrip_SER.Name = "StatusStrip_SER"
        Me.StatusStrip_SER.Size = New System.Drawing.Size(120, 17)
        Me.StatusStrip_SER.Text = "Servicios"
        Me.StatusStrip_SER.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'StatusStrip_PLA
        '
        Me.StatusStrip_PLA.AutoSize = False
        Me.StatusStrip_PLA.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusStrip_PLA.ForeColor = System.Drawing.Color.Gray
        Me.StatusStrip_PLA.Image = CType(resources.GetObject("StatusStrip_PLA.Image"), System.Drawing.Image)
        Me.StatusStrip_PLA.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.StatusStrip_PLA.Name = "StatusStrip_PLA"
        Me.StatusStrip_PLA.Size = New System.Drawing.Size(120, 17)
        Me.StatusStrip_PLA.Text = "Planificados"
        Me.StatusStrip_PLA.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'StatusStrip_SIN
        '
        Me.StatusStrip_SIN.AutoSize = False
        Me.StatusStrip_SIN.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusStrip_SIN.ForeColor = System.Drawing.Color.Gray
        Me.StatusStrip_SIN.Image = CType(resources.GetObject("StatusStrip_SIN.Image"), System.Drawing.Image)
        Me.StatusStrip_SIN.Name = "StatusStrip_SIN"
        Me.StatusStrip_SIN.Size = New System.Drawing.Size(120, 17)
        Me.StatusStrip_SIN.Text = "Sin Planificar"
        '
        'StatusStrip_FIN
        '
        Me.StatusStrip_FIN.AutoSize = False
        Me.StatusStrip_FIN.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusStrip_FIN.ForeColor = System.Drawing.Color.Gray
        Me.StatusStrip_FIN.Image = CType(resources.GetObject("StatusStrip_FIN.Image"), System.Drawing.Image)
        Me.StatusStrip_FIN.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.StatusStrip_FIN.Name = "StatusStrip_FIN"
        Me.StatusStrip_FIN.Size = New System.Drawing.Size(130, 17)
        Me.StatusStrip_FIN.Text = "Confirmados"
        Me.StatusStrip_FIN.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'StatusStrip_ESP
        '
        Me.StatusStrip_ESP.AutoSize = False
        Me.StatusStrip_ESP.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusStrip_ESP.ForeColor = System.Drawing.Color.Gray
        Me.StatusStrip_ESP.Image = CType(resources.GetObject("StatusStrip_ESP.Image"), System.Drawing.Image)
        Me.StatusStrip_ESP.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.StatusStrip_ESP.Name = "StatusStrip_ESP"
        Me.StatusStrip_ESP.Size = New System.Drawing.Size(120, 17)
        Me.StatusStrip_ESP.Text = "Especiales"
        Me.StatusStrip_ESP.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'StatusStrip_EXC
        '
        Me.StatusStrip_EXC.AutoSize = False
        Me.StatusStrip_EXC.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.StatusStrip_EXC.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusStrip_EXC.ForeColor = System.Drawing.Color.Gray
        Me.StatusStrip_EXC.Image = CType(resources.GetObject("StatusStrip_EXC.Image"), System.Drawing.Image)
        Me.StatusStrip_EXC.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.StatusStrip_EXC.Name = "StatusStrip_EXC"
        Me.StatusStrip_EXC.Size = New System.Drawing.Size(120, 17)
        Me.StatusStrip_EXC.Text = "Excluidos"
        Me.StatusStrip_EXC.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btn_Excel
        '
        Me.btn_Excel.Enabled = False
        Me.btn_Excel.Image = CType(resources.GetObject("btn_Excel.Image"), System.Drawing.Image)
        Me.btn_Excel.Location = New System.Drawing.Point(809, 4)
        Me.btn_Excel.Name = "btn_Excel"
        Me.btn_Excel.Size = New System.Drawing.Size(40, 24)
        Me.btn_Excel.TabIndex = 75
        Me.btn_Excel.UseVisualStyleBackColor = True
        '
        'btn_email
        '
        Me.btn_email.Enabled = False
        Me.btn_email.Image = CType(resources.GetObject("btn_email.Image"), System.Drawing.Image)
        Me.btn_email.Location = New System.Drawing.Point(855, 3)
        Me.btn_email.Name = "btn_email"
        Me.btn_email.Size = New System.Drawing.Size(41, 24)
        Me.btn_email.TabIndex = 76
        Me.ToolTip1.SetToolTip(Me.btn_email, "Enviar correos con los servicios previstos")
        Me.btn_email.UseVisualStyleBackColor = True
        '
        'btn_Especiales
        '
        Me.btn_Especiales.Enabled = False
        Me.btn_Especiales.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Especiales.Image = CType(resources.GetObject("btn_Especiales.Image"), System.Drawing.Image)
        Me.btn_Especiales.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Especiales.Location = New System.Drawing.Point(642, 3)
        Me.btn_Especiales.Name = "btn_Especiales"
        Me.btn_Especiales.Size = New System.Drawing.Size(138, 24)
        Me.btn_Especiales.TabIndex = 77
        Me.btn_Especiales.Text = "Añadir Especial"
        Me.btn_Especiales.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.btn_Especiales, "Añadir Servicios Especiales")
        Me.btn_Especiales.UseVisualStyleBackColor = True
        '
        'frmPlanificar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(908, 748)
        Me.Controls.Add(Me.btn_Especiales)
        Me.Controls.Add(Me.btn_email)
        Me.Controls.Add(Me.btn_Excel)
        Me.Controls.Add(Me.StatusStripPLA)
        Me.Controls.Add(Me.dgvPla)
        Me.Controls.Add(Me.ToolStrip1)
        Me.MinimizeBox = False
        Me.Name = "frmPlanificar"
        Me.ShowInTaskbar = False
        Me.Text = "P L A N I F I C A C I Ó N      S E M A N A L"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.dgvPla, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStripPLA.ResumeLayout(False)
        Me.StatusStripPLA.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents txt_FechaDesde As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents txt_FechaHasta As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents btnBuscar As System.Windows.Forms.ToolStripButton
    Friend WithEvents cbCriterios As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents dgvPla As System.Windows.Forms.DataGridView
    Friend WithEvents StatusStripPLA As System.Windows.Forms.StatusStrip
    Friend WithEvents StatusStrip_SER As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusStrip_PLA As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusStrip_EXC As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusStrip_FIN As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusStrip_ESP As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents btn_Excel As System.Windows.Forms.Button
    Friend WithEvents StatusStrip_MYSQL As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btn_email As System.Windows.Forms.Button
    Friend WithEvents btn_Especiales As System.Windows.Forms.Button
    Friend WithEvents StatusStrip_SIN As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
