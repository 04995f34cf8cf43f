<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCompeticiones_FASES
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCompeticiones_FASES))
        Me.gBoxGrupos = New System.Windows.Forms.GroupBox()
        Me.cb_NClasificados = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cb_GrupoInicio = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cb_TGrupos = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cb_NGrupos = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cb_CodFase = New System.Windows.Forms.ComboBox()
        Me.lblTFases = New System.Windows.Forms.Label()
        Me.cb_TFases = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cb_NJornadas = New System.Windows.Forms.ComboBox()
        Me.lblNVictorias = New System.Windows.Forms.Label()
        Me.cb_NVictorias = New System.Windows.Forms.ComboBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cb_Puesto = New System.Windows.Forms.ComboBox()
        Me.lblPuesto = New System.Windows.Forms.Label()
        Me.cb_Grupos = New System.Windows.Forms.ComboBox()
        Me.lblGrupos = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.dgvFases = New System.Windows.Forms.DataGridView()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.btnModificar = New System.Windows.Forms.Button()
        Me.btnEliminar = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.btnGenerar_Cuadro = New System.Windows.Forms.Button()
        Me.cbFases_Cuadro = New System.Windows.Forms.ComboBox()
        Me.gBoxGrupos.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.dgvFases, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'gBoxGrupos
        '
        Me.gBoxGrupos.Controls.Add(Me.cb_NClasificados)
        Me.gBoxGrupos.Controls.Add(Me.Label3)
        Me.gBoxGrupos.Controls.Add(Me.cb_GrupoInicio)
        Me.gBoxGrupos.Controls.Add(Me.Label8)
        Me.gBoxGrupos.Controls.Add(Me.cb_TGrupos)
        Me.gBoxGrupos.Controls.Add(Me.Label7)
        Me.gBoxGrupos.Controls.Add(Me.cb_NGrupos)
        Me.gBoxGrupos.Controls.Add(Me.Label6)
        Me.gBoxGrupos.Location = New System.Drawing.Point(9, 163)
        Me.gBoxGrupos.Name = "gBoxGrupos"
        Me.gBoxGrupos.Size = New System.Drawing.Size(894, 62)
        Me.gBoxGrupos.TabIndex = 1
        Me.gBoxGrupos.TabStop = False
        '
        'cb_NClasificados
        '
        Me.cb_NClasificados.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_NClasificados.FormattingEnabled = True
        Me.cb_NClasificados.Location = New System.Drawing.Point(822, 23)
        Me.cb_NClasificados.Name = "cb_NClasificados"
        Me.cb_NClasificados.Size = New System.Drawing.Size(45, 23)
        Me.cb_NClasificados.TabIndex = 34
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(682, 29)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(140, 15)
        Me.Label3.TabIndex = 33
        Me.Label3.Text = "Número Clasificados"
        '
        'cb_GrupoInicio
        '
        Me.cb_GrupoInicio.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_GrupoInicio.FormattingEnabled = True
        Me.cb_GrupoInicio.Location = New System.Drawing.Point(572, 21)
        Me.cb_GrupoInicio.Name = "cb_GrupoInicio"
        Me.cb_GrupoInicio.Size = New System.Drawing.Size(45, 23)
        Me.cb_GrupoInicio.TabIndex = 32
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(473, 26)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(93, 15)
        Me.Label8.TabIndex = 31
        Me.Label8.Text = "Primer Grupo"
        '
        'cb_TGrupos
        '
        Me.cb_TGrupos.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_TGrupos.FormattingEnabled = True
        Me.cb_TGrupos.Location = New System.Drawing.Point(338, 21)
        Me.cb_TGrupos.Name = "cb_TGrupos"
        Me.cb_TGrupos.Size = New System.Drawing.Size(107, 23)
        Me.cb_TGrupos.TabIndex = 30
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(243, 24)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(85, 15)
        Me.Label7.TabIndex = 29
        Me.Label7.Text = "Tipo Grupos"
        '
        'cb_NGrupos
        '
        Me.cb_NGrupos.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_NGrupos.FormattingEnabled = True
        Me.cb_NGrupos.Location = New System.Drawing.Point(127, 22)
        Me.cb_NGrupos.Name = "cb_NGrupos"
        Me.cb_NGrupos.Size = New System.Drawing.Size(45, 23)
        Me.cb_NGrupos.TabIndex = 1
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(13, 26)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(108, 15)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Número Grupos"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(13, 26)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(120, 15)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Fase competición"
        '
        'cb_CodFase
        '
        Me.cb_CodFase.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_CodFase.FormattingEnabled = True
        Me.cb_CodFase.Location = New System.Drawing.Point(180, 23)
        Me.cb_CodFase.Name = "cb_CodFase"
        Me.cb_CodFase.Size = New System.Drawing.Size(191, 23)
        Me.cb_CodFase.TabIndex = 1
        '
        'lblTFases
        '
        Me.lblTFases.AutoSize = True
        Me.lblTFases.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTFases.Location = New System.Drawing.Point(13, 67)
        Me.lblTFases.Name = "lblTFases"
        Me.lblTFases.Size = New System.Drawing.Size(124, 15)
        Me.lblTFases.TabIndex = 2
        Me.lblTFases.Text = "Tipo Eliminatorias"
        '
        'cb_TFases
        '
        Me.cb_TFases.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_TFases.FormattingEnabled = True
        Me.cb_TFases.Location = New System.Drawing.Point(180, 61)
        Me.cb_TFases.Name = "cb_TFases"
        Me.cb_TFases.Size = New System.Drawing.Size(191, 23)
        Me.cb_TFases.TabIndex = 3
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(384, 23)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(121, 15)
        Me.Label4.TabIndex = 29
        Me.Label4.Text = "Número Jornadas"
        '
        'cb_NJornadas
        '
        Me.cb_NJornadas.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_NJornadas.FormattingEnabled = True
        Me.cb_NJornadas.Location = New System.Drawing.Point(517, 19)
        Me.cb_NJornadas.Name = "cb_NJornadas"
        Me.cb_NJornadas.Size = New System.Drawing.Size(45, 23)
        Me.cb_NJornadas.TabIndex = 30
        '
        'lblNVictorias
        '
        Me.lblNVictorias.AutoSize = True
        Me.lblNVictorias.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNVictorias.Location = New System.Drawing.Point(384, 65)
        Me.lblNVictorias.Name = "lblNVictorias"
        Me.lblNVictorias.Size = New System.Drawing.Size(117, 15)
        Me.lblNVictorias.TabIndex = 31
        Me.lblNVictorias.Text = "Número Victorias"
        '
        'cb_NVictorias
        '
        Me.cb_NVictorias.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_NVictorias.FormattingEnabled = True
        Me.cb_NVictorias.Location = New System.Drawing.Point(517, 61)
        Me.cb_NVictorias.Name = "cb_NVictorias"
        Me.cb_NVictorias.Size = New System.Drawing.Size(45, 23)
        Me.cb_NVictorias.TabIndex = 32
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cb_Puesto)
        Me.GroupBox1.Controls.Add(Me.lblPuesto)
        Me.GroupBox1.Controls.Add(Me.cb_Grupos)
        Me.GroupBox1.Controls.Add(Me.lblGrupos)
        Me.GroupBox1.Controls.Add(Me.cb_NVictorias)
        Me.GroupBox1.Controls.Add(Me.lblNVictorias)
        Me.GroupBox1.Controls.Add(Me.cb_NJornadas)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.cb_TFases)
        Me.GroupBox1.Controls.Add(Me.lblTFases)
        Me.GroupBox1.Controls.Add(Me.cb_CodFase)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 14)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(894, 131)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'cb_Puesto
        '
        Me.cb_Puesto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_Puesto.FormattingEnabled = True
        Me.cb_Puesto.Location = New System.Drawing.Point(180, 100)
        Me.cb_Puesto.Name = "cb_Puesto"
        Me.cb_Puesto.Size = New System.Drawing.Size(191, 23)
        Me.cb_Puesto.TabIndex = 36
        '
        'lblPuesto
        '
        Me.lblPuesto.AutoSize = True
        Me.lblPuesto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPuesto.Location = New System.Drawing.Point(13, 108)
        Me.lblPuesto.Name = "lblPuesto"
        Me.lblPuesto.Size = New System.Drawing.Size(163, 15)
        Me.lblPuesto.TabIndex = 35
        Me.lblPuesto.Text = "Puestos con semifinales"
        '
        'cb_Grupos
        '
        Me.cb_Grupos.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_Grupos.FormattingEnabled = True
        Me.cb_Grupos.Location = New System.Drawing.Point(686, 40)
        Me.cb_Grupos.Name = "cb_Grupos"
        Me.cb_Grupos.Size = New System.Drawing.Size(145, 23)
        Me.cb_Grupos.TabIndex = 34
        '
        'lblGrupos
        '
        Me.lblGrupos.AutoSize = True
        Me.lblGrupos.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGrupos.Location = New System.Drawing.Point(627, 43)
        Me.lblGrupos.Name = "lblGrupos"
        Me.lblGrupos.Size = New System.Drawing.Size(53, 15)
        Me.lblGrupos.TabIndex = 33
        Me.lblGrupos.Text = "Grupos"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.dgvFases)
        Me.GroupBox2.Location = New System.Drawing.Point(14, 330)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(888, 328)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        '
        'dgvFases
        '
        Me.dgvFases.BackgroundColor = System.Drawing.Color.White
        Me.dgvFases.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvFases.Location = New System.Drawing.Point(6, 28)
        Me.dgvFases.Name = "dgvFases"
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgvFases.RowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvFases.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvFases.Size = New System.Drawing.Size(858, 285)
        Me.dgvFases.TabIndex = 5
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.btnAceptar)
        Me.GroupBox9.Controls.Add(Me.btnCancelar)
        Me.GroupBox9.Controls.Add(Me.btnModificar)
        Me.GroupBox9.Controls.Add(Me.btnEliminar)
        Me.GroupBox9.Location = New System.Drawing.Point(12, 268)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(897, 44)
        Me.GroupBox9.TabIndex = 11
        Me.GroupBox9.TabStop = False
        '
        'btnAceptar
        '
        Me.btnAceptar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAceptar.Image = CType(resources.GetObject("btnAceptar.Image"), System.Drawing.Image)
        Me.btnAceptar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAceptar.Location = New System.Drawing.Point(792, 13)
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
        Me.btnCancelar.Location = New System.Drawing.Point(530, 13)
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
        Me.btnModificar.Location = New System.Drawing.Point(268, 13)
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
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.btnGenerar_Cuadro)
        Me.GroupBox3.Controls.Add(Me.cbFases_Cuadro)
        Me.GroupBox3.Location = New System.Drawing.Point(16, 666)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(889, 48)
        Me.GroupBox3.TabIndex = 12
        Me.GroupBox3.TabStop = False
        '
        'btnGenerar_Cuadro
        '
        Me.btnGenerar_Cuadro.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGenerar_Cuadro.Image = CType(resources.GetObject("btnGenerar_Cuadro.Image"), System.Drawing.Image)
        Me.btnGenerar_Cuadro.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnGenerar_Cuadro.Location = New System.Drawing.Point(202, 13)
        Me.btnGenerar_Cuadro.Name = "btnGenerar_Cuadro"
        Me.btnGenerar_Cuadro.Size = New System.Drawing.Size(129, 25)
        Me.btnGenerar_Cuadro.TabIndex = 48
        Me.btnGenerar_Cuadro.Text = "Generar Cuadro"
        Me.btnGenerar_Cuadro.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnGenerar_Cuadro.UseVisualStyleBackColor = True
        '
        'cbFases_Cuadro
        '
        Me.cbFases_Cuadro.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbFases_Cuadro.FormattingEnabled = True
        Me.cbFases_Cuadro.Location = New System.Drawing.Point(12, 14)
        Me.cbFases_Cuadro.Name = "cbFases_Cuadro"
        Me.cbFases_Cuadro.Size = New System.Drawing.Size(171, 23)
        Me.cbFases_Cuadro.TabIndex = 31
        '
        'frmCompeticiones_FASES
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(914, 748)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox9)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.gBoxGrupos)
        Me.Controls.Add(Me.GroupBox1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCompeticiones_FASES"
        Me.ShowInTaskbar = False
        Me.Text = "F A S E S   DE   C O M P E T I C I Ó N"
        Me.gBoxGrupos.ResumeLayout(False)
        Me.gBoxGrupos.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.dgvFases, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gBoxGrupos As System.Windows.Forms.GroupBox
    Friend WithEvents cb_NClasificados As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cb_GrupoInicio As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cb_TGrupos As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cb_NGrupos As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cb_CodFase As System.Windows.Forms.ComboBox
    Friend WithEvents lblTFases As System.Windows.Forms.Label
    Friend WithEvents cb_TFases As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cb_NJornadas As System.Windows.Forms.ComboBox
    Friend WithEvents lblNVictorias As System.Windows.Forms.Label
    Friend WithEvents cb_NVictorias As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cb_Grupos As System.Windows.Forms.ComboBox
    Friend WithEvents lblGrupos As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents dgvFases As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents btnModificar As System.Windows.Forms.Button
    Friend WithEvents btnEliminar As System.Windows.Forms.Button
    Friend WithEvents cb_Puesto As System.Windows.Forms.ComboBox
    Friend WithEvents lblPuesto As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents btnGenerar_Cuadro As System.Windows.Forms.Button
    Friend WithEvents cbFases_Cuadro As System.Windows.Forms.ComboBox
End Class
