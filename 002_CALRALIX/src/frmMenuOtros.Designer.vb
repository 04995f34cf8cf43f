<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMenuOtros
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
        Me.btnConceptos = New System.Windows.Forms.Button()
        Me.btnRangos = New System.Windows.Forms.Button()
        Me.btnAlias = New System.Windows.Forms.Button()
        Me.btnCalendarioRanking = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'btnConceptos
        '
        Me.btnConceptos.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnConceptos.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnConceptos.Location = New System.Drawing.Point(50, 12)
        Me.btnConceptos.Name = "btnConceptos"
        Me.btnConceptos.Size = New System.Drawing.Size(320, 60)
        Me.btnConceptos.Text = "CONCEPTOS"
        Me.btnConceptos.TabIndex = 0
        Me.btnConceptos.UseVisualStyleBackColor = True
        '
        'btnRangos
        '
        Me.btnRangos.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRangos.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnRangos.Location = New System.Drawing.Point(560, 12)
        Me.btnRangos.Name = "btnRangos"
        Me.btnRangos.Size = New System.Drawing.Size(320, 60)
        Me.btnRangos.Text = "RANGOS"
        Me.btnRangos.TabIndex = 1
        Me.btnRangos.UseVisualStyleBackColor = True
        '
        'btnAlias
        '
        Me.btnAlias.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAlias.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAlias.Location = New System.Drawing.Point(50, 90)
        Me.btnAlias.Name = "btnAlias"
        Me.btnAlias.Size = New System.Drawing.Size(320, 60)
        Me.btnAlias.Text = "ALIAS"
        Me.btnAlias.TabIndex = 2
        Me.btnAlias.UseVisualStyleBackColor = True
        '
        'btnCalendarioRanking
        '
        Me.btnCalendarioRanking.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCalendarioRanking.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCalendarioRanking.Location = New System.Drawing.Point(560, 90)
        Me.btnCalendarioRanking.Name = "btnCalendarioRanking"
        Me.btnCalendarioRanking.Size = New System.Drawing.Size(320, 60)
        Me.btnCalendarioRanking.Text = "CALENDARIO RANKING"
        Me.btnCalendarioRanking.TabIndex = 3
        Me.btnCalendarioRanking.UseVisualStyleBackColor = True
        '
        'frmMenuOtros
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.SteelBlue
        Me.ClientSize = New System.Drawing.Size(914, 170)
        Me.Controls.Add(Me.btnCalendarioRanking)
        Me.Controls.Add(Me.btnAlias)
        Me.Controls.Add(Me.btnRangos)
        Me.Controls.Add(Me.btnConceptos)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMenuOtros"
        Me.ShowInTaskbar = False
        Me.Text = "O T R O S"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnConceptos As System.Windows.Forms.Button
    Friend WithEvents btnRangos As System.Windows.Forms.Button
    Friend WithEvents btnAlias As System.Windows.Forms.Button
    Friend WithEvents btnCalendarioRanking As System.Windows.Forms.Button
End Class
