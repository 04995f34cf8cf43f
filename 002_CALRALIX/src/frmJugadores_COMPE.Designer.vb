<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmJugadores_COMPE
    Inherits System.Windows.Forms.Form

    'Form invalida a Dispose para limpiar la lista de componentes.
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
        Me.dgvEST = New System.Windows.Forms.DataGridView()
        Me.lstCom = New System.Windows.Forms.ListBox()
        Me.lbJugador = New System.Windows.Forms.Label()
        CType(Me.dgvEST, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgvEST
        '
        Me.dgvEST.AllowUserToAddRows = False
        Me.dgvEST.AllowUserToDeleteRows = False
        Me.dgvEST.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
        Me.dgvEST.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvEST.Location = New System.Drawing.Point(12, 40)
        Me.dgvEST.Name = "dgvEST"
        Me.dgvEST.ReadOnly = True
        Me.dgvEST.RowHeadersVisible = False
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgvEST.RowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvEST.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvEST.Size = New System.Drawing.Size(890, 674)
        Me.dgvEST.TabIndex = 13
        '
        'lstCom
        '
        Me.lstCom.FormattingEnabled = True
        Me.lstCom.Location = New System.Drawing.Point(650, 91)
        Me.lstCom.Name = "lstCom"
        Me.lstCom.Size = New System.Drawing.Size(239, 316)
        Me.lstCom.TabIndex = 14
        Me.lstCom.Visible = False
        '
        'lbJugador
        '
        Me.lbJugador.AutoSize = True
        Me.lbJugador.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbJugador.Location = New System.Drawing.Point(12, 9)
        Me.lbJugador.Name = "lbJugador"
        Me.lbJugador.Size = New System.Drawing.Size(63, 20)
        Me.lbJugador.TabIndex = 15
        Me.lbJugador.Text = "Label1"
        '
        'frmJugadores_COMPE
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(914, 726)
        Me.Controls.Add(Me.lbJugador)
        Me.Controls.Add(Me.lstCom)
        Me.Controls.Add(Me.dgvEST)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmJugadores_COMPE"
        Me.Text = "Competiciones"
        CType(Me.dgvEST, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents dgvEST As System.Windows.Forms.DataGridView
    Friend WithEvents lstCom As System.Windows.Forms.ListBox
    Friend WithEvents lbJugador As System.Windows.Forms.Label
End Class
