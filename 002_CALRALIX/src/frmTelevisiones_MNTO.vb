Imports System.Data.Odbc

''' <summary>
''' MDI child of frmTelevisiones (toolbar "Televisiones"): maintenance of the TV channels, the
''' Televisiones rows with idClase TV_CLASE_DIRECTOS. A composite channel (idTipo
''' TV_TIPO_COMPUESTA) lists its member channels in idsTelevisiones as ",3,7,". Servicios is
''' maintained by frmTelevisiones_SERV and only shown here.
''' </summary>
Public Class frmTelevisiones_MNTO
    ''' <summary>
    ''' Fills the two fixed combos with addLista items whose indice is the stored code.
    ''' Leer_Television later selects entries by comparing that indice with the row's values.
    ''' </summary>
    Private Sub frmTelevisiones_MNTO_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        cb_idCategoria.Items.Clear()
        cb_idCategoria.Items.Add(New addLista("Mirarix", TV_CATEG_MIRARIX, 0))
        cb_idCategoria.Items.Add(New addLista("Programación", TV_CATEG_PROGRAMACION, 0))

        cb_idTipo.Items.Clear()
        cb_idTipo.Items.Add(New addLista("Simple", TV_TIPO_SIMPLE, 0))
        cb_idTipo.Items.Add(New addLista("Compuesta", TV_TIPO_COMPUESTA, 0))

        Cargar_Televisiones()
    End Sub

    Public Sub Cargar_Televisiones()
        ' Lists only rows with idClase TV_CLASE_DIRECTOS. Deselecting the first cell means no row
        ' looks chosen until the user clicks one.
        Sacar_Televisiones_DataGrid(dgvTV, 0, TV_CLASE_DIRECTOS, 0)
        If dgvTV.RowCount > 0 Then dgvTV.Item(0, 0).Selected = False
        ' Passing "" resets the member grids: every simple channel is available and none is
        ' selected.
        Cargar_Compuesta("")
    End Sub

    ''' <summary>
    ''' dgvTVs gets the simple channels and dgvTVsSel the members listed in sTeles, which
    ''' Sacar_Televisiones_DataGrid_Compuestas takes out of dgvTVs.
    ''' </summary>
    Public Sub Cargar_Compuesta(ByVal sTeles As String)
        ' The available list is reloaded from the database each time, which undoes any members
        ' moved by earlier clicks.
        Sacar_Televisiones_DataGrid(dgvTVs, TV_TIPO_SIMPLE, TV_CLASE_DIRECTOS, 0)
        Sacar_Televisiones_DataGrid_Compuestas(dgvTVsSel, dgvTVs, sTeles)
    End Sub

    Private Sub dgvTV_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvTV.CellClick
        indDGV_TV = e.RowIndex
        If indDGV_TV < 0 Then Exit Sub
        ' A header click gives row -1 and is ignored. Column 1 of dgvTV holds idTV.
        Leer_Television(CInt(dgvTV.Item(1, indDGV_TV).Value))
    End Sub

    Public Sub Leer_Television(ByVal idTV As Integer)
        ' IFNULL turns null text columns into "", so they can be assigned straight to the text
        ' boxes and passed to Cargar_Compuesta.
        Dim sql As String = "SELECT idTV, IFNULL(nbTV,'') nbTV, IFNULL(Descripcion,'') Descripcion, IFNULL(NombreCorto,'') NombreCorto"
        sql = sql & ", idCategoria, idTipo, IFNULL(idsTelevisiones,'') idsTelevisiones, IFNULL(Servicios,'') Servicios"
        ' Because of the idClase filter, only direct channels can be loaded here.
        sql = sql & " FROM Televisiones WHERE idClase = " & TV_CLASE_DIRECTOS & " AND idTV = ?"
        Dim dt As New DataTable
        Try
            Dim da As New OdbcDataAdapter(sql, odbcMysql)
            da.SelectCommand.Parameters.AddWithValue("@idTV", idTV)
            da.Fill(dt)
            da.Dispose()
        Catch ex As Exception
            MsgBox(", sqltmp = " & sql & ". Err: " & ex.ToString)
            Exit Sub
        End Try
        If dt.Rows.Count = 0 Then Exit Sub

        txt_idTV.Text = dt.Rows(0)("idTV")
        txt_nbTV.Text = dt.Rows(0)("nbTV")
        txt_Descripcion.Text = dt.Rows(0)("Descripcion")
        txt_NombreCorto.Text = dt.Rows(0)("NombreCorto")
        txt_Servicios.Text = dt.Rows(0)("Servicios")
        ' Each combo is cleared first, so a stored code with no matching entry leaves nothing
        ' selected. Setting cb_idTipo also shows or hides grpCompuesta through its change handler.
        cb_idCategoria.SelectedIndex = -1
        For i As Short = 0 To cb_idCategoria.Items.Count - 1
            If cb_idCategoria.Items(i).indice = dt.Rows(0)("idCategoria") Then cb_idCategoria.SelectedIndex = i
        Next
        cb_idTipo.SelectedIndex = -1
        For i As Short = 0 To cb_idTipo.Items.Count - 1
            If cb_idTipo.Items(i).indice = dt.Rows(0)("idTipo") Then cb_idTipo.SelectedIndex = i
        Next
        ' Member ids stored as ",3,7," are moved into dgvTVsSel. A simple channel's "" leaves that
        ' grid empty.
        Cargar_Compuesta(dt.Rows(0)("idsTelevisiones"))

        ' Once a channel is loaded, only Modificar is enabled, plus Eliminar for level 99 users.
        ' Aceptar is disabled so the loaded record is not inserted a second time.
        btnAceptar.Enabled = False
        btnModificar.Enabled = True
        If Nivel_Usuario = 99 Then btnEliminar.Enabled = True
    End Sub

    Private Sub cb_idTipo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cb_idTipo.SelectedIndexChanged
        grpCompuesta.Visible = False
        If cb_idTipo.SelectedIndex < 0 Then Exit Sub
        ' grpCompuesta holds the member grids and is shown only for a composite channel; having no
        ' selection hides it.
        grpCompuesta.Visible = (cb_idTipo.SelectedItem.indice = TV_TIPO_COMPUESTA)
    End Sub

    ' A click moves the channel from one grid to the other.
    Private Sub dgvTVs_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvTVs.CellClick
        indDGV_TV_COM = e.RowIndex
        If indDGV_TV_COM < 0 Then Exit Sub
        Pasar_Television(dgvTVs, dgvTVsSel, indDGV_TV_COM)
    End Sub

    Private Sub dgvTVsSel_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvTVsSel.CellClick
        indDGV_TV_COM_SEL = e.RowIndex
        If indDGV_TV_COM_SEL < 0 Then Exit Sub
        Pasar_Television(dgvTVsSel, dgvTVs, indDGV_TV_COM_SEL)
    End Sub

    ''' <summary>
    ''' Appends the clicked row's two cells to the end of the other grid, then removes the row from
    ''' its origin. Column 1 is the id, each channel sits in one grid only, and members keep the
    ''' order in which they were clicked.
    ''' </summary>
    Public Sub Pasar_Television(ByVal dgvOri As DataGridView, ByVal dgvDes As DataGridView, ByVal iFila As Integer)
        dgvDes.Rows.Add()
        dgvDes.Item(0, dgvDes.Rows.Count - 1).Value = dgvOri.Item(0, iFila).Value
        dgvDes.Item(1, dgvDes.Rows.Count - 1).Value = dgvOri.Item(1, iFila).Value
        dgvOri.Rows.RemoveAt(iFila)
    End Sub

    ''' <summary>
    ''' The member ids of dgvTVsSel as ",3,7,", or "" when it is empty.
    ''' </summary>
    Public Function Sacar_idsTelevisiones() As String
        Dim sTeles As String = ""
        ' Example: member rows with ids 3 and 7 build ",3", then ",3,7", and the closing comma
        ' gives ",3,7,", so every id is enclosed in commas.
        For i As Integer = 0 To dgvTVsSel.Rows.Count - 1
            sTeles = sTeles & "," & Trim(dgvTVsSel.Item(1, i).Value)
        Next
        If sTeles <> "" Then sTeles = sTeles & ","
        Return sTeles
    End Function

    ''' <summary>
    ''' Returns True only when every check passes. Each failure shows a message, focuses the field
    ''' where there is one, and returns False.
    ''' </summary>
    Public Function Chequear_Campos(ByVal sMovimiento As String) As Boolean
        Chequear_Campos = False
        If Trim(txt_nbTV.Text) = "" Then
            MsgBox("DEBE DE INDICAR EL NOMBRE DE LA TELEVISIÓN", MsgBoxStyle.Exclamation, "")
            txt_nbTV.Focus()
            Exit Function
        End If
        If cb_idCategoria.SelectedIndex < 0 Then
            MsgBox("DEBE DE ELEGIR LA CATEGORÍA", MsgBoxStyle.Exclamation, "")
            cb_idCategoria.Focus()
            Exit Function
        End If
        If cb_idTipo.SelectedIndex < 0 Then
            MsgBox("DEBE DE ELEGIR EL TIPO", MsgBoxStyle.Exclamation, "")
            cb_idTipo.Focus()
            Exit Function
        End If
        ' A composite channel must have at least one member. cb_idTipo is known to have a
        ' selection here because of the previous check.
        If cb_idTipo.SelectedItem.indice = TV_TIPO_COMPUESTA And dgvTVsSel.Rows.Count = 0 Then
            MsgBox("DEBE DE ELEGIR LAS TELEVISIONES DE LA COMPUESTA", MsgBoxStyle.Exclamation, "")
            Exit Function
        End If

        ' Names must be unique among direct channels. For "M" the channel's own row is excluded,
        ' so saving it with an unchanged name passes.
        Dim sql As String = "SELECT * FROM Televisiones WHERE idClase = " & TV_CLASE_DIRECTOS & " AND nbTV = ?"
        If sMovimiento = "M" Then sql = sql & " AND idTV <> ?"
        Dim dt As New DataTable
        Try
            Dim da As New OdbcDataAdapter(sql, odbcMysql)
            da.SelectCommand.Parameters.AddWithValue("@nbTV", Trim(txt_nbTV.Text))
            ' Parameters are bound by position, so the idTV value is added after nbTV to match the
            ' second ?.
            If sMovimiento = "M" Then da.SelectCommand.Parameters.AddWithValue("@idTV", Trim(txt_idTV.Text))
            da.Fill(dt)
            da.Dispose()
        Catch ex As Exception
            MsgBox(", sqltmp = " & sql & ". Err: " & ex.ToString)
            Exit Function
        End Try
        If dt.Rows.Count > 0 Then
            MsgBox("YA EXISTE UNA TELEVISIÓN CON EL MISMO NOMBRE ID = " & Trim(dt.Rows(0).Item("idTV")))
            Exit Function
        End If
        Chequear_Campos = True
    End Function

    ''' <summary>
    ''' "A" inserts a channel with idTV MAX+1 (written back to txt_idTV) and no services; "M"
    ''' updates the channel in txt_idTV. A simple channel keeps no member list.
    ''' </summary>
    Public Function Grabar_Television(ByVal sMovimiento As String) As Boolean
        Grabar_Television = False
        Dim sql As String
        Dim sTeles As String = ""
        Dim sUsr As String = Mid(sFechaHoy & "-" & String.Format("{0:00}", My.Computer.Clock.LocalTime.Hour) & String.Format("{0:00}", My.Computer.Clock.LocalTime.Minute) & "-" & Trim(Nid_Usuario) & "-" & Trim(Maquina), 1, 50)

        ' For a composite channel the member list is taken from the current contents of dgvTVsSel.
        If cb_idTipo.SelectedItem.indice = TV_TIPO_COMPUESTA Then sTeles = Sacar_idsTelevisiones()

        If sMovimiento = "A" Then
            ' The new id is written to txt_idTV first, so the shared parameter list below reads it
            ' as the last value.
            txt_idTV.Text = Sacar_Maximo_id_Tabla("Televisiones", "idTV", "").ToString
            sql = "INSERT INTO Televisiones (idClase, Servicios, nbTV, Descripcion, NombreCorto, idCategoria, idTipo, idsTelevisiones, usrAlta, idTV)"
            ' Servicios starts as '' and idClase is fixed; neither comes from the form.
            sql = sql & " VALUES (" & TV_CLASE_DIRECTOS & ", '', ?, ?, ?, ?, ?, ?, ?, ?)"
        Else
            sql = "UPDATE Televisiones SET nbTV = ?, Descripcion = ?, NombreCorto = ?, idCategoria = ?, idTipo = ?, idsTelevisiones = ?, usrModif = ?"
            sql = sql & " WHERE idClase = " & TV_CLASE_DIRECTOS & " AND idTV = ?"
        End If

        ' Both statements list their eight ? markers in the same order, nbTV through usr with idTV
        ' last, so one positional parameter list serves both insert and update. Reordering either
        ' statement breaks the binding.
        Try
            Dim cmd As New OdbcCommand(sql, odbcMysql)
            cmd.Parameters.AddWithValue("@nbTV", Trim(txt_nbTV.Text))
            cmd.Parameters.AddWithValue("@Descripcion", Trim(txt_Descripcion.Text))
            cmd.Parameters.AddWithValue("@NombreCorto", Trim(txt_NombreCorto.Text))
            cmd.Parameters.AddWithValue("@idCategoria", cb_idCategoria.SelectedItem.indice)
            cmd.Parameters.AddWithValue("@idTipo", cb_idTipo.SelectedItem.indice)
            cmd.Parameters.AddWithValue("@idsTelevisiones", sTeles)
            cmd.Parameters.AddWithValue("@usr", sUsr)
            ' CInt throws on an empty or non-numeric txt_idTV. Inside the Try, that shows the
            ' error and returns False.
            cmd.Parameters.AddWithValue("@idTV", CInt(txt_idTV.Text))
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("sql = " & Trim(sql) & ", Err: " & ex.ToString)
            Exit Function
        End Try
        Grabar_Television = True
    End Function

    ''' <summary>
    ''' Deletes the channel together with its special-services row (idClase TV_CLASE_SERVICIOS).
    ''' </summary>
    Public Function Eliminar_Television() As Boolean
        Eliminar_Television = False
        ' There is no idClase condition, so every Televisiones row with this idTV is deleted,
        ' whatever its class.
        Dim sql As String = "DELETE FROM Televisiones WHERE idTV = ?"
        Try
            Dim cmd As New OdbcCommand(sql, odbcMysql)
            cmd.Parameters.AddWithValue("@idTV", CInt(txt_idTV.Text))
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("sql = " & Trim(sql) & ", Err: " & ex.ToString)
            Exit Function
        End Try
        Eliminar_Television = True
    End Function

    ''' <summary>
    ''' Clears the form through Limpiar_Campos_Formulario, puts the buttons back in new-record state
    ''' and refills the member grids with no members.
    ''' </summary>
    Public Sub Limpiar_Campos()
        Limpiar_Campos_Formulario(Me)
        btnAceptar.Enabled = True
        btnModificar.Enabled = False
        btnEliminar.Enabled = False
        Cargar_Compuesta("")
    End Sub

    ''' <summary>
    ''' Shows the result message, then clears the form and reloads dgvTV so the grid reflects the
    ''' saved or deleted channel.
    ''' </summary>
    Public Sub Refrescar_Formulario(ByVal sMovimiento As String, ByVal sTitulo As String)
        Select Case sMovimiento
            Case "A" : MsgBox(sTitulo & " DADA DE ALTA", MsgBoxStyle.Information, "")
            Case "M" : MsgBox(sTitulo & " MODIFICADA", MsgBoxStyle.Information, "")
            Case "B" : MsgBox(sTitulo & " ELIMINADA", MsgBoxStyle.Information, "")
        End Select
        Limpiar_Campos()
        Cargar_Televisiones()
    End Sub

    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        ' Each button validates first and saves only if validation passes; the form is refreshed
        ' only when the save returns True.
        If Chequear_Campos("A") Then
            If Grabar_Television("A") Then Refrescar_Formulario("A", "TELEVISIÓN")
        End If
    End Sub

    Private Sub btnModificar_Click(sender As Object, e As EventArgs) Handles btnModificar.Click
        If Chequear_Campos("M") Then
            If Grabar_Television("M") Then Refrescar_Formulario("M", "TELEVISIÓN")
        End If
    End Sub

    Private Sub btnEliminar_Click(sender As Object, e As EventArgs) Handles btnEliminar.Click
        ' Eliminar is enabled only after Leer_Television for level 99 users, so txt_idTV holds the
        ' loaded channel.
        SiNo = MsgBox("SE VA A ELIMINAR LA TELEVISIÓN" & Chr(13) & Chr(13) & "¿ ESTÁS SEGURO ?", vbQuestion + vbYesNo, "")
        If SiNo = vbNo Then Exit Sub
        If Eliminar_Television() Then Refrescar_Formulario("B", "TELEVISIÓN")
    End Sub

    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        ' Cancel only clears the form; nothing is written.
        Limpiar_Campos()
    End Sub
End Class
