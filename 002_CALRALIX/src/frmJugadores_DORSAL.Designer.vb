<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmJugadores_DORSAL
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmJugadores_DORSAL))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GroupBoxDGV = New System.Windows.Forms.GroupBox()
        Me.txtTotalCheck = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnInicializarDEM = New System.Windows.Forms.Button()
        Me.txt_abrEquipo = New System.Windows.Forms.TextBox()
        Me.txt_idEquipo = New System.Windows.Forms.TextBox()
        Me.txt_nbEquipo = New System.Windows.Forms.TextBox()
        Me.btnBuscar = New System.Windows.Forms.Button()
        Me.btnInicializar = New System.Windows.Forms.Button()
        Me.dgvEqu = New System.Windows.Forms.DataGridView()
        Me.txtTotalJug = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.GroupBoxEQU = New System.Windows.Forms.GroupBox()
        Me.picDgvEqu = New System.Windows.Forms.PictureBox()
        Me.txtidEquipo = New System.Windows.Forms.TextBox()
        Me.LBL_cbTipoEquipo = New System.Windows.Forms.Label()
        Me.txtBuscar = New System.Windows.Forms.TextBox()
        Me.lbl_nbEquipo = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.cbTipoEquipo = New System.Windows.Forms.ComboBox()
        Me.txtnbEquipo = New System.Windows.Forms.TextBox()
        Me.dgvJug = New System.Windows.Forms.DataGridView()
        Me.chkCorren = New System.Windows.Forms.CheckBox()
        Me.btnNoCorren = New System.Windows.Forms.Button()
        Me.btnCorren = New System.Windows.Forms.Button()
        Me.btnActualizar = New System.Windows.Forms.Button()
        Me.txtTotalAct = New System.Windows.Forms.TextBox()
        Me.GroupBoxDGV.SuspendLayout()
        CType(Me.dgvEqu, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxEQU.SuspendLayout()
        CType(Me.picDgvEqu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvJug, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBoxDGV
        '
        Me.GroupBoxDGV.Controls.Add(Me.txtTotalCheck)
        Me.GroupBoxDGV.Controls.Add(Me.Label1)
        Me.GroupBoxDGV.Controls.Add(Me.btnInicializarDEM)
        Me.GroupBoxDGV.Controls.Add(Me.txt_abrEquipo)
        Me.GroupBoxDGV.Controls.Add(Me.txt_idEquipo)
        Me.GroupBoxDGV.Controls.Add(Me.txt_nbEquipo)
        Me.GroupBoxDGV.Controls.Add(Me.btnBuscar)
        Me.GroupBoxDGV.Controls.Add(Me.btnInicializar)
        Me.GroupBoxDGV.Controls.Add(Me.dgvEqu)
        Me.GroupBoxDGV.Controls.Add(Me.txtTotalJug)
        Me.GroupBoxDGV.Controls.Add(Me.Label15)
        Me.GroupBoxDGV.Controls.Add(Me.GroupBoxEQU)
        Me.GroupBoxDGV.Controls.Add(Me.dgvJug)
        Me.GroupBoxDGV.Controls.Add(Me.chkCorren)
        Me.GroupBoxDGV.Location = New System.Drawing.Point(7, 7)
        Me.GroupBoxDGV.Name = "GroupBoxDGV"
        Me.GroupBoxDGV.Size = New System.Drawing.Size(891, 642)
        Me.GroupBoxDGV.TabIndex = 19
        Me.GroupBoxDGV.TabStop = False
        '
        'txtTotalCheck
        '
        Me.txtTotalCheck.Location = New System.Drawing.Point(347, 99)
        Me.txtTotalCheck.Name = "txtTotalCheck"
        Me.txtTotalCheck.Size = New System.Drawing.Size(49, 20)
        Me.txtTotalCheck.TabIndex = 63
        Me.txtTotalCheck.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(342, 83)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(62, 13)
        Me.Label1.TabIndex = 62
        Me.Label1.Text = "Marcados"
        '
        'btnInicializarDEM
        '
        Me.btnInicializarDEM.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnInicializarDEM.Image = CType(resources.GetObject("btnInicializarDEM.Image"), System.Drawing.Image)
        Me.btnInicializarDEM.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnInicializarDEM.Location = New System.Drawing.Point(601, 51)
        Me.btnInicializarDEM.Name = "btnInicializarDEM"
        Me.btnInicializarDEM.Size = New System.Drawing.Size(280, 35)
        Me.btnInicializarDEM.TabIndex = 60
        Me.btnInicializarDEM.Text = "Poner como ""NO corren próxima carrera"" a todos los Corredores"
        Me.btnInicializarDEM.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btnInicializarDEM.UseVisualStyleBackColor = True
        Me.btnInicializarDEM.Visible = False
        '
        'txt_abrEquipo
        '
        Me.txt_abrEquipo.Enabled = False
        Me.txt_abrEquipo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_abrEquipo.Location = New System.Drawing.Point(730, 97)
        Me.txt_abrEquipo.MaxLength = 100
        Me.txt_abrEquipo.Name = "txt_abrEquipo"
        Me.txt_abrEquipo.Size = New System.Drawing.Size(71, 21)
        Me.txt_abrEquipo.TabIndex = 59
        '
        'txt_idEquipo
        '
        Me.txt_idEquipo.Enabled = False
        Me.txt_idEquipo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_idEquipo.Location = New System.Drawing.Point(657, 97)
        Me.txt_idEquipo.MaxLength = 100
        Me.txt_idEquipo.Name = "txt_idEquipo"
        Me.txt_idEquipo.Size = New System.Drawing.Size(71, 21)
        Me.txt_idEquipo.TabIndex = 58
        '
        'txt_nbEquipo
        '
        Me.txt_nbEquipo.Enabled = False
        Me.txt_nbEquipo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_nbEquipo.Location = New System.Drawing.Point(402, 97)
        Me.txt_nbEquipo.MaxLength = 100
        Me.txt_nbEquipo.Name = "txt_nbEquipo"
        Me.txt_nbEquipo.Size = New System.Drawing.Size(254, 21)
        Me.txt_nbEquipo.TabIndex = 57
        '
        'btnBuscar
        '
        Me.btnBuscar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBuscar.Image = CType(resources.GetObject("btnBuscar.Image"), System.Drawing.Image)
        Me.btnBuscar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnBuscar.Location = New System.Drawing.Point(358, 12)
        Me.btnBuscar.Name = "btnBuscar"
        Me.btnBuscar.Size = New System.Drawing.Size(227, 35)
        Me.btnBuscar.TabIndex = 56
        Me.btnBuscar.Text = "Sacar todos los corredores que corren la próxima carrera"
        Me.btnBuscar.UseVisualStyleBackColor = True
        Me.btnBuscar.Visible = False
        '
        'btnInicializar
        '
        Me.btnInicializar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnInicializar.Image = CType(resources.GetObject("btnInicializar.Image"), System.Drawing.Image)
        Me.btnInicializar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnInicializar.Location = New System.Drawing.Point(601, 10)
        Me.btnInicializar.Name = "btnInicializar"
        Me.btnInicializar.Size = New System.Drawing.Size(280, 35)
        Me.btnInicializar.TabIndex = 55
        Me.btnInicializar.Text = "Quitar Dorsales de todos los Corredores para empezar una nueva carrera"
        Me.btnInicializar.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btnInicializar.UseVisualStyleBackColor = True
        Me.btnInicializar.Visible = False
        '
        'dgvEqu
        '
        Me.dgvEqu.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.dgvEqu.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvEqu.Location = New System.Drawing.Point(6, 180)
        Me.dgvEqu.Name = "dgvEqu"
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgvEqu.RowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvEqu.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvEqu.Size = New System.Drawing.Size(343, 35)
        Me.dgvEqu.TabIndex = 54
        Me.dgvEqu.Visible = False
        '
        'txtTotalJug
        '
        Me.txtTotalJug.Location = New System.Drawing.Point(835, 99)
        Me.txtTotalJug.Name = "txtTotalJug"
        Me.txtTotalJug.Size = New System.Drawing.Size(49, 20)
        Me.txtTotalJug.TabIndex = 53
        Me.txtTotalJug.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(800, 102)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(36, 13)
        Me.Label15.TabIndex = 52
        Me.Label15.Text = "Total"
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
        'dgvJug
        '
        Me.dgvJug.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvJug.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvJug.Location = New System.Drawing.Point(6, 122)
        Me.dgvJug.Name = "dgvJug"
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgvJug.RowsDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvJug.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgvJug.Size = New System.Drawing.Size(881, 514)
        Me.dgvJug.TabIndex = 21
        Me.dgvJug.TabStop = False
        '
        'chkCorren
        '
        Me.chkCorren.AutoSize = True
        Me.chkCorren.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCorren.Location = New System.Drawing.Point(8, 101)
        Me.chkCorren.Name = "chkCorren"
        Me.chkCorren.Size = New System.Drawing.Size(262, 17)
        Me.chkCorren.TabIndex = 61
        Me.chkCorren.Text = "Sacar sólo los que corren próxima carrera"
        Me.chkCorren.UseVisualStyleBackColor = True
        '
        'btnNoCorren
        '
        Me.btnNoCorren.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNoCorren.Image = CType(resources.GetObject("btnNoCorren.Image"), System.Drawing.Image)
        Me.btnNoCorren.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnNoCorren.Location = New System.Drawing.Point(13, 653)
        Me.btnNoCorren.Name = "btnNoCorren"
        Me.btnNoCorren.Size = New System.Drawing.Size(144, 35)
        Me.btnNoCorren.TabIndex = 48
        Me.btnNoCorren.Text = "Marcar todos como Resto Corredores"
        Me.btnNoCorren.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnNoCorren.UseVisualStyleBackColor = True
        Me.btnNoCorren.Visible = False
        '
        'btnCorren
        '
        Me.btnCorren.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCorren.Image = CType(resources.GetObject("btnCorren.Image"), System.Drawing.Image)
        Me.btnCorren.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCorren.Location = New System.Drawing.Point(207, 653)
        Me.btnCorren.Name = "btnCorren"
        Me.btnCorren.Size = New System.Drawing.Size(157, 35)
        Me.btnCorren.TabIndex = 50
        Me.btnCorren.Text = "Marcar todos como Corren próxima Carrera"
        Me.btnCorren.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnCorren.UseVisualStyleBackColor = True
        Me.btnCorren.Visible = False
        '
        'btnActualizar
        '
        Me.btnActualizar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnActualizar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnActualizar.Image = CType(resources.GetObject("btnActualizar.Image"), System.Drawing.Image)
        Me.btnActualizar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnActualizar.Location = New System.Drawing.Point(542, 661)
        Me.btnActualizar.Name = "btnActualizar"
        Me.btnActualizar.Size = New System.Drawing.Size(286, 25)
        Me.btnActualizar.TabIndex = 71
        Me.btnActualizar.Text = "Actualizar Dorsales / Corren próxima carrera"
        Me.btnActualizar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnActualizar.UseVisualStyleBackColor = True
        '
        'txtTotalAct
        '
        Me.txtTotalAct.Location = New System.Drawing.Point(834, 661)
        Me.txtTotalAct.Name = "txtTotalAct"
        Me.txtTotalAct.Size = New System.Drawing.Size(64, 20)
        Me.txtTotalAct.TabIndex = 72
        Me.txtTotalAct.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'frmJugadores_DORSAL
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(910, 710)
        Me.Controls.Add(Me.txtTotalAct)
        Me.Controls.Add(Me.btnActualizar)
        Me.Controls.Add(Me.btnCorren)
        Me.Controls.Add(Me.btnNoCorren)
        Me.Controls.Add(Me.GroupBoxDGV)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmJugadores_DORSAL"
        Me.ShowInTaskbar = False
        Me.Text = "frmJugadores_DORSAL"
        Me.GroupBoxDGV.ResumeLayout(False)
        Me.GroupBoxDGV.PerformLayout()
        CType(Me.dgvEqu, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxEQU.ResumeLayout(False)
        Me.GroupBoxEQU.PerformLayout()
        CType(Me.picDgvEqu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvJug, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBoxDGV As System.Windows.Forms.GroupBox
    Friend WithEvents dgvEqu As System.Windows.Forms.DataGridView
    Friend WithEvents txtTotalJug As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents GroupBoxEQU As System.Windows.Forms.GroupBox
    Friend WithEvents picDgvEqu As System.Windows.Forms.PictureBox
    Friend WithEvents txtidEquipo As System.Windows.Forms.TextBox
    Friend WithEvents LBL_cbTipoEquipo As System.Windows.Forms.Label
    Friend WithEvents txtBuscar As System.Windows.Forms.TextBox
    Friend WithEvents lbl_nbEquipo As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cbTipoEquipo As System.Windows.Forms.ComboBox
    Friend WithEvents txtnbEquipo As System.Windows.Forms.TextBox
    Friend WithEvents dgvJug As System.Windows.Forms.DataGridView
    Friend WithEvents btnNoCorren As System.Windows.Forms.Button
    Friend WithEvents btnCorren As System.Windows.Forms.Button
    Friend WithEvents btnActualizar As System.Windows.Forms.Button
    Friend WithEvents btnInicializar As System.Windows.Forms.Button
    Friend WithEvents btnBuscar As System.Windows.Forms.Button
    Friend WithEvents txt_abrEquipo As System.Windows.Forms.TextBox
    Friend WithEvents txt_idEquipo As System.Windows.Forms.TextBox
    Friend WithEvents txt_nbEquipo As System.Windows.Forms.TextBox
    Friend WithEvents btnInicializarDEM As System.Windows.Forms.Button
    Friend WithEvents chkCorren As System.Windows.Forms.CheckBox
    Friend WithEvents txtTotalAct As System.Windows.Forms.TextBox
    Friend WithEvents txtTotalCheck As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label

End Class
