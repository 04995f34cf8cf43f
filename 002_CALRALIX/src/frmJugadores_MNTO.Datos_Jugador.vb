' Drives a player maintenance form. Picking a team in dgvEqu loads its players into dgvJug, and
' the player row selected through iRowItem fills the edit fields from the Jugadores table over the
' shared odbcMysql connection. Limpiar_Campos and Activar_Desactivar_Botones switch the form
' between entry mode (accept enabled, id editable) and view mode (modify, delete and team-change
' buttons enabled). Behaviour branches on the shared CodigoDeporte, iProcedencia and Nivel_Usuario
' values, so one form serves sports with and without teams. btnAceptar_Click validates, saves,
' refreshes the grids and can pass the new player to the competition form.
Partial Public Class frmJugadores_MNTO
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Needs a valid iRowItem in dgvJug. The query uses that row's idJugador, but the shirt number
    ''' and team name and abbreviation are read from the grid row, not from the database record.
    ''' </summary>
    Public Sub Mostrar_Datos_Jugador()

        ' Clearing first puts the form in entry mode. The buttons are switched to view mode at the
        ' end, after the fields are filled.
        Limpiar_Campos()
        Maximizar_Minimizar_GroupBox(False, Me, GroupBoxDGV, GroupBoxNOM, dgvJug)
        Dim sqltmp As String = "SELECT * FROM Jugadores"
        ' The ? placeholder is an ODBC positional parameter, so the name passed to AddWithValue is
        ' not used for binding; only the order of parameters counts.
        sqltmp = sqltmp & " WHERE idJugador = ?"
        Dim sIdJugador As String = Trim(dgvJug.Rows(iRowItem).Cells("idJugador").Value)
        Dim dtb1 As New DataTable
        Dim dap1 As Odbc.OdbcDataAdapter
        ' If the query fails, the error is shown and the method returns before the buttons are
        ' touched, which leaves the form cleared and in entry mode.
        Try
            dap1 = New Odbc.OdbcDataAdapter(sqltmp, odbcMysql)
            dap1.SelectCommand.Parameters.AddWithValue("@idJugador", sIdJugador)
            dap1.Fill(dtb1)
            dap1.Dispose()
        Catch ex As Exception
            MsgBox(", sqltmp = " & sqltmp & ". Err: " & ex.ToString)
            Exit Sub
        End Try

        ' When no row matches, the fields stay cleared, but the code below still switches the
        ' buttons to view mode.
        If dtb1.Rows.Count > 0 Then
            txt_nbJugador.Text = dtb1.Rows(0).Item("nbJugador")
            txt_ncJugador.Text = dtb1.Rows(0).Item("ncJugador")
            txt_abrJugador.Text = dtb1.Rows(0).Item("abrJugador")

            txt_idJugador.Text = dtb1.Rows(0).Item("idJugador")
            txt_idJugadorOpta.Text = dtb1.Rows(0).Item("idJugadorOpta")
            txt_idJugadorWeb.Text = dtb1.Rows(0).Item("idJugadorGSM")

            txt_idEquipo.Text = dtb1.Rows(0).Item("idEquipo")
            ' The same idEquipo goes both to the detail field and to the team search field.
            txtidEquipo.Text = dtb1.Rows(0).Item("idEquipo")     ' en ficha de jugador
            txt_nbEquipo.Text = dgvJug.Rows(iRowItem).Cells("nbEquipo").Value
            txt_abrEquipo.Text = dgvJug.Rows(iRowItem).Cells("abrEquipo").Value

            txt_Altura.Text = dtb1.Rows(0).Item("Altura")
            txt_Peso.Text = dtb1.Rows(0).Item("Peso")

            ' Each combo is matched by comparing its items' indice with the stored code. Resetting
            ' to -1 first means an unmatched code leaves the combo empty instead of showing the
            ' previous player's value.
            cb_idConcepto2.Text = ""
            cb_idConcepto2.SelectedIndex = -1
            For q As Int16 = 0 To cb_idConcepto2.Items.Count - 1
                If cb_idConcepto2.Items(q).indice = dtb1.Rows(0).Item("idConcepto2") Then
                    cb_idConcepto2.SelectedIndex = q
                    Exit For
                End If
            Next

            ' Selecting the birth country fires cb_PaisNac_SelectedIndexChanged, which also sets
            ' cb_Pais and reloads the province combo. That is why the province is matched only
            ' after this loop, and why cb_Pais is set again later from its own column.
            cb_PaisNac.SelectedIndex = -1
            cb_PaisNac.Text = ""
            For m As Int16 = 0 To cb_PaisNac.Items.Count - 1
                If cb_PaisNac.Items(m).indice = dtb1.Rows(0).Item("PaisNac") Then
                    cb_PaisNac.SelectedIndex = m
                    Exit For
                End If
            Next

            txt_LocalidadNac.Text = dtb1.Rows(0).Item("LocalidadNac")

            txt_ProvinciaNac.Text = dtb1.Rows(0).Item("ProvinciaNac")
            ' The province combo is visible only when the birth country has provinces loaded. It
            ' is matched by name against the stored text; otherwise the free-text field alone
            ' shows the value.
            If cb_ProvinciaNac.Visible = True Then
                cb_ProvinciaNac.SelectedIndex = -1
                cb_ProvinciaNac.Text = ""
                For n As Int16 = 0 To cb_ProvinciaNac.Items.Count - 1
                    If cb_ProvinciaNac.Items(n).nombre = txt_ProvinciaNac.Text Then
                        cb_ProvinciaNac.SelectedIndex = n
                        Exit For
                    End If
                Next
            End If

            ' A four-character value is taken as a bare year and shown unchanged (1987 stays
            ' 1987). Any other value is reordered from year-month-day to day-month-year.
            If Len(dtb1.Rows(0).Item("FechaNac")) = 4 Then
                txt_FechaNac.Text = Trim(dtb1.Rows(0).Item("FechaNac"))
            Else
                txt_FechaNac.Text = Formatear_Fechas(dtb1.Rows(0).Item("FechaNac"), "AMD", "D-M-A")
            End If

            ' These sport codes show no shirt number.
            Select Case CodigoDeporte
                Case 9, 10, 11, 109, 111, 211
                Case Else
                    txt_Dorsal.Text = dgvJug.Rows(iRowItem).Cells("Dorsal").Value
            End Select

            ' Positions are skipped only for codes 9, 109 and 111, so codes 10, 11 and 211 have no
            ' shirt number but still get positions.
            Select Case CodigoDeporte
                Case 9, 109, 111
                    ' nada
                Case Else
                    cb_idDemarcacion.SelectedIndex = -1
                    cb_idDemarcacion.Text = ""
                    Dim ie As Int16
                    For ie = 0 To cb_idDemarcacion.Items.Count - 1
                        If cb_idDemarcacion.Items(ie).indice = dtb1.Rows(0).Item("idDemarcacion") Then
                            cb_idDemarcacion.SelectedIndex = ie
                            Exit For
                        End If
                    Next

                    cb_idDemarcacionDet.SelectedIndex = -1
                    cb_idDemarcacionDet.Text = ""
                    For ie = 0 To cb_idDemarcacionDet.Items.Count - 1
                        If cb_idDemarcacionDet.Items(ie).indice = dtb1.Rows(0).Item("idDemarcacionDet") Then
                            cb_idDemarcacionDet.SelectedIndex = ie
                            Exit For
                        End If
                    Next

            End Select

            ' cb_Pais is set from the stored Pais column, which replaces the value the
            ' birth-country handler copied into it earlier.
            cb_Pais.SelectedIndex = -1
            cb_Pais.Text = ""
            For m As Int16 = 0 To cb_Pais.Items.Count - 1
                If cb_Pais.Items(m).indice = dtb1.Rows(0).Item("Pais") Then
                    cb_Pais.SelectedIndex = m
                    Exit For
                End If
            Next

            txt_DorsalSeleccion.Text = dtb1.Rows(0).Item("DorsalSeleccion")

            txt_InternacionalDebut.Text = Formatear_Fechas(dtb1.Rows(0).Item("InternacionalDebut"), "AMD", "D-M-A")

            ' For sport 1, the international count is computed from the player's statistics (the
            ' NPJ total) and locked. For other sports, the stored count is shown and can be
            ' edited.
            If dtb1.Rows(0).Item("idDeporte") = 1 Then
                txt_InternacionalNro.Text = Trim(GetSumEstadisticaJugador(CInt(dtb1.Rows(0).Item("idJugador")), "NPJ"))
                txt_InternacionalNro.Enabled = False
            Else
                txt_InternacionalNro.Text = dtb1.Rows(0).Item("InternacionalNro")
                txt_InternacionalNro.Enabled = True
            End If

            cb_idEquipoPlantilla.SelectedIndex = -1
            cb_idEquipoPlantilla.Text = ""
            For m As Int16 = 0 To cb_idEquipoPlantilla.Items.Count - 1
                If cb_idEquipoPlantilla.Items(m).indice = dtb1.Rows(0).Item("idEquipoPlantilla") Then
                    cb_idEquipoPlantilla.SelectedIndex = m
                    Exit For
                End If
            Next
        End If

        dtb1 = Nothing
        ' Ends in view mode: record buttons enabled and the id locked, whether or not a row was
        ' found.
        Activar_Desactivar_Botones(False)
        txt_idJugador.ReadOnly = True
        btnBajaCompe.Enabled = True

    End Sub

    ''' <summary>
    ''' Resets every field through Limpiar_Campos_Formulario and switches to entry mode. For sport
    ''' 73 only, default values are then filled in.
    ''' </summary>
    Public Sub Limpiar_Campos()
        Call Limpiar_Campos_Formulario(Me)
        Call Activar_Desactivar_Botones(True) ' Habilitamos los botones que permiten hacer accion

        Select Case CodigoDeporte
            Case 73
                Call rellenar_campos_por_defecto()
        End Select

    End Sub

    ''' <summary>
    ''' bActivo True is entry mode: accept enabled where the origin allows it, id editable, record
    ''' buttons disabled. False is the reverse.
    ''' </summary>
    Public Sub Activar_Desactivar_Botones(ByVal bActivo As Boolean)
        ' Origin 6 never enables accept, and neither does origin 5 with sport 1. Any other origin
        ' leaves btnAceptar as it was.
        Select Case iProcedencia
            Case 5
                Select Case CodigoDeporte
                    Case 1
                        btnAceptar.Enabled = False
                    Case Else
                        btnAceptar.Enabled = bActivo
                End Select
            Case 6
                btnAceptar.Enabled = False
        End Select

        btnModificar.Enabled = Not bActivo
        btnEliminar.Enabled = Not bActivo
        ' Only user level 99 can delete. For every other level, btnEliminar stays disabled
        ' whatever bActivo is.
        Select Case Nivel_Usuario
            Case 99

            Case Else
                btnEliminar.Enabled = False
        End Select
        btnCambioEquipo.Enabled = Not bActivo
        btnBajaCompe.Enabled = Not bActivo
        btnCompe.Enabled = Not bActivo

        txt_idJugador.ReadOnly = Not bActivo

        GroupBox_NuevoEquipo.Visible = False
        GroupBox_Botones.Enabled = True
    End Sub

    ''' <summary>
    ''' Copies the birth country code into its text field, mirrors it into cb_Pais, and then reloads
    ''' the provinces filtered by that country.
    ''' </summary>
    Private Sub cb_PaisNac_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cb_PaisNac.SelectedIndexChanged
        If cb_PaisNac.SelectedIndex >= 0 Then
            txt_PaisNac.Text = cb_PaisNac.SelectedItem.indice

            For ii As Int16 = 0 To cb_Pais.Items.Count - 1
                If cb_Pais.Items(ii).indice = cb_PaisNac.SelectedItem.indice Then
                    cb_Pais.SelectedIndex = ii
                    Exit For
                End If
            Next

            Cargar_Tablas_Combo(cb_ProvinciaNac, "Provincias", "Provincia", "idProvincia", "Provincia", -1, "Pais='" & txt_PaisNac.Text & "'", True)
            ' Shows the free-text province field by default and swaps to the combo only when the
            ' country has at least one province.
            cb_ProvinciaNac.Visible = False
            txt_ProvinciaNac.Visible = True
            If cb_ProvinciaNac.Items.Count > 0 Then
                cb_ProvinciaNac.Visible = True
                txt_ProvinciaNac.Visible = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Toggles the team grid, and puts the cursor in the team search box when the grid is shown.
    ''' </summary>
    Private Sub picDgvEqu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picDgvEqu.Click
        If dgvEqu.Visible Then
            dgvEqu.Visible = False
        Else
            dgvEqu.Visible = True
            txtnbEquipo.Focus()
        End If
    End Sub

    ''' <summary>
    ''' A new team type reloads the team grid and both team combos for that type. It then clears the
    ''' form and empties the player grid, so a team must be picked again.
    ''' </summary>
    Private Sub cbTipoEquipo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbTipoEquipo.SelectedIndexChanged
        If cbTipoEquipo.SelectedIndex >= 0 Then
            Cargar_Equipos_DataGrid(dgvEqu, CodigoDeporte, cbTipoEquipo.SelectedItem.indice, "")
            Cargar_Equipos_Combo(cb_idEquipoNuevo, CodigoDeporte, " AND idTipoEquipo = " & Trim(cbTipoEquipo.SelectedItem.indice), False, False)
            Cargar_Equipos_Combo(cb_idEquipoPlantilla, CodigoDeporte, " AND idTipoEquipo = " & Trim(cbTipoEquipo.SelectedItem.indice), False, False)
        End If

        Call Limpiar_Campos()
        txtnbEquipo.Text = "" : txtidEquipo.Text = ""
        dgvJug.DataSource = Nothing
        dgvJug.Refresh()
        txtTotalJug.Text = dgvJug.RowCount.ToString
    End Sub

    Private Sub txtBuscar_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBuscar.TextChanged
        Call Buscar_en_Datagrid(dgvJug, txtBuscar.Text, "nbJugador")
    End Sub

    Private Sub dgvEqu_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvEqu.CellClick
        ' RowIndex is -1 for a header click. The form is cleared in either case, but players load
        ' only for a data row.
        iRowEquipo = e.RowIndex
        Call Limpiar_Campos()

        If iRowEquipo >= 0 Then
            Call Mostrar_Datos_Equipo_Jugadores("C")
            dgvEqu.Visible = False
            Select Case CodigoDeporte
                Case 73
                    Call rellenar_campos_por_defecto()
            End Select
        End If
    End Sub


    Private Sub dgvEqu_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvEqu.CellContentClick

    End Sub

    Private Sub cb_Pais_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cb_Pais.SelectedIndexChanged
        If cb_Pais.SelectedIndex >= 0 Then
            txt_Pais.Text = cb_Pais.SelectedItem.indice
        End If
    End Sub

    ''' <summary>
    ''' Reopens the team grid on a keypress while the search box already holds text.
    ''' </summary>
    Private Sub txtnbEquipo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtnbEquipo.KeyPress
        If Trim(txtnbEquipo.Text) <> "" Then
            If Not dgvEqu.Visible Then
                dgvEqu.Visible = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Handles txtnbEquipo despite its name. Emptying the box clears the form and the player grid;
    ''' any other text filters the team grid by name.
    ''' </summary>
    Private Sub txt_nbEquipo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtnbEquipo.TextChanged
        If Trim(txtnbEquipo.Text) = "" Then
            Call Limpiar_Campos()
            txtidEquipo.Text = ""
            dgvJug.DataSource = Nothing : dgvJug.Refresh()
            txtTotalJug.Text = dgvJug.RowCount.ToString
        Else
            Call Buscar_en_Datagrid(dgvEqu, txtnbEquipo.Text, "nbEquipo")
        End If
    End Sub

    ''' <summary>
    ''' sMovimiento matters only under origin 6. "CE" writes the team chosen in cb_idEquipoNuevo
    ''' into the selected player row, and "BC" marks that row as dropped with idEquipo 9999. Other
    ''' values, such as "C" or "A", change no row.
    ''' </summary>
    Public Sub Mostrar_Datos_Equipo_Jugadores(ByVal sMovimiento As String)

        Select Case CodigoDeporte
            ' These sports have no teams, so players are loaded with idEquipo 0, except under
            ' origin 6, where the grid is left as it is.
            Case 12, 14, 19, 21, 33, 42, 72, 112, 114, 119, 121, 133, 136, 142, 172, 212, 219, 272
                ' No Hay equipos
                txtnbEquipo.Text = ""
                txtidEquipo.Text = "0"
                If iProcedencia <> 6 Then
                    Cargar_Jugadores_DataGrid(dgvJug, txtidEquipo.Text, cbTipoEquipo.SelectedItem.indice, "", True)
                End If
            Case Else
                If iProcedencia = 6 Then
                    txtnbEquipo.Text = ""         ' Dejamos esto vacio para que nos obligue a localizar el equipo
                    txtidEquipo.Text = "0"
                    Select Case sMovimiento

                        Case "CE"   ' Cambio de Equipo
                            dgvJug.Rows(iRowItem).Cells("nbEquipo").Value = cb_idEquipoNuevo.SelectedItem.NOMBRE
                            dgvJug.Rows(iRowItem).Cells("idEquipo").Value = cb_idEquipoNuevo.SelectedItem.INDICE

                        Case "BC"
                            dgvJug.Rows(iRowItem).Cells("nbEquipo").Value = "* BAJA *"
                            dgvJug.Rows(iRowItem).Cells("idEquipo").Value = "9999"

                    End Select

                Else
                    ' In this branch, iRowEquipo must point at a valid dgvEqu row.
                    txtnbEquipo.Text = dgvEqu.Rows(iRowEquipo).Cells("nbEquipo").Value
                    txtidEquipo.Text = dgvEqu.Rows(iRowEquipo).Cells("idEquipo").Value
                    Cargar_Jugadores_DataGrid(dgvJug, txtidEquipo.Text, cbTipoEquipo.SelectedItem.indice, "", True)
                End If
        End Select


        ' The count is refreshed in every branch, including those that did not reload the grid.
        txtTotalJug.Text = dgvJug.RowCount.ToString
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Call Limpiar_Campos()
    End Sub

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        ' Nothing is saved or changed unless Chequear_Campos("A") passes.
        If Chequear_Campos("A") = True Then
            Call Grabar_Jugadores("A")
            ' Fills the team fields after saving, from dgvEqu row iRowEquipo for team sports or
            ' blanked with id 0 for sports without teams, because the _Motor values below are read
            ' from them.
            Select Case CodigoDeporte
                Case 12, 14, 19, 21, 33, 42, 72, 112, 114, 119, 121, 133, 136, 142, 172, 212, 219, 272
                    txt_nbEquipo.Text = ""
                    txt_abrEquipo.Text = ""
                    txt_idEquipo.Text = "0"
                Case Else
                    txt_nbEquipo.Text = dgvEqu.Rows(iRowEquipo).Cells("nbEquipo").Value
                    txt_abrEquipo.Text = dgvEqu.Rows(iRowEquipo).Cells("abrEquipo").Value
                    txt_idEquipo.Text = txtidEquipo.Text
            End Select

            ' CInt throws if the id field is empty or not numeric, and the same holds for the team
            ' field below.
            idJugador_Motor = CInt(Trim(txt_idJugador.Text))
            ' Grabamos el idEquipo - Si no hay equipo y por tanto NO tiene, habremos grabado el idEquipo.
            idEquipo_Motor = CInt(Trim(txt_idEquipo.Text))
            ' The position defaults to 0 when none is selected.
            idDemarcacion_Motor = 0
            If cb_idDemarcacion.SelectedIndex >= 0 Then
                idDemarcacion_Motor = CInt(cb_idDemarcacion.SelectedItem.indice)
            End If
            Cargar_Jugadores_DataGrid(dgvJug, CodigoDeporte, cbTipoEquipo.SelectedItem.indice, "", True)

            Mostrar_Datos_Equipo_Jugadores("A")

            ' Clears the selected row index after the grids have been refreshed.
            iRowItem = -1
            MsgBox("JUGADOR DADO DE ALTA", MsgBoxStyle.Information, "")

            ' For these sports, answering yes sets iProcedencia to 109 while the competition form
            ' is brought forward and switches competition. The previous origin is then restored.
            Select Case CodigoDeporte
                Case 9, 10, 11, 109, 111, 211
                    SiNo = CInt(MsgBox("¿ QUIERES AÑADIR ESTE JUGADOR A UNA COMPETICIÓN ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo))
                    If SiNo = vbYes Then
                        Dim Procedencia As Int16 = iProcedencia
                        iProcedencia = 109          ' Competiciones
                        frmJug_MDI.Reorganizar_Formularios(frmJug_MOTOR, "menuFrmJUG_Motor")
                        frmJug_MOTOR.Cambiar_de_Competicion()
                        iProcedencia = Procedencia
                    End If
            End Select
            ' Returns the form to entry mode for the next new player.
            Call Limpiar_Campos()

        End If

    End Sub

End Class
