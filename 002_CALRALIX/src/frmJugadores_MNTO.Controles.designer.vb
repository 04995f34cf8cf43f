Partial Class frmJugadores_MNTO
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmJugadores_MNTO))
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GroupBox_Botones = New System.Windows.Forms.GroupBox()
        Me.btnBuscar = New System.Windows.Forms.Button()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.btnModificar = New System.Windows.Forms.Button()
        Me.btnEliminar = New System.Windows.Forms.Button()
        Me.GroupBoxDGV = New System.Windows.Forms.GroupBox()
        Me.dgvEqu = New System.Windows.Forms.DataGridView()
        Me.GroupBoxEQU = New System.Windows.Forms.GroupBox()
        Me.picDgvEqu = New System.Windows.Forms.PictureBox()
        Me.txtidEquipo = New System.Windows.Forms.TextBox()
        Me.LBL_cbTipoEquipo = New System.Windows.Forms.Label()
        Me.txtBuscar = New System.Windows.Forms.TextBox()
        Me.lbl_nbEquipo = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.cbTipoEquipo = New System.Windows.Forms.ComboBox()
        Me.txtnbEquipo = New System.Windows.Forms.TextBox()
        Me.btnMaxi = New System.Windows.Forms.Button()
        Me.dgvJug = New System.Windows.Forms.DataGridView()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.chkNoRefresh = New System.Windows.Forms.CheckBox()
        Me.txtTotalJug = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.GroupBoxNOM = New System.Windows.Forms.GroupBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txt_abrJugador = New System.Windows.Forms.TextBox()
        Me.txt_abrEquipo = New System.Windows.Forms.TextBox()
        Me.txt_idEquipo = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txt_nbEquipo = New System.Windows.Forms.TextBox()
        Me.txt_idJugadorWeb = New System.Windows.Forms.TextBox()
        Me.LabelID = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txt_ncJugador = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txt_idJugadorOpta = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txt_idJugador = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txt_nbJugador = New System.Windows.Forms.TextBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cb_ProvinciaNac = New System.Windows.Forms.ComboBox()
        Me.txt_PaisNac = New System.Windows.Forms.TextBox()
        Me.cb_PaisNac = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txt_ProvinciaNac = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txt_LocalidadNac = New System.Windows.Forms.TextBox()
        Me.txt_FechaNac = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.GroupBox_DORSAL = New System.Windows.Forms.GroupBox()
        Me.cb_idDemarcacionDet = New System.Windows.Forms.ComboBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.cb_idDemarcacion = New System.Windows.Forms.ComboBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txt_Dorsal = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txt_InternacionalNro = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txt_InternacionalDebut = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txt_Pais = New System.Windows.Forms.TextBox()
        Me.cb_Pais = New System.Windows.Forms.ComboBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txt_DorsalSeleccion = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.cb_idConcepto2 = New System.Windows.Forms.ComboBox()
        Me.txt_Peso = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.txt_Altura = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.btnBajaCompe = New System.Windows.Forms.Button()
        Me.btnCambioEquipo = New System.Windows.Forms.Button()
        Me.GroupBox_NuevoEquipo = New System.Windows.Forms.GroupBox()
        Me.btnAceptar_Nuevo = New System.Windows.Forms.Button()
        Me.btnCancel_Nuevo = New System.Windows.Forms.Button()
        Me.txt_idEquipoNuevo = New System.Windows.Forms.TextBox()
        Me.cb_idEquipoNuevo = New System.Windows.Forms.ComboBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.txt_DorsalNuevo = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.GroupBox_Plantilla = New System.Windows.Forms.GroupBox()
        Me.txt_idEquipoPlantilla = New System.Windows.Forms.TextBox()
        Me.cb_idEquipoPlantilla = New System.Windows.Forms.ComboBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.btnCompe = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.GroupBox_Botones.SuspendLayout()
        Me.GroupBoxDGV.SuspendLayout()
        CType(Me.dgvEqu, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxEQU.SuspendLayout()
        CType(Me.picDgvEqu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvJug, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBoxNOM.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox_DORSAL.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox_NuevoEquipo.SuspendLayout()
        Me.GroupBox_Plantilla.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox_Botones
        '
        Me.GroupBox_Botones.Controls.Add(Me.btnBuscar)
        Me.GroupBox_Botones.Controls.Add(Me.btnAceptar)
        Me.GroupBox_Botones.Controls.Add(Me.btnCancelar)
        Me.GroupBox_Botones.Controls.Add(Me.btnModificar)
        Me.GroupBox_Botones.Controls.Add(Me.btnEliminar)
        Me.GroupBox_Botones.Location = New System.Drawing.Point(7, 661)
        Me.GroupBox_Botones.Name = "GroupBox_Botones"
        Me.GroupBox_Botones.Size = New System.Drawing.Size(897, 44)
        Me.GroupBox_Botones.TabIndex = 17
        Me.GroupBox_Botones.TabStop = False
        '
        'btnBuscar
        '
        Me.btnBuscar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBuscar.Image = CType(resources.GetObject("btnBuscar.Image"), System.Drawing.Image)
        Me.btnBuscar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnBuscar.Location = New System.Drawing.Point(404, 13)
        Me.btnBuscar.Name = "btnBuscar"
        Me.btnBuscar.Size = New System.Drawing.Size(80, 25)
        Me.btnBuscar.TabIndex = 48
        Me.btnBuscar.Text = "Buscar"
        Me.btnBuscar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnBuscar.UseVisualStyleBackColor = True
        '
        'btnAceptar
        '
        Me.btnAceptar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAceptar.Image = CType(resources.GetObject("btnAceptar.Image"), System.Drawing.Image)
        Me.btnAceptar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAceptar.Location = New System.Drawing.Point(802, 13)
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
        Me.btnCancelar.Location = New System.Drawing.Point(603, 13)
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
        Me.btnModificar.Location = New System.Drawing.Point(205, 13)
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
        Me.GroupBoxDGV.Controls.Add(Me.dgvEqu)
        Me.GroupBoxDGV.Controls.Add(Me.GroupBoxEQU)
        Me.GroupBoxDGV.Controls.Add(Me.btnMaxi)
        Me.GroupBoxDGV.Controls.Add(Me.dgvJug)
        Me.GroupBoxDGV.Controls.Add(Me.GroupBox1)
        Me.GroupBoxDGV.Location = New System.Drawing.Point(7, 7)
        Me.GroupBoxDGV.Name = "GroupBoxDGV"
        Me.GroupBoxDGV.Size = New System.Drawing.Size(360, 655)
        Me.GroupBoxDGV.TabIndex = 18
        Me.GroupBoxDGV.TabStop = False
        '
        'dgvEqu
        '
        Me.dgvEqu.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.dgvEqu.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvEqu.Location = New System.Drawing.Point(6, 180)
        Me.dgvEqu.Name = "dgvEqu"
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgvEqu.RowsDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvEqu.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvEqu.Size = New System.Drawing.Size(351, 35)
        Me.dgvEqu.TabIndex = 54
        Me.dgvEqu.Visible = False
        '
        'GroupBoxEQU
        '
        Me.GroupBoxEQU.Controls.Add(Me.picDgvEqu)
        Me.GroupBoxEQU.Controls.Add(Me.txtidEquipo)
        Me.GroupBoxEQU.Controls.Add(Me.LBL_cbTipoEquipo)
        Me.GroupBoxEQU.Controls.Add(Me.txtBuscar)
        Me.GroupBoxEQU.Controls.Add(Me.lbl_nbEquipo)
        Me.GroupBoxEQU.Controls.Add(Me.Label9)
        Me.GroupBoxEQU.Controls.Add(Me.cbTipoEquipo)
        Me.GroupBoxEQU.Controls.Add(Me.txtnbEquipo)
        Me.GroupBoxEQU.Enabled = False
        Me.GroupBoxEQU.Location = New System.Drawing.Point(5, 9)
        Me.GroupBoxEQU.Name = "GroupBoxEQU"
        Me.GroupBoxEQU.Size = New System.Drawing.Size(318, 84)
        Me.GroupBoxEQU.TabIndex = 28
        Me.GroupBoxEQU.TabStop = False
        '
        'picDgvEqu
        '
        Me.picDgvEqu.Image = CType(resources.GetObject("picDgvEqu.Image"), System.Drawing.Image)
        Me.picDgvEqu.Location = New System.Drawing.Point(295, 36)
        Me.picDgvEqu.Name = "picDgvEqu"
        Me.picDgvEqu.Size = New System.Drawing.Size(20, 20)
        Me.picDgvEqu.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picDgvEqu.TabIndex = 21
        Me.picDgvEqu.TabStop = False
        '
        'txtidEquipo
        '
        Me.txtidEquipo.Location = New System.Drawing.Point(213, 24)
        Me.txtidEquipo.Name = "txtidEquipo"
        Me.txtidEquipo.Size = New System.Drawing.Size(99, 20)
        Me.txtidEquipo.TabIndex = 29
        Me.txtidEquipo.Visible = False
        '
        'LBL_cbTipoEquipo
        '
        Me.LBL_cbTipoEquipo.AutoSize = True
        Me.LBL_cbTipoEquipo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBL_cbTipoEquipo.Location = New System.Drawing.Point(4, 16)
        Me.LBL_cbTipoEquipo.Name = "LBL_cbTipoEquipo"
        Me.LBL_cbTipoEquipo.Size = New System.Drawing.Size(75, 13)
        Me.LBL_cbTipoEquipo.TabIndex = 18
        Me.LBL_cbTipoEquipo.Text = "Tipo Equipo"
        '
        'txtBuscar
        '
        Me.txtBuscar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBuscar.Location = New System.Drawing.Point(80, 59)
        Me.txtBuscar.Name = "txtBuscar"
        Me.txtBuscar.Size = New System.Drawing.Size(235, 21)
        Me.txtBuscar.TabIndex = 0
        '
        'lbl_nbEquipo
        '
        Me.lbl_nbEquipo.AutoSize = True
        Me.lbl_nbEquipo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_nbEquipo.Location = New System.Drawing.Point(4, 41)
        Me.lbl_nbEquipo.Name = "lbl_nbEquipo"
        Me.lbl_nbEquipo.Size = New System.Drawing.Size(46, 13)
        Me.lbl_nbEquipo.TabIndex = 17
        Me.lbl_nbEquipo.Text = "Equipo"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(4, 64)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(46, 13)
        Me.Label9.TabIndex = 15
        Me.Label9.Text = "Buscar"
        '
        'cbTipoEquipo
        '
        Me.cbTipoEquipo.Enabled = False
        Me.cbTipoEquipo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbTipoEquipo.FormattingEnabled = True
        Me.cbTipoEquipo.Location = New System.Drawing.Point(80, 9)
        Me.cbTipoEquipo.Name = "cbTipoEquipo"
        Me.cbTipoEquipo.Size = New System.Drawing.Size(235, 23)
        Me.cbTipoEquipo.TabIndex = 19
        Me.cbTipoEquipo.TabStop = False
        '
        'txtnbEquipo
        '
        Me.txtnbEquipo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtnbEquipo.Location = New System.Drawing.Point(80, 34)
        Me.txtnbEquipo.Name = "txtnbEquipo"
        Me.txtnbEquipo.Size = New System.Drawing.Size(212, 21)
        Me.txtnbEquipo.TabIndex = 20
        '
        'btnMaxi
        '
        Me.btnMaxi.Image = CType(resources.GetObject("btnMaxi.Image"), System.Drawing.Image)
        Me.btnMaxi.Location = New System.Drawing.Point(327, 67)
        Me.btnMaxi.Name = "btnMaxi"
        Me.btnMaxi.Size = New System.Drawing.Size(27, 27)
        Me.btnMaxi.TabIndex = 17
        Me.btnMaxi.TabStop = False
        Me.btnMaxi.UseVisualStyleBackColor = True
        '
        'dgvJug
        '
        Me.dgvJug.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvJug.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvJug.Location = New System.Drawing.Point(6, 133)
        Me.dgvJug.Name = "dgvJug"
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgvJug.RowsDefaultCellStyle = DataGridViewCellStyle4
        Me.dgvJug.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvJug.Size = New System.Drawing.Size(350, 493)
        Me.dgvJug.TabIndex = 21
        Me.dgvJug.TabStop = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkNoRefresh)
        Me.GroupBox1.Controls.Add(Me.txtTotalJug)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Location = New System.Drawing.Point(5, 90)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(350, 37)
        Me.GroupBox1.TabIndex = 58
        Me.GroupBox1.TabStop = False
        '
        'chkNoRefresh
        '
        Me.chkNoRefresh.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkNoRefresh.Image = CType(resources.GetObject("chkNoRefresh.Image"), System.Drawing.Image)
        Me.chkNoRefresh.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.chkNoRefresh.Location = New System.Drawing.Point(6, 11)
        Me.chkNoRefresh.Name = "chkNoRefresh"
        Me.chkNoRefresh.Size = New System.Drawing.Size(202, 23)
        Me.chkNoRefresh.TabIndex = 57
        Me.chkNoRefresh.Text = "NO Refrescar Lista de Jugadores"
        Me.chkNoRefresh.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkNoRefresh.UseVisualStyleBackColor = True
        '
        'txtTotalJug
        '
        Me.txtTotalJug.Location = New System.Drawing.Point(295, 11)
        Me.txtTotalJug.Name = "txtTotalJug"
        Me.txtTotalJug.Size = New System.Drawing.Size(49, 20)
        Me.txtTotalJug.TabIndex = 53
        Me.txtTotalJug.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(262, 14)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(31, 13)
        Me.Label15.TabIndex = 52
        Me.Label15.Text = "Total"
        '
        'GroupBoxNOM
        '
        Me.GroupBoxNOM.Controls.Add(Me.Label8)
        Me.GroupBoxNOM.Controls.Add(Me.txt_abrJugador)
        Me.GroupBoxNOM.Controls.Add(Me.txt_abrEquipo)
        Me.GroupBoxNOM.Controls.Add(Me.txt_idEquipo)
        Me.GroupBoxNOM.Controls.Add(Me.Label5)
        Me.GroupBoxNOM.Controls.Add(Me.txt_nbEquipo)
        Me.GroupBoxNOM.Controls.Add(Me.txt_idJugadorWeb)
        Me.GroupBoxNOM.Controls.Add(Me.LabelID)
        Me.GroupBoxNOM.Controls.Add(Me.Label4)
        Me.GroupBoxNOM.Controls.Add(Me.txt_ncJugador)
        Me.GroupBoxNOM.Controls.Add(Me.Label3)
        Me.GroupBoxNOM.Controls.Add(Me.txt_idJugadorOpta)
        Me.GroupBoxNOM.Controls.Add(Me.Label1)
        Me.GroupBoxNOM.Controls.Add(Me.txt_idJugador)
        Me.GroupBoxNOM.Controls.Add(Me.Label2)
        Me.GroupBoxNOM.Controls.Add(Me.txt_nbJugador)
        Me.GroupBoxNOM.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBoxNOM.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBoxNOM.Location = New System.Drawing.Point(377, 7)
        Me.GroupBoxNOM.Name = "GroupBoxNOM"
        Me.GroupBoxNOM.Size = New System.Drawing.Size(527, 133)
        Me.GroupBoxNOM.TabIndex = 19
        Me.GroupBoxNOM.TabStop = False
        Me.GroupBoxNOM.Text = "Jugador"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Gray
        Me.Label8.Location = New System.Drawing.Point(334, 17)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(84, 13)
        Me.Label8.TabIndex = 42
        Me.Label8.Text = "Nombre Corto"
        '
        'txt_abrJugador
        '
        Me.txt_abrJugador.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_abrJugador.Location = New System.Drawing.Point(334, 31)
        Me.txt_abrJugador.MaxLength = 40
        Me.txt_abrJugador.Name = "txt_abrJugador"
        Me.txt_abrJugador.Size = New System.Drawing.Size(86, 20)
        Me.txt_abrJugador.TabIndex = 41
        Me.txt_abrJugador.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt_abrEquipo
        '
        Me.txt_abrEquipo.Enabled = False
        Me.txt_abrEquipo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_abrEquipo.Location = New System.Drawing.Point(343, 106)
        Me.txt_abrEquipo.MaxLength = 100
        Me.txt_abrEquipo.Name = "txt_abrEquipo"
        Me.txt_abrEquipo.Size = New System.Drawing.Size(71, 21)
        Me.txt_abrEquipo.TabIndex = 40
        '
        'txt_idEquipo
        '
        Me.txt_idEquipo.Enabled = False
        Me.txt_idEquipo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_idEquipo.Location = New System.Drawing.Point(268, 106)
        Me.txt_idEquipo.MaxLength = 100
        Me.txt_idEquipo.Name = "txt_idEquipo"
        Me.txt_idEquipo.Size = New System.Drawing.Size(71, 21)
        Me.txt_idEquipo.TabIndex = 39
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Enabled = False
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Gray
        Me.Label5.Location = New System.Drawing.Point(8, 91)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(46, 13)
        Me.Label5.TabIndex = 38
        Me.Label5.Text = "Equipo"
        '
        'txt_nbEquipo
        '
        Me.txt_nbEquipo.Enabled = False
        Me.txt_nbEquipo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_nbEquipo.Location = New System.Drawing.Point(11, 106)
        Me.txt_nbEquipo.MaxLength = 100
        Me.txt_nbEquipo.Name = "txt_nbEquipo"
        Me.txt_nbEquipo.Size = New System.Drawing.Size(254, 21)
        Me.txt_nbEquipo.TabIndex = 37
        '
        'txt_idJugadorWeb
        '
        Me.txt_idJugadorWeb.BackColor = System.Drawing.Color.SkyBlue
        Me.txt_idJugadorWeb.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_idJugadorWeb.Location = New System.Drawing.Point(425, 106)
        Me.txt_idJugadorWeb.Name = "txt_idJugadorWeb"
        Me.txt_idJugadorWeb.Size = New System.Drawing.Size(96, 21)
        Me.txt_idJugadorWeb.TabIndex = 36
        Me.txt_idJugadorWeb.TabStop = False
        Me.txt_idJugadorWeb.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LabelID
        '
        Me.LabelID.AutoSize = True
        Me.LabelID.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelID.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelID.Location = New System.Drawing.Point(453, 91)
        Me.LabelID.Name = "LabelID"
        Me.LabelID.Size = New System.Drawing.Size(47, 15)
        Me.LabelID.TabIndex = 35
        Me.LabelID.Text = "idWeb"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Gray
        Me.Label4.Location = New System.Drawing.Point(8, 54)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(106, 13)
        Me.Label4.TabIndex = 16
        Me.Label4.Text = "Nombre Completo"
        '
        'txt_ncJugador
        '
        Me.txt_ncJugador.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_ncJugador.Location = New System.Drawing.Point(11, 69)
        Me.txt_ncJugador.MaxLength = 100
        Me.txt_ncJugador.Name = "txt_ncJugador"
        Me.txt_ncJugador.Size = New System.Drawing.Size(402, 22)
        Me.txt_ncJugador.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Gray
        Me.Label3.Location = New System.Drawing.Point(8, 17)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(50, 13)
        Me.Label3.TabIndex = 14
        Me.Label3.Text = "Nombre"
        '
        'txt_idJugadorOpta
        '
        Me.txt_idJugadorOpta.BackColor = System.Drawing.Color.PaleTurquoise
        Me.txt_idJugadorOpta.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_idJugadorOpta.Location = New System.Drawing.Point(425, 69)
        Me.txt_idJugadorOpta.Name = "txt_idJugadorOpta"
        Me.txt_idJugadorOpta.Size = New System.Drawing.Size(96, 21)
        Me.txt_idJugadorOpta.TabIndex = 13
        Me.txt_idJugadorOpta.TabStop = False
        Me.txt_idJugadorOpta.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(453, 54)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(49, 15)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "idOpta"
        '
        'txt_idJugador
        '
        Me.txt_idJugador.BackColor = System.Drawing.Color.SkyBlue
        Me.txt_idJugador.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_idJugador.Location = New System.Drawing.Point(425, 31)
        Me.txt_idJugador.Name = "txt_idJugador"
        Me.txt_idJugador.Size = New System.Drawing.Size(96, 21)
        Me.txt_idJugador.TabIndex = 9
        Me.txt_idJugador.TabStop = False
        Me.txt_idJugador.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(436, 17)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(71, 15)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "idJugador"
        '
        'txt_nbJugador
        '
        Me.txt_nbJugador.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_nbJugador.Location = New System.Drawing.Point(11, 31)
        Me.txt_nbJugador.MaxLength = 100
        Me.txt_nbJugador.Name = "txt_nbJugador"
        Me.txt_nbJugador.Size = New System.Drawing.Size(317, 22)
        Me.txt_nbJugador.TabIndex = 0
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label7)
        Me.GroupBox3.Controls.Add(Me.cb_ProvinciaNac)
        Me.GroupBox3.Controls.Add(Me.txt_PaisNac)
        Me.GroupBox3.Controls.Add(Me.cb_PaisNac)
        Me.GroupBox3.Controls.Add(Me.Label11)
        Me.GroupBox3.Controls.Add(Me.txt_ProvinciaNac)
        Me.GroupBox3.Controls.Add(Me.Label10)
        Me.GroupBox3.Controls.Add(Me.txt_LocalidadNac)
        Me.GroupBox3.Controls.Add(Me.txt_FechaNac)
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Controls.Add(Me.Label12)
        Me.GroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(377, 185)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(524, 121)
        Me.GroupBox3.TabIndex = 24
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Lugar de Nacimiento"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(271, 102)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(57, 12)
        Me.Label7.TabIndex = 17
        Me.Label7.Text = "dd-mm-aaaa"
        '
        'cb_ProvinciaNac
        '
        Me.cb_ProvinciaNac.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_ProvinciaNac.FormattingEnabled = True
        Me.cb_ProvinciaNac.Location = New System.Drawing.Point(413, 70)
        Me.cb_ProvinciaNac.Name = "cb_ProvinciaNac"
        Me.cb_ProvinciaNac.Size = New System.Drawing.Size(95, 23)
        Me.cb_ProvinciaNac.TabIndex = 3
        Me.cb_ProvinciaNac.Visible = False
        '
        'txt_PaisNac
        '
        Me.txt_PaisNac.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_PaisNac.Location = New System.Drawing.Point(425, 20)
        Me.txt_PaisNac.Name = "txt_PaisNac"
        Me.txt_PaisNac.ReadOnly = True
        Me.txt_PaisNac.Size = New System.Drawing.Size(83, 21)
        Me.txt_PaisNac.TabIndex = 13
        Me.txt_PaisNac.TabStop = False
        Me.txt_PaisNac.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cb_PaisNac
        '
        Me.cb_PaisNac.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_PaisNac.FormattingEnabled = True
        Me.cb_PaisNac.Location = New System.Drawing.Point(115, 20)
        Me.cb_PaisNac.Name = "cb_PaisNac"
        Me.cb_PaisNac.Size = New System.Drawing.Size(303, 23)
        Me.cb_PaisNac.TabIndex = 0
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Gray
        Me.Label11.Location = New System.Drawing.Point(14, 74)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(66, 15)
        Me.Label11.TabIndex = 9
        Me.Label11.Text = "Provincia"
        '
        'txt_ProvinciaNac
        '
        Me.txt_ProvinciaNac.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_ProvinciaNac.Location = New System.Drawing.Point(115, 72)
        Me.txt_ProvinciaNac.MaxLength = 100
        Me.txt_ProvinciaNac.Name = "txt_ProvinciaNac"
        Me.txt_ProvinciaNac.Size = New System.Drawing.Size(298, 21)
        Me.txt_ProvinciaNac.TabIndex = 2
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Gray
        Me.Label10.Location = New System.Drawing.Point(14, 47)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(70, 15)
        Me.Label10.TabIndex = 7
        Me.Label10.Text = "Localidad"
        '
        'txt_LocalidadNac
        '
        Me.txt_LocalidadNac.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_LocalidadNac.Location = New System.Drawing.Point(115, 47)
        Me.txt_LocalidadNac.MaxLength = 100
        Me.txt_LocalidadNac.Name = "txt_LocalidadNac"
        Me.txt_LocalidadNac.Size = New System.Drawing.Size(298, 21)
        Me.txt_LocalidadNac.TabIndex = 1
        '
        'txt_FechaNac
        '
        Me.txt_FechaNac.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_FechaNac.Location = New System.Drawing.Point(143, 96)
        Me.txt_FechaNac.MaxLength = 10
        Me.txt_FechaNac.Name = "txt_FechaNac"
        Me.txt_FechaNac.Size = New System.Drawing.Size(122, 21)
        Me.txt_FechaNac.TabIndex = 4
        Me.txt_FechaNac.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Gray
        Me.Label6.Location = New System.Drawing.Point(14, 99)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(123, 15)
        Me.Label6.TabIndex = 3
        Me.Label6.Text = "Fecha Nacimiento"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Gray
        Me.Label12.Location = New System.Drawing.Point(13, 23)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(35, 15)
        Me.Label12.TabIndex = 0
        Me.Label12.Text = "Pais"
        '
        'GroupBox_DORSAL
        '
        Me.GroupBox_DORSAL.Controls.Add(Me.cb_idDemarcacionDet)
        Me.GroupBox_DORSAL.Controls.Add(Me.Label14)
        Me.GroupBox_DORSAL.Controls.Add(Me.cb_idDemarcacion)
        Me.GroupBox_DORSAL.Controls.Add(Me.Label13)
        Me.GroupBox_DORSAL.Controls.Add(Me.txt_Dorsal)
        Me.GroupBox_DORSAL.Controls.Add(Me.Label16)
        Me.GroupBox_DORSAL.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox_DORSAL.Location = New System.Drawing.Point(377, 306)
        Me.GroupBox_DORSAL.Name = "GroupBox_DORSAL"
        Me.GroupBox_DORSAL.Size = New System.Drawing.Size(524, 68)
        Me.GroupBox_DORSAL.TabIndex = 25
        Me.GroupBox_DORSAL.TabStop = False
        Me.GroupBox_DORSAL.Text = "Datos del Equipo"
        '
        'cb_idDemarcacionDet
        '
        Me.cb_idDemarcacionDet.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_idDemarcacionDet.FormattingEnabled = True
        Me.cb_idDemarcacionDet.Location = New System.Drawing.Point(251, 38)
        Me.cb_idDemarcacionDet.Name = "cb_idDemarcacionDet"
        Me.cb_idDemarcacionDet.Size = New System.Drawing.Size(261, 23)
        Me.cb_idDemarcacionDet.TabIndex = 21
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Gray
        Me.Label14.Location = New System.Drawing.Point(248, 22)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(156, 15)
        Me.Label14.TabIndex = 20
        Me.Label14.Text = "Demarcación detallada"
        '
        'cb_idDemarcacion
        '
        Me.cb_idDemarcacion.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_idDemarcacion.FormattingEnabled = True
        Me.cb_idDemarcacion.Location = New System.Drawing.Point(72, 38)
        Me.cb_idDemarcacion.Name = "cb_idDemarcacion"
        Me.cb_idDemarcacion.Size = New System.Drawing.Size(166, 23)
        Me.cb_idDemarcacion.TabIndex = 19
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Gray
        Me.Label13.Location = New System.Drawing.Point(69, 22)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(92, 15)
        Me.Label13.TabIndex = 18
        Me.Label13.Text = "Demarcación"
        '
        'txt_Dorsal
        '
        Me.txt_Dorsal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_Dorsal.Location = New System.Drawing.Point(17, 40)
        Me.txt_Dorsal.MaxLength = 3
        Me.txt_Dorsal.Name = "txt_Dorsal"
        Me.txt_Dorsal.Size = New System.Drawing.Size(44, 21)
        Me.txt_Dorsal.TabIndex = 4
        Me.txt_Dorsal.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Gray
        Me.Label16.Location = New System.Drawing.Point(14, 22)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(49, 15)
        Me.Label16.TabIndex = 3
        Me.Label16.Text = "Dorsal"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label24)
        Me.GroupBox2.Controls.Add(Me.txt_InternacionalNro)
        Me.GroupBox2.Controls.Add(Me.Label21)
        Me.GroupBox2.Controls.Add(Me.txt_InternacionalDebut)
        Me.GroupBox2.Controls.Add(Me.Label20)
        Me.GroupBox2.Controls.Add(Me.txt_Pais)
        Me.GroupBox2.Controls.Add(Me.cb_Pais)
        Me.GroupBox2.Controls.Add(Me.Label19)
        Me.GroupBox2.Controls.Add(Me.txt_DorsalSeleccion)
        Me.GroupBox2.Controls.Add(Me.Label17)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(377, 373)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(524, 84)
        Me.GroupBox2.TabIndex = 26
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Datos de la Selección"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(141, 69)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(57, 12)
        Me.Label24.TabIndex = 29
        Me.Label24.Text = "dd-mm-aaaa"
        '
        'txt_InternacionalNro
        '
        Me.txt_InternacionalNro.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_InternacionalNro.Location = New System.Drawing.Point(374, 51)
        Me.txt_InternacionalNro.MaxLength = 3
        Me.txt_InternacionalNro.Name = "txt_InternacionalNro"
        Me.txt_InternacionalNro.Size = New System.Drawing.Size(44, 21)
        Me.txt_InternacionalNro.TabIndex = 28
        Me.txt_InternacionalNro.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.Gray
        Me.Label21.Location = New System.Drawing.Point(219, 51)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(153, 15)
        Me.Label21.TabIndex = 27
        Me.Label21.Text = "Nº Internacionalidades"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_InternacionalDebut
        '
        Me.txt_InternacionalDebut.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_InternacionalDebut.Location = New System.Drawing.Point(117, 51)
        Me.txt_InternacionalDebut.MaxLength = 10
        Me.txt_InternacionalDebut.Name = "txt_InternacionalDebut"
        Me.txt_InternacionalDebut.Size = New System.Drawing.Size(98, 21)
        Me.txt_InternacionalDebut.TabIndex = 26
        Me.txt_InternacionalDebut.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.Gray
        Me.Label20.Location = New System.Drawing.Point(10, 51)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(88, 15)
        Me.Label20.TabIndex = 25
        Me.Label20.Text = "Fecha Debut"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_Pais
        '
        Me.txt_Pais.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_Pais.Location = New System.Drawing.Point(427, 18)
        Me.txt_Pais.Name = "txt_Pais"
        Me.txt_Pais.ReadOnly = True
        Me.txt_Pais.Size = New System.Drawing.Size(83, 21)
        Me.txt_Pais.TabIndex = 24
        Me.txt_Pais.TabStop = False
        Me.txt_Pais.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cb_Pais
        '
        Me.cb_Pais.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_Pais.FormattingEnabled = True
        Me.cb_Pais.Location = New System.Drawing.Point(117, 17)
        Me.cb_Pais.Name = "cb_Pais"
        Me.cb_Pais.Size = New System.Drawing.Size(303, 23)
        Me.cb_Pais.TabIndex = 23
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.Gray
        Me.Label19.Location = New System.Drawing.Point(9, 20)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(102, 15)
        Me.Label19.TabIndex = 22
        Me.Label19.Text = "Pais Selección"
        '
        'txt_DorsalSeleccion
        '
        Me.txt_DorsalSeleccion.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_DorsalSeleccion.Location = New System.Drawing.Point(468, 51)
        Me.txt_DorsalSeleccion.MaxLength = 3
        Me.txt_DorsalSeleccion.Name = "txt_DorsalSeleccion"
        Me.txt_DorsalSeleccion.Size = New System.Drawing.Size(44, 21)
        Me.txt_DorsalSeleccion.TabIndex = 4
        Me.txt_DorsalSeleccion.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txt_DorsalSeleccion.Visible = False
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.Gray
        Me.Label17.Location = New System.Drawing.Point(419, 51)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(49, 15)
        Me.Label17.TabIndex = 3
        Me.Label17.Text = "Dorsal"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label17.Visible = False
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label27)
        Me.GroupBox4.Controls.Add(Me.Label25)
        Me.GroupBox4.Controls.Add(Me.cb_idConcepto2)
        Me.GroupBox4.Controls.Add(Me.txt_Peso)
        Me.GroupBox4.Controls.Add(Me.Label26)
        Me.GroupBox4.Controls.Add(Me.Label22)
        Me.GroupBox4.Controls.Add(Me.txt_Altura)
        Me.GroupBox4.Controls.Add(Me.Label23)
        Me.GroupBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox4.Location = New System.Drawing.Point(377, 136)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(524, 52)
        Me.GroupBox4.TabIndex = 27
        Me.GroupBox4.TabStop = False
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.Color.Gray
        Me.Label27.Location = New System.Drawing.Point(224, 19)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(19, 13)
        Me.Label27.TabIndex = 33
        Me.Label27.Text = "kg"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.Gray
        Me.Label25.Location = New System.Drawing.Point(104, 20)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(21, 13)
        Me.Label25.TabIndex = 32
        Me.Label25.Text = "cm"
        '
        'cb_idConcepto2
        '
        Me.cb_idConcepto2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_idConcepto2.FormattingEnabled = True
        Me.cb_idConcepto2.Location = New System.Drawing.Point(399, 14)
        Me.cb_idConcepto2.Name = "cb_idConcepto2"
        Me.cb_idConcepto2.Size = New System.Drawing.Size(117, 23)
        Me.cb_idConcepto2.TabIndex = 31
        '
        'txt_Peso
        '
        Me.txt_Peso.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_Peso.Location = New System.Drawing.Point(176, 14)
        Me.txt_Peso.MaxLength = 3
        Me.txt_Peso.Name = "txt_Peso"
        Me.txt_Peso.Size = New System.Drawing.Size(42, 21)
        Me.txt_Peso.TabIndex = 30
        Me.txt_Peso.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.Gray
        Me.Label26.Location = New System.Drawing.Point(134, 17)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(39, 15)
        Me.Label26.TabIndex = 29
        Me.Label26.Text = "Peso"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.Gray
        Me.Label22.Location = New System.Drawing.Point(270, 17)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(120, 15)
        Me.Label22.TabIndex = 27
        Me.Label22.Text = "Carácter Corporal"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_Altura
        '
        Me.txt_Altura.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_Altura.Location = New System.Drawing.Point(56, 14)
        Me.txt_Altura.MaxLength = 3
        Me.txt_Altura.Name = "txt_Altura"
        Me.txt_Altura.Size = New System.Drawing.Size(44, 21)
        Me.txt_Altura.TabIndex = 26
        Me.txt_Altura.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.Gray
        Me.Label23.Location = New System.Drawing.Point(6, 17)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(44, 15)
        Me.Label23.TabIndex = 25
        Me.Label23.Text = "Altura"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnBajaCompe
        '
        Me.btnBajaCompe.Enabled = False
        Me.btnBajaCompe.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBajaCompe.Image = CType(resources.GetObject("btnBajaCompe.Image"), System.Drawing.Image)
        Me.btnBajaCompe.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnBajaCompe.Location = New System.Drawing.Point(750, 630)
        Me.btnBajaCompe.Name = "btnBajaCompe"
        Me.btnBajaCompe.Size = New System.Drawing.Size(147, 25)
        Me.btnBajaCompe.TabIndex = 45
        Me.btnBajaCompe.Text = "Baja Competición"
        Me.btnBajaCompe.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnBajaCompe.UseVisualStyleBackColor = True
        '
        'btnCambioEquipo
        '
        Me.btnCambioEquipo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCambioEquipo.Image = CType(resources.GetObject("btnCambioEquipo.Image"), System.Drawing.Image)
        Me.btnCambioEquipo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCambioEquipo.Location = New System.Drawing.Point(377, 630)
        Me.btnCambioEquipo.Name = "btnCambioEquipo"
        Me.btnCambioEquipo.Size = New System.Drawing.Size(147, 25)
        Me.btnCambioEquipo.TabIndex = 46
        Me.btnCambioEquipo.Text = "Cambiar de Equipo"
        Me.btnCambioEquipo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnCambioEquipo.UseVisualStyleBackColor = True
        '
        'GroupBox_NuevoEquipo
        '
        Me.GroupBox_NuevoEquipo.Controls.Add(Me.btnAceptar_Nuevo)
        Me.GroupBox_NuevoEquipo.Controls.Add(Me.btnCancel_Nuevo)
        Me.GroupBox_NuevoEquipo.Controls.Add(Me.txt_idEquipoNuevo)
        Me.GroupBox_NuevoEquipo.Controls.Add(Me.cb_idEquipoNuevo)
        Me.GroupBox_NuevoEquipo.Controls.Add(Me.Label28)
        Me.GroupBox_NuevoEquipo.Controls.Add(Me.txt_DorsalNuevo)
        Me.GroupBox_NuevoEquipo.Controls.Add(Me.Label29)
        Me.GroupBox_NuevoEquipo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox_NuevoEquipo.Location = New System.Drawing.Point(377, 513)
        Me.GroupBox_NuevoEquipo.Name = "GroupBox_NuevoEquipo"
        Me.GroupBox_NuevoEquipo.Size = New System.Drawing.Size(524, 94)
        Me.GroupBox_NuevoEquipo.TabIndex = 47
        Me.GroupBox_NuevoEquipo.TabStop = False
        Me.GroupBox_NuevoEquipo.Text = "Datos Nuevo  Equipo"
        Me.GroupBox_NuevoEquipo.Visible = False
        '
        'btnAceptar_Nuevo
        '
        Me.btnAceptar_Nuevo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAceptar_Nuevo.Image = CType(resources.GetObject("btnAceptar_Nuevo.Image"), System.Drawing.Image)
        Me.btnAceptar_Nuevo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAceptar_Nuevo.Location = New System.Drawing.Point(292, 64)
        Me.btnAceptar_Nuevo.Name = "btnAceptar_Nuevo"
        Me.btnAceptar_Nuevo.Size = New System.Drawing.Size(80, 20)
        Me.btnAceptar_Nuevo.TabIndex = 49
        Me.btnAceptar_Nuevo.Text = "Aceptar"
        Me.btnAceptar_Nuevo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnAceptar_Nuevo.UseVisualStyleBackColor = True
        '
        'btnCancel_Nuevo
        '
        Me.btnCancel_Nuevo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel_Nuevo.Image = CType(resources.GetObject("btnCancel_Nuevo.Image"), System.Drawing.Image)
        Me.btnCancel_Nuevo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancel_Nuevo.Location = New System.Drawing.Point(6, 66)
        Me.btnCancel_Nuevo.Name = "btnCancel_Nuevo"
        Me.btnCancel_Nuevo.Size = New System.Drawing.Size(80, 19)
        Me.btnCancel_Nuevo.TabIndex = 48
        Me.btnCancel_Nuevo.Text = "Cancelar"
        Me.btnCancel_Nuevo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnCancel_Nuevo.UseVisualStyleBackColor = True
        '
        'txt_idEquipoNuevo
        '
        Me.txt_idEquipoNuevo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_idEquipoNuevo.Location = New System.Drawing.Point(374, 40)
        Me.txt_idEquipoNuevo.Name = "txt_idEquipoNuevo"
        Me.txt_idEquipoNuevo.ReadOnly = True
        Me.txt_idEquipoNuevo.Size = New System.Drawing.Size(83, 21)
        Me.txt_idEquipoNuevo.TabIndex = 25
        Me.txt_idEquipoNuevo.TabStop = False
        Me.txt_idEquipoNuevo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cb_idEquipoNuevo
        '
        Me.cb_idEquipoNuevo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_idEquipoNuevo.FormattingEnabled = True
        Me.cb_idEquipoNuevo.Location = New System.Drawing.Point(9, 38)
        Me.cb_idEquipoNuevo.Name = "cb_idEquipoNuevo"
        Me.cb_idEquipoNuevo.Size = New System.Drawing.Size(359, 23)
        Me.cb_idEquipoNuevo.TabIndex = 19
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.Color.Gray
        Me.Label28.Location = New System.Drawing.Point(6, 22)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(52, 15)
        Me.Label28.TabIndex = 18
        Me.Label28.Text = "Equipo"
        '
        'txt_DorsalNuevo
        '
        Me.txt_DorsalNuevo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_DorsalNuevo.Location = New System.Drawing.Point(472, 40)
        Me.txt_DorsalNuevo.MaxLength = 3
        Me.txt_DorsalNuevo.Name = "txt_DorsalNuevo"
        Me.txt_DorsalNuevo.Size = New System.Drawing.Size(44, 21)
        Me.txt_DorsalNuevo.TabIndex = 4
        Me.txt_DorsalNuevo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.Gray
        Me.Label29.Location = New System.Drawing.Point(469, 22)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(49, 15)
        Me.Label29.TabIndex = 3
        Me.Label29.Text = "Dorsal"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox_Plantilla
        '
        Me.GroupBox_Plantilla.Controls.Add(Me.txt_idEquipoPlantilla)
        Me.GroupBox_Plantilla.Controls.Add(Me.cb_idEquipoPlantilla)
        Me.GroupBox_Plantilla.Controls.Add(Me.Label32)
        Me.GroupBox_Plantilla.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox_Plantilla.Location = New System.Drawing.Point(377, 461)
        Me.GroupBox_Plantilla.Name = "GroupBox_Plantilla"
        Me.GroupBox_Plantilla.Size = New System.Drawing.Size(524, 45)
        Me.GroupBox_Plantilla.TabIndex = 48
        Me.GroupBox_Plantilla.TabStop = False
        Me.GroupBox_Plantilla.Text = "Plantilla Oficial a la que pertenece"
        Me.GroupBox_Plantilla.Visible = False
        '
        'txt_idEquipoPlantilla
        '
        Me.txt_idEquipoPlantilla.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_idEquipoPlantilla.Location = New System.Drawing.Point(427, 18)
        Me.txt_idEquipoPlantilla.Name = "txt_idEquipoPlantilla"
        Me.txt_idEquipoPlantilla.ReadOnly = True
        Me.txt_idEquipoPlantilla.Size = New System.Drawing.Size(83, 21)
        Me.txt_idEquipoPlantilla.TabIndex = 24
        Me.txt_idEquipoPlantilla.TabStop = False
        Me.txt_idEquipoPlantilla.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cb_idEquipoPlantilla
        '
        Me.cb_idEquipoPlantilla.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cb_idEquipoPlantilla.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_idEquipoPlantilla.FormattingEnabled = True
        Me.cb_idEquipoPlantilla.Location = New System.Drawing.Point(67, 17)
        Me.cb_idEquipoPlantilla.Name = "cb_idEquipoPlantilla"
        Me.cb_idEquipoPlantilla.Size = New System.Drawing.Size(352, 23)
        Me.cb_idEquipoPlantilla.TabIndex = 23
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.Color.Gray
        Me.Label32.Location = New System.Drawing.Point(9, 20)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(52, 15)
        Me.Label32.TabIndex = 22
        Me.Label32.Text = "Equipo"
        '
        'btnCompe
        '
        Me.btnCompe.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCompe.Image = CType(resources.GetObject("btnCompe.Image"), System.Drawing.Image)
        Me.btnCompe.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCompe.Location = New System.Drawing.Point(577, 630)
        Me.btnCompe.Name = "btnCompe"
        Me.btnCompe.Size = New System.Drawing.Size(120, 25)
        Me.btnCompe.TabIndex = 49
        Me.btnCompe.Text = "Competiciones"
        Me.btnCompe.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnCompe.UseVisualStyleBackColor = True
        '
        'frmJugadores_MNTO
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(910, 710)
        Me.Controls.Add(Me.btnCompe)
        Me.Controls.Add(Me.GroupBox_Plantilla)
        Me.Controls.Add(Me.GroupBoxNOM)
        Me.Controls.Add(Me.GroupBox_NuevoEquipo)
        Me.Controls.Add(Me.btnCambioEquipo)
        Me.Controls.Add(Me.btnBajaCompe)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox_DORSAL)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBoxDGV)
        Me.Controls.Add(Me.GroupBox_Botones)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmJugadores_MNTO"
        Me.Text = "frmEquipos_JUGADORES"
        Me.GroupBox_Botones.ResumeLayout(False)
        Me.GroupBoxDGV.ResumeLayout(False)
        CType(Me.dgvEqu, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxEQU.ResumeLayout(False)
        Me.GroupBoxEQU.PerformLayout()
        CType(Me.picDgvEqu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvJug, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBoxNOM.ResumeLayout(False)
        Me.GroupBoxNOM.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox_DORSAL.ResumeLayout(False)
        Me.GroupBox_DORSAL.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox_NuevoEquipo.ResumeLayout(False)
        Me.GroupBox_NuevoEquipo.PerformLayout()
        Me.GroupBox_Plantilla.ResumeLayout(False)
        Me.GroupBox_Plantilla.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
