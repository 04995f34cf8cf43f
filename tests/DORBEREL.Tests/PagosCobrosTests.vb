''' <summary>
''' INCIDENCIAS PAGOS Y COBROS (frmPagosCobros): client charges, client telephone prices,
''' collaborator payments, on a confirmed service (idEstado 7) of January 2030 (the month the
''' form opens on, as sFechaHoy is 20300101). Own rows: client and collaborator 99091.
''' </summary>
Public Class PagosCobrosTests
    Implements IDisposable

    ''' <summary>
    ''' Form under test: each test gets a new instance opened by the constructor, and Dispose closes
    ''' it before the rows are removed.
    ''' </summary>
    Private frm As frmPagosCobros

    Public Sub New()
        Abrir_Base()
        Borrar_Filas()
        Ejecutar("INSERT INTO Agencia_Clientes (idCliente, nbCliente) VALUES (99091, 'TestDorPagos')")
        Ejecutar("INSERT INTO Agencia_Colaboradores (idColaborador, Nombre, Apellido1, Apellido2, Tipo) VALUES (99091, 'TestDorCol', 'Pagos', 'Test', 1)")
        Ejecutar("INSERT INTO Agencia_Servicios (idServicio, idCliente, SiglasProducto, PrecioTel) VALUES (99091, 99091, 'TZ', 5)")
        Ejecutar("INSERT INTO Agencia_Planificacion (idCliente, idColaborador, SiglasProducto, idTipoProducto, nbLoc, nbVis, Fecha, FechaPago, idEstado, PrecioColab, PrecioCli, idTipoPrecioCli) VALUES (99091, 99091, 'TZ', 1, 'TestDorLoc', 'TestDorVis', '20300110', '203001', 7, 30, 50, 1)")
        ' Both shared variables are emptied before the form is built, so it does not read values
        ' left in them by earlier code.
        sDesdeI = "" : sHastaI = ""
        frm = New frmPagosCobros()
        frm.Show()
        ' Lets the form's pending load and paint messages run, so its grids are filled before a
        ' test reads them.
        Application.DoEvents()
    End Sub

    <Fact>
    Public Sub Colaborador_cambia_precio_kilometros_y_mes_de_pago()
        Elegir(2, 99091)
        ' Prices and kilometres are typed with a comma decimal separator, as a Spanish-culture
        ' user would type them.
        frm.txt_PrecioServicio.Text = "45,5"
        frm.txt_FechaPago.Text = "02-2030"
        frm.txt_Km.Text = "100"
        ' The form fills txt_Gastos from the kilometres alone: 100 km gives 17, which works out to
        ' 0.17 per km.
        Assert.Equal("17", frm.txt_Gastos.Text)
        Using c As New Contestador
            ' The first click saves the edits. The second click, with cb_PagarKm at index 2 while
            ' Km and its amount are not 0, is refused with the one message checked below.
            frm.btnModificar.PerformClick()
            frm.cb_PagarKm.SelectedIndex = 2
            frm.btnModificar.PerformClick()
            Assert.Equal({"SI NO SE PAGAN LOS KILÓMETROS, PONER Nº de Kilómetros y su Importe a 0 "}, c.Textos)
        End Using
        ' The stored row keeps the first save: "02-2030" is stored as 203002 (year then month),
        ' and chkPagarKm is still 1 because the second save was refused.
        Assert.Equal({"45,50", "203002", "100", "17,00", "1"}, Plan("PrecioColab, FechaPago, Km, ImporteKm, chkPagarKm"))
    End Sub

    <Fact>
    Public Sub Cliente_cambia_cobro_y_precio()
        frm.cbFacturacion.SelectedIndex = 2   ' the collaborators first: switching lists only clients
        Elegir(0, 99091)
        ' Every cell of the master grid is searched, so a collaborator name anywhere in the list
        ' fails the test.
        Assert.DoesNotContain(frm.dgvFac.Rows.Cast(Of DataGridViewRow).SelectMany(Function(r) r.Cells.Cast(Of DataGridViewCell)), Function(c) CStr(c.Value & "").Contains("TestDorCol"))
        Assert.Equal("TZ", frm.txt_idServicio.Text)
        frm.txt_PrecioServicio.Text = "60"
        frm.cb_PagarCobrar.SelectedIndex = 1
        frm.txt_Obser.Text = "TestDor cobro"
        frm.btnModificar.PerformClick()
        ' Index 1 of cb_PagarCobrar is stored as chkCobrar 1.
        Assert.Equal({"60,00", "1", "TestDor cobro"}, Plan("PrecioCli, chkCobrar, Observaciones"))
    End Sub

    <Fact>
    Public Sub Cliente_telefonico_cambia_tipo_y_precio()
        Elegir(1, 99091)
        frm.cb_idTipoPrecio.SelectedIndex = 1
        frm.txt_PrecioCli.Text = "8,25"
        frm.btnModificar.PerformClick()
        ' Index 1 of cb_idTipoPrecio is stored as idTipoPrecioCli 2, replacing the seeded type 1.
        Assert.Equal({"8,25", "2"}, Plan("PrecioCli, idTipoPrecioCli"))
    End Sub

    ''' <summary>Picks the kind of list, the master row of the id and the first service row.</summary>
    Private Sub Elegir(iTipo As Integer, id As Integer)
        frm.cbFacturacion.SelectedIndex = iTipo
        Dim iFila As Integer = -1
        ' The id is compared as text in column 1; if it appears more than once, the last matching
        ' row is kept.
        For i As Integer = 0 To frm.dgvFac.RowCount - 1
            If CStr(frm.dgvFac(1, i).Value) = CStr(id) Then iFila = i
        Next
        Clic_Celda(frm.dgvFac, iFila)
        ' Only one Agencia_Planificacion row is seeded, so the detail grid must show exactly one
        ' service.
        Assert.Equal(1, frm.dgvDet.RowCount)
        Clic_Celda(frm.dgvDet, 0)
        ' The seeded Fecha 20300110 is shown as dd-MM-yyyy.
        Assert.Equal("10-01-2030", frm.txt_Fecha.Text)
    End Sub

    Private Shared Function Plan(sColumnas As String) As String()
        ' The column list is concatenated into the SQL, and every value is turned into text, so
        ' decimals come back in the culture's format (45,50). Only the first row is read; the
        ' constructor seeds just one.
        Return Leer("SELECT " & sColumnas & " FROM Agencia_Planificacion WHERE idCliente = 99091").Rows(0).ItemArray.Select(Function(v) CStr(v)).ToArray()
    End Function

    Private Shared Sub Borrar_Filas()
        ' Planning rows go first, then the service, collaborator and client they refer to.
        Ejecutar("DELETE FROM Agencia_Planificacion WHERE idCliente = 99091")
        Ejecutar("DELETE FROM Agencia_Servicios WHERE idServicio = 99091")
        Ejecutar("DELETE FROM Agencia_Colaboradores WHERE idColaborador = 99091")
        Ejecutar("DELETE FROM Agencia_Clientes WHERE idCliente = 99091")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        frm.Dispose()
        Borrar_Filas()
    End Sub

End Class
