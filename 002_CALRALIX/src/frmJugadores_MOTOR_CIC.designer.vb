<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmJugadores_MOTOR_CIC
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmJugadores_MOTOR_CIC))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.chkOcultar = New System.Windows.Forms.CheckBox()
        Me.btnActualizar = New System.Windows.Forms.Button()
        Me.btnEliminarTodos = New System.Windows.Forms.Button()
        Me.dgvMntoCOM = New System.Windows.Forms.DataGridView()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtBuscarCOM = New System.Windows.Forms.TextBox()
        Me.txtTotalCOM = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtCom = New System.Windows.Forms.TextBox()
        Me.cbCom = New System.Windows.Forms.ComboBox()
        Me.GroupBoxJUG = New System.Windows.Forms.GroupBox()
        Me.GroupBoxEQU = New System.Windows.Forms.GroupBox()
        Me.chkTodos = New System.Windows.Forms.CheckBox()
        Me.picDgvEqu = New System.Windows.Forms.PictureBox()
        Me.txtidEquipo = New System.Windows.Forms.TextBox()
        Me.txtnbEquipo = New System.Windows.Forms.TextBox()
        Me.GroupBoxEQU_JUG = New System.Windows.Forms.GroupBox()
        Me.dgvEqu = New System.Windows.Forms.DataGridView()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtTotal = New System.Windows.Forms.TextBox()
        Me.txtBuscar = New System.Windows.Forms.TextBox()
        Me.dgvMnto = New System.Windows.Forms.DataGridView()
        Me.btnCambioDorsales = New System.Windows.Forms.Button()
        Me.GroupBox4.SuspendLayout()
        CType(Me.dgvMntoCOM, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBoxJUG.SuspendLayout()
        Me.GroupBoxEQU.SuspendLayout()
        CType(Me.picDgvEqu, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxEQU_JUG.SuspendLayout()
        CType(Me.dgvEqu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvMnto, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.chkOcultar)
        Me.GroupBox4.Controls.Add(Me.btnActualizar)
        Me.GroupBox4.Controls.Add(Me.btnEliminarTodos)
        Me.GroupBox4.Controls.Add(Me.dgvMntoCOM)
        Me.GroupBox4.Controls.Add(Me.Label6)
        Me.GroupBox4.Controls.Add(Me.txtBuscarCOM)
        Me.GroupBox4.Controls.Add(Me.txtTotalCOM)
        Me.GroupBox4.Controls.Add(Me.Label2)
        Me.GroupBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.GroupBox4.Location = New System.Drawing.Point(387, 73)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(505, 632)
        Me.GroupBox4.TabIndex = 51
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Jugadores que participan en la competición"
        '
        'chkOcultar
        '
        Me.chkOcultar.AutoSize = True
        Me.chkOcultar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkOcultar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkOcultar.Location = New System.Drawing.Point(16, 67)
        Me.chkOcultar.Name = "chkOcultar"
        Me.chkOcultar.Size = New System.Drawing.Size(358, 19)
        Me.chkOcultar.TabIndex = 75
        Me.chkOcultar.Text = "Mostrar solo los jugadores del equipo seleccionado"
        Me.chkOcultar.UseVisualStyleBackColor = True
        '
        'btnActualizar
        '
        Me.btnActualizar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnActualizar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnActualizar.Image = CType(resources.GetObject("btnActualizar.Image"), System.Drawing.Image)
        Me.btnActualizar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnActualizar.Location = New System.Drawing.Point(329, 596)
        Me.btnActualizar.Name = "btnActualizar"
        Me.btnActualizar.Size = New System.Drawing.Size(170, 25)
        Me.btnActualizar.TabIndex = 72
        Me.btnActualizar.Text = "Actualizar Competición"
        Me.btnActualizar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnActualizar.UseVisualStyleBackColor = True
        '
        'btnEliminarTodos
        '
        Me.btnEliminarTodos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEliminarTodos.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnEliminarTodos.Image = CType(resources.GetObject("btnEliminarTodos.Image"), System.Drawing.Image)
        Me.btnEliminarTodos.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnEliminarTodos.Location = New System.Drawing.Point(16, 596)
        Me.btnEliminarTodos.Name = "btnEliminarTodos"
        Me.btnEliminarTodos.Size = New System.Drawing.Size(147, 25)
        Me.btnEliminarTodos.TabIndex = 71
        Me.btnEliminarTodos.Text = "Limpiar Lista"
        Me.btnEliminarTodos.UseVisualStyleBackColor = True
        '
        'dgvMntoCOM
        '
        Me.dgvMntoCOM.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvMntoCOM.Location = New System.Drawing.Point(11, 90)
        Me.dgvMntoCOM.Name = "dgvMntoCOM"
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.Black
        Me.dgvMntoCOM.RowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvMntoCOM.Size = New System.Drawing.Size(488, 500)
        Me.dgvMntoCOM.TabIndex = 58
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
        'txtTotalCOM
        '
        Me.txtTotalCOM.Location = New System.Drawing.Point(319, 33)
        Me.txtTotalCOM.Name = "txtTotalCOM"
        Me.txtTotalCOM.Size = New System.Drawing.Size(49, 21)
        Me.txtTotalCOM.TabIndex = 53
        Me.txtTotalCOM.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(314, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(70, 12)
        Me.Label2.TabIndex = 52
        Me.Label2.Text = "Total Jugadores"
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.btnCambioDorsales)
        Me.GroupBox6.Controls.Add(Me.Label4)
        Me.GroupBox6.Controls.Add(Me.txtCom)
        Me.GroupBox6.Controls.Add(Me.cbCom)
        Me.GroupBox6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.GroupBox6.Location = New System.Drawing.Point(12, 4)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(880, 62)
        Me.GroupBox6.TabIndex = 70
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Competiciones"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(10, 43)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(289, 12)
        Me.Label4.TabIndex = 69
        Me.Label4.Text = "Tiene que estar generala la competición con los equipos que participan"
        '
        'txtCom
        '
        Me.txtCom.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCom.Location = New System.Drawing.Point(362, 20)
        Me.txtCom.Name = "txtCom"
        Me.txtCom.ReadOnly = True
        Me.txtCom.Size = New System.Drawing.Size(71, 20)
        Me.txtCom.TabIndex = 68
        Me.txtCom.TabStop = False
        Me.txtCom.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cbCom
        '
        Me.cbCom.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbCom.FormattingEnabled = True
        Me.cbCom.Location = New System.Drawing.Point(6, 20)
        Me.cbCom.Name = "cbCom"
        Me.cbCom.Size = New System.Drawing.Size(350, 23)
        Me.cbCom.TabIndex = 66
        '
        'GroupBoxJUG
        '
        Me.GroupBoxJUG.Controls.Add(Me.GroupBoxEQU)
        Me.GroupBoxJUG.Controls.Add(Me.GroupBoxEQU_JUG)
        Me.GroupBoxJUG.Enabled = False
        Me.GroupBoxJUG.Location = New System.Drawing.Point(13, 73)
        Me.GroupBoxJUG.Name = "GroupBoxJUG"
        Me.GroupBoxJUG.Size = New System.Drawing.Size(368, 632)
        Me.GroupBoxJUG.TabIndex = 70
        Me.GroupBoxJUG.TabStop = False
        '
        'GroupBoxEQU
        '
        Me.GroupBoxEQU.Controls.Add(Me.chkTodos)
        Me.GroupBoxEQU.Controls.Add(Me.picDgvEqu)
        Me.GroupBoxEQU.Controls.Add(Me.txtidEquipo)
        Me.GroupBoxEQU.Controls.Add(Me.txtnbEquipo)
        Me.GroupBoxEQU.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBoxEQU.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.GroupBoxEQU.Location = New System.Drawing.Point(8, 14)
        Me.GroupBoxEQU.Name = "GroupBoxEQU"
        Me.GroupBoxEQU.Size = New System.Drawing.Size(353, 64)
        Me.GroupBoxEQU.TabIndex = 65
        Me.GroupBoxEQU.TabStop = False
        Me.GroupBoxEQU.Text = "Equipos"
        '
        'chkTodos
        '
        Me.chkTodos.AutoSize = True
        Me.chkTodos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkTodos.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkTodos.Location = New System.Drawing.Point(5, 43)
        Me.chkTodos.Name = "chkTodos"
        Me.chkTodos.Size = New System.Drawing.Size(340, 17)
        Me.chkTodos.TabIndex = 68
        Me.chkTodos.Text = "Sacar todos los Jugadores de los Equipos participantes"
        Me.chkTodos.UseVisualStyleBackColor = True
        '
        'picDgvEqu
        '
        Me.picDgvEqu.Image = CType(resources.GetObject("picDgvEqu.Image"), System.Drawing.Image)
        Me.picDgvEqu.Location = New System.Drawing.Point(230, 18)
        Me.picDgvEqu.Name = "picDgvEqu"
        Me.picDgvEqu.Size = New System.Drawing.Size(20, 20)
        Me.picDgvEqu.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picDgvEqu.TabIndex = 21
        Me.picDgvEqu.TabStop = False
        '
        'txtidEquipo
        '
        Me.txtidEquipo.Location = New System.Drawing.Point(253, 18)
        Me.txtidEquipo.Name = "txtidEquipo"
        Me.txtidEquipo.ReadOnly = True
        Me.txtidEquipo.Size = New System.Drawing.Size(86, 21)
        Me.txtidEquipo.TabIndex = 29
        Me.txtidEquipo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtnbEquipo
        '
        Me.txtnbEquipo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtnbEquipo.Location = New System.Drawing.Point(3, 18)
        Me.txtnbEquipo.Name = "txtnbEquipo"
        Me.txtnbEquipo.Size = New System.Drawing.Size(221, 21)
        Me.txtnbEquipo.TabIndex = 20
        '
        'GroupBoxEQU_JUG
        '
        Me.GroupBoxEQU_JUG.Controls.Add(Me.dgvEqu)
        Me.GroupBoxEQU_JUG.Controls.Add(Me.Label5)
        Me.GroupBoxEQU_JUG.Controls.Add(Me.Label3)
        Me.GroupBoxEQU_JUG.Controls.Add(Me.txtTotal)
        Me.GroupBoxEQU_JUG.Controls.Add(Me.txtBuscar)
        Me.GroupBoxEQU_JUG.Controls.Add(Me.dgvMnto)
        Me.GroupBoxEQU_JUG.Location = New System.Drawing.Point(8, 75)
        Me.GroupBoxEQU_JUG.Name = "GroupBoxEQU_JUG"
        Me.GroupBoxEQU_JUG.Size = New System.Drawing.Size(347, 546)
        Me.GroupBoxEQU_JUG.TabIndex = 67
        Me.GroupBoxEQU_JUG.TabStop = False
        '
        'dgvEqu
        '
        Me.dgvEqu.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.dgvEqu.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvEqu.Location = New System.Drawing.Point(3, 56)
        Me.dgvEqu.Name = "dgvEqu"
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgvEqu.RowsDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvEqu.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvEqu.Size = New System.Drawing.Size(338, 32)
        Me.dgvEqu.TabIndex = 66
        Me.dgvEqu.Visible = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(287, 13)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(25, 12)
        Me.Label5.TabIndex = 68
        Me.Label5.Text = "Total"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Gray
        Me.Label3.Location = New System.Drawing.Point(10, 29)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(51, 15)
        Me.Label3.TabIndex = 67
        Me.Label3.Text = "Buscar"
        '
        'txtTotal
        '
        Me.txtTotal.Location = New System.Drawing.Point(280, 28)
        Me.txtTotal.Name = "txtTotal"
        Me.txtTotal.Size = New System.Drawing.Size(49, 20)
        Me.txtTotal.TabIndex = 65
        Me.txtTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtBuscar
        '
        Me.txtBuscar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBuscar.Location = New System.Drawing.Point(70, 26)
        Me.txtBuscar.Name = "txtBuscar"
        Me.txtBuscar.Size = New System.Drawing.Size(198, 21)
        Me.txtBuscar.TabIndex = 63
        '
        'dgvMnto
        '
        Me.dgvMnto.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvMnto.Location = New System.Drawing.Point(11, 56)
        Me.dgvMnto.Name = "dgvMnto"
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgvMnto.RowsDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvMnto.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvMnto.Size = New System.Drawing.Size(318, 484)
        Me.dgvMnto.TabIndex = 62
        '
        'btnCambioDorsales
        '
        Me.btnCambioDorsales.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCambioDorsales.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnCambioDorsales.Image = CType(resources.GetObject("btnCambioDorsales.Image"), System.Drawing.Image)
        Me.btnCambioDorsales.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCambioDorsales.Location = New System.Drawing.Point(670, 20)
        Me.btnCambioDorsales.Name = "btnCambioDorsales"
        Me.btnCambioDorsales.Size = New System.Drawing.Size(191, 25)
        Me.btnCambioDorsales.TabIndex = 73
        Me.btnCambioDorsales.Text = "Cambio Masivo de Dorsales"
        Me.btnCambioDorsales.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnCambioDorsales.UseVisualStyleBackColor = True
        Me.btnCambioDorsales.Visible = False
        '
        'frmJugadores_MOTOR_CIC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(910, 710)
        Me.Controls.Add(Me.GroupBoxJUG)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.GroupBox4)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmJugadores_MOTOR_CIC"
        Me.Text = "JUGADORES"
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.dgvMntoCOM, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBoxJUG.ResumeLayout(False)
        Me.GroupBoxEQU.ResumeLayout(False)
        Me.GroupBoxEQU.PerformLayout()
        CType(Me.picDgvEqu, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxEQU_JUG.ResumeLayout(False)
        Me.GroupBoxEQU_JUG.PerformLayout()
        CType(Me.dgvEqu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvMnto, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtBuscarCOM As System.Windows.Forms.TextBox
    Friend WithEvents txtTotalCOM As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dgvMntoCOM As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents txtCom As System.Windows.Forms.TextBox
    Friend WithEvents cbCom As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btnActualizar As System.Windows.Forms.Button
    Friend WithEvents btnEliminarTodos As System.Windows.Forms.Button
    Friend WithEvents GroupBoxJUG As System.Windows.Forms.GroupBox
    Friend WithEvents dgvEqu As System.Windows.Forms.DataGridView
    Friend WithEvents txtTotal As System.Windows.Forms.TextBox
    Friend WithEvents GroupBoxEQU As System.Windows.Forms.GroupBox
    Friend WithEvents picDgvEqu As System.Windows.Forms.PictureBox
    Friend WithEvents txtidEquipo As System.Windows.Forms.TextBox
    Friend WithEvents txtnbEquipo As System.Windows.Forms.TextBox
    Friend WithEvents txtBuscar As System.Windows.Forms.TextBox
    Friend WithEvents dgvMnto As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBoxEQU_JUG As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents chkOcultar As System.Windows.Forms.CheckBox
    Friend WithEvents chkTodos As System.Windows.Forms.CheckBox
    Friend WithEvents btnCambioDorsales As System.Windows.Forms.Button
End Class
