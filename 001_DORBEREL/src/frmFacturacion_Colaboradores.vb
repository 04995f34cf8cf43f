' Builds the client billing views of the billing form and handles its export and letters buttons.
' Facturacion_Clientes_Resumen puts fixed monthly fees and chargeable planned services into the
' helper grid dgvAUX. It sorts them by a composed key in column 50, then copies them into dgvFac
' with a subtotal per client and a grand total. Facturacion_Clientes_Productos fills dgvFac
' directly with service counts per client and product. Both read the period from sDesdeFAC and
' sHastaFAC and write their figures to the StatusStrip_ labels, while btn_Excel_Click picks an
' output file from iOpcion_Facturacion and the selected report type.
Imports System.Data.Odbc

Partial Public Class frmFacturacion
    Inherits Form

    ''' <summary>
    ''' Rows reach dgvFac in the order of the column 50 key, so each client's fixed fee comes before
    ''' that client's services. The running sums dBase (all clients) and dGastos (current client)
    ''' skip any price marked "(NO)".
    ''' </summary>
    Public Sub Facturacion_Clientes_Resumen()
        ' LOS PRECIOS FIJOS DEL CLIENTE ("Agencia_Clientes")
        dgvAUX.Rows.Add()
        ' A space, not an empty cell, keeps this row first in the sort below: Mono's grid sorts an
        ' empty cell after the names, where .NET put it first.
        dgvAUX.Item(50, 0).Value = " "

        Dim dTabla As DataTable
        Dim sSql2 As String
        Dim iCli As Short
        Dim iPos As Integer
        Dim dGastos As Decimal
        Dim dBase As Decimal
        Dim da As OdbcDataAdapter
        Dim sFecha As String

        '   SACO LOS CLIENTES CON PRECIO FIJO
        Dim sSql9 As String = "SELECT * FROM Agencia_Clientes"
        ' Only clients with a positive fixed fee get a fee row; other clients appear only through
        ' their services.
        sSql9 += " WHERE PrecioFijo > 0"
        dTabla = New DataTable
        Try
            ' On a query error the message shows the SQL, and the method returns before anything
            ' reaches dgvFac.
            da = New OdbcDataAdapter(sSql9, odbcMysql)
            da.Fill(dTabla)
            da.Dispose()
        Catch ex As Exception
            MsgBox(", sqltmp = " & sSql9 & ". Err: " & ex.ToString)
            Exit Sub
        End Try
        da = Nothing

        ' PRECIO FIJO
        For iPos = 0 To dTabla.Rows.Count - 1
            dgvAUX.Rows.Add()
            dgvAUX.Item(0, dgvAUX.RowCount - 1).Value = Trim(dTabla.Rows(iPos).Item("nbCliente"))
            ' The fee row is dated day 1 of the period text in txt_FechaDesde. Its price never
            ' gets " (NO)", so it always counts toward the totals.
            dgvAUX.Item(1, dgvAUX.RowCount - 1).Value = "01-" & txt_FechaDesde.Text
            dgvAUX.Item(3, dgvAUX.RowCount - 1).Value = "Crónicas Deportivas del Mes"
            dgvAUX.Item(4, dgvAUX.RowCount - 1).Value = String.Format("{0:0.00}", dTabla.Rows(iPos).Item("PrecioFijo"))
            dgvAUX.Item(5, dgvAUX.RowCount - 1).Value = ""

            dgvAUX.Item(14, dgvAUX.RowCount - 1).Value = Trim(dTabla.Rows(iPos).Item("idCliente"))
            dgvAUX.Item(15, dgvAUX.RowCount - 1).Value = "1"
            ' The sort key is the client name followed by "_". It sorts before that client's
            ' "name_date" service keys, so the fee row comes first.
            dgvAUX.Item(50, dgvAUX.RowCount - 1).Value = Trim(dTabla.Rows(iPos).Item("nbCliente")) + "_"
        Next

        dTabla = Nothing
        ' FIN PRECIO FIJO

        'PLANIFICACIONES (Agencia_Planificacion)
        sSql9 = "SELECT PLA.* "
        ' IFNULL keeps planning rows whose client or product is missing and labels them with fixed
        ' text. Grouping later still uses PLA.idCliente, stored in column 14.
        sSql9 += ", IFNULL(nbCliente,'CLIENTE NO EXISTE') as nbCliente"
        sSql9 += ", IFNULL(nbProducto,'PRODUCTO NO EXISTE') as nbProducto"
        sSql9 += ", IFNULL(ncProducto,'PRODUCTO NO EXISTE') as ncProducto"
        sSql9 += " FROM Agencia_Planificacion PLA"
        sSql9 += " LEFT OUTER JOIN Agencia_Clientes  CLI ON CLI.idCliente = PLA.idCliente"
        sSql9 += " LEFT OUTER JOIN Agencia_Productos PRO ON PRO.siglasProducto = PLA.siglasProducto"
        ' Only state 7 rows with a positive client price inside the period are billed here.
        sSql9 += " WHERE Fecha BETWEEN ? AND ?"
        sSql9 += "   AND PLA.idEstado = 7"
        sSql9 += "   AND PLA.PrecioCli > 0"
        sSql9 += " ORDER BY nbCliente, Fecha, SiglasProducto"
        dTabla = New DataTable
        Try
            da = New OdbcDataAdapter(sSql9, odbcMysql)
            ' The two ? markers are ODBC positional parameters, bound in the order they are added;
            ' the @ names are not matched. A Nothing period bound becomes an empty string.
            da.SelectCommand.Parameters.AddWithValue("@Desde", If(sDesdeFAC, ""))
            da.SelectCommand.Parameters.AddWithValue("@Hasta", If(sHastaFAC, ""))
            da.Fill(dTabla)
            da.Dispose()
        Catch ex As Exception
            MsgBox(", sqltmp = " & sSql9 & ". Err: " & ex.ToString)
            Exit Sub
        End Try
        da = Nothing

        For iPos = 0 To dTabla.Rows.Count - 1
            dgvAUX.Rows.Add()
            dgvAUX.Item(0, dgvAUX.RowCount - 1).Value = Trim(dTabla.Rows(iPos).Item("nbCliente"))  ' Clientes
            dgvAUX.Item(1, dgvAUX.RowCount - 1).Value = Formatear_Fechas(dTabla.Rows(iPos).Item("Fecha"), "AMD", "D-M-A")   ' Fecha
            dgvAUX.Item(2, dgvAUX.RowCount - 1).Value = Trim(dTabla.Rows(iPos).Item("nbLoc")) & " - " & Trim(dTabla.Rows(iPos).Item("nbVis")) ' Partido 
            dgvAUX.Item(3, dgvAUX.RowCount - 1).Value = Trim(dTabla.Rows(iPos).Item("nbProducto")) ' Descripción
            dgvAUX.Item(4, dgvAUX.RowCount - 1).Value = String.Format("{0:0.00}", dTabla.Rows(iPos).Item("PrecioCli"))
            ' Services whose chkCobrar is not 1 stay visible, but " (NO)" is appended to the price
            ' text. For example, 25.00 becomes "25.00 (NO)", which the totals loop detects and
            ' leaves out.
            If dTabla.Rows(iPos).Item("chkCobrar") <> 1 Then
                dgvAUX.Item(4, dgvAUX.RowCount - 1).Value += " (NO)"
            End If
            dgvAUX.Item(5, dgvAUX.RowCount - 1).Value = Trim(dTabla.Rows(iPos).Item("ncProducto"))
            '
            dgvAUX.Item(14, dgvAUX.RowCount - 1).Value = Trim(dTabla.Rows(iPos).Item("idCliente"))
            dgvAUX.Item(15, dgvAUX.RowCount - 1).Value = Trim(dTabla.Rows(iPos).Item("chkCobrar"))
            '
            dgvAUX.Item(50, dgvAUX.RowCount - 1).Value = Trim(dTabla.Rows(iPos).Item("nbCliente")) + "_" + dTabla.Rows(iPos).Item("Fecha") ' codigo ordenado

        Next
        dTabla = Nothing


        ' ORDENO "dgvAUX" POR "COD. SORT"
        dgvAUX.Sort(dgvAUX.Columns(50), System.ComponentModel.ListSortDirection.Ascending)
        '
        sSql2 = ""
        ' sSql2 holds the previous row's client id and sFecha its date. Both start empty, so the
        ' placeholder row, whose id cell is blank and trims to "", matches and is not counted as a
        ' new client.
        sFecha = ""
        dBase = 0
        '
        iCli = 0
        '
        dGastos = 0
        '
        For iFila As Short = 0 To dgvAUX.RowCount - 1
            '
            If Trim(sSql2) <> Trim(dgvAUX.Item(14, iFila).Value) Then
                ' A change of client id starts a new group. iCli counts the groups, and except
                ' before the first group, the finished client's subtotal row is emitted ahead of
                ' this row.
                iCli = iCli + 1
                If Trim(sSql2) <> "" Then
                    '
                    ' TOTAL CLIENTE
                    '
                    dgvFac.Rows.Add()
                    ' The subtotal row fills only column 4, highlighted, with dGastos of the
                    ' client just finished.
                    dgvFac.Item(0, dgvFac.RowCount - 1).Value = ""
                    dgvFac.Item(4, dgvFac.RowCount - 1).Value = String.Format("{0:0.00}", dGastos)
                    dgvFac.Item(4, dgvFac.RowCount - 1).Style.BackColor = Color.SkyBlue
                    dgvFac.Item(4, dgvFac.RowCount - 1).Style.ForeColor = Color.Black
                    dgvFac.Item(4, dgvFac.RowCount - 1).Style.Font = New System.Drawing.Font("Microsoft Sans Serif", 10, FontStyle.Bold)
                    '
                    ' FIN TOTAL CLIENTE
                    '
                End If
                dGastos = 0
                '
            End If
            '
            dgvFac.Rows.Add()
            ' Every column of dgvAUX is copied by index, so dgvFac needs at least as many columns
            ' as dgvAUX.
            For iCol As Short = 0 To dgvAUX.ColumnCount - 1
                dgvFac.Item(iCol, dgvFac.RowCount - 1).Value = dgvAUX.Item(iCol, iFila).Value
            Next
            ' Repeated values are blanked: the client name after the first row of a group, and the
            ' date when it equals the previous row's date for the same client.
            If sSql2 = Trim(dgvAUX.Item(14, iFila).Value) Then
                dgvFac.Item(0, dgvFac.RowCount - 1).Value = ""
                If sFecha = Trim(dgvAUX.Item(1, iFila).Value) Then
                    dgvFac.Item(1, dgvFac.RowCount - 1).Value = ""
                End If
            End If
            '
            If InStr(dgvAUX.Item(4, iFila).Value, "NO") = 0 Then  ' columna "PRECIO"
                ' Rows whose price text contains "NO" are left out of both sums. For example, a
                ' fee of 100.00 plus services "25.00" and "25.00 (NO)" gives a client subtotal of
                ' 125.00.
                dBase = dBase + Convert.ToDecimal(dgvAUX.Item(4, iFila).Value)
                dGastos = dGastos + Convert.ToDecimal(dgvAUX.Item(4, iFila).Value)
            End If
            sSql2 = Trim(dgvAUX.Item(14, iFila).Value)
            sFecha = Trim(dgvAUX.Item(1, iFila).Value)
        Next


        ' TOTAL CLIENTE
        '
        dgvFac.Rows.Add()
        ' After the loop the last client's subtotal is still pending, so it is written here.
        dgvFac.Item(0, dgvFac.RowCount - 1).Value = ""
        dgvFac.Item(4, dgvFac.RowCount - 1).Value = String.Format("{0:0.00}", dGastos)
        dgvFac.Item(4, dgvFac.RowCount - 1).Style.BackColor = Color.SkyBlue
        dgvFac.Item(4, dgvFac.RowCount - 1).Style.Font = New System.Drawing.Font("Microsoft Sans Serif", 10, FontStyle.Bold)
        '
        ' FIN TOTAL CLIENTE
        '
        '
        dgvFac.ClearSelection()
        '
        StatusStrip_BASE.Text = "Total: " & String.Format("{0:0.00}", dBase)
        ' The client count is shown in the IRPF label, and the other labels are cleared so figures
        ' from another view do not remain.
        StatusStrip_IRPF.Text = "Clientes: " & Trim(iCli)
        '
        StatusStrip_GASTOS.Text = ""
        StatusStrip_PAGAR.Text = ""
        StatusStrip_COL.Text = ""
        StatusStrip_NO.Text = ""
        '
        ' TOTAL GENERAL
        '
        dgvFac.Item(0, 0).Value = "TOTAL"
        ' Row 0 of dgvFac receives the grand total. When dgvFac starts empty, that row is the copy
        ' of the placeholder that sorted first in dgvAUX.
        dgvFac.Item(4, 0).Value = String.Format("{0:0.00}", dBase)
        '
        For iCol As Short = 0 To 4
            dgvFac.Item(iCol, 0).Style.BackColor = Color.CornflowerBlue
            dgvFac.Item(iCol, 0).Style.Font = New System.Drawing.Font("Microsoft Sans Serif", 10, FontStyle.Bold)
        Next
     End Sub


    ''' <summary>
    ''' Counts state 7 services in the period per client and product, without the price filter used
    ''' by the summary. The product label is ncProducto when it is present and non-empty, otherwise
    ''' nbProducto.
    ''' </summary>
    Public Sub Facturacion_Clientes_Productos()
        Dim dTabla As DataTable
        Dim sSql2 As String
        Dim iPos As Integer
        Dim da As OdbcDataAdapter
        Dim sSql As String
        '
        sSql = "SELECT PLA.idCliente as idCliente"
        sSql += ", IFNULL(nbCliente,'CLIENTE NO EXISTE') as nbCliente"
        sSql += ", CASE IFNULL(ncProducto,'')"
        sSql += "    WHEN '' THEN IFNULL(nbProducto,'PRODUCTO NO EXISTE')"
        sSql += "    ELSE         ncProducto"
        sSql += "  END as nbProducto "
        sSql += ", Count(*) as Total"
        sSql += " FROM Agencia_Planificacion PLA"
        sSql += " LEFT OUTER JOIN Agencia_Clientes  CLI ON CLI.idCliente = PLA.idCliente"
        sSql += " LEFT OUTER JOIN Agencia_Productos PRO ON PRO.siglasProducto = PLA.siglasProducto"
        sSql += " WHERE Fecha BETWEEN ? AND ?"
        sSql += "   AND PLA.idEstado = 7"
        ' GROUP BY and ORDER BY use column positions (id, client name, product label), so rows
        ' arrive sorted by name, then label.
        sSql += " GROUP BY 1, 2, 3"
        sSql += " ORDER BY 2, 3"
        '
        sSql2 = ""
        dTabla = New DataTable
        Try
            da = New OdbcDataAdapter(sSql, odbcMysql)
            da.SelectCommand.Parameters.AddWithValue("@Desde", If(sDesdeFAC, ""))
            da.SelectCommand.Parameters.AddWithValue("@Hasta", If(sHastaFAC, ""))
            da.Fill(dTabla)
            da.Dispose()
        Catch ex As Exception
            MsgBox(", sqltmp = " & sSql & ". Err: " & ex.ToString)
            Exit Sub
        End Try
        da = Nothing
        '
        For iPos = 0 To dTabla.Rows.Count - 1
            dgvFac.Rows.Add()
            ' The client name is written only when it differs from the previous row, so it appears
            ' once per client block. Column 15 gets "*" on every row.
            If sSql2 <> Trim(dTabla.Rows(iPos).Item("nbCliente")) Then
                dgvFac.Item(0, dgvFac.RowCount - 1).Value = Trim(dTabla.Rows(iPos).Item("nbCliente"))  ' Clientes
            End If
            dgvFac.Item(3, dgvFac.RowCount - 1).Value = Trim(dTabla.Rows(iPos).Item("nbProducto")) ' Descripción
            dgvFac.Item(4, dgvFac.RowCount - 1).Value = Trim(dTabla.Rows(iPos).Item("Total"))  ' Total
            dgvFac.Item(15, dgvFac.RowCount - 1).Value = "*"
            sSql2 = Trim(dTabla.Rows(iPos).Item("nbCliente"))
        Next


        dTabla = Nothing
        '
        StatusStrip_BASE.Text = ""
        StatusStrip_IRPF.Text = ""
        StatusStrip_GASTOS.Text = ""
        StatusStrip_PAGAR.Text = ""
        StatusStrip_COL.Text = ""
        StatusStrip_NO.Text = ""

    End Sub

    ''' <summary>
    ''' Builds the target path under c:\Drasara\Doc from the period and the report type, then hands
    ''' the writing to the matching exporter.
    ''' </summary>
    Private Sub btn_Excel_Click(sender As System.Object, e As System.EventArgs) Handles btn_Excel.Click
        '
        Dim sFechas As String
        sFechas = txt_FechaDesde.Text
        ' sFechas is the start text, plus "_" and the end text when the two differ.
        If txt_FechaDesde.Text <> txt_FechaHasta.Text Then
            sFechas += "_" & txt_FechaHasta.Text
        End If
        '
        Dim sFichero As String
        Dim bGenerado As Boolean = False
        ' The general name is the fallback for option and type pairs that no case below replaces.
        sFichero = "c:\Drasara\Doc\AGE_General"
        sFichero += "_" & txt_FechaDesde.Text
        If txt_FechaDesde.Text <> txt_FechaHasta.Text Then
            sFichero += "_" & txt_FechaHasta.Text
        End If
        '
        Select Case iOpcion_Facturacion
            Case OPC_FAC_COLABORADOR ' "COLABORADORES"
                Select Case cbTiposFAC.SelectedItem.indice
                    Case OPC_FAC_COLAB_SERVICIOS
                        sFichero = "c:\Drasara\Doc\AGE_Fac_Colaboradores_DET"
                    Case OPC_FAC_COLAB_RESUMEN
                        sFichero = "c:\Drasara\Doc\AGE_Fac_Colaboradores_RES"
                    Case OPC_FAC_COLAB_MODELO190
                        sFichero = "c:\Drasara\Doc\AGE_Fac_Colaboradores_MOD190"
                    Case OPC_FAC_COLAB_RESUMEN_BANKINTER
                        sFichero = "c:\Drasara\Doc\AGE_Fac_Colaboradores_BANKINTER"
                    Case OPC_FAC_COLAB_RESUMEN_MESES
                        sFichero = "c:\Drasara\Doc\AGE_Fac_Colaboradores_MES"
                End Select
            Case OPC_FAC_CLIENTE ' "CLIENTES"
                Select Case cbTiposFAC.SelectedItem.indice
                    Case 1
                        sFichero = "c:\Drasara\Doc\AGE_Fac_Clientes_DET"
                    Case 2
                        sFichero = "c:\Drasara\Doc\AGE_Fac_Clientes_RES"
                End Select
        End Select
        '
        sFichero += "_" & sFechas & ".xls"
        '
        Select Case iOpcion_Facturacion
            ' The four collaborator summary variants share one exporter, and both client types use
            ' the services exporter. Types 204, 5 and 6 write nothing, so bGenerado stays False
            ' and no message appears.
            Case OPC_FAC_COLABORADOR
                Select Case cbTiposFAC.SelectedItem.indice
                    Case OPC_FAC_COLAB_SERVICIOS
                        Excel_Facturacion_Servicios(sFichero)
                        bGenerado = True
                    Case OPC_FAC_COLAB_RESUMEN, OPC_FAC_COLAB_RESUMEN_BANKINTER, OPC_FAC_COLAB_RESUMEN_MESES, OPC_FAC_COLAB_MODELO190
                        Excel_Facturacion_Colaboradores_Resumen(sFichero)
                        bGenerado = True
                    Case 204
                    Case 5, 6
                End Select
            Case OPC_FAC_CLIENTE
                Select Case cbTiposFAC.SelectedItem.indice
                    Case 1
                        Excel_Facturacion_Servicios(sFichero)
                        bGenerado = True
                    Case 2
                        Excel_Facturacion_Servicios(sFichero)
                        bGenerado = True
                End Select
        End Select
        '
        If bGenerado Then
            MsgBox("FICHERO GENERADO" & vbCr & vbCr & sFichero, MsgBoxStyle.Information, "")
        End If
    End Sub

    Private Sub btn_Cartas_Click(sender As System.Object, e As System.EventArgs) Handles btn_Cartas.Click
        ' iProcedenciaCARTAS is set before ShowDialog, which blocks until frmCartas closes, so
        ' code run during the dialog sees OPC_CARTAS_FACTU.
        iProcedenciaCARTAS = OPC_CARTAS_FACTU

        Dim Formularios As Form
        Formularios = New frmCartas()
        Formularios.ShowDialog()
        Formularios = Nothing
    End Sub
    ''' <summary>
    ''' Returns the highest PrecioColab among state 7 services matching iColab, idCompe, idCal,
    ''' iTipo and sFecha. It returns 0 when nothing matches or the query fails.
    ''' </summary>
    Function Buscar_Precio_Colaborador(ByVal iColab As Integer, ByVal sFecha As String, ByVal idCompe As Integer, ByVal idCal As Integer, ByVal iTipo As Short) As Decimal
        '
        Dim dPrecio As Decimal = 0
        Dim sSql As String
        Dim dTabla As DataTable
        Dim da As OdbcDataAdapter
        '
        sSql = "SELECT MAX(PrecioColab) FROM Agencia_Planificacion"
        ' iTipo is a single value inside IN( ). The numeric filters are concatenated into the
        ' text, while the date goes through the ? parameter.
        sSql += " WHERE idTipoProducto IN(" & Trim(iTipo) & ")"
        sSql += "   AND idColaborador = " & Trim(iColab)
        sSql += "   AND idCompe       = " & Trim(idCompe)
        sSql += "   AND idCal         = " & Trim(idCal)
        sSql += "   AND Fecha         = ?"
        sSql += "   AND idEstado      = 7"
        '
        Buscar_Precio_Colaborador = Nothing
        dTabla = New DataTable
        Try
            da = New OdbcDataAdapter(sSql, odbcMysql)
            da.SelectCommand.Parameters.AddWithValue("@Fecha", Trim(sFecha))
            da.Fill(dTabla)
            da.Dispose()
        Catch ex As Exception
            MsgBox(", sqltmp = " & sSql & ". Err: " & ex.ToString)
            Exit Function
        End Try
        da = Nothing
        '
        If dTabla.Rows.Count > 0 Then
            ' MAX over no matching rows still returns one row holding NULL, so dPrecio stays 0 in
            ' that case.
            If IsDBNull(dTabla.Rows(0).Item(0)) = False Then
                dPrecio = dTabla.Rows(0).Item(0)
            End If
        End If
        dTabla = Nothing
        '
        Buscar_Precio_Colaborador = dPrecio
        '
    End Function

End Class
