<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmBkp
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
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.BtnAceptar = New System.Windows.Forms.Button()
        Me.CbTem = New System.Windows.Forms.ComboBox()
        Me.TxtH = New System.Windows.Forms.TextBox()
        Me.Frame1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Frame1
        '
        Me.Frame1.Controls.Add(Me.TxtH)
        Me.Frame1.Controls.Add(Me.CbTem)
        Me.Frame1.Location = New System.Drawing.Point(46, 12)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(585, 186)
        Me.Frame1.TabIndex = 0
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Elegir temporada a mover"
        '
        'BtnAceptar
        '
        Me.BtnAceptar.Location = New System.Drawing.Point(333, 281)
        Me.BtnAceptar.Name = "BtnAceptar"
        Me.BtnAceptar.Size = New System.Drawing.Size(206, 37)
        Me.BtnAceptar.TabIndex = 1
        Me.BtnAceptar.Text = "Aceptar"
        Me.BtnAceptar.UseVisualStyleBackColor = True
        '
        'CbTem
        '
        Me.CbTem.FormattingEnabled = True
        Me.CbTem.Location = New System.Drawing.Point(79, 125)
        Me.CbTem.Name = "CbTem"
        Me.CbTem.Size = New System.Drawing.Size(326, 21)
        Me.CbTem.TabIndex = 0
        '
        'TxtH
        '
        Me.TxtH.Enabled = False
        Me.TxtH.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtH.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TxtH.Location = New System.Drawing.Point(21, 19)
        Me.TxtH.Multiline = True
        Me.TxtH.Name = "TxtH"
        Me.TxtH.Size = New System.Drawing.Size(544, 70)
        Me.TxtH.TabIndex = 2
        '
        'FrmBkp
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(655, 490)
        Me.Controls.Add(Me.BtnAceptar)
        Me.Controls.Add(Me.Frame1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmBkp"
        Me.Text = "Mover planificación agencia a Historico"
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Frame1 As System.Windows.Forms.GroupBox
    Friend WithEvents CbTem As System.Windows.Forms.ComboBox
    Friend WithEvents BtnAceptar As System.Windows.Forms.Button
    Friend WithEvents TxtH As System.Windows.Forms.TextBox
End Class
