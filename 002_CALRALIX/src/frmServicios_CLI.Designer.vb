<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmServicios_CLI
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmServicios_CLI))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.groupMaster = New System.Windows.Forms.GroupBox()
        Me.cbCli = New System.Windows.Forms.ComboBox()
        Me.dgvCLI = New System.Windows.Forms.DataGridView()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.chk_idCuarentena = New System.Windows.Forms.CheckBox()
        Me.txt_idClienteMaster = New System.Windows.Forms.TextBox()
        Me.lbl_idClienteMaster = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txt_idCliente = New System.Windows.Forms.TextBox()
        Me.cb_idTipoEnvio = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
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
        Me.GroupEnvios = New System.Windows.Forms.GroupBox()
        Me.txt_Prioridad = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txt_emailErrorAdd = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.chk_emailError = New System.Windows.Forms.CheckBox()
        Me.chk_TraceEnvio = New System.Windows.Forms.CheckBox()
        Me.chk_Trace = New System.Windows.Forms.CheckBox()
        Me.GroupCorreo = New System.Windows.Forms.GroupBox()
        Me.chk_Envio_mail_BCC = New System.Windows.Forms.CheckBox()
        Me.txt_Envio_mail_Direccion = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.GroupHTTP = New System.Windows.Forms.GroupBox()
        Me.txt_Envio_http_Password = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txt_Envio_http_Usuario = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txt_Envio_http_url = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupFTP = New System.Windows.Forms.GroupBox()
        Me.txtKeyFile = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.chk_SFTP_key_file = New System.Windows.Forms.CheckBox()
        Me.chk_Envio_ftps = New System.Windows.Forms.CheckBox()
        Me.chk_Envio_ftp_Passive = New System.Windows.Forms.CheckBox()
        Me.txt_Envio_ftp_Cuenta = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txt_Envio_ftp_Puerto = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txt_Envio_ftp_Directorio = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txt_Envio_ftp_Password = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txt_Envio_ftp_Usuario = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txt_Envio_ftp_Host = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.btnBuscar = New System.Windows.Forms.Button()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.btnModificar = New System.Windows.Forms.Button()
        Me.btnEliminar = New System.Windows.Forms.Button()
        Me.dgvCLIenv = New System.Windows.Forms.DataGridView()
        Me.GroupBoxOBS = New System.Windows.Forms.GroupBox()
        Me.txt_Observaciones = New System.Windows.Forms.TextBox()
        Me.GroupBox1.SuspendLayout()
        Me.groupMaster.SuspendLayout()
        CType(Me.dgvCLI, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupEnvios.SuspendLayout()
        Me.GroupCorreo.SuspendLayout()
        Me.GroupHTTP.SuspendLayout()
        Me.GroupFTP.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        CType(Me.dgvCLIenv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxOBS.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.groupMaster)
        Me.GroupBox1.Controls.Add(Me.dgvCLI)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(12, -6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(331, 655)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'groupMaster
        '
        Me.groupMaster.Controls.Add(Me.cbCli)
        Me.groupMaster.Enabled = False
        Me.groupMaster.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.groupMaster.Location = New System.Drawing.Point(12, 14)
        Me.groupMaster.Name = "groupMaster"
        Me.groupMaster.Size = New System.Drawing.Size(306, 52)
        Me.groupMaster.TabIndex = 1
        Me.groupMaster.TabStop = False
        Me.groupMaster.Text = "Cliente Master"
        '
        'cbCli
        '
        Me.cbCli.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbCli.FormattingEnabled = True
        Me.cbCli.Location = New System.Drawing.Point(6, 20)
        Me.cbCli.MaxDropDownItems = 40
        Me.cbCli.Name = "cbCli"
        Me.cbCli.Size = New System.Drawing.Size(294, 23)
        Me.cbCli.TabIndex = 0
        '
        'dgvCLI
        '
        Me.dgvCLI.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvCLI.Location = New System.Drawing.Point(10, 72)
        Me.dgvCLI.Name = "dgvCLI"
        Me.dgvCLI.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvCLI.Size = New System.Drawing.Size(309, 575)
        Me.dgvCLI.TabIndex = 0
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.chk_idCuarentena)
        Me.GroupBox2.Controls.Add(Me.txt_idClienteMaster)
        Me.GroupBox2.Controls.Add(Me.lbl_idClienteMaster)
        Me.GroupBox2.Controls.Add(Me.Label18)
        Me.GroupBox2.Controls.Add(Me.txt_idCliente)
        Me.GroupBox2.Controls.Add(Me.cb_idTipoEnvio)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.txt_nbCliente)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(352, -6)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(546, 112)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        '
        'chk_idCuarentena
        '
        Me.chk_idCuarentena.AutoSize = True
        Me.chk_idCuarentena.Location = New System.Drawing.Point(19, 87)
        Me.chk_idCuarentena.Name = "chk_idCuarentena"
        Me.chk_idCuarentena.Size = New System.Drawing.Size(169, 19)
        Me.chk_idCuarentena.TabIndex = 17
        Me.chk_idCuarentena.Text = "Cliente en Cuarentena"
        Me.chk_idCuarentena.UseVisualStyleBackColor = True
        '
        'txt_idClienteMaster
        '
        Me.txt_idClienteMaster.BackColor = System.Drawing.Color.SkyBlue
        Me.txt_idClienteMaster.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_idClienteMaster.Location = New System.Drawing.Point(459, 59)
        Me.txt_idClienteMaster.Name = "txt_idClienteMaster"
        Me.txt_idClienteMaster.ReadOnly = True
        Me.txt_idClienteMaster.Size = New System.Drawing.Size(80, 21)
        Me.txt_idClienteMaster.TabIndex = 16
        Me.txt_idClienteMaster.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl_idClienteMaster
        '
        Me.lbl_idClienteMaster.AutoSize = True
        Me.lbl_idClienteMaster.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_idClienteMaster.Location = New System.Drawing.Point(337, 60)
        Me.lbl_idClienteMaster.Name = "lbl_idClienteMaster"
        Me.lbl_idClienteMaster.Size = New System.Drawing.Size(116, 15)
        Me.lbl_idClienteMaster.TabIndex = 15
        Me.lbl_idClienteMaster.Text = "id Cliente Master"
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
        'cb_idTipoEnvio
        '
        Me.cb_idTipoEnvio.FormattingEnabled = True
        Me.cb_idTipoEnvio.Location = New System.Drawing.Point(122, 56)
        Me.cb_idTipoEnvio.Name = "cb_idTipoEnvio"
        Me.cb_idTipoEnvio.Size = New System.Drawing.Size(154, 23)
        Me.cb_idTipoEnvio.TabIndex = 5
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(16, 61)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(93, 15)
        Me.Label6.TabIndex = 4
        Me.Label6.Text = "Tipo de envío"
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
        Me.GroupBox3.Location = New System.Drawing.Point(352, 106)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(546, 99)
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
        'GroupEnvios
        '
        Me.GroupEnvios.Controls.Add(Me.txt_Prioridad)
        Me.GroupEnvios.Controls.Add(Me.Label8)
        Me.GroupEnvios.Controls.Add(Me.txt_emailErrorAdd)
        Me.GroupEnvios.Controls.Add(Me.Label7)
        Me.GroupEnvios.Controls.Add(Me.chk_emailError)
        Me.GroupEnvios.Controls.Add(Me.chk_TraceEnvio)
        Me.GroupEnvios.Controls.Add(Me.chk_Trace)
        Me.GroupEnvios.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupEnvios.Location = New System.Drawing.Point(352, 211)
        Me.GroupEnvios.Name = "GroupEnvios"
        Me.GroupEnvios.Size = New System.Drawing.Size(546, 65)
        Me.GroupEnvios.TabIndex = 3
        Me.GroupEnvios.TabStop = False
        Me.GroupEnvios.Text = "Envíos"
        '
        'txt_Prioridad
        '
        Me.txt_Prioridad.Enabled = False
        Me.txt_Prioridad.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_Prioridad.Location = New System.Drawing.Point(509, 17)
        Me.txt_Prioridad.Name = "txt_Prioridad"
        Me.txt_Prioridad.Size = New System.Drawing.Size(31, 21)
        Me.txt_Prioridad.TabIndex = 12
        Me.txt_Prioridad.Text = "2"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Enabled = False
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Gray
        Me.Label8.Location = New System.Drawing.Point(446, 22)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(57, 13)
        Me.Label8.TabIndex = 11
        Me.Label8.Text = "Prioridad"
        '
        'txt_emailErrorAdd
        '
        Me.txt_emailErrorAdd.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_emailErrorAdd.Location = New System.Drawing.Point(109, 39)
        Me.txt_emailErrorAdd.Name = "txt_emailErrorAdd"
        Me.txt_emailErrorAdd.Size = New System.Drawing.Size(431, 21)
        Me.txt_emailErrorAdd.TabIndex = 0
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Gray
        Me.Label7.Location = New System.Drawing.Point(11, 42)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(79, 13)
        Me.Label7.TabIndex = 9
        Me.Label7.Text = "email si error"
        '
        'chk_emailError
        '
        Me.chk_emailError.AutoSize = True
        Me.chk_emailError.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_emailError.ForeColor = System.Drawing.Color.Gray
        Me.chk_emailError.Location = New System.Drawing.Point(298, 20)
        Me.chk_emailError.Name = "chk_emailError"
        Me.chk_emailError.Size = New System.Drawing.Size(136, 17)
        Me.chk_emailError.TabIndex = 8
        Me.chk_emailError.Text = "email en los errores"
        Me.chk_emailError.UseVisualStyleBackColor = True
        '
        'chk_TraceEnvio
        '
        Me.chk_TraceEnvio.AutoSize = True
        Me.chk_TraceEnvio.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_TraceEnvio.ForeColor = System.Drawing.Color.Gray
        Me.chk_TraceEnvio.Location = New System.Drawing.Point(115, 20)
        Me.chk_TraceEnvio.Name = "chk_TraceEnvio"
        Me.chk_TraceEnvio.Size = New System.Drawing.Size(186, 17)
        Me.chk_TraceEnvio.TabIndex = 7
        Me.chk_TraceEnvio.Text = "Trace Activo de cada envío"
        Me.chk_TraceEnvio.UseVisualStyleBackColor = True
        '
        'chk_Trace
        '
        Me.chk_Trace.AutoSize = True
        Me.chk_Trace.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_Trace.ForeColor = System.Drawing.Color.Gray
        Me.chk_Trace.Location = New System.Drawing.Point(12, 20)
        Me.chk_Trace.Name = "chk_Trace"
        Me.chk_Trace.Size = New System.Drawing.Size(99, 17)
        Me.chk_Trace.TabIndex = 6
        Me.chk_Trace.Text = "Trace Activo"
        Me.chk_Trace.UseVisualStyleBackColor = True
        '
        'GroupCorreo
        '
        Me.GroupCorreo.Controls.Add(Me.chk_Envio_mail_BCC)
        Me.GroupCorreo.Controls.Add(Me.txt_Envio_mail_Direccion)
        Me.GroupCorreo.Controls.Add(Me.Label10)
        Me.GroupCorreo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupCorreo.Location = New System.Drawing.Point(352, 277)
        Me.GroupCorreo.Name = "GroupCorreo"
        Me.GroupCorreo.Size = New System.Drawing.Size(546, 58)
        Me.GroupCorreo.TabIndex = 4
        Me.GroupCorreo.TabStop = False
        Me.GroupCorreo.Text = "Correo"
        '
        'chk_Envio_mail_BCC
        '
        Me.chk_Envio_mail_BCC.AutoSize = True
        Me.chk_Envio_mail_BCC.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_Envio_mail_BCC.Location = New System.Drawing.Point(489, 22)
        Me.chk_Envio_mail_BCC.Name = "chk_Envio_mail_BCC"
        Me.chk_Envio_mail_BCC.Size = New System.Drawing.Size(50, 19)
        Me.chk_Envio_mail_BCC.TabIndex = 11
        Me.chk_Envio_mail_BCC.Text = "BCC"
        Me.chk_Envio_mail_BCC.UseVisualStyleBackColor = True
        '
        'txt_Envio_mail_Direccion
        '
        Me.txt_Envio_mail_Direccion.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_Envio_mail_Direccion.Location = New System.Drawing.Point(60, 14)
        Me.txt_Envio_mail_Direccion.MaxLength = 255
        Me.txt_Envio_mail_Direccion.Multiline = True
        Me.txt_Envio_mail_Direccion.Name = "txt_Envio_mail_Direccion"
        Me.txt_Envio_mail_Direccion.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txt_Envio_mail_Direccion.Size = New System.Drawing.Size(421, 41)
        Me.txt_Envio_mail_Direccion.TabIndex = 0
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Gray
        Me.Label10.Location = New System.Drawing.Point(11, 23)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(43, 15)
        Me.Label10.TabIndex = 9
        Me.Label10.Text = "email"
        '
        'GroupHTTP
        '
        Me.GroupHTTP.Controls.Add(Me.txt_Envio_http_Password)
        Me.GroupHTTP.Controls.Add(Me.Label11)
        Me.GroupHTTP.Controls.Add(Me.txt_Envio_http_Usuario)
        Me.GroupHTTP.Controls.Add(Me.Label9)
        Me.GroupHTTP.Controls.Add(Me.txt_Envio_http_url)
        Me.GroupHTTP.Controls.Add(Me.Label2)
        Me.GroupHTTP.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupHTTP.Location = New System.Drawing.Point(352, 338)
        Me.GroupHTTP.Name = "GroupHTTP"
        Me.GroupHTTP.Size = New System.Drawing.Size(546, 81)
        Me.GroupHTTP.TabIndex = 5
        Me.GroupHTTP.TabStop = False
        Me.GroupHTTP.Text = "HTTP"
        '
        'txt_Envio_http_Password
        '
        Me.txt_Envio_http_Password.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_Envio_http_Password.Location = New System.Drawing.Point(368, 55)
        Me.txt_Envio_http_Password.MaxLength = 100
        Me.txt_Envio_http_Password.Name = "txt_Envio_http_Password"
        Me.txt_Envio_http_Password.Size = New System.Drawing.Size(172, 21)
        Me.txt_Envio_http_Password.TabIndex = 2
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Gray
        Me.Label11.Location = New System.Drawing.Point(291, 58)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(69, 15)
        Me.Label11.TabIndex = 13
        Me.Label11.Text = "Password"
        '
        'txt_Envio_http_Usuario
        '
        Me.txt_Envio_http_Usuario.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_Envio_http_Usuario.Location = New System.Drawing.Point(65, 55)
        Me.txt_Envio_http_Usuario.MaxLength = 100
        Me.txt_Envio_http_Usuario.Name = "txt_Envio_http_Usuario"
        Me.txt_Envio_http_Usuario.Size = New System.Drawing.Size(172, 21)
        Me.txt_Envio_http_Usuario.TabIndex = 1
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Gray
        Me.Label9.Location = New System.Drawing.Point(7, 58)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(57, 15)
        Me.Label9.TabIndex = 11
        Me.Label9.Text = "Usuario"
        '
        'txt_Envio_http_url
        '
        Me.txt_Envio_http_url.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_Envio_http_url.Location = New System.Drawing.Point(65, 11)
        Me.txt_Envio_http_url.MaxLength = 255
        Me.txt_Envio_http_url.Multiline = True
        Me.txt_Envio_http_url.Name = "txt_Envio_http_url"
        Me.txt_Envio_http_url.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txt_Envio_http_url.Size = New System.Drawing.Size(478, 40)
        Me.txt_Envio_http_url.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Gray
        Me.Label2.Location = New System.Drawing.Point(7, 18)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(35, 15)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "URL"
        '
        'GroupFTP
        '
        Me.GroupFTP.Controls.Add(Me.txtKeyFile)
        Me.GroupFTP.Controls.Add(Me.Label19)
        Me.GroupFTP.Controls.Add(Me.chk_SFTP_key_file)
        Me.GroupFTP.Controls.Add(Me.chk_Envio_ftps)
        Me.GroupFTP.Controls.Add(Me.chk_Envio_ftp_Passive)
        Me.GroupFTP.Controls.Add(Me.txt_Envio_ftp_Cuenta)
        Me.GroupFTP.Controls.Add(Me.Label16)
        Me.GroupFTP.Controls.Add(Me.txt_Envio_ftp_Puerto)
        Me.GroupFTP.Controls.Add(Me.Label17)
        Me.GroupFTP.Controls.Add(Me.txt_Envio_ftp_Directorio)
        Me.GroupFTP.Controls.Add(Me.Label15)
        Me.GroupFTP.Controls.Add(Me.txt_Envio_ftp_Password)
        Me.GroupFTP.Controls.Add(Me.Label12)
        Me.GroupFTP.Controls.Add(Me.txt_Envio_ftp_Usuario)
        Me.GroupFTP.Controls.Add(Me.Label13)
        Me.GroupFTP.Controls.Add(Me.txt_Envio_ftp_Host)
        Me.GroupFTP.Controls.Add(Me.Label14)
        Me.GroupFTP.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupFTP.Location = New System.Drawing.Point(352, 420)
        Me.GroupFTP.Name = "GroupFTP"
        Me.GroupFTP.Size = New System.Drawing.Size(546, 153)
        Me.GroupFTP.TabIndex = 6
        Me.GroupFTP.TabStop = False
        Me.GroupFTP.Text = "FTP"
        '
        'txtKeyFile
        '
        Me.txtKeyFile.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtKeyFile.Location = New System.Drawing.Point(322, 123)
        Me.txtKeyFile.MaxLength = 100
        Me.txtKeyFile.Name = "txtKeyFile"
        Me.txtKeyFile.Size = New System.Drawing.Size(210, 21)
        Me.txtKeyFile.TabIndex = 23
        Me.txtKeyFile.Visible = False
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(153, 129)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(163, 15)
        Me.Label19.TabIndex = 22
        Me.Label19.Text = "Fichero Key (Path Completo)"
        Me.Label19.Visible = False
        '
        'chk_SFTP_key_file
        '
        Me.chk_SFTP_key_file.AutoSize = True
        Me.chk_SFTP_key_file.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_SFTP_key_file.Location = New System.Drawing.Point(10, 128)
        Me.chk_SFTP_key_file.Name = "chk_SFTP_key_file"
        Me.chk_SFTP_key_file.Size = New System.Drawing.Size(141, 19)
        Me.chk_SFTP_key_file.TabIndex = 21
        Me.chk_SFTP_key_file.Text = "Usa  Fichero con Key"
        Me.chk_SFTP_key_file.UseVisualStyleBackColor = True
        '
        'chk_Envio_ftps
        '
        Me.chk_Envio_ftps.AutoSize = True
        Me.chk_Envio_ftps.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_Envio_ftps.Location = New System.Drawing.Point(297, 115)
        Me.chk_Envio_ftps.Name = "chk_Envio_ftps"
        Me.chk_Envio_ftps.Size = New System.Drawing.Size(145, 19)
        Me.chk_Envio_ftps.TabIndex = 20
        Me.chk_Envio_ftps.Text = "Usa ""FTPS (explicito)"""
        Me.chk_Envio_ftps.UseVisualStyleBackColor = True
        '
        'chk_Envio_ftp_Passive
        '
        Me.chk_Envio_ftp_Passive.AutoSize = True
        Me.chk_Envio_ftp_Passive.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_Envio_ftp_Passive.Location = New System.Drawing.Point(10, 113)
        Me.chk_Envio_ftp_Passive.Name = "chk_Envio_ftp_Passive"
        Me.chk_Envio_ftp_Passive.Size = New System.Drawing.Size(184, 19)
        Me.chk_Envio_ftp_Passive.TabIndex = 6
        Me.chk_Envio_ftp_Passive.Text = "Usa ""Passive Transfer Mode"""
        Me.chk_Envio_ftp_Passive.UseVisualStyleBackColor = True
        '
        'txt_Envio_ftp_Cuenta
        '
        Me.txt_Envio_ftp_Cuenta.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_Envio_ftp_Cuenta.Location = New System.Drawing.Point(368, 89)
        Me.txt_Envio_ftp_Cuenta.MaxLength = 100
        Me.txt_Envio_ftp_Cuenta.Name = "txt_Envio_ftp_Cuenta"
        Me.txt_Envio_ftp_Cuenta.Size = New System.Drawing.Size(172, 21)
        Me.txt_Envio_ftp_Cuenta.TabIndex = 5
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Gray
        Me.Label16.Location = New System.Drawing.Point(291, 92)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(52, 15)
        Me.Label16.TabIndex = 19
        Me.Label16.Text = "Cuenta"
        '
        'txt_Envio_ftp_Puerto
        '
        Me.txt_Envio_ftp_Puerto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_Envio_ftp_Puerto.Location = New System.Drawing.Point(81, 89)
        Me.txt_Envio_ftp_Puerto.MaxLength = 100
        Me.txt_Envio_ftp_Puerto.Name = "txt_Envio_ftp_Puerto"
        Me.txt_Envio_ftp_Puerto.Size = New System.Drawing.Size(172, 21)
        Me.txt_Envio_ftp_Puerto.TabIndex = 4
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.Gray
        Me.Label17.Location = New System.Drawing.Point(7, 92)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(49, 15)
        Me.Label17.TabIndex = 17
        Me.Label17.Text = "Puerto"
        '
        'txt_Envio_ftp_Directorio
        '
        Me.txt_Envio_ftp_Directorio.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_Envio_ftp_Directorio.Location = New System.Drawing.Point(81, 66)
        Me.txt_Envio_ftp_Directorio.MaxLength = 100
        Me.txt_Envio_ftp_Directorio.Name = "txt_Envio_ftp_Directorio"
        Me.txt_Envio_ftp_Directorio.Size = New System.Drawing.Size(460, 21)
        Me.txt_Envio_ftp_Directorio.TabIndex = 3
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Gray
        Me.Label15.Location = New System.Drawing.Point(7, 69)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(70, 15)
        Me.Label15.TabIndex = 15
        Me.Label15.Text = "Directorio"
        '
        'txt_Envio_ftp_Password
        '
        Me.txt_Envio_ftp_Password.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_Envio_ftp_Password.Location = New System.Drawing.Point(368, 43)
        Me.txt_Envio_ftp_Password.MaxLength = 100
        Me.txt_Envio_ftp_Password.Name = "txt_Envio_ftp_Password"
        Me.txt_Envio_ftp_Password.Size = New System.Drawing.Size(172, 21)
        Me.txt_Envio_ftp_Password.TabIndex = 2
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Gray
        Me.Label12.Location = New System.Drawing.Point(291, 46)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(69, 15)
        Me.Label12.TabIndex = 13
        Me.Label12.Text = "Password"
        '
        'txt_Envio_ftp_Usuario
        '
        Me.txt_Envio_ftp_Usuario.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_Envio_ftp_Usuario.Location = New System.Drawing.Point(81, 43)
        Me.txt_Envio_ftp_Usuario.MaxLength = 100
        Me.txt_Envio_ftp_Usuario.Name = "txt_Envio_ftp_Usuario"
        Me.txt_Envio_ftp_Usuario.Size = New System.Drawing.Size(172, 21)
        Me.txt_Envio_ftp_Usuario.TabIndex = 1
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Gray
        Me.Label13.Location = New System.Drawing.Point(7, 46)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(57, 15)
        Me.Label13.TabIndex = 11
        Me.Label13.Text = "Usuario"
        '
        'txt_Envio_ftp_Host
        '
        Me.txt_Envio_ftp_Host.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_Envio_ftp_Host.Location = New System.Drawing.Point(81, 20)
        Me.txt_Envio_ftp_Host.MaxLength = 100
        Me.txt_Envio_ftp_Host.Name = "txt_Envio_ftp_Host"
        Me.txt_Envio_ftp_Host.Size = New System.Drawing.Size(460, 21)
        Me.txt_Envio_ftp_Host.TabIndex = 0
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Gray
        Me.Label14.Location = New System.Drawing.Point(7, 23)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(68, 15)
        Me.Label14.TabIndex = 9
        Me.Label14.Text = "Dirección"
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.btnBuscar)
        Me.GroupBox7.Controls.Add(Me.btnAceptar)
        Me.GroupBox7.Controls.Add(Me.btnCancelar)
        Me.GroupBox7.Controls.Add(Me.btnModificar)
        Me.GroupBox7.Controls.Add(Me.btnEliminar)
        Me.GroupBox7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox7.Location = New System.Drawing.Point(12, 671)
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
        'dgvCLIenv
        '
        Me.dgvCLIenv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvCLIenv.Location = New System.Drawing.Point(352, 646)
        Me.dgvCLIenv.Name = "dgvCLIenv"
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgvCLIenv.RowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvCLIenv.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvCLIenv.Size = New System.Drawing.Size(546, 26)
        Me.dgvCLIenv.TabIndex = 11
        '
        'GroupBoxOBS
        '
        Me.GroupBoxOBS.Controls.Add(Me.txt_Observaciones)
        Me.GroupBoxOBS.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBoxOBS.Location = New System.Drawing.Point(352, 579)
        Me.GroupBoxOBS.Name = "GroupBoxOBS"
        Me.GroupBoxOBS.Size = New System.Drawing.Size(546, 61)
        Me.GroupBoxOBS.TabIndex = 12
        Me.GroupBoxOBS.TabStop = False
        Me.GroupBoxOBS.Text = "Observaciones"
        '
        'txt_Observaciones
        '
        Me.txt_Observaciones.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_Observaciones.Location = New System.Drawing.Point(12, 16)
        Me.txt_Observaciones.MaxLength = 255
        Me.txt_Observaciones.Multiline = True
        Me.txt_Observaciones.Name = "txt_Observaciones"
        Me.txt_Observaciones.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txt_Observaciones.Size = New System.Drawing.Size(527, 37)
        Me.txt_Observaciones.TabIndex = 0
        '
        'frmServicios_CLI
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(910, 719)
        Me.Controls.Add(Me.GroupBoxOBS)
        Me.Controls.Add(Me.GroupBox7)
        Me.Controls.Add(Me.GroupFTP)
        Me.Controls.Add(Me.GroupHTTP)
        Me.Controls.Add(Me.GroupCorreo)
        Me.Controls.Add(Me.GroupEnvios)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.dgvCLIenv)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmServicios_CLI"
        Me.Text = "frmServicos_CLI_ENVIO"
        Me.GroupBox1.ResumeLayout(False)
        Me.groupMaster.ResumeLayout(False)
        CType(Me.dgvCLI, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupEnvios.ResumeLayout(False)
        Me.GroupEnvios.PerformLayout()
        Me.GroupCorreo.ResumeLayout(False)
        Me.GroupCorreo.PerformLayout()
        Me.GroupHTTP.ResumeLayout(False)
        Me.GroupHTTP.PerformLayout()
        Me.GroupFTP.ResumeLayout(False)
        Me.GroupFTP.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        CType(Me.dgvCLIenv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxOBS.ResumeLayout(False)
        Me.GroupBoxOBS.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents groupMaster As System.Windows.Forms.GroupBox
    Friend WithEvents cbCli As System.Windows.Forms.ComboBox
    Friend WithEvents dgvCLI As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents txt_nbCliente As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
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
    Friend WithEvents cb_idTipoEnvio As System.Windows.Forms.ComboBox
    Friend WithEvents GroupEnvios As System.Windows.Forms.GroupBox
    Friend WithEvents txt_emailErrorAdd As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents chk_emailError As System.Windows.Forms.CheckBox
    Friend WithEvents chk_TraceEnvio As System.Windows.Forms.CheckBox
    Friend WithEvents chk_Trace As System.Windows.Forms.CheckBox
    Friend WithEvents txt_Prioridad As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents GroupCorreo As System.Windows.Forms.GroupBox
    Friend WithEvents txt_Envio_mail_Direccion As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents GroupHTTP As System.Windows.Forms.GroupBox
    Friend WithEvents txt_Envio_http_url As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txt_Envio_http_Password As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txt_Envio_http_Usuario As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents GroupFTP As System.Windows.Forms.GroupBox
    Friend WithEvents txt_Envio_ftp_Password As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txt_Envio_ftp_Usuario As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txt_Envio_ftp_Host As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents chk_Envio_ftp_Passive As System.Windows.Forms.CheckBox
    Friend WithEvents txt_Envio_ftp_Cuenta As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txt_Envio_ftp_Puerto As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txt_Envio_ftp_Directorio As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents btnModificar As System.Windows.Forms.Button
    Friend WithEvents btnEliminar As System.Windows.Forms.Button
    Friend WithEvents chk_Envio_mail_BCC As System.Windows.Forms.CheckBox
    Friend WithEvents txt_idCliente As System.Windows.Forms.TextBox
    Friend WithEvents dgvCLIenv As System.Windows.Forms.DataGridView
    Friend WithEvents btnBuscar As System.Windows.Forms.Button
    Friend WithEvents txt_idClienteMaster As System.Windows.Forms.TextBox
    Friend WithEvents lbl_idClienteMaster As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents GroupBoxOBS As System.Windows.Forms.GroupBox
    Friend WithEvents txt_Observaciones As System.Windows.Forms.TextBox
    Friend WithEvents chk_idCuarentena As System.Windows.Forms.CheckBox
    Friend WithEvents chk_Envio_ftps As System.Windows.Forms.CheckBox
    Friend WithEvents chk_SFTP_key_file As System.Windows.Forms.CheckBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtKeyFile As System.Windows.Forms.TextBox
End Class
