Imports System.Data.Odbc

Module Modulos_sql_Productos

    ''' <summary>
    ''' Bound grid of Productos; iTipoXml -1 lists every XML type. sWhere is appended and must
    ''' start with AND.
    ''' </summary>
    Public Sub Cargar_Productos_Datagrid(ByVal dgv As DataGridView, ByVal iTipoXml As Int16, ByVal sWhere As String)

        Dim ds1 As New DataSet
        Dim sqltmp As String

        sqltmp = "SELECT SiglasProducto"
        sqltmp = sqltmp & ", nbProducto"
        sqltmp = sqltmp & ", idProducto"
        sqltmp = sqltmp & ", nbProductoING"
        sqltmp = sqltmp & ", idTipoProducto"
        sqltmp = sqltmp & ", idTipoXml"
        sqltmp = sqltmp & ", chkGenerico"
        sqltmp = sqltmp & ", chkVisible"
        sqltmp = sqltmp & ", siglasOpta"
        sqltmp = sqltmp & ", idSiglasOpta"
        sqltmp = sqltmp & ", idTipoValde"
        sqltmp = sqltmp & " FROM Productos"
        sqltmp = sqltmp & " WHERE idProducto IS NOT NULL"

        If iTipoXml <> -1 Then
            sqltmp = sqltmp & " AND idTipoXml = ?"
        End If

        ' sWhere comes after the type filter as raw text, so it must begin with AND.
        If Trim(sWhere) <> "" Then
            sqltmp = sqltmp & " " & sWhere
        End If

        sqltmp = sqltmp & " ORDER BY SiglasProducto"

        ' odbcAdapter is not declared here, so after the call it still holds this adapter. The
        ' ODBC driver matches the placeholder by position, not by the name given to the parameter.
        odbcAdapter = New OdbcDataAdapter(sqltmp, odbcMysql)
        If iTipoXml <> -1 Then odbcAdapter.SelectCommand.Parameters.AddWithValue("idTipoXml", iTipoXml)

        Try
            odbcAdapter.Fill(ds1)
            dgv.DataSource = ds1.Tables(0).DefaultView()
        Catch ex As Exception
            ' A failed query shows only the error message and returns before the grid is set to
            ' read-only and resized.
            MessageBox.Show(ex.Message)
            Return
        End Try

        dgv.RowHeadersVisible = False
        dgv.AllowUserToAddRows = False
        dgv.AllowUserToDeleteRows = False
        dgv.AllowUserToOrderColumns = False
        dgv.ReadOnly = True

        ' SiglasProducto is the first selected field and the sort key, and it is the column
        ' highlighted here, so it reads as the key column of the list.
        dgv.Columns("SiglasProducto").Width = 50
        dgv.Columns("nbProducto").Width = 250
        dgv.Columns("SiglasProducto").DefaultCellStyle.BackColor = Color.SkyBlue
        dgv.Columns("SiglasProducto").DefaultCellStyle.Alignment = Windows.Forms.DataGridViewContentAlignment.MiddleCenter

        ' Clearing the selection leaves no row selected after the load, even though the grid
        ' selects its first row by default on binding.
        dgv.ClearSelection()

    End Sub

End Module
