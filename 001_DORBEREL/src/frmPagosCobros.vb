' Lists the month-year activity of clients or collaborators taken from the Agencia_Planificacion
' table over ODBC, shows the detail of each person's services, and lets the user edit the billing
' and payment fields of one service. Three combo boxes form a cascade: cbFacturacion picks the
' kind of person, cbTiposFAC picks the date field, and cb_opcion picks whether to list everyone or
' only those with services. Each change in that cascade ends in Sacar_Pagos_Cobros, which
' validates the month range and fills dgvFac. A click on a dgvFac row fills dgvDet through
' Mostrar_Datos_Cliente or Mostrar_Datos_Colaborador. A click on a dgvDet row loads the edit
' fields, and btnModificar writes them back and reloads the detail. The date range, the selected
' row indexes and the datos_Servicio record are shared variables that are not declared in this
' class, and the routines depend on one another having set them first.
Imports System.Data.Odbc
Public Class frmPagosCobros

    Private Sub frmPagosCobros_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Opens the form at the same screen position as frmMenu.
        Me.Top = frmMenu.Top
        Me.Left = frmMenu.Left
        
        ' On first use the range comes from sFechaHoy: characters 5-6, a dash, then characters
        ' 1-4. A value laid out as AAAAMM... therefore becomes MM-AAAA, the 7-character month-year
        ' form that Fecha_Correcta checks later. Sacar_Pagos_Cobros writes the last searched range
        ' back into sDesdeI and sHastaI, so reopening the form restores it.
        If sDesdeI = "" Then
            sDesdeI = Mid(sFechaHoy, 5, 2) & "-" & Mid(sFechaHoy, 1, 4)
            sHastaI = sDesdeI
        End If
        If sHastaI = "" Then sHastaI = sDesdeI

        txt_FechaDesde.Text = sDesdeI
        txt_FechaHasta.Text = sHastaI

        cbFacturacion.Items.Clear()
        ' Each addLista item carries a display text and an indice. The code everywhere branches on
        ' indice, not on list position: 1 = all clients, 3 = clients with phone services, 2 =
        ' collaborators, 4 = photographers. Positions and indice values do not line up.
        cbFacturacion.Items.Add(New addLista("Clientes (todos)", 1, 0))
        cbFacturacion.Items.Add(New addLista("Clientes (con servicios telefónico)", 3, 0))
        cbFacturacion.Items.Add(New addLista("Colaboradores", 2, 0))
        cbFacturacion.Items.Add(New addLista("Fotógrafos", 4, 0))
        ' Position 2 holds the item whose indice is 2. Setting it raises
        ' cbFacturacion_SelectedIndexChanged, which cascades through cbTiposFAC and cb_opcion into
        ' a first search. That is why the date boxes are filled above, before this line.
        cbFacturacion.SelectedIndex = 2

        cb_PagarCobrar.Items.Clear()
        cb_PagarCobrar.Items.Add(New addLista("NO", 0, 0))
        cb_PagarCobrar.Items.Add(New addLista("SI", 1, 0))

        cb_PagarKm.Items.Clear()
        ' The blank first entry also has indice 0, so index 0 is blank, 1 is NO and 2 is SI.
        ' dgvDet_CellClick forces index 1 when there are no expenses.
        cb_PagarKm.Items.Add(New addLista(" ", 0, 0))
        cb_PagarKm.Items.Add(New addLista("NO", 0, 0))
        cb_PagarKm.Items.Add(New addLista("SI", 1, 0))

        cb_idTipoPrecio.Items.Clear()
        cb_idTipoPrecio.Items.Add(New addLista("Redactado", 1, 0))
        cb_idTipoPrecio.Items.Add(New addLista("Telefónico", 2, 0))

        StatusStrip_MYsql.Text = User_MySQL

        StatusStrip_BASE.Text = ""
        StatusStrip_IRPF.Text = ""
        StatusStrip_GASTOS.Text = ""
        StatusStrip_PAGAR.Text = ""
        StatusStrip_COL.Text = ""
        StatusStrip_NO.Text = ""


        ' cbFacturacion_SelectedIndexChanged never shows GroupBoxSER and GroupBoxPRE together, so
        ' both boxes share one position.
        GroupBoxPRE.Top = GroupBoxSER.Top

    End Sub

    Private Sub btnBuscar_Click(sender As Object, e As EventArgs) Handles btnBuscar.Click
        Sacar_Pagos_Cobros()

    End Sub
    ''' <summary>
    ''' The order of steps matters. Fields and detail grid are cleared, then the input is validated,
    ''' which also computes sDesdeINC and sHastaINC. Next the range is saved, the column headers are
    ''' rebuilt for the chosen kind, and finally dgvFac is filled. If validation fails, the grids
    ''' stay empty.
    ''' </summary>
    Sub Sacar_Pagos_Cobros()
        Call Limpiar_Campos()
        dgvDet.Rows.Clear()

        If Not Chequear_Datos_Entrada() Then
            Exit Sub
        End If

        ' grabar fechas selecionadas
        sDesdeI = txt_FechaDesde.Text
        sHastaI = txt_FechaHasta.Text
        ' Header texts depend on cbFacturacion, so the columns are rebuilt on every search, not
        ' only once at load.
        Call Cargar_Pagos_Cobros_DataGrid_Cabeceras(dgvFac)

        Select Case cbFacturacion.SelectedItem.indice
            Case 1, 3
                Call Sacar_Pagos_Cobros_Clientes()
            Case 2, 4
                Call Sacar_Pagos_Cobros_Colaboradores()

        End Select

    End Sub
    ''' <summary>
    ''' Fills dgvFac with client name (column 0) and idCliente (column 1). For indice 3 it keeps
    ''' only clients that have at least one Agencia_Servicios row with PrecioTel &gt; 0.
    ''' </summary>
    Sub Sacar_Pagos_Cobros_Clientes()
        Dim sql As String = ""
        Dim dTableC As DataTable
        Dim dAdapCs As OdbcDataAdapter
        Dim i As Integer
        Dim ok As Boolean

        ' Option 1 lists clients that appear in planning rows inside the range; option 2 lists
        ' every client with idCliente > 0.
        Select Case cb_opcion.SelectedItem.indice
            Case 1

                sql = "SELECT  DISTINCT nbCliente"
                sql = sql & ", CLI.idCliente as idCliente"
                sql = sql & " FROM Agencia_Planificacion PLA"
                sql = sql & " LEFT OUTER JOIN Agencia_Clientes CLI ON CLI.idCliente = PLA.idCliente"
                Select Case cbTiposFAC.SelectedItem.indice
                    Case 1
                        ' FechaPago is held as six characters AAAAMM, so it is compared against
                        ' the first six characters of the AAAAMMDD bounds. Fecha is compared with
                        ' the full 8-character bounds. For clients, cbTiposFAC only offers indice
                        ' 2.
                        sql = sql & " WHERE FechaPago BETWEEN '" & Mid(sDesdeINC, 1, 6) & "' AND '" & Mid(sHastaINC, 1, 6) & "'"
                    Case 2
                        sql = sql & " WHERE Fecha BETWEEN '" & sDesdeINC & "' AND '" & sHastaINC & "'"
                End Select
            Case 2
                sql = "SELECT nbCliente"
                sql = sql & ", idCliente"
                sql = sql & " FROM Agencia_Clientes"
                sql = sql & " WHERE idCliente > 0"
        End Select
        ' Both branches end in a WHERE clause, so this condition is joined with AND in either
        ' case.
        sql = sql & " AND PrecioFijo = 0"
        sql = sql & " ORDER BY nbCliente"

        dTableC = New DataTable
        Try
            dAdapCs = New OdbcDataAdapter(sql, odbcMysql)
            dAdapCs.Fill(dTableC)
            dAdapCs.Dispose()
        Catch ex As Exception
            MsgBox(", sqltmp = " & sql & ". Err: " & ex.ToString)
            Exit Sub
        End Try
        dAdapCs = Nothing

        ' With indice 3 this issues one Agencia_Servicios query per client row, so the cost grows
        ' with the number of clients listed.
        For i = 0 To dTableC.Rows.Count - 1
            ok = True

            If cbFacturacion.SelectedItem.indice = 3 Then
                sql = "SELECT * FROM Agencia_Servicios"
                sql = sql & " WHERE idCliente = " & Trim(dTableC.Rows(i).Item("idCliente"))
                sql = sql & "   AND PrecioTel > 0"

                Dim dTableS As DataTable
                Dim dAdapS As OdbcDataAdapter

                dTableS = New DataTable
                Try
                    dAdapS = New OdbcDataAdapter(sql, odbcMysql)
                    dAdapS.Fill(dTableS)
                    dAdapS.Dispose()
                Catch ex As Exception
                    MsgBox(", sqltmp = " & sql & ". Err: " & ex.ToString)
                    Exit Sub
                End Try
                dAdapS = Nothing
                ' A client with no phone-priced service is skipped. Any query error aborts the
                ' whole fill, leaving the rows added so far.
                If dTableS.Rows.Count = 0 Then ok = False
                dTableS = Nothing

            End If

            If ok Then
                dgvFac.Rows.Add()
                ' dgvDet_CellClick and the detail routines read column 1 back as the id of the
                ' selected person.
                dgvFac.Item(0, dgvFac.RowCount - 1).Value = Trim(dTableC.Rows(i).Item("nbCliente"))
                dgvFac.Item(1, dgvFac.RowCount - 1).Value = Trim(dTableC.Rows(i).Item("idCliente"))
            End If

        Next

        dTableC = Nothing


    End Sub

    ''' <summary>
    ''' Fills dgvFac with the collaborator name as "Apellido1 Apellido2, Nombre" (column 0),
    ''' idColaborador (column 1) and the name of the collaborator referenced by idPago (column 2,
    ''' empty when there is none).
    ''' </summary>
    Sub Sacar_Pagos_Cobros_Colaboradores()
        Dim sql As String = ""
        Dim dTable As DataTable
        Dim dAdap As OdbcDataAdapter
        Dim i As Integer

        Select Case cb_opcion.SelectedItem.indice
            Case 1
                sql = "SELECT  DISTINCT CONCAT(COL.Apellido1 ,' ', COL.Apellido2 ,', ', COL.Nombre) as nbColaborador"
                sql = sql & ", COL.idColaborador as idColaborador"
                ' IFNULL turns a missing idPago match into an empty string. An empty column 2 is
                ' what dgvFac_CellFormatting and Mostrar_Datos_Colaborador test for.
                sql = sql & ", IFNULL(CONCAT(COLAUX.Apellido1 ,' ', COLAUX.Apellido2 ,', ', COLAUX.Nombre),'') as nbColaboradorAux"
                sql = sql & " FROM Agencia_Planificacion PLA"
                sql = sql & " LEFT OUTER JOIN Agencia_Colaboradores COL ON COL.idColaborador = PLA.idColaborador"
                sql = sql & " LEFT OUTER JOIN Agencia_Colaboradores COLAUX ON COLAUX.idColaborador = PLA.idPago"
                Select Case cbTiposFAC.SelectedItem.indice
                    Case 1
                        sql = sql & " WHERE FechaPago BETWEEN '" & Mid(sDesdeINC, 1, 6) & "' AND '" & Mid(sHastaINC, 1, 6) & "'"
                    Case 2
                        sql = sql & " WHERE Fecha BETWEEN '" & sDesdeINC & "' AND '" & sHastaINC & "'"
                End Select
                ' idEstado = 7 is the same state filter used by every detail query and update in
                ' this class. Rows in other states never appear or change here.
                sql = sql & "   AND PLA.idEstado = 7"
            Case 2
                sql = "SELECT  CONCAT(COL.Apellido1 ,' ', COL.Apellido2 ,', ', COL.Nombre) as nbColaborador"
                sql = sql & ", COL.idColaborador"
                sql = sql & ", IFNULL(CONCAT(COLAUX.Apellido1 ,' ', COLAUX.Apellido2 ,', ', COLAUX.Nombre), '') as nbColaboradorAux"
                sql = sql & " FROM Agencia_Colaboradores COL"
                sql = sql & " LEFT OUTER JOIN Agencia_Colaboradores COLAUX ON COLAUX.idColaborador = COL.idPago"
                sql = sql & " WHERE COL.idColaborador > 0"

        End Select
        ' In option 2 this AND joins the "idColaborador > 0" clause; in option 1 it joins the date
        ' clause.
        sql = sql & "   AND COL.Historico = 0"
        ' Indice 2 lists collaborators of Tipo 1 or 3; any other value, which here is only 4,
        ' lists Tipo 2 or 3. Tipo 3 therefore appears in both lists.
        Select Case cbFacturacion.SelectedItem.indice
            Case 2
                sql = sql & " AND COL.Tipo IN(1, 3)"
            Case Else
                sql = sql & " AND COL.Tipo IN(2, 3)"
        End Select
        sql = sql & " ORDER BY nbColaborador"

        dTable = New DataTable
        Try
            dAdap = New OdbcDataAdapter(sql, odbcMysql)
            dAdap.Fill(dTable)
            dAdap.Dispose()
        Catch ex As Exception
            MsgBox(", sqltmp = " & sql & ". Err: " & ex.ToString)
            Exit Sub
        End Try
        dAdap = Nothing

        For i = 0 To dTable.Rows.Count - 1
            dgvFac.Rows.Add()
            dgvFac.Item(0, dgvFac.RowCount - 1).Value = Trim(dTable.Rows(i).Item("nbColaborador"))
            dgvFac.Item(1, dgvFac.RowCount - 1).Value = Trim(dTable.Rows(i).Item("idColaborador"))
            dgvFac.Item(2, dgvFac.RowCount - 1).Value = Trim(dTable.Rows(i).Item("nbColaboradorAux"))
        Next

        dTable = Nothing


    End Sub

    ''' <summary>
    ''' Returns True only when a kind and a date type are chosen and both month-years pass
    ''' Fecha_Correcta in order. As a side effect it sets sDesdeINC and sHastaINC to AAAAMMDD
    ''' bounds, which every query and the collaborator update rely on. An empty "hasta" is filled
    ''' with "desde".
    ''' </summary>
    Function Chequear_Datos_Entrada() As Boolean
        Chequear_Datos_Entrada = False

        If cbFacturacion.SelectedIndex < 0 Then
            MsgBox("DEBE DE ELIGIR SI DESEA CONSULTAR CLIENTES o COLABORADORES", MsgBoxStyle.Exclamation, "")
            Exit Function
        End If
        If cbTiposFAC.SelectedIndex < 0 Then
            MsgBox("DEBE DE ELIGIR EL TIPO DE FECHA", MsgBoxStyle.Exclamation, "")
            Exit Function
        End If
        ' chequear fechas
        If Fecha_Correcta(False, "MES-AÑO DESDE", txt_FechaDesde.Text, "MA", 7, "-", True) = False Then
            txt_FechaDesde.Focus() : Exit Function
        End If
        ' A blank end month copies the start month, so a single month can be searched by filling
        ' only the first box.
        If Trim(txt_FechaHasta.Text) = "" Then
            txt_FechaHasta.Text = txt_FechaDesde.Text
        ElseIf Fecha_Correcta(False, "MES-AÑO HASTA", txt_FechaHasta.Text, "MA", 7, "-", True) = False Then
            txt_FechaHasta.Focus() : Exit Function
        End If
        '---> Grabamos fechas en formato AMD
        sDesdeINC = Mid(txt_FechaDesde.Text, 4, 4) & Mid(txt_FechaDesde.Text, 1, 2)
        ' From "MM-AAAA", Mid(4,4) takes AAAA and Mid(1,2) takes MM, giving AAAAMM. Both values
        ' are fixed-width digits, so the plain string comparison below orders them
        ' chronologically.
        sHastaINC = Mid(txt_FechaHasta.Text, 4, 4) & Mid(txt_FechaHasta.Text, 1, 2)
        ' que la hasta no sea menor que la desde
        If sDesdeINC > sHastaINC Then
            MsgBox("MES-AÑO DESDE MAYOR QUE MES-AÑO HASTA ", MsgBoxStyle.Critical, "")
            txt_FechaDesde.Focus() : Exit Function
        End If
        ' Adding day "01" and day "31" turns the months into an AAAAMMDD range that covers whole
        ' months. Because the comparison is on strings, "31" also closes shorter months.
        sDesdeINC = sDesdeINC & "01"
        sHastaINC = sHastaINC & "31"
        Chequear_Datos_Entrada = True
    End Function

    ''' <summary>
    ''' Rebuilds dgvFac as a read-only grid of 52 generic columns named c0..c51. Only the first two
    ''' get headers, which depend on whether clients or collaborators are listed.
    ''' </summary>
    Sub Cargar_Pagos_Cobros_DataGrid_Cabeceras(DataGrid As DataGridView)
        Dim maxColum As Integer = 50
        Dim NColumn As Short
        Dim j As Short

        ' Columns are removed by their names "c0", "c1"…, which this routine and its detail twin
        ' assign. The loop bound is fixed when the loop starts.
        If DataGrid.ColumnCount > 0 Then
            For NColumn = 0 To DataGrid.ColumnCount - 1
                DataGrid.Columns.Remove("c" & Trim(NColumn))
            Next
        End If

        DataGrid.RowHeadersVisible = False

        DataGrid.AllowUserToAddRows = False
        DataGrid.AllowUserToDeleteRows = False
        DataGrid.AllowUserToOrderColumns = False
        DataGrid.ReadOnly = True

        ' j runs 0 to maxColum + 1, i.e. 52 columns, each 70 wide and centred, before the named
        ' columns are adjusted.
        For j = 0 To maxColum + 1
            DataGrid.Columns.Add("c" & Trim(j), "c" & Trim(j))
            DataGrid.Columns(j).Width = 70
            DataGrid.Columns(j).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Next

        ' Only for collaborators is column 0 frozen, so the name stays visible while scrolling
        ' right.
        Select Case cbFacturacion.SelectedItem.indice
            Case 2, 4
                DataGrid.Columns(0).HeaderText = "Colaborador"
                DataGrid.Columns(1).HeaderText = "idColaborador"

                DataGrid.Columns(0).Frozen = True
                DataGrid.Columns(0).Width = 230
                DataGrid.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                DataGrid.Columns(1).DefaultCellStyle.BackColor = Color.SkyBlue

            Case 1, 3
                DataGrid.Columns(0).HeaderText = "Cliente"
                DataGrid.Columns(1).HeaderText = "idCliente"
                DataGrid.Columns(0).Width = 230
                DataGrid.Columns(1).Width = 100
                DataGrid.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                DataGrid.Columns(1).DefaultCellStyle.BackColor = Color.SkyBlue

        End Select


    End Sub
    ''' <summary>
    ''' Rebuilds dgvDet with the same 52 generic columns and gives meaning to columns 0-16. Columns
    ''' 0-8 are for display. Columns 9-16 keep raw values (id, AAAAMMDD date, nbLoc, nbVis, product,
    ''' observations, price type, idPlanificacion) that dgvDet_CellClick and the update routines
    ''' read back.
    ''' </summary>
    Sub Cargar_Pagos_Cobros_Detalle_DataGrid_Cabeceras(DataGrid As DataGridView)
        Dim maxColum As Integer = 50
        Dim NColumn As Short
        Dim j As Short

        If DataGrid.ColumnCount > 0 Then
            For NColumn = 0 To DataGrid.ColumnCount - 1
                DataGrid.Columns.Remove("c" & Trim(NColumn))
            Next
        End If

        DataGrid.RowHeadersVisible = False

        DataGrid.AllowUserToAddRows = False
        DataGrid.AllowUserToDeleteRows = False
        DataGrid.AllowUserToOrderColumns = False
        DataGrid.ReadOnly = True

        For j = 0 To maxColum + 1
            DataGrid.Columns.Add("c" & Trim(j), "c" & Trim(j))
            DataGrid.Columns(j).Width = 70
            DataGrid.Columns(j).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Next

        ' Column 3's header and width follow the kind: Cobrar for indice 1, Tipo for indice 3,
        ' Pagar for 2 and 4.
        DataGrid.Columns(0).HeaderText = "Fecha"
        DataGrid.Columns(1).HeaderText = "Partido"
        DataGrid.Columns(2).HeaderText = "Producto"
        Select Case cbFacturacion.SelectedItem.indice
            Case 1
                DataGrid.Columns(3).HeaderText = "Cobrar"
            Case 3
                DataGrid.Columns(3).HeaderText = "Tipo"
            Case 2, 4
                DataGrid.Columns(3).HeaderText = "Pagar"
        End Select
        DataGrid.Columns(4).HeaderText = "Importe"
        DataGrid.Columns(5).HeaderText = "Fecha Pago"
        DataGrid.Columns(6).HeaderText = "kms"
        DataGrid.Columns(7).HeaderText = "Importe Kms"
        DataGrid.Columns(8).HeaderText = "Pagar Kms"
        Select Case cbFacturacion.SelectedItem.indice
            Case 1, 3
                DataGrid.Columns(9).HeaderText = "idCliente"
            Case 2, 4
                DataGrid.Columns(9).HeaderText = "idColaborador"
        End Select
        DataGrid.Columns(10).HeaderText = "Fecha"
        DataGrid.Columns(11).HeaderText = "nbLoc"
        DataGrid.Columns(12).HeaderText = "nbVis"

        DataGrid.Columns(13).HeaderText = "idTipoProducto"
        DataGrid.Columns(14).HeaderText = "Observaciones"
        DataGrid.Columns(15).HeaderText = "idTipoPrecioCli"
        DataGrid.Columns(16).HeaderText = "idPlanificacion"


        DataGrid.Columns(0).Frozen = True
        DataGrid.Columns(0).Width = 75
        DataGrid.Columns(1).Width = 200
        Select Case cbFacturacion.SelectedItem.indice
            Case 3
                DataGrid.Columns(3).Width = 100
            Case Else
                DataGrid.Columns(3).Width = 35
        End Select
        DataGrid.Columns(4).Width = 50
        DataGrid.Columns(5).Width = 60
        DataGrid.Columns(6).Width = 35
        DataGrid.Columns(8).Width = 35

        DataGrid.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

    End Sub


    ''' <summary>
    ''' Header clicks give RowIndex -1 and are ignored. Otherwise the clicked row is stored and the
    ''' detail grid is rebuilt for that person.
    ''' </summary>
    Private Sub dgvFac_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvFac.CellClick
        If e.RowIndex < 0 Then Exit Sub
        ' iRowItem is shared. The Mostrar_Datos_* routines read dgvFac's id and auxiliary name
        ' from this row, and they run again after each update, so it must still point at the same
        ' person.
        iRowItem = e.RowIndex

        Call Limpiar_Campos()
        dgvDet.Rows.Clear()

        lbl_nbPago.Visible = False
        txt_nbPago.Visible = False

        Select Case cbFacturacion.SelectedItem.indice
            Case 1, 3
                Call Mostrar_Datos_Cliente()
            Case 2, 4
                Call Mostrar_Datos_Colaborador()
        End Select

    End Sub

    ''' <summary>
    ''' Lists one dgvDet row per distinct planning entry of the selected client in the range, for
    ''' product types 1, 5, 2 and 6 in state 7. Each row gets its prices and flags from
    ''' Mostrar_Datos_Servicio. The service count goes to StatusStrip_BASE.
    ''' </summary>
    Sub Mostrar_Datos_Cliente()

        Cargar_Pagos_Cobros_Detalle_DataGrid_Cabeceras(dgvDet)

        Dim sql As String = ""
        ' DISTINCT collapses planning rows that share client, date, nbLoc, nbVis and product.
        ' Mostrar_Datos_Servicio then picks one of those rows for the money fields.
        sql = "SELECT DISTINCT idCliente "
        sql = sql & ", Fecha"
        sql = sql & ", nbLoc"
        sql = sql & ", nbVis"
        sql = sql & ", siglasProducto"
        sql = sql & ", idPlanificacion"

        sql = sql & " FROM Agencia_Planificacion"
        Select Case cbTiposFAC.SelectedItem.indice
            Case 1
                sql = sql & " WHERE FechaPago BETWEEN '" & Mid(sDesdeINC, 1, 6) & "' AND '" & Mid(sHastaINC, 1, 6) & "'"
            Case 2
                sql = sql & " WHERE Fecha BETWEEN '" & sDesdeINC & "' AND '" & sHastaINC & "'"
        End Select
        sql = sql + "   AND idCliente = " + dgvFac.Item(1, iRowItem).Value
        ' Trim on the integers just turns them into the text "1", "5", "2" and "6" inside the IN
        ' list.
        sql = sql & "   AND idTipoProducto IN(" & Trim(1) & "," & Trim(5) & "," & Trim(2) & "," & Trim(6) & ")"
        sql = sql & "   AND idEstado = 7"
        sql = sql & " ORDER BY Fecha"
        Dim dTable As DataTable
        Dim dAdap As OdbcDataAdapter
        Dim i As Integer

        dTable = New DataTable
        Try
            dAdap = New OdbcDataAdapter(sql, odbcMysql)
            dAdap.Fill(dTable)
            dAdap.Dispose()
        Catch ex As Exception
            MsgBox(", sqltmp = " & sql & ". Err: " & ex.ToString)
            Exit Sub
        End Try
        dAdap = Nothing

        For i = 0 To dTable.Rows.Count - 1

            ' Fills the shared datos_Servicio record. It must run before the lines below read its
            ' fields. If the lookup finds no row, the record keeps whatever the previous call left
            ' in it.
            Call Mostrar_Datos_Servicio(dTable.Rows(i))

            dgvDet.Rows.Add()
            dgvDet.Item(0, dgvDet.RowCount - 1).Value = Formatear_Fechas(dTable.Rows(i).Item("Fecha"), "AMD", "D-M-A")
            dgvDet.Item(1, dgvDet.RowCount - 1).Value = dTable.Rows(i).Item("nbLoc") + "-" + dTable.Rows(i).Item("nbVis")
            dgvDet.Item(2, dgvDet.RowCount - 1).Value = dTable.Rows(i).Item("siglasProducto")
            Select Case cbFacturacion.SelectedItem.indice
                Case 1
                    ' Column 3 shows the chkCobrar flag as NO/SI for indice 1, or the price type
                    ' as Redactado/Telefónico for indice 3.
                    Select Case datos_Servicio.chkCobrar
                        Case 0
                            dgvDet.Item(3, dgvDet.RowCount - 1).Value = "NO"
                        Case 1
                            dgvDet.Item(3, dgvDet.RowCount - 1).Value = "SI"
                    End Select
                Case 3
                    Select Case datos_Servicio.TipoPrecioCli
                        Case 1
                            dgvDet.Item(3, dgvDet.RowCount - 1).Value = "Redactado"
                        Case 2
                            dgvDet.Item(3, dgvDet.RowCount - 1).Value = "Telefónico"
                    End Select
            End Select

            dgvDet.Item(4, dgvDet.RowCount - 1).Value = String.Format("{0:0.00}", datos_Servicio.PrecioCli)
            ' FechaPago AAAAMM is shown as MM-AAAA, the same form the edit box and Fecha_Correcta
            ' use.
            dgvDet.Item(5, dgvDet.RowCount - 1).Value = Mid(datos_Servicio.FechaPago, 5, 2) & "-" & Mid(datos_Servicio.FechaPago, 1, 4)
            dgvDet.Item(6, dgvDet.RowCount - 1).Value = Trim(datos_Servicio.Km)
            dgvDet.Item(7, dgvDet.RowCount - 1).Value = String.Format("{0:0.00}", datos_Servicio.Importekm)
            ' Both -1 and 0 display as NO; only 1 displays as SI.
            Select Case datos_Servicio.chkPagarKm
                Case -1
                    dgvDet.Item(8, dgvDet.RowCount - 1).Value = "NO"
                Case 0
                    dgvDet.Item(8, dgvDet.RowCount - 1).Value = "NO"
                Case 1
                    dgvDet.Item(8, dgvDet.RowCount - 1).Value = "SI"
            End Select
            ' Column 13 holds siglasProducto here, while the collaborator view stores
            ' idTipoProducto. Actualizar_Servicios_Cliente uses the value as product initials.
            dgvDet.Item(9, dgvDet.RowCount - 1).Value = Trim(dTable.Rows(i).Item("idCliente"))    ' codigo del cliente
            dgvDet.Item(10, dgvDet.RowCount - 1).Value = Trim(dTable.Rows(i).Item("Fecha"))    ' fecha en formato AMD
            dgvDet.Item(11, dgvDet.RowCount - 1).Value = Trim(dTable.Rows(i).Item("nbLoc"))    ' nbloc
            dgvDet.Item(12, dgvDet.RowCount - 1).Value = Trim(dTable.Rows(i).Item("nbVis"))    ' nbVis
            dgvDet.Item(13, dgvDet.RowCount - 1).Value = Trim(dTable.Rows(i).Item("siglasProducto"))    ' producto
            dgvDet.Item(14, dgvDet.RowCount - 1).Value = Trim(datos_Servicio.Observaciones)    ' observaciones
            dgvDet.Item(15, dgvDet.RowCount - 1).Value = Trim(datos_Servicio.TipoPrecioCli)    ' tipo de precio
            dgvDet.Item(16, dgvDet.RowCount - 1).Value = Trim(dTable.Rows(i).Item("idPlanificacion"))    ' idPlanificacion

        Next
        dTable = Nothing
        dgvDet.ClearSelection()

        StatusStrip_BASE.Text = "Servicios:  " & Trim(dgvDet.RowCount)

    End Sub

    ''' <summary>
    ''' Shows the name of the idPago collaborator when there is one, then lists the services of the
    ''' selected collaborator. These are rows where the collaborator either did the work or is the
    ''' one referenced by idPago, limited to product types 1, 5, 2 and 6 in state 7.
    ''' </summary>
    Sub Mostrar_Datos_Colaborador()

        lbl_nbPago.Visible = False
        txt_nbPago.Visible = False
        txt_nbPago.Text = ""
        ' Column 2 of dgvFac holds nbColaboradorAux. Empty means no linked collaborator, so the
        ' label and box stay hidden.
        If Trim(dgvFac.Item(2, iRowItem).Value) <> "" Then
            lbl_nbPago.Visible = True
            txt_nbPago.Visible = True
            txt_nbPago.Text = Trim(dgvFac.Item(2, iRowItem).Value)
        End If

        Cargar_Pagos_Cobros_Detalle_DataGrid_Cabeceras(dgvDet)

        Dim sql As String = ""
        sql = "SELECT DISTINCT idColaborador "
        sql = sql & ", Fecha"
        sql = sql & ", nbLoc"
        sql = sql & ", nbVis"
        sql = sql & ", idTipoProducto"

        sql = sql & " FROM Agencia_Planificacion"
        Select Case cbTiposFAC.SelectedItem.indice
            Case 1
                sql = sql & " WHERE FechaPago BETWEEN '" & Mid(sDesdeINC, 1, 6) & "' AND '" & Mid(sHastaINC, 1, 6) & "'"
            Case 2
                sql = sql & " WHERE Fecha BETWEEN '" & sDesdeINC & "' AND '" & sHastaINC & "'"
        End Select
        ' The OR brings in services the collaborator is linked to through idPago as well as their
        ' own. Column 9 then stores each row's own idColaborador, which the update later filters
        ' on.
        sql = sql & "   AND (idColaborador = " & Trim(dgvFac.Item(1, iRowItem).Value) & " OR idPago = " & Trim(dgvFac.Item(1, iRowItem).Value) & ")"
        sql = sql & "   AND idTipoProducto IN(" & Trim(1) & "," & Trim(5) & "," & Trim(2) & "," & Trim(6) & ")"
        sql = sql & "   AND idEstado = 7"
        sql = sql & " ORDER BY Fecha"
        Dim dTable As DataTable
        Dim dAdap As OdbcDataAdapter
        Dim i As Integer

        dTable = New DataTable
        Try
            dAdap = New OdbcDataAdapter(sql, odbcMysql)
            dAdap.Fill(dTable)
            dAdap.Dispose()
        Catch ex As Exception
            MsgBox(", sqltmp = " & sql & ". Err: " & ex.ToString)
            Exit Sub
        End Try
        dAdap = Nothing

        For i = 0 To dTable.Rows.Count - 1

            Call Mostrar_Datos_Servicio(dTable.Rows(i))

            dgvDet.Rows.Add()
            dgvDet.Item(0, dgvDet.RowCount - 1).Value = Formatear_Fechas(dTable.Rows(i).Item("Fecha"), "AMD", "D-M-A")
            dgvDet.Item(1, dgvDet.RowCount - 1).Value = dTable.Rows(i).Item("nbLoc") + "-" + dTable.Rows(i).Item("nbVis")
            ' The numeric product type is shown as a label; any other type would leave column 2
            ' empty, but the IN filter above admits only these four.
            Select Case dTable.Rows(i).Item("idTipoProducto")
                Case 1
                    dgvDet.Item(2, dgvDet.RowCount - 1).Value = "Crónicas"
                Case 5
                    dgvDet.Item(2, dgvDet.RowCount - 1).Value = "Planillas"
                Case 2
                    dgvDet.Item(2, dgvDet.RowCount - 1).Value = "Fotos"
                Case 6
                    dgvDet.Item(2, dgvDet.RowCount - 1).Value = "Previas"
            End Select
            Select Case datos_Servicio.chkPagar
                Case 0
                    dgvDet.Item(3, dgvDet.RowCount - 1).Value = "NO"
                Case 1
                    dgvDet.Item(3, dgvDet.RowCount - 1).Value = "SI"
            End Select
            dgvDet.Item(4, dgvDet.RowCount - 1).Value = String.Format("{0:0.00}", datos_Servicio.PrecioColab)
            dgvDet.Item(5, dgvDet.RowCount - 1).Value = Mid(datos_Servicio.FechaPago, 5, 2) & "-" & Mid(datos_Servicio.FechaPago, 1, 4)
            dgvDet.Item(6, dgvDet.RowCount - 1).Value = Trim(datos_Servicio.Km)
            dgvDet.Item(7, dgvDet.RowCount - 1).Value = String.Format("{0:0.00}", datos_Servicio.Importekm)
            Select Case datos_Servicio.chkPagarKm
                Case -1
                    dgvDet.Item(8, dgvDet.RowCount - 1).Value = "NO"
                Case 0
                    dgvDet.Item(8, dgvDet.RowCount - 1).Value = "NO"
                Case 1
                    dgvDet.Item(8, dgvDet.RowCount - 1).Value = "SI"
            End Select
            dgvDet.Item(9, dgvDet.RowCount - 1).Value = Trim(dTable.Rows(i).Item("idColaborador"))    ' codigo del colaborador
            dgvDet.Item(10, dgvDet.RowCount - 1).Value = Trim(dTable.Rows(i).Item("Fecha"))    ' fecha en formato AMD
            dgvDet.Item(11, dgvDet.RowCount - 1).Value = Trim(dTable.Rows(i).Item("nbLoc"))    ' nbloc
            dgvDet.Item(12, dgvDet.RowCount - 1).Value = Trim(dTable.Rows(i).Item("nbVis"))    ' nbVis
            dgvDet.Item(13, dgvDet.RowCount - 1).Value = Trim(dTable.Rows(i).Item("idTipoProducto"))    ' idProducto
            dgvDet.Item(14, dgvDet.RowCount - 1).Value = Trim(datos_Servicio.Observaciones)    ' observaciones
            dgvDet.Item(15, dgvDet.RowCount - 1).Value = Trim(datos_Servicio.TipoPrecioCli)    ' tipo de precio
            ' Unlike the client view, idPlanificacion here comes from the row
            ' Mostrar_Datos_Servicio picked, because the query above does not select it.
            dgvDet.Item(16, dgvDet.RowCount - 1).Value = Trim(datos_Servicio.idPlani)    ' idPlanificacion

        Next
        dTable = Nothing
        dgvDet.ClearSelection()

    End Sub

    ''' <summary>
    ''' Copies the clicked detail row into the edit fields and enables btnModificar. Combo boxes are
    ''' matched by their display text or indice, and a combo with no match is left with no
    ''' selection.
    ''' </summary>
    Private Sub dgvDet_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvDet.CellClick
        Dim i As Short

        iRowDet = e.RowIndex
        If iRowDet < 0 Then Exit Sub


        Call Limpiar_Campos()

        ' Column 0 holds the displayed date. The update routines convert it back with
        ' Formatear_Fechas from "D-M-A" to "AMD".
        txt_Fecha.Text = dgvDet.Item(0, iRowDet).Value
        txt_nbLoc.Text = dgvDet.Item(11, iRowDet).Value
        txt_nbVis.Text = dgvDet.Item(12, iRowDet).Value
        txt_Servicio.Text = dgvDet.Item(2, iRowDet).Value
        txt_Obser.Text = dgvDet.Item(14, iRowDet).Value

        cb_PagarCobrar.Text = ""
        cb_PagarCobrar.SelectedIndex = -1
        ' Matches on the addLista nombre text. For indice 3, column 3 holds Redactado/Telefónico,
        ' so nothing matches and no selection is made.
        For i = 0 To cb_PagarCobrar.Items.Count - 1
            If cb_PagarCobrar.Items(i).nombre = dgvDet.Item(3, iRowDet).Value Then
                cb_PagarCobrar.SelectedIndex = i : Exit For
            End If
        Next
        txt_PrecioServicio.Text = dgvDet.Item(4, iRowDet).Value
        txt_FechaPago.Text = dgvDet.Item(5, iRowDet).Value

        ' txt_PrecioCli is the price box of the phone-price panel (indice 3), and it gets the same
        ' column 4 amount as txt_PrecioServicio.
        txt_PrecioCli.Text = dgvDet.Item(4, iRowDet).Value
        cb_PagarKm.Text = ""
        cb_PagarKm.SelectedIndex = -1
        For i = 0 To cb_PagarKm.Items.Count - 1
            If cb_PagarKm.Items(i).nombre = dgvDet.Item(8, iRowDet).Value Then
                cb_PagarKm.SelectedIndex = i : Exit For
            End If
        Next
        ' Keep this order. Assigning txt_Km raises txt_Km_TextChanged, which replaces txt_Gastos
        ' with km × 0.17. The next line then puts back the stored amount from column 7.
        txt_Km.Text = dgvDet.Item(6, iRowDet).Value
        txt_Gastos.Text = dgvDet.Item(7, iRowDet).Value
        ' With no expense amount, the km-payment flag is forced to NO (index 1), whatever column 8
        ' said.
        If (Trim(txt_Gastos.Text) = "" Or Trim(txt_Gastos.Text) = "0") Then
            cb_PagarKm.SelectedIndex = 1    ' No
        End If
        txt_id.Text = dgvDet.Item(9, iRowDet).Value
        txt_idServicio.Text = dgvDet.Item(13, iRowDet).Value

        If cbFacturacion.SelectedItem.indice = 3 Then
            cb_idTipoPrecio.Text = ""
            cb_idTipoPrecio.SelectedIndex = -1
            For i = 0 To cb_idTipoPrecio.Items.Count - 1
                ' The price type is matched by indice against column 15, which holds the stored
                ' idTipoPrecioCli.
                If Trim(cb_idTipoPrecio.Items(i).indice) = Trim(dgvDet.Item(15, iRowDet).Value) Then
                    cb_idTipoPrecio.SelectedIndex = i : Exit For
                End If
            Next
        End If

        btnModificar.Enabled = True

    End Sub


    Private Sub dgvDet_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvDet.CellContentClick

    End Sub

    Private Sub dgvDet_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles dgvDet.CellFormatting
        ' Column 0 holds the service date as shown by Formatear_Fechas. Mid(4, 7) takes the
        ' MM-AAAA part of a DD-MM-AAAA value. When that part differs from the payment month in
        ' column 5, the payment cell turns white on blue.
        If Mid(dgvDet.Item(0, e.RowIndex).Value, 4, 7) <> dgvDet.Item(5, e.RowIndex).Value Then
            dgvDet.Item(5, e.RowIndex).Style.BackColor = Color.Blue
            dgvDet.Item(5, e.RowIndex).Style.ForeColor = Color.White
        End If
    End Sub

    ''' <summary>
    ''' Looks up the full planning rows that match one detail row and copies the first one into the
    ''' shared datos_Servicio. Clients match on siglasProducto and idCliente; collaborators on
    ''' idTipoProducto and idColaborador; both also match nbLoc, nbVis, Fecha and state 7.
    ''' </summary>
    Sub Mostrar_Datos_Servicio(ByVal wRow As DataRow)

        Dim sql As String = ""
        sql = "SELECT * FROM Agencia_Planificacion"
        Select Case cbFacturacion.SelectedItem.indice
            Case 1, 3
                ' ODBC placeholders are positional, and the names given to AddWithValue are not
                ' used to bind them. The parameters below must be added in the same order as the
                ' "?" marks: siglasProducto first, only for clients.
                sql = sql & " WHERE siglasProducto = ?"
                sql = sql & "   AND idCliente = " & Trim(wRow("idCliente"))
            Case 2, 4
                sql = sql & " WHERE idTipoProducto = " & Trim(wRow("idTipoProducto"))
                sql = sql & "   AND idColaborador = " & Trim(wRow("idColaborador"))
        End Select
        sql = sql & "   AND nbLoc     = ?"
        sql = sql & "   AND nbVis     = ?"
        sql = sql & "   AND Fecha     = ?"
        sql = sql & "   AND idEstado        = 7"
        ' Sorting by PrecioColab descending and taking row 0 means the highest collaborator price
        ' wins when several rows match.
        sql = sql & " ORDER BY PrecioColab DESC"
        Dim iPrecio As Short
        Dim dTable As DataTable
        Dim dAdap As OdbcDataAdapter

        iPrecio = 0     ' mas caro

        dTable = New DataTable
        Try
            dAdap = New OdbcDataAdapter(sql, odbcMysql)
            Select Case cbFacturacion.SelectedItem.indice
                Case 1, 3
                    dAdap.SelectCommand.Parameters.AddWithValue("siglasProducto", Trim(wRow("siglasProducto")))
            End Select
            dAdap.SelectCommand.Parameters.AddWithValue("nbLoc", Trim(wRow("nbLoc")))
            dAdap.SelectCommand.Parameters.AddWithValue("nbVis", Trim(wRow("nbVis")))
            dAdap.SelectCommand.Parameters.AddWithValue("Fecha", Trim(wRow("Fecha")))
            dAdap.Fill(dTable)
            dAdap.Dispose()
        Catch ex As Exception
            MsgBox(", sqltmp = " & sql & ". Err: " & ex.ToString)
            Exit Sub
        End Try
        dAdap = Nothing

        ' With no matching row the record is not reset, so its fields keep their earlier values.
        If dTable.Rows.Count > 0 Then
            datos_Servicio.Km = CType(dTable.Rows(0).Item("km"), Short)
            datos_Servicio.Importekm = CType(dTable.Rows(0).Item("Importekm"), Decimal)
            datos_Servicio.chkPagarKm = CType(dTable.Rows(0).Item("chkPagarKm"), Short)
            datos_Servicio.FechaPago = CType(dTable.Rows(0).Item("FechaPago"), String)
            datos_Servicio.chkPagar = CType(dTable.Rows(0).Item("chkPagar"), Short)
            datos_Servicio.idPago = CType(dTable.Rows(0).Item("idPago"), Integer)
            datos_Servicio.PrecioColab = CType(dTable.Rows(0).Item("PrecioColab"), Decimal)
            datos_Servicio.Observaciones = CType(dTable.Rows(0).Item("Observaciones"), String)
            datos_Servicio.chkCobrar = CType(dTable.Rows(0).Item("chkCobrar"), Short)
            datos_Servicio.TipoPrecioCli = CType(dTable.Rows(0).Item("idTipoPrecioCli"), Short)
            datos_Servicio.PrecioCli = CType(dTable.Rows(0).Item("PrecioCli"), Decimal)
            datos_Servicio.idPlani = CType(dTable.Rows(0).Item("idPlanificacion"), Integer)

        End If
        dTable = Nothing
        ' A zero km amount always clears the km-payment flag, so the detail grid shows NO for km
        ' payment.
        If datos_Servicio.Importekm = 0 Then
            datos_Servicio.chkPagarKm = 0
        End If

    End Sub
    ''' <summary>
    ''' Returns a comma-separated list that starts with id and then adds the idColaborador of every
    ''' collaborator whose idPago equals id. For example, id 12 with two such collaborators, 30 and
    ''' 31, gives "12,30,31". On a query error it shows the message and returns "".
    ''' </summary>
    Function Sacar_Colaboradores_Cobro(ByVal id As Integer) As String
        Sacar_Colaboradores_Cobro = ""
        Dim sqltmp As String = Trim(id)

        Dim sql As String = ""
        sql = "SELECT * FROM Agencia_Colaboradores"
        sql = sql & " WHERE idPago = " & Trim(id)
        Dim dTableTmp As DataTable
        Dim dAdapTmp As OdbcDataAdapter
        Dim i As Integer

        dTableTmp = New DataTable
        Try
            dAdapTmp = New OdbcDataAdapter(sql, odbcMysql)
            dAdapTmp.Fill(dTableTmp)
            dAdapTmp.Dispose()
        Catch ex As Exception
            MsgBox(", sqltmp = " & sql & ". Err: " & ex.ToString)
            Exit Function
        End Try
        dAdapTmp = Nothing
        For i = 0 To dTableTmp.Rows.Count - 1
            sqltmp = sqltmp & "," & Trim(dTableTmp.Rows(i).Item("idColaborador"))
        Next
        dTableTmp = Nothing
        Sacar_Colaboradores_Cobro = sqltmp

    End Function

    ''' <summary>
    ''' Reconfigures the form for the chosen kind. It refills cbTiposFAC, then shows the panels and
    ''' labels that fit. Clients get the service panel (indice 1) or the price panel (indice 3) and
    ''' a fixed date type. Collaborators get the service and km panels and a date type they can
    ''' choose.
    ''' </summary>
    Private Sub cbFacturacion_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbFacturacion.SelectedIndexChanged
        If cbFacturacion.SelectedIndex < 0 Then Exit Sub

        cbTiposFAC.Items.Clear()
        Select Case cbFacturacion.SelectedItem.indice
            Case 1, 3
                ' Clients only get "Fecha de Servicio" (indice 2), so the FechaPago branches of
                ' the queries are reached only for collaborators.
                cbTiposFAC.Items.Add(New addLista("Fecha de Servicio", 2, 0))
            Case 2, 4
                cbTiposFAC.Items.Add(New addLista("Fecha de Pago", 1, 0))
                cbTiposFAC.Items.Add(New addLista("Fecha de Servicio", 2, 0))
        End Select
        ' Setting index 0 raises cbTiposFAC_SelectedIndexChanged, which rebuilds cb_opcion and in
        ' turn starts a search.
        cbTiposFAC.SelectedIndex = 0

        Select Case cbFacturacion.SelectedItem.indice
            Case 1
                GroupBoxSER.Visible = True
                GroupBoxKM.Visible = False
                GroupBoxPRE.Visible = False

                lbl_PagarCobrar.Text = "¿Cobrar Servicio?"
                lbl_FechaPago.Visible = False
                txt_FechaPago.Visible = False

                ' With only one date type for clients, the combo is locked.
                cbTiposFAC.Enabled = False

            Case 3
                GroupBoxSER.Visible = False
                GroupBoxKM.Visible = False
                GroupBoxPRE.Visible = True
                lbl_PagarCobrar.Text = "¿Cobrar Servicio?"
                lbl_FechaPago.Visible = False
                txt_FechaPago.Visible = False

                cbTiposFAC.Enabled = False

            Case 2, 4
                GroupBoxSER.Visible = True
                GroupBoxKM.Visible = True
                GroupBoxPRE.Visible = False
                lbl_PagarCobrar.Text = "¿Pagar Servicio?"
                lbl_FechaPago.Visible = True
                txt_FechaPago.Visible = True

                cbTiposFAC.Enabled = True

        End Select

    End Sub

    Private Sub cbFacturacion_Click(sender As Object, e As EventArgs) Handles cbFacturacion.Click

    End Sub

    Private Sub cbTiposFAC_Click(sender As Object, e As EventArgs) Handles cbTiposFAC.Click

    End Sub

    ''' <summary>
    ''' Refills cb_opcion with "with services" (indice 1) and "all" (indice 2) for the current kind.
    ''' Clearing the items drops the selection, so setting index 0 below always raises
    ''' cb_opcion_SelectedIndexChanged.
    ''' </summary>
    Private Sub cbTiposFAC_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbTiposFAC.SelectedIndexChanged
        cb_opcion.Items.Clear()
        If cbFacturacion.SelectedIndex < 0 Then Exit Sub

        Select Case cbFacturacion.SelectedItem.indice
            Case 1, 3
                cb_opcion.Items.Add(New addLista("Clientes con Servicios", 1, 0))
                cb_opcion.Items.Add(New addLista("Todos los clientes", 2, 0))
            Case 2, 4
                cb_opcion.Items.Add(New addLista("Colaboradores con Servicios", 1, 0))
                cb_opcion.Items.Add(New addLista("Todos los Colaboradores", 2, 0))

        End Select

        cb_opcion.SelectedIndex = 0

    End Sub

    ''' <summary>
    ''' Any change of option reruns the search, but only once both the kind and the date type are
    ''' chosen.
    ''' </summary>
    Private Sub cb_opcion_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cb_opcion.SelectedIndexChanged
        If cbFacturacion.SelectedIndex < 0 Then Exit Sub
        If cbTiposFAC.SelectedIndex < 0 Then Exit Sub

        Sacar_Pagos_Cobros()

    End Sub

    ''' <summary>
    ''' Delegates to Limpiar_Campos_Formulario on this form, which every routine here calls before
    ''' showing new data.
    ''' </summary>
    Sub Limpiar_Campos()
        Call Limpiar_Campos_Formulario(Me)

    End Sub

    ''' <summary>
    ''' Validates the edit fields, then sends the change to the update that fits the kind: plain
    ''' client billing, client phone pricing, or collaborator payment.
    ''' </summary>
    Private Sub btnModificar_Click(sender As Object, e As EventArgs) Handles btnModificar.Click

        If Not Chequear_Datos_Entrada_Modificados() Then Exit Sub

        Select Case cbFacturacion.SelectedItem.indice
            Case 1
                Call Actualizar_Servicios_Cliente()
            Case 3
                Call Actualizar_Servicios_Cliente_telefonico()
            Case 2, 4
                Call Actualizar_Servicios_Colaborador()

        End Select



    End Sub
    ''' <summary>
    ''' Checks the edit fields for the current kind. Indices 1, 2 and 4 need the pay/charge flag, a
    ''' numeric price, a valid MM-AAAA payment month, numeric km and expenses, and a km-payment
    ''' choice. Indice 3 needs only a price type and a numeric price. A blank km box is turned into
    ''' "0" before it is checked.
    ''' </summary>
    Function Chequear_Datos_Entrada_Modificados() As Boolean
        Chequear_Datos_Entrada_Modificados = False

        Select Case cbFacturacion.SelectedItem.indice
            Case 1, 2, 4
                If Trim(cb_PagarCobrar.Text) = "" Then
                    MsgBox("DEBE DE INDICAR SI SE COBRA EL SERVICIO", MsgBoxStyle.Exclamation, "")
                    Exit Function
                End If
                If Not (IsNumeric(txt_PrecioServicio.Text)) Then
                    MsgBox("EL IMPORTE DEL SERVICIO DEBE DE SER UN VALOR NUMÉRICO", MsgBoxStyle.Exclamation, "")
                    txt_PrecioServicio.Focus()
                    Exit Function
                End If
                ' chequear fechas
                If Fecha_Correcta(False, "MES-AÑO PAGO", txt_FechaPago.Text, "MA", 7, "-", True) = False Then
                    ' For clients the payment-month box is hidden but still checked here.
                    ' dgvDet_CellClick fills it from column 5.
                    txt_FechaPago.Focus() : Exit Function
                End If
                If Trim(txt_Km.Text) = "" Then
                    txt_Km.Text = "0"
                End If
                If Not (IsNumeric(txt_Km.Text)) Then
                    MsgBox("LOS KILÓMETROS DEBE DE SER UN VALOR NUMÉRICO", MsgBoxStyle.Exclamation, "")
                    txt_Km.Focus()
                    Exit Function
                End If
                If Not (IsNumeric(txt_Gastos.Text)) Then
                    MsgBox("EL IMPORTE DE GASTOS DEBE DE SER UN VALOR NUMÉRICO", MsgBoxStyle.Exclamation, "")
                    txt_Gastos.Focus()
                    Exit Function
                End If
                If Trim(cb_PagarKm.Text) = "" Then
                    MsgBox("DEBE DE INDICAR SI SE PAGAN LOS GASTOS", MsgBoxStyle.Exclamation, "")
                    Exit Function
                End If
            Case 3
                ' The phone-price case checks only its own two fields; the pay and km fields are
                ' not examined.
                If Trim(cb_idTipoPrecio.Text) = "" Then
                    MsgBox("DEBE DE INDICAR EL TIPO DE PRECIO", MsgBoxStyle.Exclamation, "")
                    Exit Function
                End If
                If Not (IsNumeric(txt_PrecioCli.Text)) Then
                    MsgBox("EL IMPORTE DEL SERVICIO DEBE DE SER UN VALOR NUMÉRICO", MsgBoxStyle.Exclamation, "")
                    txt_PrecioCli.Focus()
                    Exit Function
                End If
        End Select


        Chequear_Datos_Entrada_Modificados = True
    End Function


    ''' <summary>
    ''' Updates the product initials, observations, chkCobrar and PrecioCli of the state-7 rows that
    ''' match the client, date, nbLoc, nbVis and product initials. It then clears the form and
    ''' reloads the detail of the same dgvFac row.
    ''' </summary>
    Sub Actualizar_Servicios_Cliente()
        Dim sql As String = ""
        Dim cmd As OdbcCommand
        Dim registros As Integer

        sql = "UPDATE Agencia_Planificacion"
        sql = sql & " SET siglasProducto = ?"
        sql = sql & ", Observaciones = ?"
        ' The SI/NO item's indice (1/0) is written straight in as chkCobrar.
        sql = sql & ", chkCobrar = " & Trim(cb_PagarCobrar.SelectedItem.indice)
        sql = sql & ", PrecioCli = ?"
        sql = sql & " WHERE idCliente = " & Trim(txt_id.Text)
        sql = sql & "   AND Fecha = ?"
        sql = sql & "   AND nbLoc = ?"
        sql = sql & "   AND nbVis = ?"
        sql = sql & "   AND siglasProducto = ?"
        sql = sql & "   AND idEstado = 7"
        Try
            cmd = New OdbcCommand(sql, odbcMysql)
            ' These seven values bind to the seven "?" marks in order: the SET fields
            ' siglasProducto, Observaciones and PrecioCli, then the WHERE fields Fecha, nbLoc,
            ' nbVis and siglasProducto.
            cmd.Parameters.AddWithValue("siglasProducto", Trim(txt_idServicio.Text))
            cmd.Parameters.AddWithValue("Observaciones", Trim(txt_Obser.Text))
            ' A decimal comma becomes a dot, so "12,50" is sent as "12.50".
            cmd.Parameters.AddWithValue("PrecioCli", Replace(Trim(txt_PrecioServicio.Text), ",", "."))
            ' The displayed date is turned back into the AAAAMMDD form stored in Fecha, otherwise
            ' no row would match.
            cmd.Parameters.AddWithValue("Fecha", Formatear_Fechas(txt_Fecha.Text, "D-M-A", "AMD"))
            cmd.Parameters.AddWithValue("nbLoc", Trim(txt_nbLoc.Text))
            cmd.Parameters.AddWithValue("nbVis", Trim(txt_nbVis.Text))
            cmd.Parameters.AddWithValue("siglasProductoFiltro", Trim(txt_idServicio.Text))
            registros = cmd.ExecuteNonQuery
            cmd = Nothing
        Catch ex As Exception
            cmd = Nothing
            MsgBox("sql = " & Trim(sql) & ", Err: " & ex.ToString)
            Exit Sub
        End Try

        ' The reload reads dgvFac row iRowItem again, so the detail grid shows the stored values
        ' after the change.
        Call Limpiar_Campos_Formulario(Me)
        Call Mostrar_Datos_Cliente()

    End Sub
    ''' <summary>
    ''' Same matching as Actualizar_Servicios_Cliente, but it sets the price type from
    ''' cb_idTipoPrecio and the price from txt_PrecioCli. Observations and the charge flag are left
    ''' as they are.
    ''' </summary>
    Sub Actualizar_Servicios_Cliente_telefonico()
        Dim sql As String = ""
        Dim cmd As OdbcCommand
        Dim registros As Integer

        sql = "UPDATE Agencia_Planificacion"
        sql = sql & " SET siglasProducto = ?"
        sql = sql & ", idTipoPrecioCli = " & Trim(cb_idTipoPrecio.SelectedItem.indice)
        sql = sql & ", PrecioCli = ?"
        sql = sql & " WHERE idCliente = " & Trim(txt_id.Text)
        sql = sql & "   AND Fecha = ?"
        sql = sql & "   AND nbLoc = ?"
        sql = sql & "   AND nbVis = ?"
        sql = sql & "   AND siglasProducto = ?"
        sql = sql & "   AND idEstado = 7"
        Try
            cmd = New OdbcCommand(sql, odbcMysql)
            cmd.Parameters.AddWithValue("siglasProducto", Trim(txt_idServicio.Text))
            cmd.Parameters.AddWithValue("PrecioCli", Replace(Trim(txt_PrecioCli.Text), ",", "."))
            cmd.Parameters.AddWithValue("Fecha", Formatear_Fechas(txt_Fecha.Text, "D-M-A", "AMD"))
            cmd.Parameters.AddWithValue("nbLoc", Trim(txt_nbLoc.Text))
            cmd.Parameters.AddWithValue("nbVis", Trim(txt_nbVis.Text))
            cmd.Parameters.AddWithValue("siglasProductoFiltro", Trim(txt_idServicio.Text))
            registros = cmd.ExecuteNonQuery
            cmd = Nothing
        Catch ex As Exception
            cmd = Nothing
            MsgBox("sql = " & Trim(sql) & ", Err: " & ex.ToString)
            Exit Sub
        End Try

        Call Limpiar_Campos_Formulario(Me)
        Call Mostrar_Datos_Cliente()

    End Sub

    ''' <summary>
    ''' Checks that the km-payment flag agrees with the expense amount. It then updates product,
    ''' observations, pay flag, collaborator price, payment month, km flag, km and km amount on the
    ''' state-7 rows of this collaborator, date, place and product. Only rows inside the current
    ''' search range are changed.
    ''' </summary>
    Sub Actualizar_Servicios_Colaborador()
        Dim sql As String = ""
        Dim cmd As OdbcCommand
        Dim registros As Integer

        Dim sgasto As String
        sgasto = Trim(txt_Gastos.Text)
        ' An empty expense or a zero written as "0", "0,00" or "0.00" goes to L1, where SI for km
        ' payment is refused. Any other amount goes to L2, where NO is refused. The blank first
        ' entry cannot reach here because the earlier validation rejects an empty combo text.
        If sgasto <> "" Then
            If sgasto = "0" Then GoTo L1
            If sgasto = "0,00" Then GoTo L1
            If sgasto = "0.00" Then GoTo L1

            GoTo L2
        End If
L1:
        ' no puede ponerse que se pagan kms si no hay valor en el campo de KM o en el gasto
        If cb_PagarKm.SelectedItem.indice = 1 Then
            MsgBox("SI SE PAGAN LOS KILÓMETROS, PONER Nº de Kilómetros y/o el Importe", MsgBoxStyle.Exclamation, Nothing)
            Exit Sub
        End If
        GoTo L3
L2:
        ' hay gastos o la cantidad de kilometros es mayor de 0 
        ' no puede ponerse que no se pagan
        If cb_PagarKm.SelectedItem.indice = 0 Then
            MsgBox("SI NO SE PAGAN LOS KILÓMETROS, PONER Nº de Kilómetros y su Importe a 0 ", MsgBoxStyle.Exclamation, Nothing)
            Exit Sub
        End If
L3:

        ' The product type is written into both the SET and the WHERE from txt_idServicio, which
        ' dgvDet_CellClick loaded from column 13.
        sql = "UPDATE Agencia_Planificacion"
        sql = sql & " SET idTipoProducto = " & Trim(txt_idServicio.Text)
        sql = sql & ", Observaciones = ?"
        sql = sql & ", chkPagar = " & Trim(cb_PagarCobrar.SelectedItem.indice)
        sql = sql & ", PrecioColab = ?"
        sql = sql & ", FechaPago = ?"
        sql = sql & ", chkPagarKm = " & Trim(cb_PagarKm.SelectedItem.indice)
        sql = sql & ", Km = ?"
        sql = sql & ", ImporteKm = ?"
        sql = sql & " WHERE idColaborador = " & Trim(txt_id.Text)
        sql = sql & "   AND Fecha = ?"
        sql = sql & "   AND nbLoc = ?"
        sql = sql & "   AND nbVis = ?"
        sql = sql & "   AND idTipoProducto = " & Trim(txt_idServicio.Text)
        ' Adds the same date window as the search, built from sDesdeINC and sHastaINC as set by
        ' the last validation.
        Select Case cbTiposFAC.SelectedItem.indice
            Case 1
                sql = sql & " AND FechaPago BETWEEN '" & Mid(sDesdeINC, 1, 6) & "' AND '" & Mid(sHastaINC, 1, 6) & "'"
            Case 2
                sql = sql & " AND Fecha BETWEEN '" & sDesdeINC & "' AND '" & sHastaINC & "'"
        End Select
        sql = sql & "   AND idEstado = 7"
        Try
            cmd = New OdbcCommand(sql, odbcMysql)
            ' The eight values bind in "?" order: Observaciones, PrecioColab, FechaPago, Km and
            ' ImporteKm in the SET, then Fecha, nbLoc and nbVis in the WHERE.
            cmd.Parameters.AddWithValue("Observaciones", Trim(txt_Obser.Text))
            cmd.Parameters.AddWithValue("PrecioColab", Replace(Trim(txt_PrecioServicio.Text), ",", "."))
            ' "MM-AAAA" from the box becomes AAAAMM, the six-character form FechaPago is stored
            ' and searched in.
            cmd.Parameters.AddWithValue("FechaPago", Mid(txt_FechaPago.Text, 4, 4) & Mid(txt_FechaPago.Text, 1, 2))
            cmd.Parameters.AddWithValue("Km", Trim(txt_Km.Text))
            cmd.Parameters.AddWithValue("ImporteKm", Replace(Trim(txt_Gastos.Text), ",", "."))
            cmd.Parameters.AddWithValue("Fecha", Formatear_Fechas(txt_Fecha.Text, "D-M-A", "AMD"))
            cmd.Parameters.AddWithValue("nbLoc", Trim(txt_nbLoc.Text))
            cmd.Parameters.AddWithValue("nbVis", Trim(txt_nbVis.Text))
            registros = cmd.ExecuteNonQuery
            cmd = Nothing
        Catch ex As Exception
            cmd = Nothing
            MsgBox("sql = " & Trim(sql) & ", Err: " & ex.ToString)
            Exit Sub
        End Try

        ' The reload rereads the collaborator's services for dgvFac row iRowItem.
        Call Limpiar_Campos_Formulario(Me)
        Call Mostrar_Datos_Colaborador()

    End Sub

    Private Sub txt_Km_LostFocus(sender As Object, e As EventArgs) Handles txt_Km.LostFocus

    End Sub

    ''' <summary>
    ''' Keeps the expense box in step with km. Blank, "0" or non-numeric km clears it; otherwise it
    ''' holds km × 0.17 with a dot as the decimal mark. This also fires when dgvDet_CellClick
    ''' assigns txt_Km.
    ''' </summary>
    Private Sub txt_Km_TextChanged(sender As Object, e As EventArgs) Handles txt_Km.TextChanged
        If Trim(txt_Km.Text) = "" Or Trim(txt_Km.Text) = "0" Then
            txt_Gastos.Text = ""
            Exit Sub
        End If

        If IsNumeric(txt_Km.Text) Then
            ' The rate is 0.17 per km. For example, 150 km gives 25.5, shown as "25.5" even where
            ' the culture writes "25,5".
            Dim gasto As Decimal = CDbl(Trim(txt_Km.Text)) * 0.17
            txt_Gastos.Text = Replace(Trim(gasto), ",", ".")
        Else
            txt_Gastos.Text = ""
        End If

    End Sub

    ''' <summary>
    ''' Collaborators with a linked idPago collaborator (non-empty column 2) get their name in red.
    ''' Client rows have nothing in column 2, so they keep the default colour.
    ''' </summary>
    Private Sub dgvFac_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles dgvFac.CellFormatting
        If Trim(dgvFac.Item(2, e.RowIndex).Value) <> "" Then
            dgvFac.Item(0, e.RowIndex).Style.ForeColor = Color.Red
        End If

    End Sub

End Class
