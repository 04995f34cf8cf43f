Imports System.Data.Odbc
Imports System.Collections.Generic

Partial Public Class frmCompeticiones_MNTO
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Saves the competition shown on the form into the Competiciones table and returns True only
    ''' when that write succeeds. sMovimiento "A" takes a new id and "M" reuses the id in
    ''' txt_idCompe. Any other value leaves codigo at 0, so the lookup runs for idCompe = 0. After
    ''' the write, it runs follow-up steps that depend on the mode.
    ''' </summary>
    Public Function Grabar_Competiciones(ByVal sMovimiento As String) As Boolean
        ' Starts at 0 as an Integer, which matters when sMovimiento is neither "A" nor "M".
        Dim codigo As Integer

        Dim Rs As DataTable
        Dim sqltmp1 As String
        Dim sUsuario As String
        Dim sAsunto As String
        Dim sBody As String
        ' Values for the ? markers, added in the same left-to-right order as the markers appear in
        ' sqltmp1, because they are bound by position when the command is built.
        Dim Parametros As New List(Of String)

        ' Set first so that every Exit Function below returns False.
        Grabar_Competiciones = False

        Select Case sMovimiento

            Case "A"

                ' The new id comes from Sacar_Maximo_id_Tabla_con_Rangos. It is given the table,
                ' the key column, an extra filter that leaves out idTipoCompe 10, the
                ' "COMPETICIONES" range key and the current sport code. A result of -1 is treated
                ' as failure.
                codigo = Sacar_Maximo_id_Tabla_con_Rangos("Competiciones", "idCompe", "AND idTipoCompe NOT IN(10)", "COMPETICIONES", CodigoDeporte)

                If codigo = -1 Then
                    MsgBox("ERROR EN RANGOS. NO SE GRABA LA COMPETICIONES ON ID = " & Trim(codigo), MsgBoxStyle.Critical, "")

                    ' Leaves the function with False before anything is read or written, and the
                    ' form's id box keeps its old text.
                    Exit Function
                End If
                ' The new id is shown on the form. The INSERT and the later follow-up steps read
                ' it back from here and from codigo.
                Me.txt_idCompe.Text = Trim(codigo)
                ' A blank unique id defaults to the new id. For example, codigo 5123 with an empty
                ' box stores idCompeUnico 5123, so in mode "A" this box is never blank further
                ' down.
                If Trim(Me.txt_idCompeUnico.Text) = "" Then Me.txt_idCompeUnico.Text = Trim(codigo)

            Case "M"

                ' Expects the id box to already hold the numeric id of the row being edited.
                codigo = CInt(Me.txt_idCompe.Text)

        End Select

        '-------------------------
        ' Compruebo estructura
        '-------------------------
        sqltmp1 = "SELECT * FROM Competiciones"
        ' This lookup picks UPDATE or INSERT by whether the row already exists, not by
        ' sMovimiento. So mode "A" with an id that already exists would update that row.
        sqltmp1 = sqltmp1 & " WHERE idCompe = " & codigo.ToString

        Rs = New DataTable
        Try
            Dim da As New OdbcDataAdapter(sqltmp1, odbcMysql)
            da.Fill(Rs)
            da.Dispose()
        Catch ex As Exception
            ' A failed read shows the query and the error, returns False and writes nothing.
            MsgBox(", sqltmp = " & sqltmp1 & ". Err: " & ex.ToString)
            Exit Function
        End Try

        '----------------------------------------
        ' Actualizo/Inserto Registro
        '----------------------------------------

        If Rs.Rows.Count > 0 Then
            '----------------------------------------
            ' UPDATE
            '----------------------------------------
            sqltmp1 = "UPDATE  Competiciones SET "

            ' The name is always written. Free-text values are escaped with FormatMysqlText and
            ' quoted inline, while ids and numbers typed into text boxes go through ? parameters.
            sqltmp1 = sqltmp1 & "nbCompe='" & FormatMysqlText(Trim(Me.txt_nbCompe.Text)) & "'"

            ' In the UPDATE, a blank text box or an unselected combo leaves its column out. The
            ' stored value is then kept instead of being cleared.
            If Trim(Me.txt_idCompeUnico.Text) <> "" Then
                sqltmp1 = sqltmp1 & ",idCompeUnico=?"
                Parametros.Add(Trim(Me.txt_idCompeUnico.Text))
            End If
            If Trim(Me.txt_nbCompeOficial.Text) <> "" Then
                sqltmp1 = sqltmp1 & ",nbCompeOficial='" & FormatMysqlText(Trim(Me.txt_nbCompeOficial.Text)) & "'"
            End If
            ' Combo items expose an indice member read through late binding. Its value is written
            ' unquoted, as a number.
            If Me.cb_idDirectosOpta.SelectedIndex <> -1 Then
                sqltmp1 = sqltmp1 & ",idDirectosOpta=" & Trim(Me.cb_idDirectosOpta.SelectedItem.indice)
            End If
            If Trim(Me.txt_idCompeOpta.Text) <> "" Then
                sqltmp1 = sqltmp1 & ",idCompeOpta=?"
                Parametros.Add(Trim(Me.txt_idCompeOpta.Text))
            End If
            If Trim(Me.txt_idSeasonOpta.Text) <> "" Then
                sqltmp1 = sqltmp1 & ",idSeasonOpta=?"
                Parametros.Add(Trim(Me.txt_idSeasonOpta.Text))
            End If
            ' The GSM competition box feeds the idCompeGsmUnico column.
            If Trim(Me.txt_idCompeGSM.Text) <> "" Then
                sqltmp1 = sqltmp1 & ",idCompeGsmUnico=?"
                Parametros.Add(Trim(Me.txt_idCompeGSM.Text))
            End If
            If Trim(Me.txt_idSeasonGSM.Text) <> "" Then
                sqltmp1 = sqltmp1 & ",idSeasonGsm=?"
                Parametros.Add(Trim(Me.txt_idSeasonGSM.Text))
            End If
            If Trim(Me.txt_Temporada.Text) <> "" Then
                sqltmp1 = sqltmp1 & ",Temporada=?"
                Parametros.Add(Trim(Me.txt_Temporada.Text))
            End If
            ' idTemporada and idCategoria are written without checking SelectedIndex. Both combos
            ' must have a selection, or reading SelectedItem.indice fails outside any Try.
            sqltmp1 = sqltmp1 & ",idTemporada=" & Trim(Me.cb_idTemporada.SelectedItem.indice)
            sqltmp1 = sqltmp1 & ",idCategoria=" & Trim(Me.cb_idCategoria.SelectedItem.indice)
            If Me.cb_chkNacional.SelectedIndex <> -1 Then
                sqltmp1 = sqltmp1 & ",chkNacional=" & Trim(Me.cb_chkNacional.SelectedItem.indice)
            End If
            If Me.cb_Pais.SelectedIndex <> -1 Then
                sqltmp1 = sqltmp1 & ",Pais='" & FormatMysqlText(Trim(Me.cb_Pais.SelectedItem.indice)) & "'"
            Else
                ' Unlike the other combos, an unselected country is not skipped. Pais is
                ' overwritten with 'ZZZ'.
                sqltmp1 = sqltmp1 & ",Pais='" & Trim("ZZZ") & "'"
            End If
            If Me.cb_opcAgencia.SelectedIndex <> -1 Then
                sqltmp1 = sqltmp1 & ",opcAgencia=" & Trim(Me.cb_opcAgencia.SelectedItem.indice)
            End If
            If Trim(Me.txt_FechaInicio.Text) <> "" Then
                ' Dates are typed in the form's "D-M-A" layout and passed through Formatear_Fechas
                ' with the "AMD" target before being quoted into the SQL.
                sqltmp1 = sqltmp1 & ",FechaInicio='" & Trim(Formatear_Fechas(Me.txt_FechaInicio.Text, "D-M-A", "AMD")) & "'"
            End If
            If Trim(Me.txt_FechaFin.Text) <> "" Then
                sqltmp1 = sqltmp1 & ",FechaFin='" & Formatear_Fechas(Me.txt_FechaFin.Text, "D-M-A", "AMD") & "'"
            End If
            If Me.cb_idCategoriaAgenda.SelectedIndex <> -1 Then
                sqltmp1 = sqltmp1 & ",idCategoriaAgenda=" & Trim(Me.cb_idCategoriaAgenda.SelectedItem.indice)
            End If
            If Me.cb_idEstado.SelectedIndex <> -1 Then
                sqltmp1 = sqltmp1 & ",idEstado=" & Trim(Me.cb_idEstado.SelectedItem.indice)
            End If
            If Trim(Me.txt_PaginaWeb.Text) <> "" Then
                sqltmp1 = sqltmp1 & ",PaginaWeb='" & FormatMysqlText(Trim(Me.txt_PaginaWeb.Text)) & "'"
            End If
            If Me.cb_idTipoCompe.SelectedIndex <> -1 Then
                sqltmp1 = sqltmp1 & ",idTipoCompe=" & Trim(Me.cb_idTipoCompe.SelectedItem.indice)
            End If
            If Me.cb_idTipoEquipo.SelectedIndex <> -1 Then
                sqltmp1 = sqltmp1 & ",idTipoEquipo=" & Trim(Me.cb_idTipoEquipo.SelectedItem.indice)
            End If
            If Me.cb_idTipoEstadio.SelectedIndex <> -1 Then
                sqltmp1 = sqltmp1 & ",idTipoEstadio=" & Trim(Me.cb_idTipoEstadio.SelectedItem.indice)
            End If
            If Me.cb_Division.SelectedIndex <> -1 Then
                sqltmp1 = sqltmp1 & ",Division=" & Trim(Me.cb_Division.SelectedItem.indice)
            End If
            If Me.cb_idTipoClasificacion.SelectedIndex <> -1 Then
                If Me.ChkManual.Checked = True Then
                    ' With the manual box ticked, 1000 is added to the chosen classification type,
                    ' so indice 3 is stored as 1003. With no type chosen, the column becomes 1000
                    ' when ticked or 0 when not. In every case a value is written.
                    sqltmp1 = sqltmp1 & ",idTipoClasificacion=" & Trim(Me.cb_idTipoClasificacion.SelectedItem.indice + 1000)
                Else
                    sqltmp1 = sqltmp1 & ",idTipoClasificacion=" & Trim(Me.cb_idTipoClasificacion.SelectedItem.indice)
                End If
            Else
                If Me.ChkManual.Checked = True Then
                    sqltmp1 = sqltmp1 & ",idTipoClasificacion=1000"
                Else
                    sqltmp1 = sqltmp1 & ",idTipoClasificacion=0"
                End If

            End If
            ' Convert.ToInt16 turns the checkbox into 1 when ticked and 0 when not, and the column
            ' is always written.
            sqltmp1 = sqltmp1 & ",chkOndenOctavos=" & Trim(CStr(Convert.ToInt16(Me.chk_chkOndenOctavos.Checked)))

            If Me.cb_idTipoFicha.SelectedIndex <> -1 Then
                sqltmp1 = sqltmp1 & ",idTipoFicha=" & Trim(Me.cb_idTipoFicha.SelectedItem.indice)
            End If
            If Me.cb_idTipoPrevia.SelectedIndex <> -1 Then
                sqltmp1 = sqltmp1 & ",idTipoPrevia=" & Trim(Me.cb_idTipoPrevia.SelectedItem.indice)
            End If

            ' When no competition type is selected, the value 0 is used, which falls into Case
            ' Else. Types 2, 11 and 6 force NJornadas to 0 whatever the box says. Other types take
            ' the box only when it is not blank.
            Select Case If(Me.cb_idTipoCompe.SelectedIndex <> -1, Me.cb_idTipoCompe.SelectedItem.indice, 0)

                Case 2, 11, 6

                    sqltmp1 = sqltmp1 & ",NJornadas=0"
                Case Else

                    If Trim(Me.txt_NJornadas.Text) <> "" Then
                        sqltmp1 = sqltmp1 & ",NJornadas=?"
                        Parametros.Add(Trim(Me.txt_NJornadas.Text))
                    End If

            End Select

            If Trim(Me.txt_PuntosGanar.Text) <> "" Then
                sqltmp1 = sqltmp1 & ",PuntosGanar=?"
                Parametros.Add(Trim(Me.txt_PuntosGanar.Text))
            End If
            If Trim(Me.txt_PuntosEmpatar.Text) <> "" Then
                sqltmp1 = sqltmp1 & ",PuntosEmpatar=?"
                Parametros.Add(Trim(Me.txt_PuntosEmpatar.Text))
            End If
            If Trim(Me.txt_PuntosPerder.Text) <> "" Then
                sqltmp1 = sqltmp1 & ",PuntosPerder=?"
                Parametros.Add(Trim(Me.txt_PuntosPerder.Text))
            End If
            If Trim(Me.txt_NTitulares.Text) <> "" Then
                sqltmp1 = sqltmp1 & ",NTitulares=?"
                Parametros.Add(Trim(Me.txt_NTitulares.Text))
            End If
            If Trim(Me.txt_NReservas.Text) <> "" Then
                sqltmp1 = sqltmp1 & ",NReservas=?"
                Parametros.Add(Trim(Me.txt_NReservas.Text))
            End If
            If Me.cb_Cambios.SelectedIndex <> -1 Then
                sqltmp1 = sqltmp1 & ",Cambios=" & Trim(Me.cb_Cambios.SelectedItem.indice)
            End If
            If Me.cb_opcClasificacion.SelectedIndex <> -1 Then
                sqltmp1 = sqltmp1 & ",opcClasificacion=" & Trim(Me.cb_opcClasificacion.SelectedItem.indice)
            End If
            If Me.cb_opcCarrusel.SelectedIndex <> -1 Then
                sqltmp1 = sqltmp1 & ",opcCarrusel=" & Trim(Me.cb_opcCarrusel.SelectedItem.indice)
            End If
            If Me.cb_opcResultados.SelectedIndex <> -1 Then
                sqltmp1 = sqltmp1 & ",opcResultados=" & Trim(Me.cb_opcResultados.SelectedItem.indice)
            End If
            If Me.cb_chkPF5.SelectedIndex <> -1 Then
                sqltmp1 = sqltmp1 & ",chkPF5=" & Trim(Me.cb_chkPF5.SelectedItem.indice)
            End If
            ' idCompeSDAPI is always written, so an empty box stores an empty string over any
            ' previous value.
            sqltmp1 = sqltmp1 & ",idCompeSDAPI='" & FormatMysqlText(Trim(Me.txt_idCompeSDAPI.Text)) & "'"
            If Trim(Me.txt_idCompeSDAPI.Text) <> "" Then
                ' Actualizar_Garbeto_Gsm runs here, before the main statement is executed.
                ' Whatever it does happens even if the later write fails.
                Actualizar_Garbeto_Gsm(codigo, Trim(Me.txt_idCompeSDAPI.Text))
            End If
            ' Builds an audit stamp of the form sFechaHoy-HHMM-user-machine. The hour and minute
            ' are zero-padded, so 09:05 becomes "0905".
            sUsuario = varibles_Publices.sFechaHoy & "-" & String.Format("{0:00}", My.Computer.Clock.LocalTime.Hour) & _
                      String.Format("{0:00}", My.Computer.Clock.LocalTime.Minute) & "-" & Trim(varibles_Publices.Nid_Usuario) & "-" & Trim(varibles_Publices.Maquina)
            ' Cut to its first 50 characters. Mid leaves shorter strings as they are.
            sUsuario = Mid(sUsuario, 1, 50)
            ' The UPDATE records the stamp in usrModif, while the INSERT records it in usrAlta.
            sqltmp1 = sqltmp1 & ",usrModif='" & Trim(sUsuario) & "'"

            ' The row is targeted by codigo, the same id used for the existence check.
            sqltmp1 = sqltmp1 & " WHERE idCompe = " & codigo.ToString
        Else
            '----------------------------------------
            ' INSERT
            '----------------------------------------
            sqltmp1 = "INSERT INTO Competiciones ("
            ' The 42 columns listed here get exactly one value each, appended below in the same
            ' order. Adding, removing or moving a column means changing the matching value step as
            ' well.
            sqltmp1 = sqltmp1 & "idDeporte"
            sqltmp1 = sqltmp1 & ",idCompe"
            sqltmp1 = sqltmp1 & ",nbCompe"
            sqltmp1 = sqltmp1 & ",idCompeUnico"
            sqltmp1 = sqltmp1 & ",nbCompeOficial"
            sqltmp1 = sqltmp1 & ",idDirectosOpta"
            sqltmp1 = sqltmp1 & ",idCompeOpta"
            sqltmp1 = sqltmp1 & ",idSeasonOpta"
            sqltmp1 = sqltmp1 & ",idCompeGsmUnico"
            sqltmp1 = sqltmp1 & ",idSeasonGsm"
            sqltmp1 = sqltmp1 & ",Temporada"
            sqltmp1 = sqltmp1 & ",idTemporada"
            sqltmp1 = sqltmp1 & ",idCategoria"
            sqltmp1 = sqltmp1 & ",chkNacional"
            sqltmp1 = sqltmp1 & ",Pais"
            sqltmp1 = sqltmp1 & ",opcAgencia"
            sqltmp1 = sqltmp1 & ",FechaInicio"
            sqltmp1 = sqltmp1 & ",FechaFin"
            sqltmp1 = sqltmp1 & ",idCategoriaAgenda"
            sqltmp1 = sqltmp1 & ",idEstado"
            sqltmp1 = sqltmp1 & ",PaginaWeb"
            sqltmp1 = sqltmp1 & ",idTipoCompe"
            sqltmp1 = sqltmp1 & ",idTipoEquipo"
            sqltmp1 = sqltmp1 & ",idTipoEstadio"
            sqltmp1 = sqltmp1 & ",Division"
            sqltmp1 = sqltmp1 & ",idTipoClasificacion"
            sqltmp1 = sqltmp1 & ",chkOndenOctavos"
            sqltmp1 = sqltmp1 & ",idTipoFicha"
            sqltmp1 = sqltmp1 & ",idTipoPrevia"
            sqltmp1 = sqltmp1 & ",NJornadas"
            sqltmp1 = sqltmp1 & ",PuntosGanar"
            sqltmp1 = sqltmp1 & ",PuntosEmpatar"
            sqltmp1 = sqltmp1 & ",PuntosPerder"
            sqltmp1 = sqltmp1 & ",NTitulares"
            sqltmp1 = sqltmp1 & ",NReservas"
            sqltmp1 = sqltmp1 & ",Cambios"
            sqltmp1 = sqltmp1 & ",opcClasificacion"
            sqltmp1 = sqltmp1 & ",opcCarrusel"
            sqltmp1 = sqltmp1 & ",opcResultados"
            sqltmp1 = sqltmp1 & ",chkPF5"
            sqltmp1 = sqltmp1 & ",idCompeSDAPI"
            sqltmp1 = sqltmp1 & ",usrAlta"
            sqltmp1 = sqltmp1 & ") VALUES ("
            ' idDeporte comes from the current sport code and is set only when the row is
            ' inserted.
            sqltmp1 = sqltmp1 & Trim(CStr(CodigoDeporte))
            sqltmp1 = sqltmp1 & "," & Trim(CStr(codigo))
            sqltmp1 = sqltmp1 & ",'" & FormatMysqlText(Trim(Me.txt_nbCompe.Text)) & "'"
            If Trim(Me.txt_idCompeUnico.Text) <> "" Then
                sqltmp1 = sqltmp1 & ",?"
                Parametros.Add(Trim(Me.txt_idCompeUnico.Text))
            Else
                ' In the INSERT, every optional field still gets a value. Blank ids and numbers
                ' become 0, blank text and dates become '', and an unselected country becomes
                ' 'ZZZ'.
                sqltmp1 = sqltmp1 & ",0"
            End If
            If Trim(Me.txt_nbCompeOficial.Text) <> "" Then
                sqltmp1 = sqltmp1 & ",'" & FormatMysqlText(Trim(Me.txt_nbCompeOficial.Text)) & "'"
            Else
                sqltmp1 = sqltmp1 & ",''"
            End If
            If Me.cb_idDirectosOpta.SelectedIndex <> -1 Then
                sqltmp1 = sqltmp1 & "," & Trim(Me.cb_idDirectosOpta.SelectedItem.indice)
            Else
                sqltmp1 = sqltmp1 & ",0"
            End If
            If Trim(Me.txt_idCompeOpta.Text) <> "" Then
                sqltmp1 = sqltmp1 & ",?"
                Parametros.Add(Trim(Me.txt_idCompeOpta.Text))
            Else
                sqltmp1 = sqltmp1 & ",0"
            End If
            If Trim(Me.txt_idSeasonOpta.Text) <> "" Then
                sqltmp1 = sqltmp1 & ",?"
                Parametros.Add(Trim(Me.txt_idSeasonOpta.Text))
            Else
                sqltmp1 = sqltmp1 & ",0"
            End If
            If Trim(Me.txt_idCompeGSM.Text) <> "" Then
                sqltmp1 = sqltmp1 & ",?"
                Parametros.Add(Trim(Me.txt_idCompeGSM.Text))
            Else
                sqltmp1 = sqltmp1 & ",0"
            End If
            If Trim(Me.txt_idSeasonGSM.Text) <> "" Then
                sqltmp1 = sqltmp1 & ",?"
                Parametros.Add(Trim(Me.txt_idSeasonGSM.Text))
            Else
                sqltmp1 = sqltmp1 & ",0"
            End If
            If Trim(Me.txt_Temporada.Text) <> "" Then
                sqltmp1 = sqltmp1 & ",?"
                Parametros.Add(Trim(Me.txt_Temporada.Text))
            Else
                sqltmp1 = sqltmp1 & ",0"
            End If
            ' As in the UPDATE, these two combos must have a selection.
            sqltmp1 = sqltmp1 & "," & Trim(Me.cb_idTemporada.SelectedItem.indice)
            sqltmp1 = sqltmp1 & "," & Trim(Me.cb_idCategoria.SelectedItem.indice)
            If Me.cb_chkNacional.SelectedIndex <> -1 Then
                sqltmp1 = sqltmp1 & "," & Trim(Me.cb_chkNacional.SelectedItem.indice)
            Else
                sqltmp1 = sqltmp1 & ",0"
            End If
            If Me.cb_Pais.SelectedIndex <> -1 Then
                sqltmp1 = sqltmp1 & ",'" & FormatMysqlText(Trim(Me.cb_Pais.SelectedItem.indice)) & "'"
            Else
                sqltmp1 = sqltmp1 & ",'ZZZ'"
            End If
            If Me.cb_opcAgencia.SelectedIndex <> -1 Then
                sqltmp1 = sqltmp1 & "," & Trim(Me.cb_opcAgencia.SelectedItem.indice)
            Else
                sqltmp1 = sqltmp1 & ",0"
            End If
            If Trim(Me.txt_FechaInicio.Text) <> "" Then
                sqltmp1 = sqltmp1 & ",'" & Formatear_Fechas(Me.txt_FechaInicio.Text, "D-M-A", "AMD") & "'"
            Else
                sqltmp1 = sqltmp1 & ",''"
            End If
            If Trim(Me.txt_FechaFin.Text) <> "" Then
                sqltmp1 = sqltmp1 & ",'" & Formatear_Fechas(Me.txt_FechaFin.Text, "D-M-A", "AMD") & "'"
            Else
                sqltmp1 = sqltmp1 & ",''"
            End If
            If Me.cb_idCategoriaAgenda.SelectedIndex <> -1 Then
                sqltmp1 = sqltmp1 & "," & Trim(Me.cb_idCategoriaAgenda.SelectedItem.indice)
            Else
                sqltmp1 = sqltmp1 & ",0"
            End If
            If Me.cb_idEstado.SelectedIndex <> -1 Then
                sqltmp1 = sqltmp1 & "," & Trim(Me.cb_idEstado.SelectedItem.indice)
            Else
                sqltmp1 = sqltmp1 & ",0"
            End If
            If Trim(Me.txt_PaginaWeb.Text) <> "" Then
                sqltmp1 = sqltmp1 & ",'" & FormatMysqlText(Trim(Me.txt_PaginaWeb.Text)) & "'"
            Else
                sqltmp1 = sqltmp1 & ",''"
            End If
            If Me.cb_idTipoCompe.SelectedIndex <> -1 Then
                sqltmp1 = sqltmp1 & "," & Trim(Me.cb_idTipoCompe.SelectedItem.indice)
            Else
                sqltmp1 = sqltmp1 & ",0"
            End If
            If Me.cb_idTipoEquipo.SelectedIndex <> -1 Then
                sqltmp1 = sqltmp1 & "," & Trim(Me.cb_idTipoEquipo.SelectedItem.indice)
            Else
                sqltmp1 = sqltmp1 & ",0"
            End If
            If Me.cb_idTipoEstadio.SelectedIndex <> -1 Then
                sqltmp1 = sqltmp1 & "," & Trim(Me.cb_idTipoEstadio.SelectedItem.indice)
            Else
                sqltmp1 = sqltmp1 & ",0"
            End If
            If Me.cb_Division.SelectedIndex <> -1 Then
                sqltmp1 = sqltmp1 & "," & Trim(Me.cb_Division.SelectedItem.indice)
            Else
                sqltmp1 = sqltmp1 & ",0"
            End If
            If Me.cb_idTipoClasificacion.SelectedIndex <> -1 Then
                If Me.ChkManual.Checked = True Then
                    ' The same +1000 rule as in the UPDATE applies, so both statements store
                    ' identical classification codes for the same form state.
                    sqltmp1 = sqltmp1 & "," & Trim(Me.cb_idTipoClasificacion.SelectedItem.indice + 1000)
                Else
                    sqltmp1 = sqltmp1 & "," & Trim(Me.cb_idTipoClasificacion.SelectedItem.indice)
                End If
            Else
                If Me.ChkManual.Checked = True Then
                    sqltmp1 = sqltmp1 & ",1000"
                Else
                    sqltmp1 = sqltmp1 & ",0"
                End If
            End If
            sqltmp1 = sqltmp1 & "," & Trim(CStr(Convert.ToInt16(Me.chk_chkOndenOctavos.Checked)))
            If Me.cb_idTipoFicha.SelectedIndex <> -1 Then
                sqltmp1 = sqltmp1 & "," & Trim(Me.cb_idTipoFicha.SelectedItem.indice)
            Else
                sqltmp1 = sqltmp1 & ",0"
            End If
            If Me.cb_idTipoPrevia.SelectedIndex <> -1 Then
                sqltmp1 = sqltmp1 & "," & Trim(Me.cb_idTipoPrevia.SelectedItem.indice)
            Else
                sqltmp1 = sqltmp1 & ",0"
            End If

            ' The same type rule as in the UPDATE applies: types 2, 11 and 6 insert 0 rounds, and
            ' the others insert the box value or 0.
            Select Case If(Me.cb_idTipoCompe.SelectedIndex <> -1, Me.cb_idTipoCompe.SelectedItem.indice, 0)

                Case 2, 11, 6

                    sqltmp1 = sqltmp1 & ",0"
                Case Else

                    If Trim(Me.txt_NJornadas.Text) <> "" Then
                        sqltmp1 = sqltmp1 & ",?"
                        Parametros.Add(Trim(Me.txt_NJornadas.Text))
                    Else
                        sqltmp1 = sqltmp1 & ",0"
                    End If

            End Select

            If Trim(Me.txt_PuntosGanar.Text) <> "" Then
                sqltmp1 = sqltmp1 & ",?"
                Parametros.Add(Trim(Me.txt_PuntosGanar.Text))
            Else
                sqltmp1 = sqltmp1 & ",0"
            End If
            If Trim(Me.txt_PuntosEmpatar.Text) <> "" Then
                sqltmp1 = sqltmp1 & ",?"
                Parametros.Add(Trim(Me.txt_PuntosEmpatar.Text))
            Else
                sqltmp1 = sqltmp1 & ",0"
            End If
            If Trim(Me.txt_PuntosPerder.Text) <> "" Then
                sqltmp1 = sqltmp1 & ",?"
                Parametros.Add(Trim(Me.txt_PuntosPerder.Text))
            Else
                sqltmp1 = sqltmp1 & ",0"
            End If
            If Trim(Me.txt_NTitulares.Text) <> "" Then
                sqltmp1 = sqltmp1 & ",?"
                Parametros.Add(Trim(Me.txt_NTitulares.Text))
            Else
                sqltmp1 = sqltmp1 & ",0"
            End If
            If Trim(Me.txt_NReservas.Text) <> "" Then
                sqltmp1 = sqltmp1 & ",?"
                Parametros.Add(Trim(Me.txt_NReservas.Text))
            Else
                sqltmp1 = sqltmp1 & ",0"
            End If
            If Me.cb_Cambios.SelectedIndex <> -1 Then
                sqltmp1 = sqltmp1 & "," & Trim(Me.cb_Cambios.SelectedItem.indice)
            Else
                sqltmp1 = sqltmp1 & ",0"
            End If
            If Me.cb_opcClasificacion.SelectedIndex <> -1 Then
                sqltmp1 = sqltmp1 & "," & Trim(Me.cb_opcClasificacion.SelectedItem.indice)
            Else
                sqltmp1 = sqltmp1 & ",0"
            End If
            If Me.cb_opcCarrusel.SelectedIndex <> -1 Then
                sqltmp1 = sqltmp1 & "," & Trim(Me.cb_opcCarrusel.SelectedItem.indice)
            Else
                sqltmp1 = sqltmp1 & ",0"
            End If
            If Me.cb_opcResultados.SelectedIndex <> -1 Then
                sqltmp1 = sqltmp1 & "," & Trim(Me.cb_opcResultados.SelectedItem.indice)
            Else
                sqltmp1 = sqltmp1 & ",0"
            End If
            If Me.cb_chkPF5.SelectedIndex <> -1 Then
                sqltmp1 = sqltmp1 & "," & Trim(Me.cb_chkPF5.SelectedItem.indice)
            Else
                sqltmp1 = sqltmp1 & ",0"
            End If
            sqltmp1 = sqltmp1 & ",'" & FormatMysqlText(Trim(Trim(Me.txt_idCompeSDAPI.Text))) & "'"
            If Trim(Me.txt_idCompeSDAPI.Text) <> "" Then
                ' The call happens before the INSERT is executed, as in the UPDATE branch.
                Actualizar_Garbeto_Gsm(codigo, Trim(Me.txt_idCompeSDAPI.Text))
            End If
            sUsuario = varibles_Publices.sFechaHoy & "-" & String.Format("{0:00}", My.Computer.Clock.LocalTime.Hour) & _
                      String.Format("{0:00}", My.Computer.Clock.LocalTime.Minute) & "-" & Trim(varibles_Publices.Nid_Usuario) & "-" & Trim(varibles_Publices.Maquina)
            sUsuario = Mid(sUsuario, 1, 50)
            ' The stamp is closed with a single quote here, and the closing bracket follows.
            sqltmp1 = sqltmp1 & ",'" & sUsuario & "'"
            sqltmp1 = sqltmp1 & ")"
        End If
        ' The table was only needed to count matching rows.
        Rs = Nothing

        '-------------------------------------------------
        ' Grabo el Registro
        '-------------------------------------------------
        Try
            ' OdbcCommand binds parameters by position, not by name. The "@p0", "@p1" names only
            ' keep each added name unique, and the values must follow the order of the ? markers.
            ' Each value is bound as a String.
            Dim cmdgrab1 As New OdbcCommand(sqltmp1, odbcMysql)
            For Each sValor As String In Parametros
                cmdgrab1.Parameters.AddWithValue("@p" & cmdgrab1.Parameters.Count.ToString, sValor)
            Next
            ' A failure here shows the full SQL and the error, then returns False. None of the
            ' follow-up steps below run.
            cmdgrab1.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("sql = " & Trim(sqltmp1) & ", Err: " & ex.ToString)
            Exit Function
        End Try

        ' These follow-up steps run only after a successful write.
        Select Case sMovimiento

            Case "A"

                ' A new competition always calls Grabar_Competiciones_UID with (True, True). An
                ' edit calls it with (True, False) only when the comparisons below find a
                ' difference.
                Call Grabar_Competiciones_UID(True, True)

            Case "M"

                ' The grid row at varibles_Publices.iRowItem holds the values as they were before
                ' the edit. It must point at the row being edited for these comparisons to mean
                ' anything.
                If Trim(Me.txt_idCompeUnico.Text) <> Me.dgvCompe.Item("idCompeUnico", varibles_Publices.iRowItem).Value Then

                    Call Grabar_Competiciones_UID(True, False)

                End If

                If Trim(Me.txt_Temporada.Text) <> Me.dgvCompe.Item("idCompeUnico", varibles_Publices.iRowItem).Value Then

                    Call Grabar_Competiciones_UID(True, False)

                End If

                ' A changed Opta competition id triggers ModifiCar_idCompeOpta_CompeticionesUID.
                If Trim(Me.txt_idCompeOpta.Text) <> Me.dgvCompe.Item("idCompeOpta", varibles_Publices.iRowItem).Value Then

                    Call Me.ModifiCar_idCompeOpta_CompeticionesUID(True)

                End If

                ' A name change sends a mail giving the old and new names, the competition, the
                ' sport and the user with their machine.
                If Trim(Me.txt_nbCompe.Text) <> Me.dgvCompe.Item("nbCompe", varibles_Publices.iRowItem).Value Then

                    sAsunto = "[Competiciones] Cambio de nbCompe"
                    sBody = " nbCompe (antiguo) = " & Trim(Me.dgvCompe.Item("nbCompe", varibles_Publices.iRowItem).Value) & _
                             " nbCompe (nuevo) = " & Trim(Me.txt_nbCompe.Text) & vbCrLf & vbCrLf
                    sBody = sBody & " Competición = " & Me.txt_idCompe.Text & " - " & Trim(Me.txt_nbCompe.Text) & vbCrLf

                    ' The sport description is looked up in Array_Deportes by the current sport
                    ' code, so that code must be a valid index.
                    sBody = sBody & " Deporte = " & Trim(CodigoDeporte) & " - " & _
                            Trim(Array_Deportes(CodigoDeporte).sDes) & vbCrLf & vbCrLf
                    sBody = sBody & " Usuario = " & Trim(Nom_Usuario) & " - Maquina = " & Trim(Maquina)

                    Call Enviar_Correo(False, sAsunto, sBody)
                End If

                ' The state change check runs only when a state is selected, because an unselected
                ' combo has no indice to compare.
                If Me.cb_idEstado.SelectedIndex >= 0 Then

                    ' The selected state code is compared with the grid's stored idEstado. A
                    ' difference sends a mail in the same layout as the name-change mail.
                    If Me.cb_idEstado.SelectedItem.indice <> Me.dgvCompe.Item("idEstado", varibles_Publices.iRowItem).Value Then
                        sAsunto = "[Competiciones] Cambio de Estado de Competición"
                        sBody = " idEstado (antiguo) = " & Trim(Me.dgvCompe.Item("idEstado", varibles_Publices.iRowItem).Value) & _
                                 " idEstado (nuevo) = " & Trim(Me.cb_idEstado.SelectedItem.indice) & vbCrLf & vbCrLf
                        sBody = sBody & " Competición = " & Me.txt_idCompe.Text & " - " & Trim(Me.txt_nbCompe.Text) & vbCrLf

                        sBody = sBody & " Deporte = " & Trim(CodigoDeporte) & " - " & Trim(Array_Deportes(CodigoDeporte).sDes) & _
                                vbCrLf & vbCrLf
                        sBody = sBody & " Usuario = " & Trim(Nom_Usuario) & " - Maquina = " & Trim(Maquina)

                        Call Enviar_Correo(False, sAsunto, sBody)
                    End If

                End If

        End Select

        ' Reached only after the write succeeded. The results of the follow-up calls above do not
        ' affect this value.
        Grabar_Competiciones = True

    End Function

End Class
