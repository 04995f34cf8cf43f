Imports System.Reflection

''' <summary>
''' On a cycling sport (9): "Jugadores Motor-Ciclismo" of the players window
''' (frmJugadores_MOTOR_CIC) registers riders in a competition, and its "Cambio de Dorsales" opens
''' the mass dorsal change (frmJugadores_DORSAL). Own rows: competition 993801, teams 993801-993802
''' and riders 993801-993803 of sport 9, with JugadoresCambioTests' sport 993 window rows.
''' </summary>
Public Class JugadoresMotorTests

    ''' <summary>
    ''' Clears this class's 9938xx players and teams plus competition 993801 and its team and player
    ''' season rows. It then also clears the sport-993 rows, since Abrir_Ciclismo creates both sets.
    ''' </summary>
    Private Shared Sub Borrar_Filas()
        For Each s As String In {"DELETE FROM Jugadores WHERE idJugador BETWEEN 993800 AND 993899", "DELETE FROM Equipos WHERE idEquipo BETWEEN 993800 AND 993899",
                                 "DELETE FROM Competiciones WHERE idCompe = 993801", "DELETE FROM EquiposTemporadas WHERE idCompe = 993801",
                                 "DELETE FROM JugadoresTemporadas WHERE idCompe = 993801"}
            Ejecutar(s)
        Next
        JugadoresCambioTests.Borrar_Filas()
    End Sub

    ''' <summary>The players window on sport 9 with the race 993801 (teams 993801-993802) and three riders.</summary>
    Private Shared Function Abrir_Ciclismo() As frmJugadores
        ' Crear_Filas is used for its Conectar and session globals. The sport-993 rows it inserts
        ' are deleted again by the next line, because this Borrar_Filas ends by calling
        ' JugadoresCambioTests.Borrar_Filas.
        JugadoresCambioTests.Crear_Filas()
        Borrar_Filas()
        ' Competition 993801 of sport 9. After it is chosen, its EquiposTemporadas rows decide
        ' which teams dgvEqu lists (two are asserted).
        Ejecutar("INSERT INTO Competiciones (idCompe, idDeporte, nbCompe, idEstado, idTipoEquipo, Division, Temporada) VALUES (993801, 9, 'TESTCJD VUELTA', 0, 1, 0, 2030)")
        Ejecutar("INSERT INTO Equipos (idEquipo, nbEquipo, abrEquipo, idDeporte, idTipoEquipo, Pais) VALUES (993801, 'TESTCJD EQUIPO UNO', 'EQ1', 9, 1, 'ESP'), (993802, 'TESTCJD EQUIPO DOS', 'EQ2', 9, 1, 'ESP')")
        Ejecutar("INSERT INTO EquiposTemporadas (idCompe, idEquipo, nbEquipoTem) VALUES (993801, 993801, 'TESTCJD EQUIPO UNO'), (993801, 993802, 'TESTCJD EQUIPO DOS')")
        ' ANA and BEA of team 993801 have dorsal 0 and idDemarcacion 0. CARLA of 993802 has dorsal
        ' 31 and idDemarcacion 1, the rider the last test treats as running.
        Ejecutar("INSERT INTO Jugadores (idJugador, idDeporte, idEquipo, idEquipoPlantilla, nbJugador, Pais, Dorsal, idDemarcacion) VALUES " &
                                "(993801, 9, 993801, 993801, 'TESTCJD ANA', 'ESP', 0, 0), (993802, 9, 993801, 993801, 'TESTCJD BEA', 'ESP', 0, 0), (993803, 9, 993802, 993802, 'TESTCJD CARLA', 'ESP', 31, 1)")
        ' Set after Crear_Filas, which left 993, so the players window opens on sport 9.
        CodigoDeporte = 9
        Return JugadoresCambioTests.Abrir_Jugadores()
    End Function

    Private Shared Function Fila(ByVal dgv As DataGridView, ByVal idJugador As Integer) As Integer
        Return EquiposTests.Fila(dgv, "idJugador", idJugador)
    End Function

    Private Shared Function Leer(ByVal sql As String) As String
        Return CStr(Valor(sql))
    End Function

    <Fact>
    Public Sub Inscripcion_de_corredores_dorsales_repetidos_y_cambio_de_equipo()
        Using mdi = Abrir_Ciclismo(), msg As New EquiposTests.Mensajes
            Try
                ' The menu item opens the motor-cycling child, reached afterwards through the
                ' frmJug_MOTOR global.
                mdi.menuFrmJUG_Motor.PerformClick()
                Dim mot As frmJugadores_MOTOR_CIC = frmJug_MOTOR
                Assert.True(mot.Visible)
                Elegir(mot.cbCom, 993801)
                Assert.Equal(2, mot.dgvEqu.RowCount)
                ' Clicking team 993801 lists its two riders in dgvMnto.
                EquiposTests.Clic(mot.dgvEqu, EquiposTests.Fila(mot.dgvEqu, "idEquipo", 993801))
                Assert.Equal(2, mot.dgvMnto.RowCount)
                ' Column 5 presses add ANA and then BEA to the race list dgvMntoCOM, where the
                ' following lines find their rows.
                EquiposTests.Clic(mot.dgvMnto, Fila(mot.dgvMnto, 993801), 5, "OnCellContentClick")
                EquiposTests.Clic(mot.dgvMnto, Fila(mot.dgvMnto, 993802), 5, "OnCellContentClick")

                ' Two riders with dorsal 1: refused.
                mot.dgvMntoCOM(0, Fila(mot.dgvMntoCOM, 993801)).Value = "1"
                mot.dgvMntoCOM(0, Fila(mot.dgvMntoCOM, 993802)).Value = "1"
                mot.btnActualizar.PerformClick()
                Assert.Contains(msg.Textos, Function(s) s.StartsWith("EXISTEN JUGADORES CON EL MISMO DORSAL"))
                ' The duplicate check runs before any write, so the race still has no
                ' JugadoresTemporadas rows.
                Assert.Equal(0, CInt(Valor("SELECT COUNT(*) FROM JugadoresTemporadas WHERE idCompe = 993801")))

                ' BEA rides for EQUIPO DOS in this race (team change dialog from the team column).
                mot.dgvMntoCOM(0, Fila(mot.dgvMntoCOM, 993802)).Value = "2"
                ' In this use of the dialog the dorsal box is hidden, which is asserted; only the
                ' team is chosen.
                Using JugadoresCambioTests.Al_Abrir(Of frmJugadores_CAMBIO)(Sub(dlg)
                                                                               Assert.False(dlg.txt_DorsalNuevo.Visible)
                                                                               Elegir(dlg.cb_idEquipoNuevo, 993802)
                                                                               dlg.btnAceptar_Nuevo.PerformClick()
                                                                           End Sub)
                    ' The click on column 3 of BEA's row is what opens the team-change dialog.
                    EquiposTests.Clic(mot.dgvMntoCOM, Fila(mot.dgvMntoCOM, 993802), 3)
                End Using
                mot.btnActualizar.PerformClick()
                Assert.Contains("JUGADORES ACTUALIZADOS", msg.Textos)
                ' Only idEstado 0 rows are read. ANA stays with 993801 and dorsal 1, while BEA is
                ' registered with 993802 and dorsal 2.
                Assert.Equal("993801:993801:1 993802:993802:2", Leer("SELECT GROUP_CONCAT(idJugador, ':', idEquipo, ':', Dorsal ORDER BY idJugador SEPARATOR ' ') FROM JugadoresTemporadas WHERE idCompe = 993801 AND idEstado = 0"))
                ' The change also rewrote BEA's own team and squad team in Jugadores, not just her
                ' race row.
                Assert.Equal("993802:993802", Leer("SELECT CONCAT(idEquipo, ':', idEquipoPlantilla) FROM Jugadores WHERE idJugador = 993802"))

                ' ANA taken off the list is no longer registered.
                EquiposTests.Clic(mot.dgvMntoCOM, Fila(mot.dgvMntoCOM, 993801), 5)
                ' After column 5 takes ANA off the list, saving removes her race row. The query
                ' has no idEstado filter, so any leftover row of hers would still show.
                mot.btnActualizar.PerformClick()
                Assert.Equal("993802", Leer("SELECT GROUP_CONCAT(idJugador) FROM JugadoresTemporadas WHERE idCompe = 993801"))
            Finally
                Borrar_Filas()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub Cambio_masivo_de_dorsales_y_corredores_de_la_proxima_carrera()
        Using mdi = Abrir_Ciclismo(), msg As New EquiposTests.Mensajes
            Try
                mdi.menuFrmJUG_Motor.PerformClick()
                ' Values are captured inside the callback and asserted only after the dialog has
                ' closed, so a failed assertion is raised on the test thread rather than inside a
                ' timer tick.
                Dim bBotones As Boolean = False, sCorren As String = "", iDorsal As Integer = 0
                ' The button is hidden in the window: its handler is called as its click would.
                Using JugadoresCambioTests.Al_Abrir(Of frmJugadores_DORSAL)(
                    Sub(dlg)
                        ' Both Buscar and Inicializar must be visible in the dialog.
                        bBotones = dlg.btnBuscar.Visible AndAlso dlg.btnInicializar.Visible
                        ' Team type 1 lists the race teams; team 993801 is then chosen to show ANA
                        ' and BEA.
                        Elegir(dlg.cbTipoEquipo, 1)
                        EquiposTests.Clic(dlg.dgvEqu, EquiposTests.Fila(dlg.dgvEqu, "idEquipo", 993801))
                        ' ANA gets dorsal 21 typed in; BEA is ticked through a click on the chkJug
                        ' column.
                        dlg.dgvJug("Dorsal", Fila(dlg.dgvJug, 993801)).Value = 21
                        EquiposTests.Clic(dlg.dgvJug, Fila(dlg.dgvJug, 993802), dlg.dgvJug.Columns("chkJug").Index)
                        dlg.btnActualizar.PerformClick()
                        ' "Buscar": every rider with a dorsal or running the next race.
                        dlg.btnBuscar.PerformClick()
                        ' Read after Buscar, so the saved dorsal is shown, not the typed one.
                        iDorsal = CInt(dlg.dgvJug("Dorsal", Fila(dlg.dgvJug, 993801)).Value)
                        ' Ticked rows' ids are sorted as strings. All ids have six digits, so
                        ' string order equals numeric order.
                        sCorren = String.Join(" ", dlg.dgvJug.Rows.Cast(Of DataGridViewRow).Where(Function(r) CBool(r.Cells("chkJug").Value)).Select(Function(r) CStr(r.Cells("idJugador").Value)).OrderBy(Function(s) s))
                        ' Runs last inside the dialog, so the database check below sees the reset
                        ' values.
                        dlg.btnInicializar.PerformClick()
                    End Sub)
                    ' The handler is non-public, so it is called by reflection with a Nothing
                    ' sender. Like the click, it blocks until the modal dialog closes.
                    GetType(frmJugadores_MOTOR_CIC).GetMethod("btnCambioDorsales_Click", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(frmJug_MOTOR, {Nothing, EventArgs.Empty})
                End Using
                Assert.True(bBotones)
                Assert.Contains("ACTUALIZACIÓN REALIZADA", msg.Textos)
                Assert.Equal(21, iDorsal)
                ' ANA's new dorsal 21 flags her to run as well: the flag follows the dorsal typed.
                Assert.Equal("993801 993802 993803", sCorren)
                ' Dorsal 21 and the tick were saved, then "Inicializar" set every dorsal of the sport to 0.
                Assert.Equal("993801:0:1 993802:0:1 993803:0:1", Leer("SELECT GROUP_CONCAT(idJugador, ':', Dorsal, ':', idDemarcacion ORDER BY idJugador SEPARATOR ' ') FROM Jugadores WHERE idJugador BETWEEN 993801 AND 993803"))

                ' The window's own (hidden) button shows the same screen as one of its children.
                GetType(frmJugadores).GetMethod("menuFrmJUG_CambioDorsales_Click", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(mdi, {mdi.menuFrmJUG_CambioDorsales, EventArgs.Empty})
                ' The window's own handler opens the same screen as an MDI child of the players
                ' window and hides the motor child.
                Assert.True(frmJug_DORSAL.Visible AndAlso frmJug_DORSAL.MdiParent Is mdi AndAlso Not frmJug_MOTOR.Visible)
            Finally
                Borrar_Filas()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub No_corren_quita_el_corredor_con_dorsal_de_la_proxima_carrera()
        Using mdi = Abrir_Ciclismo(), msg As New EquiposTests.Mensajes
            Try
                mdi.menuFrmJUG_Motor.PerformClick()
                ' CARLA (dorsal 31, running) is taken off the next race with "No corren" and saved.
                Using JugadoresCambioTests.Al_Abrir(Of frmJugadores_DORSAL)(
                    Sub(dlg)
                        Elegir(dlg.cbTipoEquipo, 1)
                        ' CARLA's team 993802 is chosen; "No corren" then clears its riders before
                        ' the save.
                        EquiposTests.Clic(dlg.dgvEqu, EquiposTests.Fila(dlg.dgvEqu, "idEquipo", 993802))
                        dlg.btnNoCorren.PerformClick()
                        dlg.btnActualizar.PerformClick()
                    End Sub)
                    GetType(frmJugadores_MOTOR_CIC).GetMethod("btnCambioDorsales_Click", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(frmJug_MOTOR, {Nothing, EventArgs.Empty})
                End Using
                Assert.Contains("ACTUALIZACIÓN REALIZADA", msg.Textos)
                ' CARLA's dorsal 31 and idDemarcacion 1 are both reset to 0.
                Assert.Equal("993803:0:0", Leer("SELECT CONCAT(idJugador, ':', Dorsal, ':', idDemarcacion) FROM Jugadores WHERE idJugador = 993803"))
            Finally
                Borrar_Filas()
            End Try
        End Using
    End Sub

End Class
