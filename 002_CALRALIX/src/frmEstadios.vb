''' <summary>
''' An MDI host form that shows one of two child forms at a time and keeps the shared sport
''' selection (CodigoDeporte, NombreDeporte) in sync with them. On load it lines up with frmMenu,
''' calls Cargar_Array_Estados, disposes any existing children, then creates and shows frmEST_MNTO
''' and frmEST_COMPE before filling dgvDep. Every sport change in this form goes through
''' Cambiar_Deporte, which updates both globals and tells both children to reload. The children must
''' therefore exist before any row is chosen.
''' </summary>
Public Class frmEstadios

    Private Sub frmEstadios_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing

    End Sub

    Private Sub frmEstadios_MDI_Load(sender As Object, e As System.EventArgs) Handles Me.Load

        Me.Top = frmMenu.Top
        Me.Left = frmMenu.Left

        Cargar_Array_Estados()

        IsMdiContainer = True
        ' Clears children left from an earlier load so only the two new ones remain.
        For i As Integer = 0 To MdiChildren.Length - 1
            MdiChildren(i).Dispose()
        Next

        frmEST_MNTO = New frmEstadios_MNTO()
        frmEST_COMPE = New frmEstadios_COMPE()

        frmEST_MNTO.MdiParent = Me
        frmEST_COMPE.MdiParent = Me

        For i As Integer = 0 To MdiChildren.Length - 1
            MdiChildren(i).Show()
        Next

        ' Pasa el formulario activo a primer plano
        Reorganizar_Formularios(frmEST_MNTO, "menuFrmEST")

        ' Visualiza los Deportes en el Data Grid View
        Cargar_Deportes_DataGrid(dgvDep, "", True)

        ' Column 1 holds the sport code and column 0 its name. The first row whose code matches
        ' CodigoDeporte is activated; if none matches, nothing changes.
        For i As Int16 = 0 To dgvDep.RowCount - 1

            If dgvDep.Item(1, i).Value = CodigoDeporte Then

                Cambiar_Deporte(i)
                Exit For

            End If

        Next

        ' Visualiza el Deporte que tiene activo
        If NombreDeporte <> "" Then

            txtDep.Text = NombreDeporte

        End If

    End Sub
    ' Reorganiza forms
    Sub Reorganizar_Formularios(Formulario As Form, sNombreBoton As String)

        ' Hidden children stay open and keep their state for the next switch.
        For i As Integer = 0 To MdiChildren.Length - 1

            If MdiChildren(i).Name = Formulario.Name Then

                MdiChildren(i).Visible = True

            Else

                MdiChildren(i).Visible = False

            End If

        Next

        ' All buttons are re-enabled first, so only the current view's button ends up disabled.
        For i As Integer = 0 To Me.ToolStrip.Items.Count - 1

            ToolStrip.Items(i).Enabled = True

            If ToolStrip.Items(i).Name = sNombreBoton Then

                ToolStrip.Items(i).Enabled = False

            End If

        Next

        Formulario.Top = 0
        Formulario.Left = 0

    End Sub

    ' BOTONES MENÙ
    Private Sub menuFrmEST_Click(sender As Object, e As EventArgs) Handles menuFrmEST.Click

        Dim sNombreBoton As String

        sNombreBoton = DirectCast(sender, ToolStripButton).Name

        Reorganizar_Formularios(frmEST_MNTO, sNombreBoton)

    End Sub
    Private Sub menuFrmCompe_Click(sender As Object, e As EventArgs) Handles menuFrmCompe.Click

        Dim sNombreBoton As String

        sNombreBoton = DirectCast(sender, ToolStripButton).Name

        Reorganizar_Formularios(frmEST_COMPE, sNombreBoton)

    End Sub
    ' SELECCIONAR DEPORTE
    Private Sub menuCbDep_Click(sender As Object, e As EventArgs) Handles menuCbDep.Click

        If dgvDep.Visible = True Then

            dgvDep.Visible = False

        Else

            dgvDep.Visible = True

        End If

    End Sub
    Private Sub dgvDep_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvDep.CellClick

        iRowDep = e.RowIndex

        Cursor = Cursors.WaitCursor

        ' Header clicks give a RowIndex of -1 and are ignored.
        If iRowDep >= 0 Then

            Cambiar_Deporte(iRowDep)

        End If

        Cursor = Cursors.Default

    End Sub
    Private Sub dgvDep_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvDep.CellContentClick

    End Sub
    Public Sub Cambiar_Deporte(iRowDep As Int16)

        dgvDep.Visible = False
        ' Both globals are set before the children are notified, so their reload reads the new
        ' sport.
        CodigoDeporte = dgvDep.Item(1, iRowDep).Value
        NombreDeporte = dgvDep.Item(0, iRowDep).Value
        txtDep.Text = NombreDeporte
        frmEST_MNTO.Cambiar_de_Deporte()
        frmEST_COMPE.Cambiar_de_Deporte("")

    End Sub
    Private Sub menuCbFutbol_Click(sender As Object, e As EventArgs) Handles menuCbFutbol.Click

        dgvDep.ClearSelection()

        For i As Int16 = 0 To dgvDep.RowCount - 1

            ' Selects the row with code 1, then highlights it and scrolls it into view.
            If dgvDep(1, i).Value = 1 Then

                Cambiar_Deporte(i)
                dgvDep.Rows(i).Selected = True
                dgvDep.FirstDisplayedScrollingRowIndex = i
                Exit For

            End If

        Next

    End Sub

End Class
