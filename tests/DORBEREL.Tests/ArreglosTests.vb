Imports System.Reflection

''' <summary>
''' frmArreglos' one-off data fixes, run through the screen's own button handlers on the
''' ADODB connections that Abrir_BBDD_MySQL_ODBC opens (stubs/ADODB). Own rows: idCompe 99060 and
''' 1278 (the id Button2 names), collaborators 99061-99062, idCompe 99063.
''' </summary>
Public Class ArreglosTests

    ''' <summary>
    ''' xUnit builds a new instance for each Fact, so every test starts in server mode with a fixed
    ''' day and a freshly opened connection; the helpers below run their SQL on odbcMysql.
    ''' </summary>
    Public Sub New()
        Variables_Comunes.iModoTrabajo = MODO_TRABAJO_EN_SERVIDOR
        ' Button1_Click stamps the rows it writes with this day, which is why its expected output
        ' ends each new row in 20240102.
        sFechaHoy = "20240102"
        Assert.True(Abrir_BBDD_MySQL_ODBC("W", Environment.Is64BitProcess))
    End Sub

    <Fact>
    Public Sub Button1_parte_cada_fila_99_en_productos_1_y_2()
        ' Clearing first keeps rows left by an earlier failed run from adding to the concatenated
        ' result.
        Ejecutar("DELETE FROM Agencia_PartidosExcluidos WHERE idCompe = ?", 99060)
        ' Two rows of product type 99 (idCal 1 and 2) and one of type 7 (idCal 3), all with an
        ' empty Fecha.
        Ejecutar("INSERT INTO Agencia_PartidosExcluidos (idCompe, idCliente, idCal, idTipoProducto, Fecha) VALUES (?, 5, 1, 99, ''), (?, 5, 2, 99, ''), (?, 5, 3, 7, '')", 99060, 99060, 99060)

        Pulsar(New frmArreglos, "Button1_Click")

        ' Each type-99 row becomes a type 1 and a type 2 row dated sFechaHoy, so idCal 1 and 2
        ' give four entries; the type-7 row is untouched and keeps its empty date, giving 3:7: at
        ' the end.
        Assert.Equal("1:1:20240102 1:2:20240102 2:1:20240102 2:2:20240102 3:7:", Leer("SELECT GROUP_CONCAT(idCal, ':', idTipoProducto, ':', Fecha ORDER BY idCal, idTipoProducto SEPARATOR ' ') FROM Agencia_PartidosExcluidos WHERE idCompe = ? AND idCliente = 5", 99060))
        Ejecutar("DELETE FROM Agencia_PartidosExcluidos WHERE idCompe = ?", 99060)
    End Sub

    <Fact>
    Public Sub Button2_copia_jornada_y_equipos_del_calendario_de_optaesp()
        ' The handler works on idCompe 1278, so the test must use that id and clear both tables
        ' first.
        Ejecutar("DELETE FROM optaesp_allsports.Calendario WHERE idCompe = ?", 1278)
        Ejecutar("DELETE FROM Agencia_Planificacion WHERE idCompe = ?", 1278)
        Ejecutar("INSERT INTO optaesp_allsports.Calendario (idCompe, idCal, Jornada, idLoc, idVis) VALUES (?, 9, 5, 11, 12), (?, 10, 6, 13, 14)", 1278, 1278)
        ' Only idCal 9 has a planning row, with zero round and teams; it should receive 5, 11 and
        ' 12 from the calendar.
        Ejecutar("INSERT INTO Agencia_Planificacion (idCompe, idCal, Jornada, idLoc, idVis) VALUES (?, 9, 0, 0, 0)", 1278)

        Pulsar(New frmArreglos, "Button2_Click")

        ' idCal 10 has no planning row: it is skipped, none is added.
        Assert.Equal("9:5:11:12", Leer("SELECT GROUP_CONCAT(idCal, ':', Jornada, ':', idLoc, ':', idVis) FROM Agencia_Planificacion WHERE idCompe = ?", 1278))
        ' The handler must leave the work mode as server mode.
        Assert.Equal(MODO_TRABAJO_EN_SERVIDOR, Variables_Comunes.iModoTrabajo)
        Ejecutar("DELETE FROM optaesp_allsports.Calendario WHERE idCompe = ?", 1278)
        Ejecutar("DELETE FROM Agencia_Planificacion WHERE idCompe = ?", 1278)
    End Sub

    <Fact>
    Public Sub Button3_rellena_IBAN_y_BIC_de_las_cuentas_con_guiones()
        ' Kept in a variable so its ListBox1 can be read after the handler has run.
        Dim frm As New frmArreglos
        ' Loads the bank-code table that the BIC comes from; bank 2100 maps to CAIXESBBXXX.
        Rellenar_Codigos_BIC()
        Ejecutar("DELETE FROM Agencia_Colaboradores WHERE idColaborador IN (?, ?)", 99061, 99062)
        ' Same account digits twice, hyphenated for 99061 and plain for 99062.
        Ejecutar("INSERT INTO Agencia_Colaboradores (idColaborador, Nombre, Cuenta) VALUES (?, 'Con', '2100-0418-45-0200051332'), (?, 'Sin', '21000418450200051332')", 99061, 99062)

        Pulsar(frm, "Button3_Click")

        Assert.Equal("ES9121000418450200051332 CAIXESBBXXX", Leer("SELECT CONCAT(IBAN, ' ', BIC_SWIFT) FROM Agencia_Colaboradores WHERE idColaborador = ?", 99061))
        ' An account without hyphens is only listed.
        Assert.Equal(" ", Leer("SELECT CONCAT(IBAN, ' ', BIC_SWIFT) FROM Agencia_Colaboradores WHERE idColaborador = ?", 99062))
        Assert.Contains("99062", frm.ListBox1.Items.Cast(Of Object).Select(Function(x) x.ToString))
        Ejecutar("DELETE FROM Agencia_Colaboradores WHERE idColaborador IN (?, ?)", 99061, 99062)
    End Sub

    <Fact>
    Public Sub Button4_numera_los_idCal_menos_1_desde_menos_1001()
        Ejecutar("DELETE FROM Agencia_Planificacion WHERE idCompe = ?", 99063)
        ' Two rows at -1 and one at 4; the -1 rows get -1001 and -1002, and 4 is left alone.
        Ejecutar("INSERT INTO Agencia_Planificacion (idCompe, idCal) VALUES (?, -1), (?, -1), (?, 4)", 99063, 99063, 99063)

        Pulsar(New frmArreglos, "Button4_Click")

        Assert.Equal("-1002,-1001,4", Leer("SELECT GROUP_CONCAT(idCal ORDER BY idCal) FROM Agencia_Planificacion WHERE idCompe = ?", 99063))
        Ejecutar("DELETE FROM Agencia_Planificacion WHERE idCompe = ?", 99063)
    End Sub

    ''' <summary>The office share's workbook (an empty stand-in laid out by run.sh) is copied to c:\kk.</summary>
    <Fact>
    Public Sub Button5_copia_el_libro_del_servidor()
        ' Deleting first means the later existence check can only pass if this run made the copy.
        If IO.File.Exists("c:\kk\excel_usuario.xlsx") Then IO.File.Delete("c:\kk\excel_usuario.xlsx")
        Using c As New Contestador
            ' Called directly rather than through Pulsar; the message it shows is collected by
            ' Contestador, which must end with exactly one text, ok.
            GetType(frmArreglos).GetMethod("Button5_Click", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(New frmArreglos, {Nothing, EventArgs.Empty})
            Assert.Equal({"ok"}, c.Textos)
        End Using
        Assert.True(IO.File.Exists("c:\kk\excel_usuario.xlsx"))
    End Sub

    ' Runs the handler as the button would and closes the "fin" message box it ends with.
    Private Shared Sub Pulsar(frm As Form, sHandler As String)
        ' Every 300 ms the tick closes each open form whose Modal is true, so a dialog opened by
        ' the handler cannot leave the test waiting.
        Dim reloj As New Timer With {.Interval = 300}
        AddHandler reloj.Tick, Sub()
                                   ' ToList copies the list, because closing a form changes
                                   ' Application.OpenForms while it is being walked.
                                   For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Modal).ToList()
                                       f.Close()
                                   Next
                               End Sub
        reloj.Start()
        Try
            frm.GetType().GetMethod(sHandler, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(frm, {frm, EventArgs.Empty})
        Finally
            ' Disposing in Finally stops the timer even when the handler throws, so it cannot
            ' close forms opened by later tests.
            reloj.Dispose()
        End Try
    End Sub

    Private Shared Function Leer(sql As String, ParamArray valores() As Object) As String
        ' A NULL result such as CONCAT with a NULL part comes back as DBNull, whose ToString is an
        ' empty string.
        Return Comando(sql, valores).ExecuteScalar().ToString()
    End Function

    Private Shared Sub Ejecutar(sql As String, ParamArray valores() As Object)
        Comando(sql, valores).ExecuteNonQuery()
    End Sub

    ''' <summary>
    ''' ODBC binds ? markers by position, so the name p is not used and valores must follow the
    ''' order of the markers.
    ''' </summary>
    Private Shared Function Comando(sql As String, valores() As Object) As Odbc.OdbcCommand
        Dim cmd As New Odbc.OdbcCommand(sql, odbcMysql)
        For Each v In valores
            cmd.Parameters.AddWithValue("p", v)
        Next
        Return cmd
    End Function

End Class
