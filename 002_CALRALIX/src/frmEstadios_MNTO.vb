''' <summary>
''' Maintains the stadium records of the current sport (CodigoDeporte) through a grid plus a detail
''' form bound to an ODBC connection. Clicking a grid row copies that row into the text boxes and
''' combos and switches the buttons to modify/delete mode, while Limpiar_Campos switches back to
''' insert mode; iRowItem holds the row being edited, or -1 for none. Choosing a country reloads the
''' province and time-zone combos, so the country must be chosen before either of those. Saving runs
''' Chequear_Campos and then Grabar_Estadio, and any successful insert, update or delete ends in
''' Refrescar_Formulario, which clears the form and reloads the grid.
''' </summary>
Public Class frmEstadios_MNTO
    Private Sub frmEstadios_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

    End Sub

    Private Sub frmEstadios_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'solucion temporal hasta ver que error da el control cb_Provincia
        cb_Provincia.Left = txt_Provincia.Left
        cb_Provincia.Width = txt_Provincia.Width

        ' Only the countries are loaded here; the province and time-zone lists stay empty until a
        ' country is selected and its SelectedIndexChanged handler fills them.
        Cargar_Paises_Combo(cb_Pais)

    End Sub

    Private Sub txtBuscar_TextChanged(sender As Object, e As EventArgs) Handles txtBuscar.TextChanged
        ' Filters the grid on the nbEstadio column each time the search text changes.
        Buscar_en_Datagrid(dgvMnto, txtBuscar.Text, "nbEstadio")
    End Sub

    Private Sub dgvMnto_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvMnto.CellClick
        ' iRowItem stays set while the row is being edited; Limpiar_Campos and
        ' Refrescar_Formulario put it back to -1.
        iRowItem = e.RowIndex

        ' A click on the column header gives RowIndex -1, which leaves the form as it is.
        If iRowItem <> -1 Then
            ' Called with False here; btnMaxi_Click makes the same call with True.
            Maximizar_Minimizar_GroupBox(False, Me, GroupBoxDGV, GroupBoxNOM, dgvMnto)

            txt_nbEstadio.Text = dgvMnto.Rows(iRowItem).Cells("nbEstadio").Value
            txt_idEstadio.Text = dgvMnto.Rows(iRowItem).Cells("idEstadio").Value
            txt_Capacidad.Text = dgvMnto.Rows(iRowItem).Cells("Capacidad").Value
            txt_Coordenadas.Text = dgvMnto.Rows(iRowItem).Cells("Coordenadas").Value

            ' Clearing first leaves the combo empty when no item's indice matches the row's Pais.
            ' A successful match fires cbPaises_SelectedIndexChanged, which reloads the province
            ' and time-zone lists, so this loop has to run before the two lookups below.
            cb_Pais.SelectedIndex = -1
            For int16tmp As Int16 = 0 To cb_Pais.Items.Count - 1
                If cb_Pais.Items(int16tmp).indice = dgvMnto.Rows(iRowItem).Cells("Pais").Value Then
                    cb_Pais.SelectedIndex = int16tmp
                    Exit For
                End If
            Next

            ' The time-zone list was just rebuilt for the selected country, so the lookup searches
            ' that list; the text is cleared so a stale entry is not shown when there is no match.
            cb_idZonaHoraria.SelectedIndex = -1
            cb_idZonaHoraria.Text = ""
            For int16tmp As Int16 = 0 To cb_idZonaHoraria.Items.Count - 1
                If cb_idZonaHoraria.Items(int16tmp).indice = dgvMnto.Rows(iRowItem).Cells("idZonaHoraria").Value Then
                    cb_idZonaHoraria.SelectedIndex = int16tmp
                    Exit For
                End If
            Next

            txt_Direccion.Text = dgvMnto.Rows(iRowItem).Cells("Direccion").Value
            txt_Localidad.Text = dgvMnto.Rows(iRowItem).Cells("Localidad").Value
            txt_Provincia.Text = dgvMnto.Rows(iRowItem).Cells("Provincia").Value
            txt_idEstadioOpta.Text = dgvMnto.Rows(iRowItem).Cells("idEstadioOpta").Value
            txt_Fundacion.Text = dgvMnto.Rows(iRowItem).Cells("Fundacion").Value
            txt_UltModif.Text = dgvMnto.Rows(iRowItem).Cells("FechaUltModif").Value

            ' The province combo is visible only when the country has provinces. It is matched by
            ' name (nombre) against the Provincia text already copied into txt_Provincia, not by
            ' id.
            If cb_Provincia.Visible = True Then
                cb_Provincia.SelectedIndex = -1
                cb_Provincia.Text = ""
                For int16tmp As Int16 = 0 To cb_Provincia.Items.Count - 1
                    If cb_Provincia.Items(int16tmp).nombre = txt_Provincia.Text Then
                        cb_Provincia.SelectedIndex = int16tmp
                        Exit For
                    End If
                Next
            End If

            txt_Largo.Text = dgvMnto.Rows(iRowItem).Cells("Largo").Value
            txt_Ancho.Text = dgvMnto.Rows(iRowItem).Cells("Ancho").Value

            ' Edit mode: insert is disabled, modify is enabled, and delete is enabled only when
            ' Nivel_Usuario is 99.
            btnAceptar.Enabled = False
            btnModificar.Enabled = True
            If Nivel_Usuario = 99 Then
                btnEliminar.Enabled = True
            End If

            ' The id becomes read-only, so a modification always targets the row that was clicked.
            txt_idEstadio.ReadOnly = True
        End If
    End Sub

    Private Sub cbZonas_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cb_idZonaHoraria.SelectedIndexChanged
        ' txt_idZonaHoraria mirrors the indice of the selected time zone and is empty when nothing
        ' is selected. Grabar_Estadio then writes 0 on insert and leaves the stored value
        ' unchanged on update.
        txt_idZonaHoraria.Text = ""
        If cb_idZonaHoraria.SelectedIndex >= 0 Then
            txt_idZonaHoraria.Text = cb_idZonaHoraria.SelectedItem.indice
        End If
    End Sub

    Private Sub cbPaises_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cb_Pais.SelectedIndexChanged
        txt_Pais.Text = ""
        If cb_Pais.SelectedIndex >= 0 Then
            ' txt_Pais keeps the country's indice; this is the value saved into Pais and used to
            ' filter provinces and time zones.
            txt_Pais.Text = cb_Pais.SelectedItem.indice
            ' Loads only the provinces whose Pais equals the chosen country.
            Cargar_Tablas_Combo(cb_Provincia, "Provincias", "Provincia", "idProvincia", "Provincia", -1, "Pais='" & txt_Pais.Text & "'", True)

            ' With no provinces for the country, the free-text box is shown instead of the combo;
            ' with at least one province, the combo replaces it.
            cb_Provincia.Visible = False
            txt_Provincia.Visible = True
            If cb_Provincia.Items.Count > 0 Then
                cb_Provincia.Visible = True
                txt_Provincia.Visible = False
            End If

            ' The time-zone list is rebuilt for each new country, which drops any earlier
            ' selection.
            Cargar_ZonaHoraria_Combo(cb_idZonaHoraria, txt_Pais.Text)
        End If
    End Sub

    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        Limpiar_Campos()
    End Sub

    ''' <summary>
    ''' Puts the form back in insert mode: fields cleared, no row selected, only Aceptar enabled,
    ''' and the id editable again.
    ''' </summary>
    Public Sub Limpiar_Campos()
        Limpiar_Campos_Formulario(Me)
        ' The grid cell is deselected only when the grid has rows and a row was being edited.
        If dgvMnto.RowCount > 0 And iRowItem <> -1 Then
            dgvMnto.Item(0, iRowItem).Selected = False
        End If

        iRowItem = -1
        btnAceptar.Enabled = True
        btnModificar.Enabled = False
        btnEliminar.Enabled = False

        txt_idEstadio.ReadOnly = False
    End Sub

    ''' <summary>
    ''' Validates the form for an insert ("A") or a modify ("M") and returns True only when every
    ''' check passes and no other stadium of the same sport has the same name. The checks run in
    ''' order and stop at the first failure, each with its own message.
    ''' </summary>
    Public Function Chequear_Campos(ByVal sMovimiento As String) As Boolean
        Chequear_Campos = False

        If txt_nbEstadio.Text = "" Then
            MsgBox("DEBE INTRODUCIR EL NOMBRE DEL ESTADIO", vbExclamation + vbOKOnly, "")
        ElseIf InStr(UCase(txt_nbEstadio.Text), "DESCONOCIDO") > 0 Then
            MsgBox("EL NOMBRE DEL ESTADIO NO PUEDE INCLUIR LA PALABRA 'desconocido'", vbExclamation + vbOKOnly, "")
        ElseIf Trim(txt_Capacidad.Text) = "" Then
            MsgBox("DEBE INTRODUCIR LA CAPACIDAD DEL ESTADIO", vbExclamation + vbOKOnly, "")
            txt_Capacidad.Focus()
        ElseIf Trim(UCase(txt_Capacidad.Text)) <> "D" AndAlso IsNumeric(txt_Capacidad.Text) = False Then
            MsgBox("EL CAMPO CAPACIDAD DEBE SER UN DATO NUMÉRICO", vbExclamation + vbOKOnly, "")
        ElseIf cb_Pais.SelectedIndex < 0 Then
            MsgBox("DEBE INTRODUCIR EL PAÍS", vbExclamation + vbOKOnly, "")
        ElseIf txt_Largo.Text <> "" AndAlso IsNumeric(txt_Largo.Text) = False Then
            MsgBox("EL LARGO DEL CAMPO DEBE SER UN VALOR NUMÉRICO", vbExclamation + vbOKOnly, "")
        ElseIf txt_Ancho.Text <> "" AndAlso IsNumeric(txt_Ancho.Text) = False Then
            MsgBox("EL ANCHO DEL CAMPO DEBE SER UN VALOR NUMÉRICO", vbExclamation + vbOKOnly, "")
        Else

            ' Every character must come from the allowed set, e.g. "(40.45,-3.68)" passes but
            ' "40.45N" stops at the N; blank coordinates skip the check.
            If Trim(txt_Coordenadas.Text) <> "" Then
                For intTmp As Int16 = 1 To Len(txt_Coordenadas.Text)
                    If InStr(".(0123456789,)- ", Mid(txt_Coordenadas.Text, intTmp, 1)) = 0 Then
                        MsgBox("COORDENADAS GOOGLE INCORRECTAS. EL FORMATO DEBE DE SER (X,Y)", vbExclamation + vbOKOnly, "")
                        Exit Function
                    End If
                Next
            End If
            ' Localidad and Provincia must both be filled or both be empty.
            If Trim(txt_Localidad.Text) <> "" AndAlso Trim(txt_Provincia.Text) = "" Then
                MsgBox("Debe de indicar la PROVINCIA ", vbExclamation + vbOKOnly, "")
                txt_Provincia.Focus()
            ElseIf Trim(txt_Provincia.Text) <> "" AndAlso Trim(txt_Localidad.Text) = "" Then
                MsgBox("Debe de indicar la LOCALIDAD ", vbExclamation + vbOKOnly, "")
                txt_Localidad.Focus()
            ElseIf Trim(txt_Fundacion.Text) <> "" AndAlso IsNumeric(Trim(txt_Fundacion.Text)) = False Then
                MsgBox("En año de Fundación/Creación debe ser númerico ", vbExclamation + vbOKOnly, "")
                txt_Fundacion.Focus()
            ElseIf Trim(txt_UltModif.Text) <> "" AndAlso IsNumeric(Trim(txt_UltModif.Text)) = False Then
                MsgBox("En año de Modificación debe ser númerico ", vbExclamation + vbOKOnly, "")
                txt_UltModif.Focus()
            ElseIf Trim(txt_idEstadioOpta.Text) <> "" AndAlso IsNumeric(Trim(txt_idEstadioOpta.Text)) = False Then
                MsgBox("El id Opta debe ser númerico ", vbExclamation + vbOKOnly, "")
                txt_idEstadioOpta.Focus()
            Else
                ' The duplicate check is limited to the current sport, so the same name may exist
                ' under another CodigoDeporte.
                Dim sqlTmp As String = "SELECT * FROM Estadios " _
                    & " WHERE nbEstadio = ?" _
                    & "   AND idDeporte = " & Trim(CodigoDeporte)

                Select Case sMovimiento
                    Case "M"
                        ' On a modify the stadium's own row is excluded, so saving it with an
                        ' unchanged name does not count as a duplicate.
                        sqlTmp = sqlTmp & " AND idEstadio <> ?"
                End Select

                Dim dtTmp As DataTable = New DataTable
                Try
                    Dim da As New Odbc.OdbcDataAdapter(sqlTmp, odbcMysql)
                    ' ODBC placeholders are positional, so these values must be added in the same
                    ' order as the ? marks, name first and then id.
                    da.SelectCommand.Parameters.AddWithValue("@nbEstadio", Trim(txt_nbEstadio.Text))
                    If sMovimiento = "M" Then da.SelectCommand.Parameters.AddWithValue("@idEstadio", Trim(txt_idEstadio.Text))
                    da.Fill(dtTmp)
                    da.Dispose()
                Catch ex As Exception
                    ' A failed query shows the SQL and the error and returns False, which stops
                    ' the save.
                    MsgBox(", sqltmp = " & sqlTmp & ". Err: " & ex.ToString)
                    Exit Function
                End Try

                If dtTmp.Rows.Count > 0 Then
                    MsgBox("YA EXISTE UN ESTADIO CON EL MISMO NOMBRE", MsgBoxStyle.Critical, "")
                Else
                    Chequear_Campos = True
                End If

                dtTmp = Nothing
            End If
        End If
    End Function

    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        ' AndAlso means nothing is written when validation fails, and the form is refreshed only
        ' after the write succeeds.
        If Chequear_Campos("A") = True AndAlso Grabar_Estadio("A") = True Then
            Refrescar_Formulario("A", "ESTADIO")
            Select Case iProcedencia
                Case 4 '       Si es de partidos, se cierran todos           
                    frmEST_MDI.Close()
            End Select
        End If
    End Sub

    Private Sub btnModificar_Click(sender As Object, e As EventArgs) Handles btnModificar.Click
        If Chequear_Campos("M") = True AndAlso Grabar_Estadio("M") = True Then
            Refrescar_Formulario("M", "ESTADIO")
        End If
    End Sub

    Public Sub Refrescar_Formulario(ByVal sMovimiento As String, ByVal sTitulo As String)
        ' iRowItem is reset before Limpiar_Campos, so the grid-deselect step there is skipped
        ' because the grid is reloaded right after.
        iRowItem = -1

        Select Case sMovimiento
            Case "A"
                MsgBox(sTitulo & " DADO DE ALTA", vbInformation + vbOKOnly, "")
            Case "M"
                MsgBox(sTitulo & " MODIFICADO", vbInformation + vbOKOnly, "")
            Case "B"
                MsgBox(sTitulo & " ELIMINADO", vbInformation + vbOKOnly, "")
        End Select

        Limpiar_Campos()

        ' Reloads the grid for the current sport with no extra filter, which discards any search
        ' filter from btnBuscar_Click.
        Cargar_Estadios_DataGrid(dgvMnto, CodigoDeporte, "")

    End Sub

    ''' <summary>
    ''' Writes the form to the Estadios table and returns True only when the command succeeds.
    ''' Whether it runs an UPDATE or an INSERT depends on whether a row with this id already exists,
    ''' not on sMovimiento.
    ''' </summary>
    Public Function Grabar_Estadio(ByVal sMovimiento As String) As Boolean
        Grabar_Estadio = False

        Dim idEstadio As Integer
        Select Case sMovimiento
            Case "A"
                ' On an insert the id comes from Sacar_Maximo_id_Tabla and is shown in
                ' txt_idEstadio.
                idEstadio = Sacar_Maximo_id_Tabla("Estadios", "idEstadio", "")
                txt_idEstadio.Text = idEstadio.ToString
            Case "M"
                ' On a modify the id is converted implicitly from the read-only id text box.
                idEstadio = txt_idEstadio.Text
        End Select

        ' Turns the "D" capacity marker into a blank, which the builders below write as 0.
        If Trim(UCase(txt_Capacidad.Text)) = "D" Then txt_Capacidad.Text = ""

        Dim sqlTmp As String = "SELECT * FROM Estadios"
        sqlTmp = sqlTmp & " WHERE idEstadio = " & idEstadio.ToString

        Dim dtTmp As DataTable = New DataTable
        Try
            Dim da As New Odbc.OdbcDataAdapter(sqlTmp, odbcMysql)
            da.Fill(dtTmp)
            da.Dispose()
        Catch ex As Exception
            MsgBox(", sqltmp = " & sqlTmp & ". Err: " & ex.ToString)
            Exit Function
        End Try

        ' When the row exists, every column is rewritten; empty text columns become '' and empty
        ' numeric columns become 0.
        If dtTmp.Rows.Count > 0 Then
            'UPDATE ------------------------------------------------------------------
            sqlTmp = "UPDATE Estadios SET "

            sqlTmp = sqlTmp & "idEstadio=" & Trim(CStr(idEstadio))
            sqlTmp = sqlTmp & ",nbEstadio='" & FormatMysqlText(Trim(txt_nbEstadio.Text)) & "'"
            sqlTmp = sqlTmp & ",idDeporte=" & Trim(CodigoDeporte)
            sqlTmp = sqlTmp & ",Pais='" & FormatMysqlText(Trim(txt_Pais.Text)) & "'"

            If Trim(txt_Localidad.Text) <> "" Then sqlTmp = sqlTmp & ",Localidad='" & FormatMysqlText(Trim(txt_Localidad.Text)) & "'" Else sqlTmp = sqlTmp & ",Localidad=''"
            If Trim(txt_Provincia.Text) <> "" Then sqlTmp = sqlTmp & ",Provincia='" & FormatMysqlText(Trim(txt_Provincia.Text)) & "'" Else sqlTmp = sqlTmp & ",Provincia=''"

            If Trim(txt_Direccion.Text) <> "" Then sqlTmp = sqlTmp & ",Direccion='" & FormatMysqlText(Trim(txt_Direccion.Text)) & "'" Else sqlTmp = sqlTmp & ",Direccion=''"
            If Trim(txt_Capacidad.Text) <> "" Then sqlTmp = sqlTmp & ",Capacidad=" & Trim(txt_Capacidad.Text) Else sqlTmp = sqlTmp & ",Capacidad=0"
            ' A decimal comma is changed to a point for SQL, e.g. "105,5" is written as 105.5; the
            ' same applies to Ancho.
            If Trim(txt_Largo.Text) <> "" Then sqlTmp = sqlTmp & ",Largo=" & Replace(Trim(txt_Largo.Text), ",", ".") Else sqlTmp = sqlTmp & ",Largo=0"
            If Trim(txt_Ancho.Text) <> "" Then sqlTmp = sqlTmp & ",Ancho=" & Replace(Trim(txt_Ancho.Text), ",", ".") Else sqlTmp = sqlTmp & ",Ancho=0"
            ' Unlike the other columns, a blank time zone leaves idZonaHoraria out of the UPDATE,
            ' so the stored value is kept.
            If Trim(txt_idZonaHoraria.Text) <> "" Then sqlTmp = sqlTmp & ",idZonaHoraria=" & Trim(txt_idZonaHoraria.Text)
            If Trim(txt_Coordenadas.Text) <> "" Then sqlTmp = sqlTmp & ",Coordenadas='" & FormatMysqlText(Trim(txt_Coordenadas.Text)) & "'" Else sqlTmp = sqlTmp & ",Coordenadas=''"

            If Trim(txt_idEstadioOpta.Text) <> "" Then sqlTmp = sqlTmp & ",idEstadioOpta=" & Trim(txt_idEstadioOpta.Text) Else sqlTmp = sqlTmp & ",idEstadioOpta=0"
            If Trim(txt_Fundacion.Text) <> "" Then sqlTmp = sqlTmp & ",Fundacion=" & Trim(txt_Fundacion.Text) Else sqlTmp = sqlTmp & ",Fundacion=0"
            If Trim(txt_UltModif.Text) <> "" Then sqlTmp = sqlTmp & ",FechaUltModif='" & FormatMysqlText(Trim(txt_UltModif.Text)) & "'" Else sqlTmp = sqlTmp & ",FechaUltModif=''"

            ' Audit stamp built as sFechaHoy-HHMM-user-machine and cut to 50 characters; for
            ' example 9:05 gives "0905". It goes to usrModif on update and to usrAlta on insert.
            Dim sTmp As String = Mid(sFechaHoy & "-" & String.Format("{0:00}", My.Computer.Clock.LocalTime.Hour) & String.Format("{0:00}", My.Computer.Clock.LocalTime.Minute) _
                                     & "-" & Trim(Nid_Usuario) _
                                     & "-" & Trim(Maquina), 1, 50)
            sqlTmp = sqlTmp & ",usrModif='" & Trim(sTmp) & "'"

            sqlTmp = sqlTmp & " WHERE idEstadio = " & idEstadio.ToString
        Else
            'INSERT ------------------------------------------------------------------
            sqlTmp = "INSERT INTO Estadios ("

            sqlTmp = sqlTmp & "idEstadio"
            sqlTmp = sqlTmp & ",nbEstadio"
            sqlTmp = sqlTmp & ",idDeporte"
            sqlTmp = sqlTmp & ",Pais"

            sqlTmp = sqlTmp & ",Localidad"
            sqlTmp = sqlTmp & ",Provincia"

            sqlTmp = sqlTmp & ",Direccion"
            sqlTmp = sqlTmp & ",Capacidad"
            sqlTmp = sqlTmp & ",Largo"
            sqlTmp = sqlTmp & ",Ancho"
            sqlTmp = sqlTmp & ",idZonaHoraria"
            sqlTmp = sqlTmp & ",Coordenadas"
            sqlTmp = sqlTmp & ",idEstadioOpta"
            sqlTmp = sqlTmp & ",Fundacion"

            sqlTmp = sqlTmp & ",FechaUltModif"
            sqlTmp = sqlTmp & ",usrAlta"

            sqlTmp = sqlTmp & ") VALUES ("

            ' The values must follow the same order as the column list above.
            sqlTmp = sqlTmp & Trim(CStr(idEstadio))
            sqlTmp = sqlTmp & ",'" & FormatMysqlText(Trim(txt_nbEstadio.Text)) & "'"
            sqlTmp = sqlTmp & "," & Trim(CodigoDeporte)
            sqlTmp = sqlTmp & ",'" & FormatMysqlText(Trim(txt_Pais.Text)) & "'"

            If Trim(txt_Localidad.Text) <> "" Then
                sqlTmp = sqlTmp & ",'" & FormatMysqlText(Trim(txt_Localidad.Text)) & "'"
            Else
                sqlTmp = sqlTmp & ",''"
            End If
            If Trim(txt_Provincia.Text) <> "" Then
                sqlTmp = sqlTmp & ",'" & FormatMysqlText(Trim(txt_Provincia.Text)) & "'"
            Else
                sqlTmp = sqlTmp & ",''"
            End If

            If Trim(txt_Direccion.Text) <> "" Then
                sqlTmp = sqlTmp & ",'" & FormatMysqlText(Trim(txt_Direccion.Text)) & "'"
            Else
                sqlTmp = sqlTmp & ",''"
            End If

            If Trim(txt_Capacidad.Text) <> "" Then
                sqlTmp = sqlTmp & "," & Trim(txt_Capacidad.Text)
            Else
                sqlTmp = sqlTmp & ",0"
            End If

            If Trim(txt_Largo.Text) <> "" Then
                sqlTmp = sqlTmp & "," & Replace(Trim(txt_Largo.Text), ",", ".")
            Else
                sqlTmp = sqlTmp & ",0"
            End If

            If Trim(txt_Ancho.Text) <> "" Then
                sqlTmp = sqlTmp & "," & Replace(Trim(txt_Ancho.Text), ",", ".")
            Else
                sqlTmp = sqlTmp & ",0"
            End If

            ' On insert a blank time zone is stored as 0.
            If Trim(txt_idZonaHoraria.Text) <> "" Then
                sqlTmp = sqlTmp & "," & Trim(txt_idZonaHoraria.Text)
            Else
                sqlTmp = sqlTmp & ",0"
            End If

            If Trim(txt_Coordenadas.Text) <> "" Then
                sqlTmp = sqlTmp & ",'" & FormatMysqlText(Trim(txt_Coordenadas.Text)) & "'"
            Else
                sqlTmp = sqlTmp & ",''"
            End If

            If Trim(txt_idEstadioOpta.Text) <> "" Then
                sqlTmp = sqlTmp & "," & Trim(txt_idEstadioOpta.Text)
            Else
                sqlTmp = sqlTmp & ",0"
            End If

            If Trim(txt_Fundacion.Text) <> "" Then
                sqlTmp = sqlTmp & "," & Trim(txt_Fundacion.Text)
            Else
                sqlTmp = sqlTmp & ",0"
            End If

            If Trim(txt_UltModif.Text) <> "" Then
                sqlTmp = sqlTmp & ",'" & FormatMysqlText(Trim(txt_UltModif.Text)) & "'"
            Else
                sqlTmp = sqlTmp & ",''"
            End If

            Dim sTmp As String = Mid(sFechaHoy & "-" & String.Format("{0:00}", My.Computer.Clock.LocalTime.Hour) & String.Format("{0:00}", My.Computer.Clock.LocalTime.Minute) _
                                     & "-" & Trim(Nid_Usuario) _
                                     & "-" & Trim(Maquina), 1, 50)
            sqlTmp = sqlTmp & ",'" & sTmp & "'"

            sqlTmp = sqlTmp & ")"
        End If
        dtTmp = Nothing

        ' Runs the UPDATE or INSERT built above on the same ODBC connection.
        Dim cmdTmp As New Odbc.OdbcCommand(sqlTmp, odbcMysql)
        Try
            cmdTmp.ExecuteNonQuery()
            ' True is set only after the command runs without error; on failure the message shows
            ' the SQL and the function returns False.
            Grabar_Estadio = True
        Catch ex As Exception
            MsgBox("sql = " & Trim(sqlTmp) & ", Err: " & ex.ToString)
            Exit Function
        End Try
    End Function

    Private Sub btnEliminar_Click(sender As Object, e As EventArgs) Handles btnEliminar.Click
        ' Deletion goes ahead only when the user answers Yes.
        SiNo = MsgBox("SE VA A ELIMINAR EL ESTADIO" _
                      & Chr(13) & Chr(13) _
                      & "¿ ESTÁS SEGURO ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "")

        If SiNo = vbNo Then Exit Sub

        ' Deletes by the id in txt_idEstadio, which is read-only while a clicked row is being
        ' edited.
        Dim sqlTmp As String = "DELETE FROM Estadios"
        sqlTmp = sqlTmp & " WHERE idEstadio = ?"

        Dim cmdTmp As New Odbc.OdbcCommand(sqlTmp, odbcMysql)
        cmdTmp.Parameters.AddWithValue("@idEstadio", Trim(txt_idEstadio.Text))
        Try
            cmdTmp.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("sql = " & Trim(sqlTmp) & ", Err: " & ex.ToString)
            Exit Sub
        End Try

        ' After a successful delete the form is cleared and the grid is reloaded.
        Refrescar_Formulario("B", "ESTADIO")

    End Sub

    Private Sub btnBuscar_Click(sender As Object, e As EventArgs) Handles btnBuscar.Click
        '-------------- Posibles caracteres comodín : % y *
        txt_nbEstadio.Text = Replace(txt_nbEstadio.Text, "*", "%")
        ' The substitution is written back into the text boxes, so the user sees % in place of *.
        txt_Localidad.Text = Replace(txt_Localidad.Text, "*", "%")
        txt_Provincia.Text = Replace(txt_Provincia.Text, "*", "%")

        ' Each non-empty field adds an AND condition, and Cargar_Estadios_DataGrid applies them
        ' together on top of the sport filter.
        Dim strWHERE_Adicional As String = ""

        If Trim(txt_nbEstadio.Text) <> "" Then
            ' A name that contains a wildcard is used as typed; otherwise it is wrapped so it
            ' matches anywhere, e.g. "Nou" becomes LIKE '%Nou%'.
            If InStr(txt_nbEstadio.Text, "%") > 0 Then
                strWHERE_Adicional = strWHERE_Adicional & " AND Estadios.nbEstadio LIKE '" & FormatMysqlText(txt_nbEstadio.Text) & "'"
            Else
                strWHERE_Adicional = strWHERE_Adicional & " AND Estadios.nbEstadio LIKE '%" & FormatMysqlText(txt_nbEstadio.Text) & "%'"
            End If
        End If
        ' Non-numeric text in numeric fields is ignored here rather than reported.
        If Trim(txt_idEstadioOpta.Text) <> "" AndAlso IsNumeric(txt_idEstadioOpta.Text) Then
            strWHERE_Adicional = strWHERE_Adicional & " AND idEstadioOpta = " & txt_idEstadioOpta.Text
        End If

        ' "D" searches for stadiums saved with capacity 0, the same value Grabar_Estadio stores
        ' for "D".
        If Trim(UCase(txt_Capacidad.Text)) = "D" Then
            If Trim(txt_Capacidad.Text) <> "" Then
                strWHERE_Adicional = strWHERE_Adicional & " AND Capacidad = 0"
            End If
        Else
            If Trim(txt_Capacidad.Text) <> "" AndAlso IsNumeric(txt_Capacidad.Text) Then
                strWHERE_Adicional = strWHERE_Adicional & " AND Capacidad = " & txt_Capacidad.Text
            End If
        End If

        If Trim(txt_idEstadio.Text) <> "" AndAlso IsNumeric(txt_idEstadio.Text) Then
            strWHERE_Adicional = strWHERE_Adicional & " AND idEstadio = " & txt_idEstadio.Text
        End If
        If Trim(txt_Ancho.Text) <> "" AndAlso IsNumeric(txt_Ancho.Text) Then
            ' Decimal commas are changed to points, as when saving.
            strWHERE_Adicional = strWHERE_Adicional & " AND Ancho = " & Replace(txt_Ancho.Text, ",", ".")
        End If
        If Trim(txt_Largo.Text) <> "" AndAlso IsNumeric(txt_Largo.Text) Then
            strWHERE_Adicional = strWHERE_Adicional & " AND Largo = " & Replace(txt_Largo.Text, ",", ".")
        End If
        If Trim(txt_Direccion.Text) <> "" Then
            strWHERE_Adicional = strWHERE_Adicional & " AND Direccion = '" & FormatMysqlText(txt_Direccion.Text) & "'"
        End If

        If Trim(txt_idZonaHoraria.Text) <> "" Then
            strWHERE_Adicional = strWHERE_Adicional & " AND idZonaHoraria = " & txt_idZonaHoraria.Text
        End If
        If Trim(txt_Pais.Text) <> "" Then
            strWHERE_Adicional = strWHERE_Adicional & " AND Pais = '" & FormatMysqlText(txt_Pais.Text) & "'"
        End If
        If Trim(txt_Provincia.Text) <> "" Then
            ' Provincia and Localidad use LIKE only when the text contains %, otherwise an exact
            ' match.
            strWHERE_Adicional = strWHERE_Adicional & " AND Provincia " & If(InStr(txt_Provincia.Text, "%") > 0, "LIKE", "=") & " '" & FormatMysqlText(txt_Provincia.Text) & "'"
        End If
        If Trim(txt_Localidad.Text) <> "" Then
            strWHERE_Adicional = strWHERE_Adicional & " AND Localidad " & If(InStr(txt_Localidad.Text, "%") > 0, "LIKE", "=") & " '" & FormatMysqlText(txt_Localidad.Text) & "'"
        End If
        If Trim(txt_Coordenadas.Text) <> "" Then
            strWHERE_Adicional = strWHERE_Adicional & " AND Coordenadas = '" & FormatMysqlText(txt_Coordenadas.Text) & "'"
        End If

        Cargar_Estadios_DataGrid(dgvMnto, CodigoDeporte, strWHERE_Adicional)
    End Sub

    ''' <summary>
    ''' Public entry point for when CodigoDeporte changes: clears the form and lists the new sport's
    ''' stadiums.
    ''' </summary>
    Public Sub Cambiar_de_Deporte()
        Limpiar_Campos()
        Cargar_Estadios_DataGrid(dgvMnto, CodigoDeporte, "")
    End Sub

    Private Sub btnMaxi_Click(sender As Object, e As EventArgs) Handles btnMaxi.Click
        ' The True counterpart of the call made on a row click.
        Maximizar_Minimizar_GroupBox(True, Me, GroupBoxDGV, GroupBoxNOM, dgvMnto)
    End Sub

    Private Sub cb_Provincia_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cb_Provincia.SelectedIndexChanged
        If cb_Provincia.SelectedIndex >= 0 Then
            ' Copies the province name, not its idProvincia, into txt_Provincia, which is the
            ' value that is saved and searched.
            txt_Provincia.Text = cb_Provincia.SelectedItem.nombre
        End If
    End Sub

End Class
