Imports System.Data.Odbc

Partial Public Class frmJugadores_MNTO
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds a WHERE fragment from the filled search fields, loads the matches into dgvJug and
    ''' reports the count. Each criterion begins with " AND", so the fragment is appended after
    ''' existing conditions in Cargar_Jugadores_DataGrid and needs no leading keyword.
    ''' </summary>
    Private Sub btnBuscar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBuscar.Click
        Dim Texto2 As String = ""

        ' Typed "*" wildcards become SQL "%" inside the text boxes themselves, so the user sees
        ' the converted pattern after searching. For example, "GAR*" becomes "GAR%".
        txt_nbJugador.Text = Replace(txt_nbJugador.Text, "*", "%")
        txt_ncJugador.Text = Replace(txt_ncJugador.Text, "*", "%")
        txt_LocalidadNac.Text = Replace(txt_LocalidadNac.Text, "*", "%")
        txt_ProvinciaNac.Text = Replace(txt_ProvinciaNac.Text, "*", "%")

        If Trim(txt_idJugador.Text) <> "" Then Texto2 = Texto2 + " AND idJugador = '" & FormatMysqlText(Trim(txt_idJugador.Text)) & "'"
        If Trim(txt_idJugadorOpta.Text) <> "" Then Texto2 = Texto2 + " AND idJugadorOpta = '" & FormatMysqlText(Trim(txt_idJugadorOpta.Text)) & "'"
        If Trim(txt_idJugadorWeb.Text) <> "" Then Texto2 = Texto2 + " AND idJugadorGSM = '" & FormatMysqlText(txt_idJugadorWeb.Text) & "'"
        If Trim(txt_abrJugador.Text) <> "" Then Texto2 = Texto2 + " AND abrJugador = '" & FormatMysqlText(txt_abrJugador.Text) & "'"
        If Trim(txt_nbJugador.Text) <> "" Then
            ' A name that already holds "%" is used as the exact LIKE pattern. Otherwise it is
            ' wrapped on both sides to match anywhere. For example, "ramos" gives LIKE '%ramos%',
            ' while "RA%" matches only names starting with RA.
            If InStr(txt_nbJugador.Text, "%") > 0 Then
                Texto2 = Texto2 + " AND nbJugador LIKE '" & FormatMysqlText(txt_nbJugador.Text) & "'"
            Else
                Texto2 = Texto2 + " AND nbJugador LIKE '%" & FormatMysqlText(txt_nbJugador.Text) & "%'"
            End If
        End If
        If Trim(txt_ncJugador.Text) <> "" Then
            If InStr(txt_ncJugador.Text, "%") > 0 Then
                Texto2 = Texto2 + " AND ncJugador LIKE '" & FormatMysqlText(txt_ncJugador.Text) & "'"
            Else
                Texto2 = Texto2 + " AND ncJugador LIKE '%" & FormatMysqlText(txt_ncJugador.Text) & "%'"
            End If
        End If
        ' Combo items are late-bound here, so the selected item must expose an indice member. Its
        ' value is inserted unquoted, as a number.
        If cb_idConcepto2.SelectedIndex <> -1 Then Texto2 = Texto2 & " AND idConcepto2 = " & cb_idConcepto2.SelectedItem.indice.ToString
        If Trim(txt_Peso.Text) <> "" Then Texto2 = Texto2 + " AND Peso = '" & FormatMysqlText(Trim(txt_Peso.Text)) & "'"
        If Trim(txt_Altura.Text) <> "" Then Texto2 = Texto2 + " AND Altura = '" & FormatMysqlText(Trim(txt_Altura.Text)) & "'"
        If Trim(txt_PaisNac.Text) <> "" Then Texto2 = Texto2 + " AND JUG.PaisNac = '" & FormatMysqlText(txt_PaisNac.Text) & "'"
        ' Province and locality get no automatic "%" wrapping. Without a typed "*", they match
        ' only the exact text.
        If Trim(txt_ProvinciaNac.Text) <> "" Then Texto2 = Texto2 + " AND ProvinciaNac LIKE '" & FormatMysqlText(txt_ProvinciaNac.Text) & "'"
        If Trim(txt_LocalidadNac.Text) <> "" Then Texto2 = Texto2 + " AND LocalidadNac LIKE '" & FormatMysqlText(txt_LocalidadNac.Text) & "'"
        ' A date typed as day-month-year is reordered by Formatear_Fechas into year-month-day
        ' before the comparison.
        If Trim(txt_FechaNac.Text) <> "" Then Texto2 = Texto2 + " AND FechaNac = '" & Formatear_Fechas(txt_FechaNac.Text, "D-M-A", "AMD") & "'"

        If cb_idDemarcacionDet.SelectedIndex <> -1 Then Texto2 = Texto2 & " AND idDemarcacionDet = " & cb_idDemarcacionDet.SelectedItem.indice.ToString
        If cb_idDemarcacion.SelectedIndex <> -1 Then Texto2 = Texto2 & " AND idDemarcacion = " & cb_idDemarcacion.SelectedItem.indice.ToString

        If Trim(txt_Dorsal.Text) <> "" Then Texto2 = Texto2 + " AND Dorsal = '" & FormatMysqlText(Trim(txt_Dorsal.Text)) & "'"
        If Trim(txt_InternacionalNro.Text) <> "" Then Texto2 = Texto2 + " AND InternacionalNro = '" & FormatMysqlText(Trim(txt_InternacionalNro.Text)) & "'"
        If Trim(txt_InternacionalDebut.Text) <> "" Then Texto2 = Texto2 + " AND InternacionalDebut = '" & Formatear_Fechas(txt_InternacionalDebut.Text, "D-M-A", "AMD") & "'"
        If Trim(txt_Pais.Text) <> "" Then Texto2 = Texto2 + " AND JUG.Pais = '" & FormatMysqlText(txt_Pais.Text) & "'"
        If Trim(txt_DorsalSeleccion.Text) <> "" Then Texto2 = Texto2 + " AND DorsalSeleccion = '" & FormatMysqlText(Trim(txt_DorsalSeleccion.Text)) & "'"
        If cb_idEquipoPlantilla.SelectedIndex <> -1 Then Texto2 = Texto2 & " AND idEquipoPlantilla = " & cb_idEquipoPlantilla.SelectedItem.indice.ToString

        If cb_idDemarcacion.SelectedIndex <> -1 Then Texto2 = Texto2 & " AND idDemarcacion = " & cb_idDemarcacion.SelectedItem.indice.ToString

        ' A team id limits the search to that team and goes through CInt, so it must be numeric.
        ' When iProcedencia is 6, -1 is passed instead.
        If Trim(txtidEquipo.Text) <> "" Then
            Select Case iProcedencia
                Case 6
                    ' buscamos por nombre del jugador independientemente de su club
                    Cargar_Jugadores_DataGrid(dgvJug, -1, cbTipoEquipo.SelectedItem.indice, Texto2, True)
                Case Else
                    Cargar_Jugadores_DataGrid(dgvJug, CInt(txtidEquipo.Text), cbTipoEquipo.SelectedItem.indice, Texto2, True)
            End Select
        Else
            ' With no team, at least one criterion is required. An empty fragment stops the search
            ' here, before the grid is touched.
            If Texto2 = "" Then
                MsgBox("DEBE ELEGIR ALGÚN CRITERIO DE BÚSQUEDA", vbExclamation, "")
                Exit Sub
            Else
                Cargar_Jugadores_DataGrid(dgvJug, -1, cbTipoEquipo.SelectedItem.indice, Texto2, True)
            End If
        End If

        ' The total is read from the grid after loading. The grid group box is expanded only when
        ' rows were found.
        txtTotalJug.Text = dgvJug.RowCount.ToString
        If dgvJug.RowCount = 0 Then
            MsgBox("NO SE HA ENCONTRADO NINGÚN JUGADOR CON LOS CRITERIOS DE BÚSQUEDA INTRODUCIDOS", vbExclamation, "")
        Else
            Maximizar_Minimizar_GroupBox(True, Me, GroupBoxDGV, GroupBoxNOM, dgvJug)
        End If
    End Sub

    ''' <summary>
    ''' Nothing is saved unless Chequear_Campos("M") returns True. That function shows its own
    ''' message on each failure.
    ''' </summary>
    Private Sub btnModificar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnModificar.Click

        If Chequear_Campos("M") = True Then
            Grabar_Jugadores("M")
            ' The saved player, team and demarcation are copied to the _Motor variables. The
            ' demarcation stays 0 when no item is selected.
            idJugador_Motor = Trim(txt_idJugador.Text)
            idEquipo_Motor = Trim(txt_idEquipo.Text)
            idDemarcacion_Motor = 0
            If cb_idDemarcacion.SelectedIndex >= 0 Then idDemarcacion_Motor = cb_idDemarcacion.SelectedItem.indice
            ' chkNoRefresh chooses which of the two grid updates follows the "M" save.
            If chkNoRefresh.Checked = True Then
                Mover_Datos_Jugadores_al_Grid("M")
            Else
                Mostrar_Datos_Equipo_Jugadores("M")
            End If
            MsgBox("JUGADOR MODIFICADO", 64, "")
            ' Fields are cleared only after a successful save. A failed check leaves the input in
            ' place for correction.
            Limpiar_Campos()
        End If

    End Sub

    Private Sub btnEliminar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEliminar.Click
        Dim sel As Odbc.OdbcCommand
        Dim sSQL As String

        ' SiNo holds the answer. Any reply other than No goes on to the delete.
        SiNo = MsgBox("SE VA A ELIMINAR EL JUGADOR DE LA BASE DE DATOS" & Chr(13) & Chr(13) & "¿ESTÁS SEGURO ?", vbQuestion + vbYesNo)

        If SiNo = vbNo Then Exit Sub

        sSQL = "DELETE FROM Jugadores"
        ' The id is bound through the positional "?" marker, not concatenated into the SQL text.
        sSQL = sSQL & " WHERE idJugador = ?"

        Try
            sel = New OdbcCommand(sSQL, odbcMysql)
            sel.Parameters.AddWithValue("@idJugador", Trim(txt_idJugador.Text))
            sel.ExecuteNonQuery()
        Catch ex2 As Exception
            MsgBox("sql = " & Trim(sSQL) & ", Err: " & ex2.ToString)
            Exit Sub
        End Try

        MsgBox("JUGADOR DADO DE BAJA", 64, "")

    End Sub

End Class
