' Assigns stadiums to a competition using two grids: dgvMnto lists the available stadiums and
' dgvMntoCOM lists those assigned to the competition chosen in cbCom. Rows move between the grids
' through button-column clicks or the add-all and remove-all buttons, and the totals are refreshed
' after each move. Whenever the available grid is reloaded, rows already in the assigned grid are
' removed from it by matching column 0. The search filter is kept in sFiltroEstadios so later
' reloads reuse it. Saving deletes the competition's rows in EstadiosTemporadas and inserts one
' row for each assigned stadium.
Imports System.Data.Odbc

Public Class frmEstadios_COMPE

    ''' <summary>
    ''' Extra SQL conditions built by btnBuscar_Click, each starting with " AND "; empty means no
    ''' filter. Kept so that changing competition reloads the available grid with the same filter.
    ''' </summary>
    Private sFiltroEstadios As String = ""


    Private Sub frmEstadios_COMPE_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call Cargar_Paises_Combo(cb_Pais)
        Call Cargar_Estadios_Datagrid_Competiciones_Cabeceras(dgvMnto)
        Call Cargar_Estadios_Datagrid_Competiciones_Cabeceras(dgvMntoCOM)
        bCheckArbitro = False

    End Sub

    ''' <summary>
    ''' Stores the filter, then reloads the competition combo and the available grid. The duplicate
    ''' removal must come after the reload, or stadiums already assigned would appear in both grids.
    ''' </summary>
    Sub Cambiar_de_Deporte(sWhere As String)

        Dim dc As New DataGridViewButtonColumn

        sFiltroEstadios = sWhere
        Call Cargar_Competiciones_Combo(cbCom, CodigoDeporte, 0, "Temporada", -1, "", False)
        Call Cargar_Estadios_Datagrid_Competiciones(dgvMnto, CodigoDeporte, sWhere, "Añadir")
        Call Borrar_Filas_Iguales_dos_Datagrid(dgvMntoCOM, dgvMnto, 0)
        Call Actualizar_Totales()
    End Sub


    Private Sub btnBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscar.Click
        Dim Ssql As String

        ' Asterisks typed by the user become SQL wildcards, and the textbox itself is rewritten.
        ' Any % then selects LIKE instead of =, so "Nor*" becomes AND Observaciones LIKE "Nor%".
        txt_Observaciones.Text = Replace(txt_Observaciones.Text, "*", "%")

        Ssql = ""
        ' Blank inputs add nothing, so with both boxes empty the filter is "" and the grid reloads
        ' unfiltered.
        If Trim(txt_Pais.Text) <> "" Then
            Ssql = Ssql & " AND Pais = '" & Texto_SQL(txt_Pais.Text, "'") & "'"
        End If

        If Trim(txt_Observaciones.Text) <> "" Then
            If InStr(txt_Observaciones.Text, "%") > 0 Then
                ' The value is wrapped in double quotes, so Texto_SQL is told to double the
                ' double-quote character rather than the apostrophe.
                Ssql = Ssql & " AND Observaciones LIKE " & Chr(34) & Texto_SQL(txt_Observaciones.Text, Chr(34)) & Chr(34)
            Else
                Ssql = Ssql & " AND Observaciones = " & Chr(34) & Texto_SQL(txt_Observaciones.Text, Chr(34)) & Chr(34)
            End If
        End If

        Call Cambiar_de_Deporte(Ssql)

    End Sub

    ''' <summary>
    ''' Doubles every backslash, then doubles the chosen quote character. For example, O'Neil\x with
    ''' "'" gives O''Neil\\x.
    ''' </summary>
    Private Function Texto_SQL(ByVal sTexto As String, ByVal sComilla As String) As String
        Return sTexto.Replace("\", "\\").Replace(sComilla, sComilla & sComilla)
    End Function


    Private Sub dgvMnto_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvMnto.CellContentClick
        ' Header clicks have RowIndex -1 and are ignored. Only clicks on a button column move a
        ' row.
        If e.RowIndex >= 0 Then
            If TypeOf (dgvMnto.Columns(e.ColumnIndex)) Is DataGridViewButtonColumn Then
                ' A row can be moved into the assigned grid only once a competition is selected.
                ' Moving back (dgvMntoCOM_CellContentClick) has no such check.
                If cbCom.SelectedIndex >= 0 Then
                    Call Pasar_Datos_de_Grid_a_Grid(dgvMnto, dgvMntoCOM, e.RowIndex, e.ColumnIndex, "Eliminar")
                    dgvMntoCOM.FirstDisplayedScrollingRowIndex = dgvMntoCOM.Rows.Count - 1
                    Call Actualizar_Totales()

                Else
                    MsgBox("DEBE DE ELEGIR UNA COMPETICIÓN", MsgBoxStyle.Exclamation, "")
                End If

            End If
        End If
    End Sub
    Private Sub dgvMntoCOM_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvMntoCOM.CellContentClick
        If e.RowIndex >= 0 Then
            If TypeOf (dgvMntoCOM.Columns(e.ColumnIndex)) Is DataGridViewButtonColumn Then
                Call Pasar_Datos_de_Grid_a_Grid(dgvMntoCOM, dgvMnto, e.RowIndex, e.ColumnIndex, "Añadir")
                ' Re-sorts the available grid by column 1 after a row returns to it.
                dgvMnto.Sort(dgvMnto.Columns(1), System.ComponentModel.ListSortDirection.Ascending)
                Call Actualizar_Totales()


            End If
        End If
    End Sub


    Private Sub cbCom_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbCom.SelectedIndexChanged
        If cbCom.SelectedIndex >= 0 Then
            ' Reloads both grids for the new competition, then strips assigned stadiums from the
            ' available list, in the same order as Cambiar_de_Deporte.
            txtCom.Text = Trim(cbCom.SelectedItem.indice)
            Call Cargar_Estadios_Datagrid_Competiciones(dgvMnto, CodigoDeporte, sFiltroEstadios, "Añadir")
            Call Cargar_Estadios_Datagrid_Competiciones_Compe(cbCom.SelectedItem.indice, dgvMntoCOM, CodigoDeporte, "", "Eliminar")
            Call Borrar_Filas_Iguales_dos_Datagrid(dgvMntoCOM, dgvMnto, 0)

            Call Actualizar_Totales()
        End If
    End Sub
    Private Sub btnEliminarTodos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEliminarTodos.Click

        ' A row index of -1 asks Pasar_Datos_de_Grid_a_Grid to move every row, and the receiving
        ' grid is then re-sorted.
        Call Pasar_Datos_de_Grid_a_Grid(dgvMntoCOM, dgvMnto, -1, 2, "Añadir")
        dgvMnto.Sort(dgvMnto.Columns(1), System.ComponentModel.ListSortDirection.Ascending)
        dgvMnto.Refresh()
        Call Actualizar_Totales()

    End Sub

    Private Sub txtBuscar_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBuscar.TextChanged
        Call Buscar_en_Datagrid(dgvMnto, txtBuscar.Text, dgvMnto.Columns(1).Name)
    End Sub


    Private Sub cb_Pais_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cb_Pais.SelectedIndexChanged
        If cb_Pais.SelectedIndex >= 0 Then
            ' Copies the country item's indice into txt_Pais, the box btnBuscar_Click reads for
            ' the Pais condition.
            txt_Pais.Text = cb_Pais.SelectedItem.indice
        End If
    End Sub

    Private Sub txtBuscarCOM_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBuscarCOM.TextChanged
        Call Buscar_en_Datagrid(dgvMntoCOM, txtBuscarCOM.Text, dgvMntoCOM.Columns(1).Name)
    End Sub



    Private Sub btnAñadirTodos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAñadirTodos.Click
        Call Pasar_Datos_de_Grid_a_Grid(dgvMnto, dgvMntoCOM, -1, 2, "Eliminar")
        Call Actualizar_Totales()
    End Sub

    Sub Actualizar_Totales()
        ' Totals are the current row counts of each grid, shown as text.
        txtTotal.Text = Trim(dgvMnto.RowCount)
        txtTotalCOM.Text = Trim(dgvMntoCOM.RowCount)
    End Sub

    Private Sub btnActualizar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnActualizar.Click

        Dim Ssql As String
        Dim sCodigos As String
        Dim Icontador As Integer

        If cbCom.SelectedIndex < 0 Then
            MsgBox("DEBE DE ELEGIR UNA COMPETICIÓN", MsgBoxStyle.Exclamation, "")
            Exit Sub
        End If

        sCodigos = ""
        Icontador = 0

        ' Saving replaces the stored list: every row for the competition is deleted first, then
        ' the assigned grid is inserted row by row.
        Ssql = "DELETE FROM EstadiosTemporadas"
        Ssql = Ssql & " WHERE idCompe = ?"

        Dim comando As OdbcCommand
        Try
            comando = New OdbcCommand(Ssql, odbcMysql)
            ' OdbcCommand binds parameters by position to the ? markers, so the order of
            ' AddWithValue calls matters, not the names.
            comando.Parameters.AddWithValue("@idCompe", cbCom.SelectedItem.indice.ToString)
            comando.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("sql = " & Trim(Ssql) & ", Err: " & ex.ToString)
            Exit Sub
        End Try

        For i As Int16 = 0 To dgvMntoCOM.RowCount - 1
            If Trim(sCodigos) <> "" Then
                sCodigos = sCodigos & ","
            End If

            sCodigos = sCodigos & Trim(dgvMntoCOM.Item(0, i).Value)

            Icontador = Icontador + 1
            ' Shows a running count of inserted stadiums. Refresh repaints the form while the loop
            ' is still running.
            txtTabla.Text = "Estadios  en MySQL  " & Trim(Icontador)
            Refresh()


            Ssql = "INSERT INTO EstadiosTemporadas ("
            Ssql = Ssql & "idCompe"
            Ssql = Ssql & ",idEstadio"
            Ssql = Ssql & ") VALUES ("
            Ssql = Ssql & "?"
            Ssql = Ssql & ",?"
            Ssql = Ssql & ")"

            Dim comando2 As OdbcCommand = Nothing
            Try
                comando2 = New OdbcCommand(Ssql, odbcMysql)
                ' Parameters are added in the same order as the column list (idCompe, then
                ' idEstadio). The stadium id is taken from column 0 of the assigned grid.
                comando2.Parameters.AddWithValue("@idCompe", Trim(cbCom.SelectedItem.indice))
                comando2.Parameters.AddWithValue("@idEstadio", Trim(dgvMntoCOM.Item(0, i).Value))
                comando2.ExecuteNonQuery()
            Catch ex As Exception
                ' On error the message shows the SQL that failed, and the method stops at that
                ' row, leaving the rows already inserted in place.
                MsgBox("sql = " & Trim(Ssql) & ", Err: " & ex.ToString)
                Exit Sub
            Finally
                If comando2 IsNot Nothing Then comando2.Dispose()
            End Try
        Next

        Refresh()
        MsgBox("ESTADIOS ACTUALIZADOS", MsgBoxStyle.Information, "")

    End Sub

    Private Sub btnCal_Click(sender As Object, e As EventArgs) Handles btnCal.Click
        If cbCom.SelectedIndex >= 0 Then
            ' Fills the assigned grid from the competition's calendar. Unlike a competition
            ' change, this does not remove matching rows from dgvMnto.
            Call Cargar_Estadios_Datagrid_Calendario(cbCom.SelectedItem.indice, dgvMntoCOM, "Eliminar")
            Call Actualizar_Totales()
        Else

            MsgBox("DEBE DE ELIGIR UNA COMPETICIÓN", MsgBoxStyle.Exclamation, "")
        End If

    End Sub
End Class
