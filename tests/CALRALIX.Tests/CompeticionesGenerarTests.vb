''' <summary>
''' "Generar" of the COMPETICIONES window (frmCompeticiones_GENERAR) writes a
''' competition's teams, squads, player registrations and coaches. Own rows: those of
''' CompeticionesTests (sport 992, season 992) plus competitions 992601-992602, teams, players and
''' coaches 992601-992602, the national-team division (ConceptosDeportes 12) 992.
''' </summary>
Public Class CompeticionesGenerarTests

    ''' <summary>
    ''' Squads are cleared by season 992 rather than by team, which also covers the row a test adds
    ''' for team 992603. The shared rows of CompeticionesTests are cleared last.
    ''' </summary>
    Private Shared Sub Borrar_Filas()
        For Each s As String In {"DELETE FROM Equipos WHERE idEquipo BETWEEN 992601 AND 992603", "DELETE FROM Jugadores WHERE idJugador BETWEEN 992601 AND 992603",
                                 "DELETE FROM EquiposPlantillas WHERE idTemporada = 992", "DELETE FROM ConceptosDeportes WHERE idDeporte = 992"}
            Ejecutar(s)
        Next
        CompeticionesTests.Borrar_Filas()
    End Sub

    ''' <summary>The window with competition 992601 (team type iTipoEquipo, division 1) and three teams of 992.</summary>
    Private Shared Function Abrir_Generar(ByVal iTipoEquipo As Integer) As frmCompeticiones
        ' Abrir_Competiciones clears the shared rows again and inserts sport, range and season
        ' 992, so the rows below are added after it.
        Conectar()
        Borrar_Filas()
        Dim mdi As frmCompeticiones = CompeticionesTests.Abrir_Competiciones()
        ' 992601 is the league under test, with its team type taken from the caller. 992602 is a
        ' cup (idTipoCompe 2) of the same season 992, with team type 1.
        Ejecutar("INSERT INTO Competiciones (idCompe, idDeporte, nbCompe, idEstado, idTipoCompe, idTipoEquipo, Division, Pais, Temporada, idTemporada, opcAgencia) " &
                                    "VALUES (992601, 992, 'TESTCJD LIGA', 0, 1, ?, 1, 'ESP', 2099, 992, 0), (992602, 992, 'TESTCJD COPA', 0, 2, 1, 1, 'ESP', 2099, 992, 0)", iTipoEquipo)
        Ejecutar("INSERT INTO ConceptosDeportes (idDeporte, idTipo, idConcepto, nbConcepto) VALUES (992, 12, 1, 'TESTCJD MUNDIAL')")
        ' UNO and DOS carry coaches 992601 and 992602, which the coach rows are checked against;
        ' TRES has coach 0.
        Ejecutar("INSERT INTO Equipos (idEquipo, nbEquipo, idDeporte, idTipoEquipo, Division, Pais, idEntrenador) VALUES " &
                                    "(992601, 'TESTCJD UNO', 992, ?, 1, 'ESP', 992601), (992602, 'TESTCJD DOS', 992, ?, 1, 'ESP', 992602), (992603, 'TESTCJD TRES', 992, ?, 1, 'ESP', 0)", iTipoEquipo, iTipoEquipo, iTipoEquipo)
        ' Each player has a club number (7 or 9) and a national-team number (17 or 19). The number
        ' that lands in Dorsal shows which one the generator used.
        Ejecutar("INSERT INTO Jugadores (idJugador, idDeporte, idEquipo, idEquipoSeleccion, idEquipoPlantilla, nbJugador, Dorsal, DorsalSeleccion) VALUES " &
                                    "(992601, 992, 992601, 992601, 992601, 'TESTCJD JUG UNO', 7, 17), (992602, 992, 992602, 992602, 992602, 'TESTCJD JUG DOS', 9, 19)")
        ' Team UNO also plays the cup, an active competition of the sport.
        Ejecutar("INSERT INTO EquiposTemporadas (idCompe, idEquipo, nbEquipoTem, Division, Temporada) VALUES (992602, 992601, 'TESTCJD UNO', 1, 2099)")
        frmCom_GEN.Cambiar_de_Deporte()
        frmCom_MDI.menuFrmGENERAR.PerformClick()
        Dim gen As frmCompeticiones_GENERAR = frmCom_GEN
        ' Setting the current cell before the click reproduces a user's click on the 992601 row,
        ' which loads the team grids for that competition.
        Dim fila As Integer = EquiposTests.Fila(gen.dgvCompe, "idCompe", 992601)
        gen.dgvCompe.CurrentCell = gen.dgvCompe(1, fila)
        EquiposTests.Clic(gen.dgvCompe, fila)
        Return mdi
    End Function

    ''' <summary>Presses the "Añadir"/"Eliminar" button of a team row (column 2).</summary>
    Private Shared Sub Pasar_Equipo(ByVal dgv As DataGridView, ByVal idEquipo As Integer)
        ' Column 2 holds the button; the row is found by the team id in column C4.
        EquiposTests.Clic(dgv, EquiposTests.Fila(dgv, "C4", idEquipo), 2)
    End Sub

    Private Shared Function Leer(ByVal sql As String) As String
        Return CStr(Valor(sql))
    End Function

    <Fact>
    Public Sub Genera_equipos_plantillas_jugadores_y_entrenadores_de_la_liga()
        Using mdi = Abrir_Generar(1), msg As New EquiposTests.Mensajes
            Try
                Dim gen As frmCompeticiones_GENERAR = frmCom_GEN
                ' All three teams of sport 992 are offered.
                Assert.Equal(3, gen.dgvEqu.RowCount)
                Caja_Visible(gen.txtIdCompe, 70) : Caja_Visible(gen.txtCompe, 300)
                Pasar_Equipo(gen.dgvEqu, 992601)
                Pasar_Equipo(gen.dgvEqu, 992602)
                ' Both chosen teams now sit in the competition grid.
                Assert.Equal(2, gen.dgvEquCOM.RowCount)
                gen.btnAceptar.PerformClick()
                Assert.Contains("COMPETICIÓN GENERADA", msg.Textos)

                ' Only state-0 rows are counted; each team carries division 1 and season 2099.
                Assert.Equal("992601:1:2099 992602:1:2099", Leer("SELECT GROUP_CONCAT(idEquipo, ':', Division, ':', Temporada ORDER BY idEquipo SEPARATOR ' ') FROM EquiposTemporadas WHERE idCompe = 992601 AND idEstado = 0"))
                ' The league squad uses the club numbers, 7 and 9.
                Assert.Equal("992601:7 992602:9", Leer("SELECT GROUP_CONCAT(idJugador, ':', Dorsal ORDER BY idJugador SEPARATOR ' ') FROM EquiposPlantillas WHERE idTemporada = 992"))
                ' chkTodas: the players of UNO are also registered in the cup it plays.
                Assert.Equal("992601:992601:7 992601:992602:9 992602:992601:7", Leer("SELECT GROUP_CONCAT(idCompe, ':', idJugador, ':', Dorsal ORDER BY idCompe, idJugador SEPARATOR ' ') FROM JugadoresTemporadas WHERE idCompe IN (992601, 992602)"))
                ' Coaches come from Equipos.idEntrenador of each added team.
                Assert.Equal("992601:992601 992602:992602", Leer("SELECT GROUP_CONCAT(idEntrenador, ':', idEquipo ORDER BY idEquipo SEPARATOR ' ') FROM EntrenadoresTemporadas WHERE idCompe = 992601"))

                ' DOS leaves: its registrations go at once, its team and squad rows on the next run.
                Pasar_Equipo(gen.dgvEquCOM, 992602)
                ' Right after DOS is moved out, and before Aceptar is pressed again, only UNO's
                ' players remain registered in the league.
                Assert.Equal("992601", Leer("SELECT GROUP_CONCAT(DISTINCT idEquipo) FROM JugadoresTemporadas WHERE idCompe = 992601"))
                gen.btnAceptar.PerformClick()
                Assert.Equal("992601", Leer("SELECT GROUP_CONCAT(idEquipo) FROM EquiposTemporadas WHERE idCompe = 992601"))
                Assert.Equal("992601", Leer("SELECT GROUP_CONCAT(idJugador) FROM EquiposPlantillas WHERE idTemporada = 992"))
                Assert.Equal("992601", Leer("SELECT GROUP_CONCAT(idEntrenador) FROM EntrenadoresTemporadas WHERE idCompe = 992601"))
            Finally
                Borrar_Filas()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub La_liga_no_borra_la_plantilla_de_un_equipo_que_solo_juega_la_copa()
        Using mdi = Abrir_Generar(1), msg As New EquiposTests.Mensajes
            Try
                Dim gen As frmCompeticiones_GENERAR = frmCom_GEN
                ' TRES plays only the cup of the same season (992) and already has its squad there.
                Ejecutar("INSERT INTO EquiposTemporadas (idCompe, idEquipo, nbEquipoTem, Division, Temporada) VALUES (992602, 992603, 'TESTCJD TRES', 1, 2099)")
                ' TRES's squad row for season 992, with number 5, belonging to the cup only.
                Ejecutar("INSERT INTO EquiposPlantillas (idTemporada, idEquipo, idJugador, idEquipoPlantilla, Dorsal, idEstado) VALUES (992, 992603, 992603, 992603, 5, 0)")
                Pasar_Equipo(gen.dgvEqu, 992601)
                gen.btnAceptar.PerformClick()
                Assert.Contains("COMPETICIÓN GENERADA", msg.Textos)
                ' Generating the league with UNO adds UNO's row and leaves TRES's row of the same
                ' season in place.
                Assert.Equal("992601:7 992603:5", Leer("SELECT GROUP_CONCAT(idEquipo, ':', Dorsal ORDER BY idEquipo SEPARATOR ' ') FROM EquiposPlantillas WHERE idTemporada = 992"))
            Finally
                Borrar_Filas()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub Selecciones_sin_jugadores_salvo_con_la_casilla_y_con_el_dorsal_de_seleccion()
        ' Team type 2 is used for this case.
        Using mdi = Abrir_Generar(2), msg As New EquiposTests.Mensajes
            Try
                Dim gen As frmCompeticiones_GENERAR = frmCom_GEN
                Assert.True(gen.chkJug.Visible)
                ' The box starts unchecked, so the first run adds teams only.
                Assert.False(gen.chkJug.Checked)
                Pasar_Equipo(gen.dgvEqu, 992601)
                gen.btnAceptar.PerformClick()
                Assert.Equal("992601", Leer("SELECT GROUP_CONCAT(idEquipo) FROM EquiposTemporadas WHERE idCompe = 992601"))
                ' Neither registrations nor squads are written while the box is off.
                Assert.Equal(0, CInt(Valor("SELECT COUNT(*) FROM JugadoresTemporadas WHERE idCompe IN (992601, 992602)")))
                Assert.Equal(0, CInt(Valor("SELECT COUNT(*) FROM EquiposPlantillas WHERE idTemporada = 992")))

                ' With "¿ Actualizar Jugadores ?" the called-up players, with their national number, and only in this competition.
                gen.chkJug.Checked = True
                gen.btnAceptar.PerformClick()
                ' 17 is DorsalSeleccion. The cup, which UNO also plays, gets no row.
                Assert.Equal("992601:992601:17", Leer("SELECT GROUP_CONCAT(idCompe, ':', idJugador, ':', Dorsal) FROM JugadoresTemporadas WHERE idCompe IN (992601, 992602)"))
                ' The squad row also carries the national number.
                Assert.Equal("992601:17", Leer("SELECT GROUP_CONCAT(idJugador, ':', Dorsal) FROM EquiposPlantillas WHERE idTemporada = 992"))
            Finally
                Borrar_Filas()
            End Try
        End Using
    End Sub

End Class
