<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMenu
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMenu))
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.btn_Colaboradores = New System.Windows.Forms.Button()
        Me.btn_Redactores = New System.Windows.Forms.Button()
        Me.btn_Planificar = New System.Windows.Forms.Button()
        Me.StatusStripCAL = New System.Windows.Forms.StatusStrip()
        Me.StatusStripCAL1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusStripCAL1_TEXT = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusStripCAL2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusStripCAL2_TEXT = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusStripCAL4 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.btn_Confirmar = New System.Windows.Forms.Button()
        Me.btn_Servicios = New System.Windows.Forms.Button()
        Me.btn_Facturacion = New System.Windows.Forms.Button()
        Me.btn_Incidencias = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btn_Excluir = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Btn_Copias = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Btn_His = New System.Windows.Forms.Button()
        Me.btn_Arreglos = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.StatusStripCAL.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "hoja_CORREO_gris_50x24.png")
        Me.ImageList1.Images.SetKeyName(1, "hoja_FTP_gris_50x24.png")
        Me.ImageList1.Images.SetKeyName(2, "hoja_HTTP_gris_50x24.png")
        '
        'btn_Colaboradores
        '
        Me.btn_Colaboradores.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Colaboradores.ForeColor = System.Drawing.Color.Gray
        Me.btn_Colaboradores.Image = CType(resources.GetObject("btn_Colaboradores.Image"), System.Drawing.Image)
        Me.btn_Colaboradores.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Colaboradores.Location = New System.Drawing.Point(27, 27)
        Me.btn_Colaboradores.Name = "btn_Colaboradores"
        Me.btn_Colaboradores.Size = New System.Drawing.Size(350, 62)
        Me.btn_Colaboradores.TabIndex = 35
        Me.btn_Colaboradores.Text = "COLABORADORES"
        Me.btn_Colaboradores.UseVisualStyleBackColor = True
        '
        'btn_Redactores
        '
        Me.btn_Redactores.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Redactores.ForeColor = System.Drawing.Color.Gray
        Me.btn_Redactores.Image = CType(resources.GetObject("btn_Redactores.Image"), System.Drawing.Image)
        Me.btn_Redactores.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Redactores.Location = New System.Drawing.Point(30, 117)
        Me.btn_Redactores.Name = "btn_Redactores"
        Me.btn_Redactores.Size = New System.Drawing.Size(350, 62)
        Me.btn_Redactores.TabIndex = 36
        Me.btn_Redactores.Text = "ASIGNAR REDACTORES"
        Me.btn_Redactores.UseVisualStyleBackColor = True
        '
        'btn_Planificar
        '
        Me.btn_Planificar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Planificar.ForeColor = System.Drawing.Color.Gray
        Me.btn_Planificar.Image = CType(resources.GetObject("btn_Planificar.Image"), System.Drawing.Image)
        Me.btn_Planificar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Planificar.Location = New System.Drawing.Point(30, 27)
        Me.btn_Planificar.Name = "btn_Planificar"
        Me.btn_Planificar.Size = New System.Drawing.Size(350, 62)
        Me.btn_Planificar.TabIndex = 38
        Me.btn_Planificar.Text = "PLANIFICACION SEMANAL"
        Me.btn_Planificar.UseVisualStyleBackColor = True
        '
        'StatusStripCAL
        '
        Me.StatusStripCAL.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StatusStripCAL1, Me.StatusStripCAL1_TEXT, Me.StatusStripCAL2, Me.StatusStripCAL2_TEXT, Me.StatusStripCAL4})
        Me.StatusStripCAL.Location = New System.Drawing.Point(0, 686)
        Me.StatusStripCAL.Name = "StatusStripCAL"
        Me.StatusStripCAL.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.StatusStripCAL.Size = New System.Drawing.Size(908, 22)
        Me.StatusStripCAL.TabIndex = 73
        Me.StatusStripCAL.Text = "StatusStrip1"
        '
        'StatusStripCAL1
        '
        Me.StatusStripCAL1.AutoSize = False
        Me.StatusStripCAL1.BorderStyle = System.Windows.Forms.Border3DStyle.Raised
        Me.StatusStripCAL1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusStripCAL1.ForeColor = System.Drawing.Color.Gray
        Me.StatusStripCAL1.Image = CType(resources.GetObject("StatusStripCAL1.Image"), System.Drawing.Image)
        Me.StatusStripCAL1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.StatusStripCAL1.Name = "StatusStripCAL1"
        Me.StatusStripCAL1.Size = New System.Drawing.Size(120, 17)
        Me.StatusStripCAL1.Text = "Servidor MySQL"
        Me.StatusStripCAL1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'StatusStripCAL1_TEXT
        '
        Me.StatusStripCAL1_TEXT.AutoSize = False
        Me.StatusStripCAL1_TEXT.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusStripCAL1_TEXT.Name = "StatusStripCAL1_TEXT"
        Me.StatusStripCAL1_TEXT.Size = New System.Drawing.Size(110, 17)
        Me.StatusStripCAL1_TEXT.Text = "SERVER_MYSQL"
        Me.StatusStripCAL1_TEXT.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'StatusStripCAL2
        '
        Me.StatusStripCAL2.AutoSize = False
        Me.StatusStripCAL2.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.StatusStripCAL2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusStripCAL2.ForeColor = System.Drawing.Color.Gray
        Me.StatusStripCAL2.Image = CType(resources.GetObject("StatusStripCAL2.Image"), System.Drawing.Image)
        Me.StatusStripCAL2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.StatusStripCAL2.Name = "StatusStripCAL2"
        Me.StatusStripCAL2.Size = New System.Drawing.Size(110, 17)
        Me.StatusStripCAL2.Text = "Servidor GARBETO"
        Me.StatusStripCAL2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'StatusStripCAL2_TEXT
        '
        Me.StatusStripCAL2_TEXT.AutoSize = False
        Me.StatusStripCAL2_TEXT.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusStripCAL2_TEXT.Name = "StatusStripCAL2_TEXT"
        Me.StatusStripCAL2_TEXT.Size = New System.Drawing.Size(550, 17)
        Me.StatusStripCAL2_TEXT.Text = "SERVER_GARBETO"
        Me.StatusStripCAL2_TEXT.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'StatusStripCAL4
        '
        Me.StatusStripCAL4.AutoSize = False
        Me.StatusStripCAL4.Name = "StatusStripCAL4"
        Me.StatusStripCAL4.Size = New System.Drawing.Size(80, 17)
        Me.StatusStripCAL4.Text = "versión 1.0"
        Me.StatusStripCAL4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btn_Confirmar
        '
        Me.btn_Confirmar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Confirmar.ForeColor = System.Drawing.Color.Gray
        Me.btn_Confirmar.Image = CType(resources.GetObject("btn_Confirmar.Image"), System.Drawing.Image)
        Me.btn_Confirmar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Confirmar.Location = New System.Drawing.Point(30, 207)
        Me.btn_Confirmar.Name = "btn_Confirmar"
        Me.btn_Confirmar.Size = New System.Drawing.Size(350, 62)
        Me.btn_Confirmar.TabIndex = 74
        Me.btn_Confirmar.Text = "ENVIAR / CONFIMAR SERVICIOS"
        Me.btn_Confirmar.UseVisualStyleBackColor = True
        '
        'btn_Servicios
        '
        Me.btn_Servicios.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Servicios.ForeColor = System.Drawing.Color.Gray
        Me.btn_Servicios.Image = CType(resources.GetObject("btn_Servicios.Image"), System.Drawing.Image)
        Me.btn_Servicios.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Servicios.Location = New System.Drawing.Point(27, 117)
        Me.btn_Servicios.Name = "btn_Servicios"
        Me.btn_Servicios.Size = New System.Drawing.Size(350, 62)
        Me.btn_Servicios.TabIndex = 76
        Me.btn_Servicios.Text = "PRODUCTOS, CLIENTES Y SERVICIOS"
        Me.btn_Servicios.UseVisualStyleBackColor = True
        '
        'btn_Facturacion
        '
        Me.btn_Facturacion.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Facturacion.ForeColor = System.Drawing.Color.Gray
        Me.btn_Facturacion.Image = CType(resources.GetObject("btn_Facturacion.Image"), System.Drawing.Image)
        Me.btn_Facturacion.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Facturacion.Location = New System.Drawing.Point(126, 28)
        Me.btn_Facturacion.Name = "btn_Facturacion"
        Me.btn_Facturacion.Size = New System.Drawing.Size(350, 62)
        Me.btn_Facturacion.TabIndex = 77
        Me.btn_Facturacion.Text = "FACTURACIÓN"
        Me.btn_Facturacion.UseVisualStyleBackColor = True
        '
        'btn_Incidencias
        '
        Me.btn_Incidencias.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Incidencias.ForeColor = System.Drawing.Color.Gray
        Me.btn_Incidencias.Image = CType(resources.GetObject("btn_Incidencias.Image"), System.Drawing.Image)
        Me.btn_Incidencias.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Incidencias.Location = New System.Drawing.Point(126, 96)
        Me.btn_Incidencias.Name = "btn_Incidencias"
        Me.btn_Incidencias.Size = New System.Drawing.Size(350, 62)
        Me.btn_Incidencias.TabIndex = 79
        Me.btn_Incidencias.Text = "INCIDENCIAS PAGOS Y COBROS"
        Me.btn_Incidencias.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btn_Excluir)
        Me.GroupBox1.Controls.Add(Me.btn_Servicios)
        Me.GroupBox1.Controls.Add(Me.btn_Colaboradores)
        Me.GroupBox1.Location = New System.Drawing.Point(20, 21)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(410, 291)
        Me.GroupBox1.TabIndex = 80
        Me.GroupBox1.TabStop = False
        '
        'btn_Excluir
        '
        Me.btn_Excluir.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Excluir.ForeColor = System.Drawing.Color.Gray
        Me.btn_Excluir.Image = CType(resources.GetObject("btn_Excluir.Image"), System.Drawing.Image)
        Me.btn_Excluir.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Excluir.Location = New System.Drawing.Point(27, 206)
        Me.btn_Excluir.Name = "btn_Excluir"
        Me.btn_Excluir.Size = New System.Drawing.Size(350, 62)
        Me.btn_Excluir.TabIndex = 77
        Me.btn_Excluir.Text = "EXCLUIR PARTIDOS"
        Me.btn_Excluir.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.btn_Confirmar)
        Me.GroupBox2.Controls.Add(Me.btn_Redactores)
        Me.GroupBox2.Controls.Add(Me.btn_Planificar)
        Me.GroupBox2.Location = New System.Drawing.Point(473, 21)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(410, 291)
        Me.GroupBox2.TabIndex = 81
        Me.GroupBox2.TabStop = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Button3)
        Me.GroupBox3.Controls.Add(Me.Btn_Copias)
        Me.GroupBox3.Controls.Add(Me.Button2)
        Me.GroupBox3.Controls.Add(Me.Btn_His)
        Me.GroupBox3.Controls.Add(Me.btn_Incidencias)
        Me.GroupBox3.Controls.Add(Me.btn_Facturacion)
        Me.GroupBox3.Location = New System.Drawing.Point(109, 318)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(657, 358)
        Me.GroupBox3.TabIndex = 82
        Me.GroupBox3.TabStop = False
        '
        'Btn_Copias
        '
        Me.Btn_Copias.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Copias.ForeColor = System.Drawing.Color.Gray
        Me.Btn_Copias.Image = CType(resources.GetObject("Btn_Copias.Image"), System.Drawing.Image)
        Me.Btn_Copias.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Copias.Location = New System.Drawing.Point(126, 232)
        Me.Btn_Copias.Name = "Btn_Copias"
        Me.Btn_Copias.Size = New System.Drawing.Size(350, 55)
        Me.Btn_Copias.TabIndex = 85
        Me.Btn_Copias.Text = "COPIAS SEGURIDAD"
        Me.Btn_Copias.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.ForeColor = System.Drawing.Color.Gray
        Me.Button2.Image = CType(resources.GetObject("Button2.Image"), System.Drawing.Image)
        Me.Button2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button2.Location = New System.Drawing.Point(126, 164)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(350, 62)
        Me.Button2.TabIndex = 81
        Me.Button2.Text = "Definir Usuarios"
        Me.Button2.UseVisualStyleBackColor = False
        Me.Button2.Visible = False
        '
        'Btn_His
        '
        Me.Btn_His.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_His.ForeColor = System.Drawing.Color.Gray
        Me.Btn_His.Image = CType(resources.GetObject("Btn_His.Image"), System.Drawing.Image)
        Me.Btn_His.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_His.Location = New System.Drawing.Point(126, 164)
        Me.Btn_His.Name = "Btn_His"
        Me.Btn_His.Size = New System.Drawing.Size(350, 62)
        Me.Btn_His.TabIndex = 80
        Me.Btn_His.Text = "Mover Planificación a Historico"
        Me.Btn_His.UseVisualStyleBackColor = True
        Me.Btn_His.Visible = False
        '
        'btn_Arreglos
        '
        Me.btn_Arreglos.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Arreglos.ForeColor = System.Drawing.Color.Gray
        Me.btn_Arreglos.Image = CType(resources.GetObject("btn_Arreglos.Image"), System.Drawing.Image)
        Me.btn_Arreglos.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Arreglos.Location = New System.Drawing.Point(12, 614)
        Me.btn_Arreglos.Name = "btn_Arreglos"
        Me.btn_Arreglos.Size = New System.Drawing.Size(69, 62)
        Me.btn_Arreglos.TabIndex = 83
        Me.btn_Arreglos.Text = "ARREGLOS"
        Me.btn_Arreglos.UseVisualStyleBackColor = True
        Me.btn_Arreglos.Visible = False
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(817, 603)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(66, 30)
        Me.Button1.TabIndex = 84
        Me.Button1.Text = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'Button3
        '
        Me.Button3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.ForeColor = System.Drawing.Color.Gray
        Me.Button3.Image = CType(resources.GetObject("Button3.Image"), System.Drawing.Image)
        Me.Button3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button3.Location = New System.Drawing.Point(126, 296)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(350, 46)
        Me.Button3.TabIndex = 86
        Me.Button3.Text = "Mover planificacion a Historico"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'frmMenu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.SteelBlue
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(908, 708)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.btn_Arreglos)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.StatusStripCAL)
        Me.Controls.Add(Me.GroupBox2)
        Me.DoubleBuffered = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMenu"
        Me.Text = "A  G  E  N  C  I  A"
        Me.StatusStripCAL.ResumeLayout(False)
        Me.StatusStripCAL.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents btn_Colaboradores As System.Windows.Forms.Button
    Friend WithEvents btn_Redactores As System.Windows.Forms.Button
    Friend WithEvents btn_Planificar As System.Windows.Forms.Button
    Friend WithEvents StatusStripCAL As System.Windows.Forms.StatusStrip
    Friend WithEvents StatusStripCAL1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusStripCAL1_TEXT As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusStripCAL2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusStripCAL2_TEXT As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusStripCAL4 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents btn_Confirmar As System.Windows.Forms.Button
    Friend WithEvents btn_Servicios As System.Windows.Forms.Button
    Friend WithEvents btn_Facturacion As System.Windows.Forms.Button
    Friend WithEvents btn_Incidencias As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents btn_Excluir As System.Windows.Forms.Button
    Friend WithEvents btn_Arreglos As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Btn_His As System.Windows.Forms.Button
    Friend WithEvents Btn_Copias As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button

End Class
