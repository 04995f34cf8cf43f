Imports System.Data.Odbc

Public Class frmJugadores_CAMBIO
    Private Sub frmJugadores_CAMBIO_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The form is centered with integer division against frmMenuActivo's size, offset by
        ' frmJug_MDI's position. For example, (800 - 666) \ 2 = 67.
        Me.Left = frmJug_MDI.Left + (frmMenuActivo.Width - Me.Width) \ 2
        Me.Top = frmJug_MDI.Top + (frmMenuActivo.Height - Me.Height) \ 2

        ' CARGA DE INFORMACION DE LOS COMBOBOX 
        Call Cargar_Equipos_Combo(cb_idEquipoNuevo, CodigoDeporte, " AND idTipoEquipo = " & Trim(1), False, False)
        Call Cargar_Equipos_Combo(cb_idEquipoPlantilla, CodigoDeporte, " AND idTipoEquipo = " & Trim(1), False, False)

        ' en los deportes en los que el dorsal del jugador es el mismo dorsal de la plantilla oficial no se puede poner dorsal para el jugador
        ' (si no coincide, ya estaría actualizado en la plantilla, y si coinciden no se actualiza)
        Select Case CodigoDeporte
            ' For these sports the player's number is the official roster number, so it is neither
            ' asked for nor written here.
            Case 9, 10, 11, 109, 111, 211
                lbl_DorsalNuevo.Visible = False
                txt_DorsalNuevo.Visible = False
        End Select

        Dim prc As Short = iProcedenciaCAMBIO
        cb_idEquipoNuevo.Focus()
    End Sub

    '=====================================================================================================
    ' BOTON ACEPTAR 
    '=====================================================================================================
    Private Sub btnAceptar_Nuevo_Click(sender As Object, e As EventArgs) Handles btnAceptar_Nuevo.Click
        Dim sqlSelect As String
        Dim SqlTable As DataTable

        ' ===============================================================================
        ' COMPROBACION DE LOS DATOS OBLIGATORIOS INTRODUCIDOS
        ' ===============================================================================
        ' si el deporte no es futbol sala, futbol 7, balonmano, hockey sala, baloncesto, futbol playa
        '   el Dorsal no puede estar en blanco
        Select Case CodigoDeporte
            ' These sports skip the required-number check, matching the hidden field set up in
            ' Load.
            Case 9, 10, 11, 109, 111, 211

            Case Else
                If Trim(txt_DorsalNuevo.Text) = "" Then
                    MsgBox("DEBE INTRODUCIR EL NUEVO DORSAL DEL JUGADOR", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "")
                    txt_DorsalNuevo.Focus()
                    Exit Sub
                End If
        End Select

        ' - el Equipo de la Plantilla a la que pertenece es obligatorio
        If cb_idEquipoPlantilla.SelectedIndex < 0 Then
            MsgBox("DEBE INDICAR EL EQUIPO DE LA PLANTILLA QUE PERTENECE", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "")
            cb_idEquipoPlantilla.Focus()
            Exit Sub
        End If

        ' - el nuevo Equipo del jugador es obligatorio
        If cb_idEquipoNuevo.SelectedIndex < 0 Then
            MsgBox("DEBE INDICAR EL NUEVO EQUIPO DEL JUGADOR", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "")
            cb_idEquipoNuevo.Focus()
            Exit Sub
        End If

        ' - el Equipo de la Plantilla a la que pertenece no puede ser 'BAJA EN COMPETICIÓN' ni 'DESCONOCIDO'
        Select Case cb_idEquipoPlantilla.SelectedItem.indice
            ' These two roster ids are refused even though they appear in the combo list.
            Case 9999, 881
                MsgBox("EL EQUIPO DE LA PLANTILLA QUE PERTENECE NO PUEDE SER 'BAJA EN COMPETICIÓN' NI 'DESCONOCIDO'", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "")
                cb_idEquipoPlantilla.Focus()
                Exit Sub
        End Select

        ' =========================================================================
        ' COMPROBAR SI YA  EXISTE  LA LICENCIA en la competicion vigente
        ' =========================================================================
        Select Case CodigoDeporte
            Case 9, 10, 11, 109, 111, 211
            Case Else
                ' - en los deportes en los que el Dorsal del Jugador es el mismo que el Dorsal 
                '   de la Plantilla Oficial, no es necesario hacer esta comprobación ya que
                '   se actualiza dicho dorsal mas abajo cuando se cambia de equipo

                ' - en el resto de deportes hay que comprobar que exista un jugador en la nueva plantilla
                '   con el mismo dorsal al que se va a actualizar
                '   si exista ese jugador en la nueva plantilla, no se actualizaria el dorsal de nuestro jugador 
                '   por que estaría repetido
                sqlSelect = "SELECT * FROM Jugadores "
                ' txt_idEquipoNuevo is filled only by the new-team combo handler, so this query
                ' uses whatever team was last picked there.
                sqlSelect = sqlSelect & " WHERE idEquipo = " & Trim(txt_idEquipoNuevo.Text)
                sqlSelect = sqlSelect & "   AND Dorsal = ?"
                sqlSelect = sqlSelect & "   AND idJugador <> ?"
                SqlTable = New DataTable
                Try
                    Dim da As New OdbcDataAdapter(sqlSelect, odbcMysql)
                    ' ODBC matches the ? marker by position. The "@Dorsal" name does not bind
                    ' anything, and the value is sent as trimmed text.
                    da.SelectCommand.Parameters.AddWithValue("@Dorsal", Trim(txt_DorsalNuevo.Text))
                    da.SelectCommand.Parameters.AddWithValue("@idJugador", Trim(idJugador))
                    da.Fill(SqlTable)
                    da.Dispose()
                Catch ex As Exception
                    MsgBox(", sqltmp = " & sqlSelect & ". Err: " & ex.ToString)
                    Exit Sub
                End Try
                ' Any player already holding this number in the new team blocks the change. Only
                ' the first match is shown in the message.
                If SqlTable.Rows.Count > 0 Then
                    Dim msg As String = "YA EXISTE UN JUGADOR CON EL DORSAL " & Trim(SqlTable.Rows(0).Item("Dorsal")) & vbCr & vbCr
                    Dim str As Object = "Jugador: " + UCase(SqlTable.Rows(0).Item("nbJugador")) + vbCr + vbCr
                    MsgBox(msg + str, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "")
                    txt_DorsalNuevo.Focus()
                    Exit Sub
                End If
                SqlTable = Nothing
        End Select

        ' datos nuevo equipo de la licencia
        idEquipoJugNew = cb_idEquipoNuevo.SelectedItem.indice
        nbEquipoJugNew = cb_idEquipoNuevo.SelectedItem.nombre
        idEquipoPlaNew = cb_idEquipoPlantilla.SelectedItem.indice
        nbEquipoPlaNew = cb_idEquipoPlantilla.SelectedItem.nombre

        ' =========================================================================
        ' ANTES DE ACTUALIZAR LOS DATOS DEL JUGADOR COMPRUEBA SI EXISTEN MODIFICADOS
        ' =========================================================================
        sqlSelect = "SELECT * FROM Jugadores"
        sqlSelect = sqlSelect & " WHERE idJugador = " & Trim(idJugador)
        SqlTable = New DataTable
        Try
            Dim da As New OdbcDataAdapter(sqlSelect, odbcMysql)
            da.Fill(SqlTable)
            da.Dispose()
        Catch ex As Exception
            MsgBox(", sqltmp = " & sqlSelect & ". Err: " & ex.ToString)
            Exit Sub
        End Try
        ' If no row exists for idJugador, nothing is updated, yet the dialog still closes.
        If SqlTable.Rows.Count > 0 Then
            Dim cambiaDorsal As Boolean = False

            ' =========================================================================
            ' ACTUALIZAR EQUIPO DEL JUGADOR
            ' =========================================================================
            sqlSelect = "UPDATE Jugadores SET "
            ' Setting idJugador to itself keeps the SET list from being empty when nothing
            ' changed, and lets each optional column below start with a comma.
            sqlSelect = sqlSelect & "idJugador=" & Trim(idJugador)

            ' Only columns whose stored value differs are added, so an unchanged team or roster is
            ' not written again.
            If SqlTable.Rows(0).Item("idEquipo") <> idEquipoJugNew Then
                sqlSelect = sqlSelect & ",idEquipo=" & Trim(idEquipoJugNew)
            End If
            If SqlTable.Rows(0).Item("idEquipoPlantilla") <> idEquipoPlaNew Then
                sqlSelect = sqlSelect & ",idEquipoPlantilla=" & Trim(idEquipoPlaNew)
            End If

            Select Case CodigoDeporte
                Case 9, 10, 11, 109, 111, 211
                ' si es futbol sala, futbol 7, balonmano, hockey sala, baloncesto, futbol playa, 
                ' NO ES NECESARIO GRABAR EL DORSAL ya que serían los mismos los que hay que escribir para el de la Plantilla oficial
                Case Else

                    ' The ? placeholder and its parameter are added together. ODBC binds by
                    ' position, so the statement must never have a ? without a matching parameter.
                    If Trim(SqlTable.Rows(0).Item("Dorsal")) <> Trim(txt_DorsalNuevo.Text) Then
                        sqlSelect = sqlSelect & ",Dorsal=?"
                        cambiaDorsal = True
                    End If
            End Select

            sqlSelect = sqlSelect & " WHERE idJugador = " & Trim(idJugador)
            Try
                Using command As New OdbcCommand(sqlSelect, odbcMysql)
                    If cambiaDorsal Then
                        command.Parameters.AddWithValue("@Dorsal", Trim(txt_DorsalNuevo.Text))
                    End If
                    command.ExecuteNonQuery()
                End Using
            Catch ex As Exception
                MsgBox("sql = " & Trim(sqlSelect) & ", Err: " & ex.ToString)
                Exit Sub
            End Try
        End If
        SqlTable = Nothing

        ' Close is reached only when no step exits early. Any validation or database error leaves
        ' the dialog open.
        Close()
    End Sub

    '=====================================================================================================
    ' ELECCION EN EL COMBOBOX DEL  EQUIPO DE LA PLANTILLAS OFICIAL A LA QUE PERTENECE EL JUGADOR
    '=====================================================================================================
    Private Sub cb_idEquipoPlantilla_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cb_idEquipoPlantilla.SelectedIndexChanged
        ' indice del elemento seleccionado del 'combobox 
        If cb_idEquipoPlantilla.SelectedIndex < 0 Then Return
        txt_idEquipoPlantilla.Text = cb_idEquipoPlantilla.SelectedItem.indice
    End Sub

    '=====================================================================================================
    ' ELECCION EN EL COMBOBOX EL EQUIPO AL QUE PARTICIPAR EN LA LICENCIA
    '=====================================================================================================
    Private Sub cb_idEquipoNuevo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cb_idEquipoNuevo.SelectedIndexChanged
        ' indice del elemento seleccionado del 'combobox 
        If cb_idEquipoNuevo.SelectedIndex < 0 Then Return
        txt_idEquipoNuevo.Text = cb_idEquipoNuevo.SelectedItem.indice

        'busca en el combo el equipo de la licencia es la misma que el de la plantilla
        ' en el combo de la PLANTILLA OFICIAL del que forma parte el jugador, 
        ' actualizar con el nuevo equipo el 'combobox' y el 'textbox'
        Dim i As Int16
        ' The roster team follows the new team by default, so usually only the team has to be
        ' picked. The roster can still be changed afterwards.
        For i = 0 To cb_idEquipoPlantilla.Items.Count - 1
            ' Setting SelectedIndex here raises cb_idEquipoPlantilla_SelectedIndexChanged, which
            ' also refreshes txt_idEquipoPlantilla. If the new team is not in the roster list, the
            ' earlier roster choice stays as it was.
            If cb_idEquipoPlantilla.Items(i).indice = cb_idEquipoNuevo.SelectedItem.indice Then
                cb_idEquipoPlantilla.SelectedIndex = i
                Exit For
            End If
        Next i

    End Sub
End Class
