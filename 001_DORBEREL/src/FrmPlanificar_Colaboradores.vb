''' <summary>
''' Assigns a collaborator or a photographer to the match in row iRowPla of frmPlan_MDI.dgvPla. Load
''' reads iTipoColaborador, so it must be set before the form is shown. Load shows the match and
''' service and fills dgvCol with active collaborators of that type. A click on a row stores it in
''' iRowCol and enables Aceptar. Aceptar calls Grabar_Planificacion_Colaborador, which updates the
''' match's Agencia_Planificacion row if one exists or inserts a new one. After a successful save it
''' sets bRefresPlanificar and closes the form.
''' </summary>
Public Class FrmPlanificar_Colaboradores
    '-----------------------------------------
    ' 1 = COLABORADOR, 2 = FOTÓGRAFO
    ' (lo pone frmPlanificar_Opciones según el botón)
    '-----------------------------------------
    Public iTipoColaborador As Short = TIPO_COL_CRO

    ''' <summary>
    ''' -1 means no collaborator has been picked yet; btnAceptar_Click refuses to save while it
    ''' stays at -1, and Grabar uses it as the dgvCol row to read.
    ''' </summary>
    Dim iRowCol As Integer = -1

    Private Sub FrmPlanificar_Colaboradores_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim iCol As Short

        ' Centres the form over the MDI form; for example, MDI Top 100 and Height 800 with this
        ' form 400 high gives Top 300. The division yields a Double that is converted to the
        ' Integer property.
        Me.Top = frmPlan_MDI.Top + (frmPlan_MDI.Height - Me.Height) / 2
        Me.Left = frmPlan_MDI.Left + (frmPlan_MDI.Width - Me.Width) / 2

        ' iRowPla must already point at a valid row of the planning grid; every read of match data
        ' in this form uses that same row.
        lbl_Partido.Text = Trim(frmPlan_MDI.dgvPla.Item("Dia", iRowPla).Value) & "  " & Trim(frmPlan_MDI.dgvPla.Item("Hora", iRowPla).Value) & "   " &
                           Trim(frmPlan_MDI.dgvPla.Item("nbLoc", iRowPla).Value) & " - " & Trim(frmPlan_MDI.dgvPla.Item("nbVis", iRowPla).Value)
        lbl_Servicio.Text = Trim(frmPlan_MDI.dgvPla.Item("nbProducto", iRowPla).Value) & "  /  " & Trim(frmPlan_MDI.dgvPla.Item("nbCliente", iRowPla).Value) &
                            "  /  " & Trim(frmPlan_MDI.dgvPla.Item("nbCompe", iRowPla).Value)

        '-----------------------------------------
        ' COLABORADORES ACTIVOS DEL TIPO ELEGIDO
        ' (3 = Corresponsal y Fotógrafo vale para los dos)
        '-----------------------------------------
        Select Case iTipoColaborador
            Case TIPO_COL_FOT
                Me.Text = "P L A N I F I C A R     F O T Ó G R A F O"
                ' The filter is appended to the collaborator query. Tipo 3 appears in both lists,
                ' so a type 3 collaborator is offered as a photographer and as a collaborator.
                Cargar_Colaboradores_Datagrid(dgvCol, " AND Historico = 0 AND Tipo IN(2, 3)")
            ' Any value other than TIPO_COL_FOT, including the default TIPO_COL_CRO, loads
            ' collaborators of type 1 or 3.
            Case Else
                Me.Text = "P L A N I F I C A R     C O L A B O R A D O R"
                Cargar_Colaboradores_Datagrid(dgvCol, " AND Historico = 0 AND Tipo IN(1, 3)")
        End Select

        For iCol = 0 To dgvCol.ColumnCount - 1
            ' Only the five listed columns stay visible, and names are compared in upper case.
            ' Hidden columns such as idPago, PorIRPF and NoPagar stay in the grid because Grabar
            ' reads them from the selected row.
            Select Case UCase(dgvCol.Columns(iCol).Name)
                Case "NBCOLABORADOR", "IDCOLABORADOR", "MOVIL", "LOCALIDAD", "PROVINCIA"
                Case Else
                    dgvCol.Columns(iCol).Visible = False
            End Select
        Next

        ' Starts with the collaborator already assigned to the match; a click on a grid row
        ' replaces it.
        lbl_Colaborador.Text = Trim(frmPlan_MDI.dgvPla.Item("nbColaborador", iRowPla).Value)
    End Sub

    Private Sub dgvCol_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvCol.CellClick
        ' A click on the column header gives RowIndex -1; it is ignored so an earlier choice in
        ' iRowCol is kept.
        If e.RowIndex < 0 Then
            Exit Sub
        End If
        iRowCol = e.RowIndex
        lbl_Colaborador.Text = Trim(dgvCol("nbColaborador", iRowCol).Value)
        btnAceptar.Enabled = True
    End Sub

    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        If iRowCol < 0 Then
            MsgBox("DEBE DE ELEGIR UN COLABORADOR", vbExclamation + vbOKOnly, "")
            Exit Sub
        End If

        ' On failure Grabar has already shown the error, and the form stays open so the user can
        ' retry.
        If Grabar_Planificacion_Colaborador() = False Then
            Exit Sub
        End If

        MsgBox("SERVICIO PLANIFICADO", vbInformation, "")

        ' Set only after a successful save, so the planning view is flagged for refresh only when
        ' data changed.
        bRefresPlanificar = True

        Me.Close()
    End Sub

    ''' <summary>
    ''' Returns True only once the final UPDATE or INSERT has run. Any failed query shows a message
    ''' and leaves it False. The existence of an Agencia_Planificacion row for the match's
    ''' idPlanificacion decides between updating and inserting.
    ''' </summary>
    Function Grabar_Planificacion_Colaborador() As Boolean
        Dim cmd As Odbc.OdbcCommand
        Dim data As Odbc.OdbcDataAdapter
        Dim NewDt As DataTable
        Dim sSQLtmp As String
        Dim sgUsrAlta As String
        Dim lParams As New System.Collections.Generic.List(Of Object)
        Dim iIndex As Integer
        Dim idColaborador As Integer
        Dim idPago As Integer
        Dim dPrecioColab As Decimal = 0
        Dim dPrecioCli As Decimal = 0
        Dim iTipoPrecioCli As Short = 0
        Dim iPagar As Short
        Dim oPorIRPF As Object

        Grabar_Planificacion_Colaborador = False

        idColaborador = CInt(dgvCol("idColaborador", iRowCol).Value)
        idPago = 0
        ' A null idPago becomes 0. idColaboradorPago then falls back to the collaborator:
        ' idColaborador 57 with idPago 0 stores 57, and with idPago 12 it stores 12.
        If Not IsDBNull(dgvCol("idPago", iRowCol).Value) Then idPago = CInt(dgvCol("idPago", iRowCol).Value)
        oPorIRPF = dgvCol("PorIRPF", iRowCol).Value
        ' A null IRPF percentage is stored as 0; any other value passes through unchanged.
        If IsDBNull(oPorIRPF) Then oPorIRPF = 0
        ' NoPagar = 1 : el servicio queda sin marcar para pagar
        iPagar = 1
        ' AndAlso stops CInt from being applied to a DBNull. A null NoPagar keeps iPagar at 1.
        If Not IsDBNull(dgvCol("NoPagar", iRowCol).Value) AndAlso CInt(dgvCol("NoPagar", iRowCol).Value) = 1 Then iPagar = 0

        '-----------------------------------------
        ' PRECIO DEL COLABORADOR: EL DEL PRODUCTO
        '-----------------------------------------
        sSQLtmp = "SELECT PrecioColab FROM Agencia_Productos WHERE siglasProducto = ?"
        NewDt = New DataTable
        Try
            data = New Odbc.OdbcDataAdapter(sSQLtmp, odbcMysql)
            data.SelectCommand.Parameters.AddWithValue("?", Trim(frmPlan_MDI.dgvPla.Item("siglasProducto", iRowPla).Value))
            data.Fill(NewDt)
            data.Dispose()
        Catch ex As Exception
            MsgBox(", sqltmp = " & sSQLtmp & ". Err: " & ex.ToString)
            Exit Function
        End Try
        ' With no product row or a null price, the collaborator price stays 0.
        If NewDt.Rows.Count > 0 AndAlso Not IsDBNull(NewDt.Rows(0).Item("PrecioColab")) Then
            dPrecioColab = NewDt.Rows(0).Item("PrecioColab")
        End If

        ' Key of the match; whether a planning row already exists for it chooses the UPDATE or
        ' INSERT branch below.
        iIndex = CInt(Trim(CStr(frmPlan_MDI.dgvPla.Item("idPlanificacion", iRowPla).Value)))

        sSQLtmp = "SELECT * FROM Agencia_Planificacion WHERE idPlanificacion = ?"
        NewDt = New DataTable
        Try
            data = New Odbc.OdbcDataAdapter(sSQLtmp, odbcMysql)
            data.SelectCommand.Parameters.AddWithValue("?", iIndex)
            data.Fill(NewDt)
            data.Dispose()
        Catch ex As Exception
            MsgBox(", sqltmp = " & sSQLtmp & ". Err: " & ex.ToString)
            Exit Function
        End Try
        data = Nothing

        ' Audit stamp: today's date, hour and minute as hhmm, the user id and the machine name. At
        ' 9:05 the middle part is "0905".
        sgUsrAlta = sFechaHoy & "-" & String.Format("{0:00}", My.Computer.Clock.LocalTime.Hour) & String.Format("{0:00}", My.Computer.Clock.LocalTime.Minute) &
                    "-" & Trim(Nid_Usuario) & "-" & Trim(Maquina)
        ' Cut to 50 characters.
        sgUsrAlta = Mid(sgUsrAlta, 1, 50)

        ' Only the collaborator, payment, price, IRPF, pay flag, state and stamp are replaced; all
        ' other columns of the existing row stay as they are.
        If NewDt.Rows.Count > 0 Then
            '-----------------------------------------
            ' YA PLANIFICADO (O ESPECIAL): CAMBIAR EL COLABORADOR
            '-----------------------------------------
            sSQLtmp = "UPDATE Agencia_Planificacion SET "
            sSQLtmp = sSQLtmp & "idColaborador=?"
            lParams.Add(idColaborador)
            sSQLtmp = sSQLtmp & ",idColaboradorPago=?"
            lParams.Add(IIf(idPago > 0, idPago, idColaborador))
            sSQLtmp = sSQLtmp & ",idPago=?"
            lParams.Add(idPago)
            sSQLtmp = sSQLtmp & ",PrecioColab=?"
            lParams.Add(dPrecioColab)
            sSQLtmp = sSQLtmp & ",PorIRPF=?"
            lParams.Add(oPorIRPF)
            sSQLtmp = sSQLtmp & ",chkPagar=?"
            lParams.Add(iPagar)
            ' The state is written as a literal, so it has no entry in lParams.
            sSQLtmp = sSQLtmp & ",idEstado=1"
            sSQLtmp = sSQLtmp & ",usrAlta=?"
            lParams.Add(sgUsrAlta)
            sSQLtmp = sSQLtmp & " WHERE idPlanificacion = ?"
            lParams.Add(iIndex)
        Else
            '-----------------------------------------
            ' PRECIO DEL CLIENTE: EL DEL SERVICIO (1 REDACTADO, 2 TELEFÓNICO)
            '-----------------------------------------
            sSQLtmp = "SELECT Precio, PrecioTel FROM Agencia_Servicios"
            sSQLtmp = sSQLtmp & " WHERE idCompe = ? AND idCliente = ? AND siglasProducto = ?"
            ' Matches the service configured for either the home or the visiting team; only the
            ' first returned row is used.
            sSQLtmp = sSQLtmp & "   AND idEquipo IN(?, ?)"
            NewDt = New DataTable
            Try
                data = New Odbc.OdbcDataAdapter(sSQLtmp, odbcMysql)
                data.SelectCommand.Parameters.AddWithValue("?", Trim(frmPlan_MDI.dgvPla.Item("idCompe", iRowPla).Value))
                data.SelectCommand.Parameters.AddWithValue("?", Trim(frmPlan_MDI.dgvPla.Item("idCliente", iRowPla).Value))
                data.SelectCommand.Parameters.AddWithValue("?", Trim(frmPlan_MDI.dgvPla.Item("siglasProducto", iRowPla).Value))
                data.SelectCommand.Parameters.AddWithValue("?", Trim(frmPlan_MDI.dgvPla.Item("idLoc", iRowPla).Value))
                data.SelectCommand.Parameters.AddWithValue("?", Trim(frmPlan_MDI.dgvPla.Item("idVis", iRowPla).Value))
                data.Fill(NewDt)
                data.Dispose()
            Catch ex As Exception
                MsgBox(", sqltmp = " & sSQLtmp & ". Err: " & ex.ToString)
                Exit Function
            End Try
            data = Nothing
            If NewDt.Rows.Count > 0 Then
                ' The written price wins. The phone price is used only when the written one is not
                ' above 0. Precio 0 and PrecioTel 25 give 25 with type 2; both at 0 leave price 0
                ' and type 0.
                If NewDt.Rows(0).Item("Precio") > 0 Then
                    dPrecioCli = NewDt.Rows(0).Item("Precio")
                    iTipoPrecioCli = 1
                ElseIf NewDt.Rows(0).Item("PrecioTel") > 0 Then
                    dPrecioCli = NewDt.Rows(0).Item("PrecioTel")
                    iTipoPrecioCli = 2
                End If
            End If

            '-----------------------------------------
            ' NUEVA PLANIFICACIÓN DEL PARTIDO DEL CUADRANTE
            '-----------------------------------------
            sSQLtmp = "INSERT INTO Agencia_Planificacion ("
            sSQLtmp = sSQLtmp & "chkCobrar"
            sSQLtmp = sSQLtmp & ",chkPagar"
            sSQLtmp = sSQLtmp & ",idCompe"
            sSQLtmp = sSQLtmp & ",idCliente"
            sSQLtmp = sSQLtmp & ",SiglasProducto"
            sSQLtmp = sSQLtmp & ",idTipoProducto"
            sSQLtmp = sSQLtmp & ",idColaborador"
            sSQLtmp = sSQLtmp & ",idColaboradorPago"
            sSQLtmp = sSQLtmp & ",idPago"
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
            sSQLtmp = sSQLtmp & ",PrecioColab"
            sSQLtmp = sSQLtmp & ",PorIRPF"
            sSQLtmp = sSQLtmp & ",PrecioCli"
            sSQLtmp = sSQLtmp & ",idTipoPrecioCli"
            sSQLtmp = sSQLtmp & ",FechaPago"
            sSQLtmp = sSQLtmp & ",idDeporte"
            sSQLtmp = sSQLtmp & ",Localidad"
            sSQLtmp = sSQLtmp & ",Provincia"
            sSQLtmp = sSQLtmp & ",usrAlta"
            ' chkCobrar is the literal 1. The literals for idRedactor, idEstado, idEspecial and
            ' Precio further on also have no lParams entry, so only the "?" markers count when
            ' matching parameter order.
            sSQLtmp = sSQLtmp & ") VALUES (1"
            sSQLtmp = sSQLtmp & ",?"
            lParams.Add(iPagar)
            sSQLtmp = sSQLtmp & ",?"
            lParams.Add(Trim(frmPlan_MDI.dgvPla.Item("idCompe", iRowPla).Value))
            sSQLtmp = sSQLtmp & ",?"
            lParams.Add(Trim(frmPlan_MDI.dgvPla.Item("idCliente", iRowPla).Value))
            sSQLtmp = sSQLtmp & ",?"
            lParams.Add(Trim(frmPlan_MDI.dgvPla.Item("siglasProducto", iRowPla).Value))
            sSQLtmp = sSQLtmp & ",?"
            lParams.Add(Trim(frmPlan_MDI.dgvPla.Item("idTipoProducto", iRowPla).Value))
            sSQLtmp = sSQLtmp & ",?"
            lParams.Add(idColaborador)
            sSQLtmp = sSQLtmp & ",?"
            lParams.Add(IIf(idPago > 0, idPago, idColaborador))
            sSQLtmp = sSQLtmp & ",?"
            lParams.Add(idPago)
            ' idRedactor is written as 0.
            sSQLtmp = sSQLtmp & ",0"
            sSQLtmp = sSQLtmp & ",?"
            lParams.Add(Trim(frmPlan_MDI.dgvPla.Item("idCal", iRowPla).Value))
            sSQLtmp = sSQLtmp & ",?"
            lParams.Add(Trim(frmPlan_MDI.dgvPla.Item("Jornada", iRowPla).Value))
            sSQLtmp = sSQLtmp & ",?"
            lParams.Add(Trim(frmPlan_MDI.dgvPla.Item("codFase", iRowPla).Value))
            sSQLtmp = sSQLtmp & ",?"
            lParams.Add(Trim(frmPlan_MDI.dgvPla.Item("idLoc", iRowPla).Value))
            sSQLtmp = sSQLtmp & ",?"
            lParams.Add(Trim(frmPlan_MDI.dgvPla.Item("idVis", iRowPla).Value))
            sSQLtmp = sSQLtmp & ",?"
            lParams.Add(Trim(frmPlan_MDI.dgvPla.Item("Fecha", iRowPla).Value))
            sSQLtmp = sSQLtmp & ",?"
            lParams.Add(Trim(frmPlan_MDI.dgvPla.Item("Hora", iRowPla).Value))
            ' idEstado 1, followed by idEspecial 0.
            sSQLtmp = sSQLtmp & ",1"
            sSQLtmp = sSQLtmp & ",0"
            sSQLtmp = sSQLtmp & ",?"
            ' Partido is the two team names joined, as in "nbLoc - nbVis".
            lParams.Add(Trim(frmPlan_MDI.dgvPla.Item("nbLoc", iRowPla).Value) & " - " & Trim(frmPlan_MDI.dgvPla.Item("nbVis", iRowPla).Value))
            ' Precio is written as 0; the client price goes in PrecioCli.
            sSQLtmp = sSQLtmp & ",0"
            sSQLtmp = sSQLtmp & ",?"
            lParams.Add(Trim(frmPlan_MDI.dgvPla.Item("nbLoc", iRowPla).Value))
            sSQLtmp = sSQLtmp & ",?"
            lParams.Add(Trim(frmPlan_MDI.dgvPla.Item("nbVis", iRowPla).Value))
            sSQLtmp = sSQLtmp & ",?"
            lParams.Add(dPrecioColab)
            sSQLtmp = sSQLtmp & ",?"
            lParams.Add(oPorIRPF)
            sSQLtmp = sSQLtmp & ",?"
            lParams.Add(dPrecioCli)
            sSQLtmp = sSQLtmp & ",?"
            lParams.Add(iTipoPrecioCli)
            sSQLtmp = sSQLtmp & ",?"
            ' FechaPago takes the first six characters of the trimmed Fecha text.
            lParams.Add(Mid(Trim(frmPlan_MDI.dgvPla.Item("Fecha", iRowPla).Value), 1, 6))
            sSQLtmp = sSQLtmp & ",?"
            lParams.Add(Trim(frmPlan_MDI.dgvPla.Item("idDeporte", iRowPla).Value))
            sSQLtmp = sSQLtmp & ",?"
            lParams.Add(Trim(frmPlan_MDI.dgvPla.Item("Localidad", iRowPla).Value))
            sSQLtmp = sSQLtmp & ",?"
            lParams.Add(Trim(frmPlan_MDI.dgvPla.Item("Provincia", iRowPla).Value))
            sSQLtmp = sSQLtmp & ",?"
            lParams.Add(sgUsrAlta)
            sSQLtmp = sSQLtmp & ")"
        End If

        Try
            ' Runs on the shared odbcMysql connection, which must already be open for
            ' ExecuteNonQuery.
            cmd = New Odbc.OdbcCommand(sSQLtmp, odbcMysql)
            ' Los "?" se enlazan por posición: lParams va en el mismo orden.
            For Each oParam As Object In lParams
                cmd.Parameters.AddWithValue("?", oParam)
            Next
            cmd.ExecuteNonQuery()
            cmd = Nothing
        Catch ex As Exception
            cmd = Nothing
            MsgBox("sql = " & Trim(sSQLtmp) & ", Err: " & ex.ToString)
            Exit Function
        End Try

        NewDt = Nothing
        Grabar_Planificacion_Colaborador = True

    End Function

End Class
