<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTelevisiones_SERV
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTelevisiones_SERV))
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.btnEliminar = New System.Windows.Forms.Button()
        Me.grpTVcom = New System.Windows.Forms.GroupBox()
        Me.dgvSer = New System.Windows.Forms.DataGridView()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.dgvTV = New System.Windows.Forms.DataGridView()
        Me.txtIdSer = New System.Windows.Forms.TextBox()
        Me.cbSer = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtIdTv = New System.Windows.Forms.TextBox()
        Me.cbTV = New System.Windows.Forms.ComboBox()
        Me.grpDes = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.dgvOtras = New System.Windows.Forms.DataGridView()
        Me.GroupBox4.SuspendLayout()
        Me.grpTVcom.SuspendLayout()
        CType(Me.dgvSer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.dgvTV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpDes.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.dgvOtras, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.btnAceptar)
        Me.GroupBox4.Controls.Add(Me.btnCancelar)
        Me.GroupBox4.Controls.Add(Me.btnEliminar)
        Me.GroupBox4.Location = New System.Drawing.Point(356, 118)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(544, 44)
        Me.GroupBox4.TabIndex = 8
        Me.GroupBox4.TabStop = False
        '
        'btnAceptar
        '
        Me.btnAceptar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAceptar.Image = CType(resources.GetObject("btnAceptar.Image"), System.Drawing.Image)
        Me.btnAceptar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAceptar.Location = New System.Drawing.Point(402, 13)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(135, 25)
        Me.btnAceptar.TabIndex = 47
        Me.btnAceptar.Text = "Añadir"
        Me.btnAceptar.UseVisualStyleBackColor = True
        '
        'btnCancelar
        '
        Me.btnCancelar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancelar.Image = CType(resources.GetObject("btnCancelar.Image"), System.Drawing.Image)
        Me.btnCancelar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancelar.Location = New System.Drawing.Point(204, 13)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(135, 25)
        Me.btnCancelar.TabIndex = 46
        Me.btnCancelar.Text = "Cancelar"
        Me.btnCancelar.UseVisualStyleBackColor = True
        '
        'btnEliminar
        '
        Me.btnEliminar.Enabled = False
        Me.btnEliminar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEliminar.Image = CType(resources.GetObject("btnEliminar.Image"), System.Drawing.Image)
        Me.btnEliminar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnEliminar.Location = New System.Drawing.Point(6, 13)
        Me.btnEliminar.Name = "btnEliminar"
        Me.btnEliminar.Size = New System.Drawing.Size(135, 25)
        Me.btnEliminar.TabIndex = 44
        Me.btnEliminar.Text = "Eliminar Servicio"
        Me.btnEliminar.UseVisualStyleBackColor = True
        '
        'grpTVcom
        '
        Me.grpTVcom.Controls.Add(Me.dgvSer)
        Me.grpTVcom.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpTVcom.Location = New System.Drawing.Point(356, 188)
        Me.grpTVcom.Name = "grpTVcom"
        Me.grpTVcom.Size = New System.Drawing.Size(543, 233)
        Me.grpTVcom.TabIndex = 7
        Me.grpTVcom.TabStop = False
        Me.grpTVcom.Text = "Servicios"
        '
        'dgvSer
        '
        Me.dgvSer.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvSer.Location = New System.Drawing.Point(12, 20)
        Me.dgvSer.Name = "dgvSer"
        Me.dgvSer.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvSer.Size = New System.Drawing.Size(518, 197)
        Me.dgvSer.TabIndex = 0
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.dgvTV)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(11, 10)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(331, 675)
        Me.GroupBox1.TabIndex = 5
        Me.GroupBox1.TabStop = False
        '
        'dgvTV
        '
        Me.dgvTV.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvTV.Location = New System.Drawing.Point(10, 20)
        Me.dgvTV.Name = "dgvTV"
        Me.dgvTV.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvTV.Size = New System.Drawing.Size(309, 643)
        Me.dgvTV.TabIndex = 0
        '
        'txtIdSer
        '
        Me.txtIdSer.Location = New System.Drawing.Point(459, 61)
        Me.txtIdSer.Name = "txtIdSer"
        Me.txtIdSer.Size = New System.Drawing.Size(49, 21)
        Me.txtIdSer.TabIndex = 10
        '
        'cbSer
        '
        Me.cbSer.FormattingEnabled = True
        Me.cbSer.Location = New System.Drawing.Point(115, 61)
        Me.cbSer.Name = "cbSer"
        Me.cbSer.Size = New System.Drawing.Size(339, 23)
        Me.cbSer.TabIndex = 7
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(15, 27)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(72, 15)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Televisión"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(15, 62)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(58, 15)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Servicio"
        '
        'txtIdTv
        '
        Me.txtIdTv.Location = New System.Drawing.Point(459, 26)
        Me.txtIdTv.Name = "txtIdTv"
        Me.txtIdTv.Size = New System.Drawing.Size(49, 21)
        Me.txtIdTv.TabIndex = 8
        '
        'cbTV
        '
        Me.cbTV.FormattingEnabled = True
        Me.cbTV.Location = New System.Drawing.Point(115, 26)
        Me.cbTV.Name = "cbTV"
        Me.cbTV.Size = New System.Drawing.Size(339, 23)
        Me.cbTV.TabIndex = 11
        '
        'grpDes
        '
        Me.grpDes.Controls.Add(Me.cbTV)
        Me.grpDes.Controls.Add(Me.txtIdTv)
        Me.grpDes.Controls.Add(Me.Label3)
        Me.grpDes.Controls.Add(Me.Label1)
        Me.grpDes.Controls.Add(Me.cbSer)
        Me.grpDes.Controls.Add(Me.txtIdSer)
        Me.grpDes.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpDes.Location = New System.Drawing.Point(356, 10)
        Me.grpDes.Name = "grpDes"
        Me.grpDes.Size = New System.Drawing.Size(544, 102)
        Me.grpDes.TabIndex = 6
        Me.grpDes.TabStop = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.dgvOtras)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(355, 440)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(543, 233)
        Me.GroupBox2.TabIndex = 9
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Televisiones en la que está incluida"
        '
        'dgvOtras
        '
        Me.dgvOtras.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvOtras.Location = New System.Drawing.Point(12, 20)
        Me.dgvOtras.Name = "dgvOtras"
        Me.dgvOtras.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvOtras.Size = New System.Drawing.Size(518, 197)
        Me.dgvOtras.TabIndex = 0
        '
        'frmTelevisiones_SERV
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(910, 694)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.grpTVcom)
        Me.Controls.Add(Me.grpDes)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmTelevisiones_SERV"
        Me.Text = "frmTelevisiones_SERV"
        Me.GroupBox4.ResumeLayout(False)
        Me.grpTVcom.ResumeLayout(False)
        CType(Me.dgvSer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.dgvTV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpDes.ResumeLayout(False)
        Me.grpDes.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.dgvOtras, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox4 As GroupBox
    Friend WithEvents btnAceptar As Button
    Friend WithEvents btnCancelar As Button
    Friend WithEvents btnEliminar As Button
    Friend WithEvents grpTVcom As GroupBox
    Friend WithEvents dgvSer As DataGridView
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents dgvTV As DataGridView
    Friend WithEvents txtIdSer As TextBox
    Friend WithEvents cbSer As ComboBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents txtIdTv As TextBox
    Friend WithEvents cbTV As ComboBox
    Friend WithEvents grpDes As GroupBox
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents dgvOtras As DataGridView
End Class
