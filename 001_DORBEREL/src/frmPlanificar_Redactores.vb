''' <summary>
''' Lets the user assign writers to the planned services in a date range, save those assignments,
''' and export them to an Excel file or to per-service RTF templates. Searching loads the grid from
''' one SQL query that returns each writer id twice, as idRedactor (saved) and idRedactorNew
''' (pending). Clicks on the writer column change only idRedactorNew, and saving writes to the
''' database only the rows where the two differ, then copies the new value back. Closing the form
''' and starting a new search both compare the two columns, so unsaved changes can be caught before
''' they are lost. Unidad_Cronicas is shared state: it is chosen from the machines combo on load and
''' is the root folder for the templates.
''' </summary>
Public Class frmPlanificar_Redactores

    Private Sub frmPlanificar_Redactores_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Dim iRow As Short
        Dim SiCambio As Boolean = False
        ' A row counts as changed when its trimmed saved and pending ids differ. With no search
        ' yet, the grid has no rows and closing goes ahead.
        For iRow = 0 To dgvPla.RowCount - 1
            If Not (Trim(dgvPla("idRedactor", iRow).Value) = Trim(dgvPla("idRedactorNew", iRow).Value)) Then
                SiCambio = True
            End If
        Next
        If SiCambio Then
            SiNo = MsgBox("SE HAN REALIZADO CAMBIOS Y NO SE HAN GRABADO" + vbCr + vbCr + "¿ DESEAS SALIR DE TODAS FORMAS ?", _
                      vbQuestion + vbYesNo + vbDefaultButton2, "")
            If SiNo = vbNo Then
                ' Cancelling the event keeps the form open so the pending assignments can still be
                ' saved.
                e.Cancel = True
            End If
        End If
    End Sub


    Private Sub frmPlanificar_Redactores_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim iRow As Short

        ' The form opens at the same screen position as the menu form.
        Me.Top = frmMenu.Top
        Me.Left = frmMenu.Left

        ' The range typed in the previous session is kept in shared variables and restored here;
        ' btnBuscar_Click writes it back.
        txt_FechaDesde.Text = sFechaDesde
        txt_FechaHasta.Text = sFechaHasta

        Cargar_Criterios_Redactores_Combo()

        Cargar_Redactores_Combo(cbRedactores, True, "---- Redactores ---", -1)
        cbRedactores.SelectedIndex = 0

        Sacar_Maquinas_Transmisor_Combo_ToolStrip(cbMaquinas)
        ' When a folder root is already set, the machine whose indice2 matches it, ignoring case,
        ' is selected. Otherwise the entry whose nombre matches Maquina is selected and its
        ' indice2 becomes the root. If nothing matches, no item is selected and Unidad_Cronicas
        ' keeps its old value.
        If Unidad_Cronicas <> "" Then
            For iRow = 0 To cbMaquinas.Items.Count - 1
                If UCase(cbMaquinas.Items(iRow).indice2) = UCase(Unidad_Cronicas) Then
                    cbMaquinas.SelectedIndex = iRow
                    Exit For
                End If
            Next iRow
        Else
            For iRow = 0 To cbMaquinas.Items.Count - 1
                If UCase(cbMaquinas.Items(iRow).nombre) = UCase(Maquina) Then
                    cbMaquinas.SelectedIndex = iRow
                    Unidad_Cronicas = cbMaquinas.SelectedItem.indice2
                    Exit For
                End If
            Next iRow
        End If

        ' The counters start at zero until a search fills them in Rellenar_Barra_Estado.
        StatusStripPLA.Items(0).Text = User_MySQL
        StatusStripPLA.Items(1).Text = "Servicios: 0"
        StatusStripPLA.Items(2).Text = "Asignados: 0"
        StatusStripPLA.Items(3).Text = "SIN Asignar: 0"
    End Sub

    Sub Cargar_Criterios_Redactores_Combo()

        cbCriterios.Items.Clear()

        ' The second value of each entry is the criterion code that btnBuscar_Click and
        ' Filtrar_Criterios_Redactores test: 0 shows every row, 5 only rows with no saved writer,
        ' and 6 only rows with one.
        cbCriterios.Items.Add(New addLista("Todos", 0, 0))
        cbCriterios.Items.Add(New addLista("Planificados sin Periodista", 5, 0))
        cbCriterios.Items.Add(New addLista("Planificados con Periodista", 6, 0))

        cbCriterios.SelectedIndex = 0

    End Sub
    Private Sub btnBuscar_Click(sender As Object, e As EventArgs) Handles btnBuscar.Click
        Dim iRow As Short
        Dim SiCambio As Boolean = False

        ' The dates are stored before the unsaved-changes prompt, so they are kept even if the
        ' user then cancels the search.
        sFechaDesde = txt_FechaDesde.Text
        sFechaHasta = txt_FechaHasta.Text

        For iRow = 0 To dgvPla.RowCount - 1
            If Not (Trim(dgvPla("idRedactor", iRow).Value) = Trim(dgvPla("idRedactorNew", iRow).Value)) Then
                SiCambio = True
            End If
        Next
        If SiCambio Then
            SiNo = MsgBox("SE HAN REALIZADO CAMBIOS Y NO SE HAN GRABADO" + vbCr + vbCr + "¿ DESEAS REALIZAR OTRA CONSULTA SIN GRABAR ?", _
                      vbQuestion + vbYesNo + vbDefaultButton2, "")
            If SiNo = vbNo Then
                ' Answering No leaves the grid and its pending assignments untouched.
                Exit Sub
            End If
        End If

        Sacar_Planificacion_Redactores(dgvPla)

        ' Code 0 skips filtering, because every row is already visible after the reload.
        Select Case cbCriterios.SelectedItem.indice
            Case 0
            Case Else
                Filtrar_Criterios_Redactores()
        End Select

        Rellenar_Barra_Estado()

        ' Saving, exporting and choosing a writer stay disabled until the grid has been filled at
        ' least once.
        btnActualizar.Enabled = True
        cbRedactores.Enabled = True
        btn_Excel.Enabled = True
        btn_Word.Enabled = True

    End Sub


    Sub Filtrar_Criterios_Redactores()
        Dim iRow As Short
        Dim bVisible As Boolean

        ' The grid cannot hide the row that holds the current cell, so the current cell is cleared
        ' before the loop.
        dgvPla.CurrentCell = Nothing

        For iRow = 0 To dgvPla.RowCount - 1
            bVisible = True
            ' The filter tests only the saved idRedactor, so a pending assignment does not move a
            ' row between the two criteria until it has been saved.
            Select Case cbCriterios.SelectedItem.indice
                Case 5
                    If CInt(dgvPla("idRedactor", iRow).Value) <> 0 Then
                        bVisible = False
                    End If
                Case 6
                    If CInt(dgvPla("idRedactor", iRow).Value) = 0 Then
                        bVisible = False
                    End If
            End Select
            Mostrar_Fila(dgvPla, iRow, bVisible)
        Next
    End Sub

    ''' <summary>
    ''' Binds the grid to a read-only list of active competitions, excluding sport 1 and ordered by
    ''' sport and then competition. The sport name comes from Conceptos rows of type 4. On a query
    ''' error, the message is shown and the grid settings are left as they were.
    ''' </summary>
    Sub kk(dgv As DataGridView)
        Dim ds As New DataSet
        Dim sql As String = ""

        sql = sql + "SELECT nbConcepto AS Deporte, idCompe, nbCompe"
        sql = sql + " FROM Competiciones COM"
        sql = sql + " LEFT OUTER JOIN Conceptos DEP ON DEP.idConcepto = COM.idDeporte AND DEP.idTipo = 4"
        sql = sql + " WHERE iddeporte <> 1"
        sql = sql + "   AND idEstado = 0 "
        sql = sql + " ORDER BY idDeporte, idCompe"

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

    End Sub


    Sub Sacar_Planificacion_Redactores(dgv As DataGridView)
        Dim ds As New DataSet
        Dim sql As String = ""

        ' The dataset is bound through its DefaultView, so every grid column maps one to one onto
        ' the query aliases from Sacar_Query_Redactores.
        sql = Sacar_Query_Redactores(1)
        odbcAdapter = New Odbc.OdbcDataAdapter(sql, odbcMysql)
        Try
            odbcAdapter.Fill(ds)
            dgv.DataSource = ds.Tables(0).DefaultView
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            ' Returning here matters: the column lookups below would fail if the query did not
            ' produce these columns.
            Exit Sub
        End Try
        dgv.RowHeadersVisible = False
        dgv.AllowUserToAddRows = False
        dgv.AllowUserToDeleteRows = False
        dgv.AllowUserToOrderColumns = False
        dgv.ReadOnly = True

        dgv.Columns("Estado").Width = 20
        dgv.Columns("Asignado").Width = 20
        dgv.Columns("Dia").Width = 75
        dgv.Columns("Hora").Width = 40
        dgv.Columns("nbLoc").Width = 150
        dgv.Columns("nbVis").Width = 150
        dgv.Columns("nbRedactor").Width = 150
        dgv.Columns("TP").Width = 20

        dgv.Columns("Estado").HeaderText = ""
        ' Localidad and Provincia stay in the grid, hidden, because Generar_Plantillas_Cronicas
        ' reads them to build the template's signature line.
        dgv.Columns("Localidad").Visible = False
        dgv.Columns("Provincia").Visible = False

        dgv.Columns("Estado").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        dgv.Columns("TP").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        dgv.Columns("Dia").DefaultCellStyle.BackColor = Color.WhiteSmoke
        dgv.Columns("Hora").DefaultCellStyle.BackColor = Color.WhiteSmoke
        dgv.Columns("nbLoc").DefaultCellStyle.BackColor = Color.WhiteSmoke
        dgv.Columns("nbVis").DefaultCellStyle.BackColor = Color.WhiteSmoke

        dgv.Columns("nbRedactor").DefaultCellStyle.ForeColor = Color.DarkBlue

        ' Freezing nbVis also keeps every column to its left in place during horizontal scrolling.
        dgv.Columns("nbVis").Frozen = True

        dgv.ClearSelection()
    End Sub

    Sub Rellenar_Barra_Estado()
        Dim iRow As Short
        Dim iPeriodistas As Short = 0
        Dim iSin As Short = 0

        ' All three counters use only visible rows, so after filtering with criterion 5 or 6 they
        ' describe the filtered set.
        StatusStripPLA.Items(1).Text = "Servicios: " + Trim(dgvPla.Rows.GetRowCount(DataGridViewElementStates.Visible))
        For iRow = 0 To dgvPla.RowCount - 1
            If dgvPla.Rows(iRow).Visible Then
                ' The counts use the saved id and not the pending one, so they change only after a
                ' save and a new search.
                If dgvPla("idRedactor", iRow).Value = "0" Then
                    iSin = iSin + 1
                Else
                    iPeriodistas = iPeriodistas + 1
                End If
            End If
        Next
        StatusStripPLA.Items(2).Text = "Asignados: " + Trim(iPeriodistas)
        StatusStripPLA.Items(3).Text = "SIN Asignar: " + Trim(iSin)
    End Sub
    ''' <summary>
    ''' Builds the search SQL as a string. The two date boxes are converted from D-M-A to AMD, so
    ''' BETWEEN compares them as text against PLA.Fecha and includes both ends of the range.
    ''' </summary>
    Function Sacar_Query_Redactores(iTipo As Int16)
        Dim sql As String

        sql = " SELECT DISTINCT "
        ' Estado shows 'E' for idEspecial 1 or 2. RowPrePaint then colours the same cell by
        ' idEstado.
        sql = sql + " CASE PLA.idEspecial "
        sql = sql + "    WHEN 1 THEN 'E'"
        sql = sql + "    WHEN 2 THEN 'E'"
        sql = sql + "    ELSE        ' '"
        sql = sql + "  END as Estado"
        sql = sql + ", '' as Asignado"
        ' Fecha is stored as a yyyymmdd string. The substrings at 7, 5 and 1 reorder it into a
        ' dd-mm-yyyy Dia, which Generar_Plantillas_Cronicas later splits again with Mid at 1, 4
        ' and 7.
        sql = sql + ", CONCAT(SUBSTRING(PLA.Fecha,7,2) ,'-', SUBSTRING(PLA.Fecha,5,2), '-' , SUBSTRING(PLA.Fecha,1,4)) AS Dia"
        sql = sql + ", PLA.Hora"
        sql = sql + ", PLA.nbLoc"
        sql = sql + ", PLA.nbVis"
        ' '?' marks a service whose idRedactor matches no Documentadores row, including id 0.
        sql = sql + ", IFNULL(DOC.nbDoc,'?') as nbRedactor"
        sql = sql + ", CASE PLA.idTipoProducto "
        sql = sql + "    WHEN 1 THEN 'C'"
        sql = sql + "    WHEN 2 THEN 'F'"
        sql = sql + "    ELSE        '?'"
        sql = sql + "  END as TP"
        sql = sql + ", nbProducto"
        sql = sql + ", CONCAT(Nombre, ' ', Apellido1 ,' ', Apellido2) as nbColaborador"
        sql = sql + ", IFNULL(COL.Movil,'') as MovilColaborador"
        sql = sql + ", nbCliente"
        sql = sql + ", PLA.Observaciones"
        sql = sql + ", IFNULL(DEP.abrConcepto,'') as abrDeporte"
        sql = sql + ", PLA.Localidad"
        sql = sql + ", PLA.Provincia"
        sql = sql + ", PLA.idLoc"
        sql = sql + ", PLA.idVis"
        sql = sql + ", PLA.siglasProducto"
        sql = sql + ", PLA.idCompe"
        ' Excluido is always 0 here, so the red marking in RowPrePaint depends on a value of this
        ' column other than 0.
        sql = sql + ", 0 as Excluido"
        sql = sql + ", PLA.idPlanificacion"
        sql = sql + ", PLA.idEstado"
        sql = sql + ", PLA.Fecha"
        sql = sql + ", PRO.idTipoProducto"
        sql = sql + ", PLA.idCliente"
        sql = sql + ", PLA.idCal"
        ' The same id is selected twice on purpose: idRedactor keeps the saved value and
        ' idRedactorNew takes edits. Every unsaved-change test compares the two.
        sql = sql + ", PLA.idRedactor as idRedactor"
        sql = sql + ", PLA.idRedactor as idRedactorNew"
        sql = sql + ", IFNULL(COM.idDeporte,0) as idDeporte"
        sql = sql + ", IFNULL(COM.nbCompe,'') as nbCompe"
        sql = sql + ", IFNULL(COL.Firma,0) as Firma"
        ' ordenExcel starts empty and is filled only by btn_Excel_Click to build the export sort
        ' key.
        sql = sql + ", '' as ordenExcel"
        sql = sql + " FROM Agencia_Planificacion PLA"
        ' Every join is LEFT OUTER, so a service still appears when its competition, client,
        ' product, collaborator or writer is missing or filtered out. Those fields then fall back
        ' to the IFNULL defaults.
        sql = sql + " LEFT OUTER JOIN Competiciones     COM ON COM.idCompe = PLA.idCompe AND COM.idEstado = 0 AND COM.opcAgencia < 2"
        sql = sql + " LEFT OUTER JOIN Agencia_Clientes  CLI ON CLI.idCliente = PLA.idCliente"
        sql = sql + " LEFT OUTER JOIN Agencia_Productos PRO ON PRO.siglasProducto = PLA.siglasProducto"
        sql = sql + " LEFT OUTER JOIN Conceptos         DEP ON DEP.idConcepto = COM.idDeporte AND DEP.idTipo = 4"
        sql = sql + " LEFT OUTER JOIN Agencia_Colaboradores COL ON COL.idColaborador = PLA.idColaborador"
        sql = sql + " LEFT OUTER JOIN Documentadores DOC ON DOC.idDoc = PLA.idRedactor"
        sql = sql + " WHERE idPlanificacion > 0"
        sql = sql + "   AND PLA.Fecha BETWEEN '" + Formatear_Fechas(txt_FechaDesde.Text, "D-M-A", "AMD") + "' AND '" + Formatear_Fechas(txt_FechaHasta.Text, "D-M-A", "AMD") + "'"

        ' Only product types 1, 4 and 6 are planned here. Only states above 0 are returned.
        sql = sql + "   AND PLA.idTipoProducto IN(" + Trim(1) + "," + Trim(4) + "," + Trim(6) + ")"

        sql = sql + "   AND PLA.idEstado > 0"
        sql = sql + " ORDER BY Fecha, Hora, nbLoc, nbVis, idCompe"

        Sacar_Query_Redactores = sql

    End Function


    Private Sub dgvPla_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvPla.CellClick

        ' A negative row index is a header click.
        If e.RowIndex < 0 Then
            Exit Sub
        End If

        If cbRedactores.SelectedIndex >= 0 Then
            ' Only the writer column responds. A click anywhere else only gives a warning.
            Select Case dgvPla.Columns(e.ColumnIndex).Name
                Case "nbRedactor"
                    Cambiar_Periodista(e.RowIndex)
                Case Else
                    MsgBox("COLUMNA INCORRECTA", vbExclamation + vbOKOnly, "")
            End Select
            If cbRedactores.SelectedItem.indice > 0 Then
            End If
        Else
            MsgBox("DEBE DE ELEGIR UN REDACTOR", vbExclamation + vbOKOnly, "")
        End If
        dgvPla.ClearSelection()
    End Sub

    Private Sub dgvPla_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvPla.CellContentClick

    End Sub
    Sub Cambiar_Periodista(iRow As Int16)
        Dim iAccion As Int16 = 0
        ' A negative indice on the selected entry means no real writer is chosen, so the click
        ' means removing the writer. Otherwise it means assigning the selected writer.
        If cbRedactores.SelectedItem.indice < 0 Then
            ' On removal, a row with no saved writer and no pending one has nothing to remove. Any
            ' other row asks for confirmation first.
            Select Case dgvPla("idRedactor", iRow).Value
                Case 0
                    Select Case dgvPla("idRedactorNew", iRow).Value
                        Case 0
                            MsgBox("DEBE DE ELEGIR UN REDACTOR", vbExclamation + vbOKOnly, "")
                        Case Else
                            SiNo = MsgBox("¿ DESEAS QUITAR AL REDACTOR ?", _
                                      vbQuestion + vbYesNo + vbDefaultButton2, "")
                            If SiNo = vbYes Then
                                iAccion = 2
                            End If
                    End Select
                Case Else
                    SiNo = MsgBox("¿ DESEAS QUITAR AL REDACTOR ?", _
                                      vbQuestion + vbYesNo + vbDefaultButton2, "")
                    If SiNo = vbYes Then
                        iAccion = 2
                    End If
            End Select

        Else
            ' On assignment, no confirmation is needed if either the saved or the pending id is 0.
            ' So a pending writer on a row with no saved writer is replaced without a prompt.
            Select Case dgvPla("idRedactor", iRow).Value
                Case 0
                    iAccion = 1
                Case Else
                    Select Case dgvPla("idRedactorNew", iRow).Value
                        Case 0
                            iAccion = 1
                        Case Else
                            SiNo = MsgBox("¿ DESEAS CAMBIAR AL REDACTOR ?", _
                                              vbQuestion + vbYesNo + vbDefaultButton2, "")
                            If SiNo = vbYes Then
                                iAccion = 1
                            End If
                    End Select
            End Select
        End If

        Select Case iAccion
            Case 1
                ' The red text marks the pending change. A later removal clears the name but does
                ' not reset the colour.
                dgvPla("nbRedactor", iRow).Value = cbRedactores.SelectedItem.nombre
                dgvPla("idRedactorNew", iRow).Value = cbRedactores.SelectedItem.indice
                dgvPla("nbRedactor", iRow).Style.ForeColor = Color.Red
            Case 2
                dgvPla("nbRedactor", iRow).Value = ""
                ' Setting the pending id to 0 makes the row differ from its saved id, so saving
                ' will clear the writer in the database.
                dgvPla("idRedactorNew", iRow).Value = 0
        End Select
    End Sub

    Private Sub dgvPla_RowPrePaint(sender As Object, e As DataGridViewRowPrePaintEventArgs) Handles dgvPla.RowPrePaint

        ' Rows are coloured as they are painted, so the colours follow the current cell values
        ' each time the grid repaints.
        If dgvPla("Excluido", e.RowIndex).Value <> 0 Then
            dgvPla("Estado", e.RowIndex).Style.BackColor = ColorTranslator.FromHtml("#FF0000")
            dgvPla("Estado", e.RowIndex).Style.ForeColor = Color.White
        End If
        ' State 1 paints the Estado cell yellow and state 7 paints it green. These are the same
        ' two states that Generar_Plantillas_Cronicas accepts.
        If dgvPla("idPlanificacion", e.RowIndex).Value <> 0 Then
            Select Case dgvPla("idEstado", e.RowIndex).Value
                Case 1
                    dgvPla("Estado", e.RowIndex).Style.BackColor = ColorTranslator.FromHtml("#FFFF00")
                Case 7
                    dgvPla("Estado", e.RowIndex).Style.BackColor = ColorTranslator.FromHtml("#00FF00")
            End Select
        End If
        Select Case dgvPla("TP", e.RowIndex).Value
            Case "C"
                dgvPla("TP", e.RowIndex).Style.BackColor = Color.Coral
            Case "F"
                dgvPla("TP", e.RowIndex).Style.BackColor = Color.LightBlue
        End Select

        ' The blue Asignado marker reflects the saved writer only. A pending assignment shows up
        ' through the red name instead.
        Select Case dgvPla("idRedactor", e.RowIndex).Value
            Case 0
            Case Else
                dgvPla("Asignado", e.RowIndex).Style.BackColor = ColorTranslator.FromHtml("#0000FF")
        End Select
    End Sub

    Private Sub btnActualizar_Click(sender As Object, e As EventArgs) Handles btnActualizar.Click
        Dim iRow As Short
        Dim sql As String
        Dim cmd As Odbc.OdbcCommand
        Dim reg As Integer

        ' Each changed row is saved with its own parameterized UPDATE, keyed by idPlanificacion.
        ' Unchanged rows send nothing.
        For iRow = 0 To dgvPla.RowCount - 1
            If Not (Trim(dgvPla("idRedactor", iRow).Value) = Trim(dgvPla("idRedactorNew", iRow).Value)) Then
                sql = "UPDATE Agencia_Planificacion"
                sql = sql + " SET idRedactor = ?"
                sql = sql + " WHERE idPlanificacion = ?"
                Try
                    cmd = New Odbc.OdbcCommand(sql, odbcMysql)
                    cmd.Parameters.AddWithValue("idRedactor", Trim(dgvPla("idRedactorNew", iRow).Value))
                    cmd.Parameters.AddWithValue("idPlanificacion", Trim(dgvPla("idPlanificacion", iRow).Value))
                    reg = cmd.ExecuteNonQuery()
                    cmd = Nothing
                Catch ex As Exception
                    cmd = Nothing
                    MsgBox("sql = " + Trim(sql) + ", Err: " + ex.ToString)
                    ' On an error, the loop stops. Rows already written stay saved and in sync,
                    ' and later rows keep their pending changes for another attempt.
                    Exit Sub
                End Try
                ' Copying the new id into idRedactor marks the row as saved, so the closing and
                ' search checks no longer count it as changed.
                dgvPla("idRedactor", iRow).Value = Trim(dgvPla("idRedactorNew", iRow).Value)
            End If
        Next
        ' The confirmation appears even when no row had changed.
        MsgBox("ACTUALIZACIÓN REALIZADA", vbInformation + vbOKOnly, "")
    End Sub

    Private Sub cbMaquinas_Click(sender As Object, e As EventArgs) Handles cbMaquinas.Click
        If cbMaquinas.SelectedIndex < 0 Then
            Exit Sub
        End If
        ' Both the click and the text-change handlers keep Unidad_Cronicas equal to the indice2 of
        ' the selected machine.
        Unidad_Cronicas = cbMaquinas.SelectedItem.indice2
    End Sub

    Private Sub cbMaquinas_TextChanged(sender As Object, e As EventArgs) Handles cbMaquinas.TextChanged
        If cbMaquinas.SelectedIndex < 0 Then
            Exit Sub
        End If
        Unidad_Cronicas = cbMaquinas.SelectedItem.indice2
    End Sub

    Private Sub btn_Word_Click(sender As Object, e As EventArgs) Handles btn_Word.Click

        ' The three base folders under the selected root are prepared before any template is
        ' written into subfolders of them.
        Call Crear_Directorios(Unidad_Cronicas, "\Cronicas\Plantillas\")
        Call Crear_Directorios(Unidad_Cronicas, "\Cronicas\Finalizadas\")
        Call Crear_Directorios(Unidad_Cronicas, "\Cronicas\Enviadas\")

        Call Generar_Plantillas_Cronicas()
    End Sub

    Private Sub btn_Excel_Click(sender As Object, e As EventArgs) Handles btn_Excel.Click
        Dim iRow As Short
        Dim sNombreFichero As String

        ' The sort key is writer name, then the yyyymmdd Fecha, then Hora. Because Fecha runs from
        ' year to day, sorting the keys as text groups rows by writer in date and time order.
        For iRow = 0 To dgvPla.RowCount - 1
            dgvPla("ordenExcel", iRow).Value = Trim(dgvPla("nbRedactor", iRow).Value) + "_" + dgvPla("Fecha", iRow).Value + "_" + dgvPla("Hora", iRow).Value
        Next

        ' Mono's grid keeps the current row's ordenExcel uncommitted, so the sort would leave it in place.
        dgvPla.BindingContext(dgvPla.DataSource).EndCurrentEdit()
        dgvPla.Sort(dgvPla.Columns("ordenExcel"), System.ComponentModel.ListSortDirection.Ascending)

        ' The file name holds the start date and adds the end date only when the two differ. A
        ' one-day search therefore yields the base name, one date and .xls.
        sNombreFichero = "c:\Drasara\Doc\" + "AGE_Redactores"
        sNombreFichero = sNombreFichero + "_" + txt_FechaDesde.Text
        If txt_FechaDesde.Text <> txt_FechaHasta.Text Then
            sNombreFichero = sNombreFichero + "_" + txt_FechaHasta.Text
        End If
        sNombreFichero = sNombreFichero + ".xls"

        Call Sacar_Excel_Redactores_Clientes(dgvPla, sNombreFichero, 1)

        MsgBox("FICHERO GENERADO" + vbCr + vbCr + sNombreFichero, vbInformation + vbOKOnly, "")
    End Sub

    ''' <summary>
    ''' Writes one RTF template for each grid row that qualifies, hidden rows included, using the
    ''' txt_Rtf control as the buffer it formats and saves. The control is shown while the loop
    ''' runs.
    ''' </summary>
    Sub Generar_Plantillas_Cronicas()

        Dim sCarpetaPla As String
        Dim sCarpetaEnv As String
        Dim sFichero As String
        Dim sDeporte As String
        Dim iRow As Short
        Dim bError As Boolean
        Dim iGeneradas As Short = 0

        txt_Rtf.Visible = True

        For iRow = 0 To dgvPla.RowCount - 1

            ' bError acts as an eligibility flag: it starts True, and any failed condition below
            ' sets it to False.
            bError = True

            Select Case dgvPla("TP", iRow).Value
                Case "C", "PR"
                Case Else
                    bError = False
            End Select
            ' State 1 always qualifies. State 7 qualifies only when Nivel_Usuario is 99, and every
            ' other state is skipped.
            Select Case CShort(dgvPla("idEstado", iRow).Value)
                Case 1
                Case 7
                    Select Case Nivel_Usuario
                        Case 99
                        Case Else
                            bError = False
                    End Select
                Case Else
                    bError = False
            End Select

            ' The pending id is checked, so an assignment made in this session counts even before
            ' it is saved.
            Select Case CInt(dgvPla("idRedactorNew", iRow).Value)
                Case 0
                    bError = False
            End Select

            If bError Then
                iGeneradas = iGeneradas + 1

                ' Templates go into a folder per day of the month and then per writer name. The
                ' sent folder is named by year and month, taken from the dd-mm-yyyy Dia.
                sCarpetaPla = "\Cronicas\Plantillas\" + "Día_" + Mid(dgvPla("Dia", iRow).Value, 1, 2) + "\" + Trim(dgvPla("nbRedactor", iRow).Value) + "\"
                sCarpetaEnv = "\Cronicas\Enviadas\" + Mid(dgvPla("Dia", iRow).Value, 7, 4) + "_" + Mid(dgvPla("Dia", iRow).Value, 4, 2) + "\"

                Call Crear_Directorios(Unidad_Cronicas, sCarpetaPla)
                Call Crear_Directorios(Unidad_Cronicas, sCarpetaEnv)

                sFichero = ""
                Select Case dgvPla("TP", iRow).Value
                    Case "PR"
                        sFichero = sFichero + "Previa_"
                End Select
                sFichero = sFichero + Trim(dgvPla("nbLoc", iRow).Value) + " - " + Trim(dgvPla("nbVis", iRow).Value)
                ' The client id is zero-padded to four digits, so client 42 produces "Home -
                ' Away_[0042].rtf". An older file with the same name is deleted first.
                sFichero = sFichero + "_[" + Format(CInt(dgvPla("idCliente", iRow).Value), "0000") + "].rtf"

                If My.Computer.FileSystem.FileExists(Unidad_Cronicas + sCarpetaPla + sFichero) Then
                    My.Computer.FileSystem.DeleteFile(Unidad_Cronicas + sCarpetaPla + sFichero)
                End If

                txt_Rtf.Text = "Elvitra" + vbCrLf
                ' The month number from Dia indexes T_MESES, and the month name is written in
                ' capitals between the day and the year.
                txt_Rtf.Text = txt_Rtf.Text + Mid(dgvPla("Dia", iRow).Value, 1, 2) + " DE " + UCase(T_MESES(CShort(Mid(dgvPla("Dia", iRow).Value, 4, 2)))) + " DE " + Mid(dgvPla("Dia", iRow).Value, 7, 4) + vbCrLf + vbCrLf

                ' The sport and competition line is added only when idLoc is above 0.
                If CInt(dgvPla("idLoc", iRow).Value) > 0 Then
                    sDeporte = Reducir_Decripcion_Deporte(dgvPla("idDeporte", iRow).Value)
                    txt_Rtf.Text = txt_Rtf.Text + sDeporte + ": " + dgvPla("nbCompe", iRow).Value + vbCrLf + vbCrLf
                End If

                txt_Rtf.Text = txt_Rtf.Text + UCase(dgvPla("nbLoc", iRow).Value) + vbCrLf
                txt_Rtf.Text = txt_Rtf.Text + UCase(dgvPla("nbVis", iRow).Value) + vbCrLf + vbCrLf

                txt_Rtf.Text = txt_Rtf.Text + "Alineaciones" + vbCrLf
                txt_Rtf.Text = txt_Rtf.Text + UCase(dgvPla("nbLoc", iRow).Value) + ":" + vbCrLf
                txt_Rtf.Text = txt_Rtf.Text + UCase(dgvPla("nbVis", iRow).Value) + ":" + vbCrLf + vbCrLf

                txt_Rtf.Text = txt_Rtf.Text + "Árbitro:" + vbCrLf + vbCrLf
                txt_Rtf.Text = txt_Rtf.Text + "Incidencias:" + vbCrLf + vbCrLf
                txt_Rtf.Text = txt_Rtf.Text + "Goles:" + vbCrLf + vbCrLf
                txt_Rtf.Text = txt_Rtf.Text + "Titular" + vbCrLf + vbCrLf

                ' sDeporte is reused here to build the signature line. Localidad and Provincia
                ' become "Loc (Prov)" when both are set and differ, and just the one value when
                ' they are equal or only one is set. A " / " prefix is added only when there is
                ' any text at all.
                sDeporte = ""
                If Trim(dgvPla("Localidad", iRow).Value) <> "" Then
                    sDeporte = sDeporte + Trim(dgvPla("Localidad", iRow).Value)
                End If
                If Trim(dgvPla("Provincia", iRow).Value) <> "" Then
                    If Trim(sDeporte) = "" Then
                        sDeporte = sDeporte + Trim(dgvPla("Provincia", iRow).Value)
                    Else
                        If Not (Trim(dgvPla("Localidad", iRow).Value) = Trim(dgvPla("Provincia", iRow).Value)) Then
                            sDeporte = sDeporte + " (" + Trim(dgvPla("Provincia", iRow).Value) + ")"
                        End If
                    End If
                End If
                If Not (sDeporte = "") Then
                    sDeporte = " / " + sDeporte
                End If
                ' With a Firma of 0, the signature is only the fixed text. Any other value puts
                ' the collaborator's name in front and wraps the fixed text in parentheses.
                Select Case CShort(dgvPla("Firma", iRow).Value)
                    Case 0
                        sDeporte = " Elvitra" + sDeporte
                    Case Else
                        sDeporte = " (Elvitra)" + sDeporte
                        sDeporte = dgvPla("nbColaborador", iRow).Value + sDeporte
                End Select
                Try
                    ' The form is repainted before and after each save so the buffer's progress
                    ' stays visible. Any failure in that repaint is ignored.
                    Refresh()
                Catch ex As Exception
                End Try
                txt_Rtf.Text = txt_Rtf.Text + sDeporte + vbCrLf + vbCrLf
                If Trim(txt_Rtf.Text) = "" Then
                    MsgBox("¡¡ OJO !!  FICHERO VACIO" + vbCr + vbCr + sFichero, vbExclamation + vbOKOnly, "")
                End If

                txt_Rtf.SaveFile(Unidad_Cronicas + sCarpetaPla + sFichero, RichTextBoxStreamType.RichText)

                Try
                    Refresh()
                Catch ex As Exception
                End Try
            End If
        Next

        ' The "still to generate" figure is all grid rows minus those generated, so skipped and
        ' hidden rows count as pending.
        MsgBox("EL PROCESO HA TERMINADO" + vbCr + vbCr + "GENERADAS    " + Trim(iGeneradas) + "    PLANTILLAS" + vbCr + vbCr + "FALTAN POR GENERAR    " + Trim(dgvPla.RowCount - iGeneradas), vbInformation + vbOKOnly, "")
        txt_Rtf.Visible = False

    End Sub

    Private Sub cbCriterios_Click(sender As Object, e As EventArgs) Handles cbCriterios.Click

    End Sub
End Class
