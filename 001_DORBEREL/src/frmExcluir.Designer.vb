<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmExcluir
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
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.txt_idCli = New System.Windows.Forms.TextBox()
        Me.cbCli = New System.Windows.Forms.ComboBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cbDep = New System.Windows.Forms.ComboBox()
        Me.dgvSER = New System.Windows.Forms.DataGridView()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cbTipoPro = New System.Windows.Forms.ComboBox()
        Me.btn_Excluir = New System.Windows.Forms.Button()
        Me.dgvCAL = New System.Windows.Forms.DataGridView()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.chk_Excluidos = New System.Windows.Forms.CheckBox()
        Me.btn_Eliminar = New System.Windows.Forms.Button()
        Me.dgvEXC = New System.Windows.Forms.DataGridView()
        Me.chkLoc = New System.Windows.Forms.CheckBox()
        Me.chkVis = New System.Windows.Forms.CheckBox()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.dgvSER, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        CType(Me.dgvCAL, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        CType(Me.dgvEXC, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.txt_idCli)
        Me.GroupBox2.Controls.Add(Me.cbCli)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(12, 2)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(430, 47)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Cliente"
        '
        'txt_idCli
        '
        Me.txt_idCli.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_idCli.Location = New System.Drawing.Point(366, 21)
        Me.txt_idCli.Name = "txt_idCli"
        Me.txt_idCli.Size = New System.Drawing.Size(58, 21)
        Me.txt_idCli.TabIndex = 3
        '
        'cbCli
        '
        Me.cbCli.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbCli.FormattingEnabled = True
        Me.cbCli.Location = New System.Drawing.Point(17, 21)
        Me.cbCli.Name = "cbCli"
        Me.cbCli.Size = New System.Drawing.Size(343, 23)
        Me.cbCli.TabIndex = 0
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Controls.Add(Me.cbDep)
        Me.GroupBox3.Controls.Add(Me.dgvSER)
        Me.GroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(12, 52)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(884, 235)
        Me.GroupBox3.TabIndex = 4
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Servicios"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.Gray
        Me.Label3.Location = New System.Drawing.Point(468, 17)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(58, 15)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Deporte"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cbDep
        '
        Me.cbDep.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbDep.FormattingEnabled = True
        Me.cbDep.Location = New System.Drawing.Point(528, 14)
        Me.cbDep.Name = "cbDep"
        Me.cbDep.Size = New System.Drawing.Size(343, 23)
        Me.cbDep.TabIndex = 1
        '
        'dgvSER
        '
        Me.dgvSER.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvSER.Location = New System.Drawing.Point(11, 42)
        Me.dgvSER.Name = "dgvSER"
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgvSER.RowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvSER.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvSER.Size = New System.Drawing.Size(863, 190)
        Me.dgvSER.TabIndex = 0
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.chkVis)
        Me.GroupBox4.Controls.Add(Me.chkLoc)
        Me.GroupBox4.Controls.Add(Me.Label1)
        Me.GroupBox4.Controls.Add(Me.cbTipoPro)
        Me.GroupBox4.Controls.Add(Me.btn_Excluir)
        Me.GroupBox4.Controls.Add(Me.dgvCAL)
        Me.GroupBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox4.Location = New System.Drawing.Point(12, 293)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(884, 223)
        Me.GroupBox4.TabIndex = 5
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Calendario"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Gray
        Me.Label1.Location = New System.Drawing.Point(456, 17)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(116, 15)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Tipo de Producto"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cbTipoPro
        '
        Me.cbTipoPro.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbTipoPro.FormattingEnabled = True
        Me.cbTipoPro.Location = New System.Drawing.Point(578, 14)
        Me.cbTipoPro.Name = "cbTipoPro"
        Me.cbTipoPro.Size = New System.Drawing.Size(218, 23)
        Me.cbTipoPro.TabIndex = 2
        '
        'btn_Excluir
        '
        Me.btn_Excluir.Location = New System.Drawing.Point(805, 17)
        Me.btn_Excluir.Name = "btn_Excluir"
        Me.btn_Excluir.Size = New System.Drawing.Size(69, 27)
        Me.btn_Excluir.TabIndex = 1
        Me.btn_Excluir.Text = "Excluir"
        Me.btn_Excluir.UseVisualStyleBackColor = True
        '
        'dgvCAL
        '
        Me.dgvCAL.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvCAL.Location = New System.Drawing.Point(11, 43)
        Me.dgvCAL.Name = "dgvCAL"
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgvCAL.RowsDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvCAL.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvCAL.Size = New System.Drawing.Size(785, 170)
        Me.dgvCAL.TabIndex = 0
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.chk_Excluidos)
        Me.GroupBox5.Controls.Add(Me.btn_Eliminar)
        Me.GroupBox5.Controls.Add(Me.dgvEXC)
        Me.GroupBox5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox5.Location = New System.Drawing.Point(12, 522)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(884, 223)
        Me.GroupBox5.TabIndex = 6
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Excluidos"
        '
        'chk_Excluidos
        '
        Me.chk_Excluidos.CheckAlign = System.Drawing.ContentAlignment.TopCenter
        Me.chk_Excluidos.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_Excluidos.Location = New System.Drawing.Point(807, 80)
        Me.chk_Excluidos.Name = "chk_Excluidos"
        Me.chk_Excluidos.Size = New System.Drawing.Size(77, 66)
        Me.chk_Excluidos.TabIndex = 3
        Me.chk_Excluidos.Text = "Sacar Sólo Excluidos del Equipo"
        Me.chk_Excluidos.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chk_Excluidos.UseVisualStyleBackColor = True
        Me.chk_Excluidos.Visible = False
        '
        'btn_Eliminar
        '
        Me.btn_Eliminar.Location = New System.Drawing.Point(805, 23)
        Me.btn_Eliminar.Name = "btn_Eliminar"
        Me.btn_Eliminar.Size = New System.Drawing.Size(69, 27)
        Me.btn_Eliminar.TabIndex = 2
        Me.btn_Eliminar.Text = "Eliminar"
        Me.btn_Eliminar.UseVisualStyleBackColor = True
        '
        'dgvEXC
        '
        Me.dgvEXC.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvEXC.Location = New System.Drawing.Point(11, 23)
        Me.dgvEXC.Name = "dgvEXC"
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgvEXC.RowsDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvEXC.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvEXC.Size = New System.Drawing.Size(785, 190)
        Me.dgvEXC.TabIndex = 0
        '
        'chkLoc
        '
        Me.chkLoc.AutoSize = True
        Me.chkLoc.ForeColor = System.Drawing.Color.Gray
        Me.chkLoc.Location = New System.Drawing.Point(19, 21)
        Me.chkLoc.Name = "chkLoc"
        Me.chkLoc.Size = New System.Drawing.Size(132, 19)
        Me.chkLoc.TabIndex = 5
        Me.chkLoc.Text = "Calendario Casa"
        Me.chkLoc.UseVisualStyleBackColor = True
        '
        'chkVis
        '
        Me.chkVis.AutoSize = True
        Me.chkVis.ForeColor = System.Drawing.Color.Gray
        Me.chkVis.Location = New System.Drawing.Point(182, 20)
        Me.chkVis.Name = "chkVis"
        Me.chkVis.Size = New System.Drawing.Size(137, 19)
        Me.chkVis.TabIndex = 6
        Me.chkVis.Text = "Calendario Fuera"
        Me.chkVis.UseVisualStyleBackColor = True
        '
        'frmExcluir
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(908, 748)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmExcluir"
        Me.ShowInTaskbar = False
        Me.Text = "E X C L U I R      P A R T I D O S"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.dgvSER, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.dgvCAL, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        CType(Me.dgvEXC, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents txt_idCli As System.Windows.Forms.TextBox
    Friend WithEvents cbCli As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents dgvSER As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents btn_Excluir As System.Windows.Forms.Button
    Friend WithEvents dgvCAL As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents btn_Eliminar As System.Windows.Forms.Button
    Friend WithEvents dgvEXC As System.Windows.Forms.DataGridView
    Friend WithEvents cbDep As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents chk_Excluidos As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cbTipoPro As System.Windows.Forms.ComboBox
    Friend WithEvents chkVis As System.Windows.Forms.CheckBox
    Friend WithEvents chkLoc As System.Windows.Forms.CheckBox
End Class
