Option Explicit On

Imports Microsoft.VisualBasic.FileIO

Partial Public Class frmFacturacion
    Inherits System.Windows.Forms.Form

    'RESUMEN A EXCEL DE LOS COLABORADORES SELECCIONADOS
    Public Sub Excel_Facturacion_Colaboradores_Resumen(ByVal FicheroExcel As String)

        Dim a As Boolean                  'Para controlar si poner los datos o no

        Dim fila As Short                 'Para recorrer el grid por filas
        Dim fila_inicio As Integer        'Primera fila para poner datos
        Dim Letra_Desplazamiento As Short 'Para saber cuanto hay que desplazar las letras según Agencia/colaboración
        Dim Fila_Meses_TOTAL As Short     'Fila donde van los meses

        Dim Col_Firstline As Short        'Columna desde la que se comienza a sumarizar los datos 
        Dim columna As Short              'Para recorrer los datos del grid por columna
        Dim rango As String

        Dim COL_INI As Short              'Indice de la columna donde empiezan los datos de meses

        Dim Year As Integer               'Para saber los años que hay que sacar
        Dim Mes As Integer                'Para saber los meses que hay que sacar

        'COMIENZO

        Dim Total_años As Short = Rellenar_Array_Facturacion_Meses()

        ' Total_años, from the call above, sets how many four-column blocks the mixto layout
        ' writes, sizes and borders.
        Call Excel_Comenzar()

        'VARIABLES
        Select Case cbTiposFAC.SelectedItem.indice
            ' Fila_Meses_TOTAL is the month band above the headers, fila_inicio is the header row,
            ' and data starts one row below it.
            Case 202 '****** PREVISTO ******
                Fila_Meses_TOTAL = 0 'fila donde van los meses
                fila_inicio = 3      'Fila donde comienzan los datos
                Col_Firstline = 2    'Primera columna para comenzar a poner datos/sumarizar
            Case OPC_FAC_COLAB_RESUMEN, OPC_FAC_COLAB_RESUMEN_BANKINTER, OPC_FAC_COLAB_MODELO190 '****** NORMAL ******
                Fila_Meses_TOTAL = 2
                fila_inicio = 3      'Fila donde comienzan los datos
                Col_Firstline = 2    'Primera columna para comenzar a poner datos/sumarizar
            Case OPC_FAC_COLAB_RESUMEN_MESES '****** MIXTO ******
                Fila_Meses_TOTAL = 3
                fila_inicio = 4      'Fila donde comienzan los datos
                Col_Firstline = 1    'Primera columna para comenzar a poner datos/sumarizar
        End Select

        'CABECERA
        '--------
        Select Case cbTiposFAC.SelectedItem.indice
            Case OPC_FAC_COLAB_RESUMEN, OPC_FAC_COLAB_RESUMEN_BANKINTER, OPC_FAC_COLAB_MODELO190 '****** NORMAL ******

                'Las primeras 5 columnas son datos Iniciales
                For columna = 0 To 4
                    ' Grid column n goes to letter index n + Col_Firstline. For normal types grid
                    ' column 15 lands at 17, the last letter used by the sizing and borders below.
                    Variables_Excel.xlsExcel.Range(Variables_Comunes.T_LETRAS(columna + Col_Firstline) + Trim(fila_inicio)).Select()
                    Variables_Excel.xlsExcel.ActiveCell.FormulaR1C1 = Trim(dgvFac.Columns(columna).HeaderText)
                Next
                'Las segundas 2 columnas son datos de Clientes tipo y pte cobro del mes
                For columna = 5 To 6
                    Variables_Excel.xlsExcel.Range(Variables_Comunes.T_LETRAS(columna + Col_Firstline) + Trim(fila_inicio)).Select()
                    Variables_Excel.xlsExcel.ActiveCell.FormulaR1C1 = Trim(dgvFac.Columns(columna).HeaderText)
                Next
                'Las siguientes 9 son de Clientes ingresados, ingresados previstos, % de comision y comision
                For columna = 7 To 15
                    Variables_Excel.xlsExcel.Range(Variables_Comunes.T_LETRAS(columna + Col_Firstline) + Trim(fila_inicio)).Select()
                    Variables_Excel.xlsExcel.ActiveCell.FormulaR1C1 = Trim(dgvFac.Columns(columna).HeaderText)
                Next

                For columna = 30 To 30
                    Variables_Excel.xlsExcel.Range(Variables_Comunes.T_LETRAS(columna + Col_Firstline) + Trim(fila_inicio)).Select()
                    Variables_Excel.xlsExcel.ActiveCell.FormulaR1C1 = Trim(dgvFac.Columns(columna).HeaderText)
                Next
                For columna = 30 To 30
                    ' The header for grid column 30 also goes to T_LETRAS(1), where its data is
                    ' written for each row.
                    Variables_Excel.xlsExcel.Range(Variables_Comunes.T_LETRAS(1) + Trim(fila_inicio)).Select()
                    Variables_Excel.xlsExcel.ActiveCell.FormulaR1C1 = Trim(dgvFac.Columns(columna).HeaderText)
                Next

            Case OPC_FAC_COLAB_RESUMEN_MESES '****** MIXTO ******

                'Las primeras 11 columnas son datos Iniciales
                For columna = 0 To 10
                    Variables_Excel.xlsExcel.Range(Variables_Comunes.T_LETRAS(columna + Col_Firstline) + Trim(fila_inicio)).Select()
                    Variables_Excel.xlsExcel.ActiveCell.FormulaR1C1 = Trim(dgvFac.Columns(columna).HeaderText)
                Next

                'Para cada entrada de Meses/Año ponemos los datos de Ingresados/Previstos/clientes/comision
                Col_INI = 11 'Indice desde donde comenzamos a poner el resto de columnas
                ' Each block takes four consecutive grid columns, so Col_INI ends at 11 + 4 ×
                ' Total_años, for example 19 for two blocks.
                For Year = 1 To Total_años
                    For Mes = 1 To 4
                        Variables_Excel.xlsExcel.Range(Variables_Comunes.T_LETRAS(Col_INI + Col_Firstline) + Trim(fila_inicio)).Select()
                        Variables_Excel.xlsExcel.ActiveCell.FormulaR1C1 = Trim(dgvFac.Columns(Col_INI).HeaderText)
                        Col_INI += 1
                    Next
                Next

        End Select

        '.......................................
        'MOSTRAMOS LOS DATOS DEL GRID EN EL EXCEL
        '.......................................
        fila_inicio += 1 'Pasamos a la siguiente fila

        'recorremos los datos del Grid y los ponemos en el Excel
        For fila = 1 To (dgvFac.RowCount - 1)

            ' This is reset for each row. Grid row 0 is never exported since the loop starts at 1,
            ' and a grid with one row or none writes no data rows.
            a = True 'Inicialmente voy a poner los datos
            '----------------------------------------------------------------
            'SI LOS DATOS SON MENSUALES Y PUSIERON QUE EL CLIENTE NO PAGA NO SE PONEN
            '----------------------------------------------------------------
            Select Case cbTiposFAC.SelectedItem.indice
                ' Normal types drop every row whose grid column 4 reads NO PAGAR.
                Case OPC_FAC_COLAB_RESUMEN, OPC_FAC_COLAB_RESUMEN_BANKINTER, OPC_FAC_COLAB_MODELO190
                    If Trim(dgvFac.Item(4, fila).Value) = "NO PAGAR" Then
                        a = False
                    End If
            End Select

            If a = True Then

                Select Case cbTiposFAC.SelectedItem.indice
                    Case OPC_FAC_COLAB_RESUMEN, OPC_FAC_COLAB_RESUMEN_BANKINTER, OPC_FAC_COLAB_MODELO190 '****** NORMAL ******

                        'Cogemos el codigo y lo ponemos con 6 digitos
                        Variables_Excel.xlsExcel.Range("A" & Trim(fila_inicio)).Select()
                        ' Grid column 16 holds the code. If the cell is numeric it is padded to
                        ' six digits, so 42 becomes 000042, and the leading apostrophe keeps Excel
                        ' from dropping the zeros.
                        Variables_Excel.xlsExcel.ActiveCell.FormulaR1C1 = "'" & String.Format("{0:000000}", dgvFac.Item(17 - 1, fila).Value)

                        'Las primeras 7 columnas son datos Iniciales
                        For columna = 0 To 6
                            Variables_Excel.xlsExcel.Range(Variables_Comunes.T_LETRAS(columna + Col_Firstline) + Trim(fila_inicio)).Select()
                            ' The apostrophe stores the value as text, so Excel does not convert
                            ' it to a number, date or formula.
                            Variables_Excel.xlsExcel.ActiveCell.FormulaR1C1 = "'" & Trim(dgvFac.Item(columna, fila).Value)
                        Next

                        'Las segundas 4 columnas son datos de Clientes tipo y pte cobro del mes
                        For columna = 7 To 10
                            Variables_Excel.xlsExcel.Range(Variables_Comunes.T_LETRAS(columna + Col_Firstline) + Trim(fila_inicio)).Select()
                            ' Empty cells are written as 0 so these columns stay numeric. There is
                            ' no apostrophe here, so Excel parses the values as numbers.
                            If (Trim(dgvFac.Item(columna, fila).Value) = "") Then
                                'Pongo un cero
                                Variables_Excel.xlsExcel.ActiveCell.FormulaR1C1 = "0"
                            Else
                                'Pongo los datos
                                Variables_Excel.xlsExcel.ActiveCell.FormulaR1C1 = Trim(dgvFac.Item(columna, fila).Value)
                            End If
                        Next

                        'Las siguientes 5 son de Clientes ingresados, ingresados previstos, % de comision y comision
                        For columna = 11 To 15
                            Variables_Excel.xlsExcel.Range(Variables_Comunes.T_LETRAS(columna + Col_Firstline) + Trim(fila_inicio)).Select()
                            Variables_Excel.xlsExcel.ActiveCell.FormulaR1C1 = "'" & Trim(dgvFac.Item(columna, fila).Value)
                        Next

                        'Comision 30 
                        For columna = 30 To 30
                            Variables_Excel.xlsExcel.Range(Variables_Comunes.T_LETRAS(1) + Trim(fila_inicio)).Select()
                            Variables_Excel.xlsExcel.ActiveCell.FormulaR1C1 = "'" & Trim(dgvFac.Item(columna, fila).Value)
                        Next

                    Case OPC_FAC_COLAB_RESUMEN_MESES '****** MIXTO ******
                        'Las primeras 7 columnas son datos Iniciales
                        For columna = 0 To 6
                            Variables_Excel.xlsExcel.Range(Variables_Comunes.T_LETRAS(columna + Col_Firstline) + Trim(fila_inicio)).Select()
                            Variables_Excel.xlsExcel.ActiveCell.FormulaR1C1 = "'" & Trim(dgvFac.Item(columna, fila).Value)
                        Next

                        'Las siguientes 4 columnas
                        For columna = 7 To 10
                            Variables_Excel.xlsExcel.Range(Variables_Comunes.T_LETRAS(columna + Col_Firstline) + Trim(fila_inicio)).Select()
                            Variables_Excel.xlsExcel.ActiveCell.FormulaR1C1 = Trim(dgvFac.Item(columna, fila).Value)
                        Next

                        ' Unlike the normal types, mixto keeps NO PAGAR rows and only marks the
                        ' cell holding grid column 4 in bold with this colour.
                        If (Trim(dgvFac.Item(4, fila).Value) = "NO PAGAR") Then

                            Variables_Excel.xlsExcel.Range(Variables_Comunes.T_LETRAS(4 + Col_Firstline) + Trim(fila_inicio)).Select()
                            With Variables_Excel.xlsExcel.Selection.Font
                                .Color = -16776961
                                .TintAndShade = 0
                            End With
                            Variables_Excel.xlsExcel.Selection.Font.Bold = True

                        End If

                        'Para cada entrada de Meses/Año ponemos los datos de Ingresados/Previstos/clientes/comision
                        Col_INI = 11 'Indice desde donde comenzamos a poner el resto de columnas
                        ' Col_INI restarts at 11 for every row so that data columns line up with
                        ' the headers written above.
                        For Year = 1 To Total_años
                            For Mes = 1 To 4
                                Variables_Excel.xlsExcel.Range(Variables_Comunes.T_LETRAS(Col_INI + Col_Firstline) + Trim(fila_inicio)).Select()
                                Variables_Excel.xlsExcel.ActiveCell.FormulaR1C1 = Trim(dgvFac.Item(Col_INI, fila).Value)
                                Col_INI += 1
                            Next
                        Next

                End Select

                ' The output row only advances for written rows, so rows skipped as NO PAGAR leave
                ' no blank line.
                fila_inicio += 1

            End If
        Next fila


        'AJUSTE DEL TAMAÑO DE LAS COLUMNAS
        '---------------------------------
        Select Case cbTiposFAC.SelectedItem.indice
            Case OPC_FAC_COLAB_RESUMEN, OPC_FAC_COLAB_RESUMEN_BANKINTER, OPC_FAC_COLAB_MODELO190 '****** NORMAL ******
                Excel_Ajustar_Tamaño_Celdas("A:" + Variables_Comunes.T_LETRAS(15 + Col_Firstline))

                'Centramos los datos
                rango = Variables_Comunes.T_LETRAS(1 + Col_Firstline) + Trim(Fila_Meses_TOTAL) + ":" + Variables_Comunes.T_LETRAS(4 + Col_Firstline) + Trim(fila_inicio - 1)
                Excel_Centrar_Celdas(rango)

                'FONDOS SOMBREADOS PARA LOS TITULOS
                'Sombreamos las lineas de titulos 
                rango = "A" + Trim(Fila_Meses_TOTAL + 1) + ":" + Variables_Comunes.T_LETRAS(15 + Col_Firstline) + Trim(Fila_Meses_TOTAL + 1)
                ' Fila_Meses_TOTAL + 1 is the header row: 3 for normal types, 4 for mixto.
                Excel_Poner_Marcos_Celdas(rango, COLOR_23, COLOR_34)
                '... y las del nombre del colaborador-mes
                rango = "A" + Trim(Fila_Meses_TOTAL + 2) + ":" + Variables_Comunes.T_LETRAS(15 + Col_Firstline) + Trim(fila_inicio - 1)
                Excel_Poner_Marcos_Celdas(rango, COLOR_23, COLOR_34)

            Case OPC_FAC_COLAB_RESUMEN_MESES '****** MIXTO ******
                'Ajustamos las columnas 
                rango = "A:" + Variables_Comunes.T_LETRAS(11 + Col_Firstline + (Total_años * 4))
                Excel_Ajustar_Tamaño_Celdas(rango)

                'Centramos los datos
                rango = Variables_Comunes.T_LETRAS(1 + Col_Firstline) + Trim(Fila_Meses_TOTAL) + ":" + Variables_Comunes.T_LETRAS(4 + Col_Firstline) + Trim(fila_inicio - 1)
                Excel_Centrar_Celdas(rango)

                'FONDOS SOMBREADOS PARA LOS TITULOS
                'Sombreamos las lineas de titulos 
                rango = "A" + Trim(Fila_Meses_TOTAL + 1) + ":" + Variables_Comunes.T_LETRAS(10 + Col_Firstline + (Total_años * 4)) + Trim(Fila_Meses_TOTAL + 1)
                Excel_Poner_Marcos_Celdas(rango, COLOR_23, COLOR_34)
                '... y las del nombre del colaborador-mes
                rango = "A" + Trim(Fila_Meses_TOTAL + 2) + ":" + Variables_Comunes.T_LETRAS(10 + Col_Firstline + (Total_años * 4)) + Trim(fila_inicio - 1)
                Excel_Poner_Marcos_Celdas(rango, COLOR_23, COLOR_34)


                ' This gives 7 + 1 = 8 for mixto, the letter of grid column 7, where the TOTAL
                ' block begins.
                Letra_Desplazamiento = 7 + Col_Firstline 'Desplazo por las letras


                ' Year 0 is the TOTAL block over grid columns 7 to 10. Blocks 1 to Total_años line
                ' up with the four-column groups that start at grid column 11. With Total_años = 2
                ' the blocks start at letters 8, 12 and 16.
                For Year = 0 To Total_años
                    Variables_Excel.xlsExcel.Range(Variables_Comunes.T_LETRAS(Letra_Desplazamiento) + Trim(Fila_Meses_TOTAL)).Select()
                    ' Array_Facturacion_Meses(0) is still read here before TOTAL overwrites the
                    ' cell, so index 0 must hold a value T_MESES accepts.
                    Variables_Excel.xlsExcel.ActiveCell.FormulaR1C1 = UCase(Variables_Comunes.T_MESES(Array_Facturacion_Meses(Year)))

                    If Year = 0 Then
                        Variables_Excel.xlsExcel.ActiveCell.FormulaR1C1 = "TOTAL"
                    End If
                    'Ponemos los años como combinados
                    rango = Variables_Comunes.T_LETRAS(Letra_Desplazamiento) + Trim(Fila_Meses_TOTAL) + ":" + Variables_Comunes.T_LETRAS(Letra_Desplazamiento + 3) + Trim(Fila_Meses_TOTAL)
                    ' Each month label is merged across its four columns.
                    Excel_Combinar_Celdas(rango)
                    Excel_Poner_Marcos_Celdas(rango, COLOR_23, COLOR_34)
                    'Sombreamos las lineas de titulos 
                    rango = Variables_Comunes.T_LETRAS(Letra_Desplazamiento) + Trim(Fila_Meses_TOTAL + 1) + ":" + Variables_Comunes.T_LETRAS(Letra_Desplazamiento + 3) + Trim(Fila_Meses_TOTAL + 1)
                    Excel_Poner_Marcos_Celdas(rango, COLOR_23, COLOR_34)
                    'Sombreamos aquellas columnas de facturacion que haya que sumar
                    rango = Variables_Comunes.T_LETRAS(Letra_Desplazamiento) + Trim(Fila_Meses_TOTAL + 2) + ":" + Variables_Comunes.T_LETRAS(Letra_Desplazamiento + 3) + Trim(fila_inicio - 1)
                    Excel_Poner_Marcos_Celdas(rango, COLOR_23, COLOR_34)

                    ' This steps by four to match the four grid columns per block.
                    Letra_Desplazamiento = Letra_Desplazamiento + 4
                Next

        End Select

        'ELIMINAMOS LAS COLUMNAS DE CLIENTES TIPO Y PTE COBRO
        '----------------------------------------------------
        Select Case cbTiposFAC.SelectedItem.indice
            ' This runs after all sizing and borders, whose ranges count grid columns 5 and 6 as
            ' present. Deleting them earlier would leave those ranges two columns too wide. Type
            ' 201 keeps the columns.
            Case OPC_FAC_COLAB_RESUMEN_BANKINTER, OPC_FAC_COLAB_MODELO190
                rango = Variables_Comunes.T_LETRAS(5 + Col_Firstline) + ":" + Variables_Comunes.T_LETRAS(6 + Col_Firstline)
                Variables_Excel.xlsExcel.Columns(rango).Select()
                Variables_Excel.xlsExcel.Selection.Delete(Shift:=xlToLeft)
        End Select

        'TITULO DE HOJA
        '--------------
        'Poner el título
        Variables_Excel.xlsExcel.Range("A1").Select()
        ' No normal or mixto header or data cell is above row 3, so the title in A1 overwrites
        ' nothing.
        Variables_Excel.xlsExcel.ActiveCell.FormulaR1C1 = "Elvitra - FACTURACIÓN DE SERVICIOS DE COLABORADORES"
        Excel_Tipo_Letra_Celdas("A1", 12, True, xlAutomatic, "")

        'Terminamos: mostramos y guardamos
        Call Excel_Terminar(FicheroExcel)


    End Sub

End Class
