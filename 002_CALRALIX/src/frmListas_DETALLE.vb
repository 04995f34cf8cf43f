' Edits the members of one list stored in Listas_Items, whose list id and item type are read from
' frmLST. Two grids act as a picker: dgvMnto holds candidates loaded through the sport,
' competition and team combos, and dgvMntoSEL holds the chosen items, filled on load from the ids
' already stored. Type 1 works with competitions keyed by grid column 0; otherwise the grids hold
' players keyed by column 10. A button column moves a row from dgvMnto into dgvMntoSEL or removes
' it from dgvMntoSEL. btnActualizar writes dgvMntoSEL back to the database in one transaction.
Imports System.Data.Odbc
Public Class frmListas_DETALLE

    Private Sub frmListas_DETALLE_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim strIdsListas As String

        ' Opens the form at the same screen position as frmMenu.
        Me.Top = frmMenu.Top
        Me.Left = frmMenu.Left

        ' The item type chosen on frmLST sets the column layout of both grids. Type 1 uses
        ' competition headers and disables the competition and team filters, because competitions
        ' are listed by sport alone. Type 6 uses player headers.
        Select Case frmLST.cb_idTipoProtagonista.SelectedItem.indice
            Case 1
                Cargar_Competiciones_Listas_Datagrid_Cabeceras(dgvMnto, True)
                Cargar_Competiciones_Listas_Datagrid_Cabeceras(dgvMntoSEL, True)
                Label3.Enabled = False
                cb_idCompe.Enabled = False
                Label4.Enabled = False
                cb_idEquipo.Enabled = False
            Case 6
                Cargar_Jugadores_Seleccion_Datagrid_Cabeceras(dgvMnto, True)
                Cargar_Jugadores_Seleccion_Datagrid_Cabeceras(dgvMntoSEL, True)
        End Select

        Cargar_Conceptos_Combo(True, cb_idDeporte, 4, "nbConcepto", "", "-1")
        ' Returns "-1" followed by the stored ids, or "" if the query failed.
        strIdsListas = Sacar_ids_Listas(CInt(frmLST.txt_idLista.Text))
        Select Case frmLST.cb_idTipoProtagonista.SelectedItem.indice
            Case 1
                ' An empty string only comes back when Sacar_ids_Listas failed. It becomes "0" so
                ' that the IN clause below still has a value.
                If strIdsListas = "" Then
                    strIdsListas = 0
                End If
                ' Example: list 12 holding competitions 7 and 9 gives " AND idCompe IN(-1,7,9)".
                ' This is passed as an extra filter, so only stored items fill the selected grid.
                strIdsListas = " AND idCompe IN(" & strIdsListas & ")"
                Cargar_Competiciones_Listas_Datagrid(dgvMntoSEL, -1, 0, strIdsListas, "Eliminar")
                ' SELECCIÓN
            Case 6
                strIdsListas = " AND idJugador IN(" & strIdsListas & ")"
                Cargar_Jugadores_Listas_Datagrid(dgvMntoSEL, -1, -1, "", strIdsListas, "Eliminar")
                ' Shows how many rows the selected grid holds after loading the stored players.
                txtTotalCOM.Text = dgvMntoSEL.Rows.Count
        End Select

    End Sub

    ''' <summary>
    ''' Builds a comma-separated string from the idItem of every Listas_Items row of the given list.
    ''' The string starts with "-1", so it is never empty after a successful query and each id can
    ''' simply be prefixed with a comma. Items 7 and 9 give "-1,7,9", and no items give "-1". On a
    ''' query error it shows the SQL and the error and returns "".
    ''' </summary>
    Public Function Sacar_ids_Listas(idLista As Integer) As String
        Dim Rdo As String = ""
        Dim dTable As DataTable
        Dim h As Integer
        Dim sql As String
        Dim strResultado As String


        sql = "SELECT * FROM Listas_Items"
        sql = sql & " WHERE idLista = " & Trim(idLista)

        strResultado = "-1"
        dTable = New DataTable
        Try
            Dim ad As New OdbcDataAdapter(sql, odbcMysql)
            ad.Fill(dTable)
            ad.Dispose()
        Catch ex As Exception
            MsgBox(", sqltmp = " & sql & ". Err: " & ex.ToString)
            Return Rdo
        End Try

        With dTable
            For h = 0 To .Rows.Count - 1
                ' Because of the "-1" seed, this test passes on every row, so each id gets a
                ' leading comma.
                If Trim(strResultado) <> "" Then
                    strResultado = strResultado & ","
                End If
                strResultado = strResultado & Trim(dTable.Rows(h).Item("idItem"))
            Next
        End With
        dTable = Nothing

        Rdo = strResultado

        Return Rdo
    End Function

    Private Sub dgvMntoSEL_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvMntoSEL.CellContentClick
        ' Header clicks arrive with RowIndex -1 and are ignored.
        If e.RowIndex < 0 Then
            Exit Sub
        End If
        ' The remove button is column 2 in the competition layout and column 5 in the player
        ' layout. Clicks on any other cell do nothing.
        If frmLST.cb_idTipoProtagonista.SelectedItem.indice = 1 Then
            Select Case e.ColumnIndex
                Case 2 ' eliminar
                    dgvMntoSEL.Rows.RemoveAt(e.RowIndex)
            End Select
        Else
            Select Case e.ColumnIndex
                Case 5 ' eliminar
                    dgvMntoSEL.Rows.RemoveAt(e.RowIndex)
            End Select
        End If
    End Sub

    Private Sub cb_idDeporte_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cb_idDeporte.SelectedIndexChanged
        If cb_idDeporte.SelectedIndex >= 0 Then
            If frmLST.cb_idTipoProtagonista.SelectedItem.indice = 1 Then
                ' For competitions, the chosen sport fills the candidate grid directly.
                ' Borrar_Filas_Iguales_dos_Datagrid then runs with column 0, the column saved as
                ' idItem for competitions.
                Cargar_Competiciones_Listas_Datagrid(dgvMnto, CShort(cb_idDeporte.SelectedItem.indice), 0, "", "Añadir")
                Borrar_Filas_Iguales_dos_Datagrid(dgvMntoSEL, dgvMnto, 0)
            Else
                ' For players, the sport only refills the competition and team combos. Candidates
                ' appear once a team is picked.
                Cargar_Competiciones_Combo(cb_idCompe, CInt(cb_idDeporte.SelectedItem.indice), 0, "idCompe", -1, "", False)
                Cargar_Equipos_Combo(cb_idEquipo, CShort(cb_idDeporte.SelectedItem.indice), "", False, True)
            End If
        End If
    End Sub

    Private Sub cb_idCompe_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cb_idCompe.SelectedIndexChanged
        If cb_idCompe.SelectedIndex >= 0 Then
            ' Refills the team combo with the teams of the chosen competition.
            Cargar_Equipos_Competicion_Combo(cb_idEquipo, CInt(cb_idCompe.SelectedItem.indice))
        End If
    End Sub

    Private Sub cb_idEquipo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cb_idEquipo.SelectedIndexChanged
        If cb_idEquipo.SelectedIndex >= 0 Then
            ' With no competition chosen, all players of the team are loaded. Otherwise only the
            ' team's players within that competition are loaded.
            Select Case cb_idCompe.SelectedIndex
                Case -1
                    Cargar_Jugadores_Listas_Datagrid(dgvMnto, -1, CInt(cb_idEquipo.SelectedItem.indice), "", "", "Añadir")
                Case Else
                    Cargar_Jugadores_Listas_Datagrid_Competicion(CInt(cb_idCompe.SelectedItem.indice), dgvMnto, CInt(cb_idEquipo.SelectedItem.indice), "", "Añadir")
            End Select
            ' Hides columns 0, 1 and 4 of the candidate grid after every reload.
            With dgvMnto
                .Columns(0).Visible = False
                .Columns(1).Visible = False
                .Columns(4).Visible = False
            End With
            ' Column 10 holds the player id, which is the value btnActualizar saves as idItem.
            Borrar_Filas_Iguales_dos_Datagrid(dgvMntoSEL, dgvMnto, 10)
        End If
    End Sub

    Private Sub btnEliminarTodos_Click(sender As Object, e As EventArgs) Handles btnEliminarTodos.Click
        ' Clears only the grid. The stored items change only when btnActualizar runs.
        dgvMntoSEL.Rows.Clear()
    End Sub

    Private Sub dgvMnto_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvMnto.CellContentClick
        If e.RowIndex < 0 Then
            Exit Sub
        End If
        If frmLST.cb_idTipoProtagonista.SelectedItem.indice = 1 Then
            Select Case e.ColumnIndex
                Case 2
                    ' Copies the clicked row into the selected grid, passing "Eliminar" as the
                    ' selected grid's loaders do. It then scrolls so that the newly appended last
                    ' row is visible.
                    Pasar_Datos_de_Grid_a_Grid(dgvMnto, dgvMntoSEL, CShort(e.RowIndex), CShort(e.ColumnIndex), "Eliminar")
                    dgvMntoSEL.FirstDisplayedScrollingRowIndex = dgvMntoSEL.Rows.Count - 1
            End Select
        Else
            Select Case e.ColumnIndex
                Case 5
                    Pasar_Datos_de_Grid_a_Grid(dgvMnto, dgvMntoSEL, CShort(e.RowIndex), CShort(e.ColumnIndex), "Eliminar")
                    dgvMntoSEL.FirstDisplayedScrollingRowIndex = dgvMntoSEL.Rows.Count - 1
            End Select
        End If
    End Sub

    ''' <summary>
    ''' ODBC binds "?" markers by position, not by name. Values must therefore be added in the same
    ''' order as the markers appear in the SQL, and each one is sent as a string.
    ''' </summary>
    Private Sub Agregar_Parametros(cmd As OdbcCommand, valores As List(Of String))
        For Each valor As String In valores
            cmd.Parameters.AddWithValue("?", valor)
        Next
    End Sub

    ''' <summary>
    ''' Rollback errors are swallowed so that the caller's message reports the first failure. The
    ''' Nothing check covers a failure in BeginTransaction, which happens before tr is set.
    ''' </summary>
    Private Sub Deshacer_Transaccion(tr As OdbcTransaction)
        If tr Is Nothing Then Exit Sub
        Try
            tr.Rollback()
        Catch
        End Try
        tr.Dispose()
    End Sub

    Private Sub btnActualizar_Click(sender As Object, e As EventArgs) Handles btnActualizar.Click
        Dim sql As String
        Dim valores As List(Of String)

        Dim dTableGrid As DataTable
        Dim iGrid As Short
        Dim tr As OdbcTransaction = Nothing

        If dgvMntoSEL.RowCount = 0 Then
            ' No is the default button. Answering Yes saves an empty list: the DELETE below
            ' removes every stored item, and nothing is inserted.
            SiNo = MsgBox("NO HAY NINGÚN PROTAGONISTA EN LA LISTA" & vbCr & vbCr & "¿ DESEAS GRABAR LA LISTA ?", MsgBoxStyle.DefaultButton2 + MsgBoxStyle.Question + MsgBoxStyle.YesNo)
            If SiNo = vbNo Then
                Exit Sub
            End If
        End If

        ' Saving replaces the whole list: all stored items go first, then each grid row is written
        ' again. All statements run in one transaction, so an error undoes the whole save.
        sql = "DELETE FROM Listas_Items"
        sql = sql & " WHERE idLista = ?"
        valores = New List(Of String)
        valores.Add(Trim(frmLST.txt_idLista.Text))
        Try
            ' Every later command in this save carries tr. Each failure path rolls it back and
            ' exits, so a partial save is never committed.
            tr = odbcMysql.BeginTransaction()
            Using cmd As New OdbcCommand(sql, odbcMysql, tr)
                Agregar_Parametros(cmd, valores)
                cmd.ExecuteNonQuery()
            End Using
        Catch ex As Exception
            Deshacer_Transaccion(tr)
            MsgBox("sql = " & Trim(sql) & ", Err: " & ex.ToString)
            Exit Sub
        End Try

        ' For each row, idItem comes from column 0 for competitions or column 10 for players.
        ' idTipoItem is the type code chosen on frmLST.
        For iGrid = 0 To dgvMntoSEL.RowCount - 1 Step 1
            ' COMPROBAMOS SI EXISTE O NO. DEPENDIENDO DE SI EXISTE HACEMOS UN INSERT O UN UPDATE
            sql = "SELECT * FROM Listas_Items"
            sql = sql & " WHERE idLista = ?"
            valores = New List(Of String)
            valores.Add(Trim(frmLST.txt_idLista.Text))
            If frmLST.cb_idTipoProtagonista.SelectedItem.indice = 1 Then
                sql = sql & "   AND idItem = ?"
                valores.Add(Trim(dgvMntoSEL.Item(0, iGrid).Value))
            Else
                sql = sql & "   AND idItem = ?"
                valores.Add(Trim(dgvMntoSEL.Item(10, iGrid).Value))
            End If
            dTableGrid = New DataTable
            Try
                Dim ad As New OdbcDataAdapter(sql, odbcMysql)
                ' A command on a connection with a pending transaction must carry it. Running
                ' inside tr also lets this SELECT see the rows inserted earlier in this save.
                ad.SelectCommand.Transaction = tr
                Agregar_Parametros(ad.SelectCommand, valores)
                ad.Fill(dTableGrid)
                ad.Dispose()
            Catch ex As Exception
                Deshacer_Transaccion(tr)
                MsgBox(", sqltmp = " & sql & ". Err: " & ex.ToString)
                Exit Sub
            End Try

            valores = New List(Of String)
            If dTableGrid.Rows.Count > 0 Then
                ' UPDATE
                sql = "UPDATE Listas_Items SET "
                sql = sql & "idLista=?"
                valores.Add(Trim(frmLST.txt_idLista.Text))
                sql = sql & ",idItem=?"
                If frmLST.cb_idTipoProtagonista.SelectedItem.indice = 1 Then
                    valores.Add(Trim(dgvMntoSEL.Item(0, iGrid).Value))
                Else
                    valores.Add(Trim(dgvMntoSEL.Item(10, iGrid).Value))
                End If
                sql = sql & ",idTipoItem=?"
                valores.Add(Trim(frmLST.cb_idTipoProtagonista.SelectedItem.indice))
                sql = sql & " WHERE idLista = ?"
                valores.Add(Trim(frmLST.txt_idLista.Text))
                If frmLST.cb_idTipoProtagonista.SelectedItem.indice = 1 Then
                    sql = sql & "   AND idItem = ?"
                    valores.Add(Trim(dgvMntoSEL.Item(0, iGrid).Value))
                Else
                    sql = sql & "   AND idItem = ?"
                    valores.Add(Trim(dgvMntoSEL.Item(10, iGrid).Value))
                End If
            Else
                ' INSERT
                sql = "INSERT INTO  Listas_Items ("
                sql = sql & "idLista"
                sql = sql & ",idItem"
                sql = sql & ",idTipoItem"
                sql = sql & ") VALUES ("
                sql = sql & "?"
                valores.Add(Trim(frmLST.txt_idLista.Text))
                If frmLST.cb_idTipoProtagonista.SelectedItem.indice = 1 Then
                    sql = sql & ",?"
                    valores.Add(Trim(dgvMntoSEL.Item(0, iGrid).Value))
                Else
                    sql = sql & ",?"
                    valores.Add(Trim(dgvMntoSEL.Item(10, iGrid).Value))
                End If
                sql = sql & ",?"
                valores.Add(Trim(frmLST.cb_idTipoProtagonista.SelectedItem.indice))
                sql = sql & ")"
            End If
            dTableGrid = Nothing

            Try
                Using cmd As New OdbcCommand(sql, odbcMysql, tr)
                    Agregar_Parametros(cmd, valores)
                    cmd.ExecuteNonQuery()
                End Using
            Catch ex As Exception
                Deshacer_Transaccion(tr)
                MsgBox("sql = " & Trim(sql) & ", Err: " & ex.ToString)
                Exit Sub
            End Try

        Next iGrid

        Try
            ' Nothing is persisted until this commit. If the commit fails, the transaction is
            ' rolled back and the success message is skipped.
            tr.Commit()
        Catch ex As Exception
            Deshacer_Transaccion(tr)
            MsgBox("Err: " & ex.ToString)
            Exit Sub
        End Try
        tr.Dispose()


        MsgBox("LISTA ACTUALIZADA", MsgBoxStyle.Information, "")
    End Sub

End Class
