' Stand-in for Excel's Range, Font, Border and Interior automation objects (see Application.vb): the
' members DORBEREL and CALRALIX call on Range("A1:G14"), Columns("A:G"), ActiveCell and Selection. Values
' and formatting go into the cells of the NPOI HSSF sheet; a format change clones each cell's style
' with that change. What HSSF cannot carry (OutlineFont, Shadow, TintAndShade, AddIndent, ReadingOrder)
' is taken and dropped, as Excel itself ignores those at the values the programs pass.
Imports System.Globalization
Imports NPOI.SS.Util
Imports NPOI.HSSF.Util

Public Class Range

    Friend ReadOnly App As Application
    Friend ReadOnly Hoja As ISheet
    ' Zero-based corners; a whole-column range ("A:G") runs over every row of the sheet.
    Friend ReadOnly R1, C1, R2, C2 As Integer

    Friend Sub New(app As Application, hoja As ISheet, r1 As Integer, c1 As Integer, r2 As Integer, c2 As Integer)
        Me.App = app : Me.Hoja = hoja : Me.R1 = r1 : Me.C1 = c1 : Me.R2 = r2 : Me.C2 = c2
    End Sub

    ' An A1 address: a cell "B3", an area "A1:G14" or whole columns "A:G".
    Friend Sub New(app As Application, hoja As ISheet, direccion As String)
        Me.App = app : Me.Hoja = hoja
        Dim partes = direccion.Split(":"c)
        Dim a = New CellReference(If(Char.IsDigit(partes(0).Last()), partes(0), partes(0) & "1"))
        Dim b = New CellReference(If(partes.Length = 1, partes(0), If(Char.IsDigit(partes(1).Last()), partes(1), partes(1) & "65536")))
        ' Corners in any order, as Excel takes "A8:E7" for A7:E8.
        R1 = Math.Min(a.Row, b.Row) : C1 = Math.Min(a.Col, b.Col) : R2 = Math.Max(a.Row, b.Row) : C2 = Math.Max(a.Col, b.Col)
    End Sub

    Public Sub [Select]()
        App.Selection = Me
    End Sub

    ' Cells of the range, made where missing; whole columns stop at the last row in use.
    Friend Iterator Function Celdas() As IEnumerable(Of ICell)
        For r = R1 To If(R2 = 65535, Hoja.LastRowNum, R2)
            Dim fila = If(Hoja.GetRow(r), Hoja.CreateRow(r))
            For c = C1 To C2
                Yield If(fila.GetCell(c), fila.CreateCell(c))
            Next
        Next
    End Function

    ' Text as Excel shows it for a constant; an empty cell gives "".
    Public Property FormulaR1C1 As Object
        Get
            Dim celda = Hoja.GetRow(R1)?.GetCell(C1)
            If celda Is Nothing Then Return ""
            If celda.CellType = CellType.Numeric Then Return celda.NumericCellValue.ToString(CultureInfo.CurrentCulture)
            Return celda.StringCellValue
        End Get
        Set(value As Object)
            PonerValor(value)
        End Set
    End Property

    ' As typed in Excel: a leading apostrophe keeps the rest as text, a number becomes a number,
    ' "" empties the cell.
    Friend Sub PonerValor(valor As Object)
        Dim texto = If(valor Is Nothing, "", valor.ToString())
        Dim numero As Double
        For Each celda In Celdas()
            If texto.StartsWith("'") Then
                celda.SetCellValue(texto.Substring(1))
            ElseIf texto = "" Then
                celda.SetBlank()
            ElseIf Double.TryParse(texto, NumberStyles.Float, CultureInfo.CurrentCulture, numero) Then
                celda.SetCellValue(numero)
            Else
                celda.SetCellValue(texto)
            End If
        Next
    End Sub

    ' Applies one change to the style of every cell; "clave" names the change for the style cache.
    Friend Sub Estilo(celda As ICell, clave As String, cambio As Action(Of ICellStyle))
        Dim nombre = celda.CellStyle.Index & "|" & clave
        Dim nuevo As ICellStyle = Nothing
        If Not App.Estilos.TryGetValue(nombre, nuevo) Then
            nuevo = Hoja.Workbook.CreateCellStyle()
            nuevo.CloneStyleFrom(celda.CellStyle)
            cambio(nuevo)
            App.Estilos(nombre) = nuevo
        End If
        celda.CellStyle = nuevo
    End Sub

    Friend Sub Estilo(clave As String, cambio As Action(Of ICellStyle))
        For Each celda In Celdas()
            Estilo(celda, clave, cambio)
        Next
    End Sub

    ' Excel's ColorIndex 1-56 is HSSF palette entry 8-63; anything else (xlAutomatic) is automatic.
    Friend Shared Function Indice(colorIndex As Integer) As Short
        Return If(colorIndex >= 1 AndAlso colorIndex <= 56, CShort(colorIndex + 7), HSSFColor.Automatic.Index)
    End Function

    ' An Excel RGB value (red in the low byte) as the nearest entry of the workbook's palette.
    Friend Function IndiceRgb(rgb As Integer) As Short
        Return CType(Hoja.Workbook, HSSFWorkbook).GetCustomPalette().FindSimilarColor(
            CByte(rgb And &HFF), CByte((rgb >> 8) And &HFF), CByte((rgb >> 16) And &HFF)).Indexed
    End Function

    Public ReadOnly Property Font As New Font(Me)
    Public ReadOnly Property Interior As New Interior(Me)

    Public ReadOnly Property Borders(Index As Integer) As Border
        Get
            Return New Border(Me, Index)
        End Get
    End Property

    ' xlLeft -4131, xlCenter -4108, xlRight -4152, xlJustify -4130; else general.
    Public WriteOnly Property HorizontalAlignment As Integer
        Set(value As Integer)
            Dim a = If(value = -4108, NPOI.SS.UserModel.HorizontalAlignment.Center, If(value = -4131, NPOI.SS.UserModel.HorizontalAlignment.Left,
                    If(value = -4152, NPOI.SS.UserModel.HorizontalAlignment.Right, If(value = -4130, NPOI.SS.UserModel.HorizontalAlignment.Justify,
                    NPOI.SS.UserModel.HorizontalAlignment.General))))
            Estilo("ha" & value, Sub(s) s.Alignment = a)
        End Set
    End Property

    ' xlTop -4160, xlCenter -4108, xlBottom -4107.
    Public WriteOnly Property VerticalAlignment As Integer
        Set(value As Integer)
            Dim a = If(value = -4160, NPOI.SS.UserModel.VerticalAlignment.Top, If(value = -4108, NPOI.SS.UserModel.VerticalAlignment.Center,
                    NPOI.SS.UserModel.VerticalAlignment.Bottom))
            Estilo("va" & value, Sub(s) s.VerticalAlignment = a)
        End Set
    End Property

    Public WriteOnly Property WrapText As Boolean
        Set(value As Boolean)
            Estilo("wt" & value, Sub(s) s.WrapText = value)
        End Set
    End Property

    ' Degrees of text rotation (xlHorizontal -4128 is 0).
    Public WriteOnly Property Orientation As Integer
        Set(value As Integer)
            If value = -4128 Then value = 0
            Estilo("or" & value, Sub(s) s.Rotation = CShort(value))
        End Set
    End Property

    Public WriteOnly Property AddIndent As Boolean
        Set(value As Boolean)
        End Set
    End Property

    Public WriteOnly Property IndentLevel As Integer
        Set(value As Integer)
            Estilo("il" & value, Sub(s) s.Indention = CShort(value))
        End Set
    End Property

    Public WriteOnly Property ShrinkToFit As Boolean
        Set(value As Boolean)
            Estilo("sf" & value, Sub(s) s.ShrinkToFit = value)
        End Set
    End Property

    Public WriteOnly Property ReadingOrder As Integer
        Set(value As Integer)
        End Set
    End Property

    ' False splits merged areas lying inside the range; True merges the range.
    Public WriteOnly Property MergeCells As Boolean
        Set(value As Boolean)
            If value Then Merge() : Return
            For i = Hoja.NumMergedRegions - 1 To 0 Step -1
                Dim m = Hoja.GetMergedRegion(i)
                If m.FirstRow >= R1 AndAlso m.LastRow <= R2 AndAlso m.FirstColumn >= C1 AndAlso m.LastColumn <= C2 Then Hoja.RemoveMergedRegion(i)
            Next
        End Set
    End Property

    Public Sub Merge()
        If R1 <> R2 OrElse C1 <> C2 Then Hoja.AddMergedRegion(New CellRangeAddress(R1, R2, C1, C2))
    End Sub

    ' Delete(Shift:=xlToLeft): the cells of the range go and those to their right move left, with the
    ' column widths when whole columns go.
    Public Sub Delete(Optional Shift As Integer = -4159)
        If Shift <> -4159 Then Throw New NotSupportedException("Delete: only Shift:=xlToLeft")
        Dim n = C2 - C1 + 1
        For r = R1 To Math.Min(R2, Hoja.LastRowNum)
            Dim fila = Hoja.GetRow(r)
            If fila Is Nothing Then Continue For
            For c = C1 To C2
                If fila.GetCell(c) IsNot Nothing Then fila.RemoveCell(fila.GetCell(c))
            Next
            For c = C2 + 1 To fila.LastCellNum - 1
                If fila.GetCell(c) IsNot Nothing Then fila.MoveCell(fila.GetCell(c), c - n)
            Next
        Next
        If R1 = 0 AndAlso R2 = 65535 Then
            For c = C1 To 255 - n
                Hoja.SetColumnWidth(c, Hoja.GetColumnWidth(c + n))
            Next
        End If
    End Sub

    Public ReadOnly Property EntireColumn As Range
        Get
            Return New Range(App, Hoja, 0, C1, 65535, C2)
        End Get
    End Property

    Public Sub AutoFit()
        For c = C1 To C2
            Hoja.AutoSizeColumn(c)
        Next
    End Sub

End Class

Public Class Font

    Private ReadOnly Rango As Range

    Friend Sub New(rango As Range)
        Me.Rango = rango
    End Sub

    ' Gives every cell of the range a copy of its font with one change.
    Private Sub Cambiar(clave As String, cambio As Action(Of IFont))
        Dim libro = Rango.Hoja.Workbook
        Rango.Estilo("f" & clave, Sub(s)
                                      Dim viejo = s.GetFont(libro), nuevo = libro.CreateFont()
                                      nuevo.FontName = viejo.FontName : nuevo.FontHeight = viejo.FontHeight
                                      nuevo.IsBold = viejo.IsBold : nuevo.IsItalic = viejo.IsItalic
                                      nuevo.IsStrikeout = viejo.IsStrikeout : nuevo.TypeOffset = viejo.TypeOffset
                                      nuevo.Underline = viejo.Underline : nuevo.Color = viejo.Color
                                      cambio(nuevo)
                                      s.SetFont(nuevo)
                                  End Sub)
    End Sub

    Public WriteOnly Property Bold As Boolean
        Set(value As Boolean)
            Cambiar("b" & value, Sub(f) f.IsBold = value)
        End Set
    End Property

    Public WriteOnly Property Name As String
        Set(value As String)
            Cambiar("n" & value, Sub(f) f.FontName = value)
        End Set
    End Property

    Public WriteOnly Property Size As Double
        Set(value As Double)
            Cambiar("s" & value, Sub(f) f.FontHeightInPoints = value)
        End Set
    End Property

    Public WriteOnly Property Strikethrough As Boolean
        Set(value As Boolean)
            Cambiar("k" & value, Sub(f) f.IsStrikeout = value)
        End Set
    End Property

    Public WriteOnly Property Superscript As Boolean
        Set(value As Boolean)
            Cambiar("p" & value, Sub(f) If value Then f.TypeOffset = FontSuperScript.Super Else If f.TypeOffset = FontSuperScript.Super Then f.TypeOffset = FontSuperScript.None)
        End Set
    End Property

    Public WriteOnly Property Subscript As Boolean
        Set(value As Boolean)
            Cambiar("q" & value, Sub(f) If value Then f.TypeOffset = FontSuperScript.Sub Else If f.TypeOffset = FontSuperScript.Sub Then f.TypeOffset = FontSuperScript.None)
        End Set
    End Property

    Public WriteOnly Property OutlineFont As Boolean
        Set(value As Boolean)
        End Set
    End Property

    Public WriteOnly Property Shadow As Boolean
        Set(value As Boolean)
        End Set
    End Property

    ' xlUnderlineStyleNone -4142, xlUnderlineStyleSingle 2, xlUnderlineStyleDouble -4119.
    Public WriteOnly Property Underline As Integer
        Set(value As Integer)
            Dim u = If(value = 2, FontUnderlineType.Single, If(value = -4119, FontUnderlineType.Double, FontUnderlineType.None))
            Cambiar("u" & value, Sub(f) f.Underline = u)
        End Set
    End Property

    Public WriteOnly Property ColorIndex As Integer
        Set(value As Integer)
            Dim i = If(value >= 1 AndAlso value <= 56, Range.Indice(value), &H7FFFS) ' &H7FFF: the automatic font colour
            Cambiar("c" & value, Sub(f) f.Color = i)
        End Set
    End Property

    Public WriteOnly Property Color As Integer
        Set(value As Integer)
            Dim i = Rango.IndiceRgb(value)
            Cambiar("c" & i, Sub(f) f.Color = i)
        End Set
    End Property

    Public WriteOnly Property TintAndShade As Double
        Set(value As Double)
        End Set
    End Property

End Class

' Borders(n): 5/6 diagonals, 7 left, 8 top, 9 bottom, 10 right edge of the range, 11 inside vertical,
' 12 inside horizontal lines. Each property set draws the border again with all three settings.
Public Class Border

    Private ReadOnly Rango As Range, Lado As Integer
    Private Estilo As Integer = 1, Grosor As Integer = 2, Indice As Short = HSSFColor.Automatic.Index

    Friend Sub New(rango As Range, lado As Integer)
        Me.Rango = rango : Me.Lado = lado
    End Sub

    ' xlContinuous 1 with xlHairline 1, xlThin 2, xlMedium -4138, xlThick 4; xlNone -4142.
    Public WriteOnly Property LineStyle As Integer
        Set(value As Integer)
            Estilo = value : Dibujar()
        End Set
    End Property

    Public WriteOnly Property Weight As Integer
        Set(value As Integer)
            Grosor = value : Dibujar()
        End Set
    End Property

    Public WriteOnly Property ColorIndex As Integer
        Set(value As Integer)
            Indice = Range.Indice(value) : Dibujar()
        End Set
    End Property

    ' Theme colours of the default Office theme (1 Dark 1 ... 10 Accent 6), as their nearest palette entry.
    Public WriteOnly Property ThemeColor As Integer
        Set(value As Integer)
            Dim tema = {&H0, &HFFFFFF, &H7D491F, &HE1ECEE, &HBD814F, &H4D50C0, &H59BB9B, &HA26480, &HC6AC4B, &H4696F7}
            Indice = Rango.IndiceRgb(tema(value - 1)) : Dibujar()
        End Set
    End Property

    Private Sub Dibujar()
        Dim b = If(Estilo = -4142, BorderStyle.None, If(Grosor = 1, BorderStyle.Hair, If(Grosor = -4138, BorderStyle.Medium,
                If(Grosor = 4, BorderStyle.Thick, BorderStyle.Thin))))
        For Each celda In Rango.Celdas()
            Dim r = celda.RowIndex, c = celda.ColumnIndex
            If Lado < 7 OrElse (Lado = 7 AndAlso c = Rango.C1) OrElse (Lado = 8 AndAlso r = Rango.R1) OrElse (Lado = 9 AndAlso r = Rango.R2) OrElse
               (Lado = 10 AndAlso c = Rango.C2) OrElse (Lado = 11 AndAlso c < Rango.C2) OrElse (Lado = 12 AndAlso r < Rango.R2) Then
                Rango.Estilo(celda, "b" & Lado & "|" & b & "|" & Indice, Sub(s) Poner(s, b))
            End If
        Next
    End Sub

    Private Sub Poner(s As ICellStyle, b As BorderStyle)
        Select Case Lado
            Case 5, 6
                s.BorderDiagonalLineStyle = b : s.BorderDiagonalColor = Indice
                s.BorderDiagonal = If(b = BorderStyle.None, BorderDiagonal.None, If(Lado = 5, BorderDiagonal.Backward, BorderDiagonal.Forward))
            Case 7
                s.BorderLeft = b : s.LeftBorderColor = Indice
            Case 8
                s.BorderTop = b : s.TopBorderColor = Indice
            Case 9, 12
                s.BorderBottom = b : s.BottomBorderColor = Indice
            Case 10, 11
                s.BorderRight = b : s.RightBorderColor = Indice
        End Select
    End Sub

End Class

Public Class Interior

    Private ReadOnly Rango As Range

    Friend Sub New(rango As Range)
        Me.Rango = rango
    End Sub

    ' A colour fills the cells solid; xlNone -4142 takes the fill away.
    Public WriteOnly Property ColorIndex As Integer
        Set(value As Integer)
            Dim i = Range.Indice(value)
            Rango.Estilo("ic" & value, Sub(s)
                                            s.FillForegroundColor = i
                                            s.FillPattern = If(value = -4142, FillPattern.NoFill, FillPattern.SolidForeground)
                                        End Sub)
        End Set
    End Property

    ' xlSolid 1, xlNone -4142.
    Public WriteOnly Property Pattern As Integer
        Set(value As Integer)
            Rango.Estilo("ip" & value, Sub(s) s.FillPattern = If(value = -4142, FillPattern.NoFill, FillPattern.SolidForeground))
        End Set
    End Property

    Public WriteOnly Property PatternColorIndex As Integer
        Set(value As Integer)
            Dim i = Range.Indice(value)
            Rango.Estilo("iq" & value, Sub(s) s.FillBackgroundColor = i)
        End Set
    End Property

End Class
