''' <summary>
''' Registers delivery services. The user chooses a sport, which loads its competitions, and a
''' master client, which loads its delivery clients with every one checked. An XML type loads its
''' products and, for types 1, 3 and 4, fills a second list in cbRkg. Teams can also be picked, but
''' only when a single competition is checked. Each grid keeps a shared counter of checked rows,
''' mirrored into a text box (txtChkCom, txtChkCli, txtChkPro, txtChkEqu), and the accept button
''' validates those text boxes instead of rescanning the grids. On accept, each checked competition
''' × client × product combination, optionally × team, goes to Grabar_Servicio. That method looks up
''' a Servicios row with the same key and either updates it or inserts a new row whose id comes from
''' the running idServicioFin counter.
''' </summary>
Public Class frmServicios_SER
    Private Sub frmServicios_SER_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Pins the form to the top-left corner of its container or screen.
        Me.Top = 0
        Me.Left = 0

        ' These flags record whether each grid already has its checkbox column. The combo
        ' selections below raise SelectedIndexChanged handlers that add the column only while the
        ' flag is False, so the flags must be cleared before those selections.
        bCheckCom = False
        bCheckCli = False
        bCheckPro = False
        bCheckEqu = False

        Call Cargar_Conceptos_Combo(True, cbDep, 4, "nbConcepto", "[TODOS]", "-99")
        cbDep.SelectedIndex = 0

        ' Loads the master clients. Selecting entry 0 on the next line raises
        ' cbCli_SelectedIndexChanged, which fills dgvCLI with that master's delivery clients, all
        ' pre-checked.
        Call Cargar_Clientes_Combo(cbCli, TIPO_CLIENTE_MASTER, 0, True)
        cbCli.SelectedIndex = 0

        ' Tipo XML
        cbTipoXml.Items.Clear()
        ' The numeric value of each entry is the XML type code read everywhere through
        ' SelectedItem.indice: 0 and 99 standard products, 1 ranking tables, 3 file lists, 2
        ' unique competition code (writes chkUnico=1), 4 sports agenda. The list order does not
        ' follow the codes, so SelectedIndex is only used to select or test for a selection.
        cbTipoXml.Items.Add(New addLista("Productos standard", 0, 0))
        cbTipoXml.Items.Add(New addLista("Productos standard más comunes", 99, 0))
        cbTipoXml.Items.Add(New addLista("Tablas Rankings", 1, 0))
        cbTipoXml.Items.Add(New addLista("Listas Fichas", 3, 0))
        cbTipoXml.Items.Add(New addLista("Con Código de Competición Único", 2, 0))
        cbTipoXml.Items.Add(New addLista("Agenda deportiva", 4, 0))

        ' Raises the handler that loads dgvPro for type 0 and keeps cbRkg disabled.
        cbTipoXml.SelectedIndex = 0


        'PRIORIDAD
        cbPri.Items.Clear()
        ' The value is written to Servicios.Prioridad. SelectedIndex 1 makes Media (2) the
        ' default.
        cbPri.Items.Add(New addLista("Alta", 1, 0))
        cbPri.Items.Add(New addLista("Media", 2, 0))
        cbPri.Items.Add(New addLista("Baja", 3, 0))
        cbPri.Items.Add(New addLista("Pruebas", 10, 0))
        cbPri.SelectedIndex = 1

        'TRANSMISOR ID
        cbTrans.Items.Clear()
        ' The value is written to Servicios.idTransmisor, and 0 stands for any transmitter. The
        ' same entry's value is also set on an UPDATE of an existing service.
        cbTrans.Items.Add(New addLista("Por cualquiera", 0, 0))
        cbTrans.Items.Add(New addLista("Transmisor 1", 1, 0))
        cbTrans.Items.Add(New addLista("Transmisor 2", 2, 0))
        cbTrans.SelectedIndex = 0

        ' The client count is not reset here, because cbCli_SelectedIndexChanged already set it to
        ' the number of pre-checked rows.
        iNroCheckCom = 0
        iNroCheckPro = 0
        iNroCheckEqu = 0
    End Sub

    Private Sub cbDep_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbDep.SelectedIndexChanged
        ' The guard skips the reload while the combo has no selection (index -1).
        If cbDep.SelectedIndex >= 0 Then
            ' CodigoDeporteSER is shared state. Sacar_Equipos_Competicion and the ranking-table
            ' loader read it later, so it must change only together with the competition grid.
            CodigoDeporteSER = cbDep.SelectedItem.indice
            Call Cargar_Competiciones_DataGrid(dgvCom, CodigoDeporteSER, 0, "")

            If bCheckCom = False Then
                bCheckCom = True
                ' The column is added only on the first load; the flag keeps later sport changes
                ' from adding a second chkCom column.
                Call Crear_CheckBoxColumn_Datagrid(dgvCom, "chkCom")
            End If

            ' The count restarts at zero for the reloaded competition list.
            iNroCheckCom = 0
            txtChkCom.Text = "0"
        End If
    End Sub

    Private Sub cbCli_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbCli.SelectedIndexChanged
        ' Loads the delivery clients that belong to the selected master client.
        Call Cargar_Clientes_Datagrid(dgvCLI, cbCli.SelectedItem.indice, "", TIPO_CLIENTE_ENVIOS)

        If bCheckCli = False Then
            bCheckCli = True
            Call Crear_CheckBoxColumn_Datagrid(dgvCLI, "chkCli")
        End If

        iNroCheckCli = 0
        txtChkCli.Text = "0"

        ' Every client row starts checked, so the counter equals RowCount. For example, 5 rows
        ' leave iNroCheckCli = 5 and txtChkCli = "5".
        For i As Short = 0 To dgvCLI.RowCount - 1
            dgvCLI.Item("chkCli", i).Value = True
        Next
        iNroCheckCli = dgvCLI.RowCount
        txtChkCli.Text = Trim(CStr(iNroCheckCli))

    End Sub

    ''' <summary>
    ''' The toggle is done by hand on CellClick. The handler reads the old cell value, adjusts the
    ''' counter, and then writes the negation, which keeps iNroCheckCli equal to the number of
    ''' checked rows. Header clicks (row -1) are ignored.
    ''' </summary>
    Private Sub dgvCLI_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvCLI.CellClick
        Dim iRow As Integer
        Dim iCol As Integer
        Dim colName As String

        iRow = e.RowIndex
        iCol = e.ColumnIndex
        If iRow = -1 Then Exit Sub
        colName = dgvCLI.Columns(iCol).Name
        If colName = "chkCli" Then
            '--- ES el chk ---
            '==================
            ' Contar iNroCheck
            Select Case dgvCLI.Item(iCol, iRow).Value
                ' The old value True means the row is being unchecked.
                Case True
                    iNroCheckCli = iNroCheckCli - 1
                Case False
                    iNroCheckCli = iNroCheckCli + 1
                    ' Si está en cuarentena avisar con un msg. 
                    If dgvCLI.Item("idCuarentena", iRow).Value = 1 Then
                        MsgBox("ESTE CLIENTE ESTÁ EN CUARENTENA", MsgBoxStyle.Exclamation, "")
                    End If
            End Select

            dgvCLI.Item(iCol, iRow).Value = Not CBool(dgvCLI.Item(iCol, iRow).Value)
        End If
        ' The text box is refreshed on every data-row click, including clicks outside the checkbox
        ' column, where the value stays the same.
        txtChkCli.Text = Trim(CStr(iNroCheckCli))
    End Sub
    Private Sub dgvCLI_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvCLI.CellContentClick
    End Sub

    ''' <summary>
    ''' Handles cbTipoXml despite its name. It reloads products for the selected type code, and the
    ''' extra SQL fragment leaves out products with sigla 'OCL'.
    ''' </summary>
    Private Sub cbTipoPro_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbTipoXml.SelectedIndexChanged
        If cbTipoXml.SelectedIndex >= 0 Then
            Call Cargar_Productos_Datagrid(dgvPro, cbTipoXml.SelectedItem.indice, "AND siglasProducto NOT IN('OCL')")

            If bCheckPro = False Then
                bCheckPro = True
                Call Crear_CheckBoxColumn_Datagrid(dgvPro, "chkPro")
            End If

            ' Ticks from the previous product list no longer apply, so the count restarts at zero.
            iNroCheckPro = 0
            txtChkPro.Text = Trim(CStr(iNroCheckPro))

            ' The secondary selector is disabled first and re-enabled only for types 1, 3 and 4,
            ' the types whose saved services depend on txtRkg.
            cbRkg.Enabled = False
            txtRkg.Enabled = False

            Select Case cbTipoXml.SelectedItem.indice
                Case 1, 3, 4
                    cbRkg.Enabled = True
                    txtRkg.Enabled = True
            End Select


            ' Chooses what cbRkg lists: ranking tables for the current CodigoDeporteSER (type 1),
            ' file lists (type 3) or agenda aliases (type 4).
            Select Case cbTipoXml.SelectedItem.indice
                Case 1
                    Call Cargar_Tablas_XmlClasificacion(cbRkg, CodigoDeporteSER)
                Case 3
                    Call Cargar_Listas_Fichas(cbRkg)
                Case 4
                    '-- Debe de haber al menos un cliente master -----
                    Dim sTmp As String

                    ' Agenda aliases need at least one checked client, judged from txtChkCli. With
                    ' none, the handler returns before Cargar_Alias_Agenda, so cbRkg is not
                    ' refilled.
                    sTmp = Trim(txtChkCli.Text)
                    If sTmp = "" Or sTmp = "0" Then
                        MsgBox("DEBE DE ELEGIR AL MENOS UN CLIENTE PARA PODER LISTAR SUS ALIAS DE AGENDA", MsgBoxStyle.Exclamation, "")
                        Exit Sub
                    End If
                    Call Cargar_Alias_Agenda(cbRkg)
            End Select

        End If
    End Sub

    ''' <summary>
    ''' Uses the same hand-made toggle as the client grid, with one extra rule: types 1 and 3 allow
    ''' a single product. For example, with one product checked, clicking a second raises the count
    ''' to 2. The count is put back to 1, a message is shown, and the method exits before the cell
    ''' is toggled and before txtChkPro is refreshed.
    ''' </summary>
    Private Sub dgvPro_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvPro.CellClick
        Dim iRow As Integer
        Dim iCol As Integer
        Dim colName As String

        iRow = e.RowIndex
        iCol = e.ColumnIndex
        If iRow = -1 Then Exit Sub
        colName = dgvPro.Columns(iCol).Name
        If colName = "chkPro" Then
            '--- ES el chk ---
            '==================
            ' Contar iNroCheck
            Select Case dgvPro.Item(iCol, iRow).Value
                Case True
                    iNroCheckPro = iNroCheckPro - 1
                Case False
                    iNroCheckPro = iNroCheckPro + 1
                    ' The one-product rule is read from the current XML type, so after a type
                    ' change it applies to new clicks only, not to ticks already made.
                    Select Case cbTipoXml.SelectedItem.indice
                        Case 1
                            If iNroCheckPro > 1 Then
                                iNroCheckPro = iNroCheckPro - 1
                                MsgBox("SÓLO SE PUEDE ELEGIR UN PRODUCTO PARA 'TABLAS DE RANKING'", MsgBoxStyle.Exclamation, "")
                                Exit Sub
                            End If
                        Case 3
                            If iNroCheckPro > 1 Then
                                iNroCheckPro = iNroCheckPro - 1
                                MsgBox("SÓLO SE PUEDE ELEGIR UN PRODUCTO PARA 'LISTAS DE FICHAS'", MsgBoxStyle.Exclamation, "")
                                Exit Sub
                            End If
                    End Select
            End Select


            ' The toggle is skipped when the limit above triggered an exit.
            dgvPro.Item(iCol, iRow).Value = Not CBool(dgvPro.Item(iCol, iRow).Value)

        End If
        txtChkPro.Text = Trim(CStr(iNroCheckPro))
    End Sub
    Private Sub dgvPro_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvPro.CellContentClick
    End Sub

    ''' <summary>
    ''' After toggling a competition, the team grid is cleared and rebuilt. With more than one
    ''' competition checked it stays empty. With zero or one, it loads the teams of the first
    ''' checked competition. In both cases opcEquTodos ends up checked, which marks every loaded
    ''' team.
    ''' </summary>
    Private Sub dgvCompe_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvCom.CellClick
        Dim iRow As Integer
        Dim iCol As Integer
        Dim colName As String

        iRow = e.RowIndex
        iCol = e.ColumnIndex
        If iRow <> -1 Then
            colName = dgvCom.Columns(iCol).Name
            If colName = "chkCom" Then
                '--- ES el chk ---
                '==================
                ' Contar iNroCheck
                Select Case dgvCom.Item(iCol, iRow).Value
                    Case True
                        iNroCheckCom = iNroCheckCom - 1
                    Case False
                        iNroCheckCom = iNroCheckCom + 1
                End Select

                dgvCom.Item(iCol, iRow).Value = Not CBool(dgvCom.Item(iCol, iRow).Value)

            End If
            txtChkCom.Text = Trim(CStr(iNroCheckCom))
            ' Clearing the binding empties dgvEqu, so RowCount is 0 until
            ' Sacar_Equipos_Competicion loads teams again.
            dgvEqu.DataSource = Nothing
            dgvEqu.Refresh()
            opcEquUno.Enabled = False
            iNroCheckEqu = 0
            ' Multiple competitions never get individual teams. With the grid empty, btnAceptar
            ' finds RowCount 0 equal to the count 0 and saves each combination with team -1.
            If iNroCheckCom > 1 Then
                opcEquTodos.Checked = True
                opcEquUno.Checked = False
            Else
                ' opcEquTodos is set to False and then to True, which raises at least one
                ' CheckedChanged whatever its prior state. Its handler marks every team row and
                ' sets iNroCheckEqu to RowCount. For example, one competition with 12 teams leads
                ' to txtChkEqu = "12", which btnAceptar reads as all teams.
                opcEquTodos.Checked = False
                opcEquUno.Checked = False

                ' Sacar equipos de la primera competición marcada
                For i As Short = 0 To dgvCom.RowCount - 1
                    If dgvCom.Item("chkCom", i).Value = True Then
                        Call Sacar_Equipos_Competicion(i)
                        Exit For
                    End If
                Next
                opcEquUno.Enabled = True
                opcEquTodos.Checked = True
            End If
            ' Reflects the count left by the option handlers. It is 0 when no teams were loaded.
            txtChkEqu.Text = Trim(CStr(iNroCheckEqu))
        End If

    End Sub
    Private Sub dgvCompe_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvCom.CellContentClick
    End Sub

    ''' <summary>
    ''' Loads the teams of competition row iRow into dgvEqu. For the sport codes listed in the empty
    ''' Case branches nothing is loaded, so the team grid stays empty and services are saved with
    ''' team -1. sCompe_ACTIVA is cleared on every call.
    ''' </summary>
    Public Sub Sacar_Equipos_Competicion(ByVal iRow As Short)
        Dim sWhere As String

        sWhere = ""
        sCompe_ACTIVA = ""

        Select Case CodigoDeporteSER
            ''------ Deportes que no necesitan equipos --------------
            Case 10, 11, 12, 19, 21, 33, 42, 72, 111, 112 ' BALONMANO, BALONCESTO,BEISBOL,BOLOS,CANOA,CICLISMO,FORMULA1,FUTBOL_FUTBOLSALA,JUDO
            Case 119, 121, 133, 136, 142, 172 ' KAYAK_SLALON,LUCHA,MONTAÑISMO,MOTOCICLISMO,NATACION,SKI
            Case 211, 212, 219, 272 ' TENIS,VELA,DARTS,TENISMESA

            Case Else
                ' The filter is the season condition for the competition's idCompe, prefixed with
                ' AND so the loader can append it to its own WHERE clause.
                sWhere = " AND " & Modulos_sql_Equipos.Sacar_Where_Equipos_Temporadas(CInt(dgvCom.Rows(iRow).Cells("idCompe").Value))
                Cargar_Equipos_DataGrid(dgvEqu, CodigoDeporteSER, -1, sWhere)

                dgvEqu.Columns("nbDeporte").Frozen = False
                dgvEqu.Columns("nbEquipo").Frozen = False

                ' The checkbox column is added only once for the life of the form, guarded by
                ' bCheckEqu.
                If bCheckEqu = False Then
                    bCheckEqu = True
                    Call Crear_CheckBoxColumn_Datagrid(dgvEqu, "chkEqu")
                End If

        End Select

    End Sub


    ''' <summary>
    ''' Returns the Competicion column of the first row whose column 0 holds True, treating column 0
    ''' as the checkbox column. It returns "" when no row is checked.
    ''' </summary>
    Public Function Saber_Codigo_Competicion_Check() As String
        Dim sRet As String
        Dim i As Short

        sRet = ""
        ' RECORRE TODAS LAS FILAS DEL GRID
        For i = 0 To dgvCom.RowCount - 1
            ' VER SI EL REGISTRO ES TIPO CHECK.
            If dgvCom.Item(0, i).Value = True Then
                sRet = dgvCom.Item("Competicion", i).Value
                Exit For
            End If
        Next
        Return sRet
    End Function

    ''' <summary>
    ''' The handler does not look at the new Checked state. Any change marks every team row and sets
    ''' the count to RowCount, which btnAceptar treats as all teams.
    ''' </summary>
    Private Sub opcEquTodos_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles opcEquTodos.CheckedChanged
        For i As Short = 0 To dgvEqu.RowCount - 1
            dgvEqu.Item("chkEqu", i).Value = True
        Next
        iNroCheckEqu = dgvEqu.RowCount
        txtChkEqu.Text = Trim(CStr(iNroCheckEqu))
    End Sub
    ''' <summary>
    ''' Any change of this option, on or off, unchecks every team.
    ''' </summary>
    Private Sub opcEquUno_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles opcEquUno.CheckedChanged
        Call Desmarcar_Equipos()
    End Sub

    ''' <summary>
    ''' Unchecks all teams and zeroes the count. opcEquUno_CheckedChanged and btnCancelar_Click both
    ''' use it.
    ''' </summary>
    Public Sub Desmarcar_Equipos()
        For i As Short = 0 To dgvEqu.RowCount - 1
            dgvEqu.Item("chkEqu", i).Value = False
        Next
        iNroCheckEqu = 0
        txtChkEqu.Text = Trim(CStr(iNroCheckEqu))
    End Sub

    Private Sub cbRkg_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbRkg.SelectedIndexChanged
        ' txtRkg holds the selected entry's index as text. btnAceptar and the save and lookup
        ' methods read this text, not the combo, and treat "" or "-1" as no selection.
        txtRkg.Text = cbRkg.SelectedItem.indice
    End Sub

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        Dim iRet As Short
        Dim sTmp As String


        ' Validation relies on the counter text boxes kept by the click handlers, not on
        ' rescanning the grids.
        If Trim(txtChkCom.Text) = "" Or Trim(txtChkCom.Text) = "0" Then
            MsgBox("DEBE DE ELEGIR AL MENOS UNA COMPETICIÓN", MsgBoxStyle.Exclamation, "")
            Exit Sub
        End If

        If Trim(txtChkCli.Text) = "" Or Trim(txtChkCli.Text) = "0" Then
            MsgBox("DEBE DE ELEGIR AL MENOS UN CLIENTE", MsgBoxStyle.Exclamation, "")
            Exit Sub
        End If

        If Trim(txtChkPro.Text) = "" Or Trim(txtChkPro.Text) = "0" Then
            MsgBox("DEBE DE ELEGIR AL MENOS UN PRODUCTO", MsgBoxStyle.Exclamation, "")
            Exit Sub
        End If

        ' Types 1, 3 and 4 also need a value in txtRkg: a table, a list or an alias.
        Select Case cbTipoXml.SelectedItem.indice
            Case 1
                ' SI ES TABLA DE RANKINGS NECESITA TABLA DE CLASIFICACIONES
                sTmp = Trim(txtRkg.Text)
                If sTmp = "" Or sTmp = "-1" Then
                    MsgBox("DEBE DE ELEGIR UNA CLASIFICACIÓN", MsgBoxStyle.Exclamation, "")
                    Exit Sub
                End If
            Case 3
                ' SI ES LISTA DE FICHAS NECESITA LISTA
                sTmp = Trim(txtRkg.Text)
                If sTmp = "" Or sTmp = "-1" Then
                    MsgBox("DEBE DE ELEGIR UNA LISTA", MsgBoxStyle.Exclamation, "")
                    Exit Sub
                End If

            Case 4
                '-- Si ES AGENDA DEPORTIVA deberá de haber elegido un ALIAS -----
                sTmp = Trim(txtRkg.Text)
                If sTmp = "" Or sTmp = "-1" Then
                    MsgBox("DEBE DE ELEGIR UN Alias", MsgBoxStyle.Exclamation, "")
                    Exit Sub
                End If
        End Select

        ' CALCULAR LA CLAVE DEL REGISTRO MAS ALTA
        idServicioIni = Sacar_Maximo_id_Tabla("Servicios", "idServicio", "")
        idServicioFin = idServicioIni - 1

        ' With more than two competitions checked, the team count is forced to "0". Together with
        ' the empty team grid, this makes the all-teams test below hold.
        If CInt(txtChkCom.Text) > 2 Then
            ' Si hay todos los equipos no sigue
            txtChkEqu.Text = "0"
        End If

        iRet = 0
        ' Calls Grabar_Servicio once per checked competition × checked client × checked product,
        ' either once with team -1 or once per checked team. For example, 2 competitions, 3
        ' clients and 1 product with all teams give 6 calls. iRet counts the calls that returned
        ' True.
        For iCom As Short = 0 To dgvCom.RowCount - 1
            '----- TODAS LAS COMPETICIONES MARCADAS --------
            '-----------------------------------------------
            If dgvCom.Item("chkCom", iCom).Value = True Then
                ' Si ha marcado todos, sólo se elije 'un -1 equipo'
                For iCli As Short = 0 To dgvCLI.RowCount - 1
                    ' CLIENTE MARCADOS -----------------------------
                    If dgvCLI.Item("chkCli", iCli).Value = True Then
                        For iPro As Short = 0 To dgvPro.RowCount - 1
                            ' PRODUCTOS MARCADOS -----------------------------
                            If dgvPro.Item("chkPro", iPro).Value = True Then
                                ' This is the all-teams test: every team row is checked, including
                                ' the case 0 = 0 when no teams were loaded.
                                If dgvEqu.RowCount = CShort(txtChkEqu.Text) Then
                                    ' EQUIPOS TODOS MARCADOS -----------------------------
                                    If Grabar_Servicio(iCom, iCli, iPro, -1) = True Then
                                        iRet = iRet + 1
                                    End If
                                Else
                                    For iEqu As Short = 0 To dgvEqu.RowCount - 1
                                        ' EQUIPOS MARCADOS -----------------------------
                                        If dgvEqu.Item("chkEqu", iEqu).Value = True Then
                                            If Grabar_Servicio(iCom, iCli, iPro, iEqu) = True Then
                                                iRet = iRet + 1
                                            End If
                                        End If
                                    Next

                                End If
                            End If
                        Next
                    End If
                Next
            End If
        Next

        ' The total counts both updated and newly inserted services.
        MsgBox("NÚMERO DE SERVICIOS DADOS DE ALTA = " & Trim(CStr(iRet)), MsgBoxStyle.Information, "")
    End Sub

    ''' <summary>
    ''' Upserts one service from the given grid rows, where team -1 means all teams. It returns True
    ''' only after the write statement runs. It returns False when the type 1 cross-team check
    ''' blocks the save or when either SQL statement fails.
    ''' </summary>
    Public Function Grabar_Servicio(ByVal iRowCom As Short, ByVal iRowCli As Short, ByVal iRowPro As Short, ByVal iRowEqu As Short) As Boolean
        Dim sTmp As String
        Dim iRet As Boolean
        Dim iTmp As Integer
        Dim idServicio As Integer
        Dim dt1 As DataTable
        Dim sql As String
        Dim sFechaHoy As String
        Dim lPar As New List(Of Object)

        ' Builds the usrAlta stamp as sFechaHoy, "-", the hour and minute as four digits (09:05
        ' gives "0905"), "-", the user id, "-", the machine.
        sFechaHoy = varibles_Publices.sFechaHoy & "-" & String.Format("{0:00}", My.Computer.Clock.LocalTime.Hour) & String.Format("{0:00}", My.Computer.Clock.LocalTime.Minute) & "-" & Trim(Nid_Usuario) & "-" & Trim(Maquina)
        iRet = False
        ' Crear_Servicio
        If cbTipoXml.SelectedItem.indice <> 1 OrElse Comprobar_Existe_Servicio_DCF(iRowCom, iRowCli, iRowPro, iRowEqu) = False Then
            sql = "SELECT * FROM Servicios"
            sql = sql & " WHERE idCompe    = ?"
            lPar.Add(Trim(dgvCom.Item("idCompe", iRowCom).Value))
            sql = sql & "   AND idCliente  = ?"
            lPar.Add(Trim(dgvCLI.Item("idCliente", iRowCli).Value))
            sql = sql & "   AND idProducto = ?"
            lPar.Add(Trim(dgvPro.Item("idProducto", iRowPro).Value))

            ' -1 stands for all teams and is matched as idEquipo 0; type 4 keeps the alias there instead.
            If iRowEqu <> -1 Then
                sql = sql & " AND idEquipo = ?"
                lPar.Add(Trim(dgvEqu.Item("idEquipo", iRowEqu).Value))
            ElseIf cbTipoXml.SelectedItem.indice <> 4 Then
                sql = sql & " AND idEquipo = 0"
            End If

            ' The lookup key adds idTabla for types 1 and 3 when a table is chosen. Type 4 matches
            ' idTabla against the client's master id and idEquipo against the alias value.
            Select Case cbTipoXml.SelectedItem.indice
                Case 1, 3
                    sTmp = Trim(txtRkg.Text)
                    If sTmp <> "" And sTmp <> "-1" Then
                        sql = sql & "   AND idTabla  = ?"
                        lPar.Add(Trim(txtRkg.Text))
                    End If
                Case 4
                    ' Ojo, el altaPara es un ALIAS (cliente master o co_ns_ut)
                    ' para distinguir su alta, se utiliza su id_cliente_master
                    iTmp = GetIdClienteMaster(Trim(dgvCLI.Item("idCliente", iRowCli).Value))
                    sql = sql & "   AND idTabla  = " & Trim(iTmp)
                    sql = sql & "   AND idEquipo  = ?"
                    lPar.Add(Trim(txtRkg.Text))
            End Select

            dt1 = New DataTable
            Try
                ' ODBC placeholders are positional. Parameters bind in the order of lPar, so each
                ' lPar.Add must follow its own "?" in the SQL text.
                Dim da = New Odbc.OdbcDataAdapter(sql, odbcMysql)
                For Each oPar As Object In lPar
                    da.SelectCommand.Parameters.AddWithValue("?", oPar)
                Next
                da.Fill(dt1)
                da.Dispose()
            Catch ex As Exception
                MsgBox(", sqltmp = " & sql & ". Err: " & ex.ToString)
                Exit Function
            End Try

            ' lPar is reused for the write statement, so the lookup parameters are removed first.
            lPar.Clear()
            If dt1.Rows.Count > 0 Then
                '-- si existe  ----------------
                sql = "UPDATE Servicios SET "
                ' The UPDATE below is keyed by the same columns as the lookup, not by this
                ' idServicio, so every matching row receives the new values.
                idServicio = dt1.Rows(0).Item("idServicio")
                sql = sql & "idProducto=?"
                lPar.Add(Trim(dgvPro.Item("idProducto", iRowPro).Value))
                sql = sql & ",idCompe=?"
                lPar.Add(Trim(dgvCom.Item("idCompe", iRowCom).Value))
                sql = sql & ",idCliente=?"
                lPar.Add(Trim(dgvCLI.Item("idCliente", iRowCli).Value))
                sql = sql & ",SiglasProducto=?"
                lPar.Add(Trim(dgvPro.Item("SiglasProducto", iRowPro).Value))


                ' Type 2 leaves idTabla and idTipoTabla unchanged on update, while the INSERT
                ' writes 0 for both.
                Select Case cbTipoXml.SelectedItem.indice
                    Case 0, 99
                        sql = sql & ",idTipoTabla=0"
                    Case 1, 3
                        sql = sql & ",idTabla=?"
                        lPar.Add(Trim(txtRkg.Text))
                        sql = sql & ",idTipoTabla=" & Trim(cbTipoXml.SelectedItem.indice)
                    Case 2
                    Case 4
                        sql = sql & ",idTabla=" & Trim(iTmp)
                        sql = sql & ",idTipoTabla=" & Trim(cbTipoXml.SelectedItem.indice)
                End Select

                ' idEquipo receives the team id for a specific team, 0 for all teams, or the alias
                ' value for type 4.
                If iRowEqu <> -1 Then
                    sql = sql & ",idEquipo=?"
                    lPar.Add(Trim(dgvEqu.Item("idEquipo", iRowEqu).Value))
                Else
                    Select Case cbTipoXml.SelectedItem.indice
                        Case 0, 99
                            sql = sql & ",idEquipo=0"
                        Case 1, 3
                            sql = sql & ",idEquipo=0"
                        Case 2
                            sql = sql & ",idEquipo=0"
                        Case 4
                            sql = sql & ",idEquipo=?"
                            lPar.Add(Trim(txtRkg.Text))
                    End Select
                End If

                ' Prioridad and idTransmisor are the numeric values of the combo entries,
                ' concatenated into the SQL text rather than bound as parameters.
                sql = sql & ",Prioridad=" & Trim(cbPri.SelectedItem.indice)
                sql = sql & ",idTransmisor=" & Trim(cbTrans.SelectedItem.INDICE)
                sql = sql & ",Prohibido=0"
                sql = sql & ",chkUnico=0"
                ' chkUnico appears twice in the SET list for type 2. The later assignment, 1,
                ' supplies the value.
                If cbTipoXml.SelectedItem.indice = 2 Then
                    sql = sql & ",chkUnico=1"
                End If
                sql = sql & ",idCuarentena=?"
                lPar.Add(Trim(Trim(dgvCLI.Item("idCuarentena", iRowCli).Value)))

                '-- ojo, el servicio puede estar sin fecha borrado (-1), pero está de baja
                '-- Se pueden estar modificando varias veces, por lo que el del último update será definitivo 

                sql = sql & " WHERE idCompe    = ?"
                lPar.Add(Trim(dgvCom.Item("idCompe", iRowCom).Value))
                sql = sql & "   AND idCliente  = ?"
                lPar.Add(Trim(dgvCLI.Item("idCliente", iRowCli).Value))
                sql = sql & "   AND idProducto = ?"
                lPar.Add(Trim(dgvPro.Item("idProducto", iRowPro).Value))

                If iRowEqu <> -1 Then
                    sql = sql & " AND idEquipo = ?"
                    lPar.Add(Trim(dgvEqu.Item("idEquipo", iRowEqu).Value))
                ElseIf cbTipoXml.SelectedItem.indice <> 4 Then
                    sql = sql & " AND idEquipo = 0"
                End If


                Select Case cbTipoXml.SelectedItem.indice
                    Case 1, 3
                        sTmp = Trim(txtRkg.Text)
                        If sTmp <> "" And sTmp <> "-1" Then
                            sql = sql & "   AND idTabla  = ?"
                            lPar.Add(Trim(txtRkg.Text))
                        End If
                    Case 4
                        ' Ojo, el altaPara es un ALIAS (cliente master o co_ns_ut)
                        ' para distinguir su alta, se utiliza su id_cliente_master
                        iTmp = GetIdClienteMaster(Trim(dgvCLI.Item("idCliente", iRowCli).Value))
                        sql = sql & "   AND idTabla  = " & Trim(iTmp)
                        sql = sql & "   AND idEquipo  = ?"
                        lPar.Add(Trim(txtRkg.Text))
                End Select
            Else
                ' Si no existe:  Dar de alta el servicio
                '-----------------------------------------------
                sql = "INSERT INTO Servicios ("
                sql = sql & "idServicio"
                sql = sql & ",usrAlta"
                sql = sql & ",idProducto"
                sql = sql & ",idCompe"
                sql = sql & ",idCliente"
                sql = sql & ",SiglasProducto"
                sql = sql & ",idTipoTabla"
                sql = sql & ",idTabla"
                sql = sql & ",idEquipo"
                sql = sql & ",Prioridad"
                sql = sql & ",idTransmisor"
                sql = sql & ",Prohibido"
                sql = sql & ",chkUnico"
                sql = sql & ",idCuarentena"
                sql = sql & ") VALUES ("
                ' The id comes from the shared counter set up in btnAceptar_Click. It is
                ' incremented before use, so each insert in one batch gets the next number.
                idServicioFin = idServicioFin + 1
                sql = sql & Trim(CStr(idServicioFin))
                sql = sql & ",?"
                lPar.Add(sFechaHoy)


                sql = sql & ",?"
                lPar.Add(Trim(dgvPro.Item("idProducto", iRowPro).Value))
                sql = sql & ",?"
                lPar.Add(Trim(dgvCom.Item("idCompe", iRowCom).Value))
                sql = sql & ",?"
                lPar.Add(Trim(dgvCLI.Item("idCliente", iRowCli).Value))
                sql = sql & ",?"
                lPar.Add(Trim(dgvPro.Item("SiglasProducto", iRowPro).Value))

                ' Supplies idTipoTabla and then idTabla: 0 and 0 for types 0, 99 and 2, the type
                ' code and the txtRkg value for 1 and 3, and 4 with the master client id for the
                ' agenda.
                Select Case cbTipoXml.SelectedItem.indice
                    Case 0, 99
                        ' Si es productos standard no necesita ninguna tabla
                        sql = sql & ",0" ' No necesita tipo de tabla
                        sql = sql & ",0" ' No necesita tabla
                    Case 1, 3
                        '1= Clasificación FootStat/RK
                        '2= Clasificaciones propias
                        sql = sql & "," & Trim(cbTipoXml.SelectedItem.indice)   ' 1 clasificación
                        sql = sql & ",?"
                        lPar.Add(Trim(txtRkg.Text))
                    Case 2
                        sql = sql & ",0"
                        sql = sql & ",0"
                    Case 4
                        ' Ojo, el altaPara es un ALIAS (cliente master o co_ns_ut)
                        ' para distinguir su alta, se utiliza su id_cliente_master
                        sql = sql & "," & Trim(CStr(cbTipoXml.SelectedItem.indice))   ' 4 aGENDA
                        sql = sql & "," & Trim(CStr(iTmp)) ' El id_cliente_master
                End Select


                ' Supplies idEquipo with the same rules as the UPDATE branch.
                If iRowEqu <> -1 Then
                    sql = sql & ",?"
                    lPar.Add(Trim(dgvEqu.Item("idEquipo", iRowEqu).Value))
                Else
                    Select Case cbTipoXml.SelectedItem.indice
                        Case 0, 99
                            sql = sql & ",0"
                        Case 1, 3
                            sql = sql & ",0"
                        Case 2
                            sql = sql & ",0"
                        Case 4
                            sql = sql & ",?"
                            lPar.Add(Trim(txtRkg.Text))
                    End Select
                End If

                ' Supplies, in order, Prioridad, idTransmisor, Prohibido 0, chkUnico (1 only for
                ' type 2) and the client's idCuarentena.
                sql = sql & "," & Trim(cbPri.SelectedItem.indice)
                sql = sql & "," & Trim(cbTrans.SelectedItem.INDICE)
                sql = sql & ",0"
                If cbTipoXml.SelectedItem.indice = 2 Then
                    sql = sql & ",1"
                Else
                    sql = sql & ",0"
                End If
                sql = sql & ",?"
                lPar.Add(Trim(dgvCLI.Item("idCuarentena", iRowCli).Value))
                sql = sql & ")"

            End If


            dt1 = Nothing

            Try
                ' Runs whichever statement was built, UPDATE or INSERT, binding lPar in order.
                Dim sqlCmd As New Odbc.OdbcCommand(sql, odbcMysql)
                For Each oPar As Object In lPar
                    sqlCmd.Parameters.AddWithValue("?", oPar)
                Next
                sqlCmd.ExecuteNonQuery()
            Catch ex As Exception
                MsgBox("sql = " & Trim(sql) & ", Err: " & ex.ToString)
                Exit Function
            End Try

            ' iRet becomes True only after the statement ran without an exception.
            iRet = True

        End If


        Return iRet


    End Function

    ''' <summary>
    ''' Looks for a service with the same competition, client and product sigla, plus idTabla for
    ''' types 1 and 3 when set and idEquipo when a team row is given. If one exists, the user is
    ''' asked whether to update Prioridad, idTransmisor and idDeporte, and for types other than 2
    ''' idUnico is set to 0. It returns True when a match exists, whatever the answer. It returns
    ''' False when there is no match or when either statement fails.
    ''' </summary>
    Public Function Comprobar_Existe_Servicio(ByVal iRowCom As Short, ByVal iRowCli As Short, ByVal iRowPro As Short, ByVal iRowEqu As Short) As Boolean
        Dim sTmp As String
        Dim dt1 As DataTable
        Dim sql As String
        Dim sMsg As String
        Dim iRet As Boolean
        Dim lPar As New List(Of Object)

        iRet = False
        ' The message lists every value that took part in the match, so each optional criterion
        ' appends its own line.
        sMsg = "SERVICIO YA EXISTE" & vbCr & vbCr
        sMsg = sMsg & "COMPETICION:   " & Trim(dgvCom.Item("nbCompe", iRowCom).Value) & vbCr & vbCr
        sMsg = sMsg & "CLIENTE:       " & Trim(dgvCLI.Item("nbCliente", iRowCli).Value) & vbCr & vbCr
        sMsg = sMsg & "PRODUCTO:      " & Trim(dgvPro.Item("siglasProducto", iRowPro).Value) & vbCr & vbCr


        sql = "SELECT * FROM Servicios"
        sql = sql & " WHERE idCompe        =  ?"
        lPar.Add(Trim(dgvCom.Item("idCompe", iRowCom).Value))
        sql = sql & "   AND idCliente      =  ?"
        lPar.Add(Trim(dgvCLI.Item("idCliente", iRowCli).Value))
        sql = sql & "   AND siglasProducto = ?"
        lPar.Add(Trim(dgvPro.Item("siglasProducto", iRowPro).Value))

        Select Case cbTipoXml.SelectedItem.indice
            Case 1, 3
                sTmp = Trim(txtRkg.Text)
                If sTmp <> "" And sTmp <> "-1" Then
                    sql = sql & "   AND idTabla  = ?"
                    lPar.Add(Trim(txtRkg.Text))
                    sMsg = sMsg & "TABLA XML:      " & Trim(txtRkg.Text) & vbCr & vbCr
                End If
        End Select

        If iRowEqu <> -1 Then
            sql = sql & " AND idEquipo = ?"
            lPar.Add(Trim(dgvEqu.Item("idEquipo", iRowEqu).Value))
            sMsg = sMsg & "EQUIPO:      " & Trim(Trim(dgvEqu.Item("nbEquipo", iRowEqu).Value)) & vbCr & vbCr
        End If

        dt1 = New DataTable
        Try
            Dim da = New Odbc.OdbcDataAdapter(sql, odbcMysql)
            For Each oPar As Object In lPar
                da.SelectCommand.Parameters.AddWithValue("?", oPar)
            Next
            da.Fill(dt1)
            da.Dispose()
        Catch ex As Exception
            MsgBox(", sqltmp = " & sql & ". Err: " & ex.ToString)
            Exit Function
        End Try


        If dt1.Rows.Count > 0 Then
            '-- si existe
            SiNo = MsgBox(sMsg & "¿ DESEAS MODIFICARLO ?" & vbCr & vbCr & "Sólo se modificarán la PRIORIDAD y TRASNSMISOR ID", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "")
            If SiNo = MsgBoxResult.Yes Then

                lPar.Clear()
                sql = "UPDATE Servicios SET "

                sql = sql & "Prioridad=" & Trim(cbPri.SelectedItem.indice)
                sql = sql & ",idTransmisor=" & Trim(cbTrans.SelectedItem.INDICE)
                sql = sql & ",idDeporte=" & Trim(cbDep.SelectedItem.indice)
                If cbTipoXml.SelectedItem.indice <> 2 Then
                    sql = sql & ",idUnico=0"
                End If

                sql = sql & " WHERE idCompe        =  ?"
                lPar.Add(Trim(dgvCom.Item("idCompe", iRowCom).Value))
                sql = sql & "   AND idCliente      =  ?"
                lPar.Add(Trim(dgvCLI.Item("idCliente", iRowCli).Value))
                sql = sql & "   AND siglasProducto = ?"
                lPar.Add(Trim(dgvPro.Item("siglasProducto", iRowPro).Value))

                Select Case cbTipoXml.SelectedItem.indice
                    Case 1, 3
                        sTmp = Trim(txtRkg.Text)
                        If sTmp <> "" And sTmp <> "-1" Then
                            sql = sql & "   AND idTabla  = ?"
                            lPar.Add(Trim(txtRkg.Text))
                        End If
                End Select

                If iRowEqu <> -1 Then
                    sql = sql & " AND idEquipo = ?"
                    lPar.Add(Trim(dgvEqu.Item("idEquipo", iRowEqu).Value))
                End If

                Try
                    Dim sqlCmd As New Odbc.OdbcCommand(sql, odbcMysql)
                    For Each oPar As Object In lPar
                        sqlCmd.Parameters.AddWithValue("?", oPar)
                    Next
                    sqlCmd.ExecuteNonQuery()
                Catch ex As Exception
                    MsgBox("sql = " & Trim(sql) & ", Err: " & ex.ToString)
                    Exit Function
                End Try

            End If
            iRet = True
        End If

        dt1 = Nothing
        Return iRet
    End Function

    ''' <summary>
    ''' Used for type 1 only. It finds services for the same competition, table and product sigla
    ''' that carry a real team (idEquipo &gt; 0), for any client. It returns True, which makes
    ''' Grabar_Servicio skip the save, only when a team row is given and the first row found has a
    ''' different team. For example, an existing team 17 blocks saving team 23 but not saving team
    ''' 17 again, and a call with -1 is never blocked.
    ''' </summary>
    Public Function Comprobar_Existe_Servicio_DCF(ByVal iRowCom As Short, ByVal iRowCli As Short, ByVal iRowPro As Short, ByVal iRowEqu As Short) As Boolean
        ' CUANDO ES UNA TABLA DE CLASIFICACION, AVISA SI YA
        ' EXISTE UN SERVICIO CON OTRO EQUIPO

        Dim dt1 As DataTable
        Dim sql As String
        Dim iRet As Boolean
        Dim sMsg As String
        Dim lPar As New List(Of Object)

        iRet = False
        sMsg = "YA EXISTE UN SERVICIO PARA LA TABLA DE CLASIFICACIÓN XML: " & Trim(txtRkg.Text) & vbCr & vbCr
        sMsg = sMsg & "COMPETICION:   " & Trim(dgvCom.Item("nbCompe", iRowCom).Value) & vbCr & vbCr
        sMsg = sMsg & "PRODUCTO:      " & Trim(dgvPro.Item("SiglasProducto", iRowPro).Value) & vbCr & vbCr


        ' The join to Clientes keeps only services whose idCliente has a row in Clientes. The
        ' client id is read from the service row.
        sql = "SELECT SER.idEquipo, SER.idCliente FROM Servicios SER, Clientes CLI"
        sql = sql & " WHERE idCompe        =  ?"
        lPar.Add(Trim(dgvCom.Item("idCompe", iRowCom).Value))
        sql = sql & "   AND idTabla        =  ?"
        lPar.Add(Trim(txtRkg.Text))
        sql = sql & "   AND siglasProducto = ?"
        lPar.Add(Trim(dgvPro.Item("SiglasProducto", iRowPro).Value))
        sql = sql & "   AND idEquipo > 0"
        sql = sql & "   AND SER.idCliente = CLI.idCliente"


        dt1 = New DataTable
        Try
            Dim da = New Odbc.OdbcDataAdapter(sql, odbcMysql)
            For Each oPar As Object In lPar
                da.SelectCommand.Parameters.AddWithValue("?", oPar)
            Next
            da.Fill(dt1)
            da.Dispose()
        Catch ex As Exception
            MsgBox(", sqltmp = " & sql & ". Err: " & ex.ToString)
            Exit Function
        End Try

        ' Seleccionar los servicios asociados a esa tabla para el mismo producto

        If dt1.Rows.Count > 0 Then

            ' Only the first returned row is compared, so the result depends on the order in which
            ' the database returns the rows.
            If iRowEqu <> -1 AndAlso Trim(dt1.Rows(0).Item("idEquipo")) <> Trim(dgvEqu.Item("idEquipo", iRowEqu).Value) Then
                sMsg = sMsg & "CLIENTE:       " & Trim(dt1.Rows(0).Item("idCliente")) & vbCr & vbCr
                sMsg = sMsg & "EQUIPO:        " & Trim(dt1.Rows(0).Item("idEquipo")) & vbCr & vbCr
                MsgBox(sMsg, MsgBoxStyle.Exclamation, "")
                iRet = True
            End If

        End If

        dt1 = Nothing
        Return iRet
    End Function

    Private Sub dgvEqu_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
        Dim iRow As Integer
        Dim iCol As Integer

        iRow = e.RowIndex
        iCol = e.ColumnIndex
        If iCol = 0 Then
            '--- ES el chk ---
            '==================
            ' Contar iNroCheck
            Select Case dgvEqu.Item(iCol, iRow).Value
                Case True
                    iNroCheckEqu = iNroCheckEqu - 1
                Case False
                    iNroCheckEqu = iNroCheckEqu + 1
            End Select

            dgvEqu.Item(iCol, iRow).Value = Not CBool(dgvEqu.Item(iCol, iRow).Value)

        End If
        txtChkEqu.Text = Trim(CStr(iNroCheckEqu))
    End Sub
    Private Sub dgvEqu_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
    End Sub

    ''' <summary>
    ''' Checks every competition and sets the counter to RowCount. It also empties the team grid and
    ''' selects the all-teams option, so btnAceptar saves team -1 for each combination.
    ''' </summary>
    Private Sub btnComTodos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnComTodos.Click
        For i As Short = 0 To dgvCom.RowCount - 1
            dgvCom.Item("chkCom", i).Value = True
        Next
        iNroCheckCom = dgvCom.RowCount
        txtChkCom.Text = Trim(CStr(iNroCheckCom))
        dgvEqu.Rows.Clear()
        iNroCheckEqu = 0
        opcEquTodos.Checked = True
        opcEquUno.Checked = False
    End Sub

    Private Sub btnComNinguna_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnComNinguna.Click
        Call Desmarcar_Competiciones()
    End Sub
    ''' <summary>
    ''' Unchecks competitions and zeroes their count. The team grid and the team options are left as
    ''' they are.
    ''' </summary>
    Public Sub Desmarcar_Competiciones()
        For i As Short = 0 To dgvCom.RowCount - 1
            dgvCom.Item("chkCom", i).Value = False
        Next
        iNroCheckCom = 0
        txtChkCom.Text = Trim(CStr(iNroCheckCom))
    End Sub


    Private Sub btnEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEliminar.Click
    End Sub

    ''' <summary>
    ''' Unchecks every grid and zeroes all four counters. The loaded rows and the combo selections
    ''' stay.
    ''' </summary>
    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        dgvCom.ClearSelection()
        Call Desmarcar_Competiciones()

        dgvCLI.ClearSelection()
        For i As Short = 0 To dgvCLI.RowCount - 1
            dgvCLI.Item("chkCli", i).Value = False
        Next
        iNroCheckCli = 0
        txtChkCli.Text = Trim(CStr(iNroCheckCli))

        dgvPro.ClearSelection()
        For i As Short = 0 To dgvPro.RowCount - 1
            dgvPro.Item("chkPro", i).Value = False
        Next
        iNroCheckPro = 0
        txtChkPro.Text = Trim(CStr(iNroCheckPro))

        dgvEqu.ClearSelection()
        Call Desmarcar_Equipos()

    End Sub

    ''' <summary>
    ''' Team toggle wired to CellContentClick, so it responds to clicks on the checkbox itself.
    ''' Unchecking one team after opcEquTodos makes the count smaller than RowCount, which switches
    ''' btnAceptar to one call per checked team.
    ''' </summary>
    Private Sub dgvEqu_CellContentClick_1(sender As Object, e As DataGridViewCellEventArgs) Handles dgvEqu.CellContentClick
        Dim iRow As Integer
        Dim iCol As Integer
        Dim colName As String

        iRow = e.RowIndex
        iCol = e.ColumnIndex
        If iRow = -1 Then Exit Sub
        colName = dgvEqu.Columns(iCol).Name
        If colName = "chkEqu" Then
            '--- ES el chk ---
            '==================
            ' Contar iNroCheck
            Select Case dgvEqu.Item(iCol, iRow).Value
                Case True
                    iNroCheckEqu = iNroCheckEqu - 1
                Case False
                    iNroCheckEqu = iNroCheckEqu + 1
            End Select

            dgvEqu.Item(iCol, iRow).Value = Not CBool(dgvEqu.Item(iCol, iRow).Value)

        End If
        txtChkEqu.Text = Trim(CStr(iNroCheckEqu))
    End Sub

    Private Sub btnBuscar_Click(sender As Object, e As EventArgs) Handles btnBuscar.Click
        ' iProcedenciaSER is set to 1 before the modal dialog opens. After ShowDialog returns, the
        ' dialog is disposed and the shared form reference is cleared.
        frmServi_SER_CON = New frmServicios_SER_CON
        iProcedenciaSER = 1

        frmServi_SER_CON.ShowDialog()
        frmServi_SER_CON.Dispose()

        frmServi_SER_CON = Nothing
    End Sub

    ''' <summary>
    ''' Clears every product tick and zeroes the product count. It leaves the XML type and cbRkg as
    ''' they are.
    ''' </summary>
    Private Sub btnProNinguno_Click(sender As Object, e As EventArgs) Handles btnProNinguno.Click

        For i As Short = 0 To dgvPro.RowCount - 1
            dgvPro.Item("chkPro", i).Value = False
        Next
        iNroCheckPro = 0
        txtChkPro.Text = Trim(CStr(iNroCheckPro))

    End Sub

    ''' <summary>
    ''' Fills the alias list with two fixed entries, whose values become txtRkg as "0" or "50".
    ''' btnAceptar rejects only "" and "-1", so "Sin Alias" passes and is saved as idEquipo 0 in
    ''' type 4 services.
    ''' </summary>
    Public Sub Cargar_Alias_Agenda(ByVal cb1 As ComboBox)
        cb1.Items.Clear()
        cb1.Items.Add(New addListaIntChar("Sin Alias", 0, CStr(0)))
        cb1.Items.Add(New addListaIntChar("Catalan", 50, CStr(0)))
    End Sub

End Class
