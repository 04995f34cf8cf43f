' Lists planned services from the Agencia_Planificacion table between two dates, and lets the user
' filter, confirm, revert, send and export them, and see which ones already have a finished
' chronicle file on disk. Load copies the shared dates and chooses a machine. The search button is
' the main path: it runs the query, filters rows, counts them, adds the two button columns once,
' builds each row's expected RTF name and may scan the chronicle folder. TimerFIN repeats that
' scan every chosen number of minutes. State is shared with the rest of the program through
' variables such as sFechaDesde, sFechaHasta, Unidad_Cronicas, bBtnConfirmar, iRowPla and the
' odbcMysql connection.
Imports System.Data.Odbc
Public Class frmPlanificar_Confirmar
    ''' <summary>
    ''' Puts the form over the menu, restores the last search dates and fills the criteria and
    ''' machine combos; the refresh combo and status bar start with zeroed values.
    ''' </summary>
    Private Sub frmPlanificar_Confirmar_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim x As Short
        Dim y As Short
        Dim indice As Object


        '..........................................................................
        ' PARA QUE NO APAREZCA POR ENCIMA DE MENU
        Me.Top = frmMenu.Top
        Me.Left = frmMenu.Left
        '..........................................................................
        txt_FechaDesde.Text = sFechaDesde
        txt_FechaHasta.Text = sFechaHasta
        Cargar_Criterios_Confirmar_Combo()

        Sacar_Maquinas_Transmisor_Combo_ToolStrip(cbMaquinas)

        ' With a drive already remembered, the machine is picked by matching indice2 to it,
        ' ignoring case; otherwise it is picked by name against Maquina and the drive is taken
        ' from that item. When nothing matches, no machine is selected and Unidad_Cronicas keeps
        ' its value.
        If Unidad_Cronicas <> "" Then
            For x = 0 To cbMaquinas.Items.Count - 1
                indice = cbMaquinas.Items(CShort(x))
                If UCase(indice.indice2) = UCase(Unidad_Cronicas) Then
                    cbMaquinas.SelectedIndex = x
                    Exit For
                End If
            Next
        Else
            For x = 0 To cbMaquinas.Items.Count - 1
                indice = cbMaquinas.Items(CShort(x))
                If UCase(indice.nombre) = UCase(Maquina) Then
                    cbMaquinas.SelectedIndex = x
                    ' cbMaquinas_Click also writes Unidad_Cronicas when SelectedIndex changes, so
                    ' both paths leave the same value.
                    Unidad_Cronicas = CStr(cbMaquinas.SelectedItem.indice2)
                    Exit For
                End If
            Next
        End If


        cb_Refresh.Items.Clear()
        ' Items 0 to 10 are refresh periods in minutes, and each index equals its minutes; 0 means
        ' no automatic scan. cb_Refresh_TextChanged does nothing while the combo is disabled, and
        ' btnBuscar_Click enables it.
        For y = 0 To 10
            cb_Refresh.Items.Add(New addLista(Trim(CStr(y)), (y), 0))
        Next
        cb_Refresh.SelectedIndex = 0

        StatusStrip_MYSQL.Text = User_MySQL
        StatusStrip_PLA_TEXT.Text = "Planificados: 0"
        StatusStrip_FIN_TEXT.Text = "Confirmados: 0"
        StatusStrip_ENV_TEXT.Text = "Enviados: 0"
        StatusStrip_SIN_TEXT.Text = "Sin confirmar: 0"

        ' False makes the first search add the Confirmar and Enviar columns; the timer stays off
        ' until a period above 0 is chosen.
        bBtnConfirmar = False
        TimerFIN.Enabled = False
    End Sub

    ''' <summary>
    ''' The codes are read back by Filtrar_Criterios_Confirmar: 2 and 7 test idEstado, 53 and 54
    ''' test whether usrEnvio is blank, and 0 skips filtering.
    ''' </summary>
    Public Sub Cargar_Criterios_Confirmar_Combo()

        cbCriterios.Items.Clear()

        cbCriterios.Items.Add(New addLista("Todos", 0, 0))
        cbCriterios.Items.Add(New addLista("Enviados", 53, 0))
        cbCriterios.Items.Add(New addLista("Sin Enviar", 54, 0))
        cbCriterios.Items.Add(New addLista("Sin Confirmar", 2, 0))
        cbCriterios.Items.Add(New addLista("Confirmados", 7, 0))

        cbCriterios.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Hides or shows each row by the chosen criterion and passes the result to Mostrar_Fila. The
    ''' current cell is cleared first because a DataGridView will not hide the row holding it.
    ''' Example: with criterion 53, a row whose usrEnvio is blank after Trim is hidden.
    ''' </summary>
    Public Sub Filtrar_Criterios_Confirmar()
        Dim x As Short
        Dim bVisible As Boolean

        Dim indice As Object
        ' Que quede marcado la primera fila celda
        dgvPla.CurrentCell = Nothing

        For x = 0 To dgvPla.RowCount - 1
            bVisible = True
            indice = cbCriterios.SelectedItem.indice

            Select Case indice
                Case 2
                    ' SIN CONFIRMAR
                    If CInt(dgvPla("idEstado", x).Value) = 7 Then
                        bVisible = False
                    End If

                Case 7
                    'CONFIRMADOS
                    If CInt(dgvPla("idEstado", x).Value) <> 7 Then
                        bVisible = False
                    End If
                Case 53
                    If Trim(dgvPla("usrEnvio", x).Value) = "" Then
                        bVisible = False
                    End If
                Case 54
                    If Trim(dgvPla("usrEnvio", x).Value) <> "" Then
                        bVisible = False
                    End If
            End Select
            Mostrar_Fila(dgvPla, x, bVisible)
        Next
    End Sub

    ''' <summary>
    ''' Warns about unsaved redactor changes, reloads the grid, applies the criterion, updates
    ''' counts and then sets up the button columns, file names, chronicle scan and column hiding in
    ''' that order. File names must exist before the scan can match them.
    ''' </summary>
    Private Sub btnBuscar_Click(sender As Object, e As EventArgs) Handles btnBuscar.Click
        Dim x, xx As Short
        Dim Col As DataGridViewButtonColumn


        Dim bCambioRedactor As Boolean = False

        ' CHECK SI SE HA CAMBIADO ALGUN REDACTOR Y NO SE HA GRABADO
        sFechaDesde = txt_FechaDesde.Text
        sFechaHasta = txt_FechaHasta.Text

        ' Both columns come from the same PLA.idRedactor field, so they differ only after
        ' idRedactorNew has been changed in the grid.
        For xx = 0 To dgvPla.RowCount - 1
            If Trim(dgvPla("idRedactor", xx).Value) <> Trim(dgvPla("idRedactorNew", xx).Value) Then
                bCambioRedactor = True
            End If
        Next

        If bCambioRedactor Then
            SiNo = MsgBox("SE HAN REALIZADO CAMBIOS Y NO SE HAN GRABADO" + vbCr + vbCr + _
                          "¿ DESEAS REALIZAR OTRA CONSULTA SIN GRABAR ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "")
            ' 7 is the No answer; No is also the default button, so by default the search is
            ' cancelled.
            If SiNo = 7 Then
                Exit Sub
            End If
        End If


        Me.Cursor = Cursors.WaitCursor

        ' A new DataSource replaces every row, so earlier FIN marks and button texts are lost and
        ' must be rebuilt below.
        Sacar_Planificacion_Confirmados(dgvPla)

        ' Aplicar los criterios
        Select Case cbCriterios.SelectedItem.indice


            Case 0
            ' TODOS

            Case Else
                Filtrar_Criterios_Confirmar()

        End Select

        Rellenar_Barra_Estado()

        ' SIN HECHO CAMBIO NO DEBES DE PODER ENVIAR
        x = -1
        For xx = 0 To dgvPla.ColumnCount - 1
            If dgvPla.Columns(xx).Name = "TP" Then
                x = xx
                Exit For
            End If
        Next
        ' The button columns are not generated from the data, so they survive later rebinding; the
        ' flag stops them from being added a second time.
        If bBtnConfirmar = False Then
            dgvPla.CurrentCell = Nothing
            Crear_ButtomColumn_Datagrid(dgvPla, "btnConfirmar", x, 90)
            Crear_ButtomColumn_Datagrid(dgvPla, "btnEnviar", x + 1, 90)

            dgvPla.Columns("btnConfirmar").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            dgvPla.Columns("btnEnviar").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            dgvPla.Columns("btnEnviar").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

            dgvPla.Columns("btnEnviar").DefaultCellStyle.Font = New Font("Microsoft Sans Serif", 20, FontStyle.Bold)

            Col = dgvPla.Columns("btnEnviar")
            Col.UseColumnTextForButtonValue = True
            Col.Text = "Enviar"
            Col.FlatStyle = FlatStyle.System

            Col.DefaultCellStyle.ForeColor = ColorTranslator.FromHtml("#cb0032")
            Col.DefaultCellStyle.Font = New Font("Microsoft Sans Serif", 20, FontStyle.Bold)

            Col = dgvPla.Columns("btnConfirmar")

            Col.UseColumnTextForButtonValue = True
            Col.Text = "Confirmar"
            bBtnConfirmar = True
        End If

        ' Button text is written per row because new rows from each search start with empty cells.
        For x = 0 To dgvPla.RowCount - 1
            dgvPla("btnConfirmar", x).Value = "Confirmar"
            dgvPla("btnEnviar", x).Value = "Enviar"
        Next

        ' Enviar ends up in a 12-point font on every search, after the 20-point setting above.
        dgvPla.Columns("btnEnviar").DefaultCellStyle.Font = New Font("Microsoft Sans Serif", 12, FontStyle.Bold)
        ' Rellenar Nombre Fichero
        Rellenar_Nombre_Fichero(dgvPla)

        btn_Excel.Enabled = True
        Me.Cursor = Cursors.Default

        lblTituloRefresh.Enabled = True
        lblTituloMinutos.Enabled = True
        cb_Refresh.Enabled = True

        ' DATEGRIDVIEW REFRESCO DE CRONICAS
        If cb_Refresh.SelectedIndex >= 0 Then
            If cb_Refresh.SelectedItem.indice > 0 Then
                dgvPla.Columns("Refresh").Visible = True
                Recorrer_Directorio_Cronicas()
            End If
        End If

        ' OCULTAR COLUMNAS DE TARIFAS A USUARIO SIN NIVEL
        Select Case Nivel_Usuario
            Case 99
                ' Superman
            Case Else
                ' Ocultar columnas pre-importe hacia adelante
                For X = 0 To dgvPla.ColumnCount - 1
                    If UCase(dgvPla.Columns(X).Name) = "NBCOMPE" Then
                        For xx = (X + 1) To dgvPla.ColumnCount - 1
                            Select Case UCase(dgvPla.Columns(xx).Name)
                                Case "BTNENVIAR"
                                Case "BTNCONFIRMAR"
                                Case Else
                                    dgvPla.Columns(xx).Visible = False
                            End Select
                        Next

                        Exit For
                    End If
                Next

        End Select


        dgvPla.ClearSelection()
    End Sub

    ''' <summary>
    ''' Runs the query and formats the grid. The two ? placeholders are bound by position, so the
    ''' FechaDesde and FechaHasta values must be added in that order. Formatear_Fechas turns the
    ''' text boxes from D-M-A to AMD, to match the yyyymmdd text that the Dia expression reads from
    ''' PLA.Fecha.
    ''' </summary>
    Public Sub Sacar_Planificacion_Confirmados(dgv As DataGridView)
        Dim sql As String
        Dim dataSet As New DataSet

        sql = ""
        sql = Sacar_Query_Confirmados(1)

        odbcAdapter = New OdbcDataAdapter(sql, odbcMysql)
        odbcAdapter.SelectCommand.Parameters.AddWithValue("@FechaDesde", Formatear_Fechas(txt_FechaDesde.Text, "D-M-A", "AMD"))
        odbcAdapter.SelectCommand.Parameters.AddWithValue("@FechaHasta", Formatear_Fechas(txt_FechaHasta.Text, "D-M-A", "AMD"))

        Try
            odbcAdapter.Fill(dataSet)
            dgv.DataSource = dataSet.Tables(0).DefaultView
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Exit Sub
        End Try
        dgv.RowHeadersVisible = False
        dgv.AllowUserToAddRows = False ' oculta la última línea de la cuadrícula
        dgv.AllowUserToDeleteRows = False
        dgv.AllowUserToOrderColumns = False
        dgv.ReadOnly = True

        ' These names must match the aliases in Sacar_Query_Confirmados; renaming an alias there
        ' makes these lookups fail.
        dgv.Columns("Estado").Width = 20
        dgv.Columns("Enviado").Width = 20
        dgv.Columns("Refresh").Width = 20


        dgv.Columns("Dia").Width = 75
        dgv.Columns("Hora").Width = 40
        dgv.Columns("nbLoc").Width = 150
        dgv.Columns("nbVis").Width = 150
        dgv.Columns("nbColaborador").Width = 200
        dgv.Columns("nbRedactor").Width = 150
        dgv.Columns("TP").Width = 20
        dgv.Columns("nbCompe").Width = 300
        dgv.Columns("nbProducto").Width = 200
        dgv.Columns("nbCliente").Width = 200

        dgv.Columns("Localidad").Visible = False
        dgv.Columns("Provincia").Visible = False


        dgv.Columns("Estado").HeaderText = "Estado"
        dgv.Columns("Enviado").HeaderText = "Enviado"
        dgv.Columns("Refresh").HeaderText = "FIN"

        dgv.Columns("Estado").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        dgv.Columns("Enviado").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        dgv.Columns("TP").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        dgv.Columns("Dia").DefaultCellStyle.BackColor = Color.WhiteSmoke
        dgv.Columns("Hora").DefaultCellStyle.BackColor = Color.WhiteSmoke
        dgv.Columns("nbLoc").DefaultCellStyle.BackColor = Color.WhiteSmoke
        dgv.Columns("nbVis").DefaultCellStyle.BackColor = Color.WhiteSmoke

        dgv.Columns("nbVis").Frozen = True

        ' The FIN column stays hidden until a refresh period above 0 is chosen.
        dgv.Columns("Refresh").Visible = False
        dgv.ClearSelection()

    End Sub

    ''' <summary>
    ''' Planificados counts every row, hidden or not; the other three counts take only visible rows.
    ''' Example: 10 rows with the Confirmados filter leaving 4 visible gives Planificados 10,
    ''' Confirmados 4, Sin confirmar 0.
    ''' </summary>
    Public Sub Rellenar_Barra_Estado()
        Dim x, y As Short
        Dim Clr As Short = 0
        Dim Env As Short = 0
        Dim Fin As Short = 0
        Dim Sin As Short = 0

        StatusStrip_PLA_TEXT.Text = "Planificados: " + Trim(CStr(dgvPla.RowCount))

        For x = 0 To dgvPla.RowCount - 1
            If dgvPla.Rows(x).Visible = True Then
                If dgvPla("idEstado", x).Value = "7" Then
                    Clr = Clr + 1
                Else
                    Sin = Sin + 1
                End If

                If Trim(dgvPla("usrEnvio", x).Value) <> "" Then
                    Env = Env + 1
                End If

            End If
        Next

        StatusStrip_FIN_TEXT.Text = "Confirmados: " + Trim(CStr(Clr))
        StatusStrip_ENV_TEXT.Text = "Enviados: " + Trim(CStr(Env))
        StatusStrip_SIN_TEXT.Text = "Sin confirmar: " + Trim(CStr(Sin))


    End Sub

    ''' <summary>
    ''' Builds the select used by the search. Columns such as Refresh, FicheroRTF, CronicaRefresh,
    ''' ordenExcel and Excluido come back as constants and are filled or read on the client side.
    ''' idRedactor is selected twice so that one copy can be edited and compared with the other.
    ''' </summary>
    Public Function Sacar_Query_Confirmados(iTipo As Int16)
        Dim sql As String

        sql = " SELECT DISTINCT "
        sql = sql + " CASE PLA.idEspecial "
        sql = sql + "    WHEN 1 THEN 'E'"
        sql = sql + "    WHEN 2 THEN 'E'"
        sql = sql + "    ELSE        ' '"
        sql = sql + "  END as Estado"

        sql = sql + ", CASE PLA.usrEnvio "
        ' Any usrEnvio other than the empty string becomes '@', which RowPrePaint colours.
        sql = sql + "    WHEN '' THEN ''"
        sql = sql + "    ELSE        '@'"
        sql = sql + "  END as Enviado"

        sql = sql + ", '' as Refresh"

        ' Reorders the yyyymmdd text in Fecha into dd-mm-yyyy for display.
        sql = sql + ", CONCAT(SUBSTRING(PLA.Fecha,7,2) ,'-', SUBSTRING(PLA.Fecha,5,2), '-' , SUBSTRING(PLA.Fecha,1,4)) AS Dia"
        sql = sql + ", PLA.Hora"

        sql = sql + ", PLA.nbLoc"
        sql = sql + ", PLA.nbVis"

        sql = sql + ", CASE PLA.idTipoProducto "
        sql = sql + "    WHEN 1 THEN 'C'"
        sql = sql + "    WHEN 2 THEN 'F'"
        sql = sql + "    ELSE        '?'"
        sql = sql + "  END as TP"

        sql = sql + ", IFNULL(DOC.nbDoc,'') as nbRedactor"

        sql = sql + ", PLA.Localidad"
        sql = sql + ", PLA.Provincia"

        sql = sql + ", nbProducto"
        sql = sql + ", nbCliente"

        sql = sql + ", CONCAT(Apellido1 ,' ', Apellido2 ,', ', Nombre) as nbColaborador"
        sql = sql + ", IFNULL(COL.Movil,'') as MovilColaborador"

        sql = sql + ", PLA.Observaciones"

        sql = sql + ", IFNULL(COM.nbCompe,'') as nbCompe"

        sql = sql + ", PLA.idLoc"
        sql = sql + ", PLA.idVis"

        sql = sql + ", PLA.siglasProducto"
        sql = sql + ", PLA.idCompe"

        sql = sql + ", 0 as Excluido"

        sql = sql + ", PLA.idPlanificacion"
        sql = sql + ", PLA.idEstado"
        sql = sql + ", PLA.Fecha"
        sql = sql + ", PRO.idTipoProducto"

        sql = sql + ", PLA.idCliente"

        sql = sql + ", PLA.idCal"
        sql = sql + ", PLA.idRedactor as idRedactor"

        sql = sql + ", PLA.idRedactor as idRedactorNew"
        sql = sql + ", PLA.idEspecial as idEspecial"

        sql = sql + ", PLA.PrecioCli as PrecioCli"
        sql = sql + ", PLA.PrecioColab as PrecioColab"

        sql = sql + ", PLA.usrEnvio as usrEnvio"


        sql = sql + ", '' as FicheroRTF"
        sql = sql + ", '' as CronicaRefresh"

        sql = sql + ", IFNULL(COL.Firma,0) as Firma"

        sql = sql + ", IFNULL(DEP.abrConcepto,'') as abrDeporte"

        sql = sql + ", '' as ordenExcel"

        sql = sql + " FROM Agencia_Planificacion PLA"
        ' A competition joins only when its idEstado is 0 and opcAgencia is below 2; otherwise
        ' nbCompe is '' and the sport, which joins through COM, is '' too.
        sql = sql + " LEFT OUTER JOIN Competiciones     COM ON COM.idCompe = PLA.idCompe AND COM.idEstado = 0 AND COM.opcAgencia < 2"
        sql = sql + " LEFT OUTER JOIN Agencia_Clientes  CLI ON CLI.idCliente = PLA.idCliente"
        sql = sql + " LEFT OUTER JOIN Agencia_Productos PRO ON PRO.siglasProducto = PLA.siglasProducto"
        sql = sql + " LEFT OUTER JOIN Conceptos         DEP ON DEP.idConcepto = COM.idDeporte AND DEP.idTipo = 4"
        sql = sql + " LEFT OUTER JOIN Agencia_Colaboradores COL ON COL.idColaborador = PLA.idColaborador"
        sql = sql + " LEFT OUTER JOIN Documentadores DOC ON DOC.idDoc = PLA.idRedactor"

        sql = sql + " WHERE idPlanificacion > 0"

        ' ESTADO
        sql = sql + "   AND PLA.Fecha BETWEEN ? AND ?"
        ' Rows with state 0 never appear in this list.
        sql = sql + "   AND PLA.idEstado > 0"

        ' ORDENACION
        sql = sql + " ORDER BY Fecha, Hora, nbLoc, nbVis, idCompe"

        Sacar_Query_Confirmados = sql

    End Function

    ''' <summary>
    ''' Column header clicks, with row index -1, are ignored. The clicked row and the confirm option
    ''' go into shared variables before either action runs.
    ''' </summary>
    Private Sub dgvPla_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvPla.CellClick
        Dim sql As String
        Dim iRet As Integer
        Dim cmd As Odbc.OdbcCommand
        Dim msg As String

        If e.RowIndex < 0 Then Exit Sub
        iRowPla = e.RowIndex
        iOpcion_Servicios = OPC_CONFIRMAR

        Select Case UCase(dgvPla.Columns(e.ColumnIndex).Name)
            Case "BTNENVIAR"


                ' Enviar la orden de publicación
                frmMAIL = New frmEnvios
                frmMAIL.ShowDialog()
                frmMAIL = Nothing
            Case "BTNCONFIRMAR"

                ' A confirmed row (7) can go back to planned (1) after a Yes (6); a planned row
                ' (1) can be confirmed without sending. Other states do nothing. The grid cell is
                ' set to 1 before the UPDATE runs, so if the UPDATE fails the grid still shows 1
                ' until the next search.
                Select Case dgvPla("idEstado", e.RowIndex).Value

                    Case 7
                        SiNo = MsgBox("SERVICIO REALIZADO" + vbCr + vbCr + " ¿ DESEA CAMBIARLO A ESTADO PLANIFICADO (amarillo) ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "")
                        If SiNo = 6 Then

                            dgvPla("idEstado", e.RowIndex).Value = 1
                            ' Preparar update
                            sql = "UPDATE Agencia_Planificacion"
                            sql = sql + " SET idEstado = 1"
                            sql = sql + " WHERE idPlanificacion = ?"

                            Try
                                cmd = New Odbc.OdbcCommand(sql, odbcMysql)
                                ' The id is sent as trimmed text and bound to the only ? by
                                ' position.
                                cmd.Parameters.AddWithValue("@idPlanificacion", Trim(CStr(dgvPla("idPlanificacion", e.RowIndex).Value)))
                                iRet = cmd.ExecuteNonQuery
                                cmd = Nothing
                            Catch ex As Exception
                                cmd = Nothing
                                msg = "sql = " + Trim(sql) + ", Err: " + ex.ToString
                                MsgBox(msg)
                                Exit Sub
                            End Try

                        End If

                    Case 1
                        SiNo = MsgBox(" ¿ DESEA CONFIRMAR ESTE SERVICIO SIN ENVIAR ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "")
                        If SiNo = 6 Then
                            Confirmar_Servicio_Planificado(dgvPla, False, "")

                        End If
                End Select

        End Select
        dgvPla.ClearSelection()

    End Sub

    Private Sub dgvPla_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvPla.CellContentClick

    End Sub


    ''' <summary>
    ''' Draws the check and mail pictures on the button cells each time those cells are painted.
    ''' </summary>
    Private Sub dgvPla_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs) Handles dgvPla.CellPainting

        Dim s As String = UCase(dgvPla.Columns(e.ColumnIndex).Name)

        Select Case s
            Case "BTNCONFIRMAR"
                dgvPla.Columns(e.ColumnIndex).DefaultCellStyle.ForeColor = ColorTranslator.FromHtml("#cb0032")
                Meter_Imagen_en_Boton_DatagridView(dgvPla, e, PictureBoxChecked)

            Case "BTNENVIAR"

                Meter_Imagen_en_Boton_DatagridView(dgvPla, e, PictureBoxMail)
            Case Else

        End Select


    End Sub

    ''' <summary>
    ''' Colours cells from row values before each row is drawn: a red Estado when Excluido is not 0,
    ''' orange-red FIN when the scan found the file, and Estado by state 1 or 7. TP and Enviado are
    ''' coloured by their codes. The query returns Excluido as 0, so the red marker appears only if
    ''' that cell is changed elsewhere.
    ''' </summary>
    Private Sub dgvPla_RowPrePaint(sender As Object, e As DataGridViewRowPrePaintEventArgs) Handles dgvPla.RowPrePaint
        Dim indice As Object

        If dgvPla("Excluido", e.RowIndex).Value <> 0 Then
            dgvPla("Estado", e.RowIndex).Style.BackColor = ColorTranslator.FromHtml("#FF0000")
            dgvPla("Estado", e.RowIndex).Style.ForeColor = Color.White
        End If

        If dgvPla("CronicaRefresh", e.RowIndex).Value = "FIN" Then
            dgvPla("Refresh", e.RowIndex).Style.BackColor = Color.OrangeRed
        Else
            dgvPla("Refresh", e.RowIndex).Style.BackColor = Color.White
        End If

        If dgvPla("idPlanificacion", e.RowIndex).Value <> 0 Then
            indice = dgvPla("idEstado", e.RowIndex).Value
            Select Case indice
                Case 1
                    dgvPla("Estado", e.RowIndex).Style.BackColor = ColorTranslator.FromHtml("#FFFF00")
                Case 7
                    dgvPla("Estado", e.RowIndex).Style.BackColor = ColorTranslator.FromHtml("#00FF00")
            End Select
        End If

        indice = dgvPla("TP", e.RowIndex).Value
        Select Case indice
            Case "C"
                dgvPla("TP", e.RowIndex).Style.BackColor = Color.Coral

            Case "F"
                dgvPla("TP", e.RowIndex).Style.BackColor = Color.LightBlue
        End Select


        indice = dgvPla("Enviado", e.RowIndex).Value
        Select Case indice
            Case "@"
                dgvPla("Enviado", e.RowIndex).Style.BackColor = ColorTranslator.FromHtml("#00FF00")
        End Select

    End Sub

    ''' <summary>
    ''' Handles both the click and the selection change, so Unidad_Cronicas always follows the
    ''' chosen machine.
    ''' </summary>
    Private Sub cbMaquinas_Click(sender As Object, e As EventArgs) Handles cbMaquinas.Click, cbMaquinas.SelectedIndexChanged
        If cbMaquinas.SelectedIndex < 0 Then Exit Sub
        Unidad_Cronicas = CStr(cbMaquinas.SelectedItem.indice2)
    End Sub

    Private Sub txt_Refresh_LostFocus(sender As Object, e As EventArgs)
        If chkRefresh.Checked = False Then
            MsgBox("DEBES DE ACTIVAR EL CHECK PARA QUE FUNCIONE EL REGRESCO", MsgBoxStyle.Information, "")
        End If
    End Sub

    ''' <summary>
    ''' Rescans the chronicle folder every TimerFIN.Interval, which cb_Refresh_TextChanged sets.
    ''' </summary>
    Private Sub TimerFIN_Tick(sender As Object, e As EventArgs) Handles TimerFIN.Tick
        Recorrer_Directorio_Cronicas()
    End Sub

    ''' <summary>
    ''' Builds the chronicle file name a row expects to find. Only TP values C, R and PR get one,
    ''' and this form's query produces C but neither R nor PR. Example: nbLoc "Alfa", nbVis "Beta",
    ''' idCliente 12 gives "Alfa - Beta_[0012].rtf".
    ''' </summary>
    Public Sub Rellenar_Nombre_Fichero(dgv As DataGridView)
        Dim y As Short
        Dim indice As Object
        Dim sFichero As String

        For y = 0 To dgv.RowCount - 1
            indice = dgv("TP", y).Value

            If indice = "C" OrElse indice = "R" OrElse indice = "PR" Then
                sFichero = ""

                indice = dgv("TP", y).Value
                If indice = "PR" Then
                    sFichero = sFichero & "Previa_"
                End If

                ' NOMBRE DE LOCALIDAD
                sFichero = sFichero & Trim(dgv("nbLoc", y).Value) & " - " & Trim(dgv("nbVis", y).Value)

                ' NOMBRE DEL CLIENTE
                sFichero = sFichero & "_[" & String.Format("{0:0000}", CInt(dgv("idCliente", y).Value)) & "].rtf"

                dgv("FicheroRTF", y).Value = sFichero

            End If
        Next
    End Sub

    ''' <summary>
    ''' Lists the top-level .rtf files in Unidad_Cronicas\Cronicas\Finalizadas\ and marks FIN on the
    ''' first unconfirmed row whose FicheroRTF equals a file name. Marks are never cleared here,
    ''' only by a new search. A missing folder makes GetFiles throw before any row is marked.
    ''' </summary>
    Public Sub Recorrer_Directorio_Cronicas()
        Dim x, y As Short
        Dim sRutaFinalizadas As String = "\Cronicas\Finalizadas\"
        Dim archivo As String
        Dim total, totalWrite As Long

        If cbMaquinas.SelectedIndex < 0 Then Exit Sub

        total = 0
        totalWrite = 0
        lstFic.Items.Clear()
        For Each archivo In My.Computer.FileSystem.GetFiles(Unidad_Cronicas + "\Cronicas\Finalizadas\", FileIO.SearchOption.SearchTopLevelOnly, "*.rtf")
            lstFic.Items.Add(System.IO.Path.GetFileName(archivo))
        Next
        ' COMPARAR LOS FICHEROS CON LOS DE PLANIFICACION
        For x = 0 To lstFic.Items.Count - 1
            For y = 0 To dgvPla.RowCount - 1
                ' Confirmed rows are skipped, so a finished file only marks services still waiting
                ' for confirmation.
                If CShort(dgvPla("idEstado", y).Value) <> 7 Then
                    If CStr(lstFic.Items.Item(x).ToString) = dgvPla("FicheroRTF", y).Value Then
                        dgvPla("CronicaRefresh", y).Value = "FIN"
                        Exit For
                    End If
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' Builds a sort key for each row, sorts the grid by it and exports the grid to an .xls file
    ''' named after the dates.
    ''' </summary>
    Private Sub btn_Excel_Click(sender As Object, e As EventArgs) Handles btn_Excel.Click
        Dim x As Short
        Dim sFichero As String

        For x = 0 To dgvPla.RowCount - 1
            ' The key is idCliente padded to six digits, then Fecha and Hora, so text sorting
            ' groups by client and then by time. Example: client 42 gives "000042_…" and sorts
            ' before client 137, "000137_…".
            dgvPla("ordenExcel", x).Value = String.Format("{0:000000}", CInt(dgvPla("idCliente", x).Value)) + "_" + dgvPla("Fecha", x).Value + "_" + dgvPla("Hora", x).Value
        Next

        ' This re-sorts the grid on screen, and the order stays after the export.
        ' Mono's grid keeps the current row's ordenExcel uncommitted, so the sort would leave it in place.
        dgvPla.BindingContext(dgvPla.DataSource).EndCurrentEdit()
        dgvPla.Sort(dgvPla.Columns("ordenExcel"), System.ComponentModel.ListSortDirection.Ascending)

        sFichero = "c:\Drasara\Doc\AGE_Confirmados"
        sFichero = sFichero + "_" & txt_FechaDesde.Text
        ' The second date is added to the file name only when it differs from the first.
        If txt_FechaDesde.Text <> txt_FechaHasta.Text Then
            sFichero = sFichero + "_" & txt_FechaHasta.Text
        End If
        sFichero = sFichero + ".xls"

        Sacar_Excel_Redactores_Clientes(dgvPla, sFichero, 2)

        MsgBox("FICHERO GENERADO" + vbCr + vbCr + sFichero, MsgBoxStyle.Information, "")

    End Sub

    Private Sub cb_Refresh_Click(sender As Object, e As EventArgs) Handles cb_Refresh.Click

    End Sub

    ''' <summary>
    ''' A period above 0 starts TimerFIN at minutes times 60000 ms (5 gives 300000 ms), shows FIN
    ''' and scans at once; 0 stops the timer and hides the column. Before the first search the grid
    ''' has no Refresh column, so hiding it is inside a Try.
    ''' </summary>
    Private Sub cb_Refresh_TextChanged(sender As Object, e As EventArgs) Handles cb_Refresh.TextChanged
        ' REFRESCO DE CRONICAS
        ' CAMBIO DE MAQUINA
        If cb_Refresh.Enabled = False Then Exit Sub

        If cb_Refresh.SelectedIndex < 0 Then
            TimerFIN.Enabled = False
            Try
                dgvPla.Columns("Refresh").Visible = False
            Catch ex As Exception

            End Try

            Exit Sub
        Else
            TiempoTotalRefresh = CInt(cb_Refresh.SelectedItem.indice)

            If TiempoTotalRefresh <= 0 Then
                TimerFIN.Enabled = False
                dgvPla.Columns("Refresh").Visible = False
            Else
                TimerFIN.Interval = TiempoTotalRefresh * 60000
                TimerFIN.Enabled = True
                dgvPla.Columns("Refresh").Visible = True
                Recorrer_Directorio_Cronicas()
            End If

        End If

    End Sub


End Class
