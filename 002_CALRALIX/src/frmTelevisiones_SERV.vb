' Keeps track of which services (products with idTipoProducto 2) belong to each class-2 television
' row in Televisiones, and carries each change into the class-1, category-1 rows that contain that
' television. Selecting a television in the grid or the combo leads through
' cbTV_SelectedIndexChanged to Sacar_Servicios, which fills the services grid and the list of
' groups that contain the television. btnAceptar_Click adds the chosen service to the television,
' creating its row if there is none, and Añadir_Servicio_Televisiones_Compuestas then copies the
' service into the linked groups. btnEliminar_Click removes the service from the television, and
' from each group where no other member television still has it. Service lists and television
' lists are stored as comma-wrapped strings such as ",A,B,", and the text boxes txtIdTv and
' txtIdSer carry the current keys between handlers.
Imports System.Data.Odbc

Public Class frmTelevisiones_SERV
    ''' <summary>
    ''' Fills the television grid and combo, then the service combo and the service grid's columns;
    ''' clearing the first cell's selection means no television looks chosen when the form opens.
    ''' </summary>
    Private Sub frmTelevisiones_SERV_Load(sender As Object, e As EventArgs) Handles Me.Load
        Call Sacar_Televisiones_DataGrid(dgvTV, 1, 2, 1)
        Call Sacar_Televisiones_Combo(cbTV, 1, 1, 1)
        If dgvTV.RowCount > 0 Then dgvTV.Item(0, 0).Selected = False

        Call Sacar_Servicios_Combo(cbSer)
        Call Sacar_Servicios_DataGrid_Cabeceras(dgvSer)

        ' Users whose level is not 99 get only a vertical scrollbar on the televisions grid.
        If Nivel_Usuario <> 99 Then dgvTV.ScrollBars = ScrollBars.Vertical
    End Sub

    ''' <summary>
    ''' Fills the combo with every product whose idTipoProducto is 2, ordered by siglasProducto.
    ''' Each item shows "siglas-name" and keeps the siglas as its key, and that key is the value
    ''' stored in and compared against the Servicios lists. If the query fails, the message is shown
    ''' and the combo stays empty, because it was cleared first.
    ''' </summary>
    Sub Sacar_Servicios_Combo(cbCombo As ComboBox)
        Dim sql As String
        Dim dtsTmp As DataTable
        Dim i As Integer

        sql = "SELECT * FROM Productos"
        sql = sql & " WHERE idTipoProducto = " & Trim(2)
        sql = sql & " ORDER BY siglasProducto"

        cbCombo.Items.Clear()
        dtsTmp = New DataTable
        Try
            Dim da As New OdbcDataAdapter(sql, odbcMysql)
            da.Fill(dtsTmp)
            da.Dispose()

        Catch ex As Exception
            MsgBox(", sqltmp = " & sql & ". Err: " & ex.ToString)
            Exit Sub
        End Try
        For i = 0 To dtsTmp.Rows.Count - 1
            cbCombo.Items.Add(New addListaChar(Trim(dtsTmp.Rows(i).Item("siglasProducto")) & "-" & Trim(dtsTmp.Rows(i).Item("nbProducto")), dtsTmp.Rows(i).Item("siglasProducto")))
        Next i
        dtsTmp = Nothing

    End Sub

    ''' <summary>
    ''' Rebuilding the columns of dgvSer also discards its rows. The grid is refilled only when
    ''' selecting the matching cbTV item raises cbTV_SelectedIndexChanged, which calls
    ''' Sacar_Servicios. Column 1 of dgvTV holds the television id, which is compared numerically
    ''' with each combo key.
    ''' </summary>
    Private Sub dgvTV_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvTV.CellClick
        Dim fila As Integer
        Dim i As Int16

        fila = dgvTV.CurrentCell.RowIndex

        Call Sacar_Servicios_DataGrid_Cabeceras(dgvSer)
        dgvSer.Rows.Clear()

        For i = 0 To cbTV.Items.Count - 1
            If CInt(cbTV.Items(i).indice) = CInt(dgvTV.Item(1, fila).Value) Then
                cbTV.SelectedIndex = i
                Exit For
            End If
        Next i
    End Sub

    Private Sub dgvTV_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvTV.CellContentClick

    End Sub

    ''' <summary>
    ''' Adds the selected service to the selected television. If the class-2 row exists, its
    ''' Servicios list is extended unless the key is already there. Otherwise a new class-2 row is
    ''' inserted with idCategoria 1, idTipo 1, an empty idsTelevisiones and the service as its only
    ''' entry, and the television is appended to dgvTV. After either branch, including the duplicate
    ''' case, the service is passed on to the groups; an SQL error exits before that step.
    ''' </summary>
    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        Dim sql As String
        Dim dtsTmp As DataTable

        If Comprobar_Datos_Entrada() = False Then Exit Sub

        ' AÑADIMOS EL SERVICIO A LA TELEVISIÓN
        sql = "SELECT * FROM Televisiones"
        sql = sql & " WHERE idClase = " & Trim(2)
        sql = sql & "   AND idTV        = " & Trim(cbTV.Items(cbTV.SelectedIndex).indice)
        dtsTmp = New DataTable
        Try
            Dim da As New OdbcDataAdapter(sql, odbcMysql)
            da.Fill(dtsTmp)
            da.Dispose()

        Catch ex As Exception
            MsgBox(", sqltmp = " & sql & ". Err: " & ex.ToString)
            Exit Sub
        End Try
        If dtsTmp.Rows.Count > 0 Then
            Dim codSer() As String
            Dim cod As String
            Dim encontrado As Boolean

            If IsDBNull(dtsTmp.Rows(0).Item("Servicios")) = False Then
                cod = dtsTmp.Rows(0).Item("Servicios")

                ' Split keeps the empty pieces from the wrapping commas, so ",A,B," gives "", "A",
                ' "B", "". The key is therefore matched only against whole entries, never against
                ' part of one.
                codSer = Split(dtsTmp.Rows(0).Item("Servicios"), ",")
                encontrado = False
                For i As Int16 = 0 To codSer.Length - 1
                    If codSer(i) = cbSer.Items(cbSer.SelectedIndex).indice Then
                        encontrado = True
                        Exit For
                    End If
                Next
            Else
                encontrado = False
                cod = ""
            End If
            If encontrado = False Then
                If Trim(cod) <> "" Then
                    ' Appending relies on the stored list already ending in a comma: ",A," plus B
                    ' gives ",A,B,". A null or blank list starts fresh as ",B,".
                    cod = dtsTmp.Rows(0).Item("Servicios") + Trim(cbSer.Items(cbSer.SelectedIndex).indice) + ","
                Else
                    cod = "," & Trim(cbSer.Items(cbSer.SelectedIndex).indice) & ","
                End If

                sql = "UPDATE Televisiones SET Servicios=?"
                sql = sql & " WHERE idClase = " & Trim(2)
                sql = sql & "   AND idTV        = " & Trim(cbTV.Items(cbTV.SelectedIndex).indice)
                Try
                    Dim cmd As New OdbcCommand(sql, odbcMysql)
                    cmd.Parameters.AddWithValue("@Servicios", cod)
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                    MsgBox("sql = " & Trim(sql) & ", Err: " & ex.ToString)
                    Exit Sub
                End Try

                ' Only the grid is changed here, because the database row already holds the new
                ' list.
                dgvSer.Rows.Add()
                dgvSer.Item(0, dgvSer.Rows.Count - 1).Value = Trim(cbSer.Items(cbSer.SelectedIndex).indice)
                dgvSer.Item(1, dgvSer.Rows.Count - 1).Value = Trim(cbSer.Items(cbSer.SelectedIndex).nombre)
            Else
                MsgBox("YA EXISTE ESTE SERVICIO PARA ESTA TELEVISIÓN", vbExclamation + vbOKOnly, "")
            End If

        Else
            sql = "INSERT INTO Televisiones ("
            sql = sql & "idClase"
            sql = sql & ",idTV"
            sql = sql & ",Descripcion"
            sql = sql & ",NombreCorto"
            sql = sql & ",idCategoria"
            sql = sql & ",idTipo"
            sql = sql & ",idsTelevisiones"
            sql = sql & ",Servicios"
            sql = sql & ") VALUES ("
            ' Class 2 marks the television's own row. ODBC binds the question marks by position,
            ' so the Descripcion and Servicios AddWithValue calls must stay in the same order as
            ' the placeholders.
            sql = sql & Trim(2)
            sql = sql & "," & Trim(cbTV.Items(cbTV.SelectedIndex).indice)
            sql = sql & ",?"
            sql = sql & ",''"
            sql = sql & "," & Trim(1)
            sql = sql & "," & 1
            sql = sql & ",''"
            sql = sql & ",?"
            sql = sql & ")"

            Try
                Dim cmd As New OdbcCommand(sql, odbcMysql)
                cmd.Parameters.AddWithValue("@Descripcion", Trim(cbTV.Items(cbTV.SelectedIndex).nombre))
                cmd.Parameters.AddWithValue("@Servicios", "," & Trim(cbSer.Items(cbSer.SelectedIndex).indice) & ",")
                cmd.ExecuteNonQuery()
            Catch ex As Exception
                MsgBox("sql = " & Trim(sql) & ", Err: " & ex.ToString)
                Exit Sub
            End Try

            ' The third column receives the class, 2, matching the row that was just inserted.
            dgvTV.Rows.Add()
            dgvTV.Item(0, dgvTV.Rows.Count - 1).Value = Trim(cbTV.Items(cbTV.SelectedIndex).nombre)
            dgvTV.Item(1, dgvTV.Rows.Count - 1).Value = Trim(cbTV.Items(cbTV.SelectedIndex).indice)
            dgvTV.Item(2, dgvTV.Rows.Count - 1).Value = Trim(2)

        End If
        dtsTmp = Nothing

        ' This runs after both branches, so the group lists are brought into line even when the
        ' television already had the service.
        Call Añadir_Servicio_Televisiones_Compuestas(cbTV.Items(cbTV.SelectedIndex).indice, cbSer.Items(cbSer.SelectedIndex).indice)

        Call Limpiar_Campos()

    End Sub
    ''' <summary>
    ''' Adds service key sSer to every class-1, category-1 row linked to television idTV. A row with
    ''' idTipo 1 is linked when its own idTV equals idTV, and a row with idTipo 2 is linked when its
    ''' list idsTelevisiones contains idTV; rows with any other idTipo are skipped. A linked row
    ''' gets ",sSer," when its Servicios is null or blank, or has sSer and a comma appended when the
    ''' key is missing. The first failing UPDATE stops the whole loop.
    ''' </summary>
    Sub Añadir_Servicio_Televisiones_Compuestas(idTV As Integer, sSer As String)
        Dim dtsTmp As DataTable
        Dim sql As String
        Dim i As Integer
        Dim codEmp() As String
        Dim encontrado As Boolean

        sql = "SELECT * FROM Televisiones"
        sql = sql & " WHERE idClase = " & Trim(1)
        sql = sql & "   AND idCategoria = " & Trim(1)
        dtsTmp = New DataTable
        Try
            Dim da As New OdbcDataAdapter(sql, odbcMysql)
            da.Fill(dtsTmp)
            da.Dispose()

        Catch ex As Exception
            MsgBox(", sqltmp = " & sql & ". Err: " & ex.ToString)
            Exit Sub
        End Try
        For i = 0 To dtsTmp.Rows.Count - 1
            Select Case dtsTmp.Rows(i).Item("idTipo")
                Case 1
                    If dtsTmp.Rows(i).Item("idTV") = idTV Then
                        If IsDBNull(dtsTmp.Rows(i).Item("Servicios")) = True Then
                            sql = "UPDATE Televisiones SET Servicios=?"
                            sql = sql & " WHERE idTV = " & Trim(dtsTmp.Rows(i).Item("idTV"))
                            Try
                                Dim cmd As New OdbcCommand(sql, odbcMysql)
                                cmd.Parameters.AddWithValue("@Servicios", "," & sSer & ",")
                                cmd.ExecuteNonQuery()
                            Catch ex As Exception
                                MsgBox("sql = " & Trim(sql) & ", Err: " & ex.ToString)
                                Exit Sub
                            End Try
                        Else
                            If Trim(dtsTmp.Rows(i).Item("Servicios")) = "" Then
                                sql = "UPDATE Televisiones SET Servicios=?"
                                sql = sql & " WHERE idTV = " & Trim(dtsTmp.Rows(i).Item("idTV"))
                                Try
                                    Dim cmd As New OdbcCommand(sql, odbcMysql)
                                    cmd.Parameters.AddWithValue("@Servicios", "," & sSer & ",")
                                    cmd.ExecuteNonQuery()
                                Catch ex As Exception
                                    MsgBox("sql = " & Trim(sql) & ", Err: " & ex.ToString)
                                    Exit Sub
                                End Try
                            Else
                                ' Pieces are compared whole: with Servicios ",A,AB," and sSer "B",
                                ' no piece equals "B", so ",A,AB,B," is written.
                                codEmp = Split(dtsTmp.Rows(i).Item("Servicios"), ",")
                                encontrado = False
                                For x As Int16 = 0 To codEmp.Length - 1
                                    If codEmp(x) = sSer Then
                                        encontrado = True
                                        Exit For
                                    End If
                                Next
                                If encontrado = False Then
                                    sql = "UPDATE Televisiones SET Servicios=?"
                                    sql = sql & " WHERE idTV = " & Trim(dtsTmp.Rows(i).Item("idTV"))
                                    Try
                                        Dim cmd As New OdbcCommand(sql, odbcMysql)
                                        cmd.Parameters.AddWithValue("@Servicios", CStr(dtsTmp.Rows(i).Item("Servicios")) & sSer & ",")
                                        cmd.ExecuteNonQuery()
                                    Catch ex As Exception
                                        MsgBox("sql = " & Trim(sql) & ", Err: " & ex.ToString)
                                        Exit Sub
                                    End Try
                                End If
                            End If
                        End If
                    End If
                Case 2
                    Dim codTV() As String
                    ' Blank pieces from the wrapping commas are skipped before CInt, so ",3,7,"
                    ' can match only 3 or 7.
                    codTV = Split(dtsTmp.Rows(i).Item("idsTelevisiones"), ",")
                    encontrado = False
                    For x As Int16 = 0 To codTV.Length - 1
                        If Trim(codTV(x)) <> "" Then
                            If CInt(codTV(x)) = idTV Then
                                encontrado = True
                                Exit For
                            End If
                        End If
                    Next
                    If encontrado = True Then

                        ' OrElse short-circuits, so Trim is never applied to a null value.
                        If IsDBNull(dtsTmp.Rows(i).Item("Servicios")) = True OrElse Trim(dtsTmp.Rows(i).Item("Servicios")) = "" Then
                            sql = "UPDATE Televisiones SET Servicios=?"
                            sql = sql & " WHERE idTV = " & Trim(dtsTmp.Rows(i).Item("idTV"))
                            Try
                                Dim cmd As New OdbcCommand(sql, odbcMysql)
                                cmd.Parameters.AddWithValue("@Servicios", "," & sSer & ",")
                                cmd.ExecuteNonQuery()
                            Catch ex As Exception
                                MsgBox("sql = " & Trim(sql) & ", Err: " & ex.ToString)
                                Exit Sub
                            End Try
                        Else
                            codEmp = Split(dtsTmp.Rows(i).Item("Servicios"), ",")
                            encontrado = False
                            For x As Int16 = 0 To codEmp.Length - 1
                                If codEmp(x) = sSer Then
                                    encontrado = True
                                    Exit For
                                End If
                            Next
                            If encontrado = False Then
                                sql = "UPDATE Televisiones SET Servicios=?"
                                sql = sql & " WHERE idTV = " & Trim(dtsTmp.Rows(i).Item("idTV"))
                                Try
                                    Dim cmd As New OdbcCommand(sql, odbcMysql)
                                    cmd.Parameters.AddWithValue("@Servicios", CStr(dtsTmp.Rows(i).Item("Servicios")) & sSer & ",")
                                    cmd.ExecuteNonQuery()
                                Catch ex As Exception
                                    MsgBox("sql = " & Trim(sql) & ", Err: " & ex.ToString)
                                    Exit Sub
                                End Try
                            End If
                        End If
                    End If
            End Select
        Next i
        dtsTmp = Nothing
    End Sub

    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        Call Limpiar_Campos_Todos()
    End Sub

    ''' <summary>
    ''' Removes the service in txtIdSer from the television in txtIdTv, in two passes. The first
    ''' pass removes it from each group that holds both, unless another member television of that
    ''' group still has the service; the second removes it from the television's own class-2 row,
    ''' which is found through cbTV. Both text boxes must hold the current keys: the combo handlers
    ''' set them and Limpiar_Campos blanks them.
    ''' </summary>
    Private Sub btnEliminar_Click(sender As Object, e As EventArgs) Handles btnEliminar.Click
        Dim dtsTV As DataTable
        Dim dtsTmp As DataTable
        Dim i As Integer
        Dim sql As String
        Dim idsTVs() As String
        Dim encontrado As Boolean
        Dim txComprobar As String
        Dim cod As String

        ' Wrapping the key in commas makes the LIKE and Replace calls match whole entries only:
        ' with key B, ",AB," does not contain ",B,".
        txComprobar = "," & txtIdSer.Text & ","

        ' EN EL CASO DE LA QUINIELISTA ''''''''''''''''''''''''''''''''''''''''''''''''
        ' BUCAMOS LA QUINIELISTA EN LA QUE ESTA INCLUIDA
        sql = "SELECT * FROM Televisiones"
        sql = sql & " WHERE idClase = " & Trim(1)
        sql = sql & "   AND idCategoria = " & Trim(1)
        ' The two LIKE patterns are bound by position in the order of the question marks. They
        ' find an entry only when commas surround it, which the ",x," storage format provides.
        sql = sql & "   AND idsTelevisiones LIKE ?"
        sql = sql & "   AND Servicios       LIKE ?"

        dtsTV = New DataTable
        Try
            Dim da As New OdbcDataAdapter(sql, odbcMysql)
            da.SelectCommand.Parameters.AddWithValue("@idsTelevisiones", "%" & "," & txtIdTv.Text & "," & "%")
            da.SelectCommand.Parameters.AddWithValue("@Servicios", "%" & txComprobar & "%")
            da.Fill(dtsTV)
            da.Dispose()

        Catch ex As Exception
            MsgBox(", sqltmp = " & sql & ". Err: " & ex.ToString)
            Exit Sub
        End Try
        For i = 0 To dtsTV.Rows.Count - 1
            ' ANTES DE BORRAR COMPROBAMOS QUE ESTE SERVICIO ESTA INCLUIDO
            ' EN LA QUINIELISTA EN LA QUE ESTA INCLUIDA LA TELEVISIÓN
            idsTVs = Split(dtsTV.Rows(i).Item("idsTelevisiones"), ",")
            encontrado = False
            For x As Int16 = 0 To idsTVs.Length - 1
                ' The television being edited is skipped because its own service is about to be
                ' removed. If any other member still has the service, the group keeps it.
                If Trim(idsTVs(x)) <> "" AndAlso idsTVs(x) <> txtIdTv.Text Then
                    ' BUCAMOS LAS TELEVISIONES EN LA QUE ESTA INCLUIDA LA COMPOSICÓN
                    '    Y A LA VEZ ESTA INCLUIDO EL SERVICIO
                    sql = "SELECT * FROM Televisiones"
                    sql = sql & " WHERE idClase = " & Trim(2)
                    sql = sql & "   AND idTv    = ?"
                    sql = sql & "   AND Servicios LIKE ?"

                    dtsTmp = New DataTable
                    Try
                        Dim da As New OdbcDataAdapter(sql, odbcMysql)
                        da.SelectCommand.Parameters.AddWithValue("@idTv", Trim(idsTVs(x)))
                        da.SelectCommand.Parameters.AddWithValue("@Servicios", "%" & txComprobar & "%")
                        da.Fill(dtsTmp)
                        da.Dispose()

                    Catch ex As Exception
                        MsgBox(", sqltmp = " & sql & ". Err: " & ex.ToString)
                        Exit Sub
                    End Try
                    If dtsTmp.Rows.Count > 0 Then
                        encontrado = True
                        dtsTmp = Nothing
                        Exit For
                    End If
                    dtsTmp = Nothing
                End If
            Next x
            If encontrado = False Then
                ' Removing A turns ",A,B," into ",B,". Removing the only entry leaves ",", which
                ' is stored as an empty string instead.
                cod = Replace(dtsTV.Rows(i).Item("Servicios"), "," & txtIdSer.Text & ",", ",")
                If cod = "," Then cod = ""
                sql = "UPDATE Televisiones SET Servicios=?"
                sql = sql & " WHERE idTV = " & Trim(dtsTV.Rows(i).Item("idTV"))
                Try
                    Dim cmd As New OdbcCommand(sql, odbcMysql)
                    cmd.Parameters.AddWithValue("@Servicios", cod)
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                    MsgBox("sql = " & Trim(sql) & ", Err: " & ex.ToString)
                    Exit Sub
                End Try
            End If
        Next i
        dtsTV = Nothing

        ' EN EL CASO DE LA COMPOSICIÓN ''''''''''''''''''''''''''''''''''''''''''''''''''''
        sql = "SELECT * FROM Televisiones"
        sql = sql & " WHERE idClase = " & Trim(2)
        ' The composition row is found through the combo selection, while the first pass used
        ' txtIdTv.
        sql = sql & "   AND idTV        = " & Trim(cbTV.Items(cbTV.SelectedIndex).indice)
        dtsTV = New DataTable
        Try
            Dim da As New OdbcDataAdapter(sql, odbcMysql)
            da.Fill(dtsTV)
            da.Dispose()

        Catch ex As Exception
            MsgBox(", sqltmp = " & sql & ". Err: " & ex.ToString)
            Exit Sub
        End Try
        If dtsTV.Rows.Count > 0 Then
            cod = Replace(dtsTV.Rows(0).Item("Servicios"), "," & txtIdSer.Text & ",", ",")
            If cod = "," Then cod = ""

            sql = "UPDATE Televisiones SET Servicios=?"
            sql = sql & " WHERE idTV = " & Trim(dtsTV.Rows(0).Item("idTV"))
            Try
                Dim cmd As New OdbcCommand(sql, odbcMysql)
                cmd.Parameters.AddWithValue("@Servicios", cod)
                cmd.ExecuteNonQuery()
            Catch ex As Exception
                MsgBox("sql = " & Trim(sql) & ", Err: " & ex.ToString)
                Exit Sub
            End Try
        End If
        dtsTV = Nothing

        ' The grids are reloaded from the database instead of being edited in place, so they show
        ' the state after both passes.
        dgvSer.Rows.Clear()
        dgvOtras.Rows.Clear()
        cbSer.SelectedIndex = -1

        Call Sacar_Servicios()
    End Sub


    ''' <summary>
    ''' Returns True only when both a television and a service are selected, and reports the first
    ''' missing choice. The result is set to False first, so every early exit returns False.
    ''' </summary>
    Public Function Comprobar_Datos_Entrada() As Boolean
        Comprobar_Datos_Entrada = False

        If cbTV.SelectedIndex < 0 Then
            MsgBox("DEBE ELEGIR UNA TELEVISIÓN", vbExclamation + vbOKOnly, "")
            Exit Function
        End If
        If cbSer.SelectedIndex < 0 Then
            MsgBox("DEBE ELEGIR UN SERVICIO", vbExclamation + vbOKOnly, "")
            Exit Function
        End If

        Comprobar_Datos_Entrada = True

    End Function

    ''' <summary>
    ''' Clears the key boxes and the service choice and puts the buttons back in add mode. Setting
    ''' cbSer to -1 raises its SelectedIndexChanged handler, which returns at once for a negative
    ''' index.
    ''' </summary>
    Sub Limpiar_Campos()

        txtIdTv.Text = ""
        txtIdSer.Text = ""
        cbSer.SelectedIndex = -1

        btnAceptar.Enabled = True
        btnEliminar.Enabled = False

    End Sub

    ''' <summary>
    ''' Also clears the television choice. cbTV_SelectedIndexChanged ignores -1, so the grids have
    ''' to be cleared here.
    ''' </summary>
    Sub Limpiar_Campos_Todos()
        Call Limpiar_Campos()

        cbTV.SelectedIndex = -1
        dgvTV.Item(0, 0).Selected = False

        dgvSer.Rows.Clear()
        dgvOtras.Rows.Clear()

    End Sub


    ''' <summary>
    ''' Rebuilds the grid as read-only with eleven columns named c0 to c10, of which only the first
    ''' two get header text. Column 1 takes the grid width minus 120 pixels.
    ''' </summary>
    Public Sub Sacar_Servicios_DataGrid_Cabeceras(DataGrid As DataGridView)
        Dim i As Int16
        Dim iCol As Int16

        ' Existing columns are removed by name, which assumes this method created them with the
        ' same names. The For bound is fixed when the loop starts, so removing columns while
        ' counting works.
        If DataGrid.ColumnCount > 0 Then
            For i = 0 To DataGrid.ColumnCount - 1
                DataGrid.Columns.Remove("c" & Trim(i))
            Next i
        End If

        DataGrid.RowHeadersVisible = False

        DataGrid.AllowUserToAddRows = False
        DataGrid.AllowUserToDeleteRows = False
        DataGrid.AllowUserToOrderColumns = False
        DataGrid.ReadOnly = True

        For iCol = 0 To 10
            DataGrid.Columns.Add("c" & Trim(iCol), "c" & Trim(iCol))
        Next iCol

        DataGrid.Columns(0).HeaderText = "Servicio"
        DataGrid.Columns(1).HeaderText = "Descrpción"

        DataGrid.Columns(1).Width = DataGrid.Width - 120

    End Sub

    ''' <summary>
    ''' Picking a service row puts the form in delete mode. The matching cbSer item is selected,
    ''' which copies its key into txtIdSer; the add button is disabled, and deletion is enabled only
    ''' for user level 99.
    ''' </summary>
    Private Sub dgvSer_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvSer.CellClick
        Dim fila As Integer
        Dim i As Int16

        fila = dgvSer.CurrentCell.RowIndex

        For i = 0 To cbSer.Items.Count - 1
            If cbSer.Items(i).indice = dgvSer.Item(0, fila).Value Then
                cbSer.SelectedIndex = i
                Exit For
            End If
        Next i

        If Nivel_Usuario = 99 Then btnEliminar.Enabled = True

        btnAceptar.Enabled = False

    End Sub

    Private Sub dgvSer_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvSer.CellContentClick

    End Sub
    ''' <summary>
    ''' A -1 index, as set by Limpiar_Campos_Todos, is ignored. Limpiar_Campos blanks txtIdTv, so
    ''' the new key must be written after that call.
    ''' </summary>
    Private Sub cbTV_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbTV.SelectedIndexChanged
        If cbTV.SelectedIndex < 0 Then Exit Sub

        Call Limpiar_Campos()
        dgvSer.Rows.Clear()
        dgvOtras.Rows.Clear()

        txtIdTv.Text = cbTV.Items(cbTV.SelectedIndex).indice

        Call Sacar_Servicios()

    End Sub
    ''' <summary>
    ''' Fills dgvSer from the Servicios list of the selected television's class-2 row. It fills
    ''' dgvOtras with every class-1 row whose idsTelevisiones contains that television, whatever its
    ''' idCategoria. cbTV must have a selection before this is called.
    ''' </summary>
    Sub Sacar_Servicios()
        Dim dtsTmp As DataTable
        Dim sql As String
        Dim arrSer() As String
        Dim arrTv() As String
        Dim i As Integer

        sql = "SELECT * FROM Televisiones"
        sql = sql & " WHERE idClase = " & Trim(2)
        sql = sql & "   AND idTV        = " & Trim(cbTV.Items(cbTV.SelectedIndex).indice)
        dtsTmp = New DataTable
        Try
            Dim da As New OdbcDataAdapter(sql, odbcMysql)
            da.Fill(dtsTmp)
            da.Dispose()

        Catch ex As Exception
            MsgBox(", sqltmp = " & sql & ". Err: " & ex.ToString)
            Exit Sub
        End Try
        If dtsTmp.Rows.Count > 0 Then
            If Not IsDBNull(dtsTmp.Rows(0).Item("Servicios")) Then
                arrSer = Split(dtsTmp.Rows(0).Item("Servicios"), ",")
                For i = 0 To arrSer.Length - 1
                    If Trim(arrSer(i)) = "" Then Continue For
                    dgvSer.Rows.Add()
                    dgvSer.Item(0, dgvSer.Rows.Count - 1).Value = arrSer(i)
                    ' Each row starts with a placeholder description, which is replaced by the
                    ' combo item's name when cbSer holds a service with the same key.
                    dgvSer.Item(1, dgvSer.Rows.Count - 1).Value = "ERROR. No encuenta las descripción"

                    For x As Int16 = 0 To cbSer.Items.Count - 1

                        If cbSer.Items(x).indice = arrSer(i) Then
                            dgvSer.Item(1, dgvSer.Rows.Count - 1).Value = cbSer.Items(x).nombre
                            Exit For
                        End If
                    Next x
                Next i
                ' Clearing the first cell's selection leaves no service looking chosen until the
                ' user clicks a row.
                If dgvSer.RowCount > 0 Then dgvSer.Item(0, 0).Selected = False
            End If
        End If
        dtsTmp = Nothing

        '''''''''''''''''''''''''''''''''''''''''
        ' TELEVISIONES DE LA COMPOSICIÓN
        '''''''''''''''''''''''''''''''''''''''''
        Sacar_Televisiones_DataGrid_Cabeceras(dgvOtras)
        dgvOtras.Rows.Clear()

        sql = "SELECT * FROM Televisiones"
        ' siempre será = 1, porque solo tiene sentido saber
        ' en que quinielistas está la composicion seleccionada
        sql = sql & " WHERE idClase = " & Trim(1)
        dtsTmp = New DataTable
        Try
            Dim da As New OdbcDataAdapter(sql, odbcMysql)
            da.Fill(dtsTmp)
            da.Dispose()

        Catch ex As Exception
            MsgBox(", sqltmp = " & sql & ". Err: " & ex.ToString)
            Exit Sub
        End Try
        For i = 0 To dtsTmp.Rows.Count - 1
            If IsDBNull(dtsTmp.Rows(i).Item("idsTelevisiones")) = False Then
                arrTv = Split(dtsTmp.Rows(i).Item("idsTelevisiones"), ",")
                For x As Int16 = 0 To arrTv.Length - 1
                    ' Pieces are compared as untrimmed strings. Exit For lists each group only
                    ' once, even if the id appears in its list more than once.
                    If arrTv(x) = Trim(cbTV.Items(cbTV.SelectedIndex).indice) Then
                        dgvOtras.Rows.Add()
                        dgvOtras.Item(0, dgvOtras.Rows.Count - 1).Value = dtsTmp.Rows(i).Item("nbTV")
                        dgvOtras.Item(1, dgvOtras.Rows.Count - 1).Value = dtsTmp.Rows(i).Item("idTV")
                        Exit For
                    End If
                Next x
            End If
        Next i
        dtsTmp = Nothing

    End Sub

    ''' <summary>
    ''' Keeps txtIdSer in step with the combo, because btnEliminar reads the service key from that
    ''' text box.
    ''' </summary>
    Private Sub cbSer_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbSer.SelectedIndexChanged
        If cbSer.SelectedIndex < 0 Then Exit Sub

        txtIdSer.Text = cbSer.Items(cbSer.SelectedIndex).indice
    End Sub


End Class
