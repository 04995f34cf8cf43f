Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' The screens of the OTROS menu (frmMenuOtros): aliases (frmAlias), concepts
''' (frmConceptos), id ranges (frmRangos) and the weekly ranking calendar
''' (frmOtros_Calendario_Ranking). Own rows: sport 996 (Conceptos 4), concept types 996 (Conceptos
''' -1 and -2), alias client 99601 (aliases 96 and 97), competition 996003 (ranking, type 8) and
''' those of ServiciosTests.
''' </summary>
Public Class OtrosTests

    ''' <summary>
    ''' Each statement removes one group of rows the class makes: the three Conceptos rows with id
    ''' 996 (types 4, -1 and -2), every concept of the made-up type 996, sport 996's ranges, alias
    ''' client 99601, aliases 96 and 97, and competition 996003's calendar.
    ''' </summary>
    Private Shared Sub Borrar_Filas()
        For Each s As String In {"DELETE FROM Conceptos WHERE (idTipo IN (4, -1, -2) AND idConcepto = 996) OR idTipo = 996",
                                 "DELETE FROM ConceptosDeportes WHERE idTipo = 996", "DELETE FROM Rangos WHERE idDeporte = 996",
                                 "DELETE FROM AliasClientes WHERE idCliente = 99601", "DELETE FROM Alias WHERE idAlias IN (96, 97)",
                                 "DELETE FROM Calendario WHERE idCompe = 996003"}
            Ejecutar(s)
        Next
        ' Competition 996003 lies in the 996000-996999 range that ServiciosTests.Borrar_Filas
        ' deletes, so it needs no statement of its own here.
        ServiciosTests.Borrar_Filas()
    End Sub

    ''' <summary>
    ''' Connects, clears leftovers from an earlier failed run, and seeds the ServiciosTests rows. It
    ''' then registers sport 996 and type 996 in Conceptos. Cargar_Deportes runs after that insert,
    ''' so the reloaded sports include 996 for the screens' sport combos.
    ''' </summary>
    Private Shared Sub Crear_Filas()
        Conectar()
        Borrar_Filas()
        ServiciosTests.Crear_Filas()
        Ejecutar("INSERT INTO Conceptos (idTipo, idConcepto, nbConcepto, abrConcepto) VALUES (4, 996, 'TESTCJC DEPORTE', 'TCJ'), (-1, 996, 'TESTCJC TIPO', ''), (-2, 996, 'TESTCJC TIPO DEP', '')")
        Cargar_Deportes()
        Nivel_Usuario = 99
    End Sub

    <Fact>
    Public Sub Alias_de_las_competiciones_de_un_cliente()
        Crear_Filas()
        ' lstIdAlias '96,97' is the value later picked in cb_idCliente. Its ids line up by
        ' position with the names ES and EN.
        Ejecutar("INSERT INTO AliasClientes (idCliente, nbCliente, lstIdAlias, lstNbAlias) VALUES (99601, 'TESTCJC ALIAS', '96,97', 'ES,EN')")
        ' An existing alias 97 for competition 996001 gives the grid an old value to show. It also
        ' makes the later save of 97 an update rather than an insert.
        Ejecutar("INSERT INTO Alias (idTipoItem, idAlias, idItem, nbAlias) VALUES (1, 97, 996001, 'TESTCJC VIEJO')")
        Try
            Using msg As New EquiposTests.Mensajes, frm As New frmAlias
                ' frmALI points at this form while it is open and is cleared in Finally.
                frmALI = frm
                frm.Show()
                Elegir(frm.cb_idTipoItem, 1)
                Elegir(frm.cb_idCliente, "96,97")
                Elegir(frm.cb_idDeporte, 1)
                ' Clicking Buscar twice checks that the grid is rebuilt, not appended to; 996001
                ' must appear exactly once.
                frm.btnBuscar.PerformClick() : frm.btnBuscar.PerformClick()   ' a second Buscar lists each item once
                Assert.Equal(1, frm.dgvAlias.Rows.Cast(Of DataGridViewRow).Count(Function(r) CStr(r.Cells(0).Value) = "996001"))
                Dim i As Integer = EquiposTests.Fila(frm.dgvAlias, frm.dgvAlias.Columns(0).Name, 996001)
                Assert.Equal("TESTCJC VIEJO", frm.dgvAlias(5, i).Value)

                ' A new alias is inserted, a changed one updated, an emptied one deleted.
                frm.dgvAlias.CurrentCell = frm.dgvAlias(1, i)
                EquiposTests.Clic(frm.dgvAlias, i, 1)
                ' In the edit row, column 4 holds alias 96 and column 5 alias 97, in lstIdAlias
                ' order. Alias 96 has no row yet, so saving inserts it, while 97 is updated from
                ' TESTCJC VIEJO.
                frm.dgvMnto(4, 0).Value = "TESTCJC LIGA"
                frm.dgvMnto(5, 0).Value = "TESTCJC LEAGUE"
                frm.btnAceptar.PerformClick()
                Assert.Equal({"96 TESTCJC LIGA", "97 TESTCJC LEAGUE"}, Alias_996001())
                frm.dgvAlias.CurrentCell = frm.dgvAlias(1, i)
                EquiposTests.Clic(frm.dgvAlias, i, 1)
                ' Emptying alias 96's cell makes Aceptar delete that row, which leaves only 97.
                frm.dgvMnto(4, 0).Value = ""
                frm.btnAceptar.PerformClick()
                Assert.Equal({"97 TESTCJC LEAGUE"}, Alias_996001())
                ' A further Aceptar with no item loaded since the last save is refused with this
                ' message.
                frm.btnAceptar.PerformClick()
                Assert.Contains("´NO HA SELECCIONADO NINGÚN 'ID' PARA ACTUALIZAR EL ALIAS", msg.Textos)
            End Using
        Finally
            frmALI = Nothing
            Borrar_Filas()
        End Try
    End Sub

    ''' <summary>
    ''' Returns competition 996001's aliases as 'idAlias nbAlias' strings ordered by idAlias, so the
    ''' asserts can compare exact arrays.
    ''' </summary>
    Private Shared Function Alias_996001() As String()
        Dim dt As New DataTable
        Call New Odbc.OdbcDataAdapter("SELECT CONCAT(idAlias, ' ', nbAlias) FROM Alias WHERE idTipoItem = 1 AND idItem = 996001 ORDER BY idAlias", odbcMysql).Fill(dt)
        Return dt.Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))).ToArray()
    End Function

    <Fact>
    Public Sub Conceptos_y_conceptos_por_deporte()
        Crear_Filas()
        Try
            Using msg As New EquiposTests.Mensajes, frm As New frmConceptos
                frm.Show()
                ' Conceptos: the next id of the type, then a change of the same concept, then its deletion.
                Elegir(frm.cbTipos, 996)
                frm.txtDescri.Text = "TESTCJC UNO"
                frm.txtDescriCorta.Text = "T1"
                frm.btnAceptar.PerformClick()
                Assert.Equal("T1", Valor("SELECT abrConcepto FROM Conceptos WHERE idTipo = 996 AND idConcepto = 1 AND nbConcepto = 'TESTCJC UNO'"))
                ' Clicking row 0, column 2 loads the concept. Saving it again gives the 'already
                ' exists, modify?' message, and the test expects the new name in the grid
                ' afterwards.
                EquiposTests.Clic(frm.dgvCon, 0, 2)
                frm.txtDescri.Text = "TESTCJC UNO BIS"
                frm.btnAceptar.PerformClick()
                Assert.Contains("YA EXISTE ESTE CONCEPTO" & Chr(13) & Chr(13) & "¿ DESEA MODIFICARLO ?", msg.Textos)
                Assert.Equal("TESTCJC UNO BIS", frm.dgvCon(2, 0).Value)
                EquiposTests.Clic(frm.dgvCon, 0, 2)
                frm.btnEliminar.PerformClick()
                Assert.Equal(0, CInt(Valor("SELECT COUNT(*) FROM Conceptos WHERE idTipo = 996")))

                ' ConceptosDeportes: the sport's next id (Btnid), saved under the sport.
                frm.cbTabla.SelectedIndex = eTabla.ConceptosDeportes
                Elegir(frm.cbDep, 996)
                Elegir(frm.cbTipos, 996)
                frm.Btnid.PerformClick()
                ' Sport 996 has no ConceptosDeportes rows of type 996, so the next id is 1.
                Assert.Equal("1", frm.txtIdConcepto.Text)
                frm.txtDescri.Text = "TESTCJC DIVISION"
                frm.btnAceptar.PerformClick()
                Assert.Equal("TESTCJC DIVISION", Valor("SELECT nbConcepto FROM ConceptosDeportes WHERE idDeporte = 996 AND idTipo = 996 AND idConcepto = 1"))
                Assert.Equal("1", CStr(frm.dgvCon(1, 0).Value))
            End Using
        Finally
            Borrar_Filas()
        End Try
    End Sub

    <Fact>
    Public Sub Rangos_de_un_deporte_nuevo_y_su_cambio()
        Crear_Filas()
        Try
            Using msg As New EquiposTests.Mensajes, frm As New frmRangos
                frm.Show()
                ' A sport without ranges is offered the tables of sport 1 with 0-0; saving creates its rows.
                Elegir(frm.cbDep, 996)
                Dim i As Integer = EquiposTests.Fila(frm.dgvMnto, "c0", "EQUIPOS")
                Assert.Equal({"0", "0", "996"}, {frm.dgvMnto(2, i).Value, frm.dgvMnto(3, i).Value, frm.dgvMnto(5, i).Value})
                ' Columns 2 and 3 are Desde and Hasta. Saving inserts an EQUIPOS row for sport 996
                ' covering 996000 to 996999.
                frm.dgvMnto(2, i).Value = "996000"
                frm.dgvMnto(3, i).Value = "996999"
                frm.btnAceptar.PerformClick()
                Assert.Equal(996999, CInt(Valor("SELECT Hasta FROM Rangos WHERE Tabla = 'EQUIPOS' AND idDeporte = 996 AND Desde = 996000")))

                ' Chosen by table, the row is there and a change is an update.
                Elegir(frm.cbTabla, 3)
                ' Chosen by table, the grid lists that table's rows across sports, so sport 996's
                ' row is found by its column c5.
                i = EquiposTests.Fila(frm.dgvMnto, "c5", 996)
                frm.dgvMnto(3, i).Value = "996500"
                frm.btnAceptar.PerformClick()
                Assert.Equal(996500, CInt(Valor("SELECT Hasta FROM Rangos WHERE Tabla = 'EQUIPOS' AND idDeporte = 996")))
                ' A count of 1 proves the second save changed the existing row rather than adding
                ' another.
                Assert.Equal(1, CInt(Valor("SELECT COUNT(*) FROM Rangos WHERE Tabla = 'EQUIPOS' AND idDeporte = 996")))
            End Using
        Finally
            Borrar_Filas()
        End Try
    End Sub

    <Fact>
    Public Sub Calendario_semanal_de_un_ranking()
        Crear_Filas()
        Ejecutar("INSERT INTO Competiciones (idCompe, idDeporte, nbCompe, idEstado, idTipoCompe) VALUES (996003, 1, 'TESTCJC RANKING', 0, 8)")
        ' Two rows already exist: idCal 1 dated in 2098 and idCal 5 dated in season 2099. The
        ' checks below show the 2098 row kept and the 2099 row replaced.
        Ejecutar("INSERT INTO Calendario (idCompe, idCal, Jornada, Fecha, nbLoc) VALUES (996003, 1, 1, '20980105', 'Ranking'), (996003, 5, 5, '20990101', 'Ranking')")
        Try
            Using msg As New EquiposTests.Mensajes, frm As New frmOtros_Calendario_Ranking
                frm.Show()
                Elegir(frm.cbCom, 996003)
                frm.txt_Temporada.Text = "2099"
                Elegir(frm.cb_dias, 4)
                frm.btnAceptar.PerformClick()
                ' Item 4 of cb_dias is refused with this message; item 5 is then accepted.
                Assert.Contains("EL PRIMER DÍA DEBE SER LUNES o MARTES", msg.Textos)
                ' 5 January 2099 is a Monday: every Monday of 2099, the season's old rows replaced.
                Elegir(frm.cb_dias, 5)
                frm.btnAceptar.PerformClick()
                Dim dt As New DataTable
                Call New Odbc.OdbcDataAdapter("SELECT idCal, Jornada, Fecha, Hora FROM Calendario WHERE idCompe = 996003 ORDER BY idCal", odbcMysql).Fill(dt)
                ' 53 rows are the kept 2098 row plus the 52 Mondays of 2099. Those run from 5
                ' January to 28 December, which is 51 weeks later.
                Assert.Equal(53, dt.Rows.Count)
                Assert.Equal("1 20980105", dt.Rows(0)(0) & " " & dt.Rows(0)(2))
                ' The new rows take idCal and Jornada 3 onward at 0900. The 52 weekly rows
                ' therefore reach Jornada 3 + 51 = 54 on the last one.
                Assert.Equal({"3", "3", "20990105", "0900"}, dt.Rows(1).ItemArray.Select(Function(o) CStr(o)).ToArray())
                Assert.Equal("54 20991228", dt.Rows(52)(1) & " " & dt.Rows(52)(2))
            End Using
        Finally
            Borrar_Filas()
        End Try
    End Sub

End Class
