''' <summary>
''' Hosts the services module as an MDI container whose single visible child is chosen by the shared
''' iProcedencia option. Toolbar handlers set that option and call Reorganizar_Formularios, which
''' disposes the current children, creates the matching child form, sets the window title and shows
''' the child at the top-left corner. On load, the window is aligned with frmMenu, the delete and
''' copy utilities are enabled for user level 99, and the services view opens by default. Utility
''' menu items instead assign the shared iProcedenciaSER and then open frmServicios_SER_CON as a
''' modal dialog.
''' </summary>
Public Class frmServicios
    ''' <summary>
    ''' IsMdiContainer is set before Reorganizar_Formularios runs because WinForms only accepts an
    ''' MdiParent that is an MDI container.
    ''' </summary>
    Private Sub frmServicios_MDI_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Top = frmMenu.Top
        Me.Left = frmMenu.Left
        Me.Width = 930
        Me.Height = 746

        Me.IsMdiContainer = True
        ' Only level 99 enables the delete and copy utilities; any other level leaves them in
        ' their designer state.
        Select Case Nivel_Usuario
            Case 99
                Me.Util_Servicios_Borrar.Enabled = True
                Me.Util_Servicios_Copiar.Enabled = True
        End Select
        ' The option must be set before the call because the child to create is chosen only from
        ' iProcedencia, not from the arguments.
        iProcedencia = OPC_SERVICIOS_SER
        Me.Reorganizar_Formularios(frmServicios_SER, "menuFrmSER")
    End Sub

    Sub Reorganizar_Formularios(Formulario As Form, sNombreBoton As String)
        Me.Cursor = Cursors.WaitCursor
        Dim Posicion As Integer
        ' Existing MDI children are disposed before a new one is created for the selected option.
        For Posicion = 0 To Me.MdiChildren.Length - 1
            Me.MdiChildren(Posicion).Dispose()
        Next
        ' Both client options build the same frmServicios_CLI form and differ only in the window
        ' title; a value that matches no case creates no child and leaves the title unchanged.
        Select Case iProcedencia
            Case OPC_SERVICIOS_CLI_MASTER
                Me.Text = "CLIENTES MASTER"
                frmServi_CLI = New frmServicios_CLI
                frmServi_CLI.MdiParent = Me

            Case OPC_SERVICIOS_CLI_ENVIOS
                Me.Text = "CLIENTES DE ENVÍO"
                frmServi_CLI = New frmServicios_CLI
                frmServi_CLI.MdiParent = Me

            Case OPC_SERVICIOS_SER
                Me.Text = "SERVICIOS"
                frmServi_SERVI = New frmServicios_SER
                frmServi_SERVI.MdiParent = Me

            Case OPC_SERVICIOS_PRO
                Me.Text = "PRODUCTOS"
                frmServi_PRO = New frmServicios_PRO
                frmServi_PRO.MdiParent = Me

            Case OPC_SERVICIOS_SER_CON
                Me.Text = "CONSULTA SERVICIOS"
                frmServi_SER_CON = New frmServicios_SER_CON
                frmServi_SER_CON.MdiParent = Me

        End Select
        ' Each child is shown first and then moved to 0,0, so it sits at the container's top-left
        ' corner.
        Dim Hijos As Integer
        For Hijos = 0 To Me.MdiChildren.Length - 1
            Me.MdiChildren(Hijos).Show()
            Me.MdiChildren(Hijos).Top = 0
            Me.MdiChildren(Hijos).Left = 0
        Next
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Same sequence as the other toolbar handlers: record the option, then rebuild the children.
    ''' </summary>
    Private Sub menuFrmCLI_MASTER_Click(sender As Object, e As EventArgs)
        Dim sNombreBoton As String = CType(sender, ToolStripButton).Name
        iProcedencia = OPC_SERVICIOS_CLI_MASTER
        Me.Reorganizar_Formularios(frmServicios_CLI, sNombreBoton)
    End Sub

    Private Sub menuFrmCLI_ENVIOS_Click(sender As Object, e As EventArgs) Handles menuFrmCLI_ENVIOS.Click
        Dim sNombreBoton As String = CType(sender, ToolStripButton).Name

        iProcedencia = OPC_SERVICIOS_CLI_ENVIOS
        Me.Reorganizar_Formularios(frmServicios_CLI, sNombreBoton)
    End Sub

    Private Sub menuFrmSER_Click(sender As Object, e As EventArgs) Handles menuFrmSER.Click
        Dim sNombreBoton As String = CType(sender, ToolStripButton).Name

        iProcedencia = OPC_SERVICIOS_SER
        Me.Reorganizar_Formularios(frmServicios_SER, sNombreBoton)
    End Sub

    Private Sub menuFrmPRODUCT_Click(sender As Object, e As EventArgs) Handles menuFrmPRODUCT.Click
        Dim sNombreBoton As String = CType(sender, ToolStripButton).Name
        Dim NuevoIcono As Image = CType(sender, ToolStripButton).Image
        iProcedencia = OPC_SERVICIOS_PRO
        Me.Reorganizar_Formularios(frmServicios_PRO, sNombreBoton)
    End Sub

    Private Sub menuFrmSerConsulta_Click(sender As Object, e As EventArgs) Handles menuFrmSerConsulta.Click

    End Sub

    Private Sub Util_Servicios_Duplicados_Click(sender As Object, e As EventArgs) Handles Util_Servicios_Duplicados.Click
        Me.Cursor = Cursors.WaitCursor
        ' A new dialog is created on every click, and the shared reference is set to Nothing once
        ' the modal dialog closes.
        frmServi_SER_CON = New frmServicios_SER_CON
        ' iProcedenciaSER is assigned before ShowDialog, so it is already set when the dialog
        ' loads.
        iProcedenciaSER = OPC_SERVICIOS_CONSULTA_SERVICIOS_DUPLICADOS
        frmServi_SER_CON.ShowDialog()
        frmServi_SER_CON = Nothing
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub Util_Servicios_Clientes_Sin_Servicios_Click(sender As Object, e As EventArgs) Handles Util_Servicios_Clientes_Sin_Servicios.Click
        Me.Cursor = Cursors.WaitCursor
        ' Same modal sequence as Util_Servicios_Duplicados_Click, differing only in the
        ' iProcedenciaSER value.
        frmServi_SER_CON = New frmServicios_SER_CON
        iProcedenciaSER = OPC_SERVICIOS_CONSULTA_CLIENTES_SIN_SERVICIOS
        frmServi_SER_CON.ShowDialog()
        frmServi_SER_CON = Nothing
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub Util_Servicios_Sin_Clientes_Click(sender As Object, e As EventArgs) Handles Util_Servicios_Sin_Clientes.Click
        Me.Cursor = Cursors.WaitCursor
        ' Same modal sequence as above, with its own iProcedenciaSER value.
        frmServi_SER_CON = New frmServicios_SER_CON
        iProcedenciaSER = OPC_SERVICIOS_CONSULTA_SERVICIOS_SIN_CLIENTES
        frmServi_SER_CON.ShowDialog()
        frmServi_SER_CON = Nothing
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub Util_Servicios_Sin_Compe_Click(sender As Object, e As EventArgs) Handles Util_Servicios_Sin_Compe.Click
        Me.Cursor = Cursors.WaitCursor
        ' Same modal sequence as above, with its own iProcedenciaSER value.
        frmServi_SER_CON = New frmServicios_SER_CON
        iProcedenciaSER = OPC_SERVICIOS_CONSULTA_SERVICIOS_SIN_COMPETICION
        frmServi_SER_CON.ShowDialog()
        frmServi_SER_CON = Nothing
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub menuFrmUTILID_Click(sender As Object, e As EventArgs) Handles menuFrmUTILID.Click

    End Sub

    Private Sub Util_Servicios_Compe_Sin_Servicios_Click(sender As Object, e As EventArgs) Handles Util_Servicios_Compe_Sin_Servicios.Click
        Me.Cursor = Cursors.WaitCursor
        ' Same modal sequence as above; the wait cursor is restored only after the dialog closes.
        frmServi_SER_CON = New frmServicios_SER_CON
        iProcedenciaSER = OPC_SERVICIOS_CONSULTA_COMPECION_SIN_SERVICIOS
        frmServi_SER_CON.ShowDialog()
        frmServi_SER_CON = Nothing
        Me.Cursor = Cursors.Default
    End Sub
End Class
