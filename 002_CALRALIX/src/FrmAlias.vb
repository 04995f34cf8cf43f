''' <summary>
''' Maintains per-client alias names for items such as competitions, teams, stadiums, players, TV
''' channels and calendar places, stored in the Alias table and keyed by item type, alias id and
''' item id. Choosing an item type reloads the client list. Choosing a client splits its alias id
''' and name lists into T_ALIAS_ID and T_ALIAS and rebuilds both grids with one shared layout:
''' column 0 is the id, 1 to 3 are names, then the alias names, then their ids. The search button
''' validates the filters, rebuilds the grids and fills dgvAlias with one row per item plus that
''' client's existing aliases. Clicking a row copies it into the single-row grid dgvMnto for
''' editing, and the accept button writes each changed alias back and copies the edited row into the
''' listing.
''' </summary>
Public Class frmAlias

    ''' <summary>
    ''' Alias names of the selected client, split from its comma-separated list; entry k titles
    ''' column 4 + k in both grids and pairs with T_ALIAS_ID(k) by position.
    ''' </summary>
    Private T_ALIAS() As String
    ''' <summary>
    ''' Alias ids in the same order as T_ALIAS; they filter and match the Alias queries and are
    ''' written to the trailing id columns 4 + n + k, where n is the number of aliases.
    ''' </summary>
    Private T_ALIAS_ID() As String

    ''' <summary>
    ''' Order matters here: the item type is selected before the sport list is filled, because a
    ''' sport selection runs cb_idDeporte_SelectedIndexChanged, which reads
    ''' cb_idTipoItem.SelectedItem.
    ''' </summary>
    Private Sub frmAlias_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Top = frmMenu.Top
        Me.Left = frmMenu.Left

        cb_idTipoItem.Items.Clear()
        Call Cargar_Conceptos_Combo(True, cb_idTipoItem, 60, "nbConcepto", "", " -1")
        ' Setting the index raises cb_idTipoItem_SelectedIndexChanged, which loads the clients
        ' and, through the client handler, sets the alias arrays and builds the grid headers.
        cb_idTipoItem.SelectedIndex = 1
        Call Cargar_Conceptos_Combo(True, cb_idDeporte, 4, "nbConcepto", "", "-1")
        ' Picks the sport whose indice equals CodigoDeporte; if none matches, the selection stays
        ' as the loader left it.
        For i As Short = 0 To cb_idDeporte.Items.Count - 1
            If cb_idDeporte.Items.Item(i).indice = CodigoDeporte Then
                cb_idDeporte.SelectedIndex = i
                Exit For
            End If
        Next
        ' These two reloads run after the sport selection, so they replace whatever the sport
        ' handler put in the country and division lists.
        Call Cargar_Paises_Combo(cb_Pais)
        Call Cargar_Conceptos_Deportes_Combo(cb_Division, 5, "0,1", "idConcepto", "", "-1")
    End Sub

    Private Sub cb_idCliente_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cb_idCliente.SelectedIndexChanged
        ' indice2 holds the comma-separated alias names and indice the matching ids, split in
        ' step; a client with ids "3,7" gets alias columns 4 and 5 and id columns 6 and 7.
        T_ALIAS = Split(cb_idCliente.SelectedItem.indice2, ",")
        T_ALIAS_ID = Split(cb_idCliente.SelectedItem.indice, ",")
        ' Headers depend on how many aliases the client has, so both grids are rebuilt from
        ' scratch on every client change.
        Call Sacar_Alias_Cabeceras()
    End Sub

    ''' <summary>
    ''' Validates the filters each item type needs, then rebuilds the grids and fills dgvAlias with
    ''' the reader that matches the type.
    ''' </summary>
    Private Sub btnBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscar.Click

        If cb_idTipoItem.SelectedIndex < 0 Then
            MsgBox("DEBE DE ELEGIR UN TIPO DE ALIAS", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "")
            Exit Sub
        End If

        If cb_idCliente.SelectedIndex < 0 Then
            MsgBox("DEBE DE ELEGIR UN CLIENTE", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "")
            Exit Sub
        End If

        ' Only type 16 can be searched without a sport; its query has no sport filter.
        If cb_idTipoItem.SelectedItem.indice <> 16 Then
            If cb_idDeporte.SelectedIndex < 0 Then
                MsgBox("DEBE DE ELEGIR UN DEPORTE", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "")
                Exit Sub
            End If
        End If
        Select Case cb_idTipoItem.SelectedItem.indice
            ' Types 3, 6 and 7 need sport 11, 10 or 111 and a selection in cb_Pais, which for
            ' these types lists competitions and supplies the competition id to the queries.
            Case 3, 6, 7
                Select Case cb_idDeporte.SelectedItem.indice
                    ' The empty branch accepts these three sports; any other sport falls to Case
                    ' Else and stops the search.
                    Case 11, 10, 111

                    Case Else
                        MsgBox("DEBE DE ELEGIR FÓRMULA 1, MOTOS o RALLYS", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "")
                        Exit Sub
                End Select
                If cb_Pais.SelectedIndex < 0 Then
                    MsgBox("DEBE DE ELEGIR UNA COMPETICIÓN", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "")
                    Exit Sub
                End If

            ' Types 8 and 15 need the same sports but accept a selection in either cb_Pais or
            ' cb_idCompe; for type 15 the calendar reader takes cb_idCompe first and cb_Pais
            ' otherwise.
            Case 8, 15
                Select Case cb_idDeporte.SelectedItem.indice
                    Case 11, 10, 111
                        If cb_Pais.SelectedIndex < 0 And cb_idCompe.SelectedIndex < 0 Then
                            MsgBox("DEBE DE ELEGIR UNA COMPETICIÓN", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "")
                            Exit Sub
                        End If
                    Case Else
                        MsgBox("DEBE DE ELEGIR FÓRMULA 1, MOTOS o RALLYS", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "")
                        Exit Sub
                End Select

        End Select

        ' Rebuilding removes every column and so the previous result rows, before new rows are
        ' added.
        Call Sacar_Alias_Cabeceras()
        Select Case cb_idTipoItem.SelectedItem.indice
            Case 1, 2, 4, 7, 6, 8, 9, 16
                Call Sacar_Alias_Drasara()

            ' Types 3 and 15 read places from Calendario. All other listed types read Drasara
            ' tables.
            Case 3, 15
                Call Sacar_Alias_Calendario()

            ' Any other type leaves the rebuilt grid with no rows.
            Case Else

        End Select
        ' Nothing is preselected, so dgvMnto is only filled when the user clicks a row.
        dgvAlias.ClearSelection()

    End Sub

    ''' <summary>
    ''' Builds one SELECT per item type, each returning the same five columns Nombre1, Nombre2,
    ''' Nombre3, Codigo1 and Codigo2, so a single loop can fill dgvAlias for every type. For each
    ''' result row it then runs a second query to read that client's existing aliases for the item.
    ''' </summary>
    Sub Sacar_Alias_Drasara()
        Dim dt As DataTable
        Dim dtAlias As DataTable
        Dim i As Integer
        Dim j As Integer
        Dim sql, sqlAlias As String
        sql = ""
        ' Case Else exits before any query, so types not listed here add no rows.
        Select Case cb_idTipoItem.SelectedItem.indice
            Case 1 'Código de tipo de ALIAS PRE-DETERMINADO (FORMULA 1, MOTOS, RALLYS)
                sql = "SELECT nbCompe as Nombre1"
                sql = sql & ", '' as Nombre2"
                sql = sql & ", '' as Nombre3"
                sql = sql & ", idCompe  as Codigo1"
                sql = sql & ", 0        as Codigo2"
                sql = sql & " FROM Competiciones TABLA"
                sql = sql & " WHERE TABLA.idDeporte = " & Trim(cb_idDeporte.SelectedItem.indice)
                sql = sql & " AND TABLA.idEstado = 0"
            Case 9   'Código de tipo de ALIAS OPTA - Competiciones Únicas
                sql = "SELECT nbCompe as Nombre1"
                sql = sql & ", '' as Nombre2"
                sql = sql & ", '' as Nombre3"
                sql = sql & ", idCompeUnico  as Codigo1"
                sql = sql & ", 0        as Codigo2"
                sql = sql & " FROM CompeticionesUID TABLA"
                sql = sql & " WHERE TABLA.idDeporte = " & Trim(cb_idDeporte.SelectedItem.indice)

            Case 2 'Código de tipo de ALIAS EQUIPOS
                ' With a competition chosen, teams come from that competition's season table;
                ' otherwise all teams of the sport are listed.
                If cb_idCompe.SelectedIndex >= 0 Then
                    sql = "SELECT nbEquipo as Nombre1"
                    sql = sql & ", '' as Nombre2"
                    sql = sql & ", '' as Nombre3"
                    sql = sql & ", EQU.idEquipo  as Codigo1"
                    sql = sql & ", 0             as Codigo2"
                    sql = sql & " FROM EquiposTemporadas TABLA"
                    sql = sql & " LEFT OUTER JOIN Equipos EQU ON EQU.idEquipo = TABLA.idEquipo"
                    sql = sql & " WHERE idCompe = " & Trim(cb_idCompe.SelectedItem.indice)
                Else
                    sql = "SELECT nbEquipo as Nombre1"
                    sql = sql & ", '' as Nombre2"
                    sql = sql & ", '' as Nombre3"
                    sql = sql & ", idEquipo  as Codigo1"
                    sql = sql & ", 0         as Codigo2"
                    sql = sql & " FROM Equipos TABLA"
                    sql = sql & " WHERE TABLA.idDeporte = " & Trim(cb_idDeporte.SelectedItem.indice)
                End If

            ' Same query as the type 2 branch without a competition.
            Case 3
                sql = "SELECT nbEquipo as Nombre1"
                sql = sql & ", '' as Nombre2"
                sql = sql & ", '' as Nombre3"
                sql = sql & ", idEquipo  as Codigo1"
                sql = sql & ", 0         as Codigo2"
                sql = sql & " FROM Equipos TABLA"
                sql = sql & " WHERE TABLA.idDeporte = " & Trim(cb_idDeporte.SelectedItem.indice)

            Case 4 'Código de tipo de ALIAS ESTADIOS
                sql = "SELECT nbEquipo as Nombre1"
                sql = sql & ", IFNULL(EST.nbEstadio,'') as Nombre2"
                sql = sql & ", IFNULL(EST.Localidad,'') as Nombre3"

                ' Codigo1 is the stadium id here, so type 4 aliases are stored against idEstadio
                ' and column 0 shows the stadium, while the team name only labels the row.
                sql = sql & ", TABLA.idEstadio as Codigo1"
                sql = sql & ", TABLA.idEquipo  as Codigo2"
                sql = sql & " FROM Equipos TABLA"
                sql = sql & " LEFT OUTER JOIN Estadios EST ON EST.idEstadio = TABLA.idEstadio"
                sql = sql & " WHERE TABLA.idDeporte = " & Trim(cb_idDeporte.SelectedItem.indice)

            Case 7 'Código de tipo de ALIAS JUGADORES
                sql = "SELECT nbJugador as Nombre1"
                sql = sql & ", '' as Nombre2"
                sql = sql & ", '' as Nombre3"
                sql = sql & ", JUG.idJugador  as Codigo1"
                sql = sql & ", 0              as Codigo2"
                sql = sql & " FROM JugadoresTemporadas TABLA"
                sql = sql & " LEFT OUTER JOIN Jugadores JUG ON JUG.idJugador = TABLA.idJugador"
                ' For type 7, cb_Pais has been loaded with competitions by the sport handler, so
                ' its indice is used as idCompe.
                sql = sql & " WHERE idCompe = " & Trim(cb_Pais.SelectedItem.indice)

            Case 6
                sql = "SELECT nbEquipo as Nombre1"
                sql = sql & ", '' as Nombre2"
                sql = sql & ", '' as Nombre3"
                sql = sql & ", EQU.idEquipo  as Codigo1"
                sql = sql & ", 0             as Codigo2"
                sql = sql & " FROM EquiposTemporadas TABLA"
                sql = sql & " LEFT OUTER JOIN Equipos EQU ON EQU.idEquipo = TABLA.idEquipo"
                ' Same competition source as type 7, listing the teams of that competition instead
                ' of players.
                sql = sql & " WHERE idCompe = " & Trim(cb_Pais.SelectedItem.indice)

            Case 8 'Código de tipo de ALIAS OPTA - Equipos Únicos
                sql = "SELECT nbEquipoOpta as Nombre1"
                sql = sql & ", '' as Nombre2"
                sql = sql & ", '' as Nombre3"
                sql = sql & ", idEquipoOpta  as Codigo1"
                sql = sql & ", 0             as Codigo2"
                sql = sql & " FROM EquiposOpta TABLA"
                sql = sql & " WHERE TABLA.idDeporte = " & Trim(cb_idDeporte.SelectedItem.indice)


            ' No WHERE clause, so every channel is listed regardless of sport; the optional
            ' filters below are never appended for this type.
            Case 16 'Código de tipo de ALIAS TELEVISIONES
                sql = "SELECT nbTV as Nombre1"
                sql = sql & ", '' as Nombre2"
                sql = sql & ", '' as Nombre3"
                sql = sql & ", idTV  as Codigo1"
                sql = sql & ", 0             as Codigo2"
                sql = sql & " FROM Televisiones TABLA"

            Case Else
                Exit Sub

        End Select
        ' sqlAlias collects optional AND clauses; each relies on the type query above already
        ' ending in a WHERE.
        sqlAlias = ""
        If Not cb_idTipoItem.SelectedItem.indice = 8 Then
            ' The item type's indice2 chooses the team-kind filter: 1 or 2 restrict idTipoEquipo,
            ' and any other value adds nothing.
            Select Case cb_idTipoItem.SelectedItem.indice2
                Case 1
                    sqlAlias = sqlAlias & "   AND idTipoEquipo = 1"
                Case 2
                    sqlAlias = sqlAlias & "   AND idTipoEquipo = 2"
            End Select
            If Not cb_Pais.SelectedIndex = -1 Then
                ' Pais is compared as quoted text, unlike the numeric ids used elsewhere.
                sqlAlias = sqlAlias & "   AND TABLA.Pais = '" & Trim(cb_Pais.SelectedItem.indice) & "'"
            End If
            If Not cb_Division.SelectedIndex = -1 Then
                sqlAlias = sqlAlias & "   AND Division = " & Trim(cb_Division.SelectedItem.indice)
            End If
        End If
        ' Types 6, 7, 8 and 16 never take the extra filters. Type 2 skips them when a competition is
        ' picked, since the competition already restricts the teams.
        Select Case cb_idTipoItem.SelectedItem.indice
            Case 7, 6, 8, 16
            Case Else
                If cb_idTipoItem.SelectedItem.indice = 2 Then
                    If cb_idCompe.SelectedIndex < 0 Then
                        sql = sql & sqlAlias
                    End If
                Else
                    sql = sql & sqlAlias

                End If

        End Select
        ' Nombre1 is the select-list alias shared by every type query, so one ORDER BY serves them
        ' all.
        sql = sql & " ORDER BY Nombre1"

        dt = New DataTable
        ' On a failed query the SQL text and error are shown and no rows are added.
        Try
            Dim odaMysql As New Odbc.OdbcDataAdapter(sql, odbcMysql)
            odaMysql.Fill(dt)
            odaMysql.Dispose()
        Catch ex As Exception
            MsgBox(", sqltmp = " & sql & ". Err: " & ex.ToString)
            Exit Sub
        End Try
        ' Because AllowUserToAddRows is False there is no placeholder row, so Rows.Count - 1 is
        ' always the row just added.
        For i = 0 To dt.Rows.Count - 1
            dgvAlias.Rows.Add()

            dgvAlias.Item(1, dgvAlias.Rows.Count - 1).Value = Trim(dt.Rows(i)("Nombre1"))
            dgvAlias.Item(2, dgvAlias.Rows.Count - 1).Value = Trim(dt.Rows(i)("Nombre2"))
            dgvAlias.Item(3, dgvAlias.Rows.Count - 1).Value = Trim(dt.Rows(i)("Nombre3"))
            dgvAlias.Item(0, dgvAlias.Rows.Count - 1).Value = Trim(dt.Rows(i)("Codigo1"))
            ' Fills the id columns that follow the name columns: with n = 2 and ids 3 and 7,
            ' column 6 gets 3 and column 7 gets 7.
            For j = 0 To T_ALIAS_ID.Length - 1
                dgvAlias.Item(j + 4 + T_ALIAS_ID.Length, dgvAlias.Rows.Count - 1).Value = Trim(T_ALIAS_ID(j))
            Next
            ' One query per item fetches every alias this client has for it; the IN list is the
            ' client's raw comma-separated id list.
            sql = "SELECT * FROM Alias"
            sql = sql & " WHERE idTipoItem = " & Trim(cb_idTipoItem.SelectedItem.indice)
            sql = sql & "   AND idAlias IN (" & Trim(cb_idCliente.SelectedItem.indice) & ")"
            sql = sql & "   AND idItem = " & Trim(dt.Rows(i)("Codigo1"))

            dtAlias = New DataTable
            Try
                Dim odaMysql As New Odbc.OdbcDataAdapter(sql, odbcMysql)
                odaMysql.Fill(dtAlias)
                odaMysql.Dispose()
            Catch ex As Exception
                MsgBox(", sqltmp = " & sql & ". Err: " & ex.ToString)
                ' A failure here stops the whole fill, leaving the rows added so far in the grid.
                Exit Sub
            End Try
            ' Each returned alias is matched to its position k in T_ALIAS_ID and its name goes to
            ' column 4 + k; aliases with no record leave their cell empty.
            For j = 0 To dtAlias.Rows.Count - 1
                For k = 0 To T_ALIAS_ID.Length - 1
                    If Trim(T_ALIAS_ID(k)) = Trim(dtAlias.Rows(j)("idAlias")) Then
                        dgvAlias.Item(k + 4, dgvAlias.Rows.Count - 1).Value = Trim(dtAlias.Rows(j)("nbAlias"))
                    End If
                Next
            Next
            dtAlias = Nothing
        Next
        dt = Nothing
    End Sub

    ''' <summary>
    ''' Lists the places of one competition from Calendario and fills dgvAlias the same way as
    ''' Sacar_Alias_Drasara, with one Alias query per place.
    ''' </summary>
    Sub Sacar_Alias_Calendario()
        Dim dt As DataTable
        Dim i As Integer
        Dim dtAlias As DataTable
        Dim j As Integer
        Dim sql As String
        Dim sCodigo As String = "0"
        ' The competition list takes precedence over cb_Pais; the id is zero-padded to five
        ' digits, so a numeric 42 becomes 00042, which the numeric WHERE still reads as 42.
        If cb_idCompe.SelectedIndex > -1 Then
            sCodigo = String.Format("{0:00000}", cb_idCompe.SelectedItem.indice)
        Else
            ' If the cb_Pais id is negative, sCodigo keeps its default of 0.
            If cb_Pais.SelectedItem.indice > -1 Then
                sCodigo = String.Format("{0:00000}", cb_Pais.SelectedItem.indice)
            End If
        End If
        sql = "SELECT nbLoc as Nombre1"
        sql = sql & ", '' as Nombre2"
        sql = sql & ", '' as Nombre3"
        sql = sql & ", idLoc  as Codigo1"
        sql = sql & ", 0          as Codigo2"
        sql = sql & " FROM Calendario TABLA"
        sql = sql & " WHERE idCompe = " & sCodigo
        ' ORDER BY 1 sorts on the first select column, the place name.
        sql = sql & " ORDER BY 1"

        dt = New DataTable
        Try
            Dim odaMysql As New Odbc.OdbcDataAdapter(sql, odbcMysql)
            odaMysql.Fill(dt)
            odaMysql.Dispose()
        Catch ex As Exception
            MsgBox(", sqltmp = " & sql & ". Err: " & ex.ToString)
            Exit Sub
        End Try
        ' From here the fill mirrors Sacar_Alias_Drasara: names in columns 1 to 3, Codigo1 in
        ' column 0, ids after the alias columns, and existing aliases matched by position.
        For i = 0 To dt.Rows.Count - 1
            dgvAlias.Rows.Add()

            dgvAlias.Item(1, dgvAlias.Rows.Count - 1).Value = Trim(dt.Rows(i)("Nombre1"))
            dgvAlias.Item(2, dgvAlias.Rows.Count - 1).Value = Trim(dt.Rows(i)("Nombre2"))
            dgvAlias.Item(3, dgvAlias.Rows.Count - 1).Value = Trim(dt.Rows(i)("Nombre3"))
            dgvAlias.Item(0, dgvAlias.Rows.Count - 1).Value = Trim(dt.Rows(i)("Codigo1"))
            For j = 0 To T_ALIAS_ID.Length - 1
                dgvAlias.Item(j + 4 + T_ALIAS_ID.Length, dgvAlias.Rows.Count - 1).Value = Trim(T_ALIAS_ID(j))
            Next
            sql = "SELECT * FROM Alias"
            sql = sql & " WHERE idTipoItem = " & Trim(cb_idTipoItem.SelectedItem.indice)
            sql = sql & "   AND idAlias IN (" & Trim(cb_idCliente.SelectedItem.indice) & ")"
            sql = sql & "   AND idItem = " & Trim(dt.Rows(i)("Codigo1"))

            dtAlias = New DataTable
            Try
                Dim odaMysql As New Odbc.OdbcDataAdapter(sql, odbcMysql)
                odaMysql.Fill(dtAlias)
                odaMysql.Dispose()
            Catch ex As Exception
                MsgBox(", sqltmp = " & sql & ". Err: " & ex.ToString)
                Exit Sub
            End Try
            For j = 0 To dtAlias.Rows.Count - 1
                For k = 0 To T_ALIAS_ID.Length - 1
                    If Trim(T_ALIAS_ID(k)) = Trim(dtAlias.Rows(j)("idAlias")) Then
                        dgvAlias.Item(k + 4, dgvAlias.Rows.Count - 1).Value = Trim(dtAlias.Rows(j)("nbAlias"))
                    End If
                Next
            Next
            dtAlias = Nothing
        Next
        dt = Nothing
    End Sub

    ''' <summary>
    ''' Rebuilds a grid's full column layout: column 0 holds the item id, 1 to 3 the item names, 4
    ''' to 4 + n - 1 the client's n alias names and the next n columns their ids.
    ''' </summary>
    Public Sub Sacar_Alias_Cabeceras_Varios_Ids(ByVal dataGrid As System.Windows.Forms.DataGridView, ByVal bReadOnly As Boolean)
        Const NUM_MAX_COL As Short = 50
        Dim i, j As Short
        Dim fila As Short

        ' Columns are removed by the names c0, c1 and so on given below, so this relies on the
        ' grid's columns having been created by this method; the For bound is fixed at the
        ' starting count even as columns disappear.
        If dataGrid.ColumnCount > 0 Then
            For i = 0 To dataGrid.ColumnCount - 1
                dataGrid.Columns.Remove("c" & Trim(i))
            Next
        End If

        dataGrid.RowHeadersVisible = False
        dataGrid.AllowUserToAddRows = False
        dataGrid.AllowUserToDeleteRows = False
        dataGrid.AllowUserToOrderColumns = False
        dataGrid.ReadOnly = bReadOnly
        '
        '________________________________________________________________________________
        '
        ' DEFINIR Y DIMENSIONAR CABECERAS
        '________________________________________________________________________________
        '
        For i = 0 To (NUM_MAX_COL) + 1
            ' Adds NUM_MAX_COL + 2 = 52 columns named c0 to c51; a client's aliases fit only while
            ' 4 + 2n is at most 52, that is up to 24 aliases.
            dataGrid.Columns.Add("c" & Trim(i), "")
            dataGrid.Columns.Item(i).Width = 200
        Next
        '
        '________________________________________________________________________________
        '
        ' Cargar Cabeceras de DataGrid
        '________________________________________________________________________________
        Select Case cb_idTipoItem.SelectedItem.indice
            ' Header texts per type; a type without a case here, such as 15, keeps columns 1 to 3
            ' visible with empty headers.
            Case 1, 9
                dataGrid.Columns(1).HeaderText = "Competición"
                dataGrid.Columns(2).HeaderText = ""
                dataGrid.Columns(3).HeaderText = ""
                dataGrid.Columns(2).Visible = False
                dataGrid.Columns(3).Visible = False

            Case 2, 8
                dataGrid.Columns(1).HeaderText = "Equipo"
                dataGrid.Columns(2).HeaderText = ""
                dataGrid.Columns(3).HeaderText = ""
                dataGrid.Columns(2).Visible = False
                dataGrid.Columns(3).Visible = False

            Case 3
                dataGrid.Columns(1).HeaderText = "G.Premio"
                dataGrid.Columns(2).HeaderText = ""
                dataGrid.Columns(3).HeaderText = ""
                dataGrid.Columns(2).Visible = False
                dataGrid.Columns(3).Visible = False

            ' Only type 4 shows all three name columns: team, stadium and city.
            Case 4
                dataGrid.Columns(1).HeaderText = "Equipo"
                dataGrid.Columns(2).HeaderText = "Estadio"
                dataGrid.Columns(3).HeaderText = "Ciudad"

            Case 7 'Código de tipo de ALIAS JUGADORES
                dataGrid.Columns(1).HeaderText = "Jugador"
                dataGrid.Columns(2).HeaderText = ""
                dataGrid.Columns(3).HeaderText = ""
                dataGrid.Columns(2).Visible = False
                dataGrid.Columns(3).Visible = False

            Case 6
                dataGrid.Columns(1).HeaderText = "Equipo"
                dataGrid.Columns(2).HeaderText = ""
                dataGrid.Columns(3).HeaderText = ""
                dataGrid.Columns(2).Visible = False
                dataGrid.Columns(3).Visible = False

            Case 16 'Código de tipo de ALIAS TelevisionES
                dataGrid.Columns(1).HeaderText = "TV"
                dataGrid.Columns(2).HeaderText = ""
                dataGrid.Columns(3).HeaderText = ""
                dataGrid.Columns(2).Visible = False
                dataGrid.Columns(3).Visible = False

        End Select
        ' Freezes the id and name columns so they stay in view while scrolling through the alias
        ' columns, and gives them the header background to set them apart.
        For j = 0 To 3
            dataGrid.Columns(j).Frozen = True
            dataGrid.Columns(j).DefaultCellStyle.BackColor = dataGrid.ColumnHeadersDefaultCellStyle.BackColor
        Next
        dataGrid.Columns(0).HeaderText = "ID"
        dataGrid.Columns(0).Width = 100
        dataGrid.Columns(0).DefaultCellStyle.BackColor = Color.SkyBlue
        ' Every column starts read-only; only the alias name columns are reopened below according
        ' to bReadOnly.
        For j = 0 To dataGrid.ColumnCount - 1
            dataGrid.Columns(j).ReadOnly = True
        Next

        ' fila walks the alias name columns from 4; the matching id column is always n positions
        ' to the right.
        fila = 4
        For j = 0 To T_ALIAS.Length - 1
            dataGrid.Columns(fila).HeaderText = T_ALIAS(j)
            dataGrid.Columns(fila + T_ALIAS.Length).HeaderText = "id" & T_ALIAS(j)
            dataGrid.Columns(fila).ReadOnly = bReadOnly

            fila += 1
        Next
    End Sub

    ''' <summary>
    ''' Gives dgvAlias and dgvMnto the same layout so a row can be copied between them column by
    ''' column; only dgvMnto gets editable alias columns, plus one empty row that serves as the edit
    ''' buffer.
    ''' </summary>
    Sub Sacar_Alias_Cabeceras()
        Call Sacar_Alias_Cabeceras_Varios_Ids(dgvAlias, True)
        Call Sacar_Alias_Cabeceras_Varios_Ids(dgvMnto, False)
        dgvMnto.Rows.Add()
        dgvMnto.ClearSelection()
    End Sub


    ''' <summary>
    ''' Loads the clicked row into row 0 of dgvMnto and stores its index in iRowAlias, which
    ''' btnAceptar_Click uses to compare against the original values and to write the result back.
    ''' </summary>
    Private Sub dgvAlias_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvAlias.CellClick
        ' Header clicks report row -1 and are ignored.
        If e.RowIndex < 0 Then Exit Sub
        iRowAlias = dgvAlias.CurrentCell.RowIndex
        For j As Short = 0 To dgvAlias.ColumnCount - 1
            dgvMnto.Item(j, 0).Value = dgvAlias.Item(j, iRowAlias).Value
        Next
        dgvMnto.ClearSelection()

    End Sub

    Private Sub dgvAlias_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvAlias.CellContentClick

    End Sub

    ''' <summary>
    ''' Saves every alias cell of the edit row that differs from the listed row: an existing Alias
    ''' record is updated or, when the new text is empty, deleted, and a missing one is inserted.
    ''' </summary>
    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        Dim sql As String
        Dim dt As DataTable
        Dim j As Short

        ' An ID of 0 or empty means no row is loaded into the edit row, which is also the case
        ' after a save blanks it.
        Select Case dgvMnto.Item(0, 0).Value
            Case "0", ""
                MsgBox("´NO HA SELECCIONADO NINGÚN 'ID' PARA ACTUALIZAR EL ALIAS", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "")
                Exit Sub
            Case Else

        End Select
        For i As Short = 0 To T_ALIAS.Length - 1
            ' The comparison uses trimmed text, so an edit that only changes surrounding spaces is
            ' not saved, and unchanged aliases cause no query.
            If Not Trim(dgvAlias.Item(i + 4, iRowAlias).Value) = Trim(dgvMnto.Item(i + 4, 0).Value) Then
                ' Looks up a record for this type, alias id and item, which decides between UPDATE
                ' or DELETE and INSERT.
                sql = "SELECT * FROM Alias"
                sql = sql & " WHERE idTipoItem = ?"
                sql = sql & "   AND idAlias = ?"
                sql = sql & "   AND idItem = ?"
                dt = New DataTable
                Try
                    Dim odaMysql As New Odbc.OdbcDataAdapter(sql, odbcMysql)
                    ' ODBC placeholders are positional, so parameters must be added in the order
                    ' of the ? marks; the names passed here are not used for matching.
                    odaMysql.SelectCommand.Parameters.AddWithValue("idTipoItem", Trim(cb_idTipoItem.SelectedItem.indice))
                    odaMysql.SelectCommand.Parameters.AddWithValue("idAlias", Trim(T_ALIAS_ID(i)))
                    odaMysql.SelectCommand.Parameters.AddWithValue("idItem", Trim(dgvMnto.Item(0, 0).Value))
                    odaMysql.Fill(dt)
                    odaMysql.Dispose()
                Catch ex As Exception
                    MsgBox(", sqltmp = " & sql & ". Err: " & ex.ToString)
                    ' Any failure leaves the loop: aliases already written stay saved, and neither
                    ' grid is updated.
                    Exit Sub
                End Try
                If (dt.Rows.Count > 0) Then
                    If Trim(dgvMnto.Item(i + 4, 0).Value) = "" Then
                        sql = "DELETE FROM Alias"
                        sql = sql & " WHERE idTipoItem = ?"
                        sql = sql & "   AND idAlias = ?"
                        sql = sql & "   AND idItem = ?"
                        Dim odcMysql As New Odbc.OdbcCommand(sql, odbcMysql)
                        odcMysql.Parameters.AddWithValue("idTipoItem", Trim(cb_idTipoItem.SelectedItem.indice))
                        odcMysql.Parameters.AddWithValue("idAlias", Trim(T_ALIAS_ID(i)))
                        odcMysql.Parameters.AddWithValue("idItem", Trim(dgvMnto.Item(0, 0).Value))
                        Try
                            odcMysql.ExecuteNonQuery()
                        Catch ex As Exception
                            MsgBox("sql = " & Trim(sql) & ", Err: " & ex.ToString)
                            Exit Sub
                        End Try
                    Else
                        sql = "UPDATE Alias SET "
                        sql = sql & "nbAlias=?"
                        sql = sql & " WHERE idTipoItem = ?"
                        sql = sql & "   AND idAlias = ?"
                        sql = sql & "   AND idItem = ?"
                        Dim odcMysql As New Odbc.OdbcCommand(sql, odbcMysql)
                        ' nbAlias is added first because its ? comes first in the UPDATE text.
                        odcMysql.Parameters.AddWithValue("nbAlias", Trim(dgvMnto.Item(i + 4, 0).Value))
                        odcMysql.Parameters.AddWithValue("idTipoItem", Trim(cb_idTipoItem.SelectedItem.indice))
                        odcMysql.Parameters.AddWithValue("idAlias", Trim(T_ALIAS_ID(i)))
                        odcMysql.Parameters.AddWithValue("idItem", Trim(dgvMnto.Item(0, 0).Value))

                        Try
                            Call odcMysql.ExecuteNonQuery()
                        Catch ex As Exception
                            MsgBox("sql = " & Trim(sql) & ", Err: " & ex.ToString)
                            Exit Sub
                        End Try
                    End If

                Else
                    ' With no record yet, the changed text is stored as a new alias for this type,
                    ' alias id and item.
                    sql = "INSERT INTO Alias ("
                    sql = sql & "idTipoItem"
                    sql = sql & ",idAlias"
                    sql = sql & ",idItem"
                    sql = sql & ",nbAlias"
                    sql = sql & ") VALUES ("
                    sql = sql & "?"
                    sql = sql & ",?"
                    sql = sql & ",?"
                    sql = sql & ",?"
                    sql = sql & ")"
                    Dim odcMysql As New Odbc.OdbcCommand(sql, odbcMysql)
                    odcMysql.Parameters.AddWithValue("idTipoItem", Trim(cb_idTipoItem.SelectedItem.indice))
                    odcMysql.Parameters.AddWithValue("idAlias", Trim(T_ALIAS_ID(i)))
                    odcMysql.Parameters.AddWithValue("idItem", Trim(dgvMnto.Item(0, 0).Value))
                    odcMysql.Parameters.AddWithValue("nbAlias", Trim(dgvMnto.Item(i + 4, 0).Value))
                    Try
                        Call odcMysql.ExecuteNonQuery()
                    Catch ex As Exception
                        MsgBox("sql = " & Trim(sql) & ", Err: " & ex.ToString)
                        Exit Sub
                    End Try
                End If
                dt = Nothing
            End If
        Next

        ' Copies the saved values into the listing row so it shows them without a new search, then
        ' blanks the edit row.
        For j = 0 To dgvMnto.ColumnCount - 1
            dgvAlias.Item(j, iRowAlias).Value = dgvMnto.Item(j, 0).Value
            dgvMnto.Item(j, 0).Value = ""
        Next
        MsgBox("ALIAS ACTUALIZADO", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "")
    End Sub

    ''' <summary>
    ''' Adapts the filter controls to the chosen item type, reloads the client list and, for types 6
    ''' and 7, switches the sport to 11.
    ''' </summary>
    Private Sub cb_idTipoItem_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cb_idTipoItem.SelectedIndexChanged

        GroupBox4.Enabled = True
        GroupBox5.Enabled = True
        GroupBox6.Enabled = True
        GroupBox9.Enabled = True
        Dim dt As DataTable
        Dim i As Integer
        Dim sql As String
        Select Case cb_idTipoItem.SelectedItem.indice
            Case 1, 2, 4, 9
                GroupBox4.Text = "Paises"
            Case 3, 6, 7, 15
                GroupBox4.Text = "Competiciones"
                ' For these types cb_Pais will hold competitions; it is emptied here and refilled
                ' by the sport handler.
                cb_Pais.SelectedIndex = -1
                cb_Pais.Text = ""
                cb_Pais.Items.Clear()
                cb_Pais.Text = ""
            Case 8

                GroupBox4.Enabled = False
                GroupBox5.Enabled = False
            Case 16
                GroupBox4.Enabled = False
                GroupBox5.Enabled = False
                GroupBox9.Enabled = False
                GroupBox6.Enabled = False
        End Select
        ' Sacar clientes
        sql = "SELECT * FROM AliasClientes"
        ' Type 8, and any type whose indice2 is above 10, shows only the client whose id equals
        ' indice2; other types list all clients.
        If cb_idTipoItem.SelectedItem.indice = 8 Then
            sql = sql & " WHERE idCliente = " & cb_idTipoItem.SelectedItem.indice2.ToString
        ElseIf cb_idTipoItem.SelectedItem.indice2 > 10 Then
            sql = sql & " WHERE idCliente = " & cb_idTipoItem.SelectedItem.indice2.ToString
        End If
        sql = sql & " ORDER BY nbCliente"
        cb_idCliente.Text = ""
        cb_idCliente.Items.Clear()
        dt = New DataTable
        Try
            Dim odaMysql As New Odbc.OdbcDataAdapter(sql, odbcMysql)
            odaMysql.Fill(dt)
            odaMysql.Dispose()
        Catch ex As Exception
            MsgBox(", sqltmp = " & sql & ". Err: " & ex.ToString)
            Exit Sub
        End Try

        For i = 0 To dt.Rows.Count - 1
            ' Each entry carries the client's alias id and name lists, which the client handler
            ' splits into T_ALIAS_ID and T_ALIAS.
            cb_idCliente.Items.Add(New addListaCharChar(dt.Rows(i)("nbCliente"), dt.Rows(i)("lstIdAlias"), dt.Rows(i)("lstNbAlias")))
        Next
        dt = Nothing
        If cb_idCliente.Items.Count > 0 Then
            ' Selecting the first client raises cb_idCliente_SelectedIndexChanged, so the grids
            ' get headers for that client at once; with no clients the previous alias arrays
            ' remain.
            cb_idCliente.SelectedIndex = 0
        End If

        Select Case cb_idTipoItem.SelectedItem.indice
            ' Selecting sport 11, when it changes the selection, raises the sport handler, which
            ' reloads cb_Pais with that sport's competitions as these types require.
            Case 6, 7
                For i = 0 To cb_idDeporte.Items.Count - 1
                    If cb_idDeporte.Items(i).indice = 11 Then
                        cb_idDeporte.SelectedIndex = i
                        Exit For
                    End If
                Next
        End Select

    End Sub

    ''' <summary>
    ''' Refills the division list, the country-or-competition list and the competition list for the
    ''' newly chosen sport.
    ''' </summary>
    Private Sub cb_idDeporte_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cb_idDeporte.SelectedIndexChanged
        Dim dDivision As Integer

        ' The division concept comes from the item type's indice2: 2 gives 12, or 5 when the
        ' global CodigoDeporte is 9 or 109; 1 gives 5; any other value leaves dDivision at 0.
        Select Case cb_idTipoItem.SelectedItem.indice2
            Case 2
                dDivision = 12
                Select Case CodigoDeporte
                    Case 9, 109
                        dDivision = 5
                End Select
            Case 1
                dDivision = 5
        End Select
        Call Cargar_Conceptos_Deportes_Combo(cb_Division, dDivision, "0," & Trim(cb_idDeporte.SelectedItem.indice), "idConcepto", "", "-1")

        ' For types 3, 6, 7 and 15 cb_Pais lists the sport's competitions instead of countries,
        ' which the search checks and queries depend on.
        Select Case cb_idTipoItem.SelectedItem.indice
            Case 3, 6, 7, 15
                Call Cargar_Competiciones_Combo(cb_Pais, cb_idDeporte.SelectedItem.indice, -1, "Temporada", -1, "", False)
            Case Else
                Call Cargar_Paises_Combo(cb_Pais)
        End Select
        ' cb_idCompe is refilled for every item type.
        Call Cargar_Competiciones_Combo(cb_idCompe, cb_idDeporte.SelectedItem.indice, 0, "Temporada", -1, "", False)

    End Sub

    ''' <summary>
    ''' Opens frmAlias_COMPE modally, so this form waits until it closes.
    ''' </summary>
    Private Sub btnXml_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnXml.Click
        Dim frm As frmAlias_COMPE
        frm = New frmAlias_COMPE
        frm.ShowDialog()
    End Sub


    Private Sub btnXmlWelrolor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnXmlWelrolor.Click

        ' Ejecutar Programas de Envio de DrasaRa a las webs de Welrolor
        Dim bRet As Boolean

        ' Starts the external sending program only when Ver_Maquinas_Arranque_de_Programas returns
        ' True; a False check and a failed launch show the same message.
        If Ver_Maquinas_Arranque_de_Programas() = True Then
            bRet = Ejecutar_Programa_Externo(0, "GsEnvioAtm")
            If bRet = False Then
                MsgBox("NO SE PUEDE CARGAR EL PROGRAMA GsEnvioAtm", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "")
            End If
        Else
            MsgBox("NO SE PUEDE CARGAR EL PROGRAMA GsEnvioAtm", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "")
        End If
    End Sub

    ''' <summary>
    ''' Clearing the list sets the index to -1, which is ignored; otherwise the selected item's
    ''' indice, a country or competition id depending on the item type, is shown in txt_Pais.
    ''' </summary>
    Private Sub cb_Pais_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cb_Pais.SelectedIndexChanged
        If cb_Pais.SelectedIndex < 0 Then Exit Sub
        txt_Pais.Text = cb_Pais.SelectedItem.indice

    End Sub
End Class
