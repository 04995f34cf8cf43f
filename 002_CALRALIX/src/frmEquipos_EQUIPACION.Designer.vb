<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEquipos_EQUIPACION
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEquipos_EQUIPACION))
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.GroupBoxNOM = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txt_idEquipo = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txt_nbEquipo = New System.Windows.Forms.TextBox()
        Me.GroupBoxDGV = New System.Windows.Forms.GroupBox()
        Me.dgvEqu = New System.Windows.Forms.DataGridView()
        Me.btnMaxi = New System.Windows.Forms.Button()
        Me.GroupBoxDep = New System.Windows.Forms.GroupBox()
        Me.cbTipoEquipo = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtBuscar = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cbCompe = New System.Windows.Forms.ComboBox()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.picModelo = New System.Windows.Forms.PictureBox()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBoxNOM.SuspendLayout()
        Me.GroupBoxDGV.SuspendLayout()
        CType(Me.dgvEqu, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxDep.SuspendLayout()
        CType(Me.picModelo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.btnAceptar)
        Me.GroupBox9.Controls.Add(Me.btnCancelar)
        Me.GroupBox9.Location = New System.Drawing.Point(377, 640)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(527, 44)
        Me.GroupBox9.TabIndex = 19
        Me.GroupBox9.TabStop = False
        '
        'btnAceptar
        '
        Me.btnAceptar.Enabled = False
        Me.btnAceptar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAceptar.Image = CType(resources.GetObject("btnAceptar.Image"), System.Drawing.Image)
        Me.btnAceptar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAceptar.Location = New System.Drawing.Point(433, 13)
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
        Me.btnCancelar.Location = New System.Drawing.Point(12, 10)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(80, 25)
        Me.btnCancelar.TabIndex = 46
        Me.btnCancelar.Text = "Cancelar"
        Me.btnCancelar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnCancelar.UseVisualStyleBackColor = True
        '
        'GroupBoxNOM
        '
        Me.GroupBoxNOM.Controls.Add(Me.Label3)
        Me.GroupBoxNOM.Controls.Add(Me.txt_idEquipo)
        Me.GroupBoxNOM.Controls.Add(Me.Label5)
        Me.GroupBoxNOM.Controls.Add(Me.txt_nbEquipo)
        Me.GroupBoxNOM.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBoxNOM.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBoxNOM.Location = New System.Drawing.Point(377, 7)
        Me.GroupBoxNOM.Name = "GroupBoxNOM"
        Me.GroupBoxNOM.Size = New System.Drawing.Size(527, 66)
        Me.GroupBoxNOM.TabIndex = 21
        Me.GroupBoxNOM.TabStop = False
        Me.GroupBoxNOM.Text = "Equipo"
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
        'txt_idEquipo
        '
        Me.txt_idEquipo.BackColor = System.Drawing.Color.SkyBlue
        Me.txt_idEquipo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_idEquipo.Location = New System.Drawing.Point(425, 31)
        Me.txt_idEquipo.Name = "txt_idEquipo"
        Me.txt_idEquipo.Size = New System.Drawing.Size(96, 21)
        Me.txt_idEquipo.TabIndex = 9
        Me.txt_idEquipo.TabStop = False
        Me.txt_idEquipo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(449, 16)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(64, 15)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "idEquipo"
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
        Me.GroupBoxDGV.Controls.Add(Me.dgvEqu)
        Me.GroupBoxDGV.Controls.Add(Me.btnMaxi)
        Me.GroupBoxDGV.Controls.Add(Me.GroupBoxDep)
        Me.GroupBoxDGV.Location = New System.Drawing.Point(7, 7)
        Me.GroupBoxDGV.Name = "GroupBoxDGV"
        Me.GroupBoxDGV.Size = New System.Drawing.Size(360, 682)
        Me.GroupBoxDGV.TabIndex = 22
        Me.GroupBoxDGV.TabStop = False
        '
        'dgvEqu
        '
        Me.dgvEqu.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvEqu.Location = New System.Drawing.Point(5, 111)
        Me.dgvEqu.Name = "dgvEqu"
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgvEqu.RowsDefaultCellStyle = DataGridViewCellStyle4
        Me.dgvEqu.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvEqu.Size = New System.Drawing.Size(350, 564)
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
        Me.GroupBoxDep.Controls.Add(Me.Label6)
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
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(4, 64)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(46, 13)
        Me.Label6.TabIndex = 15
        Me.Label6.Text = "Buscar"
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
        'picModelo
        '
        Me.picModelo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picModelo.Image = CType(resources.GetObject("picModelo.Image"), System.Drawing.Image)
        Me.picModelo.Location = New System.Drawing.Point(871, 79)
        Me.picModelo.Name = "picModelo"
        Me.picModelo.Size = New System.Drawing.Size(27, 31)
        Me.picModelo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.picModelo.TabIndex = 23
        Me.picModelo.TabStop = False
        Me.picModelo.Visible = False
        '
        'frmEquipos_EQUIPACION
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(910, 694)
        Me.Controls.Add(Me.picModelo)
        Me.Controls.Add(Me.GroupBoxDGV)
        Me.Controls.Add(Me.GroupBoxNOM)
        Me.Controls.Add(Me.GroupBox9)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmEquipos_EQUIPACION"
        Me.Text = "frmEquipos_EQUIPACION"
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBoxNOM.ResumeLayout(False)
        Me.GroupBoxNOM.PerformLayout()
        Me.GroupBoxDGV.ResumeLayout(False)
        CType(Me.dgvEqu, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxDep.ResumeLayout(False)
        Me.GroupBoxDep.PerformLayout()
        CType(Me.picModelo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents GroupBoxNOM As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txt_idEquipo As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txt_nbEquipo As System.Windows.Forms.TextBox
    Friend WithEvents GroupBoxDGV As System.Windows.Forms.GroupBox
    Friend WithEvents dgvEqu As System.Windows.Forms.DataGridView
    Friend WithEvents btnMaxi As System.Windows.Forms.Button
    Friend WithEvents GroupBoxDep As System.Windows.Forms.GroupBox
    Friend WithEvents cbTipoEquipo As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtBuscar As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cbCompe As System.Windows.Forms.ComboBox
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents picModelo As System.Windows.Forms.PictureBox
End Class
