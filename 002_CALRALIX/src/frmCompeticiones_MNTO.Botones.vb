Imports System.Data.Odbc

Partial Public Class frmCompeticiones_MNTO
    Inherits System.Windows.Forms.Form

    Private Sub dgvCompe_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvCompe.CellClick

        'OJO!!! CON QUE EL RowIndex SALVO EN EL CLICK, AUNQUE ORDENE CAMBIOS DE COLUMIAS POSICIONES
        'EL VALOR QUE QUEDA SALVAGUARDADO EN EL MOMENTO DEL CLICK, NUNCA CAMBIARA DE CLICK, es mas eso lo necesito 
        'aqui para trabajar con el evento del raton.
        'AUNQUE TU, DESPUES DE DARLE A CLICK, ALTERAS, LA ORDENACION AUMENTANDO O DISMINUYENDO LA POSICION 
        'DONDE SE QUEDA EL RowIndex SIGUE SIENDO EL MISMO AUNQUE SE PUEDAN ALTERAR DE FORMA RELATIVA LAS FILAS.


        'SINO SE HA DADO A NINGUNA FILA, DETECTO EL CLICK ESTABA FUERA DE UNA FILA QUE CONTIENE DADOS
        'EN TODO CASO TIENES UN ROW INDEX TOTALMENTE VALIDADO.
        If e.RowIndex >= 0 Then
            ' The row is kept in iRowItem so every read below comes from the same row.
            iRowItem = dgvCompe.CurrentCell.RowIndex
            'LIMPIO LOS CAMPOS DE DATOS DEL FORMULARIO ANTE DE LLENARLO DE LOS DATOS SELECCIONADOS EN EL GRID
            Limpiar_Campos()
            Maximizar_Minimizar_GroupBox(False)
            ' The idDeporte cell value is used directly as the index into Array_Deportes, so
            ' it must be a valid index there.
            GroupBoxNOM.Text = "Competición de " & Array_Deportes(dgvCompe.Rows(iRowItem).Cells("idDeporte").Value).sDes
            txt_nbCompe.Text = dgvCompe.Rows(iRowItem).Cells("nbCompe").Value
            txt_nbCompeOficial.Text = dgvCompe.Rows(iRowItem).Cells("nbCompeOficial").Value
            txt_idCompe.Text = dgvCompe.Rows(iRowItem).Cells("idCompe").Value
            txt_idCompeUnico.Text = dgvCompe.Rows(iRowItem).Cells("idCompeUnico").Value
            cb_idDirectosOpta.SelectedIndex = -1
            ' Index -1 was set first, so a stored value with no matching indice leaves the
            ' combo empty instead of showing the previous competition's choice. The Int16
            ' counter limits the loop to 32767 items.
            For g As Int16 = 0 To cb_idDirectosOpta.Items.Count - 1
                If cb_idDirectosOpta.Items(g).indice = dgvCompe.Rows(iRowItem).Cells("idDirectosOpta").Value Then
                    cb_idDirectosOpta.SelectedIndex = g : Exit For
                End If
            Next
            txt_idSeasonOpta.Text = dgvCompe.Rows(iRowItem).Cells("idSeasonOpta").Value
            txt_idCompeOpta.Text = dgvCompe.Rows(iRowItem).Cells("idCompeOpta").Value
            txt_idSeasonGSM.Text = dgvCompe.Rows(iRowItem).Cells("idSeasonGsm").Value
            txt_idCompeGSM.Text = dgvCompe.Rows(iRowItem).Cells("idCompeGsmUnico").Value
            txt_idCompeSDAPI.Text = dgvCompe.Rows(iRowItem).Cells("idCompeSDAPI").Value
            txt_Temporada.Text = dgvCompe.Rows(iRowItem).Cells("Temporada").Value
            'comboBox chkNacional
            cb_chkNacional.SelectedIndex = -1
            For g As Int16 = 0 To cb_chkNacional.Items.Count - 1
                If cb_chkNacional.Items(g).indice = dgvCompe.Rows(iRowItem).Cells("chkNacional").Value Then
                    cb_chkNacional.SelectedIndex = g : Exit For
                End If
            Next
            'comboBox cb_Pais
            'Pais de la Competición
            cb_Pais.SelectedIndex = -1
            For g As Int16 = 0 To cb_Pais.Items.Count - 1
                If cb_Pais.Items(g).indice = dgvCompe.Rows(iRowItem).Cells("Pais").Value Then
                    cb_Pais.SelectedIndex = g : Exit For
                End If
            Next
            'comboBox opcAgencia
            'Competición visible en la Agendad
            cb_opcAgencia.SelectedIndex = -1
            For g As Int16 = 0 To cb_opcAgencia.Items.Count - 1
                If cb_opcAgencia.Items(g).indice = dgvCompe.Rows(iRowItem).Cells("opcAgencia").Value Then
                    cb_opcAgencia.SelectedIndex = g : Exit For
                End If
            Next
            txt_FechaInicio.Text = Formatear_Fechas(dgvCompe.Rows(iRowItem).Cells("FechaInicio").Value, "AMD", "D-M-A")
            txt_FechaFin.Text = Formatear_Fechas(dgvCompe.Rows(iRowItem).Cells("FechaFin").Value, "AMD", "D-M-A")
            cb_idCategoriaAgenda.SelectedIndex = -1
            For g As Int16 = 0 To Me.cb_idCategoriaAgenda.Items.Count - 1
                If cb_idCategoriaAgenda.Items(g).indice = dgvCompe.Rows(iRowItem).Cells("idCategoriaAgenda").Value Then
                    cb_idCategoriaAgenda.SelectedIndex = g : Exit For
                End If
            Next
            'comboBox idEstado
            'Estado de la competición
            cb_idEstado.SelectedIndex = -1
            For g As Int16 = 0 To cb_idEstado.Items.Count - 1
                If cb_idEstado.Items(g).indice = dgvCompe.Rows(iRowItem).Cells("idEstado").Value Then
                    cb_idEstado.SelectedIndex = g : Exit For
                End If
            Next
            txt_PaginaWeb.Text = dgvCompe.Rows(iRowItem).Cells("PaginaWeb").Value
            'comboBox idTipoCompe
            'Tipo de competición
            cb_idTipoCompe.SelectedIndex = -1
            For g As Int16 = 0 To cb_idTipoCompe.Items.Count - 1
                ' This is the only combo compared after Trim on both sides, so stored type
                ' codes with surrounding spaces still match.
                If Trim(cb_idTipoCompe.Items(g).indice) = Trim(dgvCompe.Rows(iRowItem).Cells("idTipoCompe").Value) Then
                    cb_idTipoCompe.SelectedIndex = g : Exit For
                End If
            Next
            'comboBox cb_idTipoEquipo
            'Tipo de miembros que juegan la competición
            cb_idTipoEquipo.SelectedIndex = -1
            ' Setting this index raises SelectedIndexChanged, which refills cb_Division for
            ' the loaded team type. The team type must therefore be set before the Division
            ' loop below, or that loop would search the previous competition's division list.
            For g As Int16 = 0 To cb_idTipoEquipo.Items.Count - 1
                If cb_idTipoEquipo.Items(g).indice = dgvCompe.Rows(iRowItem).Cells("idTipoEquipo").Value Then
                    cb_idTipoEquipo.SelectedIndex = g : Exit For
                End If
            Next
            'comboBox Division
            'Division a la que pertenece la Competición
            cb_Division.SelectedIndex = -1
            For g As Int16 = 0 To cb_Division.Items.Count - 1
                If cb_Division.Items(g).indice = dgvCompe.Rows(iRowItem).Cells("Division").Value Then
                    cb_Division.SelectedIndex = g : Exit For
                End If
            Next
            'comboBox idTipoEstadio
            cb_idTipoEstadio.SelectedIndex = -1
            For g As Int16 = 0 To cb_idTipoEstadio.Items.Count - 1
                If cb_idTipoEstadio.Items(g).indice = dgvCompe.Rows(iRowItem).Cells("idTipoEstadio").Value Then
                    cb_idTipoEstadio.SelectedIndex = g : Exit For
                End If
            Next
            'comboBox idTipoFicha
            'Tipo de fichas para miembros participantes 
            cb_idTipoFicha.SelectedIndex = -1
            For g As Int16 = 0 To cb_idTipoFicha.Items.Count - 1
                If cb_idTipoFicha.Items(g).indice = dgvCompe.Rows(iRowItem).Cells("idTipoFicha").Value Then
                    cb_idTipoFicha.SelectedIndex = g : Exit For
                End If
            Next
            'comboBox idTipoPrevia
            'Tipo de Previa de Jornada 5 partidos o 9
            cb_idTipoPrevia.SelectedIndex = -1
            For g As Int16 = 0 To cb_idTipoPrevia.Items.Count - 1
                If cb_idTipoPrevia.Items(g).indice = dgvCompe.Rows(iRowItem).Cells("idTipoPrevia").Value Then
                    cb_idTipoPrevia.SelectedIndex = g : Exit For
                End If
            Next
            'comboBox idTipoClasificacion
            'Fichero de Clasificación si tiene fase final
            cb_idTipoClasificacion.SelectedIndex = -1
            For g As Int16 = 0 To cb_idTipoClasificacion.Items.Count - 1
                If cb_idTipoClasificacion.Items(g).indice = dgvCompe.Rows(iRowItem).Cells("idTipoClasificacion").Value Then
                    cb_idTipoClasificacion.SelectedIndex = g : Exit For
                End If
            Next
            'chk_chkOndenOctavos
            chk_chkOndenOctavos.Checked = Convert.ToBoolean(dgvCompe.Rows(iRowItem).Cells("chkOndenOctavos").Value)
            'ChkManual
            ChkManual.Checked = False
            ' Int drops any fraction of the idTipoClasificacion value. 1000 to 9999 and
            ' anything above 10000 tick ChkManual. For example, 1500 and 10001 tick it, while
            ' 500 and exactly 10000 leave it unticked.
            Dim idTipoClasificacion As Object = Int(dgvCompe.Rows(iRowItem).Cells("idTipoClasificacion").Value)
            If idTipoClasificacion >= 1000 AndAlso idTipoClasificacion <= 9999 Then
                ChkManual.Checked = True
            ElseIf idTipoClasificacion > 10000 Then
                ChkManual.Checked = True
            End If
            'txt_NJornadas
            Dim idTipoCompe As Object
            ' If the stored idTipoCompe matched no combo item, txt_NJornadas keeps whatever
            ' Limpiar_Campos left in it.
            If cb_idTipoCompe.SelectedIndex >= 0 Then
                idTipoCompe = cb_idTipoCompe.SelectedItem.indice
                ' Types 2, 6 and 11 take the round count from Sacar_Numero_Fases instead of
                ' the NJornadas column. These are the same types for which btnAceptar opens
                ' the phases form.
                If idTipoCompe = 2 OrElse idTipoCompe = 11 OrElse idTipoCompe = 6 Then
                    txt_NJornadas.Text = Sacar_Numero_Fases()
                Else
                    txt_NJornadas.Text = dgvCompe.Rows(iRowItem).Cells("NJornadas").Value
                End If
            End If
            'txt_PuntosGanar
            'Puntos que valen los triunfos en la liga
            txt_PuntosGanar.Text = dgvCompe.Rows(iRowItem).Cells("PuntosGanar").Value
            'txt_PuntosEmpatar
            'Puntos que valen los empates en la liga
            txt_PuntosEmpatar.Text = dgvCompe.Rows(iRowItem).Cells("PuntosEmpatar").Value
            'txt_PuntosPerder
            'Puntos que valen las derrotas en la liga
            txt_PuntosPerder.Text = dgvCompe.Rows(iRowItem).Cells("PuntosPerder").Value
            'txt_NTitulares
            'Número de titulares que juegan los partidos
            txt_NTitulares.Text = dgvCompe.Rows(iRowItem).Cells("NTitulares").Value
            'txt_NReservas
            'Número de reservas que juegan
            txt_NReservas.Text = dgvCompe.Rows(iRowItem).Cells("NReservas").Value
            'cb_Cambios
            'Número de cambios que se permiten
            cb_Cambios.SelectedIndex = -1
            For g As Int16 = 0 To cb_Cambios.Items.Count - 1
                If cb_Cambios.Items(g).indice = dgvCompe.Rows(iRowItem).Cells("Cambios").Value Then
                    cb_Cambios.SelectedIndex = g : Exit For
                End If
            Next

            'comboBox opcClasificacion
            'Opción clasificación normal o simple
            cb_opcClasificacion.SelectedIndex = -1
            For g As Int16 = 0 To cb_opcClasificacion.Items.Count - 1
                If cb_opcClasificacion.Items(g).indice = dgvCompe.Rows(iRowItem).Cells("opcClasificacion").Value Then
                    cb_opcClasificacion.SelectedIndex = g : Exit For
                End If
            Next
            'comboBox opcCarrusel
            'Competición visible en Carrusel de resultados
            cb_opcCarrusel.SelectedIndex = -1
            For g As Int16 = 0 To cb_opcCarrusel.Items.Count - 1
                If cb_opcCarrusel.Items(g).indice = dgvCompe.Rows(iRowItem).Cells("opcCarrusel").Value Then
                    cb_opcCarrusel.SelectedIndex = g : Exit For
                End If
            Next
            'comboBox opcResultados
            'Según que web sólo siguen parte de las competiciones
            cb_opcResultados.SelectedIndex = -1
            For g As Int16 = 0 To cb_opcResultados.Items.Count - 1
                If cb_opcResultados.Items(g).indice = dgvCompe.Rows(iRowItem).Cells("opcResultados").Value Then
                    cb_opcResultados.SelectedIndex = g : Exit For
                End If
            Next
            'comboBox chkPF5
            cb_chkPF5.SelectedIndex = -1
            For g As Int16 = 0 To cb_chkPF5.Items.Count - 1
                If cb_chkPF5.Items(g).indice = dgvCompe.Rows(iRowItem).Cells("chkPF5").Value Then
                    cb_chkPF5.SelectedIndex = g : Exit For
                End If
            Next
            'comboBox idTemporada
            'Temporada en la que se juega la competición anual, bianual, 1º o 2º Semestre
            cb_idTemporada.SelectedIndex = -1
            For g As Int16 = 0 To cb_idTemporada.Items.Count - 1
                If cb_idTemporada.Items(g).indice = dgvCompe.Rows(iRowItem).Cells("idTemporada").Value Then
                    cb_idTemporada.SelectedIndex = g : Exit For
                End If
            Next
            'comboBox idCategoria
            'Profesional o Aficcionado
            cb_idCategoria.SelectedIndex = -1
            For g As Int16 = 0 To cb_idCategoria.Items.Count - 1
                If cb_idCategoria.Items(g).indice = dgvCompe.Rows(iRowItem).Cells("idCategoria").Value Then
                    cb_idCategoria.SelectedIndex = g : Exit For
                End If
            Next
            'Pongo la clave del partido en Modo Lectura
            Activar_Desactivar_Botones(False)
            ' The key stays read-only once loaded, so modify and delete act on the loaded
            ' idCompe.
            txt_idCompe.ReadOnly = True
            ' Only level 99 may edit the name. The same level is required for delete in
            ' btnEliminar_Click.
            Select Case Nivel_Usuario
                Case 99
                    txt_nbCompe.Enabled = True
                Case Else
                    txt_nbCompe.Enabled = False
            End Select

        End If

    End Sub

    Private Sub txtBuscar_TextChanged(sender As Object, e As EventArgs) Handles txtBuscar.TextChanged

        ' The grid is filtered on the nbCompe column on every keystroke.
        Buscar_en_Datagrid(dgvCompe, txtBuscar.Text, "nbCompe")

    End Sub

    ''' <summary>
    ''' The division list depends on team type and sport. Types 1 and 3 use concept 5. Type 2
    ''' uses 5 for sports 9 and 109 and 12 for other sports. Sports 10 and 11 always use 13,
    ''' overriding the team type. Any other team type in other sports leaves idConcepto at 0.
    ''' </summary>
    Sub Cargar_Combo_Division()

        Dim idConcepto As Integer

        'Las Ligas Profesionales solo pueden ser las primeras en Futbol, Baloncesto y Futsal
        'Ademas las Ligas Amateur y las ligas de Iberdrola solo llegan hasta la tercera división en Futbol
        Select Case cb_idTipoEquipo.SelectedItem.indice
            Case 1, 3
                idConcepto = 5
            Case 2
                Select Case CodigoDeporte
                    Case 9, 109
                        idConcepto = 5
                    Case Else
                        idConcepto = 12
                End Select
        End Select
        'Las ligas de ascenso en Baloncesto y Futsal llegan hasta la segunda división
        Select Case CodigoDeporte
            Case 10, 11
                idConcepto = 13
        End Select

        ' The filter string is "0," plus the sport code, for example "0,9" for sport 9.
        Cargar_Conceptos_Deportes_Combo(cb_Division, idConcepto, "0," & Trim(CodigoDeporte), "idConcepto", "", "-1")


    End Sub
    Private Sub cb_idTipoEquipo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cb_idTipoEquipo.SelectedIndexChanged
        ' Setting SelectedIndex to -1 also raises this event, and nothing must be loaded then.
        If cb_idTipoEquipo.SelectedIndex >= 0 Then
            Cargar_Combo_Division()
        End If
    End Sub
    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        Limpiar_Campos()

    End Sub
    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click

        If Chequear_Campos("A") = True Then
            If Grabar_Competiciones("A") = True Then
                ' Phases are only opened after a successful save, and only for types 2, 6 and
                ' 11. The dialog is modal, so the grid reload waits until it closes.
                Select Case cb_idTipoCompe.SelectedItem.indice
                    Case 2, 6, 11
                        frmCom_FAS = New frmCompeticiones_FASES
                        frmCom_FAS.ShowDialog()
                        frmCom_FAS = Nothing
                End Select
            Else
                Exit Sub
            End If
            Cargar_Competiciones_DataGrid(dgvCompe, CodigoDeporte, 0, "")
            MsgBox("COMPETICIÓN DADA DE ALTA", vbInformation, "")
            Limpiar_Campos()
        Else
            Exit Sub
        End If

    End Sub

    Private Sub btnModificar_Click(sender As Object, e As EventArgs) Handles btnModificar.Click

        If Chequear_Campos("M") = True Then
            If Grabar_Competiciones("M") = False Then Exit Sub
            ' With chkNoRefresh ticked, the grid is not reloaded from the database.
            ' Mover_Datos_Competiciones_al_Grid is called instead.
            If chkNoRefresh.Checked Then
                Mover_Datos_Competiciones_al_Grid()
            Else
                Cargar_Competiciones_DataGrid(dgvCompe, CodigoDeporte, 0, "")
            End If
            MsgBox("COMPETICIÓN MODIFICADA", vbInformation, "")
            Limpiar_Campos()
        Else
            Exit Sub
        End If
    End Sub
    Private Sub btnEliminar_Click(sender As Object, e As EventArgs) Handles btnEliminar.Click

        Dim sql As String
        ' Delete requires level 99. Any other level only gets the message below.
        If Nivel_Usuario = 99 Then
            SiNo = MsgBox("SE VA A ELIMIAR LA COMPETICIÓN" & Chr(13) & Chr(13) & "¿ESTA SEGURO ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question)
            ' Answering No leaves both tables untouched.
            If SiNo = vbNo Then : Exit Sub : End If
            ' The competition row is removed before its phases. If this delete throws, the
            ' method exits and the phases are not touched.
            sql = "DELETE FROM Competiciones"
            ' OdbcCommand binds "?" by position, so the "@idCompe" name is not what matches
            ' the value.
            sql = sql & " WHERE idCompe = ?"
            Try
                Dim Comando As New OdbcCommand(sql, odbcMysql)
                Comando.Parameters.AddWithValue("@idCompe", txt_idCompe.Text)
                Comando.ExecuteNonQuery()
            Catch ex As Exception
                ' The message shows the SQL text and the full exception, including the stack
                ' trace.
                MsgBox("sql = " & Trim(sql) & ", Err: " & ex.ToString)
                Exit Sub
            End Try
            'BORRA FASES DE LA COMPETICION
            sql = "DELETE FROM CompeticionesFases"
            sql = sql & " WHERE idCompe = ?"
            Try
                Dim Comando As New OdbcCommand(sql, odbcMysql)
                Comando.Parameters.AddWithValue("@idCompe", txt_idCompe.Text)
                Comando.ExecuteNonQuery()
            Catch ex As Exception
                MsgBox("sql = " & Trim(sql) & ", Err: " & ex.ToString)
                Exit Sub
            End Try

            ' The grid is only reloaded when both deletes succeeded.
            Cargar_Competiciones_DataGrid(dgvCompe, CodigoDeporte, 0, "")
            MsgBox("COMPETICIÓN ELIMINADA", vbInformation, "")
            Limpiar_Campos()

        Else
            MsgBox("USUARIO NO PERMITIDO ", vbCritical, "")
        End If

    End Sub


End Class
