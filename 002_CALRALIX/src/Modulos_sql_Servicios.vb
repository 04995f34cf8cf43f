''' <summary>
''' Builds the grids and combo boxes used to browse Servicios rows, and runs bulk operations on that
''' table over the odbcMysql ODBC connection. Header routines lay out DataGridView columns named c0,
''' c1 and so on. Loaders build SELECT text, fill a DataSet or DataTable through an OdbcDataAdapter,
''' and then either bind the result or copy its rows into the control. The combo loaders narrow each
''' other: a client narrows sports; client and sport narrow competitions; all three narrow products;
''' -1 skips a filter and is also the value of each list's first entry. Database errors go to a
''' message box and end the routine instead of propagating.
''' </summary>
Module Modulos_sql_Servicios
    '------------------------------------------------------------------------------------------------
    Public Sub Sacar_Cabeceras_Datagrid_Servicios(ByVal dataGrid As DataGridView, ByVal iTipoServicio As Int16)
        ' Rebuilds the grid with unbound columns and then sets headers, widths and visibility by
        ' service type. Types 21 and 22 label Tipo, Cliente and id after a checkbox column. Type
        ' 24 labels Siglas, Descripción, ID and Tipo after it.
        Dim i, j As Int16
        ' wcc(50) has slots 0 to 50, so 51 columns, c0 to c50, reach the grid.
        Dim wcc(50)      As DataGridViewColumn

        '-- columnas fijas
        If dataGrid.ColumnCount > 0 Then
            ' VB reads the For upper bound once when the loop starts, so removing columns inside
            ' the loop does not shorten it. Each pass removes c0, c1 and so on by name, which
            ' relies on the grid's columns having been created with those names.
            For i = 0 To dataGrid.ColumnCount - 1
                dataGrid.Columns.Remove("c" & Trim(i))
            Next
        End If

        ' The grid is for display only: no row headers, no adding, deleting or reordering by the
        ' user, and no editing.
        dataGrid.RowHeadersVisible = False
        dataGrid.AllowUserToAddRows = False
        dataGrid.AllowUserToDeleteRows = False
        dataGrid.AllowUserToOrderColumns = False
        dataGrid.ReadOnly = True


        ' Only types 21, 22 and 24 create column objects. For each of them, column 0 is a checkbox
        ' column and every other column is a text column, named c plus its index and 70 wide.
        For j = 0 To UBound(wcc)
            Select Case iTipoServicio
                Case 21, 22
                    If j = 0 Then
                        wcc(j) = New DataGridViewCheckBoxColumn
                    Else
                        wcc(j) = New DataGridViewTextBoxColumn
                    End If
                Case 24
                    If j = 0 Then
                        wcc(j) = New DataGridViewCheckBoxColumn
                    Else
                        wcc(j) = New DataGridViewTextBoxColumn
                    End If

            End Select



            wcc(j).Name = "c" & Trim(j)
            wcc(j).Width = 70
        Next
        ' AddRange adds all 51 columns at once. The header and width settings below override only
        ' the first few columns.
        dataGrid.Columns.AddRange(wcc)

        Select Case iTipoServicio
            Case 21, 22
                dataGrid.Columns(0).HeaderText = ""
                dataGrid.Columns(1).HeaderText = "Tipo"
                dataGrid.Columns(2).HeaderText = "Cliente"
                dataGrid.Columns(3).HeaderText = "id"

            Case 24
                dataGrid.Columns(0).HeaderText = ""
                dataGrid.Columns(1).HeaderText = "Siglas"
                dataGrid.Columns(2).HeaderText = "Descripción"
                dataGrid.Columns(3).HeaderText = "ID"
                dataGrid.Columns(4).HeaderText = "Tipo"

        End Select


        ' Column 0 is narrowed to 40 for each type. Column 2, the client or description, is
        ' widened to 200 or 250, and column 1 is centred.
        Select Case iTipoServicio
            Case 21, 22
                dataGrid.Columns(0).Width = 40
                dataGrid.Columns(2).Width = 200
                dataGrid.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

            Case 24
                dataGrid.Columns(0).Width = 40
                dataGrid.Columns(1).Width = 40
                dataGrid.Columns(2).Width = 250

                dataGrid.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        End Select

        ' Visibility by type: 21 hides columns 0 and 1; 22 and 24 hide column 0; 23 leaves every
        ' column visible.
        Select Case iTipoServicio
            Case 21

                dataGrid.Columns(0).Visible = False
                dataGrid.Columns(1).Visible = False

            Case 22
                dataGrid.Columns(0).Visible = False

            Case 23

            Case 24
                dataGrid.Columns(0).Visible = False

        End Select


    End Sub
    '-----------------------------------------------------------------------------------------------------------------------------
    Sub Sacar_Servicios_Cabeceras(ByVal dataGrid As DataGridView)
        ' Unbound services layout. It removes the c-named columns, adds new ones all 200 wide,
        ' labels the first eight, and narrows the id, product, team and XML-table columns to 80.
        Dim MAX_CABECERAS As Integer
        Dim i, j As Int16

        MAX_CABECERAS = 50

        If dataGrid.ColumnCount > 0 Then
            For i = 0 To dataGrid.ColumnCount - 1
                dataGrid.Columns.Remove("c" & Trim(i))
            Next
        End If

        dataGrid.RowHeadersVisible = False
        dataGrid.AllowUserToAddRows = False
        dataGrid.AllowUserToDeleteRows = False
        dataGrid.AllowUserToOrderColumns = False

        ' The loop runs to MAX_CABECERAS + 1, so with 50 it adds 52 columns, c0 through c51.
        For j = 0 To MAX_CABECERAS + 1
            ' Each header starts out equal to the column name. Only columns 0 to 7 get readable
            ' headers below.
            dataGrid.Columns.Add("c" & Trim(j), "c" & Trim(j))
            dataGrid.Columns(j).Width = 200
        Next
        dataGrid.Columns(0).HeaderText = "idCliente"
        dataGrid.Columns(1).HeaderText = "Cliente"
        dataGrid.Columns(2).HeaderText = "Deporte"
        dataGrid.Columns(3).HeaderText = "idCompe"
        dataGrid.Columns(4).HeaderText = "Competición"
        dataGrid.Columns(5).HeaderText = "Producto"
        dataGrid.Columns(6).HeaderText = "Equipo"
        dataGrid.Columns(7).HeaderText = "Tabla Xml"

        dataGrid.Columns(0).Width = 80
        dataGrid.Columns(3).Width = 80
        dataGrid.Columns(5).Width = 80
        dataGrid.Columns(6).Width = 80
        dataGrid.Columns(7).Width = 80

    End Sub

    ''' <summary>
    ''' Binds dgv to one row per competition that has services. A missing competition row shows NO
    ''' EXISTE and a missing sport concept shows an empty Deporte. sWhere lands after WHERE
    ''' idServicio &gt; 0 and before ORDER BY, so it must be empty or start with AND.
    ''' </summary>
    Sub Cargar_Servicios_DataGrid_Altas_Masivas(ByVal dgv As DataGridView, ByVal sWhere As String)
        Dim wtable_Servicios As DataSet
        Dim sqlPlan As String


        wtable_Servicios = New DataSet

        ' DISTINCT collapses all the services of a competition into a single row of idCompe, name
        ' and sport.
        sqlPlan = " SELECT DISTINCT SER.idCompe, IFNULL(nbCompe,'NO EXISTE') as nbCompe,  IFNULL(DEP.nbConcepto,'')  as Deporte"
        sqlPlan = sqlPlan & " FROM Servicios SER"
        sqlPlan = sqlPlan & " LEFT OUTER JOIN Competiciones COM     ON SER.idCompe  = COM.idCompe"
        sqlPlan = sqlPlan & " LEFT OUTER JOIN Conceptos     DEP     ON DEP.idConcepto = COM.idDeporte"
        ' The concept type 4 condition sits inside the ON clause. A competition with no matching
        ' concept therefore still appears, with an empty Deporte, instead of being filtered out.
        sqlPlan = sqlPlan & "                                      AND DEP.idTipo     = " & 4
        sqlPlan = sqlPlan & "  WHERE idServicio > 0"
        sqlPlan = sqlPlan & " " & sWhere
        sqlPlan = sqlPlan & " ORDER BY  COM.idDeporte, nbCompe"

        ' odbcAdapter is replaced on every load and runs the query on the odbcMysql connection.
        odbcAdapter = New Odbc.OdbcDataAdapter(sqlPlan, odbcMysql)

        Try
            odbcAdapter.Fill(wtable_Servicios)
            ' The grid is bound to the table's DefaultView. The by-name column lookups below rely
            ' on the grid creating columns named after the SQL aliases idCompe, nbCompe and
            ' Deporte.
            dgv.DataSource = wtable_Servicios.Tables(0).DefaultView

        Catch ex As Exception
            MessageBox.Show((ex.Message))
            ' On error the grid keeps its previous source, and none of the formatting below runs.
            Return

        End Try


        dgv.RowHeadersVisible = False
        dgv.AllowUserToAddRows = False
        dgv.AllowUserToDeleteRows = False
        dgv.AllowUserToOrderColumns = False
        dgv.ReadOnly = True


        ' Columns from index 2 onward are centred first. In this three-column result that is only
        ' Deporte, which the lines below set back to left alignment while idCompe is centred.
        For i As Int16 = 2 To dgv.ColumnCount - 1
            dgv.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Next
        dgv.Columns("nbCompe").Width = 150
        dgv.Columns("Deporte").Width = 150

        dgv.Columns("Deporte").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        dgv.Columns("nbCompe").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        dgv.Columns("idCompe").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        ' Removes the default first-cell selection so that no row appears chosen after loading.
        dgv.ClearSelection()

    End Sub
    ' ------------------------------------------------------------------------------------------------------------------
    Sub Cargar_Servicios_DataGrid(ByVal dgv As DataGridView, ByVal sWhere As String)
        ' Binds dgv to the full query from Formar_Query_Servicios. sWhere is placed after its
        ' WHERE idServicio > 0 and before the ORDER BY, so it must be empty or begin with AND; it
        ' may use the aliases SER, CLI, PRO, COM, ENV, DEP and EQU.
        Dim wtable_Servicios As DataSet
        Dim sqlPlan As String


        wtable_Servicios = New DataSet
        sqlPlan = Formar_Query_Servicios()
        sqlPlan = sqlPlan & " " & sWhere
        ' Rows are ordered by client name, then sport id, competition name and product code.
        sqlPlan = sqlPlan & " ORDER BY nbCliente, COM.idDeporte, nbCompe, SER.SiglasProducto"

        odbcAdapter = New Odbc.OdbcDataAdapter(sqlPlan, odbcMysql)

        Try
            odbcAdapter.Fill(wtable_Servicios)
            dgv.DataSource = wtable_Servicios.Tables(0).DefaultView

        Catch ex As Exception
            MessageBox.Show((ex.Message))
            Return

        End Try


        dgv.RowHeadersVisible = False
        dgv.AllowUserToAddRows = False
        dgv.AllowUserToDeleteRows = False
        dgv.AllowUserToOrderColumns = False
        dgv.ReadOnly = True


        ' Every column from index 2 is centred. nbCliente and nbCompe are columns 0 and 1, while
        ' nbProducto, at index 4, is set back to left alignment below.
        For i As Int16 = 2 To dgv.ColumnCount - 1
            dgv.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Next
        dgv.Columns("nbCliente").Width = 150
        dgv.Columns("nbCompe").Width = 150
        dgv.Columns("nbProducto").Width = 150

        dgv.Columns("nbCliente").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        dgv.Columns("nbCompe").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        dgv.Columns("nbProducto").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

        dgv.ClearSelection()


    End Sub
    '------------------------------------------------------------------------------------------------------------------------------------
    Public Function Formar_Query_Servicios() As String
        ' Returns SELECT text that ends in WHERE idServicio > 0 and has no ORDER BY, so callers
        ' append AND conditions and their own ordering. Outer joins keep every service row even
        ' when its client, product, competition, concepts or team are missing. Display columns
        ' come first and the raw ids after them.
        Dim sqlPlan As String


        sqlPlan = "SELECT IFNULL(CLI.nbCliente,'') as nbCliente"
        sqlPlan = sqlPlan & ", IFNULL(COM.nbCompe,'')  as nbCompe"
        sqlPlan = sqlPlan & ", IFNULL(DEP.abrConcepto,'')  as Deporte"
        sqlPlan = sqlPlan & ", SER.siglasProducto      "
        sqlPlan = sqlPlan & ", IFNULL(PRO.nbProducto,'') as nbProducto"
        sqlPlan = sqlPlan & ", IFNULL(ENV.nbConcepto,'') as nbTipoEnvio"
        ' An idTabla of 0 shows as '-', and any other value shows the id itself. The raw idTabla
        ' is also selected further down.
        sqlPlan = sqlPlan & ", CASE idTabla "
        sqlPlan = sqlPlan & "    WHEN 0 THEN '-'"
        sqlPlan = sqlPlan & "    ELSE   idTabla"
        sqlPlan = sqlPlan & "  END as TablaXml"
        ' A team id of 0 shows '-'. Otherwise the team name is shown in upper case, and it comes
        ' out NULL when no team row matches, because this CASE has no IFNULL.
        sqlPlan = sqlPlan & ", CASE SER.idEquipo "
        sqlPlan = sqlPlan & "    WHEN 0 THEN '-'"
        sqlPlan = sqlPlan & "    ELSE   UPPER(EQU.nbEquipo)"
        sqlPlan = sqlPlan & "  END as Equipo"
        sqlPlan = sqlPlan & ", idServicio"
        sqlPlan = sqlPlan & ", SER.idCliente "
        sqlPlan = sqlPlan & ", SER.idCompe   "
        sqlPlan = sqlPlan & ", SER.idProducto as idProducto"
        sqlPlan = sqlPlan & ", SER.idEquipo"
        sqlPlan = sqlPlan & ", IFNULL(COM.idDeporte,0) as idDeporte"
        sqlPlan = sqlPlan & ", IFNULL(COM.Temporada,0) as Temporada"
        ' chkUnico values 0 and 1 become NO and SI. Any other value, NULL included, gives NULL,
        ' since the CASE has no ELSE.
        sqlPlan = sqlPlan & ", CASE chkUnico "
        sqlPlan = sqlPlan & "    WHEN 0 THEN 'NO'"
        sqlPlan = sqlPlan & "    WHEN 1 THEN 'SI'"
        sqlPlan = sqlPlan & "  END as chkidUnico"

        sqlPlan = sqlPlan & ", PRO.idTipoProducto"
        sqlPlan = sqlPlan & ", SER.Prioridad"
        sqlPlan = sqlPlan & ", SER.idTransmisor"
        sqlPlan = sqlPlan & ", SER.Prohibido"
        sqlPlan = sqlPlan & ", IFNULL(COM.idCompeUnico,0) as idCompeUnico"
        sqlPlan = sqlPlan & ", CLI.idTipoEnvio"
        sqlPlan = sqlPlan & ", idTabla"
        sqlPlan = sqlPlan & ", chkUnico"
        sqlPlan = sqlPlan & ", SER.idCuarentena"

        sqlPlan = sqlPlan & " FROM Servicios SER"

        sqlPlan = sqlPlan & " LEFT OUTER JOIN Clientes CLI          ON SER.idCliente  = CLI.idCliente"
        sqlPlan = sqlPlan & " LEFT OUTER JOIN Productos PRO         ON SER.idProducto  = PRO.idProducto"
        sqlPlan = sqlPlan & " LEFT OUTER JOIN Competiciones COM     ON SER.idCompe  = COM.idCompe"

        ' The shipping-type concept is reached through the client's idTipoEnvio. The ON clause
        ' limits it to concept type 28, so a client with no such concept still keeps its service
        ' rows.
        sqlPlan = sqlPlan & " LEFT OUTER JOIN Conceptos     ENV     ON ENV.idConcepto = CLI.idTipoEnvio"
        sqlPlan = sqlPlan & "                                      AND ENV.idTipo     = " & 28

        sqlPlan = sqlPlan & " LEFT OUTER JOIN Conceptos     DEP     ON DEP.idConcepto = COM.idDeporte"
        sqlPlan = sqlPlan & "                                      AND DEP.idTipo     = " & 4
        ' The idEquipo > 0 condition stops team id 0 from joining, which matches the '-' shown for
        ' it above.
        sqlPlan = sqlPlan & " LEFT OUTER JOIN Equipos EQU           ON SER.idEquipo  = EQU.idEquipo"
        sqlPlan = sqlPlan & "                                      AND SER.idEquipo > 0"
        sqlPlan = sqlPlan & "  WHERE idServicio > 0"

        ' Assigning to the function name sets the return value.
        Formar_Query_Servicios = sqlPlan

    End Function
    ' ------------------------------------------------------------------------------------------------------------------
    Sub Cargar_Servicios_Deportes_Combo(ByVal cbDep As ComboBox, ByVal iCli As Integer)

        Dim sqlTmp As String
        Dim wI As Int32
        Dim Wtable As DataTable

        'Montamos SQL, Query
        '===================
        sqlTmp = "SELECT DISTINCT COM.idDeporte "
        sqlTmp = sqlTmp & " FROM Servicios SER"
        ' Because the join is LEFT, a service without a matching competition yields a NULL
        ' idDeporte, and the loop below skips those rows.
        sqlTmp = sqlTmp & " LEFT OUTER JOIN Competiciones COM     ON SER.idCompe  = COM.idCompe"
        sqlTmp = sqlTmp & " WHERE idServicio > 0 "

        If iCli <> -1 Then
            sqlTmp = sqlTmp & " AND idCliente = " & Trim(iCli)
        End If

        'Cargamos los datos. de tabla a Combo
        '====================================
        cbDep.Items.Clear()
        cbDep.Items.Add(New addLista(" [TODOS]", -1, 0))

        Wtable = New DataTable
        Try
            Dim wad As Odbc.OdbcDataAdapter
            wad = New Odbc.OdbcDataAdapter(sqlTmp, odbcMysql)
            wad.Fill(Wtable)
            wad.Dispose()
        Catch ex As Exception
            MsgBox(", sqltmp = " & sqlTmp & ". Err: " & ex.ToString)
            Return
        End Try

        For wI = 0 To Wtable.Rows.Count - 1
            If Not (IsDBNull(Wtable.Rows(wI)("idDeporte"))) Then
                ' The label is taken from Array_Deportes indexed by the sport id, so that array
                ' needs an element for every id returned. The stored value is the sport id itself.
                cbDep.Items.Add(New addLista(Trim(Array_Deportes(Wtable.Rows(wI)("idDeporte")).sDes), Wtable.Rows(wI)("idDeporte"), 0))

            End If
        Next
        Wtable = Nothing

        'Nos ponemos al inicio del combo
        cbDep.SelectedIndex = 0
    End Sub
    ''' <summary>
    ''' Fills cbCom with [TODAS] (value -1) and then the competitions that have services, narrowed
    ''' by sport iDep and client iCli when they are not -1. The join in the WHERE clause drops
    ''' services whose competition row is missing.
    ''' </summary>
    Sub Cargar_Servicios_Competiciones_Combo(ByVal cbCom As ComboBox, ByVal iCli As Integer, ByVal iDep As Integer)

        Dim sqlTmp As String
        Dim wI As Int32
        Dim Wtable As DataTable

        'Montamos SQL, Query
        '===================
        sqlTmp = "SELECT DISTINCT SER.idCompe as idCompe"
        sqlTmp = sqlTmp & ", nbCompe"
        sqlTmp = sqlTmp & ", idDeporte "
        sqlTmp = sqlTmp & " FROM Competiciones COM, Servicios SER"
        sqlTmp = sqlTmp & " WHERE idServicio > 0 "
        sqlTmp = sqlTmp & "   AND COM.idCompe = SER.idCompe"

        If iDep <> -1 Then
            sqlTmp = sqlTmp & " AND COM.idDeporte = " & Trim(iDep)
        End If

        If iCli <> -1 Then
            sqlTmp = sqlTmp & " AND idCliente = " & Trim(iCli)
        End If

        ' With a sport filter, every row has the same sport, so rows sort by name (column 2).
        ' Without one, they sort by sport id (column 3) and then name, which keeps each sport's
        ' rows together for the separator logic below.
        If (iDep <> -1) Then
            sqlTmp = sqlTmp & " ORDER BY 2 "

        Else
            sqlTmp = sqlTmp & " ORDER BY  3, 2 "
        End If

        'Cargamos los datos. de tabla a Combo
        '====================================
        cbCom.Items.Clear()
        cbCom.Items.Add(New addLista(" [TODAS]", -1, 0))

        ' cDep holds the sport of the previous row. Starting it at iDep means a filtered list gets
        ' no separator, while starting at 0 for -1 puts a separator before the first sport of an
        ' unfiltered list.
        Dim cDep As Int16
        Select Case iDep
            Case -1
                cDep = 0
            Case Else
                cDep = iDep

        End Select

        Wtable = New DataTable
        Try
            Dim wad As Odbc.OdbcDataAdapter
            wad = New Odbc.OdbcDataAdapter(sqlTmp, odbcMysql)
            wad.Fill(Wtable)
            wad.Dispose()
        Catch ex As Exception
            MsgBox(", sqltmp = " & sqlTmp & ". Err: " & ex.ToString)
            Return
        End Try

        For wI = 0 To Wtable.Rows.Count - 1
            If (cDep <> Wtable.Rows(wI)("idDeporte")) Then
                ' A separator item takes the value -10 plus the sport id, so sport 3 gives -7.
                cbCom.Items.Add(New addLista("-------- " & Array_Deportes(Wtable.Rows(wI)("idDeporte")).sDes & " ----------", -10 + Wtable.Rows(wI)("idDeporte"), 0))

            End If

            ' A competition with a blank name gets no item but still updates cDep.
            If Trim(Wtable.Rows(wI)("nbCompe")) <> "" Then
                cbCom.Items.Add(New addLista(Trim(Wtable.Rows(wI)("nbCompe")), Wtable.Rows(wI)("idCompe"), 0))

            End If
            ' Updating cDep after each row means a separator appears only where the sport differs
            ' from the previous row's.
            cDep = Wtable.Rows(wI)("idDeporte")
        Next
        Wtable = Nothing

        'Nos ponemos al inicio del combo
        cbCom.SelectedIndex = 0
    End Sub

    Sub Cargar_Servicios_Productos_Combo(ByVal cb As ComboBox, ByVal iCli As Integer, ByVal iDep As Integer, ByVal iCom As Integer)

        Dim sqlTmp As String
        Dim wI As Int32
        Dim Wtable As DataTable

        'Montamos SQL, Query
        '===================
        sqlTmp = "SELECT DISTINCT SER.idProducto as idProducto"
        sqlTmp = sqlTmp & ", SER.siglasProducto as SiglasProducto"
        sqlTmp = sqlTmp & ", IFNULL(PRO.nbProducto,'') as nbProducto"

        sqlTmp = sqlTmp & " FROM Servicios SER"

        sqlTmp = sqlTmp & " LEFT OUTER JOIN Productos PRO         ON PRO.idProducto  = SER.idProducto"
        sqlTmp = sqlTmp & " LEFT OUTER JOIN Competiciones COM     ON COM.idCompe     = SER.idCompe"

        sqlTmp = sqlTmp & " WHERE idServicio > 0 "

        If iCli <> -1 Then
            sqlTmp = sqlTmp & " AND idCliente = " & Trim(iCli)
        End If

        ' Conditions on COM columns exclude rows where the LEFT join found no competition. Once
        ' iDep or iCom is given, services without a competition row drop out.
        If iDep <> -1 Then
            sqlTmp = sqlTmp & " AND COM.idDeporte = " & Trim(iDep)
        End If

        If iCom <> -1 Then
            sqlTmp = sqlTmp & " AND COM.idCompe = " & Trim(iCom)
        End If

        'Cargamos los datos. de tabla a Combo
        '====================================
        cb.Items.Clear()
        cb.Items.Add(New addLista(" [TODOS]", -1, 0))

        Wtable = New DataTable
        Try
            Dim wad As Odbc.OdbcDataAdapter
            wad = New Odbc.OdbcDataAdapter(sqlTmp, odbcMysql)
            wad.Fill(Wtable)
            wad.Dispose()
        Catch ex As Exception
            MsgBox(", sqltmp = " & sqlTmp & ". Err: " & ex.ToString)
            Return
        End Try

        For wI = 0 To Wtable.Rows.Count - 1
            ' The label is the code and name joined by a dash, so code ABC with an empty name
            ' gives ABC-. The value is the product id as trimmed text, not as a number.
            cb.Items.Add(New addLista(Trim(Wtable.Rows(wI)("SiglasProducto")) & "-" & Trim(Wtable.Rows(wI)("nbProducto")), Trim(Wtable.Rows(wI)("idProducto")), 0))
        Next
        Wtable = Nothing

        'Nos ponemos al inicio del combo
        cb.SelectedIndex = 0
    End Sub
    ''' <summary>
    ''' Rebuilds the grid's columns from wRow's table, one per DataTable column, each named and
    ''' headed by the column name and 200 wide. Only the schema is used; no row values are copied.
    ''' </summary>
    Sub Sacar_Servicios_Utilidades_Cabeceras(ByVal dataGrid As DataGridView, ByVal wRow As DataRow)
        Dim i, j As Int16


        If dataGrid.ColumnCount > 0 Then
            For i = 0 To dataGrid.ColumnCount - 1
                dataGrid.Columns.Remove("c" & Trim(i))
            Next
        End If

        dataGrid.RowHeadersVisible = False
        dataGrid.AllowUserToAddRows = False
        dataGrid.AllowUserToDeleteRows = False
        dataGrid.AllowUserToOrderColumns = False
        dataGrid.ReadOnly = True

        For j = 0 To wRow.Table.Columns.Count - 1
            dataGrid.Columns.Add(wRow.Table.Columns(j).ColumnName, wRow.Table.Columns(j).ColumnName)
            dataGrid.Columns(j).Width = 200
            dataGrid.Columns(j).HeaderText = wRow.Table.Columns(j).ColumnName
        Next


    End Sub


    '-- para borrar los servicios de futbol-opta de un cliente
    '====================================================================================================
    Sub BorrarServiciosFutbolOpta(ByVal idCliente As Integer)
        ' Works in two steps. First it collects every competition that has any POP service, for
        ' any client. Then, for each of those, it deletes the given client's services whose
        ' product code is in the fixed list. The client's services in competitions without a POP
        ' service are left alone.
        Dim wtable As DataTable
        Dim sqlTmp As String
        Dim wi As Integer

        'Cargamos TODAS las competiciones donde tenemos un PR de futbol-Opta
        '===============================================================
        sqlTmp = "SELECT DISTINCT idCompe" &
                " FROM Servicios" &
                " WHERE SiglasProducto = 'POP'"

        wtable = New DataTable
        Try
            Dim wad As Odbc.OdbcDataAdapter
            wad = New Odbc.OdbcDataAdapter(sqlTmp, odbcMysql)
            wad.Fill(wtable)
            wad.Dispose()
        Catch ex As Exception
            MsgBox(", sqltmp = " & sqlTmp & ". Err: " & ex.ToString)
            Return
        End Try

        '-- las borramos
        '================
        For wi = 0 To wtable.Rows.Count - 1
            ' One DELETE runs per competition with no enclosing transaction. A failure ends the
            ' loop, so deletions already done remain and later competitions are not processed.
            sqlTmp = "DELETE FROM Servicios" &
                     " WHERE idCliente = " & Trim(idCliente) &
                     "  AND idCompe = " & Trim(wtable.Rows(wi)("idCompe"))
            ' The product code list is fixed here. Services with any other code survive even in
            ' the affected competitions.
            sqlTmp = sqlTmp & " AND SiglasProducto IN('POP','PRF', 'PO2', 'PO3', 'CNF', 'CNC', 'CSF', 'CGF', 'CMP', 'DCF', 'OCF', 'PM1', 'PF1', 'ALI', 'CRF', 'CR1','DCG', 'PF5')"

            Try
                Dim wcd As Odbc.OdbcCommand
                wcd = New Odbc.OdbcCommand(sqlTmp, odbcMysql)
                wcd.ExecuteNonQuery()

            Catch ex As Exception
                MsgBox("sql = " & Trim(sqlTmp) & ", Err: " & ex.ToString)
                Return

            End Try

        Next
        wtable = Nothing
    End Sub
    ''' <summary>
    ''' Copies every service of idCompeOri into idCompeDes. Each copy gets a new id, counting up
    ''' from MAX(idServicio), and idCompe is replaced by idCompeDes; every other column is copied as
    ''' is. Existing services of the destination are not removed first.
    ''' </summary>
    Sub Servicios_Copiar_EntreCompeticiones(ByVal idCompeOri As Integer, ByVal idCompeDes As Integer)
        Dim wtable_PL As DataTable
        Dim sqlTmp As String
        Dim wi As Integer
        Dim i As Integer
        Dim j As Int16


        'Buscar Ultimo id Producto Line
        '==============================
        sqlTmp = "SELECT MAX(idServicio) FROM Servicios"
        wtable_PL = New DataTable
        Try
            Dim wad As Odbc.OdbcDataAdapter
            wad = New Odbc.OdbcDataAdapter(sqlTmp, odbcMysql)
            wad.Fill(wtable_PL)
            wad.Dispose()
        Catch ex As Exception
            MsgBox(", sqltmp = " & sqlTmp & ". Err: " & ex.ToString)
            Return
        End Try

        ' On an empty table MAX returns NULL, so numbering starts at 0 and the first copy gets id
        ' 1. A max of 120 gives copies 121, 122 and so on.
        If (wtable_PL.Rows.Count > 0) Then
            If Not (IsDBNull(wtable_PL.Rows(0).Item(0))) Then
                i = wtable_PL.Rows(0).Item(0)
            Else
                i = 0
            End If
        End If
        wtable_PL = Nothing


        'Cargamos todos los ProductLines
        '===============================
        sqlTmp = "SELECT * FROM Servicios WHERE idCompe = " & Trim(idCompeOri)

        ' SELECT * returns the origin rows with the table's full column set, which drives both the
        ' column list and the values of each INSERT.
        wtable_PL = New DataTable
        Try
            Dim wad As Odbc.OdbcDataAdapter
            wad = New Odbc.OdbcDataAdapter(sqlTmp, odbcMysql)
            wad.Fill(wtable_PL)
            wad.Dispose()
        Catch ex As Exception
            MsgBox(", sqltmp = " & sqlTmp & ". Err: " & ex.ToString)
            Return
        End Try


        '-- insertamos de ProductLines
        '==============================
        For wi = 0 To wtable_PL.Rows.Count - 1
            ' A new command is made for each row, so the previous row's parameters do not carry
            ' over.
            Dim wcd As New Odbc.OdbcCommand()

            sqlTmp = "INSERT INTO Servicios ("
            sqlTmp = sqlTmp & "idServicio"

            'campos
            For j = 0 To wtable_PL.Columns.Count - 1
                If (wtable_PL.Columns(j).ColumnName <> "idServicio") Then
                    sqlTmp = sqlTmp & "," & wtable_PL.Columns(j).ColumnName
                End If
            Next


            sqlTmp = sqlTmp & ") VALUES ("

            ' The counter is advanced before use, so ids continue one by one from the max found
            ' above.
            i = i + 1
            sqlTmp = sqlTmp & Trim(i)

            'Valores
            For j = 0 To wtable_PL.Columns.Count - 1
                If wtable_PL.Columns(j).ColumnName = "idServicio" Then Continue For


                If (wtable_PL.Columns(j).ColumnName <> "idCompe") Then
                    ' String values are trimmed before binding. Values of other types, DBNull
                    ' included, are bound exactly as read.
                    If (wtable_PL.Columns(j).DataType Is Type.GetType("System.String")) Then
                        sqlTmp = sqlTmp & ",?"
                        wcd.Parameters.AddWithValue(wtable_PL.Columns(j).ColumnName, Trim(wtable_PL.Rows(wi)(j)))
                    Else
                        sqlTmp = sqlTmp & ",?"
                        wcd.Parameters.AddWithValue(wtable_PL.Columns(j).ColumnName, wtable_PL.Rows(wi)(j))
                    End If

                Else
                    ' The destination competition id is written straight into the text, in
                    ' idCompe's place in the column list.
                    sqlTmp = sqlTmp & "," & Trim(idCompeDes)

                End If
            Next
            sqlTmp = sqlTmp & ")"

            Try
                ' The command text is set only after every parameter has been added. ODBC matches
                ' parameters to the ? marks by position, not by the names passed to AddWithValue.
                wcd.CommandText = sqlTmp
                wcd.Connection = odbcMysql
                wcd.ExecuteNonQuery()

            Catch ex As Exception
                MsgBox("sql = " & Trim(sqlTmp) & ", Err: " & ex.ToString)
                ' A failed insert ends the copy. Rows already inserted stay, and later rows are
                ' skipped.
                Return

            End Try
        Next
        wtable_PL = Nothing

    End Sub

    Sub Servicios_Borrar_Servicios_Competicion(ByVal idCompe As Integer)

        Dim sqlTmp As String

        ' A single statement removes every service of the competition. On error the routine only
        ' shows the message.
        sqlTmp = "DELETE FROM Servicios WHERE idCompe = " & Trim(idCompe)

        Try
            Dim wcd As Odbc.OdbcCommand
            wcd = New Odbc.OdbcCommand(sqlTmp, odbcMysql)
            wcd.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox("sql = " & Trim(sqlTmp) & ", Err: " & ex.ToString)

        End Try

    End Sub


    '------------------------------------------------------------------------------------------------------------------------------------------------
    Function GetIdClienteMaster(ByVal idCliente As Integer) As Integer
        ' Returns -1 when the query fails or no client matches, and otherwise the first row's
        ' master id. The column is selected as idClientemaster but read as idClienteMaster;
        ' DataTable name lookup falls back to a case-insensitive match when there is no exact one.
        Dim idClienteMaster As Integer
        Dim wtable As DataTable

        idClienteMaster = -1

        Dim sqlTmp As String = "SELECT idClientemaster" &
                                " FROM Clientes" &
                                " WHERE idCliente = " & Trim(idCliente)


        wtable = New DataTable
        Try
            Dim wad As Odbc.OdbcDataAdapter
            wad = New Odbc.OdbcDataAdapter(sqlTmp, odbcMysql)
            wad.Fill(wtable)
            wad.Dispose()
        Catch ex As Exception
            MsgBox(", sqltmp = " & sqlTmp & ". Err: " & ex.ToString)
            Return (idClienteMaster)
        End Try

        If (wtable.Rows.Count > 0) Then
            idClienteMaster = (wtable.Rows(0)("idClienteMaster"))
        End If

        wtable = Nothing

        Return (idClienteMaster)
    End Function

    '-- backup de fichero keys
    '=========================
    Sub ObtenerFicheroKeySFTP(ByVal idCliente As Integer)

        ' Recreates the client's .ppk file from the Noticia text of the Noticias row with section
        ' 101 and action idCliente. The old file is removed first. A new file is written only if
        ' such a row exists, so with no row the file ends up absent unless the delete failed.
        Dim wtable As DataTable
        Dim sqlTmp As String

        ' Fixed path built from the client id, so client 57 maps to C:\drasara\keys\57.ppk.
        Dim ficheroKey As String = "C:\drasara\keys\" & Trim(idCliente) & ".ppk"
        Dim sw As IO.Stream
        Dim sContenido As String

        '-- borro su fichero
        Try
            If My.Computer.FileSystem.FileExists(ficheroKey) Then
                Try
                    ' If the delete fails, the old content is replaced with the single line a. If
                    ' that write also fails, the message shows the original delete error, ex, not
                    ' ex2.
                    My.Computer.FileSystem.DeleteFile(ficheroKey)

                Catch ex As Exception
                    Try
                        Dim objWriter As IO.StreamWriter
                        objWriter = My.Computer.FileSystem.OpenTextFileWriter(ficheroKey, False)
                        objWriter.WriteLine("a")
                        objWriter.Close()

                    Catch ex2 As Exception
                        MsgBox(ex.ToString)
                    End Try

                End Try
            End If
        Catch ex As Exception
            MsgBox(ex.ToString)

        End Try

        '-- obtenemos el campo Noticia
        '==============================

        Try
            '-- Sacamos el keyFile
            '==================================================================================================
            sqlTmp = "SELECT Noticia" &
                    " FROM Noticias" &
                    " WHERE idSeccion  = " & Trim(101) &
                    " AND idAccion = " & Trim(idCliente)

            wtable = New DataTable
            Try
                Dim wad As Odbc.OdbcDataAdapter
                wad = New Odbc.OdbcDataAdapter(sqlTmp, odbcMysql)
                wad.Fill(wtable)
                wad.Dispose()
            Catch ex As Exception
                MsgBox(", sqltmp = " & sqlTmp & ". Err: " & ex.ToString)
                ' A failed query returns before anything is written, leaving the file deleted or
                ' reduced to the one-line placeholder.
                Return
            End Try

            If (wtable.Rows.Count > 0) Then

                ' File.OpenWrite opens an existing file or creates a new one, and writes from
                ' position 0 without truncating.
                sw = IO.File.OpenWrite(ficheroKey)
                ' The text is trimmed and written with Encoding.Default, whose code page depends
                ' on the runtime and the machine.
                Dim sWriter As New IO.StreamWriter(sw, System.Text.Encoding.Default)
                sContenido = Trim(wtable.Rows(0)("Noticia"))
                sWriter.Write(sContenido)
                ' Closing the StreamWriter also flushes and closes sw, so the sw.Close that
                ' follows has no further effect.
                sWriter.Close()
                sw.Close()
            End If
            wtable = Nothing
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try


    End Sub

End Module
