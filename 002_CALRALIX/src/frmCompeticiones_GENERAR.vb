' Lets the user choose a competition, build its team list and save that list, together with
' squads, player seasons and coaches, to MySQL tables over ODBC. Clicking a competition stores its
' row in the shared iRowItem, fills the division and country combos, loads the competition's saved
' teams into dgvEquCOM and leaves in dgvEqu only the candidates not already chosen; clicks and
' buttons then move teams between the two grids. Accept saves the data with a mark, upsert and
' sweep pattern: rows are set to idEstado 99, each kept row is updated or inserted with idEstado
' 0, and rows still at 99 are deleted. Every step after the click reads the competition through
' iRowItem, so a competition row must be clicked first. bErrorGenerar lets the accept handler stop
' when the squad or player step fails.
Imports System.Data.Odbc
Public Class frmCompeticiones_GENERAR
    ''' <summary>
    ''' Each generation step sets this to True on entry and clears it only after its final delete
    ''' succeeds. Any early Exit Sub therefore leaves it True, which btnAceptar_Click checks before
    ''' it goes on.
    ''' </summary>
    Private bErrorGenerar As Boolean
    ''' <summary>
    ''' Moves the form to the screen's top-left corner and prepares both team grids. It then fills
    ''' the country combo and ticks chkTodas, so by default player seasons are written for every
    ''' active competition each team plays in, not just the selected one.
    ''' </summary>
    Private Sub frmCompeticiones_GENERAR_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        Me.Top = 0 : Me.Left = 0

        bCheckEqu = False

        Load_Formulario()

        Cargar_Paises_Combo(cbPais)

        chkTodas.Checked = True

    End Sub
    Sub Load_Formulario()

        ' Places the competition grid directly under the toolstrip and sizes it to the form's
        ' height. The grid floats over the team group box, which stays hidden until a competition
        ' is clicked.
        dgvCompe.Top = ToolStripCOM.Top + ToolStripCOM.Height
        dgvCompe.Left = ToolStripCOM.Left + 10
        dgvCompe.Height = Me.Height - ToolStripCOM.Height - 10

        Sacar_Cabeceras_Equipos(dgvEqu)
        Sacar_Cabeceras_Equipos(dgvEquCOM)
    End Sub
    Private Sub txtBuscar_TextChanged(sender As Object, e As System.EventArgs) Handles txtBuscar.TextChanged

        ' Incremental search: the grid scrolls to the first row whose column 0 starts with the
        ' typed text, ignoring case. With an empty box, Len is 0, so Mid returns "" for every row,
        ' which equals the trimmed empty text, and the grid scrolls to row 0.
        Dim iLin As Integer = Len(txtBuscar.Text)

        For iFila As Integer = 0 To dgvEqu.Rows.Count - 1
            If UCase(Mid(dgvEqu.Item(0, iFila).Value.ToString, 1, iLin)) = UCase(Trim(txtBuscar.Text)) Then
                ' If scrolling to a matching row throws, the search goes on to the next matching
                ' row instead of stopping.
                Try
                    dgvEqu.FirstDisplayedScrollingRowIndex = iFila
                Catch
                    Continue For
                End Try
                Exit For
            End If
        Next
    End Sub
    Private Sub txtBuscarCOM_TextChanged(sender As Object, e As System.EventArgs) Handles txtBuscarCOM.TextChanged

        ' Same prefix search as txtBuscar_TextChanged, applied to the competition's chosen teams.
        Dim iLin As Integer = Len(txtBuscarCOM.Text)

        For iFila As Integer = 0 To dgvEquCOM.Rows.Count - 1
            If UCase(Mid(dgvEquCOM.Item(0, iFila).Value.ToString, 1, iLin)) = UCase(Trim(txtBuscarCOM.Text)) Then

                Try
                    dgvEquCOM.FirstDisplayedScrollingRowIndex = iFila
                Catch
                    Continue For
                End Try

                Exit For
            End If
        Next

    End Sub
    Sub Cambiar_de_Deporte()

        ' Reloads the competition list for the current CodigoDeporte and clears the selection, so
        ' no competition looks chosen until the user clicks one.
        Cargar_Competiciones_DataGrid(dgvCompe, CodigoDeporte, 0, "")
        dgvCompe.ClearSelection()

    End Sub
    Private Sub dgvCompe_CellClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvCompe.CellClick

        Dim iTypeDiv As Integer
        Dim sql As String = ""

        ' Clicks on the header row have RowIndex -1 and are ignored.
        If e.RowIndex >= 0 Then

            ' iRowItem is the shared pointer to the chosen competition. btnAceptar_Click, the
            ' generation methods and the combo handlers all read dgvCompe through it.
            iRowItem = dgvCompe.CurrentCell.RowIndex

            'Algunos Equipos
            txtIdCompe.Text = dgvCompe.Rows(iRowItem).Cells("idCompe").Value
            txtCompe.Text = dgvCompe.Rows(iRowItem).Cells("nbCompe").Value

            ' Swaps the competition list for the team editor. menuCbCompe_Click shows the list
            ' again.
            dgvCompe.Visible = False
            GroupBoxEQU.Visible = True

            ' Picks the concept type that fills the division combo. Team types 1 and 3 use 5. Type
            ' 2 uses 12, except for sports 9 and 109, which also use 5. For example, type 2 with
            ' CodigoDeporte 109 gives 5. Any other team type leaves iTypeDiv at 0.
            Select Case dgvCompe.Rows(iRowItem).Cells("idTipoEquipo").Value
                Case 1, 3
                    iTypeDiv = 5 'Categorias
                Case 2
                    'Capeonato de Mundo
                    iTypeDiv = 12 ' Tipo de Sede
                    Select Case CodigoDeporte
                        Case 9, 109
                            iTypeDiv = 5 ' Categorias
                        Case Else
                    End Select
            End Select

            Cargar_Conceptos_Deportes_Combo(cbDiv, iTypeDiv, "0," & Trim(CodigoDeporte), "idConcepto", "", "-1")
            ' Changing SelectedIndex raises cbDiv_SelectedIndexChanged, which reloads the
            ' candidate grid. Each preselection below therefore also refreshes dgvEqu. A Division
            ' of 999 leaves the combo empty; otherwise the first item whose indice equals the
            ' competition's Division is selected.
            cbDiv.SelectedIndex = -1
            If dgvCompe.Rows(iRowItem).Cells("Division").Value <> 999 Then
                For ind As Short = 0 To cbDiv.Items.Count - 1
                    If cbDiv.Items(ind).indice = dgvCompe.Rows(iRowItem).Cells("Division").Value Then
                        cbDiv.SelectedIndex = ind
                        Exit For
                    End If
                Next
            End If

            ' The country is preselected only for team type 1 outside sports 9 and 109, with "ZZZ"
            ' meaning none. For the other cases the combo keeps whatever it held before.
            Select Case dgvCompe.Rows(iRowItem).Cells("idTipoEquipo").Value
                Case 2

                Case 1

                    Select Case CodigoDeporte
                        Case 9, 109 ' Cogemos el de Seleccion

                        Case Else
                            cbPais.SelectedIndex = -1

                            If dgvCompe.Rows(iRowItem).Cells("Pais").Value <> "ZZZ" Then
                                For ind As Short = 0 To cbPais.Items.Count - 1
                                    If cbPais.Items(ind).indice = dgvCompe.Rows(iRowItem).Cells("Pais").Value Then
                                        cbPais.SelectedIndex = ind
                                        Exit For
                                    End If
                                Next
                            End If

                    End Select

            End Select

            ' Both filters start enabled. They are then locked for team type 2, and for team type
            ' 1 the division is locked when idTipoCompe is 1 or 6 or the upper-cased name contains
            ' EUROLIGA.
            cbPais.Enabled = True
            cbDiv.Enabled = True

            Select Case dgvCompe.Rows(iRowItem).Cells("idTipoEquipo").Value
                Case 2
                    cbPais.Enabled = False
                    cbDiv.Enabled = False
                Case 1
                    Select Case dgvCompe.Rows(iRowItem).Cells("idTipoCompe").Value
                        Case 1, 6
                            cbDiv.Enabled = False
                        Case Else
                            If InStr(UCase(Trim(CStr(dgvCompe.Rows(iRowItem).Cells("nbCompe").Value))), "EUROLIGA") > 0 Then
                                cbDiv.Enabled = False
                            End If
                    End Select

                    If dgvCompe.Rows(iRowItem).Cells("chkNacional").Value = 1 Then
                    End If
            End Select


            ' Sacar_Where_Equipos_Temporadas supplies the condition for this competition's saved
            ' teams, and AND joins it onto the loader's query. Borrar_Equipos must run after both
            ' grids are loaded, so that teams already chosen are removed from the candidates.
            sql = " AND " & Sacar_Where_Equipos_Temporadas(dgvCompe.Rows(iRowItem).Cells("idCompe").Value)

            Cargar_Equipos_DataGrid_Generar(dgvEquCOM, CodigoDeporte, dgvCompe.Rows(iRowItem).Cells("idTipoEquipo").Value, sql, True, "Eliminar")
            Borrar_Equipos()

            ' Refreshes the counters under both grids. Every method that moves or reloads rows
            ' repeats this.
            txtTotalEqu.Text = Trim(dgvEqu.RowCount)
            txtTotalEquCOM.Text = Trim(dgvEquCOM.RowCount)



            ' For idTipoEquipo 1 players are always generated and the option is hidden; for 2 the
            ' user chooses, defaulting to off; other types generate none and the option is hidden.
            Select Case dgvCompe.Rows(iRowItem).Cells("idTipoEquipo").Value
                Case 1
                    chkJug.Visible = False : chkJug.Checked = True
                Case 2
                    chkJug.Visible = True : chkJug.Checked = False
                Case Else
                    chkJug.Visible = False : chkJug.Checked = False
            End Select


        End If

    End Sub
    Private Sub dgvCompe_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvCompe.CellContentClick

    End Sub
    ''' <summary>
    ''' For each chosen team, removes from dgvEqu the first row with the same column 4 value, which
    ''' is the team id used as idEquipo in the SQL. Exit For stops right after RemoveAt, so the
    ''' shifted inner index is never reused; a second copy of the same id would stay. For example,
    ''' chosen ids {7, 9} against candidates {3, 7, 9, 12} leave {3, 12}.
    ''' </summary>
    Sub Borrar_Equipos()
        For iFila As Int16 = 0 To dgvEquCOM.RowCount - 1
            For iFilaEqu As Int32 = 0 To dgvEqu.RowCount - 1
                If dgvEquCOM.Item(4, iFila).Value = dgvEqu.Item(4, iFilaEqu).Value Then
                    dgvEqu.Rows.RemoveAt(iFilaEqu)
                    Exit For
                End If
            Next
        Next

    End Sub
    Private Sub dgvEqu_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvEqu.CellClick

        ' Only column 2, the button column whose text Pasar_Equipos_Grid_a_Grid sets, moves a
        ' team. The move also deletes that team's player seasons for the competition at once,
        ' before Accept.
        Dim iRow As Integer = e.RowIndex, iCol As Integer = e.ColumnIndex

        If iRow <> -1 Then
            If iCol = 2 Then 'Boton
                Pasar_Equipos_Grid_a_Grid(dgvEqu, dgvEquCOM, iRow, "Eliminar")
            End If
        End If

    End Sub
    Private Sub dgvEqu_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvEqu.CellContentClick

    End Sub
    Private Sub dgvEquCOM_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvEquCOM.CellClick

        ' Moves a chosen team back to the candidates. As in the other direction, its
        ' JugadoresTemporadas rows for the competition are deleted immediately.
        Dim iRow As Integer = e.RowIndex, iCol As Integer = e.ColumnIndex

        If iRow <> -1 Then
            If iCol = 2 Then 'Botón
                Pasar_Equipos_Grid_a_Grid(dgvEquCOM, dgvEqu, iRow, "Añadir")
            End If
        End If

    End Sub
    Private Sub dgvEquCOM_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvEquCOM.CellContentClick

    End Sub
    Private Sub btnAceptar_Click(sender As System.Object, e As System.EventArgs) Handles btnAceptar.Click

        ' For the listed sports the handler only shows a message and writes nothing.
        Select Case CodigoDeporte

            Case 12, 19, 21, 33, 42, 72, 112, 119, 121, 133, 136, 142, 172, 212, 219, 272

                MsgBox("EN ESTE DEPORTE NO HACE FALTA GENERAR LA COMPETICIÓN", vbInformation, "")
                Exit Sub

        End Select
        Dim Division As Integer
        Dim sql As String, dr As DataTable, DR1 As DataTable
        Dim i As Integer
        Dim iEqu As Integer


        ' The Division written to new team rows comes from the competition row, not from cbDiv,
        ' which only filters the candidate list.
        Division = dgvCompe.Rows(iRowItem).Cells("Division").Value

        ' Mark step: every saved team row of the competition is set to 99 before the list is
        ' checked. When dgvEquCOM is empty, the sweep below does not run and these rows stay at
        ' 99.
        sql = "UPDATE EquiposTemporadas"
        sql = sql & " SET idEstado = 99"
        sql = sql & " WHERE idCompe = " & Trim(dgvCompe.Rows(iRowItem).Cells("idCompe").Value)
        Try
            Dim Comando As New OdbcCommand(sql, odbcMysql)
            Comando.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("sql = " & Trim(sql) & ", Err: " & ex.ToString)
            Exit Sub
        End Try


        If dgvEquCOM.RowCount > 0 Then
            iEqu = 0
            For iFila As Int16 = 0 To dgvEquCOM.RowCount - 1
                iEqu = iEqu + 1
                txtTabla.Text = "Equipos  en MySQL  " & Trim(iEqu)
                Me.Refresh()
                ' Looks up the team's row in this competition to decide between UPDATE and INSERT.
                sql = "SELECT * FROM EquiposTemporadas"
                sql = sql & " WHERE idCompe = " & Trim(dgvCompe.Rows(iRowItem).Cells("idCompe").Value)
                sql = sql & "   AND idEquipo = " & Trim(dgvEquCOM.Item(4, iFila).Value)

                dr = New DataTable
                Try
                    Dim da As New OdbcDataAdapter(sql, odbcMysql) : da.Fill(dr) : da.Dispose()
                Catch ex As Exception
                    MsgBox(", sqltmp = " & sql & ". Err: " & ex.ToString)
                    Exit Sub
                End Try

                If dr.Rows.Count > 0 Then
                    sql = "UPDATE EquiposTemporadas SET "
                    sql = sql & "nbEquipoTem='" & FormatMysqlText(Trim(dgvEquCOM.Item(0, iFila).Value)) & "'"
                    sql = sql & ",idEstado=0"
                    ' i is still 0 at this point, so the first returned row is read. A stored
                    ' Division is overwritten only when it is 999 or 0. For example, a stored 3
                    ' stays 3, while a stored 0 becomes the competition's Division, say 5.
                    If dr.Rows(i).Item("Division") = 999 Or dr.Rows(i).Item("Division") = 0 Then
                        sql = sql & ",Division=" & Trim(Division)
                    End If
                    sql = sql & ",Temporada=" & Trim(CInt(dgvCompe.Rows(iRowItem).Cells("Temporada").Value))
                    sql = sql & " WHERE idCompe = " & Trim(dgvCompe.Rows(iRowItem).Cells("idCompe").Value)
                    sql = sql & "   AND idEquipo = " & Trim(dgvEquCOM.Item(4, iFila).Value)

                Else
                    sql = "INSERT INTO EquiposTemporadas ("
                    sql = sql & "idCompe"
                    sql = sql & ",idEquipo"
                    sql = sql & ",nbEquipoTem"
                    sql = sql & ",idEstado"
                    sql = sql & ",Division"
                    sql = sql & ",Temporada"
                    sql = sql & ") VALUES ("
                    sql = sql & Trim(dgvCompe.Rows(iRowItem).Cells("idCompe").Value)
                    sql = sql & "," & Trim(dgvEquCOM.Item(4, iFila).Value)
                    sql = sql & ",'" & FormatMysqlText((Trim(dgvEquCOM.Item(0, iFila).Value))) & "'"
                    sql = sql & ",0"
                    sql = sql & "," & Trim(Division)
                    sql = sql & "," & Trim(CInt(dgvCompe.Rows(iRowItem).Cells("Temporada").Value))
                    sql = sql & ")"
                End If
                dr = Nothing
                Try
                    Dim Comando As New OdbcCommand(sql, odbcMysql)
                    Comando.ExecuteNonQuery()
                Catch ex As Exception
                    MsgBox("sql = " & Trim(sql) & ", Err: " & ex.ToString)
                    Exit Sub
                End Try

            Next iFila
            ' Sweep step: rows still at 99 belong to teams no longer in dgvEquCOM and are deleted.
            sql = "DELETE FROM EquiposTemporadas"
            sql = sql & " WHERE idCompe = " & Trim(dgvCompe.Rows(iRowItem).Cells("idCompe").Value)
            sql = sql & "   AND idEstado = 99"
            Try
                Dim Comando As New OdbcCommand(sql, odbcMysql)
                Comando.ExecuteNonQuery()
            Catch ex As Exception
                MsgBox("sql = " & Trim(sql) & ", Err: " & ex.ToString)
                Exit Sub
            End Try
        End If

        ' Squads and player seasons are skipped for the listed sports, for competitions with
        ' opcAgencia 1, when chkJug is unchecked or when no teams are chosen. Squads are written
        ' first, and a failure in either step ends the handler before the coaches are saved.
        Select Case CodigoDeporte
            Case 9, 10, 11, 12, 19, 21, 33, 42, 72, 109, 111, 112, 119, 121, 133, 136, 142, 172, 211, 212, 219, 272
            Case Else

                If dgvCompe.Rows(iRowItem).Cells("opcAgencia").Value <> 1 Then
                    If chkJug.Checked Then
                        If dgvEquCOM.RowCount > 0 Then
                            Generar_Competicion_EquiposPlantillas()
                            If bErrorGenerar Then Exit Sub
                            Generar_Competicion_JugadoresTemporadas()
                            If bErrorGenerar Then Exit Sub
                        End If
                    End If
                End If


        End Select

        If dgvEquCOM.RowCount > 0 Then
            ' Coach rows are cleared outright rather than marked. The UPDATE branch below is then
            ' reached only when the same idEntrenador was already inserted for an earlier team in
            ' this loop. That row is then re-pointed to the later team: for example, coach 40
            ' found for teams 7 and then 9 ends up with team 9.
            sql = "DELETE FROM EntrenadoresTemporadas"
            sql = sql & " WHERE idCompe = " & Trim(dgvCompe.Rows(iRowItem).Cells("idCompe").Value)
            Try
                Dim Comando As New OdbcCommand(sql, odbcMysql)
                Comando.ExecuteNonQuery()
            Catch ex As Exception
                MsgBox("sql = " & Trim(sql) & ", Err: " & ex.ToString)
                Exit Sub
            End Try
            ' The counter is reused here to count the coaches written, for the progress label.
            iEqu = 0

            For iFila As Int16 = 0 To dgvEquCOM.RowCount - 1

                sql = " SELECT idEntrenador FROM Equipos"
                sql = sql & " WHERE idEquipo = " & Trim(dgvEquCOM.Item(4, iFila).Value)

                dr = New DataTable
                Try
                    Dim da As New OdbcDataAdapter(sql, odbcMysql) : da.Fill(dr) : da.Dispose()
                Catch ex As Exception
                    MsgBox(", sqltmp = " & sql & ". Err: " & ex.ToString)
                    Exit Sub
                End Try
                ' Each row returned for the team yields one coach season with idEstado 0 and empty
                ' FechaAlta and FechaBaja.
                For i = 0 To dr.Rows.Count - 1
                    iEqu = iEqu + 1
                    txtTabla.Text = "Entrenadores  en MySQL  " & Trim(iEqu)
                    Me.Refresh()
                    sql = "SELECT * FROM EntrenadoresTemporadas"
                    sql = sql & " WHERE idCompe = " & Trim(dgvCompe.Rows(iRowItem).Cells("idCompe").Value)
                    sql = sql & "   AND idEntrenador = " & Trim(dr.Rows(i).Item("idEntrenador"))

                    DR1 = New DataTable
                    Try
                        Dim da As New OdbcDataAdapter(sql, odbcMysql) : da.Fill(DR1) : da.Dispose()
                    Catch ex As Exception
                        MsgBox(", sqltmp = " & sql & ". Err: " & ex.ToString)
                        Exit Sub
                    End Try

                    If DR1.Rows.Count > 0 Then
                        sql = "UPDATE EntrenadoresTemporadas SET "
                        sql = sql & "idCompe=" & Trim(dgvCompe.Rows(iRowItem).Cells("idCompe").Value)
                        sql = sql & ",idEntrenador=" & Trim(dr.Rows(i).Item("idEntrenador"))
                        sql = sql & ",idEquipo=" & Trim(dgvEquCOM.Item(4, iFila).Value)
                        sql = sql & ",idEstado=0"
                        sql = sql & ",FechaAlta=''"
                        sql = sql & ",FechaBaja=''"
                        sql = sql & " WHERE idCompe = " & Trim(dgvCompe.Rows(iRowItem).Cells("idCompe").Value)
                        sql = sql & "   AND idEntrenador = " & Trim(dr.Rows(i).Item("idEntrenador"))

                    Else
                        sql = "INSERT INTO EntrenadoresTemporadas ("
                        sql = sql & "idCompe"
                        sql = sql & ",idEntrenador"
                        sql = sql & ",idEquipo"
                        sql = sql & ",idEstado"
                        sql = sql & ",FechaAlta"
                        sql = sql & ",FechaBaja"
                        sql = sql & ") VALUES ("
                        sql = sql & Trim(dgvCompe.Rows(iRowItem).Cells("idCompe").Value)
                        sql = sql & "," & Trim(dr.Rows(i).Item("idEntrenador"))
                        sql = sql & "," & Trim(dgvEquCOM.Item(4, iFila).Value)
                        sql = sql & ",0"
                        sql = sql & ",''"
                        sql = sql & ",''"
                        sql = sql & ")"
                    End If
                    DR1 = Nothing
                    Try
                        Dim Comando As New OdbcCommand(sql, odbcMysql)
                        Comando.ExecuteNonQuery()
                    Catch ex As Exception
                        MsgBox("sql = " & Trim(sql) & ", Err: " & ex.ToString)
                        Exit Sub
                    End Try

                Next i
                dr = Nothing
            Next iFila
        End If

        ' Reached only when no step above ended the handler early.
        MsgBox("COMPETICIÓN GENERADA", vbInformation, "")

    End Sub
    Sub Generar_Competicion_JugadoresTemporadas()

        Dim iCompe(99) As Integer
        Dim dr As System.Data.DataTable, DR1 As System.Data.DataTable
        Dim iJug As Integer
        ' Stamp written to usrCrea: sFechaHoy, then the hour and minute as two digits each, then
        ' user and machine joined by dashes. At 14:05 the middle part is "-1405-".
        Dim sUsr As String = sFechaHoy & "-" & String.Format("{0:00}", My.Computer.Clock.LocalTime.Hour) & String.Format("{0:00}", My.Computer.Clock.LocalTime.Minute) & "-" & Trim(Nid_Usuario) & "-" & Trim(Maquina)
        Dim iTotJug As Short = 0
        Dim sql As String = ""
        ' Stays True unless the final delete succeeds, which tells btnAceptar_Click to stop.
        bErrorGenerar = True

        For iFila As Int16 = 0 To dgvEquCOM.RowCount - 1
            ' Fills array_generar_compe from slot 1 with the competitions to write for this team.
            ' The loop below stops at the first slot holding 0.
            Call Buscar_Competiciones_Equipos(dgvEquCOM.Item(4, iFila).Value)
            Dim i As Integer
            For i = 1 To 99
                If array_generar_compe(i) = 0 Then
                    Exit For
                End If
                ' Marks this team's player rows in that competition and stamps them with this
                ' run's sUsr.
                sql = "UPDATE JugadoresTemporadas"
                sql = sql & " SET idEstado = 99"
                sql = sql & ", usrCrea = " & Chr(34) & sUsr & Chr(34)
                sql = sql & " WHERE idCompe = " & Trim(array_generar_compe(i))
                sql = sql & "   AND idEquipo = " & Trim(dgvEquCOM.Item(4, iFila).Value)


                Try
                    Dim Comando As New OdbcCommand(sql, odbcMysql)
                    Comando.ExecuteNonQuery()
                Catch ex As Exception
                    MsgBox("sql = " & Trim(sql) & ", Err: " & ex.ToString)
                    Exit Sub
                End Try

                ' Source players: team type 1 reads club players by idEquipo, and only
                ' idDemarcacion 1 for sports 9 and 109. Type 2 reads national-team players by
                ' idEquipoSeleccion.
                Select Case CInt(dgvCompe.Rows(iRowItem).Cells("idTipoEquipo").Value)

                    Case 1
                        sql = " SELECT * FROM Jugadores"
                        sql = sql & " WHERE idEquipo = " & Trim(dgvEquCOM.Item(4, iFila).Value)

                        Select Case CodigoDeporte
                            Case 9, 109
                                sql = sql & " AND idDemarcacion = " & 1
                        End Select

                    Case 2
                        sql = " SELECT * FROM Jugadores"
                        sql = sql & " WHERE idEquipoSeleccion = " & Trim(dgvEquCOM.Item(4, iFila).Value)

                End Select

                ' The progress count restarts for each competition. {0:00000} pads the id, so 123
                ' is shown as 00123.
                iTotJug = 0
                dr = New DataTable
                Try
                    Dim da As New OdbcDataAdapter(sql, odbcMysql) : da.Fill(dr) : da.Dispose()
                Catch ex As Exception
                    MsgBox(", sqltmp = " & sql & ". Err: " & ex.ToString)
                    Exit Sub
                End Try

                For iJug = 0 To dr.Rows.Count - 1
                    iTotJug = iTotJug + 1
                    txtTabla.Text = "JugadoresTemporadas. idCompe=" & String.Format("{0:00000}", array_generar_compe(i)) & "  " & Trim(dgvEquCOM.Item(0, iFila).Value) & "  " & Trim(CStr(iTotJug))

                    Me.Refresh()
                    sql = "SELECT * FROM JugadoresTemporadas"
                    sql = sql & " WHERE idCompe = " & Trim(array_generar_compe(i))
                    sql = sql & "   AND idEquipo = " & Trim(dgvEquCOM.Item(4, iFila).Value)
                    sql = sql & "   AND idJugador = " & Trim(dr.Rows(iJug).Item("idJugador"))

                    DR1 = New DataTable()
                    Try
                        Dim da As New OdbcDataAdapter(sql, odbcMysql) : da.Fill(DR1) : da.Dispose()
                    Catch ex As Exception
                        MsgBox(", sqltmp = " & sql & ". Err: " & ex.ToString)
                        Exit Sub
                    End Try

                    ' The key is (idCompe, idEquipo, idJugador). The shirt number comes from
                    ' Dorsal for type 1 and from DorsalSeleccion for type 2, both here and in the
                    ' INSERT.
                    If DR1.Rows.Count > 0 Then
                        sql = "UPDATE  JugadoresTemporadas SET "
                        sql = sql & "idEquipoPlantilla=" & Trim(CStr(dr.Rows(iJug).Item("idEquipoPlantilla")))
                        Select Case CInt(dgvCompe.Rows(iRowItem).Cells("idTipoEquipo").Value)
                            Case 1
                                sql = sql & ",Dorsal=" & Trim(CStr(dr.Rows(iJug).Item("Dorsal")))
                            Case 2
                                sql = sql & ",Dorsal=" & Trim(CStr(dr.Rows(iJug).Item("DorsalSeleccion")))
                        End Select

                        sql = sql & ",idEstado=0"
                        sql = sql & ",FechaAlta=''"
                        sql = sql & ",FechaBaja=''"
                        sql = sql & ",usrCrea='" & Trim(sUsr) & "'"
                        sql = sql & " WHERE idCompe = " & Trim(array_generar_compe(i))
                        sql = sql & "   AND idEquipo = " & Trim(dgvEquCOM.Item(4, iFila).Value)
                        sql = sql & "   AND idJugador = " & Trim(dr.Rows(iJug).Item("idJugador"))

                    Else
                        sql = "INSERT INTO JugadoresTemporadas ("
                        sql = sql & "idCompe"
                        sql = sql & ",idEquipo"
                        sql = sql & ",idJugador"
                        sql = sql & ",idEquipoPlantilla"
                        sql = sql & ",Dorsal"
                        sql = sql & ",idEstado"
                        sql = sql & ",FechaAlta"
                        sql = sql & ",FechaBaja"
                        sql = sql & ",usrCrea"
                        sql = sql & ") VALUES ("
                        sql = sql & Trim(array_generar_compe(i))
                        sql = sql & "," & Trim(dgvEquCOM.Item(4, iFila).Value)
                        sql = sql & "," & Trim(dr.Rows(iJug).Item("idJugador"))
                        sql = sql & "," & Trim(CStr(dr.Rows(iJug).Item("idEquipoPlantilla")))
                        Select Case CInt(dgvCompe.Rows(iRowItem).Cells("idTipoEquipo").Value)
                            Case 1
                                sql = sql & "," & Trim(CStr(dr.Rows(iJug).Item("Dorsal")))
                            Case 2
                                sql = sql & "," & Trim(CStr(dr.Rows(iJug).Item("DorsalSeleccion")))
                        End Select

                        sql = sql & ",0"
                        sql = sql & ",''"
                        sql = sql & ",''"
                        sql = sql & ",'" & sUsr & "'"
                        sql = sql & ")"
                    End If
                    DR1 = Nothing
                    Try
                        Dim Comando As New OdbcCommand(sql, odbcMysql)
                        Comando.ExecuteNonQuery()
                    Catch ex As Exception
                        MsgBox("sql = " & Trim(sql) & ", Err: " & ex.ToString)
                        Exit Sub
                    End Try
                Next iJug
                dr = Nothing
            Next
        Next iFila

        ' The sweep covers only the selected competition. Rows marked 99 in other competitions
        ' reached through chkTodas are not deleted here.
        sql = "DELETE FROM JugadoresTemporadas"
        sql = sql & " WHERE idCompe = " & Trim(dgvCompe.Rows(iRowItem).Cells("idCompe").Value)
        sql = sql & "   AND idEstado = 99"
        Try
            Dim Comando As New OdbcCommand(sql, odbcMysql)
            Comando.ExecuteNonQuery()
            bErrorGenerar = False
        Catch ex As Exception
            MsgBox("sql = " & Trim(sql) & ", Err: " & ex.ToString)
        End Try

    End Sub
    ''' <summary>
    ''' Clears slots 0 to 99 and fills from slot 1; slot 0 is never used, and 0 ends the list. If
    ''' the query fails, all slots stay 0 and the caller writes nothing for that team.
    ''' </summary>
    Sub Buscar_Competiciones_Equipos(ByVal iEqu As Integer)

        Dim i As Short
        For i = 0 To 99
            array_generar_compe(i) = 0
        Next i
        Dim sql As String

        ' National-team competitions and an unticked chkTodas both limit the list to the selected
        ' competition.
        Select Case CInt(dgvCompe.Rows(iRowItem).Cells("idTipoEquipo").Value)
            Case 2
                array_generar_compe(1) = dgvCompe.Rows(iRowItem).Cells("idCompe").Value
                Exit Sub
        End Select

        If chkTodas.Checked = False Then
            array_generar_compe(1) = dgvCompe.Rows(iRowItem).Cells("idCompe").Value
            Exit Sub
        End If


        ' The condition on COM.idEstado drops rows without a matching competition, so only active
        ' competitions the team plays are listed. For example, a team in competitions 120 (active)
        ' and 95 (not active) gives slot 1 = 120, slot 2 = 0.
        sql = "SELECT TEM.idCompe"
        sql = sql & " FROM EquiposTemporadas TEM"
        sql = sql & " LEFT OUTER JOIN Competiciones COM ON COM.idCompe = TEM.idCompe"
        sql = sql & "  WHERE TEM.idEquipo =" & Trim(iEqu)
        sql = sql & "    AND COM.idEstado = 0"

        Dim iInd As Short = 0
        Dim dr As System.Data.DataTable = New DataTable
        Try
            Dim da As New OdbcDataAdapter(sql, odbcMysql) : da.Fill(dr) : da.Dispose()
        Catch ex As Exception
            MsgBox(", sqltmp = " & sql & ". Err: " & ex.ToString)
            Exit Sub
        End Try

        For iFila As Integer = 0 To dr.Rows.Count - 1
            iInd = iInd + 1
            array_generar_compe(iInd) = dr.Rows(iFila).Item("idCompe")
        Next iFila
        dr = Nothing

    End Sub

    ''' <summary>
    ''' Squad rows are keyed by season, not by competition. This must run after btnAceptar_Click has
    ''' saved and swept EquiposTemporadas, because the subquery reads this competition's teams from
    ''' that table.
    ''' </summary>
    Sub Generar_Competicion_EquiposPlantillas()

        Dim sql As String, iJug As Integer
        Dim dr As System.Data.DataTable, DR1 As System.Data.DataTable
        bErrorGenerar = True
        'Ponerlos de baja
        sql = "UPDATE EquiposPlantillas"
        ' Marks the season's squad rows, except those of teams that play only other competitions
        ' of the season; rows of teams not in dgvEquCOM are then removed by the final delete.
        sql = sql & " SET idEstado = 99"
        sql = sql & " WHERE idTemporada = " & Trim(dgvCompe.Rows(iRowItem).Cells("idTemporada").Value)
        Dim sOtras As String = "   AND idEquipo NOT IN (SELECT TEM.idEquipo FROM EquiposTemporadas TEM INNER JOIN Competiciones COM ON COM.idCompe = TEM.idCompe"
        sOtras = sOtras & " WHERE COM.idTemporada = ? AND TEM.idCompe <> ? AND TEM.idEquipo NOT IN (SELECT idEquipo FROM EquiposTemporadas WHERE idCompe = ?))"
        sql = sql & sOtras

        ' OdbcCommand binds the ? markers by position, not by name. The values must be added in
        ' the order season, competition, competition.
        Try
            Dim Comando As New OdbcCommand(sql, odbcMysql)
            Comando.Parameters.AddWithValue("@idTemporada", dgvCompe.Rows(iRowItem).Cells("idTemporada").Value)
            Comando.Parameters.AddWithValue("@idCompe", dgvCompe.Rows(iRowItem).Cells("idCompe").Value)
            Comando.Parameters.AddWithValue("@idCompe2", dgvCompe.Rows(iRowItem).Cells("idCompe").Value)
            Comando.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("sql = " & Trim(sql) & ", Err: " & ex.ToString)
            Exit Sub
        End Try

        ' Counts squad rows across all teams for the progress label and is not reset per team.
        Dim iJugTot As Short = 0

        For iFila As Int16 = 0 To dgvEquCOM.RowCount - 1

            Select Case CInt(dgvCompe.Rows(iRowItem).Cells("idTipoEquipo").Value)

                Case 1
                    sql = " SELECT * FROM Jugadores"
                    sql = sql & " WHERE idEquipo = " & Trim(dgvEquCOM.Item(4, iFila).Value)

                    Select Case CodigoDeporte
                        Case 9, 109
                            sql = sql & " AND idDemarcacion = " & 1
                    End Select

                Case 2
                    sql = " SELECT * FROM Jugadores"
                    sql = sql & " WHERE idEquipoSeleccion = " & Trim(dgvEquCOM.Item(4, iFila).Value)

            End Select

            dr = New DataTable
            Try
                Dim da As New OdbcDataAdapter(sql, odbcMysql) : da.Fill(dr) : da.Dispose()
            Catch ex As Exception
                MsgBox(", sqltmp = " & sql & ". Err: " & ex.ToString)
                Exit Sub
            End Try
            For iJug = 0 To dr.Rows.Count - 1
                iJugTot = iJugTot + 1
                txtTabla.Text = "EquiposPlantillas. " & Trim(dgvEquCOM.Item(0, iFila).Value) & "  " & Trim(CStr(iJugTot))
                Me.Refresh()
                sql = "SELECT * FROM EquiposPlantillas"
                sql = sql & " WHERE idTemporada = " & Trim(dgvCompe.Rows(iRowItem).Cells("idTemporada").Value)
                sql = sql & "   AND idEquipo = " & Trim(dgvEquCOM.Item(4, iFila).Value)
                sql = sql & "   AND idJugador = " & Trim(dr.Rows(iJug).Item("idJugador"))

                DR1 = New DataTable
                Try
                    Dim da As New OdbcDataAdapter(sql, odbcMysql) : da.Fill(DR1) : da.Dispose()
                Catch ex As Exception
                    MsgBox(", sqltmp = " & sql & ". Err: " & ex.ToString)
                    Exit Sub
                End Try

                ' The key is (idTemporada, idEquipo, idJugador). An existing row gets the current
                ' plantilla, shirt number and idEstado 0.
                If DR1.Rows.Count > 0 Then
                    sql = "UPDATE  EquiposPlantillas SET "
                    sql = sql & "idEquipoPlantilla=" & Trim(dr.Rows(iJug).Item("idEquipoPlantilla"))
                    Select Case CInt(dgvCompe.Rows(iRowItem).Cells("idTipoEquipo").Value)
                        Case 1
                            sql = sql & ",Dorsal=" & Trim(CStr(dr.Rows(iJug).Item("Dorsal")))
                        Case 2
                            sql = sql & ",Dorsal=" & Trim(CStr(dr.Rows(iJug).Item("DorsalSeleccion")))
                    End Select

                    sql = sql & ",idEstado=0"

                    sql = sql & " WHERE idTemporada = " & Trim(dgvCompe.Rows(iRowItem).Cells("idTemporada").Value)
                    sql = sql & "   AND idEquipo = " & Trim(dgvEquCOM.Item(4, iFila).Value)
                    sql = sql & "   AND idJugador = " & Trim(dr.Rows(iJug).Item("idJugador"))

                Else
                    sql = "INSERT INTO EquiposPlantillas ("
                    sql = sql & "idTemporada"
                    sql = sql & ",idEquipo"
                    sql = sql & ",idJugador"
                    sql = sql & ",idEquipoPlantilla"
                    sql = sql & ",Dorsal"
                    sql = sql & ",idEstado"
                    sql = sql & ") VALUES ("
                    sql = sql & Trim(dgvCompe.Rows(iRowItem).Cells("idTemporada").Value)
                    sql = sql & "," & Trim(dgvEquCOM.Item(4, iFila).Value)
                    sql = sql & "," & Trim(dr.Rows(iJug).Item("idJugador"))
                    sql = sql & "," & Trim(dr.Rows(iJug).Item("idEquipoPlantilla"))
                    Select Case CInt(dgvCompe.Rows(iRowItem).Cells("idTipoEquipo").Value)
                        Case 1
                            sql = sql & "," & Trim(CStr(dr.Rows(iJug).Item("Dorsal")))
                        Case 2
                            sql = sql & "," & Trim(CStr(dr.Rows(iJug).Item("DorsalSeleccion")))
                    End Select

                    sql = sql & ",0"

                    sql = sql & ")"
                End If
                DR1 = Nothing
                Try
                    Dim Comando As New OdbcCommand(sql, odbcMysql)
                    Comando.ExecuteNonQuery()
                Catch ex As Exception
                    MsgBox("sql = " & Trim(sql) & ", Err: " & ex.ToString)
                    Exit Sub
                End Try
            Next iJug
            dr = Nothing
        Next iFila

        ' Repeats the same team filter and parameter order as the mark step. Squad rows of teams
        ' that play only other competitions of the season are therefore never deleted.
        sql = "DELETE FROM EquiposPlantillas"
        sql = sql & " WHERE idTemporada = " & Trim(dgvCompe.Rows(iRowItem).Cells("idTemporada").Value)
        sql = sql & "   AND idEstado = 99"
        sql = sql & sOtras
        Try
            Dim Comando As New OdbcCommand(sql, odbcMysql)
            Comando.Parameters.AddWithValue("@idTemporada", dgvCompe.Rows(iRowItem).Cells("idTemporada").Value)
            Comando.Parameters.AddWithValue("@idCompe", dgvCompe.Rows(iRowItem).Cells("idCompe").Value)
            Comando.Parameters.AddWithValue("@idCompe2", dgvCompe.Rows(iRowItem).Cells("idCompe").Value)
            Comando.ExecuteNonQuery()
            bErrorGenerar = False
        Catch ex As Exception
            MsgBox("sql = " & Trim(sql) & ", Err: " & ex.ToString)
        End Try

    End Sub
    ''' <summary>
    ''' Moves one row, or all rows when iRow is -1, from dgvOri to dgvDes and sets the destination's
    ''' column 2 to sTextoBoton. Only the single-row move deletes player seasons.
    ''' </summary>
    Sub Pasar_Equipos_Grid_a_Grid(ByVal dgvOri As DataGridView, ByVal dgvDes As DataGridView, ByVal iRow As Int16, sTextoBoton As String)
        'iRow = -1, todos

        Dim bTerminar As Boolean = False, bTirar As Boolean
        Dim IdEquipo As Integer, idCompe As Integer

        Select Case iRow

            Case -1

                ' Each row is copied into the row just added at the end of dgvDes.
                For Fila As Int16 = 0 To dgvOri.RowCount - 1

                    ' The bulk path does not call EliminarPlantillaEquipo, so moving all teams at
                    ' once leaves JugadoresTemporadas untouched.
                    dgvDes.Rows.Add()
                    For Col As Int16 = 0 To dgvOri.ColumnCount - 1
                        dgvDes.Item(Col, dgvDes.RowCount - 1).Value = dgvOri.Item(Col, Fila).Value
                    Next
                    dgvDes.Item(2, dgvDes.RowCount - 1).Value = sTextoBoton
                Next

                ' Each pass removes row 0 and then leaves the For. A pass that finds no rows ends
                ' the loop. With 3 rows, three passes empty the grid and the fourth stops it.
                While Not bTerminar

                    bTirar = False

                    For Fila As Int16 = 0 To dgvOri.RowCount - 1
                        dgvOri.Rows.RemoveAt(Fila)
                        bTirar = True
                        Exit For
                    Next
                    If bTirar = False Then bTerminar = True

                End While

            Case Else

                ' The row is copied, and its column 4 team id captured, before RemoveAt, because
                ' removing first would shift iRow onto another row.
                dgvDes.Rows.Add()
                For Col As Int16 = 0 To dgvOri.ColumnCount - 1

                    dgvDes.Item(Col, dgvDes.RowCount - 1).Value = dgvOri.Item(Col, iRow).Value

                    If Col = 4 Then
                        IdEquipo = dgvOri.Item(Col, iRow).Value
                    End If

                Next

                ' txtIdCompe is filled by dgvCompe_CellClick. Before any competition is clicked it
                ' is empty, and CInt of an empty string throws.
                idCompe = CInt(txtIdCompe.Text)
                Call EliminarPlantillaEquipo(idCompe, IdEquipo)

                dgvOri.Rows.RemoveAt(iRow)
                dgvDes.Item(2, dgvDes.RowCount - 1).Value = sTextoBoton
        End Select

        txtTotalEqu.Text = Trim(dgvEqu.RowCount)
        txtTotalEquCOM.Text = Trim(dgvEquCOM.RowCount)

    End Sub

    Private Sub menuCbCompe_Click(sender As System.Object, e As System.EventArgs) Handles menuCbCompe.Click

        ' Toggles the competition list over the team editor, so the user can pick another
        ' competition.
        If dgvCompe.Visible = True Then
            dgvCompe.Visible = False
        Else
            dgvCompe.Visible = True
        End If

    End Sub
    Private Sub btnAñadirTodos_Click(sender As System.Object, e As System.EventArgs) Handles btnAñadirTodos.Click
        ' Bulk add keeps existing player seasons, unlike a single-row move.
        Call Pasar_Equipos_Grid_a_Grid(dgvEqu, dgvEquCOM, -1, "Eliminar")
    End Sub
    Private Sub btnEliminarTodos_Click(sender As System.Object, e As System.EventArgs) Handles btnEliminarTodos.Click
        Call Pasar_Equipos_Grid_a_Grid(dgvEquCOM, dgvEqu, -1, "Añadir")
    End Sub

    Private Sub cbDiv_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cbDiv.SelectedIndexChanged
        ' Reloads the candidates with the current filters, then removes those already chosen.
        ' Setting SelectedIndex in dgvCompe_CellClick also runs this handler.
        Call Sacar_Equipos_Deporte()
        Borrar_Equipos()

        txtTotalEqu.Text = Trim(dgvEqu.RowCount)
        txtTotalEquCOM.Text = Trim(dgvEquCOM.RowCount)
    End Sub
    Private Sub cbPais_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cbPais.SelectedIndexChanged
        ' Same refresh as the division handler, triggered by the country filter.
        Call Sacar_Equipos_Deporte()
        Borrar_Equipos()

        txtTotalEqu.Text = Trim(dgvEqu.RowCount)
        txtTotalEquCOM.Text = Trim(dgvEquCOM.RowCount)
    End Sub

    Sub Sacar_Equipos_Deporte()

        Dim sql As String = ""

        ' Builds extra conditions from the combos. For example, division indice 3 with no country
        ' gives " AND Division = 3". With neither selected the string stays empty and no extra
        ' condition is added.
        If cbDiv.SelectedIndex >= 0 Then
            sql = sql & " AND Division = " & Trim(cbDiv.SelectedItem.indice)
        End If

        If cbPais.SelectedIndex >= 0 Then
            sql = sql & " AND EQU.Pais = " & "'" & Trim(cbPais.SelectedItem.indice) & "'"
        End If

        ' Reads the team type from the competition at iRowItem, so a competition must already have
        ' been clicked.
        Cargar_Equipos_DataGrid_Generar(dgvEqu, CodigoDeporte, dgvCompe.Rows(iRowItem).Cells("idTipoEquipo").Value, sql, False, "Añadir")

    End Sub

    Private Sub GroupBoxEQU_Enter(sender As Object, e As System.EventArgs) Handles GroupBoxEQU.Enter

    End Sub


    ''' <summary>
    ''' Deletes the team's player seasons for one competition right away. A failure is only shown in
    ''' a message box, so the grid move that called it still completes.
    ''' </summary>
    Sub EliminarPlantillaEquipo(idCompe As Integer, idEquipo As Integer)

        Dim sql As String = "DELETE FROM JugadoresTemporadas"
        sql = sql & " WHERE idCompe = " & Trim(idCompe)
        sql = sql & " AND idequipo = " & Trim(idEquipo)

        Try
            Dim Comando As New OdbcCommand(sql, odbcMysql)
            Comando.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("sql = " & Trim(sql) & ", Err: " & ex.ToString)
        End Try

    End Sub


End Class
