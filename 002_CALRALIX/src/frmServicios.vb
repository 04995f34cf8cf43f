''' <summary>
''' Hosts one working view at a time inside this MDI container and opens the utility forms as modal
''' dialogs. Toolbar buttons store a mode number in the shared iProcedencia and then call
''' Reorganizar_Formularios, which builds the child form for that number, titles the container and
''' disables the clicked button. Utility menu items create a dialog form, set iProcedencia or
''' iProcedenciaSER, and show the dialog modally. They clear the form field once the dialog returns.
''' Loading the form opens the SERVICIOS view (mode 23) and turns on the copy and delete utilities
''' for certain user levels.
''' </summary>
Public Class frmServicios

    ''' <summary>
    ''' Places the form at frmMenu's position and makes it an MDI container before any child is
    ''' created, because Reorganizar_Formularios sets MdiParent = Me on the new child.
    ''' </summary>
    Private Sub frmServicios_MDI_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Top = frmMenu.Top
        Me.Left = frmMenu.Left
        Me.IsMdiContainer = True

        Cargar_Deportes()

        ' Only levels 66, 88 and 99 turn on the delete and copy items. Any other level leaves them
        ' in their designer state.
        Select Case Nivel_Usuario
            Case Is = 66, 88, 99
                Util_Servicios_Borrar.Enabled = True
                Util_Servicios_Copiar.Enabled = True
        End Select

        ' Set before the call because Reorganizar_Formularios chooses the child from iProcedencia,
        ' not from its Formulario argument.
        iProcedencia = 23


        Reorganizar_Formularios(frmServicios_SER, "menuFrmSER")

    End Sub
    ''' <summary>
    ''' The child is chosen only by iProcedencia; Formulario is never read. Example: clicking
    ''' menuFrmCLI_ENVIOS sets 22 and passes "menuFrmCLI_ENVIOS", so every button is enabled except
    ''' that one, the title becomes "CLIENTES DE ENVÍO", and a new frmServicios_CLI becomes the
    ''' child. A value outside 21 to 25 matches no case, so no child is created.
    ''' </summary>
    Sub Reorganizar_Formularios(Formulario As Form, sNombreBoton As String)
        Dim i As Integer
        Dim iEjecutar_BuscarUltimoCodigo As Short

        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

        For i = 0 To Me.MdiChildren.Length - 1
            Me.MdiChildren(i).Dispose()
        Next

        ' Every item is first re-enabled so the previously active view's button works again. Only
        ' the item whose Name equals sNombreBoton is then disabled. If no name matches, all items
        ' stay enabled.
        For i = 0 To ToolStripSER.Items.Count - 1
            ToolStripSER.Items(i).Enabled = True

            If ToolStripSER.Items(i).Name = sNombreBoton Then
                ToolStripSER.Items(i).Enabled = False
                iEjecutar_BuscarUltimoCodigo = i
            End If
        Next i

        Select Case iProcedencia
            ' Cases 21 and 22 both create frmServicios_CLI and differ only in the container title.
            Case 21
                Me.Text = "CLIENTES MASTER"
                frmServi_CLI = New frmServicios_CLI
                frmServi_CLI.MdiParent = Me
            Case 22
                Me.Text = "CLIENTES DE ENVÍO"
                frmServi_CLI = New frmServicios_CLI
                frmServi_CLI.MdiParent = Me
            Case 23
                Me.Text = "SERVICIOS"
                frmServi_SERVI = New frmServicios_SER
                frmServi_SERVI.MdiParent = Me
            Case 24
                Me.Text = "PRODUCTOS"
                frmServi_PRO = New frmServicios_PRO
                frmServi_PRO.MdiParent = Me
            Case 25
                Me.Text = "CONSULTA SERVICIOS"
                frmServi_SER_CON = New frmServicios_SER_CON
                frmServi_SER_CON.MdiParent = Me
        End Select

        ' Shows each child and pins it to the container's top-left corner, since MDI children
        ' otherwise get cascaded positions.
        For i = 0 To Me.MdiChildren.Length - 1
            Me.MdiChildren(i).Show()
            Me.MdiChildren(i).Top = 0
            Me.MdiChildren(i).Left = 0
        Next i
        Me.Cursor = System.Windows.Forms.Cursors.Default

    End Sub
    Private Sub menuFrmCLI_MASTER_Click(sender As Object, e As EventArgs) Handles menuFrmCLI_MASTER.Click
        Dim sNombreBoton As String
        ' The button's own Name is passed on so Reorganizar_Formularios can disable it. The CType
        ' fails with InvalidCastException if the sender is not a ToolStripButton.
        sNombreBoton = CType(sender, ToolStripButton).Name
        iProcedencia = 21
        Reorganizar_Formularios(frmServicios_CLI, sNombreBoton)

    End Sub
    Private Sub menuFrmCLI_ENVIOS_Click(sender As Object, e As EventArgs) Handles menuFrmCLI_ENVIOS.Click
        Dim sNombreBoton As String
        sNombreBoton = CType(sender, ToolStripButton).Name
        iProcedencia = 22
        Reorganizar_Formularios(frmServicios_CLI, sNombreBoton)

    End Sub
    Private Sub menuFrmSER_Click(sender As Object, e As EventArgs) Handles menuFrmSER.Click
        Dim sNombreBoton As String
        sNombreBoton = CType(sender, ToolStripButton).Name
        iProcedencia = 23
        Reorganizar_Formularios(frmServicios_SER, sNombreBoton)

    End Sub
    Private Sub menuFrmPRODUCT_Click(sender As Object, e As EventArgs) Handles menuFrmPRODUCT.Click
        Dim sNombreBoton As String

        sNombreBoton = CType(sender, ToolStripButton).Name
        Dim sImagen As Image = CType(sender, ToolStripButton).Image

        iProcedencia = 24
        Reorganizar_Formularios(frmServicios_PRO, sNombreBoton)

    End Sub

    Private Sub menuFrmSerConsulta_Click(sender As Object, e As EventArgs) Handles menuFrmSerConsulta.Click

    End Sub
    Private Sub Util_Servicios_Copiar_Click(sender As Object, e As EventArgs) Handles Util_Servicios_Copiar.Click

        frmServi_UTIL = New frmServicios_UTIL

        ' iProcedencia keeps 32 after the dialog closes, so it no longer equals the mode of the
        ' view still shown in the container.
        iProcedencia = 32
        frmServi_UTIL.ShowDialog()
        frmServi_UTIL = Nothing

    End Sub
    Private Sub Util_Servicios_Borrar_Click(sender As Object, e As EventArgs) Handles Util_Servicios_Borrar.Click

        ' The wait cursor stays on for the whole time the modal dialog is open, because it is only
        ' reset after ShowDialog returns.
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

        frmServi_UTIL = New frmServicios_UTIL

        iProcedencia = 31
        frmServi_UTIL.ShowDialog()
        frmServi_UTIL = Nothing
        Me.Cursor = System.Windows.Forms.Cursors.Default


    End Sub
    Private Sub Ultil_Servicios_Altas_Masivas_Click(sender As Object, e As EventArgs) Handles Ultil_Servicios_Altas_Masivas.Click

        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

        frmServi_UTIL = New frmServicios_UTIL

        iProcedencia = 33
        frmServi_UTIL.ShowDialog()
        frmServi_UTIL = Nothing
        Me.Cursor = System.Windows.Forms.Cursors.Default


    End Sub
    Private Sub Util_Servicios_Duplicados_Click(sender As Object, e As EventArgs) Handles Util_Servicios_Duplicados.Click
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

        frmServi_SER_CON = New frmServicios_SER_CON
        ' iProcedenciaSER values 3 to 7 are what set the five report handlers apart. Each handler
        ' follows the same order: create the form, set the value, show it modally, dispose it,
        ' clear the field. These handlers reuse the frmServi_SER_CON field that case 25 of
        ' Reorganizar_Formularios assigns, so the field is Nothing afterwards.
        iProcedenciaSER = 3
        frmServi_SER_CON.ShowDialog()
        ' Disposed here: left to the finalizer, Mono lays out the closed form again for the message
        ' boxes it owns, with its fonts already freed, and the program dies (GDI+ in Font.GetHeight).
        frmServi_SER_CON.Dispose()
        frmServi_SER_CON = Nothing
        Me.Cursor = System.Windows.Forms.Cursors.Default

    End Sub
    Private Sub Util_Servicios_Clientes_Sin_Servicios_Click(sender As Object, e As EventArgs) Handles Util_Servicios_Clientes_Sin_Servicios.Click
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

        frmServi_SER_CON = New frmServicios_SER_CON
        ' Same sequence as the duplicates report, with mode 4.
        iProcedenciaSER = 4
        frmServi_SER_CON.ShowDialog()
        frmServi_SER_CON.Dispose()
        frmServi_SER_CON = Nothing
        Me.Cursor = System.Windows.Forms.Cursors.Default

    End Sub
    Private Sub Util_Servicios_Sin_Clientes_Click(sender As Object, e As EventArgs) Handles Util_Servicios_Sin_Clientes.Click
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

        frmServi_SER_CON = New frmServicios_SER_CON
        ' Same sequence, mode 5.
        iProcedenciaSER = 5
        frmServi_SER_CON.ShowDialog()
        frmServi_SER_CON.Dispose()
        frmServi_SER_CON = Nothing
        Me.Cursor = System.Windows.Forms.Cursors.Default

    End Sub
    Private Sub Util_Servicios_Sin_Compe_Click(sender As Object, e As EventArgs) Handles Util_Servicios_Sin_Compe.Click
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

        frmServi_SER_CON = New frmServicios_SER_CON
        ' Same sequence, mode 6.
        iProcedenciaSER = 6
        frmServi_SER_CON.ShowDialog()
        frmServi_SER_CON.Dispose()
        frmServi_SER_CON = Nothing
        Me.Cursor = System.Windows.Forms.Cursors.Default

    End Sub
    Private Sub menuFrmUTILID_Click(sender As Object, e As EventArgs) Handles menuFrmUTILID.Click

    End Sub
    Private Sub Util_Servicios_Compe_Sin_Servicios_Click(sender As Object, e As EventArgs) Handles Util_Servicios_Compe_Sin_Servicios.Click
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

        frmServi_SER_CON = New frmServicios_SER_CON
        ' Same sequence, mode 7.
        iProcedenciaSER = 7
        frmServi_SER_CON.ShowDialog()
        frmServi_SER_CON.Dispose()
        frmServi_SER_CON = Nothing
        Me.Cursor = System.Windows.Forms.Cursors.Default

    End Sub
    Private Sub Util_Compe_Sin_Servicios_Click(sender As Object, e As EventArgs)


    End Sub


    Private Sub Util_Servicios_Copiar_Servicios_Click(sender As Object, e As EventArgs) Handles Util_Servicios_Copiar_Servicios.Click

        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

        ' A new frmServicios_UTIL_SER is created on each click, so no state carries over from the
        ' dialog's previous opening through the form object itself.
        frmServi_UTIL_SER = New frmServicios_UTIL_SER
        iProcedenciaSER = 0 ' its own mode, not the delete mode (8) a previous opening may have left
        frmServi_UTIL_SER.ShowDialog()
        frmServi_UTIL_SER = Nothing

        Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub

    Private Sub BorrarServiciosFutbolQueSeharaDesdeOptaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BorrarServiciosFutbolQueSeharaDesdeOptaToolStripMenuItem.Click

        ' Unlike the other utility handlers, this one sets no wait cursor around the dialog.
        frmServi_UTIL_SER = New frmServicios_UTIL_SER

        ' Mode 8 is left in iProcedenciaSER after the dialog closes.
        iProcedenciaSER = 8
        frmServi_UTIL_SER.ShowDialog()
        frmServi_UTIL_SER = Nothing

    End Sub
End Class
