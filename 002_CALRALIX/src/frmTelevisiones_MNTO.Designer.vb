<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTelevisiones_MNTO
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.dgvTV = New System.Windows.Forms.DataGridView()
        Me.GroupBoxNOM = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txt_nbTV = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txt_idTV = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txt_Descripcion = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txt_NombreCorto = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cb_idCategoria = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cb_idTipo = New System.Windows.Forms.ComboBox()
        Me.GroupBoxSER = New System.Windows.Forms.GroupBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txt_Servicios = New System.Windows.Forms.TextBox()
        Me.grpCompuesta = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.dgvTVs = New System.Windows.Forms.DataGridView()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.dgvTVsSel = New System.Windows.Forms.DataGridView()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.btnEliminar = New System.Windows.Forms.Button()
        Me.btnModificar = New System.Windows.Forms.Button()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        CType(Me.dgvTV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxNOM.SuspendLayout()
        Me.GroupBoxSER.SuspendLayout()
        Me.grpCompuesta.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.dgvTVs, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvTVsSel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.dgvTV)
        Me.GroupBox1.Location = New System.Drawing.Point(11, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(330, 620)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'dgvTV
        '
        Me.dgvTV.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvTV.MultiSelect = False
        Me.dgvTV.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvTV.Location = New System.Drawing.Point(8, 20)
        Me.dgvTV.Name = "dgvTV"
        Me.dgvTV.Size = New System.Drawing.Size(314, 590)
        Me.dgvTV.TabIndex = 1
        '
        'GroupBoxNOM
        '
        Me.GroupBoxNOM.Controls.Add(Me.Label1)
        Me.GroupBoxNOM.Controls.Add(Me.txt_nbTV)
        Me.GroupBoxNOM.Controls.Add(Me.Label2)
        Me.GroupBoxNOM.Controls.Add(Me.txt_idTV)
        Me.GroupBoxNOM.Controls.Add(Me.Label3)
        Me.GroupBoxNOM.Controls.Add(Me.txt_Descripcion)
        Me.GroupBoxNOM.Controls.Add(Me.Label4)
        Me.GroupBoxNOM.Controls.Add(Me.txt_NombreCorto)
        Me.GroupBoxNOM.Controls.Add(Me.Label5)
        Me.GroupBoxNOM.Controls.Add(Me.cb_idCategoria)
        Me.GroupBoxNOM.Controls.Add(Me.Label6)
        Me.GroupBoxNOM.Controls.Add(Me.cb_idTipo)
        Me.GroupBoxNOM.Location = New System.Drawing.Point(351, 12)
        Me.GroupBoxNOM.Name = "GroupBoxNOM"
        Me.GroupBoxNOM.Size = New System.Drawing.Size(549, 190)
        Me.GroupBoxNOM.TabIndex = 2
        Me.GroupBoxNOM.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(15, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(72, 15)
        Me.Label1.Text = "Televisión"
        Me.Label1.TabIndex = 3
        '
        'txt_nbTV
        '
        Me.txt_nbTV.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_nbTV.MaxLength = 100
        Me.txt_nbTV.Location = New System.Drawing.Point(18, 38)
        Me.txt_nbTV.Name = "txt_nbTV"
        Me.txt_nbTV.Size = New System.Drawing.Size(400, 21)
        Me.txt_nbTV.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(427, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(40, 15)
        Me.Label2.Text = "id TV"
        Me.Label2.TabIndex = 5
        '
        'txt_idTV
        '
        Me.txt_idTV.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_idTV.BackColor = System.Drawing.Color.SkyBlue
        Me.txt_idTV.ReadOnly = True
        Me.txt_idTV.TabStop = False
        Me.txt_idTV.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txt_idTV.Location = New System.Drawing.Point(430, 38)
        Me.txt_idTV.Name = "txt_idTV"
        Me.txt_idTV.Size = New System.Drawing.Size(83, 21)
        Me.txt_idTV.TabIndex = 6
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(15, 68)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(85, 15)
        Me.Label3.Text = "Descripción"
        Me.Label3.TabIndex = 7
        '
        'txt_Descripcion
        '
        Me.txt_Descripcion.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_Descripcion.MaxLength = 100
        Me.txt_Descripcion.Location = New System.Drawing.Point(18, 86)
        Me.txt_Descripcion.Name = "txt_Descripcion"
        Me.txt_Descripcion.Size = New System.Drawing.Size(400, 21)
        Me.txt_Descripcion.TabIndex = 8
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(427, 68)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(95, 15)
        Me.Label4.Text = "Nombre Corto"
        Me.Label4.TabIndex = 9
        '
        'txt_NombreCorto
        '
        Me.txt_NombreCorto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_NombreCorto.MaxLength = 20
        Me.txt_NombreCorto.Location = New System.Drawing.Point(430, 86)
        Me.txt_NombreCorto.Name = "txt_NombreCorto"
        Me.txt_NombreCorto.Size = New System.Drawing.Size(100, 21)
        Me.txt_NombreCorto.TabIndex = 10
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(15, 116)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(70, 15)
        Me.Label5.Text = "Categoría"
        Me.Label5.TabIndex = 11
        '
        'cb_idCategoria
        '
        Me.cb_idCategoria.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_idCategoria.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cb_idCategoria.Location = New System.Drawing.Point(18, 134)
        Me.cb_idCategoria.Name = "cb_idCategoria"
        Me.cb_idCategoria.Size = New System.Drawing.Size(190, 23)
        Me.cb_idCategoria.TabIndex = 12
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(225, 116)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(35, 15)
        Me.Label6.Text = "Tipo"
        Me.Label6.TabIndex = 13
        '
        'cb_idTipo
        '
        Me.cb_idTipo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_idTipo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cb_idTipo.Location = New System.Drawing.Point(228, 134)
        Me.cb_idTipo.Name = "cb_idTipo"
        Me.cb_idTipo.Size = New System.Drawing.Size(190, 23)
        Me.cb_idTipo.TabIndex = 14
        '
        'GroupBoxSER
        '
        Me.GroupBoxSER.Controls.Add(Me.Label7)
        Me.GroupBoxSER.Controls.Add(Me.txt_Servicios)
        Me.GroupBoxSER.Location = New System.Drawing.Point(351, 208)
        Me.GroupBoxSER.Name = "GroupBoxSER"
        Me.GroupBoxSER.Size = New System.Drawing.Size(549, 60)
        Me.GroupBoxSER.TabIndex = 15
        Me.GroupBoxSER.TabStop = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(15, 25)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(65, 15)
        Me.Label7.Text = "Servicios"
        Me.Label7.TabIndex = 16
        '
        'txt_Servicios
        '
        Me.txt_Servicios.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_Servicios.ReadOnly = True
        Me.txt_Servicios.TabStop = False
        Me.txt_Servicios.Location = New System.Drawing.Point(100, 22)
        Me.txt_Servicios.Name = "txt_Servicios"
        Me.txt_Servicios.Size = New System.Drawing.Size(430, 21)
        Me.txt_Servicios.TabIndex = 17
        '
        'grpCompuesta
        '
        Me.grpCompuesta.Controls.Add(Me.GroupBox2)
        Me.grpCompuesta.Visible = False
        Me.grpCompuesta.Location = New System.Drawing.Point(351, 274)
        Me.grpCompuesta.Name = "grpCompuesta"
        Me.grpCompuesta.Size = New System.Drawing.Size(549, 358)
        Me.grpCompuesta.TabIndex = 18
        Me.grpCompuesta.TabStop = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.dgvTVs)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.dgvTVsSel)
        Me.GroupBox2.Location = New System.Drawing.Point(6, 12)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(537, 340)
        Me.GroupBox2.TabIndex = 19
        Me.GroupBox2.TabStop = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(6, 10)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(90, 15)
        Me.Label8.Text = "Televisiones"
        Me.Label8.TabIndex = 20
        '
        'dgvTVs
        '
        Me.dgvTVs.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvTVs.MultiSelect = False
        Me.dgvTVs.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvTVs.Location = New System.Drawing.Point(6, 28)
        Me.dgvTVs.Name = "dgvTVs"
        Me.dgvTVs.Size = New System.Drawing.Size(255, 304)
        Me.dgvTVs.TabIndex = 21
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(274, 10)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(200, 15)
        Me.Label9.Text = "Televisiones de la compuesta"
        Me.Label9.TabIndex = 22
        '
        'dgvTVsSel
        '
        Me.dgvTVsSel.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvTVsSel.MultiSelect = False
        Me.dgvTVsSel.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvTVsSel.Location = New System.Drawing.Point(274, 28)
        Me.dgvTVsSel.Name = "dgvTVsSel"
        Me.dgvTVsSel.Size = New System.Drawing.Size(255, 304)
        Me.dgvTVsSel.TabIndex = 23
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.btnEliminar)
        Me.GroupBox4.Controls.Add(Me.btnModificar)
        Me.GroupBox4.Controls.Add(Me.btnCancelar)
        Me.GroupBox4.Controls.Add(Me.btnAceptar)
        Me.GroupBox4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBox4.Location = New System.Drawing.Point(11, 640)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(892, 44)
        Me.GroupBox4.TabIndex = 24
        Me.GroupBox4.TabStop = False
        '
        'btnEliminar
        '
        Me.btnEliminar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEliminar.Enabled = False
        Me.btnEliminar.Location = New System.Drawing.Point(6, 13)
        Me.btnEliminar.Name = "btnEliminar"
        Me.btnEliminar.Size = New System.Drawing.Size(80, 25)
        Me.btnEliminar.Text = "Eliminar"
        Me.btnEliminar.TabIndex = 25
        Me.btnEliminar.UseVisualStyleBackColor = True
        '
        'btnModificar
        '
        Me.btnModificar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnModificar.Enabled = False
        Me.btnModificar.Location = New System.Drawing.Point(202, 13)
        Me.btnModificar.Name = "btnModificar"
        Me.btnModificar.Size = New System.Drawing.Size(80, 25)
        Me.btnModificar.Text = "Modificar"
        Me.btnModificar.TabIndex = 26
        Me.btnModificar.UseVisualStyleBackColor = True
        '
        'btnCancelar
        '
        Me.btnCancelar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancelar.Location = New System.Drawing.Point(594, 13)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(80, 25)
        Me.btnCancelar.Text = "Cancelar"
        Me.btnCancelar.TabIndex = 27
        Me.btnCancelar.UseVisualStyleBackColor = True
        '
        'btnAceptar
        '
        Me.btnAceptar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAceptar.Location = New System.Drawing.Point(790, 13)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(80, 25)
        Me.btnAceptar.Text = "Aceptar"
        Me.btnAceptar.TabIndex = 28
        Me.btnAceptar.UseVisualStyleBackColor = True
        '
        'frmTelevisiones_MNTO
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(910, 694)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.grpCompuesta)
        Me.Controls.Add(Me.GroupBoxSER)
        Me.Controls.Add(Me.GroupBoxNOM)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmTelevisiones_MNTO"
        Me.Text = "frmTelevisiones_MNTO"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.dgvTV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxNOM.ResumeLayout(False)
        Me.GroupBoxNOM.PerformLayout()
        Me.GroupBoxSER.ResumeLayout(False)
        Me.GroupBoxSER.PerformLayout()
        Me.grpCompuesta.ResumeLayout(False)
        Me.grpCompuesta.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.dgvTVs, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvTVsSel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents dgvTV As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBoxNOM As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txt_nbTV As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txt_idTV As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txt_Descripcion As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txt_NombreCorto As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cb_idCategoria As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cb_idTipo As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBoxSER As System.Windows.Forms.GroupBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txt_Servicios As System.Windows.Forms.TextBox
    Friend WithEvents grpCompuesta As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents dgvTVs As System.Windows.Forms.DataGridView
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents dgvTVsSel As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents btnEliminar As System.Windows.Forms.Button
    Friend WithEvents btnModificar As System.Windows.Forms.Button
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
End Class
