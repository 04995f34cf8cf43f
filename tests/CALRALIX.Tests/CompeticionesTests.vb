Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' The COMPETICIONES window as the menu opens it (frmCompeticiones and its children).
''' Own rows: sport 992 (Conceptos 4, range 992000-992999 in Rangos), competitions 992xxx,
''' season 992, the code rows (20,2), (20,11) and (22,2) it needs for cups.
''' </summary>
Public Class CompeticionesTests

    ''' <summary>
    ''' One id, 992, serves as the sport, as the season id and as the base of the competition range
    ''' 992000-992999.
    ''' </summary>
    Private Const DEP As Integer = 992

    ''' <summary>
    ''' Opens its own connection so that other test classes can call it alone. Child tables are
    ''' cleared first, by the competition range. Then come the competitions, by sport or range, and
    ''' the unique-id, ranking and points rows, by unique-id range. Last go the range, season and
    ''' code rows that Abrir_Competiciones inserts, so they can be inserted again on the next open.
    ''' </summary>
    Friend Shared Sub Borrar_Filas()
        Conectar()
        For Each t As String In {"Calendario", "CalendarioDavis", "CompeticionesFases", "CompeticionesUID_Detalle", "EquiposTemporadas", "JugadoresTemporadas", "EntrenadoresTemporadas"}
            Ejecutar("DELETE FROM " & t & " WHERE idCompe BETWEEN 992000 AND 992999")
        Next
        Ejecutar("DELETE FROM Competiciones WHERE idDeporte = ? OR idCompe BETWEEN 992000 AND 992999", DEP)
        Ejecutar("DELETE FROM CompeticionesUID WHERE idDeporte = ?", DEP)
        Ejecutar("DELETE FROM CompeticionesCLF WHERE idCompeUnico BETWEEN 992000 AND 992999")
        Ejecutar("DELETE FROM Puntos WHERE idCompeUnico BETWEEN 992000 AND 992999")
        Ejecutar("DELETE FROM PuntosTipos WHERE idCompeUnico BETWEEN 992000 AND 992999")
        Ejecutar("DELETE FROM Rangos WHERE idDeporte = ?", DEP)
        Ejecutar("DELETE FROM Temporadas WHERE idTemporada = ?", DEP)
        Ejecutar("DELETE FROM Conceptos WHERE (idTipo = 4 AND idConcepto = ?) OR (idTipo = 20 AND idConcepto IN (2, 11)) OR (idTipo = 22 AND idConcepto = 2)", DEP)
    End Sub

    ''' <summary>The window as frmMenu.btnCompeticiones_Click opens it, on the test sport.</summary>
    Friend Shared Function Abrir_Competiciones() As frmCompeticiones
        Borrar_Filas()
        ' Code rows the cup tests rely on: the sport itself, the cup types ELIMINATORIA (20,2) and
        ' COPA DAVIS (20,11), and the SEMIFINALES phase (22,2).
        Ejecutar("INSERT INTO Conceptos (idTipo, idConcepto, nbConcepto, abrConcepto) VALUES (4, ?, 'TESTCJA DEPORTE', 'TCJ'), (20, 2, 'ELIMINATORIA', 'ELI'), (20, 11, 'COPA DAVIS', 'DAV'), (22, 2, 'SEMIFINALES', 'S')", DEP)
        ' New competitions of sport 992 are numbered from 992000, the id the add test expects.
        Ejecutar("INSERT INTO Rangos (Tabla, idDeporte, Desde, Hasta) VALUES ('COMPETICIONES', ?, 992000, 992999)", DEP)
        Ejecutar("INSERT INTO Temporadas (idTemporada, nbTemporada) VALUES (?, 'TESTCJA 2099')", DEP)
        ' Globals the window reads when it opens: the user level, permission to add, the sport and
        ' today's date.
        Nivel_Usuario = 99
        bAlta_Compe = True
        CodigoDeporte = DEP
        sFechaHoy = "20990101"
        Cargar_Titulos_Fases()
        ' Index 0 is empty so that letter n sits at index n, with A at 1.
        T_LETRAS = {"", "A", "B", "C", "D", "E", "F", "G", "H", "I", "J", "K", "L", "M", "N", "O", "P", "Q", "R", "S", "T", "U", "V", "W", "X", "Y", "Z"}
        ' Kept in frmCom_MDI, the shared variable through which the other tests reach the child
        ' windows.
        frmCom_MDI = New frmCompeticiones
        frmCom_MDI.Show()
        Return frmCom_MDI
    End Function

    ''' <summary>
    ''' Scans the grid for the first row whose column holds the value, clicks it and stops there. If
    ''' no row matches, the test fails with the grid name and the value.
    ''' </summary>
    Friend Shared Sub Elegir_Fila(ByVal frm As Form, ByVal dgv As DataGridView, ByVal columna As String, ByVal valor As Integer)
        For i As Integer = 0 To dgv.RowCount - 1
            If CInt(dgv(columna, i).Value) = valor Then TelevisionesTests.Pulsar_Celda(frm, dgv, i) : Exit Sub
        Next
        Assert.Fail(dgv.Name & " has no row " & valor)
    End Sub

    Friend Shared Sub Crear_Competicion(ByVal id As Integer, ByVal iTipoCompe As Integer)
        ' The id doubles as its own unique id; season 2099, season id 992, category 1 and team
        ' type 1.
        Ejecutar("INSERT INTO Competiciones (idCompe, idDeporte, nbCompe, idCompeUnico, idEstado, idTipoCompe, Temporada, idTemporada, idCategoria, idTipoEquipo) VALUES (?, ?, 'TESTCJA COPA', ?, 0, ?, 2099, ?, 1, 1)", id, DEP, id, iTipoCompe, DEP)
    End Sub

    Private Shared Function Leer(ByVal sql As String, ParamArray valores() As Object) As String
        ' The array is handed on as Valor's ParamArray, so the markers receive the values in
        ' order.
        Return CStr(Valor(sql, valores))
    End Function

    <Fact>
    Public Sub Alta_busqueda_modificacion_y_baja_de_una_competicion()
        Using mdi = Abrir_Competiciones(), reloj As New EquiposTests.Mensajes
            Try
                Caja_Visible(mdi.txtDep, 200)
                Dim frm As frmCompeticiones_MNTO = frmCom_MNTO
                ' Every combo on its first item, a league (idTipoCompe 1).
                For Each cb As ComboBox In {frm.cb_idTemporada, frm.cb_idCategoria, frm.cb_chkNacional, frm.cb_opcAgencia, frm.cb_idCategoriaAgenda,
                                            frm.cb_idTipoCompe, frm.cb_idTipoEquipo, frm.cb_Division, frm.cb_idTipoEstadio, frm.cb_idTipoFicha, frm.cb_idTipoPrevia,
                                            frm.cb_idTipoClasificacion, frm.cb_Cambios, frm.cb_opcClasificacion, frm.cb_opcCarrusel, frm.cb_opcResultados, frm.cb_chkPF5}
                    cb.SelectedIndex = 0
                Next
                frm.txt_nbCompe.Text = "TESTCJA LIGA"
                frm.txt_Temporada.Text = "2099"
                ' Typed as dd-MM-yyyy, stored as 20990801.
                frm.txt_FechaInicio.Text = "01-08-2099"
                For Each txt As TextBox In {frm.txt_PuntosGanar, frm.txt_PuntosEmpatar, frm.txt_PuntosPerder, frm.txt_NTitulares, frm.txt_NReservas}
                    txt.Text = "3"
                Next
                ' This is the first competition in the emptied range, so it gets 992000. The same
                ' number becomes its unique id in CompeticionesUID and CompeticionesUID_Detalle.
                frm.btnAceptar.PerformClick()
                Assert.Equal("TESTCJA LIGA:20990801:1", Leer("SELECT CONCAT(nbCompe, ':', FechaInicio, ':', idTipoCompe) FROM Competiciones WHERE idCompe = 992000"))
                Assert.Equal("TESTCJA LIGA", Leer("SELECT nbCompe FROM CompeticionesUID WHERE idCompeUnico = 992000 AND idDeporte = ?", DEP))
                Assert.Equal("2099", Leer("SELECT Temporada FROM CompeticionesUID_Detalle WHERE idCompe = 992000 AND idCompeUnico = 992000"))

                ' Found by name, clicked, renamed.
                frm.txt_nbCompe.Text = "TESTCJA*"
                frm.btnBuscar.PerformClick()
                Assert.Equal(1, frm.dgvCompe.RowCount)
                ' Selecting the row loads it into the fields that the next assertion reads.
                Elegir_Fila(frm, frm.dgvCompe, "idCompe", 992000)
                Assert.Equal("TESTCJA LIGA", frm.txt_nbCompe.Text)
                frm.txt_nbCompe.Text = "TESTCJA LIGA BIS"
                frm.btnModificar.PerformClick()
                Assert.Equal("TESTCJA LIGA BIS", Leer("SELECT nbCompe FROM Competiciones WHERE idCompe = 992000"))

                ' Clicked again after the change so that the delete works on that competition.
                Elegir_Fila(frm, frm.dgvCompe, "idCompe", 992000)
                frm.btnEliminar.PerformClick()
                Assert.Equal(0, CInt(Valor("SELECT COUNT(*) FROM Competiciones WHERE idCompe = 992000")))
            Finally
                Borrar_Filas()
            End Try
        End Using
    End Sub

    ''' <summary>Opens the phases dialog as btnFases does, for the competition clicked in the grid.</summary>
    Friend Shared Function Abrir_Fases(ByVal id As Integer) As frmCompeticiones_FASES
        ' The click must come before the dialog is built, since the dialog works on the
        ' competition selected in the grid.
        Elegir_Fila(frmCom_MNTO, frmCom_MNTO.dgvCompe, "idCompe", id)
        frmCom_FAS = New frmCompeticiones_FASES
        frmCom_FAS.Show()
        Return frmCom_FAS
    End Function

    ''' <summary>
    ''' Always adds a phase of type 1, with the given number of legs and the given place.
    ''' </summary>
    Private Shared Sub Alta_Fase(ByVal fas As frmCompeticiones_FASES, ByVal iCodFase As Integer, ByVal iJornadas As Integer, ByVal iPuesto As Integer)
        Elegir(fas.cb_CodFase, iCodFase)
        Elegir(fas.cb_TFases, 1)
        Elegir(fas.cb_NJornadas, iJornadas)
        Elegir(fas.cb_Puesto, iPuesto)
        fas.btnAceptar.PerformClick()
    End Sub

    <Fact>
    Public Sub Fases_de_una_copa_y_cuadro_generado_con_placeholders()
        Using mdi = Abrir_Competiciones(), reloj As New EquiposTests.Mensajes
            Try
                Crear_Competicion(992101, 2)
                frmCom_MNTO.Cambiar_de_Deporte()
                Using fas = Abrir_Fases(992101)
                    ' Semi-finals (two legs, 2 ties) and the final.
                    Alta_Fase(fas, 2, 2, 2)
                    Alta_Fase(fas, 1, 1, 1)
                    ' The final has one leg and place 1; the semi-finals have two legs and place
                    ' 2.
                    Assert.Equal("1:1:1 2:2:2", Leer("SELECT GROUP_CONCAT(CodFase, ':', NJornadas, ':', Puesto ORDER BY CodFase SEPARATOR ' ') FROM CompeticionesFases WHERE idCompe = 992101"))
                    ' The draw from the semi-finals on.
                    Elegir(fas.cbFases_Cuadro, 2)
                    fas.btnGenerar_Cuadro.PerformClick()
                End Using
                ' Here the placeholders follow -(phase × 1000 + slot): the final's slots are -1001
                ' and -1002, and the second semi-final's are -2003 and -2004. Each semi-final pair
                ' appears in Jornada 1 and Jornada 2, one for each leg.
                Assert.Equal("1:1:F01-F02:-1001:-1002 2:1:S01-S02:-2001:-2002 2:1:S03-S04:-2003:-2004 2:2:S01-S02:-2001:-2002 2:2:S03-S04:-2003:-2004",
                             Leer("SELECT GROUP_CONCAT(CodFase, ':', Jornada, ':', nbLoc, '-', nbVis, ':', idLoc, ':', idVis ORDER BY CodFase, Jornada, nbLoc SEPARATOR ' ') FROM Calendario WHERE idCompe = 992101"))
            Finally
                Borrar_Filas()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub Cuadro_de_grupos_Davis_y_cuadro_con_partidos_reales()
        Using mdi = Abrir_Competiciones(), reloj As New EquiposTests.Mensajes
            Try
                CodigoDeporte = DEP
                T_LETRAS_NUM(1) = "A"
                ' A group phase: 2 groups from A, 4 matches a round (2 per group).
                Ejecutar("INSERT INTO CompeticionesFases (idCompe, CodFase, TFases, NJornadas, NGrupos, TGrupos, GrupoInicio, Puesto) VALUES (992201, 5, 3, 1, 2, 1, 1, 4)")
                ' Called directly with phase 5, competition 992201, season 2099 and competition
                ' type 2. Only the phase row exists for 992201; there is no Competiciones row.
                Calendario_Generar_Cuadro(5, 992201, 2099, 2)
                ' Two groups of four slots, each name prefixed with its group letter: AE01-AE02
                ' and AE03-AE04 in A, and the same with B.
                Assert.Equal("A:AE01-AE02 A:AE03-AE04 B:BE01-BE02 B:BE03-BE04", Leer("SELECT GROUP_CONCAT(Grupo, ':', nbLoc, '-', nbVis ORDER BY Grupo, nbLoc SEPARATOR ' ') FROM Calendario WHERE idCompe = 992201"))
                ' Numbered groups (TGrupos 3): the group after A is A1.
                T_LETRAS_NUM(2) = "A1"
                Ejecutar("INSERT INTO CompeticionesFases (idCompe, CodFase, TFases, NJornadas, NGrupos, TGrupos, GrupoInicio, Puesto) VALUES (992203, 5, 3, 1, 2, 3, 1, 2)")
                Calendario_Generar_Cuadro(5, 992203, 2099, 2)
                ' With T_LETRAS_NUM(2) set to "A1", the second group is named A1 instead of B.
                Assert.Equal("A,A1", Leer("SELECT GROUP_CONCAT(DISTINCT Grupo ORDER BY Grupo) FROM Calendario WHERE idCompe = 992203"))

                ' Davis (idTipoCompe 11): the ties go to CalendarioDavis, five rubbers each to Calendario.
                Ejecutar("INSERT INTO CompeticionesFases (idCompe, CodFase, TFases, NJornadas, Puesto) VALUES (992202, 1, 1, 1, 1)")
                Calendario_Generar_Cuadro(1, 992202, 2099, 11)
                ' The single final tie, idCal 1, with slots F01 and F02.
                Assert.Equal("1:F01:F02", Leer("SELECT CONCAT(idCal, ':', nbLoc, ':', nbVis) FROM CalendarioDavis WHERE idCompe = 992202"))
                ' Five rubbers, all linked to tie 1. Local names run from F01_01 and visitor names
                ' reach F02_10.
                Assert.Equal("5:F01_01:F02_10:1", Leer("SELECT CONCAT(COUNT(*), ':', MIN(nbLoc), ':', MAX(nbVis), ':', MAX(idCalDavis)) FROM Calendario WHERE idCompe = 992202"))

                ' A draw with a real team in it is not generated again.
                Ejecutar("UPDATE Calendario SET idLoc = 5 WHERE idCompe = 992201 AND nbLoc = 'AE01'")
                ' With a real team in the draw, the check returns 2 (a Short).
                Assert.Equal(2S, Calendario_Existe_Cuadro(5, 992201))
                Calendario_Crear_Cuadro("", 5, 992201, 2099, 2)
                ' Still the original four matches, so the draw was not regenerated.
                Assert.Equal(4, CInt(Valor("SELECT COUNT(*) FROM Calendario WHERE idCompe = 992201")))
            Finally
                Borrar_Filas()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub Rangos_de_competiciones_se_rebasan_una_sola_vez()
        Conectar()
        Dim guardado As New DataTable
        ' Copies the current rows of the three range tables so that Finally can restore them
        ' exactly.
        Call New Odbc.OdbcDataAdapter("SELECT * FROM Rangos WHERE Tabla IN ('COMPETICIONES', 'EQUIPOS', 'ESTADIOS')", odbcMysql).Fill(guardado)
        Try
            ' The row starting at 53000 is moved to 1, and sport 992 gets a range of 1-2, so
            ' ModificarRangos has something to rewrite.
            Ejecutar("UPDATE Rangos SET Desde = 1 WHERE Tabla = 'COMPETICIONES' AND Desde = 53000")
            Ejecutar("INSERT INTO Rangos (Tabla, idDeporte, Desde, Hasta) VALUES ('COMPETICIONES', ?, 1, 2)", DEP)
            ModificarRangos()
            Dim n As Integer = CInt(Valor("SELECT COUNT(*) FROM Rangos WHERE Tabla = 'COMPETICIONES'"))
            ' Each sport its own start, 200 apart, in the order of the rows.
            Assert.Equal(53000 + 200 * CInt(Valor("SELECT COUNT(*) FROM Rangos WHERE Tabla = 'COMPETICIONES' AND idDeporte < ?", DEP)), CInt(Valor("SELECT Desde FROM Rangos WHERE Tabla = 'COMPETICIONES' AND idDeporte = ? AND Hasta = 59999", DEP)))
            ' No two sports share a start.
            Assert.Equal(n, CInt(Valor("SELECT COUNT(DISTINCT Desde) FROM Rangos WHERE Tabla = 'COMPETICIONES'")))
            ' Done once: the next press leaves the ranges alone.
            Ejecutar("UPDATE Rangos SET Desde = 7 WHERE Tabla = 'COMPETICIONES' AND idDeporte = ?", DEP)
            ModificarRangos()
            Assert.Equal(7, CInt(Valor("SELECT Desde FROM Rangos WHERE Tabla = 'COMPETICIONES' AND idDeporte = ?", DEP)))
        Finally
            ' All three tables are emptied and refilled from the copy, undoing whatever
            ' ModificarRangos changed in them.
            Ejecutar("DELETE FROM Rangos WHERE Tabla IN ('COMPETICIONES', 'EQUIPOS', 'ESTADIOS')")
            For Each r As DataRow In guardado.Rows
                Ejecutar("INSERT INTO Rangos (Tabla, idDeporte, Desde, Hasta) VALUES (?, ?, ?, ?)", r("Tabla"), r("idDeporte"), r("Desde"), r("Hasta"))
            Next
        End Try
    End Sub

End Class
