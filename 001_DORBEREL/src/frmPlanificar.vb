''' <summary>
''' Shows a grid of agency services between two dates and lets the user filter, colour, export and
''' edit them; the grid merges regular services and special services read over ODBC from MySQL. A
''' search stores the date range in shared variables and runs four queries, or two when the
''' Especiales criterion is chosen. It copies their rows by position into one merged table and binds
''' the grid to it. The criterion in cbCriterios then hides rows through
''' Filtrar_Criterios_Planificacion, and Rellenar_Barra_Estado recounts the visible rows into the
''' status strip. Clicking a row or the Especiales button opens a modal form, and the grid reloads
''' only when the shared flag bRefresPlanificar comes back true.
''' </summary>
Public Class frmPlanificar

    ''' <summary>
    ''' Places the form over the menu form and restores the last searched date range from the shared
    ''' variables, so the range survives closing and reopening the form; the counters read zero
    ''' until a search runs.
    ''' </summary>
    Private Sub frmPlanificacion_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Top = frmMenu.Top
        Me.Left = frmMenu.Left

        txt_FechaDesde.Text = Variables_publices.sFechaDesde
        txt_FechaHasta.Text = Variables_publices.sFechaHasta

        Cargar_Criterios_Combo()

        StatusStrip_MYSQL.Text = User_MySQL
        StatusStrip_SER.Text = "Servicios: 0"
        StatusStrip_PLA.Text = "Planificados: 0"
        StatusStrip_EXC.Text = "Excluidos: 0"
        StatusStrip_FIN.Text = "Confirmados: 0 "
        StatusStrip_ESP.Text = "Especiales: 0"
        StatusStrip_SIN.Text = "Sin Planificar: 0"
    End Sub
     
    Private Sub btnBuscar_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles btnBuscar.Click

        ' The range is saved before querying so the form restores it the next time it loads.
        Variables_publices.sFechaDesde = txt_FechaDesde.Text
        Variables_publices.sFechaHasta = txt_FechaHasta.Text

        Sacar_Planificacion(dgvPla)

        If cbCriterios.SelectedItem.indice = 0 Then
            Exit Sub
        End If

        ' For any other criterion, rows are hidden first and the status bar is counted again, so
        ' it reflects only the rows left visible.
        Filtrar_Criterios_Planificacion()
        Rellenar_Barra_Estado()

    End Sub

    ''' <summary>
    ''' Wraps the load in a wait cursor and then enables the e-mail, Excel and Especiales buttons,
    ''' which work on the loaded grid; the modal dialogs also use this method as the reload path
    ''' after they report a change.
    ''' </summary>
    Sub Sacar_Planificacion(ByVal dgv As DataGridView)
        Cursor = Cursors.WaitCursor

        Sacar_Planificacion_Servicios(dgvPla)
        Rellenar_Barra_Estado()

        btn_email.Enabled = True
        btn_Excel.Enabled = True
        btn_Especiales.Enabled = True

        Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Each query fills its own table, named Tabla1, Tabla2 and so on, with count_table tracking
    ''' how many exist; all their rows are then copied into tableMerge, which the grid binds to. On
    ''' any query error the message is shown and the method returns before the grid is rebound, so
    ''' the previous data stays on screen.
    ''' </summary>
    Sub Sacar_Planificacion_Servicios(ByVal dgv As DataGridView)

        Dim ds As New DataSet, item As Object, iTimeIni As Integer, j, i As Short
        Dim col As DataGridViewColumn, dr As DataRow, count_table As Short
        Dim iEstado As String = "", NombreColumna As String
        Dim dTable As New DataTable

        iTimeIni = My.Computer.Clock.TickCount
        count_table = 0

        ' Criterion 8 (Especiales) skips the regular services, so only two tables load and the
        ' special services become Tabla1 and Tabla2; otherwise tipo 1 (team as local) and tipo 2
        ' (team as visitor) come first.
        If cbCriterios.SelectedItem.indice <> 8 Then
            '  SERVICIOS  
            count_table = count_table + 1
            iEstado = iEstado + Sacar_Query_Servicios(1)
            iEstado = iEstado + " ORDER BY Fecha, Hora, nbLoc, nbVis, idCompe, TP"
            Try
                odbcAdapter = New Odbc.OdbcDataAdapter(iEstado, odbcMysql)
                ' Trim turns the Short counter into text, so the table gets the same Tabla1,
                ' Tabla2 name that the merge loop reads back.
                odbcAdapter.Fill(ds, "Tabla" + Trim(count_table))
            Catch ex As Exception
                MessageBox.Show(ex.Message)
                Return
            End Try

            count_table = count_table + 1
            iEstado = ""
            iEstado = iEstado + Sacar_Query_Servicios(2)
            iEstado = iEstado + " ORDER BY Fecha, Hora, nbLoc, nbVis, idCompe, TP"
            Try
                odbcAdapter = New Odbc.OdbcDataAdapter(iEstado, odbcMysql)
                odbcAdapter.Fill(ds, "Tabla" + Trim(count_table))
            Catch ex As Exception
                MessageBox.Show(ex.Message)
                Return
            End Try
        End If

        ' Special services are loaded for idEspecial 1 and then 2, whatever the criterion.
        count_table = count_table + 1
        iEstado = ""
        iEstado = iEstado + Sacar_Query_Especiales(1)
        iEstado = iEstado + " ORDER BY Fecha, Hora, nbLoc, nbVis, idCompe, TP"
        Try
            odbcAdapter = New Odbc.OdbcDataAdapter(iEstado, odbcMysql)
            odbcAdapter.Fill(ds, "Tabla" + Trim(count_table))
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Return
        End Try

        count_table = count_table + 1
        iEstado = ""
        iEstado = iEstado + Sacar_Query_Especiales(2)
        iEstado = iEstado + " ORDER BY Fecha, Hora, nbLoc, nbVis, idCompe, TP"
        Try
            odbcAdapter = New Odbc.OdbcDataAdapter(iEstado, odbcMysql)
            odbcAdapter.Fill(ds, "Tabla" + Trim(count_table))
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Return
        End Try

        '  Devolvemos las tablas correspondientes en un sólo DataSet
        ds.Tables.Add("tableMerge")

        dTable = ds.Tables("tableMerge")

        'Creamos las columnas de nuestra tablaMerge
        For i = 0 To ds.Tables("Tabla1").Columns.Count - 1
            ' Column names are taken from Tabla1 only, and each column is added without a type, so
            ' the merged table holds every value as text; every later table must return its
            ' columns in the same order, because rows are copied by position.
            NombreColumna = ds.Tables("Tabla1").Columns(i).ColumnName
            dTable.Columns.Add(NombreColumna)
        Next

        ' FechaHora is an extra sort key built from Fecha plus Hora. The queries read the year
        ' from characters 1-4, the month from 5-6 and the day from 7-8, so sorting this text
        ' orders rows by date first.
        dTable.Columns.Add("FechaHora")

        'Pasamos las filas de las tablas a nuestra tabla
        For j = 1 To count_table
            For Each item In ds.Tables("Tabla" + Trim(j)).Rows
                dr = ds.Tables("tableMerge").NewRow()
                For i = 0 To ds.Tables("Tabla" + Trim(j)).Columns.Count - 1
                    ' Positional copy: the tipo 2 special query has an unnamed literal 0 where the
                    ' others have idCal, so that value lands in the idCal column here.
                    dr(i) = item(i)
                Next
                dr("FechaHora") = item("Fecha") + item("Hora")
                dTable.Rows.Add(dr)
            Next item
        Next

        ' Binding to DefaultView lets the grid sort the merged table through the view.
        dgv.DataSource = ds.Tables("tableMerge").DefaultView

        ' Presentar lista de servicios según estado ordenado ===============
        col = dgv.Columns("FechaHora")
        ' Sorting raises the grid's Sorted event, and its handler applies the chosen criterion to
        ' the freshly bound rows.
        dgv.Sort(col, System.ComponentModel.ListSortDirection.Ascending)
        dgv.RowHeadersVisible = False
        dgv.AllowUserToAddRows = False
        dgv.AllowUserToDeleteRows = False
        dgv.AllowUserToOrderColumns = False
        dgv.ReadOnly = True

        dgv.Columns("nbLoc").HeaderText = "Local"
        dgv.Columns("nbVis").HeaderText = "Visitante"
        dgv.Columns("nbProducto").HeaderText = "Producto"
        dgv.Columns("nbColaborador").HeaderText = "Colaborador"
        dgv.Columns("abrDeporte").HeaderText = "Deporte"
        dgv.Columns("MovilColaborador").HeaderText = "Tfno.Colaborador"
        dgv.Columns("nbCliente").HeaderText = "Cliente"
        dgv.Columns("nbCompe").HeaderText = "Competición"
        dgv.Columns("Estado").Width = 20
        dgv.Columns("Dia").Width = 75
        dgv.Columns("Hora").Width = 40
        dgv.Columns("nbLoc").Width = 110
        dgv.Columns("nbVis").Width = 110
        dgv.Columns("nbProducto").Width = 130
        dgv.Columns("TP").Width = 20
        dgv.Columns("abrDeporte").Width = 70
        dgv.Columns("Estado").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        dgv.Columns("TP").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        dgv.Columns("Estado").HeaderText = ""
        dgv.Columns("Dia").DefaultCellStyle.BackColor = Color.WhiteSmoke
        dgv.Columns("Hora").DefaultCellStyle.BackColor = Color.WhiteSmoke
        dgv.Columns("nbLoc").DefaultCellStyle.BackColor = Color.WhiteSmoke
        dgv.Columns("nbVis").DefaultCellStyle.BackColor = Color.WhiteSmoke
        ' Freezing nbVis keeps Estado, the date, the time and both team columns in view while the
        ' user scrolls right.
        dgv.Columns("nbVis").Frozen = True

        ' Ocultamos las columnas a partir de la competición para los colaboradores
        Select Case Nivel_Usuario
            ' Level 99 sees every column. Any other level sees columns only up to nbCompe; every
            ' later column, including ids, flags and FechaHora, is hidden but can still be read by
            ' the counting, filtering and formatting code.
            Case 99
                ' no ocultamos nada
            Case Else
                For i = 0 To dgv.ColumnCount - 1
                    ' The name match ignores case and stops at the first nbCompe column; if none
                    ' exists, nothing is hidden.
                    If UCase(dgv.Columns(i).Name) = "NBCOMPE" Then
                        For j = i + 1 To dgv.ColumnCount - 1
                            dgv.Columns(j).Visible = False
                        Next
                        Exit For
                    End If
                Next
        End Select

        ' Clears the selection the grid makes on binding, so no row looks chosen.
        dgv.ClearSelection()

    End Sub

    ''' <summary>
    ''' Sorts visible rows into exclusive states: excluded, unplanned, finalized or planned, while
    ''' Especiales is counted on top of these from the E marker. Example: a visible row with
    ''' Excluido 0, idPlanificacion 15, idColaborador 3 and idEstado 7 adds one to Servicios and one
    ''' to Finalizados.
    ''' </summary>
    Sub Rellenar_Barra_Estado()
        Dim i, iTotEve, iTot, iTotExc, lTotFin, iTotEsp, iTotSin As Short

        iTotEve = 0
        lTotFin = 0
        iTot = 0
        iTotExc = 0
        iTotEsp = 0
        iTotSin = 0

        StatusStrip_SER.Text = "Servicios: " + Trim(dgvPla.RowCount)

        For i = 0 To dgvPla.RowCount - 1
            If dgvPla.Rows(i).Visible Then
                iTotEve = iTotEve + 1 ' Solo contabilizamos los asignados por los criterios de búsqueda
                ' Estado is E only in rows from the special-services query, so specials are
                ' counted apart from the state checks below.
                If dgvPla("Estado", i).Value = "E" Then
                    iTotEsp = iTotEsp + 1
                End If
                Select Case dgvPla("Excluido", i).Value
                    Case 0
                        Select Case dgvPla("idPlanificacion", i).Value
                            ' A row with no planning and a planning row without a collaborator
                            ' both count as unplanned.
                            Case 0
                                iTotSin = iTotSin + 1
                            Case Else
                                Select Case dgvPla("idColaborador", i).Value
                                    Case 0
                                        iTotSin = iTotSin + 1
                                    Case Else
                                        Select Case dgvPla("idEstado", i).Value
                                            ' idEstado 7 is the same state that the grid paints
                                            ' green and that blocks editing on click.
                                            Case Is = 7
                                                lTotFin = lTotFin + 1
                                            Case Else
                                                iTot = iTot + 1
                                        End Select
                                End Select
                        End Select
                    Case Else
                        iTotExc = iTotExc + 1
                End Select
            End If
        Next i

        StatusStrip_SER.Text = "Servicios: " + Trim(iTotEve)
        StatusStrip_PLA.Text = "Planificados: " + Trim(iTot)
        StatusStrip_EXC.Text = "Excluidos: " + Trim(iTotExc)
        StatusStrip_FIN.Text = "Finalizados: " + Trim(lTotFin)
        StatusStrip_ESP.Text = "Especiales: " + Trim(iTotEsp)
        StatusStrip_SIN.Text = "Sin Planificar: " + Trim(iTotSin)

    End Sub

    ''' <summary>
    ''' Converts the typed date from the D-M-A layout to AMD through Formatear_Fechas, then doubles
    ''' backslashes and single quotes so the text can sit inside the quoted literals of the SQL
    ''' string.
    ''' </summary>
    Private Function Fecha_SQL(ByVal sFecha As String) As String
        Return Replace(Replace(Formatear_Fechas(sFecha, "D-M-A", "AMD"), "\", "\\"), "'", "''")
    End Function
     
    ''' <summary>
    ''' Returns the SQL for one kind of regular service. iTipo 1 joins the calendar on the local
    ''' team and requires chkLoc = 1, tipo 2 joins on the visitor with chkVis = 1, and tipo 3 joins
    ''' on either team and requires both flags. The caller appends ORDER BY, and the column order
    ''' must match the special query, since rows are merged by position.
    ''' </summary>
    Function Sacar_Query_Servicios(ByVal iTipo As Short)
        Dim sQuery As String

        ' Estado is blank here; the special query fills it with E, which is how the status bar
        ' tells the two apart.
        sQuery = " SELECT DISTINCT '' as Estado"
        sQuery = sQuery + ", CONCAT(SUBSTRING(CAL.Fecha,7,2) ,'-', SUBSTRING(CAL.Fecha,5,2), '-' , SUBSTRING(CAL.Fecha,1,4)) AS Dia"
        sQuery = sQuery + ", CAL.Hora"
        sQuery = sQuery + ", CAL.nbLoc"
        sQuery = sQuery + ", CAL.nbVis"
        sQuery = sQuery + ", IFNULL(EST.Localidad, IFNULL(EQU.Localidad,'')) as Localidad"
        sQuery = sQuery + ", IFNULL(EST.Provincia, IFNULL(EQU.Provincia,'')) as Provincia"
        sQuery = sQuery + ", CASE PRO.idTipoProducto "
        sQuery = sQuery + "    WHEN 1 THEN 'C'"
        sQuery = sQuery + "    WHEN 2 THEN 'F'"
        sQuery = sQuery + "    ELSE        '?'"
        sQuery = sQuery + "  END as TP"
        sQuery = sQuery + ", nbProducto"
        ' With no collaborator assigned, CONCAT over the missing COL row yields NULL, which
        ' becomes '?', so the name falls back to the last collaborator from the ULT join.
        sQuery = sQuery + ", CASE IFNULL(CONCAT(COL.Apellido1 ,' ', COL.Apellido2 ,', ', COL.Nombre),'?')"
        sQuery = sQuery + "    WHEN '?' THEN IFNULL(CONCAT(ULT.Apellido1 ,' ', ULT.Apellido2 ,', ', ULT.Nombre),'')"
        sQuery = sQuery + "    ELSE                 CONCAT(COL.Apellido1 ,' ', COL.Apellido2 ,', ', COL.Nombre)"
        sQuery = sQuery + "  END as nbColaborador "
        sQuery = sQuery + ", IFNULL(COL.Movil,'') as MovilColaborador"
        sQuery = sQuery + ", IFNULL(DEP.abrConcepto,'') as abrDeporte"
        sQuery = sQuery + ", nbCliente"
        sQuery = sQuery + ", IFNULL(PLA.Observaciones,'') as Observaciones"
        sQuery = sQuery + ", IFNULL(COM.nbCompe,'') as nbCompe"
        sQuery = sQuery + ", CAL.idLoc"
        sQuery = sQuery + ", CAL.idVis"
        sQuery = sQuery + ", SER.siglasProducto"
        sQuery = sQuery + ", SER.idCompe"
        ' Excluido holds the matching exclusion's idCompe, so any nonzero value means the row is
        ' excluded; the filter and the colours test it that way.
        sQuery = sQuery + ", IFNULL(EXC.idCompe,0) as Excluido"
        sQuery = sQuery + ", IFNULL(PLA.idPlanificacion,0) as idPlanificacion"
        sQuery = sQuery + ", IFNULL(PLA.idEstado,0) as idEstado"
        sQuery = sQuery + ", CAL.Fecha"
        sQuery = sQuery + ", PRO.idTipoProducto"
        sQuery = sQuery + ", SER.idCliente"
        sQuery = sQuery + ", IFNULL(CAL.idCal,-1) as idCal"
        sQuery = sQuery + ", IFNULL(PLA.idColaborador,'0') as idColaborador"
        ' Regular services always carry idEspecial 0, and the Especiales criterion relies on this
        ' to hide them.
        sQuery = sQuery + ", 0 as idEspecial"
        sQuery = sQuery + ", ncProducto"
        sQuery = sQuery + ", IFNULL(COM.idDeporte,0) as idDeporte"
        sQuery = sQuery + ", IFNULL(CAL.Jornada,0) as Jornada"
        sQuery = sQuery + ", IFNULL(CAL.codFase,0) as codFase"
        sQuery = sQuery + ", IFNULL(PLA.idTipoPrecioCli,0) as idTipoPrecioCli"
        sQuery = sQuery + ", IFNULL(PLA.PrecioCli,0) as PrecioCli"
        sQuery = sQuery + ", IFNULL(PLA.km,'') as Km"
        sQuery = sQuery + ", IFNULL(DOC.nbDoc,'') as nbRedactor"
        sQuery = sQuery + ", IFNULL(CONCAT(ULT.Apellido1 ,' ', ULT.Apellido2 ,', ', ULT.Nombre),'') as ultColaborador"
        sQuery = sQuery + " FROM Agencia_Servicios SER"
        sQuery = sQuery + " LEFT OUTER JOIN Competiciones     COM ON COM.idCompe = SER.idCompe AND COM.idEstado = 0 AND opcAgencia < 2"
        sQuery = sQuery + " LEFT OUTER JOIN Agencia_Clientes  CLI ON CLI.idCliente = SER.idCliente"
        sQuery = sQuery + " LEFT OUTER JOIN Agencia_Productos PRO ON PRO.idProducto = SER.idProducto"
        sQuery = sQuery + " LEFT OUTER JOIN Conceptos         DEP ON DEP.idConcepto = COM.idDeporte AND DEP.idTipo = 4"
        ' The right join keeps calendar entries in the date range whose idEstado is not 100; the
        ' later WHERE on SER.idCompe > 0 drops calendar rows that matched no service.
        sQuery = sQuery + " RIGHT OUTER JOIN Calendario CAL ON CAL.idCompe = SER.idCompe"
        sQuery = sQuery + "                                AND CAL.Fecha BETWEEN '" + Fecha_SQL(txt_FechaDesde.Text) + "' AND '" + Fecha_SQL(txt_FechaHasta.Text) + "'"
        sQuery = sQuery + "                                AND CAL.idEstado <> 100 "

        Select Case iTipo
            Case 1
                sQuery = sQuery + "                        AND CAL.idLoc = idEquipo "
            Case 2
                sQuery = sQuery + "                        AND CAL.idVis = idEquipo "
            Case 3
                sQuery = sQuery + "                        AND (CAL.idLoc = idEquipo OR CAL.idVis = idEquipo)"
        End Select

        sQuery = sQuery + " LEFT OUTER JOIN Estadios EST ON EST.idEstadio = CAL.idEstadio"
        sQuery = sQuery + "                             AND EST.idEstadio > 0"
        sQuery = sQuery + " LEFT OUTER JOIN Equipos EQU ON EQU.idEquipo = CAL.idLoc"
        ' The planning row must match competition, client, product and calendar entry and must not
        ' be special; when nothing matches, the IFNULLs above give 0 for idPlanificacion, idEstado
        ' and idColaborador.
        sQuery = sQuery + " LEFT OUTER JOIN Agencia_Planificacion PLA ON PLA.idCompe = SER.idCompe"
        sQuery = sQuery + "                                          AND PLA.idCliente = SER.idCliente"
        sQuery = sQuery + "                                          AND PLA.siglasProducto = PRO.siglasProducto"
        sQuery = sQuery + "                                          AND PLA.idCal = CAL.idCal"
        sQuery = sQuery + "                                          AND PLA.idEspecial = 0"
        sQuery = sQuery + " LEFT OUTER JOIN Agencia_Colaboradores COL ON COL.idColaborador = PLA.idColaborador"
        sQuery = sQuery + " LEFT OUTER JOIN Documentadores DOC ON DOC.idDoc = PLA.idRedactor"

        sQuery = sQuery + " LEFT OUTER JOIN Agencia_PartidosExcluidos EXC ON EXC.idCompe = SER.idCompe"
        sQuery = sQuery + "                                              AND EXC.idCliente = SER.idCliente"
        sQuery = sQuery + "                                              AND EXC.idTipoProducto = PRO.idTipoProducto"
        sQuery = sQuery + "                                              AND EXC.idCal = CAL.idCal"
        ' Picks the collaborator of the most recent finalized (idEstado 7), non-special planning
        ' for the same local team and product type; the name shows as ultColaborador and stands in
        ' when none is assigned.
        sQuery = sQuery + " LEFT OUTER JOIN Agencia_Colaboradores  ULT ON ULT.idColaborador = ( SELECT AUX.idColaborador "
        sQuery = sQuery + "                                                                     FROM Agencia_Planificacion AUX"
        sQuery = sQuery + "                                                                     WHERE AUX.idColaborador > 0"
        sQuery = sQuery + "                                                                       AND AUX.idLoc  = CAL.idLoc"
        sQuery = sQuery + "                                                                       AND AUX.idTipoProducto  = PRO.idTipoProducto"
        sQuery = sQuery + "                                                                       AND AUX.idColaborador > 0"
        sQuery = sQuery + "                                                                       AND AUX.idEstado = 7"
        sQuery = sQuery + "                                                                       AND AUX.idEspecial = 0"
        sQuery = sQuery + "                                                                     ORDER BY Fecha DESC"
        sQuery = sQuery + "                                                                     LIMIT 1"
        sQuery = sQuery + "                                                                   )"

        sQuery = sQuery + " WHERE SER.idCompe > 0"
        Select Case iTipo
            Case 1
                sQuery = sQuery + "   AND chkLoc = 1"
            Case 2
                sQuery = sQuery + "   AND chkVis = 1"
            Case 3
                sQuery = sQuery + "   AND chkLoc = 1"
                sQuery = sQuery + "   AND chkVis = 1"
        End Select

        Return sQuery

    End Function

    ''' <summary>
    ''' Returns the SQL for special services whose idEspecial equals iTipo within the date range.
    ''' Only tipo 1 joins the calendar and the local team's Equipos row and returns idCal; tipo 2
    ''' returns a literal 0 in that place, so both give the same column count for the positional
    ''' merge.
    ''' </summary>
    Function Sacar_Query_Especiales(ByVal iTipo As Short)
        Dim sQuery As String

        sQuery = " SELECT DISTINCT 'E' as Estado"
        sQuery = sQuery + ", CONCAT(SUBSTRING(PLA.Fecha,7,2) ,'-', SUBSTRING(PLA.Fecha,5,2), '-' , SUBSTRING(PLA.Fecha,1,4)) AS Dia"
        sQuery = sQuery + ", PLA.Hora"
        sQuery = sQuery + ", PLA.nbLoc"
        sQuery = sQuery + ", PLA.nbVis"
        sQuery = sQuery + ", PLA.Localidad"
        sQuery = sQuery + ", PLA.Provincia"
        sQuery = sQuery + ", CASE PRO.idTipoProducto "
        sQuery = sQuery + "    WHEN 1 THEN 'C'"
        sQuery = sQuery + "    WHEN 2 THEN 'F'"
        sQuery = sQuery + "    ELSE        '?'"
        sQuery = sQuery + "  END as TP"
        sQuery = sQuery + ", nbProducto"
        sQuery = sQuery + ", IFNULL(CONCAT(Apellido1 ,' ', Apellido2 ,', ', Nombre),'') as nbColaborador"
        sQuery = sQuery + ", IFNULL(COL.Movil,'') as MovilColaborador"
        sQuery = sQuery + ", IFNULL(DEP.abrConcepto,'') as abrDeporte"
        sQuery = sQuery + ", nbCliente"
        sQuery = sQuery + ", PLA.Observaciones"
        sQuery = sQuery + ", IFNULL(COM.nbCompe,'') as nbCompe"
        sQuery = sQuery + ", PLA.idLoc"
        sQuery = sQuery + ", PLA.idVis"
        sQuery = sQuery + ", PLA.siglasProducto"
        sQuery = sQuery + ", PLA.idCompe"
        ' Special services are never marked excluded, and their ultColaborador is empty, so they
        ' never get the suggested-collaborator colour.
        sQuery = sQuery + ", 0 as Excluido"
        sQuery = sQuery + ", PLA.idPlanificacion"
        sQuery = sQuery + ", PLA.idEstado"
        sQuery = sQuery + ", PLA.Fecha"
        sQuery = sQuery + ", PRO.idTipoProducto"
        sQuery = sQuery + ", PLA.idCliente"
        Select Case iTipo
            Case 1
                sQuery = sQuery + ", CAL.idCal"
            Case 2
                sQuery = sQuery + ", 0"
        End Select
        sQuery = sQuery + ", IFNULL(PLA.idColaborador,'0') as idColaborador"
        sQuery = sQuery + ", idEspecial"
        sQuery = sQuery + ", ncProducto"
        sQuery = sQuery + ", IFNULL(COM.idDeporte,0) as idDeporte"
        sQuery = sQuery + ", PLA.Jornada as Jornada"
        sQuery = sQuery + ", PLA.codFase as codFase"
        sQuery = sQuery + ", PLA.idTipoPrecioCli"
        sQuery = sQuery + ", PLA.PrecioCli "
        sQuery = sQuery + ", PLA.km"
        sQuery = sQuery + ", IFNULL(DOC.nbDoc,'') as nbRedactor"
        sQuery = sQuery + ", '' as ultColaborador"
        sQuery = sQuery + " FROM Agencia_Planificacion PLA"
        sQuery = sQuery + " LEFT OUTER JOIN Competiciones     COM ON COM.idCompe = PLA.idCompe AND COM.idEstado = 0 AND opcAgencia < 2"
        sQuery = sQuery + " LEFT OUTER JOIN Agencia_Clientes  CLI ON CLI.idCliente = PLA.idCliente"
        sQuery = sQuery + " LEFT OUTER JOIN Agencia_Productos PRO ON PRO.siglasProducto = PLA.siglasProducto"
        sQuery = sQuery + " LEFT OUTER JOIN Conceptos         DEP ON DEP.idConcepto = COM.idDeporte AND DEP.idTipo = 4"
        ' Si lo seleccionado es por local unimos CALENDARIO
        Select Case iTipo
            Case 1
                sQuery = sQuery + " RIGHT OUTER JOIN Calendario CAL ON CAL.idCompe = PLA.idCompe"
                sQuery = sQuery + "                                AND CAL.idCal   = PLA.idCal"
            Case 2
        End Select
        ' Si lo seleccionado es por local sacar su campo localidad
        Select Case iTipo
            Case 1
                sQuery = sQuery + " LEFT OUTER JOIN Equipos EQU ON EQU.idEquipo = CAL.idLoc"
            Case 2
        End Select

        sQuery = sQuery + " LEFT OUTER JOIN Agencia_Colaboradores COL ON COL.idColaborador = PLA.idColaborador"
        sQuery = sQuery + " LEFT OUTER JOIN Documentadores DOC ON DOC.idDoc = PLA.idRedactor"
        sQuery = sQuery + " WHERE PLA.idPlanificacion > 0"
        ' Trim turns iTipo into text, so tipo 1 selects idEspecial = 1 and tipo 2 selects
        ' idEspecial = 2.
        sQuery = sQuery + "   AND idEspecial = " + Trim(iTipo)
        sQuery = sQuery + "   AND PLA.Fecha BETWEEN '" + Fecha_SQL(txt_FechaDesde.Text) + "' AND '" + Fecha_SQL(txt_FechaHasta.Text) + "'"

        Return sQuery

    End Function

    ''' <summary>
    ''' Each entry carries an indice code that the load, the Sorted handler and
    ''' Filtrar_Criterios_Planificacion read through SelectedItem.indice; 0 means no filtering, and
    ''' 8 also changes which queries run.
    ''' </summary>
    Sub Cargar_Criterios_Combo()
        cbCriterios.Items.Clear()

        cbCriterios.Items.Add(New addLista("Todos", 0, 0))
        cbCriterios.Items.Add(New addLista("Todos sin excluidos", 100, 0))
        cbCriterios.Items.Add(New addLista("Crónicas", 3, 0))
        cbCriterios.Items.Add(New addLista("Fotografías", 4, 0))
        cbCriterios.Items.Add(New addLista("Especiales", 8, 0))
        cbCriterios.Items.Add(New addLista("Excluidos", 12, 0))
        cbCriterios.Items.Add(New addLista("Sin Planificar", 1, 0))
        cbCriterios.Items.Add(New addLista("Planificados", 2, 0))

        cbCriterios.SelectedIndex = 0

    End Sub

    Private Sub cbCriterios_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cbCriterios.Click
        If cbCriterios.SelectedIndex < 0 Then
            Exit Sub
        End If
    End Sub
    
    ''' <summary>
    ''' Opens the options dialog for the clicked row and leaves the row index in the shared iRowPla.
    ''' Header clicks (row -1) and finalized services (idEstado 7) are ignored.
    ''' </summary>
    Private Sub dgvPla_CellClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvPla.CellClick

        'controlamos que sea una fila
        If e.RowIndex < 0 Then
            Exit Sub
        End If

        iRowPla = e.RowIndex

        If dgvPla("idEstado", iRowPla).Value = 7 Then
            MsgBox("ESTE SERVICIO ESTÁ FINALIZADO", MsgBoxStyle.Information, "")
            Exit Sub
        End If

        ' The flag is cleared before the dialog so only a change signalled during it triggers the
        ' reload below, and cleared again afterwards so a leftover true cannot carry into the next
        ' click.
        bRefresPlanificar = False

        frmPlan_OPC = New frmPlanificar_Opciones()
        frmPlan_OPC.ShowDialog()
        frmPlan_OPC = Nothing

        dgvPla.ClearSelection()

        If bRefresPlanificar Then Sacar_Planificacion(dgvPla)
        bRefresPlanificar = False

    End Sub

    Private Sub dgvPla_CellContentClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvPla.CellContentClick
    End Sub

    Private Sub dgvPla_Sorted(ByVal sender As Object, ByVal e As EventArgs) Handles dgvPla.Sorted
        If cbCriterios.SelectedItem.indice = 0 Then
            Exit Sub
        End If
        Filtrar_Criterios_Planificacion()
    End Sub
     
    ''' <summary>
    ''' Colours cells as they are formatted. Excluded rows get a red Estado cell and white
    ''' collaborator text; planned rows get yellow for idEstado 1 or green for 7, with dark blue
    ''' text. Unplanned rows that have a suggested last collaborator get an orange Estado cell and
    ''' grey text, and TP is coral for C and light blue for F.
    ''' </summary>
    Private Sub dgvPla_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles dgvPla.CellFormatting
        If e.RowIndex < 0 Then Exit Sub
        If dgvPla("Excluido", e.RowIndex).Value <> 0 Then
            dgvPla("Estado", e.RowIndex).Style.BackColor = ColorTranslator.FromHtml("#FF0000")
            dgvPla("nbColaborador", e.RowIndex).Style.ForeColor = Color.White
        Else
            ' CInt converts the value because the merged table stores it as text.
            If CInt(dgvPla("idPlanificacion", e.RowIndex).Value) <> 0 Then
                Select Case dgvPla("idEstado", e.RowIndex).Value
                    Case 1
                        dgvPla("Estado", e.RowIndex).Style.BackColor = ColorTranslator.FromHtml("#FFFF00")
                    Case 7
                        dgvPla("Estado", e.RowIndex).Style.BackColor = ColorTranslator.FromHtml("#00FF00")
                End Select

                dgvPla("nbColaborador", e.RowIndex).Style.ForeColor = Color.DarkBlue
            Else
                If dgvPla("idColaborador", e.RowIndex).Value = 0 AndAlso _
                    dgvPla("Excluido", e.RowIndex).Value = 0 Then
                    If Trim(dgvPla("ultColaborador", e.RowIndex).Value) <> "" Then
                        dgvPla("Estado", e.RowIndex).Style.BackColor = ColorTranslator.FromHtml("#FFCC66")
                        dgvPla("nbColaborador", e.RowIndex).Style.ForeColor = Color.Gray
                    End If
                End If
            End If
        End If

        Select Case dgvPla("TP", e.RowIndex).Value
            Case "C"
                dgvPla("TP", e.RowIndex).Style.BackColor = Color.Coral
            Case "F"
                dgvPla("TP", e.RowIndex).Style.BackColor = Color.LightBlue
        End Select

    End Sub

    Private Sub dgvPla_RowPrePaint(ByVal sender As Object, ByVal e As DataGridViewRowPrePaintEventArgs) Handles dgvPla.RowPrePaint
    End Sub

    ''' <summary>
    ''' Sets the planning context in iOpcion_Servicios before opening the mail form modally.
    ''' </summary>
    Private Sub btn_email_Click(sender As Object, e As EventArgs) Handles btn_email.Click
        iOpcion_Servicios = OPC_PLANIFICAR
        frmMAIL = New frmEnvios()
        frmMAIL.ShowDialog()
        frmMAIL = Nothing
    End Sub

    Private Sub btnExcel_Click(sender As Object, e As EventArgs) Handles btn_Excel.Click
        Dim sNomFichero As String
        ' The file name joins the fixed folder and prefix with the from-date and, only when it
        ' differs, the to-date: from D1 to D2 gives AGE_General_D1_D2.xls, and a single day gives
        ' AGE_General_D1.xls.
        sNomFichero = "c:\Drasara\Doc\AGE_General"
        sNomFichero = sNomFichero + "_" + (txt_FechaDesde.Text)
        If txt_FechaDesde.Text <> txt_FechaHasta.Text Then
            sNomFichero = sNomFichero + "_" + (txt_FechaHasta.Text)
        End If
        sNomFichero = sNomFichero + ".xls"
        Sacar_Excel_General(dgvPla, sNomFichero)
        MsgBox("FICHERO GENERADO" + vbCr + vbCr + sNomFichero, MsgBoxStyle.Information, "")

    End Sub

    ''' <summary>
    ''' Opens the special-services form in add mode and reloads the grid only if the form sets
    ''' bRefresPlanificar.
    ''' </summary>
    Private Sub btn_Especiales_Click(sender As Object, e As EventArgs) Handles btn_Especiales.Click
        Variables_publices.iOpcion_Especiales = OPC_ESP_ALTA
        Variables_publices.bRefresPlanificar = False

        Variables_publices.frmESP = New frmEspeciales()
        Variables_publices.frmESP.ShowDialog()
        Variables_publices.frmESP = Nothing

        If Variables_publices.bRefresPlanificar Then Sacar_Planificacion(dgvPla)
    End Sub

    ''' <summary>
    ''' Sets each row's visibility through Mostrar_Fila: excluded rows start hidden, then the chosen
    ''' criterion keeps or hides each row. Example: with Planificados (2), a row with
    ''' idPlanificacion 15 and idColaborador 0 is hidden, while one with collaborator 3 stays unless
    ''' it is excluded.
    ''' </summary>
    Sub Filtrar_Criterios_Planificacion()

        Dim bDibujar As Boolean, i As Short
        ' Clears the current cell first, because a grid cannot hide the row that holds the current
        ' cell.
        dgvPla.CurrentCell = Nothing

        For i = 0 To dgvPla.RowCount - 1
            bDibujar = True
            ' Excluimos de salida los excluidos
            If CInt(dgvPla("Excluido", i).Value) > 0 Then
                bDibujar = False
            End If
                
            Select Case cbCriterios.SelectedItem.indice
                ' Keeps rows without planning and planned rows still missing a collaborator, the
                ' same two cases the status bar counts as unplanned.
                Case 1 ' No planificados
                    ' si tiene planificacion
                    If CInt(dgvPla("idPlanificacion", i).Value) <> 0 Then
                        ' descartamos si tiene colaboradores asignados
                        If CInt(dgvPla("idColaborador", i).Value) <> 0 Then bDibujar = False
                    End If
                Case 2 ' Planificados
                    If CInt(dgvPla("idPlanificacion", i).Value) = 0 Then
                        bDibujar = False
                    ElseIf CInt(dgvPla("idColaborador", i).Value) = 0 Then
                        bDibujar = False
                    End If
                Case 3 ' solo cronicas
                    If Trim(dgvPla("TP", i).Value) <> "C" Then
                        bDibujar = False
                    End If
                Case 4 ' solo fotografias
                    If Trim(dgvPla("TP", i).Value) <> "F" Then
                        bDibujar = False
                    End If
                Case 5 ' solo copas / sin copas
                Case 6 ' Directos o no
                ' Only special services are loaded for this criterion, and this check keeps rows
                ' with a nonzero idEspecial.
                Case 8 ' servicios especiales
                    If CShort(dgvPla("idEspecial", i).Value) = 0 Then
                        bDibujar = False
                    End If
                ' This is the only criterion that overrides the exclusion check above: it shows
                ' excluded rows and hides all others.
                Case 12 ' SOLO EXCLUIDOS
                    bDibujar = False
                    If CInt(dgvPla("Excluido", i).Value) > 0 Then
                        bDibujar = True
                    End If
                ' Nothing more is needed here, because the exclusion check before the Select
                ' already hides excluded rows.
                Case 100 ' SIN EXCLUIDOS
            End Select
            Mostrar_Fila(dgvPla, i, bDibujar)
        Next

    End Sub

End Class
