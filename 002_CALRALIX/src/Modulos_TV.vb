' Fills WinForms grids and combo boxes with rows from the Televisiones table and with transmitter
' machines from the Maquinas table. Each query method builds a SELECT string, fills a DataTable
' through an OdbcDataAdapter on the shared odbcMysql connection, then copies the rows into the
' control. Before filling a grid, the grid methods call Sacar_Televisiones_DataGrid_Cabeceras,
' which rebuilds the columns so that column 0 holds the name, column 1 the id and column 2
' idClase. Sacar_Televisiones_DataGrid_Compuestas moves the ids listed in a comma-separated string
' into a selection grid and removes them from a second grid that has already been filled. When a
' query fails, the SQL and the exception are shown in a message box and loading stops.
Imports System.Data.Odbc

Module Modulos_TV


    Public Sub Sacar_Televisiones_DataGrid(ByVal dataGrid As DataGridView, ByVal idTipo As Integer, ByVal idSer As Integer, ByVal idCat As Integer)
        Dim i As Integer
        Dim sql As String
        Dim dt As DataTable


        sql = "SELECT * FROM Televisiones"
        ' idSer always filters on idClase, while a zero idCat or idTipo adds no filter. For
        ' example, idSer=1, idCat=0, idTipo=3 gives "SELECT * FROM Televisiones WHERE idClase = 1
        ' AND idTipo = 3 ORDER BY nbTV".
        sql = sql & " WHERE idClase = " & Trim(idSer)
        If idCat <> 0 Then sql = sql & "   AND idCategoria = " & Trim(idCat)
        If idTipo <> 0 Then sql = sql & " AND idTipo = " & Trim(idTipo)
        sql = sql & " ORDER BY nbTV"

        ' The columns are rebuilt before the rows are cleared, so the c0..c2 indexes used below
        ' always exist.
        Sacar_Televisiones_DataGrid_Cabeceras(dataGrid)

        dataGrid.Rows.Clear()
        dt = New DataTable
        Try
            Dim da As OdbcDataAdapter = New OdbcDataAdapter(sql, odbcMysql)
            da.Fill(dt)
            da.Dispose()
        Catch ex As Exception
            MsgBox(", sqltmp = " & sql & ". Err: " & ex.ToString)
            Exit Sub
        End Try
        For i = 0 To dt.Rows.Count - 1
            dataGrid.Rows.Add()
            ' Rows.Count - 1 addresses the row just added, because Cabeceras turned off
            ' AllowUserToAddRows and so there is no trailing new-row placeholder.
            dataGrid(0, dataGrid.Rows.Count - 1).Value = Trim(dt.Rows(i)("nbTV"))
            dataGrid(1, dataGrid.Rows.Count - 1).Value = Trim(dt.Rows(i)("idTV"))
            dataGrid(2, dataGrid.Rows.Count - 1).Value = Trim(dt.Rows(i)("idClase"))
        Next
        dt = Nothing
    End Sub


    Public Sub Sacar_Televisiones_Combo(ByVal cbCombo As ComboBox, ByVal idTipo As Integer, ByVal idSer As Integer, ByVal idCat As Integer)
        Dim i As Integer
        Dim sql As String
        Dim dt As DataTable


        sql = "SELECT * FROM Televisiones"
        sql = sql & " WHERE idClase = " & Trim(idSer)
        ' An empty Case 0 means no filter, the same rule the grid version applies with If.
        Select Case idCat
            Case 0
            Case Else
                sql = sql & "   AND idCategoria = " & Trim(idCat)
        End Select
        Select Case idTipo
            Case 0
            Case Else
                sql = sql & " AND idTipo = " & Trim(idTipo)
        End Select
        sql = sql & " ORDER BY nbTV"

        cbCombo.Items.Clear()
        dt = New DataTable
        Try
            Dim da As OdbcDataAdapter = New OdbcDataAdapter(sql, odbcMysql)
            da.Fill(dt)
            da.Dispose()
        Catch ex As Exception
            MsgBox(", sqltmp = " & sql & ". Err: " & ex.ToString)
            Exit Sub
        End Try
        For i = 0 To dt.Rows.Count - 1

            ' Each item is built from the trimmed name plus idTV and idClase converted with CInt.
            cbCombo.Items.Add(New addLista(Trim(dt.Rows(i)("nbTV")), CInt(dt.Rows(i)("idTV")), CInt(dt.Rows(i)("idClase"))))
        Next
        dt = Nothing
    End Sub

    Public Sub Sacar_Televisiones_DataGrid_Compuestas(ByVal dataGridSel As DataGridView, ByVal dataGrid As DataGridView, ByVal sTeles As String)
        Dim i As Integer
        Dim sql As String
        Dim dt As DataTable
        Dim j As Integer
        Dim aTeles As String()


        'Pasamos la lista de teles forzadas a array
        aTeles = Split(sTeles, ",")

        'Vaciamos el grid
        Sacar_Televisiones_DataGrid_Cabeceras(dataGridSel)

        dataGridSel.Rows.Clear()

        'Seleccionamos las televisiones de la compuesta que esten en el array
        For i = 0 To UBound(aTeles)
            ' Empty entries are skipped, so "5,,7," queries only 5 and 7.
            If aTeles(i) <> "" Then
                sql = "SELECT * FROM Televisiones"
                ' The class is fixed to 1 here, whatever class the source grid was loaded with.
                sql = sql & " WHERE idClase = " & Trim(1)
                sql = sql & "   AND idTV = ?"

                dt = New DataTable
                Try
                    Dim da As OdbcDataAdapter = New OdbcDataAdapter(sql, odbcMysql)
                    ' ODBC binds parameters by position to the ? marker, so the "@idTV" name plays
                    ' no part in the binding.
                    da.SelectCommand.Parameters.AddWithValue("@idTV", Trim(aTeles(i)))
                    da.Fill(dt)
                    da.Dispose()
                Catch ex As Exception
                    MsgBox(", sqltmp = " & sql & ". Err: " & ex.ToString)
                    ' Exit For ends the whole loop, so ids after a failing query are not
                    ' processed, and the rows already moved stay moved.
                    Exit For
                End Try
                ' Ids with no matching row are skipped silently and nothing is removed from the
                ' source grid for them.
                If dt.Rows.Count > 0 Then
                    dataGridSel.Rows.Add()
                    dataGridSel(0, dataGridSel.Rows.Count - 1).Value = Trim(dt.Rows(0)("nbTV"))
                    ' Column 1 takes the id text from the input string, not the value read back
                    ' from the database.
                    dataGridSel(1, dataGridSel.Rows.Count - 1).Value = Trim(aTeles(i))

                    'Sacamos la tele de la lista inicial
                    For j = 0 To dataGrid.Rows.Count - 1
                        ' Only the first matching row is removed, and Exit For leaves the loop
                        ' before RemoveAt can shift the remaining indexes.
                        If dataGrid(1, j).Value = dt.Rows(0)("idTV") Then
                            dataGrid.Rows.RemoveAt(j)
                            Exit For
                        End If
                    Next
                End If
                dt = Nothing
            End If
        Next
    End Sub


    Public Sub Sacar_Televisiones_DataGrid_Cabeceras(ByVal DataGrid As DataGridView)
        Dim i As Short
        Dim iMax As Short

        ' Columns are removed by the names c0..c(n-1), which only lines up with grids whose
        ' columns were created by this method.
        If DataGrid.ColumnCount > 0 Then
            For iMax = 0 To DataGrid.ColumnCount - 1
                DataGrid.Columns.Remove("c" & Trim(iMax))
            Next
        End If

        DataGrid.RowHeadersVisible = False

        DataGrid.AllowUserToAddRows = False
        DataGrid.AllowUserToDeleteRows = False
        DataGrid.AllowUserToOrderColumns = False
        DataGrid.ReadOnly = True

        ' Eleven columns, c0 to c10, are created, and only the first three get headers. Column 0
        ' is sized to the grid width minus 20.
        For i = 0 To 10
            DataGrid.Columns.Add("c" & Trim(i), "c" & Trim(i))
        Next i
        DataGrid.Columns(0).HeaderText = "Televisión"
        DataGrid.Columns(1).HeaderText = "ID"
        DataGrid.Columns(2).HeaderText = "idClase"
        DataGrid.Columns(0).Width = DataGrid.Width - 20

    End Sub


    Public Sub Sacar_Maquinas_Transmisor(ByVal controlCombo As ComboBox)
        Dim i As Integer
        Dim o As Object
        Dim dt As DataTable
        Dim sqlTmp As String

        sqlTmp = "SELECT nbMaquina, idMaquina, DiscoDat FROM Maquinas"
        ' Only rows with Servidor other than -1 and Transmisor equal to 1 are listed. Names are
        ' uppercased when they are added.
        sqlTmp = sqlTmp & " WHERE Servidor <> -1"
        sqlTmp = sqlTmp & "   AND Transmisor = 1"
        sqlTmp = sqlTmp & " ORDER BY nbMaquina"

        controlCombo.Items.Clear()
        ' The text is reset as well as the items, so no stale entry shows when the query returns
        ' nothing or fails.
        controlCombo.Text = ""
        dt = New DataTable
        Try
            Dim da As OdbcDataAdapter = New OdbcDataAdapter(sqlTmp, odbcMysql)
            da.Fill(dt)
            da.Dispose()
        Catch ex As Exception
            MsgBox(", sqltmp = " & sqlTmp & ". Err: " & ex.ToString)
            Exit Sub
        End Try
        For i = 0 To dt.Rows.Count - 1
            controlCombo.Items.Add(New addListaIntChar(UCase(dt.Rows(i)("nbMaquina")), CInt(dt.Rows(i)("idMaquina")), CStr(dt.Rows(i).Item("DiscoDat"))))
        Next
        dt = Nothing

        ' o is declared as Object, so indice2 is resolved at run time. The first item whose
        ' indice2 matches Unidad_OnLine, ignoring case, is selected.
        If Trim(Unidad_OnLine) <> "" Then
            For i = 0 To controlCombo.Items.Count - 1
                o = controlCombo.Items(i)
                If UCase(o.indice2) = UCase(Unidad_OnLine) Then
                    controlCombo.SelectedIndex = i
                    Exit For
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' This runs the same query and fill as Sacar_Maquinas_Transmisor but never preselects an item.
    ''' </summary>
    Public Sub Sacar_Maquinas_Transmisor_ComboBox(ByVal controlCombo As ComboBox)
        Dim i As Integer
        Dim dt As DataTable
        Dim sqlTmp As String

        sqlTmp = "SELECT nbMaquina, idMaquina, DiscoDat FROM Maquinas"
        sqlTmp = sqlTmp & " WHERE Servidor <> -1"
        sqlTmp = sqlTmp & "   AND Transmisor = 1"
        sqlTmp = sqlTmp & " ORDER BY nbMaquina"

        controlCombo.Items.Clear()
        controlCombo.Text = ""

        dt = New DataTable
        Try
            Dim da As OdbcDataAdapter = New OdbcDataAdapter(sqlTmp, odbcMysql)
            da.Fill(dt)
            da.Dispose()
        Catch ex As Exception
            MsgBox(", sqltmp = " & sqlTmp & ". Err: " & ex.ToString)
            Exit Sub
        End Try
        For i = 0 To dt.Rows.Count - 1
            controlCombo.Items.Add(New addListaIntChar(UCase(dt.Rows(i)("nbMaquina")), CInt(dt.Rows(i)("idMaquina")), CStr(dt.Rows(i).Item("DiscoDat"))))
        Next
        dt = Nothing

    End Sub


End Module
