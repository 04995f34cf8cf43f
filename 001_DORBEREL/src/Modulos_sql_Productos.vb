''' <summary>
''' Reads Agencia_Productos through the shared odbcMysql connection into either a read-only
''' DataGridView or a ComboBox. Both routines build the same kind of SELECT, ordered by
''' siglasProducto. Any caller clause is appended after "idProducto IS NOT NULL", so it must begin
''' with a connector such as AND. On a query error each routine shows a message and returns early.
''' </summary>
Module Modulos_sql_Productos


    ''' <summary>
    ''' sWhere is appended after a space, so " AND idTipoProducto = 3" and "AND idTipoProducto = 3"
    ''' both work.
    ''' </summary>
    Public Sub Cargar_Productos_Datagrid(ByVal dgv As DataGridView, ByVal sWhere As String)

        Dim ds As New DataSet
        Dim sSql As String
        sSql = "SELECT siglasProducto"
        sSql = sSql & ", nbProducto"
        sSql = sSql & ", idProducto"
        sSql = sSql & ", idTipoProducto"
        sSql = sSql & ", ncProducto"
        sSql = sSql & ", PrecioColab"
        sSql = sSql & ", PrecioCli"
        sSql = sSql & " FROM Agencia_Productos PRO"
        sSql = sSql & " WHERE idProducto IS NOT NULL"
        If Trim(sWhere) <> "" Then
            sSql = sSql & " " & sWhere
        End If
        sSql = sSql & " ORDER BY siglasProducto"
        ' This reuses an adapter variable declared outside the method instead of a local one.
        odbcAdapter = New Odbc.OdbcDataAdapter(sSql, odbcMysql)
        Try
            odbcAdapter.Fill(ds)
            dgv.DataSource = ds.Tables(0).DefaultView
        Catch sqlException As Exception
            ' Returning here skips the column setup, which looks up columns by name and would fail
            ' without a bound table.
            MessageBox.Show(sqlException.Message)
            Return
        End Try

        dgv.RowHeadersVisible = False
        dgv.AllowUserToAddRows = False
        dgv.AllowUserToDeleteRows = False
        dgv.AllowUserToOrderColumns = False
        dgv.ReadOnly = True

        Select Case Nivel_Usuario
            Case Is = 1

            Case Is = 2

            Case Is = 99   'ADMINISTRADOR
        End Select

        dgv.Columns("siglasProducto").Width = 50
        dgv.Columns("nbProducto").Width = 250

        ' The acronym column is highlighted and centred, as idEquipo is in the team grid.
        dgv.Columns("siglasProducto").DefaultCellStyle.BackColor = Color.SkyBlue
        dgv.Columns("siglasProducto").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        dgv.ClearSelection()

    End Sub


    Public Sub Cargar_Productos_Combo(ByVal cb As ComboBox,
                                      ByVal idTipoPro As Integer,
                                      ByVal bTodos As Boolean,
                                      ByVal sWhere As String)
        Dim sSql As String
        sSql = "SELECT siglasProducto"
        sSql = sSql & ", nbProducto"
        sSql = sSql & ", idProducto"
        sSql = sSql & ", idTipoProducto"
        sSql = sSql & " FROM Agencia_Productos PRO"
        sSql = sSql & " WHERE idProducto IS NOT NULL"
        If Trim(sWhere) <> "" Then
            sSql = sSql & " " & sWhere
        End If
        sSql = sSql & " ORDER BY siglasProducto"
        cb.Items.Clear()
        If bTodos = True Then
            cb.Items.Add(New addLista(" [TODOS]", -1, 0))
        End If
        Dim tbl As New DataTable
        Dim odbcAdapter As Odbc.OdbcDataAdapter
        Try
            odbcAdapter = New Odbc.OdbcDataAdapter(sSql, odbcMysql)
            odbcAdapter.Fill(tbl)
            odbcAdapter.Dispose()
        Catch ex As Exception
            MsgBox(", sqltmp = " & sSql & ". Err: " & ex.ToString)
            Return
        End Try
        odbcAdapter = Nothing
        Dim i As Integer
        For i = 0 To tbl.Rows.Count - 1

            ' The display text is acronym, hyphen and name, so "AB" and "Guia" give "AB-Guia". The
            ' item also carries idTipoProducto, not idProducto, and the acronym. "SiglasProducto"
            ' still finds "siglasProducto" because DataTable column lookup ignores case when the
            ' name is unambiguous.
            cb.Items.Add(New addListaIntChar(Trim(CStr(tbl.Rows(i)("SiglasProducto"))) & "-" & Trim(CStr(tbl.Rows(i)("nbProducto"))), CInt(Trim(CStr(tbl.Rows(i)("idTipoProducto")))), Trim(CStr(tbl.Rows(i)("SiglasProducto")))))
        Next i
        tbl = Nothing
    End Sub

End Module
