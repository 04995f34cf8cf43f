Partial Class frmCompeticiones_MNTO
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCompeticiones_MNTO))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GroupBoxDGV = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.chkNoRefresh = New System.Windows.Forms.CheckBox()
        Me.txtTotalJug = New System.Windows.Forms.TextBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.btnMaxi = New System.Windows.Forms.Button()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.txtBuscar = New System.Windows.Forms.TextBox()
        Me.dgvCompe = New System.Windows.Forms.DataGridView()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.cb_opcCarrusel = New System.Windows.Forms.ComboBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.cb_idEstado = New System.Windows.Forms.ComboBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.cb_Cambios = New System.Windows.Forms.ComboBox()
        Me.cb_opcClasificacion = New System.Windows.Forms.ComboBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.txt_NReservas = New System.Windows.Forms.TextBox()
        Me.txt_NTitulares = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txt_PuntosPerder = New System.Windows.Forms.TextBox()
        Me.txt_PuntosEmpatar = New System.Windows.Forms.TextBox()
        Me.txt_PuntosGanar = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.cb_chkPF5 = New System.Windows.Forms.ComboBox()
        Me.cb_opcResultados = New System.Windows.Forms.ComboBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txt_FechaFin = New System.Windows.Forms.TextBox()
        Me.txt_FechaInicio = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.cb_idCategoriaAgenda = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cb_opcAgencia = New System.Windows.Forms.ComboBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.cb_idDirectosOpta = New System.Windows.Forms.ComboBox()
        Me.txt_PaginaWeb = New System.Windows.Forms.TextBox()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.btnBuscar = New System.Windows.Forms.Button()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.btnModificar = New System.Windows.Forms.Button()
        Me.btnEliminar = New System.Windows.Forms.Button()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.txt_idCompeOpta = New System.Windows.Forms.TextBox()
        Me.txt_idSeasonOpta = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.txt_nbCompeOficial = New System.Windows.Forms.TextBox()
        Me.txt_Temporada = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txt_idCompeUnico = New System.Windows.Forms.TextBox()
        Me.GroupBoxSJ = New System.Windows.Forms.GroupBox()
        Me.btnAyuda = New System.Windows.Forms.Button()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.cb_idTipoEstadio = New System.Windows.Forms.ComboBox()
        Me.btnFases = New System.Windows.Forms.Button()
        Me.txt_NJornadas = New System.Windows.Forms.TextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.chk_chkOndenOctavos = New System.Windows.Forms.CheckBox()
        Me.ChkManual = New System.Windows.Forms.CheckBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.cb_idTipoPrevia = New System.Windows.Forms.ComboBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.cb_idTipoFicha = New System.Windows.Forms.ComboBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.cb_idTipoClasificacion = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.cb_Division = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.cb_idTipoEquipo = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.cb_idTipoCompe = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.GroupBoxNOM = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txt_idCompe = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txt_nbCompe = New System.Windows.Forms.TextBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cb_Pais = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.cb_chkNacional = New System.Windows.Forms.ComboBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.txt_idTemporada = New System.Windows.Forms.TextBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.cb_idCategoria = New System.Windows.Forms.ComboBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.cb_idTemporada = New System.Windows.Forms.ComboBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.txt_idCompeGSM = New System.Windows.Forms.TextBox()
        Me.txt_idSeasonGSM = New System.Windows.Forms.TextBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.GroupBox11 = New System.Windows.Forms.GroupBox()
        Me.txt_idCompeSDAPI = New System.Windows.Forms.TextBox()
        Me.GroupBoxDGV.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        CType(Me.dgvCompe, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBoxSJ.SuspendLayout()
        Me.GroupBoxNOM.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBoxDGV
        '
        Me.GroupBoxDGV.Controls.Add(Me.GroupBox2)
        Me.GroupBoxDGV.Controls.Add(Me.btnMaxi)
        Me.GroupBoxDGV.Controls.Add(Me.GroupBox10)
        Me.GroupBoxDGV.Controls.Add(Me.dgvCompe)
        Me.GroupBoxDGV.Location = New System.Drawing.Point(1, -1)
        Me.GroupBoxDGV.Name = "GroupBoxDGV"
        Me.GroupBoxDGV.Size = New System.Drawing.Size(340, 676)
        Me.GroupBoxDGV.TabIndex = 2
        Me.GroupBoxDGV.TabStop = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.chkNoRefresh)
        Me.GroupBox2.Controls.Add(Me.txtTotalJug)
        Me.GroupBox2.Controls.Add(Me.Label38)
        Me.GroupBox2.Location = New System.Drawing.Point(6, 52)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(329, 37)
        Me.GroupBox2.TabIndex = 59
        Me.GroupBox2.TabStop = False
        '
        'chkNoRefresh
        '
        Me.chkNoRefresh.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkNoRefresh.Image = CType(resources.GetObject("chkNoRefresh.Image"), System.Drawing.Image)
        Me.chkNoRefresh.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.chkNoRefresh.Location = New System.Drawing.Point(7, 9)
        Me.chkNoRefresh.Name = "chkNoRefresh"
        Me.chkNoRefresh.Size = New System.Drawing.Size(140, 23)
        Me.chkNoRefresh.TabIndex = 57
        Me.chkNoRefresh.Text = "NO Refrescar Lista"
        Me.chkNoRefresh.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkNoRefresh.UseVisualStyleBackColor = True
        '
        'txtTotalJug
        '
        Me.txtTotalJug.Location = New System.Drawing.Point(276, 11)
        Me.txtTotalJug.Name = "txtTotalJug"
        Me.txtTotalJug.Size = New System.Drawing.Size(49, 20)
        Me.txtTotalJug.TabIndex = 53
        Me.txtTotalJug.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.Location = New System.Drawing.Point(243, 14)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(31, 13)
        Me.Label38.TabIndex = 52
        Me.Label38.Text = "Total"
        '
        'btnMaxi
        '
        Me.btnMaxi.Image = CType(resources.GetObject("btnMaxi.Image"), System.Drawing.Image)
        Me.btnMaxi.Location = New System.Drawing.Point(306, 15)
        Me.btnMaxi.Name = "btnMaxi"
        Me.btnMaxi.Size = New System.Drawing.Size(27, 27)
        Me.btnMaxi.TabIndex = 18
        Me.btnMaxi.TabStop = False
        Me.ToolTip1.SetToolTip(Me.btnMaxi, "Maximizar")
        Me.btnMaxi.UseVisualStyleBackColor = True
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.txtBuscar)
        Me.GroupBox10.Location = New System.Drawing.Point(6, 7)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(290, 38)
        Me.GroupBox10.TabIndex = 7
        Me.GroupBox10.TabStop = False
        '
        'txtBuscar
        '
        Me.txtBuscar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBuscar.Location = New System.Drawing.Point(9, 12)
        Me.txtBuscar.Name = "txtBuscar"
        Me.txtBuscar.Size = New System.Drawing.Size(272, 21)
        Me.txtBuscar.TabIndex = 0
        '
        'dgvCompe
        '
        Me.dgvCompe.BackgroundColor = System.Drawing.Color.White
        Me.dgvCompe.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvCompe.Location = New System.Drawing.Point(6, 95)
        Me.dgvCompe.Name = "dgvCompe"
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgvCompe.RowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvCompe.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.dgvCompe.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvCompe.Size = New System.Drawing.Size(327, 573)
        Me.dgvCompe.TabIndex = 4
        Me.dgvCompe.TabStop = False
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(133, 9)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(53, 13)
        Me.Label21.TabIndex = 22
        Me.Label21.Text = "Carrusel"
        '
        'cb_opcCarrusel
        '
        Me.cb_opcCarrusel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_opcCarrusel.FormattingEnabled = True
        Me.cb_opcCarrusel.Location = New System.Drawing.Point(132, 24)
        Me.cb_opcCarrusel.Name = "cb_opcCarrusel"
        Me.cb_opcCarrusel.Size = New System.Drawing.Size(120, 23)
        Me.cb_opcCarrusel.TabIndex = 1
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(422, 57)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(46, 13)
        Me.Label28.TabIndex = 30
        Me.Label28.Text = "Estado"
        '
        'cb_idEstado
        '
        Me.cb_idEstado.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_idEstado.FormattingEnabled = True
        Me.cb_idEstado.Location = New System.Drawing.Point(421, 74)
        Me.cb_idEstado.Name = "cb_idEstado"
        Me.cb_idEstado.Size = New System.Drawing.Size(120, 23)
        Me.cb_idEstado.TabIndex = 7
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(8, 9)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(79, 13)
        Me.Label22.TabIndex = 20
        Me.Label22.Text = "Clasificación"
        '
        'cb_Cambios
        '
        Me.cb_Cambios.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_Cambios.FormattingEnabled = True
        Me.cb_Cambios.Location = New System.Drawing.Point(393, 42)
        Me.cb_Cambios.Name = "cb_Cambios"
        Me.cb_Cambios.Size = New System.Drawing.Size(152, 23)
        Me.cb_Cambios.TabIndex = 5
        '
        'cb_opcClasificacion
        '
        Me.cb_opcClasificacion.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_opcClasificacion.FormattingEnabled = True
        Me.cb_opcClasificacion.Location = New System.Drawing.Point(7, 24)
        Me.cb_opcClasificacion.Name = "cb_opcClasificacion"
        Me.cb_opcClasificacion.Size = New System.Drawing.Size(120, 23)
        Me.cb_opcClasificacion.TabIndex = 0
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.cb_Cambios)
        Me.GroupBox6.Controls.Add(Me.Label25)
        Me.GroupBox6.Controls.Add(Me.txt_NReservas)
        Me.GroupBox6.Controls.Add(Me.txt_NTitulares)
        Me.GroupBox6.Controls.Add(Me.Label19)
        Me.GroupBox6.Controls.Add(Me.Label24)
        Me.GroupBox6.Controls.Add(Me.txt_PuntosPerder)
        Me.GroupBox6.Controls.Add(Me.txt_PuntosEmpatar)
        Me.GroupBox6.Controls.Add(Me.txt_PuntosGanar)
        Me.GroupBox6.Controls.Add(Me.Label18)
        Me.GroupBox6.Controls.Add(Me.Label23)
        Me.GroupBox6.Controls.Add(Me.Label26)
        Me.GroupBox6.ForeColor = System.Drawing.Color.Gray
        Me.GroupBox6.Location = New System.Drawing.Point(347, 546)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(552, 74)
        Me.GroupBox6.TabIndex = 8
        Me.GroupBox6.TabStop = False
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(300, 49)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(54, 13)
        Me.Label25.TabIndex = 26
        Me.Label25.Text = "Cambios"
        '
        'txt_NReservas
        '
        Me.txt_NReservas.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_NReservas.Location = New System.Drawing.Point(242, 42)
        Me.txt_NReservas.Name = "txt_NReservas"
        Me.txt_NReservas.Size = New System.Drawing.Size(37, 21)
        Me.txt_NReservas.TabIndex = 4
        '
        'txt_NTitulares
        '
        Me.txt_NTitulares.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_NTitulares.Location = New System.Drawing.Point(96, 40)
        Me.txt_NTitulares.Name = "txt_NTitulares"
        Me.txt_NTitulares.Size = New System.Drawing.Size(37, 21)
        Me.txt_NTitulares.TabIndex = 3
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(140, 45)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(60, 13)
        Me.Label19.TabIndex = 23
        Me.Label19.Text = "Reservas"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(9, 45)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(56, 13)
        Me.Label24.TabIndex = 22
        Me.Label24.Text = "Titulares"
        '
        'txt_PuntosPerder
        '
        Me.txt_PuntosPerder.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_PuntosPerder.Location = New System.Drawing.Point(393, 16)
        Me.txt_PuntosPerder.Name = "txt_PuntosPerder"
        Me.txt_PuntosPerder.Size = New System.Drawing.Size(37, 21)
        Me.txt_PuntosPerder.TabIndex = 2
        '
        'txt_PuntosEmpatar
        '
        Me.txt_PuntosEmpatar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_PuntosEmpatar.Location = New System.Drawing.Point(241, 16)
        Me.txt_PuntosEmpatar.Name = "txt_PuntosEmpatar"
        Me.txt_PuntosEmpatar.Size = New System.Drawing.Size(37, 21)
        Me.txt_PuntosEmpatar.TabIndex = 1
        '
        'txt_PuntosGanar
        '
        Me.txt_PuntosGanar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_PuntosGanar.Location = New System.Drawing.Point(95, 14)
        Me.txt_PuntosGanar.Name = "txt_PuntosGanar"
        Me.txt_PuntosGanar.Size = New System.Drawing.Size(37, 21)
        Me.txt_PuntosGanar.TabIndex = 0
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(139, 19)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(96, 13)
        Me.Label18.TabIndex = 18
        Me.Label18.Text = "Puntos Empatar"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(8, 19)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(84, 13)
        Me.Label23.TabIndex = 14
        Me.Label23.Text = "Puntos Ganar"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(300, 19)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(87, 13)
        Me.Label26.TabIndex = 8
        Me.Label26.Text = "Puntos Perder"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(97, 57)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(63, 13)
        Me.Label27.TabIndex = 28
        Me.Label27.Text = "Fecha Fin"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(401, 9)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(29, 13)
        Me.Label17.TabIndex = 26
        Me.Label17.Text = "PF5"
        '
        'cb_chkPF5
        '
        Me.cb_chkPF5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_chkPF5.FormattingEnabled = True
        Me.cb_chkPF5.Location = New System.Drawing.Point(400, 24)
        Me.cb_chkPF5.Name = "cb_chkPF5"
        Me.cb_chkPF5.Size = New System.Drawing.Size(130, 23)
        Me.cb_chkPF5.TabIndex = 3
        '
        'cb_opcResultados
        '
        Me.cb_opcResultados.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_opcResultados.FormattingEnabled = True
        Me.cb_opcResultados.Location = New System.Drawing.Point(257, 24)
        Me.cb_opcResultados.Name = "cb_opcResultados"
        Me.cb_opcResultados.Size = New System.Drawing.Size(130, 23)
        Me.cb_opcResultados.TabIndex = 2
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(258, 9)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(70, 13)
        Me.Label20.TabIndex = 24
        Me.Label20.Text = "Resultados"
        '
        'txt_FechaFin
        '
        Me.txt_FechaFin.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_FechaFin.Location = New System.Drawing.Point(100, 74)
        Me.txt_FechaFin.MaxLength = 10
        Me.txt_FechaFin.Name = "txt_FechaFin"
        Me.txt_FechaFin.Size = New System.Drawing.Size(77, 21)
        Me.txt_FechaFin.TabIndex = 5
        '
        'txt_FechaInicio
        '
        Me.txt_FechaInicio.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_FechaInicio.Location = New System.Drawing.Point(14, 74)
        Me.txt_FechaInicio.MaxLength = 10
        Me.txt_FechaInicio.Name = "txt_FechaInicio"
        Me.txt_FechaInicio.Size = New System.Drawing.Size(77, 21)
        Me.txt_FechaInicio.TabIndex = 4
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(222, 57)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(110, 13)
        Me.Label8.TabIndex = 24
        Me.Label8.Text = "Categoría Agenda"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(11, 57)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(76, 13)
        Me.Label13.TabIndex = 26
        Me.Label13.Text = "Fecha inicio"
        '
        'cb_idCategoriaAgenda
        '
        Me.cb_idCategoriaAgenda.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_idCategoriaAgenda.FormattingEnabled = True
        Me.cb_idCategoriaAgenda.Location = New System.Drawing.Point(221, 74)
        Me.cb_idCategoriaAgenda.Name = "cb_idCategoriaAgenda"
        Me.cb_idCategoriaAgenda.Size = New System.Drawing.Size(194, 23)
        Me.cb_idCategoriaAgenda.TabIndex = 6
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(422, 14)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(95, 13)
        Me.Label7.TabIndex = 22
        Me.Label7.Text = "Tipo de gestión"
        '
        'cb_opcAgencia
        '
        Me.cb_opcAgencia.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_opcAgencia.FormattingEnabled = True
        Me.cb_opcAgencia.Location = New System.Drawing.Point(421, 32)
        Me.cb_opcAgencia.Name = "cb_opcAgencia"
        Me.cb_opcAgencia.Size = New System.Drawing.Size(120, 23)
        Me.cb_opcAgencia.TabIndex = 3
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(8, 6)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(85, 13)
        Me.Label29.TabIndex = 14
        Me.Label29.Text = "Web consulta"
        '
        'cb_idDirectosOpta
        '
        Me.cb_idDirectosOpta.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_idDirectosOpta.FormattingEnabled = True
        Me.cb_idDirectosOpta.Location = New System.Drawing.Point(127, 11)
        Me.cb_idDirectosOpta.Name = "cb_idDirectosOpta"
        Me.cb_idDirectosOpta.Size = New System.Drawing.Size(120, 23)
        Me.cb_idDirectosOpta.TabIndex = 0
        '
        'txt_PaginaWeb
        '
        Me.txt_PaginaWeb.Location = New System.Drawing.Point(9, 24)
        Me.txt_PaginaWeb.MaxLength = 255
        Me.txt_PaginaWeb.Multiline = True
        Me.txt_PaginaWeb.Name = "txt_PaginaWeb"
        Me.txt_PaginaWeb.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txt_PaginaWeb.Size = New System.Drawing.Size(530, 30)
        Me.txt_PaginaWeb.TabIndex = 0
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.btnBuscar)
        Me.GroupBox9.Controls.Add(Me.btnAceptar)
        Me.GroupBox9.Controls.Add(Me.btnCancelar)
        Me.GroupBox9.Controls.Add(Me.btnModificar)
        Me.GroupBox9.Controls.Add(Me.btnEliminar)
        Me.GroupBox9.Location = New System.Drawing.Point(1, 674)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(897, 44)
        Me.GroupBox9.TabIndex = 0
        Me.GroupBox9.TabStop = False
        '
        'btnBuscar
        '
        Me.btnBuscar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnBuscar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBuscar.ForeColor = System.Drawing.Color.Gray
        Me.btnBuscar.Image = CType(resources.GetObject("btnBuscar.Image"), System.Drawing.Image)
        Me.btnBuscar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnBuscar.Location = New System.Drawing.Point(406, 11)
        Me.btnBuscar.Name = "btnBuscar"
        Me.btnBuscar.Size = New System.Drawing.Size(80, 25)
        Me.btnBuscar.TabIndex = 2
        Me.btnBuscar.TabStop = False
        Me.btnBuscar.Text = "Buscar"
        Me.btnBuscar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnBuscar.UseVisualStyleBackColor = True
        '
        'btnAceptar
        '
        Me.btnAceptar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnAceptar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAceptar.ForeColor = System.Drawing.Color.Gray
        Me.btnAceptar.Image = CType(resources.GetObject("btnAceptar.Image"), System.Drawing.Image)
        Me.btnAceptar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAceptar.Location = New System.Drawing.Point(806, 11)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(80, 25)
        Me.btnAceptar.TabIndex = 0
        Me.btnAceptar.TabStop = False
        Me.btnAceptar.Text = "Aceptar"
        Me.btnAceptar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnAceptar.UseVisualStyleBackColor = True
        '
        'btnCancelar
        '
        Me.btnCancelar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCancelar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancelar.ForeColor = System.Drawing.Color.Gray
        Me.btnCancelar.Image = CType(resources.GetObject("btnCancelar.Image"), System.Drawing.Image)
        Me.btnCancelar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancelar.Location = New System.Drawing.Point(606, 11)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(80, 25)
        Me.btnCancelar.TabIndex = 1
        Me.btnCancelar.TabStop = False
        Me.btnCancelar.Text = "Cancelar"
        Me.btnCancelar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnCancelar.UseVisualStyleBackColor = True
        '
        'btnModificar
        '
        Me.btnModificar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnModificar.Enabled = False
        Me.btnModificar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnModificar.ForeColor = System.Drawing.Color.Gray
        Me.btnModificar.Image = CType(resources.GetObject("btnModificar.Image"), System.Drawing.Image)
        Me.btnModificar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnModificar.Location = New System.Drawing.Point(206, 11)
        Me.btnModificar.Name = "btnModificar"
        Me.btnModificar.Size = New System.Drawing.Size(80, 25)
        Me.btnModificar.TabIndex = 3
        Me.btnModificar.TabStop = False
        Me.btnModificar.Text = "Modificar"
        Me.btnModificar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnModificar.UseVisualStyleBackColor = True
        '
        'btnEliminar
        '
        Me.btnEliminar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnEliminar.Enabled = False
        Me.btnEliminar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEliminar.ForeColor = System.Drawing.Color.Gray
        Me.btnEliminar.Image = CType(resources.GetObject("btnEliminar.Image"), System.Drawing.Image)
        Me.btnEliminar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnEliminar.Location = New System.Drawing.Point(6, 11)
        Me.btnEliminar.Name = "btnEliminar"
        Me.btnEliminar.Size = New System.Drawing.Size(80, 25)
        Me.btnEliminar.TabIndex = 4
        Me.btnEliminar.TabStop = False
        Me.btnEliminar.Text = "Eliminar"
        Me.btnEliminar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnEliminar.UseVisualStyleBackColor = True
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.Label29)
        Me.GroupBox8.Controls.Add(Me.txt_PaginaWeb)
        Me.GroupBox8.ForeColor = System.Drawing.Color.Gray
        Me.GroupBox8.Location = New System.Drawing.Point(347, 352)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(552, 58)
        Me.GroupBox8.TabIndex = 6
        Me.GroupBox8.TabStop = False
        '
        'txt_idCompeOpta
        '
        Me.txt_idCompeOpta.BackColor = System.Drawing.Color.PaleTurquoise
        Me.txt_idCompeOpta.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_idCompeOpta.Location = New System.Drawing.Point(477, 11)
        Me.txt_idCompeOpta.Name = "txt_idCompeOpta"
        Me.txt_idCompeOpta.Size = New System.Drawing.Size(68, 21)
        Me.txt_idCompeOpta.TabIndex = 2
        Me.txt_idCompeOpta.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt_idSeasonOpta
        '
        Me.txt_idSeasonOpta.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_idSeasonOpta.Location = New System.Drawing.Point(356, 11)
        Me.txt_idSeasonOpta.MaxLength = 6
        Me.txt_idSeasonOpta.Name = "txt_idSeasonOpta"
        Me.txt_idSeasonOpta.Size = New System.Drawing.Size(60, 21)
        Me.txt_idSeasonOpta.TabIndex = 1
        Me.txt_idSeasonOpta.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.Gray
        Me.Label30.Location = New System.Drawing.Point(254, 14)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(100, 13)
        Me.Label30.TabIndex = 18
        Me.Label30.Text = "id Season OPTA"
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.cb_idDirectosOpta)
        Me.GroupBox7.Controls.Add(Me.txt_idCompeOpta)
        Me.GroupBox7.Controls.Add(Me.txt_idSeasonOpta)
        Me.GroupBox7.Controls.Add(Me.Label30)
        Me.GroupBox7.Controls.Add(Me.Label31)
        Me.GroupBox7.Controls.Add(Me.Label32)
        Me.GroupBox7.ForeColor = System.Drawing.Color.Gray
        Me.GroupBox7.Location = New System.Drawing.Point(347, 98)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(552, 38)
        Me.GroupBox7.TabIndex = 4
        Me.GroupBox7.TabStop = False
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.Color.Gray
        Me.Label31.Location = New System.Drawing.Point(4, 0)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(116, 13)
        Me.Label31.TabIndex = 14
        Me.Label31.Text = "Opta Tipo directos "
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.Color.Gray
        Me.Label32.Location = New System.Drawing.Point(422, 14)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(54, 13)
        Me.Label32.TabIndex = 8
        Me.Label32.Text = "id OPTA"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Label17)
        Me.GroupBox5.Controls.Add(Me.cb_chkPF5)
        Me.GroupBox5.Controls.Add(Me.Label20)
        Me.GroupBox5.Controls.Add(Me.cb_opcResultados)
        Me.GroupBox5.Controls.Add(Me.Label21)
        Me.GroupBox5.Controls.Add(Me.cb_opcCarrusel)
        Me.GroupBox5.Controls.Add(Me.Label22)
        Me.GroupBox5.Controls.Add(Me.cb_opcClasificacion)
        Me.GroupBox5.ForeColor = System.Drawing.Color.Gray
        Me.GroupBox5.Location = New System.Drawing.Point(346, 620)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(552, 55)
        Me.GroupBox5.TabIndex = 0
        Me.GroupBox5.TabStop = False
        '
        'txt_nbCompeOficial
        '
        Me.txt_nbCompeOficial.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_nbCompeOficial.Location = New System.Drawing.Point(97, 50)
        Me.txt_nbCompeOficial.MaxLength = 100
        Me.txt_nbCompeOficial.Name = "txt_nbCompeOficial"
        Me.txt_nbCompeOficial.Size = New System.Drawing.Size(308, 21)
        Me.txt_nbCompeOficial.TabIndex = 1
        '
        'txt_Temporada
        '
        Me.txt_Temporada.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_Temporada.Location = New System.Drawing.Point(14, 30)
        Me.txt_Temporada.MaxLength = 4
        Me.txt_Temporada.Name = "txt_Temporada"
        Me.txt_Temporada.Size = New System.Drawing.Size(77, 21)
        Me.txt_Temporada.TabIndex = 0
        Me.txt_Temporada.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(5, 54)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(90, 13)
        Me.Label4.TabIndex = 16
        Me.Label4.Text = "Nombre Oficial"
        '
        'txt_idCompeUnico
        '
        Me.txt_idCompeUnico.BackColor = System.Drawing.Color.SkyBlue
        Me.txt_idCompeUnico.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_idCompeUnico.ForeColor = System.Drawing.Color.Black
        Me.txt_idCompeUnico.Location = New System.Drawing.Point(479, 50)
        Me.txt_idCompeUnico.Name = "txt_idCompeUnico"
        Me.txt_idCompeUnico.Size = New System.Drawing.Size(68, 21)
        Me.txt_idCompeUnico.TabIndex = 13
        Me.txt_idCompeUnico.TabStop = False
        Me.txt_idCompeUnico.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GroupBoxSJ
        '
        Me.GroupBoxSJ.Controls.Add(Me.btnAyuda)
        Me.GroupBoxSJ.Controls.Add(Me.Label34)
        Me.GroupBoxSJ.Controls.Add(Me.cb_idTipoEstadio)
        Me.GroupBoxSJ.Controls.Add(Me.btnFases)
        Me.GroupBoxSJ.Controls.Add(Me.txt_NJornadas)
        Me.GroupBoxSJ.Controls.Add(Me.Label33)
        Me.GroupBoxSJ.Controls.Add(Me.chk_chkOndenOctavos)
        Me.GroupBoxSJ.Controls.Add(Me.ChkManual)
        Me.GroupBoxSJ.Controls.Add(Me.Label15)
        Me.GroupBoxSJ.Controls.Add(Me.cb_idTipoPrevia)
        Me.GroupBoxSJ.Controls.Add(Me.Label16)
        Me.GroupBoxSJ.Controls.Add(Me.cb_idTipoFicha)
        Me.GroupBoxSJ.Controls.Add(Me.Label14)
        Me.GroupBoxSJ.Controls.Add(Me.cb_idTipoClasificacion)
        Me.GroupBoxSJ.Controls.Add(Me.Label12)
        Me.GroupBoxSJ.Controls.Add(Me.cb_Division)
        Me.GroupBoxSJ.Controls.Add(Me.Label11)
        Me.GroupBoxSJ.Controls.Add(Me.cb_idTipoEquipo)
        Me.GroupBoxSJ.Controls.Add(Me.Label10)
        Me.GroupBoxSJ.Controls.Add(Me.cb_idTipoCompe)
        Me.GroupBoxSJ.ForeColor = System.Drawing.Color.Gray
        Me.GroupBoxSJ.Location = New System.Drawing.Point(346, 407)
        Me.GroupBoxSJ.Name = "GroupBoxSJ"
        Me.GroupBoxSJ.Size = New System.Drawing.Size(552, 137)
        Me.GroupBoxSJ.TabIndex = 7
        Me.GroupBoxSJ.TabStop = False
        '
        'btnAyuda
        '
        Me.btnAyuda.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAyuda.ForeColor = System.Drawing.Color.Black
        Me.btnAyuda.Location = New System.Drawing.Point(389, 87)
        Me.btnAyuda.Name = "btnAyuda"
        Me.btnAyuda.Size = New System.Drawing.Size(17, 19)
        Me.btnAyuda.TabIndex = 36
        Me.btnAyuda.Text = "?"
        Me.ToolTip1.SetToolTip(Me.btnAyuda, "ver documentación completa")
        Me.btnAyuda.UseVisualStyleBackColor = True
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.Location = New System.Drawing.Point(396, 12)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(96, 13)
        Me.Label34.TabIndex = 35
        Me.Label34.Text = "Tipo de Estadio"
        '
        'cb_idTipoEstadio
        '
        Me.cb_idTipoEstadio.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_idTipoEstadio.FormattingEnabled = True
        Me.cb_idTipoEstadio.Location = New System.Drawing.Point(395, 30)
        Me.cb_idTipoEstadio.Name = "cb_idTipoEstadio"
        Me.cb_idTipoEstadio.Size = New System.Drawing.Size(150, 21)
        Me.cb_idTipoEstadio.TabIndex = 34
        '
        'btnFases
        '
        Me.btnFases.BackColor = System.Drawing.SystemColors.Control
        Me.btnFases.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFases.Image = CType(resources.GetObject("btnFases.Image"), System.Drawing.Image)
        Me.btnFases.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnFases.Location = New System.Drawing.Point(205, 108)
        Me.btnFases.Name = "btnFases"
        Me.btnFases.Size = New System.Drawing.Size(68, 23)
        Me.btnFases.TabIndex = 9
        Me.btnFases.Text = "Fases"
        Me.btnFases.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnFases.UseVisualStyleBackColor = False
        Me.btnFases.Visible = False
        '
        'txt_NJornadas
        '
        Me.txt_NJornadas.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_NJornadas.Location = New System.Drawing.Point(151, 110)
        Me.txt_NJornadas.Name = "txt_NJornadas"
        Me.txt_NJornadas.Size = New System.Drawing.Size(37, 21)
        Me.txt_NJornadas.TabIndex = 8
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.Location = New System.Drawing.Point(10, 115)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(123, 13)
        Me.Label33.TabIndex = 33
        Me.Label33.Text = "Nº Jornadas / Fases"
        '
        'chk_chkOndenOctavos
        '
        Me.chk_chkOndenOctavos.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chk_chkOndenOctavos.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_chkOndenOctavos.ForeColor = System.Drawing.Color.Black
        Me.chk_chkOndenOctavos.Location = New System.Drawing.Point(412, 106)
        Me.chk_chkOndenOctavos.Name = "chk_chkOndenOctavos"
        Me.chk_chkOndenOctavos.Size = New System.Drawing.Size(136, 29)
        Me.chk_chkOndenOctavos.TabIndex = 6
        Me.chk_chkOndenOctavos.Text = "Orden prefijado en eliminatorias"
        Me.chk_chkOndenOctavos.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chk_chkOndenOctavos.UseVisualStyleBackColor = True
        '
        'ChkManual
        '
        Me.ChkManual.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ChkManual.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkManual.ForeColor = System.Drawing.Color.Black
        Me.ChkManual.Location = New System.Drawing.Point(388, 73)
        Me.ChkManual.Name = "ChkManual"
        Me.ChkManual.Size = New System.Drawing.Size(160, 28)
        Me.ChkManual.TabIndex = 7
        Me.ChkManual.Text = "Los puestos de la clasificación se editarán manualmente"
        Me.ChkManual.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ChkManual.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(148, 58)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(78, 13)
        Me.Label15.TabIndex = 30
        Me.Label15.Text = "Tipo Previas"
        '
        'cb_idTipoPrevia
        '
        Me.cb_idTipoPrevia.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_idTipoPrevia.FormattingEnabled = True
        Me.cb_idTipoPrevia.Location = New System.Drawing.Point(149, 76)
        Me.cb_idTipoPrevia.Name = "cb_idTipoPrevia"
        Me.cb_idTipoPrevia.Size = New System.Drawing.Size(103, 23)
        Me.cb_idTipoPrevia.TabIndex = 4
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(9, 58)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(73, 13)
        Me.Label16.TabIndex = 28
        Me.Label16.Text = "Tipo Fichas"
        '
        'cb_idTipoFicha
        '
        Me.cb_idTipoFicha.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_idTipoFicha.FormattingEnabled = True
        Me.cb_idTipoFicha.Location = New System.Drawing.Point(8, 76)
        Me.cb_idTipoFicha.Name = "cb_idTipoFicha"
        Me.cb_idTipoFicha.Size = New System.Drawing.Size(137, 23)
        Me.cb_idTipoFicha.TabIndex = 3
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(258, 58)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(108, 13)
        Me.Label14.TabIndex = 26
        Me.Label14.Text = "Tipo Clasificación"
        '
        'cb_idTipoClasificacion
        '
        Me.cb_idTipoClasificacion.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_idTipoClasificacion.FormattingEnabled = True
        Me.cb_idTipoClasificacion.Location = New System.Drawing.Point(257, 76)
        Me.cb_idTipoClasificacion.Name = "cb_idTipoClasificacion"
        Me.cb_idTipoClasificacion.Size = New System.Drawing.Size(130, 23)
        Me.cb_idTipoClasificacion.TabIndex = 5
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(258, 12)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(122, 13)
        Me.Label12.TabIndex = 24
        Me.Label12.Text = "División / Categoría"
        '
        'cb_Division
        '
        Me.cb_Division.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_Division.FormattingEnabled = True
        Me.cb_Division.Location = New System.Drawing.Point(257, 30)
        Me.cb_Division.Name = "cb_Division"
        Me.cb_Division.Size = New System.Drawing.Size(130, 23)
        Me.cb_Division.TabIndex = 2
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(147, 12)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(81, 13)
        Me.Label11.TabIndex = 22
        Me.Label11.Text = "Tipo Equipos"
        '
        'cb_idTipoEquipo
        '
        Me.cb_idTipoEquipo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_idTipoEquipo.FormattingEnabled = True
        Me.cb_idTipoEquipo.Location = New System.Drawing.Point(148, 30)
        Me.cb_idTipoEquipo.Name = "cb_idTipoEquipo"
        Me.cb_idTipoEquipo.Size = New System.Drawing.Size(103, 23)
        Me.cb_idTipoEquipo.TabIndex = 1
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(8, 12)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(89, 13)
        Me.Label10.TabIndex = 20
        Me.Label10.Text = "Sistema Juego"
        '
        'cb_idTipoCompe
        '
        Me.cb_idTipoCompe.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_idTipoCompe.FormattingEnabled = True
        Me.cb_idTipoCompe.Location = New System.Drawing.Point(7, 30)
        Me.cb_idTipoCompe.Name = "cb_idTipoCompe"
        Me.cb_idTipoCompe.Size = New System.Drawing.Size(137, 23)
        Me.cb_idTipoCompe.TabIndex = 0
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(7, 24)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(50, 13)
        Me.Label3.TabIndex = 14
        Me.Label3.Text = "Nombre"
        '
        'GroupBoxNOM
        '
        Me.GroupBoxNOM.Controls.Add(Me.Label4)
        Me.GroupBoxNOM.Controls.Add(Me.txt_nbCompeOficial)
        Me.GroupBoxNOM.Controls.Add(Me.Label3)
        Me.GroupBoxNOM.Controls.Add(Me.txt_idCompeUnico)
        Me.GroupBoxNOM.Controls.Add(Me.Label1)
        Me.GroupBoxNOM.Controls.Add(Me.txt_idCompe)
        Me.GroupBoxNOM.Controls.Add(Me.Label2)
        Me.GroupBoxNOM.Controls.Add(Me.txt_nbCompe)
        Me.GroupBoxNOM.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBoxNOM.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.GroupBoxNOM.Location = New System.Drawing.Point(346, 11)
        Me.GroupBoxNOM.Name = "GroupBoxNOM"
        Me.GroupBoxNOM.Size = New System.Drawing.Size(552, 80)
        Me.GroupBoxNOM.TabIndex = 3
        Me.GroupBoxNOM.TabStop = False
        Me.GroupBoxNOM.Text = "Competición"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(412, 54)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(56, 15)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "idUnico"
        '
        'txt_idCompe
        '
        Me.txt_idCompe.BackColor = System.Drawing.Color.SkyBlue
        Me.txt_idCompe.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_idCompe.ForeColor = System.Drawing.Color.Black
        Me.txt_idCompe.Location = New System.Drawing.Point(479, 19)
        Me.txt_idCompe.Name = "txt_idCompe"
        Me.txt_idCompe.Size = New System.Drawing.Size(68, 21)
        Me.txt_idCompe.TabIndex = 9
        Me.txt_idCompe.TabStop = False
        Me.txt_idCompe.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(412, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(64, 15)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "idCompe"
        '
        'txt_nbCompe
        '
        Me.txt_nbCompe.BackColor = System.Drawing.SystemColors.Window
        Me.txt_nbCompe.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_nbCompe.ForeColor = System.Drawing.Color.Black
        Me.txt_nbCompe.Location = New System.Drawing.Point(97, 19)
        Me.txt_nbCompe.MaxLength = 100
        Me.txt_nbCompe.Name = "txt_nbCompe"
        Me.txt_nbCompe.Size = New System.Drawing.Size(308, 21)
        Me.txt_nbCompe.TabIndex = 0
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label28)
        Me.GroupBox4.Controls.Add(Me.cb_idEstado)
        Me.GroupBox4.Controls.Add(Me.Label27)
        Me.GroupBox4.Controls.Add(Me.txt_FechaFin)
        Me.GroupBox4.Controls.Add(Me.Label6)
        Me.GroupBox4.Controls.Add(Me.txt_Temporada)
        Me.GroupBox4.Controls.Add(Me.Label13)
        Me.GroupBox4.Controls.Add(Me.txt_FechaInicio)
        Me.GroupBox4.Controls.Add(Me.Label8)
        Me.GroupBox4.Controls.Add(Me.cb_idCategoriaAgenda)
        Me.GroupBox4.Controls.Add(Me.Label7)
        Me.GroupBox4.Controls.Add(Me.cb_opcAgencia)
        Me.GroupBox4.Controls.Add(Me.Label5)
        Me.GroupBox4.Controls.Add(Me.cb_Pais)
        Me.GroupBox4.Controls.Add(Me.Label9)
        Me.GroupBox4.Controls.Add(Me.cb_chkNacional)
        Me.GroupBox4.ForeColor = System.Drawing.Color.Gray
        Me.GroupBox4.Location = New System.Drawing.Point(347, 250)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(552, 105)
        Me.GroupBox4.TabIndex = 5
        Me.GroupBox4.TabStop = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Gray
        Me.Label6.Location = New System.Drawing.Point(11, 12)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(70, 13)
        Me.Label6.TabIndex = 14
        Me.Label6.Text = "Temporada"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(222, 12)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(33, 13)
        Me.Label5.TabIndex = 20
        Me.Label5.Text = "País"
        '
        'cb_Pais
        '
        Me.cb_Pais.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_Pais.FormattingEnabled = True
        Me.cb_Pais.Location = New System.Drawing.Point(221, 30)
        Me.cb_Pais.Name = "cb_Pais"
        Me.cb_Pais.Size = New System.Drawing.Size(194, 23)
        Me.cb_Pais.TabIndex = 2
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(97, 12)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(57, 13)
        Me.Label9.TabIndex = 18
        Me.Label9.Text = "Nacional"
        '
        'cb_chkNacional
        '
        Me.cb_chkNacional.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_chkNacional.FormattingEnabled = True
        Me.cb_chkNacional.Location = New System.Drawing.Point(96, 30)
        Me.cb_chkNacional.Name = "cb_chkNacional"
        Me.cb_chkNacional.Size = New System.Drawing.Size(120, 23)
        Me.cb_chkNacional.TabIndex = 1
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label37)
        Me.GroupBox1.Controls.Add(Me.txt_idTemporada)
        Me.GroupBox1.Controls.Add(Me.Label36)
        Me.GroupBox1.Controls.Add(Me.cb_idCategoria)
        Me.GroupBox1.Controls.Add(Me.Label35)
        Me.GroupBox1.Controls.Add(Me.cb_idTemporada)
        Me.GroupBox1.Location = New System.Drawing.Point(347, 180)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(552, 72)
        Me.GroupBox1.TabIndex = 9
        Me.GroupBox1.TabStop = False
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.ForeColor = System.Drawing.Color.Gray
        Me.Label37.Location = New System.Drawing.Point(15, 54)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(306, 13)
        Me.Label37.TabIndex = 26
        Me.Label37.Text = "Indica con que plantilla de jugadores se juega esta competición"
        '
        'txt_idTemporada
        '
        Me.txt_idTemporada.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_idTemporada.Location = New System.Drawing.Point(221, 30)
        Me.txt_idTemporada.MaxLength = 6
        Me.txt_idTemporada.Name = "txt_idTemporada"
        Me.txt_idTemporada.ReadOnly = True
        Me.txt_idTemporada.Size = New System.Drawing.Size(123, 21)
        Me.txt_idTemporada.TabIndex = 25
        Me.txt_idTemporada.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.ForeColor = System.Drawing.Color.Gray
        Me.Label36.Location = New System.Drawing.Point(372, 11)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(69, 13)
        Me.Label36.TabIndex = 24
        Me.Label36.Text = "Castegoría"
        '
        'cb_idCategoria
        '
        Me.cb_idCategoria.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_idCategoria.FormattingEnabled = True
        Me.cb_idCategoria.Location = New System.Drawing.Point(366, 29)
        Me.cb_idCategoria.Name = "cb_idCategoria"
        Me.cb_idCategoria.Size = New System.Drawing.Size(178, 23)
        Me.cb_idCategoria.TabIndex = 23
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.ForeColor = System.Drawing.Color.Gray
        Me.Label35.Location = New System.Drawing.Point(16, 11)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(119, 13)
        Me.Label35.TabIndex = 22
        Me.Label35.Text = "Plantilla Temporada"
        '
        'cb_idTemporada
        '
        Me.cb_idTemporada.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_idTemporada.FormattingEnabled = True
        Me.cb_idTemporada.Location = New System.Drawing.Point(15, 29)
        Me.cb_idTemporada.Name = "cb_idTemporada"
        Me.cb_idTemporada.Size = New System.Drawing.Size(200, 23)
        Me.cb_idTemporada.TabIndex = 21
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.txt_idCompeGSM)
        Me.GroupBox3.Controls.Add(Me.txt_idSeasonGSM)
        Me.GroupBox3.Controls.Add(Me.Label39)
        Me.GroupBox3.Controls.Add(Me.Label40)
        Me.GroupBox3.Controls.Add(Me.Label41)
        Me.GroupBox3.ForeColor = System.Drawing.Color.Gray
        Me.GroupBox3.Location = New System.Drawing.Point(347, 138)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(336, 39)
        Me.GroupBox3.TabIndex = 10
        Me.GroupBox3.TabStop = False
        '
        'txt_idCompeGSM
        '
        Me.txt_idCompeGSM.BackColor = System.Drawing.Color.PaleTurquoise
        Me.txt_idCompeGSM.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_idCompeGSM.Location = New System.Drawing.Point(265, 11)
        Me.txt_idCompeGSM.Name = "txt_idCompeGSM"
        Me.txt_idCompeGSM.Size = New System.Drawing.Size(68, 21)
        Me.txt_idCompeGSM.TabIndex = 2
        Me.txt_idCompeGSM.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt_idSeasonGSM
        '
        Me.txt_idSeasonGSM.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_idSeasonGSM.Location = New System.Drawing.Point(109, 11)
        Me.txt_idSeasonGSM.MaxLength = 6
        Me.txt_idSeasonGSM.Name = "txt_idSeasonGSM"
        Me.txt_idSeasonGSM.Size = New System.Drawing.Size(60, 21)
        Me.txt_idSeasonGSM.TabIndex = 1
        Me.txt_idSeasonGSM.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.ForeColor = System.Drawing.Color.Gray
        Me.Label39.Location = New System.Drawing.Point(7, 14)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(94, 13)
        Me.Label39.TabIndex = 18
        Me.Label39.Text = "id Season GSM"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.ForeColor = System.Drawing.Color.Gray
        Me.Label40.Location = New System.Drawing.Point(4, 0)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(71, 13)
        Me.Label40.TabIndex = 14
        Me.Label40.Text = "Datos GSM"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.ForeColor = System.Drawing.Color.Gray
        Me.Label41.Location = New System.Drawing.Point(175, 14)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(85, 13)
        Me.Label41.TabIndex = 8
        Me.Label41.Text = "id GSM Único"
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.txt_idCompeSDAPI)
        Me.GroupBox11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox11.ForeColor = System.Drawing.SystemColors.GrayText
        Me.GroupBox11.Location = New System.Drawing.Point(686, 138)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(211, 41)
        Me.GroupBox11.TabIndex = 11
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "SDAPI id"
        '
        'txt_idCompeSDAPI
        '
        Me.txt_idCompeSDAPI.BackColor = System.Drawing.Color.PaleTurquoise
        Me.txt_idCompeSDAPI.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_idCompeSDAPI.Location = New System.Drawing.Point(6, 14)
        Me.txt_idCompeSDAPI.Name = "txt_idCompeSDAPI"
        Me.txt_idCompeSDAPI.Size = New System.Drawing.Size(199, 21)
        Me.txt_idCompeSDAPI.TabIndex = 3
        Me.txt_idCompeSDAPI.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'frmCompeticiones_MNTO
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(910, 718)
        Me.Controls.Add(Me.GroupBox11)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBoxDGV)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.GroupBox9)
        Me.Controls.Add(Me.GroupBox8)
        Me.Controls.Add(Me.GroupBox7)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBoxSJ)
        Me.Controls.Add(Me.GroupBoxNOM)
        Me.Controls.Add(Me.GroupBox4)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmCompeticiones_MNTO"
        Me.Text = "frmCompeticiones_MNTO"
        Me.GroupBoxDGV.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        CType(Me.dgvCompe, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBoxSJ.ResumeLayout(False)
        Me.GroupBoxSJ.PerformLayout()
        Me.GroupBoxNOM.ResumeLayout(False)
        Me.GroupBoxNOM.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
