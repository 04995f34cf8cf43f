Imports System.Data.Odbc

''' <summary>
''' Dialog of frmServicios "Utilidades", mode by iProcedencia: OPC_SERVICIOS_SER_UTIL_BORRAR (31)
''' deletes the services of a competition, OPC_SERVICIOS_SER_UTIL_COPIAR (32) copies them to
''' another competition, OPC_SERVICIOS_SER_UTIL_ALTA_MASIVA (33) adds one client's product to
''' every competition selected in the grid.
''' </summary>
Public Class frmServicios_UTIL
    ''' <summary>
    ''' Places the dialog at frmServi_MDI's top-left corner, then sets the title, the button text
    ''' and the visible combos from the mode held in iProcedencia.
    ''' </summary>
    Private Sub frmServicios_UTIL_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Top = frmServi_MDI.Top
        Me.Left = frmServi_MDI.Left

        ' Delete needs only the sport and the source competition. Copy adds the destination combo
        ' cbComDes. Bulk add hides both competition combos and shows the client and product combos
        ' instead.
        Select Case iProcedencia
            Case OPC_SERVICIOS_SER_UTIL_BORRAR
                Me.Text = "BORRAR SERVICIOS DE UNA COMPETICIÓN"
                btnAceptar.Text = "Borrar"
                Label4.Visible = False : cbComDes.Visible = False
                Label5.Visible = False : cbCli.Visible = False
                Label6.Visible = False : cbPro.Visible = False
            Case OPC_SERVICIOS_SER_UTIL_COPIAR
                Me.Text = "COPIAR SERVICIOS ENTRE COMPETICIONES"
                btnAceptar.Text = "Copiar"
                Label5.Visible = False : cbCli.Visible = False
                Label6.Visible = False : cbPro.Visible = False
            Case OPC_SERVICIOS_SER_UTIL_ALTA_MASIVA
                Me.Text = "ALTAS MASIVAS DE UN SERVICIO"
                btnAceptar.Text = "Dar de alta"
                Label3.Visible = False : cbCom.Visible = False
                Label4.Visible = False : cbComDes.Visible = False
                ' The service is added to every competition selected in the grid.
                dgvSer.MultiSelect = True
                ' Only bulk add needs clients, so cbCli is filled in this mode alone, with clients
                ' of type TIPO_CLIENTE_ENVIOS.
                Cargar_Clientes_Combo(cbCli, TIPO_CLIENTE_ENVIOS, 0, False)
        End Select

        ' Selects [TODOS], which fills the other combos and the grid.
        Cargar_Servicios_Deportes_Combo(cbDep, -1)
    End Sub

    ''' <summary>
    ''' Refills the combos that depend on the sport. The guard skips the event raised while cbDep
    ''' has no selection.
    ''' </summary>
    Private Sub cbDep_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbDep.SelectedIndexChanged
        If cbDep.SelectedIndex < 0 Then Exit Sub
        Select Case iProcedencia
            Case OPC_SERVICIOS_SER_UTIL_BORRAR, OPC_SERVICIOS_SER_UTIL_COPIAR
                ' The source list, and in copy mode the destination list, are both limited to the
                ' chosen sport's indice.
                Cargar_Servicios_Competiciones_Combo(cbCom, -1, CInt(cbDep.SelectedItem.indice))
                If iProcedencia = OPC_SERVICIOS_SER_UTIL_COPIAR Then
                    Cargar_Competiciones_Combo(cbComDes, CInt(cbDep.SelectedItem.indice), 0, "Temporada", -1, "", False)
                End If
            Case OPC_SERVICIOS_SER_UTIL_ALTA_MASIVA
                ' In bulk add cbCom is hidden, so the grid of competitions is reloaded here
                ' directly instead of through cbCom_SelectedIndexChanged.
                Cargar_Servicios_Productos_Combo(cbPro, -1, CInt(cbDep.SelectedItem.indice), -1)
                Sacar_Servicios()
        End Select
    End Sub

    ''' <summary>
    ''' Reloads the grid each time a source competition is chosen in delete or copy mode.
    ''' </summary>
    Private Sub cbCom_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbCom.SelectedIndexChanged
        If cbCom.SelectedIndex < 0 Then Exit Sub
        Sacar_Servicios()
    End Sub

    ''' <summary>
    ''' Modes 31/32 list the services of the chosen competition (or of the sport); mode 33 lists
    ''' the competitions that have services in the sport.
    ''' </summary>
    Public Sub Sacar_Servicios()
        ' anyadir is an SQL fragment starting with AND that is handed to the grid loaders. It
        ' stays empty, adding no condition, when nothing is chosen or the chosen indice is 0 or
        ' less.
        Dim anyadir As String = ""

        If cbDep.SelectedIndex >= 0 Then
            ' Example: sport indice 4 gives " AND COM.idDeporte = 4".
            If cbDep.SelectedItem.indice > 0 Then anyadir = " AND COM.idDeporte = " & cbDep.SelectedItem.indice.ToString
        End If

        If iProcedencia = OPC_SERVICIOS_SER_UTIL_ALTA_MASIVA Then
            Cargar_Servicios_DataGrid_Altas_Masivas(dgvSer, anyadir)
        Else
            If cbCom.SelectedIndex >= 0 Then
                ' A chosen competition replaces the sport condition rather than adding to it:
                ' sport 4 with competition 12 gives just " AND SER.idCompe = 12".
                If cbCom.SelectedItem.indice > 0 Then anyadir = " AND SER.idCompe = " & cbCom.SelectedItem.indice.ToString
            End If
            Cargar_Servicios_DataGrid(dgvSer, anyadir)
        End If

        ' The counter shows the rows now in the grid: services in modes 31 and 32, competitions in
        ' mode 33.
        txtTotalSer.Text = Trim(dgvSer.RowCount)
    End Sub

    ''' <summary>
    ''' Returns True only when every check for the current mode passes. The first failing check
    ''' shows its message and returns False, and the dialog stays open.
    ''' </summary>
    Public Function Chequear_Datos_Entrada() As Boolean
        Chequear_Datos_Entrada = False
        Select Case iProcedencia
            Case OPC_SERVICIOS_SER_UTIL_BORRAR, OPC_SERVICIOS_SER_UTIL_COPIAR
                ' OrElse stops SelectedItem from being read when nothing is selected. An indice of
                ' 0 or less is rejected, so delete and copy always act on one concrete
                ' competition.
                If cbCom.SelectedIndex < 0 OrElse cbCom.SelectedItem.indice <= 0 Then
                    MsgBox("DEBE ELEGIR UNA COMPETICIÓN", vbExclamation + vbOKOnly, "")
                    Exit Function
                End If
                If iProcedencia = OPC_SERVICIOS_SER_UTIL_COPIAR Then
                    ' The destination must be a real competition other than the source, so copying
                    ' a competition onto itself is refused.
                    If cbComDes.SelectedIndex < 0 OrElse cbComDes.SelectedItem.indice <= 0 OrElse cbComDes.SelectedItem.indice = cbCom.SelectedItem.indice Then
                        MsgBox("DEBE ELEGIR OTRA COMPETICIÓN DE DESTINO", vbExclamation + vbOKOnly, "")
                        Exit Function
                    End If
                End If
            Case OPC_SERVICIOS_SER_UTIL_ALTA_MASIVA
                ' Any selected client entry is accepted here, while the product must have an
                ' indice above 0.
                If cbCli.SelectedIndex < 0 Then
                    MsgBox("DEBE ELEGIR UN CLIENTE", vbExclamation + vbOKOnly, "")
                    Exit Function
                End If
                If cbPro.SelectedIndex < 0 OrElse CInt(cbPro.SelectedItem.indice) <= 0 Then
                    MsgBox("DEBE ELEGIR UN PRODUCTO", vbExclamation + vbOKOnly, "")
                    Exit Function
                End If
                ' At least one grid row must be selected, because each selected row becomes one
                ' target competition.
                If dgvSer.SelectedRows.Count = 0 Then
                    MsgBox("DEBE ELEGIR LAS COMPETICIONES", vbExclamation + vbOKOnly, "")
                    Exit Function
                End If
        End Select
        Chequear_Datos_Entrada = True
    End Function

    ''' <summary>
    ''' Runs the job of the dialog's mode on the current choices; returns the number of services
    ''' added in mode 33.
    ''' </summary>
    Public Function Ejecutar_Utilidad() As Integer
        ' Stays 0 for delete and copy, whose helpers return nothing here; the caller reports a
        ' count only in mode 33.
        Ejecutar_Utilidad = 0
        Select Case iProcedencia
            Case OPC_SERVICIOS_SER_UTIL_BORRAR
                ' The ids come from the combos that Chequear_Datos_Entrada has already checked, so
                ' that check has to run before this.
                Servicios_Borrar_Servicios_Competicion(CInt(cbCom.SelectedItem.indice))
            Case OPC_SERVICIOS_SER_UTIL_COPIAR
                Servicios_Copiar_EntreCompeticiones(CInt(cbCom.SelectedItem.indice), CInt(cbComDes.SelectedItem.indice))
            Case OPC_SERVICIOS_SER_UTIL_ALTA_MASIVA
                Dim lCompes As New List(Of Integer)
                ' Each selected row supplies its idCompe cell, so the grid loaded for mode 33 must
                ' have a column with that name. The list follows the order of SelectedRows.
                For Each fila As DataGridViewRow In dgvSer.SelectedRows
                    lCompes.Add(CInt(fila.Cells("idCompe").Value))
                Next
                Ejecutar_Utilidad = Alta_Masiva_Servicio(CInt(cbCli.SelectedItem.indice), CInt(cbPro.SelectedItem.indice), lCompes)
        End Select
    End Function

    ''' <summary>
    ''' Adds the product as a service of the client (all teams, priority 1) in each competition
    ''' that lacks it, with ids MAX+1 onwards and the client's quarantine. Returns how many were
    ''' added.
    ''' </summary>
    Public Function Alta_Masiva_Servicio(ByVal idCliente As Integer, ByVal idProducto As Integer, ByVal lCompes As List(Of Integer)) As Integer
        ' The count grows only after a successful insert, so it equals the number actually added
        ' even when the loop stops early.
        Dim iAltas As Integer = 0
        Dim sql As String
        Dim dtPro As New DataTable
        Dim dtCli As New DataTable
        ' Audit stamp made of sFechaHoy, the hour and minute as HHMM, the user id and the machine,
        ' cut to 50 characters. At 9:05 the time part is "0905".
        Dim sUsr As String = Mid(sFechaHoy & "-" & String.Format("{0:00}", My.Computer.Clock.LocalTime.Hour) & String.Format("{0:00}", My.Computer.Clock.LocalTime.Minute) & "-" & Trim(Nid_Usuario) & "-" & Trim(Maquina), 1, 50)

        ' Reads the product's initials and the client's quarantine once, because every inserted
        ' row copies them. ODBC binds the ? markers by position, so the @ names are only labels.
        sql = "SELECT siglasProducto FROM Productos WHERE idProducto = ?"
        Try
            Dim da As New OdbcDataAdapter(sql, odbcMysql)
            da.SelectCommand.Parameters.AddWithValue("@idProducto", idProducto)
            da.Fill(dtPro)
            sql = "SELECT idCuarentena FROM Clientes WHERE idCliente = ?"
            da = New OdbcDataAdapter(sql, odbcMysql)
            da.SelectCommand.Parameters.AddWithValue("@idCliente", idCliente)
            da.Fill(dtCli)
            da.Dispose()
        Catch ex As Exception
            MsgBox(", sqltmp = " & sql & ". Err: " & ex.ToString)
            Return iAltas
        End Try
        ' If the product or the client is missing, the function returns 0 before any insert.
        If dtPro.Rows.Count = 0 Or dtCli.Rows.Count = 0 Then Return iAltas

        ' idServicio is fetched once and then advanced locally, so all rows of one run get
        ' consecutive ids.
        Dim idServicio As Integer = Sacar_Maximo_id_Tabla("Servicios", "idServicio", "")
        For Each idCompe As Integer In lCompes
            Dim dtSer As New DataTable
            ' The existence check looks only at the all-teams row (idEquipo 0), which is the same
            ' kind of row inserted below, so a competition that already has it is skipped.
            sql = "SELECT idServicio FROM Servicios WHERE idCompe = ? AND idCliente = ? AND idProducto = ? AND idEquipo = 0"
            Try
                Dim da As New OdbcDataAdapter(sql, odbcMysql)
                da.SelectCommand.Parameters.AddWithValue("@idCompe", idCompe)
                da.SelectCommand.Parameters.AddWithValue("@idCliente", idCliente)
                da.SelectCommand.Parameters.AddWithValue("@idProducto", idProducto)
                da.Fill(dtSer)
                da.Dispose()
            Catch ex As Exception
                MsgBox(", sqltmp = " & sql & ". Err: " & ex.ToString)
                Return iAltas
            End Try
            ' Skipped competitions use no id. Starting at 500 with three competitions, where the
            ' second already has the service, gives ids 500 and 501 and a result of 2.
            If dtSer.Rows.Count > 0 Then Continue For

            sql = "INSERT INTO Servicios (idServicio, usrAlta, idProducto, idCompe, idCliente, SiglasProducto"
            sql = sql & ", idTipoTabla, idTabla, idEquipo, Prioridad, idTransmisor, Prohibido, chkUnico, idCuarentena)"
            ' Fixed values go into idTipoTabla, idTabla, idEquipo, Prioridad (1), idTransmisor,
            ' Prohibido and chkUnico. The seven ? markers match the seven parameters below, in
            ' order.
            sql = sql & " VALUES (?, ?, ?, ?, ?, ?, 0, 0, 0, 1, 0, 0, 0, ?)"
            Try
                Dim cmd As New OdbcCommand(sql, odbcMysql)
                cmd.Parameters.AddWithValue("@idServicio", idServicio)
                cmd.Parameters.AddWithValue("@usrAlta", sUsr)
                cmd.Parameters.AddWithValue("@idProducto", idProducto)
                cmd.Parameters.AddWithValue("@idCompe", idCompe)
                cmd.Parameters.AddWithValue("@idCliente", idCliente)
                cmd.Parameters.AddWithValue("@SiglasProducto", Trim(dtPro.Rows(0)("siglasProducto")))
                cmd.Parameters.AddWithValue("@idCuarentena", dtCli.Rows(0)("idCuarentena"))
                cmd.ExecuteNonQuery()
            Catch ex As Exception
                MsgBox("sql = " & Trim(sql) & ", Err: " & ex.ToString)
                ' A failed insert stops the run and returns the rows added so far; earlier inserts
                ' are kept.
                Return iAltas
            End Try
            idServicio = idServicio + 1
            iAltas = iAltas + 1
        Next
        Return iAltas
    End Function

    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        If Chequear_Datos_Entrada() = False Then Exit Sub

        ' The prompt repeats the dialog title set in Load, so the user sees which job is about to
        ' run.
        SiNo = MsgBox(Me.Text & Chr(13) & Chr(13) & "¿ ESTÁS SEGURO ?", vbQuestion + vbYesNo, "")
        If SiNo = vbNo Then Exit Sub

        Me.Cursor = Cursors.WaitCursor
        Dim iAltas As Integer = Ejecutar_Utilidad()
        Me.Cursor = Cursors.Default

        Select Case iProcedencia
            Case OPC_SERVICIOS_SER_UTIL_BORRAR : MsgBox("SERVICIOS BORRADOS", MsgBoxStyle.Information, "")
            Case OPC_SERVICIOS_SER_UTIL_COPIAR : MsgBox("SERVICIOS COPIADOS", MsgBoxStyle.Information, "")
            ' iAltas is reported only for bulk add; the other modes show a fixed message.
            Case OPC_SERVICIOS_SER_UTIL_ALTA_MASIVA : MsgBox("NÚMERO DE SERVICIOS DADOS DE ALTA = " & Trim(CStr(iAltas)), MsgBoxStyle.Information, "")
        End Select
        ' Reloads the grid so it shows the deleted, copied or added services.
        Sacar_Servicios()
    End Sub

    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub
End Class
