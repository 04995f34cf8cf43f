' Shows the Rangos rows (a Desde/Hasta pair per Tabla and idDeporte) in one grid and writes them
' back, with each row also showing the highest id already stored in the table it names. The grid
' is filled from one of two directions: picking a sport in cbDep shows the general rows (idDeporte
' 0) together with that sport's rows, and picking a table in cbTabla shows that table's rows for
' every sport. In both views column 5 holds the idDeporte used when saving. Accepting walks every
' grid row and updates or inserts the matching Rangos record, and every query runs on the shared
' odbcMysql connection.
Option Explicit On

Imports System.Data.Odbc

Public Class frmRangos

    Private Sub frmRangos_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Opens the form over the menu form's top-left corner.
        Me.Top = frmMenu.Top
        Me.Left = frmMenu.Left

        ' The columns have to exist before any combo selection fills rows into the grid by index.
        Sacar_Rangos_Cabeceras(dgvMnto)

        Cargar_Conceptos_Combo(True, cbDep, 4, "nbConcepto", "", "-1")

        cbTabla.Items.Clear()
        ' The display names must match the Tabla values stored in Rangos, because
        ' Sacar_Rangos_Tablas filters on the selected item's nombre and Sacar_Ultimo_Grabado
        ' chooses its query from the same text.
        cbTabla.Items.Add(New addLista("CLIENTES", 1, 0))
        cbTabla.Items.Add(New addLista("COMPETICIONES", 2, 0))
        cbTabla.Items.Add(New addLista("EQUIPOS", 3, 0))
        cbTabla.Items.Add(New addLista("JUGADORES", 4, 0))
        cbTabla.Items.Add(New addLista("ENTRENADORES", 5, 0))
        cbTabla.Items.Add(New addLista("ESTADIOS", 6, 0))
        cbTabla.Items.Add(New addLista("ARBITROS", 7, 0))

    End Sub

    Private Sub cbDep_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbDep.SelectedIndexChanged

        If cbDep.SelectedIndex >= 0 Then
            ' If the chosen sport has no rows of its own, the grid is reloaded using sport 1's
            ' rows as a template. For example, if sport 3 has nothing stored, Sacar_Rangos(3, 0)
            ' returns False, and Sacar_Rangos(1, 3) then lists sport 1's tables with Desde/Hasta
            ' set to 0 and idDeporte set to 3, so that saving inserts new rows for sport 3.
            If Not Sacar_Rangos(CType(cbDep.SelectedItem.indice, Short), 0) Then
                Sacar_Rangos(1, CType(cbDep.SelectedItem.indice, Short))
            End If
        End If

    End Sub

    ''' <summary>
    ''' Fills the grid with the general rows (idDeporte 0) plus the rows of iDep. When iDepNew is
    ''' nonzero, the rows belonging to iDep are shown as blank entries for sport iDepNew instead.
    ''' Returns True only if at least one sport-specific row was shown as stored, which is how the
    ''' caller detects a sport that has no ranges yet.
    ''' </summary>
    Function Sacar_Rangos(ByVal iDep As Short, ByVal iDepNew As Short) As Boolean

        Sacar_Rangos = False

        Dim sql_Tmp As String = "SELECT * FROM Rangos"

        sql_Tmp = sql_Tmp & " WHERE idDeporte IN(0," & Trim(iDep) & ")"

        sql_Tmp = sql_Tmp & "ORDER BY Tabla, Desde"

        ' Clearing happens before the query, so a failed query leaves the grid empty rather than
        ' showing the previous sport's rows.
        dgvMnto.Rows.Clear()

        Dim resulT As New DataTable

        Try
            Dim adpt As New OdbcDataAdapter(sql_Tmp, Modulos_Connection_String_odbc.odbcMysql)
            adpt.Fill(resulT)
            adpt.Dispose()
        Catch ex As Exception
            MsgBox(", sqltmp = " & sql_Tmp & ". Err: " & ex.ToString)
            Exit Function
        End Try

        Dim irow As Integer

        For irow = 0 To resulT.Rows.Count - 1

            dgvMnto.Rows.Add()

            dgvMnto.Item(0, dgvMnto.RowCount - 1).Value = Trim(resulT.Rows(irow)("Tabla"))

            ' General rows are always shown exactly as stored, whatever iDepNew is, so they are
            ' never copied to another sport.
            If resulT.Rows(irow)("idDeporte") = 0 Then
                dgvMnto.Item(2, dgvMnto.RowCount - 1).Value = Trim(resulT.Rows(irow)("Desde"))
                dgvMnto.Item(3, dgvMnto.RowCount - 1).Value = Trim(resulT.Rows(irow)("Hasta"))
                dgvMnto.Item(4, dgvMnto.RowCount - 1).Value = Trim(Sacar_Ultimo_Grabado(CType(resulT.Rows(irow)("idDeporte"), Short), CType(resulT.Rows(irow)("Tabla"), String)))
                dgvMnto.Item(5, dgvMnto.RowCount - 1).Value = Trim(resulT.Rows(irow)("idDeporte"))
            ElseIf iDepNew = 0 Then
                dgvMnto.Item(2, dgvMnto.RowCount - 1).Value = Trim(resulT.Rows(irow)("Desde"))
                dgvMnto.Item(3, dgvMnto.RowCount - 1).Value = Trim(resulT.Rows(irow)("Hasta"))
                dgvMnto.Item(4, dgvMnto.RowCount - 1).Value = Trim(Sacar_Ultimo_Grabado(CType(resulT.Rows(irow)("idDeporte"), Short), CType(resulT.Rows(irow)("Tabla"), String)))
                dgvMnto.Item(5, dgvMnto.RowCount - 1).Value = Trim(resulT.Rows(irow)("idDeporte"))
                Sacar_Rangos = True
            Else
                dgvMnto.Item(2, dgvMnto.RowCount - 1).Value = "0"
                dgvMnto.Item(3, dgvMnto.RowCount - 1).Value = "0"
                ' The last id is looked up for the target sport, not the template sport whose row
                ' is being copied.
                dgvMnto.Item(4, dgvMnto.RowCount - 1).Value = Trim(Sacar_Ultimo_Grabado(iDepNew, CType(resulT.Rows(irow)("Tabla"), String)))
                dgvMnto.Item(5, dgvMnto.RowCount - 1).Value = Trim(iDepNew)
            End If

        Next

        resulT = Nothing

        ' The Deporte column is hidden here because in this view the sport is implied by the
        ' combo; Sacar_Rangos_Tablas shows it again.
        dgvMnto.Columns(1).Visible = False

    End Function

    ''' <summary>
    ''' Returns the highest id in the named table, or -1 when the query fails or the table has no
    ''' matching rows (MAX gives NULL). The table name is capitalised to build the FROM clause. For
    ''' example, "EQUIPOS" with iDep 3 gives "SELECT MAX(idEquipo) FROM Equipos WHERE idDeporte =
    ''' 3".
    ''' </summary>
    Function Sacar_Ultimo_Grabado(ByVal iDep As Short, ByVal sTabla As String) As Integer

        Sacar_Ultimo_Grabado = -1

        Dim sql_Tmp As String = ""

        Select Case UCase(sTabla)
            Case "CLIENTES" : sql_Tmp = "SELECT MAX(idCliente)"
            Case "COMPETICIONES" : sql_Tmp = "SELECT MAX(idCompe)"
            Case "EQUIPOS" : sql_Tmp = "SELECT MAX(idEquipo)"
            Case "JUGADORES" : sql_Tmp = "SELECT MAX(idJugador)"
            Case "ENTRENADORES" : sql_Tmp = "SELECT MAX(idEntrenador)"
            Case "ESTADIOS" : sql_Tmp = "SELECT MAX(idEstadio)"
            Case "ARBITROS" : sql_Tmp = "SELECT MAX(idArbitro)"
        End Select

        sql_Tmp = sql_Tmp & " FROM " & UCase(Mid(sTabla, 1, 1)) & LCase(Mid(sTabla, 2))

        Select Case UCase(sTabla)
            ' These four tables are queried across all sports, so iDep has no effect on them.
            Case "ARBITROS", "CLIENTES", "ENTRENADORES", "ESTADIOS"
            Case Else
                sql_Tmp = sql_Tmp & " WHERE idDeporte = " & Trim(iDep)
                If UCase(sTabla) = "COMPETICIONES" Then
                    ' Competitions of type 10 are left out of the maximum.
                    sql_Tmp = sql_Tmp & " AND idTipoCompe NOT IN(10)"
                End If
        End Select

        Dim resulT As New DataTable

        Try
            Dim adpt As New OdbcDataAdapter(sql_Tmp, Modulos_Connection_String_odbc.odbcMysql)
            adpt.Fill(resulT)
            adpt.Dispose()
        Catch ex As Exception
            MsgBox(", sqltmp = " & sql_Tmp & ". Err: " & ex.ToString)
            Exit Function
        End Try

        If resulT.Rows.Count > 0 Then
            If Not IsDBNull(resulT.Rows(0).Item(0)) Then
                Sacar_Ultimo_Grabado = CInt(resulT.Rows(0).Item(0))
            End If
        End If

        resulT = Nothing

    End Function

    ''' <summary>
    ''' Adds eleven generic columns c0 to c10 and labels the first six, which are the only ones the
    ''' other methods read or write. Columns 2 to 4 hold Desde, Hasta and the last recorded id.
    ''' </summary>
    Sub Sacar_Rangos_Cabeceras(ByVal datagrid As System.Windows.Forms.DataGridView)

        datagrid.RowHeadersVisible = False
        datagrid.AllowUserToAddRows = False
        datagrid.AllowUserToDeleteRows = False
        datagrid.AllowUserToOrderColumns = False
        datagrid.ReadOnly = False

        For iCol As Short = 0 To 10
            datagrid.Columns.Add("c" & Trim(CStr(iCol)), "c" & Trim(CStr(iCol)))
            datagrid.Columns(iCol).Width = 200
        Next

        datagrid.Columns(0).HeaderText = "Tabla"
        datagrid.Columns(1).HeaderText = "Deporte"
        datagrid.Columns(2).HeaderText = "Desde"
        datagrid.Columns(3).HeaderText = "Hasta"
        datagrid.Columns(4).HeaderText = "Último Grabado"
        datagrid.Columns(5).HeaderText = "idDeporte"

        datagrid.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        datagrid.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        datagrid.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

    End Sub

    ''' <summary>
    ''' Saves each grid row one by one: it looks for an existing record by Tabla and idDeporte, then
    ''' runs an UPDATE or an INSERT. The first error shows a message and stops, so the rows before
    ''' it stay saved and the rows after it are not saved.
    ''' </summary>
    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click

        Dim sql_Tmp As String
        Dim valores() As String

        For iRow As Short = 0 To dgvMnto.RowCount - 1

            Dim sTabla As String = Trim(CStr(dgvMnto.Item(0, iRow).Value))
            ' The sport comes from column 5, not from the visible Deporte column, so template rows
            ' loaded for a new sport are saved under that new sport.
            Dim sDep As String = Trim(CStr(dgvMnto.Item(5, iRow).Value))
            Dim sDesde As String = Trim(CStr(dgvMnto.Item(2, iRow).Value))
            Dim sHasta As String = Trim(CStr(dgvMnto.Item(3, iRow).Value))

            sql_Tmp = "SELECT * FROM Rangos"

            sql_Tmp = sql_Tmp & " WHERE Tabla = ?"
            sql_Tmp = sql_Tmp & "   AND idDeporte = ?"

            Dim resulT As New DataTable

            Try
                Using comdSel As New OdbcCommand(sql_Tmp, Modulos_Connection_String_odbc.odbcMysql)
                    ' ODBC binds "?" placeholders by position, so the order of the values, not the
                    ' parameter names, must follow the order of the placeholders in the SQL.
                    comdSel.Parameters.AddWithValue("p0", sTabla)
                    comdSel.Parameters.AddWithValue("p1", sDep)
                    Dim adpt As New OdbcDataAdapter(comdSel)
                    adpt.Fill(resulT)
                    adpt.Dispose()
                End Using
            Catch ex As Exception
                MsgBox(", sqltmp = " & sql_Tmp & ". Err: " & ex.ToString)
                Exit Sub
            End Try

            If resulT.Rows.Count > 0 Then

                sql_Tmp = "UPDATE Rangos SET "

                sql_Tmp = sql_Tmp & "Desde=?"
                sql_Tmp = sql_Tmp & ",Hasta=?"

                sql_Tmp = sql_Tmp & " WHERE Tabla = ?"
                sql_Tmp = sql_Tmp & "   AND idDeporte = ?"

                ' The order here is the SET values first, then the WHERE keys, matching the
                ' placeholders above.
                valores = {sDesde, sHasta, sTabla, sDep}

            Else

                sql_Tmp = "INSERT INTO Rangos ("
                sql_Tmp = sql_Tmp & "Tabla"
                sql_Tmp = sql_Tmp & ",idDeporte"
                sql_Tmp = sql_Tmp & ",Desde"
                sql_Tmp = sql_Tmp & ",Hasta"
                sql_Tmp = sql_Tmp & ") VALUES ("
                sql_Tmp = sql_Tmp & "?"
                sql_Tmp = sql_Tmp & ",?"
                sql_Tmp = sql_Tmp & ",?"
                sql_Tmp = sql_Tmp & ",?"
                sql_Tmp = sql_Tmp & ")"

                ' The order matches the INSERT column list: Tabla, idDeporte, Desde, Hasta.
                valores = {sTabla, sDep, sDesde, sHasta}

            End If

            resulT = Nothing

            Try
                Using comd As New OdbcCommand(sql_Tmp, Modulos_Connection_String_odbc.odbcMysql)
                    For iPar As Integer = 0 To valores.Length - 1
                        comd.Parameters.AddWithValue("p" & CStr(iPar), valores(iPar))
                    Next
                    comd.ExecuteNonQuery()
                End Using
            Catch ex As Exception
                MsgBox("sql = " & Trim(sql_Tmp) & ", Err: " & ex.ToString)
                Exit Sub
            End Try

        Next

        MsgBox("RANGOS ACTUALIZADOS", MsgBoxStyle.Information, "")

    End Sub

    Private Sub cbTabla_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbTabla.SelectedIndexChanged

        If cbTabla.SelectedIndex >= 0 Then
            Sacar_Rangos_Tablas()
        End If

    End Sub

    ''' <summary>
    ''' Lists every sport's ranges for the chosen table, ordered by sport, and shows the Deporte
    ''' column so the rows can be told apart.
    ''' </summary>
    Sub Sacar_Rangos_Tablas()

        dgvMnto.Rows.Clear()

        Dim sql_Tmp As String = "SELECT * FROM Rangos"

        sql_Tmp = sql_Tmp & " WHERE Tabla = ?"
        sql_Tmp = sql_Tmp & " ORDER BY idDeporte"

        Dim resulT As New DataTable

        Try
            Dim comdSel As New OdbcCommand(sql_Tmp, Modulos_Connection_String_odbc.odbcMysql)
            comdSel.Parameters.AddWithValue("p0", CStr(cbTabla.SelectedItem.nombre))
            Dim adpt As New OdbcDataAdapter(comdSel)
            adpt.Fill(resulT)
            adpt.Dispose()
        Catch ex As Exception
            MsgBox(", sqltmp = " & sql_Tmp & ". Err: " & ex.ToString)
            Exit Sub
        End Try

        Dim irow As Integer

        dgvMnto.Columns(1).Visible = True

        For irow = 0 To resulT.Rows.Count - 1

            dgvMnto.Rows.Add()

            dgvMnto.Item(0, dgvMnto.RowCount - 1).Value = Trim(resulT.Rows(irow)("Tabla"))
            ' The sport's description is read from Array_Deportes, using idDeporte as the index.
            dgvMnto.Item(1, dgvMnto.RowCount - 1).Value = Trim(Array_Deportes(CInt(resulT.Rows(irow)("idDeporte"))).sDes)
            dgvMnto.Item(2, dgvMnto.RowCount - 1).Value = Trim(resulT.Rows(irow)("Desde"))
            dgvMnto.Item(3, dgvMnto.RowCount - 1).Value = Trim(resulT.Rows(irow)("Hasta"))
            dgvMnto.Item(4, dgvMnto.RowCount - 1).Value = Trim(Sacar_Ultimo_Grabado(CType(resulT.Rows(irow)("idDeporte"), Short), CType(resulT.Rows(irow)("Tabla"), String)))
            dgvMnto.Item(5, dgvMnto.RowCount - 1).Value = Trim(resulT.Rows(irow)("idDeporte"))

        Next

        resulT = Nothing

    End Sub

End Class
