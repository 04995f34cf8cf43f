' Sets up and drives a form for browsing and editing player records, with a grid of teams and a
' grid of players. On load it places controls and fills the lookup combos, and it enables parts of
' the form according to the shared iProcedencia and CodigoDeporte values. Cambiar_de_Deporte
' resets the team selection through Cambiar_de_Equipo before it reloads the position combos for
' the current sport code. Mouse clicks and arrow keys in the player grid both store the chosen row
' in iRowItem, which Mostrar_Datos_Jugador reads to show that player.
Partial Public Class frmJugadores_MNTO
    Inherits System.Windows.Forms.Form

    Private Sub frmJugadores_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        bBuscar = False

        ' A value of -1 means no column header of the player grid has been clicked yet;
        ' dgvJug_CellClick overwrites it.
        iColOrden_dgvJUG = -1

        ' The province combo takes the place and width of the province text box, so either control
        ' fits the same slot.
        Me.cb_ProvinciaNac.Left = Me.txt_ProvinciaNac.Left
        Me.cb_ProvinciaNac.Width = Me.txt_ProvinciaNac.Width

        ' Puts the team grid 5 pixels below the team-name box. For example, a group top of 10, a
        ' box top of 20 and a box height of 20 give a top of 55.
        Me.dgvEqu.Top = GroupBoxEQU.Top + Me.txtnbEquipo.Top + Me.txtnbEquipo.Height + 5
        Me.dgvEqu.Height = GroupBoxDGV.Height - Me.txtidEquipo.Top - Me.txtidEquipo.Height - 30

        Call Cargar_Conceptos_Combo(True, cbTipoEquipo, 24, "idConcepto", "", "-1")
        Call Cargar_Conceptos_Combo(True, cb_idConcepto2, 2, "idConcepto", "", "-1")

        Call Cargar_Paises_Combo(cb_Pais)
        Call Cargar_Paises_Combo(cb_PaisNac)

        ' Any iProcedencia other than 5 or 6 leaves the team group box as designed.
        Select Case iProcedencia
            Case 5
                Me.GroupBoxEQU.Enabled = True
            Case 6
                Me.GroupBoxEQU.Enabled = False
        End Select
    End Sub
    Sub Inicializar_Carga_Formulario()
        Select Case iProcedencia
            Case 5
                Me.GroupBoxEQU.Enabled = True

                ' With iProcedencia 5, sport code 1 keeps the accept button disabled and every
                ' other code enables it.
                Select Case CodigoDeporte
                    Case 1
                        btnAceptar.Enabled = False
                    Case Else
                        btnAceptar.Enabled = True
                End Select
                Me.picDgvEqu.Visible = True
                Me.lbl_nbEquipo.Enabled = True
                Me.txtnbEquipo.Enabled = True
            Case 6
                Me.GroupBoxEQU.Enabled = False
                btnAceptar.Enabled = False
                Me.picDgvEqu.Visible = False
                Me.lbl_nbEquipo.Enabled = False
                Me.txtnbEquipo.Enabled = False

        End Select
    End Sub
    Private Sub btnMaxi_Click(sender As Object, e As EventArgs) Handles btnMaxi.Click
        Call Maximizar_Minimizar_GroupBox(True, Me, GroupBoxDGV, GroupBoxNOM, dgvJug)
    End Sub

    Sub Cambiar_de_Deporte(iProcedeCambio As Short)

        Select Case CodigoDeporte
            Case 1
                Me.GroupBox_Plantilla.Visible = True
                Me.txt_InternacionalNro.Enabled = False
            Case Else
                Me.GroupBox_Plantilla.Visible = False
                Me.txt_InternacionalNro.Enabled = True
        End Select

        txt_Dorsal.Enabled = True
        cb_idDemarcacion.Enabled = True
        cb_idDemarcacionDet.Enabled = True

        ' The enables set just above are defaults, and these sport codes turn some of them back
        ' off.
        Select Case CodigoDeporte
            Case 9, 109, 111
                txt_Dorsal.Enabled = False
                cb_idDemarcacion.Enabled = False
                cb_idDemarcacionDet.Enabled = False
            Case 10, 11, 211
                txt_Dorsal.Enabled = False
                cb_idDemarcacionDet.Enabled = False
        End Select

        LabelID.Text = "idGSM"

        ' Passing -1 for both arguments clears the team selection rather than looking up a team.
        Call Cambiar_de_Equipo(-1, -1)

        Call Cargar_Conceptos_Deportes_Combo(cb_idDemarcacion, 1, "0," & Trim(CodigoDeporte), "idConcepto", "", "-1")
        Call Cargar_Conceptos_Deportes_Combo(cb_idDemarcacionDet, 7, "0," & Trim(CodigoDeporte), "idConcepto", "", "-1")

    End Sub

    Sub Cambiar_de_Equipo(iEqu As Integer, iTipoEqu As Short)
        Dim z As Short
        Dim y As Short

        ' Selects the team-type item whose indice equals iTipoEqu. When nothing matches, the combo
        ' falls back to its first item, so it must hold at least one item.
        Me.cbTipoEquipo.SelectedIndex = -1
        For z = 0 To cbTipoEquipo.Items.Count - 1
            If Me.cbTipoEquipo.Items(z).indice = iTipoEqu Then
                Me.cbTipoEquipo.SelectedIndex = z
                Exit For
            End If
        Next

        If Me.cbTipoEquipo.SelectedIndex = -1 Then
            Me.cbTipoEquipo.SelectedIndex = 0
        End If

        ' Only a positive id is looked up in the team grid. If no row matches, nothing is shown.
        If iEqu > 0 Then
            For y = 0 To dgvEqu.RowCount - 1
                If dgvEqu.Rows(y).Cells("idEquipo").Value = iEqu Then
                    iRowEquipo = y
                    Call Mostrar_Datos_Equipo_Jugadores("C")
                    Exit For
                End If
            Next
        Else
            ' Without a team, the player grid is filled with unfiltered arguments only for these
            ' sport codes.
            Select Case CodigoDeporte
                Case 12, 14, 19, 72, 112, 114, 119, 172, 219, 272
                    Call Cargar_Jugadores_DataGrid(dgvJug, -1, -1, "", True)
            End Select
        End If


    End Sub
    Private Sub dgvJug_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvJug.CellClick
        ' A row index below zero is a header click, so only the sort column and order are
        ' recorded.
        If e.RowIndex < 0 Then
            iColOrden_dgvJUG = e.ColumnIndex
            iModOrden_dgvJUG = dgvJug.SortOrder
            Exit Sub
        Else
            iRowItem = e.RowIndex
            Call Mostrar_Datos_Jugador()
        End If
    End Sub

    Private Sub dgvJug_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvJug.CellContentClick

    End Sub

    Private Sub dgvJug_KeyDown(sender As Object, e As KeyEventArgs) Handles dgvJug.KeyDown
        ' Every key is suppressed so that the grid's own navigation never moves the selection. The
        ' arrow keys are handled here, and the other keys do nothing.
        e.SuppressKeyPress = True

        Select Case e.KeyCode
            Case Keys.Up
                ' Moving stops at the first row, and the Down case stops at the last row, so
                ' iRowItem stays inside the grid.
                If iRowItem - 1 >= 0 Then
                    dgvJug.ClearSelection()
                    dgvJug.Rows(iRowItem - 1).Selected = True
                    iRowItem = iRowItem - 1
                    Call Mostrar_Datos_Jugador()
                    ' Scrolls so that the newly selected row is the top visible row.
                    dgvJug.FirstDisplayedScrollingRowIndex = iRowItem
                End If
            Case Keys.Down
                If iRowItem + 1 < dgvJug.RowCount Then
                    dgvJug.ClearSelection()
                    dgvJug.Rows(iRowItem + 1).Selected = True
                    iRowItem = iRowItem + 1
                    Call Mostrar_Datos_Jugador()
                    dgvJug.FirstDisplayedScrollingRowIndex = iRowItem
                End If
        End Select
    End Sub

End Class
