<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCompeticiones_HIS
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCompeticiones_HIS))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.GroupBoxMOD = New System.Windows.Forms.GroupBox()
        Me.btnEliminarCOM = New System.Windows.Forms.Button()
        Me.btnModificarCOM = New System.Windows.Forms.Button()
        Me.txt_id = New System.Windows.Forms.TextBox()
        Me.txt_idCompe = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txt_Temporada = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txt_idUnico = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txt_nbCompe = New System.Windows.Forms.TextBox()
        Me.dgvHis = New System.Windows.Forms.DataGridView()
        Me.GroupBoxCOM = New System.Windows.Forms.GroupBox()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.txtBuscar = New System.Windows.Forms.TextBox()
        Me.dgvMnto = New System.Windows.Forms.DataGridView()
        Me.GroupBoxNOM = New System.Windows.Forms.GroupBox()
        Me.txt_idCompeGSMUnico = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txt_idCompeUnicoAUX = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txt_idCompeUnico = New System.Windows.Forms.TextBox()
        Me.cb_idTipoEquipo = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txt_nbCompeUnico = New System.Windows.Forms.TextBox()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.btnModificar = New System.Windows.Forms.Button()
        Me.btnEliminar = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnBuscar = New System.Windows.Forms.Button()
        Me.txt_buscar_idCompe = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txt_buscar_nbCompe = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.btnAceptarCOM = New System.Windows.Forms.Button()
        Me.btnCancelarCOM = New System.Windows.Forms.Button()
        Me.btnRefresh = New System.Windows.Forms.Button()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBoxMOD.SuspendLayout()
        CType(Me.dgvHis, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxCOM.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        CType(Me.dgvMnto, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxNOM.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.GroupBoxMOD)
        Me.GroupBox2.Controls.Add(Me.dgvHis)
        Me.GroupBox2.Location = New System.Drawing.Point(353, 90)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(551, 563)
        Me.GroupBox2.TabIndex = 3
        Me.GroupBox2.TabStop = False
        '
        'GroupBoxMOD
        '
        Me.GroupBoxMOD.Controls.Add(Me.btnCancelarCOM)
        Me.GroupBoxMOD.Controls.Add(Me.btnAceptarCOM)
        Me.GroupBoxMOD.Controls.Add(Me.btnEliminarCOM)
        Me.GroupBoxMOD.Controls.Add(Me.btnModificarCOM)
        Me.GroupBoxMOD.Controls.Add(Me.txt_id)
        Me.GroupBoxMOD.Controls.Add(Me.txt_idCompe)
        Me.GroupBoxMOD.Controls.Add(Me.Label8)
        Me.GroupBoxMOD.Controls.Add(Me.txt_Temporada)
        Me.GroupBoxMOD.Controls.Add(Me.Label7)
        Me.GroupBoxMOD.Controls.Add(Me.Label5)
        Me.GroupBoxMOD.Controls.Add(Me.txt_idUnico)
        Me.GroupBoxMOD.Controls.Add(Me.Label6)
        Me.GroupBoxMOD.Controls.Add(Me.txt_nbCompe)
        Me.GroupBoxMOD.Location = New System.Drawing.Point(7, 425)
        Me.GroupBoxMOD.Name = "GroupBoxMOD"
        Me.GroupBoxMOD.Size = New System.Drawing.Size(539, 129)
        Me.GroupBoxMOD.TabIndex = 47
        Me.GroupBoxMOD.TabStop = False
        '
        'btnEliminarCOM
        '
        Me.btnEliminarCOM.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnEliminarCOM.Enabled = False
        Me.btnEliminarCOM.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEliminarCOM.ForeColor = System.Drawing.Color.Gray
        Me.btnEliminarCOM.Image = CType(resources.GetObject("btnEliminarCOM.Image"), System.Drawing.Image)
        Me.btnEliminarCOM.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnEliminarCOM.Location = New System.Drawing.Point(11, 64)
        Me.btnEliminarCOM.Name = "btnEliminarCOM"
        Me.btnEliminarCOM.Size = New System.Drawing.Size(80, 25)
        Me.btnEliminarCOM.TabIndex = 47
        Me.btnEliminarCOM.Text = "Eliminar"
        Me.btnEliminarCOM.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnEliminarCOM.UseVisualStyleBackColor = True
        '
        'btnModificarCOM
        '
        Me.btnModificarCOM.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnModificarCOM.Enabled = False
        Me.btnModificarCOM.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnModificarCOM.ForeColor = System.Drawing.Color.Gray
        Me.btnModificarCOM.Image = CType(resources.GetObject("btnModificarCOM.Image"), System.Drawing.Image)
        Me.btnModificarCOM.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnModificarCOM.Location = New System.Drawing.Point(154, 64)
        Me.btnModificarCOM.Name = "btnModificarCOM"
        Me.btnModificarCOM.Size = New System.Drawing.Size(80, 25)
        Me.btnModificarCOM.TabIndex = 46
        Me.btnModificarCOM.Text = "Modificar"
        Me.btnModificarCOM.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnModificarCOM.UseVisualStyleBackColor = True
        '
        'txt_id
        '
        Me.txt_id.BackColor = System.Drawing.SystemColors.Window
        Me.txt_id.Enabled = False
        Me.txt_id.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_id.ForeColor = System.Drawing.Color.Black
        Me.txt_id.Location = New System.Drawing.Point(245, 13)
        Me.txt_id.Name = "txt_id"
        Me.txt_id.Size = New System.Drawing.Size(68, 21)
        Me.txt_id.TabIndex = 24
        Me.txt_id.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt_idCompe
        '
        Me.txt_idCompe.BackColor = System.Drawing.SystemColors.Window
        Me.txt_idCompe.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_idCompe.ForeColor = System.Drawing.Color.Black
        Me.txt_idCompe.Location = New System.Drawing.Point(318, 37)
        Me.txt_idCompe.Name = "txt_idCompe"
        Me.txt_idCompe.Size = New System.Drawing.Size(68, 21)
        Me.txt_idCompe.TabIndex = 22
        Me.txt_idCompe.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Gray
        Me.Label8.Location = New System.Drawing.Point(313, 19)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(64, 15)
        Me.Label8.TabIndex = 21
        Me.Label8.Text = "idCompe"
        '
        'txt_Temporada
        '
        Me.txt_Temporada.BackColor = System.Drawing.SystemColors.Window
        Me.txt_Temporada.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_Temporada.ForeColor = System.Drawing.Color.Black
        Me.txt_Temporada.Location = New System.Drawing.Point(391, 37)
        Me.txt_Temporada.Name = "txt_Temporada"
        Me.txt_Temporada.Size = New System.Drawing.Size(68, 21)
        Me.txt_Temporada.TabIndex = 20
        Me.txt_Temporada.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Gray
        Me.Label7.Location = New System.Drawing.Point(381, 19)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(80, 15)
        Me.Label7.TabIndex = 19
        Me.Label7.Text = "Temporada"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Gray
        Me.Label5.Location = New System.Drawing.Point(8, 21)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(50, 13)
        Me.Label5.TabIndex = 18
        Me.Label5.Text = "Nombre"
        '
        'txt_idUnico
        '
        Me.txt_idUnico.BackColor = System.Drawing.SystemColors.Window
        Me.txt_idUnico.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_idUnico.ForeColor = System.Drawing.Color.Black
        Me.txt_idUnico.Location = New System.Drawing.Point(464, 37)
        Me.txt_idUnico.Name = "txt_idUnico"
        Me.txt_idUnico.Size = New System.Drawing.Size(68, 21)
        Me.txt_idUnico.TabIndex = 17
        Me.txt_idUnico.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Gray
        Me.Label6.Location = New System.Drawing.Point(470, 19)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(56, 15)
        Me.Label6.TabIndex = 16
        Me.Label6.Text = "idUnico"
        '
        'txt_nbCompe
        '
        Me.txt_nbCompe.BackColor = System.Drawing.SystemColors.Window
        Me.txt_nbCompe.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_nbCompe.ForeColor = System.Drawing.Color.Black
        Me.txt_nbCompe.Location = New System.Drawing.Point(11, 37)
        Me.txt_nbCompe.MaxLength = 100
        Me.txt_nbCompe.Name = "txt_nbCompe"
        Me.txt_nbCompe.Size = New System.Drawing.Size(302, 21)
        Me.txt_nbCompe.TabIndex = 15
        '
        'dgvHis
        '
        Me.dgvHis.BackgroundColor = System.Drawing.Color.White
        Me.dgvHis.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvHis.Location = New System.Drawing.Point(7, 9)
        Me.dgvHis.Name = "dgvHis"
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgvHis.RowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvHis.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvHis.Size = New System.Drawing.Size(539, 414)
        Me.dgvHis.TabIndex = 5
        '
        'GroupBoxCOM
        '
        Me.GroupBoxCOM.Controls.Add(Me.btnRefresh)
        Me.GroupBoxCOM.Controls.Add(Me.GroupBox10)
        Me.GroupBoxCOM.Controls.Add(Me.dgvMnto)
        Me.GroupBoxCOM.Location = New System.Drawing.Point(7, 104)
        Me.GroupBoxCOM.Name = "GroupBoxCOM"
        Me.GroupBoxCOM.Size = New System.Drawing.Size(340, 553)
        Me.GroupBoxCOM.TabIndex = 12
        Me.GroupBoxCOM.TabStop = False
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.txtBuscar)
        Me.GroupBox10.Location = New System.Drawing.Point(6, 10)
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
        Me.txtBuscar.TabIndex = 5
        '
        'dgvMnto
        '
        Me.dgvMnto.BackgroundColor = System.Drawing.Color.White
        Me.dgvMnto.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvMnto.Location = New System.Drawing.Point(6, 53)
        Me.dgvMnto.Name = "dgvMnto"
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgvMnto.RowsDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvMnto.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.dgvMnto.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvMnto.Size = New System.Drawing.Size(324, 494)
        Me.dgvMnto.TabIndex = 4
        '
        'GroupBoxNOM
        '
        Me.GroupBoxNOM.Controls.Add(Me.txt_idCompeGSMUnico)
        Me.GroupBoxNOM.Controls.Add(Me.Label10)
        Me.GroupBoxNOM.Controls.Add(Me.txt_idCompeUnicoAUX)
        Me.GroupBoxNOM.Controls.Add(Me.Label3)
        Me.GroupBoxNOM.Controls.Add(Me.txt_idCompeUnico)
        Me.GroupBoxNOM.Controls.Add(Me.cb_idTipoEquipo)
        Me.GroupBoxNOM.Controls.Add(Me.Label1)
        Me.GroupBoxNOM.Controls.Add(Me.txt_nbCompeUnico)
        Me.GroupBoxNOM.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBoxNOM.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.GroupBoxNOM.Location = New System.Drawing.Point(352, 11)
        Me.GroupBoxNOM.Name = "GroupBoxNOM"
        Me.GroupBoxNOM.Size = New System.Drawing.Size(552, 74)
        Me.GroupBoxNOM.TabIndex = 13
        Me.GroupBoxNOM.TabStop = False
        Me.GroupBoxNOM.Text = "Competición"
        '
        'txt_idCompeGSMUnico
        '
        Me.txt_idCompeGSMUnico.BackColor = System.Drawing.Color.SkyBlue
        Me.txt_idCompeGSMUnico.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_idCompeGSMUnico.ForeColor = System.Drawing.Color.Black
        Me.txt_idCompeGSMUnico.Location = New System.Drawing.Point(478, 49)
        Me.txt_idCompeGSMUnico.Name = "txt_idCompeGSMUnico"
        Me.txt_idCompeGSMUnico.Size = New System.Drawing.Size(68, 21)
        Me.txt_idCompeGSMUnico.TabIndex = 26
        Me.txt_idCompeGSMUnico.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Gray
        Me.Label10.Location = New System.Drawing.Point(392, 52)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(87, 15)
        Me.Label10.TabIndex = 25
        Me.Label10.Text = "idUnicoGSM"
        '
        'txt_idCompeUnicoAUX
        '
        Me.txt_idCompeUnicoAUX.BackColor = System.Drawing.SystemColors.Window
        Me.txt_idCompeUnicoAUX.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_idCompeUnicoAUX.ForeColor = System.Drawing.Color.Black
        Me.txt_idCompeUnicoAUX.Location = New System.Drawing.Point(208, 46)
        Me.txt_idCompeUnicoAUX.Name = "txt_idCompeUnicoAUX"
        Me.txt_idCompeUnicoAUX.Size = New System.Drawing.Size(68, 21)
        Me.txt_idCompeUnicoAUX.TabIndex = 24
        Me.txt_idCompeUnicoAUX.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txt_idCompeUnicoAUX.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Gray
        Me.Label3.Location = New System.Drawing.Point(7, 24)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(50, 13)
        Me.Label3.TabIndex = 14
        Me.Label3.Text = "Nombre"
        '
        'txt_idCompeUnico
        '
        Me.txt_idCompeUnico.BackColor = System.Drawing.Color.SkyBlue
        Me.txt_idCompeUnico.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_idCompeUnico.ForeColor = System.Drawing.Color.Black
        Me.txt_idCompeUnico.Location = New System.Drawing.Point(479, 21)
        Me.txt_idCompeUnico.Name = "txt_idCompeUnico"
        Me.txt_idCompeUnico.Size = New System.Drawing.Size(68, 21)
        Me.txt_idCompeUnico.TabIndex = 13
        Me.txt_idCompeUnico.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cb_idTipoEquipo
        '
        Me.cb_idTipoEquipo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_idTipoEquipo.FormattingEnabled = True
        Me.cb_idTipoEquipo.Location = New System.Drawing.Point(99, 45)
        Me.cb_idTipoEquipo.Name = "cb_idTipoEquipo"
        Me.cb_idTipoEquipo.Size = New System.Drawing.Size(103, 23)
        Me.cb_idTipoEquipo.TabIndex = 23
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Gray
        Me.Label1.Location = New System.Drawing.Point(412, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(56, 15)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "idUnico"
        '
        'txt_nbCompeUnico
        '
        Me.txt_nbCompeUnico.BackColor = System.Drawing.SystemColors.Window
        Me.txt_nbCompeUnico.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_nbCompeUnico.ForeColor = System.Drawing.Color.Black
        Me.txt_nbCompeUnico.Location = New System.Drawing.Point(97, 19)
        Me.txt_nbCompeUnico.MaxLength = 100
        Me.txt_nbCompeUnico.Name = "txt_nbCompeUnico"
        Me.txt_nbCompeUnico.Size = New System.Drawing.Size(308, 21)
        Me.txt_nbCompeUnico.TabIndex = 0
        '
        'GroupBox9
        '
        Me.GroupBox9.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBox9.Controls.Add(Me.btnAceptar)
        Me.GroupBox9.Controls.Add(Me.btnCancelar)
        Me.GroupBox9.Controls.Add(Me.btnModificar)
        Me.GroupBox9.Controls.Add(Me.btnEliminar)
        Me.GroupBox9.Location = New System.Drawing.Point(1, 658)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(897, 44)
        Me.GroupBox9.TabIndex = 20
        Me.GroupBox9.TabStop = False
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
        Me.btnAceptar.TabIndex = 47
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
        Me.btnCancelar.TabIndex = 46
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
        Me.btnModificar.TabIndex = 45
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
        Me.btnEliminar.TabIndex = 44
        Me.btnEliminar.Text = "Eliminar"
        Me.btnEliminar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnEliminar.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnBuscar)
        Me.GroupBox1.Controls.Add(Me.txt_buscar_idCompe)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.txt_buscar_nbCompe)
        Me.GroupBox1.Location = New System.Drawing.Point(7, 11)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(340, 87)
        Me.GroupBox1.TabIndex = 21
        Me.GroupBox1.TabStop = False
        '
        'btnBuscar
        '
        Me.btnBuscar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnBuscar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBuscar.ForeColor = System.Drawing.Color.Gray
        Me.btnBuscar.Image = CType(resources.GetObject("btnBuscar.Image"), System.Drawing.Image)
        Me.btnBuscar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnBuscar.Location = New System.Drawing.Point(253, 55)
        Me.btnBuscar.Name = "btnBuscar"
        Me.btnBuscar.Size = New System.Drawing.Size(80, 25)
        Me.btnBuscar.TabIndex = 49
        Me.btnBuscar.Text = "Buscar"
        Me.btnBuscar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnBuscar.UseVisualStyleBackColor = True
        '
        'txt_buscar_idCompe
        '
        Me.txt_buscar_idCompe.BackColor = System.Drawing.SystemColors.Window
        Me.txt_buscar_idCompe.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_buscar_idCompe.ForeColor = System.Drawing.Color.Black
        Me.txt_buscar_idCompe.Location = New System.Drawing.Point(103, 53)
        Me.txt_buscar_idCompe.MaxLength = 100
        Me.txt_buscar_idCompe.Name = "txt_buscar_idCompe"
        Me.txt_buscar_idCompe.Size = New System.Drawing.Size(66, 21)
        Me.txt_buscar_idCompe.TabIndex = 18
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Gray
        Me.Label4.Location = New System.Drawing.Point(12, 61)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(90, 13)
        Me.Label4.TabIndex = 17
        Me.Label4.Text = "id Competición"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Gray
        Me.Label2.Location = New System.Drawing.Point(12, 26)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(76, 13)
        Me.Label2.TabIndex = 16
        Me.Label2.Text = "Competición"
        '
        'txt_buscar_nbCompe
        '
        Me.txt_buscar_nbCompe.BackColor = System.Drawing.SystemColors.Window
        Me.txt_buscar_nbCompe.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_buscar_nbCompe.ForeColor = System.Drawing.Color.Black
        Me.txt_buscar_nbCompe.Location = New System.Drawing.Point(102, 21)
        Me.txt_buscar_nbCompe.MaxLength = 100
        Me.txt_buscar_nbCompe.Name = "txt_buscar_nbCompe"
        Me.txt_buscar_nbCompe.Size = New System.Drawing.Size(231, 21)
        Me.txt_buscar_nbCompe.TabIndex = 15
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Gray
        Me.Label11.Location = New System.Drawing.Point(360, 60)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(81, 13)
        Me.Label11.TabIndex = 24
        Me.Label11.Text = "Tipo Equipos"
        '
        'btnAceptarCOM
        '
        Me.btnAceptarCOM.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnAceptarCOM.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAceptarCOM.ForeColor = System.Drawing.Color.Gray
        Me.btnAceptarCOM.Image = CType(resources.GetObject("btnAceptarCOM.Image"), System.Drawing.Image)
        Me.btnAceptarCOM.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAceptarCOM.Location = New System.Drawing.Point(452, 64)
        Me.btnAceptarCOM.Name = "btnAceptarCOM"
        Me.btnAceptarCOM.Size = New System.Drawing.Size(80, 25)
        Me.btnAceptarCOM.TabIndex = 48
        Me.btnAceptarCOM.Text = "Aceptar"
        Me.btnAceptarCOM.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnAceptarCOM.UseVisualStyleBackColor = True
        '
        'btnCancelarCOM
        '
        Me.btnCancelarCOM.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCancelarCOM.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancelarCOM.ForeColor = System.Drawing.Color.Gray
        Me.btnCancelarCOM.Image = CType(resources.GetObject("btnCancelarCOM.Image"), System.Drawing.Image)
        Me.btnCancelarCOM.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancelarCOM.Location = New System.Drawing.Point(318, 64)
        Me.btnCancelarCOM.Name = "btnCancelarCOM"
        Me.btnCancelarCOM.Size = New System.Drawing.Size(80, 25)
        Me.btnCancelarCOM.TabIndex = 49
        Me.btnCancelarCOM.Text = "Cancelar"
        Me.btnCancelarCOM.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnCancelarCOM.UseVisualStyleBackColor = True
        '
        'btnRefresh
        '
        Me.btnRefresh.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnRefresh.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRefresh.ForeColor = System.Drawing.Color.Gray
        Me.btnRefresh.Image = CType(resources.GetObject("btnRefresh.Image"), System.Drawing.Image)
        Me.btnRefresh.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnRefresh.Location = New System.Drawing.Point(302, 22)
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(25, 25)
        Me.btnRefresh.TabIndex = 50
        Me.btnRefresh.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnRefresh.UseVisualStyleBackColor = True
        '
        'frmCompeticiones_HIS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(910, 718)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox9)
        Me.Controls.Add(Me.GroupBoxNOM)
        Me.Controls.Add(Me.GroupBoxCOM)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmCompeticiones_HIS"
        Me.Text = "frmCompeticines_HIS"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBoxMOD.ResumeLayout(False)
        Me.GroupBoxMOD.PerformLayout()
        CType(Me.dgvHis, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxCOM.ResumeLayout(False)
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        CType(Me.dgvMnto, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxNOM.ResumeLayout(False)
        Me.GroupBoxNOM.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents dgvHis As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBoxCOM As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents txtBuscar As System.Windows.Forms.TextBox
    Friend WithEvents dgvMnto As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBoxNOM As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txt_idCompeUnico As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txt_nbCompeUnico As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents btnModificar As System.Windows.Forms.Button
    Friend WithEvents btnEliminar As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnBuscar As System.Windows.Forms.Button
    Friend WithEvents txt_buscar_idCompe As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txt_buscar_nbCompe As System.Windows.Forms.TextBox
    Friend WithEvents txt_idCompe As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txt_Temporada As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txt_idUnico As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txt_nbCompe As System.Windows.Forms.TextBox
    Friend WithEvents txt_id As System.Windows.Forms.TextBox
    Friend WithEvents GroupBoxMOD As System.Windows.Forms.GroupBox
    Friend WithEvents btnModificarCOM As System.Windows.Forms.Button
    Friend WithEvents cb_idTipoEquipo As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txt_idCompeUnicoAUX As System.Windows.Forms.TextBox
    Friend WithEvents txt_idCompeGSMUnico As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents btnEliminarCOM As System.Windows.Forms.Button
    Friend WithEvents btnCancelarCOM As System.Windows.Forms.Button
    Friend WithEvents btnAceptarCOM As System.Windows.Forms.Button
    Friend WithEvents btnRefresh As System.Windows.Forms.Button
End Class
