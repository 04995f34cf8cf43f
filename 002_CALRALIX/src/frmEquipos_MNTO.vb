' Maintains the Equipos table for the sport held in the shared CodigoDeporte. It shows a grid of
' teams filtered by team type and, optionally, by competition, plus an edit panel filled from a
' clicked row, with add, modify, delete and search actions. Clicking a dgvEqu row stores its index
' in the shared iRowItem, loads the panel and switches the buttons to edit mode; Limpiar_Campos
' switches back to add mode. Add and modify both run Chequear_Campos and then Grabar_Equipos,
' which picks INSERT or UPDATE by whether the id already exists. Setting a combo's SelectedIndex
' in code raises its SelectedIndexChanged handler, so the order in which combos are set matters
' throughout.
Imports System.Data.Odbc

Public Class frmEquipos_MNTO
    ''' <summary>
    ''' Runs once when the form opens. It clears the search flag, applies the user-level rule and
    ''' loads every combo that does not depend on a selected team. It then selects a team type,
    ''' which through cbTipoEquipo_SelectedIndexChanged loads the grid, the division list and the
    ''' competition list.
    ''' </summary>
    Private Sub frmEquipos_MNTO_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '"----------------------------------------------------
        '"CONTROL DE NIVELES DE USUARIO
        '"----------------------------------------------------
        bBuscar = False

        ' Only level 99 turns btnEstadio on here; every other level leaves the button as the
        ' designer set it.
        Select Case Nivel_Usuario
            Case Is = 99
                btnEstadio.Enabled = True
            Case Else
                '"NADA, DOC

        End Select
        '"----------------------------------------------------

        cb_Provincia.Left = txt_Provincia.Left
        cb_Provincia.Width = txt_Provincia.Width

        ' Both type combos get the same concept list in the same order. Other methods copy
        ' cbTipoEquipo.SelectedIndex straight into cb_idTipoEquipo, which is only correct while
        ' the two lists match item for item.
        Cargar_Conceptos_Combo(True, cbTipoEquipo, 24, "idConcepto", "", "-1")
        Cargar_Conceptos_Combo(True, cb_idTipoEquipo, 24, "idConcepto", "", "-1")

        '"DATAGRID ENTRENADORES
        Cargar_Conceptos_DataGrid(True, dgvEnt, 25, "idConcepto", "idConcepto > 1")

        ' Going from no selection to index 0 raises the SelectedIndexChanged handlers, so the grid
        ' and the dependent combos are loaded for the first type right away.
        cbTipoEquipo.SelectedIndex = 0
        cb_idTipoEquipo.SelectedIndex = 0

        ' The three Case groups do the same thing: for the listed sport codes, the second item of
        ' both type combos is selected. This raises the handlers again and reloads the grid for
        ' that type.
        Select Case CodigoDeporte
            Case 12, 19, 21, 33, 42
                cbTipoEquipo.SelectedIndex = 1
                cb_idTipoEquipo.SelectedIndex = 1
            Case 72, 112, 119, 121, 133, 136, 142
                cbTipoEquipo.SelectedIndex = 1
                cb_idTipoEquipo.SelectedIndex = 1
            Case 172, 212, 219, 272
                cbTipoEquipo.SelectedIndex = 1
                cb_idTipoEquipo.SelectedIndex = 1
            Case Else
                '"NADA, DOC

        End Select

        ' Filling cb_Pais does not pick a country; the stadium and province lists are only loaded
        ' once a country is selected.
        Cargar_Paises_Combo(cb_Pais)

        ' The first call loads trainers through Cargar_Entrenadores_Combo with the filter
        ' idTipoEntrenador=1. Cambiar_de_Deporte later reloads the same combo with the same filter
        ' through the generic Cargar_Tablas_Combo.
        Cargar_Entrenadores_Combo(cb_idEntrenador, CodigoDeporte, "idTipoEntrenador=1")
        Cargar_Tablas_Combo(cb_idPresidente, "Presidentes", "nbPresidente", "idPresidente", "idPresidente", -1, "", False)

        ' Puts the cursor in the quick-search box, whose text filters the grid on nbEquipo.
        txtBuscar.Focus()

    End Sub

    ''' <summary>
    ''' Called from outside the form when the shared sport changes. It resets the panel, then
    ''' reloads what depends on the sport. Limpiar_Campos runs first and disables btnJugadores
    ''' through Activar_Desactivar_Botones(True); the Select at the end then turns it back on for
    ''' the listed sports, so the order of these two steps decides the final state.
    ''' </summary>
    Public Sub Cambiar_de_Deporte()

        Limpiar_Campos()

        cb_idTipoEquipo.SelectedIndex = cbTipoEquipo.SelectedIndex

        ' With a positive sport code, the competitions, the grid, the Grupo list and the trainer
        ' list are all reloaded. With zero or a negative code, only the grid is reloaded, and only
        ' when no search is running. While bBuscar is True and the code is not positive, nothing
        ' is reloaded.
        If CodigoDeporte > 0 Then
            Cargar_Competiciones_Combo(cbCompe, CodigoDeporte, 0, "Temporada", cbTipoEquipo.SelectedItem.indice, "", True)
            Cargar_Equipos_DataGrid(dgvEqu, CodigoDeporte, cbTipoEquipo.SelectedItem.indice, "")

            ' The third argument is a comma list made of 0 and the current sport code, for example
            ' "0,12" for sport 12.
            Cargar_Conceptos_Deportes_Combo(cb_Grupo, 6, "0," + Trim(CodigoDeporte), "idConcepto", "", "-1")
            Cargar_Tablas_Combo(cb_idEntrenador, "Entrenadores", "nbEntrenador", "idEntrenador", "idEntrenador", CodigoDeporte, "idTipoEntrenador=1", False)

        ElseIf Not bBuscar Then
            Cargar_Equipos_DataGrid(dgvEqu, CodigoDeporte, cbTipoEquipo.SelectedItem.indice, "")
        End If
        '"------------------------------------------------------------------
        Select Case CodigoDeporte
            Case 12, 14, 19, 72, 112, 114, 119, 172, 219, 272
                btnJugadores.Enabled = True
            Case Else
                btnJugadores.Enabled = False

        End Select

        ' Trim on an Integer converts it to text, so the counter shows the grid's current row
        ' count.
        txtTotal.Text = Trim(dgvEqu.RowCount)

    End Sub

    ''' <summary>
    ''' Narrows the grid to the teams of the chosen competition. An item whose indice is -99 leaves
    ''' both the grid and the counter untouched.
    ''' </summary>
    Private Sub cbCompe_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbCompe.SelectedIndexChanged
        '--------------------------------------------------------
        '-- SELECCIONA LA COMPETICIÓN EN EL COMBO
        '--------------------------------------------------------
        Dim sIds_Equipos_Competicion As String
        Dim sWhere As String

        sIds_Equipos_Competicion = ""

        ' For a competition whose teams have ids 4, 9 and 17, the id list is "4,9,17" and the
        ' extra condition becomes " AND idEquipo IN(4,9,17)".
        If cbCompe.SelectedItem.indice <> -99 Then
            '"----------------------
            '"SELECCIONADA UNA COMPETICION
            '"----------------------
            sIds_Equipos_Competicion = Sacar_Ids_Equipos_Competicion()
            '"----------------------
            If sIds_Equipos_Competicion = "" Then
                ' When the competition has no teams, or the lookup failed, the grid keeps its
                ' previous contents; only the counter below is refreshed.
                MsgBox("NO SE HAN ENCONTRADO EQUIPOS EN ESTA COMPETICIÓN", MsgBoxStyle.Exclamation, "")
            Else
                '"----------------------
                sWhere = " AND idEquipo IN(" + sIds_Equipos_Competicion + ")"
                Cargar_Equipos_DataGrid(dgvEqu, CodigoDeporte, cbTipoEquipo.SelectedItem.indice, sWhere)
                '"----------------------
            End If

            txtTotal.Text = Trim(dgvEqu.RowCount)

        End If

    End Sub

    ''' <summary>
    ''' Returns a comma-separated list of the idEquipo values in EquiposTemporadas for the
    ''' competition selected in cbCompe. Callers paste the list straight into an IN(...) clause.
    ''' Rows are joined in the order they are read and duplicates are kept, so rows with ids 3, 8
    ''' and 8 give "3,8,8". With no rows, or when the query fails, the result is "". The callers
    ''' treat "" either as "no teams" or as "no competition filter".
    ''' </summary>
    Public Function Sacar_Ids_Equipos_Competicion() As String
        ' ------------------------------------------------------------------
        ' -- RECUPERAR LOS IDS DE LOS EQUIPOS DE UNA COMPETICION
        ' ------------------------------------------------------------------
        Dim odrTmp As DataTable
        Dim I As Integer
        Dim sSqlTmp As String
        Dim sTemp1 As String

        Sacar_Ids_Equipos_Competicion = ""

        sTemp1 = ""
        sSqlTmp = "SELECT * FROM EquiposTemporadas"
        ' The competition id comes from the selected item's indice, so a competition must be
        ' selected before this is called.
        sSqlTmp = sSqlTmp + " WHERE idCompe = " + Trim(cbCompe.SelectedItem.indice)
        Sacar_Ids_Equipos_Competicion = ""
        '"--------------------------
        odrTmp = New DataTable
        Try
            Dim adapTmp As New Odbc.OdbcDataAdapter(sSqlTmp, odbcMysql)
            adapTmp.Fill(odrTmp)
            adapTmp.Dispose()
        Catch ex As Exception
            ' On a failed query the error is shown and the function returns "", the value it was
            ' given before the query.
            MsgBox(", sqltmp = " + sSqlTmp + ". Err: " + ex.ToString)
            Exit Function
        End Try
        '"--------------------------
        For I = 0 To odrTmp.Rows.Count - 1
            ' A comma is added only once sTemp1 already holds an id, so the list never starts or
            ' ends with a comma.
            If sTemp1 <> "" Then sTemp1 = sTemp1 + ","
            sTemp1 = sTemp1 + Trim(odrTmp.Rows(I)("idEquipo"))
        Next
        odrTmp = Nothing

        Sacar_Ids_Equipos_Competicion = sTemp1

    End Function

    ''' <summary>
    ''' Uses the same shared helper as dgvEqu_CellClick, but with True instead of False, so the grid
    ''' group box and the name group box switch the other way.
    ''' </summary>
    Private Sub btnMaxi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMaxi.Click
        '"----------------------------------------------------------------------------------
        '"MAXIMIZAR/MINIMIZAR EL GROUPBOX DEL DATAGRIDVIEW
        '"----------------------------------------------------------------------------------
        Maximizar_Minimizar_GroupBox(True, Me, GroupBoxDGV, GroupBoxNOM, dgvEqu)

    End Sub

    ''' <summary>
    ''' Reloads the Grupo list for the sport of the selected grid row rather than for CodigoDeporte.
    ''' iRowItem must therefore be a valid row index; dgvEqu_CellClick calls this only after
    ''' rejecting negative indexes.
    ''' </summary>
    Public Sub Rellenar_Combos_Con_Deporte()
        '--------------------------------------------------------
        '--RELLENAR COMBOS QUE DEPENDEN DEL DEPORTE
        '--------------------------------------------------------
        '"----------------
        '"GRUPO
        Cargar_Conceptos_Deportes_Combo(cb_Grupo, 6, "0," + Trim(dgvEqu.Rows(iRowItem).Cells("idDeporte").Value), "idConcepto", "", "-1")
        '"----------------

    End Sub

    ''' <summary>
    ''' Drops the current team and returns the panel to add mode. iRowItem is left as it was.
    ''' </summary>
    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click

        Limpiar_Campos()

        txt_idEquipo.ReadOnly = False

        ' Removing the highlight keeps a grid row from looking selected while the panel is empty.
        dgvEqu.ClearSelection()

    End Sub
    ''' <summary>
    ''' Adds a team. Chequear_Campos must pass first, and Grabar_Equipos("A") writes the new id into
    ''' txt_idEquipo before saving.
    ''' </summary>
    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        '"----------------------------------------------------------------------------------
        '"ALTA DE EQUIPO
        '"----------------------------------------------------------------------------------
        If Chequear_Campos("A") = True Then

            Grabar_Equipos("A")

            ' The grid is reloaded without the competition filter. Reloading makes the old row
            ' index meaningless, so iRowItem is set to -1.
            Cargar_Equipos_DataGrid(dgvEqu, CodigoDeporte, cbTipoEquipo.SelectedItem.indice, "")
            iRowItem = -1
            ' The trainer grid is loaded with the id Grabar_Equipos placed in txt_idEquipo. This
            ' must come before Limpiar_Campos, which clears that box and blanks the trainer cells.
            Cargar_Entrenadores_Equipos_Datagrid(dgvEnt, Me.txt_idEquipo.Text)

            MsgBox("EQUIPO DADO DE ALTA", MsgBoxStyle.Information, "")
            Limpiar_Campos()

            txtTotal.Text = Trim(dgvEqu.RowCount)

        End If

    End Sub
    ''' <summary>
    ''' Saves changes to the team in the panel. With chkNoRefresh checked, only the current grid row
    ''' is patched in place, which keeps iRowItem pointing at the same row. Otherwise the grid is
    ''' queried again.
    ''' </summary>
    Private Sub btnModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModificar.Click
        '"----------------------------------------------------------------------------------
        '"MODIFICACION DE EQUIPO
        '"----------------------------------------------------------------------------------
        If Chequear_Campos("M") = True Then

            Grabar_Equipos("M")
            '"-----------------
            If chkNoRefresh.Checked = True Then
                Mover_Datos_Equipos_al_Grid()
            Else
                Dim sIds_Equipos_Competicion As String
                Dim sWhere As String
                '"---------
                sIds_Equipos_Competicion = ""
                sWhere = ""
                ' When a competition is selected and has teams, the reload keeps that
                ' competition's filter. When its id list is empty, sWhere stays "" and every team
                ' of the current type is shown.
                If cbCompe.SelectedIndex >= 0 Then
                    '"---------
                    sIds_Equipos_Competicion = Sacar_Ids_Equipos_Competicion()
                    If sIds_Equipos_Competicion <> "" Then
                        sWhere = " AND idEquipo IN(" + sIds_Equipos_Competicion + ")"
                    End If
                    '"---------
                End If
                Cargar_Equipos_DataGrid(dgvEqu, CodigoDeporte, cbTipoEquipo.SelectedItem.indice, sWhere)
                '"-----------------
            End If

            MsgBox("EQUIPO MODIFICADO", MsgBoxStyle.Information, "")
            Limpiar_Campos()

            txtTotal.Text = Trim(dgvEqu.RowCount)

        End If

    End Sub
    ''' <summary>
    ''' Deletes the team whose id is in txt_idEquipo after a yes/no question. SiNo is the shared
    ''' variable that receives the answer.
    ''' </summary>
    Private Sub btnEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEliminar.Click
        '"----------------------------------------------------------------------------------
        '"BAJA DE EQUIPO
        '"----------------------------------------------------------------------------------
        SiNo = MsgBox("SE VA A ELIMINAR EL EQUIPO DE LA BASE DE DATOS" + Chr(13) + _
                      Chr(13) + "¿ESTÁS SEGUROS ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo)

        ' 7 is the value MsgBox returns for No (MsgBoxResult.No), so only a Yes goes on to the
        ' delete.
        If SiNo = 7 Then Exit Sub

        Dim sSql As String
        Dim cmd As Odbc.OdbcCommand

        '"----------------------
        sSql = "DELETE FROM Equipos"
        sSql = sSql + " WHERE idEquipo = ?"
        '"----------------------
        cmd = New OdbcCommand(sSql, odbcMysql)
        ' The id is sent as an ODBC positional parameter that fills the single ? in the DELETE
        ' text.
        cmd.Parameters.AddWithValue("idEquipo", Trim(txt_idEquipo.Text))
        Try
            cmd.ExecuteNonQuery()
        Catch myerror As Exception
            MsgBox("sql = " + Trim(sSql) + ", Err: " + myerror.ToString)
            ' When the DELETE fails, the form returns before touching the grid, so the row stays
            ' shown.
            Exit Sub
        End Try

        ' The row is removed from the grid directly instead of by a new query. This relies on
        ' iRowItem still being the row the deleted team was loaded from; afterwards it is set to
        ' -1 so no later action reuses that index.
        dgvEqu.Rows.RemoveAt(iRowItem)
        iRowItem = -1

        MsgBox("EQUIPO DADO DE BAJA", MsgBoxStyle.Information, "")
        Limpiar_Campos()

    End Sub
    ''' <summary>
    ''' Returns the panel to add mode. It hands the form to Limpiar_Campos_Formulario, enables the
    ''' add button and disables the edit-only ones, then re-aligns the editable type combo with the
    ''' filter combo.
    ''' </summary>
    Public Sub Limpiar_Campos()
        Dim A As Short

        Limpiar_Campos_Formulario(Me)

        Activar_Desactivar_Botones(True)

        ' The two type combos hold the same list, so copying the index keeps a new team's type
        ' equal to the type being browsed.
        cb_idTipoEquipo.SelectedIndex = cbTipoEquipo.SelectedIndex

        '"---------------------------
        '"LIMPIAR DATOS DTGRID ENTRENADORES
        '"---------------------------
        For A = 0 To dgvEnt.RowCount - 1
            dgvEnt.Item(2, A).Value = ""
            dgvEnt.Item(5, A).Value = ""
            dgvEnt.Item(6, A).Value = ""
            dgvEnt.Item(4, A).Value = ""
            dgvEnt.Item(1, A).Value = ""
        Next
        '"---------------------------
        dgvEnt.FirstDisplayedScrollingColumnIndex = 1

    End Sub
    ''' <summary>
    ''' Switches between the two panel modes. True is add mode: only Aceptar is on, the id box is
    ''' editable and the trainer grid is off. False is edit mode for a loaded team: Modificar,
    ''' Eliminar, Equipacion and Jugadores are on, the id is locked and the trainer grid can be
    ''' clicked.
    ''' </summary>
    Public Sub Activar_Desactivar_Botones(ByVal bActivo As Boolean)
        btnAceptar.Enabled = bActivo
        btnModificar.Enabled = Not bActivo
        btnEliminar.Enabled = Not bActivo

        btnEquipacion.Enabled = Not bActivo
        btnJugadores.Enabled = Not bActivo

        txt_idEquipo.ReadOnly = Not bActivo
        '"--------------------------
        '"DATAGRID ENTRENADORES
        '"--------------------------
        dgvEnt.Enabled = Not bActivo
        '"--------------------------

    End Sub

    ''' <summary>
    ''' Runs on every keystroke, so the search follows the text as it is typed, looking only at the
    ''' nbEquipo column of dgvEqu.
    ''' </summary>
    Private Sub txtBuscar_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBuscar.TextChanged
        Buscar_en_Datagrid(dgvEqu, txtBuscar.Text, "nbEquipo")
    End Sub

    ''' <summary>
    ''' Writes the panel to the Equipos table. "A" takes a new id from
    ''' Sacar_Maximo_id_Tabla_con_Rangos; "M" takes the id typed in txt_idEquipo. A SELECT on that
    ''' id then chooses UPDATE when a row exists and INSERT when none does, whatever sMovimiento
    ''' was. Values typed into free-text number fields go in as ODBC ? parameters, collected in
    ''' lstValores in the same order as the ? marks.
    ''' </summary>
    Public Function Grabar_Equipos(ByVal sMovimiento As String)
        Dim I As Integer
        Dim odrTemp As DataTable
        Dim sSqlTmp As String
        Dim sTemp1 As String
        Dim lstValores As New System.Collections.Generic.List(Of String)
        ' Grabar_Equipos is set to False here and is not assigned again anywhere in this method.
        Grabar_Equipos = False

        Select Case sMovimiento
            Case "A"
                '"-----------------------------------
                '"VALOR MAXIMO POR RANGOS
                '"-----------------------------------
                I = Sacar_Maximo_id_Tabla_con_Rangos("Equipos", "idEquipo", "", "EQUIPOS", CodigoDeporte)
                '"-----------------------------------
                If I = -1 Then
                    MsgBox("ERROR EN RANGOS. NO SE GRABA EL EQUIPO ON ID = " + Trim(I), MsgBoxStyle.Critical, "")
                    Exit Function
                End If
                ' The new id is written into txt_idEquipo so btnAceptar_Click can load the trainer
                ' grid for it after the save.
                txt_idEquipo.Text = Trim(I)
            Case "M"
                ' CInt throws if txt_idEquipo holds text that is not a number. The id is locked in
                ' edit mode, so here it is normally the value loaded from the grid.
                I = CInt(txt_idEquipo.Text)
        End Select
        '"-----------------------------------
        sSqlTmp = "SELECT * FROM Equipos"
        sSqlTmp = sSqlTmp + " WHERE idEquipo = " + I.ToString
        '"--------------------------
        odrTemp = New DataTable
        Try
            Dim adapTmp As New Odbc.OdbcDataAdapter(sSqlTmp, odbcMysql)
            adapTmp.Fill(odrTemp)
            adapTmp.Dispose()
        Catch ex As Exception
            MsgBox(", sqltmp = " + sSqlTmp + ". Err: " + ex.ToString)
            Exit Function
        End Try
        '"-----------------------------------
        If odrTemp.Rows.Count > 0 Then
            '"--------------------------------------------------
            '"UPDATE
            '"--------------------------------------------------
            sSqlTmp = "UPDATE Equipos SET "
            ' Re-setting idEquipo to its own value gives the SET list a fixed first item, so every
            ' later piece can begin with a comma.
            sSqlTmp = sSqlTmp + "idEquipo=" + I.ToString
            '"--------------
            sSqlTmp = sSqlTmp + ",nbEquipo='" + FormatMysqlText(Trim(txt_nbEquipo.Text)) + "'"

            ' An empty field adds nothing to the UPDATE, so clearing Opta, GSM, ranking or
            ' foundation year in the form leaves the stored value unchanged. The INSERT branch
            ' writes 0 for the same empty fields. Example: Opta "123" and Fundacion "1905" filled,
            ' the rest empty, gives ",idEquipoOpta=?" and ",Fundacion=?" with lstValores holding
            ' "123" and then "1905".
            If Trim(txt_idEquipoOpta.Text) <> "" Then
                sSqlTmp = sSqlTmp + ",idEquipoOpta=?"
                lstValores.Add(Trim(txt_idEquipoOpta.Text))
            End If
            '"--------------
            If Trim(txt_idEquipoGSM.Text) <> "" Then
                sSqlTmp = sSqlTmp + ",idEquipoGSM=?"
                lstValores.Add(Trim(txt_idEquipoGSM.Text))
            End If

            '"--------------
            sSqlTmp = sSqlTmp + ",nbEquipoOficial='" + FormatMysqlText(Trim(txt_nbEquipoOficial.Text)) + "'"
            '"--------------
            sSqlTmp = sSqlTmp + ",abrEquipo='" + FormatMysqlText(Trim(txt_abrEquipo.Text)) + "'"
            '"--------------
            sSqlTmp = sSqlTmp + ",idDeporte=" + Trim(CodigoDeporte)
            '"--------------
            sSqlTmp = sSqlTmp + ",Division=" + Trim(cb_Division.SelectedItem.indice)

            ' A Grupo picked from the list is stored as its indice. Text typed without a pick is
            ' sent as a parameter. With neither, the UPDATE leaves Grupo alone, while the INSERT
            ' writes 0.
            If cb_Grupo.SelectedIndex > -1 Then
                sSqlTmp = sSqlTmp + ",Grupo=" + Trim(cb_Grupo.SelectedItem.indice)
            ElseIf Trim(cb_Grupo.Text) <> "" Then
                sSqlTmp = sSqlTmp + ",Grupo=?"
                lstValores.Add(Trim(cb_Grupo.Text))
            End If

            '"--------------
            If Trim(txt_InternacionalRkg.Text) <> "" Then
                sSqlTmp = sSqlTmp + ",InternacionalRkg=?"
                lstValores.Add(Trim(txt_InternacionalRkg.Text))
            End If

            '"--------------
            If Trim(txt_Fundacion.Text) <> "" Then
                sSqlTmp = sSqlTmp + ",Fundacion=?"
                lstValores.Add(Trim(txt_Fundacion.Text))
            End If

            ' Pais is stored as quoted text taken from the selected country item's indice, not
            ' from the visible name.
            sSqlTmp = sSqlTmp + ",Pais='" + FormatMysqlText(Trim(cb_Pais.SelectedItem.indice)) + "'"
            sSqlTmp = sSqlTmp + ",Provincia='" + FormatMysqlText(Trim(txt_Provincia.Text)) + "'"
            sSqlTmp = sSqlTmp + ",Localidad='" + FormatMysqlText(Trim(txt_Localidad.Text)) + "'"

            '"--------------
            sSqlTmp = sSqlTmp + ",idEstadio=" + Trim(cb_idEstadio.SelectedItem.indice)
            '"--------------
            sSqlTmp = sSqlTmp + ",idTipoEquipo=" + Trim(cb_idTipoEquipo.SelectedItem.indice)
            '"--------------
            sSqlTmp = sSqlTmp + ",idPresidente=" + Trim(cb_idPresidente.SelectedItem.indice)
            '"--------------
            sSqlTmp = sSqlTmp + ",idEntrenador=" + Trim(cb_idEntrenador.SelectedItem.indice)
            '"--------------
            sSqlTmp = sSqlTmp + ",PaginaWeb='" + FormatMysqlText(Trim(txt_PaginaWeb.Text)) + "'"
            '"--------------
            sSqlTmp = sSqlTmp + ",idEquipoSDAPI='" + FormatMysqlText(Trim(txt_idEquipoSDAPI.Text)) + "'"

            '"--------------
            sTemp1 = Mid(sFechaHoy + "-" + String.Format("{0:00}", My.Computer.Clock.LocalTime.Hour) + String.Format("{0:00}", My.Computer.Clock.LocalTime.Minute) + "-" + Trim(Nid_Usuario) + "-" + Trim(Maquina), 1, 50)
            sSqlTmp = sSqlTmp + ",usrModif='" + Trim(sTemp1) + "'"
            '"--------------
            sSqlTmp = sSqlTmp + " WHERE idEquipo = " + I.ToString
            '"--------------------------------------------------
        Else
            '"--------------------------------------------------
            '"INSERT
            '"--------------------------------------------------
            sSqlTmp = "INSERT INTO Equipos ("
            ' The column list and the VALUES list below are built in the same order, one value for
            ' each column; adding a column means adding its value at the same position.
            sSqlTmp = sSqlTmp + "idEquipo"
            sSqlTmp = sSqlTmp + ",nbEquipo"
            '"---------------------
            sSqlTmp = sSqlTmp + ",idEquipoOpta"
            '"---------------------
            sSqlTmp = sSqlTmp + ",idEquipoGSM"
            '"---------------------
            sSqlTmp = sSqlTmp + ",nbEquipoOficial"
            sSqlTmp = sSqlTmp + ",abrEquipo"
            sSqlTmp = sSqlTmp + ",idDeporte"
            sSqlTmp = sSqlTmp + ",Division"
            sSqlTmp = sSqlTmp + ",Grupo"
            sSqlTmp = sSqlTmp + ",InternacionalRkg"
            sSqlTmp = sSqlTmp + ",Fundacion"
            sSqlTmp = sSqlTmp + ",Pais"
            sSqlTmp = sSqlTmp + ",Provincia"
            sSqlTmp = sSqlTmp + ",Localidad"
            sSqlTmp = sSqlTmp + ",idEstadio"
            sSqlTmp = sSqlTmp + ",idTipoEquipo"
            sSqlTmp = sSqlTmp + ",idPresidente"
            sSqlTmp = sSqlTmp + ",idEntrenador"
            sSqlTmp = sSqlTmp + ",PaginaWeb"
            sSqlTmp = sSqlTmp + ",idEquipoSDAPI"
            sSqlTmp = sSqlTmp + ",usrAlta"
            sSqlTmp = sSqlTmp + ") VALUES ("
            sSqlTmp = sSqlTmp + I.ToString
            '"-----------------------
            sSqlTmp = sSqlTmp + ",'" + FormatMysqlText(Trim(txt_nbEquipo.Text)) + "'"
            '"-----------------------
            If Trim(txt_idEquipoOpta.Text) <> "" Then
                ' A filled Opta id becomes a ? parameter, and an empty one becomes the literal 0.
                ' The GSM id, Grupo, ranking and foundation year below follow the same rule.
                sSqlTmp = sSqlTmp + ",?"
                lstValores.Add(Trim(txt_idEquipoOpta.Text))
            Else
                sSqlTmp = sSqlTmp + ",0"
            End If
            '"-----------------------
            If Trim(txt_idEquipoGSM.Text) <> "" Then
                sSqlTmp = sSqlTmp + ",?"
                lstValores.Add(Trim(txt_idEquipoGSM.Text))
            Else
                sSqlTmp = sSqlTmp + ",0"
            End If
            '"-----------------------
            sSqlTmp = sSqlTmp + ",'" + FormatMysqlText(Trim(txt_nbEquipoOficial.Text)) + "'"
            sSqlTmp = sSqlTmp + ",'" + FormatMysqlText(Trim(txt_abrEquipo.Text)) + "'"
            sSqlTmp = sSqlTmp + "," + Trim(CodigoDeporte)
            sSqlTmp = sSqlTmp + "," + Trim(cb_Division.SelectedItem.indice)
            '"--------------
            If cb_Grupo.SelectedIndex > -1 Then
                sSqlTmp = sSqlTmp + "," + Trim(cb_Grupo.SelectedItem.indice)
            ElseIf Trim(cb_Grupo.Text) <> "" Then
                sSqlTmp = sSqlTmp + ",?"
                lstValores.Add(Trim(cb_Grupo.Text))
            Else
                sSqlTmp = sSqlTmp + ",0"
            End If
            '"--------------
            If Trim(txt_InternacionalRkg.Text) <> "" Then
                sSqlTmp = sSqlTmp + ",?"
                lstValores.Add(Trim(txt_InternacionalRkg.Text))
            Else
                sSqlTmp = sSqlTmp + ",0"
            End If
            '"--------------
            If Trim(txt_Fundacion.Text) <> "" Then
                sSqlTmp = sSqlTmp + ",?"
                lstValores.Add(Trim(txt_Fundacion.Text))
            Else
                sSqlTmp = sSqlTmp + ",0"
            End If
            sSqlTmp = sSqlTmp + ",'" + FormatMysqlText(Trim(cb_Pais.SelectedItem.indice)) + "'"
            sSqlTmp = sSqlTmp + ",'" + FormatMysqlText(Trim(txt_Provincia.Text)) + "'"
            sSqlTmp = sSqlTmp + ",'" + FormatMysqlText(Trim(txt_Localidad.Text)) + "'"

            '"-----------------------
            sSqlTmp = sSqlTmp + "," + Trim(cb_idEstadio.SelectedItem.indice)
            '"-----------------------
            sSqlTmp = sSqlTmp + "," + Trim(cb_idTipoEquipo.SelectedItem.indice)
            '"-----------------------
            sSqlTmp = sSqlTmp + "," + Trim(cb_idPresidente.SelectedItem.indice)
            '"-----------------------
            sSqlTmp = sSqlTmp + "," + Trim(cb_idEntrenador.SelectedItem.indice)
            '"-----------------------
            sSqlTmp = sSqlTmp + ",'" + FormatMysqlText(Trim(txt_PaginaWeb.Text)) + "'"
            '"-----------------------
            sSqlTmp = sSqlTmp + ",'" + FormatMysqlText(Trim(txt_idEquipoSDAPI.Text)) + "'"
            '"-----------------------
            sTemp1 = Mid(sFechaHoy + "-" + String.Format("{0:00}", My.Computer.Clock.LocalTime.Hour) + String.Format("{0:00}", My.Computer.Clock.LocalTime.Minute) + "-" + Trim(Nid_Usuario) + "-" + Trim(Maquina), 1, 50)
            ' On insert the same stamp goes into usrAlta instead of usrModif.
            sSqlTmp = sSqlTmp + ",'" + sTemp1 + "'"
            '"-----------------------
            sSqlTmp = sSqlTmp + ")"
            '"--------------------------------------------------
        End If
        odrTemp = Nothing
        '"--------------------------
        Dim cmd As Odbc.OdbcCommand
        cmd = New OdbcCommand(sSqlTmp, odbcMysql)
        ' ODBC binds ? marks by position, not by name. The generated names p0, p1 and so on only
        ' need to be distinct; what matters is that the list was filled in the same order the ?
        ' marks were written.
        For Each sValor As String In lstValores
            cmd.Parameters.AddWithValue("p" + Trim(cmd.Parameters.Count), sValor)
        Next
        '"-------------------
        Try
            cmd.ExecuteNonQuery()
        Catch myerror As Exception
            MsgBox("sql = " + Trim(sSqlTmp) + ", Err: " + myerror.ToString)
            ' On a failed statement the SQL and the error are shown and the caller is not told.
            ' The caller still shows its success message.
            Exit Function
        End Try
        '"-----------------------------------

    End Function

    ''' <summary>
    ''' Copies the panel into the grid row at iRowItem so the grid shows the saved values without a
    ''' new query. Like the UPDATE, it leaves the Opta, GSM, ranking and foundation cells untouched
    ''' when those boxes are empty.
    ''' </summary>
    Public Sub Mover_Datos_Equipos_al_Grid()

        dgvEqu.Item("idEquipo", iRowItem).Value = txt_idEquipo.Text

        dgvEqu.Item("nbEquipo", iRowItem).Value = txt_nbEquipo.Text

        If Trim(txt_idEquipoOpta.Text) <> "" Then
            dgvEqu.Item("idEquipoOpta", iRowItem).Value = Trim(txt_idEquipoOpta.Text)
        End If
        '"--------------
        If Trim(txt_idEquipoGSM.Text) <> "" Then
            dgvEqu.Item("idEquipoGSM", iRowItem).Value = Trim(txt_idEquipoGSM.Text)
        End If

        dgvEqu.Item("nbEquipoOficial", iRowItem).Value = txt_nbEquipoOficial.Text

        dgvEqu.Item("abrEquipo", iRowItem).Value = txt_abrEquipo.Text

        dgvEqu.Item("idDeporte", iRowItem).Value = CodigoDeporte

        dgvEqu.Item("Division", iRowItem).Value = cb_Division.SelectedItem.indice
        ' Grupo is copied only when an item is picked; text typed into cb_Grupo without a pick
        ' does not reach the grid cell.
        If cb_Grupo.SelectedIndex > -1 Then
            dgvEqu.Item("Grupo", iRowItem).Value = cb_Grupo.SelectedItem.indice
        End If

        If Trim(txt_InternacionalRkg.Text) <> "" Then
            dgvEqu.Item("InternacionalRkg", iRowItem).Value = txt_InternacionalRkg.Text
        End If


        If Trim(txt_Fundacion.Text) <> "" Then
            dgvEqu.Item("Fundacion", iRowItem).Value = txt_Fundacion.Text
        End If

        ' The combo columns receive the items' indice values, the same values the UPDATE stores,
        ' so the row stays matchable by dgvEqu_CellClick.
        dgvEqu.Item("Pais", iRowItem).Value = cb_Pais.SelectedItem.indice
        dgvEqu.Item("Provincia", iRowItem).Value = txt_Provincia.Text
        dgvEqu.Item("Localidad", iRowItem).Value = txt_Localidad.Text

        dgvEqu.Item("idEstadio", iRowItem).Value = cb_idEstadio.SelectedItem.indice
        dgvEqu.Item("idTipoEquipo", iRowItem).Value = cb_idTipoEquipo.SelectedItem.indice
        dgvEqu.Item("idPresidente", iRowItem).Value = cb_idPresidente.SelectedItem.indice
        dgvEqu.Item("idEntrenador", iRowItem).Value = cb_idEntrenador.SelectedItem.indice

        dgvEqu.Item("PaginaWeb", iRowItem).Value = txt_PaginaWeb.Text

    End Sub

    ''' <summary>
    ''' Validates the panel before Grabar_Equipos. Checks run in a fixed order; the first one that
    ''' fails shows its message, moves focus to the field and returns False. Only when every check
    ''' passes and no other team has the same name in the same division and sport does it return
    ''' True.
    ''' </summary>
    Public Function Chequear_Campos(ByVal sMovimiento As String) As Boolean
        Dim odrTemp As DataTable
        Dim sSqlTmp As String

        Chequear_Campos = False

        '"--------------
        If CodigoDeporte <= 0 Then
            MsgBox("ERROR. Algo ha pasado con el id del Deporte" + Chr(13) + Chr(13) + "SAL DEL PROGRAMA Y VUELVE A INTENTARLO", MsgBoxStyle.Exclamation, "")
            txt_nbEquipo.Focus()
            Exit Function
        End If
        '"---------------------------
        If Trim(txt_nbEquipo.Text) = "" Then
            MsgBox("Debe de introducir el NOMBRE del Equipo", MsgBoxStyle.Exclamation, "")
            txt_nbEquipo.Focus()
            Exit Function
        End If
        '"--------------
        If txt_abrEquipo.Text.Length <> 3 Then
            MsgBox("Debe de introducir el NOMBRE CORTO del Equipo con 3 caracteres", MsgBoxStyle.Exclamation, "")
            txt_abrEquipo.Focus()
            Exit Function
        End If
        '"-----------------
        If cb_Division.SelectedIndex = -1 Then
            MsgBox("Debe de indicar la DIVISIÓN / CATEGORÍA ", MsgBoxStyle.Exclamation, "")
            cb_Division.Focus()
            Exit Function
        End If
        '"-----------------
        If cb_idTipoEquipo.SelectedIndex = -1 Then
            MsgBox("Debe de indicar el TIPO de EQUIPO ", MsgBoxStyle.Exclamation, "")
            cb_idTipoEquipo.Focus()
            Exit Function
        End If
        '"-----------------
        If cb_idEstadio.SelectedIndex = -1 Then
            MsgBox("Debe de indicar el ESTADIO del Equipo ", MsgBoxStyle.Exclamation, "")
            cb_idEstadio.Focus()
            Exit Function
        End If
        '"---------------------------
        If cb_Pais.SelectedIndex = -1 Then
            MsgBox("Debe de indicar el PAIS del Equipo ", MsgBoxStyle.Exclamation, "")
            cb_Pais.Focus()
            Exit Function
        End If
        '"---------------------------
        '"---------------------------
        If cb_idEstadio.SelectedIndex <> -1 Then
            If cb_idEstadio.SelectedItem.indice <> 0 Then
                If Trim(txt_Localidad.Text) = "" Then
                    MsgBox("Debe de introducir al menos la LOCALIDAD del Equipo", MsgBoxStyle.Exclamation, "")
                    txt_Localidad.Focus()
                    Exit Function
                End If
            End If
        End If
        '"---------------------------
        If Trim(txt_Localidad.Text) <> "" Then
            If Trim(txt_Provincia.Text) = "" Then
                MsgBox("Debe de indicar la PROVINCIA ", MsgBoxStyle.Exclamation, "")
                txt_Provincia.Focus()
                Exit Function
            End If
        End If
        '"---------------------------
        If Trim(txt_Provincia.Text) <> "" Then
            If Trim(txt_Localidad.Text) = "" Then
                MsgBox("Debe de indicar la LOCALIDAD ", MsgBoxStyle.Exclamation, "")
                txt_Localidad.Focus()
                Exit Function
            End If
        End If
        '"-----------------
        If cb_idEntrenador.SelectedIndex = -1 Then
            MsgBox("Debe de indicar el ENTRENADOR del Equipo ", MsgBoxStyle.Exclamation, "")
            cb_idEntrenador.Focus()
            Exit Function
        End If
        '"-----------------
        If Trim(txt_InternacionalRkg.Text) <> "" Then
            If Not IsNumeric(txt_InternacionalRkg.Text) Then
                MsgBox("EL RANKING INTERNACIONAL DEBE TENER UN VALOR NUMÉRICO", MsgBoxStyle.Exclamation, "")
                txt_InternacionalRkg.Focus()
                Exit Function
            End If
        End If
        '"---------------------------
        If Trim(txt_Fundacion.Text) <> "" Then
            If Not IsNumeric(txt_Fundacion.Text) Then
                MsgBox("EL AÑO DE FUNDACIÓN DEBE TENER UN VALOR NUMÉRICO", MsgBoxStyle.Exclamation, "")
                txt_Fundacion.Focus()
                Exit Function
            End If
        End If
        '"--------------
        If cb_idPresidente.SelectedIndex = -1 Then
            MsgBox("Debe de indicar el PRESIDENTE del Equipo ", MsgBoxStyle.Exclamation, "")
            cb_idPresidente.Focus()
            Exit Function
        End If

        '"-----------------------------------------------------------------
        Chequear_Campos = False
        '"-----------------------------------------------------------------
        '"CHEQUEAR SI ESTÁ REPETIDO
        '"-----------------------------------------------------------------
        sSqlTmp = "SELECT * FROM Equipos "
        sSqlTmp = sSqlTmp + " WHERE nbEquipo = ?"
        sSqlTmp = sSqlTmp + "   AND Division = " + Trim(cb_Division.SelectedItem.indice)
        sSqlTmp = sSqlTmp + "   AND idDeporte = " + Trim(CodigoDeporte)

        Select Case sMovimiento
            Case "A"
            ' When modifying, the team's own row is excluded so that saving without renaming does
            ' not count as a duplicate.
            Case "M"
                sSqlTmp = sSqlTmp + " AND idEquipo <> ?"
        End Select
        '"-----------------------------------
        odrTemp = New DataTable
        Try
            Dim adapTmp As New Odbc.OdbcDataAdapter(sSqlTmp, odbcMysql)
            ' Parameters are added in the order their ? marks appear: the name first, then the id
            ' when modifying.
            adapTmp.SelectCommand.Parameters.AddWithValue("nbEquipo", Trim(txt_nbEquipo.Text))
            If sMovimiento = "M" Then
                adapTmp.SelectCommand.Parameters.AddWithValue("idEquipo", Trim(txt_idEquipo.Text))
            End If
            adapTmp.Fill(odrTemp)
            adapTmp.Dispose()
        Catch ex As Exception
            MsgBox(", sqltmp = " + sSqlTmp + ". Err: " + ex.ToString)
            Exit Function
        End Try
        '"-----------------------------------
        If odrTemp.Rows.Count > 0 Then
            MsgBox("YA EXISTE UN EQUIPO CON EL MISMO NOMBRE", MsgBoxStyle.Critical, "")
            odrTemp = Nothing
            Exit Function
        Else
            Chequear_Campos = True
            odrTemp = Nothing
        End If

        Chequear_Campos = True
    End Function

    ''' <summary>
    ''' Searches using whatever is filled in the panel. Each filled field adds an " AND EQU.field
    ''' ..." condition, and the combined string is passed as the extra WHERE text to
    ''' Cargar_Equipos_DataGrid. bBuscar stays True while this runs, which Cambiar_de_Deporte checks
    ''' before reloading the grid.
    ''' </summary>
    Private Sub btnBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscar.Click
        Dim sSqlTmp As String
        Dim sIds_Equipos_Competicion As String
        '"------------------------------------------------------------------------------
        bBuscar = True
        '"------------------------------------------------------------------------------

        sSqlTmp = ""

        ' A * typed by the user becomes the SQL wildcard %. The change is written back into the
        ' boxes, so the user sees % afterwards.
        txt_nbEquipo.Text = Replace(txt_nbEquipo.Text, "*", "%")
        txt_nbEquipoOficial.Text = Replace(txt_nbEquipoOficial.Text, "*", "%")
        txt_Localidad.Text = Replace(txt_Localidad.Text, "*", "%")
        txt_Provincia.Text = Replace(txt_Provincia.Text, "*", "%")

        '"-------------------------------------------------------------------------------
        If Trim(txt_idEquipo.Text) <> "" Then
            sSqlTmp = sSqlTmp + " AND EQU.idEquipo = '" + FormatMysqlText(txt_idEquipo.Text) + "'"
        End If
        '"--------------------------
        If Trim(txt_idEquipoOpta.Text) <> "" Then
            sSqlTmp = sSqlTmp + " AND EQU.idEquipoOpta = '" + FormatMysqlText(txt_idEquipoOpta.Text) + "'"
        End If
        '"--------------
        If Trim(txt_idEquipoGSM.Text) <> "" Then
            sSqlTmp = sSqlTmp + " AND EQU.idEquipoGSM = '" + FormatMysqlText(txt_idEquipoGSM.Text) + "'"
        End If

        '"-------------------------------------------------------------------------------
        If Trim(txt_nbEquipo.Text) <> "" Then
            ' A name with a wildcard is used as the LIKE pattern as typed, so "Real*" becomes LIKE
            ' 'Real%'. Without a wildcard it becomes a contains match: "Real" becomes LIKE
            ' '%Real%'. The official name follows the same rule.
            If InStr(txt_nbEquipo.Text, "%") > 0 Then
                sSqlTmp = sSqlTmp + " AND EQU.nbEquipo LIKE '" + FormatMysqlText(txt_nbEquipo.Text) + "'"
            Else
                sSqlTmp = sSqlTmp + " AND EQU.nbEquipo LIKE '%" + FormatMysqlText(txt_nbEquipo.Text) + "%'"
            End If
        End If
        '"--------------------------
        If Trim(txt_nbEquipoOficial.Text) <> "" Then
            If InStr(txt_nbEquipoOficial.Text, "%") > 0 Then
                sSqlTmp = sSqlTmp + " AND EQU.nbEquipoOficial LIKE '" + FormatMysqlText(txt_nbEquipoOficial.Text) + "'"
            Else
                sSqlTmp = sSqlTmp + " AND EQU.nbEquipoOficial LIKE '%" + FormatMysqlText(txt_nbEquipoOficial.Text) + "%'"
            End If
        End If
        '"--------------
        If Trim(txt_abrEquipo.Text) <> "" Then
            sSqlTmp = sSqlTmp + " AND EQU.abrEquipo = '" + FormatMysqlText(txt_abrEquipo.Text) + "'"
        End If
        '"--------------------------
        If cb_Division.SelectedIndex <> -1 Then
            sSqlTmp = sSqlTmp + " AND EQU.Division = " + cb_Division.SelectedItem.indice.ToString
        End If
        '"--------------------------
        If cb_Grupo.SelectedIndex <> -1 Then
            sSqlTmp = sSqlTmp + " AND EQU.Grupo = " + cb_Grupo.SelectedItem.indice.ToString
        End If
        '"--------------
        If cb_idTipoEquipo.SelectedIndex <> -1 Then
            sSqlTmp = sSqlTmp + " AND EQU.idTipoEquipo = " + cb_idTipoEquipo.SelectedItem.indice.ToString
        End If
        '"--------------
        If Trim(txt_Fundacion.Text) <> "" Then
            sSqlTmp = sSqlTmp + " AND EQU.Fundacion = '" + FormatMysqlText(txt_Fundacion.Text) + "'"
        End If

        '"-------------------------------------------------------------------------------
        If Trim(txt_idEstadio.Text) <> "" Then
            sSqlTmp = sSqlTmp + " AND EQU.idEstadio = '" + FormatMysqlText(txt_idEstadio.Text) + "'"
        End If
        '"--------------------------
        If Trim(txt_idPresidente.Text) <> "" Then
            sSqlTmp = sSqlTmp + " AND EQU.idPresidente = '" + FormatMysqlText(txt_idPresidente.Text) + "'"
        End If
        '"--------------------------
        If Trim(txt_idEntrenador.Text) <> "" Then
            sSqlTmp = sSqlTmp + " AND EQU.idEntrenador = '" + FormatMysqlText(txt_idEntrenador.Text) + "'"
        End If
        '"--------------------------
        If Trim(txt_Pais.Text) <> "" Then
            sSqlTmp = sSqlTmp + " AND EQU.Pais = '" + FormatMysqlText(txt_Pais.Text) + "'"
        End If
        '"--------------------------
        If Trim(txt_Localidad.Text) <> "" Then
            ' Locality and province differ from the names: without a wildcard they must match
            ' exactly, not as a contains match.
            If InStr(txt_Localidad.Text, "%") > 0 Then
                sSqlTmp = sSqlTmp + " AND  EQU.Localidad LIKE '" + FormatMysqlText(txt_Localidad.Text) + "'"
            Else
                sSqlTmp = sSqlTmp + " AND  EQU.Localidad =  '" + FormatMysqlText(txt_Localidad.Text) + "'"
            End If
        End If
        '"--------------------------
        If Trim(txt_Provincia.Text) <> "" Then
            If InStr(txt_Provincia.Text, "%") > 0 Then
                sSqlTmp = sSqlTmp + " AND  EQU.Provincia LIKE '" + FormatMysqlText(txt_Provincia.Text) + "'"
            Else
                sSqlTmp = sSqlTmp + " AND  EQU.Provincia = '" + FormatMysqlText(txt_Provincia.Text) + "'"
            End If
        End If

        '"-------------------------------------------------------------------------------
        If Trim(txt_Provincia.Text) <> "" Then
            If InStr(txt_Provincia.Text, "%") > 0 Then
                sSqlTmp = sSqlTmp + " AND EQU.Provincia LIKE '" + FormatMysqlText(txt_Provincia.Text) + "'"
            Else
                sSqlTmp = sSqlTmp + " AND EQU.Provincia = '" + FormatMysqlText(txt_Provincia.Text) + "'"
            End If
        End If
        '"--------------------------
        If Trim(txt_Localidad.Text) <> "" Then
            If InStr(txt_Localidad.Text, "%") > 0 Then
                sSqlTmp = sSqlTmp + " AND EQU.Localidad LIKE '" + FormatMysqlText(txt_Localidad.Text) + "'"
            Else
                sSqlTmp = sSqlTmp + " AND EQU.Localidad = '" + FormatMysqlText(txt_Localidad.Text) + "'"
            End If
        End If
        '"-------------------------------------------------------------------------------
        sIds_Equipos_Competicion = ""
        ' With a competition selected, the search is limited to its teams. When that competition
        ' has none, no limit is added and teams of every competition can match.
        If cbCompe.SelectedIndex >= 0 Then
            '"---------
            sIds_Equipos_Competicion = Sacar_Ids_Equipos_Competicion()
            If sIds_Equipos_Competicion <> "" Then
                sSqlTmp = sSqlTmp + " AND EQU.idEquipo IN(" + sIds_Equipos_Competicion + ")"
            End If
            '"---------
        End If
        '"-------------------------------------------------------------------------------

        Cargar_Equipos_DataGrid(dgvEqu, CodigoDeporte, cbTipoEquipo.SelectedItem.indice, sSqlTmp)
        '"-------------------------------------------------------------------------------

        txtTotal.Text = Trim(dgvEqu.RowCount)

        '"------------------------------------------------------------------------------
        bBuscar = False
        '"------------------------------------------------------------------------------

    End Sub

    ''' <summary>
    ''' Changing the team-type filter clears the panel, reloads the grid for the new type, and
    ''' reloads the division and competition lists that depend on the type.
    ''' </summary>
    Private Sub cbTipoEquipo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbTipoEquipo.SelectedIndexChanged
        Dim iConcepto As Integer

        Limpiar_Campos_Formulario(Me)

        If cbTipoEquipo.SelectedIndex <> -1 Then
            Cargar_Equipos_DataGrid(dgvEqu, CodigoDeporte, cbTipoEquipo.SelectedItem.indice, "")

        End If

        If cbTipoEquipo.SelectedIndex <> -1 Then
            ' Type indice 1 or 3 uses concept group 5 for divisions, and 2 uses group 12. Any
            ' other value leaves iConcepto at its default of 0.
            Select Case cbTipoEquipo.SelectedItem.indice
                Case 1, 3
                    iConcepto = 5
                Case 2
                    iConcepto = 12
                    Select Case CodigoDeporte
                        Case 9
                    End Select
            End Select
            '"------------------------------------------------------------------
            cb_idTipoEquipo.SelectedIndex = cbTipoEquipo.SelectedIndex
            '"------------------------------------------------------------------
            Cargar_Conceptos_Deportes_Combo(cb_Division, iConcepto, "0," + Trim(CodigoDeporte), "idConcepto", "", "-1")

            '"------------------------------------------------------------------
            Cargar_Competiciones_Combo(cbCompe, CodigoDeporte, 0, "Temporada", cbTipoEquipo.SelectedItem.indice, "", True)

        End If

        txtTotal.Text = Trim(dgvEqu.RowCount)

    End Sub

    ''' <summary>
    ''' Reloads the division list when the team's own type changes. The concept group is chosen from
    ''' the filter combo cbTipoEquipo's item, using the same 1/3 → 5 and 2 → 12 mapping.
    ''' </summary>
    Private Sub cb_idTipoEquipo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cb_idTipoEquipo.SelectedIndexChanged
        Dim iConcepto As Integer

        Dim iCodigoDeporte As Short

        ' When CodigoDeporte is -99, the sport comes from the grid row at iRowItem, so a valid row
        ' must be selected at that point. Otherwise the shared sport code is used.
        If CodigoDeporte = -99 Then
            iCodigoDeporte = dgvEqu.Rows(iRowItem).Cells("idDeporte").Value
        Else
            iCodigoDeporte = CodigoDeporte
        End If

        If cbTipoEquipo.SelectedIndex <> -1 Then
            Select Case cbTipoEquipo.SelectedItem.indice
                Case 1, 3
                    iConcepto = 5
                Case 2
                    iConcepto = 12
                    Select Case CodigoDeporte
                        Case 9
                    End Select
            End Select
            Cargar_Conceptos_Deportes_Combo(cb_Division, iConcepto, "0," + Trim(iCodigoDeporte), "idConcepto", "", "-1")

        End If

    End Sub

    ''' <summary>
    ''' Selecting a country mirrors its indice into txt_Pais for the search, reloads the stadium
    ''' list for it and reloads the province list for it.
    ''' </summary>
    Private Sub cb_Pais_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cb_Pais.SelectedIndexChanged
        If cb_Pais.SelectedIndex >= 0 Then
            txt_Pais.Text = cb_Pais.SelectedItem.indice
            Select Case CodigoDeporte
                ' Sport 11 lists stadiums of every country. The others list stadiums whose Pais is
                ' the selected country or 'ZZZ'.
                Case 11
                    Cargar_Estadios_Combo_Array(cb_idEstadio, CodigoDeporte, "")
                Case Else
                    Cargar_Estadios_Combo_Array(cb_idEstadio, CodigoDeporte, "Pais IN('" + txt_Pais.Text + "','ZZZ')")
            End Select
            '"------------------
            '"PROVINCIA
            '"----------------------------
            Cargar_Tablas_Combo(cb_Provincia, "Provincias", "Provincia", "idProvincia", "Provincia", -1, "Pais='" + txt_Pais.Text + "'", True)
            ' Only one of the two overlaid province controls is shown: the combo when the country
            ' has provinces, the text box when it has none.
            cb_Provincia.Visible = False
            txt_Provincia.Visible = True
            If cb_Provincia.Items.Count > 0 Then cb_Provincia.Visible = True
            '"----------------------------

        End If

    End Sub

    ''' <summary>
    ''' The clicked row goes to iRowENT, the row frmEquipos_ENTRE opens on (iRowItem stays the
    ''' dgvEqu row). Clicks are ignored until the team has an id, so the trainer dialog always
    ''' has a saved team to work on.
    ''' </summary>
    Private Sub dgvEnt_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvEnt.CellClick
        ' The -1 row index comes from clicks on the column header.
        iRowENT = e.RowIndex
        If iRowENT = -1 Then
            Exit Sub
        End If
        '"-------------------
        If Trim(txt_idEquipo.Text) = "" Then
            '"----------------------------
            Exit Sub
            '"----------------------------
        End If
        '"-------------------
        frmEqu_ENT = New frmEquipos_ENTRE()
        frmEqu_ENT.ShowDialog()
        frmEqu_ENT = Nothing
        '"--------------------------
        '"DATAGRID ENTRENADORES
        '"--------------------------
        Cargar_Entrenadores_Equipos_Datagrid(dgvEnt, frmEqu_MNTO.txt_idEquipo.Text)

    End Sub

    Private Sub dgvEnt_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvEnt.CellContentClick

    End Sub

    ''' <summary>
    ''' Choosing a stadium mirrors its indice into txt_idEstadio. Locality and province are filled
    ''' from the stadium's indice2 values only when the boxes are empty, so values the user typed or
    ''' loaded are kept.
    ''' </summary>
    Private Sub cb_idEstadio_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cb_idEstadio.SelectedIndexChanged
        If cb_idEstadio.SelectedIndex >= 0 Then
            txt_idEstadio.Text = cb_idEstadio.SelectedItem.indice
            If Trim(txt_Localidad.Text) = "" Then
                txt_Localidad.Text = cb_idEstadio.SelectedItem.indice2(0)
            End If
            If Trim(txt_Provincia.Text) = "" Then
                txt_Provincia.Text = cb_idEstadio.SelectedItem.indice2(1)
            End If
        End If


    End Sub

    ''' <summary>
    ''' Loads the clicked team into the panel and switches to edit mode. Limpiar_Campos runs before
    ''' the row check, so a header click (-1) still clears the panel. Each combo is matched by
    ''' scanning its items for the row's value; a value that matches no item leaves the combo at -1.
    ''' </summary>
    Private Sub dgvEqu_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvEqu.CellClick

        Limpiar_Campos()

        iRowItem = e.RowIndex
        If iRowItem < 0 Then
            Exit Sub
        End If

        '"-------------------------
        Maximizar_Minimizar_GroupBox(False, Me, GroupBoxDGV, GroupBoxNOM, dgvEqu)
        ' The Grupo list must be reloaded for the row's sport before the Grupo match below, or the
        ' row's value might not be in the list.
        Rellenar_Combos_Con_Deporte()
        '"-------------------------
        txt_nbEquipo.Text = dgvEqu.Rows(iRowItem).Cells("nbEquipo").Value
        txt_nbEquipoOficial.Text = dgvEqu.Rows(iRowItem).Cells("nbEquipoOficial").Value
        txt_abrEquipo.Text = dgvEqu.Rows(iRowItem).Cells("abrEquipo").Value
        txt_idEquipo.Text = dgvEqu.Rows(iRowItem).Cells("idEquipo").Value

        txt_idEquipoOpta.Text = dgvEqu.Rows(iRowItem).Cells("idEquipoOpta").Value
        txt_idEquipoGSM.Text = dgvEqu.Rows(iRowItem).Cells("idEquipoGSM").Value
        txt_idEquipoSDAPI.Text = dgvEqu.Rows(iRowItem).Cells("idEquipoSDAPI").Value

        ' Setting the type raises cb_idTipoEquipo_SelectedIndexChanged, which reloads cb_Division.
        ' The division match therefore has to come after this one.
        cb_idTipoEquipo.SelectedIndex = -1
        For I As Short = 0 To cb_idTipoEquipo.Items.Count - 1
            If cb_idTipoEquipo.Items(I).indice = dgvEqu.Rows(iRowItem).Cells("idTipoEquipo").Value Then
                cb_idTipoEquipo.SelectedIndex = I
                Exit For
            End If
        Next


        cb_Division.SelectedIndex = -1
        For I As Short = 0 To cb_Division.Items.Count - 1
            If cb_Division.Items(I).indice = dgvEqu.Rows(iRowItem).Cells("Division").Value Then
                cb_Division.SelectedIndex = I
                Exit For
            End If
        Next

        '"-------------------------
        cb_Grupo.SelectedIndex = -1
        For I As Short = 0 To cb_Grupo.Items.Count - 1
            If cb_Grupo.Items(I).indice = dgvEqu.Rows(iRowItem).Cells("Grupo").Value Then
                cb_Grupo.SelectedIndex = I
                Exit For
            End If
        Next

        ' A Grupo value that matches no list item is shown as free text, which Grabar_Equipos then
        ' saves as a parameter.
        If Trim(dgvEqu.Rows(iRowItem).Cells("Grupo").Value) <> "" And _
           cb_Grupo.SelectedIndex = -1 Then
            cb_Grupo.Text = Trim(dgvEqu.Rows(iRowItem).Cells("Grupo").Value)
        End If

        ' Selecting the country raises cb_Pais_SelectedIndexChanged, which loads the stadium and
        ' province lists. The province and stadium matches below therefore have to come after it.
        cb_Pais.SelectedIndex = -1
        For I As Short = 0 To cb_Pais.Items.Count - 1
            If cb_Pais.Items(I).indice = dgvEqu.Rows(iRowItem).Cells("Pais").Value Then
                cb_Pais.SelectedIndex = I
                Exit For
            End If
        Next
        txt_Pais.Text = dgvEqu.Rows(iRowItem).Cells("Pais").Value.ToString
        '"-------------------------
        txt_Localidad.Text = dgvEqu.Rows(iRowItem).Cells("Localidad").Value.ToString
        '"-------------------------
        txt_Provincia.Text = dgvEqu.Rows(iRowItem).Cells("Provincia").Value.ToString
        If cb_Provincia.Items.Count > 0 Then
            cb_Provincia.SelectedIndex = -1
            For I As Short = 0 To cb_Provincia.Items.Count - 1
                ' Province items are matched on indice2 against the stored province text, not on
                ' indice.
                If cb_Provincia.Items(I).indice2 = dgvEqu.Rows(iRowItem).Cells("Provincia").Value Then
                    cb_Provincia.SelectedIndex = I
                    Exit For
                End If
            Next
        End If

        '"-------------------------
        cb_idEstadio.SelectedIndex = -1
        For I As Short = 0 To cb_idEstadio.Items.Count - 1
            If cb_idEstadio.Items(I).indice = dgvEqu.Rows(iRowItem).Cells("idEstadio").Value Then
                cb_idEstadio.SelectedIndex = I
                Exit For
            End If
        Next
        txt_idEstadio.Text = dgvEqu.Rows(iRowItem).Cells("idEstadio").Value.ToString
        '"-------------------------
        cb_idEntrenador.SelectedIndex = -1
        For I As Short = 0 To cb_idEntrenador.Items.Count - 1
            If cb_idEntrenador.Items(I).indice = dgvEqu.Rows(iRowItem).Cells("idEntrenador").Value Then
                cb_idEntrenador.SelectedIndex = I
                Exit For
            End If
        Next
        '"-------------------------
        cb_idPresidente.SelectedIndex = -1
        For I As Short = 0 To cb_idPresidente.Items.Count - 1
            If cb_idPresidente.Items(I).indice = dgvEqu.Rows(iRowItem).Cells("idPresidente").Value Then
                cb_idPresidente.SelectedIndex = I
                Exit For
            End If
        Next
        txt_idPresidente.Text = dgvEqu.Rows(iRowItem).Cells("idPresidente").Value.ToString
        txt_InternacionalRkg.Text = dgvEqu.Rows(iRowItem).Cells("InternacionalRkg").Value.ToString
        txt_Fundacion.Text = dgvEqu.Rows(iRowItem).Cells("Fundacion").Value.ToString
        '"-------------------------
        txt_PaginaWeb.Text = dgvEqu.Rows(iRowItem).Cells("PaginaWeb").Value.ToString
        '"--------------------------
        '"DATAGRID ENTRENADORES
        '"--------------------------
        Cargar_Entrenadores_Equipos_Datagrid(dgvEnt, dgvEqu.Rows(iRowItem).Cells("idEquipo").Value)

        '"-------------------------
        '"ACTIVAR BOTONES
        Activar_Desactivar_Botones(False)
        txt_idEquipo.ReadOnly = True


    End Sub

    ''' <summary>
    ''' Opens the stadium dialog modally with iProcedencia set to 4. iRowItem is saved before and
    ''' restored after, so that Modificar and Eliminar still target this form's row whatever the
    ''' dialog did to the shared value.
    ''' </summary>
    Private Sub btnEstadio_Click(sender As Object, e As EventArgs) Handles btnEstadio.Click
        Dim iRowItemTemp As Short
        '"------------------------
        iRowItemTemp = iRowItem
        iProcedencia = 4
        frmEST_MDI = New frmEstadios()
        frmEST_MDI.ShowDialog()
        frmEST_MDI = Nothing
        iRowItem = iRowItemTemp
        '"------------------------
    End Sub

    ''' <summary>
    ''' Same pattern as the stadium button, for the presidents dialog.
    ''' </summary>
    Private Sub btnPresidente_Click(sender As Object, e As EventArgs) Handles btnPresidente.Click
        Dim iRowItemTemp As Short
        '"------------------------
        iRowItemTemp = iRowItem
        iProcedencia = 4
        frmPre_MNTO = New frmPresidentes()
        frmPre_MNTO.ShowDialog()
        frmPre_MNTO = Nothing
        iRowItem = iRowItemTemp
        '"------------------------
    End Sub

    ''' <summary>
    ''' Same pattern again, for the trainers dialog.
    ''' </summary>
    Private Sub btnEntrenador_Click(sender As Object, e As EventArgs) Handles btnEntrenador.Click
        Dim iRowItemTemp As Short
        '"------------------------
        iRowItemTemp = iRowItem
        iProcedencia = 4
        frmEnt_MNTO = New frmEntrenadores()
        frmEnt_MNTO.ShowDialog()
        frmEnt_MNTO = Nothing
        iRowItem = iRowItemTemp
        '"------------------------

    End Sub

    ''' <summary>
    ''' The province text box takes the item's nombre, the same text that dgvEqu_CellClick matches
    ''' against indice2.
    ''' </summary>
    Private Sub cb_Provincia_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cb_Provincia.SelectedIndexChanged
        If cb_Provincia.SelectedIndex >= 0 Then
            txt_Provincia.Text = cb_Provincia.SelectedItem.nombre
        End If
    End Sub

    ''' <summary>
    ''' Mirrors the president's indice into txt_idPresidente, which the search reads.
    ''' </summary>
    Private Sub cb_idPresidente_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cb_idPresidente.SelectedIndexChanged
        If cb_idPresidente.SelectedIndex >= 0 Then
            txt_idPresidente.Text = cb_idPresidente.SelectedItem.indice
        End If
    End Sub

    ''' <summary>
    ''' Opens the players form modally with iProcedencia set to 5. The button is enabled only in
    ''' edit mode and, after a sport change, only for the listed sports.
    ''' </summary>
    Private Sub btnJugadores_Click(sender As Object, e As EventArgs) Handles btnJugadores.Click
        iProcedencia = 5
        frmJug_MDI = New frmJugadores()
        frmJug_MDI.ShowDialog()
    End Sub

    ''' <summary>
    ''' Sets iProcedencia to 7 and brings up the kit form through the MDI parent. A team is passed
    ''' to it, with the current type filter, only when the id box is not empty.
    ''' </summary>
    Private Sub btnEquipacion_Click(sender As Object, e As EventArgs) Handles btnEquipacion.Click
        '"----------------------
        iProcedencia = 7
        '"----------------------
        frmEqu_MDI.Reorganizar_Formularios(frmEqu_EQUIPACION, " menufrmEqu_EQUIPACION")
        If Trim(txt_idEquipo.Text) <> "" Then
            frmEqu_EQUIPACION.Cambiar_de_Equipo(txt_idEquipo.Text, cbTipoEquipo.SelectedItem.indice)
        End If
        '"----------------------

    End Sub

    ''' <summary>
    ''' Mirrors the trainer's indice into txt_idEntrenador, which the search reads.
    ''' </summary>
    Private Sub cb_idEntrenador_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cb_idEntrenador.SelectedIndexChanged
        If cb_idEntrenador.SelectedIndex >= 0 Then
            txt_idEntrenador.Text = cb_idEntrenador.SelectedItem.indice
        End If
    End Sub
End Class
