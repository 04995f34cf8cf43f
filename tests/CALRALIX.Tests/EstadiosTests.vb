''' <summary>
''' The ESTADIOS window (frmEstadios with _MNTO and _COMPE) as the menu opens it, and as
''' the team screen opens it for a new stadium. Own rows: those of EquiposTests (sport 997),
''' competition 997001.
''' </summary>
Public Class EstadiosTests

    ''' <summary>
    ''' Creates the shared test rows, then sets iProcedencia before the window is built and shown,
    ''' so the value is already in place while the window constructs and loads.
    ''' </summary>
    Private Shared Function Abrir_Estadios() As frmEstadios
        EquiposTests.Crear_Filas(False)
        iProcedencia = 3
        ' The window is kept in the shared frmEST_MDI as well as returned, because the tests reach
        ' its child screens through shared fields such as frmEST_MNTO and frmEST_COMPE.
        frmEST_MDI = New frmEstadios
        frmEST_MDI.Show()
        Return frmEST_MDI
    End Function

    <Fact>
    Public Sub Alta_busqueda_modificacion_y_baja_de_un_estadio()
        ' Using disposes both the window and the message recorder, whose Textos the test checks at
        ' the end; the Finally removes the rows even when an assertion fails.
        Using mdi = Abrir_Estadios(), m As New EquiposTests.Mensajes
            Try
                ' The maintenance screen is read from the shared field once the window is shown,
                ' so it must exist by then.
                Dim frm As frmEstadios_MNTO = frmEST_MNTO
                ' The grid starts with a single row, so the count of 2 after Aceptar shows that
                ' the new stadium was added to it.
                Assert.Equal(1, frm.dgvMnto.RowCount)
                Caja_Visible(mdi.txtDep, 210)
                ' A new stadium takes MAX(idEstadio)+1.
                Dim idNuevo As Integer = CInt(Valor("SELECT MAX(idEstadio) + 1 FROM Estadios"))
                frm.txt_nbEstadio.Text = "TESTCJB CAMPO NUEVO"
                ' A capacity of "D" is accepted on insert, and the check below expects it to be
                ' stored as 0.
                frm.txt_Capacidad.Text = "D"
                Elegir(frm.cb_Pais, "ESP")
                frm.txt_Localidad.Text = "LUGO" : frm.txt_Provincia.Text = "LUGO"
                frm.txt_Coordenadas.Text = "(43.0,-7.5)"
                frm.btnAceptar.PerformClick()
                ' Traced: Capacidad 0, Localidad LUGO and Coordenadas (43.0,-7.5) join into
                ' "0:LUGO:(43.0,-7.5)"; the WHERE also pins the id taken before the insert, sport
                ' 997 and the name.
                Assert.Equal("0:LUGO:(43.0,-7.5)", Valor("SELECT CONCAT(Capacidad, ':', Localidad, ':', Coordenadas) FROM Estadios WHERE idEstadio = ? AND idDeporte = 997 AND nbEstadio = 'TESTCJB CAMPO NUEVO'", idNuevo))
                Assert.Equal(2, frm.dgvMnto.RowCount)
                ' Capacity "D" finds the unknown ones.
                frm.txt_Capacidad.Text = "D"
                ' Searching with capacity "D" again must put the new stadium in row 0, and row 0
                ' is the one clicked for the change.
                frm.btnBuscar.PerformClick()
                Assert.Equal(idNuevo, CInt(frm.dgvMnto("idEstadio", 0).Value))
                ' The row click loads the stadium into the screen, and Modificar then acts on it.
                EquiposTests.Clic(frm.dgvMnto, 0)
                frm.txt_Capacidad.Text = "12000"
                frm.btnModificar.PerformClick()
                Assert.Equal(12000, CInt(Valor("SELECT Capacidad FROM Estadios WHERE idEstadio = ?", idNuevo)))
                ' The row to delete is looked up by idEstadio instead of being taken as row 0, so
                ' a reordered grid after the change does not select the wrong stadium.
                EquiposTests.Clic(frm.dgvMnto, EquiposTests.Fila(frm.dgvMnto, "idEstadio", idNuevo))
                ' The confirmation question is recorded as the third message, and the count of 0
                ' below shows that the deletion went ahead after it.
                frm.btnEliminar.PerformClick()
                Assert.Equal(0, CInt(Valor("SELECT COUNT(*) FROM Estadios WHERE idEstadio = ?", idNuevo)))
                ' The messages are checked in order: insert, change, the confirmation question
                ' with its two carriage returns, then the deletion.
                Assert.Equal({"ESTADIO DADO DE ALTA", "ESTADIO MODIFICADO", "SE VA A ELIMINAR EL ESTADIO" & vbCr & vbCr & "¿ ESTÁS SEGURO ?", "ESTADIO ELIMINADO"}, m.Textos)
            Finally
                EquiposTests.Borrar_Filas()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub Desde_equipos_el_alta_cierra_la_ventana_de_estadios()
        ' The rows are created before the team window exists, so the window loads with them.
        EquiposTests.Crear_Filas(False)
        ' Assigned to the shared field before Using, since the team screens are reached through
        ' shared fields such as frmEqu_MNTO.
        frmEqu_MDI = New frmEquipos
        Using mdi = frmEqu_MDI, m As New EquiposTests.Mensajes
            Try
                mdi.Show()
                ' The stadium window opened from the team screen blocks PerformClick until it
                ' closes, so a 200 ms timer fills it in from inside that wait.
                Dim reloj As New Timer With {.Interval = 200}, dialogo As Form = Nothing
                AddHandler reloj.Tick,
                    Sub()
                        ' The handler does nothing until a fresh maintenance screen is visible and
                        ' no message box is open, so it never types into a screen that is not
                        ' ready.
                        If frmEST_MNTO Is Nothing OrElse Not frmEST_MNTO.Visible OrElse Application.OpenForms.Cast(Of Form).Any(Function(f) f.GetType().Name = "MessageBoxForm") Then Exit Sub
                        ' The timer is stopped first so that the stadium is entered only once,
                        ' even if another tick comes while Aceptar runs.
                        reloj.Stop()
                        dialogo = frmEST_MDI
                        frmEST_MNTO.txt_nbEstadio.Text = "TESTCJB CAMPO EQUIPO"
                        frmEST_MNTO.txt_Capacidad.Text = "500"
                        Elegir(frmEST_MNTO.cb_Pais, "ESP")
                        frmEST_MNTO.btnAceptar.PerformClick()
                    End Sub
                reloj.Start()
                ' Clears the shared field so the handler waits for the screen this click opens and
                ' does not use one left by an earlier test.
                frmEST_MNTO = Nothing
                frmEqu_MNTO.btnEstadio.PerformClick()
                ' If the timer never ran, dialogo is still Nothing and this line fails the test.
                dialogo.Dispose()   ' a closed dialog left to the finalizer upsets Mono's GDI+
                Assert.Null(frmEST_MDI)
                ' Exactly one stadium with that name and sport 997 must exist, so the single
                ' Aceptar inserted it once.
                Assert.Equal(1, CInt(Valor("SELECT COUNT(*) FROM Estadios WHERE nbEstadio = 'TESTCJB CAMPO EQUIPO' AND idDeporte = 997")))
                Assert.Equal({"ESTADIO DADO DE ALTA"}, m.Textos)
            Finally
                EquiposTests.Borrar_Filas()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub Estadios_de_la_competicion_por_pais_observaciones_y_calendario()
        Using mdi = Abrir_Estadios(), m As New EquiposTests.Mensajes
            Try
                ' A second stadium in Spain whose remarks are CUBIERTO, the one the remark filter
                ' must find.
                Ejecutar("INSERT INTO Estadios (idEstadio, nbEstadio, idDeporte, Pais, Observaciones) VALUES (997002, 'TESTCJB OTRO', 997, 'ESP', 'CUBIERTO')")
                Ejecutar("INSERT INTO Competiciones (idCompe, idDeporte, nbCompe, idEstado, idTipoCompe, Temporada) VALUES (997001, 997, 'TESTCJB LIGA', 0, 1, 2030)")
                ' One match of competition 997001 is played at stadium 997001, which is the
                ' stadium the calendar button picks up.
                Ejecutar("INSERT INTO Calendario (idCompe, idCal, idLoc, idVis, idEstadio) VALUES (997001, 1, 1, 2, 997001)")
                ' The menu item opens the competition screen, which the test reads through the
                ' shared frmEST_COMPE.
                mdi.menuFrmCompe.PerformClick()
                Dim frm As frmEstadios_COMPE = frmEST_COMPE
                frm.Cambiar_de_Deporte("")
                ' The pool filters by country and remarks.
                Elegir(frm.cb_Pais, "ESP")
                ' The pattern CUBI* must match the remark CUBIERTO.
                frm.txt_Observaciones.Text = "CUBI*"
                frm.btnBuscar.PerformClick()
                ' A "+" is appended when more than one row is found, so one assertion checks both
                ' the id and that only one stadium matched.
                Assert.Equal("997002", CStr(frm.dgvMnto(0, 0).Value) & If(frm.dgvMnto.RowCount = 1, "", "+"))
                Elegir(frm.cbCom, 997001)
                ' Take the calendar's stadium, add the other one by its row button, save.
                frm.btnCal.PerformClick()
                ' Clicks the button cell of row 0, column 2, which adds 997002 to the stadiums
                ' chosen for the competition, so the total becomes 2: the calendar's 997001 plus
                ' this one.
                EquiposTests.Clic(frm.dgvMnto, 0, 2, "OnCellContentClick")
                Assert.Equal("2", frm.txtTotalCOM.Text)
                frm.btnActualizar.PerformClick()
                ' GROUP_CONCAT ordered by id gives "997001,997002" only when both stadiums were
                ' saved for the competition.
                Assert.Equal("997001,997002", Valor("SELECT GROUP_CONCAT(idEstadio ORDER BY idEstadio) FROM EstadiosTemporadas WHERE idCompe = 997001"))
                Assert.Equal({"ESTADIOS ACTUALIZADOS"}, m.Textos)
            Finally
                ' The saved links of the competition are removed first, before the shared rows are
                ' deleted.
                Ejecutar("DELETE FROM EstadiosTemporadas WHERE idCompe = 997001")
                EquiposTests.Borrar_Filas()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub Chequeo_de_campos_del_estadio()
        Using mdi = Abrir_Estadios(), m As New EquiposTests.Mensajes
            Try
                Dim frm As frmEstadios_MNTO = frmEST_MNTO
                ' The name check rejects the word even with a capital D, while the message shows
                ' it in lower case.
                frm.txt_nbEstadio.Text = "Estadio Desconocido"
                Assert.False(frm.Chequear_Campos("A"))
                frm.txt_nbEstadio.Text = "TESTCJB ESTADIO"
                frm.txt_Capacidad.Text = "100"
                Elegir(frm.cb_Pais, "ESP")
                ' "43N" does not follow the (X,Y) form, so the check fails on the coordinates.
                frm.txt_Coordenadas.Text = "43N"
                Assert.False(frm.Chequear_Campos("A"))
                frm.txt_Coordenadas.Text = ""
                ' With empty coordinates the name check is reached, and "TESTCJB ESTADIO" already
                ' exists among the created rows, so this call fails on the name.
                Assert.False(frm.Chequear_Campos("A"))
                ' One message for each of the three failed checks, in the same order as the calls.
                Assert.Equal({"EL NOMBRE DEL ESTADIO NO PUEDE INCLUIR LA PALABRA 'desconocido'", "COORDENADAS GOOGLE INCORRECTAS. EL FORMATO DEBE DE SER (X,Y)", "YA EXISTE UN ESTADIO CON EL MISMO NOMBRE"}, m.Textos)
            Finally
                EquiposTests.Borrar_Filas()
            End Try
        End Using
    End Sub

End Class
