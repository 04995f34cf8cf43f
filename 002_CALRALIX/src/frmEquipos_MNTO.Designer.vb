<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEquipos_MNTO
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEquipos_MNTO))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.btnEquipacion = New System.Windows.Forms.Button()
        Me.btnJugadores = New System.Windows.Forms.Button()
        Me.btnBuscar = New System.Windows.Forms.Button()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.btnModificar = New System.Windows.Forms.Button()
        Me.btnEliminar = New System.Windows.Forms.Button()
        Me.GroupBoxNOM = New System.Windows.Forms.GroupBox()
        Me.txt_idEquipoSDAPI = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txt_idEquipoGSM = New System.Windows.Forms.TextBox()
        Me.LabelID = New System.Windows.Forms.Label()
        Me.txt_Pais = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txt_abrEquipo = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.cb_Pais = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txt_nbEquipoOficial = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txt_idEquipoOpta = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txt_idEquipo = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txt_nbEquipo = New System.Windows.Forms.TextBox()
        Me.GroupBoxDGV = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.chkNoRefresh = New System.Windows.Forms.CheckBox()
        Me.txtTotal = New System.Windows.Forms.TextBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.dgvEqu = New System.Windows.Forms.DataGridView()
        Me.btnMaxi = New System.Windows.Forms.Button()
        Me.GroupBoxDep = New System.Windows.Forms.GroupBox()
        Me.cbTipoEquipo = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtBuscar = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cbCompe = New System.Windows.Forms.ComboBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txt_Fundacion = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txt_InternacionalRkg = New System.Windows.Forms.TextBox()
        Me.cb_idTipoEquipo = New System.Windows.Forms.ComboBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.cb_Grupo = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.cb_Division = New System.Windows.Forms.ComboBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.btnEstadio = New System.Windows.Forms.Button()
        Me.cb_Provincia = New System.Windows.Forms.ComboBox()
        Me.txt_idEstadio = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txt_Provincia = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txt_Localidad = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.cb_idEstadio = New System.Windows.Forms.ComboBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.btnPresidente = New System.Windows.Forms.Button()
        Me.txt_idPresidente = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.cb_idPresidente = New System.Windows.Forms.ComboBox()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.txt_PaginaWeb = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnEntrenador = New System.Windows.Forms.Button()
        Me.txt_idEntrenador = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cb_idEntrenador = New System.Windows.Forms.ComboBox()
        Me.dgvEnt = New System.Windows.Forms.DataGridView()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBoxNOM.SuspendLayout()
        Me.GroupBoxDGV.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.dgvEqu, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxDep.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.dgvEnt, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox9
        '
        Me.GroupBox9.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBox9.Controls.Add(Me.btnEquipacion)
        Me.GroupBox9.Controls.Add(Me.btnJugadores)
        Me.GroupBox9.Controls.Add(Me.btnBuscar)
        Me.GroupBox9.Controls.Add(Me.btnAceptar)
        Me.GroupBox9.Controls.Add(Me.btnCancelar)
        Me.GroupBox9.Controls.Add(Me.btnModificar)
        Me.GroupBox9.Controls.Add(Me.btnEliminar)
        Me.GroupBox9.Location = New System.Drawing.Point(7, 648)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(897, 44)
        Me.GroupBox9.TabIndex = 13
        Me.GroupBox9.TabStop = False
        '
        'btnEquipacion
        '
        Me.btnEquipacion.Enabled = False
        Me.btnEquipacion.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEquipacion.Image = CType(resources.GetObject("btnEquipacion.Image"), System.Drawing.Image)
        Me.btnEquipacion.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnEquipacion.Location = New System.Drawing.Point(378, 13)
        Me.btnEquipacion.Name = "btnEquipacion"
        Me.btnEquipacion.Size = New System.Drawing.Size(94, 25)
        Me.btnEquipacion.TabIndex = 51
        Me.btnEquipacion.Text = "Equipación"
        Me.btnEquipacion.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnEquipacion.UseVisualStyleBackColor = True
        '
        'btnJugadores
        '
        Me.btnJugadores.Enabled = False
        Me.btnJugadores.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnJugadores.Image = CType(resources.GetObject("btnJugadores.Image"), System.Drawing.Image)
        Me.btnJugadores.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnJugadores.Location = New System.Drawing.Point(516, 13)
        Me.btnJugadores.Name = "btnJugadores"
        Me.btnJugadores.Size = New System.Drawing.Size(109, 25)
        Me.btnJugadores.TabIndex = 50
        Me.btnJugadores.Text = "Jugadores"
        Me.btnJugadores.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnJugadores.UseVisualStyleBackColor = True
        '
        'btnBuscar
        '
        Me.btnBuscar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBuscar.Image = CType(resources.GetObject("btnBuscar.Image"), System.Drawing.Image)
        Me.btnBuscar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnBuscar.Location = New System.Drawing.Point(254, 13)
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
        Me.btnAceptar.Location = New System.Drawing.Point(801, 13)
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
        Me.btnCancelar.Location = New System.Drawing.Point(677, 13)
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
        Me.btnModificar.Location = New System.Drawing.Point(130, 13)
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
        'GroupBoxNOM
        '
        Me.GroupBoxNOM.Controls.Add(Me.txt_idEquipoSDAPI)
        Me.GroupBoxNOM.Controls.Add(Me.Label18)
        Me.GroupBoxNOM.Controls.Add(Me.txt_idEquipoGSM)
        Me.GroupBoxNOM.Controls.Add(Me.LabelID)
        Me.GroupBoxNOM.Controls.Add(Me.txt_Pais)
        Me.GroupBoxNOM.Controls.Add(Me.Label9)
        Me.GroupBoxNOM.Controls.Add(Me.txt_abrEquipo)
        Me.GroupBoxNOM.Controls.Add(Me.Label14)
        Me.GroupBoxNOM.Controls.Add(Me.cb_Pais)
        Me.GroupBoxNOM.Controls.Add(Me.Label4)
        Me.GroupBoxNOM.Controls.Add(Me.txt_nbEquipoOficial)
        Me.GroupBoxNOM.Controls.Add(Me.Label3)
        Me.GroupBoxNOM.Controls.Add(Me.txt_idEquipoOpta)
        Me.GroupBoxNOM.Controls.Add(Me.Label1)
        Me.GroupBoxNOM.Controls.Add(Me.txt_idEquipo)
        Me.GroupBoxNOM.Controls.Add(Me.Label2)
        Me.GroupBoxNOM.Controls.Add(Me.txt_nbEquipo)
        Me.GroupBoxNOM.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBoxNOM.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBoxNOM.Location = New System.Drawing.Point(377, 7)
        Me.GroupBoxNOM.Name = "GroupBoxNOM"
        Me.GroupBoxNOM.Size = New System.Drawing.Size(527, 131)
        Me.GroupBoxNOM.TabIndex = 1
        Me.GroupBoxNOM.TabStop = False
        Me.GroupBoxNOM.Text = "Equipo"
        '
        'txt_idEquipoSDAPI
        '
        Me.txt_idEquipoSDAPI.BackColor = System.Drawing.Color.PaleTurquoise
        Me.txt_idEquipoSDAPI.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_idEquipoSDAPI.Location = New System.Drawing.Point(270, 82)
        Me.txt_idEquipoSDAPI.Name = "txt_idEquipoSDAPI"
        Me.txt_idEquipoSDAPI.Size = New System.Drawing.Size(250, 21)
        Me.txt_idEquipoSDAPI.TabIndex = 40
        Me.txt_idEquipoSDAPI.TabStop = False
        Me.txt_idEquipoSDAPI.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Location = New System.Drawing.Point(205, 81)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(59, 15)
        Me.Label18.TabIndex = 39
        Me.Label18.Text = "idSDAPI"
        '
        'txt_idEquipoGSM
        '
        Me.txt_idEquipoGSM.BackColor = System.Drawing.Color.PowderBlue
        Me.txt_idEquipoGSM.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_idEquipoGSM.Location = New System.Drawing.Point(425, 107)
        Me.txt_idEquipoGSM.Name = "txt_idEquipoGSM"
        Me.txt_idEquipoGSM.Size = New System.Drawing.Size(96, 21)
        Me.txt_idEquipoGSM.TabIndex = 38
        Me.txt_idEquipoGSM.TabStop = False
        Me.txt_idEquipoGSM.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LabelID
        '
        Me.LabelID.AutoSize = True
        Me.LabelID.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelID.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelID.Location = New System.Drawing.Point(369, 108)
        Me.LabelID.Name = "LabelID"
        Me.LabelID.Size = New System.Drawing.Size(50, 15)
        Me.LabelID.TabIndex = 37
        Me.LabelID.Text = "idGSM"
        '
        'txt_Pais
        '
        Me.txt_Pais.BackColor = System.Drawing.SystemColors.Control
        Me.txt_Pais.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_Pais.Location = New System.Drawing.Point(307, 104)
        Me.txt_Pais.MaxLength = 3
        Me.txt_Pais.Name = "txt_Pais"
        Me.txt_Pais.ReadOnly = True
        Me.txt_Pais.Size = New System.Drawing.Size(50, 21)
        Me.txt_Pais.TabIndex = 34
        Me.txt_Pais.TabStop = False
        Me.txt_Pais.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Gray
        Me.Label9.Location = New System.Drawing.Point(9, 83)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(84, 13)
        Me.Label9.TabIndex = 18
        Me.Label9.Text = "Nombre Corto"
        '
        'txt_abrEquipo
        '
        Me.txt_abrEquipo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_abrEquipo.Location = New System.Drawing.Point(97, 80)
        Me.txt_abrEquipo.MaxLength = 3
        Me.txt_abrEquipo.Name = "txt_abrEquipo"
        Me.txt_abrEquipo.Size = New System.Drawing.Size(50, 21)
        Me.txt_abrEquipo.TabIndex = 2
        Me.txt_abrEquipo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Gray
        Me.Label14.Location = New System.Drawing.Point(9, 112)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(31, 13)
        Me.Label14.TabIndex = 32
        Me.Label14.Text = "Pais"
        '
        'cb_Pais
        '
        Me.cb_Pais.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_Pais.FormattingEnabled = True
        Me.cb_Pais.Location = New System.Drawing.Point(97, 105)
        Me.cb_Pais.Name = "cb_Pais"
        Me.cb_Pais.Size = New System.Drawing.Size(204, 23)
        Me.cb_Pais.TabIndex = 3
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Gray
        Me.Label4.Location = New System.Drawing.Point(8, 58)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(90, 13)
        Me.Label4.TabIndex = 16
        Me.Label4.Text = "Nombre Oficial"
        '
        'txt_nbEquipoOficial
        '
        Me.txt_nbEquipoOficial.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_nbEquipoOficial.Location = New System.Drawing.Point(97, 55)
        Me.txt_nbEquipoOficial.MaxLength = 100
        Me.txt_nbEquipoOficial.Name = "txt_nbEquipoOficial"
        Me.txt_nbEquipoOficial.Size = New System.Drawing.Size(322, 21)
        Me.txt_nbEquipoOficial.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Gray
        Me.Label3.Location = New System.Drawing.Point(8, 31)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(50, 13)
        Me.Label3.TabIndex = 14
        Me.Label3.Text = "Nombre"
        '
        'txt_idEquipoOpta
        '
        Me.txt_idEquipoOpta.BackColor = System.Drawing.Color.PaleTurquoise
        Me.txt_idEquipoOpta.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_idEquipoOpta.Location = New System.Drawing.Point(425, 59)
        Me.txt_idEquipoOpta.Name = "txt_idEquipoOpta"
        Me.txt_idEquipoOpta.Size = New System.Drawing.Size(96, 21)
        Me.txt_idEquipoOpta.TabIndex = 13
        Me.txt_idEquipoOpta.TabStop = False
        Me.txt_idEquipoOpta.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(453, 44)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(49, 15)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "idOpta"
        '
        'txt_idEquipo
        '
        Me.txt_idEquipo.BackColor = System.Drawing.Color.SkyBlue
        Me.txt_idEquipo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_idEquipo.Location = New System.Drawing.Point(425, 24)
        Me.txt_idEquipo.Name = "txt_idEquipo"
        Me.txt_idEquipo.Size = New System.Drawing.Size(96, 21)
        Me.txt_idEquipo.TabIndex = 9
        Me.txt_idEquipo.TabStop = False
        Me.txt_idEquipo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(449, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(64, 15)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "idEquipo"
        '
        'txt_nbEquipo
        '
        Me.txt_nbEquipo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_nbEquipo.Location = New System.Drawing.Point(97, 28)
        Me.txt_nbEquipo.MaxLength = 100
        Me.txt_nbEquipo.Name = "txt_nbEquipo"
        Me.txt_nbEquipo.Size = New System.Drawing.Size(322, 22)
        Me.txt_nbEquipo.TabIndex = 0
        '
        'GroupBoxDGV
        '
        Me.GroupBoxDGV.Controls.Add(Me.GroupBox2)
        Me.GroupBoxDGV.Controls.Add(Me.dgvEqu)
        Me.GroupBoxDGV.Controls.Add(Me.btnMaxi)
        Me.GroupBoxDGV.Controls.Add(Me.GroupBoxDep)
        Me.GroupBoxDGV.Location = New System.Drawing.Point(7, 7)
        Me.GroupBoxDGV.Name = "GroupBoxDGV"
        Me.GroupBoxDGV.Size = New System.Drawing.Size(360, 642)
        Me.GroupBoxDGV.TabIndex = 0
        Me.GroupBoxDGV.TabStop = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.chkNoRefresh)
        Me.GroupBox2.Controls.Add(Me.txtTotal)
        Me.GroupBox2.Controls.Add(Me.Label38)
        Me.GroupBox2.Location = New System.Drawing.Point(3, 91)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(347, 37)
        Me.GroupBox2.TabIndex = 60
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
        'txtTotal
        '
        Me.txtTotal.Location = New System.Drawing.Point(292, 11)
        Me.txtTotal.Name = "txtTotal"
        Me.txtTotal.Size = New System.Drawing.Size(49, 20)
        Me.txtTotal.TabIndex = 53
        Me.txtTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.Location = New System.Drawing.Point(259, 14)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(31, 13)
        Me.Label38.TabIndex = 52
        Me.Label38.Text = "Total"
        '
        'dgvEqu
        '
        Me.dgvEqu.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvEqu.Location = New System.Drawing.Point(5, 134)
        Me.dgvEqu.Name = "dgvEqu"
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgvEqu.RowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvEqu.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvEqu.Size = New System.Drawing.Size(350, 499)
        Me.dgvEqu.TabIndex = 21
        Me.dgvEqu.TabStop = False
        '
        'btnMaxi
        '
        Me.btnMaxi.Image = CType(resources.GetObject("btnMaxi.Image"), System.Drawing.Image)
        Me.btnMaxi.Location = New System.Drawing.Point(326, 63)
        Me.btnMaxi.Name = "btnMaxi"
        Me.btnMaxi.Size = New System.Drawing.Size(27, 27)
        Me.btnMaxi.TabIndex = 17
        Me.btnMaxi.TabStop = False
        Me.btnMaxi.UseVisualStyleBackColor = True
        '
        'GroupBoxDep
        '
        Me.GroupBoxDep.Controls.Add(Me.cbTipoEquipo)
        Me.GroupBoxDep.Controls.Add(Me.Label8)
        Me.GroupBoxDep.Controls.Add(Me.txtBuscar)
        Me.GroupBoxDep.Controls.Add(Me.Label7)
        Me.GroupBoxDep.Controls.Add(Me.Label5)
        Me.GroupBoxDep.Controls.Add(Me.cbCompe)
        Me.GroupBoxDep.Location = New System.Drawing.Point(5, 9)
        Me.GroupBoxDep.Name = "GroupBoxDep"
        Me.GroupBoxDep.Size = New System.Drawing.Size(318, 84)
        Me.GroupBoxDep.TabIndex = 20
        Me.GroupBoxDep.TabStop = False
        '
        'cbTipoEquipo
        '
        Me.cbTipoEquipo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbTipoEquipo.FormattingEnabled = True
        Me.cbTipoEquipo.Location = New System.Drawing.Point(80, 9)
        Me.cbTipoEquipo.Name = "cbTipoEquipo"
        Me.cbTipoEquipo.Size = New System.Drawing.Size(235, 23)
        Me.cbTipoEquipo.TabIndex = 19
        Me.cbTipoEquipo.TabStop = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(4, 16)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(75, 13)
        Me.Label8.TabIndex = 18
        Me.Label8.Text = "Tipo Equipo"
        '
        'txtBuscar
        '
        Me.txtBuscar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBuscar.Location = New System.Drawing.Point(80, 59)
        Me.txtBuscar.Name = "txtBuscar"
        Me.txtBuscar.Size = New System.Drawing.Size(235, 21)
        Me.txtBuscar.TabIndex = 0
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(4, 41)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(76, 13)
        Me.Label7.TabIndex = 17
        Me.Label7.Text = "Competición"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(4, 64)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(46, 13)
        Me.Label5.TabIndex = 15
        Me.Label5.Text = "Buscar"
        '
        'cbCompe
        '
        Me.cbCompe.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbCompe.FormattingEnabled = True
        Me.cbCompe.Location = New System.Drawing.Point(80, 34)
        Me.cbCompe.Name = "cbCompe"
        Me.cbCompe.Size = New System.Drawing.Size(235, 23)
        Me.cbCompe.TabIndex = 7
        Me.cbCompe.TabStop = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label20)
        Me.GroupBox3.Controls.Add(Me.txt_Fundacion)
        Me.GroupBox3.Controls.Add(Me.Label19)
        Me.GroupBox3.Controls.Add(Me.txt_InternacionalRkg)
        Me.GroupBox3.Controls.Add(Me.cb_idTipoEquipo)
        Me.GroupBox3.Controls.Add(Me.Label17)
        Me.GroupBox3.Controls.Add(Me.Label16)
        Me.GroupBox3.Controls.Add(Me.cb_Grupo)
        Me.GroupBox3.Controls.Add(Me.Label12)
        Me.GroupBox3.Controls.Add(Me.cb_Division)
        Me.GroupBox3.ForeColor = System.Drawing.Color.Gray
        Me.GroupBox3.Location = New System.Drawing.Point(377, 138)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(527, 70)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(333, 45)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(110, 13)
        Me.Label20.TabIndex = 34
        Me.Label20.Text = "Año de Fundación"
        '
        'txt_Fundacion
        '
        Me.txt_Fundacion.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_Fundacion.Location = New System.Drawing.Point(452, 45)
        Me.txt_Fundacion.MaxLength = 4
        Me.txt_Fundacion.Name = "txt_Fundacion"
        Me.txt_Fundacion.Size = New System.Drawing.Size(50, 21)
        Me.txt_Fundacion.TabIndex = 8
        Me.txt_Fundacion.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(311, 19)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(132, 13)
        Me.Label19.TabIndex = 32
        Me.Label19.Text = "Ranking Internacional"
        '
        'txt_InternacionalRkg
        '
        Me.txt_InternacionalRkg.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_InternacionalRkg.Location = New System.Drawing.Point(452, 19)
        Me.txt_InternacionalRkg.MaxLength = 3
        Me.txt_InternacionalRkg.Name = "txt_InternacionalRkg"
        Me.txt_InternacionalRkg.Size = New System.Drawing.Size(50, 21)
        Me.txt_InternacionalRkg.TabIndex = 2
        Me.txt_InternacionalRkg.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cb_idTipoEquipo
        '
        Me.cb_idTipoEquipo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_idTipoEquipo.FormattingEnabled = True
        Me.cb_idTipoEquipo.Location = New System.Drawing.Point(386, 49)
        Me.cb_idTipoEquipo.Name = "cb_idTipoEquipo"
        Me.cb_idTipoEquipo.Size = New System.Drawing.Size(130, 23)
        Me.cb_idTipoEquipo.TabIndex = 30
        Me.cb_idTipoEquipo.Visible = False
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(305, 59)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(75, 13)
        Me.Label17.TabIndex = 29
        Me.Label17.Text = "Tipo Equipo"
        Me.Label17.Visible = False
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(6, 45)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(131, 13)
        Me.Label16.TabIndex = 28
        Me.Label16.Text = "Grupo ( NBA, MLB, ..)"
        '
        'cb_Grupo
        '
        Me.cb_Grupo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_Grupo.FormattingEnabled = True
        Me.cb_Grupo.ItemHeight = 15
        Me.cb_Grupo.Location = New System.Drawing.Point(149, 40)
        Me.cb_Grupo.Name = "cb_Grupo"
        Me.cb_Grupo.Size = New System.Drawing.Size(178, 23)
        Me.cb_Grupo.TabIndex = 1
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(6, 19)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(122, 13)
        Me.Label12.TabIndex = 26
        Me.Label12.Text = "División / Categoría"
        '
        'cb_Division
        '
        Me.cb_Division.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_Division.FormattingEnabled = True
        Me.cb_Division.Location = New System.Drawing.Point(149, 14)
        Me.cb_Division.Name = "cb_Division"
        Me.cb_Division.Size = New System.Drawing.Size(130, 23)
        Me.cb_Division.TabIndex = 0
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.btnEstadio)
        Me.GroupBox4.Controls.Add(Me.cb_Provincia)
        Me.GroupBox4.Controls.Add(Me.txt_idEstadio)
        Me.GroupBox4.Controls.Add(Me.Label13)
        Me.GroupBox4.Controls.Add(Me.txt_Provincia)
        Me.GroupBox4.Controls.Add(Me.Label11)
        Me.GroupBox4.Controls.Add(Me.txt_Localidad)
        Me.GroupBox4.Controls.Add(Me.Label10)
        Me.GroupBox4.Controls.Add(Me.cb_idEstadio)
        Me.GroupBox4.ForeColor = System.Drawing.Color.Gray
        Me.GroupBox4.Location = New System.Drawing.Point(377, 209)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(524, 91)
        Me.GroupBox4.TabIndex = 3
        Me.GroupBox4.TabStop = False
        '
        'btnEstadio
        '
        Me.btnEstadio.Enabled = False
        Me.btnEstadio.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEstadio.Image = CType(resources.GetObject("btnEstadio.Image"), System.Drawing.Image)
        Me.btnEstadio.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnEstadio.Location = New System.Drawing.Point(445, 14)
        Me.btnEstadio.Name = "btnEstadio"
        Me.btnEstadio.Size = New System.Drawing.Size(70, 20)
        Me.btnEstadio.TabIndex = 48
        Me.btnEstadio.TabStop = False
        Me.btnEstadio.Text = "Añadir"
        Me.btnEstadio.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnEstadio.UseVisualStyleBackColor = True
        '
        'cb_Provincia
        '
        Me.cb_Provincia.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_Provincia.FormattingEnabled = True
        Me.cb_Provincia.Location = New System.Drawing.Point(350, 63)
        Me.cb_Provincia.Name = "cb_Provincia"
        Me.cb_Provincia.Size = New System.Drawing.Size(95, 23)
        Me.cb_Provincia.TabIndex = 12
        Me.cb_Provincia.Visible = False
        '
        'txt_idEstadio
        '
        Me.txt_idEstadio.BackColor = System.Drawing.SystemColors.Control
        Me.txt_idEstadio.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_idEstadio.Location = New System.Drawing.Point(346, 11)
        Me.txt_idEstadio.MaxLength = 10
        Me.txt_idEstadio.Name = "txt_idEstadio"
        Me.txt_idEstadio.ReadOnly = True
        Me.txt_idEstadio.Size = New System.Drawing.Size(50, 21)
        Me.txt_idEstadio.TabIndex = 33
        Me.txt_idEstadio.TabStop = False
        Me.txt_idEstadio.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(8, 68)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(60, 13)
        Me.Label13.TabIndex = 30
        Me.Label13.Text = "Provincia"
        '
        'txt_Provincia
        '
        Me.txt_Provincia.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_Provincia.Location = New System.Drawing.Point(74, 63)
        Me.txt_Provincia.MaxLength = 100
        Me.txt_Provincia.Name = "txt_Provincia"
        Me.txt_Provincia.Size = New System.Drawing.Size(270, 21)
        Me.txt_Provincia.TabIndex = 2
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(8, 43)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(62, 13)
        Me.Label11.TabIndex = 28
        Me.Label11.Text = "Localidad"
        '
        'txt_Localidad
        '
        Me.txt_Localidad.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_Localidad.Location = New System.Drawing.Point(74, 38)
        Me.txt_Localidad.MaxLength = 100
        Me.txt_Localidad.Name = "txt_Localidad"
        Me.txt_Localidad.Size = New System.Drawing.Size(270, 21)
        Me.txt_Localidad.TabIndex = 1
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(8, 19)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(49, 13)
        Me.Label10.TabIndex = 26
        Me.Label10.Text = "Estadio"
        '
        'cb_idEstadio
        '
        Me.cb_idEstadio.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_idEstadio.FormattingEnabled = True
        Me.cb_idEstadio.Location = New System.Drawing.Point(74, 11)
        Me.cb_idEstadio.Name = "cb_idEstadio"
        Me.cb_idEstadio.Size = New System.Drawing.Size(269, 23)
        Me.cb_idEstadio.TabIndex = 0
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.btnPresidente)
        Me.GroupBox5.Controls.Add(Me.txt_idPresidente)
        Me.GroupBox5.Controls.Add(Me.Label15)
        Me.GroupBox5.Controls.Add(Me.cb_idPresidente)
        Me.GroupBox5.ForeColor = System.Drawing.Color.Gray
        Me.GroupBox5.Location = New System.Drawing.Point(377, 302)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(524, 38)
        Me.GroupBox5.TabIndex = 4
        Me.GroupBox5.TabStop = False
        '
        'btnPresidente
        '
        Me.btnPresidente.Enabled = False
        Me.btnPresidente.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPresidente.Image = CType(resources.GetObject("btnPresidente.Image"), System.Drawing.Image)
        Me.btnPresidente.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPresidente.Location = New System.Drawing.Point(445, 14)
        Me.btnPresidente.Name = "btnPresidente"
        Me.btnPresidente.Size = New System.Drawing.Size(70, 20)
        Me.btnPresidente.TabIndex = 48
        Me.btnPresidente.TabStop = False
        Me.btnPresidente.Text = "Añadir"
        Me.btnPresidente.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnPresidente.UseVisualStyleBackColor = True
        '
        'txt_idPresidente
        '
        Me.txt_idPresidente.BackColor = System.Drawing.SystemColors.Control
        Me.txt_idPresidente.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_idPresidente.Location = New System.Drawing.Point(346, 11)
        Me.txt_idPresidente.MaxLength = 10
        Me.txt_idPresidente.Name = "txt_idPresidente"
        Me.txt_idPresidente.ReadOnly = True
        Me.txt_idPresidente.Size = New System.Drawing.Size(50, 21)
        Me.txt_idPresidente.TabIndex = 34
        Me.txt_idPresidente.TabStop = False
        Me.txt_idPresidente.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(6, 16)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(67, 13)
        Me.Label15.TabIndex = 32
        Me.Label15.Text = "Presidente"
        '
        'cb_idPresidente
        '
        Me.cb_idPresidente.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_idPresidente.FormattingEnabled = True
        Me.cb_idPresidente.Location = New System.Drawing.Point(74, 11)
        Me.cb_idPresidente.Name = "cb_idPresidente"
        Me.cb_idPresidente.Size = New System.Drawing.Size(268, 23)
        Me.cb_idPresidente.TabIndex = 0
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.Label29)
        Me.GroupBox8.Controls.Add(Me.txt_PaginaWeb)
        Me.GroupBox8.ForeColor = System.Drawing.Color.Gray
        Me.GroupBox8.Location = New System.Drawing.Point(377, 577)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(524, 72)
        Me.GroupBox8.TabIndex = 6
        Me.GroupBox8.TabStop = False
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(8, 11)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(85, 13)
        Me.Label29.TabIndex = 14
        Me.Label29.Text = "Web consulta"
        '
        'txt_PaginaWeb
        '
        Me.txt_PaginaWeb.Location = New System.Drawing.Point(9, 26)
        Me.txt_PaginaWeb.MaxLength = 255
        Me.txt_PaginaWeb.Multiline = True
        Me.txt_PaginaWeb.Name = "txt_PaginaWeb"
        Me.txt_PaginaWeb.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txt_PaginaWeb.Size = New System.Drawing.Size(512, 38)
        Me.txt_PaginaWeb.TabIndex = 0
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnEntrenador)
        Me.GroupBox1.Controls.Add(Me.txt_idEntrenador)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.cb_idEntrenador)
        Me.GroupBox1.Controls.Add(Me.dgvEnt)
        Me.GroupBox1.ForeColor = System.Drawing.Color.Gray
        Me.GroupBox1.Location = New System.Drawing.Point(377, 338)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(524, 237)
        Me.GroupBox1.TabIndex = 5
        Me.GroupBox1.TabStop = False
        '
        'btnEntrenador
        '
        Me.btnEntrenador.Enabled = False
        Me.btnEntrenador.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEntrenador.Image = CType(resources.GetObject("btnEntrenador.Image"), System.Drawing.Image)
        Me.btnEntrenador.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnEntrenador.Location = New System.Drawing.Point(445, 14)
        Me.btnEntrenador.Name = "btnEntrenador"
        Me.btnEntrenador.Size = New System.Drawing.Size(70, 20)
        Me.btnEntrenador.TabIndex = 52
        Me.btnEntrenador.TabStop = False
        Me.btnEntrenador.Text = "Añadir"
        Me.btnEntrenador.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnEntrenador.UseVisualStyleBackColor = True
        '
        'txt_idEntrenador
        '
        Me.txt_idEntrenador.BackColor = System.Drawing.SystemColors.Control
        Me.txt_idEntrenador.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_idEntrenador.Location = New System.Drawing.Point(347, 11)
        Me.txt_idEntrenador.MaxLength = 10
        Me.txt_idEntrenador.Name = "txt_idEntrenador"
        Me.txt_idEntrenador.ReadOnly = True
        Me.txt_idEntrenador.Size = New System.Drawing.Size(50, 21)
        Me.txt_idEntrenador.TabIndex = 51
        Me.txt_idEntrenador.TabStop = False
        Me.txt_idEntrenador.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(6, 16)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(69, 13)
        Me.Label6.TabIndex = 50
        Me.Label6.Text = "Entrenador"
        '
        'cb_idEntrenador
        '
        Me.cb_idEntrenador.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_idEntrenador.FormattingEnabled = True
        Me.cb_idEntrenador.Location = New System.Drawing.Point(74, 11)
        Me.cb_idEntrenador.Name = "cb_idEntrenador"
        Me.cb_idEntrenador.Size = New System.Drawing.Size(268, 23)
        Me.cb_idEntrenador.TabIndex = 49
        '
        'dgvEnt
        '
        Me.dgvEnt.BackgroundColor = System.Drawing.SystemColors.Control
        Me.dgvEnt.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvEnt.Enabled = False
        Me.dgvEnt.Location = New System.Drawing.Point(8, 57)
        Me.dgvEnt.Name = "dgvEnt"
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.Black
        Me.dgvEnt.RowsDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvEnt.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvEnt.Size = New System.Drawing.Size(505, 174)
        Me.dgvEnt.TabIndex = 34
        '
        'frmEquipos_MNTO
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(910, 694)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox8)
        Me.Controls.Add(Me.GroupBoxDGV)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox9)
        Me.Controls.Add(Me.GroupBoxNOM)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmEquipos_MNTO"
        Me.ShowInTaskbar = False
        Me.Text = "frmEquipos_MNTO"
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBoxNOM.ResumeLayout(False)
        Me.GroupBoxNOM.PerformLayout()
        Me.GroupBoxDGV.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.dgvEqu, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxDep.ResumeLayout(False)
        Me.GroupBoxDep.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.dgvEnt, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents btnModificar As System.Windows.Forms.Button
    Friend WithEvents btnEliminar As System.Windows.Forms.Button
    Friend WithEvents GroupBoxNOM As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txt_nbEquipoOficial As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txt_idEquipoOpta As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txt_idEquipo As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txt_nbEquipo As System.Windows.Forms.TextBox
    Friend WithEvents GroupBoxDGV As System.Windows.Forms.GroupBox
    Friend WithEvents txtBuscar As System.Windows.Forms.TextBox
    Friend WithEvents cbCompe As System.Windows.Forms.ComboBox
    Friend WithEvents cbTipoEquipo As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents cb_Division As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txt_abrEquipo As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents cb_Pais As System.Windows.Forms.ComboBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txt_Provincia As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txt_Localidad As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents cb_idEstadio As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents cb_idPresidente As System.Windows.Forms.ComboBox
    Friend WithEvents btnMaxi As System.Windows.Forms.Button
    Friend WithEvents txt_Pais As System.Windows.Forms.TextBox
    Friend WithEvents txt_idEstadio As System.Windows.Forms.TextBox
    Friend WithEvents txt_idPresidente As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents cb_Grupo As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents txt_PaginaWeb As System.Windows.Forms.TextBox
    Friend WithEvents cb_idTipoEquipo As System.Windows.Forms.ComboBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txt_InternacionalRkg As System.Windows.Forms.TextBox
    Friend WithEvents GroupBoxDep As System.Windows.Forms.GroupBox
    Friend WithEvents btnBuscar As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents dgvEnt As System.Windows.Forms.DataGridView
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents txt_Fundacion As System.Windows.Forms.TextBox
    Friend WithEvents dgvEqu As System.Windows.Forms.DataGridView
    Friend WithEvents cb_Provincia As System.Windows.Forms.ComboBox
    Friend WithEvents btnEstadio As System.Windows.Forms.Button
    Friend WithEvents btnPresidente As System.Windows.Forms.Button
    Friend WithEvents btnJugadores As System.Windows.Forms.Button
    Friend WithEvents btnEquipacion As System.Windows.Forms.Button
    Friend WithEvents btnEntrenador As System.Windows.Forms.Button
    Friend WithEvents txt_idEntrenador As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cb_idEntrenador As System.Windows.Forms.ComboBox
    Friend WithEvents txt_idEquipoGSM As System.Windows.Forms.TextBox
    Friend WithEvents LabelID As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents chkNoRefresh As System.Windows.Forms.CheckBox
    Friend WithEvents txtTotal As System.Windows.Forms.TextBox
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents txt_idEquipoSDAPI As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
End Class
