<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmJugadores_CAMBIO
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmJugadores_CAMBIO))
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.txt_idEquipoPlantilla = New System.Windows.Forms.TextBox()
        Me.cb_idEquipoPlantilla = New System.Windows.Forms.ComboBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.GroupBox_NuevoEquipo = New System.Windows.Forms.GroupBox()
        Me.txt_idEquipoNuevo = New System.Windows.Forms.TextBox()
        Me.cb_idEquipoNuevo = New System.Windows.Forms.ComboBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.txt_DorsalNuevo = New System.Windows.Forms.TextBox()
        Me.lbl_DorsalNuevo = New System.Windows.Forms.Label()
        Me.btnAceptar_Nuevo = New System.Windows.Forms.Button()
        Me.btnCancel_Nuevo = New System.Windows.Forms.Button()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox_NuevoEquipo.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.txt_idEquipoPlantilla)
        Me.GroupBox5.Controls.Add(Me.cb_idEquipoPlantilla)
        Me.GroupBox5.Controls.Add(Me.Label32)
        Me.GroupBox5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox5.Location = New System.Drawing.Point(71, 127)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(524, 67)
        Me.GroupBox5.TabIndex = 1
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Plantilla Oficial a la que pertenece"
        '
        'txt_idEquipoPlantilla
        '
        Me.txt_idEquipoPlantilla.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_idEquipoPlantilla.Location = New System.Drawing.Point(372, 39)
        Me.txt_idEquipoPlantilla.Name = "txt_idEquipoPlantilla"
        Me.txt_idEquipoPlantilla.ReadOnly = True
        Me.txt_idEquipoPlantilla.Size = New System.Drawing.Size(83, 21)
        Me.txt_idEquipoPlantilla.TabIndex = 24
        Me.txt_idEquipoPlantilla.TabStop = False
        Me.txt_idEquipoPlantilla.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cb_idEquipoPlantilla
        '
        Me.cb_idEquipoPlantilla.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cb_idEquipoPlantilla.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_idEquipoPlantilla.FormattingEnabled = True
        Me.cb_idEquipoPlantilla.Location = New System.Drawing.Point(12, 38)
        Me.cb_idEquipoPlantilla.Name = "cb_idEquipoPlantilla"
        Me.cb_idEquipoPlantilla.Size = New System.Drawing.Size(352, 23)
        Me.cb_idEquipoPlantilla.TabIndex = 0
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.Color.Gray
        Me.Label32.Location = New System.Drawing.Point(9, 20)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(52, 15)
        Me.Label32.TabIndex = 22
        Me.Label32.Text = "Equipo"
        '
        'GroupBox_NuevoEquipo
        '
        Me.GroupBox_NuevoEquipo.Controls.Add(Me.txt_idEquipoNuevo)
        Me.GroupBox_NuevoEquipo.Controls.Add(Me.cb_idEquipoNuevo)
        Me.GroupBox_NuevoEquipo.Controls.Add(Me.Label28)
        Me.GroupBox_NuevoEquipo.Controls.Add(Me.txt_DorsalNuevo)
        Me.GroupBox_NuevoEquipo.Controls.Add(Me.lbl_DorsalNuevo)
        Me.GroupBox_NuevoEquipo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox_NuevoEquipo.Location = New System.Drawing.Point(71, 28)
        Me.GroupBox_NuevoEquipo.Name = "GroupBox_NuevoEquipo"
        Me.GroupBox_NuevoEquipo.Size = New System.Drawing.Size(524, 77)
        Me.GroupBox_NuevoEquipo.TabIndex = 0
        Me.GroupBox_NuevoEquipo.TabStop = False
        Me.GroupBox_NuevoEquipo.Text = "Datos Nuevo  Equipo"
        '
        'txt_idEquipoNuevo
        '
        Me.txt_idEquipoNuevo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_idEquipoNuevo.Location = New System.Drawing.Point(374, 40)
        Me.txt_idEquipoNuevo.Name = "txt_idEquipoNuevo"
        Me.txt_idEquipoNuevo.ReadOnly = True
        Me.txt_idEquipoNuevo.Size = New System.Drawing.Size(83, 21)
        Me.txt_idEquipoNuevo.TabIndex = 25
        Me.txt_idEquipoNuevo.TabStop = False
        Me.txt_idEquipoNuevo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cb_idEquipoNuevo
        '
        Me.cb_idEquipoNuevo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_idEquipoNuevo.FormattingEnabled = True
        Me.cb_idEquipoNuevo.Location = New System.Drawing.Point(9, 38)
        Me.cb_idEquipoNuevo.Name = "cb_idEquipoNuevo"
        Me.cb_idEquipoNuevo.Size = New System.Drawing.Size(359, 23)
        Me.cb_idEquipoNuevo.TabIndex = 0
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.Color.Gray
        Me.Label28.Location = New System.Drawing.Point(6, 22)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(52, 15)
        Me.Label28.TabIndex = 18
        Me.Label28.Text = "Equipo"
        '
        'txt_DorsalNuevo
        '
        Me.txt_DorsalNuevo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_DorsalNuevo.Location = New System.Drawing.Point(472, 40)
        Me.txt_DorsalNuevo.MaxLength = 3
        Me.txt_DorsalNuevo.Name = "txt_DorsalNuevo"
        Me.txt_DorsalNuevo.Size = New System.Drawing.Size(44, 21)
        Me.txt_DorsalNuevo.TabIndex = 4
        Me.txt_DorsalNuevo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl_DorsalNuevo
        '
        Me.lbl_DorsalNuevo.AutoSize = True
        Me.lbl_DorsalNuevo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_DorsalNuevo.ForeColor = System.Drawing.Color.Gray
        Me.lbl_DorsalNuevo.Location = New System.Drawing.Point(469, 22)
        Me.lbl_DorsalNuevo.Name = "lbl_DorsalNuevo"
        Me.lbl_DorsalNuevo.Size = New System.Drawing.Size(49, 15)
        Me.lbl_DorsalNuevo.TabIndex = 3
        Me.lbl_DorsalNuevo.Text = "Dorsal"
        Me.lbl_DorsalNuevo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnAceptar_Nuevo
        '
        Me.btnAceptar_Nuevo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAceptar_Nuevo.Image = CType(resources.GetObject("btnAceptar_Nuevo.Image"), System.Drawing.Image)
        Me.btnAceptar_Nuevo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAceptar_Nuevo.Location = New System.Drawing.Point(512, 222)
        Me.btnAceptar_Nuevo.Name = "btnAceptar_Nuevo"
        Me.btnAceptar_Nuevo.Size = New System.Drawing.Size(83, 29)
        Me.btnAceptar_Nuevo.TabIndex = 3
        Me.btnAceptar_Nuevo.Text = "Aceptar"
        Me.btnAceptar_Nuevo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnAceptar_Nuevo.UseVisualStyleBackColor = True
        '
        'btnCancel_Nuevo
        '
        Me.btnCancel_Nuevo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel_Nuevo.Image = CType(resources.GetObject("btnCancel_Nuevo.Image"), System.Drawing.Image)
        Me.btnCancel_Nuevo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancel_Nuevo.Location = New System.Drawing.Point(71, 222)
        Me.btnCancel_Nuevo.Name = "btnCancel_Nuevo"
        Me.btnCancel_Nuevo.Size = New System.Drawing.Size(80, 29)
        Me.btnCancel_Nuevo.TabIndex = 2
        Me.btnCancel_Nuevo.Text = "Cancelar"
        Me.btnCancel_Nuevo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnCancel_Nuevo.UseVisualStyleBackColor = True
        '
        'frmJugadores_CAMBIO
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(666, 262)
        Me.Controls.Add(Me.btnAceptar_Nuevo)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.btnCancel_Nuevo)
        Me.Controls.Add(Me.GroupBox_NuevoEquipo)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmJugadores_CAMBIO"
        Me.Text = "CAMBIO DE EQUIPO "
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox_NuevoEquipo.ResumeLayout(False)
        Me.GroupBox_NuevoEquipo.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents txt_idEquipoPlantilla As System.Windows.Forms.TextBox
    Friend WithEvents cb_idEquipoPlantilla As System.Windows.Forms.ComboBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents GroupBox_NuevoEquipo As System.Windows.Forms.GroupBox
    Friend WithEvents txt_idEquipoNuevo As System.Windows.Forms.TextBox
    Friend WithEvents cb_idEquipoNuevo As System.Windows.Forms.ComboBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents txt_DorsalNuevo As System.Windows.Forms.TextBox
    Friend WithEvents lbl_DorsalNuevo As System.Windows.Forms.Label
    Friend WithEvents btnAceptar_Nuevo As System.Windows.Forms.Button
    Friend WithEvents btnCancel_Nuevo As System.Windows.Forms.Button
End Class
