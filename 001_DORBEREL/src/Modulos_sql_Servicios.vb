' Builds and fills the grids and filter combos for agency services, reading MySQL tables through
' the shared ODBC connection odbcMysql. The header routines reset a DataGridView to fixed columns
' named c0, c1, and so on, which is why each one first removes existing columns by those names.
' The loaders then either bind a query result as the grid's DataSource or add rows cell by cell
' into those fixed columns. The sport, competition and product combos each take the client and the
' sport or competition already chosen, with -1 meaning no filter, and always start with an "all"
' entry valued -1 that they select on success. The last two routines write to
' Agencia_Planificacion: one confirms a planned row and the other archives old seasons.
Option Strict Off
Option Explicit On
Imports System.Data.SqlClient
Imports System.Data.odbc
Module Modulos_sql_Servicios
    ''' <summary>
    ''' Rebuilds dataGrid with 51 columns, c0 to c50 (UBound of the 0..50 array), for service types
    ''' 21, 22 and 24, with column 0 a checkbox, then sets headers and widths per type. Columns
    ''' after the labelled ones keep width 70 and an empty header.
    ''' </summary>
    Public Sub Sacar_Cabeceras_Datagrid_Servicios(ByVal dataGrid As DataGridView, ByVal iTipoServicio As Short)
        Dim datagridcolumas(50) As DataGridViewColumn
        Dim i As Short
        Dim iR As Short

        ' Columns are removed by name rather than by index, so the bound read once at the start
        ' stays valid while the collection shrinks. It expects every existing column to be named
        ' c0, c1, and so on, as these routines create them.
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
        ' Types 21/22 and 24 build the same column kinds; only the headers and widths set below
        ' differ.
        For i = 0 To UBound(datagridcolumas)
            Select Case iTipoServicio
                Case 21, 22
                    Select Case i
                        Case 0 'CheckBox
                            datagridcolumas(i) = New DataGridViewCheckBoxColumn
                        Case Else
                            datagridcolumas(i) = New DataGridViewTextBoxColumn
                    End Select
                Case 24
                    Select Case i
                        Case 0 'CheckBox
                            datagridcolumas(i) = New DataGridViewCheckBoxColumn
                        Case Else
                            datagridcolumas(i) = New DataGridViewTextBoxColumn
                    End Select
            End Select
            datagridcolumas(i).Name = "c" & Trim(i)
            datagridcolumas(i).Width = 70
        Next i
        ' AddRange adds all 51 columns in array order, so indexes 0..50 line up with the names
        ' c0..c50 used for later removal.
        dataGrid.Columns.AddRange(datagridcolumas)
        Select Case iTipoServicio
            Case 24
                dataGrid.Columns(0).HeaderText = ""
                dataGrid.Columns(1).HeaderText = "Siglas"
                dataGrid.Columns(2).HeaderText = "Descripción"
                dataGrid.Columns(3).HeaderText = "ID"
                dataGrid.Columns(4).HeaderText = "Tipo"

            Case 21, 22
                dataGrid.Columns(0).HeaderText = ""
                dataGrid.Columns(1).HeaderText = "Cliente"
                dataGrid.Columns(2).HeaderText = "id"
        End Select

        Select Case iTipoServicio
            Case 24
                dataGrid.Columns(0).Width = 40
                dataGrid.Columns(1).Width = 40
                dataGrid.Columns(2).Width = 250

                dataGrid.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            Case 21, 22
                dataGrid.Columns(0).Width = 40
                dataGrid.Columns(1).Width = 200
        End Select

        ' The checkbox column is created but hidden for all three handled types.
        Select Case iTipoServicio
            Case 24
                dataGrid.Columns(0).Visible = False

            Case 21
                dataGrid.Columns(0).Visible = False


            Case 22
                dataGrid.Columns(0).Visible = False

        End Select
    End Sub
    ''' <summary>
    ''' Resets the grid to 52 text columns, c0 to c51 (the loop runs to iNumeroColumnas + 1), each
    ''' 200 wide, then labels the first eight and narrows some of them. Unlike the typed variant, it
    ''' does not set ReadOnly.
    ''' </summary>
    Public Sub Sacar_Servicios_Cabeceras(ByVal dataGrid As DataGridView)
        Dim iNumeroColumnas As Integer
        Dim i As Short
        Dim iR As Short

        iNumeroColumnas = 50
        If dataGrid.ColumnCount > 0 Then
            For i = 0 To dataGrid.ColumnCount - 1
                dataGrid.Columns.Remove("c" & Trim(i))
            Next
        End If
        dataGrid.RowHeadersVisible = False
        dataGrid.AllowUserToAddRows = False
        dataGrid.AllowUserToDeleteRows = False
        dataGrid.AllowUserToOrderColumns = False
        For i = 0 To iNumeroColumnas + 1
            dataGrid.Columns.Add("c" & Trim(i), "c" & Trim(i))
            dataGrid.Columns(i).Width = 200
        Next i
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
    ''' Runs the common services query with sWhere placed before the ORDER BY and binds the result
    ''' as the grid's DataSource. Formar_Query_Servicios already ends inside a WHERE clause, so
    ''' sWhere must be empty or start with AND, e.g. " AND SER.idCliente = 5".
    ''' </summary>
    Public Sub Cargar_Servicios_DataGrid(ByVal dgv As DataGridView, ByVal sWhere As String)
        Dim ds As New DataSet
        Dim sSQL As String
        Dim i As Short
        sSQL = Formar_Query_Servicios()
        sSQL = sSQL & " " & sWhere
        sSQL = sSQL & " ORDER BY nbCliente, COM.idDeporte, nbCompe, SER.SiglasProducto"
        ' Reuses the shared odbcAdapter, replacing whatever it held. If the query fails, the
        ' message is shown and the grid keeps its previous source and layout.
        odbcAdapter = New OdbcDataAdapter(sSQL, odbcMysql)
        Try
            odbcAdapter.Fill(ds)
            dgv.DataSource = ds.Tables(0).DefaultView
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Exit Sub
        End Try
        dgv.RowHeadersVisible = False
        dgv.AllowUserToAddRows = False
        dgv.AllowUserToDeleteRows = False
        dgv.AllowUserToOrderColumns = False
        dgv.ReadOnly = True
        ' Every column from index 2 on is centred. nbProducto (index 2) and Equipo fall in that
        ' range and are set back to left alignment below.
        For i = 2 To dgv.ColumnCount - 1
            dgv.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Next

        ' Columns are looked up by the aliases produced in Formar_Query_Servicios, so renaming an
        ' alias there breaks these lines.
        dgv.Columns("nbCliente").Width = 150
        dgv.Columns("nbCompe").Width = 150
        dgv.Columns("nbProducto").Width = 150
        dgv.Columns("nbCliente").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        dgv.Columns("nbCompe").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        dgv.Columns("nbProducto").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        dgv.Columns("Equipo").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        dgv.ClearSelection()
    End Sub
    ''' <summary>
    ''' Returns the SELECT shared by the services grid: one row per Agencia_Servicios entry, joined
    ''' to client, product, competition, sport name and team. NULL names are replaced by '' and ids
    ''' by 0.
    ''' </summary>
    Public Function Formar_Query_Servicios() As String

        Dim sSQL As String
        sSQL = "SELECT IFNULL(CLI.nbCliente,'') as nbCliente"
        sSQL = sSQL & ", IFNULL(COM.nbCompe,'')  as nbCompe"
        sSQL = sSQL & ", IFNULL(PRO.nbProducto,'') as nbProducto"
        sSQL = sSQL & ", SER.siglasProducto      "
        sSQL = sSQL & ", IFNULL(DEP.abrConcepto,'')  as Deporte"
        ' idEquipo 0 shows '-'. The Equipos join below matches only when idEquipo > 0, so a
        ' nonzero id with no team row yields NULL.
        sSQL = sSQL & ", CASE SER.idEquipo "
        sSQL = sSQL & "    WHEN 0 THEN '-'"
        sSQL = sSQL & "    ELSE   EQU.nbEquipo"
        sSQL = sSQL & "  END as Equipo"

        ' chkLoc and chkVis map 0 to 'NO', 1 to 'SI', and any other value, NULL included, to ''
        ' through ELSE.
        sSQL = sSQL & ", CASE SER.chkLoc "
        sSQL = sSQL & "    WHEN 0 THEN 'NO'"
        sSQL = sSQL & "    WHEN 1 THEN 'SI'"
        sSQL = sSQL & "    ELSE   ''"
        sSQL = sSQL & "  END as chkLoc"

        sSQL = sSQL & ", CASE SER.chkVis "
        sSQL = sSQL & "    WHEN 0 THEN 'NO'"
        sSQL = sSQL & "    WHEN 1 THEN 'SI'"
        sSQL = sSQL & "    ELSE   ''"
        sSQL = sSQL & "  END as chkVis"

        ' A zero price is shown blank: Precio 12.5 passes through unchanged, while Precio 0
        ' becomes ''. The same applies to PrecioTel.
        sSQL = sSQL & ", CASE SER.Precio "
        sSQL = sSQL & "    WHEN 0 THEN ''"
        sSQL = sSQL & "    ELSE   Precio"
        sSQL = sSQL & "  END as Precio"

        sSQL = sSQL & ", CASE SER.PrecioTel "
        sSQL = sSQL & "    WHEN 0 THEN ''"
        sSQL = sSQL & "    ELSE   PrecioTel"
        sSQL = sSQL & "  END as PrecioTel"
        sSQL = sSQL & ", idServicio"
        sSQL = sSQL & ", SER.idCliente "
        sSQL = sSQL & ", SER.idCompe   "
        sSQL = sSQL & ", SER.idProducto as idProducto"
        sSQL = sSQL & ", SER.idEquipo"

        sSQL = sSQL & ", IFNULL(COM.idDeporte,0) as idDeporte"
        sSQL = sSQL & ", IFNULL(COM.Temporada,0) as Temporada"

        sSQL = sSQL & ", PRO.idTipoProducto"
        sSQL = sSQL & ", IFNULL(COM.idCompeUnico,0) as idCompeUnico"

        sSQL = sSQL & " FROM Agencia_Servicios SER"
        sSQL = sSQL & " LEFT OUTER JOIN Agencia_Clientes CLI      ON SER.idCliente  = CLI.idCliente"

        sSQL = sSQL & " LEFT OUTER JOIN Agencia_Productos PRO     ON SER.idProducto  = PRO.idProducto"
        sSQL = sSQL & " LEFT OUTER JOIN Competiciones     COM     ON SER.idCompe  = COM.idCompe"
        ' Sport names come only from Conceptos rows with idTipo 4; other concept types sharing the
        ' id are not matched.
        sSQL = sSQL & " LEFT OUTER JOIN Conceptos         DEP     ON DEP.idConcepto = COM.idDeporte"
        sSQL = sSQL & "                                          AND DEP.idTipo     = " & 4
        sSQL = sSQL & " LEFT OUTER JOIN Equipos EQU           ON SER.idEquipo  = EQU.idEquipo"
        sSQL = sSQL & "                                      AND SER.idEquipo > " & 0
        ' The COM.idEstado condition also drops services with no matching competition, because the
        ' joined value is then NULL and NULL = 0 is not true. The competition LEFT JOIN therefore
        ' acts like an inner join.
        sSQL = sSQL & "  WHERE idServicio > " & 0
        sSQL = sSQL & "    AND COM.idEstado = " & 0

        Formar_Query_Servicios = sSQL
    End Function
    ''' <summary>
    ''' Fills cbDep with the distinct sports that have services, for one client or for all when iCli
    ''' is -1. Item text is read from Array_Deportes indexed by idDeporte, so every returned id must
    ''' be a valid index there.
    ''' </summary>
    Public Sub Cargar_Servicios_Deportes_Combo(ByVal cbDep As ComboBox, ByVal iCli As Integer)
        Dim oDt_Servicios As DataTable
        Dim iR As Integer
        Dim oOdbcDataAdapter As OdbcDataAdapter
        Dim sSQL As String

        sSQL = "SELECT DISTINCT COM.idDeporte "
        sSQL = sSQL & " FROM Agencia_Servicios SER"
        sSQL = sSQL & " LEFT OUTER JOIN Competiciones COM     ON SER.idCompe  = COM.idCompe"
        sSQL = sSQL & " WHERE idServicio > 0 "

        If iCli <> -1 Then sSQL = sSQL & " AND idCliente = " & Trim(iCli)

        cbDep.Items.Clear()
        cbDep.Items.Add(New addLista(" [TODOS]", -1, 0))
        oDt_Servicios = New DataTable
        Try
            oOdbcDataAdapter = New OdbcDataAdapter(sSQL, odbcMysql)
            oOdbcDataAdapter.Fill(oDt_Servicios)
            ' The adapter is disposed only on success; on failure it is left to be collected.
            oOdbcDataAdapter.Dispose()
        Catch ex As Exception
            MsgBox(", sqltmp = " & sSQL & ". Err: " & ex.ToString)
            Exit Sub
        End Try

        oOdbcDataAdapter = Nothing
        With oDt_Servicios
            For iR = 0 To .Rows.Count - 1
                ' A service whose competition is missing yields a NULL idDeporte through the LEFT
                ' JOIN; those rows are skipped.
                If IsDBNull(.Rows(iR).Item("idDeporte")) = False Then
                    cbDep.Items.Add(New addLista(Trim(Array_Deportes(.Rows(iR).Item("idDeporte")).sDes), CInt(.Rows(iR).Item("idDeporte")), 0))
                End If
            Next

        End With
        oDt_Servicios = Nothing
        cbDep.SelectedIndex = 0
    End Sub
    ''' <summary>
    ''' Fills cbCom with the competitions that have services, optionally filtered by sport and
    ''' client. A separator entry is inserted each time the sport changes.
    ''' </summary>
    Public Sub Cargar_Servicios_Competiciones_Combo(ByVal cbCom As ComboBox, ByVal iCli As Integer, ByVal iDep As Integer)
        Dim oDt_Servicios As DataTable
        Dim iR As Integer
        Dim oOdbcDataAdapter As OdbcDataAdapter
        Dim sSQL As String
        Dim iDepTmp As Short

        sSQL = "SELECT DISTINCT SER.idCompe as idCompe"
        sSQL = sSQL & ", nbCompe"
        sSQL = sSQL & ", idDeporte "
        sSQL = sSQL & " FROM Competiciones COM, Agencia_Servicios SER"
        sSQL = sSQL & " WHERE idServicio > 0 "
        sSQL = sSQL & "   AND COM.idCompe = SER.idCompe"
        If iDep <> -1 Then sSQL = sSQL & " AND COM.idDeporte = " & Trim(iDep)

        If iCli <> -1 Then sSQL = sSQL & " AND idCliente = " & Trim(iCli)

        ' ORDER BY uses select-list positions. Position 2 is nbCompe. With no sport filter, "3, 2"
        ' sorts by idDeporte and then by name, so each sport's competitions are contiguous and get
        ' a single separator.
        If iDep <> -1 Then
            sSQL = sSQL & " ORDER BY 2 "
        Else
            sSQL = sSQL & " ORDER BY  3, 2 "
        End If

        cbCom.Items.Clear()
        cbCom.Items.Add(New addLista(" [TODAS]", -1, 0))
        ' iDepTmp holds the previous row's sport. With a sport filter it starts at that sport, so
        ' no separator is written. With -1 it starts at 0, so the first sport gets a separator
        ' unless it is 0.
        Select Case iDep
            Case -1
                iDepTmp = 0
            Case Else
                iDepTmp = iDep
        End Select
        oDt_Servicios = New DataTable
        Try
            oOdbcDataAdapter = New OdbcDataAdapter(sSQL, odbcMysql)
            oOdbcDataAdapter.Fill(oDt_Servicios)
            oOdbcDataAdapter.Dispose()
        Catch ex As Exception
            MsgBox(", sqltmp = " & sSQL & ". Err: " & ex.ToString)
            Exit Sub
        End Try

        oOdbcDataAdapter = Nothing
        With oDt_Servicios
            For iR = 0 To .Rows.Count - 1
                If iDepTmp <> .Rows(iR).Item("idDeporte") Then
                    ' The separator's value is idDeporte - 10; for example, sport 3 gives -7.
                    cbCom.Items.Add(New addLista("-------- " & Array_Deportes(.Rows(iR).Item("idDeporte")).sDes & " ----------", -10 + .Rows(iR).Item("idDeporte"), 0))
                End If
                ' Blank competition names are not listed, but the row still updates iDepTmp below.
                If Trim(.Rows(iR).Item("nbCompe")) <> "" Then
                    cbCom.Items.Add(New addLista(Trim(.Rows(iR).Item("nbCompe")), .Rows(iR).Item("idCompe"), 0))
                End If
                iDepTmp = .Rows(iR).Item("idDeporte")
            Next

        End With
        oDt_Servicios = Nothing
        cbCom.SelectedIndex = 0
    End Sub
    ''' <summary>
    ''' Fills cb with the distinct products of services matching the optional client, sport and
    ''' competition filters; -1 skips a filter. Entries read "SIGLAS-Name", and a product missing
    ''' from Agencia_Productos shows just "SIGLAS-".
    ''' </summary>
    Public Sub Cargar_Servicios_Productos_Combo(ByVal cb As ComboBox, ByVal iCli As Integer, ByVal iDep As Integer, ByVal iCom As Integer)
        Dim oDt_Servicios As DataTable
        Dim iR As Integer
        Dim oOdbcDataAdapter As OdbcDataAdapter
        Dim sSQL As String

        sSQL = "SELECT DISTINCT SER.idProducto as idProducto"
        sSQL = sSQL & ", SER.siglasProducto as SiglasProducto"
        sSQL = sSQL & ", IFNULL(PRO.nbProducto,'') as nbProducto"
        sSQL = sSQL & " FROM Agencia_Servicios SER"
        sSQL = sSQL & " LEFT OUTER JOIN Agencia_Productos PRO         ON PRO.idProducto  = SER.idProducto"
        sSQL = sSQL & " LEFT OUTER JOIN Competiciones COM     ON COM.idCompe     = SER.idCompe"
        sSQL = sSQL & " WHERE idServicio > 0 "
        If iCli <> -1 Then sSQL = sSQL & " AND idCliente = " & Trim(iCli)
        ' The sport and competition filters test COM columns, so when either is set, services
        ' without a competition are excluded.
        If iDep <> -1 Then sSQL = sSQL & " AND COM.idDeporte = " & Trim(iDep)
        If iCom <> -1 Then sSQL = sSQL & " AND COM.idCompe = " & Trim(iCom)

        cb.Items.Clear()
        cb.Items.Add(New addLista(" [TODOS]", -1, 0))
        oDt_Servicios = New DataTable
        Try
            oOdbcDataAdapter = New OdbcDataAdapter(sSQL, odbcMysql)
            oOdbcDataAdapter.Fill(oDt_Servicios)
            oOdbcDataAdapter.Dispose()
        Catch ex As Exception
            MsgBox(", sqltmp = " & sSQL & ". Err: " & ex.ToString)
            Exit Sub
        End Try

        oOdbcDataAdapter = Nothing
        With oDt_Servicios
            For iR = 0 To .Rows.Count - 1
                cb.Items.Add(New addLista(Trim(.Rows(iR).Item("SiglasProducto")) & "-" & Trim(.Rows(iR).Item("nbProducto")), Trim(.Rows(iR).Item("idProducto")), 0))
            Next

        End With
        oDt_Servicios = Nothing
        cb.SelectedIndex = 0
    End Sub
    ''' <summary>
    ''' Rebuilds the grid with one read-only column per column of wRow's table, named and headed by
    ''' the column names. wRow supplies only the schema; no values are copied.
    ''' </summary>
    Public Sub Sacar_Servicios_Utilidades_Cabeceras(ByVal dataGrid As DataGridView, ByVal wRow As DataRow)
        Dim iNumeroColumnas As Integer
        Dim i As Short
        Dim iR As Short

        iNumeroColumnas = 50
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
        For i = 0 To wRow.Table.Columns.Count - 1
            dataGrid.Columns.Add(wRow.Table.Columns(i).ColumnName, wRow.Table.Columns(i).ColumnName)
            dataGrid.Columns(i).Width = 200
            dataGrid.Columns(i).HeaderText = wRow.Table.Columns(i).ColumnName
        Next i
    End Sub
    ''' <summary>
    ''' Lists the distinct product names, prices and initials for client iCli in the price layout
    ''' from Sacar_Servicios_Cabeceras_Precios. Values are written into columns 0 to 3 by index.
    ''' sWhere is not used in the query.
    ''' </summary>
    Public Sub Sacar_Servicios_de_Cliente(ByVal dgv As DataGridView, ByVal iCli As Integer, ByVal sWhere As String)
        Dim oDt_Servicios As DataTable
        Dim iR As Integer
        Dim oOdbcDataAdapter As OdbcDataAdapter

        Dim sSQL As String

        Call Sacar_Servicios_Cabeceras_Precios(dgv)
        ' DISTINCT collapses services that share product, both prices and initials into a single
        ' row.
        sSQL = "SELECT DISTINCT IFNULL(nbProducto,'???') as nbProducto "
        sSQL = sSQL & ", Precio"
        sSQL = sSQL & ", PrecioTel"
        sSQL = sSQL & ", SER.siglasProducto"
        sSQL = sSQL & " FROM Agencia_Servicios SER"
        ' Products are matched by initials, not by id, so several products sharing initials each
        ' give a row. Unmatched initials show '???'.
        sSQL = sSQL & " LEFT OUTER JOIN Agencia_Productos PRO ON PRO.siglasProducto = SER.siglasProducto"
        sSQL = sSQL & " WHERE idCliente = " & Trim(iCli)

        oDt_Servicios = New DataTable
        Try
            oOdbcDataAdapter = New OdbcDataAdapter(sSQL, odbcMysql)
            oOdbcDataAdapter.Fill(oDt_Servicios)
            oOdbcDataAdapter.Dispose()
        Catch ex As Exception
            MsgBox(", sqltmp = " & sSQL & ". Err: " & ex.ToString)
            Exit Sub
        End Try

        oOdbcDataAdapter = Nothing
        With oDt_Servicios
            For iR = 0 To .Rows.Count - 1
                ' The new row is addressed as RowCount - 1. That is the appended row only because
                ' the header routine turned off AllowUserToAddRows, which removes the trailing
                ' placeholder row.
                dgv.Rows.Add()

                dgv.Item(0, dgv.RowCount - 1).Value = Trim(.Rows(iR).Item("nbProducto"))
                dgv.Item(1, dgv.RowCount - 1).Value = Trim(.Rows(iR).Item("Precio"))
                dgv.Item(2, dgv.RowCount - 1).Value = Trim(.Rows(iR).Item("PrecioTel"))
                dgv.Item(3, dgv.RowCount - 1).Value = Trim(.Rows(iR).Item("siglasProducto"))
            Next
        End With
        oDt_Servicios = Nothing
        dgv.ClearSelection()
    End Sub
    ''' <summary>
    ''' Resets the grid to 52 columns, c0 to c51, and labels the first five for prices. Columns 1
    ''' and 2 (written and phone price) are right-aligned and not locked, while Producto and Siglas
    ''' are read-only. The grid-level ReadOnly is left as it was.
    ''' </summary>
    Public Sub Sacar_Servicios_Cabeceras_Precios(ByVal dataGrid As DataGridView)
        Dim iNumeroColumnas As Integer
        Dim i As Short
        Dim iR As Short

        iNumeroColumnas = 50
        If dataGrid.ColumnCount > 0 Then
            For i = 0 To dataGrid.ColumnCount - 1
                dataGrid.Columns.Remove("c" & Trim(i))
            Next
        End If
        dataGrid.RowHeadersVisible = False
        dataGrid.AllowUserToAddRows = False
        dataGrid.AllowUserToDeleteRows = False
        dataGrid.AllowUserToOrderColumns = False
        For i = 0 To iNumeroColumnas + 1
            dataGrid.Columns.Add("c" & Trim(i), "c" & Trim(i))
            dataGrid.Columns(i).Width = 200
        Next i

        dataGrid.Columns(0).HeaderText = "Producto"
        dataGrid.Columns(1).HeaderText = "Redactado"
        dataGrid.Columns(2).HeaderText = "Teléfono"
        dataGrid.Columns(3).HeaderText = "Siglas"
        dataGrid.Columns(4).HeaderText = "idServicio"

        dataGrid.Columns(0).Width = 150
        dataGrid.Columns(1).Width = 100
        dataGrid.Columns(2).Width = 100

        dataGrid.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dataGrid.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        dataGrid.Columns(0).ReadOnly = True
        dataGrid.Columns(3).ReadOnly = True
    End Sub

    ''' <summary>
    ''' Confirma (idEstado 7) el servicio planificado de la fila iRowPla de dgv, en la tabla y en el
    ''' grid. Si se ha enviado (bEnviado) se graba ademas usrEnvio con el sello de usuario y, como la
    ''' copia ya esta en Enviadas, se borra el fichero enviado sFichero.
    ''' </summary>
    Public Sub Confirmar_Servicio_Planificado(ByVal dgv As DataGridView, ByVal bEnviado As Boolean, ByVal sFichero As String)
        Dim sql As String
        Dim cmd As Odbc.OdbcCommand
        Dim sUsuario As String = ""

        sql = "UPDATE Agencia_Planificacion"
        sql = sql + " SET idEstado = 7"
        If bEnviado Then
            ' The stamp joins the date, HHmm, the user id and the machine, cut to 50 characters.
            ' For example, at 09:05 the middle part is "0905".
            sUsuario = Mid(sFechaHoy & "-" & Format(My.Computer.Clock.LocalTime.Hour, "00") & Format(My.Computer.Clock.LocalTime.Minute, "00") & "-" & Trim(Nid_Usuario) & "-" & Trim(Maquina), 1, 50)
            sql = sql + ", usrEnvio = ?"
        End If
        ' ODBC binds ? placeholders by position, not by name, so usrEnvio must be added before
        ' idPlanificacion to match their order in the text.
        sql = sql + " WHERE idPlanificacion = ?"

        Try
            cmd = New Odbc.OdbcCommand(sql, odbcMysql)
            If bEnviado Then cmd.Parameters.AddWithValue("@usrEnvio", sUsuario)
            ' The row comes from iRowPla, which this method reads but does not receive as an
            ' argument. It must point at the row being confirmed before the call, and the same
            ' index drives the grid updates below.
            cmd.Parameters.AddWithValue("@idPlanificacion", CInt(dgv("idPlanificacion", iRowPla).Value))
            cmd.ExecuteNonQuery()
            cmd = Nothing
        Catch ex As Exception
            MsgBox("sql = " + Trim(sql) + ", Err: " + ex.ToString)
            Exit Sub
        End Try

        ' The grid changes only after the UPDATE succeeds, so on a database error the row's
        ' displayed state stays unchanged.
        dgv("idEstado", iRowPla).Value = 7
        If bEnviado Then
            dgv("usrEnvio", iRowPla).Value = sUsuario
            dgv("Enviado", iRowPla).Value = "@"
            ' The file is deleted only when a name is given and the file exists, so a blank name
            ' or an already removed file causes no error.
            If Trim(sFichero) <> "" AndAlso My.Computer.FileSystem.FileExists(sFichero) Then My.Computer.FileSystem.DeleteFile(sFichero)
        End If
    End Sub

    ''' <summary>
    ''' Pasa a Agencia_Planificacion_Historico la planificacion de la temporada que empieza en
    ''' sTemporada (yyyy0701) y de las anteriores, y la borra de Agencia_Planificacion. Ejemplo:
    ''' "20220701" mueve todo lo anterior al 20230701.
    ''' </summary>
    Public Sub MoverPlanificacionAntigua(ByVal sTemporada As String)
        Dim sql As String = ""
        Dim cmd As Odbc.OdbcCommand
        ' The cutoff is the year in sTemporada plus one, followed by 0701. This line runs before
        ' the Try, so if the first four characters are not a number, the error reaches the caller.
        Dim sFechaFin As String = Trim(CStr(CInt(Mid(sTemporada, 1, 4)) + 1)) & "0701"

        Try
            ' The copy runs before the delete, with the same cutoff, and the delete runs only if
            ' the copy succeeded. SELECT * requires the history table to have the same column
            ' order. If the delete fails, the copied rows remain in both tables.
            sql = "INSERT INTO Agencia_Planificacion_Historico SELECT * FROM Agencia_Planificacion WHERE Fecha < ?"
            cmd = New Odbc.OdbcCommand(sql, odbcMysql)
            cmd.Parameters.AddWithValue("@Fecha", sFechaFin)
            cmd.ExecuteNonQuery()

            sql = "DELETE FROM Agencia_Planificacion WHERE Fecha < ?"
            cmd = New Odbc.OdbcCommand(sql, odbcMysql)
            cmd.Parameters.AddWithValue("@Fecha", sFechaFin)
            cmd.ExecuteNonQuery()
            cmd = Nothing
        Catch ex As Exception
            MsgBox("sql = " + Trim(sql) + ", Err: " + ex.ToString)
        End Try
    End Sub
End Module
