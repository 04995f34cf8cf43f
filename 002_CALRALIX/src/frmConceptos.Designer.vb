<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmConceptos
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
        Me.txtidTipo = New System.Windows.Forms.TextBox()
        Me.txtIdConcepto = New System.Windows.Forms.TextBox()
        Me.txtDescri = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Btnid = New System.Windows.Forms.Button()
        Me.btnEliminar = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtidDep = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtDescriCorta = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.cbTabla = New System.Windows.Forms.ComboBox()
        Me.cbTipo = New System.Windows.Forms.ComboBox()
        Me.grpTit = New System.Windows.Forms.GroupBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.dgvCon = New System.Windows.Forms.DataGridView()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GrupoTipos = New System.Windows.Forms.GroupBox()
        Me.cbTipos = New System.Windows.Forms.ComboBox()
        Me.GrupoDeportes = New System.Windows.Forms.GroupBox()
        Me.cbDep = New System.Windows.Forms.ComboBox()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.grpTit.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.dgvCon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrupoTipos.SuspendLayout()
        Me.GrupoDeportes.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtidTipo
        '
        Me.txtidTipo.Enabled = False
        Me.txtidTipo.Location = New System.Drawing.Point(318, 17)
        Me.txtidTipo.Name = "txtidTipo"
        Me.txtidTipo.Size = New System.Drawing.Size(36, 21)
        Me.txtidTipo.TabIndex = 45
        '
        'txtIdConcepto
        '
        Me.txtIdConcepto.Location = New System.Drawing.Point(110, 43)
        Me.txtIdConcepto.Name = "txtIdConcepto"
        Me.txtIdConcepto.Size = New System.Drawing.Size(73, 21)
        Me.txtIdConcepto.TabIndex = 46
        '
        'txtDescri
        '
        Me.txtDescri.Location = New System.Drawing.Point(110, 74)
        Me.txtDescri.Name = "txtDescri"
        Me.txtDescri.Size = New System.Drawing.Size(288, 21)
        Me.txtDescri.TabIndex = 47
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(270, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(47, 15)
        Me.Label1.TabIndex = 48
        Me.Label1.Text = "idTipo"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(12, 46)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(79, 15)
        Me.Label2.TabIndex = 49
        Me.Label2.Text = "idConcepto"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(12, 77)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(83, 15)
        Me.Label3.TabIndex = 50
        Me.Label3.Text = "Descripción"
        '
        'btnAceptar
        '
        Me.btnAceptar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAceptar.Location = New System.Drawing.Point(300, 180)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(98, 26)
        Me.btnAceptar.TabIndex = 51
        Me.btnAceptar.Text = "Aceptar"
        Me.btnAceptar.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Btnid)
        Me.GroupBox1.Controls.Add(Me.btnEliminar)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.txtidDep)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.txtDescriCorta)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.btnAceptar)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.txtDescri)
        Me.GroupBox1.Controls.Add(Me.txtIdConcepto)
        Me.GroupBox1.Controls.Add(Me.txtidTipo)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(473, 175)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(408, 224)
        Me.GroupBox1.TabIndex = 52
        Me.GroupBox1.TabStop = False
        '
        'Btnid
        '
        Me.Btnid.Location = New System.Drawing.Point(189, 43)
        Me.Btnid.Name = "Btnid"
        Me.Btnid.Size = New System.Drawing.Size(75, 21)
        Me.Btnid.TabIndex = 58
        Me.Btnid.Text = "Obtener id"
        Me.Btnid.UseVisualStyleBackColor = True
        '
        'btnEliminar
        '
        Me.btnEliminar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEliminar.Location = New System.Drawing.Point(15, 180)
        Me.btnEliminar.Name = "btnEliminar"
        Me.btnEliminar.Size = New System.Drawing.Size(98, 26)
        Me.btnEliminar.TabIndex = 57
        Me.btnEliminar.Text = "Eliminar"
        Me.btnEliminar.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(12, 16)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(70, 15)
        Me.Label5.TabIndex = 56
        Me.Label5.Text = "idDeporte"
        '
        'txtidDep
        '
        Me.txtidDep.Enabled = False
        Me.txtidDep.Location = New System.Drawing.Point(110, 13)
        Me.txtidDep.Name = "txtidDep"
        Me.txtidDep.Size = New System.Drawing.Size(36, 21)
        Me.txtidDep.TabIndex = 55
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(12, 107)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(96, 15)
        Me.Label4.TabIndex = 53
        Me.Label4.Text = "Nombre Corto"
        Me.Label4.Visible = False
        '
        'txtDescriCorta
        '
        Me.txtDescriCorta.Location = New System.Drawing.Point(110, 104)
        Me.txtDescriCorta.Name = "txtDescriCorta"
        Me.txtDescriCorta.Size = New System.Drawing.Size(288, 21)
        Me.txtDescriCorta.TabIndex = 52
        Me.txtDescriCorta.Visible = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.cbTabla)
        Me.GroupBox2.Location = New System.Drawing.Point(28, 8)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(297, 46)
        Me.GroupBox2.TabIndex = 53
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Tablas"
        '
        'cbTabla
        '
        Me.cbTabla.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbTabla.FormattingEnabled = True
        Me.cbTabla.Location = New System.Drawing.Point(13, 19)
        Me.cbTabla.Name = "cbTabla"
        Me.cbTabla.Size = New System.Drawing.Size(266, 23)
        Me.cbTabla.TabIndex = 50
        '
        'cbTipo
        '
        Me.cbTipo.Enabled = False
        Me.cbTipo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbTipo.FormattingEnabled = True
        Me.cbTipo.Location = New System.Drawing.Point(12, 19)
        Me.cbTipo.Name = "cbTipo"
        Me.cbTipo.Size = New System.Drawing.Size(266, 23)
        Me.cbTipo.TabIndex = 52
        '
        'grpTit
        '
        Me.grpTit.Controls.Add(Me.cbTipo)
        Me.grpTit.Location = New System.Drawing.Point(378, 61)
        Me.grpTit.Name = "grpTit"
        Me.grpTit.Size = New System.Drawing.Size(296, 46)
        Me.grpTit.TabIndex = 54
        Me.grpTit.TabStop = False
        Me.grpTit.Text = "Títulos"
        Me.grpTit.Visible = False
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.dgvCon)
        Me.GroupBox4.Location = New System.Drawing.Point(28, 175)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(439, 547)
        Me.GroupBox4.TabIndex = 55
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Conceptos"
        '
        'dgvCon
        '
        Me.dgvCon.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvCon.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column3, Me.Column1, Me.Column2, Me.Column4})
        Me.dgvCon.Location = New System.Drawing.Point(12, 28)
        Me.dgvCon.Name = "dgvCon"
        Me.dgvCon.ReadOnly = True
        Me.dgvCon.RowHeadersVisible = False
        Me.dgvCon.Size = New System.Drawing.Size(410, 511)
        Me.dgvCon.TabIndex = 0
        '
        'Column3
        '
        Me.Column3.HeaderText = "Deporte"
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        Me.Column3.Width = 150
        '
        'Column1
        '
        Me.Column1.HeaderText = "ID"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.Width = 50
        '
        'Column2
        '
        Me.Column2.HeaderText = "Descripción"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.Width = 200
        '
        'Column4
        '
        Me.Column4.HeaderText = "idDeporte"
        Me.Column4.Name = "Column4"
        Me.Column4.ReadOnly = True
        '
        'GrupoTipos
        '
        Me.GrupoTipos.Controls.Add(Me.cbTipos)
        Me.GrupoTipos.Location = New System.Drawing.Point(28, 113)
        Me.GrupoTipos.Name = "GrupoTipos"
        Me.GrupoTipos.Size = New System.Drawing.Size(297, 46)
        Me.GrupoTipos.TabIndex = 56
        Me.GrupoTipos.TabStop = False
        Me.GrupoTipos.Text = "Conceptos"
        '
        'cbTipos
        '
        Me.cbTipos.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbTipos.FormattingEnabled = True
        Me.cbTipos.Location = New System.Drawing.Point(13, 19)
        Me.cbTipos.Name = "cbTipos"
        Me.cbTipos.Size = New System.Drawing.Size(266, 23)
        Me.cbTipos.TabIndex = 50
        '
        'GrupoDeportes
        '
        Me.GrupoDeportes.Controls.Add(Me.cbDep)
        Me.GrupoDeportes.Location = New System.Drawing.Point(28, 61)
        Me.GrupoDeportes.Name = "GrupoDeportes"
        Me.GrupoDeportes.Size = New System.Drawing.Size(297, 46)
        Me.GrupoDeportes.TabIndex = 57
        Me.GrupoDeportes.TabStop = False
        Me.GrupoDeportes.Text = "Deportes"
        '
        'cbDep
        '
        Me.cbDep.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbDep.FormattingEnabled = True
        Me.cbDep.Location = New System.Drawing.Point(13, 19)
        Me.cbDep.Name = "cbDep"
        Me.cbDep.Size = New System.Drawing.Size(266, 23)
        Me.cbDep.TabIndex = 50
        '
        'frmConceptos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(914, 726)
        Me.Controls.Add(Me.GrupoDeportes)
        Me.Controls.Add(Me.GrupoTipos)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.grpTit)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "frmConceptos"
        Me.Text = "Definición de conceptos"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.grpTit.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        CType(Me.dgvCon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrupoTipos.ResumeLayout(False)
        Me.GrupoDeportes.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents txtidTipo As System.Windows.Forms.TextBox
    Friend WithEvents txtIdConcepto As System.Windows.Forms.TextBox
    Friend WithEvents txtDescri As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtDescriCorta As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtidDep As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents cbTabla As System.Windows.Forms.ComboBox
    Friend WithEvents cbTipo As System.Windows.Forms.ComboBox
    Friend WithEvents grpTit As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents GrupoTipos As System.Windows.Forms.GroupBox
    Friend WithEvents cbTipos As System.Windows.Forms.ComboBox
    Friend WithEvents dgvCon As System.Windows.Forms.DataGridView
    Friend WithEvents GrupoDeportes As System.Windows.Forms.GroupBox
    Friend WithEvents cbDep As System.Windows.Forms.ComboBox
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnEliminar As System.Windows.Forms.Button
    Friend WithEvents Btnid As System.Windows.Forms.Button
End Class
