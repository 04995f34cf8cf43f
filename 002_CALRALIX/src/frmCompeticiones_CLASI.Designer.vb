<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCompeticiones_CLASI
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCompeticiones_CLASI))
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GroupBoxDGV = New System.Windows.Forms.GroupBox()
        Me.btnDesmarcar = New System.Windows.Forms.Button()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.cb_idTipoCompe = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtChkCom = New System.Windows.Forms.TextBox()
        Me.btnMaxi = New System.Windows.Forms.Button()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.txtBuscar = New System.Windows.Forms.TextBox()
        Me.dgvCom = New System.Windows.Forms.DataGridView()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.btnModificar = New System.Windows.Forms.Button()
        Me.btnEliminar = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.txt_idAuto = New System.Windows.Forms.TextBox()
        Me.cb_HastaPuesto = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cb_idClasi = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cb_DesdePuesto = New System.Windows.Forms.NumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.GroupBox_FASES = New System.Windows.Forms.GroupBox()
        Me.txt_idCompe = New System.Windows.Forms.TextBox()
        Me.txtCodFas = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.cb_Grupo = New System.Windows.Forms.ComboBox()
        Me.cb_CodFase = New System.Windows.Forms.ComboBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.btnEliminarTodos = New System.Windows.Forms.Button()
        Me.dgvPto = New System.Windows.Forms.DataGridView()
        Me.GroupBoxDGV.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        CType(Me.dgvCom, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.cb_HastaPuesto, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cb_DesdePuesto, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox_FASES.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        CType(Me.dgvPto, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBoxDGV
        '
        Me.GroupBoxDGV.Controls.Add(Me.btnDesmarcar)
        Me.GroupBoxDGV.Controls.Add(Me.GroupBox6)
        Me.GroupBoxDGV.Controls.Add(Me.Label6)
        Me.GroupBoxDGV.Controls.Add(Me.txtChkCom)
        Me.GroupBoxDGV.Controls.Add(Me.btnMaxi)
        Me.GroupBoxDGV.Controls.Add(Me.GroupBox10)
        Me.GroupBoxDGV.Controls.Add(Me.dgvCom)
        Me.GroupBoxDGV.Location = New System.Drawing.Point(12, -3)
        Me.GroupBoxDGV.Name = "GroupBoxDGV"
        Me.GroupBoxDGV.Size = New System.Drawing.Size(340, 681)
        Me.GroupBoxDGV.TabIndex = 3
        Me.GroupBoxDGV.TabStop = False
        '
        'btnDesmarcar
        '
        Me.btnDesmarcar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnDesmarcar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDesmarcar.ForeColor = System.Drawing.Color.Gray
        Me.btnDesmarcar.Image = CType(resources.GetObject("btnDesmarcar.Image"), System.Drawing.Image)
        Me.btnDesmarcar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDesmarcar.Location = New System.Drawing.Point(6, 94)
        Me.btnDesmarcar.Name = "btnDesmarcar"
        Me.btnDesmarcar.Size = New System.Drawing.Size(133, 25)
        Me.btnDesmarcar.TabIndex = 22
        Me.btnDesmarcar.TabStop = False
        Me.btnDesmarcar.Text = "Desmarcar Todos"
        Me.btnDesmarcar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnDesmarcar.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.Label10)
        Me.GroupBox6.Controls.Add(Me.cb_idTipoCompe)
        Me.GroupBox6.Location = New System.Drawing.Point(6, 8)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(325, 40)
        Me.GroupBox6.TabIndex = 21
        Me.GroupBox6.TabStop = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(6, 16)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(89, 13)
        Me.Label10.TabIndex = 22
        Me.Label10.Text = "Sistema Juego"
        '
        'cb_idTipoCompe
        '
        Me.cb_idTipoCompe.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_idTipoCompe.FormattingEnabled = True
        Me.cb_idTipoCompe.Location = New System.Drawing.Point(124, 11)
        Me.cb_idTipoCompe.Name = "cb_idTipoCompe"
        Me.cb_idTipoCompe.Size = New System.Drawing.Size(182, 23)
        Me.cb_idTipoCompe.TabIndex = 21
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(230, 99)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(47, 12)
        Me.Label6.TabIndex = 20
        Me.Label6.Text = "Marcados"
        '
        'txtChkCom
        '
        Me.txtChkCom.Enabled = False
        Me.txtChkCom.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtChkCom.Location = New System.Drawing.Point(283, 95)
        Me.txtChkCom.Name = "txtChkCom"
        Me.txtChkCom.Size = New System.Drawing.Size(48, 18)
        Me.txtChkCom.TabIndex = 19
        Me.txtChkCom.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnMaxi
        '
        Me.btnMaxi.Image = CType(resources.GetObject("btnMaxi.Image"), System.Drawing.Image)
        Me.btnMaxi.Location = New System.Drawing.Point(306, 58)
        Me.btnMaxi.Name = "btnMaxi"
        Me.btnMaxi.Size = New System.Drawing.Size(27, 27)
        Me.btnMaxi.TabIndex = 18
        Me.btnMaxi.TabStop = False
        Me.btnMaxi.UseVisualStyleBackColor = True
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.txtBuscar)
        Me.GroupBox10.Location = New System.Drawing.Point(6, 50)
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
        'dgvCom
        '
        Me.dgvCom.BackgroundColor = System.Drawing.Color.White
        Me.dgvCom.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvCom.Location = New System.Drawing.Point(6, 122)
        Me.dgvCom.Name = "dgvCom"
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgvCom.RowsDefaultCellStyle = DataGridViewCellStyle4
        Me.dgvCom.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.dgvCom.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvCom.Size = New System.Drawing.Size(327, 555)
        Me.dgvCom.TabIndex = 4
        Me.dgvCom.TabStop = False
        '
        'btnAceptar
        '
        Me.btnAceptar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnAceptar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAceptar.ForeColor = System.Drawing.Color.Gray
        Me.btnAceptar.Image = CType(resources.GetObject("btnAceptar.Image"), System.Drawing.Image)
        Me.btnAceptar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAceptar.Location = New System.Drawing.Point(420, 19)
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
        Me.btnCancelar.Location = New System.Drawing.Point(283, 19)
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
        Me.btnModificar.Location = New System.Drawing.Point(146, 19)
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
        Me.btnEliminar.Location = New System.Drawing.Point(9, 19)
        Me.btnEliminar.Name = "btnEliminar"
        Me.btnEliminar.Size = New System.Drawing.Size(80, 25)
        Me.btnEliminar.TabIndex = 4
        Me.btnEliminar.TabStop = False
        Me.btnEliminar.Text = "Eliminar"
        Me.btnEliminar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnEliminar.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.GroupBox4)
        Me.GroupBox1.Controls.Add(Me.GroupBox3)
        Me.GroupBox1.Controls.Add(Me.GroupBox_FASES)
        Me.GroupBox1.Location = New System.Drawing.Point(358, -3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(524, 248)
        Me.GroupBox1.TabIndex = 5
        Me.GroupBox1.TabStop = False
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.btnAceptar)
        Me.GroupBox4.Controls.Add(Me.btnModificar)
        Me.GroupBox4.Controls.Add(Me.btnEliminar)
        Me.GroupBox4.Controls.Add(Me.btnCancelar)
        Me.GroupBox4.Location = New System.Drawing.Point(9, 182)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(510, 56)
        Me.GroupBox4.TabIndex = 9
        Me.GroupBox4.TabStop = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.txt_idAuto)
        Me.GroupBox3.Controls.Add(Me.cb_HastaPuesto)
        Me.GroupBox3.Controls.Add(Me.Label1)
        Me.GroupBox3.Controls.Add(Me.cb_idClasi)
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Controls.Add(Me.cb_DesdePuesto)
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Location = New System.Drawing.Point(8, 88)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(510, 76)
        Me.GroupBox3.TabIndex = 8
        Me.GroupBox3.TabStop = False
        '
        'txt_idAuto
        '
        Me.txt_idAuto.Location = New System.Drawing.Point(463, 13)
        Me.txt_idAuto.Name = "txt_idAuto"
        Me.txt_idAuto.Size = New System.Drawing.Size(36, 20)
        Me.txt_idAuto.TabIndex = 50
        Me.txt_idAuto.Visible = False
        '
        'cb_HastaPuesto
        '
        Me.cb_HastaPuesto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_HastaPuesto.Location = New System.Drawing.Point(167, 38)
        Me.cb_HastaPuesto.Name = "cb_HastaPuesto"
        Me.cb_HastaPuesto.Size = New System.Drawing.Size(43, 21)
        Me.cb_HastaPuesto.TabIndex = 5
        Me.cb_HastaPuesto.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(10, 46)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(46, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Puesto"
        '
        'cb_idClasi
        '
        Me.cb_idClasi.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_idClasi.FormattingEnabled = True
        Me.cb_idClasi.Location = New System.Drawing.Point(233, 38)
        Me.cb_idClasi.Name = "cb_idClasi"
        Me.cb_idClasi.Size = New System.Drawing.Size(266, 23)
        Me.cb_idClasi.TabIndex = 6
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(72, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(43, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Desde"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(170, 20)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(40, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Hasta"
        '
        'cb_DesdePuesto
        '
        Me.cb_DesdePuesto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_DesdePuesto.Location = New System.Drawing.Point(74, 38)
        Me.cb_DesdePuesto.Name = "cb_DesdePuesto"
        Me.cb_DesdePuesto.Size = New System.Drawing.Size(43, 21)
        Me.cb_DesdePuesto.TabIndex = 4
        Me.cb_DesdePuesto.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(233, 20)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(74, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Descripción"
        '
        'GroupBox_FASES
        '
        Me.GroupBox_FASES.Controls.Add(Me.txt_idCompe)
        Me.GroupBox_FASES.Controls.Add(Me.txtCodFas)
        Me.GroupBox_FASES.Controls.Add(Me.Label5)
        Me.GroupBox_FASES.Controls.Add(Me.Label9)
        Me.GroupBox_FASES.Controls.Add(Me.cb_Grupo)
        Me.GroupBox_FASES.Controls.Add(Me.cb_CodFase)
        Me.GroupBox_FASES.Location = New System.Drawing.Point(6, 19)
        Me.GroupBox_FASES.Name = "GroupBox_FASES"
        Me.GroupBox_FASES.Size = New System.Drawing.Size(510, 56)
        Me.GroupBox_FASES.TabIndex = 7
        Me.GroupBox_FASES.TabStop = False
        '
        'txt_idCompe
        '
        Me.txt_idCompe.Location = New System.Drawing.Point(434, 22)
        Me.txt_idCompe.Name = "txt_idCompe"
        Me.txt_idCompe.Size = New System.Drawing.Size(67, 20)
        Me.txt_idCompe.TabIndex = 50
        Me.txt_idCompe.Visible = False
        '
        'txtCodFas
        '
        Me.txtCodFas.Location = New System.Drawing.Point(130, 25)
        Me.txtCodFas.Name = "txtCodFas"
        Me.txtCodFas.Size = New System.Drawing.Size(36, 20)
        Me.txtCodFas.TabIndex = 49
        Me.txtCodFas.Visible = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(199, 20)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(46, 15)
        Me.Label5.TabIndex = 48
        Me.Label5.Text = "Grupo"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(13, 20)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(38, 15)
        Me.Label9.TabIndex = 47
        Me.Label9.Text = "Fase"
        '
        'cb_Grupo
        '
        Me.cb_Grupo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_Grupo.FormattingEnabled = True
        Me.cb_Grupo.Location = New System.Drawing.Point(251, 19)
        Me.cb_Grupo.Name = "cb_Grupo"
        Me.cb_Grupo.Size = New System.Drawing.Size(80, 23)
        Me.cb_Grupo.TabIndex = 46
        '
        'cb_CodFase
        '
        Me.cb_CodFase.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_CodFase.FormattingEnabled = True
        Me.cb_CodFase.Location = New System.Drawing.Point(51, 19)
        Me.cb_CodFase.Name = "cb_CodFase"
        Me.cb_CodFase.Size = New System.Drawing.Size(132, 23)
        Me.cb_CodFase.TabIndex = 45
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.btnEliminarTodos)
        Me.GroupBox5.Controls.Add(Me.dgvPto)
        Me.GroupBox5.Location = New System.Drawing.Point(358, 251)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(524, 420)
        Me.GroupBox5.TabIndex = 6
        Me.GroupBox5.TabStop = False
        '
        'btnEliminarTodos
        '
        Me.btnEliminarTodos.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnEliminarTodos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEliminarTodos.ForeColor = System.Drawing.Color.Gray
        Me.btnEliminarTodos.Image = CType(resources.GetObject("btnEliminarTodos.Image"), System.Drawing.Image)
        Me.btnEliminarTodos.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnEliminarTodos.Location = New System.Drawing.Point(394, 388)
        Me.btnEliminarTodos.Name = "btnEliminarTodos"
        Me.btnEliminarTodos.Size = New System.Drawing.Size(124, 26)
        Me.btnEliminarTodos.TabIndex = 6
        Me.btnEliminarTodos.TabStop = False
        Me.btnEliminarTodos.Text = "Eliminar Todos"
        Me.btnEliminarTodos.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnEliminarTodos.UseVisualStyleBackColor = True
        '
        'dgvPto
        '
        Me.dgvPto.BackgroundColor = System.Drawing.Color.White
        Me.dgvPto.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvPto.Location = New System.Drawing.Point(6, 19)
        Me.dgvPto.Name = "dgvPto"
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgvPto.RowsDefaultCellStyle = DataGridViewCellStyle5
        Me.dgvPto.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvPto.Size = New System.Drawing.Size(512, 364)
        Me.dgvPto.TabIndex = 5
        Me.dgvPto.TabStop = False
        '
        'frmCompeticiones_CLASI
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(910, 718)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBoxDGV)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmCompeticiones_CLASI"
        Me.Text = "frmCompeticiones_PUESTOS"
        Me.GroupBoxDGV.ResumeLayout(False)
        Me.GroupBoxDGV.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        CType(Me.dgvCom, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.cb_HastaPuesto, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cb_DesdePuesto, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox_FASES.ResumeLayout(False)
        Me.GroupBox_FASES.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        CType(Me.dgvPto, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBoxDGV As System.Windows.Forms.GroupBox
    Friend WithEvents btnMaxi As System.Windows.Forms.Button
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents txtBuscar As System.Windows.Forms.TextBox
    Friend WithEvents dgvCom As System.Windows.Forms.DataGridView
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents btnModificar As System.Windows.Forms.Button
    Friend WithEvents btnEliminar As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cb_idClasi As System.Windows.Forms.ComboBox
    Friend WithEvents cb_HastaPuesto As System.Windows.Forms.NumericUpDown
    Friend WithEvents cb_DesdePuesto As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox_FASES As System.Windows.Forms.GroupBox
    Friend WithEvents txtCodFas As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cb_Grupo As System.Windows.Forms.ComboBox
    Friend WithEvents cb_CodFase As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtChkCom As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents dgvPto As System.Windows.Forms.DataGridView
    Friend WithEvents btnEliminarTodos As System.Windows.Forms.Button
    Friend WithEvents txt_idAuto As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents cb_idTipoCompe As System.Windows.Forms.ComboBox
    Friend WithEvents btnDesmarcar As System.Windows.Forms.Button
    Friend WithEvents txt_idCompe As System.Windows.Forms.TextBox
End Class
