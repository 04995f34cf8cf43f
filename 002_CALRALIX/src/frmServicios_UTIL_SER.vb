''' <summary>
''' Lets the user pick a client, then a sport, then a competition, and lists the matching services
''' in dgvSer. Choosing a client first reads its Clientes row over ODBC, and a quarantined client is
''' deselected before anything else loads. Each selection fills the next combo: the client fills
''' cbDep, cbDep fills cbCom, and cbCom runs Sacar_Servicios. When iProcedenciaSER is 8, the sport
''' and competition controls are hidden and BtnEliminar deletes football services for the chosen
''' client.
''' </summary>
Public Class frmServicios_UTIL_SER


    Private Sub frmServicios_UTIL_SER_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Me.Top = frmServi_MDI.Top
        Me.Left = frmServi_MDI.Left
        ' Only the value 8 changes the layout; any other value keeps the controls as designed.
        Select Case iProcedenciaSER
            Case 8 'coge los servicios de futbol
                Call Cargar_Clientes_Combo(cbCli, TIPO_CLIENTE_ENVIOS, 0, True)
                cbDep.Visible = False
                cbCom.Visible = False
                Label3.Visible = False
                Label4.Visible = False
                Label2.Visible = False
                GroupBox3.Visible = False
                BtnEliminar.Visible = True
        End Select

        Call Cargar_Clientes_Combo(cbCli, TIPO_CLIENTE_ENVIOS, 0, True)


    End Sub

    Private Sub cbCli_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbCli.SelectedIndexChanged
        Dim sqltmp As String
        Dim dtQuar As DataTable

        ' Index -1 also occurs after the reset below, which fires this handler again, so exiting
        ' here avoids reading a missing SelectedItem.
        If cbCli.SelectedIndex < 0 Then
            Exit Sub
        End If

        ' An indice of 0 or less skips the quarantine check but still loads sports below.
        If cbCli.SelectedItem.indice > 0 Then
            'comprobamos que no esté en cuarentena para estos clientes
            sqltmp = "SELECT * FROM Clientes"
            sqltmp = sqltmp & " WHERE idCliente = ?"
            dtQuar = New DataTable()
            Try
                Dim sdaSer As New Odbc.OdbcDataAdapter(sqltmp, odbcMysql)
                ' ODBC binds by the position of the ? placeholder, so the parameter name is not
                ' used.
                sdaSer.SelectCommand.Parameters.AddWithValue("@idCliente", Trim(cbCli.SelectedItem.indice))

                sdaSer.Fill(dtQuar)

                sdaSer.Dispose()

            Catch ex As Exception
                ' On a failed query the sports combo is not loaded.
                MsgBox(", sqltmp = " & sqltmp & ". Err: " & ex.ToString)
                Exit Sub
            End Try
            If dtQuar.Rows.Count > 0 Then
                ' Only the first row is checked; a value of 1 stops loading, and any other value
                ' continues.
                If dtQuar.Rows(0)("idCuarentena") = 1 Then
                    'el cliente está en cuarentena no grabamos
                    MsgBox("ESTE CLIENTE ESTÁ EN CUARENTENA. NO SE PUEDEN COPIAR LOS SERVICIOS", MsgBoxStyle.Exclamation, "")
                    cbCli.SelectedIndex = -1
                    dtQuar = Nothing
                    Exit Sub
                End If
            End If
            dtQuar = Nothing
        End If
        Call Cargar_Servicios_Deportes_Combo(cbDep, CInt(cbCli.SelectedItem.indice))


    End Sub


    Private Sub cbDep_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbDep.SelectedIndexChanged
        ' The competitions combo is filled using the selected sport's indice.
        Call Cargar_Servicios_Competiciones_Combo(cbCom, -1, CInt(cbDep.SelectedItem.indice))

    End Sub

    Private Sub cbCom_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbCom.SelectedIndexChanged

        Call Sacar_Servicios()

    End Sub
    Public Sub Sacar_Servicios()
        Dim anyadir As String

        anyadir = ""

        ' A filter is added only for a selected item with indice above 0. For client 12, sport 0
        ' and competition 5 the result is " AND SER.idCliente = 12 AND SER.idCompe = 5 AND
        ' SER.idCuarentena = 0".
        If cbCli.SelectedIndex >= 0 Then
            If cbCli.SelectedItem.indice > 0 Then
                anyadir = anyadir & " AND SER.idCliente = " & cbCli.SelectedItem.indice.ToString
            End If
        End If

        If cbDep.SelectedIndex >= 0 Then
            If cbDep.SelectedItem.indice > 0 Then
                anyadir = anyadir & " AND COM.idDeporte = " & cbDep.SelectedItem.indice.ToString
            End If
        End If
        If cbCom.SelectedIndex >= 0 Then
            If cbCom.SelectedItem.indice > 0 Then
                anyadir = anyadir & " AND SER.idCompe = " & cbCom.SelectedItem.indice.ToString
            End If
        End If
        ' This clause is always appended, so the filter string always starts with " AND" and is
        ' never empty.
        anyadir = anyadir & " AND SER.idCuarentena = 0"


        Call Cargar_Servicios_DataGrid(dgvSer, anyadir)

        Me.txtTotalSer.Text = Trim(dgvSer.RowCount)


        Me.Cursor = Cursors.Default

    End Sub

    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click

    End Sub
    Private Sub BtnEliminar_Click(sender As Object, e As EventArgs) Handles BtnEliminar.Click
        ' Deleting requires a chosen client, whose indice is passed as an integer.
        If cbCli.SelectedIndex < 0 Then
            MsgBox("Hay que elegir un cliente.", MsgBoxStyle.Critical, "atención")
            Exit Sub
        End If
        Me.Cursor = Cursors.WaitCursor
        BorrarServiciosFutbolOpta(CInt(cbCli.SelectedItem.indice))
        Me.Cursor = Cursors.Default

        MsgBox("Se han eliminado los servicios de futbol  del cliente de envio - " & Trim(cbCli.SelectedItem.nombre) & " -, de los tipos: 'POP','PRF', 'PO2', 'PO3', 'CNF', 'CNC', 'CSF', 'CGF', 'CMP', 'DCF', 'OCF', 'PM1', 'PF1', 'ALI', 'CRF', 'CR1','DCG', 'PF5'. ", MsgBoxStyle.Information, "Atención")

    End Sub

End Class
