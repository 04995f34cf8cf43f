<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTelevisiones_PROG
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTelevisiones_PROG))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cbTV = New System.Windows.Forms.ComboBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.btnFechaMas = New System.Windows.Forms.Button()
        Me.btnFechaMenos = New System.Windows.Forms.Button()
        Me.txtBuscarFec = New System.Windows.Forms.TextBox()
        Me.dgvProg = New System.Windows.Forms.DataGridView()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.cbDep = New System.Windows.Forms.ComboBox()
        Me.GroupBoxFEC = New System.Windows.Forms.GroupBox()
        Me.txtFec = New System.Windows.Forms.TextBox()
        Me.btnCal = New System.Windows.Forms.Button()
        Me.btnBuscar = New System.Windows.Forms.Button()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.txtCompe = New System.Windows.Forms.TextBox()
        Me.cbCompe = New System.Windows.Forms.ComboBox()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.txtCal = New System.Windows.Forms.TextBox()
        Me.cbCal = New System.Windows.Forms.ComboBox()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.cbRetra = New System.Windows.Forms.ComboBox()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.cbProgra = New System.Windows.Forms.ComboBox()
        Me.MonthCalendar1 = New System.Windows.Forms.MonthCalendar()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.btnAñadir = New System.Windows.Forms.Button()
        Me.btnModificar = New System.Windows.Forms.Button()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.btnEliminar = New System.Windows.Forms.Button()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.txtHor = New System.Windows.Forms.TextBox()
        Me.txtIdProgra = New System.Windows.Forms.TextBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.cbJor = New System.Windows.Forms.ComboBox()
        Me.cbFas = New System.Windows.Forms.ComboBox()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.dgvProg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBoxFEC.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cbTV)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(7, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(227, 43)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Televisión"
        '
        'cbTV
        '
        Me.cbTV.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbTV.FormattingEnabled = True
        Me.cbTV.Location = New System.Drawing.Point(10, 15)
        Me.cbTV.MaxDropDownItems = 40
        Me.cbTV.Name = "cbTV"
        Me.cbTV.Size = New System.Drawing.Size(203, 23)
        Me.cbTV.TabIndex = 0
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.btnFechaMas)
        Me.GroupBox2.Controls.Add(Me.btnFechaMenos)
        Me.GroupBox2.Controls.Add(Me.txtBuscarFec)
        Me.GroupBox2.Controls.Add(Me.dgvProg)
        Me.GroupBox2.Location = New System.Drawing.Point(7, 173)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(893, 512)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        '
        'btnFechaMas
        '
        Me.btnFechaMas.Image = CType(resources.GetObject("btnFechaMas.Image"), System.Drawing.Image)
        Me.btnFechaMas.Location = New System.Drawing.Point(863, 12)
        Me.btnFechaMas.Name = "btnFechaMas"
        Me.btnFechaMas.Size = New System.Drawing.Size(25, 25)
        Me.btnFechaMas.TabIndex = 8
        Me.btnFechaMas.UseVisualStyleBackColor = True
        '
        'btnFechaMenos
        '
        Me.btnFechaMenos.Image = CType(resources.GetObject("btnFechaMenos.Image"), System.Drawing.Image)
        Me.btnFechaMenos.Location = New System.Drawing.Point(722, 12)
        Me.btnFechaMenos.Name = "btnFechaMenos"
        Me.btnFechaMenos.Size = New System.Drawing.Size(25, 25)
        Me.btnFechaMenos.TabIndex = 7
        Me.btnFechaMenos.UseVisualStyleBackColor = True
        '
        'txtBuscarFec
        '
        Me.txtBuscarFec.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBuscarFec.Location = New System.Drawing.Point(753, 14)
        Me.txtBuscarFec.MaxLength = 10
        Me.txtBuscarFec.Name = "txtBuscarFec"
        Me.txtBuscarFec.Size = New System.Drawing.Size(105, 22)
        Me.txtBuscarFec.TabIndex = 6
        Me.txtBuscarFec.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'dgvProg
        '
        Me.dgvProg.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvProg.Location = New System.Drawing.Point(6, 45)
        Me.dgvProg.MultiSelect = False
        Me.dgvProg.Name = "dgvProg"
        Me.dgvProg.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvProg.Size = New System.Drawing.Size(880, 457)
        Me.dgvProg.TabIndex = 0
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.cbDep)
        Me.GroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(244, 12)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(221, 43)
        Me.GroupBox3.TabIndex = 4
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Deporte"
        '
        'cbDep
        '
        Me.cbDep.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbDep.FormattingEnabled = True
        Me.cbDep.Location = New System.Drawing.Point(10, 15)
        Me.cbDep.MaxDropDownItems = 40
        Me.cbDep.Name = "cbDep"
        Me.cbDep.Size = New System.Drawing.Size(203, 23)
        Me.cbDep.TabIndex = 0
        '
        'GroupBoxFEC
        '
        Me.GroupBoxFEC.Controls.Add(Me.txtFec)
        Me.GroupBoxFEC.Controls.Add(Me.btnCal)
        Me.GroupBoxFEC.Location = New System.Drawing.Point(619, 72)
        Me.GroupBoxFEC.Name = "GroupBoxFEC"
        Me.GroupBoxFEC.Size = New System.Drawing.Size(158, 43)
        Me.GroupBoxFEC.TabIndex = 5
        Me.GroupBoxFEC.TabStop = False
        Me.GroupBoxFEC.Text = "Fecha (dd-mm-aaaa)"
        '
        'txtFec
        '
        Me.txtFec.Location = New System.Drawing.Point(6, 16)
        Me.txtFec.MaxLength = 10
        Me.txtFec.Name = "txtFec"
        Me.txtFec.Size = New System.Drawing.Size(105, 20)
        Me.txtFec.TabIndex = 5
        Me.txtFec.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnCal
        '
        Me.btnCal.Image = CType(resources.GetObject("btnCal.Image"), System.Drawing.Image)
        Me.btnCal.Location = New System.Drawing.Point(127, 13)
        Me.btnCal.Name = "btnCal"
        Me.btnCal.Size = New System.Drawing.Size(25, 23)
        Me.btnCal.TabIndex = 4
        Me.btnCal.UseVisualStyleBackColor = True
        '
        'btnBuscar
        '
        Me.btnBuscar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBuscar.ForeColor = System.Drawing.Color.Blue
        Me.btnBuscar.Image = CType(resources.GetObject("btnBuscar.Image"), System.Drawing.Image)
        Me.btnBuscar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnBuscar.Location = New System.Drawing.Point(6, 20)
        Me.btnBuscar.Name = "btnBuscar"
        Me.btnBuscar.Size = New System.Drawing.Size(125, 23)
        Me.btnBuscar.TabIndex = 8
        Me.btnBuscar.Text = "Buscar"
        Me.btnBuscar.UseVisualStyleBackColor = True
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.txtCompe)
        Me.GroupBox7.Controls.Add(Me.cbCompe)
        Me.GroupBox7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox7.Location = New System.Drawing.Point(619, 12)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(277, 43)
        Me.GroupBox7.TabIndex = 9
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Competiciones"
        '
        'txtCompe
        '
        Me.txtCompe.Location = New System.Drawing.Point(22, 16)
        Me.txtCompe.Name = "txtCompe"
        Me.txtCompe.Size = New System.Drawing.Size(249, 21)
        Me.txtCompe.TabIndex = 1
        Me.txtCompe.Visible = False
        '
        'cbCompe
        '
        Me.cbCompe.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbCompe.FormattingEnabled = True
        Me.cbCompe.Location = New System.Drawing.Point(10, 15)
        Me.cbCompe.MaxDropDownItems = 40
        Me.cbCompe.Name = "cbCompe"
        Me.cbCompe.Size = New System.Drawing.Size(253, 23)
        Me.cbCompe.TabIndex = 0
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.txtCal)
        Me.GroupBox8.Controls.Add(Me.cbCal)
        Me.GroupBox8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox8.Location = New System.Drawing.Point(7, 71)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(229, 43)
        Me.GroupBox8.TabIndex = 10
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Evento"
        '
        'txtCal
        '
        Me.txtCal.Location = New System.Drawing.Point(18, 16)
        Me.txtCal.Name = "txtCal"
        Me.txtCal.Size = New System.Drawing.Size(199, 21)
        Me.txtCal.TabIndex = 2
        Me.txtCal.Visible = False
        '
        'cbCal
        '
        Me.cbCal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbCal.FormattingEnabled = True
        Me.cbCal.Location = New System.Drawing.Point(10, 15)
        Me.cbCal.MaxDropDownItems = 40
        Me.cbCal.Name = "cbCal"
        Me.cbCal.Size = New System.Drawing.Size(213, 23)
        Me.cbCal.TabIndex = 0
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.cbRetra)
        Me.GroupBox9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox9.Location = New System.Drawing.Point(480, 72)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(132, 43)
        Me.GroupBox9.TabIndex = 11
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "Tipo Retransmisión"
        '
        'cbRetra
        '
        Me.cbRetra.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbRetra.FormattingEnabled = True
        Me.cbRetra.Location = New System.Drawing.Point(10, 15)
        Me.cbRetra.Name = "cbRetra"
        Me.cbRetra.Size = New System.Drawing.Size(112, 23)
        Me.cbRetra.TabIndex = 0
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.cbProgra)
        Me.GroupBox10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox10.Location = New System.Drawing.Point(480, 12)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(132, 43)
        Me.GroupBox10.TabIndex = 12
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "Tipo Programación"
        '
        'cbProgra
        '
        Me.cbProgra.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbProgra.FormattingEnabled = True
        Me.cbProgra.Location = New System.Drawing.Point(10, 15)
        Me.cbProgra.Name = "cbProgra"
        Me.cbProgra.Size = New System.Drawing.Size(112, 23)
        Me.cbProgra.TabIndex = 0
        '
        'MonthCalendar1
        '
        Me.MonthCalendar1.Location = New System.Drawing.Point(740, -9)
        Me.MonthCalendar1.Name = "MonthCalendar1"
        Me.MonthCalendar1.TabIndex = 13
        Me.MonthCalendar1.Visible = False
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.btnAñadir)
        Me.GroupBox5.Controls.Add(Me.btnModificar)
        Me.GroupBox5.Controls.Add(Me.btnCancelar)
        Me.GroupBox5.Controls.Add(Me.btnEliminar)
        Me.GroupBox5.Controls.Add(Me.btnBuscar)
        Me.GroupBox5.Location = New System.Drawing.Point(7, 121)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(892, 54)
        Me.GroupBox5.TabIndex = 14
        Me.GroupBox5.TabStop = False
        '
        'btnAñadir
        '
        Me.btnAñadir.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAñadir.Image = CType(resources.GetObject("btnAñadir.Image"), System.Drawing.Image)
        Me.btnAñadir.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAñadir.Location = New System.Drawing.Point(758, 19)
        Me.btnAñadir.Name = "btnAñadir"
        Me.btnAñadir.Size = New System.Drawing.Size(125, 23)
        Me.btnAñadir.TabIndex = 12
        Me.btnAñadir.Text = "Añadir"
        Me.btnAñadir.UseVisualStyleBackColor = True
        '
        'btnModificar
        '
        Me.btnModificar.Enabled = False
        Me.btnModificar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnModificar.Image = CType(resources.GetObject("btnModificar.Image"), System.Drawing.Image)
        Me.btnModificar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnModificar.Location = New System.Drawing.Point(570, 20)
        Me.btnModificar.Name = "btnModificar"
        Me.btnModificar.Size = New System.Drawing.Size(125, 23)
        Me.btnModificar.TabIndex = 11
        Me.btnModificar.Text = "Modificar"
        Me.btnModificar.UseVisualStyleBackColor = True
        '
        'btnCancelar
        '
        Me.btnCancelar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancelar.Image = CType(resources.GetObject("btnCancelar.Image"), System.Drawing.Image)
        Me.btnCancelar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancelar.Location = New System.Drawing.Point(194, 19)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(125, 23)
        Me.btnCancelar.TabIndex = 10
        Me.btnCancelar.Text = "Cancelar"
        Me.btnCancelar.UseVisualStyleBackColor = True
        '
        'btnEliminar
        '
        Me.btnEliminar.Enabled = False
        Me.btnEliminar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEliminar.Image = CType(resources.GetObject("btnEliminar.Image"), System.Drawing.Image)
        Me.btnEliminar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnEliminar.Location = New System.Drawing.Point(382, 20)
        Me.btnEliminar.Name = "btnEliminar"
        Me.btnEliminar.Size = New System.Drawing.Size(125, 23)
        Me.btnEliminar.TabIndex = 9
        Me.btnEliminar.Text = "Eliminar"
        Me.btnEliminar.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.txtHor)
        Me.GroupBox6.Location = New System.Drawing.Point(783, 71)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(83, 43)
        Me.GroupBox6.TabIndex = 15
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Hora (hhmm)"
        '
        'txtHor
        '
        Me.txtHor.Location = New System.Drawing.Point(16, 17)
        Me.txtHor.MaxLength = 4
        Me.txtHor.Name = "txtHor"
        Me.txtHor.Size = New System.Drawing.Size(50, 20)
        Me.txtHor.TabIndex = 5
        Me.txtHor.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtIdProgra
        '
        Me.txtIdProgra.Location = New System.Drawing.Point(528, 56)
        Me.txtIdProgra.MaxLength = 4
        Me.txtIdProgra.Name = "txtIdProgra"
        Me.txtIdProgra.Size = New System.Drawing.Size(50, 20)
        Me.txtIdProgra.TabIndex = 16
        Me.txtIdProgra.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtIdProgra.Visible = False
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.cbJor)
        Me.GroupBox4.Controls.Add(Me.cbFas)
        Me.GroupBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox4.Location = New System.Drawing.Point(244, 71)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(229, 43)
        Me.GroupBox4.TabIndex = 17
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Fase / Jornada"
        '
        'cbJor
        '
        Me.cbJor.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbJor.FormattingEnabled = True
        Me.cbJor.Location = New System.Drawing.Point(151, 15)
        Me.cbJor.MaxDropDownItems = 40
        Me.cbJor.Name = "cbJor"
        Me.cbJor.Size = New System.Drawing.Size(70, 23)
        Me.cbJor.TabIndex = 1
        '
        'cbFas
        '
        Me.cbFas.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbFas.FormattingEnabled = True
        Me.cbFas.Location = New System.Drawing.Point(10, 15)
        Me.cbFas.MaxDropDownItems = 40
        Me.cbFas.Name = "cbFas"
        Me.cbFas.Size = New System.Drawing.Size(135, 23)
        Me.cbFas.TabIndex = 0
        '
        'frmTelevisiones_PROG
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(910, 694)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox7)
        Me.Controls.Add(Me.txtIdProgra)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox10)
        Me.Controls.Add(Me.GroupBox9)
        Me.Controls.Add(Me.GroupBox8)
        Me.Controls.Add(Me.GroupBoxFEC)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.MonthCalendar1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmTelevisiones_PROG"
        Me.Text = "º"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.dgvProg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBoxFEC.ResumeLayout(False)
        Me.GroupBoxFEC.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents dgvProg As System.Windows.Forms.DataGridView
    Friend WithEvents cbTV As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents cbDep As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBoxFEC As System.Windows.Forms.GroupBox
    Friend WithEvents btnBuscar As System.Windows.Forms.Button
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents cbCompe As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents cbCal As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents cbRetra As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents cbProgra As System.Windows.Forms.ComboBox
    Friend WithEvents txtCompe As System.Windows.Forms.TextBox
    Friend WithEvents txtCal As System.Windows.Forms.TextBox
    Friend WithEvents MonthCalendar1 As System.Windows.Forms.MonthCalendar
    Friend WithEvents btnCal As System.Windows.Forms.Button
    Friend WithEvents txtFec As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents txtHor As System.Windows.Forms.TextBox
    Friend WithEvents btnAñadir As System.Windows.Forms.Button
    Friend WithEvents btnModificar As System.Windows.Forms.Button
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents btnEliminar As System.Windows.Forms.Button
    Friend WithEvents txtIdProgra As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents cbJor As System.Windows.Forms.ComboBox
    Friend WithEvents cbFas As System.Windows.Forms.ComboBox
    Friend WithEvents txtBuscarFec As System.Windows.Forms.TextBox
    Friend WithEvents btnFechaMas As System.Windows.Forms.Button
    Friend WithEvents btnFechaMenos As System.Windows.Forms.Button
End Class
