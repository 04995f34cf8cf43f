Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports NPOI.HSSF.UserModel
Imports NPOI.SS.UserModel
Imports NPOI.SS.Util
Imports Xunit

''' <summary>
''' The export jobs write their .xls through the Excel stand-in (stubs/Excel). Each test fills
''' the screen's grid as its search leaves it, presses the screen's Excel button and reads the written
''' workbook back with NPOI. Run from the run folder (./test.sh), which holds the template.
''' </summary>
Public Class ExcelExportTests

    ''' <summary>
    ''' Column n maps to T_LETRAS(n): 1 gives A, 26 gives Z, 27 gives AA, 52 gives AZ. Index 0 is
    ''' empty, so the numbering starts at 1.
    ''' </summary>
    Shared Sub New()
        ' As frmMenu_Load sets it at start-up.
        T_LETRAS = {"", "A", "B", "C", "D", "E", "F", "G", "H", "I", "J", "K", "L", "M", "N", "O", "P", "Q", "R", "S", "T",
                    "U", "V", "W", "X", "Y", "Z", "AA", "AB", "AC", "AD", "AE", "AF", "AG", "AH", "AI", "AJ", "AK", "AL", "AM",
                    "AN", "AO", "AP", "AQ", "AR", "AS", "AT", "AU", "AV", "AW", "AX", "AY", "AZ"}
    End Sub

    ' Presses the button (enabled, as the search leaves it) and closes the "FICHERO GENERADO" box.
    Private Shared Sub Pulsar(boton As Button)
        ' The click handler blocks inside a modal box, but the box's message loop still delivers
        ' WinForms Timer ticks, so this timer can close it every 300 ms.
        Dim reloj As New Timer With {.Interval = 300}
        AddHandler reloj.Tick, Sub()
                                   For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Modal).ToList()
                                       f.Close()
                                   Next
                               End Sub
        ' The Excel button is enabled only after a search, and no search runs here.
        boton.Enabled = True
        reloj.Start()
        Try
            ' OnClick is called through reflection because PerformClick does nothing while the
            ' button cannot be selected, and these forms are never shown.
            GetType(Button).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(boton, {EventArgs.Empty})
        Finally
            ' The timer is disposed in Finally so it stops even when the export throws, and cannot
            ' close modal forms of later tests.
            reloj.Dispose()
        End Try
    End Sub

    ' The planning grids are bound to the rows of their query, as the search leaves them; these are
    ' the columns the export reads.
    Private Shared Sub Cargar(dgv As DataGridView, ParamArray filas As String()())
        Dim t As New DataTable
        ' All columns are untyped text, as the export reads cell values as strings.
        For Each c In {"Fecha", "Hora", "Dia", "idRedactor", "nbRedactor", "idCliente", "nbCliente", "nbLoc", "nbVis", "nbProducto",
                       "nbColaborador", "MovilColaborador", "Observaciones", "nbCompe", "abrDeporte", "ordenExcel"}
            t.Columns.Add(c)
        Next
        For Each f In filas
            ' Each array fills the 16 columns in the order listed above.
            t.Rows.Add(f)
        Next
        dgv.DataSource = t.DefaultView
        ' Without AllowUserToAddRows = False, the empty new-row line would be part of the grid the
        ' export walks.
        dgv.AllowUserToAddRows = False
        dgv.ReadOnly = True
    End Sub

    ''' <summary>
    ''' Ana is listed at 18:00 and Bea at 12:00 on the same day, which lets the tests see whether
    ''' rows are kept in grid order or sorted.
    ''' </summary>
    Private Shared ReadOnly Ana As String() = {"20250203", "18:00", "03-02-2025", "7", "Ana", "42", "Cliente A", "Real", "Betis", "Crónica", "Pepe", "600111222", "", "Liga (2024-2025)", "FUT", ""}
    Private Shared ReadOnly Bea As String() = {"20250203", "12:00", "03-02-2025", "5", "Bea", "43", "Cliente B", "Celta", "Eibar", "Previa", "Luis", "600333444", "TV", "Copa", "FUT", ""}

    Private Shared Function Hoja(fichero As String) As ISheet
        ' HSSFWorkbook reads the whole stream in its constructor, so the sheet can still be used
        ' after the file is closed.
        Using fs = File.OpenRead(fichero)
            Return New HSSFWorkbook(fs).GetSheetAt(0)
        End Using
    End Function

    Private Shared Function Celda(h As ISheet, direccion As String) As String
        Dim r As New CellReference(direccion)
        ' An address such as "C7" becomes row 6, column 2; a missing row or cell gives "" instead
        ' of an error.
        Return If(h.GetRow(r.Row)?.GetCell(r.Col)?.ToString(), "")
    End Function

    <Fact>
    Public Sub Planificar_Excel_escribe_la_lista_general()
        Dim sFichero = "c:\Drasara\Doc\AGE_General_03-02-2025.xls"
        Using frm As New frmPlanificar()
            frm.txt_FechaDesde.Text = "03-02-2025"
            frm.txt_FechaHasta.Text = "03-02-2025"
            Cargar(frm.dgvPla, Ana, Bea)
            ' With the 16th column hidden, the export stops at column O, so P3 is empty.
            frm.dgvPla.Columns("ordenExcel").Visible = False
            Pulsar(frm.btn_Excel)
        End Using
        Dim h = Hoja(sFichero)
        Assert.Equal("ELVITRA - LISTA GENERAL DE SERVICIOS A CLIENTES", Celda(h, "A1"))
        ' Headers are the column names: Fecha is column 1 (A), Hora 2 (B) and nbLoc 8 (H).
        Assert.Equal({"Fecha", "Hora", "nbLoc"}, {Celda(h, "A3"), Celda(h, "B3"), Celda(h, "H3")})
        Assert.True(h.GetRow(2).GetCell(0).CellStyle.GetFont(h.Workbook).IsBold)
        ' I4 is Betis and I5 is Eibar: rows keep grid order (Ana, then Bea) even though Bea's hour
        ' is earlier.
        Assert.Equal({"18:00", "Betis", "Eibar"}, {Celda(h, "B4"), Celda(h, "I4"), Celda(h, "I5")})
        Assert.Equal("", Celda(h, "P3"))
        Assert.True(h.PrintSetup.Landscape)
    End Sub

    <Fact>
    Public Sub Redactores_Excel_hace_un_bloque_por_redactor()
        Dim sFichero = "c:\Drasara\Doc\AGE_Redactores_03-02-2025.xls"
        Using frm As New frmPlanificar_Redactores()
            frm.txt_FechaDesde.Text = "03-02-2025"
            frm.txt_FechaHasta.Text = "03-02-2025"
            ' Bea is loaded first, yet Ana's block comes first because the blocks are sorted by
            ' redactor name.
            Cargar(frm.dgvPla, Bea, Ana)
            Pulsar(frm.btn_Excel)
        End Using
        Dim h = Hoja(sFichero)
        ' Sorted by name: Ana's block first, then a page break and Bea's.
        Assert.Equal({"ELVITRA - LISTA GENERAL DE SERVICIOS A CLIENTES", "Ana", "Fecha", "Competición"}, {Celda(h, "A1"), Celda(h, "A2"), Celda(h, "A4"), Celda(h, "C5")})
        ' C8 puts the sport in place of the part in parentheses, and D8 pads the client id to four
        ' digits, so 42 becomes "0042".
        Assert.Equal({"03-02-2025", "Real - Betis", "600111222", "Liga (FUT)", "Cliente A_[0042]"}, {Celda(h, "A7"), Celda(h, "C7"), Celda(h, "F7"), Celda(h, "C8"), Celda(h, "D8")})
        Assert.Equal({"ELVITRA - LISTA GENERAL DE SERVICIOS A CLIENTES", "Bea", "Celta - Eibar"}, {Celda(h, "A9"), Celda(h, "A10"), Celda(h, "C15")})
        ' The only break is after 0-based row 7 (sheet row 8), the last line of Ana's block; Bea's
        ' block starts at A9.
        Assert.Equal({7}, h.RowBreaks)
    End Sub

    <Fact>
    Public Sub Confirmar_Excel_hace_un_bloque_por_cliente()
        Dim sFichero = "c:\Drasara\Doc\AGE_Confirmados_03-02-2025_04-02-2025.xls"
        Using frm As New frmPlanificar_Confirmar()
            frm.txt_FechaDesde.Text = "03-02-2025"
            frm.txt_FechaHasta.Text = "04-02-2025"
            Cargar(frm.dgvPla, Bea, Ana)
            Pulsar(frm.btn_Excel)
        End Using
        Dim h = Hoja(sFichero)
        ' One block per client, sorted by client name, with the redactor in column E; Cliente A
        ' comes first although it is loaded second.
        Assert.Equal({"Cliente A", "Real - Betis", "Ana", "Cliente B", "Celta - Eibar", "Bea"},
                     {Celda(h, "A2"), Celda(h, "C7"), Celda(h, "E8"), Celda(h, "A10"), Celda(h, "C15"), Celda(h, "E16")})
    End Sub

    <Fact>
    Public Sub Facturacion_Excel_escribe_los_servicios_con_sus_subtotales()
        Dim sFichero = "c:\Drasara\Doc\AGE_Fac_Colaboradores_DET_01-2025.xls"
        ' The billing option is set before the form is built.
        iOpcion_Facturacion = OPC_FAC_COLABORADOR
        Using frm As New frmFacturacion()
            frm.txt_FechaDesde.Text = "01-2025"
            frm.txt_FechaHasta.Text = "01-2025"
            frm.cbTiposFAC.Items.Add(New addLista("Facturación Servicios", OPC_FAC_COLAB_SERVICIOS, 0))
            frm.cbTiposFAC.SelectedIndex = 0
            ' The grid gets 16 unbound columns, so rows can be added as plain values.
            frm.dgvFac.ColumnCount = 16
            For Each c In {0, 1, 2, 3, 4}
                frm.dgvFac.Columns(c).HeaderText = {"Colaborador", "Fecha", "Partido", "Servicio", "Importe"}(c)
            Next
            ' Row 0 is the grand total, which the export leaves out; an empty column 3 closes a block.
            frm.dgvFac.Rows.Add("TOTAL", "", "", "", "130")
            frm.dgvFac.Rows.Add("Pepe", "03-01-2025", "Real - Betis", "Crónica", "50", "", "", "", "", "", "", "", "", "", "", "x")
            frm.dgvFac.Rows.Add("Pepe", "10-01-2025", "Celta - Eibar", "Previa", "80", "", "", "", "", "", "", "", "", "", "", "x")
            ' This row's empty column 3 closes Pepe's block, and its 130 becomes the subtotal
            ' line.
            frm.dgvFac.Rows.Add("Pepe", "", "", "", "130")
            Pulsar(frm.btn_Excel)
        End Using
        Dim h = Hoja(sFichero)
        Assert.Equal("Elvitra - FACTURACIÓN DE SERVICIOS DE COLABORADORES", Celda(h, "A1"))
        ' Grid rows 1 to 3 become sheet rows 4 to 6, since grid row 0 is left out: E5 holds 80 and
        ' E6 holds the 130 subtotal.
        Assert.Equal({"Colaborador", "Importe", "Real - Betis", "80", "130"}, {Celda(h, "A3"), Celda(h, "E3"), Celda(h, "C4"), Celda(h, "E5"), Celda(h, "E6")})
        ' The amount is written as a number, although the grid holds it as text.
        Assert.Equal(CellType.Numeric, h.GetRow(5).GetCell(4).CellType)
        ' The subtotal cell is styled bold, with a solid fill and a medium bottom border.
        Dim subtotal = h.GetRow(5).GetCell(4).CellStyle
        Assert.True(subtotal.GetFont(h.Workbook).IsBold)
        Assert.Equal(FillPattern.SolidForeground, subtotal.FillPattern)
        Assert.Equal(NPOI.SS.UserModel.BorderStyle.Medium, subtotal.BorderBottom)
    End Sub

End Class
