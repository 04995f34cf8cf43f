' Drives a form for assigning players to a competition. A combo picks the competition, and an
' overlaid team grid picks a team. The upper grid dgvMnto lists that team's candidate players, and
' the lower grid dgvMntoCOM holds the players already in the competition. Choosing a competition
' rebuilds the team list and both grids, clicking a team reloads dgvMnto without anyone already in
' dgvMntoCOM, and button cells move rows between the grids and refresh the totals. Saving makes
' dgvMntoCOM the competition's list in JugadoresTemporadas by marking its stored rows, upserting
' every grid row and deleting whatever stayed marked; shared state such as iRowEquipo, txtidEquipo
' and the selected combo item's indice values links these steps.
Imports System.ComponentModel
Imports System.Data.Odbc

Public Class frmJugadores_MOTOR_CIC

    Private Sub frmCompeticiones_GENERAR_JUG_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load

        iColOrden_dgvJUG = -1

        ' The team grid is laid over the whole of GroupBoxEQU_JUG and brought to the front, so it
        ' works as a drop-down list that picDgvEqu, typing in txtnbEquipo and team clicks show and
        ' hide.
        dgvEqu.Top = 0
        dgvEqu.Left = 0

        dgvEqu.Width = GroupBoxEQU_JUG.Width
        dgvEqu.Height = GroupBoxEQU_JUG.Height

        dgvEqu.BringToFront()

        ' Only the competition combo is filled here; the team and player grids load later, when
        ' cbCom_SelectedIndexChanged runs for a chosen competition.
        Cargar_Competiciones_Combo_Array(cbCom, CodigoDeporte, 0, -1, False)

    End Sub

    Public Sub Cambiar_de_Deporte()


        Dim dgvButtonColumn1 As New DataGridViewButtonColumn()

        ' If setting -1 raises SelectedIndexChanged, the handler's guard on a negative index
        ' ignores it, so the old grids stay until a competition of the new sport is chosen.
        cbCom.SelectedIndex = -1
        cbCom.Text = ""

        Call Cargar_Competiciones_Combo_Array(cbCom, CodigoDeporte, 0, -1, False)


        Exit Sub

    End Sub

    ''' <summary>
    ''' Reproduces a selection made elsewhere in an order that matters. Selecting the combo item
    ''' fires cbCom_SelectedIndexChanged, which rebuilds the team grid; only then can the team row
    ''' be found and clicked, which fills dgvMnto; only then can the player be found there and
    ''' moved.
    ''' </summary>
    Public Sub Cambiar_de_Competicion()

        For iCom As Int16 = 0 To cbCom.Items.Count - 1
            ' Matches the second indice2 value of each combo item against idDemarcacion_Motor;
            ' with no match the current selection is kept.
            If cbCom.Items(iCom).indice2(1) = idDemarcacion_Motor Then
                cbCom.SelectedIndex = iCom
                Exit For
            End If
        Next

        For iRowEqu As Int16 = 0 To dgvEqu.RowCount - 1
            ' Teams are matched on the trimmed idEquipo cell; the first match is clicked and the
            ' search stops.
            If Trim(dgvEqu("idEquipo", iRowEqu).Value) = idEquipo_Motor Then
                Call Click_En_Equipo(iRowEqu)
                Exit For
            End If
        Next

        For RowMnto As Int16 = 0 To dgvMnto.RowCount - 1


            ' Column 10 holds the player id; the matching candidate is moved into dgvMntoCOM
            ' through button column 5, as if its button had been clicked.
            If Trim(dgvMnto.Item(10, RowMnto).Value) = Trim(idJugador_Motor) Then
                Call Pasar_Jugador_de_Grid_a_Grid(dgvMnto, dgvMntoCOM, CType(RowMnto, Short), 5, "Eliminar")
                Exit For
            End If
        Next

    End Sub

    ''' <summary>
    ''' Marks in dgvMntoCOM the players that JugadoresTemporadas already stores for team iEqu in the
    ''' competition taken from row iRowItem of frmCom_GEN.dgvCompe. Each match gets chkJUG ticked
    ''' and its stored dorsal copied and painted sky blue, into Dorsal when iTipoEqu is 1 or
    ''' DorsalSeleccion when it is 2; any other iTipoEqu only ticks the box.
    ''' </summary>
    Public Sub Cargar_Jugadores_Temporada(ByVal iEqu As Integer, ByVal iTipoEqu As Short)
        '******************************************************************************************
        'buscar los datos de los jugadores de la temporada
        '******************************************************************************************

        Dim sql As String
        Dim table1 As DataTable
        Dim Row As Integer
        Dim iTotal As Short


        iTotal = 0
        ' CARGAR DE LA TABLA DE JUGADORES POR TEMPORADA
        sql = "SELECT * FROM JugadoresTemporadas"
        sql = sql & " WHERE idCompe = ?"
        sql = sql & "   AND idEquipo = ?"

        table1 = New DataTable
        Try
            Dim da As New OdbcDataAdapter(sql, odbcMysql)
            ' The competition id is read from another form's grid, so frmCom_GEN must be open with
            ' iRowItem on a valid row.
            da.SelectCommand.Parameters.AddWithValue("idCompe", Trim(frmCom_GEN.dgvCompe.Rows(iRowItem).Cells("idCompe").Value))
            da.SelectCommand.Parameters.AddWithValue("idEquipo", Trim(iEqu))
            da.Fill(table1)
            da.Dispose()
        Catch ex As Exception
            ' On a query error the SQL and exception are shown, and the grid and txtTotalCOM are
            ' left as they were.
            MsgBox(", sqltmp = " & sql & ". Err: " & ex.ToString)
            Exit Sub
        End Try

        ' PASAR LOS JUGADORES DE LA TABLA A DATAGRID

        For Row = 0 To table1.Rows.Count - 1

            '  BUSCAR LOS JUGADORES   a la derecha
            For JUGRow As Int16 = 0 To dgvMntoCOM.RowCount - 1


                ' Linear search of dgvMntoCOM for each stored row; Exit For stops at the first
                ' grid row with that id, so an id repeated in the grid is marked once.
                If Trim(dgvMntoCOM("idJugador", JUGRow).Value) = Trim(table1.Rows(Row).Item("idJugador")) Then
                    dgvMntoCOM("chkJUG", JUGRow).Value = True
                    ' Counts only stored rows that found a grid row: 12 stored players of which 10
                    ' are in the grid give 10.
                    iTotal += 1
                    Select Case iTipoEqu
                        Case 1
                            dgvMntoCOM("Dorsal", JUGRow).Value = Trim(table1.Rows(Row).Item("Dorsal"))
                            dgvMntoCOM("Dorsal", JUGRow).Style.BackColor = Color.SkyBlue
                        Case 2
                            dgvMntoCOM("DorsalSeleccion", JUGRow).Value = Trim(table1.Rows(Row).Item("Dorsal"))
                            dgvMntoCOM("DorsalSeleccion", JUGRow).Style.BackColor = Color.SkyBlue
                    End Select

                    Exit For
                End If

            Next
        Next

        table1 = Nothing

        ' The count replaces whatever Actualizar_Totales last wrote into txtTotalCOM.
        txtTotalCOM.Text = Trim(iTotal)
    End Sub

    Private Sub picDgvEqu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picDgvEqu.Click
        txtnbEquipo.Focus()
        ' Focus goes to the team name box first, then the click toggles the overlaid team list.
        If dgvEqu.Visible Then
            dgvEqu.Visible = False
        Else
            dgvEqu.Visible = True
        End If
    End Sub

    Private Sub cbCom_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cbCom.SelectedIndexChanged

        ' The index is -1 while the combo is cleared or refilled, and then the handler does
        ' nothing.
        If cbCom.SelectedIndex >= 0 Then
            chkOcultar.Checked = False  ' inicializar el check de ocultación
            txtCom.Text = cbCom.SelectedItem.indice            ' codigo  del tipo FK_TipoCom
            txtnbEquipo.Text = ""
            txtidEquipo.Text = ""
            ' Candidates of the previous competition are dropped before the headers are rebuilt.
            If dgvMnto.RowCount > 0 Then
                dgvMnto.Rows.Clear()
            End If

            GroupBoxJUG.Enabled = True

            '**********************************************************
            ' ver si la competición es regional o nacional
            '**********************************************************
            Select Case cbCom.SelectedItem.indice2(0)
                ' indice2(0) gives the competition kind. 1 (regional) offers chkTodos to load
                ' every team's players, and 2 (national) hides it, since candidates are then
                ' filtered by the team row's Pais.
                Case 1      ' REGIONAL

                    ' SI es de equipos, preguntar si se quieren los jugadores de todos los equipos
                    chkTodos.Visible = True

                Case 2      ' NACIONAL

                    ' SI es de SELECCIONES

                    chkTodos.Visible = False

            End Select

            ' INICIALIZAR EL DATAGRID de Jugadores
            Call Cargar_Jugadores_Seleccion_Datagrid_Cabeceras(dgvMnto, True)

            ' INICIALIZAR EL DATAGRID de Jugadores DE LA COMPETICIÒN
            Call Cargar_Jugadores_Seleccion_Datagrid_Cabeceras(dgvMntoCOM, False)

            '****************************************************
            ' CARGAR LOS EQUIPOS DE LA TEMPORADA ACTIVA
            '*****************************************************
            Dim sWhere As String

            ' The returned clause is appended after " AND " to the team query, so only the teams
            ' it allows for this competition reach dgvEqu.
            sWhere = Sacar_Where_Equipos_Temporadas(cbCom.SelectedItem.indice)

            Call Cargar_Equipos_DataGrid(dgvEqu, CodigoDeporte, -1, " AND " & sWhere)

            ' PONER VISIBLES LA COLUMNA DE LA SIGLA O CODIGO
            For iCol As Int16 = 3 To dgvEqu.ColumnCount - 1
                ' Keeps the first three columns and Pais visible; Pais is read later as the
                ' country filter for national competitions.
                If dgvEqu.Columns(iCol).Name <> "Pais" Then dgvEqu.Columns(iCol).Visible = False
            Next


            '*******************************
            ' CARGAR LOS JUGADORES DE LA COMPETICION
            '*******************************
            Call Cargar_Jugadores_Seleccion_Datagrid_Competicion(cbCom.SelectedItem.indice, dgvMntoCOM, 0, "", "Eliminar")


            ' Column 4 shows the team; the candidate grid always hides it, while the competition
            ' grid shows it only for national competitions.
            dgvMnto.Columns(4).Visible = False  ' Ocultar los equipos

            ' Siesregional
            Select Case cbCom.SelectedItem.indice2(0)
                Case 1      ' REGIONAL
                    ' no ver la columna Equipo
                    dgvMntoCOM.Columns(4).Visible = False   ' Ocultar los equipos

                Case 2      ' NACIONAL
                    ' ver la columna Equipo
                    dgvMntoCOM.Columns(4).Visible = True

            End Select

            '********************************************************************************************

            ' PONER EL CURSOR EN EL NOMBRE DEL EQUIPO
            txtnbEquipo.Focus()

            ' CAMBIAR LA CANTIDAD DE JUGADORES
            Call Actualizar_Totales()

            ' según proceda
            Select Case iProcedencia
                Case 1      ' si viene de mantenimiento de inscripciones

                Case 2      ' desde la generación de jugadores

                Case 3      ' desde Listados

            End Select

        End If

    End Sub

    Private Sub dgvEqu_CellClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvEqu.CellClick

        ' Header clicks arrive with RowIndex -1 and are ignored.
        If e.RowIndex < 0 Then
            Exit Sub
        Else
            Call Click_En_Equipo(e.RowIndex)


        End If
    End Sub

    Private Sub dgvEqu_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvEqu.CellContentClick

        Exit Sub


    End Sub

    ''' <summary>
    ''' Stores the clicked row in iRowEquipo, which Mostrar_Datos_Equipo_Jugadores reads for the
    ''' team's name, id and country. It then hides the team list, clears chkTodos and reloads the
    ''' candidates for that one team.
    ''' </summary>
    Public Sub Click_En_Equipo(ByVal iRow As Int16)


        ' Fila en la que se ha hecho click en Equipo
        iRowEquipo = iRow

        ' DEJAR INVISIBLE EL dgv al pulsar en la fila
        dgvEqu.Visible = False

        ' poner el cheque de todos a false
        chkTodos.Checked = False

        'LLAMAR AL CARGAR DE LOS JUGADORES DEL EQUIPO
        Call Mostrar_Datos_Equipo_Jugadores()

    End Sub

    ''' <summary>
    ''' Rebuilds dgvMnto for either every team in dgvEqu (chkTodos ticked) or the team at
    ''' iRowEquipo, with a filter that depends on the competition kind. It then removes rows whose
    ''' column 10 id is already in dgvMntoCOM, so a player cannot be offered twice.
    ''' </summary>
    Public Sub Mostrar_Datos_Equipo_Jugadores()

        Dim sWhereEqu As String
        Dim sWhereEquLis As String
        Dim bTodos As Boolean

        ' bTodos is always True, so "Case bTodos" below means chkTodos is ticked.
        bTodos = True

        sWhereEqu = ""
        sWhereEquLis = ""

        Me.Cursor = Cursors.AppStarting

        Select Case chkTodos.Checked
            Case bTodos

                txtnbEquipo.Text = ""
                ' In all-teams mode txtidEquipo becomes "0", and Mostrar_Ocultar_Jugadores
                ' compares rows against that value.
                txtidEquipo.Text = "0"
                ' The seed keeps the IN list non-empty when dgvEqu has no rows; with teams 12 and
                ' 15 loaded the list becomes "9999,12,15".
                sWhereEquLis = "9999"

                For RowEqu As Int16 = 0 To dgvEqu.RowCount - 1
                    If sWhereEquLis <> "" Then sWhereEquLis = sWhereEquLis & ","
                    ' Each id goes through Valor_Numerico_Sql, so only its parsed number reaches
                    ' the SQL text.
                    sWhereEquLis = sWhereEquLis & Valor_Numerico_Sql(Trim(dgvEqu.Item("idEquipo", RowEqu).Value))
                Next
            Case Else

                ' poner el nombre del equipo
                txtnbEquipo.Text = dgvEqu.Rows(iRowEquipo).Cells("nbEquipo").Value
                txtidEquipo.Text = dgvEqu.Rows(iRowEquipo).Cells("idEquipo").Value

        End Select


        '************************************************
        ' hay que saber si la comp. es regional o nacional
        '************************************************
        Select Case cbCom.SelectedItem.indice2(0)
            Case 1      ' regional , la identificación del equipo

                Select Case chkTodos.Checked
                    Case bTodos

                        sWhereEqu = " AND JUG.idEquipo IN (" & sWhereEquLis & ")"
                    Case Else
                        sWhereEqu = " AND JUG.idEquipo = " & Valor_Numerico_Sql(Trim(txtidEquipo.Text))
                End Select


                ' Sports 10 and 211 also limit candidates to the demarcation held in the combo
                ' item's second indice2 value.
                Select Case CodigoDeporte
                    Case 10, 211   ' para baloncesto

                        ' METER EL WHERE PARA QUE SÓLO CARGUE LAS DEMARCACIONES DE LA LIGA y baloncesto
                        sWhereEqu = sWhereEqu & " AND idDemarcacion = " & Valor_Numerico_Sql(Trim(cbCom.SelectedItem.indice2(1)))

                End Select
            Case 2      ' nacional, por seleccion
                ' National competitions filter on the team row's Pais. The value is placed inside
                ' a double-quoted literal rather than a parameter, which is why it is escaped by
                ' Texto_Literal_Sql.
                sWhereEqu = " AND JUG.Pais = """ & Texto_Literal_Sql(Trim(dgvEqu.Rows(iRowEquipo).Cells("Pais").Value)) & """"
        End Select


        ' CARGAR LOS JUGADORES

        Call Cargar_Jugadores_Seleccion_Datagrid(dgvMnto, CodigoDeporte, txtidEquipo.Text, txtnbEquipo.Text, sWhereEqu, "Añadir")

        ' Column 0 is the dorsal; it is hidden among candidates and edited in dgvMntoCOM, where
        ' the save reads it.
        dgvMnto.Columns(0).Visible = False   ' QUITAR el n.º de dorsal

        ' BORRAR DE dgvMntoORI los jugadores ya CARGADOS EN dvgMntoDEST 
        Call Borrar_Filas_Iguales_dos_Datagrid(dgvMntoCOM, dgvMnto, 10)

        ' CAMBIAR LA CANTIDAD DE JUGADORES
        Call Actualizar_Totales()

        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Returns the trimmed text re-printed as a Long, or an empty string when it does not parse: "
    ''' 42 " gives "42", "12a" gives "".
    ''' </summary>
    Private Function Valor_Numerico_Sql(ByVal sValor As String) As String
        Dim lValor As Long
        If Long.TryParse(Trim(sValor), lValor) Then Return lValor.ToString
        Return ""
    End Function

    ''' <summary>
    ''' Doubles every backslash, double quote and single quote so the text can sit inside a quoted
    ''' SQL literal, e.g. O"Neil becomes O""Neil; Nothing gives an empty string.
    ''' </summary>
    Private Function Texto_Literal_Sql(ByVal sValor As String) As String
        If sValor Is Nothing Then Return ""
        Return sValor.Replace("\", "\\").Replace("""", """""").Replace("'", "''")
    End Function

    Public Sub Actualizar_Totales()
        ' RowCount includes rows hidden by Mostrar_Ocultar_Jugadores, so hiding rows does not
        ' change either total.
        txtTotal.Text = Trim(dgvMnto.RowCount)
        txtTotalCOM.Text = Trim(dgvMntoCOM.RowCount)
    End Sub

    Private Sub txtBuscar_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBuscar.TextChanged

        ' buscar en el dgv de los JUGADORES
        Call Buscar_en_Datagrid(dgvMnto, txtBuscar.Text, dgvMnto.Columns(2).Name)

    End Sub
    Private Sub txtBuscarCOM_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBuscarCOM.TextChanged

        ' buscar en el dgv de los JUGADORES
        Call Buscar_en_Datagrid(dgvMntoCOM, txtBuscarCOM.Text, dgvMntoCOM.Columns(2).Name)

    End Sub

    Private Sub txtnbEquipo_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtnbEquipo.KeyPress

        ' Reopens the team list when the box already has text or a printable key is typed; control
        ' keys and spaces on an empty box leave it hidden.
        If (Trim(txtnbEquipo.Text) <> "" OrElse (Not Char.IsControl(e.KeyChar) AndAlso Not Char.IsWhiteSpace(e.KeyChar))) AndAlso dgvEqu.Visible = False Then dgvEqu.Visible = True

    End Sub

    Private Sub txtnbEquipo_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtnbEquipo.TextChanged

        ' Clearing the name also clears the id that the single-team filter and
        ' Mostrar_Ocultar_Jugadores read.
        If Trim(txtnbEquipo.Text) = "" Then
            txtidEquipo.Text = ""
        Else
            ' buscar en el dgv de los equipos
            Call Buscar_en_Datagrid(dgvEqu, txtnbEquipo.Text, "nbEquipo")
        End If

    End Sub


    ''' <summary>
    ''' Saves dgvMntoCOM as the complete player list of the selected competition, after checking its
    ''' dorsals.
    ''' </summary>
    Private Sub btnActualizar_Click(sender As System.Object, e As System.EventArgs) Handles btnActualizar.Click
        '********************************************
        ' Verficar que la competición está seleccionada
        '********************************************
        If cbCom.SelectedIndex < 0 Then
            ' no ha seleccionado competici.Mostrar text

            SiNo = MsgBox("NO HAS ELEGIDO COMPETICIÓN" & Chr(13) & Chr(13) & _
                   "¿ DESEAS ACTUALIZAR SÓLO LOS JUGADORES ?", vbQuestion + vbYesNo + vbDefaultButton2)
            If SiNo = vbNo Then Exit Sub
        End If

        ' DEJAR VISIBLES TODOS LOS JUGADORES
        Call Mostrar_Ocultar_Jugadores(False)

        ' Refresh
        Me.Refresh()

        ' chequear los dorsales repetidos
        Call Chequear_Filas_Duplicadas(dgvMntoCOM, 0, False)

        ' These counters are read after Chequear_Filas_Duplicadas runs on column 0, the dorsal.
        ' Repeated dorsals only prompt for sport 11 and block the save for every other sport, and
        ' zero dorsals always just prompt; when no rows are counted both checks are skipped.
        If iDorsalesBuenos > 0 Then   ' si hay filas ....
            If iDorsalesDupli > 0 Then    ' si hay dorsales duplicados
                If CodigoDeporte = 11 Then
                    ' preguntar si desea continuar
                    SiNo = MsgBox("EXISTEN JUGADORES CON EL MISMO DORSAL. ¿ DESEAS CONTINUAR ?", vbQuestion + vbYesNo + vbDefaultButton2)
                    If SiNo = vbNo Then Exit Sub
                Else
                    ' sacar el mensaje y salir
                    MsgBox("EXISTEN JUGADORES CON EL MISMO DORSAL (en rojo). CORRIGE LOS DORSALES Y VUELVE A INTENTARLO", MsgBoxStyle.Exclamation, "")
                    Exit Sub
                End If
            End If

            If iDorsalesCeros > 0 Then    ' si hay dorsales Ceros
                ' preguntar si desea continuar con ceros
                SiNo = MsgBox("EXISTEN JUGADORES CON DORSAL CERO. ¿ DESEAS CONTINUAR ?", vbQuestion + vbYesNo + vbDefaultButton2)
                If SiNo = vbNo Then Exit Sub
            End If

        End If
        ' CAMBIAR EL CURSOR
        Me.Cursor = Cursors.WaitCursor

        '*******************************************************
        '  Poner en 99 (ESTADO BORRADO) TODOS LOS jugadores de la COMPETICION
        '*******************************************************
        Dim sql As String
        Dim tableTMP As DataTable

        ' First step of the save: every stored row of the competition gets idEstado 99. Rows
        ' rewritten below go back to 0, and whatever is still 99 at the end is deleted, so players
        ' removed from the grid disappear from the table.
        sql = "UPDATE JugadoresTemporadas"
        sql = sql & " SET idEstado = 99"
        sql = sql & " WHERE idCompe  = ?"

        Try
            Dim SqlCommand As New System.Data.Odbc.OdbcCommand(sql, odbcMysql)
            SqlCommand.Parameters.AddWithValue("idCompe", cbCom.SelectedItem.indice.ToString)
            SqlCommand.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("sql = " & Trim(sql) & _
            ", Err: " & ex.ToString)
            Exit Sub
        End Try

        '********************************************************************
        '   recorrer todas las filas para ver si existen ya los Jugadores de la Competición
        '********************************************************************
        For jugMntoRow As Int16 = 0 To dgvMntoCOM.RowCount - 1


            '   ver si existe el jugador con el equipo
            sql = "SELECT * FROM JugadoresTemporadas"
            ' Existence is checked by competition and player, not team, so a player moved to
            ' another team updates the same row instead of gaining a second one.
            sql = sql & " WHERE idCompe = ?"
            sql = sql & "   AND idJugador = ?"

            tableTMP = New DataTable

            Try
                Dim da As New OdbcDataAdapter(sql, odbcMysql)
                da.SelectCommand.Parameters.AddWithValue("idCompe", cbCom.SelectedItem.indice.ToString)
                da.SelectCommand.Parameters.AddWithValue("idJugador", Trim(dgvMntoCOM.Item(10, jugMntoRow).Value))
                da.Fill(tableTMP)
                da.Dispose()
            Catch ex As Exception
                MsgBox(", sqltmp = " & sql & ". Err: " & ex.ToString)
                ' Any failure inside the loop shows the SQL and returns, so the final DELETE does
                ' not run and rows not yet rewritten keep idEstado 99.
                Exit Sub
            End Try

            ' Values are added in the same order as the ? markers, because the ODBC provider binds
            ' parameters by position; their names play no part in the matching.
            Dim lstValores As New List(Of String)

            ' ver si existe ya en la BB.DD. habiendo jugador
            If tableTMP.Rows.Count > 0 Then
                '**************************************************
                ' UPDATE
                '***************************************************
                sql = "UPDATE JugadoresTemporadas SET "
                ' Grid columns written: 12 team, 10 player, 0 dorsal, 13 idEquipoPlantilla and 14
                ' idPuesto; the WHERE repeats competition and player.
                sql = sql & "idCompe=?"
                lstValores.Add(Trim(cbCom.SelectedItem.indice))
                sql = sql & ",idEquipo=?"
                lstValores.Add(Trim(dgvMntoCOM.Item(12, jugMntoRow).Value))
                sql += ",idJugador=?"
                lstValores.Add(Trim(dgvMntoCOM.Item(10, jugMntoRow).Value))
                ' idEstado is written as a literal 0, and that is what keeps the row out of the
                ' final delete.
                sql += ",idEstado=" + "0"
                sql = sql & ",Dorsal=?"
                lstValores.Add(Trim(dgvMntoCOM.Item(0, jugMntoRow).Value))
                sql = sql & ",idEquipoPlantilla=?"
                lstValores.Add(Trim(dgvMntoCOM.Item(13, jugMntoRow).Value))
                sql = sql & ",idPuesto=?"
                lstValores.Add(Trim(dgvMntoCOM.Item(14, jugMntoRow).Value))
                sql = sql & " WHERE idCompe = ?"
                lstValores.Add(cbCom.SelectedItem.indice.ToString)
                sql = sql & "   AND idJugador = ?"
                lstValores.Add(Trim(dgvMntoCOM.Item(10, jugMntoRow).Value))

            Else
                '**************************************************
                ' INSERT
                '***************************************************
                sql = "INSERT INTO  JugadoresTemporadas ("
                sql += "idCompe"
                sql += ",idEquipo"
                sql += ",idJugador"
                sql += ",idEstado"
                sql += ",Dorsal"
                sql += ",idEquipoPlantilla"
                sql += ",idPuesto"

                sql += ") VALUES ("
                sql += "?"
                lstValores.Add(Trim(cbCom.SelectedItem.indice))
                sql += ",?"
                lstValores.Add(Trim(dgvMntoCOM.Item(12, jugMntoRow).Value))
                sql += ",?"
                lstValores.Add(Trim(dgvMntoCOM.Item(10, jugMntoRow).Value))
                ' The insert also sets the state inline as 0, with no parameter for it, so
                ' lstValores holds six values against six markers.
                sql += "," + "0"    ' estado
                sql += ",?"
                lstValores.Add(Trim(dgvMntoCOM.Item(0, jugMntoRow).Value))
                sql += ",?"
                lstValores.Add(Trim(dgvMntoCOM.Item(13, jugMntoRow).Value))
                sql += ",?"
                lstValores.Add(Trim(dgvMntoCOM.Item(14, jugMntoRow).Value))
                sql += ")"

            End If

            tableTMP = Nothing


            Try
                Dim SqlCommand As New System.Data.Odbc.OdbcCommand(sql, odbcMysql)
                For Each sValor As String In lstValores
                    ' Every parameter is named "?" and added in list order.
                    SqlCommand.Parameters.AddWithValue("?", sValor)
                Next
                SqlCommand.ExecuteNonQuery()
            Catch ex As Exception
                MsgBox("sql = " & Trim(sql) & _
                ", Err: " & ex.ToString)
                Exit Sub
            End Try
        Next

        ' BORRAR los equipos dados de baja
        sql = "DELETE FROM JugadoresTemporadas"
        ' Last step: removes the competition's rows still at 99, i.e. players that were no longer
        ' in dgvMntoCOM.
        sql = sql & " WHERE idCompe  = ?"
        sql = sql & "   AND idEstado = 99"


        Try
            Dim SqlCommand As New System.Data.Odbc.OdbcCommand(sql, odbcMysql)
            SqlCommand.Parameters.AddWithValue("idCompe", cbCom.SelectedItem.indice.ToString)
            SqlCommand.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("sql = " & Trim(sql) & _
            ", Err: " & ex.ToString)
            Exit Sub
        End Try

        ' CAMBIAR EL CURSOR
        Me.Cursor = Cursors.Default
        ' Mostrar que existen jugadores
        MsgBox("JUGADORES ACTUALIZADOS", MsgBoxStyle.Information, "")

    End Sub

    Private Sub dgvMnto_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvMnto.CellContentClick

        If e.RowIndex < 0 Then Exit Sub

        ' Only the button column moves a player; clicks on other candidate cells do nothing.
        If TypeOf dgvMnto.Columns(e.ColumnIndex) Is DataGridViewButtonColumn Then

            ' subir los datos al grid de abajo
            Call Pasar_Jugador_de_Grid_a_Grid(dgvMnto, dgvMntoCOM, CType(e.RowIndex, Short), CType(e.ColumnIndex, Short), "Eliminar")

            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Moves row iRow of dgvMnto into dgvMntoCOM with the caption "Eliminar". It then scrolls
    ''' dgvMntoCOM to its last row and refreshes both totals.
    ''' </summary>
    Public Sub Pasar_Jugador_de_Grid_a_Grid(ByVal dgvOri As DataGridView, ByVal dgvDes As DataGridView, _
                                            ByVal iRow As Int16, ByVal iColBtn As Int16, ByVal sTextoBoton As String)

        Pasar_Datos_de_Grid_a_Grid(dgvMnto, dgvMntoCOM, iRow, iColBtn, "Eliminar")

        ' SITUAR EL SCROLL EN LA ÚLTIMA FILA
        dgvMntoCOM.FirstDisplayedScrollingRowIndex = dgvMntoCOM.Rows.Count - 1

        ' CAMBIAR LA CANTIDAD DE JUGADORES

        Call Actualizar_Totales()

    End Sub



    Private Sub dgvMntoCOM_CellClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvMntoCOM.CellClick

        Dim iColum As Int16
        Dim iRow As Int16

        iColum = CType(e.ColumnIndex, Int16)
        iRow = CType(e.RowIndex, Int16)

        If e.RowIndex < 0 Then
            Exit Sub
        Else
            ' The button column sends the player back to dgvMnto with the caption "Añadir", then
            ' re-sorts the candidates ascending on column 2.
            If TypeOf dgvMntoCOM.Columns(e.ColumnIndex) Is DataGridViewButtonColumn Then

                ' subir los datos al grid de arriba
                Call Pasar_Datos_de_Grid_a_Grid(dgvMntoCOM, dgvMnto, CType(e.RowIndex, Short), CType(e.ColumnIndex, Short), "Añadir")

                ' ordenar de nuevo por la columna jugadores
                dgvMnto.Sort(dgvMnto.Columns(2), System.ComponentModel.ListSortDirection.Ascending)

                ' CAMBIAR LA CANTIDAD DE JUGADORES
                Call Actualizar_Totales()

                Exit Sub
            End If

            Select Case iColum
                ' Clicks on columns 2, 3, 4, 12 or 13 open the team-change dialog modally. It
                ' exchanges data through shared variables: idJugador, idEquipoJug and idEquipoPla
                ' go in, and idEquipoJugNew, nbEquipoJugNew and idEquipoPlaNew come back.
                Case 2, 3, 4, 12, 13

                    idJugador = dgvMntoCOM.Item(10, iRow).Value
                    idEquipoJug = dgvMntoCOM.Item(12, iRow).Value
                    idEquipoPla = dgvMntoCOM.Item(13, iRow).Value
                    ' Set to -1 before the dialog, so a -1 afterwards means no team was chosen and
                    ' the row is left unchanged.
                    idEquipoJugNew = -1
                    nbEquipoJugNew = ""
                    iProcedenciaCAMBIO = 3         ' cambio de jugadores en camtro/ liga
                    frmJug_CAMBIO = New frmJugadores_CAMBIO
                    frmJug_CAMBIO.ShowDialog()
                    frmJug_CAMBIO = Nothing

                    If idEquipoJugNew <> -1 Then
                        ' Stores the new team name in column 3, its id in column 12 and the
                        ' plantilla team in column 13; the next save writes 12 and 13 as idEquipo
                        ' and idEquipoPlantilla.
                        dgvMntoCOM.Item(3, iRow).Value = Trim(nbEquipoJugNew)
                        dgvMntoCOM.Item(12, iRow).Value = Trim(idEquipoJugNew)
                        dgvMntoCOM.Item(13, iRow).Value = Trim(idEquipoPlaNew)

                    End If

            End Select
        End If


    End Sub

    Private Sub dgvMntoCOM_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvMntoCOM.CellContentClick

        Exit Sub


    End Sub

    ''' <summary>
    ''' Passes row -1 and button column 5 to Pasar_Datos_de_Grid_a_Grid to move rows back from
    ''' dgvMntoCOM to dgvMnto, then re-sorts and redraws the candidates.
    ''' </summary>
    Private Sub btnEliminarTodos_Click(sender As System.Object, e As System.EventArgs) Handles btnEliminarTodos.Click

        ' PASAR LOS DATOS AL GRID DE ABAJO
        Call Pasar_Datos_de_Grid_a_Grid(dgvMntoCOM, dgvMnto, -1, 5, "Añadir")


        ' ORDENAR 
        dgvMnto.Sort(dgvMnto.Columns(2), System.ComponentModel.ListSortDirection.Ascending)
        ' Redibujar 
        dgvMnto.Refresh()

        ' CAMBIAR LA CANTIDAD DE JUGADORES DE COMPETICIÓN
        Call Actualizar_Totales()

    End Sub

    ''' <summary>
    ''' Ticking hides the competition players of other teams, and unticking shows them again.
    ''' </summary>
    Private Sub chkOcultar_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkOcultar.CheckedChanged
        ' Llamar a ocultación con el parámetro TRUE
        Call Mostrar_Ocultar_Jugadores(chkOcultar.Checked)

    End Sub

    ''' <summary>
    ''' Rows whose team equals txtidEquipo are never touched; every other row is hidden when
    ''' bOcultar is True and shown when False. Regional competitions compare column 13 and national
    ''' ones column 12: with txtidEquipo "7" and bOcultar True, a "7" row keeps its visibility and a
    ''' "9" row is hidden.
    ''' </summary>
    Public Sub Mostrar_Ocultar_Jugadores(ByVal bOcultar As Boolean)

        For Row As Int16 = 0 To dgvMntoCOM.RowCount - 1
            Select Case cbCom.SelectedItem.indice2(0)
                Case 1  ' Regional
                    If Trim(dgvMntoCOM.Item(13, Row).Value) <> Trim(txtidEquipo.Text) Then
                        dgvMntoCOM.Rows(Row).Visible = Not (bOcultar)
                    End If
                Case 2  ' Nacional
                    If Trim(dgvMntoCOM.Item(12, Row).Value) <> Trim(txtidEquipo.Text) Then
                        dgvMntoCOM.Rows(Row).Visible = Not (bOcultar)
                    End If
            End Select
        Next

        ' Actualizar los totales
        Call Actualizar_Totales()

    End Sub

    ''' <summary>
    ''' Runs on every change of the box, including the reset to False in Click_En_Equipo when it was
    ''' ticked, and reloads the candidates in all-teams or single-team mode.
    ''' </summary>
    Private Sub chkTodos_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkTodos.CheckedChanged

        '*********************************************************************************************
        ' cargar los jugadores si el check está a true
        '*********************************************************************************************
        Call Mostrar_Datos_Equipo_Jugadores()

    End Sub

    Private Sub btnCambioDorsales_Click(sender As System.Object, e As System.EventArgs) Handles btnCambioDorsales.Click

        ' Only sports 9 and 109 open the dorsal dialog, modally; for other codes the button does
        ' nothing.
        Select Case CodigoDeporte
            Case 9, 109  ' futsal a 5

                '*************************************************************************
                ' lanzar el formualario de cambiar los dorsales automáticamente
                '*************************************************************************
                frmJug_DORSAL = New frmJugadores_DORSAL
                frmJug_DORSAL.ShowDialog()
                frmJug_DORSAL = Nothing


        End Select

    End Sub


End Class
