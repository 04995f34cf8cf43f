' Validates the competition maintenance form before saving, running the checks in a fixed order
' and stopping at the first one that fails. Each failure shows an exclamation message box, usually
' moves focus to the offending control, and returns False. It returns True only when every check
' passes. Several checks depend on other state: the value of CodigoDeporte can skip a block of
' scoring checks, the selected game system decides whether a round count is needed, and the
' selected results option triggers a mapping check. Some checks also write defaults back into the
' controls.
Partial Public Class frmCompeticiones_MNTO
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' sMovimiento is only compared with "A". In that case the status combo is overwritten before
    ''' it is checked; every other value leaves the user's choice alone.
    ''' </summary>
    Public Function Chequear_Campos(ByVal sMovimiento As String) As Boolean
        ' The return value starts as False, so every Exit Function below returns False without
        ' setting it again.
        Chequear_Campos = False

        If Trim(txt_nbCompe.Text) = "" Then
            MsgBox("Debe de introducir el NOMBRE de la competición", MsgBoxStyle.Exclamation, "") : txt_nbCompe.Focus() : Exit Function
        End If

        ' A blank or whitespace-only external id is replaced with "-1" in the text box itself, so
        ' it passes the numeric test and that value is what gets saved. The three pairs that
        ' follow use the same pattern.
        If Trim(txt_idCompeOpta.Text) = "" Then txt_idCompeOpta.Text = "-1"
        If IsNumeric(txt_idCompeOpta.Text) = False Then MsgBox("ID OPTA debe de ser un valor NUMÉRICO", MsgBoxStyle.Exclamation, "") : txt_idCompeOpta.Focus() : Exit Function

        If Trim(txt_idSeasonOpta.Text) = "" Then txt_idSeasonOpta.Text = "-1"
        If IsNumeric(txt_idSeasonOpta.Text) = False Then MsgBox("ID SEASON OPTA debe de ser un valor NUMÉRICO", MsgBoxStyle.Exclamation, "") : txt_idSeasonOpta.Focus() : Exit Function

        If Trim(txt_idCompeGSM.Text) = "" Then txt_idCompeGSM.Text = "-1"
        If IsNumeric(txt_idCompeGSM.Text) = False Then MsgBox("ID GSM Unico debe de ser un valor NUMÉRICO", MsgBoxStyle.Exclamation, "") : txt_idCompeGSM.Focus() : Exit Function

        If Trim(txt_idSeasonGSM.Text) = "" Then txt_idSeasonGSM.Text = "-1"
        If IsNumeric(txt_idSeasonGSM.Text) = False Then MsgBox("ID SEASON GSM debe de ser un valor NUMÉRICO", MsgBoxStyle.Exclamation, "") : txt_idSeasonGSM.Focus() : Exit Function

        If cb_idTemporada.SelectedIndex = -1 Then MsgBox("Debe de introducir la TEMPORADA (ID) de la competición", MsgBoxStyle.Exclamation, "") : cb_idTemporada.Focus() : Exit Function
        If cb_idCategoria.SelectedIndex = -1 Then MsgBox("Debe de introducir la CATEGORÍA de la competición", MsgBoxStyle.Exclamation, "") : cb_idCategoria.Focus() : Exit Function
        ' Unlike the external ids, txt_Temporada gets no default, so leaving it empty fails
        ' IsNumeric and blocks the save.
        If IsNumeric(txt_Temporada.Text) = False Then MsgBox("TEMPORADA debe de ser un valor NUMÉRICO", MsgBoxStyle.Exclamation, "") : txt_Temporada.Focus() : Exit Function
        If cb_chkNacional.SelectedIndex = -1 Then MsgBox("Debe de introducir si la COMPETICIÓN es NACIONAL o INTERNACIONAL", MsgBoxStyle.Exclamation, "") : cb_chkNacional.Focus() : Exit Function
        If cb_opcAgencia.SelectedIndex = -1 Then MsgBox("Debe de introducir el TIPO DE GESTIÓN de la competición", MsgBoxStyle.Exclamation, "") : cb_opcAgencia.Focus() : Exit Function

        ' Dates are optional and are checked only when not blank. This line shows no message of
        ' its own; on failure it only moves focus and exits.
        If Trim(txt_FechaInicio.Text) <> "" Then If Fecha_Correcta(False, "FECHA DE INICIO", txt_FechaInicio.Text, "DMA", 10, "-", True) = False Then txt_FechaInicio.Focus() : Exit Function
        If Trim(txt_FechaFin.Text) <> "" Then If Fecha_Correcta(False, "FECHA DE FIN", txt_FechaFin.Text, "DMA", 10, "-", True) = False Then txt_FechaFin.Focus() : Exit Function
        If Trim(txt_FechaInicio.Text) <> "" And Trim(txt_FechaFin.Text) <> "" Then
            ' Both dates are reformatted from D-M-A to AMD so the year comes first before they are
            ' compared. Only start greater than end is rejected, so equal dates pass. This failure
            ' exits without moving focus.
            If Formatear_Fechas(txt_FechaInicio.Text, "D-M-A", "AMD") > Formatear_Fechas(txt_FechaFin.Text, "D-M-A", "AMD") Then
                MsgBox("LA FECHA DE FIN DEBE DE SER MAYOR o IGUAL QUE LA FECHA DE INICIO", MsgBoxStyle.Exclamation, "") : Exit Function
            End If
        End If

        If cb_idCategoriaAgenda.SelectedIndex = -1 Then MsgBox("Debe de introducir la CATEGORÍA PARA LA AGENDA", MsgBoxStyle.Exclamation, "") : cb_idCategoriaAgenda.Focus() : Exit Function

        ' For "A" the status is forced to the first entry, so the required-status check on the
        ' next line passes whatever the user picked.
        If sMovimiento = "A" Then cb_idEstado.SelectedIndex = 0
        If cb_idEstado.SelectedIndex = -1 Then MsgBox("Debe de introducir el ESTADO de la competición", MsgBoxStyle.Exclamation, "") : cb_idEstado.Focus() : Exit Function
        If cb_idTipoCompe.SelectedIndex = -1 Then MsgBox("Debe de introducir el SISTEMA DE JUEGO de la competición", MsgBoxStyle.Exclamation, "") : cb_idTipoCompe.Focus() : Exit Function
        If cb_idTipoEquipo.SelectedIndex = -1 Then MsgBox("Debe de introducir el TIPO DE EQUIPO de la competición", MsgBoxStyle.Exclamation, "") : cb_idTipoEquipo.Focus() : Exit Function
        If cb_Division.SelectedIndex = -1 Then MsgBox("Debe de introducir la DIVISIÓN de la competición", MsgBoxStyle.Exclamation, "") : cb_Division.Focus() : Exit Function
        If cb_idTipoEstadio.SelectedIndex = -1 Then MsgBox("Debe de introducir el TIPO DE ESTADIO de la competición", MsgBoxStyle.Exclamation, "") : cb_idTipoEstadio.Focus() : Exit Function
        If cb_idTipoFicha.SelectedIndex = -1 Then MsgBox("Debe de introducir el TIPO DE FICHA de la competición", MsgBoxStyle.Exclamation, "") : cb_idTipoFicha.Focus() : Exit Function
        If cb_idTipoPrevia.SelectedIndex = -1 Then MsgBox("Debe de introducir el TIPO DE PREVIA de la competición", MsgBoxStyle.Exclamation, "") : cb_idTipoPrevia.Focus() : Exit Function

        ' For the listed sport codes, the classification type, points, lineup sizes and
        ' substitution type are skipped. Any other code makes all six mandatory.
        Select Case CodigoDeporte
            Case 9, 10, 11, 12, 14, 19, 21, 33, 42, 72, 109, 111, 112, 114, 119, 121, _
                 133, 136, 142, 172, 211, 212, 219, 272
                ' No hacemos comprobaciones porque no son obligatorios
            Case Else
                If cb_idTipoClasificacion.SelectedIndex = -1 Then MsgBox("Debe de introducir el TIPO DE CLASIFICACIÓN de la competición", MsgBoxStyle.Exclamation, "") : cb_idTipoClasificacion.Focus() : Exit Function
                If IsNumeric(txt_PuntosGanar.Text) = False Then MsgBox("PUNTOS POR GANAR debe de ser un valor NUMÉRICO", MsgBoxStyle.Exclamation, "") : txt_PuntosGanar.Focus() : Exit Function
                If IsNumeric(txt_PuntosEmpatar.Text) = False Then MsgBox("PUNTOS POR EMPATAR debe de ser un valor NUMÉRICO", MsgBoxStyle.Exclamation, "") : txt_PuntosEmpatar.Focus() : Exit Function
                If IsNumeric(txt_PuntosPerder.Text) = False Then MsgBox("PUNTOS POR PERDER debe de ser un valor NUMÉRICO", MsgBoxStyle.Exclamation, "") : txt_PuntosPerder.Focus() : Exit Function
                If IsNumeric(txt_NTitulares.Text) = False Then MsgBox("NÚMERO DE TITULARES debe de ser un valor NUMÉRICO", MsgBoxStyle.Exclamation, "") : txt_NTitulares.Focus() : Exit Function
                If IsNumeric(txt_NReservas.Text) = False Then MsgBox("NÚMERO DE RESERVAS debe de ser un valor NUMÉRICO", MsgBoxStyle.Exclamation, "") : txt_NReservas.Focus() : Exit Function

                If cb_Cambios.SelectedIndex = -1 Then MsgBox("Debe de introducir el TIPO DE CAMBIOS", MsgBoxStyle.Exclamation, "") : cb_Cambios.Focus() : Exit Function
        End Select

        ' indice is read late-bound from the selected item. The check on cb_idTipoCompe above
        ' ensures an item is selected. Only indice values 2, 11 or 6 make the round count
        ' mandatory.
        Dim indiceTipoCompe As Object = cb_idTipoCompe.SelectedItem.indice
        If (indiceTipoCompe = 2 OrElse indiceTipoCompe = 11 OrElse indiceTipoCompe = 6) Then
            If IsNumeric(txt_NJornadas.Text) = False Then MsgBox("NÚMERO DE JORNADA debe de ser un valor NUMÉRICO", MsgBoxStyle.Exclamation, "") : txt_NJornadas.Focus() : Exit Function
        End If

        If cb_opcClasificacion.SelectedIndex = -1 Then MsgBox("Debe de introducir la OPCIÓN DE CLASIFICACIÓN", MsgBoxStyle.Exclamation, "") : cb_opcClasificacion.Focus() : Exit Function
        If cb_opcCarrusel.SelectedIndex = -1 Then MsgBox("Debe de introducir la OPCIÓN DE CARRUSEL", MsgBoxStyle.Exclamation, "") : cb_opcCarrusel.Focus() : Exit Function
        If cb_opcResultados.SelectedIndex = -1 Then MsgBox("Debe de introducir la OPCIÓN DE RESULTADOS", MsgBoxStyle.Exclamation, "") : cb_opcResultados.Focus() : Exit Function
        ' This relies on the previous line having ensured a selection. When indice is 5, an SDAPI
        ' id other than blank or "-1" is required, or the save is blocked.
        If cb_opcResultados.SelectedItem.indice = 5 Then
            If Trim(txt_idCompeSDAPI.Text) <> "" And Trim(txt_idCompeSDAPI.Text) <> "-1" Then
                ' The current competition id is converted with CInt and checked against the SDAPI
                ' id. A False result only shows a warning. Validation still continues and can
                ' still return True.
                If ComprobarSiBienCasada(CInt(txt_idCompe.Text), Trim(txt_idCompeSDAPI.Text)) = False Then
                    MsgBox("OPCIÓN DE RESULTADOS. ESTA COMPETICION NO TIENE RONDAS CASADAS, HAZLO YA.", MsgBoxStyle.Exclamation, "")
                End If
            Else
                MsgBox("OPCIÓN DE RESULTADOS. NO SE PUEDE ELEGIR 'Resultados SDAPI' PORQUE NO ESTA BIEN CASADA PARA ELLO.", MsgBoxStyle.Exclamation, "") : cb_opcResultados.Focus() : Exit Function
            End If
        End If
        If cb_chkPF5.SelectedIndex = -1 Then MsgBox("Debe de introducir la OPCIÓN DE PF5", MsgBoxStyle.Exclamation, "") : cb_chkPF5.Focus() : Exit Function

        ' This line is reached only when every check above has passed.
        Chequear_Campos = True
    End Function

End Class
