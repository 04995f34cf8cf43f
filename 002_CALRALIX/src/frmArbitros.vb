''' <summary>
''' Hosts two child forms as MDI children, one for maintaining referees and one for referees in
''' competitions, and lets toolbar buttons switch which one is visible. On load it creates and shows
''' both children, leaves only the maintenance view visible, fills the sports grid and selects the
''' row whose code equals CodigoDeporte. Choosing a sport stores its code and name in CodigoDeporte
''' and NombreDeporte and tells both children to reload for it, so the children must exist before
''' any sport is chosen.
''' </summary>
Public Class frmArbitros
    Private Sub frmArbitros_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Top = frmMenu.Top
        Me.Left = frmMenu.Left

        frmArb_MNTO = New frmArbitros_MNTO()
        frmArb_COMPE = New frmArbitros_COMPE()

        ' Must be set before the children get MdiParent, because WinForms rejects a parent that is
        ' not an MDI container.
        IsMdiContainer = True
        frmArb_MNTO.MdiParent = Me
        frmArb_COMPE.MdiParent = Me

        Dim iNumFoms = MdiChildren.Length
        Dim i As Integer
        ' Each child is shown once here so that Reorganizar_Formularios only has to toggle Visible
        ' afterwards.
        For i = 0 To iNumFoms - 1
            MdiChildren(i).Show()
        Next i

        bBuscar = False
        Reorganizar_Formularios(frmArb_MNTO, "menuFrmMNTO")

        Inicializar_Carga_Formulario()

        Cargar_Deportes_DataGrid(dgvDep, "", True)

        Dim iRow As Short
        ' If no row matches, or the grid is empty (the loop runs from 0 to -1), the children are
        ' not told about any sport.
        For iRow = 0 To CShort(dgvDep.RowCount - 1)
            If dgvDep.Item(1, iRow).Value = CodigoDeporte Then
                Cambiar_Deporte(iRow)
                Exit For
            End If
        Next iRow

        If NombreDeporte <> "" Then
            txtDep.Text = NombreDeporte
        End If


    End Sub

    ''' <summary>
    ''' Hides every child, shows the one whose Name matches, and disables only the toolbar button of
    ''' the active view. Any other form name leaves the title unchanged.
    ''' </summary>
    Sub Reorganizar_Formularios(ByVal Formulario As Form, ByVal sNombreBoton As String)
        Dim i As Integer
        For i = 0 To MdiChildren.Length - 1
            MdiChildren(i).Visible = False
        Next i
        For i = 0 To MdiChildren.Length - 1
            If MdiChildren(i).Name = Formulario.Name Then MdiChildren(i).Visible = True : Exit For
        Next i
        'Reorganiza los botones 
        Cursor = Cursors.WaitCursor
        For i = 0 To (ToolStripCOM.Items.Count - 1)
            ToolStripCOM.Items(i).Enabled = True
            If ToolStripCOM.Items(i).Name = sNombreBoton Then ToolStripCOM.Items(i).Enabled = False
        Next i
        Select Case UCase(Formulario.Name)
            Case "FRMARBITROS_MNTO"
                Me.Text = "MANTENIMIENTO ÁRBITROS"
            Case "FRMARBITROS_COMPE"
                Me.Text = "ÁRBITROS EN COMPETICIONES"
        End Select
        Formulario.Top = 0
        Formulario.Left = 0
        Cursor = Cursors.Default
    End Sub

    Sub Inicializar_Carga_Formulario()
    End Sub


    Private Sub menuCbDep_Click(sender As Object, e As EventArgs) Handles menuCbDep.Click
        If dgvDep.Visible Then
            dgvDep.Visible = False
        Else
            dgvDep.Visible = True
        End If
    End Sub

    Private Sub dgvDep_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvDep.CellClick
        ' A header click gives RowIndex -1, which is skipped.
        iRowDep = CShort(e.RowIndex)
        Cursor = Cursors.WaitCursor
        If iRowDep >= 0 Then
            Cambiar_Deporte(iRowDep)
        End If
        Cursor = Cursors.Default
    End Sub

    Private Sub dgvDep_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvDep.CellContentClick

    End Sub

    Sub Cambiar_Deporte(ByVal iRowDep As Short)
        dgvDep.Visible = False
        ' Column 1 holds the sport code and column 0 holds its name.
        CodigoDeporte = CInt(dgvDep.Item(1, iRowDep).Value)
        NombreDeporte = CStr(dgvDep.Item(0, iRowDep).Value)
        txtDep.Text = NombreDeporte
        frmArb_MNTO.Cambiar_de_Deporte()
        frmArb_COMPE.Cambiar_de_Deporte("")

    End Sub

    Private Sub menuFrmMNTO_Click(sender As Object, e As EventArgs) Handles menuFrmMNTO.Click
        ' The button's own Name is passed so that this button is the one disabled.
        Dim strNombre As String = DirectCast(sender, ToolStripButton).Name
        Call Reorganizar_Formularios(frmArb_MNTO, strNombre)
    End Sub
    Private Sub menuFrmCompe_Click(sender As Object, e As EventArgs) Handles menuFrmCompe.Click
        Dim strNombre As String = DirectCast(sender, ToolStripButton).Name
        Call Reorganizar_Formularios(frmArb_COMPE, strNombre)
    End Sub

    Private Sub menuCbFutbol_Click(sender As Object, e As EventArgs) Handles menuCbFutbol.Click
        dgvDep.ClearSelection()
        Dim iRow As Short
        For iRow = 0 To CShort(dgvDep.RowCount - 1)
            ' Picks the first row with code 1 and scrolls it into view. If there is none, only the
            ' selection is cleared.
            If dgvDep.Item(1, iRow).Value = 1 Then
                Cambiar_Deporte(iRow)
                dgvDep.Rows(iRow).Selected = True
                dgvDep.FirstDisplayedScrollingRowIndex = iRow  'avanza
                Exit For
            End If
        Next iRow
    End Sub

End Class
