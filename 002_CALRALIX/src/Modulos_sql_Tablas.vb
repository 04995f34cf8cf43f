' Loads combo boxes and a grid from database tables over the shared odbcMysql connection, building
' SELECT text by concatenating the table names, column names and filters given by the caller.
' Cargar_Tablas_Combo works with any table, while the other two methods read Listas. The combo
' loaders report the SQL and the error in a message box, and the grid loader binds a DataView and
' shows only the exception message.
Imports System.Data.Odbc

Module Modulos_sql_Tablas


    Public Sub Cargar_Tablas_Combo(ByVal controlCombo As ComboBox, ByVal sTabla As String, ByVal sNombre As String, ByVal sCodigo As String, ByVal sCodigo2 As String, ByVal idDep As Short, ByVal sWhere As String, ByVal bCodigo2Char As Boolean)
        Dim i As Integer
        Dim dt As DataTable
        Dim sqlTmp As String

        controlCombo.Items.Clear()

        sqlTmp = "SELECT * FROM " & sTabla

        ' The IS NOT NULL clause is always present, so every later filter can start with AND.
        sqlTmp = sqlTmp & " WHERE " & sCodigo & " IS NOT NULL"

        ' -1 means no sport filter. Any other value also admits rows with idDeporte 0, so idDep=3
        ' gives " AND idDeporte IN (0,3)".
        If idDep <> -1 Then sqlTmp = sqlTmp & " AND idDeporte IN (0," & Trim(idDep) & ")"
        ' sWhere is appended after AND exactly as given, so it must be a valid SQL condition.
        If Trim(sWhere) <> "" Then sqlTmp = sqlTmp & " AND " & Trim(sWhere)

        sqlTmp = sqlTmp & " ORDER BY " & sNombre

        controlCombo.Items.Clear()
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
            ' bCodigo2Char decides whether the second value stays as trimmed text or is converted
            ' with CInt, so "07" becomes 7 in the integer case.
            If Not bCodigo2Char Then
                controlCombo.Items.Add(New addLista(Trim(dt.Rows(i)(sNombre)), CInt(dt.Rows(i)(sCodigo)), CInt(Trim(dt.Rows(i)(sCodigo2)))))
            Else
                controlCombo.Items.Add(New addListaIntChar(Trim(dt.Rows(i)(sNombre)), CInt(dt.Rows(i)(sCodigo)), Trim(dt.Rows(i)(sCodigo2))))
            End If
        Next
        dt = Nothing

    End Sub


    Public Sub Cargar_Listas_Fichas(ByVal controlCombo As ComboBox)
        Dim i As Integer
        Dim dt As DataTable
        Dim sqlTmp As String

        sqlTmp = "SELECT * FROM Listas"

        ' Lists with idTipoLista 2 are left out.
        sqlTmp = sqlTmp & " WHERE idTipoLista NOT IN(2)"

        sqlTmp = sqlTmp & " ORDER BY nbLista"

        controlCombo.Items.Clear()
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

            controlCombo.Items.Add(New addListaIntChar(Trim(dt.Rows(i)("nbLista")), CInt(dt.Rows(i)("idLista")), Trim(dt.Rows(i)("idTipoLista"))))
        Next
        dt = Nothing

    End Sub

    Public Sub Cargar_Listas_Datagrid(ByVal dgv As DataGridView, ByVal sWhere As String)
        Dim sql As String
        Dim ds As New DataSet

        sql = "SELECT idLista"
        sql = sql & ", nbLista"
        sql = sql & ", idTipoLista"
        sql = sql & ", idTipoProtagonista"
        sql = sql & " FROM Listas"
        sql = sql & " WHERE idLista IS NOT NULL"
        ' Unlike Cargar_Tablas_Combo, no AND is added here, so sWhere must start with its own
        ' connector, for example "AND idTipoLista = 1".
        If Trim(sWhere) <> "" Then sql = sql & " " & sWhere
        sql = sql & " ORDER BY nbLista"

        ' The module-level odbcAdapter is replaced on every call.
        odbcAdapter = New OdbcDataAdapter(sql, odbcMysql)
        Try
            odbcAdapter.Fill(ds)
            ' Binding the DefaultView creates the columns from the SELECT, so the
            ' Columns("idLista") and Columns("nbLista") lookups below rely on those names being in
            ' the query.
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

        dgv.Columns("idLista").Width = 50
        dgv.Columns("nbLista").Width = 265

        dgv.Columns("idLista").DefaultCellStyle.BackColor = Color.SkyBlue
        dgv.Columns("idLista").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        ' The selection is cleared so that no row shows as chosen after binding.
        dgv.ClearSelection()

    End Sub

End Module
