''' <summary>
''' "Jugadores Selección" of the players window (frmJugadores_SEL) keeps a national
''' team's squad, in the players and in the squad of a national-team competition; the position is
''' changed through frmJugadores_DEM. Own rows: those of JugadoresCambioTests (sport 993) plus the
''' national team 993101, competition 993701 and positions 1-2 of the sport.
''' </summary>
Public Class JugadoresSeleccionTests

    ''' <summary>
    ''' Builds on the sport-993 rows: national team 993101 and competition 993701, both of team type
    ''' 2, plus positions 1-2. All of them fall under the sport or competition-range deletes of
    ''' JugadoresCambioTests.Borrar_Filas.
    ''' </summary>
    Private Shared Function Abrir_Seleccion() As frmJugadores_SEL
        JugadoresCambioTests.Crear_Filas()
        Ejecutar("INSERT INTO Equipos (idEquipo, nbEquipo, abrEquipo, idDeporte, idTipoEquipo, Pais) VALUES (993101, 'TESTCJD ESPAÑA', 'ESP', 993, 2, 'ESP')")
        Ejecutar("INSERT INTO Competiciones (idCompe, idDeporte, nbCompe, idEstado, idTipoEquipo, Temporada) VALUES (993701, 993, 'TESTCJD MUNDIAL', 0, 2, 2030)")
        Ejecutar("INSERT INTO ConceptosDeportes (idDeporte, idTipo, idConcepto, nbConcepto) VALUES (993, 1, 1, 'TESTCJD PORTERO'), (993, 1, 2, 'TESTCJD DEFENSA')")
        ' Opens the players window in search mode and then its selection item; the child is
        ' reached through frmJug_SEL.
        JugadoresCambioTests.Abrir_Jugadores().menuFrmJUG_Seleccion.PerformClick()
        Dim sel As frmJugadores_SEL = frmJug_SEL
        ' Clicking the national team lists the sport's players for it in dgvMnto; two rows are
        ' asserted, JUAN and PEDRO.
        EquiposTests.Clic(sel.dgvEqu, EquiposTests.Fila(sel.dgvEqu, "idEquipo", 993101))
        Return sel
    End Function

    ''' <summary>Presses "Añadir" (column 5) of a player of the country list.</summary>
    Private Shared Sub Convocar(ByVal sel As frmJugadores_SEL, ByVal idJugador As Integer)
        ' The grid, row and column are those the form handles for the "Añadir" press.
        EquiposTests.Clic(sel.dgvMnto, EquiposTests.Fila(sel.dgvMnto, "idJugador", idJugador), 5, "OnCellContentClick")
    End Sub

    Private Shared Function Leer(ByVal sql As String) As String
        Return CStr(Valor(sql))
    End Function

    <Fact>
    Public Sub Convocatoria_de_la_seleccion_en_jugadores_y_en_la_competicion()
        ' The players window (the MDI parent) is the disposed resource, so its children close with
        ' it when the test ends.
        Using mdi = Abrir_Seleccion().MdiParent, msg As New EquiposTests.Mensajes
            Try
                Dim sel As frmJugadores_SEL = frmJug_SEL
                Assert.True(sel.Visible)
                Assert.Equal(2, sel.dgvMnto.RowCount)
                Assert.Equal(0, sel.dgvMntoCOM.RowCount)
                Convocar(sel, 993001)
                Convocar(sel, 993002)
                Assert.Equal("2", sel.txtTotalCOM.Text)
                ' The competition is chosen before saving, so the squad is written to 993701.
                Elegir(sel.cbCom, 993701)

                ' Two players with number 5: refused, nothing written.
                sel.dgvMntoCOM(0, EquiposTests.Fila(sel.dgvMntoCOM, "idJugador", 993001)).Value = "5"
                sel.dgvMntoCOM(0, EquiposTests.Fila(sel.dgvMntoCOM, "idJugador", 993002)).Value = "5"
                sel.btnActualizar.PerformClick()
                Assert.Contains(msg.Textos, Function(s) s.StartsWith("EXISTEN JUGADORES CON EL MISMO DORSAL"))
                Assert.Equal(0, CInt(Valor("SELECT COUNT(*) FROM JugadoresTemporadas WHERE idCompe = 993701")))

                sel.dgvMntoCOM(0, EquiposTests.Fila(sel.dgvMntoCOM, "idJugador", 993002)).Value = "6"
                ' Column 9 of PEDRO's row is saved below as his InternacionalNro, 3.
                sel.dgvMntoCOM(9, EquiposTests.Fila(sel.dgvMntoCOM, "idJugador", 993002)).Value = "3"
                sel.btnActualizar.PerformClick()
                Assert.Contains("JUGADORES ACTUALIZADOS", msg.Textos)
                ' Season rows are keyed on the national team as idEquipo and keep each player's
                ' club as idEquipoPlantilla.
                Assert.Equal("993001:5:993001 993002:6:993002", Leer("SELECT GROUP_CONCAT(idJugador, ':', Dorsal, ':', idEquipoPlantilla ORDER BY idJugador SEPARATOR ' ') FROM JugadoresTemporadas WHERE idCompe = 993701 AND idEquipo = 993101 AND idEstado = 0"))
                ' JUAN's InternacionalNro is 0 because nothing was typed in his column 9.
                Assert.Equal("993001:5:0 993002:6:3", Leer("SELECT GROUP_CONCAT(idJugador, ':', DorsalSeleccion, ':', InternacionalNro ORDER BY idJugador SEPARATOR ' ') FROM Jugadores WHERE idEquipoSeleccion = 993101"))

                ' PEDRO leaves the squad: out of the competition and of the national team.
                EquiposTests.Clic(sel.dgvMntoCOM, EquiposTests.Fila(sel.dgvMntoCOM, "idJugador", 993002), 5)
                ' Removing PEDRO with column 5 and saving deletes his season row and clears his
                ' idEquipoSeleccion.
                sel.btnActualizar.PerformClick()
                Assert.Equal("993001", Leer("SELECT GROUP_CONCAT(idJugador) FROM JugadoresTemporadas WHERE idCompe = 993701"))
                Assert.Equal("993001", Leer("SELECT GROUP_CONCAT(idJugador) FROM Jugadores WHERE idEquipoSeleccion = 993101"))

                ' "Cargar" lists the competition's squad again.
                sel.dgvMntoCOM.Rows.Clear()
                ' The grid is emptied first, so the row checked next can only come from the
                ' reload.
                sel.btnCargarCompe.PerformClick()
                Assert.Equal("5", CStr(sel.dgvMntoCOM(0, EquiposTests.Fila(sel.dgvMntoCOM, "idJugador", 993001)).Value))
            Finally
                JugadoresCambioTests.Borrar_Filas()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub Demarcacion_del_convocado_y_orden_numerico_de_dorsales()
        Using mdi = Abrir_Seleccion().MdiParent, msg As New EquiposTests.Mensajes
            Try
                Dim sel As frmJugadores_SEL = frmJug_SEL
                ' PEDRO (11) is added before JUAN (7), so the 7-before-11 order asserted at the
                ' end has to come from the sort.
                Convocar(sel, 993002)
                Convocar(sel, 993001)
                ' Column 1 opens the position dialog; the choice is saved at once.
                Using JugadoresCambioTests.Al_Abrir(Of frmJugadores_DEM)(Sub(dlg)
                                                                            Elegir(dlg.cb_idDemarcacion, 2)
                                                                            dlg.btnAceptar.PerformClick()
                                                                        End Sub)
                    ' A click on column 1 of JUAN's row opens the position dialog, and the choice
                    ' is written to Jugadores without pressing Actualizar.
                    EquiposTests.Clic(sel.dgvMntoCOM, EquiposTests.Fila(sel.dgvMntoCOM, "idJugador", 993001), 1)
                End Using
                Assert.Equal(2, CInt(Valor("SELECT idDemarcacion FROM Jugadores WHERE idJugador = 993001")))
                ' Column 14 of the squad row shows the position id just saved.
                Assert.Equal("2", CStr(sel.dgvMntoCOM(14, EquiposTests.Fila(sel.dgvMntoCOM, "idJugador", 993001)).Value))

                ' A click on the number header sorts as numbers: 7 before 11.
                GetType(DataGridView).GetMethod("OnColumnHeaderMouseClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(
                    sel.dgvMntoCOM, {New DataGridViewCellMouseEventArgs(0, -1, 0, 0, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))})
                ' A text sort would give "11 7"; "7 11" shows the column is compared as numbers.
                Assert.Equal("7 11", CStr(sel.dgvMntoCOM(0, 0).Value) & " " & CStr(sel.dgvMntoCOM(0, 1).Value))
            Finally
                JugadoresCambioTests.Borrar_Filas()
            End Try
        End Using
    End Sub

End Class
