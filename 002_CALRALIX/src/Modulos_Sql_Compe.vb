' Loads competition data from the MySQL database over the shared odbcMysql connection into Windows
' Forms combo boxes and grids, and rebuilds a competition's team and player membership tables from
' its fixture calendar. Every loader builds its SELECT by string concatenation, adds optional
' filters for sport and state, then appends the caller's sWhere text as is, so that text must
' begin with a connector such as AND. Cargar_Competiciones_Listas_Datagrid_Cabeceras must run on a
' grid before Cargar_Competiciones_Listas_Datagrid fills it, because rows are written by column
' index. GenerarCompeticionUsandoCalendario drives the two Generar_Competicion_* routines once per
' team when bJugadores is True. All three writers mark existing rows with idEstado 99, reset the
' rows still present to 0, and then delete what is left at 99. Any query error shows a message box
' and leaves the routine at once.
Option Explicit On

Module Modulos_sql_Compe
    Public Sub Cargar_Competiciones_Combo(ByVal controlCombo As ComboBox, ByVal iDep As Integer, ByVal iEstado As Short, ByVal sCampoIndice2 As String, ByVal iTipoEqu As Short, ByVal sWhere As String, bTodas As Boolean)
        'pasamos en sCampoIndice2 la pabrevitura donde grabar con el valor de la competarrayser
        '-------------------------------------------------------------------------------------------
        Dim idDeporteAnt As Short = 0

        controlCombo.Items.Clear()

        Dim i As Integer
        Dim dataAdapter As System.Data.Odbc.OdbcDataAdapter
        Dim dataTable As DataTable
        ' The column named by sCampoIndice2 is added to the SELECT and later read back by the same
        ' name, so it must be a real column of Competiciones or of the joined Conceptos.
        Dim sqltmp As String = " SELECT idDeporte"
        sqltmp = sqltmp & ", nbCompe"
        sqltmp = sqltmp & ", idCompe"
        sqltmp = sqltmp & ", IFNULL(DEP.nbConcepto,'') as nbDeporte"
        sqltmp = sqltmp & ", Temporada"
        sqltmp = sqltmp & ", " & sCampoIndice2

        sqltmp = sqltmp & " FROM Competiciones COM "

        ' The LEFT JOIN keeps competitions that have no matching Conceptos row of idTipo 4, and
        ' IFNULL turns their missing sport name into an empty string.
        sqltmp = sqltmp & " LEFT OUTER JOIN Conceptos DEP ON DEP.idConcepto = COM.idDeporte"
        sqltmp = sqltmp & "                                  AND DEP.idTipo = 4"

        sqltmp = sqltmp & " WHERE idCompe > 0"
        ' iDep acts as a three-way switch. Above 0 it filters to that sport, 0 applies no filter
        ' and adds no separators, and below 0 applies no filter but adds a separator per sport in
        ' the loop below.
        If iDep > 0 Then
            sqltmp = sqltmp & " AND idDeporte = " & Trim(iDep)
        End If
        ' Here -1 means no state filter, and any other value, negative ones included, is matched
        ' exactly. This differs from the grid loaders, which filter only when iEstado is 0 or
        ' more.
        If iEstado <> -1 Then
            sqltmp = sqltmp & " AND idEstado = " & Trim(iEstado)
        End If
        If iTipoEqu <> -1 Then
            sqltmp = sqltmp & " AND idTipoEquipo = " & Trim(iTipoEqu)
        End If

        If Trim(sWhere) <> "" Then
            sqltmp = sqltmp & " " & Trim(sWhere)
        End If

        ' Ordering by idDeporte first keeps each sport's competitions contiguous, which the
        ' separator logic depends on.
        sqltmp = sqltmp & " ORDER BY idDeporte, nbCompe"

        controlCombo.Items.Clear()
        controlCombo.Text = ""
        ' [TODAS] goes in before the query runs, so it remains the only item if the query fails or
        ' returns no rows.
        If bTodas = True Then
            controlCombo.Items.Add(New addLista("[TODAS]", -99, 0))
        End If

        dataTable = New DataTable
        Try
            ' The adapter opens and closes the connection itself if it is closed. When the query
            ' fails, the combo keeps only the items already added.
            dataAdapter = New System.Data.Odbc.OdbcDataAdapter(sqltmp, odbcMysql)
            dataAdapter.Fill(dataTable)
            dataAdapter.Dispose()
        Catch excepcion As Exception
            MsgBox(", sqltmp = " & sqltmp & ". Err: " & excepcion.ToString)
            Exit Sub
        End Try

        For i = 0 To dataTable.Rows.Count - 1
            ' Separator rows carry the negated sport id, so callers can tell them apart from
            ' competitions, whose ids are always positive here because of the idCompe > 0 filter.
            ' For example, with iDep = -1 and rows of sports 3, 3 and 5, the items are -3, compe,
            ' compe, -5, compe.
            If idDeporteAnt <> dataTable.Rows(i).Item("idDeporte") And iDep < 0 Then
                controlCombo.Items.Add(New addLista("----------- " & Trim(dataTable.Rows(i).Item("nbDeporte")) & " -------------", -1 * dataTable.Rows(i).Item("idDeporte"), 0))
            End If

            ' Each competition item carries its name, its idCompe and the value of the
            ' sCampoIndice2 column. Separator items carry 0 in that third slot.
            controlCombo.Items.Add(New addLista(Trim(dataTable.Rows(i).Item("nbCompe")), dataTable.Rows(i).Item("idCompe"), dataTable.Rows(i).Item(sCampoIndice2)))

            ' The assignment converts the row's idDeporte to a Short, so ids above 32767 would
            ' raise an overflow error here.
            idDeporteAnt = dataTable.Rows(i).Item("idDeporte")
        Next i

        dataTable = Nothing

        ' When bTodas is set, [TODAS] at index 0 becomes the default selection.
        If bTodas = True Then
            controlCombo.SelectedIndex = 0
        End If
        ' With exactly one item it is selected automatically. When bTodas is True and no rows came
        ' back, that one item is [TODAS].
        If controlCombo.Items.Count = 1 Then
            controlCombo.SelectedIndex = 0
        End If


    End Sub

    ''' <summary>
    ''' Works like Cargar_Competiciones_Combo, but each item carries a two-element list of
    ''' idTipoEquipo followed by Division instead of a single extra column. It also takes no extra
    ''' WHERE text.
    ''' </summary>
    Public Sub Cargar_Competiciones_Combo_Array(ByVal controlCombo As ComboBox, ByVal iDep As Integer, ByVal iEstado As Short, ByVal iTipoEqu As Short, ByVal bTodas As Boolean)
        'EN ESTA FUNCION PASAMOS UN ARRAY CON EL idTipoEquipo y Division. Se cracteriqa en el ultimo parametro de la tabla. Un 1 el idTipoEquipo y dos la Division
        '-------------------------------------------------------------------------------------------
        Dim sCampoIndice2 As New ArrayList
        Dim idDeporteAnt As Short = 0

        controlCombo.Items.Clear()

        Dim i As Integer
        Dim dataAdapter As System.Data.Odbc.OdbcDataAdapter
        Dim dataTable As DataTable
        Dim sqltmp As String = " SELECT idDeporte"
        sqltmp = sqltmp & ", nbCompe"
        sqltmp = sqltmp & ", idCompe"
        sqltmp = sqltmp & ", IFNULL(DEP.nbConcepto,'') as nbDeporte"
        sqltmp = sqltmp & ", Temporada"
        sqltmp = sqltmp & ", idTipoEquipo"
        sqltmp = sqltmp & ", Division"

        sqltmp = sqltmp & " FROM Competiciones COM "

        sqltmp = sqltmp & " LEFT OUTER JOIN Conceptos DEP ON DEP.idConcepto = COM.idDeporte"
        sqltmp = sqltmp & "                                  AND DEP.idTipo = 4"

        sqltmp = sqltmp & " WHERE idCompe > 0"
        If iDep > 0 Then
            sqltmp = sqltmp & " AND idDeporte = " & Trim(iDep)
        End If
        If iEstado <> -1 Then
            sqltmp = sqltmp & " AND idEstado = " & Trim(iEstado)
        End If
        If iTipoEqu <> -1 Then
            sqltmp = sqltmp & " AND idTipoEquipo = " & Trim(iTipoEqu)
        End If

        sqltmp = sqltmp & " ORDER BY idDeporte, nbCompe"

        controlCombo.Items.Clear()
        controlCombo.Text = ""
        ' [TODAS] gets the list {0, 0}, so callers reading its two values see zeros, not missing
        ' data.
        If bTodas = True Then
            sCampoIndice2 = New ArrayList
            sCampoIndice2.Add(0)
            sCampoIndice2.Add(0)
            controlCombo.Items.Add(New addListaIntArray("[TODAS]", -99, sCampoIndice2))
        End If

        dataTable = New DataTable
        Try
            dataAdapter = New System.Data.Odbc.OdbcDataAdapter(sqltmp, odbcMysql)
            dataAdapter.Fill(dataTable)
            dataAdapter.Dispose()
        Catch excepcion As Exception
            MsgBox(", sqltmp = " & sqltmp & ". Err: " & excepcion.ToString)
            Exit Sub
        End Try

        For i = 0 To dataTable.Rows.Count - 1
            ' Separators follow the same rule as in the single-value combo, with a negated sport
            ' id and a {0, 0} list.
            If idDeporteAnt <> dataTable.Rows(i).Item("idDeporte") And iDep < 0 Then
                sCampoIndice2 = New ArrayList
                sCampoIndice2.Add(0)
                sCampoIndice2.Add(0)
                controlCombo.Items.Add(New addListaIntArray("----------- " & Trim(dataTable.Rows(i).Item("nbDeporte")) & " -------------", -1 * dataTable.Rows(i).Item("idDeporte"), sCampoIndice2))
            End If
            ' Element 0 is idTipoEquipo and element 1 is Division, the order the caller has to
            ' rely on.
            sCampoIndice2 = New ArrayList
            sCampoIndice2.Add(dataTable.Rows(i).Item("idTipoEquipo"))
            sCampoIndice2.Add(dataTable.Rows(i).Item("Division"))
            controlCombo.Items.Add(New addListaIntArray(Trim(dataTable.Rows(i).Item("nbCompe")), dataTable.Rows(i).Item("idCompe"), sCampoIndice2))

            idDeporteAnt = dataTable.Rows(i).Item("idDeporte")
        Next i

        dataTable = Nothing

        If bTodas = True Then
            controlCombo.SelectedIndex = 0
        End If
        ' An exactly-one-item list is auto-selected, the same way as in the other combo loader.
        If controlCombo.Items.Count = 1 Then
            controlCombo.SelectedIndex = 0
        End If


    End Sub

    ''' <summary>
    ''' Binds the full set of Competiciones columns to dgv as a read-only view, filtered by state
    ''' and sport. Only a few display columns get explicit widths and styles afterwards.
    ''' </summary>
    Public Sub Cargar_Competiciones_DataGrid(ByVal dgv As DataGridView, ByVal iDep As Short, ByVal iEstado As Short, ByVal sWhere As String)
        Dim dtsOEG As New DataSet
        Dim sSQL As String = ""

        ' The sport shows as the Conceptos abbreviation (abrConcepto), not the full name used by
        ' the combos.
        sSQL = "SELECT IFNULL(DEP.abrConcepto,'') as nbDeporte"
        sSQL = sSQL & ", idCompe"
        sSQL = sSQL & ", nbCompe"

        sSQL = sSQL & ", nbCompeOficial"
        sSQL = sSQL & ", Temporada"
        sSQL = sSQL & ", idTipoCompe"
        sSQL = sSQL & ", idTipoEquipo"
        sSQL = sSQL & ", Division"
        sSQL = sSQL & ", Pais"
        sSQL = sSQL & ", chkNacional"
        sSQL = sSQL & ", opcResultados"
        sSQL = sSQL & ", opcClasificacion"
        sSQL = sSQL & ", opcCarrusel"
        sSQL = sSQL & ", PuntosGanar"
        sSQL = sSQL & ", PuntosEmpatar"
        sSQL = sSQL & ", PuntosPerder"
        sSQL = sSQL & ", NTitulares"
        sSQL = sSQL & ", NReservas"
        sSQL = sSQL & ", Cambios"
        sSQL = sSQL & ", Njornadas"
        sSQL = sSQL & ", opcAgencia"
        sSQL = sSQL & ", PaginaWeb"
        sSQL = sSQL & ", idEstado"

        sSQL = sSQL & ", COM.idDeporte"
        sSQL = sSQL & ", chkOndenOctavos"
        sSQL = sSQL & ", chkPF5"

        sSQL = sSQL & ", idTipoClasificacion"
        sSQL = sSQL & ", idTipoPrevia"

        sSQL = sSQL & ", idCompeUnico"
        sSQL = sSQL & ", idTipoFicha"

        sSQL = sSQL & ", idCategoriaAgenda"

        sSQL = sSQL & ", FechaInicio"
        sSQL = sSQL & ", FechaFin"

        sSQL = sSQL & ", InfoAdicional"

        sSQL = sSQL & ", idCompeOpta"
        sSQL = sSQL & ", idSeasonOpta"
        sSQL = sSQL & ", idDirectosOpta"

        sSQL = sSQL & ", bdPruebas"

        sSQL = sSQL & ", JornadaInicio"

        sSQL = sSQL & ", idTipoEstadio"
        sSQL = sSQL & ", NVersionCal"

        sSQL = sSQL & ", usrAlta"
        sSQL = sSQL & ", usrModif"
        sSQL = sSQL & ", usrCrea"

        sSQL = sSQL & ", idTemporada"

        sSQL = sSQL & ", idCategoria"

        sSQL = sSQL & ", idCompeGsmUnico"

        sSQL = sSQL & ", idSeasonGsm"
        sSQL = sSQL & ", idCompeSDAPI"

        ' FechaInicio is read as an 8-character string in year, month, day order and rebuilt as
        ' day-month-year. For example, "abcdefgh" becomes "gh-ef-abcd", and an empty string stays
        ' empty.
        sSQL = sSQL & ", CASE FechaInicio "
        sSQL = sSQL & "    WHEN '' THEN ''"
        sSQL = sSQL & "    ELSE CONCAT(SUBSTRING(FechaInicio,7,2) ,'-', SUBSTRING(FechaInicio,5,2), '-' , SUBSTRING(FechaInicio,1,4))"
        sSQL = sSQL & "  END as FechaInicioDMA"

        sSQL = sSQL & ", CASE FechaFin "
        sSQL = sSQL & "    WHEN '' THEN ''"
        sSQL = sSQL & "    ELSE CONCAT(SUBSTRING(FechaFin,7,2) ,'-', SUBSTRING(FechaFin,5,2), '-' , SUBSTRING(FechaFin,1,4))"
        sSQL = sSQL & "  END as FechaFinDMA"

        sSQL = sSQL & " FROM Competiciones COM"

        sSQL = sSQL & " LEFT OUTER JOIN Conceptos DEP ON DEP.idConcepto = COM.idDeporte"
        sSQL = sSQL & "                              AND DEP.idTipo     = 4"

        sSQL = sSQL & " WHERE idCompe > 0"
        ' Unlike the combo loaders, any negative iEstado here means no state filter.
        If iEstado >= 0 Then
            sSQL = sSQL & " AND idEstado = " & Trim(iEstado)
        End If
        ' Both tables are joined, so idDeporte is qualified with COM to avoid an ambiguous column
        ' reference.
        If iDep > 0 Then
            sSQL = sSQL & " AND COM.idDeporte = " & Trim(iDep)
        End If
        If sWhere <> "" Then
            sSQL = sSQL & " " & sWhere
        End If

        ' The sort puts competitions of one sport together, alphabetically within that sport.
        sSQL = sSQL & " ORDER BY COM.idDeporte, nbCompe"


        ' The shared odbcAdapter variable is overwritten on each call, not a local one.
        odbcAdapter = New System.Data.Odbc.OdbcDataAdapter(sSQL, odbcMysql)
        Try
            odbcAdapter.Fill(dtsOEG)

            ' Binding the DefaultView lets the grid display the table. If Fill throws, DataSource
            ' is not reassigned and the column formatting below is skipped.
            dgv.DataSource = dtsOEG.Tables(0).DefaultView
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Exit Sub
        End Try
        ' These settings make the bound grid display-only. No rows can be added, deleted or
        ' reordered by column drag.
        dgv.RowHeadersVisible = False
        dgv.AllowUserToAddRows = False
        dgv.AllowUserToDeleteRows = False
        dgv.AllowUserToOrderColumns = False
        dgv.ReadOnly = True

        Dim iNivelUsuario As Short = Nivel_Usuario

        ' Columns are looked up by the aliases in the SELECT. Renaming or removing nbDeporte,
        ' idCompe or nbCompe in the query makes these lookups fail.
        dgv.Columns("nbDeporte").Width = 50
        dgv.Columns("idCompe").Width = 50
        dgv.Columns("nbCompe").Width = 265
        dgv.Columns("nbDeporte").Visible = True
        ' When a single sport is chosen, the sport column carries the same value on every row, so
        ' it is hidden.
        If iDep > 0 Then
            dgv.Columns("nbDeporte").Visible = False
        End If

        dgv.Columns("idCompe").DefaultCellStyle.BackColor = Color.SkyBlue
        dgv.Columns("idCompe").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        dgv.ClearSelection()

    End Sub

    ''' <summary>
    ''' Lists the CompeticionesUID rows alphabetically, optionally for one sport, with the same
    ''' read-only grid setup as the main competition grid.
    ''' </summary>
    Public Sub Cargar_CompeticionesUID_DataGrid(ByVal dgv As DataGridView, ByVal iDep As Short, ByVal sWhere As String)
        Dim dtsOEG As New DataSet
        Dim sSQL As String = ""

        sSQL = "SELECT idCompeUnico"
        sSQL = sSQL & ", nbCompe"
        sSQL = sSQL & ", idCompeOpta"
        sSQL = sSQL & ", idDeporte"
        sSQL = sSQL & ", idTipoEquipo"
        sSQL = sSQL & ", idCompeGSMUnico"

        sSQL = sSQL & " FROM CompeticionesUID"

        ' The idCompeUnico > 0 condition exists so the optional filters can always be joined with
        ' AND.
        sSQL = sSQL & " WHERE idCompeUnico > 0"
        If iDep > 0 Then
            sSQL = sSQL & " AND idDeporte = " & Trim(iDep)
        End If
        If Trim(sWhere) <> "" Then
            sSQL = sSQL & " " & sWhere
        End If

        sSQL = sSQL & " ORDER BY nbCompe"


        ' The shared odbcAdapter is reused. On failure the grid keeps its previous DataSource and
        ' formatting.
        odbcAdapter = New System.Data.Odbc.OdbcDataAdapter(sSQL, odbcMysql)
        Try
            odbcAdapter.Fill(dtsOEG)

            dgv.DataSource = dtsOEG.Tables(0).DefaultView
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Exit Sub
        End Try
        dgv.RowHeadersVisible = False
        dgv.AllowUserToAddRows = False
        dgv.AllowUserToDeleteRows = False
        dgv.AllowUserToOrderColumns = False
        dgv.ReadOnly = True

        Dim iNivelUsuario As Short = Nivel_Usuario

        ' idCompeUnico and nbCompe must stay in the SELECT under these names for the width and
        ' style lookups to work.
        dgv.Columns("idCompeUnico").Width = 50
        dgv.Columns("nbCompe").Width = 265

        dgv.Columns("idCompeUnico").DefaultCellStyle.BackColor = Color.SkyBlue
        dgv.Columns("idCompeUnico").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        dgv.ClearSelection()

    End Sub
    ''' <summary>
    ''' Shows the per-season detail rows of CompeticionesUID_Detalle, optionally limited to a set of
    ''' idCompeUnico values, newest season first.
    ''' </summary>
    Public Sub Cargar_Competiciones_HIS_DataGrid(ByVal dgv As DataGridView, ByVal iDep As Short, ByVal sidUnico As String, ByVal sWhere As String)
        Dim dtsOEG As New DataSet
        ' Every column is aliased to a plain name, so the grid's column names match the names used
        ' for formatting below, whichever table they come from.
        Dim sSQL As String = "SELECT DET.Temporada as Temporada"
        sSQL = sSQL & ", DET.idCompe as idCompe"
        sSQL = sSQL & ", DET.nbCompe as nbCompe"
        sSQL = sSQL & ", DET.idCompeUnico as idCompeUnico"
        sSQL = sSQL & ", DET.id as id"
        sSQL = sSQL & ", COM.idDeporte as idDeporte"

        sSQL = sSQL & " FROM CompeticionesUID_Detalle DET"

        sSQL = sSQL & " LEFT OUTER JOIN CompeticionesUID COM ON COM.idCompeUnico = DET.idCompeUnico"
        ' Rows with a NULL Temporada are dropped. The condition also gives the optional filters a
        ' WHERE to attach to with AND.
        sSQL = sSQL & " WHERE Temporada IS NOT NULL"

        ' sidUnico is placed inside IN (...) as typed, so it must be a comma-separated list of
        ' ids. For example, "12,40" gives IN (12,40). An empty or blank string leaves out the
        ' filter.
        If Trim(sidUnico) <> "" Then
            sSQL = sSQL & " AND DET.idCompeUnico IN (" & Trim(sidUnico) & ")"
        End If
        If Trim(sWhere) <> "" Then
            sSQL = sSQL & " " & sWhere
        End If

        ' DESC on Temporada puts the latest season at the top. Ties are broken by idCompe and then
        ' by name.
        sSQL = sSQL & " ORDER BY  DET.Temporada DESC,  DET.idCompe,  DET.nbCompe"

        odbcAdapter = New System.Data.Odbc.OdbcDataAdapter(sSQL, odbcMysql)
        Try
            odbcAdapter.Fill(dtsOEG)

            dgv.DataSource = dtsOEG.Tables(0).DefaultView
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Exit Sub
        End Try
        dgv.RowHeadersVisible = False
        dgv.AllowUserToAddRows = False
        dgv.AllowUserToDeleteRows = False
        dgv.AllowUserToOrderColumns = False
        dgv.ReadOnly = True

        Dim iNivelUsuario As Short = Nivel_Usuario

        ' Temporada, nbCompe and idCompe must exist under these names in the bound view for these
        ' lookups to succeed.
        dgv.Columns("Temporada").Width = 100
        dgv.Columns("nbCompe").Width = 330

        dgv.Columns("Temporada").DefaultCellStyle.BackColor = Color.SkyBlue
        dgv.Columns("Temporada").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        dgv.Columns("idCompe").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        dgv.ClearSelection()

    End Sub

    ''' <summary>
    ''' Lists classification bands (from-position to-position, phase and group) of CompeticionesCLF
    ''' for active competitions, with the band and phase names resolved through Conceptos.
    ''' </summary>
    Public Sub Cargar_Competiciones_CLF_DataGrid(ByVal dgv As DataGridView, ByVal iCom As Integer, ByVal sWhere As String)
        Dim dtsOEG As New DataSet
        Dim sSQL As String = ""

        ' idCompe and nbCompe come from Competiciones, joined on idCompeUnico. A CLF row whose
        ' unique id has no competition would have NULLs there, but the idEstado = 0 condition
        ' below excludes such rows.
        sSQL = "SELECT  idCompe"

        sSQL = sSQL & ", IFNULL(DES.nbConcepto,'') as nbClasi"

        sSQL = sSQL & ", DesdePuesto"
        sSQL = sSQL & ", HastaPuesto"


        sSQL = sSQL & ", IFNULL(FAS.nbConcepto,'') as nbFase"

        sSQL = sSQL & ", Grupo"
        sSQL = sSQL & ", nbCompe"
        sSQL = sSQL & ", CodFase"
        sSQL = sSQL & ", CLF.idCompeUnico"
        sSQL = sSQL & ", idClasi"
        sSQL = sSQL & ", idAuto"

        sSQL = sSQL & " FROM CompeticionesCLF CLF"

        ' Every Competiciones row that shares the idCompeUnico produces its own output row, so one
        ' band can be listed under several competitions.
        sSQL = sSQL & " LEFT OUTER JOIN Competiciones COM ON COM.idCompeUnico = CLF.idCompeUnico"

        sSQL = sSQL & " LEFT OUTER JOIN Conceptos DES ON DES.idConcepto = CLF.idClasi"
        sSQL = sSQL & "                              AND DES.idTipo     = 29"  'Competiciones.COM_CLASIFICACION_SUBGRUPOS.CODTIPO


        sSQL = sSQL & " LEFT OUTER JOIN Conceptos FAS ON FAS.idConcepto = CLF.CodFase"
        sSQL = sSQL & "                              AND FAS.idTipo     = 22"  'Competiciones.COMP_FASES.CODTIPO

        ' Only rows with a positive idCompeUnico are listed.
        sSQL = sSQL & " WHERE CLF.idCompeUnico > 0 "

        ' Trim(0) yields "0", so the state filter is fixed at 0 whatever the caller passes.
        sSQL = sSQL & "   AND idEstado = " & Trim(0)
        If sWhere <> "" Then
            sSQL = sSQL & " " & sWhere
        End If

        ' CodFase DESC lists higher phase codes first within each competition. Within a group,
        ' bands are sorted by starting position.
        sSQL = sSQL & " ORDER BY idCompe, CodFase DESC, Grupo, DesdePuesto"


        odbcAdapter = New System.Data.Odbc.OdbcDataAdapter(sSQL, odbcMysql)
        Try
            odbcAdapter.Fill(dtsOEG)

            dgv.DataSource = dtsOEG.Tables(0).DefaultView
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Exit Sub
        End Try
        dgv.RowHeadersVisible = False
        dgv.AllowUserToAddRows = False
        dgv.AllowUserToDeleteRows = False
        dgv.AllowUserToOrderColumns = False
        dgv.ReadOnly = True

        Dim iNivelUsuario As Short = Nivel_Usuario

        ' The formatting depends on the idCompe, nbCompe, DesdePuesto and HastaPuesto column names
        ' produced by the query.
        dgv.Columns("idCompe").Width = 50
        dgv.Columns("nbCompe").Width = 265

        dgv.Columns("idCompe").DefaultCellStyle.BackColor = Color.SkyBlue
        dgv.Columns("idCompe").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        dgv.Columns("DesdePuesto").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        dgv.Columns("HastaPuesto").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        dgv.ClearSelection()

    End Sub

    ''' <summary>
    ''' Fills an unbound grid, set up beforehand by Cargar_Competiciones_Listas_Datagrid_Cabeceras,
    ''' with one row per competition. Every row gets the same button caption.
    ''' </summary>
    Public Sub Cargar_Competiciones_Listas_Datagrid(ByVal dgv As DataGridView, ByVal iDep As Short, ByVal iEstado As Short, ByVal sWhere As String, ByVal sTextoBoton As String)

        Dim i As Integer
        Dim dataAdapter As System.Data.Odbc.OdbcDataAdapter
        Dim dataTable As DataTable
        Dim sqltmp As String = ""
        sqltmp = "SELECT IFNULL(DEP.abrConcepto,'') as nbDeporte"
        sqltmp = sqltmp & ", idCompe"
        sqltmp = sqltmp & ", nbCompe"

        sqltmp = sqltmp & " FROM Competiciones COM"

        sqltmp = sqltmp & " LEFT OUTER JOIN Conceptos DEP ON DEP.idConcepto = COM.idDeporte"
        sqltmp = sqltmp & "                              AND DEP.idTipo     = 4"

        ' The state and sport filters follow the grid-loader convention, where a negative iEstado
        ' or an iDep of 0 or less means no filter.
        sqltmp = sqltmp & " WHERE idCompe > 0"
        If iEstado >= 0 Then
            sqltmp = sqltmp & " AND idEstado = " & Trim(iEstado)
        End If
        If iDep > 0 Then
            sqltmp = sqltmp & " AND COM.idDeporte = " & Trim(iDep)
        End If

        If sWhere <> "" Then
            sqltmp = sqltmp & " " & sWhere
        End If

        sqltmp = sqltmp & " ORDER BY nbCompe"

        ' Existing rows are cleared before the query runs, so a failed query leaves the grid
        ' empty, not stale.
        dgv.Rows.Clear()

        dataTable = New DataTable
        Try
            dataAdapter = New System.Data.Odbc.OdbcDataAdapter(sqltmp, odbcMysql)
            dataAdapter.Fill(dataTable)
            dataAdapter.Dispose()
        Catch excepcion As Exception
            MsgBox(", sqltmp = " & sqltmp & ". Err: " & excepcion.ToString)
            Exit Sub
        End Try

        ' Each new row is appended at the end, so RowCount - 1 is its index.
        For i = 0 To dataTable.Rows.Count - 1
            dgv.Rows.Add()

            ' The columns are indexed by position. 0 is idCompe, 1 is the name, 2 is the button
            ' column with caption sTextoBoton, and 3 is the sport abbreviation. The grid needs at
            ' least four columns in this order.
            dgv(1, dgv.RowCount - 1).Value = Trim(dataTable.Rows(i).Item("nbCompe"))
            dgv(0, dgv.RowCount - 1).Value = Trim(dataTable.Rows(i).Item("idCompe"))
            dgv(3, dgv.RowCount - 1).Value = Trim(dataTable.Rows(i).Item("nbDeporte"))
            dgv(2, dgv.RowCount - 1).Value = sTextoBoton
        Next i

        dataTable = Nothing

        dgv.ClearSelection()

    End Sub

    ''' <summary>
    ''' Builds the fixed column layout that Cargar_Competiciones_Listas_Datagrid writes into. Each
    ''' call adds another set of columns, so it should run once per grid.
    ''' </summary>
    Public Sub Cargar_Competiciones_Listas_Datagrid_Cabeceras(ByVal dgv As DataGridView, ByVal bReadOnly As Boolean)

        ' Sixteen columns are created, named C0 to C15, all 40 wide at first. Only the first four
        ' get captions, and only the first three get their widths changed.
        Dim iNumerodecolumnas As Short = 16
        Dim newColumn(iNumerodecolumnas - 1) As DataGridViewColumn

        dgv.RowHeadersVisible = False
        dgv.AllowUserToAddRows = False
        dgv.AllowUserToDeleteRows = False
        dgv.AllowUserToOrderColumns = False
        dgv.ReadOnly = bReadOnly

        ' Index 2 is the only button column, the one that Cargar_Competiciones_Listas_Datagrid
        ' fills with sTextoBoton.
        For i As Short = 0 To newColumn.Length - 1
            If i = 2 Then
                newColumn(i) = New DataGridViewButtonColumn()
            Else
                newColumn(i) = New DataGridViewTextBoxColumn()
            End If

            newColumn(i).Name = "C" & Trim(i)
            newColumn(i).Width = 40

        Next

        ' AddRange appends the columns after any that already exist, so the positional indices
        ' used below assume an empty grid.
        dgv.Columns.AddRange(newColumn)

        ' Column 2 keeps its default header, since it holds the button and has no caption set.
        dgv.Columns(0).HeaderText = "idCompe"
        dgv.Columns(1).HeaderText = "Competición"
        dgv.Columns(3).HeaderText = "Deporte"

        dgv.Columns(0).Width = 50
        dgv.Columns(1).Width = 265
        dgv.Columns(2).Width = 70

        dgv.Columns(0).DefaultCellStyle.BackColor = Color.SkyBlue
        dgv.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

    End Sub

    ''' <summary>
    ''' True only when Garbeto_Gsm holds a row for idCompe; a query error shows a message and
    ''' returns False.
    ''' </summary>
    Public Function ComprobarSiBienCasada(ByVal idCompe As Integer, ByVal idCompeSDAPI As String) As Boolean
        ComprobarSiBienCasada = False
        Dim sqlTmpth As String
        Dim dtTable As DataTable
        Dim daDataAdapter As Odbc.OdbcDataAdapter

        sqlTmpth = ""
        ' idCompe is an Integer, so Trim turns it into plain digits for the SQL text.
        sqlTmpth = "SELECT idCompe FROM Garbeto_Gsm WHERE idCompe = " & Trim(idCompe)

        dtTable = New DataTable
        Try
            daDataAdapter = New Odbc.OdbcDataAdapter(sqlTmpth, odbcMysql)
            daDataAdapter.Fill(dtTable)
            daDataAdapter.Dispose()
        Catch excepcion As Exception
            MsgBox(", sqltmp = " & sqlTmpth & ". Err: " & excepcion.ToString)
            Exit Function
        End Try
        ' Any row counts, and duplicates for the same idCompe make no difference.
        If dtTable.Rows.Count > 0 Then
            ComprobarSiBienCasada = True
        Else
            ComprobarSiBienCasada = False
        End If

        dtTable = Nothing

    End Function

    ''' <summary>
    ''' Syncs EquiposTemporadas for one competition with the distinct teams found in its Calendario
    ''' fixtures. Teams that are no longer scheduled are removed, and the player routines run for
    ''' each team when bJugadores is True.
    ''' </summary>
    Public Sub GenerarCompeticionUsandoCalendario(ByVal idCompe As Integer, bJugadores As Boolean)
        Dim sqlTmp As String
        Dim dtTable, dtTable2 As DataTable
        Dim daDataAdapter As Odbc.OdbcDataAdapter
        Dim i As Integer

        Dim iDivision As Integer
        Dim idDeporte As Integer
        Dim Temporada As Integer
        Dim idTipoEquipo As Integer
        Dim idTemporada As Long

        ' If no competition row matches, Division, idDeporte, Temporada, idTemporada and
        ' idTipoEquipo stay 0. Sport 0 is not in the exclusion list, so processing continues with
        ' those zeros.
        sqlTmp = "SELECT * FROM Competiciones WHERE idCompe = " & Trim(idCompe)

        dtTable = New DataTable
        Try
            daDataAdapter = New Odbc.OdbcDataAdapter(sqlTmp, odbcMysql)
            daDataAdapter.Fill(dtTable)
            daDataAdapter.Dispose()
        Catch excepcion As Exception
            MsgBox(", sqltmp = " & sqlTmp & ". Err: " & excepcion.ToString)
            Exit Sub
        End Try
        ' These Item reads convert the columns to numbers, so a NULL in any of them raises an
        ' error at this point.
        If dtTable.Rows.Count > 0 Then
            iDivision = dtTable.Rows(0).Item("Division")
            idDeporte = dtTable.Rows(0).Item("idDeporte")
            Temporada = dtTable.Rows(0).Item("Temporada")
            idTemporada = dtTable.Rows(0).Item("idTemporada")
            idTipoEquipo = dtTable.Rows(0).Item("idTipoEquipo")
        End If

        dtTable = Nothing

        ' For the sport ids listed here the routine returns before touching any table.
        Select Case idDeporte
            Case 12, 19, 21, 33, 42, 72, 112, 119, 121, 133, 136, 142, 172, 212, 219, 272
                Exit Sub
            Case Else

        End Select

        'Ponemos los EquiposTemporadas en idEstado = 99
        sqlTmp = "UPDATE EquiposTemporadas"
        ' All existing team rows are marked 99 first. The loop resets to 0 each team it still
        ' finds, and the final DELETE removes the rest. If a later step fails, the routine exits
        ' before that DELETE, and the unmatched rows stay at 99.
        sqlTmp = sqlTmp & " SET idEstado = 99"
        sqlTmp = sqlTmp & " WHERE idCompe = " & Trim(idCompe)
        Try
            Dim command As New Odbc.OdbcCommand(sqlTmp, odbcMysql)
            command.ExecuteNonQuery()

        Catch exc As Exception
            MsgBox("sql = " & Trim(sqlTmp) & ", Err: " & exc.ToString)
            Exit Sub
        End Try

        'Cogemos todos los equipos que juegan la liga
        sqlTmp = "SELECT DISTINCT idLoc As idEquipo, nbLoc as nbEquipo FROM Calendario WHERE idCompe = " & Trim(idCompe) & " AND idLoc > 0"
        ' Home and away teams are merged. UNION removes exact (idEquipo, nbEquipo) duplicates
        ' only, so a team seen under two spellings comes back twice and its row is updated twice,
        ' keeping the name processed last.
        sqlTmp = sqlTmp & " UNION "
        sqlTmp = sqlTmp & " SELECT DISTINCT idVis As idEquipo, nbVis as nbEquipo FROM Calendario WHERE idCompe = " & Trim(idCompe) & " AND idVis > 0"
        dtTable = New DataTable
        Try
            daDataAdapter = New Odbc.OdbcDataAdapter(sqlTmp, odbcMysql)
            daDataAdapter.Fill(dtTable)
            daDataAdapter.Dispose()
        Catch excepcion As Exception
            MsgBox(", sqltmp = " & sqlTmp & ". Err: " & excepcion.ToString)
            Exit Sub
        End Try


        ' Each team is handled as a lookup followed by one UPDATE or INSERT.
        For i = 0 To dtTable.Rows.Count - 1

            'Ver si existe en la tabla
            sqlTmp = "SELECT * FROM EquiposTemporadas"
            sqlTmp = sqlTmp & " WHERE idCompe = " & Trim(idCompe)
            sqlTmp = sqlTmp & "   AND idEquipo = " & Trim(dtTable.Rows(i).Item("idEquipo"))
            dtTable2 = New DataTable
            Try
                daDataAdapter = New Odbc.OdbcDataAdapter(sqlTmp, odbcMysql)
                daDataAdapter.Fill(dtTable2)
                daDataAdapter.Dispose()
            Catch excepcion As Exception
                MsgBox(", sqltmp = " & sqlTmp & ". Err: " & excepcion.ToString)
                Exit Sub
            End Try
            ' An existing row is revived with idEstado 0, and its name and Temporada are
            ' refreshed.
            If dtTable2.Rows.Count > 0 Then
                sqlTmp = "UPDATE EquiposTemporadas SET "
                sqlTmp = sqlTmp & "nbEquipoTem='" & FormatMysqlText(Trim(dtTable.Rows(i).Item("nbEquipo"))) & "'"
                sqlTmp = sqlTmp & ",idEstado=0"
                ' Division is overwritten only when it holds the placeholder values 999 or 0. For
                ' example, a team stored at Division 2 keeps 2 even if the competition's Division
                ' is 1, while one stored at 0 takes the competition's value.
                If dtTable2.Rows(0).Item("Division") = 999 Or dtTable2.Rows(0).Item("Division") = 0 Then
                    sqlTmp = sqlTmp & ",Division=" & Trim(iDivision)
                End If
                sqlTmp = sqlTmp & ",Temporada=" & Trim(Temporada)
                sqlTmp = sqlTmp & " WHERE idCompe = " & Trim(idCompe)
                sqlTmp = sqlTmp & "   AND idEquipo = " & Trim(dtTable.Rows(i).Item("idEquipo"))
            Else
                ' New teams are inserted as active (idEstado 0), with the competition's Division
                ' and Temporada.
                sqlTmp = "INSERT INTO  EquiposTemporadas ("
                sqlTmp = sqlTmp & "idCompe"
                sqlTmp = sqlTmp & ",idEquipo"
                sqlTmp = sqlTmp & ",nbEquipoTem"
                sqlTmp = sqlTmp & ",idEstado"
                sqlTmp = sqlTmp & ",Division"
                sqlTmp = sqlTmp & ",Temporada"
                sqlTmp = sqlTmp & ") VALUES ("
                sqlTmp = sqlTmp & Trim(idCompe)
                sqlTmp = sqlTmp & "," & Trim(dtTable.Rows(i).Item("idEquipo"))
                sqlTmp = sqlTmp & ",'" & FormatMysqlText(Trim(dtTable.Rows(i).Item("nbEquipo"))) & "'"
                sqlTmp = sqlTmp & ",0"
                sqlTmp = sqlTmp & "," & Trim(iDivision)
                sqlTmp = sqlTmp & "," & Trim(Temporada)
                sqlTmp = sqlTmp & ")"
            End If

            dtTable2 = Nothing
            Try
                Dim command As New Odbc.OdbcCommand(sqlTmp, odbcMysql)
                command.ExecuteNonQuery()
            Catch exc As Exception
                MsgBox("sql = " & Trim(sqlTmp) & ", Err: " & exc.ToString)
                Exit Sub
            End Try

            ' The player routines run right after the team row is written. idTemporada is passed
            ' as trimmed text because that routine takes a String.
            If bJugadores = True Then
                Generar_Competicion_EquiposPlantillasEquipo(Trim(idTemporada), dtTable.Rows(i).Item("idEquipo"), idTipoEquipo)
                Generar_Competicion_JugadoresTemporadasEquipo(idCompe, dtTable.Rows(i).Item("idEquipo"), idTipoEquipo)
            End If

        Next

        dtTable = Nothing

        'Veamos a que equipos le han asignado 99 (que habian bajado de división) y los borramos
        sqlTmp = "DELETE FROM EquiposTemporadas"
        ' Only rows still marked 99 are deleted, meaning teams that had a row but no longer appear
        ' in the calendar.
        sqlTmp = sqlTmp & " WHERE idCompe = " & Trim(idCompe)
        sqlTmp = sqlTmp & "   AND idEstado = 99"
        Try
            Dim command As New Odbc.OdbcCommand(sqlTmp, odbcMysql)
            command.ExecuteNonQuery()
        Catch exc As Exception
            MsgBox("sql = " & Trim(sqlTmp) & ", Err: " & exc.ToString)
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds EquiposPlantillas for one team in one season from the Jugadores table, using the
    ''' same mark-99, upsert, delete-99 sequence.
    ''' </summary>
    Public Sub Generar_Competicion_EquiposPlantillasEquipo(ByVal idTemporada As String, ByVal idEquipo As Integer, ByVal idTipoEquipo As Integer)
        Dim sqlTmp As String
        Dim i As Integer
        Dim daDataAdapter As Odbc.OdbcDataAdapter
        Dim dtTable As DataTable
        Dim dtTable2 As DataTable

        ' Only team types 1 and 2 are handled. Type 1 takes players by idEquipo and Dorsal, type 2
        ' (national teams) by idEquipoSeleccion and DorsalSeleccion.
        If idTipoEquipo <> 1 And idTipoEquipo <> 2 Then
            Exit Sub
        End If

        'Ponemos los EquiposPlantillas en idEstado = 99
        sqlTmp = "UPDATE EquiposPlantillas"
        ' Marks this team's roster for the season so that players no longer linked to the team can
        ' be removed at the end.
        sqlTmp = sqlTmp & " SET idEstado = 99"
        sqlTmp = sqlTmp & " WHERE idTemporada = " & Trim(idTemporada)
        sqlTmp = sqlTmp & "   AND idEquipo = " & Trim(idEquipo)
        Try
            Dim command As New Odbc.OdbcCommand(sqlTmp, odbcMysql)
            command.ExecuteNonQuery()
        Catch excepcion As Exception
            MsgBox("sql = " & Trim(sqlTmp) & ", Err: " & excepcion.ToString)
            Exit Sub
        End Try

        'Cogemos todos os jugadores del equipo en cuestión
        Select Case idTipoEquipo
            ' idTipoEquipo is already limited to 1 or 2, so one of these branches always sets the
            ' query.
            Case 1
                sqlTmp = " SELECT * FROM Jugadores"
                sqlTmp = sqlTmp & " WHERE idEquipo = " & Trim(idEquipo)
            Case 2 'Selección
                sqlTmp = " SELECT * FROM Jugadores"
                sqlTmp = sqlTmp & " WHERE idEquipoSeleccion = " & Trim(idEquipo)
        End Select
        dtTable = New DataTable
        Try
            daDataAdapter = New Odbc.OdbcDataAdapter(sqlTmp, odbcMysql)
            daDataAdapter.Fill(dtTable)
            daDataAdapter.Dispose()
        Catch excepcion As Exception
            MsgBox(", sqltmp = " & sqlTmp & ". Err: " & excepcion.ToString)
            Exit Sub
        End Try

        ' For each player, the roster row for this season, team and player is checked first, which
        ' decides between UPDATE and INSERT.
        For i = 0 To dtTable.Rows.Count - 1

            'Ver si existe en la tabla
            sqlTmp = "SELECT * FROM EquiposPlantillas"
            sqlTmp = sqlTmp & " WHERE idTemporada = " & Trim(idTemporada)
            sqlTmp = sqlTmp & "   AND idEquipo = " & Trim(idEquipo)
            sqlTmp = sqlTmp & "   AND idJugador = " & Trim(dtTable.Rows(i).Item("idJugador"))
            dtTable2 = New DataTable
            Try
                daDataAdapter = New Odbc.OdbcDataAdapter(sqlTmp, odbcMysql)
                daDataAdapter.Fill(dtTable2)
                daDataAdapter.Dispose()
            Catch excepcion As Exception
                MsgBox(", sqltmp = " & sqlTmp & ". Err: " & excepcion.ToString)
                Exit Sub
            End Try

            If dtTable2.Rows.Count > 0 Then

                sqlTmp = "UPDATE EquiposPlantillas SET "
                ' These Item values are concatenated unquoted, so idEquipoPlantilla and the shirt
                ' number must be numeric, and a NULL would leave an empty value in the SQL.
                sqlTmp = sqlTmp & "idEquipoPlantilla=" & Trim(dtTable.Rows(i).Item("idEquipoPlantilla"))
                Select Case idTipoEquipo
                    Case 1
                        sqlTmp = sqlTmp & ",Dorsal=" & Trim(dtTable.Rows(i).Item("Dorsal"))
                    Case 2 'Selección
                        sqlTmp = sqlTmp & ",Dorsal=" & Trim(dtTable.Rows(i).Item("DorsalSeleccion"))
                End Select
                sqlTmp = sqlTmp & ",idEstado=0"
                sqlTmp = sqlTmp & " WHERE idTemporada = " & Trim(idTemporada)
                sqlTmp = sqlTmp & "   AND idEquipo = " & Trim(idEquipo)
                sqlTmp = sqlTmp & "   AND idJugador = " & Trim(dtTable.Rows(i).Item("idJugador"))
            Else
                ' New roster rows start active (idEstado 0) with the player's current squad link
                ' and shirt number.
                sqlTmp = "INSERT INTO EquiposPlantillas ("
                sqlTmp = sqlTmp & "idTemporada"
                sqlTmp = sqlTmp & ",idEquipo"
                sqlTmp = sqlTmp & ",idJugador"
                sqlTmp = sqlTmp & ",idEquipoPlantilla"
                sqlTmp = sqlTmp & ",Dorsal"
                sqlTmp = sqlTmp & ",idEstado"
                sqlTmp = sqlTmp & ") VALUES ("
                sqlTmp = sqlTmp & Trim(idTemporada)
                sqlTmp = sqlTmp & "," & Trim(idEquipo)
                sqlTmp = sqlTmp & "," & Trim(dtTable.Rows(i).Item("idJugador"))
                sqlTmp = sqlTmp & "," & Trim(dtTable.Rows(i).Item("idEquipoPlantilla"))
                Select Case idTipoEquipo
                    Case 1
                        sqlTmp = sqlTmp & "," & Trim(dtTable.Rows(i).Item("Dorsal"))
                    Case 2 'Selección
                        sqlTmp = sqlTmp & "," & Trim(dtTable.Rows(i).Item("DorsalSeleccion"))
                End Select
                sqlTmp = sqlTmp & ",0"
                sqlTmp = sqlTmp & ")"
            End If
            dtTable2 = Nothing

            Try
                Dim command As New Odbc.OdbcCommand(sqlTmp, odbcMysql)
                command.ExecuteNonQuery()
            Catch exc As Exception
                MsgBox("sql = " & Trim(sqlTmp) & ", Err: " & exc.ToString)
                Exit Sub
            End Try

        Next

        dtTable = Nothing

        'Veamos a que jugadores le han asignado 99 y los borramos
        sqlTmp = "DELETE FROM EquiposPlantillas"
        ' Rows of this season still at 99 are deleted. The condition filters on idTemporada and
        ' idEstado only.
        sqlTmp = sqlTmp & " WHERE idTemporada = " & Trim(idTemporada)
        sqlTmp = sqlTmp & "   AND idEstado = 99"
        Try
            Dim command As New Odbc.OdbcCommand(sqlTmp, odbcMysql)
            command.ExecuteNonQuery()
        Catch exc As Exception
            MsgBox("sql = " & Trim(sqlTmp) & ", Err: " & exc.ToString)
            Exit Sub
        End Try

    End Sub
    ''' <summary>
    ''' Rebuilds JugadoresTemporadas for one team in one competition from Jugadores, using the same
    ''' mark, upsert and delete steps. Every touched row is stamped in usrCrea with the time and
    ''' user.
    ''' </summary>
    Public Sub Generar_Competicion_JugadoresTemporadasEquipo(ByVal idCompe As Integer, ByVal idEquipo As Integer, ByVal idTipoEquipo As Integer)
        Dim sqlTmp As String
        Dim i As Integer
        Dim daDataAdapter As Odbc.OdbcDataAdapter
        Dim dtTable As DataTable
        Dim dtTable2 As DataTable
        Dim sUsr As String

        ' As with the roster routine, only team types 1 and 2 go through.
        If idTipoEquipo <> 1 And idTipoEquipo <> 2 Then
            Exit Sub
        End If

        ' The stamp is sFechaHoy, a dash, the local time as a two-digit hour and two-digit minute
        ' (9:05 gives "0905"), a dash, Nid_Usuario, a dash and Maquina.
        sUsr = sFechaHoy & "-" & String.Format("{0:00}", My.Computer.Clock.LocalTime.Hour) & String.Format("{0:00}", My.Computer.Clock.LocalTime.Minute) & "-" & Trim(Nid_Usuario) & "-" & Trim(Maquina)

        'Ponemos los JugadoresTemporadas en idEstado = 99 pero que conserven el valor de los campos aunque estén repetidos
        sqlTmp = "UPDATE JugadoresTemporadas"
        sqlTmp = sqlTmp & " SET idEstado = 99"
        ' The ? is an ODBC positional placeholder filled by the one parameter added below. With
        ' ODBC the parameter name "usrCrea" is not used for matching, only the order.
        sqlTmp = sqlTmp & ", usrCrea = ?"
        sqlTmp = sqlTmp & " WHERE idCompe = " & Trim(idCompe)
        sqlTmp = sqlTmp & "   AND idEquipo = " & Trim(idEquipo)
        Try
            Dim command As New Odbc.OdbcCommand(sqlTmp, odbcMysql)
            command.Parameters.AddWithValue("usrCrea", sUsr)
            command.ExecuteNonQuery()
        Catch excepcion As Exception
            MsgBox("sql = " & Trim(sqlTmp) & ", Err: " & excepcion.ToString)
            Exit Sub
        End Try

        'Cogemos todos os jugadores del equipo en cuestión
        Select Case idTipoEquipo
            Case 1
                sqlTmp = " SELECT * FROM Jugadores"
                sqlTmp = sqlTmp & " WHERE idEquipo = " & Trim(idEquipo)
            Case 2 'Selección
                sqlTmp = " SELECT * FROM Jugadores"
                sqlTmp = sqlTmp & " WHERE idEquipoSeleccion = " & Trim(idEquipo)
        End Select
        dtTable = New DataTable
        Try
            daDataAdapter = New Odbc.OdbcDataAdapter(sqlTmp, odbcMysql)
            daDataAdapter.Fill(dtTable)
            daDataAdapter.Dispose()
        Catch excepcion As Exception
            MsgBox(", sqltmp = " & sqlTmp & ". Err: " & excepcion.ToString)
            Exit Sub
        End Try

        For i = 0 To dtTable.Rows.Count - 1

            'Ver si existe en la tabla
            sqlTmp = "SELECT * FROM JugadoresTemporadas"
            sqlTmp = sqlTmp & " WHERE idCompe = " & Trim(idCompe)
            sqlTmp = sqlTmp & "   AND idEquipo = " & Trim(idEquipo)
            sqlTmp = sqlTmp & "   AND idJugador = " & Trim(dtTable.Rows(i).Item("idJugador"))
            dtTable2 = New DataTable
            Try
                daDataAdapter = New Odbc.OdbcDataAdapter(sqlTmp, odbcMysql)
                daDataAdapter.Fill(dtTable2)
                daDataAdapter.Dispose()
            Catch excepcion As Exception
                MsgBox(", sqltmp = " & sqlTmp & ". Err: " & excepcion.ToString)
                Exit Sub
            End Try
            ' An existing row is reactivated. FechaAlta and FechaBaja are reset to empty strings,
            ' and usrCrea is stamped again.
            If dtTable2.Rows.Count > 0 Then
                sqlTmp = "UPDATE  JugadoresTemporadas SET "
                sqlTmp = sqlTmp & "idEquipoPlantilla=" & Trim(dtTable.Rows(i).Item("idEquipoPlantilla"))
                Select Case idTipoEquipo
                    Case 1
                        sqlTmp = sqlTmp & ",Dorsal=" & Trim(dtTable.Rows(i).Item("Dorsal"))
                    Case 2 'Selección
                        sqlTmp = sqlTmp & ",Dorsal=" & Trim(dtTable.Rows(i).Item("DorsalSeleccion"))
                End Select
                sqlTmp = sqlTmp & ",idEstado=0"
                sqlTmp = sqlTmp & ",FechaAlta=''"
                sqlTmp = sqlTmp & ",FechaBaja=''"
                sqlTmp = sqlTmp & ",usrCrea=?"
                sqlTmp = sqlTmp & " WHERE idCompe = " & Trim(idCompe)
                sqlTmp = sqlTmp & "   AND idEquipo = " & Trim(idEquipo)
                sqlTmp = sqlTmp & "   AND idJugador = " & Trim(dtTable.Rows(i).Item("idJugador"))
            Else
                ' New rows start with idEstado 0, empty FechaAlta and FechaBaja, and the stamp
                ' passed through the single ? placeholder.
                sqlTmp = "INSERT INTO JugadoresTemporadas ("
                sqlTmp = sqlTmp & "idCompe"
                sqlTmp = sqlTmp & ",idEquipo"
                sqlTmp = sqlTmp & ",idJugador"
                sqlTmp = sqlTmp & ",idEquipoPlantilla"
                sqlTmp = sqlTmp & ",Dorsal"
                sqlTmp = sqlTmp & ",idEstado"
                sqlTmp = sqlTmp & ",FechaAlta"
                sqlTmp = sqlTmp & ",FechaBaja"
                sqlTmp = sqlTmp & ",usrCrea"
                sqlTmp = sqlTmp & ") VALUES ("
                sqlTmp = sqlTmp & Trim(idCompe)
                sqlTmp = sqlTmp & "," & Trim(idEquipo)
                sqlTmp = sqlTmp & "," & Trim(dtTable.Rows(i).Item("idJugador"))
                sqlTmp = sqlTmp & "," & Trim(dtTable.Rows(i).Item("idEquipoPlantilla"))
                Select Case idTipoEquipo
                    Case 1
                        sqlTmp = sqlTmp & "," & Trim(dtTable.Rows(i).Item("Dorsal"))
                    Case 2 'Selección
                        sqlTmp = sqlTmp & "," & Trim(dtTable.Rows(i).Item("DorsalSeleccion"))
                End Select
                sqlTmp = sqlTmp & ",0"
                sqlTmp = sqlTmp & ",''"
                sqlTmp = sqlTmp & ",''"
                sqlTmp = sqlTmp & ",?"
                sqlTmp = sqlTmp & ")"
            End If
            dtTable2 = Nothing

            Try
                Dim command As New Odbc.OdbcCommand(sqlTmp, odbcMysql)
                ' Each UPDATE or INSERT built above holds exactly one ?, so one parameter is
                ' enough for either branch.
                command.Parameters.AddWithValue("usrCrea", sUsr)
                command.ExecuteNonQuery()
            Catch exc As Exception
                MsgBox("sql = " & Trim(sqlTmp) & ", Err: " & exc.ToString)
                Exit Sub
            End Try

        Next

        dtTable = Nothing

        'Veamos a que jugadores le han asignado 99 y los borramos
        sqlTmp = "DELETE FROM JugadoresTemporadas"
        ' Rows of this competition still at 99 are deleted. The condition does not include
        ' idEquipo.
        sqlTmp = sqlTmp & " WHERE idCompe = " & Trim(idCompe)
        sqlTmp = sqlTmp & "   AND idEstado = 99"
        Try
            Dim command As New Odbc.OdbcCommand(sqlTmp, odbcMysql)
            command.ExecuteNonQuery()
        Catch exc As Exception
            MsgBox("sql = " & Trim(sqlTmp) & ", Err: " & exc.ToString)
            Exit Sub
        End Try

    End Sub


End Module
