<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmServicios_CLI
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmServicios_CLI))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.dgvCLI = New System.Windows.Forms.DataGridView()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.txt_HoraCierre = New System.Windows.Forms.TextBox()
        Me.lbl_HoraCierre = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txt_idCliente = New System.Windows.Forms.TextBox()
        Me.txt_nbCliente = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.txt_Contacto3_Telefono = New System.Windows.Forms.TextBox()
        Me.txt_Contacto3_email = New System.Windows.Forms.TextBox()
        Me.txt_Contacto3_Nombre = New System.Windows.Forms.TextBox()
        Me.txt_Contacto2_Telefono = New System.Windows.Forms.TextBox()
        Me.txt_Contacto2_email = New System.Windows.Forms.TextBox()
        Me.txt_Contacto2_Nombre = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txt_Contacto1_Telefono = New System.Windows.Forms.TextBox()
        Me.txt_Contacto1_email = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txt_Contacto1_Nombre = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.GroupCorreo = New System.Windows.Forms.GroupBox()
        Me.txt_email = New System.Windows.Forms.TextBox()
        Me.Group = New System.Windows.Forms.GroupBox()
        Me.txt_IVA = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txt_CIF = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txt_Localidad = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txt_Direccion = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txt_RazonSocial = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.btnBuscar = New System.Windows.Forms.Button()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.btnModificar = New System.Windows.Forms.Button()
        Me.btnEliminar = New System.Windows.Forms.Button()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.dgvSER = New System.Windows.Forms.DataGridView()
        Me.chk_FormaPago = New System.Windows.Forms.CheckBox()
        Me.txt_PrecioFijo = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cbEstado = New System.Windows.Forms.ComboBox()
        Me.GroupBox1.SuspendLayout()
        CType(Me.dgvCLI, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupCorreo.SuspendLayout()
        Me.Group.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.dgvSER, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.dgvCLI)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(12, -6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(331, 655)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'dgvCLI
        '
        Me.dgvCLI.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvCLI.Location = New System.Drawing.Point(10, 12)
        Me.dgvCLI.Name = "dgvCLI"
        Me.dgvCLI.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvCLI.Size = New System.Drawing.Size(309, 635)
        Me.dgvCLI.TabIndex = 0
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.cbEstado)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.txt_HoraCierre)
        Me.GroupBox2.Controls.Add(Me.lbl_HoraCierre)
        Me.GroupBox2.Controls.Add(Me.Label18)
        Me.GroupBox2.Controls.Add(Me.txt_idCliente)
        Me.GroupBox2.Controls.Add(Me.txt_nbCliente)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(352, -6)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(546, 86)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        '
        'txt_HoraCierre
        '
        Me.txt_HoraCierre.BackColor = System.Drawing.SystemColors.Window
        Me.txt_HoraCierre.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_HoraCierre.Location = New System.Drawing.Point(105, 59)
        Me.txt_HoraCierre.Name = "txt_HoraCierre"
        Me.txt_HoraCierre.Size = New System.Drawing.Size(80, 21)
        Me.txt_HoraCierre.TabIndex = 16
        Me.txt_HoraCierre.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl_HoraCierre
        '
        Me.lbl_HoraCierre.AutoSize = True
        Me.lbl_HoraCierre.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_HoraCierre.Location = New System.Drawing.Point(11, 62)
        Me.lbl_HoraCierre.Name = "lbl_HoraCierre"
        Me.lbl_HoraCierre.Size = New System.Drawing.Size(79, 15)
        Me.lbl_HoraCierre.TabIndex = 15
        Me.lbl_HoraCierre.Text = "Hora cierre"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(464, 12)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(68, 15)
        Me.Label18.TabIndex = 14
        Me.Label18.Text = "id Cliente"
        '
        'txt_idCliente
        '
        Me.txt_idCliente.BackColor = System.Drawing.Color.SkyBlue
        Me.txt_idCliente.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_idCliente.Location = New System.Drawing.Point(459, 30)
        Me.txt_idCliente.Name = "txt_idCliente"
        Me.txt_idCliente.ReadOnly = True
        Me.txt_idCliente.Size = New System.Drawing.Size(80, 21)
        Me.txt_idCliente.TabIndex = 13
        Me.txt_idCliente.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt_nbCliente
        '
        Me.txt_nbCliente.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_nbCliente.Location = New System.Drawing.Point(14, 30)
        Me.txt_nbCliente.MaxLength = 100
        Me.txt_nbCliente.Name = "txt_nbCliente"
        Me.txt_nbCliente.Size = New System.Drawing.Size(439, 21)
        Me.txt_nbCliente.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(10, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(52, 15)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Cliente"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.txt_Contacto3_Telefono)
        Me.GroupBox3.Controls.Add(Me.txt_Contacto3_email)
        Me.GroupBox3.Controls.Add(Me.txt_Contacto3_Nombre)
        Me.GroupBox3.Controls.Add(Me.txt_Contacto2_Telefono)
        Me.GroupBox3.Controls.Add(Me.txt_Contacto2_email)
        Me.GroupBox3.Controls.Add(Me.txt_Contacto2_Nombre)
        Me.GroupBox3.Controls.Add(Me.Label5)
        Me.GroupBox3.Controls.Add(Me.txt_Contacto1_Telefono)
        Me.GroupBox3.Controls.Add(Me.txt_Contacto1_email)
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Controls.Add(Me.txt_Contacto1_Nombre)
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(352, 159)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(546, 100)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        '
        'txt_Contacto3_Telefono
        '
        Me.txt_Contacto3_Telefono.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_Contacto3_Telefono.Location = New System.Drawing.Point(186, 73)
        Me.txt_Contacto3_Telefono.Name = "txt_Contacto3_Telefono"
        Me.txt_Contacto3_Telefono.Size = New System.Drawing.Size(178, 21)
        Me.txt_Contacto3_Telefono.TabIndex = 7
        '
        'txt_Contacto3_email
        '
        Me.txt_Contacto3_email.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_Contacto3_email.Location = New System.Drawing.Point(365, 73)
        Me.txt_Contacto3_email.Name = "txt_Contacto3_email"
        Me.txt_Contacto3_email.Size = New System.Drawing.Size(175, 21)
        Me.txt_Contacto3_email.TabIndex = 8
        '
        'txt_Contacto3_Nombre
        '
        Me.txt_Contacto3_Nombre.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_Contacto3_Nombre.Location = New System.Drawing.Point(7, 73)
        Me.txt_Contacto3_Nombre.Name = "txt_Contacto3_Nombre"
        Me.txt_Contacto3_Nombre.Size = New System.Drawing.Size(178, 21)
        Me.txt_Contacto3_Nombre.TabIndex = 6
        '
        'txt_Contacto2_Telefono
        '
        Me.txt_Contacto2_Telefono.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_Contacto2_Telefono.Location = New System.Drawing.Point(186, 50)
        Me.txt_Contacto2_Telefono.Name = "txt_Contacto2_Telefono"
        Me.txt_Contacto2_Telefono.Size = New System.Drawing.Size(178, 21)
        Me.txt_Contacto2_Telefono.TabIndex = 4
        '
        'txt_Contacto2_email
        '
        Me.txt_Contacto2_email.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_Contacto2_email.Location = New System.Drawing.Point(365, 50)
        Me.txt_Contacto2_email.Name = "txt_Contacto2_email"
        Me.txt_Contacto2_email.Size = New System.Drawing.Size(175, 21)
        Me.txt_Contacto2_email.TabIndex = 5
        '
        'txt_Contacto2_Nombre
        '
        Me.txt_Contacto2_Nombre.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_Contacto2_Nombre.Location = New System.Drawing.Point(7, 50)
        Me.txt_Contacto2_Nombre.Name = "txt_Contacto2_Nombre"
        Me.txt_Contacto2_Nombre.Size = New System.Drawing.Size(178, 21)
        Me.txt_Contacto2_Nombre.TabIndex = 3
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Gray
        Me.Label5.Location = New System.Drawing.Point(182, 10)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(121, 15)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "Teléfono contacto"
        '
        'txt_Contacto1_Telefono
        '
        Me.txt_Contacto1_Telefono.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_Contacto1_Telefono.Location = New System.Drawing.Point(186, 28)
        Me.txt_Contacto1_Telefono.Name = "txt_Contacto1_Telefono"
        Me.txt_Contacto1_Telefono.Size = New System.Drawing.Size(178, 21)
        Me.txt_Contacto1_Telefono.TabIndex = 1
        '
        'txt_Contacto1_email
        '
        Me.txt_Contacto1_email.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_Contacto1_email.Location = New System.Drawing.Point(365, 28)
        Me.txt_Contacto1_email.Name = "txt_Contacto1_email"
        Me.txt_Contacto1_email.Size = New System.Drawing.Size(175, 21)
        Me.txt_Contacto1_email.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Gray
        Me.Label3.Location = New System.Drawing.Point(363, 10)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(101, 15)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "email contacto"
        '
        'txt_Contacto1_Nombre
        '
        Me.txt_Contacto1_Nombre.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_Contacto1_Nombre.Location = New System.Drawing.Point(7, 28)
        Me.txt_Contacto1_Nombre.Name = "txt_Contacto1_Nombre"
        Me.txt_Contacto1_Nombre.Size = New System.Drawing.Size(178, 21)
        Me.txt_Contacto1_Nombre.TabIndex = 0
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Gray
        Me.Label4.Location = New System.Drawing.Point(4, 10)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(116, 15)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Nombre contacto"
        '
        'GroupCorreo
        '
        Me.GroupCorreo.Controls.Add(Me.txt_email)
        Me.GroupCorreo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupCorreo.Location = New System.Drawing.Point(352, 91)
        Me.GroupCorreo.Name = "GroupCorreo"
        Me.GroupCorreo.Size = New System.Drawing.Size(546, 60)
        Me.GroupCorreo.TabIndex = 4
        Me.GroupCorreo.TabStop = False
        Me.GroupCorreo.Text = "Correo"
        '
        'txt_email
        '
        Me.txt_email.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_email.Location = New System.Drawing.Point(10, 14)
        Me.txt_email.MaxLength = 255
        Me.txt_email.Multiline = True
        Me.txt_email.Name = "txt_email"
        Me.txt_email.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txt_email.Size = New System.Drawing.Size(529, 41)
        Me.txt_email.TabIndex = 0
        '
        'Group
        '
        Me.Group.Controls.Add(Me.txt_IVA)
        Me.Group.Controls.Add(Me.Label2)
        Me.Group.Controls.Add(Me.txt_CIF)
        Me.Group.Controls.Add(Me.Label17)
        Me.Group.Controls.Add(Me.txt_Localidad)
        Me.Group.Controls.Add(Me.Label15)
        Me.Group.Controls.Add(Me.txt_Direccion)
        Me.Group.Controls.Add(Me.Label13)
        Me.Group.Controls.Add(Me.txt_RazonSocial)
        Me.Group.Controls.Add(Me.Label14)
        Me.Group.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Group.Location = New System.Drawing.Point(352, 275)
        Me.Group.Name = "Group"
        Me.Group.Size = New System.Drawing.Size(546, 152)
        Me.Group.TabIndex = 6
        Me.Group.TabStop = False
        Me.Group.Text = "Datos de Facturación"
        '
        'txt_IVA
        '
        Me.txt_IVA.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_IVA.Location = New System.Drawing.Point(494, 101)
        Me.txt_IVA.MaxLength = 100
        Me.txt_IVA.Name = "txt_IVA"
        Me.txt_IVA.Size = New System.Drawing.Size(47, 21)
        Me.txt_IVA.TabIndex = 18
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Gray
        Me.Label2.Location = New System.Drawing.Point(448, 104)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(43, 15)
        Me.Label2.TabIndex = 19
        Me.Label2.Text = "% IVA"
        '
        'txt_CIF
        '
        Me.txt_CIF.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_CIF.Location = New System.Drawing.Point(113, 101)
        Me.txt_CIF.MaxLength = 100
        Me.txt_CIF.Name = "txt_CIF"
        Me.txt_CIF.Size = New System.Drawing.Size(172, 21)
        Me.txt_CIF.TabIndex = 4
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.Gray
        Me.Label17.Location = New System.Drawing.Point(7, 104)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(28, 15)
        Me.Label17.TabIndex = 17
        Me.Label17.Text = "CIF"
        '
        'txt_Localidad
        '
        Me.txt_Localidad.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_Localidad.Location = New System.Drawing.Point(113, 74)
        Me.txt_Localidad.MaxLength = 100
        Me.txt_Localidad.Name = "txt_Localidad"
        Me.txt_Localidad.Size = New System.Drawing.Size(428, 21)
        Me.txt_Localidad.TabIndex = 3
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Gray
        Me.Label15.Location = New System.Drawing.Point(7, 77)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(70, 15)
        Me.Label15.TabIndex = 15
        Me.Label15.Text = "Localidad"
        '
        'txt_Direccion
        '
        Me.txt_Direccion.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_Direccion.Location = New System.Drawing.Point(113, 47)
        Me.txt_Direccion.MaxLength = 100
        Me.txt_Direccion.Name = "txt_Direccion"
        Me.txt_Direccion.Size = New System.Drawing.Size(428, 21)
        Me.txt_Direccion.TabIndex = 1
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Gray
        Me.Label13.Location = New System.Drawing.Point(7, 50)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(68, 15)
        Me.Label13.TabIndex = 11
        Me.Label13.Text = "Dirección"
        '
        'txt_RazonSocial
        '
        Me.txt_RazonSocial.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_RazonSocial.Location = New System.Drawing.Point(113, 20)
        Me.txt_RazonSocial.MaxLength = 100
        Me.txt_RazonSocial.Name = "txt_RazonSocial"
        Me.txt_RazonSocial.Size = New System.Drawing.Size(428, 21)
        Me.txt_RazonSocial.TabIndex = 0
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Gray
        Me.Label14.Location = New System.Drawing.Point(7, 23)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(92, 15)
        Me.Label14.TabIndex = 9
        Me.Label14.Text = "Razón Social"
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.btnBuscar)
        Me.GroupBox7.Controls.Add(Me.btnAceptar)
        Me.GroupBox7.Controls.Add(Me.btnCancelar)
        Me.GroupBox7.Controls.Add(Me.btnModificar)
        Me.GroupBox7.Controls.Add(Me.btnEliminar)
        Me.GroupBox7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox7.Location = New System.Drawing.Point(12, 649)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(886, 41)
        Me.GroupBox7.TabIndex = 9
        Me.GroupBox7.TabStop = False
        '
        'btnBuscar
        '
        Me.btnBuscar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBuscar.Image = CType(resources.GetObject("btnBuscar.Image"), System.Drawing.Image)
        Me.btnBuscar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnBuscar.Location = New System.Drawing.Point(399, 13)
        Me.btnBuscar.Name = "btnBuscar"
        Me.btnBuscar.Size = New System.Drawing.Size(80, 25)
        Me.btnBuscar.TabIndex = 49
        Me.btnBuscar.Text = "Buscar"
        Me.btnBuscar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnBuscar.UseVisualStyleBackColor = True
        '
        'btnAceptar
        '
        Me.btnAceptar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAceptar.Image = CType(resources.GetObject("btnAceptar.Image"), System.Drawing.Image)
        Me.btnAceptar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAceptar.Location = New System.Drawing.Point(787, 13)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(80, 25)
        Me.btnAceptar.TabIndex = 47
        Me.btnAceptar.Text = "Aceptar"
        Me.btnAceptar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnAceptar.UseVisualStyleBackColor = True
        '
        'btnCancelar
        '
        Me.btnCancelar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancelar.Image = CType(resources.GetObject("btnCancelar.Image"), System.Drawing.Image)
        Me.btnCancelar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancelar.Location = New System.Drawing.Point(593, 13)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(80, 25)
        Me.btnCancelar.TabIndex = 46
        Me.btnCancelar.Text = "Cancelar"
        Me.btnCancelar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnCancelar.UseVisualStyleBackColor = True
        '
        'btnModificar
        '
        Me.btnModificar.Enabled = False
        Me.btnModificar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnModificar.Image = CType(resources.GetObject("btnModificar.Image"), System.Drawing.Image)
        Me.btnModificar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnModificar.Location = New System.Drawing.Point(205, 13)
        Me.btnModificar.Name = "btnModificar"
        Me.btnModificar.Size = New System.Drawing.Size(80, 25)
        Me.btnModificar.TabIndex = 45
        Me.btnModificar.Text = "Modificar"
        Me.btnModificar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnModificar.UseVisualStyleBackColor = True
        '
        'btnEliminar
        '
        Me.btnEliminar.Enabled = False
        Me.btnEliminar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEliminar.Image = CType(resources.GetObject("btnEliminar.Image"), System.Drawing.Image)
        Me.btnEliminar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnEliminar.Location = New System.Drawing.Point(11, 13)
        Me.btnEliminar.Name = "btnEliminar"
        Me.btnEliminar.Size = New System.Drawing.Size(80, 25)
        Me.btnEliminar.TabIndex = 44
        Me.btnEliminar.Text = "Eliminar"
        Me.btnEliminar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnEliminar.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.dgvSER)
        Me.GroupBox4.Controls.Add(Me.chk_FormaPago)
        Me.GroupBox4.Controls.Add(Me.txt_PrecioFijo)
        Me.GroupBox4.Controls.Add(Me.Label8)
        Me.GroupBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox4.Location = New System.Drawing.Point(352, 433)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(546, 216)
        Me.GroupBox4.TabIndex = 10
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Precios"
        '
        'dgvSER
        '
        Me.dgvSER.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvSER.Location = New System.Drawing.Point(11, 55)
        Me.dgvSER.Name = "dgvSER"
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgvSER.RowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvSER.Size = New System.Drawing.Size(527, 152)
        Me.dgvSER.TabIndex = 19
        '
        'chk_FormaPago
        '
        Me.chk_FormaPago.AutoSize = True
        Me.chk_FormaPago.ForeColor = System.Drawing.Color.Gray
        Me.chk_FormaPago.Location = New System.Drawing.Point(11, 23)
        Me.chk_FormaPago.Name = "chk_FormaPago"
        Me.chk_FormaPago.Size = New System.Drawing.Size(118, 19)
        Me.chk_FormaPago.TabIndex = 18
        Me.chk_FormaPago.Text = "Pago Mensual"
        Me.chk_FormaPago.UseVisualStyleBackColor = True
        '
        'txt_PrecioFijo
        '
        Me.txt_PrecioFijo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_PrecioFijo.Location = New System.Drawing.Point(266, 20)
        Me.txt_PrecioFijo.MaxLength = 100
        Me.txt_PrecioFijo.Name = "txt_PrecioFijo"
        Me.txt_PrecioFijo.Size = New System.Drawing.Size(100, 21)
        Me.txt_PrecioFijo.TabIndex = 0
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Gray
        Me.Label8.Location = New System.Drawing.Point(204, 23)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(56, 15)
        Me.Label8.TabIndex = 9
        Me.Label8.Text = "Importe"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(348, 62)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(51, 15)
        Me.Label6.TabIndex = 17
        Me.Label6.Text = "Estado"
        '
        'cbEstado
        '
        Me.cbEstado.FormattingEnabled = True
        Me.cbEstado.Location = New System.Drawing.Point(405, 60)
        Me.cbEstado.Name = "cbEstado"
        Me.cbEstado.Size = New System.Drawing.Size(126, 23)
        Me.cbEstado.TabIndex = 18
        '
        'frmServicios_CLI
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(910, 694)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox7)
        Me.Controls.Add(Me.Group)
        Me.Controls.Add(Me.GroupCorreo)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmServicios_CLI"
        Me.Text = "frmServicos_CLI_ENVIO"
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.dgvCLI, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupCorreo.ResumeLayout(False)
        Me.GroupCorreo.PerformLayout()
        Me.Group.ResumeLayout(False)
        Me.Group.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.dgvSER, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents dgvCLI As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents txt_nbCliente As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents txt_Contacto3_Telefono As System.Windows.Forms.TextBox
    Friend WithEvents txt_Contacto3_email As System.Windows.Forms.TextBox
    Friend WithEvents txt_Contacto3_Nombre As System.Windows.Forms.TextBox
    Friend WithEvents txt_Contacto2_Telefono As System.Windows.Forms.TextBox
    Friend WithEvents txt_Contacto2_email As System.Windows.Forms.TextBox
    Friend WithEvents txt_Contacto2_Nombre As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txt_Contacto1_Telefono As System.Windows.Forms.TextBox
    Friend WithEvents txt_Contacto1_email As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txt_Contacto1_Nombre As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents GroupCorreo As System.Windows.Forms.GroupBox
    Friend WithEvents txt_email As System.Windows.Forms.TextBox
    Friend WithEvents Group As System.Windows.Forms.GroupBox
    Friend WithEvents txt_Direccion As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txt_RazonSocial As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txt_CIF As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txt_Localidad As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents btnModificar As System.Windows.Forms.Button
    Friend WithEvents btnEliminar As System.Windows.Forms.Button
    Friend WithEvents txt_idCliente As System.Windows.Forms.TextBox
    Friend WithEvents btnBuscar As System.Windows.Forms.Button
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txt_HoraCierre As System.Windows.Forms.TextBox
    Friend WithEvents lbl_HoraCierre As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents dgvSER As System.Windows.Forms.DataGridView
    Friend WithEvents chk_FormaPago As System.Windows.Forms.CheckBox
    Friend WithEvents txt_PrecioFijo As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txt_IVA As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cbEstado As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
End Class
