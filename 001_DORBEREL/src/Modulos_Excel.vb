' Exports a DataGridView to an Excel workbook through late-bound COM automation, either as a plain
' table of visible columns or as blocks grouped by redactor or client. Excel_Comenzar must run
' first: it starts Excel and fills the shared module-level xlsExcel, xlsLibro and xlsHoja that
' every other routine writes through, mostly by selecting a range and then changing the current
' selection. The export routines first write a "P" marker in column A wherever a title belongs,
' then apply fonts, borders and column widths. A final pass swaps each marker for the title, and
' Excel_Terminar saves the file and quits Excel. On any error the exports quit Excel without
' saving and rethrow.
Option Explicit On

Imports System.Windows.Forms
Imports VB = Microsoft.VisualBasic

Module Modulos_Excel

    Public Sub Excel_Comenzar()

        ' CreateObject starts a new Excel instance, which the shared xlsExcel keeps until
        ' Excel_Cerrar releases it.
        xlsExcel = CreateObject("Excel.Application")

        ' When the template exists, any earlier working copy is deleted and the template is copied
        ' again, so each run opens fresh template contents and the template file itself is never
        ' changed.
        If Dir("c:\Drasara\BasesDatos\AGE_Plantilla.xls") <> "" Then

            If Dir("c:\Drasara\BasesDatos\AGE_Plantilla1.xls") <> "" Then
                Kill("c:\Drasara\BasesDatos\AGE_Plantilla1.xls")
            End If

            FileCopy("c:\Drasara\BasesDatos\AGE_Plantilla.xls", "c:\Drasara\BasesDatos\AGE_Plantilla1.xls")

            xlsLibro = xlsExcel.Workbooks.Open(FileName:="c:\Drasara\BasesDatos\AGE_Plantilla1.xls")

        Else
            ' Without a template the export starts from a blank workbook.
            xlsLibro = xlsExcel.Workbooks.Add
        End If

        ' Set as soon as the workbook is open, so it also applies to the template copy.
        xlsExcel.ActiveWorkbook.CheckCompatibility = False

        ' The first worksheet is kept in xlsHoja, which the grouped export uses to add page
        ' breaks.
        xlsHoja = xlsLibro.Worksheets(1)
        ' Excel is shown while the cells are being filled.
        xlsExcel.Visible = True

    End Sub

    ''' <summary>
    ''' Any file already at the target path is deleted first, so SaveAs does not find an existing
    ''' file there.
    ''' </summary>
    Public Sub Excel_Terminar(ByVal FicheroXls As String)

        If My.Computer.FileSystem.FileExists(FicheroXls) = True Then
            My.Computer.FileSystem.DeleteFile(FicheroXls)
        End If

        xlsExcel.ActiveWorkbook.CheckCompatibility = False
        ' xlExcel8 is the Excel 97-2003 .xls format. CheckCompatibility is off so saving in
        ' it does not raise the compatibility dialog.
        xlsExcel.ActiveWorkbook.SaveAs(FileName:=Trim(FicheroXls), FileFormat:=xlExcel8, Password:="", WriteResPassword:="", ReadOnlyRecommended:=False, CreateBackup:=False)

        ' Excel quits and the shared references are cleared, so Excel_Comenzar must run again
        ' before any other routine here is used.
        Excel_Cerrar()

    End Sub

    ' Quits Excel without saving (a saved workbook has nothing left to ask) and releases its objects.
    Private Sub Excel_Cerrar()
        ' Alerts are turned off so Quit does not prompt about an unsaved workbook, which is the
        ' case when an export fails.
        If xlsExcel IsNot Nothing Then
            xlsExcel.DisplayAlerts = False
            xlsExcel.Quit()
        End If
        ' Clearing the references and then forcing a collection and waiting for finalizers lets
        ' the COM wrappers be released, so the Excel process can end.
        xlsHoja = Nothing
        xlsLibro = Nothing
        xlsExcel = Nothing
        GC.Collect()
        GC.WaitForPendingFinalizers()
    End Sub


    ''' <summary>
    ''' Layout: the title marker goes in row 1, headers of visible columns go in row 3, and data
    ''' starts at row 4. Hidden grid columns are skipped, so Excel columns are numbered without
    ''' gaps, e.g. grid columns 0–3 with column 1 hidden land in Excel columns 1, 2 and 3.
    ''' </summary>
    Public Sub Sacar_Excel_General(ByVal dgv As DataGridView, ByVal FicheroExcel As String)

        Dim iLetras As Integer, iMaxColum As Short, iLinea_Excel As Integer, iColum_Excel As Short, iInd As Short, iIndColum As Short
        Dim sRango As String

        Try
        Excel_Comenzar()

        xlsExcel.ActiveSheet.PageSetup.Orientation = xlLandscape

        iLinea_Excel = 1

        xlsExcel.Range("A1").Select()
        xlsExcel.ActiveCell.FormulaR1C1 = "P"

        iLinea_Excel = iLinea_Excel + 2

        iColum_Excel = 1
        For iIndColum = 0 To dgv.ColumnCount - 1
            If dgv.Columns(iIndColum).Visible = True Then
                xlsExcel.Range(T_LETRAS(iColum_Excel) + Trim(iLinea_Excel)).Select()
                ' The leading apostrophe stores the text as a string, so Excel does not turn
                ' numbers or dates into values.
                xlsExcel.ActiveCell.FormulaR1C1 = "'" & Trim(dgv.Columns(iIndColum).HeaderText)
                iColum_Excel = iColum_Excel + 1
            End If
        Next

        ' iMaxColum is one past the last column written, e.g. three visible columns give 4, so the
        ' later ranges also cover one empty column.
        iMaxColum = iColum_Excel
        iLinea_Excel = iLinea_Excel + 1

        For iInd = 0 To dgv.RowCount - 1

            iColum_Excel = 1
            For iIndColum = 0 To dgv.ColumnCount - 1
                If dgv.Columns(iIndColum).Visible = True Then
                    xlsExcel.Range(T_LETRAS(iColum_Excel) + Trim(iLinea_Excel)).Select()
                    ' Convert.ToString turns Nothing or DBNull into an empty string, so empty grid
                    ' cells write nothing visible.
                    xlsExcel.ActiveCell.FormulaR1C1 = "'" & Trim(Convert.ToString(dgv.Item(iIndColum, iInd).Value))
                    iColum_Excel = iColum_Excel + 1
                End If
            Next

            ' After the loop, iLinea_Excel is the row after the last data row, e.g. two data rows
            ' fill rows 4–5 and leave 6.
            iLinea_Excel = iLinea_Excel + 1

        Next

        sRango = "A1:" + T_LETRAS(iMaxColum) + Trim(iLinea_Excel)
        Excel_Tipo_Letra_Celdas(sRango, 8, False, xlAutomatic)

        ' The columns are fitted before the title replaces the marker, so the long title text does
        ' not widen column A.
        Excel_Ajustar_Tamaño_Celdas("A:" + T_LETRAS(iMaxColum))

        'Poner titulo
        For iLetras = 1 To iLinea_Excel
            xlsExcel.Range("A" & Trim(iLetras)).Select()

            If xlsExcel.ActiveCell.FormulaR1C1 = "P" Then
                ' Type 0 formats only the title row itself.
                Sacar_Excel_Titulo(iLetras, 0)
            End If
        Next

        ' Row 3 is made bold at size 9, overriding the size-8 pass above because it runs
        ' afterwards.
        sRango = "A3:" + T_LETRAS(iMaxColum) + "3"
        Excel_Tipo_Letra_Celdas(sRango, 9, True, xlAutomatic)
        Excel_Terminar(FicheroExcel)
        Catch
            ' The workbook is left unsaved and the original exception reaches the caller.
            Excel_Cerrar()
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' Rows must arrive sorted by the grouping code, because a block starts whenever the code
    ''' differs from the previous row's code. With an iTipoDatos other than 1 or 2, Cod stays 0 and
    ''' StemActi stays empty, so all rows fall into one block.
    ''' </summary>
    Public Sub Sacar_Excel_Redactores_Clientes(ByVal dgv As DataGridView, ByVal FicheroExcel As String, ByVal iTipoDatos As Short)

        Dim iLetras As Integer, iInd As Short, iLinea_Excel As Integer
        Dim Cod As Integer, iCodAnt As Integer, sRango As String, StemActi As String

        StemActi = ""

        Try
        Excel_Comenzar()

        xlsExcel.ActiveSheet.PageSetup.Orientation = xlLandscape

        iLinea_Excel = 0

        ' -1 marks that no block has been opened yet, so no page break comes before the first
        ' block.
        iCodAnt = -1

        For iInd = 0 To dgv.RowCount - 1

            Select Case iTipoDatos
                Case 1
                    Cod = dgv.Item("idRedactor", iInd).Value
                    StemActi = dgv.Item("nbRedactor", iInd).Value
                Case 2
                    Cod = dgv.Item("idCliente", iInd).Value
                    StemActi = dgv.Item("nbCliente", iInd).Value
                Case Else
            End Select

            ' Trace for the first block: marker at row 1, name at row 2, headers at rows 4–5,
            ' first record at rows 7–8, and the counter ends at 9. A second record of the same
            ' block goes to rows 10–11, and the counter ends at 12.
            If iCodAnt <> Cod Then

                If iCodAnt <> -1 Then
                    ' The page break goes above the row the counter points to, e.g. row 12. The
                    ' step back and the step forward that follow put the new block's marker on
                    ' that row, at the top of the new page.
                    xlsHoja.HPageBreaks.Add(xlsExcel.Range("A" & Trim(iLinea_Excel)))
                    iLinea_Excel = iLinea_Excel - 1
                End If

                iLinea_Excel = iLinea_Excel + 1
                xlsExcel.Range("A" & Trim(iLinea_Excel)).Select()
                xlsExcel.ActiveCell.FormulaR1C1 = "P"
                iLinea_Excel = iLinea_Excel + 1

                xlsExcel.Range("A" & Trim(iLinea_Excel)).Select()
                xlsExcel.ActiveCell.FormulaR1C1 = StemActi
                iLinea_Excel = iLinea_Excel + 2

                Sacar_Excel_Cabeceras(iLinea_Excel)
                iLinea_Excel = iLinea_Excel + 2

            End If

            iLinea_Excel = iLinea_Excel + 1

            Sacar_Excel_Detalle(dgv, iInd, iLinea_Excel)

            iLinea_Excel = iLinea_Excel + 2

            iCodAnt = Cod

        Next

        ' Seven columns, A to G, because the headers and detail rows both span that width.
        sRango = "A1:G" & Trim(iLinea_Excel)
        Excel_Tipo_Letra_Celdas(sRango, 8, False, xlAutomatic)

        Excel_Ajustar_Tamaño_Celdas("A:G")

        For iLetras = 1 To iLinea_Excel
            xlsExcel.Range("A" & Trim(iLetras)).Select()

            If xlsExcel.ActiveCell.FormulaR1C1 = "P" Then
                ' Passing iTipoDatos makes the title routine also bold the row below, which holds
                ' the group name.
                Sacar_Excel_Titulo(iLetras, iTipoDatos)
            End If
        Next

        Excel_Terminar(FicheroExcel)
        Catch
            Excel_Cerrar()
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' Writes one record as two rows: columns A–G on the first row, and competition, client and
    ''' redactor in columns C–E on the second. iNroLinea is passed ByVal, so the caller moves its
    ''' own counter past these rows.
    ''' </summary>
    Public Sub Sacar_Excel_Detalle(ByVal dgv As DataGridView, ByVal i As Short, ByVal iNroLinea As Short)

        Dim iColum_Excel As Short
        Dim sRango As String

        iColum_Excel = 1

        xlsExcel.Range(T_LETRAS(iColum_Excel) + Trim(iNroLinea)).Select()

        xlsExcel.ActiveCell.FormulaR1C1 = "'" & Trim(dgv.Item("Dia", i).Value)
        iColum_Excel = iColum_Excel + 1

        xlsExcel.Range(T_LETRAS(iColum_Excel) + Trim(iNroLinea)).Select()
        xlsExcel.ActiveCell.FormulaR1C1 = "'" & Trim(dgv.Item("Hora", i).Value)
        iColum_Excel = iColum_Excel + 1

        xlsExcel.Range(T_LETRAS(iColum_Excel) + Trim(iNroLinea)).Select()
        ' nbLoc and nbVis are joined with " - " in one cell.
        xlsExcel.ActiveCell.FormulaR1C1 = "'" & Trim(dgv.Item("nbLoc", i).Value) & " - " & Trim(dgv.Item("nbVis", i).Value)
        iColum_Excel = iColum_Excel + 1

        xlsExcel.Range(T_LETRAS(iColum_Excel) + Trim(iNroLinea)).Select()
        xlsExcel.ActiveCell.FormulaR1C1 = "'" & Trim(Convert.ToString(dgv.Item("nbProducto", i).Value))
        iColum_Excel = iColum_Excel + 1

        xlsExcel.Range(T_LETRAS(iColum_Excel) + Trim(iNroLinea)).Select()
        xlsExcel.ActiveCell.FormulaR1C1 = "'" & Trim(Convert.ToString(dgv.Item("nbColaborador", i).Value))
        iColum_Excel = iColum_Excel + 1

        xlsExcel.Range(T_LETRAS(iColum_Excel) + Trim(iNroLinea)).Select()
        xlsExcel.ActiveCell.FormulaR1C1 = "'" & Trim(dgv.Item("MovilColaborador", i).Value)
        iColum_Excel = iColum_Excel + 1

        xlsExcel.Range(T_LETRAS(iColum_Excel) + Trim(iNroLinea)).Select()
        xlsExcel.ActiveCell.FormulaR1C1 = "'" & Trim(Convert.ToString(dgv.Item("Observaciones", i).Value))
        iColum_Excel = iColum_Excel + 1

        iNroLinea = iNroLinea + 1

        iColum_Excel = 3
        xlsExcel.Range(T_LETRAS(iColum_Excel) + Trim(iNroLinea)).Select()
        ' Unlike the other cells, this one has no leading apostrophe, so Excel reads the text as
        ' typed input.
        xlsExcel.ActiveCell.FormulaR1C1 = Reducir_Decripcion_Competicion(dgv.Item("nbCompe", i).Value) & " (" & Trim(dgv.Item("abrDeporte", i).Value) & ")"
        iColum_Excel = iColum_Excel + 1

        xlsExcel.Range(T_LETRAS(iColum_Excel) + Trim(iNroLinea)).Select()
        ' The client id is padded to four digits, e.g. 37 gives "Name_[0037]"; ids with more
        ' digits keep all of them.
        xlsExcel.ActiveCell.FormulaR1C1 = "'" & Trim(Convert.ToString(dgv.Item("nbCliente", i).Value)) & "_[" & String.Format("{0:0000}", CInt(dgv.Item("idCliente", i).Value)) & "]"
        iColum_Excel = iColum_Excel + 1

        xlsExcel.Range(T_LETRAS(iColum_Excel) + Trim(iNroLinea)).Select()
        xlsExcel.ActiveCell.FormulaR1C1 = "'" & Trim(dgv.Item("nbRedactor", i).Value)
        iColum_Excel = iColum_Excel + 1

        iNroLinea = iNroLinea + 2

        ' With a start row of 7, the counter is 10 here, so the range is A7:G8, which covers both
        ' rows of the record.
        sRango = "A" & Trim(iNroLinea - 3) & ":G" & Trim(iNroLinea - 2)
        ' The same colour is passed for both arguments.
        Excel_Poner_Marcos_Celdas(sRango, COLOR_MORADO, COLOR_MORADO)

    End Sub

    ''' <summary>
    ''' Replaces a "P" marker with the title text in bold at size 10. For types 1 and 2 the row
    ''' below is also made bold, and both cases format it the same way.
    ''' </summary>
    Public Sub Sacar_Excel_Titulo(ByVal iNroLin As Integer, ByVal iTipoDatos As Short)

        Dim sRango As String

        ' Assigning to Cells writes the value directly, without changing the selection.
        xlsExcel.Cells(iNroLin, 1) = "ELVITRA - LISTA GENERAL DE SERVICIOS A CLIENTES"

        sRango = "A" & Trim(iNroLin)
        Excel_Tipo_Letra_Celdas(sRango, 10, True, xlAutomatic)

        sRango = "A" & Trim(iNroLin + 1)

        Select Case iTipoDatos

            'Redactores
            Case 1

                Excel_Tipo_Letra_Celdas(sRango, 10, True, xlAutomatic)

            'Clientes
            Case 2

                Excel_Tipo_Letra_Celdas(sRango, 10, True, xlAutomatic)

            Case Else

        End Select

    End Sub

    ''' <summary>
    ''' Writes the two header rows that match the layout of Sacar_Excel_Detalle column for column.
    ''' The same minus-3/minus-2 range boxes them, e.g. a start row of 4 gives A4:G5.
    ''' </summary>
    Public Sub Sacar_Excel_Cabeceras(ByVal iNroLin As Integer)

        Dim iLetras As Integer, sRango As String

        iLetras = 1

        xlsExcel.Range(T_LETRAS(iLetras) + Trim(iNroLin)).Select()
        xlsExcel.ActiveCell.FormulaR1C1 = "Fecha"
        iLetras = iLetras + 1

        xlsExcel.Range(T_LETRAS(iLetras) + Trim(iNroLin)).Select()
        xlsExcel.ActiveCell.FormulaR1C1 = "Hora"
        iLetras = iLetras + 1

        xlsExcel.Range(T_LETRAS(iLetras) + Trim(iNroLin)).Select()
        xlsExcel.ActiveCell.FormulaR1C1 = "Partido"
        iLetras = iLetras + 1

        xlsExcel.Range(T_LETRAS(iLetras) + Trim(iNroLin)).Select()
        xlsExcel.ActiveCell.FormulaR1C1 = "Producto"
        iLetras = iLetras + 1

        xlsExcel.Range(T_LETRAS(iLetras) + Trim(iNroLin)).Select()
        xlsExcel.ActiveCell.FormulaR1C1 = "Colaborador"
        iLetras = iLetras + 1

        xlsExcel.Range(T_LETRAS(iLetras) + Trim(iNroLin)).Select()
        xlsExcel.ActiveCell.FormulaR1C1 = "Teléfono"
        iLetras = iLetras + 1

        xlsExcel.Range(T_LETRAS(iLetras) + Trim(iNroLin)).Select()
        xlsExcel.ActiveCell.FormulaR1C1 = "Observaciones"
        iLetras = iLetras + 1

        iNroLin = iNroLin + 1

        iLetras = 3
        xlsExcel.Range(T_LETRAS(iLetras) + Trim(iNroLin)).Select()
        xlsExcel.ActiveCell.FormulaR1C1 = "Competición"
        iLetras = iLetras + 1

        xlsExcel.Range(T_LETRAS(iLetras) + Trim(iNroLin)).Select()
        xlsExcel.ActiveCell.FormulaR1C1 = "Cliente"
        iLetras = iLetras + 1

        xlsExcel.Range(T_LETRAS(iLetras) + Trim(iNroLin)).Select()
        xlsExcel.ActiveCell.FormulaR1C1 = "Redactor"
        iLetras = iLetras + 1

        iNroLin = iNroLin + 2

        sRango = "A" & Trim(iNroLin - 3) & ":G" & Trim(iNroLin - 2)
        Excel_Poner_Marcos_Celdas(sRango, COLOR_ROJO, COLOR_ROJO)

    End Sub

    ''' <summary>
    ''' Selects the range, removes diagonal lines, draws medium outer edges and hairline inner
    ''' lines, and colours them all with iColor_Exterior.
    ''' </summary>
    Public Sub Excel_Poner_Marcos_Celdas(ByVal sRango As String, ByVal iColor_Exterior As Integer, ByVal iColor_Interior As Integer)

        xlsExcel.Range(sRango).Select()

        xlsExcel.Selection.Borders(xlDiagonalDown).LineStyle = xlNone

        xlsExcel.Selection.Borders(xlDiagonalUp).LineStyle = xlNone

        With xlsExcel.Selection.Borders(xlEdgeLeft)
            .LineStyle = xlContinuous
            .Weight = xlMedium
            .ColorIndex = iColor_Exterior
        End With

        With xlsExcel.Selection.Borders(xlEdgeTop)
            .LineStyle = xlContinuous
            .Weight = xlMedium
            .ColorIndex = iColor_Exterior
        End With

        With xlsExcel.Selection.Borders(xlEdgeBottom)
            .LineStyle = xlContinuous
            .Weight = xlMedium
            .ColorIndex = iColor_Exterior
        End With

        With xlsExcel.Selection.Borders(xlEdgeRight)
            .LineStyle = xlContinuous
            .Weight = xlMedium
            .ColorIndex = iColor_Exterior
        End With

        'Pone marco a las celdas
        With xlsExcel.Selection.Borders(xlInsideVertical)
            .LineStyle = xlContinuous
            .Weight = xlHairline
            .ColorIndex = iColor_Exterior
        End With

        With xlsExcel.Selection.Borders(xlInsideHorizontal)
            .LineStyle = xlContinuous
            .Weight = xlHairline
            .ColorIndex = iColor_Exterior
        End With

    End Sub

    ''' <summary>
    ''' Like Excel_Poner_Marcos_Celdas, but every line uses the theme colour Light2 instead of a
    ''' ColorIndex, and the inner lines are thin.
    ''' </summary>
    Public Sub Excel_Poner_Marcos_Celdas_Facturacion(ByVal sRango As String, ByVal iColor_Exterior As Integer, ByVal iColor_Interior As Integer, ByVal bInterior As Boolean)

        xlsExcel.Range(sRango).Select()

        xlsExcel.Selection.Borders(xlDiagonalDown).LineStyle = xlNone

        xlsExcel.Selection.Borders(xlDiagonalUp).LineStyle = xlNone

        ' Inside lines are added only when bInterior is True.
        With xlsExcel.Selection.Borders(xlEdgeLeft)
            .LineStyle = xlContinuous
            .Weight = xlMedium
            .ThemeColor = xlThemeColorLight2
        End With

        With xlsExcel.Selection.Borders(xlEdgeTop)
            .LineStyle = xlContinuous
            .Weight = xlMedium
            .ThemeColor = xlThemeColorLight2
        End With

        With xlsExcel.Selection.Borders(xlEdgeBottom)
            .LineStyle = xlContinuous
            .Weight = xlMedium
            .ThemeColor = xlThemeColorLight2
        End With

        With xlsExcel.Selection.Borders(xlEdgeRight)
            .LineStyle = xlContinuous
            .Weight = xlMedium
            .ThemeColor = xlThemeColorLight2
        End With

        Select Case bInterior

            Case False
            Case True

                With xlsExcel.Selection.Borders(xlInsideVertical)
                    .LineStyle = xlContinuous
                    .Weight = xlThin
                    .ThemeColor = xlThemeColorLight2
                End With

                With xlsExcel.Selection.Borders(xlInsideHorizontal)
                    .LineStyle = xlContinuous
                    .Weight = xlThin
                    .ThemeColor = xlThemeColorLight2
                End With
            Case Else
        End Select

    End Sub

    ''' <summary>
    ''' An empty sRango keeps the current selection, so a caller can format a range it has already
    ''' selected. A size of -1 keeps the existing size and an empty sFont keeps the font name, while
    ''' the other font effects are always reset.
    ''' </summary>
    Public Sub Excel_Tipo_Letra_Celdas(ByVal sRango As String, ByVal iSize As Integer, ByVal bNegrita As Boolean, ByVal iColor As Integer, Optional ByVal sFont As String = "")

        If Trim(sRango) <> "" Then xlsExcel.Range(sRango).Select()

        xlsExcel.Selection.Font.Bold = bNegrita

        With xlsExcel.Selection.Font

            If Trim(sFont) <> "" Then .Name = sFont
            If iSize <> -1 Then .Size = iSize

            .Strikethrough = False
            .Superscript = False
            .Subscript = False
            .OutlineFont = False
            .Shadow = False
            .Underline = xlUnderlineStyleNone
            .ColorIndex = iColor 'Color
        End With

    End Sub

    ''' <summary>
    ''' Centres the cells horizontally and merges them into one cell.
    ''' </summary>
    Public Sub Excel_Combinar_Celdas(ByVal sRango As String)

        xlsExcel.Range(sRango).Select()

        With xlsExcel.Selection
            ' MergeCells is cleared and then Merge is called on the selection.
            .HorizontalAlignment = xlCenter
            .VerticalAlignment = xlBottom
            .WrapText = False
            .Orientation = 0
            .AddIndent = False
            .IndentLevel = 0
            .ShrinkToFit = False
            .ReadingOrder = xlContext
            .MergeCells = False
        End With

        xlsExcel.Selection.Merge()

    End Sub

    ''' <summary>
    ''' Same alignment as Excel_Combinar_Celdas without the merge; setting MergeCells to False also
    ''' splits any merged cells in the range.
    ''' </summary>
    Public Sub Excel_Centrar_Celdas(ByVal sRango As String)

        xlsExcel.Range(sRango).Select()

        With xlsExcel.Selection
            .HorizontalAlignment = xlCenter
            .VerticalAlignment = xlBottom
            .WrapText = False
            .Orientation = 0
            .AddIndent = False
            .IndentLevel = 0
            .ShrinkToFit = False
            .ReadingOrder = xlContext
            .MergeCells = False
        End With

    End Sub

    ''' <summary>
    ''' Fills the range with a solid ColorIndex colour.
    ''' </summary>
    Public Sub Excel_Color_Fondo(ByVal sRango As String, ByVal iColor As Integer)

        xlsExcel.Range(sRango).Select()

        With xlsExcel.Selection.Interior
            .ColorIndex = iColor
            .Pattern = xlSolid
            .PatternColorIndex = xlAutomatic
        End With

    End Sub

    ''' <summary>
    ''' sRango is a column span such as "A:G", and widths fit only the contents present at the time
    ''' of the call.
    ''' </summary>
    Public Sub Excel_Ajustar_Tamaño_Celdas(ByVal sRango As String)
        xlsExcel.Columns(sRango).EntireColumn.AutoFit()
    End Sub

End Module
