' Helpers that read reference lists, match calendars and match states through the ODBC connection
' odbcMysql and load them into DataGridView and ComboBox controls. Most queries are built from
' module-wide selections (CodigoDeporte, iTipoCompe, iProcedencia, iCompe_ACTIVA), so whatever
' sets those must run before these methods. Sacar_Partidos_Calendario first rebuilds its grid's
' columns with Sacar_Partidos_Calendario_Cabeceras. It then reads referees through
' Get_Arbitros_Partido, labels states from Array_Estados (which Cargar_Array_Estados must fill
' first) and derives feed codes with GetCodigoPartido. Other helpers work out a matchday for a
' date, mark duplicate or malformed grid values in red and renumber the Rangos table; a failed
' query shows a message box and ends the method early.
Imports System.Math

Module Modulos


    ''' <summary>
    ''' Binds the Conceptos rows with idTipo 4 to dgv, then copies each row's name and abbreviation
    ''' into Array_Deportes, using its idConcepto as the array index, so every idConcepto returned
    ''' must fall inside that array's bounds. sWhere is appended after the fixed WHERE clause, so it
    ''' must begin with a connector such as AND; a blank sWhere adds nothing.
    ''' </summary>
    Public Sub Cargar_Deportes_DataGrid(ByVal dgv As System.Windows.Forms.DataGridView, ByVal sWhere As String, ByVal bTodos As Boolean)
        Dim odbcDataSet As DataSet
        Dim sqltmp As String
        Dim i As Short

        odbcDataSet = New DataSet

        ' The order of this SELECT list fixes the grid column indexes read further down: 0 is
        ' nbConcepto, 1 idConcepto and 2 abrConcepto.
        sqltmp = "SELECT nbConcepto"
        sqltmp = sqltmp & ", idConcepto"
        sqltmp = sqltmp & ", abrConcepto"
        sqltmp = sqltmp & " FROM Conceptos "
        sqltmp = sqltmp & " WHERE idTipo = 4"
        If Trim(sWhere) <> "" Then
            sqltmp = sqltmp & " " & sWhere
        End If
        sqltmp = sqltmp & " ORDER BY nbConcepto"
        ' Assigns the module-level odbcAdapter rather than a local variable, so this call replaces
        ' whatever adapter that shared field held before.
        odbcAdapter = New Odbc.OdbcDataAdapter(sqltmp, odbcMysql)
        Try
            odbcAdapter.Fill(odbcDataSet)
            dgv.DataSource = odbcDataSet.Tables(0).DefaultView
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Exit Sub
        End Try

        With dgv
            dgv.RowHeadersVisible = False
            dgv.AllowUserToAddRows = False
            dgv.AllowUserToDeleteRows = False
            dgv.AllowUserToOrderColumns = False
            dgv.ReadOnly = True
            dgv.Columns(0).Width = 265
            dgv.Columns(1).Width = 50
            ' Clears the selection that binding puts on the first cell; the row-count guard avoids
            ' indexing row 0 when the result is empty.
            If dgv.RowCount > 0 Then
                dgv.Item(0, 0).Selected = False
                dgv.Rows.Item(0).Selected = False
            End If
            dgv.Columns.Item("idConcepto").DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
            dgv.Columns.Item("idConcepto").DefaultCellStyle.BackColor = System.Drawing.Color.SkyBlue
        End With

        ' Reads back from the bound grid rather than the DataTable, so it relies on the SELECT
        ' column order; for example, a row whose idConcepto is 7 fills Array_Deportes(7).
        For i = 0 To dgv.Rows.Count - 1
            Array_Deportes(dgv.Item(1, i).Value).sDes = dgv.Item(0, i).Value
            Array_Deportes(dgv.Item(1, i).Value).sSig = dgv.Item(2, i).Value
        Next

    End Sub

    ''' <summary>
    ''' Refills the combo with every Paises row ordered by nbPais, each item built from the trimmed
    ''' nbPais as its text and the Pais column as its value. The combo is cleared before the query
    ''' runs, so a failed query leaves it empty.
    ''' </summary>
    Public Sub Cargar_Paises_Combo(ByVal controlCombo As ComboBox)
        Dim sqltmp As String
        Dim odbcData As DataTable
        Dim i As Integer

        controlCombo.Items.Clear()

        sqltmp = "SELECT * FROM Paises"
        sqltmp = sqltmp & " ORDER BY nbPais"
        odbcData = New DataTable
        Try
            Dim odbcAdapter As New Odbc.OdbcDataAdapter(sqltmp, odbcMysql)
            odbcAdapter.Fill(odbcData)
            odbcAdapter.Dispose()
        Catch ex As Exception
            MsgBox(", sqltmp = " & sqltmp & ". Err: " & ex.ToString)
            Exit Sub
        End Try
        For i = 0 To odbcData.Rows.Count - 1
            ' Each row becomes one addListaChar item, so the combo's item order follows the ORDER
            ' BY nbPais.
            controlCombo.Items.Add(New addListaChar(Trim(odbcData.Rows(i).Item("nbPais")), odbcData.Rows(i).Item("Pais")))
        Next
        odbcData = Nothing
    End Sub

    ''' <summary>
    ''' Fills columns 1, 2 and 3 of the grid with the name, identifier and country of the
    ''' participants available for the current sport; column 0 is never written. Which table is read
    ''' depends on CodigoDeporte, iTipoCompe and iProcedencia, plus sPaisL_Davis and sPaisV_Davis
    ''' when players are limited to two countries.
    ''' </summary>
    Public Sub Cargar_Deportistas_DataGrid(ByVal dataGrid As DataGridView)
        Dim sqltmp As String
        Dim odbcData As DataTable
        Dim i As Integer
        Dim bParamDavis As Boolean = False

        ' Rows are cleared up front, so a query failure leaves the grid empty.
        dataGrid.Rows.Clear()

        sqltmp = ""
        ' For the listed sport codes, competition type 11 reads Equipos when iProcedencia is 1 and
        ' Jugadores from two countries when it is 2. Any other iProcedencia leaves sqltmp empty,
        ' so Fill raises, the error message is shown and the sub returns with the grid already
        ' cleared.
        Select Case CodigoDeporte
            Case 12, 19, 21, 33, 42, 72, 112, 119, 121, 133, 136, 142, 172, 212, 219, 272
                Select Case iTipoCompe
                    Case 11
                        Select Case iProcedencia
                            Case 1
                                sqltmp = "SELECT nbEquipo, idEquipo, Pais FROM Equipos "
                                sqltmp = sqltmp & " WHERE idDeporte = " & Trim(CodigoDeporte)
                                sqltmp = sqltmp & " ORDER BY nbEquipo"
                            Case 2
                                sqltmp = "SELECT nbJugador, idJugador, Pais FROM Jugadores "
                                sqltmp = sqltmp & " WHERE idDeporte = " & Trim(CodigoDeporte)
                                sqltmp = sqltmp & "   AND Pais IN (?,?)"
                                bParamDavis = True
                                sqltmp = sqltmp & " ORDER BY nbJugador"
                        End Select
                    Case Else
                        sqltmp = "SELECT nbJugador, idJugador, Pais FROM Jugadores "
                        ' Codes 212 and 219 widen the player search to two sport ids each: 212
                        ' reads the players of 12 and 112, and 219 those of 19 and 119.
                        Select Case CodigoDeporte
                            Case 212
                                sqltmp = sqltmp & " WHERE idDeporte IN (" & Trim(12) & "," & Trim(112) & ")"
                            Case 219
                                sqltmp = sqltmp & " WHERE idDeporte IN (" & Trim(19) & "," & Trim(119) & ")"
                            Case Else
                                sqltmp = sqltmp & " WHERE idDeporte = " & Trim(CodigoDeporte)
                        End Select
                        sqltmp = sqltmp & " ORDER BY nbJugador"
                End Select
            ' These codes list countries instead: PaisGS is the name, a literal 0 fills the
            ' identifier position and Siglas the country position.
            Case 10, 11, 111
                sqltmp = "SELECT PaisGS, 0, Siglas FROM Paises"
                sqltmp = sqltmp & " ORDER BY PaisGS"
            ' Any other sport lists every Equipos row, with no sport filter.
            Case Else
                sqltmp = "SELECT nbEquipo, idEquipo, Pais FROM Equipos"
                sqltmp = sqltmp & " ORDER BY nbEquipo"
        End Select

        odbcData = New DataTable
        Try
            Dim odbcAdapter As New Odbc.OdbcDataAdapter(sqltmp, odbcMysql)
            ' ODBC binds ? markers by position, not by name, so PaisL must be added before PaisV
            ' to match the order of the two markers in IN (?,?).
            If bParamDavis Then
                odbcAdapter.SelectCommand.Parameters.AddWithValue("PaisL", Trim(sPaisL_Davis))
                odbcAdapter.SelectCommand.Parameters.AddWithValue("PaisV", Trim(sPaisV_Davis))
            End If
            odbcAdapter.Fill(odbcData)
            odbcAdapter.Dispose()
        Catch ex As Exception
            MsgBox(", sqltmp = " & sqltmp & ". Err: " & ex.ToString)
            Exit Sub
        End Try
        For i = 0 To odbcData.Rows.Count - 1
            dataGrid.Rows.Add()
            ' Values are placed by position: item 0 goes to column 1, item 1 to column 2 and item
            ' 2 to column 3, following the SELECT list of whichever query was built.
            dataGrid.Item(1, dataGrid.Rows.Count - 1).Value = Trim(odbcData.Rows(i).Item(0))
            dataGrid.Item(2, dataGrid.Rows.Count - 1).Value = Trim(odbcData.Rows(i).Item(1))
            dataGrid.Item(3, dataGrid.Rows.Count - 1).Value = Trim(odbcData.Rows(i).Item(2))
            Trim(odbcData.Rows(i).Item(0))
        Next
        odbcData = Nothing
    End Sub


    ''' <summary>
    ''' Sets idEstado to 9 on the matches selected by the arguments, in CalendarioDavis when
    ''' iTipoCompe is 11 and in Calendario otherwise. iEqu 0 drops the team filter; iTipo 0 matches
    ''' iEqu on either side, 1 only as local and 2 only as visitor; iRival 0 means any opponent. A
    ''' non-blank sFec filters by date, iEstado 0 or above only touches matches currently in that
    ''' state, and a negative iEstado adds no state filter.
    ''' </summary>
    Public Sub Anular_Partidos(ByVal iEqu As Integer, _
                                            ByVal iTipo As Integer, _
                                            ByVal iRival As Integer, _
                                            ByVal dgvCalendario As DataGridView, _
                                            ByVal sFec As String, _
                                            ByVal iEstado As Short)
        Dim sqltmp As String
        Dim odbcCommand As Odbc.OdbcCommand
        Dim sFechaSQL As String = Nothing

        Select Case iTipoCompe
            Case 11
                sqltmp = "UPDATE CalendarioDavis SET idEstado = 9 "
            Case Else
                sqltmp = "UPDATE Calendario SET idEstado = 9 "
        End Select

        If iEqu <> 0 Then
            ' Example: iEqu 5, iTipo 0 and iRival 8 give WHERE ((idLoc = 5 AND idVis = 8) OR
            ' (idLoc = 8 AND idVis = 5)), which covers both legs. The outer parentheses matter
            ' because later filters are joined with AND.
            Select Case iTipo
                Case 0
                    Select Case iRival
                        Case 0
                            sqltmp = sqltmp & " WHERE (idLoc     = " & Trim(iEqu)
                            sqltmp = sqltmp & "    OR idVis = " & Trim(iEqu) & ")"
                        Case Else
                            sqltmp = sqltmp & " WHERE ((idLoc     = " & Trim(iEqu)
                            sqltmp = sqltmp & "   AND  idVis = " & Trim(iRival)
                            sqltmp = sqltmp & ")"
                            sqltmp = sqltmp & "    OR (idLoc     = " & Trim(iRival)
                            sqltmp = sqltmp & "   AND  idVis = " & Trim(iEqu)
                            sqltmp = sqltmp & "))"
                    End Select
                Case 1
                    Select Case iRival
                        Case 0
                            sqltmp = sqltmp & " WHERE idLoc     = " & Trim(iEqu)
                        Case Else
                            sqltmp = sqltmp & " WHERE idLoc     = " & Trim(iEqu)
                            sqltmp = sqltmp & "   AND idVis = " & Trim(iRival)
                    End Select
                Case 2
                    Select Case iRival
                        Case 0
                            sqltmp = sqltmp & " WHERE idVis = " & Trim(iEqu)
                        Case Else
                            sqltmp = sqltmp & " WHERE idVis = " & Trim(iEqu)
                            sqltmp = sqltmp & "   AND idLoc     = " & Trim(iRival)
                    End Select
            End Select
        End If
        ' sFec is read by position: characters 7-10, 4-5 and 1-2, so a dd?mm?yyyy value becomes
        ' yyyymmdd, the form stored in Fecha. A shorter string gives a shorter result, because Mid
        ' returns less text past the end.
        If Trim(sFec) <> "" Then
            sFechaSQL = Mid(sFec, 7, 4) & Mid(sFec, 4, 2) & Mid(sFec, 1, 2)
            ' Each later filter searches the text built so far for WHERE, to decide whether to
            ' open the clause or extend it with AND, so any subset of the filters combines
            ' correctly.
            If InStr(UCase(sqltmp), "WHERE") = 0 Then
                sqltmp = sqltmp & "   WHERE Fecha     = ?"
            Else
                sqltmp = sqltmp & "   AND Fecha     = ?"
            End If
        End If
        ' Only the listed sport codes are also limited to the current sport and to iCompe_ACTIVA;
        ' other codes get no competition filter here.
        Select Case CodigoDeporte
            Case 12, 19, 21, 33, 42, 72, 112, 119, 121, 133, 136, 142, 172, 212, 219, 272
                If InStr(UCase(sqltmp), "WHERE") = 0 Then
                    sqltmp = sqltmp & " WHERE idDeporte = " & Trim(CodigoDeporte)
                    sqltmp = sqltmp & "   AND idCompe   = " & Trim(iCompe_ACTIVA)
                Else
                    sqltmp = sqltmp & " AND idDeporte = " & Trim(CodigoDeporte)
                    sqltmp = sqltmp & " AND idCompe   = " & Trim(iCompe_ACTIVA)
                End If
            Case Else
        End Select
        If iEstado >= 0 Then
            If InStr(UCase(sqltmp), "WHERE") = 0 Then
                sqltmp = sqltmp & "   WHERE idEstado = " & Trim(iEstado)
            Else
                sqltmp = sqltmp & "     AND idEstado = " & Trim(iEstado)
            End If
        End If
        ' If no step added a condition, the UPDATE runs with no WHERE and changes every row of the
        ' chosen table.
        Try
            odbcCommand = New Odbc.OdbcCommand(sqltmp, odbcMysql)
            ' The date is the only ? marker, so binding this single parameter by position is
            ' unambiguous.
            If sFechaSQL IsNot Nothing Then
                odbcCommand.Parameters.AddWithValue("Fecha", sFechaSQL)
            End If
            odbcCommand.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("sql = " & Trim(sqltmp) & ", Err: " & ex.ToString)
            Exit Sub
        End Try
        ' Reached only when the update succeeded; on failure the error message replaces this one.
        MsgBox("FIN DEL PROCESO")
    End Sub

    ''' <summary>
    ''' Rebuilds dgvPar's 71 columns and loads the matches of competition iCompe_ACTIVA, filtered by
    ''' the phase, matchday, group or date picked in the combos. It writes one grid row per match,
    ''' with display text in the low columns and raw identifiers in the higher ones. When
    ''' iProcedencia is 1 it then either lists each match's idPrueba values or removes from dgvEqu
    ''' the participants already placed in a match. Array_Estados must already be loaded, and the
    ''' combo items must expose an indice member.
    ''' </summary>
    Public Sub Sacar_Partidos_Calendario(ByVal dgvPar As DataGridView, _
                                                   ByVal dgvEqu As DataGridView, _
                                                   ByVal cbJor As ComboBox, _
                                                   ByVal cbFas As ComboBox, _
                                                   ByVal cbGru As ComboBox, _
                                                   ByVal cbFec As ComboBox)
        Dim odbcData As DataTable
        Dim odbcData2 As DataTable
        Dim sqltmp As String
        Dim i As Integer
        Dim j As Integer
        Dim bDavis As Boolean
        Dim sCampeo_Tenis_UK As String
        Dim sParametro As String = Nothing

        bDavis = False

        ' Columns are created first because every write below addresses columns by index, up to
        ' 51.
        Sacar_Partidos_Calendario_Cabeceras(dgvPar)

        sCampeo_Tenis_UK = ""
        ' iProcedencia 1 with competition type 11 reads CalendarioDavis and sets bDavis, which
        ' later chooses the column 4 button text; iProcedencia 2 always reads Calendario.
        Select Case iProcedencia
            Case 1
                Select Case iTipoCompe
                    Case 11
                        sqltmp = "SELECT * FROM CalendarioDavis CAL"
                        bDavis = True
                    Case Else
                        sqltmp = "SELECT * FROM Calendario CAL"
                End Select
            Case 2
                sqltmp = "SELECT * FROM Calendario CAL"
        End Select
        ' SELECT * is rewritten so the joined stadium and TV names come with every calendar
        ' column. The left joins keep matches that have no stadium or TV, leaving nbEstadio and
        ' nbTV null.
        sqltmp = Replace(sqltmp, "SELECT *", "SELECT CAL.*, EST.nbEstadio, TV.nbTV")
        sqltmp = sqltmp & " LEFT OUTER JOIN Estadios     EST ON CAL.idEstadio = EST.idEstadio"
        sqltmp = sqltmp & " LEFT OUTER JOIN Televisiones TV  ON CAL.idTV = TV.idTV"
        sqltmp = sqltmp & " WHERE idCompe = " & Trim(iCompe_ACTIVA)
        ' Filters depend on competition type: type 1 filters by matchday and types 7 and 8 by
        ' nothing. Types 2, 6 and 11 filter by phase and, only when a phase is chosen, also by
        ' matchday and group; type 4 filters by date. Other types get neither an extra filter nor
        ' an ORDER BY.
        Select Case iTipoCompe
            Case 1
                If cbJor.SelectedIndex >= 0 Then
                    sqltmp = sqltmp & " AND Jornada = " & Trim(cbJor.Items.Item(cbJor.SelectedIndex).indice)
                End If
                sqltmp = sqltmp & " ORDER BY Jornada, Fecha, Hora, nbLoc"
            Case 7, 8
                sqltmp = sqltmp & " ORDER BY Jornada, Fecha, Hora, nbLoc"
            Case 2, 6, 11
                If cbFas.SelectedIndex >= 0 Then
                    sqltmp = sqltmp & " AND CodFase = " & Trim(cbFas.Items.Item(cbFas.SelectedIndex).indice)
                    If cbJor.SelectedIndex >= 0 Then
                        sqltmp = sqltmp & " AND Jornada = " & Trim(cbJor.Items.Item(cbJor.SelectedIndex).indice)
                    End If
                    If cbGru.SelectedIndex >= 0 Then
                        ' Grupo is passed as a parameter, and it is the only ? marker this branch
                        ' can add, matching the single p1 bound below.
                        sqltmp = sqltmp & " AND Grupo = ?"
                        sParametro = Trim(cbGru.Items.Item(cbGru.SelectedIndex).indice)
                    End If
                End If
                Select Case iProcedencia
                    Case 2
                        Select Case iTipoCompe
                            Case 11
                                ' When iProcedencia is 2 and the type is 11, matches are also
                                ' limited to the calendar in idCal_Davis.
                                sqltmp = sqltmp & " AND idCalDavis = " & Trim(idCal_Davis)
                        End Select
                End Select
                sqltmp = sqltmp & " ORDER BY CodFase DESC, Jornada, Orden, Fecha, Hora, nbLoc"
            Case 4
                ' Type 4 matches FechaNBA by prefix: the selected indice is read as yyyymmdd and
                ' becomes yyyy-mm-dd followed by %. A date must be selected in cbFec, because this
                ' branch indexes its items with SelectedIndex.
                sqltmp = sqltmp & " AND FechaNBA LIKE ?"
                sParametro = Mid(cbFec.Items.Item(cbFec.SelectedIndex).indice, 1, 4) & "-" & Mid(cbFec.Items.Item(cbFec.SelectedIndex).indice, 5, 2) & "-" & Mid(cbFec.Items.Item(cbFec.SelectedIndex).indice, 7, 2)
                sParametro = sParametro & "%"
                sqltmp = sqltmp & " ORDER BY Fecha, Hora, nbLoc"
        End Select
        dgvPar.Rows.Clear()

        odbcData = New DataTable
        Try
            Dim odbcAdapter As New Odbc.OdbcDataAdapter(sqltmp, odbcMysql)
            If sParametro IsNot Nothing Then
                odbcAdapter.SelectCommand.Parameters.AddWithValue("p1", sParametro)
            End If
            odbcAdapter.Fill(odbcData)
            odbcAdapter.Dispose()
        Catch ex As Exception
            MsgBox(", sqltmp = " & sqltmp & ". Err: " & ex.ToString)
            Exit Sub
        End Try

        ' An empty result leaves the grid with its new columns and no rows, and dgvEqu is not
        ' touched.
        If odbcData.Rows.Count = 0 Then
            Exit Sub
        End If
        For i = 0 To odbcData.Rows.Count - 1
            dgvPar.Rows.Add()
            ' The calendar id is written to column 21 and again to column 38, whose header marks
            ' it as the original idCal.
            dgvPar.Item(21, dgvPar.Rows.Count - 1).Value = Trim(odbcData.Rows(i).Item("idCal"))
            dgvPar.Item(38, dgvPar.Rows.Count - 1).Value = Trim(odbcData.Rows(i).Item("idCal"))
            Select Case iTipoCompe
                Case 2, 6, 11
                    dgvPar.Item(33, dgvPar.Rows.Count - 1).Value = Trim(odbcData.Rows(i).Item("CodFase"))
                    dgvPar.Item(0, dgvPar.Rows.Count - 1).Value = Trim(odbcData.Rows(i).Item("Jornada"))
                    ' A null Grupo leaves column 1 blank. An empty Grupo shows a phase letter plus
                    ' Orden instead: CodFase 1 gives F, 2 S, 3 C, 4 O and any other value P, so
                    ' CodFase 2 with Orden 3 shows S3.
                    If Not IsDBNull(odbcData.Rows(i).Item("Grupo")) Then
                        If Trim(odbcData.Rows(i).Item("Grupo")) <> "" Then
                            dgvPar.Item(32, dgvPar.Rows.Count - 1).Value = Trim(odbcData.Rows(i).Item("Grupo"))
                            dgvPar.Item(1, dgvPar.Rows.Count - 1).Value = Trim(odbcData.Rows(i).Item("Grupo"))
                        Else
                            Select Case odbcData.Rows(i).Item("CodFase")
                                Case 1
                                    dgvPar.Item(1, dgvPar.Rows.Count - 1).Value = "F" & Trim(odbcData.Rows(i).Item("Orden"))
                                Case 2
                                    dgvPar.Item(1, dgvPar.Rows.Count - 1).Value = "S" & Trim(odbcData.Rows(i).Item("Orden"))
                                Case 3
                                    dgvPar.Item(1, dgvPar.Rows.Count - 1).Value = "C" & Trim(odbcData.Rows(i).Item("Orden"))
                                Case 4
                                    dgvPar.Item(1, dgvPar.Rows.Count - 1).Value = "O" & Trim(odbcData.Rows(i).Item("Orden"))
                                Case Else
                                    dgvPar.Item(1, dgvPar.Rows.Count - 1).Value = "P" & Trim(odbcData.Rows(i).Item("Orden"))
                            End Select
                        End If
                    End If
                Case Else
                    ' Competition types without phases store the string 0 as the phase in column
                    ' 33.
                    dgvPar.Item(0, dgvPar.Rows.Count - 1).Value = Trim(odbcData.Rows(i).Item("Jornada"))
                    dgvPar.Item(33, dgvPar.Rows.Count - 1).Value = ("0")
            End Select

            dgvPar.Item(2, dgvPar.Rows.Count - 1).Value = Trim(odbcData.Rows(i).Item("nbLoc"))
            dgvPar.Item(3, dgvPar.Rows.Count - 1).Value = Trim(odbcData.Rows(i).Item("nbVis"))

            ' Columns 43 and 44 keep the plain names, before the second-participant suffix may be
            ' added to columns 2 and 3.
            dgvPar.Item(43, dgvPar.Rows.Count - 1).Value = Trim(odbcData.Rows(i).Item("nbLoc"))
            dgvPar.Item(44, dgvPar.Rows.Count - 1).Value = Trim(odbcData.Rows(i).Item("nbVis"))

            Select Case CodigoDeporte
                Case 12, 19, 21, 33, 42, 72, 112, 119, 121, 133, 136, 142, 172, 212, 219, 272
                    ' For the listed sport codes, a second participant id above 0 appends " # "
                    ' and that name, so the cell shows "A # B".
                    If odbcData.Rows(i).Item("idLoc2") > 0 Then
                        dgvPar.Item(2, dgvPar.Rows.Count - 1).Value += " # " & Trim(odbcData.Rows(i).Item("nbLoc2"))
                    End If
                    If odbcData.Rows(i).Item("idVis2") > 0 Then
                        dgvPar.Item(3, dgvPar.Rows.Count - 1).Value += " # " & Trim(odbcData.Rows(i).Item("nbVis2"))
                    End If
            End Select

            dgvPar.Item(22, dgvPar.Rows.Count - 1).Value = Trim(odbcData.Rows(i).Item("idLoc"))
            dgvPar.Item(23, dgvPar.Rows.Count - 1).Value = Trim(odbcData.Rows(i).Item("idVis"))

            If Not IsDBNull(odbcData.Rows(i).Item("Fecha")) Then
                If Trim(odbcData.Rows(i).Item("Fecha")) <> "" Then
                    ' Fecha is stored as yyyymmdd and shown as dd-mm-yyyy by taking characters
                    ' 7-8, 5-6 and 1-4.
                    dgvPar.Item(5, dgvPar.Rows.Count - 1).Value = Mid(odbcData.Rows(i).Item("Fecha"), 7, 2) & "-" & Mid(odbcData.Rows(i).Item("Fecha"), 5, 2) & "-" & Mid(odbcData.Rows(i).Item("Fecha"), 1, 4)
                End If
            End If
            If Not IsDBNull(odbcData.Rows(i).Item("Hora")) Then
                If Trim(odbcData.Rows(i).Item("Hora")) <> "" Then
                    dgvPar.Item(6, dgvPar.Rows.Count - 1).Value = Trim(odbcData.Rows(i).Item("Hora"))
                End If
            End If
            ' A null or zero idTV shows an empty TV name, otherwise the joined nbTV when present;
            ' column 26 keeps the raw id whenever it is not null.
            If Not IsDBNull(odbcData.Rows(i).Item("idTV")) Then
                dgvPar.Item(26, dgvPar.Rows.Count - 1).Value = Trim(odbcData.Rows(i).Item("idTV"))
                If odbcData.Rows(i).Item("idTV") = 0 Then
                    dgvPar.Item(7, dgvPar.Rows.Count - 1).Value = ""
                Else
                    If Not IsDBNull(odbcData.Rows(i).Item("nbTV")) Then
                        dgvPar.Item(7, dgvPar.Rows.Count - 1).Value = Trim(odbcData.Rows(i).Item("nbTV"))
                    End If
                End If
            Else
                dgvPar.Item(7, dgvPar.Rows.Count - 1).Value = ""
            End If
            If Not IsDBNull(odbcData.Rows(i).Item("nbEstadio")) Then
                dgvPar.Item(8, dgvPar.Rows.Count - 1).Value = Trim(odbcData.Rows(i).Item("nbEstadio"))
            End If
            If Not IsDBNull(odbcData.Rows(i).Item("idEstadio")) Then
                dgvPar.Item(27, dgvPar.Rows.Count - 1).Value = Trim(odbcData.Rows(i).Item("idEstadio"))
            End If


            ' Get_Arbitros_Partido fills the shared Datos_Arbitros slots 0 to 3 for this match, so
            ' it must run before these reads; the names go to columns 9 and 13-15 and the ids to
            ' 28-31.
            Get_Arbitros_Partido(odbcData.Rows(i).Item("idCal"))
            dgvPar.Item(9, dgvPar.Rows.Count - 1).Value = Datos_Arbitros(0).nbArbitro
            dgvPar.Item(13, dgvPar.Rows.Count - 1).Value = Datos_Arbitros(1).nbArbitro
            dgvPar.Item(14, dgvPar.Rows.Count - 1).Value = Datos_Arbitros(2).nbArbitro
            dgvPar.Item(15, dgvPar.Rows.Count - 1).Value = Datos_Arbitros(3).nbArbitro

            dgvPar.Item(28, dgvPar.Rows.Count - 1).Value = Trim(Datos_Arbitros(0).idArbitro)
            dgvPar.Item(29, dgvPar.Rows.Count - 1).Value = Trim(Datos_Arbitros(1).idArbitro)
            dgvPar.Item(30, dgvPar.Rows.Count - 1).Value = Trim(Datos_Arbitros(2).idArbitro)
            dgvPar.Item(31, dgvPar.Rows.Count - 1).Value = Trim(Datos_Arbitros(3).idArbitro)

            ' GSDirecto values 0, 1 and 2 map to fixed labels; any other value leaves column 10
            ' empty but still stores the raw number in column 35.
            If Not IsDBNull(odbcData.Rows(i).Item("GSDirecto")) Then
                Select Case odbcData.Rows(i).Item("GSDirecto")
                    Case 0
                        dgvPar.Item(10, dgvPar.Rows.Count - 1).Value = "NO"
                    Case 1
                        dgvPar.Item(10, dgvPar.Rows.Count - 1).Value = "SI GARBETO"
                    Case 2
                        dgvPar.Item(10, dgvPar.Rows.Count - 1).Value = "si opta"
                End Select
                dgvPar.Item(35, dgvPar.Rows.Count - 1).Value = Trim(odbcData.Rows(i).Item("GSDirecto"))
            End If

            ' Array_Estados is indexed by idEstado, so Cargar_Array_Estados must have filled it
            ' and its bounds must cover every state found here.
            dgvPar.Item(11, dgvPar.Rows.Count - 1).Value = Array_Estados(odbcData.Rows(i).Item("idEstado"))
            dgvPar.Item(51, dgvPar.Rows.Count - 1).Value = Trim(odbcData.Rows(i).Item("idEstado"))
            dgvPar.Item(12, dgvPar.Rows.Count - 1).Value = Trim(odbcData.Rows(i).Item("ResLoc")) & "-" & Trim(odbcData.Rows(i).Item("ResVis"))
            If Not IsDBNull(odbcData.Rows(i).Item("PaisLoc")) Then
                dgvPar.Item(16, dgvPar.Rows.Count - 1).Value = Trim(odbcData.Rows(i).Item("PaisLoc"))
                dgvPar.Item(47, dgvPar.Rows.Count - 1).Value = Trim(odbcData.Rows(i).Item("PaisLoc"))
            End If
            If Not IsDBNull(odbcData.Rows(i).Item("PaisVis")) Then
                dgvPar.Item(17, dgvPar.Rows.Count - 1).Value = Trim(odbcData.Rows(i).Item("PaisVis"))
                dgvPar.Item(48, dgvPar.Rows.Count - 1).Value = Trim(odbcData.Rows(i).Item("PaisVis"))
            End If

            Select Case CodigoDeporte
                Case 12, 19, 21, 33, 42, 72, 112, 119, 121, 133, 136, 142, 172, 212, 219, 272
                    If Not IsDBNull(odbcData.Rows(i).Item("PaisLoc2")) Then
                        If Trim(odbcData.Rows(i).Item("PaisLoc2")) <> "" Then
                            dgvPar.Item(16, dgvPar.Rows.Count - 1).Value += " # " & Trim(odbcData.Rows(i).Item("PaisLoc2"))
                        End If
                    End If
                    If Not IsDBNull(odbcData.Rows(i).Item("PaisVis2")) Then
                        If Trim(odbcData.Rows(i).Item("PaisVis2")) <> "" Then
                            dgvPar.Item(17, dgvPar.Rows.Count - 1).Value += " # " & Trim(odbcData.Rows(i).Item("PaisVis2"))
                        End If
                    End If
            End Select
            ' Null Enviado, Orden and PuestoFinal values are stored as the string 0 rather than
            ' left empty.
            If Not IsDBNull(odbcData.Rows(i).Item("Enviado")) Then
                dgvPar.Item(19, dgvPar.Rows.Count - 1).Value = Trim(odbcData.Rows(i).Item("Enviado"))
            Else
                dgvPar.Item(19, dgvPar.Rows.Count - 1).Value = "0"
            End If

            If Not IsDBNull(odbcData.Rows(i).Item("Orden")) Then
                dgvPar.Item(20, dgvPar.Rows.Count - 1).Value = Trim(odbcData.Rows(i).Item("Orden"))
            Else
                dgvPar.Item(20, dgvPar.Rows.Count - 1).Value = "0"
            End If

            If Not IsDBNull(odbcData.Rows(i).Item("PuestoFinal")) Then
                dgvPar.Item(18, dgvPar.Rows.Count - 1).Value = Trim(odbcData.Rows(i).Item("PuestoFinal"))
            Else
                dgvPar.Item(18, dgvPar.Rows.Count - 1).Value = "0"
            End If

            ' The feed code in column 34 is built only when GSDirecto is above 0, from the current
            ' competition and sport plus this row's phase, matchday, participants and idCal.
            If Not IsDBNull(odbcData.Rows(i).Item("GSDirecto")) Then
                If odbcData.Rows(i).Item("GSDirecto") > 0 Then
                    dgvPar.Item(34, dgvPar.Rows.Count - 1).Value = GetCodigoPartido(iCompe_ACTIVA, _
                                                                                                CodigoDeporte, _
                                                                                                Trim(odbcData.Rows(i).Item("CodFase")), _
                                                                                                Trim(odbcData.Rows(i).Item("Jornada")), _
                                                                                                Trim(odbcData.Rows(i).Item("idLoc")), _
                                                                                                Trim(odbcData.Rows(i).Item("idVis")), _
                                                                                                Trim(odbcData.Rows(i).Item("IdCal")))
                End If
            End If
            ' A missing IdCalOpta is stored as -1 and a missing NombrePartido as an empty string.
            If Not IsDBNull(odbcData.Rows(i).Item("IdCalOpta")) Then
                dgvPar.Item(36, dgvPar.Rows.Count - 1).Value = Trim(odbcData.Rows(i).Item("IdCalOpta"))
            Else
                dgvPar.Item(36, dgvPar.Rows.Count - 1).Value = "-1"
            End If
            If Not IsDBNull(odbcData.Rows(i).Item("NombrePartido")) Then
                dgvPar.Item(37, dgvPar.Rows.Count - 1).Value = Trim(odbcData.Rows(i).Item("NombrePartido"))
            Else
                dgvPar.Item(37, dgvPar.Rows.Count - 1).Value = ""
            End If

            ' Sets the text of the column 4 button for every row, depending on which calendar
            ' table was read.
            If bDavis Then
                dgvPar.Item(4, dgvPar.Rows.Count - 1).Value = "Partidos"
            Else
                dgvPar.Item(4, dgvPar.Rows.Count - 1).Value = "Pruebas"
            End If

            Select Case CodigoDeporte
                ' Columns 24-25 hold the second participant ids, 45-46 their names and 49-50 their
                ' countries. The ids default to an empty string when null; the removal loops below
                ' compare against these cells.
                Case 12, 19, 21, 33, 42, 72, 112, 119, 121, 133, 136, 142, 172, 212, 219, 272
                    'LOcal 2, Visitante 2
                    If Not IsDBNull(odbcData.Rows(i).Item("idLoc2")) Then
                        dgvPar.Item(24, dgvPar.Rows.Count - 1).Value = Trim(odbcData.Rows(i).Item("idLoc2"))
                    Else
                        dgvPar.Item(24, dgvPar.Rows.Count - 1).Value = ""
                    End If
                    If Not IsDBNull(odbcData.Rows(i).Item("idVis2")) Then
                        dgvPar.Item(25, dgvPar.Rows.Count - 1).Value = Trim(odbcData.Rows(i).Item("idVis2"))
                    Else
                        dgvPar.Item(25, dgvPar.Rows.Count - 1).Value = ""
                    End If
                    dgvPar.Item(45, dgvPar.Rows.Count - 1).Value = Trim(odbcData.Rows(i).Item("nbLoc2"))
                    dgvPar.Item(46, dgvPar.Rows.Count - 1).Value = Trim(odbcData.Rows(i).Item("nbVis2"))
                    If Not IsDBNull(odbcData.Rows(i).Item("PaisLoc2")) Then
                        dgvPar.Item(49, dgvPar.Rows.Count - 1).Value = Trim(odbcData.Rows(i).Item("PaisLoc2"))
                    End If
                    If Not IsDBNull(odbcData.Rows(i).Item("PaisVis2")) Then
                        dgvPar.Item(50, dgvPar.Rows.Count - 1).Value = Trim(odbcData.Rows(i).Item("PaisVis2"))
                    End If
            End Select

            ' Only iProcedencia 1 does this extra work per match. Codes 15, 45, 145 and 245 do
            ' nothing, codes 9, 10, 11, 111 and 211 collect idPrueba values, and every other code
            ' prunes dgvEqu.
            If iProcedencia = 1 Then
                Select Case CodigoDeporte
                    Case 15, 45, 145, 245
                    Case 9, 10, 11, 111, 211
                        ' One extra query runs per match. The idPrueba values are joined with
                        ' commas, so three rows give something like 3,8,12, in the order the rows
                        ' come back; no rows store an empty string in column 39.
                        sqltmp = "SELECT * FROM CalendarioPruebas"
                        sqltmp = sqltmp & " WHERE idCompe = " & Trim(iCompe_ACTIVA)
                        sqltmp = sqltmp & "   AND idCal = " & Trim(odbcData.Rows(i).Item("idCal"))

                        odbcData2 = New DataTable
                        Try
                            Dim odbcAdapter2 As New Odbc.OdbcDataAdapter(sqltmp, odbcMysql)
                            odbcAdapter2.Fill(odbcData2)
                            odbcAdapter2.Dispose()
                        Catch ex As Exception
                            ' A failure here ends the whole load, keeping the rows already added
                            ' to dgvPar.
                            MsgBox(", sqltmp = " & sqltmp & ". Err: " & ex.ToString)
                            Exit Sub
                        End Try

                        sCampeo_Tenis_UK = ""
                        For j = 0 To odbcData2.Rows.Count - 1
                            If Trim(sCampeo_Tenis_UK) <> "" Then
                                sCampeo_Tenis_UK = sCampeo_Tenis_UK & ","
                            End If
                            sCampeo_Tenis_UK = sCampeo_Tenis_UK & Trim(odbcData2.Rows(j).Item("idPrueba"))
                        Next
                        odbcData2 = Nothing
                        dgvPar.Item(39, dgvPar.Rows.Count - 1).Value = sCampeo_Tenis_UK
                    Case Else
                        Dim k As Short
                        ' Each loop removes at most the first dgvEqu row whose column 2 equals one
                        ' of this match's ids: local, visitor, second local, second visitor, then
                        ' the combined "local # second" and "visitor # second" forms. Exit For
                        ' right after RemoveAt is required, because the For bound was fixed before
                        ' the removal and continuing would read past the last row.
                        For k = 0 To dgvEqu.RowCount - 1
                            If dgvEqu.Item(2, k).Value = dgvPar.Item(22, dgvPar.Rows.Count - 1).Value Then
                                dgvEqu.Rows.RemoveAt(k)
                                Exit For
                            End If
                        Next
                        For k = 0 To dgvEqu.RowCount - 1
                            If dgvEqu.Item(2, k).Value = dgvPar.Item(23, dgvPar.Rows.Count - 1).Value Then
                                dgvEqu.Rows.RemoveAt(k)
                                Exit For
                            End If
                        Next
                        For k = 0 To dgvEqu.RowCount - 1
                            ' Columns 24 and 25 are only written for the listed sport codes; for
                            ' other sports these cells are Nothing and the comparison is skipped.
                            If dgvPar.Item(24, dgvPar.Rows.Count - 1).Value <> Nothing Then
                                If dgvEqu.Item(2, k).Value = dgvPar.Item(24, dgvPar.Rows.Count - 1).Value Then
                                    dgvEqu.Rows.RemoveAt(k)
                                    Exit For
                                End If
                            End If
                        Next
                        For k = 0 To dgvEqu.RowCount - 1
                            If dgvPar.Item(25, dgvPar.Rows.Count - 1).Value <> Nothing Then
                                If dgvEqu.Item(2, k).Value = dgvPar.Item(25, dgvPar.Rows.Count - 1).Value Then
                                    dgvEqu.Rows.RemoveAt(k)
                                    Exit For
                                End If
                            End If
                        Next
                        'Quitar la combinacion Loc1 y Loc2
                        For k = 0 To dgvEqu.RowCount - 1
                            ' When column 24 is empty, the combined text ends in " # " and only
                            ' matches a dgvEqu value of exactly that form.
                            If dgvEqu.Item(2, k).Value = dgvPar.Item(22, dgvPar.Rows.Count - 1).Value & " # " & dgvPar.Item(24, dgvPar.Rows.Count - 1).Value Then
                                dgvEqu.Rows.RemoveAt(k)
                                Exit For
                            End If
                        Next
                        'Quitar la combinacion Vis1 y Vis2
                        For k = 0 To dgvEqu.RowCount - 1
                            If dgvEqu.Item(2, k).Value = dgvPar.Item(23, dgvPar.Rows.Count - 1).Value & " # " & dgvPar.Item(25, dgvPar.Rows.Count - 1).Value Then
                                dgvEqu.Rows.RemoveAt(k)
                                Exit For
                            End If
                        Next
                End Select
            End If
        Next
        odbcData = Nothing

        ' Repaints dgvEqu after the removals, then clears the selection that row 0 gets by
        ' default.
        dgvEqu.Refresh()
        If dgvPar.RowCount > 0 Then
            dgvPar.Item(0, 0).Selected = False
        End If

    End Sub

    ''' <summary>
    ''' Builds a fixed-layout text code for a match from the competition, sport and match fields.
    ''' Blank strings count as 0 and other strings are converted to Integer, so non-numeric text
    ''' raises. Competition and participant ids are zero-padded to 5 digits and phase and matchday
    ''' to 2; wider values print all their digits, so these widths are minimums.
    ''' </summary>
    Public Function GetCodigoPartido(ByVal iCom As Long, _
                                                ByVal iDep As Integer, _
                                                ByVal sFas As String, _
                                                ByVal sJor As String, _
                                                ByVal sCodLoc As String, _
                                                ByVal sCodVis As String, _
                                                ByVal sIdCal As String) As String
        Dim sResultado As String
        Dim sTmp As String

        Dim iCodLoc As Integer
        Dim iCodVIs As Integer
        Dim iJor As Integer
        Dim iFas As Integer
        Dim iIdCal As Integer

        If Trim(sJor) = "" Then
            iJor = 0
        Else
            iJor = sJor
        End If

        If Trim(sFas) = "" Then
            iFas = 0
        Else
            iFas = sFas
        End If


        If Trim(sCodLoc) = "" Then
            iCodLoc = 0
        Else
            iCodLoc = sCodLoc
        End If
        If Trim(sCodVis) = "" Then
            iCodVIs = 0
        Else
            iCodVIs = sCodVis
        End If
        If Trim(sIdCal) = "" Then
            iIdCal = 0
        Else
            iIdCal = sIdCal
        End If

        ' Example with iCom 123, phase 2, matchday 5, local 45, visitor 678 and idCal 42: iDep 1
        ' gives POP_00123_02_05_00045_00678, and iDep 9 gives POB_00123_05. A listed code gives
        ' POB_00123_02_05_00042, with idCal in place of the participants, and any other iDep gives
        ' the first layout with the POB prefix.
        Select Case iDep
            Case 1, 101
                sTmp = "POP_"
                sTmp = sTmp & String.Format("{0:00000}", iCom) & "_" & String.Format("{0:00}", iFas) & "_" & String.Format("{0:00}", iJor) & "_" & _
                                      String.Format("{0:00000}", iCodLoc) & "_" & _
                                      String.Format("{0:00000}", iCodVIs)
            Case 9, 10, 11, 109
                sTmp = "POB_"
                sTmp = sTmp & String.Format("{0:00000}", iCom) & "_" & String.Format("{0:00}", iJor)
            Case 12, 19, 21, 33, 42, 72, 112, 119, 121, 133, 136, 142, 172, 212, 219, 272
                sTmp = "POB_"
                sTmp = sTmp & String.Format("{0:00000}", iCom) & "_" & String.Format("{0:00}", iFas) & "_" & String.Format("{0:00}", iJor) & "_" & _
                                      String.Format("{0:00000}", iIdCal)
            Case Else
                sTmp = "POB_"
                sTmp = sTmp & String.Format("{0:00000}", iCom) & "_" & String.Format("{0:00}", iFas) & "_" & String.Format("{0:00}", iJor) & "_" & _
                                      String.Format("{0:00000}", iCodLoc) & "_" & _
                                      String.Format("{0:00000}", iCodVIs)
        End Select
        sResultado = sTmp
        Return sResultado
    End Function

    ''' <summary>
    ''' Prepares a grid with existing columns for Cargar_Deportistas_DataGrid: it clears the rows,
    ''' makes the grid read-only and centres every column. Column 1, where the names go, is then
    ''' left-aligned, and column 0 is hidden.
    ''' </summary>
    Public Sub Cargar_Deportistas_DataGrid_Cabeceras(ByVal dataGrid As DataGridView)

        dataGrid.Rows.Clear()
        With dataGrid
            .RowHeadersVisible = False
            .AllowUserToAddRows = False
            .AllowUserToDeleteRows = False
            .AllowUserToOrderColumns = False
            .ReadOnly = True
            Dim i As Short
            For i = 0 To dataGrid.ColumnCount - 1
                dataGrid.Columns(i).DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
            Next
            dataGrid.Columns(1).DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
            dataGrid.Columns(0).Width = 40
            dataGrid.Columns(0).Visible = False
            If varibles_Publices.Nivel_Usuario = 99 Then
                For i = 6 To 10
                Next
            End If
        End With
    End Sub
    ''' <summary>
    ''' Replaces the grid's columns with 71 new ones named c0 to c70, all text columns except button
    ''' column 4, then sets headers, widths and visibility by sport. Columns given no header keep an
    ''' empty caption.
    ''' </summary>
    Public Sub Sacar_Partidos_Calendario_Cabeceras(ByVal dataGrid As DataGridView)
        Dim tbc(70) As DataGridViewColumn
        Dim i As Short

        ' Removal by name expects the current columns to be exactly c0 to cN from an earlier call;
        ' ColumnCount is read once, when the loop starts.
        If dataGrid.ColumnCount > 0 Then
            For i = 0 To dataGrid.ColumnCount - 1
                dataGrid.Columns.Remove("c" & Trim(i))
            Next
        End If

        dataGrid.RowHeadersVisible = False
        dataGrid.AllowUserToAddRows = False
        dataGrid.AllowUserToDeleteRows = False
        dataGrid.AllowUserToOrderColumns = False
        dataGrid.ReadOnly = True

        ' Column 4 is the only button column; Sacar_Partidos_Calendario writes each row's button
        ' text as Partidos or Pruebas.
        For i = 0 To 70
            If i = 4 Then
                tbc(i) = New DataGridViewButtonColumn
            Else
                tbc(i) = New DataGridViewTextBoxColumn
            End If
            tbc(i).Name = "c" & Trim(i)
            tbc(i).Width = 100
        Next

        dataGrid.Columns.AddRange(tbc)

        dataGrid.Columns(0).HeaderText = "Jor."
        dataGrid.Columns(1).HeaderText = "Gru."
        dataGrid.Columns(2).HeaderText = "Local"
        dataGrid.Columns(3).HeaderText = "Visitante"
        dataGrid.Columns(5).HeaderText = "Fecha"
        dataGrid.Columns(6).HeaderText = "Hora"
        dataGrid.Columns(7).HeaderText = "TV"
        dataGrid.Columns(8).HeaderText = "Estadio"
        dataGrid.Columns(9).HeaderText = "Árbitro"
        dataGrid.Columns(4).HeaderText = "Calendario"
        dataGrid.Columns(11).HeaderText = "Estado"
        dataGrid.Columns(51).HeaderText = "id Estado"
        dataGrid.Columns(12).HeaderText = "Resultado"
        dataGrid.Columns(13).HeaderText = "Árbitro1"
        dataGrid.Columns(14).HeaderText = "Árbitro2"
        dataGrid.Columns(15).HeaderText = "Árbitro3"

        dataGrid.Columns(21).HeaderText = "id CAL"
        dataGrid.Columns(22).HeaderText = "id Loc"
        dataGrid.Columns(23).HeaderText = "id Vis"
        dataGrid.Columns(24).HeaderText = "id Loc2"
        dataGrid.Columns(25).HeaderText = "id Vis2"
        dataGrid.Columns(26).HeaderText = "id TV"
        dataGrid.Columns(27).HeaderText = "id Estadio"
        dataGrid.Columns(28).HeaderText = "id Árbitro"
        dataGrid.Columns(29).HeaderText = "id Árb1"
        dataGrid.Columns(30).HeaderText = "id Árb2"
        dataGrid.Columns(31).HeaderText = "id Árb3"
        dataGrid.Columns(16).HeaderText = "Pais Loc"
        dataGrid.Columns(17).HeaderText = "Pais Vis"
        dataGrid.Columns(49).HeaderText = "Pais Loc2"
        dataGrid.Columns(50).HeaderText = "Pais Vis2"
        dataGrid.Columns(10).HeaderText = "Directo"
        dataGrid.Columns(18).HeaderText = "Puesto"
        dataGrid.Columns(19).HeaderText = "Enviado"
        dataGrid.Columns(20).HeaderText = "Orden"
        dataGrid.Columns(32).HeaderText = "Grupo"
        dataGrid.Columns(33).HeaderText = "Fase"
        dataGrid.Columns(34).HeaderText = "xml Directo"
        dataGrid.Columns(35).HeaderText = "id Directo"
        dataGrid.Columns(36).HeaderText = "idCal Opta"
        dataGrid.Columns(38).HeaderText = "idCal original"

        dataGrid.Columns(0).Width = 30
        dataGrid.Columns(1).Width = 30
        dataGrid.Columns(5).Width = 70
        dataGrid.Columns(6).Width = 40
        dataGrid.Columns(11).Width = 70
        dataGrid.Columns(10).Width = 70
        ' Codes 9, 109, 111 and 211 widen the Local column, and the listed codes hide the four
        ' referee name columns.
        Select Case CodigoDeporte
            Case 9, 109, 111, 211
                dataGrid.Columns(2).Width = 300
            Case 12, 19, 21, 33, 42, 72, 112, 119, 121, 133, 136, 142, 172, 212, 219, 272
                dataGrid.Columns(9).Visible = False
                dataGrid.Columns(13).Visible = False
                dataGrid.Columns(14).Visible = False
                dataGrid.Columns(15).Visible = False
        End Select
        ' Column 4 is shown for codes 10, 11 and 111, and for any other code outside 9, 109 and
        ' 211 only when iProcedencia is 1 and iTipoCompe is 11. Codes 10, 11, 111, 9, 109 and 211
        ' also hide the Visitante column.
        Select Case CodigoDeporte
            Case 10, 11, 111
                dataGrid.Columns(4).Visible = True
                dataGrid.Columns(3).Visible = False
            Case 9, 109, 211
                dataGrid.Columns(4).Visible = False
                dataGrid.Columns(3).Visible = False
            Case Else
                dataGrid.Columns(4).Visible = False
                Select Case iProcedencia
                    Case 1
                        Select Case iTipoCompe
                            Case 11
                                dataGrid.Columns(4).Visible = True
                        End Select
                End Select
        End Select
        ' The first four columns take the header colour, and Frozen on column 3 keeps columns 0 to
        ' 3 fixed while scrolling sideways.
        dataGrid.Columns(0).DefaultCellStyle.BackColor = dataGrid.ColumnHeadersDefaultCellStyle.BackColor
        dataGrid.Columns(1).DefaultCellStyle.BackColor = dataGrid.ColumnHeadersDefaultCellStyle.BackColor
        dataGrid.Columns(2).DefaultCellStyle.BackColor = dataGrid.ColumnHeadersDefaultCellStyle.BackColor
        dataGrid.Columns(3).DefaultCellStyle.BackColor = dataGrid.ColumnHeadersDefaultCellStyle.BackColor
        dataGrid.Columns(3).Frozen = True
    End Sub

    ''' <summary>
    ''' Lists each non-blank entry of Array_Estados with its array index as the item value, so state
    ''' 9 appears with value 9; blank slots add no item. Call it after Cargar_Array_Estados.
    ''' </summary>
    Public Sub Cargar_Combo_Estados(ByVal controlCombo As ComboBox)
        Dim i As Short
        controlCombo.Items.Clear()
        For i = 0 To UBound(Array_Estados)
            If Trim(Array_Estados(i)) <> "" Then
                controlCombo.Items.Add(New addLista(Trim(Array_Estados(i)), i, 0))
            End If
        Next
    End Sub

    ''' <summary>
    ''' Blanks Array_Estados and refills it from the ConceptosDeportes rows with IdTipo 8, using
    ''' IdConcepto as the slot and nbConcepto as the text. Rows for the current sport are tried
    ''' first, and the IdDeporte 0 rows are read only when the sport has none. Every IdConcepto must
    ''' fit the array's bounds.
    ''' </summary>
    Public Sub Cargar_Array_Estados()
        Dim odbcData As DataTable
        Dim sqltmp As String
        Dim i As Integer
        Dim j As Short

        For i = 0 To UBound(Array_Estados)
            Array_Estados(i) = ""
        Next
        For j = 1 To 2
            sqltmp = "SELECT * FROM ConceptosDeportes"
            Select Case j
                Case 1
                    sqltmp = sqltmp & " WHERE IdDeporte = " & Trim(CodigoDeporte)
                Case 2
                    sqltmp = sqltmp & " WHERE IdDeporte = 0"
            End Select
            sqltmp = sqltmp & "   AND IdTipo = 8"
            sqltmp = sqltmp & " ORDER BY IdConcepto"
            odbcData = New DataTable
            Try
                Dim odbcAdapter As New Odbc.OdbcDataAdapter(sqltmp, odbcMysql)
                odbcAdapter.Fill(odbcData)
                odbcAdapter.Dispose()
            Catch ex As Exception
                MsgBox(", sqltmp = " & sqltmp & ". Err: " & ex.ToString)
                ' A query error ends both passes and leaves the array blank.
                Exit For
            End Try
            If odbcData.Rows.Count > 0 Then
                For i = 0 To odbcData.Rows.Count - 1
                    Array_Estados(odbcData.Rows(i).Item("IdConcepto")) = odbcData.Rows(i).Item("nbConcepto")
                Next
                ' Stopping after the first pass that returned rows keeps sport-specific states
                ' from being mixed with the IdDeporte 0 ones.
                Exit For
            End If
            odbcData = Nothing
        Next
    End Sub

    ''' <summary>
    ''' Returns the Jornada of the first Calendario row whose Fecha equals sFecha. If there is none,
    ''' it returns iJor when nonzero, otherwise one more than the largest Jornada; a maximum of 40
    ''' gives 41, and an empty table, where MAX is null, gives 1. The search spans all of Calendario
    ''' with no competition filter, and a query error returns 1.
    ''' </summary>
    Public Function Sacar_Jornada_NBA(ByVal sFecha As String, ByVal iJor As Short) As Short
        Dim odbcData As DataTable
        Dim sqltmp As String
        Dim iJornada_NBA As Short = 1

        sqltmp = "SELECT * FROM Calendario"
        sqltmp = sqltmp & " WHERE Fecha = ?"
        odbcData = New DataTable
        Try
            Dim odbcAdapter As New Odbc.OdbcDataAdapter(sqltmp, odbcMysql)
            odbcAdapter.SelectCommand.Parameters.AddWithValue("Fecha", Trim(sFecha))
            odbcAdapter.Fill(odbcData)
            odbcAdapter.Dispose()
        Catch ex As Exception
            MsgBox(", sqltmp = " & sqltmp & ". Err: " & ex.ToString)
            Return iJornada_NBA
        End Try
        If odbcData.Rows.Count > 0 Then
            iJornada_NBA = odbcData.Rows(0).Item("Jornada")
            odbcData = Nothing
        Else
            odbcData = Nothing
            If iJor <> 0 Then
                iJornada_NBA = iJor
            Else
                sqltmp = "SELECT MAX(Jornada) FROM Calendario"
                odbcData = New DataTable
                Try
                    Dim odbcAdapter As New Odbc.OdbcDataAdapter(sqltmp, odbcMysql)
                    odbcAdapter.Fill(odbcData)
                    odbcAdapter.Dispose()
                Catch ex As Exception
                    MsgBox(", sqltmp = " & sqltmp & ". Err: " & ex.ToString)
                    Return iJornada_NBA
                End Try
                If odbcData.Rows.Count > 0 Then
                    If IsDBNull(odbcData.Rows(0).Item(0)) Then
                        iJornada_NBA = 1
                    Else
                        iJornada_NBA = odbcData.Rows(0).Item(0) + 1
                    End If
                Else
                    iJornada_NBA = 1
                End If
                odbcData = Nothing
            End If
        End If
        Return iJornada_NBA
    End Function

    ''' <summary>
    ''' Works like Sacar_Jornada_NBA but matches on FechaNBA, and returns the date text it searched
    ''' for through sFechaUSA. sFecha is read as yyyymmdd and sHora as hhmm; a blank sHora counts as
    ''' 00:00.
    ''' </summary>
    Public Function Sacar_Jornada_NBA_USA(ByVal sFecha As String, ByVal sHora As String, ByVal iJor As Short, ByRef sFechaUSA As String) As Short
        Dim odbcData As DataTable
        Dim sqltmp As String
        Dim iminutos As Short = 0
        Dim iJornada_NBA As Short = 0
        Dim iAno As Short
        Dim iMes As Short
        Dim iDia As Short
        Dim iHora As Short
        Dim iMinuto As Short
        Dim dtFechaNBA_USA As DateTime
        Dim tstIntervalo As TimeSpan
        Dim tzi As TimeZoneInfo

        ' FindSystemTimeZoneById uses the Windows zone ID, whose rules include daylight saving.
        tzi = TimeZoneInfo.FindSystemTimeZoneById("Eastern Standard Time")
        iJornada_NBA = 1
        iAno = Mid(sFecha, 1, 4)
        iMes = Mid(sFecha, 5, 2)
        iDia = Mid(sFecha, 7, 2)
        If Trim(sHora) <> "" Then
            iHora = Mid(sHora, 1, 2)
            iMinuto = Mid(sHora, 3, 2)
        Else
            iHora = 0
            iMinuto = 0
        End If
        ' With a nonzero iJor the date and time are taken as UTC and converted to that zone. The
        ' result is written as yyyy-MM-ddTHH:mm:00 plus TimeSpan.ToString of the offset, such as
        ' -04:00:00 or -05:00:00, so 02:30 UTC becomes 22:30 or 21:30 on the previous day.
        If iJor <> 0 Then
            dtFechaNBA_USA = TimeZoneInfo.ConvertTimeFromUtc(New DateTime(iAno, iMes, iDia, iHora, iMinuto, iminutos), tzi)
            tstIntervalo = tzi.GetUtcOffset(dtFechaNBA_USA)
            sFechaUSA = String.Format("{0:0000}", dtFechaNBA_USA.Year) & "-" & _
                                 String.Format("{0:00}", dtFechaNBA_USA.Month) & "-" & _
                                 String.Format("{0:00}", dtFechaNBA_USA.Day)
            sFechaUSA = sFechaUSA & "T" & _
                                 String.Format("{0:00}", dtFechaNBA_USA.Hour) & ":" & _
                                 String.Format("{0:00}", dtFechaNBA_USA.Minute) & ":00"
            sFechaUSA = sFechaUSA & tstIntervalo.ToString
        Else
            ' With iJor 0 there is no zone conversion; Formatear_Fechas reformats sFecha as given.
            sFechaUSA = Formatear_Fechas(sFecha, "AMD", "A-M-D")
        End If

        sqltmp = "SELECT * FROM Calendario"
        sqltmp = sqltmp & " WHERE FechaNBA LIKE ?"
        odbcData = New DataTable
        Try
            Dim odbcAdapter As New Odbc.OdbcDataAdapter(sqltmp, odbcMysql)
            ' Only the first 10 characters, the date part, are used as a LIKE prefix, so a stored
            ' FechaNBA at any time on that date matches.
            odbcAdapter.SelectCommand.Parameters.AddWithValue("FechaNBA", Mid(sFechaUSA, 1, 10) & "%")
            odbcAdapter.Fill(odbcData)
            odbcAdapter.Dispose()
        Catch ex As Exception
            MsgBox(", sqltmp = " & sqltmp & ". Err: " & ex.ToString)
            Return iJornada_NBA
        End Try

        If odbcData.Rows.Count > 0 Then
            iJornada_NBA = odbcData.Rows(0).Item("Jornada")
            odbcData = Nothing
        Else
            odbcData = Nothing
            ' When no row has that date, iJor 0 gives MAX(Jornada)+1, or 1 for an empty table,
            ' while a nonzero iJor is returned unchanged.
            If iJor = 0 Then
                sqltmp = "SELECT MAX(Jornada) FROM Calendario"
                odbcData = New DataTable
                Try
                    Dim odbcAdapter As New Odbc.OdbcDataAdapter(sqltmp, odbcMysql)
                    odbcAdapter.Fill(odbcData)
                    odbcAdapter.Dispose()
                Catch ex As Exception
                    MsgBox(", sqltmp = " & sqltmp & ". Err: " & ex.ToString)
                    Return iJornada_NBA
                End Try
                If odbcData.Rows.Count > 0 Then
                    If IsDBNull(odbcData.Rows(0).Item(0)) Then
                        iJornada_NBA = 1
                    Else
                        iJornada_NBA = odbcData.Rows(0).Item(0) + 1
                    End If
                Else
                    iJornada_NBA = 1
                End If
                odbcData = Nothing
            End If
            If iJor <> 0 Then iJornada_NBA = iJor
        End If
        Return iJornada_NBA
    End Function

    ''' <summary>
    ''' Returns the Pais column of the first sTabla row whose sCampo equals iCod, or an empty string
    ''' when nothing matches or the query fails. The table and column names go into the SQL text as
    ''' given, and sTabla must have a Pais column.
    ''' </summary>
    Public Function Sacar_Pais(ByVal sTabla As String, ByVal sCampo As String, ByVal iCod As Integer) As String
        Dim odbcData As DataTable
        Dim sqltmp As String
        Dim sResultado As String

        sResultado = ""
        sqltmp = "SELECT * FROM " & sTabla
        sqltmp = sqltmp & " WHERE " & Trim(sCampo) & " = " & Trim(iCod)
        odbcData = New DataTable
        Try
            Dim odbcAdapter As New Odbc.OdbcDataAdapter(sqltmp, odbcMysql)
            odbcAdapter.Fill(odbcData)
            odbcAdapter.Dispose()
        Catch ex As Exception
            MsgBox(", sqltmp = " & sqltmp & ". Err: " & ex.ToString)
            Return sResultado
        End Try
        If odbcData.Rows.Count > 0 Then
            sResultado = odbcData.Rows(0).Item("Pais")
        End If
        odbcData = Nothing
        Return sResultado
    End Function

    ''' <summary>
    ''' Sorts dgv on column iCol in ascending order with OrdenarColumnaNumerica, so equal values sit
    ''' next to each other, then compares each row with the one before it. Each cell is reset to
    ''' black on white, repeats are marked white on red, and the shared counters iDorsalesCeros,
    ''' iDorsalesBuenos and iDorsalesDupli are updated. Returns True if any repeat was found, and
    ''' leaves the grid sorted.
    ''' </summary>
    Public Function Chequear_Filas_Duplicadas(ByVal dgv As DataGridView, _
                                                                    ByVal iCol As Short, _
                                                                    ByVal bComprobarCeros As Boolean) As Boolean
        Dim i As Short
        Dim sComparar As String
        Dim bError As Boolean

        bError = False
        dgv.Sort(New OrdenarColumnaNumerica(SortOrder.Ascending, iCol))
        iDorsalesCeros = 0
        iDorsalesDupli = 0
        iDorsalesBuenos = 0
        sComparar = ""
        For i = 0 To dgv.RowCount - 1
            dgv.Item(iCol, i).Style.BackColor = Color.White
            dgv.Item(iCol, i).Style.ForeColor = Color.Black
            ' Every zero counts in iDorsalesCeros and every other value in iDorsalesBuenos,
            ' whether or not it is a repeat.
            If dgv.Item(iCol, i).Value = 0 Then
                iDorsalesCeros = iDorsalesCeros + 1
            Else
                iDorsalesBuenos = iDorsalesBuenos + 1
            End If
            If bComprobarCeros <> False Or True Then
                ' Only second and later copies are marked, and repeated zeros never are: sorted
                ' values 0, 0, 7, 7, 7, 9 give 2 zeros, 4 good values, 2 duplicates and True.
                If (sComparar = Trim(dgv.Item(iCol, i).Value) And Trim(dgv.Item(iCol, i).Value) <> "0") Then
                    dgv.Item(iCol, i).Style.BackColor = Color.Red
                    dgv.Item(iCol, i).Style.ForeColor = Color.White
                    iDorsalesDupli = iDorsalesDupli + 1
                    bError = True
                End If
            End If
            sComparar = Trim(dgv.Item(iCol, i).Value)
        Next
        Return bError
    End Function
    ''' <summary>
    ''' Checks every cell of column iCol, resets it to black on white and marks invalid ones white
    ''' on red. Returns True if any cell failed.
    ''' </summary>
    Public Function Chequear_Filas_Fechas_Altura_Peso(ByVal dgv As DataGridView, _
                                                                              ByVal iCol As Short, _
                                                                              ByVal bComprobarNumero As Boolean) As Boolean
        Dim i As Short
        Dim bError As Boolean

        bError = False
        For i = 0 To dgv.RowCount - 1
            dgv.Item(iCol, i).Style.BackColor = Color.White
            dgv.Item(iCol, i).Style.ForeColor = Color.Black
            ' With bComprobarNumero set, any non-numeric cell is marked, empty ones included.
            If bComprobarNumero Then
                If IsNumeric(dgv.Item(iCol, i).Value) = False Then
                    dgv.Item(iCol, i).Style.BackColor = Color.Red
                    dgv.Item(iCol, i).Style.ForeColor = Color.White
                    bError = True
                End If
            Else
                ' Zero means no value and is skipped. Any other value must be 8 characters long,
                ' or exactly 9999, and numeric: 9999 and 8 digits pass, 7 digits fail the length
                ' test, and 8 characters holding a letter fail the numeric test.
                If dgv.Item(iCol, i).Value <> 0 Then
                    If ((Len(Trim(dgv.Item(iCol, i).Value)) <> 8) And (Trim(dgv.Item(iCol, i).Value) <> "9999")) Then
                        dgv.Item(iCol, i).Style.BackColor = Color.Red
                        dgv.Item(iCol, i).Style.ForeColor = Color.White
                        bError = True
                    ElseIf IsNumeric(dgv.Item(iCol, i).Value) = False Then
                        dgv.Item(iCol, i).Style.BackColor = Color.Red
                        dgv.Item(iCol, i).Style.ForeColor = Color.White
                        bError = True
                    End If
                End If
            End If
        Next
        Return bError
    End Function


    ''' <summary>
    ''' Renumbers the Desde and Hasta values in Rangos for the COMPETICIONES, EQUIPOS and ESTADIOS
    ''' entries. It acts only once: the first query looks for a COMPETICIONES row already starting
    ''' at 53000 and returns if one exists. A failed query or update stops the remaining steps, and
    ''' the updates already made stay applied.
    ''' </summary>
    Public Sub ModificarRangos()
        Dim odbcData As DataTable
        Dim sqltmp As String
        Dim i As Integer
        Dim iDesdeComp As Integer
        Dim iDesdePol As Integer

        sqltmp = "SELECT Desde FROM Rangos WHERE Tabla = 'COMPETICIONES' AND Desde = 53000"
        odbcData = New DataTable
        Try
            Dim odbcAdapter As New Odbc.OdbcDataAdapter(sqltmp, odbcMysql)
            odbcAdapter.Fill(odbcData)
            odbcAdapter.Dispose()
        Catch ex As Exception
            MsgBox(", sqltmp = " & sqltmp & ". Err: " & ex.ToString)
            Exit Sub
        End Try
        If odbcData.Rows.Count > 0 Then
            odbcData = Nothing
            Exit Sub
        End If
        odbcData = Nothing

        ' Each COMPETICIONES row, matched by its idDeporte, starts 200 above the previous one and
        ' all end at 59999: the first row read gets 53000, the second 53200, the third 53400. The
        ' order is whatever order the rows come back in, since there is no ORDER BY.
        iDesdeComp = 53000
        sqltmp = "SELECT * FROM Rangos WHERE Tabla = 'COMPETICIONES'"
        odbcData = New DataTable
        Try
            Dim odbcAdapter As New Odbc.OdbcDataAdapter(sqltmp, odbcMysql)
            odbcAdapter.Fill(odbcData)
            odbcAdapter.Dispose()
        Catch ex As Exception
            MsgBox(", sqltmp = " & sqltmp & ". Err: " & ex.ToString)
            Exit Sub
        End Try
        For i = 0 To odbcData.Rows.Count - 1
            sqltmp = "UPDATE Rangos SET Desde=" & Trim(iDesdeComp)
            iDesdeComp = iDesdeComp + 200
            sqltmp = sqltmp & ",Hasta= " & 59999
            sqltmp = sqltmp & " WHERE Tabla = 'COMPETICIONES'"
            sqltmp = sqltmp & "   AND idDeporte = " & Trim(odbcData.Rows(i).Item("idDeporte"))
            Try
                Dim odbcCommand As New Odbc.OdbcCommand(sqltmp, odbcMysql)
                odbcCommand.ExecuteNonQuery()
            Catch ex As Exception
                MsgBox("sql = " & Trim(sqltmp) & ", Err: " & ex.ToString)
                Exit Sub
            End Try
        Next
        odbcData = Nothing


        ' The EQUIPOS entries are given the range 100000 to 200000.
        iDesdePol = 100000
        sqltmp = "SELECT * FROM Rangos WHERE Tabla = 'EQUIPOS'"
        odbcData = New DataTable
        Try
            Dim odbcAdapter As New Odbc.OdbcDataAdapter(sqltmp, odbcMysql)
            odbcAdapter.Fill(odbcData)
            odbcAdapter.Dispose()
        Catch ex As Exception
            MsgBox(", sqltmp = " & sqltmp & ". Err: " & ex.ToString)
            Exit Sub
        End Try
        For i = 0 To odbcData.Rows.Count - 1
            sqltmp = "UPDATE Rangos SET Desde=" & Trim(iDesdePol)
            sqltmp = sqltmp & ",Hasta= " & Trim(iDesdePol + 100000)
            sqltmp = sqltmp & " WHERE Tabla = 'EQUIPOS'"
            Try
                Dim odbcCommand As New Odbc.OdbcCommand(sqltmp, odbcMysql)
                odbcCommand.ExecuteNonQuery()
            Catch ex As Exception
                MsgBox("sql = " & Trim(sqltmp) & ", Err: " & ex.ToString)
                Exit Sub
            End Try
        Next
        odbcData = Nothing

        ' The ESTADIOS entries are given the same range, 100000 to 200000.
        iDesdePol = 100000
        sqltmp = "SELECT * FROM Rangos WHERE Tabla = 'ESTADIOS'"
        odbcData = New DataTable
        Try
            Dim odbcAdapter As New Odbc.OdbcDataAdapter(sqltmp, odbcMysql)
            odbcAdapter.Fill(odbcData)
            odbcAdapter.Dispose()
        Catch ex As Exception
            MsgBox(", sqltmp = " & sqltmp & ". Err: " & ex.ToString)
            Exit Sub
        End Try
        For i = 0 To odbcData.Rows.Count - 1
            sqltmp = "UPDATE Rangos SET Desde=" & Trim(iDesdePol)
            sqltmp = sqltmp & ",Hasta= " & Trim(iDesdePol + 100000)
            sqltmp = sqltmp & " WHERE Tabla = 'ESTADIOS'"
            Try
                Dim odbcCommand As New Odbc.OdbcCommand(sqltmp, odbcMysql)
                odbcCommand.ExecuteNonQuery()
            Catch ex As Exception
                MsgBox("sql = " & Trim(sqltmp) & ", Err: " & ex.ToString)
                Exit Sub
            End Try
        Next
        odbcData = Nothing
    End Sub

End Module
