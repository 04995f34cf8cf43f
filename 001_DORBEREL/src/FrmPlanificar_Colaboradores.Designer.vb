<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmPlanificar_Colaboradores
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
        Me.GroupBoxPAR = New System.Windows.Forms.GroupBox()
        Me.lbl_Servicio = New System.Windows.Forms.Label()
        Me.lbl_Partido = New System.Windows.Forms.Label()
        Me.dgvCol = New System.Windows.Forms.DataGridView()
        Me.lbl_Colaborador = New System.Windows.Forms.Label()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.GroupBoxPAR.SuspendLayout()
        CType(Me.dgvCol, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBoxPAR
        '
        Me.GroupBoxPAR.Controls.Add(Me.lbl_Servicio)
        Me.GroupBoxPAR.Controls.Add(Me.lbl_Partido)
        Me.GroupBoxPAR.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBoxPAR.Location = New System.Drawing.Point(12, 12)
        Me.GroupBoxPAR.Name = "GroupBoxPAR"
        Me.GroupBoxPAR.Size = New System.Drawing.Size(660, 70)
        Me.GroupBoxPAR.TabIndex = 0
        Me.GroupBoxPAR.TabStop = False
        Me.GroupBoxPAR.Text = "PARTIDO"
        '
        'lbl_Partido
        '
        Me.lbl_Partido.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Partido.ForeColor = System.Drawing.Color.DarkBlue
        Me.lbl_Partido.Location = New System.Drawing.Point(10, 20)
        Me.lbl_Partido.Name = "lbl_Partido"
        Me.lbl_Partido.Size = New System.Drawing.Size(640, 20)
        Me.lbl_Partido.TabIndex = 0
        '
        'lbl_Servicio
        '
        Me.lbl_Servicio.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Servicio.Location = New System.Drawing.Point(10, 44)
        Me.lbl_Servicio.Name = "lbl_Servicio"
        Me.lbl_Servicio.Size = New System.Drawing.Size(640, 18)
        Me.lbl_Servicio.TabIndex = 1
        '
        'dgvCol
        '
        Me.dgvCol.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.dgvCol.BackgroundColor = System.Drawing.Color.White
        Me.dgvCol.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvCol.Location = New System.Drawing.Point(12, 92)
        Me.dgvCol.MultiSelect = False
        Me.dgvCol.Name = "dgvCol"
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgvCol.RowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvCol.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvCol.Size = New System.Drawing.Size(660, 380)
        Me.dgvCol.TabIndex = 1
        '
        'lbl_Colaborador
        '
        Me.lbl_Colaborador.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lbl_Colaborador.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Colaborador.ForeColor = System.Drawing.Color.Red
        Me.lbl_Colaborador.Location = New System.Drawing.Point(12, 490)
        Me.lbl_Colaborador.Name = "lbl_Colaborador"
        Me.lbl_Colaborador.Size = New System.Drawing.Size(460, 20)
        Me.lbl_Colaborador.TabIndex = 2
        '
        'btnAceptar
        '
        Me.btnAceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAceptar.Enabled = False
        Me.btnAceptar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAceptar.ForeColor = System.Drawing.Color.Gray
        Me.btnAceptar.Location = New System.Drawing.Point(492, 480)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(180, 40)
        Me.btnAceptar.TabIndex = 3
        Me.btnAceptar.Text = "PLANIFICAR"
        Me.btnAceptar.UseVisualStyleBackColor = True
        '
        'FrmPlanificar_Colaboradores
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(684, 532)
        Me.Controls.Add(Me.btnAceptar)
        Me.Controls.Add(Me.lbl_Colaborador)
        Me.Controls.Add(Me.dgvCol)
        Me.Controls.Add(Me.GroupBoxPAR)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmPlanificar_Colaboradores"
        Me.ShowInTaskbar = False
        Me.Text = "P L A N I F I C A R"
        Me.GroupBoxPAR.ResumeLayout(False)
        CType(Me.dgvCol, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GroupBoxPAR As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_Partido As System.Windows.Forms.Label
    Friend WithEvents lbl_Servicio As System.Windows.Forms.Label
    Friend WithEvents dgvCol As System.Windows.Forms.DataGridView
    Friend WithEvents lbl_Colaborador As System.Windows.Forms.Label
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
End Class
