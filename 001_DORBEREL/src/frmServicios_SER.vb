Option Explicit On
Imports System.Data.SqlClient
Imports System.Math
Imports System.Data.Odbc

Public Class frmServicios_SER
    Private Sub frmServicios_SER_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Top = 0
        Me.Left = 0
        ' Load runs once per form instance, so these flags make each check column get created
        ' exactly once.
        bCheckCom = False    ' Para que sea la 1ª vez que entra en Cargar_Competiciones-DV(bCheck)
        bCheckCli = False    ' Para que sea la 1ª vez que entra en Cargar_Clientes_DV(bCheck)
        bCheckPro = False    ' Para que sea la 1ª vez que entra en Cargar_Productos_DV(bCheck)
        bCheckEqu = False    ' Para que sea la 1ª vez que entra en Cargar_Equipos_DV(bCheck)
        '
        '-- CARGAR DEPORTES
        Cargar_Conceptos_Combo(True, cbDep, 4, "nbConcepto", "[TODOS]", "-99")
        ' Selecting the first entry raises cbDep_SelectedIndexChanged when the index changes, and
        ' that event loads dgvCom and its check column.
        cbDep.SelectedIndex = 0
        '
        '-- CARGAR CLIENTES
        Cargar_Clientes_Datagrid(dgvCLI, " AND idEstado = 0")
        If bCheckCli = False Then   ' Sólo entrará 1 vez, ya que lo pone a TRUE al final
            bCheckCli = True        ' Para que sea la 1ª vez que entra en Cargar_Clientes_DV(bCheck)
            Crear_CheckBoxColumn_Datagrid(dgvCLI, "chkCli") ' Only runs once at run time  / SI ES UN CHECKBOX
        End If
        iNroCheckCom = 0    ' NO hay ninguna competición marcada
        txtChkCom.Text = 0
        '
        '-- CARGAR PRODUCTOS
        Cargar_Productos_Datagrid(dgvPro, "AND idTipoProducto IN(1,2,4)")
        If bCheckPro = False Then   ' Sólo entrará 1 vez, ya que lo pone a TRUE al final
            bCheckPro = True        ' Para que sea la 1ª vez que entra en Cargar_Productos_DV(bCheck)
            Crear_CheckBoxColumn_Datagrid(dgvPro, "chkPro") ' Only runs once at run time  / SI ES UN CHECKBOX
        End If
        iNroCheckPro = 0    ' NO hay ningún producto marcado
        txtChkPro.Text = Trim(iNroCheckPro)
        '
        iNroCheckCom = 0    ' NO hay ninguna competición marcada
        ' txtChkCli is never given a value here and stays empty until the first client click.
        ' btnAceptar treats empty the same as 0.
        iNroCheckCli = 0    ' NO hay ningún cliente marcado
        iNroCheckPro = 0    ' NO hay ningún producto marcado
        iNroCheckEqu = 0    ' NO hay ningún equipo marcado

    End Sub


    Private Sub cbDep_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbDep.SelectedIndexChanged
        If cbDep.SelectedIndex < 0 Then
            Exit Sub
        End If
        ' CodigoDeporte is kept because Sacar_Equipos_Competicion uses it later to decide whether
        ' teams are loaded.
        CodigoDeporte = cbDep.SelectedItem.indice
        Cargar_Competiciones_DataGrid(dgvCom, CodigoDeporte, 0, "")   ' Carga el DGV de las competiciones según el deporte elegido
        If bCheckCom = False Then
            bCheckCom = True        ' Para crear el DGV con CheckBoxColumn la 1ª vez que entra
            Crear_CheckBoxColumn_Datagrid(dgvCom, "chkCom")
        End If
        iNroCheckCom = 0    ' NO hay ninguna competición marcada
        txtChkCom.Text = 0
    End Sub


    Private Sub dgvCLI_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvCLI.CellClick  ' Columna con check / SI ES UN CHECKBOX
        Dim CellValue As Object
        Dim RowIdx, ColIdx As Integer
        '
        ' Check clicked columns' cell: Is it the insection?
        RowIdx = e.RowIndex : ColIdx = e.ColumnIndex
        ' A header click has RowIndex -1, and indexing a cell with it would fail.
        If RowIdx = -1 Then Exit Sub    ' CLICK en el TITULO de la columna/s
        Select Case dgvCLI.Columns(ColIdx).Name
            Case "chkCli"
                CellValue = dgvCLI.Item(ColIdx, RowIdx).Value
                ' The counter is adjusted from the value before the toggle below, so this
                ' comparison must stay ahead of the toggle.
                If CellValue = True Then
                    iNroCheckCli = iNroCheckCli - 1 ' UNO MENOS
                ElseIf CellValue = False Then
                    iNroCheckCli = iNroCheckCli + 1 ' UNO MÁS
                End If
                dgvCLI.Item(ColIdx, RowIdx).Value = Not CBool(dgvCLI.Item(ColIdx, RowIdx).Value) ' Keep out to get a TOOGLE pattern
        End Select
        ' The text box, not the counter, is what btnAceptar_Click validates, so the two must be
        ' kept in step.
        txtChkCli.Text = Trim(iNroCheckCli)
    End Sub
    '
    '
    Private Sub dgvCLI_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvCLI.CellContentClick
    End Sub
    '
    '
    Private Sub dgvPro_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvPro.CellClick  ' Columna con check / SI ES UN CHECKBOX
        Dim CellValue As Object
        Dim RowIdx, ColIdx As Integer
        '
        ' Check clicked columns' cell: Is it the insection?
        RowIdx = e.RowIndex : ColIdx = e.ColumnIndex
        If RowIdx = -1 Then Exit Sub    ' CLICK en el TITULO de la columna/s
        Select Case dgvPro.Columns(ColIdx).Name
            Case "chkPro"
                CellValue = dgvPro.Item(ColIdx, RowIdx).Value
                If CellValue = True Then
                    iNroCheckPro = iNroCheckPro - 1     ' UNO MENOS
                ElseIf CellValue = False Then
                    iNroCheckPro = iNroCheckPro + 1     ' UNO MÁS
                End If
                dgvPro.Item(ColIdx, RowIdx).Value = Not CBool(dgvPro.Item(ColIdx, RowIdx).Value) ' Keep out to get a TOOGLE pattern
        End Select
        txtChkPro.Text = Trim(iNroCheckPro)
    End Sub
    '
    '
    Private Sub dgvPro_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvPro.CellContentClick
    End Sub
    '
    '
    Private Sub dgvCompe_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvCom.CellClick  ' Columna con check / SI ES UN CHECKBOX
        Dim CellValue As Object
        Dim RowIdx, ColIdx, iRowEqu As Integer
        '
        ' Check clicked columns' cell: Is it the insection?
        RowIdx = e.RowIndex : ColIdx = e.ColumnIndex
        If RowIdx = -1 Then Exit Sub    ' CLICK en el TITULO de la columna/s
        Dim K As Short
        Select Case dgvCom.Columns(ColIdx).Name
            Case "chkCom"
                CellValue = dgvCom.Item(ColIdx, RowIdx).Value
                If CellValue = True Then
                    iNroCheckCom = iNroCheckCom - 1 ' UNO MENOS
                ElseIf CellValue = False Then
                    iNroCheckCom = iNroCheckCom + 1 ' UNO MÁS
                End If
                dgvCom.Item(ColIdx, RowIdx).Value = Not CBool(dgvCom.Item(ColIdx, RowIdx).Value) ' Keep out to get a TOOGLE pattern
        End Select
        txtChkCom.Text = Trim(iNroCheckCom)

        ' Borrar boton opcEquUno para que Únicamente pueda marcar 
        dgvEqu.DataSource = Nothing                 ' Borrar datagridview equipos contentido / CAMBIO DE COMPETICION
        dgvEqu.Refresh()
        opcEquUno.Enabled = False
        iNroCheckEqu = 0    ' NO se ha marcado ningún equipo

        ' With more than one competition marked, teams are not loaded. opcEquTodos then marks an
        ' empty grid, which leaves the team count at 0.
        If iNroCheckCom > 1 Then                    ' Más de 1 competición seleccionada / NO CARGAMOS EQUIPOS
            ' Marcar radio buton opcEquTodos
            opcEquTodos.Checked = True              ' ESTE LLAMA A SUBROUTINA opcEquTodos_CheckedChanged
            opcEquUno.Checked = False
        Else
            ' Clearing opcEquTodos first makes the later Checked = True a real change. That raises
            ' opcEquTodos_CheckedChanged again, which marks every team just loaded into dgvEqu.
            opcEquTodos.Checked = False             ' PARA FORZAR CUANDO cambiamos de competición
            opcEquUno.Checked = False
            ' Only the first marked competition supplies the team list. If none is marked, the
            ' loop loads nothing and dgvEqu stays empty.
            For K = 0 To dgvCom.RowCount - 1        ' SE BUSCA CUAL ES LA COMPETICION_CHECK
                If dgvCom.Item("chkCom", K).Value = True Then
                    Sacar_Equipos_Competicion(K)    ' CARGAMOS EQUIPOS
                    Exit For
                End If
            Next
            '
            opcEquUno.Enabled = True
            opcEquTodos.Checked = True
        End If
    End Sub
    '
    '
    Private Sub dgvCompe_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvCom.CellContentClick
    End Sub
    '
    '
    Sub Sacar_Equipos_Competicion(ByVal iRow As Short)
        Dim sWhere As String = ""
        '
        '-- CARGAR EQUIPOS en Datagridview dgvEqu
        ' 12=FÚTBOL/IDA_VUELTA,112=FÚTBOL/LIGUILLA,212=FÚTBOL/MUNDIAL  / NO cargamos los equipos
        ' 19=JUEGOS_OLÍMPICOS,119=JUEGOS_AFRICACNOS,219=JUEGOS_EUROPEOS / NO cargamos los equipos
        ' 72=TENIS DE MESA/INDIVIDUAL,172=TENIS DE MESA/EXHIBICION,272=TENIS DE MESA/TORNEOS(WTTC,ETTU,WORLD_CUP) / NO cargamos los equipos
        ' 11=AUTOMOVILISMO,10=MOTOS,111=MOTOCROSS,211=RALLYES / NO cargamos los equipos
        '
        Select Case CodigoDeporte
            ' For these sport codes no teams are loaded, so dgvEqu stays empty after being cleared
            ' on the competition click. Every service is then written with idEquipo 0.
            Case 12, 112, 212
            Case 19, 119, 219
            Case 72, 172, 272
            Case 11, 10, 111, 211                       ' / No cargamos los equipos
            Case Else
                ' Teams are restricted by the seasons of the marked competition, taken from its
                ' idCompe cell.
                sWhere = " AND " & Sacar_Where_Equipos_Temporadas(CInt(dgvCom.Rows(iRow).Cells("idCompe").Value))
                Cargar_Equipos_DataGrid(dgvEqu, CodigoDeporte, -1, sWhere)   ' Carga el DGV de las equipos según el deporte elegido / SIN VISITANTES
                dgvEqu.Columns("nbDeporte").Frozen = False
                dgvEqu.Columns("nbEquipo").Frozen = False
                ' The flag keeps the check column from being added more than once per form
                ' instance, because this routine runs on every competition change.
                If bCheckEqu = False Then
                    bCheckEqu = True
                    Crear_CheckBoxColumn_Datagrid(dgvEqu, "chkEqu") ' Sólo se crea 1 vez el Datagridview / // SI ES UN CHECKBOX
                End If
        End Select

    End Sub

    Function Saber_Codigo_Competicion_Check() As String
        Dim DgvRow As Short
        Dim sCodComp As String = ""
        '
        ' Saber la CODIGO COMPETICION marcada
        For DgvRow = 0 To dgvCom.RowCount - 1
            ' This returns "" when no competition is marked. When several are marked, only the
            ' first one counts.
            If dgvCom.Item(0, DgvRow).Value = True Then
                sCodComp = dgvCom.Item("Competicion", DgvRow).Value    ' Codigo de la competicion elegida
                Exit For
            End If
        Next
        Saber_Codigo_Competicion_Check = sCodComp
    End Function
    '
    '
    Private Sub opcEquTodos_CheckedChanged(sender As Object, e As EventArgs) Handles opcEquTodos.CheckedChanged
        Dim DgvRow As Short
        ' Ponemos TODOS MARCADOS
        For DgvRow = 0 To dgvEqu.RowCount - 1
            dgvEqu.Item("chkEqu", DgvRow).Value = True
        Next
        ' With an empty team grid, this sets the count to 0.
        iNroCheckEqu = dgvEqu.RowCount
        txtChkEqu.Text = Trim(iNroCheckEqu)
    End Sub
    '
    '
    Private Sub opcEquUno_CheckedChanged(sender As Object, e As EventArgs) Handles opcEquUno.CheckedChanged
        ' This runs on both checking and unchecking, so any change to opcEquUno clears all team
        ' marks.
        Call Desmarcar_Equipos()
    End Sub
    '
    '
    Sub Desmarcar_Equipos()
        Dim DgvRow As Short
        '
        ' Desmarcar TODOS
        For DgvRow = 0 To dgvEqu.RowCount - 1
            dgvEqu.Item("chkEqu", DgvRow).Value = False
        Next
        iNroCheckEqu = 0    ' NO hay ningún equipo marcado
        txtChkEqu.Text = Trim(iNroCheckEqu)
    End Sub
    '
    '
    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        Dim iRowCom, iRowCli, iRowPro, iRowEqu As Short
        Dim TxtChk, sCheck As String
        Dim iCuanto As Short
        '

        ' Comprobar que haya alguna competición
        sCheck = Trim(txtChkCom.Text)
        ' An empty box and "0" both mean that nothing is marked.
        If sCheck = "" Or sCheck = "0" Then
            MsgBox("DEBE DE ELEGIR AL MENOS UNA COMPETICIÓN", MsgBoxStyle.Exclamation, "")
            Exit Sub
        End If

        ' Comprobar que haya algun Cliente
        sCheck = Trim(txtChkCli.Text)
        If sCheck = "" Or sCheck = "0" Then
            MsgBox("DEBE DE ELEGIR AL MENOS UN CLIENTE", MsgBoxStyle.Exclamation, "")
            Exit Sub
        End If

        ' Comprobar que haya algun producto
        sCheck = Trim(txtChkPro.Text)
        If sCheck = "" Or sCheck = "0" Then
            MsgBox("DEBE DE ELEGIR AL MENOS UN PRODUCTO", MsgBoxStyle.Exclamation, "")
            Exit Sub
        End If

        ' Comprobar que haya indicado si juegan en CASA y/o FUERA
        If chkLoc.Checked = False And chkVis.Checked = False Then
            MsgBox("DEBE DE ELEGIR SI EL EQUIPO JUEGA EN CASA Y/O FUERA DE CASA", MsgBoxStyle.Exclamation, "")
            Exit Sub
        End If
        '
        ' Sacamos el Número incremental de SERVICIOS
        idServicioIni = Sacar_Maximo_id_Tabla("Agencia_Servicios", "idServicio", "")
        ' Starting one below the first number makes the first insert use it. Example: if
        ' idServicioIni is 500, idServicioFin becomes 499, and the inserts write 500, 501, 502 and
        ' so on.
        idServicioFin = idServicioIni - 1
        '
        ' Competición: bucle completo de Emparejamientos
        If CInt(txtChkCom.Text) > 1 Then
            txtChkEqu.Text = "0"
        End If
        iCuanto = 0
        For iRowCom = 0 To dgvCom.RowCount - 1
            If dgvCom.Item("chkCom", iRowCom).Value = True Then
                ' Clientes
                For iRowCli = 0 To dgvCLI.RowCount - 1
                    If dgvCLI.Item("chkCli", iRowCli).Value = True Then
                        ' Productos
                        For iRowPro = 0 To dgvPro.RowCount - 1
                            If dgvPro.Item("chkPro", iRowPro).Value = True Then
                                ' When every listed team is marked, one record per competition,
                                ' client and product is written with idEquipo 0 instead of one per
                                ' team. Example: 2 competitions, 3 clients, 1 product and all
                                ' teams marked gives 6 calls. 1 competition, 1 client, 1 product
                                ' with 3 of 10 teams marked gives 3 calls. With teams listed but
                                ' none marked, nothing is written for that combination.
                                If dgvEqu.RowCount = CShort(txtChkEqu.Text) Then    ' Se han cogido todos los equipos
                                    If Grabar_Servicio(iRowCom, iRowCli, iRowPro, -1) Then
                                        iCuanto = iCuanto + 1   ' Incrementamos el contador de emparejamientos
                                    End If
                                Else
                                    ' Equipo
                                    For iRowEqu = 0 To dgvEqu.RowCount - 1
                                        If dgvEqu.Item("chkEqu", iRowEqu).Value = True Then
                                            If Grabar_Servicio(iRowCom, iRowCli, iRowPro, iRowEqu) Then
                                                iCuanto = iCuanto + 1   ' Incrementamos el contador de emparejamientos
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
        ' The count includes updates of existing services as well as inserts, because every
        ' successful Grabar_Servicio call adds one.
        MsgBox("NÚMERO DE SERVICIOS DADOS DE ALTA = " & Trim(iCuanto), MsgBoxStyle.Information, "")
    End Sub
    '
    '
    Private Sub Agregar_Parametros(ByVal cmd As OdbcCommand, ByVal lstParam As List(Of Object))
        Dim K As Integer
        For K = 0 To lstParam.Count - 1
            ' OdbcCommand ignores parameter names and binds the ? markers by position, so lstParam
            ' must be filled in the same order as the ? markers appear in the SQL.
            cmd.Parameters.AddWithValue("@p" & CStr(K), lstParam(K))
        Next
    End Sub
    '
    '
    Function Grabar_Servicio(ByVal iRowCom As Short, ByVal iRowCli As Short, ByVal iRowPro As Short, ByVal iRowEqu As Short) As Boolean
        Dim da As OdbcDataAdapter
        Dim cmd As OdbcCommand
        Dim dtRdr As DataTable
        Dim bDevolver As Boolean
        Dim iRows, iResult05 As Integer
        Dim sql, sUsuario As String
        Dim idServicio As Integer
        Dim E As Exception
        Dim lstParam As List(Of Object)

        ' The user stamp is the date text, then HHMM with two digits each, then the user id and
        ' the machine. Example: at 9:05 the middle part is "0905".
        sUsuario = sFechaHoy & "-" & Format(My.Computer.Clock.LocalTime.Hour, "00") & Format(My.Computer.Clock.LocalTime.Minute, "00") & "-" & Trim(Nid_Usuario) & "-" & Trim(Maquina)

        bDevolver = False                   ' Nos servirá para DEVOLVER True:Buena operación  False: ha habido ERROR
        '
        ' Grabar en Agencia_Servicios 
        ' SELECT para comprobar que No existe ese Servicio
        ' WHERE de la tabla Agencia_Servicios
        '
        lstParam = New List(Of Object)
        sql = "SELECT * FROM Agencia_Servicios"
        sql = sql & " WHERE idCompe    = ?"
        lstParam.Add(Trim(dgvCom.Item("idCompe", iRowCom).Value))
        sql = sql & "   AND idCliente  = ?"
        lstParam.Add(Trim(dgvCLI.Item("idCliente", iRowCli).Value))
        sql = sql & "   AND idProducto = ?"
        lstParam.Add(Trim(dgvPro.Item("idProducto", iRowPro).Value))
        If iRowEqu <> -1 Then
            sql = sql & " AND idEquipo = ?"
            lstParam.Add(Trim(dgvEqu.Item("idEquipo", iRowEqu).Value))
        Else
            ' Records that cover all teams are stored with idEquipo 0, and this lookup finds only
            ' those.
            sql = sql & " AND idEquipo = 0"
        End If
        dtRdr = New DataTable
        Try
            da = New OdbcDataAdapter(sql, odbcMysql)
            Agregar_Parametros(da.SelectCommand, lstParam)
            da.Fill(dtRdr)
            da.Dispose()
        Catch ex As Exception
            MsgBox(", sqltmp = " & sql & ". Err: " & ex.ToString)
            Exit Function
        End Try
        da = Nothing
        '
        lstParam = New List(Of Object)
        If dtRdr.Rows.Count > 0 Then    ' Ya existe ... modificamos
            idServicio = dtRdr.Rows(0)("idServicio")    ' Numero del servicio
            '
            sql = "UPDATE Agencia_Servicios SET "
            sql = sql & "idProducto=?"
            lstParam.Add(Trim(dgvPro.Item("idProducto", iRowPro).Value))
            sql = sql & ",idCompe=?"
            lstParam.Add(Trim(dgvCom.Item("idCompe", iRowCom).Value))
            sql = sql & ",idCliente=?"
            lstParam.Add(Trim(dgvCLI.Item("idCliente", iRowCli).Value))
            sql = sql & ",SiglasProducto=?"
            lstParam.Add(Trim(dgvPro.Item("siglasProducto", iRowPro).Value))
            ' Convert.ToInt16 turns the check state into 1 or 0, so only those two literals are
            ' ever placed in the SQL.
            sql = sql & ",chkLoc=" & Trim(Convert.ToInt16(chkLoc.Checked))
            sql = sql & ",chkVis=" & Trim(Convert.ToInt16(chkVis.Checked))
            '
            If iRowEqu <> -1 Then
                sql = sql & ",idEquipo=?"
                lstParam.Add(Trim(dgvEqu.Item("idEquipo", iRowEqu).Value))
            Else
                sql = sql & ",idEquipo=0"
            End If
            '
            'WHERE de la tabla Agencia_Servicios
            sql = sql & " WHERE idServicio = ?"
            lstParam.Add(idServicio)
            '
        Else                            ' No existe INSERTAMOS
            sql = "INSERT INTO  Agencia_Servicios ("
            sql = sql & "idServicio"
            sql = sql & ",usrAlta"
            sql = sql & ",idProducto"
            sql = sql & ",idCompe"
            sql = sql & ",idCliente"
            sql = sql & ",SiglasProducto"
            sql = sql & ",chkLoc"
            sql = sql & ",chkVis"
            sql = sql & ",idEquipo"
            '
            sql = sql & ") VALUES ("
            ' The number is consumed only on the insert path, so combinations that update an
            ' existing row leave no gap in the sequence.
            idServicioFin = idServicioFin + 1 ' incrementamos el NÚMERO de SERVICIO
            idServicio = idServicioFin      ' Número del servicio
            ' idServicio goes into the SQL as a literal, not a ? marker, so the first parameter in
            ' lstParam is usrAlta.
            sql = sql & Trim(idServicioFin)                                 ' , y VALORES(idServicio
            sql = sql & ",?"                                                ' ),usrAlta
            lstParam.Add(sUsuario)
            sql = sql & ",?"                                                ' idProducto
            lstParam.Add(Trim(dgvPro.Item("idProducto", iRowPro).Value))
            sql = sql & ",?"                                                ' idCompe
            lstParam.Add(Trim(dgvCom.Item("idCompe", iRowCom).Value))
            sql = sql & ",?"                                                ' idCliente
            lstParam.Add(Trim(dgvCLI.Item("idCliente", iRowCli).Value))
            sql = sql & ",?"                                                ' SiglasProducto
            lstParam.Add(Trim(dgvPro.Item("siglasProducto", iRowPro).Value))
            sql = sql & "," & Trim(Convert.ToInt16(chkLoc.Checked))         ' chklocal
            sql = sql & "," & Trim(Convert.ToInt16(chkVis.Checked))         ' chkvisit
            If iRowEqu <> -1 Then
                sql = sql & ",?"
                lstParam.Add(Trim(dgvEqu.Item("idEquipo", iRowEqu).Value))
            Else
                sql = sql & ",0"
            End If
            sql = sql & ")"
        End If
        ' EJECUTA el SQL 
        Try
            cmd = New OdbcCommand(sql, odbcMysql)
            Agregar_Parametros(cmd, lstParam)
            iResult05 = cmd.ExecuteNonQuery()
            cmd = Nothing
        Catch E
            cmd = Nothing
            MsgBox("sql = " & Trim(sql) & ", Err: " & E.ToString)
            Exit Function
        End Try
        ' Success means only that no exception was thrown. The affected-row count is not
        ' inspected, and any error path leaves the function returning False.
        bDevolver = True
        '
        Grabar_Servicio = bDevolver
    End Function
    '
    '
    Function Comprobar_Existe_Servicio(ByVal iRowCom As Short, ByVal iRowCli As Short, ByVal iRowPro As Short, ByVal iRowEqu As Short) As Boolean
        Dim iRows As Integer
        Dim da As OdbcDataAdapter
        Dim dtRdr As DataTable
        Dim sql, sMsg As String
        Dim iResult05 As Integer
        Dim cmd As OdbcCommand
        Dim E As Exception
        Dim bCompro As Boolean
        Dim lstParam As List(Of Object)


        bCompro = False             'NO Existe ese sevicio
        ' SELECT para comprobar que No existe ese Servicio
        ' WHERE de la tabla Agencia_Servicios
        '
        sMsg = "SERVICIO YA EXISTE" & vbCr & vbCr
        sMsg = sMsg & "COMPETICION:   " & Trim(dgvCom.Item("nbCompe", iRowCom).Value) & vbCr & vbCr
        sMsg = sMsg & "CLIENTE:       " & Trim(dgvCLI.Item("nbCliente", iRowCli).Value) & vbCr & vbCr
        sMsg = sMsg & "PRODUCTO:      " & Trim(dgvPro.Item("siglasProducto", iRowPro).Value) & vbCr & vbCr

        lstParam = New List(Of Object)
        sql = "SELECT * FROM Agencia_Servicios"
        sql = sql & " WHERE idCompe        =  ?"
        lstParam.Add(Trim(dgvCom.Item("idCompe", iRowCom).Value))
        sql = sql & "   AND idCliente      =  ?"
        lstParam.Add(Trim(dgvCLI.Item("idCliente", iRowCli).Value))
        sql = sql & "   AND siglasProducto = ?"
        lstParam.Add(Trim(dgvPro.Item("siglasProducto", iRowPro).Value))
        '
        If iRowEqu <> -1 Then
            sql = sql & " AND idEquipo = ?"
            lstParam.Add(Trim(dgvEqu.Item("idEquipo", iRowEqu).Value))
            sMsg = sMsg & "EQUIPO:      " & Trim(Trim(dgvEqu.Item("nbEquipo", iRowEqu).Value)) & vbCr & vbCr
        End If
        '
        dtRdr = New DataTable
        Try
            da = New OdbcDataAdapter(sql, odbcMysql)
            Agregar_Parametros(da.SelectCommand, lstParam)
            da.Fill(dtRdr)
            da.Dispose()
        Catch ex As Exception
            MsgBox(", sqltmp = " & sql & ". Err: " & ex.ToString)
            Exit Function
        End Try
        da = Nothing
        '
        If dtRdr.Rows.Count > 0 Then    ' Ya existe ... modificamos
            '
            SiNo = MsgBox(sMsg & "¿ DESEAS MODIFICARLO ?" & vbCr & vbCr & "Sólo se modificarán si juega en CASA o FUERA", MsgBoxStyle.Question + vbYesNo, "")
            If SiNo = vbYes Then
                lstParam = New List(Of Object)
                sql = "UPDATE Agencia_Servicios SET "
                sql = sql & "chkLoc=" & Trim(Convert.ToInt16(chkLoc.Checked))
                sql = sql & ",chkVis=" & Trim(Convert.ToInt16(chkVis.Checked))
                '
                'WHERE de la tabla Agencia_Servicios
                sql = sql & " WHERE idCompe        =  ?"
                lstParam.Add(Trim(dgvCom.Item("idCompe", iRowCom).Value))
                sql = sql & "   AND idCliente      =  ?"
                lstParam.Add(Trim(dgvCLI.Item("idCliente", iRowCli).Value))
                sql = sql & "   AND siglasProducto = ?"
                lstParam.Add(Trim(dgvPro.Item("siglasProducto", iRowPro).Value))
                ' EJECUTA el SQL 
                Try
                    cmd = New OdbcCommand(sql, odbcMysql)
                    Agregar_Parametros(cmd, lstParam)
                    iResult05 = cmd.ExecuteNonQuery()
                    cmd = Nothing
                Catch E
                    cmd = Nothing
                    MsgBox("sql = " & Trim(sql) & ", Err: " & E.ToString)
                    Exit Function
                End Try
            End If
            '
            bCompro = True          'Existe ese servicio
        End If
        dtRdr = Nothing
        Comprobar_Existe_Servicio = bCompro
    End Function

    Private Sub dgvEqu_CellClick(sender As Object, e As DataGridViewCellEventArgs)
        Dim CellValue As Object
        Dim RowIdx, ColIdx As Integer
        '
        ' Check clicked columns' cell: Is it the insection?
        RowIdx = e.RowIndex : ColIdx = e.ColumnIndex
        Select Case ColIdx
            Case 0
                CellValue = dgvEqu.Item(ColIdx, RowIdx).Value
                If CellValue = True Then
                    iNroCheckEqu = iNroCheckEqu - 1 ' UNO MENOS
                ElseIf CellValue = False Then
                    iNroCheckEqu = iNroCheckEqu + 1 ' UNO MÁS
                End If
                dgvEqu.Item(ColIdx, RowIdx).Value = Not CBool(dgvEqu.Item(ColIdx, RowIdx).Value) ' Keep out to get a TOOGLE pattern
        End Select
        txtChkEqu.Text = Trim(iNroCheckEqu)
    End Sub
    '
    Private Sub dgvEqu_CellContentClick(sender As Object, e As DataGridViewCellEventArgs)

    End Sub
    '
    '
    Private Sub btnComTodos_Click(sender As Object, e As EventArgs) Handles btnComTodos.Click
        Dim K As Short
        For K = 0 To dgvCom.RowCount - 1
            dgvCom.Item("chkCom", K).Value = True
        Next
        iNroCheckCom = dgvCom.RowCount      ' TODOS MARCADOS
        txtChkCom.Text = Trim(iNroCheckCom)
        '
        dgvEqu.Rows.Clear()     ' No enseñar EQUIPOS
        iNroCheckEqu = 0        ' NO HAY EQUIPOS MARCADOS
        opcEquTodos.Checked = True
        opcEquUno.Checked = False
    End Sub
    '
    Private Sub btnComNinguna_Click(sender As Object, e As EventArgs) Handles btnComNinguna.Click
        Call Desmarcar_Competiciones()
    End Sub
    '
    '
    Sub Desmarcar_Competiciones()
        Dim K As Short
        For K = 0 To dgvCom.RowCount - 1    ' DESMARCAR TODAS
            dgvCom.Item("chkCom", K).Value = False
        Next
        iNroCheckCom = 0    ' NO hay ninguna competición marcada
        txtChkCom.Text = Trim(iNroCheckCom)
    End Sub
    '
    '
    Private Sub btnEliminar_Click(sender As Object, e As EventArgs) Handles btnEliminar.Click
    End Sub
    '
    '
    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        Dim K As Short
        ' DESMARCAR TODAS las competiciones
        dgvCom.ClearSelection()
        Call Desmarcar_Competiciones()
        '
        ' DESMARCAR TODAS la lista de CLIENTES
        dgvCLI.ClearSelection()
        For K = 0 To dgvCLI.RowCount - 1
            dgvCLI.Item("chkCli", K).Value = False
        Next
        iNroCheckCli = 0    ' NO hay ningún cliente marcado
        txtChkCli.Text = Trim(iNroCheckCli)
        '
        ' DESMARCAR TODAS los PRODUCTOS
        dgvPro.ClearSelection()
        For K = 0 To dgvPro.RowCount - 1
            dgvPro.Item("chkPro", K).Value = False
        Next
        iNroCheckPro = 0    ' NO hay ningún producto marcado
        txtChkPro.Text = Trim(iNroCheckPro)
        '
        ' DESMARCAR TODAS los EQUIPOS
        dgvEqu.ClearSelection()
        Call Desmarcar_Equipos()

    End Sub
    '
    '
    Private Sub dgvEqu_CellContentClick_1(sender As Object, e As DataGridViewCellEventArgs) Handles dgvEqu.CellContentClick
        Dim CellValue As Object
        Dim RowIdx, ColIdx As Integer
        '
        '
        RowIdx = e.RowIndex : ColIdx = e.ColumnIndex
        If RowIdx = -1 Then Exit Sub    ' CLICK en el TITULO de la columna/s
        Select Case dgvEqu.Columns(ColIdx).Name
            Case "chkEqu"
                CellValue = dgvEqu.Item(ColIdx, RowIdx).Value
                If CellValue = True Then
                    iNroCheckEqu = iNroCheckEqu - 1 ' UNO MENOS
                ElseIf CellValue = False Then
                    iNroCheckEqu = iNroCheckEqu + 1 ' UNO MÁS
                End If
                dgvEqu.Item(ColIdx, RowIdx).Value = Not CBool(dgvEqu.Item(ColIdx, RowIdx).Value) ' Keep out to get a TOOGLE pattern
        End Select
        txtChkEqu.Text = Trim(iNroCheckEqu)
    End Sub
    '
    '
    Private Sub btnBuscar_Click(sender As Object, e As EventArgs) Handles btnBuscar.Click

        frmServi_SER_CON = New frmServicios_SER_CON()
        ' This must be set before ShowDialog, which blocks until the query form is closed. A new
        ' instance is created on every click and the reference is then dropped.
        iProcedenciaSER = OPC_SERVICIOS_CONSULTA_SERVICIOS                     ' 1=Consulta  / 2=Actualizar
        frmServi_SER_CON.ShowDialog()
        frmServi_SER_CON = Nothing

    End Sub

End Class
