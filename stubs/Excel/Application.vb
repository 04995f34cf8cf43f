' Stand-in for Microsoft Excel's automation objects: Application (ProgID "Excel.Application"),
' Workbooks, Workbook, Worksheet, PageSetup and HPageBreaks, as DORBEREL and CALRALIX drive them by late
' binding after CreateObject("Excel.Application"). Only the members those programs call are here, with
' Excel's parameter names (the calls use named arguments). The workbook is an NPOI HSSF workbook, so
' SaveAs writes a real Excel 97-2003 (.xls) file. There is no window: Visible is only kept.
Imports System.IO
Imports System.Runtime.InteropServices

<ProgId("Excel.Application")>
Public Class Application

    Public Property Visible As Boolean
    ' Excel's prompts, such as saving changes on Quit; there are none here, so it is only kept.
    Public Property DisplayAlerts As Boolean = True
    Public ReadOnly Property Workbooks As New Workbooks(Me)
    Public Property ActiveWorkbook As Workbook
    ' Range.Select sets it; the active cell is its top-left cell, as Select leaves it in Excel.
    Public Property Selection As Range
    ' Cell styles already made, by original style and change, so each change makes one new style.
    Friend Estilos As New Dictionary(Of String, ICellStyle)

    Public ReadOnly Property ActiveSheet As Worksheet
        Get
            Return New Worksheet(ActiveWorkbook.Libro.GetSheetAt(ActiveWorkbook.Libro.ActiveSheetIndex))
        End Get
    End Property

    Public ReadOnly Property ActiveCell As Range
        Get
            Return New Range(Me, Selection.Hoja, Selection.R1, Selection.C1, Selection.R1, Selection.C1)
        End Get
    End Property

    ' Cells(row, col) = value sets the value of that cell of the active sheet.
    Public Property Cells(RowIndex As Integer, ColumnIndex As Integer) As Object
        Get
            Return New Range(Me, ActiveSheet.Hoja, RowIndex - 1, ColumnIndex - 1, RowIndex - 1, ColumnIndex - 1)
        End Get
        Set(value As Object)
            CType(Cells(RowIndex, ColumnIndex), Range).PonerValor(value)
        End Set
    End Property

    Public Function Range(Cell1 As String) As Range
        Return New Range(Me, ActiveSheet.Hoja, Cell1)
    End Function

    Public Function Columns(Index As String) As Range
        Return New Range(Me, ActiveSheet.Hoja, Index)
    End Function

    Public Sub Quit()
        ActiveWorkbook = Nothing
        Selection = Nothing
    End Sub

    Friend Sub Activar(libro As HSSFWorkbook)
        ActiveWorkbook = New Workbook(libro)
        Estilos.Clear()
        Selection = New Range(Me, ActiveSheet.Hoja, "A1")
    End Sub

End Class

Public Class Workbooks

    Private ReadOnly App As Application

    Friend Sub New(app As Application)
        Me.App = app
    End Sub

    ' A new workbook has one sheet, named as a Spanish Excel names it.
    Public Function Add() As Workbook
        Dim libro As New HSSFWorkbook()
        libro.CreateSheet("Hoja1")
        App.Activar(libro)
        Return App.ActiveWorkbook
    End Function

    Public Function Open(FileName As String) As Workbook
        Using fs = File.OpenRead(FileName)
            App.Activar(New HSSFWorkbook(fs))
        End Using
        Return App.ActiveWorkbook
    End Function

End Class

Public Class Workbook

    Friend ReadOnly Libro As HSSFWorkbook
    ' Excel's compatibility check before saving in an older format; there is no dialog here.
    Public Property CheckCompatibility As Boolean = True

    Friend Sub New(libro As HSSFWorkbook)
        Me.Libro = libro
    End Sub

    Public Function Worksheets(Index As Integer) As Worksheet
        Return New Worksheet(Libro.GetSheetAt(Index - 1))
    End Function

    ' FileFormat 56 (xlExcel8) is the only format the programs ask for: HSSF writes it. A password
    ' would need encryption, which the programs never ask for (they pass "").
    Public Sub SaveAs(FileName As String, Optional FileFormat As Integer = 56, Optional Password As String = "",
                      Optional WriteResPassword As String = "", Optional ReadOnlyRecommended As Boolean = False,
                      Optional CreateBackup As Boolean = False)
        If FileFormat <> 56 Then Throw New NotSupportedException("SaveAs: only FileFormat 56 (.xls)")
        If Password <> "" OrElse WriteResPassword <> "" Then Throw New NotSupportedException("SaveAs: passwords")
        Using fs = File.Create(FileName)
            Libro.Write(fs)
        End Using
    End Sub

End Class

Public Class Worksheet

    Friend ReadOnly Hoja As ISheet

    Friend Sub New(hoja As ISheet)
        Me.Hoja = hoja
    End Sub

    Public ReadOnly Property PageSetup As PageSetup
        Get
            Return New PageSetup(Hoja)
        End Get
    End Property

    Public ReadOnly Property HPageBreaks As HPageBreaks
        Get
            Return New HPageBreaks(Hoja)
        End Get
    End Property

End Class

Public Class PageSetup

    Private ReadOnly Hoja As ISheet

    Friend Sub New(hoja As ISheet)
        Me.Hoja = hoja
    End Sub

    ' 1 = xlPortrait, 2 = xlLandscape.
    Public Property Orientation As Integer
        Get
            Return If(Hoja.PrintSetup.Landscape, 2, 1)
        End Get
        Set(value As Integer)
            Hoja.PrintSetup.Landscape = (value = 2)
        End Set
    End Property

End Class

Public Class HPageBreaks

    Private ReadOnly Hoja As ISheet

    Friend Sub New(hoja As ISheet)
        Me.Hoja = hoja
    End Sub

    ' Excel breaks above the Before cell; HSSF breaks below the row it is given.
    Public Sub Add(Before As Range)
        If Before.R1 > 0 Then Hoja.SetRowBreak(Before.R1 - 1)
    End Sub

End Class
