Imports System.Data.Odbc
Module Modulos_sql_clientes

    ''' <summary>
    ''' Section value under which ExisteFicheroKeyCliente and SalvarFicheroKey look up and store a
    ''' client's key file in Noticias, with idAccion holding the client id.
    ''' </summary>
    Public Const ID_FICHEROS_KEY_EN_NOTICIAS As Integer = 101


    ''' <summary>
    ''' Loads either send clients or master clients into a data-bound grid, choosing the query by
    ''' idTipoCli. Both query shapes return idCliente, nbCliente and nbTipoEnvio under those names,
    ''' so the shared formatting code below finds them. Any other idTipoCli leaves the SQL as just "
    ''' ORDER BY nbCliente", which fails in Fill and only shows the error.
    ''' </summary>
    Public Sub Cargar_Clientes_Datagrid(ByVal dgv As DataGridView, ByVal iCli As Int32, ByVal sWhere As String, ByVal idTipoCli As Int16)

        Dim ds As New DataSet
        Dim SqlTMP As String
        SqlTMP = ""

        Select Case idTipoCli
            Case TIPO_CLIENTE_ENVIOS
                SqlTMP = "SELECT IFNULL(ENV.nbConcepto,'') as nbTipoEnvio"
                SqlTMP = SqlTMP & ", nbCliente"
                SqlTMP = SqlTMP & ", idCliente"
                SqlTMP = SqlTMP & ", idTipoEnvio"
                SqlTMP = SqlTMP & ", Envio_mail_Direccion"
                SqlTMP = SqlTMP & ", Envio_mail_BCC"
                SqlTMP = SqlTMP & ", Envio_ftp_Host"
                SqlTMP = SqlTMP & ", Envio_ftp_Usuario"
                SqlTMP = SqlTMP & ", Envio_ftp_Password"
                SqlTMP = SqlTMP & ", Envio_ftp_Directorio"
                SqlTMP = SqlTMP & ", Envio_ftp_Puerto"
                SqlTMP = SqlTMP & ", Envio_ftp_Cuenta"
                SqlTMP = SqlTMP & ", Envio_ftp_Passive"
                SqlTMP = SqlTMP & ", Envio_ftp_ftps"
                SqlTMP = SqlTMP & ", Envio_ftp_Url"
                SqlTMP = SqlTMP & ", Envio_http_url"
                SqlTMP = SqlTMP & ", Envio_http_Usuario"
                SqlTMP = SqlTMP & ", Envio_http_Password"
                SqlTMP = SqlTMP & ", Trace"
                SqlTMP = SqlTMP & ", Contacto1_Nombre"
                SqlTMP = SqlTMP & ", TraceEnvios"
                SqlTMP = SqlTMP & ", Contacto1_Telefono"
                SqlTMP = SqlTMP & ", Contacto1_email"
                SqlTMP = SqlTMP & ", Contacto2_Nombre"
                SqlTMP = SqlTMP & ", Contacto2_Telefono"
                SqlTMP = SqlTMP & ", Contacto2_email"
                SqlTMP = SqlTMP & ", Contacto3_Nombre"
                SqlTMP = SqlTMP & ", Contacto3_Telefono"
                SqlTMP = SqlTMP & ", Contacto3_email"
                SqlTMP = SqlTMP & ", Prioridad"
                SqlTMP = SqlTMP & ", emailError"
                SqlTMP = SqlTMP & ", emailErrorAdd"
                SqlTMP = SqlTMP & ", idClienteMaster"
                SqlTMP = SqlTMP & ", Observaciones"
                SqlTMP = SqlTMP & ", NoPermitirCambios"
                SqlTMP = SqlTMP & ", idCuarentena"
                SqlTMP = SqlTMP & " FROM Clientes CLI"
                SqlTMP = SqlTMP & " LEFT OUTER JOIN Conceptos ENV  ON ENV.idConcepto = CLI.idTipoEnvio"
                ' The concept filter sits in the ON clause, so clients with no matching concept
                ' still appear, and IFNULL gives them an empty nbTipoEnvio.
                SqlTMP = SqlTMP & "                               AND ENV.idTipo     = 28"
                SqlTMP = SqlTMP & " WHERE idClienteMaster IS NOT NULL"
                If iCli > 0 Then
                    ' iCli filters by master client, not by client id. For iCli = 7 this appends
                    ' "AND idClienteMaster = 7"; zero or below lists all clients.
                    SqlTMP = SqlTMP & " AND idClienteMaster = " & Trim(iCli)
                End If
            Case TIPO_CLIENTE_MASTER
                ' Aliased to the same names the send-client query returns.
                SqlTMP = "SELECT idClienteMaster  as idCliente"
                SqlTMP = SqlTMP & ", nbClienteMaster as nbCliente"
                SqlTMP = SqlTMP & ", Contacto1_Nombre"
                SqlTMP = SqlTMP & ", Contacto1_Telefono"
                SqlTMP = SqlTMP & ", Contacto1_email"
                SqlTMP = SqlTMP & ", Contacto2_Nombre"
                SqlTMP = SqlTMP & ", Contacto2_Telefono"
                SqlTMP = SqlTMP & ", Contacto2_email"
                SqlTMP = SqlTMP & ", Contacto3_Nombre"
                SqlTMP = SqlTMP & ", Contacto3_Telefono"
                SqlTMP = SqlTMP & ", Contacto3_email"
                SqlTMP = SqlTMP & ", idClienteValde"
                ' A constant empty column, so nbTipoEnvio exists for the width and style settings
                ' below.
                SqlTMP = SqlTMP & ",   '' as nbTipoEnvio"
                SqlTMP = SqlTMP & " FROM ClientesMaster"
                SqlTMP = SqlTMP & " WHERE idClienteMaster IS NOT NULL"
        End Select


        ' Added after the base WHERE and before ORDER BY, so sWhere must start with a connective
        ' such as "AND".
        If Trim(sWhere) <> "" Then
            SqlTMP = SqlTMP & " " & sWhere
        End If
        SqlTMP = SqlTMP & " ORDER BY nbCliente"

        odbcAdapter = New OdbcDataAdapter(SqlTMP, odbcMysql)

        Try
            odbcAdapter.Fill(ds)
            dgv.DataSource = ds.Tables(0).DefaultView
        Catch x As Exception
            MessageBox.Show(x.Message)
            Exit Sub
        End Try

        dgv.RowHeadersVisible = False
        dgv.AllowUserToAddRows = False
        dgv.AllowUserToDeleteRows = False
        dgv.AllowUserToOrderColumns = False
        dgv.ReadOnly = True
        Dim NivelUsuario As Int16
        NivelUsuario = Nivel_Usuario

        dgv.Columns("nbTipoEnvio").Width = 50
        dgv.Columns("idCliente").Width = 50
        ' The name column is narrower for send clients, since they also show the send-type column.
        Select Case idTipoCli
            Case TIPO_CLIENTE_ENVIOS
                dgv.Columns("nbCliente").Width = 190
            Case TIPO_CLIENTE_MASTER
                dgv.Columns("nbCliente").Width = 265
        End Select

        dgv.Columns("idCliente").DefaultCellStyle.BackColor = Color.SkyBlue
        dgv.Columns("idCliente").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        dgv.Columns("nbTipoEnvio").DefaultCellStyle.BackColor = Color.SkyBlue
        dgv.Columns("nbTipoEnvio").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        dgv.ClearSelection()

    End Sub
    ''' <summary>
    ''' Refills a ComboBox with addLista items passed name, id and send type. For master clients the
    ''' send type is always 0. For send clients, an idCliMaster above zero limits the list to that
    ''' master.
    ''' </summary>
    Public Sub Cargar_Clientes_Combo(ByVal cbCli As ComboBox, ByVal idTipoCli As Int16, _
                                     ByVal idCliMaster As Int32, ByVal bTodos As Boolean)
        Dim SqlTMP As String
        Dim dt As DataTable
        Dim i As Integer
        Dim idTipoEnvio As Int16
        SqlTMP = ""
        Select Case idTipoCli
            Case TIPO_CLIENTE_MASTER
                ' The constant third column lets the loop read Item(2) for both query shapes.
                SqlTMP = "SELECT idClienteMaster, nbClienteMaster, 0 FROM ClientesMaster"
                SqlTMP = SqlTMP & " ORDER BY nbClienteMaster"
            Case TIPO_CLIENTE_ENVIOS
                SqlTMP = "SELECT idCliente, nbCliente, idTipoEnvio FROM Clientes"
                If idCliMaster > 0 Then
                    SqlTMP = SqlTMP & " WHERE idClienteMaster = " & Trim(CStr(idCliMaster))
                End If
                SqlTMP = SqlTMP & " ORDER BY nbCliente"
        End Select
        cbCli.Items.Clear()
        If bTodos = True Then
            ' Added first when bTodos is True, with id -1 and send type 0.
            cbCli.Items.Add(New addLista("[TODOS]", -1, 0))
        End If

        dt = New DataTable
        Try
            Dim da As New OdbcDataAdapter(SqlTMP, odbcMysql)
            da.Fill(dt)
            da.Dispose()
        Catch ex As Exception
            MsgBox(", sqltmp = " & SqlTMP & ". Err: " & ex.ToString)
            Exit Sub
        End Try

        For i = 0 To dt.Rows.Count - 1
            idTipoEnvio = 0
            ' A null idTipoEnvio is stored as 0.
            If Not IsDBNull(dt.Rows(i).Item(2)) Then
                idTipoEnvio = dt.Rows(i).Item(2)
            End If
            cbCli.Items.Add(New addLista(Trim(dt.Rows(i).Item(1)), dt.Rows(i).Item(0), idTipoEnvio))
        Next i
        dt = Nothing
    End Sub

    ''' <summary>
    ''' Returns True when at least one Noticias row in the key-file section exists for this client.
    ''' A failed query shows a message and returns False.
    ''' </summary>
    Public Function ExisteFicheroKeyCliente(ByVal idCliente As Integer) As Boolean

        Dim SqlTMP As String
        Dim dt As DataTable
        ' Set first so that the Exit Function in the Catch returns False.
        ExisteFicheroKeyCliente = False

        SqlTMP = "SELECT idAccion FROM Noticias WHERE idSeccion = " & Trim(CStr(ID_FICHEROS_KEY_EN_NOTICIAS)) & " AND idAccion = " & Trim(CStr(idCliente))

        dt = New DataTable
        Try
            Dim da As New OdbcDataAdapter(SqlTMP, odbcMysql)
            da.Fill(dt)
            da.Dispose()
        Catch ex As Exception
            MsgBox(", sqltmp = " & SqlTMP & ". Err: " & ex.ToString)
            Exit Function
        End Try

        If dt.Rows.Count > 0 Then
            ExisteFicheroKeyCliente = True
        Else
            ExisteFicheroKeyCliente = False
        End If
        dt = Nothing

    End Function
    ''' <summary>
    ''' Saves the contents of file FicheroKey as the client's key-file row in Noticias. It updates
    ''' the existing row's Noticia or inserts a new row, with OdbcCommandBuilder generating the
    ''' UPDATE or INSERT from the SELECT * query.
    ''' </summary>
    Public Sub SalvarFicheroKey(ByVal idCliente As Integer, ByVal FicheroKey As String)

        Dim rowData As DataRow
        Dim Sql As String
        Sql = "SELECT * FROM Noticias WHERE idSeccion = " & Trim(CStr(ID_FICHEROS_KEY_EN_NOTICIAS)) & " AND idAccion = " & Trim(CStr(idCliente))

        Dim odbcDataAdapter As OdbcDataAdapter
        Dim odbcCommandBuilder As OdbcCommandBuilder
        Dim ds As DataSet

        Try
            odbcDataAdapter = New OdbcDataAdapter(Sql, odbcMysql)
            ' The builder must be attached before Update so the adapter has commands to run.
            ' Generating an UPDATE needs a primary key or unique column in the selected table.
            odbcCommandBuilder = New OdbcCommandBuilder(odbcDataAdapter)
            ds = New DataSet
            odbcDataAdapter.Fill(ds)
        Catch ex As Exception
            MsgBox(ex.ToString)
            Exit Sub
        End Try

        ' When several rows match, only the first one is rewritten.
        If ds.Tables(0).Rows.Count > 0 Then
            ' GetFileInString runs outside any Try, so an unreadable file raises an error to the
            ' caller before anything is saved.
            ds.Tables(0).Rows(0).Item("Noticia") = GetFileInString(FicheroKey)
        Else
            ' The new row gets the client id, the section constant and a fixed title before being
            ' added to the table.
            rowData = ds.Tables(0).NewRow()
            rowData.Item("idAccion") = idCliente
            rowData.Item("idSeccion") = ID_FICHEROS_KEY_EN_NOTICIAS
            rowData.Item("Titulo") = "Fichero KEY de Cliente SFTP"
            rowData.Item("Noticia") = GetFileInString(FicheroKey)
            ds.Tables(0).Rows.Add(rowData)
        End If

        Try
            ' Sends the changed or added row back through the generated command; a failure only
            ' shows the error.
            odbcDataAdapter.Update(ds)
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try

        odbcDataAdapter = Nothing
        ds = Nothing


    End Sub
    ''' <summary>
    ''' Reads a whole file as UTF-8 text and drops a leading byte order mark.
    ''' </summary>
    Public Function GetFileInString(ByVal szfile As String) As String

        Dim uenc As System.Text.Encoding = System.Text.Encoding.UTF8
        Dim bytes As Byte() = My.Computer.FileSystem.ReadAllBytes(szfile)
        Dim cadena As String = New String(uenc.GetChars(bytes))
        ' A UTF-8 byte order mark is the bytes EF BB BF, which GetChars keeps as the single
        ' character U+FEFF. Mid from position 2 removes it, so EF BB BF 41 gives "A". An empty
        ' file skips the check through AndAlso and returns "".
        If bytes.Length > 0 AndAlso bytes(0) = &HEF Then
            cadena = Mid(cadena, 2)
        End If

        GetFileInString = cadena

    End Function

End Module
