<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmServicios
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmServicios))
        Me.ToolStripSER = New System.Windows.Forms.ToolStrip()
        Me.menuFrmPRODUCT = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.menuFrmCLI_MASTER = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.menuFrmCLI_ENVIOS = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.menuFrmSER = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.menuFrmSerConsulta = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.menuFrmUTILID = New System.Windows.Forms.ToolStripDropDownButton()
        Me.Util_Servicios_Borrar = New System.Windows.Forms.ToolStripMenuItem()
        Me.Util_Servicios_Copiar = New System.Windows.Forms.ToolStripMenuItem()
        Me.Ultil_Servicios_Altas_Masivas = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.Util_Servicios_Duplicados = New System.Windows.Forms.ToolStripMenuItem()
        Me.Util_Servicios_Clientes_Sin_Servicios = New System.Windows.Forms.ToolStripMenuItem()
        Me.Util_Servicios_Sin_Clientes = New System.Windows.Forms.ToolStripMenuItem()
        Me.Util_Servicios_Compe_Sin_Servicios = New System.Windows.Forms.ToolStripMenuItem()
        Me.Util_Servicios_Sin_Compe = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.Util_Servicios_Copiar_Clientes = New System.Windows.Forms.ToolStripMenuItem()
        Me.Util_Servicios_Copiar_Servicios = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.BorrarServiciosFutbolQueSeharaDesdeOptaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSER.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStripSER
        '
        Me.ToolStripSER.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripSER.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripSER.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuFrmPRODUCT, Me.ToolStripSeparator5, Me.menuFrmCLI_MASTER, Me.ToolStripSeparator1, Me.menuFrmCLI_ENVIOS, Me.ToolStripSeparator2, Me.menuFrmSER, Me.ToolStripSeparator3, Me.menuFrmSerConsulta, Me.ToolStripSeparator4, Me.menuFrmUTILID})
        Me.ToolStripSER.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.ToolStripSER.Location = New System.Drawing.Point(0, 0)
        Me.ToolStripSER.Name = "ToolStripSER"
        Me.ToolStripSER.Size = New System.Drawing.Size(914, 25)
        Me.ToolStripSER.TabIndex = 2
        Me.ToolStripSER.Text = "ToolStrip1"
        '
        'menuFrmPRODUCT
        '
        Me.menuFrmPRODUCT.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.menuFrmPRODUCT.ForeColor = System.Drawing.SystemColors.WindowText
        Me.menuFrmPRODUCT.Image = CType(resources.GetObject("menuFrmPRODUCT.Image"), System.Drawing.Image)
        Me.menuFrmPRODUCT.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.menuFrmPRODUCT.Name = "menuFrmPRODUCT"
        Me.menuFrmPRODUCT.Size = New System.Drawing.Size(91, 22)
        Me.menuFrmPRODUCT.Text = "Productos"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 25)
        '
        'menuFrmCLI_MASTER
        '
        Me.menuFrmCLI_MASTER.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.menuFrmCLI_MASTER.ForeColor = System.Drawing.SystemColors.WindowText
        Me.menuFrmCLI_MASTER.Image = CType(resources.GetObject("menuFrmCLI_MASTER.Image"), System.Drawing.Image)
        Me.menuFrmCLI_MASTER.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.menuFrmCLI_MASTER.Name = "menuFrmCLI_MASTER"
        Me.menuFrmCLI_MASTER.Size = New System.Drawing.Size(127, 22)
        Me.menuFrmCLI_MASTER.Text = "Clientes Master"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.AutoSize = False
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(16, 25)
        '
        'menuFrmCLI_ENVIOS
        '
        Me.menuFrmCLI_ENVIOS.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.menuFrmCLI_ENVIOS.ForeColor = System.Drawing.SystemColors.WindowText
        Me.menuFrmCLI_ENVIOS.Image = CType(resources.GetObject("menuFrmCLI_ENVIOS.Image"), System.Drawing.Image)
        Me.menuFrmCLI_ENVIOS.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.menuFrmCLI_ENVIOS.Name = "menuFrmCLI_ENVIOS"
        Me.menuFrmCLI_ENVIOS.Size = New System.Drawing.Size(138, 22)
        Me.menuFrmCLI_ENVIOS.Text = "Clientes de Envío"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.AutoSize = False
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(16, 25)
        '
        'menuFrmSER
        '
        Me.menuFrmSER.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.menuFrmSER.ForeColor = System.Drawing.SystemColors.WindowText
        Me.menuFrmSER.Image = CType(resources.GetObject("menuFrmSER.Image"), System.Drawing.Image)
        Me.menuFrmSER.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.menuFrmSER.Name = "menuFrmSER"
        Me.menuFrmSER.Size = New System.Drawing.Size(85, 22)
        Me.menuFrmSER.Text = "Servicios"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'menuFrmSerConsulta
        '
        Me.menuFrmSerConsulta.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.menuFrmSerConsulta.ForeColor = System.Drawing.SystemColors.WindowText
        Me.menuFrmSerConsulta.Image = CType(resources.GetObject("menuFrmSerConsulta.Image"), System.Drawing.Image)
        Me.menuFrmSerConsulta.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.menuFrmSerConsulta.Name = "menuFrmSerConsulta"
        Me.menuFrmSerConsulta.Size = New System.Drawing.Size(145, 22)
        Me.menuFrmSerConsulta.Text = "Consulta Servicios"
        Me.menuFrmSerConsulta.Visible = False
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 25)
        '
        'menuFrmUTILID
        '
        Me.menuFrmUTILID.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Util_Servicios_Borrar, Me.Util_Servicios_Copiar, Me.Ultil_Servicios_Altas_Masivas, Me.ToolStripSeparator6, Me.Util_Servicios_Duplicados, Me.Util_Servicios_Clientes_Sin_Servicios, Me.Util_Servicios_Sin_Clientes, Me.Util_Servicios_Compe_Sin_Servicios, Me.Util_Servicios_Sin_Compe, Me.ToolStripSeparator7, Me.Util_Servicios_Copiar_Clientes, Me.Util_Servicios_Copiar_Servicios, Me.ToolStripSeparator8, Me.BorrarServiciosFutbolQueSeharaDesdeOptaToolStripMenuItem})
        Me.menuFrmUTILID.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.menuFrmUTILID.ForeColor = System.Drawing.SystemColors.WindowText
        Me.menuFrmUTILID.Image = CType(resources.GetObject("menuFrmUTILID.Image"), System.Drawing.Image)
        Me.menuFrmUTILID.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.menuFrmUTILID.Name = "menuFrmUTILID"
        Me.menuFrmUTILID.Size = New System.Drawing.Size(101, 22)
        Me.menuFrmUTILID.Text = "Utilidades"
        '
        'Util_Servicios_Borrar
        '
        Me.Util_Servicios_Borrar.Enabled = False
        Me.Util_Servicios_Borrar.Name = "Util_Servicios_Borrar"
        Me.Util_Servicios_Borrar.Size = New System.Drawing.Size(377, 22)
        Me.Util_Servicios_Borrar.Text = "Borrar Servicos"
        '
        'Util_Servicios_Copiar
        '
        Me.Util_Servicios_Copiar.Enabled = False
        Me.Util_Servicios_Copiar.Name = "Util_Servicios_Copiar"
        Me.Util_Servicios_Copiar.Size = New System.Drawing.Size(377, 22)
        Me.Util_Servicios_Copiar.Text = "Copiar Servicios"
        '
        'Ultil_Servicios_Altas_Masivas
        '
        Me.Ultil_Servicios_Altas_Masivas.Name = "Ultil_Servicios_Altas_Masivas"
        Me.Ultil_Servicios_Altas_Masivas.Size = New System.Drawing.Size(377, 22)
        Me.Ultil_Servicios_Altas_Masivas.Text = "Altas Masivas de un servicio"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(374, 6)
        '
        'Util_Servicios_Duplicados
        '
        Me.Util_Servicios_Duplicados.Name = "Util_Servicios_Duplicados"
        Me.Util_Servicios_Duplicados.Size = New System.Drawing.Size(377, 22)
        Me.Util_Servicios_Duplicados.Text = "Buscar Servicios duplicados"
        '
        'Util_Servicios_Clientes_Sin_Servicios
        '
        Me.Util_Servicios_Clientes_Sin_Servicios.Name = "Util_Servicios_Clientes_Sin_Servicios"
        Me.Util_Servicios_Clientes_Sin_Servicios.Size = New System.Drawing.Size(377, 22)
        Me.Util_Servicios_Clientes_Sin_Servicios.Text = "Buscar Clientes sin Servicios"
        '
        'Util_Servicios_Sin_Clientes
        '
        Me.Util_Servicios_Sin_Clientes.Name = "Util_Servicios_Sin_Clientes"
        Me.Util_Servicios_Sin_Clientes.Size = New System.Drawing.Size(377, 22)
        Me.Util_Servicios_Sin_Clientes.Text = "Buscar Servicios sin Clientes"
        '
        'Util_Servicios_Compe_Sin_Servicios
        '
        Me.Util_Servicios_Compe_Sin_Servicios.Name = "Util_Servicios_Compe_Sin_Servicios"
        Me.Util_Servicios_Compe_Sin_Servicios.Size = New System.Drawing.Size(377, 22)
        Me.Util_Servicios_Compe_Sin_Servicios.Text = "Buscar Competiciones sin Servicios"
        '
        'Util_Servicios_Sin_Compe
        '
        Me.Util_Servicios_Sin_Compe.Name = "Util_Servicios_Sin_Compe"
        Me.Util_Servicios_Sin_Compe.Size = New System.Drawing.Size(377, 22)
        Me.Util_Servicios_Sin_Compe.Text = "Buscar Servicios sin Competición"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(374, 6)
        '
        'Util_Servicios_Copiar_Clientes
        '
        Me.Util_Servicios_Copiar_Clientes.Name = "Util_Servicios_Copiar_Clientes"
        Me.Util_Servicios_Copiar_Clientes.Size = New System.Drawing.Size(377, 22)
        Me.Util_Servicios_Copiar_Clientes.Text = "Copiar Tabla de Clientes de MySQL a Access"
        '
        'Util_Servicios_Copiar_Servicios
        '
        Me.Util_Servicios_Copiar_Servicios.Name = "Util_Servicios_Copiar_Servicios"
        Me.Util_Servicios_Copiar_Servicios.Size = New System.Drawing.Size(377, 22)
        Me.Util_Servicios_Copiar_Servicios.Text = "Copiar Tabla de Servicios de MySQL a Access"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(374, 6)
        '
        'BorrarServiciosFutbolQueSeharaDesdeOptaToolStripMenuItem
        '
        Me.BorrarServiciosFutbolQueSeharaDesdeOptaToolStripMenuItem.Name = "BorrarServiciosFutbolQueSeharaDesdeOptaToolStripMenuItem"
        Me.BorrarServiciosFutbolQueSeharaDesdeOptaToolStripMenuItem.Size = New System.Drawing.Size(377, 22)
        Me.BorrarServiciosFutbolQueSeharaDesdeOptaToolStripMenuItem.Text = "Borrar Servicios Futbol que se hara desde Opta"
        '
        'frmServicios
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(914, 748)
        Me.Controls.Add(Me.ToolStripSER)
        Me.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.Name = "frmServicios"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.Text = "PRODUCTOS, CLIENTES Y SERVICIOS"
        Me.ToolStripSER.ResumeLayout(False)
        Me.ToolStripSER.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStripSER As System.Windows.Forms.ToolStrip
    Friend WithEvents menuFrmCLI_MASTER As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents menuFrmCLI_ENVIOS As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents menuFrmSER As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents menuFrmUTILID As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents Util_Servicios_Borrar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Util_Servicios_Copiar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents menuFrmPRODUCT As System.Windows.Forms.ToolStripButton
    Friend WithEvents menuFrmSerConsulta As System.Windows.Forms.ToolStripButton
    Friend WithEvents Util_Servicios_Duplicados As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Util_Servicios_Clientes_Sin_Servicios As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Util_Servicios_Sin_Clientes As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Util_Servicios_Sin_Compe As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Util_Servicios_Compe_Sin_Servicios As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Util_Servicios_Copiar_Clientes As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Util_Servicios_Copiar_Servicios As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Ultil_Servicios_Altas_Masivas As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BorrarServiciosFutbolQueSeharaDesdeOptaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
