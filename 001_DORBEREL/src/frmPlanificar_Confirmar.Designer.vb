<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPlanificar_Confirmar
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPlanificar_Confirmar))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.StatusStrip_MYSQL = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusStripPLA = New System.Windows.Forms.StatusStrip()
        Me.StatusStrip_PLA_TEXT = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusStrip_FIN_TEXT = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusStrip_ENV_TEXT = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusStrip_SIN_TEXT = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripFIN = New System.Windows.Forms.ToolStrip()
        Me.txt_FechaDesde = New System.Windows.Forms.ToolStripTextBox()
        Me.txt_FechaHasta = New System.Windows.Forms.ToolStripTextBox()
        Me.cbCriterios = New System.Windows.Forms.ToolStripComboBox()
        Me.btnBuscar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.cbMaquinas = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.lblTituloRefresh = New System.Windows.Forms.ToolStripLabel()
        Me.cb_Refresh = New System.Windows.Forms.ToolStripComboBox()
        Me.lblTituloMinutos = New System.Windows.Forms.ToolStripLabel()
        Me.dgvPla = New System.Windows.Forms.DataGridView()
        Me.TimerFIN = New System.Windows.Forms.Timer(Me.components)
        Me.lstFic = New System.Windows.Forms.ListBox()
        Me.btn_Excel = New System.Windows.Forms.Button()
        Me.PictureBoxChecked = New System.Windows.Forms.PictureBox()
        Me.PictureBoxMail = New System.Windows.Forms.PictureBox()
        Me.StatusStripPLA.SuspendLayout()
        Me.ToolStripFIN.SuspendLayout()
        CType(Me.dgvPla, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxChecked, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxMail, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'StatusStrip_MYSQL
        '
        Me.StatusStrip_MYSQL.AutoSize = False
        Me.StatusStrip_MYSQL.BorderStyle = System.Windows.Forms.Border3DStyle.Raised
        Me.StatusStrip_MYSQL.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusStrip_MYSQL.ForeColor = System.Drawing.Color.Gray
        Me.StatusStrip_MYSQL.Image = CType(resources.GetObject("StatusStrip_MYSQL.Image"), System.Drawing.Image)
        Me.StatusStrip_MYSQL.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.StatusStrip_MYSQL.Name = "StatusStrip_MYSQL"
        Me.StatusStrip_MYSQL.Size = New System.Drawing.Size(120, 17)
        Me.StatusStrip_MYSQL.Text = "Servidor MySQL"
        Me.StatusStrip_MYSQL.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'StatusStripPLA
        '
        Me.StatusStripPLA.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StatusStrip_MYSQL, Me.StatusStrip_PLA_TEXT, Me.StatusStrip_FIN_TEXT, Me.StatusStrip_ENV_TEXT, Me.StatusStrip_SIN_TEXT})
        Me.StatusStripPLA.Location = New System.Drawing.Point(0, 726)
        Me.StatusStripPLA.Name = "StatusStripPLA"
        Me.StatusStripPLA.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.StatusStripPLA.Size = New System.Drawing.Size(908, 22)
        Me.StatusStripPLA.TabIndex = 79
        Me.StatusStripPLA.Text = "StatusStrip1"
        '
        'StatusStrip_PLA_TEXT
        '
        Me.StatusStrip_PLA_TEXT.AutoSize = False
        Me.StatusStrip_PLA_TEXT.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusStrip_PLA_TEXT.ForeColor = System.Drawing.Color.Gray
        Me.StatusStrip_PLA_TEXT.Image = CType(resources.GetObject("StatusStrip_PLA_TEXT.Image"), System.Drawing.Image)
        Me.StatusStrip_PLA_TEXT.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.StatusStrip_PLA_TEXT.Name = "StatusStrip_PLA_TEXT"
        Me.StatusStrip_PLA_TEXT.Size = New System.Drawing.Size(120, 17)
        Me.StatusStrip_PLA_TEXT.Text = "Servicios: 0"
        Me.StatusStrip_PLA_TEXT.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'StatusStrip_FIN_TEXT
        '
        Me.StatusStrip_FIN_TEXT.AutoSize = False
        Me.StatusStrip_FIN_TEXT.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.StatusStrip_FIN_TEXT.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusStrip_FIN_TEXT.ForeColor = System.Drawing.Color.Gray
        Me.StatusStrip_FIN_TEXT.Image = CType(resources.GetObject("StatusStrip_FIN_TEXT.Image"), System.Drawing.Image)
        Me.StatusStrip_FIN_TEXT.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.StatusStrip_FIN_TEXT.Name = "StatusStrip_FIN_TEXT"
        Me.StatusStrip_FIN_TEXT.Size = New System.Drawing.Size(120, 17)
        Me.StatusStrip_FIN_TEXT.Text = "Confirmados: 0"
        Me.StatusStrip_FIN_TEXT.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'StatusStrip_ENV_TEXT
        '
        Me.StatusStrip_ENV_TEXT.AutoSize = False
        Me.StatusStrip_ENV_TEXT.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusStrip_ENV_TEXT.ForeColor = System.Drawing.Color.Gray
        Me.StatusStrip_ENV_TEXT.Image = CType(resources.GetObject("StatusStrip_ENV_TEXT.Image"), System.Drawing.Image)
        Me.StatusStrip_ENV_TEXT.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.StatusStrip_ENV_TEXT.Name = "StatusStrip_ENV_TEXT"
        Me.StatusStrip_ENV_TEXT.Size = New System.Drawing.Size(120, 17)
        Me.StatusStrip_ENV_TEXT.Text = "Enviados: 0"
        Me.StatusStrip_ENV_TEXT.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'StatusStrip_SIN_TEXT
        '
        Me.StatusStrip_SIN_TEXT.AutoSize = False
        Me.StatusStrip_SIN_TEXT.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusStrip_SIN_TEXT.ForeColor = System.Drawing.Color.Gray
        Me.StatusStrip_SIN_TEXT.Image = CType(resources.GetObject("StatusStrip_SIN_TEXT.Image"), System.Drawing.Image)
        Me.StatusStrip_SIN_TEXT.Name = "StatusStrip_SIN_TEXT"
        Me.StatusStrip_SIN_TEXT.Size = New System.Drawing.Size(120, 17)
        Me.StatusStrip_SIN_TEXT.Text = "Sin Confirmar: 0"
        Me.StatusStrip_SIN_TEXT.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ToolStripFIN
        '
        Me.ToolStripFIN.AutoSize = False
        Me.ToolStripFIN.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripFIN.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.txt_FechaDesde, Me.txt_FechaHasta, Me.cbCriterios, Me.btnBuscar, Me.ToolStripSeparator1, Me.ToolStripSeparator2, Me.ToolStripLabel1, Me.cbMaquinas, Me.ToolStripSeparator3, Me.ToolStripSeparator4, Me.lblTituloRefresh, Me.cb_Refresh, Me.lblTituloMinutos})
        Me.ToolStripFIN.Location = New System.Drawing.Point(0, 0)
        Me.ToolStripFIN.Name = "ToolStripFIN"
        Me.ToolStripFIN.Size = New System.Drawing.Size(908, 35)
        Me.ToolStripFIN.TabIndex = 77
        Me.ToolStripFIN.Text = "ToolStrip1"
        '
        'txt_FechaDesde
        '
        Me.txt_FechaDesde.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_FechaDesde.Name = "txt_FechaDesde"
        Me.txt_FechaDesde.Size = New System.Drawing.Size(80, 35)
        Me.txt_FechaDesde.TextBox.MinimumSize = New System.Drawing.Size(80, 0)
        Me.txt_FechaDesde.TextBoxTextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt_FechaHasta
        '
        Me.txt_FechaHasta.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_FechaHasta.Name = "txt_FechaHasta"
        Me.txt_FechaHasta.Size = New System.Drawing.Size(80, 35)
        Me.txt_FechaHasta.TextBox.MinimumSize = New System.Drawing.Size(80, 0)
        Me.txt_FechaHasta.TextBoxTextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cbCriterios
        '
        Me.cbCriterios.Name = "cbCriterios"
        Me.cbCriterios.Size = New System.Drawing.Size(150, 35)
        '
        'btnBuscar
        '
        Me.btnBuscar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnBuscar.Image = CType(resources.GetObject("btnBuscar.Image"), System.Drawing.Image)
        Me.btnBuscar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnBuscar.Name = "btnBuscar"
        Me.btnBuscar.Size = New System.Drawing.Size(23, 32)
        Me.btnBuscar.Text = "ToolStripButton1"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 35)
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 35)
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(95, 32)
        Me.ToolStripLabel1.Text = "Unidad Crónicas"
        '
        'cbMaquinas
        '
        Me.cbMaquinas.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbMaquinas.Name = "cbMaquinas"
        Me.cbMaquinas.Size = New System.Drawing.Size(121, 35)
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 35)
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 35)
        '
        'lblTituloRefresh
        '
        Me.lblTituloRefresh.Enabled = False
        Me.lblTituloRefresh.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTituloRefresh.Name = "lblTituloRefresh"
        Me.lblTituloRefresh.Size = New System.Drawing.Size(89, 32)
        Me.lblTituloRefresh.Text = "Refrescar cada"
        '
        'cb_Refresh
        '
        Me.cb_Refresh.AutoSize = False
        Me.cb_Refresh.Enabled = False
        Me.cb_Refresh.Name = "cb_Refresh"
        Me.cb_Refresh.Size = New System.Drawing.Size(35, 23)
        '
        'lblTituloMinutos
        '
        Me.lblTituloMinutos.Enabled = False
        Me.lblTituloMinutos.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTituloMinutos.Name = "lblTituloMinutos"
        Me.lblTituloMinutos.Size = New System.Drawing.Size(50, 32)
        Me.lblTituloMinutos.Text = "minutos"
        '
        'dgvPla
        '
        Me.dgvPla.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvPla.BackgroundColor = System.Drawing.Color.White
        Me.dgvPla.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvPla.Location = New System.Drawing.Point(6, 38)
        Me.dgvPla.Name = "dgvPla"
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgvPla.RowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvPla.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvPla.Size = New System.Drawing.Size(890, 668)
        Me.dgvPla.TabIndex = 78
        '
        'TimerFIN
        '
        '
        'lstFic
        '
        Me.lstFic.FormattingEnabled = True
        Me.lstFic.Location = New System.Drawing.Point(514, 512)
        Me.lstFic.Name = "lstFic"
        Me.lstFic.Size = New System.Drawing.Size(370, 186)
        Me.lstFic.TabIndex = 80
        Me.lstFic.Visible = False
        '
        'btn_Excel
        '
        Me.btn_Excel.Enabled = False
        Me.btn_Excel.Image = CType(resources.GetObject("btn_Excel.Image"), System.Drawing.Image)
        Me.btn_Excel.Location = New System.Drawing.Point(859, 1)
        Me.btn_Excel.Name = "btn_Excel"
        Me.btn_Excel.Size = New System.Drawing.Size(40, 24)
        Me.btn_Excel.TabIndex = 81
        Me.btn_Excel.UseVisualStyleBackColor = True
        '
        'PictureBoxChecked
        '
        Me.PictureBoxChecked.Image = CType(resources.GetObject("PictureBoxChecked.Image"), System.Drawing.Image)
        Me.PictureBoxChecked.Location = New System.Drawing.Point(859, 400)
        Me.PictureBoxChecked.Name = "PictureBoxChecked"
        Me.PictureBoxChecked.Size = New System.Drawing.Size(20, 18)
        Me.PictureBoxChecked.TabIndex = 82
        Me.PictureBoxChecked.TabStop = False
        Me.PictureBoxChecked.Visible = False
        '
        'PictureBoxMail
        '
        Me.PictureBoxMail.Image = CType(resources.GetObject("PictureBoxMail.Image"), System.Drawing.Image)
        Me.PictureBoxMail.Location = New System.Drawing.Point(859, 442)
        Me.PictureBoxMail.Name = "PictureBoxMail"
        Me.PictureBoxMail.Size = New System.Drawing.Size(20, 18)
        Me.PictureBoxMail.TabIndex = 83
        Me.PictureBoxMail.TabStop = False
        Me.PictureBoxMail.Visible = False
        '
        'frmPlanificar_Confirmar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(908, 748)
        Me.Controls.Add(Me.PictureBoxMail)
        Me.Controls.Add(Me.PictureBoxChecked)
        Me.Controls.Add(Me.btn_Excel)
        Me.Controls.Add(Me.lstFic)
        Me.Controls.Add(Me.StatusStripPLA)
        Me.Controls.Add(Me.ToolStripFIN)
        Me.Controls.Add(Me.dgvPla)
        Me.MinimizeBox = False
        Me.Name = "frmPlanificar_Confirmar"
        Me.ShowInTaskbar = False
        Me.Text = "C O N F I R M A R      S E R V I C I O S"
        Me.StatusStripPLA.ResumeLayout(False)
        Me.StatusStripPLA.PerformLayout()
        Me.ToolStripFIN.ResumeLayout(False)
        Me.ToolStripFIN.PerformLayout()
        CType(Me.dgvPla, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxChecked, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxMail, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents StatusStrip_MYSQL As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusStripPLA As System.Windows.Forms.StatusStrip
    Friend WithEvents StatusStrip_PLA_TEXT As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusStrip_FIN_TEXT As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusStrip_ENV_TEXT As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusStrip_SIN_TEXT As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripFIN As System.Windows.Forms.ToolStrip
    Friend WithEvents txt_FechaDesde As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents txt_FechaHasta As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents cbCriterios As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents btnBuscar As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents dgvPla As System.Windows.Forms.DataGridView
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents cbMaquinas As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents lblTituloRefresh As System.Windows.Forms.ToolStripLabel
    Friend WithEvents lblTituloMinutos As System.Windows.Forms.ToolStripLabel
    Friend WithEvents TimerFIN As System.Windows.Forms.Timer
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents lstFic As System.Windows.Forms.ListBox
    Friend WithEvents btn_Excel As System.Windows.Forms.Button
    Friend WithEvents cb_Refresh As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents PictureBoxChecked As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBoxMail As System.Windows.Forms.PictureBox
End Class
