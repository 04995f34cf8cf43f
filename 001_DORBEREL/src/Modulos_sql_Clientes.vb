Imports System.Drawing
Imports System.Data
Imports System.Data.Odbc

''' <summary>
''' Both routines read Agencia_Clientes through the shared odbcMysql connection. They skip ids of 0
''' or below, add the caller's sWhere after that filter and sort by nbCliente.
''' </summary>
Module Modulos_sql_clientes
    '***********************************************************************************
    'carga el datagrid de clientes
    '***********************************************************************************
    Public Sub Cargar_Clientes_Datagrid(ByVal dgv As DataGridView, ByVal sWhere As String)

        Dim ds As New DataSet
        Dim sql As String = ""

        ' nbCliente is selected first, so it becomes the first grid column. idCliente and
        ' nbCliente are sized and styled by name further down, so both must stay in this list.
        sql = "SELECT nbCliente"
        sql += ", idCliente"
        sql += ", email"
        sql += ", HoraCierre"
        sql += ", Contacto1_Nombre"
        sql += ", Contacto1_Telefono"
        sql += ", Contacto1_email"
        sql += ", Contacto2_Nombre"
        sql += ", Contacto2_Telefono"
        sql += ", Contacto2_email"
        sql += ", Contacto3_Nombre"
        sql += ", Contacto3_Telefono"
        sql += ", Contacto3_email"
        sql += ", FormaPago"
        sql += ", PrecioFijo"
        sql += ", RazonSocial"
        sql += ", Direccion"
        sql += ", Localidad"
        sql += ", CIF"
        sql += ", IVA"
        sql += ", idEstado"

        sql += " FROM Agencia_Clientes CLI"
        sql += " WHERE idCliente > 0"

        ' sWhere is appended as given after idCliente > 0, so it must start with a connector such
        ' as AND. Blank or whitespace-only text adds nothing.
        If Trim(sWhere) <> "" Then
            sql += " " & sWhere
        End If
        sql += " ORDER BY nbCliente"

        ' The adapter is kept in the shared odbcAdapter variable, which replaces whatever another
        ' loader left there.
        odbcAdapter = New Odbc.OdbcDataAdapter(sql, odbcMysql)

        Try
            odbcAdapter.Fill(ds)
            dgv.DataSource = ds.Tables(0).DefaultView
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            ' On a failed query the message is shown and the grid keeps its previous source and
            ' settings.
            Exit Sub
        End Try

        dgv.RowHeadersVisible = False
        dgv.AllowUserToAddRows = False
        dgv.AllowUserToDeleteRows = False
        dgv.AllowUserToOrderColumns = False
        dgv.ReadOnly = True

        ' Columns are looked up by name, so these lines throw if the select list stops returning
        ' idCliente or nbCliente.
        dgv.Columns("idCliente").Width = 50
        dgv.Columns("nbCliente").Width = 240

        dgv.Columns("idCliente").DefaultCellStyle.BackColor = Color.SkyBlue
        dgv.Columns("idCliente").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        ' Clearing the selection after binding means no row looks picked until the user clicks
        ' one.
        dgv.ClearSelection()
    End Sub
    '***********************************************************************************
    'Cargar un combo con los Clientes que se encuentran en la Tabla agencia_cliente
    '***********************************************************************************
    Public Sub Cargar_Clientes_Combo(ByVal cbCli As ComboBox, ByVal bTodos As Boolean, ByVal sWhere As String)

        Dim dtTmp As DataTable
        Dim odbcAdapterTemp As OdbcDataAdapter
        Dim sqlTmp As String
        Dim i As Integer

        cbCli.Items.Clear()
        If bTodos = True Then
            cbCli.Items.Add(New addLista("[TODOS]", -1, 0))
        End If

        sqlTmp = "SELECT idCliente, nbCliente FROM Agencia_Clientes"
        sqlTmp += " WHERE idCliente > 0"

        If Trim(sWhere) <> "" Then
            sqlTmp += " " & sWhere
        End If
        sqlTmp += " ORDER BY nbCliente"

        dtTmp = New DataTable

        Try
            odbcAdapterTemp = New OdbcDataAdapter(sqlTmp, odbcMysql)
            odbcAdapterTemp.Fill(dtTmp)
            odbcAdapterTemp.Dispose()
        Catch ex As Exception
            MsgBox(", sqltmp = " & sqlTmp & ". Err: " & ex.ToString)
            Exit Sub
        End Try
        odbcAdapterTemp = Nothing

        For i = 0 To dtTmp.Rows.Count - 1
            ' Names are trimmed, the id is passed as read, and the third addLista value is always
            ' 0.
            cbCli.Items.Add(New addLista(Trim(dtTmp.Rows(i).Item("nbCliente")), dtTmp.Rows(i).Item("idCliente"), 0))
        Next
        dtTmp = Nothing
    End Sub
End Module
