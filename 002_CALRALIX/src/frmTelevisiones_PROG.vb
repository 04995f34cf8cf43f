' Lists, filters and edits broadcast schedule entries stored in TelevisionesProgramacion, which
' can be linked to a calendar match or typed in by hand. Loading and searching both build a query
' and pass it to Leer_Programacion, which fills dgvProg with visible columns plus higher-numbered
' columns of raw ids and texts. Clicking a row copies those columns back into the editors, and
' add, modify and delete then reload the grid for the entry's date. The Add and Modify buttons
' call Chequear_Campos_Entrada, then Grabar_Datos_Entrada, then read bGrabado. The cbDep, cbCompe
' and cbCal change handlers cascade, so setting one combo reloads or presets the combos after it.
Imports System.Data.Odbc
Imports CALRALIX.Modulos_Funciones_MIRARIX
Imports CALRALIX.Modulos_Connection_String_odbc

Public Class frmTelevisiones_PROG

    ' True only when the last Grabar_Datos_Entrada call wrote the row.
    Private bGrabado As Boolean



    ''' <summary>
    ''' Every combo is filled before the first grid load because Leer_Programacion maps stored ids
    ''' to display text by searching cbRetra and cbDep; if the grid loaded first, the Tipo and
    ''' Deporte cells would stay blank.
    ''' </summary>
    Private Sub frmTelevisiones_PROG_Load(sender As Object, e As EventArgs) Handles MyBase.Load




        'SACAR LAS TELEVISIONES  EN EL COMBO
        '-----------------------------------------------
        Modulos_TV.Sacar_Televisiones_Combo(cbTV, 1, 1, 0)
        '-----------------------------------------------

        txtCal.Left = cbCal.Left
        txtCompe.Left = cbCompe.Left

        ' The calendar opens just under the date group box and stays hidden until btnCal toggles
        ' it.
        MonthCalendar1.Left = GroupBoxFEC.Left
        MonthCalendar1.Top = GroupBoxFEC.Top + GroupBoxFEC.Height

        cbProgra.Items.Clear()
        ' Indice 1 (calendar) and 2 (manual) are the values that the Select Case blocks in the
        ' save, check and visibility code test for.
        cbProgra.Items.Add(New addLista("Con Calendario", 1, 0))
        cbProgra.Items.Add(New addLista("Manual", 2, 0))

        cbRetra.Items.Clear()
        ' These indices are what is stored as idTipoProgramacion, and Leer_Programacion maps them
        ' back to these names for the grid.
        cbRetra.Items.Add(New addLista("Directo", 1, 0))
        cbRetra.Items.Add(New addLista("Diferido", 2, 0))
        cbRetra.Items.Add(New addLista("Redifusión", 3, 0))

        cbFas.Items.Clear()
        ' Phases are listed from 10 down to 1 with the phase code as indice; no item has code 0,
        ' so an entry saved with CodFase 0 leaves cbFas unselected when it is loaded.
        For i As Int16 = 10 To 1 Step -1
            cbFas.Items.Add(New addLista(Array_Titulos_Fases(i), i, 0))
        Next
        cbJor.Items.Clear()
        ' Jornadas 1 to 99 use the number as both text and indice; jornada 0 has no item and so
        ' also loads as no selection.
        For i As Int16 = 1 To 99
            cbJor.Items.Add(New addLista(Trim(CStr(i)), i, 0))
        Next


        Modulos_Funciones_MIRARIX.Cargar_Conceptos_Combo(True, cbDep, 4, "nbConcepto", "", "-1")


        ' sFechaHoy is in AMD form. The search box shows it as D-M-A, while the first load passes
        ' the AMD value straight through because Sacar_Programacion_Fechas compares it with Fecha
        ' unchanged.
        txtBuscarFec.Text = Modulos_Funciones_MIRARIX.Formatear_Fechas(sFechaHoy, "AMD", "D-M-A")
        Sacar_Programacion_Fechas(sFechaHoy)

    End Sub

    ''' <summary>
    ''' Loads every entry for one date and ignores all filter controls; sFec must already be in the
    ''' AMD form stored in Fecha. The TV join also requires idClase to equal TV_CLASE_DIRECTOS, so
    ''' an entry whose TV is of another class gets an empty nbTV instead of being dropped.
    ''' </summary>
    Sub Sacar_Programacion_Fechas(ByVal sFec As String)
        Dim sqlTmp As String

        sqlTmp = "SELECT PROG.*"
        sqlTmp = sqlTmp & ", IFNULL(TV.nbTV,'')       as nbTV"
        sqlTmp = sqlTmp & "  FROM TelevisionesProgramacion PROG"
        sqlTmp = sqlTmp & " LEFT OUTER JOIN Televisiones TV  ON PROG.idTV = TV.idTV AND TV.idClase = " & TV_CLASE_DIRECTOS

        sqlTmp = sqlTmp & " WHERE Fecha      = '" & Trim(sFec) & "'"
        sqlTmp = sqlTmp & " ORDER BY Fecha DESC, Hora, nbTV"

        Call Leer_Programacion(sqlTmp)

    End Sub

    ''' <summary>
    ''' Builds the search from whatever filters are filled in. The always-true condition
    ''' idProgramacion &gt; 0 starts the WHERE clause, so each optional filter can begin with AND.
    ''' For example, with only a TV and a Diferido type chosen, the clause is idProgramacion &gt; 0
    ''' AND PROG.idTv = n AND idTipoProgramacion = 2.
    ''' </summary>
    Sub Sacar_Programacion_Eventos()
        Dim sqlTmp As String

        sqlTmp = "SELECT PROG.*"
        sqlTmp = sqlTmp & ", IFNULL(TV.nbTV,'')       as nbTV"
        sqlTmp = sqlTmp & "  FROM TelevisionesProgramacion PROG"
        sqlTmp = sqlTmp & " LEFT OUTER JOIN Televisiones TV  ON PROG.idTV = TV.idTV AND TV.idClase = " & TV_CLASE_DIRECTOS

        sqlTmp = sqlTmp & " WHERE idProgramacion > 0"


        If cbTV.SelectedIndex >= 0 Then
            sqlTmp = sqlTmp & " AND PROG.idTv = " & Trim(cbTV.SelectedItem.indice)
        End If
        If cbDep.SelectedIndex >= 0 Then
            sqlTmp = sqlTmp & " AND idDeporte = " & Trim(cbDep.SelectedItem.indice)
        End If



        ' cbCompe is visible only in calendar mode, so the competition and event filters compare
        ' stored ids there and do substring matches on the saved names in manual mode.
        If cbCompe.Visible = True Then
            If cbCompe.SelectedIndex >= 0 Then
                sqlTmp = sqlTmp & " AND idCompe = " & Trim(cbCompe.SelectedItem.indice)
            End If
            If cbCal.SelectedIndex >= 0 Then
                sqlTmp = sqlTmp & " AND idCal = " & Trim(cbCal.SelectedItem.indice)
            End If
        Else
            If Trim(txtCompe.Text) <> "" Then
                sqlTmp = sqlTmp & " AND nbCompe LIKE '%" & Modulos_Funciones_MIRARIX.FormatMysqlText(Trim(txtCompe.Text)) & "%'"
            End If
            If Trim(txtCal.Text) <> "" Then
                sqlTmp = sqlTmp & " AND nbProgramacion LIKE '%" & Modulos_Funciones_MIRARIX.FormatMysqlText(Trim(txtCal.Text)) & "%'"
            End If
        End If


        If cbRetra.SelectedIndex >= 0 Then
            sqlTmp = sqlTmp & " AND idTipoProgramacion = " & Trim(cbRetra.SelectedItem.indice)
        End If


        ' The search box holds D-M-A text, which is converted to the AMD form of the Fecha column
        ' before the comparison.
        If Trim(txtBuscarFec.Text) <> "" Then
            sqlTmp = sqlTmp & " AND Fecha = '" & Modulos_Funciones_MIRARIX.FormatMysqlText(Modulos_Funciones_MIRARIX.Formatear_Fechas(txtBuscarFec.Text, "D-M-A", "AMD")) & "'"
        End If


        sqlTmp = sqlTmp & " ORDER BY Fecha DESC, Hora, nbTV"

        Call Leer_Programacion(sqlTmp)

    End Sub

    ''' <summary>
    ''' Rebuilds the grid columns and then adds one row for each record returned. Columns 0 to 8 are
    ''' for display, while columns 20 to 26 and 30 keep the raw ids and texts that dgvProg_CellClick
    ''' reads back. If the query fails, the error is shown and the grid is left with fresh empty
    ''' columns.
    ''' </summary>
    Sub Leer_Programacion(ByVal sqlTmp As String)

        Dim dt As DataTable


        Sacar_programacion_Cabeceras(dgvProg)

        '-------------------------------------------------------
        'LECTURA DE DATOS 
        '-------------------------------------------------------
        dt = New DataTable
        Try
            Dim adapter As OdbcDataAdapter
            adapter = New OdbcDataAdapter(sqlTmp, odbcMysql)
            adapter.Fill(dt)
            adapter.Dispose()

        Catch ex As Exception
            MsgBox(", sqltmp = " & sqlTmp & ". Err: " & ex.ToString)
            Exit Sub
        End Try
        '-------------------------------------------------------

        For i As Integer = 0 To dt.Rows.Count - 1
            dgvProg.Rows.Add()

            dgvProg.Item(0, dgvProg.Rows.Count - 1).Value = Formatear_Fechas(dt.Rows(i).Item("Fecha"), "AMD", "D-M-A")
            dgvProg.Item(1, dgvProg.Rows.Count - 1).Value = Trim(dt.Rows(i).Item("Hora"))
            ' This scan has no Exit For, so the last matching type wins, and an id that matches no
            ' item leaves the Tipo cell empty.
            For j As Int16 = 0 To cbRetra.Items.Count - 1
                If dt.Rows(i).Item("idTipoProgramacion") = cbRetra.Items(j).indice Then
                    dgvProg.Item(2, dgvProg.Rows.Count - 1).Value = Trim(cbRetra.Items(j).nombre)
                End If
            Next

            dgvProg.Item(3, dgvProg.Rows.Count - 1).Value = Trim(dt.Rows(i).Item("nbTV"))
            dgvProg.Item(4, dgvProg.Rows.Count - 1).Value = Trim(dt.Rows(i).Item("nbProgramacion"))

            ' The cell starts empty so that a sport id not present in cbDep shows as blank instead
            ' of keeping an older value.
            dgvProg.Item(6, dgvProg.Rows.Count - 1).Value = ""
            For j As Int16 = 0 To cbDep.Items.Count - 1
                If cbDep.Items(j).indice = dt.Rows(i).Item("idDeporte") Then
                    dgvProg.Item(6, dgvProg.Rows.Count - 1).Value = cbDep.Items(j).nombre
                    Exit For
                End If
            Next

            dgvProg.Item(7, dgvProg.Rows.Count - 1).Value = Trim(dt.Rows(i).Item("codfase"))
            dgvProg.Item(8, dgvProg.Rows.Count - 1).Value = Trim(dt.Rows(i).Item("jornada"))

            dgvProg.Item(20, dgvProg.Rows.Count - 1).Value = Trim(dt.Rows(i).Item("idTV"))
            dgvProg.Item(21, dgvProg.Rows.Count - 1).Value = Trim(dt.Rows(i).Item("idDeporte"))
            dgvProg.Item(22, dgvProg.Rows.Count - 1).Value = Trim(dt.Rows(i).Item("idCompe"))
            dgvProg.Item(23, dgvProg.Rows.Count - 1).Value = Trim(dt.Rows(i).Item("idCal"))
            ' nbCompe can be NULL in the table; in that case columns 5 and 24 are left unset, and
            ' a manual entry reloads with an empty competition text.
            If Not IsDBNull(dt.Rows(i).Item("nbCompe")) Then
                dgvProg.Item(5, dgvProg.Rows.Count - 1).Value = Trim(dt.Rows(i).Item("nbCompe"))
                dgvProg.Item(24, dgvProg.Rows.Count - 1).Value = Trim(dt.Rows(i).Item("nbCompe"))
            End If
            dgvProg.Item(25, dgvProg.Rows.Count - 1).Value = Trim(dt.Rows(i).Item("nbProgramacion"))
            dgvProg.Item(26, dgvProg.Rows.Count - 1).Value = Trim(dt.Rows(i).Item("idTipoProgramacion"))

            ' Column 30 holds the primary key; the click handler copies it to txtIdProgra, and
            ' Modify and Delete use that value as their target row.
            dgvProg.Item(30, dgvProg.Rows.Count - 1).Value = Trim(dt.Rows(i).Item("idProgramacion"))

        Next
        dt = Nothing

        If dgvProg.RowCount > 0 Then
            ' The grid selects its first cell when rows are added, and this clears that so no
            ' entry looks chosen after a refresh.
            dgvProg(0, 0).Selected = False
        End If
    End Sub

    ''' <summary>
    ''' Copies the clicked row into the editors. The order matters because setting cbDep fires
    ''' cbDep_SelectedIndexChanged, which reloads cbCompe; setting cbCompe then fires
    ''' Sacar_Partidos_MySQL, which fills cbCal, so each search below finds items that were just
    ''' loaded. The fields are cleared first so that any value not found stays empty.
    ''' </summary>
    Private Sub dgvProg_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvProg.CellClick
        If dgvProg.CurrentCell Is Nothing Then Exit Sub
        iRowProgTV = dgvProg.CurrentCell.RowIndex
        Call Limpiar_Campos_Todos()

        For pos As Int16 = 0 To cbTV.Items.Count - 1
            If cbTV.Items(pos).indice = dgvProg(20, iRowProgTV).Value Then
                cbTV.SelectedIndex = pos
                Exit For
            End If
        Next
        For pos As Int16 = 0 To cbDep.Items.Count - 1
            If cbDep.Items(pos).indice = dgvProg(21, iRowProgTV).Value Then
                cbDep.SelectedIndex = pos
                Exit For
            End If
        Next


        ' An idCompe of -1 marks a manual entry, because Grabar_Datos_Entrada writes -1 in manual
        ' mode; its typed name comes from hidden-value column 24.
        If dgvProg(22, iRowProgTV).Value = -1 Then
            txtCompe.Text = Trim(dgvProg(24, iRowProgTV).Value)
        Else
            For pos As Int16 = 0 To cbCompe.Items.Count - 1
                If cbCompe.Items(pos).indice = dgvProg(22, iRowProgTV).Value Then
                    cbCompe.SelectedIndex = pos
                    Exit For
                End If
            Next
        End If
        ' The mode is chosen from idCal in the same way. Because cbProgra was cleared to -1 just
        ' before, this assignment always fires cbProga_SelectedIndexChanged, which shows the
        ' matching controls.
        If dgvProg(23, iRowProgTV).Value = -1 Then
            cbProgra.SelectedIndex = 1
            txtCal.Text = Trim(dgvProg(25, iRowProgTV).Value)
        Else
            cbProgra.SelectedIndex = 0
            For pos As Int16 = 0 To cbCal.Items.Count - 1
                If cbCal.Items(pos).indice = dgvProg(23, iRowProgTV).Value Then
                    cbCal.SelectedIndex = pos
                    Exit For
                End If
            Next
        End If

        ' The type, date, time, phase and jornada are set last. Selecting cbCal above fires
        ' cbCal_SelectedIndexChanged, which presets phase and jornada from the calendar, so the
        ' stored values here override those presets.
        For pos As Int16 = 0 To cbRetra.Items.Count - 1
            If cbRetra.Items(pos).indice = dgvProg(26, iRowProgTV).Value Then
                cbRetra.SelectedIndex = pos
                Exit For
            End If
        Next

        ' Column 0 already holds the D-M-A text produced by Leer_Programacion, so it is copied as
        ' is.
        txtFec.Text = dgvProg(0, iRowProgTV).Value

        txtHor.Text = dgvProg(1, iRowProgTV).Value
        txtIdProgra.Text = dgvProg(30, iRowProgTV).Value

        For pos As Int16 = 0 To cbFas.Items.Count - 1
            If cbFas.Items(pos).indice = dgvProg(7, iRowProgTV).Value Then
                cbFas.SelectedIndex = pos
                Exit For
            End If
        Next
        For pos As Int16 = 0 To cbJor.Items.Count - 1
            If cbJor.Items(pos).indice = dgvProg(8, iRowProgTV).Value Then
                cbJor.SelectedIndex = pos
                Exit For
            End If
        Next

        ' While a stored entry is loaded, only Modify and Delete are enabled; Limpiar_Campos_Todos
        ' switches back to Add.
        btnAñadir.Enabled = False
        btnModificar.Enabled = True
        btnEliminar.Enabled = True

    End Sub

    Private Sub dgvProg_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvProg.CellContentClick

    End Sub

    ''' <summary>
    ''' Removes the columns named c0 up to cN-1 and recreates 52 columns (0 to num_Col + 1). Removal
    ''' by name works because only this method creates columns, and always with these names.
    ''' Removing every column also leaves the grid with no rows, so each load starts empty.
    ''' </summary>
    Sub Sacar_programacion_Cabeceras(ByVal dataGrid As DataGridView)


        Dim num_Col As Integer = 50

        If dataGrid.ColumnCount > 0 Then
            For j As Int16 = 0 To dataGrid.ColumnCount - 1
                dataGrid.Columns.Remove("c" & Trim(CStr(j)))
            Next
        End If

        dataGrid.RowHeadersVisible = False
        dataGrid.AllowUserToAddRows = False
        dataGrid.AllowUserToDeleteRows = False
        dataGrid.AllowUserToOrderColumns = False

        ' Every column is created at width 70. Only columns 0 to 8 get real headers below, and the
        ' rest keep their cN names.
        For j As Int16 = 0 To num_Col + 1
            dataGrid.Columns.Add("c" & Trim(CStr(j)), "c" & Trim(CStr(j)))
            dataGrid.Columns(j).Width = 70
        Next

        dataGrid.Columns(0).HeaderText = "Fecha"
        dataGrid.Columns(1).HeaderText = "Hora"
        dataGrid.Columns(2).HeaderText = "Tipo"
        dataGrid.Columns(3).HeaderText = "Televisión"
        dataGrid.Columns(4).HeaderText = "Evento"
        dataGrid.Columns(5).HeaderText = "Competición"
        dataGrid.Columns(6).HeaderText = "Deporte"
        dataGrid.Columns(7).HeaderText = "CodFase"
        dataGrid.Columns(8).HeaderText = "Jornada"

        dataGrid.Columns(3).Width = 200
        dataGrid.Columns(4).Width = 200
        dataGrid.Columns(5).Width = 200
        dataGrid.Columns(6).Width = 200


    End Sub

    ''' <summary>
    ''' If an entry date is filled in, it replaces the search date, and then the filtered search
    ''' runs.
    ''' </summary>
    Private Sub btnBuscar_Click(sender As Object, e As EventArgs) Handles btnBuscar.Click
        Dim iFecha As String = Mid(txtFec.Text, 7, 4) & Mid(txtFec.Text, 4, 2) & Mid(txtFec.Text, 1, 2)

        If txtFec.Text <> "" Then
            txtBuscarFec.Text = txtFec.Text
        End If

        Call Sacar_Programacion_Eventos()

    End Sub

    ''' <summary>
    ''' The guard skips clears to -1. Changing the sport clears competition, match, phase and
    ''' jornada, then reloads cbCompe with only that sport's competitions, so stale selections from
    ''' another sport cannot remain.
    ''' </summary>
    Private Sub cbDep_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbDep.SelectedIndexChanged

        If cbDep.SelectedIndex < 0 Then Exit Sub
        cbCompe.SelectedIndex = -1
        cbCal.SelectedIndex = -1

        cbFas.SelectedIndex = -1
        cbJor.SelectedIndex = -1

        Modulos_sql_Compe.Cargar_Competiciones_Combo(cbCompe, cbDep.SelectedItem.indice, 0, "idTipoCompe", -1, "", False)

    End Sub


    ''' <summary>
    ''' Both a sport and a competition must be chosen before the match list is rebuilt.
    ''' </summary>
    Private Sub cbCompe_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbCompe.SelectedIndexChanged
        If cbDep.SelectedIndex < 0 Then Exit Sub
        If cbCompe.SelectedIndex < 0 Then Exit Sub
        Call Sacar_Partidos_MySQL()

    End Sub
    ''' <summary>
    ''' Fills cbCal with the competition's matches. The ORDER BY CodFase DESC, Jornada keeps each
    ''' phase and jornada pair together, and a header item with indice -99 is added whenever that
    ''' pair changes. fJor and fFas start at -1, so the first row always gets a header. For example,
    ''' rows (phase 0, jornada 1), (0, 1), (0, 2) give a Jornada 1 header, two matches, a Jornada 2
    ''' header and one match.
    ''' </summary>
    Sub Sacar_Partidos_MySQL()
        Dim iTipoComp As Integer
        iTipoComp = cbCompe.SelectedItem.indice2

        Dim sTexto As String
        Dim fJor As Integer
        Dim fFas As Integer
        Dim fPosFAS As Integer

        Dim sqlTmp As String
        sqlTmp = "SELECT * FROM Calendario"
        sqlTmp = sqlTmp & " WHERE idCompe = " & Trim(cbCompe.SelectedItem.indice)
        sqlTmp = sqlTmp & "   AND idLoc >= 0"
        sqlTmp = sqlTmp & "   AND idVis >= 0"
        sqlTmp = sqlTmp & " ORDER BY CodFase DESC, Jornada, nbLoc"

        Dim i As Integer

        cbCal.Items.Clear()

        fJor = -1
        fFas = -1
        fPosFAS = -1


        '-------------------------------------------------------
        'LECTURA DE DATOS 
        '-------------------------------------------------------
        Dim dt As DataTable
        dt = New DataTable
        Try
            Dim adapter As OdbcDataAdapter
            adapter = New OdbcDataAdapter(sqlTmp, odbcMysql)
            adapter.Fill(dt)
            adapter.Dispose()

        Catch ex As Exception
            MsgBox(", sqltmp = " & sqlTmp & ". Err: " & ex.ToString)
            Exit Sub
        End Try
        '-------------------------------------------------------

        For i = 0 To dt.Rows.Count - 1

            If Not (fJor = dt.Rows(i).Item("Jornada") And fFas = dt.Rows(i).Item("CodFase")) Then
                sTexto = "--------- "
                ' The phase title is added only for phases above 0, so a plain league jornada
                ' header shows just the jornada number.
                If dt.Rows(i).Item("CodFase") > 0 Then
                    sTexto = sTexto & Trim(Array_Titulos_Fases(dt.Rows(i).Item("CodFase"))) & "---- "
                End If
                sTexto = sTexto & "Jornada " & Trim(dt.Rows(i).Item("Jornada")) & " --------------"

                cbCal.Items.Add(New addLista(Trim(sTexto), -99, 0))
                fPosFAS = cbCal.Items.Count - 1

            End If

            ' The item text is the home name, plus a dash and the visitor name only when idVis is
            ' neither NULL nor blank.
            sTexto = dt.Rows(i).Item("nbLoc")
            If Not IsDBNull(dt.Rows(i).Item("idVis")) Then
                If Trim(dt.Rows(i).Item("idVis")) <> "" Then
                    sTexto = sTexto & "-" & Trim(dt.Rows(i).Item("nbVis"))
                End If
            End If

            ' The item indice is idCal, which is the value saved in calendar mode and looked up
            ' again by cbCal_SelectedIndexChanged.
            cbCal.Items.Add(New addLista(Trim(sTexto), dt.Rows(i).Item("idCal"), 0))
            If dt.Rows(i).Item("idEstado") = 7 Then
            End If

            fJor = dt.Rows(i).Item("Jornada")
            fFas = dt.Rows(i).Item("CodFase")
        Next
        dt = Nothing

    End Sub

    ''' <summary>
    ''' Indice 1 shows the calendar combos and 2 shows the free-text boxes; the search and save code
    ''' decide between ids and text from this mode.
    ''' </summary>
    Private Sub cbProga_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbProgra.SelectedIndexChanged
        If cbProgra.SelectedIndex < 0 Then Exit Sub
        Select Case cbProgra.SelectedItem.indice
            Case 1
                cbCal.Visible = True
                cbCompe.Visible = True
                txtCal.Visible = False
                txtCompe.Visible = False

            Case 2
                cbCal.Visible = False
                cbCompe.Visible = False
                txtCal.Visible = True
                txtCompe.Visible = True

        End Select


    End Sub

    ''' <summary>
    ''' BringToFront keeps the calendar drawn above the controls it covers below the date group box.
    ''' </summary>
    Private Sub btnCal_Click(sender As Object, e As EventArgs) Handles btnCal.Click
        If MonthCalendar1.Visible = True Then
            MonthCalendar1.Visible = False
        Else
            MonthCalendar1.Visible = True
            MonthCalendar1.BringToFront()
        End If
    End Sub

    ''' <summary>
    ''' Id 0 is passed so that the existence lookup in Grabar_Datos_Entrada finds no row unless one
    ''' has id 0, which sends it down the INSERT path. Afterwards only the event fields are cleared,
    ''' so TV, sport, type and date stay set for the next entry.
    ''' </summary>
    Private Sub btnAñadir_Click(sender As Object, e As EventArgs) Handles btnAñadir.Click
        If Chequear_Campos_Entrada("A") = True Then
            Call Grabar_Datos_Entrada("A", 0)
            If Not bGrabado Then Exit Sub

            Sacar_Programacion_Fechas(Modulos_Funciones_MIRARIX.Formatear_Fechas(txtFec.Text, "D-M-A", "AMD"))
            Call Limpiar_Campos()

        End If

    End Sub

    ''' <summary>
    ''' Reads the row with the given id; if it exists, an UPDATE is built, and otherwise an INSERT.
    ''' In calendar mode the ids and combo texts are stored, and in manual mode idCompe and idCal
    ''' are -1 and the typed texts are stored. Phase and jornada are stored as 0 when nothing is
    ''' selected. bGrabado is true only when the final command runs without error.
    ''' </summary>
    Sub Grabar_Datos_Entrada(ByVal sTipo As String, ByVal idProgramacion As Integer)
        '-------------------------------------------------------------------------------------
        'ver si existe
        '-------------------------------------------------------------------------------------
        Dim sqlTmp As String
        Dim dt As DataTable


        ' The flag is reset first, so that any early exit, including a failed lookup, tells the
        ' caller that nothing was saved.
        bGrabado = False
        sqlTmp = "SELECT * FROM TelevisionesProgramacion"
        sqlTmp = sqlTmp & " WHERE idProgramacion = " & Trim(idProgramacion)
        '-------------------------------------------------------
        'LECTURA DE DATOS 
        '-------------------------------------------------------
        dt = New DataTable
        Try
            Dim adapter As OdbcDataAdapter
            adapter = New OdbcDataAdapter(sqlTmp, odbcMysql)
            adapter.Fill(dt)
            adapter.Dispose()

        Catch ex As Exception
            MsgBox(", sqltmp = " & sqlTmp & ". Err: " & ex.ToString)
            Exit Sub
        End Try
        '-------------------------------------------------------


        If dt.Rows.Count > 0 Then
            sqlTmp = "UPDATE TelevisionesProgramacion SET "
            sqlTmp = sqlTmp & "idTV=" & Trim(cbTV.SelectedItem.indice)
            sqlTmp = sqlTmp & ",idDeporte=" & Trim(cbDep.SelectedItem.indice)
            Select Case cbProgra.SelectedItem.indice
                Case 1
                    sqlTmp = sqlTmp & ",idCompe=" & Trim(cbCompe.SelectedItem.indice)
                    sqlTmp = sqlTmp & ",nbCompe='" & Modulos_Funciones_MIRARIX.FormatMysqlText(Trim(cbCompe.SelectedItem.nombre)) & "'"
                    sqlTmp = sqlTmp & ",idCal=" & Trim(cbCal.SelectedItem.indice)
                    sqlTmp = sqlTmp & ",nbProgramacion='" & Modulos_Funciones_MIRARIX.FormatMysqlText(Trim(cbCal.SelectedItem.nombre)) & "'"
                Case 2
                    sqlTmp = sqlTmp & ",idCompe=" & -1
                    sqlTmp = sqlTmp & ",nbCompe='" & Modulos_Funciones_MIRARIX.FormatMysqlText(Trim(txtCompe.Text)) & "'"
                    sqlTmp = sqlTmp & ",idCal=" & -1
                    sqlTmp = sqlTmp & ",nbProgramacion='" & Modulos_Funciones_MIRARIX.FormatMysqlText(Trim(txtCal.Text)) & "'"

            End Select
            ' 0 stands for no phase here, and it reloads as an unselected cbFas.
            If cbFas.SelectedIndex < 0 Then
                sqlTmp = sqlTmp & ",CodFase=0"
            Else
                sqlTmp = sqlTmp & ",CodFase=" & Trim(cbFas.SelectedItem.indice)
            End If
            If cbJor.SelectedIndex < 0 Then
                sqlTmp = sqlTmp & ",Jornada=0"
            Else
                sqlTmp = sqlTmp & ",Jornada=" & Trim(cbJor.SelectedItem.indice)
            End If
            sqlTmp = sqlTmp & ",Fecha='" & Formatear_Fechas(txtFec.Text, "D-M-A", "AMD") & "'"
            sqlTmp = sqlTmp & ",Hora='" & Trim(txtHor.Text) & "'"
            sqlTmp = sqlTmp & ",idTipoProgramacion=" & Trim(cbRetra.SelectedItem.indice)

            sqlTmp = sqlTmp & " WHERE idProgramacion = " & Trim(idProgramacion)
        Else
            sqlTmp = "INSERT INTO  TelevisionesProgramacion ("
            sqlTmp = sqlTmp & "idProgramacion"
            sqlTmp = sqlTmp & ",idCategoria"
            sqlTmp = sqlTmp & ",idTV"
            sqlTmp = sqlTmp & ",idDeporte"
            sqlTmp = sqlTmp & ",idCompe"
            sqlTmp = sqlTmp & ",nbCompe"
            sqlTmp = sqlTmp & ",idCal"
            sqlTmp = sqlTmp & ",nbProgramacion"
            sqlTmp = sqlTmp & ",CodFase"
            sqlTmp = sqlTmp & ",Jornada"
            sqlTmp = sqlTmp & ",Fecha"
            sqlTmp = sqlTmp & ",Hora"
            sqlTmp = sqlTmp & ",idTipoProgramacion"
            sqlTmp = sqlTmp & ") VALUES ("

            ' The new key is the value returned by Modulos_Generales.Sacar_Maximo_id_Tabla for
            ' this table and column.
            sqlTmp = sqlTmp & Trim(Modulos_Generales.Sacar_Maximo_id_Tabla("TelevisionesProgramacion", "idProgramacion", ""))
            ' idCategoria is always written as 2 on insert, and the UPDATE branch never changes
            ' it.
            sqlTmp = sqlTmp & "," & Trim(2)
            sqlTmp = sqlTmp & "," & Trim(cbTV.SelectedItem.indice)
            sqlTmp = sqlTmp & "," & Trim(Trim(cbDep.SelectedItem.indice))

            Select Case cbProgra.SelectedItem.indice
                Case 1
                    sqlTmp = sqlTmp & "," & Trim(cbCompe.SelectedItem.indice)
                    sqlTmp = sqlTmp & ",'" & Modulos_Funciones_MIRARIX.FormatMysqlText(Trim(cbCompe.SelectedItem.nombre)) & "'"
                    sqlTmp = sqlTmp & "," & Trim(cbCal.SelectedItem.indice)
                    sqlTmp = sqlTmp & ",'" & Modulos_Funciones_MIRARIX.FormatMysqlText(Trim(cbCal.SelectedItem.nombre)) & "'"
                Case 2
                    sqlTmp = sqlTmp & "," & -1
                    sqlTmp = sqlTmp & ",'" & Modulos_Funciones_MIRARIX.FormatMysqlText(Trim(txtCompe.Text)) & "'"
                    sqlTmp = sqlTmp & "," & -1
                    sqlTmp = sqlTmp & ",'" & Modulos_Funciones_MIRARIX.FormatMysqlText(Trim(txtCal.Text)) & "'"

            End Select
            If cbFas.SelectedIndex < 0 Then
                sqlTmp = sqlTmp & "," & 0
            Else
                sqlTmp = sqlTmp & "," & Trim(cbFas.SelectedItem.indice)
            End If
            If cbJor.SelectedIndex < 0 Then
                sqlTmp = sqlTmp & "," & 0
            Else
                sqlTmp = sqlTmp & "," & Trim(cbJor.SelectedItem.indice)
            End If
            sqlTmp = sqlTmp & ",'" & Formatear_Fechas(txtFec.Text, "D-M-A", "AMD") & "'"
            sqlTmp = sqlTmp & ",'" & Trim(txtHor.Text) & "'"
            sqlTmp = sqlTmp & "," & Trim(cbRetra.SelectedItem.indice)

            sqlTmp = sqlTmp & ")"

        End If
        dt = Nothing

        ' The same command runs whether the text is an UPDATE or an INSERT. bGrabado is set only
        ' after ExecuteNonQuery returns, so any error leaves it False.
        Try
            Dim cmdInsert As New Odbc.OdbcCommand(sqlTmp, Modulos_Connection_String_odbc.odbcMysql)
            cmdInsert.ExecuteNonQuery()
            bGrabado = True
        Catch ex As Exception
            MsgBox("sql = " & Trim(sqlTmp) & ", Err: " & ex.ToString)
            Exit Sub
        Finally
        End Try


    End Sub

    ''' <summary>
    ''' The same checks as Add are used. The id comes from txtIdProgra, which was filled from grid
    ''' column 30 by the row click. After success the form is fully cleared, which brings the
    ''' buttons back to Add mode.
    ''' </summary>
    Private Sub btnModificar_Click(sender As Object, e As EventArgs) Handles btnModificar.Click
        If Chequear_Campos_Entrada("A") = True Then
            Call Grabar_Datos_Entrada("M", Trim(txtIdProgra.Text))
            If Not bGrabado Then Exit Sub
            MsgBox("EVENTO MODIFICADO", MsgBoxStyle.Information, "")

            Sacar_Programacion_Fechas(Modulos_Funciones_MIRARIX.Formatear_Fechas(txtFec.Text, "D-M-A", "AMD"))
            Call Limpiar_Campos_Todos()

        End If
    End Sub

    ''' <summary>
    ''' Asks for confirmation before deleting the row whose id is in txtIdProgra. It then reloads
    ''' the day in txtFec, which is read before Limpiar_Campos_Todos clears it.
    ''' </summary>
    Private Sub btnEliminar_Click(sender As Object, e As EventArgs) Handles btnEliminar.Click
        SiNo = MsgBox("SE VA A ELIMIAR EL EVENTO DE LA PROGRAMACIÓN DE TV" & vbCr & vbCr & "¿ ESTÁS SEGURO ?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "")
        If SiNo = MsgBoxResult.No Then Exit Sub


        Dim sqlTmp As String
        sqlTmp = "DELETE FROM TelevisionesProgramacion"
        sqlTmp = sqlTmp & " WHERE idProgramacion = " & Trim(txtIdProgra.Text)

        Try
            Dim cmdInsert As New Odbc.OdbcCommand(sqlTmp, Modulos_Connection_String_odbc.odbcMysql)
            cmdInsert.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("sql = " & Trim(sqlTmp) & ", Err: " & ex.ToString)
            Exit Sub
        Finally
        End Try
        MsgBox("EVENTO ELIMINADO", MsgBoxStyle.Information, "")
        Sacar_Programacion_Fechas(Modulos_Funciones_MIRARIX.Formatear_Fechas(txtFec.Text, "D-M-A", "AMD"))
        Limpiar_Campos_Todos()

    End Sub
    ''' <summary>
    ''' Returns False at the first failed check, right after its message, so the order of the checks
    ''' decides which message the user sees. Calendar mode needs a competition and a real match, not
    ''' a -99 header. Manual mode needs both texts and at least one of phase or jornada. Date and
    ''' time must also pass Fecha_Correcta and Hora_Correcta, and this method adds no message of its
    ''' own when those reject the value.
    ''' </summary>
    Function Chequear_Campos_Entrada(ByVal sTipo As String) As Boolean
        Chequear_Campos_Entrada = False

        If cbTV.SelectedIndex < 0 Then
            MsgBox("DEBE INTRODUCIR UNA TELEVISIÓN", MsgBoxStyle.Exclamation, "")
            Exit Function
        End If
        If cbDep.SelectedIndex < 0 Then
            MsgBox("DEBE INTRODUCIR UN DEPORTE", MsgBoxStyle.Exclamation, "")
            Exit Function
        End If
        If cbProgra.SelectedIndex < 0 Then
            MsgBox("DEBE INTRODUCIR EL TIPO DE PROGRAMACIÓN", MsgBoxStyle.Exclamation, "")
            Exit Function
        End If

        Select Case cbProgra.SelectedItem.indice
            Case 1
                If cbCompe.SelectedIndex < 0 Then
                    MsgBox("DEBE INTRODUCIR UNA COMPETICIÓN", MsgBoxStyle.Exclamation, "")
                    Exit Function
                End If
                If cbCal.SelectedIndex < 0 OrElse cbCal.SelectedItem.indice = -99 Then
                    MsgBox("DEBE INTRODUCIR UN EVENTO", MsgBoxStyle.Exclamation, "")
                    Exit Function
                End If
            Case 2
                If Trim(txtCompe.Text) = "" Then
                    MsgBox("DEBE INTRODUCIR LA DESCRIPCIÓN DE LA COMPETICIÓN", MsgBoxStyle.Exclamation, "")
                    Exit Function
                End If

                If Trim(txtCal.Text) = "" Then
                    MsgBox("DEBE INTRODUCIR LA DESCRIPCIÓN DEL EVENTO", MsgBoxStyle.Exclamation, "")
                    Exit Function
                End If

                If cbFas.SelectedIndex < 0 And cbJor.SelectedIndex < 0 Then
                    MsgBox("DEBE INDICAR LA FASE y/o JORNADA DEL EVENTO", MsgBoxStyle.Exclamation, "")
                    Exit Function
                End If


        End Select

        If cbRetra.SelectedIndex < 0 Then
            MsgBox("DEBE INTRODUCIR EL TIPO DE PROGRAMACIÓN", MsgBoxStyle.Exclamation, "")
            Exit Function
        End If

        If Trim(txtFec.Text) = "" Then
            MsgBox("DEBE INTRODUCIR LA FECHA DEL EVENTO", MsgBoxStyle.Exclamation, "")
            Exit Function
        Else
            If Not Modulos_Funciones_MIRARIX.Fecha_Correcta(False, "FECHA DEL EVENTO", txtFec.Text, "DMA", 10, "-", True) Then Exit Function

        End If
        If Trim(txtHor.Text) = "" Then
            MsgBox("DEBE INTRODUCIR LA HORA DEL EVENTO", MsgBoxStyle.Exclamation, "")
            Exit Function
        Else
            If Not Modulos_Funciones_MIRARIX.Hora_Correcta(txtHor.Text) Then Exit Function

        End If


        Chequear_Campos_Entrada = True

    End Function

    Private Sub MonthCalendar1_DateChanged(sender As Object, e As DateRangeEventArgs) Handles MonthCalendar1.DateChanged

    End Sub

    ''' <summary>
    ''' The D-M-A text is built from fixed positions in the string form of SelectionStart
    ''' (characters 1-2, 4-5 and 7-10). This needs that string to begin with a two-digit day, a
    ''' two-digit month and a four-digit year.
    ''' </summary>
    Private Sub MonthCalendar1_DateSelected(sender As Object, e As DateRangeEventArgs) Handles MonthCalendar1.DateSelected
        txtFec.Text = Mid(MonthCalendar1.SelectionStart, 1, 2) & "-" & Mid(MonthCalendar1.SelectionStart, 4, 2) & "-" & Mid(MonthCalendar1.SelectionStart, 7, 4)

        MonthCalendar1.Visible = False

    End Sub

    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        Call Limpiar_Campos_Todos()
    End Sub
    ''' <summary>
    ''' Full reset used after Modify, Delete and Cancel, and also before a row is loaded; Add is
    ''' enabled again and Modify and Delete are disabled.
    ''' </summary>
    Sub Limpiar_Campos_Todos()
        cbTV.SelectedIndex = -1
        cbDep.SelectedIndex = -1
        cbCompe.SelectedIndex = -1
        cbCal.SelectedIndex = -1
        cbProgra.SelectedIndex = -1
        cbRetra.SelectedIndex = -1
        cbFas.SelectedIndex = -1
        cbJor.SelectedIndex = -1

        txtFec.Text = ""
        txtHor.Text = ""
        txtCompe.Text = ""
        txtCal.Text = ""

        txtIdProgra.Text = ""

        btnAñadir.Enabled = True
        btnModificar.Enabled = False
        btnEliminar.Enabled = False

    End Sub

    ''' <summary>
    ''' Partial reset after Add; TV, sport, broadcast type and date are kept so they carry over to
    ''' the next entry.
    ''' </summary>
    Sub Limpiar_Campos()

        cbCompe.SelectedIndex = -1
        cbCal.SelectedIndex = -1
        cbProgra.SelectedIndex = -1
        cbFas.SelectedIndex = -1
        cbJor.SelectedIndex = -1

        txtHor.Text = ""
        txtCompe.Text = ""
        txtCal.Text = ""

    End Sub

    ''' <summary>
    ''' Looks up the chosen match in Calendario to preset phase and jornada. A -99 header matches no
    ''' calendar row, so choosing one shows the not-found message and leaves the presets alone.
    ''' </summary>
    Private Sub cbCal_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbCal.SelectedIndexChanged
        If cbCompe.SelectedIndex < 0 Then Exit Sub

        '-------------------------------------
        'Sacar jornada y fase del calendario
        '-------------------------------------
        Dim fJor As Int16

        Dim sqlTmp As String
        sqlTmp = "SELECT * FROM Calendario"
        sqlTmp = sqlTmp & " WHERE idCompe = " & Trim(cbCompe.SelectedItem.indice)
        sqlTmp = sqlTmp & "   AND idCal   = " & Trim(cbCal.SelectedItem.indice)

        '-------------------------------------------------------
        'LECTURA DE DATOS 
        '-------------------------------------------------------
        Dim dt As DataTable
        dt = New DataTable
        Try
            Dim adapter As OdbcDataAdapter
            adapter = New OdbcDataAdapter(sqlTmp, odbcMysql)
            adapter.Fill(dt)
            adapter.Dispose()

        Catch ex As Exception
            MsgBox(", sqltmp = " & sqlTmp & ". Err: " & ex.ToString)
            Exit Sub
        End Try
        '-------------------------------------------------------
        If dt.Rows.Count > 0 Then
            ' Both are cleared first, so a code with no matching item, such as phase 0, ends up
            ' unselected instead of keeping the previous value.
            cbFas.SelectedIndex = -1
            cbJor.SelectedIndex = -1

            For pos As Int16 = 0 To cbFas.Items.Count - 1
                If cbFas.Items.Item(pos).indice = dt.Rows(0).Item("CodFase") Then
                    cbFas.SelectedIndex = pos
                    Exit For
                End If
            Next

            For pos As Int16 = 0 To cbJor.Items.Count - 1

                If dt.Rows(0).Item("CodFase") = 0 Then
                    fJor = dt.Rows(0).Item("Jornada")
                Else
                    fJor = dt.Rows(0).Item("Jornada")
                End If

                If cbJor.Items.Item(pos).indice = fJor Then
                    cbJor.SelectedIndex = pos
                    Exit For
                End If
            Next
        Else
            MsgBox("ERROR. No encuentra el partido en el calendario. idCal = " & Trim(cbCal.SelectedItem.indice))
        End If
        dt = Nothing


    End Sub

    ''' <summary>
    ''' DateSerial normalises an out-of-range day, so subtracting 1 from day 1 of month 3 gives
    ''' DateSerial(year, 3, 0), the last day of month 2. The text must be DD-MM-YYYY, and the date's
    ''' string form, with slashes turned into dashes, must come out in the same day-month-year order
    ''' that Sacar_Programacion_Eventos converts back.
    ''' </summary>
    Private Sub btnFechaMenos_Click(sender As Object, e As EventArgs) Handles btnFechaMenos.Click

        Dim fecha As String
        fecha = DateSerial(Mid(txtBuscarFec.Text, 7, 4), Mid(txtBuscarFec.Text, 4, 2), CShort(Mid(txtBuscarFec.Text, 1, 2)) - 1)
        txtBuscarFec.Text = Replace(fecha, "/", "-")
        Call Sacar_Programacion_Eventos()

    End Sub

    ''' <summary>
    ''' Works like the previous-day button; for example, day 31 plus 1 becomes day 1 of the next
    ''' month, and the filtered search then runs with the new date.
    ''' </summary>
    Private Sub btnFechaMas_Click(sender As Object, e As EventArgs) Handles btnFechaMas.Click

        Dim fecha As String
        fecha = DateSerial(Mid(txtBuscarFec.Text, 7, 4), Mid(txtBuscarFec.Text, 4, 2), CShort(Mid(txtBuscarFec.Text, 1, 2)) + 1)
        txtBuscarFec.Text = Replace(fecha, "/", "-")

        Call Sacar_Programacion_Eventos()

    End Sub

End Class
