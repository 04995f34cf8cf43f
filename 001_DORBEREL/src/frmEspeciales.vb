''' <summary>
''' Windows form that creates, edits or deletes one special service row in Agencia_Planificacion,
''' and can also reserve or write a fixture in Calendario. The shared iOpcion_Especiales sets the
''' mode. In add mode the user picks a sport, a competition and a calendar row, or takes a free slot
''' with btnAlta. In modify mode the fields are filled from row iRowPla of frmPlan_MDI.dgvPla. Combo
''' selections copy their keys into the txt_id text boxes, and the save routines read those boxes
''' rather than the combos. Saving runs Chequear_Datos_Entrada, then Grabar_Servicio_Especial, and
''' goes on to the calendar update, the refresh flag and closing only when bGrabadoOK reports that
''' the write succeeded.
''' </summary>
Public Class frmEspeciales
    ''' <summary>
    ''' Result of the last Grabar_Servicio_Especial call. It is reset to False at the start of every
    ''' call and set True only after ExecuteNonQuery returns without an exception, so the Aceptar
    ''' and Modificar handlers stop when it is False.
    ''' </summary>
    Private bGrabadoOK As Boolean
    Private Sub frmEspeciales_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        ' Opens the form at the menu form's position.
        Me.Top = frmMenu.Top
        Me.Left = frmMenu.Left

        ' The combos are filled before the mode switch, because Mostar_Datos_Especial selects
        ' entries by searching these lists.
        Call Cargar_Conceptos_Combo(True, cbDep, 4, "nbConcepto", "", "-1")
        Call Cargar_Clientes_Combo(cbCli, False, " AND idEstado = 0")
        Call Cargar_Productos_Combo(cbPro, -1, False, "")
        ' The province list is limited to the Pais='ESP' rows of Provincias; later lookups match
        ' provinces by name against this list.
        Call Cargar_Tablas_Combo(cb_Pro, "Provincias", "Provincia", "idProvincia", "Provincia", -1, "Pais='ESP'", True)

        ' The match detail group stays locked until btnAlta reserves a free calendar slot.
        Me.GroupBoxPAR.Enabled = False

        ' Add mode allows only Aceptar. Modify mode allows only Modificar and Eliminar, and loads
        ' the selected planning row into the controls.
        Select Case iOpcion_Especiales
            Case Is = OPC_ESP_ALTA
                btnAceptar.Enabled = True
                btnModificar.Enabled = False
                btnEliminar.Enabled = False
            Case Is = OPC_ESP_MODIF
                btnAceptar.Enabled = False
                btnModificar.Enabled = True
                btnEliminar.Enabled = True
                Call Mostar_Datos_Especial()
        End Select

    End Sub

    ''' <summary>
    ''' Choosing a sport stores its key and reloads cbCom with that sport's competitions, which
    ''' clears the competition selection that depended on the old sport.
    ''' </summary>
    Private Sub cbDep_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cbDep.SelectedIndexChanged, ComboBox1.SelectedIndexChanged

        ' A negative index occurs while the list is cleared or reloaded, so nothing is copied
        ' then.
        If cbDep.SelectedIndex < 0 Then
            Exit Sub
        End If
        txt_idDep.Text = Trim(cbDep.SelectedItem.indice)
        Call Cargar_Competiciones_Combo(cbCom, cbDep.SelectedItem.indice, 0, "idCompeUnico", -1, False)

    End Sub


    ''' <summary>
    ''' Choosing a competition stores its key and loads its calendar into dgvCal. The current
    ''' txt_Fecha text is passed along, so a date typed first affects which fixtures are shown.
    ''' </summary>
    Private Sub cbCom_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cbCom.SelectedIndexChanged, ComboBox2.SelectedIndexChanged
        If cbCom.SelectedIndex < 0 Then
            Exit Sub
        End If
        txt_idCom.Text = Trim(cbCom.SelectedItem.indice)

        Call Sacar_Calendario_Competicion(dgvCal, cbCom.SelectedItem.indice, txt_Fecha.Text)
        ' btnAlta is switched off on every change and re-enabled only in add mode when the
        ' competition's indice2 equals 1278; in modify mode it never becomes active.
        btnAlta.Enabled = False
        Select Case iOpcion_Especiales
            Case Is = OPC_ESP_ALTA
                If cbCom.SelectedItem.indice2 = 1278 Then
                    btnAlta.Enabled = True
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Choosing a client stores its key and runs the price lookup for that client.
    ''' </summary>
    Private Sub cbCli_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cbCli.SelectedIndexChanged
        If cbCli.SelectedIndex < 0 Then
            Exit Sub
        End If
        txt_idCli.Text = Trim(cbCli.SelectedItem.indice)
        Call Comprobar_Precios()
    End Sub

    ''' <summary>
    ''' A product carries two keys: indice goes to idTipoProducto and indice2 to SiglasProducto when
    ''' saving. Mostar_Datos_Especial later finds the product again by indice2.
    ''' </summary>
    Private Sub cbPro_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cbPro.SelectedIndexChanged
        If cbPro.SelectedIndex < 0 Then
            Exit Sub
        End If
        txt_idTipoPro.Text = Trim(cbPro.SelectedItem.indice)
        txt_SiglasPro.Text = Trim(cbPro.SelectedItem.indice2)
    End Sub

    ''' <summary>
    ''' Clicking any cell of a calendar row copies that fixture's teams, keys, round, phase and town
    ''' into the form. A header click has RowIndex -1 and is ignored.
    ''' </summary>
    Private Sub dgvCal_CellClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvCal.CellClick, DataGridView1.CellClick
        If e.RowIndex < 0 Then
            Exit Sub
        End If

        txt_nbLoc.Text = dgvCal.Item("nbLoc", e.RowIndex).Value
        txt_nbVis.Text = dgvCal.Item("nbVis", e.RowIndex).Value
        txt_idLoc.Text = dgvCal.Item("idLoc", e.RowIndex).Value
        txt_idVis.Text = dgvCal.Item("idVis", e.RowIndex).Value
        txt_idCal.Text = dgvCal.Item("idCal", e.RowIndex).Value
        txt_Jornada.Text = dgvCal.Item("Jornada", e.RowIndex).Value
        txt_codFase.Text = dgvCal.Item("codFase", e.RowIndex).Value
        txt_Loc.Text = dgvCal.Item("Localidad", e.RowIndex).Value

        ' The province is chosen by a case-insensitive name comparison. If no name matches, the
        ' previous province selection stays.
        Dim I As Short
        For I = 0 To cb_Pro.Items.Count - 1
            If UCase(cb_Pro.Items.Item(I).nombre) = UCase(dgvCal.Item("Provincia", e.RowIndex).Value) Then
                cb_Pro.SelectedIndex = I
                Exit For
            End If
        Next

        ' Date and hour are taken from the fixture only when the boxes are empty, so values the
        ' user already typed survive picking a row.
        If Trim(txt_Fecha.Text) = "" Then
            txt_Fecha.Text = dgvCal.Item("Fecha", e.RowIndex).Value
        End If

        If Trim(txt_Hora.Text) = "" Then
            txt_Hora.Text = dgvCal.Item("Hora", e.RowIndex).Value
        End If

    End Sub

    Private Sub dgvCal_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvCal.CellContentClick, DataGridView1.CellContentClick

    End Sub

    ''' <summary>
    ''' Saves a new special service. The calendar write happens only after the planning write
    ''' succeeded, so a failed save leaves Calendario untouched.
    ''' </summary>
    Private Sub btnAceptar_Click(sender As System.Object, e As System.EventArgs) Handles btnAceptar.Click
        If Chequear_Datos_Entrada() = False Then
            Exit Sub
        End If

        Call Grabar_Servicio_Especial()
        If Not bGrabadoOK Then
            Exit Sub
        End If
        ' A negative idCal marks a slot reserved through btnAlta (Sacar_Maximo_idCal stores the
        ' slot id negated). Fixtures picked from the grid keep their positive id and skip the
        ' calendar write.
        If Trim(txt_idCal.Text) <> "" AndAlso CInt(txt_idCal.Text) < 0 Then
            'Actualizamos el calendario
            If cbCom.SelectedItem.indice2 = 1278 Then
                Call Actualizar_Calendario_Especiales()
            End If
        End If

        MsgBox("SERVICIO ESPECIAL GRABADO", vbInformation, "")

        ' Shared flag, also raised by modify and delete, that tells other code the planning data
        ' changed.
        bRefresPlanificar = True


        Me.Close()

    End Sub

    ''' <summary>
    ''' Writes the special fixture into Calendario for the slot stored negated in txt_idCal. If a
    ''' row with that competition and absolute idCal exists, it is updated; otherwise a new one is
    ''' inserted.
    ''' </summary>
    Sub Actualizar_Calendario_Especiales()
        Dim cmd As Odbc.OdbcCommand
        Dim NewDt As DataTable
        Dim iRC As Integer
        Dim data As Odbc.OdbcDataAdapter
        Dim sSQLtmp As String
        Dim lParams As New System.Collections.Generic.List(Of Object)

        Dim iIndex As Integer

        ' Example: txt_idCal "-5" gives iIndex -5, and every lookup below uses idCal 5.
        iIndex = CInt(Trim(txt_idCal.Text))

        sSQLtmp = "SELECT * FROM Calendario"
        sSQLtmp = sSQLtmp & " WHERE idCompe = " & Trim(cbCom.SelectedItem.indice)
        sSQLtmp = sSQLtmp & "   AND idCal = " & Trim(CStr(Math.Abs(iIndex)))

        ' If the lookup fails, the error and SQL text are shown and nothing is written.
        NewDt = New DataTable
        Try
            data = New Odbc.OdbcDataAdapter(sSQLtmp, odbcMysql)
            data.Fill(NewDt)
            data.Dispose()
        Catch ex As Exception
            MsgBox(", sqltmp = " & sSQLtmp & ". Err: " & ex.ToString)
            Exit Sub
        End Try
        data = Nothing
        ' An existing row gets the typed team names, idEstado 7 and the date converted from D-M-A
        ' to AMD. Hour is set only when one was typed, so an empty hour keeps the stored value.
        If NewDt.Rows.Count > 0 Then
            sSQLtmp = "UPDATE Calendario SET "
            ' The ? markers are positional for ODBC, so each lParams.Add must follow its marker in
            ' exactly the same order as the SQL text.
            sSQLtmp = sSQLtmp & "nbLoc=?"
            lParams.Add(Trim(txt_nbLoc.Text))
            sSQLtmp = sSQLtmp & ",nbVis=?"
            lParams.Add(Trim(txt_nbVis.Text))
            sSQLtmp = sSQLtmp & ",idEstado=7"
            sSQLtmp = sSQLtmp & ",Fecha=?"
            lParams.Add(Trim(Formatear_Fechas((txt_Fecha.Text), "D-M-A", "AMD")))
            If Trim(txt_Hora.Text) <> "" Then
                sSQLtmp = sSQLtmp & ",Hora=?"
                lParams.Add(Trim(Trim(txt_Hora.Text)))
            End If
            sSQLtmp = sSQLtmp & " WHERE idCompe = " & Trim(cbCom.SelectedItem.indice)
            sSQLtmp = sSQLtmp & "   AND idCal = " & Trim(CStr(Math.Abs(iIndex)))
        Else
            sSQLtmp = "INSERT INTO Calendario ("
            sSQLtmp = sSQLtmp & "idCompe"
            sSQLtmp = sSQLtmp & ",idCal"
            sSQLtmp = sSQLtmp & ",idLoc"
            sSQLtmp = sSQLtmp & ",idVis"
            sSQLtmp = sSQLtmp & ",nbLoc"
            sSQLtmp = sSQLtmp & ",nbVis"
            sSQLtmp = sSQLtmp & ",idEstado"
            sSQLtmp = sSQLtmp & ",Fecha"
            sSQLtmp = sSQLtmp & ",Hora"
            sSQLtmp = sSQLtmp & ") VALUES ("
            sSQLtmp = sSQLtmp & Trim(cbCom.SelectedItem.indice)
            sSQLtmp = sSQLtmp & "," & Trim(CStr(Math.Abs(iIndex)))
            sSQLtmp = sSQLtmp & "," & Trim(CStr(iIndex * -1))
            sSQLtmp = sSQLtmp & "," & Trim(CStr((iIndex + 1) * -1))
            sSQLtmp = sSQLtmp & ",?"
            lParams.Add(Trim(txt_nbLoc.Text))
            sSQLtmp = sSQLtmp & ",?"
            lParams.Add(Trim(txt_nbVis.Text))
            sSQLtmp = sSQLtmp & ",7"
            sSQLtmp = sSQLtmp & ",?"
            lParams.Add(Trim(Formatear_Fechas((txt_Fecha.Text), "D-M-A", "AMD")))
            ' Unlike the update, an insert must supply a Hora value, so an empty hour is written
            ' as an empty string literal.
            If Trim(txt_Hora.Text) <> "" Then
                sSQLtmp = sSQLtmp & ",?"
                lParams.Add(Trim(Trim(txt_Hora.Text)))
            Else
                sSQLtmp = sSQLtmp & ",''"
            End If
            sSQLtmp = sSQLtmp & ")"
        End If

        ' Each collected value is bound in list order, which matches the ? markers built above. A
        ' failure only shows the SQL and error, and the caller still reports the service as saved.
        Try
            cmd = New Odbc.OdbcCommand(sSQLtmp, odbcMysql)
            For Each oParam As Object In lParams
                cmd.Parameters.AddWithValue("?", oParam)
            Next
            iRC = cmd.ExecuteNonQuery()
            cmd = Nothing
        Catch ex As Exception
            cmd = Nothing
            MsgBox("sql = " & Trim(sSQLtmp) & ", Err: " & ex.ToString)
            Exit Sub
        End Try

        NewDt = Nothing

    End Sub

    ''' <summary>
    ''' Looks up service rows of the selected client that have a positive PrecioTel. A query failure
    ''' shows the SQL and error and leaves the price controls unchanged.
    ''' </summary>
    Sub Comprobar_Precios()
        Dim data As Odbc.OdbcDataAdapter
        Dim SQLTmp As String
        Dim NewDt As DataTable

        SQLTmp = "SELECT * FROM Agencia_Servicios"
        ' The client key is read from the combo and placed directly into the SQL text.
        SQLTmp = SQLTmp & " WHERE idCliente = " & Trim(cbCli.SelectedItem.indice)
        SQLTmp = SQLTmp & "   AND PrecioTel > 0"

        NewDt = New DataTable
        Try
            data = New Odbc.OdbcDataAdapter(SQLTmp, odbcMysql)
            data.Fill(NewDt)
            data.Dispose()
        Catch ex As Exception
            MsgBox(", sqltmp = " & SQLTmp & ". Err: " & ex.ToString)
            Exit Sub
        End Try
        data = Nothing
        If NewDt.Rows.Count > 0 Then
            Me.lbl_PrecioTel.Enabled = True
            Me.txt_PrecioTel.Enabled = True
        Else
            Me.lbl_PrecioTel.Enabled = True
            Me.txt_PrecioTel.Enabled = True
        End If
        NewDt = Nothing
    End Sub

    ''' <summary>
    ''' Checks the form in a fixed order. At the first failure it shows a message, moves focus to
    ''' the offending control and returns False; it returns True only after all checks pass.
    ''' </summary>
    Function Chequear_Datos_Entrada() As Boolean
        Chequear_Datos_Entrada = False

        ' The date is required and must pass Fecha_Correcta for the day-month-year pattern with
        ' "-" separators and length 10.
        If Fecha_Correcta(False, "FECHA", txt_Fecha.Text, "DMA", 10, "-", True) = False Then
            txt_Fecha.Focus()
            Exit Function
        End If

        ' The hour is optional, but when present it must be four characters and numeric, for
        ' example 2030. "20:30" fails the length test and "2o30" fails the numeric test.
        If Trim(txt_Hora.Text) <> "" Then
            If Len(Me.txt_Hora.Text) <> 4 Then
                MsgBox("LA HORA DEBE SER EN FORMATO HHMM")
                Me.txt_Hora.Focus()
                Exit Function
            End If
            If IsNumeric(Me.txt_Hora.Text) = False Then
                MsgBox("LA HORA DEBE SER EN FORMATO HHMM")
                Me.txt_Hora.Focus()
                Exit Function
            End If
        End If

        If cbCli.SelectedIndex < 0 Then
            MsgBox("DEBE INTRODUCIR EL CLIENTE", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "")
            cbCli.Focus()
            Exit Function
        End If

        If cbPro.SelectedIndex < 0 Then
            MsgBox("DEBE INTRODUCIR EL PRODUCTO", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "")
            cbPro.Focus()
            Exit Function
        End If

        If cbCom.SelectedIndex < 0 Then
            MsgBox("DEBE INTRODUCIR LA COMPETICIÓN", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "")
            cbCom.Focus()
            Exit Function
        End If

        If Trim(txt_nbLoc.Text) = "" Then
            MsgBox("DEBE INTRODUCIR EL EQUIPO LOCAL", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "")
            txt_nbLoc.Focus()
            Exit Function
        End If

        If Trim(txt_nbVis.Text) = "" Then
            MsgBox("DEBE INTRODUCIR EL EQUIPO VISITANTE", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "")
            txt_nbVis.Focus()
            Exit Function
        End If

        ' Only one of the two prices may be filled, because the save stores a single PrecioCli and
        ' uses idTipoPrecioCli to tell which box it came from.
        If (Trim(txt_Precio.Text) <> "") And Trim(txt_PrecioTel.Text) <> "" Then
            MsgBox("DEBE INTRODUCIR UN SOLO PRECIO", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "")
            txt_Precio.Focus()
            Exit Function
        End If

        If Trim(txt_Precio.Text) <> "" Then
            If IsNumeric(txt_Precio.Text) = False Then
                MsgBox("EL PRECIO DEBE DE SER UN VALOR NUMÉRICO", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "")
                txt_Precio.Focus()
                Exit Function
            End If
        End If

        If Trim(txt_PrecioTel.Text) <> "" Then
            If IsNumeric(txt_PrecioTel.Text) = False Then
                MsgBox("EL PRECIO DEBE DE SER UN VALOR NUMÉRICO", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "")
                txt_PrecioTel.Focus()
                Exit Function
            End If
        End If

        ' Saving without any price is allowed only after a Yes. No is the default button, so
        ' pressing Enter cancels.
        If Trim(txt_Precio.Text) = "" And Trim(txt_PrecioTel.Text) = "" Then
            SiNo = MsgBox("NO HA INTRODUCIDO EL PRECIO DEL SERVICIO" & Chr(13) & Chr(13) & "¿ DESEA CONTINUAR ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "")
            If SiNo = MsgBoxResult.No Then
                txt_Precio.Focus()
                Exit Function
            End If
        End If


        Chequear_Datos_Entrada = True

    End Function

    ''' <summary>
    ''' Inserts or updates the Agencia_Planificacion row for this form. The values come from the
    ''' txt_ boxes and the province combo, and the outcome is reported through bGrabadoOK.
    ''' </summary>
    Sub Grabar_Servicio_Especial()

        Dim cmd As Odbc.OdbcCommand
        Dim NewDt As DataTable
        Dim iRC As Integer
        Dim data As Odbc.OdbcDataAdapter
        Dim sSQLtmp As String
        Dim sgUsrAlta As String
        Dim lParams As New System.Collections.Generic.List(Of Object)

        Dim iIndex As Integer

        bGrabadoOK = False
        iIndex = 0
        ' Add mode looks up idPlanificacion 0, so the lookup normally finds nothing and the insert
        ' branch runs. Modify mode uses the id of the planning grid row being edited.
        Select Case iOpcion_Especiales
            Case Is = OPC_ESP_ALTA
                iIndex = 0
            Case Is = OPC_ESP_MODIF
                iIndex = CInt(Trim(CStr(frmPlan_MDI.dgvPla.Item("idPlanificacion", iRowPla).Value)))
        End Select


        sSQLtmp = "SELECT * FROM Agencia_Planificacion"
        sSQLtmp = sSQLtmp & " WHERE idPlanificacion = " & Trim(CStr(iIndex))

        NewDt = New DataTable
        Try
            data = New Odbc.OdbcDataAdapter(sSQLtmp, odbcMysql)
            data.Fill(NewDt)
            data.Dispose()
        Catch ex As Exception
            MsgBox(", sqltmp = " & sSQLtmp & ". Err: " & ex.ToString)
            Exit Sub
        End Try
        data = Nothing
        ' The update rewrites the service with fixed values for the collaborator, writer, status,
        ' special flag and base price. It always overwrites Hora, even with an empty string.
        If NewDt.Rows.Count > 0 Then
            sSQLtmp = "UPDATE  Agencia_Planificacion SET "
            sSQLtmp = sSQLtmp & "idCompe=?"
            lParams.Add(Trim(txt_idCom.Text))
            sSQLtmp = sSQLtmp & ",idCliente=?"
            lParams.Add(Trim(txt_idCli.Text))
            sSQLtmp = sSQLtmp & ",SiglasProducto=?"
            lParams.Add(Trim(txt_SiglasPro.Text))
            sSQLtmp = sSQLtmp & ",idTipoProducto=?"
            lParams.Add(Trim(txt_idTipoPro.Text))
            sSQLtmp = sSQLtmp & ",IdColaborador= 0"
            sSQLtmp = sSQLtmp & ",idRedactor= 0"
            ' CInt needs numeric text here. An empty txt_idCal raises an error outside the Try,
            ' unlike the insert branch, which uses Val.
            sSQLtmp = sSQLtmp & ",idCal=" & Trim(CStr(Math.Abs(CInt(txt_idCal.Text))))
            sSQLtmp = sSQLtmp & ",Jornada=?"
            lParams.Add(Trim(txt_Jornada.Text))
            sSQLtmp = sSQLtmp & ",codFase=?"
            lParams.Add(Trim(txt_codFase.Text))
            sSQLtmp = sSQLtmp & ",idLoc=?"
            lParams.Add(Trim(txt_idLoc.Text))
            sSQLtmp = sSQLtmp & ",idVis=?"
            lParams.Add(Trim(txt_idVis.Text))
            sSQLtmp = sSQLtmp & ",Fecha=?"
            lParams.Add(Formatear_Fechas(Trim(txt_Fecha.Text), "D-M-A", "AMD"))
            sSQLtmp = sSQLtmp & ",Hora=?"
            lParams.Add(Trim(txt_Hora.Text))
            sSQLtmp = sSQLtmp & ",idEstado=0"
            sSQLtmp = sSQLtmp & ",idEspecial=1"

            ' Partido is stored as "local - visitor" built from the two trimmed team names.
            sSQLtmp = sSQLtmp & ",Partido=?"
            lParams.Add(Trim(txt_nbLoc.Text) & " - " & Trim(txt_nbVis.Text))
            sSQLtmp = sSQLtmp & ",Precio=0"
            sSQLtmp = sSQLtmp & ",nbLoc=?"
            lParams.Add(Trim(txt_nbLoc.Text))
            sSQLtmp = sSQLtmp & ",nbVis=?"
            lParams.Add(Trim(txt_nbVis.Text))
            ' A typed price is stored with its decimal comma changed to a point. idTipoPrecioCli
            ' records the source box: 1 for txt_Precio, 2 for txt_PrecioTel. With neither filled,
            ' the update leaves both columns as they were.
            If Trim(txt_Precio.Text) <> "" Then
                sSQLtmp = sSQLtmp & ",PrecioCli=?"
                lParams.Add(Replace(Trim(txt_Precio.Text), ",", "."))
                sSQLtmp = sSQLtmp & ",idTipoPrecioCli=1"
            Else
                If Trim(txt_PrecioTel.Text) <> "" Then
                    sSQLtmp = sSQLtmp & ",PrecioCli=?"
                    lParams.Add(Replace(Trim(txt_PrecioTel.Text), ",", "."))
                    sSQLtmp = sSQLtmp & ",idTipoPrecioCli=2"
                End If
            End If

            ' FechaPago holds the first six characters of the date converted from D-M-A to AMD.
            sSQLtmp = sSQLtmp & ",FechaPago=?"
            lParams.Add(Mid(Formatear_Fechas(Trim(txt_Fecha.Text), "D-M-A", "AMD"), 1, 6))
            sSQLtmp = sSQLtmp & ",idDeporte=?"
            lParams.Add(Trim(txt_idDep.Text))

            ' Town and province are written only when present, so on update an empty value keeps
            ' what the row already holds.
            If Trim(txt_Loc.Text) <> "" Then
                sSQLtmp = sSQLtmp & ",Localidad=?"
                lParams.Add(txt_Loc.Text)
            End If
            If cb_Pro.SelectedIndex >= 0 Then
                sSQLtmp = sSQLtmp & ",Provincia=?"
                lParams.Add(Trim(cb_Pro.SelectedItem.nombre))
            End If

            ' usrAlta is the shared date, the local hour and minute as two digits each, the user
            ' id and the machine name joined by "-". It is cut to 50 characters and placed into
            ' the SQL as a quoted literal, not as a parameter.
            sgUsrAlta = sFechaHoy & "-" & String.Format("{0:00}", My.Computer.Clock.LocalTime.Hour) & String.Format("{0:00}", My.Computer.Clock.LocalTime.Minute) &
                        "-" & Trim(Nid_Usuario) & "-" & Trim(Maquina)
            sgUsrAlta = Mid(sgUsrAlta, 1, 50)

            sSQLtmp = sSQLtmp & ",usrAlta='" & sgUsrAlta & "'"

            sSQLtmp = sSQLtmp & " WHERE idPlanificacion = " & Trim(CStr(iIndex))


        Else
            sSQLtmp = "INSERT INTO  Agencia_Planificacion ("
            sSQLtmp = sSQLtmp & "chkCobrar"
            sSQLtmp = sSQLtmp & ",idCompe"
            sSQLtmp = sSQLtmp & ",idCliente"
            sSQLtmp = sSQLtmp & ",SiglasProducto"
            sSQLtmp = sSQLtmp & ",idTipoProducto"
            sSQLtmp = sSQLtmp & ",IdColaborador"
            sSQLtmp = sSQLtmp & ",idRedactor"
            sSQLtmp = sSQLtmp & ",idCal"
            sSQLtmp = sSQLtmp & ",Jornada"
            sSQLtmp = sSQLtmp & ",codFase"
            sSQLtmp = sSQLtmp & ",idLoc"
            sSQLtmp = sSQLtmp & ",idVis"
            sSQLtmp = sSQLtmp & ",Fecha"
            sSQLtmp = sSQLtmp & ",Hora"
            sSQLtmp = sSQLtmp & ",idEstado"
            sSQLtmp = sSQLtmp & ",idEspecial"
            sSQLtmp = sSQLtmp & ",Partido"
            sSQLtmp = sSQLtmp & ",Precio"
            sSQLtmp = sSQLtmp & ",nbLoc"
            sSQLtmp = sSQLtmp & ",nbVis"
            sSQLtmp = sSQLtmp & ",PrecioCli"
            sSQLtmp = sSQLtmp & ",idTipoPrecioCli"
            sSQLtmp = sSQLtmp & ",FechaPago"
            sSQLtmp = sSQLtmp & ",idDeporte"
            sSQLtmp = sSQLtmp & ",Localidad"
            sSQLtmp = sSQLtmp & ",Provincia"
            sSQLtmp = sSQLtmp & ",usrAlta"
            sSQLtmp = sSQLtmp & ") VALUES ("
            sSQLtmp = sSQLtmp & "1"
            sSQLtmp = sSQLtmp & ",?"
            lParams.Add(Trim((txt_idCom.Text)))
            sSQLtmp = sSQLtmp & ",?"
            lParams.Add(Trim((txt_idCli.Text)))
            sSQLtmp = sSQLtmp & ",?"
            lParams.Add(Trim((txt_SiglasPro.Text)))
            sSQLtmp = sSQLtmp & ",?"
            lParams.Add(Trim((txt_idTipoPro.Text)))
            sSQLtmp = sSQLtmp & ",0"
            sSQLtmp = sSQLtmp & ",0"
            ' Val turns empty or non-numeric text into 0, so a service without a fixture is stored
            ' with idCal 0. A reserved slot such as -5 is stored as 5.
            sSQLtmp = sSQLtmp & "," & Trim(CStr(Math.Abs(CInt(Val(txt_idCal.Text)))))
            sSQLtmp = sSQLtmp & ",?"
            lParams.Add(Trim(txt_Jornada.Text))
            sSQLtmp = sSQLtmp & ",?"
            lParams.Add(Trim((txt_codFase.Text)))
            sSQLtmp = sSQLtmp & ",?"
            lParams.Add(Trim((txt_idLoc.Text)))
            sSQLtmp = sSQLtmp & ",?"
            lParams.Add(Trim((txt_idVis.Text)))
            sSQLtmp = sSQLtmp & ",?"
            lParams.Add(Formatear_Fechas(Trim(txt_Fecha.Text), "D-M-A", "AMD"))
            sSQLtmp = sSQLtmp & ",?"
            lParams.Add(Trim((txt_Hora.Text)))
            sSQLtmp = sSQLtmp & ",0"
            sSQLtmp = sSQLtmp & ",1"
            sSQLtmp = sSQLtmp & ",?"
            lParams.Add(Trim(txt_nbLoc.Text) & " - " & Trim(txt_nbVis.Text))
            sSQLtmp = sSQLtmp & ",0"
            sSQLtmp = sSQLtmp & ",?"
            lParams.Add(Trim(txt_nbLoc.Text))
            sSQLtmp = sSQLtmp & ",?"
            lParams.Add(Trim(txt_nbVis.Text))
            ' Without any price, both PrecioCli and idTipoPrecioCli are inserted as 0, and
            ' Mostar_Datos_Especial then fills neither price box.
            If Trim(txt_Precio.Text) <> "" Then
                sSQLtmp = sSQLtmp & ",?"
                lParams.Add(Replace(Trim(txt_Precio.Text), ",", "."))
                sSQLtmp = sSQLtmp & ",1"
            Else
                If Trim(txt_PrecioTel.Text) <> "" Then
                    sSQLtmp = sSQLtmp & ",?"
                    lParams.Add(Replace(Trim(txt_PrecioTel.Text), ",", "."))
                    sSQLtmp = sSQLtmp & ",2"
                Else
                    sSQLtmp = sSQLtmp & ",0"
                    sSQLtmp = sSQLtmp & ",0"
                End If
            End If
            sSQLtmp = sSQLtmp & ",?"
            lParams.Add(Mid(Formatear_Fechas(Trim(txt_Fecha.Text), "D-M-A", "AMD"), 1, 6))
            sSQLtmp = sSQLtmp & ",?"
            lParams.Add(Trim(txt_idDep.Text))
            ' Missing town or province is inserted as an empty string instead of being skipped, so
            ' the column count still matches the value count.
            If Trim(txt_Loc.Text) <> "" Then
                sSQLtmp = sSQLtmp & ",?"
                lParams.Add(Trim(txt_Loc.Text))
            Else
                sSQLtmp = sSQLtmp & ",''"
            End If
            If cb_Pro.SelectedIndex >= 0 Then
                sSQLtmp = sSQLtmp & ",?"
                lParams.Add(Trim(cb_Pro.SelectedItem.nombre))
            Else
                sSQLtmp = sSQLtmp & ",''"
            End If


            sgUsrAlta = sFechaHoy & "-" & String.Format("{0:00}", My.Computer.Clock.LocalTime.Hour) & String.Format("{0:00}", My.Computer.Clock.LocalTime.Minute) &
                        "-" & Trim(Nid_Usuario) & "-" & Trim(Maquina)
            sgUsrAlta = Mid(sgUsrAlta, 1, 50)

            sSQLtmp = sSQLtmp & ",'" & sgUsrAlta & "'"

            sSQLtmp = sSQLtmp & ")"
        End If

        ' bGrabadoOK turns True only after ExecuteNonQuery returns. On an exception the SQL text
        ' and error are shown and the flag stays False.
        Try
            cmd = New Odbc.OdbcCommand(sSQLtmp, odbcMysql)
            For Each oParam As Object In lParams
                cmd.Parameters.AddWithValue("?", oParam)
            Next
            iRC = cmd.ExecuteNonQuery()
            bGrabadoOK = True
            cmd = Nothing
        Catch ex As Exception
            cmd = Nothing
            MsgBox("sql = " & Trim(sSQLtmp) & ", Err: " & ex.ToString)
            Exit Sub
        End Try

        NewDt = Nothing

    End Sub


    ''' <summary>
    ''' Fills the form from row iRowPla of frmPlan_MDI.dgvPla for modify mode. The order matters
    ''' because each combo selection fires its change handler, which may reload other controls.
    ''' </summary>
    Sub Mostar_Datos_Especial()
        Dim I As Short

        ' The date is set before the competition is selected, so the calendar load started by
        ' cbCom_SelectedIndexChanged already uses it.
        txt_Fecha.Text = Trim(frmPlan_MDI.dgvPla.Item("Dia", iRowPla).Value)
        txt_Hora.Text = Trim(frmPlan_MDI.dgvPla.Item("Hora", iRowPla).Value)


        ' Each combo is matched by comparing trimmed keys with the grid cell. If nothing matches,
        ' that combo stays unselected and Chequear_Datos_Entrada will later require it.
        For I = 0 To cbCli.Items.Count - 1
            If Trim(cbCli.Items.Item(I).indice) = Trim(frmPlan_MDI.dgvPla.Item("idCliente", iRowPla).Value) Then
                cbCli.SelectedIndex = I
                Exit For
            End If
        Next

        For I = 0 To cbPro.Items.Count - 1
            If Trim(cbPro.Items.Item(I).indice2) = Trim(frmPlan_MDI.dgvPla.Item("siglasProducto", iRowPla).Value) Then
                cbPro.SelectedIndex = I
                Exit For
            End If
        Next

        Dim Deporte_Valor As Short

        ' Deporte_Valor stays -1 when the sport is not found, and that value is then passed to the
        ' fallback competition load.
        Deporte_Valor = -1
        ' Selecting the sport fires cbDep_SelectedIndexChanged, which refills cbCom before the
        ' competition search below.
        For I = 0 To cbDep.Items.Count - 1
            If Trim(cbDep.Items.Item(I).indice) = Trim(frmPlan_MDI.dgvPla.Item("idDeporte", iRowPla).Value) Then
                cbDep.SelectedIndex = I
                Deporte_Valor = cbDep.SelectedItem.indice
                Exit For
            End If
        Next

        For I = 0 To cbCom.Items.Count - 1
            If Trim(cbCom.Items.Item(I).indice) = Trim(frmPlan_MDI.dgvPla.Item("idCompe", iRowPla).Value) Then
                cbCom.SelectedIndex = I
                Exit For
            End If
        Next

        ' When the competition is missing from the list loaded for the sport, the list is reloaded
        ' with the Temporada arguments and -1 in place of 0, and the search is repeated once.
        If cbCom.SelectedIndex < 0 Then
            Call Cargar_Competiciones_Combo(cbCom, Deporte_Valor, -1, "Temporada", -1, False)
            For I = 0 To cbCom.Items.Count - 1
                If Trim(cbCom.Items.Item(I).indice) = Trim(frmPlan_MDI.dgvPla.Item("idCompe", iRowPla).Value) Then
                    cbCom.SelectedIndex = I
                    Exit For
                End If
            Next
        End If

        ' The fixture fields are copied after the combos, because the combo handlers do not touch
        ' these boxes but the grid row is their only source.
        txt_nbLoc.Text = Trim(frmPlan_MDI.dgvPla.Item("nbLoc", iRowPla).Value)
        txt_nbVis.Text = Trim(frmPlan_MDI.dgvPla.Item("nbVis", iRowPla).Value)
        txt_idCal.Text = Trim(frmPlan_MDI.dgvPla.Item("idCal", iRowPla).Value)
        txt_idLoc.Text = Trim(frmPlan_MDI.dgvPla.Item("idLoc", iRowPla).Value)
        txt_idVis.Text = Trim(frmPlan_MDI.dgvPla.Item("idVis", iRowPla).Value)
        txt_Jornada.Text = Trim(frmPlan_MDI.dgvPla.Item("Jornada", iRowPla).Value)
        txt_codFase.Text = Trim(frmPlan_MDI.dgvPla.Item("codFase", iRowPla).Value)


        ' Both price boxes are cleared first, so a stored idTipoPrecioCli other than 1 or 2 leaves
        ' them empty. The type decides which box shows PrecioCli, the reverse of the mapping in
        ' Grabar_Servicio_Especial.
        txt_Precio.Text = ""
        txt_PrecioTel.Text = ""

        Select Case CShort(frmPlan_MDI.dgvPla.Item("idTipoPrecioCli", iRowPla).Value)
            Case Is = 1
                txt_Precio.Text = Trim(frmPlan_MDI.dgvPla.Item("PrecioCli", iRowPla).Value)
            Case Is = 2
                txt_PrecioTel.Text = Trim(frmPlan_MDI.dgvPla.Item("PrecioCli", iRowPla).Value)
        End Select

        txt_Loc.Text = CStr(frmPlan_MDI.dgvPla.Item("Localidad", iRowPla).Value)

        ' The province is matched by name, without regard to case, as in dgvCal_CellClick.
        For I = 0 To cb_Pro.Items.Count - 1
            If UCase(cb_Pro.Items.Item(I).nombre) = UCase(frmPlan_MDI.dgvPla.Item("Provincia", iRowPla).Value) Then
                cb_Pro.SelectedIndex = I
                Exit For
            End If
        Next

    End Sub

    ''' <summary>
    ''' Saves the edited service with the same routine as Aceptar, but without touching Calendario.
    ''' </summary>
    Private Sub btnModificar_Click(sender As System.Object, e As System.EventArgs) Handles btnModificar.Click
        If Chequear_Datos_Entrada() = False Then
            Exit Sub
        End If

        Call Grabar_Servicio_Especial()


        ' A failed write keeps the form open with the entered data.
        If Not bGrabadoOK Then
            Exit Sub
        End If
        MsgBox("SERVICIO ESPECIAL MODIFICADO", vbInformation, "")

        bRefresPlanificar = True

        Me.Close()

    End Sub

    ''' <summary>
    ''' Changes only the date and hour of the match through Planificacion_Modificar_Fecha_Hora,
    ''' without saving the rest of the form, and leaves the form open.
    ''' </summary>
    Private Sub btnModificarCAL_Click(sender As System.Object, e As System.EventArgs) Handles btnModificarCAL.Click

        ' An empty date is caught here with its own message before Fecha_Correcta runs.
        If Trim(txt_Fecha.Text) = "" Then
            MsgBox("DEBE DE INTRODUCIR LA FECHA DL PARTIDO", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "")
            Exit Sub
        End If

        If Fecha_Correcta(False, "FECHA DEL PARTIDO", txt_Fecha.Text, "DMA", 10, "-", True) = False Then
            Exit Sub
        End If
        If Trim(txt_Hora.Text) <> "" Then
            If Hora_Correcta(txt_Hora.Text) = False Then
                Exit Sub
            End If
        End If
        ' CInt needs numeric competition and calendar ids and a selected competition; the
        ' competition's indice2 is passed as the last argument.
        Call Planificacion_Modificar_Fecha_Hora(txt_Fecha.Text, txt_Hora.Text, CInt(txt_idCom.Text), CInt(txt_idCal.Text),
                                                CInt(cbCom.SelectedItem.indice2))

        ' Repaints the planning grid after the change.
        frmPlan_MDI.dgvPla.Refresh()
        MsgBox("FECHA / HORA MODIFICADAS", vbInformation, "")

    End Sub

    Private Sub btnEliminar_Click(sender As System.Object, e As System.EventArgs) Handles btnEliminar.Click
        ' Deletion needs a Yes, and No is the default button.
        SiNo = MsgBox("SE VA A ELIMINAR ESTE SERVICIO ESPECIAL" & Chr(13) & Chr(13) & "¿ ESTÁS SEGURO ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "")
        If SiNo = MsgBoxResult.No Then
            Exit Sub
        End If

        Dim cmd As Odbc.OdbcCommand
        Dim iRC As Integer
        Dim sSQLtmp As String


        ' Deletes the row of the planning grid that was open for editing. Only that single
        ' idPlanificacion is targeted, and linked Calendario rows are left as they are.
        sSQLtmp = "DELETE FROM Agencia_Planificacion"
        sSQLtmp = sSQLtmp & " WHERE idPlanificacion = " & Trim(frmPlan_MDI.dgvPla.Item("idPlanificacion", iRowPla).Value)
        Try
            cmd = New Odbc.OdbcCommand(sSQLtmp, odbcMysql)
            iRC = cmd.ExecuteNonQuery()
            cmd = Nothing
        Catch ex As Exception
            cmd = Nothing
            MsgBox("sql = " & Trim(sSQLtmp) & ", Err: " & ex.ToString)
            Exit Sub
        End Try

        MsgBox("SERVICIO ESPECIAL ELIMINADO", vbInformation, "")

        ' Raised only after a successful delete; on error the message is shown and the form stays
        ' open.
        bRefresPlanificar = True

        Me.Close()

    End Sub

    ''' <summary>
    ''' Toggles the calendar picker and places it just below the date group, aligned with the date
    ''' box.
    ''' </summary>
    Private Sub btnCal_Click(sender As System.Object, e As System.EventArgs) Handles btnCal.Click
        If MonthCalendar1.Visible = True Then
            MonthCalendar1.Visible = False
        Else
            MonthCalendar1.Visible = True
            MonthCalendar1.Top = GroupBoxFEC.Top + GroupBoxFEC.Height
            MonthCalendar1.Left = GroupBoxFEC.Left + txt_Fecha.Left
            MonthCalendar1.BringToFront()
        End If
    End Sub

    Private Sub MonthCalendar1_DateChanged(sender As Object, e As DateRangeEventArgs) Handles MonthCalendar1.DateChanged

    End Sub

    ''' <summary>
    ''' The box ends with the selected date's first ten characters converted from D/M/A to the D-M-A
    ''' form that Chequear_Datos_Entrada expects, and then the picker is hidden.
    ''' </summary>
    Private Sub MonthCalendar1_DateSelected(sender As Object, e As DateRangeEventArgs) Handles MonthCalendar1.DateSelected
        txt_Fecha.Text = Replace(FormatDateTime(MonthCalendar1.SelectionStart, DateFormat.ShortDate), "/", "-")
        txt_Fecha.Text = Formatear_Fechas(Mid(CStr(MonthCalendar1.SelectionStart), 1, 10), "D/M/A", "D-M-A")
        MonthCalendar1.Visible = False
    End Sub

    ''' <summary>
    ''' Unlocks the match detail group and reserves the lowest free calendar slot of the chosen
    ''' competition. The group stays unlocked even when no free slot exists.
    ''' </summary>
    Private Sub btnAlta_Click(sender As System.Object, e As System.EventArgs) Handles btnAlta.Click
        Me.GroupBoxPAR.Enabled = True

        ' The competition key text is converted to Integer when passed; the button is enabled only
        ' after a competition was chosen.
        Call Sacar_Maximo_idCal(txt_idCom.Text)

    End Sub

    ''' <summary>
    ''' Finds the calendar rows of the competition that have idEstado 0 and an empty Fecha, ordered
    ''' by idCal, and takes the first, which has the lowest idCal.
    ''' </summary>
    Sub Sacar_Maximo_idCal(ByVal iCom As Integer)
        Dim SQLTmp As String
        Dim NewDt As DataTable
        Dim iMax As Integer
        Dim data As Odbc.OdbcDataAdapter

        SQLTmp = "SELECT * FROM Calendario"
        SQLTmp = SQLTmp & " WHERE idCompe = " & Trim(CStr(iCom))
        SQLTmp = SQLTmp & "   AND idEstado = 0 "
        SQLTmp = SQLTmp & "   AND Fecha = ''"
        SQLTmp = SQLTmp & " ORDER BY idCal"

        ' iMax is set here, but only the first row of the query decides the result.
        iMax = 1

        NewDt = New DataTable
        Try
            data = New Odbc.OdbcDataAdapter(SQLTmp, odbcMysql)
            data.Fill(NewDt)
            data.Dispose()
        Catch ex As Exception
            MsgBox(", sqltmp = " & SQLTmp & ". Err: " & ex.ToString)
            Exit Sub
        End Try
        data = Nothing
        ' With no free slot, every field keeps its previous value.
        If NewDt.Rows.Count > 0 Then

            ' The team names are cleared for the user to type. The slot's team keys, round and
            ' phase are kept.
            txt_nbLoc.Text = ""
            txt_nbVis.Text = ""
            txt_idLoc.Text = Trim(NewDt.Rows(0).Item("idLoc"))
            txt_idVis.Text = Trim(NewDt.Rows(0).Item("idVis"))
            ' The slot id is stored negated, for example idCal 5 becomes "-5". The negative value
            ' tells btnAceptar_Click to write the fixture into Calendario, and the other routines
            ' take its absolute value.
            txt_idCal.Text = Trim(NewDt.Rows(0).Item("idCal") * -1)
            txt_Jornada.Text = Trim(NewDt.Rows(0).Item("Jornada"))
            txt_codFase.Text = Trim(NewDt.Rows(0).Item("codFase"))

            Me.GroupBoxPAR.Enabled = True

        End If

        NewDt = Nothing
    End Sub


End Class
