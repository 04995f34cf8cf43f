<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmCompeticiones_GENERAR
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCompeticiones_GENERAR))
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.dgvEqu = New System.Windows.Forms.DataGridView()
        Me.GroupBoxEQU = New System.Windows.Forms.GroupBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtBuscarCOM = New System.Windows.Forms.TextBox()
        Me.txtTotalEquCOM = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnEliminarTodos = New System.Windows.Forms.Button()
        Me.dgvEquCOM = New System.Windows.Forms.DataGridView()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtBuscar = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cbDiv = New System.Windows.Forms.ComboBox()
        Me.txtTotalEqu = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cbPais = New System.Windows.Forms.ComboBox()
        Me.btnAñadirTodos = New System.Windows.Forms.Button()
        Me.dgvCompe = New System.Windows.Forms.DataGridView()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.chkJug = New System.Windows.Forms.CheckBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtTabla = New System.Windows.Forms.TextBox()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.ToolStripCOM = New System.Windows.Forms.ToolStrip()
        Me.txtIdCompe = New System.Windows.Forms.ToolStripTextBox()
        Me.txtCompe = New System.Windows.Forms.ToolStripTextBox()
        Me.menuCbCompe = New System.Windows.Forms.ToolStripButton()
        Me.chkTodas = New System.Windows.Forms.CheckBox()
        CType(Me.dgvEqu, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxEQU.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.dgvEquCOM, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.dgvCompe, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox9.SuspendLayout()
        Me.ToolStripCOM.SuspendLayout()
        Me.SuspendLayout()
        '
        'dgvEqu
        '
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.dgvEqu.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvEqu.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvEqu.Location = New System.Drawing.Point(12, 142)
        Me.dgvEqu.Name = "dgvEqu"
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgvEqu.RowsDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvEqu.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvEqu.Size = New System.Drawing.Size(357, 437)
        Me.dgvEqu.TabIndex = 22
        '
        'GroupBoxEQU
        '
        Me.GroupBoxEQU.Controls.Add(Me.GroupBox4)
        Me.GroupBoxEQU.Controls.Add(Me.GroupBox1)
        Me.GroupBoxEQU.Location = New System.Drawing.Point(10, 28)
        Me.GroupBoxEQU.Name = "GroupBoxEQU"
        Me.GroupBoxEQU.Size = New System.Drawing.Size(894, 607)
        Me.GroupBoxEQU.TabIndex = 3
        Me.GroupBoxEQU.TabStop = False
        Me.GroupBoxEQU.Visible = False
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label6)
        Me.GroupBox4.Controls.Add(Me.txtBuscarCOM)
        Me.GroupBox4.Controls.Add(Me.txtTotalEquCOM)
        Me.GroupBox4.Controls.Add(Me.Label2)
        Me.GroupBox4.Controls.Add(Me.btnEliminarTodos)
        Me.GroupBox4.Controls.Add(Me.dgvEquCOM)
        Me.GroupBox4.Location = New System.Drawing.Point(465, 6)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(387, 587)
        Me.GroupBox4.TabIndex = 48
        Me.GroupBox4.TabStop = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Gray
        Me.Label6.Location = New System.Drawing.Point(21, 38)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(51, 15)
        Me.Label6.TabIndex = 57
        Me.Label6.Text = "Buscar"
        '
        'txtBuscarCOM
        '
        Me.txtBuscarCOM.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBuscarCOM.Location = New System.Drawing.Point(85, 31)
        Me.txtBuscarCOM.Name = "txtBuscarCOM"
        Me.txtBuscarCOM.Size = New System.Drawing.Size(219, 21)
        Me.txtBuscarCOM.TabIndex = 56
        '
        'txtTotalEquCOM
        '
        Me.txtTotalEquCOM.Location = New System.Drawing.Point(319, 33)
        Me.txtTotalEquCOM.Name = "txtTotalEquCOM"
        Me.txtTotalEquCOM.Size = New System.Drawing.Size(49, 20)
        Me.txtTotalEquCOM.TabIndex = 53
        Me.txtTotalEquCOM.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(314, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(60, 12)
        Me.Label2.TabIndex = 52
        Me.Label2.Text = "Total Equipos"
        '
        'btnEliminarTodos
        '
        Me.btnEliminarTodos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEliminarTodos.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnEliminarTodos.Image = CType(resources.GetObject("btnEliminarTodos.Image"), System.Drawing.Image)
        Me.btnEliminarTodos.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnEliminarTodos.Location = New System.Drawing.Point(225, 59)
        Me.btnEliminarTodos.Name = "btnEliminarTodos"
        Me.btnEliminarTodos.Size = New System.Drawing.Size(147, 25)
        Me.btnEliminarTodos.TabIndex = 43
        Me.btnEliminarTodos.Text = "Eliminar todos"
        Me.btnEliminarTodos.UseVisualStyleBackColor = True
        '
        'dgvEquCOM
        '
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.dgvEquCOM.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvEquCOM.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvEquCOM.Location = New System.Drawing.Point(14, 87)
        Me.dgvEquCOM.Name = "dgvEquCOM"
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgvEquCOM.RowsDefaultCellStyle = DataGridViewCellStyle4
        Me.dgvEquCOM.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvEquCOM.Size = New System.Drawing.Size(357, 492)
        Me.dgvEquCOM.TabIndex = 42
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.txtBuscar)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.cbDiv)
        Me.GroupBox1.Controls.Add(Me.txtTotalEqu)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.cbPais)
        Me.GroupBox1.Controls.Add(Me.btnAñadirTodos)
        Me.GroupBox1.Controls.Add(Me.dgvEqu)
        Me.GroupBox1.Location = New System.Drawing.Point(18, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(387, 587)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Gray
        Me.Label5.Location = New System.Drawing.Point(14, 38)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(51, 15)
        Me.Label5.TabIndex = 55
        Me.Label5.Text = "Buscar"
        '
        'txtBuscar
        '
        Me.txtBuscar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBuscar.Location = New System.Drawing.Point(82, 32)
        Me.txtBuscar.Name = "txtBuscar"
        Me.txtBuscar.Size = New System.Drawing.Size(224, 21)
        Me.txtBuscar.TabIndex = 5
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Gray
        Me.Label4.Location = New System.Drawing.Point(14, 83)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(58, 15)
        Me.Label4.TabIndex = 54
        Me.Label4.Text = "División"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Gray
        Me.Label3.Location = New System.Drawing.Point(14, 61)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(35, 15)
        Me.Label3.TabIndex = 53
        Me.Label3.Text = "País"
        '
        'cbDiv
        '
        Me.cbDiv.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbDiv.FormattingEnabled = True
        Me.cbDiv.Location = New System.Drawing.Point(82, 83)
        Me.cbDiv.Name = "cbDiv"
        Me.cbDiv.Size = New System.Drawing.Size(284, 23)
        Me.cbDiv.TabIndex = 52
        '
        'txtTotalEqu
        '
        Me.txtTotalEqu.Location = New System.Drawing.Point(312, 33)
        Me.txtTotalEqu.Name = "txtTotalEqu"
        Me.txtTotalEqu.Size = New System.Drawing.Size(49, 20)
        Me.txtTotalEqu.TabIndex = 51
        Me.txtTotalEqu.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(312, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(60, 12)
        Me.Label1.TabIndex = 50
        Me.Label1.Text = "Total Equipos"
        '
        'cbPais
        '
        Me.cbPais.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbPais.FormattingEnabled = True
        Me.cbPais.Location = New System.Drawing.Point(82, 56)
        Me.cbPais.Name = "cbPais"
        Me.cbPais.Size = New System.Drawing.Size(284, 23)
        Me.cbPais.TabIndex = 49
        '
        'btnAñadirTodos
        '
        Me.btnAñadirTodos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAñadirTodos.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnAñadirTodos.Image = CType(resources.GetObject("btnAñadirTodos.Image"), System.Drawing.Image)
        Me.btnAñadirTodos.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAñadirTodos.Location = New System.Drawing.Point(222, 112)
        Me.btnAñadirTodos.Name = "btnAñadirTodos"
        Me.btnAñadirTodos.Size = New System.Drawing.Size(147, 25)
        Me.btnAñadirTodos.TabIndex = 48
        Me.btnAñadirTodos.Text = "Añadir todos"
        Me.btnAñadirTodos.UseVisualStyleBackColor = True
        '
        'dgvCompe
        '
        Me.dgvCompe.BackgroundColor = System.Drawing.Color.White
        Me.dgvCompe.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvCompe.Location = New System.Drawing.Point(9, 28)
        Me.dgvCompe.Name = "dgvCompe"
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgvCompe.RowsDefaultCellStyle = DataGridViewCellStyle5
        Me.dgvCompe.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvCompe.Size = New System.Drawing.Size(889, 13)
        Me.dgvCompe.TabIndex = 4
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.chkTodas)
        Me.GroupBox9.Controls.Add(Me.chkJug)
        Me.GroupBox9.Controls.Add(Me.Label7)
        Me.GroupBox9.Controls.Add(Me.txtTabla)
        Me.GroupBox9.Controls.Add(Me.btnAceptar)
        Me.GroupBox9.Location = New System.Drawing.Point(6, 635)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(899, 76)
        Me.GroupBox9.TabIndex = 20
        Me.GroupBox9.TabStop = False
        '
        'chkJug
        '
        Me.chkJug.AutoSize = True
        Me.chkJug.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkJug.ForeColor = System.Drawing.Color.Gray
        Me.chkJug.Location = New System.Drawing.Point(336, 14)
        Me.chkJug.Name = "chkJug"
        Me.chkJug.Size = New System.Drawing.Size(184, 19)
        Me.chkJug.TabIndex = 58
        Me.chkJug.Text = "¿ Actualizar Jugadores ?"
        Me.chkJug.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Gray
        Me.Label7.Location = New System.Drawing.Point(6, 49)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(89, 15)
        Me.Label7.TabIndex = 57
        Me.Label7.Text = "Actualizando"
        '
        'txtTabla
        '
        Me.txtTabla.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTabla.Location = New System.Drawing.Point(104, 46)
        Me.txtTabla.Name = "txtTabla"
        Me.txtTabla.Size = New System.Drawing.Size(613, 21)
        Me.txtTabla.TabIndex = 56
        '
        'btnAceptar
        '
        Me.btnAceptar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAceptar.Image = CType(resources.GetObject("btnAceptar.Image"), System.Drawing.Image)
        Me.btnAceptar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAceptar.Location = New System.Drawing.Point(759, 32)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(132, 36)
        Me.btnAceptar.TabIndex = 47
        Me.btnAceptar.Text = "Generar"
        Me.btnAceptar.UseVisualStyleBackColor = True
        '
        'ToolStripCOM
        '
        Me.ToolStripCOM.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.txtIdCompe, Me.txtCompe, Me.menuCbCompe})
        Me.ToolStripCOM.Location = New System.Drawing.Point(0, 0)
        Me.ToolStripCOM.Name = "ToolStripCOM"
        Me.ToolStripCOM.Size = New System.Drawing.Size(910, 25)
        Me.ToolStripCOM.TabIndex = 21
        Me.ToolStripCOM.Text = "ToolStrip1"
        '
        'txtIdCompe
        '
        Me.txtIdCompe.BackColor = System.Drawing.Color.White
        Me.txtIdCompe.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIdCompe.ForeColor = System.Drawing.Color.RoyalBlue
        Me.txtIdCompe.Name = "txtIdCompe"
        Me.txtIdCompe.ReadOnly = True
        Me.txtIdCompe.Size = New System.Drawing.Size(70, 25)
        Me.txtIdCompe.TextBox.MinimumSize = New System.Drawing.Size(70, 0)
        Me.txtIdCompe.TextBoxTextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtCompe
        '
        Me.txtCompe.BackColor = System.Drawing.Color.White
        Me.txtCompe.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCompe.ForeColor = System.Drawing.Color.RoyalBlue
        Me.txtCompe.Name = "txtCompe"
        Me.txtCompe.ReadOnly = True
        Me.txtCompe.Size = New System.Drawing.Size(300, 25)
        Me.txtCompe.TextBox.MinimumSize = New System.Drawing.Size(300, 0)
        '
        'menuCbCompe
        '
        Me.menuCbCompe.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.menuCbCompe.Image = CType(resources.GetObject("menuCbCompe.Image"), System.Drawing.Image)
        Me.menuCbCompe.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.menuCbCompe.Name = "menuCbCompe"
        Me.menuCbCompe.Size = New System.Drawing.Size(23, 22)
        Me.menuCbCompe.Text = "ToolStripButton1"
        Me.menuCbCompe.ToolTipText = "Lista de Competiciones"
        '
        'chkTodas
        '
        Me.chkTodas.AutoSize = True
        Me.chkTodas.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkTodas.ForeColor = System.Drawing.Color.Gray
        Me.chkTodas.Location = New System.Drawing.Point(6, 14)
        Me.chkTodas.Name = "chkTodas"
        Me.chkTodas.Size = New System.Drawing.Size(302, 19)
        Me.chkTodas.TabIndex = 60
        Me.chkTodas.Text = "¿ Actualizar en TODAS las competiciones ?"
        Me.chkTodas.UseVisualStyleBackColor = True
        '
        'frmCompeticiones_GENERAR
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(910, 718)
        Me.Controls.Add(Me.dgvCompe)
        Me.Controls.Add(Me.ToolStripCOM)
        Me.Controls.Add(Me.GroupBox9)
        Me.Controls.Add(Me.GroupBoxEQU)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmCompeticiones_GENERAR"
        Me.Text = "frmCompeticiones_GENERAR"
        CType(Me.dgvEqu, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxEQU.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.dgvEquCOM, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.dgvCompe, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.ToolStripCOM.ResumeLayout(False)
        Me.ToolStripCOM.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents dgvEqu As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBoxEQU As System.Windows.Forms.GroupBox
    Friend WithEvents txtBuscar As System.Windows.Forms.TextBox
    Friend WithEvents dgvCompe As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents dgvEquCOM As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents ToolStripCOM As System.Windows.Forms.ToolStrip
    Friend WithEvents txtIdCompe As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents txtCompe As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents menuCbCompe As System.Windows.Forms.ToolStripButton
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents btnAñadirTodos As System.Windows.Forms.Button
    Friend WithEvents btnEliminarTodos As System.Windows.Forms.Button
    Friend WithEvents cbPais As System.Windows.Forms.ComboBox
    Friend WithEvents txtTotalEquCOM As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtTotalEqu As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cbDiv As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtBuscarCOM As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtTabla As System.Windows.Forms.TextBox
    Friend WithEvents chkJug As System.Windows.Forms.CheckBox
    Friend WithEvents chkTodas As System.Windows.Forms.CheckBox
End Class
