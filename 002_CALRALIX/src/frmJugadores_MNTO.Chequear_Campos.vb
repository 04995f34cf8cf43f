' Checks the player form's fields before a movement ("A", "M", "CE", "BC" or another code in
' sMovimiento) is carried out, and returns True only when every check passes. The checks run in a
' fixed order: the Opta id rule for sport 1, then required names, numeric and date fields, and the
' birthplace pairing. Sport-dependent rules for dorsal, demarcation and team follow, and three
' database lookups for a duplicate name, dorsal and short name come last. A failing check shows a
' message, focuses the control and exits with the initial False. The lookups use the shared
' odbcMysql connection, CodigoDeporte, and the grid row dgvJug at iRowItem as the stored values of
' the player being modified.
Imports System.Data.Odbc

Partial Public Class frmJugadores_MNTO
    Inherits System.Windows.Forms.Form

    '****************************************************************************
    '*           Validar Campos antes de realizar el MOVIMIENTO                  '
    '****************************************************************************
    Function Chequear_Campos(ByVal sMovimiento As String) As Boolean
        ' Any Exit Function below therefore reports failure; only the last line of the function
        ' sets True.
        Chequear_Campos = False

        Dim sqlJug As String
        Dim lParams As List(Of Object)
        Dim tbJug As DataTable
        ' Reused as a "run this lookup" flag for the name, dorsal and short-name checks, and reset
        ' before each one.
        Dim bExistePorCodigopais As Boolean

        ' Only CodigoDeporte 1 has an id rule.
        Select Case CodigoDeporte

            Case 1
                ' Val reads an empty id as 0, as the Opta id is stored when none is given. Ids
                ' that match each other skip this check.
                If Not Val(txt_idJugador.Text) = Val(txt_idJugadorOpta.Text) Then
                    ' Case order matters: ids above 1000000 take the first branch and never reach
                    ' the 36076 test. Example: idJugador 1000123 passes with Opta 123 and fails
                    ' with Opta 124.
                    Select Case Val(txt_idJugador.Text)
                        Case Is > 1000000
                            If Val(txt_idJugador.Text) = Val(txt_idJugadorOpta.Text) + 1000000 Then
                            Else
                                MsgBox("El idOpta es incorrecto", MsgBoxStyle.Exclamation, "")
                                txt_idJugadorOpta.Focus()
                                Exit Function
                            End If
                        ' Reached only for ids from 36077 to 1000000. The inner test excludes
                        ' 1000000 itself, so ids 36077 to 999999 whose Opta id differs are
                        ' rejected, and ids up to 36076 are not checked at all.
                        Case Is > 36076
                            If Val(txt_idJugador.Text) > 36076 And Val(txt_idJugador.Text) < 1000000 Then
                                MsgBox("El idOpta es incorrecto", MsgBoxStyle.Exclamation, "")
                                txt_idJugadorOpta.Focus()
                                Exit Function
                            End If
                    End Select
                End If

        End Select

        'Nombre de Jugador
        If Trim(txt_nbJugador.Text) = "" Then
            MsgBox("Debe de introducir el NOMBRE del Jugador", MsgBoxStyle.Exclamation, "")
            txt_nbJugador.Focus()
            Exit Function
        End If

        ' The short name is required only for the listed sports.
        Select Case CodigoDeporte
            Case 10, 11, 111
                If Trim(txt_abrJugador.Text) = "" Then
                    MsgBox("Debe de introducir el NOMBRE CORTO del Jugador", MsgBoxStyle.Exclamation, "")
                    txt_abrJugador.Focus()
                    Exit Function
                End If
            Case 12, 112
                ' For 12 and 112 the text is uppercased before the empty test, so the box shows
                ' the uppercase text even if a later check fails.
                txt_abrJugador.Text = UCase(txt_abrJugador.Text)
                If Trim(txt_abrJugador.Text) = "" Then
                    MsgBox("Debe de introducir el NOMBRE CORTO del Jugador", MsgBoxStyle.Exclamation, "")
                    txt_abrJugador.Focus()
                    Exit Function
                End If
        End Select

        'Nombre Completo del Jugador
        If Trim(txt_ncJugador.Text) = "" Then
            MsgBox("Debe de introducir el NOMBRE COMPLETO del Jugador", MsgBoxStyle.Exclamation, "")
            txt_ncJugador.Focus()
            Exit Function
        End If

        'Altura del Jugador
        If Not Trim(txt_Altura.Text) = "" Then
            ' Blank height is allowed; otherwise IsNumeric is applied to the untrimmed text.
            If Not IsNumeric(txt_Altura.Text) Then
                MsgBox("LA ALTURA DEBE TENER UN VALOR NUMÉRICO", MsgBoxStyle.Exclamation, "")
                txt_Altura.Focus()
                Exit Function
            End If
        End If

        'Peso del Jugador
        If Not Trim(txt_Peso.Text) = "" Then
            If Not IsNumeric(txt_Peso.Text) Then
                MsgBox("EL PESO DEBE TENER UN VALOR NUMÉRICO", MsgBoxStyle.Exclamation, "")
                txt_Peso.Focus()
                Exit Function
            End If
        End If

        'Páis de Nacimiento
        If cb_PaisNac.SelectedIndex = -1 Then
            MsgBox("Debe de indicar el Páis de Nacimiento ", MsgBoxStyle.Exclamation, "")
            cb_PaisNac.Focus()
            Exit Function
        End If

        'FechaNac
        If Trim(txt_FechaNac.Text) = "" Then
            MsgBox("Debe de introducir la FECHA DE NACIMIENTO del Jugador", MsgBoxStyle.Exclamation, "")
            txt_FechaNac.Focus()
            Exit Function
        Else
            ' On a False result from Fecha_Correcta only the focus is set here; this function
            ' shows no message of its own for the date.
            If Not Fecha_Correcta(True, "FECHA DE NACIMIENTO", txt_FechaNac.Text, "DMA", 10, "-", True) Then
                txt_FechaNac.Focus()
                Exit Function
            End If
        End If

        ' This block and the next require locality and province to be given together or both left
        ' empty.
        If Not Trim(txt_LocalidadNac.Text) = "" Then
            If Trim(txt_ProvinciaNac.Text) = "" Then
                MsgBox("Debe de indicar la PROVINCIA ", MsgBoxStyle.Exclamation, "")
                txt_ProvinciaNac.Focus()
                Exit Function
            End If
        End If

        If Not Trim(txt_ProvinciaNac.Text) = "" Then
            If Trim(txt_LocalidadNac.Text) = "" Then
                MsgBox("Debe de indicar la LOCALIDAD ", MsgBoxStyle.Exclamation, "")
                txt_LocalidadNac.Focus()
                Exit Function
            End If
        End If

        ' For these codes a dorsal is required; "CE" checks the new-dorsal box and every other
        ' movement checks the current one.
        Select Case CodigoDeporte
            'Futbol
            Case 1, 2, 3, 4, 5, 6, 7, 8, 17, 18, 20, 43, 45, 50, 51, 101, 102, 103, 104, 105, 106, 107, 108, 117, 118, 120, 143, 145, 150, 151, 245
                Select Case sMovimiento
                    Case "CE"
                        If Trim(txt_DorsalNuevo.Text) = "" Then
                            MsgBox("DEBE INTRODUCIR EL NUEVO DORSAL DEL JUGADOR", MsgBoxStyle.Exclamation, "")
                            txt_DorsalNuevo.Focus()
                            Exit Function
                        End If
                    Case Else
                        If Trim(txt_Dorsal.Text) = "" Then
                            MsgBox("DEBE INTRODUCIR EL DORSAL DEL JUGADOR", MsgBoxStyle.Exclamation, "")
                            txt_Dorsal.Focus()
                            Exit Function
                        End If
                End Select
        End Select

        Select Case CodigoDeporte
            ' For these codes the demarcation is required only when the combo is enabled and has
            ' items, and no numeric dorsal check is made here.
            Case 9, 10, 11, 109, 111, 211
                If cb_idDemarcacion.Enabled And cb_idDemarcacion.Items.Count > 0 Then
                    If cb_idDemarcacion.SelectedIndex = -1 Then
                        MsgBox("Debe de introducir la DEMARCACIÓN del Jugador", MsgBoxStyle.Exclamation, "")
                        cb_idDemarcacion.Focus()
                        Exit Function
                    End If
                End If
            Case Else
                ' Every other code gets a numeric check on the dorsal (the new one for "CE"). It
                ' also needs a demarcation whenever the combo has items, whether or not it is
                ' enabled.
                Select Case sMovimiento
                    Case "CE"
                        If Not Trim(txt_DorsalNuevo.Text) = "" Then
                            If Not IsNumeric(txt_DorsalNuevo.Text) Then
                                MsgBox("EL DORSAL DEBE TENER UN VALOR NUMÉRICO", MsgBoxStyle.Exclamation, "")
                                txt_DorsalNuevo.Focus()
                                Exit Function
                            End If
                        End If
                    Case Else
                        If Not Trim(txt_Dorsal.Text) = "" Then
                            If Not IsNumeric(txt_Dorsal.Text) Then
                                MsgBox("EL DORSAL DEBE TENER UN VALOR NUMÉRICO", MsgBoxStyle.Exclamation, "")
                                txt_Dorsal.Focus()
                                Exit Function
                            End If
                        End If
                End Select
                If cb_idDemarcacion.Items.Count > 0 Then
                    If cb_idDemarcacion.SelectedIndex = -1 Then
                        MsgBox("Debe de introducir la DEMARCACIÓN del Jugador", MsgBoxStyle.Exclamation, "")
                        cb_idDemarcacion.Focus()
                        Exit Function
                    End If
                End If
        End Select

        'Páis de la selección donde juega
        If cb_Pais.SelectedIndex = -1 Then
            MsgBox("Debe de indicar el Páis de la Selección donde juega o jugaría ", MsgBoxStyle.Exclamation, "")
            cb_Pais.Focus()
            Exit Function
        End If

        'Dorsal en la selección
        If Not Trim(txt_DorsalSeleccion.Text) = "" Then
            If Not IsNumeric(txt_DorsalSeleccion.Text) Then
                MsgBox("EL DORSAL DE LA SELECCIÓN DEBE TENER UN VALOR NUMÉRICO", MsgBoxStyle.Exclamation, "")
                txt_DorsalSeleccion.Focus()
                Exit Function
            End If
        End If

        'InternacionalDebut
        If Not Trim(txt_InternacionalDebut.Text) = "" Then
            If Not Fecha_Correcta(False, "FECHA DE DEBUT EN LA SELECCIÓN", txt_InternacionalDebut.Text, "DMA", 10, "-", True) Then
                txt_InternacionalDebut.Focus()
                Exit Function
            End If
        End If

        'Internacional Nro
        If Not Trim(txt_InternacionalNro.Text) = "" Then
            If Not IsNumeric(txt_InternacionalNro.Text) Then
                MsgBox("EL NÚMERO DE INTERNACIONALIDADES DEBE TENER UN VALOR NUMÉRICO", MsgBoxStyle.Exclamation, "")
                txt_InternacionalNro.Focus()
                Exit Function
            End If
        End If

        Select Case CodigoDeporte
            ' The listed codes, including the whole ranges 21 To 49 and 121 To 149, skip the team
            ' checks. So 43 and 45 need a dorsal above but no team here.
            Case 12, 14, 19, 21, 33, 42, 72, 112, 114, 119, 121, 133, 136, 142, 172, 212, 219, 272, 13, 113, 9, 109, 21 To 49, 121 To 149

            Case Else
                ' The test reads txtidEquipo, but on failure the focus goes to txtnbEquipo.
                If Trim(txtidEquipo.Text) = "" Then
                    MsgBox("DEBE DE INDICAR EL EQUIPO AL QUE PERTENECE", MsgBoxStyle.Exclamation, "")
                    txtnbEquipo.Focus()
                    Exit Function
                End If

                ' The plantilla team is checked only while its group box is visible.
                If GroupBox_Plantilla.Visible Then
                    If cb_idEquipoPlantilla.SelectedIndex < 0 Then
                        MsgBox("DEBE INDICAR EL EQUIPO DE LA PLANTILLA QUE PERTENECE", MsgBoxStyle.Exclamation, "")
                        cb_idEquipoPlantilla.Focus()
                        Exit Function
                    End If
                    Select Case sMovimiento
                        Case "CE"
                            ' SelectedItem is read late-bound through its indice member. For "CE",
                            ' 9999 and 881 are both rejected with the message shown.
                            If cb_idEquipoPlantilla.SelectedItem.indice = 9999 OrElse cb_idEquipoPlantilla.SelectedItem.indice = 881 Then
                                MsgBox("EL EQUIPO DE LA PLANTILLA QUE PERTENECE NO PUEDE SER BAJA EN COMPETICIÓN NI DESCONOCIDO", MsgBoxStyle.Exclamation, "")
                                cb_idEquipoPlantilla.Focus()
                                Exit Function
                            End If
                        ' "BC" skips the plantilla team value check.
                        Case "BC"
                        Case Else
                            ' Other movements check the plantilla team only when txt_idEquipo
                            ' holds a value other than "0", "", "9999" or "881", and then reject
                            ' only 9999.
                            Select Case txt_idEquipo.Text
                                Case "0", "", "9999", "881"
                                Case Else
                                    If cb_idEquipoPlantilla.SelectedItem.indice = 9999 Then
                                        MsgBox("EL EQUIPO DE LA PLANTILLA QUE PERTENECE NO PUEDE SER BAJA EN COMPETICIÓN", MsgBoxStyle.Exclamation, "")
                                        cb_idEquipoPlantilla.Focus()
                                        Exit Function
                                    End If
                            End Select

                    End Select
                End If

        End Select

        'Nombre de Jugador existente
        bExistePorCodigopais = True
        ' The name lookup always runs for "A" and never for "CE". For "M" it runs only when the
        ' name differs from the grid row, and any other movement code keeps it on.
        Select Case sMovimiento
            Case "A"
            Case "M"
                If Trim(txt_nbJugador.Text) = Trim(dgvJug("nbJugador", iRowItem).Value) Then
                    bExistePorCodigopais = False
                End If
            Case "CE"
                bExistePorCodigopais = False
        End Select

        ' This must come before the lookups: for these codes the team id becomes "0", so the "A"
        ' name and dorsal queries filter on idEquipo = "0".
        Select Case CodigoDeporte
            Case 12, 14, 19, 21, 33, 42, 72, 112, 114, 119, 121, 133, 136, 142, 172, 212, 219, 272
                txtidEquipo.Text = "0"
        End Select

        If bExistePorCodigopais Then
            lParams = New List(Of Object)
            ' ODBC parameters are positional, so each lParams.Add must follow the same order as
            ' the "?" marks in sqlJug. CodigoDeporte is concatenated into the text instead.
            sqlJug = "SELECT * FROM Jugadores "
            sqlJug = sqlJug & " WHERE nbJugador = ?"
            lParams.Add(Trim(txt_nbJugador.Text))
            sqlJug = sqlJug & "   AND idDeporte = " & Trim(CodigoDeporte)
            Select Case sMovimiento
                Case "A"
                    ' "A" reads txtidEquipo while "M" reads txt_idEquipo; these are two different
                    ' boxes.
                    If Not Trim(Trim(txtidEquipo.Text)) = "" Then
                        sqlJug = sqlJug & " AND idEquipo = ?"
                        lParams.Add(Trim(txtidEquipo.Text))
                    End If
                Case "M"
                    If Not Trim(Trim(txt_idEquipo.Text)) = "" Then
                        sqlJug = sqlJug & " AND idEquipo = ?"
                        lParams.Add(Trim(txt_idEquipo.Text))
                    End If
                    ' Excluding the player's own id keeps a modified record from matching itself.
                    If Not Trim(txt_idJugador.Text) = "" Then
                        sqlJug = sqlJug & " AND idJugador <> ?"
                        lParams.Add(Trim(txt_idJugador.Text))
                    End If
            End Select
            tbJug = New DataTable
            Try
                Dim odDs As OdbcDataAdapter = New OdbcDataAdapter(sqlJug, odbcMysql)
                For Each oParam As Object In lParams
                    ' The "?" name is not used for binding; only the position in lParams matters.
                    odDs.SelectCommand.Parameters.AddWithValue("?", oParam)
                Next
                odDs.Fill(tbJug)
                odDs.Dispose()
            Catch ex As Exception
                ' On a query error the SQL text and exception are shown and the function returns
                ' False.
                MsgBox(", sqltmp = " & sqlJug & ". Err: " & ex.ToString)
                Exit Function
            End Try

            ' Any returned row counts as a duplicate name.
            If tbJug.Rows.Count > 0 Then
                MsgBox("YA EXISTE UN JUGADOR CON EL MISMO NOMBRE", MsgBoxStyle.Critical, "")
                txt_nbJugador.Focus()
                tbJug = Nothing
                Exit Function
            End If

            tbJug = Nothing
        End If

        'Dorsal
        bExistePorCodigopais = True
        ' A blank current dorsal skips the dorsal lookup for every movement, including "CE".
        If Trim(txt_Dorsal.Text) = "" Then
            bExistePorCodigopais = False
        End If

        If bExistePorCodigopais Then
            Select Case sMovimiento
                Case "A"
                Case "M"
                    ' For "M" an unchanged dorsal, compared with the grid row, skips the lookup.
                    If Trim(txt_Dorsal.Text) = Trim(dgvJug("Dorsal", iRowItem).Value) Then
                        bExistePorCodigopais = False
                    End If
                Case "CE"
                    ' For "CE" a blank new dorsal skips the lookup.
                    If Trim(txt_DorsalNuevo.Text) = "" Then
                        bExistePorCodigopais = False
                    End If
            End Select
        End If

        If bExistePorCodigopais Then
            lParams = New List(Of Object)
            sqlJug = "SELECT * FROM Jugadores "

            Select Case sMovimiento
                ' "CE" looks for the dorsal in the new team with the new dorsal. "A" uses
                ' txtidEquipo and other movements use txt_idEquipo with the current dorsal.
                Case "CE"
                    sqlJug = sqlJug & " WHERE idEquipo = ?"
                    lParams.Add(Trim(txt_idEquipoNuevo.Text))
                    sqlJug = sqlJug & "   AND Dorsal = ?"
                    lParams.Add(Trim(txt_DorsalNuevo.Text))
                Case "A"
                    sqlJug = sqlJug & " WHERE idEquipo = ?"
                    lParams.Add(Trim(txtidEquipo.Text))
                    sqlJug = sqlJug & "   AND Dorsal = ?"
                    lParams.Add(Trim(txt_Dorsal.Text))
                Case Else
                    sqlJug = sqlJug & " WHERE idEquipo = ?"
                    lParams.Add(Trim(txt_idEquipo.Text))
                    sqlJug = sqlJug & "   AND Dorsal = ?"
                    lParams.Add(Trim(txt_Dorsal.Text))
            End Select

            ' Only "M" excludes the player's own id. "CE" does not, so the player's own row in the
            ' new team can match.
            Select Case sMovimiento
                Case "A"
                Case "M"
                    sqlJug = sqlJug & " AND idJugador <> ?"
                    lParams.Add(Trim(txt_idJugador.Text))
            End Select

            ' For sport 10 the match is also narrowed by demarcation, so two players can share a
            ' dorsal in one team if their demarcations differ; with no demarcation selected the
            ' filter is left out.
            Select Case CodigoDeporte
                Case 10
                    If cb_idDemarcacion.SelectedItem IsNot Nothing Then
                        sqlJug = sqlJug & " AND idDemarcacion = ?"
                        lParams.Add(Trim(cb_idDemarcacion.SelectedItem.indice))
                    End If
            End Select

            tbJug = New DataTable
            Try
                Dim odDs As OdbcDataAdapter = New OdbcDataAdapter(sqlJug, odbcMysql)
                For Each oParam As Object In lParams
                    odDs.SelectCommand.Parameters.AddWithValue("?", oParam)
                Next
                odDs.Fill(tbJug)
                odDs.Dispose()
            Catch ex As Exception
                MsgBox(", sqltmp = " & sqlJug & ". Err: " & ex.ToString)
                Exit Function
            End Try

            If tbJug.Rows.Count > 0 Then
                Dim sMsg As String
                ' The message reports the dorsal and name of the first matching row only.
                sMsg = "YA EXISTE UN JUGADOR CON EL DORSAL " & Trim(CStr(tbJug.Rows(0)("Dorsal"))) & vbCr & vbCr
                sMsg = sMsg & "Jugador: " & UCase(tbJug.Rows(0)("nbJugador")) + vbCr + vbCr
                MsgBox(sMsg, MsgBoxStyle.Exclamation, "")
                txt_Dorsal.Focus()
                tbJug = Nothing
                Exit Function
            End If
            tbJug = Nothing
        End If

        'CodigoAbreviado de Jugador
        Select Case CodigoDeporte
            ' Short-name uniqueness is checked only for sports 10 and 11, across the whole sport
            ' with no team filter.
            Case 10, 11
                bExistePorCodigopais = True
                Select Case sMovimiento
                    ' For "M" and "CE" an unchanged short name, compared with the grid row, skips
                    ' the lookup; "A" and any other movement always run it.
                    Case "M", "CE"
                        If Trim(txt_abrJugador.Text) = Trim(dgvJug("abrJugador", iRowItem).Value) Then
                            bExistePorCodigopais = False
                        End If
                End Select

                If bExistePorCodigopais Then
                    lParams = New List(Of Object)
                    sqlJug = "SELECT * FROM Jugadores "
                    sqlJug = sqlJug & " WHERE idDeporte = " & Trim(CodigoDeporte)
                    sqlJug = sqlJug & " AND abrJugador = ?"
                    lParams.Add(Trim(txt_abrJugador.Text))

                    Select Case sMovimiento
                        Case "A"
                        Case "M"
                            ' Only "M" excludes the player's own id from the short-name match.
                            sqlJug = sqlJug & " AND idJugador <> ?"
                            lParams.Add(Trim(txt_idJugador.Text))
                    End Select

                    Select Case CodigoDeporte
                        ' For sport 10 the same short name may repeat under a different
                        ' demarcation.
                        Case 10
                            If cb_idDemarcacion.SelectedItem IsNot Nothing Then
                                sqlJug = sqlJug & " AND idDemarcacion = ?"
                                lParams.Add(Trim(cb_idDemarcacion.SelectedItem.indice))
                            End If
                    End Select

                    tbJug = New DataTable
                    Try
                        Dim odDs As OdbcDataAdapter = New OdbcDataAdapter(sqlJug, odbcMysql)
                        For Each oParam As Object In lParams
                            odDs.SelectCommand.Parameters.AddWithValue("?", oParam)
                        Next
                        odDs.Fill(tbJug)
                        odDs.Dispose()
                    Catch ex As Exception
                        MsgBox(", sqltmp = " & sqlJug & ". Err: " & ex.ToString)
                        Exit Function
                    End Try

                    ' A match rejects the short name and names the first conflicting player.
                    If tbJug.Rows.Count > 0 Then
                        Dim sMsg As String
                        sMsg = "YA EXISTE UN JUGADOR CON EL MISMO NOMBRE CORTO: " & Trim(CStr(tbJug.Rows(0)("abrJugador"))) & vbCr & vbCr
                        sMsg = sMsg & "Jugador: " & UCase(tbJug.Rows(0)("nbJugador")) + vbCr + vbCr
                        MsgBox(sMsg, MsgBoxStyle.Exclamation, "")
                        txt_abrJugador.Focus()
                        tbJug = Nothing
                        Exit Function
                    End If
                    tbJug = Nothing
                End If
        End Select

        ' Reached only when no check above has exited.
        Chequear_Campos = True
    End Function

End Class
