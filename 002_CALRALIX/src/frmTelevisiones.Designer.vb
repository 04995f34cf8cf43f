<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTelevisiones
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTelevisiones))
        Me.ToolStripTV = New System.Windows.Forms.ToolStrip()
        Me.menuFrmMNTO = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.menuFrmPROG = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.menuFrmSERV = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.menuXML = New System.Windows.Forms.ToolStripButton()
        Me.menuXml_TV = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripTV.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStripTV
        '
        Me.ToolStripTV.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuFrmMNTO, Me.ToolStripSeparator1, Me.menuFrmPROG, Me.ToolStripSeparator2, Me.menuFrmSERV, Me.ToolStripSeparator5, Me.menuXml_TV, Me.ToolStripSeparator7, Me.menuXML})
        Me.ToolStripTV.Location = New System.Drawing.Point(0, 0)
        Me.ToolStripTV.Name = "ToolStripTV"
        Me.ToolStripTV.Size = New System.Drawing.Size(914, 25)
        Me.ToolStripTV.TabIndex = 1
        Me.ToolStripTV.Text = "ToolStrip1"
        '
        'menuFrmMNTO
        '
        Me.menuFrmMNTO.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.menuFrmMNTO.Image = CType(resources.GetObject("menuFrmMNTO.Image"), System.Drawing.Image)
        Me.menuFrmMNTO.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.menuFrmMNTO.Name = "menuFrmMNTO"
        Me.menuFrmMNTO.Size = New System.Drawing.Size(107, 22)
        Me.menuFrmMNTO.Text = "Televisiones"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'menuFrmPROG
        '
        Me.menuFrmPROG.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.menuFrmPROG.Image = CType(resources.GetObject("menuFrmPROG.Image"), System.Drawing.Image)
        Me.menuFrmPROG.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.menuFrmPROG.Name = "menuFrmPROG"
        Me.menuFrmPROG.Size = New System.Drawing.Size(137, 22)
        Me.menuFrmPROG.Text = "Programación TV"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'menuFrmSERV
        '
        Me.menuFrmSERV.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.menuFrmSERV.Image = CType(resources.GetObject("menuFrmSERV.Image"), System.Drawing.Image)
        Me.menuFrmSERV.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.menuFrmSERV.Name = "menuFrmSERV"
        Me.menuFrmSERV.Size = New System.Drawing.Size(217, 22)
        Me.menuFrmSERV.Text = "TV's con Servicios Especiales"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 25)
        '
        'menuXML
        '
        Me.menuXML.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.menuXML.Image = CType(resources.GetObject("menuXML.Image"), System.Drawing.Image)
        Me.menuXML.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.menuXML.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.menuXML.Name = "menuXML"
        Me.menuXML.Size = New System.Drawing.Size(175, 22)
        Me.menuXML.Text = "Programación TV (PTV)"
        '
        'menuXml_TV
        '
        Me.menuXml_TV.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.menuXml_TV.Image = CType(resources.GetObject("menuXml_TV.Image"), System.Drawing.Image)
        Me.menuXml_TV.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.menuXml_TV.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.menuXml_TV.Name = "menuXml_TV"
        Me.menuXml_TV.Size = New System.Drawing.Size(171, 22)
        Me.menuXml_TV.Text = "Televisiones (TPA,TTV)"
        Me.menuXml_TV.ToolTipText = "TPA=Paises, Televisiones, Categorias y Zonas Horarioas: TTV=Sólo Televisiones"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 25)
        '
        'frmTelevisiones
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(914, 726)
        Me.Controls.Add(Me.ToolStripTV)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTelevisiones"
        Me.ShowInTaskbar = False
        Me.Text = "TELEVISIONES"
        Me.ToolStripTV.ResumeLayout(False)
        Me.ToolStripTV.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStripTV As System.Windows.Forms.ToolStrip
    Friend WithEvents menuFrmMNTO As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents menuFrmPROG As System.Windows.Forms.ToolStripButton
    Friend WithEvents menuFrmSERV As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents menuXML As System.Windows.Forms.ToolStripButton
    Friend WithEvents menuXml_TV As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
End Class
