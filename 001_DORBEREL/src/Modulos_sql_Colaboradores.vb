Imports System.Drawing
Imports System.Data
Imports System.Data.Odbc

''' <summary>
''' Three readers of Agencia_Colaboradores over the shared odbcMysql connection: a grid, a combo and
''' a one-record load into the global datos_Colaborador. All three build the display name
''' nbColaborador with the same expression.
''' </summary>
Module Modulos_sql_Colaboradores
	'***********************************************************************************
	'carga el datagrid de colaboradores
	'***********************************************************************************
	Public Sub Cargar_Colaboradores_Datagrid(ByVal dgv As DataGridView, ByVal sWhere As String)

		Dim ds As New DataSet
        ' nbColaborador is Apellido1, a space, Apellido2, a comma and Nombre, with NULL parts
        ' turned into empty text. For example, 'A', NULL and 'C' give 'A , C'.
        Dim sql As String = ""

        'OJO, ACTUALIZAR EL FORM_LOOKUP_COLABORADORES

        sql = "SELECT  CONCAT(IFNULL(Apellido1,'') ,' ', IFNULL(Apellido2,'') ,', ', IFNULL(Nombre,'')) as nbColaborador"
        sql += ", idColaborador"
        sql += ", Nombre"
        sql += ", Apellido1"
        sql += ", Apellido2"
        sql += ", NIF"
        sql += ", Cuenta"
        sql += ", IBAN"
        sql += ", BIC_SWIFT"
        sql += ", Direccion"
        sql += ", Localidad"
        ' The trailing spaces inside these column names are only layout, and the SQL ignores them.
        sql += ", CP       "
        sql += ", Provincia"
        sql += ", Telefono1 "
        sql += ", Telefono2 "
        sql += ", Telefono3 "
        sql += ", Movil     "
        sql += ", Observaciones"
        sql += ", Coordinador  "
        sql += ", Tipo         "
        sql += ", idPago      "
        sql += ", Historico    "
        sql += ", usrAlta      "
        sql += ", usrModif     "
        sql += ", NoPagar      "
        sql += ", Fijo         "
        sql += ", PorIRPF      "
        sql += ", idProvincia  "
        sql += ", Zona         "
        sql += ", Firma        "
        sql += ", email        "

        sql += " FROM Agencia_Colaboradores"
        sql += " WHERE idColaborador > 0"

        ' sWhere is appended as given after idColaborador > 0, so it must start with AND or
        ' similar. It is not trimmed here, but whitespace-only text still leaves the statement
        ' valid.
        If sWhere <> "" Then
            sql += " " & sWhere
        End If
        ' ORDER BY uses the computed alias, so rows sort by first surname, then second surname,
        ' then name.
        sql += " ORDER BY nbColaborador"

        ' The adapter replaces the one in the shared odbcAdapter variable.
        odbcAdapter = New Odbc.OdbcDataAdapter(sql, odbcMysql)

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

		' Columns are looked up by name, so the select list must keep idColaborador and the
		' nbColaborador alias.
		dgv.Columns("idColaborador").Width = 50
		dgv.Columns("nbColaborador").Width = 240

		dgv.Columns("idColaborador").DefaultCellStyle.BackColor = Color.SkyBlue
		dgv.Columns("idColaborador").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

		dgv.ClearSelection()
	End Sub
	'***********************************************************************************
	'Cargar un combo con los colaboradores de la bbdd
	'***********************************************************************************
	Public Sub Cargar_Colaboradores_Combo(ByVal cb As ComboBox, ByVal sWhere As String)

        Dim dtTmp As DataTable
        Dim sqlTmp As String = ""
        Dim i As Integer
        Dim odbcAdapterTemp As OdbcDataAdapter

        'OJO, ACTUALIZAR EL FORM_LOOKUP_COLABORADORES

		sqlTmp = "SELECT  CONCAT(IFNULL(Apellido1,'') ,' ', IFNULL(Apellido2,'') ,', ', IFNULL(Nombre,'')) as nbColaborador"
        ' Only the display name and id are fetched, using the same name expression as the grid, so
        ' combo and grid list people in the same order.
        sqlTmp += ", idColaborador"

        sqlTmp += " FROM Agencia_Colaboradores"
		sqlTmp += " WHERE idColaborador > 0"

		If sWhere <> "" Then
			sqlTmp += " " & sWhere
		End If
        sqlTmp += " ORDER BY nbColaborador"

        ' The combo is cleared before the query runs, so a failed query leaves it empty.
        cb.Items.Clear()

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
            ' Unlike the clients combo, names are added without trimming, and the third addLista
            ' value is 0.
            cb.Items.Add(New addLista(dtTmp.Rows(i).Item("nbColaborador"), dtTmp.Rows(i).Item("idColaborador"), 0))
		Next
		dtTmp = Nothing
    End Sub
	'***********************************************************************************
	'carga en datos_Colaborador los datos de un colaborador de la bbdd
	'con bLimpiar a True se vacia antes, asi un id que no existe deja la estructura vacia
	'***********************************************************************************
	Public Sub Sacar_Colaborador(ByVal idColaborador As Integer, ByVal bLimpiar As Boolean)

        Dim dtTmp As DataTable
        Dim sqlTmp As String = ""
        Dim odbcAdapterTemp As OdbcDataAdapter

        ' With bLimpiar False the earlier contents remain, so an unknown id or a failed query
        ' leaves the previously loaded collaborator in datos_Colaborador.
        If bLimpiar Then datos_Colaborador = New str_Colaborador

        ' Agencia_Colaboradores.* brings every column along with the computed name, and the reads
        ' below pick them by column name.
        sqlTmp = "SELECT  CONCAT(IFNULL(Apellido1,'') ,' ', IFNULL(Apellido2,'') ,', ', IFNULL(Nombre,'')) as nbColaborador, Agencia_Colaboradores.*"
        sqlTmp += " FROM Agencia_Colaboradores"
        sqlTmp += " WHERE idColaborador = ?"

        dtTmp = New DataTable
        Try
            odbcAdapterTemp = New OdbcDataAdapter(sqlTmp, odbcMysql)
            ' ODBC binds parameters by position to the ? placeholders, so this single value fills
            ' the only ?; the @ name is not what matches it.
            odbcAdapterTemp.SelectCommand.Parameters.AddWithValue("@idColaborador", idColaborador)
            odbcAdapterTemp.Fill(dtTmp)
            odbcAdapterTemp.Dispose()
        Catch ex As Exception
            MsgBox(", sqltmp = " & sqlTmp & ". Err: " & ex.ToString)
            Exit Sub
        End Try
        odbcAdapterTemp = Nothing
        ' When no row matches, datos_Colaborador is left as bLimpiar set it.
        If dtTmp.Rows.Count = 0 Then Exit Sub

        ' Los NULL de la bbdd quedan como cadena vacia o 0.
        With dtTmp.Rows(0)
            datos_Colaborador.idColab = .Item("idColaborador")
            datos_Colaborador.nbColab = Trim(.Item("nbColaborador") & "")
            datos_Colaborador.Nombre = Trim(.Item("Nombre") & "")
            datos_Colaborador.Apellido1 = Trim(.Item("Apellido1") & "")
            datos_Colaborador.Apellido2 = Trim(.Item("Apellido2") & "")
            ' Val turns empty or non-numeric text into 0; for example, a NULL idPago becomes ""
            ' and then 0.
            datos_Colaborador.idPago = Val(.Item("idPago") & "")
            datos_Colaborador.Cuenta = Trim(.Item("Cuenta") & "")
            datos_Colaborador.IBAN = Trim(.Item("IBAN") & "")
            datos_Colaborador.BIC_SWIFT = Trim(.Item("BIC_SWIFT") & "")
            datos_Colaborador.Movil = Trim(.Item("Movil") & "")
            datos_Colaborador.Direccion = Trim(.Item("Direccion") & "")
            datos_Colaborador.Localidad = Trim(.Item("Localidad") & "")
            datos_Colaborador.Provincia = Trim(.Item("Provincia") & "")
            datos_Colaborador.CP = Trim(.Item("CP") & "")
            datos_Colaborador.Fijo = Val(.Item("Fijo") & "")
            datos_Colaborador.NIF = Trim(.Item("NIF") & "")
            ' NoPagar is True for any nonzero number, such as "1" or "-1". NULL, empty text or "0"
            ' give False.
            datos_Colaborador.NoPagar = (Val(.Item("NoPagar") & "") <> 0)
        End With
        dtTmp = Nothing
    End Sub
End Module
