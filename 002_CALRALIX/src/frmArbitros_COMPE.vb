''' <summary>
''' Form for choosing which referees belong to a selected competition of the current sport. dgvMnto
''' lists referees loaded with a WHERE fragment built from the filter boxes, and dgvMntoCOM lists
''' the competition's referees. Button cells hand a row to Pasar_Datos_de_Grid_a_Grid for the other
''' grid, and every change ends by refreshing both row counts. Choosing a competition reloads both
''' grids and reuses the last filter kept in sUltimoWhere. The database is written only in
''' btnActualizar_Click, which replaces the competition's ArbitrosTemporadas rows with the contents
''' of dgvMntoCOM inside one ODBC transaction.
''' </summary>
Public Class frmArbitros_COMPE

    ''' <summary>
    ''' Last filter fragment passed to Sacar_Arbitros, so that changing competition reloads dgvMnto
    ''' with the same filter instead of an unfiltered list. An empty value means no extra condition.
    ''' </summary>
    Private sUltimoWhere As String = ""

    ''' <summary>
    ''' Only the country combo and the column headers of both grids are set up here. Sport-dependent
    ''' data waits for Cambiar_de_Deporte.
    ''' </summary>
    Private Sub frmArbitros_COMPE_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call Cargar_Paises_Combo(cb_Pais)

        Call Cargar_Arbitros_Datagrid_Competiciones_Cabeceras(dgvMnto)
        Call Cargar_Arbitros_Datagrid_Competiciones_Cabeceras(dgvMntoCOM)

        bCheckArbitro = False
    End Sub
    ''' <summary>
    ''' Public entry that rebuilds everything tied to the global CodigoDeporte: the division combo,
    ''' the competition combo and the referee list. Call it whenever the sport changes.
    ''' </summary>
    Public Sub Cambiar_de_Deporte(ByVal sWhere As String)
        Dim btnColumn As New DataGridViewButtonColumn()

        Call Cargar_Conceptos_Deportes_Combo(cb_Division, 5, "0," & Trim(CodigoDeporte), "idConcepto", "", "-1")

        Call Cargar_Competiciones_Combo(cbCom, CodigoDeporte, 0, "Temporada", -1, "", False)

        Call Sacar_Arbitros(sWhere)
    End Sub
    ''' <summary>
    ''' The filter is stored before loading, so later reloads reuse it. Rows already shown in
    ''' dgvMntoCOM are then checked against dgvMnto on column 0.
    ''' </summary>
    Sub Sacar_Arbitros(ByVal sWhere As String)
        sUltimoWhere = sWhere
        Call Cargar_Arbitros_Datagrid_Competiciones(dgvMnto, CodigoDeporte, sWhere, "Añadir")

        Call Borrar_Filas_Iguales_dos_Datagrid(dgvMntoCOM, dgvMnto, 0)

        Call Actualizar_Totales()
    End Sub
    ''' <summary>
    ''' Doubles backslashes, single quotes and double quotes, so one value can sit inside either
    ''' kind of quoted literal. For example, O'Neil becomes O''Neil. Nothing gives an empty string.
    ''' </summary>
    Private Function Escapar_Valor_SQL(ByVal sValor As String) As String
        If sValor Is Nothing Then
            Return ""
        End If
        Return Replace(Replace(Replace(sValor, "\", "\\"), "'", "''"), """", """""")
    End Function
    Private Sub btnBuscar_Click(sender As Object, e As EventArgs) Handles btnBuscar.Click
        Dim SWHERE As String

        ' Asterisks typed by the user become SQL wildcards, and the text boxes themselves are
        ' rewritten. For example, Madr* turns into Madr% and selects the LIKE branch below.
        txt_Colegio.Text = Replace(txt_Colegio.Text, "*", "%")
        txt_Observaciones.Text = Replace(txt_Observaciones.Text, "*", "%")

        SWHERE = ""

        ' Every condition starts with " AND ", so the fragment is meant to be appended to an
        ' existing WHERE clause. With all boxes empty, the fragment stays empty.
        If Trim(txt_Pais.Text) <> "" Then
            SWHERE = SWHERE & " AND Pais = '" & Escapar_Valor_SQL(txt_Pais.Text) & "'"
        End If

        If Trim(txt_Division.Text) <> "" Then
            SWHERE = SWHERE & " AND Division = """ & Escapar_Valor_SQL(txt_Division.Text) & """"
        End If

        If Trim(txt_Colegio.Text) <> "" Then
            ' A % anywhere in the text switches from exact match to LIKE. A value with no wildcard
            ' must match Colegio exactly.
            If InStr(txt_Colegio.Text, "%") > 0 Then
                SWHERE = SWHERE & " AND Colegio LIKE """ & Escapar_Valor_SQL(txt_Colegio.Text) & """"
            Else
                SWHERE = SWHERE & " AND Colegio = """ & Escapar_Valor_SQL(txt_Colegio.Text) & """"
            End If
        End If

        If Trim(txt_Observaciones.Text) <> "" Then
            If InStr(txt_Observaciones.Text, "%") > 0 Then
                SWHERE = SWHERE & " AND Observaciones LIKE """ & Escapar_Valor_SQL(txt_Observaciones.Text) & """"
            Else
                SWHERE = SWHERE & " AND Observaciones = """ & Escapar_Valor_SQL(txt_Observaciones.Text) & """"
            End If
        End If

        Call Sacar_Arbitros(SWHERE)

    End Sub
    Private Sub dgvMnto_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvMnto.CellContentClick
        ' Only button cells in data rows react. RowIndex is -1 on a header click.
        If e.RowIndex >= 0 AndAlso TypeOf dgvMnto.Columns(e.ColumnIndex) Is DataGridViewButtonColumn Then
            ' A referee may only be moved into dgvMntoCOM while a competition is chosen, because
            ' that grid belongs to the selected competition.
            If cbCom.SelectedIndex >= 0 Then
                Call Pasar_Datos_de_Grid_a_Grid(dgvMnto, dgvMntoCOM, e.RowIndex, e.ColumnIndex, "Eliminar")

                ' Scrolls to the bottom of the competition grid after the move.
                dgvMntoCOM.FirstDisplayedScrollingRowIndex = dgvMntoCOM.Rows.Count - 1

                Call Actualizar_Totales()
            Else
                MsgBox("DEBE DE ELEGIR UNA COMPETICIÓN", MsgBoxStyle.Exclamation, "")
            End If
        End If
    End Sub

    Private Sub dgvMntoCOM_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvMntoCOM.CellContentClick
        If e.RowIndex >= 0 AndAlso TypeOf dgvMntoCOM.Columns(e.ColumnIndex) Is DataGridViewButtonColumn Then
            Call Pasar_Datos_de_Grid_a_Grid(dgvMntoCOM, dgvMnto, e.RowIndex, e.ColumnIndex, "Añadir")

            ' dgvMnto is re-sorted ascending on column 1 after a row comes back, keeping its order
            ' independent of the order of moves.
            Call dgvMnto.Sort(dgvMnto.Columns(1), System.ComponentModel.ListSortDirection.Ascending)

            Call Actualizar_Totales()
        End If
    End Sub

    ''' <summary>
    ''' Order matters here. dgvMntoCOM is reloaded for the new competition first, then dgvMnto is
    ''' reloaded with sUltimoWhere, and only then are the two grids compared on column 0.
    ''' </summary>
    Private Sub cbCom_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbCom.SelectedIndexChanged
        If cbCom.SelectedIndex >= 0 Then
            txtCom.Text = Trim(cbCom.SelectedItem.indice)

            Call Cargar_Arbitros_Datagrid_Competiciones_Compe(CInt(cbCom.SelectedItem.indice), dgvMntoCOM, CodigoDeporte, "", "Eliminar")

            Call Cargar_Arbitros_Datagrid_Competiciones(dgvMnto, CodigoDeporte, sUltimoWhere, "Añadir")

            Call Borrar_Filas_Iguales_dos_Datagrid(dgvMntoCOM, dgvMnto, 0)

            Call Actualizar_Totales()
        End If
    End Sub
    Private Sub btnEliminarTodos_Click(sender As Object, e As EventArgs) Handles btnEliminarTodos.Click
        ' Row index -1 is passed instead of a clicked row, with column 2 as the column, and rows
        ' go back to dgvMnto with the "Añadir" label.
        Call Pasar_Datos_de_Grid_a_Grid(dgvMntoCOM, dgvMnto, -1, 2, "Añadir")

        Call dgvMnto.Sort(dgvMnto.Columns(1), System.ComponentModel.ListSortDirection.Ascending)

        Call dgvMnto.Refresh()
        Call Actualizar_Totales()
    End Sub

    Private Sub txtBuscar_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBuscar.TextChanged
        ' Searches dgvMnto on each keystroke, looking in column 1 by its name.
        Call Buscar_en_Datagrid(dgvMnto, txtBuscar.Text, dgvMnto.Columns(1).Name)
    End Sub

    Private Sub cb_Pais_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cb_Pais.SelectedIndexChanged
        If cb_Pais.SelectedIndex >= 0 Then
            txt_Pais.Text = cb_Pais.SelectedItem.indice

        End If
    End Sub
    Private Sub cb_Division_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cb_Division.SelectedIndexChanged
        If cb_Division.SelectedIndex >= 0 Then
            txt_Division.Text = cb_Division.SelectedItem.indice
        End If
    End Sub
    Private Sub txtBuscarCOM_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBuscarCOM.TextChanged

        Call Buscar_en_Datagrid(dgvMntoCOM, txtBuscarCOM.Text, dgvMntoCOM.Columns(1).Name)

    End Sub

    Private Sub btnAñadirTodos_Click(sender As Object, e As EventArgs) Handles btnAñadirTodos.Click
        Call Pasar_Datos_de_Grid_a_Grid(dgvMnto, dgvMntoCOM, -1, 2, "Eliminar")

        Call Actualizar_Totales()
    End Sub
    ''' <summary>
    ''' Totals are the grids' RowCount values, shown as text.
    ''' </summary>
    Sub Actualizar_Totales()

        txtTotal.Text = Trim(dgvMnto.RowCount)
        txtTotalCOM.Text = Trim(dgvMntoCOM.RowCount)

    End Sub
    Private Sub btnActualizar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnActualizar.Click
        ' ACTUALIZAR ÁRBITROS DE COMPETICIONES

        Dim sSQL As String
        Dim sGRUPO As String
        Dim iRow As Short
        Dim iContador As Integer

        ' No competition selected means no idCompe to write against.
        If cbCom.SelectedIndex < 0 Then
            MsgBox("DEBE DE ELEGIR UNA COMPETICIÓN", MsgBoxStyle.Exclamation, "")
            Exit Sub
        End If

        sGRUPO = ""

        ' ELIMINAR EN SQL
        iContador = 0

        ' Save strategy: every stored row for the competition is deleted, then each row of
        ' dgvMntoCOM is inserted. An empty dgvMntoCOM therefore leaves the competition with no
        ' referees once committed.
        sSQL = "DELETE FROM ArbitrosTemporadas"
        sSQL = sSQL & " WHERE idCompe = ?"

        ' The delete and all inserts share this transaction. A failure at any step rolls back, so
        ' the old list stays intact and there is no half-written state.
        Dim oTrans As System.Data.Odbc.OdbcTransaction = odbcMysql.BeginTransaction()
        Dim objCmd As New System.Data.Odbc.OdbcCommand(sSQL, odbcMysql)
        objCmd.Transaction = oTrans
        ' ODBC placeholders are positional, so parameters must be added in the order of the ?
        ' marks. The name given here is not used for matching.
        objCmd.Parameters.AddWithValue("idCompe", cbCom.SelectedItem.indice.ToString)

        Try
            objCmd.ExecuteNonQuery()
        Catch myerror As Exception
            MsgBox("sql = " & Trim(sSQL) & ", Err: " & myerror.ToString)
            oTrans.Rollback()
            Exit Sub
        End Try
        iContador = 0

        ' INSERTAR EN SQL.
        For iRow = 0 To dgvMntoCOM.RowCount - 1

            ' AÑADIMOS GRUPO DE ÁRBITROS
            If Trim(sGRUPO) <> "" Then
                sGRUPO = sGRUPO & ","
            End If

            sGRUPO = sGRUPO & Trim(dgvMntoCOM(0, iRow).Value)

            iContador = iContador + 1
            ' Progress counter, repainted through Me.Refresh on each row because the loop runs on
            ' the UI thread.
            txtTabla.Text = "Árbitros  en MySQL  " & Trim(iContador)
            Call Me.Refresh()

            sSQL = "INSERT INTO ArbitrosTemporadas ("

            sSQL = sSQL & "idCompe"
            sSQL = sSQL & ",idArbitro"

            ' VALUES

            sSQL = sSQL & ") VALUES ("

            sSQL = sSQL & "?"
            sSQL = sSQL & ",?"

            sSQL = sSQL & ")"

            ' One command per row. Column 0 of dgvMntoCOM supplies idArbitro, and the selected
            ' competition supplies idCompe.
            Dim objCmd2 As New System.Data.Odbc.OdbcCommand(sSQL, odbcMysql)
            objCmd2.Transaction = oTrans
            objCmd2.Parameters.AddWithValue("idCompe", Trim(cbCom.SelectedItem.indice))
            objCmd2.Parameters.AddWithValue("idArbitro", Trim(dgvMntoCOM(0, iRow).Value))

            Try
                objCmd2.ExecuteNonQuery()

            Catch myerror As Exception
                MsgBox("sql = " & Trim(sSQL) & ", Err: " & myerror.ToString)
                oTrans.Rollback()
                Exit Sub
            End Try
        Next iRow

        ' Reached only if every insert succeeded.
        oTrans.Commit()

        Call Me.Refresh()

        MsgBox("ÁRBITROS ACTUALIZADOS", MsgBoxStyle.Information, "")

    End Sub
    Private Sub btnCal_Click(sender As Object, e As EventArgs) Handles btnCal.Click
        If cbCom.SelectedIndex < 0 Then
            MsgBox("DEBE DE ELIGIR UNA COMPETICIÓN", MsgBoxStyle.Exclamation, "")
            Exit Sub
        End If
        ' Loads dgvMntoCOM from the competition's calendar with "Eliminar" buttons, then
        ' recalculates the totals for the changed grid.
        Call Cargar_Arbitros_Datagrid_Calendario(CInt(cbCom.SelectedItem.indice), dgvMntoCOM, "Eliminar")

        Call Actualizar_Totales()
    End Sub
End Class
