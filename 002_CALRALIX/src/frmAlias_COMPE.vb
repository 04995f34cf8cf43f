''' <summary>
''' Lets the user pick competitions and export, for one alias client, a table of team or venue names
''' with their aliases to an Excel workbook and a semicolon-separated CSV file. On load it fills the
''' client, alias-client and sport combos and preselects the sport chosen on frmALI. Changing the
''' sport or the client reloads the dgvCom grid, narrowed to the client's services when a client is
''' selected, and adds the chkCom check-box column once. iNroCheckCom counts checked rows and is
''' shown in txtChkCom. btnExcel_Click must open the Excel session and file channel 10 before
''' Sacar_Excel_CSV writes anything; that method sends each checked row to the motor or team detail
''' method, and both advance the shared xlsLin row counter.
''' </summary>
Public Class frmAlias_COMPE

    Private Sub frmAlias_COMPE_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Integer division centres this form over frmALI, e.g. Left 100, Width 800 and own Width
        ' 400 give 100 + 400 \ 2 = 300.
        Me.Left = frmALI.Left + (frmALI.Width - Me.Width) \ 2 ' Centrar ventana
        Me.Top = frmALI.Top + (frmALI.Height - Me.Height) \ 2

        ' Clearing the flag lets the first grid load add the chkCom column.
        bCheckCom = False
        '--------------------------------
        Cargar_Clientes_Combo(cb_Clientes, TIPO_CLIENTE_ENVIOS, 0, False)

        ' Each call clears the combo before filling it, so the second call replaces the list
        ' instead of duplicating it.
        Cargar_Alias_Cliente(cb_ClientesAlias)
        Cargar_Alias_Cliente(cb_ClientesAlias)

        Cargar_Conceptos_Combo(True, cbDep, 4, "nbConcepto", "[TODOS]", "-99")
        For k As Int16 = 0 To cbDep.Items.Count - 1
            ' Selecting the matching sport raises cbDep_SelectedIndexChanged, which fills the
            ' grid; if no entry matches, this loop selects nothing.
            If cbDep.Items.Item(k).indice = frmALI.cb_idDeporte.SelectedItem.indice Then
                cbDep.SelectedIndex = k
                Exit For
            End If
        Next

    End Sub

    Private Sub cbDep_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbDep.SelectedIndexChanged
        ' Guards against the -1 index the combo reports when it has no selection.
        If cbDep.SelectedIndex < 0 Then Exit Sub
        CodigoDeporte = cbDep.SelectedItem.indice

        ' With no client, every competition of the sport is listed; with a client, only
        ' competitions that have services for that client are listed.
        If cb_Clientes.SelectedIndex < 0 Then
            Cargar_Competiciones_DataGrid(dgvCom, CodigoDeporte, 0, "")
        Else
            Cargar_Competiciones_Servicios_DataGrid()
        End If
        ' The flag makes the check-box column be added only once per form load, so a second chkCom
        ' column is never created.
        If bCheckCom = False Then
            bCheckCom = True
            Crear_CheckBoxColumn_Datagrid(dgvCom, "chkCom")
        End If
        ' Both load branches end here, so the counter and its text box read 0 after every sport
        ' change.
        iNroCheckCom = 0 ' chck para iniciar 
        txtChkCom.Text = "0"
    End Sub

    Private Sub dgvCom_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvCom.CellClick
        Dim iFil = e.RowIndex
        Dim iCol = e.ColumnIndex

        ' A click on the column header reports row -1 and is ignored.
        If iFil = -1 Then Exit Sub

        Dim sNomColumn = dgvCom.Columns(iCol).Name
        '------------ OCurre con la columna chkcom ----------
        If sNomColumn = "chkCom" Then
            Dim passvalue = dgvCom.Item(iCol, iFil).Value
            ' The count is adjusted from the value before the flip, e.g. count 3 and a checked
            ' cell clicked gives 2 and the cell becomes unchecked.
            If passvalue = True Then
                iNroCheckCom = iNroCheckCom - 1
            ElseIf passvalue = False Then
                iNroCheckCom = iNroCheckCom + 1
            End If
            ' The toggle is done in code on CellClick, so a click anywhere in the check-box cell
            ' flips it.
            dgvCom.Item(iCol, iFil).Value = Not CBool(dgvCom.Item(iCol, iFil).Value)
        End If
        ' The text box is refreshed on every click, even outside the check-box column.
        txtChkCom.Text = Trim(CStr(iNroCheckCom))
    End Sub

    Private Sub dgvCom_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvCom.CellContentClick

    End Sub

    Private Sub btnComTodos_Click(sender As Object, e As EventArgs) Handles btnComTodos.Click
        Seleccionar_Competiciones(True)

        ' Every row was just checked, so the count equals the row count.
        iNroCheckCom = dgvCom.RowCount
        txtChkCom.Text = Trim(CStr(iNroCheckCom))
    End Sub

    Private Sub btnComNinguna_Click(sender As Object, e As EventArgs) Handles btnComNinguna.Click
        Seleccionar_Competiciones(False)

        iNroCheckCom = 0
        txtChkCom.Text = Trim(CStr(iNroCheckCom))
    End Sub

    Public Sub Seleccionar_Competiciones(bCheck As Boolean)
        For i As Int16 = 0 To dgvCom.RowCount - 1
            ' Sets the value of every row's chkCom cell directly; callers must update iNroCheckCom
            ' and txtChkCom themselves.
            dgvCom.Item("chkCom", i).Value = bCheck
        Next
    End Sub

    Private Sub btnXml_Click(sender As Object, e As EventArgs) Handles btnXml.Click

    End Sub

    ''' <summary>
    ''' Fills a combo with every AliasClientes row, sorted by client name. The export later uses the
    ''' selected item's nombre in the file names and splits its indice on commas into alias ids.
    ''' </summary>
    Public Sub Cargar_Alias_Cliente(cb As ComboBox)
        Dim sSql As String
        Dim oDataAdapter As Data.Odbc.OdbcDataAdapter
        Dim oDataTable As DataTable

        sSql = "SELECT * FROM AliasClientes"

        sSql = sSql & " ORDER BY nbCliente"

        ' Cleared before the query, so a failed query leaves the combo empty.
        cb.Text = ""
        cb.Items.Clear()

        oDataTable = New DataTable
        Try
            oDataAdapter = New Data.Odbc.OdbcDataAdapter(sSql, odbcMysql)
            oDataAdapter.Fill(oDataTable)
            oDataAdapter.Dispose()
        Catch ex As Exception
            ' The message shows the SQL text and the exception, then the method returns without
            ' adding items.
            MsgBox(", sqltmp = " & sSql & ". Err: " & ex.ToString)
            Exit Sub
        End Try


        Dim iRow As Integer
        With oDataTable
            For iRow = 0 To .Rows.Count - 1
                cb.Items.Add(New addListaCharChar(.Rows(iRow).Item("nbCliente"), .Rows(iRow).Item("lstIdAlias"), .Rows(iRow).Item("lstNbAlias")))
            Next
        End With
        oDataTable = Nothing
    End Sub

    Private Sub btnExcel_Click(sender As Object, e As EventArgs) Handles btnExcel.Click
        '------------ Traducciones -----------
        Dim sFileName, xLinea As String
        '-------------------------------------------
        If cb_ClientesAlias.SelectedIndex < 0 Then
            MsgBox("DEBE DE ELEGIR EL CLIENTE DE ALIAS", MsgBoxStyle.Exclamation, "")
            Exit Sub
        End If

        ' Both files share one base name built from the alias client, e.g. nombre " X " gives
        ' Traducciones_X.xls and Traducciones_X.csv.
        sFileName = "C:\Drasara\Doc\Traducciones_" & Trim(cb_ClientesAlias.SelectedItem.nombre) & ".xls"
        xLinea = "C:\Drasara\Doc\Traducciones_" & Trim(cb_ClientesAlias.SelectedItem.nombre) & ".csv"

        ' The CSV is deleted whenever it exists. It is opened for append
        ' below, so deleting it here keeps a rerun from adding to its old lines.
        If My.Computer.FileSystem.FileExists(sFileName) Then
            ' Answering No returns before any file is deleted or written.
            SiNo = MsgBox(sFileName & " YA EXISTE" & vbCr & vbCr & "¿ DESEAS REEMPLAZARLO ?", vbQuestion + vbYesNo)
            If SiNo = vbNo Then
                MsgBox("RENOMBRA EL FICHERO ANTES DE VOLVER A INTENTARLO", MsgBoxStyle.Information, "")
                Exit Sub
            End If
            My.Computer.FileSystem.DeleteFile(sFileName)
        End If
        If My.Computer.FileSystem.FileExists(xLinea) Then
            My.Computer.FileSystem.DeleteFile(xLinea)
        End If

        '------------ CSV ----------------- 
        FileOpen(10, xLinea, OpenMode.Append)
        '-------------------------------------

        Try
            ' On any error Excel is closed and the exception is rethrown, while Finally closes
            ' channel 10 on both paths. The detail methods only show a message and return when a
            ' query fails, so the export goes on with the next competition.
            Excel_Comenzar()

            Sacar_Excel_CSV()
        Catch
            Excel_Cerrar()
            Throw
        Finally
            FileClose(10)
        End Try

        ' Reached only when no exception was thrown, and is given the workbook path.
        Excel_Terminar(sFileName)  ' excel

        MsgBox("FICHERO GENERADO EN" & vbCr & vbCr & sFileName, vbInformation, "")
    End Sub

    Public Sub Sacar_Excel_CSV()
        ' Reset so that the first row written to the sheet is row 1.
        xlsLin = 0
        For i As Int16 = 0 To dgvCom.RowCount - 1
            ' Mono looks columns up by exact name: the column is created as "chkCom".
            If dgvCom.Item("chkCom", i).Value = True Then
                ' Motor sports list venues from the calendar, and every other sport lists the
                ' competition's teams.
                Select Case dgvCom.Item("idDeporte", i).Value
                    Case DEP_AUT, DEP_MOT, DEP_RALLY
                        Sacar_Excel_CSV_Detalle_Motor(i)
                    Case Else
                        Sacar_Excel_CSV_Detalle_Equipos(i)
                End Select
            End If
        Next
    End Sub
    ''' <summary>
    ''' Writes one competition block: a header with the competition name, one row per team with an
    ''' alias column for each alias id of the client, then a blank row.
    ''' </summary>
    Public Sub Sacar_Excel_CSV_Detalle_Equipos(iRowdg As Int16)

        ' For example, the alias ids "4,7" give two alias columns, written to sheet columns 2 and
        ' 3 and as two extra CSV fields.
        Dim aIndclien() As String = Split(cb_ClientesAlias.SelectedItem.indice, ",")
        '------------ Traducciones ------------
        Dim xLinea As String
        '------------ ***************** ------------ 
        Dim oDataAdapter As Data.Odbc.OdbcDataAdapter
        Dim oDataTableE, oDataTableA As DataTable
        Dim sSql As String
        Dim iRow As Integer

        ' The LEFT JOIN keeps teams that have no Equipos row, and IFNULL gives them an empty name;
        ' ORDER BY 1 sorts by idEquipo.
        sSql = "SELECT TEM.idEquipo, IFNULL(nbEquipo,'') as nbEquipo "
        sSql = sSql & " FROM EquiposTemporadas TEM"

        sSql = sSql & " LEFT OUTER JOIN Equipos EQU  ON EQU.idEquipo = TEM.idEquipo"

        sSql = sSql & " WHERE idCompe = ?"
        sSql = sSql & " ORDER BY 1"

        oDataTableE = New DataTable
        Try
            oDataAdapter = New Data.Odbc.OdbcDataAdapter(sSql, odbcMysql)
            ' ODBC binds ? markers by position in the order the parameters are added, so the name
            ' given here is not what matches them.
            oDataAdapter.SelectCommand.Parameters.AddWithValue("idCompe", Trim(dgvCom.Item("idCompe", iRowdg).Value))
            oDataAdapter.Fill(oDataTableE)
            oDataAdapter.Dispose()
        Catch ex As Exception
            MsgBox(", sqltmp = " & sSql & ". Err: " & ex.ToString)
            ' On failure nothing is written for this competition, not even the trailing blank row.
            Exit Sub
        End Try

        '------------ XLS -----------------
        If oDataTableE.Rows.Count > 0 Then
            xlsLin = xlsLin + 1
            xlsExcel.cells(xlsLin, 1) = Trim(dgvCom.Item("nbCompe", iRowdg).Value)
            ' Formats the header cell in column A of the current row.
            Excel_Tipo_Letra_Celdas("A" & Trim(CStr(xlsLin)), 11, True, xlAutomatic, "")
            '------------ CSV ----------------- 
            xLinea = Trim(dgvCom.Item("nbCompe", iRowdg).Value)
            ' PrintLine writes the text and a line break to file 10, which btnExcel_Click opened.
            PrintLine(10, xLinea)
        End If
        '----------------------------------------
        For iRow = 0 To oDataTableE.Rows.Count - 1
            '------------ XLS -----------------
            xlsLin = xlsLin + 1
            xlsExcel.cells(xlsLin, 1) = Trim(oDataTableE.Rows(iRow).Item("nbEquipo"))
            '------------ CSV ----------------- 
            xLinea = Trim(oDataTableE.Rows(iRow).Item("nbEquipo")) & ";"

            ' Runs one Alias query per team and alias id, and only the first returned row is used.
            For iColX As Int16 = 0 To UBound(aIndclien)
                '------------ ***************** ------------ 
                sSql = "SELECT * FROM Alias"
                ' ALIAS_EQU selects the item type for teams, and idItem is matched against the
                ' team id.
                sSql = sSql & " WHERE idTipoItem = " & Trim(ALIAS_EQU)
                sSql = sSql & "   AND idItem = ?"
                sSql = sSql & "   AND idAlias = ?"
                sSql = sSql & " ORDER BY idAlias"

                oDataTableA = New DataTable
                Try
                    oDataAdapter = New Data.Odbc.OdbcDataAdapter(sSql, odbcMysql)
                    oDataAdapter.SelectCommand.Parameters.AddWithValue("idItem", Trim(oDataTableE.Rows(iRow).Item("idEquipo")))
                    oDataAdapter.SelectCommand.Parameters.AddWithValue("idAlias", aIndclien(iColX))
                    oDataAdapter.Fill(oDataTableA)
                    oDataAdapter.Dispose()
                Catch ex As Exception
                    MsgBox(", sqltmp = " & sSql & ". Err: " & ex.ToString)
                    ' Returning here drops the CSV line being built, while the team name is
                    ' already in the sheet.
                    Exit Sub
                End Try
                ' A missing alias leaves the sheet cell blank but still adds an empty CSV field,
                ' so later columns stay aligned. Tracing ids "4,7" with an alias only for 7: team
                ' "A" gives "A;;X;".
                If oDataTableA.Rows.Count > 0 Then
                    '------------ CSV ----------------- 
                    xLinea = xLinea & Trim(oDataTableA.Rows(0).Item("nbAlias")) & ";"
                    '------------ XLS ----------------- 
                    xlsExcel.cells(xlsLin, iColX + 2) = Trim(oDataTableA.Rows(0).Item("nbAlias"))
                Else
                    '------------ CSV ----------------- 
                    xLinea = xLinea & ";"
                End If
                oDataTableA = Nothing
            Next iColX

            '------------ CSV -----------------
            PrintLine(10, xLinea)
            '----------------------------------------
        Next iRow
        oDataTableE = Nothing
        '-----------------------------------------
        xlsLin = xlsLin + 1
        ' Writes an empty cell as the separator row between competitions.
        xlsExcel.cells(xlsLin, 1) = ""
        '------------ CSV ----------------- 
        xLinea = ""
        PrintLine(10, xLinea)
    End Sub
    ''' <summary>
    ''' Same block layout as the team export, but the rows are the distinct venues in the
    ''' competition's calendar.
    ''' </summary>
    Public Sub Sacar_Excel_CSV_Detalle_Motor(iRowdg As Int16)
        Dim aIndclien() As String = Split(cb_ClientesAlias.SelectedItem.indice, ",")
        '------------ Traducciones ------------
        Dim xLinea As String
        '------------ ***************** ------------ 
        Dim oDataAdapter As Data.Odbc.OdbcDataAdapter
        Dim oDataTableE, oDataTableA As DataTable
        Dim sSql As String
        Dim iRow As Integer

        ' DISTINCT applies to the name and id pair, so a venue listed under two names gives two
        ' rows; ORDER BY 1 sorts by nbLoc.
        sSql = "SELECT DISTINCT nbLoc, idEstadio "
        sSql = sSql & " FROM Calendario CAL"
        sSql = sSql & " WHERE idCompe = ?"
        sSql = sSql & " ORDER BY 1"

        oDataTableE = New DataTable
        Try
            oDataAdapter = New Data.Odbc.OdbcDataAdapter(sSql, odbcMysql)
            oDataAdapter.SelectCommand.Parameters.AddWithValue("idCompe", Trim(dgvCom.Item("idCompe", iRowdg).Value))
            oDataAdapter.Fill(oDataTableE)
            oDataAdapter.Dispose()
        Catch ex As Exception
            MsgBox(", sqltmp = " & sSql & ". Err: " & ex.ToString)
            Exit Sub
        End Try

        '------------ XLS -----------------
        If oDataTableE.Rows.Count > 0 Then
            xlsLin = xlsLin + 1
            xlsExcel.cells(xlsLin, 1) = Trim(dgvCom.Item("nbCompe", iRowdg).Value)
            Excel_Tipo_Letra_Celdas("A" & Trim(CStr(xlsLin)), 11, True, xlAutomatic, "")
            '------------ CSV ----------------- 
            xLinea = Trim(dgvCom.Item("nbCompe", iRowdg).Value)
            PrintLine(10, xLinea)
        End If
        '----------------------------------------
        For iRow = 0 To oDataTableE.Rows.Count - 1
            '------------ XLS -----------------
            xlsLin = xlsLin + 1
            xlsExcel.cells(xlsLin, 1) = Trim(oDataTableE.Rows(iRow).Item("nbLoc"))
            '------------ CSV ----------------- 
            xLinea = Trim(oDataTableE.Rows(iRow).Item("nbLoc")) & ";"

            For iColX As Int16 = 0 To UBound(aIndclien)
                '------------ ***************** ------------ 
                sSql = "SELECT * FROM Alias"
                ' The item type here is the literal 3, and idItem is matched against idEstadio.
                sSql = sSql & " WHERE idTipoItem = 3"
                sSql = sSql & "   AND idItem = ?"
                sSql = sSql & "   AND idAlias = ?"
                sSql = sSql & " ORDER BY idAlias"

                oDataTableA = New DataTable
                Try
                    oDataAdapter = New Data.Odbc.OdbcDataAdapter(sSql, odbcMysql)
                    oDataAdapter.SelectCommand.Parameters.AddWithValue("idItem", Trim(oDataTableE.Rows(iRow).Item("idEstadio")))
                    oDataAdapter.SelectCommand.Parameters.AddWithValue("idAlias", aIndclien(iColX))
                    oDataAdapter.Fill(oDataTableA)
                    oDataAdapter.Dispose()
                Catch ex As Exception
                    MsgBox(", sqltmp = " & sSql & ". Err: " & ex.ToString)
                    ' As in the team export, a failed query leaves the current sheet row with only
                    ' its venue name and skips the rest of this competition.
                    Exit Sub
                End Try
                If oDataTableA.Rows.Count > 0 Then
                    '------------ CSV ----------------- 
                    xLinea = xLinea & Trim(oDataTableA.Rows(0).Item("nbAlias")) & ";"
                    '------------ XLS ----------------- 
                    xlsExcel.cells(xlsLin, iColX + 2) = Trim(oDataTableA.Rows(0).Item("nbAlias"))
                Else
                    '------------ CSV ----------------- 
                    xLinea = xLinea & ";"
                End If
                oDataTableA = Nothing
            Next iColX

            '------------ CSV -----------------
            PrintLine(10, xLinea)
            '----------------------------------------
        Next iRow
        oDataTableE = Nothing
        '-----------------------------------------
        xlsLin = xlsLin + 1
        ' Blank separator row, written in the sheet and in the CSV.
        xlsExcel.cells(xlsLin, 1) = ""
        '------------ CSV ----------------- 
        xLinea = ""
        PrintLine(10, xLinea)
    End Sub

    ''' <summary>
    ''' Lists only the competitions that have services for the selected client, then checks them
    ''' all.
    ''' </summary>
    Public Sub Cargar_Competiciones_Servicios_DataGrid()
        Dim sSql, sInCompe As String
        Dim oDataAdapter As Data.Odbc.OdbcDataAdapter
        Dim oDataTable As DataTable
        Dim iRow As Integer

        sSql = "SELECT DISTINCT SER.idCompe"
        sSql = sSql & " FROM Servicios SER"
        sSql = sSql & " LEFT OUTER JOIN Competiciones COM  ON COM.idCompe = SER.idCompe"

        sSql = sSql & " WHERE idCliente = ?"
        ' The listed sport ids are always excluded, whichever sport is selected.
        sSql = sSql & "   AND idDeporte NOT IN(12,112,212, 9, 211)"

        ' The marker and its parameter are added under the same test, so the count of ? markers
        ' always matches the bound values.
        If cbDep.SelectedItem.INDICE <> -99 Then
            sSql = sSql & " AND idDeporte = ?"
        End If

        sInCompe = ""

        oDataTable = New DataTable
        Try
            oDataAdapter = New Data.Odbc.OdbcDataAdapter(sSql, odbcMysql)
            oDataAdapter.SelectCommand.Parameters.AddWithValue("idCliente", Trim(cb_Clientes.SelectedItem.indice))
            If cbDep.SelectedItem.INDICE <> -99 Then
                oDataAdapter.SelectCommand.Parameters.AddWithValue("idDeporte", Trim(cbDep.SelectedItem.indice))
            End If
            oDataAdapter.Fill(oDataTable)
            oDataAdapter.Dispose()
        Catch ex As Exception
            MsgBox(", sqltmp = " & sSql & ". Err: " & ex.ToString)
            Exit Sub
        End Try

        With oDataTable
            For iRow = 0 To .Rows.Count - 1
                ' Builds a comma list of ids, e.g. 5 and 9 give "5,9".
                If Trim(sInCompe) <> "" Then sInCompe = sInCompe & ","
                sInCompe = sInCompe & Trim(.Rows(iRow).Item("idCompe"))
            Next
        End With
        oDataTable = Nothing

        ' A client with no services keeps the previous grid contents, all unchecked.
        If Trim(sInCompe) = "" Then
            Seleccionar_Competiciones(False)
            iNroCheckCom = 0
            txtChkCom.Text = Trim(CStr(iNroCheckCom))
            MsgBox("ESTE CLIENTE NO TIENEN NINGÚN SERVICIO", vbCritical, "")
            Exit Sub
        End If

        CodigoDeporte = cbDep.SelectedItem.indice

        ' Becomes " AND idCompe IN(5,9)", handed to Cargar_Competiciones_DataGrid as an extra
        ' filter.
        sInCompe = " AND idCompe IN(" & sInCompe & ")"
        Cargar_Competiciones_DataGrid(dgvCom, CodigoDeporte, 0, sInCompe)
        If bCheckCom = False Then
            bCheckCom = True
            Crear_CheckBoxColumn_Datagrid(dgvCom, "chkCom")
        End If

        ' When this runs from cbDep_SelectedIndexChanged, that handler sets the counter and text
        ' box back to 0 after this returns.
        Seleccionar_Competiciones(True)
        iNroCheckCom = dgvCom.RowCount
        txtChkCom.Text = Trim(CStr(iNroCheckCom))
    End Sub

    Private Sub cb_Clientes_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cb_Clientes.SelectedIndexChanged
        If cb_Clientes.SelectedIndex < 0 Then Exit Sub
        ' The grid reloads through cbDep_SelectedIndexChanged, which only fires when the index
        ' actually changes, so it is called directly when the index is already 0.
        If cbDep.SelectedIndex = 0 Then
            cbDep_SelectedIndexChanged(cbDep, EventArgs.Empty)
        Else
            cbDep.SelectedIndex = 0
        End If
    End Sub

End Class
