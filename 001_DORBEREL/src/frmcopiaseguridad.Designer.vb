<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCopiaSegurida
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
        Me.BtnCopia = New System.Windows.Forms.Button()
        Me.Btn_Restore = New System.Windows.Forms.Button()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.Btn_Restaurar = New System.Windows.Forms.Button()
        Me.Frame1.SuspendLayout()
        Me.SuspendLayout()
        '
        'BtnCopia
        '
        Me.BtnCopia.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnCopia.Location = New System.Drawing.Point(12, 12)
        Me.BtnCopia.Name = "BtnCopia"
        Me.BtnCopia.Size = New System.Drawing.Size(297, 36)
        Me.BtnCopia.TabIndex = 0
        Me.BtnCopia.Text = "Hacer Copia se seguridad de la base de datos"
        Me.BtnCopia.UseVisualStyleBackColor = True
        '
        'Btn_Restore
        '
        Me.Btn_Restore.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Restore.ForeColor = System.Drawing.Color.Red
        Me.Btn_Restore.Location = New System.Drawing.Point(346, 12)
        Me.Btn_Restore.Name = "Btn_Restore"
        Me.Btn_Restore.Size = New System.Drawing.Size(297, 36)
        Me.Btn_Restore.TabIndex = 1
        Me.Btn_Restore.Text = "Recuperar una copia de la base de datos"
        Me.Btn_Restore.UseVisualStyleBackColor = True
        '
        'Frame1
        '
        Me.Frame1.Controls.Add(Me.Btn_Restaurar)
        Me.Frame1.Controls.Add(Me.Label2)
        Me.Frame1.Location = New System.Drawing.Point(12, 77)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(631, 311)
        Me.Frame1.TabIndex = 2
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Seleccionar copia a recuperar"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Blue
        Me.Label1.Location = New System.Drawing.Point(222, 402)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(196, 16)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Haciendo copia de seguridad..."
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Red
        Me.Label2.Location = New System.Drawing.Point(26, 39)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(571, 52)
        Me.Label2.TabIndex = 0
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'Btn_Restaurar
        '
        Me.Btn_Restaurar.Location = New System.Drawing.Point(138, 213)
        Me.Btn_Restaurar.Name = "Btn_Restaurar"
        Me.Btn_Restaurar.Size = New System.Drawing.Size(328, 49)
        Me.Btn_Restaurar.TabIndex = 1
        Me.Btn_Restaurar.Text = "Restaurar Copia de seguridad"
        Me.Btn_Restaurar.UseVisualStyleBackColor = True
        '
        'FrmCopiaSegurida
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(655, 490)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.Btn_Restore)
        Me.Controls.Add(Me.BtnCopia)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmCopiaSegurida"
        Me.Text = "Gestión de copias de seguridad de la Base de Datos"
        Me.Frame1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents BtnCopia As System.Windows.Forms.Button
    Friend WithEvents Btn_Restore As System.Windows.Forms.Button
    Friend WithEvents Frame1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Btn_Restaurar As System.Windows.Forms.Button
End Class
