' Builds the collaborator billing views of the invoicing form. Two listing routines each read
' planning rows for one product type, in state 7 and paid within the chosen range. They append one
' row per service to dgvAUX and mark some rows with an asterisk. The summary routines size and
' reset the per-collaborator arrays, fill the month table through
' Rellenar_Array_Facturacion_Meses, call the chronicle and photo summary routines and then the
' matching display routine. Mostrar_Facturacion_Colaboradores_Resumen draws dgvFac with a totals
' row on top, and Sacar_Indice_Array_Facturacion_Meses maps a year-month string back to a slot of
' the month table.
Imports System.Data.Odbc

Partial Public Class frmFacturacion
    Inherits System.Windows.Forms.Form

#Region "FACTURACION - AN 2014"
    ''' <summary>
    ''' Lists chronicle services (product type 1) by paying collaborator. The loop needs the rows
    ''' ordered by payer, date, location and visit so that consecutive rows form groups, and it
    ''' marks the first payable row of each group whose price matches the looked-up price.
    ''' </summary>
    Sub Facturacion_Colaboradores_Servicios_Cronicas()

        Dim sSqlTmp As String
        Dim dtTmp As DataTable
        Dim odaTmp As OdbcDataAdapter
        Dim iRow As Integer
        Dim bPrimera As Boolean
        Dim bLineaAmarilla As Boolean

        'CRONICAS 
        sSqlTmp = "SELECT PLA.*"
        sSqlTmp += ", IFNULL(CONCAT(Apellido1 ,' ', Apellido2 ,', ', Nombre),'') as nbColaborador"
        sSqlTmp += ", nbProducto"
        sSqlTmp += " FROM Agencia_Planificacion PLA"
        sSqlTmp += " LEFT OUTER JOIN Agencia_Productos PRO ON PRO.SiglasProducto = PLA.SiglasProducto"
        sSqlTmp += " LEFT OUTER JOIN Agencia_Colaboradores COL ON COL.idColaborador = PLA.idColaboradorPago"
        ' ODBC binds the two placeholders by position, not by the names given to AddWithValue, so
        ' the order of the two AddWithValue calls below matters; each gets the first six
        ' characters of sDesdeFAC or sHastaFAC.
        sSqlTmp += " WHERE FechaPago BETWEEN ? AND ?"
        sSqlTmp += "   AND PLA.idTipoProducto IN(" & Trim(CStr(1)) & ")"

        sSqlTmp += "   AND idEstado = " & 7

        sSqlTmp += " ORDER BY PLA.idColaboradorPago, Fecha, idLoc, idVis"

        ' Values of the previous row, compared with the current row to detect where a group
        ' starts; curPrecioAnt keeps the last looked-up price across rows.
        Dim iColabAnt As Integer = 0
        Dim iCompeAnt As Integer
        Dim iCalAnt As Integer
        Dim sFechaAnt As String
        Dim curPrecioAnt As Decimal

        iCompeAnt = 0
        iCalAnt = 0
        sFechaAnt = ""

        dtTmp = New DataTable()
        Try
            odaTmp = New OdbcDataAdapter(sSqlTmp, odbcMysql)
            odaTmp.SelectCommand.Parameters.AddWithValue("@FechaDesde", Mid(sDesdeFAC, 1, 6))
            odaTmp.SelectCommand.Parameters.AddWithValue("@FechaHasta", Mid(sHastaFAC, 1, 6))
            odaTmp.Fill(dtTmp)
            odaTmp.Dispose()
        Catch ex As Exception
            MsgBox(", sqltmp = " & sSqlTmp & ". Err: " & ex.ToString)
            Exit Sub
        Finally

        End Try
        odaTmp = Nothing

        For iRow = 0 To dtTmp.Rows.Count - 1

            ' A new payer, or a new date below, starts a new group: clearing idCompe and idCal to
            ' 0 makes the test below look up the price again for the group's first row, unless
            ' that row has both values equal to 0.
            If iColabAnt <> dtTmp.Rows(iRow)("idColaboradorPago") Then
                sFechaAnt = ""
                iCompeAnt = 0
                iCalAnt = 0
                bPrimera = True
            End If
            If sFechaAnt <> dtTmp.Rows(iRow)("Fecha") Then
                iCompeAnt = 0
                iCalAnt = 0
                bPrimera = True
            End If

            ' The price is looked up only when the idCompe/idCal pair changes, so consecutive rows
            ' sharing a pair reuse curPrecioAnt; the lookup is passed idColaborador, not the payer
            ' id used for grouping.
            If Not (iCompeAnt = dtTmp.Rows(iRow)("idCompe") And iCalAnt = dtTmp.Rows(iRow)("idCal")) Then
                curPrecioAnt = Buscar_Precio_Colaborador(dtTmp.Rows(iRow)("idColaborador"), dtTmp.Rows(iRow)("Fecha"), dtTmp.Rows(iRow)("idCompe"), dtTmp.Rows(iRow)("idCal"), dtTmp.Rows(iRow)("idTipoProducto"))
                bPrimera = True
            End If

            bLineaAmarilla = False
            ' Only a payable row (chkPagar = 1) whose stored PrecioColab equals the looked-up
            ' price can be marked, and only the first such row since the group started. Example:
            ' three rows of one payer and date with pair 2/3, all payable at 30.00, and a lookup
            ' of 30.00: the first gets "*", the next two do not; a fourth row with pair 4/3
            ' triggers a new lookup and can be marked again.
            If dtTmp.Rows(iRow)("chkPagar") = 1 AndAlso _
                    dtTmp.Rows(iRow)("PrecioColab") = curPrecioAnt Then
                If bPrimera Then
                    bLineaAmarilla = True
                    bPrimera = False
                End If
            End If

            ' Fills datos_Colaborador for the payer; the cells below read its nbColab and idColab.
            Sacar_Colaborador(dtTmp.Rows(iRow)("idColaboradorPago"), True)

            dgvAUX.Rows.Add()
            dgvAUX(0, dgvAUX.RowCount - 1).Value = datos_Colaborador.nbColab
            dgvAUX(1, dgvAUX.RowCount - 1).Value = Formatear_Fechas(dtTmp.Rows(iRow)("Fecha"), "AMD", "D-M-A")
            dgvAUX(2, dgvAUX.RowCount - 1).Value = Trim(dtTmp.Rows(iRow)("nbLoc")) & " - " & Trim(dtTmp.Rows(iRow)("nbVis"))
            dgvAUX(3, dgvAUX.RowCount - 1).Value = Trim(dtTmp.Rows(iRow)("nbProducto"))
            dgvAUX(5, dgvAUX.RowCount - 1).Value = PictureBoxUnChecked.Image
            dgvAUX(4, dgvAUX.RowCount - 1).Value = String.Format("{0:0.00}", dtTmp.Rows(iRow)("PrecioColab"))
            ' Column 6 gets the joined collaborator name only when the row already carries a
            ' payment id above 0.
            If dtTmp.Rows(iRow)("idPago") > 0 Then
                dgvAUX(6, dgvAUX.RowCount - 1).Value = dtTmp.Rows(iRow)("nbColaborador")
            End If
            dgvAUX(14, dgvAUX.RowCount - 1).Value = datos_Colaborador.idColab
            dgvAUX(15, dgvAUX.RowCount - 1).Value = ""
            If bLineaAmarilla Then
                dgvAUX(15, dgvAUX.RowCount - 1).Value = "*"
            End If
            ' Column 50 holds a name_date_location key built from the same values shown in columns
            ' 0 to 2.
            dgvAUX(50, dgvAUX.RowCount - 1).Value = datos_Colaborador.nbColab & "_" & Trim(dtTmp.Rows(iRow)("Fecha")) & "_" & Trim(dtTmp.Rows(iRow)("nbLoc"))

            ' Saved after the row is written, so the next iteration compares against this row.
            iColabAnt = dtTmp.Rows(iRow)("idColaboradorPago")
            iCompeAnt = dtTmp.Rows(iRow)("idCompe")
            iCalAnt = dtTmp.Rows(iRow)("idCal")
            sFechaAnt = dtTmp.Rows(iRow)("Fecha")
        Next

        dtTmp = Nothing

    End Sub
    ''' <summary>
    ''' Lists photo services (product type 2) into dgvAUX with the same columns as the chronicle
    ''' listing. The name join and the ordering use idColaborador instead of the payer. No price
    ''' lookup or grouping takes place: every row with chkPagar above 0 gets the asterisk.
    ''' </summary>
    Sub Facturacion_Colaboradores_Servicios_Fotos()

        Dim sSqlTmp As String
        Dim dtTmp As DataTable
        Dim odaTmp As OdbcDataAdapter
        Dim iRow As Integer

        'FOTOS EN SI
        sSqlTmp = "SELECT PLA.* "
        sSqlTmp += ", IFNULL(CONCAT(Apellido1 ,' ', Apellido2 ,', ', Nombre),'') as nbColaborador"
        sSqlTmp += ", nbProducto"
        sSqlTmp += " FROM Agencia_Planificacion PLA"
        sSqlTmp += " LEFT OUTER JOIN Agencia_Productos PRO ON PRO.SiglasProducto = PLA.SiglasProducto"
        sSqlTmp += " LEFT OUTER JOIN Agencia_Colaboradores COL ON COL.idColaborador = PLA.idColaborador"
        sSqlTmp += " WHERE FechaPago BETWEEN ? AND ?"

        sSqlTmp += "   AND PLA.idTipoProducto IN(" & Trim(CStr(2)) & ")"
        sSqlTmp += "   AND idEstado = " & 7

        sSqlTmp += " ORDER BY idColaborador, Fecha, idLoc, idVis"

        Dim iColabAnt As Integer = 0
        Dim iCompeAnt As Integer
        Dim iCalAnt As Integer
        Dim sFechaAnt As String

        iCompeAnt = 0
        iCalAnt = 0
        sFechaAnt = ""

        dtTmp = New DataTable()
        Try
            odaTmp = New OdbcDataAdapter(sSqlTmp, odbcMysql)
            odaTmp.SelectCommand.Parameters.AddWithValue("@FechaDesde", Mid(sDesdeFAC, 1, 6))
            odaTmp.SelectCommand.Parameters.AddWithValue("@FechaHasta", Mid(sHastaFAC, 1, 6))
            odaTmp.Fill(dtTmp)
            odaTmp.Dispose()
        Catch ex As Exception
            MsgBox(", sqltmp = " & sSqlTmp & ". Err: " & ex.ToString)
            Exit Sub
        Finally

        End Try
        odaTmp = Nothing

        For iRow = 0 To dtTmp.Rows.Count - 1

            Sacar_Colaborador(dtTmp.Rows(iRow)("idColaborador"), True)

            dgvAUX.Rows.Add()
            dgvAUX(0, dgvAUX.RowCount - 1).Value = datos_Colaborador.nbColab
            dgvAUX(1, dgvAUX.RowCount - 1).Value = Formatear_Fechas(dtTmp.Rows(iRow)("Fecha"), "AMD", "D-M-A")
            dgvAUX(2, dgvAUX.RowCount - 1).Value = Trim(dtTmp.Rows(iRow)("nbLoc")) & " - " & Trim(dtTmp.Rows(iRow)("nbVis"))
            dgvAUX(3, dgvAUX.RowCount - 1).Value = Trim(dtTmp.Rows(iRow)("nbProducto"))
            dgvAUX(5, dgvAUX.RowCount - 1).Value = PictureBoxUnChecked.Image
            dgvAUX(4, dgvAUX.RowCount - 1).Value = String.Format("{0:0.00}", dtTmp.Rows(iRow)("PrecioColab"))
            If dtTmp.Rows(iRow)("idPago") > 0 Then
                dgvAUX(6, dgvAUX.RowCount - 1).Value = dtTmp.Rows(iRow)("nbColaborador")
            End If
            dgvAUX(14, dgvAUX.RowCount - 1).Value = datos_Colaborador.idColab
            dgvAUX(15, dgvAUX.RowCount - 1).Value = ""
            If dtTmp.Rows(iRow)("chkPagar") > 0 Then
                dgvAUX(15, dgvAUX.RowCount - 1).Value = "*"
            End If
            dgvAUX(50, dgvAUX.RowCount - 1).Value = datos_Colaborador.nbColab & "_" & Trim(dtTmp.Rows(iRow)("Fecha")) & "_" & Trim(dtTmp.Rows(iRow)("nbLoc"))

        Next

        dtTmp = Nothing

    End Sub
    ''' <summary>
    ''' Prepares and shows the collaborator summary. The arrays are indexed directly by collaborator
    ''' id, so they are sized to the larger of the two id columns; for example, maxima of 120 and
    ''' 135 give bounds 0 to 135.
    ''' </summary>
    Sub Facturacion_Colaboradores_Resumen()

        Dim iNumColabMaximo As Integer
        Dim iNumColabPagoMaximo As Integer
        Dim iRow As Integer  ' runs up to the highest collaborator id (Integer)
        Dim iTipoFacturacion As Integer
        Dim idTmp As Integer
        Dim i As Short
        Dim iNumMesMaximo As Short

        iNumColabMaximo = Sacar_Maximo_id_Tabla("Agencia_Planificacion", "idColaborador", "")
        iNumColabPagoMaximo = Sacar_Maximo_id_Tabla("Agencia_Planificacion", "idColaboradorPago", "")
        If iNumColabPagoMaximo > iNumColabMaximo Then
            iNumColabMaximo = iNumColabPagoMaximo
        End If

        ' The second index of datos_Facturacion_FAC has slots 0 and 1 reset below, and the display
        ' routine passes 0 or 1 for it.
        ReDim datos_Facturacion_FAC(iNumColabMaximo, 2)
        ReDim datos_Facturacion_GRAL(iNumColabMaximo)

        ' The month count must be known before the per-month arrays below are sized; months use
        ' slots 1 to n.
        iNumMesMaximo = Rellenar_Array_Facturacion_Meses()

        If cbTiposFAC.SelectedItem.indice = OPC_FAC_COLAB_RESUMEN_MESES Then
            Cargar_Facturacion_DataGrid_Cabeceras_Meses(dgvFac, dgvFacCAB, iNumMesMaximo)
        End If
        For iRow = 0 To iNumColabMaximo

            datos_Facturacion_GRAL(iRow).idColab = 0
            datos_Facturacion_GRAL(iRow).Cuenta = ""
            datos_Facturacion_GRAL(iRow).NoPagar = False
            datos_Facturacion_GRAL(iRow).SiPagar = False

            ' Every id from 0 to the maximum has both slots cleared and its monthly arrays resized
            ' to the current month count, so no values from an earlier run remain.
            For iTipoFacturacion = 0 To 1
                datos_Facturacion_FAC(iRow, iTipoFacturacion).ImporteColab = 0
                datos_Facturacion_FAC(iRow, iTipoFacturacion).ImporteKms = 0
                datos_Facturacion_FAC(iRow, iTipoFacturacion).ImporteIRPF = 0
                ReDim datos_Facturacion_FAC(iRow, iTipoFacturacion).Kms_Mes(iNumMesMaximo)
                ReDim datos_Facturacion_FAC(iRow, iTipoFacturacion).ImporteKms_Mes(iNumMesMaximo)
                ReDim datos_Facturacion_FAC(iRow, iTipoFacturacion).ImporteColab_Mes(iNumMesMaximo)
                ReDim datos_Facturacion_FAC(iRow, iTipoFacturacion).ImporteIRPF_Mes(iNumMesMaximo)
            Next
        Next

        ' These run after the reset and before the display, which picks collaborators by the
        ' idColab, NoPagar and SiPagar values in datos_Facturacion_GRAL.
        Facturacion_Colaboradores_Resumen_Cronicas()
        Facturacion_Colaboradores_Resumen_Fotos()

        Mostrar_Facturacion_Colaboradores_Resumen(iNumMesMaximo)

        ' For the Modelo 190 layout, column 0 is unfrozen so column 30 can take the first display
        ' position and is then frozen again; columns 1 to 6 and 9 to 11 are hidden.
        If cbTiposFAC.SelectedItem.indice = OPC_FAC_COLAB_MODELO190 Then
            dgvFac.Columns(0).Frozen = False
            dgvFac.Columns(30).DisplayIndex = 0
            dgvFac.Columns(14).DisplayIndex = 13 'para que al ordenar se quede quien facturamos
            dgvFac.Columns(0).Frozen = True
            dgvFac.Columns(11).Visible = False
            For i = 1 To 6
                dgvFac.Columns(i).Visible = False
            Next
            For i = 9 To 10
                dgvFac.Columns(i).Visible = False
            Next

        End If

    End Sub
    ''' <summary>
    ''' Same flow for the single-slot 2013 structure: one datos_Facturacion_FAC_2013 entry per id,
    ''' with no IRPF fields and no reset of NoPagar or SiPagar, followed by the 2013 chronicle,
    ''' photo and display routines and the same Modelo 190 layout.
    ''' </summary>
    Sub Facturacion_Colaboradores_Resumen_2013()

        Dim iNumColabMaximo As Integer
        Dim iNumColabPagoMaximo As Integer
        Dim iRow As Short
        Dim idTmp As Integer
        Dim i As Short
        Dim iNumMesMaximo As Short

        iNumColabMaximo = Sacar_Maximo_id_Tabla("Agencia_Planificacion", "idColaborador", "")
        iNumColabPagoMaximo = Sacar_Maximo_id_Tabla("Agencia_Planificacion", "idColaboradorPago", "")
        If iNumColabPagoMaximo > iNumColabMaximo Then
            iNumColabMaximo = iNumColabPagoMaximo
        End If

        ReDim datos_Facturacion_FAC_2013(iNumColabMaximo)
        ReDim datos_Facturacion_GRAL(iNumColabMaximo)

        iNumMesMaximo = Rellenar_Array_Facturacion_Meses()

        If cbTiposFAC.SelectedItem.indice = OPC_FAC_COLAB_RESUMEN_MESES Then
            Cargar_Facturacion_DataGrid_Cabeceras_Meses(dgvFac, dgvFacCAB, iNumMesMaximo)
        End If
        For iRow = 0 To iNumColabMaximo

            datos_Facturacion_GRAL(iRow).idColab = 0
            datos_Facturacion_GRAL(iRow).Cuenta = ""

            datos_Facturacion_FAC_2013(iRow).ImporteColab = 0
            datos_Facturacion_FAC_2013(iRow).ImporteKms = 0
            ReDim datos_Facturacion_FAC_2013(iRow).Kms_Mes(iNumMesMaximo)
            ReDim datos_Facturacion_FAC_2013(iRow).ImporteKms_Mes(iNumMesMaximo)
            ReDim datos_Facturacion_FAC_2013(iRow).ImporteColab_Mes(iNumMesMaximo)

        Next

        Facturacion_Colaboradores_Resumen_Cronicas_2013()
        Facturacion_Colaboradores_Resumen_Fotos_2013()

        Mostrar_Facturacion_Colaboradores_Resumen_2013(iNumMesMaximo)

        If cbTiposFAC.SelectedItem.indice = OPC_FAC_COLAB_MODELO190 Then
            dgvFac.Columns(0).Frozen = False
            dgvFac.Columns(30).DisplayIndex = 0
            dgvFac.Columns(14).DisplayIndex = 13 'para que al ordenar se quede quien facturamos
            dgvFac.Columns(0).Frozen = True
            dgvFac.Columns(11).Visible = False
            For i = 1 To 6
                dgvFac.Columns(i).Visible = False
            Next
            For i = 9 To 10
                dgvFac.Columns(i).Visible = False
            Next

        End If

    End Sub
    ''' <summary>
    ''' Reads txt_FechaDesde and txt_FechaHasta as MM-YYYY, stores the month and year of each month
    ''' in the range in slots 1 to n of Array_Facturacion_Meses and Array_Facturacion_Años, and
    ''' returns n.
    ''' </summary>
    Function Rellenar_Array_Facturacion_Meses() As Short

        Dim sDesdeAño As Short
        Dim sDesdeMes As Short
        Dim dtDesde As Date
        Dim dtHasta As Date
        Dim iNumEntradaAct As Short
        Dim iNumEntradas As Short
        Dim i As Short
        Dim aux As Short

        sDesdeMes = Mid(txt_FechaDesde.Text, 1, 2)
        sDesdeAño = Mid(txt_FechaDesde.Text, 4, 4)

        ' Day 01 and day 28 are prefixed, giving dd/MM/yyyy text; ParseExact with "d" and no
        ' provider uses the current culture's short date pattern, so that pattern must accept
        ' day-month-year order.
        dtDesde = Date.ParseExact(Replace("01/" & txt_FechaDesde.Text, "-", "/"), "d", Nothing)
        dtHasta = Date.ParseExact(Replace("28/" & txt_FechaHasta.Text, "-", "/"), "d", Nothing)

        ' Example: 11-2013 to 02-2014 is a difference of 3 months, which gives 4 entries.
        iNumEntradas = DateDiff(DateInterval.Month, dtDesde, dtHasta, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) + 1

        ReDim Array_Facturacion_Meses(iNumEntradas)
        ReDim Array_Facturacion_Años(iNumEntradas) 'Lo ponemos por si entre año y año

        ' The counter starts one month before the first month because the loop increments before
        ' storing; January becomes December of the previous year, so the first stored entry is
        ' month 1 of the start year.
        iNumEntradaAct = sDesdeMes - 1
        aux = sDesdeAño
        If iNumEntradaAct = 0 Then
            iNumEntradaAct = 12
            aux = aux - 1
        End If

        ' Continuing the example: the counter starts at 10/2013 and stores 11/2013 and 12/2013,
        ' then wraps to 1/2014 and 2/2014 in slots 1 to 4.
        For i = 1 To iNumEntradas
            iNumEntradaAct = iNumEntradaAct + 1
            If iNumEntradaAct > 12 Then
                iNumEntradaAct = 1
                aux = aux + 1 'Año
            End If
            Array_Facturacion_Meses(i) = iNumEntradaAct
            Array_Facturacion_Años(i) = aux 'Lo ponemos por si entre año y año

        Next

        Rellenar_Array_Facturacion_Meses = iNumEntradas

    End Function
    ''' <summary>
    ''' Expects YYYYMM text; with the table from the example, 201401 returns 3. A month outside the
    ''' table returns -1, which is not a valid slot.
    ''' </summary>
    Function Sacar_Indice_Array_Facturacion_Meses(ByVal sMesAño As String) As Short

        Dim sMes As Short
        Dim sAño As Short
        Dim i As Short
        Dim iFound As Short

        sMes = Mid(sMesAño, 5, 2)
        sAño = Mid(sMesAño, 1, 4)

        iFound = -1
        For i = 1 To UBound(Array_Facturacion_Meses)
            If Array_Facturacion_Meses(i) = sMes Then
                If Array_Facturacion_Años(i) = sAño Then
                    iFound = i
                    Exit For
                End If
            End If
        Next

        Sacar_Indice_Array_Facturacion_Meses = iFound

    End Function
    ''' <summary>
    ''' Redraws dgvFac from the collaborator arrays. It resets all totals and keeps row 0 as the
    ''' totals row. It draws the detail of each selected collaborator, sorts by column 0, then
    ''' writes the overall and per-month totals into row 0.
    ''' </summary>
    Sub Mostrar_Facturacion_Colaboradores_Resumen(ByVal iNroMeses As Short)

        Dim i As Short
        Dim iRow As Integer
        Dim iCol As Short
        Dim bTrabajaADestajo As Boolean
        Dim lastRow As Integer
        Dim iSemanaDesde As Short
        Dim iSemanaHasta As Short
        Dim bPasar As Boolean
        Dim SQLtmp As String

        ' Per-month totals use slots 1 to n, matching the month table.
        ReDim T_iTotalBase(iNroMeses)
        ReDim T_iTotalIRPF(iNroMeses)
        ReDim T_iTotalGastos(iNroMeses)
        ReDim T_iTotalPagar(iNroMeses)

        ' Set to zero here; the values shown in the status strip and in row 0 are those present
        ' after the detail calls.
        iTotalNoPagar = 0
        iTotalBase = 0
        iTotalIRPF = 0
        iTotalGastos = 0
        iTotalPagar = 0

        dgvFac.Rows.Clear()
        dgvFac.Rows.Add()
        dgvFac(0, 0).Value = " "   ' sorts first under Mono too (an empty cell sorts last there)

        ' The loop starts at 1, so slot 0 of the arrays is never shown.
        For iRow = 1 To UBound(datos_Facturacion_FAC, 1)
            If datos_Facturacion_GRAL(iRow).idColab <> 0 Then
                ' Skips collaborators with neither NoPagar nor SiPagar set; either flag is enough
                ' to continue.
                If Not (Not datos_Facturacion_GRAL(iRow).NoPagar And Not datos_Facturacion_GRAL(iRow).SiPagar) Then
                    bPasar = False
                    ' The report type decides which slot is drawn: Modelo 190 draws slot 1 only
                    ' when SiPagar is set, the three summary types draw slot 1 when SiPagar is set
                    ' and slot 0 otherwise, and any other type leaves bPasar False and draws
                    ' nothing.
                    Select Case cbTiposFAC.SelectedItem.indice
                        Case OPC_FAC_COLAB_MODELO190
                            If datos_Facturacion_GRAL(iRow).SiPagar Then
                                bPasar = True
                                iSemanaDesde = 1
                                iSemanaHasta = 1
                            End If
                        Case OPC_FAC_COLAB_RESUMEN, OPC_FAC_COLAB_RESUMEN_BANKINTER, OPC_FAC_COLAB_RESUMEN_MESES
                            Select Case datos_Facturacion_GRAL(iRow).SiPagar
                                Case False
                                    iSemanaDesde = 0
                                    iSemanaHasta = 0
                                    bPasar = True
                                Case True
                                    iSemanaDesde = 1
                                    iSemanaHasta = 1
                                    bPasar = True
                            End Select
                    End Select
                    If bPasar Then
                        For i = iSemanaDesde To iSemanaHasta
                            Mostrar_Facturacion_Colaboradores_Resumen_Detalle(iRow, i, iNroMeses)
                        Next
                    End If
                End If
            End If

        Next

        StatusStrip_BASE.Text = "Base: " & Trim(CStr(iTotalBase))
        StatusStrip_IRPF.Text = "IRPF: " & Trim(CStr(iTotalIRPF))
        StatusStrip_GASTOS.Text = "Gastos: " & Trim(CStr(iTotalGastos))
        StatusStrip_PAGAR.Text = "A Pagar: " & Trim(CStr(iTotalPagar))
        ' RowCount minus one leaves out the totals row.
        StatusStrip_COL.Text = "Colaboradores: " & Trim(CStr(dgvFac.RowCount - 1))
        StatusStrip_NO.Text = "No Cobran: " & Trim(CStr(iTotalNoPagar))

        'ORDENAMOS
        dgvFac.Sort(dgvFac.Columns(0), System.ComponentModel.ListSortDirection.Ascending)

        ' The label is written after the sort, so it takes no part in the ordering; this relies on
        ' the placeholder row having sorted to the top.
        dgvFac(0, 0).Value = "TOTAL"
        dgvFac(7, 0).Value = String.Format("{0:0.00}", iTotalBase)
        dgvFac(8, 0).Value = String.Format("{0:0.00}", iTotalIRPF)
        dgvFac(9, 0).Value = String.Format("{0:0.00}", iTotalGastos)
        dgvFac(10, 0).Value = String.Format("{0:0.00}", iTotalPagar)

        'TOTAL
        For i = 0 To 10
            dgvFac(i, 0).Style.BackColor = Color.CornflowerBlue
            dgvFac(i, 0).Style.ForeColor = Color.White
            dgvFac(i, 0).Style.Font = New Font("Microsoft Sans Serif", 10, FontStyle.Bold)
        Next

        ' Each month takes four columns starting at 11: base, IRPF, expenses and amount to pay.
        ' With 2 months, month 1 fills columns 11 to 14 and month 2 fills 15 to 18.
        If cbTiposFAC.SelectedItem.indice = OPC_FAC_COLAB_RESUMEN_MESES Then
            iCol = 11
            For lastRow = 1 To iNroMeses
                dgvFac(iCol, 0).Value = String.Format("{0:0.00}", T_iTotalBase(lastRow))
                dgvFac(iCol, 0).Style.Font = New Font("Microsoft Sans Serif", 10, FontStyle.Bold)
                iCol = iCol + 1

                dgvFac(iCol, 0).Value = String.Format("{0:0.00}", T_iTotalIRPF(lastRow))
                dgvFac(iCol, 0).Style.Font = New Font("Microsoft Sans Serif", 10, FontStyle.Bold)
                iCol = iCol + 1

                dgvFac(iCol, 0).Value = String.Format("{0:0.00}", T_iTotalGastos(lastRow))
                dgvFac(iCol, 0).Style.Font = New Font("Microsoft Sans Serif", 10, FontStyle.Bold)
                iCol = iCol + 1

                dgvFac(iCol, 0).Value = String.Format("{0:0.00}", T_iTotalPagar(lastRow))
                dgvFac(iCol, 0).Style.Font = New Font("Microsoft Sans Serif", 10, FontStyle.Bold)
                iCol = iCol + 1
            Next
        End If

        ' The Bankinter summary hides columns 5 and 6.
        If cbTiposFAC.SelectedItem.indice = OPC_FAC_COLAB_RESUMEN_BANKINTER Then
            dgvFac.Columns(5).Visible = False
            dgvFac.Columns(6).Visible = False
        End If

        dgvFac.ClearSelection()

    End Sub
#End Region

End Class
