''' <summary>
''' Lists services filtered by the selections on frmServi_SERVI and lets the user delete one service
''' by clicking it or all listed services at once. Load places the form at the MDI parent's corner
''' and sets bActivate, and the first Activated clears the flag and runs Consulta_Servicios, so the
''' list is loaded once rather than on every refocus. Consulta_Servicios turns the ticked rows of
''' three grids and the sport combo into a chain of SQL conditions and hands it to
''' Cargar_Servicios_DataGrid to fill dgvSer. The shared iProcedenciaSER value decides which delete
''' paths act, and CellPainting draws repeated values in the first two columns as merged blocks.
''' </summary>
Public Class frmServicios_SER_CON

    Private Sub frmServicios_SER_CON_Activated(sender As Object, e As EventArgs) Handles MyBase.Activated

        If Not bActivate Then Exit Sub
        ' The shared flag is cleared before querying, so later activations of the form skip the
        ' reload.
        bActivate = False

        Consulta_Servicios()

    End Sub
    Private Sub frmServicios_SER_CON_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Me.Top = frmServi_MDI.Top
        Me.Left = frmServi_MDI.Left

        bActivate = True

    End Sub
    Private Sub menuCbDep_Click(sender As Object, e As EventArgs)

    End Sub
    Public Sub Consulta_Servicios()
        Dim sql As String
        Dim sin_Comple As String
        Dim sin_Clientes As String
        Dim sin_Producto As String

        ' The Int16 counter limits the row indices it can walk to 32767.
        Dim reg As Int16

        sin_Comple = ""
        sin_Clientes = ""
        sin_Producto = ""
        Cursor = Cursors.WaitCursor

        ' Only rows ticked in the check column count. An empty selection adds no IN clause, so
        ' that filter is skipped rather than matching nothing.
        For reg = 0 To frmServi_SERVI.dgvCom.RowCount - 1
            If frmServi_SERVI.dgvCom("chkCom", reg).Value = True Then
                If sin_Comple <> "" Then sin_Comple += ","
                ' Ids are appended unquoted, so they go into the IN list as numbers; ticking ids 4
                ' and 9 gives "4,9".
                sin_Comple += Trim(frmServi_SERVI.dgvCom("idCompe", reg).Value)
            End If
        Next reg
        For reg = 0 To frmServi_SERVI.dgvCLI.RowCount - 1
            If frmServi_SERVI.dgvCLI("chkCli", reg).Value = True Then
                If sin_Clientes <> "" Then sin_Clientes += ","
                sin_Clientes += Trim(frmServi_SERVI.dgvCLI("idCliente", reg).Value)
            End If
        Next reg
        For reg = 0 To frmServi_SERVI.dgvPro.RowCount - 1
            If frmServi_SERVI.dgvPro("chkPro", reg).Value = True Then
                If sin_Producto <> "" Then sin_Producto += ","
                ' Product acronyms are quoted text, with any single quote doubled, so O'X becomes
                ' 'O''X'.
                sin_Producto += "'" & Replace(Trim(frmServi_SERVI.dgvPro("siglasProducto", reg).Value), "'", "''") & "'"
            End If
        Next reg

        sql = ""
        ' A sport index of 0 adds no sport condition. Every fragment starts with AND, so the
        ' result is a chain of extra conditions, empty when nothing is chosen; sport 2 with
        ' competitions 4 and 9 gives "   AND COM.idDeporte = 2 AND SER.idCompe IN (4,9)".
        If frmServi_SERVI.cbDep.SelectedItem.indice > 0 Then
            sql = "   AND COM.idDeporte = " & Trim(frmServi_SERVI.cbDep.SelectedItem.indice)
        End If
        If Trim(sin_Comple) <> "" Then
            sql += " AND SER.idCompe IN (" & Trim(sin_Comple) & ")"
        End If
        If Trim(sin_Clientes) <> "" Then
            sql += " AND SER.idCliente IN (" & Trim(sin_Clientes) & ")"
        End If
        If Trim(sin_Producto) <> "" Then
            sql += " AND SER.SiglasProducto IN (" & Trim(sin_Producto) & ")"
        End If

        Cargar_Servicios_DataGrid(dgvSer, sql)

        Cursor = Cursors.Default

    End Sub

    Private Sub dgvSer_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvSer.CellClick

        Dim sql As String
        Dim rowIndex As Int32


        rowIndex = e.RowIndex

        ' Clicks on the header row arrive with RowIndex -1 and are ignored.
        If rowIndex < 0 Then Exit Sub

        ' Cases 2 to 7 leave without deleting. Case 1 and any value not listed fall through to the
        ' delete confirmation.
        Select Case iProcedenciaSER

            Case Is = 1
                '--------------TRASLADO SERVICIOS.....DESDE CONSULTA CALENDARIO---------
            Case Is = 2
                Exit Sub
                '--------------NUEVA ACTIVIDAD PARA LOS SERVICIOS
            Case Is = 3
                Exit Sub
                '--------------INSERTAR SERVICIOS A PARTIR DE UNO SELECCIONADO
            Case 5, 6
                Exit Sub
                '----------------INSERTAR LIQUIDACIONES A PARTIR DE UNA SELECCIONADA
            Case Is = 4
                Exit Sub
                '-----------------------------CALCULO  DE COMISIONES------------------------------------
            Case Is = 7
                Exit Sub
        End Select

        SiNo = MsgBox("SE VA A ELIMIAR EL SERVICIO" & Chr(13) & Chr(13) &
                          "¿ESTÁS SEGURO ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question)
        If SiNo = MsgBoxResult.No Then
            Exit Sub
        End If

        '--------------- borrar el servicio --------------

        Dim cmd As Odbc.OdbcCommand
        Dim linAfec As Int32

        sql = "DELETE FROM Agencia_Servicios"
        ' ODBC binds ? placeholders by position, so the order in which parameters are added
        ' counts, not their names.
        sql += " WHERE idServicio = ?"

        Try
            cmd = New Odbc.OdbcCommand(sql, odbcMysql)
            cmd.Parameters.AddWithValue("@idServicio", Trim(dgvSer("idServicio", rowIndex).Value))
            linAfec = cmd.ExecuteNonQuery
            cmd = Nothing
        Catch ex As Exception
            cmd = Nothing
            ' On failure the SQL text and the exception are shown, and the grid row stays.
            MsgBox("sql = " & Trim(sql) & ", Err: " & ex.ToString)
            Exit Sub
        End Try

        ' The grid row is removed only after the DELETE ran without an exception, whatever linAfec
        ' holds.
        dgvSer.Rows.RemoveAt(rowIndex)

        MsgBox("SERVICIO BORRADO", MsgBoxStyle.Information, "")

    End Sub
    Private Sub dgvSer_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvSer.CellContentClick

    End Sub
    Private Sub dgvSer_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs) Handles dgvSer.CellPainting

        ' The header row keeps its default painting.
        If e.RowIndex = -1 Then Exit Sub
        If e.ColumnIndex = 0 Or e.ColumnIndex = 1 Then
            Using buOscuro As Brush = New SolidBrush(dgvSer.GridColor)

                Using buClaro As Brush = New SolidBrush(e.CellStyle.BackColor)
                    Using lineaPen As New Pen(buOscuro)

                        'Dibuja el fondo de la celda
                        e.Graphics.FillRectangle(buClaro, e.CellBounds)

                        ' The bottom border is drawn only when the next row holds a different
                        ' value, and never for the last two rows. For values A, A, B a line
                        ' appears under the second A only, so equal neighbours look like one cell.
                        If e.RowIndex < dgvSer.Rows.Count - 2 AndAlso dgvSer.Rows(e.RowIndex + 1).Cells(e.ColumnIndex).Value.ToString <> e.Value.ToString Then
                            'Dibuja la línea de separación inferior de la celda con el color de la rejilla
                            e.Graphics.DrawLine(lineaPen, e.CellBounds.Left, e.CellBounds.Bottom - 1, e.CellBounds.Right - 1, e.CellBounds.Bottom - 1)
                        End If

                        ' Dibuja la línea de separación derecha con el color del lineaPen
                        e.Graphics.DrawLine(lineaPen, e.CellBounds.Right - 1, e.CellBounds.Top, e.CellBounds.Right - 1, e.CellBounds.Bottom)
                        If Not (e.Value Is Nothing) Then
                            ' Text is drawn only in the first row of a run of equal values,
                            ' leaving the rest of the block blank.
                            If Not (e.RowIndex > 0 AndAlso dgvSer.Rows(e.RowIndex - 1).Cells(e.ColumnIndex).Value.ToString = e.Value.ToString) Then
                                e.Graphics.DrawString(CStr(e.Value), e.CellStyle.Font, Brushes.Black, e.CellBounds.X + 2, e.CellBounds.Y + 5, StringFormat.GenericDefault)
                            End If
                        End If
                        ' Marking the event handled stops the grid from painting over the custom
                        ' drawing.
                        e.Handled = True
                    End Using
                End Using
            End Using
        End If
    End Sub
    Private Sub btnBorrar_Click(sender As Object, e As EventArgs) Handles btnBorrar.Click

        Dim nivelUsu As Int16

        nivelUsu = Variables_Comunes.Nivel_Usuario
        ' Only user level 99 may bulk delete; any other level is refused before the confirmation.
        If nivelUsu <> 99 Then
            MsgBox("OPCIÓN NO PERMITIDA", MsgBoxStyle.Critical, "")
            Exit Sub
        End If

        SiNo = MsgBox("SE VAN A ELIMIAR LOS " & Trim(dgvSer.RowCount) & " SERVICIOS QUE APARECEN EN LA LISTA" & Chr(13) & Chr(13) &
                          "¿ESTÁS SEGURO ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question)
        If SiNo = MsgBoxResult.No Then
            Exit Sub
        End If

        ' For any other iProcedenciaSER value the confirmation is asked but nothing is deleted.
        Select Case iProcedenciaSER
            Case Is = 3  ' nuevas actividades
                Utilidades_Borrar_Servicios()

            Case 5, 6  ' insertar servicios a partir de uno
                Utilidades_Borrar_Servicios()

        End Select

    End Sub
    Public Sub Utilidades_Borrar_Servicios()
        '-----------------------------------------------------------------------------------------
        '
        '                       ELIMINAR SERVICIOS
        '
        '-----------------------------------------------------------------------------------------
        Dim cmd As Odbc.OdbcCommand
        Dim linAfec As Integer
        Dim sql As String
        Dim linBorradas As Int16
        Dim reg As Int16

        Cursor = Cursors.WaitCursor

        linBorradas = 0
        ' Each listed row gets its own DELETE command. The grid rows themselves are left in place.
        For reg = 0 To dgvSer.RowCount - 1

            sql = "DELETE FROM Agencia_Servicios"
            sql += " WHERE idServicio = ?"

            Try
                cmd = New Odbc.OdbcCommand(sql, odbcMysql)
                cmd.Parameters.AddWithValue("@idServicio", Trim(dgvSer("idServicio", reg).Value))
                linAfec = cmd.ExecuteNonQuery
                cmd.Dispose()
                cmd = Nothing
            Catch ex As Exception
                If cmd IsNot Nothing Then cmd.Dispose()
                cmd = Nothing
                Cursor = Cursors.Default
                MsgBox("sql = " & Trim(sql) & ", Err: " & ex.ToString)
                ' The loop stops at the first failure, and deletions already executed in earlier
                ' iterations are not undone here.
                Exit Sub
            End Try

            ' Only deletes that matched a record are counted; with 10 rows listed and 8 matched,
            ' the final message reads "8 DE 10".
            If linAfec > 0 Then
                linBorradas += 1
            End If
        Next reg

        Cursor = Cursors.Default

        MsgBox("FIN DEL PROCESO. NÚMERO DE SERVICIOS BORRADOS " & Trim(linBorradas) & " DE " & Trim(dgvSer.RowCount), MsgBoxStyle.Information, "")

    End Sub
End Class
