<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEquipos_COMPE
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEquipos_COMPE))
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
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
        Me.GroupBoxNOM = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txt_idEquipo = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txt_nbEquipo = New System.Windows.Forms.TextBox()
        Me.dgvCom = New System.Windows.Forms.DataGridView()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.chkTemp = New System.Windows.Forms.CheckBox()
        Me.Btn_Salvar = New System.Windows.Forms.Button()
        Me.GroupBoxDGV.SuspendLayout()
        CType(Me.dgvEqu, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxDep.SuspendLayout()
        Me.GroupBoxNOM.SuspendLayout()
        CType(Me.dgvCom, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBoxDGV
        '
        Me.GroupBoxDGV.Controls.Add(Me.dgvEqu)
        Me.GroupBoxDGV.Controls.Add(Me.btnMaxi)
        Me.GroupBoxDGV.Controls.Add(Me.GroupBoxDep)
        Me.GroupBoxDGV.Location = New System.Drawing.Point(7, 6)
        Me.GroupBoxDGV.Name = "GroupBoxDGV"
        Me.GroupBoxDGV.Size = New System.Drawing.Size(360, 682)
        Me.GroupBoxDGV.TabIndex = 24
        Me.GroupBoxDGV.TabStop = False
        '
        'dgvEqu
        '
        Me.dgvEqu.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvEqu.Location = New System.Drawing.Point(5, 111)
        Me.dgvEqu.Name = "dgvEqu"
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgvEqu.RowsDefaultCellStyle = DataGridViewCellStyle1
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
        'GroupBoxNOM
        '
        Me.GroupBoxNOM.Controls.Add(Me.Label3)
        Me.GroupBoxNOM.Controls.Add(Me.txt_idEquipo)
        Me.GroupBoxNOM.Controls.Add(Me.Label5)
        Me.GroupBoxNOM.Controls.Add(Me.txt_nbEquipo)
        Me.GroupBoxNOM.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBoxNOM.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBoxNOM.Location = New System.Drawing.Point(377, 6)
        Me.GroupBoxNOM.Name = "GroupBoxNOM"
        Me.GroupBoxNOM.Size = New System.Drawing.Size(527, 66)
        Me.GroupBoxNOM.TabIndex = 23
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
        'dgvCom
        '
        Me.dgvCom.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvCom.Location = New System.Drawing.Point(6, 39)
        Me.dgvCom.Name = "dgvCom"
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgvCom.RowsDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvCom.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvCom.Size = New System.Drawing.Size(509, 559)
        Me.dgvCom.TabIndex = 25
        Me.dgvCom.TabStop = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Btn_Salvar)
        Me.GroupBox1.Controls.Add(Me.chkTemp)
        Me.GroupBox1.Controls.Add(Me.dgvCom)
        Me.GroupBox1.Location = New System.Drawing.Point(379, 83)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(524, 604)
        Me.GroupBox1.TabIndex = 26
        Me.GroupBox1.TabStop = False
        '
        'chkTemp
        '
        Me.chkTemp.AutoSize = True
        Me.chkTemp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkTemp.Location = New System.Drawing.Point(364, 11)
        Me.chkTemp.Name = "chkTemp"
        Me.chkTemp.Size = New System.Drawing.Size(154, 17)
        Me.chkTemp.TabIndex = 26
        Me.chkTemp.Text = "Todas las Temporadas"
        Me.chkTemp.UseVisualStyleBackColor = True
        '
        'Btn_Salvar
        '
        Me.Btn_Salvar.Location = New System.Drawing.Point(9, 11)
        Me.Btn_Salvar.Name = "Btn_Salvar"
        Me.Btn_Salvar.Size = New System.Drawing.Size(151, 22)
        Me.Btn_Salvar.TabIndex = 27
        Me.Btn_Salvar.Text = "Salvar modificaciones"
        Me.Btn_Salvar.UseVisualStyleBackColor = True
        '
        'frmEquipos_COMPE
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(910, 694)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBoxDGV)
        Me.Controls.Add(Me.GroupBoxNOM)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmEquipos_COMPE"
        Me.Text = "frmEquipos_COMPE"
        Me.GroupBoxDGV.ResumeLayout(False)
        CType(Me.dgvEqu, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxDep.ResumeLayout(False)
        Me.GroupBoxDep.PerformLayout()
        Me.GroupBoxNOM.ResumeLayout(False)
        Me.GroupBoxNOM.PerformLayout()
        CType(Me.dgvCom, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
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
    Friend WithEvents GroupBoxNOM As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txt_idEquipo As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txt_nbEquipo As System.Windows.Forms.TextBox
    Friend WithEvents dgvCom As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents chkTemp As System.Windows.Forms.CheckBox
    Friend WithEvents Btn_Salvar As System.Windows.Forms.Button
End Class
