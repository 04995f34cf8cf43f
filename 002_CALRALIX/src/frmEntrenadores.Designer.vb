<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEntrenadores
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEntrenadores))
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.dgvDep = New System.Windows.Forms.DataGridView()
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.txtDep = New System.Windows.Forms.ToolStripTextBox()
        Me.menuCbDep = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.menuCbFutbol = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.GroupBoxNOM = New System.Windows.Forms.GroupBox()
        Me.txt_ncEntrenador = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txt_idEntrenadorOpta = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txt_idEntrenador = New System.Windows.Forms.TextBox()
        Me.txt_nbEntrenador = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.btnBuscar = New System.Windows.Forms.Button()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.btnModificar = New System.Windows.Forms.Button()
        Me.btnEliminar = New System.Windows.Forms.Button()
        Me.GroupBoxDGV = New System.Windows.Forms.GroupBox()
        Me.btnMaxi = New System.Windows.Forms.Button()
        Me.txtBuscar = New System.Windows.Forms.TextBox()
        Me.dgvMnto = New System.Windows.Forms.DataGridView()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cb_Provincia = New System.Windows.Forms.ComboBox()
        Me.txt_Pais = New System.Windows.Forms.TextBox()
        Me.cb_Pais = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txt_Provincia = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txt_Localidad = New System.Windows.Forms.TextBox()
        Me.txt_FechaNac = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cb_idTipoEntrenador = New System.Windows.Forms.ComboBox()
        Me.txt_idTipoEntrenador = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        CType(Me.dgvDep, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip.SuspendLayout()
        Me.GroupBoxNOM.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBoxDGV.SuspendLayout()
        CType(Me.dgvMnto, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'dgvDep
        '
        Me.dgvDep.BackgroundColor = System.Drawing.Color.White
        Me.dgvDep.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvDep.Location = New System.Drawing.Point(286, 2)
        Me.dgvDep.Name = "dgvDep"
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgvDep.RowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvDep.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvDep.Size = New System.Drawing.Size(339, 675)
        Me.dgvDep.TabIndex = 11
        Me.dgvDep.Visible = False
        '
        'ToolStrip
        '
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.txtDep, Me.menuCbDep, Me.ToolStripSeparator3, Me.menuCbFutbol, Me.ToolStripSeparator4, Me.ToolStripSeparator1})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.Size = New System.Drawing.Size(914, 25)
        Me.ToolStrip.TabIndex = 10
        Me.ToolStrip.Text = "ToolStrip1"
        '
        'txtDep
        '
        Me.txtDep.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDep.ForeColor = System.Drawing.Color.RoyalBlue
        Me.txtDep.Name = "txtDep"
        Me.txtDep.Size = New System.Drawing.Size(210, 25)
        Me.txtDep.TextBox.MinimumSize = New System.Drawing.Size(210, 0)
        '
        'menuCbDep
        '
        Me.menuCbDep.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.menuCbDep.Image = CType(resources.GetObject("menuCbDep.Image"), System.Drawing.Image)
        Me.menuCbDep.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.menuCbDep.Name = "menuCbDep"
        Me.menuCbDep.Size = New System.Drawing.Size(23, 22)
        Me.menuCbDep.Text = "ToolStripButton1"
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
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'GroupBoxNOM
        '
        Me.GroupBoxNOM.Controls.Add(Me.txt_ncEntrenador)
        Me.GroupBoxNOM.Controls.Add(Me.Label3)
        Me.GroupBoxNOM.Controls.Add(Me.txt_idEntrenadorOpta)
        Me.GroupBoxNOM.Controls.Add(Me.Label13)
        Me.GroupBoxNOM.Controls.Add(Me.txt_idEntrenador)
        Me.GroupBoxNOM.Controls.Add(Me.txt_nbEntrenador)
        Me.GroupBoxNOM.Controls.Add(Me.Label2)
        Me.GroupBoxNOM.Controls.Add(Me.Label1)
        Me.GroupBoxNOM.Location = New System.Drawing.Point(352, 34)
        Me.GroupBoxNOM.Name = "GroupBoxNOM"
        Me.GroupBoxNOM.Size = New System.Drawing.Size(549, 134)
        Me.GroupBoxNOM.TabIndex = 1
        Me.GroupBoxNOM.TabStop = False
        '
        'txt_ncEntrenador
        '
        Me.txt_ncEntrenador.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_ncEntrenador.Location = New System.Drawing.Point(20, 87)
        Me.txt_ncEntrenador.MaxLength = 100
        Me.txt_ncEntrenador.Name = "txt_ncEntrenador"
        Me.txt_ncEntrenador.Size = New System.Drawing.Size(409, 21)
        Me.txt_ncEntrenador.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(17, 65)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(121, 15)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "Nombre completo"
        '
        'txt_idEntrenadorOpta
        '
        Me.txt_idEntrenadorOpta.BackColor = System.Drawing.Color.PaleTurquoise
        Me.txt_idEntrenadorOpta.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_idEntrenadorOpta.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txt_idEntrenadorOpta.Location = New System.Drawing.Point(437, 87)
        Me.txt_idEntrenadorOpta.Name = "txt_idEntrenadorOpta"
        Me.txt_idEntrenadorOpta.Size = New System.Drawing.Size(83, 21)
        Me.txt_idEntrenadorOpta.TabIndex = 7
        Me.txt_idEntrenadorOpta.TabStop = False
        Me.txt_idEntrenadorOpta.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(455, 65)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(53, 15)
        Me.Label13.TabIndex = 6
        Me.Label13.Text = "id Opta"
        '
        'txt_idEntrenador
        '
        Me.txt_idEntrenador.BackColor = System.Drawing.Color.SkyBlue
        Me.txt_idEntrenador.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_idEntrenador.Location = New System.Drawing.Point(437, 39)
        Me.txt_idEntrenador.Name = "txt_idEntrenador"
        Me.txt_idEntrenador.Size = New System.Drawing.Size(83, 21)
        Me.txt_idEntrenador.TabIndex = 3
        Me.txt_idEntrenador.TabStop = False
        Me.txt_idEntrenador.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt_nbEntrenador
        '
        Me.txt_nbEntrenador.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_nbEntrenador.Location = New System.Drawing.Point(18, 39)
        Me.txt_nbEntrenador.MaxLength = 100
        Me.txt_nbEntrenador.Name = "txt_nbEntrenador"
        Me.txt_nbEntrenador.Size = New System.Drawing.Size(409, 21)
        Me.txt_nbEntrenador.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(432, 17)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(94, 15)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "id Entrenador"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(14, 17)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(78, 15)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Entrenador"
        '
        'GroupBox4
        '
        Me.GroupBox4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBox4.Controls.Add(Me.btnBuscar)
        Me.GroupBox4.Controls.Add(Me.btnAceptar)
        Me.GroupBox4.Controls.Add(Me.btnCancelar)
        Me.GroupBox4.Controls.Add(Me.btnModificar)
        Me.GroupBox4.Controls.Add(Me.btnEliminar)
        Me.GroupBox4.Location = New System.Drawing.Point(4, 680)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(892, 44)
        Me.GroupBox4.TabIndex = 13
        Me.GroupBox4.TabStop = False
        '
        'btnBuscar
        '
        Me.btnBuscar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBuscar.Image = CType(resources.GetObject("btnBuscar.Image"), System.Drawing.Image)
        Me.btnBuscar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnBuscar.Location = New System.Drawing.Point(398, 13)
        Me.btnBuscar.Name = "btnBuscar"
        Me.btnBuscar.Size = New System.Drawing.Size(80, 25)
        Me.btnBuscar.TabIndex = 49
        Me.btnBuscar.Text = "Buscar"
        Me.btnBuscar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnBuscar.UseVisualStyleBackColor = True
        '
        'btnAceptar
        '
        Me.btnAceptar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAceptar.Image = CType(resources.GetObject("btnAceptar.Image"), System.Drawing.Image)
        Me.btnAceptar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAceptar.Location = New System.Drawing.Point(790, 13)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(80, 25)
        Me.btnAceptar.TabIndex = 47
        Me.btnAceptar.Text = "Aceptar"
        Me.btnAceptar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnAceptar.UseVisualStyleBackColor = True
        '
        'btnCancelar
        '
        Me.btnCancelar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancelar.Image = CType(resources.GetObject("btnCancelar.Image"), System.Drawing.Image)
        Me.btnCancelar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancelar.Location = New System.Drawing.Point(594, 13)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(80, 25)
        Me.btnCancelar.TabIndex = 46
        Me.btnCancelar.Text = "Cancelar"
        Me.btnCancelar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnCancelar.UseVisualStyleBackColor = True
        '
        'btnModificar
        '
        Me.btnModificar.Enabled = False
        Me.btnModificar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnModificar.Image = CType(resources.GetObject("btnModificar.Image"), System.Drawing.Image)
        Me.btnModificar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnModificar.Location = New System.Drawing.Point(202, 13)
        Me.btnModificar.Name = "btnModificar"
        Me.btnModificar.Size = New System.Drawing.Size(80, 25)
        Me.btnModificar.TabIndex = 45
        Me.btnModificar.Text = "Modificar"
        Me.btnModificar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnModificar.UseVisualStyleBackColor = True
        '
        'btnEliminar
        '
        Me.btnEliminar.Enabled = False
        Me.btnEliminar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEliminar.Image = CType(resources.GetObject("btnEliminar.Image"), System.Drawing.Image)
        Me.btnEliminar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnEliminar.Location = New System.Drawing.Point(6, 13)
        Me.btnEliminar.Name = "btnEliminar"
        Me.btnEliminar.Size = New System.Drawing.Size(80, 25)
        Me.btnEliminar.TabIndex = 44
        Me.btnEliminar.Text = "Eliminar"
        Me.btnEliminar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnEliminar.UseVisualStyleBackColor = True
        '
        'GroupBoxDGV
        '
        Me.GroupBoxDGV.Controls.Add(Me.btnMaxi)
        Me.GroupBoxDGV.Controls.Add(Me.txtBuscar)
        Me.GroupBoxDGV.Controls.Add(Me.dgvMnto)
        Me.GroupBoxDGV.Location = New System.Drawing.Point(10, 34)
        Me.GroupBoxDGV.Name = "GroupBoxDGV"
        Me.GroupBoxDGV.Size = New System.Drawing.Size(332, 643)
        Me.GroupBoxDGV.TabIndex = 0
        Me.GroupBoxDGV.TabStop = False
        '
        'btnMaxi
        '
        Me.btnMaxi.Image = CType(resources.GetObject("btnMaxi.Image"), System.Drawing.Image)
        Me.btnMaxi.Location = New System.Drawing.Point(290, 16)
        Me.btnMaxi.Name = "btnMaxi"
        Me.btnMaxi.Size = New System.Drawing.Size(27, 27)
        Me.btnMaxi.TabIndex = 18
        Me.btnMaxi.TabStop = False
        Me.btnMaxi.UseVisualStyleBackColor = True
        '
        'txtBuscar
        '
        Me.txtBuscar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBuscar.Location = New System.Drawing.Point(11, 16)
        Me.txtBuscar.Name = "txtBuscar"
        Me.txtBuscar.Size = New System.Drawing.Size(258, 21)
        Me.txtBuscar.TabIndex = 0
        '
        'dgvMnto
        '
        Me.dgvMnto.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvMnto.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgvMnto.Location = New System.Drawing.Point(5, 47)
        Me.dgvMnto.Name = "dgvMnto"
        Me.dgvMnto.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvMnto.Size = New System.Drawing.Size(322, 583)
        Me.dgvMnto.TabIndex = 1
        Me.dgvMnto.TabStop = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label7)
        Me.GroupBox3.Controls.Add(Me.cb_Provincia)
        Me.GroupBox3.Controls.Add(Me.txt_Pais)
        Me.GroupBox3.Controls.Add(Me.cb_Pais)
        Me.GroupBox3.Controls.Add(Me.Label11)
        Me.GroupBox3.Controls.Add(Me.txt_Provincia)
        Me.GroupBox3.Controls.Add(Me.Label10)
        Me.GroupBox3.Controls.Add(Me.txt_Localidad)
        Me.GroupBox3.Controls.Add(Me.txt_FechaNac)
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(349, 270)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(549, 166)
        Me.GroupBox3.TabIndex = 3
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Lugar de Nacimiento"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(255, 126)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(57, 12)
        Me.Label7.TabIndex = 17
        Me.Label7.Text = "dd-mm-aaaa"
        '
        'cb_Provincia
        '
        Me.cb_Provincia.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_Provincia.FormattingEnabled = True
        Me.cb_Provincia.Location = New System.Drawing.Point(424, 85)
        Me.cb_Provincia.Name = "cb_Provincia"
        Me.cb_Provincia.Size = New System.Drawing.Size(95, 23)
        Me.cb_Provincia.TabIndex = 3
        Me.cb_Provincia.Visible = False
        '
        'txt_Pais
        '
        Me.txt_Pais.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_Pais.Location = New System.Drawing.Point(436, 34)
        Me.txt_Pais.Name = "txt_Pais"
        Me.txt_Pais.ReadOnly = True
        Me.txt_Pais.Size = New System.Drawing.Size(83, 21)
        Me.txt_Pais.TabIndex = 13
        Me.txt_Pais.TabStop = False
        Me.txt_Pais.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cb_Pais
        '
        Me.cb_Pais.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_Pais.FormattingEnabled = True
        Me.cb_Pais.Location = New System.Drawing.Point(126, 31)
        Me.cb_Pais.Name = "cb_Pais"
        Me.cb_Pais.Size = New System.Drawing.Size(303, 23)
        Me.cb_Pais.TabIndex = 0
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Gray
        Me.Label11.Location = New System.Drawing.Point(25, 89)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(66, 15)
        Me.Label11.TabIndex = 9
        Me.Label11.Text = "Provincia"
        '
        'txt_Provincia
        '
        Me.txt_Provincia.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_Provincia.Location = New System.Drawing.Point(126, 87)
        Me.txt_Provincia.MaxLength = 100
        Me.txt_Provincia.Name = "txt_Provincia"
        Me.txt_Provincia.Size = New System.Drawing.Size(298, 21)
        Me.txt_Provincia.TabIndex = 2
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Gray
        Me.Label10.Location = New System.Drawing.Point(25, 61)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(63, 15)
        Me.Label10.TabIndex = 7
        Me.Label10.Text = "Loalidad"
        '
        'txt_Localidad
        '
        Me.txt_Localidad.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_Localidad.Location = New System.Drawing.Point(126, 61)
        Me.txt_Localidad.MaxLength = 100
        Me.txt_Localidad.Name = "txt_Localidad"
        Me.txt_Localidad.Size = New System.Drawing.Size(298, 21)
        Me.txt_Localidad.TabIndex = 1
        '
        'txt_FechaNac
        '
        Me.txt_FechaNac.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_FechaNac.Location = New System.Drawing.Point(127, 120)
        Me.txt_FechaNac.Name = "txt_FechaNac"
        Me.txt_FechaNac.Size = New System.Drawing.Size(122, 21)
        Me.txt_FechaNac.TabIndex = 4
        Me.txt_FechaNac.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Gray
        Me.Label4.Location = New System.Drawing.Point(25, 115)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(99, 32)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Fecha Nacimiento"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Gray
        Me.Label6.Location = New System.Drawing.Point(24, 34)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(35, 15)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Pais"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cb_idTipoEntrenador)
        Me.GroupBox1.Controls.Add(Me.txt_idTipoEntrenador)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Location = New System.Drawing.Point(352, 185)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(549, 69)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        '
        'cb_idTipoEntrenador
        '
        Me.cb_idTipoEntrenador.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_idTipoEntrenador.FormattingEnabled = True
        Me.cb_idTipoEntrenador.Location = New System.Drawing.Point(118, 37)
        Me.cb_idTipoEntrenador.Name = "cb_idTipoEntrenador"
        Me.cb_idTipoEntrenador.Size = New System.Drawing.Size(303, 23)
        Me.cb_idTipoEntrenador.TabIndex = 0
        '
        'txt_idTipoEntrenador
        '
        Me.txt_idTipoEntrenador.BackColor = System.Drawing.SystemColors.Control
        Me.txt_idTipoEntrenador.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_idTipoEntrenador.Location = New System.Drawing.Point(437, 39)
        Me.txt_idTipoEntrenador.Name = "txt_idTipoEntrenador"
        Me.txt_idTipoEntrenador.ReadOnly = True
        Me.txt_idTipoEntrenador.Size = New System.Drawing.Size(83, 21)
        Me.txt_idTipoEntrenador.TabIndex = 3
        Me.txt_idTipoEntrenador.TabStop = False
        Me.txt_idTipoEntrenador.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(21, 37)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(85, 15)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "Tipo / Cargo"
        '
        'frmEntrenadores
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(914, 726)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBoxNOM)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBoxDGV)
        Me.Controls.Add(Me.dgvDep)
        Me.Controls.Add(Me.ToolStrip)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmEntrenadores"
        Me.ShowInTaskbar = False
        Me.Text = "ENTRENADORES"
        CType(Me.dgvDep, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.GroupBoxNOM.ResumeLayout(False)
        Me.GroupBoxNOM.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBoxDGV.ResumeLayout(False)
        Me.GroupBoxDGV.PerformLayout()
        CType(Me.dgvMnto, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dgvDep As System.Windows.Forms.DataGridView
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents txtDep As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents menuCbDep As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents GroupBoxNOM As System.Windows.Forms.GroupBox
    Friend WithEvents txt_idEntrenadorOpta As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txt_idEntrenador As System.Windows.Forms.TextBox
    Friend WithEvents txt_nbEntrenador As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents btnBuscar As System.Windows.Forms.Button
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents btnModificar As System.Windows.Forms.Button
    Friend WithEvents btnEliminar As System.Windows.Forms.Button
    Friend WithEvents GroupBoxDGV As System.Windows.Forms.GroupBox
    Friend WithEvents btnMaxi As System.Windows.Forms.Button
    Friend WithEvents txtBuscar As System.Windows.Forms.TextBox
    Friend WithEvents dgvMnto As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents cb_Provincia As System.Windows.Forms.ComboBox
    Friend WithEvents txt_Pais As System.Windows.Forms.TextBox
    Friend WithEvents cb_Pais As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txt_Provincia As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txt_Localidad As System.Windows.Forms.TextBox
    Friend WithEvents txt_FechaNac As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txt_ncEntrenador As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cb_idTipoEntrenador As System.Windows.Forms.ComboBox
    Friend WithEvents txt_idTipoEntrenador As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents menuCbFutbol As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
End Class
