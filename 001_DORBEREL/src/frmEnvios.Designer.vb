<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEnvios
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEnvios))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cbAdjuntos = New System.Windows.Forms.ComboBox()
        Me.btn_Eliminar = New System.Windows.Forms.Button()
        Me.btn_Adjuntar = New System.Windows.Forms.Button()
        Me.btn_Carpeta = New System.Windows.Forms.Button()
        Me.btn_Siguiente = New System.Windows.Forms.Button()
        Me.btn_Anterior = New System.Windows.Forms.Button()
        Me.cbCli = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btn_Enviar = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.txt_Asunto = New System.Windows.Forms.TextBox()
        Me.txt_Para = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupBox_MSG = New System.Windows.Forms.GroupBox()
        Me.dgvSER = New System.Windows.Forms.DataGridView()
        Me.txt_FicheroENV = New System.Windows.Forms.TextBox()
        Me.btnCerrar = New System.Windows.Forms.Button()
        Me.PicFoto = New System.Windows.Forms.PictureBox()
        Me.txt_Mensaje = New System.Windows.Forms.RichTextBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.cbServer = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox_MSG.SuspendLayout()
        CType(Me.dgvSER, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicFoto, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.cbAdjuntos)
        Me.GroupBox1.Controls.Add(Me.btn_Eliminar)
        Me.GroupBox1.Controls.Add(Me.btn_Adjuntar)
        Me.GroupBox1.Location = New System.Drawing.Point(180, 161)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(720, 59)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Gray
        Me.Label6.Location = New System.Drawing.Point(6, 24)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(99, 15)
        Me.Label6.TabIndex = 9
        Me.Label6.Text = "Adjuntar Fotos"
        '
        'cbAdjuntos
        '
        Me.cbAdjuntos.Enabled = False
        Me.cbAdjuntos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbAdjuntos.FormattingEnabled = True
        Me.cbAdjuntos.Location = New System.Drawing.Point(145, 21)
        Me.cbAdjuntos.Name = "cbAdjuntos"
        Me.cbAdjuntos.Size = New System.Drawing.Size(539, 21)
        Me.cbAdjuntos.TabIndex = 8
        '
        'btn_Eliminar
        '
        Me.btn_Eliminar.Enabled = False
        Me.btn_Eliminar.Image = CType(resources.GetObject("btn_Eliminar.Image"), System.Drawing.Image)
        Me.btn_Eliminar.Location = New System.Drawing.Point(690, 19)
        Me.btn_Eliminar.Name = "btn_Eliminar"
        Me.btn_Eliminar.Size = New System.Drawing.Size(24, 24)
        Me.btn_Eliminar.TabIndex = 6
        Me.ToolTip1.SetToolTip(Me.btn_Eliminar, "Eliminar el fichero de la lista de adjuntos")
        Me.btn_Eliminar.UseVisualStyleBackColor = True
        '
        'btn_Adjuntar
        '
        Me.btn_Adjuntar.Enabled = False
        Me.btn_Adjuntar.Image = CType(resources.GetObject("btn_Adjuntar.Image"), System.Drawing.Image)
        Me.btn_Adjuntar.Location = New System.Drawing.Point(110, 19)
        Me.btn_Adjuntar.Name = "btn_Adjuntar"
        Me.btn_Adjuntar.Size = New System.Drawing.Size(24, 24)
        Me.btn_Adjuntar.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.btn_Adjuntar, "Adjuntar ficheros")
        Me.btn_Adjuntar.UseVisualStyleBackColor = True
        '
        'btn_Carpeta
        '
        Me.btn_Carpeta.Enabled = False
        Me.btn_Carpeta.Image = CType(resources.GetObject("btn_Carpeta.Image"), System.Drawing.Image)
        Me.btn_Carpeta.Location = New System.Drawing.Point(117, 17)
        Me.btn_Carpeta.Name = "btn_Carpeta"
        Me.btn_Carpeta.Size = New System.Drawing.Size(24, 24)
        Me.btn_Carpeta.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.btn_Carpeta, "Buscar fichero")
        Me.btn_Carpeta.UseVisualStyleBackColor = True
        '
        'btn_Siguiente
        '
        Me.btn_Siguiente.Image = CType(resources.GetObject("btn_Siguiente.Image"), System.Drawing.Image)
        Me.btn_Siguiente.Location = New System.Drawing.Point(328, 12)
        Me.btn_Siguiente.Name = "btn_Siguiente"
        Me.btn_Siguiente.Size = New System.Drawing.Size(24, 24)
        Me.btn_Siguiente.TabIndex = 3
        Me.btn_Siguiente.UseVisualStyleBackColor = True
        '
        'btn_Anterior
        '
        Me.btn_Anterior.Image = CType(resources.GetObject("btn_Anterior.Image"), System.Drawing.Image)
        Me.btn_Anterior.Location = New System.Drawing.Point(302, 12)
        Me.btn_Anterior.Name = "btn_Anterior"
        Me.btn_Anterior.Size = New System.Drawing.Size(24, 24)
        Me.btn_Anterior.TabIndex = 2
        Me.btn_Anterior.UseVisualStyleBackColor = True
        '
        'cbCli
        '
        Me.cbCli.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbCli.FormattingEnabled = True
        Me.cbCli.Location = New System.Drawing.Point(69, 14)
        Me.cbCli.Name = "cbCli"
        Me.cbCli.Size = New System.Drawing.Size(227, 23)
        Me.cbCli.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Gray
        Me.Label1.Location = New System.Drawing.Point(11, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(52, 15)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Cliente"
        '
        'btn_Enviar
        '
        Me.btn_Enviar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Enviar.Image = CType(resources.GetObject("btn_Enviar.Image"), System.Drawing.Image)
        Me.btn_Enviar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Enviar.Location = New System.Drawing.Point(802, 6)
        Me.btn_Enviar.Name = "btn_Enviar"
        Me.btn_Enviar.Size = New System.Drawing.Size(94, 40)
        Me.btn_Enviar.TabIndex = 7
        Me.btn_Enviar.Text = "Enviar"
        Me.btn_Enviar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_Enviar.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.TextBox2)
        Me.GroupBox2.Controls.Add(Me.txt_Asunto)
        Me.GroupBox2.Controls.Add(Me.txt_Para)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.btn_Siguiente)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.btn_Anterior)
        Me.GroupBox2.Controls.Add(Me.cbCli)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 48)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(888, 112)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        '
        'TextBox2
        '
        Me.TextBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox2.Location = New System.Drawing.Point(502, 86)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(380, 21)
        Me.TextBox2.TabIndex = 5
        '
        'txt_Asunto
        '
        Me.txt_Asunto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_Asunto.Location = New System.Drawing.Point(69, 86)
        Me.txt_Asunto.Name = "txt_Asunto"
        Me.txt_Asunto.Size = New System.Drawing.Size(427, 21)
        Me.txt_Asunto.TabIndex = 4
        '
        'txt_Para
        '
        Me.txt_Para.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_Para.Location = New System.Drawing.Point(69, 42)
        Me.txt_Para.Multiline = True
        Me.txt_Para.Name = "txt_Para"
        Me.txt_Para.Size = New System.Drawing.Size(813, 39)
        Me.txt_Para.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Gray
        Me.Label3.Location = New System.Drawing.Point(11, 89)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(50, 15)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Asunto"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Gray
        Me.Label2.Location = New System.Drawing.Point(11, 45)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(37, 15)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Para"
        '
        'GroupBox_MSG
        '
        Me.GroupBox_MSG.Controls.Add(Me.dgvSER)
        Me.GroupBox_MSG.Controls.Add(Me.txt_FicheroENV)
        Me.GroupBox_MSG.Controls.Add(Me.btnCerrar)
        Me.GroupBox_MSG.Controls.Add(Me.PicFoto)
        Me.GroupBox_MSG.Controls.Add(Me.txt_Mensaje)
        Me.GroupBox_MSG.Location = New System.Drawing.Point(12, 223)
        Me.GroupBox_MSG.Name = "GroupBox_MSG"
        Me.GroupBox_MSG.Size = New System.Drawing.Size(891, 517)
        Me.GroupBox_MSG.TabIndex = 2
        Me.GroupBox_MSG.TabStop = False
        '
        'dgvSER
        '
        Me.dgvSER.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvSER.Location = New System.Drawing.Point(52, 384)
        Me.dgvSER.Name = "dgvSER"
        Me.dgvSER.Size = New System.Drawing.Size(796, 112)
        Me.dgvSER.TabIndex = 5
        Me.dgvSER.Visible = False
        '
        'txt_FicheroENV
        '
        Me.txt_FicheroENV.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_FicheroENV.Location = New System.Drawing.Point(35, 93)
        Me.txt_FicheroENV.Multiline = True
        Me.txt_FicheroENV.Name = "txt_FicheroENV"
        Me.txt_FicheroENV.Size = New System.Drawing.Size(813, 39)
        Me.txt_FicheroENV.TabIndex = 4
        Me.txt_FicheroENV.Visible = False
        '
        'btnCerrar
        '
        Me.btnCerrar.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnCerrar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCerrar.ForeColor = System.Drawing.Color.White
        Me.btnCerrar.Location = New System.Drawing.Point(706, 29)
        Me.btnCerrar.Name = "btnCerrar"
        Me.btnCerrar.Size = New System.Drawing.Size(64, 31)
        Me.btnCerrar.TabIndex = 2
        Me.btnCerrar.Text = "Cerrar"
        Me.btnCerrar.UseVisualStyleBackColor = False
        Me.btnCerrar.Visible = False
        '
        'PicFoto
        '
        Me.PicFoto.Location = New System.Drawing.Point(184, 42)
        Me.PicFoto.Name = "PicFoto"
        Me.PicFoto.Size = New System.Drawing.Size(560, 430)
        Me.PicFoto.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicFoto.TabIndex = 1
        Me.PicFoto.TabStop = False
        Me.PicFoto.Visible = False
        '
        'txt_Mensaje
        '
        Me.txt_Mensaje.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_Mensaje.Location = New System.Drawing.Point(7, 18)
        Me.txt_Mensaje.Name = "txt_Mensaje"
        Me.txt_Mensaje.Size = New System.Drawing.Size(875, 492)
        Me.txt_Mensaje.TabIndex = 0
        Me.txt_Mensaje.Text = ""
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.cbServer)
        Me.GroupBox4.Controls.Add(Me.Label4)
        Me.GroupBox4.Location = New System.Drawing.Point(12, 2)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(466, 47)
        Me.GroupBox4.TabIndex = 3
        Me.GroupBox4.TabStop = False
        '
        'cbServer
        '
        Me.cbServer.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbServer.FormattingEnabled = True
        Me.cbServer.Location = New System.Drawing.Point(144, 13)
        Me.cbServer.Name = "cbServer"
        Me.cbServer.Size = New System.Drawing.Size(304, 28)
        Me.cbServer.TabIndex = 1
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Gray
        Me.Label4.Location = New System.Drawing.Point(9, 18)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(127, 15)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Servidor de Correo"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.btn_Carpeta)
        Me.GroupBox3.Controls.Add(Me.Label5)
        Me.GroupBox3.Location = New System.Drawing.Point(14, 161)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(160, 59)
        Me.GroupBox3.TabIndex = 8
        Me.GroupBox3.TabStop = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Gray
        Me.Label5.Location = New System.Drawing.Point(7, 21)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(104, 15)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "Buscar Crónica"
        '
        'frmEnvios
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(908, 748)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.btn_Enviar)
        Me.Controls.Add(Me.GroupBox_MSG)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmEnvios"
        Me.ShowInTaskbar = False
        Me.Text = "E N V I O S"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox_MSG.ResumeLayout(False)
        Me.GroupBox_MSG.PerformLayout()
        CType(Me.dgvSER, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicFoto, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btn_Siguiente As System.Windows.Forms.Button
    Friend WithEvents btn_Anterior As System.Windows.Forms.Button
    Friend WithEvents cbCli As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btn_Eliminar As System.Windows.Forms.Button
    Friend WithEvents btn_Adjuntar As System.Windows.Forms.Button
    Friend WithEvents btn_Carpeta As System.Windows.Forms.Button
    Friend WithEvents cbAdjuntos As System.Windows.Forms.ComboBox
    Friend WithEvents btn_Enviar As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox_MSG As System.Windows.Forms.GroupBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents txt_Asunto As System.Windows.Forms.TextBox
    Friend WithEvents txt_Para As System.Windows.Forms.TextBox
    Friend WithEvents txt_Mensaje As System.Windows.Forms.RichTextBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents cbServer As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents PicFoto As System.Windows.Forms.PictureBox
    Friend WithEvents btnCerrar As System.Windows.Forms.Button
    Friend WithEvents txt_FicheroENV As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents dgvSER As DataGridView
End Class
