Imports System.Data.Odbc

''' <summary>
''' Sanctions that change a classification: points taken from a team (TIPO_SANCIONES_EQU) or a
''' player (TIPO_SANCIONES_JUG) in one competition. Opened from frmMenu (SANCIONES CLASIFICACIÓN).
''' </summary>
Public Class frmSanciones
    ''' <summary>
    ''' Places the window over frmMenu, fills the type combo with the team and player entries, loads
    ''' the sports and selects the current CodigoDeporte. That selection starts the chain sport,
    ''' then competitions, then sanctions grid, through the SelectedIndexChanged handlers below.
    ''' </summary>
    Private Sub frmSanciones_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Top = frmMenu.Top
        Me.Left = frmMenu.Left

        cb_idTipoSancion.Items.Clear()
        cb_idTipoSancion.Items.Add(New addLista("EQUIPO", TIPO_SANCIONES_EQU, 0))
        cb_idTipoSancion.Items.Add(New addLista("JUGADOR", TIPO_SANCIONES_JUG, 0))

        ' Selecting the current sport fills the competitions combo.
        Cargar_Conceptos_Combo(True, cb_idDeporte, 4, "nbConcepto", "", "-1")
        ' If CodigoDeporte is not in the list, no sport is selected and the competition combo
        ' stays empty.
        For i As Short = 0 To cb_idDeporte.Items.Count - 1
            If cb_idDeporte.Items(i).indice = CodigoDeporte Then
                cb_idDeporte.SelectedIndex = i
                Exit For
            End If
        Next
    End Sub

    Private Sub cb_idDeporte_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cb_idDeporte.SelectedIndexChanged
        If cb_idDeporte.SelectedIndex < 0 Then Exit Sub
        ' Reloads cb_idCompe with the competitions of the chosen sport.
        Cargar_Competiciones_Combo(cb_idCompe, cb_idDeporte.SelectedItem.indice, 0, "Temporada", -1, "", False)
    End Sub

    ''' <summary>
    ''' A new competition clears the entry fields, which returns the buttons to insert mode, then
    ''' shows that competition's sanctions.
    ''' </summary>
    Private Sub cb_idCompe_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cb_idCompe.SelectedIndexChanged
        If cb_idCompe.SelectedIndex < 0 Then Exit Sub
        Limpiar_Campos()
        Cargar_Sanciones_DataGrid(dgvMnto)
    End Sub

    ''' <summary>
    ''' The teams/players list depends on the chosen type, so it is rebuilt whenever the type
    ''' changes.
    ''' </summary>
    Private Sub cb_idTipoSancion_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cb_idTipoSancion.SelectedIndexChanged
        Cargar_Protagonistas_Combo()
    End Sub

    ''' <summary>
    ''' Teams (EquiposTemporadas) or players (JugadoresTemporadas) of the chosen competition.
    ''' </summary>
    Public Sub Cargar_Protagonistas_Combo()
        ' The combo is emptied first, so if the type or the competition is missing it stays empty
        ' rather than showing the previous list.
        cb_idProtagonista.Items.Clear()
        If cb_idTipoSancion.SelectedIndex < 0 Or cb_idCompe.SelectedIndex < 0 Then Exit Sub

        ' Team sanctions use the shared team loader; player sanctions query the competition's
        ' players directly below.
        If cb_idTipoSancion.SelectedItem.indice = TIPO_SANCIONES_EQU Then
            Cargar_Equipos_Competicion_Combo(cb_idProtagonista, cb_idCompe.SelectedItem.indice)
            Exit Sub
        End If

        ' DISTINCT keeps one entry per player when JugadoresTemporadas holds several rows for that
        ' player in the competition; entries are sorted by name.
        Dim sql As String = "SELECT DISTINCT JUG.idJugador, JUG.nbJugador"
        sql = sql & " FROM JugadoresTemporadas TEM"
        sql = sql & " INNER JOIN Jugadores JUG ON JUG.idJugador = TEM.idJugador"
        sql = sql & " WHERE TEM.idCompe = ?"
        sql = sql & " ORDER BY JUG.nbJugador"
        Dim dt As New DataTable
        Try
            Dim da As New OdbcDataAdapter(sql, odbcMysql)
            ' ODBC parameters are positional, so the name given here is not matched against the
            ' SQL text.
            da.SelectCommand.Parameters.AddWithValue("@idCompe", cb_idCompe.SelectedItem.indice)
            da.Fill(dt)
            da.Dispose()
        Catch ex As Exception
            MsgBox(", sqltmp = " & sql & ". Err: " & ex.ToString)
            Exit Sub
        End Try
        For i As Integer = 0 To dt.Rows.Count - 1
            ' Each entry shows the player name and carries idJugador as indice, which CellClick
            ' compares and Grabar_Sancion stores.
            cb_idProtagonista.Items.Add(New addLista(Trim(dt.Rows(i)("nbJugador")), dt.Rows(i)("idJugador"), 0))
        Next
    End Sub

    Public Sub Cargar_Sanciones_DataGrid(ByVal dgv As DataGridView)
        Dim sql As String
        Dim ds As New DataSet

        ' One grid row per sanction of the selected competition. Each LEFT JOIN also tests
        ' idTipoSancion, so an idProtagonista is looked up only in the table its type points to.
        ' The CASE picks that name, and IFNULL turns a missing team or player into ''.
        sql = "SELECT SAN.idSancion, SAN.idTipoSancion, SAN.idProtagonista"
        sql = sql & ", CASE SAN.idTipoSancion WHEN " & TIPO_SANCIONES_EQU & " THEN IFNULL(EQU.nbEquipo,'') ELSE IFNULL(JUG.nbJugador,'') END as nbProtagonista"
        sql = sql & ", SAN.Puntos, SAN.Observaciones"
        sql = sql & " FROM Sanciones SAN"
        sql = sql & " LEFT OUTER JOIN Equipos EQU   ON EQU.idEquipo  = SAN.idProtagonista AND SAN.idTipoSancion = " & TIPO_SANCIONES_EQU
        sql = sql & " LEFT OUTER JOIN Jugadores JUG ON JUG.idJugador = SAN.idProtagonista AND SAN.idTipoSancion = " & TIPO_SANCIONES_JUG
        sql = sql & " WHERE SAN.idCompe = ?"
        sql = sql & " ORDER BY nbProtagonista"
        Try
            Dim da As New OdbcDataAdapter(sql, odbcMysql)
            da.SelectCommand.Parameters.AddWithValue("@idCompe", cb_idCompe.SelectedItem.indice)
            da.Fill(ds)
            da.Dispose()
            ' Binding happens inside the Try; if the query fails, the grid keeps its previous
            ' source and the column setup below is skipped.
            dgv.DataSource = ds.Tables(0).DefaultView
        Catch ex As Exception
            MsgBox(", sqltmp = " & sql & ". Err: " & ex.ToString)
            Exit Sub
        End Try

        dgv.RowHeadersVisible = False
        dgv.AllowUserToAddRows = False
        dgv.AllowUserToDeleteRows = False
        dgv.AllowUserToOrderColumns = False
        dgv.ReadOnly = True

        ' The type and protagonist ids stay in the grid, hidden, because CellClick reads them back
        ' to reselect the combos.
        dgv.Columns("idTipoSancion").Visible = False
        dgv.Columns("idProtagonista").Visible = False
        dgv.Columns("idSancion").Width = 50
        dgv.Columns("nbProtagonista").Width = 220
        dgv.Columns("Puntos").Width = 60
        dgv.Columns("Observaciones").Width = 200
        dgv.Columns("idSancion").DefaultCellStyle.BackColor = Color.SkyBlue
        dgv.Columns("idSancion").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        dgv.ClearSelection()
    End Sub

    Private Sub dgvMnto_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvMnto.CellClick
        ' iRowItem is a form-level field that Refrescar_Formulario resets to -1; -1 here means the
        ' column header was clicked.
        iRowItem = e.RowIndex
        If iRowItem = -1 Then Exit Sub

        txt_idSancion.Text = dgvMnto.Rows(iRowItem).Cells("idSancion").Value
        txt_Puntos.Text = dgvMnto.Rows(iRowItem).Cells("Puntos").Value
        txt_Observaciones.Text = dgvMnto.Rows(iRowItem).Cells("Observaciones").Value
        ' The type is chosen first because its change reloads the teams / players combo.
        For i As Short = 0 To cb_idTipoSancion.Items.Count - 1
            If cb_idTipoSancion.Items(i).indice = dgvMnto.Rows(iRowItem).Cells("idTipoSancion").Value Then
                cb_idTipoSancion.SelectedIndex = i
                Exit For
            End If
        Next
        ' The selection is cleared first, so a protagonist not found in the reloaded list leaves
        ' no stale selection.
        cb_idProtagonista.SelectedIndex = -1
        For i As Short = 0 To cb_idProtagonista.Items.Count - 1
            If cb_idProtagonista.Items(i).indice = dgvMnto.Rows(iRowItem).Cells("idProtagonista").Value Then
                cb_idProtagonista.SelectedIndex = i
                Exit For
            End If
        Next

        ' A loaded row switches to edit mode: insert is disabled, modify is enabled, and delete is
        ' enabled only for Nivel_Usuario 99.
        btnAceptar.Enabled = False
        btnModificar.Enabled = True
        Select Case Nivel_Usuario
            Case 99
                btnEliminar.Enabled = True
        End Select
    End Sub

    ''' <summary>
    ''' Clears the form through Limpiar_Campos_Formulario and returns the buttons to insert mode.
    ''' </summary>
    Public Sub Limpiar_Campos()
        Limpiar_Campos_Formulario(Me)
        btnAceptar.Enabled = True
        btnModificar.Enabled = False
        btnEliminar.Enabled = False
    End Sub

    ''' <summary>
    ''' Checks competition, type, protagonist and points in that order, and focuses the first one
    ''' that fails; returns True only when all pass. The IsNumeric test is what lets Grabar_Sancion
    ''' apply CInt to the points; negative values such as "-3" pass it.
    ''' </summary>
    Public Function Chequear_Campos() As Boolean
        Chequear_Campos = False
        If cb_idCompe.SelectedIndex < 0 Then
            MsgBox("DEBE DE ELEGIR LA COMPETICIÓN", MsgBoxStyle.Exclamation, "")
            cb_idCompe.Focus()
            Exit Function
        End If
        If cb_idTipoSancion.SelectedIndex < 0 Then
            MsgBox("DEBE DE ELEGIR EL TIPO DE SANCIÓN", MsgBoxStyle.Exclamation, "")
            cb_idTipoSancion.Focus()
            Exit Function
        End If
        If cb_idProtagonista.SelectedIndex < 0 Then
            MsgBox("DEBE DE ELEGIR EL EQUIPO O JUGADOR SANCIONADO", MsgBoxStyle.Exclamation, "")
            cb_idProtagonista.Focus()
            Exit Function
        End If
        If Not IsNumeric(txt_Puntos.Text) Then
            MsgBox("LOS PUNTOS DEBEN SER NUMÉRICOS", MsgBoxStyle.Exclamation, "")
            txt_Puntos.Focus()
            Exit Function
        End If
        Chequear_Campos = True
    End Function

    ''' <summary>
    ''' "A" inserts with id MAX+1 (written back to txt_idSancion); "M" updates txt_idSancion.
    ''' </summary>
    Public Function Grabar_Sancion(ByVal sMovimiento As String) As Boolean
        Grabar_Sancion = False
        Dim sql As String
        ' Audit stamp in the same layout as the player form: date, HHmm, user and machine, cut to
        ' 50 characters. It fills usrAlta on insert and usrModif on update.
        Dim sUsr As String = Mid(sFechaHoy & "-" & String.Format("{0:00}", My.Computer.Clock.LocalTime.Hour) & String.Format("{0:00}", My.Computer.Clock.LocalTime.Minute) & "-" & Trim(Nid_Usuario) & "-" & Trim(Maquina), 1, 50)

        If sMovimiento = "A" Then
            ' The new id is stored in txt_idSancion before the parameters are built, because the
            ' last parameter reads it from there.
            txt_idSancion.Text = Sacar_Maximo_id_Tabla("Sanciones", "idSancion", "").ToString
            ' idSancion is last in both statements, so one parameter list serves both; in the
            ' UPDATE that seventh value feeds the WHERE. The AddWithValue calls below must follow
            ' this placeholder order.
            sql = "INSERT INTO Sanciones (idCompe, idTipoSancion, idProtagonista, Puntos, Observaciones, usrAlta, idSancion)"
            sql = sql & " VALUES (?, ?, ?, ?, ?, ?, ?)"
        Else
            sql = "UPDATE Sanciones SET idCompe = ?, idTipoSancion = ?, idProtagonista = ?, Puntos = ?, Observaciones = ?, usrModif = ?"
            sql = sql & " WHERE idSancion = ?"
        End If

        Try
            Dim cmd As New OdbcCommand(sql, odbcMysql)
            cmd.Parameters.AddWithValue("@idCompe", cb_idCompe.SelectedItem.indice)
            cmd.Parameters.AddWithValue("@idTipoSancion", cb_idTipoSancion.SelectedItem.indice)
            cmd.Parameters.AddWithValue("@idProtagonista", cb_idProtagonista.SelectedItem.indice)
            ' CInt is applied to the points and to txt_idSancion; for "M" that box must hold the
            ' id loaded by CellClick.
            cmd.Parameters.AddWithValue("@Puntos", CInt(txt_Puntos.Text))
            cmd.Parameters.AddWithValue("@Observaciones", Trim(txt_Observaciones.Text))
            cmd.Parameters.AddWithValue("@usr", sUsr)
            cmd.Parameters.AddWithValue("@idSancion", CInt(txt_idSancion.Text))
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("sql = " & Trim(sql) & ", Err: " & ex.ToString)
            Exit Function
        End Try
        Grabar_Sancion = True
    End Function

    ''' <summary>
    ''' Deletes the sanction whose id CellClick put in txt_idSancion; returns False after showing an
    ''' error.
    ''' </summary>
    Public Function Eliminar_Sancion() As Boolean
        Eliminar_Sancion = False
        Dim sql As String = "DELETE FROM Sanciones WHERE idSancion = ?"
        Try
            Dim cmd As New OdbcCommand(sql, odbcMysql)
            cmd.Parameters.AddWithValue("@idSancion", CInt(txt_idSancion.Text))
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("sql = " & Trim(sql) & ", Err: " & ex.ToString)
            Exit Function
        End Try
        Eliminar_Sancion = True
    End Function

    ''' <summary>
    ''' Runs after a successful save or delete: drops the remembered row, reports the action ("B"
    ''' means delete), clears the fields and reloads the grid.
    ''' </summary>
    Public Sub Refrescar_Formulario(ByVal sMovimiento As String, ByVal sTitulo As String)
        iRowItem = -1
        Select Case sMovimiento
            Case "A" : MsgBox(sTitulo & " DADA DE ALTA", MsgBoxStyle.Information, "")
            Case "M" : MsgBox(sTitulo & " MODIFICADA", MsgBoxStyle.Information, "")
            Case "B" : MsgBox(sTitulo & " ELIMINADA", MsgBoxStyle.Information, "")
        End Select
        Limpiar_Campos()
        Cargar_Sanciones_DataGrid(dgvMnto)
    End Sub

    ''' <summary>
    ''' The insert runs only after Chequear_Campos passes, and the form is refreshed only when the
    ''' write succeeded.
    ''' </summary>
    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        If Chequear_Campos() Then
            If Grabar_Sancion("A") Then Refrescar_Formulario("A", "SANCIÓN")
        End If
    End Sub

    Private Sub btnModificar_Click(sender As Object, e As EventArgs) Handles btnModificar.Click
        If Chequear_Campos() Then
            If Grabar_Sancion("M") Then Refrescar_Formulario("M", "SANCIÓN")
        End If
    End Sub

    Private Sub btnEliminar_Click(sender As Object, e As EventArgs) Handles btnEliminar.Click
        ' Delete asks for confirmation first; the shared SiNo holds the answer.
        SiNo = MsgBox("SE VA A ELIMINAR LA SANCIÓN" & Chr(13) & Chr(13) & "¿ ESTÁS SEGURO ?", vbQuestion + vbYesNo, "")
        If SiNo = vbNo Then Exit Sub
        If Eliminar_Sancion() Then Refrescar_Formulario("B", "SANCIÓN")
    End Sub

    ''' <summary>
    ''' Cancel only clears the fields and returns to insert mode; the grid is not reloaded.
    ''' </summary>
    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        Limpiar_Campos()
    End Sub
End Class
