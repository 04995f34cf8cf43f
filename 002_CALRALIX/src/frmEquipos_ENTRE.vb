' Lists the coach roles of one team in a grid and lets the user assign, re-date or remove the
' coach for the selected role. The grid is filled for the team id shown in
' frmEqu_MNTO.txt_idEquipo. Clicking a row stores its index in iRowENT, and Rellenar_Campos then
' fills the combo, the dates and the button states from that row. Accept and Modify share one
' routine that updates or inserts the EntrenadoresEquipos link, while Remove marks the link as
' ended. Every successful write reloads the grid.
Imports System.Data.Odbc

Public Class frmEquipos_ENTRE

#Region "Funciones Del Formulario"
    Private Sub frmEquipos_EQUIPOS_ENT_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' The loop stops at the first row whose column 3 (the coach type, also used as the combo
        ' filter) equals 1. It warns if that row still has no coach (-1 in column 4).
        For i As Int16 = 0 To dgvEnt.RowCount - 1
            If dgvEnt.Item(3, i).Value = 1 Then
                If dgvEnt.Item(4, i).Value = -1 Then
                    MsgBox("DEBE DE ELEGIR AL MENOS AL ENTRENADOR", MsgBoxStyle.Exclamation, "")
                End If
                Exit For
            End If
        Next

    End Sub
    Private Sub frmEquipos_EQUIPOS_ENT_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        ' Centres the form over frmEqu_MDI using integer division, so odd size differences round
        ' down.
        Me.Left = frmEqu_MDI.Left + ((frmEqu_MDI.Width - Me.Width) \ 2)
        Me.Top = frmEqu_MDI.Top + ((frmEqu_MDI.Height - Me.Height) \ 2)

        Me.BackColor = Color.Silver

        Call Cargar_Conceptos_DataGrid(True, Me.dgvEnt, 25, "idConcepto", "idConcepto > 1")

        Call Cargar_Entrenadores_Equipos_Datagrid(Me.dgvEnt, frmEqu_MNTO.txt_idEquipo.Text)

        ' Rows(0) requires the loads above to produce at least one row. It clears the default
        ' selection so only the remembered row stays highlighted.
        Me.dgvEnt.Rows(0).Selected = False

        ' iRowENT = -1 means no row has been chosen yet. Any other value must still be a valid row
        ' index here.
        If iRowENT <> -1 Then
            Me.dgvEnt.Rows(iRowENT).Selected = True
            Call Rellenar_Campos()
        End If

    End Sub

    Private Sub dgvEnt_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvEnt.CellClick

        ' Clicks on the column header arrive with RowIndex -1 and must not reach Rellenar_Campos.
        If e.RowIndex < 0 Then Exit Sub
        iRowENT = e.RowIndex

        Call Rellenar_Campos()

    End Sub
    Private Sub dgvEnt_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvEnt.CellContentClick
    End Sub
#End Region
#Region "Funciones Editar Datos De Los Equipos_Entrenadores"

    Sub Rellenar_Campos()

        Dim i As Int16

        Me.Label1.Text = Me.dgvEnt.Item(0, iRowENT).Value
        ' The combo is reloaded on each row change with only the coaches whose type matches column
        ' 3 of the chosen row.
        Cargar_Tablas_Combo(cb_idEntrenador, "Entrenadores", "nbEntrenador", "idEntrenador", "idEntrenador", CodigoDeporte, "idTipoEntrenador=" + Trim(Me.dgvEnt.Item(3, iRowENT).Value), False)
        Me.cb_idEntrenador.SelectedIndex = -1 : Me.cb_idEntrenador.Text = ""

        ' Column 4 holds the assigned coach id, where -1 means none. Both sides are trimmed so the
        ' id is matched as text against each item's indice.
        If Me.dgvEnt.Item(4, iRowENT).Value <> -1 Then
            For i = 0 To cb_idEntrenador.Items.Count - 1
                If Trim(Me.cb_idEntrenador.Items(i).indice) = Trim(Me.dgvEnt.Item(4, iRowENT).Value) Then
                    Me.cb_idEntrenador.SelectedIndex = i
                    Exit For
                End If
            Next i
        End If

        Me.txt_FechaAlta.Text = Me.dgvEnt.Item(2, iRowENT).Value
        Me.txt_FechaBaja.Text = Me.dgvEnt.Item(5, iRowENT).Value

        ' A value of -1 or 0 means there is no current assignment, so only Accept is enabled.
        ' Otherwise the assignment can be modified or removed, but the coach can only be changed
        ' when Nivel_Usuario is 99.
        Select Case Me.dgvEnt.Item(4, iRowENT).Value
            Case -1, 0
                Me.btnAceptar.Enabled = True : Me.btnEliminar.Enabled = False : Me.btnModificar.Enabled = False : Me.cb_idEntrenador.Enabled = True
            Case Else
                Me.btnAceptar.Enabled = False : Me.btnEliminar.Enabled = True : Me.btnModificar.Enabled = True
                Select Case Nivel_Usuario
                    Case 99
                        cb_idEntrenador.Enabled = True
                    Case Else
                        cb_idEntrenador.Enabled = False
                End Select
        End Select

    End Sub
    Private Sub btnAceptar_Click(sender As System.Object, e As System.EventArgs) Handles btnAceptar.Click

        Call Entrenador_Actualizar_Alta("A")

    End Sub
#End Region

#Region "Alta_Baja_Modificación De Entrenadores En El Equipo"

    ''' <summary>
    ''' sTipo ("A" or "M") only selects the closing message. The database work is the same for both.
    ''' </summary>
    Sub Entrenador_Actualizar_Alta(ByVal sTipo As String)

        If Me.cb_idEntrenador.SelectedItem Is Nothing Then
            MsgBox("DEBE DE ELEGIR AL MENOS AL ENTRENADOR", MsgBoxStyle.Exclamation, "")
            Exit Sub
        End If

        ' A start date is demanded only when the selected item's indice is above 0.
        If Trim(Me.txt_FechaAlta.Text) = "" AndAlso Me.cb_idEntrenador.SelectedItem.indice > 0 Then
            MsgBox("DEBE DE INDICAR LA FECHA DE ALTA EN EL EQUIPO", MsgBoxStyle.Exclamation, "")
            Exit Sub
        End If

        ' Looks up an existing link for this team and coach to choose between UPDATE and INSERT.
        Dim sqlTmp As String = "SELECT * FROM EntrenadoresEquipos"
        sqlTmp += " WHERE idEquipo     = ?"
        sqlTmp += "   AND idEntrenador = ?"

        Dim dt As New DataTable

        Try
            Dim da As OdbcDataAdapter
            da = New OdbcDataAdapter(sqlTmp, odbcMysql)
            da.SelectCommand.Parameters.AddWithValue("idEquipo", Trim(frmEqu_MNTO.txt_idEquipo.Text))
            da.SelectCommand.Parameters.AddWithValue("idEntrenador", Trim(Me.cb_idEntrenador.SelectedItem.indice))
            da.Fill(dt)
            da.Dispose()

        Catch ex As Exception
            MsgBox(", sqltmp = " + sqlTmp + ". Err: " + ex.ToString)
            Exit Sub
        End Try

        Dim CMD As New OdbcCommand()
        CMD.Connection = odbcMysql

        ' ODBC parameters bind by position to each "?", not by name. For example, in the UPDATE
        ' the date is added first, while in the INSERT it is added last, matching each statement's
        ' placeholder order.
        If dt.Rows.Count > 0 Then
            sqlTmp = "UPDATE  EntrenadoresEquipos SET "
            ' Setting idEstado back to 0 reactivates a link that Remove had set to 7.
            sqlTmp += "idEstado=0"
            sqlTmp += ",FechaAlta=?"
            sqlTmp += " WHERE idEquipo     = ?"
            sqlTmp += "   AND idEntrenador = ?"
            ' Formatear_Fechas converts the typed D-M-A date into the AMD form stored in the
            ' table.
            CMD.Parameters.AddWithValue("FechaAlta", Formatear_Fechas(Me.txt_FechaAlta.Text, "D-M-A", "AMD"))
            CMD.Parameters.AddWithValue("idEquipo", Trim(frmEqu_MNTO.txt_idEquipo.Text))
            CMD.Parameters.AddWithValue("idEntrenador", Trim(Me.cb_idEntrenador.SelectedItem.indice))
        Else
            sqlTmp = "INSERT INTO EntrenadoresEquipos ("
            sqlTmp += "idEquipo"
            sqlTmp += ",idEntrenador"
            sqlTmp += ",idEstado"
            sqlTmp += ",FechaAlta"
            sqlTmp += ") VALUES ("
            sqlTmp += "?"
            sqlTmp += ",?"
            sqlTmp += ",0"
            sqlTmp += ",?"
            sqlTmp += ")"
            CMD.Parameters.AddWithValue("idEquipo", Trim(frmEqu_MNTO.txt_idEquipo.Text))
            CMD.Parameters.AddWithValue("idEntrenador", Trim(Me.cb_idEntrenador.SelectedItem.indice))
            CMD.Parameters.AddWithValue("FechaAlta", Formatear_Fechas(Me.txt_FechaAlta.Text, "D-M-A", "AMD"))
        End If

        CMD.CommandText = sqlTmp
        Try
            CMD.ExecuteNonQuery()
        Catch EX As Exception
            MsgBox("sql = " + Trim(sqlTmp) + ", Err: " + EX.ToString)
            Exit Sub
        End Try

        dt = Nothing

        Select Case sTipo
            Case "A" : MsgBox(UCase(Me.Label1.Text) + " dado de Alta en el Equipo", MsgBoxStyle.Information)
            Case "M" : MsgBox("Fecha de Alta del " + UCase(Me.Label1.Text) + " Actualizada", MsgBoxStyle.Information)
        End Select

        ' Reloads the grid so column 4 reflects the saved coach for the next Rellenar_Campos.
        Call Cargar_Entrenadores_Equipos_Datagrid(Me.dgvEnt, frmEqu_MNTO.txt_idEquipo.Text)

    End Sub
    Private Sub btnEliminar_Click(sender As System.Object, e As System.EventArgs) Handles btnEliminar.Click

        ' Removal keeps the row and records an end date, so that date is required.
        If Trim(Me.txt_FechaBaja.Text) = "" Then
            MsgBox("DEBE DE INDICAR LA FECHA DE BAJA", MsgBoxStyle.Exclamation, "")
            Exit Sub
        End If

        Dim sqlTmp As String

        sqlTmp = "UPDATE EntrenadoresEquipos SET "
        ' State 7 plus FechaBaja ends the link. Because the row remains, adding the same coach
        ' again later takes the UPDATE path.
        sqlTmp += "idEstado=7"
        sqlTmp += ",FechaBaja=?"
        sqlTmp += " WHERE idEquipo     = ?"
        sqlTmp += "   AND idEntrenador = ?"

        Try
            Dim cmd As New OdbcCommand(sqlTmp, odbcMysql)
            cmd.Parameters.AddWithValue("FechaBaja", Formatear_Fechas(Me.txt_FechaBaja.Text, "D-M-A", "AMD"))
            cmd.Parameters.AddWithValue("idEquipo", Trim(frmEqu_MNTO.txt_idEquipo.Text))
            cmd.Parameters.AddWithValue("idEntrenador", Trim(Me.cb_idEntrenador.SelectedItem.indice))
            cmd.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox("sql = " + Trim(sqlTmp) + ", Err: " + ex.ToString)
            Exit Sub
        End Try

        MsgBox(UCase(Me.Label1.Text) + " dado de Baja del Equipo" + vbCr + vbCr + "Eligir el nuevo " + UCase(Me.Label1.Text) + " y darlos de Alta", MsgBoxStyle.Information)
        ' Clears the choice and re-enables Accept so a replacement coach can be picked for the
        ' same role.
        Me.cb_idEntrenador.SelectedIndex = -1 : Me.cb_idEntrenador.Text = ""
        Me.btnAceptar.Enabled = True : Me.btnEliminar.Enabled = False : Me.cb_idEntrenador.Enabled = True

        Call Cargar_Entrenadores_Equipos_Datagrid(Me.dgvEnt, frmEqu_MNTO.txt_idEquipo.Text)

    End Sub
    Private Sub btnModificar_Click(sender As System.Object, e As System.EventArgs) Handles btnModificar.Click

        ' Modify reuses the accept routine. Since the link already exists, it ends up in the
        ' UPDATE path and rewrites FechaAlta.
        Call Entrenador_Actualizar_Alta("M")

    End Sub
#End Region

End Class
