<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPlanificar_Opciones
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPlanificar_Opciones))
        Me.btn_Colaborador = New System.Windows.Forms.Button()
        Me.btn_Excluir = New System.Windows.Forms.Button()
        Me.btn_Especiales = New System.Windows.Forms.Button()
        Me.btn_Fotografo = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'btn_Colaborador
        '
        Me.btn_Colaborador.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Colaborador.ForeColor = System.Drawing.Color.Gray
        Me.btn_Colaborador.Image = CType(resources.GetObject("btn_Colaborador.Image"), System.Drawing.Image)
        Me.btn_Colaborador.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Colaborador.Location = New System.Drawing.Point(49, 37)
        Me.btn_Colaborador.Name = "btn_Colaborador"
        Me.btn_Colaborador.Size = New System.Drawing.Size(350, 62)
        Me.btn_Colaborador.TabIndex = 37
        Me.btn_Colaborador.Text = "COLABORADOR"
        Me.btn_Colaborador.UseVisualStyleBackColor = True
        '
        'btn_Excluir
        '
        Me.btn_Excluir.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Excluir.ForeColor = System.Drawing.Color.Gray
        Me.btn_Excluir.Image = CType(resources.GetObject("btn_Excluir.Image"), System.Drawing.Image)
        Me.btn_Excluir.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Excluir.Location = New System.Drawing.Point(49, 200)
        Me.btn_Excluir.Name = "btn_Excluir"
        Me.btn_Excluir.Size = New System.Drawing.Size(350, 62)
        Me.btn_Excluir.TabIndex = 38
        Me.btn_Excluir.Text = "EXCLUIR PARTIDO"
        Me.btn_Excluir.UseVisualStyleBackColor = True
        '
        'btn_Especiales
        '
        Me.btn_Especiales.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Especiales.ForeColor = System.Drawing.Color.Gray
        Me.btn_Especiales.Image = CType(resources.GetObject("btn_Especiales.Image"), System.Drawing.Image)
        Me.btn_Especiales.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Especiales.Location = New System.Drawing.Point(49, 287)
        Me.btn_Especiales.Name = "btn_Especiales"
        Me.btn_Especiales.Size = New System.Drawing.Size(350, 62)
        Me.btn_Especiales.TabIndex = 39
        Me.btn_Especiales.Text = "ESPECIALES (NUEVO)"
        Me.btn_Especiales.UseVisualStyleBackColor = True
        '
        'btn_Fotografo
        '
        Me.btn_Fotografo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Fotografo.ForeColor = System.Drawing.Color.Gray
        Me.btn_Fotografo.Image = CType(resources.GetObject("btn_Fotografo.Image"), System.Drawing.Image)
        Me.btn_Fotografo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Fotografo.Location = New System.Drawing.Point(49, 118)
        Me.btn_Fotografo.Name = "btn_Fotografo"
        Me.btn_Fotografo.Size = New System.Drawing.Size(350, 62)
        Me.btn_Fotografo.TabIndex = 40
        Me.btn_Fotografo.Text = "FOTÓGRAFO"
        Me.btn_Fotografo.UseVisualStyleBackColor = True
        '
        'frmPlanificar_Opciones
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(451, 376)
        Me.Controls.Add(Me.btn_Fotografo)
        Me.Controls.Add(Me.btn_Especiales)
        Me.Controls.Add(Me.btn_Excluir)
        Me.Controls.Add(Me.btn_Colaborador)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPlanificar_Opciones"
        Me.ShowInTaskbar = False
        Me.Text = "frmPlanificar_Opciones"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents btn_Colaborador As System.Windows.Forms.Button
    Friend WithEvents btn_Excluir As System.Windows.Forms.Button
    Friend WithEvents btn_Especiales As System.Windows.Forms.Button
    Friend WithEvents btn_Fotografo As System.Windows.Forms.Button
End Class
