Imports System.IO
Imports Xunit

''' <summary>
''' The invoicing screen (frmFacturacion) opened as the menu opens it, searched
''' for July 2032 over planning rows of our own, and the Modelo 190 file and IRPF letters made from
''' its grid. Own rows: competition 9971, collaborators 29701 (Ana, crónicas), 29702 (Luis, fotos),
''' 29703 (Eva, not paid, no personal data), clients 9971 and 9972 (fixed fee 300), products T7C/T7F.
''' </summary>
Public Class FacturacionTests
    Implements IDisposable

    Public Sub New()
        Abrir_Base()
        ' Globals set before any form opens. The Modelo 190 and letter tests later look for their
        ' files on the c: drive set here.
        Nivel_Usuario = 99 : Unidad_Servidor = "c:"
        ' Indexed by month number, with an empty slot at 0, so month 7 gives "Julio". That is the
        ' word the Resumida test expects in the concept "Opta. Crónicas del mes de Julio".
        T_MESES = {"", "Enero", "Febrero", "Marzo", "Abril", "Mayo", "Junio", "Julio", "Agosto", "Septiembre", "Octubre", "Noviembre", "Diciembre"}
        Borrar_Filas()
        ' Collaborator 29701 has full bank and address data, including IBAN and BIC; 29702 has no
        ' IBAN or BIC; 29703 has only a name, for the unpaid and missing-data cases.
        Ejecutar("INSERT INTO Agencia_Colaboradores (idColaborador, Nombre, Apellido1, Apellido2, NIF, Cuenta, IBAN, BIC_SWIFT, Direccion, Localidad, CP, Provincia, Tipo) VALUES " &
                 "(29701, 'Ana', 'Cronista', 'Siete', '12345678Z', '2100-0418-45-0200051332', 'ES9121000418450200051332', 'CAIXESBBXXX', 'Calle Mayor 1', 'Madrid', '28001', 'Madrid', 1)," &
                 "(29702, 'Luis', 'Fotógrafo', 'Siete', '87654321X', '0049-1500-05-1234567892', '', '', 'Rambla 2', 'Barcelona', '08001', 'Barcelona', 2)," &
                 "(29703, 'Eva', 'Sindatos', '', '', '', '', '', '', '', '', '', 1)")
        ' PrecioFijo 0 gives client 9971 no fixed-fee line, while client 9972's 300 becomes the
        ' "Crónicas Deportivas del Mes" line of the client invoicing tests.
        Ejecutar("INSERT INTO Agencia_Clientes (idCliente, nbCliente, PrecioFijo) VALUES (9971, 'Cliente Siete A', 0), (9972, 'Cliente Siete B', 300)")
        ' T7F has ncProducto 'Galería', and that is the name Clientes_Productos shows for the
        ' photo line; T7C, with an empty ncProducto, shows its nbProducto.
        Ejecutar("INSERT INTO Agencia_Productos (idProducto, siglasProducto, nbProducto, ncProducto, idTipoProducto) VALUES (9971, 'T7C', 'Crónica Siete', '', 1), (9972, 'T7F', 'Fotos Siete', 'Galería', 2)")
        ' Ana's first match serves two clients (one group: paid once), her second has PorIRPF 0 (15 %).
        Ejecutar("INSERT INTO Agencia_Planificacion (idCompe, idCal, idCliente, nbLoc, nbVis, Fecha, FechaPago, idEstado, SiglasProducto, idTipoProducto, idColaborador, idColaboradorPago, PrecioColab, chkPagar, ImporteKm, chkPagarKm, PorIRPF, PrecioCli, chkCobrar) VALUES " &
                 "(9971, 1, 9971, 'Local A', 'Visit A', '20320703', '203207', 7, 'T7C', 1, 29701, 29701, 40, 1, 10, 1, 7, 90, 1)," &
                 "(9971, 1, 9972, 'Local A', 'Visit A', '20320703', '203207', 7, 'T7C', 1, 29701, 29701, 40, 1, 10, 1, 7, 80, 0)," &
                 "(9971, 2, 9971, 'Local B', 'Visit B', '20320710', '203207', 7, 'T7C', 1, 29701, 29701, 60, 1, 0, 0, 0, 90, 1)," &
                 "(9971, 3, 9971, 'Local C', 'Visit C', '20320717', '203207', 7, 'T7C', 1, 29703, 29703, 30, 0, 0, 0, 15, 70, 1)," &
                 "(9971, 1, 9971, 'Local A', 'Visit A', '20320703', '203207', 7, 'T7F', 2, 29702, 29702, 25, 1, 5, 1, 15, 50, 1)")
    End Sub

    ''' <summary>As from the menu: the screen, area (0 Clientes, 1 Colaboradores), type, months, Buscar.</summary>
    Private Shared Function Buscar(iArea As Integer, iTipo As Integer, Optional sDesde As String = "07-2032", Optional sHasta As String = "") As frmFacturacion
        ' frmFAC is a shared global, so every Buscar within one test searches again on the same
        ' open screen. Dispose clears it so the next test opens a new one.
        If frmFAC Is Nothing Then frmFAC = New frmFacturacion() : frmFAC.Show()
        frmFAC.cbFacturacion.SelectedIndex = iArea
        ' The type is chosen by its indice (201, 202, 205, 206, 190 or 1, 2), not by its position
        ' in the combo.
        For i As Integer = 0 To frmFAC.cbTiposFAC.Items.Count - 1
            If frmFAC.cbTiposFAC.Items(i).indice = iTipo Then frmFAC.cbTiposFAC.SelectedIndex = i
        Next
        frmFAC.txt_FechaDesde.Text = sDesde
        frmFAC.txt_FechaHasta.Text = sHasta
        frmFAC.btnBuscar.PerformClick()
        Return frmFAC
    End Function

    ''' <summary>
    ''' Returns the first row whose column 0 equals the name. Names read "Apellido1 Apellido2,
    ''' Nombre", so an empty Apellido2 gives "Sindatos , Eva". A name that is absent throws, and the
    ''' assertion fails naming the missing row.
    ''' </summary>
    Private Shared Function Fila(frm As frmFacturacion, sNombre As String) As Integer
        For i As Integer = 0 To frm.dgvFac.RowCount - 1
            If CStr(frm.dgvFac(0, i).Value) = sNombre Then Return i
        Next
        Throw New Exception(sNombre & " not in the grid")
    End Function

    Private Shared Function Celdas(frm As frmFacturacion, iRow As Integer, ParamArray cols() As Integer) As String()
        ' Appending "" turns an empty (Nothing) cell into "", so blank cells compare equal to "".
        Return cols.Select(Function(c) CStr(frm.dgvFac(c, iRow).Value & "")).ToArray()
    End Function

    <Fact>
    Public Sub Servicios_lista_cada_servicio_y_suma_los_marcados()
        Dim frm = Buscar(1, 202)
        Dim a = Fila(frm, "Cronista Siete, Ana")
        ' the second client of the same match is listed but paid once (the "*")
        Assert.Equal({"03-07-2032", "Local A - Visit A", "Crónica Siete", "40,00"}, Celdas(frm, a, 1, 2, 3, 4))
        Assert.Equal({"", "40,00"}, Celdas(frm, a + 1, 1, 4))
        ' Exactly one of the two 40,00 rows of the shared match carries the "*". With the 60,00
        ' row, that gives the collaborator's subtotal at a+3 of 40 + 60 = 100.
        Assert.Equal("*", frm.dgvFac(15, a).Value & frm.dgvFac(15, a + 1).Value)
        Assert.Equal({"60,00", "*"}, Celdas(frm, a + 2, 4, 15))
        Assert.Equal("100,00", frm.dgvFac(4, a + 3).Value)
        Assert.Equal({"Fotos Siete", "25,00", "*"}, Celdas(frm, Fila(frm, "Fotógrafo Siete, Luis"), 3, 4, 15))
        Dim e = Fila(frm, "Sindatos , Eva")
        ' Collaborator 29703's 30,00 has no "*" because chkPagar is 0, so the subtotal in the next
        ' row is 0.
        Assert.Equal({"30,00", "", "0"}, {CStr(frm.dgvFac(4, e).Value), CStr(frm.dgvFac(15, e).Value), CStr(frm.dgvFac(4, e + 1).Value)})
        ' The TOTAL row sits at row 0 and adds only starred amounts: 100 + 25 = 125. The unpaid 30
        ' is left out.
        Assert.Equal({"TOTAL", "125,00"}, Celdas(frm, 0, 0, 4))
    End Sub

    <Fact>
    Public Sub Resumida_da_base_IRPF_gastos_y_neto_por_colaborador()
        Dim frm = Buscar(1, 201)
        ' Ana: 40 at 7 % + 60 at 15 % (PorIRPF 0), km 10 once; Luis: 25 at 15 %, km 5.
        Dim a = Fila(frm, "Cronista Siete, Ana")
        ' The account is split into four columns. IRPF is 40 × 7 % = 2,80 plus 60 × 15 % = 9,00,
        ' giving 11,80. The net is 100 − 11,80 + 10 km = 98,20. Column 20 holds the IRPF as 1180,
        ' with no separator.
        Assert.Equal({"2100", "0418", "45", "0200051332", "ES9121000418450200051332", "CAIXESBBXXX", "100,00", "11,80", "10,00", "98,20", "1180"}, Celdas(frm, a, 1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 20))
        Assert.Equal({"Opta. Crónicas del mes de Julio", "Calle Mayor 1", "28001", "29701", "12345678Z"}, Celdas(frm, a, 11, 12, 14, 16, 30))
        ' 25 × 15 % = 3,75, so the net is 25 − 3,75 + 5 km = 26,25.
        Assert.Equal({"25,00", "3,75", "5,00", "26,25"}, Celdas(frm, Fila(frm, "Fotógrafo Siete, Luis"), 7, 8, 9, 10))
        Assert.Equal("NO PAGAR", frm.dgvFac(4, Fila(frm, "Sindatos , Eva")).Value)
        ' Column totals: 11,80 + 3,75 = 15,55 IRPF, 10 + 5 = 15 km, and 98,20 + 26,25 = 124,45
        ' net. The unpaid collaborator adds nothing to any of them.
        Assert.Equal({"TOTAL", "125,00", "15,55", "15,00", "124,45"}, Celdas(frm, 0, 0, 7, 8, 9, 10))
        Assert.Equal("No Cobran: 1", frm.StatusStrip_NO.Text)
        ' BANKINTER: the same sums without IBAN and BIC
        frm = Buscar(1, 206)
        Assert.Equal("98,20", frm.dgvFac(10, Fila(frm, "Cronista Siete, Ana")).Value)
        ' Columns 5 and 6 (IBAN and BIC) are hidden for this type, while the sums stay the same.
        Assert.False(frm.dgvFac.Columns(5).Visible Or frm.dgvFac.Columns(6).Visible)
    End Sub

    <Fact>
    Public Sub Por_Meses_pone_cada_importe_en_el_mes_de_su_FechaPago()
        Dim frm = Buscar(1, 205, "06-2032", "07-2032")
        Dim a = Fila(frm, "Cronista Siete, Ana")
        ' four columns per month from 11: June (11-14) empty, July (15-18)
        Assert.Equal({"", "", "100,00", "11,80", "10,00", "98,20"}, Celdas(frm, a, 11, 12, 15, 16, 17, 18))
        ' Columns 7 and 10 still hold the base and net for the whole range, apart from the
        ' per-month blocks.
        Assert.Equal({"100,00", "98,20"}, Celdas(frm, a, 7, 10))
    End Sub

    <Fact>
    Public Sub Clientes_Facturacion_suma_cuota_fija_y_servicios_cobrables()
        Buscar(1, 202)   ' an earlier search leaves none of its columns or rows
        Dim frm = Buscar(0, 1)
        frm.dgvFac.Refresh()
        Dim a = Fila(frm, "Cliente Siete A")
        ' 90 and 50 (same day, either order), 90, 70, then the subtotal
        Assert.Equal({"140,00", "90,00", "70,00", "300,00"}, {CStr(CDec(frm.dgvFac(4, a).Value) + CDec(frm.dgvFac(4, a + 1).Value)), CStr(frm.dgvFac(4, a + 2).Value), CStr(frm.dgvFac(4, a + 3).Value), CStr(frm.dgvFac(4, a + 4).Value)})
        Dim b = Fila(frm, "Cliente Siete B")
        ' The fixed fee appears as its own line, dated the first day of the searched month.
        Assert.Equal({"01-07-2032", "Crónicas Deportivas del Mes", "300,00"}, Celdas(frm, b, 1, 3, 4))
        ' The 80 with chkCobrar 0 is listed with "(NO)" and left out of the subtotal, which stays
        ' at the fixed 300.
        Assert.Equal({"80,00 (NO)", "300,00"}, {CStr(frm.dgvFac(4, b + 1).Value), CStr(frm.dgvFac(4, b + 2).Value)})
        Assert.Equal("TOTAL", frm.dgvFac(0, 0).Value)
    End Sub

    <Fact>
    Public Sub Clientes_Productos_cuenta_servicios_por_cliente_y_producto()
        Buscar(0, 1)
        ' The earlier type-1 search checks that type 2 does not inherit its rows: client 9971 must
        ' appear exactly once.
        Dim frm = Buscar(0, 2)
        Assert.Equal(1, frm.dgvFac.Rows.Cast(Of DataGridViewRow).Count(Function(r) CStr(r.Cells(0).Value) = "Cliente Siete A"))
        Dim a = Fila(frm, "Cliente Siete A")
        ' The three T7C rows of client 9971 count as 3; the T7F row goes on the next line with a
        ' blank client column.
        Assert.Equal({"Crónica Siete", "3"}, Celdas(frm, a, 3, 4))
        Assert.Equal({"", "Galería", "1"}, Celdas(frm, a + 1, 0, 3, 4))
        Assert.Equal({"Crónica Siete", "1"}, Celdas(frm, Fila(frm, "Cliente Siete B"), 3, 4))
    End Sub

    <Fact>
    Public Sub Modelo190_escribe_los_registros_de_500_caracteres()
        Dim sFichero = "c:\Drasara\Doc\Hacienda_Modelo_190_2032.txt"
        ' The old file is deleted so that only this run's output is read.
        File.Delete(sFichero)
        Dim frm = Buscar(1, 190)
        Assert.True(frm.btn_modelo190.Enabled)
        ' Paso answers only the dialog titled "MODELO 190": it types the year 2032 into its first
        ' TextBox and closes it with OK.
        Using c As New Contestador With {.Paso = Sub(f)
                                                     If f.Text = "MODELO 190" Then
                                                         f.Controls.OfType(Of TextBox)().First().Text = "2032"
                                                         f.DialogResult = DialogResult.OK
                                                     End If
                                                 End Sub}
            frm.btn_modelo190.PerformClick()
            Assert.StartsWith("FICHERO GENERADO", c.Textos.Single())
        End Using
        Dim lineas = File.ReadAllLines(sFichero)
        ' One header record plus one record per paid collaborator (29701 and 29702). The unpaid
        ' 29703 writes none.
        Assert.Equal(3, lineas.Length)
        Assert.All(lineas, Sub(l) Assert.Equal(500, l.Length))
        Assert.StartsWith("11902032A00000000EMPRESA EJEMPLO, S.A.", lineas(0))
        ' The count is 000000002, one per detail record, and 000000000001555 is the IRPF total of
        ' 15,55 in cents.
        Assert.Equal("000000002 000000000001555", lineas(0).Substring(135, 25))
        ' The NIF, 9 blanks, and the name in upper case padded to 40 come first. Then "28" from CP
        ' 28001, G01, the base 100,00 as 13 digits in cents (10000), and the IRPF 11,80 as 13
        ' digits (1180).
        Assert.Equal("21902032A0000000012345678Z" & Space(9) & "CRONISTA SIETE ANA".PadRight(40) & "28G01 00000000100000000000001180 ", lineas(1).Substring(0, 108))
        ' The accent is removed from the name. "08" comes from CP 08001, the base 25,00 becomes
        ' 2500 and the IRPF 3,75 becomes 375.
        Assert.Equal("87654321X" & Space(9) & "FOTOGRAFO SIETE LUIS".PadRight(40) & "08G01 00000000025000000000000375", lineas(2).Substring(17, 90))
        Assert.Equal(New String("0"c, 10), lineas(1).Substring(244, 10))
        ' Positions 254 to 499 are blank, which fills the record to exactly 500 characters.
        Assert.Equal(Space(246), lineas(1).Substring(254))
    End Sub

    <Fact>
    Public Sub Modelo190_con_NIE_nombre_largo_y_sin_CP_mantiene_las_posiciones()
        Dim sFichero = "c:\Drasara\Doc\Hacienda_Modelo_190_2032.txt"
        File.Delete(sFichero)
        ' An NIE-style identifier, a name of more than 40 characters, and an empty CP and province
        ' check that fixed positions never shift.
        Ejecutar("INSERT INTO Agencia_Colaboradores (idColaborador, Nombre, Apellido1, Apellido2, NIF, Cuenta, Direccion, Localidad, CP, Provincia, Tipo) VALUES " &
                 "(29704, 'Maximiliano', 'Fernandez-Villaverde', 'Castellanos de la Torre', 'X1234567L', '2100-0418-45-0200051332', 'Calle Luna 4', 'Madrid', '', '', 1)")
        Ejecutar("INSERT INTO Agencia_Planificacion (idCompe, idCal, idCliente, nbLoc, nbVis, Fecha, FechaPago, idEstado, SiglasProducto, idTipoProducto, idColaborador, idColaboradorPago, PrecioColab, chkPagar, PorIRPF, PrecioCli, chkCobrar) VALUES " &
                 "(9971, 4, 9971, 'Local D', 'Visit D', '20320724', '203207', 7, 'T7C', 1, 29704, 29704, 20, 1, 15, 70, 1)")
        ' Contestador is created before Buscar, so its hook is in place for every dialog and
        ' message of the run, and only the last message is checked.
        Using c As New Contestador With {.Paso = Sub(f)
                                                     If f.Text = "MODELO 190" Then
                                                         f.Controls.OfType(Of TextBox)().First().Text = "2032"
                                                         f.DialogResult = DialogResult.OK
                                                     End If
                                                 End Sub}
            Dim frm = Buscar(1, 190)
            frm.btn_modelo190.PerformClick()
            Assert.StartsWith("FICHERO GENERADO", c.Textos.Last())
        End Using
        Dim lineas = File.ReadAllLines(sFichero)
        ' The header, the two seeded collaborators and 29704 make four records.
        Assert.Equal(4, lineas.Length)
        Assert.All(lineas, Sub(l) Assert.Equal(500, l.Length))
        Dim sMax = lineas.Single(Function(l) l.Substring(17, 9) = "X1234567L")
        ' the name is cut to its 40 positions and the empty province is zero-filled: G01 and the amounts keep their place
        Assert.Equal("X1234567L" & Space(9) & "FERNANDEZ-VILLAVERDE CASTELLANOS DE LA T" & "00G01 00000000020000000000000300 ", sMax.Substring(17, 91))
    End Sub

    <Fact>
    Public Sub Cartas_rellena_la_plantilla_IRPF_para_cada_colaborador_del_190()
        ' Each letter is named NIF_name.rtf under the NIF folder chosen through cb_Orden index 1.
        Dim sAna = "C:\Drasara\Doc\cartas\NIF\12345678Z_Cronista Siete, Ana.rtf"
        Dim sLuis = "C:\Drasara\Doc\cartas\NIF\87654321X_Fotógrafo Siete, Luis.rtf"
        File.Delete(sAna) : File.Delete(sLuis)
        Dim frm = Buscar(1, 190)
        ' Tag marks the frmCartas the hook has already filled, so a second call on the same form
        ' does nothing. The hook fills the order and the year, presses Aceptar, then closes the
        ' form.
        Using c As New Contestador With {.Paso = Sub(f)
                                                     Dim cartas = TryCast(f, frmCartas)
                                                     If cartas Is Nothing OrElse cartas.Tag IsNot Nothing Then Exit Sub
                                                     cartas.Tag = "hecho"
                                                     cartas.cb_Orden.SelectedIndex = 1
                                                     cartas.txt_Ejercicio.Text = "2032"
                                                     cartas.btnAceptar.PerformClick()
                                                     cartas.Close()
                                                 End Sub}
            frm.btn_Cartas.PerformClick()
            Assert.Equal({"PROCESO TERMINADO"}, c.Textos)
        End Using
        Dim sCarta = File.ReadAllText(sAna)
        ' The letter holds the name, the address, "CP - Localidad" and the year typed into
        ' txt_Ejercicio.
        For Each s In {"Cronista Siete, Ana", "Calle Mayor 1", "28001 - Madrid", "ejercicio 2032"}
            Assert.Contains(s, sCarta)
        Next
        Assert.DoesNotContain("&", sCarta)
        ' The second paid collaborator also gets a letter.
        Assert.True(File.Exists(sLuis))
    End Sub

    <Fact>
    Public Sub Carta_sin_datos_va_a_la_lista_de_errores()
        Using frm As New frmCartas()
            frm.Show()
            ' Called directly for collaborator 29703. The log line names each missing field after
            ' "falta", each prefixed with "-".
            frm.Rellenar_Carta_Colaborador(29703, "C:\Drasara\Doc\cartas\APELLIDOS")
            Assert.Equal({"Sindatos , Eva   falta -NIF-Direccion-Localidad-CP-Provincia"}, frm.lstLog.Items.Cast(Of String)())
        End Using
    End Sub

    <Fact>
    Public Sub Barra_de_estado_no_cuenta_las_filas_de_totales()
        ' Only service rows are counted: three for 29701, one for 29702 and one for 29703 make 5.
        ' The TOTAL and subtotal rows are not counted.
        Assert.Equal("Servicios: 5", Buscar(1, 202).StatusStrip_BASE.Text)
        Assert.Equal("Colaboradores: 3", Buscar(1, 201).StatusStrip_COL.Text)
    End Sub

    <Fact>
    Public Sub Clientes_con_nombre_prefijo_de_otro_quedan_juntos()
        ' The new client's name begins with "Cliente Siete A", and client 9971 now has a fixed
        ' fee, so a prefix match must not split or duplicate its block.
        Ejecutar("UPDATE Agencia_Clientes SET PrecioFijo = 100 WHERE idCliente = 9971")
        Ejecutar("INSERT INTO Agencia_Clientes (idCliente, nbCliente, PrecioFijo) VALUES (9973, 'Cliente Siete A B', 50)")
        Dim frm = Buscar(0, 1)
        Assert.Equal(1, frm.dgvFac.Rows.Cast(Of DataGridViewRow).Count(Function(r) CStr(r.Cells(0).Value) = "Cliente Siete A"))
        Dim a = Fila(frm, "Cliente Siete A")
        ' the fixed fee, 90 and 50, 90, 70, then the subtotal
        Assert.Equal({"Crónicas Deportivas del Mes", "400,00"}, {CStr(frm.dgvFac(3, a).Value), CStr(frm.dgvFac(4, a + 5).Value)})
    End Sub

    <Fact>
    Public Sub Meses_al_reves_no_busca()
        Using c As New Contestador()
            ' With Desde after Hasta, Buscar shows one warning (trailing space included), fills no
            ' rows and leaves btn_Excel disabled.
            Dim frm = Buscar(1, 201, "08-2032", "07-2032")
            Assert.Equal({"MES-AÑO DESDE MAYOR QUE MES-AÑO HASTA "}, c.Textos)
            Assert.Equal(0, frm.dgvFac.RowCount)
            Assert.False(frm.btn_Excel.Enabled)
        End Using
    End Sub

    Private Shared Sub Borrar_Filas()
        ' The list includes 29704 and 9973, which only some tests insert, so every test leaves the
        ' same clean state.
        Ejecutar("DELETE FROM Agencia_Planificacion WHERE idCompe = 9971")
        Ejecutar("DELETE FROM Agencia_Colaboradores WHERE idColaborador IN(29701, 29702, 29703, 29704)")
        Ejecutar("DELETE FROM Agencia_Clientes WHERE idCliente IN(9971, 9972, 9973)")
        Ejecutar("DELETE FROM Agencia_Productos WHERE idProducto IN(9971, 9972)")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' frmFAC is shared, so it is disposed and set to Nothing; the next Buscar then builds a
        ' new form.
        If frmFAC IsNot Nothing Then frmFAC.Dispose()
        frmFAC = Nothing
        Borrar_Filas()
    End Sub

End Class
