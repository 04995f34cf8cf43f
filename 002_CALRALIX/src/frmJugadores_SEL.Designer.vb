<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmJugadores_SEL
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmJugadores_SEL))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.btnActualizar = New System.Windows.Forms.Button()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.btnCargarCompe = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtCom = New System.Windows.Forms.TextBox()
        Me.cbCom = New System.Windows.Forms.ComboBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.txtBuscarCOM = New System.Windows.Forms.TextBox()
        Me.dgvMntoCOM = New System.Windows.Forms.DataGridView()
        Me.txtTotalCOM = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnEliminarTodos = New System.Windows.Forms.Button()
        Me.GroupBoxJUG = New System.Windows.Forms.GroupBox()
        Me.dgvEqu = New System.Windows.Forms.DataGridView()
        Me.txtTotal = New System.Windows.Forms.TextBox()
        Me.GroupBoxEQU = New System.Windows.Forms.GroupBox()
        Me.picDgvEqu = New System.Windows.Forms.PictureBox()
        Me.txtidEquipo = New System.Windows.Forms.TextBox()
        Me.lbl_nbEquipo = New System.Windows.Forms.Label()
        Me.txtnbEquipo = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtBuscar = New System.Windows.Forms.TextBox()
        Me.btnAñadirTodos = New System.Windows.Forms.Button()
        Me.dgvMnto = New System.Windows.Forms.DataGridView()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.txtIdEquipoPais = New System.Windows.Forms.TextBox()
        Me.cbEqu = New System.Windows.Forms.ComboBox()
        Me.txt_Pais = New System.Windows.Forms.TextBox()
        Me.btnBuscar = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cb_Pais = New System.Windows.Forms.ComboBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.chkNroInt = New System.Windows.Forms.CheckBox()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        CType(Me.dgvMntoCOM, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxJUG.SuspendLayout()
        CType(Me.dgvEqu, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxEQU.SuspendLayout()
        CType(Me.picDgvEqu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvMnto, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.btnActualizar)
        Me.GroupBox4.Controls.Add(Me.GroupBox6)
        Me.GroupBox4.Controls.Add(Me.GroupBox5)
        Me.GroupBox4.Controls.Add(Me.btnEliminarTodos)
        Me.GroupBox4.Location = New System.Drawing.Point(387, 8)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(516, 699)
        Me.GroupBox4.TabIndex = 54
        Me.GroupBox4.TabStop = False
        '
        'btnActualizar
        '
        Me.btnActualizar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnActualizar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnActualizar.Image = CType(resources.GetObject("btnActualizar.Image"), System.Drawing.Image)
        Me.btnActualizar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnActualizar.Location = New System.Drawing.Point(337, 665)
        Me.btnActualizar.Name = "btnActualizar"
        Me.btnActualizar.Size = New System.Drawing.Size(170, 25)
        Me.btnActualizar.TabIndex = 70
        Me.btnActualizar.Text = "Actualizar Competición"
        Me.btnActualizar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnActualizar.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.chkNroInt)
        Me.GroupBox6.Controls.Add(Me.btnCargarCompe)
        Me.GroupBox6.Controls.Add(Me.Label6)
        Me.GroupBox6.Controls.Add(Me.txtCom)
        Me.GroupBox6.Controls.Add(Me.cbCom)
        Me.GroupBox6.Location = New System.Drawing.Point(6, 3)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(501, 69)
        Me.GroupBox6.TabIndex = 69
        Me.GroupBox6.TabStop = False
        '
        'btnCargarCompe
        '
        Me.btnCargarCompe.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCargarCompe.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnCargarCompe.Image = CType(resources.GetObject("btnCargarCompe.Image"), System.Drawing.Image)
        Me.btnCargarCompe.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCargarCompe.Location = New System.Drawing.Point(293, 38)
        Me.btnCargarCompe.Name = "btnCargarCompe"
        Me.btnCargarCompe.Size = New System.Drawing.Size(201, 25)
        Me.btnCargarCompe.TabIndex = 73
        Me.btnCargarCompe.Text = "Cargar Jugadores Competición"
        Me.btnCargarCompe.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnCargarCompe.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Gray
        Me.Label6.Location = New System.Drawing.Point(6, 16)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(102, 15)
        Me.Label6.TabIndex = 67
        Me.Label6.Text = "Competiciones"
        '
        'txtCom
        '
        Me.txtCom.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCom.Location = New System.Drawing.Point(448, 14)
        Me.txtCom.Name = "txtCom"
        Me.txtCom.ReadOnly = True
        Me.txtCom.Size = New System.Drawing.Size(46, 18)
        Me.txtCom.TabIndex = 68
        Me.txtCom.TabStop = False
        Me.txtCom.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cbCom
        '
        Me.cbCom.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbCom.FormattingEnabled = True
        Me.cbCom.Location = New System.Drawing.Point(113, 13)
        Me.cbCom.Name = "cbCom"
        Me.cbCom.Size = New System.Drawing.Size(329, 23)
        Me.cbCom.TabIndex = 66
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.txtBuscarCOM)
        Me.GroupBox5.Controls.Add(Me.dgvMntoCOM)
        Me.GroupBox5.Controls.Add(Me.txtTotalCOM)
        Me.GroupBox5.Controls.Add(Me.Label2)
        Me.GroupBox5.Location = New System.Drawing.Point(6, 72)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(505, 587)
        Me.GroupBox5.TabIndex = 65
        Me.GroupBox5.TabStop = False
        '
        'txtBuscarCOM
        '
        Me.txtBuscarCOM.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBuscarCOM.Location = New System.Drawing.Point(9, 18)
        Me.txtBuscarCOM.Name = "txtBuscarCOM"
        Me.txtBuscarCOM.Size = New System.Drawing.Size(268, 21)
        Me.txtBuscarCOM.TabIndex = 63
        '
        'dgvMntoCOM
        '
        Me.dgvMntoCOM.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvMntoCOM.Location = New System.Drawing.Point(6, 46)
        Me.dgvMntoCOM.Name = "dgvMntoCOM"
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgvMntoCOM.RowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvMntoCOM.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgvMntoCOM.Size = New System.Drawing.Size(488, 535)
        Me.dgvMntoCOM.TabIndex = 62
        '
        'txtTotalCOM
        '
        Me.txtTotalCOM.Location = New System.Drawing.Point(361, 20)
        Me.txtTotalCOM.Name = "txtTotalCOM"
        Me.txtTotalCOM.Size = New System.Drawing.Size(49, 20)
        Me.txtTotalCOM.TabIndex = 53
        Me.txtTotalCOM.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(325, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(36, 13)
        Me.Label2.TabIndex = 52
        Me.Label2.Text = "Total"
        '
        'btnEliminarTodos
        '
        Me.btnEliminarTodos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEliminarTodos.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnEliminarTodos.Image = CType(resources.GetObject("btnEliminarTodos.Image"), System.Drawing.Image)
        Me.btnEliminarTodos.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnEliminarTodos.Location = New System.Drawing.Point(12, 665)
        Me.btnEliminarTodos.Name = "btnEliminarTodos"
        Me.btnEliminarTodos.Size = New System.Drawing.Size(147, 25)
        Me.btnEliminarTodos.TabIndex = 43
        Me.btnEliminarTodos.Text = "Limpiar Lista"
        Me.btnEliminarTodos.UseVisualStyleBackColor = True
        '
        'GroupBoxJUG
        '
        Me.GroupBoxJUG.Controls.Add(Me.dgvEqu)
        Me.GroupBoxJUG.Controls.Add(Me.txtTotal)
        Me.GroupBoxJUG.Controls.Add(Me.GroupBoxEQU)
        Me.GroupBoxJUG.Controls.Add(Me.Label7)
        Me.GroupBoxJUG.Controls.Add(Me.txtBuscar)
        Me.GroupBoxJUG.Controls.Add(Me.btnAñadirTodos)
        Me.GroupBoxJUG.Controls.Add(Me.dgvMnto)
        Me.GroupBoxJUG.Controls.Add(Me.GroupBox2)
        Me.GroupBoxJUG.Location = New System.Drawing.Point(14, 8)
        Me.GroupBoxJUG.Name = "GroupBoxJUG"
        Me.GroupBoxJUG.Size = New System.Drawing.Size(368, 699)
        Me.GroupBoxJUG.TabIndex = 53
        Me.GroupBoxJUG.TabStop = False
        '
        'dgvEqu
        '
        Me.dgvEqu.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.dgvEqu.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvEqu.Location = New System.Drawing.Point(12, 225)
        Me.dgvEqu.Name = "dgvEqu"
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgvEqu.RowsDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvEqu.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvEqu.Size = New System.Drawing.Size(350, 35)
        Me.dgvEqu.TabIndex = 66
        Me.dgvEqu.Visible = False
        '
        'txtTotal
        '
        Me.txtTotal.Location = New System.Drawing.Point(310, 191)
        Me.txtTotal.Name = "txtTotal"
        Me.txtTotal.Size = New System.Drawing.Size(49, 20)
        Me.txtTotal.TabIndex = 65
        Me.txtTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GroupBoxEQU
        '
        Me.GroupBoxEQU.Controls.Add(Me.picDgvEqu)
        Me.GroupBoxEQU.Controls.Add(Me.txtidEquipo)
        Me.GroupBoxEQU.Controls.Add(Me.lbl_nbEquipo)
        Me.GroupBoxEQU.Controls.Add(Me.txtnbEquipo)
        Me.GroupBoxEQU.Location = New System.Drawing.Point(8, 14)
        Me.GroupBoxEQU.Name = "GroupBoxEQU"
        Me.GroupBoxEQU.Size = New System.Drawing.Size(347, 54)
        Me.GroupBoxEQU.TabIndex = 65
        Me.GroupBoxEQU.TabStop = False
        '
        'picDgvEqu
        '
        Me.picDgvEqu.Image = CType(resources.GetObject("picDgvEqu.Image"), System.Drawing.Image)
        Me.picDgvEqu.Location = New System.Drawing.Point(233, 23)
        Me.picDgvEqu.Name = "picDgvEqu"
        Me.picDgvEqu.Size = New System.Drawing.Size(20, 20)
        Me.picDgvEqu.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picDgvEqu.TabIndex = 21
        Me.picDgvEqu.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picDgvEqu, "Lista de Equipos (Selecciones)")
        '
        'txtidEquipo
        '
        Me.txtidEquipo.Location = New System.Drawing.Point(262, 23)
        Me.txtidEquipo.Name = "txtidEquipo"
        Me.txtidEquipo.ReadOnly = True
        Me.txtidEquipo.Size = New System.Drawing.Size(75, 20)
        Me.txtidEquipo.TabIndex = 29
        Me.txtidEquipo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl_nbEquipo
        '
        Me.lbl_nbEquipo.AutoSize = True
        Me.lbl_nbEquipo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_nbEquipo.Location = New System.Drawing.Point(4, 11)
        Me.lbl_nbEquipo.Name = "lbl_nbEquipo"
        Me.lbl_nbEquipo.Size = New System.Drawing.Size(76, 13)
        Me.lbl_nbEquipo.TabIndex = 17
        Me.lbl_nbEquipo.Text = "Selecciones"
        '
        'txtnbEquipo
        '
        Me.txtnbEquipo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtnbEquipo.Location = New System.Drawing.Point(6, 25)
        Me.txtnbEquipo.Name = "txtnbEquipo"
        Me.txtnbEquipo.Size = New System.Drawing.Size(221, 21)
        Me.txtnbEquipo.TabIndex = 20
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(315, 179)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(36, 13)
        Me.Label7.TabIndex = 64
        Me.Label7.Text = "Total"
        '
        'txtBuscar
        '
        Me.txtBuscar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBuscar.Location = New System.Drawing.Point(15, 189)
        Me.txtBuscar.Name = "txtBuscar"
        Me.txtBuscar.Size = New System.Drawing.Size(286, 21)
        Me.txtBuscar.TabIndex = 63
        '
        'btnAñadirTodos
        '
        Me.btnAñadirTodos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAñadirTodos.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnAñadirTodos.Image = CType(resources.GetObject("btnAñadirTodos.Image"), System.Drawing.Image)
        Me.btnAñadirTodos.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAñadirTodos.Location = New System.Drawing.Point(8, 665)
        Me.btnAñadirTodos.Name = "btnAñadirTodos"
        Me.btnAñadirTodos.Size = New System.Drawing.Size(147, 25)
        Me.btnAñadirTodos.TabIndex = 48
        Me.btnAñadirTodos.Text = "Añadir todos"
        Me.btnAñadirTodos.UseVisualStyleBackColor = True
        '
        'dgvMnto
        '
        Me.dgvMnto.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvMnto.Location = New System.Drawing.Point(12, 216)
        Me.dgvMnto.Name = "dgvMnto"
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgvMnto.RowsDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvMnto.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvMnto.Size = New System.Drawing.Size(350, 430)
        Me.dgvMnto.TabIndex = 62
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.txtIdEquipoPais)
        Me.GroupBox2.Controls.Add(Me.cbEqu)
        Me.GroupBox2.Controls.Add(Me.txt_Pais)
        Me.GroupBox2.Controls.Add(Me.btnBuscar)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.cb_Pais)
        Me.GroupBox2.Location = New System.Drawing.Point(6, 63)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(347, 113)
        Me.GroupBox2.TabIndex = 63
        Me.GroupBox2.TabStop = False
        '
        'txtIdEquipoPais
        '
        Me.txtIdEquipoPais.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIdEquipoPais.Location = New System.Drawing.Point(227, 81)
        Me.txtIdEquipoPais.Name = "txtIdEquipoPais"
        Me.txtIdEquipoPais.ReadOnly = True
        Me.txtIdEquipoPais.Size = New System.Drawing.Size(66, 21)
        Me.txtIdEquipoPais.TabIndex = 62
        Me.txtIdEquipoPais.TabStop = False
        Me.txtIdEquipoPais.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cbEqu
        '
        Me.cbEqu.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbEqu.FormattingEnabled = True
        Me.cbEqu.Location = New System.Drawing.Point(9, 81)
        Me.cbEqu.Name = "cbEqu"
        Me.cbEqu.Size = New System.Drawing.Size(215, 23)
        Me.cbEqu.TabIndex = 61
        '
        'txt_Pais
        '
        Me.txt_Pais.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_Pais.Location = New System.Drawing.Point(227, 32)
        Me.txt_Pais.Name = "txt_Pais"
        Me.txt_Pais.ReadOnly = True
        Me.txt_Pais.Size = New System.Drawing.Size(66, 21)
        Me.txt_Pais.TabIndex = 60
        Me.txt_Pais.TabStop = False
        Me.txt_Pais.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnBuscar
        '
        Me.btnBuscar.Image = CType(resources.GetObject("btnBuscar.Image"), System.Drawing.Image)
        Me.btnBuscar.Location = New System.Drawing.Point(302, 84)
        Me.btnBuscar.Name = "btnBuscar"
        Me.btnBuscar.Size = New System.Drawing.Size(23, 23)
        Me.btnBuscar.TabIndex = 59
        Me.btnBuscar.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Gray
        Me.Label5.Location = New System.Drawing.Point(6, 63)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(52, 15)
        Me.Label5.TabIndex = 55
        Me.Label5.Text = "Equipo"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Gray
        Me.Label3.Location = New System.Drawing.Point(6, 11)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(35, 15)
        Me.Label3.TabIndex = 53
        Me.Label3.Text = "País"
        '
        'cb_Pais
        '
        Me.cb_Pais.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_Pais.FormattingEnabled = True
        Me.cb_Pais.Location = New System.Drawing.Point(6, 30)
        Me.cb_Pais.Name = "cb_Pais"
        Me.cb_Pais.Size = New System.Drawing.Size(215, 23)
        Me.cb_Pais.TabIndex = 49
        '
        'chkNroInt
        '
        Me.chkNroInt.AutoSize = True
        Me.chkNroInt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkNroInt.Location = New System.Drawing.Point(13, 46)
        Me.chkNroInt.Name = "chkNroInt"
        Me.chkNroInt.Size = New System.Drawing.Size(221, 17)
        Me.chkNroInt.TabIndex = 74
        Me.chkNroInt.Text = "Modificar Nro. Internacionalidades"
        Me.chkNroInt.UseVisualStyleBackColor = True
        '
        'frmJugadores_SEL
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(910, 710)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBoxJUG)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmJugadores_SEL"
        Me.Text = "frmJugadores_SEL"
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        CType(Me.dgvMntoCOM, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxJUG.ResumeLayout(False)
        Me.GroupBoxJUG.PerformLayout()
        CType(Me.dgvEqu, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxEQU.ResumeLayout(False)
        Me.GroupBoxEQU.PerformLayout()
        CType(Me.picDgvEqu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvMnto, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents btnActualizar As System.Windows.Forms.Button
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtCom As System.Windows.Forms.TextBox
    Friend WithEvents cbCom As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents txtBuscarCOM As System.Windows.Forms.TextBox
    Friend WithEvents dgvMntoCOM As System.Windows.Forms.DataGridView
    Friend WithEvents txtTotalCOM As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnEliminarTodos As System.Windows.Forms.Button
    Friend WithEvents GroupBoxJUG As System.Windows.Forms.GroupBox
    Friend WithEvents txtTotal As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtBuscar As System.Windows.Forms.TextBox
    Friend WithEvents dgvMnto As System.Windows.Forms.DataGridView
    Friend WithEvents btnAñadirTodos As System.Windows.Forms.Button
    Friend WithEvents GroupBoxEQU As System.Windows.Forms.GroupBox
    Friend WithEvents picDgvEqu As System.Windows.Forms.PictureBox
    Friend WithEvents txtidEquipo As System.Windows.Forms.TextBox
    Friend WithEvents lbl_nbEquipo As System.Windows.Forms.Label
    Friend WithEvents txtnbEquipo As System.Windows.Forms.TextBox
    Friend WithEvents dgvEqu As System.Windows.Forms.DataGridView
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents btnCargarCompe As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents txtIdEquipoPais As System.Windows.Forms.TextBox
    Friend WithEvents cbEqu As System.Windows.Forms.ComboBox
    Friend WithEvents txt_Pais As System.Windows.Forms.TextBox
    Friend WithEvents btnBuscar As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cb_Pais As System.Windows.Forms.ComboBox
    Friend WithEvents chkNroInt As System.Windows.Forms.CheckBox

End Class
