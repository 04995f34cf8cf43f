' Keeps the competition maintenance form's grid in step with its edit controls.
' Mover_Datos_Competiciones_al_Grid copies the edit controls into the grid row picked by iRowItem.
' Limpiar_Campos and Activar_Desactivar_Botones switch the form between entering a new record and
' working on an existing one. The competition-type handler and btnFases_Click control access to
' the phases dialog. Sacar_Numero_Fases counts the phases stored for the code in txt_idCompe over
' the shared odbcMysql connection. The combo boxes hold items whose indice member supplies the
' value stored in the grid.
Partial Public Class frmCompeticiones_MNTO
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Text boxes are copied only when they are not blank after trimming, and combos only when they
    ''' have a selection, so an empty input leaves the row's existing cell value unchanged. iRowItem
    ''' must point at a valid row of dgvCompe before the call.
    ''' </summary>
    Public Sub Mover_Datos_Competiciones_al_Grid()

        dgvCompe.Rows(iRowItem).Cells("nbCompe").Value = txt_nbCompe.Text

        If Trim(txt_idCompeUnico.Text) <> "" Then
            dgvCompe.Rows(iRowItem).Cells("idCompeUnico").Value = txt_idCompeUnico.Text
        End If

        If Trim(txt_nbCompeOficial.Text) <> "" Then
            dgvCompe.Rows(iRowItem).Cells("nbCompeOficial").Value = txt_nbCompeOficial.Text
        End If

        If cb_idDirectosOpta.SelectedIndex <> -1 Then
            dgvCompe.Rows(iRowItem).Cells("idDirectosOpta").Value = cb_idDirectosOpta.SelectedItem.indice
        End If

        If Trim(txt_idCompeOpta.Text) <> "" Then
            dgvCompe.Rows(iRowItem).Cells("idCompeOpta").Value = txt_idCompeOpta.Text
        End If

        If Trim(txt_idSeasonOpta.Text) <> "" Then
            dgvCompe.Rows(iRowItem).Cells("idSeasonOpta").Value = txt_idSeasonOpta.Text
        End If

        If Trim(txt_idCompeGSM.Text) <> "" Then
            dgvCompe.Rows(iRowItem).Cells("idCompeGsmUnico").Value = txt_idCompeGSM.Text
        End If

        If Trim(txt_idSeasonGSM.Text) <> "" Then
            dgvCompe.Rows(iRowItem).Cells("idSeasonGsm").Value = txt_idSeasonGSM.Text
        End If


        If Trim(txt_Temporada.Text) <> "" Then
            dgvCompe.Rows(iRowItem).Cells("Temporada").Value = txt_Temporada.Text
        End If

        ' These two combos have no SelectedIndex guard, so both must have a selection before this
        ' method runs.
        dgvCompe.Rows(iRowItem).Cells("idTemporada").Value = cb_idTemporada.SelectedItem.indice
        dgvCompe.Rows(iRowItem).Cells("idCategoria").Value = cb_idCategoria.SelectedItem.indice

        If cb_chkNacional.SelectedIndex <> -1 Then
            dgvCompe.Rows(iRowItem).Cells("chkNacional").Value = cb_chkNacional.SelectedItem.indice
        End If

        ' Pais is always written; with no country selected it becomes "ZZZ" instead of keeping the
        ' previous value.
        If cb_Pais.SelectedIndex <> -1 Then
            dgvCompe.Rows(iRowItem).Cells("Pais").Value = cb_Pais.SelectedItem.indice
        Else
            dgvCompe.Rows(iRowItem).Cells("Pais").Value = "ZZZ"
        End If

        If cb_opcAgencia.SelectedIndex <> -1 Then
            dgvCompe.Rows(iRowItem).Cells("opcAgencia").Value = cb_opcAgencia.SelectedItem.indice
        End If

        If Trim(txt_FechaInicio.Text) <> "" Then
            ' The typed date is passed to Formatear_Fechas with the layout codes "D-M-A" and
            ' "AMD". Blank dates leave the stored date untouched.
            dgvCompe.Rows(iRowItem).Cells("FechaInicio").Value = Formatear_Fechas(txt_FechaInicio.Text, "D-M-A", "AMD")
        End If

        If Trim(txt_FechaFin.Text) <> "" Then
            dgvCompe.Rows(iRowItem).Cells("FechaFin").Value = Formatear_Fechas(txt_FechaFin.Text, "D-M-A", "AMD")
        End If

        If cb_idCategoriaAgenda.SelectedIndex <> -1 Then
            dgvCompe.Rows(iRowItem).Cells("idCategoriaAgenda").Value = cb_idCategoriaAgenda.SelectedItem.indice
        End If

        If cb_idEstado.SelectedIndex <> -1 Then
            dgvCompe.Rows(iRowItem).Cells("idEstado").Value = cb_idEstado.SelectedItem.indice
        End If

        If Trim(txt_PaginaWeb.Text) <> "" Then
            dgvCompe.Rows(iRowItem).Cells("PaginaWeb").Value = txt_PaginaWeb.Text
        End If


        If cb_idTipoCompe.SelectedIndex <> -1 Then
            dgvCompe.Rows(iRowItem).Cells("idTipoCompe").Value = cb_idTipoCompe.SelectedItem.indice
        End If

        If cb_idTipoEquipo.SelectedIndex <> -1 Then
            dgvCompe.Rows(iRowItem).Cells("idTipoEquipo").Value = cb_idTipoEquipo.SelectedItem.indice
        End If

        If cb_idTipoEstadio.SelectedIndex <> -1 Then
            dgvCompe.Rows(iRowItem).Cells("idTipoEstadio").Value = cb_idTipoEstadio.SelectedItem.indice
        End If

        If cb_Division.SelectedIndex <> -1 Then
            dgvCompe.Rows(iRowItem).Cells("Division").Value = cb_Division.SelectedItem.indice
        End If

        ' The cell is reset to 0 first so that an old classification never survives when no type
        ' is selected.
        dgvCompe.Rows(iRowItem).Cells("idTipoClasificacion").Value = 0
        If cb_idTipoClasificacion.SelectedIndex <> -1 Then
            dgvCompe.Rows(iRowItem).Cells("idTipoClasificacion").Value = cb_idTipoClasificacion.SelectedItem.indice
        End If

        ' The manual flag is folded into the same cell by adding 1000. For example, type 3 with
        ' ChkManual checked is stored as 1003. No type selected with the box checked gives 1000.
        If ChkManual.Checked Then
            dgvCompe.Rows(iRowItem).Cells("idTipoClasificacion").Value = (dgvCompe.Rows(iRowItem).Cells("idTipoClasificacion").Value) + 1000
        End If

        ' Convert.ToInt16 turns the checkbox state into 1 when ticked and 0 when not.
        dgvCompe.Rows(iRowItem).Cells("chkOndenOctavos").Value = Convert.ToInt16(chk_chkOndenOctavos.Checked)

        If cb_idTipoFicha.SelectedIndex <> -1 Then
            dgvCompe.Rows(iRowItem).Cells("idTipoFicha").Value = cb_idTipoFicha.SelectedItem.indice
        End If

        If cb_idTipoPrevia.SelectedIndex <> -1 Then
            dgvCompe.Rows(iRowItem).Cells("idTipoPrevia").Value = cb_idTipoPrevia.SelectedItem.indice
        End If

        '*************************
        '** DATOS DE ALINEACIONES 
        '*************************

        '** Si el tipo de competición es LIGA, COPA o EUROPEO no tiene numéro de jornadas
        Select Case cb_idTipoCompe.SelectedItem.indice
            ' This Select Case reads SelectedItem without a guard, so a competition type must be
            ' selected. Types 2, 11 and 6 always store 0 rounds, whatever txt_NJornadas holds.
            ' These are the same codes that show btnFases in the type-change handler.
            Case 2, 11, 6
                dgvCompe.Rows(iRowItem).Cells("NJornadas").Value = 0
            Case Else
                If Trim(txt_NJornadas.Text) <> "" Then
                    dgvCompe.Rows(iRowItem).Cells("NJornadas").Value = txt_NJornadas.Text
                End If
        End Select

        If Trim(txt_PuntosGanar.Text) <> "" Then
            dgvCompe.Rows(iRowItem).Cells("PuntosGanar").Value = txt_PuntosGanar.Text
        End If

        If Trim(txt_PuntosEmpatar.Text) <> "" Then
            dgvCompe.Rows(iRowItem).Cells("PuntosEmpatar").Value = txt_PuntosEmpatar.Text
        End If

        If Trim(txt_PuntosPerder.Text) <> "" Then
            dgvCompe.Rows(iRowItem).Cells("PuntosPerder").Value = txt_PuntosPerder.Text
        End If

        If Trim(txt_NTitulares.Text) <> "" Then
            dgvCompe.Rows(iRowItem).Cells("NTitulares").Value = txt_NTitulares.Text
        End If

        If Trim(txt_NReservas.Text) <> "" Then
            dgvCompe.Rows(iRowItem).Cells("NReservas").Value = txt_NReservas.Text
        End If

        If cb_Cambios.SelectedIndex <> -1 Then
            dgvCompe.Rows(iRowItem).Cells("Cambios").Value = cb_Cambios.SelectedItem.indice
        End If


        '*************************
        '** DATOS DE WEB
        '*************************
        If cb_opcClasificacion.SelectedIndex <> -1 Then
            dgvCompe.Rows(iRowItem).Cells("opcClasificacion").Value = cb_opcClasificacion.SelectedItem.indice
        End If

        If cb_opcCarrusel.SelectedIndex <> -1 Then
            dgvCompe.Rows(iRowItem).Cells("opcCarrusel").Value = cb_opcCarrusel.SelectedItem.indice
        End If

        If cb_opcResultados.SelectedIndex <> -1 Then
            dgvCompe.Rows(iRowItem).Cells("opcResultados").Value = cb_opcResultados.SelectedItem.indice
        End If

        If cb_chkPF5.SelectedIndex <> -1 Then
            dgvCompe.Rows(iRowItem).Cells("chkPF5").Value = cb_chkPF5.SelectedItem.indice
        End If

    End Sub


    ''' <summary>
    ''' Limpiar_Campos puts the form into new-record mode. It clears the controls, enables Aceptar
    ''' while disabling Modificar and Eliminar, and unlocks the code and name fields.
    ''' </summary>
    Public Sub Limpiar_Campos()
        Call Limpiar_Campos_Formulario(Me)
        Call Activar_Desactivar_Botones(True)
        txt_idCompe.ReadOnly = False
        txt_nbCompe.Enabled = True
    End Sub

    ''' <summary>
    ''' True means add mode, with only Aceptar enabled. False means an existing record is loaded,
    ''' with Modificar and Eliminar enabled and Aceptar disabled.
    ''' </summary>
    Public Sub Activar_Desactivar_Botones(ByVal bActivo As Boolean)
        btnAceptar.Enabled = bActivo
        btnModificar.Enabled = Not bActivo
        btnEliminar.Enabled = Not bActivo
    End Sub

    ''' <summary>
    ''' btnFases is changed only when a type is selected and a competition code is present.
    ''' Otherwise its visibility stays as it was, so a blank code never reveals the phases button.
    ''' </summary>
    Private Sub cb_idTipoCompe_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cb_idTipoCompe.SelectedIndexChanged
        If cb_idTipoCompe.SelectedIndex >= 0 Then
            If Trim(txt_idCompe.Text) <> "" Then
                Select Case cb_idTipoCompe.SelectedItem.indice
                    Case 2, 11, 6
                        btnFases.Visible = True
                    Case Else
                        btnFases.Visible = False
                End Select
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sacar_Numero_Fases returns 0 in two cases: when the query fails, after showing the SQL and
    ''' the error, and when no row comes back. Otherwise it returns the count converted implicitly
    ''' to Int16.
    ''' </summary>
    Public Function Sacar_Numero_Fases() As Int16
        Dim Sql_tmp As String
        Dim rs_fases As DataTable
        Dim adp_datos As Odbc.OdbcDataAdapter

        Sql_tmp = "SELECT Count(*) FROM CompeticionesFases"
        ' The "?" is a positional ODBC placeholder, filled below with the trimmed competition code
        ' rather than concatenated into the SQL.
        Sql_tmp = Sql_tmp & " WHERE idCompe = ?"

        Sacar_Numero_Fases = 0
        rs_fases = New DataTable

        Try
            adp_datos = New Odbc.OdbcDataAdapter(Sql_tmp, odbcMysql)
            adp_datos.SelectCommand.Parameters.AddWithValue("?", Trim(txt_idCompe.Text))
            adp_datos.Fill(rs_fases)
            adp_datos.Dispose()
        Catch ex As Exception
            MsgBox(", sqltmp = " & Sql_tmp & ". Err: " & ex.ToString)
            Exit Function
        End Try

        If rs_fases.Rows.Count > 0 Then
            ' Count(*) yields a single row. Its first column holds the number of phase rows for
            ' the code.
            Sacar_Numero_Fases = rs_fases.Rows(0).Item(0)
        End If

        rs_fases = Nothing

    End Function

    ''' <summary>
    ''' The phases form is shown modally, so this handler waits until it closes. The shared
    ''' frmCom_FAS reference is then cleared.
    ''' </summary>
    Private Sub btnFases_Click(sender As Object, e As EventArgs) Handles btnFases.Click
        frmCom_FAS = New frmCompeticiones_FASES
        frmCom_FAS.ShowDialog()
        frmCom_FAS = Nothing
    End Sub

End Class
