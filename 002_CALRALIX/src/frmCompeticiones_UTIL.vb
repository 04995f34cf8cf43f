' Lets the user bulk-edit either the start/end dates or the Opta ids of the current sport's
' competitions in a grid, then writes the edits back with one parameterized UPDATE per row. On
' load the form fills dgvCompe and, by iProcedencia (10 for dates, 11 for Opta ids), fills the
' shared arrays T_COLUMNAS and T_UPDATES. These arrays decide which columns are visible and which
' are editable, and the update button and the validation both read them afterwards. Validation
' runs before any write and colors bad cells red. In date mode, clicking a date column stores the
' cell position in shared variables and shows a calendar, and choosing a date writes it back into
' that cell.
Imports System.Data.Odbc
Imports System.Data.OleDb
Imports System.Data.SqlClient

Public Class frmCompeticiones_UTIL
    Private Sub frmCompeticiones_UTIL_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Places the form at the same top-left position as the shared MDI form.
        Me.Top = varibles_Publices.frmCom_MDI.Top
        Me.Left = varibles_Publices.frmCom_MDI.Left
        Dim bEncontrado As Boolean
        Modulos_sql_Compe.Cargar_Competiciones_DataGrid(dgvCompe, varibles_Publices.CodigoDeporte, 0, "")
        ' The display date columns can't be sorted directly; clicking their headers sorts by the
        ' underlying FechaInicio/FechaFin columns instead (see dgvCompe_CellClick).
        dgvCompe.Columns("FechaInicioDMA").SortMode = DataGridViewColumnSortMode.NotSortable
        dgvCompe.Columns("FechaFinDMA").SortMode = DataGridViewColumnSortMode.NotSortable

        Select Case varibles_Publices.iProcedencia
            Case 10 : Me.Text = "CAMBIO MASIVO DE FECHAS DE INCIO Y FIN"
                ' Each T_COLUMNAS entry is a grid column name, and the T_UPDATES entry at the same
                ' index is the database column it sets. Indexes 0-2 identify the row; from index 3
                ' on the columns are editable and written. In this mode the grid edits the DMA
                ' text columns, but the update targets FechaInicio/FechaFin.
                varibles_Publices.T_COLUMNAS = New Object() {"idCompe", "nbCompe", "Temporada", "FechaInicioDMA", "FechaFinDMA"}
                varibles_Publices.T_UPDATES = New Object() {"idCompe", "nbCompe", "Temporada", "FechaInicio", "FechaFin"}
            Case 11 : Me.Text = "CAMBIO MASIVO DE idCompeOpta"
                varibles_Publices.T_COLUMNAS = New Object() {"idCompe", "nbCompe", "Temporada", "idSeasonOpta", "idCompeOpta"}
                varibles_Publices.T_UPDATES = New Object() {"idCompe", "nbCompe", "Temporada", "idSeasonOpta", "idCompeOpta"}
        End Select
        dgvCompe.ReadOnly = False
        ' Every column starts read-only and stays visible only if its name matches a T_COLUMNAS
        ' entry, ignoring case. For example, in mode 10 FechaInicio is hidden but is still read by
        ' validation and sorting.
        For i As Int16 = 0 To dgvCompe.ColumnCount - 1
            bEncontrado = False
            dgvCompe.Columns(i).ReadOnly = True
            For j As Int16 = 0 To UBound(varibles_Publices.T_COLUMNAS)
                If UCase(dgvCompe.Columns(i).Name) = UCase(varibles_Publices.T_COLUMNAS(j)) Then 'SE SALE DEL FOR
                    bEncontrado = True
                    If j > 2 Then dgvCompe.Columns(i).ReadOnly = False
                    Exit For
                End If
            Next j
            dgvCompe.Columns(i).Visible = bEncontrado
        Next
    End Sub
    Private Sub btnActualizar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnActualizar.Click
        ' If any row fails validation, nothing is written; the failing cells are already marked
        ' red.
        If Chequear_Datos_Entrada() = False Then Exit Sub
        Dim iCol As Int16, iRow As Int16, sql As String
        Dim myCommand As OdbcCommand
        Dim valores As List(Of String)
        For iRow = 0 To dgvCompe.RowCount - 1
            sql = ""
            valores = New List(Of String)
            ' Only editable columns are considered, and blank cells are left out, so blanking a
            ' cell never clears the stored value. For example, in mode 11 with idSeasonOpta blank,
            ' the row becomes "UPDATE Competiciones SET idCompeOpta = ? WHERE idCompe = ?".
            For iCol = 3 To UBound(varibles_Publices.T_COLUMNAS)
                If Trim(dgvCompe.Item(varibles_Publices.T_COLUMNAS(iCol), iRow).Value) <> "" Then
                    ' The first non-blank cell opens the SET clause, and each later one adds a
                    ' comma.
                    If InStr(sql, "SET ") = 0 Then
                        sql = sql & " SET "
                    Else
                        sql = sql & " ,"
                    End If
                    Select Case varibles_Publices.iProcedencia
                        Case 10
                            sql = sql + " " + varibles_Publices.T_UPDATES(iCol) + " = ?"
                            ' Converts the D-M-A text shown in the grid to the AMD form used for
                            ' storage.
                            valores.Add(Formatear_Fechas(dgvCompe.Item(varibles_Publices.T_COLUMNAS(iCol), iRow).Value, "D-M-A", "AMD"))
                        Case 11
                            sql = sql + " " + varibles_Publices.T_UPDATES(iCol) + " = ?"
                            valores.Add(Trim(dgvCompe.Item(varibles_Publices.T_COLUMNAS(iCol), iRow).Value))
                    End Select
                End If
            Next iCol
            ' A row whose editable cells are all blank produces no statement.
            If sql <> "" Then
                sql = "UPDATE Competiciones" & sql
                sql = sql & " WHERE idCompe = ?"
                Try
                    ' ODBC binds "?" placeholders by position, so the parameters must be added in
                    ' the order the placeholders appear: the SET values in column order, then
                    ' idCompe last.
                    myCommand = New OdbcCommand(sql, Modulos_Connection_String_odbc.odbcMysql)
                    For Each valor As String In valores
                        myCommand.Parameters.AddWithValue("?", valor)
                    Next
                    myCommand.Parameters.AddWithValue("?", Trim(dgvCompe.Item("idCompe", iRow).Value))
                    myCommand.ExecuteNonQuery()
                Catch ex As Exception
                    ' Shows the SQL and the error and stops. Rows already updated stay updated,
                    ' and later rows are not attempted.
                    MsgBox("sql = " & Trim(sql) & ", Err: " & ex.ToString)
                    Exit Sub
                End Try
            End If
        Next iRow
        MsgBox("FIN DE LA ACTUALIZACIÓN")
    End Sub
    ''' <summary>
    ''' Checks every row rather than stopping at the first error, so that every bad cell gets
    ''' marked. Colors are reset on each row's editable cells first. Returns False if any cell
    ''' failed.
    ''' </summary>
    Public Function Chequear_Datos_Entrada() As Boolean
        Dim bEntrada As Boolean, bEncontrado As Boolean
        bEntrada = True
        For iRow As Int16 = 0 To dgvCompe.RowCount - 1
            For iCol As Int16 = 3 To UBound(varibles_Publices.T_COLUMNAS)
                dgvCompe.Item(varibles_Publices.T_COLUMNAS(iCol), iRow).Style.BackColor = Color.White
                dgvCompe.Item(varibles_Publices.T_COLUMNAS(iCol), iRow).Style.ForeColor = Color.Black
            Next
            Select Case varibles_Publices.iProcedencia
                Case 10
                    ' A row is skipped when both the underlying FechaInicio and FechaFin values
                    ' and both editable date cells are blank. Otherwise every edited date cell
                    ' must be filled and valid.
                    If Trim(dgvCompe.Item("FechaInicio", iRow).Value) = "" And Trim(dgvCompe.Item("FechaFin", iRow).Value) = "" And
                        Trim(dgvCompe.Item("FechaInicioDMA", iRow).Value) = "" And Trim(dgvCompe.Item("FechaFinDMA", iRow).Value) = "" Then
                        Continue For
                    End If
                    ' Each editable date cell must be non-blank and accepted by Fecha_Correcta
                    ' with the "DMA" and "-" arguments. A row that has only one of its two dates
                    ' filled is therefore rejected.
                    For iCol As Int16 = 3 To UBound(varibles_Publices.T_COLUMNAS)
                        bEncontrado = True
                        If Trim(dgvCompe.Item(varibles_Publices.T_COLUMNAS(iCol), iRow).Value) = "" Then
                            bEntrada = False
                            bEncontrado = False
                        Else
                            If Modulos_Funciones_MIRARIX.Fecha_Correcta(False, "", dgvCompe.Item(varibles_Publices.T_COLUMNAS(iCol), iRow).Value,
                                    "DMA", 10, "-", False) = False Then
                                bEntrada = False
                                bEncontrado = False
                            End If
                        End If
                        If bEncontrado = False Then
                            dgvCompe.Item(varibles_Publices.T_COLUMNAS(iCol), iRow).Style.BackColor = Color.Red
                            dgvCompe.Item(varibles_Publices.T_COLUMNAS(iCol), iRow).Style.ForeColor = Color.White
                        End If
                    Next iCol
                Case 11
                    'idCompeOpta. 1º SI ES "-1", ES QUE LA COMPETICION NO EXISTE EN OPTA
                    'EN ESE CASO, NO SE REVISA IDSEASONOPTA
                    bEncontrado = True
                    ' "-1" is accepted as is; any other value, blank included, must be numeric.
                    If Trim(dgvCompe.Item("idCompeOpta", iRow).Value) <> "-1" Then
                        If IsNumeric(dgvCompe.Item("idCompeOpta", iRow).Value) = False Then
                            bEntrada = False
                            bEncontrado = False
                        End If
                    End If
                    If bEncontrado = False Then
                        dgvCompe.Item("idCompeOpta", iRow).Style.BackColor = Color.Red
                        dgvCompe.Item("idCompeOpta", iRow).Style.ForeColor = Color.White
                    End If
                    'idSeasonOpta. 
                    bEncontrado = True
                    ' A blank idSeasonOpta is allowed only when idCompeOpta is "-1"; otherwise the
                    ' value must be numeric.
                    If Trim(dgvCompe.Item("idSeasonOpta", iRow).Value) = "" Then
                        If Trim(dgvCompe.Item("idCompeOpta", iRow).Value) <> "-1" Then
                            bEncontrado = False
                            bEntrada = False
                        End If
                    Else
                        If IsNumeric(dgvCompe.Item("idSeasonOpta", iRow).Value) = False Then
                            bEncontrado = False
                            bEntrada = False
                        End If
                    End If
                    If bEncontrado = False Then
                        dgvCompe.Item("idSeasonOpta", iRow).Style.BackColor = Color.Red
                        dgvCompe.Item("idSeasonOpta", iRow).Style.ForeColor = Color.White
                    End If
            End Select
        Next
        Return bEntrada
    End Function

    Private Sub dgvCompe_CellClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvCompe.CellClick
        Dim stRow, stCol As Int16, nombreColumn As String
        'para fechas de pnlCompeticiones
        stRow = e.RowIndex
        stCol = e.ColumnIndex
        ' A column index below zero means the click was on the row header.
        If stCol < 0 Then Exit Sub 'cabecera de fila
        ' The row index is stored even for a column-header click (-1), so
        ' MonthCalendar1_DateSelected can tell that no data cell was chosen.
        varibles_Publices.iRowFechaCOM = stRow
        varibles_Publices.iColFechaCOM = stCol
        nombreColumn = dgvCompe.Columns(stCol).Name
        Select Case nombreColumn
            Case "FechaInicioDMA"
                ' A header click sorts ascending by the hidden raw date column, because the
                ' display column is not sortable.
                If stRow < 0 Then 'era <>0 ...cabecera 
                    dgvCompe.Sort(dgvCompe.Columns("FechaInicio"), ComponentModel.ListSortDirection.Ascending)
                End If
                Me.MonthCalendar1.Visible = True
            Case "FechaFinDMA"
                If stRow < 0 Then 'era <>0 ...cabecera 
                    dgvCompe.Sort(dgvCompe.Columns("FechaFin"), ComponentModel.ListSortDirection.Ascending)
                End If
                Me.MonthCalendar1.Visible = True
        End Select
    End Sub

    Private Sub dgvCompe_CellContentClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvCompe.CellContentClick

    End Sub

    Private Sub MonthCalendar1_DateChanged(sender As Object, e As System.Windows.Forms.DateRangeEventArgs) Handles MonthCalendar1.DateChanged

    End Sub

    Private Sub MonthCalendar1_DateSelected(sender As Object, e As System.Windows.Forms.DateRangeEventArgs) Handles MonthCalendar1.DateSelected
        ' A negative stored row means the last click was on a header, so there is no target cell.
        If varibles_Publices.iRowFechaCOM < 0 Then
            MsgBox("DEBE DE ELEGIR UNA FECHA", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ' Writes the chosen date in D-M-A form, the same form that validation and the update
        ' conversion expect, into the last clicked cell, then hides the calendar.
        dgvCompe.Item(varibles_Publices.iColFechaCOM, varibles_Publices.iRowFechaCOM).Value =
         Formatear_Fechas(Me.MonthCalendar1.SelectionStart, "D/M/A", "D-M-A")
        Me.MonthCalendar1.Visible = False
    End Sub
End Class
