''' <summary>
''' In the players window (frmJugadores, opened as the menu's JUGADORES button does,
''' on "Búsqueda") a player found and clicked is moved to another team through the dialog
''' frmJugadores_CAMBIO, or dropped from his team ("Baja Competición"). Own rows: sport 993
''' (Conceptos 4), teams 993001-993002, players 993001-993003.
''' </summary>
Public Class JugadoresCambioTests

    ''' <summary>
    ''' Sport id 993 used by every row this class creates; Borrar_Filas repeats 993 and the
    ''' competition range 993000-993999 as literals rather than reading this constant.
    ''' </summary>
    Friend Const DEP As Integer = 993

    ''' <summary>Fills in a modal dialog of type T from a timer once it is open; closes it if it stays open.</summary>
    Friend Shared Function Al_Abrir(Of T As Form)(ByVal accion As Action(Of T)) As Timer
        ' Ticks every 150 ms. The click that opens the modal dialog blocks the test until the
        ' dialog closes, but the dialog's own message loop keeps the timer ticking, so the dialog
        ' can be filled in from here.
        Dim reloj As New Timer With {.Interval = 150}
        ' bHecho records that the action has already run once. bEnCurso blocks re-entry while the
        ' action runs, because a message shown by the action pumps messages and would fire further
        ' ticks.
        Dim bHecho As Boolean = False, bEnCurso As Boolean = False
        AddHandler reloj.Tick,
            Sub()
                ' Nothing is done while any open form whose type is named "MessageBoxForm" exists,
                ' so a message raised by the dialog is never treated as the dialog itself.
                If bEnCurso OrElse Application.OpenForms.Cast(Of Form).Any(Function(f) f.GetType().Name = "MessageBoxForm") Then Exit Sub
                Dim dlg As T = Application.OpenForms.OfType(Of T).FirstOrDefault()
                If dlg Is Nothing Then
                    ' The timer stops only after the action has run and the dialog has gone;
                    ' before the dialog first appears it keeps polling.
                    If bHecho Then reloj.Stop()
                ElseIf Not bHecho Then
                    ' Both flags are set before the action runs, so a tick fired during the action
                    ' neither runs it again nor closes the dialog under it.
                    bHecho = True : bEnCurso = True
                    accion(dlg)
                    bEnCurso = False
                Else
                    ' If the dialog is still open after the action (for example, when Aceptar was
                    ' refused), it is closed so the blocked click returns and the test cannot
                    ' hang.
                    dlg.Close()
                End If
            End Sub
        reloj.Start()
        ' The timer is returned so the caller's Using disposes it, which stops it even if the
        ' dialog never opened.
        Return reloj
    End Function

    Friend Shared Sub Borrar_Filas()
        ' Deletes by sport 993 plus competitions 993000-993999 in JugadoresTemporadas. That range
        ' also covers competition 993701 of JugadoresSeleccionTests, so that class needs no delete
        ' of its own.
        For Each s As String In {"DELETE FROM Jugadores WHERE idDeporte = 993", "DELETE FROM Equipos WHERE idDeporte = 993",
                                 "DELETE FROM Competiciones WHERE idDeporte = 993", "DELETE FROM JugadoresTemporadas WHERE idCompe BETWEEN 993000 AND 993999",
                                 "DELETE FROM ConceptosDeportes WHERE idDeporte = 993", "DELETE FROM Conceptos WHERE idTipo = 4 AND idConcepto = 993"}
            Ejecutar(s)
        Next
    End Sub

    ''' <summary>Own sport, two clubs (993001, 993002) and players 993001 (dorsal 7) and 993002 (dorsal 11, of the second club).</summary>
    Friend Shared Sub Crear_Filas()
        Conectar()
        ' Leftovers of an earlier failed run are removed first, so the fixed ids do not collide
        ' with the inserts below.
        Borrar_Filas()
        Ejecutar("INSERT INTO Conceptos (idTipo, idConcepto, nbConcepto, abrConcepto) VALUES (4, 993, 'TESTCJD DEPORTE', 'TCD')")
        Ejecutar("INSERT INTO Equipos (idEquipo, nbEquipo, abrEquipo, idDeporte, idTipoEquipo, Pais) VALUES (993001, 'TESTCJD CLUB UNO', 'CU1', 993, 1, 'ESP'), (993002, 'TESTCJD CLUB DOS', 'CU2', 993, 1, 'ESP')")
        ' PEDRO's dorsal 11 in club 993002 is what makes number 11 clash when JUAN is moved there.
        Ejecutar("INSERT INTO Jugadores (idJugador, idDeporte, idEquipo, idEquipoPlantilla, nbJugador, ncJugador, Pais, PaisNac, FechaNac, Dorsal) VALUES " &
                                "(993001, 993, 993001, 993001, 'TESTCJD JUAN', 'TESTCJD JUAN PEREZ', 'ESP', 'ESP', '19950101', 7), " &
                                "(993002, 993, 993002, 993002, 'TESTCJD PEDRO', 'TESTCJD PEDRO GIL', 'ESP', 'ESP', '19960202', 11)")
        ' Session globals read by the screens. The date is fixed so results do not depend on the
        ' day the test runs.
        CodigoDeporte = DEP : NombreDeporte = "TESTCJD DEPORTE" : Nivel_Usuario = 99
        sFechaHoy = "20300101" : Nid_Usuario = 930 : Maquina = "TEST"
    End Sub

    ''' <summary>The players window as frmMenu.btnJugadores_Click opens it (shown, not as a dialog).</summary>
    Friend Shared Function Abrir_Jugadores() As frmJugadores
        ' Mode 6 is the sport-wide search ("Búsqueda") that frmJugadores opens on, also used by
        ' JugadoresTests for a search across the whole sport.
        iProcedencia = 6
        frmJug_MDI = New frmJugadores
        ' Set in the same globals the menu sets. The tests then reach the child windows through
        ' globals such as frmJug_BUSCAR and frmJug_MOTOR.
        frmMenuActivo = frmJug_MDI
        frmJug_MDI.Show()
        Return frmJug_MDI
    End Function

    Private Shared Sub Buscar_y_Pulsar(ByVal frm As frmJugadores_MNTO, ByVal idJugador As Integer)
        ' The trailing asterisk matches every name starting with TESTCJD. Searching again before
        ' each click refreshes the rows, so the row clicked reflects the latest saves.
        frm.txt_nbJugador.Text = "TESTCJD*"
        frm.btnBuscar.PerformClick()
        ' Clicking the found row selects the player; the first test then expects btnCambioEquipo
        ' to be enabled.
        EquiposTests.Clic(frm.dgvJug, EquiposTests.Fila(frm.dgvJug, "idJugador", idJugador))
    End Sub

    <Fact>
    Public Sub Cambio_de_equipo_desde_la_busqueda_y_dorsal_repetido()
        ' Rows are recreated at the start, and Finally deletes them even when an assertion fails.
        Crear_Filas()
        Using mdi = Abrir_Jugadores(), msg As New EquiposTests.Mensajes
            Try
                Dim frm As frmJugadores_MNTO = frmJug_BUSCAR
                Assert.True(frm.Visible)
                Caja_Visible(mdi.txtDep, 160)
                Buscar_y_Pulsar(frm, 993001)
                Assert.True(frm.btnCambioEquipo.Enabled)

                ' Number 11 is taken in CLUB DOS: refused, nothing changes.
                Dim sEquipoPlantilla As String = ""
                ' The timer is armed before the click because PerformClick does not return until
                ' the modal dialog closes.
                Using Al_Abrir(Of frmJugadores_CAMBIO)(Sub(dlg)
                                                          Elegir(dlg.cb_idEquipoNuevo, 993002)
                                                          ' Read after the new team is chosen: the squad-team
                                                          ' box follows the chosen team, which is asserted as
                                                          ' 993002 below.
                                                          sEquipoPlantilla = dlg.txt_idEquipoPlantilla.Text
                                                          dlg.txt_DorsalNuevo.Text = "11"
                                                          dlg.btnAceptar_Nuevo.PerformClick()
                                                      End Sub)
                    frm.btnCambioEquipo.PerformClick()
                End Using
                Assert.Equal("993002", sEquipoPlantilla)
                Assert.Contains(msg.Textos, Function(s) s.StartsWith("YA EXISTE UN JUGADOR CON EL DORSAL 11"))
                ' After the refusal, team, squad team and dorsal are all exactly as Crear_Filas
                ' wrote them.
                Assert.Equal("993001:993001:7", Valor("SELECT CONCAT(idEquipo, ':', idEquipoPlantilla, ':', Dorsal) FROM Jugadores WHERE idJugador = 993001"))

                ' With number 12 he moves, squad team and all; the found row shows the new club.
                Buscar_y_Pulsar(frm, 993001)
                Using Al_Abrir(Of frmJugadores_CAMBIO)(Sub(dlg)
                                                          Elegir(dlg.cb_idEquipoNuevo, 993002)
                                                          dlg.txt_DorsalNuevo.Text = "12"
                                                          dlg.btnAceptar_Nuevo.PerformClick()
                                                      End Sub)
                    frm.btnCambioEquipo.PerformClick()
                End Using
                ' The accepted change moves the team and the squad team together and saves the new
                ' dorsal 12.
                Assert.Equal("993002:993002:12", Valor("SELECT CONCAT(idEquipo, ':', idEquipoPlantilla, ':', Dorsal) FROM Jugadores WHERE idJugador = 993001"))
                Dim i As Integer = EquiposTests.Fila(frm.dgvJug, "idJugador", 993001)
                ' The grid row already found shows the new club name without another search.
                Assert.Equal("TESTCJD CLUB DOS", CStr(frm.dgvJug("nbEquipo", i).Value))
            Finally
                Borrar_Filas()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub Baja_del_equipo()
        Crear_Filas()
        Using mdi = Abrir_Jugadores(), msg As New EquiposTests.Mensajes
            Try
                Dim frm As frmJugadores_MNTO = frmJug_BUSCAR
                Buscar_y_Pulsar(frm, 993002)
                ' No dialog is involved here: the baja is written directly by the button click.
                frm.btnBajaCompe.PerformClick()
                Assert.Contains("JUGADOR DADO DE BAJA DEL EQUIPO", msg.Textos)
                ' The baja writes team 9999 and squad team 881 and keeps dorsal 11.
                Assert.Equal("9999:881:11", Valor("SELECT CONCAT(idEquipo, ':', idEquipoPlantilla, ':', Dorsal) FROM Jugadores WHERE idJugador = 993002"))
                ' The grid row is refreshed to show "* BAJA *" as its team.
                Assert.Equal("* BAJA *", CStr(frm.dgvJug("nbEquipo", EquiposTests.Fila(frm.dgvJug, "idJugador", 993002)).Value))
            Finally
                Borrar_Filas()
            End Try
        End Using
    End Sub

End Class
