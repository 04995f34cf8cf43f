' Exports the billing grid to an Excel sheet and handles two other events on the billing form. The
' month button parses the month-year text boxes into dates and shows a month count. The grid
' scroll handler keeps a header grid scrolled with the main grid. The export writes the headers
' and rows of grid columns 0–4 starting at row 3, styles the total rows, resizes the columns and,
' for one client view, adds borders and deletes columns B:C. It then titles cell A1 and saves;
' Excel_Comenzar must open the workbook before any write, and Excel_Terminar finishes it last.
Partial Public Class frmFacturacion
    Inherits System.Windows.Forms.Form

    Private Sub cbFacturacion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbFacturacion.Click

    End Sub


    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        ' A day is put in front of each entry and dashes become slashes, so a month-year entry
        ' parses with the culture's short date pattern "d". The end date uses day 28 so it is
        ' valid in every month.
        Dim Fecha_Desde As Date = Date.ParseExact(Replace("01/" & txt_FechaDesde.Text, "-", "/"), "d", Nothing)
        Dim Fecha_Hasta As Date = Date.ParseExact(Replace("28/" & txt_FechaHasta.Text, "-", "/"), "d", Nothing)

        ' DateDiff counts the month boundaries crossed, so January to March gives 2. The message
        ' adds 1 to count both end months.
        Dim difn As Long = DateDiff(DateInterval.Month, Fecha_Desde, Fecha_Hasta)

        MsgBox("numero de meses = " & Trim(difn + 1))

        Dim numero_de_meses As Long = Rellenar_Array_Facturacion_Meses()
        MsgBox("numero de meses = " & Trim(numero_de_meses))

    End Sub

    Private Sub dgvFac_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles dgvFac.Scroll

        ' The header grid follows the horizontal scroll only in the month-summary view.
        Select Case cbTiposFAC.SelectedItem.indice

            Case OPC_FAC_COLAB_RESUMEN_MESES
                dgvFacCAB.HorizontalScrollingOffset = e.NewValue

        End Select

    End Sub


    Public Sub Excel_Facturacion_Servicios(ByVal FicheroExcel As String)
        Dim a As Short
        Dim i, j As Short

        Dim LETRAS_FIN As String


        Dim linea_inicio As Integer

        Dim LETRAS_N As Short

        Excel_Comenzar()

        linea_inicio = 3
        a = 1

        ' Only grid columns 0–4 are exported. Offset a shifts each index by one in the T_LETRAS
        ' lookup, so column 0 lands in the first sheet column.
        For j = 0 To 0 + 4
            If dgvFac.Columns(j).Visible = True Then
                xlsExcel.Range(T_LETRAS(j + a) + Trim(linea_inicio)).Select()
                xlsExcel.ActiveCell.FormulaR1C1 = Trim(dgvFac.Columns(j).HeaderText)
            End If
        Next
        linea_inicio = linea_inicio + 1

        LETRAS_N = linea_inicio

        ' The loop starts at 1, so grid row 0 is not exported.
        For i = 1 To dgvFac.RowCount - 1
            For j = 0 To 0 + 4
                If dgvFac.Columns(j).Visible = True Then
                    xlsExcel.Range(T_LETRAS(j + a) + Trim(linea_inicio)).Select()
                    xlsExcel.ActiveCell.FormulaR1C1 = Trim(dgvFac(j, i).Value)
                End If
            Next

            ' An empty column 3 marks a total row. Its last cell gets bold colored text and fill,
            ' and the block from LETRAS_N to this row gets borders. One blank row is then left.
            ' Example: a block starting at row 4 with its total on row 6 borders A4 through row 6,
            ' and the next data starts at row 8, which LETRAS_N also points to.
            If Trim(dgvFac(3, i).Value) = "" Then

                LETRAS_FIN = T_LETRAS(4 + a) + Trim(linea_inicio)
                Excel_Tipo_Letra_Celdas(LETRAS_FIN, -1, True, COLOR_2, "")
                Excel_Color_Fondo(LETRAS_FIN, COLOR_23)
                LETRAS_FIN = "A" & Trim(LETRAS_N) & ":" + T_LETRAS(4 + a) + Trim(linea_inicio)
                Excel_Poner_Marcos_Celdas(LETRAS_FIN, COLOR_23, COLOR_34)
                linea_inicio = linea_inicio + 1
                LETRAS_N = linea_inicio + 1
            ElseIf Trim(dgvFac(15, i).Value) = "" Then

                LETRAS_FIN = T_LETRAS(4 + a) + Trim(linea_inicio)
                xlsExcel.Range(T_LETRAS(4 + a) + Trim(linea_inicio)).Select()
                Excel_Tipo_Letra_Celdas(LETRAS_FIN, -1, True, COLOR_15, "")


            End If
            linea_inicio = linea_inicio + 1

        Next

        Excel_Ajustar_Tamaño_Celdas("A:" + T_LETRAS(4 + a))

        Select Case iOpcion_Facturacion

            Case OPC_FAC_COLABORADOR


            Case OPC_FAC_CLIENTE

                Select Case cbTiposFAC.SelectedItem.indice


                    ' The borders are drawn before B:C is deleted, because their ranges are built
                    ' from the layout as written.
                    Case 2

                        LETRAS_FIN = "A3:" + T_LETRAS(4 + a) + "3"
                        Excel_Poner_Marcos_Celdas(LETRAS_FIN, COLOR_23, COLOR_34)
                        LETRAS_FIN = "A4:" + T_LETRAS(4 + a) + Trim(linea_inicio - 1)
                        Excel_Poner_Marcos_Celdas(LETRAS_FIN, COLOR_23, COLOR_34)
                        xlsExcel.Columns("B:C").Select()
                        xlsExcel.Selection.Delete(Shift:=xlToLeft)
                End Select


        End Select



        Select Case iOpcion_Facturacion

            Case OPC_FAC_COLABORADOR
                xlsExcel.Cells(1, 1) = "Elvitra" & " - " & "FACTURACIÓN DE SERVICIOS DE COLABORADORES"
            Case OPC_FAC_CLIENTE
                xlsExcel.Cells(1, 1) = "Elvitra" & " - " & "FACTURACIÓN DE SERVICIOS DE CLIENTES"
        End Select

        ' After the A1 title is set in bold size 12, Excel_Terminar saves the workbook to
        ' FicheroExcel.
        Excel_Tipo_Letra_Celdas("A1", 12, True, xlAutomatic, "")
        Excel_Terminar(FicheroExcel)


    End Sub

End Class
