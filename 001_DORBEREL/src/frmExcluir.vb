' Lets the user pick a client, browse the competition and team services contracted for it, and
' record or remove per-match exclusions in Agencia_PartidosExcluidos. Choosing a client fills
' dgvSER through Sacar_Servicios_Clientes and dgvEXC through Sacar_Excluidos. Clicking a service
' row loads that team's matches into dgvCAL through Sacar_Calendario, and Refrescar_Calendario
' then filters them by the home and away checkboxes. btn_Excluir inserts exclusions for the chosen
' dgvCAL match, and btn_Eliminar deletes the chosen dgvEXC row. iRowSer, iRowCal and iRowExc hold
' the selected row of each grid, with -1 meaning none, and they are reset on every reload so a
' stale index never points at a different row.
Imports System.Data.Odbc

Public Class frmExcluir

    Private Sub frmExcluir_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Opens the form at the same screen position as frmMenu.
        Me.Top = frmMenu.Top
        Me.Left = frmMenu.Left


        'Carga del combo
        Modulos_sql_clientes.Cargar_Clientes_Combo(cbCli, False, " AND idEstado = 0")

        '-- CARGA COMBO DEPORTES
        Modulos_Funciones_MIRARIX.Cargar_Conceptos_Combo(True, cbDep, 4, "nbConcepto", "[TODOS]", "-99")
        ' The selected sport's indice drives the filter in Sacar_Servicios_Clientes, where the
        ' value -99 means no sport filter.
        cbDep.SelectedIndex = 0
        '-- FIN CARGA COMBO DEPORTES

        '------------------------
        'Carga del Combo Tipo de Produccto
        '------------------------
        cbTipoPro.Items.Clear()
        ' The second argument is the indice read by btn_Excluir_Click. Values 1 and 2 are stored
        ' as idTipoProducto, and Sacar_Excluidos shows them as CRO and FOT; 3 expands to both.
        cbTipoPro.Items.Add(New addLista("Crónicas", 1, 0))
        cbTipoPro.Items.Add(New addLista("Fotografías", 2, 0))
        cbTipoPro.Items.Add(New addLista("Crónicas y Fotografías", 3, 0))

        ' Defaults to the combined entry (indice 3), so an exclusion covers both product types
        ' unless the user changes it.
        cbTipoPro.SelectedIndex = 2

        '----------------------------------
        'INICIALIZACION DE VARIABLES INTERNAS
        '---------------------------------
        iRowSer = -1
        ' -1 means no row is selected; the buttons and handlers test for it before reading grid
        ' cells.
        iRowExc = -1
        iRowCal = -1
    End Sub

    ''' <summary>
    ''' A new client invalidates every grid. Services and the full exclusion list are reloaded, and
    ''' the calendar is emptied because its rows belong to a service of the previous client.
    ''' </summary>
    Private Sub cbCli_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cbCli.SelectedIndexChanged

        If cbCli.SelectedIndex < 0 Then Exit Sub

        '-- CARGA FICHA
        txt_idCli.Text = Trim(cbCli.SelectedItem.indice)

        '--PARTE DONDE SE CARGAN LOS DATAGRID
        iRowSer = -1
        iRowCal = -1
        iRowExc = -1

        ' The calendar is emptied before the checkboxes are cleared. Clearing them raises
        ' Refrescar_Calendario, which then loops over zero rows and never reads dgvSER at iRowSer
        ' -1.
        dgvCAL.DataSource = Nothing
        dgvEXC.DataSource = Nothing
        ' If the box was checked, its CheckedChanged handler also reloads the unfiltered
        ' exclusions before the explicit call below.
        chk_Excluidos.Checked = False
        chkLoc.Checked = False
        chkVis.Checked = False

        Call Sacar_Servicios_Clientes(dgvSER)

        Call Sacar_Excluidos(dgvEXC, -1)

    End Sub

    ''' <summary>
    ''' Only the service list is refiltered by sport; the exclusion grid keeps its rows, while the
    ''' calendar is cleared because its service row is gone.
    ''' </summary>
    Private Sub cbDep_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cbDep.SelectedIndexChanged

        If cbDep.SelectedIndex < 0 Then Exit Sub

        iRowSer = -1
        iRowCal = -1
        dgvCAL.DataSource = Nothing

        Call Sacar_Servicios_Clientes(dgvSER)


    End Sub

    ''' <summary>
    ''' Builds a distinct list of the client's services, joined to competition, sport (Conceptos
    ''' with idTipo 4) and team. The values for the ? placeholders are collected in pars in the same
    ''' order as the placeholders, because ODBC binds them by position.
    ''' </summary>
    Sub Sacar_Servicios_Clientes(dgv As DataGridView)
        Dim ds As New DataSet
        Dim sqltmp As String
        Dim pars As New List(Of String)

        If cbCli.SelectedIndex < 0 Then Exit Sub

        sqltmp = "SELECT DISTINCT IFNULL(DEP.abrConcepto,'') as abrDeporte"
        sqltmp = sqltmp & ", nbCompe"
        sqltmp = sqltmp & ", nbEquipo"
        ' The 0/1 flags become 'NO'/'SI' text, which dgvSER_CellClick compares to set chkLoc and
        ' chkVis. Any other value gives '', which leaves the checkboxes unchanged.
        sqltmp = sqltmp & ", CASE SER.chkLoc "
        sqltmp = sqltmp & "    WHEN 0 THEN 'NO'"
        sqltmp = sqltmp & "    WHEN 1 THEN 'SI'"
        sqltmp = sqltmp & "    ELSE   ''"
        sqltmp = sqltmp & "  END as chkLoc"
        sqltmp = sqltmp & ", CASE SER.chkVis "
        sqltmp = sqltmp & "    WHEN 0 THEN 'NO'"
        sqltmp = sqltmp & "    WHEN 1 THEN 'SI'"
        sqltmp = sqltmp & "    ELSE   ''"
        sqltmp = sqltmp & "  END as chkVis"
        sqltmp = sqltmp & ", SER.idCompe"
        sqltmp = sqltmp & ", SER.idEquipo"
        sqltmp = sqltmp & ", COM.idDeporte"

        sqltmp = sqltmp & " FROM Agencia_Servicios SER"
        sqltmp = sqltmp & " LEFT OUTER JOIN Competiciones     COM     ON SER.idCompe  = COM.idCompe"
        sqltmp = sqltmp & " LEFT OUTER JOIN Conceptos         DEP     ON DEP.idConcepto = COM.idDeporte"
        sqltmp = sqltmp & "                                          AND DEP.idTipo     = 4"

        sqltmp = sqltmp & " LEFT OUTER JOIN Equipos EQU           ON SER.idEquipo  = EQU.idEquipo"
        ' The team join only matches when idEquipo is above 0, so services with team 0 show an
        ' empty nbEquipo.
        sqltmp = sqltmp & "                                      AND SER.idEquipo > 0"
        sqltmp = sqltmp & "  WHERE idCliente = ?"
        pars.Add(Trim(cbCli.SelectedItem.indice))
        ' Testing COM.idEstado in WHERE drops services whose competition join found no row, as
        ' NULL never equals 0.
        sqltmp = sqltmp & "    AND COM.idEstado = " & "0"

        '-- INCLUIMOS FILTRO DEPORTE
        Select Case cbDep.SelectedItem.indice
            Case -99
                'NO HACE NADA AL SER TODAS
            Case Else
                sqltmp = sqltmp & "    AND COM.idDeporte = ?"
                pars.Add(Trim(cbDep.SelectedItem.indice))
        End Select

        sqltmp = sqltmp & " ORDER BY idDeporte, nbCompe, nbEquipo"
        '___________________________________________________________________________

        OdbcAdapter = New OdbcDataAdapter(sqltmp, odbcMysql)
        For Each par As String In pars
            ' Names come out as p0, p1, … from the running count, but only the order of addition
            ' decides which ? each value fills.
            OdbcAdapter.SelectCommand.Parameters.AddWithValue("p" & OdbcAdapter.SelectCommand.Parameters.Count, par)
        Next

        ' On failure only the message is shown, and the column setup below is skipped; the grid
        ' keeps its previous data source.
        Try
            OdbcAdapter.Fill(ds)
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

        'CABECERAS NORMALES COLUMNAS
        dgv.Columns("abrDeporte").HeaderText = "Deporte"
        ' These lookups depend on the SQL aliases. Renaming an alias makes Columns return Nothing
        ' and this line throw.
        dgv.Columns("chkLoc").HeaderText = "Casa"
        dgv.Columns("chkVis").HeaderText = "Fuera"

        'CONFIGURACION DE TAMAÑO DE COLUMNAS
        dgv.Columns("nbCompe").Width = 250
        dgv.Columns("nbEquipo").Width = 250

        ' Nothing appears selected, which matches iRowSer being -1 after a reload.
        dgv.ClearSelection()

    End Sub

    ''' <summary>
    ''' Records the service row, drops any calendar selection, copies the service's home and away
    ''' flags into the checkboxes, and then loads and filters that team's calendar.
    ''' </summary>
    Private Sub dgvSER_CellClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvSER.CellClick
        Dim vCheck As Object


        If e.RowIndex < 0 Then Exit Sub

        iRowSer = e.RowIndex
        iRowCal = -1

        'CHKLOC Y CHKVIS
        vCheck = dgvSER.Item("chkLoc", iRowSer).Value

        ' Setting Checked raises Refrescar_Calendario against the old calendar rows. The explicit
        ' call after Sacar_Calendario is what filters the new rows.
        If vCheck = "NO" Then
            chkLoc.Checked = False
        ElseIf vCheck = "SI" Then
            chkLoc.Checked = True
        End If

        vCheck = dgvSER.Item("chkVis", iRowSer).Value

        If vCheck = "NO" Then
            chkVis.Checked = False
        ElseIf vCheck = "SI" Then
            chkVis.Checked = True
        End If

        'CARGA EL CALENDARIO DEL EQUIPO SELECCIONADO
        Call Sacar_Calendario(dgvCAL, e.RowIndex)
        'CARGA DEL CALENDARIO CON LOS FILTROS ENCONTRADOS EN LOS CHECNCK BOX
        Call Refrescar_Calendario()

        ' The filter checkbox only becomes usable once a service row exists, because its checked
        ' branch needs iRowSer.
        chk_Excluidos.Visible = True
    End Sub

    Private Sub dgvSER_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvSER.CellContentClick

    End Sub

    Private Sub dgvSER_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs) Handles dgvSER.CellPainting

        ' Each dgvSER cell paint is passed to Merge_DatagridView together with its event
        ' arguments.
        Call Merge_DatagridView(dgvSER, e)

    End Sub

    ''' <summary>
    ''' For the selected calendar match, inserts one exclusion row per product type unless that row
    ''' already exists. This check-then-insert is repeated for each type in the loop.
    ''' </summary>
    Private Sub btn_Excluir_Click(sender As System.Object, e As System.EventArgs) Handles btn_Excluir.Click
        Dim ok_boton As Boolean = True
        Dim objSelCmd As OdbcCommand
        Dim sqltmp As String
        Dim dt As DataTable
        Dim iTipoBorrar, jTipoBorrar As Short
        Dim valor_Ins As Integer
        Dim adp As OdbcDataAdapter

        '--COMRPROBACIONES INICIALES
        iTipoBorrar = 0
        jTipoBorrar = 0


        If cbTipoPro.SelectedIndex < 0 Then
            MsgBox("DEBES DE ELEGIR UN TIPO DE PRODUCTO", MsgBoxStyle.Exclamation, "")
            Exit Sub
        End If

        ' iRowCal is reset by every calendar reload or refilter, so the user must click a match
        ' after the last refresh.
        If iRowCal = -1 Then
            MsgBox("DEBES DE ELEGIR UN PARTIDO", MsgBoxStyle.Exclamation, "")
            Exit Sub
        End If
        '--EN EL CASO DE LOS TRES ITERAMOS DOS VECES

        Select Case cbTipoPro.SelectedItem.indice
            ' Example: indice 3 runs the loop with i = 1 and then i = 2, writing up to two rows;
            ' indice 2 runs once with i = 2.
            Case 3
                iTipoBorrar = 1
                jTipoBorrar = 2
            Case Else
                'CRÓNICAS O FOTOGRAFIAS
                iTipoBorrar = cbTipoPro.SelectedItem.indice
                jTipoBorrar = cbTipoPro.SelectedItem.indice
        End Select


        For i As Short = iTipoBorrar To jTipoBorrar
            ' The lookup uses client, competition, match and product type, so excluding the same
            ' match again adds no duplicate.
            sqltmp = "SELECT * FROM Agencia_PartidosExcluidos"
            sqltmp = sqltmp & " WHERE idCliente = ?"
            sqltmp = sqltmp & "   AND idCompe = ?"
            sqltmp = sqltmp & "   AND idCal   = ?"
            sqltmp = sqltmp & "   AND idTipoProducto = ?"

            dt = New DataTable

            Try
                adp = New OdbcDataAdapter(sqltmp, odbcMysql)
                adp.SelectCommand.Parameters.AddWithValue("p0", Trim(cbCli.SelectedItem.indice))
                adp.SelectCommand.Parameters.AddWithValue("p1", Trim(dgvCAL.Item("idCompe", iRowCal).Value))
                adp.SelectCommand.Parameters.AddWithValue("p2", Trim(dgvCAL.Item("idCal", iRowCal).Value))
                ' Trim turns the Short loop counter into its text form for the parameter.
                adp.SelectCommand.Parameters.AddWithValue("p3", Trim(i))
                adp.Fill(dt)
                adp.Dispose()
            Catch ex As Exception
                MsgBox(", sqltmp = " & sqltmp & ". Err: " & ex.ToString)
                ' Leaving here during the second pass keeps any row already inserted for i = 1,
                ' and the exclusion grid is not reloaded.
                Exit Sub
            End Try
            adp = Nothing
            '__________________________________
            'Que no existe hacemos un INSERT
            If dt.Rows.Count = 0 Then
                sqltmp = "INSERT INTO Agencia_PartidosExcluidos ("
                sqltmp = sqltmp & "idCliente"
                sqltmp = sqltmp & ",idCompe"
                sqltmp = sqltmp & ",idCal"
                sqltmp = sqltmp & ",idLoc"
                sqltmp = sqltmp & ",idVis"
                sqltmp = sqltmp & ",idTipoProducto"
                sqltmp = sqltmp & ") VALUES ("
                sqltmp = sqltmp & "?"
                sqltmp = sqltmp & ",?"
                sqltmp = sqltmp & ",?"
                sqltmp = sqltmp & ",?"
                sqltmp = sqltmp & ",?"
                sqltmp = sqltmp & ",?"
                sqltmp = sqltmp & ")"

                Try
                    objSelCmd = New OdbcCommand(sqltmp, odbcMysql)
                    objSelCmd.Parameters.AddWithValue("p0", Trim(cbCli.SelectedItem.indice))
                    objSelCmd.Parameters.AddWithValue("p1", Trim(dgvCAL.Item("idCompe", iRowCal).Value))
                    objSelCmd.Parameters.AddWithValue("p2", Trim(dgvCAL.Item("idCal", iRowCal).Value))
                    ' idLoc and idVis are copied from the calendar row, so Sacar_Excluidos can
                    ' filter exclusions by team through EXC.idLoc and EXC.idVis.
                    objSelCmd.Parameters.AddWithValue("p3", Trim(dgvCAL.Item("idLoc", iRowCal).Value))
                    objSelCmd.Parameters.AddWithValue("p4", Trim(dgvCAL.Item("idVis", iRowCal).Value))
                    objSelCmd.Parameters.AddWithValue("p5", Trim(i))
                    valor_Ins = objSelCmd.ExecuteNonQuery()
                    objSelCmd = Nothing
                Catch ex As Exception
                    objSelCmd = Nothing
                    MsgBox("sql = " & Trim(sqltmp) & ", Err: " & ex.ToString)
                    Exit Sub
                End Try


            End If ' DE IF COMPROBANDO SI EXISTE O NO EL PARTIDO
            dt = Nothing
        Next

        '________________________________________________________________________________
        'HE AÑADIDO ESTO PARA QUE CUANDO INCLUYA UN PARTIDO QUITE LA SELECION DE 
        'PARTIDO YA INCLUIDO

        iRowCal = -1
        ' Clearing iRowCal and the selection forces a fresh match choice before the next
        ' exclusion.
        dgvCAL.ClearSelection()

        ' Case ok_boton is simply True, so a checked box reloads exclusions for the selected
        ' service and an unchecked one reloads all of the client's exclusions.
        Select Case chk_Excluidos.Checked
            Case False
                Call Sacar_Excluidos(dgvEXC, -1)
            Case ok_boton
                Call Sacar_Excluidos(dgvEXC, iRowSer)
        End Select

    End Sub

    ''' <summary>
    ''' Deletes the exclusion selected in dgvEXC. The key includes idTipoProducto, so a match
    ''' excluded for both types needs two deletions, one per row.
    ''' </summary>
    Private Sub btn_Eliminar_Click(sender As System.Object, e As System.EventArgs) Handles btn_Eliminar.Click
        Dim ok_boton As Boolean = True
        Dim sqltmp As String
        Dim objSelCmd As OdbcCommand
        Dim valor_del As Integer

        '-----------------
        'COMPROBACIONES
        '---------------
        If iRowExc = -1 Then
            MsgBox("DEBES DE ELEGIR UN PARTIDO", MsgBoxStyle.Exclamation, "")
            Exit Sub
        End If

        '----------
        SiNo = MsgBox("SE VAN A ELIMIAR ESTE PARTIDO DE LA LISTA DE EXCLUIDOS " & Chr(13) & Chr(13) & "¿ESTÁS SEGURO ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question)

        ' The dialog only offers Yes or No, so any answer other than No goes on to the delete.
        If SiNo = MsgBoxResult.No Then
            Exit Sub
        End If
        '----------------

        sqltmp = "DELETE FROM Agencia_PartidosExcluidos"
        sqltmp = sqltmp & " WHERE idCliente = ?"
        sqltmp = sqltmp & "   AND idCompe = ?"
        sqltmp = sqltmp & "   AND idCal   = ?"
        sqltmp = sqltmp & "   AND idTipoProducto = ?"


        Try
            objSelCmd = New OdbcCommand(sqltmp, odbcMysql)
            objSelCmd.Parameters.AddWithValue("p0", Trim(cbCli.SelectedItem.indice))
            objSelCmd.Parameters.AddWithValue("p1", Trim(dgvEXC.Item("idCompe", iRowExc).Value))
            objSelCmd.Parameters.AddWithValue("p2", Trim(dgvEXC.Item("idCal", iRowExc).Value))
            ' The product type comes from the selected dgvEXC row, so only that single type is
            ' removed.
            objSelCmd.Parameters.AddWithValue("p3", Trim(dgvEXC.Item("idTipoProducto", iRowExc).Value))
            valor_del = objSelCmd.ExecuteNonQuery()
            objSelCmd = Nothing
        Catch ex As Exception
            objSelCmd = Nothing
            MsgBox("sql = " & Trim(sqltmp) & ", Err: " & ex.ToString)
            Exit Sub
        End Try

        MsgBox("PARTIDO BORRADO", MsgBoxStyle.Information, "")

        ' The deleted row no longer exists after the reload, so its index is cleared.
        iRowExc = -1

        Select Case chk_Excluidos.Checked
            Case False
                Call Sacar_Excluidos(dgvEXC, -1)
            Case ok_boton
                Call Sacar_Excluidos(dgvEXC, iRowSer)
        End Select
    End Sub
    ''' <summary>
    ''' Loads the matches of the competition in dgvSER row iRow where that row's team plays at home
    ''' or away.
    ''' </summary>
    Sub Sacar_Calendario(dgv As DataGridView, iRow As Short)
        Dim ds As New DataSet
        Dim sqltmp As String

        sqltmp = "SELECT codFase "
        sqltmp = sqltmp & ", Jornada"
        sqltmp = sqltmp & ", nbLoc"
        sqltmp = sqltmp & ", nbVis"
        ' Expects Fecha as text with the year in characters 1-4, the month in 5-6 and the day in
        ' 7-8, and rebuilds it as DD-MM-YYYY.
        sqltmp = sqltmp & ", CONCAT(SUBSTRING(Fecha,7,2) ,'-', SUBSTRING(Fecha,5,2), '-' , SUBSTRING(Fecha,1,4)) AS Dia"
        sqltmp = sqltmp & ", idLoc"
        sqltmp = sqltmp & ", idVis"
        sqltmp = sqltmp & ", idCal"
        sqltmp = sqltmp & ", idCompe"

        sqltmp = sqltmp & " FROM Calendario"
        sqltmp = sqltmp & " WHERE idCompe = ?"
        ' The parentheses keep the idCompe condition applying to both the home and the away test.
        sqltmp = sqltmp & "   AND (idLoc = ?"
        sqltmp = sqltmp & " OR idVis = ?" & ")"

        sqltmp = sqltmp & " ORDER BY codFase DESC, Jornada"
        '___________________________________________________________________________

        OdbcAdapter = New OdbcDataAdapter(sqltmp, odbcMysql)
        ' idEquipo is bound twice because each ? takes its own value, once for idLoc and once for
        ' idVis.
        OdbcAdapter.SelectCommand.Parameters.AddWithValue("p0", Trim(dgvSER.Item("idCompe", iRow).Value))
        OdbcAdapter.SelectCommand.Parameters.AddWithValue("p1", Trim(dgvSER.Item("idEquipo", iRow).Value))
        OdbcAdapter.SelectCommand.Parameters.AddWithValue("p2", Trim(dgvSER.Item("idEquipo", iRow).Value))

        Try
            OdbcAdapter.Fill(ds)
            dgv.DataSource = ds.Tables(0).DefaultView
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Exit Sub
        End Try

        '-- ALTERAMOS CABECERAS COLUMNAS
        dgv.RowHeadersVisible = False
        dgv.AllowUserToAddRows = False
        dgv.AllowUserToDeleteRows = False
        dgv.AllowUserToOrderColumns = False
        dgv.ReadOnly = True
        '-------------------------------------------------

        'CABECERAS NORMALES COLUMNAS
        dgv.Columns("codFase").HeaderText = "Fase"
        dgv.Columns("Jornada").HeaderText = "Jornada"

        'CONFIGURACION DE TAMAÑO DE COLUMNAS
        dgv.Columns("codFase").Width = 30
        dgv.Columns("Jornada").Width = 25
        dgv.Columns("nbLoc").Width = 200
        dgv.Columns("nbVis").Width = 200

        dgv.ClearSelection()

    End Sub
    ''' <summary>
    ''' Lists the client's exclusions with sport, competition, match names and product type. With
    ''' iRow -1 every exclusion is listed; otherwise only those for the competition and team of
    ''' dgvSER row iRow.
    ''' </summary>
    Sub Sacar_Excluidos(dgv As DataGridView, iRow As Short)
        Dim ds As New DataSet
        Dim sqltmp As String
        Dim pars As New List(Of String)

        sqltmp = ""
        sqltmp = sqltmp & "SELECT IFNULL(DEP.abrConcepto,'') as abrDeporte"
        sqltmp = sqltmp & ", nbCompe"
        sqltmp = sqltmp & ", CAL.codFase "
        sqltmp = sqltmp & ", CAL.Jornada"
        sqltmp = sqltmp & ", CAL.nbLoc"
        sqltmp = sqltmp & ", CAL.nbVis"
        ' Shows 1 as CRO and 2 as FOT; any other type appears blank.
        sqltmp = sqltmp & ", CASE EXC.idTipoProducto "
        sqltmp = sqltmp & "    WHEN 1 THEN 'CRO'"
        sqltmp = sqltmp & "    WHEN 2 THEN 'FOT'"
        sqltmp = sqltmp & "    ELSE   ''"
        sqltmp = sqltmp & "  END as Tipo"
        sqltmp = sqltmp & ", CAL.idLoc"
        sqltmp = sqltmp & ", CAL.idVis"
        sqltmp = sqltmp & ", CAL.idCal"
        sqltmp = sqltmp & ", EXC.idCompe"
        sqltmp = sqltmp & ", EXC.idTipoProducto"
        sqltmp = sqltmp & ", idDeporte"

        sqltmp = sqltmp & " FROM Agencia_PartidosExcluidos EXC"

        sqltmp = sqltmp & " LEFT OUTER JOIN Competiciones COM     ON COM.idCompe  = EXC.idCompe"
        ' Joining on both idCompe and idCal ties each exclusion to exactly its own calendar match.
        sqltmp = sqltmp & " LEFT OUTER JOIN Calendario    CAL     ON CAL.idCompe  = EXC.idCompe"
        sqltmp = sqltmp & "                                      AND CAL.idCal    = EXC.idCal"
        sqltmp = sqltmp & " LEFT OUTER JOIN Conceptos     DEP     ON DEP.idConcepto = COM.idDeporte"
        sqltmp = sqltmp & "                                      AND DEP.idTipo     = 4"
        sqltmp = sqltmp & " WHERE idCliente = ?"
        pars.Add(Trim(cbCli.SelectedItem.indice))
        ' Hides exclusions whose competition is missing or not in state 0. Trim(0) gives the text
        ' "0".
        sqltmp = sqltmp & "   AND COM.idEstado = " & Trim(0)

        ' Example: a selected service row adds three values, so pars becomes client, competition,
        ' team, team, matching the four ? in order.
        If iRow <> -1 Then
            sqltmp = sqltmp & "   AND EXC.idCompe    = ?"
            pars.Add(Trim(dgvSER.Item("idCompe", iRow).Value))
            sqltmp = sqltmp & "   AND (EXC.idLoc    = ?"
            pars.Add(Trim(dgvSER.Item("idEquipo", iRow).Value))
            sqltmp = sqltmp & " OR EXC.idVis    = ?" & ")"
            pars.Add(Trim(dgvSER.Item("idEquipo", iRow).Value))
        End If

        ' Sorting by idTipoProducto last places the CRO and FOT rows of the same match next to
        ' each other.
        sqltmp = sqltmp & " ORDER BY idDeporte, nbCompe, codFase DESC, Jornada, nbLoc, idTipoProducto"
        '___________________________________________________________________________

        OdbcAdapter = New OdbcDataAdapter(sqltmp, odbcMysql)
        For Each par As String In pars
            OdbcAdapter.SelectCommand.Parameters.AddWithValue("p" & OdbcAdapter.SelectCommand.Parameters.Count, par)
        Next

        Try
            OdbcAdapter.Fill(ds)
            dgv.DataSource = ds.Tables(0).DefaultView
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Exit Sub
        End Try


        '-- ALTERAMOS LAS CABECERAS DE COLUMNA
        dgv.RowHeadersVisible = False
        dgv.AllowUserToAddRows = False
        dgv.AllowUserToDeleteRows = False
        dgv.AllowUserToOrderColumns = False
        dgv.ReadOnly = True

        'CABECERAS NORMALES COLUMNAS
        dgv.Columns("abrDeporte").HeaderText = "Deporte"
        dgv.Columns("codFase").HeaderText = "Fase"
        dgv.Columns("Jornada").HeaderText = "Jornada"

        'CONFIGURACION DE TAMAÑO DE COLUMNAS
        dgv.Columns("abrDeporte").Width = 50
        dgv.Columns("codFase").Width = 30
        dgv.Columns("Jornada").Width = 25
        dgv.Columns("nbCompe").Width = 200
        dgv.Columns("nbLoc").Width = 200
        dgv.Columns("nbVis").Width = 200

        ' Nothing is selected after a reload, which matches the reset of iRowExc by the callers.
        dgv.ClearSelection()


    End Sub

    ''' <summary>
    ''' Switches dgvEXC between all of the client's exclusions and those of the selected service.
    ''' When no service is selected the warning appears, the box stays checked and the grid is not
    ''' reloaded.
    ''' </summary>
    Private Sub chk_Excluidos_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chk_Excluidos.CheckedChanged
        Dim ok_boton As Boolean = True

        Select Case chk_Excluidos.Checked
            Case False
                Call Sacar_Excluidos(dgvEXC, -1)
            Case ok_boton
                If iRowSer = -1 Then
                    MsgBox("DEBE DE SELECCIONAR UN EQUIPO EN SERVICIOS", MsgBoxStyle.Exclamation, "")
                    Exit Sub
                End If
                Call Sacar_Excluidos(dgvEXC, iRowSer)
        End Select

        ' Repaints the form so the reloaded grid shows at once.
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' Only the row index is stored; btn_Excluir reads the match keys from this row later.
    ''' </summary>
    Private Sub dgvCAL_CellClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvCAL.CellClick

        If e.RowIndex < 0 Then Exit Sub

        iRowCal = e.RowIndex

    End Sub

    Private Sub dgvCAL_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvCAL.CellContentClick

    End Sub

    ''' <summary>
    ''' Stores the row that btn_Eliminar_Click will delete.
    ''' </summary>
    Private Sub dgvEXC_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvEXC.CellClick

        If e.RowIndex < 0 Then Exit Sub

        iRowExc = e.RowIndex

    End Sub

    Private Sub dgvEXC_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvEXC.CellContentClick

    End Sub

    Private Sub dgvEXC_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs) Handles dgvEXC.CellPainting

        ' Each dgvEXC cell paint is passed to Merge_DatagridView together with its event
        ' arguments.
        Call Merge_DatagridView(dgvEXC, e)

    End Sub

    ''' <summary>
    ''' Reapplies the home and away filter to every calendar row. The current cell and iRowCal are
    ''' cleared first, so a row that is now filtered cannot stay selected for btn_Excluir.
    ''' </summary>
    Sub Refrescar_Calendario()

        'ELIMINACION DE CELDA SELECCIONADA
        dgvCAL.CurrentCell = Nothing
        iRowCal = -1

        '--------------------------------
        'SE REFRESCA TODA LA TABLA DEL CALENDARIO
        '---------------------------------
        'PONEMOS TODOS LOS PARTIDOS A MOSTRAR

        For i As Short = 0 To dgvCAL.RowCount - 1 Step 1
            ' Each row is made visible first, so unchecking a box brings back rows an earlier pass
            ' had filtered out.
            dgvCAL.Rows(i).Visible = True
            'SI SOLO ESTA CHECKED CASA, VISUALIZAMOS PARTIDOS DONDE EL EQUIPO JUEGA EN CASA
            'SI SÓLO ESTA CHECKED FUERA VISUALIZAMOS PARTIDOS DONDE EL EQUIPO JUEGA FUERA

            '--SI ESTAN LOS DOS SOLO SALIMOS SIN CAMBIO DE VISUALIZACION
            If chkLoc.Checked = True And chkVis.Checked = True Then
                Continue For
            End If
            Select Case chkLoc.Checked
                Case True
                    ' Reads dgvSER at iRowSer, so this needs a valid service row whenever dgvCAL
                    ' has rows. With only chkLoc checked, matches where the team is the visitor go
                    ' to Mostrar_Fila with False.
                    If Trim(dgvCAL.Item("idVis", i).Value) = Trim(dgvSER.Item("idEquipo", iRowSer).Value) Then
                        Mostrar_Fila(dgvCAL, i, False)
                    End If
                Case Else
            End Select

            Select Case chkVis.Checked
                Case True
                    ' With only chkVis checked, matches where the team plays at home go to
                    ' Mostrar_Fila with False.
                    If Trim(dgvCAL.Item("idLoc", i).Value) = Trim(dgvSER.Item("idEquipo", iRowSer).Value) Then
                        Mostrar_Fila(dgvCAL, i, False)
                    End If
                Case Else
            End Select


        Next 'FIN DEL BUCLE

    End Sub

    ''' <summary>
    ''' Also fires when dgvSER_CellClick or a client change sets the box in code, not only on user
    ''' clicks.
    ''' </summary>
    Private Sub chkVis_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkVis.CheckedChanged
        Call Refrescar_Calendario()
    End Sub

    ''' <summary>
    ''' Same as chkVis: any change, from the user or from code, reruns the calendar filter.
    ''' </summary>
    Private Sub chkLoc_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkLoc.CheckedChanged
        Call Refrescar_Calendario()
    End Sub


End Class
