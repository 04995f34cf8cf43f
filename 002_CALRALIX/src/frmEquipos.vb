''' <summary>
''' An MDI container that hosts three child forms working on one chosen sport, shows one child at a
''' time through toolstrip buttons, and passes sport changes on to all three. On load it replaces
''' any existing children with fresh instances, shows them, fills the sport grid and restores the
''' stored sport name. The child form variables, CodigoDeporte and NombreDeporte are held outside
''' this class and shared with the children. Both sport-selection handlers go through
''' Cambiar_Deporte, which updates that shared state before notifying each child.
''' </summary>
Public Class frmEquipos

    Private Sub frmEquipos_MDI_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

        Me.Top = frmMenu.Top
        Me.Left = frmMenu.Left

        Cargar_Array_Estados()

        Me.IsMdiContainer = True
        ' Disposes children left from an earlier load, so only the three instances created next
        ' remain as children.
        For i As Integer = 0 To Me.MdiChildren.Length - 1
            Me.MdiChildren(i).Dispose()
        Next
        '** Dar valor a las variables de los formularios
        frmEqu_MNTO = New frmEquipos_MNTO
        frmEqu_EQUIPACION = New frmEquipos_EQUIPACION
        frmEqu_COMPE = New frmEquipos_COMPE

        frmEqu_MNTO.MdiParent = Me
        frmEqu_EQUIPACION.MdiParent = Me
        frmEqu_COMPE.MdiParent = Me
        '** Mostrar Formularios
        For i As Integer = 0 To Me.MdiChildren.Length - 1
            Me.MdiChildren(i).Show()
        Next

        Cargar_Deportes_DataGrid(dgvDep, "", True)
        '* 20140705 - Debo seleccionar el deporte anterior
        For iRow As Int16 = 0 To CShort(dgvDep.RowCount) - 1
            If dgvDep.Rows(iRow).Cells(1).Value = CodigoDeporte Then
                '*Previamente tengo el CodigoDeporte, que no debe cambiar, excepto la primera vez
                Exit For
            End If
        Next
        ' An empty name means no sport has been chosen yet, so the text box keeps its default
        ' text.
        If NombreDeporte <> "" Then txtDep.Text = NombreDeporte
        'fin... 20140705
        Reorganizar_Formularios(frmEqu_MNTO, "menuFrmEQU")

    End Sub

    ''' <summary>
    ''' Matches children by Name, so the form passed in must have the same Name as one of the
    ''' children. Every toolstrip item is re-enabled and then only the one named sNombreBoton is
    ''' disabled. For example, frmEqu_COMPE with "menufrmEqu_COMPE" leaves only that child visible,
    ''' with its button greyed out.
    ''' </summary>
    Sub Reorganizar_Formularios(ByVal Formulario As Form, ByVal sNombreBoton As String)

        For i As Integer = 0 To Me.MdiChildren.Length - 1
            If Me.MdiChildren(i).Name = Formulario.Name Then
                Me.MdiChildren(i).Visible = True
            Else
                Me.MdiChildren(i).Visible = False
            End If
        Next
        For i As Integer = 0 To Me.ToolStrip.Items.Count - 1
            Dim sTipo As String = ToolStrip.Items(i).GetType.ToString
            If sTipo = "System.Windows.Forms.ToolStripButton" Then

            End If
            Me.ToolStrip.Items(i).Enabled = True
            If ToolStrip.Items(i).Name = sNombreBoton Then
                ToolStrip.Items(i).Enabled = False
            End If
        Next
        Formulario.Top = 0
        Formulario.Left = 0

    End Sub

    Private Sub menuFrmEQU_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuFrmEQU.Click

        ' The cast assumes this handler is only raised by a ToolStripButton.
        Dim sNombreBoton As String = DirectCast(sender, System.Windows.Forms.ToolStripButton).Name
        Reorganizar_Formularios(frmEqu_MNTO, sNombreBoton)

    End Sub

    Private Sub menuCbDep_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuCbDep.Click

        If dgvDep.Visible = True Then
            dgvDep.Visible = False
            Exit Sub
        End If

        dgvDep.Visible = True

    End Sub

    Private Sub dgvDep_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvDep.CellClick

        iRowDep = CShort(e.RowIndex)
        Me.Cursor = Cursors.WaitCursor
        ' RowIndex is -1 for a header click, which is ignored.
        If iRowDep >= 0 Then
            Cambiar_Deporte(iRowDep)
        End If
        Me.Cursor = Cursors.Default

    End Sub

    Private Sub dgvDep_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvDep.CellContentClick

    End Sub

    Sub Cambiar_Deporte(ByVal iRowDep As Short)

        ' Column 1 holds the sport code and column 0 the name. The shared values are set before
        ' each child is notified, so every child reads the new sport.
        dgvDep.Visible = False
        CodigoDeporte = dgvDep.Rows(iRowDep).Cells(1).Value
        NombreDeporte = dgvDep.Rows(iRowDep).Cells(0).Value
        txtDep.Text = NombreDeporte
        frmEqu_MNTO.Cambiar_de_Deporte()
        frmEqu_EQUIPACION.Cambiar_de_Deporte()
        frmEqu_COMPE.Cambiar_de_Deporte()

    End Sub

    Private Sub menufrmEqu_EQUIPACION_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menufrmEqu_EQUIPACION.Click

        Dim sNombreBoton As String = DirectCast(sender, System.Windows.Forms.ToolStripButton).Name
        iProcedencia = 4
        Reorganizar_Formularios(frmEqu_EQUIPACION, sNombreBoton)

    End Sub

    Private Sub menufrmEqu_COMPE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menufrmEqu_COMPE.Click

        Dim sNombreBoton As String = DirectCast(sender, System.Windows.Forms.ToolStripButton).Name
        iProcedencia = 4
        Reorganizar_Formularios(frmEqu_COMPE, sNombreBoton)

    End Sub

    Private Sub menuCbFutbol_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuCbFutbol.Click

        dgvDep.ClearSelection()
        For i As Int16 = 0 To CShort(dgvDep.RowCount) - 1
            ' Applies the first row whose code is 1 as if it had been clicked, then selects that
            ' row and scrolls it into view. If no row has code 1, nothing changes apart from the
            ' cleared selection.
            If dgvDep.Rows(i).Cells(1).Value = 1 Then
                Cambiar_Deporte(CShort(i))
                dgvDep.Rows(i).Selected = True
                dgvDep.FirstDisplayedScrollingRowIndex = i
                Exit For
            End If
        Next

    End Sub


End Class
