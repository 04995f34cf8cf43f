Imports System.IO

''' <summary>
''' Rules the jobs rest on: MySQL text escaping, date formats and checks, time check, Conceptos
''' combo fill, next id, default planning week, and the planning routines of the menu jobs
''' (confirm a planned service, move old seasons to the history table), the collaborator lookup
''' of invoicing and the Modelo 190 name. Own rows: Conceptos idTipo 9030, Documentadores
''' 9041/9043, Agencia_Planificacion idCompe 9031, collaborator 99061.
''' </summary>
Public Class FuncionesTests
    Implements IDisposable

    Public Sub New()
        ' Stale rows from an interrupted run are removed before any test inserts its fixed ids.
        Abrir_Base()
        Borrar_Filas()
    End Sub

    <Fact>
    Public Sub FormatMysqlText_escapa_comillas_y_barras()
        Dim sTexto As String = "O'Neill c:\cronicas"
        ' The single quote is doubled and the backslash is doubled. Sending the result back
        ' through a SELECT returns the original text, so MySQL reads the escaping as intended.
        Assert.Equal("O''Neill c:\\cronicas", FormatMysqlText(sTexto))
        Assert.Equal(sTexto, CStr(Leer("SELECT '" & FormatMysqlText(sTexto) & "'").Rows(0)(0)))
    End Sub

    <Theory>
    <InlineData("05-01-2030", "D-M-A", "AMD", "20300105")>
    <InlineData("20300105", "AMD", "D-M-A", "05-01-2030")>
    <InlineData("5/1/2030", "D/M/A", "D-M-A", "05-01-2030")>
    Public Sub Formatear_Fechas_cambia_el_formato(sFecha As String, sEntrada As String, sSalida As String, sEsperada As String)
        ' Input and output patterns name the order of day, month and year and their separator;
        ' "5/1/2030" comes out zero-padded as "05-01-2030".
        Assert.Equal(sEsperada, Formatear_Fechas(sFecha, sEntrada, sSalida))
    End Sub

    <Theory>
    <InlineData("29-02-2024", "DMA", 10, True, True)>
    <InlineData("29-02-2023", "DMA", 10, True, False)>
    <InlineData("13-2024", "MA", 7, True, False)>
    <InlineData("", "DMA", 10, False, False)>
    <InlineData("1960", "DMA", 10, True, True)>
    <InlineData("1960", "DMA", 10, False, False)>
    Public Sub Fecha_Correcta_comprueba_la_fecha(sFecha As String, sFormato As String, iLongitud As Integer, bAño As Boolean, bEsperado As Boolean)
        ' 29-02 passes in 2024, a leap year, but not in 2023. Month 13 fails, and an empty value
        ' fails. A bare year "1960" passes only when bAño is True.
        Assert.Equal(bEsperado, Fecha_Correcta(bAño, "FECHA", sFecha, sFormato, iLongitud, "-", False))
    End Sub

    <Fact>
    Public Sub Hora_Correcta_acepta_hhmm_y_avisa_si_no()
        Assert.True(Hora_Correcta("1830"))
        Using c As New Contestador
            ' An invalid time returns False and shows exactly one message.
            Assert.False(Hora_Correcta("2460"))
            Assert.Single(c.Textos)
        End Using
    End Sub

    <Fact>
    Public Sub Cargar_Conceptos_Combo_pone_los_extra_y_los_conceptos_del_tipo()
        ' The rows go in as BETA before ALFA but come out as ALFA, BETA, sorted by nbConcepto. The
        ' existing "viejo" item is gone, cleared because the first argument is True.
        Ejecutar("INSERT INTO Conceptos (idTipo, idConcepto, nbConcepto, abrConcepto) VALUES (9030, 2, 'BETA', '20'), (9030, 1, 'ALFA', '10')")
        Dim cb As New ComboBox
        cb.Items.Add("viejo")

        ' The extra names and indices come from two comma lists, paired in order and placed before
        ' the table's concepts.
        Cargar_Conceptos_Combo(True, cb, 9030, "nbConcepto", "[TODOS],[Genérico]", "-999999,0")

        Assert.Equal({"[TODOS]", "[Genérico]", "ALFA", "BETA"}, cb.Items.Cast(Of Object).Select(Function(o) CStr(o.nombre)))
        Assert.Equal({-999999, 0, 1, 2}, cb.Items.Cast(Of Object).Select(Function(o) CInt(o.indice)))
    End Sub

    <Fact>
    Public Sub Sacar_Maximo_id_Tabla_da_el_siguiente_id()
        Ejecutar("INSERT INTO Documentadores (idDoc, nbDoc) VALUES (9041, 'TEST MAX A'), (9043, 'TEST MAX B')")
        ' The highest id in the range, 9043, plus 1 gives 9044. A range with no rows gives 1.
        Assert.Equal(9044, Sacar_Maximo_id_Tabla("Documentadores", "idDoc", "idDoc BETWEEN 9040 AND 9049"))
        Assert.Equal(1, Sacar_Maximo_id_Tabla("Documentadores", "idDoc", "idDoc BETWEEN 9050 AND 9059"))
    End Sub

    <Fact>
    Public Sub Obtener_Fechas_Desde_Hasta_da_la_semana_en_curso()
        ' Sets the globals sFechaDesde and sFechaHasta as dd-MM-yyyy, Monday to Sunday of the week
        ' containing today.
        Obtener_Fechas_Desde_Hasta()
        Dim dDesde As Date = Date.ParseExact(sFechaDesde, "dd-MM-yyyy", Nothing)
        Assert.Equal(DayOfWeek.Monday, dDesde.DayOfWeek)
        Assert.InRange(Date.Today, dDesde, dDesde.AddDays(6))
        Assert.Equal(dDesde.AddDays(6).ToString("dd-MM-yyyy"), sFechaHasta)
    End Sub

    <Fact>
    Public Sub Confirmar_Servicio_Planificado_confirma_y_marca_el_envio()
        Ejecutar("INSERT INTO Agencia_Planificacion (idCompe, idCal, Fecha, idEstado) VALUES (9031, 1, '20300105', 1)")
        Dim idPla As Integer = CInt(Leer("SELECT idPlanificacion FROM Agencia_Planificacion WHERE idCompe = 9031").Rows(0)(0))
        Dim dgv As New DataGridView
        ' The grid is looked up by column name, so these four named columns must exist. iRowPla
        ' selects the row to confirm.
        For Each sCol As String In {"idPlanificacion", "idEstado", "usrEnvio", "Enviado"}
            dgv.Columns.Add(sCol, sCol)
        Next
        dgv.Rows.Add(idPla, 1, "", "")
        iRowPla = 0
        ' GetTempFileName creates the file, and the routine is expected to delete it.
        Dim sFichero As String = Path.GetTempFileName()

        Confirmar_Servicio_Planificado(dgv, True, sFichero)

        Dim fila As DataRow = Leer("SELECT idEstado, usrEnvio FROM Agencia_Planificacion WHERE idPlanificacion = ?", idPla).Rows(0)
        Assert.Equal(7, CInt(fila("idEstado")))
        Assert.Equal("20300101-", Left(CStr(fila("usrEnvio")), 9))
        Assert.Equal(7, CInt(dgv("idEstado", 0).Value))
        Assert.Equal("@", dgv("Enviado", 0).Value)
        Assert.False(File.Exists(sFichero))
    End Sub

    <Fact>
    Public Sub MoverPlanificacionAntigua_pasa_la_temporada_y_las_anteriores_al_historico()
        Ejecutar("INSERT INTO Agencia_Planificacion (idCompe, idCal, Fecha) VALUES (9031, 1, '20220115'), (9031, 2, '20230630'), (9031, 3, '20230701')")

        ' Rows before 20230701 move to the history table: 20220115 and 20230630 go, while 20230701
        ' stays.
        MoverPlanificacionAntigua("20220701")

        Assert.Equal({"20230701"}, Leer("SELECT Fecha FROM Agencia_Planificacion WHERE idCompe = 9031").Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))))
        Assert.Equal({"20220115", "20230630"}, Leer("SELECT Fecha FROM Agencia_Planificacion_Historico WHERE idCompe = 9031 ORDER BY Fecha").Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))))
    End Sub

    <Fact>
    Public Sub Sacar_Colaborador_carga_sus_datos_o_los_deja_vacios()
        Ejecutar("INSERT INTO Agencia_Colaboradores (idColaborador, Nombre, Apellido1, Apellido2, NIF, Cuenta, NoPagar) VALUES (99061, 'Ana', 'Pérez', 'Gil', '12345678Z', '2100-0418-45-0200051332', 1)")
        ' The name is built as "Apellido1 Apellido2, Nombre".
        Sacar_Colaborador(99061, True)
        Assert.Equal("Pérez Gil, Ana", datos_Colaborador.nbColab)
        Assert.Equal("12345678Z", datos_Colaborador.NIF)
        Assert.Equal("2100-0418-45-0200051332", datos_Colaborador.Cuenta)
        Assert.True(datos_Colaborador.NoPagar)

        ' For an id with no row, the fields are reset: idColab becomes 0 and nbColab becomes
        ' Nothing.
        Sacar_Colaborador(99069, True)
        Assert.Equal(0, datos_Colaborador.idColab)
        Assert.Null(datos_Colaborador.nbColab)
    End Sub

    <Fact>
    Public Sub Modelo190_quita_los_acentos_y_deja_la_enye()
        Using frm As New frmFacturacion
            ' Accented vowels lose their accents while ñ is kept.
            Assert.Equal("Perez Muñoz Ines Ursula", frm.Facturacion_Colaboradores_IRPF_Modelo190_Sin_Acentos("Pérez Muñoz Inés Úrsula"))
        End Using
    End Sub

    Private Shared Sub Borrar_Filas()
        Ejecutar("DELETE FROM Conceptos WHERE idTipo = 9030")
        Ejecutar("DELETE FROM Documentadores WHERE idDoc IN(9041, 9043)")
        Ejecutar("DELETE FROM Agencia_Planificacion WHERE idCompe = 9031")
        Ejecutar("DELETE FROM Agencia_Planificacion_Historico WHERE idCompe = 9031")
        Ejecutar("DELETE FROM Agencia_Colaboradores WHERE idColaborador = 99061")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Runs after each test, so the fixed ids can be inserted again by the next one.
        Borrar_Filas()
    End Sub

End Class
