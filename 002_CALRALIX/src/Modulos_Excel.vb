Imports System.Data.OleDb
Module Modulos_Excel

#Region " Constantes "

#End Region

#Region " Enumerados "

#End Region

#Region " Funciones Publicas "


#End Region

#Region " Funciones Privadas "

#End Region

#Region " Funciones de gestion del Libro "

    ''' <summary>
    ''' Starts a new Excel instance through late-bound COM and fills the shared xlsExcel, xlsLibro
    ''' and xlsHoja variables that every other routine here uses, so it must be called first. The
    ''' workbook is made visible while it is being built, and landscape orientation is set on
    ''' whichever sheet is active at that moment.
    ''' </summary>
    Public Sub Excel_Comenzar()
        xlsExcel = CreateObject("Excel.Application")
        xlsLibro = xlsExcel.Workbooks.Add
        ' Turns off the compatibility checker so that saving to the older .xls format later does
        ' not stop on a dialog.
        xlsExcel.ActiveWorkbook.CheckCompatibility = False
        xlsHoja = xlsLibro.Worksheets(1)
        xlsExcel.Visible = True
        xlsExcel.ActiveSheet.PageSetup.Orientation = xlLandscape
    End Sub

    ''' <summary>
    ''' Saves the workbook under FicheroXls, replacing any existing file, and then always closes
    ''' Excel. It is the normal last call after Excel_Comenzar and the formatting routines.
    ''' </summary>
    Public Sub Excel_Terminar(ByVal FicheroXls As String)
        ' Deleting first means SaveAs never finds the file already there and so never asks whether
        ' to overwrite it.
        If My.Computer.FileSystem.FileExists(FicheroXls) Then
            My.Computer.FileSystem.DeleteFile(FicheroXls)
        End If

        xlsExcel.ActiveWorkbook.CheckCompatibility = False
        ' xlExcel8 is the Excel 97-2003 workbook (.xls).
        Try
            xlsExcel.ActiveWorkbook.SaveAs(FileName:=Trim(FicheroXls), FileFormat:=xlExcel8,
                                           Password:="", WriteResPassword:="",
                                           ReadOnlyRecommended:=False, CreateBackup:=False)
        Finally
            Excel_Cerrar()
        End Try
    End Sub

    ' Quits Excel without saving (a saved workbook has nothing left to ask) and releases its objects.
    Public Sub Excel_Cerrar()
        xlsHoja = Nothing
        xlsLibro = Nothing
        ' The check lets Excel_Cerrar be called when Excel was never started or is already closed.
        If xlsExcel IsNot Nothing Then
            xlsExcel.DisplayAlerts = False
            xlsExcel.Quit()
        End If
        xlsExcel = Nothing
    End Sub

#End Region

#Region " Funciones de gestion de las Celdas "

    ''' <summary>
    ''' Draws a medium outer frame and hairline inner grid lines over sRango, all in the palette
    ''' colour iColor_Exterior, and clears any diagonal lines. The routine works by selecting the
    ''' range, so the selection on the active sheet changes.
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
    ''' Same frame as Excel_Poner_Marcos_Celdas, but coloured with a workbook theme colour instead
    ''' of a palette index, with thin inner lines in place of hairlines.
    ''' </summary>
    Public Sub Excel_Poner_Marcos_Celdas_Facturacion(ByVal sRango As String, ByVal iColor_Exterior As Integer, ByVal iColor_Interior As Integer, ByVal bInterior As Boolean)
        xlsExcel.Range(sRango).Select()
        xlsExcel.Selection.Borders(xlDiagonalDown).LineStyle = xlNone
        xlsExcel.Selection.Borders(xlDiagonalUp).LineStyle = xlNone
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
        ' When bInterior is False the inner borders are not touched, so any lines already inside
        ' the range stay as they were.
        Select Case bInterior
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
        End Select
    End Sub

    ''' <summary>
    ''' Each argument has a "keep as is" value: an empty sRango formats the current selection, an
    ''' empty sFont keeps the font name, and iSize = -1 keeps the size. Bold and colour are always
    ''' applied. For example, ("", -1, True, 1, "") makes the current selection bold in palette
    ''' colour 1 and changes nothing else.
    ''' </summary>
    Public Sub Excel_Tipo_Letra_Celdas(ByVal sRango As String, ByVal iSize As Integer, ByVal bNegrita As Boolean, ByVal iColor As Integer, ByVal sFont As String)
        If Trim(sRango) <> "" Then
            xlsExcel.Range(sRango).Select()
        End If
        xlsExcel.Selection.Font.Bold = bNegrita
        With xlsExcel.Selection.Font
            If Trim(sFont) <> "" Then
                .Name = sFont
            End If
            If iSize <> -1 Then
                .Size = iSize
            End If
            .Strikethrough = False
            .Superscript = False
            .Subscript = False
            .OutlineFont = False
            .Shadow = False
            .Underline = xlUnderlineStyleNone
            .ColorIndex = iColor
        End With
    End Sub

    ''' <summary>
    ''' Centres the range the same way Excel_Centrar_Celdas does, then merges it into one cell.
    ''' </summary>
    Public Sub Excel_Combinar_Celdas(ByVal sRango As String)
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
            ' Any cells in the range that were already merged are split first, and then the whole
            ' range is merged again as one block.
            .MergeCells = False
        End With
        xlsExcel.Selection.Merge
    End Sub

    ''' <summary>
    ''' Setting MergeCells to False also splits any merged cells inside sRango.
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

    Public Sub Excel_Color_Fondo(ByVal sRango As String, ByVal iColor As Integer)
        xlsExcel.Range(sRango).Select()
        With xlsExcel.Selection.Interior
            .ColorIndex = iColor
            ' Uses a solid fill with an automatic pattern colour, so iColor is the only colour
            ' that shows.
            .Pattern = xlSolid
            .PatternColorIndex = xlAutomatic
        End With
    End Sub

    ''' <summary>
    ''' sRango is passed to Columns, so it must name columns, such as "A:D". Each of those columns
    ''' is then resized to fit its widest content.
    ''' </summary>
    Public Sub Excel_Ajustar_Tamaño_Celdas(ByVal sRango As String)
        xlsExcel.Columns(sRango).EntireColumn.AutoFit()
    End Sub

#End Region

#Region " Funciones de gestion de las Filas "

#End Region

#Region " Funciones de gestion de las Hojas "

#End Region

End Module
