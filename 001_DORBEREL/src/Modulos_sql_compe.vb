Imports System.Data
Imports System.Data.Odbc

''' <summary>
''' Loaders for Competiciones, CompeticionesUID and CompeticionesCLF into combos and read-only grids
''' over the shared odbcMysql connection. Two helpers shorten competition and sport names for
''' display.
''' </summary>
Module Modulos_sql_Compe
    '***********************************************************************************
    'cargar el combo de las competiciones, si bNuevaTemporada = true, solo salen las
    'de la nueva temporada.
    'sCampoIndice2 = idCompe si es indice 1 y indCompeOpta = 2
    '***********************************************************************************
    Public Sub Cargar_Competiciones_Combo(ByVal controlCombo As ComboBox, _
                                          ByVal iDep As Integer, _
                                          ByVal iEstado As Short, _
                                          ByVal sCampoIndice2 As String, _
                                          ByVal iTipoEqu As Short, ByVal bTodas As Boolean)

        Dim iCom As Integer
        ' iDeporte remembers the previous row's sport for the header logic in the loop. Starting
        ' at 0 means the first row counts as a change unless its sport is 0.
        Dim iDeporte As Short = 0
        Dim dtTmp As DataTable
        Dim odbcAdapterTemp As OdbcDataAdapter
        Dim sqlTmp As String
        Dim i As Integer

        controlCombo.Items.Clear()

        controlCombo.Items.Clear()
        controlCombo.Text = ""
        ' [TODAS] carries -99, which is distinct from real competitions, whose ids are above 0.
        ' Sport header entries added below carry the negated sport id instead.
        If bTodas = True Then
            controlCombo.Items.Add(New addLista("[TODAS]", -99, 0))
        End If

        sqlTmp = " SELECT idDeporte"
        sqlTmp += ", nbCompe"
        sqlTmp += ", idCompe"
        sqlTmp += ", IFNULL(DEP.nbConcepto,'') as nbDeporte"
        sqlTmp += ", Temporada"
        ' sCampoIndice2 is a column name placed into the select list and read back by that name in
        ' the loop, so it must be a column this FROM clause can see.
        sqlTmp += ", " & sCampoIndice2
        sqlTmp += " FROM Competiciones COM "
        sqlTmp += " LEFT OUTER JOIN Conceptos DEP ON DEP.idConcepto = COM.idDeporte"
        ' The idTipo = 4 condition sits in the ON clause, so competitions without a matching sport
        ' concept still appear, with nbDeporte empty.
        sqlTmp += "                                  AND DEP.idTipo = 4"
        sqlTmp += " WHERE idCompe > 0"

        ' iDep above 0 filters to one sport. iEstado and iTipoEqu use -1 to mean no filter.
        If iDep > 0 Then
            sqlTmp += " AND idDeporte = " & Trim(iDep)
        End If
        If iEstado <> -1 Then
            sqlTmp += " AND idEstado = " & Trim(iEstado)
        End If
        If iTipoEqu <> -1 Then
            sqlTmp += " AND idTipoEquipo = " & Trim(iTipoEqu)
        End If
        ' Sorting by idDeporte first keeps each sport's competitions together, and the header
        ' logic depends on that grouping.
        sqlTmp += " ORDER BY idDeporte, nbCompe"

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

            ' A header is inserted on each change of sport, but only when iDep is negative. For
            ' example, rows with sports 1, 1, 2 and iDep -1 give a header with id -1, two
            ' competitions, a header with id -2, then one competition. With iDep 0 the list is
            ' unfiltered and has no headers.
            If iDeporte <> dtTmp.Rows(i).Item("idDeporte") Then
                If iDep < 0 Then
                    controlCombo.Items.Add(New addLista("----------- " & Trim(dtTmp.Rows(i).Item("nbDeporte")) & " -------------", -1 * dtTmp.Rows(i).Item("idDeporte"), 0))
                End If
            End If

            iCom = dtTmp.Rows(i).Item("idCompe")
            ' The third addLista value is the row's sCampoIndice2 column.
            controlCombo.Items.Add(New addLista(Trim(dtTmp.Rows(i).Item("nbCompe")), iCom, dtTmp.Rows(i).Item(sCampoIndice2)))
            iDeporte = dtTmp.Rows(i).Item("idDeporte")
        Next
        dtTmp = Nothing

        ' [TODAS] is preselected when present. Otherwise a lone entry is selected, and with
        ' [TODAS] and no rows the count is also 1, so index 0 is chosen again.
        If bTodas = True Then
            controlCombo.SelectedIndex = 0
        End If

        If controlCombo.Items.Count = 1 Then
            controlCombo.SelectedIndex = 0
        End If

    End Sub
    '***********************************************************************************
    'carga el datagrid de Competiciones
    '***********************************************************************************
    Public Sub Cargar_Competiciones_DataGrid(ByVal dgv As DataGridView, ByVal iDep As Short, ByVal iEstado As Short, ByVal sWhere As String)

        Dim ds As New DataSet
        Dim sql As String = ""
        Dim iNivelUsuario As Short

        sql = ""

        sql = "SELECT IFNULL(DEP.abrConcepto,'') as nbDeporte"
        sql += ", idCompe"
        sql += ", nbCompe"
        sql += ", nbCompeOficial"
        sql += ", Temporada"
        sql += ", idTipoCompe"
        sql += ", idTipoEquipo"
        sql += ", Division"
        sql += ", Pais"
        sql += ", chkNacional"
        sql += ", opcResultados"
        sql += ", opcClasificacion"
        sql += ", opcCarrusel"
        sql += ", PuntosGanar"
        sql += ", PuntosEmpatar"
        sql += ", PuntosPerder"
        sql += ", NTitulares"
        sql += ", NReservas"
        sql += ", Cambios"
        sql += ", Njornadas"
        sql += ", opcAgencia"
        sql += ", PaginaWeb"
        sql += ", idEstado"
        sql += ", COM.idDeporte"
        sql += ", chkOndenOctavos"
        sql += ", chkPF5"
        sql += ", idTipoClasificacion"
        sql += ", idTipoPrevia"
        sql += ", idCompeUnico"
        sql += ", idTipoFicha"
        sql += ", idCategoriaAgenda"
        sql += ", FechaInicio"
        sql += ", FechaFin"
        sql += ", InfoAdicional"
        sql += ", idCompeOpta"
        sql += ", idSeasonOpta"
        sql += ", idDirectosOpta"
        sql += ", bdPruebas"
        sql += ", JornadaInicio"
        sql += ", idTipoEstadio"
        sql += ", NVersionCal"

        sql += ", usrAlta"
        sql += ", usrModif"
        sql += ", usrCrea"

        sql += " FROM Competiciones COM"
        sql += " LEFT OUTER JOIN Conceptos DEP ON DEP.idConcepto = COM.idDeporte"
        sql += "                              AND DEP.idTipo     = 4"

        sql += " WHERE idCompe > 0"
        ' Only competitions with opcAgencia 0 or 1 are listed.
        sql += "   AND opcAgencia IN(1,0)"

        ' An iEstado of 0 or above filters by state, and any negative value lists every state.
        If iEstado >= 0 Then
            sql += " AND idEstado = " & Trim(iEstado)
        End If

        If iDep > 0 Then
            sql += " AND COM.idDeporte = " & Trim(iDep)
        End If

        ' sWhere is appended with no separating space, so the caller's text must begin with one,
        ' e.g. " AND Temporada = ...".
        If sWhere <> "" Then
            sql += sWhere
        End If

        sql += " ORDER BY nbCompe"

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


        iNivelUsuario = Nivel_Usuario

        Select Case iNivelUsuario
            Case 99
            Case Else
        End Select

        ' Columns are sized and styled by name, so the select list must keep nbDeporte, idCompe
        ' and nbCompe.
        dgv.Columns("nbDeporte").Width = 50
        dgv.Columns("idCompe").Width = 50
        dgv.Columns("nbCompe").Width = 265
        dgv.Columns("nbDeporte").Visible = True

        ' When a single sport is chosen, every row shares it, so its column is hidden.
        If iDep > 0 Then
            dgv.Columns("nbDeporte").Visible = False
        End If

        dgv.Columns("idCompe").DefaultCellStyle.BackColor = Color.SkyBlue
        dgv.Columns("idCompe").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        dgv.ClearSelection()
    End Sub
	'***********************************************************************************
	'carga el datagrid de Competiciones UniqueID
	'***********************************************************************************
	Public Sub Cargar_CompeticionesUID_DataGrid(ByVal dgv As DataGridView, ByVal iDep As Short, ByVal sWhere As String)

		Dim ds As New DataSet
		Dim sql As String = ""
		Dim iNivelUsuario As Short

		sql = ""

		sql = "SELECT idCompeUnico"
		sql += ", nbCompe"
		sql += ", idCompeOpta"
		sql += ", idDeporte"

		sql += " FROM CompeticionesUID"
		sql += " WHERE idCompeUnico > 0"

		' Here iDep filters on the CompeticionesUID table's own idDeporte. Unlike the main
		' competitions grid, a trimmed-empty sWhere adds nothing.
		If iDep > 0 Then
			sql += " AND idDeporte = " & Trim(iDep)
		End If

		If Trim(sWhere) <> "" Then
			sql += " " & sWhere
		End If

		sql += " ORDER BY nbCompe"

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


		iNivelUsuario = Nivel_Usuario

		Select Case iNivelUsuario
			Case 99
			Case Else
		End Select

		dgv.Columns("idCompeUnico").Width = 50
		dgv.Columns("nbCompe").Width = 265

		dgv.Columns("idCompeUnico").DefaultCellStyle.BackColor = Color.SkyBlue
		dgv.Columns("idCompeUnico").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

		dgv.ClearSelection()
	End Sub
	'***********************************************************************************
	'carga el datagrid de las clasificaciones de las competiciones
	'***********************************************************************************
	Public Sub Cargar_Competiciones_CLF_DataGrid(ByVal dgv As DataGridView, ByVal iCom As Integer, ByVal sWhere As String)

		Dim ds As New DataSet
		Dim sql As String = ""
		Dim iNivelUsuario As Short

		sql = ""

        'idCompe, nbClasi, DesdePuesto, HastaPuesto, nbFase, Grupo, nbCompe, CodFase, CLF.idCompeUnico, idClasi, idAuto
        sql = "SELECT  idCompe"
		' Classification and phase names come from Conceptos types 29 and 22. The left joins keep
		' rows whose concept is missing, with those names empty.
		sql += ", IFNULL(DES.nbConcepto,'') as nbClasi"
		sql += ", DesdePuesto"
		sql += ", HastaPuesto"
		sql += ", IFNULL(FAS.nbConcepto,'') as nbFase"
        sql += ", Grupo"
		sql += ", nbCompe"
        sql += ", CodFase"
		sql += ", CLF.idCompeUnico"
		sql += ", idClasi"
		sql += ", idAuto"

		sql += " FROM CompeticionesCLF CLF"
		' Competitions are matched through idCompeUnico, so a CLF row gives one output row per
		' competition sharing that id. A row with none gets NULL idCompe and nbCompe.
		sql += " LEFT OUTER JOIN Competiciones COM ON COM.idCompeUnico = CLF.idCompeUnico"
		sql += " LEFT OUTER JOIN Conceptos DES ON DES.idConcepto = CLF.idClasi"
		sql += "                              AND DES.idTipo     = 29"
		sql += " LEFT OUTER JOIN Conceptos FAS ON FAS.idConcepto = CLF.CodFase"
		sql += "                              AND FAS.idTipo     = 22"
        sql += " WHERE CLF.idCompeUnico > 0 "
        ' Only rows whose idEstado is 0 are listed, and any sWhere is added after this condition.
        sql += "   AND idEstado = " & Trim(0)
        If sWhere <> "" Then
            sql += " " & sWhere
        End If
        ' Within each competition, higher phase codes come first, then rows sort by group and by
        ' starting position.
        sql += " ORDER BY idCompe, CodFase DESC, Grupo, DesdePuesto"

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

		iNivelUsuario = Nivel_Usuario

		Select Case iNivelUsuario
			Case 99
			Case Else
		End Select

		dgv.Columns("idCompe").Width = 50
		dgv.Columns("nbCompe").Width = 265
		
		dgv.Columns("idCompe").DefaultCellStyle.BackColor = Color.SkyBlue
		dgv.Columns("idCompe").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        ' Both position bounds are centred like the id column.
        dgv.Columns("DesdePuesto").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        dgv.Columns("HastaPuesto").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter


        dgv.ClearSelection()
    End Sub
    '***********************************************************************************
    'nombre corto de la competicion para cabeceras y celdas: sin la parte entre parentesis
    'ej.: "Liga Juvenil (2023-2024)" da "Liga Juvenil"
    '***********************************************************************************
    Public Function Reducir_Decripcion_Competicion(ByVal nbCompe As String) As String
        ' Appending "" turns Nothing into empty text before trimming.
        Dim sNombre As String = Trim(nbCompe & "")
        ' InStr > 1 requires at least one character before the parenthesis, so a name starting
        ' with "(" or having none is kept whole. For example, in "Copa (B)" the "(" is at position
        ' 6, Mid takes characters 1 to 5, "Copa ", and Trim gives "Copa".
        If InStr(sNombre, "(") > 1 Then sNombre = Trim(Mid(sNombre, 1, InStr(sNombre, "(") - 1))
        Return sNombre
    End Function
    '***********************************************************************************
    'nombre corto del deporte (Array_Deportes, cargado por Cargar_Deportes), reducido igual
    'que las competiciones; sin descripcion, sus siglas
    '***********************************************************************************
    Public Function Reducir_Decripcion_Deporte(ByVal idDeporte As Integer) As String
        ' Array_Deportes is indexed directly by idDeporte, so the id must lie within its bounds or
        ' the lookup throws.
        If Trim(Array_Deportes(idDeporte).sDes & "") = "" Then Return Trim(Array_Deportes(idDeporte).sSig & "")
        Return Reducir_Decripcion_Competicion(Array_Deportes(idDeporte).sDes)
    End Function
End Module
