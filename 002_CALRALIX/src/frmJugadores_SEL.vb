' Builds a national-team squad for the current sport by moving players between a candidate grid
' (dgvMnto) and a squad grid (dgvMntoCOM), then saves that squad to the database. Choosing a team
' in the drop-down grid dgvEqu stores its row in the shared iRowEquipo, and
' Mostrar_Datos_Equipo_Jugadores fills both player grids for that row. Each transfer between grids
' is followed by Actualizar_Totales so the two counters stay in step. Cell clicks in the squad
' grid pass values to dialogs through shared module variables and read the results back from them.
' btnActualizar_Click checks the squad first, then writes it to JugadoresTemporadas and Jugadores.
Imports System.Data.Odbc
Imports System.ComponentModel


Public Class frmJugadores_SEL
    Private Sub frmJugadores_SEL_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Places the team list 5 pixels below the team-name box inside its group box and stretches
        ' it down to the "add all" button; e.g. group top 10, box top 20 and box height 20 put the
        ' grid's top at 55.
        dgvEqu.Top = GroupBoxEQU.Top + txtnbEquipo.Top + txtnbEquipo.Height + 5
        dgvEqu.Height = btnAñadirTodos.Top - dgvEqu.Top

        Cargar_Paises_Combo(cb_Pais)

        Cargar_Competiciones_Combo(cbCom, CodigoDeporte, 0, "Temporada", 2, "", False)

        Cargar_Equipos_DataGrid(dgvEqu, CodigoDeporte, 2, "")

        Cargar_Jugadores_Seleccion_Datagrid_Cabeceras(dgvMnto, True)
        Cargar_Jugadores_Seleccion_Datagrid_Cabeceras(dgvMntoCOM, False)

        ' Trim(1) turns the integer into the text "1", so the filter passed is " AND idTipoEquipo
        ' = 1".
        Cargar_Equipos_Combo(cbEqu, CodigoDeporte, " AND idTipoEquipo = " & Trim(1), False, False)

        bCheckArbitro = False

    End Sub

    Public Sub Cambiar_de_Deporte()

        Dim bnControl1 As New DataGridViewButtonColumn

        Cargar_Equipos_DataGrid(dgvEqu, CodigoDeporte, 2, "")
        Cargar_Equipos_Combo(cbEqu, CodigoDeporte, " AND idTipoEquipo = " & Trim(1), False, False)

        Cargar_Competiciones_Combo(cbCom, CodigoDeporte, 0, "Temporada", 2, "", False)

    End Sub

    ''' <summary>
    ''' A positive id is looked up with a linear scan of dgvEqu; only the first matching row is
    ''' loaded, and an id with no match changes nothing. A zero or negative id reloads only the
    ''' candidate grid, and only for the sport codes listed.
    ''' </summary>
    Public Sub Cambiar_de_Equipo(ByVal iEqu As Integer)
        Dim i As Short

        If iEqu > 0 Then
            For i = 0 To dgvEqu.RowCount - 1
                ' The cell value is an Object, so this comparison with the integer is late-bound.
                If dgvEqu.Rows(i).Cells("idEquipo").Value = iEqu Then
                    iRowEquipo = i
                    Mostrar_Datos_Equipo_Jugadores()
                    Exit For
                End If
            Next
        Else
            Select Case CodigoDeporte
                Case 12, 14, 19, 72, 112, 114, 119, 172, 219, 272
                    'Seleciones
                    Cargar_Jugadores_DataGrid(dgvMnto, -1, -1, "", True)
            End Select
        End If

    End Sub

    ''' <summary>
    ''' Reloads the candidates for the chosen team, narrowed by the optional country and club boxes;
    ''' with both boxes empty the extra condition is "". Players already in the squad are then
    ''' removed from the candidates.
    ''' </summary>
    Private Sub btnBuscar_Click(sender As Object, e As EventArgs) Handles btnBuscar.Click
        Dim sCondicion As String


        ' CInt(txtidEquipo.Text) below would throw on an empty box, so the search stops here
        ' without a team.
        If Trim(txtidEquipo.Text) = "" Then
            MsgBox("DEBE DE ELEGIR UNA SELECCIÓN", MsgBoxStyle.Exclamation, "")
            Exit Sub
        End If

        Me.Cursor = Cursors.AppStarting

        sCondicion = ""
        If Trim(txt_Pais.Text) <> "" Then
            ' The country value is placed inside single quotes in the condition text;
            ' Mostrar_Datos_Equipo_Jugadores uses double quotes for the same filter.
            sCondicion &= " AND JUG.Pais = '" & txt_Pais.Text & "'"
        End If

        If Trim(txtIdEquipoPais.Text) <> "" Then
            sCondicion &= " AND JUG.idEquipo = '" & txtIdEquipoPais.Text & "'"
        End If


        Cargar_Jugadores_Seleccion_Datagrid(dgvMnto, CodigoDeporte, CInt(txtidEquipo.Text), txtnbEquipo.Text, sCondicion, "Añadir")
        ' Column 10 holds the player id (saved later as idJugador), so a candidate is removed when
        ' its id already appears in the squad grid.
        Borrar_Filas_Iguales_dos_Datagrid(dgvMntoCOM, dgvMnto, 10)
        Actualizar_Totales()

        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' For sport codes 1 and 101, column 1 arrives as a digit and is overwritten with an
    ''' abbreviation: "1" becomes "P" with a light coral background, and "2", "3" and "4" become
    ''' "DF", "C" and "DL". Because the cell value itself is changed, later formatting passes see
    ''' the abbreviation.
    ''' </summary>
    Private Sub dgvMnto_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles dgvMnto.CellFormatting

        Select Case varibles_Publices.CodigoDeporte
            Case 1, 101
                'Futbol(RA y LM)

                If dgvMnto(1, e.RowIndex).Value = "1" Then
                    dgvMnto(1, e.RowIndex).Value = "P"
                    dgvMnto(1, e.RowIndex).Style.BackColor = Color.LightCoral
                ElseIf dgvMnto(1, e.RowIndex).Value = "2" Then
                    dgvMnto(1, e.RowIndex).Value = "DF"
                ElseIf dgvMnto(1, e.RowIndex).Value = "3" Then
                    dgvMnto(1, e.RowIndex).Value = "C"
                ElseIf dgvMnto(1, e.RowIndex).Value = "4" Then
                    dgvMnto(1, e.RowIndex).Value = "DL"
                ElseIf Not (dgvMnto(1, e.RowIndex).Value = "P" OrElse dgvMnto(1, e.RowIndex).Value = "DF" OrElse dgvMnto(1, e.RowIndex).Value = "C" OrElse dgvMnto(1, e.RowIndex).Value = "DL") Then
                    dgvMnto(1, e.RowIndex).Value = "??"
                    dgvMnto(1, e.RowIndex).Style.ForeColor = Color.Red
                End If

        End Select

    End Sub

    Private Sub dgvMnto_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvMnto.CellContentClick

        ' RowIndex is -1 for a header click, which has no row to move.
        If e.RowIndex < 0 Then Exit Sub

        ' Only the button column starts a transfer. The last argument matches the label the
        ' receiving grid was loaded with: "Añadir" for candidates and "Eliminar" for the squad.
        If TypeOf (dgvMnto.Columns(e.ColumnIndex)) Is DataGridViewButtonColumn Then
            Pasar_Datos_de_Grid_a_Grid(dgvMnto, dgvMntoCOM, e.RowIndex, e.ColumnIndex, "Eliminar")

            ' Scrolls the squad grid to its last row so the end of the list is in view after the
            ' transfer.
            dgvMntoCOM.FirstDisplayedScrollingRowIndex = dgvMntoCOM.Rows.Count - 1

            Actualizar_Totales()

        End If

    End Sub

    ''' <summary>
    ''' A button click returns the row to the candidates. A click on column 1 opens the position
    ''' dialog, and a click on columns 2, 3, 4, 12 or 13 opens the team-change dialog; any other
    ''' column does nothing.
    ''' </summary>
    Private Sub dgvMntoCOM_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvMntoCOM.CellClick
        Dim fColumn As Short
        Dim fRow As Short

        fColumn = CShort(e.ColumnIndex)
        fRow = CShort(e.RowIndex)


        ' The CShort conversions above also accept -1, so a header click reaches this check safely
        ' and stops here.
        If e.RowIndex < 0 Then Exit Sub

        If TypeOf (dgvMntoCOM.Columns(e.ColumnIndex)) Is DataGridViewButtonColumn Then
            Pasar_Datos_de_Grid_a_Grid(dgvMntoCOM, dgvMnto, e.RowIndex, e.ColumnIndex, "Añadir")

            ' Re-sorts the candidates by column 2, the name column that the search box also uses,
            ' so a returned row falls into alphabetical place.
            dgvMnto.Sort(dgvMnto.Columns(2), System.ComponentModel.ListSortDirection.Ascending)

            Actualizar_Totales()

        ElseIf fColumn = 1 Or _
            fColumn = 2 Or _
            fColumn = 3 Or _
            fColumn = 4 Or _
            fColumn = 12 Or _
            fColumn = 13 Then

            If fColumn = 1 Then
                ' -1 marks "no choice". The dialog works with the shared values set below, and
                ' only a value other than -1 after it closes is applied.
                idDemarcacionNew = -1
                nbJugador = CStr(dgvMntoCOM(2, fRow).Value)

                idDemarcacion = CShort(dgvMntoCOM(14, fRow).Value)
                idJugador = CInt(dgvMntoCOM(10, fRow).Value)

                Dim frm As New frmJugadores_DEM
                frm.ShowDialog()
                If idDemarcacionNew <> -1 Then
                    ' Column 1 receives the raw id, which CellFormatting turns back into an
                    ' abbreviation. Column 14 keeps the same id unformatted.
                    dgvMntoCOM(1, fRow).Value = Trim(CStr(idDemarcacionNew))
                    dgvMntoCOM(14, fRow).Value = Trim(CStr(idDemarcacionNew))
                End If

            Else

                idJugador = CInt(dgvMntoCOM(10, fRow).Value)
                idEquipoJug = CInt(dgvMntoCOM(12, fRow).Value)
                idEquipoPla = CInt(dgvMntoCOM(13, fRow).Value)

                ' -1 and "" are reset before each opening, so a choice left over from an earlier
                ' dialog cannot be applied to this row.
                idEquipoPlaNew = -1
                nbEquipoPlaNew = ""

                iProcedenciaCAMBIO = 2

                ' The dialog is held in the shared frmJug_CAMBIO only while it is open; it is
                ' cleared again afterwards.
                frmJug_CAMBIO = New frmJugadores_CAMBIO
                frmJug_CAMBIO.ShowDialog()
                frmJug_CAMBIO = Nothing

                ' Column 13 is the value saved as idEquipoPlantilla, and column 3 shows its name.
                If idEquipoPlaNew <> -1 Then
                    dgvMntoCOM(13, fRow).Value = Trim(CStr(idEquipoPlaNew))
                    dgvMntoCOM(3, fRow).Value = Trim(CStr(nbEquipoPlaNew))
                End If

            End If

        End If


    End Sub

    Private Sub dgvMntoCOM_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvMntoCOM.CellContentClick


    End Sub

    Private Sub dgvMntoCOM_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles dgvMntoCOM.CellFormatting

        Select Case varibles_Publices.CodigoDeporte
            Case 1, 101
                'Futbol(RA y LM)

                If dgvMntoCOM(1, e.RowIndex).Value = "1" Then
                    dgvMntoCOM(1, e.RowIndex).Value = "P"
                    dgvMntoCOM(1, e.RowIndex).Style.BackColor = Color.LightCoral
                ElseIf dgvMntoCOM(1, e.RowIndex).Value = "2" Then
                    dgvMntoCOM(1, e.RowIndex).Value = "DF"
                ElseIf dgvMntoCOM(1, e.RowIndex).Value = "3" Then
                    dgvMntoCOM(1, e.RowIndex).Value = "C"
                ElseIf dgvMntoCOM(1, e.RowIndex).Value = "4" Then
                    dgvMntoCOM(1, e.RowIndex).Value = "DL"
                ElseIf Not (dgvMntoCOM(1, e.RowIndex).Value = "P" OrElse dgvMntoCOM(1, e.RowIndex).Value = "DF" OrElse dgvMntoCOM(1, e.RowIndex).Value = "C" OrElse dgvMntoCOM(1, e.RowIndex).Value = "DL") Then
                    dgvMntoCOM(1, e.RowIndex).Value = "??"
                    dgvMntoCOM(1, e.RowIndex).Style.ForeColor = Color.Red
                End If

        End Select

    End Sub

    Private Sub dgvMntoCOM_ColumnHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgvMntoCOM.ColumnHeaderMouseClick

        ' Static keeps the flag between clicks, and columns 0 and 10 share it. Clicking column 0
        ' sorts ascending; a following click on column 10 then sorts descending rather than
        ' starting again at ascending.
        Static OrdenColumna As Integer = 1

        If dgvMntoCOM.Rows.Count > 0 Then

            Select Case e.ColumnIndex
                Case 0, 10
                    If OrdenColumna = 1 Then
                        ' Sorting goes through the OrdenarColumnaNumerica comparer, which is given
                        ' the direction and the clicked column. Headers other than 0 and 10 are
                        ' not handled here.
                        dgvMntoCOM.Sort(New OrdenarColumnaNumerica(SortOrder.Ascending, e.ColumnIndex))
                        OrdenColumna = 0 ' setup for next time as descending
                    Else
                        dgvMntoCOM.Sort(New OrdenarColumnaNumerica(SortOrder.Descending, e.ColumnIndex))
                        OrdenColumna = 1 ' setup for next time as ascending
                    End If
            End Select

        End If

    End Sub

    Private Sub cbCom_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbCom.SelectedIndexChanged

    End Sub

    Private Sub btnEliminarTodos_Click(sender As Object, e As EventArgs) Handles btnEliminarTodos.Click


        ' Row -1 with column 5 is the same call pattern btnAñadirTodos_Click uses in the other
        ' direction, here from the squad back to the candidates.
        Pasar_Datos_de_Grid_a_Grid(dgvMntoCOM, dgvMnto, -1, 5, "Añadir")

        dgvMnto.Sort(dgvMnto.Columns(2), System.ComponentModel.ListSortDirection.Ascending)

        dgvMnto.Refresh()

        Actualizar_Totales()

    End Sub

    Private Sub txtBuscar_TextChanged(sender As Object, e As EventArgs) Handles txtBuscar.TextChanged
        ' Searches by the name of column 2, the player-name column.
        Buscar_en_Datagrid(dgvMnto, txtBuscar.Text, dgvMnto.Columns(2).Name)
    End Sub

    Private Sub cb_Pais_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cb_Pais.SelectedIndexChanged
        If cb_Pais.SelectedIndex >= 0 Then
            ' indice is read late-bound from the combo item. txt_Pais then feeds the country
            ' filter in btnBuscar_Click and Mostrar_Datos_Equipo_Jugadores.
            txt_Pais.Text = cb_Pais.SelectedItem.indice
        End If
    End Sub

    Private Sub txtBuscarCOM_TextChanged(sender As Object, e As EventArgs) Handles txtBuscarCOM.TextChanged
        Buscar_en_Datagrid(dgvMntoCOM, txtBuscarCOM.Text, dgvMntoCOM.Columns(2).Name)
    End Sub

    Private Sub btnAñadirTodos_Click(sender As Object, e As EventArgs) Handles btnAñadirTodos.Click
        Pasar_Datos_de_Grid_a_Grid(dgvMnto, dgvMntoCOM, -1, 5, "Eliminar")
        Actualizar_Totales()
    End Sub

    ''' <summary>
    ''' Counts both grids so each transfer handler can refresh the two totals with one call.
    ''' </summary>
    Public Sub Actualizar_Totales()
        txtTotal.Text = Trim(CStr(dgvMnto.RowCount))
        txtTotalCOM.Text = Trim(CStr(dgvMntoCOM.RowCount))
    End Sub

    Private Sub btnActualizar_Click(sender As Object, e As EventArgs) Handles btnActualizar.Click
        Dim sSQL As String
        Dim i As Short
        Dim dtOdbc As DataTable
        Dim lstValores As List(Of String)


        ' Without a competition the user may still save; No is the default button. Answering Yes
        ' skips the JugadoresTemporadas section and updates only Jugadores.
        If cbCom.SelectedIndex < 0 Then

            SiNo = CInt(MsgBox("NO HAS ELEGIDO COMPETICIÓN" & Chr(13) & Chr(13) & _
                               "¿ DESEAS ACTUALIZAR SÓLO LOS JUGADORES ?", _
             vbYesNo + vbQuestion + vbDefaultButton2))
            If SiNo = vbNo Then Exit Sub
        End If

        ' The checks run in a fixed order and stop at the first failure: repeated numbers in
        ' column 0 (dorsal), then non-numeric column 7 (height), column 8 (weight), and finally
        ' column 6 (birth date). The True argument goes with the red marking the messages mention.
        If Chequear_Filas_Duplicadas(dgvMntoCOM, 0, True) Then
            MsgBox("EXISTEN JUGADORES CON EL MISMO DORSAL (en rojo). CORRIGE LOS DORSALES Y VUELVE A INTENTARLO", MsgBoxStyle.Exclamation, "")
            Exit Sub
        End If

        If Chequear_Filas_Fechas_Altura_Peso(dgvMntoCOM, 7, True) Then
            MsgBox("EXISTEN JUGADORES CON CON VALOR NO NUMERICO EN EL CAMPO ALTURA (en rojo). CORRIGE LOS VALORES Y VUELVE A INTENTARLO", MsgBoxStyle.Exclamation, "")
            Exit Sub
        End If

        If Chequear_Filas_Fechas_Altura_Peso(dgvMntoCOM, 8, True) Then
            MsgBox("EXISTEN JUGADORES CON CON VALOR NO NUMERICO EN EL CAMPO PESO (en rojo). CORRIGE LOS VALORES Y VUELVE A INTENTARLO", MsgBoxStyle.Exclamation, "")
            Exit Sub
        End If

        If Chequear_Filas_Fechas_Altura_Peso(dgvMntoCOM, 6, True) Then
            MsgBox("EXISTEN JUGADORES CON CON VALOR NO VALIDOS EN EL CAMPO FECHA NAC. (en rojo). CORRIGE LOS VALORES Y VUELVE A INTENTARLO", MsgBoxStyle.Exclamation, "")
            Exit Sub
        End If

        ' The team id is checked only after the grid checks, and before any SQL that uses it.
        If Trim(txtidEquipo.Text) = "" Then
            MsgBox("DEBE DE ELEGIR UNA SELECCIÓN", MsgBoxStyle.Exclamation, "")
            Exit Sub
        End If


        If cbCom.SelectedIndex >= 0 Then

            ' Mark and sweep: every roster row for this competition and team is first set to
            ' idEstado 99. Rows for players still in the squad are set back to 0 or inserted with
            ' 0, and the final DELETE removes the rest. With players 5 and 7 stored and a squad of
            ' 7 and 9, row 7 is updated, row 9 is inserted and row 5 is deleted.
            sSQL = "UPDATE JugadoresTemporadas"
            sSQL &= " SET idEstado = 99"
            sSQL &= " WHERE idCompe  = ?"
            sSQL &= "   AND idEquipo = ?"

            Try
                Dim dbComand As OdbcCommand = New OdbcCommand(sSQL, odbcMysql)
                ' OdbcCommand parameters are positional, so the names given here are ignored; only
                ' the order of adding has to match the order of the ? marks.
                dbComand.Parameters.AddWithValue("@idCompe", cbCom.SelectedItem.indice.ToString)
                dbComand.Parameters.AddWithValue("@idEquipo", Trim(txtidEquipo.Text))
                dbComand.ExecuteNonQuery()
            Catch ex As Exception
                MsgBox("sql = " & Trim(sSQL) & ", Err: " & ex.ToString)
                Exit Sub
            End Try

            For i = 0 To dgvMntoCOM.RowCount - 1

                sSQL = "SELECT * FROM JugadoresTemporadas"
                sSQL &= " WHERE idCompe = ?"
                sSQL &= "   AND idEquipo = ?"
                sSQL &= "   AND idJugador = ?"

                dtOdbc = New DataTable

                Try
                    Dim da As New OdbcDataAdapter(sSQL, odbcMysql)
                    ' Looks up whether this player already has a row for the competition and team,
                    ' to choose UPDATE or INSERT.
                    da.SelectCommand.Parameters.AddWithValue("@idCompe", cbCom.SelectedItem.indice.ToString)
                    da.SelectCommand.Parameters.AddWithValue("@idEquipo", Trim(txtidEquipo.Text))
                    da.SelectCommand.Parameters.AddWithValue("@idJugador", Trim(dgvMntoCOM(10, i).Value))
                    da.Fill(dtOdbc)
                    da.Dispose()
                Catch ex As Exception
                    MsgBox(", sqltmp = " & sSQL & ". Err: " & ex.ToString)
                    Exit Sub
                End Try

                ' lstValores collects values in the same order as the ? marks: 5 for the SET part
                ' plus 3 for the WHERE part in an update, and 5 in an insert. idEstado=0 is
                ' written as a literal and takes no value.
                lstValores = New List(Of String)

                If dtOdbc.Rows.Count > 0 Then
                    sSQL = "UPDATE JugadoresTemporadas SET "
                    sSQL &= "idCompe=?"
                    lstValores.Add(Trim(cbCom.SelectedItem.indice))
                    sSQL &= ",idEquipo=?"
                    lstValores.Add(Trim(txtidEquipo.Text))
                    sSQL &= ",idJugador=?"
                    lstValores.Add(Trim(dgvMntoCOM(10, i).Value))
                    sSQL &= ",idEstado=0"
                    sSQL &= ",Dorsal=?"
                    lstValores.Add(Trim(dgvMntoCOM(0, i).Value))
                    sSQL &= ",idEquipoPlantilla=?"
                    lstValores.Add(Trim(dgvMntoCOM(13, i).Value))

                    sSQL &= " WHERE idCompe = ?"
                    lstValores.Add(cbCom.SelectedItem.indice.ToString)
                    sSQL &= "   AND idEquipo = ?"
                    lstValores.Add(Trim(txtidEquipo.Text))
                    sSQL &= "   AND idJugador = ?"
                    lstValores.Add(Trim(dgvMntoCOM(10, i).Value))
                Else
                    sSQL = "INSERT INTO JugadoresTemporadas ("
                    sSQL &= "idCompe"
                    sSQL &= ",idEquipo"
                    sSQL &= ",idJugador"
                    sSQL &= ",idEstado"
                    sSQL &= ",Dorsal"
                    sSQL &= ",idEquipoPlantilla"
                    sSQL &= ") VALUES ("
                    sSQL &= "?"
                    lstValores.Add(Trim(cbCom.SelectedItem.indice))
                    sSQL &= ",?"
                    lstValores.Add(Trim(txtidEquipo.Text))
                    sSQL &= ",?"
                    lstValores.Add(Trim(dgvMntoCOM(10, i).Value))
                    sSQL &= ",0"
                    sSQL &= ",?"
                    lstValores.Add(Trim(dgvMntoCOM(0, i).Value))
                    sSQL &= ",?"
                    lstValores.Add(Trim(dgvMntoCOM(13, i).Value))
                    sSQL &= ")"
                End If

                dtOdbc = Nothing
                Try
                    Dim dbComand As OdbcCommand = New OdbcCommand(sSQL, odbcMysql)
                    ' Every parameter is named "?", which works because ODBC binds by position.
                    For Each sValor As String In lstValores
                        dbComand.Parameters.AddWithValue("?", sValor)
                    Next
                    dbComand.ExecuteNonQuery()
                Catch ex As Exception
                    MsgBox("sql = " & Trim(sSQL) & ", Err: " & ex.ToString)
                    Exit Sub
                End Try

            Next

            ' Removes only the rows still marked 99. Any error inside the loop exits before this
            ' point, so rows marked 99 stay in the table.
            sSQL = "DELETE FROM JugadoresTemporadas"
            sSQL &= " WHERE idCompe  = ?"
            sSQL &= "   AND idEquipo = ?"
            sSQL &= "   AND idEstado = 99"

            Try
                Dim dbComand As OdbcCommand = New OdbcCommand(sSQL, odbcMysql)
                dbComand.Parameters.AddWithValue("@idCompe", cbCom.SelectedItem.indice.ToString)
                dbComand.Parameters.AddWithValue("@idEquipo", Trim(txtidEquipo.Text))
                dbComand.ExecuteNonQuery()
            Catch ex As Exception
                MsgBox("sql = " & Trim(sSQL) & ", Err: " & ex.ToString)
                Exit Sub
            End Try

        End If


        ' Unlinks every player currently tied to this team. The loop below then links only the
        ' squad, so players removed from it lose the link; this runs whether or not a competition
        ' is chosen.
        sSQL = "UPDATE Jugadores "
        sSQL &= " SET idEquipoSeleccion = 0"
        sSQL &= " WHERE idEquipoSeleccion = ?"

        Try
            Dim dbComand As OdbcCommand = New OdbcCommand(sSQL, odbcMysql)
            dbComand.Parameters.AddWithValue("@idEquipoSeleccion", Trim(txtidEquipo.Text))
            dbComand.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("sql = " & Trim(sSQL) & ", Err: " & ex.ToString)
            Exit Sub
        End Try

        ' Column mapping: 0 is the dorsal, 9 is InternacionalNro, 6 is FechaNac, 7 is Altura, 8 is
        ' Peso and 10 is the player id.
        For ff As Short = 0 To dgvMntoCOM.RowCount - 1

            sSQL = "UPDATE Jugadores "
            sSQL &= " SET idEquipoSeleccion = ?"
            sSQL &= "   , DorsalSeleccion   = ?"
            sSQL &= "   , InternacionalNro  = ?"
            sSQL &= "   , FechaNac  = ?"
            sSQL &= "   , Altura  = ?"
            sSQL &= "   , Peso  = ?"

            sSQL &= " WHERE idJugador = ?"

            Try
                Dim dbComand As OdbcCommand = New OdbcCommand(sSQL, odbcMysql)
                dbComand.Parameters.AddWithValue("@idEquipoSeleccion", Trim(txtidEquipo.Text))
                dbComand.Parameters.AddWithValue("@DorsalSeleccion", Trim(dgvMntoCOM(0, ff).Value))
                dbComand.Parameters.AddWithValue("@InternacionalNro", Trim(dgvMntoCOM(9, ff).Value))
                dbComand.Parameters.AddWithValue("@FechaNac", Trim(dgvMntoCOM(6, ff).Value))
                dbComand.Parameters.AddWithValue("@Altura", Trim(dgvMntoCOM(7, ff).Value))
                dbComand.Parameters.AddWithValue("@Peso", Trim(dgvMntoCOM(8, ff).Value))
                ' The player id is passed as the raw cell value, without Trim.
                dbComand.Parameters.AddWithValue("@idJugador", dgvMntoCOM(10, ff).Value)
                dbComand.ExecuteNonQuery()
            Catch ex As Exception
                MsgBox("sql = " & Trim(sSQL) & ", Err: " & ex.ToString)
                Exit Sub
            End Try

        Next

        MsgBox("JUGADORES ACTUALIZADOS", MsgBoxStyle.Information, "")

    End Sub

    Private Sub picDgvEqu_Click(sender As Object, e As EventArgs) Handles picDgvEqu.Click
        ' Moves focus to the name box first, then shows or hides the team list.
        txtnbEquipo.Focus()
        If dgvEqu.Visible Then
            dgvEqu.Visible = False
        Else
            dgvEqu.Visible = True
        End If
    End Sub

    Private Sub dgvEqu_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvEqu.CellClick

        ' A header click gives -1, which fails the test below, so only a real row selects a team
        ' and closes the list.
        iRowEquipo = CShort(e.RowIndex)

        If iRowEquipo >= 0 Then
            Mostrar_Datos_Equipo_Jugadores()
            dgvEqu.Visible = False
        End If

    End Sub

    Private Sub dgvEqu_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvEqu.CellContentClick

    End Sub

    Private Sub txtnbEquipo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtnbEquipo.KeyPress
        ' Opens the team list when the box already holds text, or when the key pressed is a
        ' printable character other than a space.
        If Trim(txtnbEquipo.Text) <> "" OrElse (Not Char.IsControl(e.KeyChar) AndAlso Not Char.IsWhiteSpace(e.KeyChar)) Then
            If Not dgvEqu.Visible Then
                dgvEqu.Visible = True
            End If
        End If
    End Sub

    Private Sub txtnbEquipo_TextChanged(sender As Object, e As EventArgs) Handles txtnbEquipo.TextChanged

        ' Emptying the name also clears the id, so the search, save and competition buttons refuse
        ' to run until a team is chosen again.
        If Trim(txtnbEquipo.Text) = "" Then
            txtidEquipo.Text = ""
        Else
            Buscar_en_Datagrid(dgvEqu, txtnbEquipo.Text, "nbEquipo")
        End If

    End Sub

    ''' <summary>
    ''' Depends on the caller having set iRowEquipo to a row of dgvEqu. Setting txtnbEquipo.Text
    ''' here also fires its TextChanged search.
    ''' </summary>
    Public Sub Mostrar_Datos_Equipo_Jugadores()
        Dim sCondicion As String


        Me.Cursor = Cursors.AppStarting

        txtnbEquipo.Text = CStr(dgvEqu.Rows(iRowEquipo).Cells("nbEquipo").Value)
        txtidEquipo.Text = CStr(dgvEqu.Rows(iRowEquipo).Cells("idEquipo").Value)

        ' Selecting the matching country fires cb_Pais_SelectedIndexChanged, which fills txt_Pais
        ' before the condition below reads it. If no country matches, txt_Pais keeps its previous
        ' value.
        For i As Short = 0 To cb_Pais.Items.Count - 1
            If cb_Pais.Items(i).indice = dgvEqu.Rows(iRowEquipo).Cells("Pais").Value Then
                cb_Pais.SelectedIndex = i
                Exit For
            End If
        Next

        sCondicion = " AND JUG.Pais = " & Chr(34) & txt_Pais.Text & Chr(34)
        Cargar_Jugadores_Seleccion_Datagrid(dgvMnto, CodigoDeporte, CInt(txtidEquipo.Text), txtnbEquipo.Text, sCondicion, "Añadir")

        ' Hides column 4 of the candidate grid after it is loaded.
        dgvMnto.Columns(4).Visible = False

        ' The squad is loaded after the candidates, so that the shared players can then be removed
        ' from the candidate grid by id.
        sCondicion = " AND idEquipoSeleccion = " & Trim(CStr(dgvEqu.Item("idEquipo", iRowEquipo).Value))
        Cargar_Jugadores_Seleccion_Datagrid(dgvMntoCOM, CodigoDeporte, CInt(txtidEquipo.Text), txtnbEquipo.Text, sCondicion, "Eliminar")

        Borrar_Filas_Iguales_dos_Datagrid(dgvMntoCOM, dgvMnto, 10)
        Actualizar_Totales()


        Me.Cursor = Cursors.Default
    End Sub

    Private Sub btnCargarCompe_Click(sender As Object, e As EventArgs) Handles btnCargarCompe.Click

        ' Requires both a team and a competition. txtCom shows the competition id whose roster
        ' replaces the squad grid.
        If Trim(txtidEquipo.Text) = "" Then
            MsgBox("DEBE DE ELEGIR UNA SELECCIÓN", MsgBoxStyle.Exclamation, "")
            Exit Sub
        End If

        If cbCom.SelectedIndex < 0 Then
            MsgBox("DEBE DE ELEGIR UNA COMPETICIÓN", MsgBoxStyle.Exclamation, "")
            Exit Sub
        End If

        txtCom.Text = Trim(CStr(cbCom.SelectedItem.indice))

        Cargar_Jugadores_Seleccion_Datagrid_Competicion(cbCom.SelectedItem.indice, dgvMntoCOM, CInt(txtidEquipo.Text), "", "Eliminar")
        ' As after every reload, players now in the squad are removed from the candidates by
        ' column 10.
        Borrar_Filas_Iguales_dos_Datagrid(dgvMntoCOM, dgvMnto, 10)
        Actualizar_Totales()

    End Sub

    Private Sub cbEqu_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbEqu.SelectedIndexChanged

        If cbEqu.SelectedIndex >= 0 Then
            ' This club id goes into the JUG.idEquipo filter in btnBuscar_Click.
            txtIdEquipoPais.Text = cbEqu.SelectedItem.indice
        End If

    End Sub

    Private Sub chkNroInt_CheckedChanged(sender As Object, e As EventArgs) Handles chkNroInt.CheckedChanged
        Dim i As Short

        ' When the box is checked, every column is hidden and columns 0, 2 and 9 are shown again.
        ' When it is unchecked, every column is shown, so those three columns are visible in both
        ' states.
        For i = 0 To dgvMntoCOM.ColumnCount - 1
            dgvMntoCOM.Columns(i).Visible = Not chkNroInt.Checked
        Next

        dgvMntoCOM.Columns(0).Visible = True
        dgvMntoCOM.Columns(2).Visible = True
        dgvMntoCOM.Columns(9).Visible = True

    End Sub

End Class
